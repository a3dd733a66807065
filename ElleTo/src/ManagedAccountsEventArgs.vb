''' <summary>
''' Holds the accounts list as one string, not split into separate entries.
''' </summary>
Class ManagedAccountsEventArgs
    Public Property accountsList As String
End Class
