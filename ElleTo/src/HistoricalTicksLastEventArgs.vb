''' <summary>
''' Holds a request id and an array of IBApi HistoricalTickLast entries together.
''' </summary>
Class HistoricalTicksLastEventArgs


    Public Property reqId As Integer
    Public Property ticks As IBApi.HistoricalTickLast()
End Class
