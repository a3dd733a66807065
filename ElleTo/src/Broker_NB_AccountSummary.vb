Imports System.Net.Http
Imports Newtonsoft.Json.Linq

Module Broker_NB_AccountSummary
    ''' <summary>
    ''' Copies the browser's session cookies, reads the account list
    ''' (data.accountList[].{acctNo, acctCurrCd, acctTypeCd}) and registers each account once as
    ''' "NB_" plus its number; then loads the balances and holdings and, after a pause, the orders.
    ''' </summary>
    Public Async Sub GetAllAccountList_NB()
        Dim BK As Class_Broker = C_NB.BK
        Try
            If BK.IsLoggedIn = False Then Exit Sub
            C_NB.GetCookies_WebView2_Broker(BK.Url_Holding)
            With MyHttpClient_C.DefaultRequestHeaders
                .Clear()
                .Add("Accept", "application/json, text/plain, */*")
                .Add("Referer", "https://client.bnc.ca/")
                .Add("Origin", "https://client.bnc.ca")
                .Add("Nbfg-Api-Lang", "en")
                .Add("Cookie", BK.CookieStr)
                .Add("x-client-hash", cfg.NBDB_X_Client_Hash)
                .Add("x-client-version", cfg.NBDB_X_Client_Version)
                .Add("UserAgent", cfg.NBDB_User_Agent)
                .Add("X-Request-ID", GetCorrelationID_Random())
                .Add("Authorization", "Bearer " & BK.Token_Auth)
            End With
            Dim HttpRsp As HttpResponseMessage = Await MyHttpClient_C.GetAsync(My.Settings.BrokerSite_NB_Api & "/orion-api/v1/1/accounts")
            Dim s As String = Await HttpRsp.Content.ReadAsStringAsync()
            GetCookieFromHeaders(HttpRsp, BK.CookieCollection, BK.Domain, BK.CookieStr)
            BK.HttpRspStr_Accounts = s
            If s.Length <= 0 Or InStr(s, "Unauthorized") > 0 Then
                ProcessError_NBDB()
                Exit Sub
            End If
            For Each JAccount As JObject In JObject.Parse(s)("data")("accountList")
                Dim ACN As String = JAccount("acctNo").ToString
                If Not C_NB.AccountList_BK.Contains("NB_" & ACN) Then
                    Dim CurrentAccount As New Class_Account With {.AccountNum = ACN, .AccountName = "NB_" & ACN, .AccountID = ACN, .BrokerName = "NBDB",
                        .Currency = JAccount("acctCurrCd").ToString, .AccountType = JAccount("acctTypeCd").ToString}
                    C_NB.AccountList_BK.Add(CurrentAccount, CurrentAccount.AccountName)
                    AddAccountNameToCombo(C_NB.Cmb_Account_NewOrder, CurrentAccount.AccountName)
                End If
            Next
            GetAccountHolding_All_NB()
            Await Task.Delay(MyRndSleep.Next(20, 40) * 100)
            GetAccountOrderStatus_All_NB()
        Catch ex As Exception
            ShowErrorMsg("Please Login to get all account list for NB!")
        End Try
    End Sub
End Module
