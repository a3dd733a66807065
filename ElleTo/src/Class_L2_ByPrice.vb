''' <summary>
''' Like Class_L2_ByOrder, but holds Level2ByPriceClass bid and ask lists, adds MPStr and has no
''' refresh flags; both lists start empty.
''' </summary>
Public Class Class_L2_ByPrice
    Public BidList As New List(Of Level2ByPriceClass)
    Public AskList As New List(Of Level2ByPriceClass)
    Public Property MPStr() As String = ""
    Public Property AskLoaded As Boolean
    Public Property BidLoaded As Boolean
    Public Property DataUpdated As Boolean
    Public Property DP() As String = ""
    Public Property ReqUsers() As String = ""
    Public Level2Enable As Boolean
End Class
