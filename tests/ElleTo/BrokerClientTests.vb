Imports System.Net.Sockets
Imports System.Text
Imports System.Windows.Forms
Imports ElleTo
Imports Xunit

' The broker-client TCP server the program offers (Class_TCPServer, DataCommuWithBrokerClient),
' with this test as the broker client.
<Collection("Main window")>
Public Class BrokerClientTests
    Private ReadOnly UI As MainWindow

    Public Sub New(UI As MainWindow)
        Me.UI = UI
        ProgramWindow.Ready(UI)
    End Sub

    <Fact>
    Public Sub ABrokerClientConnectsSendsItsAccountThenGetsAnOrderAndAnswersItsStatus()
        UI.Run(Sub()
            User.UserName = "u1"
            InitializeBrokerClientsSocket()
            Socket_Server.MyPort = IBJobTests.FreePort()
            Socket_Server.StartListen()
            Using Client As New TcpClient("127.0.0.1", Socket_Server.MyPort)
                Dim Stream = Client.GetStream()
                Dim Pending = ""
                Dim Send = Sub(Msg As String)
                               Dim Bytes = Encoding.UTF8.GetBytes(Msg & "<EOF Msg>")
                               Stream.Write(Bytes, 0, Bytes.Length)
                           End Sub
                Dim Receive = Function() As String
                                  Dim Buffer(8191) As Byte
                                  Do Until Pending.Contains("<EOF Msg>")
                                      Pending &= Encoding.UTF8.GetString(Buffer, 0, Stream.Read(Buffer, 0, Buffer.Length))
                                  Loop
                                  Dim i = Pending.IndexOf("<EOF Msg>")
                                  Dim Msg = Pending.Substring(0, i)
                                  Pending = Pending.Substring(i + 9)
                                  Return Msg
                              End Function
                Client.ReceiveTimeout = 10000

                Send("Connected|Client1")
                Assert.Equal("0,u1|Connected", Receive())
                Send("AccountSummary|BC_1,1001,USD,1000,500,500,2000")
                IBJobTests.WaitFor(Function() AccountList_ATM.Contains("BC_1"), "the client's account")
                Dim ClientId = CType(AccountList_ATM("BC_1"), Class_Account).HostID
                IBJobTests.WaitFor(Function() MainForm_ATM.TViewCliConnection.Nodes.Cast(Of TreeNode).Any(Function(N) N.Text = ClientId), "the client in the connection list")

                ' An order on the client's account goes to the client, and its status comes back.
                AtomSettings.OrderSettings.OrderLMTNeedConfirmation = False
                Dim Order As New Class_Order With {.AccountName = "BC_1", .Symbol = "US.ABC", .ExChange = "US", .OrderAction = "BUY", .OrderType = "LMT",
                    .OrderPrice = "1.5", .QtyOrder = "10", .Duration = "GTC", .OrderSubmitTime = "20240115093000000", .OrderIdAtom = "M20240115093000000"}
                OrderProcess.NewOrderList.Add(Order, Order.OrderIdAtom)
                OrderProcess.PlaceOrder(Order, "New")
                Assert.Equal("0,u1|NewOrder,BC_1,US.ABC,US,,BUY,10,LMT,1.5,GTC,20240115093000000,M20240115093000000", Receive())
                Send("NewOrderStatus|M20240115093000000,B77,Submitted")
                IBJobTests.WaitFor(Function() Order.OrderStatus = "Submitted" AndAlso Order.OrderIdBroker = "B77", "the order status")

                ' A market sell that would meet that resting buy at the bid is held back.
                Account.AllAccountOrderList_ATM.Add(Order)
                GetSecurityFromSymbol("US.ABC", True).BidPrice = 1.5
                AtomSettings.OrderSettings.OrderMKTNeedConfirmation = False
                Dim Sell As New Class_Order With {.AccountName = "BC_1", .Symbol = "US.ABC", .ExChange = "US", .OrderAction = "SELL", .OrderType = "Market",
                    .OrderPrice = "0", .QtyOrder = "10", .Duration = "DAY", .OrderSubmitTime = "20240115093100000", .OrderIdAtom = "M20240115093100000"}
                Try
                    OrderProcess.PlaceOrder(Sell, "New")
                Finally
                    Account.AllAccountOrderList_ATM.Remove(Order)
                End Try
                Assert.Equal("CrossTradeRejected", Sell.OrderStatus)
                Assert.Contains("This maybe a CrossTrade!", ProgramWindow.Boxes)

                Send("Exit|")
                IBJobTests.WaitFor(Function() Not BrokerClientList.ContainsKey(ClientId), "the client's exit")
            End Using
        End Sub)
    End Sub
End Class
