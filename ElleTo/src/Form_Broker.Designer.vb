<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form_Broker
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form_Broker))
        Me.Lbl_AtomIP = New System.Windows.Forms.Label()
        Me.Txt_UserName = New System.Windows.Forms.TextBox()
        Me.Lbl_UserNameTDA = New System.Windows.Forms.Label()
        Me.Lbl_PasswordTDA = New System.Windows.Forms.Label()
        Me.Txt_Password = New System.Windows.Forms.TextBox()
        Me.Txt_AtomIP = New System.Windows.Forms.TextBox()
        Me.StatusStrip_TDA = New System.Windows.Forms.StatusStrip()
        Me.TSSLbl_MyIPAddress = New System.Windows.Forms.ToolStripStatusLabel()
        Me.TSSLbl_LoadProcess = New System.Windows.Forms.ToolStripStatusLabel()
        Me.TSSLbl_HoldingCheck = New System.Windows.Forms.ToolStripStatusLabel()
        Me.TSSLbl_OrderCheck = New System.Windows.Forms.ToolStripStatusLabel()
        Me.TssLbl_LoginTimes = New System.Windows.Forms.ToolStripStatusLabel()
        Me.Btn_Login = New System.Windows.Forms.Button()
        Me.Btn_ConnectToAtom = New System.Windows.Forms.Button()
        Me.TabControl_OrderProcess = New System.Windows.Forms.TabControl()
        Me.TabPage_NewOrder = New System.Windows.Forms.TabPage()
        Me.Txt_ExpireDate_NewOrder = New System.Windows.Forms.TextBox()
        Me.Btn_SendOrder_NewOrder = New System.Windows.Forms.Button()
        Me.Cmb_GoodTill_NewOrder = New System.Windows.Forms.ComboBox()
        Me.Cmb_OrderType_NewOrder = New System.Windows.Forms.ComboBox()
        Me.Txt_OrderPrice_NewOrder = New System.Windows.Forms.TextBox()
        Me.Txt_Quantity_NewOrder = New System.Windows.Forms.TextBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Cmb_SecurityType_NewOrder = New System.Windows.Forms.ComboBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Cmb_ExChange_NewOrder = New System.Windows.Forms.ComboBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Txt_Symbol_NewOrder = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Cmb_OrderAction_NewOrder = New System.Windows.Forms.ComboBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Cmb_Account_NewOrder = New System.Windows.Forms.ComboBox()
        Me.Lbl_Account_NewOrder = New System.Windows.Forms.Label()
        Me.TabPage_ModifyOrder = New System.Windows.Forms.TabPage()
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
        Me.TabAllAccount = New System.Windows.Forms.TabControl()
        Me.TabPage_BrokerWeb = New System.Windows.Forms.TabPage()
        Me.Btn_Forward = New System.Windows.Forms.Button()
        Me.Btn_Back = New System.Windows.Forms.Button()
        Me.Btn_Go = New System.Windows.Forms.Button()
        Me.Txt_Url = New System.Windows.Forms.TextBox()
        Me.WebView2_Broker = New Microsoft.Web.WebView2.WinForms.WebView2()
        Me.TabPage_AllAcounts = New System.Windows.Forms.TabPage()
        Me.TabPage_AccountDetail = New System.Windows.Forms.TabPage()
        Me.TabAccount = New System.Windows.Forms.TabControl()
        Me.TabPage3 = New System.Windows.Forms.TabPage()
        Me.Btn_ShowHidePassword = New System.Windows.Forms.Button()
        Me.Btn_ShowHideUserName = New System.Windows.Forms.Button()
        Me.Timer_Login = New System.Windows.Forms.Timer(Me.components)
        Me.Timer_ChkHolding = New System.Windows.Forms.Timer(Me.components)
        Me.Timer_ChkOrderStatus = New System.Windows.Forms.Timer(Me.components)
        Me.Txt_Port = New System.Windows.Forms.TextBox()
        Me.Label35 = New System.Windows.Forms.Label()
        Me.SplitContainer1 = New System.Windows.Forms.SplitContainer()
        Me.SplitContainer2 = New System.Windows.Forms.SplitContainer()
        Me.Btn_GetAccountInfo = New System.Windows.Forms.Button()
        Me.StatusStrip_TDA.SuspendLayout()
        Me.TabControl_OrderProcess.SuspendLayout()
        Me.TabPage_NewOrder.SuspendLayout()
        Me.TabPage_ModifyOrder.SuspendLayout()
        Me.TabPage_CancelOrder.SuspendLayout()
        Me.TabAllAccount.SuspendLayout()
        Me.TabPage_BrokerWeb.SuspendLayout()
        CType(Me.WebView2_Broker, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage_AccountDetail.SuspendLayout()
        Me.TabAccount.SuspendLayout()
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer1.Panel1.SuspendLayout()
        Me.SplitContainer1.Panel2.SuspendLayout()
        Me.SplitContainer1.SuspendLayout()
        CType(Me.SplitContainer2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer2.Panel1.SuspendLayout()
        Me.SplitContainer2.Panel2.SuspendLayout()
        Me.SplitContainer2.SuspendLayout()
        Me.SuspendLayout()
        '
        'Lbl_AtomIP
        '
        Me.Lbl_AtomIP.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Lbl_AtomIP.AutoSize = True
        Me.Lbl_AtomIP.Location = New System.Drawing.Point(917, 5)
        Me.Lbl_AtomIP.Name = "Lbl_AtomIP"
        Me.Lbl_AtomIP.Size = New System.Drawing.Size(47, 13)
        Me.Lbl_AtomIP.TabIndex = 0
        Me.Lbl_AtomIP.Text = "Atom IP:"
        '
        'Txt_UserName
        '
        Me.Txt_UserName.Location = New System.Drawing.Point(67, 3)
        Me.Txt_UserName.Name = "Txt_UserName"
        Me.Txt_UserName.Size = New System.Drawing.Size(97, 20)
        Me.Txt_UserName.TabIndex = 1
        Me.Txt_UserName.Visible = False
        '
        'Lbl_UserNameTDA
        '
        Me.Lbl_UserNameTDA.AutoSize = True
        Me.Lbl_UserNameTDA.Location = New System.Drawing.Point(6, 5)
        Me.Lbl_UserNameTDA.Name = "Lbl_UserNameTDA"
        Me.Lbl_UserNameTDA.Size = New System.Drawing.Size(60, 13)
        Me.Lbl_UserNameTDA.TabIndex = 2
        Me.Lbl_UserNameTDA.Text = "UserName:"
        Me.Lbl_UserNameTDA.Visible = False
        '
        'Lbl_PasswordTDA
        '
        Me.Lbl_PasswordTDA.AutoSize = True
        Me.Lbl_PasswordTDA.Location = New System.Drawing.Point(213, 5)
        Me.Lbl_PasswordTDA.Name = "Lbl_PasswordTDA"
        Me.Lbl_PasswordTDA.Size = New System.Drawing.Size(56, 13)
        Me.Lbl_PasswordTDA.TabIndex = 3
        Me.Lbl_PasswordTDA.Text = "Password:"
        Me.Lbl_PasswordTDA.Visible = False
        '
        'Txt_Password
        '
        Me.Txt_Password.Location = New System.Drawing.Point(281, 3)
        Me.Txt_Password.Name = "Txt_Password"
        Me.Txt_Password.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.Txt_Password.Size = New System.Drawing.Size(89, 20)
        Me.Txt_Password.TabIndex = 4
        Me.Txt_Password.Visible = False
        '
        'Txt_AtomIP
        '
        Me.Txt_AtomIP.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Txt_AtomIP.Location = New System.Drawing.Point(981, 3)
        Me.Txt_AtomIP.Name = "Txt_AtomIP"
        Me.Txt_AtomIP.Size = New System.Drawing.Size(110, 20)
        Me.Txt_AtomIP.TabIndex = 5
        Me.Txt_AtomIP.Text = "10.0.0.158"
        '
        'StatusStrip_TDA
        '
        Me.StatusStrip_TDA.ImageScalingSize = New System.Drawing.Size(28, 28)
        Me.StatusStrip_TDA.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.TSSLbl_MyIPAddress, Me.TSSLbl_LoadProcess, Me.TSSLbl_HoldingCheck, Me.TSSLbl_OrderCheck, Me.TssLbl_LoginTimes})
        Me.StatusStrip_TDA.Location = New System.Drawing.Point(0, 1022)
        Me.StatusStrip_TDA.Name = "StatusStrip_TDA"
        Me.StatusStrip_TDA.Padding = New System.Windows.Forms.Padding(1, 0, 16, 0)
        Me.StatusStrip_TDA.Size = New System.Drawing.Size(1270, 22)
        Me.StatusStrip_TDA.TabIndex = 6
        Me.StatusStrip_TDA.Text = "StatusStrip1"
        '
        'TSSLbl_MyIPAddress
        '
        Me.TSSLbl_MyIPAddress.Name = "TSSLbl_MyIPAddress"
        Me.TSSLbl_MyIPAddress.Size = New System.Drawing.Size(58, 17)
        Me.TSSLbl_MyIPAddress.Text = "IPAddress"
        '
        'TSSLbl_LoadProcess
        '
        Me.TSSLbl_LoadProcess.Name = "TSSLbl_LoadProcess"
        Me.TSSLbl_LoadProcess.Size = New System.Drawing.Size(73, 17)
        Me.TSSLbl_LoadProcess.Text = "LoadProcess"
        '
        'TSSLbl_HoldingCheck
        '
        Me.TSSLbl_HoldingCheck.Name = "TSSLbl_HoldingCheck"
        Me.TSSLbl_HoldingCheck.Size = New System.Drawing.Size(86, 17)
        Me.TSSLbl_HoldingCheck.Text = "HoldingCheck:"
        '
        'TSSLbl_OrderCheck
        '
        Me.TSSLbl_OrderCheck.Name = "TSSLbl_OrderCheck"
        Me.TSSLbl_OrderCheck.Size = New System.Drawing.Size(73, 17)
        Me.TSSLbl_OrderCheck.Text = "OrderCheck:"
        '
        'TssLbl_LoginTimes
        '
        Me.TssLbl_LoginTimes.Name = "TssLbl_LoginTimes"
        Me.TssLbl_LoginTimes.Size = New System.Drawing.Size(71, 17)
        Me.TssLbl_LoginTimes.Text = "LoginTimes:"
        '
        'Btn_Login
        '
        Me.Btn_Login.BackColor = System.Drawing.Color.PaleTurquoise
        Me.Btn_Login.Location = New System.Drawing.Point(411, 1)
        Me.Btn_Login.Name = "Btn_Login"
        Me.Btn_Login.Size = New System.Drawing.Size(69, 21)
        Me.Btn_Login.TabIndex = 7
        Me.Btn_Login.Text = "Login"
        Me.Btn_Login.UseVisualStyleBackColor = False
        Me.Btn_Login.Visible = False
        '
        'Btn_ConnectToAtom
        '
        Me.Btn_ConnectToAtom.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Btn_ConnectToAtom.BackColor = System.Drawing.Color.PaleTurquoise
        Me.Btn_ConnectToAtom.Location = New System.Drawing.Point(1159, 1)
        Me.Btn_ConnectToAtom.Name = "Btn_ConnectToAtom"
        Me.Btn_ConnectToAtom.Size = New System.Drawing.Size(107, 23)
        Me.Btn_ConnectToAtom.TabIndex = 8
        Me.Btn_ConnectToAtom.Text = "Connect to Atom"
        Me.Btn_ConnectToAtom.UseVisualStyleBackColor = False
        '
        'TabControl_OrderProcess
        '
        Me.TabControl_OrderProcess.Controls.Add(Me.TabPage_NewOrder)
        Me.TabControl_OrderProcess.Controls.Add(Me.TabPage_ModifyOrder)
        Me.TabControl_OrderProcess.Controls.Add(Me.TabPage_CancelOrder)
        Me.TabControl_OrderProcess.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TabControl_OrderProcess.Location = New System.Drawing.Point(0, 0)
        Me.TabControl_OrderProcess.Name = "TabControl_OrderProcess"
        Me.TabControl_OrderProcess.SelectedIndex = 0
        Me.TabControl_OrderProcess.Size = New System.Drawing.Size(258, 996)
        Me.TabControl_OrderProcess.TabIndex = 9
        '
        'TabPage_NewOrder
        '
        Me.TabPage_NewOrder.Controls.Add(Me.Txt_ExpireDate_NewOrder)
        Me.TabPage_NewOrder.Controls.Add(Me.Btn_SendOrder_NewOrder)
        Me.TabPage_NewOrder.Controls.Add(Me.Cmb_GoodTill_NewOrder)
        Me.TabPage_NewOrder.Controls.Add(Me.Cmb_OrderType_NewOrder)
        Me.TabPage_NewOrder.Controls.Add(Me.Txt_OrderPrice_NewOrder)
        Me.TabPage_NewOrder.Controls.Add(Me.Txt_Quantity_NewOrder)
        Me.TabPage_NewOrder.Controls.Add(Me.Label8)
        Me.TabPage_NewOrder.Controls.Add(Me.Label7)
        Me.TabPage_NewOrder.Controls.Add(Me.Label6)
        Me.TabPage_NewOrder.Controls.Add(Me.Label5)
        Me.TabPage_NewOrder.Controls.Add(Me.Cmb_SecurityType_NewOrder)
        Me.TabPage_NewOrder.Controls.Add(Me.Label4)
        Me.TabPage_NewOrder.Controls.Add(Me.Cmb_ExChange_NewOrder)
        Me.TabPage_NewOrder.Controls.Add(Me.Label3)
        Me.TabPage_NewOrder.Controls.Add(Me.Txt_Symbol_NewOrder)
        Me.TabPage_NewOrder.Controls.Add(Me.Label2)
        Me.TabPage_NewOrder.Controls.Add(Me.Cmb_OrderAction_NewOrder)
        Me.TabPage_NewOrder.Controls.Add(Me.Label1)
        Me.TabPage_NewOrder.Controls.Add(Me.Cmb_Account_NewOrder)
        Me.TabPage_NewOrder.Controls.Add(Me.Lbl_Account_NewOrder)
        Me.TabPage_NewOrder.Cursor = System.Windows.Forms.Cursors.Default
        Me.TabPage_NewOrder.Location = New System.Drawing.Point(4, 22)
        Me.TabPage_NewOrder.Name = "TabPage_NewOrder"
        Me.TabPage_NewOrder.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage_NewOrder.Size = New System.Drawing.Size(250, 970)
        Me.TabPage_NewOrder.TabIndex = 0
        Me.TabPage_NewOrder.Text = "NewOrder"
        Me.TabPage_NewOrder.UseVisualStyleBackColor = True
        '
        'Txt_ExpireDate_NewOrder
        '
        Me.Txt_ExpireDate_NewOrder.Location = New System.Drawing.Point(100, 343)
        Me.Txt_ExpireDate_NewOrder.Name = "Txt_ExpireDate_NewOrder"
        Me.Txt_ExpireDate_NewOrder.Size = New System.Drawing.Size(97, 20)
        Me.Txt_ExpireDate_NewOrder.TabIndex = 19
        Me.Txt_ExpireDate_NewOrder.Text = "2021-09-16"
        '
        'Btn_SendOrder_NewOrder
        '
        Me.Btn_SendOrder_NewOrder.BackColor = System.Drawing.Color.PaleTurquoise
        Me.Btn_SendOrder_NewOrder.Location = New System.Drawing.Point(70, 426)
        Me.Btn_SendOrder_NewOrder.Name = "Btn_SendOrder_NewOrder"
        Me.Btn_SendOrder_NewOrder.Size = New System.Drawing.Size(97, 31)
        Me.Btn_SendOrder_NewOrder.TabIndex = 18
        Me.Btn_SendOrder_NewOrder.Text = "Send"
        Me.Btn_SendOrder_NewOrder.UseVisualStyleBackColor = False
        '
        'Cmb_GoodTill_NewOrder
        '
        Me.Cmb_GoodTill_NewOrder.FormattingEnabled = True
        Me.Cmb_GoodTill_NewOrder.Items.AddRange(New Object() {"GTC_EXT", "GTC", "DAY"})
        Me.Cmb_GoodTill_NewOrder.Location = New System.Drawing.Point(100, 305)
        Me.Cmb_GoodTill_NewOrder.Name = "Cmb_GoodTill_NewOrder"
        Me.Cmb_GoodTill_NewOrder.Size = New System.Drawing.Size(97, 21)
        Me.Cmb_GoodTill_NewOrder.TabIndex = 17
        Me.Cmb_GoodTill_NewOrder.Text = "GTC_EXT"
        '
        'Cmb_OrderType_NewOrder
        '
        Me.Cmb_OrderType_NewOrder.FormattingEnabled = True
        Me.Cmb_OrderType_NewOrder.Items.AddRange(New Object() {"Limit", "Market"})
        Me.Cmb_OrderType_NewOrder.Location = New System.Drawing.Point(100, 265)
        Me.Cmb_OrderType_NewOrder.Name = "Cmb_OrderType_NewOrder"
        Me.Cmb_OrderType_NewOrder.Size = New System.Drawing.Size(97, 21)
        Me.Cmb_OrderType_NewOrder.TabIndex = 16
        Me.Cmb_OrderType_NewOrder.Text = "Limit"
        '
        'Txt_OrderPrice_NewOrder
        '
        Me.Txt_OrderPrice_NewOrder.Location = New System.Drawing.Point(100, 229)
        Me.Txt_OrderPrice_NewOrder.Name = "Txt_OrderPrice_NewOrder"
        Me.Txt_OrderPrice_NewOrder.Size = New System.Drawing.Size(97, 20)
        Me.Txt_OrderPrice_NewOrder.TabIndex = 15
        Me.Txt_OrderPrice_NewOrder.Text = "0.005"
        '
        'Txt_Quantity_NewOrder
        '
        Me.Txt_Quantity_NewOrder.Location = New System.Drawing.Point(100, 191)
        Me.Txt_Quantity_NewOrder.Name = "Txt_Quantity_NewOrder"
        Me.Txt_Quantity_NewOrder.Size = New System.Drawing.Size(97, 20)
        Me.Txt_Quantity_NewOrder.TabIndex = 14
        Me.Txt_Quantity_NewOrder.Text = "1000"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(20, 305)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(52, 13)
        Me.Label8.TabIndex = 13
        Me.Label8.Text = "Good Till:"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(20, 265)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(60, 13)
        Me.Label7.TabIndex = 12
        Me.Label7.Text = "OrderType:"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(23, 229)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(34, 13)
        Me.Label6.TabIndex = 11
        Me.Label6.Text = "Price:"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(23, 191)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(49, 13)
        Me.Label5.TabIndex = 10
        Me.Label5.Text = "Quantity:"
        '
        'Cmb_SecurityType_NewOrder
        '
        Me.Cmb_SecurityType_NewOrder.FormattingEnabled = True
        Me.Cmb_SecurityType_NewOrder.Items.AddRange(New Object() {"STK"})
        Me.Cmb_SecurityType_NewOrder.Location = New System.Drawing.Point(100, 154)
        Me.Cmb_SecurityType_NewOrder.Name = "Cmb_SecurityType_NewOrder"
        Me.Cmb_SecurityType_NewOrder.Size = New System.Drawing.Size(97, 21)
        Me.Cmb_SecurityType_NewOrder.TabIndex = 9
        Me.Cmb_SecurityType_NewOrder.Text = "STK"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(20, 154)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(72, 13)
        Me.Label4.TabIndex = 8
        Me.Label4.Text = "SecurityType:"
        '
        'Cmb_ExChange_NewOrder
        '
        Me.Cmb_ExChange_NewOrder.FormattingEnabled = True
        Me.Cmb_ExChange_NewOrder.Items.AddRange(New Object() {"US", "CA"})
        Me.Cmb_ExChange_NewOrder.Location = New System.Drawing.Point(100, 118)
        Me.Cmb_ExChange_NewOrder.Name = "Cmb_ExChange_NewOrder"
        Me.Cmb_ExChange_NewOrder.Size = New System.Drawing.Size(97, 21)
        Me.Cmb_ExChange_NewOrder.TabIndex = 7
        Me.Cmb_ExChange_NewOrder.Text = "US"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(20, 120)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(59, 13)
        Me.Label3.TabIndex = 6
        Me.Label3.Text = "ExChange:"
        '
        'Txt_Symbol_NewOrder
        '
        Me.Txt_Symbol_NewOrder.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.Txt_Symbol_NewOrder.Location = New System.Drawing.Point(100, 89)
        Me.Txt_Symbol_NewOrder.Name = "Txt_Symbol_NewOrder"
        Me.Txt_Symbol_NewOrder.Size = New System.Drawing.Size(97, 20)
        Me.Txt_Symbol_NewOrder.TabIndex = 5
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(20, 90)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(44, 13)
        Me.Label2.TabIndex = 4
        Me.Label2.Text = "Symbol:"
        '
        'Cmb_OrderAction_NewOrder
        '
        Me.Cmb_OrderAction_NewOrder.FormattingEnabled = True
        Me.Cmb_OrderAction_NewOrder.Items.AddRange(New Object() {"Buy", "Sell", "Cover", "Short"})
        Me.Cmb_OrderAction_NewOrder.Location = New System.Drawing.Point(100, 60)
        Me.Cmb_OrderAction_NewOrder.Name = "Cmb_OrderAction_NewOrder"
        Me.Cmb_OrderAction_NewOrder.Size = New System.Drawing.Size(97, 21)
        Me.Cmb_OrderAction_NewOrder.TabIndex = 3
        Me.Cmb_OrderAction_NewOrder.Text = "Buy"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(23, 62)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(40, 13)
        Me.Label1.TabIndex = 2
        Me.Label1.Text = "Action:"
        '
        'Cmb_Account_NewOrder
        '
        Me.Cmb_Account_NewOrder.FormattingEnabled = True
        Me.Cmb_Account_NewOrder.Location = New System.Drawing.Point(100, 25)
        Me.Cmb_Account_NewOrder.Name = "Cmb_Account_NewOrder"
        Me.Cmb_Account_NewOrder.Size = New System.Drawing.Size(139, 21)
        Me.Cmb_Account_NewOrder.TabIndex = 1
        '
        'Lbl_Account_NewOrder
        '
        Me.Lbl_Account_NewOrder.AutoSize = True
        Me.Lbl_Account_NewOrder.Location = New System.Drawing.Point(18, 26)
        Me.Lbl_Account_NewOrder.Name = "Lbl_Account_NewOrder"
        Me.Lbl_Account_NewOrder.Size = New System.Drawing.Size(50, 13)
        Me.Lbl_Account_NewOrder.TabIndex = 0
        Me.Lbl_Account_NewOrder.Text = "Account:"
        '
        'TabPage_ModifyOrder
        '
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
        Me.TabPage_ModifyOrder.Location = New System.Drawing.Point(4, 22)
        Me.TabPage_ModifyOrder.Name = "TabPage_ModifyOrder"
        Me.TabPage_ModifyOrder.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage_ModifyOrder.Size = New System.Drawing.Size(250, 946)
        Me.TabPage_ModifyOrder.TabIndex = 1
        Me.TabPage_ModifyOrder.Text = "ModifyOrder"
        Me.TabPage_ModifyOrder.UseVisualStyleBackColor = True
        '
        'Txt_SubmitTime
        '
        Me.Txt_SubmitTime.Enabled = False
        Me.Txt_SubmitTime.Location = New System.Drawing.Point(159, 103)
        Me.Txt_SubmitTime.Name = "Txt_SubmitTime"
        Me.Txt_SubmitTime.Size = New System.Drawing.Size(97, 20)
        Me.Txt_SubmitTime.TabIndex = 45
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Location = New System.Drawing.Point(64, 107)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(68, 13)
        Me.Label21.TabIndex = 44
        Me.Label21.Text = "Submit Time:"
        '
        'Txt_OrderStatus_Modify
        '
        Me.Txt_OrderStatus_Modify.Enabled = False
        Me.Txt_OrderStatus_Modify.Location = New System.Drawing.Point(160, 64)
        Me.Txt_OrderStatus_Modify.Name = "Txt_OrderStatus_Modify"
        Me.Txt_OrderStatus_Modify.Size = New System.Drawing.Size(97, 20)
        Me.Txt_OrderStatus_Modify.TabIndex = 43
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Location = New System.Drawing.Point(63, 68)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(40, 13)
        Me.Label20.TabIndex = 42
        Me.Label20.Text = "Status:"
        '
        'Txt_OrderID_Modify
        '
        Me.Txt_OrderID_Modify.Enabled = False
        Me.Txt_OrderID_Modify.Location = New System.Drawing.Point(160, 30)
        Me.Txt_OrderID_Modify.Name = "Txt_OrderID_Modify"
        Me.Txt_OrderID_Modify.Size = New System.Drawing.Size(97, 20)
        Me.Txt_OrderID_Modify.TabIndex = 41
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Location = New System.Drawing.Point(63, 33)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(47, 13)
        Me.Label19.TabIndex = 40
        Me.Label19.Text = "OrderID:"
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Location = New System.Drawing.Point(64, 458)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(45, 13)
        Me.Label18.TabIndex = 39
        Me.Label18.Text = "Unfilled:"
        '
        'Txt_Unfilled_Modify
        '
        Me.Txt_Unfilled_Modify.Location = New System.Drawing.Point(160, 454)
        Me.Txt_Unfilled_Modify.Name = "Txt_Unfilled_Modify"
        Me.Txt_Unfilled_Modify.Size = New System.Drawing.Size(97, 20)
        Me.Txt_Unfilled_Modify.TabIndex = 38
        Me.Txt_Unfilled_Modify.Text = "1000"
        '
        'Btn_OrderSend_Modify
        '
        Me.Btn_OrderSend_Modify.Location = New System.Drawing.Point(160, 682)
        Me.Btn_OrderSend_Modify.Name = "Btn_OrderSend_Modify"
        Me.Btn_OrderSend_Modify.Size = New System.Drawing.Size(97, 31)
        Me.Btn_OrderSend_Modify.TabIndex = 37
        Me.Btn_OrderSend_Modify.Text = "Modify"
        Me.Btn_OrderSend_Modify.UseVisualStyleBackColor = True
        '
        'Cmb_GoodTill_Modify
        '
        Me.Cmb_GoodTill_Modify.FormattingEnabled = True
        Me.Cmb_GoodTill_Modify.Items.AddRange(New Object() {"GTC", "Day"})
        Me.Cmb_GoodTill_Modify.Location = New System.Drawing.Point(160, 587)
        Me.Cmb_GoodTill_Modify.Name = "Cmb_GoodTill_Modify"
        Me.Cmb_GoodTill_Modify.Size = New System.Drawing.Size(97, 21)
        Me.Cmb_GoodTill_Modify.TabIndex = 36
        Me.Cmb_GoodTill_Modify.Text = "GTC"
        '
        'Cmb_OrderType_Modify
        '
        Me.Cmb_OrderType_Modify.FormattingEnabled = True
        Me.Cmb_OrderType_Modify.Items.AddRange(New Object() {"Limit", "Market"})
        Me.Cmb_OrderType_Modify.Location = New System.Drawing.Point(160, 544)
        Me.Cmb_OrderType_Modify.Name = "Cmb_OrderType_Modify"
        Me.Cmb_OrderType_Modify.Size = New System.Drawing.Size(97, 21)
        Me.Cmb_OrderType_Modify.TabIndex = 35
        Me.Cmb_OrderType_Modify.Text = "Limit"
        '
        'Txt_OrderPrice_Modify
        '
        Me.Txt_OrderPrice_Modify.Location = New System.Drawing.Point(160, 499)
        Me.Txt_OrderPrice_Modify.Name = "Txt_OrderPrice_Modify"
        Me.Txt_OrderPrice_Modify.Size = New System.Drawing.Size(97, 20)
        Me.Txt_OrderPrice_Modify.TabIndex = 34
        Me.Txt_OrderPrice_Modify.Text = "0.005"
        '
        'Txt_Quantity_Modify
        '
        Me.Txt_Quantity_Modify.Location = New System.Drawing.Point(160, 409)
        Me.Txt_Quantity_Modify.Name = "Txt_Quantity_Modify"
        Me.Txt_Quantity_Modify.Size = New System.Drawing.Size(97, 20)
        Me.Txt_Quantity_Modify.TabIndex = 33
        Me.Txt_Quantity_Modify.Text = "1000"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(63, 591)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(52, 13)
        Me.Label9.TabIndex = 32
        Me.Label9.Text = "Good Till:"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(63, 547)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(60, 13)
        Me.Label10.TabIndex = 31
        Me.Label10.Text = "OrderType:"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(63, 503)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(34, 13)
        Me.Label11.TabIndex = 30
        Me.Label11.Text = "Price:"
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(63, 413)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(49, 13)
        Me.Label12.TabIndex = 29
        Me.Label12.Text = "Quantity:"
        '
        'Cmb_SecurityType_Modify
        '
        Me.Cmb_SecurityType_Modify.FormattingEnabled = True
        Me.Cmb_SecurityType_Modify.Items.AddRange(New Object() {"STK"})
        Me.Cmb_SecurityType_Modify.Location = New System.Drawing.Point(160, 316)
        Me.Cmb_SecurityType_Modify.Name = "Cmb_SecurityType_Modify"
        Me.Cmb_SecurityType_Modify.Size = New System.Drawing.Size(97, 21)
        Me.Cmb_SecurityType_Modify.TabIndex = 28
        Me.Cmb_SecurityType_Modify.Text = "STK"
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(63, 320)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(72, 13)
        Me.Label13.TabIndex = 27
        Me.Label13.Text = "SecurityType:"
        '
        'Cmb_ExChange_Modify
        '
        Me.Cmb_ExChange_Modify.FormattingEnabled = True
        Me.Cmb_ExChange_Modify.Items.AddRange(New Object() {"CA", "US"})
        Me.Cmb_ExChange_Modify.Location = New System.Drawing.Point(160, 240)
        Me.Cmb_ExChange_Modify.Name = "Cmb_ExChange_Modify"
        Me.Cmb_ExChange_Modify.Size = New System.Drawing.Size(97, 21)
        Me.Cmb_ExChange_Modify.TabIndex = 26
        Me.Cmb_ExChange_Modify.Text = "CA"
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(63, 243)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(59, 13)
        Me.Label14.TabIndex = 25
        Me.Label14.Text = "ExChange:"
        '
        'Txt_Symbol_Modify
        '
        Me.Txt_Symbol_Modify.Location = New System.Drawing.Point(160, 201)
        Me.Txt_Symbol_Modify.Name = "Txt_Symbol_Modify"
        Me.Txt_Symbol_Modify.Size = New System.Drawing.Size(97, 20)
        Me.Txt_Symbol_Modify.TabIndex = 24
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(63, 204)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(44, 13)
        Me.Label15.TabIndex = 23
        Me.Label15.Text = "Symbol:"
        '
        'Cmb_OrderAction_Modify
        '
        Me.Cmb_OrderAction_Modify.FormattingEnabled = True
        Me.Cmb_OrderAction_Modify.Items.AddRange(New Object() {"Buy", "Sell", "Cover", "Short"})
        Me.Cmb_OrderAction_Modify.Location = New System.Drawing.Point(160, 362)
        Me.Cmb_OrderAction_Modify.Name = "Cmb_OrderAction_Modify"
        Me.Cmb_OrderAction_Modify.Size = New System.Drawing.Size(97, 21)
        Me.Cmb_OrderAction_Modify.TabIndex = 22
        Me.Cmb_OrderAction_Modify.Text = "Buy"
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Location = New System.Drawing.Point(63, 365)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(40, 13)
        Me.Label16.TabIndex = 21
        Me.Label16.Text = "Action:"
        '
        'Cmb_Account_Modify
        '
        Me.Cmb_Account_Modify.FormattingEnabled = True
        Me.Cmb_Account_Modify.Location = New System.Drawing.Point(160, 164)
        Me.Cmb_Account_Modify.Name = "Cmb_Account_Modify"
        Me.Cmb_Account_Modify.Size = New System.Drawing.Size(139, 21)
        Me.Cmb_Account_Modify.TabIndex = 20
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Location = New System.Drawing.Point(63, 167)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(50, 13)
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
        Me.TabPage_CancelOrder.Location = New System.Drawing.Point(4, 22)
        Me.TabPage_CancelOrder.Name = "TabPage_CancelOrder"
        Me.TabPage_CancelOrder.Size = New System.Drawing.Size(250, 946)
        Me.TabPage_CancelOrder.TabIndex = 2
        Me.TabPage_CancelOrder.Text = "CancelOrder"
        Me.TabPage_CancelOrder.UseVisualStyleBackColor = True
        '
        'Txt_SubmitTime_Cancel
        '
        Me.Txt_SubmitTime_Cancel.Enabled = False
        Me.Txt_SubmitTime_Cancel.Location = New System.Drawing.Point(165, 111)
        Me.Txt_SubmitTime_Cancel.Name = "Txt_SubmitTime_Cancel"
        Me.Txt_SubmitTime_Cancel.Size = New System.Drawing.Size(97, 20)
        Me.Txt_SubmitTime_Cancel.TabIndex = 72
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Location = New System.Drawing.Point(70, 115)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(68, 13)
        Me.Label22.TabIndex = 71
        Me.Label22.Text = "Submit Time:"
        '
        'Txt_OrderStatus_Cancel
        '
        Me.Txt_OrderStatus_Cancel.Enabled = False
        Me.Txt_OrderStatus_Cancel.Location = New System.Drawing.Point(166, 73)
        Me.Txt_OrderStatus_Cancel.Name = "Txt_OrderStatus_Cancel"
        Me.Txt_OrderStatus_Cancel.Size = New System.Drawing.Size(97, 20)
        Me.Txt_OrderStatus_Cancel.TabIndex = 70
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.Location = New System.Drawing.Point(69, 76)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(40, 13)
        Me.Label23.TabIndex = 69
        Me.Label23.Text = "Status:"
        '
        'Txt_OrderID_Cancel
        '
        Me.Txt_OrderID_Cancel.Enabled = False
        Me.Txt_OrderID_Cancel.Location = New System.Drawing.Point(166, 38)
        Me.Txt_OrderID_Cancel.Name = "Txt_OrderID_Cancel"
        Me.Txt_OrderID_Cancel.Size = New System.Drawing.Size(97, 20)
        Me.Txt_OrderID_Cancel.TabIndex = 68
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.Location = New System.Drawing.Point(69, 41)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(47, 13)
        Me.Label24.TabIndex = 67
        Me.Label24.Text = "OrderID:"
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.Location = New System.Drawing.Point(70, 466)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(45, 13)
        Me.Label25.TabIndex = 66
        Me.Label25.Text = "Unfilled:"
        '
        'Txt_Unfilled_Cancel
        '
        Me.Txt_Unfilled_Cancel.Location = New System.Drawing.Point(166, 462)
        Me.Txt_Unfilled_Cancel.Name = "Txt_Unfilled_Cancel"
        Me.Txt_Unfilled_Cancel.Size = New System.Drawing.Size(97, 20)
        Me.Txt_Unfilled_Cancel.TabIndex = 65
        Me.Txt_Unfilled_Cancel.Text = "1000"
        '
        'Btn_CancelOrder
        '
        Me.Btn_CancelOrder.Location = New System.Drawing.Point(166, 690)
        Me.Btn_CancelOrder.Name = "Btn_CancelOrder"
        Me.Btn_CancelOrder.Size = New System.Drawing.Size(97, 31)
        Me.Btn_CancelOrder.TabIndex = 64
        Me.Btn_CancelOrder.Text = "Cancel"
        Me.Btn_CancelOrder.UseVisualStyleBackColor = True
        '
        'Cmb_GoodTill_Cancel
        '
        Me.Cmb_GoodTill_Cancel.FormattingEnabled = True
        Me.Cmb_GoodTill_Cancel.Items.AddRange(New Object() {"GTC", "Day"})
        Me.Cmb_GoodTill_Cancel.Location = New System.Drawing.Point(166, 595)
        Me.Cmb_GoodTill_Cancel.Name = "Cmb_GoodTill_Cancel"
        Me.Cmb_GoodTill_Cancel.Size = New System.Drawing.Size(97, 21)
        Me.Cmb_GoodTill_Cancel.TabIndex = 63
        Me.Cmb_GoodTill_Cancel.Text = "GTC"
        '
        'Cmb_OrderType_Cancel
        '
        Me.Cmb_OrderType_Cancel.FormattingEnabled = True
        Me.Cmb_OrderType_Cancel.Items.AddRange(New Object() {"Limit", "Market"})
        Me.Cmb_OrderType_Cancel.Location = New System.Drawing.Point(166, 553)
        Me.Cmb_OrderType_Cancel.Name = "Cmb_OrderType_Cancel"
        Me.Cmb_OrderType_Cancel.Size = New System.Drawing.Size(97, 21)
        Me.Cmb_OrderType_Cancel.TabIndex = 62
        Me.Cmb_OrderType_Cancel.Text = "Limit"
        '
        'Txt_OrderPrice_Cancel
        '
        Me.Txt_OrderPrice_Cancel.Location = New System.Drawing.Point(166, 507)
        Me.Txt_OrderPrice_Cancel.Name = "Txt_OrderPrice_Cancel"
        Me.Txt_OrderPrice_Cancel.Size = New System.Drawing.Size(97, 20)
        Me.Txt_OrderPrice_Cancel.TabIndex = 61
        Me.Txt_OrderPrice_Cancel.Text = "0.005"
        '
        'Txt_Quantity_Cancel
        '
        Me.Txt_Quantity_Cancel.Location = New System.Drawing.Point(166, 417)
        Me.Txt_Quantity_Cancel.Name = "Txt_Quantity_Cancel"
        Me.Txt_Quantity_Cancel.Size = New System.Drawing.Size(97, 20)
        Me.Txt_Quantity_Cancel.TabIndex = 60
        Me.Txt_Quantity_Cancel.Text = "1000"
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.Location = New System.Drawing.Point(69, 599)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(52, 13)
        Me.Label26.TabIndex = 59
        Me.Label26.Text = "Good Till:"
        '
        'Label27
        '
        Me.Label27.AutoSize = True
        Me.Label27.Location = New System.Drawing.Point(69, 556)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(60, 13)
        Me.Label27.TabIndex = 58
        Me.Label27.Text = "OrderType:"
        '
        'Label28
        '
        Me.Label28.AutoSize = True
        Me.Label28.Location = New System.Drawing.Point(69, 511)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(34, 13)
        Me.Label28.TabIndex = 57
        Me.Label28.Text = "Price:"
        '
        'Label29
        '
        Me.Label29.AutoSize = True
        Me.Label29.Location = New System.Drawing.Point(69, 421)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(49, 13)
        Me.Label29.TabIndex = 56
        Me.Label29.Text = "Quantity:"
        '
        'Cmb_SecurityType_Cancel
        '
        Me.Cmb_SecurityType_Cancel.FormattingEnabled = True
        Me.Cmb_SecurityType_Cancel.Items.AddRange(New Object() {"STK"})
        Me.Cmb_SecurityType_Cancel.Location = New System.Drawing.Point(166, 325)
        Me.Cmb_SecurityType_Cancel.Name = "Cmb_SecurityType_Cancel"
        Me.Cmb_SecurityType_Cancel.Size = New System.Drawing.Size(97, 21)
        Me.Cmb_SecurityType_Cancel.TabIndex = 55
        Me.Cmb_SecurityType_Cancel.Text = "STK"
        '
        'Label30
        '
        Me.Label30.AutoSize = True
        Me.Label30.Location = New System.Drawing.Point(69, 329)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(72, 13)
        Me.Label30.TabIndex = 54
        Me.Label30.Text = "SecurityType:"
        '
        'Cmb_ExChange_Cancel
        '
        Me.Cmb_ExChange_Cancel.FormattingEnabled = True
        Me.Cmb_ExChange_Cancel.Items.AddRange(New Object() {"CA", "US"})
        Me.Cmb_ExChange_Cancel.Location = New System.Drawing.Point(166, 248)
        Me.Cmb_ExChange_Cancel.Name = "Cmb_ExChange_Cancel"
        Me.Cmb_ExChange_Cancel.Size = New System.Drawing.Size(97, 21)
        Me.Cmb_ExChange_Cancel.TabIndex = 53
        Me.Cmb_ExChange_Cancel.Text = "CA"
        '
        'Label31
        '
        Me.Label31.AutoSize = True
        Me.Label31.Location = New System.Drawing.Point(69, 251)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(59, 13)
        Me.Label31.TabIndex = 52
        Me.Label31.Text = "ExChange:"
        '
        'Txt_Symbol_Cancel
        '
        Me.Txt_Symbol_Cancel.Location = New System.Drawing.Point(166, 209)
        Me.Txt_Symbol_Cancel.Name = "Txt_Symbol_Cancel"
        Me.Txt_Symbol_Cancel.Size = New System.Drawing.Size(97, 20)
        Me.Txt_Symbol_Cancel.TabIndex = 51
        '
        'Label32
        '
        Me.Label32.AutoSize = True
        Me.Label32.Location = New System.Drawing.Point(69, 212)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(44, 13)
        Me.Label32.TabIndex = 50
        Me.Label32.Text = "Symbol:"
        '
        'Cmb_OrderAction_Cancel
        '
        Me.Cmb_OrderAction_Cancel.FormattingEnabled = True
        Me.Cmb_OrderAction_Cancel.Items.AddRange(New Object() {"Buy", "Sell", "Cover", "Short"})
        Me.Cmb_OrderAction_Cancel.Location = New System.Drawing.Point(166, 370)
        Me.Cmb_OrderAction_Cancel.Name = "Cmb_OrderAction_Cancel"
        Me.Cmb_OrderAction_Cancel.Size = New System.Drawing.Size(97, 21)
        Me.Cmb_OrderAction_Cancel.TabIndex = 49
        Me.Cmb_OrderAction_Cancel.Text = "Buy"
        '
        'Label33
        '
        Me.Label33.AutoSize = True
        Me.Label33.Location = New System.Drawing.Point(69, 373)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(40, 13)
        Me.Label33.TabIndex = 48
        Me.Label33.Text = "Action:"
        '
        'Cmb_Account_Cancel
        '
        Me.Cmb_Account_Cancel.FormattingEnabled = True
        Me.Cmb_Account_Cancel.Location = New System.Drawing.Point(166, 172)
        Me.Cmb_Account_Cancel.Name = "Cmb_Account_Cancel"
        Me.Cmb_Account_Cancel.Size = New System.Drawing.Size(139, 21)
        Me.Cmb_Account_Cancel.TabIndex = 47
        '
        'Label34
        '
        Me.Label34.AutoSize = True
        Me.Label34.Location = New System.Drawing.Point(69, 175)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(50, 13)
        Me.Label34.TabIndex = 46
        Me.Label34.Text = "Account:"
        '
        'TabAllAccount
        '
        Me.TabAllAccount.Controls.Add(Me.TabPage_BrokerWeb)
        Me.TabAllAccount.Controls.Add(Me.TabPage_AllAcounts)
        Me.TabAllAccount.Controls.Add(Me.TabPage_AccountDetail)
        Me.TabAllAccount.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TabAllAccount.Location = New System.Drawing.Point(0, 0)
        Me.TabAllAccount.Name = "TabAllAccount"
        Me.TabAllAccount.SelectedIndex = 0
        Me.TabAllAccount.Size = New System.Drawing.Size(1009, 996)
        Me.TabAllAccount.TabIndex = 10
        '
        'TabPage_BrokerWeb
        '
        Me.TabPage_BrokerWeb.Controls.Add(Me.Btn_Forward)
        Me.TabPage_BrokerWeb.Controls.Add(Me.Btn_Back)
        Me.TabPage_BrokerWeb.Controls.Add(Me.Btn_Go)
        Me.TabPage_BrokerWeb.Controls.Add(Me.Txt_Url)
        Me.TabPage_BrokerWeb.Controls.Add(Me.WebView2_Broker)
        Me.TabPage_BrokerWeb.Location = New System.Drawing.Point(4, 22)
        Me.TabPage_BrokerWeb.Margin = New System.Windows.Forms.Padding(2)
        Me.TabPage_BrokerWeb.Name = "TabPage_BrokerWeb"
        Me.TabPage_BrokerWeb.Size = New System.Drawing.Size(1001, 970)
        Me.TabPage_BrokerWeb.TabIndex = 2
        Me.TabPage_BrokerWeb.Text = "BrokerWeb"
        Me.TabPage_BrokerWeb.UseVisualStyleBackColor = True
        '
        'Btn_Forward
        '
        Me.Btn_Forward.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Btn_Forward.BackColor = System.Drawing.Color.PaleTurquoise
        Me.Btn_Forward.Location = New System.Drawing.Point(958, 3)
        Me.Btn_Forward.Name = "Btn_Forward"
        Me.Btn_Forward.Size = New System.Drawing.Size(33, 21)
        Me.Btn_Forward.TabIndex = 18
        Me.Btn_Forward.Text = ">>"
        Me.Btn_Forward.UseVisualStyleBackColor = False
        '
        'Btn_Back
        '
        Me.Btn_Back.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Btn_Back.BackColor = System.Drawing.Color.PaleTurquoise
        Me.Btn_Back.Location = New System.Drawing.Point(919, 3)
        Me.Btn_Back.Name = "Btn_Back"
        Me.Btn_Back.Size = New System.Drawing.Size(33, 21)
        Me.Btn_Back.TabIndex = 17
        Me.Btn_Back.Text = "<<"
        Me.Btn_Back.UseVisualStyleBackColor = False
        '
        'Btn_Go
        '
        Me.Btn_Go.BackColor = System.Drawing.Color.PaleTurquoise
        Me.Btn_Go.Location = New System.Drawing.Point(521, 3)
        Me.Btn_Go.Name = "Btn_Go"
        Me.Btn_Go.Size = New System.Drawing.Size(33, 21)
        Me.Btn_Go.TabIndex = 16
        Me.Btn_Go.Text = "Go"
        Me.Btn_Go.UseVisualStyleBackColor = False
        '
        'Txt_Url
        '
        Me.Txt_Url.Location = New System.Drawing.Point(7, 3)
        Me.Txt_Url.Name = "Txt_Url"
        Me.Txt_Url.Size = New System.Drawing.Size(509, 20)
        Me.Txt_Url.TabIndex = 15
        Me.Txt_Url.Text = "https://invest.ameritrade.com"
        '
        'WebView2_Broker
        '
        Me.WebView2_Broker.CreationProperties = Nothing
        Me.WebView2_Broker.DefaultBackgroundColor = System.Drawing.Color.White
        Me.WebView2_Broker.Dock = System.Windows.Forms.DockStyle.Fill
        Me.WebView2_Broker.Location = New System.Drawing.Point(0, 0)
        Me.WebView2_Broker.Margin = New System.Windows.Forms.Padding(2)
        Me.WebView2_Broker.Name = "WebView2_Broker"
        Me.WebView2_Broker.Size = New System.Drawing.Size(1001, 970)
        Me.WebView2_Broker.Source = New System.Uri("https://invest.ameritrade.com", System.UriKind.Absolute)
        Me.WebView2_Broker.TabIndex = 0
        Me.WebView2_Broker.ZoomFactor = 1.0R
        '
        'TabPage_AllAcounts
        '
        Me.TabPage_AllAcounts.Location = New System.Drawing.Point(4, 22)
        Me.TabPage_AllAcounts.Name = "TabPage_AllAcounts"
        Me.TabPage_AllAcounts.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage_AllAcounts.Size = New System.Drawing.Size(1001, 946)
        Me.TabPage_AllAcounts.TabIndex = 0
        Me.TabPage_AllAcounts.Text = "AllAccounts"
        Me.TabPage_AllAcounts.UseVisualStyleBackColor = True
        '
        'TabPage_AccountDetail
        '
        Me.TabPage_AccountDetail.Controls.Add(Me.TabAccount)
        Me.TabPage_AccountDetail.Location = New System.Drawing.Point(4, 22)
        Me.TabPage_AccountDetail.Name = "TabPage_AccountDetail"
        Me.TabPage_AccountDetail.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage_AccountDetail.Size = New System.Drawing.Size(1001, 946)
        Me.TabPage_AccountDetail.TabIndex = 1
        Me.TabPage_AccountDetail.Text = "AccountsDetail"
        Me.TabPage_AccountDetail.UseVisualStyleBackColor = True
        '
        'TabAccount
        '
        Me.TabAccount.Controls.Add(Me.TabPage3)
        Me.TabAccount.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TabAccount.Location = New System.Drawing.Point(3, 3)
        Me.TabAccount.Name = "TabAccount"
        Me.TabAccount.SelectedIndex = 0
        Me.TabAccount.Size = New System.Drawing.Size(995, 940)
        Me.TabAccount.TabIndex = 0
        '
        'TabPage3
        '
        Me.TabPage3.Location = New System.Drawing.Point(4, 22)
        Me.TabPage3.Name = "TabPage3"
        Me.TabPage3.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage3.Size = New System.Drawing.Size(987, 914)
        Me.TabPage3.TabIndex = 0
        Me.TabPage3.UseVisualStyleBackColor = True
        '
        'Btn_ShowHidePassword
        '
        Me.Btn_ShowHidePassword.BackgroundImage = CType(resources.GetObject("Btn_ShowHidePassword.BackgroundImage"), System.Drawing.Image)
        Me.Btn_ShowHidePassword.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.Btn_ShowHidePassword.Location = New System.Drawing.Point(369, 3)
        Me.Btn_ShowHidePassword.Name = "Btn_ShowHidePassword"
        Me.Btn_ShowHidePassword.Size = New System.Drawing.Size(35, 23)
        Me.Btn_ShowHidePassword.TabIndex = 11
        Me.Btn_ShowHidePassword.UseVisualStyleBackColor = True
        Me.Btn_ShowHidePassword.Visible = False
        '
        'Btn_ShowHideUserName
        '
        Me.Btn_ShowHideUserName.BackgroundImage = CType(resources.GetObject("Btn_ShowHideUserName.BackgroundImage"), System.Drawing.Image)
        Me.Btn_ShowHideUserName.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.Btn_ShowHideUserName.Location = New System.Drawing.Point(169, 3)
        Me.Btn_ShowHideUserName.Name = "Btn_ShowHideUserName"
        Me.Btn_ShowHideUserName.Size = New System.Drawing.Size(33, 23)
        Me.Btn_ShowHideUserName.TabIndex = 12
        Me.Btn_ShowHideUserName.UseVisualStyleBackColor = True
        Me.Btn_ShowHideUserName.Visible = False
        '
        'Timer_Login
        '
        Me.Timer_Login.Interval = 600000
        '
        'Timer_ChkHolding
        '
        Me.Timer_ChkHolding.Interval = 60000
        '
        'Timer_ChkOrderStatus
        '
        Me.Timer_ChkOrderStatus.Interval = 60000
        '
        'Txt_Port
        '
        Me.Txt_Port.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Txt_Port.Location = New System.Drawing.Point(1122, 3)
        Me.Txt_Port.Name = "Txt_Port"
        Me.Txt_Port.Size = New System.Drawing.Size(43, 20)
        Me.Txt_Port.TabIndex = 14
        Me.Txt_Port.Text = "5113"
        Me.Txt_Port.Visible = False
        '
        'Label35
        '
        Me.Label35.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label35.AutoSize = True
        Me.Label35.Location = New System.Drawing.Point(1089, 4)
        Me.Label35.Name = "Label35"
        Me.Label35.Size = New System.Drawing.Size(29, 13)
        Me.Label35.TabIndex = 13
        Me.Label35.Text = "Port:"
        Me.Label35.Visible = False
        '
        'SplitContainer1
        '
        Me.SplitContainer1.Cursor = System.Windows.Forms.Cursors.Default
        Me.SplitContainer1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer1.FixedPanel = System.Windows.Forms.FixedPanel.Panel2
        Me.SplitContainer1.IsSplitterFixed = True
        Me.SplitContainer1.Location = New System.Drawing.Point(0, 0)
        Me.SplitContainer1.Margin = New System.Windows.Forms.Padding(2)
        Me.SplitContainer1.Name = "SplitContainer1"
        '
        'SplitContainer1.Panel1
        '
        Me.SplitContainer1.Panel1.Controls.Add(Me.TabAllAccount)
        '
        'SplitContainer1.Panel2
        '
        Me.SplitContainer1.Panel2.Controls.Add(Me.TabControl_OrderProcess)
        Me.SplitContainer1.Size = New System.Drawing.Size(1270, 996)
        Me.SplitContainer1.SplitterDistance = 1009
        Me.SplitContainer1.SplitterWidth = 3
        Me.SplitContainer1.TabIndex = 15
        '
        'SplitContainer2
        '
        Me.SplitContainer2.Cursor = System.Windows.Forms.Cursors.Default
        Me.SplitContainer2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer2.FixedPanel = System.Windows.Forms.FixedPanel.Panel1
        Me.SplitContainer2.IsSplitterFixed = True
        Me.SplitContainer2.Location = New System.Drawing.Point(0, 0)
        Me.SplitContainer2.Margin = New System.Windows.Forms.Padding(1)
        Me.SplitContainer2.Name = "SplitContainer2"
        Me.SplitContainer2.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'SplitContainer2.Panel1
        '
        Me.SplitContainer2.Panel1.Controls.Add(Me.Btn_GetAccountInfo)
        Me.SplitContainer2.Panel1.Controls.Add(Me.Btn_ConnectToAtom)
        Me.SplitContainer2.Panel1.Controls.Add(Me.Txt_Port)
        Me.SplitContainer2.Panel1.Controls.Add(Me.Lbl_AtomIP)
        Me.SplitContainer2.Panel1.Controls.Add(Me.Label35)
        Me.SplitContainer2.Panel1.Controls.Add(Me.Txt_UserName)
        Me.SplitContainer2.Panel1.Controls.Add(Me.Btn_ShowHideUserName)
        Me.SplitContainer2.Panel1.Controls.Add(Me.Lbl_UserNameTDA)
        Me.SplitContainer2.Panel1.Controls.Add(Me.Btn_ShowHidePassword)
        Me.SplitContainer2.Panel1.Controls.Add(Me.Lbl_PasswordTDA)
        Me.SplitContainer2.Panel1.Controls.Add(Me.Txt_Password)
        Me.SplitContainer2.Panel1.Controls.Add(Me.Btn_Login)
        Me.SplitContainer2.Panel1.Controls.Add(Me.Txt_AtomIP)
        '
        'SplitContainer2.Panel2
        '
        Me.SplitContainer2.Panel2.Controls.Add(Me.SplitContainer1)
        Me.SplitContainer2.Size = New System.Drawing.Size(1270, 1022)
        Me.SplitContainer2.SplitterDistance = 25
        Me.SplitContainer2.SplitterWidth = 1
        Me.SplitContainer2.TabIndex = 16
        '
        'Btn_GetAccountInfo
        '
        Me.Btn_GetAccountInfo.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Btn_GetAccountInfo.BackColor = System.Drawing.Color.PaleTurquoise
        Me.Btn_GetAccountInfo.Location = New System.Drawing.Point(538, 3)
        Me.Btn_GetAccountInfo.Name = "Btn_GetAccountInfo"
        Me.Btn_GetAccountInfo.Size = New System.Drawing.Size(100, 21)
        Me.Btn_GetAccountInfo.TabIndex = 15
        Me.Btn_GetAccountInfo.Text = "GetAccountInfo"
        Me.Btn_GetAccountInfo.UseVisualStyleBackColor = False
        '
        'Form_Broker
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.BackColor = System.Drawing.Color.Lavender
        Me.ClientSize = New System.Drawing.Size(1270, 1044)
        Me.Controls.Add(Me.SplitContainer2)
        Me.Controls.Add(Me.StatusStrip_TDA)
        Me.Name = "Form_Broker"
        Me.Text = "Broker_MyBroker"
        Me.StatusStrip_TDA.ResumeLayout(False)
        Me.StatusStrip_TDA.PerformLayout()
        Me.TabControl_OrderProcess.ResumeLayout(False)
        Me.TabPage_NewOrder.ResumeLayout(False)
        Me.TabPage_NewOrder.PerformLayout()
        Me.TabPage_ModifyOrder.ResumeLayout(False)
        Me.TabPage_ModifyOrder.PerformLayout()
        Me.TabPage_CancelOrder.ResumeLayout(False)
        Me.TabPage_CancelOrder.PerformLayout()
        Me.TabAllAccount.ResumeLayout(False)
        Me.TabPage_BrokerWeb.ResumeLayout(False)
        Me.TabPage_BrokerWeb.PerformLayout()
        CType(Me.WebView2_Broker, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage_AccountDetail.ResumeLayout(False)
        Me.TabAccount.ResumeLayout(False)
        Me.SplitContainer1.Panel1.ResumeLayout(False)
        Me.SplitContainer1.Panel2.ResumeLayout(False)
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer1.ResumeLayout(False)
        Me.SplitContainer2.Panel1.ResumeLayout(False)
        Me.SplitContainer2.Panel1.PerformLayout()
        Me.SplitContainer2.Panel2.ResumeLayout(False)
        CType(Me.SplitContainer2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer2.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents Lbl_AtomIP As Label
    Friend WithEvents Txt_UserName As TextBox
    Friend WithEvents Lbl_UserNameTDA As Label
    Friend WithEvents Lbl_PasswordTDA As Label
    Friend WithEvents Txt_Password As TextBox
    Friend WithEvents Txt_AtomIP As TextBox
    Friend WithEvents StatusStrip_TDA As StatusStrip
    Friend WithEvents TSSLbl_MyIPAddress As ToolStripStatusLabel
    Friend WithEvents TSSLbl_LoadProcess As ToolStripStatusLabel
    Friend WithEvents TSSLbl_HoldingCheck As ToolStripStatusLabel
    Friend WithEvents TSSLbl_OrderCheck As ToolStripStatusLabel
    Friend WithEvents Btn_Login As Button
    Friend WithEvents Btn_ConnectToAtom As Button
    Friend WithEvents TabControl_OrderProcess As TabControl
    Friend WithEvents TabPage_NewOrder As TabPage
    Friend WithEvents Cmb_Account_NewOrder As ComboBox
    Friend WithEvents Lbl_Account_NewOrder As Label
    Friend WithEvents TabPage_ModifyOrder As TabPage
    Friend WithEvents TabPage_CancelOrder As TabPage
    Friend WithEvents Cmb_GoodTill_NewOrder As ComboBox
    Friend WithEvents Cmb_OrderType_NewOrder As ComboBox
    Friend WithEvents Txt_OrderPrice_NewOrder As TextBox
    Friend WithEvents Txt_Quantity_NewOrder As TextBox
    Friend WithEvents Label8 As Label
    Friend WithEvents Label7 As Label
    Friend WithEvents Label6 As Label
    Friend WithEvents Label5 As Label
    Friend WithEvents Cmb_SecurityType_NewOrder As ComboBox
    Friend WithEvents Label4 As Label
    Friend WithEvents Cmb_ExChange_NewOrder As ComboBox
    Friend WithEvents Label3 As Label
    Friend WithEvents Txt_Symbol_NewOrder As TextBox
    Friend WithEvents Label2 As Label
    Friend WithEvents Cmb_OrderAction_NewOrder As ComboBox
    Friend WithEvents Label1 As Label
    Friend WithEvents Btn_SendOrder_NewOrder As Button
    Friend WithEvents Txt_SubmitTime As TextBox
    Friend WithEvents Label21 As Label
    Friend WithEvents Txt_OrderStatus_Modify As TextBox
    Friend WithEvents Label20 As Label
    Friend WithEvents Txt_OrderID_Modify As TextBox
    Friend WithEvents Label19 As Label
    Friend WithEvents Label18 As Label
    Friend WithEvents Txt_Unfilled_Modify As TextBox
    Friend WithEvents Btn_OrderSend_Modify As Button
    Friend WithEvents Cmb_GoodTill_Modify As ComboBox
    Friend WithEvents Cmb_OrderType_Modify As ComboBox
    Friend WithEvents Txt_OrderPrice_Modify As TextBox
    Friend WithEvents Txt_Quantity_Modify As TextBox
    Friend WithEvents Label9 As Label
    Friend WithEvents Label10 As Label
    Friend WithEvents Label11 As Label
    Friend WithEvents Label12 As Label
    Friend WithEvents Cmb_SecurityType_Modify As ComboBox
    Friend WithEvents Label13 As Label
    Friend WithEvents Cmb_ExChange_Modify As ComboBox
    Friend WithEvents Label14 As Label
    Friend WithEvents Txt_Symbol_Modify As TextBox
    Friend WithEvents Label15 As Label
    Friend WithEvents Cmb_OrderAction_Modify As ComboBox
    Friend WithEvents Label16 As Label
    Friend WithEvents Cmb_Account_Modify As ComboBox
    Friend WithEvents Label17 As Label
    Friend WithEvents Txt_SubmitTime_Cancel As TextBox
    Friend WithEvents Label22 As Label
    Friend WithEvents Txt_OrderStatus_Cancel As TextBox
    Friend WithEvents Label23 As Label
    Friend WithEvents Txt_OrderID_Cancel As TextBox
    Friend WithEvents Label24 As Label
    Friend WithEvents Label25 As Label
    Friend WithEvents Txt_Unfilled_Cancel As TextBox
    Friend WithEvents Btn_CancelOrder As Button
    Friend WithEvents Cmb_GoodTill_Cancel As ComboBox
    Friend WithEvents Cmb_OrderType_Cancel As ComboBox
    Friend WithEvents Txt_OrderPrice_Cancel As TextBox
    Friend WithEvents Txt_Quantity_Cancel As TextBox
    Friend WithEvents Label26 As Label
    Friend WithEvents Label27 As Label
    Friend WithEvents Label28 As Label
    Friend WithEvents Label29 As Label
    Friend WithEvents Cmb_SecurityType_Cancel As ComboBox
    Friend WithEvents Label30 As Label
    Friend WithEvents Cmb_ExChange_Cancel As ComboBox
    Friend WithEvents Label31 As Label
    Friend WithEvents Txt_Symbol_Cancel As TextBox
    Friend WithEvents Label32 As Label
    Friend WithEvents Cmb_OrderAction_Cancel As ComboBox
    Friend WithEvents Label33 As Label
    Friend WithEvents Cmb_Account_Cancel As ComboBox
    Friend WithEvents Label34 As Label
    Friend WithEvents TabAllAccount As TabControl
    Friend WithEvents TabPage_AllAcounts As TabPage
    Friend WithEvents TabPage_AccountDetail As TabPage
    Friend WithEvents TabAccount As TabControl
    Friend WithEvents TabPage3 As TabPage
    Friend WithEvents Btn_ShowHidePassword As Button
    Friend WithEvents Btn_ShowHideUserName As Button
    Friend WithEvents Timer_Login As Timer
    Friend WithEvents Timer_ChkHolding As Timer
    Friend WithEvents Timer_ChkOrderStatus As Timer
    Friend WithEvents TssLbl_LoginTimes As ToolStripStatusLabel
    Friend WithEvents Txt_Port As TextBox
    Friend WithEvents Label35 As Label
    Friend WithEvents Txt_ExpireDate_NewOrder As TextBox
    Friend WithEvents SplitContainer1 As SplitContainer
    Friend WithEvents SplitContainer2 As SplitContainer
    Friend WithEvents TabPage_BrokerWeb As TabPage
    Friend WithEvents WebView2_Broker As Microsoft.Web.WebView2.WinForms.WebView2
    Friend WithEvents Btn_Forward As Button
    Friend WithEvents Btn_Back As Button
    Friend WithEvents Btn_Go As Button
    Friend WithEvents Txt_Url As TextBox
    Friend WithEvents Btn_GetAccountInfo As Button
End Class
