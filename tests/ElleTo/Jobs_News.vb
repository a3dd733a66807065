Imports System.Diagnostics
Imports System.IO
Imports System.Reflection
Imports System.Text.RegularExpressions
Imports System.Windows.Forms
Imports ElleTo
Imports Xunit

' News jobs through the program's own code, in the shared main window. News comes
' from the data server live (Alert_News, after the start-up's AllNews_US). The news site's pages
' (the search page, a symbol's 1-year list) come from stubs/BrokerSites, with the news items of the class's
' fixture, where My.Settings.NewsSite_SW points while a test runs.
<Collection("Main window")>
Public Class Jobs_News
    Implements IDisposable, IClassFixture(Of Jobs_News.Server), IClassFixture(Of ASMStandIn)
    Private ReadOnly UI As MainWindow
    Private ReadOnly Fixture As Server
    Private ReadOnly Site As String = ElleTo.My.MySettings.Default.NewsSite_SW
    Private ReadOnly StandIn As ASMStandIn

    Public Sub New(UI As MainWindow, Fixture As Server, StandIn As ASMStandIn)
        Me.UI = UI
        Me.Fixture = Fixture
        Me.StandIn = StandIn
        ProgramWindow.Ready(UI)
        ElleTo.My.MySettings.Default.NewsSite_SW = Fixture.Site
        ' Live news is taken once the start-up has had the whole US list.
        PublicVar_C.User.GotAllNews_US = True
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        UI.Run(Sub()
                   NoNews()
                   ElleTo.My.MySettings.Default.NewsSite_SW = Site
               End Sub)
    End Sub

    ' The program's news as the test found it: none.
    Friend Shared Sub NoNews()
        PublicVar_C.User.GotAllNews_US = False
        For Each L In {AllNewsList_CA, AllNewsList_US, AllNewsList_Important, AllSedarList_CA, AllSedarList_US, NewsSearchList}
            L.Clear()
        Next
        With Panel_News
            For Each P In {.PanelNewsCA, .PanelNewsUS, .PanelNewsImportant, .PanelNewsSedarCA, .PanelNewsSedarUS, .PanelNewsSearch}
                P.DgvNews.Rows.Clear()
            Next
            .GridNewsSymbolChg.Rows.Clear()
        End With
        NewsProcess.UnReadNewsNum_CA = 0 : NewsProcess.UnReadNewsNum_US = 0
        NewsProcess.UnReadSedarNum_CA = 0 : NewsProcess.UnReadSedarNum_US = 0
        ElleTo.My.MyProject.Forms.Frm_NewsContent.Visible = False
    End Sub

    ' A news record as the data server sends it: NewsID|Symbol|ExChange|Price|Published|Received|Title|Link|Processed.
    Private Shared Function News(Id As String, Ticker As String, Price As String, Title As String) As String
        Dim Now_ = Now.ToString("yyyy-MM-dd HH:mm:ss")
        Return String.Join("|", {Id, Ticker, Id.Substring(3, 2), Price, Now_, Now_, Title, "https://www.stockwatch.com/News/Item/Z-C!" & Id.Substring(6), "False"})
    End Function

    Private Shared Function Cell(P As Ctrl_Grid_News, Row As Integer, Col As String) As Object
        Return P.DgvNews(SharedFunctions.Get_ColumnNum(Col, P.DgvNews), Row).Value
    End Function

    Private Shared Sub SelectRow(P As Ctrl_Grid_News, Row As Integer)
        P.DgvNews.ClearSelection()
        P.DgvNews.Rows(Row).Selected = True
    End Sub

    ' The news window with its browser opened on an empty page, as the start-up leaves it. The page is
    ' set from a pool thread: the browser starts after an await, whose continuation Mono posts to the
    ' thread that first made a control, not always this one in the test run.
    Friend Shared Function NewsBrowser() As Frm_NewsContent
        NewsBrowser = ElleTo.My.MyProject.Forms.Frm_NewsContent
        Dim View = NewsBrowser.WebView2_NewsContent
        If View.CoreWebView2 IsNot Nothing Then Return NewsBrowser
        Task.Run(Sub() View.Source = New Uri("about:blank")).Wait()
        IBJobTests.WaitFor(Function() View.CoreWebView2 IsNot Nothing, "the news browser")
    End Function

    ' The key words as the start-up left them, and what puts them back (a start-up's load adds the
    ' file's key words to the list box again).
    Private Shared Function KeyWordsAsTheyAre() As Action
        Dim Keys = (NewsProcess.NewsAlertKeyWords, NewsProcess.NewsKeyWords, Panel_News.ListBoxKeyWords.Items.Cast(Of Object).ToArray())
        Return Sub()
                   NewsProcess.NewsAlertKeyWords = Keys.Item1
                   NewsProcess.NewsKeyWords = Keys.Item2
                   Panel_News.ListBoxKeyWords.Items.Clear()
                   Panel_News.ListBoxKeyWords.Items.AddRange(Keys.Item3)
               End Sub
    End Function

    ' A mouse click on a grid cell, as the user gives it.
    Friend Shared Sub ClickCell(Dgv As DataGridView, Row As Integer, Col As Integer)
        GetType(DataGridView).GetMethod("OnCellMouseClick", BindingFlags.NonPublic Or BindingFlags.Instance).
            Invoke(Dgv, {New DataGridViewCellMouseEventArgs(Col, Row, 0, 0, New MouseEventArgs(MouseButtons.Left, 1, 0, 0, 0))})
        Application.DoEvents()
    End Sub

    ' Live news from the data server goes to the CA, US and SEDAR grids, unread counted.
    <Fact>
    Public Sub LiveNewsFillsTheCaUsAndSedarGrids()
        UI.Run(Sub()
                   FromServer("Alert_News", News("SW_CA:91001", "LNA", "1.50", "Lna Mining Drills 10 m") & "^^^" &
                                             News("SW_CA:91002", "LNB", "0.80", "Interim Financial Statements - Sedar") & "^^^" &
                                             News("SW_US:91003", "LNC", "1.20", "Lnc Inc Signs Deal"))
                   With Panel_News
                       Assert.Equal({"CA.LNB", "CA.LNA"}, Symbols(.PanelNewsCA.DgvNews))
                       Assert.False(.PanelNewsCA.DgvNews.Rows(0).Visible)
                       Assert.Equal("Lna Mining Drills 10 m", Cell(.PanelNewsCA, 1, "Title"))
                       Assert.Equal("UnRead:1", .PanelNewsCA.lbl_UnRead.Text)
                       Assert.Equal({"CA.LNB"}, Symbols(.PanelNewsSedarCA.DgvNews))
                       Assert.Equal({"US.LNC"}, Symbols(.PanelNewsUS.DgvNews))
                       Assert.Equal("UnRead:1", .PanelNewsUS.lbl_UnRead.Text)
                   End With
               End Sub)
    End Sub

    ' At start-up: the news kept from the last session is loaded, the data server is asked for
    ' the CA news after the last CA id kept, and its CA list brings the ask for the US news after the
    ' last US id.
    <Fact>
    Public Sub StartUpLoadsTheKeptNewsThenAsksTheServerForTheNewsAfterIt()
        UI.Run(Sub()
                   Dim PutKeyWordsBack = KeyWordsAsTheyAre()
                   Try
                       Call Link()
                       ' The last session's news, kept by the save button.
                       FromServer("Alert_News", News("SW_CA:90001", "STA", "1.00", "Sta Corp Update") & "^^^" & News("SW_US:90002", "STB", "1.00", "Stb Corp Update"))
                       Press(Panel_News.Btn_SaveNews)
                       AllNewsList_CA.Clear() : AllNewsList_US.Clear()

                       NewsProcess.LoadLocalNewsInfoFromFile(Nothing, EventArgs.Empty)
                       Assert.Equal("Sta Corp Update", CType(AllNewsList_CA("CA.STA|SW_CA:90001"), NewsClass).NewsTitle)
                       Assert.Equal("Stb Corp Update", CType(AllNewsList_US("US.STB|SW_US:90002"), NewsClass).NewsTitle)
                       Link().WaitFor(1, "u1||LastNewsID_CA|SW_CA:90001")
                       Assert.DoesNotContain("1:u1||LastNewsID_US|SW_US:90002", Link().Got)
                       FromServer("AllNews_CA", News("SW_CA:90003", "STC", "1.00", "Stc Corp Update"))
                       Link().WaitFor(1, "u1||LastNewsID_US|SW_US:90002")
                       Assert.True(AllNewsList_CA.Contains("CA.STC|SW_CA:90003"))
                   Finally
                       PublicVar_C.User.GotAllNews_CA = False
                       PublicVar_C.User.LastNewsId_CA = "" : PublicVar_C.User.LastNewsId_US = ""
                       PutKeyWordsBack()
                   End Try
               End Sub)
    End Sub

    ' From stubs/DataServer: a news line added to the data server's news file comes live to the
    ' running program and shows in the CA news grid.
    <Fact>
    Public Sub NewsAddedToTheDataServersFileShowsInTheNewsGrid()
        UI.Run(Sub()
                   ' The class's link gives way to one to the stand-in (the next test makes its own).
                   If Fixture.Link IsNot Nothing Then Fixture.Link.Dispose() : Fixture.Link = Nothing
                   Dim NewsFile = Path.Combine(StandIn.DataDir, "News.txt"), Kept = File.ReadAllText(NewsFile)
                   Using Link As New Jobs_Data.DataLink(StandIn.DcPort)
                       Try
                           File.AppendAllText(NewsFile, News("SW_CA:93001", "CA.TD", "82.60", "Toronto-Dominion Bank opens a branch") & vbLf)
                           With Panel_News.PanelNewsCA
                               IBJobTests.WaitFor(Function() .DgvNews.Rows.Count > 0 AndAlso CStr(Cell(Panel_News.PanelNewsCA, 0, "Title")) = "Toronto-Dominion Bank opens a branch", "the news in the grid")
                           End With
                       Finally
                           File.WriteAllText(NewsFile, Kept)
                       End Try
                   End Using
               End Sub)
    End Sub

    ' A left click on a news row marks it read and asks the data server for its content, which
    ' the news window shows with the user's key words marked.
    <Fact>
    Public Sub ClickOnANewsRowMarksItReadAndShowsTheContentTheServerSends()
        UI.Run(Sub()
                   Dim Frm = NewsBrowser()
                   ' The start-up loads the key words.
                   Dim Keys = NewsProcess.NewsKeyWords
                   NewsProcess.NewsKeyWords = {"gold"}
                   Try
                       Call Link()
                       FromServer("Alert_News", News("SW_CA:92001", "RDA", "1.00", "Rda Finds Gold"))
                       With Panel_News.PanelNewsCA
                           Dim Title = SharedFunctions.Get_ColumnNum("Title", .DgvNews)
                           Assert.Equal("UnRead:1", .lbl_UnRead.Text)
                           ClickCell(.DgvNews, 0, Title)
                           Assert.Equal("UnRead:0", .lbl_UnRead.Text)
                           Assert.Equal(Drawing.Color.FromArgb(128, 0, 128), .DgvNews.Rows(0).Cells(Title).Style.ForeColor)
                       End With
                       Link().WaitFor(1, "u1||ReqNewsContent|CA^^^SW_CA^^^SW_CA:92001^^^Panel_News^^^News^^^https://www.stockwatch.com/News/Item/Z-C!92001")
                       Link().Send("NewsContent", "Panel_News^^^SW_CA^^^<html><body><p>Rda drills gold at depth.</p></body></html>")
                       Dim Shown = ""
                       IBJobTests.WaitFor(Function()
                                              Shown = Regex.Unescape(Frm.WebView2_NewsContent.CoreWebView2.ExecuteScriptAsync("document.body.innerHTML").Result)
                                              Return Shown.Contains("Rda drills")
                                          End Function, "the news content")
                       Assert.True(Frm.Visible)
                       Assert.Contains("background-color: #ffff00;"">gold</span> at depth.", Shown)
                       ' The content was given as text: a refresh keeps it shown.
                       Press(Frm.Btn_RefreshUrl)
                       Assert.Contains("Rda drills", Frm.WebView2_NewsContent.Controls(0).Text)
                   Finally
                       NewsProcess.NewsKeyWords = Keys
                   End Try
               End Sub)
    End Sub

    ' A left click on the news of a row in the mixed alert grid asks the data server for that
    ' news item's content. The symbol is not in the security list: its news made a security that
    ' had no symbol, and no row.
    <Fact>
    Public Sub ClickOnTheNewsOfAnAlertRowAsksTheServerForItsContent()
        UI.Run(Sub()
                   Call Link()
                   Dim Was = AtomSettings.ALertSettings.MixAlert_CA_News
                   AtomSettings.ALertSettings.MixAlert_CA_News = True
                   FromServer("Alert_News", News("SW_CA:99001", "AMA", "1.00", "Ama Corp Drills"))
                   AtomSettings.ALertSettings.MixAlert_CA_News = Was
                   Dim Row = Array.IndexOf(Symbols(Dgv_AlertMix), "CA.AMA")
                   ClickCell(Dgv_AlertMix, Row, SharedFunctions.Get_ColumnNum("News", Dgv_AlertMix))
                   Link().WaitFor(1, "u1||ReqNewsContent|CA^^^SW_CA^^^Z-C!99001^^^Dgv_Alert_Mix^^^News^^^https://www.stockwatch.com/News/Item/Z-C!99001")
               End Sub)
    End Sub

    ' The grid's menu marks a row read, sets and cancels it important, hides its symbol's news
    ' and marks all read.
    <Fact>
    Public Sub NewsMenuMarksReadSetsImportantHidesSymbolAndMarksAllRead()
        UI.Run(Sub()
                   FromServer("Alert_News", News("SW_US:93001", "HKA", "1.00", "Hka Corp Update") & "^^^" &
                                             News("SW_US:93002", "HKB", "1.10", "Hkb Corp Update") & "^^^" &
                                             News("SW_US:93003", "HKC", "1.20", "Hkc Corp Update"))
                   With Panel_News.PanelNewsUS
                       Assert.Equal({"US.HKC", "US.HKB", "US.HKA"}, Symbols(.DgvNews))
                       Assert.Equal("UnRead:3", .lbl_UnRead.Text)
                       SelectRow(Panel_News.PanelNewsUS, 2)
                       .ToolStripMenuItemNewsRead.PerformClick()
                       Assert.Equal("UnRead:2", .lbl_UnRead.Text)
                       ' Saved: NewsId|Symbol|ExChange|Price|Source|Published|Received|Title|Link|Read|...
                       Assert.Equal("True", File.ReadAllLines(PublicVar_C.DataDir_C & "\News\News_US.txt").Single(Function(L) L.StartsWith("SW_US:93001|")).Split("|"c)(9))

                       SelectRow(Panel_News.PanelNewsUS, 1)
                       .ToolStripMenuItemNewsImportant.PerformClick()
                       Assert.Equal({"US.HKB"}, Symbols(Panel_News.PanelNewsImportant.DgvNews))
                       SelectRow(Panel_News.PanelNewsImportant, 0)
                       Panel_News.PanelNewsImportant.ToolStripMenuItemCancelImportant.PerformClick()
                       Assert.Empty(Symbols(Panel_News.PanelNewsImportant.DgvNews))
                       Assert.False(CType(AllNewsList_US("US.HKB|SW_US:93002"), NewsClass).Important)

                       SelectRow(Panel_News.PanelNewsUS, 0)
                       .ToolStripMenuItemNewsFiltSymbol.PerformClick()
                       Assert.False(.DgvNews.Rows(0).Visible)
                       Assert.False(GetSecurityFromSymbol("US.HKC", False).NewsEnable)
                       Assert.Equal("UnRead:1", .lbl_UnRead.Text)

                       .ToolStripMenuItemAllSetRead.PerformClick()
                       Assert.Equal("UnRead:0", .lbl_UnRead.Text)
                       Assert.All(AllNewsList_US.Cast(Of NewsClass), Sub(N) Assert.True(N.Read))
                   End With
               End Sub)
    End Sub

    ' Hiding a symbol leaves the other rows' font; marking one row important paints that row
    ' alone, and a cancel from the Important grid paints back that row alone.
    <Fact>
    Public Sub HiddenAndImportantNewsChangeTheirOwnRowOnly()
        UI.Run(Sub()
                   FromServer("Alert_News", String.Join("^^^", {"HYA", "HYB", "HYC"}.Select(Function(S, i) News("SW_US:9310" & i, S, "1.00", S & " Corp Update"))))
                   With Panel_News.PanelNewsUS
                       Dim Plain = .DgvNews.Rows(0).InheritedStyle.BackColor
                       Dim RowFont = .DgvNews.Rows(1).InheritedStyle.Font
                       Dim Backs = Function() .DgvNews.Rows.Cast(Of DataGridViewRow).Select(Function(R) R.InheritedStyle.BackColor).ToArray()
                       SelectRow(Panel_News.PanelNewsUS, 0)
                       .ToolStripMenuItemNewsFiltSymbol.PerformClick()
                       Assert.Equal(RowFont, .DgvNews.Rows(1).InheritedStyle.Font)
                       SelectRow(Panel_News.PanelNewsUS, 1)
                       .ToolStripMenuItemNewsImportant.PerformClick()
                       Assert.Equal({Plain, Drawing.Color.Yellow, Plain}, Backs())
                       SelectRow(Panel_News.PanelNewsUS, 2)
                       .ToolStripMenuItemNewsImportant.PerformClick()
                       SelectRow(Panel_News.PanelNewsImportant, Symbols(Panel_News.PanelNewsImportant.DgvNews).ToList.IndexOf("US.HYB"))
                       Panel_News.PanelNewsImportant.ToolStripMenuItemCancelImportant.PerformClick()
                       Assert.Equal({Plain, Plain, Drawing.Color.Yellow}, Backs())
                   End With
               End Sub)
    End Sub

    ' At the next start: an item set important and cancelled stays out of the Important grid, and
    ' each unread item, the one kept and the one in the data server's list, counts once.
    <Fact>
    Public Sub CancelledImportantStaysCancelledAndEachUnreadCountsOnceAtTheNextStart()
        UI.Run(Sub()
                   Call Link()
                   If ChartIndex_1(0) Is Nothing Then InitializeIndexChartForm()
                   FromServer("Alert_News", News("SW_US:95001", "IMA", "1.00", "Ima Corp Update"))
                   With Panel_News
                       SelectRow(.PanelNewsUS, 0)
                       .PanelNewsUS.ToolStripMenuItemNewsImportant.PerformClick()
                       SelectRow(.PanelNewsImportant, 0)
                       .PanelNewsImportant.ToolStripMenuItemCancelImportant.PerformClick()
                       ' The next start: the news kept, then the data server's lists.
                       AllNewsList_US.Clear()
                       NewsProcess.UnReadNewsNum_US = 0
                       Dim PutKeyWordsBack = KeyWordsAsTheyAre()
                       Try
                           NewsProcess.LoadLocalNewsInfoFromFile(Nothing, EventArgs.Empty)
                           FromServer("AllNews_CA", "")
                           FromServer("AllNews_US", News("SW_US:95002", "IMB", "1.00", "Imb Corp Update"))
                           Assert.Empty(Symbols(.PanelNewsImportant.DgvNews))
                           Assert.Equal({"US.IMB", "US.IMA"}, Symbols(.PanelNewsUS.DgvNews))
                           Assert.Equal("UnRead:2", .PanelNewsUS.lbl_UnRead.Text)
                       Finally
                           NewsProcess.AllNewsLoaded = False
                           PublicVar_C.InitializeFinished = False
                           PublicVar_C.AppIsReady = False
                           MainForm_ATM.TimerAlarmChk.Enabled = False
                           MainForm_ATM.Timer_HeartBeat.Enabled = False
                           DataSocket_RT.IsFirstTimeConnect = True
                           PublicVar_C.User.GotAllNews_CA = False
                           PublicVar_C.User.LastNewsId_CA = "" : PublicVar_C.User.LastNewsId_US = ""
                           PutKeyWordsBack()
                       End Try
                   End With
               End Sub)
    End Sub

    ' "processed" on a row goes to the data server, whose notice ticks the row for every user.
    <Fact>
    Public Sub ProcessedNewsGoesToTheServerAndItsNoticeTicksTheRow()
        UI.Run(Sub()
                   Call Link()
                   FromServer("Alert_News", News("SW_CA:94001", "PRA", "1.00", "Pra Corp Update"))
                   SelectRow(Panel_News.PanelNewsCA, 0)
                   Panel_News.PanelNewsCA.TSMItem_ProcessSedarNews.PerformClick()
                   ' The editor of the security opens beside it.
                   ElleTo.My.MyProject.Forms.Frm_EditSecInfo.Close()
                   Link().WaitFor(1, "u1||NewsProcessed|CA,SW_CA:94001")
                   Link().Send("NewsProcessed_S", "CA,SW_CA:94001")
                   IBJobTests.WaitFor(Function() Equals(Cell(Panel_News.PanelNewsCA, 0, "P"), CheckState.Checked), "the processed tick")
                   Assert.True(CType(AllNewsList_CA("CA.PRA|SW_CA:94001"), NewsClass).Processed)
               End Sub)
    End Sub

    ' A key word added is saved and marks the live news whose title has it (a paid entitlement,
    ' set here); the settings' price range and key-word-only switch hide the news outside them and
    ' are saved; the key word removed is gone from the file.
    <Fact>
    Public Sub KeyWordsMarkNewsAndTheSettingsHideWhatIsOutside()
        UI.Run(Sub()
                   Dim Saved = (NewsProcess.NewsCA_PriceMax, NewsProcess.NewsAlertKeyWords, NewsProcess.NewsKeyWords)
                   PublicVar_C.User.CanNewsKeyWord = "T"
                   Try
                       With Panel_News
                           .txtKeyWords.Text = "lithium"
                           Press(.BtnAddKeyWords)
                           Assert.Contains("lithium", .ListBoxKeyWords.Items.Cast(Of String))
                           Assert.Contains("lithium", File.ReadAllText(PublicVar_C.DataDir_C & "\News\News_KeyWords.txt"))
                           ' The client reads each new item's page for key words; nothing listens at this link.
                           Dim Off = "http://127.0.0.1:" & IBJobTests.FreePort() & "/"
                           FromServer("Alert_News", String.Join("^^^", {News("SW_CA:96001", "KWA", "0.50", "Kwa Lithium Find"),
                                                                        News("SW_CA:96002", "KWB", "1.50", "Kwb Corp Update"),
                                                                        News("SW_CA:96003", "KWC", "0.60", "Kwc Corp Update")}.Select(Function(N) N.Replace("https://www.stockwatch.com/News/Item/Z-C!", Off))))
                           Assert.Equal("[lithium]Kwa Lithium Find", Cell(.PanelNewsCA, 2, "Title"))

                           Press(.BtnNewsSetting)
                           Assert.True(.GrpNewsSetting.Visible)
                           .TxtNewsCAPriceMax.Text = "1"
                           .Chk_OnlyShowNewsWithKeyWords_CA.Checked = True
                           Press(.BtnApplyNewsPrice)
                           Assert.False(.GrpNewsSetting.Visible)
                           Assert.Equal({True, False, False}, .PanelNewsCA.DgvNews.Rows.Cast(Of DataGridViewRow).Reverse().Select(Function(R) R.Visible))
                           Assert.Equal("1", File.ReadAllLines(PublicVar_C.DataDir_C & "\Setting\AtomUserSettings.txt")(10))
                           .ListBoxKeyWords.SelectedItem = "lithium"
                           Press(.BtnRemoveKeyWords)
                           Assert.DoesNotContain("lithium", .ListBoxKeyWords.Items.Cast(Of String))
                           Assert.DoesNotContain("lithium", File.ReadAllText(PublicVar_C.DataDir_C & "\News\News_KeyWords.txt"))
                       End With
                   Finally
                       PublicVar_C.User.CanNewsKeyWord = "F"
                       NewsProcess.OnlyShowNewsWithKeyWords_CA = False
                       NewsProcess.NewsCA_PriceMax = Saved.Item1
                       NewsProcess.NewsAlertKeyWords = Saved.Item2
                       NewsProcess.NewsKeyWords = Saved.Item3
                   End Try
               End Sub)
    End Sub

    ' The news search opens the news site's search page, which lists the latest items; "Get
    ' Result List" takes their symbols to the search grid, one row a symbol, "SendToWatchList" writes
    ' them to the sector chosen in the watch-list panel, and the list is cleared.
    <Fact>
    Public Sub NewsSearchListsTheSitesItemsWhoseSymbolsGoToTheChosenWatchList()
        UI.Run(Sub()
                   Dim Frm = NewsBrowser()
                   GetSecurityFromSymbol("CA.NSA", True)
                   GetSecurityFromSymbol("US.NSB", True)
                   Dim SectorFile = PublicVar_C.DataDir_C & "\Sector\SectorUser.txt"
                   File.WriteAllText(SectorFile, "Picks^^^^CA.ADA" & vbCrLf)
                   Try
                       With Panel_News
                           Press(.Btn_NewsSearch)
                           IBJobTests.WaitFor(Function() Frm.WebView2_NewsContent.Controls(0).Text.Contains("Nsb Inc Signs Deal"), "the search page")
                           Press(.BtnGetSecList)
                           Assert.Equal({"CA.NSA", "US.NSB"}, Symbols(.PanelNewsSearch.DgvNews))
                           Assert.Equal("Nsa Mining Drills 20 m", Cell(.PanelNewsSearch, 0, "Title"))
                           Assert.Equal(Fixture.Site & "/News/Item/Z-C!501", Cell(.PanelNewsSearch, 0, "Link"))
                           Jobs_Lists.PickList("SectorUser")
                           Panel_WatchList.TreeView_SectorUser.SelectedNode = Panel_WatchList.TreeView_SectorUser.Nodes(0)
                           Press(.BtnSendSymbolToWatchList)
                           Assert.Equal({"CA.NSA", "US.NSB"}, Symbols(Panel_WatchList.Dgv_Sector))
                           Assert.Equal("Picks^^^^CA.ADA|CA.NSA|US.NSB", File.ReadAllLines(SectorFile)(0))
                           Press(.BtnClearSymbolList)
                           Assert.Empty(Symbols(.PanelNewsSearch.DgvNews))
                       End With
                   Finally
                       Jobs_Lists.PutListBack()
                   End Try
               End Sub)
    End Sub

    ' A symbol-change notice from the data server is listed for the editors (a paid
    ' entitlement, set here). Its fix (a dialog on the news site's quote page) is not tested.
    <Fact>
    Public Sub SymbolChangeNoticeIsListed()
        UI.Run(Sub()
                   PublicVar_C.User.CanModifySInfo = "T"
                   Try
                       FromServer("Alert_NewsSymbolChg", String.Join("|", {"CA.OLDN", "0.55", "CA", "2024-01-02 09:30:00", "2024-01-02 09:30:05", "SW_CA", "Oldn Corp Changes Name", "https://www.stockwatch.com/News/Item/Z-C!97001", "SW_CA:97001"}))
                       With Panel_News.GridNewsSymbolChg
                           Assert.Equal(1, .Rows.Cast(Of DataGridViewRow).Count(Function(R) Not R.IsNewRow))
                           Assert.Equal("CA.OLDN", .Item(1, 0).Value)
                           Assert.Equal("Oldn Corp Changes Name", .Item(6, 0).Value)
                       End With
                   Finally
                       PublicVar_C.User.CanModifySInfo = "F"
                   End Try
               End Sub)
    End Sub

    ' A detail window shown on a symbol lists the symbol's items of the past year from the news
    ' site, another symbol its own; a row asks the data server for the item's content.
    <Fact>
    Public Sub DetailWindowListsTheSymbolsNewsOfThePastYearAndARowAsksForItsContent()
        UI.Run(Sub()
                   Call Link()
                   GetSecurityFromSymbol("CA.NSA", True)
                   GetSecurityFromSymbol("US.NSB", True)
                   Dim Detail = CtrlDetailWindow(0)
                   Dim Titles = Function() Detail.DgvRecentNewsList.Rows.Cast(Of DataGridViewRow).Select(Function(R) R.Cells(2).Value).ToArray()
                   Try
                       Jobs_Charts.TypeEnter(Detail.Cmb_Symbol, "US.NSB")
                       Assert.Equal({"Nsb Inc Signs Deal"}, Titles())
                       Jobs_Charts.TypeEnter(Detail.Cmb_Symbol, "CA.NSA")
                       Assert.Equal({"Nsa Mining Drills 20 m", "Nsa Mining Raises Funds"}, Titles())
                       ClickCell(Detail.DgvRecentNewsList, 0, 2)
                       Link().WaitFor(1, "u1||ReqNewsContent|CA^^^SW_CA^^^Z-C!501^^^" & Detail.Name & "^^^News^^^" & Fixture.Site & "/News/Item/Z-C!501")
                   Finally
                       Detail.DgvRecentNewsList.Rows.Clear()
                   End Try
               End Sub)
    End Sub

    ' One data link for the tests of the class, made by the first that needs it (on the window's
    ' thread) and closed after the last: a link closed and made again raises the old link's error
    ' on the new one.
    ' The news site of stubs/BrokerSites for the class too, with news items of its own: CA.NSA has two
    ' within the past year and one before it, US.NSB one.
    Public Class Server
        Implements IDisposable
        Friend Link As Jobs_Data.DataLink
        Friend ReadOnly Site As String
        ReadOnly Items As String, Proc As Process

        Public Sub New()
            Dim Port = IBJobTests.FreePort()
            Dim Item = Function(Symbol As String, Days As Integer, Title As String, Id As String) String.Join("|", {Symbol, Now.AddDays(Days).ToString("yyyy-MM-dd HH:mm"), "1.25", Title, Id})
            Items = Path.Combine(Path.GetTempPath(), "ElleTo-News-" & Port & ".txt")
            File.WriteAllLines(Items, {Item("CA.NSA", -2, "Nsa Mining Drills 20 m", "Z-C!501"), Item("US.NSB", -5, "Nsb Inc Signs Deal", "Z-U!502"),
                                       Item("CA.NSA", -30, "Nsa Mining Raises Funds", "Z-C!503"), Item("CA.NSA", -400, "Nsa Mining Annual Meeting", "Z-C!504")})
            Proc = BrokerSitesStandIn.Run(Port, Items)
            Site = "http://127.0.0.1:" & Port & "/www.stockwatch.com"
        End Sub

        Public Sub Dispose() Implements IDisposable.Dispose
            If Link IsNot Nothing Then Link.Dispose()
            Proc.Kill()
            File.Delete(Items)
        End Sub
    End Class

    Private Function Link() As Jobs_Data.DataLink
        If Fixture.Link Is Nothing Then Fixture.Link = New Jobs_Data.DataLink
        Return Fixture.Link
    End Function
End Class
