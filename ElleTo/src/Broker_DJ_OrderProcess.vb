Module Broker_DJ_OrderProcess
    ''' <summary>
    ''' Sends a new order to the account's order list on the portfolio site, then reads the orders
    ''' and holdings again.
    ''' </summary>
    Public Sub PlaceNewOrder_DJ(NewOrder As Class_Order)
        If Not C_DJ.AccountList_BK.Contains(NewOrder.AccountName) Then
            MessageBox.Show("Account Not Found!")
            Exit Sub
        End If
        SendOrder_BK(C_DJ, NewOrder, OrdersUrl_DJ(NewOrder))
        GetAccountOrderStatus_All_DJ()
        GetAllAccountList_DJ()
    End Sub

    ''' <summary>
    ''' Replaces the order with the new quantity, price and duration under its broker order id.
    ''' </summary>
    Public Sub PlaceModifyOrderDJ(ModifyOrder As Class_Order)
        If Not C_DJ.AccountList_BK.Contains(ModifyOrder.AccountName) Then Exit Sub
        SendOrder_BK(C_DJ, ModifyOrder, OrdersUrl_DJ(ModifyOrder), ModifyOrder.OrderIdBroker)
        GetAccountOrderStatus_All_DJ()
    End Sub

    Public Sub PlaceCancelOrder_DJ(ToCancelOrder As Class_Order, ByRef BK As Class_Broker)
        If Not C_DJ.AccountList_BK.Contains(ToCancelOrder.AccountName) Then Exit Sub
        CancelOrder_BK(C_DJ, ToCancelOrder, OrdersUrl_DJ(ToCancelOrder))
        GetAccountOrderStatus_All_DJ()
    End Sub

    Private Function OrdersUrl_DJ(MyOrder As Class_Order) As String
        Return My.Settings.BrokerSite_DJ_Secure & "/s9web/secure/api/accounts/" & CType(C_DJ.AccountList_BK(MyOrder.AccountName), Class_Account).AccountNum & "/orders"
    End Function
End Module
