' Plain event-argument classes carrying the fields of IB account and bond-contract callbacks as
' properties, one class per callback, with no logic of their own.
Imports IBApi

Imports System.Net.Sockets

Class AccountDownloadEndEventArgs
    Property account As String
End Class
Class AccountSummaryEndEventArgs
    Property reqId As Integer
End Class
Class AccountSummaryEventArgs
    Property reqId As Integer
    Property account As String
    Property tag As String
    Property value As String
    Property currency As String
End Class
Class AccountUpdateMultiEndEventArgs
    Property reqId As Integer
End Class

Class AccountUpdateMultiEventArgs
    Property reqId As Integer
    Property account As String
    Property modelCode As String
    Property key As String
    Property value As String
    Property currency As String
End Class

Class BondContractDetailsEventArgs
    Property reqId As Integer
    Property contractDetails As ContractDetails
End Class
