Imports System.Diagnostics
Imports System.IO
Imports System.Net
Imports System.Threading
Imports System.Windows.Forms
Imports ElleTo
Imports Xunit

' The web broker tabs' jobs through their own code, against
' stubs/BrokerSites on a free port (its users are "<bk>user"/"<bk>pass", BrokerSites.json).
Public Class BrokerSitesStandIn
    Implements IDisposable
    Public ReadOnly Proc As Process
    Public ReadOnly Tabs As New Dictionary(Of String, Ctrl_Broker)
    ' Set by the tests: the main window, where the tabs are put back at the end.
    Public UI As MainWindow
    ReadOnly DataDir As String = PublicVar_C.DataDir_C, Zone As TimeZoneInfo = PublicVar_C.EasternZone
    ReadOnly ConfirmLMT As Boolean = AtomSettings.OrderSettings.OrderLMTNeedConfirmation, ConfirmCancel As Boolean = AtomSettings.OrderSettings.OrderCancelNeedConfirmation

    ' stubs/BrokerSites on the port, with the news items of the file given (or its own), once it answers.
    Public Shared Function Run(Port As Integer, Optional NewsFile As String = "") As Process
        Dim Exe = Path.GetFullPath(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "../../../../stubs/BrokerSites/bin/Debug/net48/BrokerSites.exe"))
        Run = Process.Start(New ProcessStartInfo("mono", """" & Exe & """ " & Port & If(NewsFile = "", "", " """ & NewsFile & """")) With {.UseShellExecute = False})
        IBJobTests.WaitFor(Function()
                               Try
                                   Using Client As New Sockets.TcpClient("127.0.0.1", Port)
                                       Return True
                                   End Using
                               Catch ex As Sockets.SocketException
                                   Return False
                               End Try
                           End Function, "the broker sites")
    End Function

    Public Sub New()
        Dim Port = IBJobTests.FreePort()
        Proc = Run(Port)
        Dim Site = "http://127.0.0.1:" & Port & "/"
        With Global.ElleTo.My.MySettings.Default
            .BrokerSite_NB = Site & "client.bnc.ca" : .BrokerSite_NB_Api = Site & "iiroc.investments.apis.bnc.ca"
            .BrokerSite_QT = Site & "login.questrade.com" : .BrokerSite_QT_Portal = Site & "myportal.questrade.com"
            .BrokerSite_DJ = Site & "www.disnat.com" : .BrokerSite_DJ_Secure = Site & "tmw.secure.vmd.ca"
            .BrokerSite_TDUS = Site & "www.tdameritrade.com" : .BrokerSite_TDCA = Site & "webbroker.td.com" : .BrokerSite_CI = Site & "dashboard.virtualbrokers.com"
        End With
        PublicVar_C.DataDir_C = Path.Combine(Path.GetTempPath(), "ElleTo-Brokers-" & Port)
        For Each BKName In {"NB", "DJ", "QT", "CI", "TDUS", "TDCA"}
            Directory.CreateDirectory(Path.Combine(PublicVar_C.DataDir_C, "Broker", BKName))
        Next
        ' The NB order body the program fills from the validated order, from the program's data archive.
        File.Copy(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "../../../../stubs/DataServer/Data/ShareFiles/Stock/AtomTraderData/Broker/NB/Template_OrderSetOrder.txt"),
            Path.Combine(PublicVar_C.DataDir_C, "Broker", "NB", "Template_OrderSetOrder.txt"), True)
    End Sub

    Public Shared Function PageText(C As Ctrl_Broker) As String
        Return C.WebView2_Broker.Controls(0).Text
    End Function

    ' The user signs in on the tab's browser page (the stand-in's login form sends user and
    ' password as a query) after typing them into the tab's boxes, which the tab saves.
    Public Sub Go(C As Ctrl_Broker, Password As String)
        Dim Url = C.BK.Url_Login
        C.Txt_BrokerUserName.Text = C.BKName.ToLower & "user"
        C.Txt_BrokerPassword.Text = Password
        MainForm_ATM.TabControl_Brokers.SelectedTab = CType(C.Parent, TabPage)
        C.WebView2_Broker.Source = New Uri(Url & If(Url.Contains("?"), "&", "?") & "user=" & C.Txt_BrokerUserName.Text & "&password=" & Password)
    End Sub

    ' The tabs stop their timers, log out and take their addresses again from the settings, which go back.
    Public Sub Dispose() Implements IDisposable.Dispose
        UI?.Run(Sub()
                    Global.ElleTo.My.MySettings.Default.Reload()
                    For Each C In Tabs.Values
                        C.Timer_Login.Enabled = False : C.Timer_ChkHolding.Enabled = False : C.Timer_ChkOrderStatus.Enabled = False
                        C.BK.IsLoggedIn = False
                        C.BKName = C.BKName
                    Next
                    PublicVar_C.DataDir_C = DataDir : PublicVar_C.EasternZone = Zone
                    AtomSettings.OrderSettings.OrderLMTNeedConfirmation = ConfirmLMT : AtomSettings.OrderSettings.OrderCancelNeedConfirmation = ConfirmCancel
                End Sub)
        Proc.Kill()
    End Sub
End Class

<Collection("Main window")>
Public Class Jobs_Brokers
    Implements IClassFixture(Of BrokerSitesStandIn)
    Private ReadOnly S As BrokerSitesStandIn
    Private Shared LoggedIn As Boolean

    Private ReadOnly UI As MainWindow

    Public Sub New(UI As MainWindow, StandIn As BrokerSitesStandIn)
        S = StandIn
        Me.UI = UI
        S.UI = UI
        UI.Run(AddressOf LogInAll)
    End Sub

    ' The main window's web broker tabs, their addresses taken again from the settings (as when a tab
    ' is made) now that these point at the stand-in; a tab's control loads (and starts its browser)
    ' when the user first opens it.
    Private Sub OpenTabs()
        PublicVar_C.EasternZone = TimeZoneInfo.FindSystemTimeZoneById("America/New_York")
        WebFunctions_C.Ini_HttpHandler()
        ini_1_WebView2.InitializeWebView2()
        S.Tabs("NB") = C_NB : S.Tabs("DJ") = C_DJ : S.Tabs("QT") = C_QT : S.Tabs("CI") = C_CI : S.Tabs("TDUS") = C_TDUS : S.Tabs("TDCA") = C_TDCA
        For Each C In S.Tabs.Values
            C.BKName = C.BKName
            MainForm_ATM.TabControl_Brokers.SelectedTab = CType(C.Parent, TabPage)
            Application.DoEvents()
            IBJobTests.WaitFor(Function() C.WebView2_Broker.CoreWebView2?.Source = C.WebView2_Broker.Source.AbsoluteUri, C.BKName & "'s first page")
        Next
    End Sub

    ' On every web broker tab a wrong password stays on the login page, logged out; the right
    ' one reaches the page the tab takes as logged in, and the tab reads its accounts.
    Private Sub LogInAll()
        If LoggedIn Then Return
        OpenTabs()
        For Each C In S.Tabs.Values
            S.Go(C, "wrong")
        Next
        For Each C In S.Tabs.Values
            IBJobTests.WaitFor(Function() BrokerSitesStandIn.PageText(C).Contains("password is wrong"), C.BKName & "'s refusal " & BrokerSitesStandIn.PageText(C) & " " & C.WebView2_Broker.Source.ToString & " " & C.Txt_Url_Broker.Text)
        Next
        Thread.Sleep(600)
        Application.DoEvents()
        Assert.DoesNotContain(S.Tabs.Values, Function(C) C.BK.IsLoggedIn)
        S.Tabs("QT").Txt_Token.Text = "qt-refresh-1"
        For Each C In S.Tabs.Values
            S.Go(C, C.BKName.ToLower & "pass")
        Next
        For Each BKName In {"NB", "DJ", "QT", "CI", "TDUS"}
            Dim C = S.Tabs(BKName)
            IBJobTests.WaitFor(Function() C.AllAccountHoldingList_BK.Count > 0 AndAlso C.AccountList_BK.Cast(Of Class_Account).All(Function(A) A.OrderScanned), BKName & "'s accounts")
        Next
        IBJobTests.WaitFor(Function() S.Tabs("TDCA").BK.IsLoggedIn, "TDCA's login")
        LoggedIn = True
    End Sub

    <Fact>
    Public Sub LogInFillsAccountsHoldingsAndOrders()
        UI.Run(Sub()
            Dim NB = S.Tabs("NB")
            Assert.True(NB.AccountList_BK.Contains("NB_12345-A"))
            Assert.Contains(NB.AllAccountHoldingList_BK, Function(H) H.Symbol = "CA.SU" AndAlso H.TotalQty = "100")
            Assert.Contains(NB.AllAccountOrderList_BK, Function(O) O.OrderIdBroker = "5001")
            Assert.Contains(S.Tabs("QT").AllAccountHoldingList_BK, Function(H) H.AccountName = "QT_51234567" AndAlso H.Symbol = "CA.RY")
            Assert.Contains(S.Tabs("DJ").AllAccountHoldingList_BK, Function(H) H.AccountName = "DJ_7D1234" AndAlso H.Symbol = "CA.ENB")
            Assert.Contains(S.Tabs("TDUS").AllAccountHoldingList_BK, Function(H) H.AccountName = "TDUS_866123456" AndAlso H.Symbol = "US.AAPL")
            Assert.Contains(S.Tabs("CI").AllAccountHoldingList_BK, Function(H) H.AccountName = "VB_1000000001" AndAlso H.Symbol = "CA.BCE")

            ' QT's access token that the site refuses is renewed with the refresh token.
            Dim QT = S.Tabs("QT"), Refresh = QT.Txt_Token.Text
            QT.BK.Token_Auth = "expired"
            GetAccountHolding_QT(CType(QT.AccountList_BK("QT_51234567"), Class_Account))
            Assert.True(QT.BK.IsLoggedIn)
            Assert.NotEqual(Refresh, QT.Txt_Token.Text)
               End Sub)
    End Sub

    ' Each web broker tab shows its page's text whole: the browser's text starts inside the tab.
    <Fact>
    Public Sub EachBrokerTabShowsItsPagesTextWhole()
        UI.Run(Sub()
            For Each C In S.Tabs.Values
                MainForm_ATM.TabControl_Brokers.SelectedTab = CType(C.Parent, TabPage)
                Application.DoEvents()
                Dim Box = C.WebView2_Broker.Controls(0)
                Dim Shown = C.TabPage_BrokerWeb.RectangleToClient(Box.RectangleToScreen(Box.ClientRectangle))
                Assert.True(Shown.Left >= 0, C.BKName & "'s text starts at " & Shown.Left)
                Assert.Contains("Logout", Box.Text)
            Next
               End Sub)
    End Sub

    ' What the tabs read reaches the consolidated accounts, holdings and orders.
    <Fact>
    Public Sub ConsolidatedViewShowsEveryWebBrokersAccounts()
        UI.Run(Sub()
            For Each Name In {"NB_12345-A", "QT_51234567", "DJ_7D1234", "TDUS_866123456", "VB_1000000001"}
                IBJobTests.WaitFor(Function() AccountList_ATM.Contains(Name) AndAlso AllAccountHoldingList_ATM.Any(Function(H) H.AccountName = Name), Name & " in the consolidated view")
                Assert.Equal("Ctrl_" & If(Name.StartsWith("VB"), "CI", Name.Split("_"c)(0)), CType(AccountList_ATM(Name), Class_Account).HostID)
            Next
            Assert.Equal("18040", CType(AccountList_ATM("DJ_7D1234"), Class_Account).NetEquity)
            Assert.Contains(AllAccountOrderList_ATM, Function(O) O.AccountName = "NB_12345-A" AndAlso O.OrderIdBroker = "5001")

            ' An account that has sold its last holding and has no order left arrives empty: its
            ' rows leave the view, and its security no longer shows the holding or the order.
            Dim QT = S.Tabs("QT"), Account = CType(QT.AccountList_BK("QT_51234567"), Class_Account), RY = GetSecurityFromSymbol("CA.RY", True)
            Place(Account.AccountName, "CA.RY", "41")
            QT.SendAccountHoldingToTradingPlatform(Account)
            IBJobTests.WaitFor(Function() RY.HoldingShares = 40 AndAlso RY.OrderList.Count > 0, "CA.RY held and ordered")
            Dim Emptied As New Class_Account With {.AccountName = Account.AccountName}
            Try
                QT.SendAccountHoldingToTradingPlatform(Emptied)
                QT.SendAccontOrderStatusMsgToTradingPlatform(Emptied)
                IBJobTests.WaitFor(Function() Not AllAccountHoldingList_ATM.Any(Function(H) H.AccountName = Emptied.AccountName) AndAlso
                                       Not AllAccountOrderList_ATM.Any(Function(O) O.AccountName = Emptied.AccountName), "the emptied account")
                Assert.Equal({"False", "0", RY.OrderList.Count.ToString}, {RY.HasHolding.ToString, RY.HoldingShares.ToString, RY.OrderNums.ToString})
                Assert.DoesNotContain(RY.OrderList, Function(O) O.AccountName = Emptied.AccountName)
            Finally
                QT.SendAccountHoldingToTradingPlatform(Account)
                QT.SendAccontOrderStatusMsgToTradingPlatform(Account)
                IBJobTests.WaitFor(Function() AllAccountHoldingList_ATM.Any(Function(H) H.AccountName = Account.AccountName), "QT's account back")
            End Try
               End Sub)
    End Sub

    ' A limit buy as the detail window sends it (OrderProcess.PlaceOrder), back in the tab's and the
    ' consolidated order grids with the broker's order id.
    Private Function Place(Account As String, Symbol As String, Price As String) As Class_Order
        AtomSettings.OrderSettings.OrderLMTNeedConfirmation = False
        Dim Tab = S.Tabs(If(Account.StartsWith("VB"), "CI", Account.Split("_"c)(0)))
        Dim Known = Tab.AllAccountOrderList_BK.Select(Function(O) O.OrderIdBroker).ToList
        PlaceOrder(New Class_Order With {.AccountName = Account, .Symbol = Symbol, .ExChange = Symbol.Substring(0, 2), .OrderAction = "BUY",
            .OrderType = "LMT", .OrderPrice = Price, .QtyOrder = "10", .Duration = "DAY", .OrderSubmitTime = Now.ToString("yyyyMMddHHmmssfff"), .OrderIdAtom = "A1"}, "New")
        Dim Placed As Class_Order = Nothing
        IBJobTests.WaitFor(Function()
                                       Placed = Tab.AllAccountOrderList_BK.FirstOrDefault(Function(O) Not Known.Contains(O.OrderIdBroker) AndAlso O.AccountName = Account)
                                       Return Placed IsNot Nothing AndAlso AllAccountOrderList_ATM.Any(Function(O) O.OrderIdBroker = Placed.OrderIdBroker)
                                   End Function, "the order placed on " & Account)
        Assert.Equal({Symbol, "10", Price}, {Placed.Symbol, Placed.QtyOrder, CDbl(Placed.OrderPrice).ToString})
        Return Placed
    End Function

    <Fact>
    Public Sub AnOrderPlacedOnAWebBrokerComesBackInTheOrderGrids()
        UI.Run(Sub()
            For Each A In {"NB_12345-A", "QT_51234567", "DJ_7D1234", "TDUS_866123456"}
                Dim O = Place(A, If(A.StartsWith("TDUS"), "US.AAPL", "CA.ENB"), "40")
                Assert.Contains(O.OrderStatus.ToUpper, {"OPEN", "OUVERT"})
            Next
            ' TDCA's tab sends its own orders (its accounts are never read, so none is in the grids).
            Dim TDCA = S.Tabs("TDCA")
            TDCA.Cmb_Account_NewOrder.Text = "4TD5678" : TDCA.Txt_Symbol_NewOrder.Text = "CA.TD" : TDCA.Txt_Qty_NewOrder.Text = "10"
            TDCA.Txt_OrderPrice_NewOrder.Text = "70" : TDCA.Cmb_Action_NewOrder.Text = "BUY" : TDCA.Cmb_OrderType_NewOrder.Text = "LMT"
            IBJobTests.Click(TDCA.Btn_SendOrder_NewOrder)
            IBJobTests.WaitFor(Function() TDCA.BK.HttpRspStr_Order.Contains("orderId"), "TDCA's order")
            ' NB's tab sends one from its order panel, whose order type reads "Limit".
            Dim NB = S.Tabs("NB"), Count = NB.AllAccountOrderList_BK.Count
            NB.Cmb_Account_NewOrder.Text = "12345-A" : NB.Txt_Symbol_NewOrder.Text = "ENB" : NB.Txt_Qty_NewOrder.Text = "10"
            NB.Txt_OrderPrice_NewOrder.Text = "40" : NB.Cmb_Action_NewOrder.Text = "Buy" : NB.Cmb_OrderType_NewOrder.Text = "Limit"
            IBJobTests.Click(NB.Btn_SendOrder_NewOrder)
            IBJobTests.WaitFor(Function() NB.AllAccountOrderList_BK.Count > Count, "NB's order from its panel")
               End Sub)
    End Sub

    ' At the first start: the data folder is empty when the main window is built, so the NB tab's
    ' order template and the Webs page read nothing; the login's download brings the archive of the
    ' share (its files copied in place) and the start-up reads them again. An NB order from a detail
    ' window then comes back from NB, and the Webs page lists the share's two links.
    <Fact>
    Public Sub AtTheFirstStartAnNBOrderFromADetailWindowComesBackAndTheWebsPageListsTheLinks()
        UI.Run(Sub()
            Dim DataDir = PublicVar_C.DataDir_C, NB = S.Tabs("NB"), Known = NB.AllAccountOrderList_BK.Select(Function(O) O.OrderIdBroker).ToList
            PublicVar_C.DataDir_C = Path.Combine(Path.GetTempPath(), "ElleTo-FirstStart-" & Process.GetCurrentProcess().Id)
            Try
                NB.BKName = "NB"
                MainForm_ATM.Panel_WebLinks.Dgv_WebLink.DataSource = Nothing : WebLinkList.Clear() : LoadWebLinksFromFile()
                Dim Share = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "../../../../stubs/DataServer/Data/ShareFiles/Stock/AtomTraderData")
                For Each F In Directory.GetFiles(Share, "*", SearchOption.AllDirectories)
                    Dim Target = PublicVar_C.DataDir_C & F.Substring(Share.Length)
                    Directory.CreateDirectory(Path.GetDirectoryName(Target))
                    File.Copy(F, Target)
                Next
                Frm_StartUp.ReadDataArchiveFiles()

                ProgramWindow.Press(MainForm_ATM.Btn_Webs)
                Assert.Equal({"ElleTo Help", "Broker Login"}, MainForm_ATM.Panel_WebLinks.Dgv_WebLink.Rows.Cast(Of DataGridViewRow).Where(Function(R) Not R.IsNewRow).Select(Function(R) CStr(R.Cells(0).Value)))
                AtomSettings.OrderSettings.OrderLMTNeedConfirmation = False
                Dim Detail = CtrlDetailWindow(0)
                Jobs_Charts.TypeEnter(Detail.Cmb_Symbol, "CA.ENB")
                Detail.Cmb_Account.Text = "NB_12345-A" : Detail.Cmb_OrderType.Text = "LMT" : Detail.Txt_OrderPrice.Text = "33" : Detail.Txt_OrderQty.Text = "10"
                IBJobTests.Click(Detail.Btn_Buy)
                IBJobTests.WaitFor(Function() NB.AllAccountOrderList_BK.Any(Function(O) Not Known.Contains(O.OrderIdBroker) AndAlso CDbl(O.OrderPrice) = 33), "the NB order")
            Finally
                MainForm_ATM.Panel_WebLinks.Visible = False
                Directory.Delete(PublicVar_C.DataDir_C, True)
                PublicVar_C.DataDir_C = DataDir
                NB.BKName = "NB"
                MainForm_ATM.Panel_WebLinks.Dgv_WebLink.DataSource = Nothing : WebLinkList.Clear() : LoadWebLinksFromFile()
            End Try
               End Sub)
    End Sub

    ' Modify on the menu of an order's row in the detail window's order grid (its account panel
    ' is a paid entitlement, CanShowAccount, set in this call) opens the modify dialog filled with
    ' that order; its Submit changes the order's price and quantity at DJ and at NB.
    <Fact>
    Public Sub ModifyFromTheDetailWindowOpensFilledAndChangesTheOrderAtDJAndNB()
        UI.Run(Sub()
            Dim Orders = {Place("DJ_7D1234", "CA.ENB", "36"), Place("NB_12345-A", "CA.ENB", "35")}
            Dim Detail = CtrlDetailWindow(0), Grid = Detail.DgvOrdersAll, Dialog = ElleTo.My.MyProject.Forms.Frm_ModifyOrder
            Dim Collapsed = Detail.SplitContainer_Trades_Account.Panel2Collapsed, Tab = Detail.TabNewsAndOthers.SelectedTab, Shown As String() = Nothing
            Dim Answer As New Windows.Forms.Timer With {.Interval = 100}
            AddHandler Answer.Tick, Sub()
                                        If Not Dialog.Visible Then Return
                                        Shown = {Dialog.TxtOrderID.Text, Dialog.TxtOrderPrice.Text, Dialog.TxtOrderShares.Text}
                                        Dialog.TxtOrderPrice.Text = "34" : Dialog.TxtOrderShares.Text = "12"
                                        ProgramWindow.Press(Dialog.BtnModifySubmit)
                                    End Sub
            User.CanShowAccount = "T"
            Try
                Jobs_Charts.TypeEnter(Detail.Cmb_Symbol, "CA.ENB")
                If Collapsed Then ProgramWindow.Press(Detail.BtnShowAccount)
                ' The user has the window in the main window (separate, merge) and opens its main tab.
                ProgramWindow.Press(Detail.Btn_SeperateMerge) : ProgramWindow.Press(Detail.Btn_SeperateMerge)
                Detail.TabNewsAndOthers.SelectedTab = Detail.TabPage_SecMainInfo
                Answer.Start()
                For Each O In Orders
                    Dim Was = {O.OrderIdBroker, CDbl(O.OrderPrice).ToString, "10"}
                    Shown = Nothing
                    Dim Row = Grid.Rows.Cast(Of DataGridViewRow).First(Function(R) CStr(R.Cells("ColOrderID").Value) = O.OrderIdBroker)
                    Dim Cell = Grid.GetCellDisplayRectangle(0, Row.Index, False)
                    GetType(DataGridView).GetMethod("OnMouseClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(Grid, {New MouseEventArgs(MouseButtons.Right, 1, Cell.X + 3, Cell.Y + 3, 0)})
                    Assert.True(Detail.CxtMenuOrderStatus.Visible)
                    Detail.ToolStripMenuModify.PerformClick()
                    Assert.Equal(Was, {Shown(0), CDbl(Shown(1)).ToString, Shown(2)})
                    Assert.True(MainForm_ATM.Enabled)
                    Dim BK = S.Tabs(O.AccountName.Split("_"c)(0))
                    IBJobTests.WaitFor(Function() BK.AllAccountOrderList_BK.Any(Function(X) X.OrderIdBroker = O.OrderIdBroker AndAlso CDbl(X.OrderPrice) = 34 AndAlso CDbl(X.QtyOrder) = 12), "the modified order on " & O.AccountName)
                Next
            Finally
                Answer.Dispose()
                User.CanShowAccount = "F"
                If Collapsed Then ProgramWindow.Press(Detail.BtnShowAccount)
                Detail.TabNewsAndOthers.SelectedTab = Tab
            End Try
               End Sub)
    End Sub

    <Fact>
    Public Sub CancelOnNBDJAndTDUSComesBackCancelled()
        UI.Run(Sub()
            AtomSettings.OrderSettings.OrderCancelNeedConfirmation = False
            ' NB's open order from the site, and an order placed on DJ and on TDUS.
            For Each O In {AllAccountOrderList_ATM.First(Function(X) X.OrderIdBroker = "5001"), Place("DJ_7D1234", "CA.ENB", "39"), Place("TDUS_866123456", "US.AAPL", "39")}
                PlaceOrder(O, "Cancel")
                IBJobTests.WaitFor(Function() AllAccountOrderList_ATM.Any(Function(X) X.OrderIdBroker = O.OrderIdBroker AndAlso {"CANCELLED", "ANNULE"}.Contains(X.OrderStatus.ToUpper)), "the cancel on " & O.AccountName)
            Next
               End Sub)
    End Sub
End Class

' Broker credentials kept in the tab's folder and order confirmation settings through
' the main window's own code; no broker site is needed.
<Collection("Main window")>
Public Class Jobs_BrokerSettings
    Private ReadOnly UI As MainWindow

    Public Sub New(UI As MainWindow)
        Me.UI = UI
    End Sub

    ' What the user typed on the CI tab is saved encrypted in the tab's folder and read back
    ' into the tab's broker when the tab is set up again (as at the next start).
    <Fact>
    Public Sub BrokerInfoIsSavedEncryptedAndReadBackIntoTheTab()
        UI.Run(Sub()
            Dim C = C_CI, Found = C.BK, DataDir = PublicVar_C.DataDir_C
            Dim Boxes = {C.Txt_BrokerUserName, C.Txt_BrokerPassword, C.Txt_PhoneNum_NewOrder, C.Txt_MaxExpireDays_CA, C.Txt_MaxExpireDays_US, C.Txt_Token}
            Dim Typed = Boxes.Select(Function(B) B.Text).ToArray()
            PublicVar_C.DataDir_C = Path.Combine(Path.GetTempPath(), "ElleTo-BrokerInfo-" & Process.GetCurrentProcess().Id)
            Directory.CreateDirectory(Path.Combine(PublicVar_C.DataDir_C, "Broker", "CI"))
            Try
                C.BK = New Class_Broker
                C.BKName = "CI"
                Dim Values = {"ciuser", "s3cret", "5145550100", "30", "20", "refresh-1"}
                For i = 0 To 5 : Boxes(i).Text = Values(i) : Next
                C.SaveBrokerInfoToFile(C.BK)
                Assert.DoesNotContain("s3cret", File.ReadAllText(C.BK.DataDir & "\BrokerInfo_CI.txt"))
                C.BK = New Class_Broker
                C.Txt_Token.Text = ""
                C.BKName = "CI"
                Assert.Equal(Values, {C.BK.UserName, C.BK.Password, C.BK.MyPhoneNum, CStr(C.BK.MaxExpireDays_CA), CStr(C.BK.MaxExpireDays_US), C.Txt_Token.Text})
            Finally
                Directory.Delete(PublicVar_C.DataDir_C, True)
                PublicVar_C.DataDir_C = DataDir
                C.BK = Found
                For i = 0 To 5 : Boxes(i).Text = Typed(i) : Next
            End Try
           End Sub)
    End Sub

    ' Settings ▸ Order's confirm button sets the four confirmation flags from their boxes and
    ' sends all settings to the account server (here a listener on a free port).
    <Fact>
    Public Sub ConfirmOrdersSetsTheFlagsAndSendsThemToTheAccountServer()
        UI.Run(Sub()
            Dim Port = IBJobTests.FreePort(), Url = CommWith_ASM.Url_ASM, UserName = User.UserName
            Dim S = AtomSettings.OrderSettings
            Dim Found = {S.OrderMKTNeedConfirmation, S.OrderLMTNeedConfirmation, S.OrderCancelNeedConfirmation, S.AutoTradeNeedConfirmation}
            Using Listener As New HttpListener
                Listener.Prefixes.Add("http://127.0.0.1:" & Port & "/")
                Listener.Start()
                Try
                    CommWith_ASM.Url_ASM = "http://127.0.0.1:" & Port & "/"
                    WebFunctions_C.Ini_HttpHandler()
                    User.UserName = "u1"
                    Dim Got = Task.Run(Function()
                                           Dim Ctx = Listener.GetContext()
                                           Dim Body = New StreamReader(Ctx.Request.InputStream).ReadToEnd()
                                           Ctx.Response.Close()
                                           Return Body
                                       End Function)
                    With MainForm_ATM
                        .Chk_ConfirmMKTOrder.Checked = True : .Chk_ConfirmLMTOrder.Checked = False
                        .Chk_ConfirmCancelOrder.Checked = False : .Chk_ConfirmAutoOrder.Checked = True
                        ProgramWindow.Press(.Btn_ConfirmOrders)
                    End With
                    Assert.Equal({True, False, False, True}, {S.OrderMKTNeedConfirmation, S.OrderLMTNeedConfirmation, S.OrderCancelNeedConfirmation, S.AutoTradeNeedConfirmation})
                    Dim Sent = Got.Result
                    Assert.StartsWith("u1||UpdateUserSettings||{", Sent)
                    Assert.Contains("""OrderMKTNeedConfirmation"":true,""OrderLMTNeedConfirmation"":false,""OrderCancelNeedConfirmation"":false,""AutoTradeNeedConfirmation"":true", Sent)
                Finally
                    S.OrderMKTNeedConfirmation = Found(0) : S.OrderLMTNeedConfirmation = Found(1)
                    S.OrderCancelNeedConfirmation = Found(2) : S.AutoTradeNeedConfirmation = Found(3)
                    LoadOrderSettings()
                    CommWith_ASM.Url_ASM = Url : User.UserName = UserName
                End Try
            End Using
           End Sub)
    End Sub
End Class
