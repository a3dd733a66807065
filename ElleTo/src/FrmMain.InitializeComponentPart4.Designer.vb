Partial Class FrmMain
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponentPart4()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmMain))
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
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
        Me.TabPage_MapManagement.Size = New System.Drawing.Size(315, 334)
        Me.TabPage_MapManagement.TabIndex = 2
        Me.TabPage_MapManagement.Text = "地图管理"
        Me.TabPage_MapManagement.UseVisualStyleBackColor = True
        '
        'TabPage_MapSettings
        '
        Me.TabPage_MapSettings.Location = New System.Drawing.Point(4, 24)
        Me.TabPage_MapSettings.Name = "TabPage_MapSettings"
        Me.TabPage_MapSettings.Size = New System.Drawing.Size(315, 334)
        Me.TabPage_MapSettings.TabIndex = 3
        Me.TabPage_MapSettings.Text = "Settings"
        Me.TabPage_MapSettings.UseVisualStyleBackColor = True
        '
        'Txt_ScrollScreenLabelGap
        '
        Me.Txt_ScrollScreenLabelGap.Font = New System.Drawing.Font("Segoe UI", 8.25!)
        Me.Txt_ScrollScreenLabelGap.Location = New System.Drawing.Point(147, 63)
        Me.Txt_ScrollScreenLabelGap.Name = "Txt_ScrollScreenLabelGap"
        Me.Txt_ScrollScreenLabelGap.Size = New System.Drawing.Size(58, 22)
        Me.Txt_ScrollScreenLabelGap.TabIndex = 20
        Me.Txt_ScrollScreenLabelGap.Text = "10"
        Me.Txt_ScrollScreenLabelGap.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label46
        '
        Me.Label46.AutoSize = True
        Me.Label46.Font = New System.Drawing.Font("Segoe UI", 8.25!)
        Me.Label46.Location = New System.Drawing.Point(15, 69)
        Me.Label46.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label46.Name = "Label46"
        Me.Label46.Size = New System.Drawing.Size(62, 13)
        Me.Label46.TabIndex = 19
        Me.Label46.Text = "信息间隔:"
        '
        'Btn_ApplyScrollLabelLength
        '
        Me.Btn_ApplyScrollLabelLength.Font = New System.Drawing.Font("Segoe UI", 8.25!)
        Me.Btn_ApplyScrollLabelLength.Location = New System.Drawing.Point(159, 332)
        Me.Btn_ApplyScrollLabelLength.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.Btn_ApplyScrollLabelLength.Name = "Btn_ApplyScrollLabelLength"
        Me.Btn_ApplyScrollLabelLength.Size = New System.Drawing.Size(79, 25)
        Me.Btn_ApplyScrollLabelLength.TabIndex = 18
        Me.Btn_ApplyScrollLabelLength.Text = "Apply"
        Me.Btn_ApplyScrollLabelLength.UseVisualStyleBackColor = True
        '
        'Label45
        '
        Me.Label45.AutoSize = True
        Me.Label45.Font = New System.Drawing.Font("Segoe UI", 8.25!)
        Me.Label45.Location = New System.Drawing.Point(15, 37)
        Me.Label45.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label45.Name = "Label45"
        Me.Label45.Size = New System.Drawing.Size(114, 13)
        Me.Label45.TabIndex = 17
        Me.Label45.Text = "每个信息像素长度:"
        '
        'Txt_ScrollScreenLabelLength
        '
        Me.Txt_ScrollScreenLabelLength.Font = New System.Drawing.Font("Segoe UI", 8.25!)
        Me.Txt_ScrollScreenLabelLength.Location = New System.Drawing.Point(147, 34)
        Me.Txt_ScrollScreenLabelLength.Name = "Txt_ScrollScreenLabelLength"
        Me.Txt_ScrollScreenLabelLength.Size = New System.Drawing.Size(58, 22)
        Me.Txt_ScrollScreenLabelLength.TabIndex = 16
        Me.Txt_ScrollScreenLabelLength.Text = "180"
        Me.Txt_ScrollScreenLabelLength.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Btn_RemoveScrollScreenSymbol
        '
        Me.Btn_RemoveScrollScreenSymbol.Font = New System.Drawing.Font("Segoe UI", 8.25!)
        Me.Btn_RemoveScrollScreenSymbol.Location = New System.Drawing.Point(178, 112)
        Me.Btn_RemoveScrollScreenSymbol.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.Btn_RemoveScrollScreenSymbol.Name = "Btn_RemoveScrollScreenSymbol"
        Me.Btn_RemoveScrollScreenSymbol.Size = New System.Drawing.Size(60, 25)
        Me.Btn_RemoveScrollScreenSymbol.TabIndex = 15
        Me.Btn_RemoveScrollScreenSymbol.Text = "Remove"
        Me.Btn_RemoveScrollScreenSymbol.UseVisualStyleBackColor = True
        '
        'Btn_AddScrollScreenSymbol
        '
        Me.Btn_AddScrollScreenSymbol.Font = New System.Drawing.Font("Segoe UI", 8.25!)
        Me.Btn_AddScrollScreenSymbol.Location = New System.Drawing.Point(126, 112)
        Me.Btn_AddScrollScreenSymbol.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.Btn_AddScrollScreenSymbol.Name = "Btn_AddScrollScreenSymbol"
        Me.Btn_AddScrollScreenSymbol.Size = New System.Drawing.Size(44, 25)
        Me.Btn_AddScrollScreenSymbol.TabIndex = 14
        Me.Btn_AddScrollScreenSymbol.Text = "Add"
        Me.Btn_AddScrollScreenSymbol.UseVisualStyleBackColor = True
        '
        'lbl_ScrollScreenSymbol
        '
        Me.lbl_ScrollScreenSymbol.AutoSize = True
        Me.lbl_ScrollScreenSymbol.Font = New System.Drawing.Font("Segoe UI", 8.25!)
        Me.lbl_ScrollScreenSymbol.Location = New System.Drawing.Point(14, 96)
        Me.lbl_ScrollScreenSymbol.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lbl_ScrollScreenSymbol.Name = "lbl_ScrollScreenSymbol"
        Me.lbl_ScrollScreenSymbol.Size = New System.Drawing.Size(47, 13)
        Me.lbl_ScrollScreenSymbol.TabIndex = 13
        Me.lbl_ScrollScreenSymbol.Text = "Symbol:"
        '
        'txt_SymbolScrollScreen
        '
        Me.txt_SymbolScrollScreen.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txt_SymbolScrollScreen.Font = New System.Drawing.Font("Segoe UI", 8.25!)
        Me.txt_SymbolScrollScreen.Location = New System.Drawing.Point(15, 114)
        Me.txt_SymbolScrollScreen.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.txt_SymbolScrollScreen.Name = "txt_SymbolScrollScreen"
        Me.txt_SymbolScrollScreen.Size = New System.Drawing.Size(103, 22)
        Me.txt_SymbolScrollScreen.TabIndex = 12
        '
        'ListBox_SymbolScrollScreen
        '
        Me.ListBox_SymbolScrollScreen.Font = New System.Drawing.Font("Segoe UI", 8.25!)
        Me.ListBox_SymbolScrollScreen.FormattingEnabled = True
        Me.ListBox_SymbolScrollScreen.Location = New System.Drawing.Point(14, 142)
        Me.ListBox_SymbolScrollScreen.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.ListBox_SymbolScrollScreen.Name = "ListBox_SymbolScrollScreen"
        Me.ListBox_SymbolScrollScreen.Size = New System.Drawing.Size(224, 173)
        Me.ListBox_SymbolScrollScreen.TabIndex = 11
        '
        'Btn_RestoreUI
        '
        Me.Btn_RestoreUI.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Btn_RestoreUI.BackgroundImage = CType(resources.GetObject("Btn_RestoreUI.BackgroundImage"), System.Drawing.Image)
        Me.Btn_RestoreUI.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Btn_RestoreUI.Location = New System.Drawing.Point(2060, 1)
        Me.Btn_RestoreUI.Name = "Btn_RestoreUI"
        Me.Btn_RestoreUI.Size = New System.Drawing.Size(24, 24)
        Me.Btn_RestoreUI.TabIndex = 19
        Me.Btn_RestoreUI.UseVisualStyleBackColor = True
        '
        'StatusStrip1
        '
        Me.StatusStrip1.ImageScalingSize = New System.Drawing.Size(32, 32)
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.TSSL_IP, Me.LblRTStatus, Me.TSSL_L1, Me.TSSL_L2, Me.TSSL_Spring, Me.TSSL_LocalClock})
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 1162)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.Size = New System.Drawing.Size(2090, 22)
        Me.StatusStrip1.TabIndex = 27
        Me.StatusStrip1.Text = "StatusStrip1"
        '
        'TSSL_IP
        '
        Me.TSSL_IP.Name = "TSSL_IP"
        Me.TSSL_IP.Size = New System.Drawing.Size(20, 17)
        Me.TSSL_IP.Text = "IP:"
        '
        'LblRTStatus
        '
        Me.LblRTStatus.ForeColor = System.Drawing.Color.Brown
        Me.LblRTStatus.Name = "LblRTStatus"
        Me.LblRTStatus.Size = New System.Drawing.Size(20, 17)
        Me.LblRTStatus.Text = "RT"
        '
        'TSSL_L1
        '
        Me.TSSL_L1.Name = "TSSL_L1"
        Me.TSSL_L1.Size = New System.Drawing.Size(22, 17)
        Me.TSSL_L1.Text = "L1:"
        '
        'TSSL_L2
        '
        Me.TSSL_L2.Name = "TSSL_L2"
        Me.TSSL_L2.Size = New System.Drawing.Size(22, 17)
        Me.TSSL_L2.Text = "L2:"
        '
        'TSSL_Spring
        '
        Me.TSSL_Spring.Name = "TSSL_Spring"
        Me.TSSL_Spring.Size = New System.Drawing.Size(1972, 17)
        Me.TSSL_Spring.Spring = True
        '
        'TSSL_LocalClock
        '
        Me.TSSL_LocalClock.Name = "TSSL_LocalClock"
        Me.TSSL_LocalClock.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TSSL_LocalClock.Size = New System.Drawing.Size(19, 17)
        Me.TSSL_LocalClock.Text = "SS"
        Me.TSSL_LocalClock.ToolTipText = "LocalClock"
        '
        'TimerClock
        '
        Me.TimerClock.Interval = 300
        '
        'OpenFileDialog1
        '
        Me.OpenFileDialog1.FileName = "OpenFileDialog1"
        '
        'Timer_UpdateUI
        '
        Me.Timer_UpdateUI.Interval = 500
        '
        'Timer_HeartBeat
        '
        Me.Timer_HeartBeat.Interval = 30000
        '
        'DataGridViewTextBoxColumn10
        '
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.DataGridViewTextBoxColumn10.DefaultCellStyle = DataGridViewCellStyle1
        Me.DataGridViewTextBoxColumn10.HeaderText = "OS(M)"
        Me.DataGridViewTextBoxColumn10.MinimumWidth = 8
        Me.DataGridViewTextBoxColumn10.Name = "DataGridViewTextBoxColumn10"
        Me.DataGridViewTextBoxColumn10.Width = 62
        '
        'DataGridViewTextBoxColumn1
        '
        Me.DataGridViewTextBoxColumn1.HeaderText = "Symbol"
        Me.DataGridViewTextBoxColumn1.MinimumWidth = 8
        Me.DataGridViewTextBoxColumn1.Name = "DataGridViewTextBoxColumn1"
        Me.DataGridViewTextBoxColumn1.Width = 66
        '
        'DataGridViewTextBoxColumn11
        '
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Times New Roman", 8.25!)
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DataGridViewTextBoxColumn11.DefaultCellStyle = DataGridViewCellStyle2
        Me.DataGridViewTextBoxColumn11.HeaderText = "CashE(k$)"
        Me.DataGridViewTextBoxColumn11.MinimumWidth = 8
        Me.DataGridViewTextBoxColumn11.Name = "DataGridViewTextBoxColumn11"
        Me.DataGridViewTextBoxColumn11.Width = 81
        '
        'DataGridViewTextBoxColumn7
        '
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.DataGridViewTextBoxColumn7.DefaultCellStyle = DataGridViewCellStyle3
        Me.DataGridViewTextBoxColumn7.HeaderText = "Chg"
        Me.DataGridViewTextBoxColumn7.MinimumWidth = 8
        Me.DataGridViewTextBoxColumn7.Name = "DataGridViewTextBoxColumn7"
        Me.DataGridViewTextBoxColumn7.Width = 51
        '
        'DataGridViewTextBoxColumn3
        '
        Me.DataGridViewTextBoxColumn3.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.DataGridViewTextBoxColumn3.DefaultCellStyle = DataGridViewCellStyle4
        Me.DataGridViewTextBoxColumn3.HeaderText = "News"
        Me.DataGridViewTextBoxColumn3.MinimumWidth = 8
        Me.DataGridViewTextBoxColumn3.Name = "DataGridViewTextBoxColumn3"
        Me.DataGridViewTextBoxColumn3.Width = 35
        '
        'DataGridViewTextBoxColumn2
        '
        Me.DataGridViewTextBoxColumn2.HeaderText = "CompanyName"
        Me.DataGridViewTextBoxColumn2.MinimumWidth = 8
        Me.DataGridViewTextBoxColumn2.Name = "DataGridViewTextBoxColumn2"
        Me.DataGridViewTextBoxColumn2.Width = 104
        '
        'DataGridViewTextBoxColumn4
        '
        Me.DataGridViewTextBoxColumn4.HeaderText = "H"
        Me.DataGridViewTextBoxColumn4.MinimumWidth = 8
        Me.DataGridViewTextBoxColumn4.Name = "DataGridViewTextBoxColumn4"
        Me.DataGridViewTextBoxColumn4.Width = 10
        '
        'DataGridViewCheckBoxColumn1
        '
        Me.DataGridViewCheckBoxColumn1.HeaderText = "P_DD"
        Me.DataGridViewCheckBoxColumn1.Name = "DataGridViewCheckBoxColumn1"
        Me.DataGridViewCheckBoxColumn1.ReadOnly = True
        Me.DataGridViewCheckBoxColumn1.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridViewCheckBoxColumn1.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        Me.DataGridViewCheckBoxColumn1.Width = 30
        '
        'DataGridViewTextBoxColumn13
        '
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.DataGridViewTextBoxColumn13.DefaultCellStyle = DataGridViewCellStyle5
        Me.DataGridViewTextBoxColumn13.HeaderText = "Liabilities(k$)"
        Me.DataGridViewTextBoxColumn13.MinimumWidth = 8
        Me.DataGridViewTextBoxColumn13.Name = "DataGridViewTextBoxColumn13"
        Me.DataGridViewTextBoxColumn13.Width = 92
        '
        'DataGridViewTextBoxColumn5
        '
        Me.DataGridViewTextBoxColumn5.HeaderText = "O"
        Me.DataGridViewTextBoxColumn5.MinimumWidth = 8
        Me.DataGridViewTextBoxColumn5.Name = "DataGridViewTextBoxColumn5"
        Me.DataGridViewTextBoxColumn5.Width = 10
        '
        'DataGridViewTextBoxColumn16
        '
        Me.DataGridViewTextBoxColumn16.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.DataGridViewTextBoxColumn16.DefaultCellStyle = DataGridViewCellStyle6
        Me.DataGridViewTextBoxColumn16.HeaderText = "Notes"
        Me.DataGridViewTextBoxColumn16.MinimumWidth = 8
        Me.DataGridViewTextBoxColumn16.Name = "DataGridViewTextBoxColumn16"
        '
        'DataGridViewTextBoxColumn6
        '
        DataGridViewCellStyle7.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.DataGridViewTextBoxColumn6.DefaultCellStyle = DataGridViewCellStyle7
        Me.DataGridViewTextBoxColumn6.HeaderText = "Last"
        Me.DataGridViewTextBoxColumn6.MinimumWidth = 8
        Me.DataGridViewTextBoxColumn6.Name = "DataGridViewTextBoxColumn6"
        Me.DataGridViewTextBoxColumn6.Width = 52
        '
        'DataGridViewTextBoxColumn8
        '
        DataGridViewCellStyle8.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.DataGridViewTextBoxColumn8.DefaultCellStyle = DataGridViewCellStyle8
        Me.DataGridViewTextBoxColumn8.HeaderText = "Chg%"
        Me.DataGridViewTextBoxColumn8.MinimumWidth = 8
        Me.DataGridViewTextBoxColumn8.Name = "DataGridViewTextBoxColumn8"
        Me.DataGridViewTextBoxColumn8.Width = 59
        '
        'DataGridViewTextBoxColumn14
        '
        DataGridViewCellStyle9.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.DataGridViewTextBoxColumn14.DefaultCellStyle = DataGridViewCellStyle9
        Me.DataGridViewTextBoxColumn14.HeaderText = "CashValue($)"
        Me.DataGridViewTextBoxColumn14.MinimumWidth = 8
        Me.DataGridViewTextBoxColumn14.Name = "DataGridViewTextBoxColumn14"
        Me.DataGridViewTextBoxColumn14.Width = 95
        '
        'DataGridViewTextBoxColumn12
        '
        DataGridViewCellStyle10.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.DataGridViewTextBoxColumn12.DefaultCellStyle = DataGridViewCellStyle10
        Me.DataGridViewTextBoxColumn12.HeaderText = "CashAssets(k$)"
        Me.DataGridViewTextBoxColumn12.MinimumWidth = 8
        Me.DataGridViewTextBoxColumn12.Name = "DataGridViewTextBoxColumn12"
        Me.DataGridViewTextBoxColumn12.Width = 105
        '
        'DataGridView1
        '
        Me.DataGridView1.AllowUserToAddRows = False
        Me.DataGridView1.AllowUserToDeleteRows = False
        Me.DataGridView1.AllowUserToOrderColumns = True
        Me.DataGridView1.AllowUserToResizeRows = False
        DataGridViewCellStyle11.BackColor = System.Drawing.SystemColors.MenuText
        DataGridViewCellStyle11.ForeColor = System.Drawing.SystemColors.ControlLightLight
        DataGridViewCellStyle11.SelectionBackColor = System.Drawing.Color.DimGray
        DataGridViewCellStyle11.SelectionForeColor = System.Drawing.SystemColors.ControlLightLight
        Me.DataGridView1.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle11
        Me.DataGridView1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridView1.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewTextBoxColumn1, Me.DataGridViewTextBoxColumn2, Me.DataGridViewCheckBoxColumn1, Me.DataGridViewTextBoxColumn3, Me.DataGridViewTextBoxColumn4, Me.DataGridViewTextBoxColumn5, Me.DataGridViewTextBoxColumn6, Me.DataGridViewTextBoxColumn7, Me.DataGridViewTextBoxColumn8, Me.DataGridViewTextBoxColumn9, Me.DataGridViewTextBoxColumn10, Me.DataGridViewTextBoxColumn11, Me.DataGridViewTextBoxColumn12, Me.DataGridViewTextBoxColumn13, Me.DataGridViewTextBoxColumn14, Me.DataGridViewTextBoxColumn15, Me.DataGridViewTextBoxColumn16})
        DataGridViewCellStyle12.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle12.BackColor = System.Drawing.SystemColors.MenuText
        DataGridViewCellStyle12.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        DataGridViewCellStyle12.ForeColor = System.Drawing.SystemColors.ControlLightLight
        DataGridViewCellStyle12.SelectionBackColor = System.Drawing.Color.DimGray
        DataGridViewCellStyle12.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle12.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DataGridView1.DefaultCellStyle = DataGridViewCellStyle12
        Me.DataGridView1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DataGridView1.EditMode = System.Windows.Forms.DataGridViewEditMode.EditProgrammatically
        Me.DataGridView1.GridColor = System.Drawing.Color.FromArgb(CType(CType(49, Byte), Integer), CType(CType(49, Byte), Integer), CType(CType(49, Byte), Integer))
        Me.DataGridView1.Location = New System.Drawing.Point(200, 200)
        Me.DataGridView1.Name = "DataGridView1"
        Me.DataGridView1.RowHeadersVisible = False
        Me.DataGridView1.RowHeadersWidth = 62
        Me.DataGridView1.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.DataGridView1.ShowCellToolTips = False
        Me.DataGridView1.Size = New System.Drawing.Size(311, 402)
        Me.DataGridView1.TabIndex = 18
        '
        'DataGridViewTextBoxColumn9
        '
        DataGridViewCellStyle13.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.DataGridViewTextBoxColumn9.DefaultCellStyle = DataGridViewCellStyle13
        Me.DataGridViewTextBoxColumn9.HeaderText = "Volume(k)"
        Me.DataGridViewTextBoxColumn9.MinimumWidth = 8
        Me.DataGridViewTextBoxColumn9.Name = "DataGridViewTextBoxColumn9"
        Me.DataGridViewTextBoxColumn9.Width = 79
        '
        'DataGridViewTextBoxColumn15
        '
        DataGridViewCellStyle14.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.DataGridViewTextBoxColumn15.DefaultCellStyle = DataGridViewCellStyle14
        Me.DataGridViewTextBoxColumn15.HeaderText = "C/P"
        Me.DataGridViewTextBoxColumn15.MinimumWidth = 8
        Me.DataGridViewTextBoxColumn15.Name = "DataGridViewTextBoxColumn15"
        Me.DataGridViewTextBoxColumn15.Width = 51
        '
        'ComboBox1
        '
        Me.ComboBox1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ComboBox1.FormattingEnabled = True
        Me.ComboBox1.Items.AddRange(New Object() {"WatchList", "SectorUser", "ServerSector_CA", "ServerSector_US", "FromExtAtomFile"})
        Me.ComboBox1.Location = New System.Drawing.Point(0, 0)
        Me.ComboBox1.Name = "ComboBox1"
        Me.ComboBox1.Size = New System.Drawing.Size(158, 23)
        Me.ComboBox1.TabIndex = 28
        Me.ComboBox1.Text = "WatchList"
        '
        'TreeView1
        '
        Me.TreeView1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TreeView1.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.TreeView1.LineColor = System.Drawing.Color.Empty
        Me.TreeView1.Location = New System.Drawing.Point(3, 27)
        Me.TreeView1.Name = "TreeView1"
        Me.TreeView1.Size = New System.Drawing.Size(155, 992)
        Me.TreeView1.TabIndex = 17
        '
        'Panel_ScrollScreen
        '
        Me.Panel_ScrollScreen.BackColor = System.Drawing.Color.Black
        Me.Panel_ScrollScreen.Location = New System.Drawing.Point(0, 1)
        Me.Panel_ScrollScreen.Name = "Panel_ScrollScreen"
        Me.Panel_ScrollScreen.Size = New System.Drawing.Size(2036, 22)
        Me.Panel_ScrollScreen.TabIndex = 28
        '
        'Timer_GridScroll_ReqL1
        '
        Me.Timer_GridScroll_ReqL1.Interval = 1000
        '
        'Panel_ScrollScreenSetting
        '
        Me.Panel_ScrollScreenSetting.BackColor = System.Drawing.Color.FromArgb(CType(CType(232, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(232, Byte), Integer))
        Me.Panel_ScrollScreenSetting.Controls.Add(Me.Btn_CloseScrollScreenSetting)
        Me.Panel_ScrollScreenSetting.Controls.Add(Me.Label45)
        Me.Panel_ScrollScreenSetting.Controls.Add(Me.Txt_ScrollScreenLabelGap)
        Me.Panel_ScrollScreenSetting.Controls.Add(Me.ListBox_SymbolScrollScreen)
        Me.Panel_ScrollScreenSetting.Controls.Add(Me.Label46)
        Me.Panel_ScrollScreenSetting.Controls.Add(Me.txt_SymbolScrollScreen)
        Me.Panel_ScrollScreenSetting.Controls.Add(Me.Btn_ApplyScrollLabelLength)
        Me.Panel_ScrollScreenSetting.Controls.Add(Me.lbl_ScrollScreenSymbol)
        Me.Panel_ScrollScreenSetting.Controls.Add(Me.Btn_AddScrollScreenSymbol)
        Me.Panel_ScrollScreenSetting.Controls.Add(Me.Txt_ScrollScreenLabelLength)
        Me.Panel_ScrollScreenSetting.Controls.Add(Me.Btn_RemoveScrollScreenSymbol)
        Me.Panel_ScrollScreenSetting.Location = New System.Drawing.Point(361, 3)
        Me.Panel_ScrollScreenSetting.Name = "Panel_ScrollScreenSetting"
        Me.Panel_ScrollScreenSetting.Size = New System.Drawing.Size(250, 367)
        Me.Panel_ScrollScreenSetting.TabIndex = 21
        Me.Panel_ScrollScreenSetting.Visible = False
        '
        'Btn_CloseScrollScreenSetting
        '
        Me.Btn_CloseScrollScreenSetting.Font = New System.Drawing.Font("Segoe UI", 8.25!)
        Me.Btn_CloseScrollScreenSetting.Location = New System.Drawing.Point(212, 3)
        Me.Btn_CloseScrollScreenSetting.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.Btn_CloseScrollScreenSetting.Name = "Btn_CloseScrollScreenSetting"
        Me.Btn_CloseScrollScreenSetting.Size = New System.Drawing.Size(32, 25)
        Me.Btn_CloseScrollScreenSetting.TabIndex = 21
        Me.Btn_CloseScrollScreenSetting.Text = "X"
        Me.Btn_CloseScrollScreenSetting.UseVisualStyleBackColor = True
        '
        'Btn_ScrollScreenSetting
        '
        Me.Btn_ScrollScreenSetting.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Btn_ScrollScreenSetting.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Btn_ScrollScreenSetting.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Btn_ScrollScreenSetting.Location = New System.Drawing.Point(2037, 1)
        Me.Btn_ScrollScreenSetting.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.Btn_ScrollScreenSetting.Name = "Btn_ScrollScreenSetting"
        Me.Btn_ScrollScreenSetting.Size = New System.Drawing.Size(24, 24)
        Me.Btn_ScrollScreenSetting.TabIndex = 83
        Me.Btn_ScrollScreenSetting.Text = "+"
        Me.Btn_ScrollScreenSetting.UseVisualStyleBackColor = True
        '
        'Btn_Accounts
        '
        Me.Btn_Accounts.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Btn_Accounts.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Btn_Accounts.Font = New System.Drawing.Font("Segoe UI", 8.25!)
        Me.Btn_Accounts.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Btn_Accounts.ImageIndex = 1
        Me.Btn_Accounts.ImageList = Me.ImageList_MainButton
        Me.Btn_Accounts.Location = New System.Drawing.Point(3, 95)
        Me.Btn_Accounts.Name = "Btn_Accounts"
        Me.Btn_Accounts.Size = New System.Drawing.Size(80, 23)
        Me.Btn_Accounts.TabIndex = 86
        Me.Btn_Accounts.Text = "Accounts"
        Me.Btn_Accounts.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Btn_Accounts.UseVisualStyleBackColor = False
        '
        'ImageList_MainButton
        '
        Me.ImageList_MainButton.ColorDepth = System.Windows.Forms.ColorDepth.Depth32Bit
        Me.ImageList_MainButton.ImageStream = CType(resources.GetObject("ImageList_MainButton.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList_MainButton.TransparentColor = System.Drawing.Color.Transparent
        Me.ImageList_MainButton.Images.SetKeyName(0, "Search.png")
        Me.ImageList_MainButton.Images.SetKeyName(1, "Account.png")
        Me.ImageList_MainButton.Images.SetKeyName(2, "Alert.png")
        Me.ImageList_MainButton.Images.SetKeyName(3, "Toplist.png")
        Me.ImageList_MainButton.Images.SetKeyName(4, "Advanced.png")
        Me.ImageList_MainButton.Images.SetKeyName(5, "AutoTrade.png")
        Me.ImageList_MainButton.Images.SetKeyName(6, "help.png")
        Me.ImageList_MainButton.Images.SetKeyName(7, "Map.png")
        Me.ImageList_MainButton.Images.SetKeyName(8, "News.png")
        Me.ImageList_MainButton.Images.SetKeyName(9, "Setting.png")
        Me.ImageList_MainButton.Images.SetKeyName(10, "Strategy.png")
        Me.ImageList_MainButton.Images.SetKeyName(11, "WatchList.png")
        Me.ImageList_MainButton.Images.SetKeyName(12, "Webs.png")
        Me.ImageList_MainButton.Images.SetKeyName(13, "LogIn_1.png")
        '
        'Btn_TopList
        '
        Me.Btn_TopList.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Btn_TopList.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Btn_TopList.Font = New System.Drawing.Font("Segoe UI", 8.25!)
        Me.Btn_TopList.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Btn_TopList.ImageIndex = 3
        Me.Btn_TopList.ImageList = Me.ImageList_MainButton
        Me.Btn_TopList.Location = New System.Drawing.Point(3, 152)
        Me.Btn_TopList.Name = "Btn_TopList"
        Me.Btn_TopList.Size = New System.Drawing.Size(80, 23)
        Me.Btn_TopList.TabIndex = 87
        Me.Btn_TopList.Text = "TopList"
        Me.Btn_TopList.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Btn_TopList.UseVisualStyleBackColor = False
        '
        'Btn_News
        '
        Me.Btn_News.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Btn_News.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Btn_News.Font = New System.Drawing.Font("Segoe UI", 8.25!)
        Me.Btn_News.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Btn_News.ImageIndex = 8
        Me.Btn_News.ImageList = Me.ImageList_MainButton
        Me.Btn_News.Location = New System.Drawing.Point(3, 210)
        Me.Btn_News.Name = "Btn_News"
        Me.Btn_News.Size = New System.Drawing.Size(80, 23)
        Me.Btn_News.TabIndex = 89
        Me.Btn_News.Text = "News"
        Me.Btn_News.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Btn_News.UseVisualStyleBackColor = False
        '
        'Btn_Webs
        '
        Me.Btn_Webs.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Btn_Webs.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Btn_Webs.Font = New System.Drawing.Font("Segoe UI", 8.25!)
        Me.Btn_Webs.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Btn_Webs.ImageIndex = 12
        Me.Btn_Webs.ImageList = Me.ImageList_MainButton
        Me.Btn_Webs.Location = New System.Drawing.Point(3, 239)
        Me.Btn_Webs.Name = "Btn_Webs"
        Me.Btn_Webs.Size = New System.Drawing.Size(80, 23)
        Me.Btn_Webs.TabIndex = 90
        Me.Btn_Webs.Text = "Webs"
        Me.Btn_Webs.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Btn_Webs.UseVisualStyleBackColor = False
        '
        'Btn_Chat
        '
        Me.Btn_Chat.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Btn_Chat.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Btn_Chat.Font = New System.Drawing.Font("Segoe UI", 8.25!)
        Me.Btn_Chat.Location = New System.Drawing.Point(0, 839)
        Me.Btn_Chat.Name = "Btn_Chat"
        Me.Btn_Chat.Size = New System.Drawing.Size(80, 23)
        Me.Btn_Chat.TabIndex = 91
        Me.Btn_Chat.Text = "Chat"
        Me.Btn_Chat.UseVisualStyleBackColor = False
        Me.Btn_Chat.Visible = False
        '
        'Btn_Search
        '
        Me.Btn_Search.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Btn_Search.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Btn_Search.Font = New System.Drawing.Font("Segoe UI", 8.25!)
        Me.Btn_Search.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Btn_Search.ImageIndex = 0
        Me.Btn_Search.ImageList = Me.ImageList_MainButton
        Me.Btn_Search.Location = New System.Drawing.Point(3, 297)
        Me.Btn_Search.Name = "Btn_Search"
        Me.Btn_Search.Size = New System.Drawing.Size(80, 23)
        Me.Btn_Search.TabIndex = 92
        Me.Btn_Search.Text = "Search"
        Me.Btn_Search.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Btn_Search.UseVisualStyleBackColor = False
        '
        'Btn_Strategy
        '
        Me.Btn_Strategy.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Btn_Strategy.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Btn_Strategy.Font = New System.Drawing.Font("Segoe UI", 8.25!)
        Me.Btn_Strategy.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Btn_Strategy.ImageIndex = 10
        Me.Btn_Strategy.ImageList = Me.ImageList_MainButton
        Me.Btn_Strategy.Location = New System.Drawing.Point(3, 268)
        Me.Btn_Strategy.Name = "Btn_Strategy"
        Me.Btn_Strategy.Size = New System.Drawing.Size(80, 23)
        Me.Btn_Strategy.TabIndex = 93
        Me.Btn_Strategy.Text = "Strategy"
        Me.Btn_Strategy.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Btn_Strategy.UseVisualStyleBackColor = False
        '
        'Btn_AutoTrade
        '
        Me.Btn_AutoTrade.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Btn_AutoTrade.Enabled = False
        Me.Btn_AutoTrade.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Btn_AutoTrade.Font = New System.Drawing.Font("Segoe UI", 8.25!)
        Me.Btn_AutoTrade.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Btn_AutoTrade.ImageIndex = 5
        Me.Btn_AutoTrade.ImageList = Me.ImageList_MainButton
        Me.Btn_AutoTrade.Location = New System.Drawing.Point(3, 326)
        Me.Btn_AutoTrade.Name = "Btn_AutoTrade"
        Me.Btn_AutoTrade.Size = New System.Drawing.Size(80, 22)
        Me.Btn_AutoTrade.TabIndex = 95
        Me.Btn_AutoTrade.Text = "AutoTrade"
        Me.Btn_AutoTrade.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Btn_AutoTrade.UseVisualStyleBackColor = False
        '
        'Btn_Reminder
        '
        Me.Btn_Reminder.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Btn_Reminder.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Btn_Reminder.Font = New System.Drawing.Font("Segoe UI", 8.25!)
        Me.Btn_Reminder.Location = New System.Drawing.Point(0, 887)
        Me.Btn_Reminder.Name = "Btn_Reminder"
        Me.Btn_Reminder.Size = New System.Drawing.Size(80, 22)
        Me.Btn_Reminder.TabIndex = 96
        Me.Btn_Reminder.Text = "Reminder"
        Me.Btn_Reminder.UseVisualStyleBackColor = False
        Me.Btn_Reminder.Visible = False
        '
        'Btn_Alerts
        '
        Me.Btn_Alerts.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Btn_Alerts.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Btn_Alerts.Font = New System.Drawing.Font("Segoe UI", 8.25!)
        Me.Btn_Alerts.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Btn_Alerts.ImageIndex = 2
        Me.Btn_Alerts.ImageList = Me.ImageList_MainButton
        Me.Btn_Alerts.Location = New System.Drawing.Point(3, 124)
        Me.Btn_Alerts.Name = "Btn_Alerts"
        Me.Btn_Alerts.Size = New System.Drawing.Size(80, 22)
        Me.Btn_Alerts.TabIndex = 98
        Me.Btn_Alerts.Text = "Alerts"
        Me.Btn_Alerts.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Btn_Alerts.UseVisualStyleBackColor = False
        '
        'Btn_ClockAlarm
        '
        Me.Btn_ClockAlarm.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Btn_ClockAlarm.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Btn_ClockAlarm.Font = New System.Drawing.Font("Segoe UI", 8.25!)
        Me.Btn_ClockAlarm.Location = New System.Drawing.Point(0, 811)
        Me.Btn_ClockAlarm.Name = "Btn_ClockAlarm"
        Me.Btn_ClockAlarm.Size = New System.Drawing.Size(80, 22)
        Me.Btn_ClockAlarm.TabIndex = 99
        Me.Btn_ClockAlarm.Text = "Alarm"
        Me.Btn_ClockAlarm.UseVisualStyleBackColor = False
        Me.Btn_ClockAlarm.Visible = False
        '
        'Btn_Settings
        '
        Me.Btn_Settings.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Btn_Settings.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Btn_Settings.Font = New System.Drawing.Font("Segoe UI", 8.25!)
        Me.Btn_Settings.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Btn_Settings.ImageIndex = 9
        Me.Btn_Settings.ImageList = Me.ImageList_MainButton
        Me.Btn_Settings.Location = New System.Drawing.Point(3, 354)
        Me.Btn_Settings.Name = "Btn_Settings"
        Me.Btn_Settings.Size = New System.Drawing.Size(80, 22)
        Me.Btn_Settings.TabIndex = 101
        Me.Btn_Settings.Text = "Settings"
        Me.Btn_Settings.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Btn_Settings.UseVisualStyleBackColor = False
        '
        'Btn_Help
        '
        Me.Btn_Help.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Btn_Help.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Btn_Help.Font = New System.Drawing.Font("Segoe UI", 8.25!)
        Me.Btn_Help.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Btn_Help.ImageIndex = 6
        Me.Btn_Help.ImageList = Me.ImageList_MainButton
        Me.Btn_Help.Location = New System.Drawing.Point(3, 439)
        Me.Btn_Help.Name = "Btn_Help"
        Me.Btn_Help.Size = New System.Drawing.Size(80, 22)
        Me.Btn_Help.TabIndex = 102
        Me.Btn_Help.Text = "Help"
        Me.Btn_Help.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Btn_Help.UseVisualStyleBackColor = False
        '
        'Btn_PropertyMap
        '
        Me.Btn_PropertyMap.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Btn_PropertyMap.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Btn_PropertyMap.Font = New System.Drawing.Font("Segoe UI", 8.25!)
        Me.Btn_PropertyMap.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Btn_PropertyMap.ImageIndex = 7
        Me.Btn_PropertyMap.ImageList = Me.ImageList_MainButton
        Me.Btn_PropertyMap.Location = New System.Drawing.Point(3, 411)
        Me.Btn_PropertyMap.Name = "Btn_PropertyMap"
        Me.Btn_PropertyMap.Size = New System.Drawing.Size(80, 22)
        Me.Btn_PropertyMap.TabIndex = 103
        Me.Btn_PropertyMap.Text = "Maps"
        Me.Btn_PropertyMap.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Btn_PropertyMap.UseVisualStyleBackColor = False
        '
        'Panel_PropertyMap
        '
        Me.Panel_PropertyMap.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Panel_PropertyMap.Controls.Add(Me.Btn_ClosePropertyMap)
        Me.Panel_PropertyMap.Controls.Add(Me.TabControlMap)
        Me.Panel_PropertyMap.Location = New System.Drawing.Point(628, 18)
        Me.Panel_PropertyMap.Name = "Panel_PropertyMap"
        Me.Panel_PropertyMap.Size = New System.Drawing.Size(376, 382)
        Me.Panel_PropertyMap.TabIndex = 8
        '
        'Btn_ClosePropertyMap
        '
        Me.Btn_ClosePropertyMap.BackColor = System.Drawing.Color.Yellow
        Me.Btn_ClosePropertyMap.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Btn_ClosePropertyMap.Location = New System.Drawing.Point(332, 3)
        Me.Btn_ClosePropertyMap.Name = "Btn_ClosePropertyMap"
        Me.Btn_ClosePropertyMap.Size = New System.Drawing.Size(26, 23)
        Me.Btn_ClosePropertyMap.TabIndex = 162
        Me.Btn_ClosePropertyMap.Text = "X"
        Me.Btn_ClosePropertyMap.UseVisualStyleBackColor = False
        '
        'Panel_Main
        '
        Me.Panel_Main.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(245, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Panel_Main.Controls.Add(Me.Panel_FearGreedSetting)
        Me.Panel_Main.Controls.Add(Me.Panel_Accounts)
        Me.Panel_Main.Controls.Add(Me.Panel_Settings)
        Me.Panel_Main.Controls.Add(Me.Panel_Advanced)
        Me.Panel_Main.Controls.Add(Me.Panel_Alarm)
        Me.Panel_Main.Controls.Add(Me.Panel_Help)
        Me.Panel_Main.Controls.Add(Me.Panel_PropertyMap)
        Me.Panel_Main.Controls.Add(Me.Panel_ScrollScreenSetting)
        Me.Panel_Main.Controls.Add(Me.Panel_Reminder)
        Me.Panel_Main.Location = New System.Drawing.Point(85, 36)
        Me.Panel_Main.Name = "Panel_Main"
        Me.Panel_Main.Size = New System.Drawing.Size(1999, 1130)
        Me.Panel_Main.TabIndex = 161
        '
        'Panel_FearGreedSetting
        '
        Me.Panel_FearGreedSetting.BackColor = System.Drawing.Color.FromArgb(CType(CType(232, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(232, Byte), Integer))
        Me.Panel_FearGreedSetting.Controls.Add(Me.Btn_ShowDlgSoundFile)
        Me.Panel_FearGreedSetting.Controls.Add(Me.Txt_FGI_Alert_SoundFile)
        Me.Panel_FearGreedSetting.Controls.Add(Me.Chk_FGI_Alert_FirstTimeOnly)
        Me.Panel_FearGreedSetting.Controls.Add(Me.Chk_FreaGreedAlert_SoundEnable)
        Me.Panel_FearGreedSetting.Controls.Add(Me.Chk_FearGreed_Alert_Max)
        Me.Panel_FearGreedSetting.Controls.Add(Me.Chk_FearGreed_Alert_Min)
        Me.Panel_FearGreedSetting.Controls.Add(Me.Btn_Close_PanelFearGreedSetting)
        Me.Panel_FearGreedSetting.Controls.Add(Me.Txt_FearGreed_Alert_Max)
        Me.Panel_FearGreedSetting.Controls.Add(Me.Btn_FearGreed_Setting_Save)
        Me.Panel_FearGreedSetting.Controls.Add(Me.Txt_FearGreed_Alert_Min)
        Me.Panel_FearGreedSetting.Location = New System.Drawing.Point(1511, 381)
        Me.Panel_FearGreedSetting.Name = "Panel_FearGreedSetting"
        Me.Panel_FearGreedSetting.Size = New System.Drawing.Size(314, 207)
        Me.Panel_FearGreedSetting.TabIndex = 164
        Me.Panel_FearGreedSetting.Visible = False
        '
        'Btn_ShowDlgSoundFile
        '
        Me.Btn_ShowDlgSoundFile.Font = New System.Drawing.Font("Segoe UI", 8.25!)
        Me.Btn_ShowDlgSoundFile.Location = New System.Drawing.Point(279, 149)
        Me.Btn_ShowDlgSoundFile.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.Btn_ShowDlgSoundFile.Name = "Btn_ShowDlgSoundFile"
        Me.Btn_ShowDlgSoundFile.Size = New System.Drawing.Size(31, 22)
        Me.Btn_ShowDlgSoundFile.TabIndex = 27
        Me.Btn_ShowDlgSoundFile.Text = "..."
        Me.Btn_ShowDlgSoundFile.UseVisualStyleBackColor = True
        '
        'Txt_FGI_Alert_SoundFile
        '
        Me.Txt_FGI_Alert_SoundFile.Font = New System.Drawing.Font("Segoe UI", 8.25!)
        Me.Txt_FGI_Alert_SoundFile.Location = New System.Drawing.Point(19, 149)
        Me.Txt_FGI_Alert_SoundFile.Name = "Txt_FGI_Alert_SoundFile"
        Me.Txt_FGI_Alert_SoundFile.Size = New System.Drawing.Size(260, 22)
        Me.Txt_FGI_Alert_SoundFile.TabIndex = 26
        Me.Txt_FGI_Alert_SoundFile.Text = "C:\Stock\AtomTraderData\Sound\FGI_Alert.wav"
        Me.Txt_FGI_Alert_SoundFile.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Chk_FGI_Alert_FirstTimeOnly
        '
        Me.Chk_FGI_Alert_FirstTimeOnly.AutoSize = True
        Me.Chk_FGI_Alert_FirstTimeOnly.Location = New System.Drawing.Point(19, 100)
        Me.Chk_FGI_Alert_FirstTimeOnly.Name = "Chk_FGI_Alert_FirstTimeOnly"
        Me.Chk_FGI_Alert_FirstTimeOnly.Size = New System.Drawing.Size(130, 19)
        Me.Chk_FGI_Alert_FirstTimeOnly.TabIndex = 25
        Me.Chk_FGI_Alert_FirstTimeOnly.Text = "当日仅第一次报警"
        Me.Chk_FGI_Alert_FirstTimeOnly.UseVisualStyleBackColor = True
        '
        'Chk_FreaGreedAlert_SoundEnable
        '
        Me.Chk_FreaGreedAlert_SoundEnable.AutoSize = True
        Me.Chk_FreaGreedAlert_SoundEnable.Location = New System.Drawing.Point(19, 134)
        Me.Chk_FreaGreedAlert_SoundEnable.Name = "Chk_FreaGreedAlert_SoundEnable"
        Me.Chk_FreaGreedAlert_SoundEnable.Size = New System.Drawing.Size(78, 19)
        Me.Chk_FreaGreedAlert_SoundEnable.TabIndex = 24
        Me.Chk_FreaGreedAlert_SoundEnable.Text = "声音报警"
        Me.Chk_FreaGreedAlert_SoundEnable.UseVisualStyleBackColor = True
        '
        'Chk_FearGreed_Alert_Max
        '
        Me.Chk_FearGreed_Alert_Max.AutoSize = True
        Me.Chk_FearGreed_Alert_Max.Location = New System.Drawing.Point(19, 66)
        Me.Chk_FearGreed_Alert_Max.Name = "Chk_FearGreed_Alert_Max"
        Me.Chk_FearGreed_Alert_Max.Size = New System.Drawing.Size(107, 19)
        Me.Chk_FearGreed_Alert_Max.TabIndex = 23
        Me.Chk_FearGreed_Alert_Max.Text = "贪婪指数大于:"
        Me.Chk_FearGreed_Alert_Max.UseVisualStyleBackColor = True
        '
        'Chk_FearGreed_Alert_Min
        '
        Me.Chk_FearGreed_Alert_Min.AutoSize = True
    End Sub
End Class
