<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Frm_NewsContent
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
        Dim resources As ComponentModel.ComponentResourceManager = New ComponentModel.ComponentResourceManager(GetType(Frm_NewsContent))
        WebView2_NewsContent = New Microsoft.Web.WebView2.WinForms.WebView2()
        Btn_RefreshUrl = New Button()
        CType(WebView2_NewsContent, ComponentModel.ISupportInitialize).BeginInit()
        SuspendLayout()
        ' 
        ' WebView2_NewsContent
        ' 
        WebView2_NewsContent.AllowExternalDrop = True
        WebView2_NewsContent.CreationProperties = Nothing
        WebView2_NewsContent.DefaultBackgroundColor = Color.White
        WebView2_NewsContent.Dock = DockStyle.Fill
        WebView2_NewsContent.Location = New Point(0, 0)
        WebView2_NewsContent.Name = "WebView2_NewsContent"
        WebView2_NewsContent.Size = New Size(800, 508)
        WebView2_NewsContent.TabIndex = 0
        WebView2_NewsContent.ZoomFactor = 1R
        ' 
        ' Btn_RefreshUrl
        ' 
        Btn_RefreshUrl.BackgroundImage = CType(resources.GetObject("Btn_RefreshUrl.BackgroundImage"), Image)
        Btn_RefreshUrl.BackgroundImageLayout = ImageLayout.Stretch
        Btn_RefreshUrl.Location = New Point(12, 57)
        Btn_RefreshUrl.Name = "Btn_RefreshUrl"
        Btn_RefreshUrl.Size = New Size(24, 24)
        Btn_RefreshUrl.TabIndex = 20
        Btn_RefreshUrl.UseVisualStyleBackColor = True
        ' 
        ' Frm_NewsContent
        ' 
        AutoScaleDimensions = New SizeF(7F, 15F)
        AutoScaleMode = AutoScaleMode.Font
        ClientSize = New Size(800, 508)
        Controls.Add(Btn_RefreshUrl)
        Controls.Add(WebView2_NewsContent)
        Name = "Frm_NewsContent"
        Tag = "Frm_NewsContent"
        Text = "NewsContent"
        CType(WebView2_NewsContent, ComponentModel.ISupportInitialize).EndInit()
        ResumeLayout(False)
    End Sub
    Friend WithEvents WebView2_NewsContent As Microsoft.Web.WebView2.WinForms.WebView2
    Friend WithEvents Btn_RefreshUrl As Button
End Class
