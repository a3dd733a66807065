Module Broker_NB
    ''' <summary>
    ''' The client hash, version and user agent the NB web client sends with each API call; the
    ''' account server hands them out as NBDB_Json (CommWith_ASM.ReqNBDB_Json).
    ''' </summary>
    Public Class NBDBConfig
        Public Property NBDB_X_Client_Hash As String = ""
        Public Property NBDB_X_Client_Version As String = ""
        Public Property NBDB_User_Agent As String = ""
    End Class

    Public cfg As New NBDBConfig

    ''' <summary>
    ''' Logs in to the NB site over HTTP with the user name and password of the tab, keeping the
    ''' session cookies the site sets. The page after a good login carries "Logout".
    ''' </summary>
    Public Sub AccountLogin_NB_Http()
        Dim BK As Class_Broker = C_NB.BK
        BK.InLogging = True
        Dim Url As String = BK.Url_Login & "?user=" & Uri.EscapeDataString(BK.UserName) & "&password=" & Uri.EscapeDataString(BK.Password)
        Dim Page As String = BrokerRequest(BK, Url)
        BK.IsLoggedIn = InStr(Page, "Logout") > 0
        BK.InLogging = False
        If BK.IsLoggedIn Then
            BK.Logout_Msg_Sent = False
            BK.LoginTimes += 1
            C_NB.TssLbl_LoginTimes.Text = "LoginTimes:" & BK.LoginTimes.ToString
        End If
    End Sub
End Module
