Class UpdateAccountValueEventArgs
    ''' <summary>
    ''' One account value per event: key names it, value and currency come as text.
    ''' </summary>
    Public Property key As String
    Public Property value As String
    Public Property currency As String
    Public Property accountName As String
End Class
