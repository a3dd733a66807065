''' <summary>
''' Edits the trading strategies kept in ModuleStrategy.StrategyList, a collection keyed by strategy
''' name. Saving checks the form, passes a strategy object to ModuleStrategy.CreateSTG, and stores
''' the result under its name. Any chart whose history carries a strategy of that name is then given
''' the stored instance and has its history requested again, with real-time updates paused around
''' the rebuild. Clicking a grid row loads a strategy back into the fields through ShowSTGDetails,
''' first asking for its password if it has one. Removing a strategy deletes it from the dictionary
''' and the grid and rewrites the file, and the colour labels pick alert colours through one shared
''' ColorDialog.
''' </summary>
Public Class Ctrl_STG_Editor


    Private Sub Ctrl_STG_Editor_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Ctrl_AccountInfo.DBufferDataGridView(Dgv_StrategyList, True)

    End Sub

    Private Sub Btn_SaveSTG_Click(sender As Object, e As EventArgs) Handles Btn_SaveSTG.Click

        ' The name is trimmed before it is checked, so a name of only spaces, such as "   ",
        ' becomes "" and is refused.
        Dim strName As String = Txt_STG_Name.Text.Trim
        If strName.Length <= 0 Then
            MessageBox.Show("StrategyName cannot be empty!", "", MessageBoxButtons.OK, MessageBoxIcon.Warning, MessageBoxDefaultButton.Button1, MessageBoxOptions.DefaultDesktopOnly)
            Exit Sub
        End If

        ' Only the open condition must be filled in; the other-open, stop and target condition
        ' boxes may stay empty.
        If Not Txt_StrategyOpenCondition.Text.Trim.Length > 0 Then
            MessageBox.Show("Open Condition cannot be empty!", "", MessageBoxButtons.OK, MessageBoxIcon.Warning, MessageBoxDefaultButton.Button1, MessageBoxOptions.DefaultDesktopOnly)
            Exit Sub
        End If

        Dim STG As Class_Strategy

        ' The trimmed name is the dictionary key. Saving under an existing name overwrites that
        ' strategy. Changing the name adds a new entry, once CreateSTG has taken it, and keeps the
        ' old one.
        If ModuleStrategy.StrategyList.ContainsKey(strName) Then
            STG = ModuleStrategy.StrategyList(strName)
        Else
            STG = New Class_Strategy()
        End If

        ' Every history in AllHSTList that carries a strategy of this name leaves real-time mode
        ' before CreateSTG runs. The chart loop below switches a chart's history back on, and the
        ' histories that were real-time are switched back on after it.
        Dim PausedHSTs As New List(Of Class_HST)
        ' For a name that is not yet in the dictionary nothing is paused, and PausedHSTs stays
        ' empty.
        If ModuleStrategy.StrategyList.ContainsKey(strName) Then
            For Each hst As Class_HST In PublicVar_C.AllHSTList
                For Each sSTG As Class_Strategy In hst.STG_List
                    If sSTG.STGName = strName Then
                        ' Only histories that were real-time are recorded, so the loop near the
                        ' end does not switch on one that was off. A second match in the same
                        ' history finds it already off, so each history is recorded once.
                        If hst.IsRealTime Then PausedHSTs.Add(hst)
                        hst.IsRealTime = False
                    End If
                Next
            Next
        End If
        ' For an existing name STG is the instance stored in StrategyList, so the entry is updated
        ' in place rather than replaced. A strategy CreateSTG refuses comes back as Nothing.
        ModuleStrategy.CreateSTG(STG)
        If STG IsNot Nothing AndAlso Not ModuleStrategy.StrategyList.ContainsKey(strName) Then ModuleStrategy.StrategyList.Add(strName, STG)

        ' If CreateSTG refused a new name, the key is still absent and no chart is touched.
        If ModuleStrategy.StrategyList.ContainsKey(strName) Then
            For Each Chart As CandleChart In PublicVar_C.allChartList
                If Chart.HST IsNot Nothing Then
                    Dim bReq As Boolean = False
                    For i = 0 To Chart.HST.STG_List.Count - 1
                        If Chart.HST.STG_List(i).STGName = strName Then
                            ' The chart's entry is swapped for the dictionary instance (a refused
                            ' strategy leaves it). Only the first match in each chart's list is
                            ' swapped, because of the Exit For.
                            If STG IsNot Nothing Then Chart.HST.STG_List(i) = STG

                            bReq = True
                            Exit For
                        End If
                    Next
                    ' Real-time is forced off while ReqHSTForChart rebuilds the chart and then set
                    ' to True. Every chart holding the strategy therefore ends with real-time on,
                    ' whatever its earlier state.
                    If bReq Then
                        Chart.HST.IsRealTime = False
                        ChartDrawing.ReqHSTForChart(Chart)
                        Chart.HST.IsRealTime = True
                    End If
                End If
            Next
        End If
        ' This restores the histories paused above that the chart loop did not reach, for example
        ' a history in AllHSTList that no chart shows.
        For Each hst As Class_HST In PausedHSTs
            hst.IsRealTime = True
        Next

        ' The grid and the strategy file are updated only when CreateSTG accepted the strategy.
        If STG IsNot Nothing Then
            ModuleStrategy.ShowSTGInGrid(STG)

            ModuleStrategy.SaveStrategyListToFile()

        End If

    End Sub

    ''' <summary>
    ''' The picked colour is kept in two places: the combo's ForeColor and the label's BackColor.
    ''' ShowSTGDetails sets the same pair from AlertInfo_Open. Cancel leaves both unchanged, and the
    ''' four handlers below do the same for the other alerts.
    ''' </summary>
    Private Sub Lbl_ColorOpen_Click(sender As Object, e As EventArgs) Handles Lbl_ColorOpen.Click
        Dim result As DialogResult = ColorDialog_STG.ShowDialog
        If result = DialogResult.Cancel Then Exit Sub

        Cmb_InfoType_Open.ForeColor = ColorDialog_STG.Color
        Lbl_ColorOpen.BackColor = ColorDialog_STG.Color
    End Sub

    Private Sub Lbl_ColorEntry_Click(sender As Object, e As EventArgs) Handles Lbl_ColorEntry.Click
        Dim result As DialogResult = ColorDialog_STG.ShowDialog
        If result = DialogResult.Cancel Then Exit Sub

        Cmb_InfoType_Entry.ForeColor = ColorDialog_STG.Color
        Lbl_ColorEntry.BackColor = ColorDialog_STG.Color
    End Sub

    Private Sub Lbl_ColorStop_Click(sender As Object, e As EventArgs) Handles Lbl_ColorStop.Click
        Dim result As DialogResult = ColorDialog_STG.ShowDialog
        If result = DialogResult.Cancel Then Exit Sub

        Cmb_InfoType_Stop.ForeColor = ColorDialog_STG.Color
        Lbl_ColorStop.BackColor = ColorDialog_STG.Color
    End Sub

    Private Sub Lbl_ColorT1_Click(sender As Object, e As EventArgs) Handles Lbl_ColorT1.Click
        Dim result As DialogResult = ColorDialog_STG.ShowDialog
        If result = DialogResult.Cancel Then Exit Sub

        Cmb_InfoType_TGT1.ForeColor = ColorDialog_STG.Color
        Lbl_ColorT1.BackColor = ColorDialog_STG.Color
    End Sub

    Private Sub Lbl_ColorT2_Click(sender As Object, e As EventArgs) Handles Lbl_ColorT2.Click
        Dim result As DialogResult = ColorDialog_STG.ShowDialog
        If result = DialogResult.Cancel Then Exit Sub

        Cmb_InfoType_TGT2.ForeColor = ColorDialog_STG.Color
        Lbl_ColorT2.BackColor = ColorDialog_STG.Color
    End Sub

    ''' <summary>
    ''' vbNullChar means no masking, so each click switches the password box between plain text and
    ''' '*'.
    ''' </summary>
    Private Sub Btn_ShowHideSTGPswd_Click(sender As Object, e As EventArgs) Handles Btn_ShowHideSTGPswd.Click
        With Txt_STGPswd
            If .PasswordChar = vbNullChar Then
                .PasswordChar = "*"c
            Else
                .PasswordChar = vbNullChar
            End If
        End With
    End Sub

    ''' <summary>
    ''' Builds a temporary strategy through CreateSTG that is never added to StrategyList, and turns
    ''' it into one line with GetSTGLineStr. With a key, the line is encrypted using the trimmed key
    ''' plus a fixed suffix. With no key, the plain line is shown.
    ''' </summary>
    Private Sub Btn_EncyptSTGStr_Click(sender As Object, e As EventArgs) Handles Btn_EncyptSTGStr.Click
        Dim tSTG As New Class_Strategy

        ModuleStrategy.CreateSTG(tSTG)

        Dim strSTG As String = ModuleStrategy.GetSTGLineStr(tSTG)

        If Txt_EncyptKey.Text.Trim.Length > 0 Then
            strSTG = FileAndString.Encrypt(strSTG, Txt_EncyptKey.Text.Trim & "99999999")
            Txt_EncyptedSTGStr.Text = strSTG
        Else
            Txt_EncyptedSTGStr.Text = strSTG
        End If


    End Sub

    Private Sub Dgv_StrategyList_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles Dgv_StrategyList.CellClick
        ' A negative row index comes from a header click and is ignored.
        If e.RowIndex < 0 Then Exit Sub
        Dgv_StrategyList.Rows(e.RowIndex).Selected = True
        ' Column 1 of the grid holds the strategy name. The loop matches on STGName across the
        ' dictionary's values rather than on its key, and Exit For stops at the first match.
        Dim CurrentName As String = Dgv_StrategyList.Item(1, e.RowIndex).Value.ToString

        For Each myStrategy As Class_Strategy In ModuleStrategy.StrategyList.Values
            If myStrategy.STGName = CurrentName Then


                ' A strategy with an empty password opens at once. Otherwise the password dialog
                ' must return OK and its trimmed text must equal Pswd exactly.
                If myStrategy.Pswd.Length = 0 Then
                    ShowSTGDetails(myStrategy)
                Else

                    Dim DLG_Pswd As Dlg_STGPswd = My.Forms.Dlg_STGPswd
                    DLG_Pswd.ShowDialog()
                    DLG_Pswd.ActiveControl = DLG_Pswd.Txt_PswdSTG
                    If DLG_Pswd.DialogResult = DialogResult.OK Then
                        Dim chkPswd As String = DLG_Pswd.Txt_PswdSTG.Text.Trim

                        If myStrategy.Pswd = chkPswd Then
                            ShowSTGDetails(myStrategy)
                        Else
                            MessageBox.Show("Password is not valid!", "", MessageBoxButtons.OK, MessageBoxIcon.Warning, MessageBoxDefaultButton.Button1, MessageBoxOptions.DefaultDesktopOnly)

                        End If
                    End If
                    DLG_Pswd = Nothing

                End If

                Exit For
            End If

        Next
    End Sub

    ''' <summary>
    ''' Copies the strategy's fields into the form and only reads MySTG, although it is passed
    ''' ByRef. Save reads the form again, so this is how an existing strategy is edited.
    ''' </summary>
    Public Sub ShowSTGDetails(ByRef MySTG As Class_Strategy)
        With MySTG
            Txt_STG_Name.Text = .STGName
            Cmb_ScriptLanguage.Text = .ScriptLanguage
            CmbAction_AutoOrder.Text = .Direction
            Cmb_STG_BarSize.Text = .BarSize
            Chk_Repeat.Checked = .Repeat
            Txt_StrategyRepeatTimes.Text = .RepeatTimes.ToString
            Txt_StrategyValidFrom.Text = .ValidFrom
            Txt_StrategyValidTo.Text = .ValidTo

            Txt_StrategyOpenCondition.Text = .OpenConditionStr
            Txt_OpenOtherCondition.Text = .OpenOtherConditionStr
            Txt_StrategyStopCondition.Text = .StopConditionStr
            Txt_Strategy_Target1Condition.Text = .Target1ConditionStr
            Txt_StrategyTarget2Condition.Text = .Target2ConditionStr

            Cmb_InfoType_Open.ForeColor = .AlertInfo_Open.InfoColor
            Lbl_ColorOpen.BackColor = .AlertInfo_Open.InfoColor
            Cmb_InfoType_Open.Text = .AlertInfo_Open.InfoText
            Cmb_InfoPosition_Open.Text = .AlertInfo_Open.InfoPosition

            Cmb_InfoType_Entry.ForeColor = .AlertInfo_Entry.InfoColor
            Lbl_ColorEntry.BackColor = .AlertInfo_Entry.InfoColor
            Cmb_InfoType_Entry.Text = .AlertInfo_Entry.InfoText
            Cmb_InfoPosition_Entry.Text = .AlertInfo_Entry.InfoPosition

            Cmb_InfoType_Stop.ForeColor = .AlertInfo_Stop.InfoColor
            Lbl_ColorStop.BackColor = .AlertInfo_Stop.InfoColor
            Cmb_InfoType_Stop.Text = .AlertInfo_Stop.InfoText
            Cmb_InfoPosition_Stop.Text = .AlertInfo_Stop.InfoPosition

            Cmb_InfoType_TGT1.ForeColor = .AlertInfo_TGT1.InfoColor
            Lbl_ColorT1.BackColor = .AlertInfo_TGT1.InfoColor
            Cmb_InfoType_TGT1.Text = .AlertInfo_TGT1.InfoText
            Cmb_InfoPosition_TGT1.Text = .AlertInfo_TGT1.InfoPosition

            Cmb_InfoType_TGT2.ForeColor = .AlertInfo_TGT2.InfoColor
            Lbl_ColorT2.BackColor = .AlertInfo_TGT2.InfoColor
            Cmb_InfoType_TGT2.Text = .AlertInfo_TGT2.InfoText
            Cmb_InfoPosition_TGT2.Text = .AlertInfo_TGT2.InfoPosition

            ' All five alerts share one font-size box, and it is filled from the open alert's size
            ' only.
            Cmb_FontSize.Text = .AlertInfo_Open.InfoFontSize.ToString
            Txt_STGPswd.Text = .Pswd
            If .Pswd.Length > 0 Then
                Chk_Pswd.Checked = True
            End If
            Chk_EmailAlert.Checked = .EmailAlert
            Chk_PopUpWindow.Checked = .PopUpAlert
            Chk_SoundAlert.Checked = .SoundAlert
        End With

    End Sub


    ''' <summary>
    ''' Only the first selected row is removed, and nothing happens when no row is selected. The row
    ''' is removed from the grid even if its name is not in the dictionary, and the file is then
    ''' rewritten from the remaining entries.
    ''' </summary>
    Private Sub BtnRemoveAutoTrade_Click(sender As Object, e As EventArgs) Handles BtnRemoveAutoTrade.Click
        Dim index As Integer = -1
        If Dgv_StrategyList.SelectedRows.Count > 0 Then
            index = Dgv_StrategyList.SelectedRows(0).Index
        End If
        If index < 0 Then Exit Sub

        Dim CurrentName As String = Dgv_StrategyList.Item(1, index).Value.ToString

        If ModuleStrategy.StrategyList.ContainsKey(CurrentName) Then
            ModuleStrategy.StrategyList.Remove(CurrentName)
        End If

        Dgv_StrategyList.Rows.RemoveAt(index)
        ModuleStrategy.SaveStrategyListToFile()
    End Sub

    ''' <summary>
    ''' Opens the strategy help PDF under Dir_Data_Web through explorer.exe. Any failure to start it
    ''' is caught and not shown to the user.
    ''' </summary>
    Private Sub LinkLbl_StrageyHelp_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles LinkLbl_StrageyHelp.LinkClicked
        Try
            LinkLbl_StrageyHelp.LinkVisited = True
            Process.Start("explorer.exe", Dir_Data_Web & "/Help/Help_Strategy.pdf")
        Catch ex As Exception
            iiii = 1
        End Try


    End Sub

    Private Sub Dgv_StrategyList_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles Dgv_StrategyList.CellContentClick

    End Sub

    Private Sub Label6_Click(sender As Object, e As EventArgs) Handles Label6.Click

    End Sub

    ''' <summary>
    ''' Opens a web tutorial page through explorer.exe. As with the help link, errors are caught and
    ''' not reported.
    ''' </summary>
    Private Sub LinkLbl_ScriptLesson_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles LinkLbl_ScriptLesson.LinkClicked
        Try
            LinkLbl_ScriptLesson.LinkVisited = True
            Process.Start("explorer.exe", "https://www.w3school.com.cn/vbscript/index.asp")
        Catch ex As Exception
            iiii = 1

        End Try
    End Sub

    ''' <summary>
    ''' Reloading the strategies from file is left entirely to
    ''' ModuleStrategy.LoadStrategyListFromFile.
    ''' </summary>
    Private Sub Btn_LoadSTGList_Click(sender As Object, e As EventArgs) Handles Btn_LoadSTGList.Click
        ModuleStrategy.LoadStrategyListFromFile()
    End Sub

    Private Sub Btn_CloseStrategy_Click(sender As Object, e As EventArgs) Handles Btn_CloseStrategy.Click
        ' The control is only hidden, not disposed, so the fields keep their contents the next
        ' time it is shown.
        Me.Visible = False
    End Sub

    ''' <summary>
    ''' Clears only the name, password, condition texts and direction, and sets the language to
    ''' VBScript. Bar size, repeat, validity, colours and alert options keep their current values. A
    ''' Save straight after this is refused until a name and an open condition are entered.
    ''' </summary>
    Private Sub Btn_AddNewStrategy_Click(sender As Object, e As EventArgs) Handles Btn_AddNewStrategy.Click
        Txt_STG_Name.Text = ""
        Cmb_ScriptLanguage.Text = "VBScript"
        Txt_STGPswd.Text = ""
        CmbAction_AutoOrder.Text = "Buy"

        Txt_StrategyOpenCondition.Text = ""
        Txt_OpenOtherCondition.Text = ""
        Txt_StrategyStopCondition.Text = ""
        Txt_Strategy_Target1Condition.Text = ""
        Txt_StrategyTarget2Condition.Text = ""
    End Sub

    Private Sub Dgv_StrategyList_DataError(sender As Object, e As DataGridViewDataErrorEventArgs) Handles Dgv_StrategyList.DataError
        ' The message includes the grid's Tag together with the row, column and exception text of
        ' the failed cell.
        ShowErrorMsg("The error is from dgv tag=" & Dgv_StrategyList.Tag.ToString & vbCrLf & "Row:" & e.RowIndex & " Col:" & e.ColumnIndex & " " & e.Exception.ToString)
    End Sub
End Class
