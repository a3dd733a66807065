''' <summary>
''' Bar-break trend state of a security for one bar size: runs of non-rising highs (DnBarNum) and
''' non-falling lows (UpBarNum), the last complete bar's range and the alert flags.
''' </summary>
<Serializable>
Public Class BarBreakClass
    Public Property UpBarNum As Integer
    Public Property DnBarNum As Integer
    Public Property LastBarHigh As Single
    Public Property LastBarLow As Single
    Public Property Last10BarAvgLength As Single
    Public Property AlertEnabled As Boolean
    Public Property AlertTrigered As Boolean
End Class
