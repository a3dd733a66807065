''' <summary>
''' One price level in the level-2 book by price.
''' </summary>
Public Class Level2ByPriceClass
    Public Property OrderType As String = ""
    Public Property Price As Single
    Public Property Shares As Long
    Public Property TotalOrders As Integer
End Class
