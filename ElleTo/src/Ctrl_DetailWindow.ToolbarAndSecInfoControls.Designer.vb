Partial Class Ctrl_DetailWindow
    Inherits System.Windows.Forms.UserControl

    Friend WithEvents Btn_Layout As System.Windows.Forms.Button
    Friend WithEvents Btn_LoopShow As System.Windows.Forms.Button
    Friend WithEvents BtnShowAccount As System.Windows.Forms.Button
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents Cmb_Symbol As System.Windows.Forms.ToolStripComboBox
    Friend WithEvents ToolStrip_DetailChartNum As System.Windows.Forms.ToolStripDropDownButton
    Friend WithEvents ToolStripMenuItem2 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem3 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem4 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem5 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents btnEdit As System.Windows.Forms.Button
    Friend WithEvents Lbl_CompanyName As System.Windows.Forms.Label
    Friend WithEvents LblFrmDetailNum As System.Windows.Forms.Label
    Friend WithEvents BtnShowOrHideL2 As Button
    Friend WithEvents Panel1 As Panel
    Friend WithEvents SplitContainer_ChartAndL2 As SplitContainer
    Friend WithEvents SplitContainer_Chart As SplitContainer
    Friend WithEvents SplitContainer_Chart_1_2 As SplitContainer
    Friend WithEvents SplitContainer_Chart_3_4 As SplitContainer
    Friend WithEvents SplitContainer_ChartAndNews As SplitContainer
    Friend WithEvents TabNewsAndOthers As TabControl
    Friend WithEvents TabPage_SecMainInfo As TabPage
    Friend WithEvents SplitContainer_SecInfoAndL2 As SplitContainer
    Friend WithEvents Lbl_HoldingsInAccounts As Label
    Friend WithEvents Lbl_OrdersInAccounts As Label
    Friend WithEvents LblOtherSymbol As Label
    Friend WithEvents Lbl_OtherSymbol As Label
    Friend WithEvents Label1 As Label
    Friend WithEvents Lbl_OS As Label
    Friend WithEvents Btn_AutoTrade As Button
    Friend WithEvents Lbl_TotalLiabilities As Label
    Friend WithEvents Lbl_TotalAsset As Label
    Friend WithEvents Lbl_CashAsset As Label
    Friend WithEvents Lbl_Cash As Label
    Friend WithEvents Label8 As Label
    Friend WithEvents Lbl_TotalAssetValuePerShare As Label
    Friend WithEvents Lbl_CashAssetValuePerShare As Label
    Friend WithEvents Lbl_CashValuePerShare As Label
End Class
