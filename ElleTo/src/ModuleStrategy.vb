' Keeps the table of trading strategies, saves and loads it as one encrypted delimited record per
' strategy, and tests each strategy's conditions bar by bar in an MSScriptControl VBScript host.
' The editor panel is read into a Class_Strategy, whose condition text is scanned for the
' indicator series it uses and for its deepest "n-k" look-back. For evaluation, a history object's
' script control is first reset and loaded with the bar series and a Main/UpdateNewBar script.
' Each bar is then tested by setting the script's n and evaluating the open conditions, and each
' match is recorded as a Class_BarAlert, with the newest bar of the day also raising popup or
' email notices once per message. Which charts use which strategies is stored in a separate
' pipe-delimited file keyed by chart tag, and loading it depends on the strategy table already
' being filled.
Imports System.IO
Imports System.Reflection.Emit
Imports System.Text
Imports System.Windows.Forms.VisualStyles.VisualStyleElement

<System.Runtime.InteropServices.ComVisible(True)>
Module ModuleStrategy
    ''' <summary>
    ''' One shared editor instance. CreateSTG reads all its input controls, and the strategy grid on
    ''' it is filled by ShowSTGInGrid and cleared by LoadStrategyListFromFile.
    ''' </summary>
    Public Panel_STG As Ctrl_STG_Editor = New Ctrl_STG_Editor()
    ''' <summary>
    ''' Keyed by STGName, so each name appears once. Charts' STG_List entries are taken from these
    ''' values, and CreateSTG edits a stored strategy in place, so charts holding it see the change.
    ''' </summary>
    Public StrategyList As Dictionary(Of String, Class_Strategy) = New Dictionary(Of String, Class_Strategy)
    Public SC_STG As MSScriptControl.ScriptControl = New MSScriptControl.ScriptControl
    ''' <summary>
    ''' VB Collection keyed by the alert message text. CalSTG_SingleBar adds an alert only when its
    ''' message key is absent, so each distinct message notifies at most once while the collection
    ''' lives.
    ''' </summary>
    Public NewSTGAlertList As Collection = New Collection

    ''' <summary>
    ''' Builds one save record with fields joined by SepComma. Returns "" for Nothing.
    ''' </summary>
    Public Function GetSTGLineStr(ByRef MySTG As Class_Strategy) As String

        Dim ss As String = ""

        If MySTG Is Nothing Then
            Return ""
        End If

        With MySTG

            ' Fields 0-13. Condition texts have line breaks turned into "~" and commas into "^^"
            ' so each record stays on one line; LoadStrategyListFromFile_1 reverses both for parts
            ' 8-12. Charts is already "^^"-joined by CreateSTG and is written unchanged.
            ss = .STGName & SepComma & .ScriptLanguage & SepComma & .Direction & SepComma & .BarSize & SepComma & .Repeat.ToString & SepComma & .RepeatTimes.ToString & SepComma & .ValidFrom & SepComma & .ValidTo & SepComma & .OpenConditionStr.Replace(vbCrLf, "~").Replace(",", "^^") & SepComma & .OpenOtherConditionStr.Replace(vbCrLf, "~").Replace(",", "^^") & SepComma & .StopConditionStr.Replace(vbCrLf, "~").Replace(",", "^^") & SepComma & .Target1ConditionStr.Replace(vbCrLf, "~").Replace(",", "^^") & SepComma & .Target2ConditionStr.Replace(vbCrLf, "~").Replace(",", "^^") & SepComma & .Charts


            'Open info type,open info ForeColor,open info fontsize,open info position,
            'entry info type,entry info ForeColor,entry info fontsize,entry info position
            'stop info type,stop info ForeColor,stop info fontsize,stop info position
            'taget1 info type,taget1 info ForeColor,taget1 info fontsize,taget1 info position
            'taget2 info type,taget2 info ForeColor,taget2 info fontsize,taget2 info position
            Dim ss1 As String = .AlertInfo_Open.InfoText & SepComma & .AlertInfo_Open.InfoColor.ToArgb & SepComma & .AlertInfo_Open.InfoFontSize.ToString & SepComma & .AlertInfo_Open.InfoPosition & SepComma & .AlertInfo_Entry.InfoText & SepComma & .AlertInfo_Entry.InfoColor.ToArgb & SepComma & .AlertInfo_Entry.InfoFontSize.ToString & SepComma & .AlertInfo_Entry.InfoPosition & SepComma & .AlertInfo_Stop.InfoText & SepComma & .AlertInfo_Stop.InfoColor.ToArgb & SepComma & .AlertInfo_Stop.InfoFontSize.ToString & SepComma & .AlertInfo_Stop.InfoPosition & SepComma & .AlertInfo_TGT1.InfoText & SepComma & .AlertInfo_TGT1.InfoColor.ToArgb & SepComma & .AlertInfo_TGT1.InfoFontSize.ToString & SepComma & .AlertInfo_TGT1.InfoPosition & SepComma & .AlertInfo_TGT2.InfoText & SepComma & .AlertInfo_TGT2.InfoColor.ToArgb & SepComma & .AlertInfo_TGT2.InfoFontSize.ToString & SepComma & .AlertInfo_TGT2.InfoPosition & SepComma & .EmailAlert.ToString & SepComma & .Pswd & SepComma & .MaxBarNumBeforeN

            ' ss1 above carries fields 14-36: five alert groups of four (text, colour as an ARGB
            ' integer, font size, position) in the order Open, Entry, Stop, TGT1, TGT2, then
            ' EmailAlert, Pswd and MaxBarNumBeforeN. ss3 carries the ten indicator flags as fields
            ' 37-46.
            Dim ss3 As String = .HasAvg5 & SepComma & .HasAvg15 & SepComma & .HasAvg50 & SepComma & .HasAvg100 & SepComma & .HasAvg200 & SepComma & .HasAV20 & SepComma & .HasAL5 & SepComma & .HasAL10 & SepComma & .HasAL20 & SepComma & .HasAL30
            ' Fields 47 and 48. Booleans are written with ToString so the loader's CBool reads
            ' them back.
            Dim ss4 As String = .PopUpAlert.ToString & SepComma & .SoundAlert.ToString

            ' The full record has 49 fields. The loader needs only the first 34 and reads each
            ' later field only when the record is long enough, so new fields have to be appended
            ' at the end for shorter records to keep loading.
            ss = ss & SepComma & ss1 & SepComma & ss3 & SepComma & ss4

        End With

        Return ss

    End Function

    ''' <summary>
    ''' Writes every strategy in StrategyList as one encrypted line, replacing the file. Strategies
    ''' that came from the shared atom file are in StrategyList too, so they are written into this
    ''' file as well. When the list is empty nothing is written and the file keeps its earlier
    ''' records.
    ''' </summary>
    Public Sub SaveStrategyListToFile()



        Dim FileName As String = DataDir_C & "\Strategy\StrategyList.txt"
        If StrategyList.Count > 0 Then
            Dim SW As New StreamWriter(FileName, False)

            For Each value As Class_Strategy In StrategyList.Values

                Dim ss = GetSTGLineStr(value)
                ' The key is the user name with a fixed suffix, the same one the second load call
                ' in LoadStrategyListFromFile passes; a different user name cannot read the file
                ' back.
                ss = FileAndString.Encrypt(ss, User.UserName & "99999999")
                SW.WriteLine(ss)

            Next

            SW.Flush()
            SW.Close()
            Application.DoEvents()
        End If

    End Sub
    ''' <summary>
    ''' Clears the grid and the table, then loads the shared atom file before the user's file.
    ''' Because the loader keeps the first strategy seen under a name, an atom strategy hides a user
    ''' strategy with the same name.
    ''' </summary>
    Public Sub LoadStrategyListFromFile()
        Panel_STG.Dgv_StrategyList.Rows.Clear()
        StrategyList.Clear()

        LoadStrategyListFromFile_1(DataDir_C & "\Strategy\AtomStrategyList.txt", "atom99999999999")
        LoadStrategyListFromFile_1(DataDir_C & "\Strategy\StrategyList.txt", User.UserName & "99999999")
    End Sub

    ''' <summary>
    ''' Returns quietly when the file is missing. Each line is decrypted with Pswd and split on
    ''' SepComma; lines with fewer than 34 fields are skipped. A field that CBool, CLng or CInt
    ''' cannot convert throws out of this method and the remaining lines are not read.
    ''' </summary>
    Public Sub LoadStrategyListFromFile_1(FileName As String, Pswd As String)

        If Not File.Exists(FileName) Then
            Exit Sub
        End If

        Dim STG As Class_Strategy

        Dim allLines As String() = File.ReadAllLines(FileName)
        If allLines.Length > 0 Then
            Dim parts As String()

            For i = 0 To allLines.Length - 1
                allLines(i) = FileAndString.Decrypt(allLines(i), Pswd)

                parts = Split(allLines(i), SepComma)
                ' 34 fields cover everything through the TGT2 alert position (parts 0-33), the
                ' minimum a usable record needs.
                If parts.Length >= 34 Then

                    STG = New Class_Strategy()
                    With STG

                        .STGName = parts(0)
                        .ScriptLanguage = parts(1)
                        .Direction = parts(2)
                        .BarSize = parts(3)
                        .Repeat = CBool(parts(4))
                        .RepeatTimes = CLng(parts(5))
                        .ValidFrom = parts(6)
                        .ValidTo = parts(7)
                        ' Reverses the escaping done in GetSTGLineStr, turning "~" back into line
                        ' breaks and "^^" back into commas.
                        .OpenConditionStr = parts(8).Replace("~", vbCrLf).Replace("^^", ",")
                        .OpenOtherConditionStr = parts(9).Replace("~", vbCrLf).Replace("^^", ",")
                        .StopConditionStr = parts(10).Replace("~", vbCrLf).Replace("^^", ",")
                        .Target1ConditionStr = parts(11).Replace("~", vbCrLf).Replace("^^", ",")
                        .Target2ConditionStr = parts(12).Replace("~", vbCrLf).Replace("^^", ",")
                        .Charts = parts(13)

                        'Open info type,open info ForeColor,open info fontsize,open info position,
                        'entry info type,entry info ForeColor,entry info fontsize,entry info position
                        'stop info type,stop info ForeColor,stop info fontsize,stop info position
                        'taget1 info type,taget1 info ForeColor,taget1 info fontsize,taget1 info position
                        'taget2 info type,taget2 info ForeColor,taget2 info fontsize,taget2 info position

                        With STG.AlertInfo_Open
                            ' The colour was saved with ToArgb, so FromArgb of the same integer
                            ' rebuilds it, alpha included.
                            .InfoText = parts(14) : .InfoColor = Color.FromArgb(CInt(parts(15))) : .InfoFontSize = CInt(parts(16)) : .InfoPosition = parts(17)
                        End With

                        With STG.AlertInfo_Entry
                            .InfoText = parts(18) : .InfoColor = Color.FromArgb(CInt(parts(19))) : .InfoFontSize = CInt(parts(20)) : .InfoPosition = parts(21)
                        End With

                        With STG.AlertInfo_Stop
                            .InfoText = parts(22) : .InfoColor = Color.FromArgb(CInt(parts(23))) : .InfoFontSize = CInt(parts(24)) : .InfoPosition = parts(25)
                        End With

                        With STG.AlertInfo_TGT1
                            .InfoText = parts(26) : .InfoColor = Color.FromArgb(CInt(parts(27))) : .InfoFontSize = CInt(parts(28)) : .InfoPosition = parts(29)
                        End With

                        With STG.AlertInfo_TGT2
                            .InfoText = parts(30) : .InfoColor = Color.FromArgb(CInt(parts(31))) : .InfoFontSize = CInt(parts(32)) : .InfoPosition = parts(33)
                        End With

                        ' Each later field is read only when the record reaches it (field i needs
                        ' Length >= i+1); a missing field leaves the value the new Class_Strategy
                        ' starts with.
                        If parts.Length >= 35 Then
                            .EmailAlert = CBool(parts(34))
                        End If

                        If parts.Length >= 36 Then
                            .Pswd = parts(35)
                        End If

                        If parts.Length >= 37 Then
                            .MaxBarNumBeforeN = CInt(parts(36))
                        End If

                        If parts.Length >= 38 Then
                            .HasAvg5 = CBool(parts(37))
                        End If

                        If parts.Length >= 39 Then
                            .HasAvg15 = CBool(parts(38))
                        End If

                        If parts.Length >= 40 Then
                            .HasAvg50 = CBool(parts(39))
                        End If

                        If parts.Length >= 41 Then
                            .HasAvg100 = CBool(parts(40))
                        End If

                        If parts.Length >= 42 Then
                            .HasAvg200 = CBool(parts(41))
                        End If

                        If parts.Length >= 43 Then
                            .HasAV20 = CBool(parts(42))
                        End If

                        If parts.Length >= 44 Then
                            .HasAL5 = CBool(parts(43))
                        End If

                        If parts.Length >= 45 Then
                            .HasAL10 = CBool(parts(44))
                        End If

                        If parts.Length >= 46 Then
                            .HasAL20 = CBool(parts(45))
                        End If

                        If parts.Length >= 47 Then
                            .HasAL30 = CBool(parts(46))
                        End If

                        If parts.Length >= 48 Then
                            .PopUpAlert = CBool(parts(47))
                        End If
                        If parts.Length >= 49 Then
                            .SoundAlert = CBool(parts(48))
                        End If

                        ' A second record with a name already present is dropped without notice,
                        ' and only added strategies get a grid row.
                        If StrategyList.ContainsKey(.STGName) = False Then
                            StrategyList.Add(.STGName, STG)
                            ShowSTGInGrid(STG)
                        End If

                    End With
                End If
            Next
        End If
    End Sub

    ''' <summary>
    ''' Fills MyStrategy from the editor panel, or sets it to Nothing after a warning when the name
    ''' is empty or a condition uses "(n+". An existing name reuses the stored object; a new name
    ''' yields an object that is not added to StrategyList here. Non-numeric text in the
    ''' repeat-times, font-size or minimum look-back box throws from its conversion, and by then a
    ''' stored strategy's earlier fields are already overwritten.
    ''' </summary>
    Public Sub CreateSTG(ByRef MyStrategy As Class_Strategy)


        Dim stgName As String = Panel_STG.Txt_STG_Name.Text.Trim()
        Dim AllConditionStr As String = ""
        With Panel_STG
            ' The conditions as the strategy will hold them (trimmed), read before it is touched.
            AllConditionStr = .Txt_StrategyOpenCondition.Text.Trim & vbCrLf & .Txt_OpenOtherCondition.Text.Trim & vbCrLf & .Txt_OpenEntry.Text.Trim & vbCrLf & .Txt_StrategyStopCondition.Text.Trim & vbCrLf & .Txt_Strategy_Target1Condition.Text.Trim & vbCrLf & .Txt_StrategyTarget2Condition.Text.Trim

            ' Removing spaces lets the "(n+" and "n-" scans match text typed as "C(n - 3)", which
            ' becomes "C(n-3)".
            AllConditionStr = AllConditionStr.Replace(" ", "")

            ' Joins the six sections into one line so the scans below treat them as a single text.
            AllConditionStr = AllConditionStr.Replace(vbCrLf, "^^")

            If stgName.Length <= 0 Then
                MessageBox.Show("StrategyName cannot be empty!", "", MessageBoxButtons.OK, MessageBoxIcon.Warning,
                                MessageBoxDefaultButton.Button1, MessageBoxOptions.ServiceNotification)
                MyStrategy = Nothing
                Exit Sub
            Else
                ' A "(n+" reference points past bar n and is rejected before a stored strategy is
                ' touched; the warning shows and MyStrategy becomes Nothing.
                If InStr(AllConditionStr, "(n+", vbTextCompare) > 0 Then
                    MessageBox.Show("n+ is not valid!", "", MessageBoxButtons.OK, MessageBoxIcon.Warning,
                                    MessageBoxDefaultButton.Button1, MessageBoxOptions.ServiceNotification)
                    MyStrategy = Nothing
                    Exit Sub
                End If
                If StrategyList.ContainsKey(stgName) Then
                    ' An existing name returns the stored object itself. The assignments below
                    ' change it in place.
                    MyStrategy = StrategyList(stgName)
                Else
                    MyStrategy = New Class_Strategy()
                End If
            End If

            MyStrategy.STGName = .Txt_STG_Name.Text.Trim
            MyStrategy.ScriptLanguage = .Cmb_ScriptLanguage.Text
            ' Direction is upper-cased; CalSTG_SingleBar compares it with each alert's TradeAction
            ' and copies it into new alerts.
            MyStrategy.Direction = .CmbAction_AutoOrder.Text.ToUpper

            MyStrategy.BarSize = .Cmb_STG_BarSize.Text.Trim

            Dim ss As String
            Dim i As Integer
            Dim f As Single

            ' Maps the panel's bar-size label to a short code, for example "15 mins" becomes
            ' "m15". Any other text, empty included, becomes "Any".
            Select Case MyStrategy.BarSize
                Case "Monthly"
                    MyStrategy.BarSize = "M"
                Case "Weekly"
                    MyStrategy.BarSize = "W"
                Case "Daily"
                    MyStrategy.BarSize = "D"
                Case "60 mins"
                    MyStrategy.BarSize = "m60"
                Case "30 mins"
                    MyStrategy.BarSize = "m30"
                Case "15 mins"
                    MyStrategy.BarSize = "m15"
                Case "5 mins"
                    MyStrategy.BarSize = "m5"
                Case "3 mins"
                    MyStrategy.BarSize = "m3"
                Case "1 min"
                    MyStrategy.BarSize = "m1"
                Case Else
                    MyStrategy.BarSize = "Any"
            End Select

            ' Chart names are joined with "^^": items "A" and "B" give "A^^B", and an empty list
            ' gives "".
            ss = ""
            If .ListBox_Charts.Items.Count > 0 Then
                For i = 0 To .ListBox_Charts.Items.Count - 1
                    If i = 0 Then
                        ss = .ListBox_Charts.Items(i).ToString
                    Else
                        ss = ss & "^^" & .ListBox_Charts.Items(i).ToString
                    End If
                Next
            End If
            MyStrategy.Charts = ss

            MyStrategy.Repeat = .Chk_Repeat.Checked
            MyStrategy.RepeatTimes = CLng(.Txt_StrategyRepeatTimes.Text.Trim)
            MyStrategy.ValidFrom = .Txt_StrategyValidFrom.Text.Trim
            MyStrategy.ValidTo = .Txt_StrategyValidTo.Text.Trim
            MyStrategy.OpenConditionStr = .Txt_StrategyOpenCondition.Text.Trim
            MyStrategy.OpenOtherConditionStr = .Txt_OpenOtherCondition.Text.Trim
            MyStrategy.EntryStr = .Txt_OpenEntry.Text.Trim
            MyStrategy.StopConditionStr = .Txt_StrategyStopCondition.Text.Trim
            MyStrategy.Target1ConditionStr = .Txt_Strategy_Target1Condition.Text.Trim
            MyStrategy.Target2ConditionStr = .Txt_StrategyTarget2Condition.Text.Trim

            ' The alert colour is taken from each combo box's ForeColor, not from an item in its
            ' list.
            MyStrategy.AlertInfo_Open.InfoColor = .Cmb_InfoType_Open.ForeColor
            MyStrategy.AlertInfo_Open.InfoText = .Cmb_InfoType_Open.Text
            MyStrategy.AlertInfo_Open.InfoPosition = .Cmb_InfoPosition_Open.Text

            MyStrategy.AlertInfo_Entry.InfoColor = .Cmb_InfoType_Entry.ForeColor
            MyStrategy.AlertInfo_Entry.InfoText = .Cmb_InfoType_Entry.Text
            MyStrategy.AlertInfo_Entry.InfoPosition = .Cmb_InfoPosition_Entry.Text

            MyStrategy.AlertInfo_Stop.InfoColor = .Cmb_InfoType_Stop.ForeColor
            MyStrategy.AlertInfo_Stop.InfoText = .Cmb_InfoType_Stop.Text
            MyStrategy.AlertInfo_Stop.InfoPosition = .Cmb_InfoPosition_Stop.Text

            MyStrategy.AlertInfo_TGT1.InfoColor = .Cmb_InfoType_TGT1.ForeColor
            MyStrategy.AlertInfo_TGT1.InfoText = .Cmb_InfoType_TGT1.Text
            MyStrategy.AlertInfo_TGT1.InfoPosition = .Cmb_InfoPosition_TGT1.Text

            MyStrategy.AlertInfo_TGT2.InfoColor = .Cmb_InfoType_TGT2.ForeColor
            MyStrategy.AlertInfo_TGT2.InfoText = .Cmb_InfoType_TGT2.Text
            MyStrategy.AlertInfo_TGT2.InfoPosition = .Cmb_InfoPosition_TGT2.Text

            ' One font size is used for all five alerts. CSng then CInt rounds half to even, so
            ' "12.5" gives 12 and "13.5" gives 14.
            f = CSng(.Cmb_FontSize.Text)
            MyStrategy.AlertInfo_Open.InfoFontSize = CInt(f)
            MyStrategy.AlertInfo_Entry.InfoFontSize = CInt(f)
            MyStrategy.AlertInfo_Stop.InfoFontSize = CInt(f)
            MyStrategy.AlertInfo_TGT1.InfoFontSize = CInt(f)
            MyStrategy.AlertInfo_TGT2.InfoFontSize = CInt(f)

            MyStrategy.EmailAlert = .Chk_EmailAlert.Checked
            MyStrategy.PopUpAlert = .Chk_PopUpWindow.Checked
            MyStrategy.SoundAlert = .Chk_SoundAlert.Checked

            ' The password is kept only while its check box is ticked; unticking clears any stored
            ' one.
            If .Chk_Pswd.Checked Then
                MyStrategy.Pswd = .Txt_STGPswd.Text
            Else
                MyStrategy.Pswd = ""
            End If

        End With

        ' The Has flags are only ever raised here, never lowered, so a stored strategy keeps a
        ' flag set by an earlier edit.
        With MyStrategy

            ' InStr with vbTextCompare ignores case, so "al5" in a condition also sets HasAL5.
            If InStr(AllConditionStr, "AL5", vbTextCompare) > 0 Then .HasAL5 = True
            If InStr(AllConditionStr, "AL10", vbTextCompare) > 0 Then .HasAL10 = True
            If InStr(AllConditionStr, "AL20", vbTextCompare) > 0 Then .HasAL20 = True
            If InStr(AllConditionStr, "AL30", vbTextCompare) > 0 Then .HasAL30 = True
            If InStr(AllConditionStr, "AV20", vbTextCompare) > 0 Then .HasAV20 = True

            ' The trailing "(" keeps "M5(" from matching inside "M50(", which a bare "M5" would.
            If InStr(AllConditionStr, "M5(", vbTextCompare) > 0 Then .HasAvg5 = True
            If InStr(AllConditionStr, "M15(", vbTextCompare) > 0 Then .HasAvg15 = True
            If InStr(AllConditionStr, "M50(", vbTextCompare) > 0 Then .HasAvg50 = True
            If InStr(AllConditionStr, "M100(", vbTextCompare) > 0 Then .HasAvg100 = True
            If InStr(AllConditionStr, "M200(", vbTextCompare) > 0 Then .HasAvg200 = True

            ' Finds the deepest look-back k over all "n-k" references. The longest prefix
            ' SharedFunctions.IsALLNum accepts is taken from each piece. Example: "C(n-3)>C(n-12)"
            ' splits into "C(", "3)>C(", "12)", giving 3 and 12, so the maximum is 12. Piece 0
            ' comes before the first "n-" and is skipped. A piece with no accepted prefix counts
            ' as 0.
            Dim strs As String()
            strs = Split(AllConditionStr, "n-")

            .MaxBarNumBeforeN = 0
            If strs.Length > 0 Then
                Dim num As Integer
                Dim k As Integer
                Dim s As String
                For i = 1 To strs.Length - 1
                    ' Starts each piece at "0" so a piece with no leading digits adds a look-back
                    ' of 0.
                    s = "0"
                    For k = 1 To strs(i).Length
                        If SharedFunctions.IsALLNum(strs(i).Substring(0, k)) Then
                            s = strs(i).Substring(0, k)
                        Else
                            Exit For
                        End If
                    Next

                    num = CInt(s)
                    If num > .MaxBarNumBeforeN Then
                        .MaxBarNumBeforeN = num
                    End If
                Next
            End If

            ' The panel value is a floor: a scanned look-back of 12 with 20 in the box gives 20.
            ' CalSTG then tests only bars with n above this number.
            Dim mm As Integer = CInt(Panel_STG.Txt_MaxNumSubByN.Text.Trim)
            If .MaxBarNumBeforeN < mm Then
                .MaxBarNumBeforeN = mm
            End If

        End With

    End Sub

    ''' <summary>
    ''' Adds a grid row for the strategy unless column 1 of some row already holds its name; rows
    ''' whose cell 1 is empty are passed over. Column 0 gets Rows.Count + 1, so a grid with three
    ''' rows numbers the new one 4.
    ''' </summary>
    Public Sub ShowSTGInGrid(ByRef MySTG As Class_Strategy)
        With Panel_STG.Dgv_StrategyList

            Dim key As String
            Dim found As Boolean = False
            Dim j As Integer

            For j = 0 To .Rows.Count - 1
                If .Rows(j).Cells(1).Value IsNot Nothing Then
                    key = .Rows(j).Cells(1).Value.ToString
                    If key = MySTG.STGName Then
                        found = True
                        Exit For
                    End If
                End If
            Next

            If found = False Then
                Panel_STG.Dgv_StrategyList.Rows.Add(.Rows.Count + 1, MySTG.STGName)
            End If

        End With

    End Sub
    ''' <summary>
    ''' Prepares HST.SC_HST for one strategy and one bar series and has to run before CalSTG or
    ''' CalSTG_SingleBar use that control, because Reset discards any earlier code, objects and
    ''' script variables. Any exception is caught and dropped, which can leave the control partly
    ''' set up.
    ''' </summary>
    Public Sub IniSC(ByRef mSecurity As SecurityClass, ByRef MySTG As Class_Strategy, BarSize As String, ByRef Bars As List(Of Class_BarData),
        ByRef BarAlertList As List(Of Class_BarAlert),
        ByRef HST As Class_HST)

        Dim SCstr As String

        Dim f1 As Class_SC_Strs = New Class_SC_Strs()

        Dim SCstr_NewBar As String

        With MySTG
            ' These calls on Bars come before GetStrFromList, so whatever they set on the bars is
            ' in the strings it builds. The GotAL flags on HST let the 5, 10 and 20 lengths skip
            ' the call; the 30 length and AV20 are called whenever flagged.
            If .HasAL5 And HST.GotAL5 = False Then SharedFunctions.GetAvgBarLength(Bars, 5)
            If .HasAL10 And HST.GotAL10 = False Then SharedFunctions.GetAvgBarLength(Bars, 10)
            If .HasAL20 And HST.GotAL20 = False Then SharedFunctions.GetAvgBarLength(Bars, 20)
            If .HasAL30 Then SharedFunctions.GetAvgBarLength(Bars, 30)
            If .HasAV20 Then SharedFunctions.GetAvgVol(Bars, 20)
        End With

        ' f1 is new for each call, so any series whose flag is off stays unset in it.
        GetStrFromList(Bars, f1, MySTG)

        ' The XElement only carries a multi-line string, and assigning it to a String below takes
        ' its text. Doubled quotes are VB escapes, so the script sees Split(f1.T_Str, ";").
        ' Main(k) sizes each series to k+1 entries and copies bar j into index j. A series whose
        ' Has flag is False is never dimensioned, so conditions must not use it.
        Dim xe As System.Xml.Linq.XElement = New System.Xml.Linq.XElement("s")

        ' The script-level Dim makes the series arrays, n and the quote values globals shared by
        ' Main, UpdateNewBar, R and every evaluated condition. The With S block copies the
        ' security's quote fields once when Main runs, so Last, Bid and the others do not follow
        ' later ticks.
        xe.Add(" 'Option Explicit
        Dim n,T(),V(),H(),L(),O(),C(),M5(),M15(),M50(),M100(),M200(),AL5(),AL10(),AL20(),AL30(),AV20(),Last,LastSZ,Bid,BidSZ,Ask,AskSZ,Volume,High,Low,Open,Close
        Sub Main(k)
            Dim T1,V1,H1,L1,O1,C1,M5_1,M15_1,M50_1,M100_1,M200_1,AL5_1,AL10_1,AL20_1,AL30_1,AV20_1
            T1=Split(f1.T_Str, "";"")
            V1=Split(f1.V_Str,"";"")
            H1=Split(f1.H_Str,"";"")
            L1=Split(f1.L_Str, "";"")
            O1=Split(f1.O_Str, "";"")
            C1=Split(f1.C_Str, "";"")
            If STG.HasAvg5 Then M5_1=Split(f1.M5_Str, "";"")
            If STG.HasAvg15 Then M15_1=Split(f1.M15_Str, "";"")
            If STG.HasAvg50 Then M50_1=Split(f1.M50_Str, "";"")
            If STG.HasAvg100 Then M100_1=Split(f1.M100_Str, "";"")
            If STG.HasAvg200 Then M200_1=Split(f1.M200_Str, "";"")
            If STG.HasAL5 Then AL5_1=Split(f1.AL5_Str, "";"")
            If STG.HasAL10 Then AL10_1=Split(f1.AL10_Str, "";"")
            If STG.HasAL20 Then AL20_1=Split(f1.AL20_Str, "";"")
            If STG.HasAL30 Then AL30_1=Split(f1.AL30_Str, "";"")
            If STG.HasAV20 Then AV20_1=Split(f1.AV20_Str, "";"")
             
            'm=ubound(T1)
            'Msgbox(ubound(H1))

        ReDim T(k),V(k),H(k),L(k),O(k),C(k) ',M5(k),M15(k),M50(k),M100(k),M200(k),AL5(k),AL10(k),AL20(k),AL30(k),AV20(k)
            If STG.HasAvg5 Then ReDim M5(k)
            If STG.HasAvg15 Then ReDim M15(k)
            If STG.HasAvg50 Then ReDim M50(k)
            If STG.HasAvg100 Then ReDim M100(k)
            If STG.HasAvg200 Then ReDim M200(k)
            If STG.HasAL5 Then ReDim AL5(k)
            If STG.HasAL10 Then ReDim AL10(k)
            If STG.HasAL20 Then ReDim AL20(k)
            If STG.HasAL30 Then ReDim AL30(k)
            If STG.HasAV20 Then ReDim AV20(k)

            For j=0 to k
                T(j)=T1(j)
                V(j)=Clng(V1(j))
                H(j)=Csng(H1(j))
                L(j)=Csng(L1(j))
                O(j)=Csng(O1(j))
                C(j)=Csng(C1(j))
                If STG.HasAvg5 Then M5(j)=Csng(M5_1(j))
                If STG.HasAvg15 Then M15(j)=Csng(M15_1(j))
                If STG.HasAvg50 Then M50(j)=Csng(M50_1(j))
                If STG.HasAvg100 Then M100(j)=Csng(M100_1(j))
                If STG.HasAvg200 Then M200(j)=Csng(M200_1(j))
                If STG.HasAL5 Then AL5(j)=Csng(AL5_1(j))
                If STG.HasAL10 Then AL10(j)=Csng(AL10_1(j))
                If STG.HasAL20 Then AL20(j)=Csng(AL20_1(j))
                If STG.HasAL30 Then AL30(j)=Csng(AL30_1(j))
                If STG.HasAV20 Then AV20(j)=Clng(AV20_1(j))
            Next 
            
            With S
                Last=.LastPrice
                LastSZ=.LastSize
                Bid=.BidPrice
                BidSZ=.BidSize
                Ask=.AskPrice
                AskSZ=.AskSize            
                Volume=.Volume
                High=.DayHigh
                Low=.DayLow
                Open=.OpenPrice
                Close=.Close_PreDay
            End With

            'Msgbox (CStr(Last) + "" "" + CStr(LastSZ))
        'Msgbox V(0) 
        'msgbox T(0)

        End Sub
        ")
        SCstr = xe

        xe = New System.Xml.Linq.XElement("s")
        ' UpdateNewBar writes one bar at index k. When k is past UBound(T) every active array is
        ' grown with ReDim Preserve first; otherwise index k is overwritten, so the same sub
        ' serves both a changed last bar and a new one. Only series whose Has flag is set are
        ' touched, matching the arrays Main dimensioned.
        xe.Add("
             Sub UpdateNewBar(AddNewBar,k,ST_NB,ET_NB,V_NB,H_NB,L_NB,O_NB,C_NB,M5_NB,M15_NB,M50_NB,M100_NB,M200_NB,AL5_NB,AL10_NB,AL20_NB,AL30_NB,AV20_NB,Symbol)
        'ReDim Preserve T(k),V(k),H(k),L(k),O(k),C(k)    ',M5(k),M15(k),M50(k),M100(k),M200(k),AL5(k),AL10(k),AL20(k),AL30(k),AV20(k)       
                If k>Ubound(T) Then
                    ReDim Preserve T(k),V(k),H(k),L(k),O(k),C(k)  
                
                    If STG.HasAvg5 Then ReDim Preserve M5(k)
                    If STG.HasAvg15 Then ReDim Preserve M15(k)
                    If STG.HasAvg50 Then ReDim Preserve M50(k)
                    If STG.HasAvg100 Then ReDim Preserve M100(k)
                    If STG.HasAvg200 Then ReDim Preserve M200(k)
                    If STG.HasAL5 Then ReDim Preserve AL5(k)
                    If STG.HasAL10 Then ReDim Preserve AL10(k)
                    If STG.HasAL20 Then ReDim Preserve AL20(k)
                    If STG.HasAL30 Then ReDim Preserve AL30(k)
                    If STG.HasAV20 Then ReDim Preserve AV20(k)
                End If

                T(k)=ST_NB
                V(k)=V_NB
                H(k)=H_NB
                L(k)=L_NB
                O(k)=O_NB
                C(k)=C_NB
                If STG.HasAvg5 Then M5(k)=M5_NB
                If STG.HasAvg15 Then M15(k)=M15_NB
                If STG.HasAvg50 Then M50(k)=M50_NB
                If STG.HasAvg100 Then M100(k)=M100_NB
                If STG.HasAvg200 Then M200(k)=M200_NB
                If STG.HasAL5 Then AL5(k)=AL5_NB
                If STG.HasAL10 Then AL10(k)=AL10_NB
                If STG.HasAL20 Then AL20(k)=AL20_NB
                If STG.HasAL30 Then AL30(k)=AL30_NB
                If STG.HasAV20 Then AV20(k)=AV20_NB

                'If k=876 And Symbol=""CA.GHG"" Then
                    'Msgbox(Cstr(L(k)) + "" "" + Cstr(M50(k))+"" "" + Cstr(AL30(k)) )
                'End If
        End Sub

                        ")
        SCstr_NewBar = xe

        Try

            With HST.SC_HST
                ' AllowUI False stops the script from showing user-interface elements such as
                ' message boxes.
                .AllowUI = False
                .Language = MySTG.ScriptLanguage
                .Language = "VBScript"
                ' Reset drops code and objects from an earlier preparation, so everything below is
                ' added again each time.
                .Reset()
                ' The third argument True also exposes each object's members as global names,
                ' besides STG, f1 and S themselves.
                .AddObject("STG", MySTG, True)
                .AddObject("f1", f1, True)
                .AddObject("S", mSecurity, True)

                .AddCode(SCstr)
                .AddCode(SCstr_NewBar)
                ' R(n) wraps the extra open-condition text in a function with On Error Resume
                ' Next, so a failing statement is skipped. The text must assign R to give a
                ' result; if R is never assigned, CBool in CalSTG_SingleBar yields False.
                If MySTG.OpenOtherConditionStr.Trim().Length > 0 Then
                    .AddCode("Function R(n)" & vbCrLf & "On Error Resume Next" & vbCrLf & MySTG.OpenOtherConditionStr & vbCrLf & "End Function")
                End If
                ' Main gets the last index, so all Bars.Count bars are copied into the script
                ' arrays before any bar is tested.
                .Run("Main", Bars.Count - 1)

            End With

        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Tests every bar of the series in order, skipping bars too early for the deepest "n-k"
    ''' reference. The script control must already be prepared by IniSC for this strategy and these
    ''' bars. IsNewBar is always passed as False. An exception ends the loop and is not reported.
    ''' </summary>
    Public Sub CalSTG(ByRef mSecurity As SecurityClass,
                      ByRef MySTG As Class_Strategy,
                      BarSize As String,
                      ByRef Bars As List(Of Class_BarData),
                      ByRef BarAlertList As List(Of Class_BarAlert),
                      ByRef HST As Class_HST
                      )

        Try

            For n As Integer = 0 To Bars.Count - 1

                ' With MaxBarNumBeforeN = 12 the first bar tested is 13, so a reference such as
                ' C(n-12) reads index 1 at the earliest.
                If n > MySTG.MaxBarNumBeforeN Then

                    If mSecurity.Symbol = "US.TQQQ" And n = Bars.Count - 1 Then
                        Dim l As Single = Bars(n).Low
                        iiii = 1
                    End If

                    CalSTG_SingleBar(HST.SC_HST, n, MySTG, BarSize, BarAlertList, Bars.Count - 1, mSecurity.Symbol, Bars(n).StartTime, False, HST.ReqUser)
                End If
            Next

        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Tests one bar index n of a prepared script control and records a Class_BarAlert when both
    ''' open conditions hold. Only for the newest bar dated today does it go on to collect alert
    ''' settings from the requesting charts and send popup or email notices. Results are stored on
    ''' MySTG, which the charts using this strategy share, so they are overwritten on each call.
    ''' </summary>
    Public Sub CalSTG_SingleBar(ByRef MySC As MSScriptControl.ScriptControl,
                                n As Integer,
                                ByRef MySTG As Class_Strategy,
                                BarSize As String,
                                ByRef BarAlertList As List(Of Class_BarAlert),
                                LastBarIndex As Integer,
                                Symbol As String, BarStartTime As String, IsNewBar As Boolean, HSTReqUser As String)

        Dim fou As Boolean = False
        Dim alert As Class_BarAlert

        ' An alert already recorded for this bar, strategy name and direction ends the call, so
        ' repeated passes add no duplicates. Bars that did not match have no alert and are tested
        ' again on every call.
        For Each alert In BarAlertList
            If alert.BarNum_Alert = n And alert.AlertType = MySTG.STGName And alert.TradeAction = MySTG.Direction Then
                fou = True
                Exit For
            End If
        Next

        If fou Then
            Exit Sub
        End If

        If Symbol = "US.TQQQ" And n = LastBarIndex And BarSize = "D" And BarStartTime = "20231109" Then
            iiii = 1
        End If
        Try

            With MySC

                ' Sets the script's global n so that conditions such as C(n) and C(n-3) read the
                ' bar being tested.
                .ExecuteStatement("n=" & n.ToString)

                Try
                    ' Eval returns the condition's script value and CBool turns it into the
                    ' result. OpenOtherCondition is set only when OpenCondition is True, so it may
                    ' keep an older value otherwise, which AndAlso below then never reads.
                    MySTG.OpenCondition = CBool(.Eval(MySTG.OpenConditionStr))
                    If MySTG.OpenCondition Then
                        If MySTG.OpenOtherConditionStr.Trim().Length > 0 Then
                            ' R exists in the script only when IniSC found this text non-empty,
                            ' the same test made here.
                            MySTG.OpenOtherCondition = CBool(.Run("R", n))
                        Else
                            MySTG.OpenOtherCondition = True
                        End If
                    End If

                Catch ex As Exception
                    Dim ee = ex
                    ' A bar whose condition cannot be judged does not match, whatever the bar before gave.
                    MySTG.OpenCondition = False
                    iiii = 1
                End Try

            End With

            ' A match is always recorded, whatever bar it is on; the notice steps below apply only
            ' to the newest bar of today.
            If MySTG.OpenCondition AndAlso MySTG.OpenOtherCondition Then

                Dim myalert = New Class_BarAlert()

                With myalert
                    .AlertInfo = MySTG.AlertInfo_Open
                    .AlertType = MySTG.STGName
                    .TradeAction = MySTG.Direction
                    .BarNum_Alert = n
                    .Read = False
                End With
                BarAlertList.Add(myalert)

                ' Notices go out only for the last index, and only when the first eight characters
                ' of its start time equal CurrentDateLong as text.
                If n <> LastBarIndex Or Left(BarStartTime, 8) <> CurrentDateLong.ToString Then Exit Sub

                ' No notices when the requester is "Chart_Abr" or there is no requester at all.
                If HSTReqUser = "Chart_Abr" Or HSTReqUser.Length = 0 Then Exit Sub

                ' HSTReqUser holds chart tags joined with "^^^". Each chart whose tag matches, and
                ' which holds this strategy for the same symbol and bar size, adds its tag to
                ' ChartName and can switch each notice flag on, never off. Example: "A^^^B" with
                ' both matching and popups set only on B gives ChartName "AB" with PopUpAlert
                ' True.
                Dim strs = Split(HSTReqUser, "^^^")
                Dim chart As CandleChart
                Dim n1 As Integer
                Dim ChartName As String = ""
                For n1 = 0 To strs.Length - 1
                    For Each chart In allChartList
                        If chart.Tag.ToString = strs(n1) Then
                            If chart.STG_List.Contains(MySTG) And chart.Symbol = Symbol And chart.BarSize = BarSize Then
                                If ChartName = "" Then
                                    ChartName = strs(n1)
                                Else
                                    ChartName = ChartName & strs(n1)
                                End If

                                If chart.PopUpAlert Then myalert.PopUpAlert = True
                                If chart.SoundAlert Then myalert.SoundAlert = True
                                If chart.EmailAlert Then myalert.EmailAlert = True
                            End If
                        End If
                    Next
                Next
                ' The message includes the symbol, strategy, sources, bar size and bar start time,
                ' and is also the key in NewSTGAlertList, so each bar notifies at most once.
                Dim s1 As String = Symbol & "  " & MySTG.Direction & " STG:" & MySTG.STGName & " Source:" & ChartName & " BarSize=" & BarSize & " BarStartTime=" & BarStartTime
                myalert.AlertMsg = s1
                If NewSTGAlertList.Contains(s1) = False Then

                    NewSTGAlertList.Add(myalert, s1)
                    If myalert.PopUpAlert Then
                        ' BeginInvoke queues the popup on the main form's thread and returns
                        ' without waiting for it.
                        MainForm_ATM.BeginInvoke(New EventHandler(AddressOf AlertAndScan.UI_PopUpAlert), s1)
                    End If

                    If myalert.EmailAlert Then
                        Dim body As String
                        ' The body repeats the message and adds the local time of sending.
                        body = "Hi," & vbCrLf & s1 & vbCrLf & vbCrLf & "ElleTo" & vbCrLf & Now.ToString("yyyy-MM-dd HH:mm:ss")
                        Dim toclient As Boolean = False
                        Call EmailAlert.SendEmailAlert(s1, body, toclient)
                    End If
                End If

            End If

        Catch ex As Exception
            iiii = 1
        End Try

    End Sub
    ''' <summary>
    ''' Builds one semicolon-joined string per series, with item i taken from Bars(i), and Main in
    ''' the script splits them back by index. Values are formatted with the current culture, which
    ''' the script reads them in, so a comma decimal separator stays inside its item. A series whose
    ''' Has flag is False is left unset in f1.
    ''' </summary>
    Public Sub GetStrFromList(ByRef Bars As List(Of Class_BarData), ByRef f1 As Class_SC_Strs, ByRef MySTG As Class_Strategy)

        Dim t_s As System.Text.StringBuilder = New System.Text.StringBuilder()
        Dim v_s As System.Text.StringBuilder = New System.Text.StringBuilder
        Dim h_s As System.Text.StringBuilder = New System.Text.StringBuilder()
        Dim l_s As System.Text.StringBuilder = New System.Text.StringBuilder()
        Dim o_s As System.Text.StringBuilder = New System.Text.StringBuilder()
        Dim c_s As System.Text.StringBuilder = New System.Text.StringBuilder()

        Dim M5_s As System.Text.StringBuilder = New System.Text.StringBuilder()
        Dim M15_s As System.Text.StringBuilder = New System.Text.StringBuilder()
        Dim M50_s As System.Text.StringBuilder = New System.Text.StringBuilder()
        Dim M100_s As System.Text.StringBuilder = New System.Text.StringBuilder()
        Dim M200_s As System.Text.StringBuilder = New System.Text.StringBuilder()

        Dim AL5_s As System.Text.StringBuilder = New System.Text.StringBuilder()
        Dim AL10_s As System.Text.StringBuilder = New System.Text.StringBuilder()
        Dim AL20_s As System.Text.StringBuilder = New System.Text.StringBuilder()
        Dim AL30_s As System.Text.StringBuilder = New System.Text.StringBuilder()

        Dim AV20_s As System.Text.StringBuilder = New System.Text.StringBuilder()

        Dim item As Class_BarData
        ' Item i of every string comes from Bars(i) and only later items get a leading ";". Closes
        ' of 10.5, 11 and 12 give "10.5;11;12", which Main splits back into C(0) to C(2). A ";"
        ' inside a start time would shift every later index in T.
        For i As Integer = 0 To Bars.Count - 1

            item = Bars(i)

            If i = 0 Then
                t_s.Append(Bars(i).StartTime)
                v_s.Append(Bars(i).Volume)
                h_s.Append(Bars(i).High)
                l_s.Append(Bars(i).Low)
                o_s.Append(Bars(i).Open.ToString)
                c_s.Append(Bars(i).Close.ToString)
                If MySTG.HasAvg5 Then M5_s.Append(Bars(i).Avg1.ToString)
                If MySTG.HasAvg15 Then M15_s.Append(Bars(i).Avg2.ToString)
                If MySTG.HasAvg50 Then M50_s.Append(Bars(i).Avg3.ToString)
                If MySTG.HasAvg100 Then M100_s.Append(Bars(i).Avg4.ToString)
                If MySTG.HasAvg200 Then M200_s.Append(Bars(i).Avg5.ToString)
                If MySTG.HasAL5 Then AL5_s.Append(Bars(i).AL5.ToString)
                If MySTG.HasAL10 Then AL10_s.Append(Bars(i).AL10.ToString)
                If MySTG.HasAL20 Then AL20_s.Append(Bars(i).AL20.ToString)
                If MySTG.HasAL30 Then AL30_s.Append(Bars(i).AL30.ToString)
                If MySTG.HasAV20 Then AV20_s.Append(Bars(i).AV20.ToString)
            Else
                t_s.Append(";" & Bars(i).StartTime.ToString)
                v_s.Append(";" & Bars(i).Volume.ToString)
                h_s.Append(";" & Bars(i).High.ToString)
                l_s.Append(";" & Bars(i).Low.ToString)
                o_s.Append(";" & Bars(i).Open.ToString)
                c_s.Append(";" & Bars(i).Close.ToString)
                If MySTG.HasAvg5 Then M5_s.Append(";" & Bars(i).Avg1.ToString)
                If MySTG.HasAvg15 Then M15_s.Append(";" & Bars(i).Avg2.ToString)
                If MySTG.HasAvg50 Then M50_s.Append(";" & Bars(i).Avg3.ToString)
                If MySTG.HasAvg100 Then M100_s.Append(";" & Bars(i).Avg4.ToString)
                If MySTG.HasAvg200 Then M200_s.Append(";" & Bars(i).Avg5.ToString)
                If MySTG.HasAL5 Then AL5_s.Append(";" & Bars(i).AL5.ToString)
                If MySTG.HasAL10 Then AL10_s.Append(";" & Bars(i).AL10.ToString)
                If MySTG.HasAL20 Then AL20_s.Append(";" & Bars(i).AL20.ToString)
                If MySTG.HasAL30 Then AL30_s.Append(";" & Bars(i).AL30.ToString)
                If MySTG.HasAV20 Then AV20_s.Append(";" & Bars(i).AV20.ToString)
            End If

        Next

        ' Series with their flag off are not assigned, matching the arrays Main leaves
        ' undimensioned.
        With f1
            .T_Str = t_s.ToString
            .V_Str = v_s.ToString
            .H_Str = h_s.ToString
            .L_Str = l_s.ToString
            .O_Str = o_s.ToString
            .C_Str = c_s.ToString
            If MySTG.HasAvg5 Then .M5_Str = M5_s.ToString
            If MySTG.HasAvg15 Then .M15_Str = M15_s.ToString
            If MySTG.HasAvg50 Then .M50_Str = M50_s.ToString
            If MySTG.HasAvg100 Then .M100_Str = M100_s.ToString
            If MySTG.HasAvg200 Then .M200_Str = M200_s.ToString
            If MySTG.HasAL5 Then .AL5_Str = AL5_s.ToString
            If MySTG.HasAL10 Then .AL10_Str = AL10_s.ToString
            If MySTG.HasAL20 Then .AL20_Str = AL20_s.ToString
            If MySTG.HasAL30 Then .AL30_Str = AL30_s.ToString
            If MySTG.HasAV20 Then .AV20_Str = AV20_s.ToString
        End With
    End Sub

    ''' <summary>
    ''' Writes one line per chart that has strategies: tag, strategy names joined with "^^^", then
    ''' the popup, sound and email flags, separated by "|", for example
    ''' "Chart1|S1^^^S2|True|False|False". Charts without strategies get no line, and the file is
    ''' replaced each time.
    ''' </summary>
    Public Sub SaveChartsSTG()

        Dim chart As CandleChart
        Dim s As String = ""

        Dim File As String = DataDir_C & "\Setting\Setting_Chart\ChartStrategy.txt"
        Using wr As New System.IO.StreamWriter(File, False)
            For Each chart In allChartList

                Dim stgstr As String = ""
                If chart.STG_List.Count > 0 Then

                    Dim j As Integer
                    For j = 0 To chart.STG_List.Count - 1
                        If j = 0 Then
                            stgstr = chart.STG_List(j).STGName
                        Else
                            stgstr = stgstr & "^^^" & chart.STG_List(j).STGName
                        End If
                    Next

                    ' Copies the three check boxes into the chart's properties before writing, so
                    ' the saved flags are what the controls show; CalSTG_SingleBar reads these
                    ' properties.
                    If chart.Chk_PopUpAlert.Checked Then
                        chart.PopUpAlert = True
                    Else
                        chart.PopUpAlert = False
                    End If

                    If chart.Chk_SoundAlert.Checked Then
                        chart.SoundAlert = True
                    Else
                        chart.SoundAlert = False
                    End If

                    If chart.Chk_EmailAlert.Checked Then
                        chart.EmailAlert = True
                    Else
                        chart.EmailAlert = False
                    End If

                    s = chart.Tag.ToString & "|" & stgstr & "|" & chart.PopUpAlert.ToString & "|" & chart.SoundAlert.ToString & "|" & chart.EmailAlert.ToString
                    wr.WriteLine(s)
                End If
            Next
            wr.Flush()
        End Using
    End Sub
    ''' <summary>
    ''' Reads the file written by SaveChartsSTG, or a file of the same name one folder up when that
    ''' one is absent, and rebuilds each listed chart's strategy list. Names are resolved against
    ''' StrategyList, so strategies must be loaded first; names not found there are dropped.
    ''' </summary>
    Public Sub LoadChartsSTG()


        Dim s As String = ""
        Dim File As String = DataDir_C & "\Setting\Setting_Chart\ChartStrategy.txt"
        If IO.File.Exists(File) = False Then
            File = DataDir_C & "\Setting\ChartStrategy.txt"
            If IO.File.Exists(File) = False Then Exit Sub
        End If

        Dim strs As String()
        Using reader As New System.IO.StreamReader(File, False)
            ' Trim removes trailing line breaks so the split gives no empty last element; a file
            ' with no text returns here.
            s = reader.ReadToEnd().Trim
            If s.Length = 0 Then Exit Sub
            ' CRLF is turned into LF before splitting, so files with either line ending split the
            ' same way.
            strs = Split(s.Replace(vbCrLf, vbLf), vbLf)
        End Using

        Dim i As Integer
        Dim tag As String
        Dim stgstr As String
        Dim subStg() As String
        Dim colstyle As String()

        For i = 0 To strs.Length - 1
            tag = ""
            stgstr = ""
            If strs(i).Length <= 0 Then
                Continue For
            End If

            ' Field 0 is the chart tag and field 1 the "^^^"-joined strategy names; the flags
            ' follow when present.
            colstyle = Split(strs(i), "|")
            tag = colstyle(0)
            stgstr = colstyle(1)

            If stgstr Is Nothing OrElse stgstr.Length = 0 Then
                Continue For
            End If

            Dim chart As CandleChart
            ' Charts are looked up by tag; a line whose tag has no open chart is ignored.
            If allChartList.Contains(tag) Then
                chart = allChartList(tag)

                subStg = Split(stgstr, "^^^")

                ' The list box and STG_List are cleared and rebuilt from the line, so earlier
                ' assignments on this chart are replaced.
                chart.ListBox_STGAdded.Items.Clear()
                chart.STG_List.Clear()

                Dim j As Integer

                For j = 0 To subStg.Length - 1
                    If StrategyList.ContainsKey(subStg(j)) Then
                        chart.ListBox_STGAdded.Items.Add(subStg(j))
                        If chart.STG_List.Contains(StrategyList(subStg(j))) = False Then
                            chart.STG_List.Add(StrategyList(subStg(j)))
                        End If

                        ' The chart's history object, when it exists, gets the same strategy
                        ' objects, and a strategy already in its list is not added again.
                        If chart.HST IsNot Nothing Then
                            If chart.HST.STG_List.Contains(StrategyList(subStg(j))) = False Then
                                chart.HST.STG_List.Add(StrategyList(subStg(j)))
                            End If
                        End If

                    End If
                Next

                ' The flags and check boxes change only when all five fields are present; a line
                ' with just tag and names leaves them as they were.
                If colstyle.Length >= 5 Then
                    chart.PopUpAlert = CBool(colstyle(2))
                    chart.SoundAlert = CBool(colstyle(3))
                    chart.EmailAlert = CBool(colstyle(4))

                    chart.Chk_PopUpAlert.Checked = chart.PopUpAlert
                    chart.Chk_SoundAlert.Checked = chart.SoundAlert
                    chart.Chk_EmailAlert.Checked = chart.EmailAlert
                End If

            End If
        Next

    End Sub

End Module
