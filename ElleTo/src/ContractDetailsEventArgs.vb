''' <summary>
''' Pairs a request id with one IBApi contract details object, nothing more.
''' </summary>
Class ContractDetailsEventArgs
    Public Property reqId As Integer
    Public Property contractDetails As IBApi.ContractDetails
End Class
