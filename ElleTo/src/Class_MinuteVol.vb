''' <summary>
''' Carries a volume, the minute timestamp it belongs to and a triggered flag.
''' </summary>
Public Class Class_MinuteVol

    Public Property Vol As Long
    Public Property MinuteTimeStamp As Long
    Public Property Trigered As Boolean
End Class
