<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class Ctrl_Grid_News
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
        components = New ComponentModel.Container()
        Dim DataGridViewCellStyle2 As DataGridViewCellStyle = New DataGridViewCellStyle()
        Dim DataGridViewCellStyle7 As DataGridViewCellStyle = New DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As DataGridViewCellStyle = New DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As DataGridViewCellStyle = New DataGridViewCellStyle()
        Dim DataGridViewCellStyle5 As DataGridViewCellStyle = New DataGridViewCellStyle()
        Dim DataGridViewCellStyle9 As DataGridViewCellStyle = New DataGridViewCellStyle()
        Dim DataGridViewCellStyle10 As DataGridViewCellStyle = New DataGridViewCellStyle()
        Dim DataGridViewCellStyle11 As DataGridViewCellStyle = New DataGridViewCellStyle()
        Dim DataGridViewCellStyle6 As DataGridViewCellStyle = New DataGridViewCellStyle()
        Dim DataGridViewCellStyle1 As DataGridViewCellStyle = New DataGridViewCellStyle()
        Dim DataGridViewCellStyle8 As DataGridViewCellStyle = New DataGridViewCellStyle()
        Dim DataGridViewCellStyle12 As DataGridViewCellStyle = New DataGridViewCellStyle()
        DgvNews = New DataGridView()
        ColNewsId = New DataGridViewTextBoxColumn()
        ColSymbol = New DataGridViewTextBoxColumn()
        ColHolding = New DataGridViewTextBoxColumn()
        ColOrder = New DataGridViewTextBoxColumn()
        Col_InsiderVol = New DataGridViewTextBoxColumn()
        ColNewsTimePrice = New DataGridViewTextBoxColumn()
        ColPublishTime = New DataGridViewTextBoxColumn()
        ColNewsGetTime = New DataGridViewTextBoxColumn()
        ColNewsSource = New DataGridViewTextBoxColumn()
        Col_NewsProcessed = New DataGridViewCheckBoxColumn()
        ColNewsTitle = New DataGridViewTextBoxColumn()
        ColNewsLink = New DataGridViewTextBoxColumn()
        ContextMenuStripNews = New ContextMenuStrip(components)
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
        Menu_ChartMulti = New ToolStripMenuItem()
        ToolStripMenuItemNewsRead = New ToolStripMenuItem()
        ToolStripMenuItemNewsImportant = New ToolStripMenuItem()
        ToolStripMenuItemCancelImportant = New ToolStripMenuItem()
        ToolStripMenuItemNewsFiltSymbol = New ToolStripMenuItem()
        ToolStripMenuItemAllSetRead = New ToolStripMenuItem()
        TSMItem_ProcessSedarNews = New ToolStripMenuItem()
        Menu_SaveNewsToCSVFile = New ToolStripMenuItem()
        TSMenu_AddToWatchList = New ToolStripMenuItem()
        TSMenu_AddToMySector = New ToolStripMenuItem()
        Chk_NewsAlarm = New CheckBox()
        lbl_UnRead = New Label()
        Timer_ScrollBar_News = New Timer(components)
        CType(DgvNews, System.ComponentModel.ISupportInitialize).BeginInit()
        ContextMenuStripNews.SuspendLayout()
        SuspendLayout()
        ' 
        ' DgvNews
        ' 
        DgvNews.AllowUserToAddRows = False
        DgvNews.AllowUserToDeleteRows = False
        DgvNews.AllowUserToResizeRows = False
        DataGridViewCellStyle2.BackColor = Color.WhiteSmoke
        DataGridViewCellStyle2.ForeColor = Color.Black
        DataGridViewCellStyle2.SelectionBackColor = Color.DarkGray
        DataGridViewCellStyle2.SelectionForeColor = SystemColors.ButtonFace
        DgvNews.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle2
        DgvNews.CellBorderStyle = DataGridViewCellBorderStyle.SingleVertical
        DgvNews.ColumnHeadersHeightSizeMode = DataGridViewColumnHeadersHeightSizeMode.AutoSize
        DgvNews.Columns.AddRange(New DataGridViewColumn() {ColNewsId, ColSymbol, ColHolding, ColOrder, Col_InsiderVol, ColNewsTimePrice, ColPublishTime, ColNewsGetTime, ColNewsSource, Col_NewsProcessed, ColNewsTitle, ColNewsLink})
        DataGridViewCellStyle7.Alignment = DataGridViewContentAlignment.TopLeft
        DataGridViewCellStyle7.BackColor = Color.WhiteSmoke
        DataGridViewCellStyle7.Font = New Font("Arial", 11.25F)
        DataGridViewCellStyle7.ForeColor = Color.Black
        DataGridViewCellStyle7.SelectionBackColor = Color.DarkGray
        DataGridViewCellStyle7.SelectionForeColor = Color.FromArgb(CByte(192), CByte(255), CByte(192))
        DataGridViewCellStyle7.WrapMode = DataGridViewTriState.False
        DgvNews.DefaultCellStyle = DataGridViewCellStyle7
        DgvNews.Dock = DockStyle.Fill
        DgvNews.EditMode = DataGridViewEditMode.EditProgrammatically
        DgvNews.GridColor = Color.FromArgb(CByte(49), CByte(49), CByte(49))
        DgvNews.Location = New Point(0, 0)
        DgvNews.Margin = New Padding(4, 3, 4, 3)
        DgvNews.MultiSelect = False
        DgvNews.Name = "DgvNews"
        DgvNews.RowHeadersVisible = False
        DgvNews.RowHeadersWidth = 82
        DataGridViewCellStyle3.BackColor = Color.WhiteSmoke
        DataGridViewCellStyle3.Font = New Font("Arial", 9.75F)
        DataGridViewCellStyle3.ForeColor = Color.Black
        DataGridViewCellStyle3.SelectionBackColor = Color.DarkGray
        DataGridViewCellStyle3.SelectionForeColor = Color.FromArgb(CByte(255), CByte(224), CByte(192))
        DataGridViewCellStyle3.WrapMode = DataGridViewTriState.False
        DgvNews.RowsDefaultCellStyle = DataGridViewCellStyle3
        DgvNews.RowTemplate.DefaultCellStyle.BackColor = Color.WhiteSmoke
        DgvNews.RowTemplate.DefaultCellStyle.Font = New Font("Segoe UI", 9.75F)
        DgvNews.RowTemplate.DefaultCellStyle.ForeColor = Color.Black
        DgvNews.RowTemplate.DefaultCellStyle.SelectionBackColor = Color.DarkGray
        DgvNews.RowTemplate.DefaultCellStyle.SelectionForeColor = SystemColors.ButtonFace
        DgvNews.SelectionMode = DataGridViewSelectionMode.FullRowSelect
        DgvNews.ShowCellToolTips = False
        DgvNews.Size = New Size(821, 741)
        DgvNews.TabIndex = 32
        ' 
        ' ColNewsId
        ' 
        ColNewsId.AutoSizeMode = DataGridViewAutoSizeColumnMode.None
        ColNewsId.HeaderText = "ID"
        ColNewsId.MinimumWidth = 10
        ColNewsId.Name = "ColNewsId"
        ColNewsId.Visible = False
        ColNewsId.Width = 24
        ' 
        ' ColSymbol
        ' 
        DataGridViewCellStyle4.Alignment = DataGridViewContentAlignment.TopLeft
        DataGridViewCellStyle4.BackColor = Color.Black
        DataGridViewCellStyle4.Font = New Font("Microsoft YaHei UI", 8.25F)
        DataGridViewCellStyle4.ForeColor = Color.FromArgb(CByte(224), CByte(224), CByte(224))
        DataGridViewCellStyle4.SelectionBackColor = Color.Gray
        ColSymbol.DefaultCellStyle = DataGridViewCellStyle4
        ColSymbol.HeaderText = "Symbol"
        ColSymbol.MinimumWidth = 80
        ColSymbol.Name = "ColSymbol"
        ' 
        ' ColHolding
        ' 
        ColHolding.AutoSizeMode = DataGridViewAutoSizeColumnMode.None
        DataGridViewCellStyle5.Alignment = DataGridViewContentAlignment.TopCenter
        ColHolding.DefaultCellStyle = DataGridViewCellStyle5
        ColHolding.HeaderText = "H"
        ColHolding.MinimumWidth = 18
        ColHolding.Name = "ColHolding"
        ColHolding.Width = 18
        ' 
        ' ColOrder
        ' 
        ColOrder.AutoSizeMode = DataGridViewAutoSizeColumnMode.None
        DataGridViewCellStyle9.Alignment = DataGridViewContentAlignment.TopLeft
        ColOrder.DefaultCellStyle = DataGridViewCellStyle9
        ColOrder.HeaderText = "O"
        ColOrder.MinimumWidth = 18
        ColOrder.Name = "ColOrder"
        ColOrder.Width = 18
        ' 
        ' Col_InsiderVol
        ' 
        DataGridViewCellStyle10.Alignment = DataGridViewContentAlignment.MiddleLeft
        Col_InsiderVol.DefaultCellStyle = DataGridViewCellStyle10
        Col_InsiderVol.HeaderText = "I"
        Col_InsiderVol.MinimumWidth = 18
        Col_InsiderVol.Name = "Col_InsiderVol"
        Col_InsiderVol.Resizable = DataGridViewTriState.False
        Col_InsiderVol.Width = 18
        ' 
        ' ColNewsTimePrice
        ' 
        DataGridViewCellStyle11.Alignment = DataGridViewContentAlignment.TopRight
        DataGridViewCellStyle11.Font = New Font("Microsoft YaHei UI", 8.25F)
        ColNewsTimePrice.DefaultCellStyle = DataGridViewCellStyle11
        ColNewsTimePrice.HeaderText = "Price"
        ColNewsTimePrice.MinimumWidth = 60
        ColNewsTimePrice.Name = "ColNewsTimePrice"
        ColNewsTimePrice.Width = 60
        ' 
        ' ColPublishTime
        ' 
        DataGridViewCellStyle6.Alignment = DataGridViewContentAlignment.TopRight
        DataGridViewCellStyle6.Font = New Font("Microsoft YaHei UI", 8.25F)
        ColPublishTime.DefaultCellStyle = DataGridViewCellStyle6
        ColPublishTime.HeaderText = "Time"
        ColPublishTime.MinimumWidth = 10
        ColPublishTime.Name = "ColPublishTime"
        ColPublishTime.Width = 80
        ' 
        ' ColNewsGetTime
        ' 
        DataGridViewCellStyle1.Alignment = DataGridViewContentAlignment.TopRight
        ColNewsGetTime.DefaultCellStyle = DataGridViewCellStyle1
        ColNewsGetTime.HeaderText = "GetTime"
        ColNewsGetTime.MinimumWidth = 10
        ColNewsGetTime.Name = "ColNewsGetTime"
        ColNewsGetTime.Visible = False
        ColNewsGetTime.Width = 45
        ' 
        ' ColNewsSource
        ' 
        ColNewsSource.AutoSizeMode = DataGridViewAutoSizeColumnMode.DisplayedCellsExceptHeader
        DataGridViewCellStyle8.Alignment = DataGridViewContentAlignment.TopLeft
        DataGridViewCellStyle8.Font = New Font("Microsoft YaHei UI", 8.25F)
        ColNewsSource.DefaultCellStyle = DataGridViewCellStyle8
        ColNewsSource.HeaderText = "Source"
        ColNewsSource.MinimumWidth = 10
        ColNewsSource.Name = "ColNewsSource"
        ColNewsSource.Visible = False
        ' 
        ' Col_NewsProcessed
        ' 
        Col_NewsProcessed.HeaderText = "P"
        Col_NewsProcessed.MinimumWidth = 20
        Col_NewsProcessed.Name = "Col_NewsProcessed"
        Col_NewsProcessed.ReadOnly = True
        Col_NewsProcessed.Width = 20
        ' 
        ' ColNewsTitle
        ' 
        ColNewsTitle.AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill
        DataGridViewCellStyle12.Alignment = DataGridViewContentAlignment.TopLeft
        DataGridViewCellStyle12.Font = New Font("Segoe UI", 8.25F, FontStyle.Regular, GraphicsUnit.Point, CByte(0))
        DataGridViewCellStyle12.WrapMode = DataGridViewTriState.False
        ColNewsTitle.DefaultCellStyle = DataGridViewCellStyle12
        ColNewsTitle.HeaderText = "Title"
        ColNewsTitle.MinimumWidth = 10
        ColNewsTitle.Name = "ColNewsTitle"
        ColNewsTitle.Resizable = DataGridViewTriState.True
        ' 
        ' ColNewsLink
        ' 
        ColNewsLink.AutoSizeMode = DataGridViewAutoSizeColumnMode.None
        ColNewsLink.HeaderText = "Link"
        ColNewsLink.MinimumWidth = 10
        ColNewsLink.Name = "ColNewsLink"
        ColNewsLink.ReadOnly = True
        ColNewsLink.Visible = False
        ColNewsLink.Width = 200
        ' 
        ' ContextMenuStripNews
        ' 
        ContextMenuStripNews.ImageScalingSize = New Size(32, 32)
        ContextMenuStripNews.Items.AddRange(New ToolStripItem() {Menu_ShowInWindows_1, Menu_ShowInWindows_2, Menu_ShowInWindows_3, Menu_ShowInWindows_4, Menu_ShowInWindows_5, Menu_ShowInWindows_6, Menu_ShowInWindows_7, Menu_ShowInWindows_8, Menu_ShowInWindows_9, Menu_ShowInWindows_10, Menu_ChartMulti, ToolStripMenuItemNewsRead, ToolStripMenuItemNewsImportant, ToolStripMenuItemCancelImportant, ToolStripMenuItemNewsFiltSymbol, ToolStripMenuItemAllSetRead, TSMItem_ProcessSedarNews, Menu_SaveNewsToCSVFile, TSMenu_AddToWatchList, TSMenu_AddToMySector})
        ContextMenuStripNews.Name = "ContextMenuStripNews"
        ContextMenuStripNews.Size = New Size(209, 444)
        ' 
        ' Menu_ShowInWindows_1
        ' 
        Menu_ShowInWindows_1.Name = "Menu_ShowInWindows_1"
        Menu_ShowInWindows_1.Size = New Size(208, 22)
        Menu_ShowInWindows_1.Text = "Window_1"
        ' 
        ' Menu_ShowInWindows_2
        ' 
        Menu_ShowInWindows_2.Name = "Menu_ShowInWindows_2"
        Menu_ShowInWindows_2.Size = New Size(208, 22)
        Menu_ShowInWindows_2.Text = "Window_2"
        ' 
        ' Menu_ShowInWindows_3
        ' 
        Menu_ShowInWindows_3.Name = "Menu_ShowInWindows_3"
        Menu_ShowInWindows_3.Size = New Size(208, 22)
        Menu_ShowInWindows_3.Text = "Window_3"
        ' 
        ' Menu_ShowInWindows_4
        ' 
        Menu_ShowInWindows_4.Name = "Menu_ShowInWindows_4"
        Menu_ShowInWindows_4.Size = New Size(208, 22)
        Menu_ShowInWindows_4.Text = "Window_4"
        ' 
        ' Menu_ShowInWindows_5
        ' 
        Menu_ShowInWindows_5.Name = "Menu_ShowInWindows_5"
        Menu_ShowInWindows_5.Size = New Size(208, 22)
        Menu_ShowInWindows_5.Text = "Window_5"
        ' 
        ' Menu_ShowInWindows_6
        ' 
        Menu_ShowInWindows_6.Name = "Menu_ShowInWindows_6"
        Menu_ShowInWindows_6.Size = New Size(208, 22)
        Menu_ShowInWindows_6.Text = "Window_6"
        ' 
        ' Menu_ShowInWindows_7
        ' 
        Menu_ShowInWindows_7.Name = "Menu_ShowInWindows_7"
        Menu_ShowInWindows_7.Size = New Size(208, 22)
        Menu_ShowInWindows_7.Text = "Window_7"
        ' 
        ' Menu_ShowInWindows_8
        ' 
        Menu_ShowInWindows_8.Name = "Menu_ShowInWindows_8"
        Menu_ShowInWindows_8.Size = New Size(208, 22)
        Menu_ShowInWindows_8.Text = "Window_8"
        ' 
        ' Menu_ShowInWindows_9
        ' 
        Menu_ShowInWindows_9.Name = "Menu_ShowInWindows_9"
        Menu_ShowInWindows_9.Size = New Size(208, 22)
        Menu_ShowInWindows_9.Text = "Window_9"
        ' 
        ' Menu_ShowInWindows_10
        ' 
        Menu_ShowInWindows_10.Name = "Menu_ShowInWindows_10"
        Menu_ShowInWindows_10.Size = New Size(208, 22)
        Menu_ShowInWindows_10.Text = "Window_10"
        ' 
        ' Menu_ChartMulti
        ' 
        Menu_ChartMulti.Name = "Menu_ChartMulti"
        Menu_ChartMulti.Size = New Size(208, 22)
        Menu_ChartMulti.Text = "ChartMulti"
        ' 
        ' ToolStripMenuItemNewsRead
        ' 
        ToolStripMenuItemNewsRead.Name = "ToolStripMenuItemNewsRead"
        ToolStripMenuItemNewsRead.Size = New Size(208, 22)
        ToolStripMenuItemNewsRead.Text = "标记为已读"
        ' 
        ' ToolStripMenuItemNewsImportant
        ' 
        ToolStripMenuItemNewsImportant.Name = "ToolStripMenuItemNewsImportant"
        ToolStripMenuItemNewsImportant.Size = New Size(208, 22)
        ToolStripMenuItemNewsImportant.Text = "标记为重要"
        ' 
        ' ToolStripMenuItemCancelImportant
        ' 
        ToolStripMenuItemCancelImportant.Name = "ToolStripMenuItemCancelImportant"
        ToolStripMenuItemCancelImportant.Size = New Size(208, 22)
        ToolStripMenuItemCancelImportant.Text = "取消重要"
        ' 
        ' ToolStripMenuItemNewsFiltSymbol
        ' 
        ToolStripMenuItemNewsFiltSymbol.Name = "ToolStripMenuItemNewsFiltSymbol"
        ToolStripMenuItemNewsFiltSymbol.Size = New Size(208, 22)
        ToolStripMenuItemNewsFiltSymbol.Text = "过滤本Symbol所有News"
        ' 
        ' ToolStripMenuItemAllSetRead
        ' 
        ToolStripMenuItemAllSetRead.Name = "ToolStripMenuItemAllSetRead"
        ToolStripMenuItemAllSetRead.Size = New Size(208, 22)
        ToolStripMenuItemAllSetRead.Text = "所有消息标记已读"
        ' 
        ' TSMItem_ProcessSedarNews
        ' 
        TSMItem_ProcessSedarNews.Name = "TSMItem_ProcessSedarNews"
        TSMItem_ProcessSedarNews.Size = New Size(208, 22)
        TSMItem_ProcessSedarNews.Text = "处理该消息"
        ' 
        ' Menu_SaveNewsToCSVFile
        ' 
        Menu_SaveNewsToCSVFile.Name = "Menu_SaveNewsToCSVFile"
        Menu_SaveNewsToCSVFile.Size = New Size(208, 22)
        Menu_SaveNewsToCSVFile.Text = "Save to CSV File"
        ' 
        ' TSMenu_AddToWatchList
        ' 
        TSMenu_AddToWatchList.Name = "TSMenu_AddToWatchList"
        TSMenu_AddToWatchList.Size = New Size(208, 22)
        TSMenu_AddToWatchList.Text = "AddToWatchList"
        ' 
        ' TSMenu_AddToMySector
        ' 
        TSMenu_AddToMySector.Name = "TSMenu_AddToMySector"
        TSMenu_AddToMySector.Size = New Size(208, 22)
        TSMenu_AddToMySector.Text = "AddToMySector"
        ' 
        ' Chk_NewsAlarm
        ' 
        Chk_NewsAlarm.Anchor = AnchorStyles.Top Or AnchorStyles.Right
        Chk_NewsAlarm.AutoSize = True
        Chk_NewsAlarm.Location = New Point(757, 3)
        Chk_NewsAlarm.Margin = New Padding(4, 3, 4, 3)
        Chk_NewsAlarm.Name = "Chk_NewsAlarm"
        Chk_NewsAlarm.Size = New Size(60, 19)
        Chk_NewsAlarm.TabIndex = 69
        Chk_NewsAlarm.Text = "Sound"
        Chk_NewsAlarm.UseVisualStyleBackColor = True
        ' 
        ' lbl_UnRead
        ' 
        lbl_UnRead.Anchor = AnchorStyles.Top Or AnchorStyles.Right
        lbl_UnRead.AutoSize = True
        lbl_UnRead.Font = New Font("Microsoft Sans Serif", 8.25F, FontStyle.Bold)
        lbl_UnRead.Location = New Point(638, 4)
        lbl_UnRead.Margin = New Padding(4, 0, 4, 0)
        lbl_UnRead.Name = "lbl_UnRead"
        lbl_UnRead.Size = New Size(57, 13)
        lbl_UnRead.TabIndex = 68
        lbl_UnRead.Text = "UnRead:"
        ' 
        ' Timer_ScrollBar_News
        ' 
        Timer_ScrollBar_News.Interval = 120000
        ' 
        ' Ctrl_Grid_News
        ' 
        AutoScaleDimensions = New SizeF(7F, 15F)
        AutoScaleMode = AutoScaleMode.Font
        Controls.Add(Chk_NewsAlarm)
        Controls.Add(lbl_UnRead)
        Controls.Add(DgvNews)
        Name = "Ctrl_Grid_News"
        Size = New Size(821, 741)
        CType(DgvNews, System.ComponentModel.ISupportInitialize).EndInit()
        ContextMenuStripNews.ResumeLayout(False)
        ResumeLayout(False)
        PerformLayout()
    End Sub
    Friend WithEvents DgvNews As DataGridView
    Friend WithEvents ContextMenuStripNews As ContextMenuStrip
    Friend WithEvents ToolStripMenuItemNewsRead As ToolStripMenuItem
    Friend WithEvents ToolStripMenuItemNewsImportant As ToolStripMenuItem
    Friend WithEvents ToolStripMenuItemCancelImportant As ToolStripMenuItem
    Friend WithEvents ToolStripMenuItemNewsFiltSymbol As ToolStripMenuItem
    Friend WithEvents ToolStripMenuItemAllSetRead As ToolStripMenuItem
    Friend WithEvents TSMItem_ProcessSedarNews As ToolStripMenuItem
    Friend WithEvents Chk_NewsAlarm As CheckBox
    Friend WithEvents lbl_UnRead As Label
    Friend WithEvents Timer_ScrollBar_News As Windows.Forms.Timer
    Friend WithEvents Menu_ShowInWindows_1 As ToolStripMenuItem
    Friend WithEvents Menu_ShowInWindows_2 As ToolStripMenuItem
    Friend WithEvents Menu_ShowInWindows_3 As ToolStripMenuItem
    Friend WithEvents Menu_SaveNewsToCSVFile As ToolStripMenuItem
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
    Friend WithEvents ColNewsId As DataGridViewTextBoxColumn
    Friend WithEvents ColSymbol As DataGridViewTextBoxColumn
    Friend WithEvents ColHolding As DataGridViewTextBoxColumn
    Friend WithEvents ColOrder As DataGridViewTextBoxColumn
    Friend WithEvents Col_InsiderVol As DataGridViewTextBoxColumn
    Friend WithEvents ColNewsTimePrice As DataGridViewTextBoxColumn
    Friend WithEvents ColPublishTime As DataGridViewTextBoxColumn
    Friend WithEvents ColNewsGetTime As DataGridViewTextBoxColumn
    Friend WithEvents ColNewsSource As DataGridViewTextBoxColumn
    Friend WithEvents Col_NewsProcessed As DataGridViewCheckBoxColumn
    Friend WithEvents ColNewsTitle As DataGridViewTextBoxColumn
    Friend WithEvents ColNewsLink As DataGridViewTextBoxColumn
End Class
