' Holds the state of a Windows Forms chart control: screen coordinates for text areas, mouse and
' cursor state, the visible bar range with its price and volume scaling, and the pens, brushes and
' fonts used to draw. Native Gdi32 and user32 declarations allow drawing directly on a device
' context alongside System.Drawing. Public events let the control report mouse prices, news links,
' order requests and refresh requests to the form that hosts it.
Imports System.Drawing.Drawing2D
Imports System.Drawing.Imaging
Imports System.Drawing.Text
Imports System.Runtime.InteropServices
Imports AccountInfoCtrl.ElleTo_Client

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Public Class CandleChart
    Inherits System.Windows.Forms.UserControl

    Private components As System.ComponentModel.IContainer
    Friend WithEvents Lbl_Orders As Label

    ''' <summary>
    ''' A field attribute applies only to the single declaration that follows it, so Width_TxtSymbol
    ''' alone carries it and the fields after it do not.
    ''' </summary>
    <System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden)>
    Dim Width_TxtSymbol As Integer
    Dim Height_TxtSymbol As Integer, PicDrawWidth As Integer
    ''' <summary>
    ''' KlineDrawAreaWidth and KlineDrawAreaHeight are Long while the other coordinates are Integer,
    ''' so arithmetic that mixes them widens to Long.
    ''' </summary>
    Dim KlineDrawAreaWidth As Long, KlineDrawAreaHeight As Long, X_SectorU As Integer, Y_SectorU As Integer, X_SectorS As Integer, Y_SectorS As Integer
    Dim X_NoteU As Integer, Y_NoteU As Integer, X_NoteS As Integer, Y_NoteS As Integer, X_Holdings As Integer, Y_Holdings As Integer
    Dim X_Orders As Integer, Y_Orders As Integer, X_TradeReason As Integer, Y_TradeReason As Integer
    Public ErrorLoged As Boolean
    Dim txtSymbolMouseDown As Boolean
    Public Event GotMousePrice As GotMousePriceEventHandler
    Public Event GotNewsLink As GotNewsLinkEventHandler
    Public Event Lbl_Insider_Clicked As Lbl_Insider_ClickedEventHandler
    Public Event AddChartSymbolToWatchListOrMySector As AddChartSymbolToWatchListOrMySectorEventHandler
    Public Event NewOrderFromChart As NewOrderFromChartEventHandler
    Dim cursor_x As Integer, cursor_y As Integer, picPriceMouseDn As Boolean
    Dim p1 As Point, p2 As Point, p3 As Point, p4 As Point, p5 As Point, p6 As Point
    Dim MouseBarNum As Integer, eX As Integer, eY As Integer
    Dim StartBarNum As Integer, EndBarNum As Integer
    Dim PriceRangeLow As Single
    Dim PriceRangeHigh As Single
    Dim VolumeRangeHigh As Long
    Dim ShowBarNum As Integer
    Dim BarDistance As Single
    Dim mNoteServer As String, mNoteUser As String
    Dim mNoteInsider As String, mNoteSectorS As String, mNoteSectorU As String

    ' KLine and Strategy
    ''' <summary>
    ''' The ! type character declares a Single, so this and the price fields below hold
    ''' single-precision values.
    ''' </summary>
    Dim mLastPrice!    'K line last price for L1
    Dim mChange!

    Dim Pen_PriceUp As Pen, Pen_PriceDn As Pen, Pen_PriceEqual As Pen
    Dim Pen_BarBorder_Up As Pen, Pen_BarBorder_Dn As Pen, Pen_BarBorder_Equal As Pen
    Dim Pen_Grid As Pen, Pen_Split As Pen, Pen_Volume As Pen, Pen_DaySplit As Pen, Pen_ExtHr As Pen
    Dim Brush_Price As Brush, Brush_Volume As Brush, Brush_LastPrice As Brush
    Dim Pen_BBDOut As Pen, Pen_BBDMid As Pen, Pen_Avg1 As Pen, Pen_Avg2 As Pen, Pen_Avg3 As Pen, Pen_Avg4 As Pen, Pen_Avg5 As Pen
    Dim Brush_BarSize As Brush, Brush_BBDStr As Brush, Brush_Avg1Str As Brush, Brush_Avg2Str As Brush, Brush_Avg3Str As Brush, Brush_Avg4Str As Brush, Brush_Avg5Str As Brush, Brush_VolumeIner As Brush
    Dim Brush_BarInfoText As Brush
    Dim m_DrawCompleted As Boolean

    Dim m_oldVolume As Long

    ''' <summary>
    ''' Declare without a charset modifier defaults to Ansi, which does not matter here because
    ''' every parameter is an integer or a handle. SetROP2 returns the previous mix mode, or zero on
    ''' failure.
    ''' </summary>
    Private Declare Function SetROP2 Lib "Gdi32.dll" (ByVal hdc As IntPtr, ByVal nDrawMode As Integer) As Integer
    ''' <summary>
    ''' The color argument is a Win32 COLORREF laid out as 0x00BBGGRR, not a .NET ARGB value. The
    ''' returned pen handle must be released with DeleteObject.
    ''' </summary>
    Private Declare Function CreatePen Lib "Gdi32.dll" (ByVal fnPenStyle As Integer, ByVal width As Integer, ByVal color As Integer) As IntPtr
    Private Declare Function MoveToEx Lib "Gdi32.dll" (ByVal hdc As IntPtr, ByVal x As Integer, ByVal y As Integer, ByVal lppoint As IntPtr) As Integer
    Private Declare Function LineTo Lib "Gdi32.dll" (ByVal hdc As IntPtr, ByVal x As Integer, ByVal y As Integer) As Integer
    ''' <summary>
    ''' SelectObject returns the object previously selected into the device context. That object
    ''' should be selected back before the new one is deleted.
    ''' </summary>
    Private Declare Function SelectObject Lib "Gdi32.dll" (ByVal hdc As IntPtr, ByVal obj As IntPtr) As IntPtr
    ''' <summary>
    ''' dwRop is a Win32 raster-operation code that decides how source pixels combine with the
    ''' pixels already at the destination.
    ''' </summary>
    Private Declare Function BitBlt Lib "Gdi32.dll" (ByVal hdcDest As IntPtr, ByVal nXDest As Integer, ByVal nYDest As Integer, ByVal nWidth As Integer, ByVal nHeight As Integer, ByVal hdcSrc As IntPtr, ByVal nXSrc As Integer, ByVal nYSrc As Integer, ByVal dwRop As Integer) As Integer
    ''' <summary>
    ''' These declarations pass handles as IntPtr, matching the declarations above.
    ''' </summary>
    Private Declare Function CreateCompatibleDC Lib "gdi32.dll" (ByVal hdc As IntPtr) As IntPtr
    Private Declare Function DeleteDC Lib "gdi32.dll" (ByVal hdc As IntPtr) As Integer
    Private Declare Function DeleteObject Lib "gdi32.dll" (ByVal hObject As IntPtr) As Integer
    ''' <summary>
    ''' GetWindowDC returns a device context covering the whole window, including the non-client
    ''' area.
    ''' </summary>
    Private Declare Function GetWindowDC Lib "user32.dll" (ByVal hWnd As IntPtr) As IntPtr

    ' End Kline and Strategy
    Dim barCentre As Single

    ''' <summary>
    ''' PixlsPerPrice is a Single, so the price-to-pixel scale can be fractional.
    ''' </summary>
    Dim PixlsPerPrice As Single, CanShowBarNum As Integer
    Dim PriceFont As Font, VolumeFont As Font, BarInfoFont As Font
    Public Event ReqDataAndRedraw As ReqDataAndRedrawEventHandler
    Public Event upDateStoped As upDateStopedEventHandler
    Dim NewsIconClickTimes As Integer

End Class
