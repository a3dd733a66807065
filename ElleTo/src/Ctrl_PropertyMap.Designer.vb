<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Ctrl_PropertyMap
    Inherits System.Windows.Forms.UserControl

    'UserControl 重写 Dispose，以清理组件列表。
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
        Panel_PropertyMap = New Panel()
        Btn_ClosePropertyMap = New Button()
        TabControlMap = New TabControl()
        TabPageSectorMap = New TabPage()
        TreeViewSectorMap = New TreeView()
        TabPageCompany = New TabPage()
        TreeViewCompany = New TreeView()
        TabPage_MapManagement = New TabPage()
        TabPage_MapSettings = New TabPage()
        WebView2_PropertyMap = New Microsoft.Web.WebView2.WinForms.WebView2()
        Panel_PropertyMap.SuspendLayout()
        TabControlMap.SuspendLayout()
        TabPageSectorMap.SuspendLayout()
        TabPageCompany.SuspendLayout()
        CType(WebView2_PropertyMap, ComponentModel.ISupportInitialize).BeginInit()
        SuspendLayout()
        ' 
        ' Panel_PropertyMap
        ' 
        Panel_PropertyMap.BackColor = Color.FromArgb(CByte(255), CByte(224), CByte(192))
        Panel_PropertyMap.Controls.Add(WebView2_PropertyMap)
        Panel_PropertyMap.Controls.Add(Btn_ClosePropertyMap)
        Panel_PropertyMap.Controls.Add(TabControlMap)
        Panel_PropertyMap.Dock = DockStyle.Fill
        Panel_PropertyMap.Location = New Point(0, 0)
        Panel_PropertyMap.Name = "Panel_PropertyMap"
        Panel_PropertyMap.Size = New Size(475, 537)
        Panel_PropertyMap.TabIndex = 9
        ' 
        ' Btn_ClosePropertyMap
        ' 
        Btn_ClosePropertyMap.BackColor = Color.Yellow
        Btn_ClosePropertyMap.FlatStyle = FlatStyle.Flat
        Btn_ClosePropertyMap.Location = New Point(332, 3)
        Btn_ClosePropertyMap.Name = "Btn_ClosePropertyMap"
        Btn_ClosePropertyMap.Size = New Size(26, 23)
        Btn_ClosePropertyMap.TabIndex = 162
        Btn_ClosePropertyMap.Text = "X"
        Btn_ClosePropertyMap.UseVisualStyleBackColor = False
        ' 
        ' TabControlMap
        ' 
        TabControlMap.Anchor = AnchorStyles.Top Or AnchorStyles.Bottom Or AnchorStyles.Left
        TabControlMap.Controls.Add(TabPageSectorMap)
        TabControlMap.Controls.Add(TabPageCompany)
        TabControlMap.Controls.Add(TabPage_MapManagement)
        TabControlMap.Controls.Add(TabPage_MapSettings)
        TabControlMap.Location = New Point(3, 6)
        TabControlMap.Name = "TabControlMap"
        TabControlMap.SelectedIndex = 0
        TabControlMap.Size = New Size(323, 531)
        TabControlMap.TabIndex = 6
        ' 
        ' TabPageSectorMap
        ' 
        TabPageSectorMap.Controls.Add(TreeViewSectorMap)
        TabPageSectorMap.Location = New Point(4, 24)
        TabPageSectorMap.Name = "TabPageSectorMap"
        TabPageSectorMap.Padding = New Padding(3)
        TabPageSectorMap.Size = New Size(315, 503)
        TabPageSectorMap.TabIndex = 0
        TabPageSectorMap.Text = "区块"
        TabPageSectorMap.UseVisualStyleBackColor = True
        ' 
        ' TreeViewSectorMap
        ' 
        TreeViewSectorMap.Anchor = AnchorStyles.Top Or AnchorStyles.Bottom Or AnchorStyles.Left
        TreeViewSectorMap.Location = New Point(4, 3)
        TreeViewSectorMap.Name = "TreeViewSectorMap"
        TreeViewSectorMap.Size = New Size(308, 497)
        TreeViewSectorMap.TabIndex = 0
        ' 
        ' TabPageCompany
        ' 
        TabPageCompany.Controls.Add(TreeViewCompany)
        TabPageCompany.Location = New Point(4, 24)
        TabPageCompany.Name = "TabPageCompany"
        TabPageCompany.Padding = New Padding(3)
        TabPageCompany.Size = New Size(315, 503)
        TabPageCompany.TabIndex = 1
        TabPageCompany.Text = "公司"
        TabPageCompany.UseVisualStyleBackColor = True
        ' 
        ' TreeViewCompany
        ' 
        TreeViewCompany.Anchor = AnchorStyles.Top Or AnchorStyles.Bottom Or AnchorStyles.Left
        TreeViewCompany.Location = New Point(1, 5)
        TreeViewCompany.Name = "TreeViewCompany"
        TreeViewCompany.Size = New Size(183, 498)
        TreeViewCompany.TabIndex = 0
        ' 
        ' TabPage_MapManagement
        ' 
        TabPage_MapManagement.Location = New Point(4, 24)
        TabPage_MapManagement.Name = "TabPage_MapManagement"
        TabPage_MapManagement.Size = New Size(315, 334)
        TabPage_MapManagement.TabIndex = 2
        TabPage_MapManagement.Text = "地图管理"
        TabPage_MapManagement.UseVisualStyleBackColor = True
        ' 
        ' TabPage_MapSettings
        ' 
        TabPage_MapSettings.Location = New Point(4, 24)
        TabPage_MapSettings.Name = "TabPage_MapSettings"
        TabPage_MapSettings.Size = New Size(315, 334)
        TabPage_MapSettings.TabIndex = 3
        TabPage_MapSettings.Text = "Settings"
        TabPage_MapSettings.UseVisualStyleBackColor = True
        ' 
        ' WebView2_PropertyMap
        ' 
        WebView2_PropertyMap.AllowExternalDrop = True
        WebView2_PropertyMap.Anchor = AnchorStyles.Top Or AnchorStyles.Bottom Or AnchorStyles.Left Or AnchorStyles.Right
        WebView2_PropertyMap.CreationProperties = Nothing
        WebView2_PropertyMap.DefaultBackgroundColor = Color.White
        WebView2_PropertyMap.Location = New Point(332, 30)
        WebView2_PropertyMap.Name = "WebView2_PropertyMap"
        WebView2_PropertyMap.Size = New Size(141, 502)
        WebView2_PropertyMap.TabIndex = 163
        WebView2_PropertyMap.ZoomFactor = 1R
        ' 
        ' Ctrl_PropertyMap
        ' 
        AutoScaleDimensions = New SizeF(7F, 15F)
        AutoScaleMode = AutoScaleMode.Font
        Controls.Add(Panel_PropertyMap)
        Name = "Ctrl_PropertyMap"
        Size = New Size(475, 537)
        Panel_PropertyMap.ResumeLayout(False)
        TabControlMap.ResumeLayout(False)
        TabPageSectorMap.ResumeLayout(False)
        TabPageCompany.ResumeLayout(False)
        CType(WebView2_PropertyMap, ComponentModel.ISupportInitialize).EndInit()
        ResumeLayout(False)
    End Sub

    Friend WithEvents Panel_PropertyMap As Panel
    Friend WithEvents Btn_ClosePropertyMap As Button
    Friend WithEvents TabControlMap As TabControl
    Friend WithEvents TabPageSectorMap As TabPage
    Friend WithEvents TreeViewSectorMap As TreeView
    Friend WithEvents TabPageCompany As TabPage
    Friend WithEvents TreeViewCompany As TreeView
    Friend WithEvents TabPage_MapManagement As TabPage
    Friend WithEvents TabPage_MapSettings As TabPage
    Friend WithEvents WebView2_PropertyMap As Microsoft.Web.WebView2.WinForms.WebView2

End Class
