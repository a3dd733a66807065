''' <summary>
''' Module-level list of DataGridView grids, shared across the whole application.
''' </summary>
Module GeneralList
    Public AllAlertList As New List(Of DataGridView)
End Module
