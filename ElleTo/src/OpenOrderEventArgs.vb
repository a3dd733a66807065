''' <summary>
''' Bundles an order id with its IBApi contract, order and order state.
''' </summary>
Class OpenOrderEventArgs
    Public Property orderId As Integer
    Public Property contract As IBApi.Contract
    Public Property [order] As IBApi.Order
    Public Property orderState As IBApi.OrderState
End Class
