''' <summary>
''' A user alert (MyAlert): a script condition on a symbol, saved as one line of MyAlerts.txt.
''' </summary>
Public Class AlertClass
    Public Property ID As String = ""
    Public Property Symbol As String = ""
    Public Property ExChange As String = ""
    Public Property ScriptType As String = ""
    Public Property AlertCondition As String = ""
    Public Property AlertMsg As String = ""
    Public Property Reason As String = ""
    Public Property SubmitTime As String = ""
    Public Property TriggeredTime As String = ""
    Public Property Triggered As Boolean
    Public Property Read As Boolean
    Public Property PopUpAlert As Boolean
    Public Property SoundAlert As Boolean
    Public Property EmailAlert As Boolean
End Class
