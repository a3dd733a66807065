''' <summary>
''' Pairs a request id with the groups kept as one unparsed string.
''' </summary>
Class DisplayGroupListEventArgs
    Public Property reqId As Integer
    Public Property groups As String
End Class
