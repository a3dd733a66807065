''' <summary>
''' Keeps depth market data descriptions in an untyped Array that needs casting.
''' </summary>
Class MktDepthExchangesEventArgs
    Public Property depthMktDataDescriptions As Array
End Class
