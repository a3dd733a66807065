''' <summary>
''' Pairs a website's display name with its address, both starting as empty strings.
''' </summary>
Public Class Class_WebLink
    Public Property WebName As String = ""
    Public Property WebAddress As String = ""

End Class
