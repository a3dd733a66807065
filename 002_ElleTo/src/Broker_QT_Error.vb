Module Broker_QT_Error
    Sub ProcessError_QT()
        With C_QT
            ' Sets the re-login flag before reloading and shows the reload count.
            .BK.InReLoggin = True
            .BK.WebRefreshTimes += 1
            .TssLbl_WebRefreshTimes.Text = "WebRefresh:" & .BK.WebRefreshTimes.ToString
            .WebView2_Broker.Reload()
        End With
    End Sub

End Module
