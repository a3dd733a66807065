Module Broker_QT_OrderProcess
    ''' <summary>
    ''' Sends a new order to the account's order endpoint with the bearer token, then reads the
    ''' account's orders and holdings again.
    ''' </summary>
    Async Function PlaceNewOrder_QT(NewOrder As Class_Order) As Task
        If C_QT.BK.IsLoggedIn = False Then Return
        If Not C_QT.AccountList_BK.Contains(NewOrder.AccountName) Then
            MessageBox.Show("Account Not Found!")
            Return
        End If
        Dim MyAccount As Class_Account = C_QT.AccountList_BK(NewOrder.AccountName)
        SendOrder_BK(C_QT, NewOrder, C_QT.BK.api_server & "v1/accounts/" & MyAccount.AccountNum & "/orders")
        Await Task.Delay(MyRndSleep.Next(10, 30) * 100)
        GetAccountOrderStatus_All_QT()
        GetAccountHolding_QT(MyAccount)
    End Function
End Module
