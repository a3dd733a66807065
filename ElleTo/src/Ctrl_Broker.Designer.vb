Partial Class Ctrl_Broker
    Inherits System.Windows.Forms.UserControl

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Ctrl_Broker))
        Me.StatusStrip_CtrlBroker = New System.Windows.Forms.StatusStrip()
        Me.TSSLbl_LoadProcess = New System.Windows.Forms.ToolStripStatusLabel()
        Me.TSSLbl_HoldingCheck = New System.Windows.Forms.ToolStripStatusLabel()
        Me.TSSLbl_OrderCheck = New System.Windows.Forms.ToolStripStatusLabel()
        Me.TssLbl_WebRefreshTimes = New System.Windows.Forms.ToolStripStatusLabel()
        Me.TssLbl_LoginTimes = New System.Windows.Forms.ToolStripStatusLabel()
        Me.TssLbl_LogOutTimes = New System.Windows.Forms.ToolStripStatusLabel()
        Me.Cmb_Brokers = New System.Windows.Forms.ComboBox()
        Me.Txt_BrokerUserName = New System.Windows.Forms.TextBox()
        Me.Lbl_UserNameTDA = New System.Windows.Forms.Label()
        Me.Btn_ShowHidePassword = New System.Windows.Forms.Button()
        Me.Lbl_PasswordTDA = New System.Windows.Forms.Label()
        Me.Txt_BrokerPassword = New System.Windows.Forms.TextBox()
        Me.Btn_ReLogin = New System.Windows.Forms.Button()
        Me.Btn_GetAccountInfo = New System.Windows.Forms.Button()
        Me.Btn_ConnectToAtom = New System.Windows.Forms.Button()
        Me.Txt_Port = New System.Windows.Forms.TextBox()
        Me.Lbl_AtomIP = New System.Windows.Forms.Label()
        Me.Label35 = New System.Windows.Forms.Label()
        Me.Txt_AtomIP = New System.Windows.Forms.TextBox()
        Me.TabAllAccount = New System.Windows.Forms.TabControl()
        Me.TabPage_BrokerWeb = New System.Windows.Forms.TabPage()
        Me.Btn_Forward_Broker = New System.Windows.Forms.Button()
        Me.Btn_Back_Broker = New System.Windows.Forms.Button()
        Me.Btn_Go_Broker = New System.Windows.Forms.Button()
        Me.Txt_Url_Broker = New System.Windows.Forms.TextBox()
        Me.Btn_GetAllPosition_IB = New System.Windows.Forms.Button()
        Me.Btn_GetAllOpenOrders_IB = New System.Windows.Forms.Button()
        Me.Btn_GetAccountInfo_IB = New System.Windows.Forms.Button()
        Me.Btn_GetAccountNum_IB = New System.Windows.Forms.Button()
        Me.ListBox_TWS_MktData = New System.Windows.Forms.ListBox()
        Me.ListBox_TWS_Errors = New System.Windows.Forms.ListBox()
        Me.Btn_DisconnectTWS = New System.Windows.Forms.Button()
        Me.ListBox_TWS_Response = New System.Windows.Forms.ListBox()
        Me.Lbl_Port_TWS = New System.Windows.Forms.Label()
        Me.Txt_Port_TWS = New System.Windows.Forms.TextBox()
        Me.Txt_IP_TWS = New System.Windows.Forms.TextBox()
        Me.Lbl_IP_TWS = New System.Windows.Forms.Label()
        Me.Btn_ConnectTWS = New System.Windows.Forms.Button()
        Me.WebView2_Broker = New Microsoft.Web.WebView2.WinForms.WebView2()
        Me.TabPage_AllAcounts = New System.Windows.Forms.TabPage()
        Me.TabPage_AccountDetail = New System.Windows.Forms.TabPage()
        Me.TabAccount = New System.Windows.Forms.TabControl()
        Me.TabPage3 = New System.Windows.Forms.TabPage()
        Me.ImageList_Brokers = New System.Windows.Forms.ImageList(Me.components)
        Me.Timer_Login = New System.Windows.Forms.Timer(Me.components)
        Me.Timer_ChkHolding = New System.Windows.Forms.Timer(Me.components)
        Me.Timer_ChkOrderStatus = New System.Windows.Forms.Timer(Me.components)
        Me.TabControl_OrderProcess = New System.Windows.Forms.TabControl()
        Me.TabPage_NewOrder = New System.Windows.Forms.TabPage()
        Me.Label43 = New System.Windows.Forms.Label()
        Me.CmbSubExChange_NewOrder = New System.Windows.Forms.ComboBox()
        Me.Label38 = New System.Windows.Forms.Label()
        Me.Label37 = New System.Windows.Forms.Label()
        Me.Txt_MaxExpireDays_US = New System.Windows.Forms.TextBox()
        Me.Txt_MaxExpireDays_CA = New System.Windows.Forms.TextBox()
        Me.Txt_Symbol_NewOrder = New System.Windows.Forms.TextBox()
        Me.Txt_PhoneNum_NewOrder = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label36 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Cmb_ExChange_NewOrder = New System.Windows.Forms.ComboBox()
        Me.Txt_ExpireDate_NewOrder = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Btn_SendOrder_NewOrder = New System.Windows.Forms.Button()
        Me.Cmb_SecurityType_NewOrder = New System.Windows.Forms.ComboBox()
        Me.Cmb_Duration_NewOrder = New System.Windows.Forms.ComboBox()
        Me.Cmb_OrderType_NewOrder = New System.Windows.Forms.ComboBox()
        Me.Txt_OrderPrice_NewOrder = New System.Windows.Forms.TextBox()
        Me.Txt_Qty_NewOrder = New System.Windows.Forms.TextBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Cmb_Action_NewOrder = New System.Windows.Forms.ComboBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Cmb_Account_NewOrder = New System.Windows.Forms.ComboBox()
        Me.Lbl_Account_NewOrder = New System.Windows.Forms.Label()
        Me.TabPage_ModifyOrder = New System.Windows.Forms.TabPage()
        Me.Label39 = New System.Windows.Forms.Label()
        Me.Label40 = New System.Windows.Forms.Label()
        Me.TextBox1 = New System.Windows.Forms.TextBox()
        Me.Txt_MaxDays_CA_Modify = New System.Windows.Forms.TextBox()
        Me.Txt_PhoneNum_Modify = New System.Windows.Forms.TextBox()
        Me.Label41 = New System.Windows.Forms.Label()
        Me.Txt_SubmitTime = New System.Windows.Forms.TextBox()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.Txt_OrderStatus_Modify = New System.Windows.Forms.TextBox()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.Txt_OrderID_Modify = New System.Windows.Forms.TextBox()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.Txt_Unfilled_Modify = New System.Windows.Forms.TextBox()
        Me.Btn_OrderSend_Modify = New System.Windows.Forms.Button()
        Me.Cmb_GoodTill_Modify = New System.Windows.Forms.ComboBox()
        Me.Cmb_OrderType_Modify = New System.Windows.Forms.ComboBox()
        Me.Txt_OrderPrice_Modify = New System.Windows.Forms.TextBox()
        Me.Txt_Quantity_Modify = New System.Windows.Forms.TextBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Cmb_SecurityType_Modify = New System.Windows.Forms.ComboBox()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Cmb_ExChange_Modify = New System.Windows.Forms.ComboBox()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Txt_Symbol_Modify = New System.Windows.Forms.TextBox()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.Cmb_OrderAction_Modify = New System.Windows.Forms.ComboBox()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.Cmb_Account_Modify = New System.Windows.Forms.ComboBox()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.TabPage_CancelOrder = New System.Windows.Forms.TabPage()
        Me.Txt_SubmitTime_Cancel = New System.Windows.Forms.TextBox()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.Txt_OrderStatus_Cancel = New System.Windows.Forms.TextBox()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.Txt_OrderID_Cancel = New System.Windows.Forms.TextBox()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.Txt_Unfilled_Cancel = New System.Windows.Forms.TextBox()
        Me.Btn_CancelOrder = New System.Windows.Forms.Button()
        Me.Cmb_GoodTill_Cancel = New System.Windows.Forms.ComboBox()
        Me.Cmb_OrderType_Cancel = New System.Windows.Forms.ComboBox()
        Me.Txt_OrderPrice_Cancel = New System.Windows.Forms.TextBox()
        Me.Txt_Quantity_Cancel = New System.Windows.Forms.TextBox()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.Cmb_SecurityType_Cancel = New System.Windows.Forms.ComboBox()
        Me.Label30 = New System.Windows.Forms.Label()
        Me.Cmb_ExChange_Cancel = New System.Windows.Forms.ComboBox()
        Me.Label31 = New System.Windows.Forms.Label()
        Me.Txt_Symbol_Cancel = New System.Windows.Forms.TextBox()
        Me.Label32 = New System.Windows.Forms.Label()
        Me.Cmb_OrderAction_Cancel = New System.Windows.Forms.ComboBox()
        Me.Label33 = New System.Windows.Forms.Label()
        Me.Cmb_Account_Cancel = New System.Windows.Forms.ComboBox()
        Me.Label34 = New System.Windows.Forms.Label()
        Me.Label42 = New System.Windows.Forms.Label()
        Me.Txt_Token = New System.Windows.Forms.TextBox()
        Me.Lbl_Token = New System.Windows.Forms.Label()
        Me.StatusStrip_CtrlBroker.SuspendLayout()
        Me.TabAllAccount.SuspendLayout()
        Me.TabPage_BrokerWeb.SuspendLayout()
        CType(Me.WebView2_Broker, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage_AccountDetail.SuspendLayout()
        Me.TabAccount.SuspendLayout()
        Me.TabControl_OrderProcess.SuspendLayout()
        Me.TabPage_NewOrder.SuspendLayout()
        Me.TabPage_ModifyOrder.SuspendLayout()
        Me.TabPage_CancelOrder.SuspendLayout()
        Me.SuspendLayout()
        '
        'StatusStrip_CtrlBroker
        '
        Me.StatusStrip_CtrlBroker.ImageScalingSize = New System.Drawing.Size(28, 28)
        Me.StatusStrip_CtrlBroker.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.TSSLbl_LoadProcess, Me.TSSLbl_HoldingCheck, Me.TSSLbl_OrderCheck, Me.TssLbl_WebRefreshTimes, Me.TssLbl_LoginTimes, Me.TssLbl_LogOutTimes})
        Me.StatusStrip_CtrlBroker.Location = New System.Drawing.Point(0, 1042)
        Me.StatusStrip_CtrlBroker.Name = "StatusStrip_CtrlBroker"
        Me.StatusStrip_CtrlBroker.Padding = New System.Windows.Forms.Padding(1, 0, 19, 0)
        Me.StatusStrip_CtrlBroker.Size = New System.Drawing.Size(1654, 22)
        Me.StatusStrip_CtrlBroker.TabIndex = 7
        Me.StatusStrip_CtrlBroker.Text = "StatusStrip1"
        '
        'TSSLbl_LoadProcess
        '
        Me.TSSLbl_LoadProcess.Name = "TSSLbl_LoadProcess"
        Me.TSSLbl_LoadProcess.Size = New System.Drawing.Size(81, 17)
        Me.TSSLbl_LoadProcess.Text = "DisConnected"
        '
        'TSSLbl_HoldingCheck
        '
        Me.TSSLbl_HoldingCheck.Name = "TSSLbl_HoldingCheck"
        Me.TSSLbl_HoldingCheck.Size = New System.Drawing.Size(92, 17)
        Me.TSSLbl_HoldingCheck.Text = "HoldingCheck:0"
        '
        'TSSLbl_OrderCheck
        '
        Me.TSSLbl_OrderCheck.Name = "TSSLbl_OrderCheck"
        Me.TSSLbl_OrderCheck.Size = New System.Drawing.Size(79, 17)
        Me.TSSLbl_OrderCheck.Text = "OrderCheck:0"
        '
        'TssLbl_WebRefreshTimes
        '
        Me.TssLbl_WebRefreshTimes.Name = "TssLbl_WebRefreshTimes"
        Me.TssLbl_WebRefreshTimes.Size = New System.Drawing.Size(79, 17)
        Me.TssLbl_WebRefreshTimes.Text = "WebRefresh:0"
        '
        'TssLbl_LoginTimes
        '
        Me.TssLbl_LoginTimes.Name = "TssLbl_LoginTimes"
        Me.TssLbl_LoginTimes.Size = New System.Drawing.Size(78, 17)
        Me.TssLbl_LoginTimes.Text = "LoginTimes:0"
        '
        'TssLbl_LogOutTimes
        '
        Me.TssLbl_LogOutTimes.Name = "TssLbl_LogOutTimes"
        Me.TssLbl_LogOutTimes.Size = New System.Drawing.Size(88, 17)
        Me.TssLbl_LogOutTimes.Text = "LogOutTimes:0"
        '
        'Cmb_Brokers
        '
        Me.Cmb_Brokers.Enabled = False
        Me.Cmb_Brokers.FormattingEnabled = True
        Me.Cmb_Brokers.Items.AddRange(New Object() {"NB", "DJ", "QT", "CI", "IB", "TDCA", "TDUS"})
        Me.Cmb_Brokers.Location = New System.Drawing.Point(8, 0)
        Me.Cmb_Brokers.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.Cmb_Brokers.Name = "Cmb_Brokers"
        Me.Cmb_Brokers.Size = New System.Drawing.Size(60, 23)
        Me.Cmb_Brokers.TabIndex = 16
        Me.Cmb_Brokers.Text = "NB"
        '
        'Txt_BrokerUserName
        '
        Me.Txt_BrokerUserName.Location = New System.Drawing.Point(142, 2)
        Me.Txt_BrokerUserName.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.Txt_BrokerUserName.Name = "Txt_BrokerUserName"
        Me.Txt_BrokerUserName.Size = New System.Drawing.Size(103, 23)
        Me.Txt_BrokerUserName.TabIndex = 1
        '
        'Lbl_UserNameTDA
        '
        Me.Lbl_UserNameTDA.AutoSize = True
        Me.Lbl_UserNameTDA.Location = New System.Drawing.Point(76, 5)
        Me.Lbl_UserNameTDA.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Lbl_UserNameTDA.Name = "Lbl_UserNameTDA"
        Me.Lbl_UserNameTDA.Size = New System.Drawing.Size(65, 15)
        Me.Lbl_UserNameTDA.TabIndex = 2
        Me.Lbl_UserNameTDA.Text = "UserName:"
        '
        'Btn_ShowHidePassword
        '
        Me.Btn_ShowHidePassword.BackgroundImage = CType(resources.GetObject("Btn_ShowHidePassword.BackgroundImage"), System.Drawing.Image)
        Me.Btn_ShowHidePassword.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.Btn_ShowHidePassword.Location = New System.Drawing.Point(429, 5)
        Me.Btn_ShowHidePassword.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.Btn_ShowHidePassword.Name = "Btn_ShowHidePassword"
        Me.Btn_ShowHidePassword.Size = New System.Drawing.Size(33, 24)
        Me.Btn_ShowHidePassword.TabIndex = 11
        Me.Btn_ShowHidePassword.UseVisualStyleBackColor = True
        '
        'Lbl_PasswordTDA
        '
        Me.Lbl_PasswordTDA.AutoSize = True
        Me.Lbl_PasswordTDA.Location = New System.Drawing.Point(254, 8)
        Me.Lbl_PasswordTDA.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Lbl_PasswordTDA.Name = "Lbl_PasswordTDA"
        Me.Lbl_PasswordTDA.Size = New System.Drawing.Size(28, 15)
        Me.Lbl_PasswordTDA.TabIndex = 3
        Me.Lbl_PasswordTDA.Text = "PW:"
        '
        'Txt_BrokerPassword
        '
        Me.Txt_BrokerPassword.Location = New System.Drawing.Point(280, 4)
        Me.Txt_BrokerPassword.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.Txt_BrokerPassword.Name = "Txt_BrokerPassword"
        Me.Txt_BrokerPassword.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.Txt_BrokerPassword.Size = New System.Drawing.Size(141, 23)
        Me.Txt_BrokerPassword.TabIndex = 4
        '
        'Btn_ReLogin
        '
        Me.Btn_ReLogin.BackColor = System.Drawing.Color.PaleTurquoise
        Me.Btn_ReLogin.Location = New System.Drawing.Point(595, 3)
        Me.Btn_ReLogin.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.Btn_ReLogin.Name = "Btn_ReLogin"
        Me.Btn_ReLogin.Size = New System.Drawing.Size(67, 24)
        Me.Btn_ReLogin.TabIndex = 7
        Me.Btn_ReLogin.Text = "ReLogin"
        Me.Btn_ReLogin.UseVisualStyleBackColor = False
        Me.Btn_ReLogin.Visible = False
        '
        'Btn_GetAccountInfo
        '
        Me.Btn_GetAccountInfo.BackColor = System.Drawing.Color.PaleTurquoise
        Me.Btn_GetAccountInfo.Location = New System.Drawing.Point(470, 3)
        Me.Btn_GetAccountInfo.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.Btn_GetAccountInfo.Name = "Btn_GetAccountInfo"
        Me.Btn_GetAccountInfo.Size = New System.Drawing.Size(117, 24)
        Me.Btn_GetAccountInfo.TabIndex = 15
        Me.Btn_GetAccountInfo.Text = "GetAccountInfo"
        Me.Btn_GetAccountInfo.UseVisualStyleBackColor = False
        '
        'Btn_ConnectToAtom
        '
        Me.Btn_ConnectToAtom.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Btn_ConnectToAtom.BackColor = System.Drawing.Color.PaleTurquoise
        Me.Btn_ConnectToAtom.Location = New System.Drawing.Point(1526, 0)
        Me.Btn_ConnectToAtom.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.Btn_ConnectToAtom.Name = "Btn_ConnectToAtom"
        Me.Btn_ConnectToAtom.Size = New System.Drawing.Size(125, 27)
        Me.Btn_ConnectToAtom.TabIndex = 8
        Me.Btn_ConnectToAtom.Text = "Connect to Atom"
        Me.Btn_ConnectToAtom.UseVisualStyleBackColor = False
        Me.Btn_ConnectToAtom.Visible = False
        '
        'Txt_Port
        '
        Me.Txt_Port.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Txt_Port.Location = New System.Drawing.Point(1483, 2)
        Me.Txt_Port.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.Txt_Port.Name = "Txt_Port"
        Me.Txt_Port.Size = New System.Drawing.Size(50, 23)
        Me.Txt_Port.TabIndex = 14
        Me.Txt_Port.Text = "5113"
        Me.Txt_Port.Visible = False
        '
        'Lbl_AtomIP
        '
        Me.Lbl_AtomIP.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Lbl_AtomIP.AutoSize = True
        Me.Lbl_AtomIP.Location = New System.Drawing.Point(1244, 5)
        Me.Lbl_AtomIP.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Lbl_AtomIP.Name = "Lbl_AtomIP"
        Me.Lbl_AtomIP.Size = New System.Drawing.Size(53, 15)
        Me.Lbl_AtomIP.TabIndex = 0
        Me.Lbl_AtomIP.Text = "Atom IP:"
        Me.Lbl_AtomIP.Visible = False
        '
        'Label35
        '
        Me.Label35.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label35.AutoSize = True
        Me.Label35.Location = New System.Drawing.Point(1444, 3)
        Me.Label35.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label35.Name = "Label35"
        Me.Label35.Size = New System.Drawing.Size(32, 15)
        Me.Label35.TabIndex = 13
        Me.Label35.Text = "Port:"
        Me.Label35.Visible = False
        '
        'Txt_AtomIP
        '
        Me.Txt_AtomIP.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Txt_AtomIP.Location = New System.Drawing.Point(1318, 2)
        Me.Txt_AtomIP.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.Txt_AtomIP.Name = "Txt_AtomIP"
        Me.Txt_AtomIP.Size = New System.Drawing.Size(128, 23)
        Me.Txt_AtomIP.TabIndex = 5
        Me.Txt_AtomIP.Text = "10.0.0.158"
        Me.Txt_AtomIP.Visible = False
        '
        'TabAllAccount
        '
        Me.TabAllAccount.Controls.Add(Me.TabPage_BrokerWeb)
        Me.TabAllAccount.Controls.Add(Me.TabPage_AllAcounts)
        Me.TabAllAccount.Controls.Add(Me.TabPage_AccountDetail)
        Me.TabAllAccount.ImageList = Me.ImageList_Brokers
        Me.TabAllAccount.Location = New System.Drawing.Point(4, 36)
        Me.TabAllAccount.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.TabAllAccount.Name = "TabAllAccount"
        Me.TabAllAccount.SelectedIndex = 0
        Me.TabAllAccount.Size = New System.Drawing.Size(1411, 999)
        Me.TabAllAccount.TabIndex = 10
        '
        'TabPage_BrokerWeb
        '
        Me.TabPage_BrokerWeb.BackColor = System.Drawing.Color.Transparent
        Me.TabPage_BrokerWeb.Controls.Add(Me.Btn_Forward_Broker)
        Me.TabPage_BrokerWeb.Controls.Add(Me.Btn_Back_Broker)
        Me.TabPage_BrokerWeb.Controls.Add(Me.Btn_Go_Broker)
        Me.TabPage_BrokerWeb.Controls.Add(Me.Txt_Url_Broker)
        Me.TabPage_BrokerWeb.Controls.Add(Me.Btn_GetAllPosition_IB)
        Me.TabPage_BrokerWeb.Controls.Add(Me.Btn_GetAllOpenOrders_IB)
        Me.TabPage_BrokerWeb.Controls.Add(Me.Btn_GetAccountInfo_IB)
        Me.TabPage_BrokerWeb.Controls.Add(Me.Btn_GetAccountNum_IB)
        Me.TabPage_BrokerWeb.Controls.Add(Me.ListBox_TWS_MktData)
        Me.TabPage_BrokerWeb.Controls.Add(Me.ListBox_TWS_Errors)
        Me.TabPage_BrokerWeb.Controls.Add(Me.Btn_DisconnectTWS)
        Me.TabPage_BrokerWeb.Controls.Add(Me.ListBox_TWS_Response)
        Me.TabPage_BrokerWeb.Controls.Add(Me.Lbl_Port_TWS)
        Me.TabPage_BrokerWeb.Controls.Add(Me.Txt_Port_TWS)
        Me.TabPage_BrokerWeb.Controls.Add(Me.Txt_IP_TWS)
        Me.TabPage_BrokerWeb.Controls.Add(Me.Lbl_IP_TWS)
        Me.TabPage_BrokerWeb.Controls.Add(Me.Btn_ConnectTWS)
        Me.TabPage_BrokerWeb.Controls.Add(Me.WebView2_Broker)
        Me.TabPage_BrokerWeb.Font = New System.Drawing.Font("Segoe UI", 8.25!)
        Me.TabPage_BrokerWeb.ForeColor = System.Drawing.Color.Black
        Me.TabPage_BrokerWeb.Location = New System.Drawing.Point(4, 24)
        Me.TabPage_BrokerWeb.Margin = New System.Windows.Forms.Padding(2)
        Me.TabPage_BrokerWeb.Name = "TabPage_BrokerWeb"
        Me.TabPage_BrokerWeb.Size = New System.Drawing.Size(1403, 971)
        Me.TabPage_BrokerWeb.TabIndex = 2
        Me.TabPage_BrokerWeb.Text = "BrokerWeb"
        '
        'Btn_Forward_Broker
        '
        Me.Btn_Forward_Broker.BackColor = System.Drawing.Color.PaleTurquoise
        Me.Btn_Forward_Broker.Location = New System.Drawing.Point(444, 4)
        Me.Btn_Forward_Broker.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.Btn_Forward_Broker.Name = "Btn_Forward_Broker"
        Me.Btn_Forward_Broker.Size = New System.Drawing.Size(32, 24)
        Me.Btn_Forward_Broker.TabIndex = 18
        Me.Btn_Forward_Broker.Text = ">>"
        Me.Btn_Forward_Broker.UseVisualStyleBackColor = False
        '
        'Btn_Back_Broker
        '
        Me.Btn_Back_Broker.BackColor = System.Drawing.Color.PaleTurquoise
        Me.Btn_Back_Broker.Location = New System.Drawing.Point(403, 4)
        Me.Btn_Back_Broker.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.Btn_Back_Broker.Name = "Btn_Back_Broker"
        Me.Btn_Back_Broker.Size = New System.Drawing.Size(33, 24)
        Me.Btn_Back_Broker.TabIndex = 17
        Me.Btn_Back_Broker.Text = "<<"
        Me.Btn_Back_Broker.UseVisualStyleBackColor = False
        '
        'Btn_Go_Broker
        '
        Me.Btn_Go_Broker.BackColor = System.Drawing.Color.PaleTurquoise
        Me.Btn_Go_Broker.Location = New System.Drawing.Point(357, 4)
        Me.Btn_Go_Broker.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.Btn_Go_Broker.Name = "Btn_Go_Broker"
        Me.Btn_Go_Broker.Size = New System.Drawing.Size(38, 24)
        Me.Btn_Go_Broker.TabIndex = 16
        Me.Btn_Go_Broker.Text = "Go"
        Me.Btn_Go_Broker.UseVisualStyleBackColor = False
        '
        'Txt_Url_Broker
        '
        Me.Txt_Url_Broker.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.Txt_Url_Broker.Location = New System.Drawing.Point(4, 5)
        Me.Txt_Url_Broker.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.Txt_Url_Broker.Name = "Txt_Url_Broker"
        Me.Txt_Url_Broker.Size = New System.Drawing.Size(345, 23)
        Me.Txt_Url_Broker.TabIndex = 15
        Me.Txt_Url_Broker.Text = "https://invest.ameritrade.com"
        '
        'Btn_GetAllPosition_IB
        '
        Me.Btn_GetAllPosition_IB.Location = New System.Drawing.Point(388, 62)
        Me.Btn_GetAllPosition_IB.Name = "Btn_GetAllPosition_IB"
        Me.Btn_GetAllPosition_IB.Size = New System.Drawing.Size(104, 25)
        Me.Btn_GetAllPosition_IB.TabIndex = 31
        Me.Btn_GetAllPosition_IB.Text = "GetAllPosition"
        Me.Btn_GetAllPosition_IB.UseVisualStyleBackColor = True
        Me.Btn_GetAllPosition_IB.Visible = False
        '
        'Btn_GetAllOpenOrders_IB
        '
        Me.Btn_GetAllOpenOrders_IB.Location = New System.Drawing.Point(278, 62)
        Me.Btn_GetAllOpenOrders_IB.Name = "Btn_GetAllOpenOrders_IB"
        Me.Btn_GetAllOpenOrders_IB.Size = New System.Drawing.Size(104, 25)
        Me.Btn_GetAllOpenOrders_IB.TabIndex = 30
        Me.Btn_GetAllOpenOrders_IB.Text = "GetAllOpenOrders"
        Me.Btn_GetAllOpenOrders_IB.UseVisualStyleBackColor = True
        Me.Btn_GetAllOpenOrders_IB.Visible = False
        '
        'Btn_GetAccountInfo_IB
        '
        Me.Btn_GetAccountInfo_IB.Location = New System.Drawing.Point(168, 62)
        Me.Btn_GetAccountInfo_IB.Name = "Btn_GetAccountInfo_IB"
        Me.Btn_GetAccountInfo_IB.Size = New System.Drawing.Size(104, 25)
        Me.Btn_GetAccountInfo_IB.TabIndex = 29
        Me.Btn_GetAccountInfo_IB.Text = "GetAccountInfo"
        Me.Btn_GetAccountInfo_IB.UseVisualStyleBackColor = True
        Me.Btn_GetAccountInfo_IB.Visible = False
        '
        'Btn_GetAccountNum_IB
        '
        Me.Btn_GetAccountNum_IB.Location = New System.Drawing.Point(58, 62)
        Me.Btn_GetAccountNum_IB.Name = "Btn_GetAccountNum_IB"
        Me.Btn_GetAccountNum_IB.Size = New System.Drawing.Size(104, 25)
        Me.Btn_GetAccountNum_IB.TabIndex = 28
        Me.Btn_GetAccountNum_IB.Text = "GetAccountNum"
        Me.Btn_GetAccountNum_IB.UseVisualStyleBackColor = True
        Me.Btn_GetAccountNum_IB.Visible = False
        '
        'ListBox_TWS_MktData
        '
        Me.ListBox_TWS_MktData.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ListBox_TWS_MktData.FormattingEnabled = True
        Me.ListBox_TWS_MktData.Location = New System.Drawing.Point(6, 378)
        Me.ListBox_TWS_MktData.Name = "ListBox_TWS_MktData"
        Me.ListBox_TWS_MktData.Size = New System.Drawing.Size(1394, 303)
        Me.ListBox_TWS_MktData.TabIndex = 27
        Me.ListBox_TWS_MktData.Visible = False
        '
        'ListBox_TWS_Errors
        '
        Me.ListBox_TWS_Errors.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ListBox_TWS_Errors.FormattingEnabled = True
        Me.ListBox_TWS_Errors.Location = New System.Drawing.Point(4, 691)
        Me.ListBox_TWS_Errors.Name = "ListBox_TWS_Errors"
        Me.ListBox_TWS_Errors.Size = New System.Drawing.Size(1396, 277)
        Me.ListBox_TWS_Errors.TabIndex = 26
        Me.ListBox_TWS_Errors.Visible = False
        '
        'Btn_DisconnectTWS
        '
        Me.Btn_DisconnectTWS.Location = New System.Drawing.Point(403, 31)
        Me.Btn_DisconnectTWS.Name = "Btn_DisconnectTWS"
        Me.Btn_DisconnectTWS.Size = New System.Drawing.Size(104, 25)
        Me.Btn_DisconnectTWS.TabIndex = 25
        Me.Btn_DisconnectTWS.Text = "Disconnect"
        Me.Btn_DisconnectTWS.UseVisualStyleBackColor = True
        Me.Btn_DisconnectTWS.Visible = False
        '
        'ListBox_TWS_Response
        '
        Me.ListBox_TWS_Response.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ListBox_TWS_Response.FormattingEnabled = True
        Me.ListBox_TWS_Response.Location = New System.Drawing.Point(6, 95)
        Me.ListBox_TWS_Response.Name = "ListBox_TWS_Response"
        Me.ListBox_TWS_Response.Size = New System.Drawing.Size(1394, 277)
        Me.ListBox_TWS_Response.TabIndex = 24
        Me.ListBox_TWS_Response.Visible = False
        '
        'Lbl_Port_TWS
        '
        Me.Lbl_Port_TWS.AutoSize = True
        Me.Lbl_Port_TWS.Location = New System.Drawing.Point(196, 37)
        Me.Lbl_Port_TWS.Name = "Lbl_Port_TWS"
        Me.Lbl_Port_TWS.Size = New System.Drawing.Size(31, 13)
        Me.Lbl_Port_TWS.TabIndex = 23
        Me.Lbl_Port_TWS.Text = "Port:"
        Me.Lbl_Port_TWS.Visible = False
        '
        'Txt_Port_TWS
        '
        Me.Txt_Port_TWS.Location = New System.Drawing.Point(233, 34)
        Me.Txt_Port_TWS.Name = "Txt_Port_TWS"
        Me.Txt_Port_TWS.Size = New System.Drawing.Size(52, 22)
        Me.Txt_Port_TWS.TabIndex = 22
        Me.Txt_Port_TWS.Text = "7496"
        Me.Txt_Port_TWS.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.Txt_Port_TWS.Visible = False
        '
        'Txt_IP_TWS
        '
        Me.Txt_IP_TWS.Location = New System.Drawing.Point(58, 34)
        Me.Txt_IP_TWS.Name = "Txt_IP_TWS"
        Me.Txt_IP_TWS.Size = New System.Drawing.Size(132, 22)
        Me.Txt_IP_TWS.TabIndex = 21
        Me.Txt_IP_TWS.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.Txt_IP_TWS.Visible = False
        '
        'Lbl_IP_TWS
        '
        Me.Lbl_IP_TWS.AutoSize = True
        Me.Lbl_IP_TWS.Location = New System.Drawing.Point(6, 37)
        Me.Lbl_IP_TWS.Name = "Lbl_IP_TWS"
        Me.Lbl_IP_TWS.Size = New System.Drawing.Size(44, 13)
        Me.Lbl_IP_TWS.TabIndex = 20
        Me.Lbl_IP_TWS.Text = "TWS IP:"
        Me.Lbl_IP_TWS.Visible = False
        '
        'Btn_ConnectTWS
        '
        Me.Btn_ConnectTWS.Location = New System.Drawing.Point(291, 31)
        Me.Btn_ConnectTWS.Name = "Btn_ConnectTWS"
        Me.Btn_ConnectTWS.Size = New System.Drawing.Size(104, 25)
        Me.Btn_ConnectTWS.TabIndex = 19
        Me.Btn_ConnectTWS.Text = "ConnectTWS"
        Me.Btn_ConnectTWS.UseVisualStyleBackColor = True
        Me.Btn_ConnectTWS.Visible = False
        '
        'WebView2_Broker
        '
        Me.WebView2_Broker.AllowExternalDrop = True
        Me.WebView2_Broker.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom), System.Windows.Forms.AnchorStyles)
        Me.WebView2_Broker.CreationProperties = Nothing
        Me.WebView2_Broker.DefaultBackgroundColor = System.Drawing.Color.White
        Me.WebView2_Broker.Location = New System.Drawing.Point(130, 33)
        Me.WebView2_Broker.Margin = New System.Windows.Forms.Padding(2)
        Me.WebView2_Broker.Name = "WebView2_Broker"
        Me.WebView2_Broker.Size = New System.Drawing.Size(1144, 937)
        Me.WebView2_Broker.Source = New System.Uri("https://invest.ameritrade.com", System.UriKind.Absolute)
        Me.WebView2_Broker.TabIndex = 0
        Me.WebView2_Broker.ZoomFactor = 1.0R
        '
        'TabPage_AllAcounts
        '
        Me.TabPage_AllAcounts.Location = New System.Drawing.Point(4, 24)
        Me.TabPage_AllAcounts.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.TabPage_AllAcounts.Name = "TabPage_AllAcounts"
        Me.TabPage_AllAcounts.Padding = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.TabPage_AllAcounts.Size = New System.Drawing.Size(1403, 971)
        Me.TabPage_AllAcounts.TabIndex = 0
        Me.TabPage_AllAcounts.Text = "BrokerAccounts"
        Me.TabPage_AllAcounts.UseVisualStyleBackColor = True
        '
        'TabPage_AccountDetail
        '
        Me.TabPage_AccountDetail.Controls.Add(Me.TabAccount)
        Me.TabPage_AccountDetail.Location = New System.Drawing.Point(4, 24)
        Me.TabPage_AccountDetail.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.TabPage_AccountDetail.Name = "TabPage_AccountDetail"
        Me.TabPage_AccountDetail.Padding = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.TabPage_AccountDetail.Size = New System.Drawing.Size(1403, 971)
        Me.TabPage_AccountDetail.TabIndex = 1
        Me.TabPage_AccountDetail.Text = "AccountsDetail"
        Me.TabPage_AccountDetail.UseVisualStyleBackColor = True
        '
        'TabAccount
        '
        Me.TabAccount.Controls.Add(Me.TabPage3)
        Me.TabAccount.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TabAccount.Location = New System.Drawing.Point(4, 3)
        Me.TabAccount.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.TabAccount.Name = "TabAccount"
        Me.TabAccount.SelectedIndex = 0
        Me.TabAccount.Size = New System.Drawing.Size(1395, 965)
        Me.TabAccount.TabIndex = 0
        '
        'TabPage3
        '
        Me.TabPage3.Location = New System.Drawing.Point(4, 24)
        Me.TabPage3.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.TabPage3.Name = "TabPage3"
        Me.TabPage3.Padding = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.TabPage3.Size = New System.Drawing.Size(1387, 937)
        Me.TabPage3.TabIndex = 0
        Me.TabPage3.UseVisualStyleBackColor = True
        '
        'ImageList_Brokers
        '
        Me.ImageList_Brokers.ColorDepth = System.Windows.Forms.ColorDepth.Depth32Bit
        Me.ImageList_Brokers.ImageStream = CType(resources.GetObject("ImageList_Brokers.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList_Brokers.TransparentColor = System.Drawing.Color.Transparent
        Me.ImageList_Brokers.Images.SetKeyName(0, "NBDB.png")
        Me.ImageList_Brokers.Images.SetKeyName(1, "DJ.png")
        Me.ImageList_Brokers.Images.SetKeyName(2, "QT.png")
        Me.ImageList_Brokers.Images.SetKeyName(3, "TD_US.png")
        Me.ImageList_Brokers.Images.SetKeyName(4, "CI.png")
        Me.ImageList_Brokers.Images.SetKeyName(5, "IB.png")
        Me.ImageList_Brokers.Images.SetKeyName(6, "Atom_16.png")
        '
        'Timer_Login
        '
        Me.Timer_Login.Interval = 4000
        '
        'Timer_ChkHolding
        '
        Me.Timer_ChkHolding.Interval = 60000
        '
        'Timer_ChkOrderStatus
        '
        Me.Timer_ChkOrderStatus.Interval = 60000
        '
        'TabControl_OrderProcess
        '
        Me.TabControl_OrderProcess.Controls.Add(Me.TabPage_NewOrder)
        Me.TabControl_OrderProcess.Controls.Add(Me.TabPage_ModifyOrder)
        Me.TabControl_OrderProcess.Controls.Add(Me.TabPage_CancelOrder)
        Me.TabControl_OrderProcess.Location = New System.Drawing.Point(1420, 38)
        Me.TabControl_OrderProcess.Margin = New System.Windows.Forms.Padding(5)
        Me.TabControl_OrderProcess.Name = "TabControl_OrderProcess"
        Me.TabControl_OrderProcess.SelectedIndex = 0
        Me.TabControl_OrderProcess.Size = New System.Drawing.Size(229, 992)
        Me.TabControl_OrderProcess.TabIndex = 17
        '
        'TabPage_NewOrder
        '
        Me.TabPage_NewOrder.Controls.Add(Me.Label43)
        Me.TabPage_NewOrder.Controls.Add(Me.CmbSubExChange_NewOrder)
        Me.TabPage_NewOrder.Controls.Add(Me.Label38)
        Me.TabPage_NewOrder.Controls.Add(Me.Label37)
        Me.TabPage_NewOrder.Controls.Add(Me.Txt_MaxExpireDays_US)
        Me.TabPage_NewOrder.Controls.Add(Me.Txt_MaxExpireDays_CA)
        Me.TabPage_NewOrder.Controls.Add(Me.Txt_Symbol_NewOrder)
        Me.TabPage_NewOrder.Controls.Add(Me.Txt_PhoneNum_NewOrder)
        Me.TabPage_NewOrder.Controls.Add(Me.Label2)
        Me.TabPage_NewOrder.Controls.Add(Me.Label36)
        Me.TabPage_NewOrder.Controls.Add(Me.Label3)
        Me.TabPage_NewOrder.Controls.Add(Me.Cmb_ExChange_NewOrder)
        Me.TabPage_NewOrder.Controls.Add(Me.Txt_ExpireDate_NewOrder)
        Me.TabPage_NewOrder.Controls.Add(Me.Label4)
        Me.TabPage_NewOrder.Controls.Add(Me.Btn_SendOrder_NewOrder)
        Me.TabPage_NewOrder.Controls.Add(Me.Cmb_SecurityType_NewOrder)
        Me.TabPage_NewOrder.Controls.Add(Me.Cmb_Duration_NewOrder)
        Me.TabPage_NewOrder.Controls.Add(Me.Cmb_OrderType_NewOrder)
        Me.TabPage_NewOrder.Controls.Add(Me.Txt_OrderPrice_NewOrder)
        Me.TabPage_NewOrder.Controls.Add(Me.Txt_Qty_NewOrder)
        Me.TabPage_NewOrder.Controls.Add(Me.Label8)
        Me.TabPage_NewOrder.Controls.Add(Me.Label7)
        Me.TabPage_NewOrder.Controls.Add(Me.Label6)
        Me.TabPage_NewOrder.Controls.Add(Me.Label5)
        Me.TabPage_NewOrder.Controls.Add(Me.Cmb_Action_NewOrder)
        Me.TabPage_NewOrder.Controls.Add(Me.Label1)
        Me.TabPage_NewOrder.Controls.Add(Me.Cmb_Account_NewOrder)
        Me.TabPage_NewOrder.Controls.Add(Me.Lbl_Account_NewOrder)
        Me.TabPage_NewOrder.Location = New System.Drawing.Point(4, 24)
        Me.TabPage_NewOrder.Margin = New System.Windows.Forms.Padding(5)
        Me.TabPage_NewOrder.Name = "TabPage_NewOrder"
        Me.TabPage_NewOrder.Padding = New System.Windows.Forms.Padding(5)
        Me.TabPage_NewOrder.Size = New System.Drawing.Size(221, 964)
        Me.TabPage_NewOrder.TabIndex = 0
        Me.TabPage_NewOrder.Text = "NewOrder"
        Me.TabPage_NewOrder.UseVisualStyleBackColor = True
        '
        'Label43
        '
        Me.Label43.AutoSize = True
        Me.Label43.Location = New System.Drawing.Point(11, 177)
        Me.Label43.Margin = New System.Windows.Forms.Padding(5, 0, 5, 0)
        Me.Label43.Name = "Label43"
        Me.Label43.Size = New System.Drawing.Size(82, 15)
        Me.Label43.TabIndex = 26
        Me.Label43.Text = "SubExChange:"
        '
        'CmbSubExChange_NewOrder
        '
        Me.CmbSubExChange_NewOrder.FormattingEnabled = True
        Me.CmbSubExChange_NewOrder.Items.AddRange(New Object() {"", "NASDAQ", "NYSE", "AMEX", "TSE", "VENTURE", "PURE", ""})
        Me.CmbSubExChange_NewOrder.Location = New System.Drawing.Point(104, 175)
        Me.CmbSubExChange_NewOrder.Margin = New System.Windows.Forms.Padding(5)
        Me.CmbSubExChange_NewOrder.Name = "CmbSubExChange_NewOrder"
        Me.CmbSubExChange_NewOrder.Size = New System.Drawing.Size(111, 23)
        Me.CmbSubExChange_NewOrder.TabIndex = 27
        '
        'Label38
        '
        Me.Label38.AutoSize = True
        Me.Label38.Location = New System.Drawing.Point(14, 409)
        Me.Label38.Margin = New System.Windows.Forms.Padding(5, 0, 5, 0)
        Me.Label38.Name = "Label38"
        Me.Label38.Size = New System.Drawing.Size(76, 15)
        Me.Label38.TabIndex = 25
        Me.Label38.Text = "MaxDays_US:"
        '
        'Label37
        '
        Me.Label37.AutoSize = True
        Me.Label37.Location = New System.Drawing.Point(15, 376)
        Me.Label37.Margin = New System.Windows.Forms.Padding(5, 0, 5, 0)
        Me.Label37.Name = "Label37"
        Me.Label37.Size = New System.Drawing.Size(78, 15)
        Me.Label37.TabIndex = 24
        Me.Label37.Text = "MaxDays_CA:"
        '
        'Txt_MaxExpireDays_US
        '
        Me.Txt_MaxExpireDays_US.Location = New System.Drawing.Point(104, 406)
        Me.Txt_MaxExpireDays_US.Margin = New System.Windows.Forms.Padding(5)
        Me.Txt_MaxExpireDays_US.Name = "Txt_MaxExpireDays_US"
        Me.Txt_MaxExpireDays_US.Size = New System.Drawing.Size(95, 23)
        Me.Txt_MaxExpireDays_US.TabIndex = 23
        Me.Txt_MaxExpireDays_US.Text = "60"
        '
        'Txt_MaxExpireDays_CA
        '
        Me.Txt_MaxExpireDays_CA.Location = New System.Drawing.Point(104, 373)
        Me.Txt_MaxExpireDays_CA.Margin = New System.Windows.Forms.Padding(5)
        Me.Txt_MaxExpireDays_CA.Name = "Txt_MaxExpireDays_CA"
        Me.Txt_MaxExpireDays_CA.Size = New System.Drawing.Size(41, 23)
        Me.Txt_MaxExpireDays_CA.TabIndex = 22
        Me.Txt_MaxExpireDays_CA.Text = "60"
        '
        'Txt_Symbol_NewOrder
        '
        Me.Txt_Symbol_NewOrder.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.Txt_Symbol_NewOrder.Location = New System.Drawing.Point(104, 76)
        Me.Txt_Symbol_NewOrder.Margin = New System.Windows.Forms.Padding(5)
        Me.Txt_Symbol_NewOrder.Name = "Txt_Symbol_NewOrder"
        Me.Txt_Symbol_NewOrder.Size = New System.Drawing.Size(111, 23)
        Me.Txt_Symbol_NewOrder.TabIndex = 5
        '
        'Txt_PhoneNum_NewOrder
        '
        Me.Txt_PhoneNum_NewOrder.Location = New System.Drawing.Point(104, 439)
        Me.Txt_PhoneNum_NewOrder.Margin = New System.Windows.Forms.Padding(5)
        Me.Txt_PhoneNum_NewOrder.Name = "Txt_PhoneNum_NewOrder"
        Me.Txt_PhoneNum_NewOrder.Size = New System.Drawing.Size(111, 23)
        Me.Txt_PhoneNum_NewOrder.TabIndex = 21
        Me.Txt_PhoneNum_NewOrder.Text = "000 000-0000"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(11, 78)
        Me.Label2.Margin = New System.Windows.Forms.Padding(5, 0, 5, 0)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(50, 15)
        Me.Label2.TabIndex = 4
        Me.Label2.Text = "Symbol:"
        '
        'Label36
        '
        Me.Label36.AutoSize = True
        Me.Label36.Location = New System.Drawing.Point(15, 442)
        Me.Label36.Margin = New System.Windows.Forms.Padding(5, 0, 5, 0)
        Me.Label36.Name = "Label36"
        Me.Label36.Size = New System.Drawing.Size(44, 15)
        Me.Label36.TabIndex = 20
        Me.Label36.Text = "Phone:"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(11, 144)
        Me.Label3.Margin = New System.Windows.Forms.Padding(5, 0, 5, 0)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(62, 15)
        Me.Label3.TabIndex = 6
        Me.Label3.Text = "ExChange:"
        '
        'Cmb_ExChange_NewOrder
        '
        Me.Cmb_ExChange_NewOrder.FormattingEnabled = True
        Me.Cmb_ExChange_NewOrder.Items.AddRange(New Object() {"CA", "US"})
        Me.Cmb_ExChange_NewOrder.Location = New System.Drawing.Point(104, 142)
        Me.Cmb_ExChange_NewOrder.Margin = New System.Windows.Forms.Padding(5)
        Me.Cmb_ExChange_NewOrder.Name = "Cmb_ExChange_NewOrder"
        Me.Cmb_ExChange_NewOrder.Size = New System.Drawing.Size(111, 23)
        Me.Cmb_ExChange_NewOrder.TabIndex = 7
        Me.Cmb_ExChange_NewOrder.Text = "CA"
        '
        'Txt_ExpireDate_NewOrder
        '
        Me.Txt_ExpireDate_NewOrder.Location = New System.Drawing.Point(104, 340)
        Me.Txt_ExpireDate_NewOrder.Margin = New System.Windows.Forms.Padding(5)
        Me.Txt_ExpireDate_NewOrder.Name = "Txt_ExpireDate_NewOrder"
        Me.Txt_ExpireDate_NewOrder.Size = New System.Drawing.Size(111, 23)
        Me.Txt_ExpireDate_NewOrder.TabIndex = 19
        Me.Txt_ExpireDate_NewOrder.Text = "2021-09-16"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(11, 109)
        Me.Label4.Margin = New System.Windows.Forms.Padding(5, 0, 5, 0)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(77, 15)
        Me.Label4.TabIndex = 8
        Me.Label4.Text = "SecurityType:"
        '
        'Btn_SendOrder_NewOrder
        '
        Me.Btn_SendOrder_NewOrder.BackColor = System.Drawing.Color.PaleTurquoise
        Me.Btn_SendOrder_NewOrder.Location = New System.Drawing.Point(104, 472)
        Me.Btn_SendOrder_NewOrder.Margin = New System.Windows.Forms.Padding(5)
        Me.Btn_SendOrder_NewOrder.Name = "Btn_SendOrder_NewOrder"
        Me.Btn_SendOrder_NewOrder.Size = New System.Drawing.Size(94, 28)
        Me.Btn_SendOrder_NewOrder.TabIndex = 18
        Me.Btn_SendOrder_NewOrder.Text = "Send"
        Me.Btn_SendOrder_NewOrder.UseVisualStyleBackColor = False
        '
        'Cmb_SecurityType_NewOrder
        '
        Me.Cmb_SecurityType_NewOrder.FormattingEnabled = True
        Me.Cmb_SecurityType_NewOrder.Items.AddRange(New Object() {"STK"})
        Me.Cmb_SecurityType_NewOrder.Location = New System.Drawing.Point(104, 109)
        Me.Cmb_SecurityType_NewOrder.Margin = New System.Windows.Forms.Padding(5)
        Me.Cmb_SecurityType_NewOrder.Name = "Cmb_SecurityType_NewOrder"
        Me.Cmb_SecurityType_NewOrder.Size = New System.Drawing.Size(111, 23)
        Me.Cmb_SecurityType_NewOrder.TabIndex = 9
        Me.Cmb_SecurityType_NewOrder.Text = "STK"
        '
        'Cmb_Duration_NewOrder
        '
        Me.Cmb_Duration_NewOrder.FormattingEnabled = True
        Me.Cmb_Duration_NewOrder.Items.AddRange(New Object() {"GTC", "DAY"})
        Me.Cmb_Duration_NewOrder.Location = New System.Drawing.Point(104, 307)
        Me.Cmb_Duration_NewOrder.Margin = New System.Windows.Forms.Padding(5)
        Me.Cmb_Duration_NewOrder.Name = "Cmb_Duration_NewOrder"
        Me.Cmb_Duration_NewOrder.Size = New System.Drawing.Size(111, 23)
        Me.Cmb_Duration_NewOrder.TabIndex = 17
        Me.Cmb_Duration_NewOrder.Text = "GTC"
        '
        'Cmb_OrderType_NewOrder
        '
        Me.Cmb_OrderType_NewOrder.FormattingEnabled = True
        Me.Cmb_OrderType_NewOrder.Items.AddRange(New Object() {"Limit", "Market"})
        Me.Cmb_OrderType_NewOrder.Location = New System.Drawing.Point(104, 274)
        Me.Cmb_OrderType_NewOrder.Margin = New System.Windows.Forms.Padding(5)
        Me.Cmb_OrderType_NewOrder.Name = "Cmb_OrderType_NewOrder"
        Me.Cmb_OrderType_NewOrder.Size = New System.Drawing.Size(111, 23)
        Me.Cmb_OrderType_NewOrder.TabIndex = 16
        Me.Cmb_OrderType_NewOrder.Text = "Limit"
        '
        'Txt_OrderPrice_NewOrder
        '
        Me.Txt_OrderPrice_NewOrder.Location = New System.Drawing.Point(104, 241)
        Me.Txt_OrderPrice_NewOrder.Margin = New System.Windows.Forms.Padding(5)
        Me.Txt_OrderPrice_NewOrder.Name = "Txt_OrderPrice_NewOrder"
        Me.Txt_OrderPrice_NewOrder.Size = New System.Drawing.Size(111, 23)
        Me.Txt_OrderPrice_NewOrder.TabIndex = 15
        Me.Txt_OrderPrice_NewOrder.Text = "0.005"
        '
        'Txt_Qty_NewOrder
        '
        Me.Txt_Qty_NewOrder.Location = New System.Drawing.Point(104, 208)
        Me.Txt_Qty_NewOrder.Margin = New System.Windows.Forms.Padding(5)
        Me.Txt_Qty_NewOrder.Name = "Txt_Qty_NewOrder"
        Me.Txt_Qty_NewOrder.Size = New System.Drawing.Size(111, 23)
        Me.Txt_Qty_NewOrder.TabIndex = 14
        Me.Txt_Qty_NewOrder.Text = "1000"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(13, 307)
        Me.Label8.Margin = New System.Windows.Forms.Padding(5, 0, 5, 0)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(58, 15)
        Me.Label8.TabIndex = 13
        Me.Label8.Text = "Good Till:"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(14, 277)
        Me.Label7.Margin = New System.Windows.Forms.Padding(5, 0, 5, 0)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(65, 15)
        Me.Label7.TabIndex = 12
        Me.Label7.Text = "OrderType:"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(13, 241)
        Me.Label6.Margin = New System.Windows.Forms.Padding(5, 0, 5, 0)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(36, 15)
        Me.Label6.TabIndex = 11
        Me.Label6.Text = "Price:"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(13, 211)
        Me.Label5.Margin = New System.Windows.Forms.Padding(5, 0, 5, 0)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(56, 15)
        Me.Label5.TabIndex = 10
        Me.Label5.Text = "Quantity:"
        '
        'Cmb_Action_NewOrder
        '
        Me.Cmb_Action_NewOrder.FormattingEnabled = True
        Me.Cmb_Action_NewOrder.Items.AddRange(New Object() {"Buy", "Sell", "Cover", "Short"})
        Me.Cmb_Action_NewOrder.Location = New System.Drawing.Point(104, 43)
        Me.Cmb_Action_NewOrder.Margin = New System.Windows.Forms.Padding(5)
        Me.Cmb_Action_NewOrder.Name = "Cmb_Action_NewOrder"
        Me.Cmb_Action_NewOrder.Size = New System.Drawing.Size(111, 23)
        Me.Cmb_Action_NewOrder.TabIndex = 3
        Me.Cmb_Action_NewOrder.Text = "Buy"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(13, 46)
        Me.Label1.Margin = New System.Windows.Forms.Padding(5, 0, 5, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(45, 15)
        Me.Label1.TabIndex = 2
        Me.Label1.Text = "Action:"
        '
        'Cmb_Account_NewOrder
        '
        Me.Cmb_Account_NewOrder.FormattingEnabled = True
        Me.Cmb_Account_NewOrder.Location = New System.Drawing.Point(104, 10)
        Me.Cmb_Account_NewOrder.Margin = New System.Windows.Forms.Padding(5)
        Me.Cmb_Account_NewOrder.Name = "Cmb_Account_NewOrder"
        Me.Cmb_Account_NewOrder.Size = New System.Drawing.Size(111, 23)
        Me.Cmb_Account_NewOrder.TabIndex = 1
        '
        'Lbl_Account_NewOrder
        '
        Me.Lbl_Account_NewOrder.AutoSize = True
        Me.Lbl_Account_NewOrder.Location = New System.Drawing.Point(11, 12)
        Me.Lbl_Account_NewOrder.Margin = New System.Windows.Forms.Padding(5, 0, 5, 0)
        Me.Lbl_Account_NewOrder.Name = "Lbl_Account_NewOrder"
        Me.Lbl_Account_NewOrder.Size = New System.Drawing.Size(55, 15)
        Me.Lbl_Account_NewOrder.TabIndex = 0
        Me.Lbl_Account_NewOrder.Text = "Account:"
        '
        'TabPage_ModifyOrder
        '
        Me.TabPage_ModifyOrder.Controls.Add(Me.Label39)
        Me.TabPage_ModifyOrder.Controls.Add(Me.Label40)
        Me.TabPage_ModifyOrder.Controls.Add(Me.TextBox1)
        Me.TabPage_ModifyOrder.Controls.Add(Me.Txt_MaxDays_CA_Modify)
        Me.TabPage_ModifyOrder.Controls.Add(Me.Txt_PhoneNum_Modify)
        Me.TabPage_ModifyOrder.Controls.Add(Me.Label41)
        Me.TabPage_ModifyOrder.Controls.Add(Me.Txt_SubmitTime)
        Me.TabPage_ModifyOrder.Controls.Add(Me.Label21)
        Me.TabPage_ModifyOrder.Controls.Add(Me.Txt_OrderStatus_Modify)
        Me.TabPage_ModifyOrder.Controls.Add(Me.Label20)
        Me.TabPage_ModifyOrder.Controls.Add(Me.Txt_OrderID_Modify)
        Me.TabPage_ModifyOrder.Controls.Add(Me.Label19)
        Me.TabPage_ModifyOrder.Controls.Add(Me.Label18)
        Me.TabPage_ModifyOrder.Controls.Add(Me.Txt_Unfilled_Modify)
        Me.TabPage_ModifyOrder.Controls.Add(Me.Btn_OrderSend_Modify)
        Me.TabPage_ModifyOrder.Controls.Add(Me.Cmb_GoodTill_Modify)
        Me.TabPage_ModifyOrder.Controls.Add(Me.Cmb_OrderType_Modify)
        Me.TabPage_ModifyOrder.Controls.Add(Me.Txt_OrderPrice_Modify)
        Me.TabPage_ModifyOrder.Controls.Add(Me.Txt_Quantity_Modify)
        Me.TabPage_ModifyOrder.Controls.Add(Me.Label9)
        Me.TabPage_ModifyOrder.Controls.Add(Me.Label10)
        Me.TabPage_ModifyOrder.Controls.Add(Me.Label11)
        Me.TabPage_ModifyOrder.Controls.Add(Me.Label12)
        Me.TabPage_ModifyOrder.Controls.Add(Me.Cmb_SecurityType_Modify)
        Me.TabPage_ModifyOrder.Controls.Add(Me.Label13)
        Me.TabPage_ModifyOrder.Controls.Add(Me.Cmb_ExChange_Modify)
        Me.TabPage_ModifyOrder.Controls.Add(Me.Label14)
        Me.TabPage_ModifyOrder.Controls.Add(Me.Txt_Symbol_Modify)
        Me.TabPage_ModifyOrder.Controls.Add(Me.Label15)
        Me.TabPage_ModifyOrder.Controls.Add(Me.Cmb_OrderAction_Modify)
        Me.TabPage_ModifyOrder.Controls.Add(Me.Label16)
        Me.TabPage_ModifyOrder.Controls.Add(Me.Cmb_Account_Modify)
        Me.TabPage_ModifyOrder.Controls.Add(Me.Label17)
        Me.TabPage_ModifyOrder.Location = New System.Drawing.Point(4, 24)
        Me.TabPage_ModifyOrder.Margin = New System.Windows.Forms.Padding(5)
        Me.TabPage_ModifyOrder.Name = "TabPage_ModifyOrder"
        Me.TabPage_ModifyOrder.Padding = New System.Windows.Forms.Padding(5)
        Me.TabPage_ModifyOrder.Size = New System.Drawing.Size(221, 964)
        Me.TabPage_ModifyOrder.TabIndex = 1
        Me.TabPage_ModifyOrder.Text = "ModifyOrder"
        Me.TabPage_ModifyOrder.UseVisualStyleBackColor = True
        '
        'Label39
        '
        Me.Label39.AutoSize = True
        Me.Label39.Location = New System.Drawing.Point(34, 799)
        Me.Label39.Margin = New System.Windows.Forms.Padding(5, 0, 5, 0)
        Me.Label39.Name = "Label39"
        Me.Label39.Size = New System.Drawing.Size(76, 15)
        Me.Label39.TabIndex = 51
        Me.Label39.Text = "MaxDays_US:"
        '
        'Label40
        '
        Me.Label40.AutoSize = True
        Me.Label40.Location = New System.Drawing.Point(34, 751)
        Me.Label40.Margin = New System.Windows.Forms.Padding(5, 0, 5, 0)
        Me.Label40.Name = "Label40"
        Me.Label40.Size = New System.Drawing.Size(78, 15)
        Me.Label40.TabIndex = 50
        Me.Label40.Text = "MaxDays_CA:"
        '
        'TextBox1
        '
        Me.TextBox1.Location = New System.Drawing.Point(124, 795)
        Me.TextBox1.Margin = New System.Windows.Forms.Padding(5)
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.Size = New System.Drawing.Size(41, 23)
        Me.TextBox1.TabIndex = 49
        Me.TextBox1.Text = "60"
        '
        'Txt_MaxDays_CA_Modify
        '
        Me.Txt_MaxDays_CA_Modify.Location = New System.Drawing.Point(124, 748)
        Me.Txt_MaxDays_CA_Modify.Margin = New System.Windows.Forms.Padding(5)
        Me.Txt_MaxDays_CA_Modify.Name = "Txt_MaxDays_CA_Modify"
        Me.Txt_MaxDays_CA_Modify.Size = New System.Drawing.Size(41, 23)
        Me.Txt_MaxDays_CA_Modify.TabIndex = 48
        Me.Txt_MaxDays_CA_Modify.Text = "60"
        '
        'Txt_PhoneNum_Modify
        '
        Me.Txt_PhoneNum_Modify.Location = New System.Drawing.Point(124, 704)
        Me.Txt_PhoneNum_Modify.Margin = New System.Windows.Forms.Padding(5)
        Me.Txt_PhoneNum_Modify.Name = "Txt_PhoneNum_Modify"
        Me.Txt_PhoneNum_Modify.Size = New System.Drawing.Size(111, 23)
        Me.Txt_PhoneNum_Modify.TabIndex = 47
        Me.Txt_PhoneNum_Modify.Text = "000 000-0000"
        '
        'Label41
        '
        Me.Label41.AutoSize = True
        Me.Label41.Location = New System.Drawing.Point(31, 704)
        Me.Label41.Margin = New System.Windows.Forms.Padding(5, 0, 5, 0)
        Me.Label41.Name = "Label41"
        Me.Label41.Size = New System.Drawing.Size(44, 15)
        Me.Label41.TabIndex = 46
        Me.Label41.Text = "Phone:"
        '
        'Txt_SubmitTime
        '
        Me.Txt_SubmitTime.Enabled = False
        Me.Txt_SubmitTime.Location = New System.Drawing.Point(122, 95)
        Me.Txt_SubmitTime.Margin = New System.Windows.Forms.Padding(5)
        Me.Txt_SubmitTime.Name = "Txt_SubmitTime"
        Me.Txt_SubmitTime.Size = New System.Drawing.Size(114, 23)
        Me.Txt_SubmitTime.TabIndex = 45
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Location = New System.Drawing.Point(13, 99)
        Me.Label21.Margin = New System.Windows.Forms.Padding(5, 0, 5, 0)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(78, 15)
        Me.Label21.TabIndex = 44
        Me.Label21.Text = "Submit Time:"
        '
        'Txt_OrderStatus_Modify
        '
        Me.Txt_OrderStatus_Modify.Enabled = False
        Me.Txt_OrderStatus_Modify.Location = New System.Drawing.Point(125, 51)
        Me.Txt_OrderStatus_Modify.Margin = New System.Windows.Forms.Padding(5)
        Me.Txt_OrderStatus_Modify.Name = "Txt_OrderStatus_Modify"
        Me.Txt_OrderStatus_Modify.Size = New System.Drawing.Size(111, 23)
        Me.Txt_OrderStatus_Modify.TabIndex = 43
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Location = New System.Drawing.Point(10, 55)
        Me.Label20.Margin = New System.Windows.Forms.Padding(5, 0, 5, 0)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(42, 15)
        Me.Label20.TabIndex = 42
        Me.Label20.Text = "Status:"
        '
        'Txt_OrderID_Modify
        '
        Me.Txt_OrderID_Modify.Enabled = False
        Me.Txt_OrderID_Modify.Location = New System.Drawing.Point(125, 12)
        Me.Txt_OrderID_Modify.Margin = New System.Windows.Forms.Padding(5)
        Me.Txt_OrderID_Modify.Name = "Txt_OrderID_Modify"
        Me.Txt_OrderID_Modify.Size = New System.Drawing.Size(111, 23)
        Me.Txt_OrderID_Modify.TabIndex = 41
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Location = New System.Drawing.Point(10, 16)
        Me.Label19.Margin = New System.Windows.Forms.Padding(5, 0, 5, 0)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(51, 15)
        Me.Label19.TabIndex = 40
        Me.Label19.Text = "OrderID:"
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Location = New System.Drawing.Point(13, 505)
        Me.Label18.Margin = New System.Windows.Forms.Padding(5, 0, 5, 0)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(51, 15)
        Me.Label18.TabIndex = 39
        Me.Label18.Text = "Unfilled:"
        '
        'Txt_Unfilled_Modify
        '
        Me.Txt_Unfilled_Modify.Location = New System.Drawing.Point(125, 501)
        Me.Txt_Unfilled_Modify.Margin = New System.Windows.Forms.Padding(5)
        Me.Txt_Unfilled_Modify.Name = "Txt_Unfilled_Modify"
        Me.Txt_Unfilled_Modify.Size = New System.Drawing.Size(111, 23)
        Me.Txt_Unfilled_Modify.TabIndex = 38
        Me.Txt_Unfilled_Modify.Text = "1000"
        '
        'Btn_OrderSend_Modify
        '
        Me.Btn_OrderSend_Modify.Location = New System.Drawing.Point(118, 860)
        Me.Btn_OrderSend_Modify.Margin = New System.Windows.Forms.Padding(5)
        Me.Btn_OrderSend_Modify.Name = "Btn_OrderSend_Modify"
        Me.Btn_OrderSend_Modify.Size = New System.Drawing.Size(114, 37)
        Me.Btn_OrderSend_Modify.TabIndex = 37
        Me.Btn_OrderSend_Modify.Text = "Modify"
        Me.Btn_OrderSend_Modify.UseVisualStyleBackColor = True
        '
        'Cmb_GoodTill_Modify
        '
        Me.Cmb_GoodTill_Modify.FormattingEnabled = True
        Me.Cmb_GoodTill_Modify.Items.AddRange(New Object() {"GTC", "Day"})
        Me.Cmb_GoodTill_Modify.Location = New System.Drawing.Point(125, 653)
        Me.Cmb_GoodTill_Modify.Margin = New System.Windows.Forms.Padding(5)
        Me.Cmb_GoodTill_Modify.Name = "Cmb_GoodTill_Modify"
        Me.Cmb_GoodTill_Modify.Size = New System.Drawing.Size(111, 23)
        Me.Cmb_GoodTill_Modify.TabIndex = 36
        Me.Cmb_GoodTill_Modify.Text = "GTC"
        '
        'Cmb_OrderType_Modify
        '
        Me.Cmb_OrderType_Modify.FormattingEnabled = True
        Me.Cmb_OrderType_Modify.Items.AddRange(New Object() {"Limit", "Market"})
        Me.Cmb_OrderType_Modify.Location = New System.Drawing.Point(125, 605)
        Me.Cmb_OrderType_Modify.Margin = New System.Windows.Forms.Padding(5)
        Me.Cmb_OrderType_Modify.Name = "Cmb_OrderType_Modify"
        Me.Cmb_OrderType_Modify.Size = New System.Drawing.Size(111, 23)
        Me.Cmb_OrderType_Modify.TabIndex = 35
        Me.Cmb_OrderType_Modify.Text = "Limit"
        '
        'Txt_OrderPrice_Modify
        '
        Me.Txt_OrderPrice_Modify.Location = New System.Drawing.Point(125, 554)
        Me.Txt_OrderPrice_Modify.Margin = New System.Windows.Forms.Padding(5)
        Me.Txt_OrderPrice_Modify.Name = "Txt_OrderPrice_Modify"
        Me.Txt_OrderPrice_Modify.Size = New System.Drawing.Size(111, 23)
        Me.Txt_OrderPrice_Modify.TabIndex = 34
        Me.Txt_OrderPrice_Modify.Text = "0.005"
        '
        'Txt_Quantity_Modify
        '
        Me.Txt_Quantity_Modify.Location = New System.Drawing.Point(125, 450)
        Me.Txt_Quantity_Modify.Margin = New System.Windows.Forms.Padding(5)
        Me.Txt_Quantity_Modify.Name = "Txt_Quantity_Modify"
        Me.Txt_Quantity_Modify.Size = New System.Drawing.Size(111, 23)
        Me.Txt_Quantity_Modify.TabIndex = 33
        Me.Txt_Quantity_Modify.Text = "1000"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(10, 658)
        Me.Label9.Margin = New System.Windows.Forms.Padding(5, 0, 5, 0)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(58, 15)
        Me.Label9.TabIndex = 32
        Me.Label9.Text = "Good Till:"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(10, 609)
        Me.Label10.Margin = New System.Windows.Forms.Padding(5, 0, 5, 0)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(65, 15)
        Me.Label10.TabIndex = 31
        Me.Label10.Text = "OrderType:"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(10, 556)
        Me.Label11.Margin = New System.Windows.Forms.Padding(5, 0, 5, 0)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(36, 15)
        Me.Label11.TabIndex = 30
        Me.Label11.Text = "Price:"
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(10, 452)
        Me.Label12.Margin = New System.Windows.Forms.Padding(5, 0, 5, 0)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(56, 15)
        Me.Label12.TabIndex = 29
        Me.Label12.Text = "Quantity:"
        '
        'Cmb_SecurityType_Modify
        '
        Me.Cmb_SecurityType_Modify.FormattingEnabled = True
        Me.Cmb_SecurityType_Modify.Items.AddRange(New Object() {"STK"})
        Me.Cmb_SecurityType_Modify.Location = New System.Drawing.Point(125, 342)
        Me.Cmb_SecurityType_Modify.Margin = New System.Windows.Forms.Padding(5)
        Me.Cmb_SecurityType_Modify.Name = "Cmb_SecurityType_Modify"
        Me.Cmb_SecurityType_Modify.Size = New System.Drawing.Size(111, 23)
        Me.Cmb_SecurityType_Modify.TabIndex = 28
        Me.Cmb_SecurityType_Modify.Text = "STK"
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(10, 346)
        Me.Label13.Margin = New System.Windows.Forms.Padding(5, 0, 5, 0)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(77, 15)
        Me.Label13.TabIndex = 27
        Me.Label13.Text = "SecurityType:"
        '
        'Cmb_ExChange_Modify
        '
        Me.Cmb_ExChange_Modify.FormattingEnabled = True
        Me.Cmb_ExChange_Modify.Items.AddRange(New Object() {"CA", "US"})
        Me.Cmb_ExChange_Modify.Location = New System.Drawing.Point(125, 254)
        Me.Cmb_ExChange_Modify.Margin = New System.Windows.Forms.Padding(5)
        Me.Cmb_ExChange_Modify.Name = "Cmb_ExChange_Modify"
        Me.Cmb_ExChange_Modify.Size = New System.Drawing.Size(111, 23)
        Me.Cmb_ExChange_Modify.TabIndex = 26
        Me.Cmb_ExChange_Modify.Text = "CA"
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(10, 259)
        Me.Label14.Margin = New System.Windows.Forms.Padding(5, 0, 5, 0)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(62, 15)
        Me.Label14.TabIndex = 25
        Me.Label14.Text = "ExChange:"
        '
        'Txt_Symbol_Modify
        '
        Me.Txt_Symbol_Modify.Location = New System.Drawing.Point(125, 208)
        Me.Txt_Symbol_Modify.Margin = New System.Windows.Forms.Padding(5)
        Me.Txt_Symbol_Modify.Name = "Txt_Symbol_Modify"
        Me.Txt_Symbol_Modify.Size = New System.Drawing.Size(111, 23)
        Me.Txt_Symbol_Modify.TabIndex = 24
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(10, 212)
        Me.Label15.Margin = New System.Windows.Forms.Padding(5, 0, 5, 0)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(50, 15)
        Me.Label15.TabIndex = 23
        Me.Label15.Text = "Symbol:"
        '
        'Cmb_OrderAction_Modify
        '
        Me.Cmb_OrderAction_Modify.FormattingEnabled = True
        Me.Cmb_OrderAction_Modify.Items.AddRange(New Object() {"Buy", "Sell", "Cover", "Short"})
        Me.Cmb_OrderAction_Modify.Location = New System.Drawing.Point(125, 395)
        Me.Cmb_OrderAction_Modify.Margin = New System.Windows.Forms.Padding(5)
        Me.Cmb_OrderAction_Modify.Name = "Cmb_OrderAction_Modify"
        Me.Cmb_OrderAction_Modify.Size = New System.Drawing.Size(111, 23)
        Me.Cmb_OrderAction_Modify.TabIndex = 22
        Me.Cmb_OrderAction_Modify.Text = "Buy"
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Location = New System.Drawing.Point(10, 399)
        Me.Label16.Margin = New System.Windows.Forms.Padding(5, 0, 5, 0)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(45, 15)
        Me.Label16.TabIndex = 21
        Me.Label16.Text = "Action:"
        '
        'Cmb_Account_Modify
        '
        Me.Cmb_Account_Modify.FormattingEnabled = True
        Me.Cmb_Account_Modify.Location = New System.Drawing.Point(125, 166)
        Me.Cmb_Account_Modify.Margin = New System.Windows.Forms.Padding(5)
        Me.Cmb_Account_Modify.Name = "Cmb_Account_Modify"
        Me.Cmb_Account_Modify.Size = New System.Drawing.Size(111, 23)
        Me.Cmb_Account_Modify.TabIndex = 20
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Location = New System.Drawing.Point(10, 171)
        Me.Label17.Margin = New System.Windows.Forms.Padding(5, 0, 5, 0)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(55, 15)
        Me.Label17.TabIndex = 19
        Me.Label17.Text = "Account:"
        '
        'TabPage_CancelOrder
        '
        Me.TabPage_CancelOrder.Controls.Add(Me.Txt_SubmitTime_Cancel)
        Me.TabPage_CancelOrder.Controls.Add(Me.Label22)
        Me.TabPage_CancelOrder.Controls.Add(Me.Txt_OrderStatus_Cancel)
        Me.TabPage_CancelOrder.Controls.Add(Me.Label23)
        Me.TabPage_CancelOrder.Controls.Add(Me.Txt_OrderID_Cancel)
        Me.TabPage_CancelOrder.Controls.Add(Me.Label24)
        Me.TabPage_CancelOrder.Controls.Add(Me.Label25)
        Me.TabPage_CancelOrder.Controls.Add(Me.Txt_Unfilled_Cancel)
        Me.TabPage_CancelOrder.Controls.Add(Me.Btn_CancelOrder)
        Me.TabPage_CancelOrder.Controls.Add(Me.Cmb_GoodTill_Cancel)
        Me.TabPage_CancelOrder.Controls.Add(Me.Cmb_OrderType_Cancel)
        Me.TabPage_CancelOrder.Controls.Add(Me.Txt_OrderPrice_Cancel)
        Me.TabPage_CancelOrder.Controls.Add(Me.Txt_Quantity_Cancel)
        Me.TabPage_CancelOrder.Controls.Add(Me.Label26)
        Me.TabPage_CancelOrder.Controls.Add(Me.Label27)
        Me.TabPage_CancelOrder.Controls.Add(Me.Label28)
        Me.TabPage_CancelOrder.Controls.Add(Me.Label29)
        Me.TabPage_CancelOrder.Controls.Add(Me.Cmb_SecurityType_Cancel)
        Me.TabPage_CancelOrder.Controls.Add(Me.Label30)
        Me.TabPage_CancelOrder.Controls.Add(Me.Cmb_ExChange_Cancel)
        Me.TabPage_CancelOrder.Controls.Add(Me.Label31)
        Me.TabPage_CancelOrder.Controls.Add(Me.Txt_Symbol_Cancel)
        Me.TabPage_CancelOrder.Controls.Add(Me.Label32)
        Me.TabPage_CancelOrder.Controls.Add(Me.Cmb_OrderAction_Cancel)
        Me.TabPage_CancelOrder.Controls.Add(Me.Label33)
        Me.TabPage_CancelOrder.Controls.Add(Me.Cmb_Account_Cancel)
        Me.TabPage_CancelOrder.Controls.Add(Me.Label34)
        Me.TabPage_CancelOrder.Location = New System.Drawing.Point(4, 24)
        Me.TabPage_CancelOrder.Margin = New System.Windows.Forms.Padding(5)
        Me.TabPage_CancelOrder.Name = "TabPage_CancelOrder"
        Me.TabPage_CancelOrder.Size = New System.Drawing.Size(221, 964)
        Me.TabPage_CancelOrder.TabIndex = 2
        Me.TabPage_CancelOrder.Text = "CancelOrder"
        Me.TabPage_CancelOrder.UseVisualStyleBackColor = True
        '
        'Txt_SubmitTime_Cancel
        '
        Me.Txt_SubmitTime_Cancel.Enabled = False
        Me.Txt_SubmitTime_Cancel.Location = New System.Drawing.Point(92, 93)
        Me.Txt_SubmitTime_Cancel.Margin = New System.Windows.Forms.Padding(5)
        Me.Txt_SubmitTime_Cancel.Name = "Txt_SubmitTime_Cancel"
        Me.Txt_SubmitTime_Cancel.Size = New System.Drawing.Size(114, 23)
        Me.Txt_SubmitTime_Cancel.TabIndex = 72
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Location = New System.Drawing.Point(14, 98)
        Me.Label22.Margin = New System.Windows.Forms.Padding(5, 0, 5, 0)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(78, 15)
        Me.Label22.TabIndex = 71
        Me.Label22.Text = "Submit Time:"
        '
        'Txt_OrderStatus_Cancel
        '
        Me.Txt_OrderStatus_Cancel.Enabled = False
        Me.Txt_OrderStatus_Cancel.Location = New System.Drawing.Point(95, 49)
        Me.Txt_OrderStatus_Cancel.Margin = New System.Windows.Forms.Padding(5)
        Me.Txt_OrderStatus_Cancel.Name = "Txt_OrderStatus_Cancel"
        Me.Txt_OrderStatus_Cancel.Size = New System.Drawing.Size(111, 23)
        Me.Txt_OrderStatus_Cancel.TabIndex = 70
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.Location = New System.Drawing.Point(11, 52)
        Me.Label23.Margin = New System.Windows.Forms.Padding(5, 0, 5, 0)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(42, 15)
        Me.Label23.TabIndex = 69
        Me.Label23.Text = "Status:"
        '
        'Txt_OrderID_Cancel
        '
        Me.Txt_OrderID_Cancel.Enabled = False
        Me.Txt_OrderID_Cancel.Location = New System.Drawing.Point(95, 10)
        Me.Txt_OrderID_Cancel.Margin = New System.Windows.Forms.Padding(5)
        Me.Txt_OrderID_Cancel.Name = "Txt_OrderID_Cancel"
        Me.Txt_OrderID_Cancel.Size = New System.Drawing.Size(111, 23)
        Me.Txt_OrderID_Cancel.TabIndex = 68
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.Location = New System.Drawing.Point(11, 12)
        Me.Label24.Margin = New System.Windows.Forms.Padding(5, 0, 5, 0)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(51, 15)
        Me.Label24.TabIndex = 67
        Me.Label24.Text = "OrderID:"
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.Location = New System.Drawing.Point(14, 502)
        Me.Label25.Margin = New System.Windows.Forms.Padding(5, 0, 5, 0)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(51, 15)
        Me.Label25.TabIndex = 66
        Me.Label25.Text = "Unfilled:"
        '
        'Txt_Unfilled_Cancel
        '
        Me.Txt_Unfilled_Cancel.Location = New System.Drawing.Point(95, 499)
        Me.Txt_Unfilled_Cancel.Margin = New System.Windows.Forms.Padding(5)
        Me.Txt_Unfilled_Cancel.Name = "Txt_Unfilled_Cancel"
        Me.Txt_Unfilled_Cancel.Size = New System.Drawing.Size(111, 23)
        Me.Txt_Unfilled_Cancel.TabIndex = 65
        Me.Txt_Unfilled_Cancel.Text = "1000"
        '
        'Btn_CancelOrder
        '
        Me.Btn_CancelOrder.Location = New System.Drawing.Point(89, 689)
        Me.Btn_CancelOrder.Margin = New System.Windows.Forms.Padding(5)
        Me.Btn_CancelOrder.Name = "Btn_CancelOrder"
        Me.Btn_CancelOrder.Size = New System.Drawing.Size(114, 37)
        Me.Btn_CancelOrder.TabIndex = 64
        Me.Btn_CancelOrder.Text = "Cancel"
        Me.Btn_CancelOrder.UseVisualStyleBackColor = True
        '
        'Cmb_GoodTill_Cancel
        '
        Me.Cmb_GoodTill_Cancel.FormattingEnabled = True
        Me.Cmb_GoodTill_Cancel.Items.AddRange(New Object() {"GTC", "Day"})
        Me.Cmb_GoodTill_Cancel.Location = New System.Drawing.Point(95, 651)
        Me.Cmb_GoodTill_Cancel.Margin = New System.Windows.Forms.Padding(5)
        Me.Cmb_GoodTill_Cancel.Name = "Cmb_GoodTill_Cancel"
        Me.Cmb_GoodTill_Cancel.Size = New System.Drawing.Size(111, 23)
        Me.Cmb_GoodTill_Cancel.TabIndex = 63
        Me.Cmb_GoodTill_Cancel.Text = "GTC"
        '
        'Cmb_OrderType_Cancel
        '
        Me.Cmb_OrderType_Cancel.FormattingEnabled = True
        Me.Cmb_OrderType_Cancel.Items.AddRange(New Object() {"Limit", "Market"})
        Me.Cmb_OrderType_Cancel.Location = New System.Drawing.Point(95, 603)
        Me.Cmb_OrderType_Cancel.Margin = New System.Windows.Forms.Padding(5)
        Me.Cmb_OrderType_Cancel.Name = "Cmb_OrderType_Cancel"
        Me.Cmb_OrderType_Cancel.Size = New System.Drawing.Size(111, 23)
        Me.Cmb_OrderType_Cancel.TabIndex = 62
        Me.Cmb_OrderType_Cancel.Text = "Limit"
        '
        'Txt_OrderPrice_Cancel
        '
        Me.Txt_OrderPrice_Cancel.Location = New System.Drawing.Point(95, 552)
        Me.Txt_OrderPrice_Cancel.Margin = New System.Windows.Forms.Padding(5)
        Me.Txt_OrderPrice_Cancel.Name = "Txt_OrderPrice_Cancel"
        Me.Txt_OrderPrice_Cancel.Size = New System.Drawing.Size(111, 23)
        Me.Txt_OrderPrice_Cancel.TabIndex = 61
        Me.Txt_OrderPrice_Cancel.Text = "0.005"
        '
        'Txt_Quantity_Cancel
        '
        Me.Txt_Quantity_Cancel.Location = New System.Drawing.Point(95, 448)
        Me.Txt_Quantity_Cancel.Margin = New System.Windows.Forms.Padding(5)
        Me.Txt_Quantity_Cancel.Name = "Txt_Quantity_Cancel"
        Me.Txt_Quantity_Cancel.Size = New System.Drawing.Size(111, 23)
        Me.Txt_Quantity_Cancel.TabIndex = 60
        Me.Txt_Quantity_Cancel.Text = "1000"
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.Location = New System.Drawing.Point(11, 654)
        Me.Label26.Margin = New System.Windows.Forms.Padding(5, 0, 5, 0)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(58, 15)
        Me.Label26.TabIndex = 59
        Me.Label26.Text = "Good Till:"
        '
        'Label27
        '
        Me.Label27.AutoSize = True
        Me.Label27.Location = New System.Drawing.Point(11, 606)
        Me.Label27.Margin = New System.Windows.Forms.Padding(5, 0, 5, 0)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(65, 15)
        Me.Label27.TabIndex = 58
        Me.Label27.Text = "OrderType:"
        '
        'Label28
        '
        Me.Label28.AutoSize = True
        Me.Label28.Location = New System.Drawing.Point(11, 552)
        Me.Label28.Margin = New System.Windows.Forms.Padding(5, 0, 5, 0)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(36, 15)
        Me.Label28.TabIndex = 57
        Me.Label28.Text = "Price:"
        '
        'Label29
        '
        Me.Label29.AutoSize = True
        Me.Label29.Location = New System.Drawing.Point(11, 449)
        Me.Label29.Margin = New System.Windows.Forms.Padding(5, 0, 5, 0)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(56, 15)
        Me.Label29.TabIndex = 56
        Me.Label29.Text = "Quantity:"
        '
        'Cmb_SecurityType_Cancel
        '
        Me.Cmb_SecurityType_Cancel.FormattingEnabled = True
        Me.Cmb_SecurityType_Cancel.Items.AddRange(New Object() {"STK"})
        Me.Cmb_SecurityType_Cancel.Location = New System.Drawing.Point(95, 342)
        Me.Cmb_SecurityType_Cancel.Margin = New System.Windows.Forms.Padding(5)
        Me.Cmb_SecurityType_Cancel.Name = "Cmb_SecurityType_Cancel"
        Me.Cmb_SecurityType_Cancel.Size = New System.Drawing.Size(111, 23)
        Me.Cmb_SecurityType_Cancel.TabIndex = 55
        Me.Cmb_SecurityType_Cancel.Text = "STK"
        '
        'Label30
        '
        Me.Label30.AutoSize = True
        Me.Label30.Location = New System.Drawing.Point(11, 342)
        Me.Label30.Margin = New System.Windows.Forms.Padding(5, 0, 5, 0)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(77, 15)
        Me.Label30.TabIndex = 54
        Me.Label30.Text = "SecurityType:"
        '
        'Cmb_ExChange_Cancel
        '
        Me.Cmb_ExChange_Cancel.FormattingEnabled = True
        Me.Cmb_ExChange_Cancel.Items.AddRange(New Object() {"CA", "US"})
        Me.Cmb_ExChange_Cancel.Location = New System.Drawing.Point(95, 252)
        Me.Cmb_ExChange_Cancel.Margin = New System.Windows.Forms.Padding(5)
        Me.Cmb_ExChange_Cancel.Name = "Cmb_ExChange_Cancel"
        Me.Cmb_ExChange_Cancel.Size = New System.Drawing.Size(111, 23)
        Me.Cmb_ExChange_Cancel.TabIndex = 53
        Me.Cmb_ExChange_Cancel.Text = "CA"
        '
        'Label31
        '
        Me.Label31.AutoSize = True
        Me.Label31.Location = New System.Drawing.Point(11, 255)
        Me.Label31.Margin = New System.Windows.Forms.Padding(5, 0, 5, 0)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(62, 15)
        Me.Label31.TabIndex = 52
        Me.Label31.Text = "ExChange:"
        '
        'Txt_Symbol_Cancel
        '
        Me.Txt_Symbol_Cancel.Location = New System.Drawing.Point(95, 206)
        Me.Txt_Symbol_Cancel.Margin = New System.Windows.Forms.Padding(5)
        Me.Txt_Symbol_Cancel.Name = "Txt_Symbol_Cancel"
        Me.Txt_Symbol_Cancel.Size = New System.Drawing.Size(111, 23)
        Me.Txt_Symbol_Cancel.TabIndex = 51
        '
        'Label32
        '
        Me.Label32.AutoSize = True
        Me.Label32.Location = New System.Drawing.Point(11, 209)
        Me.Label32.Margin = New System.Windows.Forms.Padding(5, 0, 5, 0)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(50, 15)
        Me.Label32.TabIndex = 50
        Me.Label32.Text = "Symbol:"
        '
        'Cmb_OrderAction_Cancel
        '
        Me.Cmb_OrderAction_Cancel.FormattingEnabled = True
        Me.Cmb_OrderAction_Cancel.Items.AddRange(New Object() {"Buy", "Sell", "Cover", "Short"})
        Me.Cmb_OrderAction_Cancel.Location = New System.Drawing.Point(95, 393)
        Me.Cmb_OrderAction_Cancel.Margin = New System.Windows.Forms.Padding(5)
        Me.Cmb_OrderAction_Cancel.Name = "Cmb_OrderAction_Cancel"
        Me.Cmb_OrderAction_Cancel.Size = New System.Drawing.Size(111, 23)
        Me.Cmb_OrderAction_Cancel.TabIndex = 49
        Me.Cmb_OrderAction_Cancel.Text = "Buy"
        '
        'Label33
        '
        Me.Label33.AutoSize = True
        Me.Label33.Location = New System.Drawing.Point(11, 396)
        Me.Label33.Margin = New System.Windows.Forms.Padding(5, 0, 5, 0)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(45, 15)
        Me.Label33.TabIndex = 48
        Me.Label33.Text = "Action:"
        '
        'Cmb_Account_Cancel
        '
        Me.Cmb_Account_Cancel.FormattingEnabled = True
        Me.Cmb_Account_Cancel.Location = New System.Drawing.Point(95, 164)
        Me.Cmb_Account_Cancel.Margin = New System.Windows.Forms.Padding(5)
        Me.Cmb_Account_Cancel.Name = "Cmb_Account_Cancel"
        Me.Cmb_Account_Cancel.Size = New System.Drawing.Size(111, 23)
        Me.Cmb_Account_Cancel.TabIndex = 47
        '
        'Label34
        '
        Me.Label34.AutoSize = True
        Me.Label34.Location = New System.Drawing.Point(11, 167)
        Me.Label34.Margin = New System.Windows.Forms.Padding(5, 0, 5, 0)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(55, 15)
        Me.Label34.TabIndex = 46
        Me.Label34.Text = "Account:"
        '
        'Label42
        '
        Me.Label42.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label42.AutoSize = True
        Me.Label42.Location = New System.Drawing.Point(1340, 3)
        Me.Label42.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label42.Name = "Label42"
        Me.Label42.Size = New System.Drawing.Size(53, 15)
        Me.Label42.TabIndex = 0
        Me.Label42.Text = "Atom IP:"
        Me.Label42.Visible = False
        '
        'Txt_Token
        '
        Me.Txt_Token.Location = New System.Drawing.Point(952, 3)
        Me.Txt_Token.Name = "Txt_Token"
        Me.Txt_Token.Size = New System.Drawing.Size(228, 23)
        Me.Txt_Token.TabIndex = 18
        Me.Txt_Token.Text = "YOUR_API_TOKEN"
        Me.Txt_Token.Visible = False
        '
        'Lbl_Token
        '
        Me.Lbl_Token.AutoSize = True
        Me.Lbl_Token.Location = New System.Drawing.Point(899, 8)
        Me.Lbl_Token.Name = "Lbl_Token"
        Me.Lbl_Token.Size = New System.Drawing.Size(42, 15)
        Me.Lbl_Token.TabIndex = 19
        Me.Lbl_Token.Text = "Token:"
        Me.Lbl_Token.Visible = False
        '
        'Ctrl_Broker
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Controls.Add(Me.Lbl_Token)
        Me.Controls.Add(Me.Txt_Token)
        Me.Controls.Add(Me.Txt_BrokerPassword)
        Me.Controls.Add(Me.Lbl_PasswordTDA)
        Me.Controls.Add(Me.TabControl_OrderProcess)
        Me.Controls.Add(Me.TabAllAccount)
        Me.Controls.Add(Me.Cmb_Brokers)
        Me.Controls.Add(Me.Txt_BrokerUserName)
        Me.Controls.Add(Me.StatusStrip_CtrlBroker)
        Me.Controls.Add(Me.Btn_ConnectToAtom)
        Me.Controls.Add(Me.Lbl_UserNameTDA)
        Me.Controls.Add(Me.Txt_AtomIP)
        Me.Controls.Add(Me.Btn_ShowHidePassword)
        Me.Controls.Add(Me.Label42)
        Me.Controls.Add(Me.Label35)
        Me.Controls.Add(Me.Lbl_AtomIP)
        Me.Controls.Add(Me.Txt_Port)
        Me.Controls.Add(Me.Btn_ReLogin)
        Me.Controls.Add(Me.Btn_GetAccountInfo)
        Me.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.Name = "Ctrl_Broker"
        Me.Size = New System.Drawing.Size(1654, 1064)
        Me.StatusStrip_CtrlBroker.ResumeLayout(False)
        Me.StatusStrip_CtrlBroker.PerformLayout()
        Me.TabAllAccount.ResumeLayout(False)
        Me.TabPage_BrokerWeb.ResumeLayout(False)
        Me.TabPage_BrokerWeb.PerformLayout()
        CType(Me.WebView2_Broker, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage_AccountDetail.ResumeLayout(False)
        Me.TabAccount.ResumeLayout(False)
        Me.TabControl_OrderProcess.ResumeLayout(False)
        Me.TabPage_NewOrder.ResumeLayout(False)
        Me.TabPage_NewOrder.PerformLayout()
        Me.TabPage_ModifyOrder.ResumeLayout(False)
        Me.TabPage_ModifyOrder.PerformLayout()
        Me.TabPage_CancelOrder.ResumeLayout(False)
        Me.TabPage_CancelOrder.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
