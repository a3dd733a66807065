''' <summary>
''' Raises Fear &amp; Greed Index alerts against a low and a high threshold taken from the main
''' form, and loads and saves those settings as a seven-line text file in the data directory's
''' Setting folder. CheckFearGreedIndexAlert reads the thresholds and check boxes from the form on
''' every call, and LoadFGIAlertSettings fills those same controls. The public flags keep their
''' values between calls: the two Triggered flags serve the first-time-only option, and the sound
''' flag requests an alarm, which this module sets but never clears.
''' </summary>
Module Alert_FearGreedIndex
    Public FGIAlertMinTriggered As Boolean = False
    Public FGIAlertMaxTriggered As Boolean = False
    Public FGIAlertSoundAlarmNeed As Boolean = False

    ''' <summary>
    ''' A threshold takes part only when its text box is numeric and its check box is ticked, so a
    ''' blank box turns that side off. Both tests include the limit: with a minimum of 25, an index
    ''' of 25 already raises the low alert.
    ''' </summary>
    Public Sub CheckFearGreedIndexAlert(ByVal FGI As Long)
        Try
            Dim AlertMin, AlertMax As Single
            If IsNumeric(MainForm_ATM.Txt_FearGreed_Alert_Min.Text) = True Then
                If MainForm_ATM.Chk_FearGreed_Alert_Min.Checked Then
                    AlertMin = CSng(MainForm_ATM.Txt_FearGreed_Alert_Min.Text)
                    If FGI <= AlertMin Then
                        If MainForm_ATM.Chk_FGI_Alert_FirstTimeOnly.Checked = False Or FGIAlertMinTriggered = False Then
                            ShowErrorMsg("Fear & Greed Index is Low: " & FGI.ToString("F1"))
                            If MainForm_ATM.Chk_FreaGreedAlert_SoundEnable.Checked Then
                                FGIAlertSoundAlarmNeed = True
                            End If
                        End If
                        ' The flag is set on every hit, even when the message was suppressed. With
                        ' first-time-only ticked, a hit at 22 followed by one at 20 shows only the
                        ' first message.
                        FGIAlertMinTriggered = True
                    End If
                End If
            End If
            If IsNumeric(MainForm_ATM.Txt_FearGreed_Alert_Max.Text) = True Then
                If MainForm_ATM.Chk_FearGreed_Alert_Max.Checked Then
                    AlertMax = CSng(MainForm_ATM.Txt_FearGreed_Alert_Max.Text)
                    If FGI >= AlertMax Then
                        If MainForm_ATM.Chk_FGI_Alert_FirstTimeOnly.Checked = False Or FGIAlertMaxTriggered = False Then
                            ShowErrorMsg("Fear & Greed Index is High: " & FGI.ToString("F1"))
                            If MainForm_ATM.Chk_FreaGreedAlert_SoundEnable.Checked Then
                                FGIAlertSoundAlarmNeed = True
                            End If
                        End If
                        FGIAlertMaxTriggered = True
                    End If
                End If
            End If
        Catch ex As Exception
            MessageBox.Show("Error in CheckFearGreedIndexAlert: " & ex.Message)
        End Try
    End Sub

    Public Sub LoadFGIAlertSettings()
        Try
            Dim settingFile As String = PublicVar_C.DataDir_C & "\Setting\Setting_FGI.txt"
            If IO.File.Exists(settingFile) Then
                Dim lines() As String = System.IO.File.ReadAllLines(settingFile)
                ' A file with fewer than seven lines leaves the form unchanged. The line order is
                ' min text, max text, min check, max check, sound check, sound file,
                ' first-time-only, and the boolean lines must read True or False for CBool.
                If lines.Length >= 7 Then
                    With PublicVar_C.MainForm_ATM
                        .Txt_FearGreed_Alert_Min.Text = lines(0)
                        .Chk_FearGreed_Alert_Min.Checked = CBool(lines(2))
                        .Txt_FearGreed_Alert_Max.Text = lines(1)
                        .Chk_FearGreed_Alert_Max.Checked = CBool(lines(3))
                        .Chk_FreaGreedAlert_SoundEnable.Checked = CBool(lines(4))
                        .Txt_FGI_Alert_SoundFile.Text = lines(5)
                        .Chk_FGI_Alert_FirstTimeOnly.Checked = CBool(lines(6))
                    End With
                End If
            End If
        Catch ex As Exception
            MessageBox.Show("Error loading FGI alert settings: " & ex.Message)
        End Try
    End Sub

    Public Sub SaveFGIAlertSettings()
        Try
            Dim settingFile As String = PublicVar_C.DataDir_C & "\Setting\Setting_FGI.txt"
            ' False overwrites any existing file. The write order must stay matched to the read
            ' indexes in LoadFGIAlertSettings.
            Using sw As New System.IO.StreamWriter(settingFile, False)
                With PublicVar_C.MainForm_ATM
                    sw.WriteLine(.Txt_FearGreed_Alert_Min.Text)
                    sw.WriteLine(.Txt_FearGreed_Alert_Max.Text)
                    sw.WriteLine(.Chk_FearGreed_Alert_Min.Checked.ToString())
                    sw.WriteLine(.Chk_FearGreed_Alert_Max.Checked.ToString())
                    sw.WriteLine(.Chk_FreaGreedAlert_SoundEnable.Checked.ToString())
                    sw.WriteLine(.Txt_FGI_Alert_SoundFile.Text)
                    sw.WriteLine(.Chk_FGI_Alert_FirstTimeOnly.Checked)
                    sw.Flush()
                End With
            End Using
        Catch ex As Exception
            MessageBox.Show("Error saving FGI alert settings: " & ex.Message)
        End Try
    End Sub


End Module
