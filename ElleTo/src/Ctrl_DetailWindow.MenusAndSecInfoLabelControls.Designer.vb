Partial Class Ctrl_DetailWindow
    Inherits System.Windows.Forms.UserControl

    Friend WithEvents Lbl_WeeklyDnBarNum As Label
    Friend WithEvents BtnTestTInfo As Button
    Friend WithEvents CxtMenuProperties As ContextMenuStrip
    Friend WithEvents EditToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents AddNewToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents DeleteToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents CxtMenuHoldings As ContextMenuStrip
    Friend WithEvents ToolStripMenuBuy As ToolStripMenuItem
    Friend WithEvents ToolStripMenuSell As ToolStripMenuItem
    Friend WithEvents TimerTInfoTest As Timer
    Friend WithEvents CxtMenuOrderStatus As ContextMenuStrip
    Friend WithEvents ToolStripMenuModify As ToolStripMenuItem
    Friend WithEvents ToolStripMenuCancel As ToolStripMenuItem
    Friend WithEvents Btn_SeperateMerge As Button
    Friend WithEvents Timer_DelayToHideDescription As Timer
    Friend WithEvents Panel_Order As Panel
    Friend WithEvents Panel_SecInfo As Panel


    Friend WithEvents SplitContainer_SecInfo_Order As SplitContainer
    Friend WithEvents Cmb_OrderQtyUnit As ComboBox
    Friend WithEvents Lbl_Sector_0 As LinkLabel
    Friend WithEvents Lbl_Sector_1 As LinkLabel
    Friend WithEvents Lbl_Sector_2 As LinkLabel
    Friend WithEvents Lbl_Related As LinkLabel

    Friend WithEvents Lbl_Sector_4 As LinkLabel
    Friend WithEvents Lbl_SubExChange_Country As LinkLabel
    Friend WithEvents Lbl_Sector_5 As LinkLabel
    Friend WithEvents Lbl_FS As Label
    Friend WithEvents Lbl_FS_Name As Label
    Friend WithEvents Chk_OnlyShowSameCurrencyAccount As CheckBox


    Friend WithEvents Lbl_Bracket As Label
    Friend WithEvents Lbl_Stop As Label
    Friend WithEvents Txt_BracketPrice As TextBox
    Friend WithEvents Lbl_TralingStop As Label
    Friend WithEvents Txt_TrailingStop As TextBox


    Friend WithEvents Lbl_CompanyAddress As Label
    Friend WithEvents Label2 As Label
    Friend WithEvents Lbl_PhoneNumber As Label
    Friend WithEvents Lbl_ERDate As Label
    Friend WithEvents Label7 As Label
    Friend WithEvents Lbl_InsiderOwn As Label
    Friend WithEvents Lbl_ER_Date As Label
    Friend WithEvents Lbl_InstituteOwn As Label

    Friend WithEvents LblLink_Related As Windows.Forms.LinkLabel
    Friend WithEvents LblLink_Management As Windows.Forms.LinkLabel

End Class
