''' <summary>
''' Carries only an integer request id, with no further payload attached.
''' </summary>
Class ExecDetailsEndEventArgs
    Public Property reqId As Integer
End Class
