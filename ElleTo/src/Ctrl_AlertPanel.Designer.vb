Partial Class Ctrl_AlertPanel
    Inherits System.Windows.Forms.UserControl

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        components = New ComponentModel.Container()
        Dim DataGridViewCellStyle16 As DataGridViewCellStyle = New DataGridViewCellStyle()
        Dim DataGridViewCellStyle17 As DataGridViewCellStyle = New DataGridViewCellStyle()
        Dim DataGridViewCellStyle18 As DataGridViewCellStyle = New DataGridViewCellStyle()
        Dim DataGridViewCellStyle19 As DataGridViewCellStyle = New DataGridViewCellStyle()
        Dim DataGridViewCellStyle20 As DataGridViewCellStyle = New DataGridViewCellStyle()
        Dim DataGridViewCellStyle21 As DataGridViewCellStyle = New DataGridViewCellStyle()
        Dim DataGridViewCellStyle22 As DataGridViewCellStyle = New DataGridViewCellStyle()
        Dim resources As ComponentModel.ComponentResourceManager = New ComponentModel.ComponentResourceManager(GetType(Ctrl_AlertPanel))
        Me.chkVolumeAlarm = New Windows.Forms.CheckBox()
        Me.BtnNextPick = New Windows.Forms.Button()
        Me.BtnPrePick = New Windows.Forms.Button()
        Me.TabControlAlert = New Windows.Forms.TabControl()
        Me.TabPage_AllAlertMix = New Windows.Forms.TabPage()
        Me.TabPage_MyAlert = New Windows.Forms.TabPage()
        Me.Dgv_MyAlert = New Windows.Forms.DataGridView()
        Me.ColMyAlertID = New Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColSymbol_MyAlert = New Windows.Forms.DataGridViewTextBoxColumn()
        Me.Col_AlertUser_Type = New Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn83 = New Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColHolding_MyAlert = New Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColOrders_MyAlert = New Windows.Forms.DataGridViewTextBoxColumn()
        Me.Col_InsiderVol_MyAlert = New Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColBidAsk_MyAlert = New Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColTriggeredTime = New Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColTriggered_MyAlert = New Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColCondition_MyAlert = New Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColStatus_MyAlert = New Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColModify_MyAlert = New Windows.Forms.DataGridViewButtonColumn()
        Me.ColCancel_MyAlert = New Windows.Forms.DataGridViewButtonColumn()
        Me.ColScript_MyAlert = New Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColSubmitTime_MyAlert = New Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColReason_MyAlert = New Windows.Forms.DataGridViewTextBoxColumn()
        Me.ContextMenu_GridAlerts = New Windows.Forms.ContextMenuStrip(Me.components)
        Me.Menu_ShowInWindows_1 = New Windows.Forms.ToolStripMenuItem()
        Me.Menu_ShowInWindows_2 = New Windows.Forms.ToolStripMenuItem()
        Me.Menu_ShowInWindows_3 = New Windows.Forms.ToolStripMenuItem()
        Me.Menu_ShowInWindows_4 = New Windows.Forms.ToolStripMenuItem()
        Me.Menu_ShowInWindows_5 = New Windows.Forms.ToolStripMenuItem()
        Me.Menu_ShowInWindows_6 = New Windows.Forms.ToolStripMenuItem()
        Me.Menu_ShowInWindows_7 = New Windows.Forms.ToolStripMenuItem()
        Me.Menu_ShowInWindows_8 = New Windows.Forms.ToolStripMenuItem()
        Me.Menu_ShowInWindows_9 = New Windows.Forms.ToolStripMenuItem()
        Me.Menu_ShowInWindows_10 = New Windows.Forms.ToolStripMenuItem()
        Me.Menu_ResetSelectedAlarm = New Windows.Forms.ToolStripMenuItem()
        Me.Menu_ResetAllAlarms = New Windows.Forms.ToolStripMenuItem()
        Me.Group_AlertUserSetting = New Windows.Forms.GroupBox()
        Me.Btn_CloseMyAlertSetting = New Windows.Forms.Button()
        Me.Btn_MyAlert_AddNew = New Windows.Forms.Button()
        Me.Chk_AlertUser_Sound = New Windows.Forms.CheckBox()
        Me.Chk_AlertUser_Email = New Windows.Forms.CheckBox()
        Me.Chk_AlertUser_PopUp = New Windows.Forms.CheckBox()
        Me.Lbl_MyAlertCondition = New Windows.Forms.Label()
        Me.Lbl_MyAlertSymbol = New Windows.Forms.Label()
        Me.RtxtCondition_MyAlert = New Windows.Forms.RichTextBox()
        Me.Txt_Symbol_MyAlert = New Windows.Forms.TextBox()
        Me.Btn_MyAlert_SaveChange = New Windows.Forms.Button()
        Me.Btn_MyAlert_Remove = New Windows.Forms.Button()
        Me.TxtReason_MyAlert = New Windows.Forms.TextBox()
        Me.CmbScriptType_MyAlert = New Windows.Forms.ComboBox()
        Me.Lbl_MyAlertReason = New Windows.Forms.Label()
        Me.Btn_Setting_MyAlert = New Windows.Forms.Button()
        Me.TabPage_PatternAlert_1 = New Windows.Forms.TabPage()
        Me.TabControl_AlertPattern = New Windows.Forms.TabControl()
        Me.TabPage_PatternAlert = New Windows.Forms.TabPage()
        Me.Btn_Setting_PatternAlert = New Windows.Forms.Button()
        Me.Grp_Setting_PatternAlert = New Windows.Forms.GroupBox()
        Me.Chk_D120D = New Windows.Forms.CheckBox()
        Me.Chk_W120D = New Windows.Forms.CheckBox()
        Me.Chk_D120U = New Windows.Forms.CheckBox()
        Me.Chk_W120U = New Windows.Forms.CheckBox()
        Me.Btn_ClosePatternAlertSetting = New Windows.Forms.Button()
        Me.Chk_D200D = New Windows.Forms.CheckBox()
        Me.Chk_W200D = New Windows.Forms.CheckBox()
        Me.Chk_D200U = New Windows.Forms.CheckBox()
        Me.Chk_W200U = New Windows.Forms.CheckBox()
        Me.Chk_D50D = New Windows.Forms.CheckBox()
        Me.Chk_W50U = New Windows.Forms.CheckBox()
        Me.Chk_W50D = New Windows.Forms.CheckBox()
        Me.Chk_D50U = New Windows.Forms.CheckBox()
        Me.Lbl_SymbolListNote = New Windows.Forms.Label()
        Me.Txt_NotShowPatternSymList = New Windows.Forms.TextBox()
        Me.Txt_OnlyShowPatternSymList = New Windows.Forms.TextBox()
        Me.Chk_NotShowPatternAlertInList = New Windows.Forms.CheckBox()
        Me.Chk_OnlyShowPatternAlertInList = New Windows.Forms.CheckBox()
        Me.Label19 = New Windows.Forms.Label()
        Me.Chk_PatternAlert_CA = New Windows.Forms.CheckBox()
        Me.Chk_PatternAlert_US = New Windows.Forms.CheckBox()
        Me.Label20 = New Windows.Forms.Label()
        Me.Txt_PatternAlertPriceMax_CA = New Windows.Forms.TextBox()
        Me.Chk_DD = New Windows.Forms.CheckBox()
        Me.Txt_PatternAlertPriceMin_CA = New Windows.Forms.TextBox()
        Me.Chk_15MinU = New Windows.Forms.CheckBox()
        Me.Chk_15MinD = New Windows.Forms.CheckBox()
        Me.Btn_PatternAlertSetting_Apply = New Windows.Forms.Button()
        Me.Chk_WU = New Windows.Forms.CheckBox()
        Me.Label16 = New Windows.Forms.Label()
        Me.Chk_5MinU = New Windows.Forms.CheckBox()
        Me.Txt_PatternAlertPriceMax_US = New Windows.Forms.TextBox()
        Me.BtnSaveList_Trend = New Windows.Forms.Button()
        Me.Txt_PatternAlertPriceMin_US = New Windows.Forms.TextBox()
        Me.Chk_WD = New Windows.Forms.CheckBox()
        Me.Label15 = New Windows.Forms.Label()
        Me.Chk_5MinD = New Windows.Forms.CheckBox()
        Me.BtnSaveList_AllAlerts = New Windows.Forms.Button()
        Me.Chk_DU = New Windows.Forms.CheckBox()
        Me.TabPage_PatternHSTAlert = New Windows.Forms.TabPage()
        Me.Btn_SearchSymbolAlert = New Windows.Forms.Button()
        Me.Txt_SearchSymbolHistory = New Windows.Forms.TextBox()
        Me.BtnLoadHistoryPatternAlert = New Windows.Forms.Button()
        Me.TabPage_VolAlert = New Windows.Forms.TabPage()
        Me.Btn_Setting_VolAlert = New Windows.Forms.Button()
        Me.Grp_Setting_VolAlert = New Windows.Forms.GroupBox()
        Me.Label1 = New Windows.Forms.Label()
        Me.Txt_NotShowVolAlertSymList = New Windows.Forms.TextBox()
        Me.Txt_OnlyShowVolSymAlertList = New Windows.Forms.TextBox()
        Me.Chk_NotShowVolAlertInList = New Windows.Forms.CheckBox()
        Me.Chk_OnlyShowVolAlertInList = New Windows.Forms.CheckBox()
        Me.Label4 = New Windows.Forms.Label()
        Me.Chk_VolAlert_US = New Windows.Forms.CheckBox()
        Me.Chk_VolAlert_CA = New Windows.Forms.CheckBox()
        Me.Btn_CloseVolAlertSetting = New Windows.Forms.Button()
        Me.Txt_VolAlertPriceMax_CA = New Windows.Forms.TextBox()
        Me.Label7 = New Windows.Forms.Label()
        Me.Txt_VolAlertPriceMin_CA = New Windows.Forms.TextBox()
        Me.Txt_VolAlertPriceMin_US = New Windows.Forms.TextBox()
        Me.Label5 = New Windows.Forms.Label()
        Me.Txt_VolAlertPriceMax_US = New Windows.Forms.TextBox()
        Me.Label6 = New Windows.Forms.Label()
        Me.Btn_Apply_VolAlertSetting = New Windows.Forms.Button()
        Me.BtnChangeParentWindow_AllAlert = New Windows.Forms.Button()
        Me.OpenFileDialog_PatterAlertHistory = New Windows.Forms.OpenFileDialog()
        Me.Timer_LoopShow = New Windows.Forms.Timer(Me.components)
        Me.Btn_LoopShow = New Windows.Forms.Button()
        Me.ToolTip_SeperateButton = New Windows.Forms.ToolTip(Me.components)
        Me.SplitContainer_PanelAlertMain = New Windows.Forms.SplitContainer()
        Me.SplitContainer_MixAlert_Main = New Windows.Forms.SplitContainer()
        Me.SplitContainer_AlertUser_AlertPattern = New Windows.Forms.SplitContainer()
        Me.TabControlAlert.SuspendLayout()
        Me.TabPage_MyAlert.SuspendLayout()
        CType(Me.Dgv_MyAlert, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ContextMenu_GridAlerts.SuspendLayout()
        Me.Group_AlertUserSetting.SuspendLayout()
        Me.TabPage_PatternAlert_1.SuspendLayout()
        Me.TabControl_AlertPattern.SuspendLayout()
        Me.TabPage_PatternAlert.SuspendLayout()
        Me.Grp_Setting_PatternAlert.SuspendLayout()
        Me.TabPage_PatternHSTAlert.SuspendLayout()
        Me.TabPage_VolAlert.SuspendLayout()
        Me.Grp_Setting_VolAlert.SuspendLayout()
        CType(Me.SplitContainer_PanelAlertMain, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer_PanelAlertMain.Panel2.SuspendLayout()
        Me.SplitContainer_PanelAlertMain.SuspendLayout()
        Me.SuspendLayout()
        '
        'chkVolumeAlarm
        '
        Me.chkVolumeAlarm.Anchor = CType((Windows.Forms.AnchorStyles.Top Or Windows.Forms.AnchorStyles.Right), Windows.Forms.AnchorStyles)
        Me.chkVolumeAlarm.AutoSize = True
        Me.chkVolumeAlarm.Font = New Drawing.Font("Microsoft Sans Serif", 7.0!)
        Me.chkVolumeAlarm.Location = New Drawing.Point(587, 5)
        Me.chkVolumeAlarm.Margin = New Windows.Forms.Padding(4, 3, 4, 3)
        Me.chkVolumeAlarm.Name = "chkVolumeAlarm"
        Me.chkVolumeAlarm.Size = New Drawing.Size(57, 17)
        Me.chkVolumeAlarm.TabIndex = 122
        Me.chkVolumeAlarm.Text = "Sound"
        Me.chkVolumeAlarm.UseVisualStyleBackColor = True
        '
        'BtnNextPick
        '
        Me.BtnNextPick.Anchor = CType((Windows.Forms.AnchorStyles.Top Or Windows.Forms.AnchorStyles.Right), Windows.Forms.AnchorStyles)
        Me.BtnNextPick.Location = New Drawing.Point(737, 0)
        Me.BtnNextPick.Margin = New Windows.Forms.Padding(4, 3, 4, 3)
        Me.BtnNextPick.Name = "BtnNextPick"
        Me.BtnNextPick.Size = New Drawing.Size(26, 23)
        Me.BtnNextPick.TabIndex = 123
        Me.BtnNextPick.Text = "v"
        Me.BtnNextPick.UseVisualStyleBackColor = True
        '
        'BtnPrePick
        '
        Me.BtnPrePick.Anchor = CType((Windows.Forms.AnchorStyles.Top Or Windows.Forms.AnchorStyles.Right), Windows.Forms.AnchorStyles)
        Me.BtnPrePick.Location = New Drawing.Point(709, 0)
        Me.BtnPrePick.Margin = New Windows.Forms.Padding(4, 3, 4, 3)
        Me.BtnPrePick.Name = "BtnPrePick"
        Me.BtnPrePick.Size = New Drawing.Size(27, 23)
        Me.BtnPrePick.TabIndex = 124
        Me.BtnPrePick.Text = "^"
        Me.BtnPrePick.UseVisualStyleBackColor = True
        '
        'TabControlAlert
        '
        Me.TabControlAlert.Controls.Add(Me.TabPage_AllAlertMix)
        Me.TabControlAlert.Controls.Add(Me.TabPage_MyAlert)
        Me.TabControlAlert.Controls.Add(Me.TabPage_PatternAlert_1)
        Me.TabControlAlert.Controls.Add(Me.TabPage_VolAlert)
        Me.TabControlAlert.Dock = Windows.Forms.DockStyle.Fill
        Me.TabControlAlert.Location = New Drawing.Point(0, 0)
        Me.TabControlAlert.Margin = New Windows.Forms.Padding(4, 3, 4, 3)
        Me.TabControlAlert.Name = "TabControlAlert"
        Me.TabControlAlert.SelectedIndex = 0
        Me.TabControlAlert.Size = New Drawing.Size(769, 942)
        Me.TabControlAlert.TabIndex = 117
        '
        'TabPage_AllAlertMix
        '
        Me.TabPage_AllAlertMix.Location = New Drawing.Point(4, 24)
        Me.TabPage_AllAlertMix.Margin = New Windows.Forms.Padding(4, 3, 4, 3)
        Me.TabPage_AllAlertMix.Name = "TabPage_AllAlertMix"
        Me.TabPage_AllAlertMix.Size = New Drawing.Size(761, 914)
        Me.TabPage_AllAlertMix.TabIndex = 6
        Me.TabPage_AllAlertMix.Text = "AllAlertMix"
        Me.TabPage_AllAlertMix.UseVisualStyleBackColor = True
        '
        'TabPage_MyAlert
        '
        Me.TabPage_MyAlert.Controls.Add(Me.Dgv_MyAlert)
        Me.TabPage_MyAlert.Controls.Add(Me.Group_AlertUserSetting)
        Me.TabPage_MyAlert.Controls.Add(Me.Btn_Setting_MyAlert)
        Me.TabPage_MyAlert.Location = New Drawing.Point(4, 24)
        Me.TabPage_MyAlert.Margin = New Windows.Forms.Padding(4, 3, 4, 3)
        Me.TabPage_MyAlert.Name = "TabPage_MyAlert"
        Me.TabPage_MyAlert.Padding = New Windows.Forms.Padding(4, 3, 4, 3)
        Me.TabPage_MyAlert.Size = New Drawing.Size(761, 914)
        Me.TabPage_MyAlert.TabIndex = 0
        Me.TabPage_MyAlert.Text = "MyAlert"
        Me.TabPage_MyAlert.UseVisualStyleBackColor = True
        '
        'Dgv_MyAlert
        '
        Me.Dgv_MyAlert.AllowUserToAddRows = False
        Me.Dgv_MyAlert.AllowUserToDeleteRows = False
        Me.Dgv_MyAlert.AllowUserToResizeRows = False
        Me.Dgv_MyAlert.Anchor = CType((((Windows.Forms.AnchorStyles.Top Or Windows.Forms.AnchorStyles.Bottom) _
            Or Windows.Forms.AnchorStyles.Left) _
            Or Windows.Forms.AnchorStyles.Right), Windows.Forms.AnchorStyles)
        Me.Dgv_MyAlert.BackgroundColor = Drawing.SystemColors.ActiveCaptionText
        Me.Dgv_MyAlert.ColumnHeadersHeightSizeMode = Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.Dgv_MyAlert.Columns.AddRange(New Windows.Forms.DataGridViewColumn() {Me.ColMyAlertID, Me.ColSymbol_MyAlert, Me.Col_AlertUser_Type, Me.DataGridViewTextBoxColumn83, Me.ColHolding_MyAlert, Me.ColOrders_MyAlert, Me.Col_InsiderVol_MyAlert, Me.ColBidAsk_MyAlert, Me.ColTriggeredTime, Me.ColTriggered_MyAlert, Me.ColCondition_MyAlert, Me.ColStatus_MyAlert, Me.ColModify_MyAlert, Me.ColCancel_MyAlert, Me.ColScript_MyAlert, Me.ColSubmitTime_MyAlert, Me.ColReason_MyAlert})
        Me.Dgv_MyAlert.ContextMenuStrip = Me.ContextMenu_GridAlerts
        DataGridViewCellStyle16.Alignment = Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle16.BackColor = Drawing.SystemColors.Window
        DataGridViewCellStyle16.Font = New Drawing.Font("Segoe UI", 9.0!)
        DataGridViewCellStyle16.ForeColor = Drawing.SystemColors.ControlText
        DataGridViewCellStyle16.SelectionBackColor = Drawing.SystemColors.Highlight
        DataGridViewCellStyle16.SelectionForeColor = Drawing.SystemColors.HighlightText
        DataGridViewCellStyle16.WrapMode = Windows.Forms.DataGridViewTriState.[False]
        Me.Dgv_MyAlert.DefaultCellStyle = DataGridViewCellStyle16
        Me.Dgv_MyAlert.GridColor = Drawing.Color.FromArgb(CType(CType(49, Byte), Integer), CType(CType(49, Byte), Integer), CType(CType(49, Byte), Integer))
        Me.Dgv_MyAlert.Location = New Drawing.Point(0, 202)
        Me.Dgv_MyAlert.Margin = New Windows.Forms.Padding(4, 3, 4, 3)
        Me.Dgv_MyAlert.MultiSelect = False
        Me.Dgv_MyAlert.Name = "Dgv_MyAlert"
        Me.Dgv_MyAlert.RowHeadersVisible = False
        Me.Dgv_MyAlert.RowHeadersWidth = 62
        DataGridViewCellStyle17.BackColor = Drawing.Color.Black
        DataGridViewCellStyle17.Font = New Drawing.Font("Microsoft Sans Serif", 8.25!, Drawing.FontStyle.Bold)
        DataGridViewCellStyle17.ForeColor = Drawing.Color.White
        DataGridViewCellStyle17.SelectionBackColor = Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Dgv_MyAlert.RowsDefaultCellStyle = DataGridViewCellStyle17
        Me.Dgv_MyAlert.SelectionMode = Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.Dgv_MyAlert.Size = New Drawing.Size(755, 668)
        Me.Dgv_MyAlert.TabIndex = 16
        Me.Dgv_MyAlert.Tag = "Dgv_Alert_User"
        '
        'ColMyAlertID
        '
        Me.ColMyAlertID.Frozen = True
        Me.ColMyAlertID.HeaderText = "AlertID"
        Me.ColMyAlertID.MinimumWidth = 10
        Me.ColMyAlertID.Name = "ColMyAlertID"
        Me.ColMyAlertID.Visible = False
        Me.ColMyAlertID.Width = 10
        '
        'ColSymbol_MyAlert
        '
        DataGridViewCellStyle18.Alignment = Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.ColSymbol_MyAlert.DefaultCellStyle = DataGridViewCellStyle18
        Me.ColSymbol_MyAlert.Frozen = True
        Me.ColSymbol_MyAlert.HeaderText = "Symbol"
        Me.ColSymbol_MyAlert.MinimumWidth = 70
        Me.ColSymbol_MyAlert.Name = "ColSymbol_MyAlert"
        Me.ColSymbol_MyAlert.Width = 70
        '
        'Col_AlertUser_Type
        '
        Me.Col_AlertUser_Type.Frozen = True
        Me.Col_AlertUser_Type.HeaderText = "Type"
        Me.Col_AlertUser_Type.MinimumWidth = 35
        Me.Col_AlertUser_Type.Name = "Col_AlertUser_Type"
        Me.Col_AlertUser_Type.Visible = False
        Me.Col_AlertUser_Type.Width = 35
        '
        'DataGridViewTextBoxColumn83
        '
        Me.DataGridViewTextBoxColumn83.HeaderText = "News"
        Me.DataGridViewTextBoxColumn83.MinimumWidth = 8
        Me.DataGridViewTextBoxColumn83.Name = "DataGridViewTextBoxColumn83"
        Me.DataGridViewTextBoxColumn83.Width = 59
        '
        'ColHolding_MyAlert
        '
        Me.ColHolding_MyAlert.HeaderText = "H"
        Me.ColHolding_MyAlert.MinimumWidth = 10
        Me.ColHolding_MyAlert.Name = "ColHolding_MyAlert"
        Me.ColHolding_MyAlert.Width = 10
        '
        'ColOrders_MyAlert
        '
        Me.ColOrders_MyAlert.HeaderText = "O"
        Me.ColOrders_MyAlert.MinimumWidth = 10
        Me.ColOrders_MyAlert.Name = "ColOrders_MyAlert"
        Me.ColOrders_MyAlert.Width = 10
        '
        'Col_InsiderVol_MyAlert
        '
        Me.Col_InsiderVol_MyAlert.HeaderText = "I"
        Me.Col_InsiderVol_MyAlert.MinimumWidth = 20
        Me.Col_InsiderVol_MyAlert.Name = "Col_InsiderVol_MyAlert"
        Me.Col_InsiderVol_MyAlert.Resizable = Windows.Forms.DataGridViewTriState.[False]
        Me.Col_InsiderVol_MyAlert.Width = 20
        '
        'ColBidAsk_MyAlert
        '
        DataGridViewCellStyle19.Alignment = Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.ColBidAsk_MyAlert.DefaultCellStyle = DataGridViewCellStyle19
        Me.ColBidAsk_MyAlert.HeaderText = "LastPrice"
        Me.ColBidAsk_MyAlert.MinimumWidth = 8
        Me.ColBidAsk_MyAlert.Name = "ColBidAsk_MyAlert"
        Me.ColBidAsk_MyAlert.Width = 76
        '
        'ColTriggeredTime
        '
        Me.ColTriggeredTime.HeaderText = "TrigdTime"
        Me.ColTriggeredTime.MinimumWidth = 8
        Me.ColTriggeredTime.Name = "ColTriggeredTime"
        Me.ColTriggeredTime.Width = 79
        '
        'ColTriggered_MyAlert
        '
        Me.ColTriggered_MyAlert.HeaderText = "Triggered"
        Me.ColTriggered_MyAlert.MinimumWidth = 8
        Me.ColTriggered_MyAlert.Name = "ColTriggered_MyAlert"
        Me.ColTriggered_MyAlert.Width = 77
        '
        'ColCondition_MyAlert
        '
        Me.ColCondition_MyAlert.HeaderText = "AlertCondition"
        Me.ColCondition_MyAlert.MinimumWidth = 8
        Me.ColCondition_MyAlert.Name = "ColCondition_MyAlert"
        Me.ColCondition_MyAlert.Width = 97
        '
        'ColStatus_MyAlert
        '
        DataGridViewCellStyle20.Alignment = Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.ColStatus_MyAlert.DefaultCellStyle = DataGridViewCellStyle20
        Me.ColStatus_MyAlert.HeaderText = "Status"
        Me.ColStatus_MyAlert.MinimumWidth = 8
        Me.ColStatus_MyAlert.Name = "ColStatus_MyAlert"
        Me.ColStatus_MyAlert.Width = 62
        '
        'ColModify_MyAlert
        '
        DataGridViewCellStyle21.Alignment = Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.ColModify_MyAlert.DefaultCellStyle = DataGridViewCellStyle21
        Me.ColModify_MyAlert.HeaderText = "M"
        Me.ColModify_MyAlert.MinimumWidth = 8
        Me.ColModify_MyAlert.Name = "ColModify_MyAlert"
        Me.ColModify_MyAlert.Resizable = Windows.Forms.DataGridViewTriState.[True]
        Me.ColModify_MyAlert.SortMode = Windows.Forms.DataGridViewColumnSortMode.Automatic
        Me.ColModify_MyAlert.Visible = False
        Me.ColModify_MyAlert.Width = 25
        '
        'ColCancel_MyAlert
        '
        Me.ColCancel_MyAlert.HeaderText = "C"
        Me.ColCancel_MyAlert.MinimumWidth = 8
        Me.ColCancel_MyAlert.Name = "ColCancel_MyAlert"
        Me.ColCancel_MyAlert.Visible = False
        Me.ColCancel_MyAlert.Width = 25
        '
        'ColScript_MyAlert
        '
        Me.ColScript_MyAlert.HeaderText = "Script"
        Me.ColScript_MyAlert.MinimumWidth = 8
        Me.ColScript_MyAlert.Name = "ColScript_MyAlert"
        Me.ColScript_MyAlert.Width = 59
        '
        'ColSubmitTime_MyAlert
        '
        DataGridViewCellStyle22.Alignment = Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.ColSubmitTime_MyAlert.DefaultCellStyle = DataGridViewCellStyle22
        Me.ColSubmitTime_MyAlert.HeaderText = "SubmitTime"
        Me.ColSubmitTime_MyAlert.MinimumWidth = 8
        Me.ColSubmitTime_MyAlert.Name = "ColSubmitTime_MyAlert"
        Me.ColSubmitTime_MyAlert.Width = 87
        '
        'ColReason_MyAlert
        '
        Me.ColReason_MyAlert.AutoSizeMode = Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.ColReason_MyAlert.HeaderText = "Reason"
        Me.ColReason_MyAlert.MinimumWidth = 8
        Me.ColReason_MyAlert.Name = "ColReason_MyAlert"
        '
        'ContextMenu_GridAlerts
        '
        Me.ContextMenu_GridAlerts.ImageScalingSize = New Drawing.Size(32, 32)
        Me.ContextMenu_GridAlerts.Items.AddRange(New Windows.Forms.ToolStripItem() {Me.Menu_ShowInWindows_1, Me.Menu_ShowInWindows_2, Me.Menu_ShowInWindows_3, Me.Menu_ShowInWindows_4, Me.Menu_ShowInWindows_5, Me.Menu_ShowInWindows_6, Me.Menu_ShowInWindows_7, Me.Menu_ShowInWindows_8, Me.Menu_ShowInWindows_9, Me.Menu_ShowInWindows_10, Me.Menu_ResetSelectedAlarm, Me.Menu_ResetAllAlarms})
        Me.ContextMenu_GridAlerts.Name = "ContextMenu_WatchList"
        Me.ContextMenu_GridAlerts.Size = New Drawing.Size(179, 268)
        '
        'Menu_ShowInWindows_1
        '
        Me.Menu_ShowInWindows_1.Name = "Menu_ShowInWindows_1"
        Me.Menu_ShowInWindows_1.Size = New Drawing.Size(178, 22)
        Me.Menu_ShowInWindows_1.Text = "Window_1"
        '
        'Menu_ShowInWindows_2
        '
        Me.Menu_ShowInWindows_2.Name = "Menu_ShowInWindows_2"
        Me.Menu_ShowInWindows_2.Size = New Drawing.Size(178, 22)
        Me.Menu_ShowInWindows_2.Text = "Window_2"
        '
        'Menu_ShowInWindows_3
        '
        Me.Menu_ShowInWindows_3.Name = "Menu_ShowInWindows_3"
        Me.Menu_ShowInWindows_3.Size = New Drawing.Size(178, 22)
        Me.Menu_ShowInWindows_3.Text = "Window_3"
        '
        'Menu_ShowInWindows_4
        '
        Me.Menu_ShowInWindows_4.Name = "Menu_ShowInWindows_4"
        Me.Menu_ShowInWindows_4.Size = New Drawing.Size(178, 22)
        Me.Menu_ShowInWindows_4.Text = "Window_4"
        '
        'Menu_ShowInWindows_5
        '
        Me.Menu_ShowInWindows_5.Name = "Menu_ShowInWindows_5"
        Me.Menu_ShowInWindows_5.Size = New Drawing.Size(178, 22)
        Me.Menu_ShowInWindows_5.Text = "Window_5"
        '
        'Menu_ShowInWindows_6
        '
        Me.Menu_ShowInWindows_6.Name = "Menu_ShowInWindows_6"
        Me.Menu_ShowInWindows_6.Size = New Drawing.Size(178, 22)
        Me.Menu_ShowInWindows_6.Text = "Window_6"
        '
        'Menu_ShowInWindows_7
        '
        Me.Menu_ShowInWindows_7.Name = "Menu_ShowInWindows_7"
        Me.Menu_ShowInWindows_7.Size = New Drawing.Size(178, 22)
        Me.Menu_ShowInWindows_7.Text = "Window_7"
        '
        'Menu_ShowInWindows_8
        '
        Me.Menu_ShowInWindows_8.Name = "Menu_ShowInWindows_8"
        Me.Menu_ShowInWindows_8.Size = New Drawing.Size(178, 22)
        Me.Menu_ShowInWindows_8.Text = "Window_8"
        '
        'Menu_ShowInWindows_9
        '
        Me.Menu_ShowInWindows_9.Name = "Menu_ShowInWindows_9"
        Me.Menu_ShowInWindows_9.Size = New Drawing.Size(178, 22)
        Me.Menu_ShowInWindows_9.Text = "Window_9"
        '
        'Menu_ShowInWindows_10
        '
        Me.Menu_ShowInWindows_10.Name = "Menu_ShowInWindows_10"
        Me.Menu_ShowInWindows_10.Size = New Drawing.Size(178, 22)
        Me.Menu_ShowInWindows_10.Text = "Window_10"
        '
        'Menu_ResetSelectedAlarm
        '
        Me.Menu_ResetSelectedAlarm.Name = "Menu_ResetSelectedAlarm"
        Me.Menu_ResetSelectedAlarm.Size = New Drawing.Size(178, 22)
        Me.Menu_ResetSelectedAlarm.Text = "ResetSelectedAlarm"
        '
        'Menu_ResetAllAlarms
        '
        Me.Menu_ResetAllAlarms.Name = "Menu_ResetAllAlarms"
        Me.Menu_ResetAllAlarms.Size = New Drawing.Size(178, 22)
        Me.Menu_ResetAllAlarms.Text = "ResetAllAlarms"
        '
        'Group_AlertUserSetting
        '
        Me.Group_AlertUserSetting.Controls.Add(Me.Btn_CloseMyAlertSetting)
        Me.Group_AlertUserSetting.Controls.Add(Me.Btn_MyAlert_AddNew)
        Me.Group_AlertUserSetting.Controls.Add(Me.Chk_AlertUser_Sound)
        Me.Group_AlertUserSetting.Controls.Add(Me.Chk_AlertUser_Email)
        Me.Group_AlertUserSetting.Controls.Add(Me.Chk_AlertUser_PopUp)
        Me.Group_AlertUserSetting.Controls.Add(Me.Lbl_MyAlertCondition)
        Me.Group_AlertUserSetting.Controls.Add(Me.Lbl_MyAlertSymbol)
        Me.Group_AlertUserSetting.Controls.Add(Me.RtxtCondition_MyAlert)
        Me.Group_AlertUserSetting.Controls.Add(Me.Txt_Symbol_MyAlert)
        Me.Group_AlertUserSetting.Controls.Add(Me.Btn_MyAlert_SaveChange)
        Me.Group_AlertUserSetting.Controls.Add(Me.Btn_MyAlert_Remove)
        Me.Group_AlertUserSetting.Controls.Add(Me.TxtReason_MyAlert)
        Me.Group_AlertUserSetting.Controls.Add(Me.CmbScriptType_MyAlert)
        Me.Group_AlertUserSetting.Controls.Add(Me.Lbl_MyAlertReason)
        Me.Group_AlertUserSetting.Location = New Drawing.Point(17, 17)
        Me.Group_AlertUserSetting.Margin = New Windows.Forms.Padding(4, 3, 4, 3)
        Me.Group_AlertUserSetting.Name = "Group_AlertUserSetting"
        Me.Group_AlertUserSetting.Padding = New Windows.Forms.Padding(4, 3, 4, 3)
        Me.Group_AlertUserSetting.Size = New Drawing.Size(484, 162)
        Me.Group_AlertUserSetting.TabIndex = 17
        Me.Group_AlertUserSetting.TabStop = False
        Me.Group_AlertUserSetting.Text = "MyAlertSetting"
        Me.Group_AlertUserSetting.Visible = False
        '
        'Btn_CloseMyAlertSetting
        '
        Me.Btn_CloseMyAlertSetting.BackColor = Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.Btn_CloseMyAlertSetting.Location = New Drawing.Point(455, 17)
        Me.Btn_CloseMyAlertSetting.Name = "Btn_CloseMyAlertSetting"
        Me.Btn_CloseMyAlertSetting.Size = New Drawing.Size(22, 20)
        Me.Btn_CloseMyAlertSetting.TabIndex = 136
        Me.Btn_CloseMyAlertSetting.Text = "X"
        Me.Btn_CloseMyAlertSetting.UseVisualStyleBackColor = False
        '
        'Btn_MyAlert_AddNew
        '
        Me.Btn_MyAlert_AddNew.Location = New Drawing.Point(64, 129)
        Me.Btn_MyAlert_AddNew.Margin = New Windows.Forms.Padding(4, 3, 4, 3)
        Me.Btn_MyAlert_AddNew.Name = "Btn_MyAlert_AddNew"
        Me.Btn_MyAlert_AddNew.Size = New Drawing.Size(90, 25)
        Me.Btn_MyAlert_AddNew.TabIndex = 72
        Me.Btn_MyAlert_AddNew.Text = "Add As New"
        Me.Btn_MyAlert_AddNew.UseVisualStyleBackColor = True
        '
        'Chk_AlertUser_Sound
        '
        Me.Chk_AlertUser_Sound.AutoSize = True
        Me.Chk_AlertUser_Sound.Checked = True
        Me.Chk_AlertUser_Sound.CheckState = Windows.Forms.CheckState.Checked
        Me.Chk_AlertUser_Sound.Font = New Drawing.Font("Microsoft Sans Serif", 7.0!)
        Me.Chk_AlertUser_Sound.Location = New Drawing.Point(143, 57)
        Me.Chk_AlertUser_Sound.Margin = New Windows.Forms.Padding(4, 3, 4, 3)
        Me.Chk_AlertUser_Sound.Name = "Chk_AlertUser_Sound"
        Me.Chk_AlertUser_Sound.Size = New Drawing.Size(57, 17)
        Me.Chk_AlertUser_Sound.TabIndex = 123
        Me.Chk_AlertUser_Sound.Text = "Sound"
        Me.Chk_AlertUser_Sound.UseVisualStyleBackColor = True
        '
        'Chk_AlertUser_Email
        '
        Me.Chk_AlertUser_Email.AutoSize = True
        Me.Chk_AlertUser_Email.Location = New Drawing.Point(143, 75)
        Me.Chk_AlertUser_Email.Name = "Chk_AlertUser_Email"
        Me.Chk_AlertUser_Email.Size = New Drawing.Size(55, 19)
        Me.Chk_AlertUser_Email.TabIndex = 83
        Me.Chk_AlertUser_Email.Text = "Email"
        Me.Chk_AlertUser_Email.UseVisualStyleBackColor = True
        '
        'Chk_AlertUser_PopUp
        '
        Me.Chk_AlertUser_PopUp.AutoSize = True
        Me.Chk_AlertUser_PopUp.Checked = True
        Me.Chk_AlertUser_PopUp.CheckState = Windows.Forms.CheckState.Checked
        Me.Chk_AlertUser_PopUp.Location = New Drawing.Point(143, 34)
        Me.Chk_AlertUser_PopUp.Name = "Chk_AlertUser_PopUp"
        Me.Chk_AlertUser_PopUp.Size = New Drawing.Size(62, 19)
        Me.Chk_AlertUser_PopUp.TabIndex = 82
        Me.Chk_AlertUser_PopUp.Text = "PopUp"
        Me.Chk_AlertUser_PopUp.UseVisualStyleBackColor = True
        '
        'Lbl_MyAlertCondition
        '
        Me.Lbl_MyAlertCondition.AutoSize = True
        Me.Lbl_MyAlertCondition.Location = New Drawing.Point(154, 17)
        Me.Lbl_MyAlertCondition.Margin = New Windows.Forms.Padding(4, 0, 4, 0)
        Me.Lbl_MyAlertCondition.Name = "Lbl_MyAlertCondition"
        Me.Lbl_MyAlertCondition.Size = New Drawing.Size(63, 15)
        Me.Lbl_MyAlertCondition.TabIndex = 81
        Me.Lbl_MyAlertCondition.Text = "Condition:"
        '
        'Lbl_MyAlertSymbol
        '
        Me.Lbl_MyAlertSymbol.AutoSize = True
        Me.Lbl_MyAlertSymbol.Location = New Drawing.Point(0, 16)
        Me.Lbl_MyAlertSymbol.Margin = New Windows.Forms.Padding(4, 0, 4, 0)
        Me.Lbl_MyAlertSymbol.Name = "Lbl_MyAlertSymbol"
        Me.Lbl_MyAlertSymbol.Size = New Drawing.Size(50, 15)
        Me.Lbl_MyAlertSymbol.TabIndex = 80
        Me.Lbl_MyAlertSymbol.Text = "Symbol:"
        '
        'RtxtCondition_MyAlert
        '
        Me.RtxtCondition_MyAlert.Location = New Drawing.Point(225, 14)
        Me.RtxtCondition_MyAlert.Margin = New Windows.Forms.Padding(4, 3, 4, 3)
        Me.RtxtCondition_MyAlert.Name = "RtxtCondition_MyAlert"
        Me.RtxtCondition_MyAlert.Size = New Drawing.Size(223, 80)
        Me.RtxtCondition_MyAlert.TabIndex = 79
        Me.RtxtCondition_MyAlert.Text = ""
        '
        'Txt_Symbol_MyAlert
        '
        Me.Txt_Symbol_MyAlert.AllowDrop = True
        Me.Txt_Symbol_MyAlert.CharacterCasing = Windows.Forms.CharacterCasing.Upper
        Me.Txt_Symbol_MyAlert.Location = New Drawing.Point(55, 16)
        Me.Txt_Symbol_MyAlert.Margin = New Windows.Forms.Padding(4, 3, 4, 3)
        Me.Txt_Symbol_MyAlert.Name = "Txt_Symbol_MyAlert"
        Me.Txt_Symbol_MyAlert.Size = New Drawing.Size(76, 23)
        Me.Txt_Symbol_MyAlert.TabIndex = 73
        '
        'Btn_MyAlert_SaveChange
        '
        Me.Btn_MyAlert_SaveChange.Location = New Drawing.Point(162, 129)
        Me.Btn_MyAlert_SaveChange.Margin = New Windows.Forms.Padding(4, 3, 4, 3)
        Me.Btn_MyAlert_SaveChange.Name = "Btn_MyAlert_SaveChange"
        Me.Btn_MyAlert_SaveChange.Size = New Drawing.Size(90, 25)
        Me.Btn_MyAlert_SaveChange.TabIndex = 77
        Me.Btn_MyAlert_SaveChange.Text = "SaveChange"
        Me.Btn_MyAlert_SaveChange.UseVisualStyleBackColor = True
        '
        'Btn_MyAlert_Remove
        '
        Me.Btn_MyAlert_Remove.Location = New Drawing.Point(260, 129)
        Me.Btn_MyAlert_Remove.Margin = New Windows.Forms.Padding(4, 3, 4, 3)
        Me.Btn_MyAlert_Remove.Name = "Btn_MyAlert_Remove"
        Me.Btn_MyAlert_Remove.Size = New Drawing.Size(90, 25)
        Me.Btn_MyAlert_Remove.TabIndex = 78
        Me.Btn_MyAlert_Remove.Text = "Remove"
        Me.Btn_MyAlert_Remove.UseVisualStyleBackColor = True
        '
        'TxtReason_MyAlert
        '
        Me.TxtReason_MyAlert.Location = New Drawing.Point(55, 100)
        Me.TxtReason_MyAlert.Margin = New Windows.Forms.Padding(4, 3, 4, 3)
        Me.TxtReason_MyAlert.Name = "TxtReason_MyAlert"
        Me.TxtReason_MyAlert.Size = New Drawing.Size(393, 23)
        Me.TxtReason_MyAlert.TabIndex = 74
        '
        'CmbScriptType_MyAlert
        '
        Me.CmbScriptType_MyAlert.FormattingEnabled = True
        Me.CmbScriptType_MyAlert.Items.AddRange(New Object() {"VBScript", "JavaScript"})
        Me.CmbScriptType_MyAlert.Location = New Drawing.Point(55, 45)
        Me.CmbScriptType_MyAlert.Margin = New Windows.Forms.Padding(4, 3, 4, 3)
        Me.CmbScriptType_MyAlert.Name = "CmbScriptType_MyAlert"
        Me.CmbScriptType_MyAlert.Size = New Drawing.Size(76, 23)
        Me.CmbScriptType_MyAlert.TabIndex = 75
        Me.CmbScriptType_MyAlert.Text = "VBScript"
        '
        'Lbl_MyAlertReason
        '
        Me.Lbl_MyAlertReason.AutoSize = True
        Me.Lbl_MyAlertReason.Location = New Drawing.Point(2, 103)
        Me.Lbl_MyAlertReason.Margin = New Windows.Forms.Padding(4, 0, 4, 0)
        Me.Lbl_MyAlertReason.Name = "Lbl_MyAlertReason"
        Me.Lbl_MyAlertReason.Size = New Drawing.Size(48, 15)
        Me.Lbl_MyAlertReason.TabIndex = 76
        Me.Lbl_MyAlertReason.Text = "Reason:"
        '
        'Btn_Setting_MyAlert
        '
        Me.Btn_Setting_MyAlert.Anchor = CType((Windows.Forms.AnchorStyles.Top Or Windows.Forms.AnchorStyles.Right), Windows.Forms.AnchorStyles)
        Me.Btn_Setting_MyAlert.BackgroundImage = CType(resources.GetObject("Btn_Setting_MyAlert.BackgroundImage"), Drawing.Image)
        Me.Btn_Setting_MyAlert.BackgroundImageLayout = Windows.Forms.ImageLayout.Zoom
        Me.Btn_Setting_MyAlert.Location = New Drawing.Point(718, 6)
        Me.Btn_Setting_MyAlert.Margin = New Windows.Forms.Padding(4, 3, 4, 3)
        Me.Btn_Setting_MyAlert.Name = "Btn_Setting_MyAlert"
        Me.Btn_Setting_MyAlert.Size = New Drawing.Size(31, 25)
        Me.Btn_Setting_MyAlert.TabIndex = 82
        Me.Btn_Setting_MyAlert.UseVisualStyleBackColor = True
        '
        'TabPage_PatternAlert_1
        '
        Me.TabPage_PatternAlert_1.Controls.Add(Me.TabControl_AlertPattern)
        Me.TabPage_PatternAlert_1.Location = New Drawing.Point(4, 24)
        Me.TabPage_PatternAlert_1.Name = "TabPage_PatternAlert_1"
        Me.TabPage_PatternAlert_1.Padding = New Windows.Forms.Padding(3)
        Me.TabPage_PatternAlert_1.Size = New Drawing.Size(761, 914)
        Me.TabPage_PatternAlert_1.TabIndex = 7
        Me.TabPage_PatternAlert_1.Text = "PatternAlert"
        Me.TabPage_PatternAlert_1.UseVisualStyleBackColor = True
        '
        'TabControl_AlertPattern
        '
        Me.TabControl_AlertPattern.Controls.Add(Me.TabPage_PatternAlert)
        Me.TabControl_AlertPattern.Controls.Add(Me.TabPage_PatternHSTAlert)
        Me.TabControl_AlertPattern.Dock = Windows.Forms.DockStyle.Fill
        Me.TabControl_AlertPattern.Location = New Drawing.Point(3, 3)
        Me.TabControl_AlertPattern.Margin = New Windows.Forms.Padding(4, 3, 4, 3)
        Me.TabControl_AlertPattern.Name = "TabControl_AlertPattern"
        Me.TabControl_AlertPattern.SelectedIndex = 0
        Me.TabControl_AlertPattern.Size = New Drawing.Size(755, 908)
        Me.TabControl_AlertPattern.TabIndex = 4
        '
        'TabPage_PatternAlert
        '
        Me.TabPage_PatternAlert.Controls.Add(Me.Btn_Setting_PatternAlert)
        Me.TabPage_PatternAlert.Controls.Add(Me.Grp_Setting_PatternAlert)
        Me.TabPage_PatternAlert.Location = New Drawing.Point(4, 24)
        Me.TabPage_PatternAlert.Margin = New Windows.Forms.Padding(4, 3, 4, 3)
        Me.TabPage_PatternAlert.Name = "TabPage_PatternAlert"
        Me.TabPage_PatternAlert.Padding = New Windows.Forms.Padding(4, 3, 4, 3)
        Me.TabPage_PatternAlert.Size = New Drawing.Size(747, 880)
        Me.TabPage_PatternAlert.TabIndex = 0
        Me.TabPage_PatternAlert.Text = "PatternAlert"
        Me.TabPage_PatternAlert.UseVisualStyleBackColor = True
        '
        'Btn_Setting_PatternAlert
        '
        Me.Btn_Setting_PatternAlert.Anchor = CType((Windows.Forms.AnchorStyles.Top Or Windows.Forms.AnchorStyles.Right), Windows.Forms.AnchorStyles)
        Me.Btn_Setting_PatternAlert.BackgroundImage = CType(resources.GetObject("Btn_Setting_PatternAlert.BackgroundImage"), Drawing.Image)
        Me.Btn_Setting_PatternAlert.BackgroundImageLayout = Windows.Forms.ImageLayout.Zoom
        Me.Btn_Setting_PatternAlert.Location = New Drawing.Point(712, 3)
        Me.Btn_Setting_PatternAlert.Margin = New Windows.Forms.Padding(4, 3, 4, 3)
        Me.Btn_Setting_PatternAlert.Name = "Btn_Setting_PatternAlert"
        Me.Btn_Setting_PatternAlert.Size = New Drawing.Size(31, 24)
        Me.Btn_Setting_PatternAlert.TabIndex = 138
        Me.Btn_Setting_PatternAlert.UseVisualStyleBackColor = True
        '
        'Grp_Setting_PatternAlert
        '
        Me.Grp_Setting_PatternAlert.BackColor = Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Grp_Setting_PatternAlert.Controls.Add(Me.Chk_D120D)
        Me.Grp_Setting_PatternAlert.Controls.Add(Me.Chk_W120D)
        Me.Grp_Setting_PatternAlert.Controls.Add(Me.Chk_D120U)
        Me.Grp_Setting_PatternAlert.Controls.Add(Me.Chk_W120U)
        Me.Grp_Setting_PatternAlert.Controls.Add(Me.Btn_ClosePatternAlertSetting)
        Me.Grp_Setting_PatternAlert.Controls.Add(Me.Chk_D200D)
        Me.Grp_Setting_PatternAlert.Controls.Add(Me.Chk_W200D)
        Me.Grp_Setting_PatternAlert.Controls.Add(Me.Chk_D200U)
        Me.Grp_Setting_PatternAlert.Controls.Add(Me.Chk_W200U)
        Me.Grp_Setting_PatternAlert.Controls.Add(Me.Chk_D50D)
        Me.Grp_Setting_PatternAlert.Controls.Add(Me.Chk_W50U)
        Me.Grp_Setting_PatternAlert.Controls.Add(Me.Chk_W50D)
        Me.Grp_Setting_PatternAlert.Controls.Add(Me.Chk_D50U)
        Me.Grp_Setting_PatternAlert.Controls.Add(Me.Lbl_SymbolListNote)
        Me.Grp_Setting_PatternAlert.Controls.Add(Me.Txt_NotShowPatternSymList)
        Me.Grp_Setting_PatternAlert.Controls.Add(Me.Txt_OnlyShowPatternSymList)
        Me.Grp_Setting_PatternAlert.Controls.Add(Me.Chk_NotShowPatternAlertInList)
        Me.Grp_Setting_PatternAlert.Controls.Add(Me.Chk_OnlyShowPatternAlertInList)
        Me.Grp_Setting_PatternAlert.Controls.Add(Me.Label19)
        Me.Grp_Setting_PatternAlert.Controls.Add(Me.Chk_PatternAlert_CA)
        Me.Grp_Setting_PatternAlert.Controls.Add(Me.Chk_PatternAlert_US)
        Me.Grp_Setting_PatternAlert.Controls.Add(Me.Label20)
        Me.Grp_Setting_PatternAlert.Controls.Add(Me.Txt_PatternAlertPriceMax_CA)
        Me.Grp_Setting_PatternAlert.Controls.Add(Me.Chk_DD)
        Me.Grp_Setting_PatternAlert.Controls.Add(Me.Txt_PatternAlertPriceMin_CA)
        Me.Grp_Setting_PatternAlert.Controls.Add(Me.Chk_15MinU)
        Me.Grp_Setting_PatternAlert.Controls.Add(Me.Chk_15MinD)
        Me.Grp_Setting_PatternAlert.Controls.Add(Me.Btn_PatternAlertSetting_Apply)
        Me.Grp_Setting_PatternAlert.Controls.Add(Me.Chk_WU)
        Me.Grp_Setting_PatternAlert.Controls.Add(Me.Label16)
        Me.Grp_Setting_PatternAlert.Controls.Add(Me.Chk_5MinU)
        Me.Grp_Setting_PatternAlert.Controls.Add(Me.Txt_PatternAlertPriceMax_US)
        Me.Grp_Setting_PatternAlert.Controls.Add(Me.BtnSaveList_Trend)
        Me.Grp_Setting_PatternAlert.Controls.Add(Me.Txt_PatternAlertPriceMin_US)
        Me.Grp_Setting_PatternAlert.Controls.Add(Me.Chk_WD)
        Me.Grp_Setting_PatternAlert.Controls.Add(Me.Label15)
        Me.Grp_Setting_PatternAlert.Controls.Add(Me.Chk_5MinD)
        Me.Grp_Setting_PatternAlert.Controls.Add(Me.BtnSaveList_AllAlerts)
        Me.Grp_Setting_PatternAlert.Controls.Add(Me.Chk_DU)
        Me.Grp_Setting_PatternAlert.Location = New Drawing.Point(15, 15)
        Me.Grp_Setting_PatternAlert.Name = "Grp_Setting_PatternAlert"
        Me.Grp_Setting_PatternAlert.Size = New Drawing.Size(596, 402)
        Me.Grp_Setting_PatternAlert.TabIndex = 137
        Me.Grp_Setting_PatternAlert.TabStop = False
        Me.Grp_Setting_PatternAlert.Text = "PatternAlertSetting"
        Me.Grp_Setting_PatternAlert.Visible = False
        '
        'Chk_D120D
        '
        Me.Chk_D120D.AutoSize = True
        Me.Chk_D120D.Location = New Drawing.Point(434, 84)
        Me.Chk_D120D.Margin = New Windows.Forms.Padding(4, 3, 4, 3)
        Me.Chk_D120D.Name = "Chk_D120D"
        Me.Chk_D120D.Size = New Drawing.Size(60, 19)
        Me.Chk_D120D.TabIndex = 154
        Me.Chk_D120D.Text = "D120D"
        Me.Chk_D120D.UseVisualStyleBackColor = True
        '
        'Chk_W120D
        '
        Me.Chk_W120D.AutoSize = True
        Me.Chk_W120D.Location = New Drawing.Point(434, 59)
        Me.Chk_W120D.Margin = New Windows.Forms.Padding(4, 3, 4, 3)
        Me.Chk_W120D.Name = "Chk_W120D"
        Me.Chk_W120D.Size = New Drawing.Size(63, 19)
        Me.Chk_W120D.TabIndex = 153
        Me.Chk_W120D.Text = "W120D"
        Me.Chk_W120D.UseVisualStyleBackColor = True
        '
        'Chk_D120U
        '
        Me.Chk_D120U.AutoSize = True
        Me.Chk_D120U.Location = New Drawing.Point(147, 84)
        Me.Chk_D120U.Margin = New Windows.Forms.Padding(4, 3, 4, 3)
        Me.Chk_D120U.Name = "Chk_D120U"
        Me.Chk_D120U.Size = New Drawing.Size(60, 19)
        Me.Chk_D120U.TabIndex = 152
        Me.Chk_D120U.Text = "D120U"
        Me.Chk_D120U.UseVisualStyleBackColor = True
        '
        'Chk_W120U
        '
        Me.Chk_W120U.AutoSize = True
        Me.Chk_W120U.Location = New Drawing.Point(147, 59)
        Me.Chk_W120U.Margin = New Windows.Forms.Padding(4, 3, 4, 3)
        Me.Chk_W120U.Name = "Chk_W120U"
        Me.Chk_W120U.Size = New Drawing.Size(63, 19)
        Me.Chk_W120U.TabIndex = 151
        Me.Chk_W120U.Text = "W120U"
        Me.Chk_W120U.UseVisualStyleBackColor = True
        '
        'Btn_ClosePatternAlertSetting
        '
        Me.Btn_ClosePatternAlertSetting.BackColor = Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.Btn_ClosePatternAlertSetting.Location = New Drawing.Point(568, 0)
        Me.Btn_ClosePatternAlertSetting.Name = "Btn_ClosePatternAlertSetting"
        Me.Btn_ClosePatternAlertSetting.Size = New Drawing.Size(22, 20)
        Me.Btn_ClosePatternAlertSetting.TabIndex = 135
        Me.Btn_ClosePatternAlertSetting.Text = "X"
        Me.Btn_ClosePatternAlertSetting.UseVisualStyleBackColor = False
        '
        'Chk_D200D
        '
        Me.Chk_D200D.AutoSize = True
        Me.Chk_D200D.Location = New Drawing.Point(505, 84)
        Me.Chk_D200D.Margin = New Windows.Forms.Padding(4, 3, 4, 3)
        Me.Chk_D200D.Name = "Chk_D200D"
        Me.Chk_D200D.Size = New Drawing.Size(60, 19)
        Me.Chk_D200D.TabIndex = 150
        Me.Chk_D200D.Text = "D200D"
        Me.Chk_D200D.UseVisualStyleBackColor = True
        '
        'Chk_W200D
        '
        Me.Chk_W200D.AutoSize = True
        Me.Chk_W200D.Location = New Drawing.Point(505, 59)
        Me.Chk_W200D.Margin = New Windows.Forms.Padding(4, 3, 4, 3)
        Me.Chk_W200D.Name = "Chk_W200D"
        Me.Chk_W200D.Size = New Drawing.Size(63, 19)
        Me.Chk_W200D.TabIndex = 149
        Me.Chk_W200D.Text = "W200D"
        Me.Chk_W200D.UseVisualStyleBackColor = True
        '
        'Chk_D200U
        '
        Me.Chk_D200U.AutoSize = True
        Me.Chk_D200U.Location = New Drawing.Point(219, 84)
        Me.Chk_D200U.Margin = New Windows.Forms.Padding(4, 3, 4, 3)
        Me.Chk_D200U.Name = "Chk_D200U"
        Me.Chk_D200U.Size = New Drawing.Size(60, 19)
        Me.Chk_D200U.TabIndex = 148
        Me.Chk_D200U.Text = "D200U"
        Me.Chk_D200U.UseVisualStyleBackColor = True
        '
        'Chk_W200U
        '
        Me.Chk_W200U.AutoSize = True
        Me.Chk_W200U.Location = New Drawing.Point(219, 59)
        Me.Chk_W200U.Margin = New Windows.Forms.Padding(4, 3, 4, 3)
        Me.Chk_W200U.Name = "Chk_W200U"
        Me.Chk_W200U.Size = New Drawing.Size(63, 19)
        Me.Chk_W200U.TabIndex = 147
        Me.Chk_W200U.Text = "W200U"
        Me.Chk_W200U.UseVisualStyleBackColor = True
        '
        'Chk_D50D
        '
        Me.Chk_D50D.AutoSize = True
        Me.Chk_D50D.Location = New Drawing.Point(367, 84)
        Me.Chk_D50D.Margin = New Windows.Forms.Padding(4, 3, 4, 3)
        Me.Chk_D50D.Name = "Chk_D50D"
        Me.Chk_D50D.Size = New Drawing.Size(54, 19)
        Me.Chk_D50D.TabIndex = 146
        Me.Chk_D50D.Text = "D50D"
        Me.Chk_D50D.UseVisualStyleBackColor = True
        '
        'Chk_W50U
        '
        Me.Chk_W50U.AutoSize = True
        Me.Chk_W50U.Checked = True
        Me.Chk_W50U.CheckState = Windows.Forms.CheckState.Checked
        Me.Chk_W50U.Location = New Drawing.Point(79, 59)
        Me.Chk_W50U.Margin = New Windows.Forms.Padding(4, 3, 4, 3)
        Me.Chk_W50U.Name = "Chk_W50U"
        Me.Chk_W50U.Size = New Drawing.Size(57, 19)
        Me.Chk_W50U.TabIndex = 143
        Me.Chk_W50U.Text = "W50U"
        Me.Chk_W50U.UseVisualStyleBackColor = True
        '
        'Chk_W50D
        '
        Me.Chk_W50D.AutoSize = True
        Me.Chk_W50D.Location = New Drawing.Point(367, 59)
        Me.Chk_W50D.Margin = New Windows.Forms.Padding(4, 3, 4, 3)
        Me.Chk_W50D.Name = "Chk_W50D"
        Me.Chk_W50D.Size = New Drawing.Size(57, 19)
        Me.Chk_W50D.TabIndex = 144
        Me.Chk_W50D.Text = "W50D"
        Me.Chk_W50D.UseVisualStyleBackColor = True
        '
        'Chk_D50U
        '
        Me.Chk_D50U.AutoSize = True
        Me.Chk_D50U.Checked = True
        Me.Chk_D50U.CheckState = Windows.Forms.CheckState.Checked
        Me.Chk_D50U.Location = New Drawing.Point(79, 84)
        Me.Chk_D50U.Margin = New Windows.Forms.Padding(4, 3, 4, 3)
        Me.Chk_D50U.Name = "Chk_D50U"
        Me.Chk_D50U.Size = New Drawing.Size(54, 19)
        Me.Chk_D50U.TabIndex = 145
        Me.Chk_D50U.Text = "D50U"
        Me.Chk_D50U.UseVisualStyleBackColor = True
        '
        'Lbl_SymbolListNote
        '
        Me.Lbl_SymbolListNote.AutoSize = True
        Me.Lbl_SymbolListNote.Font = New Drawing.Font("Segoe UI", 8.25!, Drawing.FontStyle.Regular, Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_SymbolListNote.Location = New Drawing.Point(13, 337)
        Me.Lbl_SymbolListNote.Name = "Lbl_SymbolListNote"
        Me.Lbl_SymbolListNote.Size = New Drawing.Size(250, 13)
        Me.Lbl_SymbolListNote.TabIndex = 142
        Me.Lbl_SymbolListNote.Text = "*请用换行或者逗号(英文)对Symbol进行分隔"
        '
        'Txt_NotShowPatternSymList
        '
        Me.Txt_NotShowPatternSymList.CharacterCasing = Windows.Forms.CharacterCasing.Upper
        Me.Txt_NotShowPatternSymList.Location = New Drawing.Point(228, 192)
        Me.Txt_NotShowPatternSymList.Multiline = True
        Me.Txt_NotShowPatternSymList.Name = "Txt_NotShowPatternSymList"
        Me.Txt_NotShowPatternSymList.ScrollBars = Windows.Forms.ScrollBars.Vertical
        Me.Txt_NotShowPatternSymList.Size = New Drawing.Size(196, 140)
        Me.Txt_NotShowPatternSymList.TabIndex = 141
        '
        'Txt_OnlyShowPatternSymList
        '
        Me.Txt_OnlyShowPatternSymList.CharacterCasing = Windows.Forms.CharacterCasing.Upper
        Me.Txt_OnlyShowPatternSymList.Location = New Drawing.Point(12, 188)
        Me.Txt_OnlyShowPatternSymList.Multiline = True
        Me.Txt_OnlyShowPatternSymList.Name = "Txt_OnlyShowPatternSymList"
        Me.Txt_OnlyShowPatternSymList.ScrollBars = Windows.Forms.ScrollBars.Vertical
        Me.Txt_OnlyShowPatternSymList.Size = New Drawing.Size(196, 144)
        Me.Txt_OnlyShowPatternSymList.TabIndex = 140
        '
        'Chk_NotShowPatternAlertInList
        '
        Me.Chk_NotShowPatternAlertInList.AutoSize = True
        Me.Chk_NotShowPatternAlertInList.Location = New Drawing.Point(228, 163)
        Me.Chk_NotShowPatternAlertInList.Name = "Chk_NotShowPatternAlertInList"
        Me.Chk_NotShowPatternAlertInList.Size = New Drawing.Size(205, 19)
        Me.Chk_NotShowPatternAlertInList.TabIndex = 137
        Me.Chk_NotShowPatternAlertInList.Text = "Not Show Pattern Alert In This List"
        Me.Chk_NotShowPatternAlertInList.UseVisualStyleBackColor = True
        '
        'Chk_OnlyShowPatternAlertInList
        '
        Me.Chk_OnlyShowPatternAlertInList.AutoSize = True
        Me.Chk_OnlyShowPatternAlertInList.Location = New Drawing.Point(12, 163)
        Me.Chk_OnlyShowPatternAlertInList.Name = "Chk_OnlyShowPatternAlertInList"
        Me.Chk_OnlyShowPatternAlertInList.Size = New Drawing.Size(210, 19)
        Me.Chk_OnlyShowPatternAlertInList.TabIndex = 136
        Me.Chk_OnlyShowPatternAlertInList.Text = "Only Show Pattern Alert In This List"
        Me.Chk_OnlyShowPatternAlertInList.UseVisualStyleBackColor = True
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Location = New Drawing.Point(425, 25)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New Drawing.Size(19, 15)
        Me.Label19.TabIndex = 23
        Me.Label19.Text = "To"
        '
        'Chk_PatternAlert_CA
        '
        Me.Chk_PatternAlert_CA.AutoSize = True
        Me.Chk_PatternAlert_CA.Location = New Drawing.Point(275, 21)
        Me.Chk_PatternAlert_CA.Margin = New Windows.Forms.Padding(4, 3, 4, 3)
        Me.Chk_PatternAlert_CA.Name = "Chk_PatternAlert_CA"
        Me.Chk_PatternAlert_CA.Size = New Drawing.Size(85, 19)
        Me.Chk_PatternAlert_CA.TabIndex = 125
        Me.Chk_PatternAlert_CA.Text = "CA_Pattern"
        Me.Chk_PatternAlert_CA.UseVisualStyleBackColor = True
        '
        'Chk_PatternAlert_US
        '
        Me.Chk_PatternAlert_US.AutoSize = True
        Me.Chk_PatternAlert_US.Checked = True
        Me.Chk_PatternAlert_US.CheckState = Windows.Forms.CheckState.Checked
        Me.Chk_PatternAlert_US.Location = New Drawing.Point(12, 21)
        Me.Chk_PatternAlert_US.Margin = New Windows.Forms.Padding(4, 3, 4, 3)
        Me.Chk_PatternAlert_US.Name = "Chk_PatternAlert_US"
        Me.Chk_PatternAlert_US.Size = New Drawing.Size(83, 19)
        Me.Chk_PatternAlert_US.TabIndex = 126
        Me.Chk_PatternAlert_US.Text = "US_Pattern"
        Me.Chk_PatternAlert_US.UseVisualStyleBackColor = True
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Location = New Drawing.Point(367, 22)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New Drawing.Size(36, 15)
        Me.Label20.TabIndex = 20
        Me.Label20.Text = "Price:"
        '
        'Txt_PatternAlertPriceMax_CA
        '
        Me.Txt_PatternAlertPriceMax_CA.Location = New Drawing.Point(450, 19)
        Me.Txt_PatternAlertPriceMax_CA.Name = "Txt_PatternAlertPriceMax_CA"
        Me.Txt_PatternAlertPriceMax_CA.Size = New Drawing.Size(55, 23)
        Me.Txt_PatternAlertPriceMax_CA.TabIndex = 22
        Me.Txt_PatternAlertPriceMax_CA.Text = "1000000"
        Me.Txt_PatternAlertPriceMax_CA.TextAlign = Windows.Forms.HorizontalAlignment.Right
        '
        'Chk_DD
        '
        Me.Chk_DD.AutoSize = True
        Me.Chk_DD.Location = New Drawing.Point(301, 84)
        Me.Chk_DD.Margin = New Windows.Forms.Padding(4, 3, 4, 3)
        Me.Chk_DD.Name = "Chk_DD"
        Me.Chk_DD.Size = New Drawing.Size(42, 19)
        Me.Chk_DD.TabIndex = 4
        Me.Chk_DD.Text = "DD"
        Me.Chk_DD.UseVisualStyleBackColor = True
        '
        'Txt_PatternAlertPriceMin_CA
        '
        Me.Txt_PatternAlertPriceMin_CA.Location = New Drawing.Point(401, 19)
        Me.Txt_PatternAlertPriceMin_CA.Name = "Txt_PatternAlertPriceMin_CA"
        Me.Txt_PatternAlertPriceMin_CA.Size = New Drawing.Size(23, 23)
        Me.Txt_PatternAlertPriceMin_CA.TabIndex = 21
        Me.Txt_PatternAlertPriceMin_CA.Text = "0"
        Me.Txt_PatternAlertPriceMin_CA.TextAlign = Windows.Forms.HorizontalAlignment.Right
        '
        'Chk_15MinU
        '
        Me.Chk_15MinU.AutoSize = True
        Me.Chk_15MinU.Location = New Drawing.Point(27, 109)
        Me.Chk_15MinU.Margin = New Windows.Forms.Padding(4, 3, 4, 3)
        Me.Chk_15MinU.Name = "Chk_15MinU"
        Me.Chk_15MinU.Size = New Drawing.Size(67, 19)
        Me.Chk_15MinU.TabIndex = 5
        Me.Chk_15MinU.Text = "15MinU"
        Me.Chk_15MinU.UseVisualStyleBackColor = True
        '
        'Chk_15MinD
        '
        Me.Chk_15MinD.AutoSize = True
        Me.Chk_15MinD.Location = New Drawing.Point(301, 109)
        Me.Chk_15MinD.Margin = New Windows.Forms.Padding(4, 3, 4, 3)
        Me.Chk_15MinD.Name = "Chk_15MinD"
        Me.Chk_15MinD.Size = New Drawing.Size(67, 19)
        Me.Chk_15MinD.TabIndex = 6
        Me.Chk_15MinD.Text = "15MinD"
        Me.Chk_15MinD.UseVisualStyleBackColor = True
        '
        'Btn_PatternAlertSetting_Apply
        '
        Me.Btn_PatternAlertSetting_Apply.Location = New Drawing.Point(367, 351)
        Me.Btn_PatternAlertSetting_Apply.Margin = New Windows.Forms.Padding(4, 3, 4, 3)
        Me.Btn_PatternAlertSetting_Apply.Name = "Btn_PatternAlertSetting_Apply"
        Me.Btn_PatternAlertSetting_Apply.Size = New Drawing.Size(57, 31)
        Me.Btn_PatternAlertSetting_Apply.TabIndex = 19
        Me.Btn_PatternAlertSetting_Apply.Text = "Apply"
        Me.Btn_PatternAlertSetting_Apply.UseVisualStyleBackColor = True
        '
        'Chk_WU
        '
        Me.Chk_WU.AutoSize = True
        Me.Chk_WU.Checked = True
        Me.Chk_WU.CheckState = Windows.Forms.CheckState.Checked
        Me.Chk_WU.Location = New Drawing.Point(27, 59)
        Me.Chk_WU.Margin = New Windows.Forms.Padding(4, 3, 4, 3)
        Me.Chk_WU.Name = "Chk_WU"
        Me.Chk_WU.Size = New Drawing.Size(45, 19)
        Me.Chk_WU.TabIndex = 1
        Me.Chk_WU.Text = "WU"
        Me.Chk_WU.UseVisualStyleBackColor = True
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Location = New Drawing.Point(155, 25)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New Drawing.Size(19, 15)
        Me.Label16.TabIndex = 18
        Me.Label16.Text = "To"
        '
        'Chk_5MinU
        '
        Me.Chk_5MinU.AutoSize = True
        Me.Chk_5MinU.Location = New Drawing.Point(147, 109)
        Me.Chk_5MinU.Margin = New Windows.Forms.Padding(4, 3, 4, 3)
        Me.Chk_5MinU.Name = "Chk_5MinU"
        Me.Chk_5MinU.Size = New Drawing.Size(61, 19)
        Me.Chk_5MinU.TabIndex = 7
        Me.Chk_5MinU.Text = "5MinU"
        Me.Chk_5MinU.UseVisualStyleBackColor = True
        '
        'Txt_PatternAlertPriceMax_US
        '
        Me.Txt_PatternAlertPriceMax_US.Location = New Drawing.Point(180, 19)
        Me.Txt_PatternAlertPriceMax_US.Name = "Txt_PatternAlertPriceMax_US"
        Me.Txt_PatternAlertPriceMax_US.Size = New Drawing.Size(55, 23)
        Me.Txt_PatternAlertPriceMax_US.TabIndex = 17
        Me.Txt_PatternAlertPriceMax_US.Text = "1000000"
        Me.Txt_PatternAlertPriceMax_US.TextAlign = Windows.Forms.HorizontalAlignment.Right
        '
        'BtnSaveList_Trend
        '
        Me.BtnSaveList_Trend.Location = New Drawing.Point(6, 351)
        Me.BtnSaveList_Trend.Margin = New Windows.Forms.Padding(4, 3, 4, 3)
        Me.BtnSaveList_Trend.Name = "BtnSaveList_Trend"
        Me.BtnSaveList_Trend.Size = New Drawing.Size(114, 31)
        Me.BtnSaveList_Trend.TabIndex = 13
        Me.BtnSaveList_Trend.Text = "SaveTrendList"
        Me.BtnSaveList_Trend.UseVisualStyleBackColor = True
        '
        'Txt_PatternAlertPriceMin_US
        '
        Me.Txt_PatternAlertPriceMin_US.Location = New Drawing.Point(131, 19)
        Me.Txt_PatternAlertPriceMin_US.Name = "Txt_PatternAlertPriceMin_US"
        Me.Txt_PatternAlertPriceMin_US.Size = New Drawing.Size(23, 23)
        Me.Txt_PatternAlertPriceMin_US.TabIndex = 16
        Me.Txt_PatternAlertPriceMin_US.Text = "0"
        Me.Txt_PatternAlertPriceMin_US.TextAlign = Windows.Forms.HorizontalAlignment.Right
        '
        'Chk_WD
        '
        Me.Chk_WD.AutoSize = True
        Me.Chk_WD.Location = New Drawing.Point(301, 59)
        Me.Chk_WD.Margin = New Windows.Forms.Padding(4, 3, 4, 3)
        Me.Chk_WD.Name = "Chk_WD"
        Me.Chk_WD.Size = New Drawing.Size(45, 19)
        Me.Chk_WD.TabIndex = 2
        Me.Chk_WD.Text = "WD"
        Me.Chk_WD.UseVisualStyleBackColor = True
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New Drawing.Point(97, 22)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New Drawing.Size(36, 15)
        Me.Label15.TabIndex = 15
        Me.Label15.Text = "Price:"
        '
        'Chk_5MinD
        '
        Me.Chk_5MinD.AutoSize = True
        Me.Chk_5MinD.Location = New Drawing.Point(434, 109)
        Me.Chk_5MinD.Margin = New Windows.Forms.Padding(4, 3, 4, 3)
        Me.Chk_5MinD.Name = "Chk_5MinD"
        Me.Chk_5MinD.Size = New Drawing.Size(61, 19)
        Me.Chk_5MinD.TabIndex = 8
        Me.Chk_5MinD.Text = "5MinD"
        Me.Chk_5MinD.UseVisualStyleBackColor = True
        '
        'BtnSaveList_AllAlerts
        '
        Me.BtnSaveList_AllAlerts.Location = New Drawing.Point(128, 351)
        Me.BtnSaveList_AllAlerts.Margin = New Windows.Forms.Padding(4, 3, 4, 3)
        Me.BtnSaveList_AllAlerts.Name = "BtnSaveList_AllAlerts"
        Me.BtnSaveList_AllAlerts.Size = New Drawing.Size(114, 31)
        Me.BtnSaveList_AllAlerts.TabIndex = 14
        Me.BtnSaveList_AllAlerts.Text = "SaveAllAlerts"
        Me.BtnSaveList_AllAlerts.UseVisualStyleBackColor = True
        '
        'Chk_DU
        '
        Me.Chk_DU.AutoSize = True
        Me.Chk_DU.Checked = True
        Me.Chk_DU.CheckState = Windows.Forms.CheckState.Checked
        Me.Chk_DU.Location = New Drawing.Point(27, 84)
        Me.Chk_DU.Margin = New Windows.Forms.Padding(4, 3, 4, 3)
        Me.Chk_DU.Name = "Chk_DU"
        Me.Chk_DU.Size = New Drawing.Size(42, 19)
        Me.Chk_DU.TabIndex = 3
        Me.Chk_DU.Text = "DU"
        Me.Chk_DU.UseVisualStyleBackColor = True
        '
        'TabPage_PatternHSTAlert
        '
        Me.TabPage_PatternHSTAlert.Controls.Add(Me.Btn_SearchSymbolAlert)
        Me.TabPage_PatternHSTAlert.Controls.Add(Me.Txt_SearchSymbolHistory)
        Me.TabPage_PatternHSTAlert.Controls.Add(Me.BtnLoadHistoryPatternAlert)
        Me.TabPage_PatternHSTAlert.Location = New Drawing.Point(4, 24)
        Me.TabPage_PatternHSTAlert.Margin = New Windows.Forms.Padding(4, 3, 4, 3)
        Me.TabPage_PatternHSTAlert.Name = "TabPage_PatternHSTAlert"
        Me.TabPage_PatternHSTAlert.Padding = New Windows.Forms.Padding(4, 3, 4, 3)
        Me.TabPage_PatternHSTAlert.Size = New Drawing.Size(743, 1223)
        Me.TabPage_PatternHSTAlert.TabIndex = 1
        Me.TabPage_PatternHSTAlert.Text = "PatternHistoryAlert"
        Me.TabPage_PatternHSTAlert.UseVisualStyleBackColor = True
        '
        'Btn_SearchSymbolAlert
        '
        Me.Btn_SearchSymbolAlert.Location = New Drawing.Point(353, 3)
        Me.Btn_SearchSymbolAlert.Margin = New Windows.Forms.Padding(4, 3, 4, 3)
        Me.Btn_SearchSymbolAlert.Name = "Btn_SearchSymbolAlert"
        Me.Btn_SearchSymbolAlert.Size = New Drawing.Size(57, 22)
        Me.Btn_SearchSymbolAlert.TabIndex = 85
        Me.Btn_SearchSymbolAlert.Text = "Search"
        Me.Btn_SearchSymbolAlert.UseVisualStyleBackColor = True
        Me.Btn_SearchSymbolAlert.Visible = False
        '
        'Txt_SearchSymbolHistory
        '
        Me.Txt_SearchSymbolHistory.AllowDrop = True
        Me.Txt_SearchSymbolHistory.CharacterCasing = Windows.Forms.CharacterCasing.Upper
        Me.Txt_SearchSymbolHistory.Location = New Drawing.Point(251, 3)
        Me.Txt_SearchSymbolHistory.Margin = New Windows.Forms.Padding(4, 3, 4, 3)
        Me.Txt_SearchSymbolHistory.Name = "Txt_SearchSymbolHistory"
        Me.Txt_SearchSymbolHistory.Size = New Drawing.Size(94, 23)
        Me.Txt_SearchSymbolHistory.TabIndex = 84
        Me.Txt_SearchSymbolHistory.Visible = False
        '
        'BtnLoadHistoryPatternAlert
        '
        Me.BtnLoadHistoryPatternAlert.Location = New Drawing.Point(418, 4)
        Me.BtnLoadHistoryPatternAlert.Margin = New Windows.Forms.Padding(4, 3, 4, 3)
        Me.BtnLoadHistoryPatternAlert.Name = "BtnLoadHistoryPatternAlert"
        Me.BtnLoadHistoryPatternAlert.Size = New Drawing.Size(114, 22)
        Me.BtnLoadHistoryPatternAlert.TabIndex = 83
        Me.BtnLoadHistoryPatternAlert.Text = "LoadHistoryAlert"
        Me.BtnLoadHistoryPatternAlert.UseVisualStyleBackColor = True
        Me.BtnLoadHistoryPatternAlert.Visible = False
        '
        'TabPage_VolAlert
        '
        Me.TabPage_VolAlert.Controls.Add(Me.Btn_Setting_VolAlert)
        Me.TabPage_VolAlert.Controls.Add(Me.Grp_Setting_VolAlert)
        Me.TabPage_VolAlert.Location = New Drawing.Point(4, 24)
        Me.TabPage_VolAlert.Name = "TabPage_VolAlert"
        Me.TabPage_VolAlert.Size = New Drawing.Size(761, 914)
        Me.TabPage_VolAlert.TabIndex = 8
        Me.TabPage_VolAlert.Text = "VolAlert"
        Me.TabPage_VolAlert.UseVisualStyleBackColor = True
        '
        'Btn_Setting_VolAlert
        '
        Me.Btn_Setting_VolAlert.Anchor = CType((Windows.Forms.AnchorStyles.Top Or Windows.Forms.AnchorStyles.Right), Windows.Forms.AnchorStyles)
        Me.Btn_Setting_VolAlert.BackgroundImage = CType(resources.GetObject("Btn_Setting_VolAlert.BackgroundImage"), Drawing.Image)
        Me.Btn_Setting_VolAlert.BackgroundImageLayout = Windows.Forms.ImageLayout.Zoom
        Me.Btn_Setting_VolAlert.Location = New Drawing.Point(722, 3)
        Me.Btn_Setting_VolAlert.Margin = New Windows.Forms.Padding(4, 3, 4, 3)
        Me.Btn_Setting_VolAlert.Name = "Btn_Setting_VolAlert"
        Me.Btn_Setting_VolAlert.Size = New Drawing.Size(31, 24)
        Me.Btn_Setting_VolAlert.TabIndex = 139
        Me.Btn_Setting_VolAlert.UseVisualStyleBackColor = True
        '
        'Grp_Setting_VolAlert
        '
        Me.Grp_Setting_VolAlert.BackColor = Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Grp_Setting_VolAlert.Controls.Add(Me.Label1)
        Me.Grp_Setting_VolAlert.Controls.Add(Me.Txt_NotShowVolAlertSymList)
        Me.Grp_Setting_VolAlert.Controls.Add(Me.Txt_OnlyShowVolSymAlertList)
        Me.Grp_Setting_VolAlert.Controls.Add(Me.Chk_NotShowVolAlertInList)
        Me.Grp_Setting_VolAlert.Controls.Add(Me.Chk_OnlyShowVolAlertInList)
        Me.Grp_Setting_VolAlert.Controls.Add(Me.Label4)
        Me.Grp_Setting_VolAlert.Controls.Add(Me.Chk_VolAlert_US)
        Me.Grp_Setting_VolAlert.Controls.Add(Me.Chk_VolAlert_CA)
        Me.Grp_Setting_VolAlert.Controls.Add(Me.Btn_CloseVolAlertSetting)
        Me.Grp_Setting_VolAlert.Controls.Add(Me.Txt_VolAlertPriceMax_CA)
        Me.Grp_Setting_VolAlert.Controls.Add(Me.Label7)
        Me.Grp_Setting_VolAlert.Controls.Add(Me.Txt_VolAlertPriceMin_CA)
        Me.Grp_Setting_VolAlert.Controls.Add(Me.Txt_VolAlertPriceMin_US)
        Me.Grp_Setting_VolAlert.Controls.Add(Me.Label5)
        Me.Grp_Setting_VolAlert.Controls.Add(Me.Txt_VolAlertPriceMax_US)
        Me.Grp_Setting_VolAlert.Controls.Add(Me.Label6)
        Me.Grp_Setting_VolAlert.Controls.Add(Me.Btn_Apply_VolAlertSetting)
        Me.Grp_Setting_VolAlert.Location = New Drawing.Point(18, 22)
        Me.Grp_Setting_VolAlert.Name = "Grp_Setting_VolAlert"
        Me.Grp_Setting_VolAlert.Size = New Drawing.Size(406, 313)
        Me.Grp_Setting_VolAlert.TabIndex = 140
        Me.Grp_Setting_VolAlert.TabStop = False
        Me.Grp_Setting_VolAlert.Text = "VolAlertSetting"
        Me.Grp_Setting_VolAlert.Visible = False
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New Drawing.Font("Segoe UI", 8.25!, Drawing.FontStyle.Regular, Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New Drawing.Point(17, 273)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New Drawing.Size(250, 13)
        Me.Label1.TabIndex = 143
        Me.Label1.Text = "*请用换行或者逗号(英文)对Symbol进行分隔"
        '
        'Txt_NotShowVolAlertSymList
        '
        Me.Txt_NotShowVolAlertSymList.CharacterCasing = Windows.Forms.CharacterCasing.Upper
        Me.Txt_NotShowVolAlertSymList.Location = New Drawing.Point(211, 126)
        Me.Txt_NotShowVolAlertSymList.Multiline = True
        Me.Txt_NotShowVolAlertSymList.Name = "Txt_NotShowVolAlertSymList"
        Me.Txt_NotShowVolAlertSymList.ScrollBars = Windows.Forms.ScrollBars.Vertical
        Me.Txt_NotShowVolAlertSymList.Size = New Drawing.Size(183, 144)
        Me.Txt_NotShowVolAlertSymList.TabIndex = 140
        '
        'Txt_OnlyShowVolSymAlertList
        '
        Me.Txt_OnlyShowVolSymAlertList.CharacterCasing = Windows.Forms.CharacterCasing.Upper
        Me.Txt_OnlyShowVolSymAlertList.Location = New Drawing.Point(14, 126)
        Me.Txt_OnlyShowVolSymAlertList.Multiline = True
        Me.Txt_OnlyShowVolSymAlertList.Name = "Txt_OnlyShowVolSymAlertList"
        Me.Txt_OnlyShowVolSymAlertList.ScrollBars = Windows.Forms.ScrollBars.Vertical
        Me.Txt_OnlyShowVolSymAlertList.Size = New Drawing.Size(185, 144)
        Me.Txt_OnlyShowVolSymAlertList.TabIndex = 139
        '
        'Chk_NotShowVolAlertInList
        '
        Me.Chk_NotShowVolAlertInList.AutoSize = True
        Me.Chk_NotShowVolAlertInList.Location = New Drawing.Point(211, 102)
        Me.Chk_NotShowVolAlertInList.Name = "Chk_NotShowVolAlertInList"
        Me.Chk_NotShowVolAlertInList.Size = New Drawing.Size(183, 19)
        Me.Chk_NotShowVolAlertInList.TabIndex = 138
        Me.Chk_NotShowVolAlertInList.Text = "Not Show Vol Alert In This List"
        Me.Chk_NotShowVolAlertInList.UseVisualStyleBackColor = True
        '
        'Chk_OnlyShowVolAlertInList
        '
        Me.Chk_OnlyShowVolAlertInList.AutoSize = True
        Me.Chk_OnlyShowVolAlertInList.Location = New Drawing.Point(17, 102)
        Me.Chk_OnlyShowVolAlertInList.Name = "Chk_OnlyShowVolAlertInList"
        Me.Chk_OnlyShowVolAlertInList.Size = New Drawing.Size(188, 19)
        Me.Chk_OnlyShowVolAlertInList.TabIndex = 137
        Me.Chk_OnlyShowVolAlertInList.Text = "Only Show Vol Alert In This List"
        Me.Chk_OnlyShowVolAlertInList.UseVisualStyleBackColor = True
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New Drawing.Point(210, 62)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New Drawing.Size(19, 15)
        Me.Label4.TabIndex = 90
        Me.Label4.Text = "To"
        '
        'Chk_VolAlert_US
        '
        Me.Chk_VolAlert_US.AutoSize = True
        Me.Chk_VolAlert_US.Location = New Drawing.Point(17, 33)
        Me.Chk_VolAlert_US.Margin = New Windows.Forms.Padding(4, 3, 4, 3)
        Me.Chk_VolAlert_US.Name = "Chk_VolAlert_US"
        Me.Chk_VolAlert_US.Size = New Drawing.Size(61, 19)
        Me.Chk_VolAlert_US.TabIndex = 118
        Me.Chk_VolAlert_US.Text = "US_Vol"
        Me.Chk_VolAlert_US.UseVisualStyleBackColor = True
        '
        'Chk_VolAlert_CA
        '
        Me.Chk_VolAlert_CA.AutoSize = True
        Me.Chk_VolAlert_CA.Checked = True
        Me.Chk_VolAlert_CA.CheckState = Windows.Forms.CheckState.Checked
        Me.Chk_VolAlert_CA.Location = New Drawing.Point(17, 63)
        Me.Chk_VolAlert_CA.Margin = New Windows.Forms.Padding(4, 3, 4, 3)
        Me.Chk_VolAlert_CA.Name = "Chk_VolAlert_CA"
        Me.Chk_VolAlert_CA.Size = New Drawing.Size(63, 19)
        Me.Chk_VolAlert_CA.TabIndex = 120
        Me.Chk_VolAlert_CA.Text = "CA_Vol"
        Me.Chk_VolAlert_CA.UseVisualStyleBackColor = True
        '
        'Btn_CloseVolAlertSetting
        '
        Me.Btn_CloseVolAlertSetting.BackColor = Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.Btn_CloseVolAlertSetting.Location = New Drawing.Point(372, 10)
        Me.Btn_CloseVolAlertSetting.Name = "Btn_CloseVolAlertSetting"
        Me.Btn_CloseVolAlertSetting.Size = New Drawing.Size(22, 22)
        Me.Btn_CloseVolAlertSetting.TabIndex = 135
        Me.Btn_CloseVolAlertSetting.Text = "X"
        Me.Btn_CloseVolAlertSetting.UseVisualStyleBackColor = False
        '
        'Txt_VolAlertPriceMax_CA
        '
        Me.Txt_VolAlertPriceMax_CA.Location = New Drawing.Point(238, 59)
        Me.Txt_VolAlertPriceMax_CA.Name = "Txt_VolAlertPriceMax_CA"
        Me.Txt_VolAlertPriceMax_CA.Size = New Drawing.Size(61, 23)
        Me.Txt_VolAlertPriceMax_CA.TabIndex = 89
        Me.Txt_VolAlertPriceMax_CA.Text = "10000"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New Drawing.Point(87, 33)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New Drawing.Size(55, 15)
        Me.Label7.TabIndex = 20
        Me.Label7.Text = "Price_US:"
        '
        'Txt_VolAlertPriceMin_CA
        '
        Me.Txt_VolAlertPriceMin_CA.Location = New Drawing.Point(159, 59)
        Me.Txt_VolAlertPriceMin_CA.Name = "Txt_VolAlertPriceMin_CA"
        Me.Txt_VolAlertPriceMin_CA.Size = New Drawing.Size(40, 23)
        Me.Txt_VolAlertPriceMin_CA.TabIndex = 88
        Me.Txt_VolAlertPriceMin_CA.Text = "0"
        '
        'Txt_VolAlertPriceMin_US
        '
        Me.Txt_VolAlertPriceMin_US.Location = New Drawing.Point(159, 30)
        Me.Txt_VolAlertPriceMin_US.Name = "Txt_VolAlertPriceMin_US"
        Me.Txt_VolAlertPriceMin_US.Size = New Drawing.Size(40, 23)
        Me.Txt_VolAlertPriceMin_US.TabIndex = 21
        Me.Txt_VolAlertPriceMin_US.Text = "0"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New Drawing.Point(87, 62)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New Drawing.Size(57, 15)
        Me.Label5.TabIndex = 87
        Me.Label5.Text = "Price_CA:"
        '
        'Txt_VolAlertPriceMax_US
        '
        Me.Txt_VolAlertPriceMax_US.Location = New Drawing.Point(238, 30)
        Me.Txt_VolAlertPriceMax_US.Name = "Txt_VolAlertPriceMax_US"
        Me.Txt_VolAlertPriceMax_US.Size = New Drawing.Size(61, 23)
        Me.Txt_VolAlertPriceMax_US.TabIndex = 22
        Me.Txt_VolAlertPriceMax_US.Text = "10000"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New Drawing.Point(210, 33)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New Drawing.Size(19, 15)
        Me.Label6.TabIndex = 23
        Me.Label6.Text = "To"
        '
        'Btn_Apply_VolAlertSetting
        '
        Me.Btn_Apply_VolAlertSetting.Location = New Drawing.Point(337, 273)
        Me.Btn_Apply_VolAlertSetting.Margin = New Windows.Forms.Padding(4, 3, 4, 3)
        Me.Btn_Apply_VolAlertSetting.Name = "Btn_Apply_VolAlertSetting"
        Me.Btn_Apply_VolAlertSetting.Size = New Drawing.Size(57, 31)
        Me.Btn_Apply_VolAlertSetting.TabIndex = 24
        Me.Btn_Apply_VolAlertSetting.Text = "Apply"
        Me.Btn_Apply_VolAlertSetting.UseVisualStyleBackColor = True
        '
        'BtnChangeParentWindow_AllAlert
        '
        Me.BtnChangeParentWindow_AllAlert.Anchor = CType((Windows.Forms.AnchorStyles.Top Or Windows.Forms.AnchorStyles.Right), Windows.Forms.AnchorStyles)
        Me.BtnChangeParentWindow_AllAlert.BackgroundImageLayout = Windows.Forms.ImageLayout.Stretch
        Me.BtnChangeParentWindow_AllAlert.Location = New Drawing.Point(651, 1)
        Me.BtnChangeParentWindow_AllAlert.Margin = New Windows.Forms.Padding(4, 3, 4, 3)
        Me.BtnChangeParentWindow_AllAlert.Name = "BtnChangeParentWindow_AllAlert"
        Me.BtnChangeParentWindow_AllAlert.Size = New Drawing.Size(23, 23)
        Me.BtnChangeParentWindow_AllAlert.TabIndex = 127
        Me.BtnChangeParentWindow_AllAlert.Tag = "S"
        Me.BtnChangeParentWindow_AllAlert.UseVisualStyleBackColor = True
        '
        'Timer_LoopShow
        '
        Me.Timer_LoopShow.Interval = 10000
        '
        'Btn_LoopShow
        '
        Me.Btn_LoopShow.Anchor = CType((Windows.Forms.AnchorStyles.Top Or Windows.Forms.AnchorStyles.Right), Windows.Forms.AnchorStyles)
        Me.Btn_LoopShow.Location = New Drawing.Point(678, 0)
        Me.Btn_LoopShow.Margin = New Windows.Forms.Padding(4, 3, 4, 3)
        Me.Btn_LoopShow.Name = "Btn_LoopShow"
        Me.Btn_LoopShow.Size = New Drawing.Size(32, 23)
        Me.Btn_LoopShow.TabIndex = 135
        Me.Btn_LoopShow.Text = ">>"
        Me.Btn_LoopShow.UseVisualStyleBackColor = True
        '
        'ToolTip_SeperateButton
        '
        Me.ToolTip_SeperateButton.AutomaticDelay = 300
        Me.ToolTip_SeperateButton.ToolTipTitle = "Merge to/Seperate Frome Main Window"
        '
        'SplitContainer_PanelAlertMain
        '
        Me.SplitContainer_PanelAlertMain.Anchor = CType((((Windows.Forms.AnchorStyles.Top Or Windows.Forms.AnchorStyles.Bottom) _
            Or Windows.Forms.AnchorStyles.Left) _
            Or Windows.Forms.AnchorStyles.Right), Windows.Forms.AnchorStyles)
        Me.SplitContainer_PanelAlertMain.Location = New Drawing.Point(0, 23)
        Me.SplitContainer_PanelAlertMain.Name = "SplitContainer_PanelAlertMain"
        Me.SplitContainer_PanelAlertMain.Orientation = Windows.Forms.Orientation.Horizontal
        '
        'SplitContainer_PanelAlertMain.Panel2
        '
        Me.SplitContainer_PanelAlertMain.Panel2.Controls.Add(Me.TabControlAlert)
        Me.SplitContainer_PanelAlertMain.Size = New Drawing.Size(769, 1294)
        Me.SplitContainer_PanelAlertMain.SplitterDistance = 348
        Me.SplitContainer_PanelAlertMain.TabIndex = 136
        '
        'SplitContainer_MixAlert_Main
        '
        Me.SplitContainer_MixAlert_Main.Name = "SplitContainer_MixAlert_Main"
        '
        'SplitContainer_AlertUser_AlertPattern
        '
        Me.SplitContainer_AlertUser_AlertPattern.Name = "SplitContainer_AlertUser_AlertPattern"
        '
        'Ctrl_AlertPanel
        '
        Me.AutoScaleDimensions = New Drawing.SizeF(7.0!, 15.0!)
        Me.AutoScaleMode = Windows.Forms.AutoScaleMode.Font
        Me.BackColor = Drawing.Color.MistyRose
        Me.Controls.Add(Me.SplitContainer_PanelAlertMain)
        Me.Controls.Add(Me.Btn_LoopShow)
        Me.Controls.Add(Me.BtnChangeParentWindow_AllAlert)
        Me.Controls.Add(Me.chkVolumeAlarm)
        Me.Controls.Add(Me.BtnNextPick)
        Me.Controls.Add(Me.BtnPrePick)
        Me.Margin = New Windows.Forms.Padding(4, 3, 4, 3)
        Me.Name = "Ctrl_AlertPanel"
        Me.Size = New Drawing.Size(769, 1317)
        Me.TabControlAlert.ResumeLayout(False)
        Me.TabPage_MyAlert.ResumeLayout(False)
        CType(Me.Dgv_MyAlert, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ContextMenu_GridAlerts.ResumeLayout(False)
        Me.Group_AlertUserSetting.ResumeLayout(False)
        Me.Group_AlertUserSetting.PerformLayout()
        Me.TabPage_PatternAlert_1.ResumeLayout(False)
        Me.TabControl_AlertPattern.ResumeLayout(False)
        Me.TabPage_PatternAlert.ResumeLayout(False)
        Me.Grp_Setting_PatternAlert.ResumeLayout(False)
        Me.Grp_Setting_PatternAlert.PerformLayout()
        Me.TabPage_PatternHSTAlert.ResumeLayout(False)
        Me.TabPage_PatternHSTAlert.PerformLayout()
        Me.TabPage_VolAlert.ResumeLayout(False)
        Me.Grp_Setting_VolAlert.ResumeLayout(False)
        Me.Grp_Setting_VolAlert.PerformLayout()
        Me.SplitContainer_PanelAlertMain.Panel2.ResumeLayout(False)
        CType(Me.SplitContainer_PanelAlertMain, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer_PanelAlertMain.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
