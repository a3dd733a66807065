' Declares the controls of an alert panel user control: a split container, two tab pages, and
' checkboxes and text boxes for choosing which pattern and volume alerts appear in a list. It also
' holds two fields of per-control state.
Imports System.Threading
Imports Newtonsoft.Json

Imports Accounts_Info.OrderBusiness

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Public Class Ctrl_AlertPanel
    Inherits System.Windows.Forms.UserControl

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets any method with a Handles clause on these fields receive the control's
    ''' events, and replacing a field moves that binding to the new control.
    ''' </summary>
    Friend WithEvents Btn_Setting_VolAlert As Button
    Friend WithEvents Chk_OnlyShowPatternAlertInList As CheckBox
    Friend WithEvents Chk_NotShowPatternAlertInList As CheckBox
    Friend WithEvents Chk_NotShowVolAlertInList As CheckBox
    Friend WithEvents Chk_OnlyShowVolAlertInList As CheckBox
    Friend WithEvents Txt_NotShowPatternSymList As TextBox
    Friend WithEvents Txt_OnlyShowPatternSymList As TextBox
    Friend WithEvents Txt_NotShowVolAlertSymList As TextBox
    Friend WithEvents Txt_OnlyShowVolSymAlertList As TextBox
    Friend WithEvents Lbl_SymbolListNote As Label
    Friend WithEvents Label1 As Label
    Friend WithEvents Chk_D50D As CheckBox
    Friend WithEvents Chk_W50U As CheckBox
    Friend WithEvents Chk_W50D As CheckBox
    Friend WithEvents Chk_D50U As CheckBox
    Friend WithEvents TabPage_PatternAlert_1 As TabPage
    Friend WithEvents TabPage_VolAlert As TabPage
    Friend WithEvents Chk_W200D As CheckBox
    Friend WithEvents Chk_D200U As CheckBox
    Friend WithEvents Chk_W200U As CheckBox
    Friend WithEvents Chk_D200D As CheckBox
    Friend WithEvents Chk_D120U As CheckBox
    Friend WithEvents Chk_W120U As CheckBox
    Friend WithEvents Chk_D120D As CheckBox
    Friend WithEvents Chk_W120D As CheckBox
    Friend WithEvents SplitContainer_PanelAlertMain As SplitContainer

    ''' <summary>
    ''' A class-level Dim is Private, so this starts at 0 until assigned.
    ''' </summary>
    Dim SelectedRowNum As Integer
    ''' <summary>
    ''' Until assigned this holds the default Color, which equals Color.Empty.
    ''' </summary>
    Dim Triggered_Color_Old As Color

End Class
