Public Class Frm_ModifyOrder
    Private Sub FrmModifyOrder_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Load runs once per instance, since closing only hides the form.
        PublicVar_C.FormsCollection.Forms.Add(Me)
    End Sub

    Private Sub BtnOrderBuy_Click(sender As Object, e As EventArgs) Handles BtnModifySubmit.Click
        ToModifyOrder()
        ' Ends the dialog (under Mono a modal dialog ended by Hide left the main window disabled).
        Me.DialogResult = DialogResult.OK
    End Sub
    Private Sub ToModifyOrder()
        Dim Oneorder As New Class_Order
        With Oneorder
            .AccountName = Me.TxtOrderAccountName.Text.Trim
            .OrderAction = Me.TxtOrderAction.Text.Trim
            .OrderIdBroker = Me.TxtOrderID.Text.Trim
            .OrderStatus = Me.TxtOrderStatus.Text.Trim
            .Symbol = Me.TxtOrderSymbol.Text.Trim
            .ExChange = Me.TxtExchange.Text.Trim
            .QtyOrder = Me.TxtOrderShares.Text.Trim
            .QtyRemain = Me.TxtQtyRemain.Text.Trim
            .OrderType = Me.CmbOrderType.Text.Trim
            .Duration = Me.CmbOrderGoodTill.Text.Trim
            .OrderPrice = Me.TxtOrderPrice.Text.Trim
            ' The 17-digit local timestamp goes down to milliseconds and sorts as text in time
            ' order.
            .OrderSubmitTime = Now.ToString("yyyyMMddHHmmssfff")
            .CheckCrossTrade = Me.ChkCrossTrade.Checked
        End With
        Me.LblSubmitTime.Text = Oneorder.OrderSubmitTime


        OrderProcess.PlaceOrder(Oneorder, "Modify")
    End Sub

    Private Sub FrmOrderModify_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        ' Cancelling the close and hiding keeps this instance and its fields alive for reuse, so
        ' the close box never disposes the form. A modal dialog (ShowDialog) closes as it is: it
        ' is not disposed, and under Mono one hidden instead left the main window disabled.
        If Me.Modal Then Exit Sub
        If e.CloseReason = CloseReason.UserClosing Then
            e.Cancel = True
            Me.Hide()
        End If
    End Sub
End Class
