<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class Dlg_AlertMsg
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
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
        Me.Lbl_AlertMsg = New System.Windows.Forms.Label()
        Me.LST_AlertMsg = New System.Windows.Forms.ListBox()
        Me.OK_Button = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'Lbl_AlertMsg
        '
        Me.Lbl_AlertMsg.Dock = System.Windows.Forms.DockStyle.Top
        Me.Lbl_AlertMsg.Font = New System.Drawing.Font("Segoe UI", 11.0!, System.Drawing.FontStyle.Bold)
        Me.Lbl_AlertMsg.ForeColor = System.Drawing.Color.Red
        Me.Lbl_AlertMsg.Location = New System.Drawing.Point(0, 0)
        Me.Lbl_AlertMsg.Name = "Lbl_AlertMsg"
        Me.Lbl_AlertMsg.Size = New System.Drawing.Size(420, 60)
        Me.Lbl_AlertMsg.TabIndex = 0
        Me.Lbl_AlertMsg.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LST_AlertMsg
        '
        Me.LST_AlertMsg.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LST_AlertMsg.HorizontalScrollbar = True
        Me.LST_AlertMsg.Location = New System.Drawing.Point(0, 60)
        Me.LST_AlertMsg.Name = "LST_AlertMsg"
        Me.LST_AlertMsg.Size = New System.Drawing.Size(420, 150)
        Me.LST_AlertMsg.TabIndex = 1
        '
        'OK_Button
        '
        Me.OK_Button.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.OK_Button.Location = New System.Drawing.Point(0, 210)
        Me.OK_Button.Name = "OK_Button"
        Me.OK_Button.Size = New System.Drawing.Size(420, 30)
        Me.OK_Button.TabIndex = 2
        Me.OK_Button.Text = "OK"
        '
        'Dlg_AlertMsg
        '
        Me.AcceptButton = Me.OK_Button
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(420, 240)
        Me.Controls.Add(Me.LST_AlertMsg)
        Me.Controls.Add(Me.Lbl_AlertMsg)
        Me.Controls.Add(Me.OK_Button)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.SizableToolWindow
        Me.Name = "Dlg_AlertMsg"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Alert"
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents Lbl_AlertMsg As System.Windows.Forms.Label
    Friend WithEvents LST_AlertMsg As System.Windows.Forms.ListBox
    Friend WithEvents OK_Button As System.Windows.Forms.Button
End Class
