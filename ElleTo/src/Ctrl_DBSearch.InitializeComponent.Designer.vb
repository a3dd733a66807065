Partial Class Ctrl_DBSearch
    Inherits System.Windows.Forms.UserControl

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.Btn_DB_SymbolSearch = New System.Windows.Forms.Button()
        Me.Txt_CompanyName_SymbolSearch = New System.Windows.Forms.TextBox()
        Me.Cmb_SecSearch_ExChange = New System.Windows.Forms.ComboBox()
        Me.Txt_SQL = New System.Windows.Forms.RichTextBox()
        Me.Btn_DBRenew = New System.Windows.Forms.Button()
        Me.Btn_ImportTemplate = New System.Windows.Forms.Button()
        Me.Btn_DB_ShowSearchSetting = New System.Windows.Forms.Button()
        Me.Btn_DB_SearchDB = New System.Windows.Forms.Button()
        Me.Grp_SearchSetting_DB = New System.Windows.Forms.GroupBox()
        Me.Btn_HideGrpSetting_DB = New System.Windows.Forms.Button()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.TxtAddSearch = New System.Windows.Forms.TextBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.BtnAddSearch_DB = New System.Windows.Forms.Button()
        Me.GroupBox7_DB = New System.Windows.Forms.GroupBox()
        Me.Label1_DB = New System.Windows.Forms.Label()
        Me.Btn_Sort_Add = New System.Windows.Forms.Button()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Cmb6_DB = New System.Windows.Forms.ComboBox()
        Me.Label10_DB = New System.Windows.Forms.Label()
        Me.Cmb5_DB = New System.Windows.Forms.ComboBox()
        Me.Btn_Generate_DB = New System.Windows.Forms.Button()
        Me.GroupBox9_DB = New System.Windows.Forms.GroupBox()
        Me.CMB_DB1 = New System.Windows.Forms.ComboBox()
        Me.Txt_DB_2 = New System.Windows.Forms.TextBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.BtnAddPre_DB = New System.Windows.Forms.Button()
        Me.Cmb_DB2 = New System.Windows.Forms.ComboBox()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Cmb_DB_4 = New System.Windows.Forms.ComboBox()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Cmb_DB_3 = New System.Windows.Forms.ComboBox()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.CmbColumns_DB = New System.Windows.Forms.ComboBox()
        Me.GroupBox10_DB = New System.Windows.Forms.GroupBox()
        Me.BtnUpdate_DB = New System.Windows.Forms.Button()
        Me.btnClearlbxShow_DB = New System.Windows.Forms.Button()
        Me.BtnMoveDn_DB = New System.Windows.Forms.Button()
        Me.BtnMoveToNotShow_DB = New System.Windows.Forms.Button()
        Me.BtnMoveToShow_DB = New System.Windows.Forms.Button()
        Me.BtnMoveUp_DB = New System.Windows.Forms.Button()
        Me.lbxColumnShow_DB = New System.Windows.Forms.ListBox()
        Me.lbxColumnNotShow_DB = New System.Windows.Forms.ListBox()
        Me.Btn_DeleteSQLHistory = New System.Windows.Forms.Button()
        Me.Btn_AddSQLFromHistory = New System.Windows.Forms.Button()
        Me.ListBox_HistorySQL = New System.Windows.Forms.ListBox()
        Me.Chk_IncludeWarrants = New System.Windows.Forms.CheckBox()
        Me.Chk_IncludeOTC = New System.Windows.Forms.CheckBox()
        Me.DgvSecList_DB = New System.Windows.Forms.DataGridView()
        Me.ContextMenu_SecSearch = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.Menu_ShowInWindows_1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.Menu_ShowInWindows_2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.Menu_ShowInWindows_3 = New System.Windows.Forms.ToolStripMenuItem()
        Me.Menu_ShowInWindows_4 = New System.Windows.Forms.ToolStripMenuItem()
        Me.Menu_ShowInWindows_5 = New System.Windows.Forms.ToolStripMenuItem()
        Me.Menu_ShowInWindows_6 = New System.Windows.Forms.ToolStripMenuItem()
        Me.Menu_ShowInWindows_7 = New System.Windows.Forms.ToolStripMenuItem()
        Me.Menu_ShowInWindows_8 = New System.Windows.Forms.ToolStripMenuItem()
        Me.Menu_ShowInWindows_9 = New System.Windows.Forms.ToolStripMenuItem()
        Me.Menu_ShowInWindows_10 = New System.Windows.Forms.ToolStripMenuItem()
        Me.Menu_ChartMulti_SecSearch = New System.Windows.Forms.ToolStripMenuItem()
        Me.SaveToCSVFileToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SaveSymbolToCSVFileToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Menu_EditSecInfo = New System.Windows.Forms.ToolStripMenuItem()
        Me.SaveFileDialog_DBSearch = New System.Windows.Forms.SaveFileDialog()
        Me.Btn_DBDnLoad = New System.Windows.Forms.Button()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Txt_LastPrice_Min = New System.Windows.Forms.TextBox()
        Me.Txt_LastPrice_Max = New System.Windows.Forms.TextBox()
        Me.Chk_SymbolFilter = New System.Windows.Forms.CheckBox()
        Me.Txt_SymbolInclude = New System.Windows.Forms.TextBox()
        Me.Txt_CompanyNameInclude = New System.Windows.Forms.TextBox()
        Me.Chk_CompanyNameFilter = New System.Windows.Forms.CheckBox()
        Me.Txt_OS_Max = New System.Windows.Forms.TextBox()
        Me.Txt_OS_Min = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Txt_FS_Max = New System.Windows.Forms.TextBox()
        Me.Txt_FS_Min = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Txt_InsiderBuyQty_Min = New System.Windows.Forms.TextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Txt_MKTCap_Max = New System.Windows.Forms.TextBox()
        Me.Txt_MKTCap_Min = New System.Windows.Forms.TextBox()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.Txt_InsiderPct_Max = New System.Windows.Forms.TextBox()
        Me.Txt_InsiderPct_Min = New System.Windows.Forms.TextBox()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.Txt_InstitutePct_Max = New System.Windows.Forms.TextBox()
        Me.Txt_InstitutePct_Min = New System.Windows.Forms.TextBox()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.Txt_PE_Max = New System.Windows.Forms.TextBox()
        Me.Txt_PE_Min = New System.Windows.Forms.TextBox()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.Txt_SectorServerInclude = New System.Windows.Forms.TextBox()
        Me.Chk_SectorServerFilter = New System.Windows.Forms.CheckBox()
        Me.Txt_SectorAtomInclude = New System.Windows.Forms.TextBox()
        Me.Chk_SectorAtomFilter = New System.Windows.Forms.CheckBox()
        Me.Txt_SectorUserInclude = New System.Windows.Forms.TextBox()
        Me.Chk_SectorUserFilter = New System.Windows.Forms.CheckBox()
        Me.Txt_CountryInclude = New System.Windows.Forms.TextBox()
        Me.Chk_CountryFilter = New System.Windows.Forms.CheckBox()
        Me.Txt_CashAsset_Max = New System.Windows.Forms.TextBox()
        Me.Txt_CashAsset_Min = New System.Windows.Forms.TextBox()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.Txt_SedarDate_Max = New System.Windows.Forms.TextBox()
        Me.Txt_SedarDate_MIn = New System.Windows.Forms.TextBox()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.Txt_Last_L52W_Ratio = New System.Windows.Forms.TextBox()
        Me.Label30 = New System.Windows.Forms.Label()
        Me.Label31 = New System.Windows.Forms.Label()
        Me.Label32 = New System.Windows.Forms.Label()
        Me.Txt_Last_H52W_Ratio = New System.Windows.Forms.TextBox()
        Me.Lbl_LastVSH52W = New System.Windows.Forms.Label()
        Me.Btn_DBSearch_Filter = New System.Windows.Forms.Button()
        Me.Txt_CashAssetPriceRatio_Max = New System.Windows.Forms.TextBox()
        Me.Txt_CashAssetPriceRatio_Min = New System.Windows.Forms.TextBox()
        Me.Label34 = New System.Windows.Forms.Label()
        Me.Txt_DnDays = New System.Windows.Forms.TextBox()
        Me.Label35 = New System.Windows.Forms.Label()
        Me.Txt_DnWeeks = New System.Windows.Forms.TextBox()
        Me.Label36 = New System.Windows.Forms.Label()
        Me.Txt_DescriptionInclude = New System.Windows.Forms.TextBox()
        Me.Chk_DescriptionFilter = New System.Windows.Forms.CheckBox()
        Me.Chk_OS = New System.Windows.Forms.CheckBox()
        Me.Chk_FS = New System.Windows.Forms.CheckBox()
        Me.Chk_MKTCap = New System.Windows.Forms.CheckBox()
        Me.Chk_LastPrice = New System.Windows.Forms.CheckBox()
        Me.Chk_PE = New System.Windows.Forms.CheckBox()
        Me.Chk_InsiderPct = New System.Windows.Forms.CheckBox()
        Me.Chk_InstitutePct = New System.Windows.Forms.CheckBox()
        Me.Chk_SedarDate = New System.Windows.Forms.CheckBox()
        Me.Chk_CashAsset = New System.Windows.Forms.CheckBox()
        Me.Chk_CashAPRatio = New System.Windows.Forms.CheckBox()
        Me.Chk_Last_VS_L52W = New System.Windows.Forms.CheckBox()
        Me.Chk_Last_VS_H52W = New System.Windows.Forms.CheckBox()
        Me.Chk_DnDaysFilter = New System.Windows.Forms.CheckBox()
        Me.Chk_DnWeeksFilter = New System.Windows.Forms.CheckBox()
        Me.Chk_InsiderBuyFilter = New System.Windows.Forms.CheckBox()
        Me.Chk_HoldingFilter = New System.Windows.Forms.CheckBox()
        Me.Chk_OrdersFilter = New System.Windows.Forms.CheckBox()
        Me.Chk_Perf1W = New System.Windows.Forms.CheckBox()
        Me.Txt_Perf1W_Max = New System.Windows.Forms.TextBox()
        Me.Txt_Perf1W_Min = New System.Windows.Forms.TextBox()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.Label37 = New System.Windows.Forms.Label()
        Me.Chk_Perf2W = New System.Windows.Forms.CheckBox()
        Me.Txt_Perf2W_Max = New System.Windows.Forms.TextBox()
        Me.Txt_Perf2W_Min = New System.Windows.Forms.TextBox()
        Me.Label38 = New System.Windows.Forms.Label()
        Me.Label39 = New System.Windows.Forms.Label()
        Me.Label40 = New System.Windows.Forms.Label()
        Me.Chk_Perf1M = New System.Windows.Forms.CheckBox()
        Me.Txt_Perf1M_Max = New System.Windows.Forms.TextBox()
        Me.Txt_Perf1M_Min = New System.Windows.Forms.TextBox()
        Me.Label41 = New System.Windows.Forms.Label()
        Me.Label42 = New System.Windows.Forms.Label()
        Me.Chk_Perf3M = New System.Windows.Forms.CheckBox()
        Me.Txt_Perf3M_Max = New System.Windows.Forms.TextBox()
        Me.Txt_Perf3M_Min = New System.Windows.Forms.TextBox()
        Me.Label43 = New System.Windows.Forms.Label()
        Me.Label45 = New System.Windows.Forms.Label()
        Me.Chk_Perf6M = New System.Windows.Forms.CheckBox()
        Me.Txt_Perf6M_Max = New System.Windows.Forms.TextBox()
        Me.Txt_Perf6M_Min = New System.Windows.Forms.TextBox()
        Me.Label46 = New System.Windows.Forms.Label()
        Me.Label47 = New System.Windows.Forms.Label()
        Me.Chk_Perf1Y = New System.Windows.Forms.CheckBox()
        Me.Txt_Perf1Y_Max = New System.Windows.Forms.TextBox()
        Me.Txt_Perf1Y_Min = New System.Windows.Forms.TextBox()
        Me.Label48 = New System.Windows.Forms.Label()
        Me.Panel_SearchConditions = New System.Windows.Forms.Panel()
        Me.Chk_Vol_30DAvgVol = New System.Windows.Forms.CheckBox()
        Me.Label60 = New System.Windows.Forms.Label()
        Me.Txt_Vol_30DAvgVol = New System.Windows.Forms.TextBox()
        Me.Label61 = New System.Windows.Forms.Label()
        Me.Label58 = New System.Windows.Forms.Label()
        Me.Label59 = New System.Windows.Forms.Label()
        Me.Txt_InsiderSellQty_Min = New System.Windows.Forms.TextBox()
        Me.Chk_InsiderSellFilter = New System.Windows.Forms.CheckBox()
        Me.Label57 = New System.Windows.Forms.Label()
        Me.Label56 = New System.Windows.Forms.Label()
        Me.Label55 = New System.Windows.Forms.Label()
        Me.Label54 = New System.Windows.Forms.Label()
        Me.Label53 = New System.Windows.Forms.Label()
        Me.Chk_D30AvgVol = New System.Windows.Forms.CheckBox()
        Me.Txt_D30AvgVol = New System.Windows.Forms.TextBox()
        Me.Label52 = New System.Windows.Forms.Label()
        Me.Chk_D10AvgVol = New System.Windows.Forms.CheckBox()
        Me.Txt_D10AvgVol = New System.Windows.Forms.TextBox()
        Me.Label51 = New System.Windows.Forms.Label()
        Me.Label49 = New System.Windows.Forms.Label()
        Me.Chk_ShortRatio = New System.Windows.Forms.CheckBox()
        Me.Txt_ShortRatio = New System.Windows.Forms.TextBox()
        Me.Label50 = New System.Windows.Forms.Label()
        Me.Label44 = New System.Windows.Forms.Label()
        Me.Chk_ShortFloatPct = New System.Windows.Forms.CheckBox()
        Me.Txt_ShortFloatPct = New System.Windows.Forms.TextBox()
        Me.Label33 = New System.Windows.Forms.Label()
        Me.Btn_ShowOrHideSearchCondition = New System.Windows.Forms.Button()
        Me.Grp_SearchHistory = New System.Windows.Forms.GroupBox()
        Me.Txt_SearchHistory = New System.Windows.Forms.RichTextBox()
        Me.Btn_HideGrpSearchHistory_DB = New System.Windows.Forms.Button()
        Me.Btn_ShowSearchHistory = New System.Windows.Forms.Button()
        Me.Grp_SearchSetting_DB.SuspendLayout()
        Me.GroupBox7_DB.SuspendLayout()
        Me.GroupBox9_DB.SuspendLayout()
        Me.GroupBox10_DB.SuspendLayout()
        CType(Me.DgvSecList_DB, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ContextMenu_SecSearch.SuspendLayout()
        Me.Panel_SearchConditions.SuspendLayout()
        Me.Grp_SearchHistory.SuspendLayout()
        Me.SuspendLayout()
        '
        'Btn_DB_SymbolSearch
        '
        Me.Btn_DB_SymbolSearch.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Btn_DB_SymbolSearch.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Btn_DB_SymbolSearch.Location = New System.Drawing.Point(912, 58)
        Me.Btn_DB_SymbolSearch.Name = "Btn_DB_SymbolSearch"
        Me.Btn_DB_SymbolSearch.Size = New System.Drawing.Size(96, 26)
        Me.Btn_DB_SymbolSearch.TabIndex = 9
        Me.Btn_DB_SymbolSearch.Text = "公司名称搜索"
        Me.Btn_DB_SymbolSearch.UseVisualStyleBackColor = False
        '
        'Txt_CompanyName_SymbolSearch
        '
        Me.Txt_CompanyName_SymbolSearch.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Txt_CompanyName_SymbolSearch.Location = New System.Drawing.Point(113, 61)
        Me.Txt_CompanyName_SymbolSearch.Name = "Txt_CompanyName_SymbolSearch"
        Me.Txt_CompanyName_SymbolSearch.Size = New System.Drawing.Size(798, 23)
        Me.Txt_CompanyName_SymbolSearch.TabIndex = 8
        '
        'Cmb_SecSearch_ExChange
        '
        Me.Cmb_SecSearch_ExChange.FormattingEnabled = True
        Me.Cmb_SecSearch_ExChange.Items.AddRange(New Object() {"CA", "US"})
        Me.Cmb_SecSearch_ExChange.Location = New System.Drawing.Point(83, 89)
        Me.Cmb_SecSearch_ExChange.Name = "Cmb_SecSearch_ExChange"
        Me.Cmb_SecSearch_ExChange.Size = New System.Drawing.Size(33, 23)
        Me.Cmb_SecSearch_ExChange.TabIndex = 6
        Me.Cmb_SecSearch_ExChange.Text = "US"
        '
        'Txt_SQL
        '
        Me.Txt_SQL.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Txt_SQL.Location = New System.Drawing.Point(113, 6)
        Me.Txt_SQL.Name = "Txt_SQL"
        Me.Txt_SQL.Size = New System.Drawing.Size(798, 52)
        Me.Txt_SQL.TabIndex = 5
        Me.Txt_SQL.Text = ""
        '
        'Btn_DBRenew
        '
        Me.Btn_DBRenew.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.Btn_DBRenew.Location = New System.Drawing.Point(9, 5)
        Me.Btn_DBRenew.Name = "Btn_DBRenew"
        Me.Btn_DBRenew.Size = New System.Drawing.Size(92, 26)
        Me.Btn_DBRenew.TabIndex = 4
        Me.Btn_DBRenew.Text = "更新数据库"
        Me.Btn_DBRenew.UseVisualStyleBackColor = False
        '
        'Btn_ImportTemplate
        '
        Me.Btn_ImportTemplate.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Btn_ImportTemplate.Location = New System.Drawing.Point(912, 32)
        Me.Btn_ImportTemplate.Name = "Btn_ImportTemplate"
        Me.Btn_ImportTemplate.Size = New System.Drawing.Size(42, 26)
        Me.Btn_ImportTemplate.TabIndex = 3
        Me.Btn_ImportTemplate.Text = "模板"
        Me.Btn_ImportTemplate.UseVisualStyleBackColor = True
        '
        'Btn_DB_ShowSearchSetting
        '
        Me.Btn_DB_ShowSearchSetting.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.Btn_DB_ShowSearchSetting.Location = New System.Drawing.Point(185, 87)
        Me.Btn_DB_ShowSearchSetting.Name = "Btn_DB_ShowSearchSetting"
        Me.Btn_DB_ShowSearchSetting.Size = New System.Drawing.Size(44, 25)
        Me.Btn_DB_ShowSearchSetting.TabIndex = 2
        Me.Btn_DB_ShowSearchSetting.Text = "设置"
        Me.Btn_DB_ShowSearchSetting.UseVisualStyleBackColor = True
        '
        'Btn_DB_SearchDB
        '
        Me.Btn_DB_SearchDB.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Btn_DB_SearchDB.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Btn_DB_SearchDB.Location = New System.Drawing.Point(912, 6)
        Me.Btn_DB_SearchDB.Name = "Btn_DB_SearchDB"
        Me.Btn_DB_SearchDB.Size = New System.Drawing.Size(96, 26)
        Me.Btn_DB_SearchDB.TabIndex = 1
        Me.Btn_DB_SearchDB.Text = "公式搜索"
        Me.Btn_DB_SearchDB.UseVisualStyleBackColor = False
        '
        'Grp_SearchSetting_DB
        '
        Me.Grp_SearchSetting_DB.Controls.Add(Me.Btn_HideGrpSetting_DB)
        Me.Grp_SearchSetting_DB.Controls.Add(Me.Label2)
        Me.Grp_SearchSetting_DB.Controls.Add(Me.TxtAddSearch)
        Me.Grp_SearchSetting_DB.Controls.Add(Me.Label11)
        Me.Grp_SearchSetting_DB.Controls.Add(Me.BtnAddSearch_DB)
        Me.Grp_SearchSetting_DB.Controls.Add(Me.GroupBox7_DB)
        Me.Grp_SearchSetting_DB.Controls.Add(Me.Btn_Generate_DB)
        Me.Grp_SearchSetting_DB.Controls.Add(Me.GroupBox9_DB)
        Me.Grp_SearchSetting_DB.Controls.Add(Me.GroupBox10_DB)
        Me.Grp_SearchSetting_DB.Location = New System.Drawing.Point(300, 307)
        Me.Grp_SearchSetting_DB.Name = "Grp_SearchSetting_DB"
        Me.Grp_SearchSetting_DB.Size = New System.Drawing.Size(364, 471)
        Me.Grp_SearchSetting_DB.TabIndex = 3
        Me.Grp_SearchSetting_DB.TabStop = False
        Me.Grp_SearchSetting_DB.Text = "SearchSetting"
        Me.Grp_SearchSetting_DB.Visible = False
        '
        'Btn_HideGrpSetting_DB
        '
        Me.Btn_HideGrpSetting_DB.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Btn_HideGrpSetting_DB.Location = New System.Drawing.Point(331, 10)
        Me.Btn_HideGrpSetting_DB.Name = "Btn_HideGrpSetting_DB"
        Me.Btn_HideGrpSetting_DB.Size = New System.Drawing.Size(23, 22)
        Me.Btn_HideGrpSetting_DB.TabIndex = 18
        Me.Btn_HideGrpSetting_DB.Text = "X"
        Me.Btn_HideGrpSetting_DB.UseVisualStyleBackColor = True
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Segoe UI", 8.25!)
        Me.Label2.Location = New System.Drawing.Point(20, 19)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(85, 13)
        Me.Label2.TabIndex = 15
        Me.Label2.Text = "返回记录数："
        '
        'TxtAddSearch
        '
        Me.TxtAddSearch.Font = New System.Drawing.Font("Segoe UI", 8.25!)
        Me.TxtAddSearch.Location = New System.Drawing.Point(143, 15)
        Me.TxtAddSearch.Name = "TxtAddSearch"
        Me.TxtAddSearch.Size = New System.Drawing.Size(96, 22)
        Me.TxtAddSearch.TabIndex = 11
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Font = New System.Drawing.Font("Segoe UI", 8.25!)
        Me.Label11.Location = New System.Drawing.Point(111, 18)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(26, 13)
        Me.Label11.TabIndex = 10
        Me.Label11.Text = "Top"
        '
        'BtnAddSearch_DB
        '
        Me.BtnAddSearch_DB.Font = New System.Drawing.Font("Segoe UI", 8.25!)
        Me.BtnAddSearch_DB.Location = New System.Drawing.Point(255, 15)
        Me.BtnAddSearch_DB.Name = "BtnAddSearch_DB"
        Me.BtnAddSearch_DB.Size = New System.Drawing.Size(46, 23)
        Me.BtnAddSearch_DB.TabIndex = 9
        Me.BtnAddSearch_DB.Text = "Apply"
        Me.BtnAddSearch_DB.UseVisualStyleBackColor = True
        '
        'GroupBox7_DB
        '
        Me.GroupBox7_DB.Controls.Add(Me.Label1_DB)
        Me.GroupBox7_DB.Controls.Add(Me.Btn_Sort_Add)
        Me.GroupBox7_DB.Controls.Add(Me.Label9)
        Me.GroupBox7_DB.Controls.Add(Me.Cmb6_DB)
        Me.GroupBox7_DB.Controls.Add(Me.Label10_DB)
        Me.GroupBox7_DB.Controls.Add(Me.Cmb5_DB)
        Me.GroupBox7_DB.Font = New System.Drawing.Font("Segoe UI", 8.25!)
        Me.GroupBox7_DB.Location = New System.Drawing.Point(10, 353)
        Me.GroupBox7_DB.Name = "GroupBox7_DB"
        Me.GroupBox7_DB.Size = New System.Drawing.Size(299, 59)
        Me.GroupBox7_DB.TabIndex = 11
        Me.GroupBox7_DB.TabStop = False
        Me.GroupBox7_DB.Text = "排序"
        '
        'Label1_DB
        '
        Me.Label1_DB.AutoSize = True
        Me.Label1_DB.Location = New System.Drawing.Point(9, 34)
        Me.Label1_DB.Name = "Label1_DB"
        Me.Label1_DB.Size = New System.Drawing.Size(52, 13)
        Me.Label1_DB.TabIndex = 10
        Me.Label1_DB.Text = "Order by"
        '
        'Btn_Sort_Add
        '
        Me.Btn_Sort_Add.Location = New System.Drawing.Point(256, 30)
        Me.Btn_Sort_Add.Name = "Btn_Sort_Add"
        Me.Btn_Sort_Add.Size = New System.Drawing.Size(42, 20)
        Me.Btn_Sort_Add.TabIndex = 9
        Me.Btn_Sort_Add.Text = "添加"
        Me.Btn_Sort_Add.UseVisualStyleBackColor = True
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(181, 15)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(46, 13)
        Me.Label9.TabIndex = 4
        Me.Label9.Text = "比较符"
        '
        'Cmb6_DB
        '
        Me.Cmb6_DB.FormattingEnabled = True
        Me.Cmb6_DB.Items.AddRange(New Object() {"ASC", "DESC"})
        Me.Cmb6_DB.Location = New System.Drawing.Point(174, 31)
        Me.Cmb6_DB.Name = "Cmb6_DB"
        Me.Cmb6_DB.Size = New System.Drawing.Size(50, 21)
        Me.Cmb6_DB.TabIndex = 3
        Me.Cmb6_DB.Text = "ASC"
        '
        'Label10_DB
        '
        Me.Label10_DB.AutoSize = True
        Me.Label10_DB.Location = New System.Drawing.Point(96, 15)
        Me.Label10_DB.Name = "Label10_DB"
        Me.Label10_DB.Size = New System.Drawing.Size(33, 13)
        Me.Label10_DB.TabIndex = 2
        Me.Label10_DB.Text = "字段"
        '
        'Cmb5_DB
        '
        Me.Cmb5_DB.FormattingEnabled = True
        Me.Cmb5_DB.Location = New System.Drawing.Point(68, 31)
        Me.Cmb5_DB.Name = "Cmb5_DB"
        Me.Cmb5_DB.Size = New System.Drawing.Size(100, 21)
        Me.Cmb5_DB.TabIndex = 1
        '
        'Btn_Generate_DB
        '
        Me.Btn_Generate_DB.Font = New System.Drawing.Font("Segoe UI", 8.25!)
        Me.Btn_Generate_DB.Location = New System.Drawing.Point(140, 428)
        Me.Btn_Generate_DB.Name = "Btn_Generate_DB"
        Me.Btn_Generate_DB.Size = New System.Drawing.Size(112, 31)
        Me.Btn_Generate_DB.TabIndex = 10
        Me.Btn_Generate_DB.Text = "生成"
        Me.Btn_Generate_DB.UseVisualStyleBackColor = True
        '
        'GroupBox9_DB
        '
        Me.GroupBox9_DB.Controls.Add(Me.CMB_DB1)
        Me.GroupBox9_DB.Controls.Add(Me.Txt_DB_2)
        Me.GroupBox9_DB.Controls.Add(Me.Label12)
        Me.GroupBox9_DB.Controls.Add(Me.BtnAddPre_DB)
        Me.GroupBox9_DB.Controls.Add(Me.Cmb_DB2)
        Me.GroupBox9_DB.Controls.Add(Me.Label13)
        Me.GroupBox9_DB.Controls.Add(Me.Cmb_DB_4)
        Me.GroupBox9_DB.Controls.Add(Me.Label14)
        Me.GroupBox9_DB.Controls.Add(Me.Cmb_DB_3)
        Me.GroupBox9_DB.Controls.Add(Me.Label15)
        Me.GroupBox9_DB.Controls.Add(Me.CmbColumns_DB)
        Me.GroupBox9_DB.Font = New System.Drawing.Font("Segoe UI", 8.25!)
        Me.GroupBox9_DB.Location = New System.Drawing.Point(10, 259)
        Me.GroupBox9_DB.Name = "GroupBox9_DB"
        Me.GroupBox9_DB.Size = New System.Drawing.Size(299, 88)
        Me.GroupBox9_DB.TabIndex = 5
        Me.GroupBox9_DB.TabStop = False
        Me.GroupBox9_DB.Text = "搜索条件"
        '
        'CMB_DB1
        '
        Me.CMB_DB1.Font = New System.Drawing.Font("Segoe UI", 8.25!)
        Me.CMB_DB1.FormattingEnabled = True
        Me.CMB_DB1.Items.AddRange(New Object() {"WHERE", ""})
        Me.CMB_DB1.Location = New System.Drawing.Point(4, 34)
        Me.CMB_DB1.Name = "CMB_DB1"
        Me.CMB_DB1.Size = New System.Drawing.Size(49, 21)
        Me.CMB_DB1.TabIndex = 12
        '
        'Txt_DB_2
        '
        Me.Txt_DB_2.Enabled = False
        Me.Txt_DB_2.Font = New System.Drawing.Font("Segoe UI", 8.25!)
        Me.Txt_DB_2.Location = New System.Drawing.Point(283, 33)
        Me.Txt_DB_2.Name = "Txt_DB_2"
        Me.Txt_DB_2.Size = New System.Drawing.Size(15, 22)
        Me.Txt_DB_2.TabIndex = 11
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Font = New System.Drawing.Font("Segoe UI", 8.25!)
        Me.Label12.Location = New System.Drawing.Point(57, 19)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(46, 13)
        Me.Label12.TabIndex = 10
        Me.Label12.Text = "运算符"
        '
        'BtnAddPre_DB
        '
        Me.BtnAddPre_DB.Font = New System.Drawing.Font("Segoe UI", 8.25!)
        Me.BtnAddPre_DB.Location = New System.Drawing.Point(256, 61)
        Me.BtnAddPre_DB.Name = "BtnAddPre_DB"
        Me.BtnAddPre_DB.Size = New System.Drawing.Size(42, 20)
        Me.BtnAddPre_DB.TabIndex = 9
        Me.BtnAddPre_DB.Text = "添加"
        Me.BtnAddPre_DB.UseVisualStyleBackColor = True
        '
        'Cmb_DB2
        '
        Me.Cmb_DB2.Font = New System.Drawing.Font("Segoe UI", 8.25!)
        Me.Cmb_DB2.FormattingEnabled = True
        Me.Cmb_DB2.Items.AddRange(New Object() {"AND", "OR"})
        Me.Cmb_DB2.Location = New System.Drawing.Point(54, 34)
        Me.Cmb_DB2.Name = "Cmb_DB2"
        Me.Cmb_DB2.Size = New System.Drawing.Size(49, 21)
        Me.Cmb_DB2.TabIndex = 7
        Me.Cmb_DB2.Text = "AND"
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Font = New System.Drawing.Font("Segoe UI", 8.25!)
        Me.Label13.Location = New System.Drawing.Point(244, 18)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(20, 13)
        Me.Label13.TabIndex = 6
        Me.Label13.Text = "值"
        '
        'Cmb_DB_4
        '
        Me.Cmb_DB_4.Font = New System.Drawing.Font("Segoe UI", 8.25!)
        Me.Cmb_DB_4.FormattingEnabled = True
        Me.Cmb_DB_4.Location = New System.Drawing.Point(228, 34)
        Me.Cmb_DB_4.Name = "Cmb_DB_4"
        Me.Cmb_DB_4.Size = New System.Drawing.Size(49, 21)
        Me.Cmb_DB_4.TabIndex = 5
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Font = New System.Drawing.Font("Segoe UI", 8.25!)
        Me.Label14.Location = New System.Drawing.Point(185, 19)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(46, 13)
        Me.Label14.TabIndex = 4
        Me.Label14.Text = "比较符"
        '
        'Cmb_DB_3
        '
        Me.Cmb_DB_3.Font = New System.Drawing.Font("Segoe UI", 8.25!)
        Me.Cmb_DB_3.FormattingEnabled = True
        Me.Cmb_DB_3.Items.AddRange(New Object() {">", "<", ">=", "<=", "<>", "like '%"})
        Me.Cmb_DB_3.Location = New System.Drawing.Point(185, 34)
        Me.Cmb_DB_3.Name = "Cmb_DB_3"
        Me.Cmb_DB_3.Size = New System.Drawing.Size(41, 21)
        Me.Cmb_DB_3.TabIndex = 3
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Font = New System.Drawing.Font("Segoe UI", 8.25!)
        Me.Label15.Location = New System.Drawing.Point(137, 19)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(33, 13)
        Me.Label15.TabIndex = 2
        Me.Label15.Text = "字段"
        '
        'CmbColumns_DB
        '
        Me.CmbColumns_DB.Font = New System.Drawing.Font("Segoe UI", 8.25!)
        Me.CmbColumns_DB.FormattingEnabled = True
        Me.CmbColumns_DB.Location = New System.Drawing.Point(109, 35)
        Me.CmbColumns_DB.Name = "CmbColumns_DB"
        Me.CmbColumns_DB.Size = New System.Drawing.Size(73, 21)
        Me.CmbColumns_DB.TabIndex = 1
        '
        'GroupBox10_DB
        '
        Me.GroupBox10_DB.Controls.Add(Me.BtnUpdate_DB)
        Me.GroupBox10_DB.Controls.Add(Me.btnClearlbxShow_DB)
        Me.GroupBox10_DB.Controls.Add(Me.BtnMoveDn_DB)
        Me.GroupBox10_DB.Controls.Add(Me.BtnMoveToNotShow_DB)
        Me.GroupBox10_DB.Controls.Add(Me.BtnMoveToShow_DB)
        Me.GroupBox10_DB.Controls.Add(Me.BtnMoveUp_DB)
        Me.GroupBox10_DB.Controls.Add(Me.lbxColumnShow_DB)
        Me.GroupBox10_DB.Controls.Add(Me.lbxColumnNotShow_DB)
        Me.GroupBox10_DB.Font = New System.Drawing.Font("Segoe UI", 8.25!)
        Me.GroupBox10_DB.Location = New System.Drawing.Point(10, 44)
        Me.GroupBox10_DB.Name = "GroupBox10_DB"
        Me.GroupBox10_DB.Size = New System.Drawing.Size(314, 215)
        Me.GroupBox10_DB.TabIndex = 4
        Me.GroupBox10_DB.TabStop = False
        Me.GroupBox10_DB.Text = "显示字段"
        '
        'BtnUpdate_DB
        '
        Me.BtnUpdate_DB.Location = New System.Drawing.Point(6, 174)
        Me.BtnUpdate_DB.Name = "BtnUpdate_DB"
        Me.BtnUpdate_DB.Size = New System.Drawing.Size(58, 25)
        Me.BtnUpdate_DB.TabIndex = 15
        Me.BtnUpdate_DB.Text = "Update"
        Me.BtnUpdate_DB.UseVisualStyleBackColor = True
        '
        'btnClearlbxShow_DB
        '
        Me.btnClearlbxShow_DB.Location = New System.Drawing.Point(70, 174)
        Me.btnClearlbxShow_DB.Name = "btnClearlbxShow_DB"
        Me.btnClearlbxShow_DB.Size = New System.Drawing.Size(54, 25)
        Me.btnClearlbxShow_DB.TabIndex = 14
        Me.btnClearlbxShow_DB.Text = "Clear"
        Me.btnClearlbxShow_DB.UseVisualStyleBackColor = True
        '
        'BtnMoveDn_DB
        '
        Me.BtnMoveDn_DB.Location = New System.Drawing.Point(133, 116)
        Me.BtnMoveDn_DB.Name = "BtnMoveDn_DB"
        Me.BtnMoveDn_DB.Size = New System.Drawing.Size(42, 20)
        Me.BtnMoveDn_DB.TabIndex = 13
        Me.BtnMoveDn_DB.Text = "v"
        Me.BtnMoveDn_DB.UseVisualStyleBackColor = True
        '
        'BtnMoveToNotShow_DB
        '
        Me.BtnMoveToNotShow_DB.Location = New System.Drawing.Point(133, 90)
        Me.BtnMoveToNotShow_DB.Name = "BtnMoveToNotShow_DB"
        Me.BtnMoveToNotShow_DB.Size = New System.Drawing.Size(42, 20)
        Me.BtnMoveToNotShow_DB.TabIndex = 12
        Me.BtnMoveToNotShow_DB.Text = ">>"
        Me.BtnMoveToNotShow_DB.UseVisualStyleBackColor = True
        '
        'BtnMoveToShow_DB
        '
        Me.BtnMoveToShow_DB.Location = New System.Drawing.Point(133, 64)
        Me.BtnMoveToShow_DB.Name = "BtnMoveToShow_DB"
        Me.BtnMoveToShow_DB.Size = New System.Drawing.Size(42, 20)
        Me.BtnMoveToShow_DB.TabIndex = 11
        Me.BtnMoveToShow_DB.Text = "<<"
        Me.BtnMoveToShow_DB.UseVisualStyleBackColor = True
        '
        'BtnMoveUp_DB
        '
        Me.BtnMoveUp_DB.Location = New System.Drawing.Point(133, 38)
        Me.BtnMoveUp_DB.Name = "BtnMoveUp_DB"
        Me.BtnMoveUp_DB.Size = New System.Drawing.Size(42, 20)
        Me.BtnMoveUp_DB.TabIndex = 10
        Me.BtnMoveUp_DB.Text = "^"
        Me.BtnMoveUp_DB.UseVisualStyleBackColor = True
        '
        'lbxColumnShow_DB
        '
        Me.lbxColumnShow_DB.FormattingEnabled = True
        Me.lbxColumnShow_DB.HorizontalScrollbar = True
        Me.lbxColumnShow_DB.ItemHeight = 13
        Me.lbxColumnShow_DB.Location = New System.Drawing.Point(7, 21)
        Me.lbxColumnShow_DB.Name = "lbxColumnShow_DB"
        Me.lbxColumnShow_DB.Size = New System.Drawing.Size(122, 147)
        Me.lbxColumnShow_DB.TabIndex = 2
        '
        'lbxColumnNotShow_DB
        '
        Me.lbxColumnNotShow_DB.FormattingEnabled = True
        Me.lbxColumnNotShow_DB.ItemHeight = 13
        Me.lbxColumnNotShow_DB.Location = New System.Drawing.Point(181, 21)
        Me.lbxColumnNotShow_DB.Name = "lbxColumnNotShow_DB"
        Me.lbxColumnNotShow_DB.Size = New System.Drawing.Size(111, 147)
        Me.lbxColumnNotShow_DB.Sorted = True
        Me.lbxColumnNotShow_DB.TabIndex = 3
        '
        'Btn_DeleteSQLHistory
        '
        Me.Btn_DeleteSQLHistory.Font = New System.Drawing.Font("Segoe UI", 8.25!)
        Me.Btn_DeleteSQLHistory.Location = New System.Drawing.Point(620, 328)
        Me.Btn_DeleteSQLHistory.Name = "Btn_DeleteSQLHistory"
        Me.Btn_DeleteSQLHistory.Size = New System.Drawing.Size(112, 31)
        Me.Btn_DeleteSQLHistory.TabIndex = 14
        Me.Btn_DeleteSQLHistory.Text = "Delete"
        Me.Btn_DeleteSQLHistory.UseVisualStyleBackColor = True
        '
        'Btn_AddSQLFromHistory
        '
        Me.Btn_AddSQLFromHistory.Font = New System.Drawing.Font("Segoe UI", 8.25!)
        Me.Btn_AddSQLFromHistory.Location = New System.Drawing.Point(738, 328)
        Me.Btn_AddSQLFromHistory.Name = "Btn_AddSQLFromHistory"
        Me.Btn_AddSQLFromHistory.Size = New System.Drawing.Size(116, 31)
        Me.Btn_AddSQLFromHistory.TabIndex = 13
        Me.Btn_AddSQLFromHistory.Text = "AddToSearch"
        Me.Btn_AddSQLFromHistory.UseVisualStyleBackColor = True
        '
        'ListBox_HistorySQL
        '
        Me.ListBox_HistorySQL.FormattingEnabled = True
        Me.ListBox_HistorySQL.ItemHeight = 15
        Me.ListBox_HistorySQL.Location = New System.Drawing.Point(6, 109)
        Me.ListBox_HistorySQL.Name = "ListBox_HistorySQL"
        Me.ListBox_HistorySQL.ScrollAlwaysVisible = True
        Me.ListBox_HistorySQL.Size = New System.Drawing.Size(848, 214)
        Me.ListBox_HistorySQL.TabIndex = 12
        '
        'Chk_IncludeWarrants
        '
        Me.Chk_IncludeWarrants.AutoSize = True
        Me.Chk_IncludeWarrants.Location = New System.Drawing.Point(7, 3)
        Me.Chk_IncludeWarrants.Name = "Chk_IncludeWarrants"
        Me.Chk_IncludeWarrants.Size = New System.Drawing.Size(112, 19)
        Me.Chk_IncludeWarrants.TabIndex = 19
        Me.Chk_IncludeWarrants.Text = "IncludeWarrants"
        Me.Chk_IncludeWarrants.UseVisualStyleBackColor = True
        '
        'Chk_IncludeOTC
        '
        Me.Chk_IncludeOTC.AutoSize = True
        Me.Chk_IncludeOTC.Location = New System.Drawing.Point(137, 3)
        Me.Chk_IncludeOTC.Name = "Chk_IncludeOTC"
        Me.Chk_IncludeOTC.Size = New System.Drawing.Size(86, 19)
        Me.Chk_IncludeOTC.TabIndex = 17
        Me.Chk_IncludeOTC.Text = "IncludeOTC"
        Me.Chk_IncludeOTC.UseVisualStyleBackColor = True
        '
        'DgvSecList_DB
        '
        Me.DgvSecList_DB.AllowUserToAddRows = False
        Me.DgvSecList_DB.AllowUserToDeleteRows = False
        Me.DgvSecList_DB.AllowUserToResizeRows = False
        Me.DgvSecList_DB.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or (System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right)), System.Windows.Forms.AnchorStyles)
        Me.DgvSecList_DB.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DgvSecList_DB.ContextMenuStrip = Me.ContextMenu_SecSearch
        Me.DgvSecList_DB.EditMode = System.Windows.Forms.DataGridViewEditMode.EditProgrammatically
        Me.DgvSecList_DB.Location = New System.Drawing.Point(292, 118)
        Me.DgvSecList_DB.Name = "DgvSecList_DB"
        Me.DgvSecList_DB.ShowCellToolTips = False
        Me.DgvSecList_DB.Size = New System.Drawing.Size(716, 1166)
        Me.DgvSecList_DB.TabIndex = 1
        Me.DgvSecList_DB.Tag = "Dgv_SecSearch"
        '
        'ContextMenu_SecSearch
        '
        Me.ContextMenu_SecSearch.ImageScalingSize = New System.Drawing.Size(32, 32)
        Me.ContextMenu_SecSearch.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.Menu_ShowInWindows_1, Me.Menu_ShowInWindows_2, Me.Menu_ShowInWindows_3, Me.Menu_ShowInWindows_4, Me.Menu_ShowInWindows_5, Me.Menu_ShowInWindows_6, Me.Menu_ShowInWindows_7, Me.Menu_ShowInWindows_8, Me.Menu_ShowInWindows_9, Me.Menu_ShowInWindows_10, Me.Menu_ChartMulti_SecSearch, Me.SaveToCSVFileToolStripMenuItem, Me.SaveSymbolToCSVFileToolStripMenuItem, Me.Menu_EditSecInfo})
        Me.ContextMenu_SecSearch.Name = "ContextMenu_WatchList"
        Me.ContextMenu_SecSearch.Size = New System.Drawing.Size(201, 312)
        '
        'Menu_ShowInWindows_1
        '
        Me.Menu_ShowInWindows_1.Name = "Menu_ShowInWindows_1"
        Me.Menu_ShowInWindows_1.Size = New System.Drawing.Size(200, 22)
        Me.Menu_ShowInWindows_1.Text = "Window_1"
        '
        'Menu_ShowInWindows_2
        '
        Me.Menu_ShowInWindows_2.Name = "Menu_ShowInWindows_2"
        Me.Menu_ShowInWindows_2.Size = New System.Drawing.Size(200, 22)
        Me.Menu_ShowInWindows_2.Text = "Window_2"
        '
        'Menu_ShowInWindows_3
        '
        Me.Menu_ShowInWindows_3.Name = "Menu_ShowInWindows_3"
        Me.Menu_ShowInWindows_3.Size = New System.Drawing.Size(200, 22)
        Me.Menu_ShowInWindows_3.Text = "Window_3"
        '
        'Menu_ShowInWindows_4
        '
        Me.Menu_ShowInWindows_4.Name = "Menu_ShowInWindows_4"
        Me.Menu_ShowInWindows_4.Size = New System.Drawing.Size(200, 22)
        Me.Menu_ShowInWindows_4.Text = "Window_4"
        '
        'Menu_ShowInWindows_5
        '
        Me.Menu_ShowInWindows_5.Name = "Menu_ShowInWindows_5"
        Me.Menu_ShowInWindows_5.Size = New System.Drawing.Size(200, 22)
        Me.Menu_ShowInWindows_5.Text = "Window_5"
        '
        'Menu_ShowInWindows_6
        '
        Me.Menu_ShowInWindows_6.Name = "Menu_ShowInWindows_6"
        Me.Menu_ShowInWindows_6.Size = New System.Drawing.Size(200, 22)
        Me.Menu_ShowInWindows_6.Text = "Window_6"
        '
        'Menu_ShowInWindows_7
        '
        Me.Menu_ShowInWindows_7.Name = "Menu_ShowInWindows_7"
        Me.Menu_ShowInWindows_7.Size = New System.Drawing.Size(200, 22)
        Me.Menu_ShowInWindows_7.Text = "Window_7"
        '
        'Menu_ShowInWindows_8
        '
        Me.Menu_ShowInWindows_8.Name = "Menu_ShowInWindows_8"
        Me.Menu_ShowInWindows_8.Size = New System.Drawing.Size(200, 22)
        Me.Menu_ShowInWindows_8.Text = "Window_8"
        '
        'Menu_ShowInWindows_9
        '
        Me.Menu_ShowInWindows_9.Name = "Menu_ShowInWindows_9"
        Me.Menu_ShowInWindows_9.Size = New System.Drawing.Size(200, 22)
        Me.Menu_ShowInWindows_9.Text = "Window_9"
        '
        'Menu_ShowInWindows_10
        '
        Me.Menu_ShowInWindows_10.Name = "Menu_ShowInWindows_10"
        Me.Menu_ShowInWindows_10.Size = New System.Drawing.Size(200, 22)
        Me.Menu_ShowInWindows_10.Text = "Window_10"
        '
        'Menu_ChartMulti_SecSearch
        '
        Me.Menu_ChartMulti_SecSearch.Name = "Menu_ChartMulti_SecSearch"
        Me.Menu_ChartMulti_SecSearch.Size = New System.Drawing.Size(200, 22)
        Me.Menu_ChartMulti_SecSearch.Text = "ChartMulti"
        '
        'SaveToCSVFileToolStripMenuItem
        '
        Me.SaveToCSVFileToolStripMenuItem.Name = "SaveToCSVFileToolStripMenuItem"
        Me.SaveToCSVFileToolStripMenuItem.Size = New System.Drawing.Size(200, 22)
        Me.SaveToCSVFileToolStripMenuItem.Text = "Save to CSV File"
        '
        'SaveSymbolToCSVFileToolStripMenuItem
        '
        Me.SaveSymbolToCSVFileToolStripMenuItem.Name = "SaveSymbolToCSVFileToolStripMenuItem"
        Me.SaveSymbolToCSVFileToolStripMenuItem.Size = New System.Drawing.Size(200, 22)
        Me.SaveSymbolToCSVFileToolStripMenuItem.Text = "Save Symbol to CSV File"
        '
        'Menu_EditSecInfo
        '
        Me.Menu_EditSecInfo.Name = "Menu_EditSecInfo"
        Me.Menu_EditSecInfo.Size = New System.Drawing.Size(200, 22)
        Me.Menu_EditSecInfo.Text = "Edit SecInfo"
        '
        'Btn_DBDnLoad
        '
        Me.Btn_DBDnLoad.Location = New System.Drawing.Point(9, 32)
        Me.Btn_DBDnLoad.Name = "Btn_DBDnLoad"
        Me.Btn_DBDnLoad.Size = New System.Drawing.Size(92, 26)
        Me.Btn_DBDnLoad.TabIndex = 10
        Me.Btn_DBDnLoad.Text = "下载数据库"
        Me.Btn_DBDnLoad.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(14, 90)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(63, 15)
        Me.Label1.TabIndex = 12
        Me.Label1.Text = "ExChange:"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(77, 33)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(86, 15)
        Me.Label4.TabIndex = 13
        Me.Label4.Text = "<=LastPrice<="
        '
        'Txt_LastPrice_Min
        '
        Me.Txt_LastPrice_Min.Font = New System.Drawing.Font("Segoe UI", 8.25!)
        Me.Txt_LastPrice_Min.Location = New System.Drawing.Point(24, 28)
        Me.Txt_LastPrice_Min.Name = "Txt_LastPrice_Min"
        Me.Txt_LastPrice_Min.Size = New System.Drawing.Size(40, 22)
        Me.Txt_LastPrice_Min.TabIndex = 14
        Me.Txt_LastPrice_Min.Text = "0.1"
        Me.Txt_LastPrice_Min.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Txt_LastPrice_Max
        '
        Me.Txt_LastPrice_Max.Font = New System.Drawing.Font("Segoe UI", 8.25!)
        Me.Txt_LastPrice_Max.Location = New System.Drawing.Point(181, 26)
        Me.Txt_LastPrice_Max.Name = "Txt_LastPrice_Max"
        Me.Txt_LastPrice_Max.Size = New System.Drawing.Size(40, 22)
        Me.Txt_LastPrice_Max.TabIndex = 15
        Me.Txt_LastPrice_Max.Text = "20"
        Me.Txt_LastPrice_Max.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Chk_SymbolFilter
        '
        Me.Chk_SymbolFilter.AutoSize = True
        Me.Chk_SymbolFilter.Location = New System.Drawing.Point(9, 676)
        Me.Chk_SymbolFilter.Name = "Chk_SymbolFilter"
        Me.Chk_SymbolFilter.Size = New System.Drawing.Size(92, 19)
        Me.Chk_SymbolFilter.TabIndex = 20
        Me.Chk_SymbolFilter.Text = "Symbol包含"
        Me.Chk_SymbolFilter.UseVisualStyleBackColor = True
        '
        'Txt_SymbolInclude
        '
        Me.Txt_SymbolInclude.Font = New System.Drawing.Font("Segoe UI", 8.25!)
        Me.Txt_SymbolInclude.Location = New System.Drawing.Point(119, 675)
        Me.Txt_SymbolInclude.Name = "Txt_SymbolInclude"
        Me.Txt_SymbolInclude.Size = New System.Drawing.Size(98, 22)
        Me.Txt_SymbolInclude.TabIndex = 21
        Me.Txt_SymbolInclude.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Txt_CompanyNameInclude
        '
        Me.Txt_CompanyNameInclude.Font = New System.Drawing.Font("Segoe UI", 8.25!)
        Me.Txt_CompanyNameInclude.Location = New System.Drawing.Point(119, 698)
        Me.Txt_CompanyNameInclude.Name = "Txt_CompanyNameInclude"
        Me.Txt_CompanyNameInclude.Size = New System.Drawing.Size(98, 22)
        Me.Txt_CompanyNameInclude.TabIndex = 23
        Me.Txt_CompanyNameInclude.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Chk_CompanyNameFilter
        '
        Me.Chk_CompanyNameFilter.AutoSize = True
        Me.Chk_CompanyNameFilter.Location = New System.Drawing.Point(9, 701)
        Me.Chk_CompanyNameFilter.Name = "Chk_CompanyNameFilter"
        Me.Chk_CompanyNameFilter.Size = New System.Drawing.Size(91, 19)
        Me.Chk_CompanyNameFilter.TabIndex = 22
        Me.Chk_CompanyNameFilter.Text = "公司名包含"
        Me.Chk_CompanyNameFilter.UseVisualStyleBackColor = True
        '
        'Txt_OS_Max
        '
        Me.Txt_OS_Max.Font = New System.Drawing.Font("Segoe UI", 8.25!)
        Me.Txt_OS_Max.Location = New System.Drawing.Point(180, 60)
        Me.Txt_OS_Max.Name = "Txt_OS_Max"
        Me.Txt_OS_Max.Size = New System.Drawing.Size(40, 22)
        Me.Txt_OS_Max.TabIndex = 26
        Me.Txt_OS_Max.Text = "100"
        Me.Txt_OS_Max.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Txt_OS_Min
        '
        Me.Txt_OS_Min.Font = New System.Drawing.Font("Segoe UI", 8.25!)
        Me.Txt_OS_Min.Location = New System.Drawing.Point(23, 62)
        Me.Txt_OS_Min.Name = "Txt_OS_Min"
        Me.Txt_OS_Min.Size = New System.Drawing.Size(40, 22)
        Me.Txt_OS_Min.TabIndex = 25
        Me.Txt_OS_Min.Text = "0"
        Me.Txt_OS_Min.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(85, 67)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(54, 15)
        Me.Label5.TabIndex = 24
        Me.Label5.Text = "<=OS<="
        '
        'Txt_FS_Max
        '
        Me.Txt_FS_Max.Font = New System.Drawing.Font("Segoe UI", 8.25!)
        Me.Txt_FS_Max.Location = New System.Drawing.Point(180, 85)
        Me.Txt_FS_Max.Name = "Txt_FS_Max"
        Me.Txt_FS_Max.Size = New System.Drawing.Size(40, 22)
        Me.Txt_FS_Max.TabIndex = 29
        Me.Txt_FS_Max.Text = "20"
        Me.Txt_FS_Max.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Txt_FS_Min
        '
        Me.Txt_FS_Min.Font = New System.Drawing.Font("Segoe UI", 8.25!)
        Me.Txt_FS_Min.Location = New System.Drawing.Point(23, 87)
        Me.Txt_FS_Min.Name = "Txt_FS_Min"
        Me.Txt_FS_Min.Size = New System.Drawing.Size(40, 22)
        Me.Txt_FS_Min.TabIndex = 28
        Me.Txt_FS_Min.Text = "0"
        Me.Txt_FS_Min.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(85, 92)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(51, 15)
        Me.Label6.TabIndex = 27
        Me.Label6.Text = "<=FS<="
        '
        'Txt_InsiderBuyQty_Min
        '
        Me.Txt_InsiderBuyQty_Min.Font = New System.Drawing.Font("Segoe UI", 8.25!)
        Me.Txt_InsiderBuyQty_Min.Location = New System.Drawing.Point(109, 1034)
        Me.Txt_InsiderBuyQty_Min.Name = "Txt_InsiderBuyQty_Min"
        Me.Txt_InsiderBuyQty_Min.Size = New System.Drawing.Size(40, 22)
        Me.Txt_InsiderBuyQty_Min.TabIndex = 31
        Me.Txt_InsiderBuyQty_Min.Text = "10"
        Me.Txt_InsiderBuyQty_Min.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(25, 1037)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(75, 15)
        Me.Label7.TabIndex = 30
        Me.Label7.Text = "内买股数>="
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(25, 1104)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(59, 15)
        Me.Label8.TabIndex = 33
        Me.Label8.Text = "账户持股"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(25, 1129)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(59, 15)
        Me.Label10.TabIndex = 36
        Me.Label10.Text = "账户有单"
        '
        'Txt_MKTCap_Max
        '
        Me.Txt_MKTCap_Max.Font = New System.Drawing.Font("Segoe UI", 8.25!)
        Me.Txt_MKTCap_Max.Location = New System.Drawing.Point(180, 115)
        Me.Txt_MKTCap_Max.Name = "Txt_MKTCap_Max"
        Me.Txt_MKTCap_Max.Size = New System.Drawing.Size(40, 22)
        Me.Txt_MKTCap_Max.TabIndex = 41
        Me.Txt_MKTCap_Max.Text = "1000000000"
        Me.Txt_MKTCap_Max.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Txt_MKTCap_Min
        '
        Me.Txt_MKTCap_Min.Font = New System.Drawing.Font("Segoe UI", 8.25!)
        Me.Txt_MKTCap_Min.Location = New System.Drawing.Point(23, 117)
        Me.Txt_MKTCap_Min.Name = "Txt_MKTCap_Min"
        Me.Txt_MKTCap_Min.Size = New System.Drawing.Size(40, 22)
        Me.Txt_MKTCap_Min.TabIndex = 40
        Me.Txt_MKTCap_Min.Text = "0"
        Me.Txt_MKTCap_Min.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Location = New System.Drawing.Point(85, 122)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(83, 15)
        Me.Label16.TabIndex = 39
        Me.Label16.Text = "<=MKTCap<="
        '
        'Txt_InsiderPct_Max
        '
        Me.Txt_InsiderPct_Max.Font = New System.Drawing.Font("Segoe UI", 8.25!)
        Me.Txt_InsiderPct_Max.Location = New System.Drawing.Point(181, 186)
        Me.Txt_InsiderPct_Max.Name = "Txt_InsiderPct_Max"
        Me.Txt_InsiderPct_Max.Size = New System.Drawing.Size(40, 22)
        Me.Txt_InsiderPct_Max.TabIndex = 44
        Me.Txt_InsiderPct_Max.Text = "100"
        Me.Txt_InsiderPct_Max.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Txt_InsiderPct_Min
        '
        Me.Txt_InsiderPct_Min.Font = New System.Drawing.Font("Segoe UI", 8.25!)
        Me.Txt_InsiderPct_Min.Location = New System.Drawing.Point(24, 188)
        Me.Txt_InsiderPct_Min.Name = "Txt_InsiderPct_Min"
        Me.Txt_InsiderPct_Min.Size = New System.Drawing.Size(40, 22)
        Me.Txt_InsiderPct_Min.TabIndex = 43
        Me.Txt_InsiderPct_Min.Text = "40"
        Me.Txt_InsiderPct_Min.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Location = New System.Drawing.Point(86, 195)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(91, 15)
        Me.Label17.TabIndex = 42
        Me.Label17.Text = "<=内部持股<="
        '
        'Txt_InstitutePct_Max
        '
        Me.Txt_InstitutePct_Max.Font = New System.Drawing.Font("Segoe UI", 8.25!)
        Me.Txt_InstitutePct_Max.Location = New System.Drawing.Point(181, 212)
        Me.Txt_InstitutePct_Max.Name = "Txt_InstitutePct_Max"
        Me.Txt_InstitutePct_Max.Size = New System.Drawing.Size(40, 22)
        Me.Txt_InstitutePct_Max.TabIndex = 47
        Me.Txt_InstitutePct_Max.Text = "100"
        Me.Txt_InstitutePct_Max.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Txt_InstitutePct_Min
        '
        Me.Txt_InstitutePct_Min.Font = New System.Drawing.Font("Segoe UI", 8.25!)
        Me.Txt_InstitutePct_Min.Location = New System.Drawing.Point(24, 214)
        Me.Txt_InstitutePct_Min.Name = "Txt_InstitutePct_Min"
        Me.Txt_InstitutePct_Min.Size = New System.Drawing.Size(40, 22)
        Me.Txt_InstitutePct_Min.TabIndex = 46
        Me.Txt_InstitutePct_Min.Text = "40"
        Me.Txt_InstitutePct_Min.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Location = New System.Drawing.Point(86, 219)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(91, 15)
        Me.Label18.TabIndex = 45
        Me.Label18.Text = "<=机构持股<="
        '
        'Txt_PE_Max
        '
        Me.Txt_PE_Max.Font = New System.Drawing.Font("Segoe UI", 8.25!)
        Me.Txt_PE_Max.Location = New System.Drawing.Point(180, 143)
        Me.Txt_PE_Max.Name = "Txt_PE_Max"
        Me.Txt_PE_Max.Size = New System.Drawing.Size(40, 22)
        Me.Txt_PE_Max.TabIndex = 50
        Me.Txt_PE_Max.Text = "20"
        Me.Txt_PE_Max.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Txt_PE_Min
        '
        Me.Txt_PE_Min.Font = New System.Drawing.Font("Segoe UI", 8.25!)
        Me.Txt_PE_Min.Location = New System.Drawing.Point(23, 146)
        Me.Txt_PE_Min.Name = "Txt_PE_Min"
        Me.Txt_PE_Min.Size = New System.Drawing.Size(40, 22)
        Me.Txt_PE_Min.TabIndex = 49
        Me.Txt_PE_Min.Text = "0"
        Me.Txt_PE_Min.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Location = New System.Drawing.Point(86, 148)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(58, 15)
        Me.Label19.TabIndex = 48
        Me.Label19.Text = "<= PE <="
        '
        'Txt_SectorServerInclude
        '
        Me.Txt_SectorServerInclude.Font = New System.Drawing.Font("Segoe UI", 8.25!)
        Me.Txt_SectorServerInclude.Location = New System.Drawing.Point(119, 799)
        Me.Txt_SectorServerInclude.Name = "Txt_SectorServerInclude"
        Me.Txt_SectorServerInclude.Size = New System.Drawing.Size(98, 22)
        Me.Txt_SectorServerInclude.TabIndex = 52
        Me.Txt_SectorServerInclude.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Chk_SectorServerFilter
        '
        Me.Chk_SectorServerFilter.AutoSize = True
        Me.Chk_SectorServerFilter.Location = New System.Drawing.Point(9, 802)
        Me.Chk_SectorServerFilter.Name = "Chk_SectorServerFilter"
        Me.Chk_SectorServerFilter.Size = New System.Drawing.Size(104, 19)
        Me.Chk_SectorServerFilter.TabIndex = 51
        Me.Chk_SectorServerFilter.Text = "市场板块包含"
        Me.Chk_SectorServerFilter.UseVisualStyleBackColor = True
        '
        'Txt_SectorAtomInclude
        '
        Me.Txt_SectorAtomInclude.Font = New System.Drawing.Font("Segoe UI", 8.25!)
        Me.Txt_SectorAtomInclude.Location = New System.Drawing.Point(119, 824)
        Me.Txt_SectorAtomInclude.Name = "Txt_SectorAtomInclude"
        Me.Txt_SectorAtomInclude.Size = New System.Drawing.Size(98, 22)
        Me.Txt_SectorAtomInclude.TabIndex = 54
        Me.Txt_SectorAtomInclude.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Chk_SectorAtomFilter
        '
        Me.Chk_SectorAtomFilter.AutoSize = True
        Me.Chk_SectorAtomFilter.Location = New System.Drawing.Point(9, 827)
        Me.Chk_SectorAtomFilter.Name = "Chk_SectorAtomFilter"
        Me.Chk_SectorAtomFilter.Size = New System.Drawing.Size(104, 19)
        Me.Chk_SectorAtomFilter.TabIndex = 53
        Me.Chk_SectorAtomFilter.Text = "系统板块包含"
        Me.Chk_SectorAtomFilter.UseVisualStyleBackColor = True
        '
        'Txt_SectorUserInclude
        '
        Me.Txt_SectorUserInclude.Font = New System.Drawing.Font("Segoe UI", 8.25!)
        Me.Txt_SectorUserInclude.Location = New System.Drawing.Point(119, 849)
        Me.Txt_SectorUserInclude.Name = "Txt_SectorUserInclude"
        Me.Txt_SectorUserInclude.Size = New System.Drawing.Size(98, 22)
        Me.Txt_SectorUserInclude.TabIndex = 56
        Me.Txt_SectorUserInclude.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Chk_SectorUserFilter
        '
        Me.Chk_SectorUserFilter.AutoSize = True
        Me.Chk_SectorUserFilter.Location = New System.Drawing.Point(9, 852)
        Me.Chk_SectorUserFilter.Name = "Chk_SectorUserFilter"
        Me.Chk_SectorUserFilter.Size = New System.Drawing.Size(104, 19)
        Me.Chk_SectorUserFilter.TabIndex = 55
        Me.Chk_SectorUserFilter.Text = "用户板块包含"
        Me.Chk_SectorUserFilter.UseVisualStyleBackColor = True
        '
        'Txt_CountryInclude
        '
        Me.Txt_CountryInclude.Font = New System.Drawing.Font("Segoe UI", 8.25!)
        Me.Txt_CountryInclude.Location = New System.Drawing.Point(119, 754)
        Me.Txt_CountryInclude.Name = "Txt_CountryInclude"
        Me.Txt_CountryInclude.Size = New System.Drawing.Size(98, 22)
        Me.Txt_CountryInclude.TabIndex = 58
        Me.Txt_CountryInclude.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Chk_CountryFilter
        '
        Me.Chk_CountryFilter.AutoSize = True
        Me.Chk_CountryFilter.Location = New System.Drawing.Point(9, 757)
        Me.Chk_CountryFilter.Name = "Chk_CountryFilter"
        Me.Chk_CountryFilter.Size = New System.Drawing.Size(78, 19)
        Me.Chk_CountryFilter.TabIndex = 57
        Me.Chk_CountryFilter.Text = "国家地区"
        Me.Chk_CountryFilter.UseVisualStyleBackColor = True
        '
        'Txt_CashAsset_Max
        '
        Me.Txt_CashAsset_Max.Font = New System.Drawing.Font("Segoe UI", 8.25!)
        Me.Txt_CashAsset_Max.Location = New System.Drawing.Point(190, 282)
        Me.Txt_CashAsset_Max.Name = "Txt_CashAsset_Max"
        Me.Txt_CashAsset_Max.Size = New System.Drawing.Size(63, 22)
        Me.Txt_CashAsset_Max.TabIndex = 61
        Me.Txt_CashAsset_Max.Text = "9000000"
        Me.Txt_CashAsset_Max.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Txt_CashAsset_Min
        '
        Me.Txt_CashAsset_Min.Font = New System.Drawing.Font("Segoe UI", 8.25!)
        Me.Txt_CashAsset_Min.Location = New System.Drawing.Point(24, 284)
        Me.Txt_CashAsset_Min.Name = "Txt_CashAsset_Min"
        Me.Txt_CashAsset_Min.Size = New System.Drawing.Size(55, 22)
        Me.Txt_CashAsset_Min.TabIndex = 60
        Me.Txt_CashAsset_Min.Text = "0"
        Me.Txt_CashAsset_Min.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Location = New System.Drawing.Point(86, 286)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(91, 15)
        Me.Label20.TabIndex = 59
        Me.Label20.Text = "<=现金资产<="
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Location = New System.Drawing.Point(69, 193)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(17, 15)
        Me.Label21.TabIndex = 62
        Me.Label21.Text = "%"
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Location = New System.Drawing.Point(227, 190)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(17, 15)
        Me.Label22.TabIndex = 63
        Me.Label22.Text = "%"
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.Location = New System.Drawing.Point(227, 216)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(17, 15)
        Me.Label23.TabIndex = 64
        Me.Label23.Text = "%"
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.Location = New System.Drawing.Point(69, 219)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(17, 15)
        Me.Label24.TabIndex = 65
        Me.Label24.Text = "%"
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.Location = New System.Drawing.Point(226, 119)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(18, 15)
        Me.Label25.TabIndex = 66
        Me.Label25.Text = "M"
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.Location = New System.Drawing.Point(67, 119)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(18, 15)
        Me.Label26.TabIndex = 67
        Me.Label26.Text = "M"
        '
        'Txt_SedarDate_Max
        '
        Me.Txt_SedarDate_Max.Font = New System.Drawing.Font("Segoe UI", 8.25!)
        Me.Txt_SedarDate_Max.Location = New System.Drawing.Point(190, 253)
        Me.Txt_SedarDate_Max.Name = "Txt_SedarDate_Max"
        Me.Txt_SedarDate_Max.Size = New System.Drawing.Size(68, 22)
        Me.Txt_SedarDate_Max.TabIndex = 70
        Me.Txt_SedarDate_Max.Text = "2100-12-31"
        Me.Txt_SedarDate_Max.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Txt_SedarDate_MIn
        '
        Me.Txt_SedarDate_MIn.Font = New System.Drawing.Font("Segoe UI", 8.25!)
        Me.Txt_SedarDate_MIn.Location = New System.Drawing.Point(23, 253)
        Me.Txt_SedarDate_MIn.Name = "Txt_SedarDate_MIn"
        Me.Txt_SedarDate_MIn.Size = New System.Drawing.Size(64, 22)
        Me.Txt_SedarDate_MIn.TabIndex = 69
        Me.Txt_SedarDate_MIn.Text = "2023-12-31"
        Me.Txt_SedarDate_MIn.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label27
        '
        Me.Label27.AutoSize = True
        Me.Label27.Location = New System.Drawing.Point(92, 256)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(92, 15)
        Me.Label27.TabIndex = 68
        Me.Label27.Text = "<=SedarDate<="
        '
        'Label28
        '
        Me.Label28.AutoSize = True
        Me.Label28.Location = New System.Drawing.Point(250, 284)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(18, 15)
        Me.Label28.TabIndex = 71
        Me.Label28.Text = "M"
        '
        'Txt_Last_L52W_Ratio
        '
        Me.Txt_Last_L52W_Ratio.Font = New System.Drawing.Font("Segoe UI", 8.25!)
        Me.Txt_Last_L52W_Ratio.Location = New System.Drawing.Point(100, 895)
        Me.Txt_Last_L52W_Ratio.Name = "Txt_Last_L52W_Ratio"
        Me.Txt_Last_L52W_Ratio.Size = New System.Drawing.Size(40, 22)
        Me.Txt_Last_L52W_Ratio.TabIndex = 75
        Me.Txt_Last_L52W_Ratio.Text = "1.5"
        Me.Txt_Last_L52W_Ratio.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label30
        '
        Me.Label30.AutoSize = True
        Me.Label30.Location = New System.Drawing.Point(24, 897)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(70, 15)
        Me.Label30.TabIndex = 73
        Me.Label30.Text = "LastPrice<="
        '
        'Label31
        '
        Me.Label31.AutoSize = True
        Me.Label31.Location = New System.Drawing.Point(150, 897)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(52, 15)
        Me.Label31.TabIndex = 76
        Me.Label31.Text = "Low52W"
        '
        'Label32
        '
        Me.Label32.AutoSize = True
        Me.Label32.Location = New System.Drawing.Point(150, 925)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(56, 15)
        Me.Label32.TabIndex = 79
        Me.Label32.Text = "High52W"
        '
        'Txt_Last_H52W_Ratio
        '
        Me.Txt_Last_H52W_Ratio.Font = New System.Drawing.Font("Segoe UI", 8.25!)
        Me.Txt_Last_H52W_Ratio.Location = New System.Drawing.Point(100, 923)
        Me.Txt_Last_H52W_Ratio.Name = "Txt_Last_H52W_Ratio"
        Me.Txt_Last_H52W_Ratio.Size = New System.Drawing.Size(40, 22)
        Me.Txt_Last_H52W_Ratio.TabIndex = 78
        Me.Txt_Last_H52W_Ratio.Text = "0.1"
        Me.Txt_Last_H52W_Ratio.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Lbl_LastVSH52W
        '
        Me.Lbl_LastVSH52W.AutoSize = True
        Me.Lbl_LastVSH52W.Location = New System.Drawing.Point(24, 925)
        Me.Lbl_LastVSH52W.Name = "Lbl_LastVSH52W"
        Me.Lbl_LastVSH52W.Size = New System.Drawing.Size(70, 15)
        Me.Lbl_LastVSH52W.TabIndex = 77
        Me.Lbl_LastVSH52W.Text = "LastPrice<="
        '
        'Btn_DBSearch_Filter
        '
        Me.Btn_DBSearch_Filter.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Btn_DBSearch_Filter.Location = New System.Drawing.Point(9, 61)
        Me.Btn_DBSearch_Filter.Name = "Btn_DBSearch_Filter"
        Me.Btn_DBSearch_Filter.Size = New System.Drawing.Size(92, 26)
        Me.Btn_DBSearch_Filter.TabIndex = 80
        Me.Btn_DBSearch_Filter.Text = "条件搜索"
        Me.Btn_DBSearch_Filter.UseVisualStyleBackColor = False
        '
        'Txt_CashAssetPriceRatio_Max
        '
        Me.Txt_CashAssetPriceRatio_Max.Font = New System.Drawing.Font("Segoe UI", 8.25!)
        Me.Txt_CashAssetPriceRatio_Max.Location = New System.Drawing.Point(208, 307)
        Me.Txt_CashAssetPriceRatio_Max.Name = "Txt_CashAssetPriceRatio_Max"
        Me.Txt_CashAssetPriceRatio_Max.Size = New System.Drawing.Size(36, 22)
        Me.Txt_CashAssetPriceRatio_Max.TabIndex = 83
        Me.Txt_CashAssetPriceRatio_Max.Text = "100"
        Me.Txt_CashAssetPriceRatio_Max.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Txt_CashAssetPriceRatio_Min
        '
        Me.Txt_CashAssetPriceRatio_Min.Font = New System.Drawing.Font("Segoe UI", 8.25!)
        Me.Txt_CashAssetPriceRatio_Min.Location = New System.Drawing.Point(23, 309)
        Me.Txt_CashAssetPriceRatio_Min.Name = "Txt_CashAssetPriceRatio_Min"
        Me.Txt_CashAssetPriceRatio_Min.Size = New System.Drawing.Size(56, 22)
        Me.Txt_CashAssetPriceRatio_Min.TabIndex = 82
        Me.Txt_CashAssetPriceRatio_Min.Text = "0"
        Me.Txt_CashAssetPriceRatio_Min.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label34
        '
        Me.Label34.AutoSize = True
        Me.Label34.Location = New System.Drawing.Point(85, 314)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(117, 15)
        Me.Label34.TabIndex = 81
        Me.Label34.Text = "<=净现资股价比<="
        '
        'Txt_DnDays
        '
        Me.Txt_DnDays.Font = New System.Drawing.Font("Segoe UI", 8.25!)
        Me.Txt_DnDays.Location = New System.Drawing.Point(131, 964)
        Me.Txt_DnDays.Name = "Txt_DnDays"
        Me.Txt_DnDays.Size = New System.Drawing.Size(40, 22)
        Me.Txt_DnDays.TabIndex = 85
        Me.Txt_DnDays.Text = "5"
        Me.Txt_DnDays.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label35
        '
        Me.Label35.AutoSize = True
        Me.Label35.Location = New System.Drawing.Point(24, 966)
        Me.Label35.Name = "Label35"
        Me.Label35.Size = New System.Drawing.Size(101, 15)
        Me.Label35.TabIndex = 84
        Me.Label35.Text = "连续下跌天数>="
        '
        'Txt_DnWeeks
        '
        Me.Txt_DnWeeks.Font = New System.Drawing.Font("Segoe UI", 8.25!)
        Me.Txt_DnWeeks.Location = New System.Drawing.Point(132, 992)
        Me.Txt_DnWeeks.Name = "Txt_DnWeeks"
        Me.Txt_DnWeeks.Size = New System.Drawing.Size(40, 22)
        Me.Txt_DnWeeks.TabIndex = 87
        Me.Txt_DnWeeks.Text = "5"
        Me.Txt_DnWeeks.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label36
        '
        Me.Label36.AutoSize = True
        Me.Label36.Location = New System.Drawing.Point(25, 994)
        Me.Label36.Name = "Label36"
        Me.Label36.Size = New System.Drawing.Size(101, 15)
        Me.Label36.TabIndex = 86
        Me.Label36.Text = "连续下跌周数>="
        '
        'Txt_DescriptionInclude
        '
        Me.Txt_DescriptionInclude.Font = New System.Drawing.Font("Segoe UI", 8.25!)
        Me.Txt_DescriptionInclude.Location = New System.Drawing.Point(119, 726)
        Me.Txt_DescriptionInclude.Name = "Txt_DescriptionInclude"
        Me.Txt_DescriptionInclude.Size = New System.Drawing.Size(98, 22)
        Me.Txt_DescriptionInclude.TabIndex = 89
        Me.Txt_DescriptionInclude.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Chk_DescriptionFilter
        '
        Me.Chk_DescriptionFilter.AutoSize = True
        Me.Chk_DescriptionFilter.Location = New System.Drawing.Point(9, 729)
        Me.Chk_DescriptionFilter.Name = "Chk_DescriptionFilter"
        Me.Chk_DescriptionFilter.Size = New System.Drawing.Size(78, 19)
        Me.Chk_DescriptionFilter.TabIndex = 88
        Me.Chk_DescriptionFilter.Text = "描述包含"
        Me.Chk_DescriptionFilter.UseVisualStyleBackColor = True
        '
        'Chk_OS
        '
        Me.Chk_OS.AutoSize = True
        Me.Chk_OS.Location = New System.Drawing.Point(7, 68)
        Me.Chk_OS.Name = "Chk_OS"
        Me.Chk_OS.Size = New System.Drawing.Size(15, 14)
        Me.Chk_OS.TabIndex = 90
        Me.Chk_OS.UseVisualStyleBackColor = True
        '
        'Chk_FS
        '
        Me.Chk_FS.AutoSize = True
        Me.Chk_FS.Location = New System.Drawing.Point(7, 90)
        Me.Chk_FS.Name = "Chk_FS"
        Me.Chk_FS.Size = New System.Drawing.Size(15, 14)
        Me.Chk_FS.TabIndex = 91
        Me.Chk_FS.UseVisualStyleBackColor = True
        '
        'Chk_MKTCap
        '
        Me.Chk_MKTCap.AutoSize = True
        Me.Chk_MKTCap.Location = New System.Drawing.Point(7, 120)
        Me.Chk_MKTCap.Name = "Chk_MKTCap"
        Me.Chk_MKTCap.Size = New System.Drawing.Size(15, 14)
        Me.Chk_MKTCap.TabIndex = 92
        Me.Chk_MKTCap.UseVisualStyleBackColor = True
        '
        'Chk_LastPrice
        '
        Me.Chk_LastPrice.AutoSize = True
        Me.Chk_LastPrice.Checked = True
        Me.Chk_LastPrice.CheckState = System.Windows.Forms.CheckState.Checked
        Me.Chk_LastPrice.Enabled = False
        Me.Chk_LastPrice.Location = New System.Drawing.Point(7, 33)
        Me.Chk_LastPrice.Name = "Chk_LastPrice"
        Me.Chk_LastPrice.Size = New System.Drawing.Size(15, 14)
        Me.Chk_LastPrice.TabIndex = 93
        Me.Chk_LastPrice.UseVisualStyleBackColor = True
        '
        'Chk_PE
        '
        Me.Chk_PE.AutoSize = True
        Me.Chk_PE.Location = New System.Drawing.Point(7, 149)
        Me.Chk_PE.Name = "Chk_PE"
        Me.Chk_PE.Size = New System.Drawing.Size(15, 14)
        Me.Chk_PE.TabIndex = 94
        Me.Chk_PE.UseVisualStyleBackColor = True
        '
        'Chk_InsiderPct
        '
        Me.Chk_InsiderPct.AutoSize = True
        Me.Chk_InsiderPct.Location = New System.Drawing.Point(7, 191)
        Me.Chk_InsiderPct.Name = "Chk_InsiderPct"
        Me.Chk_InsiderPct.Size = New System.Drawing.Size(15, 14)
        Me.Chk_InsiderPct.TabIndex = 95
        Me.Chk_InsiderPct.UseVisualStyleBackColor = True
        '
        'Chk_InstitutePct
        '
        Me.Chk_InstitutePct.AutoSize = True
        Me.Chk_InstitutePct.Location = New System.Drawing.Point(7, 217)
        Me.Chk_InstitutePct.Name = "Chk_InstitutePct"
        Me.Chk_InstitutePct.Size = New System.Drawing.Size(15, 14)
        Me.Chk_InstitutePct.TabIndex = 96
        Me.Chk_InstitutePct.UseVisualStyleBackColor = True
        '
        'Chk_SedarDate
        '
        Me.Chk_SedarDate.AutoSize = True
        Me.Chk_SedarDate.Location = New System.Drawing.Point(7, 256)
        Me.Chk_SedarDate.Name = "Chk_SedarDate"
        Me.Chk_SedarDate.Size = New System.Drawing.Size(15, 14)
        Me.Chk_SedarDate.TabIndex = 97
        Me.Chk_SedarDate.UseVisualStyleBackColor = True
        '
        'Chk_CashAsset
        '
        Me.Chk_CashAsset.AutoSize = True
        Me.Chk_CashAsset.Location = New System.Drawing.Point(7, 287)
        Me.Chk_CashAsset.Name = "Chk_CashAsset"
        Me.Chk_CashAsset.Size = New System.Drawing.Size(15, 14)
        Me.Chk_CashAsset.TabIndex = 98
        Me.Chk_CashAsset.UseVisualStyleBackColor = True
        '
        'Chk_CashAPRatio
        '
        Me.Chk_CashAPRatio.AutoSize = True
        Me.Chk_CashAPRatio.Location = New System.Drawing.Point(7, 312)
        Me.Chk_CashAPRatio.Name = "Chk_CashAPRatio"
        Me.Chk_CashAPRatio.Size = New System.Drawing.Size(15, 14)
        Me.Chk_CashAPRatio.TabIndex = 99
        Me.Chk_CashAPRatio.UseVisualStyleBackColor = True
        '
        'Chk_Last_VS_L52W
        '
        Me.Chk_Last_VS_L52W.AutoSize = True
        Me.Chk_Last_VS_L52W.Location = New System.Drawing.Point(8, 898)
        Me.Chk_Last_VS_L52W.Name = "Chk_Last_VS_L52W"
        Me.Chk_Last_VS_L52W.Size = New System.Drawing.Size(15, 14)
        Me.Chk_Last_VS_L52W.TabIndex = 100
        Me.Chk_Last_VS_L52W.UseVisualStyleBackColor = True
        '
        'Chk_Last_VS_H52W
        '
        Me.Chk_Last_VS_H52W.AutoSize = True
        Me.Chk_Last_VS_H52W.Location = New System.Drawing.Point(8, 925)
        Me.Chk_Last_VS_H52W.Name = "Chk_Last_VS_H52W"
        Me.Chk_Last_VS_H52W.Size = New System.Drawing.Size(15, 14)
        Me.Chk_Last_VS_H52W.TabIndex = 101
        Me.Chk_Last_VS_H52W.UseVisualStyleBackColor = True
        '
        'Chk_DnDaysFilter
        '
        Me.Chk_DnDaysFilter.AutoSize = True
        Me.Chk_DnDaysFilter.Location = New System.Drawing.Point(8, 967)
        Me.Chk_DnDaysFilter.Name = "Chk_DnDaysFilter"
        Me.Chk_DnDaysFilter.Size = New System.Drawing.Size(15, 14)
        Me.Chk_DnDaysFilter.TabIndex = 102
        Me.Chk_DnDaysFilter.UseVisualStyleBackColor = True
        '
        'Chk_DnWeeksFilter
        '
        Me.Chk_DnWeeksFilter.AutoSize = True
        Me.Chk_DnWeeksFilter.Location = New System.Drawing.Point(8, 995)
        Me.Chk_DnWeeksFilter.Name = "Chk_DnWeeksFilter"
        Me.Chk_DnWeeksFilter.Size = New System.Drawing.Size(15, 14)
        Me.Chk_DnWeeksFilter.TabIndex = 103
        Me.Chk_DnWeeksFilter.UseVisualStyleBackColor = True
        '
        'Chk_InsiderBuyFilter
        '
        Me.Chk_InsiderBuyFilter.AutoSize = True
        Me.Chk_InsiderBuyFilter.Location = New System.Drawing.Point(8, 1037)
        Me.Chk_InsiderBuyFilter.Name = "Chk_InsiderBuyFilter"
        Me.Chk_InsiderBuyFilter.Size = New System.Drawing.Size(15, 14)
        Me.Chk_InsiderBuyFilter.TabIndex = 104
        Me.Chk_InsiderBuyFilter.UseVisualStyleBackColor = True
        '
        'Chk_HoldingFilter
        '
        Me.Chk_HoldingFilter.AutoSize = True
        Me.Chk_HoldingFilter.Location = New System.Drawing.Point(8, 1104)
        Me.Chk_HoldingFilter.Name = "Chk_HoldingFilter"
        Me.Chk_HoldingFilter.Size = New System.Drawing.Size(15, 14)
        Me.Chk_HoldingFilter.TabIndex = 105
        Me.Chk_HoldingFilter.UseVisualStyleBackColor = True
        '
        'Chk_OrdersFilter
        '
        Me.Chk_OrdersFilter.AutoSize = True
        Me.Chk_OrdersFilter.Location = New System.Drawing.Point(8, 1130)
        Me.Chk_OrdersFilter.Name = "Chk_OrdersFilter"
        Me.Chk_OrdersFilter.Size = New System.Drawing.Size(15, 14)
        Me.Chk_OrdersFilter.TabIndex = 106
        Me.Chk_OrdersFilter.UseVisualStyleBackColor = True
        '
        'Chk_Perf1W
        '
        Me.Chk_Perf1W.AutoSize = True
        Me.Chk_Perf1W.Location = New System.Drawing.Point(7, 499)
        Me.Chk_Perf1W.Name = "Chk_Perf1W"
        Me.Chk_Perf1W.Size = New System.Drawing.Size(15, 14)
        Me.Chk_Perf1W.TabIndex = 110
        Me.Chk_Perf1W.UseVisualStyleBackColor = True
        '
        'Txt_Perf1W_Max
        '
        Me.Txt_Perf1W_Max.Font = New System.Drawing.Font("Segoe UI", 8.25!)
        Me.Txt_Perf1W_Max.Location = New System.Drawing.Point(175, 496)
        Me.Txt_Perf1W_Max.Name = "Txt_Perf1W_Max"
        Me.Txt_Perf1W_Max.Size = New System.Drawing.Size(36, 22)
        Me.Txt_Perf1W_Max.TabIndex = 109
        Me.Txt_Perf1W_Max.Text = "5000"
        Me.Txt_Perf1W_Max.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Txt_Perf1W_Min
        '
        Me.Txt_Perf1W_Min.Font = New System.Drawing.Font("Segoe UI", 8.25!)
        Me.Txt_Perf1W_Min.Location = New System.Drawing.Point(22, 494)
        Me.Txt_Perf1W_Min.Name = "Txt_Perf1W_Min"
        Me.Txt_Perf1W_Min.Size = New System.Drawing.Size(56, 22)
        Me.Txt_Perf1W_Min.TabIndex = 108
        Me.Txt_Perf1W_Min.Text = "30"
        Me.Txt_Perf1W_Min.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label29
        '
        Me.Label29.AutoSize = True
        Me.Label29.Location = New System.Drawing.Point(84, 499)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(84, 15)
        Me.Label29.TabIndex = 107
        Me.Label29.Text = "<=1周涨幅<="
        '
        'Label37
        '
        Me.Label37.AutoSize = True
        Me.Label37.Location = New System.Drawing.Point(208, 633)
        Me.Label37.Name = "Label37"
        Me.Label37.Size = New System.Drawing.Size(17, 15)
        Me.Label37.TabIndex = 111
        Me.Label37.Text = "%"
        '
        'Chk_Perf2W
        '
        Me.Chk_Perf2W.AutoSize = True
        Me.Chk_Perf2W.Location = New System.Drawing.Point(7, 524)
        Me.Chk_Perf2W.Name = "Chk_Perf2W"
        Me.Chk_Perf2W.Size = New System.Drawing.Size(15, 14)
        Me.Chk_Perf2W.TabIndex = 115
        Me.Chk_Perf2W.UseVisualStyleBackColor = True
        '
        'Txt_Perf2W_Max
        '
        Me.Txt_Perf2W_Max.Font = New System.Drawing.Font("Segoe UI", 8.25!)
        Me.Txt_Perf2W_Max.Location = New System.Drawing.Point(175, 521)
        Me.Txt_Perf2W_Max.Name = "Txt_Perf2W_Max"
        Me.Txt_Perf2W_Max.Size = New System.Drawing.Size(36, 22)
        Me.Txt_Perf2W_Max.TabIndex = 114
        Me.Txt_Perf2W_Max.Text = "5000"
        Me.Txt_Perf2W_Max.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Txt_Perf2W_Min
        '
        Me.Txt_Perf2W_Min.Font = New System.Drawing.Font("Segoe UI", 8.25!)
        Me.Txt_Perf2W_Min.Location = New System.Drawing.Point(22, 519)
        Me.Txt_Perf2W_Min.Name = "Txt_Perf2W_Min"
        Me.Txt_Perf2W_Min.Size = New System.Drawing.Size(56, 22)
        Me.Txt_Perf2W_Min.TabIndex = 113
        Me.Txt_Perf2W_Min.Text = "30"
        Me.Txt_Perf2W_Min.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label38
        '
        Me.Label38.AutoSize = True
        Me.Label38.Location = New System.Drawing.Point(84, 524)
        Me.Label38.Name = "Label38"
        Me.Label38.Size = New System.Drawing.Size(84, 15)
        Me.Label38.TabIndex = 112
        Me.Label38.Text = "<=2周涨幅<="
        '
        'Label39
        '
        Me.Label39.AutoSize = True
        Me.Label39.Location = New System.Drawing.Point(208, 499)
        Me.Label39.Name = "Label39"
        Me.Label39.Size = New System.Drawing.Size(17, 15)
        Me.Label39.TabIndex = 116
        Me.Label39.Text = "%"
        '
        'Label40
        '
        Me.Label40.AutoSize = True
        Me.Label40.Location = New System.Drawing.Point(208, 523)
        Me.Label40.Name = "Label40"
        Me.Label40.Size = New System.Drawing.Size(17, 15)
        Me.Label40.TabIndex = 121
        Me.Label40.Text = "%"
        '
        'Chk_Perf1M
        '
        Me.Chk_Perf1M.AutoSize = True
        Me.Chk_Perf1M.Location = New System.Drawing.Point(7, 550)
        Me.Chk_Perf1M.Name = "Chk_Perf1M"
        Me.Chk_Perf1M.Size = New System.Drawing.Size(15, 14)
        Me.Chk_Perf1M.TabIndex = 120
        Me.Chk_Perf1M.UseVisualStyleBackColor = True
        '
        'Txt_Perf1M_Max
        '
        Me.Txt_Perf1M_Max.Font = New System.Drawing.Font("Segoe UI", 8.25!)
        Me.Txt_Perf1M_Max.Location = New System.Drawing.Point(176, 547)
        Me.Txt_Perf1M_Max.Name = "Txt_Perf1M_Max"
        Me.Txt_Perf1M_Max.Size = New System.Drawing.Size(36, 22)
        Me.Txt_Perf1M_Max.TabIndex = 119
        Me.Txt_Perf1M_Max.Text = "5000"
        Me.Txt_Perf1M_Max.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Txt_Perf1M_Min
        '
        Me.Txt_Perf1M_Min.Font = New System.Drawing.Font("Segoe UI", 8.25!)
        Me.Txt_Perf1M_Min.Location = New System.Drawing.Point(23, 545)
        Me.Txt_Perf1M_Min.Name = "Txt_Perf1M_Min"
        Me.Txt_Perf1M_Min.Size = New System.Drawing.Size(56, 22)
        Me.Txt_Perf1M_Min.TabIndex = 118
        Me.Txt_Perf1M_Min.Text = "30"
        Me.Txt_Perf1M_Min.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label41
        '
        Me.Label41.AutoSize = True
        Me.Label41.Location = New System.Drawing.Point(85, 550)
        Me.Label41.Name = "Label41"
        Me.Label41.Size = New System.Drawing.Size(84, 15)
        Me.Label41.TabIndex = 117
        Me.Label41.Text = "<=1月涨幅<="
        '
        'Label42
        '
        Me.Label42.AutoSize = True
        Me.Label42.Location = New System.Drawing.Point(208, 553)
        Me.Label42.Name = "Label42"
        Me.Label42.Size = New System.Drawing.Size(17, 15)
        Me.Label42.TabIndex = 126
        Me.Label42.Text = "%"
        '
        'Chk_Perf3M
        '
        Me.Chk_Perf3M.AutoSize = True
        Me.Chk_Perf3M.Location = New System.Drawing.Point(7, 574)
        Me.Chk_Perf3M.Name = "Chk_Perf3M"
        Me.Chk_Perf3M.Size = New System.Drawing.Size(15, 14)
        Me.Chk_Perf3M.TabIndex = 125
        Me.Chk_Perf3M.UseVisualStyleBackColor = True
        '
        'Txt_Perf3M_Max
        '
        Me.Txt_Perf3M_Max.Font = New System.Drawing.Font("Segoe UI", 8.25!)
        Me.Txt_Perf3M_Max.Location = New System.Drawing.Point(175, 571)
        Me.Txt_Perf3M_Max.Name = "Txt_Perf3M_Max"
        Me.Txt_Perf3M_Max.Size = New System.Drawing.Size(36, 22)
        Me.Txt_Perf3M_Max.TabIndex = 124
        Me.Txt_Perf3M_Max.Text = "5000"
        Me.Txt_Perf3M_Max.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Txt_Perf3M_Min
        '
        Me.Txt_Perf3M_Min.Font = New System.Drawing.Font("Segoe UI", 8.25!)
        Me.Txt_Perf3M_Min.Location = New System.Drawing.Point(22, 569)
        Me.Txt_Perf3M_Min.Name = "Txt_Perf3M_Min"
        Me.Txt_Perf3M_Min.Size = New System.Drawing.Size(56, 22)
        Me.Txt_Perf3M_Min.TabIndex = 123
        Me.Txt_Perf3M_Min.Text = "30"
        Me.Txt_Perf3M_Min.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label43
        '
        Me.Label43.AutoSize = True
        Me.Label43.Location = New System.Drawing.Point(84, 574)
        Me.Label43.Name = "Label43"
        Me.Label43.Size = New System.Drawing.Size(84, 15)
        Me.Label43.TabIndex = 122
        Me.Label43.Text = "<=3月涨幅<="
        '
        'Label45
        '
        Me.Label45.AutoSize = True
        Me.Label45.Location = New System.Drawing.Point(208, 582)
        Me.Label45.Name = "Label45"
        Me.Label45.Size = New System.Drawing.Size(17, 15)
        Me.Label45.TabIndex = 131
        Me.Label45.Text = "%"
        '
        'Chk_Perf6M
        '
        Me.Chk_Perf6M.AutoSize = True
        Me.Chk_Perf6M.Location = New System.Drawing.Point(7, 603)
        Me.Chk_Perf6M.Name = "Chk_Perf6M"
        Me.Chk_Perf6M.Size = New System.Drawing.Size(15, 14)
        Me.Chk_Perf6M.TabIndex = 130
        Me.Chk_Perf6M.UseVisualStyleBackColor = True
        '
        'Txt_Perf6M_Max
        '
        Me.Txt_Perf6M_Max.Font = New System.Drawing.Font("Segoe UI", 8.25!)
        Me.Txt_Perf6M_Max.Location = New System.Drawing.Point(175, 600)
        Me.Txt_Perf6M_Max.Name = "Txt_Perf6M_Max"
        Me.Txt_Perf6M_Max.Size = New System.Drawing.Size(36, 22)
        Me.Txt_Perf6M_Max.TabIndex = 129
        Me.Txt_Perf6M_Max.Text = "5000"
        Me.Txt_Perf6M_Max.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Txt_Perf6M_Min
        '
        Me.Txt_Perf6M_Min.Font = New System.Drawing.Font("Segoe UI", 8.25!)
        Me.Txt_Perf6M_Min.Location = New System.Drawing.Point(22, 598)
        Me.Txt_Perf6M_Min.Name = "Txt_Perf6M_Min"
        Me.Txt_Perf6M_Min.Size = New System.Drawing.Size(56, 22)
        Me.Txt_Perf6M_Min.TabIndex = 128
        Me.Txt_Perf6M_Min.Text = "30"
        Me.Txt_Perf6M_Min.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label46
        '
        Me.Label46.AutoSize = True
        Me.Label46.Location = New System.Drawing.Point(84, 603)
        Me.Label46.Name = "Label46"
        Me.Label46.Size = New System.Drawing.Size(84, 15)
        Me.Label46.TabIndex = 127
        Me.Label46.Text = "<=6月涨幅<="
        '
        'Label47
        '
        Me.Label47.AutoSize = True
        Me.Label47.Location = New System.Drawing.Point(209, 602)
        Me.Label47.Name = "Label47"
        Me.Label47.Size = New System.Drawing.Size(17, 15)
        Me.Label47.TabIndex = 136
        Me.Label47.Text = "%"
        '
        'Chk_Perf1Y
        '
        Me.Chk_Perf1Y.AutoSize = True
        Me.Chk_Perf1Y.Location = New System.Drawing.Point(7, 633)
        Me.Chk_Perf1Y.Name = "Chk_Perf1Y"
        Me.Chk_Perf1Y.Size = New System.Drawing.Size(15, 14)
        Me.Chk_Perf1Y.TabIndex = 135
        Me.Chk_Perf1Y.UseVisualStyleBackColor = True
        '
        'Txt_Perf1Y_Max
        '
        Me.Txt_Perf1Y_Max.Font = New System.Drawing.Font("Segoe UI", 8.25!)
        Me.Txt_Perf1Y_Max.Location = New System.Drawing.Point(175, 630)
        Me.Txt_Perf1Y_Max.Name = "Txt_Perf1Y_Max"
        Me.Txt_Perf1Y_Max.Size = New System.Drawing.Size(36, 22)
        Me.Txt_Perf1Y_Max.TabIndex = 134
        Me.Txt_Perf1Y_Max.Text = "5000"
        Me.Txt_Perf1Y_Max.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Txt_Perf1Y_Min
        '
        Me.Txt_Perf1Y_Min.Font = New System.Drawing.Font("Segoe UI", 8.25!)
        Me.Txt_Perf1Y_Min.Location = New System.Drawing.Point(22, 628)
        Me.Txt_Perf1Y_Min.Name = "Txt_Perf1Y_Min"
        Me.Txt_Perf1Y_Min.Size = New System.Drawing.Size(56, 22)
        Me.Txt_Perf1Y_Min.TabIndex = 133
        Me.Txt_Perf1Y_Min.Text = "30"
        Me.Txt_Perf1Y_Min.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label48
        '
        Me.Label48.AutoSize = True
        Me.Label48.Location = New System.Drawing.Point(84, 633)
        Me.Label48.Name = "Label48"
        Me.Label48.Size = New System.Drawing.Size(84, 15)
        Me.Label48.TabIndex = 132
        Me.Label48.Text = "<=1年涨幅<="
        '
        'Panel_SearchConditions
        '
        Me.Panel_SearchConditions.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Panel_SearchConditions.AutoScroll = True
        Me.Panel_SearchConditions.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(234, Byte), Integer), CType(CType(200, Byte), Integer))
        Me.Panel_SearchConditions.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel_SearchConditions.Controls.Add(Me.Chk_Vol_30DAvgVol)
        Me.Panel_SearchConditions.Controls.Add(Me.Label60)
        Me.Panel_SearchConditions.Controls.Add(Me.Txt_Vol_30DAvgVol)
        Me.Panel_SearchConditions.Controls.Add(Me.Label61)
        Me.Panel_SearchConditions.Controls.Add(Me.Label58)
        Me.Panel_SearchConditions.Controls.Add(Me.Label59)
        Me.Panel_SearchConditions.Controls.Add(Me.Txt_InsiderSellQty_Min)
        Me.Panel_SearchConditions.Controls.Add(Me.Chk_InsiderSellFilter)
        Me.Panel_SearchConditions.Controls.Add(Me.Label57)
        Me.Panel_SearchConditions.Controls.Add(Me.Label56)
        Me.Panel_SearchConditions.Controls.Add(Me.Label55)
        Me.Panel_SearchConditions.Controls.Add(Me.Label54)
        Me.Panel_SearchConditions.Controls.Add(Me.Label53)
        Me.Panel_SearchConditions.Controls.Add(Me.Chk_D30AvgVol)
        Me.Panel_SearchConditions.Controls.Add(Me.Txt_D30AvgVol)
        Me.Panel_SearchConditions.Controls.Add(Me.Label52)
        Me.Panel_SearchConditions.Controls.Add(Me.Chk_D10AvgVol)
        Me.Panel_SearchConditions.Controls.Add(Me.Txt_D10AvgVol)
        Me.Panel_SearchConditions.Controls.Add(Me.Label51)
        Me.Panel_SearchConditions.Controls.Add(Me.Label49)
        Me.Panel_SearchConditions.Controls.Add(Me.Chk_ShortRatio)
        Me.Panel_SearchConditions.Controls.Add(Me.Txt_ShortRatio)
        Me.Panel_SearchConditions.Controls.Add(Me.Label50)
        Me.Panel_SearchConditions.Controls.Add(Me.Label44)
        Me.Panel_SearchConditions.Controls.Add(Me.Chk_ShortFloatPct)
        Me.Panel_SearchConditions.Controls.Add(Me.Txt_ShortFloatPct)
        Me.Panel_SearchConditions.Controls.Add(Me.Label33)
        Me.Panel_SearchConditions.Controls.Add(Me.Txt_MKTCap_Min)
        Me.Panel_SearchConditions.Controls.Add(Me.Chk_IncludeWarrants)
        Me.Panel_SearchConditions.Controls.Add(Me.Label47)
        Me.Panel_SearchConditions.Controls.Add(Me.Chk_Perf1Y)
        Me.Panel_SearchConditions.Controls.Add(Me.Label4)
        Me.Panel_SearchConditions.Controls.Add(Me.Chk_IncludeOTC)
        Me.Panel_SearchConditions.Controls.Add(Me.Txt_LastPrice_Min)
        Me.Panel_SearchConditions.Controls.Add(Me.Txt_Perf1Y_Max)
        Me.Panel_SearchConditions.Controls.Add(Me.Txt_LastPrice_Max)
        Me.Panel_SearchConditions.Controls.Add(Me.Txt_Perf1Y_Min)
        Me.Panel_SearchConditions.Controls.Add(Me.Chk_SymbolFilter)
        Me.Panel_SearchConditions.Controls.Add(Me.Label48)
        Me.Panel_SearchConditions.Controls.Add(Me.Txt_SymbolInclude)
        Me.Panel_SearchConditions.Controls.Add(Me.Label45)
        Me.Panel_SearchConditions.Controls.Add(Me.Chk_CompanyNameFilter)
        Me.Panel_SearchConditions.Controls.Add(Me.Chk_Perf6M)
        Me.Panel_SearchConditions.Controls.Add(Me.Txt_CompanyNameInclude)
        Me.Panel_SearchConditions.Controls.Add(Me.Txt_Perf6M_Max)
        Me.Panel_SearchConditions.Controls.Add(Me.Label5)
        Me.Panel_SearchConditions.Controls.Add(Me.Txt_Perf6M_Min)
        Me.Panel_SearchConditions.Controls.Add(Me.Txt_OS_Min)
        Me.Panel_SearchConditions.Controls.Add(Me.Label46)
        Me.Panel_SearchConditions.Controls.Add(Me.Txt_OS_Max)
        Me.Panel_SearchConditions.Controls.Add(Me.Label42)
        Me.Panel_SearchConditions.Controls.Add(Me.Label6)
        Me.Panel_SearchConditions.Controls.Add(Me.Chk_Perf3M)
        Me.Panel_SearchConditions.Controls.Add(Me.Txt_FS_Min)
        Me.Panel_SearchConditions.Controls.Add(Me.Txt_Perf3M_Max)
        Me.Panel_SearchConditions.Controls.Add(Me.Txt_FS_Max)
        Me.Panel_SearchConditions.Controls.Add(Me.Txt_Perf3M_Min)
        Me.Panel_SearchConditions.Controls.Add(Me.Label7)
        Me.Panel_SearchConditions.Controls.Add(Me.Label43)
        Me.Panel_SearchConditions.Controls.Add(Me.Txt_InsiderBuyQty_Min)
        Me.Panel_SearchConditions.Controls.Add(Me.Label40)
        Me.Panel_SearchConditions.Controls.Add(Me.Chk_Perf1M)
        Me.Panel_SearchConditions.Controls.Add(Me.Label8)
        Me.Panel_SearchConditions.Controls.Add(Me.Txt_Perf1M_Max)
        Me.Panel_SearchConditions.Controls.Add(Me.Txt_Perf1M_Min)
        Me.Panel_SearchConditions.Controls.Add(Me.Label41)
        Me.Panel_SearchConditions.Controls.Add(Me.Label10)
        Me.Panel_SearchConditions.Controls.Add(Me.Label39)
        Me.Panel_SearchConditions.Controls.Add(Me.Chk_Perf2W)
        Me.Panel_SearchConditions.Controls.Add(Me.Txt_Perf2W_Max)
        Me.Panel_SearchConditions.Controls.Add(Me.Label16)
        Me.Panel_SearchConditions.Controls.Add(Me.Txt_Perf2W_Min)
        Me.Panel_SearchConditions.Controls.Add(Me.Txt_MKTCap_Max)
        Me.Panel_SearchConditions.Controls.Add(Me.Label38)
        Me.Panel_SearchConditions.Controls.Add(Me.Label17)
        Me.Panel_SearchConditions.Controls.Add(Me.Label37)
        Me.Panel_SearchConditions.Controls.Add(Me.Txt_InsiderPct_Min)
        Me.Panel_SearchConditions.Controls.Add(Me.Chk_Perf1W)
        Me.Panel_SearchConditions.Controls.Add(Me.Txt_InsiderPct_Max)
        Me.Panel_SearchConditions.Controls.Add(Me.Txt_Perf1W_Max)
        Me.Panel_SearchConditions.Controls.Add(Me.Label18)
        Me.Panel_SearchConditions.Controls.Add(Me.Txt_Perf1W_Min)
        Me.Panel_SearchConditions.Controls.Add(Me.Txt_InstitutePct_Min)
        Me.Panel_SearchConditions.Controls.Add(Me.Label29)
        Me.Panel_SearchConditions.Controls.Add(Me.Txt_InstitutePct_Max)
        Me.Panel_SearchConditions.Controls.Add(Me.Chk_OrdersFilter)
        Me.Panel_SearchConditions.Controls.Add(Me.Label19)
        Me.Panel_SearchConditions.Controls.Add(Me.Chk_HoldingFilter)
        Me.Panel_SearchConditions.Controls.Add(Me.Txt_PE_Min)
        Me.Panel_SearchConditions.Controls.Add(Me.Chk_InsiderBuyFilter)
        Me.Panel_SearchConditions.Controls.Add(Me.Txt_PE_Max)
        Me.Panel_SearchConditions.Controls.Add(Me.Chk_DnWeeksFilter)
        Me.Panel_SearchConditions.Controls.Add(Me.Chk_SectorServerFilter)
        Me.Panel_SearchConditions.Controls.Add(Me.Chk_DnDaysFilter)
        Me.Panel_SearchConditions.Controls.Add(Me.Txt_SectorServerInclude)
        Me.Panel_SearchConditions.Controls.Add(Me.Chk_Last_VS_H52W)
        Me.Panel_SearchConditions.Controls.Add(Me.Chk_SectorAtomFilter)
        Me.Panel_SearchConditions.Controls.Add(Me.Chk_Last_VS_L52W)
        Me.Panel_SearchConditions.Controls.Add(Me.Txt_SectorAtomInclude)
        Me.Panel_SearchConditions.Controls.Add(Me.Chk_CashAPRatio)
        Me.Panel_SearchConditions.Controls.Add(Me.Chk_SectorUserFilter)
        Me.Panel_SearchConditions.Controls.Add(Me.Chk_CashAsset)
        Me.Panel_SearchConditions.Controls.Add(Me.Txt_SectorUserInclude)
        Me.Panel_SearchConditions.Controls.Add(Me.Chk_SedarDate)
        Me.Panel_SearchConditions.Controls.Add(Me.Chk_CountryFilter)
        Me.Panel_SearchConditions.Controls.Add(Me.Chk_InstitutePct)
        Me.Panel_SearchConditions.Controls.Add(Me.Txt_CountryInclude)
        Me.Panel_SearchConditions.Controls.Add(Me.Chk_InsiderPct)
        Me.Panel_SearchConditions.Controls.Add(Me.Label20)
        Me.Panel_SearchConditions.Controls.Add(Me.Chk_PE)
        Me.Panel_SearchConditions.Controls.Add(Me.Txt_CashAsset_Min)
        Me.Panel_SearchConditions.Controls.Add(Me.Chk_LastPrice)
        Me.Panel_SearchConditions.Controls.Add(Me.Txt_CashAsset_Max)
        Me.Panel_SearchConditions.Controls.Add(Me.Chk_MKTCap)
        Me.Panel_SearchConditions.Controls.Add(Me.Label21)
        Me.Panel_SearchConditions.Controls.Add(Me.Chk_FS)
        Me.Panel_SearchConditions.Controls.Add(Me.Label22)
        Me.Panel_SearchConditions.Controls.Add(Me.Chk_OS)
        Me.Panel_SearchConditions.Controls.Add(Me.Label23)
        Me.Panel_SearchConditions.Controls.Add(Me.Txt_DescriptionInclude)
        Me.Panel_SearchConditions.Controls.Add(Me.Label24)
        Me.Panel_SearchConditions.Controls.Add(Me.Chk_DescriptionFilter)
        Me.Panel_SearchConditions.Controls.Add(Me.Label25)
        Me.Panel_SearchConditions.Controls.Add(Me.Txt_DnWeeks)
        Me.Panel_SearchConditions.Controls.Add(Me.Label26)
        Me.Panel_SearchConditions.Controls.Add(Me.Label36)
        Me.Panel_SearchConditions.Controls.Add(Me.Label27)
        Me.Panel_SearchConditions.Controls.Add(Me.Txt_DnDays)
        Me.Panel_SearchConditions.Controls.Add(Me.Txt_SedarDate_MIn)
        Me.Panel_SearchConditions.Controls.Add(Me.Label35)
        Me.Panel_SearchConditions.Controls.Add(Me.Txt_SedarDate_Max)
        Me.Panel_SearchConditions.Controls.Add(Me.Txt_CashAssetPriceRatio_Max)
        Me.Panel_SearchConditions.Controls.Add(Me.Label28)
        Me.Panel_SearchConditions.Controls.Add(Me.Txt_CashAssetPriceRatio_Min)
        Me.Panel_SearchConditions.Controls.Add(Me.Label30)
        Me.Panel_SearchConditions.Controls.Add(Me.Label34)
        Me.Panel_SearchConditions.Controls.Add(Me.Txt_Last_L52W_Ratio)
        Me.Panel_SearchConditions.Controls.Add(Me.Label31)
        Me.Panel_SearchConditions.Controls.Add(Me.Label32)
        Me.Panel_SearchConditions.Controls.Add(Me.Lbl_LastVSH52W)
        Me.Panel_SearchConditions.Controls.Add(Me.Txt_Last_H52W_Ratio)
        Me.Panel_SearchConditions.Location = New System.Drawing.Point(3, 118)
        Me.Panel_SearchConditions.Name = "Panel_SearchConditions"
        Me.Panel_SearchConditions.Size = New System.Drawing.Size(283, 1166)
        Me.Panel_SearchConditions.TabIndex = 137
        '
        'Chk_Vol_30DAvgVol
        '
        Me.Chk_Vol_30DAvgVol.AutoSize = True
        Me.Chk_Vol_30DAvgVol.Location = New System.Drawing.Point(7, 457)
        Me.Chk_Vol_30DAvgVol.Name = "Chk_Vol_30DAvgVol"
        Me.Chk_Vol_30DAvgVol.Size = New System.Drawing.Size(15, 14)
        Me.Chk_Vol_30DAvgVol.TabIndex = 163
        Me.Chk_Vol_30DAvgVol.UseVisualStyleBackColor = True
        '
        'Label60
        '
        Me.Label60.AutoSize = True
        Me.Label60.Location = New System.Drawing.Point(22, 456)
        Me.Label60.Name = "Label60"
        Me.Label60.Size = New System.Drawing.Size(75, 15)
        Me.Label60.TabIndex = 160
        Me.Label60.Text = "日成交量>="
        '
        'Txt_Vol_30DAvgVol
        '
        Me.Txt_Vol_30DAvgVol.Font = New System.Drawing.Font("Segoe UI", 8.25!)
        Me.Txt_Vol_30DAvgVol.Location = New System.Drawing.Point(98, 454)
        Me.Txt_Vol_30DAvgVol.Name = "Txt_Vol_30DAvgVol"
        Me.Txt_Vol_30DAvgVol.Size = New System.Drawing.Size(40, 22)
        Me.Txt_Vol_30DAvgVol.TabIndex = 161
        Me.Txt_Vol_30DAvgVol.Text = "5"
        Me.Txt_Vol_30DAvgVol.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label61
        '
        Me.Label61.AutoSize = True
        Me.Label61.Location = New System.Drawing.Point(148, 456)
        Me.Label61.Name = "Label61"
        Me.Label61.Size = New System.Drawing.Size(97, 15)
        Me.Label61.TabIndex = 162
        Me.Label61.Text = "30天日均成交量"
        '
        'Label58
        '
        Me.Label58.AutoSize = True
        Me.Label58.Location = New System.Drawing.Point(154, 1064)
        Me.Label58.Name = "Label58"
        Me.Label58.Size = New System.Drawing.Size(14, 15)
        Me.Label58.TabIndex = 159
        Me.Label58.Text = "K"
        '
        'Label59
        '
        Me.Label59.AutoSize = True
        Me.Label59.Location = New System.Drawing.Point(25, 1064)
        Me.Label59.Name = "Label59"
        Me.Label59.Size = New System.Drawing.Size(75, 15)
        Me.Label59.TabIndex = 156
        Me.Label59.Text = "内卖股数>="
        '
        'Txt_InsiderSellQty_Min
        '
        Me.Txt_InsiderSellQty_Min.Font = New System.Drawing.Font("Segoe UI", 8.25!)
        Me.Txt_InsiderSellQty_Min.Location = New System.Drawing.Point(109, 1061)
        Me.Txt_InsiderSellQty_Min.Name = "Txt_InsiderSellQty_Min"
        Me.Txt_InsiderSellQty_Min.Size = New System.Drawing.Size(40, 22)
        Me.Txt_InsiderSellQty_Min.TabIndex = 157
        Me.Txt_InsiderSellQty_Min.Text = "10"
        Me.Txt_InsiderSellQty_Min.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Chk_InsiderSellFilter
        '
        Me.Chk_InsiderSellFilter.AutoSize = True
        Me.Chk_InsiderSellFilter.Location = New System.Drawing.Point(8, 1064)
        Me.Chk_InsiderSellFilter.Name = "Chk_InsiderSellFilter"
        Me.Chk_InsiderSellFilter.Size = New System.Drawing.Size(15, 14)
        Me.Chk_InsiderSellFilter.TabIndex = 158
        Me.Chk_InsiderSellFilter.UseVisualStyleBackColor = True
        '
        'Label57
        '
        Me.Label57.AutoSize = True
        Me.Label57.Location = New System.Drawing.Point(154, 1037)
        Me.Label57.Name = "Label57"
        Me.Label57.Size = New System.Drawing.Size(14, 15)
        Me.Label57.TabIndex = 155
        Me.Label57.Text = "K"
        '
        'Label56
        '
        Me.Label56.AutoSize = True
        Me.Label56.Location = New System.Drawing.Point(226, 87)
        Me.Label56.Name = "Label56"
        Me.Label56.Size = New System.Drawing.Size(18, 15)
        Me.Label56.TabIndex = 154
        Me.Label56.Text = "M"
        '
        'Label55
        '
        Me.Label55.AutoSize = True
        Me.Label55.Location = New System.Drawing.Point(226, 62)
        Me.Label55.Name = "Label55"
        Me.Label55.Size = New System.Drawing.Size(18, 15)
        Me.Label55.TabIndex = 153
        Me.Label55.Text = "M"
        '
        'Label54
        '
        Me.Label54.AutoSize = True
        Me.Label54.Location = New System.Drawing.Point(174, 428)
        Me.Label54.Name = "Label54"
        Me.Label54.Size = New System.Drawing.Size(14, 15)
        Me.Label54.TabIndex = 152
        Me.Label54.Text = "K"
        '
        'Label53
        '
        Me.Label53.AutoSize = True
        Me.Label53.Location = New System.Drawing.Point(174, 405)
        Me.Label53.Name = "Label53"
        Me.Label53.Size = New System.Drawing.Size(14, 15)
        Me.Label53.TabIndex = 151
        Me.Label53.Text = "K"
        '
        'Chk_D30AvgVol
        '
        Me.Chk_D30AvgVol.AutoSize = True
        Me.Chk_D30AvgVol.Location = New System.Drawing.Point(7, 429)
        Me.Chk_D30AvgVol.Name = "Chk_D30AvgVol"
        Me.Chk_D30AvgVol.Size = New System.Drawing.Size(15, 14)
        Me.Chk_D30AvgVol.TabIndex = 150
        Me.Chk_D30AvgVol.UseVisualStyleBackColor = True
        '
        'Txt_D30AvgVol
        '
        Me.Txt_D30AvgVol.Font = New System.Drawing.Font("Segoe UI", 8.25!)
        Me.Txt_D30AvgVol.Location = New System.Drawing.Point(130, 426)
        Me.Txt_D30AvgVol.Name = "Txt_D30AvgVol"
        Me.Txt_D30AvgVol.Size = New System.Drawing.Size(40, 22)
        Me.Txt_D30AvgVol.TabIndex = 149
        Me.Txt_D30AvgVol.Text = "100"
        Me.Txt_D30AvgVol.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label52
        '
        Me.Label52.AutoSize = True
        Me.Label52.Location = New System.Drawing.Point(23, 428)
        Me.Label52.Name = "Label52"
        Me.Label52.Size = New System.Drawing.Size(113, 15)
        Me.Label52.TabIndex = 148
        Me.Label52.Text = "30天日均成交量>="
        '
        'Chk_D10AvgVol
        '
        Me.Chk_D10AvgVol.AutoSize = True
        Me.Chk_D10AvgVol.Location = New System.Drawing.Point(7, 406)
        Me.Chk_D10AvgVol.Name = "Chk_D10AvgVol"
        Me.Chk_D10AvgVol.Size = New System.Drawing.Size(15, 14)
        Me.Chk_D10AvgVol.TabIndex = 147
        Me.Chk_D10AvgVol.UseVisualStyleBackColor = True
        '
        'Txt_D10AvgVol
        '
        Me.Txt_D10AvgVol.Font = New System.Drawing.Font("Segoe UI", 8.25!)
        Me.Txt_D10AvgVol.Location = New System.Drawing.Point(130, 403)
        Me.Txt_D10AvgVol.Name = "Txt_D10AvgVol"
        Me.Txt_D10AvgVol.Size = New System.Drawing.Size(40, 22)
        Me.Txt_D10AvgVol.TabIndex = 146
        Me.Txt_D10AvgVol.Text = "100"
        Me.Txt_D10AvgVol.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label51
        '
        Me.Label51.AutoSize = True
        Me.Label51.Location = New System.Drawing.Point(23, 405)
        Me.Label51.Name = "Label51"
        Me.Label51.Size = New System.Drawing.Size(113, 15)
        Me.Label51.TabIndex = 145
        Me.Label51.Text = "10天日均成交量>="
        '
        'Label49
        '
        Me.Label49.AutoSize = True
        Me.Label49.Location = New System.Drawing.Point(177, 369)
        Me.Label49.Name = "Label49"
        Me.Label49.Size = New System.Drawing.Size(17, 15)
        Me.Label49.TabIndex = 144
        Me.Label49.Text = "%"
        '
        'Chk_ShortRatio
        '
        Me.Chk_ShortRatio.AutoSize = True
        Me.Chk_ShortRatio.Location = New System.Drawing.Point(7, 370)
        Me.Chk_ShortRatio.Name = "Chk_ShortRatio"
        Me.Chk_ShortRatio.Size = New System.Drawing.Size(15, 14)
        Me.Chk_ShortRatio.TabIndex = 143
        Me.Chk_ShortRatio.UseVisualStyleBackColor = True
        '
        'Txt_ShortRatio
        '
        Me.Txt_ShortRatio.Font = New System.Drawing.Font("Segoe UI", 8.25!)
        Me.Txt_ShortRatio.Location = New System.Drawing.Point(130, 367)
        Me.Txt_ShortRatio.Name = "Txt_ShortRatio"
        Me.Txt_ShortRatio.Size = New System.Drawing.Size(40, 22)
        Me.Txt_ShortRatio.TabIndex = 142
        Me.Txt_ShortRatio.Text = "50"
        Me.Txt_ShortRatio.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label50
        '
        Me.Label50.AutoSize = True
        Me.Label50.Location = New System.Drawing.Point(23, 369)
        Me.Label50.Name = "Label50"
        Me.Label50.Size = New System.Drawing.Size(75, 15)
        Me.Label50.TabIndex = 141
        Me.Label50.Text = "做空比例>="
        '
        'Label44
        '
        Me.Label44.AutoSize = True
        Me.Label44.Location = New System.Drawing.Point(177, 343)
        Me.Label44.Name = "Label44"
        Me.Label44.Size = New System.Drawing.Size(17, 15)
        Me.Label44.TabIndex = 140
        Me.Label44.Text = "%"
        '
        'Chk_ShortFloatPct
        '
        Me.Chk_ShortFloatPct.AutoSize = True
        Me.Chk_ShortFloatPct.Location = New System.Drawing.Point(7, 344)
        Me.Chk_ShortFloatPct.Name = "Chk_ShortFloatPct"
        Me.Chk_ShortFloatPct.Size = New System.Drawing.Size(15, 14)
        Me.Chk_ShortFloatPct.TabIndex = 139
        Me.Chk_ShortFloatPct.UseVisualStyleBackColor = True
        '
        'Txt_ShortFloatPct
        '
        Me.Txt_ShortFloatPct.Font = New System.Drawing.Font("Segoe UI", 8.25!)
        Me.Txt_ShortFloatPct.Location = New System.Drawing.Point(130, 341)
        Me.Txt_ShortFloatPct.Name = "Txt_ShortFloatPct"
        Me.Txt_ShortFloatPct.Size = New System.Drawing.Size(40, 22)
        Me.Txt_ShortFloatPct.TabIndex = 138
        Me.Txt_ShortFloatPct.Text = "50"
        Me.Txt_ShortFloatPct.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label33
        '
        Me.Label33.AutoSize = True
        Me.Label33.Location = New System.Drawing.Point(23, 343)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(101, 15)
        Me.Label33.TabIndex = 137
        Me.Label33.Text = "做空流通比例>="
        '
        'Btn_ShowOrHideSearchCondition
        '
        Me.Btn_ShowOrHideSearchCondition.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Btn_ShowOrHideSearchCondition.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.Btn_ShowOrHideSearchCondition.Location = New System.Drawing.Point(292, 122)
        Me.Btn_ShowOrHideSearchCondition.Name = "Btn_ShowOrHideSearchCondition"
        Me.Btn_ShowOrHideSearchCondition.Size = New System.Drawing.Size(35, 19)
        Me.Btn_ShowOrHideSearchCondition.TabIndex = 138
        Me.Btn_ShowOrHideSearchCondition.Text = "<<"
        Me.Btn_ShowOrHideSearchCondition.UseVisualStyleBackColor = False
        '
        'Grp_SearchHistory
        '
        Me.Grp_SearchHistory.BackColor = System.Drawing.Color.FromArgb(CType(CType(225, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(215, Byte), Integer))
        Me.Grp_SearchHistory.Controls.Add(Me.Txt_SearchHistory)
        Me.Grp_SearchHistory.Controls.Add(Me.Btn_HideGrpSearchHistory_DB)
        Me.Grp_SearchHistory.Controls.Add(Me.ListBox_HistorySQL)
        Me.Grp_SearchHistory.Controls.Add(Me.Btn_DeleteSQLHistory)
        Me.Grp_SearchHistory.Controls.Add(Me.Btn_AddSQLFromHistory)
        Me.Grp_SearchHistory.Location = New System.Drawing.Point(139, 107)
        Me.Grp_SearchHistory.Name = "Grp_SearchHistory"
        Me.Grp_SearchHistory.Size = New System.Drawing.Size(869, 370)
        Me.Grp_SearchHistory.TabIndex = 139
        Me.Grp_SearchHistory.TabStop = False
        Me.Grp_SearchHistory.Text = "SearchHistory"
        Me.Grp_SearchHistory.Visible = False
        '
        'Txt_SearchHistory
        '
        Me.Txt_SearchHistory.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Txt_SearchHistory.Location = New System.Drawing.Point(6, 22)
        Me.Txt_SearchHistory.Name = "Txt_SearchHistory"
        Me.Txt_SearchHistory.Size = New System.Drawing.Size(806, 70)
        Me.Txt_SearchHistory.TabIndex = 20
        Me.Txt_SearchHistory.Text = ""
        '
        'Btn_HideGrpSearchHistory_DB
        '
        Me.Btn_HideGrpSearchHistory_DB.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Btn_HideGrpSearchHistory_DB.Location = New System.Drawing.Point(832, 17)
        Me.Btn_HideGrpSearchHistory_DB.Name = "Btn_HideGrpSearchHistory_DB"
        Me.Btn_HideGrpSearchHistory_DB.Size = New System.Drawing.Size(23, 22)
        Me.Btn_HideGrpSearchHistory_DB.TabIndex = 19
        Me.Btn_HideGrpSearchHistory_DB.Text = "X"
        Me.Btn_HideGrpSearchHistory_DB.UseVisualStyleBackColor = True
        '
        'Btn_ShowSearchHistory
        '
        Me.Btn_ShowSearchHistory.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Btn_ShowSearchHistory.BackColor = System.Drawing.Color.FromArgb(CType(CType(225, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(215, Byte), Integer))
        Me.Btn_ShowSearchHistory.Location = New System.Drawing.Point(954, 32)
        Me.Btn_ShowSearchHistory.Name = "Btn_ShowSearchHistory"
        Me.Btn_ShowSearchHistory.Size = New System.Drawing.Size(54, 26)
        Me.Btn_ShowSearchHistory.TabIndex = 140
        Me.Btn_ShowSearchHistory.Text = "历史"
        Me.Btn_ShowSearchHistory.UseVisualStyleBackColor = False
        '
        'Ctrl_DBSearch
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Controls.Add(Me.Btn_ShowSearchHistory)
        Me.Controls.Add(Me.Grp_SearchHistory)
        Me.Controls.Add(Me.Btn_ShowOrHideSearchCondition)
        Me.Controls.Add(Me.Btn_DB_ShowSearchSetting)
        Me.Controls.Add(Me.Btn_ImportTemplate)
        Me.Controls.Add(Me.Grp_SearchSetting_DB)
        Me.Controls.Add(Me.Btn_DBSearch_Filter)
        Me.Controls.Add(Me.Panel_SearchConditions)
        Me.Controls.Add(Me.Btn_DBDnLoad)
        Me.Controls.Add(Me.DgvSecList_DB)
        Me.Controls.Add(Me.Txt_CompanyName_SymbolSearch)
        Me.Controls.Add(Me.Btn_DB_SymbolSearch)
        Me.Controls.Add(Me.Btn_DB_SearchDB)
        Me.Controls.Add(Me.Txt_SQL)
        Me.Controls.Add(Me.Btn_DBRenew)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Cmb_SecSearch_ExChange)
        Me.Name = "Ctrl_DBSearch"
        Me.Size = New System.Drawing.Size(1011, 1287)
        Me.Grp_SearchSetting_DB.ResumeLayout(False)
        Me.Grp_SearchSetting_DB.PerformLayout()
        Me.GroupBox7_DB.ResumeLayout(False)
        Me.GroupBox7_DB.PerformLayout()
        Me.GroupBox9_DB.ResumeLayout(False)
        Me.GroupBox9_DB.PerformLayout()
        Me.GroupBox10_DB.ResumeLayout(False)
        CType(Me.DgvSecList_DB, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ContextMenu_SecSearch.ResumeLayout(False)
        Me.Panel_SearchConditions.ResumeLayout(False)
        Me.Panel_SearchConditions.PerformLayout()
        Me.Grp_SearchHistory.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
