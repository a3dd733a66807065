' Handles the main window's navigation buttons and settings controls. Most buttons move a feature
' panel into Panel_Main, dock it to fill and bring it to the front, so the panel clicked last
' covers the others until it is hidden or another one is raised. Panels whose SeparateWindow flag
' is set are shown in their own forms instead. Settings handlers copy control values into shared
' globals, AtomSettings or User, and then persist them with SaveUserSettings or
' SaveUserInfoToFile. Grid handlers apply fonts, row heights and colours to every grid in
' AllAlertList, and the colour preview labels double as the stored colour values.
Imports System.ComponentModel
Imports System.Drawing.Design
Imports System.IO
Imports System.Text.Json

Partial Public Class FrmMain
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Shows the scroll-screen settings as a floating overlay at a fixed offset rather than docking
    ''' it. It stays above the current feature panel until its close button hides it.
    ''' </summary>
    Private Sub Btn_ScrollScreenSetting_Click(sender As Object, e As EventArgs) Handles Btn_ScrollScreenSetting.Click
        Panel_ScrollScreenSetting.Left = 30
        Panel_ScrollScreenSetting.Top = 30
        Panel_ScrollScreenSetting.Visible = True
        Panel_ScrollScreenSetting.BringToFront()
    End Sub

    ''' <summary>
    ''' Only hides the overlay, so its position and field contents are kept for the next time it
    ''' opens.
    ''' </summary>
    Private Sub Btn_CloseScrollScreenSetting_Click(sender As Object, e As EventArgs) Handles Btn_CloseScrollScreenSetting.Click
        Panel_ScrollScreenSetting.Visible = False
    End Sub

    Private Sub Panel_Accounts_Paint(sender As Object, e As PaintEventArgs) Handles Panel_Accounts.Paint

    End Sub
    ''' <summary>
    ''' TabAccountAll is docked too, so the tab control fills the panel rather than keeping its
    ''' designer size.
    ''' </summary>
    Private Sub Btn_Accounts_Click(sender As Object, e As EventArgs) Handles Btn_Accounts.Click
        With Panel_Accounts
            .Parent = Panel_Main
            .Dock = DockStyle.Fill
            TabAccountAll.Dock = DockStyle.Fill
            .Visible = True
            .BringToFront()
        End With
    End Sub

    Private Sub Btn_ClockAlarm_Click(sender As Object, e As EventArgs) Handles Btn_ClockAlarm.Click
        With Panel_Alarm
            .Parent = Panel_Main
            .Dock = DockStyle.Fill
            .Visible = True
            .BringToFront()
        End With
    End Sub

    Private Sub Btn_Chat_Click(sender As Object, e As EventArgs) Handles Btn_Chat.Click
        ' The chat panel belongs to the ChatRoom object and is re-parented here. It leaves its
        ' previous container and is hosted in Panel_Main from then on.
        With ChatRoom.Panel_Chat
            .Parent = Panel_Main
            .Dock = DockStyle.Fill
            .Visible = True
            .BringToFront()
        End With

    End Sub

    ''' <summary>
    ''' In separate-window mode the panel is not moved; FrmTopList is just shown. In both modes the
    ''' TabPage_TopList tab is selected, so each click resets the tab to that page.
    ''' </summary>
    Private Sub Btn_TopList_Click(sender As Object, e As EventArgs) Handles Btn_TopList.Click
        With Panel_TopList
            If .SeparateWindow = True Then
                FrmTopList.Visible = True
                FrmTopList.BringToFront()
            Else
                .Parent = Panel_Main
                .Dock = DockStyle.Fill
                .Visible = True
                .BringToFront()
            End If
            .TabControl_TopList.SelectedTab = .TabPage_TopList
        End With

    End Sub

    ''' <summary>
    ''' In separate-window mode the panel is moved into FrmNews before that form is shown, so it
    ''' leaves Panel_Main. Otherwise it is docked back into Panel_Main.
    ''' </summary>
    Private Sub Btn_News_Click(sender As Object, e As EventArgs) Handles Btn_News.Click
        With Panel_News
            If .SeparateWindow = True Then
                .Parent = FrmNews
                FrmNews.Visible = True
                FrmNews.BringToFront()

            Else
                .Parent = Panel_Main
                .Dock = DockStyle.Fill
                .Visible = True
                .BringToFront()
                ' Raising the panel only orders it among Panel_Main's children, so the form that
                ' hosts it is also brought forward.
                .ParentForm.BringToFront()
            End If
        End With

    End Sub

    Private Sub Btn_Search_Click(sender As Object, e As EventArgs) Handles Btn_Search.Click
        With Panel_Search
            .Parent = Panel_Main
            .Dock = DockStyle.Fill
            .Visible = True
            .BringToFront()
        End With
    End Sub

    ''' <summary>
    ''' The separate-window branch reparents the panel into FrmAllAlert. The other branch docks it
    ''' into MainForm_ATM's Panel_Main and raises that form, not this one.
    ''' </summary>
    Private Sub Btn_Alerts_Click(sender As Object, e As EventArgs) Handles Btn_Alerts.Click
        With Panel_Alert
            If .SeparateWindow = True Then
                .Parent = FrmAllAlert
                FrmAllAlert.BringToFront()
                .Dock = DockStyle.Fill
                .BringToFront()
            Else
                .Parent = MainForm_ATM.Panel_Main
                .Dock = DockStyle.Fill
                .BringToFront()
                MainForm_ATM.BringToFront()
            End If

        End With

    End Sub

    Private Sub Btn_Advanced_Click(sender As Object, e As EventArgs) Handles Btn_Advanced.Click

        With Panel_Advanced
            .Parent = Panel_Main
            .Dock = DockStyle.Fill
            TabControl_Advanced.Dock = DockStyle.Fill

            .Visible = True
            .BringToFront()
        End With
    End Sub

    Private Sub Btn_Help_Click(sender As Object, e As EventArgs) Handles Btn_Help.Click
        With Panel_Help
            .Parent = Panel_Main
            .Dock = DockStyle.Fill
            .Visible = True
            .BringToFront()
        End With
    End Sub

    Private Sub Btn_CloseHelp_Click(sender As Object, e As EventArgs) Handles Btn_CloseHelp.Click
        Panel_Help.Visible = False
    End Sub

    ''' <summary>
    ''' Placed at a fixed 10,10 offset without docking, so the reminder floats over whichever panel
    ''' currently fills Panel_Main.
    ''' </summary>
    Private Sub Btn_Reminder_Click(sender As Object, e As EventArgs) Handles Btn_Reminder.Click
        With Panel_Reminder
            .Parent = Panel_Main
            .Left = 10
            .Top = 10
            .Visible = True
            .BringToFront()
        End With
    End Sub

    Private Sub Btn_PropertyMap_Click(sender As Object, e As EventArgs) Handles Btn_PropertyMap.Click
        ' Clearing first means repeated clicks rebuild the tree instead of appending duplicate
        ' branches.
        TreeViewSectorMap.Nodes.Clear()
        ' Every node is added with the same key "Head", so a key lookup finds only the first
        ' match. The two root nodes are kept in Tnode_MapLocal and Tnode_MapServer for later use.
        Tnode_MapLocal = TreeViewSectorMap.Nodes.Add("Head", "Local")
        Tnode_MapServer = TreeViewSectorMap.Nodes.Add("Head", "Server")

        ' Each subfolder of PropertyMap becomes one child under Local. Directory.GetDirectories
        ' raises an exception if PropertyMap is missing under DataDir_C, so the folder must exist.
        Dim subdirEntries As String() = Directory.GetDirectories(DataDir_C & "\PropertyMap")
        Dim fileSizeInMB As Single
        If subdirEntries.Count > 0 Then
            For Each subdir As String In subdirEntries
                Dim dirName As String = System.IO.Path.
                GetFileName(subdir)
                Dim ProvinceNode As TreeNode = Tnode_MapLocal.Nodes.Add("Head", dirName)
                Dim folder As New DirectoryInfo(subdir)
                Dim files As IO.FileInfo() = folder.GetFiles("*.html")
                Dim files_Jpg As IO.FileInfo() = folder.GetFiles("*.jpg")
                Dim files_Png As IO.FileInfo() = folder.GetFiles("*.png")
                For Each file As IO.FileInfo In files
                    ' Dividing the byte length by 1023 and rounding sets the size cut-off. For
                    ' example, 511 bytes gives 0.4995, which rounds to 0 and is skipped. 512 bytes
                    ' gives 0.5005, which rounds to 1 and is listed. Only files of 512 bytes or
                    ' more appear.
                    fileSizeInMB = Math.
                    Round(file.Length / 1023)
                    If fileSizeInMB >= 1 Then
                        ProvinceNode.Nodes.Add(file.Name)
                    End If
                Next
                ' The same size rule is applied to the jpg and png lists. Within each folder, html
                ' files are listed first, then jpg, then png.
                For Each file As IO.FileInfo In files_Jpg
                    fileSizeInMB = Math.
                    Round(file.Length / 1023)
                    If fileSizeInMB >= 1 Then
                        ProvinceNode.Nodes.Add(file.Name)
                    End If
                Next
                For Each file As IO.FileInfo In files_Png
                    fileSizeInMB = Math.
                    Round(file.Length / 1023)
                    If fileSizeInMB >= 1 Then
                        ProvinceNode.Nodes.Add(file.Name)
                    End If
                Next
            Next
        End If

        ' The server branch is fixed rather than read from disk. It has two category nodes, each
        ' holding one URL built from ServerIP_ASM on port 188.
        Dim N_Gold As TreeNode
        Dim N_Uranium As TreeNode
        N_Gold = Tnode_MapServer.Nodes.Add("Head", "黄金")
        N_Uranium = Tnode_MapServer.Nodes.Add("Head", "铀")
        N_Gold.Nodes.Add("http://" & ServerIP_ASM & ":188/ShareFiles/PropertyMaps/黄金/Toodoggone.html")
        N_Uranium.Nodes.Add("http://" & ServerIP_ASM & ":188/ShareFiles/PropertyMaps/铀/AthabascaBasin.html")

        ' Expanding after all nodes exist shows the whole local and server tree at once.
        TreeViewSectorMap.ExpandAll()

        With Panel_PropertyMap
            .Parent = Panel_Main
            .Dock = DockStyle.Fill
            .Visible = True
            .BringToFront()
        End With

    End Sub

    Private Sub Btn_AutoTrade_Click(sender As Object, e As EventArgs) Handles Btn_AutoTrade.Click
        With Panel_AutoTrade
            .Parent = Panel_Main
            .Dock = DockStyle.Fill
            .Visible = True
            .BringToFront()

        End With
    End Sub

    Private Sub Btn_Strategy_Click(sender As Object, e As EventArgs) Handles Btn_Strategy.Click
        With Panel_STG
            .Parent = Panel_Main
            .Dock = DockStyle.Fill
            .Visible = True
            .BringToFront()

        End With
    End Sub

    Private Sub Btn_Webs_Click(sender As Object, e As EventArgs) Handles Btn_Webs.Click
        With Panel_WebLinks
            .Parent = Panel_Main
            .Dock = DockStyle.Fill
            .Visible = True
            .BringToFront()

        End With
    End Sub

    Private Sub Btn_Settings_Click(sender As Object, e As EventArgs) Handles Btn_Settings.Click
        With Panel_Settings
            .Parent = Panel_Main
            .Dock = DockStyle.Fill
            .Visible = True
            .BringToFront()
        End With

    End Sub

    Private Sub Btn_WatchList_Click(sender As Object, e As EventArgs) Handles Btn_WatchList.Click
        With Panel_WatchList
            ' In separate-window mode the panel is moved into Frm_WatchList, made visible and
            ' docked. The form is shown only if it is hidden and is then raised.
            If .SeparateWindow = True Then
                .Parent = Frm_WatchList
                If .Visible = False Then
                    .Visible = True
                End If

                .Dock = DockStyle.Fill
                If Frm_WatchList.Visible = False Then
                    Frm_WatchList.Visible = True
                End If

                Frm_WatchList.BringToFront()

            Else

                ' Hiding Frm_WatchList first means the empty form does not stay on screen once the
                ' panel is moved back into Panel_Main.
                If Frm_WatchList.Visible = True Then
                    Frm_WatchList.Visible = False
                End If
                .Parent = Panel_Main
                If .Visible = False Then
                    .Visible = True
                End If

                .Dock = DockStyle.Fill

                .BringToFront()
            End If
        End With


    End Sub

    Private Sub Btn_ClosePanelSetttings_Click(sender As Object, e As EventArgs) Handles Btn_ClosePanelSetttings.Click
        Panel_Settings.Visible = False
    End Sub

    Private Sub Btn_ClosePropertyMap_Click(sender As Object, e As EventArgs) Handles Btn_ClosePropertyMap.Click
        Panel_PropertyMap.Visible = False
    End Sub

    Private Sub Btn_ClosePanelAlarm_Click(sender As Object, e As EventArgs) Handles Btn_ClosePanelAlarm.Click
        Panel_Alarm.Visible = False
    End Sub

    ''' <summary>
    ''' Mirrors the checkbox into the shared ExtHrsForIntradayChart flag on every change. Code that
    ''' reads the flag later sees the new value; nothing is saved here.
    ''' </summary>
    Private Sub Chk_ExtHrsForIntradayChart_CheckedChanged(sender As Object, e As EventArgs) Handles Chk_ExtHrsForIntradayChart.CheckedChanged
        If Chk_ExtHrsForIntradayChart.Checked = True Then
            ExtHrsForIntradayChart = True
        Else
            ExtHrsForIntradayChart = False
        End If
    End Sub

    ''' <summary>
    ''' Tooltips are held back until AppIsReady is set. Ticks before that do nothing.
    ''' </summary>
    Private Sub Timer_DelayToShowToolTip_Tick(sender As Object, e As EventArgs) Handles Timer_DelayToShowToolTip.Tick
        If AppIsReady = True Then
            ShowToolTip()
        End If

    End Sub

    Private Sub Btn_SortUSList_Click(sender As Object, e As EventArgs) Handles Btn_SortUSList.Click
        SortUSListByChgPct()
    End Sub

    Private Sub LinkLbl_FearGreedCNN_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles LinkLbl_FearGreedCNN.LinkClicked
        LinkLbl_FearGreedCNN.LinkVisited = True
        Dim targetLink As String = "https://www.cnn.com/markets/fear-and-greed"
        ' The address is passed to explorer.exe, which opens it with the system's default handler
        ' for web links. LinkVisited is set first so the label shows the visited colour.
        System.Diagnostics.Process.Start("explorer.exe", targetLink)


    End Sub

    ''' <summary>
    ''' Blank or whitespace-only text sends nothing. The trimmed text is sent, and the box is
    ''' cleared only after the send call and the thank-you message return.
    ''' </summary>
    Private Sub Btn_SendInfoFeedBack_Click(sender As Object, e As EventArgs) Handles Btn_SendInfoFeedBack.Click
        Dim InfoTmp As Object
        Dim ShowContent As String
        If Txt_InfoFeedBack.Text.Trim.Length > 0 Then
            InfoTmp = Txt_InfoFeedBack.Text.Trim
            SendInfoFeedBackToServer_DC(InfoTmp)
            ShowContent = "Thanks for your feedback!"
            MessageBox.Show(ShowContent, "", MessageBoxButtons.OK, MessageBoxIcon.Information, MessageBoxDefaultButton.Button1, MessageBoxOptions.ServiceNotification)
            Txt_InfoFeedBack.Text = ""
        End If
    End Sub

    Private Sub Btn_GetCurrentDayClose_Click(sender As Object, e As EventArgs) Handles Btn_GetCurrentDayClose.Click
        Dim Caller As String
        ' The fixed caller tag "Test" lets GetAllSecCurrentDayClose_US tell this manual trigger
        ' apart from other callers.
        Caller = "Test"
        GetAllSecCurrentDayClose_US(Caller)
    End Sub

    ''' <summary>
    ''' Repeats ShowDetailGroupForms and ShowChartIndex with a pause after each until TestComm
    ''' becomes False. Only Btn_StopCommTest_Click clears it, and that handler can run during this
    ''' loop only if Delay lets pending UI events be processed.
    ''' </summary>
    Private Sub Btn_CommTest_Click(sender As Object, e As EventArgs) Handles Btn_CommTest.Click
        Dim span As Integer
        span = 3000
        TestComm = True
        Do While TestComm = True
            ' The span box is re-read on every pass, so edits take effect on the next cycle. For
            ' example, "5" gives 5000 ms. Text that is not numeric keeps the previous span, which
            ' starts at 3000. "2.5" passes IsNumeric, and CInt rounds it to 2, giving 2000.
            If IsNumeric(Txt_TestCommSpan.Text.Trim) Then
                span = CInt(Txt_TestCommSpan.Text.Trim) * 1000
            End If

            ShowDetailGroupForms()
            Delay(span)

            ShowChartIndex("")
            Delay(span)

        Loop

    End Sub

    Private Sub Btn_StopCommTest_Click(sender As Object, e As EventArgs) Handles Btn_StopCommTest.Click
        TestComm = False
    End Sub

    Private Sub Btn_ChangeGridFontSymbol_Click(sender As Object, e As EventArgs) Handles Btn_ChangeGridFontSymbol.Click
        Dim dr As DialogResult
        dr = FontDialog_Atom.ShowDialog()
        If dr = DialogResult.OK Then
            ' The symbol font is stored and previewed on its label only. No grid is updated here.
            Font_Symbol = FontDialog_Atom.Font
            Lbl_GridFontSymbol.Font = Font_Symbol
        End If
    End Sub

    Private Sub Btn_ChangeGridFontOther_Click(sender As Object, e As EventArgs) Handles Btn_ChangeGridFontOther.Click
        Dim dr As DialogResult
        dr = FontDialog_Atom.ShowDialog()
        If dr = DialogResult.OK Then
            Font_GridGeneral = FontDialog_Atom.Font
            Lbl_GridFontGeneral.Font = Font_GridGeneral
            ' Only the row template's style changes, so the new font reaches rows added after
            ' this. Existing rows keep their current font.
            For Each DgvTmp As DataGridView In AllAlertList
                DgvTmp.RowTemplate.DefaultCellStyle.Font = Font_GridGeneral
            Next
        End If
    End Sub

    Private Sub Btn_RowHeightApply_Click(sender As Object, e As EventArgs) Handles Btn_RowHeightApply.Click
        ' The point value is kept separately and the pixel height is derived from it. For example,
        ' 20 points with a ScreenRatio of 1.25 gives a height of 25.
        If IsNumeric(Txt_GridRowHeight.Text.Trim) Then
            RowHeightInPoint_GridGeneral = Txt_GridRowHeight.Text.Trim
            RowHeight_GridGeneral = RowHeightInPoint_GridGeneral * MySetting.ScreenRatio
            For Each DgvTmp As DataGridView In AllAlertList
                ' Grids that auto-size their rows are skipped, because their row heights are
                ' computed by the grid. A template height only affects rows created later.
                If DgvTmp.AutoSizeRowsMode = DataGridViewAutoSizeRowsMode.None Then
                    DgvTmp.RowTemplate.Height = RowHeight_GridGeneral
                End If

                ' DgvNews keeps its own colours. Every other grid takes the colours currently held
                ' in the three preview labels' BackColor, as chosen through
                ' Lbl_GridBackColor_Click.
                If DgvTmp.Name <> "DgvNews" Then
                    DgvTmp.RowsDefaultCellStyle.BackColor = Lbl_CellBackColor.BackColor
                    DgvTmp.RowsDefaultCellStyle.ForeColor = Lbl_CellForeColor.BackColor
                    DgvTmp.GridColor = Lbl_CellGridColor.BackColor
                End If

            Next
        End If
    End Sub

    ''' <summary>
    ''' Restores the default fonts and a row height of 26. RowsDefaultCellStyle is used, so existing
    ''' rows change too. Colours, the preview labels and RowHeightInPoint_GridGeneral are left as
    ''' they are.
    ''' </summary>
    Private Sub Btn_GridSettingReset_Click(sender As Object, e As EventArgs) Handles Btn_GridSettingReset.Click
        Font_Symbol = New Drawing.Font("Segoe UI", 9.75, FontStyle.Regular, GraphicsUnit.Point)
        Font_GridGeneral = New Drawing.Font("Segoe UI", 9, FontStyle.Regular, GraphicsUnit.Point)
        RowHeight_GridGeneral = 26
        For Each DgvTmp As DataGridView In AllAlertList
            DgvTmp.RowsDefaultCellStyle.Font = Font_GridGeneral
            If DgvTmp.AutoSizeRowsMode = DataGridViewAutoSizeRowsMode.None Then
                DgvTmp.RowTemplate.Height = RowHeight_GridGeneral
            End If
        Next
    End Sub

    ''' <summary>
    ''' An unknown symbol leaves every label showing the previous security's data, because nothing
    ''' is cleared when the lookup fails.
    ''' </summary>
    Private Sub Btn_GetL1RawData_Click(sender As Object, e As EventArgs) Handles Btn_GetL1RawData.Click
        Dim SecTmp As SecurityClass

        SecTmp = GetSecurityFromSymbol(Txt_Symbol_L1_Raw.Text.Trim, False)
        If Not (SecTmp Is Nothing) Then
            With SecTmp
                Lbl_L1ReqUser.Text = "L1ReqUser:" & SecTmp.ReqUsers_L1
                Lbl_L2ReqUser.Text = "L2ReqUser:" & SecTmp.L2_O.ReqUsers
                Lbl_L1_CurrentL1_Info.Text = .TickerLong & ": Last:" & .LastPrice & " Chg:" & .Change & " Vol:" & .Volume _
                    & " Bid:" & .BidPrice & " Ask:" & .AskPrice

                Lbl_L1_P_Info.Text = SecTmp.L1_P_Str
                Lbl_L1_T_Info.Text = SecTmp.L1_T_Str
                Lbl_L1_Q_Info.Text = SecTmp.L1_Q_Str
            End With
        End If

    End Sub

    ''' <summary>
    ''' One handler serves all three colour labels, and sender identifies the label that was
    ''' clicked. The chosen colour is stored as that label's BackColor, which
    ''' Btn_RowHeightApply_Click later reads. Cancelling keeps the old colour.
    ''' </summary>
    Private Sub Lbl_GridBackColor_Click(sender As Object, e As EventArgs) Handles Lbl_CellGridColor.Click, Lbl_CellForeColor.Click, Lbl_CellBackColor.Click
        Dim LblTmp As Label = sender
        Dim dr As DialogResult
        dr = ColorDialog_Chart.ShowDialog()
        If dr <> DialogResult.Cancel Then
            LblTmp.BackColor = ColorDialog_Chart.Color
        End If
    End Sub

    ''' <summary>
    ''' Handling DataError replaces the grid's default error dialog with ShowErrorMsg. The message
    ''' includes the grid's Tag and the failing cell's row and column.
    ''' </summary>
    Private Sub Dgv_L1Test_DataError(sender As Object, e As DataGridViewDataErrorEventArgs) Handles Dgv_L1Test.DataError
        ShowErrorMsg("The error is from dgv_L1Test tag=" & Dgv_L1Test.Tag.ToString & vbCrLf _
                     & "Row:" & e.RowIndex & " Col:" & e.ColumnIndex & " " & e.ToString)
    End Sub


    ''' <summary>
    ''' Lists only Canadian securities that have a non-empty L1 requester string. The row number
    ''' counts listed rows, not positions in the dictionary: with three securities of which two have
    ''' requesters, the rows are numbered 1 and 2.
    ''' </summary>
    Private Sub Btn_ShowL1Req_Click(sender As Object, e As EventArgs) Handles Btn_ShowL1Req_CA.Click
        Dim SecTmp As SecurityClass

        Dim ii As Integer
        ii = 0
        Dgv_L1ReqList.Rows.Clear()
        For Each SecTmp In SecurityList_CA.Values
            If SecTmp.ReqUsers_L1.Length > 0 Then
                ii = ii + 1
                Dgv_L1ReqList.Rows.Add(ii.ToString, SecTmp.Symbol, SecTmp.ReqUsers_L1)
            End If
        Next
    End Sub

    ''' <summary>
    ''' Same listing as Btn_ShowL1Req_Click but over SecurityList_US. Both write to the same grid,
    ''' so each click replaces the other's result.
    ''' </summary>
    Private Sub Btn_ShowL1Req_US_Click(sender As Object, e As EventArgs) Handles Btn_ShowL1Req_US.Click
        Dim SecTmp As SecurityClass

        Dim ii As Integer
        ii = 0
        Dgv_L1ReqList.Rows.Clear()
        For Each SecTmp In SecurityList_US.Values
            If SecTmp.ReqUsers_L1.Length > 0 Then
                ii = ii + 1
                Dgv_L1ReqList.Rows.Add(ii.ToString, SecTmp.Symbol, SecTmp.ReqUsers_L1)
            End If
        Next
    End Sub

    ''' <summary>
    ''' The four confirmation checkboxes change nothing until this button is pressed. Each is then
    ''' copied into AtomSettings.OrderSettings and the whole settings object is saved.
    ''' </summary>
    Private Sub Btn_ConfirmOrders_Click(sender As Object, e As EventArgs) Handles Btn_ConfirmOrders.Click
        If Chk_ConfirmMKTOrder.Checked = True Then
            AtomSettings.OrderSettings.OrderMKTNeedConfirmation = True
        Else
            AtomSettings.OrderSettings.OrderMKTNeedConfirmation = False
        End If

        If Chk_ConfirmLMTOrder.Checked = True Then
            AtomSettings.OrderSettings.OrderLMTNeedConfirmation = True
        Else
            AtomSettings.OrderSettings.OrderLMTNeedConfirmation = False
        End If
        If Chk_ConfirmCancelOrder.Checked = True Then
            AtomSettings.OrderSettings.OrderCancelNeedConfirmation = True
        Else
            AtomSettings.OrderSettings.OrderCancelNeedConfirmation = False
        End If

        If Chk_ConfirmAutoOrder.Checked = True Then
            AtomSettings.OrderSettings.AutoTradeNeedConfirmation = True
        Else
            AtomSettings.OrderSettings.AutoTradeNeedConfirmation = False
        End If
        SaveUserSettings()
    End Sub

    Private Sub Btn_SaveMapSettings_Click(sender As Object, e As EventArgs) Handles Btn_SaveMapSettings.Click
        ' Empty fields leave the stored map location or API key unchanged, so the settings cannot
        ' be cleared from here.
        If Txt_PropertyMapLocation.Text.Trim.Length > 0 Then
            AtomSettings.PropertyMapSettings.MapLocation = Txt_PropertyMapLocation.Text.Trim
        End If
        If Txt_MapApiKey.Text.Trim.Length > 0 Then
            AtomSettings.PropertyMapSettings.MapApiKey = Txt_MapApiKey.Text.Trim
        End If

        SaveUserSettings()

    End Sub

    ''' <summary>
    ''' Shows the start-up form again without TopMost and with its login button enabled.
    ''' ReLogInSystem marks this as a repeat login rather than the first start.
    ''' </summary>
    Private Sub Btn_LogIn_Click(sender As Object, e As EventArgs) Handles Btn_LogIn.Click
        With Frm_StartUp
            .TopMost = False
            .Show()
            .Btn_LogIn.Enabled = True
        End With

        User.ReLogInSystem = True

    End Sub

    ''' <summary>
    ''' Like the scroll-screen overlay, this panel floats at a fixed offset instead of filling
    ''' Panel_Main.
    ''' </summary>
    Private Sub Btn_Setting_FearGreedIndex_Click(sender As Object, e As EventArgs) Handles Btn_Setting_FearGreedIndex.Click
        With Panel_FearGreedSetting
            .Left = 50
            .Top = 50
            .Visible = True
            .BringToFront()
        End With

    End Sub

    Private Sub Btn_Close_PanelFearGreedSetting_Click(sender As Object, e As EventArgs) Handles Btn_Close_PanelFearGreedSetting.Click
        Panel_FearGreedSetting.Visible = False
    End Sub

    ''' <summary>
    ''' Saving is explicit; edits in the fear-and-greed panel are not persisted until this runs.
    ''' </summary>
    Private Sub Btn_FearGreed_Setting_Save_Click(sender As Object, e As EventArgs) Handles Btn_FearGreed_Setting_Save.Click
        SaveFGIAlertSettings()
    End Sub

    Private Sub Btn_ShowDlgSoundFile_Click(sender As Object, e As EventArgs) Handles Btn_ShowDlgSoundFile.Click
        Dim openFileDialog1 As New System.Windows.Forms.OpenFileDialog()

        ' The dialog opens in the Sound folder under DataDir_C. Only the chosen path is written to
        ' the textbox; nothing is saved here.
        openFileDialog1.Filter = "音频文件 (*.wav;*.mp3)|*.wav;*.mp3|所有文件 (*.*)|*.*"
        openFileDialog1.Title = "选择一个声音文件"
        openFileDialog1.InitialDirectory = DataDir_C & "\Sound"
        ' 显示文件对话框
        If openFileDialog1.ShowDialog() = DialogResult.OK Then
            ' 获取用户选择的文件名
            Txt_FGI_Alert_SoundFile.Text = openFileDialog1.FileName

        End If
    End Sub

    ''' <summary>
    ''' The alert-sound choice is stored as the strings "T" or "F" on User. It is persisted with
    ''' SaveUserInfoToFile rather than SaveUserSettings.
    ''' </summary>
    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        If Chk_AlertSound.Checked = True Then
            User.AlertSound_Enable = "T"
        Else
            User.AlertSound_Enable = "F"
        End If
        SaveUserInfoToFile()
    End Sub

    Private Sub Btn_FolderDialog_BrokerInfo_Click(sender As Object, e As EventArgs) Handles Btn_FolderDialog_BrokerInfo.Click
        Dim folderBrowserDialog1 As New FolderBrowserDialog()

        ' 设置对话框的描述文本
        folderBrowserDialog1.Description = "Select the folder to save broker info"

        ' 设置是否允许用户创建新文件夹
        folderBrowserDialog1.ShowNewFolderButton = True

        ' 显示文件夹选择对话框
        If folderBrowserDialog1.ShowDialog() = DialogResult.OK Then
            ' 用户选择了一个文件夹
            Dim selectedPath As String = folderBrowserDialog1.SelectedPath

            ' The textbox and the shared DataDir_Broker path are both updated together. Cancelling
            ' the dialog leaves both unchanged.
            Txt_BrokerInfoDir.Text = selectedPath

            DataDir_Broker = selectedPath

        End If
    End Sub
End Class
