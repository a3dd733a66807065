Imports System.IO
Imports System.Reflection
Imports System.Windows.Forms
Imports ElleTo
Imports Xunit

' Jobs of the top lists, sectors, watch lists, search and export through the program's
' own code, in the shared main window.
<Collection("Main window")>
Public Class Jobs_Lists
    Implements IDisposable, IClassFixture(Of ASMStandIn)
    Private ReadOnly UI As MainWindow
    Private ReadOnly StandIn As ASMStandIn
    Private ReadOnly Flags As Drawing.Image() = {PublicVar_C.Flag_CA, PublicVar_C.Flag_US}

    Public Sub New(UI As MainWindow, StandIn As ASMStandIn)
        Me.UI = UI
        Me.StandIn = StandIn
        ProgramWindow.Ready(UI)
        ' The flags the login loads from the data archive (the sector grids tell rows apart by them).
        PublicVar_C.Flag_CA = New Drawing.Bitmap(1, 1)
        PublicVar_C.Flag_US = New Drawing.Bitmap(1, 1)
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        PublicVar_C.Flag_CA = Flags(0)
        PublicVar_C.Flag_US = Flags(1)
    End Sub

    ' The watch-list panel on screen with the list the user picks (the pick loads it once the
    ' start is over); then the watch list again, without the test's user sectors.
    Friend Shared Sub PickList(Name As String)
        PublicVar_C.InitializeFinished = True
        Press(MainForm_ATM.Btn_WatchList)
        Panel_WatchList.Cmb_WatchListSector.Text = Name
    End Sub

    Friend Shared Sub PutListBack()
        Panel_WatchList.Cmb_WatchListSector.Text = "WatchList"
        PublicVar_C.InitializeFinished = False
        File.Delete(PublicVar_C.DataDir_C & "\Sector\SectorUser.txt")
    End Sub

    Private Shared Sub ClickNode(Node As TreeNode)
        Dim Tree = Node.TreeView
        GetType(TreeView).GetMethod("OnNodeMouseClick", BindingFlags.NonPublic Or BindingFlags.Instance).
            Invoke(Tree, {New TreeNodeMouseClickEventArgs(Node, MouseButtons.Left, 1, Node.Bounds.X + 2, Node.Bounds.Y + 2)})
    End Sub

    ' A filter typed in the screener finds the listed securities it fits, keeps it in
    ' the history, and the result grid saves to CSV.
    <Fact>
    Public Sub ScreenerFilterFindsTheFittingSecuritiesAndTheGridSavesToCsv()
        UI.Run(Sub()
                   For Each S As SecurityClass In {New SecurityClass With {.Symbol = "CA.DBA", .CompanyName = "Dbsearch Alpha", .LastPrice = 1.5},
                                  New SecurityClass With {.Symbol = "CA.DBB", .CompanyName = "Dbsearch Beta", .LastPrice = 20},
                                  New SecurityClass With {.Symbol = "CA.DBD", .CompanyName = "Dbsearch Delisted", .LastPrice = 1.5, .SysInfo = "DEFUNCT"}}
                       SecurityList_CA(S.Symbol) = S
                   Next
                   With MainForm_ATM.Panel_Search
                       .Cmb_SecSearch_ExChange.Text = "CA"
                       .Txt_SQL.Text = "Symbol LIKE 'CA.DB%' AND LastPrice < 2"
                       Press(.Btn_DB_SearchDB)
                       Assert.Equal({"CA.DBA"}, Symbols(.DgvSecList_DB))
                       Assert.StartsWith("Symbol LIKE 'CA.DB%' AND LastPrice < 2", .ListBox_HistorySQL.Items(0).ToString)
                       Dim Csv = Path.Combine(PublicVar_C.DataDir_C, "SecSearch", "Found.csv")
                       SecSearch.SaveDgvListToCSV(Csv, .DgvSecList_DB, True)
                       Assert.Equal({"Symbol", "CA.DBA"}, File.ReadAllLines(Csv))
                       ' A delisted security stays out of a filter with OR too.
                       .Txt_SQL.Text = "Symbol = 'CA.DBD' OR Symbol = 'CA.DBB'"
                       Press(.Btn_DB_SearchDB)
                       Assert.Equal({"CA.DBB"}, Symbols(.DgvSecList_DB))
                       ' The filter form takes a price typed with a thousands separator.
                       .Chk_SymbolFilter.Checked = True : .Txt_SymbolInclude.Text = "CA.DB" : .Txt_LastPrice_Max.Text = "1,000"
                       Press(.Btn_DBSearch_Filter)
                       Assert.Equal({"CA.DBA", "CA.DBB"}, Symbols(.DgvSecList_DB).OrderBy(Function(X) X))
                       ' A Sedar date range typed without leading zeros.
                       SecurityList_CA("CA.DBA").Sedar.SedarDate = 20240105 : SecurityList_CA("CA.DBB").Sedar.SedarDate = 20231231
                       .Chk_SedarDate.Checked = True : .Txt_SedarDate_MIn.Text = "2024-1-5" : .Txt_SedarDate_Max.Text = "2024-12-31"
                       Press(.Btn_DBSearch_Filter)
                       .Chk_SymbolFilter.Checked = False : .Chk_SedarDate.Checked = False
                       Assert.Equal({"CA.DBA"}, Symbols(.DgvSecList_DB))
                   End With
               End Sub)
    End Sub
    ' The top insider filers from the data server fill the buy and sell grids, the biggest
    ' volume first.
    <Fact>
    Public Sub TopInsiderFilersFillTheBuyAndSellGridsBiggestFirst()
        UI.Run(Sub()
                   FromServer("InsiderTopFilers", "0^^1^^CA.INSA^^300|0^^1^^CA.INSB^^900|1^^1^^CA.INSC^^-500|6^^1^^US.INSD^^100")
                   Assert.Equal({"CA.INSB", "CA.INSA"}, Symbols(Ctrl_InsiderBuy_CA.DgvInsider))
                   Assert.Equal({"CA.INSC"}, Symbols(Ctrl_InsiderSell_CA.DgvInsider))
                   Assert.Equal({"US.INSD"}, Symbols(Ctrl_InsiderBuy_US.DgvInsider))
               End Sub)
    End Sub

    ' A top-list row as the data server sends it:
    ' x,SYM,x,x,bid,ask,bidSz,askSz,last,chg,vol,trades,$vol,high,low,x,time,open,52wH,52wL.
    Private Shared Function ScanRow(Symbol As String, Last As Single, Chg As Single) As String
        Return String.Join(",", {1, Symbol, "", "", Last - 0.01, Last + 0.01, 500, 500, Last, Chg, 500000, 40, 500000 * Last, Last, Last - Chg, "", "09:45:00", Last - Chg, 0, 0})
    End Function

    ' A minimum price applied in the scan settings is saved, read back, and keeps a cheaper
    ' gainer of the data server's list out of the CA gainers grid.
    <Fact>
    Public Sub TopGainersHonourTheAppliedScanSettings()
        UI.Run(Sub()
                   If Not TopListInitialized Then InitializeSWScannerObjects_User()
                   Press(MainForm_ATM.Btn_TopList)
                   With Panel_TopList
                       Dim MinPrice = .Txt_TopGainMinPrice_CA.Text
                       .Txt_TopGainMinPrice_CA.Text = "1"
                       Try
                           Press(.BtnTopScanSettingApply_CA)
                           .Txt_TopGainMinPrice_CA.Text = ""
                           LoadTopScanSetting()
                           Assert.Equal("1", .Txt_TopGainMinPrice_CA.Text)
                           FromServer("ScanTopList", "0|0|" & ScanRow("CA.TGA", 2, 0.5) & "##" & ScanRow("CA.TGB", 0.5, 0.2))
                           Assert.Equal({"CA.TGA"}, Symbols(.Ctrl_CAGainer.MyDgv))
                       Finally
                           .Txt_TopGainMinPrice_CA.Text = MinPrice
                           Press(.BtnTopScanSettingApply_CA)
                       End Try
                   End With
               End Sub)
    End Sub

    ' From stubs/DataServer: the top lists the data server sends once the login asks for them
    ' fill the grids of the after-hours tab too.
    <Fact>
    Public Sub AfterHoursTopListsFromTheDataServerFillTheirGrids()
        UI.Run(Sub()
                   ' The scanners as the start-up makes them (an applied setting of empty boxes filters all out).
                   InitializeSWScannerObjects_User()
                   Press(MainForm_ATM.Btn_TopList)
                   With Panel_TopList
                       Dim Tab = .TabControl_TopList.SelectedTab
                       .TabControl_TopList.SelectedTab = .TabPage_TopListAH
                       Using Link As New Jobs_Data.DataLink(StandIn.DcPort)
                           MsgSendToServer_DC.SendTopListsReqToServer_DC()
                           IBJobTests.WaitFor(Function() {.Ctrl_USGainerAH, .Ctrl_USActiveAH, .Ctrl_USLooserAH}.All(Function(G) Symbols(G.MyDgv).Any(Function(S) S.StartsWith("US."))), "the after-hours lists")
                       End Using
                       .TabControl_TopList.SelectedTab = Tab
                   End With
               End Sub)
    End Sub

    ' From stubs/DataServer: a click on the news cell of a top-list row shows the text
    ' the data server has for the symbol's latest news (asked for with the id of its link).
    <Fact>
    Public Sub NewsCellOfATopListRowShowsTheNewsText()
        UI.Run(Sub()
                   ' The scanners as the start-up makes them (an applied setting of empty boxes filters all out).
                   InitializeSWScannerObjects_User()
                   Dim Frm = Jobs_News.NewsBrowser()
                   GetSecurityFromSymbol("US.PNY", True)
                   Press(MainForm_ATM.Btn_TopList)
                   ' The start-up loads the key words.
                   Dim Keys = NewsProcess.NewsKeyWords
                   NewsProcess.NewsKeyWords = {}
                   Using Link As New Jobs_Data.DataLink(StandIn.DcPort)
                       Try
                           User.GotAllNews_US = True
                           FromServer("Alert_News", File.ReadLines(Path.Combine(StandIn.DataDir, "News.txt")).First(Function(L) L.StartsWith("SW_US:1026|")))
                           MsgSendToServer_DC.SendTopListsReqToServer_DC()
                           Dim Grid = Panel_TopList.Ctrl_USGainer.MyDgv
                           IBJobTests.WaitFor(Function() Symbols(Grid).Contains("US.PNY"), "the gainers")
                           Jobs_News.ClickCell(Grid, Array.IndexOf(Symbols(Grid), "US.PNY"), SharedFunctions.Get_ColumnNum("News", Grid))
                           IBJobTests.WaitFor(Function() Frm.WebView2_NewsContent.CoreWebView2.ExecuteScriptAsync("document.body.innerText").Result.Contains("signed a distribution agreement"), "the news text")
                       Finally
                           Jobs_News.NoNews()
                           NewsProcess.NewsKeyWords = Keys
                       End Try
                   End Using
               End Sub)
    End Sub

    ' The pre-market gainers fill their grid, biggest change first; the most active list is
    ' shown only with the paid CanPreMktVol.
    <Fact>
    Public Sub PreMarketListsFillTheirGridsAndActiveNeedsItsEntitlement()
        UI.Run(Sub()
                   Dim GotAll = User.GotAllAlertLists
                   User.GotAllAlertLists = True
                   Try
                       FromServer("PreMKTTopGain_CA", "CA.PMA,1.1,0.1,0.1,90000,90000,,PreMKT^CA.PMB,2.5,0.5,0.25,80000,80000,,PreMKT")
                       Assert.Equal({"CA.PMB", "CA.PMA"}, Symbols(iniCtrls.Ctrl_PMktTopGain_CA.Dgv_Alert_PreMKT))
                       Dim Active = iniCtrls.Ctrl_PMktTopActive_CA.Dgv_Alert_PreMKT
                       Active.Rows.Clear()
                       FromServer("PreMKTTopActive_CA", "CA.PMA,1.1,0.1,0.1,90000,90000,,PreMKT")
                       Assert.Empty(Symbols(Active))
                       User.CanPreMktVol = "T"
                       FromServer("PreMKTTopActive_CA", "CA.PMA,1.1,0.1,0.1,90000,90000,,PreMKT")
                       Assert.Equal({"CA.PMA"}, Symbols(Active))
                   Finally
                       Free()
                       User.GotAllAlertLists = GotAll
                   End Try
               End Sub)
    End Sub

    ' The sectors of the top gainers become the hot sector labels, the most frequent first,
    ' and rows of the hot sector grid with the mean change of the sector's gainers; a click on a
    ' label lists the sector's securities.
    <Fact>
    Public Sub HotSectorsFromTheGainersAndALabelClickListsTheSector()
        UI.Run(Sub()
                   If Not TopListInitialized Then InitializeSWScannerObjects_User()
                   Press(MainForm_ATM.Btn_TopList)
                   For Each S In {"CA.HSA^HsGold", "CA.HSB^HsGold^^HsSilver", "CA.HSC^HsSilver", "CA.HSD^HsGold"}
                       Dim P = S.Split({"^"c}, 2)
                       GetSecurityFromSymbol(P(0), True).SectorServer = P(1)
                   Next
                   FromServer("ScanTopList", "0|0|" & ScanRow("CA.HSA", 2, 0.6) & "##" & ScanRow("CA.HSB", 2, 0.4) & "##" & ScanRow("CA.HSC", 2, 0.3) & "##" & ScanRow("CA.HSE", 2, 0.3))
                   Dim Label = Panel_TopList.Labels_HotCA(0)
                   Assert.Equal("2*HsGold", Label.Text)
                   Dim Gains = {"CA.HSA", "CA.HSB"}.Select(Function(S) GetSecurityFromSymbol(S, False).ChgPct).ToArray()
                   Assert.Equal({"HsGold", Format((Gains(0) + Gains(1)) / 2, "0.000")}, {CtrlHotSectorDay_CA.Dgv_HotSector.Rows(0).Cells(0).Value, CtrlHotSectorDay_CA.Dgv_HotSector.Rows(0).Cells("Col_AvgGain").Value})
                   Panel_TopList.Lbl_Hot_Click(Label, EventArgs.Empty)
                   Assert.Equal({"CA.HSA", "CA.HSB", "CA.HSD"}, Symbols(HotSector.GridHotSector.MyDgv).OrderBy(Function(x) x))
               End Sub)
    End Sub

    ' A symbol's insider trades from the data server show in the news window; asked again,
    ' they show from what the security keeps.
    <Fact>
    Public Sub InsiderTradesOfASymbolShowInTheNewsWindow()
        UI.Run(Sub()
                   Dim Sec = GetSecurityFromSymbol("CA.INSX", True)
                   Dim News = ElleTo.My.MyProject.Forms.Frm_NewsContent
                   FromServer("SecInsiderInfo", "CAInsider,CA.INSX,<mtr>2024-01-05</td><td>Director</td><td>Buy</td><td>120^^000</td><me>")
                   Dim Page = News.WebView2_NewsContent.Controls(0)
                   Assert.Equal("CA.INSX - InsideTrades", News.Text)
                   IBJobTests.WaitFor(Function() Page.Text.Contains("120,000"), "the insider trades")
                   News.Text = ""
                   ReqSecInsiderTrades("CA.INSX", Sec, "Left")
                   Assert.Equal("CA.INSX - InsideTrades", News.Text)
                   News.Close()
               End Sub)
    End Sub

    ' The user sectors of SectorUser.txt make the tree; a click on a sector lists its symbols
    ' and its sub-sector's; a symbol deleted from the grid leaves the file.
    <Fact>
    Public Sub UserSectorListsItsSymbolsAndADeletedOneLeavesTheFile()
        UI.Run(Sub()
                   Dim SectorFile = PublicVar_C.DataDir_C & "\Sector\SectorUser.txt"
                   File.WriteAllText(SectorFile, "Mine^^^^CA.WLA|CA.WLB" & vbCrLf & "Mine\Sub^^^^CA.WLC" & vbCrLf)
                   For Each Sym In {"CA.WLA", "CA.WLB", "CA.WLC"}
                       GetSecurityFromSymbol(Sym, True)
                   Next
                   Try
                       PickList("SectorUser")
                       With Panel_WatchList
                           Dim Mine = .TreeView_SectorUser.Nodes(0)
                           Assert.Equal({"Mine", "Sub"}, {Mine.Text, Mine.Nodes(0).Text})
                           ClickNode(Mine)
                           Assert.Equal({"CA.WLA", "CA.WLB", "CA.WLC"}, Symbols(.Dgv_Sector).OrderBy(Function(x) x))
                           Dim Row = .Dgv_Sector.Rows.Cast(Of DataGridViewRow).First(Function(R) Symbols(.Dgv_Sector)(R.Index) = "CA.WLB")
                           .Dgv_Sector.ClearSelection()
                           Row.Selected = True
                           .CtrlSector.Menu_DeleteSymbol.PerformClick()
                           Assert.Equal({"CA.WLA", "CA.WLC"}, Symbols(.Dgv_Sector).OrderBy(Function(x) x))
                       End With
                       Assert.Equal("Mine^^^^CA.WLA", File.ReadAllLines(SectorFile)(0))
                   Finally
                       PutListBack()
                   End Try
               End Sub)
    End Sub

    ' A user sector renamed in the tree (after a click on it lists its symbols) takes its
    ' sub-sector along, in the file and in the sub-sector's symbols.
    <Fact>
    Public Sub RenamedUserSectorTakesItsSubSectorAlong()
        UI.Run(Sub()
                   Dim SectorFile = PublicVar_C.DataDir_C & "\Sector\SectorUser.txt"
                   File.WriteAllText(SectorFile, "Tech^^^^CA.RNA" & vbCrLf & "Tech\BioTech^^^^CA.RNB" & vbCrLf)
                   GetSecurityFromSymbol("CA.RNA", True).SectorUser = "Tech"
                   GetSecurityFromSymbol("CA.RNB", True).SectorUser = "Tech\BioTech"
                   Try
                       PickList("SectorUser")
                       With Panel_WatchList.TreeView_SectorUser
                           ClickNode(.Nodes(0))
                           .SelectedNode = .Nodes(0)
                           .LabelEdit = True
                           .Nodes(0).BeginEdit()
                           GetType(TreeView).GetMethod("OnAfterLabelEdit", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(Panel_WatchList.TreeView_SectorUser, {New NodeLabelEditEventArgs(.Nodes(0), "Ours")})
                       End With
                       Assert.Equal({"Ours^^^^CA.RNA", "Ours\BioTech^^^^CA.RNB"}, File.ReadAllLines(SectorFile))
                       Assert.Equal("Ours\BioTech", GetSecurityFromSymbol("CA.RNB", False).SectorUser)
                   Finally
                       PutListBack()
                   End Try
               End Sub)
    End Sub

    ' The watch lists and user sectors the program wrote (with this machine's line ends) come
    ' back whole after switching the list box away and back, and after a restart, which reads
    ' them again: the lines after a recent-top line stay, the symbols show their sector (SectorU).
    <Fact>
    Public Sub WatchListsAndUserSectorsComeBackAfterSwitchingAndARestart()
        UI.Run(Sub()
                   Dim WatchFile = WatchList.WatchListFile
                   Dim SectorFile = PublicVar_C.DataDir_C & "\Sector\SectorUser.txt"
                   Dim Kept = If(File.Exists(WatchFile), File.ReadAllBytes(WatchFile), Nothing)
                   File.Delete(WatchFile) : File.Delete(SectorFile)
                   Dim TreeNames = Function() Panel_WatchList.TreeView_SectorUser.Nodes.Cast(Of TreeNode).Select(Function(N) N.Text).OrderBy(Function(x) x)
                   Try
                       For Each Sym In {"CA.WLA", "CA.WLB"}
                           GetSecurityFromSymbol(Sym, True)
                       Next
                       AddSymbolToSector("CA.WLA", "WatchList", "RecentTopGain_CA", WatchFile)
                       AddSymbolToSector("CA.WLB", "WatchList", "Day", WatchFile)
                       AddSymbolToSector("CA.WLB", "WatchList", "Swing", WatchFile)
                       AddSymbolToSector("CA.WLA", "SectorUser", "Gold", SectorFile)
                       AddSymbolToSector("CA.WLB", "SectorUser", "Oil", SectorFile)
                       PickList("SectorUser")
                       Panel_WatchList.Cmb_WatchListSector.Text = "WatchList"
                       Panel_WatchList.Cmb_WatchListSector.Text = "SectorUser"
                       Assert.Equal({"Gold", "Oil"}, TreeNames())
                       Panel_WatchList.Cmb_WatchListSector.Text = "WatchList"
                       Assert.Equal({"Day", "RecentTopGain_CA", "Swing"}, TreeNames())

                       ' An expired entry ahead of the kept one goes without leaving an empty entry.
                       File.WriteAllText(WatchFile, File.ReadAllText(WatchFile).Replace("^^^^CA.WLA*", "^^^^CA.OLD*2020-01-02|CA.WLA*"))
                       TopListScan_User.RemoveExpiredSecFromRecentToplist(WatchFile)
                       LoadSectorUserFromFileToSecurity()
                       Assert.Equal({"RecentTopGain_CA", "Day", "Swing"}, File.ReadAllLines(WatchFile).Select(Function(L) L.Split("^"c)(0)))
                       Assert.Equal("RecentTopGain_CA^^^^CA.WLA*" & Now.ToString("yyyy-MM-dd"), File.ReadAllLines(WatchFile)(0))
                       Panel_WatchList.Cmb_WatchListSector.Text = "SectorUser"
                       For Each Node As TreeNode In Panel_WatchList.TreeView_SectorUser.Nodes
                           ClickNode(Node)
                           Assert.Equal(Node.Text, Panel_WatchList.Dgv_Sector.Rows(0).Cells("Col_SectorUser").Value)
                       Next
                   Finally
                       PutListBack()
                       If Kept Is Nothing Then File.Delete(WatchFile) Else File.WriteAllBytes(WatchFile, Kept)
                   End Try
               End Sub)
    End Sub

    ' The server's sector names make the tree of ServerSector_CA; a click lists the securities
    ' of that sector; deleting a symbol from a server sector is refused.
    <Fact>
    Public Sub ServerSectorListsItsSecuritiesAndRefusesADelete()
        UI.Run(Sub()
                   GetSecurityFromSymbol("CA.SVA", True).SectorServer = "SvMetals^^SvOil"
                   GetSecurityFromSymbol("CA.SVB", True).SectorServer = "SvOil"
                   FromServer("SectorServerList_CA", "SvMetals^^SvOil")
                   Try
                       PickList("ServerSector_CA")
                       With Panel_WatchList
                           Assert.Equal({"SvMetals", "SvOil"}, .TreeView_SectorUser.Nodes.Cast(Of TreeNode).Select(Function(N) N.Text))
                           ClickNode(.TreeView_SectorUser.Nodes(0))
                           Assert.Equal({"CA.SVA"}, Symbols(.Dgv_Sector))
                           .Dgv_Sector.ClearSelection()
                           .Dgv_Sector.Rows(0).Selected = True
                           Boxes.Clear()
                           .CtrlSector.Menu_DeleteSymbol.PerformClick()
                           IBJobTests.WaitFor(Function() Boxes.Count > 0, "the refusal")
                           Assert.Equal("User cannot Delete Symbol from a Server Sector!", Boxes.Single())
                           Assert.Equal({"CA.SVA"}, Symbols(.Dgv_Sector))
                       End With
                   Finally
                       PutListBack()
                       SectorServerList_CA.Clear()
                   End Try
               End Sub)
    End Sub

    ' "Add to MySector" on a list row shows the watch-list panel on the user sectors; OK adds
    ' the symbol to the chosen sector's grid and file.
    <Fact>
    Public Sub AddToMySectorFromAListPutsTheSymbolInTheChosenSector()
        UI.Run(Sub()
                   Dim SectorFile = PublicVar_C.DataDir_C & "\Sector\SectorUser.txt"
                   File.WriteAllText(SectorFile, "Picks^^^^CA.ADA" & vbCrLf)
                   GetSecurityFromSymbol("CA.ADB", True)
                   PublicVar_C.InitializeFinished = True
                   Try
                       ' The row under the pointer (Ctrl_Grid_General's cell mouse-enter).
                       PublicVar_C.ChartAbrSymbol = "CA.ADB"
                       Panel_TopList.Ctrl_CAGainer.TSMenu_AddToMySector.PerformClick()
                       With Panel_WatchList
                           Assert.True(.Visible)
                           Assert.True(.Btn_AddToWatchList_OK.Visible)
                           Assert.Equal("SectorUser", .Cmb_WatchListSector.Text)
                           .TreeView_SectorUser.SelectedNode = .TreeView_SectorUser.Nodes(0)
                           Press(.Btn_AddToWatchList_OK)
                           Assert.Contains("CA.ADB", Symbols(.Dgv_Sector))
                           Assert.False(.Btn_AddToWatchList_OK.Visible)
                       End With
                       Assert.Equal("Picks^^^^CA.ADA|CA.ADB", File.ReadAllLines(SectorFile)(0))
                   Finally
                       PutListBack()
                   End Try
               End Sub)
    End Sub
End Class
