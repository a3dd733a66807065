' Handles order entry and order-status updates for a Windows Forms trading front end. Chart clicks
' and grid rows prefill the new-order and modify-order forms. PlaceOrder does the sending: it asks
' for confirmation, runs a cross-trade check on new and modified orders, and sends a comma-joined
' command to the broker client that hosts the order's account. Row cancels and bulk cancels also
' go through PlaceOrder. Broker replies arrive at ProcessNewOrderStatusMsg, which writes the
' broker id and status onto the matching entry of NewOrderList. AccountList_ATM, keyed by account
' name, supplies the host id and order lists for both sending and bulk cancelling.
Imports System.Drawing.Text
Imports System.Net.Http
Imports CSharpAPI_Lib
Imports CSharpAPI_Lib.DataClass
Imports Newtonsoft.Json

Module OrderProcess
    ''' <summary>
    ''' Searched by OrderIdAtom when a status reply arrives; every item must be a Class_Order, since
    ''' the reply loop casts each one.
    ''' </summary>
    Public NewOrderList As New Collection
    Public OrderIdAtomSequence As Integer
    ''' <summary>
    ''' Opens the new-order form preset to the symbol, placed at 100,100 and kept TopMost so it
    ''' stays above the chart or list it was opened from.
    ''' </summary>
    Public Sub NewOrderFromChartOrList(ByVal Symbol As String)
        Frm_NewOrder.Show()
        With Frm_NewOrder
            .TxtSymbol_NewOrder.Text = Symbol
            .Left = 100
            .Top = 100
            .BringToFront()
            .TopMost = True

        End With
    End Sub
    ''' <summary>
    ''' Copies a price picked on a chart into the order form only when the form's trimmed symbol
    ''' equals the chart's symbol, so a click on another security's chart leaves the price alone.
    ''' The Single is turned into text before FormatPrice.
    ''' </summary>
    Public Sub GotChartMousePositionPrice_NewOrderWindow(ByVal MousePositionPrice As Single, ByVal Symbol As String)
        With Frm_NewOrder
            If .TxtSymbol_NewOrder.Text.Trim = Symbol Then
                .Txt_OrderPrice.Text = FormatPrice(MousePositionPrice.ToString)
            End If
        End With
    End Sub
    ''' <summary>
    ''' PlaceType selects the command: NEW, MODIFY or CANCEL in any letter case for the message,
    ''' though the cancel prompt only recognises "CANCEL" and "Cancel". Because the order is ByRef,
    ''' the caller sees both a CrossTradeRejected status and the Submitted flag set after sending.
    ''' </summary>
    Public Sub PlaceOrder(ByRef ToPlaceOrder As Class_Order, ByVal PlaceType As String)

        ' Prompts apply to manual orders, and to automatic ones only when
        ' AutoTradeNeedConfirmation is on; answering No leaves without sending. Order types other
        ' than limit or market, in either spelling, get no prompt.
        If ToPlaceOrder.IsAutoOrder = False Or AtomSettings.OrderSettings.AutoTradeNeedConfirmation Then
            If PlaceType = "CANCEL" Or PlaceType = "Cancel" Then
                If AtomSettings.OrderSettings.OrderCancelNeedConfirmation Then
                    If MessageBox.Show("Are you sure to cancel this order?", "Confirm Order", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1, MessageBoxOptions.ServiceNotification) = System.Windows.Forms.DialogResult.No Then
                        Exit Sub
                    End If
                End If
            Else
                If ToPlaceOrder.OrderType = "Limit" Or ToPlaceOrder.OrderType = "LMT" Then
                    If AtomSettings.OrderSettings.OrderLMTNeedConfirmation Then
                        If MessageBox.Show("Are you sure to place this limit order?", "Confirm Order", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1, MessageBoxOptions.ServiceNotification) = System.Windows.Forms.DialogResult.No Then
                            Exit Sub
                        End If
                    End If
                ElseIf ToPlaceOrder.OrderType = "Market" Or ToPlaceOrder.OrderType = "MKT" Then
                    If AtomSettings.OrderSettings.OrderMKTNeedConfirmation Then
                        If MessageBox.Show("Are you sure to place this market order?", "Confirm Order", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1, MessageBoxOptions.ServiceNotification) = System.Windows.Forms.DialogResult.No Then
                            Exit Sub
                        End If
                    End If
                End If

            End If
        End If


        Dim Msg As String
        Dim BrokerClientID As String
        Dim IsCrossTradeCheckOK As Boolean = False
        With ToPlaceOrder
            ' The scan runs only for NEW and MODIFY. A cross is flagged when any order in
            ' AllAccountOrderList_ATM on the same symbol has the opposite action, is still live,
            ' and either has the same price or the incoming market order qualifies below. Example:
            ' a new buy at 10.50 while an own unfilled sell rests at 10.50 is rejected.
            If ToPlaceOrder.CheckCrossTrade Then
                If PlaceType.ToUpper = "NEW" Or PlaceType.ToUpper = "MODIFY" Then
                    For Each TmpOrder As Class_Order In Account.AllAccountOrderList_ATM
                        ' The security looked up is always that of the order being placed, so it
                        ' is the same on every pass.
                        Dim TmpSecurity As SecurityClass = PublicVar_C.GetSecurityFromSymbol(.Symbol, False)
                        If TmpOrder.Symbol = .Symbol Then
                            Dim IsCrossTrade As Boolean = False
                            ' A market order counts as a possible cross if an own order rests at
                            ' the current quote or the quantity exceeds the top-level size.
                            ' Example: with ask 10.50 for 300, a market buy of 500 qualifies. Both
                            ' spellings "Market" and "MKT" are tested, and AndAlso skips the quote
                            ' fields when the security is Nothing.
                            IsCrossTrade = ((.OrderType = "Market" Or .OrderType = "MKT") And TmpSecurity IsNot Nothing) AndAlso ((.OrderAction.ToUpper = "BUY" And (TmpSecurity.AskPrice.ToString = TmpOrder.OrderPrice Or .QtyOrder > TmpSecurity.AskSize)) Or (.OrderAction.ToUpper = "SELL" And (TmpSecurity.BidPrice.ToString = TmpOrder.OrderPrice Or .QtyOrder > TmpSecurity.BidSize)))
                            If TmpOrder.OrderPrice = .OrderPrice Or IsCrossTrade Then
                                If TmpOrder.OrderAction.ToUpper <> .OrderAction.ToUpper Then
                                    ' Live means the status, ignoring case, is none of the closed
                                    ' words tested here and does not start with "EX".
                                    If TmpOrder.OrderStatus.ToUpper <> "FILLED" _
                                            And TmpOrder.OrderStatus.ToUpper <> "CANCELLED" _
                                                And TmpOrder.OrderStatus.ToUpper <> "ANNULE" _
                                                And TmpOrder.OrderStatus.ToUpper <> "DECLINE" _
                                                And TmpOrder.OrderStatus.ToUpper <> "DECLINED" _
                                                And TmpOrder.OrderStatus.ToUpper.Substring(0, 2) <> "EX" Then
                                        ' True here means a cross was found: the order keeps the
                                        ' CrossTradeRejected status and the block below sends
                                        ' nothing.
                                        IsCrossTradeCheckOK = True
                                        .OrderStatus = "CrossTradeRejected"
                                        MessageBox.Show("This maybe a CrossTrade!", "", MessageBoxButtons.OK, MessageBoxIcon.Warning, MessageBoxDefaultButton.Button1, MessageBoxOptions.ServiceNotification)
                                        Exit For
                                    End If
                                End If
                            End If

                        End If
                    Next
                End If
            End If
            ' Sends unless a cross was found; with CheckCrossTrade off the flag stays False, so
            ' the order always goes.
            If Not IsCrossTradeCheckOK Or Not ToPlaceOrder.CheckCrossTrade Then
                If PlaceType.ToUpper = "NEW" Then
                    ' Fields are joined with PublicVar_C.SepComma in a fixed order. A new order
                    ' carries OrderIdAtom last, the id that status replies are matched on. A
                    ' modify identifies the order by OrderIdBroker and adds its status and
                    ' remaining quantity. A cancel sends only account, symbol, sub-exchange,
                    ' status, broker id and action.
                    Msg = "NewOrder" & PublicVar_C.SepComma & .AccountName & PublicVar_C.SepComma & .Symbol & PublicVar_C.SepComma & .ExChange & PublicVar_C.SepComma & .SubExChange & PublicVar_C.SepComma & .OrderAction & PublicVar_C.SepComma & .QtyOrder & PublicVar_C.SepComma & .OrderType & PublicVar_C.SepComma & .OrderPrice & PublicVar_C.SepComma & .Duration & PublicVar_C.SepComma & .OrderSubmitTime & PublicVar_C.SepComma & .OrderIdAtom
                ElseIf PlaceType.ToUpper = "MODIFY" Then
                    Msg = "ModifyOrder" & PublicVar_C.SepComma & .AccountName & PublicVar_C.SepComma & .Symbol & PublicVar_C.SepComma & .ExChange & PublicVar_C.SepComma & .SubExChange & PublicVar_C.SepComma & .OrderAction & PublicVar_C.SepComma & .QtyOrder & PublicVar_C.SepComma & .OrderType & PublicVar_C.SepComma & .OrderPrice & PublicVar_C.SepComma & .Duration & PublicVar_C.SepComma & .OrderStatus & PublicVar_C.SepComma & .QtyRemain & PublicVar_C.SepComma & .OrderIdBroker & PublicVar_C.SepComma & .OrderSubmitTime
                ElseIf PlaceType.ToUpper = "CANCEL" Then
                    Msg = "CancelOrder" & PublicVar_C.SepComma & .AccountName & PublicVar_C.SepComma & .Symbol & PublicVar_C.SepComma & .SubExChange & PublicVar_C.SepComma & .OrderStatus & PublicVar_C.SepComma & .OrderIdBroker & PublicVar_C.SepComma & .OrderAction
                Else
                    ' Any other PlaceType leaves the message empty; it is still sent when the
                    ' account has a host.
                    Msg = ""
                End If
                ' An empty host id means the account is not in AccountList_ATM; the order is then
                ' not marked Submitted.
                BrokerClientID = GetClientBrokerIDFromAccountName(.AccountName)
                If BrokerClientID.Length > 0 Then
                    SendMsgToBrokerClient(BrokerClientID, Msg)
                    .Submitted = True
                Else
                    MessageBox.Show("The Account is not Connected or not exist!", "", MessageBoxButtons.OK, MessageBoxIcon.Warning, MessageBoxDefaultButton.Button1, MessageBoxOptions.ServiceNotification)
                End If
            End If

        End With


    End Sub
    ''' <summary>
    ''' The reply text arrives as sender. Its third pipe-separated field holds comma-separated atom
    ''' id, broker id, status and an optional message. Example: a third field of 17,B42,Rejected,No
    ''' funds shows "Rejected:" over "No funds". Then the first NewOrderList order with OrderIdAtom
    ''' 17 gets broker id B42 and status Rejected.
    ''' </summary>
    Public Sub ProcessNewOrderStatusMsg(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim Msg As String = sender.ToString.Trim
        Dim Data() As String = Split(Msg, PublicVar_C.SepPipe)
        Dim StatusInfo() As String = Split(Data(2), ",")
        If StatusInfo.Length >= 4 Then
            MessageBox.Show(StatusInfo(2) & ":" & vbCrLf & StatusInfo(3), "", MessageBoxButtons.OK, MessageBoxIcon.Warning, MessageBoxDefaultButton.Button1, MessageBoxOptions.ServiceNotification)
        End If
        For Each TmpOrder As Class_Order In NewOrderList
            If TmpOrder.OrderIdAtom = StatusInfo(0) Then
                TmpOrder.OrderIdBroker = StatusInfo(1)
                TmpOrder.OrderStatus = StatusInfo(2)
                Exit For
            End If
        Next
    End Sub

    ''' <summary>
    ''' Returns the account's HostID, the key used to reach its broker client, or an empty string
    ''' when the name is unknown. Callers test the length to tell the two apart.
    ''' </summary>
    Public Function GetClientBrokerIDFromAccountName(ByVal AccountName As String) As String
        If AccountList_ATM.Contains(AccountName) Then
            Dim TmpAccount As Class_Account
            TmpAccount = AccountList_ATM(AccountName)
            Return TmpAccount.HostID
        Else
            Return ""
        End If
    End Function


    ''' <summary>
    ''' NeedCancelOrder only supplies the account, the symbol and, in OrderType, the command.
    ''' Unknown accounts or commands do nothing. Each matching order is cancelled through
    ''' PlaceOrder, so confirmation prompts apply per order, with a 200 ms pause between sends.
    ''' </summary>
    Public Sub CancelOrdersL2(ByRef NeedCancelOrder As Class_Order)
        Dim TmpSecurity = PublicVar_C.GetSecurityFromSymbol(NeedCancelOrder.Symbol, False)
        Dim AccountName As String = NeedCancelOrder.AccountName
        If Not AccountList_ATM.Contains(AccountName) Then Exit Sub
        With CType(AccountList_ATM(AccountName), Class_Account)
            ' Each case walks a copy of the list: the broker's answers change it during the pauses.
            Select Case NeedCancelOrder.OrderType.ToUpper
                ' Cancels buys priced at or above the current bid, plus market buys. Example: with
                ' bid 10.00, buys at 10.00 and 10.05 are cancelled and one at 9.95 stays.
                Case "CANCELBID"
                    For Each TmpOrder As Class_Order In .AccountOrderList.ToList
                        If TmpOrder.Symbol = NeedCancelOrder.Symbol And TmpOrder.OrderAction.ToUpper = "BUY" Then
                            If TmpOrder.OrderPrice >= TmpSecurity.BidPrice Or TmpOrder.OrderType.ToUpper = "MARKET" Then
                                PlaceOrder(TmpOrder, "Cancel")
                                SharedFunctions.Delay(200)
                            End If

                        End If
                    Next
                ' Mirror of the bid case: sells priced at or below the current ask, plus market
                ' sells.
                Case "CANCELASK"
                    For Each TmpOrder As Class_Order In .AccountOrderList.ToList
                        If TmpOrder.Symbol = NeedCancelOrder.Symbol And TmpOrder.OrderAction.ToUpper = "SELL" Then
                            If TmpOrder.OrderPrice <= TmpSecurity.AskPrice Or TmpOrder.OrderType.ToUpper = "MARKET" Then
                                PlaceOrder(TmpOrder, "Cancel")
                                SharedFunctions.Delay(200)
                            End If
                        End If
                    Next
                ' Every buy on the symbol is cancelled, whatever its price or status; the sell
                ' case below does the same for sells.
                Case "CANCELALLBUY"
                    For Each TmpOrder As Class_Order In .AccountOrderList.ToList
                        If TmpOrder.Symbol = NeedCancelOrder.Symbol And TmpOrder.OrderAction.ToUpper = "BUY" Then
                            PlaceOrder(TmpOrder, "Cancel")
                            SharedFunctions.Delay(200)
                        End If
                    Next
                Case "CANCELALLSELL"
                    For Each TmpOrder As Class_Order In .AccountOrderList.ToList
                        If TmpOrder.Symbol = NeedCancelOrder.Symbol And TmpOrder.OrderAction.ToUpper = "SELL" Then
                            PlaceOrder(TmpOrder, "Cancel")
                            SharedFunctions.Delay(200)
                        End If
                    Next
            End Select
        End With
    End Sub

    ''' <summary>
    ''' Builds an order from the clicked grid row and opens the modify form at the given position; a
    ''' missing grid or row does nothing.
    ''' </summary>
    Public Sub ModifyCurrentRowOrder(ByRef Dgv_Order As DataGridView, ByRef CurrentMouseRow As DataGridViewRow, ByVal ModifyWindowLeft As Long, ByVal ModifyWindowTop As Long)
        If Dgv_Order Is Nothing Then Exit Sub
        If CurrentMouseRow Is Nothing Then Exit Sub
        Dim TmpOrder As New Class_Order
        With CurrentMouseRow
            ' Account and order id columns are found by header through Get_ColumnNum; the other
            ' cells are found by column name.
            TmpOrder.AccountName = .Cells(Get_ColumnNum("AccountName", Dgv_Order)).Value.ToString
            TmpOrder.OrderIdBroker = .Cells(Get_ColumnNum("OrderId", Dgv_Order)).Value.ToString
            TmpOrder.Symbol = .Cells("ColOrderSymbol").Value.ToString.Trim
            TmpOrder.ExChange = .Cells("ColOrderExChange").Value.ToString
            TmpOrder.OrderAction = .Cells("ColOrderAction").Value.ToString
            TmpOrder.OrderType = .Cells("ColOrderType").Value.ToString
            TmpOrder.Duration = .Cells("ColOrderDuration").Value.ToString
            TmpOrder.OrderPrice = .Cells("ColOrderPrice").Value.ToString
            TmpOrder.QtyOrder = .Cells("ColQtyOrder").Value.ToString
            TmpOrder.QtyFilled = .Cells("ColOrderQtyFilled").Value.ToString
            ' Quantities come from text cells and the subtraction relies on implicit conversion,
            ' so "500" less "200" gives 300.
            TmpOrder.QtyRemain = TmpOrder.QtyOrder - TmpOrder.QtyFilled
            TmpOrder.OrderSubmitTime = .Cells("ColSubmitTime").Value.ToString
            TmpOrder.OrderStatus = .Cells("ColOrderStatus").Value.ToString
            ' An order without an expiry date (the broker gave none) has an empty cell.
            TmpOrder.OrderExpireDate = CStr(.Cells("ColOrderExpireDate").Value)
            TmpOrder.Reason = .Cells("ColOrderReason").Value.ToString
        End With
        GetModifyOrderInfo(TmpOrder, ModifyWindowLeft, ModifyWindowTop)
    End Sub
    ''' <summary>
    ''' The form is shown modally, so this call returns only when the form is closed.
    ''' </summary>
    Public Sub GetModifyOrderInfo(ByRef MdfyOrder As Class_Order, ByVal ModifyWindowLeft As Long, ByVal ModifyWindowTop As Long)
        With Frm_ModifyOrder
            .Left = ModifyWindowLeft
            .Top = ModifyWindowTop
        End With
        With MdfyOrder
            Frm_ModifyOrder.TxtOrderAccountName.Text = .AccountName
            Frm_ModifyOrder.TxtExchange.Text = .ExChange
            Frm_ModifyOrder.TxtOrderID.Text = .OrderIdBroker
            Frm_ModifyOrder.TxtOrderStatus.Text = .OrderStatus
            ' Shares shown are what is left to fill, ordered less filled; for an order from
            ' ModifyCurrentRowOrder this equals QtyRemain.
            Frm_ModifyOrder.TxtOrderShares.Text = .QtyOrder - .QtyFilled
            Frm_ModifyOrder.TxtQtyRemain.Text = .QtyRemain
            Frm_ModifyOrder.TxtOrderPrice.Text = .OrderPrice
            Frm_ModifyOrder.TxtOrderSymbol.Text = .Symbol
            Frm_ModifyOrder.CmbOrderGoodTill.Text = .Duration
            Frm_ModifyOrder.CmbOrderType.Text = .OrderType
            ' Only "Buy" and "BUY" map to Buy; any other action, including "buy", shows Sell.
            If .OrderAction = "Buy" Or .OrderAction = "BUY" Then
                Frm_ModifyOrder.TxtOrderAction.Text = "Buy"
            Else
                Frm_ModifyOrder.TxtOrderAction.Text = "Sell"
            End If
        End With
        ' Shown once filled: its Submit sends what it shows.
        Frm_ModifyOrder.ShowDialog()

    End Sub
    ''' <summary>
    ''' Cancels the clicked row's order at once through PlaceOrder, which may still prompt. Unlike
    ''' the modify path, columns are found by fixed names only.
    ''' </summary>
    Public Sub CancelCurrentRowOrder(ByRef Dgv_Order As DataGridView, ByRef CurrentMouseRow As DataGridViewRow)
        If Dgv_Order Is Nothing Then Exit Sub
        If CurrentMouseRow Is Nothing Then Exit Sub
        Dim TmpOrder As New Class_Order
        With CurrentMouseRow
            TmpOrder.AccountName = .Cells("ColOrderAccountName").Value.ToString
            TmpOrder.OrderIdBroker = .Cells("ColOrderId").Value.ToString
            TmpOrder.Symbol = .Cells("ColOrderSymbol").Value.ToString.Trim
            TmpOrder.OrderAction = .Cells("ColOrderAction").Value.ToString
            TmpOrder.OrderType = .Cells("ColOrderType").Value.ToString
            TmpOrder.Duration = .Cells("ColOrderDuration").Value.ToString
            TmpOrder.OrderPrice = .Cells("ColOrderPrice").Value.ToString
            TmpOrder.QtyOrder = .Cells("ColQtyOrder").Value.ToString
            ' Empty quantity cells become "0" so the subtraction below works on numbers.
            If TmpOrder.QtyOrder.Length = 0 Then TmpOrder.QtyOrder = "0"
            TmpOrder.QtyFilled = .Cells("ColOrderQtyFilled").Value.ToString
            If TmpOrder.QtyFilled.Length = 0 Then TmpOrder.QtyFilled = "0"
            TmpOrder.QtyRemain = (TmpOrder.QtyOrder - TmpOrder.QtyFilled).ToString
            TmpOrder.OrderSubmitTime = .Cells("ColSubmitTime").Value.ToString
            TmpOrder.OrderStatus = .Cells("ColOrderStatus").Value.ToString
            ' The submit time read from the cell is replaced by the current time as a 17-digit
            ' stamp running from year to milliseconds.
            TmpOrder.OrderSubmitTime = Now.ToString("yyyyMMddHHmmssfff")
        End With
        PlaceOrder(TmpOrder, "Cancel")
    End Sub
    ''' <summary>
    ''' Prefills the new-order form from a position row with the account, the given action, the
    ''' symbol from the second cell and the held quantity. Unlike the modify form, this one is shown
    ''' without blocking.
    ''' </summary>
    Public Sub GetNewOrderInfo(ByVal NewOrderAction As String, ByRef CurrentMouseRow As DataGridViewRow, ByVal NewOrderWindowLeft As Long, ByVal NewOrderWindowTop As Long)
        With Frm_NewOrder
            .Show()
            .BringToFront()
            .Left = NewOrderWindowLeft
            .Top = NewOrderWindowTop
        End With

        With CurrentMouseRow

            Frm_NewOrder.Cmb_Account_NewOrder.Text = .Cells("ColAccountName").Value.ToString
            Frm_NewOrder.Cmb_OrderAction.Text = NewOrderAction

            Frm_NewOrder.TxtSymbol_NewOrder.Text = .Cells(1).Value.ToString
            Frm_NewOrder.Txt_OrderQty.Text = .Cells("ColQty").Value.ToString
            Dim Price As Single
            ' A buy starts at 0.005. A sell starts 0.01 above average cost, so an average cost of
            ' 12.34 gives 12.35.
            If NewOrderAction.ToUpper = "BUY" Then
                Price = "0.005"
            Else
                Price = (CSng(.Cells("ColAvgCost").Value) + 0.01).ToString
            End If
            Frm_NewOrder.Txt_OrderPrice.Text = Price

        End With
    End Sub

End Module
