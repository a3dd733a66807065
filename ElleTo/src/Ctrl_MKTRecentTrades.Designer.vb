<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Ctrl_MKTRecentTrades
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
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle8 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        btn_Trades = New Button()
        Grid_Exc = New DataGridView()
        DataGridViewTextBoxColumn5 = New DataGridViewTextBoxColumn()
        DataGridViewTextBoxColumn6 = New DataGridViewTextBoxColumn()
        DataGridViewTextBoxColumn7 = New DataGridViewTextBoxColumn()
        DataGridViewTextBoxColumn8 = New DataGridViewTextBoxColumn()
        CType(Grid_Exc, ComponentModel.ISupportInitialize).BeginInit()
        SuspendLayout()
        ' 
        ' btn_Trades
        ' 
        btn_Trades.Anchor = AnchorStyles.Top
        btn_Trades.Location = New Point(248, 0)
        btn_Trades.Margin = New Padding(4, 5, 4, 5)
        btn_Trades.Name = "btn_Trades"
        btn_Trades.Size = New Size(22, 22)
        btn_Trades.TabIndex = 5
        btn_Trades.Text = "T"
        btn_Trades.UseVisualStyleBackColor = True
        ' 
        ' Grid_Exc
        ' 
        Grid_Exc.AllowUserToAddRows = False
        Grid_Exc.AllowUserToDeleteRows = False
        Grid_Exc.AllowUserToResizeRows = False
        DataGridViewCellStyle1.BackColor = Color.Black
        DataGridViewCellStyle1.ForeColor = Color.White
        Grid_Exc.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle1
        Grid_Exc.BackgroundColor = SystemColors.ControlText
        Grid_Exc.BorderStyle = BorderStyle.None
        Grid_Exc.CellBorderStyle = DataGridViewCellBorderStyle.None
        Grid_Exc.ColumnHeadersHeight = 8
        Grid_Exc.ColumnHeadersHeightSizeMode = DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Grid_Exc.Columns.AddRange(New DataGridViewColumn() {DataGridViewTextBoxColumn5, DataGridViewTextBoxColumn6, DataGridViewTextBoxColumn7, DataGridViewTextBoxColumn8})
        DataGridViewCellStyle2.Alignment = DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle2.BackColor = SystemColors.WindowText
        DataGridViewCellStyle2.Font = New Font("Microsoft Sans Serif", 7.5F, FontStyle.Regular, GraphicsUnit.Point, CByte(134))
        DataGridViewCellStyle2.ForeColor = SystemColors.ActiveCaptionText
        DataGridViewCellStyle2.SelectionBackColor = SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = DataGridViewTriState.False
        Grid_Exc.DefaultCellStyle = DataGridViewCellStyle2
        Grid_Exc.Dock = DockStyle.Fill
        Grid_Exc.EditMode = DataGridViewEditMode.EditProgrammatically
        Grid_Exc.Location = New Point(0, 0)
        Grid_Exc.Margin = New Padding(4, 5, 4, 5)
        Grid_Exc.MultiSelect = False
        Grid_Exc.Name = "Grid_Exc"
        Grid_Exc.ReadOnly = True
        Grid_Exc.RowHeadersVisible = False
        Grid_Exc.RowHeadersWidth = 62
        Grid_Exc.RowTemplate.Height = 20
        Grid_Exc.RowTemplate.Resizable = DataGridViewTriState.False
        Grid_Exc.ScrollBars = ScrollBars.None
        Grid_Exc.SelectionMode = DataGridViewSelectionMode.FullRowSelect
        Grid_Exc.ShowCellErrors = False
        Grid_Exc.ShowCellToolTips = False
        Grid_Exc.ShowEditingIcon = False
        Grid_Exc.Size = New Size(489, 737)
        Grid_Exc.TabIndex = 4
        ' 
        ' DataGridViewTextBoxColumn5
        ' 
        DataGridViewCellStyle3.Alignment = DataGridViewContentAlignment.MiddleLeft
        DataGridViewTextBoxColumn5.DefaultCellStyle = DataGridViewCellStyle3
        DataGridViewTextBoxColumn5.HeaderText = ""
        DataGridViewTextBoxColumn5.MinimumWidth = 45
        DataGridViewTextBoxColumn5.Name = "DataGridViewTextBoxColumn5"
        DataGridViewTextBoxColumn5.ReadOnly = True
        DataGridViewTextBoxColumn5.Resizable = DataGridViewTriState.False
        DataGridViewTextBoxColumn5.SortMode = DataGridViewColumnSortMode.NotSortable
        DataGridViewTextBoxColumn5.Width = 45
        ' 
        ' DataGridViewTextBoxColumn6
        ' 
        DataGridViewCellStyle4.Alignment = DataGridViewContentAlignment.MiddleRight
        DataGridViewTextBoxColumn6.DefaultCellStyle = DataGridViewCellStyle4
        DataGridViewTextBoxColumn6.HeaderText = ""
        DataGridViewTextBoxColumn6.MinimumWidth = 45
        DataGridViewTextBoxColumn6.Name = "DataGridViewTextBoxColumn6"
        DataGridViewTextBoxColumn6.ReadOnly = True
        DataGridViewTextBoxColumn6.Resizable = DataGridViewTriState.False
        DataGridViewTextBoxColumn6.SortMode = DataGridViewColumnSortMode.NotSortable
        DataGridViewTextBoxColumn6.Width = 45
        ' 
        ' DataGridViewTextBoxColumn7
        ' 
        DataGridViewCellStyle6.Alignment = DataGridViewContentAlignment.MiddleRight
        DataGridViewTextBoxColumn7.DefaultCellStyle = DataGridViewCellStyle6
        DataGridViewTextBoxColumn7.HeaderText = ""
        DataGridViewTextBoxColumn7.MinimumWidth = 45
        DataGridViewTextBoxColumn7.Name = "DataGridViewTextBoxColumn7"
        DataGridViewTextBoxColumn7.ReadOnly = True
        DataGridViewTextBoxColumn7.Resizable = DataGridViewTriState.False
        DataGridViewTextBoxColumn7.SortMode = DataGridViewColumnSortMode.NotSortable
        DataGridViewTextBoxColumn7.Width = 45
        ' 
        ' DataGridViewTextBoxColumn8
        ' 
        DataGridViewTextBoxColumn8.AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill
        DataGridViewCellStyle8.Alignment = DataGridViewContentAlignment.MiddleRight
        DataGridViewTextBoxColumn8.DefaultCellStyle = DataGridViewCellStyle8
        DataGridViewTextBoxColumn8.HeaderText = ""
        DataGridViewTextBoxColumn8.MinimumWidth = 8
        DataGridViewTextBoxColumn8.Name = "DataGridViewTextBoxColumn8"
        DataGridViewTextBoxColumn8.ReadOnly = True
        DataGridViewTextBoxColumn8.Resizable = DataGridViewTriState.False
        DataGridViewTextBoxColumn8.SortMode = DataGridViewColumnSortMode.NotSortable
        ' 
        ' CtrlTrades
        ' 
        AutoScaleDimensions = New SizeF(9F, 20F)
        AutoScaleMode = AutoScaleMode.Font
        Controls.Add(btn_Trades)
        Controls.Add(Grid_Exc)
        Margin = New Padding(4, 5, 4, 5)
        Name = "CtrlTrades"
        Size = New Size(489, 737)
        CType(Grid_Exc, ComponentModel.ISupportInitialize).EndInit()
        ResumeLayout(False)
    End Sub

    Friend WithEvents btn_Trades As Button
    Friend WithEvents Grid_Exc As DataGridView
    Friend WithEvents DataGridViewTextBoxColumn5 As DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn6 As DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn7 As DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn8 As DataGridViewTextBoxColumn

End Class
