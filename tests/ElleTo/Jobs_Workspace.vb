Imports System.IO
Imports System.Net
Imports System.Net.Sockets
Imports System.Reflection
Imports System.Windows.Forms
Imports ElleTo
Imports Xunit

' Jobs of the workspace, settings and utilities through the program's own code, in the shared
' main window.
<Collection("Main window")>
Public Class Jobs_Workspace
    Implements IClassFixture(Of ASMStandIn)
    Private ReadOnly UI As MainWindow
    Private ReadOnly StandIn As ASMStandIn

    Public Sub New(UI As MainWindow, StandIn As ASMStandIn)
        Me.UI = UI
        Me.StandIn = StandIn
        ProgramWindow.Ready(UI)
    End Sub

    ' The data server's side of the program's data-server link is the test's listener; the link
    ' connects from a pool thread (Mono posts the connect's continuation to the thread that first
    ' made a control).
    Public Shared Function DataServerSide() As TcpListener
        Dim Listener As New TcpListener(IPAddress.Loopback, 0)
        Listener.Start()
        CommWith_Servers.DC.IP_W = "127.0.0.1"
        CommWith_Servers.DC.Port_User_Tcp = CType(Listener.LocalEndpoint, IPEndPoint).Port
        PublicVar_C.myIp = IPAddress.Loopback
        InitializeSocket_DC()
        DataSocket_RT.DoExit = False
        Task.Run(Sub() DataSocket_RT.ConnectToServer())
        Return Listener
    End Function

    Public Shared Sub CloseDataServerSide(Listener As TcpListener)
        DataSocket_RT.DoExit = True
        DataSocket_RT.CloseSockets()
        Listener.Stop()
    End Sub

    ' A chat line from the data server shows the account and the whole text (also "~").
    ' It runs on the window's thread, where the program makes its panels (made on the runner's
    ' thread, the chat panel kept a later test's socket connect from completing).
    <Fact>
    Public Sub ChatLineFromTheServerShowsAccountAndWholeText()
        UI.Run(Sub()
                   FromServer("Chat", "alice~^^~hi ~there")
                   Dim Items = ChatRoom.Panel_Chat.ListBoxChat.Items
                   Assert.Equal("alice hi ~there", Items(Items.Count - 1).ToString)
               End Sub)
    End Sub

    ' With stubs/DataServer: a line the user sends from the chat panel shows there once, as
    ' typed (the panel lists it; the data server passes it on to the other users).
    <Fact>
    Public Sub ChatLineTheUserSendsShowsOnce()
        UI.Run(Sub()
                   Using Link As New Jobs_Data.DataLink(StandIn.DcPort)
                       With ChatRoom.Panel_Chat
                           .Txt_ChatSend.Text = "hello all"
                           Press(.Btn_ChatSend)
                           Link.WaitFor(1, "u1||Chat|~~^~^~~hello all")
                           ' Time for the server's answer to come back.
                           Dim Watch = Diagnostics.Stopwatch.StartNew()
                           Do While Watch.ElapsedMilliseconds < 1500
                               Application.DoEvents()
                               Threading.Thread.Sleep(20)
                           Loop
                           Assert.Equal({PublicVar_C.User.UserName & ": hello all"}, .ListBoxChat.Items.Cast(Of Object).Select(Function(o) o.ToString).Where(Function(o) o.Contains("hello all")))
                       End With
                   End Using
               End Sub)
    End Sub

    ' The chat's pin moves the chat into its own window, shown, and back into the main window.
    <Fact>
    Public Sub ChatPinSeparatesAndMergesItsWindow()
        UI.Run(Sub()
                   Dim Own = ElleTo.My.MyProject.Forms.Frm_Chat
                   Press(ChatRoom.Panel_Chat.Btn_ChangeParentWindow)
                   Assert.Same(Own, ChatRoom.Panel_Chat.Parent)
                   Assert.True(Own.Visible)
                   Press(ChatRoom.Panel_Chat.Btn_ChangeParentWindow)
                   Assert.Same(MainForm_ATM.Panel_Main, ChatRoom.Panel_Chat.Parent)
                   Assert.False(Own.Visible)
               End Sub)
    End Sub

    ' The strategy editor on screen for the body; then no strategy is listed or kept.
    Private Shared Sub InTheStrategyEditor(Body As Action)
        Press(MainForm_ATM.Btn_Strategy)
        Try
            Body()
        Finally
            StrategyList.Clear()
            Panel_STG.Dgv_StrategyList.Rows.Clear()
            File.Delete(PublicVar_C.DataDir_C & "\Strategy\StrategyList.txt")
            Press(Panel_STG.Btn_CloseStrategy)
        End Try
    End Sub

    ' A new strategy typed into the editor and saved.
    Private Shared Sub SaveStrategy(Name As String, OpenCondition As String)
        With Panel_STG
            Press(.Btn_AddNewStrategy)
            .Txt_STG_Name.Text = Name
            .Txt_StrategyOpenCondition.Text = OpenCondition
            Press(.Btn_SaveSTG)
        End With
    End Sub

    ' A strategy made in the editor is listed and saved (encrypted), and saved again it leaves a
    ' history that runs it live; loaded back it is listed again, and a click on its row shows it in
    ' the editor.
    <Fact>
    Public Sub StrategySavedInTheEditorLoadsBackAndShowsOnClick()
        UI.Run(Sub()
                   InTheStrategyEditor(Sub()
                                           With Panel_STG
                                               SaveStrategy("UpDayWs", "C(n) > O(n)")
                                               Assert.Equal("UpDayWs", .Dgv_StrategyList.Item(1, 0).Value)
                                               Assert.DoesNotContain("C(n) > O(n)", File.ReadAllText(PublicVar_C.DataDir_C & "\Strategy\StrategyList.txt"))
                                               ' A history no chart shows runs it live, and stays live when it is saved again.
                                               Dim HST As New Class_HST With {.IsRealTime = True}
                                               HST.STG_List.Add(StrategyList("UpDayWs"))
                                               AllHSTList.Add(HST, "US.OFFWS^^^D")
                                               Try
                                                   SaveStrategy("UpDayWs", "C(n) > O(n)")
                                               Finally
                                                   AllHSTList.Remove("US.OFFWS^^^D")
                                               End Try
                                               Assert.True(HST.IsRealTime)

                                               Press(.Btn_LoadSTGList)
                                               Assert.Equal("C(n) > O(n)", StrategyList("UpDayWs").OpenConditionStr)
                                               Press(.Btn_AddNewStrategy)
                                               GetType(DataGridView).GetMethod("OnCellClick", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(.Dgv_StrategyList, {New DataGridViewCellEventArgs(1, 0)})
                                               Assert.Equal({"UpDayWs", "C(n) > O(n)"}, {.Txt_STG_Name.Text, .Txt_StrategyOpenCondition.Text})
                                           End With
                                       End Sub)
               End Sub)
    End Sub

    ' A strategy the editor refuses (an "n+" condition looks past the bar) is not listed: the
    ' next strategy's save and a load of the list leave it out; a refused edit of a saved strategy,
    ' one a chart's history runs, leaves it as it was.
    <Fact>
    Public Sub StrategyTheEditorRefusesIsNotSavedAndLoaded()
        UI.Run(Sub()
                   InTheStrategyEditor(Sub()
                                           Boxes.Clear()
                                           SaveStrategy("PeekWs", "C(n+1) > O(n)")
                                           Assert.Equal({"n+ is not valid!"}, Boxes)
                                           SaveStrategy("UpWs", "C(n) > O(n)")
                                           Dim Chart = allChartList.Cast(Of CandleChart).First(), Kept = Chart.HST
                                           Dim HST As New Class_HST
                                           HST.STG_List.Add(StrategyList("UpWs"))
                                           Chart.HST = HST
                                           Try
                                               SaveStrategy("UpWs", "C(n+1) > O(n)")
                                           Finally
                                               Chart.HST = Kept
                                           End Try
                                           Assert.Same(StrategyList("UpWs"), HST.STG_List.Single())
                                           Assert.Equal("C(n) > O(n)", StrategyList("UpWs").OpenConditionStr)
                                           Press(Panel_STG.Btn_LoadSTGList)
                                           Assert.Equal({"UpWs"}, StrategyList.Keys)
                                           Assert.Equal("C(n) > O(n)", StrategyList("UpWs").OpenConditionStr)
                                       End Sub)
               End Sub)
    End Sub

    ' A strategy added to two charts from their menus is kept in the charts' strategy file and
    ' comes back with each; removed, it leaves both.
    <Fact>
    Public Sub StrategyAddedToAChartIsSavedLoadedAndRemoved()
        UI.Run(Sub()
                   Dim Charts = allChartList.Cast(Of CandleChart).Take(2).ToArray()
                   Dim STGFile = PublicVar_C.DataDir_C & "\Setting\Setting_Chart\ChartStrategy.txt"
                   StrategyList.Add("UpDayCh", New Class_Strategy With {.STGName = "UpDayCh", .OpenConditionStr = "C(n) > O(n)"})
                   Try
                       For Each Chart In Charts
                           Chart.MenuSTG.PerformClick()
                           Chart.ListBox_STGAvailable.SelectedItem = "UpDayCh"
                           Press(Chart.Btn_AddSTGtoChart)
                       Next
                       Assert.Equal(Charts.Select(Function(C) C.Tag.ToString & "|UpDayCh|"), File.ReadAllLines(STGFile).Select(Function(L) L.Substring(0, L.IndexOf("|UpDayCh|") + 9)))
                       For Each Chart In Charts
                           Chart.ListBox_STGAdded.Items.Clear()
                           Chart.STG_List.Clear()
                       Next
                       LoadChartsSTG()
                       For Each Chart In Charts
                           Assert.Equal({"UpDayCh"}, Chart.ListBox_STGAdded.Items.Cast(Of String))
                           Assert.Same(StrategyList("UpDayCh"), Chart.STG_List.Single())
                           Chart.ListBox_STGAdded.SelectedItem = "UpDayCh"
                           Press(Chart.Btn_RemoveSTGFromChart)
                           Assert.Empty(Chart.STG_List)
                       Next
                       Assert.DoesNotContain("UpDayCh", File.ReadAllText(STGFile))
                   Finally
                       StrategyList.Remove("UpDayCh")
                       For Each Chart In Charts
                           Press(Chart.Btn_CloseStrategy)
                       Next
                   End Try
               End Sub)
    End Sub

    ' A strategy that opens on today's last bar of a chart's history pops up its alert for the
    ' chart that runs it (strategies run with the paid CanSTG_Chart, set in this call only).
    <Fact>
    Public Sub StrategyOpeningOnTodaysBarPopsUpForItsChart()
        UI.Run(Sub()
                   Dim Chart = allChartList.Cast(Of CandleChart).First()
                   Dim Symbol = Chart.Symbol, BarSize = Chart.BarSize
                   Dim STG As New Class_Strategy With {.STGName = "UpPop", .Direction = "BUY", .ScriptLanguage = "VBScript", .MaxBarNumBeforeN = 1, .OpenConditionStr = "C(n) > O(n)"}
                   Dim HST As New Class_HST With {.Symbol = "US.STGP", .ReqUser = Chart.Tag.ToString}
                   HST.STG_List.Add(STG)
                   AllHSTList.Add(HST, "US.STGP^^^D")
                   Chart.Symbol = "US.STGP" : Chart.BarSize = "D"
                   Chart.STG_List.Add(STG)
                   Chart.Chk_PopUpAlert.Checked = True
                   Dim Today = PublicVar_C.CurrentDateLong.ToString
                   Dim Bars = {"20200102", "20200103", Today}.Select(Function(D) New Class_BarData With {.StartTime = D, .Open = 10, .Close = 11, .High = 12, .Low = 8, .Volume = 300}).ToList()
                   User.CanSTG_Chart = "T"
                   Try
                       HST_Module.TransferBarListToHST(Bars, New List(Of Class_Restruct), New List(Of NewsClass), New List(Of String), GetSecurityFromSymbol("US.STGP", True), "D", "")
                       Application.DoEvents()
                       Assert.Equal("US.STGP  BUY STG:UpPop Source:" & Chart.Tag.ToString & " BarSize=D BarStartTime=" & Today, PopUps()(0))
                   Finally
                       Free()
                       AllHSTList.Remove("US.STGP^^^D")
                       Chart.STG_List.Clear()
                       Chart.Chk_PopUpAlert.Checked = False
                       Chart.Symbol = Symbol : Chart.BarSize = BarSize
                   End Try
               End Sub)
    End Sub

    ' The default layout keeps where the main window was; Restore puts it back there, and
    ' Reset All Windows moves every window to 100,100.
    <Fact>
    Public Sub DefaultLayoutRestoresTheMainWindowAndResetMovesWindows()
        UI.Run(Sub()
                   With MainForm_ATM
                       Dim Was = .Location
                       Try
                           .Location = New Drawing.Point(140, 70)
                           Press(.Btn_SaveDefaultSetting)
                           .Location = New Drawing.Point(300, 200)
                           Press(.Btn_RestoreUI)
                           Assert.Equal(New Drawing.Point(140, 70), .Location)
                           Press(.Btn_ResetAllWindows)
                           Assert.Equal(New Drawing.Point(100, 100), .Location)
                       Finally
                           .Location = Was
                           File.Delete(PublicVar_C.DataDir_C & "\Setting\WindowSettingsDefault.txt")
                       End Try
                   End With
               End Sub)
    End Sub

    ' The pin of the top list moves it into its own window and back into the main window.
    <Fact>
    Public Sub TopListPinSeparatesAndMergesItsWindow()
        UI.Run(Sub()
                   Dim Own = ElleTo.My.MyProject.Forms.FrmTopList
                   Press(MainForm_ATM.Btn_TopList)
                   Press(Panel_TopList.Btn_ChangeParentWindow_TopList)
                   Assert.Same(Own, Panel_TopList.Parent)
                   Assert.True(Own.Visible)
                   Press(Panel_TopList.Btn_ChangeParentWindow_TopList)
                   Assert.Same(MainForm_ATM.Panel_Main, Panel_TopList.Parent)
                   Assert.False(Own.Visible)
               End Sub)
    End Sub

    ' An alert sound interval of 0 seconds, which the timer refuses, leaves the interval as it
    ' was; the other settings are still saved.
    <Fact>
    Public Sub AlertSoundIntervalOfZeroIsNotTakenAndTheSettingsAreSaved()
        UI.Run(Sub()
                   Dim Saved = PublicVar_C.DataDir_C & "\Setting\AtomUserSettings.txt", Kept = PublicVar_C.User.AlertSoundInterval
                   File.Delete(Saved)
                   With MainForm_ATM
                       ' The sound box as the start sets it from the user's setting (off), so the save keeps that.
                       .Chk_AlertSound.Checked = False
                       .Txt_AlertSoundInterval.Text = "0"
                       Press(.Btn_SaveUserSettings)
                       Assert.Equal({Kept * 1000, Kept}, {.TimerAlarmChk.Interval, CSng(File.ReadAllLines(Saved)(34))})
                   End With
               End Sub)
    End Sub

    ' Row height and cell colours applied in the settings reach the grids; saved, reset and
    ' loaded back, the row height returns.
    <Fact>
    Public Sub GridRowHeightAndColoursApplySaveAndLoadBack()
        UI.Run(Sub()
                   Dim Grid = Panel_Alert.Dgv_Alert_Vol
                   With MainForm_ATM
                       Dim Back = .Lbl_CellBackColor.BackColor, Height = .Txt_GridRowHeight.Text
                       Dim InPoint = RowHeightInPoint_GridGeneral, Scaled = RowHeight_GridGeneral
                       Try
                           .Txt_GridRowHeight.Text = "31"
                           .Lbl_CellBackColor.BackColor = Drawing.Color.Navy
                           Press(.Btn_RowHeightApply)
                           Assert.Equal(Drawing.Color.Navy, Grid.RowsDefaultCellStyle.BackColor)
                           Assert.Equal(CInt(31 * MySetting.ScreenRatio), Grid.RowTemplate.Height)
                           SaveGridSettings()
                           Press(.Btn_GridSettingReset)
                           Assert.Equal(26, Grid.RowTemplate.Height)
                           LoadGridSettings()
                           Assert.Equal(CInt(31 * MySetting.ScreenRatio), Grid.RowTemplate.Height)
                       Finally
                           .Txt_GridRowHeight.Text = Height
                           .Lbl_CellBackColor.BackColor = Back
                           Press(.Btn_RowHeightApply)
                           RowHeightInPoint_GridGeneral = InPoint : RowHeight_GridGeneral = Scaled
                           File.Delete(PublicVar_C.DataDir_C & "\Setting\Setting_Grid\GridSettings.txt")
                       End Try
                   End With
               End Sub)
    End Sub

    ' A symbol added to the ticker bar gets its label with price and change and is saved;
    ' removed, its label goes.
    <Fact>
    Public Sub TickerBarShowsAnAddedSymbolAndDropsARemovedOne()
        UI.Run(Sub()
                   Dim Sec = GetSecurityFromSymbol("US.TKRA", True)
                   Sec.LastPrice = 2 : Sec.Change = 0.1
                   With MainForm_ATM
                       .txt_SymbolScrollScreen.Text = "TKRA"
                       Press(.Btn_AddScrollScreenSymbol)
                       Assert.Equal({"TKRA: 2.00  +0.100  +5.3%"}, Lbls_ScrollScreen.Select(Function(L) L.Text))
                       Assert.Same(.Panel_ScrollScreen, Lbls_ScrollScreen(0).Parent)
                       Assert.Equal({"US.TKRA"}, File.ReadAllLines(PublicVar_C.DataDir_C & "\Setting\Setting_ScrollScreen\ScrollScreenSymbols.txt"))
                       .ListBox_SymbolScrollScreen.SelectedItem = "US.TKRA"
                       Press(.Btn_RemoveScrollScreenSymbol)
                       Assert.Empty(Lbls_ScrollScreen)
                       Assert.Empty(.Panel_ScrollScreen.Controls.OfType(Of Label).Where(Function(L) L.Text.StartsWith("TKRA")))

                       ' A blank line in the saved list gets no label; the label after it still follows its quote.
                       File.WriteAllLines(PublicVar_C.DataDir_C & "\Setting\Setting_ScrollScreen\ScrollScreenSymbols.txt", {"", "US.TKRA"})
                       LoadScrollScreenSymbols()
                       Sec.LastPrice = 2.5
                       UpdateScrollScreenLabels()
                       Assert.StartsWith("TKRA: 2.50", Lbls_ScrollScreen.Single().Text)
                       For Each Symbol In {"", "US.TKRA"}
                           .ListBox_SymbolScrollScreen.SelectedItem = Symbol
                           Press(.Btn_RemoveScrollScreenSymbol)
                       Next
                   End With
               End Sub)
    End Sub

    ' The ticker bar's "+" opens its settings; a label width applied there gives one row of
    ' labels at that width, and the next start (the data server's user info) lays the row out at the
    ' width saved.
    <Fact>
    Public Sub TickerBarWidthAppliedGivesOneRowAndHoldsAtTheNextStart()
        UI.Run(Sub()
                   Dim Width = ScrollScreenLblWidth, Culture = Threading.Thread.CurrentThread.CurrentCulture, Ready = User.FrmsReady
                   Dim Row = Function() MainForm_ATM.Panel_ScrollScreen.Controls.OfType(Of Label).Where(Function(L) L.Text.StartsWith("TKW")).Select(Function(L) L.Width).ToArray()
                   GetSecurityFromSymbol("US.TKWA", True)
                   GetSecurityFromSymbol("US.TKWB", True)
                   With MainForm_ATM
                       Try
                           Press(.Btn_ScrollScreenSetting)
                           Assert.True(.Panel_ScrollScreenSetting.Visible)
                           For Each Symbol In {"TKWA", "TKWB"}
                               .txt_SymbolScrollScreen.Text = Symbol
                               Press(.Btn_AddScrollScreenSymbol)
                           Next
                           .Txt_ScrollScreenLabelLength.Text = "240"
                           Press(.Btn_ApplyScrollLabelLength)
                           Assert.False(.Panel_ScrollScreenSetting.Visible)
                           Dim Wide = CInt(240 * MySetting.ScreenRatio)
                           Assert.Equal({Wide, Wide}, Row())

                           ' The next start: the width is the program's first, the windows are made.
                           ScrollScreenLblWidth = 180
                           User.FrmsReady = True
                           Using Link As New Jobs_Data.DataLink
                               FromServer("UserInfo", "")
                               Link.WaitFor(1, "u1||ReqVolAlerts")
                           End Using
                           Assert.Equal({Wide, Wide}, Row())
                       Finally
                           Threading.Thread.CurrentThread.CurrentCulture = Culture
                           User.FrmsReady = Ready
                           .Txt_ScrollScreenLabelLength.Text = CStr(Width)
                           Press(.Btn_ApplyScrollLabelLength)
                           For Each Symbol In {"US.TKWA", "US.TKWB"}
                               .ListBox_SymbolScrollScreen.SelectedItem = Symbol
                               Press(.Btn_RemoveScrollScreenSymbol)
                           Next
                       End Try
                   End With
               End Sub)
    End Sub

    ' The local property maps of at least 1 KB make the Local branch of the Maps tree; a click
    ' on one shows it in the news window. (Run without .ci/test's MONO_IOMAP, the data folder keeps
    ' the backslashes in its names, as the run folder does.)
    <Fact>
    Public Sub LocalPropertyMapsMakeTheTreeAndAClickOpensOne()
        UI.Run(Sub()
                   Dim Dir = Path.Combine(PublicVar_C.DataDir_C & "\PropertyMap", "Yukon")
                   Directory.CreateDirectory(Dir)
                   File.WriteAllText(Path.Combine(Dir, "Claims.html"), "<html><body>Yukon claims" & New String(" "c, 1500) & "</body></html>")
                   File.WriteAllBytes(Path.Combine(Dir, "Tiny.png"), New Byte(99) {})
                   Try
                       With MainForm_ATM
                           Press(.Btn_PropertyMap)
                           Dim Yukon = .TreeViewSectorMap.Nodes(0).Nodes.Cast(Of TreeNode).Single(Function(N) N.Text = "Yukon")
                           Assert.Equal({"Claims.html"}, Yukon.Nodes.Cast(Of TreeNode).Select(Function(N) N.Text))
                           Dim Leaf = Yukon.Nodes(0)
                           Cursor.Position = .TreeViewSectorMap.PointToScreen(New Drawing.Point(Leaf.Bounds.X + 3, Leaf.Bounds.Y + 3))
                           GetType(TreeView).GetMethod("OnNodeMouseClick", BindingFlags.NonPublic Or BindingFlags.Instance).
                               Invoke(.TreeViewSectorMap, {New TreeNodeMouseClickEventArgs(Leaf, MouseButtons.Left, 1, Leaf.Bounds.X + 3, Leaf.Bounds.Y + 3)})
                       End With
                       Dim News = ElleTo.My.MyProject.Forms.Frm_NewsContent
                       IBJobTests.WaitFor(Function() News.WebView2_NewsContent.Controls(0).Text.Contains("Yukon claims"), "the map's page")
                       News.TopMost = False
                       News.Close()
                   Finally
                       Directory.Delete(Dir, True)
                   End Try
               End Sub)
    End Sub

    ' The help links hand the file share's help addresses to the browser (here a stand-in
    ' for explorer.exe that notes what it gets), where each opens a document (from stubs/DataServer's
    ' share, on the test's port); feedback goes to the data server with thanks.
    <Fact>
    Public Sub HelpLinksHandOnTheHelpAddressesAndFeedbackReachesTheServer()
        UI.Run(Sub()
                   Dim Bin = Path.Combine(PublicVar_C.AppPath, "bin")
                   Dim Opened = Path.Combine(Bin, "opened.txt")
                   Directory.CreateDirectory(Bin)
                   File.WriteAllText(Path.Combine(Bin, "explorer.exe"), "#!/bin/sh" & vbLf & "echo ""$@"" >> '" & Opened & "'" & vbLf)
                   Process.Start("chmod", "+x " & Path.Combine(Bin, "explorer.exe")).WaitForExit()
                   Dim OldPath = Environment.GetEnvironmentVariable("PATH"), OldIP = PublicVar_C.ServerIP_ASM
                   Environment.SetEnvironmentVariable("PATH", Bin & ":" & OldPath)
                   PublicVar_C.ServerIP_ASM = "127.0.0.1"
                   Try
                       Press(MainForm_ATM.Btn_Help)
                       For Each Link In {MainForm_ATM.LnkLbl_HowToInstallElleTo, MainForm_ATM.LnkLbl_HowToUseElleTo}
                           GetType(LinkLabel).GetMethod("OnLinkClicked", BindingFlags.NonPublic Or BindingFlags.Instance).
                               Invoke(Link, {New LinkLabelLinkClickedEventArgs(Link.Links(0))})
                       Next
                       IBJobTests.WaitFor(Function() File.Exists(Opened) AndAlso File.ReadAllLines(Opened).Length = 2, "the browser")
                       Assert.Equal({"http://127.0.0.1:188/ShareFiles/Help/ElleToInstallation.pdf", "http://127.0.0.1:188/ShareFiles/Help/Video/"}, File.ReadAllLines(Opened).OrderBy(Function(L) L))
                       Using Web As New WebClient
                           Assert.Equal({"%PDF", "<htm"}, File.ReadAllLines(Opened).OrderBy(Function(L) L).Select(Function(L) Text.Encoding.ASCII.GetString(Web.DownloadData(L.Replace(":188/", ":" & StandIn.AsmPort & "/")), 0, 4)))
                       End Using
                   Finally
                       Environment.SetEnvironmentVariable("PATH", OldPath)
                       PublicVar_C.ServerIP_ASM = OldIP
                       Directory.Delete(Bin, True)
                   End Try

                   Using Link As New Jobs_Data.DataLink
                       Boxes.Clear()
                       MainForm_ATM.Txt_InfoFeedBack.Text = "Charts are great"
                       Press(MainForm_ATM.Btn_SendInfoFeedBack)
                       Link.WaitFor(1, "u1||InfoFeedBack|Charts are great")
                       IBJobTests.WaitFor(Function() Boxes.Count > 0, "the thanks")
                       Assert.Equal("Thanks for your feedback!", Boxes.Single())
                       Assert.Equal("", MainForm_ATM.Txt_InfoFeedBack.Text)
                   End Using
               End Sub)
    End Sub

    ' On the Advanced tab (its button is for every user; the start shows more to masteruser01)
    ' the server messages are logged while the box is checked, and Clear empties the log.
    <Fact>
    Public Sub AdvancedTabLogsServerMessagesAndClears()
        UI.Run(Sub()
                   With MainForm_ATM
                       Press(.Btn_Advanced)
                       Assert.True(.Panel_Advanced.Visible)
                       .ListBox_RT_Rcv.Items.Clear()
                       .ChkShowMsgFromServer.Checked = True
                       Try
                           FromServer("ReqL1KeepAlive", "")
                       Finally
                           .ChkShowMsgFromServer.Checked = False
                       End Try
                       FromServer("ReqL1KeepAlive", "2")
                       Assert.Equal({"FromServer_DC: X|ReqL1KeepAlive|"}, .ListBox_RT_Rcv.Items.Cast(Of String))
                       Press(.BtnClrListBox_HST)
                       Assert.Empty(.ListBox_RT_Rcv.Items)
                   End With
               End Sub)
    End Sub

    ' The Advanced page's Test tab opens with its grid inside the tab, and its
    ' GetCurrentDayClose button takes each US security's last price as the day's close.
    <Fact>
    Public Sub AdvancedTestTabOpensAndItsButtonTakesTheDayClose()
        UI.Run(Sub()
                   Dim Sec = GetSecurityFromSymbol("US.DCLS", True)
                   Sec.LastPrice = 12.5
                   With MainForm_ATM
                       Press(.Btn_Advanced)
                       .TabControl_Advanced.SelectedTab = .TabPage_Test
                       Try
                           Assert.True(.TabPage_Test.ClientRectangle.Contains(.Dgv_L1Test.Bounds), .Dgv_L1Test.Bounds.ToString)
                           Press(.Btn_GetCurrentDayClose)
                           Assert.Equal(12.5F, Sec.Close_CurrentDay)
                           Assert.Matches("^UseTime:.+ms$", .Lbl_CurrentDayCloseUseTime.Text)
                       Finally
                           .TabControl_Advanced.SelectedIndex = 0
                           .Panel_Advanced.Visible = False
                       End Try
                   End With
               End Sub)
    End Sub
End Class
