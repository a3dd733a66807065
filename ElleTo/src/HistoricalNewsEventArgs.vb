''' <summary>
''' Holds a request id plus time, provider code, article id and headline, all as strings.
''' </summary>
Class HistoricalNewsEventArgs
    Public Property requestId As Integer
    Public Property time As String
    Public Property providerCode As String
    Public Property articleId As String
    Public Property headline As String
End Class
