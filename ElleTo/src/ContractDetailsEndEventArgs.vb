''' <summary>
''' Carries a bare integer request id and no other state or behavior.
''' </summary>
Class ContractDetailsEndEventArgs
    Public Property reqId As Integer
End Class
