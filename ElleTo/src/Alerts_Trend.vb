''' <summary>
''' Turns bar data and server messages into pattern alerts for the alert panels. GetBarBreakNum
''' reduces a security's bar list to the last completed bar's high and low, plus counts of
''' consecutive falling highs and rising lows. TrendReverseAlert_Minute and GetTrendAlert_Minute
''' compare the live price with those values and, on a break, queue a comma-joined alert record to
''' ProcessAlertMsg_Pattern on the form's thread. ProcessAllPatternAlertMsg and
''' Process_AlertPatternHSTMsg rebuild the pattern grids from full server messages, and the two STG
''' functions scan a bar list for the same reversal shape and collect deduplicated Class_BarAlert
''' entries.
''' </summary>
Module Alerts_Trend
    ''' <summary>
    ''' Records are split on "^^" and fields on commas, read as date, symbol, price and end time.
    ''' The grid is cleared first, and each record is inserted at row 0, so the last record in the
    ''' message ends up on top.
    ''' </summary>
    Public Sub Process_AlertPatternHSTMsg(ByVal sender As Object, ByVal e As EventArgs)
        Dim Msg As String = sender.ToString.Trim
        Dim msgList = Split(Msg, "^^")
        Dim i As Integer, MySecurity As SecurityClass
        Dim strList() As String
        Dim Alert_Date As String = ""
        Dim EndTime As String = ""
        Dim AlertPrice As String = ""
        Dim Symbol_Alert As String = ""
        PublicVar_C.Panel_Alert.Dgv_Alert_PatternHistory.Rows.Clear()
        For i = 0 To msgList.Length - 1
            If msgList(i).Length > 0 Then
                strList = Split(msgList(i), ",")
                Alert_Date = strList(0)
                AlertPrice = strList(2)
                EndTime = strList(3)
                Symbol_Alert = strList(1)
                If Symbol_Alert.Length > 0 Then
                    MySecurity = GetSecurityFromSymbol(Symbol_Alert, False)
                Else
                    Continue For
                End If
                ' An unknown symbol skips only that record. The other records are still inserted.
                If MySecurity Is Nothing Then Continue For
                Dim FlagImage As Image
                ' Only the first three characters choose the flag; any prefix other than CA. gets
                ' the US flag.
                If Symbol_Alert.Substring(0, 3) = "CA." Then
                    FlagImage = Flag_CA
                ElseIf Symbol_Alert.Substring(0, 3) = "US." Then
                    FlagImage = Flag_US
                Else
                    FlagImage = Flag_US
                End If
                With PublicVar_C.Panel_Alert.Dgv_Alert_PatternHistory
                    ' "^^" is replaced before "^" so a double caret becomes one comma rather than
                    ' two.
                    .Rows.Insert(0, FlagImage, strList(1), _
                                MySecurity.CompanyName.Replace("^^", ",").Replace("^", ","), Alert_Date, "", "", "", "", GetInsiderVolStr(MySecurity), _
                                AlertPrice, EndTime, "", "", "", "", _
                                MySecurity.SectorUser, MySecurity.SectorServer, MySecurity.OS, _
                                "", "", "", "", MySecurity.ServerNotes, _
                                "", "", "")
                    .Rows(0).Cells("Col_InsiderVol").Style.ForeColor = GetInsiderVolColor(MySecurity)
                End With
            End If
        Next
    End Sub
    Public Sub ProcessAllPatternAlertMsg(ByVal sender As Object, ByVal e As EventArgs)
        ' DoEvents lets the startup form repaint the progress text before the long processing
        ' below.
        My.Forms.Frm_StartUp.lblLoadProgress.Text = "正在下载PatternAlerts..."
        Application.DoEvents()
        Dim Msg As String = sender.ToString
        Dim msgList = Split(Msg, PublicVar_C.SepCaret3)
        Dim Alert_Date As String = ""
        Dim PxlTime As Long = 0 : Dim AlertPrice As Long : Dim Symbol_Alert As String = ""
        Dim NewsTitle As String = "" : Dim AlertType, VolXY, PxlUpDown As Long
        Dim MySecurity As SecurityClass
        Dim DGV As DataGridView : Dim AlertType1 As String
        Dim GreenGap As String = ""
        PublicVar_C.AlertList_Pattern.Clear()
        PublicVar_C.Panel_Alert.Dgv_Alert_Pattern.Rows.Clear()
        ' The list and grid are cleared just above, so the whole message rebuilds them from
        ' scratch instead of appending to earlier alerts.
        ProcessAlertMsg_Pattern(Msg, Nothing)
        ' The news-symbol request is sent only for this one user name. The list and insider
        ' requests go out for everyone.
        If PublicVar_C.User.UserName = "admin01" Then
            MsgSendToServer_DC.SendNewsSymbolChgReqToServer_DC()
        End If
        MsgSendToServer_DC.SendTopListsReqToServer_DC()
        MsgSendToServer_DC.SendTopInsiderFilerReqToServer_DC()
        Dim x = "" : Dim Symbol_L1 As String = ""
        ' All level-1 symbols are joined into one comma-separated string so ReqL1Data is called
        ' once; level-2 data is requested one symbol at a time below.
        For Each MySecurity In PublicVar_C.L1ReqSymbolList
            If Symbol_L1.Length = 0 Then
                Symbol_L1 = MySecurity.Symbol
            Else
                Symbol_L1 = Symbol_L1 & "," & MySecurity.Symbol
            End If
        Next
        If Symbol_L1.Length > 0 Then ReqL1Data(Symbol_L1)
        For Each MySecurity In PublicVar_C.L2ReqSymbolList
            DataCommWithServer_DC.SendReqRTMsg_DC("ReqL2", MySecurity.Symbol)
        Next
    End Sub
    ''' <summary>
    ''' Appends pattern alerts to AlertList_Pattern and to both alert grids. It has the EventHandler
    ''' signature so GetTrendAlert_Minute can queue it with BeginInvoke; sender carries the message
    ''' text. Records are "^^^"-separated and their fields SepComma-separated: type, symbol, date, time,
    ''' and so on.
    ''' </summary>
    Public Sub ProcessAlertMsg_Pattern(ByVal sender As Object, ByVal e As EventArgs)
        Dim PatternAlertAllList = Split(sender.ToString, "^^^")
        Dim PatternAlert As String
        Dim strList() As String
        Dim Alert_Date As String = "" : Dim EndTime As String = ""
        Dim PxlTime As Long = 0 : Dim Symbol_Alert As String = ""
        Dim MyGrid As DataGridView : Dim MyPrice As String = ""
        Dim MySecurity As SecurityClass : Dim VolXY As Integer
        Dim AlertType As String
        For i = 0 To PatternAlertAllList.Length - 1
            PatternAlert = PatternAlertAllList(i).Trim
            If PatternAlert.Length = 0 Then Continue For
            strList = Split(PatternAlert, SepComma)
            AlertType = strList(0)
            Symbol_Alert = strList(1)
            Alert_Date = strList(2)
            ' A time field shorter than eight characters leaves EndTime as it was for the previous
            ' record, because EndTime is declared outside the loop. A longer field keeps only its
            ' last eight characters.
            If Not strList(3).Length < 8 Then
                EndTime = Strings.Right(strList(3), 8)
            End If

            PublicVar_C.AlertList_Pattern.Add(PatternAlert)
            MySecurity = GetSecurityFromSymbol(Symbol_Alert, False)
            With PublicVar_C.Panel_Alert
                MyGrid = .Dgv_Alert_Pattern
                ' In the record built by GetTrendAlert_Minute, field 8 is DnBarNum and field 9 is
                ' UpBarNum. An up alert therefore shows the run of falling bars it broke, and a
                ' down alert shows the rising run. Any other type, including the minute types such
                ' as P_60mU, gets 0.
                If AlertType = "P_DU" Or AlertType = "P_WU" Then
                    VolXY = strList(8)
                ElseIf AlertType = "P_DD" Or AlertType = "P_WD" Then
                    VolXY = strList(9)
                Else
                    VolXY = 0
                End If
            End With
            If Not MyGrid Is Nothing Then
                ' Alert_Date goes through CSng, so field 2 must hold a numeric string.
                PublicVar_C.Panel_Alert.CtrlAlertPattern.PutSecInDgvGeneral(MySecurity, 1, 0, AlertType, VolXY.ToString,
                                                               Alert_Date, EndTime, GetAlertVisible_Pattern(Symbol_Alert, CSng(Alert_Date), "Pattern", AlertType), GetAlertRead(MySecurity, AlertType))
                PublicVar_C.Panel_AlertMix.PutPatternAlertInAlertMixGrid(MySecurity, AlertType,
                                                                        VolXY.ToString, Alert_Date, EndTime, GetAlertVisible_Pattern(Symbol_Alert, CSng(Alert_Date), "Mix", AlertType))
            End If
        Next
        ' The mixed chart is redrawn only when tab 0 or tab 2 of the alert tab control is
        ' selected.
        If PublicVar_C.Panel_Alert.TabControlAlert.SelectedIndex = 0 _
            Or PublicVar_C.Panel_Alert.TabControlAlert.SelectedIndex = 2 Then
            PublicVar_C.Panel_AlertMix.ShowAlertMixChart()
        End If
    End Sub
    ''' <summary>
    ''' Up and down share one BarBreak per size, and GetTrendAlert_Minute latches AlertTrigered. If
    ''' the up check fires, the down check for the same size skips, because it sees the latch
    ''' already set.
    ''' </summary>
    Public Sub TrendReverseAlert_Minute(ByRef mSecurity As SecurityClass)
        With mSecurity
            GetTrendAlert_Minute("P_60mU", .BarBreak_60min, mSecurity)
            GetTrendAlert_Minute("P_60mD", .BarBreak_60min, mSecurity)

            GetTrendAlert_Minute("P_30mU", .BarBreak_30min, mSecurity)
            GetTrendAlert_Minute("P_30mD", .BarBreak_30min, mSecurity)

            GetTrendAlert_Minute("P_15mU", .BarBreak_15min, mSecurity)
            GetTrendAlert_Minute("P_15mD", .BarBreak_15min, mSecurity)

            GetTrendAlert_Minute("P_5mU", .BarBreak_5min, mSecurity)
            GetTrendAlert_Minute("P_5mD", .BarBreak_5min, mSecurity)
        End With
    End Sub
    ''' <summary>
    ''' An up alert needs at least BarbreakAlertNum consecutive non-rising highs, a live price above
    ''' the last completed bar's high, and a last trade on today's Eastern date. A down alert
    ''' mirrors this with rising lows and the bar's low. Once AlertTrigered is set, this routine
    ''' does nothing more for that BarBreak.
    ''' </summary>
    Public Sub GetTrendAlert_Minute(ByVal TrendAlertType As String, ByRef BarBreak As BarBreakClass, ByRef mSecurity As SecurityClass)
        Dim mSymbol = mSecurity.Symbol
        With BarBreak
            If .AlertEnabled = True And .AlertTrigered = False Then
                If Right(TrendAlertType, 1) = "U" Then
                    If .DnBarNum >= BarbreakAlertNum And mSecurity.LastPrice > .LastBarHigh And _
                       Left(mSecurity.LastTradeTimeStr, 10).Replace("-", "") = Left(MySetting.EasternTimeClockLongStr, 8) Then
                        .AlertTrigered = True
                    End If
                Else
                    If .UpBarNum >= BarbreakAlertNum And mSecurity.LastPrice < .LastBarLow And _
                       Left(mSecurity.LastTradeTimeStr, 10).Replace("-", "") = Left(MySetting.EasternTimeClockLongStr, 8) Then
                        .AlertTrigered = True
                    End If
                End If
                If .AlertTrigered = True Then
                    ' Field order is type, symbol, price, update time, bar high, bar low, 10-bar
                    ' average length, 10-day volume average, DnBarNum, UpBarNum.
                    ' ProcessAlertMsg_Pattern reads these fields by these positions.
                    Dim str1 As String = TrendAlertType & SepComma & mSecurity.Symbol & SepComma & mSecurity.LastPrice & SepComma & mSecurity.LastUpDateTime & SepComma & .LastBarHigh & SepComma & .LastBarLow & SepComma & _
                                         .Last10BarAvgLength & SepComma & mSecurity.Last10DaysVolAvg & SepComma & .DnBarNum & SepComma & .UpBarNum
                    ' BeginInvoke queues the record onto the main form's thread, and this call
                    ' returns without waiting for the grids to update.
                    MainForm_ATM.BeginInvoke(New EventHandler(AddressOf ProcessAlertMsg_Pattern), str1)
                End If
            End If
        End With
    End Sub
    Public Sub GetBarBreakNum(ByRef mSecurity As SecurityClass, ByVal BarSize As String, ByRef BarList As List(Of Class_BarData))
        Dim BarCount As Integer = BarList.Count
        Dim StopUpBar As Boolean
        Dim StopDnBar As Boolean
        Dim today = Now()
        Dim currxx = today.ToString("yyyyMMddHHmm")
        Dim CurrWeek As Integer, LastBarWeek As Integer
        Dim CurrWeekStr As String, LastBarWeekStr As String
        Dim currxxLong As Long, BarEndTime As Long
        Dim BarData As BarBreakClass
        ' Each size code selects one BarBreak on the security. Any unknown code falls back to the
        ' one-minute one.
        If BarSize = "W" Then
            BarData = mSecurity.BarBreak_Weekly
        ElseIf BarSize = "D" Then
            BarData = mSecurity.BarBreak_Daily
        ElseIf BarSize = "m60" Then
            BarData = mSecurity.BarBreak_60min
        ElseIf BarSize = "m30" Then
            BarData = mSecurity.BarBreak_30min
        ElseIf BarSize = "m15" Then
            BarData = mSecurity.BarBreak_15min
        ElseIf BarSize = "m5" Then
            BarData = mSecurity.BarBreak_5min
        ElseIf BarSize = "m3" Then
            BarData = mSecurity.BarBreak_3min
        ElseIf BarSize = "m1" Then
            BarData = mSecurity.BarBreak_1min
        Else
            BarData = mSecurity.BarBreak_1min
        End If
        ' The goal is the high and low of the last completed bar. If the newest bar is still open,
        ' the bar before it is used instead.
        If BarCount > 1 Then '计算历史BarbreakLastBarLow,High
            With BarData
                If BarSize = "W" Then
                    ' The week number is zero-padded and prefixed with the year, so week 5 becomes
                    ' year&"05". This keeps the comparison numeric and in order across years.
                    ' Weeks start on Sunday and week 1 contains Jan 1.
                    CurrWeek = DatePart(DateInterval.WeekOfYear, today, Microsoft.VisualBasic.FirstDayOfWeek.Sunday, FirstWeekOfYear.Jan1)
                    CurrWeekStr = CurrWeek.ToString
                    If CurrWeekStr.Length = 1 Then
                        CurrWeekStr = "0" & CurrWeekStr
                    End If
                    CurrWeek = CLng(Left(currxx, 4) & CurrWeekStr)
                    LastBarWeek = DatePart(DateInterval.WeekOfYear, CDateFromLong(BarList(BarCount - 1).StartTime), Microsoft.VisualBasic.FirstDayOfWeek.Sunday,
                                         FirstWeekOfYear.Jan1)
                    LastBarWeekStr = LastBarWeek.ToString
                    If LastBarWeekStr.Length = 1 Then
                        LastBarWeekStr = "0" & LastBarWeekStr
                    End If
                    LastBarWeek = CLng(Left(BarList(BarCount - 1).StartTime, 4) & LastBarWeekStr)
                    If CurrWeek > LastBarWeek Then
                        .LastBarHigh = BarList(BarCount - 1).High
                        .LastBarLow = BarList(BarCount - 1).Low
                    Else
                        .LastBarHigh = BarList(BarCount - 2).High
                        .LastBarLow = BarList(BarCount - 2).Low
                    End If
                ElseIf BarSize = "D" Then
                    ' Daily bars always take the newest bar.
                    .LastBarHigh = BarList(BarCount - 1).High
                    .LastBarLow = BarList(BarCount - 1).Low
                Else
                    currxxLong = CLng(currxx)
                    ' Removing colons and spaces from EndTime must yield the same yyyyMMddHHmm
                    ' digits as currxx. If now is later than that end time, the newest bar has
                    ' closed and is used.
                    BarEndTime = CLng(BarList(BarCount - 1).EndTime.Replace(":", "").Replace(" ", ""))
                    If currxxLong > BarEndTime Then
                        .LastBarHigh = BarList(BarCount - 1).High
                        .LastBarLow = BarList(BarCount - 1).Low
                    Else
                        .LastBarHigh = BarList(BarCount - 2).High
                        .LastBarLow = BarList(BarCount - 2).Low
                    End If
                End If
            End With
        End If
        ' The counts walk back from the newest bar and stop at the first break. For example, highs
        ' 10,12,11,11,9 (oldest first) compare 9≤11, 11≤11, 11≤12, then 12>10, which gives
        ' DnBarNum 3.
        If BarCount >= 5 Then '计算最新历史BarbreakNum
            With BarData
                .DnBarNum = 0 : .UpBarNum = 0
                For i = BarCount - 1 To 1 Step -1
                    If Not StopDnBar Then
                        If BarList(i).High <= BarList(i - 1).High Then
                            .DnBarNum += 1
                        Else
                            Exit For
                        End If
                    End If

                Next
                For i = BarCount - 1 To 1 Step -1
                    If Not StopUpBar Then
                        If BarList(i).Low >= BarList(i - 1).Low Then
                            .UpBarNum += 1
                        Else
                            Exit For
                        End If
                    End If
                Next
                'Last10BarAver Length
                Dim k As Integer = 0 : .Last10BarAvgLength = 0 : Dim Sum As Single = 0
                ' This averages high minus low over at most the ten newest bars, never reaching
                ' bar 0. With five bars, k ends at 4.
                For i = BarCount - 1 To 1 Step -1
                    k += 1 : Sum = Sum + BarList(i).High - BarList(i).Low
                    If k >= 10 Then Exit For
                Next
                If k > 0 Then .Last10BarAvgLength = Sum / k
            End With
        End If
    End Sub
    ''' <summary>
    ''' This check prevents duplicate alerts: an alert already exists when both the bar index and
    ''' the type match.
    ''' </summary>
    Public Function AlertInList(ByVal i As Integer, ByVal AlertType As String, ByRef BarAlertList As List(Of Class_BarAlert)) As Boolean
        For k As Integer = 0 To BarAlertList.Count - 1
            If BarAlertList(k).BarNum_Alert = i AndAlso BarAlertList(k).AlertType = AlertType Then
                Return True
            End If
        Next
        Return False
    End Function
    ''' <summary>
    ''' This looks only at bar i. It needs more than three bars and i of at least 2. The result is
    ''' True whenever BarAlertList holds any entry, including entries added earlier or by other
    ''' calls.
    ''' </summary>
    Public Function STG_GetTrendAlert(ByRef i As Integer, ByRef BarSize As String, ByRef Bar As List(Of Class_BarData), ByRef BarAlertList As List(Of Class_BarAlert)) As Boolean
        Dim DnBarNum As Integer, UpBarNum As Integer, j As Integer
        Dim AlertType As String
        Dim LastXDay_High, LastXDay_Low As Single
        If Bar.Count > 3 Then
            If i < 2 Then Return False
            Dim Stop1 As Integer = 0, Stop2 As Integer = 0
            DnBarNum = 0 : UpBarNum = 0
            If Bar(i).StartTime = "20220323" Then
                iiii = 1
            End If
            ' An up case needs bar i to make a higher high. Its low must also sit less than a
            ' tenth of AL10 above the previous high, which rules out a wide gap up.
            If Bar(i).High > Bar(i - 1).High And Bar(i).Low - Bar(i - 1).High < Bar(i).AL10 / 10 Then
                ' The scan tolerates one break in the run of non-rising highs. At the first break,
                ' LastXDay_High is taken from the bar before it, and the second break ends the
                ' scan. LastXDay_High keeps the lowest high seen, and DnBarNum counts bars from
                ' both stretches.
                For j = i - 1 To 1 Step -1
                    If Bar(j).High <= Bar(j - 1).High Then
                        If LastXDay_High = 0 Then
                            LastXDay_High = Bar(j).High
                        Else
                            If LastXDay_High > Bar(j).High Then
                                LastXDay_High = Bar(j).High
                            End If
                        End If
                        DnBarNum += 1
                    Else
                        If Stop1 = 0 Then
                            LastXDay_High = Bar(j - 1).High : Stop1 = 1
                        Else
                            Exit For
                        End If
                    End If
                Next
                ' The alert needs at least four counted bars. Bar i-1 must not have risen, and it
                ' must sit at or below LastXDay_High.
                If DnBarNum >= 4 AndAlso Bar(i - 1).High <= Bar(i - 2).High Then
                    If Bar(i - 1).High <= LastXDay_High Then
                        AlertType = BarSize & "U"
                        If Not AlertInList(i, AlertType, BarAlertList) Then
                            Dim BarAlert As New Class_BarAlert
                            With BarAlert
                                .BarNum_Alert = i
                                .BarStartTime = Bar(i).StartTime
                                .AlertType = AlertType
                            End With
                            BarAlertList.Add(BarAlert)
                        End If
                    End If
                End If
            End If
            ' The down case mirrors the up case with lows. Unlike the up scan, the first break
            ' here only sets Stop2 and leaves LastXDay_Low as it was.
            If Bar(i).Low < Bar(i - 1).Low And Bar(i - 1).Low - Bar(i).High < Bar(i).AL10 / 10 Then
                For j = i - 1 To 1 Step -1
                    If Bar(j).Low >= Bar(j - 1).Low Then
                        If LastXDay_Low = 0 Then
                            LastXDay_Low = Bar(j).Low
                        Else
                            If LastXDay_Low < Bar(j).Low Then
                                LastXDay_Low = Bar(j).Low
                            End If
                        End If
                        UpBarNum += 1
                    Else
                        If Stop2 = 0 Then
                            Stop2 = 1
                        Else
                            Exit For
                        End If
                    End If
                Next
                If UpBarNum >= 4 AndAlso Bar(i - 1).Low >= Bar(i - 2).Low Then
                    If Bar(i - 1).Low >= LastXDay_Low Then
                        AlertType = BarSize & "D"
                        If Not AlertInList(i, AlertType, BarAlertList) Then
                            Dim BarAlert As New Class_BarAlert
                            With BarAlert
                                .BarNum_Alert = i
                                .BarStartTime = Bar(i).StartTime
                                .AlertType = AlertType
                            End With
                            BarAlertList.Add(BarAlert)
                        End If
                    End If
                End If
            End If
            If BarAlertList.Count > 0 Then
                Return True
            Else
                Return False
            End If
        Else
            Return False
        End If
    End Function
    ''' <summary>
    ''' A single pass over the whole list keeps running counts of non-rising highs and non-falling
    ''' lows from index 2 on. When a run of at least four ends, and the bar before the break
    ''' continued the run, an alert is added at the breaking bar's index. Example: highs
    ''' 10,9,9,8,7,6,8 count four non-rising highs from i=2 to i=5, then i=6 breaks with 6≤7 at i-1,
    ''' giving a U alert at 6.
    ''' </summary>
    Public Function STG_GetTrendAlert_1(ByRef BarSize As String, ByRef BarList As List(Of Class_BarData), ByRef BarAlertList As List(Of Class_BarAlert)) As Boolean
        Dim DnBarNum As Integer, UpBarNum As Integer, i As Integer, j As Integer, AlertType As String
        Dim AlertExisted_U As Boolean, AlertExisted_D As Boolean
        Dim BarCount As Integer = BarList.Count
        If BarCount > 3 Then
            DnBarNum = 0 : UpBarNum = 0
            For i = 0 To BarCount - 1
                If BarList(i).StartTime = "20220606" Then
                    iiii = 1
                End If
                If i >= 2 Then
                    If BarList(i).High <= BarList(i - 1).High Then
                        DnBarNum += 1
                        ' Dn0 is stored on the caller's bars, so calling this again on the same
                        ' list keeps adding to it.
                        BarList(i).Dn0 += 1
                    Else
                        If DnBarNum >= 4 Then
                            If BarList(i - 1).High <= BarList(i - 2).High Then
                                AlertType = BarSize & "U"
                                ' The flag ends True only if a matching entry is found, the same
                                ' test AlertInList makes.
                                For j = 0 To BarAlertList.Count - 1
                                    If BarAlertList(j).BarNum_Alert = i AndAlso BarAlertList(j).AlertType = AlertType Then '已经添加done
                                        AlertExisted_U = True
                                        Exit For
                                    Else
                                        AlertExisted_U = False
                                    End If
                                Next
                                If Not AlertExisted_U Then
                                    Dim BarAlert As New Class_BarAlert
                                    With BarAlert
                                        .BarNum_Alert = i
                                        .BarStartTime = BarList(i).StartTime
                                        .AlertType = AlertType
                                    End With
                                    BarAlertList.Add(BarAlert)
                                End If
                            End If
                        End If
                        ' A break always restarts the count, whether or not an alert was added.
                        DnBarNum = 0
                    End If
                    If BarList(i).Low >= BarList(i - 1).Low Then
                        UpBarNum += 1
                    Else
                        If UpBarNum >= 4 Then
                            If BarList(i - 1).Low >= BarList(i - 2).Low Then
                                AlertType = BarSize & "D"
                                For j = 0 To BarAlertList.Count - 1
                                    If BarAlertList(j).BarNum_Alert = i AndAlso BarAlertList(j).AlertType = AlertType Then
                                        AlertExisted_D = True
                                        Exit For
                                    Else
                                        AlertExisted_D = False
                                    End If
                                Next
                                If Not AlertExisted_D Then
                                    Dim BarAlert As New Class_BarAlert
                                    With BarAlert
                                        .BarNum_Alert = i
                                        .BarStartTime = BarList(i).StartTime
                                        .AlertType = AlertType
                                    End With
                                    BarAlertList.Add(BarAlert)
                                End If
                            End If
                        End If
                        ' As with the highs, any break resets the low count to zero.
                        UpBarNum = 0
                    End If
                End If
            Next
            If BarAlertList.Count > 0 Then
                Return True
            Else
                Return False
            End If
        Else
            Return False
        End If
    End Function
End Module
