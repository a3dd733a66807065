' A user control that shows an account's holdings and order status in two DataGridViews. It maps
' the designer columns to properties of the bound rows and colours the profit, change and news-age
' cells as each cell is formatted. Mouse handlers on both grids share state in PublicVar_C. A
' mouse-down flag turns cell movement into a drag through SharedFunctions, and a one-shot hover
' flag, cleared on cell leave, records the symbol under the mouse and calls the chart helpers.
' Cancelling an order, from the cancel column or the context menu, reads the current row into a
' Class_Order, joins its fields with commas and raises PlaceOrder. A shared comparer strips
' currency, percent, time and arrow formatting so that numeric-looking cells sort by value, and
' two edit buttons use their Tag to switch each grid between read-only and editable.
Imports System.ComponentModel
Imports System.Diagnostics.Eventing
Imports System.Diagnostics.Eventing.Reader
Imports System.Net.Security
Imports System.Reflection
Imports System.Security.Claims
Imports System.Windows.Forms.VisualStyles.VisualStyleElement.ToolBar
Imports CSharpAPI_Lib
Imports System.Runtime.CompilerServices
Imports System.Text.Json
Imports Newtonsoft.Json


Public Class Ctrl_AccountInfo
    ''' <summary>
    ''' Row index of the last cell click in the order grid, or -1 for a header click. It is written
    ''' and read only inside dgvOrderStatus_CellMouseClick.
    ''' </summary>
    Dim RowClicked As Integer
    ''' <summary>
    ''' Row under the last mouse-down on the holdings grid, read by the Buy and Sell menu items. It
    ''' starts at -1 and returns to -1 after a header click, and while it is -1 those items do
    ''' nothing.
    ''' </summary>
    Dim HoldingRowClicked As Integer = -1
    Public _oldSortOrder As SortOrder
    Public _oldSortColumn As DataGridViewColumn = Nothing
    ''' <summary>
    ''' The control only raises this with the comma-separated line built in CancelCurrentRowOrder;
    ''' no code here acts on the string.
    ''' </summary>
    Public Event PlaceOrder(ByVal ToPlaceOrderStr As String)
    Public Event ShowSecInDetailWindow(ByVal Symbol As String, ByVal DetailWindowNum As Integer)
    ''' <summary>
    ''' Public aliases for the two designer grids, assigned in the constructor, so outside code
    ''' reaches the same grid objects and can handle their events.
    ''' </summary>
    Public WithEvents Dgv_Holding As DataGridView
    Public WithEvents Dgv_OrderStatus As DataGridView

    ''' <summary>
    ''' DoubleBuffered is a protected member of Control, so it is reached by reflection with the
    ''' Instance and NonPublic flags. When set to True, the grid paints off-screen before showing,
    ''' which cuts flicker when many cells are refreshed at once.
    ''' </summary>
    Public Shared Sub DBufferDataGridView(ByRef dgv As DataGridView, setting As Boolean)
        Dim dgvType As Type = dgv.GetType()
        Dim pi As PropertyInfo = dgvType.GetProperty("DoubleBuffered", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic)
        pi.SetValue(dgv, setting, Nothing)
    End Sub

    ''' <summary>
    ''' Columns can only be mapped after InitializeComponent has created them. Each name passed to
    ''' Columns(...) must match a designer column name, or the lookup finds no column and the
    ''' assignment that follows throws.
    ''' </summary>
    Sub New()
        ' 此调用是设计器所必需的。
        InitializeComponent()

        DBufferDataGridView(Me.DgvHolding, True)
        DBufferDataGridView(Me.DgvOrderStatus, True)

        With Me.DgvHolding
            ' With AutoGenerateColumns off, binding a data source adds no columns. Each designer
            ' column shows the property named in its DataPropertyName, and properties without a
            ' column stay hidden.
            .AutoGenerateColumns = False
            .Columns("ColAccountName").DataPropertyName = "AccountName"
            .Columns("ColSymbol").DataPropertyName = "Symbol"
            .Columns("ColNews").DataPropertyName = "News"
            .Columns("ColNewsAge").DataPropertyName = "NewsAge"
            .Columns("ColDescription").DataPropertyName = "Description"
            .Columns("ColPrice").DataPropertyName = "MKTPrice"
            .Columns("ColQtyNoOrder").DataPropertyName = "QtyNoOrder"
            .Columns("ColQty").DataPropertyName = "TotalQty"
            .Columns("ColSettled").DataPropertyName = "SettledQty"
            .Columns("ColStatus").DataPropertyName = "Status"
            .Columns("ColAvgCost").DataPropertyName = "AvgCost"
            .Columns("Col_Change").DataPropertyName = "Change"
            .Columns("Col_PctChange").DataPropertyName = "PctChange"
            .Columns("ColMktValue").DataPropertyName = "MKTValue"
            .Columns("ColBookValue").DataPropertyName = "BookValue"
            .Columns("ColPL").DataPropertyName = "PLUnrealized"
            .Columns("ColPLPerShare").DataPropertyName = "PLPerShare"
            .Columns("ColServerNote_H").DataPropertyName = "ServerNote"
            .Columns("ColUserNote_H").DataPropertyName = "UserNote"
            .Columns("ColReason").DataPropertyName = "Reason"

            Dgv_Holding = Me.DgvHolding
        End With

        With Me.DgvOrderStatus
            ' Same scheme as the holdings grid. ColModify and ColCancel are bound to
            ' ModifyButtonText and CancelButtonText, so their captions come from each row's data.
            .AutoGenerateColumns = False
            .Columns("ColOrderAccountName").DataPropertyName = "AccountName"
            .Columns("ColOrderSymbol").DataPropertyName = "Symbol"
            .Columns("ColOrderNews").DataPropertyName = "News"
            .Columns("ColOrderNewsAge").DataPropertyName = "NewsAge"
            .Columns("ColOrderAction").DataPropertyName = "OrderAction"
            .Columns("ColOrderType").DataPropertyName = "OrderType"
            .Columns("ColOrderDuration").DataPropertyName = "Duration"
            .Columns("ColOrderPrice").DataPropertyName = "OrderPrice"
            .Columns("ColOrdersLastPrice").DataPropertyName = "LastPrice"
            .Columns("ColQtyOrder").DataPropertyName = "QtyOrder"
            .Columns("ColFilledInfo").DataPropertyName = "FilledInfo"
            .Columns("ColQtyFilled").DataPropertyName = "QtyFilled"
            .Columns("ColAvgFilledPrice").DataPropertyName = "AvgFilledPrice"
            .Columns("ColOrderExpireDate").DataPropertyName = "OrderExpireDate"
            .Columns("ColSubmitTime").DataPropertyName = "OrderSubmitTime"
            .Columns("ColOrderStatus").DataPropertyName = "OrderStatus"
            .Columns("ColOrderID").DataPropertyName = "OrderIdBroker"
            .Columns("ColModify").DataPropertyName = "ModifyButtonText"
            .Columns("ColCancel").DataPropertyName = "CancelButtonText"
            .Columns("ColServerNote_O").DataPropertyName = "ServerNote"
            .Columns("ColUserNote_O").DataPropertyName = "UserNote"
            .Columns("ColOrderReason").DataPropertyName = "Reason"

            Dgv_OrderStatus = Me.DgvOrderStatus
        End With
    End Sub
    Private Sub ListAccountInfo_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ListAccountInfo.SelectedIndexChanged

    End Sub
    Private Sub CxtMenuOrders_Opening(sender As Object, e As CancelEventArgs)

    End Sub
    Private Sub ToolStripModifyOrder_Click(sender As Object, e As EventArgs) Handles ToolStripModifyOrder.Click
        Dim dgv As DataGridView = CType(CxtMenuOrderStatus.SourceControl, DataGridView)
        If dgv.CurrentRow IsNot Nothing Then
            Dim dgvr As DataGridViewRow = dgv.CurrentRow
        End If
    End Sub
    Private Sub dgvOrderStatus_CellMouseClick(sender As Object, e As DataGridViewCellMouseEventArgs) Handles DgvOrderStatus.CellMouseClick
        RowClicked = e.RowIndex
        Dim ColumnClicked As Integer = e.ColumnIndex
        Dim Curr As DataGridViewRow
        ' A header click gives RowIndex -1, and nothing is done for it.
        If RowClicked < 0 Then
            Exit Sub
        Else
            Curr = DgvOrderStatus.Rows(e.RowIndex)
        End If

        If e.RowIndex >= 0 Then         'mouse clicking on a row
            ' Curr is read again as CurrentRow, which the click has just moved to this row. A
            ' click in ColModify is matched but does nothing, and a click in ColCancel sends the
            ' cancel at once without asking first.
            Curr = DgvOrderStatus.CurrentRow
            If DgvOrderStatus.Columns(e.ColumnIndex).Name = "ColModify" Then
            ElseIf DgvOrderStatus.Columns(e.ColumnIndex).Name = "ColCancel" Then
                CancelCurrentRowOrder(Curr)
            End If
        End If
    End Sub
    ''' <summary>
    ''' Builds a cancel request from the values shown in one order-grid row and raises PlaceOrder.
    ''' It is called both by a click in the cancel column and by the context-menu item.
    ''' </summary>
    Sub CancelCurrentRowOrder(ByRef CurrentRow As DataGridViewRow)
        Dim ParsedOrderStr As String = ""
        Dim Sp As String = ","
        ' The placeholder row that appears while the grid allows added rows (see
        ' Btn_EditAccountOrders_Click) has no order behind it, so it is skipped.
        If CurrentRow.IsNewRow Then Exit Sub

        ' An empty cell read below is taken as empty text.
        Dim Neworder As New Class_Order
        With CurrentRow
            Neworder.PlaceType = "Cancel"
            Neworder.AccountName = Convert.ToString(.Cells("ColOrderAccountName").Value)
            Neworder.OrderIdBroker = Convert.ToString(.Cells("ColOrderId").Value)

            Neworder.Symbol = Convert.ToString(.Cells("ColOrderSymbol").Value).Trim
            Neworder.OrderAction = Convert.ToString(.Cells("ColOrderAction").Value)
            Neworder.OrderType = Convert.ToString(.Cells("ColOrderType").Value)
            Neworder.Duration = Convert.ToString(.Cells("ColOrderDuration").Value)
            Neworder.OrderPrice = Convert.ToString(.Cells("ColOrderPrice").Value)
            Neworder.QtyOrder = Convert.ToString(.Cells("ColQtyOrder").Value)
            Neworder.QtyFilled = Convert.ToString(.Cells("ColQtyFilled").Value)
            Neworder.OrderStatus = Convert.ToString(.Cells("ColOrderStatus").Value)
            Neworder.Reason = Convert.ToString(.Cells("ColOrderReason").Value)

        End With
        With Neworder
            ' Joins 17 fields in a fixed order with no quoting, starting
            ' "Cancel,account,orderId,symbol,...". ExChange, SubExChange, QtyRemain,
            ' OrderSubmitTime and OrderExpireDate are not read from the row, so they keep whatever
            ' a new Class_Order holds. A comma inside any value, such as the Reason text, would
            ' add an extra field and shift every field after it.
            ParsedOrderStr = .PlaceType & Sp & .AccountName & Sp & .OrderIdBroker & Sp & .Symbol & Sp & .ExChange & Sp & .SubExChange & Sp & .OrderAction & Sp & .OrderType & Sp &
        .Duration & Sp & .OrderPrice & Sp & .QtyOrder & Sp & .QtyFilled & Sp & .QtyRemain & Sp & .OrderSubmitTime & Sp & .OrderStatus & Sp &
        .OrderExpireDate & Sp & .Reason
        End With

        RaiseEvent PlaceOrder(ParsedOrderStr)
    End Sub

    ''' <summary>
    ''' Runs for every cell painted, and each time it recolours the sign-coloured cells of that
    ''' whole row. A value is stripped of "$" and "," and then read with Val, which parses only the
    ''' leading number. For example, "$1,234.50" becomes 1234.5 and turns light green, "-12.00"
    ''' turns red, and text that does not start with a number reads as 0 and gets the default
    ''' colour.
    ''' </summary>
    Private Sub dgvHolding_CellFormatting(sender As Object, e As DataGridViewCellFormattingEventArgs) Handles DgvHolding.CellFormatting
        If e.RowIndex < 0 Then Exit Sub
        Dim TtlValue As Single
        Dim PriceValue As String
        If DgvHolding.Rows(e.RowIndex).Cells("ColPL").Value IsNot Nothing Then
            PriceValue = DgvHolding.Rows(e.RowIndex).Cells("ColPL").Value.ToString()
            If PriceValue IsNot Nothing Then
                If PriceValue.Length > 0 Then
                    PriceValue = PriceValue.Replace("$", "").Replace(",", "")
                    TtlValue = Val(PriceValue)
                    If TtlValue > 0 Then
                        DgvHolding.Rows(e.RowIndex).Cells("ColPL").Style.ForeColor = Color.LightGreen
                    ElseIf TtlValue < 0 Then
                        DgvHolding.Rows(e.RowIndex).Cells("ColPL").Style.ForeColor = Color.Red
                    Else
                        DgvHolding.Rows(e.RowIndex).Cells("ColPL").Style.ForeColor = DgvHolding.RowsDefaultCellStyle.ForeColor
                    End If
                End If
            End If
        End If
        If DgvHolding.Rows(e.RowIndex).Cells("ColPLPerShare").Value IsNot Nothing Then
            PriceValue = DgvHolding.Rows(e.RowIndex).Cells("ColPLPerShare").Value.ToString()
            If PriceValue IsNot Nothing Then
                If PriceValue.Length > 0 Then
                    PriceValue = PriceValue.Replace("$", "").Replace(",", "")
                    TtlValue = Val(PriceValue)
                    If TtlValue > 0 Then
                        DgvHolding.Rows(e.RowIndex).Cells("ColPLPerShare").Style.ForeColor = Color.LightGreen
                    ElseIf TtlValue < 0 Then
                        DgvHolding.Rows(e.RowIndex).Cells("ColPLPerShare").Style.ForeColor = Color.Red
                    Else
                        DgvHolding.Rows(e.RowIndex).Cells("ColPLPerShare").Style.ForeColor = DgvHolding.RowsDefaultCellStyle.ForeColor
                    End If
                End If
            End If
        End If
        'Change and Pct Change
        If DgvHolding.Rows(e.RowIndex).Cells("Col_Change").Value IsNot Nothing Then
            PriceValue = DgvHolding.Rows(e.RowIndex).Cells("Col_Change").Value.ToString()
            If PriceValue IsNot Nothing Then
                If PriceValue.Length > 0 Then
                    PriceValue = PriceValue.Replace("$", "").Replace(",", "")
                    TtlValue = Val(PriceValue)
                    ' Col_PctChange takes its colour from the sign of Col_Change, not from its own
                    ' value.
                    If TtlValue > 0 Then
                        DgvHolding.Rows(e.RowIndex).Cells("Col_Change").Style.ForeColor = Color.LightGreen
                        DgvHolding.Rows(e.RowIndex).Cells("Col_PctChange").Style.ForeColor = Color.LightGreen
                    ElseIf TtlValue < 0 Then
                        DgvHolding.Rows(e.RowIndex).Cells("Col_Change").Style.ForeColor = Color.Red
                        DgvHolding.Rows(e.RowIndex).Cells("Col_PctChange").Style.ForeColor = Color.Red
                    Else
                        DgvHolding.Rows(e.RowIndex).Cells("Col_Change").Style.ForeColor = DgvHolding.RowsDefaultCellStyle.ForeColor
                        DgvHolding.Rows(e.RowIndex).Cells("Col_PctChange").Style.ForeColor = DgvHolding.RowsDefaultCellStyle.ForeColor
                    End If
                End If
            End If
        End If
        'newsage
        If DgvHolding.Rows(e.RowIndex).Cells("ColNewsAge").Value IsNot Nothing Then
            ' The news age must convert to an Integer, or CInt throws. An age of 1 or less gives
            ' brown, 2 to 3 dark orange, 4 to 10 dark green, and anything older keeps the default
            ' back colour; for example, an age of 3 turns ColNews dark orange.
            Dim IntX As Integer = CInt(CInt(DgvHolding.Rows(e.RowIndex).Cells("ColNewsAge").Value).ToString)
            Dim BColor As Color
            If IntX <= 1 Then
                BColor = Color.Brown
            ElseIf IntX > 1 And IntX <= 3 Then
                BColor = Color.DarkOrange
            ElseIf IntX > 3 And IntX <= 10 Then
                BColor = Color.DarkGreen
            Else
                BColor = DgvHolding.RowsDefaultCellStyle.BackColor
            End If
            DgvHolding.Rows(e.RowIndex).Cells("ColNews").Style.BackColor = BColor
            If IntX <= 10 Then
                ' ColNews is read with .ToString here, so it must hold a value whenever the age is
                ' 10 or less; the order grid reads it with Convert.ToString instead. A tooltip set
                ' earlier stays on the cell after the age passes 10.
                DgvHolding.Rows(e.RowIndex).Cells("ColNews").ToolTipText = DgvHolding.Rows(e.RowIndex).Cells("ColNews").Value.ToString
            End If
        End If
        ' Selection colours are set to the normal colours so that a selected row still shows the
        ' green, red and news colours instead of the selection highlight.
        e.CellStyle.SelectionForeColor = e.CellStyle.ForeColor
        e.CellStyle.SelectionBackColor = e.CellStyle.BackColor
    End Sub

    Private Sub dgvHolding_ColumnHeaderMouseClick(sender As Object, e As DataGridViewCellMouseEventArgs) Handles DgvHolding.ColumnHeaderMouseClick
    End Sub

    Private Sub DgvOrderStatus_CellFormatting(sender As Object, e As DataGridViewCellFormattingEventArgs) Handles DgvOrderStatus.CellFormatting
        If e.RowIndex < 0 Then Exit Sub
        ' Same news-age colour bands as the holdings grid. Rows without a news age are left as
        ' they are, and the selection colours are not changed here.
        If DgvOrderStatus.Rows(e.RowIndex).Cells("ColOrderNewsAge").Value Is Nothing Then Exit Sub
        Dim IntX As Integer = CInt(CInt(DgvOrderStatus.Rows(e.RowIndex).Cells("ColOrderNewsAge").Value).ToString)
        Dim BColor As Color
        If IntX <= 1 Then
            BColor = Color.Brown
        ElseIf IntX > 1 And IntX <= 3 Then
            BColor = Color.DarkOrange
        ElseIf IntX > 3 And IntX <= 10 Then
            BColor = Color.DarkGreen
        Else
            BColor = DgvOrderStatus.RowsDefaultCellStyle.BackColor
        End If
        DgvOrderStatus.Rows(e.RowIndex).Cells("ColOrderNews").Style.BackColor = BColor
        If IntX <= 10 Then
            DgvOrderStatus.Rows(e.RowIndex).Cells("ColOrderNews").ToolTipText = Convert.ToString(DgvOrderStatus.Rows(e.RowIndex).Cells("ColOrderNews").Value)
        End If
    End Sub
    ''' <summary>
    ''' Shared by both grids. While the left button is down, a move hands off to the drag helper.
    ''' Otherwise only the first move after entering a cell runs the hover logic.
    ''' </summary>
    Private Sub DgvHolding_CellMouseMove(sender As Object, e As DataGridViewCellMouseEventArgs) Handles DgvHolding.CellMouseMove, DgvOrderStatus.CellMouseMove
        If PublicVar_C.DragDropMouseDn Then
            SharedFunctions.DgvDrgDropGetSymbol(sender, e, PublicVar_C.DragDropMouseDn)
        Else
            If PublicVar_C.MouseEnterCell = False Then
                ' The flag is set before the header check, so even a move over a header blocks
                ' further hover work until the mouse leaves that cell.
                PublicVar_C.MouseEnterCell = True
                Dim DGV As DataGridView = CType(sender, DataGridView)
                If e.ColumnIndex < 0 Or e.RowIndex < 0 Then Exit Sub
                ' The symbol, row and column saved in PublicVar_C are read by the chart helpers
                ' outside this handler. They are stored even when the mouse is not over the symbol
                ' cell.
                Dim ColInd As Integer = SharedFunctions.Get_ColumnNum("Symbol", DGV)
                If DGV(ColInd, e.RowIndex).Value IsNot Nothing Then
                    PublicVar_C.ChartAbrSymbol = SharedFunctions.GetCellContentInDgvRow(DGV, e.RowIndex, "Symbol", ColInd)
                End If
                PublicVar_C.ChartAbrRowIndex = e.RowIndex
                PublicVar_C.ChartAbrColSymbol = ColInd

                ' The chart is only triggered when the mouse is over a non-empty cell in the
                ' Symbol column.
                If e.ColumnIndex = ColInd Then
                    If DGV(ColInd, e.RowIndex).Value IsNot Nothing Then
                        MoveMouseToShowChartAbr(DGV, PublicVar_C.ChartAbrRowIndex, ColInd, ColInd)
                    End If
                End If
            Else
                'MouseEnter cell has already been set to true, do not trigger again
            End If
        End If
    End Sub


    Private Sub DgvOrderStatus_CellMouseLeave(sender As Object, e As DataGridViewCellEventArgs) Handles DgvOrderStatus.CellMouseLeave, DgvHolding.CellMouseLeave
        ' Clearing the flag lets the next cell the mouse enters run the hover logic again.
        PublicVar_C.MouseEnterCell = False
        DelayToHideChartAbr()
    End Sub

    Private Sub DgvHolding_CellMouseDown(sender As Object, e As DataGridViewCellMouseEventArgs) Handles DgvHolding.CellMouseDown, DgvOrderStatus.CellMouseDown
        ' This is set before the header check, so a mouse-down with any button, including the
        ' right click that opens the context menu, sets the row the Buy and Sell items act on; a
        ' header row sets -1.
        If sender Is DgvHolding Then HoldingRowClicked = e.RowIndex
        If e.RowIndex < 0 Then Exit Sub
        If e.Button = MouseButtons.Left Then
            ' A left press on a data row starts drag mode, which CellMouseMove checks and
            ' CellMouseUp ends.
            PublicVar_C.DragDropMouseDn = True
        End If
    End Sub

    Private Sub DgvHolding_CellMouseUp(sender As Object, e As DataGridViewCellMouseEventArgs) Handles DgvHolding.CellMouseUp, DgvOrderStatus.CellMouseUp
        PublicVar_C.DragDropMouseDn = False
    End Sub

    Private Sub BtnClearActivity_Click(sender As Object, e As EventArgs)
        ListBoxEvents.Items.Clear()
    End Sub
    Private Sub ToolStripCancelOrder_Click(sender As Object, e As EventArgs) Handles ToolStripCancelOrder.Click
        ' SourceControl is the control the context menu was opened over. The row used is its
        ' CurrentRow, not the row under the right click.
        Dim dgv As DataGridView = CType(CxtMenuOrderStatus.SourceControl, DataGridView)
        If dgv.CurrentRow IsNot Nothing Then
            Dim dgvr As DataGridViewRow = dgv.CurrentRow
            CancelCurrentRowOrder(dgvr)
        End If
    End Sub

    Private Sub BUYToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles BuyToolStripMenuItem.Click
        ' The row comes from HoldingRowClicked, which the preceding mouse-down set, rather than
        ' from CurrentRow.
        Dim dgv As DataGridView = CType(CxtMenuHoldings.SourceControl, DataGridView)
        If HoldingRowClicked >= 0 Then
            ' The control's Left and Top are passed on as the position for the new-order window.
            GetNewOrderInfo("Buy", dgv.Rows(HoldingRowClicked), Me.Left, Me.Top)
        End If
    End Sub
    Private Sub SELLToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SellToolStripMenuItem.Click
        Dim dgv As DataGridView = CType(CxtMenuHoldings.SourceControl, DataGridView)
        If HoldingRowClicked >= 0 Then
            GetNewOrderInfo("Sell", dgv.Rows(HoldingRowClicked), Me.Left, Me.Top)
        End If
    End Sub
    '==========================================================================================================================================================================================
    Public Sub GetNewOrderInfo(NewOrderAction As String, ByRef CurrentRow As DataGridViewRow, NewOrderWindowLeft As Long, NewOrderWindowTop As Long)
        Dim i As Single
    End Sub
    '==========================================================================================================================================================================================

    Private Sub BtnClearActivity_Click_1(sender As Object, e As EventArgs) Handles BtnClearActivity.Click
        ListBoxEvents.Items.Clear()
    End Sub

    Private Sub ListBoxEvents_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ListBoxEvents.SelectedIndexChanged

    End Sub

    Private Sub DgvHolding_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles DgvHolding.CellContentClick

    End Sub
    Private Sub DgvHolding_SortCompare(sender As Object, e As DataGridViewSortCompareEventArgs) Handles DgvHolding.SortCompare
        GridSortByVal(e)
    End Sub
    ''' <summary>
    ''' Compares two cells by numeric value once formatting is removed. The characters "," "$" "%"
    ''' ":" and spaces and the arrow marks are stripped first. For example, "9:30" becomes 930 and
    ''' sorts before "10:05", which becomes 1005. If either value is Nothing, or either result is
    ''' not numeric, Handled stays False and the grid uses its own comparison.
    ''' </summary>
    Sub GridSortByVal(ByRef e As DataGridViewSortCompareEventArgs)
        If (e.CellValue1 Is Nothing) Or (e.CellValue2 Is Nothing) Then Exit Sub
        Dim Str1 As String = Replace(e.CellValue1.ToString, ",", "")
        Str1 = Replace(Str1, "$", "")
        Str1 = Replace(Str1, "%", "")
        Str1 = Replace(Str1, ":", "")
        Str1 = Replace(Str1, " ", "")
        Str1 = Replace(Str1, "🔺", "")
        Str1 = Replace(Str1, "🔻", "")
        ' InStr counts from 1, so a leading minus sign is kept. A dash at position 3 or later is
        ' taken as a separator and every dash is removed, so "12-34" compares as 1234. A dash at
        ' position 2 is kept, so "5-3" is not numeric and falls back to the grid's own comparison.
        If InStr(Str1, "-") >= 3 Then Str1 = Replace(Str1, "-", "")
        Dim Str2 As String = Replace(e.CellValue2.ToString, ",", "")
        Str2 = Replace(Str2, "$", "")
        Str2 = Replace(Str2, "%", "")
        Str2 = Replace(Str2, ":", "")
        Str2 = Replace(Str2, " ", "")
        Str2 = Replace(Str2, "🔺", "")
        Str2 = Replace(Str2, "🔻", "")
        If InStr(Str2, "-") >= 3 Then Str2 = Replace(Str2, "-", "")

        ' Val returns a Double, so equal values such as "1.50" and "1.5" give SortResult 0.
        If IsNumeric(Str1) And IsNumeric(Str2) Then
            If Val(Str1) < Val(Str2) Then
                e.SortResult = -1
            ElseIf Val(Str1) = Val(Str2) Then
                e.SortResult = 0
            Else
                e.SortResult = 1
            End If
            e.Handled = True
        End If
    End Sub

    Private Sub dgvOrderStatus_SortCompare(sender As Object, e As DataGridViewSortCompareEventArgs) Handles DgvOrderStatus.SortCompare
        GridSortByVal(e)
    End Sub
    Private Sub ShowInWindow1ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles Menu_ShowInWindows_1.Click, Menu_ShowInWindows_2.Click, Menu_ShowInWindows_3.Click, Menu_ShowInWindows_4.Click, Menu_ShowInWindows_5.Click, Menu_ShowInWindows_6.Click, Menu_ShowInWindows_7.Click, Menu_ShowInWindows_8.Click, Menu_ShowInWindows_9.Click, Menu_ShowInWindows_10.Click, Menu_ShowInWindow_1.Click, Menu_ShowInWindow_2.Click, Menu_ShowInWindow_3.Click, Menu_ShowInWindow_4.Click, Menu_ShowInWindow_5.Click, Menu_ShowInWindow_6.Click, Menu_ShowInWindow_7.Click, Menu_ShowInWindow_8.Click, Menu_ShowInWindow_9.Click, Menu_ShowInWindow_10.Click
        ' Items from both context menus come here. The item's Name, not its Text, is passed on,
        ' together with the grid whose context menu holds the item.
        Dim MenuItem As ToolStripMenuItem = CType(sender, ToolStripMenuItem)
        Dim MenuName As String = MenuItem.Name
        ' Only items owned directly by the order grid's context menu go to the order grid; every
        ' other item goes to the holdings grid. The Menu_ShowInWindow items also run the empty
        ' handler at the end of the class.
        If MenuItem.Owner Is CxtMenuOrderStatus Then
            GridOP.ShowMouseRowInDetailForm(MenuName, Me.DgvOrderStatus)
        Else
            GridOP.ShowMouseRowInDetailForm(MenuName, Me.DgvHolding)
        End If
    End Sub

    Private Sub ShowAccountMouseRowInDetailForm(ByRef MenuName As String, ByRef Grid As DataGridView)

    End Sub

    Private Sub DgvOrderStatus_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles DgvOrderStatus.CellContentClick

    End Sub

    Private Sub Btn_EditAccountHoldings_Click(sender As Object, e As EventArgs) Handles Btn_EditAccountHoldings.Click
        With Btn_EditAccountHoldings
            ' Tag holds the mode as text, "0" for read-only and "1" for editing, so it must start
            ' as text or ToString fails. Any value other than "0" counts as editing and switches
            ' back to read-only.
            If .Tag.ToString = "0" Then
                .Tag = "1"
                .Text = "Save"
                With DgvHolding
                    ' Allowing added rows shows the placeholder new row, which
                    ' CancelCurrentRowOrder skips. EditOnKeystrokeOrF2 starts editing on typing or
                    ' F2, while EditProgrammatically blocks edits by the user.
                    .AllowUserToAddRows = True
                    .AllowUserToDeleteRows = True
                    .EditMode = DataGridViewEditMode.EditOnKeystrokeOrF2
                End With
            Else
                .Tag = "0"
                .Text = "Edit"
                With DgvHolding
                    .AllowUserToAddRows = False
                    .AllowUserToDeleteRows = False
                    .EditMode = DataGridViewEditMode.EditProgrammatically
                End With
            End If
        End With
    End Sub

    Private Sub Btn_EditAccountOrders_Click(sender As Object, e As EventArgs) Handles Btn_EditAccountOrders.Click
        With Btn_EditAccountOrders
            If .Tag.ToString = "0" Then
                .Tag = "1"
                .Text = "Save"
                ' Dgv_OrderStatus is the same object as DgvOrderStatus, assigned in the
                ' constructor.
                With Dgv_OrderStatus
                    .AllowUserToAddRows = True
                    .AllowUserToDeleteRows = True
                    .EditMode = DataGridViewEditMode.EditOnKeystrokeOrF2
                End With
            Else
                .Tag = "0"
                .Text = "Edit"
                With Dgv_OrderStatus
                    .AllowUserToAddRows = False
                    .AllowUserToDeleteRows = False
                    .EditMode = DataGridViewEditMode.EditProgrammatically
                End With
            End If
        End With
    End Sub

    Private Sub DgvHolding_DataError(sender As Object, e As DataGridViewDataErrorEventArgs) Handles DgvHolding.DataError
        ' Handling DataError stops the grid from showing its own error dialog. The
        ' null-conditional operator keeps the message building from failing when no exception is
        ' attached.
        ShowMsgHandler.ShowErrorMsg("The error is from account holding DgvHolding" & vbCrLf _
                & "Row:" & e.RowIndex & " Col:" & e.ColumnIndex & " " & e.Exception?.Message)
    End Sub

    Private Sub DgvOrderStatus_DataError(sender As Object, e As DataGridViewDataErrorEventArgs) Handles DgvOrderStatus.DataError
        ShowMsgHandler.ShowErrorMsg("The error is from account OrderStatus dgv" & vbCrLf _
                & "Row:" & e.RowIndex & " Col:" & e.ColumnIndex & " " & e.Exception?.Message)
    End Sub

    ''' <summary>
    ''' Runs together with ShowInWindow1ToolStripMenuItem_Click for the same items and adds nothing
    ''' to it.
    ''' </summary>
    Private Sub ShowInWindow1ToolStripMenuItem1_Click(sender As Object, e As EventArgs) Handles Menu_ShowInWindow_1.Click, Menu_ShowInWindow_2.Click, Menu_ShowInWindow_3.Click, Menu_ShowInWindow_4.Click, Menu_ShowInWindow_5.Click, Menu_ShowInWindow_6.Click, Menu_ShowInWindow_7.Click, Menu_ShowInWindow_8.Click, Menu_ShowInWindow_9.Click, Menu_ShowInWindow_10.Click

    End Sub
End Class
