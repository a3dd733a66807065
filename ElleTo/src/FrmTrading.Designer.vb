<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmTrading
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
        TabControl1 = New TabControl()
        TabPage1 = New TabPage()
        vsGridTrade = New DataGridView()
        TabPage2 = New TabPage()
        vsGridOrderHistory = New DataGridView()
        TabPage3 = New TabPage()
        vsGridTradeStatus = New DataGridView()
        TabPage4 = New TabPage()
        vsGridTradingHistory = New DataGridView()
        TabPage5 = New TabPage()
        Button1 = New Button()
        Label1 = New Label()
        MenuStrip1 = New MenuStrip()
        查看ToolStripMenuItem = New ToolStripMenuItem()
        添加ToolStripMenuItem = New ToolStripMenuItem()
        Button2 = New Button()
        TabControl1.SuspendLayout()
        TabPage1.SuspendLayout()
        CType(vsGridTrade, ComponentModel.ISupportInitialize).BeginInit()
        TabPage2.SuspendLayout()
        CType(vsGridOrderHistory, ComponentModel.ISupportInitialize).BeginInit()
        TabPage3.SuspendLayout()
        CType(vsGridTradeStatus, ComponentModel.ISupportInitialize).BeginInit()
        TabPage4.SuspendLayout()
        CType(vsGridTradingHistory, ComponentModel.ISupportInitialize).BeginInit()
        MenuStrip1.SuspendLayout()
        SuspendLayout()
        ' 
        ' TabControl1
        ' 
        TabControl1.Controls.Add(TabPage1)
        TabControl1.Controls.Add(TabPage2)
        TabControl1.Controls.Add(TabPage3)
        TabControl1.Controls.Add(TabPage4)
        TabControl1.Controls.Add(TabPage5)
        TabControl1.Dock = DockStyle.Fill
        TabControl1.Location = New Point(0, 24)
        TabControl1.Name = "TabControl1"
        TabControl1.SelectedIndex = 0
        TabControl1.Size = New Size(1222, 972)
        TabControl1.TabIndex = 0
        ' 
        ' TabPage1
        ' 
        TabPage1.Controls.Add(vsGridTrade)
        TabPage1.Location = New Point(4, 22)
        TabPage1.Name = "TabPage1"
        TabPage1.Padding = New Padding(3)
        TabPage1.Size = New Size(1214, 946)
        TabPage1.TabIndex = 0
        TabPage1.Text = "交易表"
        TabPage1.UseVisualStyleBackColor = True
        ' 
        ' vsGridTrade
        ' 
        vsGridTrade.ColumnHeadersHeightSizeMode = DataGridViewColumnHeadersHeightSizeMode.AutoSize
        vsGridTrade.Dock = DockStyle.Fill
        vsGridTrade.Location = New Point(3, 3)
        vsGridTrade.Name = "vsGridTrade"
        vsGridTrade.Size = New Size(1208, 940)
        vsGridTrade.TabIndex = 0
        ' 
        ' TabPage2
        ' 
        TabPage2.Controls.Add(vsGridOrderHistory)
        TabPage2.Location = New Point(4, 22)
        TabPage2.Name = "TabPage2"
        TabPage2.Padding = New Padding(3)
        TabPage2.Size = New Size(1214, 946)
        TabPage2.TabIndex = 1
        TabPage2.Text = "当日下单表"
        TabPage2.UseVisualStyleBackColor = True
        ' 
        ' vsGridOrderHistory
        ' 
        vsGridOrderHistory.ColumnHeadersHeightSizeMode = DataGridViewColumnHeadersHeightSizeMode.AutoSize
        vsGridOrderHistory.Dock = DockStyle.Fill
        vsGridOrderHistory.Location = New Point(3, 3)
        vsGridOrderHistory.Name = "vsGridOrderHistory"
        vsGridOrderHistory.Size = New Size(1208, 940)
        vsGridOrderHistory.TabIndex = 1
        ' 
        ' TabPage3
        ' 
        TabPage3.Controls.Add(vsGridTradeStatus)
        TabPage3.Location = New Point(4, 22)
        TabPage3.Name = "TabPage3"
        TabPage3.Size = New Size(1214, 946)
        TabPage3.TabIndex = 2
        TabPage3.Text = "当日成交表"
        TabPage3.UseVisualStyleBackColor = True
        ' 
        ' vsGridTradeStatus
        ' 
        vsGridTradeStatus.ColumnHeadersHeightSizeMode = DataGridViewColumnHeadersHeightSizeMode.AutoSize
        vsGridTradeStatus.Dock = DockStyle.Fill
        vsGridTradeStatus.Location = New Point(0, 0)
        vsGridTradeStatus.Name = "vsGridTradeStatus"
        vsGridTradeStatus.Size = New Size(1214, 946)
        vsGridTradeStatus.TabIndex = 1
        ' 
        ' TabPage4
        ' 
        TabPage4.Controls.Add(vsGridTradingHistory)
        TabPage4.Location = New Point(4, 22)
        TabPage4.Name = "TabPage4"
        TabPage4.Size = New Size(1214, 946)
        TabPage4.TabIndex = 3
        TabPage4.Text = "往日成交表"
        TabPage4.UseVisualStyleBackColor = True
        ' 
        ' vsGridTradingHistory
        ' 
        vsGridTradingHistory.ColumnHeadersHeightSizeMode = DataGridViewColumnHeadersHeightSizeMode.AutoSize
        vsGridTradingHistory.Dock = DockStyle.Fill
        vsGridTradingHistory.Location = New Point(0, 0)
        vsGridTradingHistory.Name = "vsGridTradingHistory"
        vsGridTradingHistory.Size = New Size(1214, 946)
        vsGridTradingHistory.TabIndex = 1
        ' 
        ' TabPage5
        ' 
        TabPage5.Location = New Point(4, 22)
        TabPage5.Name = "TabPage5"
        TabPage5.Size = New Size(1214, 946)
        TabPage5.TabIndex = 4
        TabPage5.Text = "交易策略"
        TabPage5.UseVisualStyleBackColor = True
        ' 
        ' Button1
        ' 
        Button1.Location = New Point(439, 0)
        Button1.Name = "Button1"
        Button1.Size = New Size(91, 24)
        Button1.TabIndex = 1
        Button1.Text = "交易图形"
        Button1.UseVisualStyleBackColor = True
        ' 
        ' Label1
        ' 
        Label1.AutoSize = True
        Label1.Location = New Point(1070, 6)
        Label1.Name = "Label1"
        Label1.Size = New Size(67, 13)
        Label1.TabIndex = 2
        Label1.Text = "未结利润："
        ' 
        ' MenuStrip1
        ' 
        MenuStrip1.Items.AddRange(New ToolStripItem() {查看ToolStripMenuItem, 添加ToolStripMenuItem})
        MenuStrip1.Location = New Point(0, 0)
        MenuStrip1.Name = "MenuStrip1"
        MenuStrip1.Size = New Size(1222, 24)
        MenuStrip1.TabIndex = 3
        MenuStrip1.Text = "MenuStrip1"
        ' 
        ' 查看ToolStripMenuItem
        ' 
        查看ToolStripMenuItem.Name = "查看ToolStripMenuItem"
        查看ToolStripMenuItem.Size = New Size(45, 20)
        查看ToolStripMenuItem.Text = "查看"
        ' 
        ' 添加ToolStripMenuItem
        ' 
        添加ToolStripMenuItem.Name = "添加ToolStripMenuItem"
        添加ToolStripMenuItem.Size = New Size(45, 20)
        添加ToolStripMenuItem.Text = "添加"
        ' 
        ' Button2
        ' 
        Button2.Location = New Point(741, 0)
        Button2.Name = "Button2"
        Button2.Size = New Size(91, 24)
        Button2.TabIndex = 4
        Button2.Text = "复位交易参数"
        Button2.UseVisualStyleBackColor = True
        ' 
        ' FrmTrading
        ' 
        AutoScaleDimensions = New SizeF(6F, 13F)
        AutoScaleMode = AutoScaleMode.Font
        ClientSize = New Size(1222, 996)
        Controls.Add(Button2)
        Controls.Add(Label1)
        Controls.Add(Button1)
        Controls.Add(TabControl1)
        Controls.Add(MenuStrip1)
        MainMenuStrip = MenuStrip1
        Name = "FrmTrading"
        Text = "TradingTable"
        TabControl1.ResumeLayout(False)
        TabPage1.ResumeLayout(False)
        CType(vsGridTrade, ComponentModel.ISupportInitialize).EndInit()
        TabPage2.ResumeLayout(False)
        CType(vsGridOrderHistory, ComponentModel.ISupportInitialize).EndInit()
        TabPage3.ResumeLayout(False)
        CType(vsGridTradeStatus, ComponentModel.ISupportInitialize).EndInit()
        TabPage4.ResumeLayout(False)
        CType(vsGridTradingHistory, ComponentModel.ISupportInitialize).EndInit()
        MenuStrip1.ResumeLayout(False)
        MenuStrip1.PerformLayout()
        ResumeLayout(False)
        PerformLayout()
    End Sub
    Friend WithEvents TabControl1 As TabControl
    Friend WithEvents TabPage1 As TabPage
    Friend WithEvents TabPage2 As TabPage
    Friend WithEvents Button1 As Button
    Friend WithEvents Label1 As Label
    Friend WithEvents MenuStrip1 As MenuStrip
    Friend WithEvents vsGridTrade As DataGridView
    Friend WithEvents vsGridOrderHistory As DataGridView
    Friend WithEvents TabPage3 As TabPage
    Friend WithEvents vsGridTradeStatus As DataGridView
    Friend WithEvents TabPage4 As TabPage
    Friend WithEvents vsGridTradingHistory As DataGridView
    Friend WithEvents TabPage5 As TabPage
    Friend WithEvents 查看ToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents 添加ToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents Button2 As Button
End Class
