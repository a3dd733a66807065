Imports System.IO
Imports System.Windows.Forms
Imports ElleTo
Imports Xunit

' J01 (log in and bring the terminal up), J21/J22 (charts and index charts from the history server)
' and J13 (the order book) through the program's own code, against stubs/DataServer started on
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
            CommWith_ASM.ReqAppList(Webfuncitons_C.MyHttpClient_C)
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

    ' J01: the data archive the first start takes from the file share (DnLoadAtomDataFiles) holds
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

    ' J21: each bar size of the chart's menu loads that size's bars and draws them (a chart that
    ' threw while drawing stayed "in updating").
    <Fact>
    Public Sub EachBarSizeOfTheChartMenuLoadsItsBars()
        UI.Run(Sub()
            User.UserName = "demo"
            CommWith_ASM.ReqAppList(Webfuncitons_C.MyHttpClient_C)
            IndexCharts()
            Dim Chart = ChartIndex_1(0)
            Chart.Symbol = "US.MSFT"
            For Each Item In {Chart.Menu_1mins, Chart.Menu_3mins, Chart.Menu_5mins, Chart.Menu_15mins, Chart.Menu_30mins, Chart.Menu_60mins, Chart.MenuDaily, Chart.MenuWeekly}
                Item.PerformClick()
                IBJobTests.WaitFor(Function() Filled(Chart, CStr(Item.Tag)), "the " & CStr(Item.Tag) & " bars")
            Next
           End Sub)
    End Sub

    ' J13: the data server's answer to ReqL2, the book by price (five bid and five ask levels of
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
