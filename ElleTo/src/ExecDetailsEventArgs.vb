''' <summary>
''' Groups a request id with one IBApi contract and its IBApi execution.
''' </summary>
Class ExecDetailsEventArgs
    Public Property reqId As Integer
    Public Property contract As IBApi.Contract
    Public Property execution As IBApi.Execution
End Class
