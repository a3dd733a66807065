<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class Ctrl_Grid_HotSector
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
        Dim dataGridViewCellStyle1 As DataGridViewCellStyle = New DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As DataGridViewCellStyle = New DataGridViewCellStyle()
        Dim dataGridViewCellStyle3 As DataGridViewCellStyle = New DataGridViewCellStyle()
        Dim dataGridViewCellStyle4 As DataGridViewCellStyle = New DataGridViewCellStyle()
        Me.Dgv_HotSector = New DataGridView()
        Me.Col_HotSector = New DataGridViewTextBoxColumn()
        Me.Col_NumInTopGain = New DataGridViewTextBoxColumn()
        Me.Col_MaxGain = New DataGridViewTextBoxColumn()
        Me.Col_AvgGain = New DataGridViewTextBoxColumn()
        CType(Me.Dgv_HotSector, ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Dgv_HotSector
        '
        Me.Dgv_HotSector.AllowUserToAddRows = False
        Me.Dgv_HotSector.AllowUserToDeleteRows = False
        Me.Dgv_HotSector.ColumnHeadersHeightSizeMode = DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.Dgv_HotSector.Columns.AddRange(New DataGridViewColumn() {Me.Col_HotSector, Me.Col_NumInTopGain, Me.Col_MaxGain, Me.Col_AvgGain})
        dataGridViewCellStyle1.Alignment = DataGridViewContentAlignment.MiddleLeft
        dataGridViewCellStyle1.BackColor = Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        dataGridViewCellStyle1.Font = New Font("Segoe UI", 9.0!)
        dataGridViewCellStyle1.ForeColor = Color.White
        dataGridViewCellStyle1.SelectionBackColor = SystemColors.Highlight
        dataGridViewCellStyle1.SelectionForeColor = SystemColors.HighlightText
        dataGridViewCellStyle1.WrapMode = DataGridViewTriState.False
        Me.Dgv_HotSector.DefaultCellStyle = dataGridViewCellStyle1
        Me.Dgv_HotSector.Dock = DockStyle.Fill
        Me.Dgv_HotSector.EditMode = DataGridViewEditMode.EditProgrammatically
        Me.Dgv_HotSector.Location = New Point(0, 0)
        Me.Dgv_HotSector.Name = "Dgv_HotSector"
        Me.Dgv_HotSector.RowHeadersVisible = False
        Me.Dgv_HotSector.SelectionMode = DataGridViewSelectionMode.FullRowSelect
        Me.Dgv_HotSector.ShowCellToolTips = False
        Me.Dgv_HotSector.Size = New Size(546, 437)
        Me.Dgv_HotSector.TabIndex = 0
        '
        'Col_HotSector
        '
        Me.Col_HotSector.HeaderText = "HotSector"
        Me.Col_HotSector.MinimumWidth = 150
        Me.Col_HotSector.Name = "Col_HotSector"
        Me.Col_HotSector.Width = 150
        '
        'Col_NumInTopGain
        '
        DataGridViewCellStyle2.Alignment = DataGridViewContentAlignment.MiddleRight
        Me.Col_NumInTopGain.DefaultCellStyle = DataGridViewCellStyle2
        Me.Col_NumInTopGain.HeaderText = "Num"
        Me.Col_NumInTopGain.MinimumWidth = 40
        Me.Col_NumInTopGain.Name = "Col_NumInTopGain"
        Me.Col_NumInTopGain.Width = 40
        '
        'Col_MaxGain
        '
        dataGridViewCellStyle3.Alignment = DataGridViewContentAlignment.MiddleRight
        Me.Col_MaxGain.DefaultCellStyle = dataGridViewCellStyle3
        Me.Col_MaxGain.HeaderText = "MaxGain"
        Me.Col_MaxGain.Name = "Col_MaxGain"
        '
        'Col_AvgGain
        '
        dataGridViewCellStyle4.Alignment = DataGridViewContentAlignment.MiddleRight
        Me.Col_AvgGain.DefaultCellStyle = dataGridViewCellStyle4
        Me.Col_AvgGain.HeaderText = "AvgGain"
        Me.Col_AvgGain.Name = "Col_AvgGain"
        '
        'Ctrl_Grid_HotSector
        '
        Me.AutoScaleDimensions = New SizeF(7.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.Dgv_HotSector)
        Me.Name = "Ctrl_Grid_HotSector"
        Me.Size = New Size(546, 437)
        CType(Me.Dgv_HotSector, ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents Dgv_HotSector As DataGridView
    Friend WithEvents Col_HotSector As DataGridViewTextBoxColumn
    Friend WithEvents Col_NumInTopGain As DataGridViewTextBoxColumn
    Friend WithEvents Col_MaxGain As DataGridViewTextBoxColumn
    Friend WithEvents Col_AvgGain As DataGridViewTextBoxColumn
End Class
