' Holds application-wide settings, login state, network ports, heartbeat counters and a log buffer
' in one mutable object with no logic of its own, so other code reads and writes its members
' directly.
Imports System.Text

Public Class Class_App
    Public Property IniCompleted As Boolean
    ''' <summary>
    ''' Most string properties here default to empty text, so callers can concatenate or compare
    ''' them without a null check; IP_W, IP_L and AutoStartTime have no initializer and start as
    ''' Nothing.
    ''' </summary>
    Public Property AppName As String = ""
    Public Property PassWord As String = ""
    Public Property InLogging As Boolean
    Public Property LoggedIn As Boolean
    Public Property IP_W As String
    Public Property IP_L As String

    ''' <summary>
    ''' The five Port_ members are public fields, not properties, so reflection over properties or
    ''' data binding will not see them, unlike Port_User and Port_DP.
    ''' </summary>
    Public Port_DP_Udp As Integer
    Public Port_User_Udp As Integer
    Public Port_DP_Tcp As Integer
    Public Port_User_Tcp As Integer
    Public Port_Http As Integer
    Public Property Port_User As Integer
    Public Property Port_DP As Integer
    ''' <summary>
    ''' dd auto start time
    ''' </summary>
    Public Property AutoStartTime As String

    ''' <summary>
    ''' web service user name
    ''' </summary>
    Public Property SWUserName As String = ""
    ''' <summary>
    ''' web service password
    ''' </summary>
    Public Property SWPassWord As String = ""

    Public Property CAInsiderUserName As String = ""
    Public Property CAInsiderPassword As String = ""
    Public Property App_Host As String = ""

    Public Property UserLevel As String = ""

    ''' <summary>
    ''' This flag is kept as text with the default "F" rather than as a Boolean.
    ''' </summary>
    Public Property CanModifySInfo As String = "F"

    Public Property LastNewsId_CA As String = ""

    Public Property LastNewsId_US As String = ""

    Public Property DP_Name As String = ""

    Public Property ClockStr As String = ""
    Public Property ClockStr_Old As String = ""
    Public Property ClockMissed As Integer
    Public Property LinkedTimes As Integer = 0
    Public Property LastAppStartDate As String = ""
    ''' <summary>
    ''' every one second,increase 1 tick
    ''' </summary>
    Public Property HeartBeatTick As Long
    ''' <summary>
    ''' total number
    ''' </summary>
    Public Property HeartBeatMissed As Integer
    ''' <summary>
    ''' accumulate
    ''' </summary>
    Public Property HeartBeatMissedTotal As Long

    Public Property DisConnectTimes As Integer

    Public Property UseAutoIP As Boolean = True

    ''' <summary>
    ''' Each instance creates its own StringBuilder, so the buffer is shared only among code that
    ''' holds the same instance.
    ''' </summary>
    Public Property StrBuilder_Log As StringBuilder = New StringBuilder
    Public Property LogFileNum As Integer
End Class
