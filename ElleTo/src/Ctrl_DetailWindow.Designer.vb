Partial Class Ctrl_DetailWindow
    Inherits System.Windows.Forms.UserControl

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        components = New ComponentModel.Container()
        Dim resources As ComponentModel.ComponentResourceManager = New ComponentModel.ComponentResourceManager(GetType(Ctrl_DetailWindow))
        Btn_Layout = New Button()
        Btn_LoopShow = New Button()
        BtnShowAccount = New Button()
        ToolStrip1 = New ToolStrip()
        Cmb_Symbol = New ToolStripComboBox()
        ToolStrip_DetailChartNum = New ToolStripDropDownButton()
        ToolStripMenuItem2 = New ToolStripMenuItem()
        ToolStripMenuItem3 = New ToolStripMenuItem()
        ToolStripMenuItem4 = New ToolStripMenuItem()
        ToolStripMenuItem5 = New ToolStripMenuItem()
        btnEdit = New Button()
        Lbl_CompanyName = New Label()
        LblFrmDetailNum = New Label()
        BtnShowOrHideL2 = New Button()
        Panel1 = New Panel()
        SplitContainer_ChartAndL2 = New SplitContainer()
        SplitContainer_Chart = New SplitContainer()
        SplitContainer_Chart_1_2 = New SplitContainer()
        RtxDescription = New RichTextBox()
        SplitContainer_Chart_3_4 = New SplitContainer()
        SplitContainer_ChartAndNews = New SplitContainer()
        TabNewsAndOthers = New TabControl()
        TabPage_SecMainInfo = New TabPage()
        SplitContainer_SecInfoAndL2 = New SplitContainer()
        SplitContainer_SecInfo_Order = New SplitContainer()
        Panel_SecInfo = New Panel()
        Lbl_L1_Vol = New Label()
        Label3 = New Label()
        lblLiability1 = New Label()
        lblTotalAsset1 = New Label()
        lblCashAsset1 = New Label()
        lblCash1 = New Label()
        Lbl_DayLow = New Label()
        Lbl_ERDate = New Label()
        Label1 = New Label()
        Lbl_FS_Name = New Label()
        Lbl_DayClose = New Label()
        Lbl_DayOpen = New Label()
        Lbl_DayHigh = New Label()
        Label_Open = New Label()
        Label_Close = New Label()
        Label_Low = New Label()
        Label_High = New Label()
        LblLink_InsiderTrades = New LinkLabel()
        LblLink_Management = New LinkLabel()
        LblLink_Related = New LinkLabel()
        Label7 = New Label()
        Label2 = New Label()
        Lbl_CompanyAddress = New Label()
        Lbl_InsiderOwn = New Label()
        Lbl_ER_Date = New Label()
        Lbl_InstituteOwn = New Label()
        Lbl_PhoneNumber = New Label()
        Lbl_FS = New Label()
        Lbl_TotalLiabilities = New Label()
        Lbl_TotalAsset = New Label()
        Lbl_OS = New Label()
        Lbl_Sector_5 = New LinkLabel()
        Lbl_CashAsset = New Label()
        Lbl_Cash = New Label()
        Lbl_Sector_4 = New LinkLabel()
        Label8 = New Label()
        Lbl_Related = New LinkLabel()
        Lbl_Sector_2 = New LinkLabel()
        Lbl_HoldingsInAccounts = New Label()
        Lbl_Sector_1 = New LinkLabel()
        Lbl_Sector_0 = New LinkLabel()
        Lbl_TotalAssetValuePerShare = New Label()
        Lbl_OrdersInAccounts = New Label()
        Lbl_CashAssetValuePerShare = New Label()
        Lbl_CashValuePerShare = New Label()
        LblOtherSymbol = New Label()
        lbl_SedarDate = New Label()
        Lbl_OtherSymbol = New Label()
        Panel_Order = New Panel()
        Lbl_AskSize = New Label()
        Btn_Buy = New Button()
        Lbl_AskPrice = New Label()
        Lbl_TralingStop = New Label()
        Lbl_BidPrice = New Label()
        Txt_TrailingStop = New TextBox()
        Txt_BracketPrice = New TextBox()
        Lbl_Bracket = New Label()
        Lbl_BidSize = New Label()
        Lbl_Stop = New Label()
        Chk_OnlyShowSameCurrencyAccount = New CheckBox()
        Cmb_OrderQtyUnit = New ComboBox()
        Btn_Sell = New Button()
        Btn_AutoTrade = New Button()
        BtnCancelAllSell = New Button()
        Btn_CancelAllBuy = New Button()
        Btn_RefreshAccount = New Button()
        Txt_OrderPrice = New TextBox()
        Cmb_OrderDuration = New ComboBox()
        Txt_StopPrice = New TextBox()
        Cmb_OrderType = New ComboBox()
        Txt_OrderQty = New TextBox()
        Cmb_Account = New ComboBox()
        Chk_BlockCrossTrade = New CheckBox()
        SplitContainer_Level2_TradesAccount = New SplitContainer()
        Level2Control1 = New Level2Control()
        SplitContainer_Trades_Account = New SplitContainer()
        TradesControl = New Ctrl_MKTRecentTrades()
        SplitContainer_Account = New SplitContainer()
        LblHolding = New Label()
        DgvHolding = New DataGridView()
        ColAccountName = New DataGridViewTextBoxColumn()
        ColSymbol = New DataGridViewTextBoxColumn()
        ColDescription = New DataGridViewTextBoxColumn()
        ColNews = New DataGridViewTextBoxColumn()
        ColNewsAge = New DataGridViewTextBoxColumn()
        ColExChange = New DataGridViewTextBoxColumn()
        ColSubExChangeH = New DataGridViewTextBoxColumn()
        ColStatus = New DataGridViewTextBoxColumn()
        ColQty = New DataGridViewTextBoxColumn()
        ColSettled = New DataGridViewTextBoxColumn()
        ColPrice = New DataGridViewTextBoxColumn()
        ColAvgCost = New DataGridViewTextBoxColumn()
        ColMKTValue = New DataGridViewTextBoxColumn()
        ColBookValue = New DataGridViewTextBoxColumn()
        ColPLPerShare = New DataGridViewTextBoxColumn()
        ColPL = New DataGridViewTextBoxColumn()
        ColPLPerDay = New DataGridViewTextBoxColumn()
        ColPctgOfPF = New DataGridViewTextBoxColumn()
        ColOpenTime = New DataGridViewTextBoxColumn()
        ColReason = New DataGridViewTextBoxColumn()
        ColNeedDelete = New DataGridViewTextBoxColumn()
        TabOrders = New TabControl()
        TabPageOrdersAll = New TabPage()
        LblOrder = New Label()
        DgvOrdersAll = New DataGridView()
        ColOrderAccountName = New DataGridViewTextBoxColumn()
        ColOrderSymbol = New DataGridViewTextBoxColumn()
        ColOrderNews = New DataGridViewTextBoxColumn()
        ColOrderNewsAge = New DataGridViewTextBoxColumn()
        ColOrderExChange = New DataGridViewTextBoxColumn()
        ColOrderSubExChange = New DataGridViewTextBoxColumn()
        ColBidAsk = New DataGridViewTextBoxColumn()
        ColOrderAction = New DataGridViewTextBoxColumn()
        ColModify = New DataGridViewButtonColumn()
        ColCancel = New DataGridViewButtonColumn()
        ColOrderPrice = New DataGridViewTextBoxColumn()
        ColQtyOrder = New DataGridViewTextBoxColumn()
        ColOrderStatus = New DataGridViewTextBoxColumn()
        ColOrderFilledInfo = New DataGridViewTextBoxColumn()
        ColOrderQtyFilled = New DataGridViewTextBoxColumn()
        ColOrderType = New DataGridViewTextBoxColumn()
        ColOrderDuration = New DataGridViewTextBoxColumn()
        ColSubmitTime = New DataGridViewTextBoxColumn()
        ColOrderExpireDate = New DataGridViewTextBoxColumn()
        ColOrderReason = New DataGridViewTextBoxColumn()
        ColOrderID = New DataGridViewTextBoxColumn()
        ColOrderNeedDelete = New DataGridViewTextBoxColumn()
        TabPageOrdersActive = New TabPage()
        DgvOrdersOpen = New DataGridView()
        DataGridViewTextBoxColumn14 = New DataGridViewTextBoxColumn()
        DataGridViewTextBoxColumn15 = New DataGridViewTextBoxColumn()
        DataGridViewTextBoxColumn16 = New DataGridViewTextBoxColumn()
        DataGridViewTextBoxColumn17 = New DataGridViewTextBoxColumn()
        DataGridViewTextBoxColumn18 = New DataGridViewTextBoxColumn()
        DataGridViewTextBoxColumn19 = New DataGridViewTextBoxColumn()
        DataGridViewTextBoxColumn20 = New DataGridViewTextBoxColumn()
        DataGridViewTextBoxColumn21 = New DataGridViewTextBoxColumn()
        DataGridViewTextBoxColumn22 = New DataGridViewTextBoxColumn()
        DataGridViewTextBoxColumn23 = New DataGridViewTextBoxColumn()
        DataGridViewTextBoxColumn24 = New DataGridViewTextBoxColumn()
        DataGridViewTextBoxColumn25 = New DataGridViewTextBoxColumn()
        DataGridViewTextBoxColumn26 = New DataGridViewTextBoxColumn()
        DataGridViewTextBoxColumn27 = New DataGridViewTextBoxColumn()
        DataGridViewButtonColumn1 = New DataGridViewButtonColumn()
        DataGridViewButtonColumn2 = New DataGridViewButtonColumn()
        DataGridViewTextBoxColumn28 = New DataGridViewTextBoxColumn()
        DataGridViewTextBoxColumn29 = New DataGridViewTextBoxColumn()
        DataGridViewTextBoxColumn30 = New DataGridViewTextBoxColumn()
        DataGridViewTextBoxColumn31 = New DataGridViewTextBoxColumn()
        TabPageOrdersCancelled = New TabPage()
        DgvOrdersCancelled = New DataGridView()
        DataGridViewTextBoxColumn32 = New DataGridViewTextBoxColumn()
        DataGridViewTextBoxColumn33 = New DataGridViewTextBoxColumn()
        DataGridViewTextBoxColumn34 = New DataGridViewTextBoxColumn()
        DataGridViewTextBoxColumn35 = New DataGridViewTextBoxColumn()
        DataGridViewTextBoxColumn36 = New DataGridViewTextBoxColumn()
        DataGridViewTextBoxColumn37 = New DataGridViewTextBoxColumn()
        DataGridViewTextBoxColumn38 = New DataGridViewTextBoxColumn()
        DataGridViewTextBoxColumn39 = New DataGridViewTextBoxColumn()
        DataGridViewTextBoxColumn40 = New DataGridViewTextBoxColumn()
        DataGridViewTextBoxColumn41 = New DataGridViewTextBoxColumn()
        DataGridViewTextBoxColumn42 = New DataGridViewTextBoxColumn()
        DataGridViewTextBoxColumn43 = New DataGridViewTextBoxColumn()
        DataGridViewTextBoxColumn44 = New DataGridViewTextBoxColumn()
        DataGridViewTextBoxColumn45 = New DataGridViewTextBoxColumn()
        DataGridViewButtonColumn3 = New DataGridViewButtonColumn()
        DataGridViewButtonColumn4 = New DataGridViewButtonColumn()
        DataGridViewTextBoxColumn46 = New DataGridViewTextBoxColumn()
        DataGridViewTextBoxColumn47 = New DataGridViewTextBoxColumn()
        DataGridViewTextBoxColumn48 = New DataGridViewTextBoxColumn()
        DataGridViewTextBoxColumn49 = New DataGridViewTextBoxColumn()
        TabPageOrdersFilled = New TabPage()
        DgvOrdersFilled = New DataGridView()
        DataGridViewTextBoxColumn50 = New DataGridViewTextBoxColumn()
        DataGridViewTextBoxColumn51 = New DataGridViewTextBoxColumn()
        DataGridViewTextBoxColumn52 = New DataGridViewTextBoxColumn()
        DataGridViewTextBoxColumn53 = New DataGridViewTextBoxColumn()
        DataGridViewTextBoxColumn54 = New DataGridViewTextBoxColumn()
        DataGridViewTextBoxColumn55 = New DataGridViewTextBoxColumn()
        DataGridViewTextBoxColumn56 = New DataGridViewTextBoxColumn()
        DataGridViewTextBoxColumn57 = New DataGridViewTextBoxColumn()
        DataGridViewTextBoxColumn58 = New DataGridViewTextBoxColumn()
        DataGridViewTextBoxColumn59 = New DataGridViewTextBoxColumn()
        DataGridViewTextBoxColumn60 = New DataGridViewTextBoxColumn()
        DataGridViewTextBoxColumn61 = New DataGridViewTextBoxColumn()
        DataGridViewTextBoxColumn62 = New DataGridViewTextBoxColumn()
        DataGridViewTextBoxColumn63 = New DataGridViewTextBoxColumn()
        DataGridViewButtonColumn5 = New DataGridViewButtonColumn()
        DataGridViewButtonColumn6 = New DataGridViewButtonColumn()
        DataGridViewTextBoxColumn64 = New DataGridViewTextBoxColumn()
        DataGridViewTextBoxColumn65 = New DataGridViewTextBoxColumn()
        DataGridViewTextBoxColumn66 = New DataGridViewTextBoxColumn()
        DataGridViewTextBoxColumn67 = New DataGridViewTextBoxColumn()
        TabPage_RecentNews = New TabPage()
        DgvRecentNewsList = New DataGridView()
        ColNewsTime = New DataGridViewTextBoxColumn()
        ColNewsTimePrice = New DataGridViewTextBoxColumn()
        ColNewsTitle = New DataGridViewTextBoxColumn()
        ColNewsLink = New DataGridViewTextBoxColumn()
        TabPage_Related = New TabPage()
        CtrlGrid_Related = New Ctrl_Grid_General()
        TabPage_Properties = New TabPage()
        TabControl_Property = New TabControl()
        TabPage1 = New TabPage()
        GroupAreaPlay = New GroupBox()
        GridAreaPlay = New DataGridView()
        DataGridViewTextBoxColumn1 = New DataGridViewTextBoxColumn()
        DataGridViewTextBoxColumn2 = New DataGridViewTextBoxColumn()
        DataGridViewTextBoxColumn3 = New DataGridViewTextBoxColumn()
        Column1 = New DataGridViewTextBoxColumn()
        DataGridViewTextBoxColumn4 = New DataGridViewTextBoxColumn()
        DataGridViewTextBoxColumn5 = New DataGridViewTextBoxColumn()
        DataGridViewTextBoxColumn6 = New DataGridViewTextBoxColumn()
        DataGridViewTextBoxColumn7 = New DataGridViewTextBoxColumn()
        DataGridViewTextBoxColumn8 = New DataGridViewTextBoxColumn()
        DataGridViewTextBoxColumn9 = New DataGridViewTextBoxColumn()
        DataGridViewTextBoxColumn10 = New DataGridViewTextBoxColumn()
        DataGridViewTextBoxColumn11 = New DataGridViewTextBoxColumn()
        DataGridViewTextBoxColumn12 = New DataGridViewTextBoxColumn()
        DataGridViewTextBoxColumn13 = New DataGridViewTextBoxColumn()
        GrpPropertiesGrid = New GroupBox()
        GridProperties = New DataGridView()
        Column6 = New DataGridViewTextBoxColumn()
        Column4 = New DataGridViewTextBoxColumn()
        Column7 = New DataGridViewTextBoxColumn()
        Column2 = New DataGridViewTextBoxColumn()
        Column8 = New DataGridViewTextBoxColumn()
        Column9 = New DataGridViewTextBoxColumn()
        Column3 = New DataGridViewTextBoxColumn()
        Column10 = New DataGridViewTextBoxColumn()
        Column11 = New DataGridViewTextBoxColumn()
        Column12 = New DataGridViewTextBoxColumn()
        Column13 = New DataGridViewTextBoxColumn()
        TabPage2 = New TabPage()
        groupProperty = New GroupBox()
        txtPercentage = New TextBox()
        Label44 = New Label()
        txtPropertyNote = New TextBox()
        Label42 = New Label()
        txtProductionInfo = New TextBox()
        Label41 = New Label()
        txtNi43_101 = New TextBox()
        Label40 = New Label()
        txtAreaPlayer = New TextBox()
        Label39 = New Label()
        txtDrillingResult = New TextBox()
        txtHotArea = New TextBox()
        Label32 = New Label()
        txtProvince = New TextBox()
        Label33 = New Label()
        txtCountry = New TextBox()
        Label46 = New Label()
        txtDetailSector = New TextBox()
        Label45 = New Label()
        txtSymbolProperty = New TextBox()
        btnPropertyCancel = New Button()
        btnPropertySave = New Button()
        Label43 = New Label()
        txtPropertyKeyWords = New TextBox()
        Label38 = New Label()
        txtJV = New TextBox()
        Label31 = New Label()
        Label29 = New Label()
        txtPropertySector = New TextBox()
        Label28 = New Label()
        Label19 = New Label()
        txtPropertyName = New TextBox()
        GrpPropertyLocation = New GroupBox()
        Label63 = New Label()
        txtMapZoom = New TextBox()
        Label30 = New Label()
        txtMapName = New TextBox()
        txtLatitude2 = New TextBox()
        txtLongitude2 = New TextBox()
        Label62 = New Label()
        Label35 = New Label()
        Label37 = New Label()
        txtLatitude = New TextBox()
        Label36 = New Label()
        txtLatitude1 = New TextBox()
        txtLongitude = New TextBox()
        Label34 = New Label()
        txtLongitude1 = New TextBox()
        TabPage_PrivatePlacement = New TabPage()
        grpPP = New GroupBox()
        btnHidePPgrp = New Button()
        txtPPPlanDate = New TextBox()
        Label52 = New Label()
        txtPPPlanedValue = New TextBox()
        txtPPPlanedShares = New TextBox()
        txtPPPlanedPrice = New TextBox()
        txtPPClosedValue = New TextBox()
        txtPPClosedShares = New TextBox()
        txtPPClosedPrice = New TextBox()
        txtPPClosedDate = New TextBox()
        Label18 = New Label()
        Label17 = New Label()
        Label16 = New Label()
        Label15 = New Label()
        Label47 = New Label()
        Label14 = New Label()
        Label13 = New Label()
        Label12 = New Label()
        Label11 = New Label()
        Label10 = New Label()
        TabPage_InstitutePlayer = New TabPage()
        Label49 = New Label()
        txtMajorPlayer = New TextBox()
        TabPage_SettingCompany = New TabPage()
        chkLoopScan = New CheckBox()
        chkTrendReversAlert = New CheckBox()
        chkxMinVolAlert = New CheckBox()
        Chk_MouseInToShowDetail = New CheckBox()
        chkTopActiveAlert = New CheckBox()
        chkNewsShow = New CheckBox()
        Chk_LoopDetailShow = New CheckBox()
        TabPage_Sedar = New TabPage()
        TabPage_SWHTML = New TabPage()
        Rtx_HTML_SW = New RichTextBox()
        TabPage_Advanced = New TabPage()
        Lbl_DailyUpBarNum = New Label()
        Lbl_DailyDnBarNum = New Label()
        Lbl_WeeklyUpBarNum = New Label()
        Lbl_WeeklyDnBarNum = New Label()
        BtnTestTInfo = New Button()
        CxtMenuProperties = New ContextMenuStrip(components)
        EditToolStripMenuItem = New ToolStripMenuItem()
        AddNewToolStripMenuItem = New ToolStripMenuItem()
        DeleteToolStripMenuItem = New ToolStripMenuItem()
        CxtMenuHoldings = New ContextMenuStrip(components)
        ToolStripMenuBuy = New ToolStripMenuItem()
        ToolStripMenuSell = New ToolStripMenuItem()
        TimerTInfoTest = New Timer(components)
        Btn_SeperateMerge = New Button()
        CxtMenuOrderStatus = New ContextMenuStrip(components)
        ToolStripMenuModify = New ToolStripMenuItem()
        ToolStripMenuCancel = New ToolStripMenuItem()
        Timer_DelayToHideDescription = New Timer(components)
        Lbl_SubExChange_Country = New LinkLabel()
        Btn_ClosePanelDetail = New Button()
        Pic_L1Info = New PictureBox()
        ToolStrip1.SuspendLayout()
        Panel1.SuspendLayout()
        CType(SplitContainer_ChartAndL2, ComponentModel.ISupportInitialize).BeginInit()
        SplitContainer_ChartAndL2.Panel1.SuspendLayout()
        SplitContainer_ChartAndL2.Panel2.SuspendLayout()
        SplitContainer_ChartAndL2.SuspendLayout()
        CType(SplitContainer_Chart, ComponentModel.ISupportInitialize).BeginInit()
        SplitContainer_Chart.Panel1.SuspendLayout()
        SplitContainer_Chart.Panel2.SuspendLayout()
        SplitContainer_Chart.SuspendLayout()
        CType(SplitContainer_Chart_1_2, ComponentModel.ISupportInitialize).BeginInit()
        SplitContainer_Chart_1_2.Panel1.SuspendLayout()
        SplitContainer_Chart_1_2.SuspendLayout()
        CType(SplitContainer_Chart_3_4, ComponentModel.ISupportInitialize).BeginInit()
        SplitContainer_Chart_3_4.SuspendLayout()
        CType(SplitContainer_ChartAndNews, ComponentModel.ISupportInitialize).BeginInit()
        SplitContainer_ChartAndNews.SuspendLayout()
        TabNewsAndOthers.SuspendLayout()
        TabPage_SecMainInfo.SuspendLayout()
        CType(SplitContainer_SecInfoAndL2, ComponentModel.ISupportInitialize).BeginInit()
        SplitContainer_SecInfoAndL2.Panel1.SuspendLayout()
        SplitContainer_SecInfoAndL2.Panel2.SuspendLayout()
        SplitContainer_SecInfoAndL2.SuspendLayout()
        CType(SplitContainer_SecInfo_Order, ComponentModel.ISupportInitialize).BeginInit()
        SplitContainer_SecInfo_Order.Panel1.SuspendLayout()
        SplitContainer_SecInfo_Order.Panel2.SuspendLayout()
        SplitContainer_SecInfo_Order.SuspendLayout()
        Panel_SecInfo.SuspendLayout()
        Panel_Order.SuspendLayout()
        CType(SplitContainer_Level2_TradesAccount, ComponentModel.ISupportInitialize).BeginInit()
        SplitContainer_Level2_TradesAccount.Panel2.SuspendLayout()
        SplitContainer_Level2_TradesAccount.SuspendLayout()
        CType(SplitContainer_Trades_Account, ComponentModel.ISupportInitialize).BeginInit()
        SplitContainer_Trades_Account.Panel2.SuspendLayout()
        SplitContainer_Trades_Account.SuspendLayout()
        CType(SplitContainer_Account, ComponentModel.ISupportInitialize).BeginInit()
        SplitContainer_Account.Panel1.SuspendLayout()
        SplitContainer_Account.Panel2.SuspendLayout()
        SplitContainer_Account.SuspendLayout()
        CType(DgvHolding, ComponentModel.ISupportInitialize).BeginInit()
        TabOrders.SuspendLayout()
        TabPageOrdersAll.SuspendLayout()
        CType(DgvOrdersAll, ComponentModel.ISupportInitialize).BeginInit()
        TabPageOrdersActive.SuspendLayout()
        CType(DgvOrdersOpen, ComponentModel.ISupportInitialize).BeginInit()
        TabPageOrdersCancelled.SuspendLayout()
        CType(DgvOrdersCancelled, ComponentModel.ISupportInitialize).BeginInit()
        TabPageOrdersFilled.SuspendLayout()
        CType(DgvOrdersFilled, ComponentModel.ISupportInitialize).BeginInit()
        TabPage_RecentNews.SuspendLayout()
        CType(DgvRecentNewsList, ComponentModel.ISupportInitialize).BeginInit()
        TabPage_Properties.SuspendLayout()
        TabControl_Property.SuspendLayout()
        TabPage1.SuspendLayout()
        GroupAreaPlay.SuspendLayout()
        CType(GridAreaPlay, ComponentModel.ISupportInitialize).BeginInit()
        GrpPropertiesGrid.SuspendLayout()
        CType(GridProperties, ComponentModel.ISupportInitialize).BeginInit()
        TabPage2.SuspendLayout()
        groupProperty.SuspendLayout()
        GrpPropertyLocation.SuspendLayout()
        TabPage_PrivatePlacement.SuspendLayout()
        grpPP.SuspendLayout()
        TabPage_InstitutePlayer.SuspendLayout()
        TabPage_SettingCompany.SuspendLayout()
        TabPage_SWHTML.SuspendLayout()
        TabPage_Advanced.SuspendLayout()
        CxtMenuProperties.SuspendLayout()
        CxtMenuHoldings.SuspendLayout()
        CxtMenuOrderStatus.SuspendLayout()
        CType(Pic_L1Info, ComponentModel.ISupportInitialize).BeginInit()
        SuspendLayout()
        ' 
        ' Btn_Layout
        ' 
        Btn_Layout.Anchor = AnchorStyles.Top Or AnchorStyles.Right
        Btn_Layout.Font = New Font("Microsoft Sans Serif", 8.25F)
        Btn_Layout.Location = New Point(1622, 1)
        Btn_Layout.Name = "Btn_Layout"
        Btn_Layout.Size = New Size(20, 20)
        Btn_Layout.TabIndex = 148
        Btn_Layout.Text = "V"
        Btn_Layout.UseVisualStyleBackColor = True
        ' 
        ' Btn_LoopShow
        ' 
        Btn_LoopShow.Anchor = AnchorStyles.Top Or AnchorStyles.Right
        Btn_LoopShow.Font = New Font("Microsoft Sans Serif", 8.25F)
        Btn_LoopShow.Location = New Point(1527, 1)
        Btn_LoopShow.Name = "Btn_LoopShow"
        Btn_LoopShow.Size = New Size(33, 19)
        Btn_LoopShow.TabIndex = 147
        Btn_LoopShow.Text = ">"
        Btn_LoopShow.UseVisualStyleBackColor = True
        ' 
        ' BtnShowAccount
        ' 
        BtnShowAccount.Anchor = AnchorStyles.Top Or AnchorStyles.Right
        BtnShowAccount.Font = New Font("Microsoft Sans Serif", 8.25F)
        BtnShowAccount.Location = New Point(1582, 1)
        BtnShowAccount.Name = "BtnShowAccount"
        BtnShowAccount.Size = New Size(20, 20)
        BtnShowAccount.TabIndex = 140
        BtnShowAccount.Text = "A"
        BtnShowAccount.UseVisualStyleBackColor = True
        ' 
        ' ToolStrip1
        ' 
        ToolStrip1.AllowDrop = True
        ToolStrip1.Dock = DockStyle.None
        ToolStrip1.ImageScalingSize = New Size(32, 32)
        ToolStrip1.Items.AddRange(New ToolStripItem() {Cmb_Symbol, ToolStrip_DetailChartNum})
        ToolStrip1.Location = New Point(26, 2)
        ToolStrip1.Name = "ToolStrip1"
        ToolStrip1.Padding = New Padding(0, 0, 2, 0)
        ToolStrip1.Size = New Size(116, 25)
        ToolStrip1.TabIndex = 146
        ToolStrip1.Text = "ToolStrip1"
        ' 
        ' Cmb_Symbol
        ' 
        Cmb_Symbol.FlatStyle = FlatStyle.System
        Cmb_Symbol.Font = New Font("Segoe UI", 8.25F, FontStyle.Bold)
        Cmb_Symbol.MaxDropDownItems = 10
        Cmb_Symbol.Name = "Cmb_Symbol"
        Cmb_Symbol.Size = New Size(75, 25)
        Cmb_Symbol.Text = "CA.SAH"
        ' 
        ' ToolStrip_DetailChartNum
        ' 
        ToolStrip_DetailChartNum.DisplayStyle = ToolStripItemDisplayStyle.Text
        ToolStrip_DetailChartNum.DropDownItems.AddRange(New ToolStripItem() {ToolStripMenuItem2, ToolStripMenuItem3, ToolStripMenuItem4, ToolStripMenuItem5})
        ToolStrip_DetailChartNum.Image = CType(resources.GetObject("ToolStrip_DetailChartNum.Image"), Image)
        ToolStrip_DetailChartNum.ImageTransparentColor = Color.Magenta
        ToolStrip_DetailChartNum.Name = "ToolStrip_DetailChartNum"
        ToolStrip_DetailChartNum.Size = New Size(26, 22)
        ToolStrip_DetailChartNum.Text = "2"
        ' 
        ' ToolStripMenuItem2
        ' 
        ToolStripMenuItem2.Image = CType(resources.GetObject("ToolStripMenuItem2.Image"), Image)
        ToolStripMenuItem2.Name = "ToolStripMenuItem2"
        ToolStripMenuItem2.Size = New Size(80, 22)
        ToolStripMenuItem2.Text = "1"
        ' 
        ' ToolStripMenuItem3
        ' 
        ToolStripMenuItem3.Name = "ToolStripMenuItem3"
        ToolStripMenuItem3.Size = New Size(80, 22)
        ToolStripMenuItem3.Text = "2"
        ' 
        ' ToolStripMenuItem4
        ' 
        ToolStripMenuItem4.Name = "ToolStripMenuItem4"
        ToolStripMenuItem4.Size = New Size(80, 22)
        ToolStripMenuItem4.Text = "3"
        ' 
        ' ToolStripMenuItem5
        ' 
        ToolStripMenuItem5.Name = "ToolStripMenuItem5"
        ToolStripMenuItem5.Size = New Size(80, 22)
        ToolStripMenuItem5.Text = "4"
        ' 
        ' btnEdit
        ' 
        btnEdit.Anchor = AnchorStyles.Top Or AnchorStyles.Right
        btnEdit.Font = New Font("Microsoft Sans Serif", 8.25F)
        btnEdit.Location = New Point(1602, 1)
        btnEdit.Name = "btnEdit"
        btnEdit.Size = New Size(20, 20)
        btnEdit.TabIndex = 141
        btnEdit.Text = "E"
        btnEdit.UseVisualStyleBackColor = True
        ' 
        ' Lbl_CompanyName
        ' 
        Lbl_CompanyName.Anchor = AnchorStyles.Top
        Lbl_CompanyName.AutoSize = True
        Lbl_CompanyName.BackColor = Color.Transparent
        Lbl_CompanyName.Font = New Font("Microsoft YaHei UI", 11.25F, FontStyle.Bold)
        Lbl_CompanyName.ForeColor = Color.Blue
        Lbl_CompanyName.Location = New Point(781, -1)
        Lbl_CompanyName.Name = "Lbl_CompanyName"
        Lbl_CompanyName.Size = New Size(128, 19)
        Lbl_CompanyName.TabIndex = 144
        Lbl_CompanyName.Text = "CompanyName"
        Lbl_CompanyName.TextAlign = ContentAlignment.MiddleCenter
        ' 
        ' LblFrmDetailNum
        ' 
        LblFrmDetailNum.AllowDrop = True
        LblFrmDetailNum.AutoSize = True
        LblFrmDetailNum.Font = New Font("Microsoft Sans Serif", 8.25F, FontStyle.Bold)
        LblFrmDetailNum.Location = New Point(5, 7)
        LblFrmDetailNum.Name = "LblFrmDetailNum"
        LblFrmDetailNum.Size = New Size(18, 13)
        LblFrmDetailNum.TabIndex = 143
        LblFrmDetailNum.Text = "1."
        ' 
        ' BtnShowOrHideL2
        ' 
        BtnShowOrHideL2.Anchor = AnchorStyles.Top Or AnchorStyles.Right
        BtnShowOrHideL2.Font = New Font("Microsoft Sans Serif", 8.25F)
        BtnShowOrHideL2.Location = New Point(1642, 1)
        BtnShowOrHideL2.Name = "BtnShowOrHideL2"
        BtnShowOrHideL2.Size = New Size(20, 20)
        BtnShowOrHideL2.TabIndex = 142
        BtnShowOrHideL2.Text = ">"
        BtnShowOrHideL2.UseVisualStyleBackColor = True
        ' 
        ' Panel1
        ' 
        Panel1.Anchor = AnchorStyles.Top Or AnchorStyles.Bottom Or AnchorStyles.Left Or AnchorStyles.Right
        Panel1.Controls.Add(SplitContainer_ChartAndL2)
        Panel1.Location = New Point(0, 26)
        Panel1.Name = "Panel1"
        Panel1.Size = New Size(1687, 1142)
        Panel1.TabIndex = 150
        ' 
        ' SplitContainer_ChartAndL2
        ' 
        SplitContainer_ChartAndL2.Dock = DockStyle.Fill
        SplitContainer_ChartAndL2.FixedPanel = FixedPanel.Panel2
        SplitContainer_ChartAndL2.Location = New Point(0, 0)
        SplitContainer_ChartAndL2.Name = "SplitContainer_ChartAndL2"
        ' 
        ' SplitContainer_ChartAndL2.Panel1
        ' 
        SplitContainer_ChartAndL2.Panel1.Controls.Add(SplitContainer_Chart)
        SplitContainer_ChartAndL2.Panel1.Controls.Add(SplitContainer_ChartAndNews)
        ' 
        ' SplitContainer_ChartAndL2.Panel2
        ' 
        SplitContainer_ChartAndL2.Panel2.Controls.Add(TabNewsAndOthers)
        SplitContainer_ChartAndL2.Size = New Size(1687, 1142)
        SplitContainer_ChartAndL2.SplitterDistance = 1364
        SplitContainer_ChartAndL2.SplitterWidth = 2
        SplitContainer_ChartAndL2.TabIndex = 0
        ' 
        ' SplitContainer_Chart
        ' 
        SplitContainer_Chart.Dock = DockStyle.Fill
        SplitContainer_Chart.Location = New Point(0, 0)
        SplitContainer_Chart.Name = "SplitContainer_Chart"
        SplitContainer_Chart.Orientation = Orientation.Horizontal
        ' 
        ' SplitContainer_Chart.Panel1
        ' 
        SplitContainer_Chart.Panel1.Controls.Add(SplitContainer_Chart_1_2)
        ' 
        ' SplitContainer_Chart.Panel2
        ' 
        SplitContainer_Chart.Panel2.Controls.Add(SplitContainer_Chart_3_4)
        SplitContainer_Chart.Size = New Size(1364, 1142)
        SplitContainer_Chart.SplitterDistance = 496
        SplitContainer_Chart.SplitterWidth = 1
        SplitContainer_Chart.TabIndex = 0
        ' 
        ' SplitContainer_Chart_1_2
        ' 
        SplitContainer_Chart_1_2.Dock = DockStyle.Fill
        SplitContainer_Chart_1_2.Location = New Point(0, 0)
        SplitContainer_Chart_1_2.Name = "SplitContainer_Chart_1_2"
        SplitContainer_Chart_1_2.Orientation = Orientation.Horizontal
        ' 
        ' SplitContainer_Chart_1_2.Panel1
        ' 
        SplitContainer_Chart_1_2.Panel1.Controls.Add(RtxDescription)
        SplitContainer_Chart_1_2.Size = New Size(1364, 496)
        SplitContainer_Chart_1_2.SplitterDistance = 283
        SplitContainer_Chart_1_2.SplitterWidth = 1
        SplitContainer_Chart_1_2.TabIndex = 88
        ' 
        ' RtxDescription
        ' 
        RtxDescription.BackColor = Color.FromArgb(CByte(255), CByte(255), CByte(210))
        RtxDescription.BorderStyle = BorderStyle.FixedSingle
        RtxDescription.Location = New Point(466, 11)
        RtxDescription.Name = "RtxDescription"
        RtxDescription.ReadOnly = True
        RtxDescription.Size = New Size(408, 203)
        RtxDescription.TabIndex = 0
        RtxDescription.Text = ""
        RtxDescription.Visible = False
        ' 
        ' SplitContainer_Chart_3_4
        ' 
        SplitContainer_Chart_3_4.Cursor = Cursors.HSplit
        SplitContainer_Chart_3_4.Dock = DockStyle.Fill
        SplitContainer_Chart_3_4.Location = New Point(0, 0)
        SplitContainer_Chart_3_4.Name = "SplitContainer_Chart_3_4"
        SplitContainer_Chart_3_4.Orientation = Orientation.Horizontal
        ' 
        ' SplitContainer_Chart_3_4.Panel1
        ' 
        SplitContainer_Chart_3_4.Panel1.Cursor = Cursors.Default
        ' 
        ' SplitContainer_Chart_3_4.Panel2
        ' 
        SplitContainer_Chart_3_4.Panel2.Cursor = Cursors.Default
        SplitContainer_Chart_3_4.Size = New Size(1364, 645)
        SplitContainer_Chart_3_4.SplitterDistance = 468
        SplitContainer_Chart_3_4.SplitterWidth = 1
        SplitContainer_Chart_3_4.TabIndex = 0
        ' 
        ' SplitContainer_ChartAndNews
        ' 
        SplitContainer_ChartAndNews.Dock = DockStyle.Fill
        SplitContainer_ChartAndNews.Location = New Point(0, 0)
        SplitContainer_ChartAndNews.Name = "SplitContainer_ChartAndNews"
        SplitContainer_ChartAndNews.Orientation = Orientation.Horizontal
        SplitContainer_ChartAndNews.Size = New Size(1364, 1142)
        SplitContainer_ChartAndNews.SplitterDistance = 613
        SplitContainer_ChartAndNews.TabIndex = 1
        ' 
        ' TabNewsAndOthers
        ' 
        TabNewsAndOthers.Controls.Add(TabPage_SecMainInfo)
        TabNewsAndOthers.Controls.Add(TabPage_RecentNews)
        TabNewsAndOthers.Controls.Add(TabPage_Related)
        TabNewsAndOthers.Controls.Add(TabPage_Properties)
        TabNewsAndOthers.Controls.Add(TabPage_PrivatePlacement)
        TabNewsAndOthers.Controls.Add(TabPage_InstitutePlayer)
        TabNewsAndOthers.Controls.Add(TabPage_SettingCompany)
        TabNewsAndOthers.Controls.Add(TabPage_Sedar)
        TabNewsAndOthers.Controls.Add(TabPage_SWHTML)
        TabNewsAndOthers.Controls.Add(TabPage_Advanced)
        TabNewsAndOthers.Dock = DockStyle.Fill
        TabNewsAndOthers.ItemSize = New Size(90, 26)
        TabNewsAndOthers.Location = New Point(0, 0)
        TabNewsAndOthers.Margin = New Padding(1)
        TabNewsAndOthers.Name = "TabNewsAndOthers"
        TabNewsAndOthers.SelectedIndex = 0
        TabNewsAndOthers.Size = New Size(321, 1142)
        TabNewsAndOthers.TabIndex = 91
        ' 
        ' TabPage_SecMainInfo
        ' 
        TabPage_SecMainInfo.Controls.Add(SplitContainer_SecInfoAndL2)
        TabPage_SecMainInfo.Location = New Point(4, 30)
        TabPage_SecMainInfo.Name = "TabPage_SecMainInfo"
        TabPage_SecMainInfo.Size = New Size(313, 1108)
        TabPage_SecMainInfo.TabIndex = 12
        TabPage_SecMainInfo.Text = "Info"
        TabPage_SecMainInfo.UseVisualStyleBackColor = True
        ' 
        ' SplitContainer_SecInfoAndL2
        ' 
        SplitContainer_SecInfoAndL2.Dock = DockStyle.Fill
        SplitContainer_SecInfoAndL2.Location = New Point(0, 0)
        SplitContainer_SecInfoAndL2.Name = "SplitContainer_SecInfoAndL2"
        SplitContainer_SecInfoAndL2.Orientation = Orientation.Horizontal
        ' 
        ' SplitContainer_SecInfoAndL2.Panel1
        ' 
        SplitContainer_SecInfoAndL2.Panel1.Controls.Add(SplitContainer_SecInfo_Order)
        ' 
        ' SplitContainer_SecInfoAndL2.Panel2
        ' 
        SplitContainer_SecInfoAndL2.Panel2.Controls.Add(SplitContainer_Level2_TradesAccount)
        SplitContainer_SecInfoAndL2.Size = New Size(313, 1108)
        SplitContainer_SecInfoAndL2.SplitterDistance = 248
        SplitContainer_SecInfoAndL2.SplitterWidth = 1
        SplitContainer_SecInfoAndL2.TabIndex = 0
        ' 
        ' SplitContainer_SecInfo_Order
        ' 
        SplitContainer_SecInfo_Order.Dock = DockStyle.Fill
        SplitContainer_SecInfo_Order.FixedPanel = FixedPanel.Panel1
        SplitContainer_SecInfo_Order.Location = New Point(0, 0)
        SplitContainer_SecInfo_Order.Name = "SplitContainer_SecInfo_Order"
        SplitContainer_SecInfo_Order.Orientation = Orientation.Horizontal
        ' 
        ' SplitContainer_SecInfo_Order.Panel1
        ' 
        SplitContainer_SecInfo_Order.Panel1.Controls.Add(Panel_SecInfo)
        ' 
        ' SplitContainer_SecInfo_Order.Panel2
        ' 
        SplitContainer_SecInfo_Order.Panel2.Controls.Add(Panel_Order)
        SplitContainer_SecInfo_Order.Size = New Size(313, 248)
        SplitContainer_SecInfo_Order.SplitterDistance = 156
        SplitContainer_SecInfo_Order.SplitterWidth = 1
        SplitContainer_SecInfo_Order.TabIndex = 125
        ' 
        ' Panel_SecInfo
        ' 
        Panel_SecInfo.AutoScroll = True
        Panel_SecInfo.Controls.Add(Lbl_L1_Vol)
        Panel_SecInfo.Controls.Add(Label3)
        Panel_SecInfo.Controls.Add(lblLiability1)
        Panel_SecInfo.Controls.Add(lblTotalAsset1)
        Panel_SecInfo.Controls.Add(lblCashAsset1)
        Panel_SecInfo.Controls.Add(lblCash1)
        Panel_SecInfo.Controls.Add(Lbl_DayLow)
        Panel_SecInfo.Controls.Add(Lbl_ERDate)
        Panel_SecInfo.Controls.Add(Label1)
        Panel_SecInfo.Controls.Add(Lbl_FS_Name)
        Panel_SecInfo.Controls.Add(Lbl_DayClose)
        Panel_SecInfo.Controls.Add(Lbl_DayOpen)
        Panel_SecInfo.Controls.Add(Lbl_DayHigh)
        Panel_SecInfo.Controls.Add(Label_Open)
        Panel_SecInfo.Controls.Add(Label_Close)
        Panel_SecInfo.Controls.Add(Label_Low)
        Panel_SecInfo.Controls.Add(Label_High)
        Panel_SecInfo.Controls.Add(LblLink_InsiderTrades)
        Panel_SecInfo.Controls.Add(LblLink_Management)
        Panel_SecInfo.Controls.Add(LblLink_Related)
        Panel_SecInfo.Controls.Add(Label7)
        Panel_SecInfo.Controls.Add(Label2)
        Panel_SecInfo.Controls.Add(Lbl_CompanyAddress)
        Panel_SecInfo.Controls.Add(Lbl_InsiderOwn)
        Panel_SecInfo.Controls.Add(Lbl_ER_Date)
        Panel_SecInfo.Controls.Add(Lbl_InstituteOwn)
        Panel_SecInfo.Controls.Add(Lbl_PhoneNumber)
        Panel_SecInfo.Controls.Add(Lbl_FS)
        Panel_SecInfo.Controls.Add(Lbl_TotalLiabilities)
        Panel_SecInfo.Controls.Add(Lbl_TotalAsset)
        Panel_SecInfo.Controls.Add(Lbl_OS)
        Panel_SecInfo.Controls.Add(Lbl_Sector_5)
        Panel_SecInfo.Controls.Add(Lbl_CashAsset)
        Panel_SecInfo.Controls.Add(Lbl_Cash)
        Panel_SecInfo.Controls.Add(Lbl_Sector_4)
        Panel_SecInfo.Controls.Add(Label8)
        Panel_SecInfo.Controls.Add(Lbl_Related)
        Panel_SecInfo.Controls.Add(Lbl_Sector_2)
        Panel_SecInfo.Controls.Add(Lbl_HoldingsInAccounts)
        Panel_SecInfo.Controls.Add(Lbl_Sector_1)
        Panel_SecInfo.Controls.Add(Lbl_Sector_0)
        Panel_SecInfo.Controls.Add(Lbl_TotalAssetValuePerShare)
        Panel_SecInfo.Controls.Add(Lbl_OrdersInAccounts)
        Panel_SecInfo.Controls.Add(Lbl_CashAssetValuePerShare)
        Panel_SecInfo.Controls.Add(Lbl_CashValuePerShare)
        Panel_SecInfo.Controls.Add(LblOtherSymbol)
        Panel_SecInfo.Controls.Add(lbl_SedarDate)
        Panel_SecInfo.Controls.Add(Lbl_OtherSymbol)
        Panel_SecInfo.Dock = DockStyle.Fill
        Panel_SecInfo.Font = New Font("Microsoft YaHei UI", 8.25F)
        Panel_SecInfo.Location = New Point(0, 0)
        Panel_SecInfo.Name = "Panel_SecInfo"
        Panel_SecInfo.Size = New Size(313, 156)
        Panel_SecInfo.TabIndex = 123
        ' 
        ' Lbl_L1_Vol
        ' 
        Lbl_L1_Vol.AutoSize = True
        Lbl_L1_Vol.BackColor = Color.FromArgb(CByte(255), CByte(255), CByte(192))
        Lbl_L1_Vol.Font = New Font("Microsoft YaHei", 8.25F, FontStyle.Bold, GraphicsUnit.Point, CByte(0))
        Lbl_L1_Vol.Location = New Point(255, 4)
        Lbl_L1_Vol.Name = "Lbl_L1_Vol"
        InitializeComponentPart2()
        InitializeComponentPart3()
        InitializeComponentPart4()
        InitializeComponentPart5()
    End Sub
End Class
