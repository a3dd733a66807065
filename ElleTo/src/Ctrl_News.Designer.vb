Partial Class Ctrl_News
    Inherits System.Windows.Forms.UserControl

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        components = New ComponentModel.Container()
        Dim resources As ComponentModel.ComponentResourceManager = New ComponentModel.ComponentResourceManager(GetType(Ctrl_News))
        Timer_NotShowScrollBar = New Timer(components)
        CtxtMStripRemoveKeyWord = New ContextMenuStrip(components)
        RemoveToolStripMenuItem = New ToolStripMenuItem()
        SplitContainer_NewsList = New SplitContainer()
        SplitContainer_NewsCA_NewsUS = New SplitContainer()
        SplitContainer_ImPortant_ChangeNewSymbol = New SplitContainer()
        GridNewsSymbolChg = New DataGridView()
        DataGridViewTextBoxColumn16 = New DataGridViewTextBoxColumn()
        DataGridViewTextBoxColumn18 = New DataGridViewTextBoxColumn()
        ColLastPrice = New DataGridViewTextBoxColumn()
        DataGridViewTextBoxColumn23 = New DataGridViewTextBoxColumn()
        DataGridViewTextBoxColumn24 = New DataGridViewTextBoxColumn()
        DataGridViewTextBoxColumn25 = New DataGridViewTextBoxColumn()
        DataGridViewTextBoxColumn26 = New DataGridViewTextBoxColumn()
        DataGridViewTextBoxColumn27 = New DataGridViewTextBoxColumn()
        GrpNewsSetting = New GroupBox()
        Chk_AlwaysShowNewsWithHorO = New CheckBox()
        Chk_OnlyShowNewsWithKeyWords_US = New CheckBox()
        Chk_OnlyShowNewsWithKeyWords_CA = New CheckBox()
        Chk_ShowNewsGetTime = New CheckBox()
        Chk_ShowSecDetail = New CheckBox()
        Chk_ShowSedarNews = New CheckBox()
        Label6 = New Label()
        Label5 = New Label()
        Label3 = New Label()
        TxtNewsUSPriceMax = New TextBox()
        TxtNewsUSPriceMin = New TextBox()
        BtnApplyNewsPrice = New Button()
        Label2 = New Label()
        BtnRemoveKeyWords = New Button()
        BtnAddKeyWords = New Button()
        lblKeyWords = New Label()
        txtKeyWords = New TextBox()
        ListBoxKeyWords = New ListBox()
        TxtNewsCAPriceMax = New TextBox()
        TxtNewsCAPriceMin = New TextBox()
        btnCloseNewsSetting = New Button()
        SplitContainer_Sedar_CA_US = New SplitContainer()
        grpNewsSearch = New GroupBox()
        btnHideNewsSearch = New Button()
        Label47 = New Label()
        cmbSortBy = New ComboBox()
        Label48 = New Label()
        txtDateTo = New TextBox()
        btnSubmit = New Button()
        Label50 = New Label()
        txtSearchKeyWords = New TextBox()
        Label66 = New Label()
        txtDateFrom = New TextBox()
        Btn_NewsSearch = New Button()
        BtnClearSymbolList = New Button()
        Label7 = New Label()
        Cmb_NewsSearch_ExChange = New ComboBox()
        BtnSendSymbolToWatchList = New Button()
        BtnGetSecList = New Button()
        TabNewsProcess = New TabControl()
        TabPage4 = New TabPage()
        Rbt_PP_Closed = New RadioButton()
        Rbt_PP_Planed = New RadioButton()
        Btn_NewsProcess_Save = New Button()
        Label8 = New Label()
        Txt_NewsProcess_PPClosedDate = New TextBox()
        Txt_NewsProcess_PPVolume = New TextBox()
        Txt_NewsProcess_PPPrice = New TextBox()
        Label9 = New Label()
        Label10 = New Label()
        Label11 = New Label()
        Txt_NewsProcess_Symbol = New TextBox()
        Label12 = New Label()
        TabPage5 = New TabPage()
        TabPage6 = New TabPage()
        TabPage7 = New TabPage()
        TabPage8 = New TabPage()
        TabPage9 = New TabPage()
        TabPage10 = New TabPage()
        Btn_SeparateMergeNews = New Button()
        BtnNextPick = New Button()
        BtnPrePick = New Button()
        Btn_SaveNews = New Button()
        BtnNewsSetting = New Button()
        Btn_GeneralNews = New Button()
        Btn_Sedar = New Button()
        Btn_Search = New Button()
        Btn_NewsProcess = New Button()
        Panel_GeneralNews = New Panel()
        Panel_Sedar = New Panel()
        Panel_NewsSearch = New Panel()
        Panel_NewsProcess = New Panel()
        CtxtMStripRemoveKeyWord.SuspendLayout()
        CType(SplitContainer_NewsList, ComponentModel.ISupportInitialize).BeginInit()
        SplitContainer_NewsList.Panel1.SuspendLayout()
        SplitContainer_NewsList.Panel2.SuspendLayout()
        SplitContainer_NewsList.SuspendLayout()
        CType(SplitContainer_NewsCA_NewsUS, ComponentModel.ISupportInitialize).BeginInit()
        SplitContainer_NewsCA_NewsUS.SuspendLayout()
        CType(SplitContainer_ImPortant_ChangeNewSymbol, ComponentModel.ISupportInitialize).BeginInit()
        SplitContainer_ImPortant_ChangeNewSymbol.Panel2.SuspendLayout()
        SplitContainer_ImPortant_ChangeNewSymbol.SuspendLayout()
        CType(GridNewsSymbolChg, ComponentModel.ISupportInitialize).BeginInit()
        GrpNewsSetting.SuspendLayout()
        CType(SplitContainer_Sedar_CA_US, ComponentModel.ISupportInitialize).BeginInit()
        SplitContainer_Sedar_CA_US.SuspendLayout()
        grpNewsSearch.SuspendLayout()
        TabNewsProcess.SuspendLayout()
        TabPage4.SuspendLayout()
        Panel_GeneralNews.SuspendLayout()
        Panel_Sedar.SuspendLayout()
        Panel_NewsSearch.SuspendLayout()
        Panel_NewsProcess.SuspendLayout()
        SuspendLayout()
        ' 
        ' Timer_NotShowScrollBar
        ' 
        Timer_NotShowScrollBar.Interval = 30000
        ' 
        ' CtxtMStripRemoveKeyWord
        ' 
        CtxtMStripRemoveKeyWord.ImageScalingSize = New Size(32, 32)
        CtxtMStripRemoveKeyWord.Items.AddRange(New ToolStripItem() {RemoveToolStripMenuItem})
        CtxtMStripRemoveKeyWord.Name = "CtxtMStripRemoveKeyWord"
        CtxtMStripRemoveKeyWord.Size = New Size(118, 26)
        ' 
        ' RemoveToolStripMenuItem
        ' 
        RemoveToolStripMenuItem.Name = "RemoveToolStripMenuItem"
        RemoveToolStripMenuItem.Size = New Size(117, 22)
        RemoveToolStripMenuItem.Text = "Remove"
        ' 
        ' SplitContainer_NewsList
        ' 
        SplitContainer_NewsList.Dock = DockStyle.Fill
        SplitContainer_NewsList.Location = New Point(0, 0)
        SplitContainer_NewsList.Margin = New Padding(4, 3, 4, 3)
        SplitContainer_NewsList.Name = "SplitContainer_NewsList"
        SplitContainer_NewsList.Orientation = Orientation.Horizontal
        ' 
        ' SplitContainer_NewsList.Panel1
        ' 
        SplitContainer_NewsList.Panel1.Controls.Add(SplitContainer_NewsCA_NewsUS)
        ' 
        ' SplitContainer_NewsList.Panel2
        ' 
        SplitContainer_NewsList.Panel2.Controls.Add(SplitContainer_ImPortant_ChangeNewSymbol)
        SplitContainer_NewsList.Size = New Size(840, 286)
        SplitContainer_NewsList.SplitterDistance = 172
        SplitContainer_NewsList.SplitterWidth = 1
        SplitContainer_NewsList.TabIndex = 0
        ' 
        ' SplitContainer_NewsCA_NewsUS
        ' 
        SplitContainer_NewsCA_NewsUS.Dock = DockStyle.Fill
        SplitContainer_NewsCA_NewsUS.Location = New Point(0, 0)
        SplitContainer_NewsCA_NewsUS.Margin = New Padding(4, 3, 4, 3)
        SplitContainer_NewsCA_NewsUS.Name = "SplitContainer_NewsCA_NewsUS"
        SplitContainer_NewsCA_NewsUS.Orientation = Orientation.Horizontal
        SplitContainer_NewsCA_NewsUS.Size = New Size(840, 172)
        SplitContainer_NewsCA_NewsUS.SplitterDistance = 116
        SplitContainer_NewsCA_NewsUS.SplitterWidth = 1
        SplitContainer_NewsCA_NewsUS.TabIndex = 33
        ' 
        ' SplitContainer_ImPortant_ChangeNewSymbol
        ' 
        SplitContainer_ImPortant_ChangeNewSymbol.Dock = DockStyle.Fill
        SplitContainer_ImPortant_ChangeNewSymbol.Location = New Point(0, 0)
        SplitContainer_ImPortant_ChangeNewSymbol.Name = "SplitContainer_ImPortant_ChangeNewSymbol"
        SplitContainer_ImPortant_ChangeNewSymbol.Orientation = Orientation.Horizontal
        ' 
        ' SplitContainer_ImPortant_ChangeNewSymbol.Panel2
        ' 
        SplitContainer_ImPortant_ChangeNewSymbol.Panel2.Controls.Add(GridNewsSymbolChg)
        SplitContainer_ImPortant_ChangeNewSymbol.Size = New Size(840, 113)
        SplitContainer_ImPortant_ChangeNewSymbol.SplitterDistance = 76
        SplitContainer_ImPortant_ChangeNewSymbol.SplitterWidth = 1
        SplitContainer_ImPortant_ChangeNewSymbol.TabIndex = 0
        ' 
        ' GridNewsSymbolChg
        ' 
        GridNewsSymbolChg.AllowUserToAddRows = False
        GridNewsSymbolChg.AllowUserToDeleteRows = False
        GridNewsSymbolChg.AllowUserToResizeRows = False
        GridNewsSymbolChg.AutoSizeRowsMode = DataGridViewAutoSizeRowsMode.DisplayedCells
        GridNewsSymbolChg.ColumnHeadersHeightSizeMode = DataGridViewColumnHeadersHeightSizeMode.AutoSize
        GridNewsSymbolChg.Columns.AddRange(New DataGridViewColumn() {DataGridViewTextBoxColumn16, DataGridViewTextBoxColumn18, ColLastPrice, DataGridViewTextBoxColumn23, DataGridViewTextBoxColumn24, DataGridViewTextBoxColumn25, DataGridViewTextBoxColumn26, DataGridViewTextBoxColumn27})
        GridNewsSymbolChg.Dock = DockStyle.Fill
        GridNewsSymbolChg.EditMode = DataGridViewEditMode.EditProgrammatically
        GridNewsSymbolChg.Location = New Point(0, 0)
        GridNewsSymbolChg.Margin = New Padding(4, 3, 4, 3)
        GridNewsSymbolChg.MultiSelect = False
        GridNewsSymbolChg.Name = "GridNewsSymbolChg"
        GridNewsSymbolChg.RowHeadersWidth = 82
        GridNewsSymbolChg.SelectionMode = DataGridViewSelectionMode.FullRowSelect
        GridNewsSymbolChg.Size = New Size(840, 36)
        GridNewsSymbolChg.TabIndex = 33
        ' 
        ' DataGridViewTextBoxColumn16
        ' 
        DataGridViewTextBoxColumn16.AutoSizeMode = DataGridViewAutoSizeColumnMode.DisplayedCells
        DataGridViewTextBoxColumn16.HeaderText = "ID"
        DataGridViewTextBoxColumn16.MinimumWidth = 10
        DataGridViewTextBoxColumn16.Name = "DataGridViewTextBoxColumn16"
        DataGridViewTextBoxColumn16.Width = 43
        ' 
        ' DataGridViewTextBoxColumn18
        ' 
        DataGridViewTextBoxColumn18.AutoSizeMode = DataGridViewAutoSizeColumnMode.DisplayedCells
        DataGridViewTextBoxColumn18.HeaderText = "Symbol"
        DataGridViewTextBoxColumn18.MinimumWidth = 10
        DataGridViewTextBoxColumn18.Name = "DataGridViewTextBoxColumn18"
        DataGridViewTextBoxColumn18.Width = 72
        ' 
        ' ColLastPrice
        ' 
        ColLastPrice.AutoSizeMode = DataGridViewAutoSizeColumnMode.DisplayedCells
        ColLastPrice.HeaderText = "LastPrice"
        ColLastPrice.MinimumWidth = 10
        ColLastPrice.Name = "ColLastPrice"
        ColLastPrice.Width = 79
        ' 
        ' DataGridViewTextBoxColumn23
        ' 
        DataGridViewTextBoxColumn23.AutoSizeMode = DataGridViewAutoSizeColumnMode.DisplayedCells
        DataGridViewTextBoxColumn23.HeaderText = "PublishTime"
        DataGridViewTextBoxColumn23.MinimumWidth = 10
        DataGridViewTextBoxColumn23.Name = "DataGridViewTextBoxColumn23"
        DataGridViewTextBoxColumn23.Width = 97
        ' 
        ' DataGridViewTextBoxColumn24
        ' 
        DataGridViewTextBoxColumn24.HeaderText = "NewsGetTime"
        DataGridViewTextBoxColumn24.MinimumWidth = 10
        DataGridViewTextBoxColumn24.Name = "DataGridViewTextBoxColumn24"
        DataGridViewTextBoxColumn24.Width = 110
        ' 
        ' DataGridViewTextBoxColumn25
        ' 
        DataGridViewTextBoxColumn25.AutoSizeMode = DataGridViewAutoSizeColumnMode.DisplayedCells
        DataGridViewTextBoxColumn25.HeaderText = "Source"
        DataGridViewTextBoxColumn25.MinimumWidth = 10
        DataGridViewTextBoxColumn25.Name = "DataGridViewTextBoxColumn25"
        DataGridViewTextBoxColumn25.Width = 68
        ' 
        ' DataGridViewTextBoxColumn26
        ' 
        DataGridViewTextBoxColumn26.AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill
        DataGridViewTextBoxColumn26.HeaderText = "Title"
        DataGridViewTextBoxColumn26.MinimumWidth = 10
        DataGridViewTextBoxColumn26.Name = "DataGridViewTextBoxColumn26"
        ' 
        ' DataGridViewTextBoxColumn27
        ' 
        DataGridViewTextBoxColumn27.HeaderText = "Link"
        DataGridViewTextBoxColumn27.MinimumWidth = 10
        DataGridViewTextBoxColumn27.Name = "DataGridViewTextBoxColumn27"
        DataGridViewTextBoxColumn27.ReadOnly = True
        DataGridViewTextBoxColumn27.Visible = False
        DataGridViewTextBoxColumn27.Width = 200
        ' 
        ' GrpNewsSetting
        ' 
        GrpNewsSetting.BackColor = Color.FromArgb(CByte(255), CByte(255), CByte(215))
        GrpNewsSetting.Controls.Add(Chk_AlwaysShowNewsWithHorO)
        GrpNewsSetting.Controls.Add(Chk_OnlyShowNewsWithKeyWords_US)
        GrpNewsSetting.Controls.Add(Chk_OnlyShowNewsWithKeyWords_CA)
        GrpNewsSetting.Controls.Add(Chk_ShowNewsGetTime)
        GrpNewsSetting.Controls.Add(Chk_ShowSecDetail)
        GrpNewsSetting.Controls.Add(Chk_ShowSedarNews)
        GrpNewsSetting.Controls.Add(Label6)
        GrpNewsSetting.Controls.Add(Label5)
        GrpNewsSetting.Controls.Add(Label3)
        GrpNewsSetting.Controls.Add(TxtNewsUSPriceMax)
        GrpNewsSetting.Controls.Add(TxtNewsUSPriceMin)
        GrpNewsSetting.Controls.Add(BtnApplyNewsPrice)
        GrpNewsSetting.Controls.Add(Label2)
        GrpNewsSetting.Controls.Add(BtnRemoveKeyWords)
        GrpNewsSetting.Controls.Add(BtnAddKeyWords)
        GrpNewsSetting.Controls.Add(lblKeyWords)
        GrpNewsSetting.Controls.Add(txtKeyWords)
        GrpNewsSetting.Controls.Add(ListBoxKeyWords)
        GrpNewsSetting.Controls.Add(TxtNewsCAPriceMax)
        GrpNewsSetting.Controls.Add(TxtNewsCAPriceMin)
        GrpNewsSetting.Controls.Add(btnCloseNewsSetting)
        GrpNewsSetting.Font = New Font("Segoe UI", 8.25F)
        GrpNewsSetting.Location = New Point(26, 44)
        GrpNewsSetting.Margin = New Padding(4, 3, 4, 3)
        GrpNewsSetting.Name = "GrpNewsSetting"
        GrpNewsSetting.Padding = New Padding(4, 3, 4, 3)
        GrpNewsSetting.Size = New Size(369, 444)
        GrpNewsSetting.TabIndex = 32
        GrpNewsSetting.TabStop = False
        GrpNewsSetting.Text = "消息显示设置"
        ' 
        ' Chk_AlwaysShowNewsWithHorO
        ' 
        Chk_AlwaysShowNewsWithHorO.AutoSize = True
        Chk_AlwaysShowNewsWithHorO.Checked = True
        Chk_AlwaysShowNewsWithHorO.CheckState = CheckState.Checked
        Chk_AlwaysShowNewsWithHorO.Location = New Point(5, 20)
        Chk_AlwaysShowNewsWithHorO.Name = "Chk_AlwaysShowNewsWithHorO"
        Chk_AlwaysShowNewsWithHorO.Size = New Size(246, 17)
        Chk_AlwaysShowNewsWithHorO.TabIndex = 25
        Chk_AlwaysShowNewsWithHorO.Text = "Always Show News With Holding Or Order"
        Chk_AlwaysShowNewsWithHorO.UseVisualStyleBackColor = True
        ' 
        ' Chk_OnlyShowNewsWithKeyWords_US
        ' 
        Chk_OnlyShowNewsWithKeyWords_US.AutoSize = True
        Chk_OnlyShowNewsWithKeyWords_US.Location = New Point(89, 126)
        Chk_OnlyShowNewsWithKeyWords_US.Name = "Chk_OnlyShowNewsWithKeyWords_US"
        Chk_OnlyShowNewsWithKeyWords_US.Size = New Size(174, 17)
        Chk_OnlyShowNewsWithKeyWords_US.TabIndex = 24
        Chk_OnlyShowNewsWithKeyWords_US.Text = "OnlyShowWithKeyWords_US"
        Chk_OnlyShowNewsWithKeyWords_US.UseVisualStyleBackColor = True
        ' 
        ' Chk_OnlyShowNewsWithKeyWords_CA
        ' 
        Chk_OnlyShowNewsWithKeyWords_CA.AutoSize = True
        Chk_OnlyShowNewsWithKeyWords_CA.Location = New Point(89, 74)
        Chk_OnlyShowNewsWithKeyWords_CA.Name = "Chk_OnlyShowNewsWithKeyWords_CA"
        Chk_OnlyShowNewsWithKeyWords_CA.Size = New Size(174, 17)
        Chk_OnlyShowNewsWithKeyWords_CA.TabIndex = 23
        Chk_OnlyShowNewsWithKeyWords_CA.Text = "OnlyShowWithKeyWords_CA"
        Chk_OnlyShowNewsWithKeyWords_CA.UseVisualStyleBackColor = True
        ' 
        ' Chk_ShowNewsGetTime
        ' 
        Chk_ShowNewsGetTime.AutoSize = True
        Chk_ShowNewsGetTime.Location = New Point(110, 157)
        Chk_ShowNewsGetTime.Name = "Chk_ShowNewsGetTime"
        Chk_ShowNewsGetTime.Size = New Size(125, 17)
        Chk_ShowNewsGetTime.TabIndex = 22
        Chk_ShowNewsGetTime.Text = "ShowNewsGetTime"
        Chk_ShowNewsGetTime.UseVisualStyleBackColor = True
        ' 
        ' Chk_ShowSecDetail
        ' 
        Chk_ShowSecDetail.AutoSize = True
        Chk_ShowSecDetail.Checked = True
        Chk_ShowSecDetail.CheckState = CheckState.Checked
        Chk_ShowSecDetail.Location = New Point(249, 157)
        Chk_ShowSecDetail.Name = "Chk_ShowSecDetail"
        Chk_ShowSecDetail.Size = New Size(102, 17)
        Chk_ShowSecDetail.TabIndex = 21
        Chk_ShowSecDetail.Text = "ShowSecDetail"
        Chk_ShowSecDetail.UseVisualStyleBackColor = True
        ' 
        ' Chk_ShowSedarNews
        ' 
        Chk_ShowSedarNews.AutoSize = True
        Chk_ShowSedarNews.Location = New Point(4, 157)
        Chk_ShowSedarNews.Name = "Chk_ShowSedarNews"
        Chk_ShowSedarNews.Size = New Size(84, 17)
        Chk_ShowSedarNews.TabIndex = 20
        Chk_ShowSedarNews.Text = "ShowSedar"
        Chk_ShowSedarNews.UseVisualStyleBackColor = True
        ' 
        ' Label6
        ' 
        Label6.AutoSize = True
        Label6.Location = New Point(1, 100)
        Label6.Margin = New Padding(4, 0, 4, 0)
        Label6.Name = "Label6"
        Label6.Size = New Size(118, 13)
        Label6.TabIndex = 19
        Label6.Text = "US News Price Range:"
        ' 
        ' Label5
        ' 
        Label5.AutoSize = True
        Label5.Location = New Point(1, 48)
        Label5.Margin = New Padding(4, 0, 4, 0)
        Label5.Name = "Label5"
        Label5.Size = New Size(118, 13)
        Label5.TabIndex = 18
        Label5.Text = "CA News Price Range:"
        ' 
        ' Label3
        ' 
        Label3.AutoSize = True
        Label3.Location = New Point(184, 100)
        Label3.Margin = New Padding(4, 0, 4, 0)
        Label3.Name = "Label3"
        Label3.Size = New Size(21, 13)
        Label3.TabIndex = 17
        Label3.Text = "to:"
        ' 
        ' TxtNewsUSPriceMax
        ' 
        TxtNewsUSPriceMax.Location = New Point(213, 97)
        TxtNewsUSPriceMax.Margin = New Padding(4, 3, 4, 3)
        TxtNewsUSPriceMax.Name = "TxtNewsUSPriceMax"
        TxtNewsUSPriceMax.Size = New Size(53, 22)
        TxtNewsUSPriceMax.TabIndex = 15
        TxtNewsUSPriceMax.TextAlign = HorizontalAlignment.Right
        ' 
        ' TxtNewsUSPriceMin
        ' 
        TxtNewsUSPriceMin.Location = New Point(132, 97)
        TxtNewsUSPriceMin.Margin = New Padding(4, 3, 4, 3)
        TxtNewsUSPriceMin.Name = "TxtNewsUSPriceMin"
        TxtNewsUSPriceMin.Size = New Size(44, 22)
        TxtNewsUSPriceMin.TabIndex = 14
        TxtNewsUSPriceMin.TextAlign = HorizontalAlignment.Right
        ' 
        ' BtnApplyNewsPrice
        ' 
        BtnApplyNewsPrice.Anchor = AnchorStyles.Top Or AnchorStyles.Right
        BtnApplyNewsPrice.Location = New Point(280, 10)
        BtnApplyNewsPrice.Margin = New Padding(4, 3, 4, 3)
        BtnApplyNewsPrice.Name = "BtnApplyNewsPrice"
        BtnApplyNewsPrice.Size = New Size(48, 25)
        BtnApplyNewsPrice.TabIndex = 13
        BtnApplyNewsPrice.Text = "Apply"
        BtnApplyNewsPrice.UseVisualStyleBackColor = True
        ' 
        ' Label2
        ' 
        Label2.AutoSize = True
        Label2.Location = New Point(184, 48)
        Label2.Margin = New Padding(4, 0, 4, 0)
        Label2.Name = "Label2"
        Label2.Size = New Size(21, 13)
        Label2.TabIndex = 12
        Label2.Text = "to:"
        ' 
        ' BtnRemoveKeyWords
        ' 
        BtnRemoveKeyWords.Location = New Point(202, 201)
        BtnRemoveKeyWords.Margin = New Padding(4, 3, 4, 3)
        BtnRemoveKeyWords.Name = "BtnRemoveKeyWords"
        BtnRemoveKeyWords.Size = New Size(100, 25)
        BtnRemoveKeyWords.TabIndex = 10
        BtnRemoveKeyWords.Text = "Remove"
        BtnRemoveKeyWords.UseVisualStyleBackColor = True
        ' 
        ' BtnAddKeyWords
        ' 
        BtnAddKeyWords.Location = New Point(116, 201)
        BtnAddKeyWords.Margin = New Padding(4, 3, 4, 3)
        BtnAddKeyWords.Name = "BtnAddKeyWords"
        BtnAddKeyWords.Size = New Size(79, 25)
        BtnAddKeyWords.TabIndex = 9
        BtnAddKeyWords.Text = "Add"
        BtnAddKeyWords.UseVisualStyleBackColor = True
        ' 
        ' lblKeyWords
        ' 
        lblKeyWords.AutoSize = True
        lblKeyWords.Location = New Point(4, 186)
        lblKeyWords.Margin = New Padding(4, 0, 4, 0)
        lblKeyWords.Name = "lblKeyWords"
        lblKeyWords.Size = New Size(61, 13)
        lblKeyWords.TabIndex = 8
        lblKeyWords.Text = "KeyWords:"
        ' 
        ' txtKeyWords
        ' 
        txtKeyWords.Location = New Point(5, 204)
        txtKeyWords.Margin = New Padding(4, 3, 4, 3)
        txtKeyWords.Name = "txtKeyWords"
        txtKeyWords.Size = New Size(103, 22)
        txtKeyWords.TabIndex = 7
        ' 
        ' ListBoxKeyWords
        ' 
        ListBoxKeyWords.ContextMenuStrip = CtxtMStripRemoveKeyWord
        ListBoxKeyWords.FormattingEnabled = True
        ListBoxKeyWords.ItemHeight = 13
        ListBoxKeyWords.Location = New Point(4, 232)
        ListBoxKeyWords.Margin = New Padding(4, 3, 4, 3)
        ListBoxKeyWords.Name = "ListBoxKeyWords"
        ListBoxKeyWords.Size = New Size(357, 199)
        ListBoxKeyWords.TabIndex = 6
        ' 
        ' TxtNewsCAPriceMax
        ' 
        TxtNewsCAPriceMax.Location = New Point(213, 45)
        TxtNewsCAPriceMax.Margin = New Padding(4, 3, 4, 3)
        TxtNewsCAPriceMax.Name = "TxtNewsCAPriceMax"
        TxtNewsCAPriceMax.Size = New Size(53, 22)
        TxtNewsCAPriceMax.TabIndex = 5
        TxtNewsCAPriceMax.TextAlign = HorizontalAlignment.Right
        ' 
        ' TxtNewsCAPriceMin
        ' 
        TxtNewsCAPriceMin.Location = New Point(132, 45)
        TxtNewsCAPriceMin.Margin = New Padding(4, 3, 4, 3)
        TxtNewsCAPriceMin.Name = "TxtNewsCAPriceMin"
        TxtNewsCAPriceMin.Size = New Size(44, 22)
        TxtNewsCAPriceMin.TabIndex = 2
        TxtNewsCAPriceMin.TextAlign = HorizontalAlignment.Right
        ' 
        ' btnCloseNewsSetting
        ' 
        btnCloseNewsSetting.Anchor = AnchorStyles.Top Or AnchorStyles.Right
        btnCloseNewsSetting.Location = New Point(336, 10)
        btnCloseNewsSetting.Margin = New Padding(4, 3, 4, 3)
        btnCloseNewsSetting.Name = "btnCloseNewsSetting"
        btnCloseNewsSetting.Size = New Size(26, 22)
        btnCloseNewsSetting.TabIndex = 0
        btnCloseNewsSetting.Text = "X"
        btnCloseNewsSetting.UseVisualStyleBackColor = True
        ' 
        ' SplitContainer_Sedar_CA_US
        ' 
        SplitContainer_Sedar_CA_US.Dock = DockStyle.Fill
        SplitContainer_Sedar_CA_US.Location = New Point(0, 0)
        SplitContainer_Sedar_CA_US.Margin = New Padding(4, 3, 4, 3)
        SplitContainer_Sedar_CA_US.Name = "SplitContainer_Sedar_CA_US"
        SplitContainer_Sedar_CA_US.Orientation = Orientation.Horizontal
        SplitContainer_Sedar_CA_US.Size = New Size(426, 120)
        SplitContainer_Sedar_CA_US.SplitterDistance = 81
        SplitContainer_Sedar_CA_US.SplitterWidth = 5
        SplitContainer_Sedar_CA_US.TabIndex = 34
        ' 
        ' grpNewsSearch
        ' 
        grpNewsSearch.BackColor = Color.FromArgb(CByte(255), CByte(255), CByte(235))
        grpNewsSearch.Controls.Add(btnHideNewsSearch)
        grpNewsSearch.Controls.Add(Label47)
        grpNewsSearch.Controls.Add(cmbSortBy)
        grpNewsSearch.Controls.Add(Label48)
        grpNewsSearch.Controls.Add(txtDateTo)
        grpNewsSearch.Controls.Add(btnSubmit)
        grpNewsSearch.Controls.Add(Label50)
        grpNewsSearch.Controls.Add(txtSearchKeyWords)
        grpNewsSearch.Controls.Add(Label66)
        grpNewsSearch.Controls.Add(txtDateFrom)
        grpNewsSearch.Font = New Font("Segoe UI", 8.25F)
        grpNewsSearch.Location = New Point(7, 57)
        grpNewsSearch.Margin = New Padding(4, 3, 4, 3)
        grpNewsSearch.Name = "grpNewsSearch"
        grpNewsSearch.Padding = New Padding(4, 3, 4, 3)
        grpNewsSearch.Size = New Size(458, 218)
        grpNewsSearch.TabIndex = 51
        grpNewsSearch.TabStop = False
        grpNewsSearch.Text = "NewsSearch"
        grpNewsSearch.Visible = False
        ' 
        ' btnHideNewsSearch
        ' 
        btnHideNewsSearch.Location = New Point(415, 10)
        btnHideNewsSearch.Margin = New Padding(4, 3, 4, 3)
        btnHideNewsSearch.Name = "btnHideNewsSearch"
        btnHideNewsSearch.Size = New Size(21, 22)
        btnHideNewsSearch.TabIndex = 31
        btnHideNewsSearch.Text = "x"
        btnHideNewsSearch.UseVisualStyleBackColor = True
        ' 
        ' Label47
        ' 
        Label47.AutoSize = True
        Label47.Location = New Point(257, 103)
        Label47.Margin = New Padding(4, 0, 4, 0)
        Label47.Name = "Label47"
        Label47.Size = New Size(42, 13)
        Label47.TabIndex = 30
        Label47.Text = "SortBy:"
        ' 
        ' cmbSortBy
        ' 
        cmbSortBy.FormattingEnabled = True
        cmbSortBy.Items.AddRange(New Object() {"Relevance", "Date"})
        cmbSortBy.Location = New Point(315, 100)
        cmbSortBy.Margin = New Padding(4, 3, 4, 3)
        cmbSortBy.Name = "cmbSortBy"
        cmbSortBy.Size = New Size(97, 21)
        cmbSortBy.TabIndex = 29
        cmbSortBy.Text = "Date"
        ' 
        ' Label48
        ' 
        Label48.AutoSize = True
        Label48.Location = New Point(48, 133)
        Label48.Margin = New Padding(4, 0, 4, 0)
        Label48.Name = "Label48"
        Label48.Size = New Size(22, 13)
        Label48.TabIndex = 28
        Label48.Text = "To:"
        ' 
        ' txtDateTo
        ' 
        txtDateTo.Location = New Point(82, 129)
        txtDateTo.Margin = New Padding(4, 3, 4, 3)
        txtDateTo.Name = "txtDateTo"
        txtDateTo.Size = New Size(83, 22)
        txtDateTo.TabIndex = 27
        ' 
        ' btnSubmit
        ' 
        btnSubmit.Anchor = AnchorStyles.Bottom Or AnchorStyles.Right
        btnSubmit.Location = New Point(342, 167)
        btnSubmit.Margin = New Padding(4, 3, 4, 3)
        btnSubmit.Name = "btnSubmit"
        btnSubmit.Size = New Size(86, 28)
        btnSubmit.TabIndex = 23
        btnSubmit.Text = "Submit"
        btnSubmit.UseVisualStyleBackColor = True
        ' 
        ' Label50
        ' 
        Label50.AutoSize = True
        Label50.Location = New Point(8, 55)
        Label50.Margin = New Padding(4, 0, 4, 0)
        Label50.Name = "Label50"
        Label50.Size = New Size(64, 13)
        Label50.TabIndex = 22
        Label50.Text = "Key Words:"
        ' 
        ' txtSearchKeyWords
        ' 
        txtSearchKeyWords.Location = New Point(82, 52)
        txtSearchKeyWords.Margin = New Padding(4, 3, 4, 3)
        txtSearchKeyWords.Name = "txtSearchKeyWords"
        txtSearchKeyWords.Size = New Size(331, 22)
        txtSearchKeyWords.TabIndex = 21
        ' 
        ' Label66
        ' 
        Label66.AutoSize = True
        Label66.Location = New Point(40, 104)
        Label66.Margin = New Padding(4, 0, 4, 0)
        Label66.Name = "Label66"
        Label66.Size = New Size(36, 13)
        Label66.TabIndex = 1
        Label66.Text = "From:"
        ' 
        ' txtDateFrom
        ' 
        txtDateFrom.Location = New Point(82, 99)
        txtDateFrom.Margin = New Padding(4, 3, 4, 3)
        txtDateFrom.Name = "txtDateFrom"
        txtDateFrom.Size = New Size(83, 22)
        txtDateFrom.TabIndex = 0
        txtDateFrom.Text = "20090701"
        ' 
        ' Btn_NewsSearch
        ' 
        Btn_NewsSearch.BackColor = Color.FromArgb(CByte(192), CByte(255), CByte(192))
        Btn_NewsSearch.FlatStyle = FlatStyle.Flat
        Btn_NewsSearch.Font = New Font("Segoe UI", 8.25F)
        Btn_NewsSearch.Location = New Point(2, 3)
        Btn_NewsSearch.Margin = New Padding(4, 3, 4, 3)
        Btn_NewsSearch.Name = "Btn_NewsSearch"
        Btn_NewsSearch.Size = New Size(88, 25)
        Btn_NewsSearch.TabIndex = 14
        Btn_NewsSearch.Text = "NewsSearch"
        Btn_NewsSearch.UseVisualStyleBackColor = False
        ' 
        ' BtnClearSymbolList
        ' 
        BtnClearSymbolList.Anchor = AnchorStyles.Top Or AnchorStyles.Right
        BtnClearSymbolList.BackColor = Color.FromArgb(CByte(192), CByte(255), CByte(192))
        BtnClearSymbolList.FlatStyle = FlatStyle.Flat
        BtnClearSymbolList.Font = New Font("Segoe UI", 8.25F)
        BtnClearSymbolList.Location = New Point(287, 3)
        BtnClearSymbolList.Margin = New Padding(4, 3, 4, 3)
        BtnClearSymbolList.Name = "BtnClearSymbolList"
        BtnClearSymbolList.Size = New Size(77, 25)
        BtnClearSymbolList.TabIndex = 13
        BtnClearSymbolList.Text = "Clear List"
        BtnClearSymbolList.UseVisualStyleBackColor = False
        ' 
        ' Label7
        ' 
        Label7.AutoSize = True
        Label7.Font = New Font("Segoe UI", 8.25F)
        Label7.Location = New Point(97, 6)
        Label7.Margin = New Padding(4, 0, 4, 0)
        Label7.Name = "Label7"
        Label7.Size = New Size(61, 13)
        Label7.TabIndex = 12
        Label7.Text = "ExChange:"
        ' 
        ' Cmb_NewsSearch_ExChange
        ' 
        Cmb_NewsSearch_ExChange.Font = New Font("Segoe UI", 8.25F)
        Cmb_NewsSearch_ExChange.FormattingEnabled = True
        Cmb_NewsSearch_ExChange.Items.AddRange(New Object() {"CA", "US"})
        Cmb_NewsSearch_ExChange.Location = New Point(173, 3)
        Cmb_NewsSearch_ExChange.Margin = New Padding(4, 3, 4, 3)
        Cmb_NewsSearch_ExChange.Name = "Cmb_NewsSearch_ExChange"
        Cmb_NewsSearch_ExChange.Size = New Size(60, 21)
        Cmb_NewsSearch_ExChange.TabIndex = 11
        Cmb_NewsSearch_ExChange.Text = "CA"
        ' 
        ' BtnSendSymbolToWatchList
        ' 
        BtnSendSymbolToWatchList.Anchor = AnchorStyles.Top Or AnchorStyles.Right
        BtnSendSymbolToWatchList.BackColor = Color.FromArgb(CByte(192), CByte(255), CByte(192))
        BtnSendSymbolToWatchList.FlatStyle = FlatStyle.Flat
        BtnSendSymbolToWatchList.Font = New Font("Segoe UI", 8.25F)
        BtnSendSymbolToWatchList.Location = New Point(467, 3)
        BtnSendSymbolToWatchList.Margin = New Padding(4, 3, 4, 3)
        BtnSendSymbolToWatchList.Name = "BtnSendSymbolToWatchList"
        BtnSendSymbolToWatchList.Size = New Size(108, 25)
        BtnSendSymbolToWatchList.TabIndex = 10
        BtnSendSymbolToWatchList.Text = "SendToWatchList"
        BtnSendSymbolToWatchList.UseVisualStyleBackColor = False
        ' 
        ' BtnGetSecList
        ' 
        BtnGetSecList.Anchor = AnchorStyles.Top Or AnchorStyles.Right
        BtnGetSecList.BackColor = Color.FromArgb(CByte(192), CByte(255), CByte(192))
        BtnGetSecList.FlatStyle = FlatStyle.Flat
        BtnGetSecList.Font = New Font("Segoe UI", 8.25F)
        BtnGetSecList.Location = New Point(371, 3)
        BtnGetSecList.Margin = New Padding(4, 3, 4, 3)
        BtnGetSecList.Name = "BtnGetSecList"
        BtnGetSecList.Size = New Size(94, 25)
        BtnGetSecList.TabIndex = 9
        BtnGetSecList.Text = "Get Result List"
        BtnGetSecList.UseVisualStyleBackColor = False
        ' 
        ' TabNewsProcess
        ' 
        TabNewsProcess.Controls.Add(TabPage4)
        TabNewsProcess.Controls.Add(TabPage5)
        TabNewsProcess.Controls.Add(TabPage6)
        TabNewsProcess.Controls.Add(TabPage7)
        TabNewsProcess.Controls.Add(TabPage8)
        TabNewsProcess.Controls.Add(TabPage9)
        TabNewsProcess.Controls.Add(TabPage10)
        TabNewsProcess.Dock = DockStyle.Fill
        TabNewsProcess.Location = New Point(0, 0)
        TabNewsProcess.Margin = New Padding(4, 3, 4, 3)
        TabNewsProcess.Name = "TabNewsProcess"
        TabNewsProcess.SelectedIndex = 0
        TabNewsProcess.Size = New Size(805, 372)
        TabNewsProcess.TabIndex = 1
        ' 
        ' TabPage4
        ' 
        TabPage4.Controls.Add(Rbt_PP_Closed)
        TabPage4.Controls.Add(Rbt_PP_Planed)
        TabPage4.Controls.Add(Btn_NewsProcess_Save)
        TabPage4.Controls.Add(Label8)
        TabPage4.Controls.Add(Txt_NewsProcess_PPClosedDate)
        TabPage4.Controls.Add(Txt_NewsProcess_PPVolume)
        TabPage4.Controls.Add(Txt_NewsProcess_PPPrice)
        TabPage4.Controls.Add(Label9)
        TabPage4.Controls.Add(Label10)
        TabPage4.Controls.Add(Label11)
        TabPage4.Controls.Add(Txt_NewsProcess_Symbol)
        TabPage4.Controls.Add(Label12)
        TabPage4.Location = New Point(4, 24)
        TabPage4.Margin = New Padding(4, 3, 4, 3)
        TabPage4.Name = "TabPage4"
        TabPage4.Padding = New Padding(4, 3, 4, 3)
        TabPage4.Size = New Size(797, 344)
        TabPage4.TabIndex = 0
        TabPage4.Text = "PrivatePlacement"
        TabPage4.UseVisualStyleBackColor = True
        ' 
        ' Rbt_PP_Closed
        ' 
        Rbt_PP_Closed.AutoSize = True
        Rbt_PP_Closed.Location = New Point(442, 119)
        Rbt_PP_Closed.Margin = New Padding(4, 3, 4, 3)
        Rbt_PP_Closed.Name = "Rbt_PP_Closed"
        Rbt_PP_Closed.Size = New Size(61, 19)
        Rbt_PP_Closed.TabIndex = 12
        Rbt_PP_Closed.Text = "Closed"
        Rbt_PP_Closed.UseVisualStyleBackColor = True
        ' 
        ' Rbt_PP_Planed
        ' 
        Rbt_PP_Planed.AutoSize = True
        Rbt_PP_Planed.Checked = True
        Rbt_PP_Planed.Location = New Point(442, 81)
        Rbt_PP_Planed.Margin = New Padding(4, 3, 4, 3)
        Rbt_PP_Planed.Name = "Rbt_PP_Planed"
        Rbt_PP_Planed.Size = New Size(61, 19)
        Rbt_PP_Planed.TabIndex = 11
        Rbt_PP_Planed.TabStop = True
        Rbt_PP_Planed.Text = "Planed"
        Rbt_PP_Planed.UseVisualStyleBackColor = True
        ' 
        ' Btn_NewsProcess_Save
        ' 
        Btn_NewsProcess_Save.Anchor = AnchorStyles.Bottom Or AnchorStyles.Right
        Btn_NewsProcess_Save.Location = New Point(604, 224)
        Btn_NewsProcess_Save.Margin = New Padding(4, 3, 4, 3)
        Btn_NewsProcess_Save.Name = "Btn_NewsProcess_Save"
        Btn_NewsProcess_Save.Size = New Size(124, 39)
        Btn_NewsProcess_Save.TabIndex = 9
        Btn_NewsProcess_Save.Text = "Save"
        Btn_NewsProcess_Save.UseVisualStyleBackColor = True
        ' 
        ' Label8
        ' 
        Label8.AutoSize = True
        Label8.Location = New Point(654, 177)
        Label8.Margin = New Padding(4, 0, 4, 0)
        Label8.Name = "Label8"
        Label8.Size = New Size(79, 15)
        Label8.TabIndex = 8
        Label8.Text = "(YYYYMMdd)"
        ' 
        ' Txt_NewsProcess_PPClosedDate
        ' 
        Txt_NewsProcess_PPClosedDate.Location = New Point(527, 173)
        Txt_NewsProcess_PPClosedDate.Margin = New Padding(4, 3, 4, 3)
        Txt_NewsProcess_PPClosedDate.Name = "Txt_NewsProcess_PPClosedDate"
        Txt_NewsProcess_PPClosedDate.Size = New Size(107, 23)
        Txt_NewsProcess_PPClosedDate.TabIndex = 7
        ' 
        ' Txt_NewsProcess_PPVolume
        ' 
        Txt_NewsProcess_PPVolume.Location = New Point(152, 173)
        Txt_NewsProcess_PPVolume.Margin = New Padding(4, 3, 4, 3)
        Txt_NewsProcess_PPVolume.Name = "Txt_NewsProcess_PPVolume"
        Txt_NewsProcess_PPVolume.Size = New Size(107, 23)
        Txt_NewsProcess_PPVolume.TabIndex = 6
        ' 
        ' Txt_NewsProcess_PPPrice
        ' 
        Txt_NewsProcess_PPPrice.Location = New Point(152, 128)
        Txt_NewsProcess_PPPrice.Margin = New Padding(4, 3, 4, 3)
        Txt_NewsProcess_PPPrice.Name = "Txt_NewsProcess_PPPrice"
        Txt_NewsProcess_PPPrice.Size = New Size(107, 23)
        Txt_NewsProcess_PPPrice.TabIndex = 5
        ' 
        ' Label9
        ' 
        Label9.AutoSize = True
        Label9.Location = New Point(446, 177)
        Label9.Margin = New Padding(4, 0, 4, 0)
        Label9.Name = "Label9"
        Label9.Size = New Size(73, 15)
        Label9.TabIndex = 4
        Label9.Text = "Closed Date:"
        ' 
        ' Label10
        ' 
        Label10.AutoSize = True
        Label10.Location = New Point(70, 177)
        Label10.Margin = New Padding(4, 0, 4, 0)
        Label10.Name = "Label10"
        Label10.Size = New Size(67, 15)
        Label10.TabIndex = 3
        Label10.Text = "PP Volume:"
        ' 
        ' Label11
        ' 
        Label11.AutoSize = True
        Label11.Location = New Point(70, 132)
        Label11.Margin = New Padding(4, 0, 4, 0)
        Label11.Name = "Label11"
        Label11.Size = New Size(53, 15)
        Label11.TabIndex = 2
        Label11.Text = "PP Price:"
        ' 
        ' Txt_NewsProcess_Symbol
        ' 
        Txt_NewsProcess_Symbol.Location = New Point(152, 82)
        Txt_NewsProcess_Symbol.Margin = New Padding(4, 3, 4, 3)
        Txt_NewsProcess_Symbol.Name = "Txt_NewsProcess_Symbol"
        Txt_NewsProcess_Symbol.Size = New Size(107, 23)
        Txt_NewsProcess_Symbol.TabIndex = 1
        ' 
        ' Label12
        ' 
        Label12.AutoSize = True
        Label12.Location = New Point(70, 85)
        Label12.Margin = New Padding(4, 0, 4, 0)
        Label12.Name = "Label12"
        Label12.Size = New Size(50, 15)
        Label12.TabIndex = 0
        Label12.Text = "Symbol:"
        ' 
        ' TabPage5
        ' 
        TabPage5.Location = New Point(4, 24)
        TabPage5.Margin = New Padding(4, 3, 4, 3)
        TabPage5.Name = "TabPage5"
        TabPage5.Padding = New Padding(4, 3, 4, 3)
        TabPage5.Size = New Size(797, 344)
        TabPage5.TabIndex = 1
        TabPage5.Text = "PropertyChange"
        TabPage5.UseVisualStyleBackColor = True
        ' 
        ' TabPage6
        ' 
        TabPage6.Location = New Point(4, 24)
        TabPage6.Margin = New Padding(4, 3, 4, 3)
        TabPage6.Name = "TabPage6"
        TabPage6.Size = New Size(797, 344)
        TabPage6.TabIndex = 2
        TabPage6.Text = "Symbol和板块变更"
        TabPage6.UseVisualStyleBackColor = True
        ' 
        ' TabPage7
        ' 
        TabPage7.Location = New Point(4, 24)
        TabPage7.Margin = New Padding(4, 3, 4, 3)
        TabPage7.Name = "TabPage7"
        TabPage7.Size = New Size(797, 344)
        TabPage7.TabIndex = 3
        TabPage7.Text = "DrillingResult"
        TabPage7.UseVisualStyleBackColor = True
        ' 
        ' TabPage8
        ' 
        TabPage8.Location = New Point(4, 24)
        TabPage8.Margin = New Padding(4, 3, 4, 3)
        TabPage8.Name = "TabPage8"
        TabPage8.Size = New Size(797, 344)
        TabPage8.TabIndex = 4
        TabPage8.Text = "StartDrilling"
        TabPage8.UseVisualStyleBackColor = True
        ' 
        ' TabPage9
        ' 
        TabPage9.Location = New Point(4, 24)
        TabPage9.Margin = New Padding(4, 3, 4, 3)
        TabPage9.Name = "TabPage9"
        TabPage9.Size = New Size(797, 344)
        TabPage9.TabIndex = 5
        TabPage9.Text = "重要盈利或合同"
        TabPage9.UseVisualStyleBackColor = True
        ' 
        ' TabPage10
        ' 
        TabPage10.Location = New Point(4, 24)
        TabPage10.Margin = New Padding(4, 3, 4, 3)
        TabPage10.Name = "TabPage10"
        TabPage10.Size = New Size(797, 344)
        TabPage10.TabIndex = 6
        TabPage10.Text = "TabPage10"
        TabPage10.UseVisualStyleBackColor = True
        ' 
        ' Btn_SeparateMergeNews
        ' 
        Btn_SeparateMergeNews.Anchor = AnchorStyles.Top Or AnchorStyles.Right
        Btn_SeparateMergeNews.BackgroundImageLayout = ImageLayout.Stretch
        Btn_SeparateMergeNews.FlatStyle = FlatStyle.Flat
        Btn_SeparateMergeNews.Font = New Font("Segoe UI", 8.25F)
        Btn_SeparateMergeNews.Location = New Point(771, 0)
        Btn_SeparateMergeNews.Margin = New Padding(4, 3, 4, 3)
        Btn_SeparateMergeNews.Name = "Btn_SeparateMergeNews"
        Btn_SeparateMergeNews.Size = New Size(26, 23)
        Btn_SeparateMergeNews.TabIndex = 119
        Btn_SeparateMergeNews.Tag = "S"
        Btn_SeparateMergeNews.UseVisualStyleBackColor = True
        ' 
        ' BtnNextPick
        ' 
        BtnNextPick.Anchor = AnchorStyles.Top Or AnchorStyles.Right
        BtnNextPick.FlatStyle = FlatStyle.Flat
        BtnNextPick.Font = New Font("Segoe UI", 8.25F)
        BtnNextPick.Location = New Point(841, 0)
        BtnNextPick.Margin = New Padding(4, 3, 4, 3)
        BtnNextPick.Name = "BtnNextPick"
        BtnNextPick.Size = New Size(21, 23)
        BtnNextPick.TabIndex = 116
        BtnNextPick.Text = "^"
        BtnNextPick.UseVisualStyleBackColor = True
        ' 
        ' BtnPrePick
        ' 
        BtnPrePick.Anchor = AnchorStyles.Top Or AnchorStyles.Right
        BtnPrePick.FlatStyle = FlatStyle.Flat
        BtnPrePick.Font = New Font("Segoe UI", 8.25F)
        BtnPrePick.Location = New Point(859, 0)
        BtnPrePick.Margin = New Padding(4, 3, 4, 3)
        BtnPrePick.Name = "BtnPrePick"
        BtnPrePick.Size = New Size(22, 23)
        BtnPrePick.TabIndex = 115
        BtnPrePick.Text = "v"
        BtnPrePick.UseVisualStyleBackColor = True
        ' 
        ' Btn_SaveNews
        ' 
        Btn_SaveNews.Anchor = AnchorStyles.Top Or AnchorStyles.Right
        Btn_SaveNews.BackColor = Color.FromArgb(CByte(255), CByte(224), CByte(192))
        Btn_SaveNews.FlatStyle = FlatStyle.Flat
        Btn_SaveNews.Font = New Font("Segoe UI", 8.25F)
        Btn_SaveNews.Location = New Point(682, 0)
        Btn_SaveNews.Margin = New Padding(4, 3, 4, 3)
        Btn_SaveNews.Name = "Btn_SaveNews"
        Btn_SaveNews.Size = New Size(78, 24)
        Btn_SaveNews.TabIndex = 114
        Btn_SaveNews.Text = "SaveNews"
        Btn_SaveNews.UseVisualStyleBackColor = False
        ' 
        ' BtnNewsSetting
        ' 
        BtnNewsSetting.Anchor = AnchorStyles.Top Or AnchorStyles.Right
        BtnNewsSetting.BackgroundImage = CType(resources.GetObject("BtnNewsSetting.BackgroundImage"), Image)
        BtnNewsSetting.BackgroundImageLayout = ImageLayout.Stretch
        BtnNewsSetting.FlatStyle = FlatStyle.Flat
        BtnNewsSetting.Font = New Font("Segoe UI", 8.25F)
        BtnNewsSetting.Location = New Point(802, 0)
        BtnNewsSetting.Margin = New Padding(4, 3, 4, 3)
        BtnNewsSetting.Name = "BtnNewsSetting"
        BtnNewsSetting.Size = New Size(31, 24)
        BtnNewsSetting.TabIndex = 118
        BtnNewsSetting.UseVisualStyleBackColor = True
        ' 
        ' Btn_GeneralNews
        ' 
        Btn_GeneralNews.BackColor = Color.FromArgb(CByte(255), CByte(224), CByte(192))
        Btn_GeneralNews.FlatStyle = FlatStyle.Flat
        Btn_GeneralNews.Font = New Font("Segoe UI", 8.25F)
        Btn_GeneralNews.Location = New Point(3, 0)
        Btn_GeneralNews.Name = "Btn_GeneralNews"
        Btn_GeneralNews.Size = New Size(58, 24)
        Btn_GeneralNews.TabIndex = 120
        Btn_GeneralNews.Text = "News"
        Btn_GeneralNews.UseVisualStyleBackColor = False
        ' 
        ' Btn_Sedar
        ' 
        Btn_Sedar.BackColor = Color.FromArgb(CByte(255), CByte(224), CByte(192))
        Btn_Sedar.FlatStyle = FlatStyle.Flat
        Btn_Sedar.Font = New Font("Segoe UI", 8.25F)
        Btn_Sedar.Location = New Point(66, 0)
        Btn_Sedar.Name = "Btn_Sedar"
        Btn_Sedar.Size = New Size(128, 24)
        Btn_Sedar.TabIndex = 121
        Btn_Sedar.Text = "FinancialStatements"
        Btn_Sedar.UseVisualStyleBackColor = False
        ' 
        ' Btn_Search
        ' 
        Btn_Search.BackColor = Color.FromArgb(CByte(255), CByte(224), CByte(192))
        Btn_Search.FlatStyle = FlatStyle.Flat
        Btn_Search.Font = New Font("Segoe UI", 8.25F)
        Btn_Search.Location = New Point(197, 0)
        Btn_Search.Name = "Btn_Search"
        Btn_Search.Size = New Size(80, 24)
        Btn_Search.TabIndex = 122
        Btn_Search.Text = "NewsSearch"
        Btn_Search.UseVisualStyleBackColor = False
        ' 
        ' Btn_NewsProcess
        ' 
        Btn_NewsProcess.BackColor = Color.FromArgb(CByte(255), CByte(224), CByte(192))
        Btn_NewsProcess.FlatStyle = FlatStyle.Flat
        Btn_NewsProcess.Font = New Font("Segoe UI", 8.25F)
        Btn_NewsProcess.Location = New Point(283, 0)
        Btn_NewsProcess.Name = "Btn_NewsProcess"
        Btn_NewsProcess.Size = New Size(101, 24)
        Btn_NewsProcess.TabIndex = 123
        Btn_NewsProcess.Text = "NewsProcess"
        Btn_NewsProcess.UseVisualStyleBackColor = False
        Btn_NewsProcess.Visible = False
        ' 
        ' Panel_GeneralNews
        ' 
        Panel_GeneralNews.BackColor = Color.FromArgb(CByte(255), CByte(224), CByte(192))
        Panel_GeneralNews.Controls.Add(SplitContainer_NewsList)
        Panel_GeneralNews.Location = New Point(22, 60)
        Panel_GeneralNews.Name = "Panel_GeneralNews"
        Panel_GeneralNews.Size = New Size(840, 286)
        Panel_GeneralNews.TabIndex = 124
        ' 
        ' Panel_Sedar
        ' 
        Panel_Sedar.BackColor = Color.FromArgb(CByte(255), CByte(255), CByte(192))
        Panel_Sedar.Controls.Add(SplitContainer_Sedar_CA_US)
        Panel_Sedar.Location = New Point(22, 371)
        Panel_Sedar.Name = "Panel_Sedar"
        Panel_Sedar.Size = New Size(426, 120)
        Panel_Sedar.TabIndex = 125
        ' 
        ' Panel_NewsSearch
        ' 
        Panel_NewsSearch.BackColor = Color.FromArgb(CByte(225), CByte(255), CByte(235))
        Panel_NewsSearch.Controls.Add(grpNewsSearch)
        Panel_NewsSearch.Controls.Add(BtnClearSymbolList)
        Panel_NewsSearch.Controls.Add(Btn_NewsSearch)
        Panel_NewsSearch.Controls.Add(BtnGetSecList)
        Panel_NewsSearch.Controls.Add(BtnSendSymbolToWatchList)
        Panel_NewsSearch.Controls.Add(Label7)
        Panel_NewsSearch.Controls.Add(Cmb_NewsSearch_ExChange)
        Panel_NewsSearch.Location = New Point(24, 511)
        Panel_NewsSearch.Name = "Panel_NewsSearch"
        Panel_NewsSearch.Size = New Size(579, 226)
        Panel_NewsSearch.TabIndex = 126
        ' 
        ' Panel_NewsProcess
        ' 
        Panel_NewsProcess.BackColor = Color.FromArgb(CByte(255), CByte(235), CByte(255))
        Panel_NewsProcess.Controls.Add(TabNewsProcess)
        Panel_NewsProcess.Location = New Point(67, 779)
        Panel_NewsProcess.Name = "Panel_NewsProcess"
        Panel_NewsProcess.Size = New Size(805, 372)
        Panel_NewsProcess.TabIndex = 127
        ' 
        ' Ctrl_News
        ' 
        AutoScaleDimensions = New SizeF(7F, 15F)
        AutoScaleMode = AutoScaleMode.Font
        Controls.Add(GrpNewsSetting)
        Controls.Add(Panel_NewsProcess)
        Controls.Add(Panel_NewsSearch)
        Controls.Add(Panel_Sedar)
        Controls.Add(Panel_GeneralNews)
        Controls.Add(Btn_NewsProcess)
        Controls.Add(Btn_Search)
        Controls.Add(Btn_Sedar)
        Controls.Add(Btn_GeneralNews)
        Controls.Add(Btn_SeparateMergeNews)
        Controls.Add(BtnNewsSetting)
        Controls.Add(BtnNextPick)
        Controls.Add(Btn_SaveNews)
        Controls.Add(BtnPrePick)
        Margin = New Padding(4, 3, 4, 3)
        Name = "Ctrl_News"
        Size = New Size(883, 1198)
        CtxtMStripRemoveKeyWord.ResumeLayout(False)
        SplitContainer_NewsList.Panel1.ResumeLayout(False)
        SplitContainer_NewsList.Panel2.ResumeLayout(False)
        CType(SplitContainer_NewsList, ComponentModel.ISupportInitialize).EndInit()
        SplitContainer_NewsList.ResumeLayout(False)
        CType(SplitContainer_NewsCA_NewsUS, ComponentModel.ISupportInitialize).EndInit()
        SplitContainer_NewsCA_NewsUS.ResumeLayout(False)
        SplitContainer_ImPortant_ChangeNewSymbol.Panel2.ResumeLayout(False)
        CType(SplitContainer_ImPortant_ChangeNewSymbol, ComponentModel.ISupportInitialize).EndInit()
        SplitContainer_ImPortant_ChangeNewSymbol.ResumeLayout(False)
        CType(GridNewsSymbolChg, ComponentModel.ISupportInitialize).EndInit()
        GrpNewsSetting.ResumeLayout(False)
        GrpNewsSetting.PerformLayout()
        CType(SplitContainer_Sedar_CA_US, ComponentModel.ISupportInitialize).EndInit()
        SplitContainer_Sedar_CA_US.ResumeLayout(False)
        grpNewsSearch.ResumeLayout(False)
        grpNewsSearch.PerformLayout()
        TabNewsProcess.ResumeLayout(False)
        TabPage4.ResumeLayout(False)
        TabPage4.PerformLayout()
        Panel_GeneralNews.ResumeLayout(False)
        Panel_Sedar.ResumeLayout(False)
        Panel_NewsSearch.ResumeLayout(False)
        Panel_NewsSearch.PerformLayout()
        Panel_NewsProcess.ResumeLayout(False)
        ResumeLayout(False)
    End Sub

End Class
