' Handles the news panel's settings, filters and search: keyword editing, price-range and display
' filters, symbol-change requests, stepping through visible news rows, and a web-based news
' search. Keyword edits keep three things in step: the list box, the separator-joined
' NewsAlertKeyWords string and the NewsKeyWords array split from it. The string is saved after
' each change. Applying settings writes the shared price and flag fields and saves them, then
' UpdateNewsVisible recomputes each news item's Visible flag and unread count and copies the flag
' onto the grid row with the same NewsId. A search first sends the content window to a results
' URL; getNewsSearchList later parses the captured page text into NewsClass items keyed by symbol
' and lists those with a known security in the search grid.
Partial Public Class Ctrl_News
    Inherits UserControl


    Private Sub BtnAddKeyWords_Click(sender As Object, e As EventArgs) Handles BtnAddKeyWords.Click

        Dim strName As String
        ' Text is trimmed only after the length check, and the trimmed value is both shown and
        ' stored. The duplicate test below keeps a keyword from being added twice.
        If txtKeyWords.Text.Length > 0 Then

            strName = txtKeyWords.Text.Trim
            If NameExistInStr(NewsAlertKeyWords, strName, SepPipe) = False Then
                ListBoxKeyWords.Items.Add(strName)
                ' The joined string is the stored form. NewsKeyWords is re-split from it so
                ' matching code sees the same set as the list box.
                NewsAlertKeyWords = AddNameToString(NewsAlertKeyWords.Trim, strName, SepPipe)
                NewsKeyWords = Split(NewsAlertKeyWords, SepPipe)

                SaveNewsKeyWords(NewsAlertKeyWords)

            End If

        End If


    End Sub

    Private Sub BtnRemoveKeyWords_Click(sender As Object, e As EventArgs) Handles BtnRemoveKeyWords.Click
        Dim strName As String
        ' Nothing happens without a selection. The item text must exist in the joined string, or
        ' the list box and the stored string are left unchanged.
        If ListBoxKeyWords.SelectedItem IsNot Nothing Then
            strName = ListBoxKeyWords.SelectedItem.ToString

            If NameExistInStr(NewsAlertKeyWords, strName, SepPipe) Then
                NewsAlertKeyWords = RemoveNameFromString(NewsAlertKeyWords, strName, SepPipe)
                ' Line breaks are removed so the rebuilt string can be split and saved as a single
                ' line.
                NewsAlertKeyWords = Replace(NewsAlertKeyWords, vbCrLf, "")

                NewsKeyWords = Split(NewsAlertKeyWords, SepPipe)
                ListBoxKeyWords.Items.Remove(strName)

                SaveNewsKeyWords(NewsAlertKeyWords)

            End If
        End If


    End Sub

    Private Sub GridNewsSymbolChg_CellDoubleClick(sender As Object, e As DataGridViewCellEventArgs) Handles GridNewsSymbolChg.CellDoubleClick
        Dim strSymbol As String, strFormer As String, strNew As String, strMsg As String
        Dim i As Integer = e.RowIndex

        ' RowIndex is -1 for a header double-click, which is ignored.
        If i >= 0 Then
            With GridNewsSymbolChg
                .Rows(i).Selected = True
                ' Setting the font back to regular and the first cell's back colour back to the
                ' row default marks the row as seen.
                .Rows(i).DefaultCellStyle.Font = New Font(.Font, FontStyle.Regular)
                .Rows(i).Cells(0).Style.BackColor = .Rows(i).DefaultCellStyle.BackColor
            End With

            strFormer = GridNewsSymbolChg.Item(1, i).Value.ToString.Trim

            With dlgSymbolChg
                ' The dialog is hidden first because ShowDialog cannot open a form that is already
                ' visible.
                .Visible = False
                .txtSymbolFormer.Text = strFormer
                ' Only the part before the first dot goes to the quote page. For example "ABC.UN"
                ' becomes "ABC", and a symbol with no dot is used whole.
                If InStr(strFormer, ".") > 0 Then
                    strSymbol = Mid(strFormer, 1, InStr(strFormer, ".") - 1)
                Else
                    strSymbol = strFormer
                End If
                .WebSWSymbol.Navigate(My.Settings.NewsSite_SW & "/Quote/Detail.aspx?symbol=" & strSymbol & "&region=C&SubmitSource=TextSymbol")
                ' The edit box starts with the old symbol, so confirming without typing sends the
                ' old value as the new one.
                .txtSymbolChged.Text = strFormer
                .txtSymbolChged.Focus()

                If .ShowDialog() = DialogResult.OK Then
                    strNew = .txtSymbolChged.Text.Trim
                    ' The request goes out only on OK with a non-blank symbol, as "NewsSymbolChg",
                    ' then SepPipe, then "former,new". The row is dropped only after it is sent,
                    ' so a cancelled dialog leaves it for another try.
                    If strNew.Length > 0 And strNew <> "" Then
                        strMsg = "NewsSymbolChg" & SepPipe & strFormer & "," & strNew
                        SendRTMsgToServer_DC(strMsg)
                        GridNewsSymbolChg.Rows.RemoveAt(i)
                    End If
                End If
            End With
        End If

    End Sub

    Private Sub btnSaveNews_Click(sender As Object, e As EventArgs) Handles Btn_SaveNews.Click
        ' Both markets are saved, Canadian first.
        SaveNews("CA")
        SaveNews("US")
    End Sub

    Private Sub RemoveToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles RemoveToolStripMenuItem.Click
        Dim NewsKey As String
        ' The item leaves the list box before the string check. If InStr finds no match, only the
        ' on-screen list changes and nothing is saved.
        If ListBoxKeyWords.SelectedIndex >= 0 Then


            NewsKey = ListBoxKeyWords.SelectedItem.ToString
            ListBoxKeyWords.Items.Remove(NewsKey)

            ' InStr matches any substring, so this test is looser than the exact-name check used
            ' by the remove button.
            If InStr(NewsAlertKeyWords, NewsKey) > 0 Then
                NewsAlertKeyWords = RemoveNameFromString(NewsAlertKeyWords, NewsKey, SepPipe)
                NewsAlertKeyWords = Replace(NewsAlertKeyWords, vbCrLf, "")
                NewsKeyWords = Split(NewsAlertKeyWords, SepPipe)

                SaveNewsKeyWords(NewsAlertKeyWords)
            End If

        End If

    End Sub

    Private Sub BtnApplyNewsPrice_Click(sender As Object, e As EventArgs) Handles BtnApplyNewsPrice.Click
        ' All four price boxes must be numeric. If any one fails, none of the prices or check
        ' boxes are applied, but the save and refresh below still run with the previous values.
        If IsNumeric(TxtNewsCAPriceMin.Text.Trim) And IsNumeric(TxtNewsCAPriceMax.Text.Trim) And IsNumeric(TxtNewsUSPriceMin.Text.Trim) And IsNumeric(TxtNewsUSPriceMax.Text.Trim) Then
            NewsCA_PriceMin = CSng(TxtNewsCAPriceMin.Text.Trim)
            NewsCA_PriceMax = CSng(TxtNewsCAPriceMax.Text.Trim)

            NewsUS_PriceMin = CSng(TxtNewsUSPriceMin.Text.Trim)
            NewsUS_PriceMax = CSng(TxtNewsUSPriceMax.Text.Trim)

            ' Read back by UpdateNewsVisible and UpdateNewsVisibleByHoldingOrOrder to force news
            ' on held or ordered securities to stay visible.
            AlwaysShowNewsWithHoldingOrOrder = Chk_AlwaysShowNewsWithHorO.Checked

            OnlyShowNewsWithKeyWords_CA = Chk_OnlyShowNewsWithKeyWords_CA.Checked
            OnlyShowNewsWithKeyWords_US = Chk_OnlyShowNewsWithKeyWords_US.Checked

            User.ShowSedarInNews = Chk_ShowSedarNews.Checked
            User.ShowNewsGetTime = Chk_ShowNewsGetTime.Checked
            User.ShowNewsSecDetail = Chk_ShowSecDetail.Checked

        Else
            MessageBox.Show("News price range must be number", "", MessageBoxButtons.OK, MessageBoxIcon.Warning, MessageBoxDefaultButton.Button1, MessageBoxOptions.DefaultDesktopOnly)
        End If

        ' Runs on both branches, so the settings panel always closes and the grids are always
        ' refreshed.
        SaveUserInfoToFile()
        ShowHideGetNewsTimes()

        ' UnReadNewsNum_CA is passed ByRef and refilled by the call, so the label shows the new
        ' count.
        UpdateNewsVisible(AllNewsList_CA, PanelNewsCA.DgvNews, NewsCA_PriceMin, NewsCA_PriceMax, UnReadNewsNum_CA, User.ShowSedarInNews, OnlyShowNewsWithKeyWords_CA)
        PanelNewsCA.lbl_UnRead.Text = "UnRead:" & UnReadNewsNum_CA
        UpdateNewsVisible(AllNewsList_US, PanelNewsUS.DgvNews, NewsUS_PriceMin, NewsUS_PriceMax, UnReadNewsNum_US, User.ShowSedarInNews, OnlyShowNewsWithKeyWords_US)
        PanelNewsUS.lbl_UnRead.Text = "UnRead:" & UnReadNewsNum_US

        GrpNewsSetting.Visible = False

    End Sub

    Public Sub ShowHideGetNewsTimes()
        ' Five news grids share this one setting, so the column is shown or hidden on all of them
        ' together.
        If User.ShowNewsGetTime Then
            PanelNewsCA.ColNewsGetTime.Visible = True
            PanelNewsUS.ColNewsGetTime.Visible = True
            PanelNewsImportant.ColNewsGetTime.Visible = True
            PanelNewsSedarCA.ColNewsGetTime.Visible = True
            PanelNewsSedarUS.ColNewsGetTime.Visible = True
        Else
            PanelNewsCA.ColNewsGetTime.Visible = False
            PanelNewsUS.ColNewsGetTime.Visible = False
            PanelNewsImportant.ColNewsGetTime.Visible = False
            PanelNewsSedarCA.ColNewsGetTime.Visible = False
            PanelNewsSedarUS.ColNewsGetTime.Visible = False

        End If
    End Sub

    Private Sub UpdateNewsVisible(ByRef AllNewsList As Collection, ByRef NewsGrid As DataGridView, NewsPriceMin As Single, NewsPriceMax As Single, ByRef UnReadNum As Integer, ShowSedarInNews As Boolean, OnlyShowNewsWithKeyWords As Boolean)
        'Update News List Based on the Change of Min and Max price, and read unread
        Dim NewsCla As NewsClass
        Dim i As Integer, bln As Boolean, Security As SecurityClass

        ' The count covers every unread item in the list, whether or not the filters below hide
        ' it.
        UnReadNum = 0
        For Each NewsCla In AllNewsList

            With NewsCla

                If .Symbol = "CA.GHG" Then
                    iiii = 1
                End If
                If .Symbol = "US.CUK" Then
                    iiii = 1
                End If
                Security = GetSecurityFromSymbol(.Symbol, False)
                bln = IsSedar(.NewsTitle)

                ' An item is hidden if any one of these is true: it is disabled; its news-time
                ' price is below the minimum or above the maximum; its title counts as a Sedar
                ' filing while the user's Sedar option is off; or keyword-only mode is on and it
                ' has no keyword. For example, with a range of 1 to 5 an item at 0.5 is hidden.
                If .NewsDisable Or .NewsTimePrice < NewsPriceMin Or .NewsTimePrice > NewsPriceMax Or (bln And User.ShowSedarInNews = False) Or (OnlyShowNewsWithKeyWords And .KeyWord.Length <= 0) Then
                    .Visible = False
                Else
                    .Visible = True
                End If
                ' This override can only turn an item visible again. It applies when the option is
                ' on and the security has a holding, an order or an auto order, even if the price
                ' or keyword filters hid it.
                If Security IsNot Nothing Then
                    If AlwaysShowNewsWithHoldingOrOrder And (Security.HasHolding Or Security.HasOrder Or Security.HasAutoOrder) Then
                        .Visible = True
                    End If
                End If

                If .Read = False Then
                    UnReadNum = UnReadNum + 1
                End If

                ' Rows are searched from the bottom up for the first one whose column 0 matches
                ' NewsId. Items with no grid row keep their flag but change nothing on screen.
                If NewsGrid.Rows.Count > 0 Then
                    For i = NewsGrid.Rows.Count - 1 To 0 Step -1
                        If NewsGrid.Item(0, i).Value.ToString.Trim = .NewsId Then
                            NewsGrid.Rows(i).Visible = .Visible
                            Exit For
                        End If
                    Next
                End If

            End With

        Next

    End Sub

    ''' <summary>
    ''' Same walk as UpdateNewsVisible without the price, Sedar and keyword filters. It can only
    ''' switch items to visible, never hide one, and it also recounts unread items.
    ''' </summary>
    Public Sub UpdateNewsVisibleByHoldingOrOrder(ByRef AllNewsList As Collection, ByRef NewsGrid As DataGridView, ByRef UnReadNum As Integer)
        Dim NewsCla As NewsClass
        Dim i As Integer, Security As SecurityClass

        UnReadNum = 0
        For Each NewsCla In AllNewsList

            With NewsCla
                Security = GetSecurityFromSymbol(.Symbol, False)
                If Security IsNot Nothing Then
                    If AlwaysShowNewsWithHoldingOrOrder And (Security.HasHolding Or Security.HasOrder Or Security.HasAutoOrder) Then
                        .Visible = True
                    End If
                End If

                If .Read = False Then
                    UnReadNum = UnReadNum + 1
                End If

                If NewsGrid.Rows.Count > 0 Then
                    For i = NewsGrid.Rows.Count - 1 To 0 Step -1
                        If NewsGrid.Item(0, i).Value.ToString.Trim = .NewsId Then
                            NewsGrid.Rows(i).Visible = .Visible
                            Exit For
                        End If
                    Next
                End If

            End With

        Next

    End Sub


    Private Sub BtnNextPick_Click(sender As Object, e As EventArgs) Handles BtnNextPick.Click
        Dim DgvNews As DataGridView = CurrentPanelNews.DgvNews
        ' Needs a selected row, because SelectedRows(0) fails when none is selected. "Next" moves
        ' toward row 0.
        Dim i As Integer = DgvNews.SelectedRows(0).Index
        If i > 0 Then
            i = i - 1
            ' Stops at the first visible row above, or at row 0 even if row 0 is hidden. The
            ' visibility check below then decides whether anything is selected.
            Do Until DgvNews.Rows(i).Visible = True Or i = 0
                i = i - 1
            Loop
            If DgvNews.Rows(i).Visible = True Then
                DgvNews.Rows(i).Selected = True
                CurrentPanelNews.NewsGridClick(DgvNews, i, "D")
            End If
            ' At the top the Next button is disabled. Moving away from the bottom re-enables Prev
            ' whenever there is more than one row.
            If i <= 0 Then
                BtnNextPick.Enabled = False
            End If
            If DgvNews.Rows.Count > 1 Then
                BtnPrePick.Enabled = True
            End If
        End If

    End Sub

    Private Sub BtnPrePick_Click(sender As Object, e As EventArgs) Handles BtnPrePick.Click
        Dim DgvNews As DataGridView = CurrentPanelNews.DgvNews
        Dim i As Integer = DgvNews.SelectedRows(0).Index
        ' Mirror of the Next handler: it moves toward the last row, stops at the last row even if
        ' it is hidden, and disables Prev there.
        If i < DgvNews.Rows.Count - 1 Then
            i = i + 1
            Do Until DgvNews.Rows(i).Visible = True Or i = DgvNews.Rows.Count - 1
                i = i + 1
            Loop
            If DgvNews.Rows(i).Visible = True Then
                DgvNews.Rows(i).Selected = True
                CurrentPanelNews.NewsGridClick(DgvNews, i, "D")
            End If
            If i >= DgvNews.Rows.Count - 1 Then
                BtnPrePick.Enabled = False
            End If
            If DgvNews.Rows.Count > 1 Then
                BtnNextPick.Enabled = True
            End If
        End If

    End Sub

    Private Sub btnSubmit_Click(sender As Object, e As EventArgs) Handles btnSubmit.Click
        Dim strYear As String = ""
        Dim strKeyWords As String = ""
        Dim strFrom As String
        Dim strTo As String, strSortby As String
        ' Old results are cleared before the new query, so the grid only ever holds one search's
        ' rows.
        NewsSearchList.Clear()
        PanelNewsSearch.DgvNews.Rows.Clear()

        grpNewsSearch.Visible = False

        ' "%" is encoded first so the escapes added after it are not encoded again, and "+" is
        ' encoded before spaces become "+". For example "a+b c" becomes "a%2Bb+c".
        strKeyWords = Replace(txtSearchKeyWords.Text.Trim, "%", "%25")
        strKeyWords = Replace(strKeyWords, "/", "%2f")
        strKeyWords = Replace(strKeyWords, "&", "%26")
        strKeyWords = Replace(strKeyWords, "+", "%2B")
        strKeyWords = Replace(strKeyWords, "#", "%23")
        strKeyWords = Replace(strKeyWords, " ", "+")
        strFrom = txtDateFrom.Text.Trim
        strTo = txtDateTo.Text.Trim

        ' Any choice other than "Relevance" sorts by date.
        If cmbSortBy.Text = "Relevance" Then
            strSortby = "hits"
        Else
            strSortby = "date"
        End If

        Dim strURL As String = My.Settings.NewsSite_SW & "/newsit/newsit_resul4.aspx?" & "searchexp=" & strKeyWords & "&startdate=" & strFrom & "&enddate=" & strTo & "&indexes=swbull" & "&sortby=" & strSortby & "&stemming=Y&stype=boolean&fuzzy=0&phonic=N&result=1000"

        ' This only starts the navigation. The results are read later by getNewsSearchList.
        Frm_NewsContent.WebView2_NewsContent.CoreWebView2.Navigate(strURL)

    End Sub

    ''' <summary>
    ''' Reads the captured search page text (NewsSearchStr) into webString, which is ByRef so the
    ''' caller also sees the trimmed text. It leaves quietly if the results heading, the Synopsis
    ''' marker or the closing table tag is missing.
    ''' </summary>
    Public Sub getNewsSearchList(ByRef webString As String)

        Dim NewsCla As NewsClass, Security As SecurityClass
        Dim arr() As String, arr1() As String
        Dim i As Integer, NewsSubStr As String, strSubNews As String, Pos As Integer
        Dim NewsLink As String

        GetWebView2Content()
        ' The fixed 300 ms pause gives GetWebView2Content time to fill NewsSearchStr before it is
        ' read.
        Delay(300)
        webString = NewsSearchStr

        Pos = InStr(webString, "Keyword Search Results", CompareMethod.Text)

        If Pos > 0 Then

            webString = Mid(webString, Pos)

            Pos = InStr(webString, ">Synopsis", CompareMethod.Text)
            If Pos <= 0 Then
                Exit Sub
            End If

            webString = Mid(webString, Pos)

            ' The page text arrives with "<" escaped as "u003C", and the markers below rely on the
            ' real character.
            webString = webString.Replace("u003C", "<")

            Dim TablePos As Integer = InStr(webString, "</table>")

            If TablePos > 0 Then
                ' Keeps the text up to and including the "<" of the first "</table>", so only the
                ' results table is parsed.
                webString = Mid(webString, 1, TablePos)

                ' Each piece after the first starts one result row. Piece 0 is the text before the
                ' first row, so the loop starts at 1.
                arr = Split(webString, "\n\t\t\t\t\<td>", , CompareMethod.Binary)

                If arr.Length > 0 Then

                    For i = 1 To arr.Length - 1

                        NewsCla = New NewsClass

                        ' Cells within a row: index 0 is the publish time, 1 holds the quote link
                        ' with the symbol, and 4 holds the article link and title.
                        arr1 = Split(arr(i), "\</td>\<td", , CompareMethod.Binary)
                        With NewsCla
                            .TimePublished = arr1(0) 'Time Published

                            NewsSubStr = arr1(1) 'Symbol

                            NewsSubStr = Get_Value2(arr1(1), "Quote/Detail?", "\", 0)
                            ' A "C:" prefix maps through CA_TickerList when listed, and otherwise
                            ' becomes "CA." plus the ticker. For example "C:XYZ" not in the list
                            ' becomes "CA.XYZ". A "U:" prefix becomes "US.". Any other text is
                            ' kept as it is.
                            If InStr(NewsSubStr, "*") > 0 Then 'Has Security Name but no ticker in the source website
                                Continue For
                            ElseIf Strings.Left(NewsSubStr, 2) = "C:" Then
                                NewsSubStr = Replace(NewsSubStr, "C:", "")
                                If CA_TickerList.Contains(NewsSubStr) Then
                                    NewsSubStr = CA_TickerList.Item(NewsSubStr).ToString
                                Else
                                    NewsSubStr = "CA." + NewsSubStr
                                End If
                            ElseIf Strings.Left(NewsSubStr, 2) = "U:" Then
                                NewsSubStr = Replace(NewsSubStr, "U:", "")
                                NewsSubStr = "US." + NewsSubStr
                            End If
                            .Symbol = NewsSubStr

                            NewsLink = arr1(4) 'NewsLink
                            ' The link is taken from between href=\" and the next backslash, then
                            ' made absolute by prefixing the news site setting.
                            NewsLink = Get_Value2(NewsLink, "href=\""", "\", 0)
                            ' Turns "&amp;" into "&" so the query string of the link works.
                            NewsLink = Replace(NewsLink, "amp;", "")
                            NewsLink = My.Settings.NewsSite_SW & NewsLink
                            .NewsLink = NewsLink

                            Pos = InStr(arr1(4), "href=")

                            arr1(4) = Mid(arr1(4), Pos)
                            ' The title is the text between the first ">" after href= and the
                            ' closing anchor.
                            strSubNews = Get_Value2(arr1(4), ">", "\</a", 0)

                            strSubNews = Replace(strSubNews, "amp;", "")

                            .NewsTitle = strSubNews

                            ' The list is keyed by symbol, so only the first result for each
                            ' symbol is kept and later ones are dropped.
                            If PublicVar_C.NewsSearchList.Contains(NewsSubStr) = False Then

                                PublicVar_C.NewsSearchList.Add(NewsCla, NewsCla.Symbol)

                                Security = GetSecurityFromSymbol(NewsCla.Symbol, False)
                                ' Every unique symbol is stored in the list, but a grid row is
                                ' added only when a security is found for it.
                                If Security IsNot Nothing Then
                                    With NewsCla
                                        PanelNewsSearch.DgvNews.Rows.Add(.NewsId, .Symbol, "", "", GetInsiderVolStr(Security), FormatPrice(Security.LastPrice.ToString), .TimePublished, "", .NewsSource, .Processed, .NewsTitle, .NewsLink)
                                    End With
                                    Dim AddRowNum As Integer = PanelNewsSearch.DgvNews.Rows.Count - 1
                                    ' The insider volume cell gets its colour only when the top
                                    ' filer volume is non-zero.
                                    If Security.InsiderTopFilerVolume <> 0 Then
                                        PanelNewsSearch.DgvNews.Rows(AddRowNum).Cells("Col_InsiderVol").Style.ForeColor = GetInsiderVolColor(Security)
                                    End If
                                    ShowHoldingAndOrderInAlertGrid(AddRowNum, Security, PanelNewsSearch.DgvNews, "Both")
                                End If
                            Else
                                NewsCla = Nothing
                            End If
                        End With

                    Next

                End If

            End If

        End If

    End Sub

    Private Sub WebNewsSearch_DocumentCompleted(sender As Object, e As WebBrowserDocumentCompletedEventArgs)
    End Sub

    Private Sub btnHideNewsSearch_Click(sender As Object, e As EventArgs) Handles btnHideNewsSearch.Click
        grpNewsSearch.Visible = False

    End Sub

    Public Sub NewsSearch()
        Dim frm As Frm_NewsContent = Frm_NewsContent
        ' The search page loads on every call. Position and size are set only when the window is
        ' not yet showing, so a window the user has moved stays where it is.
        frm.WebView2_NewsContent.Source = New Uri(My.Settings.NewsSite_SW & "/News/Search.aspx")
        frm.Text = "NewsSearch"

        If frm.Visible = False Then

            Dim currentScreen As Screen = Screen.FromPoint(Cursor.Position)
            ' The window is placed at the left edge of the screen under the cursor. Its width runs
            ' up to the left edge of the news window when that is visible, or else to the main
            ' form.
            frm.Left = currentScreen.Bounds.Left

            If FrmNews.Visible Then
                frm.Top = FrmNews.Top
                frm.Width = FrmNews.Left - frm.Left
            Else
                frm.Width = MainForm_ATM.Left - frm.Left
                frm.Top = MainForm_ATM.Top
            End If
            frm.Visible = True
            frm.BringToFront()
            ' TopMost keeps the search window above the news and main windows it sits beside.
            frm.TopMost = True
        End If

    End Sub

    Private Sub BtnGetSecList_Click(sender As Object, e As EventArgs) Handles BtnGetSecList.Click
        Dim strWebString As String = ""

        getNewsSearchList(strWebString)

    End Sub

    Private Sub BtnSendSymbolToWatchList_Click(sender As Object, e As EventArgs) Handles BtnSendSymbolToWatchList.Click
        Dim i As Integer, strSymbol As String, SymbolColNum As Integer, strSector As String
        Dim TotalNum As Integer = PanelNewsSearch.DgvNews.Rows.Count

        ' Needs at least one result row and a selected user sector. Server sectors are refused
        ' with a warning.
        If TotalNum <= 0 Then
            Exit Sub
        End If
        If Panel_WatchList.TreeView_SectorUser.SelectedNode Is Nothing Then
            Exit Sub
        End If

        If CurrentSectorList = "SectorServer" Then
            MessageBox.Show("User Cannot Add Symbols to a Server Sector!", "", MessageBoxButtons.OK, MessageBoxIcon.Warning, MessageBoxDefaultButton.Button1, MessageBoxOptions.DefaultDesktopOnly)
            Exit Sub
        End If

        ' The sector is named by the node's full tree path, with line breaks removed and the ends
        ' trimmed.
        strSector = Trim(Replace(Panel_WatchList.TreeView_SectorUser.SelectedNode.FullPath, vbCrLf, ""))

        If strSector.Length <= 0 Then
            Exit Sub
        End If

        SymbolColNum = Get_ColumnNum("Symbol", PanelNewsSearch.DgvNews)

        For i = 0 To TotalNum - 1
            strSymbol = GetCellContentInDgvRow(PanelNewsSearch.DgvNews, i, "Symbol", SymbolColNum)
            ' Empty symbols and names containing "*" are skipped, matching the filter used when
            ' results were parsed.
            If strSymbol.Length > 0 And InStr(strSymbol, "*") <= 0 Then 'Has Security Name but no ticker in the source website
                AddSymbolToSelectedSector(Panel_WatchList.Dgv_Sector, strSymbol, strSector)
            End If
        Next

    End Sub

    Private Sub BtnClearSymbolList_Click(sender As Object, e As EventArgs) Handles BtnClearSymbolList.Click
        ' Clears both the keyed list and the grid, so the next search can add symbols again.
        PublicVar_C.NewsSearchList.Clear()
        PanelNewsSearch.DgvNews.Rows.Clear()

    End Sub

    Private Sub Btn_NewsSearch_Click(sender As Object, e As EventArgs) Handles Btn_NewsSearch.Click
        NewsSearch()

    End Sub

    Private Sub WebView_News_Click(sender As Object, e As EventArgs)
    End Sub

    Private Sub Timer_NotShowScrollBar_Tick(sender As Object, e As EventArgs) Handles Timer_NotShowScrollBar.Tick


    End Sub

    Private Sub BtnNewsSetting_Click(sender As Object, e As EventArgs) Handles BtnNewsSetting.Click
        GrpNewsSetting.Visible = True

        GrpNewsSetting.BringToFront()

        ' The panel is filled from the current shared values, so it always shows what is in effect
        ' rather than earlier unapplied edits.
        TxtNewsCAPriceMin.Text = FormatPrice(NewsCA_PriceMin.ToString)
        TxtNewsCAPriceMax.Text = FormatPrice(NewsCA_PriceMax.ToString)
        TxtNewsUSPriceMin.Text = FormatPrice(NewsUS_PriceMin.ToString)
        TxtNewsUSPriceMax.Text = FormatPrice(NewsUS_PriceMax.ToString)

        Chk_AlwaysShowNewsWithHorO.Checked = AlwaysShowNewsWithHoldingOrOrder

        Chk_OnlyShowNewsWithKeyWords_CA.Checked = OnlyShowNewsWithKeyWords_CA
        Chk_OnlyShowNewsWithKeyWords_US.Checked = OnlyShowNewsWithKeyWords_US

    End Sub

    Private Sub BtnChangeParentWindow_Click(sender As Object, e As EventArgs) Handles Btn_SeparateMergeNews.Click
        ' Moves the news panel between its own window and the main form. The Tag and the pin image
        ' record the current mode: "M" when separate and "S" when merged.
        If SeparateWindow = False Then  'False indicates can be Separated
            SeparateWindow = True
            Btn_SeparateMergeNews.Tag = "M"
            Btn_SeparateMergeNews.BackgroundImage = Img_Pin
            Panel_News.Parent = FrmNews
            FrmNews.Show()
            FrmNews.BringToFront()
        Else
            SeparateWindow = False
            Btn_SeparateMergeNews.Tag = "S"
            Btn_SeparateMergeNews.BackgroundImage = Img_UnPin
            FrmNews.Visible = False
            Dim frm As FrmMain = MainForm_ATM
            Panel_News.Parent = frm.Panel_Main
            Panel_News.Dock = DockStyle.Fill
            Panel_News.BringToFront()
            frm.BringToFront()
        End If
        ' Fill docking is set again after either branch, so the panel fills whichever parent it
        ' now has.
        Panel_News.Dock = DockStyle.Fill


    End Sub

    Private Sub Chk_ShowNewsGetTime_CheckedChanged(sender As Object, e As EventArgs) Handles Chk_ShowNewsGetTime.CheckedChanged
    End Sub

    Private Sub ProcessNewsImportantSet_CA(NewsId As String) Handles PanelNewsCA.NewsImportantSet
        SetNewsImportant(NewsId, AllNewsList_CA, "CA")
    End Sub
    Private Sub ProcessNewsImportantSet_US(NewsId As String) Handles PanelNewsUS.NewsImportantSet
        SetNewsImportant(NewsId, AllNewsList_US, "US")
    End Sub

    Private Sub ProcessNewsImportantCancel_CA(NewsId As String) Handles PanelNewsCA.NewsImportantCancel
        CancelNewsImportant(NewsId, AllNewsList_CA, "CA")
    End Sub
    Private Sub ProcessNewsImportantCancel_US(NewsId As String) Handles PanelNewsUS.NewsImportantCancel
        CancelNewsImportant(NewsId, AllNewsList_US, "US")
    End Sub

    Private Sub ProcessNewsImportantCancel_Important(NewsId As String) Handles PanelNewsImportant.NewsImportantCancel
        ' Characters 4 and 5 of the id pick the market, for example "xxxCA..." gives "CA". Any
        ' other value goes to the US list. Ids shorter than five characters make Substring throw.
        If NewsId.Substring(3, 2) = "CA" Then
            CancelNewsImportant(NewsId, AllNewsList_CA, "CA")
        Else
            CancelNewsImportant(NewsId, AllNewsList_US, "US")
        End If
    End Sub

    Private Sub ProcessCurrentDgvSelected_CA(DgvTag As String, RowNum As Integer) Handles PanelNewsCA.CurrentDgvRowSelected
        ' Records which panel is current; the Next and Prev handlers step through this panel's
        ' grid.
        CurrentPanelNews = PanelNewsCA
        ProcessCurrentPanelNewsSelected(RowNum, CurrentPanelNews.DgvNews.Rows.Count)
    End Sub

End Class
