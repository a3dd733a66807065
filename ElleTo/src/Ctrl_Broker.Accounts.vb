' Manages the broker's accounts in this control. It picks the login and query sequence by broker
' name and gives each account its own tab and grid the first time that account is seen. It merges
' fresh order snapshots into each account's order list. Holdings, order lists and order changes
' become pipe-delimited messages, which go to the main form through BeginInvoke so its handlers
' run on the main form's thread. Broker credentials and settings are kept in one encrypted text
' file per broker, and StartRefreshTimer re-logins on a timer and polls holdings and order status
' on weekdays.
Imports System.Net.Security
Imports System.IO
Imports Newtonsoft.Json
Imports System.Security.Cryptography.X509Certificates
Imports Microsoft.Web.WebView2.Core
Imports CSharpAPI_Lib
Imports Microsoft.Web.WebView2.WinForms
Imports System.Collections.Concurrent
Imports Newtonsoft.Json.Linq
Imports System.Net.Http
Imports System.Net.Http.Headers
Partial Public Class Ctrl_Broker
    Inherits UserControl

    ''' <summary>
    ''' Each branch runs its calls in order, so login always comes before account listing. The TDUS
    ''' case, and any broker name not listed, does nothing. For CI the sequence continues with the
    ''' summary, LoggedIn_VB, holdings for all accounts, holdings for one fixed account and all
    ''' order statuses.
    ''' </summary>
    Public Sub AccountLogin()
        Select Case BK.BrokerName
            Case "NB"
                AccountLogin_NB_Http()
                GetAllAccountList_NB()
            Case "TDUS"


            Case "CI"

                AccountLogin_CI(BK)
                GetAllAccountList_CI(BK)
                GetAccountSummary_CI(BK)
                LoggedIn_VB(BK)

                GetAccountHolding_ALL_CI(BK)
                Dim Account = "VB_1000000001"
                GetAccountHoldings_CI(Account, BK)


                GetAccountOrderStatus_All_CI(BK)

            Case "IB"
                IB_ConnectToTWS()

        End Select

    End Sub

    ''' <summary>
    ''' Random.Next excludes its upper bound. For NB and DJ, Next(600, 720) gives 600 to 719
    ''' seconds, so 600000 to 719000 ms. For TDUS and CI, Next(45, 55) gives 45 to 54 minutes at
    ''' 60000 ms each. IB leaves the interval unchanged, but the timer is still enabled below.
    ''' </summary>
    Private Sub StartRefreshTimer()
        Select Case BK.BrokerName
            Case "NB"
                Timer_Login.Interval = (RndTimerLogin_BK.Next(600, 720)) * 1000
            Case "DJ"
                Timer_Login.Interval = (RndTimerLogin_BK.Next(600, 720)) * 1000
            Case "TDUS"
                Timer_Login.Interval = (RndTimerLogin_BK.Next(45, 55)) * 60000
            Case "CI"
                Timer_Login.Interval = (RndTimerLogin_BK.Next(45, 55)) * 60000
            Case "IB"

        End Select
        Timer_Login.Enabled = True
        Btn_ReLogin.Enabled = True
        EasternTime = TimeZoneInfo.ConvertTimeFromUtc(DateTime.UtcNow, EasternZone)
        ' With FirstDayOfWeek.Monday, Weekday numbers Monday as 1 and Sunday as 7, so values below
        ' 6 are Monday to Friday in Eastern time. On weekends the two polling timers are not
        ' touched here.
        Dim mydayOfWeek As Integer = Weekday(EasternTime, FirstDayOfWeek.Monday)

        If mydayOfWeek < 6 Then
            ' Both intervals are drawn separately from the same Random, so the holding poll and
            ' the order poll usually fire at different times. For example, Next(30, 60) gives 30
            ' to 59 seconds.
            Timer_ChkHolding.Interval = (RndTimerChkOrderStatus_BK.Next(HoldingOrderCheckIntervalMin, HoldingOrderCheckIntervalMax)) * 1000
            Timer_ChkHolding.Enabled = True
            Timer_ChkOrderStatus.Interval = (RndTimerChkOrderStatus_BK.Next(HoldingOrderCheckIntervalMin, HoldingOrderCheckIntervalMax)) * 1000
            Timer_ChkOrderStatus.Enabled = True
        End If

    End Sub
    Private Sub Btn_GetAccountInfo_Click(sender As Object, e As EventArgs) Handles Btn_GetAccountInfo.Click
        GetAccountInfo_BK()
    End Sub
    ''' <summary>
    ''' Accounts are stored in AccountList_BK keyed by name. A repeated call with the same name
    ''' returns the same instance and adds no tab. On a miss, the new account's AccountGrids is
    ''' placed in a tab and docked to fill it.
    ''' </summary>
    Public Function GetAccountFromName(AccountName As String) As Class_Account
        Dim newAccount As Class_Account
        If AccountList_BK.Contains(AccountName) Then
            newAccount = AccountList_BK(AccountName)
        Else
            newAccount = New Class_Account
            newAccount.AccountName = AccountName
            AccountList_BK.Add(newAccount, AccountName)
            Dim newtab As TabPage
            ' An untitled first page is reused for the first account, so the control never shows
            ' an empty placeholder tab next to account tabs. This requires at least one page to
            ' exist.
            If TabAllAccount.TabPages(0).Text.Length = 0 Then
                newtab = TabAllAccount.TabPages(0)
                newtab.Text = AccountName
            Else
                newtab = New TabPage With {.Text = AccountName}
                TabAllAccount.TabPages.Add(newtab)
            End If
            newtab.Controls.Add(newAccount.AccountGrids)
            newAccount.AccountGrids.Dock = DockStyle.Fill
        End If

        Return newAccount
    End Function

    ''' <summary>
    ''' Only the NB account list is fetched, whatever BKName is.
    ''' </summary>
    Public Sub GetAccountSummary()
        GetAllAccountList_NB()
    End Sub

    ''' <summary>
    ''' "ALL" is matched without regard to case and walks every known account. Each account gets a
    ''' holding request, a 4 to 6 second pause, an order-status request and a 3 to 7 second pause.
    ''' For a single account there is one pause between the two requests and none after. Only NB and
    ''' TDUS are handled, and the choice uses BKName rather than BK.BrokerName.
    ''' </summary>
    Public Sub GetAccountHoldingAndOrders(AccountName As String)
        If AccountName.ToUpper = "ALL" Then
            If AccountList_BK.Count > 0 Then

                For Each myAccount As Class_Account In AccountList_BK
                    Select Case BKName
                        Case "NB"
                            GetAccountHolding_Http_NB(myAccount.AccountName)
                            Delay(MyRndSleep.Next(4, 7) * 1000)
                            GetAccountOrderStatus_Http_NB(myAccount.AccountName)
                            Delay(MyRndSleep.Next(3, 8) * 1000)
                        Case "TDUS"
                            GetAccountHolding_Http_TDUS(myAccount.AccountName, BK)
                            Delay(MyRndSleep.Next(4, 7) * 1000)
                            GetAccountOrderStatus_Http_TDUS(myAccount.AccountName, BK)
                            Delay(MyRndSleep.Next(3, 8) * 1000)

                    End Select

                Next
            End If
        Else
            Select Case BKName
                Case "NB"
                    GetAccountHolding_Http_NB(AccountName)
                    Delay(MyRndSleep.Next(4, 7) * 1000)
                    GetAccountOrderStatus_Http_NB(AccountName)

                Case "TDUS"
                    GetAccountHolding_Http_TDUS(AccountName, BK)
                    Delay(MyRndSleep.Next(4, 7) * 1000)
                    GetAccountOrderStatus_Http_TDUS(AccountName, BK)

            End Select
        End If

    End Sub
    Public Sub GetAccountHolding(AccountName As String)
    End Sub
    ''' <summary>
    ''' Same shape as GetAccountHoldingAndOrders but for order status only. Next(4, 5) can only
    ''' return 4, so the pause after each account in the "ALL" walk is exactly 4 seconds.
    ''' </summary>
    Public Sub GetAccountOrderStatus(AccountName As String)
        If AccountName.ToUpper = "ALL" Then
            For Each myAccount As Class_Account In AccountList_BK
                Select Case BKName
                    Case "NB"
                        If IsALLNum(BK.BrokerName) Then
                            GetAccountOrderStatus_Http_NB(myAccount.AccountName)
                        Else
                            GetAccountOrderStatus_Http_NB(myAccount.AccountName)
                        End If

                        Delay(MyRndSleep.Next(4, 5) * 1000)

                    Case "TDUS"
                        GetAccountOrderStatus_Http_TDUS(myAccount.AccountName, BK)
                        Delay(MyRndSleep.Next(4, 5) * 1000)
                End Select

            Next
        Else
            Select Case BKName
                Case "NB"
                    If IsALLNum(BK.BrokerName) Then
                        GetAccountOrderStatus_Http_NB(AccountName)
                    Else
                        GetAccountOrderStatus_Http_NB(AccountName)
                    End If

                Case "TDUS"
                    GetAccountOrderStatus_Http_TDUS(AccountName, BK)

            End Select
        End If

    End Sub

    ''' <summary>
    ''' If several tabs carry the same name, the last one wins because the loop does not stop at the
    ''' first match. The control is stored in AccountInfoList_BK under the tab index as a string,
    ''' for example "1" for the second tab. Lookups stay correct only while tabs keep their
    ''' positions.
    ''' </summary>
    Public Function GetAccountInfoTab(AccountName As String) As Ctrl_AccountInfo
        Dim AccountCtrl As Ctrl_AccountInfo
        Dim HasAccount As Boolean = False
        Dim ItemIndex As Integer
        For i As Integer = 0 To TabAccount.TabPages.Count - 1
            If TabAccount.TabPages(i).Text = AccountName Then
                HasAccount = True
                ItemIndex = i
            End If
        Next

        If HasAccount Then
            AccountCtrl = AccountInfoList_BK(ItemIndex.ToString)
        Else
            AccountCtrl = New Ctrl_AccountInfo
            ' The PlaceOrder handler is attached only when a control is first created, so a reused
            ' control never gets a second handler.
            AddHandler AccountCtrl.PlaceOrder, AddressOf PlaceOrderFromAccount
            If TabAccount.TabPages(0).Text.Length = 0 Then
                TabAccount.TabPages(0).Text = AccountName
                ItemIndex = 0
            Else
                Dim newItemPage As New TabPage With {.Text = AccountName}
                TabAccount.TabPages.Add(newItemPage)
                ItemIndex = TabAccount.TabPages.Count - 1
            End If
            AccountInfoList_BK.Add(ItemIndex.ToString, AccountCtrl)
            TabAccount.TabPages(ItemIndex).Controls.Add(AccountCtrl)
            AccountCtrl.Dock = DockStyle.Fill
        End If

        Return AccountCtrl

    End Function

    Public Sub SendAccountHoldingToTradingPlatform(ByRef myAccount As Class_Account)
        ' The eleven fields per holding, in this fixed order, are the message format. Adding or
        ' moving a field changes what the receiver gets at each position.
        Dim msg As String = "AccountHolding" & SepPipe & myAccount.AccountName
        If myAccount.AccountHoldingList.Count > 0 Then
            msg = msg & SepPipe
            Dim i As Integer
            For Each myHolding As Class_Holding In myAccount.AccountHoldingList
                Dim str1 As String
                ' i counts holdings already written, and an Integer starts at 0 in VB. SepHash3
                ' therefore goes only between entries: three holdings give two separators.
                If i = 0 Then
                    str1 = ""
                Else
                    str1 = SepHash3
                End If
                i = i + 1
                With myHolding
                    msg = msg & str1 &
                     .AccountName & SepComma &
                        .Symbol & SepComma &
                         .Description & SepComma &
                         .ExChange & SepComma &
                          .TotalQty & SepComma &
                        .SettledQty & SepComma &
                        .MKTPrice & SepComma &
                        .AvgCost & SepComma &
                        .MKTValue & SepComma &
                        .BookValue & SepComma &
                        .PLUnrealized
                End With
            Next

        End If

        ' The final layout is "Ctrl_<broker>" SepPipe "AccountHolding" SepPipe account, then SepPipe and the
        ' holdings. Holdings are joined by SepHash3 and their fields by SepComma. With no holdings, nothing
        ' follows the account name.
        msg = "Ctrl_" & BKName & SepPipe & msg
        ' BeginInvoke queues the handler on the main form's thread and returns without waiting.
        ' With a single argument, Windows Forms passes msg as the handler's sender and
        ' EventArgs.Empty as e.
        MainForm_ATM.BeginInvoke(New EventHandler(AddressOf ProcessAccountHoldingMsg), {msg})
    End Sub
    ''' <summary>
    ''' Builds the order-status message the same way as the holding message, with fifteen fields per
    ''' order joined by SepComma and orders joined by SepHash3. With no orders, nothing follows the
    ''' account name.
    ''' </summary>
    Public Sub SendAccontOrderStatusMsgToTradingPlatform(ByRef myAccount As Class_Account)

        Dim msg As String = "AccountOrderStatus" & SepPipe & myAccount.AccountName
        If myAccount.AccountOrderList.Count > 0 Then
            msg = msg & SepPipe
            Dim i As Integer
            For Each myOrder As Class_Order In myAccount.AccountOrderList
                Dim str1 As String
                If i = 0 Then
                    str1 = ""
                Else
                    str1 = SepHash3
                End If
                i = i + 1
                With myOrder
                    ' The blank replaces Nothing on the stored order itself, so the change remains
                    ' in AccountOrderList after the message is built.
                    If IsNothing(.QtyFilled) Then
                        .QtyFilled = ""
                    End If
                    msg = msg & str1 &
                        .AccountName & SepComma &
                        .Symbol & SepComma &
                        .ExChange & SepComma &
                        .OrderAction & SepComma &
                        .OrderType & SepComma &
                        .Duration & SepComma &
                        .OrderPrice & SepComma &
                        .QtyOrder & SepComma &
                        .QtyFilled & SepComma &
                        .OrderExpireDate & SepComma &
                        .LastUpdate & SepComma &
                        .OrderStatus & SepComma &
                        .OrderIdBroker & SepComma &
                        .OrderSubmitTime & SepComma &
                        .AvgFilledPrice
                End With
            Next

        End If
        msg = "Ctrl_" & BKName & SepPipe & msg
        MainForm_ATM.BeginInvoke(New EventHandler(AddressOf ProcessAccountOrderStatusMsg), {msg})
    End Sub

    ''' <summary>
    ''' Returns the whole file trimmed, or an empty string when the file does not exist. Read errors
    ''' on an existing file propagate to the caller.
    ''' </summary>
    Public Function GetOrderValidationTempFromFile(ByVal FileName As String) As String
        Dim nnn As String = ""
        If File.Exists(FileName) Then
            'Create an instance of StreamReader to read from a file.
            Using sr As New StreamReader(FileName)
                nnn = sr.ReadToEnd()
                nnn = nnn.Trim
            End Using
        End If
        Return nnn
    End Function

    ''' <summary>
    ''' The path is DataDir\BrokerInfo_&lt;BrokerName&gt;.txt, the same path SaveBrokerInfoToFile
    ''' writes. After decryption the text is the CRLF-separated lines that method wrote: user name,
    ''' password, phone, CA days, US days and refresh token. A missing file returns an empty string
    ''' without decrypting anything.
    ''' </summary>
    Public Function LoadBrokerInfoFromFile(ByRef MyBroker As Class_Broker) As String
        Dim nnn As String = ""
        Dim FileName As String = MyBroker.DataDir & "\BrokerInfo_" & MyBroker.BrokerName & ".txt"
        If File.Exists(FileName) Then
            'Create an instance of StreamReader to read from a file.
            Using sr As New StreamReader(FileName)

                nnn = sr.ReadToEnd()
                nnn = nnn.Trim
                nnn = Decrypt(nnn, "YOUR_ENCRYPTION_KEY")
            End Using
        End If
        Return nnn
    End Function

    ''' <summary>
    ''' Form values are copied into MyBroker before anything is written. If an expire-days box is
    ''' not numeric, CInt throws after user name, password and phone are already updated, and the
    ''' file is left unchanged.
    ''' </summary>
    Public Sub SaveBrokerInfoToFile(ByRef MyBroker As Class_Broker)
        Dim s1 As String = ""
        With MyBroker
            .UserName = Txt_BrokerUserName.Text.Trim
            .Password = Txt_BrokerPassword.Text.Trim
            .MyPhoneNum = Txt_PhoneNum_NewOrder.Text.Trim
            .MaxExpireDays_CA = CInt(Txt_MaxExpireDays_CA.Text)
            .MaxExpireDays_US = CInt(Txt_MaxExpireDays_US.Text)
            ' The day count is reduced by one before computing the date: 30 days passes 29 to
            ' GetMaxOrderExpireDate. Only the day counts are saved to the file, not the derived
            ' dates.
            .MaxExpireDate_CA = CalendarAndHolidays.GetMaxOrderExpireDate(.MaxExpireDays_CA - 1)
            .MaxExpireDate_US = CalendarAndHolidays.GetMaxOrderExpireDate(.MaxExpireDays_US - 1)
            .Token_Refresh = Txt_Token.Text.Trim

            s1 = .UserName & vbCrLf & .Password & vbCrLf & .MyPhoneNum & vbCrLf &
                .MaxExpireDays_CA.ToString & vbCrLf & .MaxExpireDays_US.ToString & vbCrLf &
                .Token_Refresh
        End With
        s1 = Encrypt(s1, "YOUR_ENCRYPTION_KEY")
        Dim fileName As String = MyBroker.DataDir & "\BrokerInfo_" & MyBroker.BrokerName & ".txt"
        ' Passing False replaces any earlier file. The line break added by WriteLine is removed by
        ' Trim when the file is loaded, before decryption.
        Using sw As New StreamWriter(fileName, False)
            sw.WriteLine(s1)
            sw.Flush()
        End Using

    End Sub
    ''' <summary>
    ''' Fits the RemoteCertificateValidationCallback signature and accepts a certificate only when
    ''' validation reported no policy errors.
    ''' </summary>
    Public Function RemoteCertificate(sender As Object, certificate As X509Certificate, chain As X509Chain, sslPolicyErrors As SslPolicyErrors) As Boolean
        Return sslPolicyErrors = SslPolicyErrors.None
    End Function
    ''' <summary>
    ''' Returns the text between the first divBegin and the following divEnd, or "" when either
    ''' marker is absent. InStr and Mid are 1-based. For code "a[xy]b" with "[" and "]": "[" is at
    ''' 2, so p0 = 3. The search for "]" starts at 4 and finds 5, so Mid(code, 3, 2) gives "xy".
    ''' </summary>
    Public Function GetByDiv2(code As String, divBegin As String, divEnd As String)
        Dim p0 As Integer
        Dim p2 As Integer
        Dim l1 = Len(divBegin)
        If InStr(1, code, divBegin) = 0 Then
            Return ""
        End If
        p0 = CInt(InStr(1, code, divBegin) + l1)
        p2 = CInt(InStr(p0 + 1, code, divEnd))
        If p2 = 0 Then
            Return ""
        End If
        Return Mid(code, p0, p2 - p0)

    End Function

    ''' <summary>
    ''' An order matches on symbol, account name and broker order id, and only the first match is
    ''' updated. Each compared field that differs sets Order_Update. OrderAction is copied without
    ''' counting as a change. The "ALL" list type never raises OrderHasChanged. A new order raises
    ''' it only when AccountOrderScanned is true, so the first fill of a list stays silent.
    ''' </summary>
    Public Sub UpdateAccountOrderList(AccountName As String, ByRef WebOrder As Class_Order, ByRef myOrderList As MySortableBindingList(Of Class_Order),
                                        AccountOrderScanned As Boolean, ListType As String)
        Dim OrderFound As Boolean = False

        For Each SS As Class_Order In myOrderList
            If SS.Symbol = WebOrder.Symbol And
                SS.AccountName = AccountName And
                SS.OrderIdBroker = WebOrder.OrderIdBroker Then
                Dim Order_Update As Boolean = False
                With SS
                    .OrderAction = WebOrder.OrderAction
                    If .OrderType <> WebOrder.OrderType Then
                        .OrderType = WebOrder.OrderType
                        Order_Update = True
                    End If
                    If .Duration <> WebOrder.Duration Then
                        .Duration = WebOrder.Duration
                        Order_Update = True
                    End If
                    If .OrderPrice <> WebOrder.OrderPrice Then
                        .OrderPrice = WebOrder.OrderPrice
                        Order_Update = True
                    End If
                    If .QtyOrder <> WebOrder.QtyOrder Then
                        .QtyOrder = WebOrder.QtyOrder
                        Order_Update = True
                    End If
                    If .QtyFilled <> WebOrder.QtyFilled Then
                        .QtyFilled = WebOrder.QtyFilled
                        Order_Update = True
                    End If
                    If .AvgFilledPrice <> WebOrder.AvgFilledPrice Then
                        .AvgFilledPrice = WebOrder.AvgFilledPrice
                        Order_Update = True
                    End If
                    If .OrderExpireDate <> WebOrder.OrderExpireDate Then
                        .OrderExpireDate = WebOrder.OrderExpireDate
                        Order_Update = True
                    End If

                    If .LastUpdate <> WebOrder.LastUpdate Then
                        .LastUpdate = WebOrder.LastUpdate
                        Order_Update = True
                    End If
                    If .OrderStatus <> WebOrder.OrderStatus Then
                        .OrderStatus = WebOrder.OrderStatus
                        Order_Update = True
                    End If

                    ' Val turns blanks into 0, so QtyOrder "100" with QtyFilled "40" gives 60, and
                    ' with an empty QtyFilled gives 100.
                    .QtyRemain = Val(.QtyOrder) - Val(.QtyFilled)
                    .OrderIdBroker = WebOrder.OrderIdBroker
                    ' NeedDelete is cleared on both the update path and the add path for every
                    ' order present in this snapshot.
                    .NeedDelete = False
                End With
                ' The incoming snapshot is reported, not the stored list item. Both hold the same
                ' values for the compared fields at this point.
                Dim newOrder = WebOrder
                OrderFound = True
                If Order_Update And ListType.ToUpper <> "ALL" Then
                    OrderHasChanged(newOrder)
                End If
                Exit For

            End If

        Next
        If OrderFound = False Then
            WebOrder.NeedDelete = False
            myOrderList.Add(WebOrder)
            If AccountOrderScanned And ListType.ToUpper <> "ALL" Then
                OrderHasChanged(WebOrder)
            End If
        End If

    End Sub

    ''' <summary>
    ''' Builds a one-line, space-separated summary that starts with the time as HH:mm:ss. The line
    ''' goes to the top of the events list and is always posted to the main form.
    ''' </summary>
    Public Sub OrderHasChanged(ByRef myOrder As Class_Order)
        Dim S1 As String
        Dim Tab As String = " "
        Dim t = Now.ToString("HH:mm:ss")
        With myOrder
            S1 = t & Tab & .AccountName & Tab &
                        .OrderAction & Tab &
                        .Symbol & Tab &
                        .ExChange & Tab &
                        .QtyOrder & "@$" & .OrderPrice & Tab &
                        .FilledInfo & Tab &
                        .OrderStatus & Tab &
                        "OrderId:" & .OrderIdBroker
        End With

        If AccountInfoAll_BK.ListBoxEvents.Items.Count = 0 Then
            AccountInfoAll_BK.ListBoxEvents.Items.Insert(0, S1)
        Else
            ' A line equal to the current top entry is not shown again. Because the text begins
            ' with the time to the second, only repeats within the same second are suppressed.
            If S1.Trim <> AccountInfoAll_BK.ListBoxEvents.Items(0).ToString.Trim Then
                AccountInfoAll_BK.ListBoxEvents.Items.Insert(0, S1)
            End If
        End If


        S1 = "Ctrl_" & BKName & SepPipe & "OrderStatusChangeInfo" & SepPipe & S1
        MainForm_ATM.BeginInvoke(New EventHandler(AddressOf ProcessOrderStatusChangeInfoMsg), {S1})

    End Sub

    ''' <summary>
    ''' CoreWebView2 is Nothing until initialization completes, so the response hook can only be
    ''' attached here.
    ''' </summary>
    Private Sub WebView2_Broker_CoreWebView2InitializationCompleted(sender As Object, e As CoreWebView2InitializationCompletedEventArgs) Handles WebView2_Broker.CoreWebView2InitializationCompleted
        AddHandler WebView2_Broker.CoreWebView2.WebResourceResponseReceived, AddressOf CoreWebView2_WebResourceResponseReceived
    End Sub

    ''' <summary>
    ''' Each answer from the broker's site refreshes BK's cookies from the browser session, so the
    ''' broker's own HTTP requests (BK.CookieStr) go out with the login made in the browser.
    ''' </summary>
    Private Sub CoreWebView2_WebResourceResponseReceived(sender As Object, e As CoreWebView2WebResourceResponseReceivedEventArgs)
        If Not e.Response Is Nothing Then
            ' The domain test is a plain substring match on the request URI. Only status-200
            ' responses refresh cookies, so redirects and errors leave them as they were.
            If InStr(e.Request.Uri, BK.Domain) > 0 AndAlso e.Response.StatusCode = 200 Then
                GetCookies_WebView2_Broker(e.Request.Uri)
            End If
        End If
    End Sub

    Private Sub WebView2_Broker_WebMessageReceived(sender As Object, e As CoreWebView2WebMessageReceivedEventArgs) Handles WebView2_Broker.WebMessageReceived
        ' iiii is set to 1 only when a message arrives while the page is exactly the CI VBLogin
        ' address. The message content is not read.
        If WebView2_Broker.CoreWebView2.Source = My.Settings.BrokerSite_CI & "/vbdsapi/dsapi/VBLogin" Then
            iiii = 1
        End If

    End Sub

    ''' <summary>
    ''' Fills the modify-order tab from an order and switches to that tab. Quantity is recomputed as
    ''' QtyOrder minus QtyFilled, while Unfilled shows the stored QtyRemain. Only "Buy" or "BUY"
    ''' selects Buy; any other action, including "buy", selects Sell.
    ''' </summary>
    Public Sub GetModifyOrderInfo(ByRef MdfyOrder As Class_Order)
        With MdfyOrder
            Cmb_Account_Modify.Text = .AccountName
            Cmb_ExChange_Modify.Text = .ExChange
            Txt_OrderID_Modify.Text = .OrderIdBroker
            Txt_OrderStatus_Modify.Text = .OrderStatus
            Txt_Quantity_Modify.Text = (Val(.QtyOrder) - Val(.QtyFilled)).ToString
            Txt_Unfilled_Modify.Text = .QtyRemain
            Txt_OrderPrice_Modify.Text = .OrderPrice
            Txt_Symbol_Modify.Text = .Symbol
            Cmb_GoodTill_Modify.Text = .Duration
            Cmb_OrderType_Modify.Text = .OrderType
            If .OrderAction = "Buy" Or .OrderAction = "BUY" Then
                Cmb_OrderAction_Modify.Text = "Buy"
            Else
                Cmb_OrderAction_Modify.Text = "Sell"
            End If
        End With
        TabControl_OrderProcess.SelectedTab = TabPage_ModifyOrder
    End Sub


#Region "CA_IB"

    Private Sub Btn_ConnectTWS_Click(sender As Object, e As EventArgs) Handles Btn_ConnectTWS.Click
        ' Settings are saved first, and then the TWS connection is attempted.
        SaveBrokerSettings()
        IB_ConnectToTWS()
    End Sub

    Private Sub Btn_DisconnectTWS_Click(sender As Object, e As EventArgs) Handles Btn_DisconnectTWS.Click
        ' Disconnects only when an API object exists and the user is marked as logged in to IB. It
        ' then reports "IBLoggedOut" to the server.
        If API IsNot Nothing Then
            If User.IBLoggedIn = True Then
                API.eDisconnect(True)
                SendRTMsgToServer_DC("IBLoggedOut")
            End If
        End If
    End Sub

    Private Sub Btn_GetAccountNum_IB_Click(sender As Object, e As EventArgs) Handles Btn_GetAccountNum_IB.Click
        ReqAccountList_IB()
    End Sub

    Private Sub Btn_GetAccountInfo_IB_Click(sender As Object, e As EventArgs) Handles Btn_GetAccountInfo_IB.Click
        ReqAllAccountUpdates_IB()
    End Sub

    Private Sub Btn_GetAllOpenOrders_IB_Click(sender As Object, e As EventArgs) Handles Btn_GetAllOpenOrders_IB.Click
        ReqAllOrderStatus_IB()
    End Sub

    Private Sub Btn_GetAllPosition_IB_Click(sender As Object, e As EventArgs) Handles Btn_GetAllPosition_IB.Click
        API.reqPositions()
    End Sub

#End Region

    ''' <summary>
    ''' Creates the browser in private mode under a named profile on the shared WebView2
    ''' environment. As an Async Sub, callers cannot await it. The login page is loaded only after
    ''' initialization finishes and only when BK exists. MainWindowLoaded is set to True even when
    ''' there is no BK.
    ''' </summary>
    Private Async Sub Ini_WebView2_Broker()
        Dim ControllerOptions As CoreWebView2ControllerOptions = ini_1_WebView2.env_Webview2.CreateCoreWebView2ControllerOptions()
        With ControllerOptions
            .ProfileName = "Profile_WebView2_Brokers"
            .IsInPrivateModeEnabled = True
        End With
        Await WebView2_Broker.EnsureCoreWebView2Async(ini_1_WebView2.env_Webview2, ControllerOptions)
        If BK IsNot Nothing Then
            WebView2_Broker.Source = New Uri(BK.Url_Login)
        End If
        MainWindowLoaded = True
    End Sub

End Class
