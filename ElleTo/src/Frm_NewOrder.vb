' A single reused form for entering an order, either a manual Buy/Sell that goes straight to
' PlaceOrder or a scripted auto order added to AutoTradeList and the auto-order grid. Both paths
' read the same controls into a new Class_Order: strip "$" and "," from the price, convert a
' dollar quantity into a share count, and stamp a millisecond-timestamped OrderIdAtom. Closing
' only hides the form. The cross-trade checkbox is set back to checked after each send, so turning
' the block off applies to one order at a time.
Imports System.Windows.Forms.VisualStyles.VisualStyleElement
Imports Newtonsoft.Json
Imports ElleTo.LibStruct_C
Imports System.Windows.Forms

Public Class Frm_NewOrder
    Public Property BlockCrossTrade As Boolean = True
    Private Sub FrmOrderNew_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Load runs once per instance, because a user close is turned into a hide.
        FormsCollection.Forms.Add(Me)
    End Sub
    Private Sub FrmOrderNew_FormClosing(sender As Object, e As FormClosingEventArgs) Handles MyBase.FormClosing
        ' Closing by the user only hides the form, so the same instance and its field values carry
        ' over to the next order.
        If e.CloseReason = CloseReason.UserClosing Then
            e.Cancel = True
            Me.Hide()
        End If
    End Sub
    Private Sub BtnSendOrder_Click(sender As Object, e As EventArgs) Handles Btn_Sell.Click, Btn_Buy.Click
        Dim o = New Class_Order()
        Dim s As SecurityClass
        Dim b As Single

        Dim price = Replace(Txt_OrderPrice.Text.Trim, "$", "")
        price = Replace(price, ",", "")
        Try
            ' The implicit String-to-Single conversion throws on empty or non-numeric text, which
            ' is what the Catch relies on.
            b = price
        Catch ex As Exception
            ShowErrorMsg("Price must be a number!")
            Exit Sub
        End Try

        With o
            .AccountName = Cmb_Account_NewOrder.Text.Trim
            .Symbol = TxtSymbol_NewOrder.Text.Trim
            ' An empty symbol, or one GetSecurityFromSymbol cannot resolve, ends the click
            ' silently with the form still open.
            If .Symbol.Length <= 0 Then Exit Sub
            s = GetSecurityFromSymbol(.Symbol, False)
            If s Is Nothing Then Exit Sub
            .ExChange = s.ExChange
            .SubExChange = s.SubExChange
            .OrderType = Cmb_OrderType.Text
            .OrderPrice = price
            If Cmb_OrderQtyUnit.Text.ToUpper = "DOLLARS" Then
                ' Zero and negative prices both get the "cannot be zero" message.
                If b > 0 Then
                    Try
                        ' The dollar amount is rounded to a whole number before dividing, and the
                        ' quotient is rounded again. For example, "$1,000" at price 12.5 gives
                        ' 1000 / 12.5 = 80 shares, and 1000 at price 3 gives 333.
                        .QtyOrder = CStr(CLng(CLng(Txt_OrderQty.Text.Trim.Replace(",", "").Replace("$", "")) / b))
                    Catch ex As Exception
                        ShowErrorMsg("Quantity must be a number!")
                        Exit Sub
                    End Try
                Else
                    ShowErrorMsg("Price cannot be zero!")
                    Exit Sub
                End If
            Else
                ' A share quantity is not checked as numeric here.
                .QtyOrder = Replace(Txt_OrderQty.Text.Trim, ",", "")
            End If
            .Duration = Cmb_OrderDuration.Text

            ' The late-bound sender name decides the side. Only a control whose name contains
            ' "Buy" produces a buy; any other sender is a sell.
            If InStr(sender.name, "Buy") > 0 Then
                .OrderAction = "Buy"
            Else
                .OrderAction = "Sell"
            End If

            .OrderSubmitTime = Now.ToString("yyyyMMddHHmmssfff")
            ' The "M" prefix plus a millisecond timestamp is also the key under which the order is
            ' stored in NewOrderList.
            .OrderIdAtom = "M" & .OrderSubmitTime
            .CheckCrossTrade = Chk_BlockCrossTrade.Checked
            .QtyRemain = .QtyOrder
            .Reason = TxtOrderReason.Text.Trim
        End With

        NewOrderList.Add(o, o.OrderIdAtom)

        ' The form is hidden before PlaceOrder runs, so the user sees it close even while the send
        ' is in progress.
        Me.Hide()
        PlaceOrder(o, "New")
        '发送完就改回默认
        If Not Chk_BlockCrossTrade.Checked Then Chk_BlockCrossTrade.Checked = True
    End Sub
    '添加订单
    Private Sub BtnAddAutoOrder_Click(sender As Object, e As EventArgs) Handles BtnAddAutoOrder.Click
        Dim o = New Class_Order()
        ' Users whose CanAutoTrade flag is "F" get no message; the click just does nothing.
        If PublicVar_C.User.CanAutoTrade = "F" Then Exit Sub

        Dim s As SecurityClass
        Dim price = Replace(Txt_OrderPrice.Text.Trim, "$", "")
        price = Replace(price, ",", "")
        Dim b As Single
        Try
            b = price
        Catch ex As Exception
            ShowErrorMsg("Price must be a number!")
            Exit Sub
        End Try

        With o
            .IsAutoOrder = True
            .OrderAction = Cmb_OrderAction.Text

            .AccountName = Cmb_Account_NewOrder.Text.Trim
            .Symbol = TxtSymbol_NewOrder.Text.Trim
            s = GetSecurityFromSymbol(.Symbol, False)
            If s Is Nothing Then Exit Sub
            .ExChange = s.ExChange
            .SubExChange = s.SubExChange
            .OrderType = Cmb_OrderType.Text
            .OrderPrice = price
            If Cmb_OrderQtyUnit.Text.ToUpper = "DOLLARS" Then
                If b > 0 Then
                    Try
                        .QtyOrder = CStr(CLng(CLng(Txt_OrderQty.Text.Trim.Replace(",", "").Replace("$", "")) / b))
                    Catch ex As Exception
                        ShowErrorMsg("Quantity must be a number!")
                        Exit Sub
                    End Try
                Else
                    ShowErrorMsg("Price cannot be zero!")
                    Exit Sub
                End If
            Else
                .QtyOrder = Replace(Txt_OrderQty.Text.Trim, ",", "")
            End If
            .Duration = Cmb_OrderDuration.Text
            .OrderSubmitTime = Now.ToString("yyyyMMddHHmmssfff")
            .OrderIdAtom = "M" & .OrderSubmitTime
            .CheckCrossTrade = Chk_BlockCrossTrade.Checked
            .QtyRemain = .QtyOrder
            .Reason = TxtOrderReason.Text.Trim

            ' The sequence counter makes IDs created in the same millisecond distinct. It advances
            ' even when the script check below rejects the order.
            OrderIdAtomSequence += 1
            ' This replaces the "M" ID set above with an "A"-prefixed one.
            .OrderIdAtom = "A" & .OrderSubmitTime & "_" & OrderIdAtomSequence
            .OrderOpenCondition = RtxtAutoOrderOpenCondition.Text.Trim
            .ScriptType = CmbScriptType_NewOrder.Text.Trim
        End With

        Dim b1 = ChkScriptAlertCondition(s, o.OrderOpenCondition, o.ScriptType)
        ' Any result containing "Invalid", ignoring case, rejects the order. In that case it is
        ' not added anywhere and the form stays visible so the user can edit it.
        If Not InStr(b1, "Invalid", CompareMethod.Text) > 0 Then
            s.HasAutoOrder = True
            AutoTradeList.Add(o)
            'request L1 data
            TryReqL1Data(o.Symbol, s, MainForm_ATM.Panel_AutoTrade.Dgv_AutoOrders.Tag.ToString)
            '请求fd，包含price电池
            If Not s.Got_FD_Info Then MsgSendToServer_DC.SendFDReqToServer_DC(s.Symbol)
            MainForm_ATM.UI_AddAutoOrderToDgv(o)
            Me.Hide()
        End If
        '发送完就改回默认
        If Not Chk_BlockCrossTrade.Checked Then Chk_BlockCrossTrade.Checked = True
    End Sub
    Private Sub BtnCancelAutoOrder_Click(sender As Object, e As EventArgs) Handles BtnCancelAutoOrder.Click
        Me.Hide()
    End Sub

    Private Sub Frm_NewOrder_Resize(sender As Object, e As EventArgs) Handles Me.Resize
    End Sub

    ''' <summary>
    ''' Orders read the checkbox directly. Setting Checked back to True here, or after a send,
    ''' re-enters this handler through the Checked branch, so no dialog appears for those changes.
    ''' </summary>
    Private Sub Chk_BlockCrossTrade_CheckedChanged(sender As Object, e As EventArgs) Handles Chk_BlockCrossTrade.CheckedChanged
        If Chk_BlockCrossTrade.Checked Then
            BlockCrossTrade = True
        Else
            Dim sel As Integer
            sel = MessageBox.Show("取消该功能后，可能会有潜在的CrossTrade风险！" & vbCrLf & "确定本次交易取消防CrossTrade功能吗？",
                                  "CrossTrade风险！！",
                                   MessageBoxButtons.YesNoCancel,
                                   MessageBoxIcon.Warning,
                                   MessageBoxDefaultButton.Button1,
                                   MessageBoxOptions.ServiceNotification)
            ' Only Yes accepts turning the block off. No, Cancel or closing the dialog restores
            ' the check.
            If sel <> DialogResult.Yes Then
                Chk_BlockCrossTrade.Checked = True
            Else
                BlockCrossTrade = False
            End If
        End If

    End Sub
End Class
