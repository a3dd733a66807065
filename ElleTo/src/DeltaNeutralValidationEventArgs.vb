''' <summary>
''' Pairs a request id with an IBApi delta-neutral contract object for consumers.
''' </summary>
Class DeltaNeutralValidationEventArgs
    Public Property reqId As Integer
    Public Property deltaNeutralContract As IBApi.DeltaNeutralContract
End Class
