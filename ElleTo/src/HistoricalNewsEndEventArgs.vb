''' <summary>
''' Carries a request id with a hasMore flag and no other payload.
''' </summary>
Class HistoricalNewsEndEventArgs
    Public Property requestId As Integer
    Public Property hasMore As Boolean
End Class
