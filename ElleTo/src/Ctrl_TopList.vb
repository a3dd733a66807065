' Declares the designer-managed half of a user control that lays out market top lists: tab pages
' split into panes for gainer, active and loser grids on _CA and _US sides, plus after-hours,
' insider, pre-market and hot-sector views, and setting tabs with threshold text boxes. Controls
' declared Friend WithEvents can have their events handled through Handles clauses in the other
' partial part. The nine Ctrl_Grid_General grids are plain Public fields that code outside the
' control can reach. A timer field supplies periodic ticks, and two user32 imports expose native
' window calls.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Ctrl_TopList
    Inherits System.Windows.Forms.UserControl

    'Component Designer 需要
    Private components As System.ComponentModel.IContainer


    Friend WithEvents Label26 As Label
    Friend WithEvents Txt_TopGainMinDVol_CA As TextBox
    Friend WithEvents Label27 As Label
    Friend WithEvents Txt_TopGainMinVol_CA As TextBox
    Friend WithEvents Label28 As Label
    Friend WithEvents TabPage_TopListSetting_CA As TabPage
    Friend WithEvents SplitContainer4 As SplitContainer
    Friend WithEvents SplitContainer3 As SplitContainer
    Friend WithEvents SplitContainer5 As SplitContainer
    ''' <summary>
    ''' A Windows Forms Timer raises Tick on the UI thread, so its handler can update these grids
    ''' and boxes without marshalling calls.
    ''' </summary>
    Friend WithEvents TimerTopListScan As Timer
    Friend WithEvents TabControl_TopList As TabControl
    Friend WithEvents TabPage_TopList As TabPage
    Friend WithEvents TabPage_TopListAH As TabPage
    Friend WithEvents SplitContainer_AH_1 As SplitContainer
    Friend WithEvents SplitContainer_AH_2 As SplitContainer
    Friend WithEvents TabPage_TopInsider As TabPage
    Friend WithEvents SplitContainer_Insider_Main As SplitContainer
    Friend WithEvents SplitContainer_InsiderCA_BuySell As SplitContainer
    Friend WithEvents SplitContainer_InsiderUS_BuySell As SplitContainer
    Friend WithEvents TabPage_TopPreMktActive As TabPage
    Friend WithEvents TabPage_HotSector_Day As TabPage
    Friend WithEvents SplitContainer_HotSector_CA_US As SplitContainer
    Friend WithEvents SplitContainer_HotSector_US_USAM As SplitContainer
    ''' <summary>
    ''' These grids are declared without WithEvents, so no Handles clause can bind to them; any
    ''' event wiring for them must use AddHandler.
    ''' </summary>
    Public Ctrl_CAGainer As Ctrl_Grid_General
    Public Ctrl_CAActive As Ctrl_Grid_General
    Public Ctrl_CALooser As Ctrl_Grid_General
    Public Ctrl_USGainer As Ctrl_Grid_General
    Public Ctrl_USActive As Ctrl_Grid_General
    Public Ctrl_USLooser As Ctrl_Grid_General
    Public Ctrl_USGainerAH As Ctrl_Grid_General
    Public Ctrl_USActiveAH As Ctrl_Grid_General
    Public Ctrl_USLooserAH As Ctrl_Grid_General
    Friend WithEvents Panel_Lbl_HotCA As Panel
    Friend WithEvents Panel_Lbl_HotUS As Panel
    Friend WithEvents Panel_Hot_USAH As Panel
    Friend WithEvents TabPage_HotSectorList As TabPage
    Friend WithEvents SplitContainer6 As SplitContainer
    Friend WithEvents SplitContainer7 As SplitContainer
    Friend WithEvents Lbl_TopListSettingNote_US As Label
    Friend WithEvents Lbl_TopListSettingNote_CA As Label
    Friend WithEvents ImageList_TopListSetting As ImageList
    Friend WithEvents Label1 As Label
    ''' <summary>
    ''' A TextBox accepts any text, including empty or non-numeric input, so the Min/Max ChgPct,
    ''' Vol, DVol and TradesNum bounds mean only what the code that parses them makes of them.
    ''' </summary>
    Friend WithEvents Txt_TopGainMinChgPct_CA As TextBox
    Friend WithEvents Label14 As Label
    Friend WithEvents Label11 As Label
    Friend WithEvents Label8 As Label
    Friend WithEvents Txt_TopGainMaxChgPct_CA As TextBox
    Friend WithEvents Txt_TopLossMinChgPct_CA As TextBox
    Friend WithEvents Label3 As Label
    Friend WithEvents Label4 As Label
    Friend WithEvents Txt_TopLossMaxChgPct_CA As TextBox
    Friend WithEvents Txt_ToplossMinChgPct_US As TextBox
    Friend WithEvents Label7 As Label
    Friend WithEvents Label9 As Label
    Friend WithEvents Txt_TopLossMaxChgPct_US As TextBox
    Friend WithEvents Label12 As Label
    Friend WithEvents Txt_TopGainMinChgPct_US As TextBox
    Friend WithEvents Label13 As Label
    Friend WithEvents Label43 As Label
    Friend WithEvents Label44 As Label
    Friend WithEvents Txt_TopGainMaxChgPct_US As TextBox
    Friend WithEvents Txt_TopActiveMinChgPct_US As TextBox
    Friend WithEvents Label46 As Label
    Friend WithEvents Label47 As Label
    Friend WithEvents Txt_TopActiveMaxChgPct_US As TextBox
    Friend WithEvents Txt_TopActiveMinChgPct_CA As TextBox
    Friend WithEvents Label50 As Label
    Friend WithEvents Label51 As Label
    Friend WithEvents Txt_TopActiveMaxChgPct_CA As TextBox
    Friend WithEvents Txt_TopLossMinTradesNum_CA As TextBox
    Friend WithEvents Txt_TopActiveMinTradesNum_CA As TextBox
    Friend WithEvents Label55 As Label
    Friend WithEvents Txt_TopGainMinTradesNum_CA As TextBox
    Friend WithEvents Label56 As Label
    Friend WithEvents Txt_TopLossMinTradesNum_US As TextBox
    Friend WithEvents Txt_TopActiveMinTradesNum_US As TextBox
    Friend WithEvents Label2 As Label
    Friend WithEvents Txt_TopGainMinTradesNum_US As TextBox
    Friend WithEvents Label5 As Label
	Friend WithEvents TabPage_HotSectorSettings As TabPage
	Friend WithEvents Lbl_MinSectorNameWidth As Label
    Friend WithEvents Txt_HotSectorNameMinWidth As TextBox
	''' <summary>
	''' When both buttons sit in the same container, checking one clears the other, so at most one
	''' of the two choices is selected.
	''' </summary>
	Friend WithEvents RBtn_HotSectorNum As RadioButton
	Friend WithEvents RBtn_GainPct As RadioButton
	Friend WithEvents Btn_ApplyHotSectorSettings As Button

    ''' <summary>
    ''' Native call that releases mouse capture from whichever window in the current thread holds
    ''' it, returning True on success.
    ''' </summary>
    Public Declare Auto Function ReleaseCapture Lib "user32.dll" () As Boolean
    ''' <summary>
    ''' Sends a window message synchronously and returns only after the target window procedure has
    ''' handled it; Auto lets the runtime bind the Unicode or ANSI entry point for the platform.
    ''' </summary>
    Public Declare Auto Function SendMessage Lib "user32.dll" (ByVal hWnd As IntPtr, ByVal wMsg As Integer, ByVal wParam As Integer, ByVal lParam As Integer) As IntPtr
End Class
