''' <summary>
''' An order or trade of the watched broker code in a security's book, with the fields of a
''' level-2 order; OrderType is "Bought", "Sold" or a change type joined with the side.
''' </summary>
Public Class BrokerExClass
    Inherits Level2OrderClass
End Class
