Imports Newtonsoft.Json.Linq

Module Broker_CI_AccountSummary
    ''' <summary>
    ''' Reads the account list and registers each account as "VB_" plus number.
    ''' </summary>
    Sub GetAllAccountList_CI(ByRef BK As Class_Broker)
        If BK.IsLoggedIn = False Then Return
        BK.HttpRspStr_Accounts = BrokerRequest(BK, My.Settings.BrokerSite_CI & "/vbdsapi/dsapi/accounts")
        If Not BK.HttpRspStr_Accounts.StartsWith("{") Then Return
        ProcessAccountList_BK(C_CI, JObject.Parse(BK.HttpRspStr_Accounts)("accounts"), "VB")
    End Sub

    ''' <summary>
    ''' Reads each known account's balances again (accounts/{n}) and sends them on.
    ''' </summary>
    Sub GetAccountSummary_CI(ByRef BK As Class_Broker)
        If BK.IsLoggedIn = False Then Return
        Dim Summaries As New JArray
        For Each MyAccount As Class_Account In C_CI.AccountList_BK
            Dim Rsp As String = BrokerRequest(BK, My.Settings.BrokerSite_CI & "/vbdsapi/dsapi/accounts/" & MyAccount.AccountNum)
            If Rsp.StartsWith("{") Then Summaries.Add(JObject.Parse(Rsp)("account"))
        Next
        ProcessAccountList_BK(C_CI, Summaries, "VB")
    End Sub
End Module
