''' <summary>
''' Same shape as the bid-ask and last end classes: one integer request id.
''' </summary>
Class HistoricalTickEndEventArgs
    Public Property reqId As Integer
End Class
