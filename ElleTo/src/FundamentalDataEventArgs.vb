''' <summary>
''' Pairs a request id with fundamental data left as a single string.
''' </summary>
Class FundamentalDataEventArgs
    Public Property reqId As Integer
    Public Property data As String
End Class
