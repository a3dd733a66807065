' Event handlers for the candle chart control: they paint a readout for the bar under the mouse,
' show and drag overlay note labels, take a symbol by typing or drag-and-drop, switch bar size,
' add and remove strategies, and handle the settings, background image, alert and mouse-wheel zoom
' controls. Most handlers update shared fields such as m_Symbol, BarSize, STG_List or BarWidth.
' They then either raise ReqDataAndRedraw with the control's Tag so the host can reload and
' redraw, or call PreDraw or ChartDrawing.ReqHSTForChart directly. The draggable labels share one
' pattern: MouseDown sets the label's Tag to 1 and stores the grab point, MouseMove shifts the
' label while Tag is 1, and MouseUp sets Tag back to 0.
Imports ElleTo.PublicVar_C

Partial Public Class CandleChart
    Inherits UserControl

    ''' <summary>
    ''' Draws the readout for the bar at MouseBarNum. Time, volume and high, open, close and low go
    ''' in a left column, and enabled moving averages go in a second column. MouseBarNum must index
    ''' an existing bar in HST.Bars. All offsets scale with ScreenRatio: at a ratio of 1, rows are
    ''' 15 px apart, labels sit at x 0, values at 30, average labels at 80 and average values at
    ''' 110.
    ''' </summary>
    Private Sub picBarInfo_Paint(ByVal sender As Object, ByVal e As PaintEventArgs) Handles PicBarInfo.Paint
        Dim WordSpace As Integer = 15 * MySetting.ScreenRatio
        Dim Row As Integer
        Dim LeftWordPosition As Integer = 30 * MySetting.ScreenRatio
        Dim LeftWordPositionAvg As Integer = 80 * MySetting.ScreenRatio
        Dim LeftNumberPositionAvg As Integer = 110 * MySetting.ScreenRatio
        Dim NumberRow As Integer
        If Me.HST Is Nothing Then Exit Sub
        If HST.Bars Is Nothing Then Exit Sub
        Row = 0

        With e.Graphics
            .Clear(PicBarInfo.BackColor)

            Row = 1
            With HST.Bars(MouseBarNum)
                e.Graphics.DrawString("Time:", BarInfoFont, Brush_BarInfoText, 0, Row)
                Dim TimeStr As String
                ' A StartTime of at most 8 characters is split as 4-2-2, so "12345678" prints as
                ' "1234-56-78". A longer StartTime gets the same split and then the text from
                ' character 10 onward, so character 9 is dropped: "12345678 0930" prints as
                ' "1234-56-78 0930".
                If .StartTime.Length <= 8 Then
                    TimeStr = Mid(.StartTime, 1, 4) & "-" & Mid(.StartTime, 5, 2) & "-" & Mid(.StartTime, 7, 2)
                    e.Graphics.DrawString(TimeStr, BarInfoFont, Brush_BarInfoText, LeftWordPosition, Row)
                Else
                    TimeStr = Mid(.StartTime, 1, 4) & "-" & Mid(.StartTime, 5, 2) & "-" & Mid(.StartTime, 7, 2) & " " & Mid(.StartTime, 10)
                    e.Graphics.DrawString(TimeStr, BarInfoFont, Brush_BarInfoText, LeftWordPosition, Row)
                End If
                ' The time row gets an extra 5 px (scaled) of space. At a ratio of 1, Row goes
                ' from 1 to 21, and NumberRow keeps 21 as the top of both value columns.
                Row = (Row + (WordSpace + 5 * MySetting.ScreenRatio))
                NumberRow = Row

                e.Graphics.DrawString("Vol:", BarInfoFont, Brush_BarInfoText, 0, Row)
                ' The "##,###" pattern has no forced digit, so a volume of 0 prints as an empty
                ' string, while 12345 prints as "12,345".
                e.Graphics.DrawString(Format(.Volume, "##,###"), BarInfoFont, Brush_BarInfoText, LeftWordPosition, Row)
                Row = Row + WordSpace

                e.Graphics.DrawString("H:", BarInfoFont, Brush_BarInfoText, 0, Row)
                e.Graphics.DrawString(SharedFunctions.FormatPrice(.High.ToString), BarInfoFont, Brush_BarInfoText, LeftWordPosition, Row)
                Row = Row + WordSpace

                e.Graphics.DrawString("O:", BarInfoFont, Brush_BarInfoText, 0, Row)
                e.Graphics.DrawString(SharedFunctions.FormatPrice(.Open.ToString), BarInfoFont, Brush_BarInfoText, LeftWordPosition, Row)
                Row = Row + WordSpace

                e.Graphics.DrawString("C:", BarInfoFont, Brush_BarInfoText, 0, Row)
                e.Graphics.DrawString(SharedFunctions.FormatPrice(.Close.ToString), BarInfoFont, Brush_BarInfoText, LeftWordPosition, Row)
                Row = Row + WordSpace

                e.Graphics.DrawString("L:", BarInfoFont, Brush_BarInfoText, 0, Row)
                e.Graphics.DrawString(SharedFunctions.FormatPrice(.Low.ToString), BarInfoFont, Brush_BarInfoText, LeftWordPosition, Row)
                ' Row goes back to the volume row so that the averages column starts beside the
                ' price column. Each enabled average first adds WordSpace, so the first one lands
                ' on the H row (36 at a ratio of 1). Disabled averages use no row, so the enabled
                ' ones pack upward.
                Row = NumberRow

                If HST.Avg1Enabled Then
                    Row = Row + WordSpace
                    e.Graphics.DrawString("M" & CStr(HST.Avg1Ts) & ":", BarInfoFont, Brush_Avg1Str, LeftWordPositionAvg, Row)
                    e.Graphics.DrawString(SharedFunctions.FormatPrice(.Avg1.ToString), BarInfoFont, Brush_Avg1Str, LeftNumberPositionAvg, Row)
                End If

                If HST.Avg2Enabled Then
                    Row = Row + WordSpace
                    e.Graphics.DrawString("M" & CStr(HST.Avg2Ts) & ":", BarInfoFont, Brush_Avg2Str, LeftWordPositionAvg, Row)
                    e.Graphics.DrawString(SharedFunctions.FormatPrice(.Avg2.ToString), BarInfoFont, Brush_Avg2Str, LeftNumberPositionAvg, Row)
                End If

                If HST.Avg3Enabled Then
                    Row = Row + WordSpace
                    e.Graphics.DrawString("M" & CStr(HST.Avg3Ts) & ":", BarInfoFont, Brush_Avg3Str, LeftWordPositionAvg, Row)
                    e.Graphics.DrawString(SharedFunctions.FormatPrice(.Avg3.ToString), BarInfoFont, Brush_Avg3Str, LeftNumberPositionAvg, Row)
                End If

                If HST.Avg4Enabled Then
                    Row = Row + WordSpace
                    e.Graphics.DrawString("M" & CStr(HST.Avg4Ts) & ":", BarInfoFont, Brush_Avg4Str, LeftWordPositionAvg, Row)
                    e.Graphics.DrawString(SharedFunctions.FormatPrice(.Avg4.ToString), BarInfoFont, Brush_Avg4Str, LeftNumberPositionAvg, Row)
                End If

                If HST.Avg5Enabled Then
                    Row = Row + WordSpace
                    e.Graphics.DrawString("M" & CStr(HST.Avg5Ts) & ":", BarInfoFont, Brush_Avg5Str, LeftWordPositionAvg, Row)
                    e.Graphics.DrawString(SharedFunctions.FormatPrice(.Avg5.ToString), BarInfoFont, Brush_Avg5Str, LeftNumberPositionAvg, Row)
                End If


            End With
        End With
    End Sub

    ''' <summary>
    ''' Picks the label for NoteType, and any unrecognised type falls through to Lbl_SectorU.
    ''' Nothing text does nothing at all. Empty text hides the label, except the insider label,
    ''' which keeps whatever visibility it had. Non-empty text shows the label on the price picture,
    ''' or on the volume picture for the trade reason, and brings it to the front.
    ''' </summary>
    Private Sub ShowSecNote(ByVal SecNoteText As String, ByVal NoteType As String)
        Dim NoteLbl As Label
        If SecNoteText Is Nothing Then Exit Sub
        Select Case NoteType
            Case "NoteS"
                NoteLbl = Lbl_NoteS
            Case "NoteU"
                NoteLbl = Lbl_NoteU
            Case "NoteInsider"
                NoteLbl = Lbl_Insider
            Case "NoteSectorS"
                NoteLbl = Lbl_SectorS
            Case "NoteRS"
                NoteLbl = Lbl_RS
            Case "NoteTradeReason"
                NoteLbl = Lbl_TradeReason
            Case Else
                NoteLbl = Lbl_SectorU
        End Select
        With NoteLbl
            If SecNoteText.Length > 0 Then
                .Visible = True
                If NoteType <> "NoteTradeReason" Then
                    .Parent = PicPrice
                Else
                    .Parent = PicVolume
                End If
                If NoteType <> "NoteRS" Then
                    ' Alpha 70 makes the label mostly see-through over the chart it is parented
                    ' to. The RS label keeps its own background colour.
                    .BackColor = Color.FromArgb(70, 200, 255, 255)
                End If
                If NoteType = "NoteInsider" Then
                    ' A numeric insider value sets the colour by sign and is shown rounded to a
                    ' whole number with separators, so "1234" becomes "Insider:1,234". Text that
                    ' is not numeric shows just "I:" in white.
                    If IsNumeric(SecNoteText) Then
                        Select Case CLng(SecNoteText)
                            Case Is > 0
                                .ForeColor = Color.LightGreen
                            Case 0
                                .ForeColor = Color.White
                            Case Else
                                .ForeColor = Color.FromArgb(255, 255, 30, 30)
                        End Select
                        .Text = "Insider:" & Format(CLng(SecNoteText), "##,##0")
                    Else
                        .ForeColor = Color.White
                        .Text = "I:"
                    End If
                Else
                    .Text = SecNoteText
                End If
                .BringToFront()
            Else
                If NoteType <> "NoteInsider" Then
                    .Visible = False
                End If
            End If

        End With

    End Sub

    ''' <summary>
    ''' Toggles live updating. Turning it on colours the button red and asks the host for fresh data
    ''' at once. Turning it off only greys the button and sends no request.
    ''' </summary>
    Private Sub btn_UpdatedEnable_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_UpdatedEnable.Click
        m_upDateEnable = Not (m_upDateEnable)
        If m_upDateEnable = True Then
            Btn_UpdatedEnable.BackColor = Color.FromArgb(255, 245, 0, 0)
            RaiseEvent ReqDataAndRedraw(Me.Tag.ToString)
        Else
            Btn_UpdatedEnable.BackColor = Color.Gray
        End If

    End Sub

    ''' <summary>
    ''' One handler serves every bar-size menu item, and each item's Tag carries its bar size
    ''' string. The current symbol is copied into oldSymbol before the reload request is raised.
    ''' </summary>
    Private Sub Menu_1mins_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
    Handles Menu_1mins.Click, Menu_3mins.Click, Menu_5mins.Click, Menu_15mins.Click, Menu_30mins.Click, Menu_60mins.Click, MenuDaily.Click, MenuWeekly.Click

        Dim Item As ToolStripMenuItem
        Item = CType(sender, ToolStripMenuItem)
        BarSize = CStr(Item.Tag)
        oldSymbol = Symbol
        RaiseEvent ReqDataAndRedraw(Me.Tag.ToString)
    End Sub

    ''' <summary>
    ''' A dropped text becomes the symbol as-is. Unlike Enter in the text box, it gets no character
    ''' check, trimming or "US." prefix.
    ''' </summary>
    Private Sub txtSymbol_DragDrop(ByVal sender As Object, ByVal e As DragEventArgs) Handles txtSymbol.DragDrop
        m_Symbol = e.Data.GetData(DataFormats.Text).ToString
        If m_Symbol IsNot Nothing Then
            txtSymbol.Text = m_Symbol
            RaiseEvent ReqDataAndRedraw(Me.Tag.ToString)
        End If
    End Sub

    ''' <summary>
    ''' Only text is accepted, and as a copy. Any other payload shows the no-drop cursor, so
    ''' DragDrop never receives non-text data.
    ''' </summary>
    Private Sub txtSymbol_DragEnter(ByVal sender As Object, ByVal e As DragEventArgs) Handles txtSymbol.DragEnter
        If e.Data.GetDataPresent(DataFormats.Text) = True Then
            e.Effect = DragDropEffects.Copy
        Else
            e.Effect = DragDropEffects.None
        End If
    End Sub

    Private Sub txtSymbol_KeyPress(ByVal sender As Object, ByVal e As KeyPressEventArgs) Handles txtSymbol.KeyPress
        ' Uppercases each typed key. For Enter, KeyChar is then set to 0 so the text box does not
        ' act on the key itself.
        e.KeyChar = Char.ToUpper(e.KeyChar) 'change lowercase to uppercase

        If e.KeyChar = Chr(Keys.Enter) Then
            Dim new_Symbol As String
            e.KeyChar = ChrW(0)

            ' Text containing "|" is ignored on Enter: no symbol change and no message.
            If InStr(txtSymbol.Text.Trim.ToUpper, "|") > 0 Then
                Exit Sub
            End If
            new_Symbol = txtSymbol.Text.Trim.ToUpper
            If GeneralFunctions.SymbolIsValid(new_Symbol) Then
                ' Short symbols have dots removed and get "US." in front: "b.a" becomes "US.BA".
                ' Longer ones get the prefix only if their third character is not a dot: "AAPL"
                ' becomes "US.AAPL", while "XX.123" is kept. The text box is rewritten so that it
                ' shows the final symbol.
                If new_Symbol.Length <= 3 Then
                    new_Symbol = new_Symbol.Replace(".", "")
                    new_Symbol = "US." & new_Symbol
                    txtSymbol.Text = new_Symbol
                Else
                    If Mid(new_Symbol, 3, 1) <> "." Then
                        new_Symbol = "US." & new_Symbol
                        txtSymbol.Text = new_Symbol
                    End If
                End If
                m_Symbol = new_Symbol
                RaiseEvent ReqDataAndRedraw(Me.Tag.ToString)
            Else
                MessageBox.Show("Symbol has invalid Char!", "",
                                MessageBoxButtons.OK, _
                                MessageBoxIcon.Exclamation, _
                                MessageBoxDefaultButton.Button1, _
                                MessageBoxOptions.ServiceNotification)
                Exit Sub
            End If

        End If
    End Sub

    ''' <summary>
    ''' Starts a drag-out of the symbol text. MouseDown arms the flag, the first MouseMove with the
    ''' left button held starts DoDragDrop and disarms it, and MouseUp disarms it. So each press
    ''' starts at most one drag, and another chart's text box can accept the drop.
    ''' </summary>
    Private Sub txtSymbol_MouseDown(ByVal sender As Object, ByVal e As MouseEventArgs) Handles txtSymbol.MouseDown
        If e.Button = MouseButtons.Left Then
            txtSymbolMouseDown = True
        End If
    End Sub
    Private Sub txtSymbol_MouseMove(ByVal sender As Object, ByVal e As MouseEventArgs) Handles txtSymbol.MouseMove
        If e.Button = MouseButtons.Left Then
            If txtSymbolMouseDown Then
                txtSymbol.DoDragDrop(txtSymbol.Text, DragDropEffects.Copy)
                txtSymbolMouseDown = False
            End If
        End If
    End Sub
    Private Sub txtSymbol_MouseUp(ByVal sender As Object, ByVal e As MouseEventArgs) Handles txtSymbol.MouseUp
        txtSymbolMouseDown = False
    End Sub

    Private Sub txtSymbol_TextChanged(ByVal sender As Object, ByVal e As EventArgs) Handles txtSymbol.TextChanged

    End Sub

    Private Sub MenuChart_Opening(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MenuChart.Opening

    End Sub

    Private Sub PicVolume_Click(ByVal sender As Object, ByVal e As EventArgs) Handles PicVolume.Click

    End Sub

    ''' <summary>
    ''' Clicking the price area closes the strategy and settings panels if either is open.
    ''' </summary>
    Private Sub PicPrice_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles PicPrice.Click
        If Grp_Strategy.Visible Then
            Grp_Strategy.Visible = False
        End If
        If Grp_ChartSettings.Visible Then
            Grp_ChartSettings.Visible = False
        End If
    End Sub
    ''' <summary>
    ''' Turns a vertical pixel position into a price: the top edge is PriceRangeHigh, and each pixel
    ''' down subtracts 1/PixlsPerPrice. With a high of 50 and 10 pixels per price unit, Y = 35 gives
    ''' 50 - 3.5 = 46.5. The result is stored in MousePositionPrice and then raised with the symbol.
    ''' </summary>
    Private Sub GetChartMousePrice(ByRef e As MouseEventArgs)
        MousePositionPrice = PriceRangeHigh - ((e.Y) / PixlsPerPrice)
        RaiseEvent GotMousePrice(MousePositionPrice, Me.Symbol)
    End Sub

    ''' <summary>
    ''' Releasing the mouse over the price area ends the pressed state and hides the bar readout.
    ''' </summary>
    Private Sub PicPrice_MouseUp(sender As Object, e As MouseEventArgs) Handles PicPrice.MouseUp
        picPriceMouseDn = False
        PicBarInfo.Visible = False
    End Sub

    ''' <summary>
    ''' Tag acts as the drag flag. X_SectorS and Y_SectorS hold the grab point in the label's own
    ''' coordinates.
    ''' </summary>
    Private Sub Lbl_SectorS_MouseDown(ByVal sender As Object, ByVal e As MouseEventArgs) Handles Lbl_SectorS.MouseDown
        Lbl_SectorS.Tag = 1
        X_SectorS = e.X
        Y_SectorS = e.Y
    End Sub

    Private Sub Lbl_SectorS_MouseUp(ByVal sender As Object, ByVal e As MouseEventArgs) Handles Lbl_SectorS.MouseUp
        Lbl_SectorS.Tag = 0
    End Sub

    Private Sub Lbl_SectorS_MouseMove(ByVal sender As Object, ByVal e As MouseEventArgs) Handles Lbl_SectorS.MouseMove
        With Lbl_SectorS
            ' The mouse position is relative to the label, which moves with the cursor, so adding
            ' the offset from the grab point keeps that point under the cursor. Grabbed at (10,5)
            ' and now at (14,5), the label moves 4 px right. A Tag of Nothing converts to 0, so a
            ' label that was never pressed does not move.
            If CInt(.Tag) = 1 Then
                .Left = .Left + e.X - X_SectorS
                .Top = .Top + e.Y - Y_SectorS
            End If
        End With
    End Sub


    ''' <summary>
    ''' Same drag pattern as the SectorS label, with its own grab point in X_SectorU and Y_SectorU.
    ''' </summary>
    Private Sub Lbl_SectorU_MouseDown(ByVal sender As Object, ByVal e As MouseEventArgs) Handles Lbl_SectorU.MouseDown
        Lbl_SectorU.Tag = 1
        X_SectorU = e.X
        Y_SectorU = e.Y
    End Sub

    Private Sub Lbl_SectorU_MouseUp(ByVal sender As Object, ByVal e As MouseEventArgs) Handles Lbl_SectorU.MouseUp
        Lbl_SectorU.Tag = 0
    End Sub

    Private Sub Lbl_SectorU_MouseMove(ByVal sender As Object, ByVal e As MouseEventArgs) Handles Lbl_SectorU.MouseMove
        With Lbl_SectorU
            ' Moves the label only while its Tag drag flag is 1.
            If CInt(.Tag) = 1 Then
                .Left = .Left + e.X - X_SectorU
                .Top = .Top + e.Y - Y_SectorU
            End If
        End With
    End Sub

    ''' <summary>
    ''' Starts a drag of the NoteS label, which is finished by its MouseMove and MouseUp handlers
    ''' further down.
    ''' </summary>
    Private Sub Lbl_NoteS_MouseDown(ByVal sender As Object, ByVal e As MouseEventArgs) Handles Lbl_NoteS.MouseDown
        Lbl_NoteS.Tag = 1
        X_NoteS = e.X
        Y_NoteS = e.Y
    End Sub

    ''' <summary>
    ''' The settings group is re-parented to the control itself, and the tab is put inside the
    ''' group. It is then shown at (50,40) above the chart pictures.
    ''' </summary>
    Private Sub MenuSettings_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuSettings.Click
        With Grp_ChartSettings
            .Parent = Me
            Tab_ChartSettings.Parent = Grp_ChartSettings
            .Left = 50
            .Top = 40
            .Visible = True
            .BringToFront()
        End With
    End Sub

    ''' <summary>
    ''' Copies the colours picked on the sample labels into the chart colour fields. Price and
    ''' volume backgrounds both take the same colour. No redraw is triggered here.
    ''' </summary>
    Private Sub Btn_Save_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_Save.Click
        Color_PriceBack = Lbl_BackColor.BackColor
        Color_VolumeBack = Lbl_BackColor.BackColor
        Color_BarUp = Lbl_UpBarColor.BackColor
        Color_BarDn = Lbl_DnBarColor.BackColor
        Color_Text = Lbl_TextColor.BackColor
    End Sub

    ''' <summary>
    ''' Shows the strategy panel and refills the available list from the StrategyList keys. The list
    ''' is cleared first, so reopening the panel does not duplicate entries.
    ''' </summary>
    Private Sub MenuSTG_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuSTG.Click
        Dim strTag As String
        With Grp_Strategy
            .Parent = Me
            .Top = 40
            .Left = 40
            .Visible = True
            .BringToFront()
        End With

        ListBox_STGAvailable.Items.Clear()
        For Each strTag In StrategyList.Keys
            ListBox_STGAvailable.Items.Add(strTag)
        Next
    End Sub

    Private Sub Btn_CloseStrategy_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_CloseStrategy.Click
        Grp_Strategy.Visible = False
    End Sub

    Private Sub Btn_CloseChartSetting_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_CloseChartSetting.Click
        Grp_ChartSettings.Visible = False
    End Sub

    ''' <summary>
    ''' Adds the selected strategy name to this chart. The limit check refuses when the list already
    ''' holds MaxSTGEachChart entries: with a maximum of 3, a fourth add shows the message. A name
    ''' already listed is not added again, but the save still runs.
    ''' </summary>
    Private Sub Btn_AddSTGtoChart_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_AddSTGtoChart.Click
        Dim i As Integer
        Dim AddStr As String
        If Not ListBox_STGAvailable.SelectedItem Is Nothing Then
            AddStr = ListBox_STGAvailable.SelectedItem.ToString
        Else
            Exit Sub
        End If
        If ListBox_STGAdded.Items.Count > (User.MaxSTGEachChart - 1) Then
            MessageBox.Show("Maxmium " & CStr(User.MaxSTGEachChart) & " each chart!", "",
                                MessageBoxButtons.OK,
                                MessageBoxIcon.Exclamation,
                                MessageBoxDefaultButton.Button1,
                                MessageBoxOptions.ServiceNotification)
            Exit Sub
        Else
            Dim bexist As Boolean = False
            If ListBox_STGAdded.Items.Count > 0 Then
                For i = 0 To ListBox_STGAdded.Items.Count - 1
                    If ListBox_STGAdded.Items.Item(i).ToString = AddStr Then
                        bexist = True
                    End If
                Next
            Else
                bexist = False
            End If


            If bexist = False Then
                ListBox_STGAdded.Items.Add(AddStr)

                ' The strategy object goes into the chart's own STG_List and, if history is
                ' loaded, into HST's list too. When HST gains it, real-time mode is turned off and
                ' the history is requested again, so the strategy is computed over the whole
                ' series.
                If Not STG_List.Contains(StrategyList(AddStr)) Then
                    STG_List.Add(StrategyList(AddStr))
                End If
                If Not HST Is Nothing Then
                    If Not HST.STG_List.Contains(StrategyList(AddStr)) Then
                        HST.IsRealTime = False
                        HST.STG_List.Add(StrategyList(AddStr))
                        ChartDrawing.ReqHSTForChart(Me)
                    End If
                End If
            End If

            SaveChartsSTG()
        End If
    End Sub

    ''' <summary>
    ''' Mirrors the add: the selected name is removed from the list box and from both strategy
    ''' lists. If HST held the strategy, the history is requested again and the change is saved.
    ''' With nothing selected, the handler does nothing.
    ''' </summary>
    Private Sub Btn_RemoveSTGFromChart_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_RemoveSTGFromChart.Click
        If Not ListBox_STGAdded.SelectedItem Is Nothing Then
            Dim Removestr As String
            Removestr = ListBox_STGAdded.SelectedItem.ToString
            ListBox_STGAdded.Items.Remove(ListBox_STGAdded.SelectedItem)
            If STG_List.Contains(StrategyList(Removestr)) Then
                STG_List.Remove(StrategyList(Removestr))
            End If
            If Not HST Is Nothing Then
                If HST.STG_List.Contains(StrategyList(Removestr)) Then
                    HST.IsRealTime = False
                    HST.STG_List.Remove(StrategyList(Removestr))
                    ChartDrawing.ReqHSTForChart(Me)
                End If
            End If
            SaveChartsSTG()
        Else
        End If
    End Sub

    ''' <summary>
    ''' The new image is loaded before the old one is disposed, so the picture never points at a
    ''' disposed image. Image.FromFile keeps the file open until that image is disposed. Zoom layout
    ''' scales the image to fit while keeping its aspect ratio.
    ''' </summary>
    Private Sub Btn_BackGroundImg_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_BackGroundImg.Click
        OpenFileDialog_Chart.Filter = "All Image Files (*.jpg,*.gif,*.bmp,*.png)|*.jpg;*.gif;*.bmp;*.png"

        If OpenFileDialog_Chart.ShowDialog = System.Windows.Forms.DialogResult.OK Then
            Txt_BackGroundImg.Text = OpenFileDialog_Chart.FileName
            Dim OldImg As Image = PicPrice.BackgroundImage
            PicPrice.BackgroundImage = Image.FromFile(OpenFileDialog_Chart.FileName)
            If OldImg IsNot Nothing Then OldImg.Dispose()
            PicPrice.BackgroundImageLayout = ImageLayout.Zoom
        End If
    End Sub

    Private Sub Chk_PopUpAlert_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Chk_PopUpAlert.CheckedChanged
        ' Each alert check box copies its checked state straight into its matching flag. The same
        ' applies to the sound and email boxes below.
        If Chk_PopUpAlert.Checked = True Then
            PopUpAlert = True
        Else
            PopUpAlert = False
        End If
    End Sub

    Private Sub Chk_SoundAlert_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Chk_SoundAlert.CheckedChanged
        If Chk_SoundAlert.Checked = True Then
            SoundAlert = True
        Else
            SoundAlert = False
        End If
    End Sub

    Private Sub Chk_EmailAlert_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Chk_EmailAlert.CheckedChanged
        If Chk_EmailAlert.Checked = True Then
            EmailAlert = True
        Else
            EmailAlert = False
        End If
    End Sub

    ''' <summary>
    ''' Saves the chart's strategy choices and closes the strategy panel.
    ''' </summary>
    Private Sub Btn_SaveChange_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_SaveChartSTGSetting.Click
        SaveChartsSTG()
        Grp_Strategy.Visible = False
    End Sub

    ''' <summary>
    ''' The image is detached before it is disposed, so a later paint never uses a disposed image.
    ''' </summary>
    Private Sub Btn_RemoveImg_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_RemoveImg.Click
        Dim OldImg As Image = PicPrice.BackgroundImage
        PicPrice.BackgroundImage = Nothing
        If OldImg IsNot Nothing Then OldImg.Dispose()
    End Sub

    Private Sub Lbl_NoteS_MouseUp(ByVal sender As Object, ByVal e As MouseEventArgs) Handles Lbl_NoteS.MouseUp
        ' Ends the NoteS label drag.
        Lbl_NoteS.Tag = 0
    End Sub

    Private Sub Lbl_NoteS_MouseMove(ByVal sender As Object, ByVal e As MouseEventArgs) Handles Lbl_NoteS.MouseMove
        With Lbl_NoteS
            ' Moves the NoteS label by the cursor's offset from its grab point while the drag flag
            ' is set.
            If CInt(.Tag) = 1 Then
                .Left = .Left + e.X - X_NoteS
                .Top = .Top + e.Y - Y_NoteS
            End If
        End With
    End Sub

    Private Sub lblTimeTag_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblTimeTag.Click

    End Sub

    ''' <summary>
    ''' Starts a drag of the NoteU label, storing its grab point in X_NoteU and Y_NoteU.
    ''' </summary>
    Private Sub Lbl_NoteU_MouseDown(ByVal sender As Object, ByVal e As MouseEventArgs) Handles Lbl_NoteU.MouseDown
        Lbl_NoteU.Tag = 1
        X_NoteU = e.X
        Y_NoteU = e.Y
    End Sub

    Private Sub Lbl_NoteU_MouseUp(ByVal sender As Object, ByVal e As MouseEventArgs) Handles Lbl_NoteU.MouseUp
        ' Ends the NoteU label drag.
        Lbl_NoteU.Tag = 0
    End Sub

    Private Sub Lbl_NoteU_MouseMove(ByVal sender As Object, ByVal e As MouseEventArgs) Handles Lbl_NoteU.MouseMove
        With Lbl_NoteU
            ' Moves the NoteU label only while its drag flag is 1.
            If CInt(.Tag) = 1 Then
                .Left = .Left + e.X - X_NoteU
                .Top = .Top + e.Y - Y_NoteU
            End If
        End With
    End Sub

    Private Sub PicVolume_MouseEnter(ByVal sender As Object, ByVal e As EventArgs) Handles PicVolume.MouseEnter
        ' The control whose Tag is "Chart_Abr" sets ChartAbrShow when the mouse enters its volume
        ' area. Any other chart clears the flag and hides Frm_Chart_Abr.
        If Me.Tag = "Chart_Abr" Then
            ChartAbrShow = True
        Else
            ChartAbrShow = False
            If Frm_Chart_Abr.Visible Then
                Frm_Chart_Abr.Visible = False
            End If
        End If
    End Sub

    Private Sub PicVolume_MouseLeave(ByVal sender As Object, ByVal e As EventArgs) Handles PicVolume.MouseLeave

    End Sub

    Private Sub CandleChart_MouseLeave(ByVal sender As Object, ByVal e As EventArgs) Handles Me.MouseLeave
        ' Leaving the "Chart_Abr" control clears the flag and hides Frm_Chart_Abr. Entering it
        ' sets the flag again.
        If Me.Tag = "Chart_Abr" Then
            ChartAbrShow = False
            If Frm_Chart_Abr.Visible Then
                Frm_Chart_Abr.Visible = False
            End If
        End If
    End Sub

    Private Sub CandleChart_MouseEnter(ByVal sender As Object, ByVal e As EventArgs) Handles Me.MouseEnter
        If Me.Tag = "Chart_Abr" Then
            ChartAbrShow = True
        End If
    End Sub

    ''' <summary>
    ''' Zooms the bars with the wheel. The step depends on the current gap: more than 5 gives 2,
    ''' more than 1 gives 0.5, more than 0.2 gives 0.1, otherwise 0.02. Because the limits are
    ''' tested before the change, the gap can pass 10.5: a width of 26 (gap 10.4) goes up by 2 to
    ''' 28, giving a gap of 11.2.
    ''' </summary>
    Private Sub PicPrice_MouseWheel(sender As Object, e As MouseEventArgs) Handles PicPrice.MouseWheel

        Dim BarStep As Single
        If BarGap > 5 Then
            BarStep = 2
        ElseIf BarGap > 1 Then
            BarStep = 0.5
        ElseIf BarGap > 0.2 Then
            BarStep = 0.1
        Else

            BarStep = 0.02
        End If
        If e.Delta > 0 Then

            If BarGap < 10.5 Then

                BarWidth = BarWidth + BarStep
            End If
        Else
            If BarGap > 0.3 Then
                BarWidth = BarWidth - BarStep
            End If
        End If
        ' The gap always follows as two fifths of the width: a width of 10 gives a gap of 4, and
        ' one wheel step up gives 10.5 and 4.2. The chart is redrawn only while the gap stays at
        ' 0.3 or more.
        BarGap = BarWidth * 2 / 5
        If BarGap >= 0.3 Then

            PreDraw()
        End If
    End Sub

    Private Sub Lbl_Insider_MouseClick(ByVal sender As Object, ByVal e As MouseEventArgs) Handles Lbl_Insider.MouseClick
        ' A left click raises the event with "Left", and a double-click raises it with "Right". A
        ' double-click also delivers a MouseClick first, so it raises "Left" and then "Right".
        If e.Button = MouseButtons.Left Then
            RaiseEvent Lbl_Insider_Clicked(Me.Symbol, Nothing, "Left")
        End If
    End Sub

    Private Sub Lbl_Insider_MouseDoubleClick(ByVal sender As Object, ByVal e As MouseEventArgs) Handles Lbl_Insider.MouseDoubleClick
        RaiseEvent Lbl_Insider_Clicked(Me.Symbol, Nothing, "Right")
    End Sub

    Private Sub PicPrice_MouseClick(sender As Object, e As MouseEventArgs) Handles PicPrice.MouseClick

    End Sub

    ''' <summary>
    ''' Asks the host to add this chart's symbol to the watch list. The next handler passes
    ''' "SectorUser" instead.
    ''' </summary>
    Private Sub TSMenu_AddToWatchList_Click(sender As Object, e As EventArgs) Handles TSMenu_AddToWatchList.Click
        RaiseEvent AddChartSymbolToWatchListOrMySector(Me.Symbol, "WatchList")
    End Sub

    Private Sub TSMenu_AddToMySector_Click(sender As Object, e As EventArgs) Handles TSMenu_AddToMySector.Click
        RaiseEvent AddChartSymbolToWatchListOrMySector(Me.Symbol, "SectorUser")
    End Sub

    ''' <summary>
    ''' Asks the host to open a new order for this chart's symbol.
    ''' </summary>
    Private Sub Btn_TradeChart_Click(sender As Object, e As EventArgs) Handles Btn_TradeChart.Click
        RaiseEvent NewOrderFromChart(Me.Symbol)
    End Sub

    ''' <summary>
    ''' Starts a drag of the trade-reason label, which lives on the volume picture.
    ''' </summary>
    Private Sub Lbl_TradeReason_MouseDown(ByVal sender As Object, ByVal e As MouseEventArgs) Handles Lbl_TradeReason.MouseDown
        Lbl_TradeReason.Tag = 1
        X_TradeReason = e.X
        Y_TradeReason = e.Y
    End Sub

    Private Sub Lbl_TradeReason_MouseMove(ByVal sender As Object, ByVal e As MouseEventArgs) Handles Lbl_TradeReason.MouseMove
        With Lbl_TradeReason
            If CInt(.Tag) = 1 Then
                ' Moves the trade-reason label by the cursor's offset from its grab point while
                ' its Tag is 1.
                .Left = .Left + e.X - X_TradeReason
                .Top = .Top + e.Y - Y_TradeReason
            End If
        End With
    End Sub

    Private Sub Lbl_TradeReason_MouseUp(ByVal sender As Object, ByVal e As MouseEventArgs) Handles Lbl_TradeReason.MouseUp
        ' Ends the trade-reason label drag.
        Lbl_TradeReason.Tag = 0
    End Sub

    ''' <summary>
    ''' Starts a drag of the holdings label, storing its grab point in X_Holdings and Y_Holdings.
    ''' </summary>
    Private Sub Lbl_Holdings_MouseDown(ByVal sender As Object, ByVal e As MouseEventArgs) Handles Lbl_Holdings.MouseDown
        Lbl_Holdings.Tag = 1
        X_Holdings = e.X
        Y_Holdings = e.Y
    End Sub

    Private Sub Lbl_Holdings_MouseUp(ByVal sender As Object, ByVal e As MouseEventArgs) Handles Lbl_Holdings.MouseUp
        ' Ends the holdings label drag.
        Lbl_Holdings.Tag = 0
    End Sub

    Private Sub Lbl_Holdings_MouseMove(ByVal sender As Object, ByVal e As MouseEventArgs) Handles Lbl_Holdings.MouseMove
        With Lbl_Holdings
            If CInt(.Tag) = 1 Then
                ' Moves the holdings label so that the grabbed point stays under the cursor.
                .Left = .Left + e.X - X_Holdings
                .Top = .Top + e.Y - Y_Holdings
            End If
        End With
    End Sub

End Class
