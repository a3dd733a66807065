Class PositionEventArgs
    Public Property account As String
    Public Property contract As IBApi.Contract
    ''' <summary>
    ''' Position is Decimal, as in the other callback classes of this API version.
    ''' </summary>
    Public Property position As Decimal
    Public Property avgCost As Double
End Class
