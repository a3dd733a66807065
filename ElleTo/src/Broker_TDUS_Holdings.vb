Imports Newtonsoft.Json.Linq

Module Broker_TDUS_Holdings
    Sub GetAccountHolding_All_TDUS(ByRef BK As Class_Broker)
        If BK.IsLoggedIn = False Then Return
        BK.CheckingHolding = True
        BK.HoldingCheckTimes += 1
        C_TDUS.TSSLbl_HoldingCheck.Text = "HoldingCheck:" & BK.HoldingCheckTimes.ToString
        For Each MyAccount As Class_Account In C_TDUS.AccountList_BK
            GetAccountHolding_Http_TDUS(MyAccount.AccountName, BK)
        Next
        BK.CheckingHolding = False
    End Sub

    ''' <summary>
    ''' Reads one account's positions ("TDUS_" plus number) into its holdings.
    ''' </summary>
    Sub GetAccountHolding_Http_TDUS(AccountName As String, ByRef BK As Class_Broker)
        If BK.IsLoggedIn = False Or Not C_TDUS.AccountList_BK.Contains(AccountName) Then Return
        Dim MyAccount As Class_Account = C_TDUS.AccountList_BK(AccountName)
        BK.HttpRspStr_Holdings = BrokerRequest(BK, My.Settings.BrokerSite_TDUS & "/api/v1/accounts/" & MyAccount.AccountNum & "/positions")
        If Not BK.HttpRspStr_Holdings.StartsWith("{") Then Return
        ProcessAccountHoldings_BK(C_TDUS, MyAccount, JObject.Parse(BK.HttpRspStr_Holdings)("positions"))
    End Sub
End Module
