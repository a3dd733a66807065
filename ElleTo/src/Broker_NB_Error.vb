Module Broker_NB_Error
    ''' <summary>
    ''' An empty or "Unauthorized" answer means the session is gone: the page reloads in re-login
    ''' mode, as Broker_DJ_Error and Broker_QT_Error do it.
    ''' </summary>
    Sub ProcessError_NBDB()
        ReloadBrokerPage_BK(PublicVar_C.C_NB)
    End Sub
End Module
