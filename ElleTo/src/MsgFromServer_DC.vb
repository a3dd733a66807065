' Handles messages from the data server during login and startup, updating the main form and
' panels and answering each stage with the next request. A connect message marks the user logged
' in and requests user info. The user-info reply loads the watch list, UI and scroll screen, then
' requests the volume alert list. Security lists and news arrive per exchange, CA before US.
' Finishing CA requests the US data, and finishing US news fills every news grid, starts the
' timers and shows the ready application.
Imports System.IO
Imports System.Security.Cryptography
Imports System.Threading
Imports System.Web
Imports CSharpAPI_Lib
Imports Newtonsoft.Json

Public Module MsgFromServer_DC

    ''' <summary>
    ''' The reconnecting flag is cleared before the Try block, so it is reset even if the UI updates
    ''' below throw; sender carries the server message as text.
    ''' </summary>
    Public Sub Process_ServerConnectMsg_RT(sender As Object, e As EventArgs)
        DataSocket_RT.InReconnetting = False
        Dim Msg As String = sender.ToString
        Try
            MainForm_ATM.ListBox_RT_Send.Items.Add(Now.ToString("HH:mm:ss") & " Server connect sucessfully!")

            MainForm_ATM.LblRTStatus.ForeColor = Color.Green
            MainForm_ATM.Lbl_SocketStatus.BackColor = Color.Lime
            MainForm_ATM.btn_RTConnect.Enabled = False

            User.LoggedIn_DC = True
            User.InLogging_DC = False
            ' The logged-in and in-logging flags flip together, then the user-info request
            ' continues the startup sequence.
            SendUserInfoReqToServer_DC()

        Catch ex As Exception
            ' The raw message text is included in the error box so the input that failed can be
            ' seen.
            MessageBox.Show("Sub Process_ServerConnectMsg_RT" &
                            vbCrLf & "Msg= " & Msg &
                            vbCrLf & ex.ToString, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button1, MessageBoxOptions.ServiceNotification)
        End Try
    End Sub

    Public Sub ProcessUserInfoMsg_DC(sender As Object, e As EventArgs)
        ' DoEvents lets the startup label repaint before the slower watch-list load.
        Frm_StartUp.lblLoadProgress.Text = "Loading SectorUser..." : Application.DoEvents()
        LoadSectorUserNames("WatchList", Panel_WatchList.TreeView_SectorUser)

        ' The thread culture is switched before sorting, so the tree's name order follows that
        ' culture's string comparison.
        Thread.CurrentThread.CurrentCulture = New System.Globalization.CultureInfo("zh-cn")
        Panel_WatchList.TreeView_SectorUser.Sort()

        ' The UI is built from user info only once, guarded by FrmsReady.
        If Not User.FrmsReady Then IniUI_ByUserInfo()

        ' BeginInvoke queues loadLocalInfo on the main form's thread instead of running it here;
        ' when this handler is already on that thread, the call runs after the handler returns.
        MainForm_ATM.BeginInvoke(New EventHandler(Sub() loadLocalInfo()))

        ScrollScreen.LoadScrollScreenSetting()
        ScrollScreen.LoadScrollScreenSymbols()

        SendVolAlertsListReqToServer_DC()
    End Sub

    Public Sub ProcessAlertSettingsMsg(sender As Object, e As EventArgs)
        Dim Msg As String = sender.ToString
        ' Only the alert part of AtomSettings is replaced from the JSON before the alert settings
        ' are applied.
        AtomSettings.ALertSettings = JsonConvert.DeserializeObject(Of Class_AlertSetting)(Msg)
        LoadAlertSettings()
    End Sub
    Public Sub ProcessUserSettingsMsg(sender As Object, e As EventArgs)
        Dim Msg As String = sender.ToString
        ' The whole AtomSettings object is replaced, including its ALertSettings, so an
        ' alert-settings message handled earlier is overwritten by whatever this JSON holds.
        AtomSettings = JsonConvert.DeserializeObject(Of Class_AtomSetting)(Msg)
        LoadUserSettings()

    End Sub

    ''' <summary>
    ''' Parses the list text into the security lists, then turns that exchange's list into a
    ''' DataTable. CA is handled first and itself requests the US count, so the US branch ends the
    ''' chain. Any exchange code other than CA is treated as US.
    ''' </summary>
    Public Sub ProcessSecListMsg(ByRef msgStr As String, ExChange As String)
        Call ProcessFundamentalMsg_MultSymbol(msgStr, True)
        If ExChange = "CA" Then
            CA_SecTable = ListToDataTable(SecurityList_CA)
            SendSecListCountReqToServer_DC("US")
        Else
            US_SecTable = ListToDataTable(SecurityList_US)
        End If

    End Sub
    Public Sub ProcessAllNewsMsg(sender As String, e As EventArgs)

        Dim Msg As String = sender.ToString
        ' Mid is 1-based: characters 9 and 10 give the exchange code and the news text starts at
        ' character 12, skipping character 11. A 10-character message therefore leaves Msg empty.
        Dim ExChange As String = Mid(Msg, 9, 2)
        Msg = Mid(Msg, 12)

        ShowMsgUI("Frm_Startup", "lblLoadProgress", "DownLoading " & ExChange & " News...")

        ' Empty news text skips parsing and saving but still advances the exchange step below.
        If Msg.Length > 0 Then

            ProcessNewsMsg(Msg, False)
            SaveNews(ExChange)

        Else

        End If

        ' CA completes first and asks for US news after the last known US id; the US reply then
        ' finishes startup. Any other exchange code does nothing here.
        If ExChange = "CA" Then
            User.GotAllNews_CA = True
            SendRTMsgToServer_DC("LastNewsID_US|" & User.LastNewsId_US)
        ElseIf ExChange = "US" Then
            ' The grids are filled again from the lists, their unread items counted again from 0.
            UnReadNewsNum_CA = 0
            UnReadNewsNum_US = 0
            ' Each grid is cleared before it is refilled so rows are not duplicated, then scrolled
            ' once it is full.
            Panel_News.PanelNewsCA.DgvNews.Rows.Clear()
            For Each News As Object In AllNewsList_CA
                PutNewsInGrid(News, "CA", False)
            Next
            SetFirstDisplayedScrollingRow(Panel_News.PanelNewsCA.DgvNews)

            Panel_News.PanelNewsUS.DgvNews.Rows.Clear()
            For Each News As Object In AllNewsList_US
                PutNewsInGrid(News, "US", False)
            Next
            SetFirstDisplayedScrollingRow(Panel_News.PanelNewsUS.DgvNews)

            Panel_News.PanelNewsImportant.DgvNews.Rows.Clear()
            For Each News As Object In AllNewsList_Important
                PutNewsInGrid(News, "Important", False)
            Next
            SetFirstDisplayedScrollingRow(Panel_News.PanelNewsImportant.DgvNews)


            'Load SEDAR news to grid
            Panel_News.PanelNewsSedarCA.DgvNews.Rows.Clear()
            For Each News As Object In AllSedarList_CA
                PutSedarInSedarGrid(News, "CA")
            Next
            SetFirstDisplayedScrollingRow(Panel_News.PanelNewsSedarCA.DgvNews)

            Panel_News.PanelNewsSedarUS.DgvNews.Rows.Clear()
            For Each News As Object In AllSedarList_US
                PutSedarInSedarGrid(News, "US")
            Next
            SetFirstDisplayedScrollingRow(Panel_News.PanelNewsSedarUS.DgvNews)

            AllNewsLoaded = True
            User.GotAllNews_US = True
            ' The alert-mix chart is redrawn only when its last symbol differs from the alert
            ' chart's symbol.
            If AlertAndScan.LastAlertMixSymbol <> Panel_Alert.Chart_Alert.Symbol Then
                Panel_AlertMix.ShowAlertMixChart()
            End If

            SendRTMsgToServer_DC("AllNewsCompleted")

            InitializeFinished = True
            ShowMsgUI("Frm_Startup", "lblLoadProgress", "加载列表和图形...")

            MsgSendToServer_DC.SendDPScanListReqToServer_DC()

            MainForm_ATM.TimerAlarmChk.Enabled = True
            ' TickCount counts milliseconds since system start, so this stores seconds; for
            ' example, 90500 ms becomes 90.5 before assignment.
            User.HeartBeatTick = Environment.TickCount / 1000
            MainForm_ATM.Timer_HeartBeat.Enabled = True
            CurrentSectorFile = WatchListFile
            ' The watch list is reloaded only if its file exists.
            If File.Exists(CurrentSectorFile) Then
                LoadSectorUserNames("WatchList", Panel_WatchList.TreeView_SectorUser)
                Panel_WatchList.TreeView_SectorUser.Sort()
            End If

            ShowMsgUI("Frm_Startup", "lblLoadProgress", "加载个股页面信息...")

            ' Later connects are no longer treated as the first. AppIsReady marks startup as done
            ' before the detail forms and chart are shown and the startup form is hidden.
            DataSocket_RT.IsFirstTimeConnect = False
            AppIsReady = True

            ShowDetailGroupForms()

            ShowChartIndex("")

            Frm_StartUp.Visible = False

        Else

        End If


    End Sub

End Module
