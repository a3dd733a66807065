' Handles the alert panel's personal alerts, pattern-alert history, timed loop display and the
' pattern and volume alert settings. Clicking a personal-alert row copies it into the edit fields.
' Saving checks the condition script, writes the fields back to the matching entry in
' Alarm.MyAlertList, refreshes the grid row, requests data and persists the list. Removing deletes
' the entry from both the list and the grid, then persists. The loop-show button stores the
' selected row index in PublicVar_C.LoopShow_RowIndex, and each timer tick moves it forward. The
' settings buttons check the price boxes, write Settings_Atom, save symbol lists and settings,
' then recompute which grid rows are visible.
Imports System.Configuration
Imports System.IO
Imports System.Security.Cryptography
Imports ElleTo.ScriptModule
Imports CSharpAPI_Lib
Imports Microsoft.Web.WebView2.Core
Imports Microsoft.Win32

Partial Public Class Ctrl_AlertPanel
    Inherits System.Windows.Forms.UserControl

#Region "MyAlerts"
    ''' <summary>
    ''' Finds the entry in Alarm.MyAlertList whose ID matches the selected grid row and checks the
    ''' edited condition with ScriptModule.ChkScriptAlertCondition before changing anything. After a
    ''' passing check it updates the alert, refreshes the grid row, requests data, saves the list to
    ''' file and finally hands the check result to Alarm.ProcessAlertConditionResult. That order
    ''' means the saved file and the grid already hold the new condition when the result is
    ''' processed.
    ''' </summary>
    Private Sub BtnSaveChange_MyAlert_Click(sender As Object, e As EventArgs) Handles Btn_MyAlert_SaveChange.Click
        ' Only the exact value "F" blocks editing; any other value, including an empty string,
        ' lets the save go ahead.
        If PublicVar_C.User.CanMyAlert = "F" Then Exit Sub
        ' First of all Submit to modify Code
        ' No Alert ID Modify
        If Dgv_MyAlert.SelectedRows.Count > 0 Then
            Dim ID As String
            ' The ID comes from the hidden ID column as a string and is compared with
            ' AlertClass.ID by plain string equality.
            ID = Dgv_MyAlert.SelectedRows.Item(0).Cells("ColMyAlertID").Value.ToString()
            Dim MyAlert As AlertClass
            For Each MyAlert In Alarm.MyAlertList
                Dim AlertItem As AlertClass = MyAlert
                If AlertItem.ID = ID Then
                    Dim res As String
                    Dim Symbol As String
                    Dim Script As String
                    Dim Condition As String
                    Symbol = Txt_Symbol_MyAlert.Text.Trim()
                    Script = CmbScriptType_MyAlert.Text
                    Condition = RtxtCondition_MyAlert.Text.Trim()
                    Dim sec As SecurityClass = PublicVar_C.GetSecurityFromSymbol(Symbol, False)
                    res = ScriptModule.ChkScriptAlertCondition(sec, Condition, Script)
                    ' InStr with CompareMethod.Text ignores case, so "invalid" anywhere in the
                    ' result, in any casing, ends the save with the alert left untouched and no
                    ' message shown.
                    If InStr(res, "Invalid", CompareMethod.Text) > 0 Then
                        Exit Sub
                    End If
                    AlertItem.Symbol = Symbol
                    AlertItem.ScriptType = Script
                    AlertItem.AlertCondition = Condition
                    AlertItem.Reason = TxtReason_MyAlert.Text.Trim()
                    ' Clearing Triggered lets the edited alert fire again, and ModifyMyAlertInDgv
                    ' then paints its Triggered cell white.
                    AlertItem.Triggered = False
                    AlertItem.PopUpAlert = Chk_AlertUser_PopUp.Checked
                    AlertItem.SoundAlert = Chk_AlertUser_Sound.Checked
                    AlertItem.EmailAlert = Chk_AlertUser_Email.Checked
                    sec.HasMyAlert = True
                    ' The selected row is updated in place through PublicVar_C.Panel_Alert's grid
                    ' rather than being removed and added again, so the row keeps its position.
                    PublicVar_C.Panel_Alert.ModifyMyAlertInDgv(MyAlert, PublicVar_C.Panel_Alert.Dgv_MyAlert.SelectedRows(0))
                    L1_C.TryReqL1Data(AlertItem.Symbol, sec, Dgv_MyAlert.Tag.ToString)
                    ' A fundamental-data request is sent only when the security does not yet have
                    ' Got_FD_Info set.
                    If Not sec.Got_FD_Info Then MsgSendToServer_DC.SendFDReqToServer_DC(sec.Symbol)
                    Alarm.SaveMyAlertListToFile_C()
                    Alarm.ProcessAlertConditionResult(MyAlert, sec, res, "Exist")
                    ' The loop stops at the first ID match, so at most one alert is changed per
                    ' click.
                    Exit For
                End If
            Next MyAlert
        End If
    End Sub

    ''' <summary>
    ''' Only text drags are accepted; any other data shows the no-drop cursor.
    ''' </summary>
    Private Sub TxtSymbol_MyAlert_DragEnter(sender As Object, e As DragEventArgs) Handles Txt_Symbol_MyAlert.DragEnter
        If e.Data.GetDataPresent(System.Windows.Forms.DataFormats.Text) Then
            e.Effect = DragDropEffects.Copy
        Else
            e.Effect = DragDropEffects.None
        End If
    End Sub

    Private Sub TxtSymbol_MyAlert_DragDrop(sender As Object, e As DragEventArgs) Handles Txt_Symbol_MyAlert.DragDrop
        ' The dropped text replaces the symbol box unchanged; it is checked only later, when the
        ' save handler runs the condition check.
        Dim symbol As String = e.Data.GetData(DataFormats.Text).ToString
        If symbol IsNot Nothing Then
            Txt_Symbol_MyAlert.Text = symbol
        End If
    End Sub

    ''' <summary>
    ''' Deletes the selected personal alert from Alarm.MyAlertList and from the grid, then writes
    ''' the list file so it matches the grid.
    ''' </summary>
    Private Sub BtnRemoveMyAlert_Click(sender As Object, e As EventArgs) Handles Btn_MyAlert_Remove.Click
        If Dgv_MyAlert.SelectedRows.Count > 0 Then
            Dim ID As String
            ID = Dgv_MyAlert.SelectedRows.Item(0).Cells("ColMyAlertID").Value.ToString()
            Dim MyAlert As AlertClass
            ' The list is walked backwards so RemoveAt cannot shift an entry that has not been
            ' visited yet; only the first matching ID is removed.
            For i = Alarm.MyAlertList.Count - 1 To 0 Step -1
                MyAlert = Alarm.MyAlertList(i)
                If MyAlert.ID = ID Then
                    Alarm.MyAlertList.RemoveAt(i)
                    Exit For
                End If
            Next i

            ' The grid row is removed and the file saved after the search, whether or not an ID in
            ' the list matched.
            Dgv_MyAlert.Rows.Remove(Dgv_MyAlert.SelectedRows.Item(0))
            Alarm.SaveMyAlertListToFile_C()
        End If
    End Sub

    ''' <summary>
    ''' Fills the symbol, condition, script type and reason boxes from the clicked alert, which the
    ''' save handler later reads back. The pop-up, sound and email check boxes are not set here, so
    ''' they keep whatever state they already had.
    ''' </summary>
    Private Sub Dgv_MyAlert_CellMouseClick(sender As Object, e As DataGridViewCellMouseEventArgs) Handles Dgv_MyAlert.CellMouseClick
        ' Put clicked row to Modify Area of Myalert
        If e.RowIndex < 0 Then Exit Sub
        ' A negative row index means the header was clicked, which the line above excludes.
        Dim SelectedRow As DataGridViewRow = Dgv_MyAlert.Rows(e.RowIndex)
        With SelectedRow
            .Selected = True
            Dim ID As String
            ID = .Cells("ColMyAlertID").Value.ToString()
            Dim MyAlert As AlertClass
            For Each MyAlert In Alarm.MyAlertList
                If MyAlert.ID = ID Then
                    Txt_Symbol_MyAlert.Text = MyAlert.Symbol
                    RtxtCondition_MyAlert.Text = MyAlert.AlertCondition
                    CmbScriptType_MyAlert.Text = MyAlert.ScriptType
                    TxtReason_MyAlert.Text = MyAlert.Reason
                    Exit For
                End If
            Next MyAlert
        End With
    End Sub

    ''' <summary>
    ''' Appends one grid row for an alert. Alerts whose symbol resolves to no security are skipped
    ''' silently and get no row.
    ''' </summary>
    Public Sub UI_AddMyAlertToDgv(ByRef MyAlert As AlertClass)
        Dim AlertItem As AlertClass = MyAlert
        Dim sec As SecurityClass = PublicVar_C.GetSecurityFromSymbol(AlertItem.Symbol, False)
        If sec Is Nothing Then Exit Sub
        ' Values are placed by position, so there are 17 of them and they must follow the grid's
        ' column order: ID, symbol, then TriggeredTime ninth, Triggered tenth, condition eleventh,
        ' and so on. Adding or moving a column means changing this list.
        Dgv_MyAlert.Rows.Add(AlertItem.ID, AlertItem.Symbol, "AU", "", "", "", InsiderTrading.GetInsiderVolStr(sec), "", AlertItem.TriggeredTime, AlertItem.Triggered, AlertItem.AlertCondition, "", "M", "C", AlertItem.ScriptType, AlertItem.SubmitTime, AlertItem.Reason)
        ' The insider volume cell is coloured only when the top filer volume is nonzero; otherwise
        ' it keeps the default style.
        If sec.InsiderTopFilerVolume <> 0 Then
            ' Rows.Count - 1 is the row just added, because Rows.Add appends at the end.
            Dgv_MyAlert.Rows(Dgv_MyAlert.Rows.Count - 1).Cells("Col_InsiderVol_MyAlert").Style.ForeColor = InsiderTrading.GetInsiderVolColor(sec)
        End If
        ' A triggered alert's Triggered cell is red and an untriggered one is white, the same rule
        ' ModifyMyAlertInDgv uses.
        If MyAlert.Triggered Then
            Dgv_MyAlert.Rows(Dgv_MyAlert.Rows.Count - 1).Cells("ColTriggered_MyAlert").Style.ForeColor = Color.Red
        Else
            Dgv_MyAlert.Rows(Dgv_MyAlert.Rows.Count - 1).Cells("ColTriggered_MyAlert").Style.ForeColor = Color.White
        End If
    End Sub

    ''' <summary>
    ''' Rewrites an existing row's cells by column name from the alert. The ID and insider volume
    ''' cells are left unchanged.
    ''' </summary>
    Public Sub ModifyMyAlertInDgv(ByRef MyAlert As AlertClass, ByRef DgvRow As DataGridViewRow)
        With DgvRow
            .Cells("ColSymbol_MyAlert").Value = MyAlert.Symbol
            If MyAlert.Triggered Then
                .Cells("ColTriggered_MyAlert").Style.ForeColor = Color.Red
            Else
                .Cells("ColTriggered_MyAlert").Style.ForeColor = Color.White
            End If
            ' Triggered is written as its string form ("True" or "False"), while
            ' UI_AddMyAlertToDgv puts the Boolean itself into the new row.
            .Cells("ColTriggered_MyAlert").Value = MyAlert.Triggered.ToString
            .Cells("ColTriggeredTime").Value = MyAlert.TriggeredTime
            .Cells("ColSubmitTime_MyAlert").Value = MyAlert.SubmitTime
            .Cells("ColCondition_MyAlert").Value = MyAlert.AlertCondition
            .Cells("ColScript_MyAlert").Value = MyAlert.ScriptType
            .Cells("ColReason_MyAlert").Value = MyAlert.Reason
        End With
    End Sub
    ''' <summary>
    ''' Toggles the settings group. A docked grid is undocked and placed below the group. An
    ''' undocked grid fills the tab again and the group is hidden.
    ''' </summary>
    Private Sub Btn_MyAlertSetting_Click(sender As Object, e As EventArgs) Handles Btn_Setting_MyAlert.Click
        If Dgv_MyAlert.Dock = DockStyle.None Then
            Dgv_MyAlert.Dock = DockStyle.Fill
            Group_AlertUserSetting.Visible = False
            ' The settings button is brought to the front after the grid so it stays clickable on
            ' top of the full-size grid.
            Dgv_MyAlert.BringToFront()
            Btn_Setting_MyAlert.BringToFront()
        Else
            With Dgv_MyAlert
                .Dock = DockStyle.None
                ' For example, a group with Top 30 and Height 120 puts the grid at Top 150. A tab
                ' 400 high then gives the grid a height of 250.
                .Top = Group_AlertUserSetting.Top + Group_AlertUserSetting.Height
                .Left = 0
                .Width = TabPage_MyAlert.Width
                ' Height is changed only when there is positive room below the group; otherwise
                ' the grid keeps its previous height.
                If TabPage_MyAlert.Height > Group_AlertUserSetting.Height + Group_AlertUserSetting.Top Then
                    .Height = TabPage_MyAlert.Height - (Group_AlertUserSetting.Height + Group_AlertUserSetting.Top)
                End If
            End With
            Group_AlertUserSetting.Visible = True
            Group_AlertUserSetting.BringToFront()
            Btn_Setting_MyAlert.BringToFront()
        End If

    End Sub

    ''' <summary>
    ''' Closing the group by its own button leaves the grid filling the tab, so the next settings
    ''' click takes the undock branch again.
    ''' </summary>
    Private Sub Btn_MyAlert_SettingClose_Click(sender As Object, e As EventArgs) Handles Btn_CloseMyAlertSetting.Click
        Dgv_MyAlert.Dock = DockStyle.Fill
        Group_AlertUserSetting.Visible = False
        Btn_Setting_MyAlert.BringToFront()
    End Sub
#End Region

    '##########################################################################################################################################################
    'Pattern Alert
    Private Sub BtnLoadHistoryPatternAlert_Click(sender As Object, e As EventArgs) Handles BtnLoadHistoryPatternAlert.Click
        ' 载入以前的PATTERN Alert 记录
        Dim Line As String
        Dim Symbol As String = ""
        ' Loads a saved pattern-alert history file into the history grid. Each usable line becomes
        ' a row with a flag image, symbol, short pattern code and two copied fields.
        OpenFileDialog_PatterAlertHistory.Filter = "All Files (*.csv;*.txt)|*.csv;*.txt"
        OpenFileDialog_PatterAlertHistory.InitialDirectory = PublicVar_C.DataDir_C + "\Alerts\PatternAlerts"

        ' The grid is cleared only after a file is chosen, so cancelling the dialog keeps the
        ' current rows.
        If OpenFileDialog_PatterAlertHistory.ShowDialog() = DialogResult.OK Then
            ' 读取文件名
            ' 打开文件  Load History File of Pattern Files
            Dgv_Alert_PatternHistory.Rows.Clear()
            Dim PatternAlertHSTList() As String = File.ReadAllLines(OpenFileDialog_PatterAlertHistory.FileName)
            If PatternAlertHSTList.Length > 0 Then
                For i As Integer = 0 To PatternAlertHSTList.Length - 1
                    Line = PatternAlertHSTList(i)
                    Dim col() As String
                    ' Lines with fewer than four comma-separated fields are skipped. Field 0 is
                    ' the pattern name, field 1 the symbol, and fields 2 and 3 are copied as they
                    ' are.
                    col = Split(Line, ",", -1, Microsoft.VisualBasic.CompareMethod.Binary)
                    If col.Length >= 4 Then
                        Dim PatternName As String = col(0)
                        ' The "Alert_" prefix is removed before the name is mapped to a short
                        ' code. For example, "Alert_WeeklyAvg50" becomes "WeeklyAvg50" and then
                        ' "P_W50". Names not in the list keep the stripped text.
                        PatternName = Replace(PatternName, "Alert_", "", 1, -1, Microsoft.VisualBasic.CompareMethod.Binary)
                        Select Case PatternName
                            Case "DailyUp"
                                PatternName = "P_DU"
                            Case "DailyDn"
                                PatternName = "P_DD"
                            Case "WeeklyUp"
                                PatternName = "P_WU"
                            Case "WeeklyDn"
                                PatternName = "P_WD"
                            Case "DailyAvg50"
                                PatternName = "P_D50"
                            Case "WeeklyAvg50"
                                PatternName = "P_W50"
                        End Select
                        Symbol = col(1)
                        Dim SymFlag As Image
                        ' A symbol starting with "CA." gets the Canadian flag; every other prefix
                        ' gets the US flag.
                        If (Symbol.Substring(0, 3) = "CA.") Then
                            SymFlag = PublicVar_C.Flag_CA
                        ElseIf (Symbol.Substring(0, 3) = "US.") Then
                            SymFlag = PublicVar_C.Flag_US
                        Else
                            SymFlag = PublicVar_C.Flag_US
                        End If
                        ' Each row is inserted at index 0, so the grid shows the file in reverse
                        ' order, with its last line on top.
                        Dgv_Alert_PatternHistory.Rows.Insert(0, SymFlag, col(1), PatternName, "", "", "", col(2), col(3), "", "", "")
                    End If
                Next
            End If
        End If
    End Sub

    ''' <summary>
    ''' The button text holds the state: "&gt;&gt;" means stopped and "||" means running. Starting
    ''' needs a current loop list with a selected row, whose index becomes the starting point.
    ''' </summary>
    Private Sub Btn_LoopShow_Click(sender As Object, e As EventArgs) Handles Btn_LoopShow.Click
        If Btn_LoopShow.Text = ">>" Then
            Btn_LoopShow.Text = "||"
            If PublicVar_C.CurrentDgv_LoopShow IsNot Nothing AndAlso PublicVar_C.CurrentDgv_LoopShow.SelectedRows IsNot Nothing AndAlso PublicVar_C.CurrentDgv_LoopShow.SelectedRows.Count > 0 Then
                ' The first tick moves past this row, so display begins at the row after the one
                ' selected.
                PublicVar_C.LoopShow_RowIndex = PublicVar_C.CurrentDgv_LoopShow.SelectedRows.Item(0).Index
                Timer_LoopShow.Enabled = True
            Else
                MessageBox.Show("Choose a List First!", "", MessageBoxButtons.OK, MessageBoxIcon.Warning, MessageBoxDefaultButton.Button1, MessageBoxOptions.ServiceNotification)
            End If
        Else
            Btn_LoopShow.Text = ">>"
            Timer_LoopShow.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' On each tick the index moves forward one row and wraps to 0 after the last row. It then
    ''' skips unusable rows, updates the Prev and Next buttons and shows the row it lands on in the
    ''' detail form.
    ''' </summary>
    Private Sub Timer_LoopShow_Tick(sender As Object, e As EventArgs) Handles Timer_LoopShow.Tick
        If PublicVar_C.CurrentDgv_LoopShow Is Nothing Then Exit Sub
        With PublicVar_C.CurrentDgv_LoopShow
            Dim DgvName As String
            DgvName = .Name
            If .Rows.Count > 0 Then
                ' For example, with 5 rows an index of 2 becomes 3, and an index of 4 becomes 0.
                If PublicVar_C.LoopShow_RowIndex < .Rows.Count - 1 Then
                    PublicVar_C.LoopShow_RowIndex += 1
                Else
                    PublicVar_C.LoopShow_RowIndex = 0
                End If
                ' The symbol is read from the row through SharedFunctions.GetCellContentInDgvRow,
                ' using the "Symbol" column name and PublicVar_C.LoopShowListSymbolCol.
                Dim SymName As String = SharedFunctions.GetCellContentInDgvRow(PublicVar_C.CurrentDgv_LoopShow, PublicVar_C.LoopShow_RowIndex, "Symbol", PublicVar_C.LoopShowListSymbolCol)
                Dim sec As SecurityClass = PublicVar_C.GetSecurityFromSymbol(SymName, False)
                ' Moves forward past rows that are hidden, whose symbol has no security, or whose
                ' security has LoopDetailShow off. It stops at the last row without wrapping, so the
                ' row it lands on may still be hidden, which is why the row is checked again before
                ' it is shown.
                Do While .Rows(PublicVar_C.LoopShow_RowIndex).Visible = False OrElse sec Is Nothing OrElse sec.LoopDetailShow = False
                    If PublicVar_C.LoopShow_RowIndex < .Rows.Count - 1 Then
                        PublicVar_C.LoopShow_RowIndex += 1
                    Else
                        Exit Do
                    End If
                    Dim Symbol As String = SharedFunctions.GetCellContentInDgvRow(PublicVar_C.CurrentDgv_LoopShow, PublicVar_C.LoopShow_RowIndex, "Symbol", PublicVar_C.LoopShowListSymbolCol)
                    sec = PublicVar_C.GetSecurityFromSymbol(Symbol, False)
                Loop
                ' Next is disabled on the last row and Prev on row 0, so the buttons match the
                ' position the loop reached.
                If PublicVar_C.LoopShow_RowIndex < .Rows.Count - 1 Then
                    BtnNextPick.Enabled = True
                Else
                    BtnNextPick.Enabled = False
                End If
                If PublicVar_C.LoopShow_RowIndex > 0 Then
                    BtnPrePick.Enabled = True
                Else
                    BtnPrePick.Enabled = False
                End If

                If .Rows(PublicVar_C.LoopShow_RowIndex).Visible Then
                    .Rows(PublicVar_C.LoopShow_RowIndex).Selected = True
                    ' The detail form is given the list, the row index and 0; hidden rows are
                    ' neither selected nor shown.
                    ShowGridSelectedInDetailFrm(PublicVar_C.CurrentDgv_LoopShow, PublicVar_C.LoopShow_RowIndex, 0)
                End If
            End If
        End With
    End Sub

    Private Sub Panel_Alert_Resize(sender As Object, e As EventArgs) Handles Me.Resize


    End Sub

    Private Sub SplitContainer_AlertUser_AlertPattern_Panel1_Paint(sender As Object, e As PaintEventArgs) Handles SplitContainer_AlertUser_AlertPattern.Paint

    End Sub

    ''' <summary>
    ''' Searches by the trimmed symbol text only; the date argument is always empty from this
    ''' button.
    ''' </summary>
    Private Sub Btn_SearchSymbolAlert_Click(sender As Object, e As EventArgs) Handles Btn_SearchSymbolAlert.Click
        Dim Symbol_Search As String = Txt_SearchSymbolHistory.Text.Trim()
        Dim Date_Search As String = ""
        PatternAlertSearch(Symbol_Search, Date_Search)
    End Sub

    ''' <summary>
    ''' Clears the history grid and sends a symbol history request to the server; this method itself
    ''' adds no rows. With a Nothing or empty symbol it only clears the grid.
    ''' </summary>
    Public Sub PatternAlertSearch(Symbol_Search As String, Date_Search As String)
        Dgv_Alert_PatternHistory.Rows.Clear()
        If Symbol_Search IsNot Nothing Then
            If Symbol_Search.Length > 0 Then
                If Symbol_Search.Length > 0 Then
                    MsgSendToServer_DC.SendAlertTrendHSTSymReqToServer_DC(Symbol_Search)
                Else
                    MsgSendToServer_DC.SendAlertTrendHSTDateReqToServer_DC(Date_Search)
                End If
            End If
        End If
    End Sub
    ''' <summary>
    ''' The search controls appear only when the selected page's TabIndex property is 1, which is
    ''' not necessarily its position among the tabs. Other pages hide all three controls.
    ''' </summary>
    Private Sub TabControl_AlertPattern_Selected(sender As Object, e As TabControlEventArgs) Handles TabControl_AlertPattern.Selected
        If e.TabPage.TabIndex = 1 Then
            With BtnLoadHistoryPatternAlert
                .Top = 1
                .Visible = True
                .BringToFront()
            End With

            With Btn_SearchSymbolAlert
                .Top = 1
                .Visible = True
                .BringToFront()
                ' The search button sits 5 pixels in from the right edge. For example, a control
                ' 600 wide with an 80-wide button gives Left 515, and a 120-wide text box then
                ' gets Left 390.
                .Left = TabControl_AlertPattern.Width - Btn_SearchSymbolAlert.Width - 5
            End With

            With Txt_SearchSymbolHistory
                .Visible = True
                ' The text box is moved onto the history page so it shows at the top of that page.
                .Parent = TabPage_PatternHSTAlert
                .Top = 1
                .BringToFront()
                .Left = Btn_SearchSymbolAlert.Left - Txt_SearchSymbolHistory.Width - 5
            End With
            ' Sending the tab control to the back keeps the buttons placed at Top 1 drawn over its
            ' tab strip.
            TabControl_AlertPattern.SendToBack()
        Else
            With BtnLoadHistoryPatternAlert
                .Visible = False
            End With

            With Txt_SearchSymbolHistory
                .Visible = False
            End With

            With Btn_SearchSymbolAlert
                .Visible = False
            End With
        End If
    End Sub
    ''' <summary>
    ''' Like the personal-alert symbol box, this box accepts only dragged text.
    ''' </summary>
    Private Sub Txt_SearchSymbolHistory_DragEnter(sender As Object, e As DragEventArgs) Handles Txt_SearchSymbolHistory.DragEnter
        If e.Data.GetDataPresent(System.Windows.Forms.DataFormats.Text) Then
            e.Effect = DragDropEffects.Copy
        Else
            e.Effect = DragDropEffects.None
        End If
    End Sub

    Private Sub Txt_SearchSymbolHistory_DragDrop(sender As Object, e As DragEventArgs) Handles Txt_SearchSymbolHistory.DragDrop
        Dim symbol As String = e.Data.GetData(DataFormats.Text).ToString
        If symbol IsNot Nothing Then
            Txt_SearchSymbolHistory.Text = symbol
        End If
    End Sub

    Private Sub TabPage_PatternAlert_TabIndexChanged(sender As Object, e As EventArgs) Handles TabPage_PatternAlert.TabIndexChanged

    End Sub

    Private Sub Txt_SearchSymbolHistory_TextChanged(sender As Object, e As EventArgs) Handles Txt_SearchSymbolHistory.TextChanged

    End Sub

    ''' <summary>
    ''' Every typed character is uppercased. Enter normalizes the symbol to a market-prefixed form
    ''' and starts a history search.
    ''' </summary>
    Private Sub Txt_SearchSymbolHistory_KeyPress(sender As Object, e As KeyPressEventArgs) Handles Txt_SearchSymbolHistory.KeyPress
        Dim SymName As String = ""
        e.KeyChar = Char.ToUpper(e.KeyChar)
        If e.KeyChar = ControlChars.Cr Then

            SymName = Txt_SearchSymbolHistory.Text.Trim().ToUpper()
            If SymName.Length > 0 Then
                If GeneralFunctions.SymbolIsValid(SymName) Then
                    ' Symbols of three characters or fewer have their dots removed and get "US."
                    ' in front, so "A.B" becomes "US.AB".
                    If SymName.Length <= 3 Then
                        SymName = Replace(SymName, ".", "")
                        SymName = "US." + SymName
                        Txt_SearchSymbolHistory.Text = SymName
                    Else
                        ' Mid is 1-based, so this reads the third character. "MSFT" gives "F" and
                        ' becomes "US.MSFT", while "CA.XYZ" already has "." there and is kept as
                        ' it is.
                        Dim la As String = Mid(SymName, 3, 1)
                        If la <> "." Then
                            SymName = "US." + SymName
                            Txt_SearchSymbolHistory.Text = SymName
                        End If
                    End If
                Else
                    MessageBox.Show("Symbol has invalid Char!", "", MessageBoxButtons.OK, MessageBoxIcon.Warning, MessageBoxDefaultButton.Button1, MessageBoxOptions.ServiceNotification)
                End If
            End If
        End If
        ' SymName is filled only by the Enter branch, so ordinary keystrokes never start a search.
        If SymName.Length > 0 Then
            PatternAlertSearch(SymName, "")
        End If
    End Sub
#Region "Setting Vol Alert"
    ''' <summary>
    ''' One handler serves all ten menu items. The clicked item's Name is passed with the grid the
    ''' context menu was opened on, taken from SourceControl.
    ''' </summary>
    Private Sub Menu_ShowInWindows_1_Click(sender As Object, e As EventArgs) Handles Menu_ShowInWindows_1.Click, Menu_ShowInWindows_2.Click, Menu_ShowInWindows_3.Click, Menu_ShowInWindows_4.Click, Menu_ShowInWindows_5.Click, Menu_ShowInWindows_6.Click, Menu_ShowInWindows_7.Click, Menu_ShowInWindows_8.Click, Menu_ShowInWindows_9.Click, Menu_ShowInWindows_10.Click
        Dim WinRowsStr As String = CType(sender, ToolStripMenuItem).Name
        Dim dgv As DataGridView = CType(ContextMenu_GridAlerts.SourceControl, DataGridView)
        GridOP.ShowMouseRowInDetailForm(WinRowsStr, dgv)
    End Sub

    ''' <summary>
    ''' Acts on whichever alert grid opened the context menu, found through SourceControl.
    ''' </summary>
    Private Sub Menu_ResetSelectedAlarm_Click(sender As Object, e As EventArgs) Handles Menu_ResetSelectedAlarm.Click
        Dim dgv As DataGridView = CType(ContextMenu_GridAlerts.SourceControl, DataGridView)
        GeneralFunctions.ResetSelectedAlarmInGrid(dgv)
    End Sub

    Private Sub Menu_ResetAllAlarms_Click(sender As Object, e As EventArgs) Handles Menu_ResetAllAlarms.Click
        Dim dgv As DataGridView = CType(ContextMenu_GridAlerts.SourceControl, DataGridView)
        GeneralFunctions.ResetAllAlarmsInGrid(dgv)
    End Sub

    ''' <summary>
    ''' Only hides the pattern settings group; nothing entered in it is applied.
    ''' </summary>
    Private Sub Btn_CloseAllAlertSetting_Click(sender As Object, e As EventArgs) Handles Btn_ClosePatternAlertSetting.Click
        Grp_Setting_PatternAlert.Visible = False
    End Sub

    Private Sub BtnSaveList_AllAlerts_Click(sender As Object, e As EventArgs) Handles BtnSaveList_AllAlerts.Click


    End Sub

    ''' <summary>
    ''' All four price boxes must pass IsNumeric before any setting is written. If one fails, a
    ''' warning that the price range is not a number is shown and nothing changes. Passing values
    ''' are converted with CSng.
    ''' </summary>
    Private Sub Btn_Apply_PatternAlertSetting_Click(sender As Object, e As EventArgs) Handles Btn_PatternAlertSetting_Apply.Click
        If IsNumeric(Txt_PatternAlertPriceMin_US.Text.Trim()) AndAlso IsNumeric(Txt_PatternAlertPriceMax_US.Text.Trim()) AndAlso IsNumeric(Txt_PatternAlertPriceMin_CA.Text.Trim()) AndAlso IsNumeric(Txt_PatternAlertPriceMax_CA.Text.Trim()) Then
            With Settings_Atom.AtomSettings.ALertSettings
                .Alert_Pattern_US = Chk_PatternAlert_US.Checked
                .Alert_Pattern_CA = Chk_PatternAlert_CA.Checked
                .PatternAlertPriceMin_US = CSng(Txt_PatternAlertPriceMin_US.Text.Trim())
                .PatternAlertPriceMax_US = CSng(Txt_PatternAlertPriceMax_US.Text.Trim())
                .PatternAlertPriceMin_CA = CSng(Txt_PatternAlertPriceMin_CA.Text.Trim())
                .PatternAlertPriceMax_CA = CSng(Txt_PatternAlertPriceMax_CA.Text.Trim())
                .Alert_pattern_WU = Chk_WU.Checked
                .Alert_Pattern_W50U = Chk_W50U.Checked
                .Alert_Pattern_W120U = Chk_W120U.Checked
                .Alert_Pattern_W200U = Chk_W200U.Checked
                .Alert_Pattern_WD = Chk_WD.Checked
                .Alert_Pattern_W50D = Chk_W50D.Checked
                .Alert_Pattern_W120D = Chk_W120D.Checked
                .Alert_Pattern_W200D = Chk_W200D.Checked
                .Alert_pattern_DU = Chk_DU.Checked
                .Alert_Pattern_D50U = Chk_D50U.Checked
                .Alert_Pattern_D120U = Chk_D120U.Checked
                .Alert_Pattern_D200U = Chk_D200U.Checked
                .Alert_Pattern_DD = Chk_DD.Checked
                .Alert_Pattern_D50D = Chk_D50D.Checked
                .Alert_Pattern_D120D = Chk_D120D.Checked
                .Alert_Pattern_D200D = Chk_D200D.Checked
                .Alert_Pattern_15MinU = Chk_15MinU.Checked
                .Alert_Pattern_5MinU = Chk_5MinU.Checked
                .Alert_Pattern_15MinD = Chk_15MinD.Checked
                .Alert_Pattern_5MinD = Chk_5MinD.Checked

                .OnlyShowPatternAlertInList = Chk_OnlyShowPatternAlertInList.Checked
                .NotShowPatternAlertInList = Chk_NotShowPatternAlertInList.Checked

            End With
            Dim txt As String

            txt = Txt_OnlyShowPatternSymList.Text.Trim()
            ' The only-show and not-show symbol texts are parsed into the AlertAndScan lists and
            ' saved to their files under the PatternAlerts data folder.
            Settings_Alert.GetAndSaveAlertSymbolList(txt, AlertAndScan.SymList_OnlyShow_Pattern, PublicVar_C.DataDir_C + "\Alerts\PatternAlerts\SymList_PatternOnlyShow.txt")
            txt = Txt_NotShowPatternSymList.Text.Trim()
            Settings_Alert.GetAndSaveAlertSymbolList(txt, AlertAndScan.SymList_NotShow_Pattern, PublicVar_C.DataDir_C + "\Alerts\PatternAlerts\SymList_PatternNotShow.txt")

            ' Settings and user info are saved before row visibility is recomputed, for the
            ' pattern grid and then the mix grid.
            Settings_Alert.SaveUserSettings()
            UserInfo.SaveUserInfoToFile()

            SetRowVisible_Pattern("Pattern", Dgv_Alert_Pattern)
            SetRowVisible_Pattern("Mix", AlertAndScan.Dgv_AlertMix)
        Else
            MessageBox.Show("价格范围不是数字！", "", MessageBoxButtons.OK, MessageBoxIcon.Warning, MessageBoxDefaultButton.Button1, MessageBoxOptions.ServiceNotification)
        End If
    End Sub

    Private Sub Btn_Apply_VolAlertSetting_Click(sender As Object, e As EventArgs) Handles Btn_Apply_VolAlertSetting.Click
        ' Uses the same all-four-numeric check as the pattern settings; if a box fails, nothing is
        ' written.
        If IsNumeric(Txt_VolAlertPriceMin_US.Text.Trim()) AndAlso IsNumeric(Txt_VolAlertPriceMax_US.Text.Trim()) AndAlso IsNumeric(Txt_VolAlertPriceMin_CA.Text.Trim()) AndAlso IsNumeric(Txt_VolAlertPriceMax_CA.Text.Trim()) Then

            With Settings_Atom.AtomSettings.ALertSettings
                .Alert_Vol_US = Chk_VolAlert_US.Checked
                .Alert_Vol_CA = Chk_VolAlert_CA.Checked

                ' The volume market check boxes also set the matching mix-alert volume flags, so
                ' the two stay equal.
                .MixAlert_US_Vol = Chk_VolAlert_US.Checked
                .MixAlert_CA_Vol = Chk_VolAlert_CA.Checked

                .VolAlertPriceMin_US = CSng(Txt_VolAlertPriceMin_US.Text.Trim())
                .VolAlertPriceMax_US = CSng(Txt_VolAlertPriceMax_US.Text.Trim())
                .VolAlertPriceMin_CA = CSng(Txt_VolAlertPriceMin_CA.Text.Trim())
                .VolAlertPriceMax_CA = CSng(Txt_VolAlertPriceMax_CA.Text.Trim())

                .OnlyShowVolAlertInList = Chk_OnlyShowVolAlertInList.Checked
                .NotShowVolAlertInList = Chk_NotShowVolAlertInList.Checked

            End With

            Dim txt As String
            txt = Txt_OnlyShowVolSymAlertList.Text.Trim()
            ' The volume symbol lists are parsed and saved under the VolAlerts data folder, the
            ' same way as the pattern lists.
            Settings_Alert.GetAndSaveAlertSymbolList(txt, AlertAndScan.SymList_OnlyShow_Vol, PublicVar_C.DataDir_C + "\Alerts\VolAlerts\SymList_VolOnlyShow.txt")
            txt = Txt_NotShowVolAlertSymList.Text.Trim()
            Settings_Alert.GetAndSaveAlertSymbolList(txt, AlertAndScan.SymList_NotShow_Vol, PublicVar_C.DataDir_C + "\Alerts\VolAlerts\SymList_VolNotShow.txt")

            Settings_Alert.SaveUserSettings()
            UserInfo.SaveUserInfoToFile()

            ' Row visibility is recomputed for the volume grid and the mix grid after the new
            ' settings have been saved.
            SetRowVisible_Vol("Vol", Dgv_Alert_Vol)
            SetRowVisible_Vol("Mix", AlertAndScan.Dgv_AlertMix)

        Else
            MessageBox.Show("价格范围不是数字！", "", MessageBoxButtons.OK, MessageBoxIcon.Warning, MessageBoxDefaultButton.Button1, MessageBoxOptions.ServiceNotification)
        End If
    End Sub

#End Region

End Class
