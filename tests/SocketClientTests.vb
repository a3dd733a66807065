Imports System.Net
Imports System.Net.Sockets
Imports System.Text
Imports System.Threading
Imports AccountInfoCtrl
Imports Xunit

Public Class SocketClientTests
    <Fact>
    Public Sub ConnectsSendsAndSplitsWhatArrivesAtTheEndMark()
        Dim Listener As New TcpListener(IPAddress.Loopback, 0)
        Listener.Start()
        Dim Client As New SocketClient_Class With {.IpServer = "127.0.0.1", .PortServer = CType(Listener.LocalEndpoint, IPEndPoint).Port}
        Dim Got As New Concurrent.BlockingCollection(Of String)
        Dim Connected As New ManualResetEventSlim
        AddHandler Client.GotMsg, Sub(Msg) Got.Add(Msg)
        AddHandler Client.ServerSocketConnected, Sub(Msg) Connected.Set()
        Client.ConnectToServer()
        Using Peer = Listener.AcceptSocket()
            Assert.True(Connected.Wait(5000))
            Client.SendMsgToServer("Login||User1")
            Dim Buffer(255) As Byte
            Dim Len = Peer.Receive(Buffer)
            Assert.Equal("Login||User1<EOF Msg>", Encoding.UTF8.GetString(Buffer, 0, Len))
            ' Two messages in one write, the third split over two writes.
            Peer.Send(Encoding.UTF8.GetBytes("L1|ABC|2.5<EOF Msg> <EOF Msg>L1|XYZ<EOF Msg>News|1"))
            Thread.Sleep(200)
            Peer.Send(Encoding.UTF8.GetBytes("23<EOF Msg>"))
            Dim Msg As String = Nothing
            For Each Want In {"L1|ABC|2.5", "L1|XYZ", "News|123"}
                Assert.True(Got.TryTake(Msg, 5000))
                Assert.Equal(Want, Msg)
            Next
            Assert.False(Got.TryTake(Msg, 300))
        End Using
        Client.DoExit = True
        Client.CloseSockets()
        Listener.Stop()
    End Sub
End Class
