''' <summary>
''' Another single-property class whose only content is an integer request id.
''' </summary>
Class HistoricalTickLastEndEventArgs
    Public Property reqId As Integer
End Class
