''' <summary>
''' Holds a request id plus start and end strings; brackets let End serve as a name.
''' </summary>
Class HistoricalDataEndEventArgs
    Public Property reqId As Integer
    Public Property start As String
    Public Property [end] As String
End Class
