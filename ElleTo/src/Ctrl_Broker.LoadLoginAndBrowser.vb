' Hosts one broker's web session and account view inside a user control. Setting BKName loads that
' broker's saved settings and templates from its data folder, picks its login, holdings and
' order-status pages, and fills the form fields. The Load handler then builds the account panel,
' binds its grids to the shared holding and order lists, lays out the tab controls and reports the
' connection to the broker client. Cancel requests raised by the panel arrive as comma-separated
' text and go to broker-specific order code. A login timer reloads pages or requests a token on a
' random interval to keep the session alive.
Imports Microsoft.Web.WebView2.Core
Imports ElleTo.PublicVar_C

Partial Public Class Ctrl_Broker
    Inherits System.Windows.Forms.UserControl

    ''' <summary>
    ''' Account panel created in Load; its PlaceOrder event is routed to PlaceOrderFromAccount.
    ''' </summary>
    Public WithEvents AccountInfoAll_BK As Ctrl_AccountInfo

    ''' <summary>
    ''' Reads BKName and BK.Url_Login, so BKName must be set before the control loads, or none of
    ''' the broker branches below match.
    ''' </summary>
    Private Sub CtrlBroker_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        '-----Initialize AccoutInfoAll------------
        AccountInfoAll_BK = New Ctrl_AccountInfo
        AddHandler AccountInfoAll_BK.PlaceOrder, AddressOf PlaceOrderFromAccount
        TabPage_AllAcounts.Controls.Add(AccountInfoAll_BK)

        AccountInfoAll_BK.Dock = DockStyle.Fill

        ' Both grids are bound to the shared all-account holding and order lists.
        AccountInfoAll_BK.DgvHolding.DataSource = AllAccountHoldingList_BK
        AccountInfoAll_BK.DgvOrderStatus.DataSource = AllAccountOrderList_BK

        '===================No need show----------------------------------------
        DirectCast(TabPage_ModifyOrder, Windows.Forms.Control).Parent = Nothing
        DirectCast(TabPage_CancelOrder, Windows.Forms.Control).Parent = Nothing

        ' Example: Height 600, user-name box 20 and status strip 22 give a tab height of
        ' 600-20-22-3 = 555, starting 25 pixels down.
        With TabControl_OrderProcess
            .Top = Txt_BrokerUserName.Height + 5
            .Height = Me.Height - Txt_BrokerUserName.Height - StatusStrip_CtrlBroker.Height - 3
            ' Right-aligns the order panel, with its right edge 3 pixels past the control's edge.
            .Left = Me.Width - .Width + 3
            Dim tmpWidth As Integer = .Width
        End With
        With TabAllAccount
            .Top = Txt_BrokerUserName.Height + 5
            .Height = Me.Height - Txt_BrokerUserName.Height - StatusStrip_CtrlBroker.Height - 3
            ' The account tabs fill whatever width the order panel leaves on the left.
            .Width = Me.Width - TabControl_OrderProcess.Width
            .Left = 0
            Dim tmpWidth As Integer = .Width
        End With
        ' Keeps the URL box and navigation buttons above any overlapping control.
        Txt_Url_Broker.BringToFront()
        Btn_Go_Broker.BringToFront()
        Btn_Back_Broker.BringToFront()
        Btn_Forward_Broker.BringToFront()

        If BKName = "NB" Then
            Btn_ReLogin.Visible = True
        ElseIf BKName = "DJ" Then
            Btn_ReLogin.Visible = True
        ElseIf BKName = "TDUS" Then

            Btn_ReLogin.Visible = False
        ElseIf BKName = "IB" Then
            ' Showing and then hiding creates and loads the default Frm_IB instance without
            ' leaving it on screen.
            My.Forms.Frm_IB.Show()
            My.Forms.Frm_IB.Hide()
        ElseIf BKName = "UnLinked" Then
            AccountInfoAll_BK.Btn_EditAccountHoldings.Visible = True
            AccountInfoAll_BK.Btn_EditAccountOrders.Visible = True
        End If

        Txt_Url_Broker.Text = BK.Url_Login
        DataCommuWithBrokerClient.BrokerClientConnected("Ctrl_" + BKName, "Ctrl_" + BKName)

        ' WebView2 is set up here only while the main window has not finished loading.
        If Not MainWindowLoaded Then Ini_WebView2_Broker()

    End Sub
    ''' <summary>
    ''' Picks one image index per broker and applies it to every account tab; TDUS and TDCA share
    ''' index 3, and an unknown name keeps 0, the same as NB.
    ''' </summary>
    Private Sub SetTabIamge()
        Dim tmpI As Integer
        Select Case BKName
            Case "NB"
                tmpI = 0
            Case "DJ"
                tmpI = 1
            Case "QT"
                tmpI = 2
            Case "TDUS"
                tmpI = 3
            Case "TDCA"
                tmpI = 3
            Case "CI"
                tmpI = 4
            Case "IB"
                tmpI = 5
            Case "UnLinked"
                tmpI = 6
        End Select

        For tmpJ As Integer = 0 To TabAllAccount.TabPages.Count - 1
            TabAllAccount.TabPages(tmpJ).ImageIndex = tmpI
        Next

    End Sub
    ''' <summary>
    ''' Expects at least 17 comma-separated fields in this order: place type, account, broker order
    ''' id, symbol, exchange, sub-exchange, action, order type, duration, price, ordered, filled and
    ''' remaining quantity, submit time, status, expiry date, reason. Fewer fields raise an index
    ''' error.
    ''' </summary>
    Public Sub PlaceOrderFromAccount(ByVal OrderMsg As String)

        ' Null or empty messages are ignored.
        If OrderMsg Is Nothing Then Exit Sub
        If OrderMsg.Length <= 0 Then Exit Sub


        ' Plain split with no quoting, so a comma inside any field shifts every later field.
        Dim tmpArray As String() = Split(OrderMsg, ",")
        Dim tmpOrder As New Class_Order

        With tmpOrder
            .PlaceType = tmpArray(0)
            .AccountName = tmpArray(1)
            .OrderIdBroker = tmpArray(2)
            .Symbol = tmpArray(3)
            .ExChange = tmpArray(4)
            .SubExChange = tmpArray(5)
            .OrderAction = tmpArray(6)
            .OrderType = tmpArray(7)
            .Duration = tmpArray(8)
            .OrderPrice = tmpArray(9)
            .QtyOrder = tmpArray(10)
            .QtyFilled = tmpArray(11)

            .QtyRemain = tmpArray(12)
            .OrderSubmitTime = tmpArray(13)
            .OrderStatus = tmpArray(14)
            .OrderExpireDate = tmpArray(15)
            .Reason = tmpArray(16)

        End With


        ' Only "Cancel" requests are acted on, and only for NB, IB and TDUS; anything else does
        ' nothing.
        Select Case BKName
            Case "NB"

                If tmpOrder.PlaceType = "Cancel" Then Broker_NB_OrderProcess.PlaceCancelOrder_NB(tmpOrder, BK)

            Case "IB"

                ' The IB cancel takes only the broker order id, not the whole order.
                If tmpOrder.PlaceType = "Cancel" Then Broker_IB_OrderProcess.PlaceCancelOrder_IB(tmpOrder.OrderIdBroker)

            Case "TDUS"

                If tmpOrder.PlaceType = "Cancel" Then Broker_TDUS_OrderProcess.PlaceCancelOrder_TDUS(tmpOrder, BK)

        End Select

    End Sub
    ''' <summary>
    ''' The setter's order matters: the name goes into BK before Initi_BrokersInfo, which builds the
    ''' data folder path from BK.BrokerName, and the text boxes are filled only after the URLs and
    ''' stored values are set.
    ''' </summary>
    Public Property BKName As String
        Get
            Return mBKName
        End Get
        Set(value As String)

            mBKName = value
            BK.BrokerName = mBKName
            Cmb_Brokers.Text = mBKName
            Initi_BrokersInfo(BK)


            With BK
                If .BrokerName = "NB" Then
                    .Url_Login = My.Settings.BrokerSite_NB & "/nbdb/login"
                    .Url_Holding = My.Settings.BrokerSite_NB & "/nbdb/accounts/holdings"
                    .Url_OrderStatus = My.Settings.BrokerSite_NB & "/nbdb/activity/orders"
                    .Domain = ".bnc.ca"

                    ' Random.Next excludes its upper bound, so 600 to 719 seconds, about 10 to 12
                    ' minutes.
                    Timer_Login.Interval = RndTimerLogin_BK.Next(600, 720) * 1000

                ElseIf .BrokerName = "DJ" Then
                    .Url_Login = My.Settings.BrokerSite_DJ & "/en"
                    .Url_Holding = My.Settings.BrokerSite_DJ_Secure & "/s9web/secure/portfolio"
                    .Url_OrderStatus = My.Settings.BrokerSite_DJ_Secure & "/s9web/secure/portfolio"

                    .Domain = ".vmd.ca"
                    .Domain_1 = ".disnat.com"
                    Timer_Login.Interval = RndTimerLogin_BK.Next(600, 720) * 1000

                ElseIf .BrokerName = "QT" Then
                    .Url_Login = My.Settings.BrokerSite_QT & "/Account/Login?"
                    .Url_Holding = My.Settings.BrokerSite_QT_Portal & "/investing/summary"
                    .Url_OrderStatus = My.Settings.BrokerSite_QT_Portal & "/investing/summary"
                    .Domain = ".questrade.com"

                ElseIf .BrokerName = "TDUS" Then
                    .Url_Login = My.Settings.BrokerSite_TDUS & "/"
                    .Domain = ".ameritrade.com"
                    ' Minutes this time: 40 to 54, then times 60000 for milliseconds.
                    Timer_Login.Interval = RndTimerLogin_BK.Next(40, 55) * 60 * 1000
                ElseIf .BrokerName = "TDCA" Then
                    .Url_Login = My.Settings.BrokerSite_TDCA & "/waw/idp/login.htm"
                    .Domain = ".td.com"
                ElseIf .BrokerName = "CI" Then
                    .Url_Login = My.Settings.BrokerSite_CI & "/"
                    .Domain = ".virtualbrokers.com"

                ElseIf .BrokerName = "IB" Then
                    ' IB has no web login page; the view starts blank.
                    .Url_Login = "about:blank"
                ElseIf .BrokerName = "UnLinked" Then
                    ' UnLinked loads a login page from the ASM server on port 188.
                    .Url_Login = "http://" + PublicVar_C.ServerIP_ASM + ":188/ShareFiles/Login.html"

                Else

                End If

                Txt_Url_Broker.Text = .Url_Login
                Txt_BrokerUserName.Text = .UserName
                Txt_BrokerPassword.Text = .Password
                Txt_PhoneNum_NewOrder.Text = .MyPhoneNum
                Txt_PhoneNum_Modify.Text = .MyPhoneNum

                Txt_MaxExpireDays_CA.Text = .MaxExpireDays_CA.ToString
                Txt_MaxExpireDays_US.Text = .MaxExpireDays_US.ToString

                ' The default expiry follows the exchange combo: the CA date when "CA" is
                ' selected, otherwise the US date.
                If Me.Cmb_ExChange_NewOrder.SelectedItem = "CA" Then Txt_ExpireDate_NewOrder.Text = .MaxExpireDate_CA.ToString("yyyy-MM-dd") Else Txt_ExpireDate_NewOrder.Text = .MaxExpireDate_US.ToString("yyyy-MM-dd")
                SetTabIamge()
            End With
        End Set
    End Property
    Private Sub Cmb_Brokers_SelectedIndexChanged(sender As Object, e As EventArgs) Handles Cmb_Brokers.SelectedIndexChanged

        Dim tmpI As Integer = 1
        If MainWindowLoaded = False Then Exit Sub

    End Sub
    Private Sub Initialize_app()

    End Sub

    ''' <summary>
    ''' The info file is read as lines: user name, password, phone, CA expiry days, US expiry days
    ''' and an optional refresh token.
    ''' </summary>
    Private Sub Initi_BrokersInfo(ByRef MyBroker As Class_Broker)

        With MyBroker
            .DataDir = PublicVar_C.DataDir_C + "\Broker\" + MyBroker.BrokerName
            Dim tmpStr As String = LoadBrokerInfoFromFile(MyBroker)
            ' An empty file result leaves all stored values unchanged.
            If tmpStr.Length > 0 Then
                Dim tmpStrI() As String = Split(tmpStr, vbCrLf)
                .UserName = tmpStrI(0)
                .Password = tmpStrI(1)
                .MyPhoneNum = tmpStrI(2)
                ' A value that is not all digits falls back to 60 days.
                If SharedFunctions.IsALLNum(tmpStrI(3)) Then .MaxExpireDays_CA = CInt(tmpStrI(3)) Else .MaxExpireDays_CA = 60
                If SharedFunctions.IsALLNum(tmpStrI(4)) Then .MaxExpireDays_US = CInt(tmpStrI(4)) Else .MaxExpireDays_US = 60
                ' The token line is optional; with five lines the text box keeps its old value.
                If tmpStrI.Length > 5 Then
                    .Token_Refresh = tmpStrI(5)
                    Txt_Token.Text = .Token_Refresh
                End If

            End If
            ' Both order templates are read from the data folder even when the info file gave
            ' nothing.
            .FileName_Template_Validation = .DataDir + "\Template_OrderValidation.txt"
            .Template_NewOrder_Validation = GetOrderValidationTempFromFile(.FileName_Template_Validation)

            .FileName_Template_SetNewOrder = .DataDir + "\Template_OrderSetOrder.txt"
            .Template_NewOrder_SetOrder = GetOrderValidationTempFromFile(.FileName_Template_SetNewOrder)


            ' Passes days minus one, e.g. 60 becomes 59.
            .MaxExpireDate_CA = CalendarAndHolidays.GetMaxOrderExpireDate(.MaxExpireDays_CA - 1)
            .MaxExpireDate_US = CalendarAndHolidays.GetMaxOrderExpireDate(.MaxExpireDays_US - 1)


            If .BrokerName = "DJ" Then
                Dim tmpDateStrCA As String = .MaxExpireDate_CA
                Dim tmpDateStrUS As String = .MaxExpireDate_US

            End If
        End With

    End Sub

    ''' <summary>
    ''' Keeps the session alive. NB and DJ switch pages, TDUS requests a transaction token, and
    ''' other brokers do nothing on a tick.
    ''' </summary>
    Private Sub Timer_Login_Tick(sender As Object, e As EventArgs) Handles Timer_Login.Tick

        If BKName = "NB" Then

            BK.InReLoggin = True
            BK.WebRefreshTimes += 1

            TssLbl_WebRefreshTimes.Text = "WebRefresh:" + BK.WebRefreshTimes.ToString
            'Next time to refresh......
            BK.Url_Current = WebView2_Broker.CoreWebView2.Source

            ' Alternates holdings and order-status pages; for DJ both URLs are the same page, so
            ' each tick reloads it.
            If BK.Url_Current = BK.Url_Holding Then WebView2_Broker.Source = New Uri(BK.Url_OrderStatus) Else WebView2_Broker.Source = New Uri(BK.Url_Holding)

            ' A fresh random interval each tick keeps the reload times uneven.
            Timer_Login.Interval = RndTimerLogin_BK.Next(600, 720) * 1000
            Exit Sub
        ElseIf BKName = "DJ" Then

            BK.InReLoggin = True

            BK.WebRefreshTimes += 1

            TssLbl_WebRefreshTimes.Text = "WebRefresh:" + BK.WebRefreshTimes.ToString
            'Next time to refresh......
            BK.Url_Current = WebView2_Broker.CoreWebView2.Source

            If BK.Url_Current = BK.Url_Holding Then WebView2_Broker.Source = New Uri(BK.Url_OrderStatus) Else WebView2_Broker.Source = New Uri(BK.Url_Holding)


            Timer_Login.Interval = RndTimerLogin_BK.Next(600, 720) * 1000
            Exit Sub
        ElseIf BKName = "TDUS" Then
            ' TDUS gets a new token and waits 45 to 54 minutes until the next one.
            Broker_TDUS_Login.GetTransactionToken_TDUS(BK)
            Timer_Login.Interval = RndTimerLogin_BK.Next(45, 55) * 60 * 1000

        Else

        End If


    End Sub
    ''' <summary>
    ''' Flips Url_Last between the NB holdings and orders pages and loads it, counting the refresh
    ''' and picking a new timer interval.
    ''' </summary>
    Private Sub RefreshWebView2_Broker()

        ' An empty Url_Last or the orders page leads to holdings; any other value leads to orders.
        If Url_Last = "" Or Url_Last = My.Settings.BrokerSite_NB & "/nbdb/activity/orders" Then Url_Last = My.Settings.BrokerSite_NB & "/nbdb/accounts/holdings" Else Url_Last = My.Settings.BrokerSite_NB & "/nbdb/activity/orders"
        WebView2_Broker.Source = New Uri(Url_Last)
        BK.WebRefreshTimes += 1
        TssLbl_WebRefreshTimes.Text = "WebRefresh:" + BK.WebRefreshTimes.ToString
        Timer_Login.Interval = RndTimerLogin_BK.Next(600, 720) * 1000

    End Sub


    ''' <summary>
    ''' Repeats the Load layout and sizes the web view below the URL bar.
    ''' </summary>
    Private Sub CtrlBroker_Resize(sender As Object, e As EventArgs) Handles Me.Resize

        With TabControl_OrderProcess
            .Top = Txt_BrokerUserName.Height + 5
            .Height = Me.Height - Txt_BrokerUserName.Height - StatusStrip_CtrlBroker.Height - 3
            .Left = Me.Width - .Width + 3
            Dim tmpWidth As Integer = .Width
        End With
        With TabAllAccount
            .Top = Txt_BrokerUserName.Height + 5
            .Height = Me.Height - Txt_BrokerUserName.Height - StatusStrip_CtrlBroker.Height - 3
            .Width = Me.Width - TabControl_OrderProcess.Width
            .Left = 0
            Dim tmpWidth As Integer = .Width
        End With


        With WebView2_Broker
            .Left = 2
            ' The URL bar height scales with ScreenRatio: at 1.5 the view starts at 50 and, in a
            ' 400-high page, gets CInt(350.5) = 350.
            .Top = CInt(33 * PublicVar_C.MySetting.ScreenRatio)
            .Width = TabPage_BrokerWeb.Width
            .Height = CInt(TabPage_BrokerWeb.Height - 33 * PublicVar_C.MySetting.ScreenRatio)

        End With

        Txt_Url_Broker.BringToFront()
        Btn_Go_Broker.BringToFront()
        Btn_Back_Broker.BringToFront()
        Btn_Forward_Broker.BringToFront()
        If BKName = "NB" Then

        End If
    End Sub

    Private Sub Btn_ShowHidePassword_Click(sender As Object, e As EventArgs) Handles Btn_ShowHidePassword.Click
        With Txt_BrokerPassword
            ' vbNullChar shows the text plainly, so each click switches between plain and masked.
            If .PasswordChar = vbNullChar Then .PasswordChar = "*"c Else .PasswordChar = vbNullChar
        End With

    End Sub

    Private Sub Btn_Go_Click(sender As Object, e As EventArgs) Handles Btn_Go_Broker.Click

        ' For an "nbdb" address the view first loads another page and waits a second before the
        ' requested navigation.
        If InStr(Txt_Url_Broker.Text, "nbdb") > 0 Then

            WebView2_Broker.Source = New Uri("https://www.google.com/")

            SharedFunctions.Delay(1000)

        End If

        ' Set before navigating, so the account info is fetched once the new page loads.
        BK.NeedGetAccountInfo = True

        Dim tmpUri As Uri = Nothing
        ' Text that is not an absolute URI leaves the current page as it is.
        If Uri.TryCreate(Txt_Url_Broker.Text.Trim, UriKind.Absolute, tmpUri) Then WebView2_Broker.Source = tmpUri

    End Sub

    Private Sub Btn_Back_Click(sender As Object, e As EventArgs) Handles Btn_Back_Broker.Click
        ' Guarded so a click with no history does nothing.
        If WebView2_Broker.CanGoBack Then WebView2_Broker.GoBack()
    End Sub

    Private Sub Btn_Forward_Click(sender As Object, e As EventArgs) Handles Btn_Forward_Broker.Click

        If WebView2_Broker.CanGoForward Then WebView2_Broker.GoForward()

    End Sub

    ''' <summary>
    ''' Same page switch as the NB and DJ timer tick, run on demand, but the timer interval is left
    ''' as it is.
    ''' </summary>
    Private Sub Btn_Login_Click(sender As Object, e As EventArgs) Handles Btn_ReLogin.Click
        BK.InReLoggin = True

        BK.WebRefreshTimes += 1

        TssLbl_WebRefreshTimes.Text = "WebRefresh:" + BK.WebRefreshTimes.ToString
        'Next time to refresh......
        BK.Url_Current = WebView2_Broker.CoreWebView2.Source

        If BK.Url_Current = BK.Url_Holding Then WebView2_Broker.Source = New Uri(BK.Url_OrderStatus) Else WebView2_Broker.Source = New Uri(BK.Url_Holding)

    End Sub
End Class
