''' <summary>
''' Pairs a request id with the contract information kept as raw string.
''' </summary>
Class DisplayGroupUpdatedEventArgs
    Public Property reqId As Integer
    Public Property contractInfo As String
End Class
