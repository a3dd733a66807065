''' <summary>
''' Bundles an id, an integer error code and the matching message text.
''' </summary>
Class ErrMsgEventArgs
    Public Property id As Integer
    Public Property errorCode As Integer
    Public Property errorMsg As String
End Class
