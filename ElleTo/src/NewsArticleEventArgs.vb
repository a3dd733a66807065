''' <summary>
''' Holds a request id, an integer article type and article text as one string.
''' </summary>
Class NewsArticleEventArgs
    Public Property requestId As Integer
    Public Property articleType As Integer
    Public Property articleText As String
End Class
