''' <summary>
''' Holds one row per request: a string date, Double open, high, low and close, Decimal volume and
''' WAP, and an integer count.
''' </summary>
Class HistoricalDataEventArgs
    Public Property reqId As Integer
    Public Property [date] As String
    Public Property open As Double
    Public Property high As Double
    Public Property low As Double
    Public Property close As Double
    Public Property volume As Decimal
    Public Property count As Integer
    Public Property WAP As Decimal
End Class
