Partial Class FrmMain
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.lblSubNum = New System.Windows.Forms.Label()
        Me.TimerAlarmChk = New System.Windows.Forms.Timer(Me.components)
        Me.TabControl_Advanced = New System.Windows.Forms.TabControl()
        Me.TabPage_NetWork = New System.Windows.Forms.TabPage()
        Me.Lbl_NBDB_Hash = New System.Windows.Forms.Label()
        Me.Lbl_NBDB_Ver = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Txt_TestCommSpan = New System.Windows.Forms.TextBox()
        Me.Btn_CommTest = New System.Windows.Forms.Button()
        Me.LblSWL1KeepAliveMaxSymbol = New System.Windows.Forms.Label()
        Me.Btn_StopCommTest = New System.Windows.Forms.Button()
        Me.btn_RTConnect = New System.Windows.Forms.Button()
        Me.ChkShowBrokerClientMsg = New System.Windows.Forms.CheckBox()
        Me.txt_HST = New System.Windows.Forms.TextBox()
        Me.LblSWL1KeepAliveMinSymbol = New System.Windows.Forms.Label()
        Me.btn_SendHSTMsg = New System.Windows.Forms.Button()
        Me.ChkShowRTMsg_Send = New System.Windows.Forms.CheckBox()
        Me.ListBox_RT_Rcv = New System.Windows.Forms.ListBox()
        Me.ChkShowMsgFromServer = New System.Windows.Forms.CheckBox()
        Me.BtnClrBrokerClientMsg = New System.Windows.Forms.Button()
        Me.btn_SendRTMsg = New System.Windows.Forms.Button()
        Me.TViewCliConnection = New System.Windows.Forms.TreeView()
        Me.RtxBrokerClientsMsg = New System.Windows.Forms.RichTextBox()
        Me.txt_RT = New System.Windows.Forms.TextBox()
        Me.BtnClrListBox_RT = New System.Windows.Forms.Button()
        Me.ListBox_RT_Send = New System.Windows.Forms.ListBox()
        Me.BtnClrListBox_HST = New System.Windows.Forms.Button()
        Me.TabPage_Test = New System.Windows.Forms.TabPage()
        Me.Lbl_CurrentDayCloseUseTime = New System.Windows.Forms.Label()
        Me.Btn_GetCurrentDayClose = New System.Windows.Forms.Button()
        Me.Lbl_L1MsgRcv = New System.Windows.Forms.Label()
        Me.Btn_ShowL1L2ReqList = New System.Windows.Forms.Button()
        Me.Dgv_L1Test = New System.Windows.Forms.DataGridView()
        Me.Col_Index_Test = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Col_Symbol_L1Test = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Col_DP_L1_Test = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Col_ReqUser_L1_Test = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Col_DP_L2_Test = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Col_ReqUser_L2_test = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.TabPage_L1Test = New System.Windows.Forms.TabPage()
        Me.Lbl_L2ReqUser = New System.Windows.Forms.Label()
        Me.Lbl_L1ReqUser = New System.Windows.Forms.Label()
        Me.Btn_ShowL1Req_US = New System.Windows.Forms.Button()
        Me.Btn_ShowL1Req_CA = New System.Windows.Forms.Button()
        Me.Dgv_L1ReqList = New System.Windows.Forms.DataGridView()
        Me.Col_Num = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Col_L1ReqSymbol = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Col_L1ReqSource = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Lbl_L1_Q_Info = New System.Windows.Forms.Label()
        Me.Lbl_L1_T_Info = New System.Windows.Forms.Label()
        Me.Lbl_L1_P_Info = New System.Windows.Forms.Label()
        Me.Lbl_L1_CurrentL1_Info = New System.Windows.Forms.Label()
        Me.Btn_GetL1RawData = New System.Windows.Forms.Button()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Txt_Symbol_L1_Raw = New System.Windows.Forms.TextBox()
        Me.TabPage_MsgRcvNum = New System.Windows.Forms.TabPage()
        Me.Lbl_MsgRcv_Num = New System.Windows.Forms.Label()
        Me.Panel_Accounts = New System.Windows.Forms.Panel()
        Me.TabAccountAll = New System.Windows.Forms.TabControl()
        Me.TabPage_Broker = New System.Windows.Forms.TabPage()
        Me.TabControl_Brokers = New System.Windows.Forms.TabControl()
        Me.TabPage_NB = New System.Windows.Forms.TabPage()
        Me.TabPage_DJ = New System.Windows.Forms.TabPage()
        Me.TabPage_QT = New System.Windows.Forms.TabPage()
        Me.TabPage_TDCA = New System.Windows.Forms.TabPage()
        Me.TabPage_TDUS = New System.Windows.Forms.TabPage()
        Me.TabPage_CI = New System.Windows.Forms.TabPage()
        Me.TabPage_IB = New System.Windows.Forms.TabPage()
        Me.TabPage_NotLinked = New System.Windows.Forms.TabPage()
        Me.ImageList_Brokers = New System.Windows.Forms.ImageList(Me.components)
        Me.TabPageAllAccount = New System.Windows.Forms.TabPage()
        Me.TabPageAccountDetail = New System.Windows.Forms.TabPage()
        Me.TabAccount = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.Panel_Settings = New System.Windows.Forms.Panel()
        Me.Btn_ClosePanelSetttings = New System.Windows.Forms.Button()
        Me.TabControl_Settings = New System.Windows.Forms.TabControl()
        Me.TabPage_LayOut = New System.Windows.Forms.TabPage()
        Me.Btn_SaveSettingAs = New System.Windows.Forms.Button()
        Me.Btn_LoadSavedSetting = New System.Windows.Forms.Button()
        Me.Btn_SaveDefaultSetting = New System.Windows.Forms.Button()
        Me.Btn_LoadDefaultSetting = New System.Windows.Forms.Button()
        Me.Btn_ResetAllWindows = New System.Windows.Forms.Button()
        Me.TabPage_Path = New System.Windows.Forms.TabPage()
        Me.Btn_FolderDialog_BrokerInfo = New System.Windows.Forms.Button()
        Me.Lbl_BrokerInfoPath = New System.Windows.Forms.Label()
        Me.Txt_BrokerInfoDir = New System.Windows.Forms.TextBox()
        Me.TabPage_Grid = New System.Windows.Forms.TabPage()
        Me.Grp_GridSettings = New System.Windows.Forms.GroupBox()
        Me.Lbl_CellGridColor = New System.Windows.Forms.Label()
        Me.Lbl_CellForeColor = New System.Windows.Forms.Label()
        Me.Lbl_CellBackColor = New System.Windows.Forms.Label()
        Me.Lbl_GridGridColor_Text = New System.Windows.Forms.Label()
        Me.Lbl_GridBackColor_Text = New System.Windows.Forms.Label()
        Me.Lbl_GridForeColor_Text = New System.Windows.Forms.Label()
        Me.Btn_GridSettingReset = New System.Windows.Forms.Button()
        Me.Btn_ChangeGridFontOther = New System.Windows.Forms.Button()
        Me.Lbl_GridFontGeneral = New System.Windows.Forms.Label()
        Me.Txt_GridRowHeight = New System.Windows.Forms.TextBox()
        Me.Lbl_RowHeight = New System.Windows.Forms.Label()
        Me.Btn_ChangeGridFontSymbol = New System.Windows.Forms.Button()
        Me.Lbl_GridFontSymbol = New System.Windows.Forms.Label()
        Me.Btn_RowHeightApply = New System.Windows.Forms.Button()
        Me.TabPage_AppShutDown = New System.Windows.Forms.TabPage()
        Me.Grp_AutoShutDn = New System.Windows.Forms.GroupBox()
        Me.Chk_ShutDownOnWeekend = New System.Windows.Forms.CheckBox()
        Me.Chk_AutoShutDown = New System.Windows.Forms.CheckBox()
        Me.Chk_ShutDownComputer = New System.Windows.Forms.CheckBox()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.Txt_ShutDownTime = New System.Windows.Forms.TextBox()
        Me.Btn_SaveUserSettings = New System.Windows.Forms.Button()
        Me.TabPage_Email = New System.Windows.Forms.TabPage()
        Me.Panel_EmailSetting = New System.Windows.Forms.Panel()
        Me.Txt_EmailPswd = New System.Windows.Forms.TextBox()
        Me.LinkLbl_EmailHelp = New System.Windows.Forms.LinkLabel()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.Cmb_EmailFrom = New System.Windows.Forms.ComboBox()
        Me.Txt_EmailTo = New System.Windows.Forms.TextBox()
        Me.Btn_ShowHideEmailPswd = New System.Windows.Forms.Button()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.Btn_SaveEmailSetting = New System.Windows.Forms.Button()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.TabPage_AlertSound = New System.Windows.Forms.TabPage()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.Chk_AlertSound = New System.Windows.Forms.CheckBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Txt_AlertSoundInterval = New System.Windows.Forms.TextBox()
        Me.TabPage_Chart = New System.Windows.Forms.TabPage()
        Me.Btn_ShowChart_Abr = New System.Windows.Forms.Button()
        Me.Grp_ChartSettings = New System.Windows.Forms.GroupBox()
        Me.Btn_Apply_ChartSetting = New System.Windows.Forms.Button()
        Me.Btn_SaveChartSetting = New System.Windows.Forms.Button()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.Chk_ExtHrsForIntradayChart = New System.Windows.Forms.CheckBox()
        Me.Lbl_RSIColor = New System.Windows.Forms.Label()
        Me.Lbl_ExMKTColor = New System.Windows.Forms.Label()
        Me.Lbl_DaySplitColor = New System.Windows.Forms.Label()
        Me.Lbl_BBDMColor = New System.Windows.Forms.Label()
        Me.Lbl_BBDColor = New System.Windows.Forms.Label()
        Me.Lbl_Color_BarInfoText = New System.Windows.Forms.Label()
        Me.Lbl_Color_BarInfoBack = New System.Windows.Forms.Label()
        Me.Lbl_Color_HeaderBack = New System.Windows.Forms.Label()
        Me.Lbl_ChartTextColor = New System.Windows.Forms.Label()
        Me.Lbl_Color_Avg1 = New System.Windows.Forms.Label()
        Me.Lbl_Color_Avg5 = New System.Windows.Forms.Label()
        Me.Lbl_Color_Avg2 = New System.Windows.Forms.Label()
        Me.Lbl_Color_Avg4 = New System.Windows.Forms.Label()
        Me.Lbl_Color_Avg3 = New System.Windows.Forms.Label()
        Me.Lbl_ChartBackColor = New System.Windows.Forms.Label()
        Me.Lbl_ChartBackColor_Abr = New System.Windows.Forms.Label()
        Me.Lbl_ColorVolume = New System.Windows.Forms.Label()
        Me.Lbl_BarBoarderColor = New System.Windows.Forms.Label()
        Me.Lbl_UpBarColor = New System.Windows.Forms.Label()
        Me.Lbl_DnBarColor = New System.Windows.Forms.Label()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.Label32 = New System.Windows.Forms.Label()
        Me.Label31 = New System.Windows.Forms.Label()
        Me.Label30 = New System.Windows.Forms.Label()
        Me.Label34 = New System.Windows.Forms.Label()
        Me.Btn_RemoveImg = New System.Windows.Forms.Button()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.Btn_BackGroundImg = New System.Windows.Forms.Button()
        Me.Lbl_BackColor2 = New System.Windows.Forms.Label()
        Me.Txt_ChartBackGroundImg = New System.Windows.Forms.TextBox()
        Me.Label33 = New System.Windows.Forms.Label()
        Me.Label35 = New System.Windows.Forms.Label()
        Me.Label36 = New System.Windows.Forms.Label()
        Me.Label37 = New System.Windows.Forms.Label()
        Me.Label38 = New System.Windows.Forms.Label()
        Me.Label39 = New System.Windows.Forms.Label()
        Me.Label40 = New System.Windows.Forms.Label()
        Me.Label41 = New System.Windows.Forms.Label()
        Me.Label42 = New System.Windows.Forms.Label()
        Me.Label43 = New System.Windows.Forms.Label()
        Me.TabPage3 = New System.Windows.Forms.TabPage()
        Me.TabPage_Order = New System.Windows.Forms.TabPage()
        Me.Lbl_WarningForConfirmAutoTrade = New System.Windows.Forms.Label()
        Me.Chk_ConfirmAutoOrder = New System.Windows.Forms.CheckBox()
        Me.Chk_ConfirmCancelOrder = New System.Windows.Forms.CheckBox()
        Me.Btn_ConfirmOrders = New System.Windows.Forms.Button()
        Me.Chk_ConfirmLMTOrder = New System.Windows.Forms.CheckBox()
        Me.Chk_ConfirmMKTOrder = New System.Windows.Forms.CheckBox()
        Me.TabPage_PropertyMaps = New System.Windows.Forms.TabPage()
        Me.Btn_SaveMapSettings = New System.Windows.Forms.Button()
        Me.Lbl_ApiKeyNote = New System.Windows.Forms.Label()
        Me.Txt_PropertyMapLocation = New System.Windows.Forms.TextBox()
        Me.Txt_MapApiKey = New System.Windows.Forms.TextBox()
        Me.Lbl_PropertyMapLocation = New System.Windows.Forms.Label()
        Me.Lbl_GoogleMapApiKey = New System.Windows.Forms.Label()
        Me.LinkLbl_Detail_10 = New System.Windows.Forms.LinkLabel()
        Me.LinkLbl_Detail_9 = New System.Windows.Forms.LinkLabel()
        Me.LinkLbl_Detail_8 = New System.Windows.Forms.LinkLabel()
        Me.LinkLbl_Detail_7 = New System.Windows.Forms.LinkLabel()
        Me.LinkLbl_Detail_6 = New System.Windows.Forms.LinkLabel()
        Me.LinkLbl_Detail_5 = New System.Windows.Forms.LinkLabel()
        Me.LinkLbl_Detail_4 = New System.Windows.Forms.LinkLabel()
        Me.LinkLbl_Detail_3 = New System.Windows.Forms.LinkLabel()
        Me.LinkLbl_Detail_2 = New System.Windows.Forms.LinkLabel()
        Me.LinkLbl_Detail_1 = New System.Windows.Forms.LinkLabel()
        Me.LinkLbl_IndexCharts = New System.Windows.Forms.LinkLabel()
        Me.LinkLbl_MultiChart = New System.Windows.Forms.LinkLabel()
        Me.LinkLbl_AdvancedChart = New System.Windows.Forms.LinkLabel()
        Me.ListBoxReminder = New System.Windows.Forms.ListBox()
        Me.TxtReminderInput = New System.Windows.Forms.TextBox()
        Me.BtnAddRemind = New System.Windows.Forms.Button()
        Me.Panel_Alarm = New System.Windows.Forms.Panel()
        Me.Btn_ClosePanelAlarm = New System.Windows.Forms.Button()
        Me.ListBox1 = New System.Windows.Forms.ListBox()
        Me.Panel_Help = New System.Windows.Forms.Panel()
        Me.Lbl_InfoFeedBack = New System.Windows.Forms.Label()
        Me.Btn_SendInfoFeedBack = New System.Windows.Forms.Button()
        Me.Txt_InfoFeedBack = New System.Windows.Forms.TextBox()
        Me.Btn_CloseHelp = New System.Windows.Forms.Button()
        Me.LnkLbl_HowToInstallElleTo = New System.Windows.Forms.LinkLabel()
        Me.LnkLbl_HowToUseElleTo = New System.Windows.Forms.LinkLabel()
        Me.TabControlMap = New System.Windows.Forms.TabControl()
        Me.TabPageSectorMap = New System.Windows.Forms.TabPage()
        Me.TreeViewSectorMap = New System.Windows.Forms.TreeView()
        Me.TabPageCompany = New System.Windows.Forms.TabPage()
        Me.TreeViewCompany = New System.Windows.Forms.TreeView()
        Me.TabPage_MapManagement = New System.Windows.Forms.TabPage()
        Me.TabPage_MapSettings = New System.Windows.Forms.TabPage()
        Me.Txt_ScrollScreenLabelGap = New System.Windows.Forms.TextBox()
        Me.Label46 = New System.Windows.Forms.Label()
        Me.Btn_ApplyScrollLabelLength = New System.Windows.Forms.Button()
        Me.Label45 = New System.Windows.Forms.Label()
        Me.Txt_ScrollScreenLabelLength = New System.Windows.Forms.TextBox()
        Me.Btn_RemoveScrollScreenSymbol = New System.Windows.Forms.Button()
        Me.Btn_AddScrollScreenSymbol = New System.Windows.Forms.Button()
        Me.lbl_ScrollScreenSymbol = New System.Windows.Forms.Label()
        Me.txt_SymbolScrollScreen = New System.Windows.Forms.TextBox()
        Me.ListBox_SymbolScrollScreen = New System.Windows.Forms.ListBox()
        Me.Btn_RestoreUI = New System.Windows.Forms.Button()
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip()
        Me.TSSL_IP = New System.Windows.Forms.ToolStripStatusLabel()
        Me.LblRTStatus = New System.Windows.Forms.ToolStripStatusLabel()
        Me.TSSL_L1 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.TSSL_L2 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.TSSL_Spring = New System.Windows.Forms.ToolStripStatusLabel()
        Me.TSSL_LocalClock = New System.Windows.Forms.ToolStripStatusLabel()
        Me.TimerClock = New System.Windows.Forms.Timer(Me.components)
        Me.SaveFileDialog1 = New System.Windows.Forms.SaveFileDialog()
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog()
        Me.Timer_UpdateUI = New System.Windows.Forms.Timer(Me.components)
        Me.WebLinksBindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.ToolTip_FrmMain = New System.Windows.Forms.ToolTip(Me.components)
        Me.Timer_HeartBeat = New System.Windows.Forms.Timer(Me.components)
        Me.ToolTip_Dgv = New System.Windows.Forms.ToolTip(Me.components)
        Me.DataGridViewTextBoxColumn10 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn11 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn7 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn3 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn4 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewCheckBoxColumn1 = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.DataGridViewTextBoxColumn13 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn5 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn16 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn6 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn8 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn14 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn12 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridView1 = New System.Windows.Forms.DataGridView()
        Me.DataGridViewTextBoxColumn9 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn15 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ComboBox1 = New System.Windows.Forms.ComboBox()
        Me.TreeView1 = New System.Windows.Forms.TreeView()
        Me.ColorDialog_Chart = New System.Windows.Forms.ColorDialog()
        Me.Timer_ScroolScreenInfo = New System.Windows.Forms.Timer(Me.components)
        Me.Panel_ScrollScreen = New System.Windows.Forms.Panel()
        Me.Timer_GridScroll_ReqL1 = New System.Windows.Forms.Timer(Me.components)
        Me.Panel_ScrollScreenSetting = New System.Windows.Forms.Panel()
        Me.Btn_CloseScrollScreenSetting = New System.Windows.Forms.Button()
        Me.Btn_ScrollScreenSetting = New System.Windows.Forms.Button()
        Me.Btn_Accounts = New System.Windows.Forms.Button()
        Me.ImageList_MainButton = New System.Windows.Forms.ImageList(Me.components)
        Me.Btn_TopList = New System.Windows.Forms.Button()
        Me.Btn_News = New System.Windows.Forms.Button()
        Me.Btn_Webs = New System.Windows.Forms.Button()
        Me.Btn_Chat = New System.Windows.Forms.Button()
        Me.Btn_Search = New System.Windows.Forms.Button()
        Me.Btn_Strategy = New System.Windows.Forms.Button()
        Me.Btn_AutoTrade = New System.Windows.Forms.Button()
        Me.Btn_Reminder = New System.Windows.Forms.Button()
        Me.Btn_Alerts = New System.Windows.Forms.Button()
        Me.Btn_ClockAlarm = New System.Windows.Forms.Button()
        Me.Btn_Settings = New System.Windows.Forms.Button()
        Me.Btn_Help = New System.Windows.Forms.Button()
        Me.Btn_PropertyMap = New System.Windows.Forms.Button()
        Me.Panel_PropertyMap = New System.Windows.Forms.Panel()
        Me.Btn_ClosePropertyMap = New System.Windows.Forms.Button()
        Me.Panel_Main = New System.Windows.Forms.Panel()
        Me.Panel_FearGreedSetting = New System.Windows.Forms.Panel()
        Me.Btn_ShowDlgSoundFile = New System.Windows.Forms.Button()
        Me.Txt_FGI_Alert_SoundFile = New System.Windows.Forms.TextBox()
        Me.Chk_FGI_Alert_FirstTimeOnly = New System.Windows.Forms.CheckBox()
        Me.Chk_FreaGreedAlert_SoundEnable = New System.Windows.Forms.CheckBox()
        Me.Chk_FearGreed_Alert_Max = New System.Windows.Forms.CheckBox()
        Me.Chk_FearGreed_Alert_Min = New System.Windows.Forms.CheckBox()
        Me.Btn_Close_PanelFearGreedSetting = New System.Windows.Forms.Button()
        Me.Txt_FearGreed_Alert_Max = New System.Windows.Forms.TextBox()
        Me.Btn_FearGreed_Setting_Save = New System.Windows.Forms.Button()
        Me.Txt_FearGreed_Alert_Min = New System.Windows.Forms.TextBox()
        Me.Panel_Advanced = New System.Windows.Forms.Panel()
        Me.Panel_Reminder = New System.Windows.Forms.Panel()
        Me.Btn_WatchList = New System.Windows.Forms.Button()
        Me.Btn_Advanced = New System.Windows.Forms.Button()
        Me.Timer_DelayToShowToolTip = New System.Windows.Forms.Timer(Me.components)
        Me.Btn_SortUSList = New System.Windows.Forms.Button()
        Me.LinkLbl_FearGreedCNN = New System.Windows.Forms.LinkLabel()
        Me.FontDialog_Atom = New System.Windows.Forms.FontDialog()
        Me.Lbl_L1MsgIndicator = New System.Windows.Forms.Label()
        Me.Lbl_CheckCommRcv = New System.Windows.Forms.Label()
        Me.Lbl_SocketStatus = New System.Windows.Forms.Label()
        Me.Btn_LogIn = New System.Windows.Forms.Button()
        Me.Btn_Setting_FearGreedIndex = New System.Windows.Forms.Button()
        Me.Lbl_AfterEdit_Times = New System.Windows.Forms.Label()
        Me.TabControl_Advanced.SuspendLayout()
        Me.TabPage_NetWork.SuspendLayout()
        Me.TabPage_Test.SuspendLayout()
        CType(Me.Dgv_L1Test, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage_L1Test.SuspendLayout()
        CType(Me.Dgv_L1ReqList, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage_MsgRcvNum.SuspendLayout()
        Me.Panel_Accounts.SuspendLayout()
        Me.TabAccountAll.SuspendLayout()
        Me.TabPage_Broker.SuspendLayout()
        Me.TabControl_Brokers.SuspendLayout()
        Me.TabPageAccountDetail.SuspendLayout()
        Me.TabAccount.SuspendLayout()
        Me.Panel_Settings.SuspendLayout()
        Me.TabControl_Settings.SuspendLayout()
        Me.TabPage_LayOut.SuspendLayout()
        Me.TabPage_Path.SuspendLayout()
        Me.TabPage_Grid.SuspendLayout()
        Me.Grp_GridSettings.SuspendLayout()
        Me.TabPage_AppShutDown.SuspendLayout()
        Me.Grp_AutoShutDn.SuspendLayout()
        Me.TabPage_Email.SuspendLayout()
        Me.Panel_EmailSetting.SuspendLayout()
        Me.TabPage_AlertSound.SuspendLayout()
        Me.TabPage_Chart.SuspendLayout()
        Me.Grp_ChartSettings.SuspendLayout()
        Me.TabControl1.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        Me.TabPage_Order.SuspendLayout()
        Me.TabPage_PropertyMaps.SuspendLayout()
        Me.Panel_Alarm.SuspendLayout()
        Me.Panel_Help.SuspendLayout()
        Me.TabControlMap.SuspendLayout()
        Me.TabPageSectorMap.SuspendLayout()
        Me.TabPageCompany.SuspendLayout()
        Me.StatusStrip1.SuspendLayout()
        CType(Me.WebLinksBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel_ScrollScreenSetting.SuspendLayout()
        Me.Panel_PropertyMap.SuspendLayout()
        Me.Panel_Main.SuspendLayout()
        Me.Panel_FearGreedSetting.SuspendLayout()
        Me.Panel_Advanced.SuspendLayout()
        Me.Panel_Reminder.SuspendLayout()
        Me.SuspendLayout()
        '
        'lblSubNum
        '
        Me.lblSubNum.AutoSize = True
        Me.lblSubNum.Location = New System.Drawing.Point(567, 9)
        Me.lblSubNum.Name = "lblSubNum"
        Me.lblSubNum.Size = New System.Drawing.Size(0, 15)
        Me.lblSubNum.TabIndex = 13
        '
        'TimerAlarmChk
        '
        Me.TimerAlarmChk.Interval = 8000
        '
        'TabControl_Advanced
        '
        Me.TabControl_Advanced.Controls.Add(Me.TabPage_NetWork)
        Me.TabControl_Advanced.Controls.Add(Me.TabPage_Test)
        Me.TabControl_Advanced.Controls.Add(Me.TabPage_L1Test)
        Me.TabControl_Advanced.Controls.Add(Me.TabPage_MsgRcvNum)
        Me.TabControl_Advanced.Location = New System.Drawing.Point(11, 15)
        Me.TabControl_Advanced.Multiline = True
        Me.TabControl_Advanced.Name = "TabControl_Advanced"
        Me.TabControl_Advanced.SelectedIndex = 0
        Me.TabControl_Advanced.Size = New System.Drawing.Size(1018, 450)
        Me.TabControl_Advanced.TabIndex = 0
        '
        'TabPage_NetWork
        '
        Me.TabPage_NetWork.Controls.Add(Me.Lbl_NBDB_Hash)
        Me.TabPage_NetWork.Controls.Add(Me.Lbl_NBDB_Ver)
        Me.TabPage_NetWork.Controls.Add(Me.Label1)
        Me.TabPage_NetWork.Controls.Add(Me.Txt_TestCommSpan)
        Me.TabPage_NetWork.Controls.Add(Me.Btn_CommTest)
        Me.TabPage_NetWork.Controls.Add(Me.LblSWL1KeepAliveMaxSymbol)
        Me.TabPage_NetWork.Controls.Add(Me.Btn_StopCommTest)
        Me.TabPage_NetWork.Controls.Add(Me.btn_RTConnect)
        Me.TabPage_NetWork.Controls.Add(Me.ChkShowBrokerClientMsg)
        Me.TabPage_NetWork.Controls.Add(Me.txt_HST)
        Me.TabPage_NetWork.Controls.Add(Me.LblSWL1KeepAliveMinSymbol)
        Me.TabPage_NetWork.Controls.Add(Me.btn_SendHSTMsg)
        Me.TabPage_NetWork.Controls.Add(Me.ChkShowRTMsg_Send)
        Me.TabPage_NetWork.Controls.Add(Me.ListBox_RT_Rcv)
        Me.TabPage_NetWork.Controls.Add(Me.ChkShowMsgFromServer)
        Me.TabPage_NetWork.Controls.Add(Me.BtnClrBrokerClientMsg)
        Me.TabPage_NetWork.Controls.Add(Me.btn_SendRTMsg)
        Me.TabPage_NetWork.Controls.Add(Me.TViewCliConnection)
        Me.TabPage_NetWork.Controls.Add(Me.RtxBrokerClientsMsg)
        Me.TabPage_NetWork.Controls.Add(Me.txt_RT)
        Me.TabPage_NetWork.Controls.Add(Me.BtnClrListBox_RT)
        Me.TabPage_NetWork.Controls.Add(Me.ListBox_RT_Send)
        Me.TabPage_NetWork.Controls.Add(Me.BtnClrListBox_HST)
        Me.TabPage_NetWork.Location = New System.Drawing.Point(4, 24)
        Me.TabPage_NetWork.Name = "TabPage_NetWork"
        Me.TabPage_NetWork.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage_NetWork.Size = New System.Drawing.Size(1010, 422)
        Me.TabPage_NetWork.TabIndex = 1
        Me.TabPage_NetWork.Text = "NetWorkMsg"
        Me.TabPage_NetWork.UseVisualStyleBackColor = True
        '
        'Lbl_NBDB_Hash
        '
        Me.Lbl_NBDB_Hash.AutoSize = True
        Me.Lbl_NBDB_Hash.Location = New System.Drawing.Point(785, 133)
        Me.Lbl_NBDB_Hash.Name = "Lbl_NBDB_Hash"
        Me.Lbl_NBDB_Hash.Size = New System.Drawing.Size(91, 15)
        Me.Lbl_NBDB_Hash.TabIndex = 171
        Me.Lbl_NBDB_Hash.Text = "Lbl_NBDB_Hash"
        '
        'Lbl_NBDB_Ver
        '
        Me.Lbl_NBDB_Ver.AutoSize = True
        Me.Lbl_NBDB_Ver.Location = New System.Drawing.Point(785, 101)
        Me.Lbl_NBDB_Ver.Name = "Lbl_NBDB_Ver"
        Me.Lbl_NBDB_Ver.Size = New System.Drawing.Size(80, 15)
        Me.Lbl_NBDB_Ver.TabIndex = 170
        Me.Lbl_NBDB_Ver.Text = "Lbl_NBDB_Ver"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(518, 9)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(12, 15)
        Me.Label1.TabIndex = 169
        Me.Label1.Text = "s"
        '
        'Txt_TestCommSpan
        '
        Me.Txt_TestCommSpan.Location = New System.Drawing.Point(498, 7)
        Me.Txt_TestCommSpan.Name = "Txt_TestCommSpan"
        Me.Txt_TestCommSpan.Size = New System.Drawing.Size(18, 23)
        Me.Txt_TestCommSpan.TabIndex = 168
        Me.Txt_TestCommSpan.Text = "5"
        '
        'Btn_CommTest
        '
        Me.Btn_CommTest.BackColor = System.Drawing.Color.FromArgb(255, 224, 192)
        Me.Btn_CommTest.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Btn_CommTest.Font = New System.Drawing.Font("Segoe UI", 8.25F)
        Me.Btn_CommTest.Location = New System.Drawing.Point(543, 6)
        Me.Btn_CommTest.Name = "Btn_CommTest"
        Me.Btn_CommTest.Size = New System.Drawing.Size(76, 22)
        Me.Btn_CommTest.TabIndex = 167
        Me.Btn_CommTest.Text = "通信测试"
        Me.Btn_CommTest.UseVisualStyleBackColor = False
        '
        'LblSWL1KeepAliveMaxSymbol
        '
        Me.LblSWL1KeepAliveMaxSymbol.AutoSize = True
        Me.LblSWL1KeepAliveMaxSymbol.Location = New System.Drawing.Point(787, 59)
        Me.LblSWL1KeepAliveMaxSymbol.Name = "LblSWL1KeepAliveMaxSymbol"
        Me.LblSWL1KeepAliveMaxSymbol.Size = New System.Drawing.Size(133, 15)
        Me.LblSWL1KeepAliveMaxSymbol.TabIndex = 35
        Me.LblSWL1KeepAliveMaxSymbol.Text = "L1KeepAliveMaxSymbol"
        '
        'Btn_StopCommTest
        '
        Me.Btn_StopCommTest.BackColor = System.Drawing.Color.FromArgb(255, 224, 192)
        Me.Btn_StopCommTest.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Btn_StopCommTest.Font = New System.Drawing.Font("Segoe UI", 8.25F)
        Me.Btn_StopCommTest.Location = New System.Drawing.Point(630, 6)
        Me.Btn_StopCommTest.Name = "Btn_StopCommTest"
        Me.Btn_StopCommTest.Size = New System.Drawing.Size(76, 22)
        Me.Btn_StopCommTest.TabIndex = 166
        Me.Btn_StopCommTest.Text = "停止测试"
        Me.Btn_StopCommTest.UseVisualStyleBackColor = False
        '
        'btn_RTConnect
        '
        Me.btn_RTConnect.Location = New System.Drawing.Point(6, 6)
        Me.btn_RTConnect.Name = "btn_RTConnect"
        Me.btn_RTConnect.Size = New System.Drawing.Size(171, 22)
        Me.btn_RTConnect.TabIndex = 20
        Me.btn_RTConnect.Text = "Connect to DataCentre Server"
        Me.btn_RTConnect.UseVisualStyleBackColor = True
        '
        'ChkShowBrokerClientMsg
        '
        Me.ChkShowBrokerClientMsg.AutoSize = True
        Me.ChkShowBrokerClientMsg.Location = New System.Drawing.Point(507, 721)
        Me.ChkShowBrokerClientMsg.Name = "ChkShowBrokerClientMsg"
        Me.ChkShowBrokerClientMsg.Size = New System.Drawing.Size(144, 19)
        Me.ChkShowBrokerClientMsg.TabIndex = 33
        Me.ChkShowBrokerClientMsg.Text = "ShowBrokerClient_Rcv"
        Me.ChkShowBrokerClientMsg.UseVisualStyleBackColor = True
        '
        'txt_HST
        '
        Me.txt_HST.Location = New System.Drawing.Point(498, 575)
        Me.txt_HST.Name = "txt_HST"
        Me.txt_HST.Size = New System.Drawing.Size(104, 23)
        Me.txt_HST.TabIndex = 23
        '
        'LblSWL1KeepAliveMinSymbol
        '
        Me.LblSWL1KeepAliveMinSymbol.AutoSize = True
        Me.LblSWL1KeepAliveMinSymbol.Location = New System.Drawing.Point(785, 37)
        Me.LblSWL1KeepAliveMinSymbol.Name = "LblSWL1KeepAliveMinSymbol"
        Me.LblSWL1KeepAliveMinSymbol.Size = New System.Drawing.Size(132, 15)
        Me.LblSWL1KeepAliveMinSymbol.TabIndex = 34
        Me.LblSWL1KeepAliveMinSymbol.Text = "L1KeepAliveMinSymbol"
        '
        'btn_SendHSTMsg
        '
        Me.btn_SendHSTMsg.Location = New System.Drawing.Point(614, 575)
        Me.btn_SendHSTMsg.Name = "btn_SendHSTMsg"
        Me.btn_SendHSTMsg.Size = New System.Drawing.Size(110, 23)
        Me.btn_SendHSTMsg.TabIndex = 22
        Me.btn_SendHSTMsg.Text = "发送HST申请"
        Me.btn_SendHSTMsg.UseVisualStyleBackColor = True
        '
        'ChkShowRTMsg_Send
        '
        Me.ChkShowRTMsg_Send.AutoSize = True
        Me.ChkShowRTMsg_Send.Location = New System.Drawing.Point(278, 12)
        Me.ChkShowRTMsg_Send.Name = "ChkShowRTMsg_Send"
        Me.ChkShowRTMsg_Send.Size = New System.Drawing.Size(122, 19)
        Me.ChkShowRTMsg_Send.TabIndex = 24
        Me.ChkShowRTMsg_Send.Text = "ShowRTMsg_Send"
        Me.ChkShowRTMsg_Send.UseVisualStyleBackColor = True
        '
        'ListBox_RT_Rcv
        '
        Me.ListBox_RT_Rcv.FormattingEnabled = True
        Me.ListBox_RT_Rcv.Location = New System.Drawing.Point(483, 31)
        Me.ListBox_RT_Rcv.Name = "ListBox_RT_Rcv"
        Me.ListBox_RT_Rcv.Size = New System.Drawing.Size(273, 379)
        Me.ListBox_RT_Rcv.TabIndex = 21
        '
        'ChkShowMsgFromServer
        '
        Me.ChkShowMsgFromServer.AutoSize = True
        Me.ChkShowMsgFromServer.Location = New System.Drawing.Point(722, 11)
        Me.ChkShowMsgFromServer.Name = "ChkShowMsgFromServer"
        Me.ChkShowMsgFromServer.Size = New System.Drawing.Size(115, 19)
        Me.ChkShowMsgFromServer.TabIndex = 25
        Me.ChkShowMsgFromServer.Text = "ShowRTMsg_Rcv"
        Me.ChkShowMsgFromServer.UseVisualStyleBackColor = True
        '
        'BtnClrBrokerClientMsg
        '
        Me.BtnClrBrokerClientMsg.Location = New System.Drawing.Point(649, 717)
        Me.BtnClrBrokerClientMsg.Name = "BtnClrBrokerClientMsg"
        Me.BtnClrBrokerClientMsg.Size = New System.Drawing.Size(75, 23)
        Me.BtnClrBrokerClientMsg.TabIndex = 32
        Me.BtnClrBrokerClientMsg.Text = "Clear"
        Me.BtnClrBrokerClientMsg.UseVisualStyleBackColor = True
        '
        'btn_SendRTMsg
        '
        Me.btn_SendRTMsg.Location = New System.Drawing.Point(122, 581)
        Me.btn_SendRTMsg.Name = "btn_SendRTMsg"
        Me.btn_SendRTMsg.Size = New System.Drawing.Size(108, 21)
        Me.btn_SendRTMsg.TabIndex = 19
        Me.btn_SendRTMsg.Text = "发送实时申请"
        Me.btn_SendRTMsg.UseVisualStyleBackColor = True
        '
        'TViewCliConnection
        '
        Me.TViewCliConnection.Location = New System.Drawing.Point(5, 636)
        Me.TViewCliConnection.Name = "TViewCliConnection"
        Me.TViewCliConnection.Size = New System.Drawing.Size(409, 92)
        Me.TViewCliConnection.TabIndex = 26
        '
        'RtxBrokerClientsMsg
        '
        Me.RtxBrokerClientsMsg.Location = New System.Drawing.Point(1, 746)
        Me.RtxBrokerClientsMsg.Name = "RtxBrokerClientsMsg"
        Me.RtxBrokerClientsMsg.Size = New System.Drawing.Size(725, 302)
        Me.RtxBrokerClientsMsg.TabIndex = 31
        Me.RtxBrokerClientsMsg.Text = ""
        '
        'txt_RT
        '
        Me.txt_RT.Location = New System.Drawing.Point(6, 582)
        Me.txt_RT.Name = "txt_RT"
        Me.txt_RT.Size = New System.Drawing.Size(110, 23)
        Me.txt_RT.TabIndex = 18
        '
        'BtnClrListBox_RT
        '
        Me.BtnClrListBox_RT.Location = New System.Drawing.Point(415, 9)
        Me.BtnClrListBox_RT.Name = "BtnClrListBox_RT"
        Me.BtnClrListBox_RT.Size = New System.Drawing.Size(64, 20)
        Me.BtnClrListBox_RT.TabIndex = 28
        Me.BtnClrListBox_RT.Text = "Clear"
        Me.BtnClrListBox_RT.UseVisualStyleBackColor = True
        '
        'ListBox_RT_Send
        '
        Me.ListBox_RT_Send.FormattingEnabled = True
        Me.ListBox_RT_Send.Location = New System.Drawing.Point(5, 31)
        Me.ListBox_RT_Send.Name = "ListBox_RT_Send"
        Me.ListBox_RT_Send.Size = New System.Drawing.Size(474, 379)
        Me.ListBox_RT_Send.TabIndex = 17
        '
        'BtnClrListBox_HST
        '
        Me.BtnClrListBox_HST.Location = New System.Drawing.Point(853, 9)
        Me.BtnClrListBox_HST.Name = "BtnClrListBox_HST"
        Me.BtnClrListBox_HST.Size = New System.Drawing.Size(64, 20)
        Me.BtnClrListBox_HST.TabIndex = 29
        Me.BtnClrListBox_HST.Text = "Clear"
        Me.BtnClrListBox_HST.UseVisualStyleBackColor = True
        '
        'TabPage_Test
        '
        Me.TabPage_Test.Controls.Add(Me.Lbl_CurrentDayCloseUseTime)
        Me.TabPage_Test.Controls.Add(Me.Btn_GetCurrentDayClose)
        Me.TabPage_Test.Controls.Add(Me.Lbl_L1MsgRcv)
        Me.TabPage_Test.Controls.Add(Me.Btn_ShowL1L2ReqList)
        Me.TabPage_Test.Controls.Add(Me.Dgv_L1Test)
        Me.TabPage_Test.Location = New System.Drawing.Point(4, 24)
        Me.TabPage_Test.Name = "TabPage_Test"
        Me.TabPage_Test.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage_Test.Size = New System.Drawing.Size(1010, 422)
        Me.TabPage_Test.TabIndex = 10
        Me.TabPage_Test.Text = "Test"
        Me.TabPage_Test.UseVisualStyleBackColor = True
        '
        'Lbl_CurrentDayCloseUseTime
        '
        Me.Lbl_CurrentDayCloseUseTime.AutoSize = True
        Me.Lbl_CurrentDayCloseUseTime.BackColor = System.Drawing.Color.FromArgb(192, 255, 192)
        Me.Lbl_CurrentDayCloseUseTime.Location = New System.Drawing.Point(528, 10)
        Me.Lbl_CurrentDayCloseUseTime.Name = "Lbl_CurrentDayCloseUseTime"
        Me.Lbl_CurrentDayCloseUseTime.Size = New System.Drawing.Size(56, 15)
        Me.Lbl_CurrentDayCloseUseTime.TabIndex = 250
        Me.Lbl_CurrentDayCloseUseTime.Text = "UseTime:"
        '
        'Btn_GetCurrentDayClose
        '
        Me.Btn_GetCurrentDayClose.Location = New System.Drawing.Point(625, 4)
        Me.Btn_GetCurrentDayClose.Name = "Btn_GetCurrentDayClose"
        Me.Btn_GetCurrentDayClose.Size = New System.Drawing.Size(138, 23)
        Me.Btn_GetCurrentDayClose.TabIndex = 249
        Me.Btn_GetCurrentDayClose.Text = "GetCurrentDayClose"
        Me.Btn_GetCurrentDayClose.UseVisualStyleBackColor = True
        '
        'Lbl_L1MsgRcv
        '
        Me.Lbl_L1MsgRcv.AutoSize = True
        Me.Lbl_L1MsgRcv.Location = New System.Drawing.Point(123, 7)
        Me.Lbl_L1MsgRcv.Name = "Lbl_L1MsgRcv"
        Me.Lbl_L1MsgRcv.Size = New System.Drawing.Size(61, 15)
        Me.Lbl_L1MsgRcv.TabIndex = 248
        Me.Lbl_L1MsgRcv.Text = "L1MsgRcv"
        '
        'Btn_ShowL1L2ReqList
        '
        Me.Btn_ShowL1L2ReqList.Location = New System.Drawing.Point(6, 3)
        Me.Btn_ShowL1L2ReqList.Name = "Btn_ShowL1L2ReqList"
        Me.Btn_ShowL1L2ReqList.Size = New System.Drawing.Size(87, 21)
        Me.Btn_ShowL1L2ReqList.TabIndex = 247
        Me.Btn_ShowL1L2ReqList.Text = "ShowL1L2Req"
        Me.Btn_ShowL1L2ReqList.UseVisualStyleBackColor = True
        '
        'Dgv_L1Test
        '
        Me.Dgv_L1Test.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Dgv_L1Test.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.Dgv_L1Test.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Col_Index_Test, Me.Col_Symbol_L1Test, Me.Col_DP_L1_Test, Me.Col_ReqUser_L1_Test, Me.Col_DP_L2_Test, Me.Col_ReqUser_L2_test})
        Me.Dgv_L1Test.Location = New System.Drawing.Point(6, 28)
        Me.Dgv_L1Test.Name = "Dgv_L1Test"
        Me.Dgv_L1Test.RowHeadersWidth = 62
        Me.Dgv_L1Test.Size = New System.Drawing.Size(998, 388)
        Me.Dgv_L1Test.TabIndex = 246
        Me.Dgv_L1Test.Tag = "Dgv_L1Test"
        '
        'Col_Index_Test
        '
        Me.Col_Index_Test.HeaderText = "No."
        Me.Col_Index_Test.MinimumWidth = 8
        Me.Col_Index_Test.Name = "Col_Index_Test"
        Me.Col_Index_Test.Width = 30
        '
        'Col_Symbol_L1Test
        '
        Me.Col_Symbol_L1Test.HeaderText = "Symbol"
        Me.Col_Symbol_L1Test.MinimumWidth = 8
        Me.Col_Symbol_L1Test.Name = "Col_Symbol_L1Test"
        Me.Col_Symbol_L1Test.Width = 150
        '
        'Col_DP_L1_Test
        '
        Me.Col_DP_L1_Test.HeaderText = "DP_L1"
        Me.Col_DP_L1_Test.MinimumWidth = 8
        Me.Col_DP_L1_Test.Name = "Col_DP_L1_Test"
        Me.Col_DP_L1_Test.Width = 150
        '
        'Col_ReqUser_L1_Test
        '
        Me.Col_ReqUser_L1_Test.HeaderText = "ReqUser_L1"
        Me.Col_ReqUser_L1_Test.MinimumWidth = 8
        Me.Col_ReqUser_L1_Test.Name = "Col_ReqUser_L1_Test"
        Me.Col_ReqUser_L1_Test.Width = 150
        '
        'Col_DP_L2_Test
        '
        Me.Col_DP_L2_Test.HeaderText = "DP_L2"
        Me.Col_DP_L2_Test.MinimumWidth = 8
        Me.Col_DP_L2_Test.Name = "Col_DP_L2_Test"
        Me.Col_DP_L2_Test.Width = 150
        '
        'Col_ReqUser_L2_test
        '
        Me.Col_ReqUser_L2_test.HeaderText = "ReqUser_L2"
        Me.Col_ReqUser_L2_test.MinimumWidth = 8
        Me.Col_ReqUser_L2_test.Name = "Col_ReqUser_L2_test"
        Me.Col_ReqUser_L2_test.Width = 150
        '
        'TabPage_L1Test
        '
        Me.TabPage_L1Test.Controls.Add(Me.Lbl_L2ReqUser)
        Me.TabPage_L1Test.Controls.Add(Me.Lbl_L1ReqUser)
        Me.TabPage_L1Test.Controls.Add(Me.Btn_ShowL1Req_US)
        Me.TabPage_L1Test.Controls.Add(Me.Btn_ShowL1Req_CA)
        Me.TabPage_L1Test.Controls.Add(Me.Dgv_L1ReqList)
        Me.TabPage_L1Test.Controls.Add(Me.Lbl_L1_Q_Info)
        Me.TabPage_L1Test.Controls.Add(Me.Lbl_L1_T_Info)
        Me.TabPage_L1Test.Controls.Add(Me.Lbl_L1_P_Info)
        Me.TabPage_L1Test.Controls.Add(Me.Lbl_L1_CurrentL1_Info)
        Me.TabPage_L1Test.Controls.Add(Me.Btn_GetL1RawData)
        Me.TabPage_L1Test.Controls.Add(Me.Label2)
        Me.TabPage_L1Test.Controls.Add(Me.Txt_Symbol_L1_Raw)
        Me.TabPage_L1Test.Location = New System.Drawing.Point(4, 24)
        Me.TabPage_L1Test.Name = "TabPage_L1Test"
        Me.TabPage_L1Test.Size = New System.Drawing.Size(1010, 422)
        Me.TabPage_L1Test.TabIndex = 11
        Me.TabPage_L1Test.Text = "L1Test"
        Me.TabPage_L1Test.UseVisualStyleBackColor = True
        '
        'Lbl_L2ReqUser
        '
        Me.Lbl_L2ReqUser.Location = New System.Drawing.Point(16, 111)
        Me.Lbl_L2ReqUser.Name = "Lbl_L2ReqUser"
        Me.Lbl_L2ReqUser.Size = New System.Drawing.Size(344, 45)
        Me.Lbl_L2ReqUser.TabIndex = 11
        Me.Lbl_L2ReqUser.Text = "L2ReqUser:"
        '
        'Lbl_L1ReqUser
        '
        Me.Lbl_L1ReqUser.Location = New System.Drawing.Point(16, 69)
        Me.Lbl_L1ReqUser.Name = "Lbl_L1ReqUser"
        Me.Lbl_L1ReqUser.Size = New System.Drawing.Size(344, 42)
        Me.Lbl_L1ReqUser.TabIndex = 10
        Me.Lbl_L1ReqUser.Text = "L1ReqUser:"
        '
        'Btn_ShowL1Req_US
        '
        Me.Btn_ShowL1Req_US.Location = New System.Drawing.Point(516, 7)
        Me.Btn_ShowL1Req_US.Name = "Btn_ShowL1Req_US"
        Me.Btn_ShowL1Req_US.Size = New System.Drawing.Size(102, 31)
        Me.Btn_ShowL1Req_US.TabIndex = 9
        Me.Btn_ShowL1Req_US.Text = "ShowL1Req_US"
        Me.Btn_ShowL1Req_US.UseVisualStyleBackColor = True
        '
        'Btn_ShowL1Req_CA
        '
        Me.Btn_ShowL1Req_CA.Location = New System.Drawing.Point(366, 7)
        Me.Btn_ShowL1Req_CA.Name = "Btn_ShowL1Req_CA"
        Me.Btn_ShowL1Req_CA.Size = New System.Drawing.Size(102, 31)
        Me.Btn_ShowL1Req_CA.TabIndex = 8
        Me.Btn_ShowL1Req_CA.Text = "ShowL1Req_CA"
        Me.Btn_ShowL1Req_CA.UseVisualStyleBackColor = True
        '
        'Dgv_L1ReqList
        '
        Me.Dgv_L1ReqList.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Dgv_L1ReqList.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.Dgv_L1ReqList.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Col_Num, Me.Col_L1ReqSymbol, Me.Col_L1ReqSource})
        Me.Dgv_L1ReqList.EditMode = System.Windows.Forms.DataGridViewEditMode.EditProgrammatically
        Me.Dgv_L1ReqList.Location = New System.Drawing.Point(366, 42)
        Me.Dgv_L1ReqList.Name = "Dgv_L1ReqList"
        Me.Dgv_L1ReqList.RowHeadersVisible = False
        Me.Dgv_L1ReqList.Size = New System.Drawing.Size(374, 367)
        Me.Dgv_L1ReqList.TabIndex = 7
        '
        'Col_Num
        '
        Me.Col_Num.HeaderText = "No."
        Me.Col_Num.Name = "Col_Num"
        Me.Col_Num.Width = 30
        '
        'Col_L1ReqSymbol
        '
        Me.Col_L1ReqSymbol.HeaderText = "Symbol"
        Me.Col_L1ReqSymbol.Name = "Col_L1ReqSymbol"
        '
        'Col_L1ReqSource
        '
        Me.Col_L1ReqSource.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.Col_L1ReqSource.HeaderText = "ReqSource"
        Me.Col_L1ReqSource.Name = "Col_L1ReqSource"
        '
        'Lbl_L1_Q_Info
        '
        Me.Lbl_L1_Q_Info.Location = New System.Drawing.Point(13, 334)
        Me.Lbl_L1_Q_Info.Name = "Lbl_L1_Q_Info"
        Me.Lbl_L1_Q_Info.Size = New System.Drawing.Size(347, 32)
        Me.Lbl_L1_Q_Info.TabIndex = 6
        Me.Lbl_L1_Q_Info.Text = "Q:"
        '
        'Lbl_L1_T_Info
        '
        Me.Lbl_L1_T_Info.Location = New System.Drawing.Point(16, 277)
        Me.Lbl_L1_T_Info.Name = "Lbl_L1_T_Info"
        Me.Lbl_L1_T_Info.Size = New System.Drawing.Size(344, 57)
        Me.Lbl_L1_T_Info.TabIndex = 5
        Me.Lbl_L1_T_Info.Text = "T:"
        '
        'Lbl_L1_P_Info
        '
        Me.Lbl_L1_P_Info.Location = New System.Drawing.Point(16, 228)
        Me.Lbl_L1_P_Info.Name = "Lbl_L1_P_Info"
        Me.Lbl_L1_P_Info.Size = New System.Drawing.Size(344, 49)
        Me.Lbl_L1_P_Info.TabIndex = 4
        Me.Lbl_L1_P_Info.Text = "P:"
        '
        'Lbl_L1_CurrentL1_Info
        '
        Me.Lbl_L1_CurrentL1_Info.Location = New System.Drawing.Point(16, 156)
        Me.Lbl_L1_CurrentL1_Info.Name = "Lbl_L1_CurrentL1_Info"
        Me.Lbl_L1_CurrentL1_Info.Size = New System.Drawing.Size(344, 46)
        Me.Lbl_L1_CurrentL1_Info.TabIndex = 3
        Me.Lbl_L1_CurrentL1_Info.Text = "Lbl_L1_CurrentL1_Info"
        '
        'Btn_GetL1RawData
        '
        Me.Btn_GetL1RawData.Location = New System.Drawing.Point(191, 33)
        Me.Btn_GetL1RawData.Name = "Btn_GetL1RawData"
        Me.Btn_GetL1RawData.Size = New System.Drawing.Size(102, 31)
        Me.Btn_GetL1RawData.TabIndex = 2
        Me.Btn_GetL1RawData.Text = "GetRawData"
        Me.Btn_GetL1RawData.UseVisualStyleBackColor = True
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(16, 39)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(50, 15)
        Me.Label2.TabIndex = 1
        Me.Label2.Text = "Symbol:"
        '
        'Txt_Symbol_L1_Raw
        '
        Me.Txt_Symbol_L1_Raw.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.Txt_Symbol_L1_Raw.Location = New System.Drawing.Point(85, 36)
        Me.Txt_Symbol_L1_Raw.Name = "Txt_Symbol_L1_Raw"
        Me.Txt_Symbol_L1_Raw.Size = New System.Drawing.Size(79, 23)
        Me.Txt_Symbol_L1_Raw.TabIndex = 0
        '
        'TabPage_MsgRcvNum
        '
        Me.TabPage_MsgRcvNum.Controls.Add(Me.Lbl_MsgRcv_Num)
        Me.TabPage_MsgRcvNum.Location = New System.Drawing.Point(4, 24)
        Me.TabPage_MsgRcvNum.Name = "TabPage_MsgRcvNum"
        Me.TabPage_MsgRcvNum.Size = New System.Drawing.Size(1010, 422)
        Me.TabPage_MsgRcvNum.TabIndex = 12
        Me.TabPage_MsgRcvNum.Text = "MsgRcvNum"
        Me.TabPage_MsgRcvNum.UseVisualStyleBackColor = True
        '
        'Lbl_MsgRcv_Num
        '
        Me.Lbl_MsgRcv_Num.Location = New System.Drawing.Point(22, 34)
        Me.Lbl_MsgRcv_Num.Name = "Lbl_MsgRcv_Num"
        Me.Lbl_MsgRcv_Num.Size = New System.Drawing.Size(300, 369)
        Me.Lbl_MsgRcv_Num.TabIndex = 0
        InitializeComponentPart2()
        InitializeComponentPart3()
        InitializeComponentPart4()
        InitializeComponentPart5()
    End Sub

    Friend WithEvents lblSubNum As Label
    Friend WithEvents TimerAlarmChk As Timer
    Friend WithEvents TabControl_Advanced As TabControl
    Friend WithEvents TabPage_NetWork As TabPage
    Friend WithEvents Lbl_NBDB_Hash As Label
    Friend WithEvents Lbl_NBDB_Ver As Label
    Friend WithEvents Label1 As Label
    Friend WithEvents Txt_TestCommSpan As TextBox
    Friend WithEvents Btn_CommTest As Button
    Friend WithEvents LblSWL1KeepAliveMaxSymbol As Label
    Friend WithEvents Btn_StopCommTest As Button
    Friend WithEvents btn_RTConnect As Button
    Friend WithEvents ChkShowBrokerClientMsg As CheckBox
    Friend WithEvents txt_HST As TextBox
    Friend WithEvents LblSWL1KeepAliveMinSymbol As Label
    Friend WithEvents btn_SendHSTMsg As Button
    Friend WithEvents ChkShowRTMsg_Send As CheckBox
    Friend WithEvents ListBox_RT_Rcv As ListBox
    Friend WithEvents ChkShowMsgFromServer As CheckBox
    Friend WithEvents BtnClrBrokerClientMsg As Button
    Friend WithEvents btn_SendRTMsg As Button
    Friend WithEvents TViewCliConnection As TreeView
    Friend WithEvents RtxBrokerClientsMsg As RichTextBox
    Friend WithEvents txt_RT As TextBox
    Friend WithEvents BtnClrListBox_RT As Button
    Friend WithEvents ListBox_RT_Send As ListBox
    Friend WithEvents BtnClrListBox_HST As Button
    Friend WithEvents TabPage_Test As TabPage
    Friend WithEvents Lbl_CurrentDayCloseUseTime As Label
    Friend WithEvents Btn_GetCurrentDayClose As Button
    Friend WithEvents Lbl_L1MsgRcv As Label
    Friend WithEvents Btn_ShowL1L2ReqList As Button
    Friend WithEvents Dgv_L1Test As DataGridView
    Friend WithEvents Col_Index_Test As DataGridViewTextBoxColumn
    Friend WithEvents Col_Symbol_L1Test As DataGridViewTextBoxColumn
    Friend WithEvents Col_DP_L1_Test As DataGridViewTextBoxColumn
    Friend WithEvents Col_ReqUser_L1_Test As DataGridViewTextBoxColumn
    Friend WithEvents Col_DP_L2_Test As DataGridViewTextBoxColumn
    Friend WithEvents Col_ReqUser_L2_test As DataGridViewTextBoxColumn
    Friend WithEvents TabPage_L1Test As TabPage
    Friend WithEvents Lbl_L2ReqUser As Label
    Friend WithEvents Lbl_L1ReqUser As Label
    Friend WithEvents Btn_ShowL1Req_US As Button
    Friend WithEvents Btn_ShowL1Req_CA As Button
    Friend WithEvents Dgv_L1ReqList As DataGridView
    Friend WithEvents Col_Num As DataGridViewTextBoxColumn
    Friend WithEvents Col_L1ReqSymbol As DataGridViewTextBoxColumn
    Friend WithEvents Col_L1ReqSource As DataGridViewTextBoxColumn
    Friend WithEvents Lbl_L1_Q_Info As Label
    Friend WithEvents Lbl_L1_T_Info As Label
    Friend WithEvents Lbl_L1_P_Info As Label
    Friend WithEvents Lbl_L1_CurrentL1_Info As Label
    Friend WithEvents Btn_GetL1RawData As Button
    Friend WithEvents Label2 As Label
    Friend WithEvents Txt_Symbol_L1_Raw As TextBox
    Friend WithEvents TabPage_MsgRcvNum As TabPage
    Friend WithEvents Lbl_MsgRcv_Num As Label
    Friend WithEvents Panel_Accounts As Panel
    Friend WithEvents TabAccountAll As TabControl
    Friend WithEvents TabPage_Broker As TabPage
    Friend WithEvents TabControl_Brokers As TabControl
    Friend WithEvents TabPage_NB As TabPage
    Friend WithEvents TabPage_DJ As TabPage
    Friend WithEvents TabPage_QT As TabPage
    Friend WithEvents TabPage_TDCA As TabPage
    Friend WithEvents TabPage_TDUS As TabPage
    Friend WithEvents TabPage_CI As TabPage
    Friend WithEvents TabPage_IB As TabPage
    Friend WithEvents TabPage_NotLinked As TabPage
    Friend WithEvents ImageList_Brokers As ImageList
    Friend WithEvents TabPageAllAccount As TabPage
    Friend WithEvents TabPageAccountDetail As TabPage
    Friend WithEvents TabAccount As TabControl
    Friend WithEvents TabPage1 As TabPage
    Friend WithEvents Panel_Settings As Panel
    Friend WithEvents Btn_ClosePanelSetttings As Button
    Friend WithEvents TabControl_Settings As TabControl
    Friend WithEvents TabPage_LayOut As TabPage
    Friend WithEvents Btn_SaveSettingAs As Button
    Friend WithEvents Btn_LoadSavedSetting As Button
    Friend WithEvents Btn_SaveDefaultSetting As Button
    Friend WithEvents Btn_LoadDefaultSetting As Button
    Friend WithEvents Btn_ResetAllWindows As Button
    Friend WithEvents TabPage_Path As TabPage
    Friend WithEvents Btn_FolderDialog_BrokerInfo As Button
    Friend WithEvents Lbl_BrokerInfoPath As Label
    Friend WithEvents Txt_BrokerInfoDir As TextBox
    Friend WithEvents TabPage_Grid As TabPage
    Friend WithEvents Grp_GridSettings As GroupBox
    Friend WithEvents Lbl_CellGridColor As Label
    Friend WithEvents Lbl_CellForeColor As Label
    Friend WithEvents Lbl_CellBackColor As Label
    Friend WithEvents Lbl_GridGridColor_Text As Label
    Friend WithEvents Lbl_GridBackColor_Text As Label
    Friend WithEvents Lbl_GridForeColor_Text As Label
    Friend WithEvents Btn_GridSettingReset As Button
    Friend WithEvents Btn_ChangeGridFontOther As Button
    Friend WithEvents Lbl_GridFontGeneral As Label
    Friend WithEvents Txt_GridRowHeight As TextBox
    Friend WithEvents Lbl_RowHeight As Label
    Friend WithEvents Btn_ChangeGridFontSymbol As Button
    Friend WithEvents Lbl_GridFontSymbol As Label
    Friend WithEvents Btn_RowHeightApply As Button
    Friend WithEvents TabPage_AppShutDown As TabPage
    Friend WithEvents Grp_AutoShutDn As GroupBox
    Friend WithEvents Chk_ShutDownOnWeekend As CheckBox
    Friend WithEvents Chk_AutoShutDown As CheckBox
    Friend WithEvents Chk_ShutDownComputer As CheckBox
    Friend WithEvents Label25 As Label
    Friend WithEvents Txt_ShutDownTime As TextBox
    Friend WithEvents Btn_SaveUserSettings As Button
    Friend WithEvents TabPage_Email As TabPage
    Friend WithEvents Panel_EmailSetting As Panel
    Friend WithEvents Txt_EmailPswd As TextBox
    Friend WithEvents LinkLbl_EmailHelp As LinkLabel
    Friend WithEvents Label26 As Label
    Friend WithEvents Cmb_EmailFrom As ComboBox
    Friend WithEvents Txt_EmailTo As TextBox
    Friend WithEvents Btn_ShowHideEmailPswd As Button
    Friend WithEvents Label27 As Label
    Friend WithEvents Btn_SaveEmailSetting As Button
    Friend WithEvents Label28 As Label
    Friend WithEvents TabPage_AlertSound As TabPage
    Friend WithEvents Button1 As Button
    Friend WithEvents Chk_AlertSound As CheckBox
    Friend WithEvents Label6 As Label
    Friend WithEvents Txt_AlertSoundInterval As TextBox
    Friend WithEvents TabPage_Chart As TabPage
    Friend WithEvents Btn_ShowChart_Abr As Button
    Friend WithEvents Grp_ChartSettings As GroupBox
    Friend WithEvents Btn_Apply_ChartSetting As Button
    Friend WithEvents Btn_SaveChartSetting As Button
    Friend WithEvents TabControl1 As TabControl
    Friend WithEvents TabPage2 As TabPage
    Friend WithEvents Chk_ExtHrsForIntradayChart As CheckBox
    Friend WithEvents Lbl_RSIColor As Label
    Friend WithEvents Lbl_ExMKTColor As Label
    Friend WithEvents Lbl_DaySplitColor As Label
    Friend WithEvents Lbl_BBDMColor As Label
    Friend WithEvents Lbl_BBDColor As Label
    Friend WithEvents Lbl_Color_BarInfoText As Label
    Friend WithEvents Lbl_Color_BarInfoBack As Label
    Friend WithEvents Lbl_Color_HeaderBack As Label
    Friend WithEvents Lbl_ChartTextColor As Label
    Friend WithEvents Lbl_Color_Avg1 As Label
    Friend WithEvents Lbl_Color_Avg5 As Label
    Friend WithEvents Lbl_Color_Avg2 As Label
    Friend WithEvents Lbl_Color_Avg4 As Label
    Friend WithEvents Lbl_Color_Avg3 As Label
    Friend WithEvents Lbl_ChartBackColor As Label
    Friend WithEvents Lbl_ChartBackColor_Abr As Label
    Friend WithEvents Lbl_ColorVolume As Label
    Friend WithEvents Lbl_BarBoarderColor As Label
    Friend WithEvents Lbl_UpBarColor As Label
    Friend WithEvents Lbl_DnBarColor As Label
    Friend WithEvents Label23 As Label
    Friend WithEvents Label32 As Label
    Friend WithEvents Label31 As Label
    Friend WithEvents Label30 As Label
    Friend WithEvents Label34 As Label
    Friend WithEvents Btn_RemoveImg As Button
    Friend WithEvents Label7 As Label
    Friend WithEvents Label21 As Label
    Friend WithEvents Label22 As Label
    Friend WithEvents Label24 As Label
    Friend WithEvents Label29 As Label
    Friend WithEvents Btn_BackGroundImg As Button
    Friend WithEvents Lbl_BackColor2 As Label
    Friend WithEvents Txt_ChartBackGroundImg As TextBox
    Friend WithEvents Label33 As Label
    Friend WithEvents Label35 As Label
    Friend WithEvents Label36 As Label
    Friend WithEvents Label37 As Label
    Friend WithEvents Label38 As Label
    Friend WithEvents Label39 As Label
    Friend WithEvents Label40 As Label
    Friend WithEvents Label41 As Label
    Friend WithEvents Label42 As Label
    Friend WithEvents Label43 As Label
    Friend WithEvents TabPage3 As TabPage
    Friend WithEvents TabPage_Order As TabPage
    Friend WithEvents Lbl_WarningForConfirmAutoTrade As Label
    Friend WithEvents Chk_ConfirmAutoOrder As CheckBox
    Friend WithEvents Chk_ConfirmCancelOrder As CheckBox
    Friend WithEvents Btn_ConfirmOrders As Button
    Friend WithEvents Chk_ConfirmLMTOrder As CheckBox
    Friend WithEvents Chk_ConfirmMKTOrder As CheckBox
    Friend WithEvents TabPage_PropertyMaps As TabPage
    Friend WithEvents Btn_SaveMapSettings As Button
    Friend WithEvents Lbl_ApiKeyNote As Label
    Friend WithEvents Txt_PropertyMapLocation As TextBox
    Friend WithEvents Txt_MapApiKey As TextBox
    Friend WithEvents Lbl_PropertyMapLocation As Label
    Friend WithEvents Lbl_GoogleMapApiKey As Label
    Friend WithEvents LinkLbl_Detail_10 As LinkLabel
    Friend WithEvents LinkLbl_Detail_9 As LinkLabel
    Friend WithEvents LinkLbl_Detail_8 As LinkLabel
    Friend WithEvents LinkLbl_Detail_7 As LinkLabel
    Friend WithEvents LinkLbl_Detail_6 As LinkLabel
    Friend WithEvents LinkLbl_Detail_5 As LinkLabel
    Friend WithEvents LinkLbl_Detail_4 As LinkLabel
    Friend WithEvents LinkLbl_Detail_3 As LinkLabel
    Friend WithEvents LinkLbl_Detail_2 As LinkLabel
    Friend WithEvents LinkLbl_Detail_1 As LinkLabel
    Friend WithEvents LinkLbl_IndexCharts As LinkLabel
    Friend WithEvents LinkLbl_MultiChart As LinkLabel
    Friend WithEvents LinkLbl_AdvancedChart As LinkLabel
    Friend WithEvents ListBoxReminder As ListBox
    Friend WithEvents TxtReminderInput As TextBox
    Friend WithEvents BtnAddRemind As Button
    Friend WithEvents Panel_Alarm As Panel
    Friend WithEvents Btn_ClosePanelAlarm As Button
    Friend WithEvents ListBox1 As ListBox
    Friend WithEvents Panel_Help As Panel
    Friend WithEvents Lbl_InfoFeedBack As Label
    Friend WithEvents Btn_SendInfoFeedBack As Button
    Friend WithEvents Txt_InfoFeedBack As TextBox
    Friend WithEvents Btn_CloseHelp As Button
    Friend WithEvents LnkLbl_HowToInstallElleTo As LinkLabel
    Friend WithEvents LnkLbl_HowToUseElleTo As LinkLabel
    Friend WithEvents TabControlMap As TabControl
    Friend WithEvents TabPageSectorMap As TabPage
    Friend WithEvents TreeViewSectorMap As TreeView
    Friend WithEvents TabPageCompany As TabPage
    Friend WithEvents TreeViewCompany As TreeView
    Friend WithEvents TabPage_MapManagement As TabPage
    Friend WithEvents TabPage_MapSettings As TabPage
    Friend WithEvents Txt_ScrollScreenLabelGap As TextBox
    Friend WithEvents Label46 As Label
    Friend WithEvents Btn_ApplyScrollLabelLength As Button
    Friend WithEvents Label45 As Label
    Friend WithEvents Txt_ScrollScreenLabelLength As TextBox
    Friend WithEvents Btn_RemoveScrollScreenSymbol As Button
    Friend WithEvents Btn_AddScrollScreenSymbol As Button
    Friend WithEvents lbl_ScrollScreenSymbol As Label
    Friend WithEvents txt_SymbolScrollScreen As TextBox
    Friend WithEvents ListBox_SymbolScrollScreen As ListBox
    Friend WithEvents Btn_RestoreUI As Button
    Friend WithEvents StatusStrip1 As StatusStrip
    Friend WithEvents TSSL_IP As ToolStripStatusLabel
    Friend WithEvents LblRTStatus As ToolStripStatusLabel
    Friend WithEvents TSSL_L1 As ToolStripStatusLabel
    Friend WithEvents TSSL_L2 As ToolStripStatusLabel
    Friend WithEvents TSSL_Spring As ToolStripStatusLabel
    Friend WithEvents TSSL_LocalClock As ToolStripStatusLabel
    Friend WithEvents TimerClock As Timer
    Friend WithEvents SaveFileDialog1 As SaveFileDialog
    Friend WithEvents OpenFileDialog1 As OpenFileDialog
    Friend WithEvents Timer_UpdateUI As Timer
    Friend WithEvents WebLinksBindingSource As BindingSource
    Friend WithEvents ToolTip_FrmMain As ToolTip
    Friend WithEvents Timer_HeartBeat As Timer
    Friend WithEvents ToolTip_Dgv As ToolTip
    Friend WithEvents DataGridViewTextBoxColumn10 As DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn1 As DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn11 As DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn7 As DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn3 As DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn2 As DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn4 As DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewCheckBoxColumn1 As DataGridViewCheckBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn13 As DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn5 As DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn16 As DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn6 As DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn8 As DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn14 As DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn12 As DataGridViewTextBoxColumn
    Friend WithEvents DataGridView1 As DataGridView
    Friend WithEvents DataGridViewTextBoxColumn9 As DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn15 As DataGridViewTextBoxColumn
    Friend WithEvents ComboBox1 As ComboBox
    Friend WithEvents TreeView1 As TreeView
    Friend WithEvents ColorDialog_Chart As ColorDialog
    Friend WithEvents Timer_ScroolScreenInfo As Timer
    Friend WithEvents Panel_ScrollScreen As Panel
    Friend WithEvents Timer_GridScroll_ReqL1 As Timer
    Friend WithEvents Panel_ScrollScreenSetting As Panel
    Friend WithEvents Btn_CloseScrollScreenSetting As Button
    Friend WithEvents Btn_ScrollScreenSetting As Button
    Friend WithEvents Btn_Accounts As Button
    Friend WithEvents ImageList_MainButton As ImageList
    Friend WithEvents Btn_TopList As Button
    Friend WithEvents Btn_News As Button
    Friend WithEvents Btn_Webs As Button
    Friend WithEvents Btn_Chat As Button
    Friend WithEvents Btn_Search As Button
    Friend WithEvents Btn_Strategy As Button
    Friend WithEvents Btn_AutoTrade As Button
    Friend WithEvents Btn_Reminder As Button
    Friend WithEvents Btn_Alerts As Button
    Friend WithEvents Btn_ClockAlarm As Button
    Friend WithEvents Btn_Settings As Button
    Friend WithEvents Btn_Help As Button
    Friend WithEvents Btn_PropertyMap As Button
    Friend WithEvents Panel_PropertyMap As Panel
    Friend WithEvents Btn_ClosePropertyMap As Button
    Friend WithEvents Panel_Main As Panel
    Friend WithEvents Panel_FearGreedSetting As Panel
    Friend WithEvents Btn_ShowDlgSoundFile As Button
    Friend WithEvents Txt_FGI_Alert_SoundFile As TextBox
    Friend WithEvents Chk_FGI_Alert_FirstTimeOnly As CheckBox
    Friend WithEvents Chk_FreaGreedAlert_SoundEnable As CheckBox
    Friend WithEvents Chk_FearGreed_Alert_Max As CheckBox
    Friend WithEvents Chk_FearGreed_Alert_Min As CheckBox
    Friend WithEvents Btn_Close_PanelFearGreedSetting As Button
    Friend WithEvents Txt_FearGreed_Alert_Max As TextBox
    Friend WithEvents Btn_FearGreed_Setting_Save As Button
    Friend WithEvents Txt_FearGreed_Alert_Min As TextBox
    Friend WithEvents Panel_Advanced As Panel
    Friend WithEvents Panel_Reminder As Panel
    Friend WithEvents Btn_WatchList As Button
    Friend WithEvents Btn_Advanced As Button
    Friend WithEvents Timer_DelayToShowToolTip As Timer
    Friend WithEvents Btn_SortUSList As Button
    Friend WithEvents LinkLbl_FearGreedCNN As LinkLabel
    Friend WithEvents FontDialog_Atom As FontDialog
    Friend WithEvents Lbl_L1MsgIndicator As Label
    Friend WithEvents Lbl_CheckCommRcv As Label
    Friend WithEvents Lbl_SocketStatus As Label
    Friend WithEvents Btn_LogIn As Button
    Friend WithEvents Btn_Setting_FearGreedIndex As Button
    Friend WithEvents Lbl_AfterEdit_Times As Label
End Class
