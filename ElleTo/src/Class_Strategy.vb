''' <summary>
''' A user strategy: its script conditions, chart marks and alert options. The script engine
''' reads it as the object STG; GetSTGLineStr saves it as one line.
''' </summary>
Public Class Class_Strategy
    Public Property STGName As String = ""
    Public Property ScriptLanguage As String = ""
    Public Property Direction As String = ""
    Public Property BarSize As String = ""
    Public Property Charts As String = ""
    Public Property Repeat As Boolean
    Public Property RepeatTimes As Long
    Public Property ValidFrom As String = ""
    Public Property ValidTo As String = ""
    Public Property OpenConditionStr As String = ""
    Public Property OpenOtherConditionStr As String = ""
    Public Property EntryStr As String = ""
    Public Property StopConditionStr As String = ""
    Public Property Target1ConditionStr As String = ""
    Public Property Target2ConditionStr As String = ""
    Public Property OpenCondition As Boolean
    Public Property OpenOtherCondition As Boolean
    Public Property AlertInfo_Open As New Class_AlertInfo
    Public Property AlertInfo_Entry As New Class_AlertInfo
    Public Property AlertInfo_Stop As New Class_AlertInfo
    Public Property AlertInfo_TGT1 As New Class_AlertInfo
    Public Property AlertInfo_TGT2 As New Class_AlertInfo
    Public Property EmailAlert As Boolean
    Public Property PopUpAlert As Boolean
    Public Property SoundAlert As Boolean
    Public Property Pswd As String = ""
    Public Property MaxBarNumBeforeN As Integer
    ' Which averages the conditions use (set by CreateSTG from the condition text)
    Public Property HasAvg5 As Boolean
    Public Property HasAvg15 As Boolean
    Public Property HasAvg50 As Boolean
    Public Property HasAvg100 As Boolean
    Public Property HasAvg200 As Boolean
    Public Property HasAV20 As Boolean
    Public Property HasAL5 As Boolean
    Public Property HasAL10 As Boolean
    Public Property HasAL20 As Boolean
    Public Property HasAL30 As Boolean
End Class
