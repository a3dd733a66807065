Class OrderStatusEventArgs
    ''' <summary>
    ''' permId is the broker's lasting id of the order; orderId is the id this client placed it with.
    ''' </summary>
    Public Property orderId As Integer
    Public Property status As String
    Public Property filled As Decimal
    Public Property remaining As Decimal
    Public Property avgFillPrice As Double
    Public Property permId As Integer
    Public Property parentId As Integer
    Public Property lastFillPrice As Double
    Public Property clientId As Integer
    Public Property whyHeld As String
    Public Property mktCapPrice As Double
End Class
