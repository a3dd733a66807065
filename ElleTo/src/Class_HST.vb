''' <summary>
''' Holds one symbol's state as plain properties and fields with no behavior of its own: lists of
''' strategies, bar alerts, bars, news and restructure entries, a script control, and indicator
''' settings. Every list starts empty, so callers can add to it without a null check. Fields without
''' an initializer stay Nothing, False or 0 until outside code sets them.
''' </summary>
Public Class Class_HST
    Public Property STG_List As New List(Of Class_Strategy)
    Public Property BarAlertList As New List(Of Class_BarAlert)
    Public Property LastBar As Class_BarData
    ''' <summary>
    ''' A plain field with no initializer, so it is Nothing until a ScriptControl instance is
    ''' assigned.
    ''' </summary>
    Public SC_HST As MSScriptControl.ScriptControl
    Public Property ID As String = ""
    Public Property Tag As String = ""
    Public Property ReqUser As String = ""
    Public Property IsActive As Boolean = True
    Public Property Symbol As String = ""
    ''' <summary>
    ''' Defaults to "D" when no bar size is given.
    ''' </summary>
    Public Property BarSize As String = "D"
    Public Property ExtMKT As Boolean
    Public Property IsRealTime As Boolean
    ''' <summary>
    ''' Starts at 0 until the first update stores a value.
    ''' </summary>
    Public Property LastPrice_Old As Single
    Public Property Volume_Old As Long
    Public Property DayVol_BarStart As Long
    Public Property DataReady As Boolean
    Public Property InUpdating As Boolean
    ''' <summary>
    ''' Bars and the three lists below are public fields, not properties, each created empty so it
    ''' starts as a list rather than Nothing.
    ''' </summary>
    Public Bars As New List(Of Class_BarData)
    Public News_List As New List(Of NewsClass)
    Public RS_List As New List(Of Class_Restruct)
    Public ER_List As New List(Of String)
    ' For Strategy Calculation
    Public Property BBEnabled As Boolean
    ''' <summary>
    ''' Default band settings are a period of 20 and a ratio of 2.
    ''' </summary>
    Public Property BBTs As Integer = 20
    Public Property BBRatio As Single = 2
    Public Property Avg1Enabled As Boolean = True
    Public Property Avg2Enabled As Boolean = True
    Public Property Avg3Enabled As Boolean = True
    ''' <summary>
    ''' Of the five average flags, only this one defaults to False, so Avg4Ts of 100 applies only
    ''' once it is enabled.
    ''' </summary>
    Public Property Avg4Enabled As Boolean = False
    Public Property Avg5Enabled As Boolean = True
    Public Property Avg1Ts As Integer = 5
    Public Property Avg2Ts As Integer = 15
    Public Property Avg3Ts As Integer = 50
    Public Property Avg4Ts As Integer = 100
    Public Property Avg5Ts As Integer = 200
    ''' <summary>
    ''' The Got and Has flags all start False.
    ''' </summary>
    Public Property GotAL5 As Boolean
    Public Property GotAL10 As Boolean
    Public Property GotAL20 As Boolean
    Public Property GotAL30 As Boolean
    Public Property HasAvg5 As Boolean
    Public Property HasAvg15 As Boolean
    Public Property HasAvg50 As Boolean
    Public Property HasAvg100 As Boolean
    Public Property HasAvg200 As Boolean
    Public Property HasAL5 As Boolean
    Public Property HasAL10 As Boolean
    Public Property HasAL20 As Boolean
    Public Property HasAL30 As Boolean
    Public Property HasAV20 As Boolean
    Public Property xxxx As Integer
End Class
