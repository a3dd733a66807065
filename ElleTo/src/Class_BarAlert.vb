''' <summary>
''' An alert on one bar of a chart (trend, average or strategy); AlertInfo is the mark drawn there.
''' </summary>
Public Class Class_BarAlert
    Public Property AlertType As String = ""
    Public Property BarNum_Alert As Integer
    Public Property BarStartTime As String = ""
    Public Property AlertMsg As String = ""
    Public Property TradeAction As String = ""
    Public Property AlertInfo As New Class_AlertInfo
    Public Property Read As Boolean
    Public Property PopUpAlert As Boolean
    Public Property SoundAlert As Boolean
    Public Property EmailAlert As Boolean
End Class
