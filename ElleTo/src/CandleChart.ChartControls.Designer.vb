Partial Class CandleChart
    Inherits System.Windows.Forms.UserControl

    Friend WithEvents HScrollChart As HScrollBar
    Friend WithEvents PicPrice As PictureBox
    Friend WithEvents PicVolume As PictureBox
    Friend WithEvents SplitChart As SplitContainer
    Friend WithEvents Btn_UpdatedEnable As Button
    Friend WithEvents MenuChart As ContextMenuStrip
    Friend WithEvents MenuDaily As ToolStripMenuItem
    Friend WithEvents MenuWeekly As ToolStripMenuItem
    Friend WithEvents ToolStripSeparator1 As ToolStripSeparator
    Friend WithEvents MenuSettings As ToolStripMenuItem
    Friend WithEvents MenuSTG As ToolStripMenuItem
    Friend WithEvents txtSymbol As TextBox
    Friend WithEvents PicChartInfo As PictureBox
    Friend WithEvents PicBarInfo As PictureBox
    Friend WithEvents lblPriceTag As Label
    Friend WithEvents lblTimeTag As Label
    Friend WithEvents Menu_60mins As ToolStripMenuItem
    Friend WithEvents Menu_30mins As ToolStripMenuItem
    Friend WithEvents Menu_15mins As ToolStripMenuItem
    Friend WithEvents Menu_5mins As ToolStripMenuItem
    Friend WithEvents Menu_3mins As ToolStripMenuItem
    Friend WithEvents Menu_1mins As ToolStripMenuItem
    Friend WithEvents ToolStripSeparator2 As ToolStripSeparator
    Friend WithEvents Lbl_NoteS As Label
    Friend WithEvents Lbl_NoteU As Label
    Friend WithEvents Lbl_Insider As Label
    Friend WithEvents Lbl_SectorS As Label
    Friend WithEvents Lbl_SectorU As Label
    Friend WithEvents ToolTip_CandleChart As ToolTip
    Friend WithEvents Menu_Alert As ToolStripMenuItem
    Friend WithEvents Grp_ChartSettings As GroupBox
    Friend WithEvents Btn_CloseChartSetting As Button
    Friend WithEvents ColorDialog_Chart As ColorDialog
    Friend WithEvents Lbl_BarBoarderColor As Label
    Friend WithEvents Label7 As Label
End Class
