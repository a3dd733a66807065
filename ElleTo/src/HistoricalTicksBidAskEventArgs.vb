''' <summary>
''' Pairs a request id with an array of IBApi bid-ask historical ticks.
''' </summary>
Class HistoricalTicksBidAskEventArgs
    Public Property reqId As Integer
    Public Property ticks As IBApi.HistoricalTickBidAsk()
End Class
