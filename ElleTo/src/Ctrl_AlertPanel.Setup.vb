' Builds and runs an alert panel user control: the constructor docks three general grid controls
' into tab pages, exposes their inner grids as fields and registers them in shared grid lists,
' while Load fills the price-range boxes from saved alert settings and sets up a candle chart
' whose events go to shared chart, news, insider, watch list and order handlers. A pin button
' moves the shared Panel_Alert between a separate form and the main form's panel. Previous and
' next buttons step the selection through the visible rows of whatever grid CurrentDgv_LoopShow
' holds and show that row in a detail view. The add button checks a script condition for a symbol
' and, within the user's limit, stores, shows, subscribes and saves a new user alert.
Partial Public Class Ctrl_AlertPanel
    Inherits UserControl

    ''' <summary>
    ''' Tells the pin button which way to move the panel; it is flipped on each click.
    ''' </summary>
    Public Property SeparateWindow As Boolean
    Public WithEvents CtrlAlertVol As Ctrl_Grid_General = New Ctrl_Grid_General 'use ctrlgrid for TabPage_VolAlert
    Public WithEvents CtrlAlertPattern As Ctrl_Grid_General = New Ctrl_Grid_General  'use ctrlgrid for TabPage_PatternAlert
    Public WithEvents CtrlAlertPatternHistory As Ctrl_Grid_General = New Ctrl_Grid_General  'use ctrlgrid for  TabPage_PatternHSTAlert
    ''' <summary>
    ''' Set in the constructor to the inner MyDgv grids of the wrapper controls, so handlers can use
    ''' the grids directly.
    ''' </summary>
    Public WithEvents Dgv_Alert_Vol As DataGridView
    Public WithEvents Dgv_Alert_Pattern As DataGridView
    Public WithEvents Dgv_Alert_PatternHistory As DataGridView
    Public WithEvents Dgv_Alert_User As DataGridView
    ''' <summary>
    ''' Created with the field, but parented, sized and wired only in Load.
    ''' </summary>
    Public WithEvents Chart_Alert As CandleChart = New CandleChart
    Sub New()
        ' This call is required by the designer.
        InitializeComponent()
        ' Each wrapper gets its column menu setup, fills its tab page and is sent to the back of
        ' the page's z-order.
        With CtrlAlertVol
            .Ini_AlertGridColMenuVisibility()
            .Parent = TabPage_VolAlert
            .Dock = DockStyle.Fill
            .SendToBack()
        End With
        With CtrlAlertPattern
            .Ini_AlertGridColMenuVisibility()
            .Parent = TabPage_PatternAlert
            .Dock = DockStyle.Fill
            .SendToBack()
        End With
        With CtrlAlertPatternHistory
            .Ini_AlertGridColMenuVisibility()
            .Parent = TabPage_PatternHSTAlert
            .Dock = DockStyle.Fill
            .SendToBack()
        End With
        ' The grid fields are empty until here, and every registration below depends on them.
        Dgv_Alert_Vol = CtrlAlertVol.MyDgv
        Dgv_Alert_Pattern = CtrlAlertPattern.MyDgv
        Dgv_Alert_PatternHistory = CtrlAlertPatternHistory.MyDgv
        Dgv_Alert_User = Dgv_MyAlert
        ' All four alert grids, the user grid included, go into the shared alert list.
        GeneralList.AllAlertList.Add(Dgv_MyAlert)
        GeneralList.AllAlertList.Add(Dgv_Alert_Vol)
        GeneralList.AllAlertList.Add(Dgv_Alert_Pattern)
        GeneralList.AllAlertList.Add(Dgv_Alert_PatternHistory)
        ' Only the three wrapper grids join the non-realtime list, each keyed by its Tag.
        PublicVar_C.GridList_NoneUpdateRT.Add(Dgv_Alert_Vol, Dgv_Alert_Vol.Tag)
        PublicVar_C.GridList_NoneUpdateRT.Add(Dgv_Alert_Pattern, Dgv_Alert_Pattern.Tag)
        PublicVar_C.GridList_NoneUpdateRT.Add(Dgv_Alert_PatternHistory, Dgv_Alert_PatternHistory.Tag)
        With PublicVar_C.User

        End With
    End Sub
    Private Sub Panel_Alert_Load(sender As Object, e As EventArgs) Handles Me.Load
        Btn_Setting_MyAlert.BringToFront
        ' Saved min and max prices for volume and pattern alerts, for US and CA, are shown as
        ' text.
        With Settings_Atom.AtomSettings.ALertSettings
            Txt_VolAlertPriceMin_US.Text = .VolAlertPriceMin_US.ToString
            Txt_VolAlertPriceMax_US.Text = .VolAlertPriceMax_US.ToString
            Txt_PatternAlertPriceMin_US.Text = .PatternAlertPriceMin_US.ToString
            Txt_PatternAlertPriceMax_US.Text = .PatternAlertPriceMax_US.ToString
            Txt_VolAlertPriceMin_CA.Text = .VolAlertPriceMin_CA.ToString
            Txt_VolAlertPriceMax_CA.Text = .VolAlertPriceMax_CA.ToString
            Txt_PatternAlertPriceMin_CA.Text = .PatternAlertPriceMin_CA.ToString
            Txt_PatternAlertPriceMax_CA.Text = .PatternAlertPriceMax_CA.ToString
        End With
        With Dgv_MyAlert
            .Dock = DockStyle.Fill
        End With
        ' The Contains check on the Tag keeps a second Load from adding the user grid twice;
        ' unlike the wrapper grids, it goes into the realtime update list.
        If Not PublicVar_C.GridList_UpdateRT.Contains(Dgv_MyAlert.Tag) Then
            PublicVar_C.GridList_UpdateRT.Add(Dgv_MyAlert, Dgv_MyAlert.Tag)
        End If
        With Chart_Alert
            .Parent = SplitContainer_PanelAlertMain.Panel1
            .Dock = DockStyle.Fill
            ' The chart's Name becomes its Tag, which later keys it in allChartList.
            .Tag = .Name
            .CanShowTxtInfo = True
            .BarWidth = 3
            ' The gap is two fifths of the bar width: 3 * 2 / 5 gives 1.2.
            .BarGap = .BarWidth * 2 / 5
            .PicPrice.BackColor = Color.FromArgb(200, 25, 25, 15)
            .PicVolume.BackColor = Color.FromArgb(200, 25, 25, 15)
            ' Chart events go to module-level handlers, so reloads, news, insider trades,
            ' watch-list adds and orders are handled outside this control.
            AddHandler .ReqDataAndRedraw, AddressOf ChartDrawing.ReloadChartData
            AddHandler .GotNewsLink, AddressOf NewsProcess.GotChartNewsLink
            AddHandler .Lbl_Insider_Clicked, AddressOf InsiderTrading.ReqSecInsiderTrades
            AddHandler .AddChartSymbolToWatchListOrMySector, AddressOf WatchList.AddChartSymbolToWatchList
            AddHandler .NewOrderFromChart, AddressOf OrderProcess.NewOrderFromChartOrList
            AddHandler .GotMousePrice, AddressOf OrderProcess.GotChartMousePositionPrice_NewOrderWindow
        End With
        If Not PublicVar_C.allChartList.Contains(Chart_Alert.Tag.ToString) Then PublicVar_C.allChartList.Add(Chart_Alert, Chart_Alert.Tag.ToString)
    End Sub
    Private Sub BtnChangeParentWindow_MixAlert_Click(sender As Object, e As EventArgs) Handles BtnChangeParentWindow_AllAlert.Click
        ' Moving to the separate window reparents the shared Panel_Alert into FrmAllAlert and
        ' shows that form; the button Tag "M" or "S" records the state.
        If Me.SeparateWindow = False Then
            Me.SeparateWindow = True
            BtnChangeParentWindow_AllAlert.BackgroundImage = PublicVar_C.Img_Pin
            BtnChangeParentWindow_AllAlert.Tag = "M"
            PublicVar_C.Panel_Alert.Parent = FrmAllAlert
            FrmAllAlert.Show()
            FrmAllAlert.BringToFront()
        Else
            ' Pinning back only hides the separate form, then returns the panel to the main form's
            ' Panel_Main.
            BtnChangeParentWindow_AllAlert.Tag = "S"
            BtnChangeParentWindow_AllAlert.BackgroundImage = PublicVar_C.Img_UnPin
            Me.SeparateWindow = False
            FrmAllAlert.Visible = False
            With PublicVar_C.MainForm_ATM
                PublicVar_C.Panel_Alert.Parent = .Panel_Main
                PublicVar_C.Panel_Alert.Visible = True
                PublicVar_C.Panel_Alert.BringToFront()
                .BringToFront()
            End With
        End If
        ' In both directions the panel fills its new parent.
        PublicVar_C.Panel_Alert.Dock = DockStyle.Fill
        Me.BringToFront()
    End Sub
    Private Sub BtnSaveList_Trend_Click(sender As Object, e As EventArgs) Handles BtnSaveList_Trend.Click

    End Sub

    Private Sub Ctrl_AlertPanel_MouseMove(sender As Object, e As MouseEventArgs) Handles MyBase.MouseMove
    End Sub
    Dim MouseRow_Old As Integer = -1
    Dim MouseCol_Old As Integer = -1
    ''' <summary>
    ''' Copies the checkbox into the shared Alarm3minVolEnable flag.
    ''' </summary>
    Private Sub chkVolumeAlarm_CheckedChanged(sender As Object, e As EventArgs) Handles chkVolumeAlarm.CheckedChanged
        If chkVolumeAlarm.Checked Then
            PublicVar_C.Alarm3minVolEnable = True
        Else
            PublicVar_C.Alarm3minVolEnable = False
        End If
    End Sub
    Private Sub BtnPrePick_Click(sender As Object, e As EventArgs) Handles BtnPrePick.Click
        ' Acts on the grid held in CurrentDgv_LoopShow, not on this control's grids; it does
        ' nothing when there is no grid, no rows or no selection.
        If PublicVar_C.CurrentDgv_LoopShow Is Nothing Then Exit Sub
        With PublicVar_C.CurrentDgv_LoopShow
            If .Rows.Count <= 0 Then Exit Sub

            Dim Idx As Integer
            If .SelectedRows.Count <= 0 Then Exit Sub
            Idx = .SelectedRows(0).Index
        Start:
            ' At row 0 there is no earlier row to move to.
            If Idx <= 0 Then
                Exit Sub
            Else
                Idx -= 1
                ' Walks up past hidden rows and stops at row 0 even if that row is hidden; with
                ' row 5 selected and rows 4 and 3 hidden, it lands on 2.
                Do Until .Rows(Idx).Visible Or Idx = 0
                    Idx -= 1
                Loop
                ' Reaching row 0 disables Previous, and moving back means a later row exists, so
                ' Next is enabled again.
                If Idx <= 0 Then
                    BtnPrePick.Enabled = False
                End If
                If .Rows.Count > 1 Then
                    BtnNextPick.Enabled = True
                End If

                ' The landing row can be a hidden row 0, so the selection moves only when the row
                ' is visible.
                If .Rows(Idx).Visible Then
                    .Rows(Idx).Selected = True
                    ShowGridSelectedInDetailFrm(PublicVar_C.CurrentDgv_LoopShow, Idx, 0)
                End If
            End If
        End With
    End Sub
    Private Sub BtnNextPick_Click(sender As Object, e As EventArgs) Handles BtnNextPick.Click
        If PublicVar_C.CurrentDgv_LoopShow Is Nothing Then Exit Sub
        Dim Idx As Integer
        Dim Symbol As String = PublicVar_C.CurrentDgv_LoopShow.Name
        With PublicVar_C.CurrentDgv_LoopShow

            If .Rows.Count <= 0 Then Exit Sub
            If .SelectedRows.Count <= 0 Then Exit Sub
            Idx = .SelectedRows(0).Index
            ' On the last row there is nothing after it.
            If Idx >= .Rows.Count - 1 Then
                Exit Sub
            Else
                Idx += 1
                ' Mirrors the Previous walk downward; with 10 rows, row 7 selected and row 8
                ' hidden, it lands on 9 and disables Next.
                Do Until .Rows(Idx).Visible Or Idx = .Rows.Count - 1
                    Idx += 1
                Loop

                If Idx >= .Rows.Count - 1 Then
                    BtnNextPick.Enabled = False
                End If
                If .Rows.Count > 1 Then
                    BtnPrePick.Enabled = True
                End If
                If .Rows(Idx).Visible Then
                    .Rows(Idx).Selected = True
                    ShowGridSelectedInDetailFrm(PublicVar_C.CurrentDgv_LoopShow, Idx, 0)
                End If
            End If
        End With
    End Sub
    Private Sub BtnAlertReset_Click(sender As Object, e As EventArgs)
        ' Clears every row of the volume alert grid.
        Dgv_Alert_Vol.Rows.Clear()
    End Sub
    Private Sub BtnAddMyAlert_Click(sender As Object, e As EventArgs) Handles Btn_MyAlert_AddNew.Click
        Dim NewAlert As New AlertClass
        ' Users whose CanMyAlert is "F" cannot add alerts.
        If PublicVar_C.User.CanMyAlert = "F" Then Exit Sub
        Dim Sec As SecurityClass
        Dim ChkResult, Condition, ScriptType As String
        Dim Symbol As String = Txt_Symbol_MyAlert.Text.Trim
        If Symbol.Length <= 0 Then
            MessageBox.Show("Symbol Is empty!", "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button1, MessageBoxOptions.ServiceNotification)
        Else
            With NewAlert
                ' The ID joins a millisecond timestamp with an ever-rising counter, so two alerts
                ' in the same millisecond still differ; the counter goes up even if the alert is
                ' later rejected.
                .SubmitTime = Now.ToString("yyyyMMddHHmmssfff")
                Alarm.AlertID_Num += 1
                .ID = "A" & .SubmitTime & "_" & Alarm.AlertID_Num
                Condition = RtxtCondition_MyAlert.Text.Trim
                ScriptType = CmbScriptType_MyAlert.Text
                Sec = PublicVar_C.GetSecurityFromSymbol(Symbol, False)
                Dim LastPrice As Single = Sec.LastPrice
                ' A check result containing "Invalid" in any letter case drops the alert without a
                ' message.
                ChkResult = ScriptModule.ChkScriptAlertCondition(Sec, Condition, ScriptType)
                If Not InStr(ChkResult, "Invalid", CompareMethod.Text) > 0 Then
                    ' Adding is refused only when the list already exceeds MaxMyAlertNum, so with
                    ' a limit of 10 a list holding 10 still accepts an eleventh.
                    If Not Alarm.MyAlertList.Count > PublicVar_C.User.MaxMyAlertNum Then
                        Alarm.MyAlertList.Add(NewAlert)
                        .Symbol = Symbol
                        .ScriptType = ScriptType
                        .AlertCondition = Condition
                        .Reason = TxtReason_MyAlert.Text.Trim
                        .PopUpAlert = Chk_AlertUser_PopUp.Checked
                        .SoundAlert = Chk_AlertUser_Sound.Checked
                        .EmailAlert = Chk_AlertUser_Email.Checked
                        ' Marks the security as having a user alert.
                        Sec.HasMyAlert = True
                        ' The row is added through the shared Panel_Alert, and L1 data is
                        ' requested under the user grid's Tag.
                        PublicVar_C.Panel_Alert.UI_AddMyAlertToDgv(NewAlert)
                        L1_C.TryReqL1Data(NewAlert.Symbol, Sec, Dgv_MyAlert.Tag.ToString)
                        ' Fundamental data is requested only when the security has not received it
                        ' yet.
                        If Not Sec.Got_FD_Info Then
                            MsgSendToServer_DC.SendFDReqToServer_DC(Sec.Symbol)
                        End If
                        ' The list is saved to file before the check result is processed as a
                        ' "New" alert.
                        Alarm.SaveMyAlertListToFile_C()
                        Alarm.ProcessAlertConditionResult(NewAlert, Sec, ChkResult, "New")
                    Else
                        MessageBox.Show("MyAlert number more than limit!", "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button1, MessageBoxOptions.ServiceNotification)
                    End If
                End If
            End With
        End If
    End Sub
End Class
