Imports Newtonsoft.Json.Linq

Module Broker_CI_OrderStatus
    ''' <summary>
    ''' Reads each account's orders into the account and tab order lists.
    ''' </summary>
    Sub GetAccountOrderStatus_All_CI(ByRef BK As Class_Broker)
        If BK.IsLoggedIn = False Then Return
        BK.CheckingOrders = True
        BK.OrderStatusCheckTimes += 1
        C_CI.TSSLbl_OrderCheck.Text = "OrderCheck:" & BK.OrderStatusCheckTimes.ToString
        For Each MyAccount As Class_Account In C_CI.AccountList_BK
            BK.HttpRspStr_OrderStatus = BrokerRequest(BK, My.Settings.BrokerSite_CI & "/vbdsapi/dsapi/accounts/" & MyAccount.AccountNum & "/orders")
            If Not BK.HttpRspStr_OrderStatus.StartsWith("{") Then Return
            ProcessAccountOrders_BK(C_CI, MyAccount, JObject.Parse(BK.HttpRspStr_OrderStatus)("orders"))
        Next
        BK.CheckingOrders = False
    End Sub
End Module
