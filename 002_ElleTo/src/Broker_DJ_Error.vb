Module Broker_DJ_Error
#Region "Error_DJ_Processing"
    Sub ProcessError_DJ()
        With PublicVar_C.C_DJ
            ' Set before Reload so re-login mode is already on when the page reloads.
            .BK.InReLoggin = True
            .BK.WebRefreshTimes += 1
            .TssLbl_WebRefreshTimes.Text = "WebRefresh:" & .BK.WebRefreshTimes.ToString
            .WebView2_Broker.Reload()
        End With
    End Sub
#End Region
End Module
