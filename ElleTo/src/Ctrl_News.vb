' Declares the fields of a Windows Forms news user control: tab pages, buttons, check boxes, split
' containers, panels, six news grids of one type, some row-index, click and search state, and two
' user32 entry points. Every control field is declared WithEvents, so handlers in the partial
' class can attach to it with Handles clauses.
Imports System.Drawing.Drawing2D
Imports System.Threading
Imports AtomAIAgent.CSharpAPI_Lib.Utility.News
Imports ElleTo.CSharpAPI_Lib
Imports ElleTo.CSharpAPI_Lib.API_MySql
Imports ElleTo.CSharpAPI_Lib.API_MySql.AutoSearchNewSvc
Imports ElleTo.CSharpAPI_Lib.API_MySql.EvenLog_MySqlSvc
Imports ElleTo.CSharpAPI_Lib.API_MySql.GetDataTable_MySql
Imports ElleTo.CSharpAPI_Lib.API_MySql.News
Imports ElleTo.CSharpAPI_Lib.Market
Imports ElleTo.CSharpAPI_Lib.Utility
Imports Microsoft.Web.WebView2.Core
Imports WealthADO
<Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Public Class Ctrl_News
    Inherits System.Windows.Forms.UserControl

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' This is a Point structure, so it holds (0,0) until something assigns it and is never
    ''' Nothing.
    ''' </summary>
    Dim MouseOldLocation As Point

    Friend WithEvents TabPage7 As TabPage
    Friend WithEvents TabPage8 As TabPage
    Friend WithEvents TabPage9 As TabPage
    Friend WithEvents TabPage10 As TabPage
    Friend WithEvents BtnNextPick As Button
    Friend WithEvents BtnPrePick As Button
    Friend WithEvents Btn_SaveNews As Button
    Friend WithEvents Btn_SeparateMergeNews As Button
    Friend WithEvents BtnNewsSetting As Button
    ''' <summary>
    ''' Dim at class level makes these three fields private to the class, and as Integers they start
    ''' at zero.
    ''' </summary>
    Dim grdCARowIndex As Integer
    Dim grdUSRowIndex As Integer
    Dim grdClickType As Integer

    ''' <summary>
    ''' These are public fields that any code holding the control can read and write; the string
    ''' starts as Nothing and the flag as False.
    ''' </summary>
    Public NewsSearchStr As String
    Public ClickFromNewsSearch As Boolean
    Friend WithEvents SplitContainer_Sedar_CA_US As SplitContainer
    Friend WithEvents Chk_ShowSedarNews As CheckBox
    Friend WithEvents Chk_ShowSecDetail As CheckBox
    Friend WithEvents Chk_ShowNewsGetTime As CheckBox
    Friend WithEvents Chk_OnlyShowNewsWithKeyWords_US As CheckBox
    Friend WithEvents Chk_OnlyShowNewsWithKeyWords_CA As CheckBox
    Friend WithEvents Chk_AlwaysShowNewsWithHorO As CheckBox
    Friend WithEvents SplitContainer_ImPortant_ChangeNewSymbol As SplitContainer
    Friend WithEvents Btn_GeneralNews As Button
    Friend WithEvents Btn_Sedar As Button
    Friend WithEvents Btn_Search As Button
    Friend WithEvents Btn_NewsProcess As Button
    Friend WithEvents Panel_GeneralNews As Panel
    Friend WithEvents Panel_Sedar As Panel
    Friend WithEvents Panel_NewsSearch As Panel
    Friend WithEvents Panel_NewsProcess As Panel
    ''' <summary>
    ''' All six grids share one type, so the same code can drive any of them.
    ''' </summary>
    Friend WithEvents PanelNewsCA As Ctrl_Grid_News
    Friend WithEvents PanelNewsUS As Ctrl_Grid_News
    Friend WithEvents PanelNewsImportant As Ctrl_Grid_News
    Friend WithEvents PanelNewsSedarCA As Ctrl_Grid_News
    Friend WithEvents PanelNewsSedarUS As Ctrl_Grid_News
    Friend WithEvents PanelNewsSearch As Ctrl_Grid_News

    ''' <summary>
    ''' Declare Auto lets the runtime pick the ANSI or Unicode entry point, and SendMessage does not
    ''' return until the target window has processed the message.
    ''' </summary>
    Public Declare Auto Function ReleaseCapture Lib "user32.dll" () As Boolean
    Public Declare Auto Function SendMessage Lib "user32.dll" (ByVal hWnd As IntPtr, ByVal wMsg As Integer, ByVal wParam As Integer, ByVal lParam As Integer) As IntPtr
End Class
