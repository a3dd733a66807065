Imports System.IO
Imports System.Reflection
Imports System.Windows.Forms
Imports ElleTo
Imports Xunit

' Helpers for the job tests in the shared main window (IBJobTests.MainWindow, one UI thread).
' Server messages go through the program's own dispatch (GotRTMsgFromServer_DC) and what it
' queues on the main window runs in DoEvents. A test that opens a paid feature sets it in its own
' call and puts the Free tier back.
Public Module ProgramWindow
    ' The text of each message box the program shows; a timer on the window's thread closes them.
    Public ReadOnly Boxes As New List(Of String)
    Private Closer As Timer

    ' The data folder of a run and the data link's separator, as the start-up sets them.
    Public Sub Ready(UI As MainWindow)
        UI.Run(Sub()
                   DataCommWithServer_DC.DataSocket_RT.CommandSeprator = PublicVar_C.SepPipe
                   PublicVar_C.AppPath = Path.Combine(Path.GetTempPath(), "ElleTo-Alerts-" & Process.GetCurrentProcess().Id) & "/"
                   PublicVar_C.DataDir_C = PublicVar_C.AppPath & "AtomTraderData"
                   If Closer IsNot Nothing Then Return
                   Ini_Others_C()
                   Ini_Dir_C()
                   Closer = New Timer With {.Interval = 100}
                   AddHandler Closer.Tick, Sub()
                                               For Each Box In Application.OpenForms.Cast(Of Form).Where(Function(F) F.GetType().Name = "MessageBoxForm").ToList()
                                                   Boxes.Add(CStr(Box.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(Box)))
                                                   Box.Close()
                                               Next
                                           End Sub
                   Closer.Start()
               End Sub)
    End Sub

    Public Sub FromServer(Iden As String, Body As String)
        DataCommWithServer_DC.GotRTMsgFromServer_DC("DataSocket_RT", "X" & PublicVar_C.SepPipe & Iden & PublicVar_C.SepPipe & Body)
        For i = 1 To 3
            Application.DoEvents()
        Next
    End Sub

    ' A click on a control, as the user gives it (the handler runs through OnClick).
    Public Sub Press(Ctrl As Control)
        GetType(Control).GetMethod("OnClick", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(Ctrl, {EventArgs.Empty})
        Application.DoEvents()
    End Sub

    Public Function Symbols(Dgv As DataGridView) As String()
        Return Enumerable.Range(0, Dgv.Rows.Count).Where(Function(i) Not Dgv.Rows(i).IsNewRow).
            Select(Function(i) SharedFunctions.GetCellContentInDgvRow(Dgv, i, "Symbol")).ToArray()
    End Function

    ' The pop-up alert list (Dlg_AlertMsg), newest first.
    Public Function PopUps() As String()
        Return ElleTo.My.MyProject.Forms.Dlg_AlertMsg.LST_AlertMsg.Items.Cast(Of Object).Select(Function(o) o.ToString).ToArray()
    End Function

    Public Function L1Line(Symbol As String, Last As Single) As String
        ' P,Symbol,last,size,time,volume,change,bid,bidsize,ask,asksize,open,high,low,preclose,tick,info,52wH,52wL,close,chgExt,pctExt,time
        Return String.Join(",", {"P", Symbol, Last, 100, "09:31:00", 50000, 0.1, Last - 0.01, 10, Last + 0.01, 10, Last, Last, Last, Last - 0.1, 1, "", 0, 0, 0, 0, 0, "093100"})
    End Function

    Public Sub Free()
        With PublicVar_C.User
            .CanVolAlert = "F" : .CanMyAlert = "F" : .CanPreMktVol = "F" : .CanSTG_Chart = "F" : .CanAutoTrade = "F"
        End With
    End Sub
End Module

<Collection("Main window")>
Public Class Jobs_Alerts
    Implements IClassFixture(Of ASMStandIn)
    Private ReadOnly UI As MainWindow
    Private ReadOnly StandIn As ASMStandIn

    Public Sub New(UI As MainWindow, StandIn As ASMStandIn)
        Me.UI = UI
        Me.StandIn = StandIn
        ProgramWindow.Ready(UI)
        With AtomSettings.ALertSettings
            .Alert_Vol_CA = True : .Alert_Vol_US = True : .MixAlert_CA_Vol = True : .MixAlert_US_Vol = True
            .VolAlertPriceMin_CA = 0 : .VolAlertPriceMax_CA = 1000 : .VolAlertPriceMin_US = 0 : .VolAlertPriceMax_US = 1000
            .Alert_Pattern_CA = True : .MixAlert_CA_Pattern = True : .Alert_pattern_DU = True
            .PatternAlertPriceMin_CA = 0 : .PatternAlertPriceMax_CA = 1000
            .OnlyShowVolAlertInList = False : .NotShowVolAlertInList = False
        End With
    End Sub

    ' The Free tier (every Can* flag F, as the account server's stand-in answers) keeps the paid
    ' alerts closed where the code closes them.
    <Fact>
    Public Sub FreeTierKeepsPaidAlertsClosed()
        UI.Run(Sub()
            Free()
            FromServer("Alert_Volume", "CA.FREE,1.50,250000,50000,5min 5.0x")
            Assert.DoesNotContain("CA.FREE", Symbols(Panel_Alert.Dgv_Alert_Vol))
            With Panel_Alert
                .Txt_Symbol_MyAlert.Text = "US.FREE"
                .RtxtCondition_MyAlert.Text = "S.LastPrice > 5"
                Press(.Btn_MyAlert_AddNew)
                Assert.DoesNotContain("US.FREE", Symbols(.Dgv_MyAlert))
            End With
            Assert.DoesNotContain(Alarm.MyAlertList, Function(A) A.Symbol = "US.FREE")
           End Sub)
    End Sub

    ' A volume alert from the server lands in the Vol grid and the mixed alert grid.
    <Fact>
    Public Sub VolumeAlertFromTheServerFillsTheVolGrid()
        UI.Run(Sub()
            PublicVar_C.User.CanVolAlert = "T"
            Try
                Panel_Alert.Dgv_Alert_Vol.Rows.Clear()
                FromServer("Alert_Volume", "CA.VOLA,1.50,250000,50000,5min 5.0x")
                Assert.Equal({"CA.VOLA"}, Symbols(Panel_Alert.Dgv_Alert_Vol))
                Assert.True(Panel_Alert.Dgv_Alert_Vol.Rows(0).Visible)
                Assert.Contains("CA.VOLA", Symbols(Dgv_AlertMix))
            Finally
                Free()
            End Try
           End Sub)
    End Sub

    ' From stubs/DataServer: a volume alert added to the data server's file comes live to the
    ' running program and lands in the Vol grid (a paid alert: its flag set here).
    <Fact>
    Public Sub VolumeAlertAddedToTheDataServersFileFillsTheVolGrid()
        UI.Run(Sub()
            PublicVar_C.User.CanVolAlert = "T"
            Dim AlertFile = Path.Combine(StandIn.DataDir, "VolAlerts.txt"), Kept = File.ReadAllText(AlertFile)
            Using Link As New Jobs_Data.DataLink(StandIn.DcPort)
                Try
                    File.AppendAllText(AlertFile, "CA.ABX,24.50,300000,70000,5min 4.3x" & vbLf)
                    IBJobTests.WaitFor(Function() Symbols(Panel_Alert.Dgv_Alert_Vol).Contains("CA.ABX"), "the volume alert")
                Finally
                    File.WriteAllText(AlertFile, Kept)
                    Free()
                End Try
            End Using
           End Sub)
    End Sub

    ' The full pattern list, then a live pattern alert, then the history of one symbol.
    <Fact>
    Public Sub PatternAlertsAndTheirHistoryFillThePatternGrids()
        UI.Run(Sub()
            FromServer("Alert_AllPatternAlerts", "P_DU,CA.PATA,1.5,20240102 09:31:00,a,b,c,d,3,4")
            FromServer("Alert_Pattern", "P_DU,CA.PATB,2.5,20240102 09:45:00,a,b,c,d,6,4")
            Assert.Equal({"CA.PATB", "CA.PATA"}, Symbols(Panel_Alert.Dgv_Alert_Pattern))
            Assert.Contains("CA.PATB", Symbols(Dgv_AlertMix))

            FromServer("AlertTrendHST", "20240102,CA.PATA,1.5,09:31^^20240105,CA.PATA,1.7,10:02")
            Assert.Equal(2, Panel_Alert.Dgv_Alert_PatternHistory.Rows.Count)
            Assert.Equal("20240105", Panel_Alert.Dgv_Alert_PatternHistory.Rows(0).Cells(3).Value)
           End Sub)
    End Sub

    ' From stubs/DataServer: the pattern alerts the data server sends when the login asks for
    ' them show with their prices.
    <Fact>
    Public Sub PatternAlertsFromTheDataServerShowTheirPrices()
        UI.Run(Sub()
            Using Link As New Jobs_Data.DataLink(StandIn.DcPort)
                MsgSendToServer_DC.SendPatternAlertsListReqToServer_DC()
                Dim Grid = Panel_Alert.Dgv_Alert_Pattern
                IBJobTests.WaitFor(Function() Symbols(Grid).Contains("CA.TD"), "the pattern alerts")
                Assert.Equal("59.55", CStr(Grid("Col_AlertPrice", Array.IndexOf(Symbols(Grid), "CA.TD")).Value))
            End Using
           End Sub)
    End Sub

    ' A user alert added on the MyAlert tab fires on the next quote that meets it (the
    ' script's short names, as AskSZ, read from the quote): its row, the mixed alert row and the
    ' pop-up.
    <Fact>
    Public Sub MyAlertFiresOnTheQuoteThatMeetsIt()
        UI.Run(Sub()
            PublicVar_C.User.CanMyAlert = "T"
            ' A listed symbol, as the security lists of a session hold it.
            GetSecurityFromSymbol("US.MYAA", True)
            Try
                With Panel_Alert
                    .Txt_Symbol_MyAlert.Text = "US.MYAA"
                    .RtxtCondition_MyAlert.Text = "S.LastPrice > 5 And AskSZ = 10"
                    .CmbScriptType_MyAlert.Text = "VBScript"
                    .Chk_AlertUser_PopUp.Checked = True
                    Press(.Btn_MyAlert_AddNew)
                    Assert.Contains("US.MYAA", Symbols(.Dgv_MyAlert))
                End With
                Assert.Contains("|US.MYAA|", File.ReadAllText(PublicVar_C.DataDir_C & "\Alerts\MyAlert\MyAlerts.txt"))

                FromServer("L1", L1Line("US.MYAA", 4))
                Assert.DoesNotContain("US.MYAA", Symbols(Dgv_AlertMix))
                FromServer("L1", L1Line("US.MYAA", 6))
                Assert.Contains("US.MYAA", Symbols(Dgv_AlertMix))
                Assert.StartsWith("MyAlert:" & vbCrLf & "US.MYAA: S.LastPrice > 5", PopUps()(0))
            Finally
                Free()
            End Try
           End Sub)
    End Sub

    ' The user's alerts come back whole after a restart, which reads the file the program
    ' wrote (MyAlert is paid, set in this call only).
    <Fact>
    Public Sub MyAlertsComeBackAfterARestart()
        UI.Run(Sub()
            PublicVar_C.User.CanMyAlert = "T"
            Try
                With Panel_Alert
                    For Each Sym In {"US.MYRA", "US.MYRB", "US.MYRC"}
                        GetSecurityFromSymbol(Sym, True)
                        .Txt_Symbol_MyAlert.Text = Sym
                        ' US.MYRC's condition is on two lines, as the box gives them.
                        .RtxtCondition_MyAlert.Text = If(Sym = "US.MYRC", "S.LastPrice > 5 And _" & vbLf & "S.Volume >= 0", "S.LastPrice > 5")
                        .CmbScriptType_MyAlert.Text = "VBScript"
                        Press(.Btn_MyAlert_AddNew)
                    Next
                    Alarm.LoadMyAlertListFromFile_C()
                    Assert.Equal({"US.MYRA", "US.MYRB", "US.MYRC"}, Symbols(.Dgv_MyAlert).Where(Function(S) S.StartsWith("US.MYR")))
                    Assert.Equal("S.LastPrice > 5 And _" & vbCrLf & "S.Volume >= 0", Alarm.MyAlertList.Last().AlertCondition)
                End With
            Finally
                Alarm.MyAlertList.RemoveAll(Function(A) A.Symbol.StartsWith("US.MYR"))
                File.Delete(PublicVar_C.DataDir_C & "\Alerts\MyAlert\MyAlerts.txt")
                Alarm.SaveMyAlertListToFile_C()
                Free()
            End Try
           End Sub)
    End Sub

    ' An unread sounding alert makes the 8 s alarm check ring; resetting the grid's alarms
    ' marks the symbol's alerts read.
    <Fact>
    Public Sub UnreadSoundAlertRingsAndResetMarksAlertsRead()
        UI.Run(Sub()
            Dim Rung As New AlertClass With {.ID = "A1_ring", .Symbol = "US.RING", .SoundAlert = True}
            MyTriggeredAlertList.Add(Rung, Rung.ID)
            Try
                AlarmMute = False
                Alarm.ChkSoundAlarm()
                Assert.True(AlarmMyAlert)
                Assert.True(AlarmNeed)
            Finally
                MyTriggeredAlertList.Remove(Rung.ID)
            End Try

            PublicVar_C.User.CanVolAlert = "T"
            Try
                FromServer("Alert_Volume", "CA.RSET,1.50,250000,50000,5min 5.0x")
                GeneralFunctions.ResetAllAlarmsInGrid(Panel_Alert.Dgv_Alert_Vol)
                Assert.True(AlertAndScan.GetAlertRead(GetSecurityFromSymbol("CA.RSET", False), "Vol"))
            Finally
                Free()
            End Try
           End Sub)
    End Sub

    ' The e-mail settings are saved (encrypted) and read back; a triggered alert with e-mail
    ' on is mailed once. The mail goes to a pickup folder of the test, never to a mail host.
    <Fact>
    Public Sub EmailSettingsSaveAndATriggeredAlertIsMailedOnce()
        UI.Run(Sub()
            Dim Pickup = Path.Combine(PublicVar_C.AppPath, "Mail")
            Directory.CreateDirectory(Pickup)
            With MainForm_ATM
                .Cmb_EmailFrom.Text = "trader@gmail.com" : .Txt_EmailPswd.Text = "pw" : .Txt_EmailTo.Text = "me@example.org"
                Press(.Btn_SaveEmailSetting)
                Assert.DoesNotContain("trader@gmail.com", File.ReadAllText(PublicVar_C.DataDir_C & "\Setting\EmailSetting.txt"))
                .Txt_EmailTo.Text = ""
                EmailAlert.LoadEmailSetting()
                Assert.Equal("me@example.org", .Txt_EmailTo.Text)
            End With
            EmailAlert.SmtpServer.DeliveryMethod = Net.Mail.SmtpDeliveryMethod.SpecifiedPickupDirectory
            EmailAlert.SmtpServer.PickupDirectoryLocation = Pickup
            Dim Sec = GetSecurityFromSymbol("US.MAIL", True)
            Dim Mailed As New AlertClass With {.ID = "A1_mail", .Symbol = "US.MAIL", .AlertCondition = "S.LastPrice > 1", .EmailAlert = True}
            Alarm.ProcessAlertConditionResult(Mailed, Sec, "True:Valid", "New")
            Alarm.ProcessAlertConditionResult(Mailed, Sec, "True:Valid", "New")
            Dim Mails = Directory.GetFiles(Pickup)
            Assert.Single(Mails)
            Dim Mail = File.ReadAllText(Mails(0))
            Assert.Contains("To: me@example.org", Mail)
            Assert.Contains("US.MAIL: S.LastPrice > 1", Mail)
           End Sub)
    End Sub

    ' The index from the server colours the label and a low reading pops up an alert.
    <Fact>
    Public Sub FearGreedIndexShowsAndAlertsWhenLow()
        UI.Run(Sub()
            With MainForm_ATM
                .Txt_FearGreed_Alert_Min.Text = "25" : .Chk_FearGreed_Alert_Min.Checked = True
                .Chk_FGI_Alert_FirstTimeOnly.Checked = False
                FromServer("FearGreedIndex", "extreme fear:20")
                Assert.Equal("EXTREME FEAR:20", .LinkLbl_FearGreedCNN.Text)
                Assert.Equal(Drawing.Color.Red, .LinkLbl_FearGreedCNN.BackColor)
            End With
            Assert.Equal("Error: Fear & Greed Index is Low: 20.0", PopUps()(0))
           End Sub)
    End Sub

    ' The market-open alarm opens its dialog in its minute; OK dismisses it.
    <Fact>
    Public Sub ClockAlarmOpensItsDialogAndOkDismissesIt()
        UI.Run(Sub()
            AlarmClock.ClockAlarmList.Clear()
            AlarmClock.SetGeneralClockAlarm()
            ' The day is the program's Eastern clock's (here the machine's tomorrow), not the machine's.
            Dim Clock = Now.AddDays(1)
            For Each A In AlarmClock.ClockAlarmList
                A.WeeklyNum = CStr(Weekday(Clock, FirstDayOfWeek.Monday))
            Next
            MySetting.EasternTimeClockLongStr = Clock.ToString("yyyyMMdd") & "092003"
            AlarmClock.CheckClockAlarm()
            Dim Dlg = ElleTo.My.MyProject.Forms.DlgClockAlarm
            Assert.True(Dlg.Visible)
            Assert.Equal("10 Minutes to Market Open!", Dlg.Lbl_ClockAlarmMsg.Text)
            Press(Dlg.OK_Button)
            Assert.True(AlarmClock.ClockAlarmList(0).AlarmDissmissed)
            Assert.False(AlarmClock.ClockAlarmList(1).AlarmTriggered)
           End Sub)
    End Sub
End Class
