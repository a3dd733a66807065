''' <summary>
''' Holds bid and ask lists of Level2OrderClass, which are public fields created empty with each
''' instance, plus load, refresh and update flags and two text properties.
''' </summary>
Public Class Class_L2_ByOrder
    Public BidOrderList As New List(Of Level2OrderClass)
    Public AskOrderList As New List(Of Level2OrderClass)
    Public Property AskNeedRefresh As Boolean
    Public Property BidNeedRefresh As Boolean
    Public Property AskLoaded As Boolean
    Public Property BidLoaded As Boolean
    Public Property DataUpdated As Boolean
    Public Property DP() As String = ""
    Public Property ReqUsers() As String = ""
    Public Level2Enable As Boolean
End Class
