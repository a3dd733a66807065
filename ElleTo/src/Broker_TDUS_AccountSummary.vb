Imports Newtonsoft.Json.Linq

Module Broker_TDUS_AccountSummary
    ''' <summary>
    ''' Reads the account list with balances and registers each account as "TDUS_" plus number.
    ''' </summary>
    Sub GetAllAccountList_TDUS()
        With C_TDUS.BK
            If .IsLoggedIn = False Then Return
            .HttpRspStr_Accounts = BrokerRequest(C_TDUS.BK, My.Settings.BrokerSite_TDUS & "/api/v1/accounts")
            If Not .HttpRspStr_Accounts.StartsWith("{") Then Return
            ProcessAccountList_BK(C_TDUS, JObject.Parse(.HttpRspStr_Accounts)("accounts"), "TDUS")
        End With
    End Sub
End Module
