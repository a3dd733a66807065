<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class Ctrl_Grid_General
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
        Me.components = New System.ComponentModel.Container()
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Ctrl_Grid_General))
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
        MyDgv = New DataGridView()
        ContextMenu_GridGeneral = New ContextMenuStrip(components)
        Menu_AddSymbol = New ToolStripMenuItem()
        Menu_DeleteSymbol = New ToolStripMenuItem()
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
        Menu_ShowInChartMulti = New ToolStripMenuItem()
        Menu_ResetSelectedAlert = New ToolStripMenuItem()
        Menu_ResetAllAlerts = New ToolStripMenuItem()
        Menu_SaveToCSVFile = New ToolStripMenuItem()
        Menu_EditSecInfo = New ToolStripMenuItem()
        TSMenu_AddToWatchList = New ToolStripMenuItem()
        TSMenu_AddToMySector = New ToolStripMenuItem()
        Timer_ScrollBar_GridGeneral = New Timer(components)
        Col_Img = New DataGridViewImageColumn()
        Col_Symbol = New DataGridViewTextBoxColumn()
        Col_CompanyLogo = New DataGridViewImageColumn()
        Col_AlertType = New DataGridViewTextBoxColumn()
        Col_AlertDetail = New DataGridViewTextBoxColumn()
        Col_News = New DataGridViewTextBoxColumn()
        ColHolding = New DataGridViewTextBoxColumn()
        ColOrder = New DataGridViewTextBoxColumn()
        Col_InsiderVol = New DataGridViewTextBoxColumn()
        Col_AlertPrice = New DataGridViewTextBoxColumn()
        Col_AlertTime = New DataGridViewTextBoxColumn()
        Col_LastPrice = New DataGridViewTextBoxColumn()
        Col_Chg = New DataGridViewTextBoxColumn()
        Col_PctChg = New DataGridViewTextBoxColumn()
        Col_Volume = New DataGridViewTextBoxColumn()
        Col_VolFSRatio = New DataGridViewTextBoxColumn()
        Col_SectorUser = New DataGridViewTextBoxColumn()
        Col_SectorServer = New DataGridViewTextBoxColumn()
        Col_OS = New DataGridViewTextBoxColumn()
        Col_FS = New DataGridViewTextBoxColumn()
        Col_CP = New DataGridViewTextBoxColumn()
        ColCash = New DataGridViewTextBoxColumn()
        ColLiabilities = New DataGridViewTextBoxColumn()
        ColCashValue = New DataGridViewTextBoxColumn()
        Col_ERDate = New DataGridViewTextBoxColumn()
        ColNote = New DataGridViewTextBoxColumn()
        Col_NewsLink = New DataGridViewTextBoxColumn()
        Col_DDCompleted = New DataGridViewCheckBoxColumn()
        Col_DDCompletedDate = New DataGridViewTextBoxColumn()
        CType(MyDgv, ComponentModel.ISupportInitialize).BeginInit()
        ContextMenu_GridGeneral.SuspendLayout()
        SuspendLayout()
        ' 
        ' MyDgv
        ' 
        MyDgv.AllowUserToAddRows = False
        MyDgv.AllowUserToDeleteRows = False
        MyDgv.AllowUserToResizeRows = False
        MyDgv.BorderStyle = BorderStyle.None
        MyDgv.CellBorderStyle = DataGridViewCellBorderStyle.SingleHorizontal
        DataGridViewCellStyle1.Alignment = DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle1.BackColor = SystemColors.Control
        DataGridViewCellStyle1.Font = New Font("Segoe UI", 8.25F)
        DataGridViewCellStyle1.ForeColor = SystemColors.WindowText
        DataGridViewCellStyle1.SelectionBackColor = SystemColors.Highlight
        DataGridViewCellStyle1.SelectionForeColor = SystemColors.HighlightText
        DataGridViewCellStyle1.WrapMode = DataGridViewTriState.True
        MyDgv.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle1
        MyDgv.ColumnHeadersHeightSizeMode = DataGridViewColumnHeadersHeightSizeMode.AutoSize
        MyDgv.Columns.AddRange(New DataGridViewColumn() {Col_Img, Col_Symbol, Col_CompanyLogo, Col_AlertType, Col_AlertDetail, Col_News, ColHolding, ColOrder, Col_InsiderVol, Col_AlertPrice, Col_AlertTime, Col_LastPrice, Col_Chg, Col_PctChg, Col_Volume, Col_VolFSRatio, Col_SectorUser, Col_SectorServer, Col_OS, Col_FS, Col_CP, ColCash, ColLiabilities, ColCashValue, Col_ERDate, ColNote, Col_NewsLink, Col_DDCompleted, Col_DDCompletedDate})
        MyDgv.ContextMenuStrip = ContextMenu_GridGeneral
        DataGridViewCellStyle2.Alignment = DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle2.BackColor = SystemColors.MenuText
        DataGridViewCellStyle2.Font = New Font("Segoe UI", 9F, FontStyle.Regular, GraphicsUnit.Point, CByte(0))
        DataGridViewCellStyle2.ForeColor = SystemColors.ControlLightLight
        DataGridViewCellStyle2.SelectionBackColor = Color.FromArgb(CByte(32), CByte(32), CByte(32))
        DataGridViewCellStyle2.SelectionForeColor = SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = DataGridViewTriState.False
        MyDgv.DefaultCellStyle = DataGridViewCellStyle2
        MyDgv.Dock = DockStyle.Fill
        MyDgv.EditMode = DataGridViewEditMode.EditProgrammatically
        MyDgv.GridColor = Color.FromArgb(CByte(49), CByte(49), CByte(49))
        MyDgv.Location = New Point(0, 0)
        MyDgv.Margin = New Padding(4, 3, 4, 3)
        MyDgv.MultiSelect = False
        MyDgv.Name = "MyDgv"
        MyDgv.RowHeadersVisible = False
        MyDgv.RowHeadersWidth = 62
        DataGridViewCellStyle3.Font = New Font("Segoe UI", 9F, FontStyle.Regular, GraphicsUnit.Point, CByte(0))
        MyDgv.RowsDefaultCellStyle = DataGridViewCellStyle3
        MyDgv.RowTemplate.DefaultCellStyle.Font = New Font("Segoe UI", 9F, FontStyle.Regular, GraphicsUnit.Point, CByte(0))
        MyDgv.RowTemplate.Height = 26
        MyDgv.SelectionMode = DataGridViewSelectionMode.FullRowSelect
        MyDgv.ShowCellToolTips = False
        MyDgv.Size = New Size(1597, 654)
        MyDgv.TabIndex = 2
        ' 
        ' ContextMenu_GridGeneral
        ' 
        ContextMenu_GridGeneral.ImageScalingSize = New Size(32, 32)
        ContextMenu_GridGeneral.Items.AddRange(New ToolStripItem() {Menu_AddSymbol, Menu_DeleteSymbol, Menu_ShowInWindows_1, Menu_ShowInWindows_2, Menu_ShowInWindows_3, Menu_ShowInWindows_4, Menu_ShowInWindows_5, Menu_ShowInWindows_6, Menu_ShowInWindows_7, Menu_ShowInWindows_8, Menu_ShowInWindows_9, Menu_ShowInWindows_10, Menu_ShowInChartMulti, Menu_ResetSelectedAlert, Menu_ResetAllAlerts, Menu_SaveToCSVFile, Menu_EditSecInfo, TSMenu_AddToWatchList, TSMenu_AddToMySector})
        ContextMenu_GridGeneral.Name = "ContextMenu_WatchList"
        ContextMenu_GridGeneral.Size = New Size(172, 422)
        ' 
        ' Menu_AddSymbol
        ' 
        Menu_AddSymbol.Name = "Menu_AddSymbol"
        Menu_AddSymbol.Size = New Size(171, 22)
        Menu_AddSymbol.Text = "AddSymbol"
        ' 
        ' Menu_DeleteSymbol
        ' 
        Menu_DeleteSymbol.Name = "Menu_DeleteSymbol"
        Menu_DeleteSymbol.Size = New Size(171, 22)
        Menu_DeleteSymbol.Text = "DeleteSymbol"
        ' 
        ' Menu_ShowInWindows_1
        ' 
        Menu_ShowInWindows_1.Name = "Menu_ShowInWindows_1"
        Menu_ShowInWindows_1.Size = New Size(171, 22)
        Menu_ShowInWindows_1.Text = "Window_1"
        ' 
        ' Menu_ShowInWindows_2
        ' 
        Menu_ShowInWindows_2.Name = "Menu_ShowInWindows_2"
        Menu_ShowInWindows_2.Size = New Size(171, 22)
        Menu_ShowInWindows_2.Text = "Window_2"
        ' 
        ' Menu_ShowInWindows_3
        ' 
        Menu_ShowInWindows_3.Name = "Menu_ShowInWindows_3"
        Menu_ShowInWindows_3.Size = New Size(171, 22)
        Menu_ShowInWindows_3.Text = "Window_3"
        ' 
        ' Menu_ShowInWindows_4
        ' 
        Menu_ShowInWindows_4.Name = "Menu_ShowInWindows_4"
        Menu_ShowInWindows_4.Size = New Size(171, 22)
        Menu_ShowInWindows_4.Text = "Window_4"
        ' 
        ' Menu_ShowInWindows_5
        ' 
        Menu_ShowInWindows_5.Name = "Menu_ShowInWindows_5"
        Menu_ShowInWindows_5.Size = New Size(171, 22)
        Menu_ShowInWindows_5.Text = "Window_5"
        ' 
        ' Menu_ShowInWindows_6
        ' 
        Menu_ShowInWindows_6.Name = "Menu_ShowInWindows_6"
        Menu_ShowInWindows_6.Size = New Size(171, 22)
        Menu_ShowInWindows_6.Text = "Window_6"
        ' 
        ' Menu_ShowInWindows_7
        ' 
        Menu_ShowInWindows_7.Name = "Menu_ShowInWindows_7"
        Menu_ShowInWindows_7.Size = New Size(171, 22)
        Menu_ShowInWindows_7.Text = "Window_7"
        ' 
        ' Menu_ShowInWindows_8
        ' 
        Menu_ShowInWindows_8.Name = "Menu_ShowInWindows_8"
        Menu_ShowInWindows_8.Size = New Size(171, 22)
        Menu_ShowInWindows_8.Text = "Window_8"
        ' 
        ' Menu_ShowInWindows_9
        ' 
        Menu_ShowInWindows_9.Name = "Menu_ShowInWindows_9"
        Menu_ShowInWindows_9.Size = New Size(171, 22)
        Menu_ShowInWindows_9.Text = "Window_9"
        ' 
        ' Menu_ShowInWindows_10
        ' 
        Menu_ShowInWindows_10.Name = "Menu_ShowInWindows_10"
        Menu_ShowInWindows_10.Size = New Size(171, 22)
        Menu_ShowInWindows_10.Text = "Window_10"
        ' 
        ' Menu_ShowInChartMulti
        ' 
        Menu_ShowInChartMulti.Name = "Menu_ShowInChartMulti"
        Menu_ShowInChartMulti.Size = New Size(171, 22)
        Menu_ShowInChartMulti.Text = "ChartMult"
        ' 
        ' Menu_ResetSelectedAlert
        ' 
        Menu_ResetSelectedAlert.Name = "Menu_ResetSelectedAlert"
        Menu_ResetSelectedAlert.Size = New Size(171, 22)
        Menu_ResetSelectedAlert.Text = "ResetSelectedAlert"
        ' 
        ' Menu_ResetAllAlerts
        ' 
        Menu_ResetAllAlerts.Name = "Menu_ResetAllAlerts"
        Menu_ResetAllAlerts.Size = New Size(171, 22)
        Menu_ResetAllAlerts.Text = "ResetAllAlert"
        ' 
        ' Menu_SaveToCSVFile
        ' 
        Menu_SaveToCSVFile.Name = "Menu_SaveToCSVFile"
        Menu_SaveToCSVFile.Size = New Size(171, 22)
        Menu_SaveToCSVFile.Text = "Save to CSV File"
        ' 
        ' Menu_EditSecInfo
        ' 
        Menu_EditSecInfo.Name = "Menu_EditSecInfo"
        Menu_EditSecInfo.Size = New Size(171, 22)
        Menu_EditSecInfo.Text = "EditSecInfo"
        ' 
        ' TSMenu_AddToWatchList
        ' 
        TSMenu_AddToWatchList.Name = "TSMenu_AddToWatchList"
        TSMenu_AddToWatchList.Size = New Size(171, 22)
        TSMenu_AddToWatchList.Text = "AddToWatchList"
        ' 
        ' TSMenu_AddToMySector
        ' 
        TSMenu_AddToMySector.Name = "TSMenu_AddToMySector"
        TSMenu_AddToMySector.Size = New Size(171, 22)
        TSMenu_AddToMySector.Text = "AddToMySector"
        ' 
        ' Timer_ScrollBar_GridGeneral
        ' 
        Timer_ScrollBar_GridGeneral.Interval = 30000
        ' 
        ' Col_Img
        ' 
        DataGridViewCellStyle4.Alignment = DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle4.NullValue = "null"
        Col_Img.DefaultCellStyle = DataGridViewCellStyle4
        Col_Img.Frozen = True
        Col_Img.HeaderText = "ID"
        Col_Img.MinimumWidth = 30
        Col_Img.Name = "Col_Img"
        Col_Img.Resizable = DataGridViewTriState.True
        Col_Img.SortMode = DataGridViewColumnSortMode.Automatic
        Col_Img.Width = 30
        ' 
        ' Col_Symbol
        ' 
        DataGridViewCellStyle5.Alignment = DataGridViewContentAlignment.MiddleLeft
        Col_Symbol.DefaultCellStyle = DataGridViewCellStyle5
        Col_Symbol.Frozen = True
        Col_Symbol.HeaderText = "Symbol"
        Col_Symbol.MinimumWidth = 70
        Col_Symbol.Name = "Col_Symbol"
        Col_Symbol.Width = 150
        ' 
        ' Col_CompanyLogo
        ' 
        DataGridViewCellStyle6.Alignment = DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle6.NullValue = CType(resources.GetObject("DataGridViewCellStyle4.NullValue"), Object)
        Col_CompanyLogo.DefaultCellStyle = DataGridViewCellStyle6
        Col_CompanyLogo.HeaderText = "Logo"
        Col_CompanyLogo.ImageLayout = DataGridViewImageCellLayout.Zoom
        Col_CompanyLogo.MinimumWidth = 40
        Col_CompanyLogo.Name = "Col_CompanyLogo"
        Col_CompanyLogo.Resizable = DataGridViewTriState.True
        Col_CompanyLogo.SortMode = DataGridViewColumnSortMode.Automatic
        Col_CompanyLogo.Visible = False
        Col_CompanyLogo.Width = 40
        ' 
        ' Col_AlertType
        ' 
        DataGridViewCellStyle7.Alignment = DataGridViewContentAlignment.MiddleLeft
        Col_AlertType.DefaultCellStyle = DataGridViewCellStyle7
        Col_AlertType.HeaderText = "Type"
        Col_AlertType.MinimumWidth = 40
        Col_AlertType.Name = "Col_AlertType"
        Col_AlertType.Visible = False
        Col_AlertType.Width = 75
        ' 
        ' Col_AlertDetail
        ' 
        Col_AlertDetail.HeaderText = "Detail"
        Col_AlertDetail.MinimumWidth = 10
        Col_AlertDetail.Name = "Col_AlertDetail"
        Col_AlertDetail.Visible = False
        Col_AlertDetail.Width = 60
        ' 
        ' Col_News
        ' 
        DataGridViewCellStyle8.Alignment = DataGridViewContentAlignment.MiddleLeft
        Col_News.DefaultCellStyle = DataGridViewCellStyle8
        Col_News.HeaderText = "News"
        Col_News.MinimumWidth = 8
        Col_News.Name = "Col_News"
        Col_News.Width = 40
        ' 
        ' ColHolding
        ' 
        ColHolding.HeaderText = "H"
        ColHolding.MinimumWidth = 10
        ColHolding.Name = "ColHolding"
        ColHolding.Resizable = DataGridViewTriState.False
        ColHolding.Width = 10
        ' 
        ' ColOrder
        ' 
        ColOrder.HeaderText = "O"
        ColOrder.MinimumWidth = 10
        ColOrder.Name = "ColOrder"
        ColOrder.Resizable = DataGridViewTriState.False
        ColOrder.Width = 10
        ' 
        ' Col_InsiderVol
        ' 
        DataGridViewCellStyle9.Alignment = DataGridViewContentAlignment.MiddleLeft
        Col_InsiderVol.DefaultCellStyle = DataGridViewCellStyle9
        Col_InsiderVol.HeaderText = "I"
        Col_InsiderVol.MinimumWidth = 25
        Col_InsiderVol.Name = "Col_InsiderVol"
        Col_InsiderVol.Resizable = DataGridViewTriState.True
        Col_InsiderVol.Width = 25
        ' 
        ' Col_AlertPrice
        ' 
        Col_AlertPrice.HeaderText = "AlertPrice"
        Col_AlertPrice.MinimumWidth = 10
        Col_AlertPrice.Name = "Col_AlertPrice"
        Col_AlertPrice.Visible = False
        Col_AlertPrice.Width = 200
        ' 
        ' Col_AlertTime
        ' 
        Col_AlertTime.HeaderText = "AlertTime"
        Col_AlertTime.MinimumWidth = 10
        Col_AlertTime.Name = "Col_AlertTime"
        Col_AlertTime.Visible = False
        Col_AlertTime.Width = 200
        ' 
        ' Col_LastPrice
        ' 
        Col_LastPrice.HeaderText = "Last"
        Col_LastPrice.MinimumWidth = 60
        Col_LastPrice.Name = "Col_LastPrice"
        Col_LastPrice.Width = 60
        ' 
        ' Col_Chg
        ' 
        Col_Chg.HeaderText = "Chg"
        Col_Chg.MinimumWidth = 60
        Col_Chg.Name = "Col_Chg"
        Col_Chg.Width = 60
        ' 
        ' Col_PctChg
        ' 
        Col_PctChg.HeaderText = "Chg%"
        Col_PctChg.MinimumWidth = 60
        Col_PctChg.Name = "Col_PctChg"
        Col_PctChg.Width = 60
        ' 
        ' Col_Volume
        ' 
        DataGridViewCellStyle10.Alignment = DataGridViewContentAlignment.MiddleRight
        Col_Volume.DefaultCellStyle = DataGridViewCellStyle10
        Col_Volume.HeaderText = "Volume(k)"
        Col_Volume.MinimumWidth = 60
        Col_Volume.Name = "Col_Volume"
        Col_Volume.Width = 60
        ' 
        ' Col_VolFSRatio
        ' 
        Col_VolFSRatio.HeaderText = "Vol/FS"
        Col_VolFSRatio.Name = "Col_VolFSRatio"
        ' 
        ' Col_SectorUser
        ' 
        DataGridViewCellStyle11.Alignment = DataGridViewContentAlignment.MiddleLeft
        Col_SectorUser.DefaultCellStyle = DataGridViewCellStyle11
        Col_SectorUser.HeaderText = "SectorU"
        Col_SectorUser.MinimumWidth = 80
        Col_SectorUser.Name = "Col_SectorUser"
        Col_SectorUser.Width = 80
        ' 
        ' Col_SectorServer
        ' 
        DataGridViewCellStyle12.Alignment = DataGridViewContentAlignment.MiddleLeft
        Col_SectorServer.DefaultCellStyle = DataGridViewCellStyle12
        Col_SectorServer.HeaderText = "SectorS"
        Col_SectorServer.MinimumWidth = 80
        Col_SectorServer.Name = "Col_SectorServer"
        Col_SectorServer.Width = 80
        ' 
        ' Col_OS
        ' 
        Col_OS.AutoSizeMode = DataGridViewAutoSizeColumnMode.None
        DataGridViewCellStyle13.Alignment = DataGridViewContentAlignment.MiddleRight
        Col_OS.DefaultCellStyle = DataGridViewCellStyle13
        Col_OS.HeaderText = "OS(M)"
        Col_OS.MinimumWidth = 60
        Col_OS.Name = "Col_OS"
        Col_OS.Width = 60
        ' 
        ' Col_FS
        ' 
        Col_FS.HeaderText = "FS(M)"
        Col_FS.MinimumWidth = 60
        Col_FS.Name = "Col_FS"
        Col_FS.Width = 60
        ' 
        ' Col_CP
        ' 
        DataGridViewCellStyle14.Alignment = DataGridViewContentAlignment.MiddleRight
        Col_CP.DefaultCellStyle = DataGridViewCellStyle14
        Col_CP.HeaderText = "C/P"
        Col_CP.MinimumWidth = 8
        Col_CP.Name = "Col_CP"
        Col_CP.Width = 48
        ' 
        ' ColCash
        ' 
        DataGridViewCellStyle15.Alignment = DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle15.Font = New Font("Times New Roman", 6.75F)
        DataGridViewCellStyle15.WrapMode = DataGridViewTriState.True
        ColCash.DefaultCellStyle = DataGridViewCellStyle15
        ColCash.HeaderText = "Cash(k$)"
        ColCash.MinimumWidth = 8
        ColCash.Name = "ColCash"
        ColCash.Width = 78
        ' 
        ' ColLiabilities
        ' 
        DataGridViewCellStyle16.Alignment = DataGridViewContentAlignment.MiddleRight
        ColLiabilities.DefaultCellStyle = DataGridViewCellStyle16
        ColLiabilities.HeaderText = "Liabilities(k$)"
        ColLiabilities.MinimumWidth = 8
        ColLiabilities.Name = "ColLiabilities"
        ColLiabilities.Width = 114
        ' 
        ' ColCashValue
        ' 
        DataGridViewCellStyle17.Alignment = DataGridViewContentAlignment.MiddleRight
        ColCashValue.DefaultCellStyle = DataGridViewCellStyle17
        ColCashValue.HeaderText = "CashValue($)"
        ColCashValue.MinimumWidth = 8
        ColCashValue.Name = "ColCashValue"
        ColCashValue.Width = 102
        ' 
        ' Col_ERDate
        ' 
        Col_ERDate.HeaderText = "ERDate"
        Col_ERDate.MinimumWidth = 50
        Col_ERDate.Name = "Col_ERDate"
        Col_ERDate.Width = 80
        ' 
        ' ColNote
        ' 
        ColNote.AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill
        DataGridViewCellStyle18.Alignment = DataGridViewContentAlignment.MiddleLeft
        ColNote.DefaultCellStyle = DataGridViewCellStyle18
        ColNote.HeaderText = "Note"
        ColNote.MinimumWidth = 8
        ColNote.Name = "ColNote"
        ' 
        ' Col_NewsLink
        ' 
        Col_NewsLink.HeaderText = "NewsLink"
        Col_NewsLink.MinimumWidth = 10
        Col_NewsLink.Name = "Col_NewsLink"
        Col_NewsLink.Visible = False
        Col_NewsLink.Width = 200
        ' 
        ' Col_DDCompleted
        ' 
        Col_DDCompleted.HeaderText = "P_DD"
        Col_DDCompleted.MinimumWidth = 10
        Col_DDCompleted.Name = "Col_DDCompleted"
        Col_DDCompleted.Visible = False
        Col_DDCompleted.Width = 200
        ' 
        ' Col_DDCompletedDate
        ' 
        Col_DDCompletedDate.HeaderText = "DDCompletedDate"
        Col_DDCompletedDate.Name = "Col_DDCompletedDate"
        ' 
        ' Ctrl_Grid_General
        ' 
        AutoScaleDimensions = New SizeF(7F, 15F)
        AutoScaleMode = AutoScaleMode.Font
        Controls.Add(MyDgv)
        Margin = New Padding(4, 3, 4, 3)
        Name = "Ctrl_Grid_General"
        Size = New Size(1597, 654)
        CType(MyDgv, ComponentModel.ISupportInitialize).EndInit()
        ContextMenu_GridGeneral.ResumeLayout(False)
        ResumeLayout(False)
    End Sub

    Friend WithEvents MyDgv As DataGridView
    Friend WithEvents ContextMenu_GridGeneral As ContextMenuStrip
    Friend WithEvents Menu_ShowInWindows_1 As ToolStripMenuItem
    Friend WithEvents Menu_ShowInWindows_2 As ToolStripMenuItem
    Friend WithEvents Menu_ShowInWindows_3 As ToolStripMenuItem
    Friend WithEvents Menu_AddSymbol As ToolStripMenuItem
    Friend WithEvents Menu_DeleteSymbol As ToolStripMenuItem
    Friend WithEvents Menu_ResetSelectedAlert As ToolStripMenuItem
    Friend WithEvents Menu_ResetAllAlerts As ToolStripMenuItem
    Friend WithEvents Menu_ShowInWindows_4 As ToolStripMenuItem
    Friend WithEvents Menu_ShowInWindows_5 As ToolStripMenuItem
    Friend WithEvents Menu_ShowInWindows_6 As ToolStripMenuItem
    Friend WithEvents Menu_ShowInWindows_7 As ToolStripMenuItem
    Friend WithEvents Menu_ShowInWindows_8 As ToolStripMenuItem
    Friend WithEvents Menu_ShowInWindows_9 As ToolStripMenuItem
    Friend WithEvents Menu_ShowInWindows_10 As ToolStripMenuItem
    Friend WithEvents Timer_ScrollBar_GridGeneral As Timer
    Friend WithEvents Menu_EditSecInfo As ToolStripMenuItem
    Friend WithEvents Menu_SaveToCSVFile As ToolStripMenuItem
    Friend WithEvents Menu_ShowInChartMulti As ToolStripMenuItem
    Friend WithEvents TSMenu_AddToWatchList As ToolStripMenuItem
    Friend WithEvents TSMenu_AddToMySector As ToolStripMenuItem
    Friend WithEvents Col_Img As DataGridViewImageColumn
    Friend WithEvents Col_Symbol As DataGridViewTextBoxColumn
    Friend WithEvents Col_CompanyLogo As DataGridViewImageColumn
    Friend WithEvents Col_AlertType As DataGridViewTextBoxColumn
    Friend WithEvents Col_AlertDetail As DataGridViewTextBoxColumn
    Friend WithEvents Col_News As DataGridViewTextBoxColumn
    Friend WithEvents ColHolding As DataGridViewTextBoxColumn
    Friend WithEvents ColOrder As DataGridViewTextBoxColumn
    Friend WithEvents Col_InsiderVol As DataGridViewTextBoxColumn
    Friend WithEvents Col_AlertPrice As DataGridViewTextBoxColumn
    Friend WithEvents Col_AlertTime As DataGridViewTextBoxColumn
    Friend WithEvents Col_LastPrice As DataGridViewTextBoxColumn
    Friend WithEvents Col_Chg As DataGridViewTextBoxColumn
    Friend WithEvents Col_PctChg As DataGridViewTextBoxColumn
    Friend WithEvents Col_Volume As DataGridViewTextBoxColumn
    Friend WithEvents Col_VolFSRatio As DataGridViewTextBoxColumn
    Friend WithEvents Col_SectorUser As DataGridViewTextBoxColumn
    Friend WithEvents Col_SectorServer As DataGridViewTextBoxColumn
    Friend WithEvents Col_OS As DataGridViewTextBoxColumn
    Friend WithEvents Col_FS As DataGridViewTextBoxColumn
    Friend WithEvents Col_CP As DataGridViewTextBoxColumn
    Friend WithEvents ColCash As DataGridViewTextBoxColumn
    Friend WithEvents ColLiabilities As DataGridViewTextBoxColumn
    Friend WithEvents ColCashValue As DataGridViewTextBoxColumn
    Friend WithEvents Col_ERDate As DataGridViewTextBoxColumn
    Friend WithEvents ColNote As DataGridViewTextBoxColumn
    Friend WithEvents Col_NewsLink As DataGridViewTextBoxColumn
    Friend WithEvents Col_DDCompleted As DataGridViewCheckBoxColumn
    Friend WithEvents Col_DDCompletedDate As DataGridViewTextBoxColumn
End Class
