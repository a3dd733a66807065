Imports System.Collections.Concurrent
Imports System.Diagnostics
Imports System.IO
Imports System.Net
Imports System.Net.Sockets
Imports System.Reflection
Imports System.Text
Imports System.Threading
Imports System.Windows.Forms
Imports ElleTo
Imports Xunit

' The Interactive Brokers TWS link, IB data shared with the data server and auto-trade orders
' through the program's own IB code, against stubs/TwsStandIn.
' Tests.vbproj references stubs/TwsStandIn, so TwsStandIn.exe and TwsData.txt land beside Tests.dll.
' The program keeps its state in modules (the user, the main window, the server links), so no two
' tests run at once; the tests that use the main window share it through one collection.
<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

<Collection("Main window")>
Public Class IBJobTests
    Implements IDisposable
    Private ReadOnly UI As MainWindow
    Private Tws As Process
    Private ReadOnly TwsLog As New StringBuilder
    Private Data As String

    Public Sub New(UI As MainWindow)
        Me.UI = UI
    End Sub

    Public Shared Sub WaitFor(Done As Func(Of Boolean), What As String)
        Dim Watch = Stopwatch.StartNew()
        Do Until Done()
            If Watch.ElapsedMilliseconds > 20000 Then Assert.Fail("Timed out waiting for " & What)
            Application.DoEvents()
            Thread.Sleep(20)
        Loop
    End Sub

    ''' <summary>A user's click on a button, also where its tab is not on screen.</summary>
    Public Shared Sub Click(Btn As Button)
        GetType(Button).GetMethod("OnClick", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(Btn, {EventArgs.Empty})
    End Sub

    Public Shared Function FreePort() As Integer
        Dim Probe As New TcpListener(IPAddress.Loopback, 0)
        Probe.Start()
        FreePort = CType(Probe.LocalEndpoint, IPEndPoint).Port
        Probe.Stop()
    End Function

    ''' <summary>
    ''' The main window with its IB tab on screen (the tab's Load shows Frm_IB once and lists
    ''' "Ctrl_IB" as a broker client), pointed at 127.0.0.1:Port.
    ''' </summary>
    Private Sub OpenIBTab(Port As Integer)
        AtomSettings.BrokerSettings.IP_IB = "127.0.0.1"
        AtomSettings.BrokerSettings.Port_IB = Port
        MainForm_ATM.TabControl_Brokers.SelectedTab = MainForm_ATM.TabPage_IB
        WaitFor(Function() BrokerClientList.ContainsKey("Ctrl_IB"), "the IB tab")
    End Sub

    ''' <summary>The stand-in on Port with the data file's first account only (one account keeps the program's 2 s pause per account short).</summary>
    Private Sub StartTws(Port As Integer)
        Data = Path.Combine(Path.GetTempPath(), "TwsData-" & Port & ".txt")
        File.WriteAllLines(Data, File.ReadAllLines(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "TwsData.txt")).Where(Function(L) Not L.Contains("DU1000002")))
        Tws = Process.Start(New ProcessStartInfo("mono", """" & Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "TwsStandIn.exe") & """ " & Port & " """ & Data & """") With {.UseShellExecute = False, .RedirectStandardOutput = True})
        AddHandler Tws.OutputDataReceived, Sub(s, e)
                                               SyncLock TwsLog
                                                   TwsLog.AppendLine(e.Data)
                                               End SyncLock
                                           End Sub
        Tws.BeginOutputReadLine()
        WaitFor(Function()
                    Try
                        Using C As New TcpClient("127.0.0.1", Port)
                            Return True
                        End Using
                    Catch ex As SocketException
                        Return False
                    End Try
                End Function, "the TWS stand-in")
    End Sub

    Private Function TwsGot(Request As String) As Boolean
        SyncLock TwsLog
            Return TwsLog.ToString.Contains("<- " & Request)
        End SyncLock
    End Function

    Private Sub ConnectIB()
        ' What an earlier test's connection left in the tab's order list goes first.
        C_IB.AllAccountOrderList_BK.Clear()
        IB_ConnectToTWS()
        ' Accounts, then the account's values and holdings, then its open orders.
        WaitFor(Function() C_IB.AllAccountOrderList_BK.Count = 1, "the open orders")
    End Sub

    ''' <summary>The first detail window with a limit order of Qty shares of US.MSFT for the IB account, sent without a prompt.</summary>
    Private Shared Function DetailWindowOrder(Qty As String) As Ctrl_DetailWindow
        AtomSettings.OrderSettings.OrderLMTNeedConfirmation = False
        DetailWindowOrder = CtrlDetailWindow(0)
        With DetailWindowOrder
            .Cmb_Account.Text = "IB_DU1000001" : .Cmb_Symbol.Text = "US.MSFT" : .Cmb_OrderType.Text = "LMT" : .Txt_OrderQty.Text = Qty
        End With
    End Function

    Public Sub Dispose() Implements IDisposable.Dispose
        ' The next test's connection logs in again only once this one is logged out.
        UI.Run(Sub()
                   If API IsNot Nothing AndAlso API.IsConnected Then API.eDisconnect(True)
                   WaitFor(Function() Not User.IBLoggedIn, "the disconnect")
               End Sub)
        If Tws IsNot Nothing Then Tws.Kill()
        If Data IsNot Nothing Then File.Delete(Data)
    End Sub

    <Fact>
    Public Sub ConnectFillsAccountsHoldingsOrdersThenTheTabsButtonsAndABuyFromADetailWindowWork()
        UI.Run(Sub()
            Dim Port = FreePort()
            OpenIBTab(Port)
            ' Nothing listens yet: the error is shown and the connect returns.
            IB_ConnectToTWS()
            WaitFor(Function() Application.OpenForms.OfType(Of Dlg_AlertMsg).Any(Function(F) F.Lbl_AlertMsg.Text.Contains("Couldn't connect to TWS at 127.0.0.1:" & Port)), "the connect error")
            Assert.False(User.IBLoggedIn)

            StartTws(Port)
            ConnectIB()
            Assert.True(User.IBLoggedIn)
            Dim Account As Class_Account = C_IB.AccountList_BK("IB_DU1000001")
            Assert.Equal(52935.0, CDbl(Account.NetEquity))
            Assert.Equal({"US.AAPL", "US.F"}, Account.AccountHoldingList.Select(Function(H) H.Symbol).OrderBy(Function(S) S).ToArray())
            Assert.Same(Account.AccountHoldingList, C_IB.GetAccountInfoTab("IB_DU1000001").DgvHolding.DataSource)

            ' The IB tab's buttons ask again and what comes back fills in again.
            C_IB.Cmb_Account_NewOrder.Items.Clear()
            Click(C_IB.Btn_GetAccountNum_IB)
            WaitFor(Function() C_IB.Cmb_Account_NewOrder.Items.Contains("IB_DU1000001"), "the account number")
            Account.NetEquity = 0
            Click(C_IB.Btn_GetAccountInfo_IB)
            WaitFor(Function() CDbl(Account.NetEquity) = 52935.0, "the account info")
            C_IB.AllAccountOrderList_BK.Clear()
            Click(C_IB.Btn_GetAllOpenOrders_IB)
            WaitFor(Function() C_IB.AllAccountOrderList_BK.Count = 1, "the open orders again")
            Click(C_IB.Btn_GetAllPosition_IB)
            WaitFor(Function() TwsGot("reqPositions"), "the positions request")

            ' A buy below the last price from a detail window goes by the main window's order path to the
            ' IB tab and on to TWS; it stays open and its status comes back into both order grids.
            Dim Detail = DetailWindowOrder("5")
            Detail.Txt_OrderPrice.Text = "390"
            Click(Detail.Btn_Buy)
            Dim Placed As Class_Order = Nothing
            WaitFor(Function()
                        Placed = C_IB.AllAccountOrderList_BK.FirstOrDefault(Function(O) O.QtyOrder = "5" AndAlso O.Symbol = "US.MSFT")
                        Return Placed IsNot Nothing AndAlso Placed.OrderStatus = "Submitted"
                    End Function, "the placed order")
            Assert.Contains(Account.AccountOrderList, Function(O) O.OrderIdBroker = Placed.OrderIdBroker)
            WaitFor(Function() Account_ATM_Order(Placed.OrderIdBroker)?.OrderStatus = "Submitted", "the order in the main window")

            PlaceCancelOrder_IB(Placed.OrderIdBroker)
            WaitFor(Function() Placed.OrderStatus = "Cancelled", "the cancel")

            ' The tab's own order panel sends one too; its order type reads "Limit".
            C_IB.Cmb_Account_NewOrder.Text = "DU1000001" : C_IB.Txt_Symbol_NewOrder.Text = "US.MSFT" : C_IB.Cmb_ExChange_NewOrder.Text = "US"
            C_IB.Txt_Qty_NewOrder.Text = "6" : C_IB.Txt_OrderPrice_NewOrder.Text = "389" : C_IB.Cmb_Action_NewOrder.Text = "Buy" : C_IB.Cmb_OrderType_NewOrder.Text = "Limit"
            Click(C_IB.Btn_SendOrder_NewOrder)
            WaitFor(Function() C_IB.AllAccountOrderList_BK.Any(Function(O) O.QtyOrder = "6" AndAlso O.OrderStatus = "Submitted"), "the order from the tab's panel")
            ' A Canadian stock goes to TWS in its currency, CAD.
            C_IB.Txt_Symbol_NewOrder.Text = "CA.RY" : C_IB.Cmb_ExChange_NewOrder.Text = "CA" : C_IB.Txt_OrderPrice_NewOrder.Text = "120"
            Click(C_IB.Btn_SendOrder_NewOrder)
            WaitFor(Function() C_IB.AllAccountOrderList_BK.Any(Function(O) O.Symbol = "CA.RY" AndAlso O.OrderStatus = "Submitted"), "the CAD order from the tab's panel")

            Click(C_IB.Btn_DisconnectTWS)
            WaitFor(Function() Not User.IBLoggedIn, "the disconnect")
            Assert.False(API.IsConnected)
        End Sub)
    End Sub

    ' A detail window's CB cancels the account's open buys of the symbol at TWS (the stand-in's order
    ' 11 and one from the window) and CA its open sell, each after the prompt the cancel confirmation
    ' setting asks for.
    <Fact>
    Public Sub CancelAllBuysAndAllSellsOfADetailWindowCancelThemAtTWS()
        ProgramWindow.Ready(UI)
        UI.Run(Sub()
            Dim Port = FreePort()
            StartTws(Port)
            OpenIBTab(Port)
            ConnectIB()
            Dim Detail = DetailWindowOrder("7")
            For Each Price In {"381", "460"}
                Detail.Txt_OrderPrice.Text = Price
                Click(If(Price = "460", Detail.Btn_Sell, Detail.Btn_Buy))
                WaitFor(Function() Account_ATM_Order(C_IB.AllAccountOrderList_BK.FirstOrDefault(Function(O) O.OrderPrice = Price AndAlso O.QtyOrder = "7")?.OrderIdBroker)?.OrderStatus = "Submitted", "the order at " & Price)
            Next
            Dim Mine = C_IB.AllAccountOrderList_BK.Where(Function(O) O.Symbol = "US.MSFT").ToList()
            Assert.Equal({"BUY", "BUY", "SELL"}, Mine.Select(Function(O) O.OrderAction).OrderBy(Function(A) A))
            Dim Confirm = AtomSettings.OrderSettings.OrderCancelNeedConfirmation
            AtomSettings.OrderSettings.OrderCancelNeedConfirmation = True
            ProgramWindow.Boxes.Clear()
            Try
                Assert.True(Detail.Btn_CancelAllBuy.Enabled And Detail.BtnCancelAllSell.Enabled)
                Click(Detail.Btn_CancelAllBuy)
                WaitFor(Function() Mine.Where(Function(O) O.OrderAction = "BUY").All(Function(O) O.OrderStatus = "Cancelled"), "the buys cancelled")
                Assert.Equal({"Are you sure to cancel this order?", "Are you sure to cancel this order?"}, ProgramWindow.Boxes)
                Assert.Equal("Submitted", Mine.Single(Function(O) O.OrderAction = "SELL").OrderStatus)
                Click(Detail.BtnCancelAllSell)
                WaitFor(Function() Mine.All(Function(O) O.OrderStatus = "Cancelled"), "the sell cancelled")
            Finally
                AtomSettings.OrderSettings.OrderCancelNeedConfirmation = Confirm
            End Try
        End Sub)
    End Sub

    <Fact>
    Public Sub IBLoginSharesScannersAndAskedHistoryWithTheDataServer()
        UI.Run(Sub()
            Dim Port = FreePort()
            StartTws(Port)
            OpenIBTab(Port)
            Dim Listener = Jobs_Workspace.DataServerSide()
            Dim Got As New ConcurrentQueue(Of String)
            Using Server = Listener.AcceptSocket()
                Dim Reader As New Thread(Sub() Jobs_Data.DataLink.Read(Server, AddressOf Got.Enqueue)) With {.IsBackground = True}
                Reader.Start()
                Try
                    User.UserName = "u1"
                    User.ShareData_IB = True
                    WaitFor(Function() User.LoggedIn_DC, "the data-server link")
                    ConnectIB()
                    WaitFor(Function() Got.Contains("u1||IBLoggedIn"), "the IB login notice")
                    ' Most active US stocks priced 0.05-200 with volume over 100000, by volume.
                    WaitFor(Function() Got.Contains("u1||ScanTopList_IB|1|1|0,AAPL^1,F^2,PLUG^3,SIRI"), "the most-active scan")
                    ' The server asks for AAPL's 5-minute bars of the last 2 days for user bob.
                    Server.Send(Encoding.UTF8.GetBytes("0,S|ReqHST_IB|1,US.AAPL,STK,,,m5,,,2,,bob<EOF Msg>"))
                    Dim Hst As String = Nothing
                    WaitFor(Function()
                                Hst = Got.FirstOrDefault(Function(M) M.StartsWith("u1||HST_Msg_IB|"))
                                Return Hst IsNot Nothing
                            End Function, "the history")
                    ' The stand-in's 1-minute bars of its last two trading days, joined into 5-minute bars.
                    Assert.Equal("u1||HST_Msg_IB|bob|US.AAPL|m5|20240112 15:55:00,185.8,186.2,185.7,186.1,495300,3863,186.0325" & vbCrLf &
                                 "20240115 09:30:00,186.5,187.9,186.4,187.85,1033800,8084,187.2101" & vbCrLf &
                                 "20240115 09:35:00,187.85,188,187.6,187.7,150600,1180,187.7667" & vbCrLf & "!ENDHSTMSG!", Hst)
                Finally
                    User.ShareData_IB = False
                    Jobs_Workspace.CloseDataServerSide(Listener)
                End Try
            End Using
        End Sub)
    End Sub

    <Fact>
    Public Sub AutoOrderGoesToIBWhenAQuoteMakesItsConditionTrue()
        UI.Run(Sub()
            Dim Port = FreePort()
            StartTws(Port)
            OpenIBTab(Port)
            ConnectIB()
            PublicVar_C.DataDir_C = Path.Combine(Path.GetTempPath(), "ElleTo-IBJobTests")
            Directory.CreateDirectory(Path.Combine(PublicVar_C.DataDir_C, "AutoTrade"))
            ' The security list has the symbol; auto trading is a paid entitlement, set by this test.
            GetSecurityFromSymbol("US.MSFT", True)
            User.CanAutoTrade = "T"
            Try
                With MainForm_ATM.Panel_AutoTrade
                    .CmbAccount_AutoOrder.Text = "IB_DU1000001"
                    .TxtSymbol_AutoOrder.Text = "US.MSFT"
                    .CmbAction_AutoOrder.Text = "BUY"
                    .CmbExChange_AutoOrder.Text = "US"
                    .TxtShares_AutoOrder.Text = "3"
                    .CmbOrderType_AutoOrder.Text = "LMT"
                    .TxtOrderPrice_AutoOrder.Text = "395"
                    .RtxtAutoOrderOpenCondition.Text = "S.AskPrice > 0 And S.AskPrice < 396"
                    .CmbScriptType_AutoTrade.Text = "VBScript"
                    Click(.Btn_AutoOrder_Add)
                End With
                Dim AutoOrder = AutoTradeList.Last()
                Assert.False(AutoOrder.Submitted)
                ' The quote's ask of 395.90 makes the condition True: the order is sent once.
                L1_C.ProcessL1Msg("Q,US.MSFT,395.5,100,395.9,200,09:30:01")
                WaitFor(Function() C_IB.AllAccountOrderList_BK.Any(Function(O) O.QtyOrder = "3" AndAlso O.Symbol = "US.MSFT" AndAlso O.OrderStatus = "Submitted"), "the auto order at TWS")
                Assert.True(AutoOrder.Submitted)
            Finally
                User.CanAutoTrade = "F"
            End Try
        End Sub)
    End Sub

    Private Shared Function Account_ATM_Order(OrderIdBroker As String) As Class_Order
        Return CType(AccountList_ATM("IB_DU1000001"), Class_Account).AccountOrderList.FirstOrDefault(Function(O) O.OrderIdBroker = OrderIdBroker)
    End Function
End Class

''' <summary>
''' The program's main window, made once as the program's start makes it (Ini_Controls, then FrmMain
''' shown: its Load builds the broker tabs into CtrlBrokerList; then the detail windows of the login),
''' on one thread that also runs each test's body, as the program has one user-interface thread and
''' its start fills lists that take each entry once.
''' </summary>
Public Class MainWindow
    Implements IDisposable
    Private ReadOnly Work As New BlockingCollection(Of Action)

    Public Sub New()
        Dim UIThread As New Thread(Sub()
                                       For Each A In Work.GetConsumingEnumerable()
                                           A()
                                       Next
                                   End Sub) With {.IsBackground = True}
        UIThread.SetApartmentState(ApartmentState.STA)
        UIThread.Start()
        Run(Sub()
                Ini_Controls()
                CtrlBrokerList.Clear()
                MainForm_ATM = New FrmMain
                MainForm_ATM.Show()
                InitializeCtrlDetailWindow()
                ' The news viewer starts on an empty page, as Ini_FormsPreLogIn starts it (its core runs from then on).
                ElleTo.My.MyProject.Forms.Frm_NewsContent.WebView2_NewsContent.Source = New Uri("about:blank")
                Application.DoEvents()
            End Sub)
    End Sub

    Public Sub Run(Body As Action)
        Dim Failure As Runtime.ExceptionServices.ExceptionDispatchInfo = Nothing
        Dim Done As New ManualResetEventSlim
        Work.Add(Sub()
                     Try
                         Body()
                     Catch ex As Exception
                         Failure = Runtime.ExceptionServices.ExceptionDispatchInfo.Capture(ex)
                     End Try
                     Done.Set()
                 End Sub)
        Done.Wait()
        If Failure IsNot Nothing Then Failure.Throw()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Work.CompleteAdding()
    End Sub
End Class

<CollectionDefinition("Main window")>
Public Class MainWindowCollection
    Implements ICollectionFixture(Of MainWindow)
End Class
