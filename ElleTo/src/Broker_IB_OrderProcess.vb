' Turns app orders into IB API orders and cancels existing ones. PlaceNewOrder_IB bumps
' NextOrderId_IB, maps symbol, market and order type, and sends a GTC order allowed to fill
' outside regular hours. PlaceCancelOrder_IB looks up an order by its broker ID across all IB
' accounts.
Imports IBApi

Module Broker_IB_OrderProcess
    ''' <summary>
    ''' Incremented before each order, so an order uses the value after the increment; nothing here
    ''' sets its starting value.
    ''' </summary>
    Public NextOrderId_IB As Integer
    Public Sub PlaceNewOrder_IB(ByRef NewOrder As Class_Order, ByRef BK As Class_Broker)
        NextOrderId_IB += 1

        Dim cntrct As New IBApi.Contract
        Dim order As New IBApi.Order

        With cntrct
            ' Drops the three-character market prefix, so "US.AAPL" becomes "AAPL".
            .Symbol = NewOrder.Symbol.Substring(3)
            ' Only ExChange "CA" or "CAD" selects CAD; every other value sends USD.
            If NewOrder.ExChange = "US" Then
                .Currency = "USD"
            ElseIf NewOrder.ExChange = "CA" OrElse NewOrder.ExChange = "CAD" Then
                .Currency = "CAD"

            Else : .Currency = "USD"
            End If

            .Exchange = "SMART"
            .SecType = "STK"
        End With

        With order
            .OrderId = NextOrderId_IB
            ' The account number is the app name with "IB_" removed, the inverse of the key form
            ' used for IB accounts.
            .Account = NewOrder.AccountName.Replace("IB_", "")
            If .Account Is Nothing Then .Account = ""
            .Action = NewOrder.OrderAction
            .LmtPrice = NewOrder.OrderPrice
            ' TWS takes "LMT"/"MKT"; the IB tab's order panel gives "Limit"/"Market".
            .OrderType = NewOrder.OrderType
            If .OrderType.ToUpper = "LIMIT" Then .OrderType = "LMT"
            If .OrderType.ToUpper = "MARKET" Then .OrderType = "MKT"
            .TotalQuantity = NewOrder.QtyOrder
            .Tif = "GTC"
            .Transmit = True
            .OutsideRth = True
        End With

        Broker_IB.API.placeOrder(NextOrderId_IB, cntrct, order)
    End Sub
    Public Sub ModifyOrder_IB()

    End Sub


    Public Sub PlaceCancelOrder_IB(OrderIdBroker As String)
        For Each acct As Class_Account In C_IB.AccountList_BK
            For Each order In acct.AccountOrderList
                If order.OrderIdBroker = OrderIdBroker Then
                    ' Only the first order with this broker ID is considered. Cancelled or filled
                    ' orders, in any letter case, are left alone, and the search stops either way.
                    If order.OrderStatus.ToLower <> "cancelled" And order.OrderStatus.ToLower <> "canceled" And order.OrderStatus.ToLower <> "filled" Then

                        Broker_IB.API.cancelOrder(order.OrderId_IB)
                    End If
                    Exit Sub
                End If
            Next
        Next

    End Sub
End Module
