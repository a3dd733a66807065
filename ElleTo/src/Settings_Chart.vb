''' <summary>
''' Stores chart colours and a background image path in a key/value text file and moves them to and
''' from labels and a text box on MainForm_ATM, which hold the live values between calls. Save
''' writes the controls' current state. Load reads it back into the same controls and then calls
''' ApplyChartSetting. ApplyChartSetting copies the control values onto every CandleChart in
''' allChartList, rebuilds its pens and brushes, and repaints it. Because the form controls are the
''' shared state, a colour changed on a label reaches the charts only when ApplyChartSetting runs.
''' </summary>
Module Settings_Chart
    ''' <summary>
    ''' Overwrites the file with one "Key" &amp; SepCaret2 &amp; value line per setting; keys must match
    ''' the Case labels in LoadChartSetting. Colours are stored as signed ARGB integers, e.g. opaque
    ''' white is -1.
    ''' </summary>
    Public Sub SaveChartSetting()
        ' StreamWriter does not create folders, so Setting\Setting_Chart must already exist under
        ' DataDir_C, or the constructor throws.
        Dim fullpath As String = DataDir_C & "\Setting\Setting_Chart\" & "ChartSettings" & ".txt"
        ' Passing False for append truncates the file, so after a save it holds only the keys
        ' written below.
        Dim outfile As New System.IO.StreamWriter(fullpath, False)


        With MainForm_ATM
            outfile.WriteLine("ChartImage" & SepCaret2 & .Txt_ChartBackGroundImg.Text.Trim)
            ' ToArgb packs alpha, red, green and blue into one Int32, so any fully opaque colour
            ' is negative; for example, opaque black is stored as -16777216.
            outfile.WriteLine("ChartBackColor" & SepCaret2 & .Lbl_ChartBackColor.BackColor.ToArgb.ToString)
            outfile.WriteLine("UpBarColor" & SepCaret2 & .Lbl_UpBarColor.BackColor.ToArgb.ToString)
            outfile.WriteLine("DnBarColor" & SepCaret2 & .Lbl_DnBarColor.BackColor.ToArgb.ToString)
            outfile.WriteLine("BarBorderColor" & SepCaret2 & .Lbl_BarBoarderColor.BackColor.ToArgb.ToString)
            outfile.WriteLine("VolumeColor" & SepCaret2 & .Lbl_ColorVolume.BackColor.ToArgb.ToString)
            outfile.WriteLine("Avg1Color" & SepCaret2 & .Lbl_Color_Avg1.BackColor.ToArgb.ToString)
            outfile.WriteLine("Avg2Color" & SepCaret2 & .Lbl_Color_Avg2.BackColor.ToArgb.ToString)
            outfile.WriteLine("Avg3Color" & SepCaret2 & .Lbl_Color_Avg3.BackColor.ToArgb.ToString)
            outfile.WriteLine("Avg4Color" & SepCaret2 & .Lbl_Color_Avg4.BackColor.ToArgb.ToString)
            outfile.WriteLine("Avg5Color" & SepCaret2 & .Lbl_Color_Avg5.BackColor.ToArgb.ToString)

            outfile.WriteLine("ChartTextColor" & SepCaret2 & .Lbl_ChartTextColor.BackColor.ToArgb.ToString)
            outfile.WriteLine("HeaderBackColor" & SepCaret2 & .Lbl_Color_HeaderBack.BackColor.ToArgb.ToString)
            outfile.WriteLine("BarInfoBackColor" & SepCaret2 & .Lbl_Color_BarInfoBack.BackColor.ToArgb.ToString)
            outfile.WriteLine("BarInfoTextColor" & SepCaret2 & .Lbl_Color_BarInfoText.BackColor.ToArgb.ToString)

            outfile.WriteLine("DaySplitColor" & SepCaret2 & .Lbl_DaySplitColor.BackColor.ToArgb.ToString)
            outfile.WriteLine("ExtMktBackColor" & SepCaret2 & .Lbl_ExMKTColor.BackColor.ToArgb.ToString)
            outfile.WriteLine("BBDColor" & SepCaret2 & .Lbl_BBDColor.BackColor.ToArgb.ToString)
            outfile.WriteLine("BBMColor" & SepCaret2 & .Lbl_BBDMColor.BackColor.ToArgb.ToString)
            outfile.WriteLine("RSIColor" & SepCaret2 & .Lbl_RSIColor.BackColor.ToArgb.ToString)

            ' Line order does not matter to LoadChartSetting, which matches each line by its key
            ' and not by its position.
            outfile.WriteLine("ChartBackColor_Thumbnail" & SepCaret2 & .Lbl_ChartBackColor_Abr.BackColor.ToArgb.ToString)
        End With
        outfile.Flush()
        outfile.Close()

    End Sub

    Public Sub LoadChartSetting()
        Dim fullpath As String = DataDir_C & "\Setting\Setting_Chart\" & "ChartSettings" & ".txt"
        ' The newer folder is tried first and the file directly under Setting second; if neither
        ' exists, the sub returns without calling ApplyChartSetting, so the charts keep their
        ' current colours.
        If IO.File.Exists(fullpath) = False Then
            fullpath = DataDir_C & "\Setting\" & "ChartSettings" & ".txt" ' for compatible old version
            If IO.File.Exists(fullpath) = False Then Exit Sub
        End If
        Dim lines As String() = IO.File.ReadAllLines(fullpath)
        ' An empty file skips the parsing but still falls through to ApplyChartSetting.
        If (lines.Length > 0) Then ' Start From Line 0 
            Dim aData As String()

            For i As Integer = 0 To lines.Length - 1
                ' For a line of the form "UpBarColor" & SepCaret2 & "-16777216", Split gives two
                ' elements; any elements beyond index 1 are ignored.
                aData = Split(lines(i), SepCaret2)
                ' Lines without the separator give a single element and are skipped rather than
                ' indexed past the end.
                If aData.Length < 2 Then Continue For
                With MainForm_ATM

                    ' Unknown keys match no Case and are ignored; a value CInt cannot parse throws
                    ' and leaves the remaining lines unread.
                    Select Case aData(0)
                        ' The path is taken as text with no existence check here;
                        ' ApplyChartSetting decides whether the file can be used.
                        Case "ChartImage" : .Txt_ChartBackGroundImg.Text = aData(1) ' ----------Background
                        ' Color.FromArgb(Int32) reverses ToArgb, so the alpha survives the round
                        ' trip; for example, -1 comes back as opaque white.
                        Case "ChartBackColor" : .Lbl_ChartBackColor.BackColor = Color.FromArgb(CInt(aData(1)))
                        Case "ChartBackColor_Thumbnail" : .Lbl_ChartBackColor_Abr.BackColor = Color.FromArgb(CInt(aData(1)))

                        Case "UpBarColor" : .Lbl_UpBarColor.BackColor = Color.FromArgb(CInt(aData(1))) ' ---------Bar
                        Case "DnBarColor" : .Lbl_DnBarColor.BackColor = Color.FromArgb(CInt(aData(1)))
                        Case "BarBorderColor" : .Lbl_BarBoarderColor.BackColor = Color.FromArgb(CInt(aData(1)))

                        Case "VolumeColor" : .Lbl_ColorVolume.BackColor = Color.FromArgb(CInt(aData(1))) ' ---------Volume
                        Case "Avg1Color" : .Lbl_Color_Avg1.BackColor = Color.FromArgb(CInt(aData(1))) ' ---------Average
                        Case "Avg2Color" : .Lbl_Color_Avg2.BackColor = Color.FromArgb(CInt(aData(1)))
                        Case "Avg3Color" : .Lbl_Color_Avg3.BackColor = Color.FromArgb(CInt(aData(1)))
                        Case "Avg4Color" : .Lbl_Color_Avg4.BackColor = Color.FromArgb(CInt(aData(1)))
                        Case "Avg5Color" : .Lbl_Color_Avg5.BackColor = Color.FromArgb(CInt(aData(1)))

                        Case "ChartTextColor" : .Lbl_ChartTextColor.BackColor = Color.FromArgb(CInt(aData(1))) ' -----Text

                        Case "HeaderBackColor" : .Lbl_Color_HeaderBack.BackColor = Color.FromArgb(CInt(aData(1))) ' -----Infomation
                        Case "BarInfoTextColor" : .Lbl_Color_BarInfoText.BackColor = Color.FromArgb(CInt(aData(1)))
                        Case "BarInfoBackColor" : .Lbl_Color_BarInfoBack.BackColor = Color.FromArgb(CInt(aData(1)))

                        Case "DaySplitColor" : .Lbl_DaySplitColor.BackColor = Color.FromArgb(CInt(aData(1))) ' --------Others
                        Case "ExtMktBackColor" : .Lbl_ExMKTColor.BackColor = Color.FromArgb(CInt(aData(1)))
                        Case "BBDColor" : .Lbl_BBDColor.BackColor = Color.FromArgb(CInt(aData(1)))
                        Case "BBMColor" : .Lbl_BBDMColor.BackColor = Color.FromArgb(CInt(aData(1)))
                        Case "RSIColor" : .Lbl_RSIColor.BackColor = Color.FromArgb(CInt(aData(1)))
                    End Select
                End With
            Next
        End If

        ' DoEvents processes pending window messages, such as the label repaints caused above,
        ' before the charts are updated.
        Application.DoEvents()
        ApplyChartSetting()

    End Sub


    Public Sub ApplyChartSetting()

        ' Every chart gets the same colours apart from the back colour, which depends on the
        ' chart's Tag.
        For Each Ch As CandleChart In allChartList
            With Ch
                'Backgroud Image 
                Dim OldImg As Image = .PicPrice.BackgroundImage
                ' An empty or nonexistent path clears the background image instead of throwing.
                If MainForm_ATM.Txt_ChartBackGroundImg.Text.Trim.Length > 0 AndAlso IO.File.Exists(MainForm_ATM.Txt_ChartBackGroundImg.Text.Trim) Then
                    ' FromFile builds a separate Image for each chart, so disposing one chart's
                    ' old image leaves the other charts' images intact; GDI+ keeps the file locked
                    ' while the image is alive.
                    .BackImage = System.Drawing.Image.FromFile(MainForm_ATM.Txt_ChartBackGroundImg.Text.Trim)
                Else
                    .BackImage = Nothing
                End If

                ' Charts tagged "Chart_Abr" take the thumbnail back colour for both the price and
                ' the volume panels; all other charts take the main chart back colour.
                If Ch.Tag = "Chart_Abr" Then
                    .Color_PriceBack = MainForm_ATM.Lbl_ChartBackColor_Abr.BackColor
                Else
                    .Color_PriceBack = MainForm_ATM.Lbl_ChartBackColor.BackColor
                End If
                If Ch.Tag = "Chart_Abr" Then
                    .Color_VolumeBack = MainForm_ATM.Lbl_ChartBackColor_Abr.BackColor
                Else
                    .Color_VolumeBack = MainForm_ATM.Lbl_ChartBackColor.BackColor
                End If
                .Color_BarUp = MainForm_ATM.Lbl_UpBarColor.BackColor
                .Color_BarDn = MainForm_ATM.Lbl_DnBarColor.BackColor
                .Color_BarBorder = MainForm_ATM.Lbl_BarBoarderColor.BackColor
                .Color_BarVolume = MainForm_ATM.Lbl_ColorVolume.BackColor

                .Color_Text = MainForm_ATM.Lbl_ChartTextColor.BackColor
                .Color_HeaderBack = MainForm_ATM.Lbl_Color_HeaderBack.BackColor
                .Color_BarInfoText = MainForm_ATM.Lbl_Color_BarInfoText.BackColor
                .Color_BarInfoBack = MainForm_ATM.Lbl_Color_BarInfoBack.BackColor
                .Color_Avg1 = MainForm_ATM.Lbl_Color_Avg1.BackColor
                .Color_Avg2 = MainForm_ATM.Lbl_Color_Avg2.BackColor
                .Color_Avg3 = MainForm_ATM.Lbl_Color_Avg3.BackColor
                .Color_Avg4 = MainForm_ATM.Lbl_Color_Avg4.BackColor
                .Color_Avg5 = MainForm_ATM.Lbl_Color_Avg5.BackColor


                .Color_DaySplit = MainForm_ATM.Lbl_DaySplitColor.BackColor
                ' The ExMKT label feeds Color_PriceBackExt, which is stored in the file under the
                ' key "ExtMktBackColor".
                .Color_PriceBackExt = MainForm_ATM.Lbl_ExMKTColor.BackColor
                ' The labels and keys cross here: key "BBMColor" is loaded into Lbl_BBDMColor,
                ' which sets Color_BBDMid, and key "BBDColor" goes through Lbl_BBDColor to
                ' Color_BBDOut.
                .Color_BBDMid = MainForm_ATM.Lbl_BBDMColor.BackColor
                .Color_BBDOut = MainForm_ATM.Lbl_BBDColor.BackColor
                .Color_RSI = MainForm_ATM.Lbl_RSIColor.BackColor

                ' This runs only after every colour property is assigned, so the pens and brushes
                ' are built from the complete new set of values.
                .Ini_ColorPenAndBrush()
                ' The image shown before is released once the chart shows the new one.
                If OldImg IsNot Nothing Then OldImg.Dispose()
                ' Refresh repaints the three picture boxes immediately, so the new colours appear
                ' without waiting for a later paint.
                .PicPrice.Refresh()
                .PicVolume.Refresh()
                .PicChartInfo.Refresh()
            End With
        Next

    End Sub

End Module
