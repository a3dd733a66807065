''' <summary>
''' Holds one symbol change record: old and new symbols, old and new share counts that both default
''' to 1, and a date string.
''' </summary>
Public Class Class_Restruct

    Public Property RS_Date As String = ""
    Public Property NewSymbol As String = ""
    Public Property OldSymbol As String = ""
    Public Property NewShares As Decimal = 1
    Public Property OldShares As Decimal = 1
End Class
