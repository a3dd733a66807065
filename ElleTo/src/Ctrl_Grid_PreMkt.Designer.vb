<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class Ctrl_Grid_PreMkt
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
        Me.components = New System.ComponentModel.Container()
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
        Me.Dgv_Alert_PreMKT = New System.Windows.Forms.DataGridView()
        Me.ContextMenu_GridPreVol = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.Menu_ShowInWindows_1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.Menu_ShowInWindows_2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.Menu_ShowInWindows_3 = New System.Windows.Forms.ToolStripMenuItem()
        Me.Menu_ShowInWindows_4 = New System.Windows.Forms.ToolStripMenuItem()
        Me.Menu_ShowInWindows_5 = New System.Windows.Forms.ToolStripMenuItem()
        Me.Menu_ShowInWindows_6 = New System.Windows.Forms.ToolStripMenuItem()
        Me.Menu_ShowInWindows_7 = New System.Windows.Forms.ToolStripMenuItem()
        Me.Menu_ShowInWindows_8 = New System.Windows.Forms.ToolStripMenuItem()
        Me.Menu_ShowInWindows_9 = New System.Windows.Forms.ToolStripMenuItem()
        Me.Menu_ShowInWindows_10 = New System.Windows.Forms.ToolStripMenuItem()
        Me.Menu_ChartMulti_PreMKTVol = New System.Windows.Forms.ToolStripMenuItem()
        Me.Menu_ResetSelectedAlarm = New System.Windows.Forms.ToolStripMenuItem()
        Me.Menu_ResetAllAlarms = New System.Windows.Forms.ToolStripMenuItem()
        Me.Menu_SavePreMktVolToCSVFile = New System.Windows.Forms.ToolStripMenuItem()
        Me.Menu_EditSecInfo = New System.Windows.Forms.ToolStripMenuItem()
        Me.Col_ID = New System.Windows.Forms.DataGridViewImageColumn()
        Me.Col_PreMKT_Symbol = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Col_CompanyLogo = New System.Windows.Forms.DataGridViewImageColumn()
        Me.Col_AlertType = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Col_AlertDetail = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Col_PreMktNews = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Col_PreMKTHolding = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Col_PreMKT_Orders = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Col_InsiderVol = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Col_PreMKTStatus = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Col_PreMKTPrice = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Col_PreMKTChange = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Col_PreMKTChangePct = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Col_PreMKTVol = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Col_PreMKTBidLeft = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Col_PreMKT_AlertTime = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Col_PreMKTCP = New System.Windows.Forms.DataGridViewTextBoxColumn()
        CType(Me.Dgv_Alert_PreMKT, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ContextMenu_GridPreVol.SuspendLayout()
        Me.SuspendLayout()
        '
        'Dgv_Alert_PreMKT
        '
        Me.Dgv_Alert_PreMKT.AllowUserToAddRows = False
        Me.Dgv_Alert_PreMKT.AllowUserToDeleteRows = False
        Me.Dgv_Alert_PreMKT.AllowUserToOrderColumns = True
        Me.Dgv_Alert_PreMKT.AllowUserToResizeRows = False
        Me.Dgv_Alert_PreMKT.BorderStyle = System.Windows.Forms.BorderStyle.None
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.Dgv_Alert_PreMKT.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle1
        Me.Dgv_Alert_PreMKT.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.Dgv_Alert_PreMKT.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Col_ID, Me.Col_PreMKT_Symbol, Me.Col_CompanyLogo, Me.Col_AlertType, Me.Col_AlertDetail, Me.Col_PreMktNews, Me.Col_PreMKTHolding, Me.Col_PreMKT_Orders, Me.Col_InsiderVol, Me.Col_PreMKTStatus, Me.Col_PreMKTPrice, Me.Col_PreMKTChange, Me.Col_PreMKTChangePct, Me.Col_PreMKTVol, Me.Col_PreMKTBidLeft, Me.Col_PreMKT_AlertTime, Me.Col_PreMKTCP})
        Me.Dgv_Alert_PreMKT.ContextMenuStrip = Me.ContextMenu_GridPreVol
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.MenuText
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Arial", 8.25!)
        DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.ControlLightLight
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.Color.DimGray
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.Color.WhiteSmoke
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.Dgv_Alert_PreMKT.DefaultCellStyle = DataGridViewCellStyle2
        Me.Dgv_Alert_PreMKT.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Dgv_Alert_PreMKT.EditMode = System.Windows.Forms.DataGridViewEditMode.EditProgrammatically
        Me.Dgv_Alert_PreMKT.GridColor = System.Drawing.Color.FromArgb(CType(CType(49, Byte), Integer), CType(CType(49, Byte), Integer), CType(CType(49, Byte), Integer))
        Me.Dgv_Alert_PreMKT.Location = New System.Drawing.Point(0, 0)
        Me.Dgv_Alert_PreMKT.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.Dgv_Alert_PreMKT.MultiSelect = False
        Me.Dgv_Alert_PreMKT.Name = "Dgv_Alert_PreMKT"
        Me.Dgv_Alert_PreMKT.RowHeadersVisible = False
        Me.Dgv_Alert_PreMKT.RowHeadersWidth = 62
        Me.Dgv_Alert_PreMKT.RowTemplate.DefaultCellStyle.Font = New System.Drawing.Font("Segoe UI", 8.25!)
        Me.Dgv_Alert_PreMKT.RowTemplate.DefaultCellStyle.SelectionBackColor = System.Drawing.Color.Silver
        Me.Dgv_Alert_PreMKT.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.Dgv_Alert_PreMKT.Size = New System.Drawing.Size(698, 310)
        Me.Dgv_Alert_PreMKT.TabIndex = 67
        Me.Dgv_Alert_PreMKT.Tag = ""
        '
        'ContextMenu_GridPreVol
        '
        Me.ContextMenu_GridPreVol.ImageScalingSize = New System.Drawing.Size(32, 32)
        Me.ContextMenu_GridPreVol.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.Menu_ShowInWindows_1, Me.Menu_ShowInWindows_2, Me.Menu_ShowInWindows_3, Me.Menu_ShowInWindows_4, Me.Menu_ShowInWindows_5, Me.Menu_ShowInWindows_6, Me.Menu_ShowInWindows_7, Me.Menu_ShowInWindows_8, Me.Menu_ShowInWindows_9, Me.Menu_ShowInWindows_10, Me.Menu_ChartMulti_PreMKTVol, Me.Menu_ResetSelectedAlarm, Me.Menu_ResetAllAlarms, Me.Menu_SavePreMktVolToCSVFile, Me.Menu_EditSecInfo})
        Me.ContextMenu_GridPreVol.Name = "ContextMenu_WatchList"
        Me.ContextMenu_GridPreVol.Size = New System.Drawing.Size(179, 334)
        '
        'Menu_ShowInWindows_1
        '
        Me.Menu_ShowInWindows_1.Name = "Menu_ShowInWindows_1"
        Me.Menu_ShowInWindows_1.Size = New System.Drawing.Size(178, 22)
        Me.Menu_ShowInWindows_1.Text = "Window_1"
        '
        'Menu_ShowInWindows_2
        '
        Me.Menu_ShowInWindows_2.Name = "Menu_ShowInWindows_2"
        Me.Menu_ShowInWindows_2.Size = New System.Drawing.Size(178, 22)
        Me.Menu_ShowInWindows_2.Text = "Window_2"
        '
        'Menu_ShowInWindows_3
        '
        Me.Menu_ShowInWindows_3.Name = "Menu_ShowInWindows_3"
        Me.Menu_ShowInWindows_3.Size = New System.Drawing.Size(178, 22)
        Me.Menu_ShowInWindows_3.Text = "Window_3"
        '
        'Menu_ShowInWindows_4
        '
        Me.Menu_ShowInWindows_4.Name = "Menu_ShowInWindows_4"
        Me.Menu_ShowInWindows_4.Size = New System.Drawing.Size(178, 22)
        Me.Menu_ShowInWindows_4.Text = "Window_4"
        '
        'Menu_ShowInWindows_5
        '
        Me.Menu_ShowInWindows_5.Name = "Menu_ShowInWindows_5"
        Me.Menu_ShowInWindows_5.Size = New System.Drawing.Size(178, 22)
        Me.Menu_ShowInWindows_5.Text = "Window_5"
        '
        'Menu_ShowInWindows_6
        '
        Me.Menu_ShowInWindows_6.Name = "Menu_ShowInWindows_6"
        Me.Menu_ShowInWindows_6.Size = New System.Drawing.Size(178, 22)
        Me.Menu_ShowInWindows_6.Text = "Window_6"
        '
        'Menu_ShowInWindows_7
        '
        Me.Menu_ShowInWindows_7.Name = "Menu_ShowInWindows_7"
        Me.Menu_ShowInWindows_7.Size = New System.Drawing.Size(178, 22)
        Me.Menu_ShowInWindows_7.Text = "Window_7"
        '
        'Menu_ShowInWindows_8
        '
        Me.Menu_ShowInWindows_8.Name = "Menu_ShowInWindows_8"
        Me.Menu_ShowInWindows_8.Size = New System.Drawing.Size(178, 22)
        Me.Menu_ShowInWindows_8.Text = "Window_8"
        '
        'Menu_ShowInWindows_9
        '
        Me.Menu_ShowInWindows_9.Name = "Menu_ShowInWindows_9"
        Me.Menu_ShowInWindows_9.Size = New System.Drawing.Size(178, 22)
        Me.Menu_ShowInWindows_9.Text = "Window_9"
        '
        'Menu_ShowInWindows_10
        '
        Me.Menu_ShowInWindows_10.Name = "Menu_ShowInWindows_10"
        Me.Menu_ShowInWindows_10.Size = New System.Drawing.Size(178, 22)
        Me.Menu_ShowInWindows_10.Text = "Window_10"
        '
        'Menu_ChartMulti_PreMKTVol
        '
        Me.Menu_ChartMulti_PreMKTVol.Name = "Menu_ChartMulti_PreMKTVol"
        Me.Menu_ChartMulti_PreMKTVol.Size = New System.Drawing.Size(178, 22)
        Me.Menu_ChartMulti_PreMKTVol.Text = "ChartMulti"
        '
        'Menu_ResetSelectedAlarm
        '
        Me.Menu_ResetSelectedAlarm.Name = "Menu_ResetSelectedAlarm"
        Me.Menu_ResetSelectedAlarm.Size = New System.Drawing.Size(178, 22)
        Me.Menu_ResetSelectedAlarm.Text = "ResetSelectedAlarm"
        '
        'Menu_ResetAllAlarms
        '
        Me.Menu_ResetAllAlarms.Name = "Menu_ResetAllAlarms"
        Me.Menu_ResetAllAlarms.Size = New System.Drawing.Size(178, 22)
        Me.Menu_ResetAllAlarms.Text = "ResetAllAlarms"
        '
        'Menu_SavePreMktVolToCSVFile
        '
        Me.Menu_SavePreMktVolToCSVFile.Name = "Menu_SavePreMktVolToCSVFile"
        Me.Menu_SavePreMktVolToCSVFile.Size = New System.Drawing.Size(178, 22)
        Me.Menu_SavePreMktVolToCSVFile.Text = "Save to CSV File"
        '
        'Menu_EditSecInfo
        '
        Me.Menu_EditSecInfo.Name = "Menu_EditSecInfo"
        Me.Menu_EditSecInfo.Size = New System.Drawing.Size(178, 22)
        Me.Menu_EditSecInfo.Text = "EditSecInfo"
        '
        'Col_ID
        '
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle3.NullValue = "Null"
        Me.Col_ID.DefaultCellStyle = DataGridViewCellStyle3
        Me.Col_ID.Frozen = True
        Me.Col_ID.HeaderText = "ID"
        Me.Col_ID.MinimumWidth = 30
        Me.Col_ID.Name = "Col_ID"
        Me.Col_ID.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.Col_ID.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        Me.Col_ID.Width = 30
        '
        'Col_PreMKT_Symbol
        '
        Me.Col_PreMKT_Symbol.Frozen = True
        Me.Col_PreMKT_Symbol.HeaderText = "Symbol"
        Me.Col_PreMKT_Symbol.MinimumWidth = 70
        Me.Col_PreMKT_Symbol.Name = "Col_PreMKT_Symbol"
        Me.Col_PreMKT_Symbol.Width = 70
        '
        'Col_CompanyLogo
        '
        Me.Col_CompanyLogo.HeaderText = "Logo"
        Me.Col_CompanyLogo.Name = "Col_CompanyLogo"
        Me.Col_CompanyLogo.Visible = False
        '
        'Col_AlertType
        '
        Me.Col_AlertType.HeaderText = "Type"
        Me.Col_AlertType.Name = "Col_AlertType"
        Me.Col_AlertType.Visible = False
        '
        'Col_AlertDetail
        '
        Me.Col_AlertDetail.HeaderText = "Detail"
        Me.Col_AlertDetail.Name = "Col_AlertDetail"
        Me.Col_AlertDetail.Visible = False
        '
        'Col_PreMktNews
        '
        Me.Col_PreMktNews.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.Col_PreMktNews.DefaultCellStyle = DataGridViewCellStyle4
        Me.Col_PreMktNews.HeaderText = "News"
        Me.Col_PreMktNews.MinimumWidth = 8
        Me.Col_PreMktNews.Name = "Col_PreMktNews"
        Me.Col_PreMktNews.Width = 59
        '
        'Col_PreMKTHolding
        '
        Me.Col_PreMKTHolding.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.Col_PreMKTHolding.HeaderText = "H"
        Me.Col_PreMKTHolding.MinimumWidth = 10
        Me.Col_PreMKTHolding.Name = "Col_PreMKTHolding"
        Me.Col_PreMKTHolding.Width = 10
        '
        'Col_PreMKT_Orders
        '
        Me.Col_PreMKT_Orders.HeaderText = "O"
        Me.Col_PreMKT_Orders.MinimumWidth = 10
        Me.Col_PreMKT_Orders.Name = "Col_PreMKT_Orders"
        Me.Col_PreMKT_Orders.Width = 10
        '
        'Col_InsiderVol
        '
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.Col_InsiderVol.DefaultCellStyle = DataGridViewCellStyle5
        Me.Col_InsiderVol.HeaderText = "I"
        Me.Col_InsiderVol.MinimumWidth = 20
        Me.Col_InsiderVol.Name = "Col_InsiderVol"
        Me.Col_InsiderVol.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.Col_InsiderVol.Width = 20
        '
        'Col_PreMKTStatus
        '
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.Col_PreMKTStatus.DefaultCellStyle = DataGridViewCellStyle6
        Me.Col_PreMKTStatus.HeaderText = "Status"
        Me.Col_PreMKTStatus.MinimumWidth = 8
        Me.Col_PreMKTStatus.Name = "Col_PreMKTStatus"
        Me.Col_PreMKTStatus.Width = 50
        '
        'Col_PreMKTPrice
        '
        Me.Col_PreMKTPrice.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        DataGridViewCellStyle7.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.Col_PreMKTPrice.DefaultCellStyle = DataGridViewCellStyle7
        Me.Col_PreMKTPrice.HeaderText = "PreMKT_Price"
        Me.Col_PreMKTPrice.MinimumWidth = 8
        Me.Col_PreMKTPrice.Name = "Col_PreMKTPrice"
        Me.Col_PreMKTPrice.Width = 55
        '
        'Col_PreMKTChange
        '
        DataGridViewCellStyle8.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.Col_PreMKTChange.DefaultCellStyle = DataGridViewCellStyle8
        Me.Col_PreMKTChange.HeaderText = "PreMKT_Chg"
        Me.Col_PreMKTChange.Name = "Col_PreMKTChange"
        Me.Col_PreMKTChange.Width = 50
        '
        'Col_PreMKTChangePct
        '
        DataGridViewCellStyle9.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.Col_PreMKTChangePct.DefaultCellStyle = DataGridViewCellStyle9
        Me.Col_PreMKTChangePct.HeaderText = "PreMKT_ChgPct"
        Me.Col_PreMKTChangePct.Name = "Col_PreMKTChangePct"
        Me.Col_PreMKTChangePct.Width = 50
        '
        'Col_PreMKTVol
        '
        Me.Col_PreMKTVol.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        DataGridViewCellStyle10.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.Col_PreMKTVol.DefaultCellStyle = DataGridViewCellStyle10
        Me.Col_PreMKTVol.HeaderText = "PreMKT_Vol"
        Me.Col_PreMKTVol.MinimumWidth = 8
        Me.Col_PreMKTVol.Name = "Col_PreMKTVol"
        Me.Col_PreMKTVol.Width = 70
        '
        'Col_PreMKTBidLeft
        '
        Me.Col_PreMKTBidLeft.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        DataGridViewCellStyle11.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.Col_PreMKTBidLeft.DefaultCellStyle = DataGridViewCellStyle11
        Me.Col_PreMKTBidLeft.HeaderText = "Bid_Left"
        Me.Col_PreMKTBidLeft.MinimumWidth = 8
        Me.Col_PreMKTBidLeft.Name = "Col_PreMKTBidLeft"
        Me.Col_PreMKTBidLeft.Width = 70
        '
        'Col_PreMKT_AlertTime
        '
        Me.Col_PreMKT_AlertTime.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.DisplayedCells
        DataGridViewCellStyle12.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.Col_PreMKT_AlertTime.DefaultCellStyle = DataGridViewCellStyle12
        Me.Col_PreMKT_AlertTime.HeaderText = "AlertTime"
        Me.Col_PreMKT_AlertTime.MinimumWidth = 8
        Me.Col_PreMKT_AlertTime.Name = "Col_PreMKT_AlertTime"
        Me.Col_PreMKT_AlertTime.Width = 80
        '
        'Col_PreMKTCP
        '
        Me.Col_PreMKTCP.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        DataGridViewCellStyle13.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.Col_PreMKTCP.DefaultCellStyle = DataGridViewCellStyle13
        Me.Col_PreMKTCP.HeaderText = "C/P"
        Me.Col_PreMKTCP.MinimumWidth = 8
        Me.Col_PreMKTCP.Name = "Col_PreMKTCP"
        '
        'Ctrl_Grid_PreMkt
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.Dgv_Alert_PreMKT)
        Me.Name = "Ctrl_Grid_PreMkt"
        Me.Size = New System.Drawing.Size(698, 310)
        CType(Me.Dgv_Alert_PreMKT, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ContextMenu_GridPreVol.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Dgv_Alert_PreMKT As DataGridView
    Friend WithEvents ContextMenu_GridPreVol As ContextMenuStrip
    Friend WithEvents Menu_ShowInWindows_1 As ToolStripMenuItem
    Friend WithEvents Menu_ShowInWindows_2 As ToolStripMenuItem
    Friend WithEvents Menu_ShowInWindows_3 As ToolStripMenuItem
    Friend WithEvents Menu_ResetSelectedAlarm As ToolStripMenuItem
    Friend WithEvents Menu_ResetAllAlarms As ToolStripMenuItem
    Friend WithEvents Menu_EditSecInfo As ToolStripMenuItem
    Friend WithEvents Menu_SavePreMktVolToCSVFile As ToolStripMenuItem
    Friend WithEvents Menu_ChartMulti_PreMKTVol As ToolStripMenuItem
    Friend WithEvents Menu_ShowInWindows_4 As ToolStripMenuItem
    Friend WithEvents Menu_ShowInWindows_5 As ToolStripMenuItem
    Friend WithEvents Menu_ShowInWindows_6 As ToolStripMenuItem
    Friend WithEvents Menu_ShowInWindows_7 As ToolStripMenuItem
    Friend WithEvents Menu_ShowInWindows_8 As ToolStripMenuItem
    Friend WithEvents Menu_ShowInWindows_9 As ToolStripMenuItem
    Friend WithEvents Menu_ShowInWindows_10 As ToolStripMenuItem
    Friend WithEvents Col_ID As DataGridViewImageColumn
    Friend WithEvents Col_PreMKT_Symbol As DataGridViewTextBoxColumn
    Friend WithEvents Col_CompanyLogo As DataGridViewImageColumn
    Friend WithEvents Col_AlertType As DataGridViewTextBoxColumn
    Friend WithEvents Col_AlertDetail As DataGridViewTextBoxColumn
    Friend WithEvents Col_PreMktNews As DataGridViewTextBoxColumn
    Friend WithEvents Col_PreMKTHolding As DataGridViewTextBoxColumn
    Friend WithEvents Col_PreMKT_Orders As DataGridViewTextBoxColumn
    Friend WithEvents Col_InsiderVol As DataGridViewTextBoxColumn
    Friend WithEvents Col_PreMKTStatus As DataGridViewTextBoxColumn
    Friend WithEvents Col_PreMKTPrice As DataGridViewTextBoxColumn
    Friend WithEvents Col_PreMKTChange As DataGridViewTextBoxColumn
    Friend WithEvents Col_PreMKTChangePct As DataGridViewTextBoxColumn
    Friend WithEvents Col_PreMKTVol As DataGridViewTextBoxColumn
    Friend WithEvents Col_PreMKTBidLeft As DataGridViewTextBoxColumn
    Friend WithEvents Col_PreMKT_AlertTime As DataGridViewTextBoxColumn
    Friend WithEvents Col_PreMKTCP As DataGridViewTextBoxColumn
End Class
