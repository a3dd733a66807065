''' <summary>
''' A mining property of a security, edited and mapped on the property tab of Ctrl_DetailWindow.
''' ID is "SYMBOL:PROPERTY NAME".
''' </summary>
Public Class MiningPropertyClass
    Public Property ID As String = ""
    Public Property Symbol As String = ""
    Public Property PropertyName As String = ""
    Public Property MapName As String = ""
    Public Property Percentage As Integer
    Public Property JV As String = ""
    Public Property Sector As String = ""
    Public Property DetailSector As String = ""
    Public Property HotArea As String = ""
    Public Property AreaPlayer As String = ""
    Public Property LngCentre As String = ""
    Public Property LatCentre As String = ""
    Public Property LngMapCorner1 As String = ""
    Public Property LatMapCorner1 As String = ""
    Public Property LngMapCorner2 As String = ""
    Public Property LatMapCorner2 As String = ""
    Public Property MapZoom As String = ""
    Public Property Province As String = ""
    Public Property Country As String = ""
    Public Property ProductionInfo As String = ""
    Public Property DrillingResult As String = ""
    Public Property NI43_101 As String = ""
    Public Property KeyWords As String = ""
    Public Property Note As String = ""
End Class
