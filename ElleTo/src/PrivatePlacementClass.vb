''' <summary>
''' A private placement of a security, closed (PPClosedDate) or announced (PPNewsDate).
''' </summary>
<Serializable>
Public Class PrivatePlacementClass
    Public Property PPPrice As Single
    Public Property PPShares As Long
    Public Property PPClosedDate As String = ""
    Public Property PPNewsDate As String = ""
End Class
