''' <summary>
''' Keeps the watch-list file and the security flags that depend on it, and opens the watch-list
''' panel to add a symbol. The file holds one line per list, with a list type and pipe-separated
''' symbols joined by PublicVar_C.SepCaret4. FixWatchListFile rewrites that file in place, and
''' GetSecurityInWatchList reads it to mark each listed security as being in a system list or a user
''' list. WatchListFile must name the file first; if it is missing, both routines return without
''' doing anything. AddChartSymbolToWatchList stores the pending symbol on Panel_WatchList and then
''' shows the panel with its OK and Cancel buttons and the chosen list type.
''' </summary>
Module WatchList
    Public WatchListFile As String = ""
    Sub FixWatchListFile()
        Dim allLine() As String, StrArr() As String, S As String
        Dim A As Integer
        Dim outF As IO.StreamWriter
        If Not IO.File.Exists(WatchListFile) Then
            Exit Sub
        End If
        ' All lines are read before the writer opens, because opening with append False truncates
        ' the file at once.
        allLine = IO.File.ReadAllLines(WatchListFile)
        outF = New IO.StreamWriter(WatchListFile, False)

        For A = 0 To allLine.Length - 1
            ' NUL characters are removed from every kept line, so the rewritten file no longer has
            ' them.
            allLine(A) = allLine(A).Replace(Chr(0), "")
            If allLine(A).Trim.Length = 0 Then
                Continue For
            End If
            StrArr = Split(allLine(A), PublicVar_C.SepCaret4)
            ' Lines of type "ER_Today" or "ER_OneWeek" are dropped from the file; neither type is
            ' in the system list checked by GetSecurityInWatchList.
            If StrArr(0) = "ER_Today" Or StrArr(0) = "ER_OneWeek" Then
                iiii = 1
                Continue For
            End If
            outF.WriteLine(allLine(A))
        Next
        outF.Flush()
        outF.Close()
    End Sub
    ''' <summary>
    ''' Each line is a list type and its symbols, joined by PublicVar_C.SepCaret4. Lines with no
    ''' separator or an empty type are skipped. Flags are only set here, never cleared.
    ''' </summary>
    Sub GetSecurityInWatchList()
        Dim allLine() As String, StrArr() As String, S As String
        Dim StrArr2() As String
        Dim A As Integer, B As Integer, C As Integer
        Dim ListType As String, mSecurity As SecurityClass


        If Not IO.File.Exists(WatchListFile) Then
            Exit Sub
        End If
        allLine = IO.File.ReadAllLines(WatchListFile)
        For A = 0 To allLine.Length - 1
            S = allLine(A).Trim
            If S.Length = 0 Then
                Continue For
            End If
            If Not InStr(S, PublicVar_C.SepCaret4) > 0 Then
                Continue For
            End If
            StrArr = Split(S, PublicVar_C.SepCaret4)

            ListType = StrArr(0)
            If ListType.Length <= 0 Then
                Continue For
            End If
            ' StrArr(1) always exists here because lines without the separator were skipped above.
            If StrArr(1).Length > 0 Then
                StrArr2 = Split(StrArr(1), PublicVar_C.SepPipe)
                Dim AllStock As New List(Of String)
                For B = 0 To StrArr2.Length - 1
                    Dim Symbol As String = StrArr2(B).Trim

                    If Symbol.Length > 0 Then
                        ' Text from the first "*" on is cut off: for "ABC*2", InStr gives 4 and
                        ' Substring(0, 3) leaves "ABC".
                        C = InStr(Symbol, "*")
                        If C > 0 Then
                            Symbol = Symbol.Substring(0, C - 1)
                        End If
                        ' AllStock is rebuilt for each line, so duplicates are skipped only within
                        ' one list and a symbol can still appear in several lists.
                        If Not AllStock.Contains(Symbol) Then
                            AllStock.Add(Symbol)
                            mSecurity = GetSecurityFromSymbol(Symbol, True)
                            If Not mSecurity Is Nothing Then
                                ' These eight types count as system lists and any other type as a
                                ' user list, so a symbol found in both kinds ends with both flags
                                ' set.
                                If ListType = "RecentTopGain_US" Or ListType = "RecentTopGain_CA" Or ListType = "RecentTopLoss_US" Or ListType = "RecentTopLoss_CA" _
                                    Or ListType = "NewStocks" _
                                    Or ListType = "ER_In1day" Or ListType = "ER_In2days" Or ListType = "ER_In1Week" Then
                                    mSecurity.InWatchListSystem = True
                                Else
                                    mSecurity.InWatchListUser = True
                                End If
                            Else
                                Symbol = Symbol
                            End If

                        End If
                    End If
                Next '<---- Next B
                AllStock.Clear()
                AllStock = Nothing
            End If


        Next

    End Sub
    Sub AddChartSymbolToWatchList(ByVal Symbol As String, ByVal ListType As String)
        Panel_WatchList.Symbol_AddToWatchList = Symbol
        ShowPanelWatchListOrMySectorToAddSymbol(ListType)

    End Sub
    Sub ShowPanelWatchListOrMySectorToAddSymbol(ByVal ListType As String)
        ' A Nothing or empty pending symbol leaves the panel as it is.
        If Panel_WatchList.Symbol_AddToWatchList Is Nothing Then
            Exit Sub
        End If
        If Panel_WatchList.Symbol_AddToWatchList.Length = 0 Then
            Exit Sub
        End If
        With Panel_WatchList
            ' In separate-window mode the panel fills Frm_WatchList; otherwise that form is hidden
            ' and the panel fills MainForm_ATM.Panel_Main and is brought to the front.
            If .SeparateWindow Then
                If Not .Visible Then .Visible = True
                .Parent = Frm_WatchList
                .Dock = DockStyle.Fill
                If Not Frm_WatchList.Visible Then
                    Frm_WatchList.Visible = True
                End If
                Frm_WatchList.BringToFront()
            Else
                If Frm_WatchList.Visible Then
                    Frm_WatchList.Visible = False
                End If
                .Parent = MainForm_ATM.Panel_Main
                If Not .Visible Then .Visible = True
                .Dock = DockStyle.Fill
                .BringToFront()
            End If
            .Btn_AddToWatchList_Cancel.Visible = True
            .Btn_AddToWatchList_OK.Visible = True
            ' Setting the combo text preselects the list that the symbol is to be added to.
            .Cmb_WatchListSector.Text = ListType
        End With
    End Sub

End Module
