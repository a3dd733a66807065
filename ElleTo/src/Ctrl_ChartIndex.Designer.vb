<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Ctrl_ChartIndex
    Inherits System.Windows.Forms.UserControl

    'UserControl 重寫 Dispose，以清除元件清單。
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

    '為 Windows Form 設計工具的必要項
    Private components As System.ComponentModel.IContainer

    '注意: 以下為 Windows Form 設計工具所需的程序
    '可以使用 Windows Form 設計工具進行修改。
    '請不要使用程式碼編輯器進行修改。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        BtnChangeParentWindow_ChartIndex = New Button()
        Btn_LayOut = New Button()
        CmbBarSize = New ComboBox()
        SuspendLayout()
        ' 
        ' BtnChangeParentWindow_ChartIndex
        ' 
        BtnChangeParentWindow_ChartIndex.Anchor = AnchorStyles.Top Or AnchorStyles.Right
        BtnChangeParentWindow_ChartIndex.BackgroundImageLayout = ImageLayout.Zoom
        BtnChangeParentWindow_ChartIndex.Location = New Point(988, -2)
        BtnChangeParentWindow_ChartIndex.Margin = New Padding(4, 3, 4, 3)
        BtnChangeParentWindow_ChartIndex.Name = "BtnChangeParentWindow_ChartIndex"
        BtnChangeParentWindow_ChartIndex.Size = New Size(23, 20)
        BtnChangeParentWindow_ChartIndex.TabIndex = 22
        BtnChangeParentWindow_ChartIndex.Tag = "S"
        BtnChangeParentWindow_ChartIndex.UseVisualStyleBackColor = True
        ' 
        ' Btn_LayOut
        ' 
        Btn_LayOut.Anchor = AnchorStyles.Top Or AnchorStyles.Right
        Btn_LayOut.BackgroundImageLayout = ImageLayout.Zoom
        Btn_LayOut.Font = New Font("Segoe UI", 8.25F)
        Btn_LayOut.Location = New Point(966, -2)
        Btn_LayOut.Margin = New Padding(4, 3, 4, 3)
        Btn_LayOut.Name = "Btn_LayOut"
        Btn_LayOut.Size = New Size(23, 20)
        Btn_LayOut.TabIndex = 23
        Btn_LayOut.Tag = "S"
        Btn_LayOut.Text = "|"
        Btn_LayOut.UseVisualStyleBackColor = True
        ' 
        ' CmbBarSize
        ' 
        CmbBarSize.DropDownStyle = ComboBoxStyle.DropDownList
        CmbBarSize.Font = New Font("Segoe UI", 8.25F)
        CmbBarSize.FormattingEnabled = True
        CmbBarSize.Location = New Point(4, -1)
        CmbBarSize.Margin = New Padding(4, 3, 4, 3)
        CmbBarSize.Name = "CmbBarSize"
        CmbBarSize.Size = New Size(60, 21)
        CmbBarSize.TabIndex = 24
        ' 
        ' Ctrl_ChartIndex
        ' 
        AutoScaleDimensions = New SizeF(7F, 15F)
        AutoScaleMode = AutoScaleMode.Font
        Controls.Add(CmbBarSize)
        Controls.Add(Btn_LayOut)
        Controls.Add(BtnChangeParentWindow_ChartIndex)
        Margin = New Padding(4, 3, 4, 3)
        Name = "Ctrl_ChartIndex"
        Size = New Size(1011, 1430)
        ResumeLayout(False)
    End Sub

    Friend WithEvents BtnChangeParentWindow_ChartIndex As Button
    Friend WithEvents Btn_LayOut As Button
    Friend WithEvents CmbBarSize As ComboBox
End Class
