<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmTradingChart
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
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabChartTrading = New System.Windows.Forms.TabPage()
        Me.TabChartRef1 = New System.Windows.Forms.TabPage()
        Me.TabChartRef2 = New System.Windows.Forms.TabPage()
        Me.TabControl1.SuspendLayout()
        Me.SuspendLayout()
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabChartTrading)
        Me.TabControl1.Controls.Add(Me.TabChartRef1)
        Me.TabControl1.Controls.Add(Me.TabChartRef2)
        Me.TabControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TabControl1.Location = New System.Drawing.Point(0, 0)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(942, 763)
        Me.TabControl1.TabIndex = 0
        '
        'TabChartTrading
        '
        Me.TabChartTrading.Location = New System.Drawing.Point(4, 22)
        Me.TabChartTrading.Name = "TabChartTrading"
        Me.TabChartTrading.Padding = New System.Windows.Forms.Padding(3)
        Me.TabChartTrading.Size = New System.Drawing.Size(934, 737)
        Me.TabChartTrading.TabIndex = 0
        Me.TabChartTrading.Text = "ChartTrading"
        Me.TabChartTrading.UseVisualStyleBackColor = True
        '
        'TabChartRef1
        '
        Me.TabChartRef1.Location = New System.Drawing.Point(4, 22)
        Me.TabChartRef1.Name = "TabChartRef1"
        Me.TabChartRef1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabChartRef1.Size = New System.Drawing.Size(934, 737)
        Me.TabChartRef1.TabIndex = 1
        Me.TabChartRef1.Text = "ChartRef1"
        Me.TabChartRef1.UseVisualStyleBackColor = True
        '
        'TabChartRef2
        '
        Me.TabChartRef2.Location = New System.Drawing.Point(4, 22)
        Me.TabChartRef2.Name = "TabChartRef2"
        Me.TabChartRef2.Size = New System.Drawing.Size(934, 737)
        Me.TabChartRef2.TabIndex = 2
        Me.TabChartRef2.Text = "ChartRef2"
        Me.TabChartRef2.UseVisualStyleBackColor = True
        '
        'FrmTradingChart
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(942, 763)
        Me.Controls.Add(Me.TabControl1)
        Me.Name = "FrmTradingChart"
        Me.Text = "TradingChart"
        Me.TabControl1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents TabControl1 As TabControl
    Friend WithEvents TabChartTrading As TabPage
    Friend WithEvents TabChartRef1 As TabPage
    Friend WithEvents TabChartRef2 As TabPage
End Class
