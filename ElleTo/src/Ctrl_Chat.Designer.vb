<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class Ctrl_Chat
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
        Me.Btn_ChatSend = New System.Windows.Forms.Button()
        Me.Txt_ChatSend = New System.Windows.Forms.TextBox()
        Me.ListBoxChat = New System.Windows.Forms.ListBox()
        Me.Btn_ChangeParentWindow = New System.Windows.Forms.Button()
        Me.ListView1 = New System.Windows.Forms.ListView()
        Me.Btn_ClearMsgHistory = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'Btn_ChatSend
        '
        Me.Btn_ChatSend.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Btn_ChatSend.Location = New System.Drawing.Point(1015, 789)
        Me.Btn_ChatSend.Name = "Btn_ChatSend"
        Me.Btn_ChatSend.Size = New System.Drawing.Size(74, 23)
        Me.Btn_ChatSend.TabIndex = 12
        Me.Btn_ChatSend.Text = "Send"
        Me.Btn_ChatSend.UseVisualStyleBackColor = True
        '
        'Txt_ChatSend
        '
        Me.Txt_ChatSend.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Txt_ChatSend.Location = New System.Drawing.Point(255, 790)
        Me.Txt_ChatSend.Name = "Txt_ChatSend"
        Me.Txt_ChatSend.Size = New System.Drawing.Size(754, 23)
        Me.Txt_ChatSend.TabIndex = 11
        '
        'ListBoxChat
        '
        Me.ListBoxChat.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ListBoxChat.BackColor = System.Drawing.Color.DarkGray
        Me.ListBoxChat.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me.ListBoxChat.ForeColor = System.Drawing.Color.Black
        Me.ListBoxChat.FormattingEnabled = True
        Me.ListBoxChat.Location = New System.Drawing.Point(255, 26)
        Me.ListBoxChat.Name = "ListBoxChat"
        Me.ListBoxChat.Size = New System.Drawing.Size(824, 758)
        Me.ListBoxChat.TabIndex = 10
        '
        'Btn_ChangeParentWindow
        '
        Me.Btn_ChangeParentWindow.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Btn_ChangeParentWindow.Location = New System.Drawing.Point(1065, 3)
        Me.Btn_ChangeParentWindow.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.Btn_ChangeParentWindow.Name = "Btn_ChangeParentWindow"
        Me.Btn_ChangeParentWindow.Size = New System.Drawing.Size(23, 23)
        Me.Btn_ChangeParentWindow.TabIndex = 128
        Me.Btn_ChangeParentWindow.Tag = "S"
        Me.Btn_ChangeParentWindow.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Btn_ChangeParentWindow.UseVisualStyleBackColor = True
        '
        'ListView1
        '
        Me.ListView1.Location = New System.Drawing.Point(74, 0)
        Me.ListView1.Name = "ListView1"
        Me.ListView1.Size = New System.Drawing.Size(175, 816)
        Me.ListView1.TabIndex = 129
        Me.ListView1.UseCompatibleStateImageBehavior = False
        '
        'Btn_ClearMsgHistory
        '
        Me.Btn_ClearMsgHistory.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Btn_ClearMsgHistory.Location = New System.Drawing.Point(255, 3)
        Me.Btn_ClearMsgHistory.Name = "Btn_ClearMsgHistory"
        Me.Btn_ClearMsgHistory.Size = New System.Drawing.Size(74, 23)
        Me.Btn_ClearMsgHistory.TabIndex = 130
        Me.Btn_ClearMsgHistory.Text = "ClearHistory"
        Me.Btn_ClearMsgHistory.UseVisualStyleBackColor = True
        '
        'Ctrl_Chat
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Controls.Add(Me.Btn_ClearMsgHistory)
        Me.Controls.Add(Me.ListView1)
        Me.Controls.Add(Me.Btn_ChangeParentWindow)
        Me.Controls.Add(Me.Btn_ChatSend)
        Me.Controls.Add(Me.Txt_ChatSend)
        Me.Controls.Add(Me.ListBoxChat)
        Me.Name = "Ctrl_Chat"
        Me.Size = New System.Drawing.Size(1092, 816)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents Btn_ChatSend As Button
    Friend WithEvents Txt_ChatSend As TextBox
    Friend WithEvents ListBoxChat As ListBox
    Friend WithEvents Btn_ChangeParentWindow As Button
    Friend WithEvents ListView1 As ListView
    Friend WithEvents Btn_ClearMsgHistory As Button
End Class
