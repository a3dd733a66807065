' Paints a one-line price header and a strip of moving-average values for the bar under the mouse,
' and handles mouse input on PicPrice for the K-line chart. The mouse handlers turn the pointer's
' X position into a bar index, MouseBarNum, using BarGap, BarWidth, BarDistance and StartBarNum.
' They also store the pointer in eX and eY. The two paint routines and the Show* helpers then read
' that shared state, so a mouse event has to set it before any of them run. The single label
' Lbl_Info_News_RS is shared by the news, RS and ER tooltips, and NewsIconClickTimes tracks which
' news item a repeated click shows.
Partial Public Class CandleChart
    Inherits System.Windows.Forms.UserControl

    ''' <summary>
    ''' 畫K線圖上方的資訊
    ''' </summary>
    ''' <param name="g"></param>
    Private Sub DrawChartInfo_Paint(ByRef g As Graphics)
        Const MarginX As Long = 2
        Const MarginY As Long = 2
        Dim ShowString As String = ""
        Dim ShowStringLength As Integer = 0
        Dim BarWidth = 15
        Dim LineHeight As Integer
        Dim TextLeft As Integer = 0
        Dim ColumnWidth As Integer = 80
        Dim PriceColumnWidth As Integer = 110
        ' With no history object, no bar list or an empty list, nothing is drawn and the strip is
        ' not even cleared.
        If HST Is Nothing Then Exit Sub
        If HST.Bars Is Nothing Then Exit Sub
        If HST.Bars.Count <= 0 Then Exit Sub

        LineHeight = 0

        Dim TextTop As Integer
        Dim g1 As Graphics = g

        ' The whole strip is cleared first, so each call redraws it from scratch. Every field is
        ' drawn on the same row at y = 1.
        g1.Clear(PicChartInfo.BackColor)
        TextTop = 1

        ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''

        TextLeft = 2 * PublicVar_C.MySetting.ScreenRatio
        ' The left part is fixed: bar size at x = 2 and last price at x = 29, both scaled by
        ' ScreenRatio. After that, each field moves TextLeft right by its own text length times 8
        ' pixels; for example, a 6-character string at ratio 1 advances 48 px.
        g1.DrawString(BarSize, BarInfoFont, Brush_Price, TextLeft, TextTop)
        ' A new brush is built on every paint from Color_LastPrice and disposed below, so a change
        ' to Color_LastPrice shows on the next repaint.
        Brush_LastPrice = New SolidBrush(Color_LastPrice)
        TextLeft = 29 * PublicVar_C.MySetting.ScreenRatio
        ShowString = "$" & SharedFunctions.FormatPrice(LastPrice.ToString)
        g1.DrawString(ShowString, BarInfoFont, Brush_LastPrice, TextLeft, TextTop)
        TextLeft += ShowString.Length * 8 * PublicVar_C.MySetting.ScreenRatio
        ' Only strictly positive changes get a "+" prefix; zero is shown without a sign.
        If Change > 0 Then
            ShowString = "+" & SharedFunctions.FormatPrice(Change.ToString)
        Else
            ShowString = SharedFunctions.FormatPrice(Change.ToString)
        End If
        g1.DrawString(ShowString, BarInfoFont, Brush_LastPrice, TextLeft, TextTop)
        TextLeft += ShowString.Length * 8 * PublicVar_C.MySetting.ScreenRatio
        ShowString = SharedFunctions.FormatPrice(BidPrice.ToString) & "/" & SharedFunctions.FormatPrice(AskPrice.ToString)
        g1.DrawString(ShowString, BarInfoFont, Brush_Price, TextLeft, TextTop)
        TextLeft += ShowString.Length * 8 * PublicVar_C.MySetting.ScreenRatio
        ' The brush is disposed before the bar-range check below, so it is released even when that
        ' check ends the paint early.
        Brush_LastPrice.Dispose()
        ' When the mouse is not over a valid bar, only the last price, change and bid/ask header
        ' stays visible.
        If MouseBarNum > HST.Bars.Count - 1 Or MouseBarNum < 0 Then Exit Sub
        Dim TempBar As Class_BarData
        TempBar = HST.Bars.Item(MouseBarNum)
        ' A fixed 120 px gap, scaled by ScreenRatio, separates the live quote from the hovered
        ' bar's fields.
        TextLeft += 120 * PublicVar_C.MySetting.ScreenRatio
        Dim avgNumLength As Integer
        ' A StartTime of 8 characters or fewer is read as a date only: "ABCDEFGH" becomes
        ' "ABCD-EF-GH". A longer value keeps characters 5–6 and 7–8 and everything from position
        ' 10 on, so "ABCDEFGHxJKL" becomes "EF-GH JKL". Both forms reserve the same 70 px.
        If TempBar.StartTime.Length <= 8 Then
            ShowString = Mid(TempBar.StartTime, 1, 4) & "-" & Mid(TempBar.StartTime, 5, 2) & "-" & Mid(TempBar.StartTime, 7, 2)
            ShowStringLength = 70 * PublicVar_C.MySetting.ScreenRatio
        Else
            ShowString = Mid(TempBar.StartTime, 5, 2) & "-" & Mid(TempBar.StartTime, 7, 2) & " " & Mid(TempBar.StartTime, 10)
            ShowStringLength = 70 * PublicVar_C.MySetting.ScreenRatio
        End If
        g1.DrawString(ShowString, BarInfoFont, Brush_Price, TextLeft, TextTop)
        TextLeft += ShowStringLength


        '畫Volume
        g1.DrawString("V:", BarInfoFont, Brush_Price, TextLeft, TextTop)
        ' Each value sits 12 px, scaled, after its two-character label. The gap to the next label
        ' is 50 px after volume and 47 px after each price.
        TextLeft += 12 * PublicVar_C.MySetting.ScreenRatio
        g1.DrawString(SharedFunctions.FormatSize(TempBar.Volume, "").Replace(" ", ""), BarInfoFont, Brush_Price, TextLeft, TextTop)

        ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
        '畫Open price
        TextLeft += 50 * PublicVar_C.MySetting.ScreenRatio
        g1.DrawString("O:", BarInfoFont, Brush_Price, TextLeft, TextTop)
        TextLeft += 12 * PublicVar_C.MySetting.ScreenRatio
        g1.DrawString(SharedFunctions.FormatPrice(TempBar.Open.ToString), BarInfoFont, Brush_Price, TextLeft, TextTop)


        '''''''''''''''''''''''''''''''''''''''''''''''''''
        '畫High
        TextLeft += 47 * PublicVar_C.MySetting.ScreenRatio
        g1.DrawString("H:", BarInfoFont, Brush_Price, TextLeft, TextTop)
        TextLeft += 12 * PublicVar_C.MySetting.ScreenRatio
        g1.DrawString(SharedFunctions.FormatPrice(TempBar.High.ToString), BarInfoFont, Brush_Price, TextLeft, TextTop)
        '''''''''''''''''''''''''''''''''''''''''''''''''''
        '畫Low
        TextLeft += 47 * PublicVar_C.MySetting.ScreenRatio
        g1.DrawString("L:", BarInfoFont, Brush_Price, TextLeft, TextTop)
        TextLeft += 12 * PublicVar_C.MySetting.ScreenRatio
        g1.DrawString(SharedFunctions.FormatPrice(TempBar.Low.ToString), BarInfoFont, Brush_Price, TextLeft, TextTop)
        '''''''''''''''''''''''''''''''''''''''''''''''''''
        '畫Close
        TextLeft += 47 * PublicVar_C.MySetting.ScreenRatio
        g1.DrawString("C:", BarInfoFont, Brush_Price, TextLeft, TextTop)
        TextLeft += 12 * PublicVar_C.MySetting.ScreenRatio
        g1.DrawString(SharedFunctions.FormatPrice(TempBar.Close.ToString), BarInfoFont, Brush_Price, TextLeft, TextTop)
        '''''''''''''''''''''''''''''''''''''''''''''''''''
        '畫Average1
        If HST.Avg1Enabled Then
            TextLeft += 47 * PublicVar_C.MySetting.ScreenRatio
            g1.DrawString("M" & HST.Avg1Ts & ":", BarInfoFont, Brush_Avg1Str, TextLeft, TextTop)
            ' The value's offset depends on how many digits the period has: 1 digit gives 20, 2
            ' digits give 24, 3 or more give 29, all times ScreenRatio. For example, Avg1Ts = 20
            ' draws "M20:" and puts the value 24 px further right. The same rule repeats for
            ' averages 2–5.
            If HST.Avg1Ts.ToString.Length = 1 Then
                avgNumLength = 20 * PublicVar_C.MySetting.ScreenRatio
            Else
                If HST.Avg1Ts.ToString.Length = 2 Then
                    avgNumLength = 24 * PublicVar_C.MySetting.ScreenRatio
                Else
                    avgNumLength = 29 * PublicVar_C.MySetting.ScreenRatio
                End If
            End If
            TextLeft += avgNumLength
            g1.DrawString(SharedFunctions.FormatPrice(TempBar.Avg1.ToString), BarInfoFont, Brush_Avg1Str, TextLeft, TextTop)
        End If

        '''''''''''''''''''''''''''''''''''''''''''''''''''
        '畫Average2
        If HST.Avg2Enabled Then
            ' A disabled average is skipped entirely, so the averages after it shift left instead
            ' of leaving a gap.
            TextLeft += 47 * PublicVar_C.MySetting.ScreenRatio
            g1.DrawString("M" & HST.Avg2Ts & ":", BarInfoFont, Brush_Avg2Str, TextLeft, TextTop)
            If HST.Avg2Ts.ToString.Length = 1 Then
                avgNumLength = 20 * PublicVar_C.MySetting.ScreenRatio
            Else
                If HST.Avg2Ts.ToString.Length = 2 Then
                    avgNumLength = 24 * PublicVar_C.MySetting.ScreenRatio
                Else
                    avgNumLength = 29 * PublicVar_C.MySetting.ScreenRatio
                End If
            End If
            TextLeft += avgNumLength
            g1.DrawString(SharedFunctions.FormatPrice(TempBar.Avg2.ToString), BarInfoFont, Brush_Avg2Str, TextLeft, TextTop)
        End If

        '''''''''''''''''''''''''''''''''''''''''''''''''''
        '畫Average3
        If HST.Avg3Enabled Then
            TextLeft += 47 * PublicVar_C.MySetting.ScreenRatio
            g1.DrawString("M" & HST.Avg3Ts & ":", BarInfoFont, Brush_Avg3Str, TextLeft, TextTop)
            If HST.Avg3Ts.ToString.Length = 1 Then
                avgNumLength = 20 * PublicVar_C.MySetting.ScreenRatio
            Else
                If HST.Avg3Ts.ToString.Length = 2 Then
                    avgNumLength = 24 * PublicVar_C.MySetting.ScreenRatio
                Else
                    avgNumLength = 29 * PublicVar_C.MySetting.ScreenRatio
                End If
            End If
            TextLeft += avgNumLength
            g1.DrawString(SharedFunctions.FormatPrice(TempBar.Avg3.ToString), BarInfoFont, Brush_Avg3Str, TextLeft, TextTop)
        End If

        '''''''''''''''''''''''''''''''''''''''''''''''''''
        '畫Average4
        If HST.Avg4Enabled Then
            TextLeft += 47 * PublicVar_C.MySetting.ScreenRatio
            g1.DrawString("M" & HST.Avg4Ts & ":", BarInfoFont, Brush_Avg4Str, TextLeft, TextTop)
            If HST.Avg4Ts.ToString.Length = 1 Then
                avgNumLength = 20 * PublicVar_C.MySetting.ScreenRatio
            Else
                If HST.Avg4Ts.ToString.Length = 2 Then
                    avgNumLength = 24 * PublicVar_C.MySetting.ScreenRatio
                Else
                    avgNumLength = 29 * PublicVar_C.MySetting.ScreenRatio
                End If
            End If
            TextLeft += avgNumLength
            g1.DrawString(SharedFunctions.FormatPrice(TempBar.Avg4.ToString), BarInfoFont, Brush_Avg4Str, TextLeft, TextTop)
        End If

        '''''''''''''''''''''''''''''''''''''''''''''''''''
        '畫Average5
        If HST.Avg5Enabled Then
            TextLeft += 47 * PublicVar_C.MySetting.ScreenRatio
            g1.DrawString("M" & HST.Avg5Ts & ":", BarInfoFont, Brush_Avg5Str, TextLeft, TextTop)
            If HST.Avg5Ts.ToString.Length = 1 Then
                avgNumLength = 20 * PublicVar_C.MySetting.ScreenRatio
            Else
                If HST.Avg5Ts.ToString.Length = 2 Then
                    avgNumLength = 24 * PublicVar_C.MySetting.ScreenRatio
                Else
                    avgNumLength = 29 * PublicVar_C.MySetting.ScreenRatio
                End If
            End If
            TextLeft += avgNumLength
            g1.DrawString(SharedFunctions.FormatPrice(TempBar.Avg5.ToString), BarInfoFont, Brush_Avg5Str, TextLeft, TextTop)
        End If

        TempBar = Nothing
    End Sub

    ''' <summary>
    ''' Draws only the enabled moving averages of the hovered bar, in unscaled pixels. It uses the
    ''' same digit-count offsets as the header but starts at x = 2 for the first average.
    ''' </summary>
    Private Sub DrawAvgInfo(ByRef g As Graphics)
        Const MarginX As Long = 2
        Const MarginY As Long = 2
        Dim ShowString As String = ""
        Dim TextLeft As Integer = 0
        If HST Is Nothing Then Exit Sub
        If HST.Bars Is Nothing Then Exit Sub
        ' The clear happens before the empty-list and range checks, so the strip is blanked even
        ' when there is no bar to show.
        g.Clear(PicPrice.BackColor)
        Dim LineHeight As Integer = 1
        If HST.Bars.Count = 0 Then Exit Sub
        If MouseBarNum < 0 Or MouseBarNum > HST.Bars.Count - 1 Then Exit Sub
        Dim TempBar As Class_BarData
        TempBar = HST.Bars.Item(MouseBarNum)

        '''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
        '畫Average1
        Dim avgNumLength As Integer
        If HST.Avg1Enabled Then
            ' Only the first average starts at 2 px. Every later one adds 47 px, so if Avg1 is
            ' disabled, Avg2 begins at x = 47.
            TextLeft += 2
            g.DrawString("M" & HST.Avg1Ts & ":", BarInfoFont, Brush_Avg1Str, TextLeft, LineHeight)
            If HST.Avg1Ts.ToString.Length = 1 Then
                avgNumLength = 20
            Else
                If HST.Avg1Ts.ToString.Length = 2 Then
                    avgNumLength = 24
                Else
                    avgNumLength = 29
                End If
            End If
            TextLeft += avgNumLength
            g.DrawString(SharedFunctions.FormatPrice(TempBar.Avg1.ToString), BarInfoFont, Brush_Avg1Str, TextLeft, LineHeight)
        End If

        '''''''''''''''''''''''''''''''''''''''''''''''''''
        '畫Average2
        If HST.Avg2Enabled Then
            TextLeft += 47
            g.DrawString("M" & HST.Avg2Ts & ":", BarInfoFont, Brush_Avg2Str, TextLeft, LineHeight)
            If HST.Avg2Ts.ToString.Length = 1 Then
                avgNumLength = 20
            Else
                If HST.Avg2Ts.ToString.Length = 2 Then
                    avgNumLength = 24
                Else
                    avgNumLength = 29
                End If
            End If
            TextLeft += avgNumLength
            g.DrawString(SharedFunctions.FormatPrice(TempBar.Avg2.ToString), BarInfoFont, Brush_Avg2Str, TextLeft, LineHeight)
        End If

        '''''''''''''''''''''''''''''''''''''''''''''''''''
        '畫Average3
        If HST.Avg3Enabled Then
            TextLeft += 47
            g.DrawString("M" & HST.Avg3Ts & ":", BarInfoFont, Brush_Avg3Str, TextLeft, LineHeight)
            If HST.Avg3Ts.ToString.Length = 1 Then
                avgNumLength = 20
            Else
                If HST.Avg3Ts.ToString.Length = 2 Then
                    avgNumLength = 24
                Else
                    avgNumLength = 29
                End If
            End If
            TextLeft += avgNumLength
            g.DrawString(SharedFunctions.FormatPrice(TempBar.Avg3.ToString), BarInfoFont, Brush_Avg3Str, TextLeft, LineHeight)
        End If

        '''''''''''''''''''''''''''''''''''''''''''''''''''
        '畫Average4
        If HST.Avg4Enabled Then
            TextLeft += 47
            g.DrawString("M" & HST.Avg4Ts & ":", BarInfoFont, Brush_Avg4Str, TextLeft, LineHeight)
            If HST.Avg4Ts.ToString.Length = 1 Then
                avgNumLength = 20
            Else
                If HST.Avg4Ts.ToString.Length = 2 Then
                    avgNumLength = 24
                Else
                    avgNumLength = 29
                End If
            End If
            TextLeft += avgNumLength
            g.DrawString(SharedFunctions.FormatPrice(TempBar.Avg4.ToString), BarInfoFont, Brush_Avg4Str, TextLeft, LineHeight)
        End If

        '''''''''''''''''''''''''''''''''''''''''''''''''''
        '畫Average5
        If HST.Avg5Enabled Then
            TextLeft += 47
            g.DrawString("M" & HST.Avg5Ts & ":", BarInfoFont, Brush_Avg5Str, TextLeft, LineHeight)
            If HST.Avg5Ts.ToString.Length = 1 Then
                avgNumLength = 20
            Else
                If HST.Avg5Ts.ToString.Length = 2 Then
                    avgNumLength = 24
                Else
                    avgNumLength = 29
                End If
            End If
            TextLeft += avgNumLength
            g.DrawString(SharedFunctions.FormatPrice(TempBar.Avg5.ToString), BarInfoFont, Brush_Avg5Str, TextLeft, LineHeight)
        End If

        TempBar = Nothing
    End Sub

    ''' <summary>
    ''' On a press, picks the marker row or bar popup under the pointer. A click in the news row
    ''' also advances through that bar's news items.
    ''' </summary>
    Private Sub PicPrice_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PicPrice.MouseDown
        Dim mouseBtn As Integer
        ' eX and eY are saved before the guard checks, so the Show* helpers see this press's
        ' position even if the method exits early.
        eX = e.X
        eY = e.Y
        If HST Is Nothing Then Exit Sub
        If HST.Bars Is Nothing Then Exit Sub
        If HST.Bars.Count <= 0 Then Exit Sub

        mouseBtn = e.Button
        ' The flag is set before ShowBarInfo1 runs, because that helper only shows the popup while
        ' it is True.
        picPriceMouseDn = True
        GetChartMousePrice(e)
        ' Maps the pointer to a bar: subtract the first bar's center offset, divide by the bar
        ' pitch, then add the first visible bar. For example, with BarGap 2, BarWidth 6,
        ' BarDistance 8, StartBarNum 100 and eX 45, (45 − 5) / 8 + 100 = 105. Math.Round uses
        ' round-half-to-even here.
        MouseBarNum = Math.Round(((eX - (BarGap + BarWidth / 2)) / BarDistance) + StartBarNum, 0)
        If HST.Bars.Count > 0 And MouseBarNum >= 0 And MouseBarNum <= HST.Bars.Count - 1 Then
            ' The top 7 pixels, scaled by ScreenRatio, are the news marker row. A click there on a
            ' bar with news also raises GotNewsLink.
            If eY < 7 * PublicVar_C.MySetting.ScreenRatio Then '在新聞標記上按下

                If HST.Bars.Item(MouseBarNum).HasNews = True Then
                    ShowNewsInfo()
                    NewsIconClickTimes += 1
                    Dim LinkString = ""
                    Dim TitleString = ""
                    ' NewsTitle and NewsLink each hold several items joined by "####". They are
                    ' split and indexed in parallel.
                    Dim TitleArray = Split(HST.Bars.Item(MouseBarNum).NewsTitle, "####")
                    Dim LinkArray = Split(HST.Bars.Item(MouseBarNum).NewsLink, "####")
                    ' Each click on the same marker moves to the next item. With 3 links, clicks
                    ' 1–3 pick indexes 0–2, and the 4th click wraps to 1 and picks index 0 again.
                    If NewsIconClickTimes <= LinkArray.Length Then
                        TitleString = TitleArray(NewsIconClickTimes - 1)
                        LinkString = LinkArray(NewsIconClickTimes - 1)
                    Else
                        ' The counter resets to 1, not 0, because the click that wraps is itself
                        ' showing the first item.
                        NewsIconClickTimes = 1
                        TitleString = TitleArray(NewsIconClickTimes - 1)
                        LinkString = LinkArray(NewsIconClickTimes - 1)
                    End If
                    RaiseEvent GotNewsLink(Symbol, TitleString, LinkString, mouseBtn)
                Else
                    ' A news-row click on a bar without news closes the shared tooltip and resets
                    ' the counter, so the next news click starts at the first item.
                    If Lbl_Info_News_RS.Visible = True Then
                        Lbl_Info_News_RS.Visible = False
                        NewsIconClickTimes = 0
                    End If
                End If
            Else '在下方標記上按下
                ' The bottom 13 pixels of the K-line area, scaled by ScreenRatio, are the RS marker
                ' row. Clicks anywhere else hide the tooltip and try the bar popup.
                If eY > KlineDrawAreaHeight - 13 * PublicVar_C.MySetting.ScreenRatio AndAlso eY <= KlineDrawAreaHeight Then
                    If HST.Bars.Item(MouseBarNum).HasRS = True Then
                        ShowRSInfo()
                    Else
                        If Lbl_Info_News_RS.Visible = True Then
                            Lbl_Info_News_RS.Visible = False
                            NewsIconClickTimes = 0
                        End If
                    End If
                Else
                    If Lbl_Info_News_RS.Visible = True Then
                        Lbl_Info_News_RS.Visible = False
                        NewsIconClickTimes = 0
                    End If
                    ' The popup only appears because picPriceMouseDn was set True above.
                    ShowBarInfo1()
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Sizes the time tag by the first character of BarSize and updates the shared flag for the
    ''' Chart_Abr form.
    ''' </summary>
    Private Sub PicPrice_MouseEnter(sender As Object, e As EventArgs) Handles PicPrice.MouseEnter
        If Strings.Left(BarSize, 1) = "m" Then
            lblTimeTag.Width = 110
        Else
            lblTimeTag.Width = 90
        End If
        ' Only a control tagged "Chart_Abr" sets the shared flag; any other chart clears it and
        ' hides Frm_Chart_Abr if it is showing.
        If Me.Tag = "Chart_Abr" Then
            PublicVar_C.ChartAbrShow = True
        Else
            PublicVar_C.ChartAbrShow = False
            If Frm_Chart_Abr.Visible Then
                Frm_Chart_Abr.Visible = False
            End If
        End If
    End Sub

    ''' <summary>
    ''' Hides every overlay and clears the pressed flag, so moving back in does not reopen the bar
    ''' popup until the next press.
    ''' </summary>
    Private Sub PicPrice_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles PicPrice.MouseLeave
        lblPriceTag.Visible = False
        lblTimeTag.Visible = False
        picPriceMouseDn = False
        PicBarInfo.Visible = False
        Lbl_Info_News_RS.Visible = False
    End Sub

    ''' <summary>
    ''' Tracks the pointer. It recomputes MouseBarNum, moves the price tag, and shows the news, RS
    ''' or ER tooltip or the bar popup, depending on which row the pointer is in.
    ''' </summary>
    Private Sub PicPrice_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PicPrice.MouseMove
        If HST Is Nothing Then Exit Sub
        If HST.Bars Is Nothing Then Exit Sub
        ' Guards the division by BarDistance in the bar-index formula below.
        If BarDistance = 0 Then Exit Sub
        MouseBarNum = Math.Round(((e.X - (BarGap + BarWidth / 2)) / BarDistance) + StartBarNum, 0)
        eX = e.X
        eY = e.Y

        If HST.Bars.Count > 0 Then
            ' The price tag sits at the right edge of the drawing area. Its top is the pointer Y
            ' minus 7, clamped between 0 and Height − 14. For example, e.Y = 5 gives Top 0.
            lblPriceTag.Left = PicDrawWidth
            If e.Y > 7 And e.Y < PicPrice.Height - 7 Then
                lblPriceTag.Top = e.Y - 7
            Else
                If e.Y <= 7 Then
                    lblPriceTag.Top = 0
                Else
                    lblPriceTag.Top = PicPrice.Height - 14
                End If
            End If
            lblPriceTag.Visible = True
            ' Converts Y back to a price by counting down from the top of the price range. For
            ' example, PriceRangeHigh 120, PixlsPerPrice 4 and e.Y 40 give 120 − 10 = 110. The
            ' text is left unchanged when the scale is not positive.
            If PixlsPerPrice > 0 Then lblPriceTag.Text = (SharedFunctions.FormatPrice((PriceRangeHigh - (e.Y / PixlsPerPrice)).ToString))
            lblPriceTag.BringToFront()
            ' Every branch below indexes HST.Bars with MouseBarNum, so they all sit inside this
            ' range check.
            If MouseBarNum >= 0 AndAlso MouseBarNum <= HST.Bars.Count - 1 Then

                If eY < 7 * PublicVar_C.MySetting.ScreenRatio Then
                    If HST.Bars.Item(MouseBarNum).HasNews = True Then
                        ShowNewsInfo()
                    Else
                        If Lbl_Info_News_RS.Visible = True Then
                            Lbl_Info_News_RS.Visible = False
                            NewsIconClickTimes = 0
                        End If
                    End If
                ElseIf eY > KlineDrawAreaHeight - 13 * PublicVar_C.MySetting.ScreenRatio AndAlso eY <= KlineDrawAreaHeight Then
                    ' In the bottom marker row, RS and ER are checked separately. If a bar has
                    ' both, the ER text set second overwrites the RS text, while the label keeps
                    ' the size and position of whichever call first made it visible.
                    If HST.Bars.Item(MouseBarNum).HasRS = True Then
                        ShowRSInfo()
                    Else
                        If Lbl_Info_News_RS.Visible = True Then
                            Lbl_Info_News_RS.Visible = False
                            NewsIconClickTimes = 0
                        End If
                    End If
                    If HST.Bars.Item(MouseBarNum).HasER = True Then
                        ShowERInfo()
                    End If
                Else
                    If Lbl_Info_News_RS.Visible = True Then
                        Lbl_Info_News_RS.Visible = False
                        NewsIconClickTimes = 0
                    End If
                    ' Outside both marker rows, the tooltip is closed and the popup is refreshed.
                    ' The refresh only shows anything while the button is down.
                    ShowBarInfo1()
                    ' Forces PicChartInfo to repaint so its contents can reflect the new
                    ' MouseBarNum.
                    PicChartInfo.Refresh()
                End If
                ' On the last bar, every ER_List entry is converted to a yyyyMMdd number and
                ' compared with the last bar's StartTime and EndTime read as numbers. The loop
                ' does not stop at a match, so the last matching entry's text is the one left in
                ' the label.
                If MouseBarNum = HST.Bars.Count - 1 Then
                    For Index = 0 To HST.ER_List.Count - 1
                        ' CDate parses the entry using the current culture, and CLng needs
                        ' StartTime and EndTime to be all digits.
                        If CLng(CDate(HST.ER_List.Item(Index)).ToString("yyyyMMdd")) >= CLng(HST.Bars.Item(HST.Bars.Count - 1).StartTime) AndAlso _
                            CLng(CDate(HST.ER_List.Item(Index)).ToString("yyyyMMdd")) <= CLng(HST.Bars.Item(HST.Bars.Count - 1).EndTime) Then
                            With Lbl_Info_News_RS
                                If .Visible = False Then
                                    .Visible = True
                                    .Width = 150 * PublicVar_C.MySetting.ScreenRatio
                                    .Height = 20 * PublicVar_C.MySetting.ScreenRatio
                                    .Top = PicPrice.Height - 40 * PublicVar_C.MySetting.ScreenRatio
                                    If eX < .Width / 2 Then
                                        .Left = 0
                                    Else
                                        If PicDrawWidth - eX < .Width / 2 Then
                                            .Left = (PicDrawWidth) - .Width
                                        Else
                                            .Left = eX - (.Width / 2)
                                        End If
                                    End If
                                    .BringToFront()
                                End If
                                ' The label's geometry is only set when it was hidden, but its
                                ' text is replaced on every match.
                                Lbl_Info_News_RS.Text = "ER: " & HST.ER_List.Item(Index)
                            End With
                        End If
                    Next
                End If
                ' The rightmost 20 px of the drawing area, inside the bottom marker row, shows ER
                ' entries dated after the last bar's EndTime. Each later entry overwrites the
                ' text, so the last such entry in ER_List is the one shown.
                If eX > PicDrawWidth - 20 AndAlso eX < PicDrawWidth AndAlso eY > KlineDrawAreaHeight - 13 * PublicVar_C.MySetting.ScreenRatio AndAlso eY <= KlineDrawAreaHeight Then
                    If HST.ER_List.Count > 0 Then
                        For Index = 0 To HST.ER_List.Count - 1
                            If CLng(CDate(HST.ER_List.Item(Index)).ToString("yyyyMMdd")) > CLng(HST.Bars.Item(HST.Bars.Count - 1).EndTime) Then
                                With Lbl_Info_News_RS
                                    If .Visible = False Then
                                        .Visible = True
                                        .Width = 130 * PublicVar_C.MySetting.ScreenRatio
                                        .Height = 20 * PublicVar_C.MySetting.ScreenRatio
                                        .Top = PicPrice.Height - 40 * PublicVar_C.MySetting.ScreenRatio
                                        If eX < .Width / 2 Then
                                            .Left = 0
                                        Else
                                            If PicDrawWidth - eX < .Width / 2 Then
                                                .Left = PicDrawWidth - .Width
                                            Else
                                                .Left = eX - (.Width / 2)
                                            End If
                                        End If
                                        .BringToFront()
                                    End If
                                    Lbl_Info_News_RS.Text = "ER: " & HST.ER_List.Item(Index)
                                End With
                            End If
                        Next
                    End If
                End If

            End If
        End If


    End Sub


    ''' <summary>
    ''' Places and shows the bar detail popup next to the pointer, but only while the mouse button
    ''' is held.
    ''' </summary>
    Private Sub ShowBarInfo1()
        If HST Is Nothing Then Exit Sub
        If HST.Bars Is Nothing Then Exit Sub
        ' A near-zero bar pitch means the chart has no usable layout yet, so nothing is shown.
        If BarDistance < 0.1 Then Exit Sub
        ' Any exception while positioning or refreshing the popup is swallowed, so a mouse event
        ' never fails because of it.
        Try
            If picPriceMouseDn = True Then
                With PicBarInfo
                    ' The popup goes on the side of the pointer with more room. For example, with
                    ' PicPrice 800 wide and eX 600, Left = 580 − popup width. Vertically it sits
                    ' 30 px below the pointer in the top half, or above it with a 10 px overlap in
                    ' the bottom half.
                    If eX < PicPrice.Width / 2 Then
                        .Left = eX + 20
                    Else
                        .Left = eX - 20 - PicBarInfo.Width
                    End If
                    If eY < PicPrice.Height / 2 Then
                        .Top = eY + 30
                    Else
                        .Top = eY - PicBarInfo.Height + 10
                    End If
                    .Visible = True
                    .BringToFront()
                    PicBarInfo.Refresh()
                End With
            End If
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Shows the hovered bar's news text in the shared label at a fixed, scaled position. Callers
    ''' must have checked that MouseBarNum is in range.
    ''' </summary>
    Private Sub ShowNewsInfo()
        With Lbl_Info_News_RS
            ' Size and position are only set when the label goes from hidden to visible. While it
            ' stays open, later calls just replace the text.
            If .Visible = False Then
                .Visible = True
                .Left = 40 * PublicVar_C.MySetting.ScreenRatio
                .Top = 30 * PublicVar_C.MySetting.ScreenRatio
                .BringToFront()
                .Width = 400 * PublicVar_C.MySetting.ScreenRatio
                .Height = 100 * PublicVar_C.MySetting.ScreenRatio
            End If

            ' The text comes from NewsInfo, not from the "####"-split titles used by the click
            ' handler.
            Lbl_Info_News_RS.Text = HST.Bars.Item(MouseBarNum).NewsInfo.Trim
        End With
    End Sub

    ''' <summary>
    ''' Shows the hovered bar's RS text in a 200 px label, scaled, placed 40 px above the bottom of
    ''' PicPrice.
    ''' </summary>
    Private Sub ShowRSInfo()
        With Lbl_Info_News_RS
            If .Visible = False Then
                ' The width is set before the horizontal placement because that placement uses
                ' .Width. The label is centered on eX and clamped to [0, PicDrawWidth − Width].
                ' For example, with Width 200 and PicDrawWidth 800, eX 50 gives 0, eX 750 gives
                ' 600, and eX 400 gives 300.
                .Width = 200 * PublicVar_C.MySetting.ScreenRatio
                .Height = 20 * PublicVar_C.MySetting.ScreenRatio
                .Visible = True
                If eX < .Width / 2 Then
                    .Left = 0
                Else
                    If PicDrawWidth - eX < .Width / 2 Then
                        .Left = PicDrawWidth - .Width
                    Else
                        .Left = eX - (.Width / 2)
                    End If
                End If
                .Top = PicPrice.Height - 40 * PublicVar_C.MySetting.ScreenRatio
                .BringToFront()
            End If

            Lbl_Info_News_RS.Text = HST.Bars.Item(MouseBarNum).RSInfo.Trim
        End With
    End Sub

    ''' <summary>
    ''' Same placement as ShowRSInfo but 150 px wide, showing the bar's ERInfo with an "ER: "
    ''' prefix. It reuses the label, and so its geometry, if RS already opened it.
    ''' </summary>
    Private Sub ShowERInfo()
        With Lbl_Info_News_RS
            If .Visible = False Then
                .Width = 150 * PublicVar_C.MySetting.ScreenRatio
                .Height = 20 * PublicVar_C.MySetting.ScreenRatio
                .Visible = True
                If eX < .Width / 2 Then
                    .Left = 0
                Else
                    If PicDrawWidth - eX < .Width / 2 Then
                        .Left = PicDrawWidth - .Width
                    Else
                        .Left = eX - (.Width / 2)
                    End If
                End If
                .Top = PicPrice.Height - 40 * PublicVar_C.MySetting.ScreenRatio
                .BringToFront()
            End If

            ' The text is refreshed on every call even when the label was already open.
            Lbl_Info_News_RS.Text = "ER: " & HST.Bars.Item(MouseBarNum).ERInfo.Trim
        End With
    End Sub

End Class
