''' <summary>
''' Holds only an integer request id, with no ticks or other data.
''' </summary>
Class HistoricalTickBidAskEndEventArgs
    Public Property reqId As Integer
End Class
