Imports Newtonsoft.Json.Linq

Module Broker_QT_OrderStatus
    ''' <summary>
    ''' Reads each account's orders (v1/accounts/{n}/orders) into the account and tab order lists.
    ''' An empty reply ends the pass; the balances read before it renew an expired token.
    ''' </summary>
    Sub GetAccountOrderStatus_All_QT()
        With C_QT.BK
            If .IsLoggedIn = False Then Return
            .CheckingOrders = True
            .OrderStatusCheckTimes += 1
            C_QT.TSSLbl_OrderCheck.Text = "OrderCheck:" & .OrderStatusCheckTimes.ToString
            Try
                For Each MyAccount As Class_Account In C_QT.AccountList_BK
                    Dim HttpRspStr As String = RestRequest_Get_QT(.api_server & "v1/accounts/" & MyAccount.AccountNum & "/orders?stateFilter=All").Result()
                    If HttpRspStr.Length <= 0 Then Return
                    .HttpRspStr_OrderStatus = HttpRspStr
                    ProcessAccountOrders_BK(C_QT, MyAccount, JObject.Parse(HttpRspStr)("orders"))
                Next
                .CheckingOrders = False
            Catch ex As Exception
                iiii = 1
            End Try
        End With
    End Sub
End Module
