''' <summary>
''' Insider-trading data state of the shown security.
''' </summary>
Public Class InsiderTradesClass
    Public Property gotSecInsiderData As Boolean
End Class
