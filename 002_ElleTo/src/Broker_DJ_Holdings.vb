Imports System.Net.Http
Imports Newtonsoft.Json.Linq

Module Broker_DJ_Holdings
#Region "Get_Holdings"
    ''' <summary>
    ''' The body is empty, so the passed account list stays unchanged.
    ''' </summary>
    Sub GetAccountHolding_All_DJ(ByRef JobjAllAccountList As JObject)
    End Sub
#End Region
End Module
