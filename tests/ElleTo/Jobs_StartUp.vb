Imports System.Diagnostics
Imports System.IO
Imports System.Net
Imports System.Windows.Forms
Imports ElleTo
Imports Xunit

' Logging in and bringing the terminal up, charts and index charts from the history server and
' the order book through the program's own code, against stubs/DataServer started on
' free ports (ASMStandIn). The whole login runs the start-up form's chain, which makes a second
' main window and the detail windows anew; the part the shared main window allows runs here: the
' account server's login and server list, the layout of the file share, and the index charts it
' names filled from the history server.
<Collection("Main window")>
Public Class Jobs_StartUp
    Implements IClassFixture(Of ASMStandIn)
    Private ReadOnly UI As MainWindow

    Public Sub New(UI As MainWindow, StandIn As ASMStandIn)
        Me.UI = UI
        ProgramWindow.Ready(UI)
    End Sub

    ' The index charts as the start-up form makes them (InitializeIndexChartForm), once.
    Private Shared Sub IndexCharts()
        If ChartIndex_1(0) Is Nothing Then InitializeIndexChartForm()
    End Sub

    Private Shared Function Filled(Chart As CandleChart, BarSize As String) As Boolean
        Return Not Chart.InUpDating AndAlso Chart.HST IsNot Nothing AndAlso Chart.HST.BarSize = BarSize AndAlso Chart.HST.Bars.Count > 0
    End Function

    <Fact>
    Public Sub LogInBringsTheLayoutOfTheFileShareAndItsIndexChartsFill()
        UI.Run(Sub()
            User.UserName = "demo" : User.PassWord = "demo123"
            Assert.Equal("UserLogIn|demo", CommWith_ASM.AuthUser())
            CommWith_ASM.ReqAppList(WebFunctions_C.MyHttpClient_C)
            Dim Reset = PublicVar_C.DataDir_C & "\Setting\WindowSettings_Reset.txt"
            File.Delete(Reset)
            DnLoadWindowsResetFile()
            IndexCharts()
            ElleTo.My.MyProject.Forms.FrmChartIndex.Show() : ElleTo.My.MyProject.Forms.FrmChartIndex.Hide()
            ' The detail windows are the shared main window's: the layout's lines for them are left
            ' out (their forms taken out of the collection the load walks, then put back in place).
            Dim Details = Enumerable.Range(0, FormsCollection.Forms.Count).Where(Function(i) CType(FormsCollection.Forms(i), Form).Name.StartsWith("FormDetailGroup_")).ToList()
            Dim Held = Details.Select(Function(i) FormsCollection.Forms(i)).ToList()
            For Each F In Held : FormsCollection.Forms.Remove(F) : Next
            Try
                LoadFormAndControlSettings(Reset, "ALL")
            Finally
                For k = 0 To Details.Count - 1 : FormsCollection.Forms.Insert(Details(k), Held(k)) : Next
            End Try
            ShowChartIndex("")
            IBJobTests.WaitFor(Function() Enumerable.Range(0, User.ChartIndexNum).All(Function(i) Filled(ChartIndex_1(i), "D")), "the index charts' bars")
            Assert.Equal({"US.SPY", "US.QQQ", "CA.TD", "CA.SHOP"}, Enumerable.Range(0, User.ChartIndexNum).Select(Function(i) ChartIndex_1(i).Symbol))
            Assert.Same(MainForm_ATM.Panel_Main, Panel_ChartIndex.Parent)
           End Sub)
    End Sub

    ' The data archive the first start takes from the file share (DnLoadAtomDataFiles) holds
    ' the sound of each alarm: news of either market, the fear-greed index, the market clock's
    ' three, pre-market and short-term volume; each is a sound the player loads (PlaySound plays it
    ' on a pool thread).
    <Fact>
    Public Sub FirstStartsArchiveHoldsTheSoundOfEachAlarm()
        Dim Dir = Path.Combine(Path.GetTempPath(), "ElleTo-Sounds-" & Process.GetCurrentProcess().Id)
        Try
            FileOperation_C.DnloadFileHttpClient(PublicVar_C.Dir_Data_Web & "/AtomTraderData.zip", Dir & ".zip")
            ExtractZipOverwrite(Dir & ".zip", Dir)
            For Each Sound In {"NewsCA", "NewsUS", "FGI_Alert", "10MinToMktOpen", "2MinToMktOpen", "10MinToMktClose", "PreMKTVol", "ShortTermVol"}
                Using Player As New Media.SoundPlayer(Dir & "\AtomTraderData\Sound\" & Sound & ".wav")
                    Player.Load()
                End Using
            Next
        Finally
            File.Delete(Dir & ".zip")
            If Directory.Exists(Dir) Then Directory.Delete(Dir, True)
        End Try
    End Sub

    ' Each bar size of the chart's menu loads that size's bars and draws them (a chart that
    ' threw while drawing stayed "in updating").
    <Fact>
    Public Sub EachBarSizeOfTheChartMenuLoadsItsBars()
        UI.Run(Sub()
            User.UserName = "demo"
            CommWith_ASM.ReqAppList(WebFunctions_C.MyHttpClient_C)
            IndexCharts()
            Dim Chart = ChartIndex_1(0)
            Chart.Symbol = "US.MSFT"
            For Each Item In {Chart.Menu_1mins, Chart.Menu_3mins, Chart.Menu_5mins, Chart.Menu_15mins, Chart.Menu_30mins, Chart.Menu_60mins, Chart.MenuDaily, Chart.MenuWeekly}
                Item.PerformClick()
                IBJobTests.WaitFor(Function() Filled(Chart, CStr(Item.Tag)), "the " & CStr(Item.Tag) & " bars")
            Next
           End Sub)
    End Sub

    ' The data server's answer to ReqL2, the book by price (five bid and five ask levels of
    ' price, shares, orders after symbol, exchange, time, levels and start), fills the Level-2
    ' control that asked for it.
    <Fact>
    Public Sub OrderBookAnswerFillsTheLevel2Control()
        UI.Run(Sub()
            Dim L2 As New Level2Control With {.Tag = "T_L2", .Symbol = "CA.L2BK"}
            Try
                ReqL2DataForL2(L2)
                FromServer("L2_P", "P,CA.L2BK,CA,10:00:00,5,0,1.49,500,3,1.48,200,1,1.47,900,2,1.46,100,1,1.45,300,4,1.51,500,2,1.52,700,5,1.53,100,1,1.54,400,2,1.55,800,3")
                Assert.Equal({"1.49", "500"}, {L2.Grid_BidByPrice.Item(1, 0).Value, L2.Grid_BidByPrice.Item(2, 0).Value})
                Assert.Equal("1.55", L2.Grid_AskByPrice.Item(1, 4).Value)
            Finally
                TryCancelL2Data("CA.L2BK", "T_L2")
                allLevel2List.Remove("T_L2")
                L2.Dispose()
            End Try
           End Sub)
    End Sub
End Class

' The update at the start (Frm_StartUp's Load), with a newer updater and program on the share: the
' program, started under Mono in an empty run folder prepared as start.sh prepares it (its config
' pointing the update site at this test's share), downloads both, checks their MD5s, unpacks the
' updater (stubs/ATMUpdater) and starts it with its folder, and ends; the updater installs ElleTo.zip.
' A second start downloads neither again and stays at its login.
Public Class Jobs_Update
    Private Shared Sub Link(Target As String, Name As String)
        Process.Start(New ProcessStartInfo("ln", "-sfn """ & Target & """ """ & Name & """") With {.UseShellExecute = False}).WaitForExit()
    End Sub

    <Fact>
    Public Sub TheStartDownloadsChecksAndStartsANewerUpdaterAndASecondStartDoesNotDownloadIt()
        Dim Here = AppDomain.CurrentDomain.BaseDirectory, Root = Path.Combine(Path.GetTempPath(), "ElleTo-Update-" & Process.GetCurrentProcess().Id)
        Dim Run = Path.Combine(Root, "run"), Prog = Path.Combine(Root, "prog"), Port = IBJobTests.FreePort()
        Dim Got As New Concurrent.ConcurrentQueue(Of String), Share As New Dictionary(Of String, Byte())
        ' The program with its config pointing the update site at the share (in place of start.sh's).
        Directory.CreateDirectory(Prog)
        For Each F In Directory.GetFiles(Here)
            File.Copy(F, Path.Combine(Prog, Path.GetFileName(F)))
        Next
        File.WriteAllText(Path.Combine(Prog, "ElleTo.exe.config"), Text.RegularExpressions.Regex.Replace(File.ReadAllText(Path.Combine(Prog, "ElleTo.exe.config")), "<configSections>.*</applicationSettings>", "", Text.RegularExpressions.RegexOptions.Singleline).Replace("<configuration>", "<configuration><configSections><sectionGroup name=""applicationSettings"" type=""System.Configuration.ApplicationSettingsGroup, System""><section name=""ElleTo.My.MySettings"" type=""System.Configuration.ClientSettingsSection, System"" /></sectionGroup></configSections>" &
            "<applicationSettings><ElleTo.My.MySettings><setting name=""UpdateSite"" serializeAs=""String""><value>http://127.0.0.1:" & Port & "</value></setting></ElleTo.My.MySettings></applicationSettings>"))
        ' The run folder as start.sh makes it: the time zone, the registry keys, the updater's "/" path.
        Directory.CreateDirectory(Path.Combine(Run, "zoneinfo"))
        Link("/usr/share/zoneinfo/America/New_York", Path.Combine(Run, "zoneinfo", "Eastern Standard Time"))
        Directory.CreateDirectory(Path.Combine(Run, "registry/LocalMachine/software/classes/msscriptcontrol.scriptcontrol"))
        File.WriteAllText(Path.Combine(Run, "registry/LocalMachine/software/classes/msscriptcontrol.scriptcontrol/values.xml"), "<values>" & vbLf & "<value name=""""" & vbLf & "type=""string"">Tablacus Script Control 64</value>" & vbLf & "</values>" & vbLf)
        Directory.CreateDirectory(Path.Combine(Environment.GetEnvironmentVariable("HOME"), ".mono/registry/CurrentUser/control panel/desktop/windowmetrics"))
        Directory.CreateDirectory(Path.Combine(Run, "C:/Stock/ATMUpdater"))
        Link("../../../C:\Stock\ATMUpdater\ATMUpdater.exe", Path.Combine(Run, "C:/Stock/ATMUpdater/ATMUpdater.exe"))
        ' The share: the updater's zip (under ATMUpdater/, as the program starts it), ElleTo's, and their list.
        For Each Name In {"ATMUpdater", "ElleTo"}
            Using Mem As New MemoryStream
                Using Zip As New Compression.ZipArchive(Mem, Compression.ZipArchiveMode.Create)
                    Dim Bytes = If(Name = "ElleTo", Text.Encoding.UTF8.GetBytes("ElleTo 1.01"), File.ReadAllBytes(Path.Combine(Here, "../../../../stubs/ATMUpdater/bin/Debug/net48/ATMUpdater.exe")))
                    Using W = Zip.CreateEntry(If(Name = "ElleTo", "ElleTo.txt", "ATMUpdater/ATMUpdater.exe")).Open()
                        W.Write(Bytes, 0, Bytes.Length)
                    End Using
                End Using
                Share("/client-download/" & Name & ".zip") = Mem.ToArray()
            End Using
        Next
        Share("/client-download/Version_ElleTo.json") = Text.Encoding.UTF8.GetBytes("{" & String.Join(",", {"ATMUpdater", "ElleTo"}.Select(Function(N) """" & N & """:{""version"":""1.01"",""url"":""http://127.0.0.1:" & Port & "/client-download/" & N & ".zip"",""md5"":""" &
            BitConverter.ToString(System.Security.Cryptography.MD5.Create().ComputeHash(Share("/client-download/" & N & ".zip"))).Replace("-", "") & """}")) & "}")
        Dim Start = Function()
                        Dim Info As New ProcessStartInfo("mono", """" & Path.Combine(Prog, "ElleTo.exe") & """") With {.UseShellExecute = False, .WorkingDirectory = Run}
                        Info.EnvironmentVariables.Remove("MONO_IOMAP")
                        Info.EnvironmentVariables("TZDIR") = Path.Combine(Run, "zoneinfo")
                        Info.EnvironmentVariables("MONO_REGISTRY_PATH") = Path.Combine(Run, "registry")
                        Return Process.Start(Info)
                    End Function
        Using Listener As New HttpListener
            Listener.Prefixes.Add("http://127.0.0.1:" & Port & "/")
            Listener.Start()
            Task.Run(Sub()
                         Try
                             Do
                                 Dim Ctx = Listener.GetContext()
                                 Got.Enqueue(Ctx.Request.Url.AbsolutePath)
                                 Ctx.Response.OutputStream.Write(Share(Ctx.Request.Url.AbsolutePath), 0, Share(Ctx.Request.Url.AbsolutePath).Length)
                                 Ctx.Response.Close()
                             Loop
                         Catch ex As Exception
                         End Try
                     End Sub)
            Dim First As Process = Start(), Second As Process = Nothing
            Try
                Assert.True(First.WaitForExit(60000), "the first start did not end")
                Assert.Equal({"Version_ElleTo.json", "ATMUpdater.zip", "ElleTo.zip"}, Got.Select(Function(P) P.Substring(17)))
                ' The updater installs ElleTo.zip (the program's files are the run folder's backslash names).
                IBJobTests.WaitFor(Function() Not Directory.GetFiles(Run).Any(Function(F) F.EndsWith("C:\Stock\ElleTo.zip")), "the updater's install")
                Assert.Contains(Directory.GetFiles(Run), Function(F) F.EndsWith("C:\Stock\ElleTo.txt"))
                Assert.Contains("ATMUpdater ran with: C:\Stock\", File.ReadAllText(Path.Combine(Run, "ATMUpdater.log")))
                Second = Start()
                IBJobTests.WaitFor(Function() Got.Count = 4, "the second start's check")
                Threading.Thread.Sleep(3000)
                Assert.Equal(4, Got.Count)
                Assert.False(Second.HasExited)
            Finally
                If Second IsNot Nothing AndAlso Not Second.HasExited Then Second.Kill()
                Listener.Stop()
                ' (rm: under the test's MONO_IOMAP the run folder's backslash names read as paths.)
                Process.Start("rm", "-rf """ & Root & """").WaitForExit()
            End Try
        End Using
    End Sub
End Class
