Imports Newtonsoft.Json.Linq

Module Broker_CI_Login
    ''' <summary>
    ''' Copies the browser's session cookies and asks the dashboard's VBLogin service for the API
    ''' token the dashboard uses; without a token the tab is logged out.
    ''' </summary>
    Sub AccountLogin_CI(ByRef BK As Class_Broker)
        BK.InLogging = True
        C_CI.GetCookies_WebView2_Broker(BK.Url_Login)
        Dim Rsp As String = BrokerRequest(BK, My.Settings.BrokerSite_CI & "/vbdsapi/dsapi/VBLogin")
        If Rsp.StartsWith("{") AndAlso JObject.Parse(Rsp)("token") IsNot Nothing Then
            BK.Token_Auth = JObject.Parse(Rsp)("token").ToString
        Else
            BK.IsLoggedIn = False
        End If
        BK.InLogging = False
    End Sub

    ''' <summary>
    ''' Marks a successful CI login: counts it and lets the next logout show its message again.
    ''' </summary>
    Sub LoggedIn_VB(ByRef BK As Class_Broker)
        If BK.Token_Auth.Length <= 0 Then Return
        BK.IsLoggedIn = True
        BK.Logout_Msg_Sent = False
        BK.LoginTimes += 1
        C_CI.TssLbl_LoginTimes.Text = "LoginTimes:" & BK.LoginTimes.ToString
    End Sub
End Module
