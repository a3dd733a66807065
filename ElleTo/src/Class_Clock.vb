''' <summary>
''' Plain holder of clock readings: a DateTime with date, time and hour as strings and Longs,
''' current and previous second and Long values, a weekday, and flags for weekend, the 00 and 30
''' second checks and holidays; nothing here sets them.
''' </summary>
Public Class Class_Clock
    Public Property ClockTime As DateTime
    Public Property TimeStr() As String = ""
    Public Property ClockLong As Long
    Public Property ClockLongOld As Long
    Public Property DateStr() As String = ""
    Public Property DateLong As Long
    Public Property HourStr() As String = ""
    Public Property HourTimeLong As Long
    Public Property TimeSeconds As Integer
    Public Property TimeSecondsLast As Integer
    Public Property CurrentWeekDay As Integer
    Public Property IsWeekend() As Boolean = False
    Public Property CheckTime_00S() As Boolean = False
    Public Property CheckTime_30S() As Boolean = False
    Public Property IsHoliday_US As Boolean
    Public Property IsHoliday_CA As Boolean
End Class
