''' <summary>
''' One executed trade (time and sales) of a security.
''' </summary>
Public Class ExcOrderClass
    Public Property Symbol As String = ""
    Public Property Price As Single
    Public Property Change As Single
    Public Property Shares As Long
    Public Property TimeStamp As Long
    Public Property Buyer As String = ""
    Public Property Seller As String = ""
    Public Property ExcCode As String = ""
    Public Property OrderTick As Integer
    Public Property OrderType As Integer
End Class
''' <summary>
''' The values of ExcOrderClass.OrderType (L1_C.ProcessTLMsg): 0 inside the spread, 1 at ask, 2 at
''' bid, 3 above ask, 4 below bid; Ctrl_MKTRecentTrades colours its rows by them.
''' </summary>
Public Enum LineType
    _LastRecord
    _QuotedBid
    _QuotedOffer
    _ExecutedBid
    _ExecutedOffer
End Enum
