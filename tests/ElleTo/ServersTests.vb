Imports System.Net
Imports ElleTo
Imports Xunit

<Collection("Main window")>
Public Class ServersTests
    <Fact>
    Public Sub OrderExpiryStepsBackOverWeekendsAndBothMarketsHolidays()
        Dim Target As Date = Today.AddDays(30)
        While Target.DayOfWeek <> DayOfWeek.Monday
            Target = Target.AddDays(1)
        End While
        CalendarAndHolidays.ProcessHolidays_CA(Target.ToString("yyyy-MM-dd"), EventArgs.Empty)
        CalendarAndHolidays.ProcessHolidays_US(Target.AddDays(-3).ToString("yyyyMMdd"), EventArgs.Empty)
        ' Monday is a CA holiday, the weekend is skipped, Friday is a US holiday: Thursday.
        Assert.Equal(Target.AddDays(-4), CalendarAndHolidays.GetMaxOrderExpireDate((Target - Today).Days))
    End Sub

    <Fact>
    Public Sub HistoryRequestPostsSymbolBarSizeAndRange()
        Dim Probe As New Sockets.TcpListener(IPAddress.Loopback, 0)
        Probe.Start()
        Dim Port As Integer = CType(Probe.LocalEndpoint, IPEndPoint).Port
        Probe.Stop()
        Using Listener As New HttpListener
            Listener.Prefixes.Add("http://127.0.0.1:" & Port & "/")
            Listener.Start()
            WebFunctions_C.Ini_HttpHandler()
            PublicVar_C.User.UserName = "u1"
            DataCommWithServer_HS_Http.ReqHSTDataFromServer_Http("http://127.0.0.1:" & Port & "/", "CA.ABC", "m5", 20240102, 0, 300, 0, True)
            Dim Ctx = Listener.GetContext()
            Dim Body = New IO.StreamReader(Ctx.Request.InputStream).ReadToEnd()
            Ctx.Response.Close()
            Assert.Equal("u1||ReqHST||CA.ABC,m5,20240102,0,300,0,True", Body)
        End Using
    End Sub
End Class
