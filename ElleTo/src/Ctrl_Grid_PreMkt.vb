''' <summary>
''' Shows a pre-market scan (top gainers, volume or top losers) as a ranked alert grid that is
''' rebuilt from scratch on each update. UI_UpdatePreMKTTopGrid parses a caret-separated list of
''' comma-separated records and inserts each known security at its ranked position. Each row gets
''' flag, logo, colours, news and holdings, and the grid is capped at a maximum row count. Logo
''' bitmaps belong to the rows and are released through DisposeLogo whenever rows are cleared or
''' trimmed. The mouse handlers share a drag flag and several module-level "loop show" and tooltip
''' variables with helpers defined elsewhere. The context-menu handlers act on whichever grid opened
''' the menu.
''' </summary>
Public Class Ctrl_Grid_PreMkt
    Sub New()
        InitializeComponent()
        ' The grid is registered in AllAlertList so code that walks every alert grid also reaches
        ' this one.
        Ctrl_AccountInfo.DBufferDataGridView(Dgv_Alert_PreMKT, True)
        AllAlertList.Add(Dgv_Alert_PreMKT)
        SetDgvColWidth(Dgv_Alert_PreMKT)
        Dgv_Alert_PreMKT.ShowCellToolTips = False
    End Sub

    ''' <summary>
    ''' Rebuilds the grid from LineStr. ScanForIndex 0 ranks by gain, 1 by volume and any other
    ''' value by loss. Rows beyond MaxRowNum are dropped as each record is added.
    ''' </summary>
    Sub UI_UpdatePreMKTTopGrid(ByRef LineStr As String, ByVal ScanForIndex As Integer, ByVal MaxRowNum As Integer)
        Dim TempString() As String
        Dim SecSymbol As String = ""
        Dim NewBlinkPrice As Single = 0
        Dim NewTotalVol As Long = 0
        Dim str_Vol As String = ""
        Dim PreMKTLast As Single
        Dim NewPreMKTVol As Long = 0
        Dim NewPreMKTChg As Single
        Dim NewPreMKTChgPct As Single
        Dim PreMKTStatus As String = ""
        Dim TempStr As String = ""
        Dim AlertDetail As String = ""
        Dim AddToMixList As Boolean = False
        Dim SearchSuccess As Boolean
        Dim thisSec As SecurityClass
        Dim tmpSearchPara As String
        Dim OrderStr As String
        Dim IdxToIsert As Integer
        Dim tempLogoImg As Drawing.Image
        Dim CompanyName As String
        Dim Flag_Img As Drawing.Image
        Dim TextColor As Color
        Dim tmpStr() As String
        Dim i As Integer
        Dim CurrentDgv As DataGridView = Dgv_Alert_PreMKT

        With CurrentDgv
            ' Logos in column 2 are per-row bitmap copies, so they are disposed before Rows.Clear
            ' drops the last reference to them.
            For LogoRowIdx As Integer = 0 To .RowCount - 1
                DisposeLogo(.Item(2, LogoRowIdx).Value)
            Next
            .Rows.Clear()
            Dim Col_Vol As Integer = Get_ColumnNum("PreMKT_Vol", CurrentDgv)
            Dim Col_InsiderVol As Integer = Get_ColumnNum("I", CurrentDgv)
            Dim Col_Price As Integer = Get_ColumnNum("PreMKT_Price", CurrentDgv)
            Dim Col_Chg As Integer = Get_ColumnNum("PreMKT_Chg", CurrentDgv)
            Dim Col_ChgPct As Integer = Get_ColumnNum("PreMKT_ChgPct", CurrentDgv)
            Dim Col_BidLeft As Integer = Get_ColumnNum("Bid Left", CurrentDgv)
            Dim Col_CP As Integer = Get_ColumnNum("C/P", CurrentDgv)

            ' The tag written into each row and used for the alert-read check and the mix list. 0
            ' gives "TGain_P", 1 gives "Vol_P", anything else gives "TLoss_P".
            If ScanForIndex = 0 Then
                tmpSearchPara = "TGain_P"
            ElseIf ScanForIndex = 1 Then
                tmpSearchPara = "Vol_P"
            Else
                tmpSearchPara = "TLoss_P"
            End If

            ' Records are separated by "^". Fields within a record are symbol, price, change,
            ' change fraction, total volume, pre-market volume, L1 info and status, in that order.
            TempString = Split(LineStr, "^")
            For i = 0 To TempString.Length - 1
                tmpStr = Split(TempString(i), ",")
                SecSymbol = tmpStr(0)
                thisSec = GetSecurityFromSymbol(SecSymbol, True)
                ' Symbols that GetSecurityFromSymbol cannot resolve are skipped entirely, so they
                ' neither get a row nor reach the alert list.
                If thisSec Is Nothing Then
                    Continue For
                Else
                End If
                NewBlinkPrice = CSng(tmpStr(1))
                PreMKTLast = NewBlinkPrice
                TempStr = CStr(PreMKTLast)
                NewPreMKTChg = CSng(tmpStr(2))
                NewPreMKTChgPct = CSng(tmpStr(3))
                NewTotalVol = CLng(tmpStr(4))
                NewPreMKTVol = CLng(tmpStr(5))
                thisSec.L1Info = tmpStr(6)
                PreMKTStatus = tmpStr(7)
                ' On the volume scan a symbol enters PreMKTAlertList only the first time it is
                ' seen, keyed by the symbol. Only that first sighting sets AddToMixList, which
                ' later pushes it to the mix grid.
                If ScanForIndex = 1 Then
                    AlertDetail = SecSymbol & "/" & CStr(NewTotalVol)
                    AddToMixList = False
                    If Not PreMKTAlertList.Contains(SecSymbol) Then
                        AddToMixList = True
                        PreMKTAlertList.Add(AlertDetail, SecSymbol)
                    End If
                End If

                ' Finds the first row this record outranks, which keeps the grid sorted in
                ' descending order as records arrive.
                If .Rows.Count = 0 Then
                    SearchSuccess = False
                    IdxToIsert = 0
                Else
                    SearchSuccess = False
                    If ScanForIndex = 1 Then
                        For n = 0 To .RowCount - 1
                            ' The volume cell holds formatted text such as "1,234,567", so the
                            ' commas are stripped before comparing it as a Long.
                            If NewTotalVol > CLng(Replace(.Item(Col_Vol, n).Value.ToString, ",", "")) Then
                                SearchSuccess = True
                                IdxToIsert = n
                                Exit For
                            End If
                        Next
                    Else
                        Dim RowChgPct As Single
                        For n = 0 To .RowCount - 1
                            ' The change cell holds text such as "12.5%", which becomes 0.125 to
                            ' match the fraction received. Ranking uses absolute values, so a -20%
                            ' loss outranks a 12.5% gain.
                            RowChgPct = CSng(Replace(.Rows.Item(n).Cells(Col_ChgPct).Value.ToString, "%", "")) / 100
                            If Math.Abs(NewPreMKTChgPct) > Math.Abs(RowChgPct) Then
                                SearchSuccess = True
                                IdxToIsert = n
                                Exit For
                            End If
                        Next
                    End If
                    ' When no row is outranked the record is appended with Rows.Add below, and
                    ' IdxToIsert is set again to the new last row.
                    If Not SearchSuccess Then
                        IdxToIsert = .RowCount - 1
                    End If
                End If

                str_Vol = Format(NewTotalVol, "##,##0")
                If ScanForIndex = 1 Then
                    OrderStr = str_Vol
                Else
                    OrderStr = CStr(NewPreMKTChgPct)
                End If

                ' Symbols starting with "CA." get the Canadian flag, and every other symbol gets
                ' the US flag.
                If SecSymbol.Substring(0, 3) = "CA." Then
                    Flag_Img = PublicVar_C.Flag_CA
                ElseIf SecSymbol.Substring(0, 3) = "US." Then
                    Flag_Img = PublicVar_C.Flag_US
                Else
                    Flag_Img = PublicVar_C.Flag_US
                End If

                CompanyName = ""
                If Not thisSec.CompanyName Is Nothing Then
                    ' "^^" is replaced before "^" so that a double caret becomes one comma rather
                    ' than two.
                    CompanyName = thisSec.CompanyName.Replace("^^", ",").Replace("^", ",")
                Else
                    CompanyName = ""
                End If

                If PublicVar_C.User.ShowCompanyLogo Then
                    If thisSec.ExChange = "US" AndAlso IO.File.Exists(DataDir_C & "\PIC\LOGO\" & thisSec.TickerShort & ".png") Then
                        ' The file image is copied into a new Bitmap inside Using, so the file is
                        ' released and the row owns an independent image that DisposeLogo can
                        ' free. The shared blank image is used otherwise and is never disposed.
                        Using LogoFileImg As Drawing.Image = System.Drawing.Image.FromFile(DataDir_C & "\PIC\LOGO\" & thisSec.TickerShort & ".png")
                            tempLogoImg = New Drawing.Bitmap(LogoFileImg)
                        End Using
                    Else
                        tempLogoImg = PublicVar_C.Img_Blanc
                    End If
                Else
                    tempLogoImg = Nothing
                End If

                If Not SearchSuccess Then
                    .Rows.Add(Flag_Img, SecSymbol & vbCrLf & CompanyName, tempLogoImg, tmpSearchPara, OrderStr, "", "", "", InsiderTrading.GetInsiderVolStr(thisSec), thisSec.L1Info, NewBlinkPrice, FormatPrice(NewPreMKTChg.ToString), Format(NewPreMKTChgPct * 100, "0.0") & "%", str_Vol, Format(NewPreMKTVol, "##,##0"), PreMKTStatus, Format(thisSec.CashValueRatio, "0.0"))
                    IdxToIsert = .RowCount - 1
                Else
                    .Rows.Insert(IdxToIsert, Flag_Img, SecSymbol & vbCrLf & CompanyName, tempLogoImg, tmpSearchPara, OrderStr, "", "", "", InsiderTrading.GetInsiderVolStr(thisSec), thisSec.L1Info, NewBlinkPrice, FormatPrice(NewPreMKTChg.ToString), Format(NewPreMKTChgPct * 100, "0.0") & "%", str_Vol, Format(NewPreMKTVol, "##,##0"), PreMKTStatus, Format(thisSec.CashValueRatio, "0.0"))
                End If
                ' When the grid only scrolls horizontally, a row inserted at the top triggers a
                ' scroll back to the first row.
                If .ScrollBars = ScrollBars.Horizontal AndAlso IdxToIsert = 0 Then SetFirstDisplayedScrollingRow(CurrentDgv)

                ' AndAlso binds tighter than Or, so this reads as three scan/tag pairs. Only the
                ' pair matching the current scan calls GetAlertRead, and an unread alert gets the
                ' dark background.
                If ScanForIndex = 1 AndAlso Not GetAlertRead(thisSec, "Vol_P") Or ScanForIndex = 0 AndAlso Not GetAlertRead(thisSec, "TGain_P") Or ScanForIndex = 2 AndAlso Not GetAlertRead(thisSec, "TLoss_P") Then
                    .Rows(IdxToIsert).DefaultCellStyle.BackColor = Color.FromArgb(255, 15, 15, 15)
                Else

                End If
                If NewPreMKTChgPct > 0 Then
                    TextColor = Color.LightGreen
                ElseIf NewPreMKTChgPct < 0 Then
                    TextColor = Color.Red
                Else
                    TextColor = Color.White
                End If
                ' The insider colour is applied only when there is insider volume, leaving the
                ' default colour otherwise.
                If thisSec.InsiderTopFilerVolume <> 0 Then .Item(Col_InsiderVol, IdxToIsert).Style.ForeColor = InsiderTrading.GetInsiderVolColor(thisSec)
                .Item(Col_Price, IdxToIsert).Style.ForeColor = TextColor
                .Item(Col_Chg, IdxToIsert).Style.ForeColor = TextColor
                .Item(Col_ChgPct, IdxToIsert).Style.ForeColor = TextColor
                .Item(Col_Vol, IdxToIsert).Style.ForeColor = Color.Yellow
                ' A cash-to-value ratio of 0.8 or more, for example 0.85, highlights the C/P cell
                ' in brown.
                If thisSec.CashValueRatio >= 0.8 Then
                    .Item(Col_CP, IdxToIsert).Style.BackColor = Color.Brown
                Else

                End If
                ShowLastestNewsInGrid(IdxToIsert, thisSec, CurrentDgv)
                GeneralFunctions.ShowHoldingAndOrderInAlertGrid(IdxToIsert, thisSec, CurrentDgv, "Both")
                ' At most one row is added per record, so removing index MaxRowNum is enough to
                ' restore the cap. With MaxRowNum 20, the 21st row (index 20) is removed. Its logo
                ' is read before removal and disposed after it.
                If .RowCount > MaxRowNum Then
                    Dim RemovedLogo As Object = .Item(2, MaxRowNum).Value
                    .Rows.RemoveAt(MaxRowNum)
                    DisposeLogo(RemovedLogo)
                End If
                If AddToMixList Then PublicVar_C.Panel_AlertMix.PutPreMktVolAlertInAlertMixGrid(thisSec, tmpSearchPara, OrderStr, TempStr, PreMKTStatus)
            Next
            ' The mix chart is redrawn once after all records, and only while the first alert tab
            ' is selected.
            If PublicVar_C.Panel_Alert.TabControlAlert.SelectedIndex = 0 Then PublicVar_C.Panel_AlertMix.ShowAlertMixChart()
        End With

    End Sub


    ''' <summary>
    ''' Frees a row's logo unless it is the shared blank placeholder, which other rows still
    ''' display. Non-image and Nothing values are ignored.
    ''' </summary>
    Private Sub DisposeLogo(ByVal LogoValue As Object)
        Dim LogoImg As Drawing.Image = TryCast(LogoValue, Drawing.Image)
        If LogoImg IsNot Nothing AndAlso LogoImg IsNot PublicVar_C.Img_Blanc Then LogoImg.Dispose()
    End Sub

    Private Sub Dgv_Alert_PreMKTVol_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles Dgv_Alert_PreMKT.CellContentClick

    End Sub

    Private Sub Dgv_Alert_PreMKTVol_CellFormatting(sender As Object, e As DataGridViewCellFormattingEventArgs) Handles Dgv_Alert_PreMKT.CellFormatting
        GridCellFormatting(e)
    End Sub

    ''' <summary>
    ''' A left click on the News column opens that row's news. A left click anywhere else shows the
    ''' row in the detail form. Right clicks only select the row, because GridMouseDown in
    ''' CellMouseDown handles the context menu.
    ''' </summary>
    Private Sub Dgv_Alert_PreMKTVol_CellMouseClick(sender As Object, e As DataGridViewCellMouseEventArgs) Handles Dgv_Alert_PreMKT.CellMouseClick
        Dim NewsLink As String = ""
        Dim NewsTitle As String = ""
        Dim CurrentDgv As DataGridView = Dgv_Alert_PreMKT
        Dim CurrentDgvTag As String
        Dim CurrentRowIdx As Integer = e.RowIndex
        If CurrentRowIdx < 0 Then Exit Sub Else CurrentDgv.Rows(CurrentRowIdx).Selected = True

        If e.Button = MouseButtons.Right Then
            Exit Sub
        End If
        If e.Button <> MouseButtons.Left Then
            Exit Sub
        End If
        ' These module-level variables tell the loop-show feature which grid, symbol column and
        ' row to start cycling from.
        CurrentDgv_LoopShow = CurrentDgv
        CurrentDgvTag = CurrentDgv_LoopShow.Name
        LoopShowListSymbolCol = Get_ColumnNum("Symbol", CurrentDgv_LoopShow)
        LoopShow_RowIndex = CurrentRowIdx
        CurrentDgv_LoopShow.Rows.Item(e.RowIndex).Selected = True

        Dim SecSymbol As String = GetCellContentInDgvRow(CurrentDgv, CurrentRowIdx, "Symbol", -1)

        Dim NewsColIdx As Integer = Get_ColumnNum("News", CurrentDgv)
        Dim NewsLabelColIdx As Integer
        Dim DetailIsFound As Boolean
        If e.ColumnIndex = NewsColIdx Then
            NewsLabelColIdx = Get_ColumnNum("NewsLink", CurrentDgv)
            ' The news link comes from the hidden NewsLink column when it holds text, and the
            ' title from Col_News, falling back to Col_AlertDetail.
            If NewsLabelColIdx > 0 Then
                If Not CurrentDgv.Item(NewsLabelColIdx, CurrentRowIdx).Value Is Nothing Then
                    NewsLink = CurrentDgv.Item(NewsLabelColIdx, CurrentRowIdx).Value.ToString
                    If NewsLink.Length > 0 Then
                        DetailIsFound = True
                        If Not CurrentDgv.Item("Col_News", CurrentRowIdx).Value Is Nothing Then
                            NewsTitle = CurrentDgv.Item("Col_News", CurrentRowIdx).Value.ToString
                        ElseIf Not CurrentDgv.Item("Col_AlertDetail", CurrentRowIdx).Value Is Nothing Then
                            NewsTitle = CurrentDgv.Item("Col_AlertDetail", CurrentRowIdx).Value.ToString
                        End If
                    End If
                End If
            End If
            ' Without a link in the row, the security's latest stored news is used instead.
            If Not DetailIsFound Then
                With GetSecurityFromSymbol(SecSymbol, False)
                    NewsLink = .LatestNews.NewsLink
                    NewsTitle = .LatestNews.NewsTitle
                End With
            End If

            ' The first two characters of the symbol (for example "US" from "US.ABC") are passed
            ' as its market prefix. Symbols of three characters or fewer send no request.
            If SecSymbol.Length > 3 Then ReqNewsContent(CurrentDgv.Tag.ToString, NewsTitle, NewsLink, SecSymbol.Substring(0, 2))
        Else
            'LoopShow Assignment 
            ShowGridSelectedInDetailFrm(CurrentDgv, CurrentRowIdx, 0)
        End If
    End Sub


    Private Sub Dgv_Alert_PreMKTVol_CellMouseDown(sender As Object, e As DataGridViewCellMouseEventArgs) Handles Dgv_Alert_PreMKT.CellMouseDown
        CurrentDgv_Mouse = Dgv_Alert_PreMKT
        ' The drag flag is set here and cleared in CellMouseUp. CellMouseMove passes it to
        ' DgvDrgDropGetSymbol to tell a drag from a plain move.
        DragDropMouseDn = True
        GridMouseDown(Dgv_Alert_PreMKT, e, DragDropMouseDn, ContextMenu_GridPreVol, MousePosition.X, MousePosition.Y)
    End Sub


    Private Sub Dgv_Alert_PreMKTVol_CellMouseEnter(sender As Object, e As DataGridViewCellEventArgs) Handles Dgv_Alert_PreMKT.CellMouseEnter
        Dim CurrentDgv As DataGridView = sender
        If e.ColumnIndex < 0 Or e.RowIndex < 0 Then Exit Sub
        If CurrentDgv Is Nothing Then Exit Sub
        Dim SymbolCol As Integer = Get_ColumnNum("Symbol", CurrentDgv)
        ' Hovering over the symbol cell previews the chart and the security detail.
        If e.ColumnIndex = SymbolCol Then
            MoveMouseToShowChartAbr(CurrentDgv, e.RowIndex, e.ColumnIndex, SymbolCol)
            MoveMouseToShowSecInFormDetail(CurrentDgv, e.RowIndex, e.ColumnIndex, SymbolCol)
        End If

        If Not CurrentDgv.Item(e.ColumnIndex, e.RowIndex) Is Nothing AndAlso Not CurrentDgv.Item(e.ColumnIndex, e.RowIndex).Value Is Nothing Then
            ' The tooltip text is stored now and shown later by the main form's delay timer.
            ' CellMouseLeave hides it again.
            PublicVar_C.ToolTip_Text = CurrentDgv.Item(e.ColumnIndex, e.RowIndex).Value.ToString
            PublicVar_C.MainForm_ATM.Timer_DelayToShowToolTip.Enabled = True
        End If
    End Sub

    Private Sub Dgv_Alert_PreMKTVol_CellMouseLeave(sender As Object, e As DataGridViewCellEventArgs) Handles Dgv_Alert_PreMKT.CellMouseLeave
        HideToolTip()
        DelayToHideChartAbr()
    End Sub


    Private Sub Dgv_Alert_PreMKTVol_CellMouseMove(sender As Object, e As DataGridViewCellMouseEventArgs) Handles Dgv_Alert_PreMKT.CellMouseMove
        DgvDrgDropGetSymbol(sender, e, DragDropMouseDn)
    End Sub

    Private Sub Dgv_Alert_PreMKTVol_CellMouseUp(sender As Object, e As DataGridViewCellMouseEventArgs) Handles Dgv_Alert_PreMKT.CellMouseUp
        DragDropMouseDn = False
    End Sub

    Private Sub Dgv_Alert_PreMKTVol_SortCompare(sender As Object, e As DataGridViewSortCompareEventArgs) Handles Dgv_Alert_PreMKT.SortCompare
        GridSortByVal(e)
    End Sub

    ''' <summary>
    ''' One handler serves all ten "show in window" items. The item name picks the target window,
    ''' and the grid comes from the control that opened the menu.
    ''' </summary>
    Private Sub Menu_ShowInWindows_1_Click(sender As Object, e As EventArgs) Handles Menu_ShowInWindows_1.Click, Menu_ShowInWindows_2.Click, Menu_ShowInWindows_3.Click, Menu_ShowInWindows_4.Click, Menu_ShowInWindows_5.Click, Menu_ShowInWindows_6.Click, Menu_ShowInWindows_7.Click, Menu_ShowInWindows_8.Click, Menu_ShowInWindows_9.Click, Menu_ShowInWindows_10.Click
        Dim MenuItem_Name As String = DirectCast(sender, ToolStripMenuItem).Name
        Dim CurrentDgv As DataGridView = ContextMenu_GridPreVol.SourceControl
        ShowMouseRowInDetailForm(MenuItem_Name, CurrentDgv)
    End Sub

    Private Sub Menu_ResetSelectedAlarm_Click(sender As Object, e As EventArgs) Handles Menu_ResetSelectedAlarm.Click
        Dim CurrentDgv As DataGridView = ContextMenu_GridPreVol.SourceControl
        ResetSelectedAlarmInGrid(CurrentDgv)
    End Sub

    Private Sub Menu_ResetAllAlarms_Click(sender As Object, e As EventArgs) Handles Menu_ResetAllAlarms.Click
        Dim CurrentDgv As DataGridView = ContextMenu_GridPreVol.SourceControl
        ResetAllAlarmsInGrid(CurrentDgv)
    End Sub

    ''' <summary>
    ''' Base widths are scaled by the screen ratio, so a ratio of 1.5 turns the 70-pixel column into
    ''' 105.
    ''' </summary>
    Private Sub SetDgvColWidth(ByRef Dgv As DataGridView)
        Dgv.Columns.Item(1).Width = CInt(70 * PublicVar_C.MySetting.ScreenRatio)
        Dgv.Columns.Item(2).Width = CInt(35 * PublicVar_C.MySetting.ScreenRatio)
        Dgv.Columns.Item(6).Width = CInt(55 * PublicVar_C.MySetting.ScreenRatio)
        Dgv.Columns.Item(7).Width = CInt(75 * PublicVar_C.MySetting.ScreenRatio)
    End Sub

    Private Sub Menu_EditSecInfo_Click(sender As Object, e As EventArgs) Handles Menu_EditSecInfo.Click
        Dim symbolColIdx As Integer = Get_ColumnNum("Symbol", Dgv_Alert_PreMKT)
        ' The symbol cell holds the symbol, a line break and the company name, so only the text
        ' before the line break is kept. The security is passed as Nothing, leaving EditSecInfo to
        ' work from the symbol.
        Dim symbol As String = Dgv_Alert_PreMKT.SelectedRows.Item(0).Cells.Item(symbolColIdx).Value.ToString
        Dim symbolEndIdx As Integer = symbol.IndexOf(vbCrLf)
        If symbolEndIdx > 0 Then symbol = symbol.Substring(0, symbolEndIdx)
        Dim thisSec As SecurityClass = Nothing
        EditSecurityInfo.EditSecInfo(thisSec, symbol)
    End Sub

    Private Sub Menu_SavePreMktVolToCSVFile_Click(sender As Object, e As EventArgs) Handles Menu_SavePreMktVolToCSVFile.Click
        Dim SFD = PublicVar_C.MainForm_ATM.SaveFileDialog1
        SFD.Filter = "TXT Files (*.csv)|*.csv"
        SFD.InitialDirectory = PublicVar_C.DataDir_C & "\Alerts\SavedFiles"
        SFD.FileName = ""
        If SFD.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
            SaveDgvListToCSV(SFD.FileName, Dgv_Alert_PreMKT, False)
        End If
        ' Only the local reference is cleared. The dialog belongs to the main form and is reused.
        SFD = Nothing
    End Sub



    Private Sub Dgv_Alert_PreMKTVol_CellPainting(sender As Object, e As DataGridViewCellPaintingEventArgs) Handles Dgv_Alert_PreMKT.CellPainting
        ProcessDgvCellPainting(Dgv_Alert_PreMKT, e, Color.White, Color.Gray)
    End Sub

    Private Sub Menu_ChartMulti_PreMKTVol_Click(sender As Object, e As EventArgs) Handles Menu_ChartMulti_PreMKTVol.Click
        ShowListInChartMulti(Dgv_Alert_PreMKT)
    End Sub

    Private Sub Dgv_Alert_PreMKT_DataError(sender As Object, e As DataGridViewDataErrorEventArgs) Handles Dgv_Alert_PreMKT.DataError
        ' Grid data errors are reported with the grid tag and the cell position rather than
        ' raised.
        ShowErrorMsg("The error is from PreMkt dgv tag=" & Dgv_Alert_PreMKT.Tag.ToString & vbCrLf & "Row:" & e.RowIndex & " Col:" & e.ColumnIndex & " " & e.Exception.ToString)
    End Sub
End Class
