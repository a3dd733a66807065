<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class Ctrl_AccountInfo
    Inherits System.Windows.Forms.UserControl

    'UserControl overrides dispose to clean up the component list.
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

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        components = New ComponentModel.Container()
        Dim DataGridViewCellStyle1 As DataGridViewCellStyle = New DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As DataGridViewCellStyle = New DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As DataGridViewCellStyle = New DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As DataGridViewCellStyle = New DataGridViewCellStyle()
        Dim DataGridViewCellStyle5 As DataGridViewCellStyle = New DataGridViewCellStyle()
        Dim DataGridViewCellStyle6 As DataGridViewCellStyle = New DataGridViewCellStyle()
        Dim DataGridViewCellStyle7 As DataGridViewCellStyle = New DataGridViewCellStyle()
        Dim DataGridViewCellStyle8 As DataGridViewCellStyle = New DataGridViewCellStyle()
        Dim DataGridViewCellStyle9 As DataGridViewCellStyle = New DataGridViewCellStyle()
        Dim DataGridViewCellStyle10 As DataGridViewCellStyle = New DataGridViewCellStyle()
        Dim DataGridViewCellStyle11 As DataGridViewCellStyle = New DataGridViewCellStyle()
        Dim DataGridViewCellStyle12 As DataGridViewCellStyle = New DataGridViewCellStyle()
        Dim DataGridViewCellStyle13 As DataGridViewCellStyle = New DataGridViewCellStyle()
        Dim DataGridViewCellStyle14 As DataGridViewCellStyle = New DataGridViewCellStyle()
        Dim DataGridViewCellStyle15 As DataGridViewCellStyle = New DataGridViewCellStyle()
        Dim DataGridViewCellStyle16 As DataGridViewCellStyle = New DataGridViewCellStyle()
        Dim DataGridViewCellStyle17 As DataGridViewCellStyle = New DataGridViewCellStyle()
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
        SplitContainer3 = New SplitContainer()
        ListAccountInfo = New ListBox()
        SplitContainer1 = New SplitContainer()
        Btn_EditAccountHoldings = New Button()
        DgvHolding = New DataGridView()
        ColAccountName = New DataGridViewTextBoxColumn()
        ColSymbol = New DataGridViewTextBoxColumn()
        ColNews = New DataGridViewTextBoxColumn()
        ColNewsAge = New DataGridViewTextBoxColumn()
        ColDescription = New DataGridViewTextBoxColumn()
        ColStatus = New DataGridViewTextBoxColumn()
        ColQty = New DataGridViewTextBoxColumn()
        ColQtyNoOrder = New DataGridViewTextBoxColumn()
        ColSettled = New DataGridViewTextBoxColumn()
        ColAvgCost = New DataGridViewTextBoxColumn()
        ColPrice = New DataGridViewTextBoxColumn()
        Col_Change = New DataGridViewTextBoxColumn()
        Col_PctChange = New DataGridViewTextBoxColumn()
        ColPLPerShare = New DataGridViewTextBoxColumn()
        ColPL = New DataGridViewTextBoxColumn()
        ColMktValue = New DataGridViewTextBoxColumn()
        ColBookValue = New DataGridViewTextBoxColumn()
        ColServerNote_H = New DataGridViewTextBoxColumn()
        ColUserNote_H = New DataGridViewTextBoxColumn()
        ColPctOfPF = New DataGridViewTextBoxColumn()
        ColReason = New DataGridViewTextBoxColumn()
        CxtMenuHoldings = New ContextMenuStrip(components)
        BuyToolStripMenuItem = New ToolStripMenuItem()
        SellToolStripMenuItem = New ToolStripMenuItem()
        Menu_ShowInWindows_1 = New ToolStripMenuItem()
        Menu_ShowInWindows_2 = New ToolStripMenuItem()
        Menu_ShowInWindows_3 = New ToolStripMenuItem()
        Menu_ShowInWindows_4 = New ToolStripMenuItem()
        Menu_ShowInWindows_5 = New ToolStripMenuItem()
        Menu_ShowInWindows_6 = New ToolStripMenuItem()
        Menu_ShowInWindows_7 = New ToolStripMenuItem()
        Menu_ShowInWindows_8 = New ToolStripMenuItem()
        Menu_ShowInWindows_9 = New ToolStripMenuItem()
        Menu_ShowInWindows_10 = New ToolStripMenuItem()
        SplitContainer2 = New SplitContainer()
        BtnClearActivity = New Button()
        ListBoxEvents = New ListBox()
        Btn_EditAccountOrders = New Button()
        DgvOrderStatus = New DataGridView()
        ColOrderAccountName = New DataGridViewTextBoxColumn()
        ColOrderSymbol = New DataGridViewTextBoxColumn()
        ColCancel = New DataGridViewButtonColumn()
        ColOrderNews = New DataGridViewTextBoxColumn()
        ColOrderNewsAge = New DataGridViewTextBoxColumn()
        ColOrderBidAsk = New DataGridViewTextBoxColumn()
        ColOrderAction = New DataGridViewTextBoxColumn()
        ColOrderType = New DataGridViewTextBoxColumn()
        ColOrderDuration = New DataGridViewTextBoxColumn()
        ColQtyOrder = New DataGridViewTextBoxColumn()
        ColOrderPrice = New DataGridViewTextBoxColumn()
        ColOrdersLastPrice = New DataGridViewTextBoxColumn()
        ColFilledInfo = New DataGridViewTextBoxColumn()
        ColQtyFilled = New DataGridViewTextBoxColumn()
        ColAvgFilledPrice = New DataGridViewTextBoxColumn()
        ColOrderStatus = New DataGridViewTextBoxColumn()
        ColModify = New DataGridViewButtonColumn()
        ColOrderExpireDate = New DataGridViewTextBoxColumn()
        ColSubmitTime = New DataGridViewTextBoxColumn()
        ColServerNote_O = New DataGridViewTextBoxColumn()
        ColUserNote_O = New DataGridViewTextBoxColumn()
        ColOrderReason = New DataGridViewTextBoxColumn()
        ColOrderID = New DataGridViewTextBoxColumn()
        CxtMenuOrderStatus = New ContextMenuStrip(components)
        ToolStripModifyOrder = New ToolStripMenuItem()
        ToolStripCancelOrder = New ToolStripMenuItem()
        Menu_ShowInWindow_1 = New ToolStripMenuItem()
        Menu_ShowInWindow_2 = New ToolStripMenuItem()
        Menu_ShowInWindow_3 = New ToolStripMenuItem()
        Menu_ShowInWindow_4 = New ToolStripMenuItem()
        Menu_ShowInWindow_5 = New ToolStripMenuItem()
        Menu_ShowInWindow_6 = New ToolStripMenuItem()
        Menu_ShowInWindow_7 = New ToolStripMenuItem()
        Menu_ShowInWindow_8 = New ToolStripMenuItem()
        Menu_ShowInWindow_9 = New ToolStripMenuItem()
        Menu_ShowInWindow_10 = New ToolStripMenuItem()
        CType(SplitContainer3, ComponentModel.ISupportInitialize).BeginInit()
        SplitContainer3.Panel1.SuspendLayout()
        SplitContainer3.Panel2.SuspendLayout()
        SplitContainer3.SuspendLayout()
        CType(SplitContainer1, ComponentModel.ISupportInitialize).BeginInit()
        SplitContainer1.Panel1.SuspendLayout()
        SplitContainer1.Panel2.SuspendLayout()
        SplitContainer1.SuspendLayout()
        CType(DgvHolding, ComponentModel.ISupportInitialize).BeginInit()
        CxtMenuHoldings.SuspendLayout()
        CType(SplitContainer2, ComponentModel.ISupportInitialize).BeginInit()
        SplitContainer2.Panel1.SuspendLayout()
        SplitContainer2.Panel2.SuspendLayout()
        SplitContainer2.SuspendLayout()
        CType(DgvOrderStatus, ComponentModel.ISupportInitialize).BeginInit()
        CxtMenuOrderStatus.SuspendLayout()
        SuspendLayout()
        ' 
        ' SplitContainer3
        ' 
        SplitContainer3.Dock = DockStyle.Fill
        SplitContainer3.Location = New Point(0, 0)
        SplitContainer3.Margin = New Padding(4, 3, 4, 3)
        SplitContainer3.Name = "SplitContainer3"
        SplitContainer3.Orientation = Orientation.Horizontal
        ' 
        ' SplitContainer3.Panel1
        ' 
        SplitContainer3.Panel1.Controls.Add(ListAccountInfo)
        ' 
        ' SplitContainer3.Panel2
        ' 
        SplitContainer3.Panel2.Controls.Add(SplitContainer1)
        SplitContainer3.Size = New Size(950, 1446)
        SplitContainer3.SplitterDistance = 64
        SplitContainer3.SplitterWidth = 5
        SplitContainer3.TabIndex = 3
        ' 
        ' ListAccountInfo
        ' 
        ListAccountInfo.BackColor = Color.Black
        ListAccountInfo.Dock = DockStyle.Fill
        ListAccountInfo.ForeColor = Color.White
        ListAccountInfo.FormattingEnabled = True
        ListAccountInfo.ItemHeight = 15
        ListAccountInfo.Location = New Point(0, 0)
        ListAccountInfo.Margin = New Padding(4, 3, 4, 3)
        ListAccountInfo.Name = "ListAccountInfo"
        ListAccountInfo.Size = New Size(950, 64)
        ListAccountInfo.TabIndex = 1
        ' 
        ' SplitContainer1
        ' 
        SplitContainer1.Dock = DockStyle.Fill
        SplitContainer1.Location = New Point(0, 0)
        SplitContainer1.Margin = New Padding(4, 3, 4, 3)
        SplitContainer1.Name = "SplitContainer1"
        SplitContainer1.Orientation = Orientation.Horizontal
        ' 
        ' SplitContainer1.Panel1
        ' 
        SplitContainer1.Panel1.Controls.Add(Btn_EditAccountHoldings)
        SplitContainer1.Panel1.Controls.Add(DgvHolding)
        ' 
        ' SplitContainer1.Panel2
        ' 
        SplitContainer1.Panel2.Controls.Add(SplitContainer2)
        SplitContainer1.Size = New Size(950, 1377)
        SplitContainer1.SplitterDistance = 571
        SplitContainer1.SplitterWidth = 5
        SplitContainer1.TabIndex = 0
        ' 
        ' Btn_EditAccountHoldings
        ' 
        Btn_EditAccountHoldings.Anchor = AnchorStyles.Top Or AnchorStyles.Right
        Btn_EditAccountHoldings.BackColor = Color.FromArgb(CByte(255), CByte(255), CByte(128))
        Btn_EditAccountHoldings.Location = New Point(903, 3)
        Btn_EditAccountHoldings.Name = "Btn_EditAccountHoldings"
        Btn_EditAccountHoldings.Size = New Size(44, 21)
        Btn_EditAccountHoldings.TabIndex = 5
        Btn_EditAccountHoldings.Tag = "0"
        Btn_EditAccountHoldings.Text = "Edit"
        Btn_EditAccountHoldings.UseVisualStyleBackColor = False
        Btn_EditAccountHoldings.Visible = False
        ' 
        ' DgvHolding
        ' 
        DgvHolding.AllowUserToAddRows = False
        DgvHolding.AllowUserToDeleteRows = False
        DgvHolding.AllowUserToResizeRows = False
        DgvHolding.BackgroundColor = SystemColors.ActiveCaptionText
        DgvHolding.ColumnHeadersHeightSizeMode = DataGridViewColumnHeadersHeightSizeMode.AutoSize
        DgvHolding.Columns.AddRange(New DataGridViewColumn() {ColAccountName, ColSymbol, ColNews, ColNewsAge, ColDescription, ColStatus, ColQty, ColQtyNoOrder, ColSettled, ColAvgCost, ColPrice, Col_Change, Col_PctChange, ColPLPerShare, ColPL, ColMktValue, ColBookValue, ColServerNote_H, ColUserNote_H, ColPctOfPF, ColReason})
        DgvHolding.ContextMenuStrip = CxtMenuHoldings
        DgvHolding.Dock = DockStyle.Fill
        DgvHolding.GridColor = Color.FromArgb(CByte(30), CByte(30), CByte(30))
        DgvHolding.Location = New Point(0, 0)
        DgvHolding.Margin = New Padding(4, 3, 4, 3)
        DgvHolding.Name = "DgvHolding"
        DgvHolding.RowHeadersVisible = False
        DgvHolding.RowHeadersWidth = 102
        DataGridViewCellStyle1.BackColor = Color.Black
        DataGridViewCellStyle1.ForeColor = Color.White
        DataGridViewCellStyle1.SelectionBackColor = Color.FromArgb(CByte(64), CByte(64), CByte(64))
        DgvHolding.RowsDefaultCellStyle = DataGridViewCellStyle1
        DgvHolding.SelectionMode = DataGridViewSelectionMode.FullRowSelect
        DgvHolding.Size = New Size(950, 571)
        DgvHolding.TabIndex = 4
        DgvHolding.Tag = "DgvHolding"
        ' 
        ' ColAccountName
        ' 
        ColAccountName.AutoSizeMode = DataGridViewAutoSizeColumnMode.DisplayedCells
        ColAccountName.DataPropertyName = "AccountName"
        ColAccountName.Frozen = True
        ColAccountName.HeaderText = "AccountName"
        ColAccountName.MinimumWidth = 12
        ColAccountName.Name = "ColAccountName"
        ColAccountName.Width = 109
        ' 
        ' ColSymbol
        ' 
        ColSymbol.AutoSizeMode = DataGridViewAutoSizeColumnMode.DisplayedCells
        ColSymbol.DataPropertyName = "Symbol"
        DataGridViewCellStyle2.Alignment = DataGridViewContentAlignment.MiddleLeft
        ColSymbol.DefaultCellStyle = DataGridViewCellStyle2
        ColSymbol.Frozen = True
        ColSymbol.HeaderText = "Symbol"
        ColSymbol.MinimumWidth = 12
        ColSymbol.Name = "ColSymbol"
        ColSymbol.Width = 72
        ' 
        ' ColNews
        ' 
        ColNews.HeaderText = "News"
        ColNews.Name = "ColNews"
        ColNews.Width = 50
        ' 
        ' ColNewsAge
        ' 
        ColNewsAge.HeaderText = "NewsAge"
        ColNewsAge.Name = "ColNewsAge"
        ColNewsAge.Visible = False
        ColNewsAge.Width = 10
        ' 
        ' ColDescription
        ' 
        ColDescription.AutoSizeMode = DataGridViewAutoSizeColumnMode.None
        ColDescription.DataPropertyName = "Description"
        DataGridViewCellStyle3.Alignment = DataGridViewContentAlignment.MiddleLeft
        ColDescription.DefaultCellStyle = DataGridViewCellStyle3
        ColDescription.HeaderText = "Company"
        ColDescription.MinimumWidth = 12
        ColDescription.Name = "ColDescription"
        ColDescription.Width = 70
        ' 
        ' ColStatus
        ' 
        ColStatus.AutoSizeMode = DataGridViewAutoSizeColumnMode.DisplayedCells
        ColStatus.DataPropertyName = "Status"
        DataGridViewCellStyle4.Alignment = DataGridViewContentAlignment.MiddleCenter
        ColStatus.DefaultCellStyle = DataGridViewCellStyle4
        ColStatus.HeaderText = "Status"
        ColStatus.MinimumWidth = 12
        ColStatus.Name = "ColStatus"
        ColStatus.Width = 64
        ' 
        ' ColQty
        ' 
        ColQty.AutoSizeMode = DataGridViewAutoSizeColumnMode.DisplayedCells
        ColQty.DataPropertyName = "TotalQty"
        DataGridViewCellStyle5.Alignment = DataGridViewContentAlignment.MiddleCenter
        ColQty.DefaultCellStyle = DataGridViewCellStyle5
        ColQty.HeaderText = "Quantity"
        ColQty.MinimumWidth = 12
        ColQty.Name = "ColQty"
        ColQty.Width = 78
        ' 
        ' ColQtyNoOrder
        ' 
        DataGridViewCellStyle6.Alignment = DataGridViewContentAlignment.MiddleCenter
        ColQtyNoOrder.DefaultCellStyle = DataGridViewCellStyle6
        ColQtyNoOrder.HeaderText = "QtyNoOrder"
        ColQtyNoOrder.Name = "ColQtyNoOrder"
        ColQtyNoOrder.Width = 75
        ' 
        ' ColSettled
        ' 
        ColSettled.AutoSizeMode = DataGridViewAutoSizeColumnMode.DisplayedCells
        ColSettled.DataPropertyName = "SettledQty"
        DataGridViewCellStyle7.Alignment = DataGridViewContentAlignment.MiddleCenter
        ColSettled.DefaultCellStyle = DataGridViewCellStyle7
        ColSettled.HeaderText = "Settled"
        ColSettled.MinimumWidth = 12
        ColSettled.Name = "ColSettled"
        ColSettled.Visible = False
        ' 
        ' ColAvgCost
        ' 
        ColAvgCost.AutoSizeMode = DataGridViewAutoSizeColumnMode.DisplayedCells
        ColAvgCost.DataPropertyName = "AvgCost"
        DataGridViewCellStyle8.Alignment = DataGridViewContentAlignment.MiddleCenter
        ColAvgCost.DefaultCellStyle = DataGridViewCellStyle8
        ColAvgCost.HeaderText = "AvgCost"
        ColAvgCost.MinimumWidth = 12
        ColAvgCost.Name = "ColAvgCost"
        ColAvgCost.Width = 77
        ' 
        ' ColPrice
        ' 
        ColPrice.AutoSizeMode = DataGridViewAutoSizeColumnMode.DisplayedCells
        ColPrice.DataPropertyName = "MKTPrice"
        DataGridViewCellStyle9.Alignment = DataGridViewContentAlignment.MiddleCenter
        ColPrice.DefaultCellStyle = DataGridViewCellStyle9
        ColPrice.HeaderText = "Price"
        ColPrice.MinimumWidth = 12
        ColPrice.Name = "ColPrice"
        ColPrice.Width = 58
        ' 
        ' Col_Change
        ' 
        DataGridViewCellStyle10.Alignment = DataGridViewContentAlignment.MiddleCenter
        Col_Change.DefaultCellStyle = DataGridViewCellStyle10
        Col_Change.HeaderText = "Change"
        Col_Change.Name = "Col_Change"
        Col_Change.Width = 70
        ' 
        ' Col_PctChange
        ' 
        DataGridViewCellStyle11.Alignment = DataGridViewContentAlignment.MiddleCenter
        Col_PctChange.DefaultCellStyle = DataGridViewCellStyle11
        Col_PctChange.HeaderText = "Change%"
        Col_PctChange.Name = "Col_PctChange"
        Col_PctChange.Width = 70
        ' 
        ' ColPLPerShare
        ' 
        DataGridViewCellStyle12.Alignment = DataGridViewContentAlignment.MiddleCenter
        ColPLPerShare.DefaultCellStyle = DataGridViewCellStyle12
        ColPLPerShare.HeaderText = "PL/S"
        ColPLPerShare.Name = "ColPLPerShare"
        ' 
        ' ColPL
        ' 
        ColPL.AutoSizeMode = DataGridViewAutoSizeColumnMode.DisplayedCells
        ColPL.DataPropertyName = "PLUnrealized"
        DataGridViewCellStyle13.Alignment = DataGridViewContentAlignment.MiddleCenter
        ColPL.DefaultCellStyle = DataGridViewCellStyle13
        ColPL.HeaderText = "GainLoss"
        ColPL.MinimumWidth = 12
        ColPL.Name = "ColPL"
        ColPL.Width = 79
        ' 
        ' ColMktValue
        ' 
        ColMktValue.AutoSizeMode = DataGridViewAutoSizeColumnMode.DisplayedCells
        ColMktValue.DataPropertyName = "MKTValue"
        DataGridViewCellStyle14.Alignment = DataGridViewContentAlignment.MiddleCenter
        ColMktValue.DefaultCellStyle = DataGridViewCellStyle14
        ColMktValue.HeaderText = "MKTValue"
        ColMktValue.MinimumWidth = 12
        ColMktValue.Name = "ColMktValue"
        ColMktValue.Width = 84
        ' 
        ' ColBookValue
        ' 
        ColBookValue.AutoSizeMode = DataGridViewAutoSizeColumnMode.DisplayedCells
        ColBookValue.DataPropertyName = "BookValue"
        DataGridViewCellStyle15.Alignment = DataGridViewContentAlignment.MiddleCenter
        ColBookValue.DefaultCellStyle = DataGridViewCellStyle15
        ColBookValue.HeaderText = "BookValue"
        ColBookValue.MinimumWidth = 12
        ColBookValue.Name = "ColBookValue"
        ColBookValue.Width = 87
        ' 
        ' ColServerNote_H
        ' 
        ColServerNote_H.HeaderText = "ServerNote"
        ColServerNote_H.Name = "ColServerNote_H"
        ' 
        ' ColUserNote_H
        ' 
        ColUserNote_H.HeaderText = "MyNote"
        ColUserNote_H.Name = "ColUserNote_H"
        ' 
        ' ColPctOfPF
        ' 
        ColPctOfPF.AutoSizeMode = DataGridViewAutoSizeColumnMode.DisplayedCells
        ColPctOfPF.DataPropertyName = "PctgOfPF"
        DataGridViewCellStyle16.Alignment = DataGridViewContentAlignment.MiddleCenter
        ColPctOfPF.DefaultCellStyle = DataGridViewCellStyle16
        ColPctOfPF.HeaderText = "PctgOfPortfolio"
        ColPctOfPF.MinimumWidth = 12
        ColPctOfPF.Name = "ColPctOfPF"
        ColPctOfPF.Width = 115
        ' 
        ' ColReason
        ' 
        ColReason.AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill
        ColReason.DataPropertyName = "Reason"
        ColReason.HeaderText = "Reason"
        ColReason.MinimumWidth = 12
        ColReason.Name = "ColReason"
        ' 
        ' CxtMenuHoldings
        ' 
        CxtMenuHoldings.ImageScalingSize = New Size(40, 40)
        CxtMenuHoldings.Items.AddRange(New ToolStripItem() {BuyToolStripMenuItem, SellToolStripMenuItem, Menu_ShowInWindows_1, Menu_ShowInWindows_2, Menu_ShowInWindows_3, Menu_ShowInWindows_4, Menu_ShowInWindows_5, Menu_ShowInWindows_6, Menu_ShowInWindows_7, Menu_ShowInWindows_8, Menu_ShowInWindows_9, Menu_ShowInWindows_10})
        CxtMenuHoldings.Name = "CxtMenuHoldings"
        CxtMenuHoldings.Size = New Size(136, 268)
        ' 
        ' BuyToolStripMenuItem
        ' 
        BuyToolStripMenuItem.Name = "BuyToolStripMenuItem"
        BuyToolStripMenuItem.Size = New Size(135, 22)
        BuyToolStripMenuItem.Text = "Buy"
        ' 
        ' SellToolStripMenuItem
        ' 
        SellToolStripMenuItem.Name = "SellToolStripMenuItem"
        SellToolStripMenuItem.Size = New Size(135, 22)
        SellToolStripMenuItem.Text = "Sell"
        ' 
        ' Menu_ShowInWindows_1
        ' 
        Menu_ShowInWindows_1.Name = "Menu_ShowInWindows_1"
        Menu_ShowInWindows_1.Size = New Size(135, 22)
        Menu_ShowInWindows_1.Text = "Window_1"
        ' 
        ' Menu_ShowInWindows_2
        ' 
        Menu_ShowInWindows_2.Name = "Menu_ShowInWindows_2"
        Menu_ShowInWindows_2.Size = New Size(135, 22)
        Menu_ShowInWindows_2.Text = "Window_2"
        ' 
        ' Menu_ShowInWindows_3
        ' 
        Menu_ShowInWindows_3.Name = "Menu_ShowInWindows_3"
        Menu_ShowInWindows_3.Size = New Size(135, 22)
        Menu_ShowInWindows_3.Text = "Window_3"
        ' 
        ' Menu_ShowInWindows_4
        ' 
        Menu_ShowInWindows_4.Name = "Menu_ShowInWindows_4"
        Menu_ShowInWindows_4.Size = New Size(135, 22)
        Menu_ShowInWindows_4.Text = "Window_4"
        ' 
        ' Menu_ShowInWindows_5
        ' 
        Menu_ShowInWindows_5.Name = "Menu_ShowInWindows_5"
        Menu_ShowInWindows_5.Size = New Size(135, 22)
        Menu_ShowInWindows_5.Text = "Window_5"
        ' 
        ' Menu_ShowInWindows_6
        ' 
        Menu_ShowInWindows_6.Name = "Menu_ShowInWindows_6"
        Menu_ShowInWindows_6.Size = New Size(135, 22)
        Menu_ShowInWindows_6.Text = "Window_6"
        ' 
        ' Menu_ShowInWindows_7
        ' 
        Menu_ShowInWindows_7.Name = "Menu_ShowInWindows_7"
        Menu_ShowInWindows_7.Size = New Size(135, 22)
        Menu_ShowInWindows_7.Text = "Window_7"
        ' 
        ' Menu_ShowInWindows_8
        ' 
        Menu_ShowInWindows_8.Name = "Menu_ShowInWindows_8"
        Menu_ShowInWindows_8.Size = New Size(135, 22)
        Menu_ShowInWindows_8.Text = "Window_8"
        ' 
        ' Menu_ShowInWindows_9
        ' 
        Menu_ShowInWindows_9.Name = "Menu_ShowInWindows_9"
        Menu_ShowInWindows_9.Size = New Size(135, 22)
        Menu_ShowInWindows_9.Text = "Window_9"
        ' 
        ' Menu_ShowInWindows_10
        ' 
        Menu_ShowInWindows_10.Name = "Menu_ShowInWindows_10"
        Menu_ShowInWindows_10.Size = New Size(135, 22)
        Menu_ShowInWindows_10.Text = "Window_10"
        ' 
        ' SplitContainer2
        ' 
        SplitContainer2.Dock = DockStyle.Fill
        SplitContainer2.Location = New Point(0, 0)
        SplitContainer2.Margin = New Padding(4, 3, 4, 3)
        SplitContainer2.Name = "SplitContainer2"
        SplitContainer2.Orientation = Orientation.Horizontal
        ' 
        ' SplitContainer2.Panel1
        ' 
        SplitContainer2.Panel1.Controls.Add(BtnClearActivity)
        SplitContainer2.Panel1.Controls.Add(ListBoxEvents)
        ' 
        ' SplitContainer2.Panel2
        ' 
        SplitContainer2.Panel2.Controls.Add(Btn_EditAccountOrders)
        SplitContainer2.Panel2.Controls.Add(DgvOrderStatus)
        SplitContainer2.Size = New Size(950, 801)
        SplitContainer2.SplitterDistance = 297
        SplitContainer2.SplitterWidth = 5
        SplitContainer2.TabIndex = 0
        ' 
        ' BtnClearActivity
        ' 
        BtnClearActivity.Anchor = AnchorStyles.Top Or AnchorStyles.Right
        BtnClearActivity.BackColor = Color.FromArgb(CByte(192), CByte(255), CByte(255))
        BtnClearActivity.Location = New Point(903, 3)
        BtnClearActivity.Name = "BtnClearActivity"
        BtnClearActivity.Size = New Size(44, 20)
        BtnClearActivity.TabIndex = 1
        BtnClearActivity.Text = "Clear"
        BtnClearActivity.UseVisualStyleBackColor = False
        ' 
        ' ListBoxEvents
        ' 
        ListBoxEvents.BackColor = Color.Black
        ListBoxEvents.Dock = DockStyle.Fill
        ListBoxEvents.ForeColor = Color.White
        ListBoxEvents.FormattingEnabled = True
        ListBoxEvents.ItemHeight = 15
        ListBoxEvents.Location = New Point(0, 0)
        ListBoxEvents.Margin = New Padding(4, 3, 4, 3)
        ListBoxEvents.Name = "ListBoxEvents"
        ListBoxEvents.Size = New Size(950, 297)
        ListBoxEvents.TabIndex = 0
        ' 
        ' Btn_EditAccountOrders
        ' 
        Btn_EditAccountOrders.Anchor = AnchorStyles.Top Or AnchorStyles.Right
        Btn_EditAccountOrders.BackColor = Color.FromArgb(CByte(255), CByte(255), CByte(128))
        Btn_EditAccountOrders.Location = New Point(903, 3)
        Btn_EditAccountOrders.Name = "Btn_EditAccountOrders"
        Btn_EditAccountOrders.Size = New Size(44, 22)
        Btn_EditAccountOrders.TabIndex = 6
        Btn_EditAccountOrders.Tag = "0"
        Btn_EditAccountOrders.Text = "Edit"
        Btn_EditAccountOrders.UseVisualStyleBackColor = False
        Btn_EditAccountOrders.Visible = False
        ' 
        ' DgvOrderStatus
        ' 
        DgvOrderStatus.AllowUserToAddRows = False
        DgvOrderStatus.AllowUserToDeleteRows = False
        DgvOrderStatus.AllowUserToResizeRows = False
        DgvOrderStatus.BackgroundColor = SystemColors.ActiveCaptionText
        DgvOrderStatus.ColumnHeadersHeightSizeMode = DataGridViewColumnHeadersHeightSizeMode.AutoSize
        DgvOrderStatus.Columns.AddRange(New DataGridViewColumn() {ColOrderAccountName, ColOrderSymbol, ColCancel, ColOrderNews, ColOrderNewsAge, ColOrderBidAsk, ColOrderAction, ColOrderType, ColOrderDuration, ColQtyOrder, ColOrderPrice, ColOrdersLastPrice, ColFilledInfo, ColQtyFilled, ColAvgFilledPrice, ColOrderStatus, ColModify, ColOrderExpireDate, ColSubmitTime, ColServerNote_O, ColUserNote_O, ColOrderReason, ColOrderID})
        DgvOrderStatus.ContextMenuStrip = CxtMenuOrderStatus
        DgvOrderStatus.Dock = DockStyle.Fill
        DgvOrderStatus.GridColor = Color.FromArgb(CByte(30), CByte(30), CByte(30))
        DgvOrderStatus.Location = New Point(0, 0)
        DgvOrderStatus.Margin = New Padding(4, 3, 4, 3)
        DgvOrderStatus.Name = "DgvOrderStatus"
        DgvOrderStatus.RowHeadersVisible = False
        DgvOrderStatus.RowHeadersWidth = 102
        DataGridViewCellStyle17.BackColor = Color.Black
        DataGridViewCellStyle17.ForeColor = Color.White
        DataGridViewCellStyle17.SelectionBackColor = Color.FromArgb(CByte(64), CByte(64), CByte(64))
        DgvOrderStatus.RowsDefaultCellStyle = DataGridViewCellStyle17
        DgvOrderStatus.SelectionMode = DataGridViewSelectionMode.FullRowSelect
        DgvOrderStatus.Size = New Size(950, 499)
        DgvOrderStatus.TabIndex = 5
        DgvOrderStatus.Tag = "DgvOrderStatus"
        ' 
        ' ColOrderAccountName
        ' 
        ColOrderAccountName.AutoSizeMode = DataGridViewAutoSizeColumnMode.DisplayedCells
        ColOrderAccountName.DataPropertyName = "AccountName"
        ColOrderAccountName.Frozen = True
        ColOrderAccountName.HeaderText = "AccountName"
        ColOrderAccountName.MinimumWidth = 12
        ColOrderAccountName.Name = "ColOrderAccountName"
        ColOrderAccountName.Width = 109
        ' 
        ' ColOrderSymbol
        ' 
        ColOrderSymbol.AutoSizeMode = DataGridViewAutoSizeColumnMode.DisplayedCells
        ColOrderSymbol.DataPropertyName = "Symbol"
        DataGridViewCellStyle18.Alignment = DataGridViewContentAlignment.MiddleLeft
        ColOrderSymbol.DefaultCellStyle = DataGridViewCellStyle18
        ColOrderSymbol.Frozen = True
        ColOrderSymbol.HeaderText = "Symbol"
        ColOrderSymbol.MinimumWidth = 12
        ColOrderSymbol.Name = "ColOrderSymbol"
        ColOrderSymbol.Width = 72
        ' 
        ' ColCancel
        ' 
        ColCancel.HeaderText = "Cancel"
        ColCancel.MinimumWidth = 12
        ColCancel.Name = "ColCancel"
        ColCancel.ReadOnly = True
        ColCancel.Resizable = DataGridViewTriState.True
        ColCancel.SortMode = DataGridViewColumnSortMode.Automatic
        ColCancel.Width = 50
        ' 
        ' ColOrderNews
        ' 
        ColOrderNews.HeaderText = "News"
        ColOrderNews.Name = "ColOrderNews"
        ColOrderNews.Width = 50
        ' 
        ' ColOrderNewsAge
        ' 
        ColOrderNewsAge.HeaderText = "NewsAge"
        ColOrderNewsAge.Name = "ColOrderNewsAge"
        ColOrderNewsAge.Visible = False
        ColOrderNewsAge.Width = 10
        ' 
        ' ColOrderBidAsk
        ' 
        ColOrderBidAsk.AutoSizeMode = DataGridViewAutoSizeColumnMode.DisplayedCells
        DataGridViewCellStyle19.Alignment = DataGridViewContentAlignment.MiddleCenter
        ColOrderBidAsk.DefaultCellStyle = DataGridViewCellStyle19
        ColOrderBidAsk.HeaderText = "Bid/Ask"
        ColOrderBidAsk.MinimumWidth = 12
        ColOrderBidAsk.Name = "ColOrderBidAsk"
        ColOrderBidAsk.Visible = False
        ' 
        ' ColOrderAction
        ' 
        ColOrderAction.AutoSizeMode = DataGridViewAutoSizeColumnMode.DisplayedCells
        ColOrderAction.DataPropertyName = "OrderAction"
        DataGridViewCellStyle20.Alignment = DataGridViewContentAlignment.MiddleCenter
        ColOrderAction.DefaultCellStyle = DataGridViewCellStyle20
        ColOrderAction.HeaderText = "Action"
        ColOrderAction.MinimumWidth = 12
        ColOrderAction.Name = "ColOrderAction"
        ColOrderAction.Width = 67
        ' 
        ' ColOrderType
        ' 
        ColOrderType.AutoSizeMode = DataGridViewAutoSizeColumnMode.DisplayedCells
        ColOrderType.DataPropertyName = "OrderType"
        DataGridViewCellStyle21.Alignment = DataGridViewContentAlignment.MiddleCenter
        ColOrderType.DefaultCellStyle = DataGridViewCellStyle21
        ColOrderType.HeaderText = "OrderType"
        ColOrderType.MinimumWidth = 12
        ColOrderType.Name = "ColOrderType"
        ColOrderType.Width = 86
        ' 
        ' ColOrderDuration
        ' 
        ColOrderDuration.AutoSizeMode = DataGridViewAutoSizeColumnMode.DisplayedCells
        ColOrderDuration.DataPropertyName = "Duration"
        DataGridViewCellStyle22.Alignment = DataGridViewContentAlignment.MiddleCenter
        ColOrderDuration.DefaultCellStyle = DataGridViewCellStyle22
        ColOrderDuration.HeaderText = "GoodTill"
        ColOrderDuration.MinimumWidth = 12
        ColOrderDuration.Name = "ColOrderDuration"
        ColOrderDuration.Width = 76
        ' 
        ' ColQtyOrder
        ' 
        ColQtyOrder.AutoSizeMode = DataGridViewAutoSizeColumnMode.DisplayedCells
        ColQtyOrder.DataPropertyName = "QtyOrder"
        DataGridViewCellStyle23.Alignment = DataGridViewContentAlignment.MiddleCenter
        ColQtyOrder.DefaultCellStyle = DataGridViewCellStyle23
        ColQtyOrder.HeaderText = "Quantity"
        ColQtyOrder.MinimumWidth = 12
        ColQtyOrder.Name = "ColQtyOrder"
        ColQtyOrder.Width = 78
        ' 
        ' ColOrderPrice
        ' 
        ColOrderPrice.AutoSizeMode = DataGridViewAutoSizeColumnMode.DisplayedCells
        ColOrderPrice.DataPropertyName = "OrderPrice"
        DataGridViewCellStyle24.Alignment = DataGridViewContentAlignment.MiddleCenter
        ColOrderPrice.DefaultCellStyle = DataGridViewCellStyle24
        ColOrderPrice.HeaderText = "OrderPrice"
        ColOrderPrice.MinimumWidth = 12
        ColOrderPrice.Name = "ColOrderPrice"
        ColOrderPrice.Width = 88
        ' 
        ' ColOrdersLastPrice
        ' 
        ColOrdersLastPrice.DataPropertyName = "LastPrice"
        DataGridViewCellStyle25.Alignment = DataGridViewContentAlignment.MiddleCenter
        ColOrdersLastPrice.DefaultCellStyle = DataGridViewCellStyle25
        ColOrdersLastPrice.HeaderText = "LastPrice"
        ColOrdersLastPrice.Name = "ColOrdersLastPrice"
        ColOrdersLastPrice.Width = 88
        ' 
        ' ColFilledInfo
        ' 
        ColFilledInfo.AutoSizeMode = DataGridViewAutoSizeColumnMode.DisplayedCells
        DataGridViewCellStyle26.Alignment = DataGridViewContentAlignment.MiddleCenter
        ColFilledInfo.DefaultCellStyle = DataGridViewCellStyle26
        ColFilledInfo.HeaderText = "Filled"
        ColFilledInfo.MinimumWidth = 12
        ColFilledInfo.Name = "ColFilledInfo"
        ColFilledInfo.Width = 60
        ' 
        ' ColQtyFilled
        ' 
        ColQtyFilled.AutoSizeMode = DataGridViewAutoSizeColumnMode.DisplayedCells
        ColQtyFilled.DataPropertyName = "QtyFilled"
        DataGridViewCellStyle27.Alignment = DataGridViewContentAlignment.MiddleCenter
        ColQtyFilled.DefaultCellStyle = DataGridViewCellStyle27
        ColQtyFilled.HeaderText = "FilledQuantity"
        ColQtyFilled.MinimumWidth = 12
        ColQtyFilled.Name = "ColQtyFilled"
        ColQtyFilled.Visible = False
        ' 
        ' ColAvgFilledPrice
        ' 
        ColAvgFilledPrice.AutoSizeMode = DataGridViewAutoSizeColumnMode.DisplayedCells
        DataGridViewCellStyle28.Alignment = DataGridViewContentAlignment.MiddleCenter
        ColAvgFilledPrice.DefaultCellStyle = DataGridViewCellStyle28
        ColAvgFilledPrice.HeaderText = "AvgFilled"
        ColAvgFilledPrice.MinimumWidth = 12
        ColAvgFilledPrice.Name = "ColAvgFilledPrice"
        ColAvgFilledPrice.Visible = False
        ' 
        ' ColOrderStatus
        ' 
        ColOrderStatus.AutoSizeMode = DataGridViewAutoSizeColumnMode.DisplayedCells
        ColOrderStatus.DataPropertyName = "OrderStatus"
        DataGridViewCellStyle29.Alignment = DataGridViewContentAlignment.MiddleCenter
        ColOrderStatus.DefaultCellStyle = DataGridViewCellStyle29
        ColOrderStatus.HeaderText = "Status"
        ColOrderStatus.MinimumWidth = 12
        ColOrderStatus.Name = "ColOrderStatus"
        ColOrderStatus.Width = 64
        ' 
        ' ColModify
        ' 
        ColModify.HeaderText = "Modify"
        ColModify.MinimumWidth = 12
        ColModify.Name = "ColModify"
        ColModify.ReadOnly = True
        ColModify.Resizable = DataGridViewTriState.True
        ColModify.SortMode = DataGridViewColumnSortMode.Automatic
        ColModify.Visible = False
        ColModify.Width = 50
        ' 
        ' ColOrderExpireDate
        ' 
        ColOrderExpireDate.AutoSizeMode = DataGridViewAutoSizeColumnMode.DisplayedCells
        ColOrderExpireDate.DataPropertyName = "OrderExpireDate"
        DataGridViewCellStyle30.Alignment = DataGridViewContentAlignment.MiddleCenter
        ColOrderExpireDate.DefaultCellStyle = DataGridViewCellStyle30
        ColOrderExpireDate.HeaderText = "GoodTillDate"
        ColOrderExpireDate.MinimumWidth = 12
        ColOrderExpireDate.Name = "ColOrderExpireDate"
        ' 
        ' ColSubmitTime
        ' 
        ColSubmitTime.AutoSizeMode = DataGridViewAutoSizeColumnMode.DisplayedCells
        ColSubmitTime.DataPropertyName = "OrderSubmitTime"
        DataGridViewCellStyle31.Alignment = DataGridViewContentAlignment.MiddleCenter
        ColSubmitTime.DefaultCellStyle = DataGridViewCellStyle31
        ColSubmitTime.HeaderText = "SubmitDate"
        ColSubmitTime.MinimumWidth = 12
        ColSubmitTime.Name = "ColSubmitTime"
        ColSubmitTime.Width = 94
        ' 
        ' ColServerNote_O
        ' 
        ColServerNote_O.HeaderText = "ServerNote"
        ColServerNote_O.Name = "ColServerNote_O"
        ' 
        ' ColUserNote_O
        ' 
        ColUserNote_O.HeaderText = "MyNote"
        ColUserNote_O.Name = "ColUserNote_O"
        ' 
        ' ColOrderReason
        ' 
        ColOrderReason.AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill
        ColOrderReason.DataPropertyName = "Reason"
        ColOrderReason.HeaderText = "Reason"
        ColOrderReason.MinimumWidth = 12
        ColOrderReason.Name = "ColOrderReason"
        ' 
        ' ColOrderID
        ' 
        ColOrderID.AutoSizeMode = DataGridViewAutoSizeColumnMode.DisplayedCells
        ColOrderID.DataPropertyName = "OrderIdBroker"
        ColOrderID.HeaderText = "OrderID"
        ColOrderID.MinimumWidth = 12
        ColOrderID.Name = "ColOrderID"
        ColOrderID.ReadOnly = True
        ColOrderID.Width = 73
        ' 
        ' CxtMenuOrderStatus
        ' 
        CxtMenuOrderStatus.ImageScalingSize = New Size(40, 40)
        CxtMenuOrderStatus.Items.AddRange(New ToolStripItem() {ToolStripModifyOrder, ToolStripCancelOrder, Menu_ShowInWindow_1, Menu_ShowInWindow_2, Menu_ShowInWindow_3, Menu_ShowInWindow_4, Menu_ShowInWindow_5, Menu_ShowInWindow_6, Menu_ShowInWindow_7, Menu_ShowInWindow_8, Menu_ShowInWindow_9, Menu_ShowInWindow_10})
        CxtMenuOrderStatus.Name = "CxtMenuOrders"
        CxtMenuOrderStatus.Size = New Size(136, 268)
        ' 
        ' ToolStripModifyOrder
        ' 
        ToolStripModifyOrder.Name = "ToolStripModifyOrder"
        ToolStripModifyOrder.Size = New Size(135, 22)
        ToolStripModifyOrder.Text = "Modify"
        ' 
        ' ToolStripCancelOrder
        ' 
        ToolStripCancelOrder.Name = "ToolStripCancelOrder"
        ToolStripCancelOrder.Size = New Size(135, 22)
        ToolStripCancelOrder.Text = "Cancel"
        ' 
        ' Menu_ShowInWindow_1
        ' 
        Menu_ShowInWindow_1.Name = "Menu_ShowInWindow_1"
        Menu_ShowInWindow_1.Size = New Size(135, 22)
        Menu_ShowInWindow_1.Text = "Window_1"
        ' 
        ' Menu_ShowInWindow_2
        ' 
        Menu_ShowInWindow_2.Name = "Menu_ShowInWindow_2"
        Menu_ShowInWindow_2.Size = New Size(135, 22)
        Menu_ShowInWindow_2.Text = "Window_2"
        ' 
        ' Menu_ShowInWindow_3
        ' 
        Menu_ShowInWindow_3.Name = "Menu_ShowInWindow_3"
        Menu_ShowInWindow_3.Size = New Size(135, 22)
        Menu_ShowInWindow_3.Text = "Window_3"
        ' 
        ' Menu_ShowInWindow_4
        ' 
        Menu_ShowInWindow_4.Name = "Menu_ShowInWindow_4"
        Menu_ShowInWindow_4.Size = New Size(135, 22)
        Menu_ShowInWindow_4.Text = "Window_4"
        ' 
        ' Menu_ShowInWindow_5
        ' 
        Menu_ShowInWindow_5.Name = "Menu_ShowInWindow_5"
        Menu_ShowInWindow_5.Size = New Size(135, 22)
        Menu_ShowInWindow_5.Text = "Window_5"
        ' 
        ' Menu_ShowInWindow_6
        ' 
        Menu_ShowInWindow_6.Name = "Menu_ShowInWindow_6"
        Menu_ShowInWindow_6.Size = New Size(135, 22)
        Menu_ShowInWindow_6.Text = "Window_6"
        ' 
        ' Menu_ShowInWindow_7
        ' 
        Menu_ShowInWindow_7.Name = "Menu_ShowInWindow_7"
        Menu_ShowInWindow_7.Size = New Size(135, 22)
        Menu_ShowInWindow_7.Text = "Window_7"
        ' 
        ' Menu_ShowInWindow_8
        ' 
        Menu_ShowInWindow_8.Name = "Menu_ShowInWindow_8"
        Menu_ShowInWindow_8.Size = New Size(135, 22)
        Menu_ShowInWindow_8.Text = "Window_8"
        ' 
        ' Menu_ShowInWindow_9
        ' 
        Menu_ShowInWindow_9.Name = "Menu_ShowInWindow_9"
        Menu_ShowInWindow_9.Size = New Size(135, 22)
        Menu_ShowInWindow_9.Text = "Window_9"
        ' 
        ' Menu_ShowInWindow_10
        ' 
        Menu_ShowInWindow_10.Name = "Menu_ShowInWindow_10"
        Menu_ShowInWindow_10.Size = New Size(135, 22)
        Menu_ShowInWindow_10.Text = "Window_10"
        ' 
        ' Ctrl_AccountInfo
        ' 
        AutoScaleDimensions = New SizeF(96F, 96F)
        AutoScaleMode = AutoScaleMode.Dpi
        Controls.Add(SplitContainer3)
        Margin = New Padding(4, 3, 4, 3)
        Name = "Ctrl_AccountInfo"
        Size = New Size(950, 1446)
        SplitContainer3.Panel1.ResumeLayout(False)
        SplitContainer3.Panel2.ResumeLayout(False)
        CType(SplitContainer3, ComponentModel.ISupportInitialize).EndInit()
        SplitContainer3.ResumeLayout(False)
        SplitContainer1.Panel1.ResumeLayout(False)
        SplitContainer1.Panel2.ResumeLayout(False)
        CType(SplitContainer1, ComponentModel.ISupportInitialize).EndInit()
        SplitContainer1.ResumeLayout(False)
        CType(DgvHolding, ComponentModel.ISupportInitialize).EndInit()
        CxtMenuHoldings.ResumeLayout(False)
        SplitContainer2.Panel1.ResumeLayout(False)
        SplitContainer2.Panel2.ResumeLayout(False)
        CType(SplitContainer2, ComponentModel.ISupportInitialize).EndInit()
        SplitContainer2.ResumeLayout(False)
        CType(DgvOrderStatus, ComponentModel.ISupportInitialize).EndInit()
        CxtMenuOrderStatus.ResumeLayout(False)
        ResumeLayout(False)
    End Sub
    Friend WithEvents SplitContainer3 As SplitContainer
    Public WithEvents ListAccountInfo As ListBox
    Friend WithEvents SplitContainer1 As SplitContainer
    Public WithEvents DgvHolding As DataGridView
    Friend WithEvents SplitContainer2 As SplitContainer
    Public WithEvents DgvOrderStatus As DataGridView
    Friend WithEvents CxtMenuHoldings As ContextMenuStrip
    Friend WithEvents BuyToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents SellToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents CxtMenuOrderStatus As ContextMenuStrip
    Friend WithEvents ToolStripModifyOrder As ToolStripMenuItem
    Friend WithEvents ToolStripCancelOrder As ToolStripMenuItem
    Public WithEvents ListBoxEvents As ListBox
    Friend WithEvents BtnClearActivity As Button
    Friend WithEvents Menu_ShowInWindows_1 As ToolStripMenuItem
    Friend WithEvents Menu_ShowInWindows_2 As ToolStripMenuItem
    Friend WithEvents Menu_ShowInWindows_3 As ToolStripMenuItem
    Friend WithEvents Menu_ShowInWindow_1 As ToolStripMenuItem
    Friend WithEvents Menu_ShowInWindow_2 As ToolStripMenuItem
    Friend WithEvents Menu_ShowInWindow_3 As ToolStripMenuItem
    Friend WithEvents ColAccountName As DataGridViewTextBoxColumn
    Friend WithEvents ColSymbol As DataGridViewTextBoxColumn
    Friend WithEvents ColNews As DataGridViewTextBoxColumn
    Friend WithEvents ColNewsAge As DataGridViewTextBoxColumn
    Friend WithEvents ColDescription As DataGridViewTextBoxColumn
    Friend WithEvents ColStatus As DataGridViewTextBoxColumn
    Friend WithEvents ColQty As DataGridViewTextBoxColumn
    Friend WithEvents ColQtyNoOrder As DataGridViewTextBoxColumn
    Friend WithEvents ColSettled As DataGridViewTextBoxColumn
    Friend WithEvents ColAvgCost As DataGridViewTextBoxColumn
    Friend WithEvents ColPrice As DataGridViewTextBoxColumn
    Friend WithEvents Col_Change As DataGridViewTextBoxColumn
    Friend WithEvents Col_PctChange As DataGridViewTextBoxColumn
    Friend WithEvents ColPLPerShare As DataGridViewTextBoxColumn
    Friend WithEvents ColPL As DataGridViewTextBoxColumn
    Friend WithEvents ColMktValue As DataGridViewTextBoxColumn
    Friend WithEvents ColBookValue As DataGridViewTextBoxColumn
    Friend WithEvents ColServerNote_H As DataGridViewTextBoxColumn
    Friend WithEvents ColUserNote_H As DataGridViewTextBoxColumn
    Friend WithEvents ColPctOfPF As DataGridViewTextBoxColumn
    Friend WithEvents ColReason As DataGridViewTextBoxColumn
    Friend WithEvents ColOrderAccountName As DataGridViewTextBoxColumn
    Friend WithEvents ColOrderSymbol As DataGridViewTextBoxColumn
    Friend WithEvents ColCancel As DataGridViewButtonColumn
    Friend WithEvents ColOrderNews As DataGridViewTextBoxColumn
    Friend WithEvents ColOrderNewsAge As DataGridViewTextBoxColumn
    Friend WithEvents ColOrderBidAsk As DataGridViewTextBoxColumn
    Friend WithEvents ColOrderAction As DataGridViewTextBoxColumn
    Friend WithEvents ColOrderType As DataGridViewTextBoxColumn
    Friend WithEvents ColOrderDuration As DataGridViewTextBoxColumn
    Friend WithEvents ColQtyOrder As DataGridViewTextBoxColumn
    Friend WithEvents ColOrderPrice As DataGridViewTextBoxColumn
    Friend WithEvents ColOrdersLastPrice As DataGridViewTextBoxColumn
    Friend WithEvents ColFilledInfo As DataGridViewTextBoxColumn
    Friend WithEvents ColQtyFilled As DataGridViewTextBoxColumn
    Friend WithEvents ColAvgFilledPrice As DataGridViewTextBoxColumn
    Friend WithEvents ColOrderStatus As DataGridViewTextBoxColumn
    Friend WithEvents ColModify As DataGridViewButtonColumn
    Friend WithEvents ColOrderExpireDate As DataGridViewTextBoxColumn
    Friend WithEvents ColSubmitTime As DataGridViewTextBoxColumn
    Friend WithEvents ColServerNote_O As DataGridViewTextBoxColumn
    Friend WithEvents ColUserNote_O As DataGridViewTextBoxColumn
    Friend WithEvents ColOrderReason As DataGridViewTextBoxColumn
    Friend WithEvents ColOrderID As DataGridViewTextBoxColumn
    Friend WithEvents Menu_ShowInWindows_4 As ToolStripMenuItem
    Friend WithEvents Menu_ShowInWindows_5 As ToolStripMenuItem
    Friend WithEvents Menu_ShowInWindows_6 As ToolStripMenuItem
    Friend WithEvents Menu_ShowInWindows_7 As ToolStripMenuItem
    Friend WithEvents Menu_ShowInWindows_8 As ToolStripMenuItem
    Friend WithEvents Menu_ShowInWindows_9 As ToolStripMenuItem
    Friend WithEvents Menu_ShowInWindows_10 As ToolStripMenuItem
    Public WithEvents Btn_EditAccountHoldings As Button
    Public WithEvents Btn_EditAccountOrders As Button
    Friend WithEvents Menu_ShowInWindow_4 As ToolStripMenuItem
    Friend WithEvents Menu_ShowInWindow_5 As ToolStripMenuItem
    Friend WithEvents Menu_ShowInWindow_6 As ToolStripMenuItem
    Friend WithEvents Menu_ShowInWindow_7 As ToolStripMenuItem
    Friend WithEvents Menu_ShowInWindow_8 As ToolStripMenuItem
    Friend WithEvents Menu_ShowInWindow_9 As ToolStripMenuItem
    Friend WithEvents Menu_ShowInWindow_10 As ToolStripMenuItem
End Class
