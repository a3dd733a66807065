''' <summary>
''' Parses fundamental-data messages from the server into the shared SecurityClass objects, then
''' refreshes the open charts, grids, detail windows and edit form that show those securities.
''' ProcessFundamentalMsg_MultSymbol splits a batch into lines and hands each one to
''' ProcessFundamentalMsg. That method fills one security from fixed comma-field positions, records
''' its short ticker and sector names in shared collections, and then queues the UI_ handlers
''' through MainForm_ATM.BeginInvoke with the symbol as the sender. The handlers and
''' UpdateGridFDData run on the form's thread and read the security back with GetSecurityFromSymbol.
''' </summary>
Module FD_C
    Public Sub ProcessFundamentalMsg_MultSymbol(ByVal MsgBody As String, ByVal IsSecList As Boolean)
        ' Lines are separated by "^^^^^". StringSplitOptions.None keeps empty entries, such as one
        ' after a trailing separator; they are skipped at the length check below.
        Dim MsgLines() As String = MsgBody.Split({"^^^^^"}, StringSplitOptions.None)
        Dim i As Integer
        If IsSecList Then
            ' BeginInvoke only queues the call on the main form's thread and does not wait for it.
            ' The progress maximum is the raw entry count, so it includes any empty entries.
            PublicVar_C.MainForm_ATM.BeginInvoke(New EventHandler(AddressOf DataCommWithServer_DC.SetLogProgressBarMax), MsgLines.Count.ToString())
        End If

        For i = 0 To MsgLines.Length - 1
            If IsSecList Then
                If i Mod 500 = 0 Then
                    PublicVar_C.MainForm_ATM.BeginInvoke(New EventHandler(AddressOf DataCommWithServer_DC.SetLogProgressBarValue), i)
                End If
            End If
            If MsgLines(i).Length > 0 Then
                ProcessFundamentalMsg(MsgLines(i), IsSecList)
            End If
        Next
    End Sub
    Public Sub ProcessFundamentalMsg(ByVal LineStr As String, ByVal IsSecList As Boolean)
        ' Positions in this array are fixed, and every assignment below depends on them. Fields 0
        ' to 95 are required, and fields 96 to 122 are read only when the line is long enough.
        Dim LineArrary() As String = Split(LineStr, PublicVar_C.SepComma)
        Try
            Dim i, Cnt As Integer
            Dim Symbol As String
            If LineArrary.Length <= 3 Then Exit Sub
            If LineArrary(1) = "Not Found" Then Exit Sub
            ' UBound is the last index, so at least 96 fields (indexes 0 to 95) are needed. A
            ' shorter line is dropped without changing the security.
            If UBound(LineArrary) < 95 Then Exit Sub

            Symbol = LineArrary(0)
            If InStr(Symbol, "GPM") > 0 Or InStr(Symbol, "KALO") > 0 Then
                iiii = 1
            End If
            ' The exchange of this object, not a field of the line, decides the CA/US branches
            ' below, so it must already be set when the line arrives.
            Dim Sec As SecurityClass = PublicVar_C.GetSecurityFromSymbol(Symbol, True)

            Dim SedarList As Collection
            ' Any exchange other than "US" falls back to the CA sector list.
            If Sec.ExChange = "CA" Then
                SedarList = PublicVar_C.SectorServerList_CA
            ElseIf Sec.ExChange = "US" Then
                SedarList = PublicVar_C.SectorServerList_US
            Else
                SedarList = PublicVar_C.SectorServerList_CA
            End If

            With Sec
                .SecurityType = LineArrary(1)
                .TickerLong = LineArrary(2)
                .TickerShort = LineArrary(3)
                If Sec.ExChange = "CA" Then
                    ' The ticker list is shared, so it is locked while checked and updated. It
                    ' maps short ticker to full symbol, and when two symbols share a short ticker
                    ' the first one added keeps the entry.
                    SyncLock PublicVar_C.CA_TickerList.SyncRoot
                        If PublicVar_C.CA_TickerList.Contains(Sec.TickerShort) = False Then
                            PublicVar_C.CA_TickerList.Add(Sec.TickerShort, Symbol)
                        End If
                    End SyncLock
                End If

                .SubExChange = LineArrary(4)
                ' "&amp;" entities in the company name are turned back into "&".
                .CompanyName = LineArrary(5).Replace("&amp;", "&")
                If .CompanyName Is Nothing Then .CompanyName = ""
                .OtherSymbol = LineArrary(6)
                .CompanyWebSite = LineArrary(7)
                .L1Info = LineArrary(8)
                ' Price, OS and other IsNumeric-guarded fields are only overwritten when numeric,
                ' so a blank field keeps the previous value.
                If IsNumeric(LineArrary(9)) Then
                    .LastPrice = LineArrary(9)
                    If .LastPrice = 0 Then iiii = 1
                End If

                .Volume = LineArrary(10)
                .Close_PreDay = LineArrary(11)
                .Change = LineArrary(12)

                ' Field 13 is not read.
                .LastPrice_Ext = LineArrary(14)
                .Change_Ext = LineArrary(15)
                .ChgPct_Ext = LineArrary(16)
                If IsNumeric(LineArrary(17)) Then .OS = LineArrary(17)
                .OSUpdateTime = LineArrary(18)
                .FS = LineArrary(19)
                .InsiderHoldPct = LineArrary(20)
                .InstituteHoldPct = LineArrary(21)
                .Shortable = LineArrary(22)
                .ShortFloatPct = LineArrary(23)
                .ShortRatio = LineArrary(24)
                .NewCashLiabilityDate = LineArrary(25)
                .NewCashAfterSedar = LineArrary(26)
                .NewLiabilitesAfterSedar = LineArrary(27)


                ' Fields 28 to 32 fill the nested Sedar record, and fields 34 to 39 fill the
                ' finished and unfinished PP records.
                With .Sedar
                    .SedarDate = LineArrary(28)
                    .CashEquivalent = LineArrary(29)
                    .CashAsset = LineArrary(30)
                    .TotalAsset = LineArrary(31)
                    .Liabilities = LineArrary(32)
                End With
                If IsNumeric(LineArrary(33)) Then .AtomAssetsRate = LineArrary(33)

                With .PPFinished
                    .PPClosedDate = LineArrary(34)
                    .PPPrice = LineArrary(35)
                    .PPShares = LineArrary(36)
                End With
                With .PPUnfinished
                    .PPNewsDate = LineArrary(37)
                    .PPPrice = LineArrary(38)
                    .PPShares = LineArrary(39)
                End With
                .SectorAtom = LineArrary(40)
                .SectorServer = LineArrary(41)
                ' Translation happens before the DDCompleted copy and before the sector lists are
                ' filled, so in Chinese mode those lists hold translated names.
                If User.Language = "Chinese" Then
                    .SectorServer = Translation_SectorServer.GetSectorChineseName(.SectorServer)
                    .SectorAtom = Translation_SectorServer.GetSectorChineseName(.SectorAtom)
                End If
                .ServerNotes = LineArrary(42)
                .BigPlayer = LineArrary(43)

                If IsNumeric(LineArrary(44)) Then .InsiderTopFilerVolume = LineArrary(44)
                If IsNumeric(LineArrary(45)) Then .InsiderTradePrice = LineArrary(45)
                .InsiderTopFilerDate = LineArrary(46)

                .LoopScanEnabled = LineArrary(47)
                .ContactCompanyDate = LineArrary(48)
                .DDCompleted = LineArrary(49)

                .BarBreak_Weekly.DnBarNum = LineArrary(50)
                .BarBreak_Weekly.UpBarNum = LineArrary(51)
                .BarBreak_Daily.DnBarNum = LineArrary(52)
                .BarBreak_Daily.UpBarNum = LineArrary(53)

                .Earnings_Date = LineArrary(54)
                .IPO_Date = LineArrary(55)

                .AtomRelated = LineArrary(56)
                .SysInfo = LineArrary(57)
                .Last10DaysVolAvg = LineArrary(58)
                .Last30DaysVolAvg = LineArrary(59)
                .Close_WeekAgo = LineArrary(60)
                .High_WeekAgo = LineArrary(61)
                .Low_WeekAgo = LineArrary(62)
                ' The Perform_ fields use CSng with no IsNumeric check. A non-numeric value raises
                ' an exception, and the catch below then abandons everything after this point,
                ' including the Got_ flags.
                .Perform_Week = CSng(LineArrary(63))
                .Close_2WeekAgo = LineArrary(64)
                .High_2WeekAgo = LineArrary(65)
                .Low_2WeekAgo = LineArrary(66)
                .Perform_2Week = CSng(LineArrary(67))
                .Close_MonthAgo = LineArrary(68)
                .High_MonthAgo = LineArrary(69)
                .Low_MonthAgo = LineArrary(70)
                .Perform_Month = CSng(LineArrary(71))
                .Close_3MonthAgo = LineArrary(72)
                .High_3MonthAgo = LineArrary(73)
                .Low_3MonthAgo = LineArrary(74)
                .Perform_3Month = CSng(LineArrary(75))
                .Close_6MonthAgo = LineArrary(76)
                .High_6MonthAgo = LineArrary(77)
                .Low_6MonthAgo = LineArrary(78)
                .Perform_6Month = CSng(LineArrary(79))
                .Close_52Week = LineArrary(80)
                .High_52Week = LineArrary(81)
                .Low_52Week = LineArrary(82)
                .Perform_Year = CSng(LineArrary(83))
                .Close_CalendarYear = LineArrary(84)
                .High_CalendarYear = LineArrary(85)
                .Low_CalendarYear = LineArrary(86)
                .Perform_YTD = CSng(LineArrary(87))
                .Country = LineArrary(88)
                .InMainExchange = LineArrary(89)
                .EmplyeesNum = LineArrary(90)
                .HQLocation = LineArrary(91)
                .PhoneNum = LineArrary(92)

                .KeyManagementList = LineArrary(93)
                ' A "~" in the description becomes ",".
                .Description = Replace(LineArrary(94), "~", ",")
                If .Description Is Nothing Then .Description = ""
                .Description_Atom = LineArrary(95)

                ' Optional trailing groups are read by line length: at least 100, 114, 120 and 123
                ' fields. When present, fields 96 to 99 replace the bar-break counts taken from
                ' fields 50 to 53.
                If LineArrary.Length >= 100 Then
                    .BarBreak_Daily.DnBarNum = LineArrary(96)
                    .BarBreak_Daily.UpBarNum = LineArrary(97)
                    .BarBreak_Weekly.DnBarNum = LineArrary(98)
                    .BarBreak_Weekly.UpBarNum = LineArrary(99)
                End If

                ' Example: a 114-field line reads indexes 100 to 113 here but skips the news and
                ' RS groups, which leaves those values as they were.
                If LineArrary.Length >= 114 Then
                    .DailyAvg5Current = LineArrary(100)
                    .WeeklyAvg5Current = LineArrary(101)
                    .DailyAvg15Current = LineArrary(102)
                    .WeeklyAvg15Current = LineArrary(103)
                    .DailyAvg50Current = LineArrary(104)
                    .WeeklyAvg50Current = LineArrary(105)
                    .DailyAvg120Current = LineArrary(106)
                    .WeeklyAvg120Current = LineArrary(107)
                    .DailyAvg200Current = LineArrary(108)
                    .WeeklyAvg200Current = LineArrary(109)
                    .Last10DaysBarAvgLength = LineArrary(110)
                    .Last30DaysBarAvgLength = LineArrary(111)
                    .BarBreak_Daily.Last10BarAvgLength = LineArrary(112)
                    .BarBreak_Weekly.Last10BarAvgLength = LineArrary(113)
                End If
                If Symbol = "CA.SOU" Then iiii = 1
                If LineArrary.Length >= 120 Then
                    .LatestNews.NewsAge = LineArrary(114)
                    .LatestNews.TimePublished = LineArrary(115)
                    ' "^^" inside the news title stands for a comma and is restored here.
                    .LatestNews.NewsTitle = LineArrary(116).Replace("^^", ",")
                    .LatestNews.NewsLink = LineArrary(117)
                    .LatestNews.NewsFileName = LineArrary(118)

                    ' A non-numeric completion date is stored as 0 rather than left unchanged.
                    If IsNumeric(LineArrary(119)) Then
                        .DDCompletedDate = LineArrary(119)
                    Else
                        iiii = 1
                        .DDCompletedDate = 0
                    End If
                    If LineArrary.Length >= 123 Then
                        .RS_PlanRatio = LineArrary(120)
                        .RS_PlanDate = LineArrary(121)
                        .RS_SourceType = LineArrary(122)
                    End If
                End If


            End With

            ' When due diligence is marked complete, the server sector is replaced by the atom
            ' sector, so both sector loops below see the same names.
            If Sec.DDCompleted = True Then Sec.SectorServer = Sec.SectorAtom

            ' These flags are set only after every field parsed. UI_ShowFDInfoInFrmEdit checks
            ' Got_FD_Info before filling the edit form.
            Sec.Got_FD_Info = True
            Sec.Got_FDDetail_Info = True
            ' Sector strings hold several names joined by "^^". For example, "Gold ^^ Silver" adds
            ' "Gold" and "Silver" to SectorAtomList. Each name is used as its own key, so repeats
            ' are skipped, and blank names after trimming are ignored.
            Dim tempList() As String = Split(Sec.SectorAtom, "^^")
            Cnt = tempList.Length - 1
            If tempList.Length > 0 Then
                Dim temsector As String
                For i = 0 To Cnt
                    temsector = tempList(i).Trim
                    If temsector.Length > 0 Then
                        If SectorAtomList.Contains(temsector) = False Then
                            SectorAtomList.Add(temsector, temsector)
                        End If
                    End If
                Next
            End If
            tempList = Split(Sec.SectorServer, "^^")
            If tempList.Length > 0 Then
                Dim temsector As String
                Cnt = tempList.Length - 1
                For i = 0 To Cnt
                    temsector = tempList(i).Trim
                    ' A leading "And " is stripped, so "Gold^^And Silver" adds "Gold" and "Silver"
                    ' to the exchange's sector list.
                    If Left(temsector, 4) = "And " Then temsector = Mid(temsector, 5)
                    If SedarList.Contains(temsector) = False And temsector.Length > 0 Then
                        SedarList.Add(temsector, temsector)
                    End If
                Next
            End If

            ' The UI is refreshed only once startup is finished and only for single updates, not
            ' during a bulk security-list load. The four handlers receive the symbol as their
            ' sender argument.
            If PublicVar_C.InitializeFinished = True And IsSecList = False Then
                PublicVar_C.MainForm_ATM.BeginInvoke(New EventHandler(AddressOf UI_ShowTxtInfoInDetailFrm), Symbol)
                PublicVar_C.MainForm_ATM.BeginInvoke(New EventHandler(AddressOf UI_ShowFDInfoInFrmEdit), Symbol)
                PublicVar_C.MainForm_ATM.BeginInvoke(New EventHandler(AddressOf UI_ShowFDInfoInCharts), Symbol)
                PublicVar_C.MainForm_ATM.BeginInvoke(New EventHandler(AddressOf UI_ShowFDInfoInGrids), Symbol)
            End If
        Catch ex As Exception
            ' Any exception shows the failing raw line, which makes it possible to see which field
            ' position broke.
            MessageBox.Show("Sub ProcessFundamentalMsg" & vbCrLf & "LineStr= " & LineStr & vbCrLf & ex.ToString)
        End Try
    End Sub

    ''' <summary>
    ''' The symbol comes back from the sender passed to BeginInvoke.
    ''' </summary>
    Public Sub UI_ShowFDInfoInCharts(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim Symbol As String = sender.ToString
        Dim i As Integer
        Dim Sec As SecurityClass = GetSecurityFromSymbol(Symbol, False)
        Dim chartKey As CandleChart
        ' allChartList is walked from 1 to Count, the indexing a VB Collection uses. Every chart
        ' showing this symbol gets the new data.
        For i = 1 To allChartList.Count
            chartKey = allChartList(i)
            If chartKey.Symbol = Symbol Then
                ChartDrawing.ShowFDInfoInChart(chartKey, Sec)
            End If
        Next
    End Sub
    ''' <summary>
    ''' The symbol is read, but every grid in both lists is fully rescanned, not just the row for
    ''' this symbol.
    ''' </summary>
    Public Sub UI_ShowFDInfoInGrids(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim Symbol As String = sender.ToString
        If Symbol = "FRZA" Then iiii = 1
        Dim Sec As SecurityClass = GetSecurityFromSymbol(Symbol, False)
        Dim ServerData As Windows.Forms.DataGridView
        For Each ServerData In PublicVar_C.GridList_UpdateRT
            UpdateGridFDData(ServerData)
        Next
        For Each ServerData In PublicVar_C.GridList_NoneUpdateRT
            UpdateGridFDData(ServerData)
        Next
    End Sub

    ''' <summary>
    ''' Looks up columns by header text and then rewrites the fundamental columns of every row from
    ''' that row's security.
    ''' </summary>
    Public Sub UpdateGridFDData(ByRef Grid As DataGridView)
        Dim i As Integer
        Dim Symbol As String
        Dim ColIndex_Symbol, ColIndex_News, ColIndex_SectorServer, ColIndex_OS, ColIndex_FS, ColIndex_InsiderInfo As Integer
        Dim ColIndex_Status, ColIndex_Ir, ColIndex_CP, ColIndex_Cash, ColIndex_Liabilities, ColIndex_InsiderTopFiler As Integer
        Dim ColIndex_EarningsDate, ColIndex_Note, ColIndex_DDCompletedDate As Integer
        Dim NewsAge As Integer
        Dim NewColor As Color

        ' -2 marks a column the grid lacks, and every write below is guarded by a check of >= 0.
        ' ColIndex_Symbol has no such marker and stays 0 when no Symbol header exists.
        ColIndex_News = -2
        ColIndex_SectorServer = -2
        ColIndex_OS = -2
        ColIndex_FS = -2
        ColIndex_InsiderInfo = -2
        ColIndex_Status = -2
        ColIndex_Ir = -2
        ColIndex_CP = -2
        ColIndex_Cash = -2
        ColIndex_Liabilities = -2
        ColIndex_InsiderTopFiler = -2
        ColIndex_EarningsDate = -2
        ColIndex_Note = -2
        ColIndex_DDCompletedDate = -2
        Dim strColumnHeader As String
        Dim Ele As Single
        Dim Sec As SecurityClass

        ' Search grids are left untouched by this refresh.
        If Grid.Tag.ToString = "Dgv_SecSearch" Then
            iiii = 1
            Exit Sub
        End If
        For i = 0 To Grid.ColumnCount - 1
            ' Headers are upper-cased before comparison, so "cash(k$)" and "CASH(K$)" both match.
            ' When two columns share a header, the rightmost one wins.
            strColumnHeader = Grid.Columns(i).HeaderText.ToUpper
            If strColumnHeader = "Symbol".ToUpper Then
                ColIndex_Symbol = i
            ElseIf strColumnHeader = "News".ToUpper Then
                ColIndex_News = i
            ElseIf strColumnHeader = "Status".ToUpper Then
                ColIndex_Status = i
            ElseIf strColumnHeader = "I" Then
                ColIndex_InsiderInfo = i
            ElseIf strColumnHeader = "SectorServer".ToUpper Or strColumnHeader = "SectorS".ToUpper Then
                ColIndex_SectorServer = i
            ElseIf strColumnHeader = "OS(M)".ToUpper Or strColumnHeader = "OS".ToUpper Then
                ColIndex_OS = i
            ElseIf strColumnHeader = "FS(M)".ToUpper Or strColumnHeader = "FS".ToUpper Then
                ColIndex_FS = i
            ElseIf strColumnHeader = "C/P" Then
                ColIndex_CP = i
            ElseIf strColumnHeader = "Cash".ToUpper Or _
                strColumnHeader = "Cash(k$)".ToUpper Then
                ColIndex_Cash = i
            ElseIf strColumnHeader = "Liabilities".ToUpper Or _
                strColumnHeader = "Liabilities(k$)".ToUpper Or _
                strColumnHeader = "LIABILITY" Or _
                strColumnHeader = "LIABILITY(K$)" Then
                ColIndex_Liabilities = i
            ElseIf strColumnHeader = "CashValue".ToUpper Or strColumnHeader = "CashValue($)".ToUpper Then
                ColIndex_Ir = i
            ElseIf strColumnHeader = "EarningsDate".ToUpper Or strColumnHeader = "ERDate".ToUpper Then
                ColIndex_EarningsDate = i
            ElseIf strColumnHeader = "Note".ToUpper Or strColumnHeader = "Notes".ToUpper Then
                ColIndex_Note = i
            ElseIf strColumnHeader = "DDCompletedDate".ToUpper Then
                ColIndex_DDCompletedDate = i
            End If
        Next

        Try
            If Grid.RowCount > 0 Then
                If Grid.Tag.ToString = "Dgv_WatchListOrSector" Then
                    iiii = 1
                End If
                For i = 0 To Grid.Rows.Count - 1
                    If i = 127 Then iiii = 1
                    If i = Grid.RowCount - 1 Then iiii = 1
                    ' The For bound was evaluated once at the start, so this check exits if rows
                    ' were removed while the loop ran.
                    If i >= Grid.RowCount Then Exit For

                    ' Rows with an empty symbol cell, and symbols with no known security, are
                    ' skipped.
                    If Grid(ColIndex_Symbol, i).Value Is Nothing Then Continue For
                    Symbol = GetCellContentInDgvRow(Grid, i, "Symbol", ColIndex_Symbol)

                    Sec = GetSecurityFromSymbol(Symbol, False)
                    If Sec Is Nothing Then Continue For

                    With Sec
                        Dim CoName As String = ""
                        If Sec.CompanyName IsNot Nothing Then
                            CoName = Sec.CompanyName
                        Else
                            CoName = ""
                        End If

                        If ColIndex_Symbol >= 0 Then
                            If Grid.Tag <> "Dgv_Alert_User" Then
                                If Grid.Tag.ToString <> "Dgv_SecSearch" Then
                                    ' The symbol cell shows the symbol and company name on two
                                    ' lines. Alert grids keep their own symbol text.
                                    Grid(ColIndex_Symbol, i).Value = Sec.Symbol & vbCrLf & CoName
                                End If
                            End If
                        End If
                        If ColIndex_SectorServer >= 0 Then Grid(ColIndex_SectorServer, i).Value = GetSectorS(Sec)

                        If ColIndex_Status >= 0 Then
                            Grid(ColIndex_Status, i).Value = Sec.L1Info
                        End If

                        If ColIndex_News >= 0 Then
                            If Sec.LatestNews IsNot Nothing Then
                                If Sec.LatestNews.NewsTitle IsNot Nothing Then
                                    ' Only news up to 10 days old is shown. Cells for older news
                                    ' keep whatever they held before.
                                    If Sec.LatestNews.NewsAge <= 10 Then
                                        If Sec.LatestNews.TimePublished.Length > 0 Then
                                            ' Characters 12 and 13 of the publish time are read as
                                            ' an hour. A non-numeric value makes CInt throw and
                                            ' ends this grid's refresh through the catch.
                                            Dim Hr1 As Integer = CInt(Mid(Sec.LatestNews.TimePublished, 12, 2))
                                            NewsAge = Sec.LatestNews.NewsAge
                                            ' Age 0, or age 1 published at hour 15 or later, is
                                            ' brown. Ages 4 to 10 are dark green. The rest, age 1
                                            ' before hour 15 and ages 2 to 3, are dark orange.
                                            If NewsAge = 0 Or (NewsAge = 1 And Hr1 >= 15) Then
                                                NewColor = Color.Brown
                                            ElseIf NewsAge > 3 Then
                                                If NewsAge <= 10 Then
                                                    NewColor = Color.DarkGreen
                                                Else
                                                    NewColor = Color.DarkBlue
                                                End If
                                            Else
                                                NewColor = Color.DarkOrange
                                            End If
                                            Grid(ColIndex_News, i).Style.BackColor = NewColor
                                            Grid(ColIndex_News, i).Value = Sec.LatestNews.NewsTitle
                                            Grid(ColIndex_News, i).ToolTipText = Sec.LatestNews.TimePublished & vbCrLf & Sec.LatestNews.NewsTitle
                                        End If
                                    End If

                                End If
                            End If
                        End If

                        If Grid.Tag.ToString = "Dgv_SecSearch" Then
                            If ColIndex_InsiderInfo >= 0 Then
                                Grid(ColIndex_InsiderInfo, i).Value = Sec.InsiderTopFilerVolume
                            End If
                            If ColIndex_OS >= 0 Then Grid(ColIndex_OS, i).Value = Sec.OS
                            If ColIndex_FS >= 0 Then Grid(ColIndex_FS, i).Value = Sec.FS
                            If ColIndex_CP >= 0 Then Grid(ColIndex_CP, i).Value = Format(Sec.CashValueRatio, "0.0")
                            If ColIndex_Cash >= 0 Then Grid(ColIndex_Cash, i).Value = Sec.Cash
                            If ColIndex_Liabilities >= 0 Then Grid(ColIndex_Liabilities, i).Value = Sec.Liabilities
                            If ColIndex_Ir >= 0 Then Grid(ColIndex_Ir, i).Value = Sec.CashValue
                        Else
                            If ColIndex_InsiderInfo >= 0 Then Grid(ColIndex_InsiderInfo, i).Value = InsiderTrading.GetInsiderVolStr(Sec)
                            ' OS and FS are shown in millions. For example, 12,345,678 becomes
                            ' "12.3".
                            If ColIndex_OS >= 0 Then Grid(ColIndex_OS, i).Value = Format(Sec.OS / 1000000, "0.0")
                            If ColIndex_FS >= 0 Then Grid(ColIndex_FS, i).Value = Format(Sec.FS / 1000000, "0.0")
                            If ColIndex_CP >= 0 Then Grid(ColIndex_CP, i).Value = Format(Sec.CashValueRatio, "0.0")
                            ' Cash and liabilities are shown in thousands with grouping. For
                            ' example, 2,500,000 becomes "$2,500".
                            If ColIndex_Cash >= 0 Then Grid(ColIndex_Cash, i).Value = "$" & Format(Sec.Cash / 1000.0F, "##,##0")
                            If ColIndex_Liabilities >= 0 Then Grid(ColIndex_Liabilities, i).Value = "$" & Format(Sec.Liabilities / 1000.0F, "##,##0")
                            If ColIndex_Ir >= 0 Then
                                Grid(ColIndex_Ir, i).Value = FormatPrice(Sec.CashValue.ToString)
                            End If
                            If ColIndex_DDCompletedDate >= 0 Then
                                Grid(ColIndex_DDCompletedDate, i).Value = Sec.DDCompletedDate.ToString
                            End If
                        End If

                        If ColIndex_EarningsDate >= 0 Then
                            Grid(ColIndex_EarningsDate, i).Value = Sec.Earnings_Date
                        End If

                        ' User notes come first, followed by server notes after a comma. When
                        ' there are no user notes, only the server notes are shown. Line breaks
                        ' become spaces so the cell stays on one line.
                        If ColIndex_Note >= 0 Then
                            Dim txtNote As String = ""
                            If Sec.UserNotes IsNot Nothing AndAlso Sec.UserNotes.Length > 0 Then
                                txtNote = Sec.UserNotes
                                If Sec.ServerNotes IsNot Nothing Then
                                    If Sec.ServerNotes.Length > 0 Then
                                        txtNote = txtNote & "," & Sec.ServerNotes
                                    End If
                                End If
                            Else
                                If Sec.ServerNotes IsNot Nothing Then
                                    If Sec.ServerNotes.Length > 0 Then
                                        txtNote = Sec.ServerNotes
                                    End If
                                End If
                            End If
                            txtNote = txtNote.Replace(vbCrLf, " ")
                            Grid(ColIndex_Note, i).Value = txtNote
                        End If
                    End With

                Next
            End If
        Catch ex As Exception
            ' An error on any row stops the rest of that grid. The message names the grid by its
            ' tag.
            ShowErrorMsg("The error is from Sub UpdateGridFDData tag=" & Grid.Tag.ToString & vbCrLf & ex.Message)
        End Try
    End Sub
    Public Sub UI_ShowTxtInfoInDetailFrm(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim Symbol As String = sender.ToString
        Dim Sec As SecurityClass = GetSecurityFromSymbol(Symbol, False)
        Dim i As Integer
        ' Slots 0 to FormDetailNum - 1 are checked, and each open detail window showing this
        ' symbol is refreshed.
        For i = 0 To User.FormDetailNum - 1
            If CtrlDetailWindow IsNot Nothing Then
                If CtrlDetailWindow(i) IsNot Nothing Then
                    If Sec.Symbol = CtrlDetailWindow(i).MySymbol Then
                        CtrlDetailWindow(i).ShowSecurityTXTInfo(Sec)
                    End If
                End If
            End If
        Next
    End Sub
    Public Sub UI_ShowFDInfoInFrmEdit(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim Symbol As String = sender.ToString
        Dim Sec As SecurityClass
        ' The edit form is filled only when it shows this symbol, is visible, is not already being
        ' edited, and the security has fundamental data.
        If Symbol = Frm_EditSecInfo.Txt_Symbol.Text.Trim Then
            If Frm_EditSecInfo.InEditing = False Then
                Sec = GetSecurityFromSymbol(Symbol, False)
                If Sec IsNot Nothing Then
                    If Sec.Got_FD_Info = True And Frm_EditSecInfo.Visible = True Then
                        Frm_EditSecInfo.ShowSecurityTXTInfo_FrmEdit(Sec)
                        ' Setting InEditing means later messages for this symbol skip the form
                        ' until InEditing becomes False again, so the user's edits are not
                        ' overwritten.
                        Frm_EditSecInfo.InEditing = True
                    End If
                End If
            End If
        End If
    End Sub
End Module
