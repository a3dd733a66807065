''' <summary>
''' Holds a list of time-of-day alarms and checks it against the clock string in MySetting.
''' SetGeneralClockAlarm fills ClockAlarmList with three weekday alarms before CheckClockAlarm is
''' called repeatedly. Within an alarm's short window, each call plays the alarm's sound, and the
''' first call opens the message dialog.
''' </summary>
Module AlarmClock

    Public ClockAlarmList As New List(Of ClockAlarmClass)

    Public Sub SetGeneralClockAlarm()
        Dim aClockAlarm As New ClockAlarmClass
        aClockAlarm = New ClockAlarmClass

        With aClockAlarm
            .AlarmName = "MarketOpenAlarm_1"
            .AlarmEnabled = True
            ' Start times are HHmmss numbers: 92000 is 09:20:00, compared against the last six
            ' digits of the clock string.
            .AlarmStartTime = 92000
            .AlarmSoundFileName = "10MinToMktOpen.wav"
            .AlarmClockMsg = "10 Minutes to Market Open!"
            .AlarmType = "Weekly"
            ' Day numbers count Monday as 1, so 1 to 5 are Monday to Friday.
            .WeeklyNum = "1,2,3,4,5"
        End With
        ClockAlarmList.Add(aClockAlarm)

        aClockAlarm = New ClockAlarmClass
        With aClockAlarm
            .AlarmName = "MarketOpenAlarm_2"
            .AlarmEnabled = True
            .AlarmStartTime = 92800
            .AlarmSoundFileName = "2MinToMktOpen.wav"
            .AlarmClockMsg = "2 Minutes to Market Open!"
            .AlarmType = "Weekly"
            .WeeklyNum = "1,2,3,4,5"
        End With
        ClockAlarmList.Add(aClockAlarm)


        aClockAlarm = New ClockAlarmClass
        With aClockAlarm
            .AlarmName = "MarketCloseAlarm_1"
            .AlarmEnabled = True
            .AlarmStartTime = 155000
            .AlarmSoundFileName = "10MinToMktClose.wav"
            .AlarmClockMsg = "10 Minutes to Market Close!"
            .AlarmType = "Weekly"
            .WeeklyNum = "1,2,3,4,5"
        End With
        ClockAlarmList.Add(aClockAlarm)

    End Sub

    Public Sub CheckClockAlarm()
        ' The clock string starts with yyyyMMdd and ends with HHmmss. Its last six characters
        ' convert to a number for comparison.
        Dim ClockLongStr As Long = Right(MySetting.EasternTimeClockLongStr, 6)
        Dim CheckToday As Boolean

        For Each aClockAlarm As ClockAlarmClass In ClockAlarmList
            With aClockAlarm
                ' The window is seven units wide. For 92800, any clock from 92800 to 92806
                ' (09:28:00 to 09:28:06) matches, so the alarm hits on several calls.
                If ClockLongStr >= .AlarmStartTime And ClockLongStr < (.AlarmStartTime + 7) And .AlarmDissmissed = False Then
                    CheckToday = True
                    If .AlarmType = "Weekly" Then
                        ' Weekday with Monday first returns 1 for Monday through 7 for Sunday, the
                        ' same numbering as WeeklyNum.
                        Dim aWeekday As Integer = Weekday(Date.ParseExact(Left(MySetting.EasternTimeClockLongStr, 8), "yyyyMMdd", Nothing), FirstDayOfWeek.Monday)
                        If NameExistInStr(.WeeklyNum, aWeekday.ToString, ",") = True Then
                            CheckToday = True
                        Else
                            CheckToday = False
                        End If
                    ElseIf .AlarmType = "Monthly" Then

                    ElseIf .AlarmType = "Yearly" Then

                    End If
                    If CheckToday = True Then
                        If .AlarmEnabled = True Then
                            If User.AlertSound_Enable = "T" Then
                                ' When the user has sound enabled, the sound plays on every call
                                ' in the window. The dialog opens only once, because
                                ' AlarmTriggered stays True afterwards.
                                PlaySound(DataDir_C & "\Sound\" & .AlarmSoundFileName, 0, 9)
                            End If
                            If aClockAlarm.AlarmTriggered = False Then
                                DlgClockAlarm.Lbl_ClockAlarmMsg.Text = .AlarmClockMsg
                                DlgClockAlarm.Show()
                                DlgClockAlarm.BringToFront()
                            End If
                            .AlarmTriggered = True

                        End If
                    End If
                End If
            End With
        Next
    End Sub

    ''' <summary>
    ''' One alarm entry. A dismissed alarm is skipped by the checks, and a triggered one no longer
    ''' reopens the dialog.
    ''' </summary>
    Public Class ClockAlarmClass
        Public Property AlarmName As String = ""
        Public Property AlarmEnabled As Boolean
        Public Property AlarmStartTime As Long
        Public Property AlarmTriggered As Boolean = False
        Public Property AlarmDissmissed As Boolean = False
        Public Property AlarmSoundFileName As String
        Public Property AlarmClockMsg As String
        Public Property AlarmType As String = ""
        Public Property WeeklyNum As String = ""
        Public Property MonthlyNum As String = ""
        Public Property YearlyNum As String = ""
    End Class


End Module
