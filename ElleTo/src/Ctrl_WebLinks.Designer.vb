<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Ctrl_WebLinks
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
        Me.Btn_EditWebLink = New System.Windows.Forms.Button()
        Me.TxtWebLinkAddress = New System.Windows.Forms.TextBox()
        Me.WebView2_WebLinks = New Microsoft.Web.WebView2.WinForms.WebView2()
        Me.Dgv_WebLink = New System.Windows.Forms.DataGridView()
        Me.Col_WebName = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Col_WebLink = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Btn_CloseWebLinks = New System.Windows.Forms.Button()
        Me.BtnWebBackWard = New System.Windows.Forms.Button()
        Me.BtnWebForward = New System.Windows.Forms.Button()
        Me.BtnWebLinkNavigate = New System.Windows.Forms.Button()
        CType(Me.WebView2_WebLinks, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Dgv_WebLink, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Btn_EditWebLink
        '
        Me.Btn_EditWebLink.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Btn_EditWebLink.Font = New System.Drawing.Font("Segoe UI", 8.25!)
        Me.Btn_EditWebLink.Location = New System.Drawing.Point(0, 3)
        Me.Btn_EditWebLink.Name = "Btn_EditWebLink"
        Me.Btn_EditWebLink.Size = New System.Drawing.Size(94, 21)
        Me.Btn_EditWebLink.TabIndex = 13
        Me.Btn_EditWebLink.Tag = "0"
        Me.Btn_EditWebLink.Text = "EditWebLinks"
        Me.Btn_EditWebLink.UseVisualStyleBackColor = False
        '
        'TxtWebLinkAddress
        '
        Me.TxtWebLinkAddress.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TxtWebLinkAddress.Font = New System.Drawing.Font("Segoe UI", 8.25!)
        Me.TxtWebLinkAddress.Location = New System.Drawing.Point(98, 3)
        Me.TxtWebLinkAddress.Name = "TxtWebLinkAddress"
        Me.TxtWebLinkAddress.Size = New System.Drawing.Size(880, 22)
        Me.TxtWebLinkAddress.TabIndex = 12
        '
        'WebView2_WebLinks
        '
        Me.WebView2_WebLinks.AllowExternalDrop = True
        Me.WebView2_WebLinks.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.WebView2_WebLinks.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.WebView2_WebLinks.CreationProperties = Nothing
        Me.WebView2_WebLinks.DefaultBackgroundColor = System.Drawing.Color.White
        Me.WebView2_WebLinks.Location = New System.Drawing.Point(96, 50)
        Me.WebView2_WebLinks.Name = "WebView2_WebLinks"
        Me.WebView2_WebLinks.Size = New System.Drawing.Size(1036, 764)
        Me.WebView2_WebLinks.TabIndex = 11
        Me.WebView2_WebLinks.ZoomFactor = 1.0R
        '
        'Dgv_WebLink
        '
        Me.Dgv_WebLink.AllowUserToResizeColumns = False
        Me.Dgv_WebLink.AllowUserToResizeRows = False
        Me.Dgv_WebLink.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Dgv_WebLink.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.Dgv_WebLink.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Col_WebName, Me.Col_WebLink})
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        DataGridViewCellStyle1.ForeColor = System.Drawing.Color.Blue
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.Dgv_WebLink.DefaultCellStyle = DataGridViewCellStyle1
        Me.Dgv_WebLink.Location = New System.Drawing.Point(0, 27)
        Me.Dgv_WebLink.Name = "Dgv_WebLink"
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Segoe UI", 8.25!)
        DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.Dgv_WebLink.RowHeadersDefaultCellStyle = DataGridViewCellStyle2
        Me.Dgv_WebLink.RowHeadersVisible = False
        Me.Dgv_WebLink.Size = New System.Drawing.Size(1132, 787)
        Me.Dgv_WebLink.TabIndex = 14
        Me.Dgv_WebLink.Tag = "Dgv_WebLink"
        '
        'Col_WebName
        '
        Me.Col_WebName.HeaderText = "WebName"
        Me.Col_WebName.Name = "Col_WebName"
        '
        'Col_WebLink
        '
        Me.Col_WebLink.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.Col_WebLink.HeaderText = "WebLink"
        Me.Col_WebLink.Name = "Col_WebLink"
        '
        'Btn_CloseWebLinks
        '
        Me.Btn_CloseWebLinks.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Btn_CloseWebLinks.BackColor = System.Drawing.Color.Yellow
        Me.Btn_CloseWebLinks.Location = New System.Drawing.Point(1106, 2)
        Me.Btn_CloseWebLinks.Name = "Btn_CloseWebLinks"
        Me.Btn_CloseWebLinks.Size = New System.Drawing.Size(26, 21)
        Me.Btn_CloseWebLinks.TabIndex = 163
        Me.Btn_CloseWebLinks.Text = "X"
        Me.Btn_CloseWebLinks.UseVisualStyleBackColor = False
        '
        'BtnWebBackWard
        '
        Me.BtnWebBackWard.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.BtnWebBackWard.Font = New System.Drawing.Font("Segoe UI", 8.25!)
        Me.BtnWebBackWard.Location = New System.Drawing.Point(1020, 2)
        Me.BtnWebBackWard.Name = "BtnWebBackWard"
        Me.BtnWebBackWard.Size = New System.Drawing.Size(28, 21)
        Me.BtnWebBackWard.TabIndex = 164
        Me.BtnWebBackWard.Text = "<"
        Me.BtnWebBackWard.UseVisualStyleBackColor = True
        '
        'BtnWebForward
        '
        Me.BtnWebForward.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.BtnWebForward.Font = New System.Drawing.Font("Segoe UI", 8.25!)
        Me.BtnWebForward.Location = New System.Drawing.Point(1054, 2)
        Me.BtnWebForward.Name = "BtnWebForward"
        Me.BtnWebForward.Size = New System.Drawing.Size(28, 21)
        Me.BtnWebForward.TabIndex = 165
        Me.BtnWebForward.Text = ">"
        Me.BtnWebForward.UseVisualStyleBackColor = True
        '
        'BtnWebLinkNavigate
        '
        Me.BtnWebLinkNavigate.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.BtnWebLinkNavigate.BackColor = System.Drawing.Color.GreenYellow
        Me.BtnWebLinkNavigate.Font = New System.Drawing.Font("Segoe UI", 8.25!)
        Me.BtnWebLinkNavigate.Location = New System.Drawing.Point(984, 2)
        Me.BtnWebLinkNavigate.Name = "BtnWebLinkNavigate"
        Me.BtnWebLinkNavigate.Size = New System.Drawing.Size(30, 21)
        Me.BtnWebLinkNavigate.TabIndex = 166
        Me.BtnWebLinkNavigate.Text = "Go"
        Me.BtnWebLinkNavigate.UseVisualStyleBackColor = False
        '
        'Ctrl_WebLinks
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.BtnWebLinkNavigate)
        Me.Controls.Add(Me.BtnWebForward)
        Me.Controls.Add(Me.BtnWebBackWard)
        Me.Controls.Add(Me.Btn_CloseWebLinks)
        Me.Controls.Add(Me.Btn_EditWebLink)
        Me.Controls.Add(Me.TxtWebLinkAddress)
        Me.Controls.Add(Me.WebView2_WebLinks)
        Me.Controls.Add(Me.Dgv_WebLink)
        Me.Name = "Ctrl_WebLinks"
        Me.Size = New System.Drawing.Size(1138, 817)
        CType(Me.WebView2_WebLinks, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Dgv_WebLink, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents Btn_EditWebLink As Button
    Friend WithEvents TxtWebLinkAddress As TextBox
    Friend WithEvents WebView2_WebLinks As Microsoft.Web.WebView2.WinForms.WebView2
    Friend WithEvents Dgv_WebLink As DataGridView
    Friend WithEvents Col_WebName As DataGridViewTextBoxColumn
    Friend WithEvents Col_WebLink As DataGridViewTextBoxColumn
    Friend WithEvents Btn_CloseWebLinks As Button
    Friend WithEvents BtnWebBackWard As Button
    Friend WithEvents BtnWebForward As Button
    Friend WithEvents BtnWebLinkNavigate As Button
End Class
