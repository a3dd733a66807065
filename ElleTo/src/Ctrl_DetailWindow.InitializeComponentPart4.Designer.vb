Partial Class Ctrl_DetailWindow
    Inherits System.Windows.Forms.UserControl

    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponentPart4()
        Dim DataGridViewCellStyle113 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle114 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle115 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle116 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle117 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle118 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle119 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle120 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle121 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle122 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle123 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle124 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle125 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle126 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle127 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle128 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle129 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle130 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle131 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle132 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle133 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle134 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle135 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle136 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle137 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle138 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        '
        'DataGridViewButtonColumn3
        '
        Me.DataGridViewButtonColumn3.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridViewButtonColumn3.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        Me.DataGridViewButtonColumn3.Width = 50
        '
        'DataGridViewButtonColumn4
        '
        Me.DataGridViewButtonColumn4.HeaderText = "Cancel"
        Me.DataGridViewButtonColumn4.MinimumWidth = 8
        Me.DataGridViewButtonColumn4.Name = "DataGridViewButtonColumn4"
        Me.DataGridViewButtonColumn4.Width = 52
        '
        'DataGridViewTextBoxColumn46
        '
        DataGridViewCellStyle113.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.DataGridViewTextBoxColumn46.DefaultCellStyle = DataGridViewCellStyle113
        Me.DataGridViewTextBoxColumn46.HeaderText = "SubmitTime"
        Me.DataGridViewTextBoxColumn46.MinimumWidth = 8
        Me.DataGridViewTextBoxColumn46.Name = "DataGridViewTextBoxColumn46"
        Me.DataGridViewTextBoxColumn46.Width = 120
        '
        'DataGridViewTextBoxColumn47
        '
        DataGridViewCellStyle114.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.DataGridViewTextBoxColumn47.DefaultCellStyle = DataGridViewCellStyle114
        Me.DataGridViewTextBoxColumn47.HeaderText = "ExpireDate"
        Me.DataGridViewTextBoxColumn47.MinimumWidth = 8
        Me.DataGridViewTextBoxColumn47.Name = "DataGridViewTextBoxColumn47"
        Me.DataGridViewTextBoxColumn47.Width = 80
        '
        'DataGridViewTextBoxColumn48
        '
        Me.DataGridViewTextBoxColumn48.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.DataGridViewTextBoxColumn48.HeaderText = "Reason"
        Me.DataGridViewTextBoxColumn48.MinimumWidth = 8
        Me.DataGridViewTextBoxColumn48.Name = "DataGridViewTextBoxColumn48"
        '
        'DataGridViewTextBoxColumn49
        '
        Me.DataGridViewTextBoxColumn49.HeaderText = "OrderID"
        Me.DataGridViewTextBoxColumn49.MinimumWidth = 8
        Me.DataGridViewTextBoxColumn49.Name = "DataGridViewTextBoxColumn49"
        Me.DataGridViewTextBoxColumn49.Visible = False
        Me.DataGridViewTextBoxColumn49.Width = 80
        '
        'TabPageOrdersFilled
        '
        Me.TabPageOrdersFilled.Controls.Add(Me.DgvOrdersFilled)
        Me.TabPageOrdersFilled.Location = New System.Drawing.Point(4, 24)
        Me.TabPageOrdersFilled.Name = "TabPageOrdersFilled"
        Me.TabPageOrdersFilled.Size = New System.Drawing.Size(307, 351)
        Me.TabPageOrdersFilled.TabIndex = 3
        Me.TabPageOrdersFilled.Text = "Filled"
        Me.TabPageOrdersFilled.UseVisualStyleBackColor = True
        '
        'DgvOrdersFilled
        '
        Me.DgvOrdersFilled.AllowUserToAddRows = False
        Me.DgvOrdersFilled.AllowUserToDeleteRows = False
        Me.DgvOrdersFilled.AllowUserToResizeRows = False
        Me.DgvOrdersFilled.BackgroundColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.DgvOrdersFilled.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DgvOrdersFilled.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewTextBoxColumn50, Me.DataGridViewTextBoxColumn51, Me.DataGridViewTextBoxColumn52, Me.DataGridViewTextBoxColumn53, Me.DataGridViewTextBoxColumn54, Me.DataGridViewTextBoxColumn55, Me.DataGridViewTextBoxColumn56, Me.DataGridViewTextBoxColumn57, Me.DataGridViewTextBoxColumn58, Me.DataGridViewTextBoxColumn59, Me.DataGridViewTextBoxColumn60, Me.DataGridViewTextBoxColumn61, Me.DataGridViewTextBoxColumn62, Me.DataGridViewTextBoxColumn63, Me.DataGridViewButtonColumn5, Me.DataGridViewButtonColumn6, Me.DataGridViewTextBoxColumn64, Me.DataGridViewTextBoxColumn65, Me.DataGridViewTextBoxColumn66, Me.DataGridViewTextBoxColumn67})
        Me.DgvOrdersFilled.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DgvOrdersFilled.GridColor = System.Drawing.Color.FromArgb(CType(CType(49, Byte), Integer), CType(CType(49, Byte), Integer), CType(CType(49, Byte), Integer))
        Me.DgvOrdersFilled.Location = New System.Drawing.Point(0, 0)
        Me.DgvOrdersFilled.Name = "DgvOrdersFilled"
        Me.DgvOrdersFilled.RowHeadersVisible = False
        Me.DgvOrdersFilled.RowHeadersWidth = 62
        DataGridViewCellStyle115.BackColor = System.Drawing.Color.Black
        DataGridViewCellStyle115.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        DataGridViewCellStyle115.ForeColor = System.Drawing.Color.White
        DataGridViewCellStyle115.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.DgvOrdersFilled.RowsDefaultCellStyle = DataGridViewCellStyle115
        Me.DgvOrdersFilled.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.DgvOrdersFilled.Size = New System.Drawing.Size(307, 351)
        Me.DgvOrdersFilled.TabIndex = 7
        '
        'DataGridViewTextBoxColumn50
        '
        Me.DataGridViewTextBoxColumn50.HeaderText = "AccountName"
        Me.DataGridViewTextBoxColumn50.MinimumWidth = 8
        Me.DataGridViewTextBoxColumn50.Name = "DataGridViewTextBoxColumn50"
        Me.DataGridViewTextBoxColumn50.Width = 150
        '
        'DataGridViewTextBoxColumn51
        '
        DataGridViewCellStyle116.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.DataGridViewTextBoxColumn51.DefaultCellStyle = DataGridViewCellStyle116
        Me.DataGridViewTextBoxColumn51.HeaderText = "Symbol"
        Me.DataGridViewTextBoxColumn51.MinimumWidth = 8
        Me.DataGridViewTextBoxColumn51.Name = "DataGridViewTextBoxColumn51"
        Me.DataGridViewTextBoxColumn51.Visible = False
        Me.DataGridViewTextBoxColumn51.Width = 65
        '
        'DataGridViewTextBoxColumn52
        '
        Me.DataGridViewTextBoxColumn52.HeaderText = "News"
        Me.DataGridViewTextBoxColumn52.MinimumWidth = 8
        Me.DataGridViewTextBoxColumn52.Name = "DataGridViewTextBoxColumn52"
        Me.DataGridViewTextBoxColumn52.Width = 40
        '
        'DataGridViewTextBoxColumn53
        '
        Me.DataGridViewTextBoxColumn53.HeaderText = "NewsAge"
        Me.DataGridViewTextBoxColumn53.MinimumWidth = 8
        Me.DataGridViewTextBoxColumn53.Name = "DataGridViewTextBoxColumn53"
        Me.DataGridViewTextBoxColumn53.Visible = False
        Me.DataGridViewTextBoxColumn53.Width = 150
        '
        'DataGridViewTextBoxColumn54
        '
        DataGridViewCellStyle117.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.DataGridViewTextBoxColumn54.DefaultCellStyle = DataGridViewCellStyle117
        Me.DataGridViewTextBoxColumn54.HeaderText = "Exchange"
        Me.DataGridViewTextBoxColumn54.MinimumWidth = 8
        Me.DataGridViewTextBoxColumn54.Name = "DataGridViewTextBoxColumn54"
        Me.DataGridViewTextBoxColumn54.Width = 30
        '
        'DataGridViewTextBoxColumn55
        '
        DataGridViewCellStyle118.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.DataGridViewTextBoxColumn55.DefaultCellStyle = DataGridViewCellStyle118
        Me.DataGridViewTextBoxColumn55.HeaderText = "Bid/Ask"
        Me.DataGridViewTextBoxColumn55.MinimumWidth = 8
        Me.DataGridViewTextBoxColumn55.Name = "DataGridViewTextBoxColumn55"
        Me.DataGridViewTextBoxColumn55.Width = 60
        '
        'DataGridViewTextBoxColumn56
        '
        DataGridViewCellStyle119.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.DataGridViewTextBoxColumn56.DefaultCellStyle = DataGridViewCellStyle119
        Me.DataGridViewTextBoxColumn56.HeaderText = "Action"
        Me.DataGridViewTextBoxColumn56.MinimumWidth = 8
        Me.DataGridViewTextBoxColumn56.Name = "DataGridViewTextBoxColumn56"
        Me.DataGridViewTextBoxColumn56.Width = 60
        '
        'DataGridViewTextBoxColumn57
        '
        DataGridViewCellStyle120.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.DataGridViewTextBoxColumn57.DefaultCellStyle = DataGridViewCellStyle120
        Me.DataGridViewTextBoxColumn57.HeaderText = "OrderType"
        Me.DataGridViewTextBoxColumn57.MinimumWidth = 8
        Me.DataGridViewTextBoxColumn57.Name = "DataGridViewTextBoxColumn57"
        Me.DataGridViewTextBoxColumn57.Width = 60
        '
        'DataGridViewTextBoxColumn58
        '
        DataGridViewCellStyle121.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.DataGridViewTextBoxColumn58.DefaultCellStyle = DataGridViewCellStyle121
        Me.DataGridViewTextBoxColumn58.HeaderText = "GTC"
        Me.DataGridViewTextBoxColumn58.MinimumWidth = 8
        Me.DataGridViewTextBoxColumn58.Name = "DataGridViewTextBoxColumn58"
        Me.DataGridViewTextBoxColumn58.Width = 70
        '
        'DataGridViewTextBoxColumn59
        '
        DataGridViewCellStyle122.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.DataGridViewTextBoxColumn59.DefaultCellStyle = DataGridViewCellStyle122
        Me.DataGridViewTextBoxColumn59.HeaderText = "Price"
        Me.DataGridViewTextBoxColumn59.MinimumWidth = 8
        Me.DataGridViewTextBoxColumn59.Name = "DataGridViewTextBoxColumn59"
        Me.DataGridViewTextBoxColumn59.Width = 50
        '
        'DataGridViewTextBoxColumn60
        '
        Me.DataGridViewTextBoxColumn60.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        DataGridViewCellStyle123.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.DataGridViewTextBoxColumn60.DefaultCellStyle = DataGridViewCellStyle123
        Me.DataGridViewTextBoxColumn60.HeaderText = "Qty"
        Me.DataGridViewTextBoxColumn60.MinimumWidth = 8
        Me.DataGridViewTextBoxColumn60.Name = "DataGridViewTextBoxColumn60"
        Me.DataGridViewTextBoxColumn60.Width = 51
        '
        'DataGridViewTextBoxColumn61
        '
        DataGridViewCellStyle124.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.DataGridViewTextBoxColumn61.DefaultCellStyle = DataGridViewCellStyle124
        Me.DataGridViewTextBoxColumn61.HeaderText = "Filled"
        Me.DataGridViewTextBoxColumn61.MinimumWidth = 8
        Me.DataGridViewTextBoxColumn61.Name = "DataGridViewTextBoxColumn61"
        Me.DataGridViewTextBoxColumn61.Width = 150
        '
        'DataGridViewTextBoxColumn62
        '
        Me.DataGridViewTextBoxColumn62.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        DataGridViewCellStyle125.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.DataGridViewTextBoxColumn62.DefaultCellStyle = DataGridViewCellStyle125
        Me.DataGridViewTextBoxColumn62.HeaderText = "FilledQty"
        Me.DataGridViewTextBoxColumn62.MinimumWidth = 8
        Me.DataGridViewTextBoxColumn62.Name = "DataGridViewTextBoxColumn62"
        Me.DataGridViewTextBoxColumn62.Visible = False
        '
        'DataGridViewTextBoxColumn63
        '
        DataGridViewCellStyle126.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.DataGridViewTextBoxColumn63.DefaultCellStyle = DataGridViewCellStyle126
        Me.DataGridViewTextBoxColumn63.HeaderText = "Status"
        Me.DataGridViewTextBoxColumn63.MinimumWidth = 8
        Me.DataGridViewTextBoxColumn63.Name = "DataGridViewTextBoxColumn63"
        Me.DataGridViewTextBoxColumn63.Width = 70
        '
        'DataGridViewButtonColumn5
        '
        DataGridViewCellStyle127.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.DataGridViewButtonColumn5.DefaultCellStyle = DataGridViewCellStyle127
        Me.DataGridViewButtonColumn5.HeaderText = "Modify"
        Me.DataGridViewButtonColumn5.MinimumWidth = 8
        Me.DataGridViewButtonColumn5.Name = "DataGridViewButtonColumn5"
        Me.DataGridViewButtonColumn5.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridViewButtonColumn5.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        Me.DataGridViewButtonColumn5.Width = 50
        '
        'DataGridViewButtonColumn6
        '
        Me.DataGridViewButtonColumn6.HeaderText = "Cancel"
        Me.DataGridViewButtonColumn6.MinimumWidth = 8
        Me.DataGridViewButtonColumn6.Name = "DataGridViewButtonColumn6"
        Me.DataGridViewButtonColumn6.Width = 52
        '
        'DataGridViewTextBoxColumn64
        '
        DataGridViewCellStyle128.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.DataGridViewTextBoxColumn64.DefaultCellStyle = DataGridViewCellStyle128
        Me.DataGridViewTextBoxColumn64.HeaderText = "SubmitTime"
        Me.DataGridViewTextBoxColumn64.MinimumWidth = 8
        Me.DataGridViewTextBoxColumn64.Name = "DataGridViewTextBoxColumn64"
        Me.DataGridViewTextBoxColumn64.Width = 120
        '
        'DataGridViewTextBoxColumn65
        '
        DataGridViewCellStyle129.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.DataGridViewTextBoxColumn65.DefaultCellStyle = DataGridViewCellStyle129
        Me.DataGridViewTextBoxColumn65.HeaderText = "ExpireDate"
        Me.DataGridViewTextBoxColumn65.MinimumWidth = 8
        Me.DataGridViewTextBoxColumn65.Name = "DataGridViewTextBoxColumn65"
        Me.DataGridViewTextBoxColumn65.Width = 80
        '
        'DataGridViewTextBoxColumn66
        '
        Me.DataGridViewTextBoxColumn66.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.DataGridViewTextBoxColumn66.HeaderText = "Reason"
        Me.DataGridViewTextBoxColumn66.MinimumWidth = 8
        Me.DataGridViewTextBoxColumn66.Name = "DataGridViewTextBoxColumn66"
        '
        'DataGridViewTextBoxColumn67
        '
        Me.DataGridViewTextBoxColumn67.HeaderText = "OrderID"
        Me.DataGridViewTextBoxColumn67.MinimumWidth = 8
        Me.DataGridViewTextBoxColumn67.Name = "DataGridViewTextBoxColumn67"
        Me.DataGridViewTextBoxColumn67.Visible = False
        Me.DataGridViewTextBoxColumn67.Width = 80
        '
        'TabPage_RecentNews
        '
        Me.TabPage_RecentNews.Controls.Add(Me.DgvRecentNewsList)
        Me.TabPage_RecentNews.Location = New System.Drawing.Point(4, 30)
        Me.TabPage_RecentNews.Name = "TabPage_RecentNews"
        Me.TabPage_RecentNews.Size = New System.Drawing.Size(313, 1108)
        Me.TabPage_RecentNews.TabIndex = 9
        Me.TabPage_RecentNews.Text = "News"
        Me.TabPage_RecentNews.UseVisualStyleBackColor = True
        '
        'DgvRecentNewsList
        '
        Me.DgvRecentNewsList.AllowUserToAddRows = False
        Me.DgvRecentNewsList.AllowUserToDeleteRows = False
        Me.DgvRecentNewsList.AllowUserToResizeRows = False
        DataGridViewCellStyle130.BackColor = System.Drawing.Color.Black
        DataGridViewCellStyle130.ForeColor = System.Drawing.Color.White
        DataGridViewCellStyle130.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.DgvRecentNewsList.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle130
        Me.DgvRecentNewsList.AutoSizeRowsMode = System.Windows.Forms.DataGridViewAutoSizeRowsMode.DisplayedCellsExceptHeaders
        Me.DgvRecentNewsList.BackgroundColor = System.Drawing.SystemColors.AppWorkspace
        DataGridViewCellStyle131.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle131.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle131.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        DataGridViewCellStyle131.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle131.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle131.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle131.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DgvRecentNewsList.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle131
        Me.DgvRecentNewsList.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DgvRecentNewsList.ColumnHeadersVisible = False
        Me.DgvRecentNewsList.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.ColNewsTime, Me.ColNewsTimePrice, Me.ColNewsTitle, Me.ColNewsLink})
        DataGridViewCellStyle132.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle132.BackColor = System.Drawing.SystemColors.InfoText
        DataGridViewCellStyle132.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle132.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        DataGridViewCellStyle132.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle132.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle132.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DgvRecentNewsList.DefaultCellStyle = DataGridViewCellStyle132
        Me.DgvRecentNewsList.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DgvRecentNewsList.EditMode = System.Windows.Forms.DataGridViewEditMode.EditProgrammatically
        Me.DgvRecentNewsList.GridColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.DgvRecentNewsList.Location = New System.Drawing.Point(0, 0)
        Me.DgvRecentNewsList.Name = "DgvRecentNewsList"
        Me.DgvRecentNewsList.RowHeadersVisible = False
        Me.DgvRecentNewsList.RowHeadersWidth = 62
        DataGridViewCellStyle133.BackColor = System.Drawing.Color.Black
        DataGridViewCellStyle133.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle133.ForeColor = System.Drawing.Color.White
        DataGridViewCellStyle133.SelectionBackColor = System.Drawing.Color.Gray
        DataGridViewCellStyle133.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DgvRecentNewsList.RowsDefaultCellStyle = DataGridViewCellStyle133
        Me.DgvRecentNewsList.RowTemplate.DefaultCellStyle.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DgvRecentNewsList.RowTemplate.Height = 40
        Me.DgvRecentNewsList.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.DgvRecentNewsList.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.DgvRecentNewsList.Size = New System.Drawing.Size(313, 1108)
        Me.DgvRecentNewsList.TabIndex = 6
        '
        'ColNewsTime
        '
        DataGridViewCellStyle134.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!)
        Me.ColNewsTime.DefaultCellStyle = DataGridViewCellStyle134
        Me.ColNewsTime.HeaderText = "Time"
        Me.ColNewsTime.MinimumWidth = 8
        Me.ColNewsTime.Name = "ColNewsTime"
        Me.ColNewsTime.Width = 78
        '
        'ColNewsTimePrice
        '
        Me.ColNewsTimePrice.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        DataGridViewCellStyle135.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.ColNewsTimePrice.DefaultCellStyle = DataGridViewCellStyle135
        Me.ColNewsTimePrice.HeaderText = "Price"
        Me.ColNewsTimePrice.MinimumWidth = 8
        Me.ColNewsTimePrice.Name = "ColNewsTimePrice"
        Me.ColNewsTimePrice.Width = 8
        '
        'ColNewsTitle
        '
        Me.ColNewsTitle.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        DataGridViewCellStyle136.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.ColNewsTitle.DefaultCellStyle = DataGridViewCellStyle136
        Me.ColNewsTitle.HeaderText = "NewsTitle"
        Me.ColNewsTitle.MinimumWidth = 8
        Me.ColNewsTitle.Name = "ColNewsTitle"
        '
        'ColNewsLink
        '
        Me.ColNewsLink.HeaderText = "NewsLink"
        Me.ColNewsLink.MinimumWidth = 8
        Me.ColNewsLink.Name = "ColNewsLink"
        Me.ColNewsLink.Visible = False
        Me.ColNewsLink.Width = 150
        '
        'TabPage_Related
        '
        Me.TabPage_Related.Controls.Add(Me.CtrlGrid_Related)
        Me.TabPage_Related.Location = New System.Drawing.Point(4, 30)
        Me.TabPage_Related.Name = "TabPage_Related"
        Me.TabPage_Related.Size = New System.Drawing.Size(313, 1108)
        Me.TabPage_Related.TabIndex = 8
        Me.TabPage_Related.Text = "Related"
        Me.TabPage_Related.UseVisualStyleBackColor = True
        '
        'CtrlGrid_Related
        '
        Me.CtrlGrid_Related.Dock = System.Windows.Forms.DockStyle.Fill
        Me.CtrlGrid_Related.Location = New System.Drawing.Point(0, 0)
        Me.CtrlGrid_Related.Name = "CtrlGrid_Related"
        Me.CtrlGrid_Related.Size = New System.Drawing.Size(313, 1108)
        Me.CtrlGrid_Related.TabIndex = 0
        '
        'TabPage_Properties
        '
        Me.TabPage_Properties.Controls.Add(Me.TabControl_Property)
        Me.TabPage_Properties.Location = New System.Drawing.Point(4, 30)
        Me.TabPage_Properties.Name = "TabPage_Properties"
        Me.TabPage_Properties.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage_Properties.Size = New System.Drawing.Size(313, 1108)
        Me.TabPage_Properties.TabIndex = 1
        Me.TabPage_Properties.Text = "Properties"
        Me.TabPage_Properties.UseVisualStyleBackColor = True
        '
        'TabControl_Property
        '
        Me.TabControl_Property.Controls.Add(Me.TabPage1)
        Me.TabControl_Property.Controls.Add(Me.TabPage2)
        Me.TabControl_Property.Location = New System.Drawing.Point(3, 3)
        Me.TabControl_Property.Name = "TabControl_Property"
        Me.TabControl_Property.SelectedIndex = 0
        Me.TabControl_Property.Size = New System.Drawing.Size(317, 693)
        Me.TabControl_Property.TabIndex = 50
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.GroupAreaPlay)
        Me.TabPage1.Controls.Add(Me.GrpPropertiesGrid)
        Me.TabPage1.Location = New System.Drawing.Point(4, 24)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(309, 665)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "Properties"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'GroupAreaPlay
        '
        Me.GroupAreaPlay.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupAreaPlay.Controls.Add(Me.GridAreaPlay)
        Me.GroupAreaPlay.Location = New System.Drawing.Point(6, 139)
        Me.GroupAreaPlay.Name = "GroupAreaPlay"
        Me.GroupAreaPlay.Size = New System.Drawing.Size(297, 161)
        Me.GroupAreaPlay.TabIndex = 48
        Me.GroupAreaPlay.TabStop = False
        Me.GroupAreaPlay.Text = "AreaPlay"
        '
        'GridAreaPlay
        '
        Me.GridAreaPlay.AllowUserToAddRows = False
        Me.GridAreaPlay.AllowUserToDeleteRows = False
        Me.GridAreaPlay.AllowUserToResizeRows = False
        Me.GridAreaPlay.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.GridAreaPlay.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewTextBoxColumn1, Me.DataGridViewTextBoxColumn2, Me.DataGridViewTextBoxColumn3, Me.Column1, Me.DataGridViewTextBoxColumn4, Me.DataGridViewTextBoxColumn5, Me.DataGridViewTextBoxColumn6, Me.DataGridViewTextBoxColumn7, Me.DataGridViewTextBoxColumn8, Me.DataGridViewTextBoxColumn9, Me.DataGridViewTextBoxColumn10, Me.DataGridViewTextBoxColumn11, Me.DataGridViewTextBoxColumn12, Me.DataGridViewTextBoxColumn13})
        Me.GridAreaPlay.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GridAreaPlay.Location = New System.Drawing.Point(3, 19)
        Me.GridAreaPlay.Name = "GridAreaPlay"
        Me.GridAreaPlay.RowHeadersVisible = False
        Me.GridAreaPlay.RowHeadersWidth = 62
        DataGridViewCellStyle137.BackColor = System.Drawing.Color.Black
        DataGridViewCellStyle137.ForeColor = System.Drawing.Color.White
        DataGridViewCellStyle137.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.GridAreaPlay.RowsDefaultCellStyle = DataGridViewCellStyle137
        Me.GridAreaPlay.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.GridAreaPlay.Size = New System.Drawing.Size(291, 139)
        Me.GridAreaPlay.TabIndex = 0
        '
        'DataGridViewTextBoxColumn1
        '
        Me.DataGridViewTextBoxColumn1.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.DisplayedCells
        Me.DataGridViewTextBoxColumn1.HeaderText = "Symbol"
        Me.DataGridViewTextBoxColumn1.MinimumWidth = 8
        Me.DataGridViewTextBoxColumn1.Name = "DataGridViewTextBoxColumn1"
        Me.DataGridViewTextBoxColumn1.Width = 72
        '
        'DataGridViewTextBoxColumn2
        '
        Me.DataGridViewTextBoxColumn2.HeaderText = "LastPrice"
        Me.DataGridViewTextBoxColumn2.MinimumWidth = 8
        Me.DataGridViewTextBoxColumn2.Name = "DataGridViewTextBoxColumn2"
        Me.DataGridViewTextBoxColumn2.Width = 50
        '
        'DataGridViewTextBoxColumn3
        '
        Me.DataGridViewTextBoxColumn3.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.DisplayedCells
        Me.DataGridViewTextBoxColumn3.HeaderText = "PropertyName"
        Me.DataGridViewTextBoxColumn3.MinimumWidth = 8
        Me.DataGridViewTextBoxColumn3.Name = "DataGridViewTextBoxColumn3"
        Me.DataGridViewTextBoxColumn3.Width = 109
        '
        'Column1
        '
        Me.Column1.HeaderText = "Distance"
        Me.Column1.MinimumWidth = 8
        Me.Column1.Name = "Column1"
        Me.Column1.Width = 40
        '
        'DataGridViewTextBoxColumn4
        '
        Me.DataGridViewTextBoxColumn4.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.DisplayedCells
        Me.DataGridViewTextBoxColumn4.HeaderText = "Sector"
        Me.DataGridViewTextBoxColumn4.MinimumWidth = 8
        Me.DataGridViewTextBoxColumn4.Name = "DataGridViewTextBoxColumn4"
        Me.DataGridViewTextBoxColumn4.Width = 65
        '
        'DataGridViewTextBoxColumn5
        '
        Me.DataGridViewTextBoxColumn5.HeaderText = "DSector"
        Me.DataGridViewTextBoxColumn5.MinimumWidth = 8
        Me.DataGridViewTextBoxColumn5.Name = "DataGridViewTextBoxColumn5"
        Me.DataGridViewTextBoxColumn5.Width = 65
        '
        'DataGridViewTextBoxColumn6
        '
        Me.DataGridViewTextBoxColumn6.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.DisplayedCells
        Me.DataGridViewTextBoxColumn6.HeaderText = "Pct"
        Me.DataGridViewTextBoxColumn6.MinimumWidth = 8
        Me.DataGridViewTextBoxColumn6.Name = "DataGridViewTextBoxColumn6"
        Me.DataGridViewTextBoxColumn6.Width = 49
        '
        'DataGridViewTextBoxColumn7
        '
        Me.DataGridViewTextBoxColumn7.HeaderText = "JV"
        Me.DataGridViewTextBoxColumn7.MinimumWidth = 8
        Me.DataGridViewTextBoxColumn7.Name = "DataGridViewTextBoxColumn7"
        Me.DataGridViewTextBoxColumn7.Width = 60
        '
        'DataGridViewTextBoxColumn8
        '
        Me.DataGridViewTextBoxColumn8.HeaderText = "HotPlay"
        Me.DataGridViewTextBoxColumn8.MinimumWidth = 8
        Me.DataGridViewTextBoxColumn8.Name = "DataGridViewTextBoxColumn8"
        Me.DataGridViewTextBoxColumn8.Width = 80
        '
        'DataGridViewTextBoxColumn9
        '
        Me.DataGridViewTextBoxColumn9.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.DisplayedCells
        Me.DataGridViewTextBoxColumn9.HeaderText = "Area Player"
        Me.DataGridViewTextBoxColumn9.MinimumWidth = 8
        Me.DataGridViewTextBoxColumn9.Name = "DataGridViewTextBoxColumn9"
        Me.DataGridViewTextBoxColumn9.Width = 91
        '
        'DataGridViewTextBoxColumn10
        '
        Me.DataGridViewTextBoxColumn10.HeaderText = "NI43_101"
        Me.DataGridViewTextBoxColumn10.MinimumWidth = 8
        Me.DataGridViewTextBoxColumn10.Name = "DataGridViewTextBoxColumn10"
        Me.DataGridViewTextBoxColumn10.Width = 150
        '
        'DataGridViewTextBoxColumn11
        '
        Me.DataGridViewTextBoxColumn11.HeaderText = "BestDrillingResult"
        Me.DataGridViewTextBoxColumn11.MinimumWidth = 8
        Me.DataGridViewTextBoxColumn11.Name = "DataGridViewTextBoxColumn11"
        Me.DataGridViewTextBoxColumn11.Width = 150
        '
        'DataGridViewTextBoxColumn12
        '
        Me.DataGridViewTextBoxColumn12.HeaderText = "ProductionInfo"
        Me.DataGridViewTextBoxColumn12.MinimumWidth = 8
        Me.DataGridViewTextBoxColumn12.Name = "DataGridViewTextBoxColumn12"
        Me.DataGridViewTextBoxColumn12.Width = 150
        '
        'DataGridViewTextBoxColumn13
        '
        Me.DataGridViewTextBoxColumn13.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.DataGridViewTextBoxColumn13.HeaderText = "Note"
        Me.DataGridViewTextBoxColumn13.MinimumWidth = 8
        Me.DataGridViewTextBoxColumn13.Name = "DataGridViewTextBoxColumn13"
        '
        'GrpPropertiesGrid
        '
        Me.GrpPropertiesGrid.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GrpPropertiesGrid.Controls.Add(Me.GridProperties)
        Me.GrpPropertiesGrid.Location = New System.Drawing.Point(6, 6)
        Me.GrpPropertiesGrid.Name = "GrpPropertiesGrid"
        Me.GrpPropertiesGrid.Size = New System.Drawing.Size(297, 130)
        Me.GrpPropertiesGrid.TabIndex = 10
        Me.GrpPropertiesGrid.TabStop = False
        Me.GrpPropertiesGrid.Text = "Properties"
        '
        'GridProperties
        '
        Me.GridProperties.AllowUserToAddRows = False
        Me.GridProperties.AllowUserToDeleteRows = False
        Me.GridProperties.AllowUserToResizeRows = False
        Me.GridProperties.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.GridProperties.ContextMenuStrip = Me.CxtMenuProperties
        Me.GridProperties.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Column6, Me.Column4, Me.Column7, Me.Column2, Me.Column8, Me.Column9, Me.Column3, Me.Column10, Me.Column11, Me.Column12, Me.Column13})
        Me.GridProperties.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GridProperties.Location = New System.Drawing.Point(3, 19)
        Me.GridProperties.Name = "GridProperties"
        Me.GridProperties.RowHeadersVisible = False
        Me.GridProperties.RowHeadersWidth = 62
        DataGridViewCellStyle138.BackColor = System.Drawing.Color.Black
        DataGridViewCellStyle138.ForeColor = System.Drawing.Color.White
        DataGridViewCellStyle138.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.GridProperties.RowsDefaultCellStyle = DataGridViewCellStyle138
        Me.GridProperties.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.GridProperties.Size = New System.Drawing.Size(291, 108)
        Me.GridProperties.TabIndex = 0
        '
        'Column6
        '
        Me.Column6.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.DisplayedCells
        Me.Column6.HeaderText = "PropertyName"
        Me.Column6.MinimumWidth = 8
        Me.Column6.Name = "Column6"
        Me.Column6.Width = 109
        '
        'Column4
        '
        Me.Column4.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.DisplayedCells
        Me.Column4.HeaderText = "Sector"
        Me.Column4.MinimumWidth = 8
        Me.Column4.Name = "Column4"
        Me.Column4.Width = 65
        '
        'Column7
        '
        Me.Column7.HeaderText = "DSector"
        Me.Column7.MinimumWidth = 8
        Me.Column7.Name = "Column7"
        Me.Column7.Width = 65
        '
        'Column2
        '
        Me.Column2.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.DisplayedCells
        Me.Column2.HeaderText = "Pct"
        Me.Column2.MinimumWidth = 8
        Me.Column2.Name = "Column2"
        Me.Column2.Width = 49
        '
        'Column8
        '
        Me.Column8.HeaderText = "JV"
        Me.Column8.MinimumWidth = 8
        Me.Column8.Name = "Column8"
        Me.Column8.Width = 150
        '
        'Column9
        '
        Me.Column9.HeaderText = "HotPlay"
        Me.Column9.MinimumWidth = 8
        Me.Column9.Name = "Column9"
        Me.Column9.Width = 80
        '
        'Column3
        '
        Me.Column3.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.DisplayedCells
        Me.Column3.HeaderText = "Area Player"
        Me.Column3.MinimumWidth = 8
        Me.Column3.Name = "Column3"
        Me.Column3.Width = 91
        '
        'Column10
        '
        Me.Column10.HeaderText = "NI43_101"
        Me.Column10.MinimumWidth = 8
        Me.Column10.Name = "Column10"
        Me.Column10.Width = 150
        '
        'Column11
        '
        Me.Column11.HeaderText = "BestDrillingResult"
        Me.Column11.MinimumWidth = 8
        Me.Column11.Name = "Column11"
        Me.Column11.Width = 150
        '
        'Column12
        '
        Me.Column12.HeaderText = "ProductionInfo"
        Me.Column12.MinimumWidth = 8
        Me.Column12.Name = "Column12"
        Me.Column12.Width = 150
        '
        'Column13
        '
        Me.Column13.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.Column13.HeaderText = "Note"
        Me.Column13.MinimumWidth = 8
        Me.Column13.Name = "Column13"
        '
        'TabPage2
        '
        Me.TabPage2.Controls.Add(Me.groupProperty)
        Me.TabPage2.Controls.Add(Me.GrpPropertyLocation)
        Me.TabPage2.Location = New System.Drawing.Point(4, 24)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage2.Size = New System.Drawing.Size(309, 665)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "Edit"
        Me.TabPage2.UseVisualStyleBackColor = True
        '
        'groupProperty
        '
        Me.groupProperty.BackColor = System.Drawing.Color.Silver
        Me.groupProperty.Controls.Add(Me.txtPercentage)
        Me.groupProperty.Controls.Add(Me.Label44)
        Me.groupProperty.Controls.Add(Me.txtPropertyNote)
        Me.groupProperty.Controls.Add(Me.Label42)
        Me.groupProperty.Controls.Add(Me.txtProductionInfo)
        Me.groupProperty.Controls.Add(Me.Label41)
        Me.groupProperty.Controls.Add(Me.txtNi43_101)
        Me.groupProperty.Controls.Add(Me.Label40)
        Me.groupProperty.Controls.Add(Me.txtAreaPlayer)
        Me.groupProperty.Controls.Add(Me.Label39)
        Me.groupProperty.Controls.Add(Me.txtDrillingResult)
        Me.groupProperty.Controls.Add(Me.txtHotArea)
        Me.groupProperty.Controls.Add(Me.Label32)
        Me.groupProperty.Controls.Add(Me.txtProvince)
        Me.groupProperty.Controls.Add(Me.Label33)
        Me.groupProperty.Controls.Add(Me.txtCountry)
        Me.groupProperty.Controls.Add(Me.Label46)
        Me.groupProperty.Controls.Add(Me.txtDetailSector)
        Me.groupProperty.Controls.Add(Me.Label45)
        Me.groupProperty.Controls.Add(Me.txtSymbolProperty)
        Me.groupProperty.Controls.Add(Me.btnPropertyCancel)
        Me.groupProperty.Controls.Add(Me.btnPropertySave)
        Me.groupProperty.Controls.Add(Me.Label43)
        Me.groupProperty.Controls.Add(Me.txtPropertyKeyWords)
        Me.groupProperty.Controls.Add(Me.Label38)
        Me.groupProperty.Controls.Add(Me.txtJV)
        Me.groupProperty.Controls.Add(Me.Label31)
        Me.groupProperty.Controls.Add(Me.Label29)
        Me.groupProperty.Controls.Add(Me.txtPropertySector)
        Me.groupProperty.Controls.Add(Me.Label28)
        Me.groupProperty.Controls.Add(Me.Label19)
        Me.groupProperty.Controls.Add(Me.txtPropertyName)
        Me.groupProperty.Location = New System.Drawing.Point(7, 6)
        Me.groupProperty.Name = "groupProperty"
        Me.groupProperty.Size = New System.Drawing.Size(689, 284)
        Me.groupProperty.TabIndex = 49
        Me.groupProperty.TabStop = False
        Me.groupProperty.Text = "Add/Edit Property"
        Me.groupProperty.Visible = False
        '
        'txtPercentage
        '
        Me.txtPercentage.Location = New System.Drawing.Point(367, 12)
        Me.txtPercentage.Name = "txtPercentage"
        Me.txtPercentage.Size = New System.Drawing.Size(47, 23)
        Me.txtPercentage.TabIndex = 2
        '
        'Label44
        '
        Me.Label44.AutoSize = True
        Me.Label44.Location = New System.Drawing.Point(390, 63)
        Me.Label44.Name = "Label44"
        Me.Label44.Size = New System.Drawing.Size(36, 15)
        Me.Label44.TabIndex = 26
        Me.Label44.Text = "Note:"
        '
        'txtPropertyNote
        '
        Me.txtPropertyNote.Location = New System.Drawing.Point(425, 59)
        Me.txtPropertyNote.Multiline = True
        Me.txtPropertyNote.Name = "txtPropertyNote"
        Me.txtPropertyNote.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtPropertyNote.Size = New System.Drawing.Size(259, 19)
        Me.txtPropertyNote.TabIndex = 25
        '
        'Label42
        '
        Me.Label42.AutoSize = True
        Me.Label42.Location = New System.Drawing.Point(503, 82)
        Me.Label42.Name = "Label42"
        Me.Label42.Size = New System.Drawing.Size(93, 15)
        Me.Label42.TabIndex = 20
        Me.Label42.Text = "Production Info:"
        '
        'txtProductionInfo
        '
        Me.txtProductionInfo.Location = New System.Drawing.Point(516, 96)
        Me.txtProductionInfo.Multiline = True
        Me.txtProductionInfo.Name = "txtProductionInfo"
        Me.txtProductionInfo.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtProductionInfo.Size = New System.Drawing.Size(169, 155)
        Me.txtProductionInfo.TabIndex = 19
        '
        'Label41
        '
        Me.Label41.AutoSize = True
        Me.Label41.Location = New System.Drawing.Point(343, 82)
        Me.Label41.Name = "Label41"
        Me.Label41.Size = New System.Drawing.Size(95, 15)
        Me.Label41.TabIndex = 18
        Me.Label41.Text = "NI43_101 Report:"
        '
        'txtNi43_101
        '
        Me.txtNi43_101.Location = New System.Drawing.Point(330, 96)
        Me.txtNi43_101.Multiline = True
        Me.txtNi43_101.Name = "txtNi43_101"
        Me.txtNi43_101.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtNi43_101.Size = New System.Drawing.Size(182, 155)
        Me.txtNi43_101.TabIndex = 17
        '
        'Label40
        '
        Me.Label40.AutoSize = True
        Me.Label40.Location = New System.Drawing.Point(150, 82)
        Me.Label40.Name = "Label40"
        Me.Label40.Size = New System.Drawing.Size(195, 15)
        Me.Label40.TabIndex = 16
        Me.Label40.Text = "Area Player(Symbol/Property/xKm):"
        '
        'txtAreaPlayer
        '
        Me.txtAreaPlayer.Location = New System.Drawing.Point(165, 96)
        Me.txtAreaPlayer.Multiline = True
        Me.txtAreaPlayer.Name = "txtAreaPlayer"
        Me.txtAreaPlayer.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtAreaPlayer.Size = New System.Drawing.Size(158, 155)
        Me.txtAreaPlayer.TabIndex = 15
        '
        'Label39
        '
        Me.Label39.AutoSize = True
        Me.Label39.Location = New System.Drawing.Point(11, 82)
        Me.Label39.Name = "Label39"
        Me.Label39.Size = New System.Drawing.Size(108, 15)
        Me.Label39.TabIndex = 14
        Me.Label39.Text = "Best Drilling Result:"
        '
        'txtDrillingResult
        '
        Me.txtDrillingResult.Location = New System.Drawing.Point(8, 96)
        Me.txtDrillingResult.Multiline = True
        Me.txtDrillingResult.Name = "txtDrillingResult"
        Me.txtDrillingResult.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtDrillingResult.Size = New System.Drawing.Size(150, 155)
        Me.txtDrillingResult.TabIndex = 13
        '
        'txtHotArea
        '
        Me.txtHotArea.Location = New System.Drawing.Point(580, 12)
        Me.txtHotArea.Name = "txtHotArea"
        Me.txtHotArea.Size = New System.Drawing.Size(104, 23)
        Me.txtHotArea.TabIndex = 8
        '
        'Label32
        '
        Me.Label32.AutoSize = True
        Me.Label32.Location = New System.Drawing.Point(386, 38)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(56, 15)
        Me.Label32.TabIndex = 34
        Me.Label32.Text = "Province:"
        '
        'txtProvince
        '
        Me.txtProvince.Location = New System.Drawing.Point(446, 34)
        Me.txtProvince.Name = "txtProvince"
        Me.txtProvince.Size = New System.Drawing.Size(77, 23)
        Me.txtProvince.TabIndex = 33
        '
        'Label33
        '
        Me.Label33.AutoSize = True
        Me.Label33.Location = New System.Drawing.Point(531, 38)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(53, 15)
        Me.Label33.TabIndex = 32
        Me.Label33.Text = "Country:"
        '
        'txtCountry
        '
        Me.txtCountry.Location = New System.Drawing.Point(580, 35)
        Me.txtCountry.Name = "txtCountry"
        Me.txtCountry.Size = New System.Drawing.Size(104, 23)
        Me.txtCountry.TabIndex = 31
        '
        'Label46
        '
        Me.Label46.AutoSize = True
        Me.Label46.Location = New System.Drawing.Point(209, 38)
        Me.Label46.Name = "Label46"
        Me.Label46.Size = New System.Drawing.Size(63, 15)
        Me.Label46.TabIndex = 30
        Me.Label46.Text = "SubSector:"
        '
        'txtDetailSector
        '
        Me.txtDetailSector.Location = New System.Drawing.Point(274, 34)
        Me.txtDetailSector.Name = "txtDetailSector"
        Me.txtDetailSector.Size = New System.Drawing.Size(104, 23)
        Me.txtDetailSector.TabIndex = 29
        '
        'Label45
        '
        Me.Label45.AutoSize = True
        Me.Label45.Location = New System.Drawing.Point(209, 16)
        Me.Label45.Name = "Label45"
        Me.Label45.Size = New System.Drawing.Size(50, 15)
        Me.Label45.TabIndex = 28
        Me.Label45.Text = "Symbol:"
        '
        'txtSymbolProperty
        '
        Me.txtSymbolProperty.Location = New System.Drawing.Point(258, 12)
        Me.txtSymbolProperty.Name = "txtSymbolProperty"
        Me.txtSymbolProperty.Size = New System.Drawing.Size(76, 23)
        Me.txtSymbolProperty.TabIndex = 27
        '
        'btnPropertyCancel
        '
        Me.btnPropertyCancel.Location = New System.Drawing.Point(100, 256)
        Me.btnPropertyCancel.Name = "btnPropertyCancel"
        Me.btnPropertyCancel.Size = New System.Drawing.Size(80, 23)
        Me.btnPropertyCancel.TabIndex = 24
        Me.btnPropertyCancel.Text = "Cancel"
        Me.btnPropertyCancel.UseVisualStyleBackColor = True
        '
        'btnPropertySave
        '
        Me.btnPropertySave.Location = New System.Drawing.Point(8, 256)
        Me.btnPropertySave.Name = "btnPropertySave"
        Me.btnPropertySave.Size = New System.Drawing.Size(80, 23)
        Me.btnPropertySave.TabIndex = 23
        Me.btnPropertySave.Text = "Save"
        Me.btnPropertySave.UseVisualStyleBackColor = True
        '
        'Label43
        '
        Me.Label43.AutoSize = True
        Me.Label43.Location = New System.Drawing.Point(25, 60)
        Me.Label43.Name = "Label43"
        Me.Label43.Size = New System.Drawing.Size(66, 15)
        Me.Label43.TabIndex = 22
        Me.Label43.Text = "Key Words:"
    End Sub

End Class
