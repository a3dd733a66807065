Partial Class Ctrl_TopList
    Inherits System.Windows.Forms.UserControl

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Ctrl_TopList))
        Me.Btn_ChangeParentWindow_TopList = New System.Windows.Forms.Button()
        Me.Btn_TopScanSetting = New System.Windows.Forms.Button()
        Me.ChkTopList_US = New System.Windows.Forms.CheckBox()
        Me.ChkTopList_CA = New System.Windows.Forms.CheckBox()
        Me.SplitContainer1 = New System.Windows.Forms.SplitContainer()
        Me.SplitContainer2 = New System.Windows.Forms.SplitContainer()
        Me.Panel_Lbl_HotCA = New System.Windows.Forms.Panel()
        Me.SplitContainer4 = New System.Windows.Forms.SplitContainer()
        Me.SplitContainer3 = New System.Windows.Forms.SplitContainer()
        Me.Panel_Lbl_HotUS = New System.Windows.Forms.Panel()
        Me.SplitContainer5 = New System.Windows.Forms.SplitContainer()
        Me.GrpTopScanSettting = New System.Windows.Forms.GroupBox()
        Me.BtnScanSettingClose = New System.Windows.Forms.Button()
        Me.TabControl_TopScanSetting = New System.Windows.Forms.TabControl()
        Me.TabPage_TopListSetting_CA = New System.Windows.Forms.TabPage()
        Me.GrpTopScanSettingUser_CA = New System.Windows.Forms.GroupBox()
        Me.Txt_TopLossMinTradesNum_CA = New System.Windows.Forms.TextBox()
        Me.Txt_TopActiveMinTradesNum_CA = New System.Windows.Forms.TextBox()
        Me.Label55 = New System.Windows.Forms.Label()
        Me.Txt_TopGainMinTradesNum_CA = New System.Windows.Forms.TextBox()
        Me.Label56 = New System.Windows.Forms.Label()
        Me.Txt_TopActiveMinChgPct_CA = New System.Windows.Forms.TextBox()
        Me.Label50 = New System.Windows.Forms.Label()
        Me.Label51 = New System.Windows.Forms.Label()
        Me.Txt_TopActiveMaxChgPct_CA = New System.Windows.Forms.TextBox()
        Me.Txt_TopLossMinChgPct_CA = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Txt_TopLossMaxChgPct_CA = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Txt_TopGainMinChgPct_CA = New System.Windows.Forms.TextBox()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Txt_TopGainMaxChgPct_CA = New System.Windows.Forms.TextBox()
        Me.Lbl_TopListSettingNote_CA = New System.Windows.Forms.Label()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.Txt_TopLossNum_CA = New System.Windows.Forms.TextBox()
        Me.Txt_TopActiveNum_CA = New System.Windows.Forms.TextBox()
        Me.Label64 = New System.Windows.Forms.Label()
        Me.Txt_TopGainNum_CA = New System.Windows.Forms.TextBox()
        Me.Label65 = New System.Windows.Forms.Label()
        Me.Label57 = New System.Windows.Forms.Label()
        Me.Label58 = New System.Windows.Forms.Label()
        Me.Txt_TopLossMaxPrice_CA = New System.Windows.Forms.TextBox()
        Me.Txt_TopLossMinPrice_CA = New System.Windows.Forms.TextBox()
        Me.Txt_TopLossMinDVol_CA = New System.Windows.Forms.TextBox()
        Me.Txt_TopLossMinVol_CA = New System.Windows.Forms.TextBox()
        Me.BtnTopScanSettingApply_CA = New System.Windows.Forms.Button()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.Txt_TopActiveMaxPrice_CA = New System.Windows.Forms.TextBox()
        Me.Txt_TopActiveMinPrice_CA = New System.Windows.Forms.TextBox()
        Me.Txt_TopActiveMinDVol_CA = New System.Windows.Forms.TextBox()
        Me.Txt_TopActiveMinVol_CA = New System.Windows.Forms.TextBox()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.Txt_TopGainMaxPrice_CA = New System.Windows.Forms.TextBox()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.Txt_TopGainMinPrice_CA = New System.Windows.Forms.TextBox()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.Txt_TopGainMinDVol_CA = New System.Windows.Forms.TextBox()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.Txt_TopGainMinVol_CA = New System.Windows.Forms.TextBox()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.TabPage_TopListSetting_US = New System.Windows.Forms.TabPage()
        Me.GrpTopScanSettingUser_US = New System.Windows.Forms.GroupBox()
        Me.Txt_TopLossMinTradesNum_US = New System.Windows.Forms.TextBox()
        Me.Txt_TopActiveMinTradesNum_US = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Txt_TopGainMinTradesNum_US = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Txt_TopActiveMinChgPct_US = New System.Windows.Forms.TextBox()
        Me.Label46 = New System.Windows.Forms.Label()
        Me.Label47 = New System.Windows.Forms.Label()
        Me.Txt_TopActiveMaxChgPct_US = New System.Windows.Forms.TextBox()
        Me.Txt_ToplossMinChgPct_US = New System.Windows.Forms.TextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Txt_TopLossMaxChgPct_US = New System.Windows.Forms.TextBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Txt_TopGainMinChgPct_US = New System.Windows.Forms.TextBox()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Label43 = New System.Windows.Forms.Label()
        Me.Label44 = New System.Windows.Forms.Label()
        Me.Txt_TopGainMaxChgPct_US = New System.Windows.Forms.TextBox()
        Me.Lbl_TopListSettingNote_US = New System.Windows.Forms.Label()
        Me.Label77 = New System.Windows.Forms.Label()
        Me.Label78 = New System.Windows.Forms.Label()
        Me.Label30 = New System.Windows.Forms.Label()
        Me.Txt_TopLossNum_US = New System.Windows.Forms.TextBox()
        Me.Txt_TopActiveNum_US = New System.Windows.Forms.TextBox()
        Me.Label33 = New System.Windows.Forms.Label()
        Me.Txt_TopGainNum_US = New System.Windows.Forms.TextBox()
        Me.Label34 = New System.Windows.Forms.Label()
        Me.Txt_TopLossMaxPrice_US = New System.Windows.Forms.TextBox()
        Me.Txt_TopLossMinPrice_US = New System.Windows.Forms.TextBox()
        Me.Txt_TopLossMinDVol_US = New System.Windows.Forms.TextBox()
        Me.Txt_TopLossMinVol_US = New System.Windows.Forms.TextBox()
        Me.BtnTopScanSettingApply_US = New System.Windows.Forms.Button()
        Me.Label39 = New System.Windows.Forms.Label()
        Me.Label40 = New System.Windows.Forms.Label()
        Me.Label41 = New System.Windows.Forms.Label()
        Me.Txt_TopActiveMaxPrice_US = New System.Windows.Forms.TextBox()
        Me.Txt_TopActiveMinPrice_US = New System.Windows.Forms.TextBox()
        Me.Txt_TopActiveMinDVol_US = New System.Windows.Forms.TextBox()
        Me.Txt_TopActiveMinVol_US = New System.Windows.Forms.TextBox()
        Me.Label70 = New System.Windows.Forms.Label()
        Me.Label71 = New System.Windows.Forms.Label()
        Me.Label72 = New System.Windows.Forms.Label()
        Me.Txt_TopGainMaxPrice_US = New System.Windows.Forms.TextBox()
        Me.Label73 = New System.Windows.Forms.Label()
        Me.Txt_TopGainMinPrice_US = New System.Windows.Forms.TextBox()
        Me.Label74 = New System.Windows.Forms.Label()
        Me.Txt_TopGainMinDVol_US = New System.Windows.Forms.TextBox()
        Me.Label75 = New System.Windows.Forms.Label()
        Me.Txt_TopGainMinVol_US = New System.Windows.Forms.TextBox()
        Me.Label76 = New System.Windows.Forms.Label()
        Me.TabPage_HotSectorSettings = New System.Windows.Forms.TabPage()
        Me.Btn_ApplyHotSectorSettings = New System.Windows.Forms.Button()
        Me.Lbl_MinSectorNameWidth = New System.Windows.Forms.Label()
        Me.Txt_HotSectorNameMinWidth = New System.Windows.Forms.TextBox()
        Me.RBtn_HotSectorNum = New System.Windows.Forms.RadioButton()
        Me.RBtn_GainPct = New System.Windows.Forms.RadioButton()
        Me.ImageList_TopListSetting = New System.Windows.Forms.ImageList(Me.components)
        Me.TimerTopListScan = New System.Windows.Forms.Timer(Me.components)
        Me.TabControl_TopList = New System.Windows.Forms.TabControl()
        Me.TabPage_TopList = New System.Windows.Forms.TabPage()
        Me.TabPage_TopListAH = New System.Windows.Forms.TabPage()
        Me.SplitContainer_AH_1 = New System.Windows.Forms.SplitContainer()
        Me.Panel_Hot_USAH = New System.Windows.Forms.Panel()
        Me.SplitContainer_AH_2 = New System.Windows.Forms.SplitContainer()
        Me.TabPage_TopInsider = New System.Windows.Forms.TabPage()
        Me.SplitContainer_Insider_Main = New System.Windows.Forms.SplitContainer()
        Me.SplitContainer_InsiderCA_BuySell = New System.Windows.Forms.SplitContainer()
        Me.SplitContainer_InsiderUS_BuySell = New System.Windows.Forms.SplitContainer()
        Me.TabPage_TopPreMktActive = New System.Windows.Forms.TabPage()
        Me.SplitContainer6 = New System.Windows.Forms.SplitContainer()
        Me.SplitContainer7 = New System.Windows.Forms.SplitContainer()
        Me.TabPage_HotSector_Day = New System.Windows.Forms.TabPage()
        Me.SplitContainer_HotSector_CA_US = New System.Windows.Forms.SplitContainer()
        Me.SplitContainer_HotSector_US_USAM = New System.Windows.Forms.SplitContainer()
        Me.TabPage_HotSectorList = New System.Windows.Forms.TabPage()
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer1.Panel1.SuspendLayout()
        Me.SplitContainer1.Panel2.SuspendLayout()
        Me.SplitContainer1.SuspendLayout()
        CType(Me.SplitContainer2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer2.Panel1.SuspendLayout()
        Me.SplitContainer2.Panel2.SuspendLayout()
        Me.SplitContainer2.SuspendLayout()
        CType(Me.SplitContainer4, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer4.SuspendLayout()
        CType(Me.SplitContainer3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer3.Panel1.SuspendLayout()
        Me.SplitContainer3.Panel2.SuspendLayout()
        Me.SplitContainer3.SuspendLayout()
        CType(Me.SplitContainer5, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer5.SuspendLayout()
        Me.GrpTopScanSettting.SuspendLayout()
        Me.TabControl_TopScanSetting.SuspendLayout()
        Me.TabPage_TopListSetting_CA.SuspendLayout()
        Me.GrpTopScanSettingUser_CA.SuspendLayout()
        Me.TabPage_TopListSetting_US.SuspendLayout()
        Me.GrpTopScanSettingUser_US.SuspendLayout()
        Me.TabPage_HotSectorSettings.SuspendLayout()
        Me.TabControl_TopList.SuspendLayout()
        Me.TabPage_TopList.SuspendLayout()
        Me.TabPage_TopListAH.SuspendLayout()
        CType(Me.SplitContainer_AH_1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer_AH_1.Panel1.SuspendLayout()
        Me.SplitContainer_AH_1.Panel2.SuspendLayout()
        Me.SplitContainer_AH_1.SuspendLayout()
        CType(Me.SplitContainer_AH_2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer_AH_2.SuspendLayout()
        Me.TabPage_TopInsider.SuspendLayout()
        CType(Me.SplitContainer_Insider_Main, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer_Insider_Main.Panel1.SuspendLayout()
        Me.SplitContainer_Insider_Main.Panel2.SuspendLayout()
        Me.SplitContainer_Insider_Main.SuspendLayout()
        CType(Me.SplitContainer_InsiderCA_BuySell, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer_InsiderCA_BuySell.SuspendLayout()
        CType(Me.SplitContainer_InsiderUS_BuySell, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer_InsiderUS_BuySell.SuspendLayout()
        Me.TabPage_TopPreMktActive.SuspendLayout()
        CType(Me.SplitContainer6, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer6.Panel1.SuspendLayout()
        Me.SplitContainer6.SuspendLayout()
        CType(Me.SplitContainer7, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer7.SuspendLayout()
        Me.TabPage_HotSector_Day.SuspendLayout()
        CType(Me.SplitContainer_HotSector_CA_US, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer_HotSector_CA_US.Panel2.SuspendLayout()
        Me.SplitContainer_HotSector_CA_US.SuspendLayout()
        CType(Me.SplitContainer_HotSector_US_USAM, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer_HotSector_US_USAM.SuspendLayout()
        Me.SuspendLayout()
        '
        'Btn_ChangeParentWindow_TopList
        '
        Me.Btn_ChangeParentWindow_TopList.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Btn_ChangeParentWindow_TopList.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Btn_ChangeParentWindow_TopList.Location = New System.Drawing.Point(760, 0)
        Me.Btn_ChangeParentWindow_TopList.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.Btn_ChangeParentWindow_TopList.Name = "Btn_ChangeParentWindow_TopList"
        Me.Btn_ChangeParentWindow_TopList.Size = New System.Drawing.Size(27, 24)
        Me.Btn_ChangeParentWindow_TopList.TabIndex = 29
        Me.Btn_ChangeParentWindow_TopList.Tag = "S"
        Me.Btn_ChangeParentWindow_TopList.UseVisualStyleBackColor = True
        '
        'Btn_TopScanSetting
        '
        Me.Btn_TopScanSetting.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Btn_TopScanSetting.BackgroundImage = CType(resources.GetObject("Btn_TopScanSetting.BackgroundImage"), System.Drawing.Image)
        Me.Btn_TopScanSetting.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Btn_TopScanSetting.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!)
        Me.Btn_TopScanSetting.Location = New System.Drawing.Point(784, 0)
        Me.Btn_TopScanSetting.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.Btn_TopScanSetting.Name = "Btn_TopScanSetting"
        Me.Btn_TopScanSetting.Size = New System.Drawing.Size(30, 24)
        Me.Btn_TopScanSetting.TabIndex = 26
        Me.Btn_TopScanSetting.UseVisualStyleBackColor = True
        '
        'ChkTopList_US
        '
        Me.ChkTopList_US.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ChkTopList_US.AutoSize = True
        Me.ChkTopList_US.Checked = True
        Me.ChkTopList_US.CheckState = System.Windows.Forms.CheckState.Checked
        Me.ChkTopList_US.Location = New System.Drawing.Point(688, 5)
        Me.ChkTopList_US.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.ChkTopList_US.Name = "ChkTopList_US"
        Me.ChkTopList_US.Size = New System.Drawing.Size(64, 19)
        Me.ChkTopList_US.TabIndex = 25
        Me.ChkTopList_US.Text = "Top_US"
        Me.ChkTopList_US.UseVisualStyleBackColor = True
        '
        'ChkTopList_CA
        '
        Me.ChkTopList_CA.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ChkTopList_CA.AutoSize = True
        Me.ChkTopList_CA.Checked = True
        Me.ChkTopList_CA.CheckState = System.Windows.Forms.CheckState.Checked
        Me.ChkTopList_CA.Location = New System.Drawing.Point(616, 4)
        Me.ChkTopList_CA.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.ChkTopList_CA.Name = "ChkTopList_CA"
        Me.ChkTopList_CA.Size = New System.Drawing.Size(66, 19)
        Me.ChkTopList_CA.TabIndex = 24
        Me.ChkTopList_CA.Text = "Top_CA"
        Me.ChkTopList_CA.UseVisualStyleBackColor = True
        '
        'SplitContainer1
        '
        Me.SplitContainer1.Cursor = System.Windows.Forms.Cursors.VSplit
        Me.SplitContainer1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer1.Location = New System.Drawing.Point(3, 3)
        Me.SplitContainer1.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.SplitContainer1.Name = "SplitContainer1"
        '
        'SplitContainer1.Panel1
        '
        Me.SplitContainer1.Panel1.Controls.Add(Me.SplitContainer2)
        '
        'SplitContainer1.Panel2
        '
        Me.SplitContainer1.Panel2.Controls.Add(Me.SplitContainer3)
        Me.SplitContainer1.Size = New System.Drawing.Size(804, 526)
        Me.SplitContainer1.SplitterDistance = 441
        Me.SplitContainer1.SplitterWidth = 1
        Me.SplitContainer1.TabIndex = 23
        '
        'SplitContainer2
        '
        Me.SplitContainer2.Cursor = System.Windows.Forms.Cursors.HSplit
        Me.SplitContainer2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer2.Location = New System.Drawing.Point(0, 0)
        Me.SplitContainer2.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.SplitContainer2.Name = "SplitContainer2"
        Me.SplitContainer2.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'SplitContainer2.Panel1
        '
        Me.SplitContainer2.Panel1.Controls.Add(Me.Panel_Lbl_HotCA)
        '
        'SplitContainer2.Panel2
        '
        Me.SplitContainer2.Panel2.Controls.Add(Me.SplitContainer4)
        Me.SplitContainer2.Size = New System.Drawing.Size(441, 526)
        Me.SplitContainer2.SplitterDistance = 200
        Me.SplitContainer2.SplitterWidth = 1
        Me.SplitContainer2.TabIndex = 0
        '
        'Panel_Lbl_HotCA
        '
        Me.Panel_Lbl_HotCA.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel_Lbl_HotCA.AutoScroll = True
        Me.Panel_Lbl_HotCA.BackColor = System.Drawing.Color.Black
        Me.Panel_Lbl_HotCA.Location = New System.Drawing.Point(0, 0)
        Me.Panel_Lbl_HotCA.Name = "Panel_Lbl_HotCA"
        Me.Panel_Lbl_HotCA.Size = New System.Drawing.Size(439, 35)
        Me.Panel_Lbl_HotCA.TabIndex = 1
        '
        'SplitContainer4
        '
        Me.SplitContainer4.Cursor = System.Windows.Forms.Cursors.HSplit
        Me.SplitContainer4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer4.Location = New System.Drawing.Point(0, 0)
        Me.SplitContainer4.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.SplitContainer4.Name = "SplitContainer4"
        Me.SplitContainer4.Orientation = System.Windows.Forms.Orientation.Horizontal
        Me.SplitContainer4.Size = New System.Drawing.Size(441, 325)
        Me.SplitContainer4.SplitterDistance = 160
        Me.SplitContainer4.SplitterWidth = 1
        Me.SplitContainer4.TabIndex = 0
        '
        'SplitContainer3
        '
        Me.SplitContainer3.Cursor = System.Windows.Forms.Cursors.HSplit
        Me.SplitContainer3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer3.Location = New System.Drawing.Point(0, 0)
        Me.SplitContainer3.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.SplitContainer3.Name = "SplitContainer3"
        Me.SplitContainer3.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'SplitContainer3.Panel1
        '
        Me.SplitContainer3.Panel1.Controls.Add(Me.Panel_Lbl_HotUS)
        '
        'SplitContainer3.Panel2
        '
        Me.SplitContainer3.Panel2.Controls.Add(Me.SplitContainer5)
        Me.SplitContainer3.Size = New System.Drawing.Size(362, 526)
        Me.SplitContainer3.SplitterDistance = 200
        Me.SplitContainer3.SplitterWidth = 1
        Me.SplitContainer3.TabIndex = 0
        '
        'Panel_Lbl_HotUS
        '
        Me.Panel_Lbl_HotUS.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel_Lbl_HotUS.AutoScroll = True
        Me.Panel_Lbl_HotUS.BackColor = System.Drawing.Color.Black
        Me.Panel_Lbl_HotUS.Location = New System.Drawing.Point(0, 0)
        Me.Panel_Lbl_HotUS.Name = "Panel_Lbl_HotUS"
        Me.Panel_Lbl_HotUS.Size = New System.Drawing.Size(362, 35)
        Me.Panel_Lbl_HotUS.TabIndex = 0
        '
        'SplitContainer5
        '
        Me.SplitContainer5.Cursor = System.Windows.Forms.Cursors.HSplit
        Me.SplitContainer5.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer5.Location = New System.Drawing.Point(0, 0)
        Me.SplitContainer5.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.SplitContainer5.Name = "SplitContainer5"
        Me.SplitContainer5.Orientation = System.Windows.Forms.Orientation.Horizontal
        Me.SplitContainer5.Size = New System.Drawing.Size(362, 325)
        Me.SplitContainer5.SplitterDistance = 160
        Me.SplitContainer5.SplitterWidth = 1
        Me.SplitContainer5.TabIndex = 0
        '
        'GrpTopScanSettting
        '
        Me.GrpTopScanSettting.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(212, Byte), Integer))
        Me.GrpTopScanSettting.Controls.Add(Me.BtnScanSettingClose)
        Me.GrpTopScanSettting.Controls.Add(Me.TabControl_TopScanSetting)
        Me.GrpTopScanSettting.Location = New System.Drawing.Point(168, 5)
        Me.GrpTopScanSettting.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.GrpTopScanSettting.Name = "GrpTopScanSettting"
        Me.GrpTopScanSettting.Padding = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.GrpTopScanSettting.Size = New System.Drawing.Size(427, 401)
        Me.GrpTopScanSettting.TabIndex = 0
        Me.GrpTopScanSettting.TabStop = False
        Me.GrpTopScanSettting.Text = "ScanSetting"
        Me.GrpTopScanSettting.Visible = False
        '
        'BtnScanSettingClose
        '
        Me.BtnScanSettingClose.Location = New System.Drawing.Point(400, 0)
        Me.BtnScanSettingClose.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.BtnScanSettingClose.Name = "BtnScanSettingClose"
        Me.BtnScanSettingClose.Size = New System.Drawing.Size(23, 22)
        Me.BtnScanSettingClose.TabIndex = 2
        Me.BtnScanSettingClose.Text = "X"
        Me.BtnScanSettingClose.UseVisualStyleBackColor = True
        '
        'TabControl_TopScanSetting
        '
        Me.TabControl_TopScanSetting.Controls.Add(Me.TabPage_TopListSetting_CA)
        Me.TabControl_TopScanSetting.Controls.Add(Me.TabPage_TopListSetting_US)
        Me.TabControl_TopScanSetting.Controls.Add(Me.TabPage_HotSectorSettings)
        Me.TabControl_TopScanSetting.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TabControl_TopScanSetting.ImageList = Me.ImageList_TopListSetting
        Me.TabControl_TopScanSetting.Location = New System.Drawing.Point(4, 19)
        Me.TabControl_TopScanSetting.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.TabControl_TopScanSetting.Name = "TabControl_TopScanSetting"
        Me.TabControl_TopScanSetting.SelectedIndex = 0
        Me.TabControl_TopScanSetting.Size = New System.Drawing.Size(419, 379)
        Me.TabControl_TopScanSetting.TabIndex = 3
        '
        'TabPage_TopListSetting_CA
        '
        Me.TabPage_TopListSetting_CA.Controls.Add(Me.GrpTopScanSettingUser_CA)
        Me.TabPage_TopListSetting_CA.ImageIndex = 0
        Me.TabPage_TopListSetting_CA.Location = New System.Drawing.Point(4, 24)
        Me.TabPage_TopListSetting_CA.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.TabPage_TopListSetting_CA.Name = "TabPage_TopListSetting_CA"
        Me.TabPage_TopListSetting_CA.Padding = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.TabPage_TopListSetting_CA.Size = New System.Drawing.Size(411, 351)
        Me.TabPage_TopListSetting_CA.TabIndex = 1
        Me.TabPage_TopListSetting_CA.Text = "CA_ScanSetting"
        Me.TabPage_TopListSetting_CA.UseVisualStyleBackColor = True
        '
        'GrpTopScanSettingUser_CA
        '
        Me.GrpTopScanSettingUser_CA.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(242, Byte), Integer), CType(CType(242, Byte), Integer))
        Me.GrpTopScanSettingUser_CA.Controls.Add(Me.Txt_TopLossMinTradesNum_CA)
        Me.GrpTopScanSettingUser_CA.Controls.Add(Me.Txt_TopActiveMinTradesNum_CA)
        Me.GrpTopScanSettingUser_CA.Controls.Add(Me.Label55)
        Me.GrpTopScanSettingUser_CA.Controls.Add(Me.Txt_TopGainMinTradesNum_CA)
        Me.GrpTopScanSettingUser_CA.Controls.Add(Me.Label56)
        Me.GrpTopScanSettingUser_CA.Controls.Add(Me.Txt_TopActiveMinChgPct_CA)
        Me.GrpTopScanSettingUser_CA.Controls.Add(Me.Label50)
        Me.GrpTopScanSettingUser_CA.Controls.Add(Me.Label51)
        Me.GrpTopScanSettingUser_CA.Controls.Add(Me.Txt_TopActiveMaxChgPct_CA)
        Me.GrpTopScanSettingUser_CA.Controls.Add(Me.Txt_TopLossMinChgPct_CA)
        Me.GrpTopScanSettingUser_CA.Controls.Add(Me.Label3)
        Me.GrpTopScanSettingUser_CA.Controls.Add(Me.Label4)
        Me.GrpTopScanSettingUser_CA.Controls.Add(Me.Txt_TopLossMaxChgPct_CA)
        Me.GrpTopScanSettingUser_CA.Controls.Add(Me.Label1)
        Me.GrpTopScanSettingUser_CA.Controls.Add(Me.Txt_TopGainMinChgPct_CA)
        Me.GrpTopScanSettingUser_CA.Controls.Add(Me.Label14)
        Me.GrpTopScanSettingUser_CA.Controls.Add(Me.Label11)
        Me.GrpTopScanSettingUser_CA.Controls.Add(Me.Label8)
        Me.GrpTopScanSettingUser_CA.Controls.Add(Me.Txt_TopGainMaxChgPct_CA)
        Me.GrpTopScanSettingUser_CA.Controls.Add(Me.Lbl_TopListSettingNote_CA)
        Me.GrpTopScanSettingUser_CA.Controls.Add(Me.Label29)
        Me.GrpTopScanSettingUser_CA.Controls.Add(Me.Txt_TopLossNum_CA)
        Me.GrpTopScanSettingUser_CA.Controls.Add(Me.Txt_TopActiveNum_CA)
        Me.GrpTopScanSettingUser_CA.Controls.Add(Me.Label64)
        Me.GrpTopScanSettingUser_CA.Controls.Add(Me.Txt_TopGainNum_CA)
        Me.GrpTopScanSettingUser_CA.Controls.Add(Me.Label65)
        Me.GrpTopScanSettingUser_CA.Controls.Add(Me.Label57)
        Me.GrpTopScanSettingUser_CA.Controls.Add(Me.Label58)
        Me.GrpTopScanSettingUser_CA.Controls.Add(Me.Txt_TopLossMaxPrice_CA)
        Me.GrpTopScanSettingUser_CA.Controls.Add(Me.Txt_TopLossMinPrice_CA)
        Me.GrpTopScanSettingUser_CA.Controls.Add(Me.Txt_TopLossMinDVol_CA)
        Me.GrpTopScanSettingUser_CA.Controls.Add(Me.Txt_TopLossMinVol_CA)
        Me.GrpTopScanSettingUser_CA.Controls.Add(Me.BtnTopScanSettingApply_CA)
        Me.GrpTopScanSettingUser_CA.Controls.Add(Me.Label15)
        Me.GrpTopScanSettingUser_CA.Controls.Add(Me.Label16)
        Me.GrpTopScanSettingUser_CA.Controls.Add(Me.Label17)
        Me.GrpTopScanSettingUser_CA.Controls.Add(Me.Txt_TopActiveMaxPrice_CA)
        Me.GrpTopScanSettingUser_CA.Controls.Add(Me.Txt_TopActiveMinPrice_CA)
        Me.GrpTopScanSettingUser_CA.Controls.Add(Me.Txt_TopActiveMinDVol_CA)
        Me.GrpTopScanSettingUser_CA.Controls.Add(Me.Txt_TopActiveMinVol_CA)
        Me.GrpTopScanSettingUser_CA.Controls.Add(Me.Label22)
        Me.GrpTopScanSettingUser_CA.Controls.Add(Me.Label23)
        Me.GrpTopScanSettingUser_CA.Controls.Add(Me.Label24)
        Me.GrpTopScanSettingUser_CA.Controls.Add(Me.Txt_TopGainMaxPrice_CA)
        Me.GrpTopScanSettingUser_CA.Controls.Add(Me.Label25)
        Me.GrpTopScanSettingUser_CA.Controls.Add(Me.Txt_TopGainMinPrice_CA)
        Me.GrpTopScanSettingUser_CA.Controls.Add(Me.Label26)
        Me.GrpTopScanSettingUser_CA.Controls.Add(Me.Txt_TopGainMinDVol_CA)
        Me.GrpTopScanSettingUser_CA.Controls.Add(Me.Label27)
        Me.GrpTopScanSettingUser_CA.Controls.Add(Me.Txt_TopGainMinVol_CA)
        Me.GrpTopScanSettingUser_CA.Controls.Add(Me.Label28)
        Me.GrpTopScanSettingUser_CA.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GrpTopScanSettingUser_CA.Location = New System.Drawing.Point(4, 3)
        Me.GrpTopScanSettingUser_CA.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.GrpTopScanSettingUser_CA.Name = "GrpTopScanSettingUser_CA"
        Me.GrpTopScanSettingUser_CA.Padding = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.GrpTopScanSettingUser_CA.Size = New System.Drawing.Size(403, 345)
        Me.GrpTopScanSettingUser_CA.TabIndex = 0
        Me.GrpTopScanSettingUser_CA.TabStop = False
        Me.GrpTopScanSettingUser_CA.Text = "CA Market"
        '
        'Txt_TopLossMinTradesNum_CA
        '
        Me.Txt_TopLossMinTradesNum_CA.Location = New System.Drawing.Point(295, 225)
        Me.Txt_TopLossMinTradesNum_CA.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.Txt_TopLossMinTradesNum_CA.Name = "Txt_TopLossMinTradesNum_CA"
        Me.Txt_TopLossMinTradesNum_CA.Size = New System.Drawing.Size(61, 23)
        Me.Txt_TopLossMinTradesNum_CA.TabIndex = 183
        Me.Txt_TopLossMinTradesNum_CA.Text = "0"
        Me.Txt_TopLossMinTradesNum_CA.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Txt_TopActiveMinTradesNum_CA
        '
        Me.Txt_TopActiveMinTradesNum_CA.Location = New System.Drawing.Point(190, 227)
        Me.Txt_TopActiveMinTradesNum_CA.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.Txt_TopActiveMinTradesNum_CA.Name = "Txt_TopActiveMinTradesNum_CA"
        Me.Txt_TopActiveMinTradesNum_CA.Size = New System.Drawing.Size(61, 23)
        Me.Txt_TopActiveMinTradesNum_CA.TabIndex = 181
        Me.Txt_TopActiveMinTradesNum_CA.Text = "0"
        Me.Txt_TopActiveMinTradesNum_CA.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label55
        '
        Me.Label55.AutoSize = True
        Me.Label55.Location = New System.Drawing.Point(176, 231)
        Me.Label55.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label55.Name = "Label55"
        Me.Label55.Size = New System.Drawing.Size(0, 15)
        Me.Label55.TabIndex = 180
        '
        'Txt_TopGainMinTradesNum_CA
        '
        Me.Txt_TopGainMinTradesNum_CA.Location = New System.Drawing.Point(88, 227)
        Me.Txt_TopGainMinTradesNum_CA.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.Txt_TopGainMinTradesNum_CA.Name = "Txt_TopGainMinTradesNum_CA"
        Me.Txt_TopGainMinTradesNum_CA.Size = New System.Drawing.Size(61, 23)
        Me.Txt_TopGainMinTradesNum_CA.TabIndex = 179
        Me.Txt_TopGainMinTradesNum_CA.Text = "0"
        Me.Txt_TopGainMinTradesNum_CA.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label56
        '
        Me.Label56.AutoSize = True
        Me.Label56.Location = New System.Drawing.Point(6, 233)
        Me.Label56.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label56.Name = "Label56"
        Me.Label56.Size = New System.Drawing.Size(61, 15)
        Me.Label56.TabIndex = 178
        Me.Label56.Text = "MinTrades"
        '
        'Txt_TopActiveMinChgPct_CA
        '
        Me.Txt_TopActiveMinChgPct_CA.Location = New System.Drawing.Point(190, 169)
        Me.Txt_TopActiveMinChgPct_CA.Name = "Txt_TopActiveMinChgPct_CA"
        Me.Txt_TopActiveMinChgPct_CA.Size = New System.Drawing.Size(61, 23)
        Me.Txt_TopActiveMinChgPct_CA.TabIndex = 172
        Me.Txt_TopActiveMinChgPct_CA.Text = "-1000000"
        Me.Txt_TopActiveMinChgPct_CA.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label50
        '
        Me.Label50.AutoSize = True
        Me.Label50.Location = New System.Drawing.Point(256, 170)
        Me.Label50.Name = "Label50"
        Me.Label50.Size = New System.Drawing.Size(17, 15)
        Me.Label50.TabIndex = 176
        Me.Label50.Text = "%"
        '
        'Label51
        '
        Me.Label51.AutoSize = True
        Me.Label51.Location = New System.Drawing.Point(256, 201)
        Me.Label51.Name = "Label51"
        Me.Label51.Size = New System.Drawing.Size(17, 15)
        Me.Label51.TabIndex = 175
        Me.Label51.Text = "%"
        '
        'Txt_TopActiveMaxChgPct_CA
        '
        Me.Txt_TopActiveMaxChgPct_CA.Location = New System.Drawing.Point(190, 198)
        Me.Txt_TopActiveMaxChgPct_CA.Name = "Txt_TopActiveMaxChgPct_CA"
        Me.Txt_TopActiveMaxChgPct_CA.Size = New System.Drawing.Size(61, 23)
        Me.Txt_TopActiveMaxChgPct_CA.TabIndex = 173
        Me.Txt_TopActiveMaxChgPct_CA.Text = "1000000"
        Me.Txt_TopActiveMaxChgPct_CA.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Txt_TopLossMinChgPct_CA
        '
        Me.Txt_TopLossMinChgPct_CA.Location = New System.Drawing.Point(295, 169)
        Me.Txt_TopLossMinChgPct_CA.Name = "Txt_TopLossMinChgPct_CA"
        Me.Txt_TopLossMinChgPct_CA.Size = New System.Drawing.Size(61, 23)
        Me.Txt_TopLossMinChgPct_CA.TabIndex = 166
        Me.Txt_TopLossMinChgPct_CA.Text = "-1000000"
        Me.Txt_TopLossMinChgPct_CA.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(361, 170)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(17, 15)
        Me.Label3.TabIndex = 170
        Me.Label3.Text = "%"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(361, 201)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(17, 15)
        Me.Label4.TabIndex = 169
        Me.Label4.Text = "%"
        '
        'Txt_TopLossMaxChgPct_CA
        '
        Me.Txt_TopLossMaxChgPct_CA.Location = New System.Drawing.Point(295, 198)
        Me.Txt_TopLossMaxChgPct_CA.Name = "Txt_TopLossMaxChgPct_CA"
        Me.Txt_TopLossMaxChgPct_CA.Size = New System.Drawing.Size(61, 23)
        Me.Txt_TopLossMaxChgPct_CA.TabIndex = 167
        Me.Txt_TopLossMaxChgPct_CA.Text = "-10"
        Me.Txt_TopLossMaxChgPct_CA.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(7, 203)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(62, 15)
        Me.Label1.TabIndex = 165
        Me.Label1.Text = "MaxChg%"
        '
        'Txt_TopGainMinChgPct_CA
        '
        Me.Txt_TopGainMinChgPct_CA.Location = New System.Drawing.Point(89, 169)
        Me.Txt_TopGainMinChgPct_CA.Name = "Txt_TopGainMinChgPct_CA"
        Me.Txt_TopGainMinChgPct_CA.Size = New System.Drawing.Size(61, 23)
        Me.Txt_TopGainMinChgPct_CA.TabIndex = 160
        Me.Txt_TopGainMinChgPct_CA.Text = "10"
        Me.Txt_TopGainMinChgPct_CA.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(155, 170)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(17, 15)
        Me.Label14.TabIndex = 164
        Me.Label14.Text = "%"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(155, 201)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(17, 15)
        Me.Label11.TabIndex = 163
        Me.Label11.Text = "%"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(7, 177)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(60, 15)
        Me.Label8.TabIndex = 162
        Me.Label8.Text = "MinChg%"
        '
        'Txt_TopGainMaxChgPct_CA
        '
        Me.Txt_TopGainMaxChgPct_CA.Location = New System.Drawing.Point(89, 198)
        Me.Txt_TopGainMaxChgPct_CA.Name = "Txt_TopGainMaxChgPct_CA"
        Me.Txt_TopGainMaxChgPct_CA.Size = New System.Drawing.Size(61, 23)
        Me.Txt_TopGainMaxChgPct_CA.TabIndex = 161
        Me.Txt_TopGainMaxChgPct_CA.Text = "1000000"
        Me.Txt_TopGainMaxChgPct_CA.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Lbl_TopListSettingNote_CA
        '
        Me.Lbl_TopListSettingNote_CA.AutoSize = True
        Me.Lbl_TopListSettingNote_CA.ForeColor = System.Drawing.Color.Red
        Me.Lbl_TopListSettingNote_CA.Location = New System.Drawing.Point(36, 307)
        Me.Lbl_TopListSettingNote_CA.Name = "Lbl_TopListSettingNote_CA"
        Me.Lbl_TopListSettingNote_CA.Size = New System.Drawing.Size(241, 15)
        Me.Lbl_TopListSettingNote_CA.TabIndex = 105
        Me.Lbl_TopListSettingNote_CA.Text = "* 新设置将在30S后下次扫描榜更新时生效"
        '
        'Label29
        '
        Me.Label29.AutoSize = True
        Me.Label29.Location = New System.Drawing.Point(295, 26)
        Me.Label29.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(73, 15)
        Me.Label29.TabIndex = 62
        Me.Label29.Text = "Percent Loss"
        '
        'Txt_TopLossNum_CA
        '
        Me.Txt_TopLossNum_CA.Location = New System.Drawing.Point(296, 265)
        Me.Txt_TopLossNum_CA.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.Txt_TopLossNum_CA.Name = "Txt_TopLossNum_CA"
        Me.Txt_TopLossNum_CA.Size = New System.Drawing.Size(61, 23)
        Me.Txt_TopLossNum_CA.TabIndex = 60
        Me.Txt_TopLossNum_CA.Text = "20"
        Me.Txt_TopLossNum_CA.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Txt_TopActiveNum_CA
        '
        Me.Txt_TopActiveNum_CA.Location = New System.Drawing.Point(191, 267)
        Me.Txt_TopActiveNum_CA.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.Txt_TopActiveNum_CA.Name = "Txt_TopActiveNum_CA"
        Me.Txt_TopActiveNum_CA.Size = New System.Drawing.Size(61, 23)
        Me.Txt_TopActiveNum_CA.TabIndex = 58
        Me.Txt_TopActiveNum_CA.Text = "30"
        Me.Txt_TopActiveNum_CA.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label64
        '
        Me.Label64.AutoSize = True
        Me.Label64.Location = New System.Drawing.Point(177, 271)
        Me.Label64.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label64.Name = "Label64"
        Me.Label64.Size = New System.Drawing.Size(0, 15)
        Me.Label64.TabIndex = 57
        '
        'Txt_TopGainNum_CA
        '
        Me.Txt_TopGainNum_CA.Location = New System.Drawing.Point(89, 267)
        Me.Txt_TopGainNum_CA.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.Txt_TopGainNum_CA.Name = "Txt_TopGainNum_CA"
        Me.Txt_TopGainNum_CA.Size = New System.Drawing.Size(61, 23)
        Me.Txt_TopGainNum_CA.TabIndex = 56
        Me.Txt_TopGainNum_CA.Text = "20"
        Me.Txt_TopGainNum_CA.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label65
        '
        Me.Label65.AutoSize = True
        Me.Label65.Location = New System.Drawing.Point(7, 273)
        Me.Label65.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label65.Name = "Label65"
        Me.Label65.Size = New System.Drawing.Size(34, 15)
        Me.Label65.TabIndex = 55
        Me.Label65.Text = "Num"
        '
        'Label57
        '
        Me.Label57.AutoSize = True
        Me.Label57.Location = New System.Drawing.Point(361, 78)
        Me.Label57.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label57.Name = "Label57"
        Me.Label57.Size = New System.Drawing.Size(13, 15)
        Me.Label57.TabIndex = 54
        Me.Label57.Text = "k"
        '
        'Label58
        '
        Me.Label58.AutoSize = True
        Me.Label58.Location = New System.Drawing.Point(361, 48)
        Me.Label58.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label58.Name = "Label58"
        Me.Label58.Size = New System.Drawing.Size(13, 15)
        Me.Label58.TabIndex = 53
        Me.Label58.Text = "k"
        '
        'Txt_TopLossMaxPrice_CA
        '
        Me.Txt_TopLossMaxPrice_CA.Location = New System.Drawing.Point(296, 134)
        Me.Txt_TopLossMaxPrice_CA.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.Txt_TopLossMaxPrice_CA.Name = "Txt_TopLossMaxPrice_CA"
        Me.Txt_TopLossMaxPrice_CA.Size = New System.Drawing.Size(61, 23)
        Me.Txt_TopLossMaxPrice_CA.TabIndex = 52
        Me.Txt_TopLossMaxPrice_CA.Text = "100000"
        Me.Txt_TopLossMaxPrice_CA.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Txt_TopLossMinPrice_CA
        '
        Me.Txt_TopLossMinPrice_CA.Location = New System.Drawing.Point(296, 104)
        Me.Txt_TopLossMinPrice_CA.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.Txt_TopLossMinPrice_CA.Name = "Txt_TopLossMinPrice_CA"
        Me.Txt_TopLossMinPrice_CA.Size = New System.Drawing.Size(61, 23)
        Me.Txt_TopLossMinPrice_CA.TabIndex = 50
        Me.Txt_TopLossMinPrice_CA.Text = "0.005"
        Me.Txt_TopLossMinPrice_CA.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Txt_TopLossMinDVol_CA
        '
        Me.Txt_TopLossMinDVol_CA.Location = New System.Drawing.Point(296, 74)
        Me.Txt_TopLossMinDVol_CA.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.Txt_TopLossMinDVol_CA.Name = "Txt_TopLossMinDVol_CA"
        Me.Txt_TopLossMinDVol_CA.Size = New System.Drawing.Size(61, 23)
        Me.Txt_TopLossMinDVol_CA.TabIndex = 48
        Me.Txt_TopLossMinDVol_CA.Text = "2"
        Me.Txt_TopLossMinDVol_CA.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Txt_TopLossMinVol_CA
        '
        Me.Txt_TopLossMinVol_CA.Location = New System.Drawing.Point(296, 44)
        Me.Txt_TopLossMinVol_CA.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.Txt_TopLossMinVol_CA.Name = "Txt_TopLossMinVol_CA"
        Me.Txt_TopLossMinVol_CA.Size = New System.Drawing.Size(61, 23)
        Me.Txt_TopLossMinVol_CA.TabIndex = 46
        Me.Txt_TopLossMinVol_CA.Text = "100"
        Me.Txt_TopLossMinVol_CA.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'BtnTopScanSettingApply_CA
        '
        Me.BtnTopScanSettingApply_CA.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.BtnTopScanSettingApply_CA.Location = New System.Drawing.Point(316, 300)
        Me.BtnTopScanSettingApply_CA.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.BtnTopScanSettingApply_CA.Name = "BtnTopScanSettingApply_CA"
        Me.BtnTopScanSettingApply_CA.Size = New System.Drawing.Size(62, 29)
        Me.BtnTopScanSettingApply_CA.TabIndex = 44
        Me.BtnTopScanSettingApply_CA.Text = "Apply"
        Me.BtnTopScanSettingApply_CA.UseVisualStyleBackColor = True
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(259, 80)
        Me.Label15.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(13, 15)
        Me.Label15.TabIndex = 43
        Me.Label15.Text = "k"
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Location = New System.Drawing.Point(259, 50)
        Me.Label16.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(13, 15)
        Me.Label16.TabIndex = 42
        Me.Label16.Text = "k"
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Location = New System.Drawing.Point(190, 28)
        Me.Label17.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(70, 15)
        Me.Label17.TabIndex = 41
        Me.Label17.Text = "Most Active"
        '
        'Txt_TopActiveMaxPrice_CA
        '
        Me.Txt_TopActiveMaxPrice_CA.Location = New System.Drawing.Point(191, 136)
        Me.Txt_TopActiveMaxPrice_CA.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.Txt_TopActiveMaxPrice_CA.Name = "Txt_TopActiveMaxPrice_CA"
        Me.Txt_TopActiveMaxPrice_CA.Size = New System.Drawing.Size(61, 23)
        Me.Txt_TopActiveMaxPrice_CA.TabIndex = 40
        Me.Txt_TopActiveMaxPrice_CA.Text = "30"
        Me.Txt_TopActiveMaxPrice_CA.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Txt_TopActiveMinPrice_CA
        '
        Me.Txt_TopActiveMinPrice_CA.Location = New System.Drawing.Point(191, 106)
        Me.Txt_TopActiveMinPrice_CA.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.Txt_TopActiveMinPrice_CA.Name = "Txt_TopActiveMinPrice_CA"
        Me.Txt_TopActiveMinPrice_CA.Size = New System.Drawing.Size(61, 23)
        Me.Txt_TopActiveMinPrice_CA.TabIndex = 38
        Me.Txt_TopActiveMinPrice_CA.Text = "0.005"
        Me.Txt_TopActiveMinPrice_CA.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Txt_TopActiveMinDVol_CA
        '
        Me.Txt_TopActiveMinDVol_CA.Location = New System.Drawing.Point(191, 76)
        Me.Txt_TopActiveMinDVol_CA.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.Txt_TopActiveMinDVol_CA.Name = "Txt_TopActiveMinDVol_CA"
        Me.Txt_TopActiveMinDVol_CA.Size = New System.Drawing.Size(61, 23)
        Me.Txt_TopActiveMinDVol_CA.TabIndex = 36
        Me.Txt_TopActiveMinDVol_CA.Text = "10"
        Me.Txt_TopActiveMinDVol_CA.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Txt_TopActiveMinVol_CA
        '
        Me.Txt_TopActiveMinVol_CA.Location = New System.Drawing.Point(191, 46)
        Me.Txt_TopActiveMinVol_CA.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.Txt_TopActiveMinVol_CA.Name = "Txt_TopActiveMinVol_CA"
        Me.Txt_TopActiveMinVol_CA.Size = New System.Drawing.Size(61, 23)
        Me.Txt_TopActiveMinVol_CA.TabIndex = 34
        Me.Txt_TopActiveMinVol_CA.Text = "100"
        Me.Txt_TopActiveMinVol_CA.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Location = New System.Drawing.Point(155, 80)
        Me.Label22.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(13, 15)
        Me.Label22.TabIndex = 32
        Me.Label22.Text = "k"
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.Location = New System.Drawing.Point(155, 50)
        Me.Label23.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(13, 15)
        Me.Label23.TabIndex = 31
        Me.Label23.Text = "k"
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.Location = New System.Drawing.Point(88, 28)
        Me.Label24.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(74, 15)
        Me.Label24.TabIndex = 30
        Me.Label24.Text = "Percent Gain"
        '
        'Txt_TopGainMaxPrice_CA
        '
        Me.Txt_TopGainMaxPrice_CA.Location = New System.Drawing.Point(89, 136)
        Me.Txt_TopGainMaxPrice_CA.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.Txt_TopGainMaxPrice_CA.Name = "Txt_TopGainMaxPrice_CA"
        Me.Txt_TopGainMaxPrice_CA.Size = New System.Drawing.Size(61, 23)
        Me.Txt_TopGainMaxPrice_CA.TabIndex = 29
        Me.Txt_TopGainMaxPrice_CA.Text = "100000"
        Me.Txt_TopGainMaxPrice_CA.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.Location = New System.Drawing.Point(7, 142)
        Me.Label25.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(56, 15)
        Me.Label25.TabIndex = 28
        Me.Label25.Text = "MaxPrice"
        '
        'Txt_TopGainMinPrice_CA
        '
        Me.Txt_TopGainMinPrice_CA.Location = New System.Drawing.Point(89, 106)
        Me.Txt_TopGainMinPrice_CA.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.Txt_TopGainMinPrice_CA.Name = "Txt_TopGainMinPrice_CA"
        Me.Txt_TopGainMinPrice_CA.Size = New System.Drawing.Size(61, 23)
        Me.Txt_TopGainMinPrice_CA.TabIndex = 27
        Me.Txt_TopGainMinPrice_CA.Text = "0.005"
        Me.Txt_TopGainMinPrice_CA.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.Location = New System.Drawing.Point(7, 112)
        Me.Label26.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(54, 15)
        Me.Label26.TabIndex = 26
        Me.Label26.Text = "MinPrice"
        '
        'Txt_TopGainMinDVol_CA
        '
        Me.Txt_TopGainMinDVol_CA.Location = New System.Drawing.Point(89, 76)
        Me.Txt_TopGainMinDVol_CA.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.Txt_TopGainMinDVol_CA.Name = "Txt_TopGainMinDVol_CA"
        Me.Txt_TopGainMinDVol_CA.Size = New System.Drawing.Size(61, 23)
        Me.Txt_TopGainMinDVol_CA.TabIndex = 25
        Me.Txt_TopGainMinDVol_CA.Text = "2"
        Me.Txt_TopGainMinDVol_CA.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label27
        '
        Me.Label27.AutoSize = True
        Me.Label27.Location = New System.Drawing.Point(7, 82)
        Me.Label27.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(50, 15)
        Me.Label27.TabIndex = 24
        Me.Label27.Text = "Min$Vol"
        '
        'Txt_TopGainMinVol_CA
        '
        Me.Txt_TopGainMinVol_CA.Location = New System.Drawing.Point(89, 46)
        Me.Txt_TopGainMinVol_CA.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.Txt_TopGainMinVol_CA.Name = "Txt_TopGainMinVol_CA"
        Me.Txt_TopGainMinVol_CA.Size = New System.Drawing.Size(61, 23)
        Me.Txt_TopGainMinVol_CA.TabIndex = 23
        Me.Txt_TopGainMinVol_CA.Text = "100"
        Me.Txt_TopGainMinVol_CA.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label28
        '
        Me.Label28.AutoSize = True
        Me.Label28.Location = New System.Drawing.Point(7, 52)
        Me.Label28.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(44, 15)
        Me.Label28.TabIndex = 22
        Me.Label28.Text = "MinVol"
        '
        'TabPage_TopListSetting_US
        '
        Me.TabPage_TopListSetting_US.Controls.Add(Me.GrpTopScanSettingUser_US)
        Me.TabPage_TopListSetting_US.ImageIndex = 1
        Me.TabPage_TopListSetting_US.Location = New System.Drawing.Point(4, 24)
        Me.TabPage_TopListSetting_US.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.TabPage_TopListSetting_US.Name = "TabPage_TopListSetting_US"
        Me.TabPage_TopListSetting_US.Padding = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.TabPage_TopListSetting_US.Size = New System.Drawing.Size(411, 351)
        Me.TabPage_TopListSetting_US.TabIndex = 0
        Me.TabPage_TopListSetting_US.Text = "US_ScanSetting"
        Me.TabPage_TopListSetting_US.UseVisualStyleBackColor = True
        '
        'GrpTopScanSettingUser_US
        '
        Me.GrpTopScanSettingUser_US.BackColor = System.Drawing.Color.FromArgb(CType(CType(222, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.GrpTopScanSettingUser_US.Controls.Add(Me.Txt_TopLossMinTradesNum_US)
        Me.GrpTopScanSettingUser_US.Controls.Add(Me.Txt_TopActiveMinTradesNum_US)
        Me.GrpTopScanSettingUser_US.Controls.Add(Me.Label2)
        Me.GrpTopScanSettingUser_US.Controls.Add(Me.Txt_TopGainMinTradesNum_US)
        Me.GrpTopScanSettingUser_US.Controls.Add(Me.Label5)
        Me.GrpTopScanSettingUser_US.Controls.Add(Me.Txt_TopActiveMinChgPct_US)
        Me.GrpTopScanSettingUser_US.Controls.Add(Me.Label46)
        Me.GrpTopScanSettingUser_US.Controls.Add(Me.Label47)
        Me.GrpTopScanSettingUser_US.Controls.Add(Me.Txt_TopActiveMaxChgPct_US)
        Me.GrpTopScanSettingUser_US.Controls.Add(Me.Txt_ToplossMinChgPct_US)
        Me.GrpTopScanSettingUser_US.Controls.Add(Me.Label7)
        Me.GrpTopScanSettingUser_US.Controls.Add(Me.Label9)
        Me.GrpTopScanSettingUser_US.Controls.Add(Me.Txt_TopLossMaxChgPct_US)
        Me.GrpTopScanSettingUser_US.Controls.Add(Me.Label12)
        Me.GrpTopScanSettingUser_US.Controls.Add(Me.Txt_TopGainMinChgPct_US)
        Me.GrpTopScanSettingUser_US.Controls.Add(Me.Label13)
        Me.GrpTopScanSettingUser_US.Controls.Add(Me.Label43)
        Me.GrpTopScanSettingUser_US.Controls.Add(Me.Label44)
        Me.GrpTopScanSettingUser_US.Controls.Add(Me.Txt_TopGainMaxChgPct_US)
        Me.GrpTopScanSettingUser_US.Controls.Add(Me.Lbl_TopListSettingNote_US)
        Me.GrpTopScanSettingUser_US.Controls.Add(Me.Label77)
        Me.GrpTopScanSettingUser_US.Controls.Add(Me.Label78)
        Me.GrpTopScanSettingUser_US.Controls.Add(Me.Label30)
        Me.GrpTopScanSettingUser_US.Controls.Add(Me.Txt_TopLossNum_US)
        Me.GrpTopScanSettingUser_US.Controls.Add(Me.Txt_TopActiveNum_US)
        Me.GrpTopScanSettingUser_US.Controls.Add(Me.Label33)
        Me.GrpTopScanSettingUser_US.Controls.Add(Me.Txt_TopGainNum_US)
        Me.GrpTopScanSettingUser_US.Controls.Add(Me.Label34)
        Me.GrpTopScanSettingUser_US.Controls.Add(Me.Txt_TopLossMaxPrice_US)
        Me.GrpTopScanSettingUser_US.Controls.Add(Me.Txt_TopLossMinPrice_US)
        Me.GrpTopScanSettingUser_US.Controls.Add(Me.Txt_TopLossMinDVol_US)
        Me.GrpTopScanSettingUser_US.Controls.Add(Me.Txt_TopLossMinVol_US)
        Me.GrpTopScanSettingUser_US.Controls.Add(Me.BtnTopScanSettingApply_US)
        Me.GrpTopScanSettingUser_US.Controls.Add(Me.Label39)
        Me.GrpTopScanSettingUser_US.Controls.Add(Me.Label40)
        Me.GrpTopScanSettingUser_US.Controls.Add(Me.Label41)
        Me.GrpTopScanSettingUser_US.Controls.Add(Me.Txt_TopActiveMaxPrice_US)
        Me.GrpTopScanSettingUser_US.Controls.Add(Me.Txt_TopActiveMinPrice_US)
        Me.GrpTopScanSettingUser_US.Controls.Add(Me.Txt_TopActiveMinDVol_US)
        Me.GrpTopScanSettingUser_US.Controls.Add(Me.Txt_TopActiveMinVol_US)
        Me.GrpTopScanSettingUser_US.Controls.Add(Me.Label70)
        Me.GrpTopScanSettingUser_US.Controls.Add(Me.Label71)
        Me.GrpTopScanSettingUser_US.Controls.Add(Me.Label72)
        Me.GrpTopScanSettingUser_US.Controls.Add(Me.Txt_TopGainMaxPrice_US)
        Me.GrpTopScanSettingUser_US.Controls.Add(Me.Label73)
        Me.GrpTopScanSettingUser_US.Controls.Add(Me.Txt_TopGainMinPrice_US)
        Me.GrpTopScanSettingUser_US.Controls.Add(Me.Label74)
        Me.GrpTopScanSettingUser_US.Controls.Add(Me.Txt_TopGainMinDVol_US)
        Me.GrpTopScanSettingUser_US.Controls.Add(Me.Label75)
        Me.GrpTopScanSettingUser_US.Controls.Add(Me.Txt_TopGainMinVol_US)
        Me.GrpTopScanSettingUser_US.Controls.Add(Me.Label76)
        Me.GrpTopScanSettingUser_US.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GrpTopScanSettingUser_US.Location = New System.Drawing.Point(4, 3)
        Me.GrpTopScanSettingUser_US.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.GrpTopScanSettingUser_US.Name = "GrpTopScanSettingUser_US"
        Me.GrpTopScanSettingUser_US.Padding = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.GrpTopScanSettingUser_US.Size = New System.Drawing.Size(403, 345)
        Me.GrpTopScanSettingUser_US.TabIndex = 1
        Me.GrpTopScanSettingUser_US.TabStop = False
        Me.GrpTopScanSettingUser_US.Text = "US Market"
        '
        'Txt_TopLossMinTradesNum_US
        '
        Me.Txt_TopLossMinTradesNum_US.Location = New System.Drawing.Point(299, 225)
        Me.Txt_TopLossMinTradesNum_US.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.Txt_TopLossMinTradesNum_US.Name = "Txt_TopLossMinTradesNum_US"
        Me.Txt_TopLossMinTradesNum_US.Size = New System.Drawing.Size(61, 23)
        Me.Txt_TopLossMinTradesNum_US.TabIndex = 194
        Me.Txt_TopLossMinTradesNum_US.Text = "0"
        Me.Txt_TopLossMinTradesNum_US.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Txt_TopActiveMinTradesNum_US
        '
        Me.Txt_TopActiveMinTradesNum_US.Location = New System.Drawing.Point(194, 227)
        Me.Txt_TopActiveMinTradesNum_US.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.Txt_TopActiveMinTradesNum_US.Name = "Txt_TopActiveMinTradesNum_US"
        Me.Txt_TopActiveMinTradesNum_US.Size = New System.Drawing.Size(61, 23)
        Me.Txt_TopActiveMinTradesNum_US.TabIndex = 193
        Me.Txt_TopActiveMinTradesNum_US.Text = "0"
        Me.Txt_TopActiveMinTradesNum_US.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(180, 231)
        Me.Label2.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(0, 15)
        Me.Label2.TabIndex = 192
        '
        'Txt_TopGainMinTradesNum_US
        '
        Me.Txt_TopGainMinTradesNum_US.Location = New System.Drawing.Point(92, 227)
        Me.Txt_TopGainMinTradesNum_US.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.Txt_TopGainMinTradesNum_US.Name = "Txt_TopGainMinTradesNum_US"
        Me.Txt_TopGainMinTradesNum_US.Size = New System.Drawing.Size(61, 23)
        Me.Txt_TopGainMinTradesNum_US.TabIndex = 191
        Me.Txt_TopGainMinTradesNum_US.Text = "0"
        Me.Txt_TopGainMinTradesNum_US.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(10, 233)
        Me.Label5.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(61, 15)
        Me.Label5.TabIndex = 190
        Me.Label5.Text = "MinTrades"
        '
        'Txt_TopActiveMinChgPct_US
        '
        Me.Txt_TopActiveMinChgPct_US.Location = New System.Drawing.Point(195, 170)
        Me.Txt_TopActiveMinChgPct_US.Name = "Txt_TopActiveMinChgPct_US"
        Me.Txt_TopActiveMinChgPct_US.Size = New System.Drawing.Size(61, 23)
        Me.Txt_TopActiveMinChgPct_US.TabIndex = 184
        Me.Txt_TopActiveMinChgPct_US.Text = "-1000000"
        Me.Txt_TopActiveMinChgPct_US.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label46
        '
        Me.Label46.AutoSize = True
        Me.Label46.Location = New System.Drawing.Point(261, 171)
        Me.Label46.Name = "Label46"
        Me.Label46.Size = New System.Drawing.Size(17, 15)
        Me.Label46.TabIndex = 188
        Me.Label46.Text = "%"
        '
        'Label47
        '
        Me.Label47.AutoSize = True
        Me.Label47.Location = New System.Drawing.Point(261, 202)
        Me.Label47.Name = "Label47"
        Me.Label47.Size = New System.Drawing.Size(17, 15)
        Me.Label47.TabIndex = 187
        Me.Label47.Text = "%"
        '
        'Txt_TopActiveMaxChgPct_US
        '
        Me.Txt_TopActiveMaxChgPct_US.Location = New System.Drawing.Point(195, 199)
        Me.Txt_TopActiveMaxChgPct_US.Name = "Txt_TopActiveMaxChgPct_US"
        Me.Txt_TopActiveMaxChgPct_US.Size = New System.Drawing.Size(61, 23)
        Me.Txt_TopActiveMaxChgPct_US.TabIndex = 185
        Me.Txt_TopActiveMaxChgPct_US.Text = "1000000"
        Me.Txt_TopActiveMaxChgPct_US.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Txt_ToplossMinChgPct_US
        '
        Me.Txt_ToplossMinChgPct_US.Location = New System.Drawing.Point(299, 170)
        Me.Txt_ToplossMinChgPct_US.Name = "Txt_ToplossMinChgPct_US"
        Me.Txt_ToplossMinChgPct_US.Size = New System.Drawing.Size(61, 23)
        Me.Txt_ToplossMinChgPct_US.TabIndex = 178
        Me.Txt_ToplossMinChgPct_US.Text = "-1000000"
        Me.Txt_ToplossMinChgPct_US.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(365, 171)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(17, 15)
        Me.Label7.TabIndex = 182
        Me.Label7.Text = "%"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(365, 202)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(17, 15)
        Me.Label9.TabIndex = 181
        Me.Label9.Text = "%"
        '
        'Txt_TopLossMaxChgPct_US
        '
        Me.Txt_TopLossMaxChgPct_US.Location = New System.Drawing.Point(299, 199)
        Me.Txt_TopLossMaxChgPct_US.Name = "Txt_TopLossMaxChgPct_US"
        Me.Txt_TopLossMaxChgPct_US.Size = New System.Drawing.Size(61, 23)
        Me.Txt_TopLossMaxChgPct_US.TabIndex = 179
        Me.Txt_TopLossMaxChgPct_US.Text = "-10"
        Me.Txt_TopLossMaxChgPct_US.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(11, 201)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(62, 15)
        Me.Label12.TabIndex = 177
        Me.Label12.Text = "MaxChg%"
        '
        'Txt_TopGainMinChgPct_US
        '
        Me.Txt_TopGainMinChgPct_US.Location = New System.Drawing.Point(92, 169)
        Me.Txt_TopGainMinChgPct_US.Name = "Txt_TopGainMinChgPct_US"
        Me.Txt_TopGainMinChgPct_US.Size = New System.Drawing.Size(61, 23)
        Me.Txt_TopGainMinChgPct_US.TabIndex = 172
        Me.Txt_TopGainMinChgPct_US.Text = "10"
        Me.Txt_TopGainMinChgPct_US.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(158, 170)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(17, 15)
        Me.Label13.TabIndex = 176
        Me.Label13.Text = "%"
        '
        'Label43
        '
        Me.Label43.AutoSize = True
        Me.Label43.Location = New System.Drawing.Point(158, 201)
        Me.Label43.Name = "Label43"
        Me.Label43.Size = New System.Drawing.Size(17, 15)
        Me.Label43.TabIndex = 175
        Me.Label43.Text = "%"
        '
        'Label44
        '
        Me.Label44.AutoSize = True
        Me.Label44.Location = New System.Drawing.Point(11, 175)
        Me.Label44.Name = "Label44"
        Me.Label44.Size = New System.Drawing.Size(60, 15)
        Me.Label44.TabIndex = 174
        Me.Label44.Text = "MinChg%"
        '
        'Txt_TopGainMaxChgPct_US
        '
        Me.Txt_TopGainMaxChgPct_US.Location = New System.Drawing.Point(92, 198)
        Me.Txt_TopGainMaxChgPct_US.Name = "Txt_TopGainMaxChgPct_US"
        Me.Txt_TopGainMaxChgPct_US.Size = New System.Drawing.Size(61, 23)
        Me.Txt_TopGainMaxChgPct_US.TabIndex = 173
        Me.Txt_TopGainMaxChgPct_US.Text = "1000000"
        Me.Txt_TopGainMaxChgPct_US.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Lbl_TopListSettingNote_US
        '
        Me.Lbl_TopListSettingNote_US.AutoSize = True
        Me.Lbl_TopListSettingNote_US.ForeColor = System.Drawing.Color.Red
        Me.Lbl_TopListSettingNote_US.Location = New System.Drawing.Point(27, 299)
        Me.Lbl_TopListSettingNote_US.Name = "Lbl_TopListSettingNote_US"
        Me.Lbl_TopListSettingNote_US.Size = New System.Drawing.Size(241, 15)
        Me.Lbl_TopListSettingNote_US.TabIndex = 104
        Me.Lbl_TopListSettingNote_US.Text = "* 新设置将在30S后下次扫描榜更新时生效"
        '
        'Label77
        '
        Me.Label77.AutoSize = True
        Me.Label77.Location = New System.Drawing.Point(365, 83)
        Me.Label77.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label77.Name = "Label77"
        Me.Label77.Size = New System.Drawing.Size(13, 15)
        Me.Label77.TabIndex = 103
        Me.Label77.Text = "k"
        '
        'Label78
        '
        Me.Label78.AutoSize = True
        Me.Label78.Location = New System.Drawing.Point(365, 53)
        Me.Label78.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label78.Name = "Label78"
        Me.Label78.Size = New System.Drawing.Size(13, 15)
        Me.Label78.TabIndex = 102
        Me.Label78.Text = "k"
        '
        'Label30
        '
        Me.Label30.AutoSize = True
        Me.Label30.Location = New System.Drawing.Point(299, 27)
        Me.Label30.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(73, 15)
        Me.Label30.TabIndex = 101
        Me.Label30.Text = "Percent Loss"
        '
        'Txt_TopLossNum_US
        '
        Me.Txt_TopLossNum_US.Location = New System.Drawing.Point(299, 262)
        Me.Txt_TopLossNum_US.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.Txt_TopLossNum_US.Name = "Txt_TopLossNum_US"
        Me.Txt_TopLossNum_US.Size = New System.Drawing.Size(61, 23)
        Me.Txt_TopLossNum_US.TabIndex = 99
        Me.Txt_TopLossNum_US.Text = "20"
        Me.Txt_TopLossNum_US.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Txt_TopActiveNum_US
        '
        Me.Txt_TopActiveNum_US.Location = New System.Drawing.Point(194, 262)
        Me.Txt_TopActiveNum_US.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.Txt_TopActiveNum_US.Name = "Txt_TopActiveNum_US"
        Me.Txt_TopActiveNum_US.Size = New System.Drawing.Size(61, 23)
        Me.Txt_TopActiveNum_US.TabIndex = 97
        Me.Txt_TopActiveNum_US.Text = "50"
        Me.Txt_TopActiveNum_US.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label33
        '
        Me.Label33.AutoSize = True
        Me.Label33.Location = New System.Drawing.Point(158, 270)
        Me.Label33.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(0, 15)
        Me.Label33.TabIndex = 96
        '
        'Txt_TopGainNum_US
        '
        Me.Txt_TopGainNum_US.Location = New System.Drawing.Point(92, 262)
        Me.Txt_TopGainNum_US.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.Txt_TopGainNum_US.Name = "Txt_TopGainNum_US"
        Me.Txt_TopGainNum_US.Size = New System.Drawing.Size(61, 23)
        Me.Txt_TopGainNum_US.TabIndex = 95
        Me.Txt_TopGainNum_US.Text = "20"
        Me.Txt_TopGainNum_US.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label34
        '
        Me.Label34.AutoSize = True
        Me.Label34.Location = New System.Drawing.Point(10, 265)
        Me.Label34.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(34, 15)
        Me.Label34.TabIndex = 94
        Me.Label34.Text = "Num"
        '
        'Txt_TopLossMaxPrice_US
        '
        Me.Txt_TopLossMaxPrice_US.Location = New System.Drawing.Point(299, 139)
        Me.Txt_TopLossMaxPrice_US.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.Txt_TopLossMaxPrice_US.Name = "Txt_TopLossMaxPrice_US"
        Me.Txt_TopLossMaxPrice_US.Size = New System.Drawing.Size(61, 23)
        Me.Txt_TopLossMaxPrice_US.TabIndex = 93
        Me.Txt_TopLossMaxPrice_US.Text = "100000"
        Me.Txt_TopLossMaxPrice_US.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Txt_TopLossMinPrice_US
        '
        Me.Txt_TopLossMinPrice_US.Location = New System.Drawing.Point(299, 109)
        Me.Txt_TopLossMinPrice_US.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.Txt_TopLossMinPrice_US.Name = "Txt_TopLossMinPrice_US"
        Me.Txt_TopLossMinPrice_US.Size = New System.Drawing.Size(61, 23)
        Me.Txt_TopLossMinPrice_US.TabIndex = 91
        Me.Txt_TopLossMinPrice_US.Text = "0.005"
        Me.Txt_TopLossMinPrice_US.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Txt_TopLossMinDVol_US
        '
        Me.Txt_TopLossMinDVol_US.Location = New System.Drawing.Point(299, 79)
        Me.Txt_TopLossMinDVol_US.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.Txt_TopLossMinDVol_US.Name = "Txt_TopLossMinDVol_US"
        Me.Txt_TopLossMinDVol_US.Size = New System.Drawing.Size(61, 23)
        Me.Txt_TopLossMinDVol_US.TabIndex = 89
        Me.Txt_TopLossMinDVol_US.Text = "2"
        Me.Txt_TopLossMinDVol_US.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Txt_TopLossMinVol_US
        '
        Me.Txt_TopLossMinVol_US.Location = New System.Drawing.Point(299, 49)
        Me.Txt_TopLossMinVol_US.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.Txt_TopLossMinVol_US.Name = "Txt_TopLossMinVol_US"
        Me.Txt_TopLossMinVol_US.Size = New System.Drawing.Size(61, 23)
        Me.Txt_TopLossMinVol_US.TabIndex = 87
        Me.Txt_TopLossMinVol_US.Text = "100"
        Me.Txt_TopLossMinVol_US.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'BtnTopScanSettingApply_US
        '
        Me.BtnTopScanSettingApply_US.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.BtnTopScanSettingApply_US.Location = New System.Drawing.Point(299, 299)
        Me.BtnTopScanSettingApply_US.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.BtnTopScanSettingApply_US.Name = "BtnTopScanSettingApply_US"
        Me.BtnTopScanSettingApply_US.Size = New System.Drawing.Size(62, 29)
        Me.BtnTopScanSettingApply_US.TabIndex = 85
        Me.BtnTopScanSettingApply_US.Text = "Apply"
        Me.BtnTopScanSettingApply_US.UseVisualStyleBackColor = True
        '
        'Label39
        '
        Me.Label39.AutoSize = True
        Me.Label39.Location = New System.Drawing.Point(263, 83)
        Me.Label39.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label39.Name = "Label39"
        Me.Label39.Size = New System.Drawing.Size(13, 15)
        Me.Label39.TabIndex = 84
        Me.Label39.Text = "k"
        '
        'Label40
        '
        Me.Label40.AutoSize = True
        Me.Label40.Location = New System.Drawing.Point(263, 53)
        Me.Label40.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label40.Name = "Label40"
        Me.Label40.Size = New System.Drawing.Size(13, 15)
        Me.Label40.TabIndex = 83
        Me.Label40.Text = "k"
        '
        'Label41
        '
        Me.Label41.AutoSize = True
        Me.Label41.Location = New System.Drawing.Point(194, 27)
        Me.Label41.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label41.Name = "Label41"
        Me.Label41.Size = New System.Drawing.Size(70, 15)
        Me.Label41.TabIndex = 82
        Me.Label41.Text = "Most Active"
        '
        'Txt_TopActiveMaxPrice_US
        '
        Me.Txt_TopActiveMaxPrice_US.Location = New System.Drawing.Point(194, 139)
        Me.Txt_TopActiveMaxPrice_US.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.Txt_TopActiveMaxPrice_US.Name = "Txt_TopActiveMaxPrice_US"
        Me.Txt_TopActiveMaxPrice_US.Size = New System.Drawing.Size(61, 23)
        Me.Txt_TopActiveMaxPrice_US.TabIndex = 81
        Me.Txt_TopActiveMaxPrice_US.Text = "30"
        Me.Txt_TopActiveMaxPrice_US.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Txt_TopActiveMinPrice_US
        '
        Me.Txt_TopActiveMinPrice_US.Location = New System.Drawing.Point(194, 109)
        Me.Txt_TopActiveMinPrice_US.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.Txt_TopActiveMinPrice_US.Name = "Txt_TopActiveMinPrice_US"
        Me.Txt_TopActiveMinPrice_US.Size = New System.Drawing.Size(61, 23)
        Me.Txt_TopActiveMinPrice_US.TabIndex = 79
        Me.Txt_TopActiveMinPrice_US.Text = "0.005"
        Me.Txt_TopActiveMinPrice_US.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Txt_TopActiveMinDVol_US
        '
        Me.Txt_TopActiveMinDVol_US.Location = New System.Drawing.Point(194, 79)
        Me.Txt_TopActiveMinDVol_US.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.Txt_TopActiveMinDVol_US.Name = "Txt_TopActiveMinDVol_US"
        Me.Txt_TopActiveMinDVol_US.Size = New System.Drawing.Size(61, 23)
        Me.Txt_TopActiveMinDVol_US.TabIndex = 77
        Me.Txt_TopActiveMinDVol_US.Text = "10"
        Me.Txt_TopActiveMinDVol_US.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Txt_TopActiveMinVol_US
        '
        Me.Txt_TopActiveMinVol_US.Location = New System.Drawing.Point(194, 49)
        Me.Txt_TopActiveMinVol_US.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.Txt_TopActiveMinVol_US.Name = "Txt_TopActiveMinVol_US"
        Me.Txt_TopActiveMinVol_US.Size = New System.Drawing.Size(61, 23)
        Me.Txt_TopActiveMinVol_US.TabIndex = 75
        Me.Txt_TopActiveMinVol_US.Text = "100"
        Me.Txt_TopActiveMinVol_US.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label70
        '
        Me.Label70.AutoSize = True
        Me.Label70.Location = New System.Drawing.Point(157, 82)
        Me.Label70.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label70.Name = "Label70"
        Me.Label70.Size = New System.Drawing.Size(13, 15)
        Me.Label70.TabIndex = 73
        Me.Label70.Text = "k"
        '
        'Label71
        '
        Me.Label71.AutoSize = True
        Me.Label71.Location = New System.Drawing.Point(157, 52)
        Me.Label71.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label71.Name = "Label71"
        Me.Label71.Size = New System.Drawing.Size(13, 15)
        Me.Label71.TabIndex = 72
        Me.Label71.Text = "k"
        '
        'Label72
        '
        Me.Label72.AutoSize = True
        Me.Label72.Location = New System.Drawing.Point(92, 26)
        Me.Label72.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label72.Name = "Label72"
        Me.Label72.Size = New System.Drawing.Size(74, 15)
        Me.Label72.TabIndex = 71
        Me.Label72.Text = "Percent Gain"
        '
        'Txt_TopGainMaxPrice_US
        '
        Me.Txt_TopGainMaxPrice_US.Location = New System.Drawing.Point(92, 138)
        Me.Txt_TopGainMaxPrice_US.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.Txt_TopGainMaxPrice_US.Name = "Txt_TopGainMaxPrice_US"
        Me.Txt_TopGainMaxPrice_US.Size = New System.Drawing.Size(61, 23)
        Me.Txt_TopGainMaxPrice_US.TabIndex = 70
        Me.Txt_TopGainMaxPrice_US.Text = "100000"
        Me.Txt_TopGainMaxPrice_US.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label73
        '
        Me.Label73.AutoSize = True
        Me.Label73.Location = New System.Drawing.Point(10, 142)
        Me.Label73.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label73.Name = "Label73"
        Me.Label73.Size = New System.Drawing.Size(56, 15)
        Me.Label73.TabIndex = 69
        Me.Label73.Text = "MaxPrice"
        '
        'Txt_TopGainMinPrice_US
        '
        Me.Txt_TopGainMinPrice_US.Location = New System.Drawing.Point(92, 108)
        Me.Txt_TopGainMinPrice_US.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.Txt_TopGainMinPrice_US.Name = "Txt_TopGainMinPrice_US"
        Me.Txt_TopGainMinPrice_US.Size = New System.Drawing.Size(61, 23)
        Me.Txt_TopGainMinPrice_US.TabIndex = 68
        Me.Txt_TopGainMinPrice_US.Text = "0.005"
        Me.Txt_TopGainMinPrice_US.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label74
        '
        Me.Label74.AutoSize = True
        Me.Label74.Location = New System.Drawing.Point(10, 112)
        Me.Label74.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label74.Name = "Label74"
        Me.Label74.Size = New System.Drawing.Size(54, 15)
        Me.Label74.TabIndex = 67
        Me.Label74.Text = "MinPrice"
        '
        'Txt_TopGainMinDVol_US
        '
        Me.Txt_TopGainMinDVol_US.Location = New System.Drawing.Point(92, 78)
        Me.Txt_TopGainMinDVol_US.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.Txt_TopGainMinDVol_US.Name = "Txt_TopGainMinDVol_US"
        Me.Txt_TopGainMinDVol_US.Size = New System.Drawing.Size(61, 23)
        Me.Txt_TopGainMinDVol_US.TabIndex = 66
        Me.Txt_TopGainMinDVol_US.Text = "2"
        Me.Txt_TopGainMinDVol_US.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label75
        '
        Me.Label75.AutoSize = True
        Me.Label75.Location = New System.Drawing.Point(10, 82)
        Me.Label75.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label75.Name = "Label75"
        Me.Label75.Size = New System.Drawing.Size(50, 15)
        Me.Label75.TabIndex = 65
        Me.Label75.Text = "Min$Vol"
        '
        'Txt_TopGainMinVol_US
        '
        Me.Txt_TopGainMinVol_US.Location = New System.Drawing.Point(92, 48)
        Me.Txt_TopGainMinVol_US.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.Txt_TopGainMinVol_US.Name = "Txt_TopGainMinVol_US"
        Me.Txt_TopGainMinVol_US.Size = New System.Drawing.Size(61, 23)
        Me.Txt_TopGainMinVol_US.TabIndex = 64
        Me.Txt_TopGainMinVol_US.Text = "100"
        Me.Txt_TopGainMinVol_US.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label76
        '
        Me.Label76.AutoSize = True
        Me.Label76.Location = New System.Drawing.Point(10, 52)
        Me.Label76.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label76.Name = "Label76"
        Me.Label76.Size = New System.Drawing.Size(44, 15)
        Me.Label76.TabIndex = 63
        Me.Label76.Text = "MinVol"
        '
        'TabPage_HotSectorSettings
        '
        Me.TabPage_HotSectorSettings.Controls.Add(Me.Btn_ApplyHotSectorSettings)
        Me.TabPage_HotSectorSettings.Controls.Add(Me.Lbl_MinSectorNameWidth)
        Me.TabPage_HotSectorSettings.Controls.Add(Me.Txt_HotSectorNameMinWidth)
        Me.TabPage_HotSectorSettings.Controls.Add(Me.RBtn_HotSectorNum)
        Me.TabPage_HotSectorSettings.Controls.Add(Me.RBtn_GainPct)
        Me.TabPage_HotSectorSettings.Location = New System.Drawing.Point(4, 24)
        Me.TabPage_HotSectorSettings.Name = "TabPage_HotSectorSettings"
        Me.TabPage_HotSectorSettings.Size = New System.Drawing.Size(411, 351)
        Me.TabPage_HotSectorSettings.TabIndex = 2
        Me.TabPage_HotSectorSettings.Text = "HotSectorSetting"
        Me.TabPage_HotSectorSettings.UseVisualStyleBackColor = True
        '
        'Btn_ApplyHotSectorSettings
        '
        Me.Btn_ApplyHotSectorSettings.Location = New System.Drawing.Point(301, 295)
        Me.Btn_ApplyHotSectorSettings.Name = "Btn_ApplyHotSectorSettings"
        Me.Btn_ApplyHotSectorSettings.Size = New System.Drawing.Size(92, 36)
        Me.Btn_ApplyHotSectorSettings.TabIndex = 6
        Me.Btn_ApplyHotSectorSettings.Text = "Apply"
        Me.Btn_ApplyHotSectorSettings.UseVisualStyleBackColor = True
        '
        'Lbl_MinSectorNameWidth
        '
        Me.Lbl_MinSectorNameWidth.AutoSize = True
        Me.Lbl_MinSectorNameWidth.Location = New System.Drawing.Point(15, 112)
        Me.Lbl_MinSectorNameWidth.Name = "Lbl_MinSectorNameWidth"
        Me.Lbl_MinSectorNameWidth.Size = New System.Drawing.Size(98, 15)
        Me.Lbl_MinSectorNameWidth.TabIndex = 5
        Me.Lbl_MinSectorNameWidth.Text = "名字最小宽度："
        '
        'Txt_HotSectorNameMinWidth
        '
        Me.Txt_HotSectorNameMinWidth.Location = New System.Drawing.Point(119, 109)
        Me.Txt_HotSectorNameMinWidth.Name = "Txt_HotSectorNameMinWidth"
        Me.Txt_HotSectorNameMinWidth.Size = New System.Drawing.Size(44, 23)
        Me.Txt_HotSectorNameMinWidth.TabIndex = 4
        Me.Txt_HotSectorNameMinWidth.Text = "55"
        Me.Txt_HotSectorNameMinWidth.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'RBtn_HotSectorNum
        '
        Me.RBtn_HotSectorNum.AutoSize = True
        Me.RBtn_HotSectorNum.Checked = True
        Me.RBtn_HotSectorNum.Location = New System.Drawing.Point(15, 25)
        Me.RBtn_HotSectorNum.Name = "RBtn_HotSectorNum"
        Me.RBtn_HotSectorNum.Size = New System.Drawing.Size(77, 19)
        Me.RBtn_HotSectorNum.TabIndex = 3
        Me.RBtn_HotSectorNum.TabStop = True
        Me.RBtn_HotSectorNum.Text = "数量优先"
        Me.RBtn_HotSectorNum.UseVisualStyleBackColor = True
        '
        'RBtn_GainPct
        '
        Me.RBtn_GainPct.AutoSize = True
        Me.RBtn_GainPct.Location = New System.Drawing.Point(15, 50)
        Me.RBtn_GainPct.Name = "RBtn_GainPct"
        Me.RBtn_GainPct.Size = New System.Drawing.Size(77, 19)
        Me.RBtn_GainPct.TabIndex = 2
        Me.RBtn_GainPct.Text = "涨幅优先"
        Me.RBtn_GainPct.UseVisualStyleBackColor = True
        '
        'ImageList_TopListSetting
        '
        Me.ImageList_TopListSetting.ColorDepth = System.Windows.Forms.ColorDepth.Depth32Bit
        Me.ImageList_TopListSetting.ImageStream = CType(resources.GetObject("ImageList_TopListSetting.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList_TopListSetting.TransparentColor = System.Drawing.Color.Transparent
        Me.ImageList_TopListSetting.Images.SetKeyName(0, "Flag_CA.png")
        Me.ImageList_TopListSetting.Images.SetKeyName(1, "Flag_US.png")
        '
        'TimerTopListScan
        '
        Me.TimerTopListScan.Interval = 60000
        '
        'TabControl_TopList
        '
        Me.TabControl_TopList.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TabControl_TopList.Controls.Add(Me.TabPage_TopList)
        Me.TabControl_TopList.Controls.Add(Me.TabPage_TopListAH)
        Me.TabControl_TopList.Controls.Add(Me.TabPage_TopInsider)
        Me.TabControl_TopList.Controls.Add(Me.TabPage_TopPreMktActive)
        Me.TabControl_TopList.Controls.Add(Me.TabPage_HotSector_Day)
        Me.TabControl_TopList.Controls.Add(Me.TabPage_HotSectorList)
        Me.TabControl_TopList.Location = New System.Drawing.Point(3, 30)
        Me.TabControl_TopList.Name = "TabControl_TopList"
        Me.TabControl_TopList.SelectedIndex = 0
        Me.TabControl_TopList.Size = New System.Drawing.Size(818, 560)
        Me.TabControl_TopList.TabIndex = 30
        '
        'TabPage_TopList
        '
        Me.TabPage_TopList.Controls.Add(Me.SplitContainer1)
        Me.TabPage_TopList.Location = New System.Drawing.Point(4, 24)
        Me.TabPage_TopList.Name = "TabPage_TopList"
        Me.TabPage_TopList.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage_TopList.Size = New System.Drawing.Size(810, 532)
        Me.TabPage_TopList.TabIndex = 0
        Me.TabPage_TopList.Text = "TopList"
        Me.TabPage_TopList.UseVisualStyleBackColor = True
        '
        'TabPage_TopListAH
        '
        Me.TabPage_TopListAH.Controls.Add(Me.SplitContainer_AH_1)
        Me.TabPage_TopListAH.Location = New System.Drawing.Point(4, 24)
        Me.TabPage_TopListAH.Name = "TabPage_TopListAH"
        Me.TabPage_TopListAH.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage_TopListAH.Size = New System.Drawing.Size(810, 532)
        Me.TabPage_TopListAH.TabIndex = 1
        Me.TabPage_TopListAH.Text = "TopList_AfterHr"
        Me.TabPage_TopListAH.UseVisualStyleBackColor = True
        '
        'SplitContainer_AH_1
        '
        Me.SplitContainer_AH_1.Cursor = System.Windows.Forms.Cursors.HSplit
        Me.SplitContainer_AH_1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer_AH_1.Location = New System.Drawing.Point(3, 3)
        Me.SplitContainer_AH_1.Name = "SplitContainer_AH_1"
        Me.SplitContainer_AH_1.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'SplitContainer_AH_1.Panel1
        '
        Me.SplitContainer_AH_1.Panel1.Controls.Add(Me.Panel_Hot_USAH)
        Me.SplitContainer_AH_1.Panel1.Cursor = System.Windows.Forms.Cursors.Default
        '
        'SplitContainer_AH_1.Panel2
        '
        Me.SplitContainer_AH_1.Panel2.Controls.Add(Me.SplitContainer_AH_2)
        Me.SplitContainer_AH_1.Size = New System.Drawing.Size(804, 526)
        Me.SplitContainer_AH_1.SplitterDistance = 159
        Me.SplitContainer_AH_1.TabIndex = 0
        '
        'Panel_Hot_USAH
        '
        Me.Panel_Hot_USAH.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel_Hot_USAH.AutoScroll = True
        Me.Panel_Hot_USAH.BackColor = System.Drawing.Color.Black
        Me.Panel_Hot_USAH.Location = New System.Drawing.Point(0, 0)
        Me.Panel_Hot_USAH.Name = "Panel_Hot_USAH"
        Me.Panel_Hot_USAH.Size = New System.Drawing.Size(804, 28)
        Me.Panel_Hot_USAH.TabIndex = 2
        '
        'SplitContainer_AH_2
        '
        Me.SplitContainer_AH_2.Cursor = System.Windows.Forms.Cursors.HSplit
        Me.SplitContainer_AH_2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer_AH_2.Location = New System.Drawing.Point(0, 0)
        Me.SplitContainer_AH_2.Name = "SplitContainer_AH_2"
        Me.SplitContainer_AH_2.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'SplitContainer_AH_2.Panel1
        '
        Me.SplitContainer_AH_2.Panel1.Cursor = System.Windows.Forms.Cursors.Default
        '
        'SplitContainer_AH_2.Panel2
        '
        Me.SplitContainer_AH_2.Panel2.Cursor = System.Windows.Forms.Cursors.Default
        Me.SplitContainer_AH_2.Size = New System.Drawing.Size(804, 363)
        Me.SplitContainer_AH_2.SplitterDistance = 228
        Me.SplitContainer_AH_2.TabIndex = 0
        '
        'TabPage_TopInsider
        '
        Me.TabPage_TopInsider.Controls.Add(Me.SplitContainer_Insider_Main)
        Me.TabPage_TopInsider.Location = New System.Drawing.Point(4, 24)
        Me.TabPage_TopInsider.Name = "TabPage_TopInsider"
        Me.TabPage_TopInsider.Size = New System.Drawing.Size(810, 532)
        Me.TabPage_TopInsider.TabIndex = 2
        Me.TabPage_TopInsider.Text = "TopInsider"
        Me.TabPage_TopInsider.UseVisualStyleBackColor = True
        '
        'SplitContainer_Insider_Main
        '
        Me.SplitContainer_Insider_Main.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer_Insider_Main.Location = New System.Drawing.Point(0, 0)
        Me.SplitContainer_Insider_Main.Name = "SplitContainer_Insider_Main"
        '
        'SplitContainer_Insider_Main.Panel1
        '
        Me.SplitContainer_Insider_Main.Panel1.Controls.Add(Me.SplitContainer_InsiderCA_BuySell)
        '
        'SplitContainer_Insider_Main.Panel2
        '
        Me.SplitContainer_Insider_Main.Panel2.Controls.Add(Me.SplitContainer_InsiderUS_BuySell)
        Me.SplitContainer_Insider_Main.Size = New System.Drawing.Size(810, 532)
        Me.SplitContainer_Insider_Main.SplitterDistance = 386
        Me.SplitContainer_Insider_Main.SplitterWidth = 1
        Me.SplitContainer_Insider_Main.TabIndex = 4
        '
        'SplitContainer_InsiderCA_BuySell
        '
        Me.SplitContainer_InsiderCA_BuySell.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer_InsiderCA_BuySell.Location = New System.Drawing.Point(0, 0)
        Me.SplitContainer_InsiderCA_BuySell.Name = "SplitContainer_InsiderCA_BuySell"
        Me.SplitContainer_InsiderCA_BuySell.Orientation = System.Windows.Forms.Orientation.Horizontal
        Me.SplitContainer_InsiderCA_BuySell.Size = New System.Drawing.Size(386, 532)
        Me.SplitContainer_InsiderCA_BuySell.SplitterDistance = 252
        Me.SplitContainer_InsiderCA_BuySell.SplitterWidth = 1
        Me.SplitContainer_InsiderCA_BuySell.TabIndex = 0
        '
        'SplitContainer_InsiderUS_BuySell
        '
        Me.SplitContainer_InsiderUS_BuySell.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer_InsiderUS_BuySell.Location = New System.Drawing.Point(0, 0)
        Me.SplitContainer_InsiderUS_BuySell.Name = "SplitContainer_InsiderUS_BuySell"
        Me.SplitContainer_InsiderUS_BuySell.Orientation = System.Windows.Forms.Orientation.Horizontal
        Me.SplitContainer_InsiderUS_BuySell.Size = New System.Drawing.Size(423, 532)
        Me.SplitContainer_InsiderUS_BuySell.SplitterDistance = 252
        Me.SplitContainer_InsiderUS_BuySell.SplitterWidth = 1
        Me.SplitContainer_InsiderUS_BuySell.TabIndex = 0
        '
        'TabPage_TopPreMktActive
        '
        Me.TabPage_TopPreMktActive.Controls.Add(Me.SplitContainer6)
        Me.TabPage_TopPreMktActive.Location = New System.Drawing.Point(4, 24)
        Me.TabPage_TopPreMktActive.Name = "TabPage_TopPreMktActive"
        Me.TabPage_TopPreMktActive.Size = New System.Drawing.Size(810, 532)
        Me.TabPage_TopPreMktActive.TabIndex = 3
        Me.TabPage_TopPreMktActive.Text = "TopPreMktActive"
        Me.TabPage_TopPreMktActive.UseVisualStyleBackColor = True
        '
        'SplitContainer6
        '
        Me.SplitContainer6.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer6.Location = New System.Drawing.Point(0, 0)
        Me.SplitContainer6.Name = "SplitContainer6"
        Me.SplitContainer6.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'SplitContainer6.Panel1
        '
        Me.SplitContainer6.Panel1.Controls.Add(Me.SplitContainer7)
        Me.SplitContainer6.Size = New System.Drawing.Size(810, 532)
        Me.SplitContainer6.SplitterDistance = 293
        Me.SplitContainer6.TabIndex = 0
        '
        'SplitContainer7
        '
        Me.SplitContainer7.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer7.Location = New System.Drawing.Point(0, 0)
        Me.SplitContainer7.Name = "SplitContainer7"
        Me.SplitContainer7.Orientation = System.Windows.Forms.Orientation.Horizontal
        Me.SplitContainer7.Size = New System.Drawing.Size(810, 293)
        Me.SplitContainer7.SplitterDistance = 138
        Me.SplitContainer7.TabIndex = 0
        '
        'TabPage_HotSector_Day
        '
        Me.TabPage_HotSector_Day.Controls.Add(Me.SplitContainer_HotSector_CA_US)
        Me.TabPage_HotSector_Day.Location = New System.Drawing.Point(4, 24)
        Me.TabPage_HotSector_Day.Name = "TabPage_HotSector_Day"
        Me.TabPage_HotSector_Day.Size = New System.Drawing.Size(810, 532)
        Me.TabPage_HotSector_Day.TabIndex = 4
        Me.TabPage_HotSector_Day.Text = "HotSector"
        Me.TabPage_HotSector_Day.UseVisualStyleBackColor = True
        '
        'SplitContainer_HotSector_CA_US
        '
        Me.SplitContainer_HotSector_CA_US.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer_HotSector_CA_US.Location = New System.Drawing.Point(0, 0)
        Me.SplitContainer_HotSector_CA_US.Name = "SplitContainer_HotSector_CA_US"
        '
        'SplitContainer_HotSector_CA_US.Panel2
        '
        Me.SplitContainer_HotSector_CA_US.Panel2.Controls.Add(Me.SplitContainer_HotSector_US_USAM)
        Me.SplitContainer_HotSector_CA_US.Size = New System.Drawing.Size(810, 532)
        Me.SplitContainer_HotSector_CA_US.SplitterDistance = 269
        Me.SplitContainer_HotSector_CA_US.TabIndex = 0
        '
        'SplitContainer_HotSector_US_USAM
        '
        Me.SplitContainer_HotSector_US_USAM.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer_HotSector_US_USAM.Location = New System.Drawing.Point(0, 0)
        Me.SplitContainer_HotSector_US_USAM.Name = "SplitContainer_HotSector_US_USAM"
        Me.SplitContainer_HotSector_US_USAM.Size = New System.Drawing.Size(537, 532)
        Me.SplitContainer_HotSector_US_USAM.SplitterDistance = 178
        Me.SplitContainer_HotSector_US_USAM.TabIndex = 0
        '
        'TabPage_HotSectorList
        '
        Me.TabPage_HotSectorList.Location = New System.Drawing.Point(4, 24)
        Me.TabPage_HotSectorList.Name = "TabPage_HotSectorList"
        Me.TabPage_HotSectorList.Size = New System.Drawing.Size(810, 532)
        Me.TabPage_HotSectorList.TabIndex = 5
        Me.TabPage_HotSectorList.Text = "HotSectorList"
        Me.TabPage_HotSectorList.UseVisualStyleBackColor = True
        '
        'Ctrl_TopList
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.ChkTopList_US)
        Me.Controls.Add(Me.GrpTopScanSettting)
        Me.Controls.Add(Me.Btn_ChangeParentWindow_TopList)
        Me.Controls.Add(Me.Btn_TopScanSetting)
        Me.Controls.Add(Me.ChkTopList_CA)
        Me.Controls.Add(Me.TabControl_TopList)
        Me.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.Name = "Ctrl_TopList"
        Me.Size = New System.Drawing.Size(821, 590)
        Me.SplitContainer1.Panel1.ResumeLayout(False)
        Me.SplitContainer1.Panel2.ResumeLayout(False)
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer1.ResumeLayout(False)
        Me.SplitContainer2.Panel1.ResumeLayout(False)
        Me.SplitContainer2.Panel2.ResumeLayout(False)
        CType(Me.SplitContainer2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer2.ResumeLayout(False)
        CType(Me.SplitContainer4, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer4.ResumeLayout(False)
        Me.SplitContainer3.Panel1.ResumeLayout(False)
        Me.SplitContainer3.Panel2.ResumeLayout(False)
        CType(Me.SplitContainer3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer3.ResumeLayout(False)
        CType(Me.SplitContainer5, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer5.ResumeLayout(False)
        Me.GrpTopScanSettting.ResumeLayout(False)
        Me.TabControl_TopScanSetting.ResumeLayout(False)
        Me.TabPage_TopListSetting_CA.ResumeLayout(False)
        Me.GrpTopScanSettingUser_CA.ResumeLayout(False)
        Me.GrpTopScanSettingUser_CA.PerformLayout()
        Me.TabPage_TopListSetting_US.ResumeLayout(False)
        Me.GrpTopScanSettingUser_US.ResumeLayout(False)
        Me.GrpTopScanSettingUser_US.PerformLayout()
        Me.TabPage_HotSectorSettings.ResumeLayout(False)
        Me.TabPage_HotSectorSettings.PerformLayout()
        Me.TabControl_TopList.ResumeLayout(False)
        Me.TabPage_TopList.ResumeLayout(False)
        Me.TabPage_TopListAH.ResumeLayout(False)
        Me.SplitContainer_AH_1.Panel1.ResumeLayout(False)
        Me.SplitContainer_AH_1.Panel2.ResumeLayout(False)
        CType(Me.SplitContainer_AH_1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer_AH_1.ResumeLayout(False)
        CType(Me.SplitContainer_AH_2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer_AH_2.ResumeLayout(False)
        Me.TabPage_TopInsider.ResumeLayout(False)
        Me.SplitContainer_Insider_Main.Panel1.ResumeLayout(False)
        Me.SplitContainer_Insider_Main.Panel2.ResumeLayout(False)
        CType(Me.SplitContainer_Insider_Main, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer_Insider_Main.ResumeLayout(False)
        CType(Me.SplitContainer_InsiderCA_BuySell, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer_InsiderCA_BuySell.ResumeLayout(False)
        CType(Me.SplitContainer_InsiderUS_BuySell, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer_InsiderUS_BuySell.ResumeLayout(False)
        Me.TabPage_TopPreMktActive.ResumeLayout(False)
        Me.SplitContainer6.Panel1.ResumeLayout(False)
        CType(Me.SplitContainer6, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer6.ResumeLayout(False)
        CType(Me.SplitContainer7, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer7.ResumeLayout(False)
        Me.TabPage_HotSector_Day.ResumeLayout(False)
        Me.SplitContainer_HotSector_CA_US.Panel2.ResumeLayout(False)
        CType(Me.SplitContainer_HotSector_CA_US, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer_HotSector_CA_US.ResumeLayout(False)
        CType(Me.SplitContainer_HotSector_US_USAM, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer_HotSector_US_USAM.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
