''' <summary>
''' Prepares the windows after login by fitting the interface to the logged-in user's record in
''' PublicVar_C.User, which holds string flags compared against "T", a user level, and numeric
''' settings. IniUI_ByUserInfo runs as one long sequence: it loads shared images, applies a saved or
''' reset layout, and moves the top-list and news panels between their own forms and the main form's
''' Panel_Main. It then shows, hides or disables features by permission and level, and copies
''' shutdown and alert-sound settings into the main form. Scanner, chart and UI settings load last,
''' and only then is User.FrmsReady set to True.
''' </summary>
Module ini_5_FormsAfterLogin
    Public Sub IniUI_ByUserInfo()
        With Frm_StartUp
            .lblLoadProgress.Text = "Prepare windows..."
        End With
        ' Lets the startup form repaint the new progress text before the long loading steps below
        ' hold the UI thread.
        Application.DoEvents()

        ' Each image is loaded only if its file exists; otherwise the PublicVar_C field keeps
        ' whatever it held, and that value is later used as a pin-button background.
        ' Image.FromFile keeps the file locked while the image is alive.
        If System.IO.File.Exists(PublicVar_C.DataDir_C & "\PIC\Flag_CA.png") Then PublicVar_C.Flag_CA = Image.FromFile(PublicVar_C.DataDir_C & "\PIC\Flag_CA.png")
        If System.IO.File.Exists(PublicVar_C.DataDir_C & "\PIC\Flag_US.png") Then PublicVar_C.Flag_US = Image.FromFile(PublicVar_C.DataDir_C & "\PIC\Flag_US.png")
        If System.IO.File.Exists(PublicVar_C.DataDir_C & "\PIC\Pin.bmp") Then PublicVar_C.Img_Pin = Image.FromFile(PublicVar_C.DataDir_C & "\PIC\Pin.bmp")
        If System.IO.File.Exists(PublicVar_C.DataDir_C & "\PIC\UnPin.bmp") Then PublicVar_C.Img_UnPin = Image.FromFile(PublicVar_C.DataDir_C & "\PIC\UnPin.bmp")
        If System.IO.File.Exists(PublicVar_C.DataDir_C & "\PIC\Blanc.png") Then PublicVar_C.Img_Blanc = Image.FromFile(PublicVar_C.DataDir_C & "\PIC\Blanc.png")

        Call InitializeCtrlDetailWindow()

        ' The startup form's reset checkbox picks the reset layout file over the saved one; both
        ' are applied with the "ALL" scope.
        If Frm_StartUp.Chk_ResetLayOut.Checked = True Then
            Call LoadFormAndControlSettings(PublicVar_C.DataDir_C & "\Setting\WindowSettings_Reset.txt", "ALL")  'INI UI
        Else
            Call LoadFormAndControlSettings(PublicVar_C.DataDir_C & "\Setting\WindowSettings.txt", "ALL")  'INI UI
        End If

        Call Ini_DBSearch()

        ' Only the exact string "T" grants pre-market volume; any other value, empty included,
        ' removes the pre-market tab in the Else branch.
        If PublicVar_C.User.CanPreMktVol = "T" Then
            With PublicVar_C.Panel_TopList
                ' PreMKTInActive records which layout is current, so the controls are moved only
                ' when the state changes. For example, a second call below 93000 with the flag
                ' already True moves nothing.
                If PublicVar_C.ClockTimeLong < 93000 Then
                    If PublicVar_C.PreMKTInActive = False Then
                        PublicVar_C.PreMKTInActive = True
                        Ctrl_PMktTopGain_CA.Parent = PublicVar_C.Panel_TopList.SplitContainer2.Panel1
                        ' The gain control is placed under the label panel and anchored on all
                        ' four sides instead of docked, so it grows with Panel1 without covering
                        ' the label.
                        Ctrl_PMktTopGain_CA.Top = .Panel_Lbl_HotCA.Height
                        Ctrl_PMktTopGain_CA.Left = 0
                        Ctrl_PMktTopGain_CA.Width = .SplitContainer2.Panel1.Width
                        Ctrl_PMktTopGain_CA.Height = .SplitContainer2.Panel1.Height - Ctrl_PMktTopGain_CA.Top
                        Ctrl_PMktTopGain_CA.Anchor = AnchorStyles.Left Or AnchorStyles.Bottom Or AnchorStyles.Right Or AnchorStyles.Top
                        Ctrl_PMktTopGain_CA.BringToFront()
                        Ctrl_PMktTopActive_CA.Parent = PublicVar_C.Panel_TopList.SplitContainer4.Panel1
                        Ctrl_PMktTopActive_CA.Dock = DockStyle.Fill
                        Ctrl_PMktTopActive_CA.BringToFront()
                        Ctrl_PMktTopLoss_CA.Parent = PublicVar_C.Panel_TopList.SplitContainer4.Panel2
                        Ctrl_PMktTopLoss_CA.Dock = DockStyle.Fill
                        Ctrl_PMktTopLoss_CA.BringToFront()
                        ' Setting a tab page's Parent to Nothing takes it off the tab control; the
                        ' Else branch below restores it by parenting it back to
                        ' TabControl_TopList.
                        .TabPage_TopPreMktActive.Parent = Nothing
                    End If
                Else
                    ' At or after 93000 the three controls go back to docked slots in
                    ' SplitContainer7 and SplitContainer6. This happens only if the pre-market
                    ' layout was active.
                    If PublicVar_C.PreMKTInActive = True Then
                        PublicVar_C.PreMKTInActive = False
                        Ctrl_PMktTopGain_CA.Parent = PublicVar_C.Panel_TopList.SplitContainer7.Panel1
                        Ctrl_PMktTopGain_CA.Dock = DockStyle.Fill
                        Ctrl_PMktTopActive_CA.Parent = PublicVar_C.Panel_TopList.SplitContainer7.Panel2
                        Ctrl_PMktTopActive_CA.Dock = DockStyle.Fill
                        Ctrl_PMktTopLoss_CA.Parent = PublicVar_C.Panel_TopList.SplitContainer6.Panel2
                        Ctrl_PMktTopLoss_CA.Dock = DockStyle.Fill
                        .TabPage_TopPreMktActive.Parent = PublicVar_C.Panel_TopList.TabControl_TopList
                    End If
                End If
            End With
        Else
            PublicVar_C.Panel_TopList.TabPage_TopPreMktActive.Parent = Nothing
        End If

        ' Only "Master" and "VIP" are matched; any other level, empty included, gets the
        ' restricted "Free" setup.
        If PublicVar_C.User.UserLevel = "Master" Then
            'Do Nothing
        ElseIf PublicVar_C.User.UserLevel = "VIP" Then
            With PublicVar_C.Panel_Alert
                .Show()
            End With
            With PublicVar_C.MainForm_ATM
                ' The auto-trade button disabled here for VIP users is enabled again further down
                ' when CanAutoTrade is "T", so that later check must stay after this block.
                .Btn_AutoTrade.Enabled = False
                .Panel_AutoTrade.Visible = False
                .Btn_Reminder.Enabled = False
                .Panel_Reminder.Visible = False
                .Btn_Search.Enabled = False
                .Panel_Search.Visible = False
            End With
            With PublicVar_C.Panel_News
                .GridNewsSymbolChg.Visible = False
                .SplitContainer_ImPortant_ChangeNewSymbol.Panel2Collapsed = True
            End With
        Else '"Free"
            With PublicVar_C.Panel_Alert
                .Show()
                ' The alert panel ends hidden for this level, even though Show is called first.
                .Visible = False
            End With
            With PublicVar_C.Panel_News
                .GridNewsSymbolChg.Visible = False
                .SplitContainer_ImPortant_ChangeNewSymbol.Panel2Collapsed = True
            End With
            FrmChartList.Visible = False
        End If

        With PublicVar_C.Panel_ChartMulti
            If PublicVar_C.User.CanPreMktVol = "T" Then .CmbChartMulti.Items.Add("PreVolAlert")
        End With


        With PublicVar_C.Panel_News
            ' Whether FrmNews is already visible decides where the news panel lives. The Tag "M"
            ' or "S" and the pin or unpin image record that choice on the toggle button.
            If FrmNews.Visible = True Then
                .Parent = FrmNews
                .Dock = DockStyle.Fill
                .SeparateWindow = True
                .Btn_SeparateMergeNews.Tag = "M"
                .Btn_SeparateMergeNews.BackgroundImage = PublicVar_C.Img_Pin
            Else
                .Parent = PublicVar_C.MainForm_ATM.Panel_Main
                .Dock = DockStyle.Fill
                .SeparateWindow = False
                .Btn_SeparateMergeNews.Tag = "S"
                .Btn_SeparateMergeNews.BackgroundImage = PublicVar_C.Img_UnPin
                .BringToFront()
            End If
            ' Runs after the panel has its final parent and SeparateWindow value.
            .ShowHideGetNewsTimes()
        End With
        With PublicVar_C.Panel_TopList
            ' Follows the same pattern as the news panel, but sets SeparateWindow before changing
            ' Parent.
            If FrmTopList.Visible = True Then
                .SeparateWindow = True
                .Parent = FrmTopList
                .Dock = DockStyle.Fill
                .Btn_ChangeParentWindow_TopList.Tag = "M"
                .Btn_ChangeParentWindow_TopList.BackgroundImage = PublicVar_C.Img_Pin
            Else
                .SeparateWindow = False
                .Parent = PublicVar_C.MainForm_ATM.Panel_Main
                .Dock = DockStyle.Fill
                .Btn_ChangeParentWindow_TopList.Tag = "S"
                .Btn_ChangeParentWindow_TopList.BackgroundImage = PublicVar_C.Img_UnPin
                .BringToFront()
            End If
        End With

        ' The sector grid's completed column is shown only when CanModifySInfo is exactly "T".
        If PublicVar_C.User.CanModifySInfo = "T" Then
            PublicVar_C.Panel_WatchList.CtrlSector.Col_DDCompleted.Visible = True
        Else
            PublicVar_C.Panel_WatchList.CtrlSector.Col_DDCompleted.Visible = False
        End If


        With PublicVar_C.MainForm_ATM
            .Chk_AutoShutDown.Checked = PublicVar_C.User.AutoShutDown
            .Chk_ShutDownComputer.Checked = PublicVar_C.User.ShutDownComputer
            .Txt_ShutDownTime.Text = PublicVar_C.User.ShutDownTime
            .Chk_ShutDownOnWeekend.Checked = PublicVar_C.User.ShutDownOnWeekend
            .Timer_UpdateUI.Enabled = True
            ' The interval is stored in seconds and the timer takes milliseconds, so 5 becomes
            ' 5000. A Windows Forms timer rejects intervals below 1, so a stored 0 fails here.
            .TimerAlarmChk.Interval = PublicVar_C.User.AlertSoundInterval * 1000
            .Txt_AlertSoundInterval.Text = PublicVar_C.User.AlertSoundInterval.ToString
        End With

        ' Marked as loaded before the scanner objects and top-scan settings are set up.
        FrmChartListLoaded = True

        ' Load Top List Symbol Set & cfg
        Call InitializeSWScannerObjects_User()
        Call LoadTopScanSetting()

        Dim DOW As Integer = Weekday(Now, FirstDayOfWeek.Monday)

        ' With two or fewer detail windows allowed, the third-window menu item is hidden on each
        ' listed control. A value of 3 leaves them all visible.
        If PublicVar_C.User.FormDetailNum <= 2 Then
            PublicVar_C.Panel_WatchList.CtrlSector.Menu_ShowInWindows_3.Visible = False
            PublicVar_C.Ctrl_InsiderBuy_CA.Menu_ShowInWindows_3.Visible = False
            PublicVar_C.Ctrl_InsiderBuy_US.Menu_ShowInWindows_3.Visible = False
            PublicVar_C.Ctrl_InsiderSell_CA.Menu_ShowInWindows_3.Visible = False
            PublicVar_C.Ctrl_InsiderSell_US.Menu_ShowInWindows_3.Visible = False
            PublicVar_C.Panel_Alert.Menu_ShowInWindows_3.Visible = False
            PublicVar_C.Panel_TopList.Ctrl_CAGainer.Menu_ShowInWindows_3.Visible = False
            PublicVar_C.Panel_TopList.Ctrl_CAActive.Menu_ShowInWindows_3.Visible = False
            PublicVar_C.Panel_TopList.Ctrl_CALooser.Menu_ShowInWindows_3.Visible = False
            PublicVar_C.Panel_TopList.Ctrl_USGainer.Menu_ShowInWindows_3.Visible = False
            PublicVar_C.Panel_TopList.Ctrl_USActive.Menu_ShowInWindows_3.Visible = False
            PublicVar_C.Panel_TopList.Ctrl_USLooser.Menu_ShowInWindows_3.Visible = False
            PublicVar_C.Panel_TopList.Ctrl_USGainerAH.Menu_ShowInWindows_3.Visible = False
            PublicVar_C.Panel_TopList.Ctrl_USActiveAH.Menu_ShowInWindows_3.Visible = False
            PublicVar_C.Panel_TopList.Ctrl_USLooserAH.Menu_ShowInWindows_3.Visible = False
        End If

        ' ToLower makes this user-name match ignore case; the same check is repeated further down
        ' for the strategy panel.
        If PublicVar_C.User.UserName.ToLower = "masteruser01" Then
            With PublicVar_C.MainForm_ATM
                .Btn_Advanced.Visible = True
                .Btn_Chat.Visible = True
                .Btn_Reminder.Visible = True
                .LinkLbl_AdvancedChart.Visible = True
            End With
            PublicVar_C.Panel_ChartMulti.Btn_Test.Visible = True
        End If


        ' Placed after the level block so this permission overrides the VIP disable.
        If PublicVar_C.User.CanAutoTrade = "T" Then PublicVar_C.MainForm_ATM.Btn_AutoTrade.Enabled = True

        With PublicVar_C.Panel_News
            ' Every news sub-panel gets the same processed-column visibility, driven by the same
            ' flag as the sector column.
            If PublicVar_C.User.CanModifySInfo = "T" Then
                .PanelNewsCA.Col_NewsProcessed.Visible = True
                .PanelNewsUS.Col_NewsProcessed.Visible = True
                .PanelNewsImportant.Col_NewsProcessed.Visible = True
                .PanelNewsSedarCA.Col_NewsProcessed.Visible = True
                .PanelNewsSedarUS.Col_NewsProcessed.Visible = True
            Else
                .PanelNewsCA.Col_NewsProcessed.Visible = False
                .PanelNewsUS.Col_NewsProcessed.Visible = False
                .PanelNewsImportant.Col_NewsProcessed.Visible = False
                .PanelNewsSedarCA.Col_NewsProcessed.Visible = False
                .PanelNewsSedarUS.Col_NewsProcessed.Visible = False
            End If
        End With

        ' Only "T" checks the alert-sound box; any other value clears it.
        If PublicVar_C.User.AlertSound_Enable = "T" Then
            PublicVar_C.MainForm_ATM.Chk_AlertSound.Checked = True
        Else
            PublicVar_C.MainForm_ATM.Chk_AlertSound.Checked = False
        End If

        If PublicVar_C.User.UserName.ToLower = "masteruser01" Then
            Panel_STG.Grp_Master.Visible = True
            ' The matched user gets a check range of 90 to 120, and everyone else gets 150 to 180,
            ' in whatever unit C_NB uses.
            PublicVar_C.C_NB.HoldingOrderCheckIntervalMin = 90
            PublicVar_C.C_NB.HoldingOrderCheckIntervalMax = 120
        Else
            PublicVar_C.C_NB.HoldingOrderCheckIntervalMin = 150
            PublicVar_C.C_NB.HoldingOrderCheckIntervalMax = 180
        End If

        ' Both windows start hidden once setup is done.
        Frm_NewsContent.Visible = False
        Frm_NewOrder.Hide()

        Call LoadChartsSTG()
        Call Settings_Chart.LoadChartSetting()
        Call Settings_UI.LoadUISettings()
        ' Set only after every step above returns; an exception in any earlier call leaves
        ' FrmsReady unchanged.
        PublicVar_C.User.FrmsReady = True
    End Sub

End Module
