Imports Newtonsoft.Json.Linq

Module Broker_TDUS_OrderStatus
    Sub GetAccountOrderStatus_All_TDUS(ByRef BK As Class_Broker)
        If BK.IsLoggedIn = False Then Return
        BK.CheckingOrders = True
        BK.OrderStatusCheckTimes += 1
        C_TDUS.TSSLbl_OrderCheck.Text = "OrderCheck:" & BK.OrderStatusCheckTimes.ToString
        For Each MyAccount As Class_Account In C_TDUS.AccountList_BK
            GetAccountOrderStatus_Http_TDUS(MyAccount.AccountName, BK)
        Next
        BK.CheckingOrders = False
    End Sub

    ''' <summary>
    ''' Reads one account's orders ("TDUS_" plus number) into its order lists.
    ''' </summary>
    Sub GetAccountOrderStatus_Http_TDUS(AccountName As String, ByRef BK As Class_Broker)
        If BK.IsLoggedIn = False Or Not C_TDUS.AccountList_BK.Contains(AccountName) Then Return
        Dim MyAccount As Class_Account = C_TDUS.AccountList_BK(AccountName)
        BK.HttpRspStr_OrderStatus = BrokerRequest(BK, My.Settings.BrokerSite_TDUS & "/api/v1/accounts/" & MyAccount.AccountNum & "/orders")
        If Not BK.HttpRspStr_OrderStatus.StartsWith("{") Then Return
        ProcessAccountOrders_BK(C_TDUS, MyAccount, JObject.Parse(BK.HttpRspStr_OrderStatus)("orders"))
    End Sub
End Module
