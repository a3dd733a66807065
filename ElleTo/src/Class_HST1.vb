''' <summary>
''' Holds no state and does no work; its constructor is empty.
''' </summary>
Public Class Class_HST1

    Sub New()

    End Sub

End Class
