' Sets up and repaints a candlestick chart control made of a price panel, a volume panel, a header
' strip and a horizontal scrollbar. Construction and Load build the pens, brushes and layout.
' Resize events call PreDraw, which works out how many bars fit and configures the scrollbar.
' DrawChart then turns the scroll position into the StartBarNum–EndBarNum window and repaints the
' panels, whose Paint handlers do the drawing. When live data appends or changes the last bar,
' AfterAddNewBar and AfterUpdateNewBar choose between a full redraw and repainting only that bar's
' column, all working on HST.Bars and the shared bar geometry.
Imports System.ComponentModel
Imports System.Linq
Imports System.Windows.Forms.VisualStyles.VisualStyleElement
Imports System.Windows.Forms.VisualStyles.VisualStyleElement.ProgressBar
Imports ElleTo.Class_StrategyUI
Imports Newtonsoft.Json
Partial Public Class CandleChart
    Inherits System.Windows.Forms.UserControl

    Public Sub New()
        InitializeComponent()
        ' The pens whose width depends on BarWidth are built here before BarWidth is assigned
        ' below; PreDraw disposes and recreates those four with the current width before any bars
        ' are drawn.
        Ini_ColorPenAndBrush()
        ' The fonts of the price and volume labels and of the chart's info line, Arial 9 as the
        ' chart's other texts.
        PriceFont = New Font("Arial", 9) : VolumeFont = New Font("Arial", 9) : BarInfoFont = New Font("Arial", 9)
        ' The bar width and gap the alert panel's and thumbnail's charts are given; nothing else sets
        ' them, and a zero bar distance made PreDraw overflow, so no chart showed its bars.
        BarWidth = 3 : BarGap = BarWidth * 2 / 5
        PicChartInfo.Visible = True
        PicChartInfo.BringToFront()
        ' Reparenting the info panel and the two tag labels places them in their new parent's
        ' coordinates and draws them over it, not over the control's own surface.
        PicBarInfo.Parent = Me
        lblPriceTag.Parent = PicPrice
        lblTimeTag.Parent = PicChartInfo
        ' Ini_ColorPenAndBrush creates pens with the default solid style, so the dashed Bollinger
        ' middle line exists only through this assignment; calling Ini_ColorPenAndBrush again
        ' resets it to solid.
        Pen_BBDMid.DashStyle = Drawing2D.DashStyle.Dash
        Pen_BBDOut.DashStyle = Drawing2D.DashStyle.Solid
        Pen_Avg1.DashStyle = Drawing2D.DashStyle.Solid
        Pen_Avg2.DashStyle = Drawing2D.DashStyle.Solid
        Pen_Avg3.DashStyle = Drawing2D.DashStyle.Solid
        Pen_Avg4.DashStyle = Drawing2D.DashStyle.Solid
        Pen_Avg5.DashStyle = Drawing2D.DashStyle.Solid
        Pen_Volume.DashStyle = Drawing2D.DashStyle.Solid
    End Sub

    Private Sub CandleChart_Load(sender As Object, e As EventArgs) Handles Me.Load
        ' These styles apply to the control's own surface; the picture boxes it hosts paint
        ' through their own Paint handlers.
        Me.SetStyle(ControlStyles.DoubleBuffer, True)
        Me.SetStyle(ControlStyles.AllPaintingInWmPaint, True)
        Me.SetStyle(ControlStyles.UserPaint, True)
        Me.PicPrice.AllowDrop = True
        With HScrollChart
            .Left = 0
            .Top = Btn_UpdatedEnable.Top
            .Width = Me.Width - Btn_UpdatedEnable.Width
        End With
        Lbl_NoteS.Top = Me.PicPrice.Height - 70
        Lbl_NoteU.Top = Me.PicPrice.Height - 35
        ' Sizes scale by MySetting.ScreenRatio; with a ratio of 1.5 the symbol box is 75 pixels
        ' wide. Width_TxtSymbol caches that width because the volume split line, PreDraw and
        ' Resize reserve a right-hand column of exactly this width.
        txtSymbol.Width = 50 * MySetting.ScreenRatio
        Width_TxtSymbol = txtSymbol.Width
        Height_TxtSymbol = txtSymbol.Height * MySetting.ScreenRatio
        PicChartInfo.Width = Me.Width - Width_TxtSymbol
        PicChartInfo.Height = txtSymbol.Height
    End Sub

    ''' <summary>
    ''' Rebuilds every brush and pen from the current Color_ properties, so calling it after a
    ''' colour change reapplies the colours; the previous objects are replaced.
    ''' </summary>
    Public Sub Ini_ColorPenAndBrush()

        PicChartInfo.BackColor = Me.Color_HeaderBack
        PicBarInfo.BackColor = Me.Color_BarInfoBack
        PicPrice.BackColor = Color_PriceBack
        PicVolume.BackColor = Me.Color_VolumeBack

        Me.Brush_BarSize = New SolidBrush(Color_BarSize)

        Me.Brush_BBDStr = New SolidBrush(Me.Color_BBDOut)
        Me.Brush_Avg1Str = New SolidBrush(Me.Color_Avg1)
        Me.Brush_Avg2Str = New SolidBrush(Me.Color_Avg2)
        Me.Brush_Avg3Str = New SolidBrush(Me.Color_Avg3)
        Me.Brush_Avg4Str = New SolidBrush(Me.Color_Avg4)
        Me.Brush_Avg5Str = New SolidBrush(Me.Color_Avg5)

        Me.Brush_VolumeIner = New SolidBrush(Color_BarVolume)
        Me.Brush_Price = New SolidBrush(Me.Color_Text)
        Me.Brush_Volume = New SolidBrush(Me.Color_Text)

        Me.Brush_BarInfoText = New SolidBrush(Me.Color_BarInfoText)

        ' The pen is a pixel wider than one bar slot (BarWidth + BarGap), so vertical strokes
        ' drawn at neighbouring bar centres touch without a gap.
        Pen_ExtHr = New Pen(Me.Color_PriceBackExt, Me.BarWidth + BarGap + 1)
        Pen_PriceUp = New Pen(Me.Color_BarUp, Me.BarWidth)
        Pen_PriceDn = New Pen(Me.Color_BarDn, Me.BarWidth)
        Pen_PriceEqual = New Pen(Me.Color_Equal, Me.BarWidth)

        Pen_BarBorder_Up = New Pen(Me.Color_BarUp, 1)
        Pen_BarBorder_Dn = New Pen(Me.Color_BarDn, 1)
        Pen_BarBorder_Equal = New Pen(Me.Color_BarBorder, 1)

        Pen_Grid = New Pen(Me.Color_PenGrid)
        Pen_Split = New Pen(Me.Color_PenSplit)
        Pen_Volume = New Pen(Color_BarVolume, 5)
        Pen_DaySplit = New Pen(Me.Color_DaySplit)
        Pen_BBDOut = New Pen(Me.Color_BBDOut)
        Pen_BBDMid = New Pen(Me.Color_BBDMid)
        Pen_Avg1 = New Pen(Me.Color_Avg1)
        Pen_Avg2 = New Pen(Me.Color_Avg2)
        Pen_Avg3 = New Pen(Me.Color_Avg3)
        Pen_Avg4 = New Pen(Me.Color_Avg4)
        Pen_Avg5 = New Pen(Me.Color_Avg5)

        If Not Me.BackImage Is Nothing Then
            Me.PicPrice.BackgroundImage = BackImage
            Me.PicPrice.BackgroundImageLayout = ImageLayout.Stretch
        Else
            Me.PicPrice.BackgroundImage = Nothing
        End If
    End Sub

    Private m_Symbol As String = ""
    ''' <summary>
    ''' The setter records the previous value in oldSymbol; Clear compares the two to decide whether
    ''' the security labels still belong to the shown symbol.
    ''' </summary>
    Public Property Symbol As String
        Get
            Return m_Symbol
        End Get
        Set(value As String)
            oldSymbol = m_Symbol
            m_Symbol = value
            txtSymbol.Text = value
        End Set
    End Property

    Private m_upDateEnable As Boolean = True
    ''' <summary>
    ''' The button colour mirrors the flag: red while updates are enabled, gray while they are off.
    ''' </summary>
    Public Property UpDateEnable As Boolean
        Get
            Return m_upDateEnable
        End Get
        Set(value As Boolean)
            m_upDateEnable = value
            If m_upDateEnable Then
                Btn_UpdatedEnable.BackColor = Color.FromArgb(255, 245, 0, 0)
            Else
                Btn_UpdatedEnable.BackColor = Color.Gray
            End If
        End Set
    End Property

    ''' <summary>
    ''' Returns 0 when there is no history or no bar list, so callers need no null checks.
    ''' </summary>
    Public ReadOnly Property BarNum As Integer
        Get
            If Not HST Is Nothing Then
                If Not HST.Bars Is Nothing Then
                    Return HST.Bars.Count
                End If
            End If
            Return 0
        End Get
    End Property

    ''' <summary>
    ''' Empties the bars but keeps the note, sector and trade-reason labels when the symbol is
    ''' unchanged and non-empty; a new or empty symbol wipes them through ClearSecInfo.
    ''' </summary>
    Public Sub Clear()
        If (oldSymbol Is Nothing) Then
            ClearSecInfo()
        Else
            If (oldSymbol.Length <= 0) Or (oldSymbol <> Symbol) Then
                ClearSecInfo()
            Else
                iiii = 1
            End If
        End If

        If Not HST Is Nothing Then
            If Not HST.Bars Is Nothing Then
                HST.Bars.Clear()
            End If
        End If
        ' With the bars cleared and the history marked not ready, the refreshes below repaint the
        ' panels; the price and volume Paint handlers skip bar drawing because the bar count is
        ' now zero.
        If Not HST Is Nothing Then
            HST.DataReady = False
        End If
        PicPrice.Refresh()
        PicVolume.Refresh()
        PicChartInfo.Refresh()
    End Sub
    ''' <summary>
    ''' Resets the security labels to empty and hidden; the RS and insider labels keep only their
    ''' prefixes.
    ''' </summary>
    Public Sub ClearSecInfo()
        Lbl_NoteS.Text = ""
        Lbl_NoteS.Visible = False

        Lbl_NoteU.Text = ""
        Lbl_NoteU.Visible = False

        Lbl_RS.Text = "RS:"
        Lbl_Insider.Text = "I:"
        Lbl_SectorS.Text = ""
        Lbl_SectorS.Visible = False

        Lbl_SectorU.Text = ""
        Lbl_SectorU.Visible = False

        Lbl_TradeReason.Text = ""
        Lbl_TradeReason.Visible = False

    End Sub
    ''' <summary>
    ''' The symbol box is pinned to the right edge and the split container fills the height below
    ''' it, leaving 20 pixels plus the scrollbar. For a height of 600 and a 17-pixel scrollbar the
    ''' container is 563 high, and the price pane gets 4/5 of it, about 450.
    ''' </summary>
    Private Sub CandleChart_Resize(sender As Object, e As EventArgs) Handles Me.Resize
        txtSymbol.Left = Me.Width - 50 * MySetting.ScreenRatio
        txtSymbol.Width = 50 * MySetting.ScreenRatio
        With SplitChart
            .Top = txtSymbol.Height
            .Height = Me.Height - HScrollChart.Height - 20
            .Left = 0
            .Width = Me.Width
            .SplitterDistance = .Height * 4 / 5
        End With
        With PicChartInfo
            .Top = 0
            ' The header strip spans from the top down to where the split container starts, i.e.
            ' the height of the symbol box.
            .Height = Me.SplitChart.Top
            .Width = Me.Width - Width_TxtSymbol
        End With
        With HScrollChart
            .Left = 0
            .Top = Btn_UpdatedEnable.Top
            .Height = Btn_UpdatedEnable.Height
            .Width = Me.Width - Btn_UpdatedEnable.Width
        End With
    End Sub
    ''' <summary>
    ''' Maps the world rectangle left_x..right_x by top_y..bottom_y onto a device area of gr_width
    ''' by gr_height whose corner is at x_start, y_start. Graphics prepends each transform, so a
    ''' point is first shifted by -left_x, -top_y, then scaled, then moved to the corner. With
    ''' left_x 0, right_x 100 and gr_width 500, x = 20 lands at x_start + 100. A bottom_y below
    ''' top_y gives a negative scale and flips the y axis.
    ''' </summary>
    Private Sub SetScale(ByRef gr As Graphics, ByVal x_start As Long, ByVal y_start As Long,
        ByVal gr_width As Long, ByVal gr_height As Long,
        ByVal left_x As Single, ByVal right_x As Single,
        ByVal top_y As Single, ByVal bottom_y As Single)
        gr.ResetTransform()
        gr.TranslateTransform(x_start, y_start)
        Dim rect As RectangleF = gr.ClipBounds
        gr.ScaleTransform(gr_width / (right_x - left_x), gr_height / (bottom_y - top_y))
        gr.TranslateTransform(-left_x, -top_y)
    End Sub

    Private Sub PicPrice_Paint_2(sender As Object, e As PaintEventArgs) Handles PicPrice.Paint
        If HST Is Nothing Then
            Exit Sub
        End If
        If HST.Bars Is Nothing Then
            Exit Sub
        End If
        Dim gr As Graphics = e.Graphics
        ' Bars are drawn only when the data is ready and non-empty; DrawCompleted is set either
        ' way, so waiting code is released even for an empty chart.
        If DataReady And HST.Bars.Count > 0 Then
            Me.DrawKLines(gr)
        End If
        DrawCompleted = True
    End Sub

    Private Sub PicVolume_Paint(sender As Object, e As PaintEventArgs) Handles PicVolume.Paint
        Dim gr As Graphics = e.Graphics
        If HST Is Nothing Then
            Exit Sub
        End If
        If HST.Bars Is Nothing Then
            Exit Sub
        End If
        ' The vertical line divides the bar area from the right-hand column of Width_TxtSymbol
        ' pixels, matching PicDrawWidth in PreDraw.
        gr.DrawLine(Pen_Split, Me.PicVolume.Width - Width_TxtSymbol, 0, Me.PicVolume.Width - Width_TxtSymbol, Me.PicVolume.Height)
        If DataReady And HST.Bars.Count > 0 Then
            Me.DrawVolumes(gr)
        End If
        DrawCompleted = True
    End Sub
    Public Sub DrawChartInfo()
        PicChartInfo.Refresh()
    End Sub
    Private Sub PicInfo_Paint(sender As Object, e As PaintEventArgs) Handles PicChartInfo.Paint
        Dim gr As Graphics = e.Graphics
        DrawChartInfo_Paint(gr)
    End Sub
    ''' <summary>
    ''' A panel resize changes how many bars fit, so the scroll range and window are recomputed.
    ''' </summary>
    Private Sub PicPrice_Resize(sender As Object, e As EventArgs) Handles PicPrice.Resize
        Me.PreDraw()
    End Sub
    Private Sub PicVolume_Resize(sender As Object, e As EventArgs) Handles PicVolume.Resize
        Me.PreDraw()
    End Sub

    Private Sub HScrollChart_Scroll(sender As Object, e As ScrollEventArgs) Handles HScrollChart.Scroll
        If HST Is Nothing Then
            Exit Sub
        End If
        If HST.Bars Is Nothing Then
            Exit Sub
        End If

        Me.DrawChart()
    End Sub

    ''' <summary>
    ''' Marks each bar with the news and reverse splits that fall within it; each list item is
    ''' compared with every bar. News uses the window from a bar's StartTime up to, but excluding,
    ''' the next bar's StartTime, and the last bar is open up to a fixed upper bound. Reverse splits
    ''' use the bar's own StartTime to EndTime, both inclusive.
    ''' </summary>
    Public Sub PutNewsRSInBars()
        Dim k As Integer
        Dim i As Long
        Dim StartTicks As Long
        StartTicks = Environment.TickCount
        If HST.News_List.Count > 0 Then
            For k = 0 To HST.News_List.Count - 1
                For i = 0 To HST.Bars.Count - 1
                    Dim CurStartTime As Long
                    Dim CurEndTime As Long
                    CurStartTime = HST.Bars(i).StartTime
                    If i < HST.Bars.Count - 1 Then
                        CurEndTime = HST.Bars(i + 1).StartTime
                    Else
                        CurEndTime = 29991231
                    End If
                    If CLng(HST.News_List(k).TimePublished) >= CurStartTime AndAlso CLng(HST.News_List(k).TimePublished) < CurEndTime Then
                        With HST.Bars(i)

                            .HasNews = True
                            .NewsType = HST.News_List(k).NewsType
                            ' Several news items in one bar are appended line by line, and Trim
                            ' strips the leading line break the first append adds; NewsType and
                            ' NewsLink are overwritten, so the last matching item in the list
                            ' wins. "^^" in a title becomes a comma.
                            .NewsInfo = (.NewsInfo + vbCrLf + HST.News_List(k).TimePublished + "  " + HST.News_List(k).NewsTitle.Replace("^^", ",")).Trim
                            .NewsLink = HST.News_List(k).NewsLink
                        End With

                    End If
                Next
            Next
        End If

        If HST.RS_List.Count > 0 Then
            For k = 0 To HST.RS_List.Count - 1

                For i = 0 To HST.Bars.Count - 1

                    If CLng(HST.RS_List(k).RS_Date) >= CLng(HST.Bars(i).StartTime) AndAlso CLng(HST.RS_List(k).RS_Date) <= CLng(HST.Bars(i).EndTime) Then

                        With HST.Bars(i)
                            .HasRS = True
                            ' RSInfo is overwritten rather than appended, so a bar holding several
                            ' splits shows only the last one in RS_List.
                            .RSInfo = HST.RS_List(k).RS_Date + ":" + HST.RS_List(k).NewSymbol + "," + HST.RS_List(k).OldSymbol + ", " & HST.RS_List(k).OldShares & ":" & HST.RS_List(k).NewShares
                        End With

                    End If
                Next
            Next

        End If
        Dim EndTicks As Long
        Dim DeltaTicks As Long
        EndTicks = Environment.TickCount
        DeltaTicks = EndTicks - StartTicks
        DeltaTicks = DeltaTicks
    End Sub

    Public Sub PreDraw()
        If HST Is Nothing Then
            Exit Sub
        End If
        If HST.Bars Is Nothing Then
            Exit Sub
        End If
        ' BarDistance is the slot each bar takes, its body plus the gap; everything that maps a
        ' bar index to an x position uses it.
        BarDistance = BarGap + BarWidth

        ' The price pens are rebuilt so their stroke width follows the current BarWidth; the old
        ' ones are disposed first.
        Pen_PriceUp.Dispose()
        Pen_PriceDn.Dispose()
        Pen_PriceEqual.Dispose()
        Pen_ExtHr.Dispose()
        Pen_PriceUp = New Pen(Me.Color_BarUp, Me.BarWidth)
        Pen_PriceDn = New Pen(Me.Color_BarDn, Me.BarWidth)
        Pen_PriceEqual = New Pen(Me.Color_Equal, Me.BarWidth)
        Pen_ExtHr = New Pen(Me.Color_PriceBackExt, Me.BarWidth + BarGap + 1)

        If DataReady And HST.Bars.Count > 0 Then
            If Symbol = "US.GLD" And BarSize = "D" Then
                iiii = 1
            End If
            PicDrawWidth = Me.PicPrice.Width - Width_TxtSymbol
            txtSymbol.Left = PicDrawWidth
            KlineDrawAreaWidth = PicDrawWidth - 20
            KlineDrawAreaHeight = PicPrice.Height
            ' Example: a 800-pixel panel minus a 50-pixel symbol column gives PicDrawWidth 750 and
            ' a drawing area of 730; with a BarDistance of 5 that fits 146 bars.
            CanShowBarNum = KlineDrawAreaWidth / BarDistance
            ' When all bars fit, the scrollbar is disabled and DrawChart shows bars 0 to Count-1.
            If CanShowBarNum > HST.Bars.Count Then
                ShowBarNum = HST.Bars.Count
                HScrollChart.Enabled = False
            Else
                ShowBarNum = CanShowBarNum
                ' The scrollbar value is the index of the rightmost shown bar. Minimum
                ' ShowBarNum-1 is the first full page; Maximum is padded by LargeChange-1 because
                ' a WinForms scrollbar can be dragged only up to Maximum-LargeChange+1, which
                ' makes Count-1 the highest reachable value. The value starts at the newest bar.
                With HScrollChart
                    .Enabled = True
                    .Minimum = ShowBarNum - 1
                    .Maximum = HST.Bars.Count - 1 + (.LargeChange - 1)
                    .Value = HST.Bars.Count - 1
                End With
            End If
            DrawChart()

        End If
    End Sub
    ''' <summary>
    ''' Turns the scroll position into the visible window. With 500 bars, 146 shown and value 499,
    ''' StartBarNum is 354 and EndBarNum is 499.
    ''' </summary>
    Public Sub DrawChart()
        If Not HScrollChart.Enabled Then
            StartBarNum = 0
            EndBarNum = ShowBarNum - 1
        Else
            StartBarNum = HScrollChart.Value - ShowBarNum + 1
            EndBarNum = HScrollChart.Value
        End If

        PicPrice.Refresh()
        PicVolume.Refresh()
        PicChartInfo.Refresh()
    End Sub
    ''' <summary>
    ''' A full redraw happens only when the view ended at the newest or next-to-newest bar, i.e. it
    ''' was following the live end before a bar was appended. PreDraw then moves the scrollbar to
    ''' the new last bar. If the user has scrolled back, the view stays put.
    ''' </summary>
    Public Sub AfterAddNewBar()
        If HST Is Nothing Then

        Else
            If HST.Bars Is Nothing Then
            Else
                If EndBarNum >= HST.Bars.Count - 2 Then
                    DrawCompleted = False
                    PreDraw()
                    DrawCompleted = True
                End If
            End If
        End If
    End Sub
    Public Sub AfterUpdateNewBar()
        If HST Is Nothing Then
        Else
            If HST.Bars Is Nothing Then
            Else
                If HST.Bars.Count <> 0 Then
                    If EndBarNum >= HST.Bars.Count - 1 Then
                        DrawCompleted = False
                        ' If the updated last bar still lies within the current price range
                        ' MaxHigh–MinLow, the scale is unchanged and only its column is repainted;
                        ' otherwise the whole price panel is refreshed so the scale can change.
                        If HST.Bars(HST.Bars.Count - 1).High <= MaxHigh And HST.Bars(HST.Bars.Count - 1).Low >= MinLow Then
                            OnlyReDrawLastPriceBar = True
                            OnlyRedrawLastBarPrice()
                        Else
                            OnlyReDrawLastPriceBar = False
                            PicPrice.Refresh()
                        End If
                        ' Volume allows 5% headroom above MaxVolume before a full volume repaint;
                        ' with MaxVolume 10,000, a last bar up to 10,500 repaints only its own
                        ' column.
                        If HST.Bars(HST.Bars.Count - 1).Volume <= CLng(MaxVolume * 1.05) Then
                            OnlyReDrawLastVolBar = True
                            OnlyRedrawLastBarVol()
                        Else
                            OnlyReDrawLastVolBar = False
                            PicVolume.Refresh()
                        End If
                        DrawCompleted = True

                    End If
                End If

            End If


        End If


    End Sub
    ''' <summary>
    ''' Invalidates a strip as wide as the last bar's body over the full panel height, then Update
    ''' paints it at once through PicPrice's Paint handler.
    ''' </summary>
    Public Sub OnlyRedrawLastBarPrice()
        If HST Is Nothing Then
        Else
            If HST.Bars Is Nothing Then
            Else
                If EndBarNum >= StartBarNum Then

                    Dim LastBarNum As Integer
                    LastBarNum = HST.Bars.Count - 1
                    ' Example: BarGap 1, BarWidth 3, BarDistance 4, last bar 499 and StartBarNum
                    ' 354 give a centre of 1 + 1.5 + 4 × 145 = 582.5, so the strip starts at 581
                    ' after rounding to integers.
                    barCentre = BarGap + BarWidth / 2 + BarDistance * (LastBarNum - StartBarNum)
                    Dim rect As Rectangle
                    rect = New Rectangle(barCentre - BarWidth / 2, 0, BarWidth, PicPrice.Height)

                    PicPrice.Invalidate(rect)
                    PicPrice.Update()

                End If
            End If
        End If

    End Sub
    ''' <summary>
    ''' Same as OnlyRedrawLastBarPrice for the volume panel, with the strip's height limited to
    ''' VolumeRangeHigh. A failure is logged once per control through ErrorLoged, with errstep
    ''' showing how far the steps got.
    ''' </summary>
    Public Sub OnlyRedrawLastBarVol()
        If HST Is Nothing Then
        Else
            If HST.Bars Is Nothing Then
            Else
                Dim LastBarNum As Integer

                Dim rect As Rectangle
                Dim errstep As Integer
                Try
                    If EndBarNum >= StartBarNum Then
                        LastBarNum = HST.Bars.Count - 1

                        errstep = 0
                        barCentre = BarGap + BarWidth / 2 + BarDistance * (LastBarNum - StartBarNum)
                        errstep = 1
                        rect = New Rectangle(barCentre - BarWidth / 2, 0, BarWidth, VolumeRangeHigh)
                        PicVolume.Invalidate(rect)
                        PicVolume.Update()
                    End If
                Catch ex As Exception
                    If ErrorLoged = False Then
                        SaveToLog("Sub RedrawLastBarVol:" + vbCrLf + errstep.ToString() + vbCrLf & StartBarNum & vbCrLf & EndBarNum & vbCrLf + LastBarNum.ToString())
                        ErrorLoged = True
                    End If

                End Try


            End If
        End If


    End Sub

    ''' <summary>
    ''' Draws the last volume bar onto a caller-supplied Graphics, clipped to a strip around the
    ''' bar's centre.
    ''' </summary>
    Public Sub RedrawLastBarVol(ByRef g As Graphics)

        If HST Is Nothing Then
        Else
            If HST.Bars Is Nothing Then
            Else
                Dim LastBarNum As Integer
                Dim graphic_v As Graphics
                Dim rect As Rectangle
                Dim errstep As Integer
                Try
                    If EndBarNum >= StartBarNum Then
                        LastBarNum = HST.Bars.Count - 1

                        graphic_v = g
                        errstep = 0
                        barCentre = BarGap + BarWidth / 2 + BarDistance * (LastBarNum - StartBarNum)
                        errstep = 1
                        rect = New Rectangle(barCentre - 4, 0, barCentre, VolumeRangeHigh)
                        errstep = 2
                        ' Replace discards any clip the caller had set, and the Graphics keeps
                        ' this clip after the method returns because it is the caller's own
                        ' object.
                        graphic_v.SetClip(rect, Drawing2D.CombineMode.Replace)
                        errstep = 3
                        DrawVolume_SingleBar(LastBarNum, graphic_v)
                        errstep = 4
                    End If
                Catch ex As Exception
                    If ErrorLoged = False Then
                        SaveToLog("Sub RedrawLastBarVol:" + vbCrLf + errstep.ToString() + vbCrLf & StartBarNum & vbCrLf & EndBarNum & vbCrLf + LastBarNum.ToString())
                        ErrorLoged = True
                    End If

                End Try


            End If
        End If

    End Sub


End Class
