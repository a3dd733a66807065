Imports System.Diagnostics
Imports System.IO
Imports System.Net
Imports System.Net.Sockets
Imports System.Threading
Imports System.Windows.Forms
Imports ElleTo
Imports Xunit

' Job J59 (Interactive Brokers TWS link) through the program's own IB code, against stubs/TwsStandIn.
' Tests.vbproj references stubs/TwsStandIn, so TwsStandIn.exe and TwsData.txt land beside Tests.dll.
Public Class IBJobTests
    Private Shared Sub WaitFor(Done As Func(Of Boolean), What As String)
        Dim Watch = Stopwatch.StartNew()
        Do Until Done()
            If Watch.ElapsedMilliseconds > 20000 Then Assert.Fail("Timed out waiting for " & What)
            Application.DoEvents()
            Thread.Sleep(20)
        Loop
    End Sub

    <Fact>
    Public Sub ConnectFillsAccountsHoldingsOrdersThenAnOrderIsPlacedAndCancelled()
        Dim Probe As New TcpListener(IPAddress.Loopback, 0)
        Probe.Start()
        Dim Port = CType(Probe.LocalEndpoint, IPEndPoint).Port
        Probe.Stop()
        Dim Data = Path.Combine(Path.GetTempPath(), "TwsData-" & Port & ".txt")
        File.Copy(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "TwsData.txt"), Data, True)
        Dim Tws = Process.Start(New ProcessStartInfo("mono", """" & Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "TwsStandIn.exe") & """ " & Port & " """ & Data & """") With {.UseShellExecute = False, .RedirectStandardOutput = True})
        Dim Host As New Form
        Try
            WaitFor(Function()
                        Try
                            Using C As New TcpClient("127.0.0.1", Port)
                                Return True
                            End Using
                        Catch ex As SocketException
                            Return False
                        End Try
                    End Function, "the TWS stand-in")
            AtomSettings.BrokerSettings.IP_IB = "127.0.0.1"
            AtomSettings.BrokerSettings.Port_IB = Port
            ' Account summaries are handed to the main window, which must have its window handle.
            MainForm_ATM = New FrmMain
            Dim MainHandle = MainForm_ATM.Handle
            C_IB = New Ctrl_Broker With {.Name = "Ctrl_IB"}
            C_IB.BKName = "IB"
            Host.Controls.Add(C_IB)
            Host.Show()

            IB_ConnectToTWS()
            ' Accounts, then each account's values and holdings, then the open orders of both accounts.
            WaitFor(Function() C_IB.AllAccountOrderList_BK.Count = 2, "the open orders")
            Assert.True(User.IBLoggedIn)
            Dim Account As Class_Account = C_IB.AccountList_BK("IB_DU1000001")
            Assert.Equal(52935.0, CDbl(Account.NetEquity))
            Assert.Equal({"US.AAPL", "US.F"}, Account.AccountHoldingList.Select(Function(H) H.Symbol).OrderBy(Function(S) S).ToArray())
            Assert.Same(Account.AccountHoldingList, C_IB.GetAccountInfoTab("IB_DU1000001").DgvHolding.DataSource)

            ' A buy below the last price stays open; its status comes back into the order lists.
            Dim NewOrder As New Class_Order With {.Symbol = "US.MSFT", .ExChange = "US", .AccountName = "IB_DU1000001",
                .OrderAction = "BUY", .OrderType = "LMT", .OrderPrice = "390", .QtyOrder = "5"}
            PlaceNewOrder_IB(NewOrder, C_IB.BK)
            Dim Placed As Class_Order = Nothing
            WaitFor(Function()
                        Placed = C_IB.AllAccountOrderList_BK.FirstOrDefault(Function(O) O.QtyOrder = "5" AndAlso O.Symbol = "US.MSFT")
                        Return Placed IsNot Nothing AndAlso Placed.OrderStatus = "Submitted"
                    End Function, "the placed order")
            Assert.Contains(Account.AccountOrderList, Function(O) O.OrderIdBroker = Placed.OrderIdBroker)

            PlaceCancelOrder_IB(Placed.OrderIdBroker)
            WaitFor(Function() Placed.OrderStatus = "Cancelled", "the cancel")

            API.eDisconnect(True)
            WaitFor(Function() Not User.IBLoggedIn, "the disconnect")
        Finally
            Host.Close()
            Tws.Kill()
            File.Delete(Data)
        End Try
    End Sub
End Class
