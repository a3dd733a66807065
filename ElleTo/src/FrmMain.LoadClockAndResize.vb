' Builds and lays out the main trading window and runs its clock-driven jobs. On load it docks the
' content panels, creates one broker control per broker tab, scales tab and toolbar sizes by
' MySetting.ScreenRatio, and loads email and search-history settings. Each TimerClock tick
' refreshes the Eastern-time clock and then handles several jobs: a heartbeat to the real-time
' server every 15 seconds, the optional automatic shutdown, swapping the pre-market top-list
' layout, and a one-time switch to the after-hours tab just after 16:00. Order messages from the
' account grids arrive as comma-separated text and become Class_Order objects for PlaceOrder.
' Resizing recomputes panel bounds from the form size and the same screen ratio.
Imports System.Data.SqlClient
Imports System.Net.Mail
Imports Newtonsoft.Json
Imports AccountInfoCtrl
Imports System.Net.Sockets

Partial Public Class FrmMain
    Inherits Form

    ''' <summary>
    ''' These are declared WithEvents so the Handles clauses below can wire them; assigning a new
    ''' instance in FrmMain_Load attaches the handlers to that instance.
    ''' </summary>
    Public WithEvents Ctrl_IB As Ctrl_Broker
    Public WithEvents Ctrl_UnLinked As Ctrl_Broker
    Public WithEvents Panel_Search As Ctrl_DBSearch
    Public WithEvents Panel_WebLinks As Ctrl_WebLinks
    Public WithEvents Panel_AutoTrade As Ctrl_AutoTrade
    Public WithEvents AccountInfoALL As Ctrl_AccountInfo
    ''' <summary>
    ''' Seven sources feed this handler: TDUS, DJ, NB, TDCA, CI, IB and the all-accounts grid. The
    ''' QT and UnLinked broker controls are not in the list.
    ''' </summary>
    Public Sub PlaceOrderFromAccountGrid(OrderMsg As String) Handles Ctrl_TDUS.PlaceOrder, Ctrl_DJ.PlaceOrder, Ctrl_NB.PlaceOrder, Ctrl_TDCA.PlaceOrder, _
        Ctrl_CI.PlaceOrder, Ctrl_IB.PlaceOrder, AccountInfoALL.PlaceOrder
        ' A Nothing or empty message is ignored. Otherwise the split must yield at least 17
        ' fields, or indexing sArray(16) throws; fields past index 16 are dropped.
        If OrderMsg Is Nothing Then Exit Sub
        If OrderMsg.Length <> 0 Then
            ' Fields are taken by position, so a comma inside any field value shifts every later
            ' field into the wrong property.
            Dim sArray() As String = Split(OrderMsg, ",", -1, CompareMethod.Binary)
            Dim MyOrder As New Class_Order
            With MyOrder
                .PlaceType = sArray(0)
                .AccountName = sArray(1)
                .OrderIdBroker = sArray(2)
                .Symbol = sArray(3)
                .ExChange = sArray(4)
                .SubExChange = sArray(5)
                .OrderAction = sArray(6)
                .OrderType = sArray(7)
                .Duration = sArray(8)
                .OrderPrice = sArray(9)
                .QtyOrder = sArray(10)
                .QtyFilled = sArray(11)
                .QtyRemain = sArray(12)
                .OrderSubmitTime = sArray(13)
                .OrderStatus = sArray(14)
                .OrderExpireDate = sArray(15)
                .Reason = sArray(16)
            End With
            ' The place type is passed separately as well as inside the order object.
            PlaceOrder(MyOrder, MyOrder.PlaceType)
        End If
    End Sub
    Private Sub FrmMain_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Registers the form in the shared forms collection before any of the controls are built.
        FormsCollection.Forms.Add(Me)
        Me.Text = "ElleTo " & Version_Atom
        CtrlChartStudy = New Ctrl_ChartStudy
        ' If reparenting Panel_STG throws, TSC64.Installtsc64 is called instead, and docking still
        ' runs on the next line.
        Try
            Panel_STG.Parent = Panel_Main
        Catch ex As Exception
            TSC64.Installtsc64()
        End Try
        Panel_STG.Dock = DockStyle.Fill

        Panel_Search = New Ctrl_DBSearch
        Panel_Search.Parent = Panel_Main
        Panel_Search.Dock = DockStyle.Fill
        ' The grid's Tag must already hold a value, because its ToString becomes the registration
        ' key and a Nothing Tag would throw here.
        GridList_UpdateRT.Add(Panel_Search.DgvSecList_DB, Panel_Search.DgvSecList_DB.Tag.ToString)

        Panel_WebLinks = New Ctrl_WebLinks
        Panel_WebLinks.Parent = Panel_Main
        Panel_WebLinks.Dock = DockStyle.Fill

        Panel_AutoTrade = New Ctrl_AutoTrade()
        Panel_AutoTrade.Parent = Panel_Main
        Panel_AutoTrade.Dock = DockStyle.Fill

        Panel_WatchList.Parent = Panel_Main
        Panel_WatchList.Dock = DockStyle.Fill

        Panel_Chat.Parent = MainForm_ATM.Panel_Main
        Panel_Chat.Dock = DockStyle.Fill
        Panel_AutoTrade.Dgv_AutoOrders.Tag = "AutoOrders"
        AccountInfoALL = New Ctrl_AccountInfo
        TabPageAllAccount.Controls.Add(AccountInfoALL)
        AccountInfoALL.Dock = DockStyle.Fill
        AccountInfoALL.Location = New Point(3, 3)
        AccountInfoALL.Name = "AccountInfoALL"
        AccountInfoALL.Size = New Size(918, 1182)
        AccountInfoALL.TabIndex = 0
        ' The all-accounts grids bind to the shared holding and order lists, so changes made to
        ' those lists reach this tab.
        AccountInfoALL.DgvHolding.DataSource = AllAccountHoldingList_ATM
        AccountInfoALL.DgvOrderStatus.DataSource = AllAccountOrderList_ATM

        ' Design-time pixel values are multiplied by the screen ratio; for example, a ratio of 1.5
        ' gives a splitter distance of 320 × 1.5 = 480.
        Panel_WatchList.SplitContainer_SectorUser.SplitterDistance = 320 * MySetting.ScreenRatio
        '====================================================================================
        '   TabControl_Advanced
        '====================================================================================
        TabControl_Advanced.SizeMode = TabSizeMode.Fixed
        With TabControl_Advanced
            ' Fixed SizeMode is set first, because ItemSize only controls tab size when SizeMode
            ' is Fixed.
            .ItemSize = New Size(.ItemSize.Width * MySetting.ScreenRatio, .ItemSize.Height * MySetting.ScreenRatio)
        End With


        TabAccountAll.SizeMode = TabSizeMode.Fixed
        With TabAccountAll
            ' Unlike the other tab controls, the height here is a fixed 20 before scaling,
            ' whatever the designer height was.
            .ItemSize = New Size(.ItemSize.Width * MySetting.ScreenRatio, 20 * MySetting.ScreenRatio)
        End With
        '====================================================================================
        '   TabControl_Brokers
        '====================================================================================
        With TabControl_Brokers
            .Left = 0
            .Top = 0
        End With
        TabControl_Brokers.SizeMode = TabSizeMode.Fixed
        With TabControl_Brokers
            .ItemSize = New Size(.ItemSize.Width * MySetting.ScreenRatio, .ItemSize.Height * MySetting.ScreenRatio)
        End With

        ' Each broker control follows the same pattern: create it, name it, set BKName, host it in
        ' its tab page, fill the page, and append it to CtrlBrokerList. The list order is NB, DJ,
        ' QT, CI, IB, TDUS, TDCA, UnLinked.
        Ctrl_NB = New Ctrl_Broker()
        Ctrl_NB.Name = "Ctrl_NB"
        Ctrl_NB.BKName = "NB"
        TabPage_NB.Controls.Add(Ctrl_NB)
        Ctrl_NB.Dock = DockStyle.Fill
        CtrlBrokerList.Add(Ctrl_NB)

        Ctrl_DJ = New Ctrl_Broker()
        Ctrl_DJ.Name = "Ctrl_DJ"
        Ctrl_DJ.BKName = "DJ"
        TabPage_DJ.Controls.Add(Ctrl_DJ)
        Ctrl_DJ.Dock = DockStyle.Fill
        CtrlBrokerList.Add(Ctrl_DJ)

        Ctrl_QT = New Ctrl_Broker()
        Ctrl_QT.Name = "Ctrl_QT"
        Ctrl_QT.BKName = "QT"
        TabPage_QT.Controls.Add(Ctrl_QT)
        Ctrl_QT.Dock = DockStyle.Fill
        ' QT is the only broker here whose token label and textbox are shown.
        Ctrl_QT.Txt_Token.Visible = True
        Ctrl_QT.Lbl_Token.Visible = True
        CtrlBrokerList.Add(Ctrl_QT)

        Ctrl_CI = New Ctrl_Broker()
        Ctrl_CI.Name = "Ctrl_CI"
        Ctrl_CI.BKName = "CI"
        TabPage_CI.Controls.Add(Ctrl_CI)
        Ctrl_CI.Dock = DockStyle.Fill
        CtrlBrokerList.Add(Ctrl_CI)

        Ctrl_IB = New Ctrl_Broker()
        With Ctrl_IB
            .Name = "Ctrl_IB"
            .BKName = "IB"
            TabPage_IB.Controls.Add(Ctrl_IB)
            .Dock = DockStyle.Fill
            ' The IB control shows its TWS connection, account and order buttons and its three TWS
            ' list boxes, and hides the URL box and browser navigation buttons the other brokers
            ' keep.
            .Lbl_IP_TWS.Visible = True
            .Lbl_Port_TWS.Visible = True
            .Txt_IP_TWS.Visible = True
            .Txt_Port_TWS.Visible = True
            .Btn_ConnectTWS.Visible = True
            .Btn_DisconnectTWS.Visible = True
            .Btn_GetAccountNum_IB.Visible = True
            .Btn_GetAccountInfo_IB.Visible = True
            .Btn_GetAllOpenOrders_IB.Visible = True
            .ListBox_TWS_Response.Visible = True
            .ListBox_TWS_Errors.Visible = True
            .ListBox_TWS_MktData.Visible = True
            .Txt_Url_Broker.Visible = False
            .Btn_Go_Broker.Visible = False
            .Btn_Forward_Broker.Visible = False
            .Btn_Back_Broker.Visible = False
        End With
        CtrlBrokerList.Add(Ctrl_IB)

        Ctrl_TDUS = New Ctrl_Broker()
        Ctrl_TDUS.Name = "Ctrl_TDUS"
        Ctrl_TDUS.BKName = "TDUS"
        TabPage_TDUS.Controls.Add(Ctrl_TDUS)
        Ctrl_TDUS.Dock = DockStyle.Fill
        CtrlBrokerList.Add(Ctrl_TDUS)

        Ctrl_TDCA = New Ctrl_Broker()
        Ctrl_TDCA.Name = "Ctrl_TDCA"
        Ctrl_TDCA.BKName = "TDCA"
        TabPage_TDCA.Controls.Add(Ctrl_TDCA)
        Ctrl_TDCA.Dock = DockStyle.Fill
        CtrlBrokerList.Add(Ctrl_TDCA)

        Ctrl_UnLinked = New Ctrl_Broker()
        Ctrl_UnLinked.Name = "Ctrl_UnLinked"
        Ctrl_UnLinked.BKName = "UnLinked"
        TabPage_NotLinked.Controls.Add(Ctrl_UnLinked)
        Ctrl_UnLinked.Dock = DockStyle.Fill
        CtrlBrokerList.Add(Ctrl_UnLinked)
        With Ctrl_UnLinked
        End With
        ' The C_ variables receive references to the same control instances, so code that reads
        ' them acts on these tab controls.
        C_NB = Ctrl_NB
        C_DJ = Ctrl_DJ
        C_QT = Ctrl_QT
        C_CI = Ctrl_CI
        C_TDCA = Ctrl_TDCA
        C_TDUS = Ctrl_TDUS
        C_IB = Ctrl_IB
        C_UnLinked = Ctrl_UnLinked
        '==========================================================================

        '======================================================================
        With ToolTip_Dgv
            ' With OwnerDraw set, the tooltip's Draw event must paint the text. A zero
            ' AutomaticDelay makes the tooltip appear without waiting.
            .AutomaticDelay = 0
            .OwnerDraw = True
            .ShowAlways = True
            .ToolTipTitle = ""
            .UseAnimation = False
            .UseFading = False
        End With
        With Panel_ScrollScreen
            .Left = 1
            .Top = 1
            ' The scroll panel leaves 70 scaled pixels on the right, and the two buttons are
            ' placed one after the other in that space.
            .Width = Me.Width - 70 * MySetting.ScreenRatio
        End With
        With Btn_ScrollScreenSetting
            .Left = Panel_ScrollScreen.Width + 1 * MySetting.ScreenRatio
            .Top = 1
        End With
        With Btn_RestoreUI
            .Left = Btn_ScrollScreenSetting.Left + Btn_ScrollScreenSetting.Width + 1 * MySetting.ScreenRatio
            .Top = 1
        End With
        '==============================================================
        EmailAlert.LoadEmailSetting()

        SecSearch.LoadSQLSearchHistoryFromFile()
    End Sub

    ''' <summary>
    ''' The grid must have at least 11 columns. Widths are Integers, so scaled values are rounded;
    ''' at a ratio of 1.25, column 1 gets 187.5, stored as 188, and column 0 gets 87.5, stored as
    ''' 88.
    ''' </summary>
    Private Sub SetDgvColWidth(ByRef Dgv As DataGridView)
        Dgv.Columns(0).Width = 70 * MySetting.ScreenRatio
        Dgv.Columns(1).Width = 150 * MySetting.ScreenRatio
        Dgv.Columns(6).Width = 60 * MySetting.ScreenRatio
        Dgv.Columns(7).Width = 60 * MySetting.ScreenRatio
        Dgv.Columns(8).Width = 60 * MySetting.ScreenRatio
        Dgv.Columns(9).Width = 60 * MySetting.ScreenRatio
        Dgv.Columns(10).Width = 60 * MySetting.ScreenRatio
    End Sub

    Private Sub FrmMain_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        Call ProgramClosing()
    End Sub

    Private Sub TimerAlarmChk_Tick(sender As Object, e As EventArgs) Handles TimerAlarmChk.Tick
        ChkSoundAlarm()
    End Sub

    ''' <summary>
    ''' Passes the arguments straight through ByRef, so ProcessClientConnected can replace the
    ''' caller's ClientID and ClientSocket.
    ''' </summary>
    Public Sub ClientConnected(ByRef ClientID As String, ByRef ClientSocket As Socket, LinkedNum As Integer)
        ProcessClientConnected(ClientID, ClientSocket, LinkedNum)
    End Sub

    Private Sub TabPage4_Click(sender As Object, e As EventArgs)
    End Sub

    Private Sub BtnClrListBox_RT_Click(sender As Object, e As EventArgs) Handles BtnClrListBox_RT.Click
        ListBox_RT_Send.Items.Clear()
    End Sub

    Private Sub BtnClrListBox_HST_Click(sender As Object, e As EventArgs) Handles BtnClrListBox_HST.Click
        ListBox_RT_Rcv.Items.Clear()
    End Sub

    Private Sub TimerClock_Tick(sender As Object, e As EventArgs) Handles TimerClock.Tick
        ' The last two characters of "HH:mm:ss" are the seconds. PreSec stops the heartbeat from
        ' being sent more than once in the same matching second. Its start value "01" lets the
        ' first match send.
        Static PreSec As String = "01"
        Dim CurrentTimeShort As String
        Dim CurrentSec As String
        ' Eastern time is derived from UTC on every tick, so the shown clock does not depend on
        ' the machine's time zone.
        MySetting.EasternTime = TimeZoneInfo.ConvertTimeFromUtc(Date.UtcNow, MySetting.EasternZone)
        CurrentTimeShort = MySetting.EasternTime.ToString("HH:mm:ss")
        TSSL_LocalClock.Text = CurrentTimeShort
        MainForm_ATM.Text = "ElleTo - V" & Version_Atom & "    " & MySetting.EasternTime.ToString("yyyy-MM-dd HH:mm:ss")
        '==========================================================
        CurrentSec = Strings.Right(CurrentTimeShort, 2)
        If CurrentSec = "00" Or CurrentSec = "15" Or CurrentSec = "30" Or CurrentSec = "45" Then
            If CurrentSec <> PreSec Then
                PreSec = CurrentSec
                ' PreSec is updated even when the socket is down, so a tick that reconnects within
                ' the same second sends nothing until the next quarter minute.
                If DataSocket_RT.IsConnected Then Call SendRTMsgToServer_DC("HeartBeat" & SepPipe & CurrentSec) ' Send RT request
            End If
        End If
        '==========================================================
        MySetting.EasternTimeClockLongStr = MySetting.EasternTime.ToString("yyyyMMddHHmmss")
        ' The last six characters of yyyyMMddHHmmss are HHmmss. The comparisons below treat them
        ' as a number, so 09:30:00 becomes 93000 and 01:30:00 becomes 13000.
        ClockTimeLong = Strings.Right(MySetting.EasternTimeClockLongStr, 6)
        Call CheckClockAlarm()
        If User.AutoShutDown Then
            ' The shutdown window covers the configured time plus 30 in HHmmss form. For example,
            ' "16:30:00" becomes 163000, so ticks from 163000 to 163030 qualify. Shutdown also
            ' waits until User.GotAllNews_US is set.
            If ClockTimeLong >= CLng(User.ShutDownTime.Replace(":", "")) AndAlso ClockTimeLong <= CLng(User.ShutDownTime.Replace(":", "")) + 30 Then
                If User.GotAllNews_US Then
                    ' The flag stops repeated shutdown attempts, since the timer keeps ticking
                    ' through the 30-second window.
                    If Not ShutDownInPrograss Then
                        ShutDownInPrograss = True
                        If User.ShutDownComputer Then
                            ' The Windows shutdown command with -s -t 60 schedules a power-off 60
                            ' seconds later, which leaves time for ProgramClosing and the exit to
                            ' finish.
                            Process.Start("shutdown", "-s -t 60")
                        End If
                        ProgramClosing()
                        Application.Exit()
                    End If
                End If
            End If
        End If
        '================================================================================================

        '================================================================================================
        If User.FrmsReady AndAlso User.CanPreMktVol = "T" Then
            With Panel_TopList
                ' Outside 01:30–09:30 Eastern, or on a weekend or a CA holiday, the normal layout
                ' is used. Inside that window, the three pre-market controls move into the main
                ' top-list panels and the pre-market tab is removed. PreMKTInActive records which
                ' layout is current, so the controls are reparented only once at each transition
                ' rather than on every tick.
                If ClockTimeLong < 13000 Or ClockTimeLong >= 93000 _
                    Or Clock_Client.IsWeekend _
                    Or Clock_Client.IsHoliday_CA Then
                    If PreMKTInActive Then
                        PreMKTInActive = False
                        iniCtrls.Ctrl_PMktTopGain_CA.Parent = .SplitContainer7.Panel1
                        iniCtrls.Ctrl_PMktTopGain_CA.Dock = DockStyle.Fill

                        iniCtrls.Ctrl_PMktTopActive_CA.Parent = .SplitContainer7.Panel2
                        iniCtrls.Ctrl_PMktTopActive_CA.Dock = DockStyle.Fill

                        iniCtrls.Ctrl_PMktTopLoss_CA.Parent = .SplitContainer6.Panel2
                        iniCtrls.Ctrl_PMktTopLoss_CA.Dock = DockStyle.Fill
                        ' Setting the tab page's Parent back to the tab control re-adds the tab
                        ' that the other branch removed by setting its Parent to Nothing.
                        .TabPage_TopPreMktActive.Parent = .TabControl_TopList
                    End If
                Else
                    If Not PreMKTInActive Then
                        PreMKTInActive = True
                        ' Ctrl_TopPreMktGain
                        iniCtrls.Ctrl_PMktTopGain_CA.Parent = .SplitContainer2.Panel1
                        ' The gain control is positioned by hand below the hot-CA label panel
                        ' rather than docked, and its four-sided anchor keeps that gap as the
                        ' split panel resizes.
                        iniCtrls.Ctrl_PMktTopGain_CA.Top = .Panel_Lbl_HotCA.Height
                        iniCtrls.Ctrl_PMktTopGain_CA.Left = 0
                        iniCtrls.Ctrl_PMktTopGain_CA.Width = .SplitContainer2.Panel1.Width
                        iniCtrls.Ctrl_PMktTopGain_CA.Height = .SplitContainer2.Panel1.Height - .Panel_Lbl_HotCA.Height
                        iniCtrls.Ctrl_PMktTopGain_CA.Anchor = AnchorStyles.Top Or AnchorStyles.Bottom Or AnchorStyles.Left Or AnchorStyles.Right
                        iniCtrls.Ctrl_PMktTopGain_CA.BringToFront()


                        iniCtrls.Ctrl_PMktTopActive_CA.Parent = .SplitContainer4.Panel1
                        iniCtrls.Ctrl_PMktTopActive_CA.Dock = DockStyle.Fill
                        iniCtrls.Ctrl_PMktTopActive_CA.BringToFront()

                        iniCtrls.Ctrl_PMktTopLoss_CA.Parent = .SplitContainer4.Panel2
                        iniCtrls.Ctrl_PMktTopLoss_CA.Dock = DockStyle.Fill
                        iniCtrls.Ctrl_PMktTopLoss_CA.BringToFront()

                        .TabPage_TopPreMktActive.Parent = Nothing
                    End If
                End If
            End With
        End If
        '================================================================================================
        If TopListAfterHrShowed = False Then
            ' Only ticks from 16:00:01 to 16:00:04 Eastern fetch the US day closes and switch to
            ' the after-hours tab. Setting TopListAfterHrShowed in the same tick makes the outer
            ' guard skip every later tick, so this runs once.
            If ClockTimeLong >= 155955 Then  '16
                If ClockTimeLong < 160000 Then
                    If TopListAfterHrShowed Then TopListAfterHrShowed = False
                End If
                If ClockTimeLong > 160000 And ClockTimeLong < 160005 Then
                    Call GetAllSecCurrentDayClose_US("")
                    If TopListAfterHrShowed = False Then
                        TopListAfterHrShowed = True
                        Panel_TopList.TabControl_TopList.SelectedTab = Panel_TopList.TabPage_TopListAH
                    End If
                End If
            End If
        End If
        '================================================================================================
    End Sub


    Private Sub btn_RTConnect_Click(sender As Object, e As EventArgs) Handles btn_RTConnect.Click
        ' Login flags are reset before the socket is touched, so the reconnect starts as a new
        ' login rather than as an automatic reconnect.
        DataSocket_RT.InReconnetting = False
        User.LoggedIn_DC = False
        User.InLogging_DC = True
        If DataSocket_RT.IsConnected Then
            ' A connected server is told "Exit" first. Delay(2000) then runs before the sockets
            ' are closed and the connection is reopened.
            SendRTMsgToServer_DC("Exit")
        End If
        Delay(2000)
        DataSocket_RT.CloseSockets()
        DataSocket_RT.ConnectToServer()
    End Sub

    Private Sub FrmMain_Resize(sender As Object, e As EventArgs) Handles Me.Resize
        Call FrmResize()
    End Sub

    Private Sub FrmResize()
        With TabControlMap
            .Left = 2
            .Top = 2
            ' Heights come from the client area, while the scroll panel and Panel_Main use the
            ' outer form size, which includes borders and title bar.
            .Height = Me.ClientRectangle.Height - 10
        End With
        With TreeViewCompany
            .Height = TabControlMap.Height - 30
        End With
        With TreeViewSectorMap
            .Height = TabControlMap.Height - 30
        End With
        With Panel_ScrollScreen
            .Left = 1 * MySetting.ScreenRatio
            .Top = 1
            .Width = Me.Width - 70 * MySetting.ScreenRatio
        End With
        With Btn_ScrollScreenSetting
            .Left = Panel_ScrollScreen.Width + 2 * MySetting.ScreenRatio
            .Top = 1
        End With
        With Btn_RestoreUI
            .Left = Btn_ScrollScreenSetting.Left + Btn_ScrollScreenSetting.Width + 1 * MySetting.ScreenRatio
            .Top = 1
        End With
        With Panel_Main
            ' Panel_Main sits 82 scaled pixels from the left and 29 from the top. At a ratio of 1
            ' on a 1200 × 800 form, it is 1103 wide and 709 high.
            .Left = 82 * MySetting.ScreenRatio
            .Top = 29 * MySetting.ScreenRatio
            .Width = Me.Width - 97 * MySetting.ScreenRatio
            .Height = Me.Height - 91 * MySetting.ScreenRatio
        End With
    End Sub
End Class
