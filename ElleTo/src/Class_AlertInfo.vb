' Class to store alert info
Public Class Class_AlertInfo
    ''' <summary>
    ''' InfoFont stays Nothing and InfoFontSize stays 0 until set, so readers must handle both.
    ''' </summary>
    Public Sub New()
        Me.InfoType = "Text"
        Me.InfoText = ""
        Me.InfoPosition = "Bottom"
        Me.InfoColor = Color.Green
    End Sub
    Public Property InfoType As String  'text
    Public Property InfoText As String  'AAPl long @ 50000 short @ 40000 Stop @30000
    Public Property InfoFontSize As Integer
    Public Property InfoFont As Font
    Public Property InfoPosition As String
    Public Property InfoColor As Color
End Class
