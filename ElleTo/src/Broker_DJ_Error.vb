''' <summary>
''' Responds to an error by passing PublicVar_C.C_DJ to ReloadBrokerPage_BK.
''' </summary>
Module Broker_DJ_Error
#Region "Error_DJ_Processing"
    Sub ProcessError_DJ()
        ReloadBrokerPage_BK(PublicVar_C.C_DJ)
    End Sub
#End Region
End Module
