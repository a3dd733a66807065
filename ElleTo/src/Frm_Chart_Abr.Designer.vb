<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Frm_Chart_Abr
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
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
        Me.Timer_DelayToHideChartAbr = New System.Windows.Forms.Timer(Me.components)
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Lbl_GridName = New System.Windows.Forms.Label()
        Me.Timer_DelayToShowChartAbr = New System.Windows.Forms.Timer(Me.components)
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'Timer_DelayToHideChartAbr
        '
        Me.Timer_DelayToHideChartAbr.Interval = 700
        '
        'Panel1
        '
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel1.Controls.Add(Me.Lbl_GridName)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(438, 285)
        Me.Panel1.TabIndex = 0
        '
        'Lbl_GridName
        '
        Me.Lbl_GridName.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Lbl_GridName.AutoSize = True
        Me.Lbl_GridName.Location = New System.Drawing.Point(3, 251)
        Me.Lbl_GridName.Name = "Lbl_GridName"
        Me.Lbl_GridName.Size = New System.Drawing.Size(61, 15)
        Me.Lbl_GridName.TabIndex = 0
        Me.Lbl_GridName.Text = "GridName"
        Me.Lbl_GridName.Visible = False
        '
        'Timer_DelayToShowChartAbr
        '
        Me.Timer_DelayToShowChartAbr.Interval = 500
        '
        'Frm_Chart_Abr
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(438, 285)
        Me.Controls.Add(Me.Panel1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.MinimizeBox = False
        Me.Name = "Frm_Chart_Abr"
        Me.ShowInTaskbar = False
        Me.Text = "Frm_Chart_Abr"
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents Timer_DelayToHideChartAbr As Timer
    Friend WithEvents Panel1 As Panel
    Friend WithEvents Timer_DelayToShowChartAbr As Timer
    Friend WithEvents Lbl_GridName As Label
End Class
