''' <summary>
''' Handles QT errors by passing C_QT to ReloadBrokerPage_BK.
''' </summary>
Module Broker_QT_Error
    Sub ProcessError_QT()
        ReloadBrokerPage_BK(C_QT)
    End Sub

End Module
