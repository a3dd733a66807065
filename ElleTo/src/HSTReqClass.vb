''' <summary>
''' A historical-data request waiting for its answer; HST_StringBuilder collects the bars.
''' </summary>
Public Class HSTReqClass
    Public Property ReqID As Integer
    Public Property Symbol As String = ""
    Public Property BarSize As String = ""
    Public Property ReqUser As String = ""
    Public Property startDate As Long
    Public Property endDate As Long
    Public Property totalDays As Integer
    Public Property totalreqBarNum As Integer
    Public Property ExtHrs As Boolean
    Public Property HST_StringBuilder As New System.Text.StringBuilder
End Class
