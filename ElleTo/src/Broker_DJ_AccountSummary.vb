Imports Newtonsoft.Json.Linq

Module Broker_DJ_AccountSummary
    ''' <summary>
    ''' Copies the browser's session cookies and reads the portfolio (accounts with their balances
    ''' and positions): accounts as "DJ_" plus number, then their holdings; the orders are read as
    ''' well while an account has none read yet. An empty reply reloads the page (ProcessError_DJ).
    ''' </summary>
    Sub GetAllAccountList_DJ()
        With C_DJ
            If .BK.IsLoggedIn = False Then Return
            .BK.CheckingHolding = True
            .BK.HoldingCheckTimes += 1
            .TSSLbl_HoldingCheck.Text = "HoldingCheck:" & .BK.HoldingCheckTimes.ToString
            .GetCookies_WebView2_Broker(.BK.Url_Holding)
            .BK.HttpRspStr_Accounts = BrokerRequest(.BK, My.Settings.BrokerSite_DJ_Secure & "/s9web/secure/api/accounts")
            If Not .BK.HttpRspStr_Accounts.StartsWith("{") Then
                ProcessError_DJ()
                Return
            End If
            Dim JobjAllAccountList As JObject = JObject.Parse(.BK.HttpRspStr_Accounts)
            ProcessAccountList_BK(C_DJ, JobjAllAccountList("accounts"), "DJ")
            GetAccountHolding_All_DJ(JobjAllAccountList)
            .BK.CheckingHolding = False
            For Each MyAccount As Class_Account In .AccountList_BK
                If Not MyAccount.OrderScanned Then
                    GetAccountOrderStatus_All_DJ()
                    Exit For
                End If
            Next
        End With
    End Sub
End Module
