''' <summary>
''' Holds screen DPI scaling, Eastern time-zone values and form-ready flags.
''' </summary>
Public Class Class_MySetting
    Public Property DpiX As Integer
    Public Property DpiY As Integer
    ''' <summary>
    ''' Defaults to 1, meaning no scaling.
    ''' </summary>
    Public Property ScreenRatio As Single = 1
    Public Property EasternZone As TimeZoneInfo
    Public Property EasternTime As DateTime
    Public Property EasternTimeClockLongStr As String
    ''' <summary>
    ''' Stored as the string "F", not a Boolean.
    ''' </summary>
    Public Property ServerOnLan As String = "F"
    Public Property TopListFormReady As Boolean
    Public Property AllAlertFormReady As Boolean
End Class
