' Decides on each call whether an alarm sound should play, and keeps the user's own script alerts.
' ChkSoundAlarm clears every need flag, then runs the individual checks. Each check that fires
' sets its flag and overwrites AlarmSoundFile, so the last firing check in the call order picks
' the sound. When a script condition in MyAlertList turns true, ProcessAlertConditionResult marks
' the alert triggered, adds it to MyTriggeredAlertList by ID, and marshals a pipe-joined summary
' to the UI thread for UI_ShowMyAlertResult. The alerts are saved to and loaded from a
' pipe-separated text file, one alert per line.
Imports System.Media
Imports System.IO

Public Module Alarm
    Public AlarmNeed As Boolean
    Public AlarmNewsCANeed As Boolean
    Public AlarmNewsUSNeed As Boolean
    Public AlarmTopPerformerNeed As Boolean
    Public AlarmBrokerExNeed As Boolean
    Public AlarmAllAlertNeed As Boolean
    Public AlarmPreMKTVolNeed As Boolean
    Public AlarmAskSizeNeed As Boolean
    Public AlarmSTGAlert As Boolean
    Public AlarmMyAlert As Boolean
    Public AlarmFGINeed As Boolean
    Public AlarmSoundFile As String
#Region "ALERT Main"
    Public AlertID_Num As Integer

    ''' <summary>
    ''' Alerts the user has defined. The loader refills this list, and the condition checks scan it
    ''' by symbol.
    ''' </summary>
    Public MyAlertList As New List(Of AlertClass)
    ''' <summary>
    ''' Triggered alerts keyed by their ID string. Contains tests that key before Add, because Add
    ''' with a duplicate key throws.
    ''' </summary>
    Public MyTriggeredAlertList As New Collection

#End Region

#Region "ALARM"
    Public Sub ChkSoundAlarm()
        Dim mySoundPlayer As SoundPlayer

        ' Every flag is reset first, so a condition that has cleared since the last call no longer
        ' sounds.
        AlarmNewsCANeed = False
        AlarmNewsUSNeed = False
        AlarmTopPerformerNeed = False
        AlarmBrokerExNeed = False
        AlarmAllAlertNeed = False
        AlarmPreMKTVolNeed = False
        AlarmAskSizeNeed = False
        AlarmSTGAlert = False
        AlarmMyAlert = False
        AlarmFGINeed = False


        Try
            If AlarmMute = False Then
                ' Order matters here. A later check that fires replaces the sound file chosen by
                ' an earlier one, so if both news and a user alert fire, the user alert's file
                ' plays.
                ChkNewsAlarm()
                chkAllAlertAlarm()
                chkPreMKTVolAlarm()
                ChkSTGSoundAlert()
                ChkUserSoundAlert()
                ChkFGISoundAlarm()

                ' Any single raised flag is enough to play a sound.
                AlarmNeed = AlarmNewsCANeed Or AlarmNewsUSNeed Or AlarmTopPerformerNeed Or AlarmBrokerExNeed Or AlarmAllAlertNeed Or AlarmPreMKTVolNeed Or AlarmAskSizeNeed Or AlarmSTGAlert Or AlarmMyAlert Or AlarmFGINeed

                If AlarmNeed = True And AlarmSoundFile IsNot Nothing Then
                    mySoundPlayer = New SoundPlayer(AlarmSoundFile)
                    ' Mono's Play loads on a pool thread, where a missing file ends the program: Load here
                    ' throws into the Catch below, as .NET's Play does.
                    mySoundPlayer.Load()
                    mySoundPlayer.Play()
                Else
                    ' Clearing the path means a stale file from an earlier call is not reused when
                    ' nothing needs to sound now.
                    AlarmSoundFile = Nothing
                    Call PlaySound(AlarmSoundFile, 0, 1)
                End If
            Else
                AlarmSoundFile = Nothing
                Call PlaySound(AlarmSoundFile, 0, 1)
            End If

        Catch ex As Exception
            ' A failed load or play leaves no file set, so the next call chooses the sound afresh.
            AlarmSoundFile = Nothing
        End Try

    End Sub

    Public Sub ChkFGISoundAlarm()
        AlarmFGINeed = False
        ' Reads the flag owned by Alert_FearGreedIndex, and takes the sound path typed into the
        ' main form's text box.
        If Alert_FearGreedIndex.FGIAlertSoundAlarmNeed = True Then
            AlarmFGINeed = True
            AlarmSoundFile = MainForm_ATM.Txt_FGI_Alert_SoundFile.Text
        End If
    End Sub
    Public Sub ChkUserSoundAlert()
        AlarmMyAlert = False
        ' Only the first unread alert with sound enabled matters: one hit sets the flag, so the
        ' loop stops there.
        For Each MyAlert As AlertClass In MyTriggeredAlertList
            With MyAlert
                If .Read = False And .SoundAlert = True Then
                    AlarmMyAlert = True
                    AlarmSoundFile = DataDir_C & "\Sound\2MinToMktOpen.wav"
                    Exit For
                End If

            End With
        Next


    End Sub

    Public Sub ChkSTGSoundAlert()
        AlarmSTGAlert = False

        ' Same rule as for the user alerts, applied to the strategy bar alerts in NewSTGAlertList.
        For Each BarAlert As Class_BarAlert In NewSTGAlertList
            With BarAlert
                If .Read = False And .SoundAlert = True Then
                    AlarmSTGAlert = True
                    AlarmSoundFile = DataDir_C & "\Sound\2MinToMktOpen.wav"
                    Exit For
                End If

            End With
        Next

    End Sub

#Region "My Alert ALARM"
    Public Sub ChkMyAlertConditionList(ByRef mSecurity As SecurityClass)
        Dim AlertConditionResult As String

        Try
            ' Only alerts on the given security's symbol that have not yet triggered are
            ' evaluated, so a triggered alert is skipped here.
            For Each MyAlert In MyAlertList
                With MyAlert
                    If .Symbol = mSecurity.Symbol And .Triggered = False Then
                        AlertConditionResult = ChkScriptAlertCondition(mSecurity, .AlertCondition, .ScriptType)
                        Call ProcessAlertConditionResult(MyAlert, mSecurity, AlertConditionResult, "Exist")
                    End If
                End With
            Next

        Catch ex As Exception
            Dim iiii = 1
        End Try

    End Sub

    Public Sub ProcessAlertConditionResult(ByRef MyAlert As AlertClass, ByRef mSecurity As SecurityClass, ByVal AlertConditionResult As String, ByVal AddType As String)
        With MyAlert
            If .Triggered = False Then
                ' The result string is searched case-insensitively for "True". Any other text
                ' leaves the alert untriggered.
                If InStr(AlertConditionResult, "True", CompareMethod.Text) > 0 Then
                    .Triggered = True
                    .TriggeredTime = Now.ToString("yyyyMMdd HH:mm:ss")
                End If

                ' The ID check keeps the collection free of duplicate keys. Recording, display,
                ' popup and email happen together only on the call that sets Triggered.
                If .Triggered = True And MyTriggeredAlertList.Contains(.ID) = False Then
                    MyTriggeredAlertList.Add(MyAlert, .ID)
                    ' BeginInvoke runs the grid update on the UI thread. The nine fields travel as
                    ' the sender string, in the order UI_ShowMyAlertResult reads them.
                    MainForm_ATM.BeginInvoke(New EventHandler(AddressOf UI_ShowMyAlertResult), .ID & "|" & mSecurity.Symbol & "|" & .Triggered.ToString & "|" & .AlertCondition & "|" & .TriggeredTime & "|" & .SubmitTime & "|" & .ScriptType & "|" & .Reason & "|" & .Read)
                    .AlertMsg = "MyAlert:" & vbCrLf & .Symbol & ": " & .AlertCondition & "  " & vbCrLf & .TriggeredTime
                    If .PopUpAlert = True Then
                        MainForm_ATM.BeginInvoke(New EventHandler(AddressOf AlertAndScan.UI_PopUpAlert), .AlertMsg)
                    End If
                    If .EmailAlert = True Then
                        ' The message serves as the subject, and the body wraps it in a greeting
                        ' and the send time.
                        Call SendEmailAlert(.AlertMsg, "Hi," & vbCrLf & .AlertMsg & vbCrLf & vbCrLf & "ElleTo" & vbCrLf & Now.ToString("yyyy-MM-dd HH:mm:ss"), False)
                    End If

                End If
            End If
        End With
    End Sub

    Public Sub UI_ShowMyAlertResult(sender As Object, e As EventArgs)
        Dim TempStringArr() As String

        TempStringArr = Split(sender.ToString, "|")
        ' Extra fields come from "|" inside the condition, which sits at index 3.
        Dim k As Integer = Math.Max(0, TempStringArr.Length - 9)
        Dim aMyAlert = New AlertClass
        With aMyAlert
            .ID = TempStringArr(0)
            .Symbol = TempStringArr(1)
            .Triggered = CBool(TempStringArr(2))
            ' Example: for the condition "A|B" the string splits into 10 parts, k is 1, parts 3
            ' and 4 rejoin into the condition, and TriggeredTime comes from part 5.
            .AlertCondition = String.Join("|", TempStringArr, 3, k + 1)
            .TriggeredTime = TempStringArr(4 + k)
            .SubmitTime = TempStringArr(5 + k)
            .ScriptType = TempStringArr(6 + k)
            .Reason = TempStringArr(7 + k)
            ' Read is taken from the last field only when all nine parts are present.
            If TempStringArr.Length >= 9 Then .Read = CBool(TempStringArr(8 + k))

        End With
        Dim aSecurity As SecurityClass
        aSecurity = GetSecurityFromSymbol(aMyAlert.Symbol, False)

        With Panel_Alert.Dgv_MyAlert
            Dim i As Integer
            ' The grid row is matched on the ID column, and only the first match is updated.
            For i = 0 To .Rows.Count - 1
                If .Rows(i).Cells("ColMyAlertID").Value.ToString = aMyAlert.ID Then
                    Panel_Alert.ModifyMyAlertInDgv(aMyAlert, .Rows(i))
                    Exit For
                End If
            Next
        End With

        ' The security is also added to the mixed alert grid, with its last price and the current
        ' time.
        Call Panel_AlertMix.CtrlGridAlertMix.PutSecInDgvGeneral(aSecurity, 1, 0, "MyAlert", aMyAlert.AlertCondition, aSecurity.LastPrice, Now.ToString("HH:mm:ss"), True, aMyAlert.Read)

    End Sub
#End Region

    Public Sub ChkNewsAlarm()
        ' A disabled news source leaves its flag as ChkSoundAlarm reset it. When both sources have
        ' unread news, the CA file is set last and wins.
        If AlarmNewsUSEnable = True Then
            If NewsProcess.UnReadNewsNum_US > 0 Then
                AlarmNewsUSNeed = True
                AlarmSoundFile = DataDir_C & "\Sound\NewsUS.wav"
            Else
                AlarmNewsUSNeed = False
            End If
        End If

        If AlarmNewsCAEnable = True Then
            If NewsProcess.UnReadNewsNum_CA > 0 Then
                AlarmNewsCANeed = True
                AlarmSoundFile = DataDir_C & "\Sound\NewsCA.wav"
            Else
                AlarmNewsCANeed = False
            End If
        End If

    End Sub

    Public Sub chkPreMKTVolAlarm()
        If AlarmMute = False And AlarmPreMktEnable = True Then
            Dim counter1 As Integer = 0
            Dim aCtrl_SnapShot = iniCtrls.Ctrl_PMktTopActive_CA
            ' Rows whose first cell is painted brown count as pending pre-market volume alerts.
            ' Only whether the count is above zero matters.
            With aCtrl_SnapShot.Dgv_Alert_PreMKT
                For i = 0 To .RowCount - 1
                    If .Rows(i).Cells(0).Style.BackColor = Color.Brown Then
                        counter1 = counter1 + 1
                    End If
                Next
            End With
            If counter1 > 0 Then
                AlarmPreMKTVolNeed = True
                AlarmSoundFile = DataDir_C & "\Sound\PreMKTVol.wav"
            Else
                AlarmPreMKTVolNeed = False
            End If
        Else
            AlarmPreMKTVolNeed = False
        End If
    End Sub

    Public Sub chkAllAlertAlarm()

        If Alarm3minVolEnable = True Then
            Dim counter1 As Integer = 0

            With Panel_Alert.Dgv_Alert_Vol
                For i = 0 To .RowCount - 1
                    ' Here the brown marker sits in the second column of the short-term volume
                    ' grid.
                    If .Rows(i).Cells(1).Style.BackColor = Color.Brown Then
                        counter1 = counter1 + 1
                    End If
                Next
            End With


            If counter1 > 0 Then
                AlarmAllAlertNeed = True
                AlarmSoundFile = DataDir_C & "\Sound\ShortTermVol.wav"
            Else
                AlarmAllAlertNeed = False
            End If
        Else
            AlarmAllAlertNeed = False
        End If

    End Sub

#End Region

#Region "MyAlert_SaveLoadFile"
    ''' <summary>
    ''' Each alert becomes one line of 12 pipe-separated fields: ID, symbol, exchange, triggered,
    ''' triggered time, submit time, condition, reason, script type, popup, email and sound. With an
    ''' empty list nothing is written, and an existing file stays as it was.
    ''' </summary>
    Public Sub SaveMyAlertListToFile_C()
        Dim FileName As String = DataDir_C & "\Alerts\MyAlert\MyAlerts.txt"

        Dim sw As StreamWriter
        Dim Astring As String
        Dim AlertCondiitonStr As String

        If MyAlertList.Count > 0 Then
            ' False makes the writer overwrite the file rather than append to it.
            sw = New StreamWriter(FileName, False)
            For Each Alert In MyAlertList
                With Alert
                    ' Line breaks (CR LF, or the LF of the rich text box) become "^^" so each alert
                    ' stays on one line. The loader reads the file line by line.
                    AlertCondiitonStr = Replace(Replace(.AlertCondition, vbCrLf, "^^"), vbLf, "^^")
                    Astring = .ID & SepPipe & .Symbol & SepPipe & .ExChange & SepPipe & .Triggered.ToString & SepPipe & .TriggeredTime & SepPipe & .SubmitTime & SepPipe & AlertCondiitonStr & SepPipe & .Reason & SepPipe & .ScriptType & SepPipe & .PopUpAlert.ToString & SepPipe & .EmailAlert.ToString & SepPipe & .SoundAlert.ToString
                End With
                sw.WriteLine(Astring)
            Next
            sw.Flush()
            sw.Close()
            Application.DoEvents()
        End If

    End Sub

    Public Sub LoadMyAlertListFromFile_C()
        Dim FileName As String
        Dim LineStr As String()
        Dim AlertStr() As String
        Dim i As Integer

        Dim aSecurity As SecurityClass
        Dim aMyAlert As AlertClass
        Dim strTempRes As String
        Dim aSymbolArr As String = ""

        Try
            ' Users whose CanMyAlert is "F" get nothing loaded, and the current list and grid are
            ' kept.
            If User.CanMyAlert = "F" Then
                Exit Sub
            End If

            MyAlertList.Clear()
            Panel_Alert.Dgv_MyAlert.Rows.Clear()

            FileName = DataDir_C & "\Alerts\MyAlert\MyAlerts.txt"
            If File.Exists(FileName) = True Then
                LineStr = File.ReadAllLines(FileName)

                Panel_Alert.Dgv_MyAlert.Rows.Clear()

                For i = 0 To LineStr.Length - 1
                    AlertStr = Split(LineStr(i), SepPipe)
                    ' Lines with fewer than 9 fields are skipped. Missing fields 10 to 12 leave
                    ' the popup, email and sound options unset.
                    If AlertStr.Length >= 9 Then
                        ' Fields past the 12 that the save writes come from "|" inside the condition.
                        Dim k As Integer = Math.Max(0, AlertStr.Length - 12)
                        aMyAlert = New AlertClass
                        With aMyAlert
                            .ID = AlertStr(0)
                            .Symbol = AlertStr(1)
                            .ExChange = AlertStr(2)
                            .Triggered = CBool(AlertStr(3))

                            .TriggeredTime = AlertStr(4)
                            .SubmitTime = AlertStr(5)
                            ' Example: the saved condition "x|y" gives 13 fields and k is 1.
                            ' Fields 6 and 7 rejoin into the condition, "^^" turns back into CR
                            ' LF, and Reason comes from field 8.
                            .AlertCondition = Replace(String.Join(SepPipe, AlertStr, 6, k + 1), "^^", vbCrLf)
                            .Reason = AlertStr(7 + k)
                            .ScriptType = AlertStr(8 + k)
                            If AlertStr.Length >= 10 Then .PopUpAlert = CBool(AlertStr(9 + k))
                            If AlertStr.Length >= 11 Then .EmailAlert = CBool(AlertStr(10 + k))
                            If AlertStr.Length >= 12 Then .SoundAlert = CBool(AlertStr(11 + k))

                            aSecurity = GetSecurityFromSymbol(.Symbol, False)
                            ' The security is marked before validation, so it carries the mark
                            ' even when the alert is dropped below.
                            aSecurity.HasMyAlert = True

                            strTempRes = ChkScriptAlertCondition(aSecurity, .AlertCondition, .ScriptType)
                            ' An alert whose evaluation contains "Invalid" is dropped: it is not
                            ' listed, not shown and gets no data request.
                            If InStr(strTempRes, "Invalid", CompareMethod.Text) <= 0 Then
                                MyAlertList.Add(aMyAlert)
                                Call Panel_Alert.UI_AddMyAlertToDgv(aMyAlert)
                                ' Level 1 data is requested for the symbol, passing the alert
                                ' grid's Tag along.
                                Call L1_C.TryReqL1Data(aMyAlert.Symbol, aSecurity, Panel_Alert.Dgv_MyAlert.Tag.ToString())

                                ' Symbols still lacking FD info are gathered slash-joined, e.g.
                                ' "AAA/BBB", and sent in a single request after the loop.
                                If aSecurity.Got_FD_Info = False Then
                                    If aSymbolArr.Length = 0 Then
                                        aSymbolArr = aSecurity.Symbol
                                    Else
                                        aSymbolArr = aSymbolArr & "/" & aSecurity.Symbol
                                    End If
                                End If

                                ' When price info is already present, the evaluated result is
                                ' applied at once, so an alert that is already true on load
                                ' triggers now.
                                If aSecurity.Got_P_Info = True Then Call ProcessAlertConditionResult(aMyAlert, aSecurity, strTempRes, "New")
                            End If

                        End With
                    End If


                Next
                If aSymbolArr.Length > 0 Then Call SendFDReqToServer_DC(aSymbolArr)
            End If

        Catch ex As Exception
            iiii = 1
        End Try

    End Sub
#End Region

End Module
