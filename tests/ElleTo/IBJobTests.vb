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

' Jobs J59 (Interactive Brokers TWS link), J60 (IB data shared with the data server) and J64 (auto-trade
' orders) through the program's own IB code, against stubs/TwsStandIn.
' Tests.vbproj references stubs/TwsStandIn, so TwsStandIn.exe and TwsData.txt land beside Tests.dll.
' The tests that use the main window (MainForm_ATM) share one collection, so they never run at once.
<Collection("Main window")>
Public Class IBJobTests
    Implements IDisposable
    Private Tws As Process
    Private ReadOnly TwsLog As New StringBuilder
    Private Data As String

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
    ''' The main window as the program's start makes it (Ini_Controls, then FrmMain shown: its Load
    ''' builds the broker tabs into CtrlBrokerList) and the detail windows the login adds, before any
    ''' account is known.
    ''' </summary>
    Public Shared Sub OpenMainWindow()
        Ini_Controls()
        AccountList_ATM.Clear()
        CtrlBrokerList.Clear()
        MainForm_ATM = New FrmMain
        MainForm_ATM.Show()
        For i = 0 To User.FormDetailNum - 1
            CtrlDetailWindow(i) = New Ctrl_DetailWindow
        Next
    End Sub

    ''' <summary>
    ''' The main window with its IB tab on screen (the tab's Load shows Frm_IB once and lists
    ''' "Ctrl_IB" as a broker client), pointed at 127.0.0.1:Port.
    ''' </summary>
    Private Sub OpenIBTab(Port As Integer)
        AtomSettings.BrokerSettings.IP_IB = "127.0.0.1"
        AtomSettings.BrokerSettings.Port_IB = Port
        OpenMainWindow()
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
        IB_ConnectToTWS()
        ' Accounts, then the account's values and holdings, then its open orders.
        WaitFor(Function() C_IB.AllAccountOrderList_BK.Count = 1, "the open orders")
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        ' The next test's connection logs in again only once this one is logged out.
        If API IsNot Nothing AndAlso API.IsConnected Then API.eDisconnect(True)
        WaitFor(Function() Not User.IBLoggedIn, "the disconnect")
        If Tws IsNot Nothing Then Tws.Kill()
        If Data IsNot Nothing Then File.Delete(Data)
    End Sub

    <Fact>
    Public Sub ConnectFillsAccountsHoldingsOrdersThenTheTabsButtonsAndABuyFromADetailWindowWork()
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
        AtomSettings.OrderSettings.OrderLMTNeedConfirmation = False
        Dim Detail = CtrlDetailWindow(0)
        Detail.Cmb_Account.Text = "IB_DU1000001"
        Detail.Cmb_Symbol.Text = "US.MSFT"
        Detail.Cmb_OrderType.Text = "LMT"
        Detail.Txt_OrderPrice.Text = "390"
        Detail.Txt_OrderQty.Text = "5"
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

        Click(C_IB.Btn_DisconnectTWS)
        WaitFor(Function() Not User.IBLoggedIn, "the disconnect")
        Assert.False(API.IsConnected)
    End Sub

    Private Shared Function Account_ATM_Order(OrderIdBroker As String) As Class_Order
        Return CType(AccountList_ATM("IB_DU1000001"), Class_Account).AccountOrderList.FirstOrDefault(Function(O) O.OrderIdBroker = OrderIdBroker)
    End Function
End Class
