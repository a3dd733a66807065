' A Windows Forms user control that shows detail for one security: day open, high, low and close
' labels, an order grid, property tabs, a price box and up to four candle charts. The constructor
' lays out the designer controls, gathers the six sector link labels into an ordered list and
' builds the price fonts. Setting ChartNum for the first time creates the charts and wires every
' chart event to shared handlers for data reloading, news, insider trades, watch lists and orders,
' plus this control's own mouse-price handler. Until ChartNum is first set, CandleChart is
' Nothing, so callers must set it before touching the charts.
Imports AccountInfoCtrl
Imports CSharpAPI_Lib
Imports CSharpTest
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class Ctrl_DetailWindow
    Inherits System.Windows.Forms.UserControl

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents LblLink_InsiderTrades As LinkLabel
    Friend WithEvents Btn_ClosePanelDetail As Button
    Friend WithEvents Label_Close As Label
    Friend WithEvents Label_Low As Label
    Friend WithEvents Label_High As Label
    Friend WithEvents Lbl_DayLow As Label
    Friend WithEvents Lbl_DayClose As Label
    Friend WithEvents Lbl_DayOpen As Label
    Friend WithEvents Lbl_DayHigh As Label
    Friend WithEvents Label_Open As Label
    ''' <summary>
    ''' Order grid columns; ColModify and ColCancel are button columns and the rest hold text.
    ''' </summary>
    Friend WithEvents ColOrderAccountName As DataGridViewTextBoxColumn
    Friend WithEvents ColOrderSymbol As DataGridViewTextBoxColumn
    Friend WithEvents ColOrderNews As DataGridViewTextBoxColumn
    Friend WithEvents ColOrderNewsAge As DataGridViewTextBoxColumn
    Friend WithEvents ColOrderExChange As DataGridViewTextBoxColumn
    Friend WithEvents ColOrderSubExChange As DataGridViewTextBoxColumn
    Friend WithEvents ColBidAsk As DataGridViewTextBoxColumn
    Friend WithEvents ColOrderAction As DataGridViewTextBoxColumn
    Friend WithEvents ColModify As DataGridViewButtonColumn
    Friend WithEvents ColCancel As DataGridViewButtonColumn
    Friend WithEvents ColOrderPrice As DataGridViewTextBoxColumn
    Friend WithEvents ColQtyOrder As DataGridViewTextBoxColumn
    Friend WithEvents ColOrderStatus As DataGridViewTextBoxColumn
    Friend WithEvents ColOrderFilledInfo As DataGridViewTextBoxColumn
    Friend WithEvents ColOrderQtyFilled As DataGridViewTextBoxColumn
    Friend WithEvents ColOrderType As DataGridViewTextBoxColumn
    Friend WithEvents ColOrderDuration As DataGridViewTextBoxColumn
    Friend WithEvents ColSubmitTime As DataGridViewTextBoxColumn
    Friend WithEvents ColOrderExpireDate As DataGridViewTextBoxColumn
    Friend WithEvents ColOrderReason As DataGridViewTextBoxColumn
    Friend WithEvents ColOrderID As DataGridViewTextBoxColumn
    Friend WithEvents ColOrderNeedDelete As DataGridViewTextBoxColumn
    Friend WithEvents Pic_L1Info As PictureBox
    Friend WithEvents Label3 As Label
    Friend WithEvents TabControl_Property As TabControl
    Friend WithEvents TabPage1 As TabPage
    Friend WithEvents TabPage2 As TabPage

    ''' <summary>
    ''' Win32 imports declared with Auto character set; SendMessage takes wParam and lParam as
    ''' 32-bit Integer values and returns the message result as IntPtr.
    ''' </summary>
    Public Declare Auto Function ReleaseCapture Lib "user32.dll" () As Boolean

    Public Declare Auto Function SendMessage Lib "user32.dll" (ByVal hWnd As IntPtr, ByVal wMsg As Integer, ByVal wParam As Integer, ByVal lParam As Integer) As IntPtr


    Public Property SeparateWindows As Boolean
    Public Property WindowNum As Integer
    Public Property BlockCrossTrade As Boolean
    Public Property SameCurrencyAccount As Boolean

    Public Lbl_SectorS_List As List(Of LinkLabel)
    ' The six sector labels in their order on the panel; Lbl_Related is the fourth. The fonts of
    ' the price box Pic_L1Info (106x26): the price, and the change and percent stacked beside it.
    Public Sub New()
        InitializeComponent()
        ' Built only after InitializeComponent has created the labels; built earlier, the list
        ' would hold Nothing entries.
        Lbl_SectorS_List = New List(Of LinkLabel) From {Lbl_Sector_0, Lbl_Sector_1, Lbl_Sector_2, Lbl_Related, Lbl_Sector_4, Lbl_Sector_5}
        Font_LastPrice = New Font("Microsoft YaHei UI", 11, FontStyle.Bold)
        Font_Chg = New Font("Microsoft YaHei UI", 7)
    End Sub
    Dim DgvCurrent As DataGridView
    Dim Row_MouseCurrent As DataGridViewRow 'DatagridView用來紀錄現在滑鼠位置是在哪一Row
    Public Property DescriptionShow As Boolean
    Dim RowClicked As Integer
    Dim ColClicked As Integer
    Dim MyRndTest As New Random
    Dim TestEnable As Boolean
    Dim LastTabPage As TabPage
    Public LayOutStyle As String
    Public Property MySymbol As String
    Public Property MyOldSymbol As String
    Public Property MyTickerShort As String
    Public Property MyTickerLong As String

    Private m_ChartNum As Integer
    ''' <summary>
    ''' How many of the four charts show, 1 to 4, top to bottom. The first setting creates the
    ''' charts in the four chart panels.
    ''' </summary>
    Public Property ChartNum As Integer
        Get
            Return m_ChartNum
        End Get
        Set(value As Integer)
            m_ChartNum = value
            ' Charts are created only on the first set, so later changes to ChartNum only collapse
            ' or show panels and never add the event handlers a second time.
            If CandleChart Is Nothing Then
                ' ReDim with upper bound 3 gives four elements, indices 0 to 3.
                ReDim CandleChart(3)
                ' Chart j goes to ChartPanels(j): charts 0 and 1 share the first split container,
                ' charts 2 and 3 the second.
                Dim ChartPanels As SplitterPanel() = {SplitContainer_Chart_1_2.Panel1, SplitContainer_Chart_1_2.Panel2, SplitContainer_Chart_3_4.Panel1, SplitContainer_Chart_3_4.Panel2}
                For j = 0 To 3
                    CandleChart(j) = New CandleChart
                    With CandleChart(j)
                        .Parent = ChartPanels(j)
                        .Dock = DockStyle.Fill
                        ' All four charts share the same handlers, so each handler is reached from
                        ' whichever chart raised the event.
                        AddHandler .ReqDataAndRedraw, AddressOf ChartDrawing.ReloadChartData
                        AddHandler .GotNewsLink, AddressOf NewsProcess.GotChartNewsLink
                        AddHandler .Lbl_Insider_Clicked, AddressOf InsiderTrading.ReqSecInsiderTrades
                        AddHandler .AddChartSymbolToWatchListOrMySector, AddressOf WatchList.AddChartSymbolToWatchList
                        AddHandler .NewOrderFromChart, AddressOf OrderProcess.NewOrderFromChartOrList
                        AddHandler .GotMousePrice, AddressOf GotChartMousePositionPrice_DetailWindow
                    End With
                Next
            End If
            ' Each comparison collapses the panel that holds the next chart. For ChartNum = 3, the
            ' first two tests are False so charts 0 to 2 show, and the third is True so chart 3
            ' hides. Values of 1 or less show only chart 0, and values above 4 act like 4.
            SplitContainer_Chart_1_2.Panel2Collapsed = (m_ChartNum <= 1)
            ' Collapsing this outer Panel2 hides both charts 2 and 3 at once, whatever
            ' SplitContainer_Chart_3_4 holds.
            SplitContainer_Chart.Panel2Collapsed = (m_ChartNum <= 2)
            SplitContainer_Chart_3_4.Panel2Collapsed = (m_ChartNum <= 3)
        End Set
    End Property


    Dim myStockRegion As String

    Public Property MySecurity As SecurityClass
    Dim mSecurityProperty As SecurityClass
    Dim mSecurityPropertyOld As SecurityClass
    Dim PropertyIdOld As String
    Dim PropertyId As String
    Dim PropertyEditType As String
    Dim oldPropertyName As String

    Dim TxtSymbolMouseDown As Boolean
    Dim SymbolCopied As Boolean

    Dim i As Integer

    Dim MyGotInsiderData As Boolean
    Dim MyInsiderURL As String
    Dim MyWebInsiderReqSymbol As String

    Dim HideL2 As Boolean
    Dim HideNewsTab As Boolean
    Public WebInsiderInitialzoom As Integer
    Public DgvHoldingHeight As Integer
    Public DgvOrdersHeight As Integer
    Dim Font_LastPrice As Font
    Dim Font_Volume As Font
    Dim Font_Chg As Font
    ''' <summary>
    ''' Sized to four and filled by the ChartNum setter; it stays Nothing before that setter runs.
    ''' </summary>
    Public CandleChart() As CandleChart
    ''' <summary>
    ''' Declared WithEvents so that handlers declared with Handles can attach to these controls.
    ''' </summary>
    Friend WithEvents Level2Control1 As Level2Control
    Friend WithEvents TradesControl As Ctrl_MKTRecentTrades
    Friend WithEvents CtrlGrid_Related As Ctrl_Grid_General

End Class
