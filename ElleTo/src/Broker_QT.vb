' Provides QT request helpers: one hands the login page and the portal summary page to
' C_QT.GetCookies_WebView2_Broker, the other sends a bearer-authenticated GET and returns the body
' text.
Imports System.Net.Http
Imports AccountInfoCtrl

Module Broker_QT
    Sub GetCookies_WebView2_QT()
        C_QT.GetCookies_WebView2_Broker(My.Settings.BrokerSite_QT & "/Account/Login?")
        C_QT.GetCookies_WebView2_Broker(My.Settings.BrokerSite_QT_Portal & "/investing/summary")
    End Sub

    Async Function RestRequest_Get_QT(Url As String) As Task(Of String)
        Dim HttpRspStrx As String = ""
        Try
            MyHttpClient_C.DefaultRequestHeaders.Clear()

            Dim Req As New HttpRequestMessage
            With Req
                .Method = HttpMethod.Get
                .RequestUri = New Uri(Url)
            End With
            Req.Headers.Add("Authorization", "Bearer " & C_QT.BK.Token_Auth)

            Dim Rsp = MyHttpClient_C.SendAsync(Req).Result()
            ' A non-success status and any exception both give an empty string, which the balance
            ' and holdings callers take as an expired token.
            If Not Rsp.IsSuccessStatusCode Then Return ""
            HttpRspStrx = Rsp.Content.ReadAsStringAsync().Result()
            Return HttpRspStrx
        Catch ex As Exception
            iiii = 1
            Return ""
        End Try
    End Function
End Module
