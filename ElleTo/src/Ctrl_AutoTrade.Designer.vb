<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Ctrl_AutoTrade
    Inherits System.Windows.Forms.UserControl

    'UserControl overrides dispose to clean up the component list.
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
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle8 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle9 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle10 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle11 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle12 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle13 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle14 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle15 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle16 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle17 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle18 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.Btn_AutoOrder_Add = New System.Windows.Forms.Button()
        Me.Btn_CloseAutoTrade = New System.Windows.Forms.Button()
        Me.TxtSymbol_AutoOrder = New System.Windows.Forms.TextBox()
        Me.CmbAccount_AutoOrder = New System.Windows.Forms.ComboBox()
        Me.CmbScriptType_AutoTrade = New System.Windows.Forms.ComboBox()
        Me.TxtOrderReason_Auto = New System.Windows.Forms.TextBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Btn_AutoTrade_Remove = New System.Windows.Forms.Button()
        Me.ChkCrossTrade_NewOrder = New System.Windows.Forms.CheckBox()
        Me.BtnSaveAutoOrders = New System.Windows.Forms.Button()
        Me.RtxtAutoOrderOpenCondition = New System.Windows.Forms.RichTextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.CmbExChange_AutoOrder = New System.Windows.Forms.ComboBox()
        Me.CmbAction_AutoOrder = New System.Windows.Forms.ComboBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.LblSubmitTime = New System.Windows.Forms.Label()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.TxtOrderPrice_AutoOrder = New System.Windows.Forms.TextBox()
        Me.CmbGoodTill_AutoOrder = New System.Windows.Forms.ComboBox()
        Me.TxtShares_AutoOrder = New System.Windows.Forms.TextBox()
        Me.CmbOrderType_AutoOrder = New System.Windows.Forms.ComboBox()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.Dgv_AutoOrders = New System.Windows.Forms.DataGridView()
        Me.ColOrderAtomId = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColOrderAccountName = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColOrderSymbol = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColOrderExChange = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColOrderNews = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColOrderNewsAge = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColHoldings_AutoTrade = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColOrders_AutoTrade = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColBidAsk = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColOrderAction = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColOrderType = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColOrderDuration = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColOrderPrice = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColQtyOrder = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColQtyFilled = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColOrderExpireDate = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColSubmitted = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColSubmitTime = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColOrderStatus = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColModify = New System.Windows.Forms.DataGridViewButtonColumn()
        Me.ColCancel = New System.Windows.Forms.DataGridViewButtonColumn()
        Me.ColOpenCondition = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColScript_AutoOrder = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColOrderReason = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColOrderID = New System.Windows.Forms.DataGridViewTextBoxColumn()
        CType(Me.Dgv_AutoOrders, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Btn_AutoOrder_Add
        '
        Me.Btn_AutoOrder_Add.Location = New System.Drawing.Point(445, 142)
        Me.Btn_AutoOrder_Add.Name = "Btn_AutoOrder_Add"
        Me.Btn_AutoOrder_Add.Size = New System.Drawing.Size(88, 24)
        Me.Btn_AutoOrder_Add.TabIndex = 2
        Me.Btn_AutoOrder_Add.Text = "Add as New Order"
        Me.Btn_AutoOrder_Add.UseVisualStyleBackColor = True
        '
        'Btn_CloseAutoTrade
        '
        Me.Btn_CloseAutoTrade.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Btn_CloseAutoTrade.Font = New System.Drawing.Font("Segoe UI", 8.25!)
        Me.Btn_CloseAutoTrade.Location = New System.Drawing.Point(1035, 1)
        Me.Btn_CloseAutoTrade.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.Btn_CloseAutoTrade.Name = "Btn_CloseAutoTrade"
        Me.Btn_CloseAutoTrade.Size = New System.Drawing.Size(32, 25)
        Me.Btn_CloseAutoTrade.TabIndex = 22
        Me.Btn_CloseAutoTrade.Text = "X"
        Me.Btn_CloseAutoTrade.UseVisualStyleBackColor = True
        '
        'TxtSymbol_AutoOrder
        '
        Me.TxtSymbol_AutoOrder.AllowDrop = True
        Me.TxtSymbol_AutoOrder.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.TxtSymbol_AutoOrder.Location = New System.Drawing.Point(61, 31)
        Me.TxtSymbol_AutoOrder.Name = "TxtSymbol_AutoOrder"
        Me.TxtSymbol_AutoOrder.Size = New System.Drawing.Size(62, 23)
        Me.TxtSymbol_AutoOrder.TabIndex = 37
        '
        'CmbAccount_AutoOrder
        '
        Me.CmbAccount_AutoOrder.FormattingEnabled = True
        Me.CmbAccount_AutoOrder.Location = New System.Drawing.Point(61, 3)
        Me.CmbAccount_AutoOrder.Name = "CmbAccount_AutoOrder"
        Me.CmbAccount_AutoOrder.Size = New System.Drawing.Size(127, 23)
        Me.CmbAccount_AutoOrder.TabIndex = 0
        '
        'CmbScriptType_AutoTrade
        '
        Me.CmbScriptType_AutoTrade.FormattingEnabled = True
        Me.CmbScriptType_AutoTrade.Items.AddRange(New Object() {"VBScript", "JavaScript"})
        Me.CmbScriptType_AutoTrade.Location = New System.Drawing.Point(200, 26)
        Me.CmbScriptType_AutoTrade.Name = "CmbScriptType_AutoTrade"
        Me.CmbScriptType_AutoTrade.Size = New System.Drawing.Size(58, 23)
        Me.CmbScriptType_AutoTrade.TabIndex = 68
        Me.CmbScriptType_AutoTrade.Text = "VBScript"
        '
        'TxtOrderReason_Auto
        '
        Me.TxtOrderReason_Auto.AllowDrop = True
        Me.TxtOrderReason_Auto.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TxtOrderReason_Auto.Location = New System.Drawing.Point(264, 86)
        Me.TxtOrderReason_Auto.Multiline = True
        Me.TxtOrderReason_Auto.Name = "TxtOrderReason_Auto"
        Me.TxtOrderReason_Auto.Size = New System.Drawing.Size(771, 20)
        Me.TxtOrderReason_Auto.TabIndex = 67
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(211, 92)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(48, 15)
        Me.Label8.TabIndex = 66
        Me.Label8.Text = "Reason:"
        '
        'Btn_AutoTrade_Remove
        '
        Me.Btn_AutoTrade_Remove.Location = New System.Drawing.Point(539, 141)
        Me.Btn_AutoTrade_Remove.Name = "Btn_AutoTrade_Remove"
        Me.Btn_AutoTrade_Remove.Size = New System.Drawing.Size(88, 25)
        Me.Btn_AutoTrade_Remove.TabIndex = 65
        Me.Btn_AutoTrade_Remove.Text = "Remove"
        Me.Btn_AutoTrade_Remove.UseVisualStyleBackColor = True
        '
        'ChkCrossTrade_NewOrder
        '
        Me.ChkCrossTrade_NewOrder.AutoSize = True
        Me.ChkCrossTrade_NewOrder.Checked = True
        Me.ChkCrossTrade_NewOrder.CheckState = System.Windows.Forms.CheckState.Checked
        Me.ChkCrossTrade_NewOrder.Location = New System.Drawing.Point(148, 138)
        Me.ChkCrossTrade_NewOrder.Name = "ChkCrossTrade_NewOrder"
        Me.ChkCrossTrade_NewOrder.Size = New System.Drawing.Size(116, 19)
        Me.ChkCrossTrade_NewOrder.TabIndex = 64
        Me.ChkCrossTrade_NewOrder.Text = "CheckCrossTrade"
        Me.ChkCrossTrade_NewOrder.UseVisualStyleBackColor = True
        '
        'BtnSaveAutoOrders
        '
        Me.BtnSaveAutoOrders.Location = New System.Drawing.Point(633, 142)
        Me.BtnSaveAutoOrders.Name = "BtnSaveAutoOrders"
        Me.BtnSaveAutoOrders.Size = New System.Drawing.Size(100, 24)
        Me.BtnSaveAutoOrders.TabIndex = 11
        Me.BtnSaveAutoOrders.Text = "SaveChange"
        Me.BtnSaveAutoOrders.UseVisualStyleBackColor = True
        '
        'RtxtAutoOrderOpenCondition
        '
        Me.RtxtAutoOrderOpenCondition.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.RtxtAutoOrderOpenCondition.EnableAutoDragDrop = True
        Me.RtxtAutoOrderOpenCondition.Location = New System.Drawing.Point(264, 3)
        Me.RtxtAutoOrderOpenCondition.Name = "RtxtAutoOrderOpenCondition"
        Me.RtxtAutoOrderOpenCondition.Size = New System.Drawing.Size(771, 79)
        Me.RtxtAutoOrderOpenCondition.TabIndex = 62
        Me.RtxtAutoOrderOpenCondition.Text = ""
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(204, 6)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(63, 15)
        Me.Label1.TabIndex = 51
        Me.Label1.Text = "Condition:"
        '
        'CmbExChange_AutoOrder
        '
        Me.CmbExChange_AutoOrder.FormattingEnabled = True
        Me.CmbExChange_AutoOrder.Items.AddRange(New Object() {"CA", "US"})
        Me.CmbExChange_AutoOrder.Location = New System.Drawing.Point(62, 84)
        Me.CmbExChange_AutoOrder.Name = "CmbExChange_AutoOrder"
        Me.CmbExChange_AutoOrder.Size = New System.Drawing.Size(61, 23)
        Me.CmbExChange_AutoOrder.TabIndex = 49
        Me.CmbExChange_AutoOrder.Text = "CA"
        '
        'CmbAction_AutoOrder
        '
        Me.CmbAction_AutoOrder.FormattingEnabled = True
        Me.CmbAction_AutoOrder.Items.AddRange(New Object() {"Buy", "Sell"})
        Me.CmbAction_AutoOrder.Location = New System.Drawing.Point(62, 57)
        Me.CmbAction_AutoOrder.Name = "CmbAction_AutoOrder"
        Me.CmbAction_AutoOrder.Size = New System.Drawing.Size(61, 23)
        Me.CmbAction_AutoOrder.TabIndex = 48
        Me.CmbAction_AutoOrder.Text = "Buy"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(17, 60)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(45, 15)
        Me.Label10.TabIndex = 47
        Me.Label10.Text = "Action:"
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Location = New System.Drawing.Point(-2, 86)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(63, 15)
        Me.Label16.TabIndex = 46
        Me.Label16.Text = "ExChange:"
        '
        'LblSubmitTime
        '
        Me.LblSubmitTime.AutoSize = True
        Me.LblSubmitTime.Location = New System.Drawing.Point(261, 119)
        Me.LblSubmitTime.Name = "LblSubmitTime"
        Me.LblSubmitTime.Size = New System.Drawing.Size(77, 15)
        Me.LblSubmitTime.TabIndex = 45
        Me.LblSubmitTime.Text = "Submit Time:"
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Location = New System.Drawing.Point(23, 142)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(36, 15)
        Me.Label17.TabIndex = 44
        Me.Label17.Text = "Price:"
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Location = New System.Drawing.Point(13, 34)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(50, 15)
        Me.Label18.TabIndex = 39
        Me.Label18.Text = "Symbol:"
        '
        'TxtOrderPrice_AutoOrder
        '
        Me.TxtOrderPrice_AutoOrder.Location = New System.Drawing.Point(61, 139)
        Me.TxtOrderPrice_AutoOrder.Name = "TxtOrderPrice_AutoOrder"
        Me.TxtOrderPrice_AutoOrder.Size = New System.Drawing.Size(62, 23)
        Me.TxtOrderPrice_AutoOrder.TabIndex = 43
        Me.TxtOrderPrice_AutoOrder.Text = "0.005"
        '
        'CmbGoodTill_AutoOrder
        '
        Me.CmbGoodTill_AutoOrder.FormattingEnabled = True
        Me.CmbGoodTill_AutoOrder.Items.AddRange(New Object() {"GTC", "DAY", "GTD", "MKT"})
        Me.CmbGoodTill_AutoOrder.Location = New System.Drawing.Point(148, 58)
        Me.CmbGoodTill_AutoOrder.Name = "CmbGoodTill_AutoOrder"
        Me.CmbGoodTill_AutoOrder.Size = New System.Drawing.Size(40, 23)
        Me.CmbGoodTill_AutoOrder.TabIndex = 42
        Me.CmbGoodTill_AutoOrder.Text = "GTC"
        '
        'TxtShares_AutoOrder
        '
        Me.TxtShares_AutoOrder.Location = New System.Drawing.Point(61, 112)
        Me.TxtShares_AutoOrder.Name = "TxtShares_AutoOrder"
        Me.TxtShares_AutoOrder.Size = New System.Drawing.Size(62, 23)
        Me.TxtShares_AutoOrder.TabIndex = 38
        Me.TxtShares_AutoOrder.Text = "310000"
        '
        'CmbOrderType_AutoOrder
        '
        Me.CmbOrderType_AutoOrder.FormattingEnabled = True
        Me.CmbOrderType_AutoOrder.Items.AddRange(New Object() {"Limit", "Market"})
        Me.CmbOrderType_AutoOrder.Location = New System.Drawing.Point(148, 31)
        Me.CmbOrderType_AutoOrder.Name = "CmbOrderType_AutoOrder"
        Me.CmbOrderType_AutoOrder.Size = New System.Drawing.Size(40, 23)
        Me.CmbOrderType_AutoOrder.TabIndex = 41
        Me.CmbOrderType_AutoOrder.Text = "Limit"
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Location = New System.Drawing.Point(14, 115)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(44, 15)
        Me.Label19.TabIndex = 40
        Me.Label19.Text = "Shares:"
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Location = New System.Drawing.Point(7, 6)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(55, 15)
        Me.Label20.TabIndex = 1
        Me.Label20.Text = "Account:"
        '
        'Dgv_AutoOrders
        '
        Me.Dgv_AutoOrders.AllowUserToAddRows = False
        Me.Dgv_AutoOrders.AllowUserToDeleteRows = False
        Me.Dgv_AutoOrders.AllowUserToResizeRows = False
        Me.Dgv_AutoOrders.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Dgv_AutoOrders.BackgroundColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.Dgv_AutoOrders.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.Dgv_AutoOrders.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.ColOrderAtomId, Me.ColOrderAccountName, Me.ColOrderSymbol, Me.ColOrderExChange, Me.ColOrderNews, Me.ColOrderNewsAge, Me.ColHoldings_AutoTrade, Me.ColOrders_AutoTrade, Me.ColBidAsk, Me.ColOrderAction, Me.ColOrderType, Me.ColOrderDuration, Me.ColOrderPrice, Me.ColQtyOrder, Me.ColQtyFilled, Me.ColOrderExpireDate, Me.ColSubmitted, Me.ColSubmitTime, Me.ColOrderStatus, Me.ColModify, Me.ColCancel, Me.ColOpenCondition, Me.ColScript_AutoOrder, Me.ColOrderReason, Me.ColOrderID})
        Me.Dgv_AutoOrders.GridColor = System.Drawing.Color.FromArgb(CType(CType(49, Byte), Integer), CType(CType(49, Byte), Integer), CType(CType(49, Byte), Integer))
        Me.Dgv_AutoOrders.Location = New System.Drawing.Point(3, 168)
        Me.Dgv_AutoOrders.Name = "Dgv_AutoOrders"
        Me.Dgv_AutoOrders.RowHeadersVisible = False
        Me.Dgv_AutoOrders.RowHeadersWidth = 62
        DataGridViewCellStyle5.BackColor = System.Drawing.Color.Black
        DataGridViewCellStyle5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        DataGridViewCellStyle5.ForeColor = System.Drawing.Color.White
        DataGridViewCellStyle5.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Dgv_AutoOrders.RowsDefaultCellStyle = DataGridViewCellStyle5
        Me.Dgv_AutoOrders.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.Dgv_AutoOrders.Size = New System.Drawing.Size(1065, 698)
        Me.Dgv_AutoOrders.TabIndex = 11
        Me.Dgv_AutoOrders.Tag = "Dgv_AutoOrders"
        '
        'ColOrderAtomId
        '
        Me.ColOrderAtomId.HeaderText = "OrderID"
        Me.ColOrderAtomId.MinimumWidth = 8
        Me.ColOrderAtomId.Name = "ColOrderAtomId"
        Me.ColOrderAtomId.Width = 150
        '
        'ColOrderAccountName
        '
        Me.ColOrderAccountName.HeaderText = "AccountName"
        Me.ColOrderAccountName.MinimumWidth = 8
        Me.ColOrderAccountName.Name = "ColOrderAccountName"
        Me.ColOrderAccountName.Width = 150
        '
        'ColOrderSymbol
        '
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.ColOrderSymbol.DefaultCellStyle = DataGridViewCellStyle6
        Me.ColOrderSymbol.HeaderText = "Symbol"
        Me.ColOrderSymbol.MinimumWidth = 8
        Me.ColOrderSymbol.Name = "ColOrderSymbol"
        Me.ColOrderSymbol.Width = 65
        '
        'ColOrderExChange
        '
        DataGridViewCellStyle7.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.ColOrderExChange.DefaultCellStyle = DataGridViewCellStyle7
        Me.ColOrderExChange.HeaderText = "Exchange"
        Me.ColOrderExChange.MinimumWidth = 8
        Me.ColOrderExChange.Name = "ColOrderExChange"
        Me.ColOrderExChange.Width = 30
        '
        'ColOrderNews
        '
        Me.ColOrderNews.HeaderText = "News"
        Me.ColOrderNews.MinimumWidth = 8
        Me.ColOrderNews.Name = "ColOrderNews"
        Me.ColOrderNews.Width = 40
        '
        'ColOrderNewsAge
        '
        Me.ColOrderNewsAge.HeaderText = "NewsAge"
        Me.ColOrderNewsAge.MinimumWidth = 8
        Me.ColOrderNewsAge.Name = "ColOrderNewsAge"
        Me.ColOrderNewsAge.Visible = False
        Me.ColOrderNewsAge.Width = 150
        '
        'ColHoldings_AutoTrade
        '
        Me.ColHoldings_AutoTrade.HeaderText = "H"
        Me.ColHoldings_AutoTrade.MinimumWidth = 8
        Me.ColHoldings_AutoTrade.Name = "ColHoldings_AutoTrade"
        Me.ColHoldings_AutoTrade.Width = 8
        '
        'ColOrders_AutoTrade
        '
        Me.ColOrders_AutoTrade.HeaderText = "O"
        Me.ColOrders_AutoTrade.MinimumWidth = 8
        Me.ColOrders_AutoTrade.Name = "ColOrders_AutoTrade"
        Me.ColOrders_AutoTrade.Width = 8
        '
        'ColBidAsk
        '
        DataGridViewCellStyle8.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.ColBidAsk.DefaultCellStyle = DataGridViewCellStyle8
        Me.ColBidAsk.HeaderText = "Bid/Ask"
        Me.ColBidAsk.MinimumWidth = 8
        Me.ColBidAsk.Name = "ColBidAsk"
        Me.ColBidAsk.Width = 150
        '
        'ColOrderAction
        '
        DataGridViewCellStyle9.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.ColOrderAction.DefaultCellStyle = DataGridViewCellStyle9
        Me.ColOrderAction.HeaderText = "Action"
        Me.ColOrderAction.MinimumWidth = 8
        Me.ColOrderAction.Name = "ColOrderAction"
        Me.ColOrderAction.Width = 60
        '
        'ColOrderType
        '
        DataGridViewCellStyle10.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.ColOrderType.DefaultCellStyle = DataGridViewCellStyle10
        Me.ColOrderType.HeaderText = "OrderType"
        Me.ColOrderType.MinimumWidth = 8
        Me.ColOrderType.Name = "ColOrderType"
        Me.ColOrderType.Width = 60
        '
        'ColOrderDuration
        '
        DataGridViewCellStyle11.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.ColOrderDuration.DefaultCellStyle = DataGridViewCellStyle11
        Me.ColOrderDuration.HeaderText = "GTC"
        Me.ColOrderDuration.MinimumWidth = 8
        Me.ColOrderDuration.Name = "ColOrderDuration"
        Me.ColOrderDuration.Width = 70
        '
        'ColOrderPrice
        '
        DataGridViewCellStyle12.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.ColOrderPrice.DefaultCellStyle = DataGridViewCellStyle12
        Me.ColOrderPrice.HeaderText = "Price"
        Me.ColOrderPrice.MinimumWidth = 8
        Me.ColOrderPrice.Name = "ColOrderPrice"
        Me.ColOrderPrice.Width = 50
        '
        'ColQtyOrder
        '
        Me.ColQtyOrder.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        DataGridViewCellStyle13.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.ColQtyOrder.DefaultCellStyle = DataGridViewCellStyle13
        Me.ColQtyOrder.HeaderText = "Qty"
        Me.ColQtyOrder.MinimumWidth = 8
        Me.ColQtyOrder.Name = "ColQtyOrder"
        Me.ColQtyOrder.Width = 51
        '
        'ColQtyFilled
        '
        Me.ColQtyFilled.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        DataGridViewCellStyle14.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.ColQtyFilled.DefaultCellStyle = DataGridViewCellStyle14
        Me.ColQtyFilled.HeaderText = "FilledQty"
        Me.ColQtyFilled.MinimumWidth = 8
        Me.ColQtyFilled.Name = "ColQtyFilled"
        Me.ColQtyFilled.Width = 79
        '
        'ColOrderExpireDate
        '
        DataGridViewCellStyle15.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.ColOrderExpireDate.DefaultCellStyle = DataGridViewCellStyle15
        Me.ColOrderExpireDate.HeaderText = "ExpireDate"
        Me.ColOrderExpireDate.MinimumWidth = 8
        Me.ColOrderExpireDate.Name = "ColOrderExpireDate"
        Me.ColOrderExpireDate.Width = 80
        '
        'ColSubmitted
        '
        Me.ColSubmitted.HeaderText = "Submitted"
        Me.ColSubmitted.MinimumWidth = 8
        Me.ColSubmitted.Name = "ColSubmitted"
        Me.ColSubmitted.Width = 150
        '
        'ColSubmitTime
        '
        DataGridViewCellStyle16.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.ColSubmitTime.DefaultCellStyle = DataGridViewCellStyle16
        Me.ColSubmitTime.HeaderText = "SubmitTime"
        Me.ColSubmitTime.MinimumWidth = 8
        Me.ColSubmitTime.Name = "ColSubmitTime"
        Me.ColSubmitTime.Width = 120
        '
        'ColOrderStatus
        '
        DataGridViewCellStyle17.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.ColOrderStatus.DefaultCellStyle = DataGridViewCellStyle17
        Me.ColOrderStatus.HeaderText = "Status"
        Me.ColOrderStatus.MinimumWidth = 8
        Me.ColOrderStatus.Name = "ColOrderStatus"
        Me.ColOrderStatus.Width = 70
        '
        'ColModify
        '
        DataGridViewCellStyle18.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.ColModify.DefaultCellStyle = DataGridViewCellStyle18
        Me.ColModify.HeaderText = "M"
        Me.ColModify.MinimumWidth = 8
        Me.ColModify.Name = "ColModify"
        Me.ColModify.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.ColModify.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        Me.ColModify.Visible = False
        Me.ColModify.Width = 25
        '
        'ColCancel
        '
        Me.ColCancel.HeaderText = "C"
        Me.ColCancel.MinimumWidth = 8
        Me.ColCancel.Name = "ColCancel"
        Me.ColCancel.Visible = False
        Me.ColCancel.Width = 25
        '
        'ColOpenCondition
        '
        Me.ColOpenCondition.HeaderText = "OpenCondition"
        Me.ColOpenCondition.MinimumWidth = 8
        Me.ColOpenCondition.Name = "ColOpenCondition"
        Me.ColOpenCondition.Width = 150
        '
        'ColScript_AutoOrder
        '
        Me.ColScript_AutoOrder.HeaderText = "Script"
        Me.ColScript_AutoOrder.MinimumWidth = 8
        Me.ColScript_AutoOrder.Name = "ColScript_AutoOrder"
        Me.ColScript_AutoOrder.Width = 50
        '
        'ColOrderReason
        '
        Me.ColOrderReason.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.ColOrderReason.HeaderText = "Reason"
        Me.ColOrderReason.MinimumWidth = 8
        Me.ColOrderReason.Name = "ColOrderReason"
        '
        'ColOrderID
        '
        Me.ColOrderID.HeaderText = "OrderID"
        Me.ColOrderID.MinimumWidth = 8
        Me.ColOrderID.Name = "ColOrderID"
        Me.ColOrderID.Visible = False
        Me.ColOrderID.Width = 80
        '
        'Ctrl_AutoTrade
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(242, Byte), Integer))
        Me.Controls.Add(Me.Btn_CloseAutoTrade)
        Me.Controls.Add(Me.Btn_AutoOrder_Add)
        Me.Controls.Add(Me.Dgv_AutoOrders)
        Me.Controls.Add(Me.TxtSymbol_AutoOrder)
        Me.Controls.Add(Me.CmbAccount_AutoOrder)
        Me.Controls.Add(Me.Label20)
        Me.Controls.Add(Me.CmbScriptType_AutoTrade)
        Me.Controls.Add(Me.Label19)
        Me.Controls.Add(Me.TxtOrderReason_Auto)
        Me.Controls.Add(Me.CmbOrderType_AutoOrder)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.TxtShares_AutoOrder)
        Me.Controls.Add(Me.Btn_AutoTrade_Remove)
        Me.Controls.Add(Me.CmbGoodTill_AutoOrder)
        Me.Controls.Add(Me.ChkCrossTrade_NewOrder)
        Me.Controls.Add(Me.TxtOrderPrice_AutoOrder)
        Me.Controls.Add(Me.BtnSaveAutoOrders)
        Me.Controls.Add(Me.Label18)
        Me.Controls.Add(Me.RtxtAutoOrderOpenCondition)
        Me.Controls.Add(Me.Label17)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.LblSubmitTime)
        Me.Controls.Add(Me.CmbExChange_AutoOrder)
        Me.Controls.Add(Me.Label16)
        Me.Controls.Add(Me.CmbAction_AutoOrder)
        Me.Controls.Add(Me.Label10)
        Me.Name = "Ctrl_AutoTrade"
        Me.Size = New System.Drawing.Size(1071, 869)
        CType(Me.Dgv_AutoOrders, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Btn_AutoOrder_Add As Button
    Friend WithEvents Btn_CloseAutoTrade As Button
    Friend WithEvents TxtSymbol_AutoOrder As TextBox
    Friend WithEvents CmbAccount_AutoOrder As ComboBox
    Friend WithEvents CmbScriptType_AutoTrade As ComboBox
    Friend WithEvents TxtOrderReason_Auto As TextBox
    Friend WithEvents Label8 As Label
    Friend WithEvents Btn_AutoTrade_Remove As Button
    Friend WithEvents ChkCrossTrade_NewOrder As CheckBox
    Friend WithEvents BtnSaveAutoOrders As Button
    Friend WithEvents RtxtAutoOrderOpenCondition As RichTextBox
    Friend WithEvents Label1 As Label
    Friend WithEvents CmbExChange_AutoOrder As ComboBox
    Friend WithEvents CmbAction_AutoOrder As ComboBox
    Friend WithEvents Label10 As Label
    Friend WithEvents Label16 As Label
    Friend WithEvents LblSubmitTime As Label
    Friend WithEvents Label17 As Label
    Friend WithEvents Label18 As Label
    Friend WithEvents TxtOrderPrice_AutoOrder As TextBox
    Friend WithEvents CmbGoodTill_AutoOrder As ComboBox
    Friend WithEvents TxtShares_AutoOrder As TextBox
    Friend WithEvents CmbOrderType_AutoOrder As ComboBox
    Friend WithEvents Label19 As Label
    Friend WithEvents Label20 As Label
    Friend WithEvents Dgv_AutoOrders As DataGridView
    Friend WithEvents ColOrderAtomId As DataGridViewTextBoxColumn
    Friend WithEvents ColOrderAccountName As DataGridViewTextBoxColumn
    Friend WithEvents ColOrderSymbol As DataGridViewTextBoxColumn
    Friend WithEvents ColOrderExChange As DataGridViewTextBoxColumn
    Friend WithEvents ColOrderNews As DataGridViewTextBoxColumn
    Friend WithEvents ColOrderNewsAge As DataGridViewTextBoxColumn
    Friend WithEvents ColHoldings_AutoTrade As DataGridViewTextBoxColumn
    Friend WithEvents ColOrders_AutoTrade As DataGridViewTextBoxColumn
    Friend WithEvents ColBidAsk As DataGridViewTextBoxColumn
    Friend WithEvents ColOrderAction As DataGridViewTextBoxColumn
    Friend WithEvents ColOrderType As DataGridViewTextBoxColumn
    Friend WithEvents ColOrderDuration As DataGridViewTextBoxColumn
    Friend WithEvents ColOrderPrice As DataGridViewTextBoxColumn
    Friend WithEvents ColQtyOrder As DataGridViewTextBoxColumn
    Friend WithEvents ColQtyFilled As DataGridViewTextBoxColumn
    Friend WithEvents ColOrderExpireDate As DataGridViewTextBoxColumn
    Friend WithEvents ColSubmitted As DataGridViewTextBoxColumn
    Friend WithEvents ColSubmitTime As DataGridViewTextBoxColumn
    Friend WithEvents ColOrderStatus As DataGridViewTextBoxColumn
    Friend WithEvents ColModify As DataGridViewButtonColumn
    Friend WithEvents ColCancel As DataGridViewButtonColumn
    Friend WithEvents ColOpenCondition As DataGridViewTextBoxColumn
    Friend WithEvents ColScript_AutoOrder As DataGridViewTextBoxColumn
    Friend WithEvents ColOrderReason As DataGridViewTextBoxColumn
    Friend WithEvents ColOrderID As DataGridViewTextBoxColumn
End Class
