<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class Ctrl_STG_Editor
    Inherits System.Windows.Forms.UserControl

    'UserControl 重写 Dispose，以清理组件列表。
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Windows 窗体设计器所必需的
    Private components As System.ComponentModel.IContainer

    '注意: 以下过程是 Windows 窗体设计器所必需的
    '可以使用 Windows 窗体设计器修改它。
    '不要使用代码编辑器修改它。
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Ctrl_STG_Editor))
        Me.SplitContainer_StrategyEditor = New System.Windows.Forms.SplitContainer()
        Me.Grp_STG_Editor = New System.Windows.Forms.GroupBox()
        Me.Btn_CloseStrategy = New System.Windows.Forms.Button()
        Me.Btn_AddNewStrategy = New System.Windows.Forms.Button()
        Me.Txt_SoundAlertFile = New System.Windows.Forms.TextBox()
        Me.Btn_SoundAlertFile = New System.Windows.Forms.Button()
        Me.Chk_SoundAlert = New System.Windows.Forms.CheckBox()
        Me.Chk_PopUpWindow = New System.Windows.Forms.CheckBox()
        Me.Btn_LoadSTGList = New System.Windows.Forms.Button()
        Me.LinkLbl_ScriptLesson = New System.Windows.Forms.LinkLabel()
        Me.Txt_OpenOtherCondition = New System.Windows.Forms.TextBox()
        Me.Txt_MaxNumSubByN = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.LinkLbl_StrageyHelp = New System.Windows.Forms.LinkLabel()
        Me.Grp_Master = New System.Windows.Forms.GroupBox()
        Me.Btn_EncyptSTGStr = New System.Windows.Forms.Button()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Txt_EncyptedSTGStr = New System.Windows.Forms.TextBox()
        Me.Txt_EncyptKey = New System.Windows.Forms.TextBox()
        Me.Btn_AddChart = New System.Windows.Forms.Button()
        Me.Cmb_STG_BarSize = New System.Windows.Forms.ComboBox()
        Me.Cmb_STG_Chart = New System.Windows.Forms.ComboBox()
        Me.ListBox_Charts = New System.Windows.Forms.ListBox()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.Btn_ShowHideSTGPswd = New System.Windows.Forms.Button()
        Me.Txt_STGPswd = New System.Windows.Forms.TextBox()
        Me.Chk_Pswd = New System.Windows.Forms.CheckBox()
        Me.Chk_EmailAlert = New System.Windows.Forms.CheckBox()
        Me.Lbl_ColorT2 = New System.Windows.Forms.Label()
        Me.Lbl_ColorT1 = New System.Windows.Forms.Label()
        Me.Lbl_ColorStop = New System.Windows.Forms.Label()
        Me.Lbl_ColorEntry = New System.Windows.Forms.Label()
        Me.Lbl_ColorOpen = New System.Windows.Forms.Label()
        Me.Cmb_InfoPosition_TGT2 = New System.Windows.Forms.ComboBox()
        Me.Cmb_InfoPosition_TGT1 = New System.Windows.Forms.ComboBox()
        Me.Cmb_InfoPosition_Stop = New System.Windows.Forms.ComboBox()
        Me.Cmb_InfoPosition_Entry = New System.Windows.Forms.ComboBox()
        Me.Cmb_InfoPosition_Open = New System.Windows.Forms.ComboBox()
        Me.Cmb_InfoType_TGT2 = New System.Windows.Forms.ComboBox()
        Me.Cmb_InfoType_TGT1 = New System.Windows.Forms.ComboBox()
        Me.Cmb_InfoType_Stop = New System.Windows.Forms.ComboBox()
        Me.Cmb_InfoType_Entry = New System.Windows.Forms.ComboBox()
        Me.Cmb_InfoType_Open = New System.Windows.Forms.ComboBox()
        Me.Cmb_FontSize = New System.Windows.Forms.ComboBox()
        Me.Txt_STG_Name = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Txt_StrategyRepeatTimes = New System.Windows.Forms.TextBox()
        Me.Label30 = New System.Windows.Forms.Label()
        Me.Txt_StrategyOpenCondition = New System.Windows.Forms.TextBox()
        Me.Txt_StrategyStopCondition = New System.Windows.Forms.TextBox()
        Me.Txt_StrategyTarget2Condition = New System.Windows.Forms.TextBox()
        Me.Txt_Strategy_Target1Condition = New System.Windows.Forms.TextBox()
        Me.Txt_StrategyValidTo = New System.Windows.Forms.TextBox()
        Me.Label31 = New System.Windows.Forms.Label()
        Me.Txt_StrategyValidFrom = New System.Windows.Forms.TextBox()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.Chk_Repeat = New System.Windows.Forms.CheckBox()
        Me.Chk_AlertOnly = New System.Windows.Forms.CheckBox()
        Me.CmbAccount_AutoOrder = New System.Windows.Forms.ComboBox()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.BtnRemoveAutoTrade = New System.Windows.Forms.Button()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.ChkCrossTrade_NewOrder = New System.Windows.Forms.CheckBox()
        Me.Btn_SaveSTG = New System.Windows.Forms.Button()
        Me.Chk_ShowHistoryEntry = New System.Windows.Forms.CheckBox()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.Txt_OpenEntry = New System.Windows.Forms.TextBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.TextBox5 = New System.Windows.Forms.TextBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.TextBox2 = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Cmb_ScriptLanguage = New System.Windows.Forms.ComboBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.TxtShares_AutoOrder = New System.Windows.Forms.TextBox()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.CmbAction_AutoOrder = New System.Windows.Forms.ComboBox()
        Me.Lbl_STG_Name = New System.Windows.Forms.Label()
        Me.Dgv_StrategyList = New System.Windows.Forms.DataGridView()
        Me.Col_StrategyNumber = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Col_StrategyName = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Col_StrategyDirection = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Col_StrategyBarSize = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Col_StrategyOpenCondition = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Col_StrategyStopCondition = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Col_StrategyTarget1Condition = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Col_StrategyTarget2Condition = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Col_StrategyRepeat = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.Col_StrategyRepeatTimes = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Col_StrategyValidFrom = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Col_StrategyValidTo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Col_ChartStrategy = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Col_ScriptLanguage = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.FontDialog_STG = New System.Windows.Forms.FontDialog()
        Me.ColorDialog_STG = New System.Windows.Forms.ColorDialog()
        CType(Me.SplitContainer_StrategyEditor, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer_StrategyEditor.Panel1.SuspendLayout()
        Me.SplitContainer_StrategyEditor.Panel2.SuspendLayout()
        Me.SplitContainer_StrategyEditor.SuspendLayout()
        Me.Grp_STG_Editor.SuspendLayout()
        Me.Grp_Master.SuspendLayout()
        CType(Me.Dgv_StrategyList, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'SplitContainer_StrategyEditor
        '
        Me.SplitContainer_StrategyEditor.Location = New System.Drawing.Point(0, 0)
        Me.SplitContainer_StrategyEditor.Name = "SplitContainer_StrategyEditor"
        Me.SplitContainer_StrategyEditor.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'SplitContainer_StrategyEditor.Panel1
        '
        Me.SplitContainer_StrategyEditor.Panel1.Controls.Add(Me.Grp_STG_Editor)
        '
        'SplitContainer_StrategyEditor.Panel2
        '
        Me.SplitContainer_StrategyEditor.Panel2.Controls.Add(Me.Dgv_StrategyList)
        Me.SplitContainer_StrategyEditor.Size = New System.Drawing.Size(1075, 882)
        Me.SplitContainer_StrategyEditor.SplitterDistance = 480
        Me.SplitContainer_StrategyEditor.TabIndex = 0
        '
        'Grp_STG_Editor
        '
        Me.Grp_STG_Editor.Controls.Add(Me.Btn_CloseStrategy)
        Me.Grp_STG_Editor.Controls.Add(Me.Btn_AddNewStrategy)
        Me.Grp_STG_Editor.Controls.Add(Me.Txt_SoundAlertFile)
        Me.Grp_STG_Editor.Controls.Add(Me.Btn_SoundAlertFile)
        Me.Grp_STG_Editor.Controls.Add(Me.Chk_SoundAlert)
        Me.Grp_STG_Editor.Controls.Add(Me.Chk_PopUpWindow)
        Me.Grp_STG_Editor.Controls.Add(Me.Btn_LoadSTGList)
        Me.Grp_STG_Editor.Controls.Add(Me.LinkLbl_ScriptLesson)
        Me.Grp_STG_Editor.Controls.Add(Me.Txt_OpenOtherCondition)
        Me.Grp_STG_Editor.Controls.Add(Me.Txt_MaxNumSubByN)
        Me.Grp_STG_Editor.Controls.Add(Me.Label6)
        Me.Grp_STG_Editor.Controls.Add(Me.LinkLbl_StrageyHelp)
        Me.Grp_STG_Editor.Controls.Add(Me.Grp_Master)
        Me.Grp_STG_Editor.Controls.Add(Me.Btn_ShowHideSTGPswd)
        Me.Grp_STG_Editor.Controls.Add(Me.Txt_STGPswd)
        Me.Grp_STG_Editor.Controls.Add(Me.Chk_Pswd)
        Me.Grp_STG_Editor.Controls.Add(Me.Chk_EmailAlert)
        Me.Grp_STG_Editor.Controls.Add(Me.Lbl_ColorT2)
        Me.Grp_STG_Editor.Controls.Add(Me.Lbl_ColorT1)
        Me.Grp_STG_Editor.Controls.Add(Me.Lbl_ColorStop)
        Me.Grp_STG_Editor.Controls.Add(Me.Lbl_ColorEntry)
        Me.Grp_STG_Editor.Controls.Add(Me.Lbl_ColorOpen)
        Me.Grp_STG_Editor.Controls.Add(Me.Cmb_InfoPosition_TGT2)
        Me.Grp_STG_Editor.Controls.Add(Me.Cmb_InfoPosition_TGT1)
        Me.Grp_STG_Editor.Controls.Add(Me.Cmb_InfoPosition_Stop)
        Me.Grp_STG_Editor.Controls.Add(Me.Cmb_InfoPosition_Entry)
        Me.Grp_STG_Editor.Controls.Add(Me.Cmb_InfoPosition_Open)
        Me.Grp_STG_Editor.Controls.Add(Me.Cmb_InfoType_TGT2)
        Me.Grp_STG_Editor.Controls.Add(Me.Cmb_InfoType_TGT1)
        Me.Grp_STG_Editor.Controls.Add(Me.Cmb_InfoType_Stop)
        Me.Grp_STG_Editor.Controls.Add(Me.Cmb_InfoType_Entry)
        Me.Grp_STG_Editor.Controls.Add(Me.Cmb_InfoType_Open)
        Me.Grp_STG_Editor.Controls.Add(Me.Cmb_FontSize)
        Me.Grp_STG_Editor.Controls.Add(Me.Txt_STG_Name)
        Me.Grp_STG_Editor.Controls.Add(Me.Label2)
        Me.Grp_STG_Editor.Controls.Add(Me.Txt_StrategyRepeatTimes)
        Me.Grp_STG_Editor.Controls.Add(Me.Label30)
        Me.Grp_STG_Editor.Controls.Add(Me.Txt_StrategyOpenCondition)
        Me.Grp_STG_Editor.Controls.Add(Me.Txt_StrategyStopCondition)
        Me.Grp_STG_Editor.Controls.Add(Me.Txt_StrategyTarget2Condition)
        Me.Grp_STG_Editor.Controls.Add(Me.Txt_Strategy_Target1Condition)
        Me.Grp_STG_Editor.Controls.Add(Me.Txt_StrategyValidTo)
        Me.Grp_STG_Editor.Controls.Add(Me.Label31)
        Me.Grp_STG_Editor.Controls.Add(Me.Txt_StrategyValidFrom)
        Me.Grp_STG_Editor.Controls.Add(Me.Label29)
        Me.Grp_STG_Editor.Controls.Add(Me.Chk_Repeat)
        Me.Grp_STG_Editor.Controls.Add(Me.Chk_AlertOnly)
        Me.Grp_STG_Editor.Controls.Add(Me.CmbAccount_AutoOrder)
        Me.Grp_STG_Editor.Controls.Add(Me.Label22)
        Me.Grp_STG_Editor.Controls.Add(Me.BtnRemoveAutoTrade)
        Me.Grp_STG_Editor.Controls.Add(Me.Label4)
        Me.Grp_STG_Editor.Controls.Add(Me.ChkCrossTrade_NewOrder)
        Me.Grp_STG_Editor.Controls.Add(Me.Btn_SaveSTG)
        Me.Grp_STG_Editor.Controls.Add(Me.Chk_ShowHistoryEntry)
        Me.Grp_STG_Editor.Controls.Add(Me.Label14)
        Me.Grp_STG_Editor.Controls.Add(Me.Label17)
        Me.Grp_STG_Editor.Controls.Add(Me.Txt_OpenEntry)
        Me.Grp_STG_Editor.Controls.Add(Me.Label9)
        Me.Grp_STG_Editor.Controls.Add(Me.Label11)
        Me.Grp_STG_Editor.Controls.Add(Me.TextBox5)
        Me.Grp_STG_Editor.Controls.Add(Me.Label8)
        Me.Grp_STG_Editor.Controls.Add(Me.Label7)
        Me.Grp_STG_Editor.Controls.Add(Me.TextBox2)
        Me.Grp_STG_Editor.Controls.Add(Me.Label5)
        Me.Grp_STG_Editor.Controls.Add(Me.Cmb_ScriptLanguage)
        Me.Grp_STG_Editor.Controls.Add(Me.Label3)
        Me.Grp_STG_Editor.Controls.Add(Me.TxtShares_AutoOrder)
        Me.Grp_STG_Editor.Controls.Add(Me.Label19)
        Me.Grp_STG_Editor.Controls.Add(Me.CmbAction_AutoOrder)
        Me.Grp_STG_Editor.Controls.Add(Me.Lbl_STG_Name)
        Me.Grp_STG_Editor.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Grp_STG_Editor.Location = New System.Drawing.Point(0, 0)
        Me.Grp_STG_Editor.Name = "Grp_STG_Editor"
        Me.Grp_STG_Editor.Size = New System.Drawing.Size(1075, 480)
        Me.Grp_STG_Editor.TabIndex = 0
        Me.Grp_STG_Editor.TabStop = False
        Me.Grp_STG_Editor.Text = "STG_Editor"
        '
        'Btn_CloseStrategy
        '
        Me.Btn_CloseStrategy.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Btn_CloseStrategy.BackColor = System.Drawing.Color.Yellow
        Me.Btn_CloseStrategy.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Btn_CloseStrategy.Location = New System.Drawing.Point(1043, 12)
        Me.Btn_CloseStrategy.Name = "Btn_CloseStrategy"
        Me.Btn_CloseStrategy.Size = New System.Drawing.Size(26, 22)
        Me.Btn_CloseStrategy.TabIndex = 163
        Me.Btn_CloseStrategy.Text = "X"
        Me.Btn_CloseStrategy.UseVisualStyleBackColor = False
        '
        'Btn_AddNewStrategy
        '
        Me.Btn_AddNewStrategy.Location = New System.Drawing.Point(250, 15)
        Me.Btn_AddNewStrategy.Name = "Btn_AddNewStrategy"
        Me.Btn_AddNewStrategy.Size = New System.Drawing.Size(68, 23)
        Me.Btn_AddNewStrategy.TabIndex = 168
        Me.Btn_AddNewStrategy.Text = "AddNew"
        Me.Btn_AddNewStrategy.UseVisualStyleBackColor = True
        '
        'Txt_SoundAlertFile
        '
        Me.Txt_SoundAlertFile.Location = New System.Drawing.Point(230, 258)
        Me.Txt_SoundAlertFile.Name = "Txt_SoundAlertFile"
        Me.Txt_SoundAlertFile.Size = New System.Drawing.Size(54, 23)
        Me.Txt_SoundAlertFile.TabIndex = 167
        Me.Txt_SoundAlertFile.Visible = False
        '
        'Btn_SoundAlertFile
        '
        Me.Btn_SoundAlertFile.Location = New System.Drawing.Point(290, 258)
        Me.Btn_SoundAlertFile.Name = "Btn_SoundAlertFile"
        Me.Btn_SoundAlertFile.Size = New System.Drawing.Size(28, 21)
        Me.Btn_SoundAlertFile.TabIndex = 166
        Me.Btn_SoundAlertFile.Text = "..."
        Me.Btn_SoundAlertFile.UseVisualStyleBackColor = True
        Me.Btn_SoundAlertFile.Visible = False
        '
        'Chk_SoundAlert
        '
        Me.Chk_SoundAlert.AutoSize = True
        Me.Chk_SoundAlert.Checked = True
        Me.Chk_SoundAlert.CheckState = System.Windows.Forms.CheckState.Checked
        Me.Chk_SoundAlert.Location = New System.Drawing.Point(164, 262)
        Me.Chk_SoundAlert.Name = "Chk_SoundAlert"
        Me.Chk_SoundAlert.Size = New System.Drawing.Size(60, 19)
        Me.Chk_SoundAlert.TabIndex = 165
        Me.Chk_SoundAlert.Text = "Sound"
        Me.Chk_SoundAlert.UseVisualStyleBackColor = True
        Me.Chk_SoundAlert.Visible = False
        '
        'Chk_PopUpWindow
        '
        Me.Chk_PopUpWindow.AutoSize = True
        Me.Chk_PopUpWindow.Checked = True
        Me.Chk_PopUpWindow.CheckState = System.Windows.Forms.CheckState.Checked
        Me.Chk_PopUpWindow.Location = New System.Drawing.Point(164, 235)
        Me.Chk_PopUpWindow.Name = "Chk_PopUpWindow"
        Me.Chk_PopUpWindow.Size = New System.Drawing.Size(105, 19)
        Me.Chk_PopUpWindow.TabIndex = 164
        Me.Chk_PopUpWindow.Text = "PopupWindow"
        Me.Chk_PopUpWindow.UseVisualStyleBackColor = True
        Me.Chk_PopUpWindow.Visible = False
        '
        'Btn_LoadSTGList
        '
        Me.Btn_LoadSTGList.Location = New System.Drawing.Point(903, 410)
        Me.Btn_LoadSTGList.Name = "Btn_LoadSTGList"
        Me.Btn_LoadSTGList.Size = New System.Drawing.Size(140, 33)
        Me.Btn_LoadSTGList.TabIndex = 163
        Me.Btn_LoadSTGList.Text = "Load Strategy File"
        Me.Btn_LoadSTGList.UseVisualStyleBackColor = True
        '
        'LinkLbl_ScriptLesson
        '
        Me.LinkLbl_ScriptLesson.AutoSize = True
        Me.LinkLbl_ScriptLesson.Location = New System.Drawing.Point(212, 45)
        Me.LinkLbl_ScriptLesson.Name = "LinkLbl_ScriptLesson"
        Me.LinkLbl_ScriptLesson.Size = New System.Drawing.Size(90, 15)
        Me.LinkLbl_ScriptLesson.TabIndex = 162
        Me.LinkLbl_ScriptLesson.TabStop = True
        Me.LinkLbl_ScriptLesson.Text = "VBScript Lesson"
        '
        'Txt_OpenOtherCondition
        '
        Me.Txt_OpenOtherCondition.Location = New System.Drawing.Point(341, 114)
        Me.Txt_OpenOtherCondition.Multiline = True
        Me.Txt_OpenOtherCondition.Name = "Txt_OpenOtherCondition"
        Me.Txt_OpenOtherCondition.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.Txt_OpenOtherCondition.Size = New System.Drawing.Size(247, 51)
        Me.Txt_OpenOtherCondition.TabIndex = 161
        '
        'Txt_MaxNumSubByN
        '
        Me.Txt_MaxNumSubByN.Location = New System.Drawing.Point(506, 416)
        Me.Txt_MaxNumSubByN.Name = "Txt_MaxNumSubByN"
        Me.Txt_MaxNumSubByN.Size = New System.Drawing.Size(30, 23)
        Me.Txt_MaxNumSubByN.TabIndex = 159
        Me.Txt_MaxNumSubByN.Text = "6"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(341, 419)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(159, 15)
        Me.Label6.TabIndex = 160
        Me.Label6.Text = "所有公式中(n-x)的x最大值:"
        '
        'LinkLbl_StrageyHelp
        '
        Me.LinkLbl_StrageyHelp.AutoSize = True
        Me.LinkLbl_StrageyHelp.Location = New System.Drawing.Point(286, 87)
        Me.LinkLbl_StrageyHelp.Name = "LinkLbl_StrageyHelp"
        Me.LinkLbl_StrageyHelp.Size = New System.Drawing.Size(32, 15)
        Me.LinkLbl_StrageyHelp.TabIndex = 158
        Me.LinkLbl_StrageyHelp.TabStop = True
        Me.LinkLbl_StrageyHelp.Text = "Help"
        '
        'Grp_Master
        '
        Me.Grp_Master.Controls.Add(Me.Btn_EncyptSTGStr)
        Me.Grp_Master.Controls.Add(Me.Label1)
        Me.Grp_Master.Controls.Add(Me.Txt_EncyptedSTGStr)
        Me.Grp_Master.Controls.Add(Me.Txt_EncyptKey)
        Me.Grp_Master.Controls.Add(Me.Btn_AddChart)
        Me.Grp_Master.Controls.Add(Me.Cmb_STG_BarSize)
        Me.Grp_Master.Controls.Add(Me.Cmb_STG_Chart)
        Me.Grp_Master.Controls.Add(Me.ListBox_Charts)
        Me.Grp_Master.Controls.Add(Me.Button1)
        Me.Grp_Master.Location = New System.Drawing.Point(764, 36)
        Me.Grp_Master.Name = "Grp_Master"
        Me.Grp_Master.Size = New System.Drawing.Size(285, 351)
        Me.Grp_Master.TabIndex = 157
        Me.Grp_Master.TabStop = False
        Me.Grp_Master.Text = "GroupBox1"
        Me.Grp_Master.Visible = False
        '
        'Btn_EncyptSTGStr
        '
        Me.Btn_EncyptSTGStr.Location = New System.Drawing.Point(139, 124)
        Me.Btn_EncyptSTGStr.Name = "Btn_EncyptSTGStr"
        Me.Btn_EncyptSTGStr.Size = New System.Drawing.Size(127, 22)
        Me.Btn_EncyptSTGStr.TabIndex = 124
        Me.Btn_EncyptSTGStr.Text = "Encypt"
        Me.Btn_EncyptSTGStr.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(49, 104)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(65, 15)
        Me.Label1.TabIndex = 123
        Me.Label1.Text = "UserName:"
        '
        'Txt_EncyptedSTGStr
        '
        Me.Txt_EncyptedSTGStr.Location = New System.Drawing.Point(19, 152)
        Me.Txt_EncyptedSTGStr.Multiline = True
        Me.Txt_EncyptedSTGStr.Name = "Txt_EncyptedSTGStr"
        Me.Txt_EncyptedSTGStr.Size = New System.Drawing.Size(247, 175)
        Me.Txt_EncyptedSTGStr.TabIndex = 122
        '
        'Txt_EncyptKey
        '
        Me.Txt_EncyptKey.Location = New System.Drawing.Point(139, 100)
        Me.Txt_EncyptKey.Name = "Txt_EncyptKey"
        Me.Txt_EncyptKey.Size = New System.Drawing.Size(127, 23)
        Me.Txt_EncyptKey.TabIndex = 115
        '
        'Btn_AddChart
        '
        Me.Btn_AddChart.Location = New System.Drawing.Point(109, 22)
        Me.Btn_AddChart.Name = "Btn_AddChart"
        Me.Btn_AddChart.Size = New System.Drawing.Size(62, 22)
        Me.Btn_AddChart.TabIndex = 99
        Me.Btn_AddChart.Text = "Add"
        Me.Btn_AddChart.UseVisualStyleBackColor = True
        '
        'Cmb_STG_BarSize
        '
        Me.Cmb_STG_BarSize.FormattingEnabled = True
        Me.Cmb_STG_BarSize.Items.AddRange(New Object() {"ChartBarSize", "Weekly", "Daily", "60 mins", "30 mins", "15 mins", "5 mins", "3 mins", "1 min"})
        Me.Cmb_STG_BarSize.Location = New System.Drawing.Point(13, 48)
        Me.Cmb_STG_BarSize.Name = "Cmb_STG_BarSize"
        Me.Cmb_STG_BarSize.Size = New System.Drawing.Size(87, 23)
        Me.Cmb_STG_BarSize.TabIndex = 50
        Me.Cmb_STG_BarSize.Text = "ChartBarSize"
        '
        'Cmb_STG_Chart
        '
        Me.Cmb_STG_Chart.FormattingEnabled = True
        Me.Cmb_STG_Chart.Items.AddRange(New Object() {"Detail_1_1", "Detail_1_2", "Detail_1_3", "Detail_1_4", "Detail_2_1", "Detail_2_2", "Detail_2_3", "Detail_2_4", "Detail_3_1", "Detail_3_2", "Detail_3_3", "Detail_3_4", "Index_1", "Index_2", "Index_3", "Index_4", "Index_5", "Index_6", "Multi", "Study"})
        Me.Cmb_STG_Chart.Location = New System.Drawing.Point(13, 23)
        Me.Cmb_STG_Chart.Name = "Cmb_STG_Chart"
        Me.Cmb_STG_Chart.Size = New System.Drawing.Size(87, 23)
        Me.Cmb_STG_Chart.TabIndex = 53
        Me.Cmb_STG_Chart.Text = "Detail_1_1"
        '
        'ListBox_Charts
        '
        Me.ListBox_Charts.FormattingEnabled = True
        Me.ListBox_Charts.ItemHeight = 15
        Me.ListBox_Charts.Location = New System.Drawing.Point(177, 22)
        Me.ListBox_Charts.Name = "ListBox_Charts"
        Me.ListBox_Charts.Size = New System.Drawing.Size(95, 49)
        Me.ListBox_Charts.TabIndex = 101
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(109, 45)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(62, 22)
        Me.Button1.TabIndex = 114
        Me.Button1.Text = "Remove"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'Btn_ShowHideSTGPswd
        '
        Me.Btn_ShowHideSTGPswd.BackgroundImage = CType(resources.GetObject("Btn_ShowHideSTGPswd.BackgroundImage"), System.Drawing.Image)
        Me.Btn_ShowHideSTGPswd.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.Btn_ShowHideSTGPswd.Location = New System.Drawing.Point(150, 315)
        Me.Btn_ShowHideSTGPswd.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.Btn_ShowHideSTGPswd.Name = "Btn_ShowHideSTGPswd"
        Me.Btn_ShowHideSTGPswd.Size = New System.Drawing.Size(29, 24)
        Me.Btn_ShowHideSTGPswd.TabIndex = 156
        Me.Btn_ShowHideSTGPswd.UseVisualStyleBackColor = True
        '
        'Txt_STGPswd
        '
        Me.Txt_STGPswd.Location = New System.Drawing.Point(80, 315)
        Me.Txt_STGPswd.Name = "Txt_STGPswd"
        Me.Txt_STGPswd.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.Txt_STGPswd.Size = New System.Drawing.Size(63, 23)
        Me.Txt_STGPswd.TabIndex = 155
        '
        'Chk_Pswd
        '
        Me.Chk_Pswd.AutoSize = True
        Me.Chk_Pswd.Location = New System.Drawing.Point(27, 317)
        Me.Chk_Pswd.Name = "Chk_Pswd"
        Me.Chk_Pswd.Size = New System.Drawing.Size(57, 19)
        Me.Chk_Pswd.TabIndex = 154
        Me.Chk_Pswd.Text = "Pswd:"
        Me.Chk_Pswd.UseVisualStyleBackColor = True
        '
        'Chk_EmailAlert
        '
        Me.Chk_EmailAlert.AutoSize = True
        Me.Chk_EmailAlert.Location = New System.Drawing.Point(164, 212)
        Me.Chk_EmailAlert.Name = "Chk_EmailAlert"
        Me.Chk_EmailAlert.Size = New System.Drawing.Size(80, 19)
        Me.Chk_EmailAlert.TabIndex = 153
        Me.Chk_EmailAlert.Text = "EmailAlert"
        Me.Chk_EmailAlert.UseVisualStyleBackColor = True
        Me.Chk_EmailAlert.Visible = False
        '
        'Lbl_ColorT2
        '
        Me.Lbl_ColorT2.BackColor = System.Drawing.Color.Red
        Me.Lbl_ColorT2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Lbl_ColorT2.Location = New System.Drawing.Point(652, 355)
        Me.Lbl_ColorT2.Name = "Lbl_ColorT2"
        Me.Lbl_ColorT2.Size = New System.Drawing.Size(12, 16)
        Me.Lbl_ColorT2.TabIndex = 152
        '
        'Lbl_ColorT1
        '
        Me.Lbl_ColorT1.BackColor = System.Drawing.Color.Red
        Me.Lbl_ColorT1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Lbl_ColorT1.Location = New System.Drawing.Point(651, 281)
        Me.Lbl_ColorT1.Name = "Lbl_ColorT1"
        Me.Lbl_ColorT1.Size = New System.Drawing.Size(12, 16)
        Me.Lbl_ColorT1.TabIndex = 151
        '
        'Lbl_ColorStop
        '
        Me.Lbl_ColorStop.BackColor = System.Drawing.Color.Red
        Me.Lbl_ColorStop.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Lbl_ColorStop.Location = New System.Drawing.Point(651, 185)
        Me.Lbl_ColorStop.Name = "Lbl_ColorStop"
        Me.Lbl_ColorStop.Size = New System.Drawing.Size(12, 16)
        Me.Lbl_ColorStop.TabIndex = 150
        '
        'Lbl_ColorEntry
        '
        Me.Lbl_ColorEntry.BackColor = System.Drawing.Color.Lime
        Me.Lbl_ColorEntry.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Lbl_ColorEntry.Location = New System.Drawing.Point(652, 116)
        Me.Lbl_ColorEntry.Name = "Lbl_ColorEntry"
        Me.Lbl_ColorEntry.Size = New System.Drawing.Size(12, 16)
        Me.Lbl_ColorEntry.TabIndex = 149
        '
        'Lbl_ColorOpen
        '
        Me.Lbl_ColorOpen.BackColor = System.Drawing.Color.Lime
        Me.Lbl_ColorOpen.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Lbl_ColorOpen.Location = New System.Drawing.Point(651, 45)
        Me.Lbl_ColorOpen.Name = "Lbl_ColorOpen"
        Me.Lbl_ColorOpen.Size = New System.Drawing.Size(12, 16)
        Me.Lbl_ColorOpen.TabIndex = 148
        '
        'Cmb_InfoPosition_TGT2
        '
        Me.Cmb_InfoPosition_TGT2.FormattingEnabled = True
        Me.Cmb_InfoPosition_TGT2.Items.AddRange(New Object() {"Top", "Bottom", "Specific"})
        Me.Cmb_InfoPosition_TGT2.Location = New System.Drawing.Point(672, 354)
        Me.Cmb_InfoPosition_TGT2.Name = "Cmb_InfoPosition_TGT2"
        Me.Cmb_InfoPosition_TGT2.Size = New System.Drawing.Size(64, 23)
        Me.Cmb_InfoPosition_TGT2.TabIndex = 147
        Me.Cmb_InfoPosition_TGT2.Text = "Top"
        '
        'Cmb_InfoPosition_TGT1
        '
        Me.Cmb_InfoPosition_TGT1.FormattingEnabled = True
        Me.Cmb_InfoPosition_TGT1.Items.AddRange(New Object() {"Top", "Bottom", "Specific"})
        Me.Cmb_InfoPosition_TGT1.Location = New System.Drawing.Point(671, 281)
        Me.Cmb_InfoPosition_TGT1.Name = "Cmb_InfoPosition_TGT1"
        Me.Cmb_InfoPosition_TGT1.Size = New System.Drawing.Size(64, 23)
        Me.Cmb_InfoPosition_TGT1.TabIndex = 146
        Me.Cmb_InfoPosition_TGT1.Text = "Top"
        '
        'Cmb_InfoPosition_Stop
        '
        Me.Cmb_InfoPosition_Stop.FormattingEnabled = True
        Me.Cmb_InfoPosition_Stop.Items.AddRange(New Object() {"Top", "Bottom", "Specific"})
        Me.Cmb_InfoPosition_Stop.Location = New System.Drawing.Point(671, 185)
        Me.Cmb_InfoPosition_Stop.Name = "Cmb_InfoPosition_Stop"
        Me.Cmb_InfoPosition_Stop.Size = New System.Drawing.Size(64, 23)
        Me.Cmb_InfoPosition_Stop.TabIndex = 145
        Me.Cmb_InfoPosition_Stop.Text = "Bottom"
        '
        'Cmb_InfoPosition_Entry
        '
        Me.Cmb_InfoPosition_Entry.FormattingEnabled = True
        Me.Cmb_InfoPosition_Entry.Items.AddRange(New Object() {"Top", "Bottom", "Specific"})
        Me.Cmb_InfoPosition_Entry.Location = New System.Drawing.Point(671, 114)
        Me.Cmb_InfoPosition_Entry.Name = "Cmb_InfoPosition_Entry"
        Me.Cmb_InfoPosition_Entry.Size = New System.Drawing.Size(64, 23)
        Me.Cmb_InfoPosition_Entry.TabIndex = 144
        Me.Cmb_InfoPosition_Entry.Text = "Specific"
        '
        'Cmb_InfoPosition_Open
        '
        Me.Cmb_InfoPosition_Open.FormattingEnabled = True
        Me.Cmb_InfoPosition_Open.Items.AddRange(New Object() {"Top", "Bottom", "Specific"})
        Me.Cmb_InfoPosition_Open.Location = New System.Drawing.Point(671, 42)
        Me.Cmb_InfoPosition_Open.Name = "Cmb_InfoPosition_Open"
        Me.Cmb_InfoPosition_Open.Size = New System.Drawing.Size(64, 23)
        Me.Cmb_InfoPosition_Open.TabIndex = 143
        Me.Cmb_InfoPosition_Open.Text = "Bottom"
        '
        'Cmb_InfoType_TGT2
        '
        Me.Cmb_InfoType_TGT2.BackColor = System.Drawing.Color.Black
        Me.Cmb_InfoType_TGT2.ForeColor = System.Drawing.Color.Red
        Me.Cmb_InfoType_TGT2.FormattingEnabled = True
        Me.Cmb_InfoType_TGT2.Items.AddRange(New Object() {"T2", "●", "▲", "▼", "◆", "---", "♀", "♠", "♥", "♣", "♦", "♫", "♪", "→", "←", "↔", "☼", "☻", "☺", "☂", "☀", "☃", "➜", "❽", "%"})
        Me.Cmb_InfoType_TGT2.Location = New System.Drawing.Point(595, 354)
        Me.Cmb_InfoType_TGT2.Name = "Cmb_InfoType_TGT2"
        Me.Cmb_InfoType_TGT2.Size = New System.Drawing.Size(51, 23)
        Me.Cmb_InfoType_TGT2.TabIndex = 142
        Me.Cmb_InfoType_TGT2.Text = "T2"
        '
        'Cmb_InfoType_TGT1
        '
        Me.Cmb_InfoType_TGT1.BackColor = System.Drawing.Color.Black
        Me.Cmb_InfoType_TGT1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.Cmb_InfoType_TGT1.FormattingEnabled = True
        Me.Cmb_InfoType_TGT1.Items.AddRange(New Object() {"T1", "●", "▲", "▼", "◆", "---", "♀", "♠", "♥", "♣", "♦", "♫", "♪", "→", "←", "↔", "☼", "☻", "☺", "☂", "☀", "☃", "➜", "❽", "%"})
        Me.Cmb_InfoType_TGT1.Location = New System.Drawing.Point(594, 281)
        Me.Cmb_InfoType_TGT1.Name = "Cmb_InfoType_TGT1"
        Me.Cmb_InfoType_TGT1.Size = New System.Drawing.Size(51, 23)
        Me.Cmb_InfoType_TGT1.TabIndex = 141
        Me.Cmb_InfoType_TGT1.Text = "T1"
        '
        'Cmb_InfoType_Stop
        '
        Me.Cmb_InfoType_Stop.BackColor = System.Drawing.Color.Black
        Me.Cmb_InfoType_Stop.ForeColor = System.Drawing.Color.Red
        Me.Cmb_InfoType_Stop.FormattingEnabled = True
        Me.Cmb_InfoType_Stop.Items.AddRange(New Object() {"X", "---", "●", "▲", "▼", "◆", "♀", "♠", "♥", "♣", "♦", "♫", "♪", "→", "←", "↔", "☼", "☻", "☺", "☂", "☀", "☃", "➜", "❽", "%"})
        Me.Cmb_InfoType_Stop.Location = New System.Drawing.Point(594, 185)
        Me.Cmb_InfoType_Stop.Name = "Cmb_InfoType_Stop"
        Me.Cmb_InfoType_Stop.Size = New System.Drawing.Size(51, 23)
        Me.Cmb_InfoType_Stop.TabIndex = 140
        Me.Cmb_InfoType_Stop.Text = "X"
        '
        'Cmb_InfoType_Entry
        '
        Me.Cmb_InfoType_Entry.BackColor = System.Drawing.Color.Black
        Me.Cmb_InfoType_Entry.ForeColor = System.Drawing.Color.Lime
        Me.Cmb_InfoType_Entry.FormattingEnabled = True
        Me.Cmb_InfoType_Entry.Items.AddRange(New Object() {"---", "B", "●", "▲", "▼", "◆", "♀", "♠", "♥", "♣", "♦", "♫", "♪", "→", "←", "↔", "☼", "☻", "☺", "☂", "☀", "☃", "➜", "❽", "%"})
        Me.Cmb_InfoType_Entry.Location = New System.Drawing.Point(595, 116)
        Me.Cmb_InfoType_Entry.Name = "Cmb_InfoType_Entry"
        Me.Cmb_InfoType_Entry.Size = New System.Drawing.Size(51, 23)
        Me.Cmb_InfoType_Entry.TabIndex = 139
        Me.Cmb_InfoType_Entry.Text = "---"
        '
        'Cmb_InfoType_Open
        '
        Me.Cmb_InfoType_Open.BackColor = System.Drawing.Color.Black
        Me.Cmb_InfoType_Open.ForeColor = System.Drawing.Color.Lime
        Me.Cmb_InfoType_Open.FormattingEnabled = True
        Me.Cmb_InfoType_Open.Items.AddRange(New Object() {"B", "●", "▲", "▼", "◆", "---", "♀", "♠", "♥", "♣", "♦", "♫", "♪", "→", "←", "↔", "☼", "☻", "☺", "☂", "☀", "☃", "➜", "❽", "%"})
        Me.Cmb_InfoType_Open.Location = New System.Drawing.Point(594, 42)
        Me.Cmb_InfoType_Open.Name = "Cmb_InfoType_Open"
        Me.Cmb_InfoType_Open.Size = New System.Drawing.Size(51, 23)
        Me.Cmb_InfoType_Open.TabIndex = 138
        Me.Cmb_InfoType_Open.Text = "●"
        '
        'Cmb_FontSize
        '
        Me.Cmb_FontSize.Enabled = False
        Me.Cmb_FontSize.FormattingEnabled = True
        Me.Cmb_FontSize.Items.AddRange(New Object() {"7", "8", "9", "10", "11", "12", "13", "14"})
        Me.Cmb_FontSize.Location = New System.Drawing.Point(661, 67)
        Me.Cmb_FontSize.Name = "Cmb_FontSize"
        Me.Cmb_FontSize.Size = New System.Drawing.Size(33, 23)
        Me.Cmb_FontSize.TabIndex = 137
        Me.Cmb_FontSize.Text = "9"
        '
        'Txt_STG_Name
        '
        Me.Txt_STG_Name.Location = New System.Drawing.Point(117, 16)
        Me.Txt_STG_Name.Name = "Txt_STG_Name"
        Me.Txt_STG_Name.Size = New System.Drawing.Size(127, 23)
        Me.Txt_STG_Name.TabIndex = 0
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(30, 100)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(45, 15)
        Me.Label2.TabIndex = 129
        Me.Label2.Text = "Action:"
        '
        'Txt_StrategyRepeatTimes
        '
        Me.Txt_StrategyRepeatTimes.Location = New System.Drawing.Point(185, 181)
        Me.Txt_StrategyRepeatTimes.Name = "Txt_StrategyRepeatTimes"
        Me.Txt_StrategyRepeatTimes.Size = New System.Drawing.Size(45, 23)
        Me.Txt_StrategyRepeatTimes.TabIndex = 125
        Me.Txt_StrategyRepeatTimes.Text = "3"
        Me.Txt_StrategyRepeatTimes.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.Txt_StrategyRepeatTimes.Visible = False
        '
        'Label30
        '
        Me.Label30.AutoSize = True
        Me.Label30.Location = New System.Drawing.Point(102, 186)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(77, 15)
        Me.Label30.TabIndex = 124
        Me.Label30.Text = "RepeatTimes:"
        Me.Label30.Visible = False
        '
        'Txt_StrategyOpenCondition
        '
        Me.Txt_StrategyOpenCondition.Location = New System.Drawing.Point(341, 40)
        Me.Txt_StrategyOpenCondition.Multiline = True
        Me.Txt_StrategyOpenCondition.Name = "Txt_StrategyOpenCondition"
        Me.Txt_StrategyOpenCondition.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.Txt_StrategyOpenCondition.Size = New System.Drawing.Size(247, 49)
        Me.Txt_StrategyOpenCondition.TabIndex = 123
        '
        'Txt_StrategyStopCondition
        '
        Me.Txt_StrategyStopCondition.Location = New System.Drawing.Point(341, 229)
        Me.Txt_StrategyStopCondition.Multiline = True
        Me.Txt_StrategyStopCondition.Name = "Txt_StrategyStopCondition"
        Me.Txt_StrategyStopCondition.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.Txt_StrategyStopCondition.Size = New System.Drawing.Size(248, 36)
        Me.Txt_StrategyStopCondition.TabIndex = 122
        '
        'Txt_StrategyTarget2Condition
        '
        Me.Txt_StrategyTarget2Condition.Location = New System.Drawing.Point(342, 354)
        Me.Txt_StrategyTarget2Condition.Multiline = True
        Me.Txt_StrategyTarget2Condition.Name = "Txt_StrategyTarget2Condition"
        Me.Txt_StrategyTarget2Condition.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.Txt_StrategyTarget2Condition.Size = New System.Drawing.Size(247, 56)
        Me.Txt_StrategyTarget2Condition.TabIndex = 121
        '
        'Txt_Strategy_Target1Condition
        '
        Me.Txt_Strategy_Target1Condition.Location = New System.Drawing.Point(342, 281)
        Me.Txt_Strategy_Target1Condition.Multiline = True
        Me.Txt_Strategy_Target1Condition.Name = "Txt_Strategy_Target1Condition"
        Me.Txt_Strategy_Target1Condition.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.Txt_Strategy_Target1Condition.Size = New System.Drawing.Size(247, 49)
        Me.Txt_Strategy_Target1Condition.TabIndex = 120
        '
        'Txt_StrategyValidTo
        '
        Me.Txt_StrategyValidTo.Location = New System.Drawing.Point(116, 155)
        Me.Txt_StrategyValidTo.Name = "Txt_StrategyValidTo"
        Me.Txt_StrategyValidTo.Size = New System.Drawing.Size(114, 23)
        Me.Txt_StrategyValidTo.TabIndex = 119
        Me.Txt_StrategyValidTo.Text = "2022-05-01 16:00:00"
        Me.Txt_StrategyValidTo.Visible = False
        '
        'Label31
        '
        Me.Label31.AutoSize = True
        Me.Label31.Location = New System.Drawing.Point(72, 160)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(22, 15)
        Me.Label31.TabIndex = 118
        Me.Label31.Text = "To:"
        Me.Label31.Visible = False
        '
        'Txt_StrategyValidFrom
        '
        Me.Txt_StrategyValidFrom.Location = New System.Drawing.Point(117, 126)
        Me.Txt_StrategyValidFrom.Name = "Txt_StrategyValidFrom"
        Me.Txt_StrategyValidFrom.Size = New System.Drawing.Size(113, 23)
        Me.Txt_StrategyValidFrom.TabIndex = 117
        Me.Txt_StrategyValidFrom.Text = "2022-05-01 09:30:00"
        Me.Txt_StrategyValidFrom.Visible = False
        '
        'Label29
        '
        Me.Label29.AutoSize = True
        Me.Label29.Location = New System.Drawing.Point(31, 132)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(66, 15)
        Me.Label29.TabIndex = 116
        Me.Label29.Text = "Valid From:"
        Me.Label29.Visible = False
        '
        'Chk_Repeat
        '
        Me.Chk_Repeat.AutoSize = True
        Me.Chk_Repeat.Checked = True
        Me.Chk_Repeat.CheckState = System.Windows.Forms.CheckState.Checked
        Me.Chk_Repeat.Location = New System.Drawing.Point(32, 185)
        Me.Chk_Repeat.Name = "Chk_Repeat"
        Me.Chk_Repeat.Size = New System.Drawing.Size(62, 19)
        Me.Chk_Repeat.TabIndex = 115
        Me.Chk_Repeat.Text = "Repeat"
        Me.Chk_Repeat.UseVisualStyleBackColor = True
        Me.Chk_Repeat.Visible = False
        '
        'Chk_AlertOnly
        '
        Me.Chk_AlertOnly.AutoSize = True
        Me.Chk_AlertOnly.Checked = True
        Me.Chk_AlertOnly.CheckState = System.Windows.Forms.CheckState.Checked
        Me.Chk_AlertOnly.Location = New System.Drawing.Point(32, 210)
        Me.Chk_AlertOnly.Name = "Chk_AlertOnly"
        Me.Chk_AlertOnly.Size = New System.Drawing.Size(76, 19)
        Me.Chk_AlertOnly.TabIndex = 113
        Me.Chk_AlertOnly.Text = "AlertOnly"
        Me.Chk_AlertOnly.UseVisualStyleBackColor = True
        '
        'CmbAccount_AutoOrder
        '
        Me.CmbAccount_AutoOrder.FormattingEnabled = True
        Me.CmbAccount_AutoOrder.Location = New System.Drawing.Point(117, 68)
        Me.CmbAccount_AutoOrder.Name = "CmbAccount_AutoOrder"
        Me.CmbAccount_AutoOrder.Size = New System.Drawing.Size(127, 23)
        Me.CmbAccount_AutoOrder.TabIndex = 108
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Location = New System.Drawing.Point(30, 68)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(55, 15)
        Me.Label22.TabIndex = 109
        Me.Label22.Text = "Account:"
        '
        'BtnRemoveAutoTrade
        '
        Me.BtnRemoveAutoTrade.Location = New System.Drawing.Point(162, 410)
        Me.BtnRemoveAutoTrade.Name = "BtnRemoveAutoTrade"
        Me.BtnRemoveAutoTrade.Size = New System.Drawing.Size(140, 33)
        Me.BtnRemoveAutoTrade.TabIndex = 106
        Me.BtnRemoveAutoTrade.Text = "Remove Strategy"
        Me.BtnRemoveAutoTrade.UseVisualStyleBackColor = True
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(341, 216)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(90, 15)
        Me.Label4.TabIndex = 104
        Me.Label4.Text = "Stop Condition:"
        '
        'ChkCrossTrade_NewOrder
        '
        Me.ChkCrossTrade_NewOrder.AutoSize = True
        Me.ChkCrossTrade_NewOrder.Checked = True
        Me.ChkCrossTrade_NewOrder.CheckState = System.Windows.Forms.CheckState.Checked
        Me.ChkCrossTrade_NewOrder.Location = New System.Drawing.Point(32, 260)
        Me.ChkCrossTrade_NewOrder.Name = "ChkCrossTrade_NewOrder"
        Me.ChkCrossTrade_NewOrder.Size = New System.Drawing.Size(116, 19)
        Me.ChkCrossTrade_NewOrder.TabIndex = 103
        Me.ChkCrossTrade_NewOrder.Text = "CheckCrossTrade"
        Me.ChkCrossTrade_NewOrder.UseVisualStyleBackColor = True
        Me.ChkCrossTrade_NewOrder.Visible = False
        '
        'Btn_SaveSTG
        '
        Me.Btn_SaveSTG.Location = New System.Drawing.Point(18, 410)
        Me.Btn_SaveSTG.Name = "Btn_SaveSTG"
        Me.Btn_SaveSTG.Size = New System.Drawing.Size(140, 33)
        Me.Btn_SaveSTG.TabIndex = 102
        Me.Btn_SaveSTG.Text = "Save Strategy"
        Me.Btn_SaveSTG.UseVisualStyleBackColor = True
        '
        'Chk_ShowHistoryEntry
        '
        Me.Chk_ShowHistoryEntry.AutoSize = True
        Me.Chk_ShowHistoryEntry.Location = New System.Drawing.Point(32, 235)
        Me.Chk_ShowHistoryEntry.Name = "Chk_ShowHistoryEntry"
        Me.Chk_ShowHistoryEntry.Size = New System.Drawing.Size(126, 19)
        Me.Chk_ShowHistoryEntry.TabIndex = 100
        Me.Chk_ShowHistoryEntry.Text = "Show History Entry"
        Me.Chk_ShowHistoryEntry.UseVisualStyleBackColor = True
        Me.Chk_ShowHistoryEntry.Visible = False
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(599, 70)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(54, 15)
        Me.Label14.TabIndex = 88
        Me.Label14.Text = "FontSize:"
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Location = New System.Drawing.Point(342, 168)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(68, 15)
        Me.Label17.TabIndex = 84
        Me.Label17.Text = "Entry Point:"
        '
        'Txt_OpenEntry
        '
        Me.Txt_OpenEntry.Location = New System.Drawing.Point(342, 186)
        Me.Txt_OpenEntry.Name = "Txt_OpenEntry"
        Me.Txt_OpenEntry.Size = New System.Drawing.Size(247, 23)
        Me.Txt_OpenEntry.TabIndex = 83
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(341, 336)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(101, 15)
        Me.Label9.TabIndex = 81
        Me.Label9.Text = "Target2 Conditon:"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(649, 382)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(17, 15)
        Me.Label11.TabIndex = 80
        Me.Label11.Text = "%"
        Me.Label11.Visible = False
        '
        'TextBox5
        '
        Me.TextBox5.Location = New System.Drawing.Point(595, 379)
        Me.TextBox5.Name = "TextBox5"
        Me.TextBox5.Size = New System.Drawing.Size(51, 23)
        Me.TextBox5.TabIndex = 79
        Me.TextBox5.Text = "30"
        Me.TextBox5.Visible = False
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(341, 268)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(101, 15)
        Me.Label8.TabIndex = 76
        Me.Label8.Text = "Target1 Conditon:"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(648, 310)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(17, 15)
        Me.Label7.TabIndex = 75
        Me.Label7.Text = "%"
        Me.Label7.Visible = False
        '
        'TextBox2
        '
        Me.TextBox2.Location = New System.Drawing.Point(594, 307)
        Me.TextBox2.Name = "TextBox2"
        Me.TextBox2.Size = New System.Drawing.Size(51, 23)
        Me.TextBox2.TabIndex = 74
        Me.TextBox2.Text = "70"
        Me.TextBox2.Visible = False
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(342, 96)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(96, 15)
        Me.Label5.TabIndex = 71
        Me.Label5.Text = "Other Condition:"
        '
        'Cmb_ScriptLanguage
        '
        Me.Cmb_ScriptLanguage.Enabled = False
        Me.Cmb_ScriptLanguage.FormattingEnabled = True
        Me.Cmb_ScriptLanguage.Items.AddRange(New Object() {"VBScript", "JavaScript"})
        Me.Cmb_ScriptLanguage.Location = New System.Drawing.Point(117, 42)
        Me.Cmb_ScriptLanguage.Name = "Cmb_ScriptLanguage"
        Me.Cmb_ScriptLanguage.Size = New System.Drawing.Size(89, 23)
        Me.Cmb_ScriptLanguage.TabIndex = 69
        Me.Cmb_ScriptLanguage.Text = "VBScript"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(341, 19)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(95, 15)
        Me.Label3.TabIndex = 58
        Me.Label3.Text = "Open Condition:"
        '
        'TxtShares_AutoOrder
        '
        Me.TxtShares_AutoOrder.Location = New System.Drawing.Point(218, 97)
        Me.TxtShares_AutoOrder.Name = "TxtShares_AutoOrder"
        Me.TxtShares_AutoOrder.Size = New System.Drawing.Size(47, 23)
        Me.TxtShares_AutoOrder.TabIndex = 57
        Me.TxtShares_AutoOrder.Text = "310000"
        Me.TxtShares_AutoOrder.Visible = False
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Location = New System.Drawing.Point(190, 100)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(30, 15)
        Me.Label19.TabIndex = 56
        Me.Label19.Text = "Size:"
        Me.Label19.Visible = False
        '
        'CmbAction_AutoOrder
        '
        Me.CmbAction_AutoOrder.FormattingEnabled = True
        Me.CmbAction_AutoOrder.Items.AddRange(New Object() {"Long", "Short"})
        Me.CmbAction_AutoOrder.Location = New System.Drawing.Point(118, 97)
        Me.CmbAction_AutoOrder.Name = "CmbAction_AutoOrder"
        Me.CmbAction_AutoOrder.Size = New System.Drawing.Size(61, 23)
        Me.CmbAction_AutoOrder.TabIndex = 55
        Me.CmbAction_AutoOrder.Text = "Long"
        '
        'Lbl_STG_Name
        '
        Me.Lbl_STG_Name.AutoSize = True
        Me.Lbl_STG_Name.Location = New System.Drawing.Point(31, 19)
        Me.Lbl_STG_Name.Name = "Lbl_STG_Name"
        Me.Lbl_STG_Name.Size = New System.Drawing.Size(88, 15)
        Me.Lbl_STG_Name.TabIndex = 1
        Me.Lbl_STG_Name.Text = "Strategy Name:"
        '
        'Dgv_StrategyList
        '
        Me.Dgv_StrategyList.AllowUserToAddRows = False
        Me.Dgv_StrategyList.AllowUserToDeleteRows = False
        Me.Dgv_StrategyList.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.Dgv_StrategyList.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Col_StrategyNumber, Me.Col_StrategyName, Me.Col_StrategyDirection, Me.Col_StrategyBarSize, Me.Col_StrategyOpenCondition, Me.Col_StrategyStopCondition, Me.Col_StrategyTarget1Condition, Me.Col_StrategyTarget2Condition, Me.Col_StrategyRepeat, Me.Col_StrategyRepeatTimes, Me.Col_StrategyValidFrom, Me.Col_StrategyValidTo, Me.Col_ChartStrategy, Me.Col_ScriptLanguage})
        Me.Dgv_StrategyList.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Dgv_StrategyList.EditMode = System.Windows.Forms.DataGridViewEditMode.EditProgrammatically
        Me.Dgv_StrategyList.EnableHeadersVisualStyles = False
        Me.Dgv_StrategyList.Location = New System.Drawing.Point(0, 0)
        Me.Dgv_StrategyList.Name = "Dgv_StrategyList"
        Me.Dgv_StrategyList.RowHeadersVisible = False
        Me.Dgv_StrategyList.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.Dgv_StrategyList.Size = New System.Drawing.Size(1075, 398)
        Me.Dgv_StrategyList.TabIndex = 23
        Me.Dgv_StrategyList.Tag = "Dgv_StrategyList"
        '
        'Col_StrategyNumber
        '
        Me.Col_StrategyNumber.HeaderText = "No."
        Me.Col_StrategyNumber.Name = "Col_StrategyNumber"
        Me.Col_StrategyNumber.Width = 30
        '
        'Col_StrategyName
        '
        Me.Col_StrategyName.HeaderText = "StrategyName"
        Me.Col_StrategyName.Name = "Col_StrategyName"
        '
        'Col_StrategyDirection
        '
        Me.Col_StrategyDirection.HeaderText = "Long/Short"
        Me.Col_StrategyDirection.Name = "Col_StrategyDirection"
        Me.Col_StrategyDirection.Width = 70
        '
        'Col_StrategyBarSize
        '
        Me.Col_StrategyBarSize.HeaderText = "BarSize"
        Me.Col_StrategyBarSize.Name = "Col_StrategyBarSize"
        Me.Col_StrategyBarSize.Width = 40
        '
        'Col_StrategyOpenCondition
        '
        Me.Col_StrategyOpenCondition.HeaderText = "OpenCondition"
        Me.Col_StrategyOpenCondition.Name = "Col_StrategyOpenCondition"
        Me.Col_StrategyOpenCondition.Width = 150
        '
        'Col_StrategyStopCondition
        '
        Me.Col_StrategyStopCondition.HeaderText = "StopCondition"
        Me.Col_StrategyStopCondition.Name = "Col_StrategyStopCondition"
        Me.Col_StrategyStopCondition.Width = 150
        '
        'Col_StrategyTarget1Condition
        '
        Me.Col_StrategyTarget1Condition.HeaderText = "Target1Condition"
        Me.Col_StrategyTarget1Condition.Name = "Col_StrategyTarget1Condition"
        Me.Col_StrategyTarget1Condition.Width = 150
        '
        'Col_StrategyTarget2Condition
        '
        Me.Col_StrategyTarget2Condition.HeaderText = "Target2Condition"
        Me.Col_StrategyTarget2Condition.Name = "Col_StrategyTarget2Condition"
        '
        'Col_StrategyRepeat
        '
        Me.Col_StrategyRepeat.HeaderText = "Repeat"
        Me.Col_StrategyRepeat.Name = "Col_StrategyRepeat"
        Me.Col_StrategyRepeat.Width = 55
        '
        'Col_StrategyRepeatTimes
        '
        Me.Col_StrategyRepeatTimes.HeaderText = "RepeatTimes"
        Me.Col_StrategyRepeatTimes.Name = "Col_StrategyRepeatTimes"
        Me.Col_StrategyRepeatTimes.Width = 70
        '
        'Col_StrategyValidFrom
        '
        Me.Col_StrategyValidFrom.HeaderText = "ValidFrom"
        Me.Col_StrategyValidFrom.Name = "Col_StrategyValidFrom"
        '
        'Col_StrategyValidTo
        '
        Me.Col_StrategyValidTo.HeaderText = "ValidTo"
        Me.Col_StrategyValidTo.Name = "Col_StrategyValidTo"
        '
        'Col_ChartStrategy
        '
        Me.Col_ChartStrategy.HeaderText = "Charts"
        Me.Col_ChartStrategy.Name = "Col_ChartStrategy"
        Me.Col_ChartStrategy.Width = 53
        '
        'Col_ScriptLanguage
        '
        Me.Col_ScriptLanguage.HeaderText = "Language"
        Me.Col_ScriptLanguage.Name = "Col_ScriptLanguage"
        '
        'Ctrl_STG_Editor
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Info
        Me.Controls.Add(Me.SplitContainer_StrategyEditor)
        Me.Name = "Ctrl_STG_Editor"
        Me.Size = New System.Drawing.Size(1083, 882)
        Me.SplitContainer_StrategyEditor.Panel1.ResumeLayout(False)
        Me.SplitContainer_StrategyEditor.Panel2.ResumeLayout(False)
        CType(Me.SplitContainer_StrategyEditor, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer_StrategyEditor.ResumeLayout(False)
        Me.Grp_STG_Editor.ResumeLayout(False)
        Me.Grp_STG_Editor.PerformLayout()
        Me.Grp_Master.ResumeLayout(False)
        Me.Grp_Master.PerformLayout()
        CType(Me.Dgv_StrategyList, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents SplitContainer_StrategyEditor As SplitContainer
    Friend WithEvents Grp_STG_Editor As GroupBox
    Friend WithEvents Lbl_STG_Name As Label
    Friend WithEvents Txt_STG_Name As TextBox
    Friend WithEvents Cmb_STG_Chart As ComboBox
    Friend WithEvents Cmb_STG_BarSize As ComboBox
    Friend WithEvents CmbAction_AutoOrder As ComboBox
    Friend WithEvents Label19 As Label
    Friend WithEvents TxtShares_AutoOrder As TextBox
    Friend WithEvents Label3 As Label
    Friend WithEvents Cmb_ScriptLanguage As ComboBox
    Friend WithEvents Label9 As Label
    Friend WithEvents Label11 As Label
    Friend WithEvents TextBox5 As TextBox
    Friend WithEvents Label8 As Label
    Friend WithEvents Label7 As Label
    Friend WithEvents TextBox2 As TextBox
    Friend WithEvents Label5 As Label
    Friend WithEvents Label17 As Label
    Friend WithEvents Txt_OpenEntry As TextBox
    Friend WithEvents Label14 As Label
    Friend WithEvents FontDialog_STG As FontDialog
    Friend WithEvents ColorDialog_STG As ColorDialog
    Friend WithEvents Btn_AddChart As Button
    Friend WithEvents Chk_ShowHistoryEntry As CheckBox
    Friend WithEvents ListBox_Charts As ListBox
    Friend WithEvents Btn_SaveSTG As Button
    Friend WithEvents ChkCrossTrade_NewOrder As CheckBox
    Friend WithEvents Label4 As Label
    Friend WithEvents BtnRemoveAutoTrade As Button
    Friend WithEvents CmbAccount_AutoOrder As ComboBox
    Friend WithEvents Label22 As Label
    Friend WithEvents Chk_AlertOnly As CheckBox
    Friend WithEvents Button1 As Button
    Friend WithEvents Chk_Repeat As CheckBox
    Friend WithEvents Txt_StrategyValidTo As TextBox
    Friend WithEvents Label31 As Label
    Friend WithEvents Txt_StrategyValidFrom As TextBox
    Friend WithEvents Label29 As Label
    Friend WithEvents Dgv_StrategyList As DataGridView
    Friend WithEvents Txt_Strategy_Target1Condition As TextBox
    Friend WithEvents Txt_StrategyTarget2Condition As TextBox
    Friend WithEvents Txt_StrategyStopCondition As TextBox
    Friend WithEvents Txt_StrategyOpenCondition As TextBox
    Friend WithEvents Txt_StrategyRepeatTimes As TextBox
    Friend WithEvents Label30 As Label
    Friend WithEvents Label2 As Label
    Friend WithEvents Cmb_FontSize As ComboBox
    Friend WithEvents Cmb_InfoType_Open As ComboBox
    Friend WithEvents Cmb_InfoType_TGT2 As ComboBox
    Friend WithEvents Cmb_InfoType_TGT1 As ComboBox
    Friend WithEvents Cmb_InfoType_Stop As ComboBox
    Friend WithEvents Cmb_InfoType_Entry As ComboBox
    Friend WithEvents Cmb_InfoPosition_TGT2 As ComboBox
    Friend WithEvents Cmb_InfoPosition_TGT1 As ComboBox
    Friend WithEvents Cmb_InfoPosition_Stop As ComboBox
    Friend WithEvents Cmb_InfoPosition_Entry As ComboBox
    Friend WithEvents Cmb_InfoPosition_Open As ComboBox
    Friend WithEvents Col_StrategyNumber As DataGridViewTextBoxColumn
    Friend WithEvents Col_StrategyName As DataGridViewTextBoxColumn
    Friend WithEvents Col_StrategyDirection As DataGridViewTextBoxColumn
    Friend WithEvents Col_StrategyBarSize As DataGridViewTextBoxColumn
    Friend WithEvents Col_StrategyOpenCondition As DataGridViewTextBoxColumn
    Friend WithEvents Col_StrategyStopCondition As DataGridViewTextBoxColumn
    Friend WithEvents Col_StrategyTarget1Condition As DataGridViewTextBoxColumn
    Friend WithEvents Col_StrategyTarget2Condition As DataGridViewTextBoxColumn
    Friend WithEvents Col_StrategyRepeat As DataGridViewCheckBoxColumn
    Friend WithEvents Col_StrategyRepeatTimes As DataGridViewTextBoxColumn
    Friend WithEvents Col_StrategyValidFrom As DataGridViewTextBoxColumn
    Friend WithEvents Col_StrategyValidTo As DataGridViewTextBoxColumn
    Friend WithEvents Col_ChartStrategy As DataGridViewTextBoxColumn
    Friend WithEvents Col_ScriptLanguage As DataGridViewTextBoxColumn
    Friend WithEvents Lbl_ColorOpen As Label
    Friend WithEvents Lbl_ColorStop As Label
    Friend WithEvents Lbl_ColorEntry As Label
    Friend WithEvents Lbl_ColorT2 As Label
    Friend WithEvents Lbl_ColorT1 As Label
    Friend WithEvents Chk_EmailAlert As CheckBox
    Friend WithEvents Chk_Pswd As CheckBox
    Friend WithEvents Btn_ShowHideSTGPswd As Button
    Friend WithEvents Txt_STGPswd As TextBox
    Friend WithEvents Grp_Master As GroupBox
    Friend WithEvents Btn_EncyptSTGStr As Button
    Friend WithEvents Label1 As Label
    Friend WithEvents Txt_EncyptedSTGStr As TextBox
    Friend WithEvents Txt_EncyptKey As TextBox
    Friend WithEvents LinkLbl_StrageyHelp As LinkLabel
    Friend WithEvents Label6 As Label
    Friend WithEvents Txt_MaxNumSubByN As TextBox
    Friend WithEvents Txt_OpenOtherCondition As TextBox
    Friend WithEvents LinkLbl_ScriptLesson As LinkLabel
    Friend WithEvents Btn_LoadSTGList As Button
    Friend WithEvents Chk_SoundAlert As CheckBox
    Friend WithEvents Chk_PopUpWindow As CheckBox
    Friend WithEvents Btn_SoundAlertFile As Button
    Friend WithEvents Txt_SoundAlertFile As TextBox
    Friend WithEvents Btn_CloseStrategy As Button
    Friend WithEvents Btn_AddNewStrategy As Button
End Class
