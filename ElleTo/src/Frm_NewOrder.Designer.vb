<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Frm_NewOrder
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Frm_NewOrder))
        Me.TxtOrderReason = New System.Windows.Forms.TextBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.TxtSymbol_NewOrder = New System.Windows.Forms.TextBox()
        Me.RtxtAutoOrderOpenCondition = New System.Windows.Forms.RichTextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.BtnCancelAutoOrder = New System.Windows.Forms.Button()
        Me.BtnAddAutoOrder = New System.Windows.Forms.Button()
        Me.GrpAutoOrderCondition = New System.Windows.Forms.GroupBox()
        Me.Cmb_OrderAction = New System.Windows.Forms.ComboBox()
        Me.CmbScriptType_NewOrder = New System.Windows.Forms.ComboBox()
        Me.Panel_Order = New System.Windows.Forms.Panel()
        Me.Btn_Buy = New System.Windows.Forms.Button()
        Me.Lbl_TralingStop = New System.Windows.Forms.Label()
        Me.Txt_TrailingStop = New System.Windows.Forms.TextBox()
        Me.Txt_BracketPrice = New System.Windows.Forms.TextBox()
        Me.Lbl_Bracket = New System.Windows.Forms.Label()
        Me.Lbl_Stop = New System.Windows.Forms.Label()
        Me.Chk_OnlyShowSameCurrencyAccount = New System.Windows.Forms.CheckBox()
        Me.Cmb_OrderQtyUnit = New System.Windows.Forms.ComboBox()
        Me.Btn_Sell = New System.Windows.Forms.Button()
        Me.Btn_AutoTrade = New System.Windows.Forms.Button()
        Me.BtnCancelAllSell = New System.Windows.Forms.Button()
        Me.Btn_CancelAllBuy = New System.Windows.Forms.Button()
        Me.Btn_RefreshAccount = New System.Windows.Forms.Button()
        Me.Txt_OrderPrice = New System.Windows.Forms.TextBox()
        Me.Cmb_OrderDuration = New System.Windows.Forms.ComboBox()
        Me.Txt_StopPrice = New System.Windows.Forms.TextBox()
        Me.Cmb_OrderType = New System.Windows.Forms.ComboBox()
        Me.Txt_OrderQty = New System.Windows.Forms.TextBox()
        Me.Cmb_Account_NewOrder = New System.Windows.Forms.ComboBox()
        Me.Chk_BlockCrossTrade = New System.Windows.Forms.CheckBox()
        Me.GrpAutoOrderCondition.SuspendLayout()
        Me.Panel_Order.SuspendLayout()
        Me.SuspendLayout()
        '
        'TxtOrderReason
        '
        Me.TxtOrderReason.Location = New System.Drawing.Point(63, 334)
        Me.TxtOrderReason.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.TxtOrderReason.Name = "TxtOrderReason"
        Me.TxtOrderReason.Size = New System.Drawing.Size(280, 23)
        Me.TxtOrderReason.TabIndex = 71
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(7, 337)
        Me.Label8.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(48, 15)
        Me.Label8.TabIndex = 67
        Me.Label8.Text = "Reason:"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(16, 17)
        Me.Label1.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(50, 15)
        Me.Label1.TabIndex = 20
        Me.Label1.Text = "Symbol:"
        '
        'TxtSymbol_NewOrder
        '
        Me.TxtSymbol_NewOrder.Location = New System.Drawing.Point(75, 14)
        Me.TxtSymbol_NewOrder.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.TxtSymbol_NewOrder.Name = "TxtSymbol_NewOrder"
        Me.TxtSymbol_NewOrder.Size = New System.Drawing.Size(94, 23)
        Me.TxtSymbol_NewOrder.TabIndex = 18
        '
        'RtxtAutoOrderOpenCondition
        '
        Me.RtxtAutoOrderOpenCondition.Location = New System.Drawing.Point(0, 41)
        Me.RtxtAutoOrderOpenCondition.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.RtxtAutoOrderOpenCondition.Name = "RtxtAutoOrderOpenCondition"
        Me.RtxtAutoOrderOpenCondition.Size = New System.Drawing.Size(337, 112)
        Me.RtxtAutoOrderOpenCondition.TabIndex = 68
        Me.RtxtAutoOrderOpenCondition.Text = ""
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(8, 23)
        Me.Label7.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(92, 15)
        Me.Label7.TabIndex = 66
        Me.Label7.Text = "OpenCondition:"
        '
        'BtnCancelAutoOrder
        '
        Me.BtnCancelAutoOrder.Location = New System.Drawing.Point(192, 159)
        Me.BtnCancelAutoOrder.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.BtnCancelAutoOrder.Name = "BtnCancelAutoOrder"
        Me.BtnCancelAutoOrder.Size = New System.Drawing.Size(113, 30)
        Me.BtnCancelAutoOrder.TabIndex = 65
        Me.BtnCancelAutoOrder.Text = "Cancel"
        Me.BtnCancelAutoOrder.UseVisualStyleBackColor = True
        '
        'BtnAddAutoOrder
        '
        Me.BtnAddAutoOrder.Location = New System.Drawing.Point(71, 159)
        Me.BtnAddAutoOrder.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.BtnAddAutoOrder.Name = "BtnAddAutoOrder"
        Me.BtnAddAutoOrder.Size = New System.Drawing.Size(113, 30)
        Me.BtnAddAutoOrder.TabIndex = 64
        Me.BtnAddAutoOrder.Text = "Add"
        Me.BtnAddAutoOrder.UseVisualStyleBackColor = True
        '
        'GrpAutoOrderCondition
        '
        Me.GrpAutoOrderCondition.Controls.Add(Me.Cmb_OrderAction)
        Me.GrpAutoOrderCondition.Controls.Add(Me.CmbScriptType_NewOrder)
        Me.GrpAutoOrderCondition.Controls.Add(Me.BtnCancelAutoOrder)
        Me.GrpAutoOrderCondition.Controls.Add(Me.Label7)
        Me.GrpAutoOrderCondition.Controls.Add(Me.BtnAddAutoOrder)
        Me.GrpAutoOrderCondition.Controls.Add(Me.RtxtAutoOrderOpenCondition)
        Me.GrpAutoOrderCondition.Location = New System.Drawing.Point(2, 127)
        Me.GrpAutoOrderCondition.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.GrpAutoOrderCondition.Name = "GrpAutoOrderCondition"
        Me.GrpAutoOrderCondition.Padding = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.GrpAutoOrderCondition.Size = New System.Drawing.Size(345, 201)
        Me.GrpAutoOrderCondition.TabIndex = 70
        Me.GrpAutoOrderCondition.TabStop = False
        Me.GrpAutoOrderCondition.Text = "ConditionOrder"
        '
        'Cmb_OrderAction
        '
        Me.Cmb_OrderAction.FormattingEnabled = True
        Me.Cmb_OrderAction.Items.AddRange(New Object() {"Buy", "Sell"})
        Me.Cmb_OrderAction.Location = New System.Drawing.Point(225, 15)
        Me.Cmb_OrderAction.Name = "Cmb_OrderAction"
        Me.Cmb_OrderAction.Size = New System.Drawing.Size(43, 23)
        Me.Cmb_OrderAction.TabIndex = 71
        Me.Cmb_OrderAction.Text = "Buy"
        '
        'CmbScriptType_NewOrder
        '
        Me.CmbScriptType_NewOrder.FormattingEnabled = True
        Me.CmbScriptType_NewOrder.Items.AddRange(New Object() {"VBScript", "JavaScript"})
        Me.CmbScriptType_NewOrder.Location = New System.Drawing.Point(108, 15)
        Me.CmbScriptType_NewOrder.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.CmbScriptType_NewOrder.Name = "CmbScriptType_NewOrder"
        Me.CmbScriptType_NewOrder.Size = New System.Drawing.Size(76, 23)
        Me.CmbScriptType_NewOrder.TabIndex = 70
        Me.CmbScriptType_NewOrder.Text = "VBScript"
        '
        'Panel_Order
        '
        Me.Panel_Order.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Panel_Order.Controls.Add(Me.Btn_Buy)
        Me.Panel_Order.Controls.Add(Me.Lbl_TralingStop)
        Me.Panel_Order.Controls.Add(Me.Txt_TrailingStop)
        Me.Panel_Order.Controls.Add(Me.Txt_BracketPrice)
        Me.Panel_Order.Controls.Add(Me.Lbl_Bracket)
        Me.Panel_Order.Controls.Add(Me.Lbl_Stop)
        Me.Panel_Order.Controls.Add(Me.Chk_OnlyShowSameCurrencyAccount)
        Me.Panel_Order.Controls.Add(Me.Cmb_OrderQtyUnit)
        Me.Panel_Order.Controls.Add(Me.Btn_Sell)
        Me.Panel_Order.Controls.Add(Me.Btn_AutoTrade)
        Me.Panel_Order.Controls.Add(Me.BtnCancelAllSell)
        Me.Panel_Order.Controls.Add(Me.Btn_CancelAllBuy)
        Me.Panel_Order.Controls.Add(Me.Btn_RefreshAccount)
        Me.Panel_Order.Controls.Add(Me.Txt_OrderPrice)
        Me.Panel_Order.Controls.Add(Me.Cmb_OrderDuration)
        Me.Panel_Order.Controls.Add(Me.Txt_StopPrice)
        Me.Panel_Order.Controls.Add(Me.Cmb_OrderType)
        Me.Panel_Order.Controls.Add(Me.Txt_OrderQty)
        Me.Panel_Order.Controls.Add(Me.Cmb_Account_NewOrder)
        Me.Panel_Order.Controls.Add(Me.Chk_BlockCrossTrade)
        Me.Panel_Order.Location = New System.Drawing.Point(2, 43)
        Me.Panel_Order.Name = "Panel_Order"
        Me.Panel_Order.Size = New System.Drawing.Size(345, 78)
        Me.Panel_Order.TabIndex = 125
        '
        'Btn_Buy
        '
        Me.Btn_Buy.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Btn_Buy.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Btn_Buy.Font = New System.Drawing.Font("Microsoft YaHei UI", 8.25!, System.Drawing.FontStyle.Bold)
        Me.Btn_Buy.Location = New System.Drawing.Point(3, 48)
        Me.Btn_Buy.Margin = New System.Windows.Forms.Padding(1)
        Me.Btn_Buy.Name = "Btn_Buy"
        Me.Btn_Buy.Size = New System.Drawing.Size(38, 24)
        Me.Btn_Buy.TabIndex = 73
        Me.Btn_Buy.Text = "Buy"
        Me.Btn_Buy.UseVisualStyleBackColor = False
        '
        'Lbl_TralingStop
        '
        Me.Lbl_TralingStop.AutoSize = True
        Me.Lbl_TralingStop.Location = New System.Drawing.Point(45, 30)
        Me.Lbl_TralingStop.Name = "Lbl_TralingStop"
        Me.Lbl_TralingStop.Size = New System.Drawing.Size(48, 15)
        Me.Lbl_TralingStop.TabIndex = 94
        Me.Lbl_TralingStop.Text = "Trailing:"
        '
        'Txt_TrailingStop
        '
        Me.Txt_TrailingStop.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.Txt_TrailingStop.Enabled = False
        Me.Txt_TrailingStop.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!)
        Me.Txt_TrailingStop.Location = New System.Drawing.Point(99, 30)
        Me.Txt_TrailingStop.Name = "Txt_TrailingStop"
        Me.Txt_TrailingStop.Size = New System.Drawing.Size(39, 15)
        Me.Txt_TrailingStop.TabIndex = 93
        Me.Txt_TrailingStop.Text = "0"
        Me.Txt_TrailingStop.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Txt_BracketPrice
        '
        Me.Txt_BracketPrice.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.Txt_BracketPrice.Enabled = False
        Me.Txt_BracketPrice.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!)
        Me.Txt_BracketPrice.Location = New System.Drawing.Point(274, 30)
        Me.Txt_BracketPrice.Name = "Txt_BracketPrice"
        Me.Txt_BracketPrice.Size = New System.Drawing.Size(46, 15)
        Me.Txt_BracketPrice.TabIndex = 92
        Me.Txt_BracketPrice.Text = "0"
        Me.Txt_BracketPrice.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Lbl_Bracket
        '
        Me.Lbl_Bracket.AutoSize = True
        Me.Lbl_Bracket.Location = New System.Drawing.Point(254, 31)
        Me.Lbl_Bracket.Name = "Lbl_Bracket"
        Me.Lbl_Bracket.Size = New System.Drawing.Size(14, 15)
        Me.Lbl_Bracket.TabIndex = 91
        Me.Lbl_Bracket.Text = "{:"
        '
        'Lbl_Stop
        '
        Me.Lbl_Stop.AutoSize = True
        Me.Lbl_Stop.Location = New System.Drawing.Point(138, 30)
        Me.Lbl_Stop.Name = "Lbl_Stop"
        Me.Lbl_Stop.Size = New System.Drawing.Size(34, 15)
        Me.Lbl_Stop.TabIndex = 90
        Me.Lbl_Stop.Text = "Stop:"
        '
        'Chk_OnlyShowSameCurrencyAccount
        '
        Me.Chk_OnlyShowSameCurrencyAccount.AutoSize = True
        Me.Chk_OnlyShowSameCurrencyAccount.Checked = True
        Me.Chk_OnlyShowSameCurrencyAccount.CheckState = System.Windows.Forms.CheckState.Checked
        Me.Chk_OnlyShowSameCurrencyAccount.Location = New System.Drawing.Point(236, 7)
        Me.Chk_OnlyShowSameCurrencyAccount.Name = "Chk_OnlyShowSameCurrencyAccount"
        Me.Chk_OnlyShowSameCurrencyAccount.Size = New System.Drawing.Size(40, 19)
        Me.Chk_OnlyShowSameCurrencyAccount.TabIndex = 89
        Me.Chk_OnlyShowSameCurrencyAccount.Text = "SC"
        Me.Chk_OnlyShowSameCurrencyAccount.UseVisualStyleBackColor = True
        '
        'Cmb_OrderQtyUnit
        '
        Me.Cmb_OrderQtyUnit.FormattingEnabled = True
        Me.Cmb_OrderQtyUnit.Items.AddRange(New Object() {"Shares", "Dollars"})
        Me.Cmb_OrderQtyUnit.Location = New System.Drawing.Point(45, 48)
        Me.Cmb_OrderQtyUnit.Name = "Cmb_OrderQtyUnit"
        Me.Cmb_OrderQtyUnit.Size = New System.Drawing.Size(55, 23)
        Me.Cmb_OrderQtyUnit.TabIndex = 88
        Me.Cmb_OrderQtyUnit.Text = "Shares"
        '
        'Btn_Sell
        '
        Me.Btn_Sell.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(160, Byte), Integer), CType(CType(160, Byte), Integer))
        Me.Btn_Sell.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Btn_Sell.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Bold)
        Me.Btn_Sell.Location = New System.Drawing.Point(282, 48)
        Me.Btn_Sell.Name = "Btn_Sell"
        Me.Btn_Sell.Size = New System.Drawing.Size(38, 24)
        Me.Btn_Sell.TabIndex = 74
        Me.Btn_Sell.Text = "Sell"
        Me.Btn_Sell.UseVisualStyleBackColor = False
        '
        'Btn_AutoTrade
        '
        Me.Btn_AutoTrade.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Btn_AutoTrade.Font = New System.Drawing.Font("Segoe UI", 8.25!)
        Me.Btn_AutoTrade.Location = New System.Drawing.Point(199, 5)
        Me.Btn_AutoTrade.Margin = New System.Windows.Forms.Padding(1)
        Me.Btn_AutoTrade.Name = "Btn_AutoTrade"
        Me.Btn_AutoTrade.Size = New System.Drawing.Size(33, 21)
        Me.Btn_AutoTrade.TabIndex = 85
        Me.Btn_AutoTrade.Text = "AT"
        Me.Btn_AutoTrade.UseVisualStyleBackColor = True
        '
        'BtnCancelAllSell
        '
        Me.BtnCancelAllSell.Enabled = False
        Me.BtnCancelAllSell.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnCancelAllSell.Font = New System.Drawing.Font("Segoe UI", 8.25!)
        Me.BtnCancelAllSell.Location = New System.Drawing.Point(162, 5)
        Me.BtnCancelAllSell.Name = "BtnCancelAllSell"
        Me.BtnCancelAllSell.Size = New System.Drawing.Size(37, 21)
        Me.BtnCancelAllSell.TabIndex = 76
        Me.BtnCancelAllSell.Text = "CA"
        Me.BtnCancelAllSell.UseVisualStyleBackColor = True
        '
        'Btn_CancelAllBuy
        '
        Me.Btn_CancelAllBuy.Enabled = False
        Me.Btn_CancelAllBuy.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Btn_CancelAllBuy.Font = New System.Drawing.Font("Segoe UI", 8.25!)
        Me.Btn_CancelAllBuy.Location = New System.Drawing.Point(128, 5)
        Me.Btn_CancelAllBuy.Name = "Btn_CancelAllBuy"
        Me.Btn_CancelAllBuy.Size = New System.Drawing.Size(34, 21)
        Me.Btn_CancelAllBuy.TabIndex = 82
        Me.Btn_CancelAllBuy.Text = "CB"
        Me.Btn_CancelAllBuy.UseVisualStyleBackColor = True
        '
        'Btn_RefreshAccount
        '
        Me.Btn_RefreshAccount.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Btn_RefreshAccount.BackgroundImage = CType(resources.GetObject("Btn_RefreshAccount.BackgroundImage"), System.Drawing.Image)
        Me.Btn_RefreshAccount.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.Btn_RefreshAccount.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Btn_RefreshAccount.Font = New System.Drawing.Font("Segoe UI", 8.25!)
        Me.Btn_RefreshAccount.Location = New System.Drawing.Point(104, 5)
        Me.Btn_RefreshAccount.Name = "Btn_RefreshAccount"
        Me.Btn_RefreshAccount.Size = New System.Drawing.Size(22, 21)
        Me.Btn_RefreshAccount.TabIndex = 86
        Me.Btn_RefreshAccount.UseVisualStyleBackColor = False
        '
        'Txt_OrderPrice
        '
        Me.Txt_OrderPrice.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.Txt_OrderPrice.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Txt_OrderPrice.Location = New System.Drawing.Point(170, 51)
        Me.Txt_OrderPrice.Name = "Txt_OrderPrice"
        Me.Txt_OrderPrice.Size = New System.Drawing.Size(51, 15)
        Me.Txt_OrderPrice.TabIndex = 80
        Me.Txt_OrderPrice.Text = "0.005"
        Me.Txt_OrderPrice.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Cmb_OrderDuration
        '
        Me.Cmb_OrderDuration.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Cmb_OrderDuration.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!)
        Me.Cmb_OrderDuration.FormattingEnabled = True
        Me.Cmb_OrderDuration.Items.AddRange(New Object() {"GTC", "DAY"})
        Me.Cmb_OrderDuration.Location = New System.Drawing.Point(3, 30)
        Me.Cmb_OrderDuration.Name = "Cmb_OrderDuration"
        Me.Cmb_OrderDuration.Size = New System.Drawing.Size(36, 20)
        Me.Cmb_OrderDuration.TabIndex = 83
        Me.Cmb_OrderDuration.Text = "GTC"
        '
        'Txt_StopPrice
        '
        Me.Txt_StopPrice.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.Txt_StopPrice.Enabled = False
        Me.Txt_StopPrice.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!)
        Me.Txt_StopPrice.Location = New System.Drawing.Point(174, 31)
        Me.Txt_StopPrice.Name = "Txt_StopPrice"
        Me.Txt_StopPrice.Size = New System.Drawing.Size(45, 15)
        Me.Txt_StopPrice.TabIndex = 81
        Me.Txt_StopPrice.Text = "0"
        Me.Txt_StopPrice.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Cmb_OrderType
        '
        Me.Cmb_OrderType.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Cmb_OrderType.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!)
        Me.Cmb_OrderType.FormattingEnabled = True
        Me.Cmb_OrderType.Items.AddRange(New Object() {"LMT", "MKT", "STP", "TSTP", "BRKT", ""})
        Me.Cmb_OrderType.Location = New System.Drawing.Point(230, 51)
        Me.Cmb_OrderType.Name = "Cmb_OrderType"
        Me.Cmb_OrderType.Size = New System.Drawing.Size(46, 20)
        Me.Cmb_OrderType.TabIndex = 77
        Me.Cmb_OrderType.Text = "LMT"
        '
        'Txt_OrderQty
        '
        Me.Txt_OrderQty.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.Txt_OrderQty.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.Txt_OrderQty.Location = New System.Drawing.Point(104, 51)
        Me.Txt_OrderQty.Name = "Txt_OrderQty"
        Me.Txt_OrderQty.Size = New System.Drawing.Size(60, 17)
        Me.Txt_OrderQty.TabIndex = 79
        Me.Txt_OrderQty.Text = "200,000"
        Me.Txt_OrderQty.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Cmb_Account_NewOrder
        '
        Me.Cmb_Account_NewOrder.FormattingEnabled = True
        Me.Cmb_Account_NewOrder.Location = New System.Drawing.Point(3, 5)
        Me.Cmb_Account_NewOrder.Name = "Cmb_Account_NewOrder"
        Me.Cmb_Account_NewOrder.Size = New System.Drawing.Size(97, 23)
        Me.Cmb_Account_NewOrder.TabIndex = 72
        '
        'Chk_BlockCrossTrade
        '
        Me.Chk_BlockCrossTrade.BackgroundImage = CType(resources.GetObject("Chk_BlockCrossTrade.BackgroundImage"), System.Drawing.Image)
        Me.Chk_BlockCrossTrade.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.Chk_BlockCrossTrade.Checked = True
        Me.Chk_BlockCrossTrade.CheckState = System.Windows.Forms.CheckState.Checked
        Me.Chk_BlockCrossTrade.Location = New System.Drawing.Point(280, 7)
        Me.Chk_BlockCrossTrade.Name = "Chk_BlockCrossTrade"
        Me.Chk_BlockCrossTrade.Size = New System.Drawing.Size(46, 19)
        Me.Chk_BlockCrossTrade.TabIndex = 87
        Me.Chk_BlockCrossTrade.UseVisualStyleBackColor = True
        '
        'Frm_NewOrder
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(352, 371)
        Me.Controls.Add(Me.TxtOrderReason)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.Panel_Order)
        Me.Controls.Add(Me.GrpAutoOrderCondition)
        Me.Controls.Add(Me.TxtSymbol_NewOrder)
        Me.Controls.Add(Me.Label1)
        Me.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.Name = "Frm_NewOrder"
        Me.Text = "NewOrder"
        Me.GrpAutoOrderCondition.ResumeLayout(False)
        Me.GrpAutoOrderCondition.PerformLayout()
        Me.Panel_Order.ResumeLayout(False)
        Me.Panel_Order.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As Label
    Friend WithEvents TxtSymbol_NewOrder As TextBox
    Friend WithEvents RtxtAutoOrderOpenCondition As RichTextBox
    Friend WithEvents Label8 As Label
    Friend WithEvents Label7 As Label
    Friend WithEvents BtnCancelAutoOrder As Button
    Friend WithEvents BtnAddAutoOrder As Button
    Friend WithEvents GrpAutoOrderCondition As GroupBox
    Friend WithEvents TxtOrderReason As TextBox
    Friend WithEvents CmbScriptType_NewOrder As ComboBox
    Friend WithEvents Panel_Order As Panel
    Friend WithEvents Btn_Buy As Button
    Friend WithEvents Lbl_TralingStop As Label
    Friend WithEvents Txt_TrailingStop As TextBox
    Friend WithEvents Txt_BracketPrice As TextBox
    Friend WithEvents Lbl_Bracket As Label
    Friend WithEvents Lbl_Stop As Label
    Friend WithEvents Chk_OnlyShowSameCurrencyAccount As CheckBox
    Friend WithEvents Cmb_OrderQtyUnit As ComboBox
    Friend WithEvents Btn_Sell As Button
    Friend WithEvents Btn_AutoTrade As Button
    Friend WithEvents BtnCancelAllSell As Button
    Friend WithEvents Btn_CancelAllBuy As Button
    Friend WithEvents Btn_RefreshAccount As Button
    Friend WithEvents Txt_OrderPrice As TextBox
    Friend WithEvents Cmb_OrderDuration As ComboBox
    Friend WithEvents Txt_StopPrice As TextBox
    Friend WithEvents Cmb_OrderType As ComboBox
    Friend WithEvents Txt_OrderQty As TextBox
    Friend WithEvents Cmb_Account_NewOrder As ComboBox
    Friend WithEvents Chk_BlockCrossTrade As CheckBox
    Friend WithEvents Cmb_OrderAction As ComboBox
End Class
