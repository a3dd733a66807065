' Loads historical price bars for a symbol and bar size from a data server and keeps their newest
' bar current from live quotes. A request goes out through ReqHSTData and ReqHSTDataFromServer.
' The reply text reaches ProcessHSTMsg, which splits it into bar, news, restructure and earnings
' lists. TransferBarListToHST then stores these in the matching AllHSTList entry, computes
' averages, bands and strategy alerts, and calls UpdateHSTBar. After that, UpdateHSTBar runs for
' each new quote, extending the last bar or appending one, and it uses the history's DataReady
' flag to drop quotes while an update is in progress.
Imports System.Linq.Enumerable
Imports CSharpAPI_Lib
Imports CSharpAPI_Lib.Class_HST
Imports CSharpAPI_Lib.Class_StrategyResult
Imports Microsoft.Web.WebView2.Core

Module HST_Module
  ''' <summary>
  ''' Pending requests, read back as HSTReqClass. ProcessHSTMsg removes every entry with the replied
  ''' symbol and bar size. Collection indices start at 1.
  ''' </summary>
  Public HSTReqWaitList As New Collection
  Public HSTWaitList As New List(Of HSTReqClass)
  ''' <summary>
  ''' ProcessHSTMsg and TransferBarListToHST each declare a local of this name, so neither of them
  ''' reads or writes this field.
  ''' </summary>
  Public HSTStr As String = ""
  ''' <summary>
  ''' ReqHSTData clears this flag. ProcessHSTMsg sets it once a reply has been handled that has the
  ''' end marker, a header of at least two fields and a known symbol, whether or not the reply held
  ''' any bars.
  ''' </summary>
  Public HSTReqFinished As Boolean
  ''' <summary>
  ''' Holds the bar most recently built by UpdateHSTBar for a new day, week or minute period. It
  ''' stays set even when that bar failed the positive-price check and was not added. Procedures
  ''' that declare their own NewBar leave it alone.
  ''' </summary>
  Public NewBar As Class_BarData

  ''' <summary>
  ''' The finished flag is reset first so callers can wait for ProcessHSTMsg to set it again. The
  ''' request's fields are then passed on unchanged.
  ''' </summary>
  Public Sub ReqHSTData(ByRef MyHstReq As HSTReqClass)
    HSTReqFinished = False
    With MyHstReq
      ReqHSTDataFromServer(.Symbol, .BarSize, .startDate, .endDate, .totalDays, .totalreqBarNum, .ExtHrs)
    End With
  End Sub

  ''' <summary>
  ''' Symbols that start with "CA." in any letter case go to the HS_CA host and all others go to
  ''' HS_US. A symbol shorter than three characters sends nothing, which leaves HSTReqFinished
  ''' False.
  ''' </summary>
  Public Sub ReqHSTDataFromServer(Symbol As String, BarSize As String, StartDate As Long, EndDate As Long, TotalDays As Integer, TotalReqBarNum As Integer, ExtHrs As Boolean)
    If Symbol.Length >= 3 Then
      If Symbol.Substring(0, 3).ToUpper = "CA." Then
        DataCommWithServer_HS_Http.ReqHSTDataFromServer_Http("http://" + HS_CA.IP_W + ":" & HS_CA.Port_Http & "/", Symbol, BarSize, StartDate, EndDate, TotalDays, TotalReqBarNum, ExtHrs)
      Else
        DataCommWithServer_HS_Http.ReqHSTDataFromServer_Http("http://" + HS_US.IP_W + ":" & HS_US.Port_Http & "/", Symbol, BarSize, StartDate, EndDate, TotalDays, TotalReqBarNum, ExtHrs)
      End If
    End If
  End Sub

  ''' <summary>
  ''' Merges the security's latest quote into the history. Depending on BarSize it either updates
  ''' the last bar or appends a new one. It then refreshes the last bar's averages, runs the
  ''' strategy scripts and redraws matching charts. When L1DataType is "P" and MyHST.ExtMKT is set,
  ''' the minute-bar step is skipped, but daily and weekly bars still update.
  ''' </summary>
  Public Sub UpdateHSTBar(ByRef MyHST As Class_HST, ByRef mSecurity As SecurityClass, L1DataType As String)
    ' Nothing happens for a missing or non-realtime history, or before the security has received
    ' its price info.
    If MyHST Is Nothing OrElse Not MyHST.IsRealTime OrElse Not mSecurity.Got_P_Info Then Return
    Dim NewBarIsAdded As Boolean = False
    Dim LastBarIsUpdated As Boolean = False
    Try
      Dim BarSize As String = MyHST.BarSize
      ' DataReady acts as a busy flag. A quote that arrives while it is False is dropped. The flag
      ' is cleared below before any bar changes, and set again after the bar work or in the Catch
      ' block.
      If Not MyHST.DataReady Then Return
      Dim LastPrice As Single = mSecurity.LastPrice
      If LastPrice <= 0 Then Return
      If mSecurity.Symbol = "US.LABU" Then iiii = 1
      Dim L1_date As String = ""
      Dim L1_Time As String = ""
      Dim Lastbar_EndDateStr As String = ""
      Dim Lastbar_EndTimeStr As String = ""

      ' LastTradeTimeStr is read as "yyyy-MM-dd HH:mm:ss". The dashes are stripped to give an
      ' eight-digit yyyyMMdd, and the second token must hold at least six characters of time.
      If mSecurity.LastTradeTimeStr.Length <= 16 Then Return
      Dim xx = Split(mSecurity.LastTradeTimeStr, " ")
      L1_date = Replace(xx(0), "-", "")
      If xx.Length > 1 Then L1_Time = xx(1)
      If L1_date.Length < 8 Or L1_Time.Length < 6 Then Return
      MyHST.DataReady = False
      Dim LastBar As Class_BarData
      ' With no bars yet, a daily-style bar is seeded from the day's open, high, low and volume.
      ' If any of its prices is not positive it is not added, but it still serves as LastBar for
      ' the comparisons below.
      If MyHST.Bars.Count > 0 Then
        LastBar = MyHST.Bars.Item(MyHST.Bars.Count - 1)
      Else
        LastBar = New Class_BarData
        With LastBar
          .StartTime = L1_date
          .EndTime = L1_date
          .Open = mSecurity.OpenPrice
          .Close = LastPrice
          .High = mSecurity.DayHigh
          .Low = mSecurity.DayLow
          .Volume = mSecurity.Volume
          ' A missing open price is replaced by the last price only when the quote's date equals
          ' the machine's current local date.
          If .Open <= 0 And L1_date = Now.ToString("yyyyMMdd") Then
            .Open = LastPrice
          End If
          If .Open > 0 And .Close > 0 And .High > 0 And .Low > 0 Then
            MyHST.Bars.Add(LastBar)
            NewBarIsAdded = True
          Else
            Dim Zhaxie As Integer = 1
          End If
        End With
      End If


      ' The last bar's EndTime is "yyyyMMdd" for daily and weekly bars and "yyyyMMdd HH:mm" for
      ' minute bars. Slashes are removed, so a slashed date reduces to the same digits.
      xx = Split(LastBar.EndTime, " ")
      Lastbar_EndDateStr = Replace(xx(0), "/", "")
      If Lastbar_EndDateStr = "//" Then
        iiii = 1
        Return
      End If
      If xx.Length > 1 Then Lastbar_EndTimeStr = xx(1)
      ' Comparing yyyyMMdd values as numbers keeps calendar order. A quote dated after the last
      ' bar's end date starts a new daily bar, and an equal or earlier one updates the last bar.
      If BarSize = "D" Then
        If CLng(L1_date) > CLng(Lastbar_EndDateStr) Then
          NewBar = New Class_BarData
          With NewBar
            .StartTime = L1_date
            .EndTime = L1_date
            .Open = mSecurity.OpenPrice
            .Close = LastPrice
            .High = mSecurity.DayHigh
            .Low = mSecurity.DayLow
            .Volume = mSecurity.Volume
            If .Open <= 0 And L1_date = Now.ToString("yyyyMMdd") Then
              .Open = LastPrice
            End If
            If .Open > 0 And .Close > 0 And .High > 0 And .Low > 0 Then
              MyHST.Bars.Add(NewBar)
              NewBarIsAdded = True
            Else
              Dim Zhaxie As Integer = 1
            End If
          End With
        Else
          ' Within the same day, the bar takes the quote's cumulative day volume instead of adding
          ' to it. The whole update is skipped while the day volume is still zero.
          With LastBar
            If mSecurity.Volume > 0 Then
              .Close = LastPrice
              If LastPrice > .High Then .High = LastPrice
              If LastPrice < .Low And LastPrice > 0 Then .Low = LastPrice
              .Volume = mSecurity.Volume
            End If
          End With
          LastBarIsUpdated = True
        End If
      ElseIf BarSize = "W" Then
        If mSecurity.Symbol = "CA.TD" Then Dim iiii As Integer = 1
        ' Weeks are keyed as the year followed by the two-digit week number, with Sunday as the
        ' first day. A new weekly bar starts when the quote's key is larger than the last bar's
        ' key. For example, week 7 of year Y gives Y & "07", which sorts below week 10's Y & "10"
        ' only because of the zero padding.
        Dim L1_WeekofYr As Integer = DatePart(DateInterval.WeekOfYear, CDateFromLong(L1_date), FirstDayOfWeek.Sunday)
        Dim L1_WeekofYrStr As String = L1_WeekofYr.ToString
        If L1_WeekofYrStr.Length = 1 Then L1_WeekofYrStr = "0" + L1_WeekofYrStr
        Dim L1_Yr As Integer = CLng(Left(L1_date, 4) + L1_WeekofYrStr)
        'Calculate week# of LastBar endtime 
        If Lastbar_EndDateStr = "//" Then
          iiii = 1
          Return
        End If

        Dim Lastbar_WeekofYr As Integer = DatePart(DateInterval.WeekOfYear, CDateFromLong(Lastbar_EndDateStr), FirstDayOfWeek.Sunday)
        Dim Lastbar_WeekofYrStr As String = Lastbar_WeekofYr.ToString
        If Lastbar_WeekofYrStr.Length = 1 Then Lastbar_WeekofYrStr = "0" + Lastbar_WeekofYrStr
        Dim Lastbar_Yr As Integer = CLng(Left(Lastbar_EndDateStr, 4) + Lastbar_WeekofYrStr)
        If L1_Yr > Lastbar_Yr Then
          NewBar = New Class_BarData
          With NewBar
            .StartTime = L1_date
            .EndTime = L1_date
            .Open = mSecurity.OpenPrice
            .Close = LastPrice
            .High = mSecurity.DayHigh
            .Low = mSecurity.DayLow
            .Volume = mSecurity.Volume
            If .Open <= 0 And L1_date = Now.ToString("yyyyMMdd") Then
              .Open = LastPrice
            End If
            ' Before the positive-price check, a new week bar is patched so that High is at least
            ' Close, Low falls back to Open and Volume falls back to the last trade size.
            If .High < .Close Then .High = .Close
            If .Low <= 0 Then .Low = .Open
            If .Volume <= 0 Then .Volume = mSecurity.LastSize
            If .Open > 0 And .Close > 0 And .High > 0 And .Low > 0 Then
              MyHST.Bars.Add(NewBar)
              NewBarIsAdded = True
            Else
              Dim Zhaxie As Integer = 1
            End If
          End With
        Else
          ' Within the same week, EndTime moves to the quote's date, and High and Low widen with
          ' both the day's range and the last price.
          With LastBar
            .EndTime = L1_date
            .Close = LastPrice
            If mSecurity.DayHigh > .High Then .High = mSecurity.DayHigh
            If LastPrice > .High Then .High = LastPrice
            If mSecurity.DayLow < .Low And mSecurity.DayLow > 0 Then .Low = mSecurity.DayLow
            If LastPrice < .Low And LastPrice > 0 Then .Low = LastPrice
            ' Volume grows by the change in the day's cumulative volume since the previous call,
            ' which is stored as Volume_Old below. For example, a Volume_Old of 10000 and a new
            ' day volume of 10600 adds 600. On the first call Volume_Old is 0, so nothing is
            ' added.
            If MyHST.Volume_Old > 0 Then
              .Volume = .Volume + (mSecurity.Volume - MyHST.Volume_Old)
            End If
            If .Low = 0 Then .Low = .Open
          End With
          LastBarIsUpdated = True
        End If


      ElseIf BarSize.Substring(0, 1) = "m" And Not (L1DataType = "P" And MyHST.ExtMKT) Then

        ' Minute bars are handled for any BarSize beginning with "m". Any other size, or a "P"
        ' update on an extended-market history, leaves the bars unchanged.
        Dim L1_Hour = "00"
        Dim L1_min5 = "00"
        Dim Lastbar_EndHour = "00"
        Dim Lastbar_EndMin5 = "00"


        Dim L1_timestr() As String = Split(L1_Time, ":")
        L1_Hour = L1_timestr(0).Trim
        L1_min5 = L1_timestr(1).Trim
        ' If the last bar's EndTime has no clock part, as with a seeded daily bar, the minute bars
        ' are left unchanged.
        If InStr(Lastbar_EndTimeStr, ":") > 0 Then
          Dim Lastbar_timestr() As String = Split(Lastbar_EndTimeStr, ":")
          Lastbar_EndHour = Lastbar_timestr(0).Trim
          Lastbar_EndMin5 = Lastbar_timestr(1).Trim

          ' Both sides are yyyyMMddHHmm numbers. A quote whose minute has reached the last bar's
          ' end minute opens a new bar, so a bar ending at 10:05 stops taking quotes at 10:05:00.
          If CLng(L1_date + L1_Hour + L1_min5) >= CLng(Lastbar_EndDateStr + Lastbar_EndHour + Lastbar_EndMin5) Then
            NewBar = New Class_BarData
            Dim BarBreak As BarBreakClass
            ' Sizes other than m60, m30 and m15 share the 5-minute break object. Its alert flag is
            ' reset and GetBarBreakNum runs before the new bar is appended, so that call sees only
            ' the bars that already existed.
            If BarSize = "m60" Then
              BarBreak = mSecurity.BarBreak_60min
            ElseIf BarSize = "m30" Then
              BarBreak = mSecurity.BarBreak_30min
            ElseIf BarSize = "m15" Then
              BarBreak = mSecurity.BarBreak_15min
            Else
              BarBreak = mSecurity.BarBreak_5min
            End If
            BarBreak.AlertTrigered = False
            GetBarBreakNum(mSecurity, BarSize, MyHST.Bars)

            ' The number after "m" is the period in minutes, for example 15 for "m15".
            Dim BarMin As Integer = CInt(BarSize.Substring(1))
            Dim L1_br_StartHour As String
            Dim L1_br_StartMin As String
            Dim L1_br_EndHour As String
            Dim L1_br_EndMin As String
            Dim L1_br_StartTime As String = L1_date
            Dim L1_br_EndTime As String = L1_date

            L1_br_StartHour = L1_Hour
            ' The start minute is floored to a multiple of the period, and the end is one period
            ' later. The end rolls into the next hour and, past hour 23, into the next day.
            ' Example: a 10:47 quote on m15 gives Int(47/15)=3, so the start is 10:45 and the end
            ' minute is 60, which becomes 11:00.
            L1_br_StartMin = (Int(CInt(L1_min5) / BarMin) * BarMin).ToString
            L1_br_EndHour = L1_Hour
            L1_br_EndMin = (CInt(L1_br_StartMin) + BarMin).ToString
            If CInt(L1_br_EndMin) >= 60 Then
              L1_br_EndMin = "00"
              L1_br_EndHour = (CInt(L1_br_EndHour) + 1).ToString
              If CInt(L1_br_EndHour) >= 24 Then
                L1_br_EndHour = "00"
                L1_br_EndTime = CDateFromLong(L1_date).AddDays(1).ToString("yyyyMMdd")
              End If
            End If
            ' Single digits are padded so StartTime and EndTime keep the "yyyyMMdd HH:mm" form
            ' that the minute comparison above splits and parses.
            If L1_br_StartHour.Length = 1 Then L1_br_StartHour = "0" + L1_br_StartHour
            If L1_br_StartMin.Length = 1 Then L1_br_StartMin = "0" + L1_br_StartMin
            If L1_br_EndHour.Length = 1 Then L1_br_EndHour = "0" + L1_br_EndHour
            If L1_br_EndMin.Length = 1 Then L1_br_EndMin = "0" + L1_br_EndMin


            ' A new minute bar starts flat at the last price. Its volume is the security's own
            ' volume change since its Volume_Old, not the history's Volume_Old.
            With NewBar
              .StartTime = L1_br_StartTime + " " + L1_br_StartHour + ":" + L1_br_StartMin
              .EndTime = L1_br_EndTime + " " + L1_br_EndHour + ":" + L1_br_EndMin
              .Open = LastPrice
              .Close = LastPrice
              .High = LastPrice
              .Low = LastPrice
              .Volume = mSecurity.Volume - mSecurity.Volume_Old
              If .Open > 0 And .Close > 0 And .High > 0 And .Low > 0 Then
                MyHST.Bars.Add(NewBar)
                NewBarIsAdded = True
              Else
                Dim Zhaxie As Integer = 1
              End If
            End With
          Else
            ' Inside the current period, Close follows the quote, High and Low widen, and volume
            ' adds the security's volume change since its Volume_Old.
            With LastBar
              .Close = LastPrice
              If LastPrice > .High Then .High = LastPrice
              If LastPrice < .Low And LastPrice > 0 Then .Low = LastPrice
              .Volume += (mSecurity.Volume - mSecurity.Volume_Old)
            End With
            LastBarIsUpdated = True
          End If
        End If
      Else
        'Bar No Change
      End If

      With MyHST
        .BarSize = MyHST.BarSize
        If .BarSize = "m5" And mSecurity.Symbol = "US.TQQQ" Then iiii = 1
        ' These snapshots feed the weekly volume increment on the next call.
        .Volume_Old = mSecurity.Volume
        .LastPrice_Old = LastPrice
      End With


      ' The busy flag is released before the indicator and strategy work, so only the bar edits
      ' above are guarded. CalLastBarAvgBBD is told whether a bar was appended, and it receives
      ' each average's enabled flag and period along with the band settings.
      MyHST.DataReady = True
      CalLastBarAvgBBD(NewBarIsAdded, MyHST.Bars, MyHST.Avg1Enabled, MyHST.Avg1Ts, MyHST.Avg2Enabled, MyHST.Avg2Ts, MyHST.Avg3Enabled, MyHST.Avg3Ts, MyHST.Avg4Enabled, MyHST.Avg4Ts, MyHST.Avg5Enabled, MyHST.Avg5Ts, MyHST.BBEnabled, MyHST.BBTs, MyHST.BBRatio)

      ' The bar-length and volume averages over 5, 10, 20 and 30 bars are computed for the last
      ' bar only. This happens only when the history's flags ask for them and only if strategies
      ' exist.
      If MyHST.STG_List.Count > 0 Then
        Dim LastBarIndex = MyHST.Bars.Count - 1

        Dim LastBar2 = MyHST.Bars.Item(LastBarIndex)
        If MyHST.HasAL5 Then LastBar2.AL5 = GetAvgBarLength_SingleBar(MyHST.Bars.Count - 1, MyHST.Bars, 5)
        If MyHST.HasAL10 Then LastBar2.AL10 = GetAvgBarLength_SingleBar(MyHST.Bars.Count - 1, MyHST.Bars, 10)
        If MyHST.HasAL20 Then LastBar2.AL20 = GetAvgBarLength_SingleBar(MyHST.Bars.Count - 1, MyHST.Bars, 20)
        If MyHST.HasAL30 Then LastBar2.AL30 = GetAvgBarLength_SingleBar(MyHST.Bars.Count - 1, MyHST.Bars, 30)
        If MyHST.HasAV20 Then LastBar2.AV20 = GetAvgVol_SingleBar(MyHST.Bars.Count - 1, MyHST.Bars, 20)


        ' For every strategy entry, the last bar and its indicators are pushed into the script
        ' control through "UpdateNewBar", so that push repeats once per strategy. CalSTG_SingleBar
        ' then evaluates the bar only when its index exceeds that strategy's MaxBarNumBeforeN.
        For i As Integer = 0 To MyHST.STG_List.Count - 1
          If MyHST.SC_HST IsNot Nothing Then
            If mSecurity.Symbol = "US.QQQ" Then
              Dim myL As Single = LastBar2.Low
              Dim myAaver As Single = LastBar2.Avg3
              Dim myAL30 As Single = LastBar2.AL30
              iiii = 1
            End If
            iiii = 1
            MyHST.SC_HST.Run("UpdateNewBar", NewBarIsAdded, LastBarIndex, LastBar2.StartTime, LastBar2.EndTime, LastBar2.Volume, LastBar2.High, LastBar2.Low, LastBar2.Open, LastBar2.Close, LastBar2.Avg1, LastBar2.Avg2, LastBar2.Avg3, LastBar2.Avg4, LastBar2.Avg5, LastBar2.AL5, LastBar2.AL10, LastBar2.AL20, LastBar2.AL30, LastBar2.AV20, mSecurity.Symbol)
            If MyHST.BarSize = "D" And mSecurity.Symbol = "US.LICY" Then iiii = 1
            If LastBarIndex > MyHST.STG_List(i).MaxBarNumBeforeN Then CalSTG_SingleBar(MyHST.SC_HST, LastBarIndex, MyHST.STG_List(i), BarSize, MyHST.BarAlertList, LastBarIndex, mSecurity.Symbol, MyHST.Bars(LastBarIndex).StartTime, True, MyHST.ReqUser)
          End If
        Next
      End If
      ' A chart matches when its symbol, upper-cased, equals the history's symbol and its bar size
      ' is the same. Each matching chart gets the quote fields and a redraw of its info. Its bars
      ' are extended or refreshed only when UpDateEnable is True, and its InUpDating flag is
      ' cleared either way.
      For Each item As CandleChart In allChartList
        If item.Symbol Is Nothing Then
          Continue For
        End If
        If item.Symbol.ToUpper = MyHST.Symbol And item.BarSize = MyHST.BarSize Then
          item.LastPrice = mSecurity.LastPrice
          item.Change = mSecurity.Change
          item.BidPrice = mSecurity.BidPrice
          item.AskPrice = mSecurity.AskPrice
          item.DrawChartInfo()
          If item.UpDateEnable = True Then
            If NewBarIsAdded Then
              item.AfterAddNewBar()
            ElseIf LastBarIsUpdated Then
              item.AfterUpdateNewBar()

            End If
          End If
          item.InUpDating = False
        End If

      Next
    Catch ex As Exception
      ' Any exception ends the update but sets the busy flag back, so later quotes are still
      ' processed.
      MyHST.DataReady = True
    End Try
  End Sub

  ''' <summary>
  ''' Applies the latest quote to the chart's last bar, which must exist. Minute and weekly bars add
  ''' the volume change since Chart.oldVolume, which this routine does not update. Daily bars take
  ''' the cumulative day volume.
  ''' </summary>
  Public Sub RefreshLastBar(ByRef Chart As CandleChart, ByRef SecurityL1 As SecurityClass, BarSize As String)
    Dim LastPrice As Single = SecurityL1.LastPrice
    With Chart.HST.Bars.Item(Chart.HST.Bars.Count - 1)
      .Close = LastPrice
      If LastPrice > .High Then .High = LastPrice
      If LastPrice < .Low Then .Low = LastPrice
      If BarSize.Substring(0, 1) = "m" Or BarSize = "W" Then
        .Volume = .Volume + SecurityL1.Volume - Chart.oldVolume
      ElseIf BarSize = "D" Then
        .Volume = SecurityL1.Volume
      End If
    End With
  End Sub

  ''' <summary>
  ''' Parses one reply. The expected form is "HST_Msg" plus one separator character, then a
  ''' "Symbol,BarSize,..." header, then "^^^^", then a body ending in "!ENDHSTMSG!". The body splits
  ''' on "####" into restructure lines, bar lines and news lines. Replies that lack the end marker,
  ''' have a short header or name an unknown symbol are ignored and leave the wait list untouched.
  ''' </summary>
  Public Sub ProcessHSTMsg(sender As String, e As EventArgs)
    Dim HSTStr As String = sender.ToString
    If InStr(HSTStr, "CA.PEX") > 0 Then iiii = 1
    Dim p As Integer = InStrRev(HSTStr, "!ENDHSTMSG!")
    Dim I1 As Integer
    If p <= 0 Then Exit Sub
    If Left(HSTStr, 7) = "HST_Msg" Then
      ' Mid from position 9 drops the seven-character tag and the one character after it.
      HSTStr = Mid(HSTStr, 9)
    End If
    HSTStr = Replace(HSTStr, "!ENDHSTMSG!", "")
    Dim ss = Split(HSTStr, "^^^^")
    Dim ss1 = Split(ss(0), ",")
    If ss1.Length < 2 Then Exit Sub
    Dim Symbol As String = ss1(0)
    Dim BarSize As String = ss1(1)
    Dim mSecurity As SecurityClass = GetSecurityFromSymbol(Symbol, True)
    If mSecurity Is Nothing Then Exit Sub
    Dim CompanyName As String = mSecurity.CompanyName
    If ss(1).Length > 0 Then
      Dim ss2 = Split(ss(1), "####")
      ' With fewer than three "####" sections no bars are stored, but the wait list is still
      ' cleared below.
      If ss2.Length >= 3 Then
        Dim ss2_1() As String = Split(ss2(1), vbCrLf)
        ' Sections 0 and 1 are rejoined because the daily and weekly parser reads its bars from
        ' the part after the first "####".
        Dim HSTStr1 As String = ss2(0) + "####" + ss2(1)
        Dim HSTStr2 As String = ss2(2)

        Dim Bars As New List(Of Class_BarData)
        Dim RS_List As New List(Of Class_Restruct)
        Dim News_List As New List(Of NewsClass)
        Dim ER_List As New List(Of String)

        If BarSize = "D" Or BarSize = "W" Then
          GetDailyOrWeeklyBarList_SW(HSTStr1, Bars, 0)
        Else
          If ss1.Length >= 2 Then
            ' Intraday lines need at least nine comma fields: 1 start, 2 end, 3 open, 4 high, 5
            ' low, 6 close, 7 volume, 8 trades. Field 0 is ignored, and a line whose end time
            ' evaluates to zero is dropped.
            For I1 = 0 To ss2_1.Length - 1
              ss1 = Split(ss2_1(I1), ",")
              If ss1.Length >= 9 Then
                If Val(ss1(2)) <> 0 Then
                  Dim NewBar As New Class_BarData
                  With NewBar
                    .StartTime = ss1(1)
                    .EndTime = ss1(2)
                    .Open = ss1(3)
                    .High = ss1(4)
                    .Low = ss1(5)
                    .Close = ss1(6)
                    .Volume = ss1(7)
                    .Trades = ss1(8)
                  End With
                  Bars.Add(NewBar)
                End If

              End If
            Next
          End If

        End If
        ' The news, restructure and earnings lists are built, and the history is replaced, only
        ' when at least one bar was parsed.
        If Bars.Count > 0 Then
          Dim ss3 As String()
          Dim ss4 As String()
          News_List.Clear()
          If HSTStr2.Length > 0 Then
            ss3 = Split(HSTStr2, vbCrLf)
            If ss3.Length > 0 Then
              For I1 = 0 To ss3.Length - 1
                ss4 = Split(ss3(I1), ",")
                ' News lines need six fields: 1 is the publish time, 2 the type, 3 the title, and
                ' 5 an item id that is appended to the configured news site path. Fields 0 and 4
                ' are not used.
                If ss4.Length >= 6 Then
                  Dim NN As New NewsClass
                  With NN
                    .TimePublished = ss4(1)
                    .NewsType = ss4(2)
                    .NewsTitle = ss4(3)
                    .NewsLink = My.Settings.NewsSite_SW & "/News/Item/" + ss4(5)
                  End With
                  News_List.Add(NN)
                End If
              Next
            End If
          End If
          RS_List.Clear()
          If ss2(0).Length > 0 Then
            Dim ss5 = Split(ss2(0), vbCrLf)
            If ss5.Length > 0 Then
              For I1 = 0 To ss5.Length - 1
                ss4 = Split(ss5(I1), ",")
                ' Restructure lines give the date, new symbol, old symbol, old shares and new
                ' shares in fields 1 to 5. A blank or non-numeric share count becomes 1, so a line
                ' with both counts missing reads as 1:1.
                If ss4.Length >= 6 Then
                  Dim NRS As New Class_Restruct
                  With NRS
                    .RS_Date = ss4(1)
                    .NewSymbol = ss4(2)
                    .OldSymbol = ss4(3)
                    If ss4(4).Length > 0 AndAlso IsNumeric(ss4(4)) Then
                      .OldShares = CDec(ss4(4))
                    Else
                      .OldShares = 1
                    End If
                    If ss4(5).Length > 0 AndAlso IsNumeric(ss4(5)) Then
                      .NewShares = CDec(ss4(5))
                    Else
                      .NewShares = 1
                    End If

                  End With
                  RS_List.Add(NRS)
                End If
              Next
            End If
          End If
          ER_List.Clear()
          ' The earnings list holds at most one entry, the security's stored earnings date.
          If mSecurity.Earnings_Date.Length > 0 Then
            ER_List.Add(mSecurity.Earnings_Date)
          End If
          TransferBarListToHST(Bars, RS_List, News_List, ER_List, mSecurity, BarSize, CompanyName)
        End If
      End If
    End If
    ' Pending requests for this symbol and bar size are removed by walking from Count down to 1.
    ' The walk goes backwards because Collection is 1-based and removing an item shifts the ones
    ' after it.
    HSTReqFinished = True
    Dim HSTSym_Size As String = Symbol + "^^^" + BarSize
    Dim MyHSTReq As HSTReqClass
    Dim xx As Integer = HSTReqWaitList.Count
    For I1 = xx To 1 Step -1
      MyHSTReq = HSTReqWaitList.Item(I1)
      If MyHSTReq.Symbol = Symbol And MyHSTReq.BarSize = BarSize Then
        HSTReqWaitList.Remove(I1)
      End If
    Next
  End Sub

  ''' <summary>
  ''' Reads the bar lines after the first "####" of the text, which must contain that separator. A
  ''' line with nine or more fields becomes a bar only if its date in field 1 is greater than the
  ''' previous such line's date. LastDate is reset on every such line, so each line is compared only
  ''' with the one before it. High, low and open come from fields 3, 4 and 5, blanks in fields 4 to
  ''' 8 become 0, and bars with zero volume are dropped.
  ''' </summary>
  Public Sub GetWeeklyBarList_PG(ByRef Str_RS_PT As String, ByRef BarDataList As List(Of Class_BarData), RS As Integer)
    Dim NewBar As Class_BarData
    Dim ss As String()
    Dim ss2 As String()
    Dim ss3 As String()
    Dim ss4 As String() = Split(Str_RS_PT, "####")
    ss3 = Split(ss4(0), vbCrLf)
    ss2 = Split(ss4(1), vbCrLf)
    Dim LastDate As Long
    Dim Currentdate As Long
    If ss2 Is Nothing = False Then
      If ss2.Length > 0 Then
        For I As Integer = 0 To ss2.Length - 1
          ss = Split(ss2(I), ",")
          If ss.Length >= 9 Then
            Currentdate = ss(1)
            If Currentdate > LastDate Then
              NewBar = New Class_BarData
              With NewBar
                For index As Integer = 4 To 8
                  If ss(index) = "" Then
                    ss(index) = "0"
                  End If
                Next

                .StartTime = Currentdate.ToString
                .EndTime = CLng(ss(2))
                .Open = ss(5)
                .High = ss(3)
                .Low = ss(4)
                .Close = ss(6)
                .Volume = ss(7)
                .Trades = ss(8)

              End With
              If NewBar.Volume > 0 Then
                BarDataList.Add(NewBar)
              End If
            End If

            LastDate = Currentdate
          End If
        Next
      End If
    End If
  End Sub

  ''' <summary>
  ''' Rolls daily lines into weekly bars. A line starts a new bar when its week-of-year number,
  ''' counted with Sunday first, differs from that of the last accepted line; otherwise it is folded
  ''' into the current bar. Dates must strictly increase, and a line that is not later than the last
  ''' accepted one is skipped without moving LastDate. Example: three lines in one week with volumes
  ''' 100, 200 and 300 give one bar with volume 600, the first line's open and the third line's
  ''' close.
  ''' </summary>
  Public Sub GetWeeklyBarList_SW(ByRef Str_RS_PT As String, ByRef BarDataList As List(Of Class_BarData), RS As Integer)
    ' This first bar is never added to the list. The -1 week below forces a fresh bar on the first
    ' accepted line.
    Dim BarData As New Class_BarData
    Dim ss As String()
    Dim ss2 As String()
    Dim ss3 As String()
    Dim ss4 As String() = Split(Str_RS_PT, "####")
    ss3 = Split(ss4(0), vbCrLf)
    ss2 = Split(ss4(1), vbCrLf)
    Dim LastDate As Long
    Dim Currentdate As Long
    Dim TradeDate_LastWeofYr As Integer = -1
    Dim TradeDate_CurrentWeofYr As Integer
    If ss2 Is Nothing Then Exit Sub
    If ss2.Length = 0 Then Exit Sub
    For I As Integer = 0 To ss2.Length - 1
      If ss2(I).Length <= 0 Then Continue For

      ss = Split(ss2(I), ",")
      If ss.Length < 9 Then Continue For
      Currentdate = ss(1)
      If Currentdate = "20220912" Then
        iiii = 1
      End If
      If Currentdate > LastDate Then
        TradeDate_CurrentWeofYr = DatePart(DateInterval.WeekOfYear, CDateFromLong(Currentdate.ToString), FirstDayOfWeek.Sunday)
        If TradeDate_CurrentWeofYr <> TradeDate_LastWeofYr Then
          TradeDate_LastWeofYr = TradeDate_CurrentWeofYr
          BarData = New Class_BarData
          BarDataList.Add(BarData)
        End If
        With BarData
          For index As Integer = 3 To 8
            If ss(index) = "" Then
              ss(index) = "0"
            End If
          Next
          ' StartTime is set only from the first day of the week, while EndTime moves to each
          ' later day.
          If .StartTime.Length = 0 Or .StartTime = "" Then
            .StartTime = Currentdate.ToString
          End If
          .EndTime = Currentdate.ToString
          ' Open takes the first nonzero open in the week. High and Low treat a current value of 0
          ' as unset, so the first day's values are taken as they are.
          If .Open = 0 Then
            .Open = CSng(ss(3))
          End If
          If CSng(ss(4)) > .High Or .High = 0 Then
            .High = CSng(ss(4))
          End If
          If CSng(ss(5)) < .Low Or .Low = 0 Then
            .Low = CSng(ss(5))
          End If
          .Close = CSng(ss(6))
          ' Volume and trades are summed across the week's days.
          .Volume = CLng(ss(7)) + .Volume
          .Trades = CLng(ss(8)) + .Trades
        End With
        LastDate = Currentdate



      End If
    Next

  End Sub

  ''' <summary>
  ''' Turns each bar line after the first "####" into one bar, with no weekly grouping. The fields
  ''' are 1 start, 2 end, 3 open, 4 high, 5 low, 6 close, 7 volume, 8 trades. As in
  ''' GetWeeklyBarList_PG, a line is kept only if its date beats the line just before it, blanks in
  ''' fields 4 to 8 become 0, and zero-volume bars are dropped.
  ''' </summary>
  Public Sub GetDailyOrWeeklyBarList_SW(ByRef Str_RS_PT As String, ByRef BarDataList As List(Of Class_BarData), RS As Integer)
    Dim NewBar As Class_BarData
    Dim ss As String()
    Dim ss2 As String()
    Dim ss3 As String()
    Dim ss4 As String() = Split(Str_RS_PT, "####")
    ss3 = Split(ss4(0), vbCrLf)
    ss2 = Split(ss4(1), vbCrLf)
    Dim LastDate As Long
    Dim Currentdate As Long
    If ss2 Is Nothing = False Then
      If ss2.Length > 0 Then
        For I As Integer = 0 To ss2.Length - 1
          ss = Split(ss2(I), ",")
          If ss.Length >= 9 Then
            Currentdate = ss(1)
            If Currentdate > LastDate Then
              NewBar = New Class_BarData
              With NewBar
                For index As Integer = 4 To 8
                  If ss(index) = "" Then
                    ss(index) = "0"
                  End If
                Next

                .StartTime = Currentdate.ToString
                .EndTime = ss(2).ToString
                .Open = ss(3)
                .High = ss(4)
                .Low = ss(5)
                .Close = ss(6)
                .Volume = ss(7)
                .Trades = ss(8)

              End With
              If NewBar.Volume > 0 Then
                BarDataList.Add(NewBar)
              End If
            End If

            LastDate = Currentdate
          End If
        Next
      End If
    End If
  End Sub


  ''' <summary>
  ''' Installs freshly parsed bars into the history keyed "Symbol^^^BarSize" in AllHSTList,
  ''' replacing its Bars list. Daily and weekly histories also get the news, restructure and
  ''' earnings lists attached to the matching bars. When bars are present it recomputes every
  ''' enabled average and the Bollinger band, reruns the strategies and records the last bar. It
  ''' then sets DataReady and merges the live quote through UpdateHSTBar. Charts with this symbol
  ''' and bar size are prepared whether or not a history entry exists.
  ''' </summary>
  Public Sub TransferBarListToHST(ByRef Bars As List(Of Class_BarData), ByRef RS_List As List(Of Class_Restruct), ByRef News_List As List(Of NewsClass), ByRef ER_List As List(Of String), ByRef mSecurity As SecurityClass, BarSize As String, CompanyName As String)
    Dim MyHST As Class_HST
    Dim HSTStr As String = mSecurity.Symbol + "^^^" + BarSize
    If AllHSTList.Contains(HSTStr) Then
      MyHST = CType(AllHSTList.Item(HSTStr), Class_HST)
      With MyHST
        .Bars = Bars
        If MyHST.BarSize = "D" Or MyHST.BarSize = "W" Then
          PutNewsRSInBars(Bars, News_List, RS_List)
          PutERInBars(Bars, ER_List)
          .News_List = News_List
          .RS_List = RS_List
          .ER_List = ER_List
        End If
        ' An empty bar list skips the indicators, the strategies and LastBar, yet DataReady is
        ' still set below.
        If Bars.Count > 0 Then
          If .Avg1Enabled = True Then
            GetAvgTs(Bars, 1, .Avg1Ts)
          End If
          If .Avg2Enabled = True Then
            GetAvgTs(Bars, 2, .Avg2Ts)
          End If
          If .Avg3Enabled = True Then
            GetAvgTs(Bars, 3, .Avg3Ts)
          End If
          If .Avg4Enabled = True Then
            GetAvgTs(Bars, 4, .Avg4Ts)
          End If
          If .Avg5Enabled = True Then
            GetAvgTs(Bars, 5, .Avg5Ts)
          End If
          If .BBEnabled = True Then

            GetBollingerBand(Bars, .BBTs, .BBRatio)
          End If


          ' Strategies are recomputed over the whole list only when the user flag is "T". In that
          ' case the alert list is cleared first, a script control is created on first use, and
          ' each strategy is initialised and then evaluated in order.
          If User.CanSTG_Chart = "T" Then
            If mSecurity.Symbol = "US.TSLA" And BarSize = "W" Then iiii = 1
            MyHST.BarAlertList.Clear()
            If MyHST.STG_List.Count > 0 Then
              If MyHST.SC_HST Is Nothing Then MyHST.SC_HST = New MSScriptControl.ScriptControl
              For i2 As Integer = 0 To MyHST.STG_List.Count - 1
                IniSC(mSecurity, MyHST.STG_List(i2), BarSize, Bars, MyHST.BarAlertList, MyHST)
                CalSTG(mSecurity, MyHST.STG_List(i2), BarSize, Bars, MyHST.BarAlertList, MyHST)
              Next
            End If
          End If

          Dim xxx As Integer = MyHST.BarAlertList.Count
          .LastBar = Bars(Bars.Count - 1)
        End If
        If mSecurity.Symbol = "CA.TD" Then iiii = 1
        .DataReady = True
        .InUpdating = False
      End With
      ' Passing "P" means an extended-market history skips the minute-bar merge here.
      UpdateHSTBar(MyHST, mSecurity, "P")
    End If
    ' Each matching chart is marked ready and predrawn. Level 1 data is then requested, and
    ' fundamental data is requested too if the security lacks it.
    For Each Chart As CandleChart In allChartList
      If Chart.Symbol = mSecurity.Symbol And Chart.BarSize = BarSize Then
        Chart.DataReady = True
        Dim TagStr As String = Chart.Tag.ToString
        Dim NameStr As String = Chart.Name.ToString
        Chart.CompanyNameStr = CompanyName
        Chart.PreDraw()
        TryReqL1Data(Chart.Symbol, mSecurity, Chart.Tag)
        If mSecurity.Got_FD_Info = False Then SendFDReqToServer_DC(mSecurity.Symbol)
        Chart.InUpDating = False
      End If
    Next
  End Sub

  ''' <summary>
  ''' Attaches news and restructure events to bars by comparing yyyyMMdd values as Long. A news item
  ''' lands in a bar when its publish time is at or after the bar's start and before the next bar's
  ''' start; the last bar's range is closed by a fixed large upper bound. When several items land in
  ''' one bar, each is appended to NewsInfo as a new line with "^^" turned back into commas. Titles
  ''' and links are joined with "####", while NewsType keeps the last item's type. The loops are
  ''' nested, so cost grows with news count times bar count.
  ''' </summary>
  Public Sub PutNewsRSInBars(ByRef Bars As List(Of Class_BarData), ByRef News_List As List(Of NewsClass), ByRef RS_List As List(Of Class_Restruct))

    Dim starttick As Long = Environment.TickCount
    Dim i1 As Integer
    Dim I2 As Long
    If News_List.Count > 0 Then
      For i1 = 0 To News_List.Count - 1
        Dim EndTimeIndex As Long
        For I2 = 0 To Bars.Count - 1
          With Bars.Item(I2)
            Dim StartTimeIndex As Long = CLng(Bars.Item(I2).StartTime)
            If I2 < Bars.Count - 1 Then
              EndTimeIndex = CLng(Bars.Item(I2 + 1).StartTime)
            Else
              EndTimeIndex = 29991231
            End If
            If CLng(News_List.Item(i1).TimePublished) >= StartTimeIndex And CLng(News_List.Item(i1).TimePublished) < EndTimeIndex Then
              .HasNews = True
              .NewsType = News_List.Item(i1).NewsType
              .NewsInfo = (.NewsInfo + vbCrLf + News_List.Item(i1).TimePublished + "  " + News_List.Item(i1).NewsTitle.Replace("^^", ",")).Trim
              If .NewsTitle.Length = 0 Then
                .NewsTitle = News_List.Item(i1).NewsTitle
              Else
                .NewsTitle += "####" + News_List.Item(i1).NewsTitle
              End If
              If .NewsLink.Length = 0 Then
                .NewsLink = News_List.Item(i1).NewsLink
              Else
                .NewsLink += "####" + News_List.Item(i1).NewsLink
              End If

            End If
          End With
        Next
      Next
    End If
    If RS_List.Count > 0 Then
      For i1 = 0 To RS_List.Count - 1
        For I2 = 0 To Bars.Count - 1
          ' A restructure marks every bar whose start-to-end range, inclusive at both ends,
          ' contains its date. A later item for the same bar overwrites RSInfo, which is formatted
          ' as "date:new,old, oldShares:newShares".
          If CLng(RS_List.Item(i1).RS_Date) >= CLng(Bars.Item(I2).StartTime) Then
            If CLng(RS_List.Item(i1).RS_Date) <= CLng(Bars.Item(I2).EndTime) Then
              With Bars.Item(I2)
                .HasRS = True
                .RSInfo = RS_List.Item(i1).RS_Date + ":" + RS_List.Item(i1).NewSymbol + "," + RS_List.Item(i1).OldSymbol + ", " & RS_List.Item(i1).OldShares & ":" & RS_List.Item(i1).NewShares
              End With
            End If
          End If
        Next
      Next
    End If
    Dim StopTick As Long = Environment.TickCount
    Dim DeltaTick = StopTick - starttick
    DeltaTick = DeltaTick

  End Sub

  ''' <summary>
  ''' Marks every bar whose inclusive start-to-end range contains an earnings date. Each date string
  ''' is parsed with CDate under the current culture and reformatted as yyyyMMdd. The scan runs from
  ''' newest to oldest but does not stop at the first match.
  ''' </summary>
  Public Sub PutERInBars(ByRef Bars As List(Of Class_BarData), ByRef ER_List As List(Of String))
    Dim i1 As Integer
    Dim i2 As Long
    Dim StartTick As Long = Environment.TickCount

    If ER_List.Count > 0 Then
      For i1 = 0 To ER_List.Count - 1

        For i2 = Bars.Count - 1 To 0 Step -1
          If CLng(CDate(ER_List.Item(i1)).ToString("yyyyMMdd")) >= CLng(Bars.Item(i2).StartTime) Then
            If CLng(CDate(ER_List.Item(i1)).ToString("yyyyMMdd")) <= CLng(Bars.Item(i2).EndTime) Then
              With Bars.Item(i2)
                .HasER = True

                .ERInfo = ER_List.Item(i1)
              End With
            End If
          End If
        Next
      Next
    End If
  End Sub


  ''' <summary>
  ''' Appends a bar built from the quote to the chart's history, leaving StartTime unset.
  ''' LastTradeTimeMin is the last six digits of the trade time with colons removed, in HHmmss form;
  ''' for example, "09:31:05" gives 93105.
  ''' </summary>
  Public Sub CreateNewBar(ByRef Chart As CandleChart, ByRef SecurityL1 As SecurityClass, BarSize As String, lastTradeTime As String)
    Dim NewBar As New Class_BarData
    Dim LastPrice As Single = SecurityL1.LastPrice
    Dim LastTradeTimeMin As Long = CLng(Right(Replace(SecurityL1.LastTradeTimeStr.Trim, ":", ""), 6))
    With NewBar
      ' And binds tighter than Or, so this condition reads as m-size, or W, or (D before 93000).
      ' Minute, weekly and early daily bars start flat at the last price with the last trade size.
      ' A daily bar at or after 93000 takes the day's open, high, low and cumulative volume.
      If BarSize.Substring(0, 1) = "m" Or BarSize = "W" Or BarSize = "D" And LastTradeTimeMin < 93000 Then
        .Open = LastPrice
        .Close = LastPrice
        .High = LastPrice
        .Low = LastPrice
        .Volume = SecurityL1.LastSize
      ElseIf BarSize = "D" And LastTradeTimeMin >= 93000 Then
        .Open = SecurityL1.OpenPrice
        .High = SecurityL1.DayHigh
        .Low = SecurityL1.DayLow
        .Close = SecurityL1.LastPrice
        .Volume = SecurityL1.Volume
      End If
      .EndTime = getIQBarEndTime(BarSize, lastTradeTime)
    End With
    Chart.HST.Bars.Add(NewBar)
  End Sub


  ''' <summary>
  ''' Rounds a "yyyyMMddHHmmss" trade time up to the end of its bar period and returns it in the
  ''' same 14-digit form. Text under 12 characters, or an empty BarSize, comes back unchanged.
  ''' </summary>
  Private Function getIQBarEndTime(BarSize As String, lastTradeTime As String) As String

    Dim EndDatetime As String = lastTradeTime
    Dim EndTimeStr As String = lastTradeTime
    If BarSize.Length > 0 And EndDatetime.Length >= 12 Then

      Dim StartYr As Long = CLng(Mid(EndDatetime, 1, 4))
      Dim StartMoN As Long = CLng(Mid(EndDatetime, 5, 2))
      Dim startdayN As Long = CLng(Mid(EndDatetime, 7, 2))
      Dim StartHourN As Long = CLng(Mid(EndDatetime, 9, 2))
      Dim StartMinN As Long = CLng(Mid(EndDatetime, 11, 2))
      Dim StartSecN As Long = CLng(Mid(EndDatetime, 13, 2))
      Dim ii As Long
      ' m1 moves to the next whole minute only when the seconds are nonzero, so a time on an exact
      ' minute stays put.
      If BarSize = "m1" Then
        If StartSecN > 0 Then
          StartSecN = 0
          StartMinN += 1
          If StartMinN >= 60 Then
            StartMinN = 0
            StartHourN += 1
            If StartHourN >= 24 Then
              StartHourN = 0
              startdayN += 1
            Else
            End If
          Else
          End If
        Else
        End If
      ElseIf BarSize = "m3" Then
        StartSecN = 0
        ' m3, m5, m15 and m30 find the slot that holds the minute and jump to that slot's end,
        ' which is always the next boundary strictly after it. For example, 10:47:20 on m15
        ' matches slot 3 (minutes 45 to 59) and becomes 11:00:00, and 10:45:00 also becomes
        ' 11:00:00.
        For ii = 0 To 19
          If StartMinN >= ii * 3 And StartMinN < ii * 3 + 3 Then
            StartMinN = (ii + 1) * 3
            If StartMinN >= 60 Then
              StartMinN = 0
              StartHourN += 1
              If StartHourN >= 24 Then
                StartHourN = 0
                startdayN += 1
              Else
              End If
            Else
            End If
            Exit For
          End If
        Next
      ElseIf BarSize = "m5" Then
        StartSecN = 0
        For ii = 0 To 11
          If StartMinN >= ii * 5 And StartMinN < ii * 5 + 5 Then
            StartMinN = (ii + 1) * 5
            If StartMinN >= 60 Then
              StartMinN = 0
              StartHourN += 1
              If StartHourN >= 24 Then
                StartHourN = 0
                startdayN += 1
              Else
              End If
            Else
            End If
            Exit For
          End If
        Next

      ElseIf BarSize = "m15" Then
        StartSecN = 0
        For ii = 0 To 3
          If StartMinN >= ii * 15 And StartMinN < ii * 15 + 15 Then
            StartMinN = (ii + 1) * 15
            If StartMinN >= 60 Then
              StartMinN = 0
              StartHourN += 1
              If StartHourN >= 24 Then
                StartHourN = 0
                startdayN += 1
              Else
              End If
            Else
            End If
            Exit For
          End If
        Next

      ElseIf BarSize = "m30" Then
        StartSecN = 0
        For ii = 0 To 1
          If StartMinN >= ii * 30 And StartMinN < ii * 30 + 30 Then
            StartMinN = (ii + 1) * 30
            If StartMinN >= 60 Then
              StartMinN = 0
              StartHourN += 1
              If StartHourN >= 24 Then
                StartHourN = 0
                startdayN += 1
              Else
              End If
            Else
            End If
            Exit For
          End If
        Next
      ElseIf BarSize = "m60" Then
        ' m60 always goes to the start of the next hour, even from an exact hour.
        StartSecN = 0
        StartMinN = 0
        StartHourN += 1
        If StartHourN >= 24 Then
          StartHourN = 0
          startdayN += 1
        Else
        End If

      ElseIf BarSize = "D" Then
        ' Daily bars end at 23:59:58 of the trade day. W and any other size keep the fields as
        ' parsed.
        StartHourN = 23
        StartMinN = 59
        StartSecN = 58

      ElseIf BarSize = "W" Then
      Else
      End If

      ' A day past the month's length rolls once into the first day of the next month, and
      ' December rolls into the next year.
      If startdayN > Date.DaysInMonth(CInt(StartYr), CInt(StartMoN)) Then
        startdayN = 1
        StartMoN += 1
        If StartMoN > 12 Then
          StartMoN = 1
          StartYr += 1
        End If
      End If
      Dim StartSecStr As String
      Dim startdayStr As String
      Dim StartHourStr As String
      Dim StartMinStr As String
      Dim StartSecNStr As String

      ' Despite its name, StartSecStr carries the two-digit month.
      If StartMoN < 10 Then
        StartSecStr = "0" + StartMoN.ToString
      Else
        StartSecStr = StartMoN.ToString
      End If
      If startdayN < 10 Then
        startdayStr = "0" + startdayN.ToString
      Else
        startdayStr = startdayN.ToString
      End If
      If StartHourN < 10 Then
        StartHourStr = "0" + StartHourN.ToString
      Else
        StartHourStr = StartHourN.ToString
      End If
      If StartMinN < 10 Then
        StartMinStr = "0" + StartMinN.ToString
      Else
        StartMinStr = StartMinN.ToString
      End If
      If StartSecN < 10 Then
        StartSecNStr = "0" + StartSecN.ToString
      Else
        StartSecNStr = StartSecN.ToString
      End If

      EndTimeStr = StartYr.ToString + StartSecStr + startdayStr + StartHourStr + StartMinStr + StartSecNStr
    End If
    Return EndTimeStr
  End Function

End Module
