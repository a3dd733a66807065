<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Level2Control
    Inherits System.Windows.Forms.UserControl

    'UserControl 覆寫 Dispose 以清除元件清單。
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

    '為 Windows Form 設計工具的必要項
    Private components As System.ComponentModel.IContainer

    '注意: 以下為 Windows Form 設計工具所需的程序
    '可以使用 Windows Form 設計工具進行修改。
    '請初利用程式碼編輯器進行修改。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle12 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle13 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle31 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle32 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle33 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle34 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle8 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle35 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle36 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle37 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle38 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle9 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle10 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle11 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle14 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle15 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.SpltL2ByOrder = New System.Windows.Forms.SplitContainer()
        Me.Grid_Bid = New System.Windows.Forms.DataGridView()
        Me.Column8 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column9 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column10 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column11 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn9 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Grid_Ask = New System.Windows.Forms.DataGridView()
        Me.DataGridViewTextBoxColumn1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn3 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn4 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column12 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.SpltL2ByPrice = New System.Windows.Forms.SplitContainer()
        Me.Grid_BidByPrice = New System.Windows.Forms.DataGridView()
        Me.DataGridViewTextBoxColumn10 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn11 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn12 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn13 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn14 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.txt_Symbol = New System.Windows.Forms.TextBox()
        Me.Grid_AskByPrice = New System.Windows.Forms.DataGridView()
        Me.DataGridViewTextBoxColumn15 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn16 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn17 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn18 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn19 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Split_L2 = New System.Windows.Forms.SplitContainer()
        CType(Me.SpltL2ByOrder, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SpltL2ByOrder.Panel1.SuspendLayout()
        Me.SpltL2ByOrder.Panel2.SuspendLayout()
        Me.SpltL2ByOrder.SuspendLayout()
        CType(Me.Grid_Bid, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Grid_Ask, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SpltL2ByPrice, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SpltL2ByPrice.Panel1.SuspendLayout()
        Me.SpltL2ByPrice.Panel2.SuspendLayout()
        Me.SpltL2ByPrice.SuspendLayout()
        CType(Me.Grid_BidByPrice, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Grid_AskByPrice, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Split_L2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Split_L2.Panel1.SuspendLayout()
        Me.Split_L2.Panel2.SuspendLayout()
        Me.Split_L2.SuspendLayout()
        Me.SuspendLayout()
        '
        'SpltL2ByOrder
        '
        Me.SpltL2ByOrder.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SpltL2ByOrder.Location = New System.Drawing.Point(0, 0)
        Me.SpltL2ByOrder.Margin = New System.Windows.Forms.Padding(0)
        Me.SpltL2ByOrder.Name = "SpltL2ByOrder"
        '
        'SpltL2ByOrder.Panel1
        '
        Me.SpltL2ByOrder.Panel1.Controls.Add(Me.Grid_Bid)
        '
        'SpltL2ByOrder.Panel2
        '
        Me.SpltL2ByOrder.Panel2.Controls.Add(Me.Grid_Ask)
        Me.SpltL2ByOrder.Size = New System.Drawing.Size(587, 663)
        Me.SpltL2ByOrder.SplitterDistance = 291
        Me.SpltL2ByOrder.SplitterWidth = 1
        Me.SpltL2ByOrder.TabIndex = 0
        '
        'Grid_Bid
        '
        Me.Grid_Bid.AllowUserToAddRows = False
        Me.Grid_Bid.AllowUserToDeleteRows = False
        Me.Grid_Bid.AllowUserToResizeRows = False
        DataGridViewCellStyle1.ForeColor = System.Drawing.Color.Black
        Me.Grid_Bid.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle1
        Me.Grid_Bid.BackgroundColor = System.Drawing.SystemColors.ControlText
        Me.Grid_Bid.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.Grid_Bid.CellBorderStyle = System.Windows.Forms.DataGridViewCellBorderStyle.None
        Me.Grid_Bid.ColumnHeadersHeight = 8
        Me.Grid_Bid.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.Grid_Bid.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Column8, Me.Column9, Me.Column10, Me.Column11, Me.DataGridViewTextBoxColumn9})
        DataGridViewCellStyle12.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle12.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle12.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.5!)
        DataGridViewCellStyle12.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle12.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle12.SelectionForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle12.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.Grid_Bid.DefaultCellStyle = DataGridViewCellStyle12
        Me.Grid_Bid.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Grid_Bid.EditMode = System.Windows.Forms.DataGridViewEditMode.EditProgrammatically
        Me.Grid_Bid.Location = New System.Drawing.Point(0, 0)
        Me.Grid_Bid.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.Grid_Bid.MultiSelect = False
        Me.Grid_Bid.Name = "Grid_Bid"
        Me.Grid_Bid.ReadOnly = True
        DataGridViewCellStyle13.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle13.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle13.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        DataGridViewCellStyle13.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle13.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle13.SelectionForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle13.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.Grid_Bid.RowHeadersDefaultCellStyle = DataGridViewCellStyle13
        Me.Grid_Bid.RowHeadersVisible = False
        Me.Grid_Bid.RowHeadersWidth = 82
        Me.Grid_Bid.RowTemplate.Height = 18
        Me.Grid_Bid.RowTemplate.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.Grid_Bid.ScrollBars = System.Windows.Forms.ScrollBars.None
        Me.Grid_Bid.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.Grid_Bid.ShowCellErrors = False
        Me.Grid_Bid.ShowCellToolTips = False
        Me.Grid_Bid.ShowEditingIcon = False
        Me.Grid_Bid.Size = New System.Drawing.Size(291, 663)
        Me.Grid_Bid.TabIndex = 0
        Me.Grid_Bid.Tag = "Grid_Bid"
        '
        'Column8
        '
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.Column8.DefaultCellStyle = DataGridViewCellStyle2
        Me.Column8.HeaderText = ""
        Me.Column8.MinimumWidth = 25
        Me.Column8.Name = "Column8"
        Me.Column8.ReadOnly = True
        Me.Column8.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.Column8.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Column8.Width = 25
        '
        'Column9
        '
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.Column9.DefaultCellStyle = DataGridViewCellStyle3
        Me.Column9.HeaderText = ""
        Me.Column9.MinimumWidth = 45
        Me.Column9.Name = "Column9"
        Me.Column9.ReadOnly = True
        Me.Column9.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.Column9.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Column9.Width = 45
        '
        'Column10
        '
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.Column10.DefaultCellStyle = DataGridViewCellStyle4
        Me.Column10.HeaderText = ""
        Me.Column10.MinimumWidth = 45
        Me.Column10.Name = "Column10"
        Me.Column10.ReadOnly = True
        Me.Column10.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.Column10.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Column10.Width = 45
        '
        'Column11
        '
        Me.Column11.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.Column11.DefaultCellStyle = DataGridViewCellStyle5
        Me.Column11.HeaderText = ""
        Me.Column11.MinimumWidth = 10
        Me.Column11.Name = "Column11"
        Me.Column11.ReadOnly = True
        Me.Column11.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.Column11.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'DataGridViewTextBoxColumn9
        '
        Me.DataGridViewTextBoxColumn9.HeaderText = ""
        Me.DataGridViewTextBoxColumn9.MinimumWidth = 10
        Me.DataGridViewTextBoxColumn9.Name = "DataGridViewTextBoxColumn9"
        Me.DataGridViewTextBoxColumn9.ReadOnly = True
        Me.DataGridViewTextBoxColumn9.Visible = False
        Me.DataGridViewTextBoxColumn9.Width = 10
        '
        'Grid_Ask
        '
        Me.Grid_Ask.AllowUserToAddRows = False
        Me.Grid_Ask.AllowUserToDeleteRows = False
        Me.Grid_Ask.AllowUserToResizeRows = False
        Me.Grid_Ask.BackgroundColor = System.Drawing.SystemColors.ControlText
        Me.Grid_Ask.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.Grid_Ask.CellBorderStyle = System.Windows.Forms.DataGridViewCellBorderStyle.None
        Me.Grid_Ask.ColumnHeadersHeight = 8
        Me.Grid_Ask.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.Grid_Ask.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewTextBoxColumn1, Me.DataGridViewTextBoxColumn2, Me.DataGridViewTextBoxColumn3, Me.DataGridViewTextBoxColumn4, Me.Column12})
        DataGridViewCellStyle31.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle31.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle31.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.5!)
        DataGridViewCellStyle31.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle31.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle31.SelectionForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle31.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.Grid_Ask.DefaultCellStyle = DataGridViewCellStyle31
        Me.Grid_Ask.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Grid_Ask.EditMode = System.Windows.Forms.DataGridViewEditMode.EditProgrammatically
        Me.Grid_Ask.Location = New System.Drawing.Point(0, 0)
        Me.Grid_Ask.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.Grid_Ask.MultiSelect = False
        Me.Grid_Ask.Name = "Grid_Ask"
        Me.Grid_Ask.ReadOnly = True
        Me.Grid_Ask.RowHeadersVisible = False
        Me.Grid_Ask.RowHeadersWidth = 82
        Me.Grid_Ask.RowTemplate.Height = 18
        Me.Grid_Ask.RowTemplate.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.Grid_Ask.ScrollBars = System.Windows.Forms.ScrollBars.None
        Me.Grid_Ask.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.Grid_Ask.ShowCellErrors = False
        Me.Grid_Ask.ShowCellToolTips = False
        Me.Grid_Ask.ShowEditingIcon = False
        Me.Grid_Ask.Size = New System.Drawing.Size(295, 663)
        Me.Grid_Ask.TabIndex = 1
        '
        'DataGridViewTextBoxColumn1
        '
        Me.DataGridViewTextBoxColumn1.HeaderText = ""
        Me.DataGridViewTextBoxColumn1.MinimumWidth = 25
        Me.DataGridViewTextBoxColumn1.Name = "DataGridViewTextBoxColumn1"
        Me.DataGridViewTextBoxColumn1.ReadOnly = True
        Me.DataGridViewTextBoxColumn1.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DataGridViewTextBoxColumn1.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.DataGridViewTextBoxColumn1.Width = 25
        '
        'DataGridViewTextBoxColumn2
        '
        DataGridViewCellStyle32.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.DataGridViewTextBoxColumn2.DefaultCellStyle = DataGridViewCellStyle32
        Me.DataGridViewTextBoxColumn2.HeaderText = ""
        Me.DataGridViewTextBoxColumn2.MinimumWidth = 45
        Me.DataGridViewTextBoxColumn2.Name = "DataGridViewTextBoxColumn2"
        Me.DataGridViewTextBoxColumn2.ReadOnly = True
        Me.DataGridViewTextBoxColumn2.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DataGridViewTextBoxColumn2.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.DataGridViewTextBoxColumn2.Width = 45
        '
        'DataGridViewTextBoxColumn3
        '
        DataGridViewCellStyle33.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.DataGridViewTextBoxColumn3.DefaultCellStyle = DataGridViewCellStyle33
        Me.DataGridViewTextBoxColumn3.HeaderText = ""
        Me.DataGridViewTextBoxColumn3.MinimumWidth = 45
        Me.DataGridViewTextBoxColumn3.Name = "DataGridViewTextBoxColumn3"
        Me.DataGridViewTextBoxColumn3.ReadOnly = True
        Me.DataGridViewTextBoxColumn3.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DataGridViewTextBoxColumn3.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.DataGridViewTextBoxColumn3.Width = 45
        '
        'DataGridViewTextBoxColumn4
        '
        Me.DataGridViewTextBoxColumn4.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        DataGridViewCellStyle34.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.DataGridViewTextBoxColumn4.DefaultCellStyle = DataGridViewCellStyle34
        Me.DataGridViewTextBoxColumn4.HeaderText = ""
        Me.DataGridViewTextBoxColumn4.MinimumWidth = 10
        Me.DataGridViewTextBoxColumn4.Name = "DataGridViewTextBoxColumn4"
        Me.DataGridViewTextBoxColumn4.ReadOnly = True
        Me.DataGridViewTextBoxColumn4.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DataGridViewTextBoxColumn4.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'Column12
        '
        Me.Column12.HeaderText = ""
        Me.Column12.MinimumWidth = 10
        Me.Column12.Name = "Column12"
        Me.Column12.ReadOnly = True
        Me.Column12.Visible = False
        Me.Column12.Width = 10
        '
        'SpltL2ByPrice
        '
        Me.SpltL2ByPrice.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SpltL2ByPrice.Location = New System.Drawing.Point(0, 0)
        Me.SpltL2ByPrice.Margin = New System.Windows.Forms.Padding(0)
        Me.SpltL2ByPrice.Name = "SpltL2ByPrice"
        '
        'SpltL2ByPrice.Panel1
        '
        Me.SpltL2ByPrice.Panel1.Controls.Add(Me.Grid_BidByPrice)
        '
        'SpltL2ByPrice.Panel2
        '
        Me.SpltL2ByPrice.Panel2.Controls.Add(Me.txt_Symbol)
        Me.SpltL2ByPrice.Panel2.Controls.Add(Me.Grid_AskByPrice)
        Me.SpltL2ByPrice.Size = New System.Drawing.Size(587, 85)
        Me.SpltL2ByPrice.SplitterDistance = 291
        Me.SpltL2ByPrice.SplitterWidth = 1
        Me.SpltL2ByPrice.TabIndex = 0
        '
        'Grid_BidByPrice
        '
        Me.Grid_BidByPrice.AllowUserToAddRows = False
        Me.Grid_BidByPrice.AllowUserToDeleteRows = False
        Me.Grid_BidByPrice.AllowUserToResizeRows = False
        DataGridViewCellStyle6.BackColor = System.Drawing.Color.Black
        DataGridViewCellStyle6.ForeColor = System.Drawing.Color.Black
        DataGridViewCellStyle6.SelectionBackColor = System.Drawing.Color.Silver
        DataGridViewCellStyle6.SelectionForeColor = System.Drawing.Color.Black
        Me.Grid_BidByPrice.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle6
        Me.Grid_BidByPrice.BackgroundColor = System.Drawing.SystemColors.ControlText
        Me.Grid_BidByPrice.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.Grid_BidByPrice.CellBorderStyle = System.Windows.Forms.DataGridViewCellBorderStyle.None
        Me.Grid_BidByPrice.ColumnHeadersHeight = 8
        Me.Grid_BidByPrice.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.Grid_BidByPrice.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewTextBoxColumn10, Me.DataGridViewTextBoxColumn11, Me.DataGridViewTextBoxColumn12, Me.DataGridViewTextBoxColumn13, Me.DataGridViewTextBoxColumn14})
        DataGridViewCellStyle7.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle7.BackColor = System.Drawing.Color.Black
        DataGridViewCellStyle7.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.5!)
        DataGridViewCellStyle7.ForeColor = System.Drawing.Color.Black
        DataGridViewCellStyle7.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle7.SelectionForeColor = System.Drawing.Color.Black
        DataGridViewCellStyle7.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.Grid_BidByPrice.DefaultCellStyle = DataGridViewCellStyle7
        Me.Grid_BidByPrice.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Grid_BidByPrice.EditMode = System.Windows.Forms.DataGridViewEditMode.EditProgrammatically
        Me.Grid_BidByPrice.Location = New System.Drawing.Point(0, 0)
        Me.Grid_BidByPrice.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.Grid_BidByPrice.MultiSelect = False
        Me.Grid_BidByPrice.Name = "Grid_BidByPrice"
        Me.Grid_BidByPrice.ReadOnly = True
        DataGridViewCellStyle8.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle8.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        DataGridViewCellStyle8.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle8.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle8.SelectionForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle8.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.Grid_BidByPrice.RowHeadersDefaultCellStyle = DataGridViewCellStyle8
        Me.Grid_BidByPrice.RowHeadersVisible = False
        Me.Grid_BidByPrice.RowHeadersWidth = 82
        Me.Grid_BidByPrice.RowTemplate.Height = 14
        Me.Grid_BidByPrice.RowTemplate.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.Grid_BidByPrice.ScrollBars = System.Windows.Forms.ScrollBars.None
        Me.Grid_BidByPrice.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.Grid_BidByPrice.ShowCellErrors = False
        Me.Grid_BidByPrice.ShowCellToolTips = False
        Me.Grid_BidByPrice.ShowEditingIcon = False
        Me.Grid_BidByPrice.Size = New System.Drawing.Size(291, 85)
        Me.Grid_BidByPrice.TabIndex = 0
        '
        'DataGridViewTextBoxColumn10
        '
        DataGridViewCellStyle35.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.DataGridViewTextBoxColumn10.DefaultCellStyle = DataGridViewCellStyle35
        Me.DataGridViewTextBoxColumn10.HeaderText = ""
        Me.DataGridViewTextBoxColumn10.MinimumWidth = 10
        Me.DataGridViewTextBoxColumn10.Name = "DataGridViewTextBoxColumn10"
        Me.DataGridViewTextBoxColumn10.ReadOnly = True
        Me.DataGridViewTextBoxColumn10.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DataGridViewTextBoxColumn10.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.DataGridViewTextBoxColumn10.Width = 30
        '
        'DataGridViewTextBoxColumn11
        '
        DataGridViewCellStyle36.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.DataGridViewTextBoxColumn11.DefaultCellStyle = DataGridViewCellStyle36
        Me.DataGridViewTextBoxColumn11.HeaderText = ""
        Me.DataGridViewTextBoxColumn11.MinimumWidth = 10
        Me.DataGridViewTextBoxColumn11.Name = "DataGridViewTextBoxColumn11"
        Me.DataGridViewTextBoxColumn11.ReadOnly = True
        Me.DataGridViewTextBoxColumn11.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DataGridViewTextBoxColumn11.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.DataGridViewTextBoxColumn11.Width = 40
        '
        'DataGridViewTextBoxColumn12
        '
        DataGridViewCellStyle37.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.DataGridViewTextBoxColumn12.DefaultCellStyle = DataGridViewCellStyle37
        Me.DataGridViewTextBoxColumn12.HeaderText = ""
        Me.DataGridViewTextBoxColumn12.MinimumWidth = 10
        Me.DataGridViewTextBoxColumn12.Name = "DataGridViewTextBoxColumn12"
        Me.DataGridViewTextBoxColumn12.ReadOnly = True
        Me.DataGridViewTextBoxColumn12.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DataGridViewTextBoxColumn12.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.DataGridViewTextBoxColumn12.Width = 40
        '
        'DataGridViewTextBoxColumn13
        '
        Me.DataGridViewTextBoxColumn13.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        DataGridViewCellStyle38.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.DataGridViewTextBoxColumn13.DefaultCellStyle = DataGridViewCellStyle38
        Me.DataGridViewTextBoxColumn13.HeaderText = ""
        Me.DataGridViewTextBoxColumn13.MinimumWidth = 10
        Me.DataGridViewTextBoxColumn13.Name = "DataGridViewTextBoxColumn13"
        Me.DataGridViewTextBoxColumn13.ReadOnly = True
        Me.DataGridViewTextBoxColumn13.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DataGridViewTextBoxColumn13.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'DataGridViewTextBoxColumn14
        '
        Me.DataGridViewTextBoxColumn14.HeaderText = ""
        Me.DataGridViewTextBoxColumn14.MinimumWidth = 10
        Me.DataGridViewTextBoxColumn14.Name = "DataGridViewTextBoxColumn14"
        Me.DataGridViewTextBoxColumn14.ReadOnly = True
        Me.DataGridViewTextBoxColumn14.Visible = False
        Me.DataGridViewTextBoxColumn14.Width = 200
        '
        'txt_Symbol
        '
        Me.txt_Symbol.AllowDrop = True
        Me.txt_Symbol.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txt_Symbol.Location = New System.Drawing.Point(18, 23)
        Me.txt_Symbol.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.txt_Symbol.Name = "txt_Symbol"
        Me.txt_Symbol.Size = New System.Drawing.Size(59, 23)
        Me.txt_Symbol.TabIndex = 26
        '
        'Grid_AskByPrice
        '
        Me.Grid_AskByPrice.AllowUserToAddRows = False
        Me.Grid_AskByPrice.AllowUserToDeleteRows = False
        Me.Grid_AskByPrice.AllowUserToResizeRows = False
        DataGridViewCellStyle9.BackColor = System.Drawing.Color.Black
        DataGridViewCellStyle9.ForeColor = System.Drawing.Color.Black
        DataGridViewCellStyle9.SelectionBackColor = System.Drawing.Color.Silver
        DataGridViewCellStyle9.SelectionForeColor = System.Drawing.Color.Black
        Me.Grid_AskByPrice.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle9
        Me.Grid_AskByPrice.BackgroundColor = System.Drawing.SystemColors.ControlText
        Me.Grid_AskByPrice.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.Grid_AskByPrice.CellBorderStyle = System.Windows.Forms.DataGridViewCellBorderStyle.None
        Me.Grid_AskByPrice.ColumnHeadersHeight = 8
        Me.Grid_AskByPrice.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.Grid_AskByPrice.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewTextBoxColumn15, Me.DataGridViewTextBoxColumn16, Me.DataGridViewTextBoxColumn17, Me.DataGridViewTextBoxColumn18, Me.DataGridViewTextBoxColumn19})
        DataGridViewCellStyle10.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle10.BackColor = System.Drawing.Color.Black
        DataGridViewCellStyle10.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.5!)
        DataGridViewCellStyle10.ForeColor = System.Drawing.Color.Black
        DataGridViewCellStyle10.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle10.SelectionForeColor = System.Drawing.Color.Black
        DataGridViewCellStyle10.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.Grid_AskByPrice.DefaultCellStyle = DataGridViewCellStyle10
        Me.Grid_AskByPrice.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Grid_AskByPrice.EditMode = System.Windows.Forms.DataGridViewEditMode.EditProgrammatically
        Me.Grid_AskByPrice.Location = New System.Drawing.Point(0, 0)
        Me.Grid_AskByPrice.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.Grid_AskByPrice.MultiSelect = False
        Me.Grid_AskByPrice.Name = "Grid_AskByPrice"
        Me.Grid_AskByPrice.ReadOnly = True
        Me.Grid_AskByPrice.RowHeadersVisible = False
        Me.Grid_AskByPrice.RowHeadersWidth = 82
        Me.Grid_AskByPrice.RowTemplate.Height = 14
        Me.Grid_AskByPrice.RowTemplate.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.Grid_AskByPrice.ScrollBars = System.Windows.Forms.ScrollBars.None
        Me.Grid_AskByPrice.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.Grid_AskByPrice.ShowCellErrors = False
        Me.Grid_AskByPrice.ShowCellToolTips = False
        Me.Grid_AskByPrice.ShowEditingIcon = False
        Me.Grid_AskByPrice.Size = New System.Drawing.Size(295, 85)
        Me.Grid_AskByPrice.TabIndex = 1
        '
        'DataGridViewTextBoxColumn15
        '
        Me.DataGridViewTextBoxColumn15.HeaderText = ""
        Me.DataGridViewTextBoxColumn15.MinimumWidth = 10
        Me.DataGridViewTextBoxColumn15.Name = "DataGridViewTextBoxColumn15"
        Me.DataGridViewTextBoxColumn15.ReadOnly = True
        Me.DataGridViewTextBoxColumn15.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DataGridViewTextBoxColumn15.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.DataGridViewTextBoxColumn15.Width = 30
        '
        'DataGridViewTextBoxColumn16
        '
        DataGridViewCellStyle11.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.DataGridViewTextBoxColumn16.DefaultCellStyle = DataGridViewCellStyle11
        Me.DataGridViewTextBoxColumn16.HeaderText = ""
        Me.DataGridViewTextBoxColumn16.MinimumWidth = 10
        Me.DataGridViewTextBoxColumn16.Name = "DataGridViewTextBoxColumn16"
        Me.DataGridViewTextBoxColumn16.ReadOnly = True
        Me.DataGridViewTextBoxColumn16.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DataGridViewTextBoxColumn16.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.DataGridViewTextBoxColumn16.Width = 40
        '
        'DataGridViewTextBoxColumn17
        '
        DataGridViewCellStyle14.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.DataGridViewTextBoxColumn17.DefaultCellStyle = DataGridViewCellStyle14
        Me.DataGridViewTextBoxColumn17.HeaderText = ""
        Me.DataGridViewTextBoxColumn17.MinimumWidth = 10
        Me.DataGridViewTextBoxColumn17.Name = "DataGridViewTextBoxColumn17"
        Me.DataGridViewTextBoxColumn17.ReadOnly = True
        Me.DataGridViewTextBoxColumn17.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DataGridViewTextBoxColumn17.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.DataGridViewTextBoxColumn17.Width = 40
        '
        'DataGridViewTextBoxColumn18
        '
        Me.DataGridViewTextBoxColumn18.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        DataGridViewCellStyle15.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.DataGridViewTextBoxColumn18.DefaultCellStyle = DataGridViewCellStyle15
        Me.DataGridViewTextBoxColumn18.HeaderText = ""
        Me.DataGridViewTextBoxColumn18.MinimumWidth = 10
        Me.DataGridViewTextBoxColumn18.Name = "DataGridViewTextBoxColumn18"
        Me.DataGridViewTextBoxColumn18.ReadOnly = True
        Me.DataGridViewTextBoxColumn18.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DataGridViewTextBoxColumn18.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'DataGridViewTextBoxColumn19
        '
        Me.DataGridViewTextBoxColumn19.HeaderText = ""
        Me.DataGridViewTextBoxColumn19.MinimumWidth = 10
        Me.DataGridViewTextBoxColumn19.Name = "DataGridViewTextBoxColumn19"
        Me.DataGridViewTextBoxColumn19.ReadOnly = True
        Me.DataGridViewTextBoxColumn19.Visible = False
        Me.DataGridViewTextBoxColumn19.Width = 200
        '
        'Split_L2
        '
        Me.Split_L2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Split_L2.FixedPanel = System.Windows.Forms.FixedPanel.Panel1
        Me.Split_L2.Location = New System.Drawing.Point(0, 0)
        Me.Split_L2.Name = "Split_L2"
        Me.Split_L2.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'Split_L2.Panel1
        '
        Me.Split_L2.Panel1.Controls.Add(Me.SpltL2ByPrice)
        '
        'Split_L2.Panel2
        '
        Me.Split_L2.Panel2.Controls.Add(Me.SpltL2ByOrder)
        Me.Split_L2.Size = New System.Drawing.Size(587, 752)
        Me.Split_L2.SplitterDistance = 85
        Me.Split_L2.TabIndex = 1
        '
        'Level2Control
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.Split_L2)
        Me.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.Name = "Level2Control"
        Me.Size = New System.Drawing.Size(587, 752)
        Me.SpltL2ByOrder.Panel1.ResumeLayout(False)
        Me.SpltL2ByOrder.Panel2.ResumeLayout(False)
        CType(Me.SpltL2ByOrder, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SpltL2ByOrder.ResumeLayout(False)
        CType(Me.Grid_Bid, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Grid_Ask, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SpltL2ByPrice.Panel1.ResumeLayout(False)
        Me.SpltL2ByPrice.Panel2.ResumeLayout(False)
        Me.SpltL2ByPrice.Panel2.PerformLayout()
        CType(Me.SpltL2ByPrice, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SpltL2ByPrice.ResumeLayout(False)
        CType(Me.Grid_BidByPrice, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Grid_AskByPrice, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Split_L2.Panel1.ResumeLayout(False)
        Me.Split_L2.Panel2.ResumeLayout(False)
        CType(Me.Split_L2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Split_L2.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents SpltL2ByOrder As System.Windows.Forms.SplitContainer
    Friend WithEvents Grid_Bid As System.Windows.Forms.DataGridView
    Friend WithEvents Grid_Ask As System.Windows.Forms.DataGridView
    Friend WithEvents SpltL2ByPrice As System.Windows.Forms.SplitContainer
    Friend WithEvents Grid_BidByPrice As System.Windows.Forms.DataGridView
    Friend WithEvents Grid_AskByPrice As System.Windows.Forms.DataGridView
    Friend WithEvents DataGridViewTextBoxColumn15 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn16 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn17 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn18 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn19 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn10 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn11 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn12 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn13 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn14 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents txt_Symbol As System.Windows.Forms.TextBox
    Friend WithEvents Column8 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column9 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column10 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column11 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn9 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn3 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn4 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column12 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Split_L2 As System.Windows.Forms.SplitContainer

End Class
