''' <summary>
''' Holds one price bar: its open, high, low and close, its start and end times, volume, trade
''' count, indicator values, and the news, insider-trade and other annotations attached to it; it
''' has no methods, so outside code sets and reads every value.
''' </summary>
Public Class Class_BarData

    ''' <summary>
    ''' Prices use Single, which keeps about seven significant digits, so values above about 100,000
    ''' cannot hold exact cents.
    ''' </summary>
    Public Property High As Single

    Public Property Low As Single

    Public Property Open As Single

    Public Property Close As Single


    ''' <summary>
    ''' Times are stored as text and default to empty, never Nothing.
    ''' </summary>
    Public Property StartTime As String = ""
    Public Property EndTime As String = ""

    Public Property Volume As Long

    Public Property Trades As Long

    Public Property BBup As Single

    Public Property BBdn As Single
    Public Property BBmd As Single
    Public Property RSI As Single
    Public Property Avg1 As Single
    Public Property Avg2 As Single
    Public Property Avg3 As Single
    Public Property Avg4 As Single
    Public Property Avg5 As Single
    Public Property Dn0 As Integer
    Public Property Dn1 As Integer

    Public Property Up0 As Integer

    Public Property Up1 As Integer

    Public Property AL5 As Single

    Public Property AL10 As Single

    Public Property AL20 As Single

    Public Property AL30 As Single

    Public Property AV20 As Long

    Public Property NewsNum As Integer

    ''' <summary>
    ''' 当前的bar是否有过内幕交易
    ''' </summary>
    Public Property InsiderTradeVol As Long

    ''' <summary>
    ''' Each Has flag defaults to False, and the text fields beside it default to empty, so a bar
    ''' without annotations reads as False with empty text.
    ''' </summary>
    Public Property HasNews As Boolean = False

    Public Property NewsType As String = ""

    Public Property NewsInfo As String = ""

    Public Property NewsTitle As String = ""

    Public Property NewsLink As String = ""

    Public Property HasRS As Boolean = False

    ''' <summary>
    ''' Rate Change
    ''' </summary>
    Public Property RSInfo As String = ""

    Public Property HasER As Boolean = False
    Public Property ERInfo As String = ""

End Class
