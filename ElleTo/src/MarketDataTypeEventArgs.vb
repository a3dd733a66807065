''' <summary>
''' Pairs a request id with the market data type as a plain integer.
''' </summary>
Class MarketDataTypeEventArgs
    Public Property reqId As Integer
    Public Property marketDataType As Integer
End Class
