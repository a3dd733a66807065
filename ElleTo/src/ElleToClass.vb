''' <summary>
''' Holds three plain data shapes with no behaviour: scan filter settings with defaults, a
''' serializable record of dated balance-sheet figures, and a serializable ticker paired with a
''' symbol.
''' </summary>
Public Class ScannerClass
    Public Property Name As String = ""
    Public Property Exchange As String = ""
    Public Property ScanOrder As String = ""
    Public Property Number As Integer = 100
    Public Property MinVolume As Int64 = 80
    Public Property MinTradesNum As Int64 = 0
    Public Property MinDollar As Single = 0
    Public Property MinPrice As Single = 0
    Public Property MaxPrice As Single = 100000
    ''' <summary>
    ''' Change-percent bounds default to minus and plus one million, so this filter admits nearly
    ''' any value until narrowed.
    ''' </summary>
    Public Property MinChgPct As Single = -1000000
    Public Property MaxChgPct As Single = 1000000
    Public Property ScanDate As String = ""
End Class
<Serializable>
Public Class SedarClass

    ''' <summary>
    ''' Dates are Int64 rather than Date, so their encoding is set by whoever fills them.
    ''' </summary>
    Public Property SedarNewsDate As Int64
    Public Property SedarDate As Int64
    Public Property CashEquivalent As Single

    Public Property CashAsset As Single
    Public Property PropertyAsset As Single
    Public Property TotalAsset As Single
    Public Property FutureIncomeTax As Single
    Public Property Liabilities As Single

End Class
<Serializable>
Public Class TickerClass

    Public Property Ticker As String = ""
    Public Property Symbol As String = ""

End Class
