''' <summary>
''' Pairs a request id with an array of IBApi histogram entries to read.
''' </summary>
Class HistogramDataEventArgs

    Public Property requestId As Integer
    Public Property data As IBApi.HistogramEntry()
End Class
