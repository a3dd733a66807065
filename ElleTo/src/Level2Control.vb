''' <summary>
''' Shows market depth for one symbol in four grids: a by-order bid and ask list and a five-row
''' by-price bid and ask summary. Each refresh method clears its target grid and then fills rows
''' from a list, coloring rows from a shared five-color palette that Load fills in. Typing a symbol
''' and pressing Enter, or dropping text on the symbol box, stores the symbol and raises ReqL2 with
''' the control's Tag. Left-clicking a grid cell raises GetOrderPriceFromL2 with that row's column 1
''' text, and right-clicking toggles the grid's vertical scrollbar. ShareDiv scales displayed share
''' counts, and MaxShowLineNum sets how many by-order rows exist.
''' </summary>
Public Class Level2Control

#Region " "

    ''' <summary>
    ''' Current symbol, written by the Symbol setter, by Enter in the symbol box and by a drop.
    ''' </summary>
    Private m_Symbol As String
    ''' <summary>
    ''' Previous symbol, saved by the Symbol setter and by Enter; a drop does not update it.
    ''' </summary>
    Private m_oldSymbol As String
    ''' <summary>
    ''' Five-entry palette (indexes 0 to 4) filled in Load; the by-price refresh indexes it by row
    ''' number, so it expects at most five price levels, matching the five rows
    ''' InitializeL2ByPriceGrid creates.
    ''' </summary>
    Private RowBackColor(4) As System.Drawing.Color

#End Region

    ''' <summary>
    ''' The argument is the control's Tag, not the symbol, so handlers read Symbol for the requested
    ''' ticker.
    ''' </summary>
    Public Event ReqL2(ByVal L2handle As String)
    Public Event GetOrderPriceFromL2(ByVal OrderPrice As String)

    ''' <summary>
    ''' Number of rows preallocated in each by-order grid and the cap on rows written by
    ''' RefreshOrderList_ByOrder.
    ''' </summary>
    Private m_MaxShowLineNum As Integer = 200

    ''' <summary>
    ''' Set by a left button press and cleared by the first move or release, so one press starts at
    ''' most one drag.
    ''' </summary>
    Private txtSymbolMouseDown As Boolean

#Region "Public Variable"


    Public Property Active() As Boolean = True
    Public Property BondChartHandle() As String = ""
    ''' <summary>
    ''' Divisor for displayed share counts; both refresh methods raise values below 1 to 1 before
    ''' dividing.
    ''' </summary>
    Public Property ShareDiv() As Integer = 1



#Region "Refresh Time List"
    Public Property ExcNeedRefresh() As Boolean
    Public Property AskNeedRefresh() As Boolean
    Public Property BidNeedRefresh() As Boolean
    Public Property LastBidByPriceRefreshTime() As Long
    Public Property LastAskByPriceRefreshTime() As Long
    Public Property LastBidByOrderRefreshTime() As Long
    Public Property LastAskByOrderRefreshTime() As Long
#End Region


#End Region

    Public Sub New()
        ' 此為設計工具所需的呼叫。
        InitializeComponent()

        ' 在 InitializeComponent() 呼叫之後加入任何初始設定。
        SetDgvColWidth(Grid_Bid)
        ' Widths and RowTemplate.Height are set before the Initialize calls add rows, so the added
        ' rows take the scaled height.
        SetDgvColWidth(Grid_Ask)
        SetDgvColWidth(Grid_BidByPrice)
        SetDgvColWidth(Grid_AskByPrice)
        InitializeL2ByOrderGrid()
        InitializeL2ByPriceGrid()
    End Sub

    ''' <summary>
    ''' Scales the first three column widths and the row height by ScreenRatio. Row height at ratio
    ''' 1 is 17, at 1.5 it is 17 + 10 * 0.5 = 22 (under Mono a row under 17 draws no text in the
    ''' grids' 7.5 pt font).
    ''' </summary>
    Private Sub SetDgvColWidth(ByRef Dgv As DataGridView)
        Dgv.Columns(0).MinimumWidth = 25.0! * PublicVar_C.MySetting.ScreenRatio
        Dgv.Columns(0).Width = 25.0! * PublicVar_C.MySetting.ScreenRatio
        Dgv.Columns(1).Width = 45.0! * PublicVar_C.MySetting.ScreenRatio
        Dgv.Columns(2).Width = 45.0! * PublicVar_C.MySetting.ScreenRatio
        Dgv.RowTemplate.Height = 17.0! + 10.0! * (PublicVar_C.MySetting.ScreenRatio - 1.0!)
    End Sub

    ''' <summary>
    ''' Creates exactly five black rows in each by-price grid, one per price level.
    ''' </summary>
    Private Sub InitializeL2ByPriceGrid()

        For i As Integer = 0 To 4
            Grid_BidByPrice.Rows.Add()
            Grid_BidByPrice.Rows(i).DefaultCellStyle.BackColor = Color.Black

            Grid_AskByPrice.Rows.Add()
            Grid_AskByPrice.Rows(i).DefaultCellStyle.BackColor = Color.Black
        Next
    End Sub

    ''' <summary>
    ''' Adds m_MaxShowLineNum black rows to each by-order grid, e.g. 200 rows each at the default.
    ''' </summary>
    Private Sub InitializeL2ByOrderGrid()
        Dim i As Integer
        For i = 0 To m_MaxShowLineNum - 1
            Grid_Bid.Rows.Add()
            Grid_Bid.Rows(i).DefaultCellStyle.BackColor = Color.Black

            Grid_Ask.Rows.Add()
            Grid_Ask.Rows(i).DefaultCellStyle.BackColor = Color.Black
        Next
    End Sub

    Public Property MaxShowLineNum() As Integer
        Get
            Return m_MaxShowLineNum
        End Get
        Set(ByVal Value As Integer)
            ' Rebuilding discards every row, so both by-order grids stay blank until the next
            ' RefreshOrderList_ByOrder.
            m_MaxShowLineNum = Value
            Grid_Bid.Rows.Clear()
            Grid_Ask.Rows.Clear()
            Call InitializeL2ByOrderGrid()
        End Set
    End Property

    Public ReadOnly Property OldSymbol() As String
        Get
            Return m_oldSymbol
        End Get
    End Property

    Public Property Symbol() As String
        Get
            Return m_Symbol
        End Get
        Set(ByVal Value As String)
            ' Setting the text does not raise ReqL2, because the TextChanged handler is empty;
            ' callers set Symbol without triggering a request.
            m_oldSymbol = m_Symbol
            m_Symbol = Value
            txt_Symbol.Text = Value
        End Set
    End Property

    Public Property mSecurity() As SecurityClass

    Private Sub Level2_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Only the two by-order grids, which hold many rows, get double buffering.
        Ctrl_AccountInfo.DBufferDataGridView(Grid_Ask, True)
        Ctrl_AccountInfo.DBufferDataGridView(Grid_Bid, True)

        ' Palette order is yellow, green, cyan, dark cyan, magenta; by-order rows cycle through it
        ' as the price changes.
        RowBackColor(0) = System.Drawing.Color.FromArgb(255, 255, 255, 0)
        RowBackColor(1) = System.Drawing.Color.FromArgb(255, 0, 255, 0)
        RowBackColor(2) = System.Drawing.Color.FromArgb(255, 0, 225, 255)
        RowBackColor(3) = System.Drawing.Color.FromArgb(255, 0, 150, 175)
        RowBackColor(4) = System.Drawing.Color.FromArgb(255, 255, 0, 255)
    End Sub

    Public Sub ClearColum(ByVal ColumType As String)
        Dim ActiveL2Grid As DataGridView
        Dim r, c As Integer

        ' Any name other than the three listed, including "L1" and "Exc" from ClearAllColums,
        ' falls through to the by-price ask grid.
        Select Case ColumType
            Case "Bid"
                ActiveL2Grid = Grid_Bid
            Case "Ask"
                ActiveL2Grid = Grid_Ask

            Case "BidByPrice"
                ActiveL2Grid = Grid_BidByPrice
            Case Else
                ActiveL2Grid = Grid_AskByPrice
        End Select

        For r = 0 To ActiveL2Grid.RowCount - 1
            For c = 0 To ActiveL2Grid.ColumnCount - 1
                ActiveL2Grid.Rows(r).Cells(c).Value = ""
                ActiveL2Grid.Rows(r).DefaultCellStyle.BackColor = Color.Black
                ' A black selection color hides the default selection highlight on the blank grid.
                ActiveL2Grid.DefaultCellStyle.SelectionBackColor = Color.Black
            Next
        Next

        ' Scrollbars are hidden after each clear; a right-click in the grid shows them again.
        ActiveL2Grid.ScrollBars = ScrollBars.None
    End Sub

    Public Sub ClearAllColums()
        Call ClearColum("BidByPrice")
        Call ClearColum("AskByPrice")
        Call ClearColum("L1")
        Call ClearColum("Bid")
        Call ClearColum("Ask")
        Call ClearColum("Exc")
    End Sub

    ''' <summary>
    ''' The target grid is cleared first, and levels whose Price is 0 stay blank. For example, 2550
    ''' shares with ShareDiv 100 gives Int(25.5), shown as "25".
    ''' </summary>
    Public Sub refreshOrderList_ByPrice(ByVal ColumName As String, ByRef OrderList As List(Of Level2ByPriceClass))
        Dim ActiveL2Grid As DataGridView
        Dim i As Integer
        Select Case ColumName
            Case "Bid"
                ActiveL2Grid = Grid_BidByPrice
                Call ClearColum("BidByPrice")
            Case Else
                ActiveL2Grid = Grid_AskByPrice
                Call ClearColum("AskByPrice")
        End Select

        For i = 0 To OrderList.Count - 1
            If OrderList.Item(i).Price <> 0 Then
                ActiveL2Grid.Item(1, i).Value = OrderList.Item(i).Price.ToString
                If ShareDiv <= 1 Then ShareDiv = 1
                ActiveL2Grid.Item(2, i).Value = Int(OrderList.Item(i).Shares / ShareDiv).ToString
                ActiveL2Grid.Item(3, i).Value = OrderList.Item(i).TotalOrders.ToString
                ' Row i takes palette color i, so each price level has a fixed color.
                ActiveL2Grid.Rows(i).DefaultCellStyle.BackColor = RowBackColor(i)
            End If
        Next
        ' Deselects the first row, which a DataGridView may select by default, so its color is not
        ' replaced by the selection color.
        If ActiveL2Grid.Rows.Count > 0 Then ActiveL2Grid.Rows(0).Selected = False

    End Sub

    ''' <summary>
    ''' Writes broker, formatted price, scaled shares, HH:mm order time and order ID per row,
    ''' skipping Nothing entries and stopping at m_MaxShowLineNum. Rows of one price share a color,
    ''' and the color advances at each price change: prices 10.5, 10.5, 10.4, 10.3 get palette 0, 0,
    ''' 1, 2, and a sixth distinct price wraps back to 0.
    ''' </summary>
    Public Sub RefreshOrderList_ByOrder(ByVal ColumName As String, ByRef OrderList As List(Of Level2OrderClass), ByVal DayLightSavingTime As Boolean)
        Dim ActiveL2Grid As DataGridView
        Dim i As Integer
        Dim LastPrice As Single = 0
        Dim prevRowBackColorIndex As Integer
        Dim prevRowBackColor As Color

        Select Case ColumName
            Case "Bid"
                ActiveL2Grid = Grid_Bid
                Call ClearColum("Bid")
            Case Else
                ActiveL2Grid = Grid_Ask
                Call ClearColum("Ask")
        End Select

        prevRowBackColor = RowBackColor(0)

        If ShareDiv <= 1 Then ShareDiv = 1

        For i = 0 To OrderList.Count - 1
            If i > m_MaxShowLineNum - 1 Then Exit For
            If i < 0 Or i > OrderList.Count - 1 Then Exit For
            If OrderList.Item(i) Is Nothing Then Continue For

            With OrderList.Item(i)
                ActiveL2Grid(0, i).Value = .BrokerCode
                ActiveL2Grid(1, i).Value = SharedFunctions.FormatPrice(.Price.ToString)
                If ShareDiv < 1 Then ShareDiv = 1
                ' Scaled counts below one show "<1", e.g. 50 shares with ShareDiv 100. Otherwise
                ' CLng rounds half to even: 250/100 shows "2" and 350/100 shows "4".
                If .Shares / ShareDiv < 1 Then
                    ActiveL2Grid(2, i).Value = "<1"
                Else
                    If ShareDiv >= 1 Then
                        ActiveL2Grid(2, i).Value = CLng(.Shares / ShareDiv).ToString
                    End If
                End If

                ActiveL2Grid(3, i).Value = SharedFunctions.GetTimeFromStamp_SW(.OrderTimeStamp, DayLightSavingTime).ToString("HH:mm")
                ActiveL2Grid(4, i).Value = .OrderID

                ' LastPrice starts at 0, so the first row keeps palette entry 0 and only later
                ' price changes advance the color.
                If LastPrice <> 0 And .Price <> LastPrice Then
                    If prevRowBackColorIndex >= 4 Then
                        prevRowBackColorIndex = 0
                    Else
                        prevRowBackColorIndex += 1
                    End If
                    prevRowBackColor = RowBackColor(prevRowBackColorIndex)
                End If
                LastPrice = .Price


                ActiveL2Grid.Rows.Item(i).DefaultCellStyle.BackColor = prevRowBackColor
            End With
        Next i

        If ActiveL2Grid.Rows.Count > 0 Then ActiveL2Grid.Rows(0).Selected = False
    End Sub

    Private Sub Grid_Bid_CellFormatting(ByVal sender As Object, ByVal e As DataGridViewCellFormattingEventArgs) Handles Grid_Bid.CellFormatting
        SharedFunctions.GridCellFormatting(e)
    End Sub

    ''' <summary>
    ''' Shared by all four grids. Matching the selection color to the row's own color keeps a
    ''' clicked row looking unselected, and the price event fires only for a cell hit on a row whose
    ''' column 1 holds a value.
    ''' </summary>
    Private Sub Grid_Bid_MouseDown(ByVal sender As Object, ByVal e As MouseEventArgs) Handles Grid_AskByPrice.MouseDown, Grid_Ask.MouseDown, Grid_BidByPrice.MouseDown, Grid_Bid.MouseDown
        Dim DGV As DataGridView
        Dim CurrentHitIndex As Integer

        DGV = sender
        If e.Button = System.Windows.Forms.MouseButtons.Right Then
            ' Right-click toggles between no scrollbars and a vertical scrollbar, undoing the
            ' hiding done by ClearColum.
            If DGV.ScrollBars = System.Windows.Forms.ScrollBars.None Then
                DGV.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
            Else
                DGV.ScrollBars = System.Windows.Forms.ScrollBars.None
            End If
        ElseIf e.Button = System.Windows.Forms.MouseButtons.Left Then
            Dim info As DataGridView.HitTestInfo = DGV.HitTest(e.X, e.Y)
            If info.Type = DataGridViewHitTestType.Cell Then
                CurrentHitIndex = info.RowIndex

                If CurrentHitIndex >= 0 Then

                    DGV.DefaultCellStyle.SelectionBackColor = DGV.Rows(CurrentHitIndex).DefaultCellStyle.BackColor

                    If Not DGV.Item(1, CurrentHitIndex) Is Nothing Then
                        If Not DGV.Item(1, CurrentHitIndex).Value Is Nothing Then

                            RaiseEvent GetOrderPriceFromL2(DGV.Item(1, CurrentHitIndex).Value.ToString)
                        End If
                    End If

                End If
            End If


        End If

    End Sub

    Private Sub Grid_Ask_CellFormatting(ByVal sender As Object, ByVal e As DataGridViewCellFormattingEventArgs) Handles Grid_Ask.CellFormatting
        SharedFunctions.GridCellFormatting(e)
    End Sub

    Private Sub txt_Symbol_DragDrop(ByVal sender As Object, ByVal e As DragEventArgs) Handles txt_Symbol.DragDrop
        ' The dropped text replaces the symbol and is shown in the box; an empty string raises no
        ' request.
        m_Symbol = e.Data.GetData(DataFormats.Text).ToString

        If Not m_Symbol Is Nothing Then
            If m_Symbol.Length > 0 Then
                txt_Symbol.Text = m_Symbol
                RaiseEvent ReqL2(Tag.ToString)
            End If
        End If
    End Sub

    Private Sub txt_Symbol_DragEnter(ByVal sender As Object, ByVal e As DragEventArgs) Handles txt_Symbol.DragEnter
        ' Only text drags are accepted, and as a copy, matching the Copy effect used when dragging
        ' out of the box.
        If e.Data.GetDataPresent(DataFormats.Text) Then
            e.Effect = DragDropEffects.Copy
        Else
            e.Effect = DragDropEffects.None
        End If
    End Sub

    ''' <summary>
    ''' KeyPress runs before the typed character is inserted, so the uppercasing covers the text
    ''' typed so far; the selection is saved and restored because assigning Text resets the caret.
    ''' </summary>
    Private Sub txt_Symbol_KeyPress(ByVal sender As Object, ByVal e As KeyPressEventArgs) Handles txt_Symbol.KeyPress
        If txt_Symbol.Text.Length > 0 Then
            Dim selStart As Integer = txt_Symbol.SelectionStart
            Dim selLength As Integer = txt_Symbol.SelectionLength
            txt_Symbol.Text = UCase(txt_Symbol.Text)
            txt_Symbol.Select(selStart, selLength)
        End If
        ' Enter (character 13) commits the trimmed text. The old symbol is saved even when the
        ' trimmed text is empty and no request is raised.
        If e.KeyChar = Chr(13) Then
            m_oldSymbol = Symbol
            m_Symbol = txt_Symbol.Text.Trim()
            If m_Symbol.Length > 0 Then
                RaiseEvent ReqL2(Tag.ToString)
            End If

        End If

    End Sub

    Private Sub txt_Symbol_MouseDown(ByVal sender As Object, ByVal e As MouseEventArgs) Handles txt_Symbol.MouseDown
        If e.Button = System.Windows.Forms.MouseButtons.Left Then
            txtSymbolMouseDown = True
        End If

    End Sub

    Private Sub txt_Symbol_MouseMove(ByVal sender As Object, ByVal e As MouseEventArgs) Handles txt_Symbol.MouseMove
        If e.Button = System.Windows.Forms.MouseButtons.Left Then
            If txtSymbolMouseDown = True Then
                txtSymbolMouseDown = False
                ' Drags the stored symbol, not the box text, so unsubmitted typing is not dragged.
                txt_Symbol.DoDragDrop(m_Symbol, DragDropEffects.Copy)
            End If
        End If
    End Sub

    Private Sub txt_Symbol_MouseUp(ByVal sender As Object, ByVal e As MouseEventArgs) Handles txt_Symbol.MouseUp
        txtSymbolMouseDown = False
    End Sub

    Private Sub txt_Symbol_TextChanged(sender As Object, e As EventArgs) Handles txt_Symbol.TextChanged
    End Sub

    Private Sub Grid_Ask_DataError(sender As Object, e As DataGridViewDataErrorEventArgs) Handles Grid_Ask.DataError
        ' Each DataError handler reports the grid's Tag with the row, column and exception text; a
        ' grid with no Tag would fail on Tag.ToString here.
        ShowMsgHandler.ShowErrorMsg("The error is from Grid_Ask tag=" & Grid_Ask.Tag.ToString & vbCrLf & "Row:" & e.RowIndex & " Col:" & e.ColumnIndex & " " & e.Exception.ToString)
    End Sub

    Private Sub Grid_Bid_DataError(sender As Object, e As DataGridViewDataErrorEventArgs) Handles Grid_Bid.DataError
        ShowMsgHandler.ShowErrorMsg("The error is from Grid_Bid tag=" & Grid_Bid.Tag.ToString & vbCrLf & "Row:" & e.RowIndex & " Col:" & e.ColumnIndex & " " & e.Exception.ToString)
    End Sub

    Private Sub Grid_AskByPrice_DataError(sender As Object, e As DataGridViewDataErrorEventArgs) Handles Grid_AskByPrice.DataError
        ShowMsgHandler.ShowErrorMsg("The error is from Grid_AskByPrice tag=" & Grid_AskByPrice.Tag.ToString & vbCrLf & "Row:" & e.RowIndex & " Col:" & e.ColumnIndex & " " & e.Exception.ToString)
    End Sub

    Private Sub Grid_BidByPrice_DataError(sender As Object, e As DataGridViewDataErrorEventArgs) Handles Grid_BidByPrice.DataError
        ShowMsgHandler.ShowErrorMsg("The error is from Grid_BidByPrice tag=" & Grid_BidByPrice.Tag.ToString & vbCrLf & "Row:" & e.RowIndex & " Col:" & e.ColumnIndex & " " & e.Exception.ToString)
    End Sub
End Class
