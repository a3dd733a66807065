''' <summary>
''' Pairs a request id with a timestamp kept as text, not parsed.
''' </summary>
Class HeadTimestampEventArgs
    Public Property requestId As Integer
    Public Property timeStamp As String
End Class
