<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmWeb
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
        Me.WebView2_Web = New Microsoft.Web.WebView2.WinForms.WebView2()
        Me.Txt_Url = New System.Windows.Forms.TextBox()
        Me.Btn_Go = New System.Windows.Forms.Button()
        Me.Btn_BackWard = New System.Windows.Forms.Button()
        Me.Btn_ForWard = New System.Windows.Forms.Button()
        CType(Me.WebView2_Web, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'WebView2_Web
        '
        Me.WebView2_Web.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.WebView2_Web.CreationProperties = Nothing
        Me.WebView2_Web.DefaultBackgroundColor = System.Drawing.Color.White
        Me.WebView2_Web.Location = New System.Drawing.Point(-1, 24)
        Me.WebView2_Web.Name = "WebView2_Web"
        Me.WebView2_Web.Size = New System.Drawing.Size(1210, 1130)
        Me.WebView2_Web.TabIndex = 0
        Me.WebView2_Web.ZoomFactor = 1.0R
        '
        'Txt_Url
        '
        Me.Txt_Url.Location = New System.Drawing.Point(55, 0)
        Me.Txt_Url.Name = "Txt_Url"
        Me.Txt_Url.Size = New System.Drawing.Size(625, 23)
        Me.Txt_Url.TabIndex = 1
        '
        'Btn_Go
        '
        Me.Btn_Go.Location = New System.Drawing.Point(686, 0)
        Me.Btn_Go.Name = "Btn_Go"
        Me.Btn_Go.Size = New System.Drawing.Size(34, 23)
        Me.Btn_Go.TabIndex = 2
        Me.Btn_Go.Text = "Go"
        Me.Btn_Go.UseVisualStyleBackColor = True
        '
        'Btn_BackWard
        '
        Me.Btn_BackWard.Location = New System.Drawing.Point(735, 0)
        Me.Btn_BackWard.Name = "Btn_BackWard"
        Me.Btn_BackWard.Size = New System.Drawing.Size(34, 23)
        Me.Btn_BackWard.TabIndex = 3
        Me.Btn_BackWard.Text = "<"
        Me.Btn_BackWard.UseVisualStyleBackColor = True
        '
        'Btn_ForWard
        '
        Me.Btn_ForWard.Location = New System.Drawing.Point(775, 0)
        Me.Btn_ForWard.Name = "Btn_ForWard"
        Me.Btn_ForWard.Size = New System.Drawing.Size(34, 23)
        Me.Btn_ForWard.TabIndex = 4
        Me.Btn_ForWard.Text = ">"
        Me.Btn_ForWard.UseVisualStyleBackColor = True
        '
        'FrmWeb
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1209, 1151)
        Me.Controls.Add(Me.Btn_ForWard)
        Me.Controls.Add(Me.Btn_BackWard)
        Me.Controls.Add(Me.Btn_Go)
        Me.Controls.Add(Me.Txt_Url)
        Me.Controls.Add(Me.WebView2_Web)
        Me.Name = "FrmWeb"
        Me.Text = "FrmWeb"
        CType(Me.WebView2_Web, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents WebView2_Web As Microsoft.Web.WebView2.WinForms.WebView2
    Friend WithEvents Txt_Url As TextBox
    Friend WithEvents Btn_Go As Button
    Friend WithEvents Btn_BackWard As Button
    Friend WithEvents Btn_ForWard As Button
End Class
