Partial Class Ctrl_DetailWindow
    Inherits System.Windows.Forms.UserControl

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponentPart3()
        Dim DataGridViewCellStyle18 As DataGridViewCellStyle = New DataGridViewCellStyle()
        Dim DataGridViewCellStyle19 As DataGridViewCellStyle = New DataGridViewCellStyle()
        Dim DataGridViewCellStyle20 As DataGridViewCellStyle = New DataGridViewCellStyle()
        Dim DataGridViewCellStyle21 As DataGridViewCellStyle = New DataGridViewCellStyle()
        Dim DataGridViewCellStyle22 As DataGridViewCellStyle = New DataGridViewCellStyle()
        Dim DataGridViewCellStyle23 As DataGridViewCellStyle = New DataGridViewCellStyle()
        Dim DataGridViewCellStyle24 As DataGridViewCellStyle = New DataGridViewCellStyle()
        Dim DataGridViewCellStyle25 As DataGridViewCellStyle = New DataGridViewCellStyle()
        Dim DataGridViewCellStyle26 As DataGridViewCellStyle = New DataGridViewCellStyle()
        Dim DataGridViewCellStyle27 As DataGridViewCellStyle = New DataGridViewCellStyle()
        Dim DataGridViewCellStyle28 As DataGridViewCellStyle = New DataGridViewCellStyle()
        Dim DataGridViewCellStyle29 As DataGridViewCellStyle = New DataGridViewCellStyle()
        Dim DataGridViewCellStyle30 As DataGridViewCellStyle = New DataGridViewCellStyle()
        Dim DataGridViewCellStyle31 As DataGridViewCellStyle = New DataGridViewCellStyle()
        Dim DataGridViewCellStyle32 As DataGridViewCellStyle = New DataGridViewCellStyle()
        Dim DataGridViewCellStyle33 As DataGridViewCellStyle = New DataGridViewCellStyle()
        Dim DataGridViewCellStyle34 As DataGridViewCellStyle = New DataGridViewCellStyle()
        Dim DataGridViewCellStyle35 As DataGridViewCellStyle = New DataGridViewCellStyle()
        Dim DataGridViewCellStyle36 As DataGridViewCellStyle = New DataGridViewCellStyle()
        Dim DataGridViewCellStyle1 As DataGridViewCellStyle = New DataGridViewCellStyle()
        Dim DataGridViewCellStyle37 As DataGridViewCellStyle = New DataGridViewCellStyle()
        Dim DataGridViewCellStyle38 As DataGridViewCellStyle = New DataGridViewCellStyle()
        Dim DataGridViewCellStyle39 As DataGridViewCellStyle = New DataGridViewCellStyle()
        Dim DataGridViewCellStyle40 As DataGridViewCellStyle = New DataGridViewCellStyle()
        Dim DataGridViewCellStyle41 As DataGridViewCellStyle = New DataGridViewCellStyle()
        Dim DataGridViewCellStyle42 As DataGridViewCellStyle = New DataGridViewCellStyle()
        Dim DataGridViewCellStyle43 As DataGridViewCellStyle = New DataGridViewCellStyle()
        Dim DataGridViewCellStyle44 As DataGridViewCellStyle = New DataGridViewCellStyle()
        Dim DataGridViewCellStyle45 As DataGridViewCellStyle = New DataGridViewCellStyle()
        Dim DataGridViewCellStyle46 As DataGridViewCellStyle = New DataGridViewCellStyle()
        Dim DataGridViewCellStyle47 As DataGridViewCellStyle = New DataGridViewCellStyle()
        Dim DataGridViewCellStyle48 As DataGridViewCellStyle = New DataGridViewCellStyle()
        Dim DataGridViewCellStyle49 As DataGridViewCellStyle = New DataGridViewCellStyle()
        Dim DataGridViewCellStyle50 As DataGridViewCellStyle = New DataGridViewCellStyle()
        Dim DataGridViewCellStyle51 As DataGridViewCellStyle = New DataGridViewCellStyle()
        Dim DataGridViewCellStyle52 As DataGridViewCellStyle = New DataGridViewCellStyle()
        Dim DataGridViewCellStyle53 As DataGridViewCellStyle = New DataGridViewCellStyle()
        Dim DataGridViewCellStyle54 As DataGridViewCellStyle = New DataGridViewCellStyle()
        Dim DataGridViewCellStyle55 As DataGridViewCellStyle = New DataGridViewCellStyle()
        Dim DataGridViewCellStyle56 As DataGridViewCellStyle = New DataGridViewCellStyle()
        Dim DataGridViewCellStyle57 As DataGridViewCellStyle = New DataGridViewCellStyle()
        Dim DataGridViewCellStyle58 As DataGridViewCellStyle = New DataGridViewCellStyle()
        Dim DataGridViewCellStyle59 As DataGridViewCellStyle = New DataGridViewCellStyle()
        Dim DataGridViewCellStyle60 As DataGridViewCellStyle = New DataGridViewCellStyle()
        Dim DataGridViewCellStyle61 As DataGridViewCellStyle = New DataGridViewCellStyle()
        Dim DataGridViewCellStyle62 As DataGridViewCellStyle = New DataGridViewCellStyle()
        Dim DataGridViewCellStyle63 As DataGridViewCellStyle = New DataGridViewCellStyle()
        Dim DataGridViewCellStyle64 As DataGridViewCellStyle = New DataGridViewCellStyle()
        Dim DataGridViewCellStyle65 As DataGridViewCellStyle = New DataGridViewCellStyle()
        Dim DataGridViewCellStyle66 As DataGridViewCellStyle = New DataGridViewCellStyle()
        Dim DataGridViewCellStyle67 As DataGridViewCellStyle = New DataGridViewCellStyle()
        Dim DataGridViewCellStyle68 As DataGridViewCellStyle = New DataGridViewCellStyle()
        Dim DataGridViewCellStyle69 As DataGridViewCellStyle = New DataGridViewCellStyle()
        Dim DataGridViewCellStyle70 As DataGridViewCellStyle = New DataGridViewCellStyle()
        Dim DataGridViewCellStyle71 As DataGridViewCellStyle = New DataGridViewCellStyle()
        Dim DataGridViewCellStyle72 As DataGridViewCellStyle = New DataGridViewCellStyle()
        Dim DataGridViewCellStyle73 As DataGridViewCellStyle = New DataGridViewCellStyle()
        DataGridViewCellStyle18.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.ColSymbol.DefaultCellStyle = DataGridViewCellStyle18
        Me.ColSymbol.HeaderText = "Symbol"
        Me.ColSymbol.MinimumWidth = 8
        Me.ColSymbol.Name = "ColSymbol"
        Me.ColSymbol.Visible = False
        Me.ColSymbol.Width = 61
        DataGridViewCellStyle19.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.ColDescription.DefaultCellStyle = DataGridViewCellStyle19
        Me.ColDescription.HeaderText = "Description"
        Me.ColDescription.MinimumWidth = 8
        Me.ColDescription.Name = "ColDescription"
        Me.ColDescription.Visible = False
        Me.ColDescription.Width = 77
        Me.ColNews.HeaderText = "News"
        Me.ColNews.MinimumWidth = 8
        Me.ColNews.Name = "ColNews"
        Me.ColNews.Visible = False
        Me.ColNews.Width = 55
        Me.ColNewsAge.HeaderText = "NewsAge"
        Me.ColNewsAge.MinimumWidth = 8
        Me.ColNewsAge.Name = "ColNewsAge"
        Me.ColNewsAge.Visible = False
        Me.ColNewsAge.Width = 72
        DataGridViewCellStyle20.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.ColExChange.DefaultCellStyle = DataGridViewCellStyle20
        Me.ColExChange.HeaderText = "Exchange"
        Me.ColExChange.MinimumWidth = 8
        Me.ColExChange.Name = "ColExChange"
        Me.ColExChange.Visible = False
        Me.ColExChange.Width = 71
        Me.ColSubExChangeH.HeaderText = "SubEx"
        Me.ColSubExChangeH.MinimumWidth = 8
        Me.ColSubExChangeH.Name = "ColSubExChangeH"
        Me.ColSubExChangeH.Visible = False
        Me.ColSubExChangeH.Width = 57
        DataGridViewCellStyle21.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.ColStatus.DefaultCellStyle = DataGridViewCellStyle21
        Me.ColStatus.HeaderText = "Status"
        Me.ColStatus.MinimumWidth = 8
        Me.ColStatus.Name = "ColStatus"
        Me.ColStatus.Visible = False
        Me.ColStatus.Width = 57
        DataGridViewCellStyle22.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.ColQty.DefaultCellStyle = DataGridViewCellStyle22
        Me.ColQty.HeaderText = "Quantity"
        Me.ColQty.MinimumWidth = 8
        Me.ColQty.Name = "ColQty"
        Me.ColQty.Width = 65
        Me.ColSettled.HeaderText = "Settled"
        Me.ColSettled.MinimumWidth = 8
        Me.ColSettled.Name = "ColSettled"
        Me.ColSettled.Visible = False
        Me.ColSettled.Width = 59
        DataGridViewCellStyle23.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.ColPrice.DefaultCellStyle = DataGridViewCellStyle23
        Me.ColPrice.HeaderText = "Price"
        Me.ColPrice.MinimumWidth = 8
        Me.ColPrice.Name = "ColPrice"
        Me.ColPrice.Width = 51
        DataGridViewCellStyle24.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.ColAvgCost.DefaultCellStyle = DataGridViewCellStyle24
        Me.ColAvgCost.HeaderText = "AvgCost"
        Me.ColAvgCost.MinimumWidth = 8
        Me.ColAvgCost.Name = "ColAvgCost"
        Me.ColAvgCost.Width = 68
        DataGridViewCellStyle25.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.ColMKTValue.DefaultCellStyle = DataGridViewCellStyle25
        Me.ColMKTValue.HeaderText = "MktValue"
        Me.ColMKTValue.MinimumWidth = 8
        Me.ColMKTValue.Name = "ColMKTValue"
        Me.ColMKTValue.Width = 71
        DataGridViewCellStyle26.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.ColBookValue.DefaultCellStyle = DataGridViewCellStyle26
        Me.ColBookValue.HeaderText = "BookValue"
        Me.ColBookValue.MinimumWidth = 8
        Me.ColBookValue.Name = "ColBookValue"
        Me.ColBookValue.Width = 75
        DataGridViewCellStyle27.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.ColPLPerShare.DefaultCellStyle = DataGridViewCellStyle27
        Me.ColPLPerShare.HeaderText = "PL/Share"
        Me.ColPLPerShare.MinimumWidth = 8
        Me.ColPLPerShare.Name = "ColPLPerShare"
        Me.ColPLPerShare.Width = 68
        DataGridViewCellStyle28.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.ColPL.DefaultCellStyle = DataGridViewCellStyle28
        Me.ColPL.HeaderText = "PL"
        Me.ColPL.MinimumWidth = 8
        Me.ColPL.Name = "ColPL"
        Me.ColPL.Width = 41
        Me.ColPLPerDay.HeaderText = "PL/Day"
        Me.ColPLPerDay.MinimumWidth = 8
        Me.ColPLPerDay.Name = "ColPLPerDay"
        Me.ColPLPerDay.Width = 61
        DataGridViewCellStyle29.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.ColPctgOfPF.DefaultCellStyle = DataGridViewCellStyle29
        Me.ColPctgOfPF.HeaderText = "Pctg"
        Me.ColPctgOfPF.MinimumWidth = 8
        Me.ColPctgOfPF.Name = "ColPctgOfPF"
        Me.ColPctgOfPF.Width = 49
        DataGridViewCellStyle30.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.ColOpenTime.DefaultCellStyle = DataGridViewCellStyle30
        Me.ColOpenTime.HeaderText = "OpenTime"
        Me.ColOpenTime.MinimumWidth = 8
        Me.ColOpenTime.Name = "ColOpenTime"
        Me.ColOpenTime.Width = 72
        Me.ColReason.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.ColReason.HeaderText = "Reason"
        Me.ColReason.MinimumWidth = 8
        Me.ColReason.Name = "ColReason"
        Me.ColNeedDelete.HeaderText = "NeedDelete"
        Me.ColNeedDelete.MinimumWidth = 8
        Me.ColNeedDelete.Name = "ColNeedDelete"
        Me.ColNeedDelete.Visible = False
        Me.ColNeedDelete.Width = 79
        '
        'TabOrders
        '
        Me.TabOrders.Controls.Add(Me.TabPageOrdersAll)
        Me.TabOrders.Controls.Add(Me.TabPageOrdersActive)
        Me.TabOrders.Controls.Add(Me.TabPageOrdersCancelled)
        Me.TabOrders.Controls.Add(Me.TabPageOrdersFilled)
        Me.TabOrders.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TabOrders.Location = New System.Drawing.Point(0, 0)
        Me.TabOrders.Name = "TabOrders"
        Me.TabOrders.SelectedIndex = 0
        Me.TabOrders.Size = New System.Drawing.Size(313, 379)
        Me.TabOrders.TabIndex = 7
        '
        'TabPageOrdersAll
        '
        Me.TabPageOrdersAll.Controls.Add(Me.LblOrder)
        Me.TabPageOrdersAll.Controls.Add(Me.DgvOrdersAll)
        Me.TabPageOrdersAll.Location = New System.Drawing.Point(4, 24)
        Me.TabPageOrdersAll.Name = "TabPageOrdersAll"
        Me.TabPageOrdersAll.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPageOrdersAll.Size = New System.Drawing.Size(305, 351)
        Me.TabPageOrdersAll.TabIndex = 0
        Me.TabPageOrdersAll.Text = "     All"
        Me.TabPageOrdersAll.UseVisualStyleBackColor = True
        '
        'LblOrder
        '
        Me.LblOrder.AutoSize = True
        Me.LblOrder.BackColor = System.Drawing.Color.Transparent
        Me.LblOrder.ForeColor = System.Drawing.Color.Red
        Me.LblOrder.Location = New System.Drawing.Point(3, 3)
        Me.LblOrder.Name = "LblOrder"
        Me.LblOrder.Size = New System.Drawing.Size(24, 15)
        Me.LblOrder.TabIndex = 8
        Me.LblOrder.Text = "(O)"
        '
        'DgvOrdersAll
        '
        Me.DgvOrdersAll.AllowUserToAddRows = False
        Me.DgvOrdersAll.AllowUserToDeleteRows = False
        Me.DgvOrdersAll.AllowUserToResizeRows = False
        Me.DgvOrdersAll.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.DisplayedCells
        Me.DgvOrdersAll.AutoSizeRowsMode = System.Windows.Forms.DataGridViewAutoSizeRowsMode.DisplayedCells
        Me.DgvOrdersAll.BackgroundColor = System.Drawing.SystemColors.ButtonFace
        DataGridViewCellStyle31.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle31.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle31.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!)
        DataGridViewCellStyle31.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle31.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle31.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle31.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DgvOrdersAll.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle31
        Me.DgvOrdersAll.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DgvOrdersAll.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.ColOrderAccountName, Me.ColOrderSymbol, Me.ColOrderNews, Me.ColOrderNewsAge, Me.ColOrderExChange, Me.ColOrderSubExChange, Me.ColBidAsk, Me.ColOrderAction, Me.ColModify, Me.ColCancel, Me.ColOrderPrice, Me.ColQtyOrder, Me.ColOrderStatus, Me.ColOrderFilledInfo, Me.ColOrderQtyFilled, Me.ColOrderType, Me.ColOrderDuration, Me.ColSubmitTime, Me.ColOrderExpireDate, Me.ColOrderReason, Me.ColOrderID, Me.ColOrderNeedDelete})
        Me.DgvOrdersAll.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DgvOrdersAll.EditMode = System.Windows.Forms.DataGridViewEditMode.EditProgrammatically
        Me.DgvOrdersAll.GridColor = System.Drawing.Color.FromArgb(CType(CType(49, Byte), Integer), CType(CType(49, Byte), Integer), CType(CType(49, Byte), Integer))
        Me.DgvOrdersAll.Location = New System.Drawing.Point(3, 3)
        Me.DgvOrdersAll.Name = "DgvOrdersAll"
        Me.DgvOrdersAll.RowHeadersVisible = False
        Me.DgvOrdersAll.RowHeadersWidth = 62
        DataGridViewCellStyle32.BackColor = System.Drawing.Color.Black
        DataGridViewCellStyle32.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle32.ForeColor = System.Drawing.Color.White
        DataGridViewCellStyle32.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.DgvOrdersAll.RowsDefaultCellStyle = DataGridViewCellStyle32
        Me.DgvOrdersAll.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.DgvOrdersAll.Size = New System.Drawing.Size(299, 345)
        Me.DgvOrdersAll.TabIndex = 6
        '
        'ColOrderAccountName
        '
        Me.ColOrderAccountName.HeaderText = "     AccountName"
        Me.ColOrderAccountName.MinimumWidth = 8
        Me.ColOrderAccountName.Name = "ColOrderAccountName"
        Me.ColOrderAccountName.Width = 92
        '
        'ColOrderSymbol
        '
        DataGridViewCellStyle33.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.ColOrderSymbol.DefaultCellStyle = DataGridViewCellStyle33
        Me.ColOrderSymbol.HeaderText = "Symbol"
        Me.ColOrderSymbol.MinimumWidth = 8
        Me.ColOrderSymbol.Name = "ColOrderSymbol"
        Me.ColOrderSymbol.Visible = False
        Me.ColOrderSymbol.Width = 61
        '
        'ColOrderNews
        '
        Me.ColOrderNews.HeaderText = "News"
        Me.ColOrderNews.MinimumWidth = 8
        Me.ColOrderNews.Name = "ColOrderNews"
        Me.ColOrderNews.Visible = False
        Me.ColOrderNews.Width = 55
        '
        'ColOrderNewsAge
        '
        Me.ColOrderNewsAge.HeaderText = "NewsAge"
        Me.ColOrderNewsAge.MinimumWidth = 8
        Me.ColOrderNewsAge.Name = "ColOrderNewsAge"
        Me.ColOrderNewsAge.Visible = False
        Me.ColOrderNewsAge.Width = 72
        '
        'ColOrderExChange
        '
        DataGridViewCellStyle34.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.ColOrderExChange.DefaultCellStyle = DataGridViewCellStyle34
        Me.ColOrderExChange.HeaderText = "Exchange"
        Me.ColOrderExChange.MinimumWidth = 8
        Me.ColOrderExChange.Name = "ColOrderExChange"
        Me.ColOrderExChange.Visible = False
        Me.ColOrderExChange.Width = 71
        '
        'ColOrderSubExChange
        '
        Me.ColOrderSubExChange.HeaderText = "SubEx"
        Me.ColOrderSubExChange.MinimumWidth = 8
        Me.ColOrderSubExChange.Name = "ColOrderSubExChange"
        Me.ColOrderSubExChange.Visible = False
        Me.ColOrderSubExChange.Width = 57
        '
        'ColBidAsk
        '
        DataGridViewCellStyle35.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.ColBidAsk.DefaultCellStyle = DataGridViewCellStyle35
        Me.ColBidAsk.HeaderText = "Bid/Ask"
        Me.ColBidAsk.MinimumWidth = 8
        Me.ColBidAsk.Name = "ColBidAsk"
        Me.ColBidAsk.Visible = False
        Me.ColBidAsk.Width = 63
        '
        'ColOrderAction
        '
        DataGridViewCellStyle36.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.ColOrderAction.DefaultCellStyle = DataGridViewCellStyle36
        Me.ColOrderAction.HeaderText = "Act"
        Me.ColOrderAction.MinimumWidth = 8
        Me.ColOrderAction.Name = "ColOrderAction"
        Me.ColOrderAction.Width = 45
        '
        'ColModify
        '
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.ColModify.DefaultCellStyle = DataGridViewCellStyle1
        Me.ColModify.HeaderText = "M"
        Me.ColModify.MinimumWidth = 8
        Me.ColModify.Name = "ColModify"
        Me.ColModify.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.ColModify.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        Me.ColModify.ToolTipText = "Modify"
        Me.ColModify.Visible = False
        Me.ColModify.Width = 39
        '
        'ColCancel
        '
        Me.ColCancel.HeaderText = "C"
        Me.ColCancel.MinimumWidth = 8
        Me.ColCancel.Name = "ColCancel"
        Me.ColCancel.ToolTipText = "Cancel"
        Me.ColCancel.Width = 18
        '
        'ColOrderPrice
        '
        DataGridViewCellStyle37.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.ColOrderPrice.DefaultCellStyle = DataGridViewCellStyle37
        Me.ColOrderPrice.HeaderText = "Price"
        Me.ColOrderPrice.MinimumWidth = 8
        Me.ColOrderPrice.Name = "ColOrderPrice"
        Me.ColOrderPrice.Width = 51
        '
        'ColQtyOrder
        '
        Me.ColQtyOrder.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        DataGridViewCellStyle38.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.ColQtyOrder.DefaultCellStyle = DataGridViewCellStyle38
        Me.ColQtyOrder.HeaderText = "Qty"
        Me.ColQtyOrder.MinimumWidth = 8
        Me.ColQtyOrder.Name = "ColQtyOrder"
        Me.ColQtyOrder.Width = 45
        '
        'ColOrderStatus
        '
        DataGridViewCellStyle39.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.ColOrderStatus.DefaultCellStyle = DataGridViewCellStyle39
        Me.ColOrderStatus.HeaderText = "Status"
        Me.ColOrderStatus.MinimumWidth = 8
        Me.ColOrderStatus.Name = "ColOrderStatus"
        Me.ColOrderStatus.Width = 57
        '
        'ColOrderFilledInfo
        '
        DataGridViewCellStyle40.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.ColOrderFilledInfo.DefaultCellStyle = DataGridViewCellStyle40
        Me.ColOrderFilledInfo.HeaderText = "FilledInfo"
        Me.ColOrderFilledInfo.MinimumWidth = 8
        Me.ColOrderFilledInfo.Name = "ColOrderFilledInfo"
        Me.ColOrderFilledInfo.Width = 68
        '
        'ColOrderQtyFilled
        '
        Me.ColOrderQtyFilled.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        DataGridViewCellStyle41.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.ColOrderQtyFilled.DefaultCellStyle = DataGridViewCellStyle41
        Me.ColOrderQtyFilled.HeaderText = "FilledQty"
        Me.ColOrderQtyFilled.MinimumWidth = 8
        Me.ColOrderQtyFilled.Name = "ColOrderQtyFilled"
        Me.ColOrderQtyFilled.Visible = False
        '
        'ColOrderType
        '
        DataGridViewCellStyle42.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.ColOrderType.DefaultCellStyle = DataGridViewCellStyle42
        Me.ColOrderType.HeaderText = "Type"
        Me.ColOrderType.MinimumWidth = 8
        Me.ColOrderType.Name = "ColOrderType"
        Me.ColOrderType.Width = 50
        '
        'ColOrderDuration
        '
        DataGridViewCellStyle43.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.ColOrderDuration.DefaultCellStyle = DataGridViewCellStyle43
        Me.ColOrderDuration.HeaderText = "GTC"
        Me.ColOrderDuration.MinimumWidth = 8
        Me.ColOrderDuration.Name = "ColOrderDuration"
        Me.ColOrderDuration.Width = 49
        '
        'ColSubmitTime
        '
        DataGridViewCellStyle44.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.ColSubmitTime.DefaultCellStyle = DataGridViewCellStyle44
        Me.ColSubmitTime.HeaderText = "SubmitTime"
        Me.ColSubmitTime.MinimumWidth = 8
        Me.ColSubmitTime.Name = "ColSubmitTime"
        Me.ColSubmitTime.Width = 79
        '
        'ColOrderExpireDate
        '
        DataGridViewCellStyle45.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.ColOrderExpireDate.DefaultCellStyle = DataGridViewCellStyle45
        Me.ColOrderExpireDate.HeaderText = "ExpireDate"
        Me.ColOrderExpireDate.MinimumWidth = 8
        Me.ColOrderExpireDate.Name = "ColOrderExpireDate"
        Me.ColOrderExpireDate.Width = 76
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
        Me.ColOrderID.Width = 63
        '
        'ColOrderNeedDelete
        '
        Me.ColOrderNeedDelete.HeaderText = "NeedDelete"
        Me.ColOrderNeedDelete.MinimumWidth = 8
        Me.ColOrderNeedDelete.Name = "ColOrderNeedDelete"
        Me.ColOrderNeedDelete.Visible = False
        Me.ColOrderNeedDelete.Width = 79
        '
        'TabPageOrdersActive
        '
        Me.TabPageOrdersActive.Controls.Add(Me.DgvOrdersOpen)
        Me.TabPageOrdersActive.Location = New System.Drawing.Point(4, 24)
        Me.TabPageOrdersActive.Name = "TabPageOrdersActive"
        Me.TabPageOrdersActive.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPageOrdersActive.Size = New System.Drawing.Size(307, 351)
        Me.TabPageOrdersActive.TabIndex = 1
        Me.TabPageOrdersActive.Text = "Open"
        Me.TabPageOrdersActive.UseVisualStyleBackColor = True
        '
        'DgvOrdersOpen
        '
        Me.DgvOrdersOpen.AllowUserToAddRows = False
        Me.DgvOrdersOpen.AllowUserToDeleteRows = False
        Me.DgvOrdersOpen.AllowUserToResizeRows = False
        Me.DgvOrdersOpen.BackgroundColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.DgvOrdersOpen.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DgvOrdersOpen.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewTextBoxColumn14, Me.DataGridViewTextBoxColumn15, Me.DataGridViewTextBoxColumn16, Me.DataGridViewTextBoxColumn17, Me.DataGridViewTextBoxColumn18, Me.DataGridViewTextBoxColumn19, Me.DataGridViewTextBoxColumn20, Me.DataGridViewTextBoxColumn21, Me.DataGridViewTextBoxColumn22, Me.DataGridViewTextBoxColumn23, Me.DataGridViewTextBoxColumn24, Me.DataGridViewTextBoxColumn25, Me.DataGridViewTextBoxColumn26, Me.DataGridViewTextBoxColumn27, Me.DataGridViewButtonColumn1, Me.DataGridViewButtonColumn2, Me.DataGridViewTextBoxColumn28, Me.DataGridViewTextBoxColumn29, Me.DataGridViewTextBoxColumn30, Me.DataGridViewTextBoxColumn31})
        Me.DgvOrdersOpen.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DgvOrdersOpen.GridColor = System.Drawing.Color.FromArgb(CType(CType(49, Byte), Integer), CType(CType(49, Byte), Integer), CType(CType(49, Byte), Integer))
        Me.DgvOrdersOpen.Location = New System.Drawing.Point(3, 3)
        Me.DgvOrdersOpen.Name = "DgvOrdersOpen"
        Me.DgvOrdersOpen.RowHeadersVisible = False
        Me.DgvOrdersOpen.RowHeadersWidth = 62
        DataGridViewCellStyle46.BackColor = System.Drawing.Color.Black
        DataGridViewCellStyle46.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        DataGridViewCellStyle46.ForeColor = System.Drawing.Color.White
        DataGridViewCellStyle46.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.DgvOrdersOpen.RowsDefaultCellStyle = DataGridViewCellStyle46
        Me.DgvOrdersOpen.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.DgvOrdersOpen.Size = New System.Drawing.Size(301, 345)
        Me.DgvOrdersOpen.TabIndex = 7
        '
        'DataGridViewTextBoxColumn14
        '
        Me.DataGridViewTextBoxColumn14.HeaderText = "AccountName"
        Me.DataGridViewTextBoxColumn14.MinimumWidth = 8
        Me.DataGridViewTextBoxColumn14.Name = "DataGridViewTextBoxColumn14"
        Me.DataGridViewTextBoxColumn14.Width = 150
        '
        'DataGridViewTextBoxColumn15
        '
        DataGridViewCellStyle47.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.DataGridViewTextBoxColumn15.DefaultCellStyle = DataGridViewCellStyle47
        Me.DataGridViewTextBoxColumn15.HeaderText = "Symbol"
        Me.DataGridViewTextBoxColumn15.MinimumWidth = 8
        Me.DataGridViewTextBoxColumn15.Name = "DataGridViewTextBoxColumn15"
        Me.DataGridViewTextBoxColumn15.Visible = False
        Me.DataGridViewTextBoxColumn15.Width = 65
        '
        'DataGridViewTextBoxColumn16
        '
        Me.DataGridViewTextBoxColumn16.HeaderText = "News"
        Me.DataGridViewTextBoxColumn16.MinimumWidth = 8
        Me.DataGridViewTextBoxColumn16.Name = "DataGridViewTextBoxColumn16"
        Me.DataGridViewTextBoxColumn16.Width = 40
        '
        'DataGridViewTextBoxColumn17
        '
        Me.DataGridViewTextBoxColumn17.HeaderText = "NewsAge"
        Me.DataGridViewTextBoxColumn17.MinimumWidth = 8
        Me.DataGridViewTextBoxColumn17.Name = "DataGridViewTextBoxColumn17"
        Me.DataGridViewTextBoxColumn17.Visible = False
        Me.DataGridViewTextBoxColumn17.Width = 150
        '
        'DataGridViewTextBoxColumn18
        '
        DataGridViewCellStyle48.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.DataGridViewTextBoxColumn18.DefaultCellStyle = DataGridViewCellStyle48
        Me.DataGridViewTextBoxColumn18.HeaderText = "Exchange"
        Me.DataGridViewTextBoxColumn18.MinimumWidth = 8
        Me.DataGridViewTextBoxColumn18.Name = "DataGridViewTextBoxColumn18"
        Me.DataGridViewTextBoxColumn18.Width = 30
        '
        'DataGridViewTextBoxColumn19
        '
        DataGridViewCellStyle49.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.DataGridViewTextBoxColumn19.DefaultCellStyle = DataGridViewCellStyle49
        Me.DataGridViewTextBoxColumn19.HeaderText = "Bid/Ask"
        Me.DataGridViewTextBoxColumn19.MinimumWidth = 8
        Me.DataGridViewTextBoxColumn19.Name = "DataGridViewTextBoxColumn19"
        Me.DataGridViewTextBoxColumn19.Width = 60
        '
        'DataGridViewTextBoxColumn20
        '
        DataGridViewCellStyle50.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.DataGridViewTextBoxColumn20.DefaultCellStyle = DataGridViewCellStyle50
        Me.DataGridViewTextBoxColumn20.HeaderText = "Action"
        Me.DataGridViewTextBoxColumn20.MinimumWidth = 8
        Me.DataGridViewTextBoxColumn20.Name = "DataGridViewTextBoxColumn20"
        Me.DataGridViewTextBoxColumn20.Width = 60
        '
        'DataGridViewTextBoxColumn21
        '
        DataGridViewCellStyle51.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.DataGridViewTextBoxColumn21.DefaultCellStyle = DataGridViewCellStyle51
        Me.DataGridViewTextBoxColumn21.HeaderText = "OrderType"
        Me.DataGridViewTextBoxColumn21.MinimumWidth = 8
        Me.DataGridViewTextBoxColumn21.Name = "DataGridViewTextBoxColumn21"
        Me.DataGridViewTextBoxColumn21.Width = 60
        '
        'DataGridViewTextBoxColumn22
        '
        DataGridViewCellStyle52.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.DataGridViewTextBoxColumn22.DefaultCellStyle = DataGridViewCellStyle52
        Me.DataGridViewTextBoxColumn22.HeaderText = "GTC"
        Me.DataGridViewTextBoxColumn22.MinimumWidth = 8
        Me.DataGridViewTextBoxColumn22.Name = "DataGridViewTextBoxColumn22"
        Me.DataGridViewTextBoxColumn22.Width = 70
        '
        'DataGridViewTextBoxColumn23
        '
        DataGridViewCellStyle53.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.DataGridViewTextBoxColumn23.DefaultCellStyle = DataGridViewCellStyle53
        Me.DataGridViewTextBoxColumn23.HeaderText = "Price"
        Me.DataGridViewTextBoxColumn23.MinimumWidth = 8
        Me.DataGridViewTextBoxColumn23.Name = "DataGridViewTextBoxColumn23"
        Me.DataGridViewTextBoxColumn23.Width = 50
        '
        'DataGridViewTextBoxColumn24
        '
        Me.DataGridViewTextBoxColumn24.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        DataGridViewCellStyle54.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.DataGridViewTextBoxColumn24.DefaultCellStyle = DataGridViewCellStyle54
        Me.DataGridViewTextBoxColumn24.HeaderText = "Qty"
        Me.DataGridViewTextBoxColumn24.MinimumWidth = 8
        Me.DataGridViewTextBoxColumn24.Name = "DataGridViewTextBoxColumn24"
        Me.DataGridViewTextBoxColumn24.Width = 51
        '
        'DataGridViewTextBoxColumn25
        '
        DataGridViewCellStyle55.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.DataGridViewTextBoxColumn25.DefaultCellStyle = DataGridViewCellStyle55
        Me.DataGridViewTextBoxColumn25.HeaderText = "Filled"
        Me.DataGridViewTextBoxColumn25.MinimumWidth = 8
        Me.DataGridViewTextBoxColumn25.Name = "DataGridViewTextBoxColumn25"
        Me.DataGridViewTextBoxColumn25.Width = 150
        '
        'DataGridViewTextBoxColumn26
        '
        Me.DataGridViewTextBoxColumn26.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        DataGridViewCellStyle56.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.DataGridViewTextBoxColumn26.DefaultCellStyle = DataGridViewCellStyle56
        Me.DataGridViewTextBoxColumn26.HeaderText = "FilledQty"
        Me.DataGridViewTextBoxColumn26.MinimumWidth = 8
        Me.DataGridViewTextBoxColumn26.Name = "DataGridViewTextBoxColumn26"
        Me.DataGridViewTextBoxColumn26.Visible = False
        '
        'DataGridViewTextBoxColumn27
        '
        DataGridViewCellStyle57.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.DataGridViewTextBoxColumn27.DefaultCellStyle = DataGridViewCellStyle57
        Me.DataGridViewTextBoxColumn27.HeaderText = "Status"
        Me.DataGridViewTextBoxColumn27.MinimumWidth = 8
        Me.DataGridViewTextBoxColumn27.Name = "DataGridViewTextBoxColumn27"
        Me.DataGridViewTextBoxColumn27.Width = 70
        '
        'DataGridViewButtonColumn1
        '
        DataGridViewCellStyle58.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.DataGridViewButtonColumn1.DefaultCellStyle = DataGridViewCellStyle58
        Me.DataGridViewButtonColumn1.HeaderText = "Modify"
        Me.DataGridViewButtonColumn1.MinimumWidth = 8
        Me.DataGridViewButtonColumn1.Name = "DataGridViewButtonColumn1"
        Me.DataGridViewButtonColumn1.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridViewButtonColumn1.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        Me.DataGridViewButtonColumn1.Width = 50
        '
        'DataGridViewButtonColumn2
        '
        Me.DataGridViewButtonColumn2.HeaderText = "Cancel"
        Me.DataGridViewButtonColumn2.MinimumWidth = 8
        Me.DataGridViewButtonColumn2.Name = "DataGridViewButtonColumn2"
        Me.DataGridViewButtonColumn2.Width = 52
        '
        'DataGridViewTextBoxColumn28
        '
        DataGridViewCellStyle59.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.DataGridViewTextBoxColumn28.DefaultCellStyle = DataGridViewCellStyle59
        Me.DataGridViewTextBoxColumn28.HeaderText = "SubmitTime"
        Me.DataGridViewTextBoxColumn28.MinimumWidth = 8
        Me.DataGridViewTextBoxColumn28.Name = "DataGridViewTextBoxColumn28"
        Me.DataGridViewTextBoxColumn28.Width = 120
        '
        'DataGridViewTextBoxColumn29
        '
        DataGridViewCellStyle60.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.DataGridViewTextBoxColumn29.DefaultCellStyle = DataGridViewCellStyle60
        Me.DataGridViewTextBoxColumn29.HeaderText = "ExpireDate"
        Me.DataGridViewTextBoxColumn29.MinimumWidth = 8
        Me.DataGridViewTextBoxColumn29.Name = "DataGridViewTextBoxColumn29"
        Me.DataGridViewTextBoxColumn29.Width = 80
        '
        'DataGridViewTextBoxColumn30
        '
        Me.DataGridViewTextBoxColumn30.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.DataGridViewTextBoxColumn30.HeaderText = "Reason"
        Me.DataGridViewTextBoxColumn30.MinimumWidth = 8
        Me.DataGridViewTextBoxColumn30.Name = "DataGridViewTextBoxColumn30"
        '
        'DataGridViewTextBoxColumn31
        '
        Me.DataGridViewTextBoxColumn31.HeaderText = "OrderID"
        Me.DataGridViewTextBoxColumn31.MinimumWidth = 8
        Me.DataGridViewTextBoxColumn31.Name = "DataGridViewTextBoxColumn31"
        Me.DataGridViewTextBoxColumn31.Visible = False
        Me.DataGridViewTextBoxColumn31.Width = 80
        '
        'TabPageOrdersCancelled
        '
        Me.TabPageOrdersCancelled.Controls.Add(Me.DgvOrdersCancelled)
        Me.TabPageOrdersCancelled.Location = New System.Drawing.Point(4, 24)
        Me.TabPageOrdersCancelled.Name = "TabPageOrdersCancelled"
        Me.TabPageOrdersCancelled.Size = New System.Drawing.Size(307, 351)
        Me.TabPageOrdersCancelled.TabIndex = 2
        Me.TabPageOrdersCancelled.Text = "Cancelled"
        Me.TabPageOrdersCancelled.UseVisualStyleBackColor = True
        '
        'DgvOrdersCancelled
        '
        Me.DgvOrdersCancelled.AllowUserToAddRows = False
        Me.DgvOrdersCancelled.AllowUserToDeleteRows = False
        Me.DgvOrdersCancelled.AllowUserToResizeRows = False
        Me.DgvOrdersCancelled.BackgroundColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.DgvOrdersCancelled.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DgvOrdersCancelled.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewTextBoxColumn32, Me.DataGridViewTextBoxColumn33, Me.DataGridViewTextBoxColumn34, Me.DataGridViewTextBoxColumn35, Me.DataGridViewTextBoxColumn36, Me.DataGridViewTextBoxColumn37, Me.DataGridViewTextBoxColumn38, Me.DataGridViewTextBoxColumn39, Me.DataGridViewTextBoxColumn40, Me.DataGridViewTextBoxColumn41, Me.DataGridViewTextBoxColumn42, Me.DataGridViewTextBoxColumn43, Me.DataGridViewTextBoxColumn44, Me.DataGridViewTextBoxColumn45, Me.DataGridViewButtonColumn3, Me.DataGridViewButtonColumn4, Me.DataGridViewTextBoxColumn46, Me.DataGridViewTextBoxColumn47, Me.DataGridViewTextBoxColumn48, Me.DataGridViewTextBoxColumn49})
        Me.DgvOrdersCancelled.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DgvOrdersCancelled.GridColor = System.Drawing.Color.FromArgb(CType(CType(49, Byte), Integer), CType(CType(49, Byte), Integer), CType(CType(49, Byte), Integer))
        Me.DgvOrdersCancelled.Location = New System.Drawing.Point(0, 0)
        Me.DgvOrdersCancelled.Name = "DgvOrdersCancelled"
        Me.DgvOrdersCancelled.RowHeadersVisible = False
        Me.DgvOrdersCancelled.RowHeadersWidth = 62
        DataGridViewCellStyle61.BackColor = System.Drawing.Color.Black
        DataGridViewCellStyle61.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        DataGridViewCellStyle61.ForeColor = System.Drawing.Color.White
        DataGridViewCellStyle61.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.DgvOrdersCancelled.RowsDefaultCellStyle = DataGridViewCellStyle61
        Me.DgvOrdersCancelled.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.DgvOrdersCancelled.Size = New System.Drawing.Size(307, 351)
        Me.DgvOrdersCancelled.TabIndex = 7
        '
        'DataGridViewTextBoxColumn32
        '
        Me.DataGridViewTextBoxColumn32.HeaderText = "AccountName"
        Me.DataGridViewTextBoxColumn32.MinimumWidth = 8
        Me.DataGridViewTextBoxColumn32.Name = "DataGridViewTextBoxColumn32"
        Me.DataGridViewTextBoxColumn32.Width = 150
        '
        'DataGridViewTextBoxColumn33
        '
        DataGridViewCellStyle62.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.DataGridViewTextBoxColumn33.DefaultCellStyle = DataGridViewCellStyle62
        Me.DataGridViewTextBoxColumn33.HeaderText = "Symbol"
        Me.DataGridViewTextBoxColumn33.MinimumWidth = 8
        Me.DataGridViewTextBoxColumn33.Name = "DataGridViewTextBoxColumn33"
        Me.DataGridViewTextBoxColumn33.Visible = False
        Me.DataGridViewTextBoxColumn33.Width = 65
        '
        'DataGridViewTextBoxColumn34
        '
        Me.DataGridViewTextBoxColumn34.HeaderText = "News"
        Me.DataGridViewTextBoxColumn34.MinimumWidth = 8
        Me.DataGridViewTextBoxColumn34.Name = "DataGridViewTextBoxColumn34"
        Me.DataGridViewTextBoxColumn34.Width = 40
        '
        'DataGridViewTextBoxColumn35
        '
        Me.DataGridViewTextBoxColumn35.HeaderText = "NewsAge"
        Me.DataGridViewTextBoxColumn35.MinimumWidth = 8
        Me.DataGridViewTextBoxColumn35.Name = "DataGridViewTextBoxColumn35"
        Me.DataGridViewTextBoxColumn35.Visible = False
        Me.DataGridViewTextBoxColumn35.Width = 150
        '
        'DataGridViewTextBoxColumn36
        '
        DataGridViewCellStyle63.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.DataGridViewTextBoxColumn36.DefaultCellStyle = DataGridViewCellStyle63
        Me.DataGridViewTextBoxColumn36.HeaderText = "Exchange"
        Me.DataGridViewTextBoxColumn36.MinimumWidth = 8
        Me.DataGridViewTextBoxColumn36.Name = "DataGridViewTextBoxColumn36"
        Me.DataGridViewTextBoxColumn36.Width = 30
        '
        'DataGridViewTextBoxColumn37
        '
        DataGridViewCellStyle64.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.DataGridViewTextBoxColumn37.DefaultCellStyle = DataGridViewCellStyle64
        Me.DataGridViewTextBoxColumn37.HeaderText = "Bid/Ask"
        Me.DataGridViewTextBoxColumn37.MinimumWidth = 8
        Me.DataGridViewTextBoxColumn37.Name = "DataGridViewTextBoxColumn37"
        Me.DataGridViewTextBoxColumn37.Width = 60
        '
        'DataGridViewTextBoxColumn38
        '
        DataGridViewCellStyle65.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.DataGridViewTextBoxColumn38.DefaultCellStyle = DataGridViewCellStyle65
        Me.DataGridViewTextBoxColumn38.HeaderText = "Action"
        Me.DataGridViewTextBoxColumn38.MinimumWidth = 8
        Me.DataGridViewTextBoxColumn38.Name = "DataGridViewTextBoxColumn38"
        Me.DataGridViewTextBoxColumn38.Width = 60
        '
        'DataGridViewTextBoxColumn39
        '
        DataGridViewCellStyle66.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.DataGridViewTextBoxColumn39.DefaultCellStyle = DataGridViewCellStyle66
        Me.DataGridViewTextBoxColumn39.HeaderText = "OrderType"
        Me.DataGridViewTextBoxColumn39.MinimumWidth = 8
        Me.DataGridViewTextBoxColumn39.Name = "DataGridViewTextBoxColumn39"
        Me.DataGridViewTextBoxColumn39.Width = 60
        '
        'DataGridViewTextBoxColumn40
        '
        DataGridViewCellStyle67.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.DataGridViewTextBoxColumn40.DefaultCellStyle = DataGridViewCellStyle67
        Me.DataGridViewTextBoxColumn40.HeaderText = "GTC"
        Me.DataGridViewTextBoxColumn40.MinimumWidth = 8
        Me.DataGridViewTextBoxColumn40.Name = "DataGridViewTextBoxColumn40"
        Me.DataGridViewTextBoxColumn40.Width = 70
        '
        'DataGridViewTextBoxColumn41
        '
        DataGridViewCellStyle68.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.DataGridViewTextBoxColumn41.DefaultCellStyle = DataGridViewCellStyle68
        Me.DataGridViewTextBoxColumn41.HeaderText = "Price"
        Me.DataGridViewTextBoxColumn41.MinimumWidth = 8
        Me.DataGridViewTextBoxColumn41.Name = "DataGridViewTextBoxColumn41"
        Me.DataGridViewTextBoxColumn41.Width = 50
        '
        'DataGridViewTextBoxColumn42
        '
        Me.DataGridViewTextBoxColumn42.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        DataGridViewCellStyle69.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.DataGridViewTextBoxColumn42.DefaultCellStyle = DataGridViewCellStyle69
        Me.DataGridViewTextBoxColumn42.HeaderText = "Qty"
        Me.DataGridViewTextBoxColumn42.MinimumWidth = 8
        Me.DataGridViewTextBoxColumn42.Name = "DataGridViewTextBoxColumn42"
        Me.DataGridViewTextBoxColumn42.Width = 51
        '
        'DataGridViewTextBoxColumn43
        '
        DataGridViewCellStyle70.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.DataGridViewTextBoxColumn43.DefaultCellStyle = DataGridViewCellStyle70
        Me.DataGridViewTextBoxColumn43.HeaderText = "Filled"
        Me.DataGridViewTextBoxColumn43.MinimumWidth = 8
        Me.DataGridViewTextBoxColumn43.Name = "DataGridViewTextBoxColumn43"
        Me.DataGridViewTextBoxColumn43.Width = 150
        '
        'DataGridViewTextBoxColumn44
        '
        Me.DataGridViewTextBoxColumn44.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        DataGridViewCellStyle71.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.DataGridViewTextBoxColumn44.DefaultCellStyle = DataGridViewCellStyle71
        Me.DataGridViewTextBoxColumn44.HeaderText = "FilledQty"
        Me.DataGridViewTextBoxColumn44.MinimumWidth = 8
        Me.DataGridViewTextBoxColumn44.Name = "DataGridViewTextBoxColumn44"
        Me.DataGridViewTextBoxColumn44.Visible = False
        '
        'DataGridViewTextBoxColumn45
        '
        DataGridViewCellStyle72.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.DataGridViewTextBoxColumn45.DefaultCellStyle = DataGridViewCellStyle72
        Me.DataGridViewTextBoxColumn45.HeaderText = "Status"
        Me.DataGridViewTextBoxColumn45.MinimumWidth = 8
        Me.DataGridViewTextBoxColumn45.Name = "DataGridViewTextBoxColumn45"
        Me.DataGridViewTextBoxColumn45.Width = 70
        '
        'DataGridViewButtonColumn3
        '
        DataGridViewCellStyle73.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.DataGridViewButtonColumn3.DefaultCellStyle = DataGridViewCellStyle73
        Me.DataGridViewButtonColumn3.HeaderText = "Modify"
        Me.DataGridViewButtonColumn3.MinimumWidth = 8
        Me.DataGridViewButtonColumn3.Name = "DataGridViewButtonColumn3"
    End Sub
End Class
