''' <summary>
''' One order in the level-2 book by order.
''' </summary>
Public Class Level2OrderClass
    Public Property OrderID As String = ""
    Public Property BrokerCode As String = ""
    Public Property OrderType As String = ""
    Public Property Price As Single
    Public Property Shares As Long
    Public Property OrderTimeStamp As Long
    Public Property OrderLastChgTimeStamp As Long
End Class
