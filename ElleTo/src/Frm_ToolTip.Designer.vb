<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Frm_ToolTip
    Inherits System.Windows.Forms.Form

    'Form 重写 Dispose，以清理组件列表。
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

    'Windows 窗体设计器所必需的
    Private components As System.ComponentModel.IContainer

    '注意: 以下过程是 Windows 窗体设计器所必需的
    '可以使用 Windows 窗体设计器修改它。
    '不要使用代码编辑器修改它。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Label_ToolTip = New Label()
        SuspendLayout()
        ' 
        ' Label_ToolTip
        ' 
        Label_ToolTip.AutoSize = True
        Label_ToolTip.BorderStyle = BorderStyle.FixedSingle
        Label_ToolTip.Location = New Point(0, 0)
        Label_ToolTip.Name = "Label_ToolTip"
        Label_ToolTip.Size = New Size(43, 17)
        Label_ToolTip.TabIndex = 0
        Label_ToolTip.Text = "Label1"
        ' 
        ' Frm_ToolTip
        ' 
        AutoScaleDimensions = New SizeF(7F, 15F)
        AutoScaleMode = AutoScaleMode.Font
        BackColor = Color.FromArgb(CByte(255), CByte(255), CByte(192))
        ClientSize = New Size(45, 16)
        ControlBox = False
        Controls.Add(Label_ToolTip)
        FormBorderStyle = FormBorderStyle.None
        Name = "Frm_ToolTip"
        ResumeLayout(False)
        PerformLayout()
    End Sub
    Friend WithEvents Label_ToolTip As Label
End Class
