<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Ctrl_Grid_Insider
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
        Me.components = New System.ComponentModel.Container()
        Dim DataGridViewCellStyle125 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle123 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle124 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle126 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle127 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle128 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle129 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle130 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.DgvInsider = New System.Windows.Forms.DataGridView()
        Me.ColSymbol = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColNews = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Col_InsiderVol = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColLastPrice = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colSectorUser = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colSectorServer = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Col_CP = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Col_ServerNote = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ContextMenu_GridInsider = New System.Windows.Forms.ContextMenuStrip(Me.components)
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
        Me.Menu_ChartMulti = New System.Windows.Forms.ToolStripMenuItem()
        Me.Menu_EditSecInfo = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuItem_SaveInsiderToCSVFile = New System.Windows.Forms.ToolStripMenuItem()
        Me.TSMenu_AddToWatchList = New System.Windows.Forms.ToolStripMenuItem()
        Me.TSMenu_AddToMySector = New System.Windows.Forms.ToolStripMenuItem()
        CType(Me.DgvInsider, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ContextMenu_GridInsider.SuspendLayout()
        Me.SuspendLayout()
        '
        'DgvInsider
        '
        Me.DgvInsider.AllowUserToAddRows = False
        Me.DgvInsider.AllowUserToDeleteRows = False
        Me.DgvInsider.AllowUserToOrderColumns = True
        Me.DgvInsider.AllowUserToResizeRows = False
        Me.DgvInsider.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DgvInsider.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.ColSymbol, Me.ColNews, Me.DataGridViewTextBoxColumn1, Me.DataGridViewTextBoxColumn2, Me.Col_InsiderVol, Me.ColLastPrice, Me.colSectorUser, Me.colSectorServer, Me.Col_CP, Me.Col_ServerNote})
        Me.DgvInsider.ContextMenuStrip = Me.ContextMenu_GridInsider
        DataGridViewCellStyle125.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle125.BackColor = System.Drawing.SystemColors.MenuText
        DataGridViewCellStyle125.Font = New System.Drawing.Font("Arial", 8.25!)
        DataGridViewCellStyle125.ForeColor = System.Drawing.SystemColors.ControlLightLight
        DataGridViewCellStyle125.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
        DataGridViewCellStyle125.SelectionForeColor = System.Drawing.Color.WhiteSmoke
        DataGridViewCellStyle125.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DgvInsider.DefaultCellStyle = DataGridViewCellStyle125
        Me.DgvInsider.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DgvInsider.EditMode = System.Windows.Forms.DataGridViewEditMode.EditProgrammatically
        Me.DgvInsider.GridColor = System.Drawing.Color.FromArgb(CType(CType(49, Byte), Integer), CType(CType(49, Byte), Integer), CType(CType(49, Byte), Integer))
        Me.DgvInsider.Location = New System.Drawing.Point(0, 0)
        Me.DgvInsider.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.DgvInsider.MultiSelect = False
        Me.DgvInsider.Name = "DgvInsider"
        Me.DgvInsider.RowHeadersVisible = False
        Me.DgvInsider.RowHeadersWidth = 62
        Me.DgvInsider.RowTemplate.DefaultCellStyle.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Bold)
        Me.DgvInsider.RowTemplate.DefaultCellStyle.SelectionBackColor = System.Drawing.Color.Silver
        Me.DgvInsider.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.DgvInsider.ShowCellToolTips = False
        Me.DgvInsider.Size = New System.Drawing.Size(823, 417)
        Me.DgvInsider.TabIndex = 4
        '
        'ColSymbol
        '
        DataGridViewCellStyle123.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.ColSymbol.DefaultCellStyle = DataGridViewCellStyle123
        Me.ColSymbol.Frozen = True
        Me.ColSymbol.HeaderText = "Symbol"
        Me.ColSymbol.MinimumWidth = 12
        Me.ColSymbol.Name = "ColSymbol"
        Me.ColSymbol.Width = 72
        '
        'ColNews
        '
        DataGridViewCellStyle124.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.ColNews.DefaultCellStyle = DataGridViewCellStyle124
        Me.ColNews.HeaderText = "News"
        Me.ColNews.MinimumWidth = 8
        Me.ColNews.Name = "ColNews"
        Me.ColNews.Width = 70
        '
        'DataGridViewTextBoxColumn1
        '
        Me.DataGridViewTextBoxColumn1.HeaderText = "H"
        Me.DataGridViewTextBoxColumn1.MinimumWidth = 8
        Me.DataGridViewTextBoxColumn1.Name = "DataGridViewTextBoxColumn1"
        Me.DataGridViewTextBoxColumn1.Width = 20
        '
        'DataGridViewTextBoxColumn2
        '
        Me.DataGridViewTextBoxColumn2.HeaderText = "O"
        Me.DataGridViewTextBoxColumn2.MinimumWidth = 8
        Me.DataGridViewTextBoxColumn2.Name = "DataGridViewTextBoxColumn2"
        Me.DataGridViewTextBoxColumn2.Width = 20
        '
        'Col_InsiderVol
        '
        DataGridViewCellStyle126.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.Col_InsiderVol.DefaultCellStyle = DataGridViewCellStyle126
        Me.Col_InsiderVol.HeaderText = "FileVolume"
        Me.Col_InsiderVol.MinimumWidth = 8
        Me.Col_InsiderVol.Name = "Col_InsiderVol"
        Me.Col_InsiderVol.Width = 105
        '
        'ColLastPrice
        '
        Me.ColLastPrice.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        DataGridViewCellStyle127.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.ColLastPrice.DefaultCellStyle = DataGridViewCellStyle127
        Me.ColLastPrice.HeaderText = "LastPrice"
        Me.ColLastPrice.MinimumWidth = 8
        Me.ColLastPrice.Name = "ColLastPrice"
        Me.ColLastPrice.Width = 60
        '
        'colSectorUser
        '
        DataGridViewCellStyle128.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.colSectorUser.DefaultCellStyle = DataGridViewCellStyle128
        Me.colSectorUser.HeaderText = "SectorU"
        Me.colSectorUser.MinimumWidth = 8
        Me.colSectorUser.Name = "colSectorUser"
        Me.colSectorUser.Width = 120
        '
        'colSectorServer
        '
        DataGridViewCellStyle129.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.colSectorServer.DefaultCellStyle = DataGridViewCellStyle129
        Me.colSectorServer.HeaderText = "SectorS"
        Me.colSectorServer.MinimumWidth = 8
        Me.colSectorServer.Name = "colSectorServer"
        Me.colSectorServer.Width = 80
        '
        'Col_CP
        '
        DataGridViewCellStyle130.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.Col_CP.DefaultCellStyle = DataGridViewCellStyle130
        Me.Col_CP.HeaderText = "C/P"
        Me.Col_CP.MinimumWidth = 8
        Me.Col_CP.Name = "Col_CP"
        Me.Col_CP.Width = 50
        '
        'Col_ServerNote
        '
        Me.Col_ServerNote.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.Col_ServerNote.HeaderText = "ServerNote"
        Me.Col_ServerNote.Name = "Col_ServerNote"
        '
        'ContextMenu_GridInsider
        '
        Me.ContextMenu_GridInsider.ImageScalingSize = New System.Drawing.Size(32, 32)
        Me.ContextMenu_GridInsider.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.Menu_ShowInWindows_1, Me.Menu_ShowInWindows_2, Me.Menu_ShowInWindows_3, Me.Menu_ShowInWindows_4, Me.Menu_ShowInWindows_5, Me.Menu_ShowInWindows_6, Me.Menu_ShowInWindows_7, Me.Menu_ShowInWindows_8, Me.Menu_ShowInWindows_9, Me.Menu_ShowInWindows_10, Me.Menu_ChartMulti, Me.Menu_EditSecInfo, Me.MenuItem_SaveInsiderToCSVFile, Me.TSMenu_AddToWatchList, Me.TSMenu_AddToMySector})
        Me.ContextMenu_GridInsider.Name = "ContextMenu_WatchList"
        Me.ContextMenu_GridInsider.Size = New System.Drawing.Size(161, 334)
        '
        'Menu_ShowInWindows_1
        '
        Me.Menu_ShowInWindows_1.Name = "Menu_ShowInWindows_1"
        Me.Menu_ShowInWindows_1.Size = New System.Drawing.Size(160, 22)
        Me.Menu_ShowInWindows_1.Text = "Window_1"
        '
        'Menu_ShowInWindows_2
        '
        Me.Menu_ShowInWindows_2.Name = "Menu_ShowInWindows_2"
        Me.Menu_ShowInWindows_2.Size = New System.Drawing.Size(160, 22)
        Me.Menu_ShowInWindows_2.Text = "Window_2"
        '
        'Menu_ShowInWindows_3
        '
        Me.Menu_ShowInWindows_3.Name = "Menu_ShowInWindows_3"
        Me.Menu_ShowInWindows_3.Size = New System.Drawing.Size(160, 22)
        Me.Menu_ShowInWindows_3.Text = "Window_3"
        '
        'Menu_ShowInWindows_4
        '
        Me.Menu_ShowInWindows_4.Name = "Menu_ShowInWindows_4"
        Me.Menu_ShowInWindows_4.Size = New System.Drawing.Size(160, 22)
        Me.Menu_ShowInWindows_4.Text = "Window_4"
        '
        'Menu_ShowInWindows_5
        '
        Me.Menu_ShowInWindows_5.Name = "Menu_ShowInWindows_5"
        Me.Menu_ShowInWindows_5.Size = New System.Drawing.Size(160, 22)
        Me.Menu_ShowInWindows_5.Text = "Window_5"
        '
        'Menu_ShowInWindows_6
        '
        Me.Menu_ShowInWindows_6.Name = "Menu_ShowInWindows_6"
        Me.Menu_ShowInWindows_6.Size = New System.Drawing.Size(160, 22)
        Me.Menu_ShowInWindows_6.Text = "Window_6"
        '
        'Menu_ShowInWindows_7
        '
        Me.Menu_ShowInWindows_7.Name = "Menu_ShowInWindows_7"
        Me.Menu_ShowInWindows_7.Size = New System.Drawing.Size(160, 22)
        Me.Menu_ShowInWindows_7.Text = "Window_7"
        '
        'Menu_ShowInWindows_8
        '
        Me.Menu_ShowInWindows_8.Name = "Menu_ShowInWindows_8"
        Me.Menu_ShowInWindows_8.Size = New System.Drawing.Size(160, 22)
        Me.Menu_ShowInWindows_8.Text = "Window_8"
        '
        'Menu_ShowInWindows_9
        '
        Me.Menu_ShowInWindows_9.Name = "Menu_ShowInWindows_9"
        Me.Menu_ShowInWindows_9.Size = New System.Drawing.Size(160, 22)
        Me.Menu_ShowInWindows_9.Text = "Window_9"
        '
        'Menu_ShowInWindows_10
        '
        Me.Menu_ShowInWindows_10.Name = "Menu_ShowInWindows_10"
        Me.Menu_ShowInWindows_10.Size = New System.Drawing.Size(160, 22)
        Me.Menu_ShowInWindows_10.Text = "Window_10"
        '
        'Menu_ChartMulti
        '
        Me.Menu_ChartMulti.Name = "Menu_ChartMulti"
        Me.Menu_ChartMulti.Size = New System.Drawing.Size(160, 22)
        Me.Menu_ChartMulti.Text = "ChartMulti"
        '
        'Menu_EditSecInfo
        '
        Me.Menu_EditSecInfo.Name = "Menu_EditSecInfo"
        Me.Menu_EditSecInfo.Size = New System.Drawing.Size(160, 22)
        Me.Menu_EditSecInfo.Text = "EditSecInfo"
        '
        'MenuItem_SaveInsiderToCSVFile
        '
        Me.MenuItem_SaveInsiderToCSVFile.Name = "MenuItem_SaveInsiderToCSVFile"
        Me.MenuItem_SaveInsiderToCSVFile.Size = New System.Drawing.Size(160, 22)
        Me.MenuItem_SaveInsiderToCSVFile.Text = "Save to CSV File"
        '
        'TSMenu_AddToWatchList
        '
        Me.TSMenu_AddToWatchList.Name = "TSMenu_AddToWatchList"
        Me.TSMenu_AddToWatchList.Size = New System.Drawing.Size(160, 22)
        Me.TSMenu_AddToWatchList.Text = "AddToWatchList"
        '
        'TSMenu_AddToMySector
        '
        Me.TSMenu_AddToMySector.Name = "TSMenu_AddToMySector"
        Me.TSMenu_AddToMySector.Size = New System.Drawing.Size(160, 22)
        Me.TSMenu_AddToMySector.Text = "AddToMySector"
        '
        'Ctrl_Grid_Insider
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.DgvInsider)
        Me.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.Name = "Ctrl_Grid_Insider"
        Me.Size = New System.Drawing.Size(823, 417)
        CType(Me.DgvInsider, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ContextMenu_GridInsider.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents DgvInsider As DataGridView
    Friend WithEvents ContextMenu_GridInsider As ContextMenuStrip
    Friend WithEvents Menu_ShowInWindows_1 As ToolStripMenuItem
    Friend WithEvents Menu_ShowInWindows_2 As ToolStripMenuItem
    Friend WithEvents Menu_ShowInWindows_3 As ToolStripMenuItem
    Friend WithEvents Menu_EditSecInfo As ToolStripMenuItem
    Friend WithEvents MenuItem_SaveInsiderToCSVFile As ToolStripMenuItem
    Friend WithEvents ColSymbol As DataGridViewTextBoxColumn
    Friend WithEvents ColNews As DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn1 As DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn2 As DataGridViewTextBoxColumn
    Friend WithEvents Col_InsiderVol As DataGridViewTextBoxColumn
    Friend WithEvents ColLastPrice As DataGridViewTextBoxColumn
    Friend WithEvents colSectorUser As DataGridViewTextBoxColumn
    Friend WithEvents colSectorServer As DataGridViewTextBoxColumn
    Friend WithEvents Col_CP As DataGridViewTextBoxColumn
    Friend WithEvents Col_ServerNote As DataGridViewTextBoxColumn
    Friend WithEvents Menu_ChartMulti As ToolStripMenuItem
    Friend WithEvents TSMenu_AddToWatchList As ToolStripMenuItem
    Friend WithEvents TSMenu_AddToMySector As ToolStripMenuItem
    Friend WithEvents Menu_ShowInWindows_4 As ToolStripMenuItem
    Friend WithEvents Menu_ShowInWindows_5 As ToolStripMenuItem
    Friend WithEvents Menu_ShowInWindows_6 As ToolStripMenuItem
    Friend WithEvents Menu_ShowInWindows_7 As ToolStripMenuItem
    Friend WithEvents Menu_ShowInWindows_8 As ToolStripMenuItem
    Friend WithEvents Menu_ShowInWindows_9 As ToolStripMenuItem
    Friend WithEvents Menu_ShowInWindows_10 As ToolStripMenuItem
End Class
