Public Class DlgClockAlarm
    Private Sub OK_Button_Click(sender As Object, e As EventArgs) Handles OK_Button.Click
        Me.DialogResult = DialogResult.OK
        'VB not auto compleing so adding dissmise clock off
        DissmissAlarmClock()
        Me.Close()
    End Sub

    Private Sub Cancel_Button_Click(sender As Object, e As EventArgs) Handles Cancel_Button.Click
        Me.DialogResult = DialogResult.Cancel
        DissmissAlarmClock()

        Me.Close()
    End Sub
    Public Sub DissmissAlarmClock()
        For Each ClockAlarmClass In ClockAlarmList
            ' Alarms are matched by message text, so the label must hold the alarm's exact
            ' message.
            If ClockAlarmClass.AlarmClockMsg = Lbl_ClockAlarmMsg.Text Then
                ClockAlarmClass.AlarmDissmissed = True


                'stop the sound as alam has been removed 
                Alarm.AlarmSoundFile = Nothing
                PlaySound(Alarm.AlarmSoundFile, 0, 1)
                ' Only the first alarm with this message is dismissed; later duplicates stay
                ' pending.
                Exit For
            End If
        Next
    End Sub

End Class
