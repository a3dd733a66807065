''' <summary>
''' Pairs a market rule id with price increments in an untyped Array.
''' </summary>
Class MarketRuleEventArgs
    Public Property marketRuleId As Integer
    Public Property priceIncrements As Array
End Class
