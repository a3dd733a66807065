<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Ctrl_ChartStudy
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
        Me.SplitContainer_ChartStudy = New System.Windows.Forms.SplitContainer()
        Me.Txt_EndDate = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Txt_StartDate = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Btn_BackTest = New System.Windows.Forms.Button()
        Me.BtnChangeParentWindow_ChartMulti = New System.Windows.Forms.Button()
        CType(Me.SplitContainer_ChartStudy, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer_ChartStudy.Panel2.SuspendLayout()
        Me.SplitContainer_ChartStudy.SuspendLayout()
        Me.SuspendLayout()
        '
        'SplitContainer_ChartStudy
        '
        Me.SplitContainer_ChartStudy.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer_ChartStudy.FixedPanel = System.Windows.Forms.FixedPanel.Panel2
        Me.SplitContainer_ChartStudy.Location = New System.Drawing.Point(0, 0)
        Me.SplitContainer_ChartStudy.Name = "SplitContainer_ChartStudy"
        Me.SplitContainer_ChartStudy.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'SplitContainer_ChartStudy.Panel2
        '
        Me.SplitContainer_ChartStudy.Panel2.Controls.Add(Me.BtnChangeParentWindow_ChartMulti)
        Me.SplitContainer_ChartStudy.Panel2.Controls.Add(Me.Txt_EndDate)
        Me.SplitContainer_ChartStudy.Panel2.Controls.Add(Me.Label2)
        Me.SplitContainer_ChartStudy.Panel2.Controls.Add(Me.Txt_StartDate)
        Me.SplitContainer_ChartStudy.Panel2.Controls.Add(Me.Label1)
        Me.SplitContainer_ChartStudy.Panel2.Controls.Add(Me.Btn_BackTest)
        Me.SplitContainer_ChartStudy.Size = New System.Drawing.Size(1026, 1101)
        Me.SplitContainer_ChartStudy.SplitterDistance = 837
        Me.SplitContainer_ChartStudy.TabIndex = 0
        '
        'Txt_EndDate
        '
        Me.Txt_EndDate.Location = New System.Drawing.Point(71, 89)
        Me.Txt_EndDate.Name = "Txt_EndDate"
        Me.Txt_EndDate.Size = New System.Drawing.Size(96, 23)
        Me.Txt_EndDate.TabIndex = 4
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(40, 71)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(54, 15)
        Me.Label2.TabIndex = 3
        Me.Label2.Text = "EndDate:"
        '
        'Txt_StartDate
        '
        Me.Txt_StartDate.Location = New System.Drawing.Point(71, 45)
        Me.Txt_StartDate.Name = "Txt_StartDate"
        Me.Txt_StartDate.Size = New System.Drawing.Size(96, 23)
        Me.Txt_StartDate.TabIndex = 2
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(40, 27)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(58, 15)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "StartDate:"
        '
        'Btn_BackTest
        '
        Me.Btn_BackTest.Location = New System.Drawing.Point(71, 141)
        Me.Btn_BackTest.Name = "Btn_BackTest"
        Me.Btn_BackTest.Size = New System.Drawing.Size(96, 28)
        Me.Btn_BackTest.TabIndex = 0
        Me.Btn_BackTest.Text = "BackTest"
        Me.Btn_BackTest.UseVisualStyleBackColor = True
        '
        'BtnChangeParentWindow_ChartMulti
        '
        Me.BtnChangeParentWindow_ChartMulti.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.BtnChangeParentWindow_ChartMulti.Location = New System.Drawing.Point(996, 3)
        Me.BtnChangeParentWindow_ChartMulti.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.BtnChangeParentWindow_ChartMulti.Name = "BtnChangeParentWindow_ChartMulti"
        Me.BtnChangeParentWindow_ChartMulti.Size = New System.Drawing.Size(26, 23)
        Me.BtnChangeParentWindow_ChartMulti.TabIndex = 22
        Me.BtnChangeParentWindow_ChartMulti.Tag = "S"
        Me.BtnChangeParentWindow_ChartMulti.UseVisualStyleBackColor = True
        '
        'Ctrl_ChartStudy
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.SplitContainer_ChartStudy)
        Me.Name = "Ctrl_ChartStudy"
        Me.Size = New System.Drawing.Size(1026, 1101)
        Me.SplitContainer_ChartStudy.Panel2.ResumeLayout(False)
        Me.SplitContainer_ChartStudy.Panel2.PerformLayout()
        CType(Me.SplitContainer_ChartStudy, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer_ChartStudy.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents SplitContainer_ChartStudy As System.Windows.Forms.SplitContainer
    Friend WithEvents Txt_EndDate As TextBox
    Friend WithEvents Label2 As Label
    Friend WithEvents Txt_StartDate As TextBox
    Friend WithEvents Label1 As Label
    Friend WithEvents Btn_BackTest As Button
    Friend WithEvents BtnChangeParentWindow_ChartMulti As Button
End Class
