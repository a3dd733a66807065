' Runs the main form's event handlers: opening sector-map files in a web view, saving and loading
' window layouts, refreshing market-data views on a timer, storing user shutdown and alert
' settings, docking chart panels, and editing the scrolling-screen symbol list.
' Timer_UpdateUI_Tick drives the periodic refresh. It calls the L2, trade and L1 update routines
' in a fixed order. It also flips two indicator labels whenever the watched volumes or the
' received-message count change between ticks. Layout buttons pass a settings file path and a
' scope ("OnlyForms" or "ALL") to the shared load and save routines. Chart links check each
' panel's separate-window flag to decide which container becomes its parent.
Imports System.Runtime.InteropServices
Imports System.Text

Partial Public Class FrmMain
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Opens the clicked leaf's page or image in the news window. Only leaf nodes whose full path
    ''' contains ".html", ".jpg" or ".png" act. A leaf under a "Local\" path is resolved to a file
    ''' from its parent's and its own text. Any other leaf's text is used directly as the navigation
    ''' target.
    ''' </summary>
    Private Sub TreeViewSector_NodeMouseClick(sender As Object, e As TreeNodeMouseClickEventArgs) Handles TreeViewSectorMap.NodeMouseClick
        Try
            ' The node is hit-tested again at the current cursor position instead of taking
            ' e.Node. The bounds check below then drops the click if the pointer is no longer over
            ' the node's label.
            Dim mouseNode As TreeNode = TreeViewSectorMap.GetNodeAt(TreeViewSectorMap.PointToClient(Cursor.Position))
            If mouseNode IsNot Nothing Then
                'NodeMouseClick last one time after mouse moved
                If mouseNode.Bounds.Contains(TreeViewSectorMap.PointToClient(Cursor.Position)) Then
                    ' FullPath joins every ancestor's text, so the extension test matches when any
                    ' level of the path contains one of the extensions.
                    Dim str As String = mouseNode.FullPath
                    If mouseNode.Nodes.Count = 0 Then
                        ' CompareMethod.Text makes the test ignore case, so ".PNG" matches as well
                        ' as ".png".
                        If InStr(str, ".html", CompareMethod.Text) > 0 Or InStr(str, ".jpg", CompareMethod.Text) > 0 Or InStr(str, ".png", CompareMethod.Text) > 0 Then
                            ' No compare method is given here, so this test is case-sensitive and
                            ' "local\" does not match.
                            If InStr(str, "Local\") > 0 Then
                                ' The file of the leaf, in its folder under DataDir_C & "\PropertyMap"
                                ' (the tree was read from those folders).
                                str = IO.Path.Combine(DataDir_C & "\PropertyMap", mouseNode.Parent.Text, mouseNode.Text)
                            Else
                                ' For non-local leaves the node text must itself be a URL or path
                                ' the web view can navigate to.
                                str = mouseNode.Text
                            End If
                            ' Navigate needs CoreWebView2 to be initialised already. If it is not,
                            ' the exception falls to the Catch below and is reported in a message
                            ' box.
                            With Frm_NewsContent
                                .Visible = True
                                .TopMost = True
                                .Btn_RefreshUrl.BringToFront()
                                .WebView2_NewsContent.CoreWebView2.Navigate(str)
                            End With
                        End If
                    End If
                End If
            End If
        Catch ex As Exception
            MessageBox.Show("TreeViewSector_NodeMouseClick" & vbCrLf & ex.ToString, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button1, MessageBoxOptions.ServiceNotification)
        End Try
    End Sub
    Private Sub TreeViewSector_AfterSelect(ByVal sender As Object, ByVal e As TreeViewEventArgs) Handles TreeViewSectorMap.AfterSelect
    End Sub
    ''' <summary>
    ''' Resets both the kept message string and the box that shows it, so both start empty again.
    ''' </summary>
    Private Sub BtnClrBrokerClientMsg_Click(sender As Object, e As EventArgs) Handles BtnClrBrokerClientMsg.Click
        MsgBrokerClient = ""
        RtxBrokerClientsMsg.Clear()
    End Sub
    Private Sub MenuItem_AddSymbol_Click(sender As Object, e As EventArgs)
    End Sub

    ''' <summary>
    ''' Writes the current layout to the default file, which the Load Default and Restore UI buttons
    ''' read back.
    ''' </summary>
    Private Sub Btn_SaveDefaultSetting_Click(sender As Object, e As EventArgs) Handles Btn_SaveDefaultSetting.Click
        SaveFormAndControlSettings(DataDir_C & "\Setting" & "\WindowSettingsDefault.txt")
    End Sub

    ''' <summary>
    ''' Uses the "OnlyForms" scope, then reloads grid settings with a separate call.
    ''' </summary>
    Private Sub Btn_LoadDefaultSetting_Click(sender As Object, e As EventArgs) Handles Btn_LoadDefaultSetting.Click
        LoadFormAndControlSettings(DataDir_C & "\Setting" & "\WindowSettingsDefault.txt", "OnlyForms")
        Settings_Grid.LoadGridSettings()
    End Sub

    ''' <summary>
    ''' The layout is saved to whatever file the user picks. Cancelling the dialog writes nothing.
    ''' </summary>
    Private Sub Btn_SaveSettingAs_Click(sender As Object, e As EventArgs) Handles Btn_SaveSettingAs.Click
        '==============================Save Settings....
        SaveFileDialog1.Filter = "TXT Files (*.txt*)|*.txt"
        SaveFileDialog1.InitialDirectory = DataDir_C & "\Setting"
        If SaveFileDialog1.ShowDialog = Windows.Forms.DialogResult.OK Then
            SaveFormAndControlSettings(SaveFileDialog1.FileName)
        End If
    End Sub

    ''' <summary>
    ''' Unlike the default-file loaders, this passes the "ALL" scope for a file the user chooses.
    ''' </summary>
    Private Sub Btn_LoadSavedSetting_Click(sender As Object, e As EventArgs) Handles Btn_LoadSavedSetting.Click
        OpenFileDialog1.Filter = "TXT Files (*.txt*)|*.txt"
        OpenFileDialog1.InitialDirectory = DataDir_C & "\Setting"
        If OpenFileDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then
            LoadFormAndControlSettings(OpenFileDialog1.FileName, "ALL")
        End If
    End Sub

    ''' <summary>
    ''' Moves every form in the collection to (100, 100) so that windows left off-screen come back
    ''' into view. Sizes are left unchanged.
    ''' </summary>
    Private Sub Btn_ResetAllWindows_Click(sender As Object, e As EventArgs) Handles Btn_ResetAllWindows.Click
        Dim iForm As Form = Nothing
        For Each iForm In FormsCollection.Forms
            With iForm
                .Left = 100 : .Top = 100
            End With
        Next
    End Sub
    Sub GetAutoOrderInfo()
    End Sub
    ''' <summary>
    ''' Overwrites the display columns of the row whose Col_AutoOrderIdAtom matches the given id. If
    ''' no row matches, the grid is left as it was.
    ''' </summary>
    Sub UI_ModifyAutoOrderInDgv(ByRef AutoOrder As Class_Order, ByRef OrderIdAtom As String)
        For Each iRow As DataGridViewRow In MainForm_ATM.Panel_AutoTrade.Dgv_AutoOrders.Rows
            If iRow.Cells("Col_AutoOrderIdAtom").Value = OrderIdAtom Then
                With iRow
                    .Cells("ColOrderAccountName").Value = AutoOrder.AccountName
                    .Cells("ColOrderSymbol").Value = AutoOrder.Symbol
                    .Cells("ColOrderAction").Value = AutoOrder.OrderAction
                    .Cells("ColOrderExChange").Value = AutoOrder.ExChange
                    .Cells("ColSubmitTime").Value = AutoOrder.OrderSubmitTime
                    .Cells("ColQtyOrder").Value = AutoOrder.QtyOrder
                    .Cells("ColOrderPrice").Value = AutoOrder.OrderPrice
                    .Cells("ColOrderType").Value = AutoOrder.OrderType
                    .Cells("ColOrderDuration").Value = AutoOrder.Duration
                    .Cells("ColOpenCondition").Value = AutoOrder.OrderOpenCondition
                    .Cells("ColScript_AutoOrder").Value = AutoOrder.ScriptType
                    .Cells("ColOrderReason").Value = AutoOrder.Reason
                    .Cells("ColSubmitted").Value = AutoOrder.Submitted
                End With
                ' Only the first matching row is updated. Any later row with the same id keeps its
                ' old values.
                Exit For
            End If
        Next
    End Sub
    Sub UI_AddAutoOrderToDgv(ByRef AutoOrder As Class_Order)


        With AutoOrder

            ' Values are positional and must follow the grid's column order: 25 in all. The list
            ' starts with the atom id and ends with the broker id. It has five empty cells after
            ' the exchange and the literals "M" and "C" just before the open condition.
            Panel_AutoTrade.Dgv_AutoOrders.Rows.Add({.OrderIdAtom, .AccountName, .Symbol, .ExChange, "", "", "", "", "",
                    .OrderAction, .OrderType, .Duration, .OrderPrice, .QtyOrder, .FilledInfo, .OrderExpireDate, .Submitted, .OrderSubmitTime, .OrderStatus,
                    "M", "C", .OrderOpenCondition, .ScriptType, .Reason, .OrderIdBroker})
        End With
    End Sub
    ''' <summary>
    ''' Refreshes L2 by order, trades, the L1 grid and the L1 detail forms on every tick. The
    ''' scroll-screen labels are updated only on even-numbered ticks, so on ticks 1 to 4 they change
    ''' on ticks 2 and 4.
    ''' </summary>
    Private Sub Timer_UpdateUI_Tick(sender As Object, e As EventArgs) Handles Timer_UpdateUI.Tick

        UI_UpdateTimes += 1
        Dim FirstTickCount As Long = Environment.TickCount

        L2_C.UI_UpdateCtrlL2ByOrder()
        TradeProcess.UI_UpdateCtrlTrades()
        L1_C.UI_UpdateGridMKTData()
        L1_C.UI_UpdateL1InDetailFroms()
        If UI_UpdateTimes Mod 2 = 0 Then ScrollScreen.UpdateScrollScreenLabels()
        ' These three symbols serve as a sign that L1 data is flowing: a change in any one volume
        ' since the last tick flips the L1 indicator label.
        Dim SecQQQ As SecurityClass = GetSecurityFromSymbol("US.QQQ", False)
        Dim SecSPY As SecurityClass = GetSecurityFromSymbol("US.SPY", False)
        Dim SecTD As SecurityClass = GetSecurityFromSymbol("CA.TD", False)
        ' All three stored volumes are replaced together, so the next tick compares against this
        ' tick's values.
        If SecQQQ.Volume <> L1MsgIndicator.OldVolume_QQQ Or SecSPY.Volume <> L1MsgIndicator.OldVolume_SPY Or SecTD.Volume <> L1MsgIndicator.OldVolume_TD Then
            L1MsgIndicator.OldVolume_QQQ = SecQQQ.Volume
            L1MsgIndicator.OldVolume_SPY = SecSPY.Volume
            L1MsgIndicator.OldVolume_TD = SecTD.Volume
            UpdateLblL1IndicatorColor()
        End If
        ' The socket label flips colour once for each tick on which new messages arrived. It stays
        ' unchanged while none arrive.
        If RcvMsgNum <> RcvMsgNum_Last Then
            RcvMsgNum_Last = RcvMsgNum
            UpdateLblSocketRcv()
        End If
        UpdateMsg_Num_Rcv()
        Dim UI_costTime As Long = Environment.TickCount - FirstTickCount
    End Sub

    ''' <summary>
    ''' Rebuilds the counter label text from scratch on each call, one "Name: value" pair per
    ''' CRLF-separated line.
    ''' </summary>
    Private Sub UpdateMsg_Num_Rcv()
        Dim Msg As New StringBuilder
        Msg.Clear()
        Msg.Append("MsgL1_Num: " & MsgL1_Num)
        Msg.Append(vbCrLf & "MsgL2_O_Num: " & MsgL2_O_Num)
        Msg.Append(vbCrLf & "MsgL2_P_Num: " & MsgL2_P_Num)
        Msg.Append(vbCrLf & "MsgT_Num: " & MsgT_Num)
        Msg.Append(vbCrLf & "MsgTL_Num: " & MsgTL_Num)
        Msg.Append(vbCrLf & "MsgQ_Num: " & MsgQ_Num)
        Msg.Append(vbCrLf & "MsgP_Num: " & MsgP_Num)
        Msg.Append(vbCrLf & "MsgF_Num: " & MsgF_Num)
        Msg.Append(vbCrLf & "MsgTH_Num: " & MsgTH_Num)
        Msg.Append(vbCrLf & "MsgHST_Num: " & MsgHST_Num)
        Msg.Append(vbCrLf & "MsgTopList_Num: " & MsgTopList_Num)
        Msg.Append(vbCrLf & "MsgAlertVol_Num: " & MsgAlertVol_Num)
        Msg.Append(vbCrLf & "MsgAlertPattern_Num: " & MsgAlertPattern_Num)
        Msg.Append(vbCrLf & "MsgNews_Num: " & MsgNews_Num)
        Msg.Append(vbCrLf & "MsgTL_Max: " & MsgTL_Max)

        Lbl_MsgRcv_Num.Text = Msg.ToString()
        Msg.Clear()
        Msg = Nothing
    End Sub
    ''' <summary>
    ''' A two-state toggle: each call swaps the label between Gold and LightGray and inverts
    ''' RcvNumIncrease.
    ''' </summary>
    Private Sub UpdateLblSocketRcv()
        If RcvNumIncrease Then
            RcvNumIncrease = False
            Lbl_CheckCommRcv.BackColor = Color.Gold
        Else
            RcvNumIncrease = True
            Lbl_CheckCommRcv.BackColor = Color.LightGray
        End If
    End Sub
    ''' <summary>
    ''' Alternates the label between Tomato and LightGray. The R and B fields are set to 0 or 255 in
    ''' step with the colour.
    ''' </summary>
    Private Sub UpdateLblL1IndicatorColor()
        If Color_Increase Then
            Color_LblL1Indicator_R = 0
            Color_lblL1Indicator_B = 0
            Color_Increase = False

            Lbl_L1MsgIndicator.BackColor = Color.Tomato
        Else
            Color_LblL1Indicator_R = 255
            Color_lblL1Indicator_B = 255
            Color_Increase = True
            Lbl_L1MsgIndicator.BackColor = Color.LightGray
        End If
    End Sub

    ''' <summary>
    ''' Shown fires after the form is first displayed, when the split container's panel widths are
    ''' settled, so the combo box can take Panel1's width.
    ''' </summary>
    Private Sub FrmMain_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        With Panel_WatchList.Cmb_WatchListSector
            .Width = Panel_WatchList.SplitContainer_SectorUser.Panel1.Width
            .Top = 0
            .Left = 0
        End With

        ' HideSelection = False keeps the selected node highlighted when the tree loses focus.
        ' OwnerDrawText makes the tree raise DrawNode to paint each node's label.
        With Panel_WatchList.TreeView_SectorUser
            .BringToFront()
            .HideSelection = False
            .DrawMode = TreeViewDrawMode.OwnerDrawText
        End With

        LoadWebLinksFromFile()
        FrmResize()
        ' The loaded flag is set last, so code that checks it sees web links loaded and the form
        ' already resized.
        FrmMainLoaded = True
    End Sub


    ''' <summary>
    ''' The grid is cleared first so repeated clicks do not stack rows. Each requested security is
    ''' listed with a 1-based row number and its L1 and L2 request fields.
    ''' </summary>
    Private Sub Btn_ShowL1L2ReqList_Click(sender As Object, e As EventArgs) Handles Btn_ShowL1L2ReqList.Click

        Dgv_L1Test.Rows.Clear()
        Dim mSec As SecurityClass
        Dim i As Integer = 0
        For Each mSec In L1ReqSymbolList
            i += 1
            With mSec
                Dgv_L1Test.Rows.Add({i, .Symbol, .DP_L1, .ReqUsers_L1, .L2_O.DP, .L2_O.ReqUsers})
            End With
        Next
    End Sub

    Private Sub Timer_HeartBeat_Tick(sender As Object, e As EventArgs) Handles Timer_HeartBeat.Tick
        ReConnection_DC.CheckHeartBeat_DC()
    End Sub

    ''' <summary>
    ''' Fills the tooltip background, draws a border and writes the title followed directly by the
    ''' tip text, with no separator between them.
    ''' </summary>
    Private Sub ToolTip_Dgv_Draw(sender As Object, e As DrawToolTipEventArgs) Handles ToolTip_Dgv.Draw
        e.Graphics.FillRectangle(Brushes.AliceBlue, e.Bounds)
        ' DrawRectangle covers width+1 by height+1 pixels. For 200x40 bounds, a 199x39 rectangle
        ' places the right and bottom edges on pixels 199 and 39, inside the area.
        e.Graphics.DrawRectangle(Pens.Chocolate, New Rectangle(0, 0, e.Bounds.Width - 1, e.Bounds.Height - 1))
        e.Graphics.DrawString(ToolTip_Dgv.ToolTipTitle & e.ToolTipText, e.Font, Brushes.Purple, e.Bounds)
    End Sub

    ''' <summary>
    ''' The shutdown time is accepted in only two shapes. "2:00:10" has 7 characters with colons at
    ''' indexes 1 and 4. "22:00:10" has 8 characters with colons at indexes 2 and 5. Only the colon
    ''' positions are checked, not the digits. Any other text keeps the previous ShutDownTime.
    ''' </summary>
    Private Sub Btn_SaveUserSettings_Click(sender As Object, e As EventArgs) Handles Btn_SaveUserSettings.Click


        Dim strShutDownTime As String = Txt_ShutDownTime.Text.Trim
        If strShutDownTime.Length = 7 Then
            '2:00:10
            If strShutDownTime.Substring(1, 1) = ":" And strShutDownTime.Substring(4, 1) = ":" Then
                PublicVar_C.User.ShutDownTime = strShutDownTime
            End If
        ElseIf strShutDownTime.Length = 8 Then
            Dim iiii As String
            iiii = strShutDownTime.Substring(2, 1)
            iiii = strShutDownTime.Substring(5, 1)
            '22:00:10
            If strShutDownTime.Substring(2, 1) = ":" And strShutDownTime.Substring(5, 1) = ":" Then
                PublicVar_C.User.ShutDownTime = strShutDownTime
            End If
        End If

        ' Unchecking auto shutdown also clears the computer-shutdown box before that box is read
        ' below, so ShutDownComputer is saved as False as well.
        If Chk_AutoShutDown.Checked = True Then
            PublicVar_C.User.AutoShutDown = True
            Txt_ShutDownTime.Enabled = True
        Else
            PublicVar_C.User.AutoShutDown = False
            Txt_ShutDownTime.Enabled = False
            Chk_ShutDownComputer.Checked = False
        End If
        If Chk_ShutDownComputer.Checked = True Then
            PublicVar_C.User.ShutDownComputer = True
        Else
            PublicVar_C.User.ShutDownComputer = False
        End If
        If Chk_ShutDownOnWeekend.Checked Then
            PublicVar_C.User.ShutDownOnWeekend = True
        Else
            PublicVar_C.User.ShutDownOnWeekend = False
        End If

        ' The alert-sound flag is stored as the string "T" or "F", not as a Boolean.
        If Chk_AlertSound.Checked Then
            PublicVar_C.User.AlertSound_Enable = "T"
        Else
            PublicVar_C.User.AlertSound_Enable = "F"
        End If

        ' The text is seconds and Interval is milliseconds: "5" gives 5000. "0", negatives and
        ' values under a millisecond, which Interval refuses, leave the setting as it was.
        If IsNumeric(Txt_AlertSoundInterval.Text.Trim) AndAlso CDbl(Txt_AlertSoundInterval.Text.Trim) * 1000 >= 1 Then
            PublicVar_C.User.AlertSoundInterval = Txt_AlertSoundInterval.Text.Trim
            TimerAlarmChk.Interval = PublicVar_C.User.AlertSoundInterval * 1000
        End If

        ' The user file is written once, after all fields above have been updated.
        UserInfo.SaveUserInfoToFile()
    End Sub

    Private Sub Btn_ShowHideEmailPswd_Click(sender As Object, e As EventArgs) Handles Btn_ShowHideEmailPswd.Click
        With Txt_EmailPswd

            ' If the trimmed text equals "elleto" in any case, the box is masked again and the
            ' toggle is skipped.
            If .Text.Trim.ToLower = "elleto" Then
                .PasswordChar = "*"
                Exit Sub
            End If

            ' vbNullChar turns masking off, so each click switches between masked and plain text.
            If .PasswordChar = vbNullChar Then
                .PasswordChar = "*"
            Else
                .PasswordChar = vbNullChar
            End If
        End With
    End Sub

    Private Sub Btn_SaveEmailSetting_Click(sender As Object, e As EventArgs) Handles Btn_SaveEmailSetting.Click
        Call SaveEmailSetting()

    End Sub


    Private Sub Txt_EmailPswd_TextChanged(sender As Object, e As EventArgs) Handles Txt_EmailPswd.TextChanged

    End Sub

    ''' <summary>
    ''' Opens the external help page by passing the URL to explorer.exe. If the process cannot
    ''' start, the exception is caught and no message is shown.
    ''' </summary>
    Private Sub LinkLbl_EmailHelp_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles LinkLbl_EmailHelp.LinkClicked
        Try
            LinkLbl_EmailHelp.LinkVisited = True
            Dim strWebLink As String = "https" & "://" & "hotter.io/docs/email-accounts/app-password-gmail/"
            System.Diagnostics.Process.Start("explorer.exe", strWebLink)
        Catch ex As Exception
            iiii = 1
        End Try
    End Sub

    ''' <summary>
    ''' Show comes first. Each click then moves the chart window 100 pixels right and down from the
    ''' main form's corner.
    ''' </summary>
    Private Sub Btn_ShowChart_Abr_Click(sender As Object, e As EventArgs) Handles Btn_ShowChart_Abr.Click
        With Frm_Chart_Abr
            .Show()
            .Left = Me.Left + 100
            .Top = Me.Top + 100
            .BringToFront()
        End With

    End Sub

    ''' <summary>
    ''' The index chart is parented to the main panel when it is embedded, and the separate form is
    ''' hidden. Otherwise the chart moves into that form, which is then shown. Dock Fill after the
    ''' move makes it fill whichever parent it now has.
    ''' </summary>
    Private Sub LinkLbl_IndexCharts_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles LinkLbl_IndexCharts.LinkClicked
        If Panel_ChartIndex.SeparateWindow = False Then
            Panel_ChartIndex.Parent = MainForm_ATM.Panel_Main
            Panel_ChartIndex.Visible = True
            Panel_ChartIndex.BringToFront()
            FrmChartIndex.Visible = False
        Else
            Panel_ChartIndex.Parent = FrmChartIndex
            Panel_ChartIndex.Visible = True
            Panel_ChartIndex.Parent.Visible = True
            FrmChartIndex.Visible = True
            FrmChartIndex.BringToFront()
        End If
        Panel_ChartIndex.Dock = DockStyle.Fill
    End Sub

    ''' <summary>
    ''' Raises the embedded study control when the separate study form is hidden, and the form
    ''' itself when it is visible.
    ''' </summary>
    Private Sub LinkLbl_AdvancedChart_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles LinkLbl_AdvancedChart.LinkClicked
        If FrmChartStudy.Visible = False Then
            CtrlChartStudy.BringToFront()
        Else
            FrmChartStudy.BringToFront()
        End If

    End Sub

    ''' <summary>
    ''' Puts the multi-chart panel in the main panel or in its own form, according to
    ''' SeparateWindows, then fills the new parent.
    ''' </summary>
    Private Sub LinkLbl_ListChart_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles LinkLbl_MultiChart.LinkClicked
        If Panel_ChartMulti.SeparateWindows = False Then
            Panel_ChartMulti.Parent = MainForm_ATM.Panel_Main
            Panel_ChartMulti.Visible = True
            Panel_ChartMulti.BringToFront()
        Else
            Panel_ChartMulti.Parent = FrmChartList
            Panel_ChartMulti.Parent.Visible = True
            FrmChartList.Visible = True
            FrmChartList.BringToFront()
        End If

        Panel_ChartMulti.Dock = DockStyle.Fill

    End Sub


    ''' <summary>
    ''' One handler serves all ten detail links. The window index comes from the last "_" part of
    ''' the control name minus one: "LinkLbl_Detail_10" splits into three parts, "10" converts to
    ''' 10, and the index is 9.
    ''' </summary>
    Private Sub LinkLbl_Detail_1_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles LinkLbl_Detail_9.LinkClicked, LinkLbl_Detail_8.LinkClicked, LinkLbl_Detail_7.LinkClicked,
        LinkLbl_Detail_6.LinkClicked, LinkLbl_Detail_5.LinkClicked, LinkLbl_Detail_4.LinkClicked, LinkLbl_Detail_3.LinkClicked, LinkLbl_Detail_2.LinkClicked, LinkLbl_Detail_10.LinkClicked, LinkLbl_Detail_1.LinkClicked
        Dim i As Integer
        Dim str As String
        Dim iButton As LinkLabel = sender
        str = iButton.Name

        Dim iStr() As String = Split(str, "_")
        If iStr.Length >= 3 Then
            i = iStr(iStr.Length - 1)
        End If
        i -= 1
        With PublicVar_C.CtrlDetailWindow(i)
            If .SeparateWindows Then
                ' In separate-window mode with no form created for this index, the parent is left
                ' unchanged, but the control is still docked and brought to front below.
                If FormDetailGroup(i) IsNot Nothing Then
                    If FormDetailGroup(i).Visible = False Then
                        FormDetailGroup(i).Visible = True
                    End If

                    FormDetailGroup(i).BringToFront()
                    .Parent = FormDetailGroup(i)
                End If
            Else
                .Parent = MainForm_ATM.Panel_Main
            End If
            .Dock = DockStyle.Fill
            .BringToFront()
        End With
    End Sub

    ''' <summary>
    ''' Loads the same default file and scope as Load Default but does not reload the grid settings.
    ''' </summary>
    Private Sub Btn_RestoreUI_Click(sender As Object, e As EventArgs) Handles Btn_RestoreUI.Click
        LoadFormAndControlSettings(DataDir_C & "\Setting" & "\WindowSettingsDefault.txt", "OnlyForms")
    End Sub

    ''' <summary>
    ''' Only records the chosen path in the text box. No image is loaded here.
    ''' </summary>
    Private Sub Btn_BackGroundImg_Click(sender As Object, e As EventArgs) Handles Btn_BackGroundImg.Click
        OpenFileDialog1.Filter = "All Image Files (*.jpg,*.gif,*.bmp,*.png)|*.jpg;*.gif;*.bmp;*.png"
        If OpenFileDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then
            Txt_ChartBackGroundImg.Text = OpenFileDialog1.FileName
        End If
    End Sub

    Private Sub Btn_RemoveImg_Click(sender As Object, e As EventArgs) Handles Btn_RemoveImg.Click
        Txt_ChartBackGroundImg.Text = ""
    End Sub

    ''' <summary>
    ''' One handler serves every chart colour label. The chosen colour is kept in the label's
    ''' BackColor. Cancelling the dialog keeps the old colour.
    ''' </summary>
    Private Sub Lbl_BackColor_Click(sender As Object, e As EventArgs) Handles Lbl_ChartBackColor_Abr.Click, Lbl_Color_BarInfoText.Click, Lbl_Color_BarInfoBack.Click, Lbl_Color_HeaderBack.Click, Lbl_ColorVolume.Click, Lbl_Color_Avg3.Click, Lbl_Color_Avg4.Click, Lbl_Color_Avg2.Click,
        Lbl_Color_Avg5.Click, Lbl_Color_Avg1.Click, Lbl_ChartTextColor.Click, Lbl_BBDColor.Click, Lbl_DnBarColor.Click, Lbl_BBDMColor.Click, Lbl_UpBarColor.Click, Lbl_DaySplitColor.Click, Lbl_ExMKTColor.Click, Lbl_ChartBackColor.Click, Lbl_BarBoarderColor.Click, Lbl_RSIColor.Click
        Dim iLbl As Label = sender
        If ColorDialog_Chart.ShowDialog() <> Windows.Forms.DialogResult.Cancel Then
            iLbl.BackColor = ColorDialog_Chart.Color
        End If
    End Sub

    Private Sub Btn_Apply_ChartSetting_Click(sender As Object, e As EventArgs) Handles Btn_Apply_ChartSetting.Click
        Settings_Chart.ApplyChartSetting()
    End Sub

    Private Sub Btn_SaveChartSetting_Click(sender As Object, e As EventArgs) Handles Btn_SaveChartSetting.Click
        Settings_Chart.SaveChartSetting()
    End Sub

    ''' <summary>
    ''' The address is built from ServerIP_ASM. If the browser cannot be started, the exception is
    ''' caught silently.
    ''' </summary>
    Private Sub LnkLbl_HowToInstallElleTo_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles LnkLbl_HowToInstallElleTo.LinkClicked
        Try
            LnkLbl_HowToInstallElleTo.LinkVisited = True
            Dim strWebLink As String = "http://" & ServerIP_ASM & ":188/ShareFiles/Help/ElleToInstallation.pdf"
            System.Diagnostics.Process.Start("explorer.exe", strWebLink)
        Catch ex As Exception
            iiii = 1
        End Try
    End Sub

    ''' <summary>
    ''' Built the same way as the installation link, pointing to the help video folder on the same
    ''' server.
    ''' </summary>
    Private Sub LnkLbl_HowToUseElleTo_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles LnkLbl_HowToUseElleTo.LinkClicked
        Try
            LnkLbl_HowToUseElleTo.LinkVisited = True
            Dim strWebLink As String = "http://" & ServerIP_ASM & ":188/ShareFiles/Help/Video/"
            System.Diagnostics.Process.Start("explorer.exe", strWebLink)
        Catch ex As Exception
            iiii = 1
        End Try
    End Sub


    Private Sub Btn_AddScrollScreenSymbol_Click(sender As Object, e As EventArgs) Handles Btn_AddScrollScreenSymbol.Click
        Call AddSymbolToScrollScreenSymbolList(txt_SymbolScrollScreen.Text.Trim)
    End Sub

    ''' <summary>
    ''' Removes the symbol from both the list and the box, and only when the list contains it. It
    ''' then saves and reloads so the display matches the saved file.
    ''' </summary>
    Private Sub Btn_RemoveScrollScreenSymbol_Click(sender As Object, e As EventArgs) Handles Btn_RemoveScrollScreenSymbol.Click
        If ListBox_SymbolScrollScreen.SelectedItem IsNot Nothing Then
            Dim strSymbol As String = ListBox_SymbolScrollScreen.SelectedItem.ToString
            If ScrollScreenSymbolList.Contains(strSymbol) Then
                ScrollScreenSymbolList.Remove(strSymbol)
                ListBox_SymbolScrollScreen.Items.Remove(strSymbol)
                SaveScrollScreenSymbols()
                LoadScrollScreenSymbols()
            End If
        End If

    End Sub

    Private Sub Timer_ScroolScreenInfo_Tick(sender As Object, e As EventArgs) Handles Timer_ScroolScreenInfo.Tick
        ScrollScreenInfo_Tick()
    End Sub

    Private Sub txt_SymbolScrollScreen_TextChanged(sender As Object, e As EventArgs) Handles txt_SymbolScrollScreen.TextChanged
    End Sub

    ''' <summary>
    ''' Assigning KeyChar upper-cases each typed character before it reaches the box. Enter, which
    ''' ToUpper leaves unchanged, adds the trimmed text as a symbol.
    ''' </summary>
    Private Sub txt_SymbolScrollScreen_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txt_SymbolScrollScreen.KeyPress
        e.KeyChar = Char.ToUpper(e.KeyChar)
        If e.KeyChar = ControlChars.Cr Then
            AddSymbolToScrollScreenSymbolList(txt_SymbolScrollScreen.Text.Trim())
        Else
            Exit Sub
        End If
    End Sub

    ''' <summary>
    ''' Non-numeric text keeps the old width or gap. CLng rounds half to even, so "12.5" becomes 12
    ''' and "13.5" becomes 14. The settings are then saved, the symbols reloaded and the panel
    ''' hidden.
    ''' </summary>
    Private Sub Btn_ApplyScrollLabelLength_Click(sender As Object, e As EventArgs) Handles Btn_ApplyScrollLabelLength.Click
        If IsNumeric(Txt_ScrollScreenLabelLength.Text.Trim()) Then ScrollScreenLblWidth = CLng(Txt_ScrollScreenLabelLength.Text.Trim())
        If IsNumeric(Txt_ScrollScreenLabelGap.Text.Trim()) Then ScrollScreenLblGap = CLng(Txt_ScrollScreenLabelGap.Text.Trim())

        Call SaveScrollScreenSetting()
        LoadScrollScreenSymbols()
        Panel_ScrollScreenSetting.Visible = False
    End Sub
    ''' <summary>
    ''' Acts as a one-shot timer: it disables itself on every path, so each enable gives at most one
    ''' L1 request pass for the visible rows. Grids whose Tag contains "_Alert_" get no request.
    ''' </summary>
    Private Sub Timer_GridScroll_ReqL1_Tick(sender As Object, e As EventArgs) Handles Timer_GridScroll_ReqL1.Tick
        If Dgv_Current.Tag IsNot Nothing Then
            If InStr(Dgv_Current.Tag.ToString, "_Alert_") > 0 Then
                Timer_GridScroll_ReqL1.Enabled = False
                Exit Sub
            End If
            ReqL1ForRowDisplayed(Dgv_Current)
        End If
        Timer_GridScroll_ReqL1.Enabled = False
    End Sub
End Class
