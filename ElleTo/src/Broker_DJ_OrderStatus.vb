Imports Newtonsoft.Json.Linq

Module Broker_DJ_OrderStatus
    ''' <summary>
    ''' Reads each account's orders from the portfolio site into the account and tab order lists.
    ''' </summary>
    Sub GetAccountOrderStatus_All_DJ()
        With C_DJ
            If .BK.IsLoggedIn = False Then Return
            .BK.CheckingOrders = True
            .BK.OrderStatusCheckTimes += 1
            .TSSLbl_OrderCheck.Text = "OrderCheck:" & .BK.OrderStatusCheckTimes.ToString
            For Each MyAccount As Class_Account In .AccountList_BK
                .BK.HttpRspStr_OrderStatus = BrokerRequest(.BK, My.Settings.BrokerSite_DJ_Secure & "/s9web/secure/api/accounts/" & MyAccount.AccountNum & "/orders")
                If Not .BK.HttpRspStr_OrderStatus.StartsWith("{") Then
                    ProcessError_DJ()
                    Return
                End If
                ProcessAccountOrders_BK(C_DJ, MyAccount, JObject.Parse(.BK.HttpRspStr_OrderStatus)("orders"))
            Next
            .BK.CheckingOrders = False
        End With
    End Sub
End Module
