' Fills the detail window for one security: header and company labels, the Level 1 quote, the
' related-securities grid and the holdings grid. It also asks for chart history, fundamentals,
' Level 2 data and trades. ShowSecurityInfo is the entry point. It stores the security in
' MySecurity, MySymbol and MyStockRegion, which the click handler and the holdings grid later
' read. It then calls the Level 1, news, fundamentals and account-grid routines in a fixed order.
' The related grid follows a cancel-then-subscribe cycle: ClearRelatedGrid releases the old quote
' requests before ShowSecRelated adds new rows and requests quotes for them.
Imports System.Diagnostics.Tracing
Imports System.Drawing.Printing
Imports ElleTo.CtrlChartPanel
Imports CSharpAPI_Lib
Imports CSharpAPI_Lib.ExtensionMethods

Partial Public Class Ctrl_DetailWindow
    Inherits UserControl

    ''' <summary>
    ''' A left click opens the stored website through the shell. A right click loads it into the
    ''' news form's embedded web view instead. A missing site, or one containing "Website unknown",
    ''' does nothing. Any exception is caught and ignored.
    ''' </summary>
    Private Sub Lbl_CompanyName_MouseClick(sender As Object, e As MouseEventArgs) Handles Lbl_CompanyName.MouseClick
        Try
            Dim website As String = MySecurity.CompanyWebSite
            If website Is Nothing Then Exit Sub
            If InStr(website, "Website unknown") > 0 Then
                Exit Sub
            End If
            If e.Button = MouseButtons.Left Then
                ' An empty address passes the checks above but opens nothing; the Exit Sub below
                ' still stops the right-click branch from running.
                If website.Length > 0 Then
                    Dim PSI As New ProcessStartInfo With {
                            .FileName = website,
                            .UseShellExecute = True
                        }
                    ' Under Mono on Linux, shell execute runs a web address as a program; the desktop's
                    ' opener (xdg-open) hands it to the default browser.
                    If Environment.OSVersion.Platform = PlatformID.Unix Then PSI.FileName = "xdg-open" : PSI.Arguments = website
                    Process.Start(PSI)
                End If
                Exit Sub
            End If

            If e.Button = MouseButtons.Right Then
                With Frm_NewsContent
                    If .Visible = False Then .Visible = True
                    Dim newScreen As Screen = Screen.FromPoint(Cursor.Position)
                    ' Centres the form on the screen under the cursor. For example, a screen with
                    ' Left 1920 and Width 1920 and a form Width of 800 gives Left = (1920 - 800) /
                    ' 2 + 1920 = 2480.
                    .Left = CInt((newScreen.Bounds.Width - .Width) / 2 + newScreen.Bounds.Left)
                    .Top = CInt((newScreen.Bounds.Height - .Height) / 2 + newScreen.Bounds.Top)
                    .BringToFront()
                End With
                ' New Uri throws on an empty or relative address. The Catch below then absorbs it,
                ' so the form has already been shown but does not navigate.
                Frm_NewsContent.WebView2_NewsContent.Source = New Uri(website)
                Exit Sub
            End If
        Catch ex As Exception
            iiii = 1
        End Try
    End Sub

    ''' <summary>
    ''' Receives the price under the chart's mouse pointer and writes it, formatted, into the order
    ''' price box, so an order can be priced by pointing at the chart.
    ''' </summary>
    Private Sub GotChartMousePositionPrice_DetailWindow(ByVal MousePositionPrice As Single, Symbol As String)
        Txt_OrderPrice.Text = FormatPrice(MousePositionPrice.ToString)
    End Sub

    Private Sub Ctrl_DetailWindow_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Splitters are sized as fractions of their container's height. For example, a height of
        ' 600 gives 200 for the Level 2/trades split, 150 for trades/account and 240 for the
        ' account split.
        SplitContainer_Level2_TradesAccount.SplitterDistance = CInt(SplitContainer_Level2_TradesAccount.Height / 3)
        SplitContainer_Trades_Account.SplitterDistance = CInt(SplitContainer_Trades_Account.Height / 4)
        SplitContainer_Account.SplitterDistance = CInt(SplitContainer_Account.Height * 2 / 5)
        SplitContainer_ChartAndNews.SplitterDistance = CInt(SplitContainer_ChartAndNews.Height * 4 / 3)
    End Sub

    Private Sub TabNewsAndOthers_DrawItem(sender As Object, e As System.Windows.Forms.DrawItemEventArgs) Handles TabNewsAndOthers.DrawItem
    End Sub

    Private Sub TabNewsAndOthers_SelectedIndexChanged(sender As Object, e As EventArgs) Handles TabNewsAndOthers.SelectedIndexChanged
        Exit Sub
    End Sub

    ''' <summary>
    ''' Does nothing when given Nothing. It hides all six sector link labels first so that labels
    ''' from the previous security cannot remain; ShowSecurityTXTInfo shows again only as many as
    ''' the new sector list needs.
    ''' </summary>
    Sub ShowSecurityInfo(ByRef mSecurity As SecurityClass)
        If mSecurity Is Nothing Then Exit Sub
        Dim i As Integer, j As Integer
        For i = 0 To 5
            With Lbl_SectorS_List(i)
                .Visible = False
                .LinkVisited = False
            End With
        Next
        ' Related-grid quotes are cancelled while the previous security is still current, before
        ' MySecurity is replaced below.
        If CtrlGrid_Related IsNot Nothing Then ClearRelatedGrid()
        MyOldSymbol = mSecurity.Symbol
        i = CInt(Strings.Right(Name, 1))
        MySecurity = mSecurity
        MySymbol = mSecurity.Symbol
        AddStrToTSCmbList(MySymbol, Cmb_Symbol)
        ' Exchange "CA" maps to region "C" and anything else to "U". The region is passed to the
        ' news lookup further down.
        If mSecurity.ExChange = "CA" Then
            MyStockRegion = "C"
        Else
            MyStockRegion = "U"
        End If
        If MySymbol = "US.TQQQ" Then iiii = 1
        Dim ac As Class_Account
        Me.Cmb_Account.Text = ""
        Me.Cmb_Account.Items.Clear()
        Try
            i = 0
            ' When SameCurrencyAccount is False, every account is listed. Otherwise only accounts
            ' whose Currency contains the security's currency are listed. The counter i makes only
            ' the first listed account the combo's default text.
            For Each ac In Account.AccountList_ATM
                If SameCurrencyAccount = False Or InStr(ac.Currency, MySecurity.Currency) > 0 Then
                    If i = 0 Then Me.Cmb_Account.Text = ac.AccountName
                    i += 1
                    Account.AddAccountNameToCombo(Cmb_Account, ac.AccountName)
                End If
            Next

            ' Level 1 labels are refreshed before the news, chart and fundamentals work.
            ShowL1InfoInDetailWindow()
            Chk_LoopDetailShow.Checked = mSecurity.LoopDetailShow
            GetSec1YearNews(mSecurity, MyStockRegion)
            PutSec1YearNewsInGrid(mSecurity)
            ' Layout "A" opens on recent news; every other layout opens on the main info tab.
            If LayOutStyle = "A" Then
                TabNewsAndOthers.SelectedTab = TabPage_RecentNews
            Else
                TabNewsAndOthers.SelectedTab = TabPage_SecMainInfo
            End If

            ' The chart, fundamentals, Level 2, trades and account work runs only when the
            ' show-detail box is checked. Otherwise only the header, Level 1 and news change.
            If Panel_News.Chk_ShowSecDetail.Checked = True Then
                ' All four candle charts take the new symbol and extended-hours setting, but
                ' history is requested only for charts that are currently visible.
                For j = 0 To 3
                    CandleChart(j).Symbol = MySymbol
                    CandleChart(j).ExtHrs = ExtHrsForIntradayChart
                    If CandleChart(j).Visible = True Then
                        ReqHSTForChart(CandleChart(j))
                    End If
                Next

                If mSecurity IsNot Nothing Then
                    ' When fundamentals are already on the security, they are shown at once and
                    ' drawn on chart 0. Otherwise only a server request is sent, and the text
                    ' labels keep their earlier content during this call.
                    If mSecurity.Got_FDDetail_Info = True Then
                        ShowSecurityTXTInfo(mSecurity)
                        ShowFDInfoInChart(CandleChart(0), mSecurity)
                    Else
                        SendFDReqToServer_DC(MySymbol)
                    End If
                End If

                Level2Control1.Symbol = MySymbol
                If MySymbol = "CA.SCY" Then iiii = 1
                ReqL2DataForL2(Level2Control1)
                TradesControl.Symbol = MySymbol

                TradesControl.ClearColum()
                ' The trades control is registered under its Tag only once, so repeated security
                ' changes add no duplicate entries.
                If allTradeList.Contains(TradesControl.Tag.ToString) = False Then
                    allTradeList.Add(TradesControl, TradesControl.Tag.ToString, Nothing, Nothing)
                End If
                ' Account grids are rebuilt only when CanShowAccount is "T". Each grid is cleared
                ' first and then filled from the all-account lists.
                If User.CanShowAccount = "T" Then
                    DgvHolding.Rows.Clear()
                    UpdateFrmDetailHoldingGrid(Account.AllAccountHoldingList_ATM)
                    DgvOrdersAll.Rows.Clear()
                    UpdateFrmDetailOrderGrid(Account.AllAccountOrderList_ATM)
                    ShowPropertyInGrid(mSecurity)
                End If
            End If
        Catch ex As Exception
            iiii = 1
        End Try
    End Sub

    ''' <summary>
    ''' Cancels the quotes of the related grid's symbols, then empties the grid.
    ''' </summary>
    Private Sub ClearRelatedGrid()
        Dim oldSymbol As String, tagStr As String, ColNum As Integer, i As Integer
        ' Builds a comma-led list such as ",US.A,US.B" from every row's Symbol cell. The list goes
        ' out in that form, with the grid's Tag identifying who requested the quotes.
        Dim allShowingSymbols As String = ""
        tagStr = CtrlGrid_Related.MyDgv.Tag.ToString
        ColNum = Get_ColumnNum("Symbol", CtrlGrid_Related.MyDgv)
        If CtrlGrid_Related.MyDgv.RowCount > 0 Then
            For i = 0 To CtrlGrid_Related.MyDgv.RowCount - 1
                oldSymbol = GetCellContentInDgvRow(CtrlGrid_Related.MyDgv, i, "Symbol", ColNum)
                allShowingSymbols &= "," & oldSymbol
            Next
        End If

        TryCancelL1Data(allShowingSymbols, tagStr, 2)

        CtrlGrid_Related.MyDgv.Rows.Clear()
    End Sub

    ''' <summary>
    ''' Switches to the related tab and empties the grid, cancelling its quotes. It then adds the
    ''' AtomRelated symbols followed by the MyRelated symbols, passing the security's last price
    ''' with each. Finally it requests quotes for the rows it selects.
    ''' </summary>
    Sub ShowSecRelated(ByRef mSecurity As SecurityClass)
        Dim oldSymbol As String, ColNum As Integer, mySec As SecurityClass, i As Integer
        Dim myRelatedList As String(), allShowingSymbols As String = ""
        TabNewsAndOthers.SelectedTab = TabPage_Related
        ColNum = Get_ColumnNum("Symbol", CtrlGrid_Related.MyDgv)
        ClearRelatedGrid()

        If mSecurity.AtomRelated IsNot Nothing AndAlso mSecurity.AtomRelated.Trim.Length > 0 Then
            ' Related symbols are separated by "^^", so "US.A^^US.B" yields two rows.
            myRelatedList = Split(mSecurity.AtomRelated, "^^")
            For i = 0 To myRelatedList.Length - 1
                oldSymbol = myRelatedList(i)
                mySec = GetSecurityFromSymbol(oldSymbol, False)
                CtrlGrid_Related.PutSecInDgvGeneral(mySec, 0, i, "AtomRelated", "", mSecurity.LastPrice, "", True, True)
            Next
        End If

        If mSecurity.MyRelated IsNot Nothing AndAlso mSecurity.MyRelated.Trim.Length > 0 Then
            myRelatedList = Split(mSecurity.MyRelated, "^^")
            For i = 0 To myRelatedList.Length - 1
                oldSymbol = myRelatedList(i)
                mySec = GetSecurityFromSymbol(oldSymbol, False)
                CtrlGrid_Related.PutSecInDgvGeneral(mySec, 0, i, "MyRelated", "", mSecurity.LastPrice, "", True, True)
            Next
        End If

        allShowingSymbols = ""
        For Each row As DataGridViewRow In CtrlGrid_Related.MyDgv.Rows
            If row.Cells(ColNum).Value IsNot Nothing Then
                oldSymbol = GetCellContentInDgvRow(CtrlGrid_Related.MyDgv, row.Index, "Symbol", ColNum)
                ' A symbol is subscribed only if it is longer than 3 characters and its row is on
                ' screen or it starts with "US.". An off-screen "CA.X" row is skipped, while
                ' "US.X" is always included.
                If oldSymbol.Length > 3 AndAlso (row.Displayed = True Or oldSymbol.Substring(0, 3) = "US.") Then
                    allShowingSymbols &= "," & oldSymbol
                End If
            End If
        Next

        ' The request is sent only when at least one symbol was collected.
        If allShowingSymbols IsNot Nothing AndAlso allShowingSymbols.Length > 0 Then
            TryReqL1Data(allShowingSymbols, Nothing, CtrlGrid_Related.MyDgv.Tag.ToString)
        End If
    End Sub

    ''' <summary>
    ''' Returns without changes unless a security is set and FrmMainLoaded, InitializeFinished and
    ''' AppIsReady are all True. Each label is assigned only when its text differs, so unchanged
    ''' values cause no text change before the picture box is repainted.
    ''' </summary>
    Sub ShowL1InfoInDetailWindow()
        Dim oldSymbol As String = MySymbol, oldVol As String = "", oldAskSize As String = "", mySize As String = ""
        If MySecurity Is Nothing Then Exit Sub
        If MySecurity.Symbol = "CA.MIS" Then iiii = 1
        If FrmMainLoaded = False Or InitializeFinished = False Or AppIsReady = False Then Exit Sub
        With MySecurity
            If MySecurity.Symbol = "US.AMZN" Then iiii = 1
            oldVol = FormatSize(.Volume, "")
            If Lbl_L1_Vol.Text <> oldVol Then
                Lbl_L1_Vol.Text = oldVol
            End If

            ' Prices always get a "$" prefix, whatever the security's currency.
            If Lbl_BidPrice.Text <> "$" & .BidPrice Then Lbl_BidPrice.Text = "$" & .BidPrice
            If Lbl_AskPrice.Text <> "$" & .AskPrice Then Lbl_AskPrice.Text = "$" & .AskPrice

            mySize = FormatSize(.BidSize, "")
            If Lbl_BidSize.Text <> mySize Then Lbl_BidSize.Text = mySize

            oldAskSize = FormatSize(.AskSize, "")
            If Lbl_AskSize.Text <> oldAskSize Then Lbl_AskSize.Text = oldAskSize

            If Lbl_DayHigh.Text <> .DayHigh.ToString Then Lbl_DayHigh.Text = .DayHigh.ToString
            If Lbl_DayOpen.Text <> .OpenPrice.ToString Then Lbl_DayOpen.Text = .OpenPrice.ToString
            If Lbl_DayLow.Text <> .DayLow.ToString Then Lbl_DayLow.Text = .DayLow.ToString
            If Lbl_DayClose.Text <> .Close_CurrentDay.ToString Then Lbl_DayClose.Text = .Close_CurrentDay

        End With
        Pic_L1Info.Refresh()

    End Sub

    Sub ShowSecurityTXTInfo(ByRef mSecurity As SecurityClass)
        Dim i As Integer, lastName As String

        With mSecurity
            i = InStr(Name, "_")
            ' The company name is cut to 35 characters. "^^" is replaced before "^", so "A^^B"
            ' becomes "A,B" rather than "A,,B".
            If .CompanyName.Length > 35 Then
                lastName = Strings.Left(.CompanyName, 35)
            Else
                lastName = .CompanyName
            End If
            lastName = lastName.Replace("^^", ",").Replace("^", ",")
            Me.Text = lastName
            Lbl_CompanyName.Text = lastName

            Dim exChg As String
            ' Maps four sub-exchange codes to display names; any other code is shown as is.
            If .SubExChange = "VN" Then
                exChg = "Venture"
            ElseIf .SubExChange = "TO" Then
                exChg = "TSX"
            ElseIf .SubExChange = "CN" Then
                exChg = "CSE"
            ElseIf .SubExChange = "NE" Then
                exChg = "NEO"
            Else
                exChg = .SubExChange
            End If
            If .Country IsNot Nothing AndAlso .Country.Length > 0 Then
                Lbl_SubExChange_Country.Text = exChg & "|" & .Country
            Else
                Lbl_SubExChange_Country.Text = exChg
            End If
            Dim secU As String = FormatSectorU(.SectorUser)
            ' Chart 0 receives the security's notes, user sector, server sector and trade reason.
            With CandleChart(0)
                .NoteServer = mSecurity.ServerNotes
                .NoteUser = mSecurity.UserNotes
                .NoteSectorU = secU
                .NoteSectorS = GetSectorS(mSecurity)
                .NoteTradeReason = mSecurity.TradeReason
            End With

            ' In the headquarters text, "~" marks line breaks and "^" marks commas.
            Lbl_CompanyAddress.Text = Replace(Replace(.HQLocation, "~", vbCrLf), "^", ",")
            Lbl_PhoneNumber.Text = "tel:" & .PhoneNum
            Lbl_InsiderOwn.Text = .InsiderHoldPct & "%"
            Lbl_InstituteOwn.Text = .InstituteHoldPct & "%"
            ' Spaces before AM and PM are removed first, then the remaining spaces become line
            ' breaks, so each part of the date and time gets its own line and AM or PM stays
            ' attached to the time.
            Lbl_ER_Date.Text = Replace(Replace(Replace(.Earnings_Date, " AM", "AM"), " PM", "PM"), " ", vbCrLf)


            ' The name is underlined only when a website exists and does not contain "unknown" in
            ' any letter case.
            If String.IsNullOrEmpty(.CompanyWebSite) OrElse InStr(.CompanyWebSite, "unknown", CompareMethod.Text) > 0 Then
                Lbl_CompanyName.Font = New Font(Lbl_CompanyName.Font, FontStyle.Regular)
            Else
                Lbl_CompanyName.Font = New Font(Lbl_CompanyName.Font, FontStyle.Underline)
            End If

            Lbl_OS.Text = FormatSize(.OS, "")
            Lbl_FS.Text = FormatSize(.FS, "")
            If .OtherSymbol IsNot Nothing AndAlso .OtherSymbol.Length > 0 Then
                Lbl_OtherSymbol.Text = Replace(.OtherSymbol, "^^", ",")
            Else
                Lbl_OtherSymbol.Text = "N/A"
            End If

            chkNewsShow.Checked = .NewsEnable
            chkTopActiveAlert.Checked = .TopActiveEnable
            chkxMinVolAlert.Checked = .LastVolAlertEnable
            chkTrendReversAlert.Checked = .TrendReversAlert
            chkLoopScan.Checked = .LoopScanEnabled

            Dim updateDate As String = .Sedar.SedarDate.ToString
            Dim day As Long
            ' An 8-digit stamp is read as four year digits, two month digits and two day digits,
            ' then reformatted with hyphens. The label turns red when that date is more than 120
            ' days old. A shorter value also turns red and shows N/A.
            If updateDate.Length >= 8 Then
                updateDate = updateDate.Substring(0, 4) & "-" & updateDate.Substring(4, 2) & "-" & updateDate.Substring(6, 2)
                day = DateDiff(DateInterval.Day, CDate(updateDate), Now)
                If day > 120 Then
                    lbl_SedarDate.ForeColor = Color.White
                    lbl_SedarDate.BackColor = Color.Red
                Else
                    lbl_SedarDate.ForeColor = Color.Purple
                    lbl_SedarDate.BackColor = Color.Transparent
                End If
                lbl_SedarDate.Text = "Sedar:" & updateDate
            Else
                lbl_SedarDate.ForeColor = Color.White
                lbl_SedarDate.BackColor = Color.Red
                lbl_SedarDate.Text = "Sedar:N/A"
            End If
            ' The largest of cash, cash asset, total asset and liabilities is formatted, and the
            ' last character of its text is used as the size suffix. All four amounts then share
            ' that suffix and therefore one scale.
            Dim bigNum As Double
            Dim bigNumStr As String = ""
            Dim sizeStr As String = ""
            bigNum = .Cash
            If .CashAsset > bigNum Then bigNum = .CashAsset
            If .Sedar.TotalAsset > bigNum Then bigNum = .Sedar.TotalAsset
            If .Sedar.Liabilities > bigNum Then bigNum = .Sedar.Liabilities
            bigNumStr = FormatSize(bigNum, "")
            sizeStr = bigNumStr.Substring(bigNumStr.Length - 1, 1)
            ' Zero cash shows N/A. Otherwise the label is dark green when NewCashAfterSedar is
            ' positive and black when it is not.
            If .Cash = 0 Then
                Lbl_Cash.Text = "N/A"
            Else
                If .NewCashAfterSedar > 0 Then
                    Lbl_Cash.ForeColor = Color.DarkGreen
                Else
                    Lbl_Cash.ForeColor = Color.Black
                End If
                Lbl_Cash.Text = FormatSize(.Cash, sizeStr)
            End If
            Lbl_CashValuePerShare.Text = "$" & FormatPrice(.CashValue.ToString)

            If .CashAsset = 0 Then
                Lbl_CashAsset.Text = "N/A"
            Else
                Lbl_CashAsset.Text = FormatSize(.CashAsset, sizeStr)
            End If
            Lbl_CashAssetValuePerShare.Text = "$" & FormatPrice(.CashAssetValue.ToString)

            Lbl_TotalAsset.Text = FormatSize(.Sedar.TotalAsset, sizeStr)

            Lbl_TotalAssetValuePerShare.Text = "$" & FormatPrice(.AssetValue.ToString)


            Lbl_TotalLiabilities.Text = FormatSize(.Liabilities, sizeStr)

            txtPPClosedPrice.Text = FormatPrice(.PPFinished.PPPrice.ToString)
            ' The "##,###" pattern renders zero as an empty string, so a finished or planned
            ' placement with no shares shows blank boxes.
            txtPPClosedShares.Text = Format(.PPFinished.PPShares, "##,###")
            txtPPClosedValue.Text = Format(.PPFinished.PPPrice * .PPFinished.PPShares, "##,###")
            txtPPClosedDate.Text = .PPFinished.PPClosedDate.ToString

            txtPPPlanDate.Text = .PPUnfinished.PPNewsDate.ToString
            txtPPPlanedPrice.Text = FormatPrice(.PPUnfinished.PPPrice.ToString)
            txtPPPlanedShares.Text = Format(.PPUnfinished.PPShares, "##,###")
            txtPPPlanedValue.Text = Format(.PPUnfinished.PPShares * .PPUnfinished.PPPrice, "##,###")

            ' The Atom description comes first, then a blank line, then the other description.
            ' Each is indented five spaces, and "~", "^" and "&#x27;" become a line break, a comma
            ' and an apostrophe. The company name is tinted purple when any description exists and
            ' dark blue when none does.
            If (mSecurity.Description IsNot Nothing AndAlso mSecurity.Description.Length > 0) Or (mSecurity.Description_Atom IsNot Nothing AndAlso mSecurity.Description_Atom.Length > 0) Then
                If mSecurity.Description_Atom IsNot Nothing AndAlso mSecurity.Description_Atom.Length > 0 Then
                    RtxDescription.Text = ("     " & mSecurity.Description_Atom & vbCrLf & vbCrLf & "     " & mSecurity.Description).Replace("~", vbCrLf).Replace("^", ",").Replace("&#x27;", "'")
                Else
                    RtxDescription.Text = ("     " & mSecurity.Description).Replace("~", vbCrLf).Replace("^", ",").Replace("&#x27;", "'")
                End If
                Lbl_CompanyName.ForeColor = Color.FromArgb(100, 150, 0, 150)
            Else
                RtxDescription.Text = ""
                Lbl_CompanyName.ForeColor = Color.DarkBlue
            End If


            Lbl_WeeklyDnBarNum.Text = "WD:" & .BarBreak_Weekly.DnBarNum.ToString
            Lbl_WeeklyUpBarNum.Text = "WU:" & .BarBreak_Weekly.UpBarNum.ToString

            Lbl_DailyDnBarNum.Text = "DD:" & .BarBreak_Daily.DnBarNum.ToString
            Lbl_DailyUpBarNum.Text = "DU:" & .BarBreak_Daily.UpBarNum.ToString
            Dim sectorStr As String = GetSectorS(mSecurity)
            ' Shows at most six comma-separated sectors, matching the six labels hidden in
            ' ShowSecurityInfo. Labels are laid out left to right: the first at x = 5 and each
            ' later one 3 pixels after the previous right edge, so a 40-pixel first label puts the
            ' second at 48.
            If sectorStr.Length > 0 Then
                Dim sectorList As String() = Split(sectorStr, ",")
                For i = 0 To sectorList.Length - 1
                    If i > 5 Then Continue For
                    With Lbl_SectorS_List(i)
                        .Text = sectorList(i)
                        If i = 0 Then
                            .Left = 5
                        Else
                            .Left = Lbl_SectorS_List(i - 1).Left + Lbl_SectorS_List(i - 1).Width + 3
                        End If
                        .Visible = True
                    End With
                Next
            End If

        End With
    End Sub

    ''' <summary>
    ''' Syncs the holdings grid by mark and sweep. Every row is first marked for deletion, then rows
    ''' for accounts holding the current symbol are updated or added and unmarked, and finally the
    ''' marked rows are removed. It exits if there is no symbol or the security is not found.
    ''' </summary>
    Sub UpdateFrmDetailHoldingGrid(ByRef myAllHoldingList As MySortableBindingList(Of Class_Holding))
        If MySymbol.Length <= 0 Then Exit Sub
        Dim oldSymbol As String = MySymbol, tempSec As SecurityClass
        Dim rs As Boolean, r As DataGridViewRow, i As Integer, h As Class_Holding, [myClass] As Class_Holding, iiii As Integer
        tempSec = GetSecurityFromSymbol(oldSymbol, True)
        If tempSec Is Nothing Then Exit Sub
        ' Any nonzero HoldingShares counts as True, so the holdings label turns red for both long
        ' and short positions.
        If tempSec.HoldingShares Then
            Lbl_HoldingsInAccounts.BackColor = Color.Red
            Lbl_HoldingsInAccounts.ForeColor = Color.White
        Else
            Lbl_HoldingsInAccounts.BackColor = Color.Transparent
            Lbl_HoldingsInAccounts.ForeColor = Color.Gray
        End If
        If InStr(oldSymbol, "EVGO") > 0 Then iiii = 1
        Lbl_HoldingsInAccounts.Text = "H:" & Format(tempSec.HoldingShares, "##,###")
        If DgvHolding.Rows.Count > 0 Then
            For Each r In DgvHolding.Rows
                r.Cells("ColNeedDelete").Value = "True"
            Next
        End If

        For i = 0 To myAllHoldingList.Count - 1
            h = myAllHoldingList(i)
            [myClass] = h
            If [myClass].Symbol = oldSymbol Then
                rs = False
                For Each r In DgvHolding.Rows
                    ' Rows are matched by account name alone, so the grid holds at most one row
                    ' per account.
                    If r.Cells("ColAccountName").Value = [myClass].AccountName Then
                        ' Updated rows take the security's latest news title, while the new rows
                        ' added below take the news text and age from the holding itself.
                        r.Cells("ColNews").Value = tempSec.LatestNews.NewsTitle
                        rs = True
                        r.Cells("ColSymbol").Value = [myClass].Symbol
                        r.Cells("ColExChange").Value = [myClass].ExChange
                        r.Cells("ColStatus").Value = [myClass].Status
                        r.Cells("ColQty").Value = [myClass].TotalQty
                        r.Cells("ColAvgCost").Value = [myClass].AvgCost
                        r.Cells("ColPL").Value = [myClass].PLUnrealized
                        r.Cells("ColNeedDelete").Value = "False"
                        r.Cells("ColReason").Value = [myClass].Reason
                        Exit For
                    End If
                Next
                If rs = False Then
                    ' The values follow the grid's column order and end with "False" for
                    ' ColNeedDelete, so a newly added row survives the sweep.
                    DgvHolding.Rows.Add([myClass].AccountName, oldSymbol, "", [myClass].News, [myClass].NewsAge,
                                        [myClass].ExChange, "", [myClass].Status,
                                        [myClass].TotalQty, "", "", [myClass].AvgCost, "", "",
                                        [myClass].PLPerShare, [myClass].PLUnrealized, "", "", [myClass].OpenTime, [myClass].Reason, "False")
                End If
            End If
        Next

        ' Rows are removed from last to first so that each removal leaves the lower indices still
        ' valid.
        For i = DgvHolding.Rows.Count - 1 To 0 Step -1
            If DgvHolding.Rows(i).Cells("ColNeedDelete").Value = "True" Then
                DgvHolding.Rows.RemoveAt(i)
            End If
        Next
    End Sub

End Class
