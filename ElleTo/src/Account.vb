''' <summary>
''' Keeps per-account and cross-account holding and order lists in step with pipe-delimited messages
''' from broker clients, and pushes the results into account tabs, combo boxes, detail windows,
''' alert grids, charts and news panels. The summary, holding and order-list handlers all start from
''' GetAccountFromName, which gets or creates an account together with its grid tab. The holding and
''' order-list handlers run a mark-and-sweep. First, every existing entry of the reporting account
''' is flagged NeedDelete. Next, each incoming entry is merged through PutHoldingIntoHoldingList or
''' PutOrderIntoOrderList, which clears the flag on a match or appends the entry, and anything still
''' flagged is removed at the end. Each security's HoldingList, OrderList and counts are rebuilt
''' from the shared AllAccount lists, while ProcessOrderStatusChangeInfoMsg edits the shared order
''' list directly for a single change.
''' </summary>
Module Account

    ''' <summary>
    ''' Holdings of every account in one list. Each security's HoldingList and HoldingShares are
    ''' rebuilt from it, and detail windows receive it whole. During a refresh of their account,
    ''' entries are flagged NeedDelete and dropped when the refresh ends.
    ''' </summary>
    Public AllAccountHoldingList_ATM As New MySortableBindingList(Of Class_Holding)
    ''' <summary>
    ''' Orders of every account in one list, matched by account name and broker order ID (plus
    ''' symbol in PutOrderIntoOrderList). Each security's open-order list is rebuilt from it, and
    ''' ProcessOrderStatusChangeInfoMsg searches and edits it directly.
    ''' </summary>
    Public AllAccountOrderList_ATM As New MySortableBindingList(Of Class_Order)
    ''' <summary>
    ''' Class_Account objects keyed by account name. Lookups test Contains first because indexing a
    ''' Visual Basic Collection with a missing key throws. In this module, entries are added only by
    ''' GetAccountFromName.
    ''' </summary>
    Public AccountList_ATM As New Collection

    ''' <summary>
    ''' Sends the text "RefreshAccount" followed by SepComma and the account name to the broker
    ''' client found for this account. Nothing is sent when no broker ID comes back.
    ''' </summary>
    Public Sub RefreshAccount(AccountName As String)

        Dim BrokerID = OrderProcess.GetClientBrokerIDFromAccountName(AccountName)

        ' An empty broker ID is the only case that shows the not-connected message.
        If BrokerID.Length > 0 Then

            Dim RequestStr = "RefreshAccount" & PublicVar_C.SepComma & AccountName
            DataCommuWithBrokerClient.SendMsgToBrokerClient(BrokerID, RequestStr)

        Else

            MessageBox.Show("The Account is not Connected or not exist!", "")

        End If

    End Sub


    ''' <summary>
    ''' Returns the account for the name, creating it on first sight. A new account is stored in
    ''' AccountList_ATM, and its AccountGrids control is docked into a tab. The first tab page is
    ''' reused while its caption is empty; otherwise a new tab named after the account is added, so
    ''' TabAccount must already hold at least one page.
    ''' </summary>
    Public Function GetAccountFromName(AccountName As String) As Class_Account

        Dim myAccount As Class_Account

        If AccountList_ATM.Contains(AccountName) = True Then

            myAccount = AccountList_ATM(AccountName)

        Else

            myAccount = New Class_Account
            myAccount.AccountName = AccountName
            AccountList_ATM.Add(myAccount, AccountName)

            Dim MyTabPage As TabPage

            ' An empty caption on the first page marks it as unused. Once it carries the first
            ' account name, every later account gets a new page.
            If PublicVar_C.MainForm_ATM.TabAccount.TabPages(0).Text.Length = 0 Then

                MyTabPage = PublicVar_C.MainForm_ATM.TabAccount.TabPages(0)
                MyTabPage.Text = AccountName

            Else
                MyTabPage = New TabPage
                MyTabPage.Text = AccountName
                PublicVar_C.MainForm_ATM.TabAccount.TabPages.Add(MyTabPage)

            End If

            MyTabPage.Controls.Add(myAccount.AccountGrids)
            myAccount.AccountGrids.Dock = DockStyle.Fill

        End If

        ' Rebinding and re-tagging run on every lookup, not only on creation. For example, account
        ' "ABC" gets the tags "Dgv_Holding_ABC" and "Dgv_OrderStatus_ABC".
        myAccount.AccountGrids.DgvHolding.DataSource = myAccount.AccountHoldingList
        myAccount.AccountGrids.DgvHolding.Tag = "Dgv_Holding_" & AccountName

        myAccount.AccountGrids.DgvOrderStatus.DataSource = myAccount.AccountOrderList
        myAccount.AccountGrids.DgvOrderStatus.Tag = "Dgv_OrderStatus_" & AccountName

        Return myAccount

    End Function

    ''' <summary>
    ''' Handles a summary message carried as the sender's text. Pipe field 0 is the sending host,
    ''' and field 2 is a comma list of at least seven values in the order listed below. The values
    ''' are stored on the account as given, and the account name is offered in the order-entry combo
    ''' boxes. Two summary lines are then written into the account tab's info list.
    ''' </summary>
    Public Sub ProcessAccountSummaryMsg(sender As Object, e As EventArgs)

        '0: Rsp_AccountSummary behind is FromWho 

        Dim Str As String = sender.ToString.Trim
        Dim Substr() As String = Split(Str, PublicVar_C.SepPipe)
        Dim FromWho As String = Substr(0)

        ' Pipe field 1 is skipped. A message with fewer than three pipe fields throws here.
        Str = Substr(2)

        '0: AccountName
        '1: AccountNum
        '2: Currency
        '3: NetEquity
        '4: CashBalance
        '5: PositonValue
        '6: BuyingPower

        Substr = Split(Str, ",")
        Dim AccountName As String = Substr(0)

        ' Creates the account and its tab when this is the first message naming it.
        Dim myAccount As Class_Account = GetAccountFromName(AccountName)
        Dim i As Integer

        With myAccount
            .AccountName = AccountName
            .HostID = FromWho
            .AccountNum = Substr(1)
            .Currency = Substr(2)
            .NetEquity = Substr(3)
            .CashBalance = Substr(4)
            .PositonValue = Substr(5)
            .BuyingPower = Substr(6)
        End With

        ' A detail window gets the account only in two cases: it does not restrict itself to
        ' same-currency accounts, or its security's currency appears inside the account's currency
        ' string (InStr > 0). For example, security "CAD" matches account currency "CAD".
        ' Restricted windows with no security are skipped.
        For i = 0 To PublicVar_C.User.FormDetailNum - 1
            If PublicVar_C.CtrlDetailWindow(i).SameCurrencyAccount = False Or
                (PublicVar_C.CtrlDetailWindow(i).MySecurity IsNot Nothing AndAlso InStr(myAccount.Currency, PublicVar_C.CtrlDetailWindow(i).MySecurity.Currency) > 0) Then
                AddAccountNameToCombo(PublicVar_C.CtrlDetailWindow(i).Cmb_Account, AccountName)
            End If
        Next
        ' The new-order form and the auto-trade panel get every account, with no currency check.
        AddAccountNameToCombo(Frm_NewOrder.Cmb_Account_NewOrder, AccountName)
        AddAccountNameToCombo(PublicVar_C.MainForm_ATM.Panel_AutoTrade.CmbAccount_AutoOrder, AccountName)

        ' The list is cleared before adding, so it holds only the two lines from the latest
        ' summary.
        With myAccount.AccountGrids.ListAccountInfo
            .Items.Clear()
            .Items.Add("Cash:" & myAccount.CashBalance & "     BuyingPower:" & myAccount.BuyingPower)
            .Items.Add("Holding:" & myAccount.PositonValue & "     NetEquity:" & myAccount.NetEquity)
        End With

    End Sub


    ''' <summary>
    ''' Adds the name unless an item already matches it after trimming. Then, if the combo's text is
    ''' empty, selects the first item, which need not be the name just added. Items(0) exists at
    ''' that point because the name was either found or added.
    ''' </summary>
    Public Sub AddAccountNameToCombo(ByRef Combo_Account As ComboBox, ByRef AccountName As String)

        Dim AccountNumExist As Boolean = False
        Dim i As Integer

        If Combo_Account.Items.Count > 0 Then

            For i = 0 To Combo_Account.Items.Count - 1
                If Combo_Account.Items(i).ToString.Trim = AccountName Then
                    AccountNumExist = True
                End If
            Next

        End If

        If AccountNumExist = False Then
            Combo_Account.Items.Add(AccountName)
        End If

        If Combo_Account.Text.Length <= 0 Then
            Combo_Account.Text = Combo_Account.Items(0).ToString
        End If

    End Sub

    ''' <summary>
    ''' Handles a holdings message for one account. Pipe field 0 is the host, field 2 the account
    ''' name, and field 3 the holdings joined by SepHash3. Each holding is a comma list like the
    ''' sample above: account, symbol, description, exchange, total qty, settled qty, market price,
    ''' an unread field, market value, book value. The handler flags existing entries, merges or
    ''' adds fresh ones, recomputes security totals and charts, and sweeps leftovers. It then
    ''' refreshes detail windows, alert grids and, on the account's first holdings message only, the
    ''' news panels.
    ''' </summary>
    Public Sub ProcessAccountHoldingMsg(sender As Object, e As EventArgs)

        '0: Rsp_GetAccountHolding
        '1: Behind is FromWho 

        '0,CA.ACB,CANOPY GROWTH CORP,NSD,80000,0.0,0.95,0.0,0.0,76000.0,Ticker Not Supported,,,

        Dim Str As String = sender.ToString.Trim
        Dim Substr() As String = Split(Str, PublicVar_C.SepPipe)
        Dim AccountName As String = Substr(2)

        Dim myAccount As Class_Account = GetAccountFromName(AccountName)
        Dim MyHolding As Class_Holding
        Dim aSecurity As SecurityClass

        myAccount.HostID = Substr(0)

        ' Mark phase: every holding of this account starts as stale. Only entries the loop below
        ' re-reports with a nonzero quantity get the flag cleared, so a position no longer
        ' reported disappears at the sweep.
        For Each MyHolding In AllAccountHoldingList_ATM
            If MyHolding.AccountName = AccountName Then
                MyHolding.NeedDelete = True
            End If
        Next

        For Each MyHolding In myAccount.AccountHoldingList
            If MyHolding.AccountName = AccountName Then
                MyHolding.NeedDelete = True
            End If
        Next

        Dim OrderStrArray() As String = New String() {}

        ' Without a field 3 the array stays empty and the loop is skipped, so the sweep removes
        ' every holding of the account.
        If Substr.Length > 3 Then OrderStrArray = Split(Substr(3), PublicVar_C.SepHash3)

        Dim OrderStr As String

        For Each OrderStr In OrderStrArray

            Dim Substr_2() As String = Split(OrderStr, ",")

            ' A zero or non-numeric total quantity (Val gives 0) skips the row, leaving any
            ' existing entry for it flagged for removal.
            If Val(Substr_2(4)) = 0 Then Continue For

            MyHolding = New Class_Holding

            With MyHolding
                .AccountName = Substr_2(0)
                .Symbol = Substr_2(1)
                .Description = Substr_2(2)
                .ExChange = Substr_2(3)

                If .Symbol.Length > 0 Then
                    ' The symbol is rewritten from exchange and raw symbol before any lookup. List
                    ' matching and security lookup therefore both use the converted form.
                    .Symbol = GetAtomSymbol(.ExChange, .Symbol)
                End If

                If .Symbol.Length > 0 Then

                    aSecurity = PublicVar_C.GetSecurityFromSymbol(.Symbol, False)
                Else
                    aSecurity = Nothing

                End If
                ' Market price, market value and book value start from the broker's figures; live
                ' quotes may replace the first two below.
                .MKTPrice = Substr_2(6)

                .TotalQty = Substr_2(4)
                .SettledQty = Substr_2(5)

                If .Symbol = "CA.RFR" Or .Symbol = "CA.PQE" Then
                    PublicVar_C.iiii = 1
                End If

                .MKTValue = FormatPrice(Substr_2(8))
                .BookValue = FormatPrice(Substr_2(9))

                If aSecurity IsNot Nothing Then

                    ' With any live bid or ask, market value becomes quantity times bid (e.g.
                    ' 80000 × 0.95 = 76000), and market price becomes the last trade price.
                    ' Without quotes, the broker's figures stay.
                    If aSecurity.BidPrice > 0 Or aSecurity.AskPrice > 0 Then

                        .MKTValue = FormatPrice((Val(.TotalQty) * aSecurity.BidPrice).ToString)
                        .MKTPrice = aSecurity.LastPrice.ToString

                    End If
                    .Change = aSecurity.Change.ToString

                    .PctChange = Format$(aSecurity.ChgPct, "0.0") & "%"
                    .News = aSecurity.LatestNews.NewsTitle
                    .NewsAge = aSecurity.LatestNews.NewsAge

                    .ServerNote = aSecurity.ServerNotes.Replace("^", ",").Replace("^^", ",")
                    If .ServerNote Is Nothing Then
                        .ServerNote = ""
                    End If

                    .UserNote = aSecurity.UserNotes.Replace("^", ",").Replace("^^", ",")
                    If .UserNote Is Nothing Then
                        .UserNote = ""
                    End If

                    aSecurity.HasHolding = True

                End If

                ' Book 76000 over 80000 shares gives AvgCost 0.95. Market value 80000 then gives
                ' PLUnrealized 4000 and PLPerShare 0.05. A non-positive quantity sets all three to
                ' 0 instead of dividing.
                If Val(.TotalQty) > 0 Then
                    .AvgCost = FormatPrice(Val(.BookValue) / Val(.TotalQty))
                    .PLUnrealized = FormatPrice(Val(.MKTValue) - Val(.BookValue))
                    .PLPerShare = FormatPrice(Val(.PLUnrealized) / Val(.TotalQty))

                Else
                    .AvgCost = 0
                    .PLUnrealized = 0
                    .PLPerShare = 0

                End If

                ' The new object starts unflagged, so it survives the sweep whether it is appended
                ' or only used as the source of a merge.
                .NeedDelete = False

            End With

            ' The per-account list is merged first, then the shared list. When neither has a
            ' match, the same Class_Holding object is added to both.
            PutHoldingIntoHoldingList(AccountName, myAccount.AccountHoldingList, MyHolding)
            PutHoldingIntoHoldingList(AccountName, AllAccountHoldingList_ATM, MyHolding)

            ' Rebuilds the security's holding list and share total from the shared list, counting
            ' only unflagged entries. Rows of this account not yet re-reported are excluded. With
            ' 100 shares in one account and 50 in another, HoldingShares becomes 150.
            ' HoldingShares is written inside the loop, so it changes only when at least one entry
            ' matches.
            If aSecurity IsNot Nothing Then

                Dim TotalHoldingShares_InThisAccount As Long = 0

                aSecurity.HoldingList.Clear()

                'Check Holding.
                For i = 0 To AllAccountHoldingList_ATM.Count - 1
                    MyHolding = AllAccountHoldingList_ATM(i)
                    If MyHolding.Symbol = aSecurity.Symbol And MyHolding.NeedDelete = False Then

                        aSecurity.HoldingList.Add(MyHolding)

                        TotalHoldingShares_InThisAccount = TotalHoldingShares_InThisAccount + MyHolding.TotalQty
                        aSecurity.HoldingShares = TotalHoldingShares_InThisAccount
                    End If
                Next

                If aSecurity.Symbol = "CA.BMK" Then
                    PublicVar_C.iiii = 1
                End If
                If aSecurity.Symbol = "US.YJ" Then
                    PublicVar_C.iiii = 1
                End If
                If aSecurity.Symbol = "US.SNDL" Then
                    PublicVar_C.iiii = 1
                End If

                ' A nonzero total also pushes the share count to every chart of the symbol; a zero
                ' total only clears HasHolding.
                If aSecurity.HoldingShares <> 0 Then

                    aSecurity.HasHolding = True
                    UpdateAllChartsHolding(aSecurity.Symbol, aSecurity.HoldingShares)
                Else
                    aSecurity.HasHolding = False
                End If
            End If
        Next

        ' Sweep phase, walking backwards so RemoveAt does not shift entries still to be visited.
        For i = myAccount.AccountHoldingList.Count - 1 To 0 Step -1
            If myAccount.AccountHoldingList(i).NeedDelete = True Then
                myAccount.AccountHoldingList.RemoveAt(i)
            End If
        Next

        ' The security is looked up before RemoveAt because its symbol is read from the list
        ' entry. Its totals are then recomputed so flags and chart notes reflect the removed
        ' position.
        For i = AllAccountHoldingList_ATM.Count - 1 To 0 Step -1
            If AllAccountHoldingList_ATM(i).NeedDelete = True Then
                Dim GoneSecurity As SecurityClass = Nothing
                If AllAccountHoldingList_ATM(i).Symbol.Length > 0 Then GoneSecurity = PublicVar_C.GetSecurityFromSymbol(AllAccountHoldingList_ATM(i).Symbol, False)
                AllAccountHoldingList_ATM.RemoveAt(i)
                If GoneSecurity IsNot Nothing Then RefreshSecurityHolding(GoneSecurity)
            End If
        Next

        ' Only detail windows that show a symbol are refreshed, and each gets the whole shared
        ' list.
        For i = 0 To PublicVar_C.User.FormDetailNum - 1
            If PublicVar_C.CtrlDetailWindow(i).MySymbol.Length > 0 Then

                PublicVar_C.CtrlDetailWindow(i).UpdateFrmDetailHoldingGrid(AllAccountHoldingList_ATM)
            End If
        Next

        UpdateAllAlertGrid("Holding")

        ' On the account's first holdings message only, both news grids go through
        ' UpdateNewsVisibleByHoldingOrOrder and their unread labels are rewritten.
        If myAccount.GotHoldingList = False Then

            PublicVar_C.Panel_News.UpdateNewsVisibleByHoldingOrOrder(PublicVar_C.AllNewsList_CA, PublicVar_C.Panel_News.PanelNewsCA.DgvNews, NewsProcess.UnReadNewsNum_CA)
            PublicVar_C.Panel_News.PanelNewsCA.lbl_UnRead.Text = "UnRead:" & NewsProcess.UnReadNewsNum_CA

            PublicVar_C.Panel_News.UpdateNewsVisibleByHoldingOrOrder(PublicVar_C.AllNewsList_US, PublicVar_C.Panel_News.PanelNewsUS.DgvNews, NewsProcess.UnReadNewsNum_US)
            PublicVar_C.Panel_News.PanelNewsUS.lbl_UnRead.Text = "UnRead:" & NewsProcess.UnReadNewsNum_US

        End If

        ' Set after the check above so the news step runs once per account. The order handler
        ' keeps its own GotOrderList flag for the same step.
        myAccount.GotHoldingList = True

        If myAccount.HoldingScanned = False Then
            myAccount.HoldingScanned = True
        End If

    End Sub

    ''' <summary>
    ''' Recomputes a security's holding list, share total and HasHolding from the shared list,
    ''' counting unflagged entries only. Unlike the loop in ProcessAccountHoldingMsg, it always
    ''' writes the total, including 0, to the security and to the charts, where 0 shows as empty
    ''' text.
    ''' </summary>
    Private Sub RefreshSecurityHolding(aSecurity As SecurityClass)
        Dim Total As Long = 0
        aSecurity.HoldingList.Clear()
        For Each h As Class_Holding In AllAccountHoldingList_ATM
            If h.Symbol = aSecurity.Symbol And h.NeedDelete = False Then
                aSecurity.HoldingList.Add(h)
                Total = Total + h.TotalQty
            End If
        Next
        aSecurity.HoldingShares = Total
        aSecurity.HasHolding = (Total <> 0)
        UpdateAllChartsHolding(aSecurity.Symbol, Total)
    End Sub

    ''' <summary>
    ''' Merges one incoming holding into a list. The first entry with the same account and the same
    ''' Symbol &amp; Description concatenation is updated in place; otherwise the incoming object
    ''' itself is appended.
    ''' </summary>
    Public Sub PutHoldingIntoHoldingList(AccountName As String, ByRef myHoldingList As MySortableBindingList(Of Class_Holding), ByRef WebHolding As Class_Holding)

        Dim AddSuccess As Boolean = False

        Dim h As Class_Holding

        For Each h In myHoldingList

            If h.Symbol & h.Description = WebHolding.Symbol & WebHolding.Description And h.AccountName = AccountName Then

                With h

                    Dim aSecurity As SecurityClass

                    If .Symbol.Length > 0 Then
                        aSecurity = PublicVar_C.GetSecurityFromSymbol(.Symbol, False)
                    Else
                        aSecurity = Nothing
                    End If

                    If aSecurity IsNot Nothing Then

                        ' A matched entry is first refreshed from the security's live data,
                        ' including a TryReqL1Data call tagged "Dgv_Holding". Only after that are
                        ' the incoming values copied over.
                        L1_C.TryReqL1Data(.Symbol, aSecurity, "Dgv_Holding")

                        If aSecurity.BidPrice > 0 Or aSecurity.AskPrice > 0 Then

                            .MKTValue = FormatPrice((Val(.TotalQty) * aSecurity.BidPrice).ToString)
                            .MKTPrice = aSecurity.LastPrice.ToString

                        End If
                        .Change = FormatPrice(aSecurity.Change.ToString)

                        .PctChange = Format$(aSecurity.ChgPct, "0.0") & "%"

                        .News = aSecurity.LatestNews.NewsTitle
                        .NewsAge = aSecurity.LatestNews.NewsAge

                        .ServerNote = aSecurity.ServerNotes.Replace("^", ",").Replace("^^", ",")
                        If .ServerNote Is Nothing Then
                            .ServerNote = ""
                        End If

                        .UserNote = aSecurity.UserNotes.Replace("^", ",").Replace("^^", ",")
                        If .UserNote Is Nothing Then
                            .UserNote = ""
                        End If

                        aSecurity.HasHolding = True

                    End If
                    ' The incoming holding's prices, quantities, values and P/L figures then
                    ' overwrite the entry. When called from ProcessAccountHoldingMsg, those
                    ' incoming values were already adjusted to live quotes.
                    If .MKTPrice <> WebHolding.MKTPrice Then .MKTPrice = WebHolding.MKTPrice
                    If .TotalQty <> WebHolding.TotalQty Then .TotalQty = WebHolding.TotalQty
                    If .SettledQty <> WebHolding.SettledQty Then .SettledQty = WebHolding.SettledQty

                    If .MKTValue <> WebHolding.MKTValue Then .MKTValue = WebHolding.MKTValue
                    If .BookValue <> WebHolding.BookValue Then .BookValue = WebHolding.BookValue

                    .AvgCost = WebHolding.AvgCost
                    .PLUnrealized = WebHolding.PLUnrealized
                    .PLPerShare = WebHolding.PLPerShare

                    ' A matched entry with zero quantity is flagged, so the caller's sweep removes
                    ' it.
                    If .TotalQty = 0 Then
                        .NeedDelete = True
                    Else
                        .NeedDelete = False
                    End If

                End With

                If AddSuccess = False Then
                    AddSuccess = True
                End If

                ' Only the first match is updated; later duplicates in the list are left as they
                ' are.
                Exit For

            End If
        Next

        If AddSuccess = False Then
            myHoldingList.Add(WebHolding)
        End If

    End Sub

    ''' <summary>
    ''' For each grid in AllAlertList that has a Symbol column, passes every row with a non-blank
    ''' symbol, with its security, to ShowHoldingAndOrderInAlertGrid in "Holding" or "Order" mode.
    ''' Any other UpdateType changes nothing.
    ''' </summary>
    Public Sub UpdateAllAlertGrid(UpdateType As String)

        Dim myDataGridView As DataGridView
        Dim aRow As DataGridViewRow
        Dim ColNum As Integer
        Dim Symbol As String

        Dim aSecurity As SecurityClass

        Dim HoldingShares As Long
        Dim OrderNums As Integer

        For Each myDataGridView In AllAlertList

            ' A negative index means the grid has no Symbol column, so it is skipped.
            ColNum = Get_ColumnNum("Symbol", myDataGridView)

            If ColNum >= 0 Then

                For Each aRow In myDataGridView.Rows

                    Symbol = GetCellContentInDgvRow(myDataGridView, aRow.Index, "Symbol", ColNum)

                    If Symbol.Trim.Length <= 0 Then Continue For

                    aSecurity = PublicVar_C.GetSecurityFromSymbol(Symbol, True)

                    HoldingShares = aSecurity.HoldingShares
                    OrderNums = aSecurity.OrderList.Count

                    If UpdateType = "Holding" Then
                        ShowHoldingAndOrderInAlertGrid(aRow.Index, aSecurity, myDataGridView, "Holding")
                    ElseIf UpdateType = "Order" Then
                        ShowHoldingAndOrderInAlertGrid(aRow.Index, aSecurity, myDataGridView, "Order")

                    Else

                    End If

                Next
            End If

        Next

    End Sub

    ''' <summary>
    ''' Writes the share count into the holdings note of every chart whose symbol matches ignoring
    ''' case, skipping charts that cannot show text or have no symbol. The "##,###" format turns
    ''' 12500 into "12,500" and 0 into an empty string.
    ''' </summary>
    Public Sub UpdateAllChartsHolding(Symbol As String, HoldingShares As Long)

        Dim i As CandleChart

        For Each i In PublicVar_C.allChartList

            If i.CanShowTxtInfo = False Then Continue For
            If i.Symbol Is Nothing Then Continue For

            If i.Symbol.ToUpper = Symbol.ToUpper Then
                i.Note_Holdings = HoldingShares.ToString("##,###")
            End If

        Next

    End Sub


    ''' <summary>
    ''' Same chart matching as UpdateAllChartsHolding, writing the order count as plain digits.
    ''' </summary>
    Public Sub UpdateAllChartsOrders(Symbol As String, OrderNums As Integer)
        Dim i As CandleChart

        For Each i In PublicVar_C.allChartList

            If i.CanShowTxtInfo = False Then Continue For
            If i.Symbol Is Nothing Then Continue For

            If i.Symbol.ToUpper = Symbol.ToUpper Then
                i.Note_Orders = OrderNums.ToString
            End If

        Next

    End Sub


    ''' <summary>
    ''' Handles a full order list for one account. Pipe field 0 is the host, field 2 the account
    ''' name, and field 3 the orders joined by "###". Each order needs fifteen comma fields:
    ''' account, symbol, exchange, action, type, duration, price, quantity, filled, expiry, last
    ''' update, status, broker order ID, submit time and average fill price. It uses the same flag,
    ''' merge and sweep scheme as the holdings handler, rebuilding each touched security's
    ''' open-order list and count from the shared list.
    ''' </summary>
    Public Sub ProcessAccountOrderStatusMsg(sender As Object, e As EventArgs)


        '账号订单的返回，将所有账号的订单都列出来。

        '任何一个小的变化，发生时，都把此客户端后台的所有LinkedOrderList重新发一遍。重新刷新所有list。
        '就是所有linkedOrderlist，其他的client就不管了。

        Dim Str As String = sender.ToString.Trim
        Dim Substr() As String = Split(Str, PublicVar_C.SepPipe)
        Dim AccountName As String = Substr(2)

        Dim myAccount As Class_Account = GetAccountFromName(AccountName)
        Dim MyOrder As Class_Order

        myAccount.HostID = Substr(0)

        ' Mark phase: every security with an order of this account also loses HasOrder until a
        ' surviving open order sets it again.
        For Each MyOrder In AllAccountOrderList_ATM
            If MyOrder.AccountName = AccountName Then
                MyOrder.NeedDelete = True
                Dim mys = PublicVar_C.GetSecurityFromSymbol(MyOrder.Symbol, True)
                If mys IsNot Nothing Then
                    mys.HasOrder = False
                End If

            End If
        Next

        For Each MyOrder In myAccount.AccountOrderList
            If MyOrder.AccountName = AccountName Then
                MyOrder.NeedDelete = True
            End If
        Next

        Dim OrderStrArray() As String = New String() {}

        If Substr.Length > 3 Then OrderStrArray = Split(Substr(3), "###")

        Dim OrderStr As String
        Dim aSecurity As SecurityClass

        For Each OrderStr In OrderStrArray

            Substr = Split(OrderStr, ",")

            Dim newOrder_123 As New Class_Order
            newOrder_123.Symbol = ""

            With newOrder_123

                .AccountName = Substr(0)
                ' AccountName is overwritten with each order's own account field. Merging below
                ' uses that name, while the sweep still works on the account named in the message
                ' header.
                AccountName = Substr(0)
                .Symbol = Substr(1)
                .ExChange = Substr(2)
                .Symbol = GetAtomSymbol(.ExChange, .Symbol)

                aSecurity = PublicVar_C.GetSecurityFromSymbol(.Symbol, False)

                If aSecurity IsNot Nothing Then

                    ' A known security gets a TryReqL1Data call tagged "Dgv_Orders" and supplies
                    ' last price and notes; for an unknown symbol LastPrice is "0".
                    L1_C.TryReqL1Data(.Symbol, aSecurity, "Dgv_Orders")

                    .LastPrice = aSecurity.LastPrice.ToString

                    aSecurity.HasOrder = True

                    .ServerNote = aSecurity.ServerNotes.Replace("^", ",").Replace("^^", ",")
                    If .ServerNote Is Nothing Then
                        .ServerNote = ""
                    End If

                    .UserNote = aSecurity.UserNotes.Replace("^", ",").Replace("^^", ",")
                    If .UserNote Is Nothing Then
                        .UserNote = ""
                    End If

                Else
                    .LastPrice = "0"

                End If

                .OrderAction = Substr(3)
                .OrderType = Substr(4)
                .Duration = Substr(5)
                .OrderPrice = Substr(6)
                .QtyOrder = Substr(7)

                .QtyFilled = Substr(8)
                .OrderExpireDate = Substr(9)
                .LastUpdate = Substr(10)
                .OrderStatus = Substr(11)
                .OrderIdBroker = Substr(12)
                .OrderSubmitTime = Substr(13)
                .AvgFilledPrice = Substr(14)

                Dim Order_OrderStatus_upper As String = .OrderStatus.ToLower
                ' Orders in NewOrderList with the same broker order ID take over the reported
                ' status.
                For Each nO As Class_Order In NewOrderList
                    If nO.OrderIdBroker = .OrderIdBroker Then
                        nO.OrderStatus = .OrderStatus
                    End If
                Next


            End With

            ' As with holdings, the per-account list is merged first, then the shared list. An
            ' unmatched order is added to both as the same object.
            PutOrderIntoOrderList(AccountName, newOrder_123, myAccount.AccountOrderList, myAccount.OrderScanned, "")
            PutOrderIntoOrderList(AccountName, newOrder_123, AllAccountOrderList_ATM, myAccount.OrderScanned, "ALL")

            ' Rebuilds the security's open orders from the shared list: same symbol, unflagged,
            ' and status neither "CANCELED" nor "CANCELLED" in any case. Three unflagged orders
            ' with one cancelled give OrderNums 2 and a chart note of "2". A zero count clears
            ' HasOrder without touching the charts.
            If aSecurity IsNot Nothing Then
                aSecurity.OrderList.Clear()

                For i = 0 To AllAccountOrderList_ATM.Count - 1
                    MyOrder = AllAccountOrderList_ATM(i)
                    If MyOrder.Symbol = aSecurity.Symbol And MyOrder.NeedDelete = False Then
                        If MyOrder.OrderStatus.ToUpper <> "CANCELED" And MyOrder.OrderStatus.ToUpper <> "CANCELLED" Then
                            aSecurity.OrderList.Add(MyOrder)
                        Else


                        End If


                    End If
                Next
                If aSecurity.OrderList.Count > 0 Then
                    aSecurity.HasOrder = True
                    aSecurity.OrderNums = aSecurity.OrderList.Count
                    UpdateAllChartsOrders(aSecurity.Symbol, aSecurity.OrderNums)
                Else
                    aSecurity.HasOrder = False
                    aSecurity.OrderNums = 0
                End If

            End If

        Next

        For i = myAccount.AccountOrderList.Count - 1 To 0 Step -1
            If myAccount.AccountOrderList(i).NeedDelete = True Then
                myAccount.AccountOrderList.RemoveAt(i)
            End If
        Next

        ' Swept shared orders are also removed from their security's OrderList, and OrderNums is
        ' reset to that list's count.
        For i = AllAccountOrderList_ATM.Count - 1 To 0 Step -1
            If AllAccountOrderList_ATM(i).NeedDelete = True Then
                aSecurity = PublicVar_C.GetSecurityFromSymbol(AllAccountOrderList_ATM(i).Symbol, False)
                If aSecurity IsNot Nothing Then
                    aSecurity.OrderList.Remove(AllAccountOrderList_ATM(i))
                    aSecurity.OrderNums = aSecurity.OrderList.Count
                End If
                AllAccountOrderList_ATM.RemoveAt(i)
            End If
        Next

        ' Unlike the holdings refresh, every detail window is updated, whatever symbol it shows.
        For i = 0 To PublicVar_C.User.FormDetailNum - 1


            PublicVar_C.CtrlDetailWindow(i).UpdateFrmDetailOrderGrid(AllAccountOrderList_ATM)

        Next

        UpdateAllAlertGrid("Order")

        ' Runs once per account, on its first order-list message, as in the holdings handler.
        If myAccount.GotOrderList = False Then
            PublicVar_C.Panel_News.UpdateNewsVisibleByHoldingOrOrder(PublicVar_C.AllNewsList_CA, PublicVar_C.Panel_News.PanelNewsCA.DgvNews, NewsProcess.UnReadNewsNum_CA)
            PublicVar_C.Panel_News.PanelNewsCA.lbl_UnRead.Text = "UnRead:" & NewsProcess.UnReadNewsNum_CA

            PublicVar_C.Panel_News.UpdateNewsVisibleByHoldingOrOrder(PublicVar_C.AllNewsList_US, PublicVar_C.Panel_News.PanelNewsUS.DgvNews, NewsProcess.UnReadNewsNum_US)
            PublicVar_C.Panel_News.PanelNewsUS.lbl_UnRead.Text = "UnRead:" & NewsProcess.UnReadNewsNum_US

        End If

        myAccount.GotOrderList = True

        If myAccount.OrderScanned = False Then
            myAccount.OrderScanned = True
        End If

    End Sub


    ''' <summary>
    ''' Applies one order change, reported as a space-separated line in pipe field 2. The line is
    ''' put at the top of the events list, then parsed into account, action, symbol, exchange,
    ''' "qty@$price", "filled@$avgprice", status and an "OrderId:" token. A known order with the
    ''' same account and broker ID is updated; an unknown one is created and added unless cancelled.
    ''' A cancellation prunes flagged orders before detail windows and alert grids are refreshed.
    ''' </summary>
    Public Sub ProcessOrderStatusChangeInfoMsg(sender As Object, e As EventArgs)

        '任何一个小的变化，发生时，都把此客户端后台的所有LinkedOrderList重新发一遍。重新刷新所有list。
        '就是所有linkedOrderlist，其他的client就不管了。

        'Rsp_FrmAccount_OrderStatusChangeInfo

        Dim Str As String = sender.ToString.Trim
        Dim Substr() As String = Split(Str, PublicVar_C.SepPipe)

        If Substr.Length >= 3 Then

            ' Only a line equal to the current top entry is suppressed. The same text after
            ' another event is listed again.
            If PublicVar_C.MainForm_ATM.AccountInfoALL.ListBoxEvents.Items.Count <= 0 Then

                PublicVar_C.MainForm_ATM.AccountInfoALL.ListBoxEvents.Items.Insert(0, Substr(2))

            Else

                If Substr(2).Trim <> PublicVar_C.MainForm_ATM.AccountInfoALL.ListBoxEvents.Items(0).ToString.Trim Then

                    PublicVar_C.MainForm_ATM.AccountInfoALL.ListBoxEvents.Items.Insert(0, Substr(2))

                End If

            End If

        End If

        ' The line needs at least nine space-separated tokens. Token 0 becomes the submit time of
        ' a newly created order.
        Dim OrderDetail = Split(Substr(2), " ")

        Dim SimulationMode_Str = OrderDetail(0)
        Dim AccountName As String = OrderDetail(1)
        Dim BuySale As String = OrderDetail(2)
        Dim Symbol As String = OrderDetail(3)
        Dim ex_ As String = OrderDetail(4)


        ' "100@$2.50" gives quantity "100" and price "2.50"; a token without "@$" leaves the price
        ' empty. The filled token is split the same way.
        Dim QtyArray() = Split(OrderDetail(5), "@$")
        Dim QtyOrder As String = QtyArray(0)
        Dim PriceOrder As String
        If QtyArray.Length > 1 Then
            PriceOrder = QtyArray(1)
        Else
            PriceOrder = ""
        End If

        Dim QtyFilledArray() = Split(OrderDetail(6), "@$")
        Dim QtyFilled As String = QtyFilledArray(0)
        Dim AvgFilledPrice As String
        If QtyFilledArray.Length > 1 Then
            AvgFilledPrice = QtyFilledArray(1)
        Else
            AvgFilledPrice = ""
        End If

        Dim OrderStatus As String = OrderDetail(7)
        ' "OrderId:12345" becomes "12345", which is compared against OrderIdBroker in the shared
        ' list.
        Dim OrderIDBroker As String = OrderDetail(8).Replace("OrderId:", "")
        If OrderIDBroker Is Nothing Then OrderIDBroker = ""


        Symbol = GetAtomSymbol(ex_, Symbol)

        Dim aSecurity As SecurityClass = PublicVar_C.GetSecurityFromSymbol(Symbol, False)

        Dim MyAccount As Class_Account
        Dim MyOrder As Class_Order

        Dim NeedDelete As Boolean

        'OrderStatus FOR check new actives
        Dim IsNewActive As Boolean
        Dim QtyFilledChanged As Boolean
        Dim NewOrder As Boolean

        ' Either spelling of a cancellation, in any letter case, marks the order for deletion.
        If OrderStatus.ToUpper = "CANCELED" Or OrderStatus.ToUpper = "CANCELLED" Then
            NeedDelete = True
        Else
            NeedDelete = False
        End If

        Dim OrderFound As Boolean = False

        For Each CheckOrder As Class_Order In AllAccountOrderList_ATM
            If CheckOrder.AccountName = AccountName AndAlso CheckOrder.OrderIdBroker = OrderIDBroker Then
                OrderFound = True

                With CheckOrder

                    ' NeedDelete changes only together with a status change. A repeat of the same
                    ' status leaves the order's flag as it was.
                    If .OrderStatus <> OrderStatus Then
                        IsNewActive = True
                        .OrderStatus = OrderStatus
                        .NeedDelete = NeedDelete
                    End If

                    ' Filled quantity and average fill price are updated together, and only when
                    ' the filled quantity differs.
                    If .QtyFilled <> QtyFilledArray(0) Then
                        QtyFilledChanged = True
                        .QtyFilled = QtyFilledArray(0)
                        .AvgFilledPrice = AvgFilledPrice
                    End If

                End With
                MyOrder = CheckOrder
                Exit For
            End If
        Next


        ' A new order that is already cancelled is built but added to no list. It still triggers
        ' the refresh below through NewOrder.
        If OrderFound = False Then

            MyOrder = New Class_Order
            NewOrder = True

            With MyOrder
                '2 BUY 1 US.AAPL 999.00@S 300001Pending
                .OrderSubmitTime = SimulationMode_Str
                .AccountName = AccountName
                .OrderAction = BuySale
                .Symbol = Symbol
                .QtyOrder = QtyOrder
                .OrderPrice = PriceOrder
                .QtyFilled = QtyFilled
                .AvgFilledPrice = AvgFilledPrice

                .OrderStatus = OrderStatus
                .OrderIdBroker = OrderIDBroker
                .NeedDelete = NeedDelete

                If .NeedDelete = False Then

                    If aSecurity IsNot Nothing Then
                        aSecurity.OrderList.Add(MyOrder)
                        aSecurity.HasOrder = True
                        aSecurity.OrderNums = aSecurity.OrderList.Count

                    End If

                    NewOrderList.Add(MyOrder)
                    AllAccountOrderList_ATM.Add(MyOrder)

                    ' The order joins an account's own list only if that account already exists in
                    ' AccountList_ATM.
                    If AccountList_ATM.Contains(AccountName) Then MyAccount = AccountList_ATM(AccountName) Else MyAccount = Nothing
                    If MyAccount IsNot Nothing Then

                        MyAccount.AccountOrderList.Add(MyOrder)

                    End If
                End If

            End With
        End If

        If MyOrder IsNot Nothing Then

            ' Nothing is refreshed when a known order's status and filled quantity are both
            ' unchanged.
            If IsNewActive = True Or QtyFilledChanged = True Or NewOrder = True Then

                ' A cancellation prunes every flagged order, not only this one, from the
                ' security's OrderList, the shared list and the account's list. It then recomputes
                ' HasOrder and OrderNums from what remains.
                If MyOrder.NeedDelete = True Then

                    With MyOrder

                        If aSecurity IsNot Nothing Then

                            .LastPrice = aSecurity.LastPrice.ToString

                            .ServerNote = aSecurity.ServerNotes.Replace("^", ",").Replace("^^", ",")
                            If .ServerNote Is Nothing Then
                                .ServerNote = ""
                            End If

                            .UserNote = aSecurity.UserNotes.Replace("^", ",").Replace("^^", ",")
                            If .UserNote Is Nothing Then
                                .UserNote = ""
                            End If


                            If aSecurity.OrderList.Count > 0 Then
                                For i = aSecurity.OrderList.Count - 1 To 0 Step -1
                                    If aSecurity.OrderList(i).NeedDelete = True Then
                                        aSecurity.OrderList.RemoveAt(i)
                                    End If
                                Next
                            End If

                            If aSecurity.OrderList.Count > 0 Then
                                aSecurity.HasOrder = True
                                aSecurity.OrderNums = aSecurity.OrderList.Count

                            Else
                                aSecurity.HasOrder = False
                                aSecurity.OrderNums = 0

                            End If

                        Else
                            .LastPrice = "0"

                        End If

                    End With

                    'Account
                    For i = AllAccountOrderList_ATM.Count - 1 To 0 Step -1
                        If AllAccountOrderList_ATM(i).NeedDelete = True Then
                            AllAccountOrderList_ATM.RemoveAt(i)
                        End If
                    Next

                    If AccountList_ATM.Contains(AccountName) Then
                        MyAccount = AccountList_ATM(AccountName)

                        For i = MyAccount.AccountOrderList.Count - 1 To 0 Step -1
                            If MyAccount.AccountOrderList(i).NeedDelete = True Then
                                MyAccount.AccountOrderList.RemoveAt(i)
                            End If
                        Next
                    End If

                End If

                For i = 0 To PublicVar_C.User.FormDetailNum - 1

                    PublicVar_C.CtrlDetailWindow(i).UpdateFrmDetailOrderGrid(AllAccountOrderList_ATM)

                Next

                UpdateAllAlertGrid("Order")
            End If
        End If

    End Sub


    ''' <summary>
    ''' Merges one order into a list. The first entry matching symbol, account and broker order ID
    ''' has its fields copied from the incoming order, its remaining quantity recomputed and its
    ''' flag cleared. Otherwise the incoming object is appended, unflagged. Remaining quantity is
    ''' ordered minus filled, e.g. 500 − 200 = 300.
    ''' </summary>
    Public Sub PutOrderIntoOrderList(AccountName As String, ByRef WebOrder As Class_Order, ByRef myOrderList As MySortableBindingList(Of Class_Order), AccountOrderScanned As Boolean, ListType As String)

        Dim AddSuccess As Boolean = False

        Dim InfoChanged As Boolean

        Dim aOrder As Class_Order

        For Each aOrder In myOrderList
            If aOrder.Symbol = WebOrder.Symbol And aOrder.AccountName = AccountName And aOrder.OrderIdBroker = WebOrder.OrderIdBroker Then

                InfoChanged = False

                With aOrder

                    .OrderAction = WebOrder.OrderAction

                    If .OrderType <> WebOrder.OrderType Then
                        .OrderType = WebOrder.OrderType
                        InfoChanged = True
                    End If
                    If .Duration <> WebOrder.Duration Then
                        .Duration = WebOrder.Duration
                        InfoChanged = True
                    End If
                    If .OrderPrice <> WebOrder.OrderPrice Then
                        .OrderPrice = WebOrder.OrderPrice
                        InfoChanged = True
                    End If
                    If .QtyOrder <> WebOrder.QtyOrder Then
                        .QtyOrder = WebOrder.QtyOrder
                        InfoChanged = True
                    End If
                    If .QtyFilled <> WebOrder.QtyFilled Then
                        .QtyFilled = WebOrder.QtyFilled
                        InfoChanged = True
                    End If

                    If .AvgFilledPrice <> WebOrder.AvgFilledPrice Then
                        .AvgFilledPrice = WebOrder.AvgFilledPrice
                        InfoChanged = True
                    End If

                    If .OrderExpireDate <> WebOrder.OrderExpireDate Then
                        .OrderExpireDate = WebOrder.OrderExpireDate
                        InfoChanged = True
                    End If
                    If .LastUpdate <> WebOrder.LastUpdate Then
                        .LastUpdate = WebOrder.LastUpdate
                        InfoChanged = True
                    End If
                    If .OrderStatus <> WebOrder.OrderStatus Then
                        .OrderStatus = WebOrder.OrderStatus
                        InfoChanged = True
                    End If


                    .QtyRemain = Val(.QtyOrder) - Val(.QtyFilled)
                    .OrderIdBroker = WebOrder.OrderIdBroker
                    ' OrderBroker is set only on this update path; an appended order keeps the
                    ' value it arrived with.
                    .OrderBroker = "TD"
                    .NeedDelete = False


                End With

                aOrder = WebOrder

                If AddSuccess = False Then
                    AddSuccess = True
                End If

                ' Only the first matching entry is updated; the incoming object is not inserted
                ' when a match exists.
                Exit For

            End If
        Next

        If AddSuccess = False Then
            WebOrder.NeedDelete = False
            WebOrder.QtyRemain = Val(WebOrder.QtyOrder) - Val(WebOrder.QtyFilled)
            myOrderList.Add(WebOrder)

        End If


    End Sub

End Module
