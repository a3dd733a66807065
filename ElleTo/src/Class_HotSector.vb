''' <summary>
''' Plain record of a sector's name, a count and three percent-change figures; nothing here computes
''' them.
''' </summary>
Public Class Class_HotSector
    Public Property SectorName() As String = ""
    Public Property InTopListTimes As Integer
    Public Property MaxPctChg As Single
    Public Property TotalPctChg As Single
    Public Property AvgPctChg As Single
End Class
