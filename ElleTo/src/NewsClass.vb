''' <summary>
''' One news item or filing of a security, as the news server sends it and News_*.txt keeps it.
''' </summary>
<Serializable>
Public Class NewsClass
    Public Property NewsId As String = ""
    Public Property Symbol As String = ""
    Public Property Ticker As String = ""
    Public Property ExChange As String = ""
    Public Property NewsSource As String = ""
    Public Property NewsType As String = ""
    Public Property NewsTimePrice As Single
    Public Property TimePublished As String = ""
    Public Property TimeGetNews As String = ""
    Public Property NewsTitle As String = ""
    Public Property NewsLink As String = ""
    Public Property NewsFileName As String = ""
    Public Property KeyWord As String = ""
    Public Property NewsAge As Integer
    Public Property Read As Boolean
    Public Property Important As Boolean
    Public Property Visible As Boolean
    Public Property Processed As Boolean
    Public Property NewsDisable As Boolean
End Class
