' A WinForms control for creating, editing, removing and inspecting automatic orders held in the
' shared AutoTradeList, with the Dgv_AutoOrders grid showing them. Clicking a grid row copies its
' cells into the input fields, and Save writes those fields back to the matching unsubmitted
' order. Add builds a new order from the same fields. Add and Save both validate the open
' condition with ChkScriptAlertCondition before changing anything, then request level-1 data,
' evaluate the order with ChkAutoTradeOrderCondition and persist the whole list with
' SaveAutoTradeListToFile_C. Grid rows and list entries are matched by the OrderIdAtom string
' stored in the ColOrderAtomId column.
Imports System.Windows.Forms.VisualStyles.VisualStyleElement.Tab
Imports AccountInfoCtrl
Imports CSharpAPI_Lib

Public Class Ctrl_AutoTrade
    Private Sub Btn_AutoOrder_Add_Click(sender As Object, e As EventArgs) Handles Btn_AutoOrder_Add.Click
        Dim newAutoOrder As New Class_Order

        ' Only the exact value "F" blocks the user; any other value of CanAutoTrade lets the order
        ' through.
        If PublicVar_C.User.CanAutoTrade = "F" Then
            MessageBox.Show("User has no AutoTrade right!", "", MessageBoxButtons.OK, MessageBoxIcon.Warning, MessageBoxDefaultButton.Button1, MessageBoxOptions.ServiceNotification)
            Exit Sub

        Else
            With newAutoOrder
                .IsAutoOrder = True
                .AccountName = CmbAccount_AutoOrder.Text.Trim
                .Symbol = TxtSymbol_AutoOrder.Text.Trim
                .OrderAction = CmbAction_AutoOrder.Text
                .ExChange = CmbExChange_AutoOrder.Text.Trim
                .QtyOrder = TxtShares_AutoOrder.Text.Trim
                ' Nothing has filled yet, so the remaining quantity starts equal to the ordered
                ' quantity.
                .QtyRemain = .QtyOrder
                .OrderType = CmbOrderType_AutoOrder.Text.Trim
                .Duration = CmbGoodTill_AutoOrder.Text.Trim
                .OrderPrice = TxtOrderPrice_AutoOrder.Text.Trim
                .OrderSubmitTime = Now.ToString("yyyyMMddHHmmssfff")
                ' The counter is bumped before validation, so a rejected order still uses up a
                ' number. It keeps ids distinct when two orders share the same millisecond
                ' timestamp: with the counter going from 4 to 5, the id is "A", the 17-digit
                ' timestamp, then "_5".
                OrderIdAtomSequence += 1
                .OrderIdAtom = "A" & .OrderSubmitTime & "_" & OrderIdAtomSequence
                .CheckCrossTrade = ChkCrossTrade_NewOrder.Checked
                .OrderOpenCondition = RtxtAutoOrderOpenCondition.Text.Trim
                .ScriptType = CmbScriptType_AutoTrade.Text
                .Reason = TxtOrderReason_Auto.Text.Trim

                .Submitted = False

                Dim CurSec As SecurityClass = GetSecurityFromSymbol(.Symbol, False)
                Dim OrderConId As String
                ' Any returned text containing "Invalid", in any letter case, counts as a
                ' rejection. The order is then abandoned before it reaches the list, the grid or
                ' the file.
                OrderConId = ChkScriptAlertCondition(CurSec, .OrderOpenCondition, .ScriptType)
                If InStr(OrderConId, "Invalid", CompareMethod.Text) > 0 Then
                    Exit Sub
                End If
                ' The security is flagged only after the condition has passed validation.
                CurSec.HasAutoOrder = True

                ' The order is added to the list before the grid, the data request and the
                ' condition check, and saving comes last, so the written file includes the new
                ' order.
                AutoTrading.AutoTradeList.Add(newAutoOrder)

                PublicVar_C.MainForm_ATM.UI_AddAutoOrderToDgv(newAutoOrder)

                ' Dgv_AutoOrders.Tag must be set, because ToString is called on it here.
                TryReqL1Data(newAutoOrder.Symbol, CurSec, Dgv_AutoOrders.Tag.ToString)

                ' "New" marks a freshly created order; the Save handler passes "Exist" for an
                ' edited one.
                ChkAutoTradeOrderCondition(newAutoOrder, CurSec, OrderConId, "New")

                SaveAutoTradeListToFile_C()
            End With
        End If
    End Sub

    Private Sub Btn_AutoTrade_Remove_Click(sender As Object, e As EventArgs) Handles Btn_AutoTrade_Remove.Click
        If Dgv_AutoOrders.SelectedRows.Count > 0 Then

            ' The loop walks backwards so RemoveAt cannot shift an index not yet visited, and it
            ' stops at the first order whose id matches the selected row.
            Dim OrderIdAtom As String = Dgv_AutoOrders.SelectedRows.Item(0).Cells("ColOrderAtomId").Value.ToString
            For i As Integer = AutoTradeList.Count - 1 To 0 Step -1
                Dim auto As Class_Order = AutoTradeList(i)
                If auto.OrderIdAtom = OrderIdAtom Then
                    AutoTradeList.RemoveAt(i)

                    ' Removing a submitted order only drops it locally, so the user is told to
                    ' cancel the live order at the market.
                    If auto.Submitted = True Then
                        ShowAlertMsg("Need to Cancel the Auto order sent to market manually!")
                    End If
                    Exit For
                End If
            Next

            ' The grid row is removed even when no list entry matched its id.
            Dgv_AutoOrders.Rows.Remove(Dgv_AutoOrders.SelectedRows.Item(0))

            SaveAutoTradeListToFile_C()
        End If

    End Sub

    Private Sub BtnSaveAutoOrders_Click(sender As Object, e As EventArgs) Handles BtnSaveAutoOrders.Click

        Dim Temp As String = ""
        Dim FilteredCondition As String
        Dim CurSec As SecurityClass

        If PublicVar_C.User.CanAutoTrade = "F" Then
            Exit Sub
        End If

        If Dgv_AutoOrders.SelectedRows.Count > 0 Then

            Dim OrderIdAtom As String = Dgv_AutoOrders.SelectedRows.Item(0).Cells("ColOrderAtomId").Value.ToString

            ' Only properties of the matched order change inside this loop; the list itself is not
            ' modified, so For Each stays valid.
            For Each OrderFromCtrl As Class_Order In AutoTradeList
                With OrderFromCtrl
                    If .OrderIdAtom = OrderIdAtom Then
                        If .Submitted = False Then

                            ' The symbol comes from the text box, not from the stored order, so an
                            ' edit can move the order to another security. This handler leaves the
                            ' earlier security's HasAutoOrder flag untouched.
                            Dim Symbol As String = TxtSymbol_AutoOrder.Text.Trim
                            CurSec = GetSecurityFromSymbol(Symbol, False)

                            Temp = RtxtAutoOrderOpenCondition.Text
                            Dim ScriptType As String = CmbScriptType_AutoTrade.Text.Trim
                            FilteredCondition = ChkScriptAlertCondition(CurSec, Temp, ScriptType)
                            If InStr(FilteredCondition, "Invalid", CompareMethod.Text) > 0 Then
                                Exit Sub
                            End If

                            .IsAutoOrder = True
                            .AccountName = CmbAccount_AutoOrder.Text.Trim
                            .Symbol = Symbol
                            .OrderAction = CmbAction_AutoOrder.Text
                            .ExChange = CmbExChange_AutoOrder.Text.Trim
                            .QtyOrder = TxtShares_AutoOrder.Text.Trim
                            .QtyRemain = .QtyOrder
                            .OrderType = CmbOrderType_AutoOrder.Text.Trim
                            .Duration = CmbGoodTill_AutoOrder.Text.Trim
                            .OrderPrice = TxtOrderPrice_AutoOrder.Text.Trim
                            ' The submit time is refreshed on every save, but OrderIdAtom is kept,
                            ' so the grid row still matches this order.
                            .OrderSubmitTime = Now.ToString("yyyyMMddHHmmssfff")
                            .CheckCrossTrade = ChkCrossTrade_NewOrder.Checked
                            .OrderOpenCondition = Temp
                            .ScriptType = ScriptType

                            .Reason = TxtOrderReason_Auto.Text.Trim

                            CurSec.HasAutoOrder = True

                            .Submitted = False
                            TryReqL1Data(.Symbol, CurSec, Dgv_AutoOrders.Tag.ToString)
                            ' The request to SendFDReqToServer_DC goes out only when Got_FD_Info
                            ' is still False for this security.
                            If CurSec.Got_FD_Info = False Then
                                SendFDReqToServer_DC(CurSec.Symbol)
                            End If
                            ChkAutoTradeOrderCondition(OrderFromCtrl, CurSec, FilteredCondition, "Exist")
                            SaveAutoTradeListToFile_C()
                        Else
                            ' Once an order has been submitted, it can no longer be edited here.
                            MessageBox.Show("Order was submitted, cannot be modified!", "", MessageBoxButtons.OK, MessageBoxIcon.Warning, MessageBoxDefaultButton.Button1, MessageBoxOptions.ServiceNotification)
                        End If
                        Exit For
                    End If
                End With
            Next

        End If

    End Sub

    Private Sub Btn_CloseAutoTrade_Click(sender As Object, e As EventArgs) Handles Btn_CloseAutoTrade.Click
        ' The control is hidden, not disposed, so its fields and grid keep their contents for the
        ' next time it is shown.
        Me.Visible = False
    End Sub
    Private Sub DgvAutoOrders_CellMouseClick(sender As Object, e As DataGridViewCellMouseEventArgs) Handles Dgv_AutoOrders.CellMouseClick

        ' A click on the column header row gives RowIndex -1, which has no order behind it.
        If e.RowIndex < 0 Then
            Exit Sub
        End If
        Dim drx As DataGridViewRow = Dgv_AutoOrders.Rows(e.RowIndex)
        With drx
            .Selected = True
            CmbAccount_AutoOrder.Text = .Cells("ColOrderAccountName").Value.ToString
            TxtSymbol_AutoOrder.Text = .Cells("ColOrderSymbol").Value.ToString
            CmbAction_AutoOrder.Text = .Cells("ColOrderAction").Value.ToString
            CmbExChange_AutoOrder.Text = .Cells("ColOrderExChange").Value.ToString
            LblSubmitTime.Text = "Submit Time:  " & .Cells("ColSubmitTime").Value.ToString
            TxtShares_AutoOrder.Text = .Cells("ColQtyOrder").Value.ToString
            TxtOrderPrice_AutoOrder.Text = .Cells("ColOrderPrice").Value.ToString
            CmbOrderType_AutoOrder.Text = .Cells("ColOrderType").Value.ToString
            CmbGoodTill_AutoOrder.Text = .Cells("ColOrderDuration").Value.ToString
            CmbScriptType_AutoTrade.Text = .Cells("ColScript_AutoOrder").Value.ToString
            RtxtAutoOrderOpenCondition.Text = .Cells("ColOpenCondition").Value.ToString
            TxtOrderReason_Auto.Text = .Cells("ColOrderReason").Value.ToString

            ' The Boolean flag is compared in its string form "True". Submitted orders get a
            ' read-only open condition, which matches the Save handler's refusal to edit them.
            If drx.Cells("ColSubmitted").Value.ToString = "True" Then
                RtxtAutoOrderOpenCondition.Enabled = False
            Else
                RtxtAutoOrderOpenCondition.Enabled = True
            End If
        End With

        If e.Button = MouseButtons.Left Then
        ElseIf e.Button = MouseButtons.Right Then
        End If

    End Sub
    Private Sub TxtSymbol_AutoOrder_DragEnter(sender As Object, e As DragEventArgs) Handles TxtSymbol_AutoOrder.DragEnter
        ' Only text drops are accepted, and they are shown as a copy.
        If e.Data.GetDataPresent(DataFormats.Text) = True Then
            e.Effect = DragDropEffects.Copy
        Else
            e.Effect = DragDropEffects.None
        End If
    End Sub

    Private Sub TxtSymbol_AutoOrder_DragDrop(sender As Object, e As DragEventArgs) Handles TxtSymbol_AutoOrder.DragDrop
        Dim str As String
        str = e.Data.GetData(DataFormats.Text).ToString
        If Not str Is Nothing Then
            TxtSymbol_AutoOrder.Text = str
        End If
    End Sub

    Private Sub DgvAutoOrders_DataError(sender As Object, e As DataGridViewDataErrorEventArgs) Handles Dgv_AutoOrders.DataError
        ' Because this event is handled, the grid's default error dialog is replaced by a message
        ' giving the grid tag, the row and column, and the full exception.
        ShowErrorMsg("The error is from Dgv_AutoOrders tag=" & Dgv_AutoOrders.Tag.ToString & vbCrLf &
                    "Row:" & e.RowIndex & " Col:" & e.ColumnIndex & " " & e.Exception.ToString)
    End Sub
End Class
