' Exchanges the stored refresh token for an access token with a blocking GET to the site's
' oauth2/token endpoint. On HTTP 200 it stores the new access token, the returned refresh token
' (also written back to C_QT.Txt_Token) and the api_server base URL that the other QT requests are
' built on, and sets IsLoggedIn. Any other status clears IsLoggedIn and shows a message box.
Imports System.Net.Http
Imports Newtonsoft.Json.Linq

Module Broker_QT_LogIn
    Sub GetAccessToken_QT(ByRef BK As Class_Broker)
        Dim api As String
        api = My.Settings.BrokerSite_QT & "/oauth2/token?grant_type=refresh_token" & "&refresh_token=" & BK.Token_Refresh
        Dim Rsp As HttpResponseMessage

        MyHttpClient_C.DefaultRequestHeaders.Clear()

        Dim Req As New HttpRequestMessage
        With Req
            .Method = HttpMethod.Get
            .RequestUri = New Uri(api)
        End With
        Rsp = MyHttpClient_C.SendAsync(Req).Result()
        Dim HttpRspStr As String = Rsp.Content.ReadAsStringAsync().Result()
        If Rsp.StatusCode = Net.HttpStatusCode.OK Then
            Dim LoginInfo As JObject = JObject.Parse(HttpRspStr)
            BK.Token_Auth = LoginInfo("access_token").ToString()
            BK.Token_Refresh = LoginInfo("refresh_token").ToString()
            C_QT.Txt_Token.Text = BK.Token_Refresh
            BK.api_server = LoginInfo("api_server").ToString()
            BK.IsLoggedIn = True
        Else
            BK.IsLoggedIn = False
            MessageBox.Show("QT not logged in!")
        End If
    End Sub
End Module
