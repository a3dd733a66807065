Module Broker_TDUS_OrderProcess
    ''' <summary>
    ''' Sends a new order to the account's order list with the API token, then reads the account's
    ''' orders and holdings again.
    ''' </summary>
    Sub PlaceNewOrder_TDUS(NewOrder As Class_Order, ByRef BK As Class_Broker)
        If Not C_TDUS.AccountList_BK.Contains(NewOrder.AccountName) Then
            MessageBox.Show("Account Not Found!")
            Exit Sub
        End If
        SendOrder_BK(C_TDUS, NewOrder, OrdersUrl_TDUS(NewOrder))
        GetAccountOrderStatus_Http_TDUS(NewOrder.AccountName, BK)
        GetAccountHolding_Http_TDUS(NewOrder.AccountName, BK)
    End Sub

    Sub PlaceCancelOrder_TDUS(ToCancelOrder As Class_Order, ByRef BK As Class_Broker)
        If Not C_TDUS.AccountList_BK.Contains(ToCancelOrder.AccountName) Then Exit Sub
        CancelOrder_BK(C_TDUS, ToCancelOrder, OrdersUrl_TDUS(ToCancelOrder))
        GetAccountOrderStatus_Http_TDUS(ToCancelOrder.AccountName, BK)
    End Sub

    Private Function OrdersUrl_TDUS(MyOrder As Class_Order) As String
        Return My.Settings.BrokerSite_TDUS & "/api/v1/accounts/" & CType(C_TDUS.AccountList_BK(MyOrder.AccountName), Class_Account).AccountNum & "/orders"
    End Function
End Module
