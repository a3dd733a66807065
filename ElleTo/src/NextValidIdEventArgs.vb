''' <summary>
''' Holds one integer, named Id, with no other data or behavior.
''' </summary>
Class NextValidIdEventArgs
    Public Property Id As Integer
End Class
