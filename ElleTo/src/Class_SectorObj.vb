''' <summary>
''' Groups one tree view, one grid and a mouse-down flag.
''' </summary>
Public Class Class_SectorObj
    Public Property MouseDown As Boolean
    Public Property TreeV As TreeView
    Public Property Grid As DataGridView
End Class
