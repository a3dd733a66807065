' Shows a security's recent trades in a grid of pre-created black rows, one trade per row. The
' button clears the grid and raises reqTrades with the control's Tag so that the host can supply
' data. RefreshExcList then writes buyer-seller, price, scaled shares and time into the rows and
' colours each row by trade type. Rows are rebuilt only when MaxShowLineNum changes, so a refresh
' overwrites existing cells rather than adding rows, and trades beyond the row count are not
' shown.
Imports System.Drawing.Drawing2D
Imports System.Runtime.InteropServices.WindowsRuntime
Imports System.Windows.Forms.VisualStyles.VisualStyleElement
Imports CSharpAPI_Lib
Imports System.ComponentModel

Public Class Ctrl_MKTRecentTrades
    Dim RowBackColor(4) As Color

    Event reqTrades(ByVal MyHandle As String)
    ''' <summary>
    ''' Number of grid rows created, which is also the cap on how many trades can be shown.
    ''' </summary>
    Private m_MaxShowLineNum As Integer = 200

    Public Property ShareDiv As Integer = 1
    Public Symbol As String
    Public LastOrderRefreshTick As Long

    Public Property NeedUpdate As Boolean
    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        ''add any initialization after the InitializeComponent() call.
        Ctrl_AccountInfo.DBufferDataGridView(Grid_Exc, True)
        SetDgvColWidth(Grid_Exc)

        RowBackColor(0) = Color.FromArgb(255, 255, 255, 0)
        RowBackColor(1) = Color.FromArgb(255, 0, 255, 0)
        RowBackColor(2) = Color.FromArgb(255, 0, 225, 255)
        RowBackColor(3) = Color.FromArgb(255, 0, 150, 175)
        RowBackColor(4) = Color.FromArgb(255, 255, 0, 255)

        InitializeExcGrid()
    End Sub

    Private Sub SetDgvColWidth(ByRef Dgv As DataGridView)
        ' The first three columns get 45 pixels times the screen ratio, e.g. 90 at ratio 2; the
        ' time column keeps whatever width it already has.
        Dgv.Columns(0).Width = 45 * PublicVar_C.MySetting.ScreenRatio
        Dgv.Columns(1).Width = 45 * PublicVar_C.MySetting.ScreenRatio
        Dgv.Columns(2).Width = 45 * PublicVar_C.MySetting.ScreenRatio
        ' Ratio 1 gives 17 pixels, ratio 2 gives 27 (under Mono a row under 17 draws no text in the
        ' grid's 7.5 pt font).
        Dgv.RowTemplate.Height = 17 + 10 * (PublicVar_C.MySetting.ScreenRatio - 1)
    End Sub

    Public Property MaxShowLineNum() As Integer
        Get
            Return m_MaxShowLineNum
        End Get
        Set(value As Integer)
            m_MaxShowLineNum = value
            ' Setting a new value discards the rows and their contents and rebuilds a blank grid
            ' at the new size; zero or less leaves no rows, so RefreshExcList then shows nothing.
            Grid_Exc.Rows.Clear()
            InitializeExcGrid()
        End Set
    End Property


    Private Sub InitializeExcGrid()
        Dim I As Integer

        For I = 0 To m_MaxShowLineNum - 1
            Grid_Exc.Rows.Add()
            Grid_Exc.Rows(I).DefaultCellStyle.BackColor = Color.Black
        Next
    End Sub
    Private Sub CtrlTrades_Load(sender As Object, e As EventArgs) Handles Me.Load

    End Sub
    Public Sub ClearColum()
        Dim c As Integer
        Dim I As Integer
        With Grid_Exc
            For I = 0 To .RowCount - 1
                For c = 0 To .ColumnCount - 1
                    .Rows(I).Cells(c).Value = ""
                    .Rows(I).DefaultCellStyle.BackColor = Color.Black
                    ' A black selection colour keeps a selected cell from standing out against the
                    ' black rows.
                    .DefaultCellStyle.SelectionBackColor = Color.Black
                Next
            Next
            ' Clearing also hides the scrollbar; a right-click on the grid toggles it back.
            .ScrollBars = ScrollBars.None

        End With

    End Sub
    Private Sub btn_Trades_Click(sender As Object, e As EventArgs) Handles btn_Trades.Click
        ClearColum()
        ' Tag must be set, because its text is what handlers receive to identify this control.
        RaiseEvent reqTrades(Me.Tag.ToString)

    End Sub

    Private Sub Grid_Exc_MouseDown(sender As Object, e As MouseEventArgs) Handles Grid_Exc.MouseDown
        If e.Button = MouseButtons.Right Then
            If Grid_Exc.ScrollBars = ScrollBars.None Then
                Grid_Exc.ScrollBars = ScrollBars.Vertical
            Else
                Grid_Exc.ScrollBars = ScrollBars.None
            End If
        End If
    End Sub

    Private Sub Grid_Exc_CellFormatting(sender As Object, e As DataGridViewCellFormattingEventArgs) Handles Grid_Exc.CellFormatting
        GridCellFormatting(e)
    End Sub
    Public Sub RefreshExcList(ByRef ExcList As List(Of ExcOrderClass), ByVal DayLightSavingTime As Boolean)
        Dim LineColor As Color = Color.White
        Dim I As Integer

        ClearColum()

        ' Values below 1 are forced to 1, so the integer division below cannot divide by zero.
        If ShareDiv <= 1 Then ShareDiv = 1

        For I = 0 To ExcList.Count - 1
            If I > ExcList.Count - 1 Then Exit For
            If I > Grid_Exc.RowCount - 1 Then Exit For
            Dim Exc = ExcList(I)

            Grid_Exc.Item(0, I).Value = Exc.Buyer & "-" & Exc.Seller

            Grid_Exc.Item(1, I).Value = FormatPrice(Exc.Price.ToString())

            ' Integer division drops the remainder, e.g. 250 shares with ShareDiv 100 show as 2.
            Grid_Exc.Item(2, I).Value = (Exc.Shares \ ShareDiv).ToString()

            If IsALLNum(Exc.TimeStamp) Then
                Grid_Exc.Item(3, I).Value = GetTimeFromStamp_SW(Exc.TimeStamp, DayLightSavingTime).ToString("HH:mm")
            Else
                ' A non-numeric timestamp is treated as text, and the five characters from
                ' position 10 are taken; for text laid out as yyyyMMdd HH:mm:ss, that gives HH:mm.
                Grid_Exc.Item(3, I).Value = Mid(Exc.TimeStamp, 10, 5)
            End If

            ' An OrderType that matches no case keeps the previous row's colour, or white on the
            ' first row.
            Select Case Exc.OrderType
                Case LineType._LastRecord
                    LineColor = Color.White
                Case LineType._QuotedBid
                    LineColor = Color.FromArgb(255, 0, 230, 0)
                Case LineType._QuotedOffer
                    LineColor = Color.FromArgb(255, 240, 0, 0)
                Case LineType._ExecutedBid
                    LineColor = Color.Gold
                Case LineType._ExecutedOffer
                    LineColor = Color.Pink
            End Select
            Grid_Exc.Rows(I).DefaultCellStyle.ForeColor = LineColor
            ' Keeps the first row unselected once rows are filled.
            Grid_Exc.Rows(0).Selected = False

        Next
        NeedUpdate = False
    End Sub
    ''' <summary>
    ''' Refreshes the control registered under reqSourceID in the shared list, which need not be
    ''' this instance; if no control is registered under that key, nothing happens.
    ''' </summary>
    Private Sub LoadTradeDataToControl(ByRef mSecurity As SecurityClass, ByVal reqSourceID As String)
        Dim mSymbol As String = mSecurity.Symbol
        If PublicVar_C.allTradeList.Contains(reqSourceID) Then
            Dim tmpTradeTable As Ctrl_MKTRecentTrades = PublicVar_C.allTradeList(reqSourceID)
            tmpTradeTable.ClearColum()
            tmpTradeTable.RefreshExcList(mSecurity.ExcOrderList, PublicVar_C.DayLightSavingTime)
        End If
    End Sub
    Private Sub Grid_Exc_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles Grid_Exc.CellContentClick

    End Sub
End Class
