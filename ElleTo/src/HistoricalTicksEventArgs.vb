''' <summary>
''' Holds an array of IBApi historical ticks together with the request id.
''' </summary>
Class HistoricalTicksEventArgs

    Public Property ticks As IBApi.HistoricalTick()
    Public Property reqId As Integer

End Class
