Partial Class Ctrl_DetailWindow
    Inherits System.Windows.Forms.UserControl

    Friend WithEvents lbl_SedarDate As Label
    Friend WithEvents lblTotalAsset1 As Label
    Friend WithEvents lblLiability1 As Label
    Friend WithEvents lblCashAsset1 As Label
    Friend WithEvents lblCash1 As Label
    Friend WithEvents Lbl_L1_Vol As Label
    Friend WithEvents Lbl_AskPrice As Label
    Friend WithEvents Lbl_AskSize As Label
    Friend WithEvents Lbl_BidPrice As Label
    Friend WithEvents Cmb_Account As ComboBox
    Friend WithEvents Lbl_BidSize As Label
    Friend WithEvents Txt_OrderQty As TextBox
    Friend WithEvents Btn_Sell As Button
    Friend WithEvents Cmb_OrderType As ComboBox
    Friend WithEvents Btn_Buy As Button
    Friend WithEvents Txt_StopPrice As TextBox
    Friend WithEvents Cmb_OrderDuration As ComboBox
    Friend WithEvents Chk_BlockCrossTrade As CheckBox
    Friend WithEvents BtnCancelAllSell As Button
    Friend WithEvents Txt_OrderPrice As TextBox
    Friend WithEvents Btn_RefreshAccount As Button
    Friend WithEvents Btn_CancelAllBuy As Button
    Friend WithEvents RtxDescription As RichTextBox
    Friend WithEvents SplitContainer_Level2_TradesAccount As SplitContainer
    Friend WithEvents SplitContainer_Trades_Account As SplitContainer
    Friend WithEvents SplitContainer_Account As SplitContainer
    Friend WithEvents LblHolding As Label
    Friend WithEvents DgvHolding As DataGridView
    Friend WithEvents ColAccountName As DataGridViewTextBoxColumn
    Friend WithEvents ColSymbol As DataGridViewTextBoxColumn
    Friend WithEvents ColDescription As DataGridViewTextBoxColumn
    Friend WithEvents ColNews As DataGridViewTextBoxColumn
    Friend WithEvents ColNewsAge As DataGridViewTextBoxColumn
    Friend WithEvents ColExChange As DataGridViewTextBoxColumn
    Friend WithEvents ColSubExChangeH As DataGridViewTextBoxColumn
    Friend WithEvents ColStatus As DataGridViewTextBoxColumn
    Friend WithEvents ColQty As DataGridViewTextBoxColumn
    Friend WithEvents ColSettled As DataGridViewTextBoxColumn
    Friend WithEvents ColPrice As DataGridViewTextBoxColumn
    Friend WithEvents ColAvgCost As DataGridViewTextBoxColumn
    Friend WithEvents ColMKTValue As DataGridViewTextBoxColumn
    Friend WithEvents ColBookValue As DataGridViewTextBoxColumn
End Class
