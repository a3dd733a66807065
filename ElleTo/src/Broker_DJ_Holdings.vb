Imports System.Net.Http
Imports Newtonsoft.Json.Linq

Module Broker_DJ_Holdings
#Region "Get_Holdings"
    ''' <summary>
    ''' Takes each account's positions from the portfolio list into its holdings; the passed
    ''' account list stays unchanged.
    ''' </summary>
    Sub GetAccountHolding_All_DJ(ByRef JobjAllAccountList As JObject)
        For Each JAccount As JObject In JobjAllAccountList("accounts")
            ProcessAccountHoldings_BK(C_DJ, C_DJ.AccountList_BK("DJ_" & JAccount("number").ToString), JAccount("positions"))
        Next
    End Sub
#End Region
End Module
