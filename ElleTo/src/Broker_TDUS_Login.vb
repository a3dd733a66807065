Imports Newtonsoft.Json.Linq

Module Broker_TDUS_Login
    ''' <summary>
    ''' Trades the browser session for an API token (PKCE): the site's authorization page answers
    ''' with a code in its Location header (kept in Code_Sec by GetHttpResponse_Broker), and the
    ''' code with the verifier gives the access token. Without a token the tab is logged out.
    ''' </summary>
    Sub GetTransactionToken_TDUS(ByRef BK As Class_Broker)
        C_TDUS.GetCookies_WebView2_Broker(BK.Url_Login)
        BK.Code_Verifier = GenerateVerifyCode(64)
        BK.Code_Challenge = GenerateCodeChallenge(BK.Code_Verifier)
        BK.Code_State = GenerateVerifyCode(16)
        BK.Code_Sec = ""
        BrokerRequest(BK, My.Settings.BrokerSite_TDUS & "/auth?response_type=code&code_challenge_method=S256&code_challenge=" & BK.Code_Challenge & "&state=" & BK.Code_State)
        Dim Rsp As String = ""
        If BK.Code_Sec.Length > 0 Then
            Dim Body As New JObject From {{"grant_type", "authorization_code"}, {"code", BK.Code_Sec}, {"code_verifier", BK.Code_Verifier}}
            Rsp = BrokerRequest(BK, My.Settings.BrokerSite_TDUS & "/api/v1/oauth2/token", "POST", Body.ToString(Newtonsoft.Json.Formatting.None))
        End If
        If Rsp.StartsWith("{") Then
            BK.Token_Transaction = JObject.Parse(Rsp)("access_token").ToString
            BK.Token_Auth = BK.Token_Transaction
            BK.IsLoggedIn = True
        Else
            BK.IsLoggedIn = False
        End If
    End Sub
End Module
