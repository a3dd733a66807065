''' <summary>
''' Declares no members, so instances carry no state of their own.
''' </summary>
Public Class Class_L1

End Class
