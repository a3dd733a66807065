' Draws the price pane and the volume pane of a candlestick chart from the bars in HST between
' StartBarNum and EndBarNum. DrawKLines works out the visible price range and grid, then calls
' DrawKLine_SingleBar for each bar, which draws the candle, indicator segments and markers.
' DrawVolumes does the same for volume and calls DrawVolume_SingleBar per bar. The two panes share
' the fields barCentre, PriceRangeHigh, PixlsPerPrice and VolumeRangeHigh, plus the bar-spacing
' fields. DrawKLines clears m_DrawCompleted and clamps EndBarNum; DrawVolumes sets m_DrawCompleted
' again only after every volume bar is drawn, so DrawKLines is meant to run first.
Imports System.ComponentModel
Imports System.Drawing.Drawing2D
Imports CSharpAPI_Lib.Class_Trading
Imports System.Drawing.Text
Imports System.Runtime.InteropServices
Imports AccountInfoCtrl

Partial Public Class CandleChart
    Inherits UserControl


#Region "绘制Price图形"
    ''' <summary>
    ''' Scans the visible bars for their lowest low and highest high, pads that span, picks a
    ''' rounded grid step, and draws grid lines with price labels. It then draws every visible
    ''' candle and, on daily or weekly charts, earnings markers along the bottom.
    ''' </summary>
    Private Sub DrawKLines(ByRef g As Graphics)
        If HST Is Nothing Then Return
        If HST.Bars Is Nothing Then Return

        ' Stays False until DrawVolumes completes, so an exception or early return anywhere
        ' between leaves the chart marked as unfinished.
        m_DrawCompleted = False

        ' Vertical separator between the plot area and the price-label column on its right.
        g.DrawLine(Pen_Split, PicDrawWidth, 0, PicDrawWidth, PicPrice.Height)

        Dim i As Integer
        Dim [SteP] As Double
        Dim IntDivPrice As Integer
        Dim NewLabelTxt As String
        Dim LabelY As Single
        Dim StartLabelPrice As Single
        Dim StrPrice As String
        Dim LenStr As Integer
        Dim FormatStr As String

        If EndBarNum < StartBarNum Then Return
        If StartBarNum > HST.Bars.Count - 1 Then Return

        MinLow = HST.Bars(StartBarNum).Low
        MaxHigh = HST.Bars(StartBarNum).High

        ' EndBarNum is a field, so this clamp also bounds the bar loop in DrawVolumes, which does
        ' no clamping of its own.
        If EndBarNum > HST.Bars.Count - 1 Then EndBarNum = HST.Bars.Count - 1
        For i = StartBarNum + 1 To EndBarNum
            If HST.Bars(i).Low < MinLow Then MinLow = HST.Bars(i).Low
            If HST.Bars(i).High > MaxHigh Then MaxHigh = HST.Bars(i).High

            If i >= EndBarNum Then Exit For
        Next
        ' If every visible bar has the same high and low, the span would be zero and PixlsPerPrice
        ' below would divide by zero. Widening by 0.0001 on each side prevents that.
        If MaxHigh = MinLow Then
            MaxHigh += 0.0001F
            MinLow -= 0.0001F
        End If
        If m_Symbol = "CA.IONC" And BarSize = "W" Then PublicVar_C.iiii = 1

        ' Pads one sixth of the span above and below so candles don't touch the pane edges. For
        ' example, low 10 and high 16 give a range of about 9 to 17.
        PriceRangeHigh = MaxHigh + (MaxHigh - MinLow + 0.0001) / 6
        PriceRangeLow = MinLow - (MaxHigh - MinLow + 0.0001) / 6

        ' Number of grid cells, at roughly 20 pixels each scaled by ScreenRatio, minus one. For
        ' example, a height of 400 with ratio 1 gives 19.
        IntDivPrice = KlineDrawAreaHeight \ (20 * PublicVar_C.MySetting.ScreenRatio) - 1
        '  总格数

        PixlsPerPrice = KlineDrawAreaHeight / (PriceRangeHigh - PriceRangeLow)
        '  1块钱占多少像素

        [SteP] = (PriceRangeHigh - PriceRangeLow) / IntDivPrice
        '  步高

        For ii As Integer = 1 To 10
            ' Rounds the raw step up to 1, 2, 2.5 or 5 times a power of ten, from 0.0001 up to
            ' 500000. For example, a raw step of 0.37 falls in (0.25, 0.5] when ii is 4 and
            ' becomes 0.5. A step at or below 0.00005, or above 500000, is left unrounded.
            If 5 / 1000000 * Math.Pow(10, ii) < [SteP] And [SteP] <= (10 / 1000000) * Math.Pow(10, ii) Then
                [SteP] = (10 / 1000000) * Math.Pow(10, ii)
                Exit For
            ElseIf 10 / 1000000 * Math.Pow(10, ii) < [SteP] And [SteP] <= 20 / 1000000 * Math.Pow(10, ii) Then
                [SteP] = (20 / 1000000) * Math.Pow(10, ii)
                Exit For
            ElseIf 20 / 1000000 * Math.Pow(10, ii) < [SteP] And [SteP] <= 25 / 1000000 * Math.Pow(10, ii) Then
                [SteP] = (25 / 1000000) * Math.Pow(10, ii)
                Exit For
            ElseIf 25 / 1000000 * Math.Pow(10, ii) < [SteP] And [SteP] <= 50 / 1000000 * Math.Pow(10, ii) Then
                [SteP] = (50 / 1000000) * Math.Pow(10, ii)
                Exit For
            End If
        Next

        ' The remainder of PriceRangeLow divided by the step. Subtracting it from PriceRangeLow
        ' gives the step multiple at or below the range bottom. For example, a low of 12.3 with a
        ' step of 0.5 leaves 0.3, so labels start at 12.0.
        StartLabelPrice = PriceRangeLow Mod [SteP]
        '  标记起始价

        StrPrice = [SteP].ToString()
        ' The number of decimals is taken from the length of the step's own text, integer digits
        ' included. For example, "0.25" has 4 characters and gives "0.00", "0.5" gives "0.0", and
        ' a whole step like "25" gives "0".
        LenStr = StrPrice.Length
        If StrPrice.Contains(".") = True Then
            If LenStr = 6 Then
                FormatStr = "0.0000"
            ElseIf LenStr = 5 Then
                FormatStr = "0.000"
            ElseIf LenStr = 4 Then
                FormatStr = "0.00"
            ElseIf LenStr = 3 Then
                FormatStr = "0.0"
            ElseIf LenStr >= 7 Then
                FormatStr = "0.00000"
            Else
                FormatStr = "0"
            End If
        Else
            FormatStr = "0"
        End If
        ' Walks up one step at a time. Negative prices get no line, and the loop stops at the
        ' first label that reaches PriceRangeHigh.
        For i = 0 To IntDivPrice
            LabelY = [SteP] * i - StartLabelPrice + PriceRangeLow
            If LabelY >= 0 Then
                NewLabelTxt = Format(LabelY, FormatStr)

                If LabelY < PriceRangeHigh Then
                    ' Converts the price to a y pixel measured down from the top, where
                    ' PriceRangeHigh sits at y = 0.
                    LabelY = (PriceRangeHigh - LabelY) * PixlsPerPrice
                    g.DrawLine(Pen_Grid, 0F, LabelY, PicDrawWidth, LabelY)

                    ' The label goes in the right-hand column and is raised by the font size so it
                    ' sits roughly centred on its grid line.
                    g.DrawString(NewLabelTxt, PriceFont, Brush_Price, PicDrawWidth + 2, LabelY - PriceFont.Size)
                Else
                    Exit For
                End If
            End If
        Next

        ' Each call writes the shared barCentre field.
        For i = StartBarNum To EndBarNum
            DrawKLine_SingleBar(i, g)
        Next

        If BarSize = "D" Or BarSize = "W" Then
            If HST.ER_List.Count > 0 Then
                Dim ERBrush As Brush = New SolidBrush(Color.FromArgb(255, 250, 50))
                Dim ERFont As New Font("Arial", 9)
                Dim ERStringFormat As New StringFormat()
                ERStringFormat.Alignment = StringAlignment.Center

                For i = 0 To HST.ER_List.Count - 1
                    ' Each entry must convert with CDate. It becomes a yyyyMMdd number so it can
                    ' be compared with bar times, whose text must itself begin as a number that
                    ' CLng can read.
                    Dim tmpDate As DateTime = CDate(HST.ER_List(i))
                    Dim ERDate As Long = CLng(tmpDate.ToString("yyyyMMdd"))
                    ' An earnings date after the last bar's end has no bar yet, so its marker is
                    ' pinned near the right edge of the plot area.
                    If ERDate > CLng(HST.Bars(HST.Bars.Count - 1).EndTime) Then
                        g.DrawString("ER", ERFont, ERBrush, PicDrawWidth - 10, KlineDrawAreaHeight - 13 * PublicVar_C.MySetting.ScreenRatio, ERStringFormat)
                    Else
                        Dim ERFound As Boolean = False
                        ' Searches from the newest bar for the one whose start/end span contains
                        ' the date. A bar before StartBarNum gives a negative x, so its marker
                        ' lands off the left edge.
                        For ii As Integer = HST.Bars.Count - 1 To 0 Step -1
                            If ERDate >= CLng(HST.Bars(ii).StartTime) AndAlso ERDate <= CLng(HST.Bars(ii).EndTime) Then
                                ' Uses the same x formula as DrawKLine_SingleBar, so the marker
                                ' centres under its candle. It also overwrites the shared
                                ' barCentre field.
                                barCentre = BarGap + BarWidth / 2 + BarDistance * (ii - StartBarNum)
                                ERFound = True
                                Exit For
                            End If
                        Next
                        If ERFound Then g.DrawString("ER", ERFont, ERBrush, barCentre, KlineDrawAreaHeight - 13 * PublicVar_C.MySetting.ScreenRatio, ERStringFormat)
                    End If
                Next

                ERBrush.Dispose()
                ERFont.Dispose()
                ERStringFormat.Dispose()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Draws one candle at index i, with extended-hours shading and day separators for minute bars,
    ''' followed by Bollinger and average segments, alert text, news and R markers. With OnlyLastBar
    ''' set, the bar is placed in the first slot instead of at its offset from StartBarNum.
    ''' </summary>
    Private Sub DrawKLine_SingleBar(ByVal i As Integer, ByRef g As Graphics, Optional ByVal OnlyLastBar As Boolean = False)
        If i < 0 Then Return
        If HST Is Nothing Then Return
        If HST.Bars Is Nothing Then Return

        Dim k As Integer
        Dim tmpBar As Class_BarData = HST.Bars(i)
        Dim LineColor As Pen
        Dim LineBorderColor As Pen
        If tmpBar.Close = tmpBar.Open Then
            LineColor = Pen_PriceEqual
            LineBorderColor = Pen_BarBorder_Equal
        ElseIf tmpBar.Close > tmpBar.Open Then
            '  > 向上
            LineColor = Pen_PriceUp
            LineBorderColor = Pen_BarBorder_Up
        Else
            '  < 向下
            LineColor = Pen_PriceDn
            LineBorderColor = Pen_BarBorder_Dn
        End If

        ' x centre of the bar: a left gap, half a bar width, then one BarDistance per bar after
        ' StartBarNum.
        barCentre = BarGap + BarWidth / 2 + BarDistance * (i - StartBarNum)
        If OnlyLastBar = True Then barCentre = BarGap + BarWidth / 2

        ' On minute charts, times are read as "yyyyMMdd HH:mm" or "yyyyMMdd HH:mm:ss". A time of
        ' 10 characters or fewer has no clock part, so the bar is skipped entirely.
        If BarSize.Substring(0, 1) = "m" And i >= StartBarNum Then
            If HST.Bars(i).StartTime.Length <= 10 Or HST.Bars(i).EndTime.Length <= 10 Then Return

            ' Text from index 9 on is the clock part. With colons removed it reads as HHmmss (6
            ' digits) or HHmm (4 digits), which is why the thresholds below come in two scales.
            Dim tmpStart As String = HST.Bars(i).StartTime.Substring(9).Replace(":", "")
            Dim tmpEnd As String = HST.Bars(i).EndTime.Substring(9).Replace(":", "")

            Dim IsEH As Boolean = False
            IsEH = False
            If tmpStart.Length >= 5 Then
                ' A bar is extended-hours if it starts at or after 16:00 or ends at or before
                ' 9:30. For example, "16:05:00" becomes 160500, which is at least 160000.
                If CInt(tmpStart) >= 160000 Or CInt(tmpEnd) <= 93000 Then
                    IsEH = True
                End If
            Else
                If CInt(tmpStart) >= 1600 Or CInt(tmpEnd) <= 930 Then
                    IsEH = True
                End If
            End If
            If IsEH = True Then g.DrawLine(Pen_ExtHr, barCentre, 0, barCentre, KlineDrawAreaHeight)

            If i > 1 Then
                ' The first 8 characters are the date. When this bar's date is later than the
                ' previous bar's, a separator is drawn half a bar spacing to the left, between the
                ' two days.
                If CLng(Mid(HST.Bars(i).StartTime, 1, 8)) > CLng(Mid(HST.Bars(i - 1).EndTime, 1, 8)) Then
                    g.DrawLine(Pen_DaySplit, barCentre - BarDistance / 2, 0, barCentre - BarDistance / 2, KlineDrawAreaHeight)
                End If
            End If
        End If

        ' The wick from low to high, skipped when they are equal because that would be a
        ' zero-length line.
        If tmpBar.Low <> tmpBar.High Then g.DrawLine(LineBorderColor, barCentre, (PriceRangeHigh - tmpBar.Low) * PixlsPerPrice, barCentre, (PriceRangeHigh - tmpBar.High) * PixlsPerPrice)

        Dim BarPrice As Single
        If tmpBar.Close <> tmpBar.Open Then
            BarPrice = (tmpBar.Close - tmpBar.Open) * PixlsPerPrice
            ' A body less than a pixel tall is drawn as a one-pixel line in the direction of the
            ' move so it stays visible. Taller bodies run from close to open.
            If BarPrice >= 0 And BarPrice <= 1 Then
                g.DrawLine(LineColor, barCentre, (PriceRangeHigh - tmpBar.Close) * PixlsPerPrice, barCentre, (PriceRangeHigh - tmpBar.Close) * PixlsPerPrice + 1)
            ElseIf BarPrice <= 0 And BarPrice >= -1 Then
                g.DrawLine(LineColor, barCentre, (PriceRangeHigh - tmpBar.Close) * PixlsPerPrice, barCentre, (PriceRangeHigh - tmpBar.Close) * PixlsPerPrice - 1)
            Else
                g.DrawLine(LineColor, barCentre, (PriceRangeHigh - tmpBar.Close) * PixlsPerPrice, barCentre, (PriceRangeHigh - tmpBar.Open) * PixlsPerPrice)
            End If
        End If

        '  Draw Border
        If tmpBar.Close = tmpBar.Open Then
            ' A bar with open equal to close has no body, so a horizontal tick one bar width wide
            ' marks its price.
            g.DrawLine(LineBorderColor, barCentre - BarWidth / 2, (PriceRangeHigh - tmpBar.Open) * PixlsPerPrice, barCentre + BarWidth / 2, (PriceRangeHigh - tmpBar.Open) * PixlsPerPrice)
        End If

        '  Draw Bollinger Band
        If HST.BBEnabled = True Then
            ' Each indicator segment joins the previous bar's value to this bar's. It needs i
            ' beyond the indicator's period plus one so both bars have computed values. It is
            ' skipped when either end is at or above PriceRangeHigh, which would put it above the
            ' top edge.
            If i > HST.BBTs + 1 Then
                If tmpBar.BBup < PriceRangeHigh And HST.Bars(i - 1).BBup < PriceRangeHigh Then
                    g.DrawLine(Pen_BBDOut, barCentre - BarDistance, (PriceRangeHigh - HST.Bars(i - 1).BBup) * PixlsPerPrice, barCentre, (PriceRangeHigh - tmpBar.BBup) * PixlsPerPrice)
                End If
                If tmpBar.BBdn < PriceRangeHigh And HST.Bars(i - 1).BBdn < PriceRangeHigh Then
                    g.DrawLine(Pen_BBDOut, barCentre - BarDistance, (PriceRangeHigh - HST.Bars(i - 1).BBdn) * PixlsPerPrice, barCentre, (PriceRangeHigh - tmpBar.BBdn) * PixlsPerPrice)
                End If
                If tmpBar.BBmd < PriceRangeHigh And HST.Bars(i - 1).BBmd < PriceRangeHigh Then
                    g.DrawLine(Pen_BBDMid, barCentre - BarDistance, (PriceRangeHigh - HST.Bars(i - 1).BBmd) * PixlsPerPrice, barCentre, (PriceRangeHigh - tmpBar.BBmd) * PixlsPerPrice)
                End If
            End If
        End If

        '  Draw Average Lines
        If HST.Avg1Enabled = True Then
            If i > HST.Avg1Ts + 1 Then
                If tmpBar.Avg1 < PriceRangeHigh And HST.Bars(i - 1).Avg1 < PriceRangeHigh Then
                    g.DrawLine(Pen_Avg1, barCentre - BarDistance, (PriceRangeHigh - HST.Bars(i - 1).Avg1) * PixlsPerPrice, barCentre, (PriceRangeHigh - tmpBar.Avg1) * PixlsPerPrice)
                End If
            End If
        End If
        If HST.Avg2Enabled = True Then
            If i > HST.Avg2Ts + 1 Then
                If tmpBar.Avg2 < PriceRangeHigh And HST.Bars(i - 1).Avg2 < PriceRangeHigh Then
                    g.DrawLine(Pen_Avg2, barCentre - BarDistance, (PriceRangeHigh - HST.Bars(i - 1).Avg2) * PixlsPerPrice, barCentre, (PriceRangeHigh - tmpBar.Avg2) * PixlsPerPrice)
                End If
            End If
        End If
        If HST.Avg3Enabled = True Then
            If i > HST.Avg3Ts + 1 Then
                If tmpBar.Avg3 < PriceRangeHigh And HST.Bars(i - 1).Avg3 < PriceRangeHigh Then
                    g.DrawLine(Pen_Avg3, barCentre - BarDistance, (PriceRangeHigh - HST.Bars(i - 1).Avg3) * PixlsPerPrice, barCentre, (PriceRangeHigh - tmpBar.Avg3) * PixlsPerPrice)
                End If
            End If
        End If
        If HST.Avg4Enabled = True Then
            If i > HST.Avg4Ts + 1 Then
                If tmpBar.Avg4 < PriceRangeHigh And HST.Bars(i - 1).Avg4 < PriceRangeHigh Then
                    g.DrawLine(Pen_Avg4, barCentre - BarDistance, (PriceRangeHigh - HST.Bars(i - 1).Avg4) * PixlsPerPrice, barCentre, (PriceRangeHigh - tmpBar.Avg4) * PixlsPerPrice)
                End If
            End If
        End If
        If HST.Avg5Enabled = True Then
            If i > HST.Avg5Ts + 1 Then
                If tmpBar.Avg5 < PriceRangeHigh And HST.Bars(i - 1).Avg5 < PriceRangeHigh Then
                    g.DrawLine(Pen_Avg5, barCentre - BarDistance, (PriceRangeHigh - HST.Bars(i - 1).Avg5) * PixlsPerPrice, barCentre, (PriceRangeHigh - tmpBar.Avg5) * PixlsPerPrice)
                End If
            End If
        End If

        '  Draw Alert Info
        If HST.BarAlertList.Count > 0 Then
            ' An alert is drawn only if it belongs to this bar and its AlertType matches the name
            ' of a strategy in STG_List. It is drawn once per matching strategy.
            For k = 0 To HST.BarAlertList.Count - 1
                Dim tmpAlert As Class_BarAlert = HST.BarAlertList(k)
                If tmpAlert.BarNum_Alert = i Then
                    For Each tmpSTG As Class_Strategy In STG_List
                        If tmpAlert.AlertType = tmpSTG.STGName Then
                            Dim InfoFont As New Font("Arial", HST.BarAlertList(k).AlertInfo.InfoFontSize)
                            Dim InfoStringFormat As New StringFormat()
                            Dim InfoBrush As Brush
                            InfoStringFormat.Alignment = StringAlignment.Center

                            InfoBrush = New SolidBrush(HST.BarAlertList(k).AlertInfo.InfoColor)

                            ' "Bottom" places the text 3 pixels below the low, and "Top" places it
                            ' about 16.5 pixels above the high. Any other position draws nothing.
                            If tmpAlert.AlertInfo.InfoPosition = "Bottom" Then
                                g.DrawString(tmpAlert.AlertInfo.InfoText, InfoFont, InfoBrush, barCentre, (PriceRangeHigh - HST.Bars(i).Low) * PixlsPerPrice + 3, InfoStringFormat)
                            ElseIf tmpAlert.AlertInfo.InfoPosition = "Top" Then
                                g.DrawString(tmpAlert.AlertInfo.InfoText, InfoFont, InfoBrush, barCentre, (PriceRangeHigh - HST.Bars(i).High) * PixlsPerPrice - 3 - 13.5, InfoStringFormat)
                            Else
                            End If

                            InfoBrush.Dispose()
                            InfoFont.Dispose()
                            InfoStringFormat.Dispose()
                        End If
                    Next
                End If
                tmpAlert = Nothing
            Next
        End If

        If tmpBar.HasNews = True Then
            Dim BrushYellow As Brush = New SolidBrush(Color.Yellow)
            Dim BrushOrange As Brush = New SolidBrush(Color.Orange)
            Dim NewsBrush As Brush
            Dim NewsFont As New Font("Arial", 9)
            Dim NewsStringFormat As New StringFormat()
            NewsStringFormat.Alignment = StringAlignment.Center

            ' A news title containing "####" is drawn in orange, and any other title in yellow.
            If InStr(tmpBar.NewsTitle, "####") > 0 Then
                NewsBrush = BrushOrange
            Else
                NewsBrush = BrushYellow
            End If

            ' A diamond when SharedFunctions.IsSedar accepts the news type, else a dot, both
            ' at the top edge.
            If SharedFunctions.IsSedar(tmpBar.NewsType) Then
                g.DrawString("♦", NewsFont, NewsBrush, barCentre, -5, NewsStringFormat)
            Else
                g.DrawString("●", NewsFont, NewsBrush, barCentre, -5, NewsStringFormat)
            End If

            BrushYellow.Dispose()
            BrushOrange.Dispose()
            NewsStringFormat.Dispose()
            NewsFont.Dispose()
        End If
        '  画红利、分股曲线
        If tmpBar.HasRS = True Then
            Dim RS_Brush As Brush = New SolidBrush(Color.FromArgb(255, 255, 0, 0))
            Dim RS_Font As New Font("Arial", 9)
            Dim RS_StringFormat As New StringFormat()
            RS_StringFormat.Alignment = StringAlignment.Center

            ' The "R" marker sits at the same bottom height as the "ER" markers drawn in
            ' DrawKLines.
            g.DrawString("R", RS_Font, RS_Brush, barCentre, KlineDrawAreaHeight - 13 * PublicVar_C.MySetting.ScreenRatio, RS_StringFormat)
            RS_Brush.Dispose()
            RS_Font.Dispose()
            RS_StringFormat.Dispose()
        End If
        '  财报数据
        If tmpBar.HasER = True Then
        End If

        tmpBar = Nothing
    End Sub

    ''' <summary>
    ''' Draws one volume column and, on minute charts, a day separator. It runs after DrawVolumes
    ''' has called SetScale, and the rectangle height here is the raw bar volume.
    ''' </summary>
    Private Sub DrawVolume_SingleBar(ByVal i As Integer, ByRef g As Graphics)
        If HST Is Nothing Then Return
        If HST.Bars Is Nothing Then Return

        If Symbol = "CA.SRE" And BarSize = "D" And i = 549 Then
            PublicVar_C.iiii = 1
            BarSize = BarSize
        End If

        ' Progress marker reported in the message box, showing which step failed.
        Dim Temp As Integer
        Try
            Temp = 0

            Dim tmpBar As Class_BarData = HST.Bars(i)
            ' A local barCentre, so volume drawing never changes the shared field used by the
            ' price pane.
            Dim barCentre As Single = BarGap + BarWidth / 2 + BarDistance * (i - StartBarNum)

            Temp = 1
            g.FillRectangle(Brush_VolumeIner, barCentre - BarWidth / 2, 0, BarWidth, tmpBar.Volume)

            ' Unlike the price pane, this starts at StartBarNum + 1, so the first visible bar
            ' never gets a day separator.
            If BarSize.Substring(0, 1) = "m" And i >= StartBarNum + 1 Then
                Temp = 2
                If i > 1 Then
                    If CLng(Mid(HST.Bars(i).StartTime, 1, 8)) > CLng(Mid(HST.Bars(i - 1).EndTime, 1, 8)) Then
                        Temp = 3
                        ' A filled one-pixel column: under Mono a line stroked in this pane's volume scale
                        ' came out as a band many bars wide.
                        g.FillRectangle(Pen_DaySplit.Brush, barCentre - BarDistance / 2, 0, 1, VolumeRangeHigh)
                        Temp = 4
                    End If
                End If
            End If

            tmpBar = Nothing
        Catch ex As Exception
            MessageBox.Show("Sub DrawVolume_SingleBar:" & vbCrLf & i.ToString() & vbCrLf & Temp.ToString() & vbCrLf & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Warning, MessageBoxDefaultButton.Button1, MessageBoxOptions.ServiceNotification)
        End Try
    End Sub

    ''' <summary>
    ''' Finds the largest visible volume, sets a 10% headroom range, and draws up to 10 rounded grid
    ''' lines with K/M labels in pixels. It then switches to volume units through SetScale and draws
    ''' each column.
    ''' </summary>
    Private Sub DrawVolumes(ByRef g As Graphics)
        If HST Is Nothing Then Return
        If HST.Bars Is Nothing Then Return

        Dim vDivVolumn As Double
        Dim stepVol As Long
        Dim VolDivX As Integer
        ' Collects each visible bar's index and volume only for the error log written in the Catch
        ' block.
        Dim strBarVolume As New System.Text.StringBuilder()
        Dim NewLabelTxt As String

        Dim i As Integer
        Try
            ' VolDivX records how far the method got, for the log.
            VolDivX = 0
            If EndBarNum < StartBarNum Then Return

            MaxVolume = HST.Bars(StartBarNum).Volume

            For i = StartBarNum + 1 To EndBarNum
                strBarVolume.Append(i.ToString() & " " & HST.Bars(i).Volume.ToString() & vbCrLf)
                If HST.Bars(i).Volume > MaxVolume Then MaxVolume = HST.Bars(i).Volume

                If i >= EndBarNum Then Exit For
            Next

            VolDivX = 1
            ' If every visible volume is zero, VolumeRangeHigh would be zero and the pixel ratio
            ' below would divide by zero. In that case no volume is drawn and m_DrawCompleted
            ' stays False.
            If MaxVolume = 0 Then Return

            VolumeRangeHigh = CLng(MaxVolume * 1.1)
            vDivVolumn = PicVolume.Height / VolumeRangeHigh

            ' Roughly 20-pixel cells plus one, capped at 10. For example, a height of 200 at ratio
            ' 1 gives 11, which is capped to 10.
            Dim VolDivY As Integer = CInt(PicVolume.Height / (20 * PublicVar_C.MySetting.ScreenRatio)) + 1  '  以20像素为一格
            If VolDivY > 10 Then VolDivY = 10
            stepVol = CLng(VolumeRangeHigh / VolDivY)
            VolDivX = 2

            ' Rounds the step to 1, 2, 2.5 or 5 times a power of ten. For example, a maximum
            ' volume of 1,000,000 gives a range of 1,100,000 and a raw step of 110,000 over 10
            ' cells. That falls in (100000, 200000] when ii is 6 and becomes 200,000.
            For ii As Integer = 1 To 12
                If 5 / 100 * Math.Pow(10, ii) < stepVol And stepVol <= (10 / 100) * Math.Pow(10, ii) Then
                    stepVol = CLng((10 / 100) * Math.Pow(10, ii))
                    Exit For
                ElseIf 10 / 100 * Math.Pow(10, ii) < stepVol And stepVol <= 20 / 100 * Math.Pow(10, ii) Then
                    stepVol = CLng((20 / 100) * Math.Pow(10, ii))
                    Exit For
                ElseIf 20 / 100 * Math.Pow(10, ii) < stepVol And stepVol <= 25 / 100 * Math.Pow(10, ii) Then
                    stepVol = CLng((25 / 100) * Math.Pow(10, ii))
                    Exit For
                ElseIf 25 / 100 * Math.Pow(10, ii) < stepVol And stepVol <= 50 / 100 * Math.Pow(10, ii) Then
                    stepVol = CLng((50 / 100) * Math.Pow(10, ii))
                    Exit For
                End If
            Next

            VolDivX = 3
            Dim LabelV As Single
            For i = 0 To VolDivY - 1
                LabelV = (i + 1) * stepVol
                If LabelV > 0 Then
                    ' Labels are shortened by thousands or millions. For example, 200000 becomes
                    ' "200K" and 2000000 becomes "2M".
                    If LabelV >= 1000000 Then
                        NewLabelTxt = (LabelV / 1000000).ToString() & "M"
                    ElseIf LabelV >= 1000 Then
                        NewLabelTxt = (LabelV / 1000).ToString() & "K"
                    Else
                        NewLabelTxt = LabelV.ToString()
                    End If
                    ' The label and grid line are placed in pixels, measured down from
                    ' VolumeRangeHigh at the top.
                    LabelV = (VolumeRangeHigh - LabelV) * vDivVolumn
                    g.DrawLine(Pen_Grid, 0, LabelV, PicVolume.Width - Width_TxtSymbol, LabelV)

                    g.DrawString(NewLabelTxt, VolumeFont, Brush_Volume, PicVolume.Width - Width_TxtSymbol, LabelV - VolumeFont.Size)
                End If
            Next

            VolDivX = 4
            ' After this call, coordinates are in bar-area width and volume units. The per-bar
            ' loop below must follow it because DrawVolume_SingleBar passes raw volume as
            ' rectangle height.
            SetScale(g, 0, 0, KlineDrawAreaWidth, PicVolume.Height, 0, KlineDrawAreaWidth, VolumeRangeHigh, 0)
            VolDivX = 5
            If Symbol = "CA.SRE" And BarSize = "D" Then
                PublicVar_C.iiii = 1
                BarSize = BarSize
            End If
            For i = StartBarNum To EndBarNum
                DrawVolume_SingleBar(i, g)
            Next

            VolDivX = 6
            m_DrawCompleted = True
        Catch ex As Exception
            ' ErrorLoged limits logging to the first failure, so repeated repaints of a broken
            ' range don't fill the log.
            If ErrorLoged = False Then
                FileOperation_C.SaveToLog("Sub DrawVolumes:" & vbCrLf & VolDivX.ToString() & vbCrLf & StartBarNum & vbCrLf & EndBarNum & vbCrLf & strBarVolume.ToString())
                ErrorLoged = True
            End If
        End Try
    End Sub
#End Region

End Class
