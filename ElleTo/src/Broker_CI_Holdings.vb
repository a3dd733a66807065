Imports Newtonsoft.Json.Linq

Module Broker_CI_Holdings
    Sub GetAccountHolding_ALL_CI(ByRef BK As Class_Broker)
        If BK.IsLoggedIn = False Then Return
        BK.CheckingHolding = True
        BK.HoldingCheckTimes += 1
        C_CI.TSSLbl_HoldingCheck.Text = "HoldingCheck:" & BK.HoldingCheckTimes.ToString
        For Each MyAccount As Class_Account In C_CI.AccountList_BK
            GetAccountHoldings_CI(MyAccount.AccountName, BK)
        Next
        BK.CheckingHolding = False
    End Sub

    ''' <summary>
    ''' Reads one account's positions ("VB_" plus number) into its holdings.
    ''' </summary>
    Sub GetAccountHoldings_CI(AccountName As String, ByRef BK As Class_Broker)
        If BK.IsLoggedIn = False Or Not C_CI.AccountList_BK.Contains(AccountName) Then Return
        Dim MyAccount As Class_Account = C_CI.AccountList_BK(AccountName)
        BK.HttpRspStr_Holdings = BrokerRequest(BK, My.Settings.BrokerSite_CI & "/vbdsapi/dsapi/accounts/" & MyAccount.AccountNum & "/positions")
        If Not BK.HttpRspStr_Holdings.StartsWith("{") Then Return
        ProcessAccountHoldings_BK(C_CI, MyAccount, JObject.Parse(BK.HttpRspStr_Holdings)("positions"))
    End Sub
End Module
