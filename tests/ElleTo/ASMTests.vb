Imports System.Net
Imports ElleTo
Imports Xunit

' The account server and its file share of stubs/DataServer, started on free ports for these tests.
Public Class ASMStandIn
    Implements IDisposable
    Public ReadOnly Proc As Process
    Public ReadOnly DcPort, HsPort, AsmPort As Integer
    ' The data files it answers from.
    Public ReadOnly DataDir As String

    Public Sub New()
        DcPort = FreePort() : HsPort = FreePort() : AsmPort = FreePort()
        Dim Exe = IO.Path.GetFullPath(IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "../../../../stubs/DataServer/bin/Debug/net48/DataServer.exe"))
        DataDir = IO.Path.Combine(IO.Path.GetDirectoryName(Exe), "Data")
        Proc = Process.Start(New ProcessStartInfo("mono", """" & Exe & """ " & DcPort & " " & HsPort & " " & AsmPort) With {.UseShellExecute = False})
        For i = 1 To 100
            Try
                Using c As New Sockets.TcpClient("127.0.0.1", AsmPort)
                End Using
                Exit For
            Catch ex As Sockets.SocketException
                Threading.Thread.Sleep(100)
            End Try
        Next
        WebFunctions_C.Ini_HttpHandler()
        CommWith_ASM.Url_ASM = "http://127.0.0.1:" & AsmPort & "/"
        PublicVar_C.Dir_Data_Web = "http://127.0.0.1:" & AsmPort & "/ShareFiles/Stock/AtomTraderData"
        PublicVar_C.myIp = IPAddress.Loopback
        PublicVar_C.MyIP_Public = "10.0.0.1"
    End Sub

    Private Shared Function FreePort() As Integer
        Dim Probe As New Sockets.TcpListener(IPAddress.Loopback, 0)
        Probe.Start()
        FreePort = CType(Probe.LocalEndpoint, IPEndPoint).Port
        Probe.Stop()
    End Function

    Public Sub Dispose() Implements IDisposable.Dispose
        Proc.Kill()
    End Sub
End Class

' In the main window's collection, so the main window's thread has made its forms first: under Mono
' the first thread to use WinForms takes the shared WindowsFormsSynchronizationContext control, and
' the security list download here would then keep IBJobTests' data-server connect from completing.
<Collection("Main window")>
Public Class ASMTests
    Implements IClassFixture(Of ASMStandIn)
    Private ReadOnly StandIn As ASMStandIn

    Public Sub New(StandIn As ASMStandIn)
        Me.StandIn = StandIn
    End Sub

    <Fact>
    Public Sub LogInWithAWrongPasswordGetsTheMessageTheProgramShows()
        PublicVar_C.User.UserName = "demo"
        PublicVar_C.User.PassWord = "wrong"
        Assert.Equal("Wrong PassWord!", CommWith_ASM.AuthUser())
    End Sub

    <Fact>
    Public Sub AppListPointsTheDataAndHistoryServersAtTheStandIn()
        PublicVar_C.User.UserName = "demo"
        CommWith_ASM.ReqAppList(WebFunctions_C.MyHttpClient_C)
        Assert.Equal("127.0.0.1", CommWith_Servers.DC.IP_W)
        Assert.Equal(StandIn.DcPort, CommWith_Servers.DC.Port_User_Tcp)
        Assert.Equal(StandIn.HsPort, CommWith_Servers.HS_US.Port_Http)
    End Sub

    <Fact>
    Public Sub SecurityListDownloadFillsTheCanadianList()
        PublicVar_C.DataDir_C = IO.Path.Combine(IO.Path.GetTempPath(), "ElleTo-ASMTests")
        ' With MONO_IOMAP the zip's entries go to DataDir_C/SecList, which ExtractZipOverwrite's
        ' backslash folder name does not make.
        IO.Directory.CreateDirectory(IO.Path.Combine(PublicVar_C.DataDir_C, "SecList"))
        Ini_Atom.DnLoadSecListFile("Basic")
        Assert.Equal(59.55F, PublicVar_C.SecurityList_CA("CA.TD").LastPrice)
    End Sub
End Class
