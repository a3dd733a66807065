Imports System.Drawing
Imports System.IO
Imports System.Reflection
Imports System.Windows.Forms
Imports ElleTo
Imports Xunit

' Jobs of the detail window and the charts through the program's own code, in
' the shared main window. History comes from stubs/DataServer's history server (ASMStandIn, on free
' ports); what goes to the data server is read by Jobs_Data's DataLink.
<Collection("Main window")>
Public Class Jobs_Charts
    Implements IClassFixture(Of ASMStandIn)
    Private ReadOnly UI As MainWindow
    Private ReadOnly StandIn As ASMStandIn

    Public Sub New(UI As MainWindow, StandIn As ASMStandIn)
        Me.UI = UI
        Me.StandIn = StandIn
        ProgramWindow.Ready(UI)
    End Sub

    Private Shared ReadOnly Property Forms As ElleTo.My.MyProject.MyForms
        Get
            Return ElleTo.My.MyProject.Forms
        End Get
    End Property

    ' --- how the user's hand reaches a control ---
    Private Shared Sub Raise(Ctrl As Object, Method As String, Args As Object)
        Ctrl.GetType().GetMethod(Method, BindingFlags.NonPublic Or BindingFlags.Instance, Nothing, {Args.GetType()}, Nothing).Invoke(Ctrl, {Args})
        Application.DoEvents()
    End Sub

    Friend Shared Sub TypeEnter(Box As Object, Text As String)
        Box.Text = Text
        Raise(Box, "OnKeyPress", New KeyPressEventArgs(ChrW(13)))
    End Sub

    Private Shared Sub MouseClick(Ctrl As Control, Button As MouseButtons)
        Raise(Ctrl, "OnMouseClick", New MouseEventArgs(Button, 1, 5, 5, 0))
    End Sub

    ' The history server of the stand-in for both markets, for the body only.
    Private Sub WithHistory(Body As Action)
        Dim Old = {HS_US.IP_W, HS_CA.IP_W}, OldPorts = {HS_US.Port_Http, HS_CA.Port_Http}
        HS_US.IP_W = "127.0.0.1" : HS_CA.IP_W = "127.0.0.1"
        HS_US.Port_Http = StandIn.HsPort : HS_CA.Port_Http = StandIn.HsPort
        WebFunctions_C.Ini_HttpHandler()
        Try
            Body()
        Finally
            HS_US.IP_W = Old(0) : HS_CA.IP_W = Old(1)
            HS_US.Port_Http = OldPorts(0) : HS_CA.Port_Http = OldPorts(1)
        End Try
    End Sub

    Private Shared Sub HistoryIn(Chart As CandleChart)
        IBJobTests.WaitFor(Function() Chart.DataReady AndAlso Chart.HST IsNot Nothing AndAlso Chart.HST.Bars.Count > 0, "the history of " & Chart.Symbol)
    End Sub

    ' The study chart in the main window, where the saved layout puts it (LoadFormAndControlSettings),
    ' with the daily bars of a symbol typed into it.
    Private Shared Function StudyChart(Symbol As String) As CandleChart
        With CtrlChartStudy
            .SeparateWindow = False
            .Parent = MainForm_ATM.Panel_Main
            .Dock = DockStyle.Fill
            .BringToFront()
        End With
        Application.DoEvents()
        StudyChart = CandleChartStudy
        StudyChart.BarSize = "D"
        TypeEnter(StudyChart.txtSymbol, Symbol)
        HistoryIn(StudyChart)
    End Function

    Private Shared Function Listed(Symbol As String, Name As String) As SecurityClass
        Dim S = GetSecurityFromSymbol(Symbol, True)
        S.CompanyName = Name
        Return S
    End Function

    ' ===== Detail window =====

    ' A left click on the company name hands the website to the desktop's browser opener
    ' (xdg-open, here a script of the test that writes down what it got); the management link shows
    ' the company's team in the news content window.
    <Fact>
    Public Sub CompanyNameHandsTheWebsiteToTheBrowserAndManagementShowsTheTeam()
        UI.Run(Sub()
                   Dim Bin = Path.Combine(PublicVar_C.AppPath, "bin")
                   Directory.CreateDirectory(Bin)
                   Dim Handed = Path.Combine(Bin, "handed.txt")
                   File.WriteAllText(Path.Combine(Bin, "xdg-open"), "#!/bin/sh" & vbLf & "echo ""$@"" > '" & Handed & "'" & vbLf)
                   Process.Start("chmod", "+x " & Path.Combine(Bin, "xdg-open")).WaitForExit()
                   Dim OldPath = Environment.GetEnvironmentVariable("PATH")
                   Environment.SetEnvironmentVariable("PATH", Bin & ":" & OldPath)
                   Dim Sec = Listed("CA.WEBA", "Weba Mines")
                   Sec.CompanyWebSite = "http://127.0.0.1:9/weba"
                   Sec.KeyManagementList = "Jane Roe^ Chief Executive"
                   Dim Detail = CtrlDetailWindow(0)
                   Try
                       TypeEnter(Detail.Cmb_Symbol, "CA.WEBA")
                       Assert.Same(Sec, Detail.MySecurity)
                       MouseClick(Detail.Lbl_CompanyName, MouseButtons.Left)
                       IBJobTests.WaitFor(Function() File.Exists(Handed), "the browser opener")
                       Assert.Equal("http://127.0.0.1:9/weba", File.ReadAllText(Handed).Trim)

                       Raise(Detail.LblLink_Management, "OnLinkClicked", New LinkLabelLinkClickedEventArgs(Nothing))
                       Assert.Equal("CA.WEBA - Management Team", Forms.Frm_NewsContent.Text)
                       IBJobTests.WaitFor(Function() Forms.Frm_NewsContent.WebView2_NewsContent.Controls(0).Text.Contains("Jane Roe, Chief Executive"), "the team")
                   Finally
                       Environment.SetEnvironmentVariable("PATH", OldPath)
                       Directory.Delete(Bin, True)
                       Forms.Frm_NewsContent.Close()
                   End Try
               End Sub)
    End Sub

    ' A row picked in a list, then the alert panel's loop button: each tick of the 10 s timer
    ' shows the next row in detail window 1, passing over a symbol whose loop box is off, and wraps
    ' at the end; the button stops it.
    <Fact>
    Public Sub LoopShowStepsThroughTheListInTheDetailWindow()
        UI.Run(Sub()
                   For Each S In {"CA.LPA", "CA.LPB", "CA.LPC"}
                       Listed(S, S)
                   Next
                   GetSecurityFromSymbol("CA.LPB", False).LoopDetailShow = False
                   Dim Chosen = CurrentDgv_LoopShow, Col = LoopShowListSymbolCol
                   Try
                       FromServer("InsiderTopFilers", "0^^1^^CA.LPA^^900|0^^1^^CA.LPB^^500|0^^1^^CA.LPC^^300")
                       Raise(Ctrl_InsiderBuy_CA.DgvInsider, "OnCellMouseClick", New DataGridViewCellMouseEventArgs(0, 0, 5, 5, New MouseEventArgs(MouseButtons.Left, 1, 5, 5, 0)))
                       Press(Panel_Alert.Btn_LoopShow)
                       Assert.Equal("||", Panel_Alert.Btn_LoopShow.Text)
                       Assert.True(Panel_Alert.Timer_LoopShow.Enabled)
                       Raise(Panel_Alert.Timer_LoopShow, "OnTick", EventArgs.Empty)
                       Assert.Equal("CA.LPC", CtrlDetailWindow(0).MySymbol)
                       Raise(Panel_Alert.Timer_LoopShow, "OnTick", EventArgs.Empty)
                       Assert.Equal("CA.LPA", CtrlDetailWindow(0).MySymbol)
                       Press(Panel_Alert.Btn_LoopShow)
                       Assert.False(Panel_Alert.Timer_LoopShow.Enabled)
                   Finally
                       Panel_Alert.Timer_LoopShow.Enabled = False
                       Panel_Alert.Btn_LoopShow.Text = ">>"
                       CurrentDgv_LoopShow = Chosen : LoopShowListSymbolCol = Col
                       GetSecurityFromSymbol("CA.LPB", False).LoopDetailShow = True
                   End Try
               End Sub)
    End Sub

    ' The detail window goes into its own window and back into the main window, switches
    ' layout B (news tabs beside the chart) and back to A, and hides and shows its account panel.
    <Fact>
    Public Sub DetailWindowSeparatesMergesSwitchesLayoutAndHidesTheAccountPanel()
        UI.Run(Sub()
                   Dim Detail = CtrlDetailWindow(0)
                   Press(Detail.Btn_SeperateMerge)
                   Assert.Same(FormDetailGroup(0), Detail.Parent)
                   Assert.True(FormDetailGroup(0).Visible)
                   Press(Detail.Btn_SeperateMerge)
                   Assert.Same(MainForm_ATM.Panel_Main, Detail.Parent)
                   Assert.False(FormDetailGroup(0).Visible)

                   Dim Style = Detail.LayOutStyle
                   Detail.LayOutStyle = "A"
                   Press(Detail.Btn_Layout)
                   Assert.Same(Detail.SplitContainer_ChartAndL2.Panel2, Detail.TabNewsAndOthers.Parent)
                   Assert.True(Detail.SplitContainer_ChartAndNews.Panel2Collapsed)
                   Press(Detail.Btn_Layout)
                   Assert.Same(Detail.SplitContainer_ChartAndNews.Panel2, Detail.TabNewsAndOthers.Parent)
                   Assert.False(Detail.SplitContainer_ChartAndNews.Panel2Collapsed)
                   Detail.LayOutStyle = Style

                   Dim Collapsed = Detail.SplitContainer_Trades_Account.Panel2Collapsed
                   Press(Detail.BtnShowAccount)
                   Assert.NotEqual(Collapsed, Detail.SplitContainer_Trades_Account.Panel2Collapsed)
                   Press(Detail.BtnShowAccount)
                   Assert.Equal(Collapsed, Detail.SplitContainer_Trades_Account.Panel2Collapsed)
               End Sub)
    End Sub

    ' The property grid's menu adds a mining property, kept in the data folder and read back
    ' at the next start (the grid is filled on a symbol with CanShowAccount, set here only); a click
    ' lists its area players; Edit loads the record into the boxes and its Save replaces it; Delete
    ' takes it out of the grid, the security's list and the file.
    <Fact>
    Public Sub MiningPropertyShowsItsAreaPlayersIsEditedAndDeleted()
        UI.Run(Sub()
                   Listed("CA.MINA", "Mina Gold")
                   Listed("CA.MINB", "Minb Metals")
                   Listed("CA.MINC", "Minc Mining")
                   Dim Detail = CtrlDetailWindow(0)
                   Dim Menu = Function(Text As String) Detail.GridProperties.ContextMenuStrip.Items.Cast(Of ToolStripItem).Single(Function(I) I.Text = Text)
                   Dim Kept = PublicVar_C.DataDir_C & "\PropertyMap\PropertyList.json"
                   TypeEnter(Detail.Cmb_Symbol, "CA.MINA")
                   Try
                       Menu("Add New").PerformClick()
                       ' Its Save button lies where the user sees it, in its group and on the Edit page.
                       Dim Save = Detail.btnPropertySave, Group = Save.Parent
                       Assert.True(Group.ClientRectangle.Contains(Save.Bounds))
                       Assert.True(Group.Parent.ClientRectangle.Contains(New Rectangle(Group.Left + Save.Left, Group.Top + Save.Top, Save.Width, Save.Height)))
                       Detail.txtPropertyName.Text = "Gold Hill"
                       Detail.txtAreaPlayer.Text = "CA.MINB/North Ridge/10km north"
                       Press(Detail.btnPropertySave)
                       allPropertyList.Remove("CA.MINA:GOLD HILL")
                       GetSecurityFromSymbol("CA.MINA", False).PropertyList.Clear()
                       loadLocalInfo()
                       User.CanShowAccount = "T"
                       TypeEnter(Detail.Cmb_Symbol, "CA.MINA")
                       Detail.GridProperties.Rows(0).Selected = True
                       Raise(Detail.GridProperties, "OnCellClick", New DataGridViewCellEventArgs(0, 0))
                       Assert.Equal({"CA.MINB", "NORTH RIDGE"}, {Detail.GridAreaPlay.Rows(0).Cells(0).Value, Detail.GridAreaPlay.Rows(0).Cells(2).Value})

                       Menu("Edit").PerformClick()
                       Assert.Equal("CA.MINB/North Ridge/10km north", Detail.txtAreaPlayer.Text)
                       Detail.txtAreaPlayer.Text = "CA.MINC/South Pit/5km south"
                       Press(Detail.btnPropertySave)
                       Assert.Single(GetSecurityFromSymbol("CA.MINA", False).PropertyList)
                       Detail.GridProperties.Rows(0).Selected = True
                       Raise(Detail.GridProperties, "OnCellClick", New DataGridViewCellEventArgs(0, 0))
                       Assert.Equal("CA.MINC", Detail.GridAreaPlay.Rows(0).Cells(0).Value)

                       Detail.GridProperties.Rows(0).Selected = True
                       Menu("Delete").PerformClick()
                       Assert.Empty(GetSecurityFromSymbol("CA.MINA", False).PropertyList)
                       Assert.False(allPropertyList.Contains("CA.MINA:GOLD HILL"))
                       Assert.Equal(0, Detail.GridProperties.Rows.Cast(Of DataGridViewRow).Count(Function(R) Not R.IsNewRow))
                       Assert.DoesNotContain("GOLD HILL", File.ReadAllText(Kept))
                   Finally
                       User.CanShowAccount = "F"
                       If allPropertyList.Contains("CA.MINA:GOLD HILL") Then allPropertyList.Remove("CA.MINA:GOLD HILL")
                       File.Delete(Kept)
                   End Try
               End Sub)
    End Sub

    ' The detail window's Edit opens the security's record; Save keeps the user's notes in
    ' the local file and sends the record to the data server; the system admin's Delete removes the
    ' symbol there and from the list. Modifying is an entitlement (CanModifySInfo), set here only.
    <Fact>
    Public Sub EditSecurityInfoSavesToTheServerAndDeleteRemovesTheSymbol()
        UI.Run(Sub()
                   Dim Sec = Listed("CA.EDTA", "Edta Corp")
                   Sec.Got_FDDetail_Info = True
                   Dim Detail = CtrlDetailWindow(0)
                   User.CanModifySInfo = "T"
                   Try
                       Using Link As New Jobs_Data.DataLink
                           User.UserName = "sysadmin01"
                           TypeEnter(Detail.Cmb_Symbol, "CA.EDTA")
                           Press(Detail.btnEdit)
                           With Forms.Frm_EditSecInfo
                               Assert.True(.Visible)
                               Assert.Equal("CA.EDTA", .Txt_Symbol.Text)
                               ' A completed date with dots is refused before anything, the rename too, and the form stays.
                               .Txt_NewSymbol.Text = "CA.EDTB" : .Txt_DDCompletedDate.Text = "2024.01.15"
                               Press(.Btn_Save)
                               Assert.True(.Visible)
                               Assert.Equal("CA.EDTA", Sec.Symbol)
                               .Txt_NewSymbol.Text = "" : .Txt_DDCompletedDate.Text = ""
                               .TxtUserNotes.Text = "watch, closely"
                               .TxtServerNotes.Text = "drill results"
                               Press(.Btn_Save)
                               Assert.False(.Visible)
                           End With
                           Dim Local = File.ReadAllText(PublicVar_C.DataDir_C & "\CASecurityInfo.txt")
                           Assert.Contains("CA.EDTA|True|", Local)
                           Assert.Contains("watch^ closely", Local)
                           IBJobTests.WaitFor(Function() Link.Got.Any(Function(M) M.StartsWith("1:sysadmin01||UpdateSecInfo|CA.EDTA,") AndAlso M.Contains(",drill results,")), "the record at the server")

                           Press(Detail.btnEdit)
                           Assert.True(Forms.Frm_EditSecInfo.BtnDeleteSymbol.Visible And Forms.Frm_EditSecInfo.BtnDeleteSymbol.Enabled)
                           Press(Forms.Frm_EditSecInfo.BtnDeleteSymbol)
                           Link.WaitFor(1, "sysadmin01||DeleteSec|CA.EDTA,Delete")
                           Assert.False(SecurityList_CA.ContainsKey("CA.EDTA"))
                       End Using
                   Finally
                       User.CanModifySInfo = "F"
                       Forms.Frm_EditSecInfo.Hide()
                   End Try
               End Sub)
    End Sub

    ' ===== Charts =====

    ' A symbol typed into a chart and Enter brings its daily bars from the history server; the
    ' 5-minute menu brings minute bars; a live trade on the next day adds a bar at its price.
    <Fact>
    Public Sub ChartLoadsHistoryForATypedSymbolAndALiveTradeAddsABar()
        UI.Run(Sub()
                   WithHistory(Sub()
                                   Dim Chart = StudyChart("CA.TD")
                                   Assert.Equal("CA.TD", Chart.HST.Symbol)
                                   Dim Last = Chart.HST.Bars.Last()
                                   Assert.Equal(59.55F, CSng(Last.Close))

                                   Chart.Menu_5mins.PerformClick()
                                   HistoryIn(Chart)
                                   Assert.Equal("m5", Chart.HST.BarSize)
                                   Assert.Contains(" ", CStr(Chart.HST.Bars.Last().EndTime))

                                   Chart.MenuDaily.PerformClick()
                                   HistoryIn(Chart)
                                   Dim Count = Chart.HST.Bars.Count
                                   Dim NextDay = Date.ParseExact(CStr(Last.EndTime).Substring(0, 8), "yyyyMMdd", Nothing).AddDays(1).ToString("yyyy-MM-dd")
                                   FromServer("L1", L1Line("CA.TD", 61.25).Replace(",09:31:00,", "," & NextDay & " 09:31:00,"))
                                   Assert.Equal(Count + 1, Chart.HST.Bars.Count)
                                   Assert.Equal(61.25F, CSng(Chart.HST.Bars.Last().Close))
                               End Sub)
               End Sub)
    End Sub

    ' From stubs/DataServer: in 1-minute bars, the quotes the data server streams make the
    ' live bar, which starts at the program's clock (Eastern time).
    <Fact>
    Public Sub LiveMinuteBarFromTheDataServerCarriesTheProgramsClock()
        UI.Run(Sub()
                   WithHistory(Sub()
                                   Using Link As New Jobs_Data.DataLink(StandIn.DcPort)
                                       Dim Before = CandleChartStudy.Symbol
                                       Dim Chart = StudyChart("US.PNY")
                                       Chart.Menu_1mins.PerformClick()
                                       HistoryIn(Chart)
                                       Dim Clock = TimeZoneInfo.ConvertTimeFromUtc(Date.UtcNow, TimeZoneInfo.FindSystemTimeZoneById("America/New_York"))
                                       IBJobTests.WaitFor(Function() CStr(Chart.HST.Bars.Last().StartTime) > Clock.AddDays(-1).ToString("yyyyMMdd 23:59"), "the live bar")
                                       Assert.Contains(CStr(Chart.HST.Bars.Last().StartTime), {Clock.ToString("yyyyMMdd HH:mm"), Clock.AddMinutes(1).ToString("yyyyMMdd HH:mm")})
                                       If Before <> "" Then StudyChart(Before)
                                   End Using
                               End Sub)
               End Sub)
    End Sub

    ' The main window's "Indexs" link shows the index charts; a bar size picked there reloads
    ' every index chart in it; the layout button puts them in two columns and back in one.
    <Fact>
    Public Sub IndexChartsShowReloadInABarSizeAndChangeLayout()
        UI.Run(Sub()
                   WithHistory(Sub()
                                   ' The start-up form makes them before the program is initialised.
                                   If ChartIndex_1(0) Is Nothing Then InitializeIndexChartForm()
                                   Raise(MainForm_ATM.LinkLbl_IndexCharts, "OnLinkClicked", New LinkLabelLinkClickedEventArgs(Nothing))
                                   Assert.Same(MainForm_ATM.Panel_Main, Panel_ChartIndex.Parent)
                                   Assert.True(Panel_ChartIndex.Visible)
                                   ' The symbols the saved layout gives.
                                   ChartIndex_1(0).Symbol = "CA.TD"
                                   ChartIndex_1(1).Symbol = "CA.SHOP"
                                   Dim Loaded = FrmChartListLoaded
                                   FrmChartListLoaded = True
                                   Try
                                       Panel_ChartIndex.CmbBarSize.SelectedItem = "W"
                                       HistoryIn(ChartIndex_1(0))
                                       HistoryIn(ChartIndex_1(1))
                                       Assert.Equal("W", ChartIndex_1(0).HST.BarSize)
                                       Assert.Equal("CA.SHOP", ChartIndex_1(1).HST.Symbol)
                                   Finally
                                       FrmChartListLoaded = Loaded
                                   End Try

                                   Dim Layout = User.ChartIndexLayout
                                   Press(Panel_ChartIndex.Btn_LayOut)
                                   Assert.Equal(ChartIndex_1(0).Top, ChartIndex_1(1).Top)
                                   Assert.True(ChartIndex_1(1).Left > 0)
                                   Press(Panel_ChartIndex.Btn_LayOut)
                                   Assert.Equal(Layout, User.ChartIndexLayout)
                                   Assert.True(ChartIndex_1(1).Top > ChartIndex_1(0).Top)

                                   ' One index chart in two columns takes the whole height.
                                   Dim Num = User.ChartIndexNum
                                   User.ChartIndexNum = 1
                                   Try
                                       Press(Panel_ChartIndex.Btn_LayOut)
                                       Assert.InRange(ChartIndex_1(0).Bottom, Panel_ChartIndex.ClientSize.Height - 1, Panel_ChartIndex.ClientSize.Height)
                                   Finally
                                       User.ChartIndexNum = Num
                                       Press(Panel_ChartIndex.Btn_LayOut)
                                   End Try
                               End Sub)
               End Sub)
    End Sub

    ' "Show in ChartMulti" of a list shows its symbols in the multi-chart grid, each with its
    ' history; the next page button is off while the list fits one page; a one-symbol list too.
    <Fact>
    Public Sub ListShownInChartMultiChartsItsSymbols()
        UI.Run(Sub()
                   WithHistory(Sub()
                                   If ChartMulti(0) Is Nothing Then InitializeMultiChart()
                                   Raise(MainForm_ATM.LinkLbl_MultiChart, "OnLinkClicked", New LinkLabelLinkClickedEventArgs(Nothing))
                                   Assert.Same(MainForm_ATM.Panel_Main, Panel_ChartMulti.Parent)
                                   Dim Loaded = FrmChartListLoaded
                                   FrmChartListLoaded = True
                                   Try
                                       FromServer("InsiderTopFilers", "1^^1^^CA.ABX^^-900|1^^1^^CA.NXE^^-500")
                                       Ctrl_InsiderSell_CA.Menu_ChartMulti.PerformClick()
                                       Assert.Equal("InsiderSell_CA", Panel_ChartMulti.CmbChartMulti.Text)
                                       HistoryIn(ChartMulti(0))
                                       HistoryIn(ChartMulti(1))
                                       Assert.Equal({"CA.ABX", "CA.NXE", ""}, {ChartMulti(0).Symbol, ChartMulti(1).Symbol, ChartMulti(2).Symbol})
                                       Assert.False(Panel_ChartMulti.btnNextPage.Enabled)
                                       ' A list of one symbol is charted as well.
                                       FromServer("InsiderTopFilers", "1^^1^^CA.GGG^^-100")
                                       Ctrl_InsiderSell_CA.Menu_ChartMulti.PerformClick()
                                       HistoryIn(ChartMulti(0))
                                       Assert.Equal({"CA.GGG", ""}, {ChartMulti(0).Symbol, ChartMulti(1).Symbol})
                                   Finally
                                       FrmChartListLoaded = Loaded
                                       Panel_ChartMulti.Timer_UpdateListCharts.Enabled = False
                                   End Try
                               End Sub)
               End Sub)
    End Sub

    ' The "Big" study chart: its link stays hidden for a plain user (it is shown only for the
    ' master user); the chart goes into its own window, the link brings that window forward, and
    ' it docks back into the main window.
    <Fact>
    Public Sub StudyChartLinkHiddenForAPlainUserAndTheChartSeparatesAndDocks()
        UI.Run(Sub()
                   Assert.False(MainForm_ATM.LinkLbl_AdvancedChart.Visible)
                   Press(CtrlChartStudy.BtnChangeParentWindow_ChartMulti)
                   Assert.Same(Forms.FrmChartStudy, CtrlChartStudy.Parent)
                   Assert.True(Forms.FrmChartStudy.Visible)
                   Raise(MainForm_ATM.LinkLbl_AdvancedChart, "OnLinkClicked", New LinkLabelLinkClickedEventArgs(Nothing))
                   Assert.True(Forms.FrmChartStudy.Visible)
                   Press(CtrlChartStudy.BtnChangeParentWindow_ChartMulti)
                   Assert.Same(MainForm_ATM.Panel_Main, CtrlChartStudy.Parent)
                   Assert.False(Forms.FrmChartStudy.Visible)
                   Assert.Same(CandleChartStudy, allChartList("Chart_Study"))
               End Sub)
    End Sub

    ' The mouse resting on a symbol cell of a list opens the thumbnail chart of that symbol
    ' with its daily bars.
    <Fact>
    Public Sub HoverOnASymbolCellShowsItsThumbnailChart()
        UI.Run(Sub()
                   WithHistory(Sub()
                                   Dim Ready = {User.FrmsReady, AppIsReady}
                                   User.FrmsReady = True : AppIsReady = True
                                   Try
                                       FromServer("InsiderTopFilers", "6^^1^^US.AAPL^^700")
                                       Dim Dgv = Ctrl_InsiderBuy_US.DgvInsider
                                       Dim Col = Get_ColumnNum("Symbol", Dgv)
                                       MouseEnterCell = False
                                       Raise(Dgv, "OnCellMouseMove", New DataGridViewCellMouseEventArgs(Col, 0, 5, 5, New MouseEventArgs(MouseButtons.None, 0, 5, 5, 0)))
                                       IBJobTests.WaitFor(Function() Forms.Frm_Chart_Abr.Visible, "the thumbnail")
                                       Assert.Equal("US.AAPL", Forms.Frm_Chart_Abr.Chart_Abr.Symbol)
                                       HistoryIn(Forms.Frm_Chart_Abr.Chart_Abr)
                                       Assert.Equal("D", Forms.Frm_Chart_Abr.Chart_Abr.HST.BarSize)
                                   Finally
                                       User.FrmsReady = Ready(0) : AppIsReady = Ready(1)
                                       MouseEnterCell = False
                                       Forms.Frm_Chart_Abr.Timer_DelayToShowChartAbr.Enabled = False
                                       Forms.Frm_Chart_Abr.Visible = False
                                   End Try
                               End Sub)
               End Sub)
    End Sub

    ' From a chart: the trade button opens the new-order window on its symbol, a click on the
    ' price pane puts that price in the order, "Add to WatchList" offers the symbol to the watch
    ' list panel, and a click on a news mark asks for the news.
    <Fact>
    Public Sub ChartTradeButtonPriceClickAddToWatchListAndNewsMark()
        UI.Run(Sub()
                   WithHistory(Sub()
                                   Dim Chart = StudyChart("CA.SHOP")
                                   Try
                                       Press(Chart.Btn_TradeChart)
                                       Assert.True(Forms.Frm_NewOrder.Visible)
                                       Assert.Equal("CA.SHOP", Forms.Frm_NewOrder.TxtSymbol_NewOrder.Text)
                                       Raise(Chart.PicPrice, "OnMouseDown", New MouseEventArgs(MouseButtons.Left, 1, 20, Chart.PicPrice.Height \ 2, 0))
                                       Raise(Chart.PicPrice, "OnMouseUp", New MouseEventArgs(MouseButtons.Left, 1, 20, Chart.PicPrice.Height \ 2, 0))
                                       Dim Price = CSng(Forms.Frm_NewOrder.Txt_OrderPrice.Text)
                                       Assert.InRange(Price, Chart.HST.Bars.Min(Function(B) CSng(B.Low)) - 5, Chart.HST.Bars.Max(Function(B) CSng(B.High)) + 5)
                                       Assert.Equal(FormatPrice(Chart.MousePositionPrice.ToString), Forms.Frm_NewOrder.Txt_OrderPrice.Text)

                                       Chart.TSMenu_AddToWatchList.PerformClick()
                                       With Panel_WatchList
                                           Assert.Equal("CA.SHOP", .Symbol_AddToWatchList)
                                           Assert.True(.Btn_AddToWatchList_OK.Visible)
                                           Assert.Equal("WatchList", .Cmb_WatchListSector.Text)
                                           Press(.Btn_AddToWatchList_Cancel)
                                       End With

                                       ' A left click on a bar's news mark (the top row of the price pane) asks
                                       ' the data server for that news.
                                       Forms.Frm_NewsContent.Show() : Forms.Frm_NewsContent.Hide()
                                       Using Link As New Jobs_Data.DataLink
                                           Dim i = Chart.HST.Bars.FindLastIndex(Function(B) B.HasNews)
                                           Dim Field = Function(Name As String) CSng(GetType(CandleChart).GetField(Name, BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(Chart))
                                           Dim X = CInt(Chart.BarGap + Chart.BarWidth / 2 + Field("BarDistance") * (i - Field("StartBarNum")))
                                           Raise(Chart.PicPrice, "OnMouseDown", New MouseEventArgs(MouseButtons.Left, 1, X, 3, 0))
                                           Raise(Chart.PicPrice, "OnMouseUp", New MouseEventArgs(MouseButtons.Left, 1, X, 3, 0))
                                           IBJobTests.WaitFor(Function() Link.Got.Any(Function(M) M.StartsWith("1:u1||ReqNewsContent|CA^^^SW_CA^^^") AndAlso M.EndsWith("/C/SHOP")), "the news request")
                                       End Using
                                   Finally
                                       Forms.Frm_NewOrder.TopMost = False
                                       Forms.Frm_NewOrder.Hide()
                                   End Try
                               End Sub)
               End Sub)
    End Sub

    ' A chart colour picked in Settings > Chart goes onto the charts with Apply, into
    ' ChartSettings.txt with Save, and comes back from it at the next start.
    <Fact>
    Public Sub ChartColourAppliesSavesAndLoadsBack()
        UI.Run(Sub()
                   Dim Lbl = MainForm_ATM.Lbl_UpBarColor
                   Dim Old = Lbl.BackColor
                   Dim Saved = PublicVar_C.DataDir_C & "\Setting\Setting_Chart\ChartSettings.txt"
                   Try
                       Lbl.BackColor = Color.Gold
                       Press(MainForm_ATM.Btn_Apply_ChartSetting)
                       Assert.Equal(Color.Gold.ToArgb, CandleChartStudy.Color_BarUp.ToArgb)
                       Press(MainForm_ATM.Btn_SaveChartSetting)
                       Assert.Contains("UpBarColor^^" & Color.Gold.ToArgb, File.ReadAllLines(Saved))
                       Lbl.BackColor = Old
                       Settings_Chart.LoadChartSetting()
                       Assert.Equal(Color.Gold.ToArgb, Lbl.BackColor.ToArgb)
                   Finally
                       Lbl.BackColor = Old
                       Settings_Chart.ApplyChartSetting()
                       File.Delete(Saved)
                   End Try
               End Sub)
    End Sub
End Class
