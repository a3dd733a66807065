Imports System.Net
Imports System.Net.Sockets
Imports System.Text
Imports System.Threading
Imports AccountInfoCtrl
Imports Xunit

' In the main window's collection: the stand-in's fixture sets the program's modules up, which must
' come after the main window's thread has made its forms (see ASMTests).
<Collection("Main window")>
Public Class SocketClientTests
    Implements IClassFixture(Of ASMStandIn)
    Private ReadOnly StandIn As ASMStandIn

    Public Sub New(StandIn As ASMStandIn)
        Me.StandIn = StandIn
    End Sub

    ' The README's example, against stubs/DataServer's data server: the login, then the record.
    <Fact>
    Public Sub ReadmeExampleLogsInAndGetsTheRecordItAsksFor()
        Dim Client As New SocketClient_Class With {.IpServer = "127.0.0.1", .PortServer = StandIn.DcPort}
        Dim Got As New Concurrent.BlockingCollection(Of String)
        AddHandler Client.GotMsg, Sub(Msg) Got.Add(Msg)
        AddHandler Client.ServerSocketConnected, Sub(Msg)
                                                     Client.SendMsgToServer("demo||Connect|demo/demo123:127.0.0.1_RT")
                                                     Client.SendMsgToServer("demo||ReqFD|CA.TD")
                                                 End Sub
        Client.ConnectToServer()
        Dim Answer As String = Nothing
        Assert.True(Got.TryTake(Answer, 5000))
        Assert.Equal("0,X|Connected|", Answer)
        Assert.True(Got.TryTake(Answer, 5000))
        Assert.StartsWith("0,X|FD|CA.TD,Stock,TD,", Answer)
        Client.DoExit = True
        Client.CloseSockets()
    End Sub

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
            ' A two-byte character split over two writes.
            Dim Accented = Encoding.UTF8.GetBytes("News|Café<EOF Msg>")
            Peer.Send(Accented, 0, 9, SocketFlags.None)
            Thread.Sleep(200)
            Peer.Send(Accented, 9, Accented.Length - 9, SocketFlags.None)
            Dim Msg As String = Nothing
            For Each Want In {"L1|ABC|2.5", "L1|XYZ", "News|123", "News|Café"}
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
