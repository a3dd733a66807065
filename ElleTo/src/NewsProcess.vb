Imports CSharpAPI_Lib.SharedFunctions
Imports System.IO
Imports System.IO.Compression
Imports System.Linq.Enumerable

''' <summary>
''' Turns news records, from server messages or from saved text files, into NewsClass objects. It
''' files them per exchange in collections keyed by symbol and id, and shows them in the news,
''' filings and alert grids. Server messages enter through ProcessNewNewsMsg and ProcessNewsMsg, and
''' saved lines through LoadNewsFromFile; both paths end in ProcessNews, which applies the price,
''' key-word and holding filters and then calls PutNewsInGrid, PutSedarInSedarGrid and
''' RefreshGridsLastNews. SaveNews writes the lists back in the field order LoadNewsFromFile reads,
''' guarded by the NewsFileInUse flags. The module fields hold the filter settings, unread counters
''' and key-word list that all of these share.
''' </summary>
Module NewsProcess
    ''' <summary>
    ''' SaveNews sets a NewsFileInUse flag while it writes that list's file, so a second call for
    ''' the same list returns at once. The OnlyShowNewsWithKeyWords flags make ProcessNews hide news
    ''' that matched no key word.
    ''' </summary>
    Public NewsFileInUse_CA, NewsFileInUse_US, NewsFileInUse_Important, OnlyShowNewsWithKeyWords_CA, OnlyShowNewsWithKeyWords_US As Boolean
    ''' <summary>
    ''' ProcessNews hides any news whose NewsTimePrice lies below the exchange's Min or above its
    ''' Max. With the defaults, only prices from 0 to 2 stay visible.
    ''' </summary>
    Public NewsCA_PriceMax As Single = 2, NewsCA_PriceMin As Single = 0, NewsUS_PriceMax As Single = 2, NewsUS_PriceMin As Single = 0
    ''' <summary>
    ''' PutNewsInGrid raises the news counters only for unread news that is visible.
    ''' PutSedarInSedarGrid raises the filing counters for every unread filing. Each counter is
    ''' shown in its panel's UnRead label.
    ''' </summary>
    Public UnReadNewsNum_CA As Integer, UnReadNewsNum_US As Integer, UnReadSedarNum_CA, UnReadSedarNum_US As Integer
    ''' <summary>
    ''' Filled by LoadNewsAlertKeyWords from the saved SepPipe-separated text. It stays Nothing
    ''' until that file is found, and both matching loops allow for that.
    ''' </summary>
    Public NewsKeyWords As String()
    ''' <summary>
    ''' ShowNewsContent sets NewsWebState to "HtmlText" when it hands HTML to the web view.
    ''' NewsAlertKeyWords holds the raw, trimmed file text.
    ''' </summary>
    Public NewsWebState As String, NewsAlertKeyWords As String = ""
    ''' <summary>
    ''' While this is False, ProcessNews keeps news read from file out of the grid, and
    ''' ProcessNewsMsg does not redraw the alert-mix chart.
    ''' </summary>
    Public AllNewsLoaded As Boolean
    ''' <summary>
    ''' When True, news for a security with a holding, an order or an auto order is shown even if
    ''' the filters would hide it.
    ''' </summary>
    Public AlwaysShowNewsWithHoldingOrOrder As Boolean = True
    ''' <summary>
    ''' The sender's text is the raw server message. It is trimmed and always handled as new news.
    ''' </summary>
    Sub ProcessNewNewsMsg(sender As Object, e As EventArgs)
        Dim NewsMsg As String
        NewsMsg = sender.ToString.Trim
        ProcessNewsMsg(NewsMsg, True)
    End Sub
    ''' <summary>
    ''' A message may carry several records separated by "^^^". Records with fewer than nine SepPipe
    ''' fields are skipped without notice. Every other record becomes a NewsClass and goes to
    ''' ProcessNews marked "Web".
    ''' </summary>
    Public Sub ProcessNewsMsg(ByRef NewsMsg As String, IsNewNews As Boolean) 'will call ProcessNews in this sub; IsNewNews is only true when a new news is recocung from server
        Dim MsgArray As String() = NewsMsg.Split({"^^^"}, StringSplitOptions.None), MsgStr As String
        Dim NewsArray As String(), Symbol As String, NewsP As NewsClass, mLen As Integer
        Dim Ticker As String
        For n = 0 To MsgArray.Length - 1
            MsgStr = MsgArray(n)
            NewsArray = Split(MsgStr, SepPipe, , CompareMethod.Binary)
            'NewsID + SepPipe + Symbol + SepPipe + ExChange + SepPipe + NewsTimePrice + SepPipe + TimePublished + SepPipe
            'TimeReceived + SepPipe + NewsTitle + SepPipe + NewsLink + SepPipe + Processed
            If NewsArray.Length < 9 Then GoTo NextN
            NewsP = New NewsClass
            With NewsP
                .NewsId = NewsArray(0)
                .Symbol = NewsArray(1)
                If InStr(.Symbol, "US.INKT") > 0 Or InStr(.Symbol, "US.CLRO") > 0 Then iiii = 1

                .ExChange = NewsArray(2)
                ' When the id is longer than five characters, its first five become NewsSource and
                ' characters four and five replace the exchange field, with "VN" and "TO" folded
                ' into "CA". For example, id "SW_CA:…" gives source "SW_CA" and exchange "CA".
                If .NewsId.Length > 5 Then
                    .NewsSource = .NewsId.Substring(0, 5)
                    .ExChange = .NewsId.Substring(3, 2)
                    If .ExChange = "VN" Or .ExChange = "TO" Then .ExChange = "CA"
                End If

                ' Normalises the symbol to "EX.TICKER". A bare ticker of one to three characters,
                ' other than "*", gets the exchange prefix. A longer one gets the prefix unless it
                ' already starts with it. On CA, "ABC" becomes "CA.ABC" and "CA.ABC.U" stays as it
                ' is. An empty symbol stays empty.
                If .Symbol.Length > 0 AndAlso .Symbol.Length <= 3 AndAlso Not .Symbol = "*" Then
                    .Symbol = .ExChange & "." & .Symbol
                ElseIf .Symbol.Length > 3 AndAlso Not .Symbol.Substring(0, 3) = .ExChange & "." Then
                    .Symbol = .ExChange & "." & .Symbol
                End If
                Symbol = .Symbol
                .NewsTimePrice = NewsArray(3)


                .TimePublished = NewsArray(4)
                .TimeGetNews = NewsArray(5)

                .NewsTitle = NewsArray(6)

                .NewsLink = NewsArray(7)
                ' The ticker is the text after the three-character prefix, cut at the next dot.
                ' "CA.ABC.U" gives "ABC.U" from Mid, and the dot at position 4 cuts it to "ABC".
                If .Symbol.Length > 3 Then
                    .Ticker = Mid(.Symbol, 4)
                    mLen = InStr(.Ticker, ".")
                    If mLen > 0 Then .Ticker = Mid(.Ticker, 1, mLen - 1)
                Else
                    .Ticker = .Symbol
                End If

                If NewsArray.Length >= 9 Then .Processed = NewsArray(8)

            End With
            Call ProcessNews(NewsP, "Web", IsNewNews)
NextN:
        Next
        ' Runs once per batch, not once per record. It runs only after start-up loading has
        ' finished and only while the first alert tab is selected.
        If AllNewsLoaded AndAlso Panel_Alert.TabControlAlert.SelectedIndex = 0 Then Panel_AlertMix.ShowAlertMixChart()
    End Sub
    ''' <summary>
    ''' Chooses the settings and lists for the exchange, finds or creates the security, and may
    ''' download the body and match key words. A key not yet held is filed as new news, with its
    ''' visibility, age and grid rows worked out. For a key already held, only the Processed flag is
    ''' copied onto the stored copy. Exceptions are logged with the key and not raised.
    ''' </summary>
    Public Sub ProcessNews(ByRef News As NewsClass, FileOrWeb As String, IsNewNews As Boolean) 'IsNewNews is usd to chk Outlok message
        Dim NewsKey As String = ""
        Dim nList As Collection, sList As Collection
        ' This new dictionary is replaced below by the exchange's shared list, so any security
        ' created here goes into the global list.
        Dim SecurityList As New System.Collections.Concurrent.ConcurrentDictionary(Of String, SecurityClass)
        Dim mSecurity As SecurityClass, NewsBody As String = "", NewsId, Url As String
        Dim iPos As Integer
        Dim NewsKeyValue As String = "" '= "News-" & NewsStock.Ticker & "-" & NewsId
        Try
            With News
                If News.Symbol = "CA.SPG" Then iiii = 1
                Dim PriceMax, PriceMin As Single, OnlyShowNewsWithKeyWords As Boolean
                ' Any exchange other than "CA" uses the US prices, flags and lists.
                If .ExChange = "CA" Then
                    PriceMin = NewsCA_PriceMin
                    PriceMax = NewsCA_PriceMax
                    OnlyShowNewsWithKeyWords = OnlyShowNewsWithKeyWords_CA
                    SecurityList = SecurityList_CA
                    nList = AllNewsList_CA : sList = AllSedarList_CA
                Else
                    PriceMin = NewsUS_PriceMin
                    PriceMax = NewsUS_PriceMax
                    OnlyShowNewsWithKeyWords = OnlyShowNewsWithKeyWords_US
                    SecurityList = SecurityList_US
                    nList = AllNewsList_US : sList = AllSedarList_US
                End If
                ' An unknown symbol gets a new SecurityClass stored in the shared list, so later
                ' news for that symbol reuses the same object.
                If SecurityList.ContainsKey(.Symbol) Then
                    mSecurity = SecurityList(.Symbol)
                Else
                    mSecurity = New SecurityClass() With {.Symbol = News.Symbol, .ExChange = News.ExChange}
                    SecurityList.TryAdd(.Symbol, mSecurity)
                End If
                NewsBody = ""
                ' Key words are matched only for users whose CanNewsKeyWord is "T", only for news
                ' from the server, and never for titles containing "Sedar" in any case. The body
                ' is downloaded only for new news, so news sent again by the server is matched on
                ' its title alone.
                If User.CanNewsKeyWord = "T" And FileOrWeb = "Web" Then
                    If InStr(News.NewsTitle, "Sedar", CompareMethod.Text) <= 0 Then
                        If IsNewNews = True Then
                            ' The two branches handle two page layouts. For links containing the
                            ' site name checked here, the body runs from "MainContent_NewsMembers"
                            ' to "</div>". For other links it runs from the "Press Releases"
                            ' heading to the next "<h4>". If the marker is missing, the whole page
                            ' text is kept as the body.
                            If InStr(News.NewsLink, "stockwatch.com") > 0 Then
                                NewsBody = GetWebSourceSW(News.NewsLink, Nothing, True, "", "", "UTF-8", "")
                                iPos = InStr(NewsBody, "MainContent_NewsMembers")
                                If iPos > 0 Then NewsBody = Get_Value2(NewsBody, "MainContent_NewsMembers", "</div>", 0).Trim
                            Else
                                NewsBody = GetWebSourceSW(News.NewsLink, Nothing, False, "", "", "UTF-8", "")
                                iPos = InStr(NewsBody, ">Press Releases<")
                                If iPos > 0 Then
                                    NewsBody = Get_Value2(NewsBody, ">Press Releases</span>", "<h4>", 0)
                                End If
                            End If
                        End If
                        ' Cleared before matching, so KeyWord lists only the words found in this
                        ' pass, joined by "/".
                        News.KeyWord = ""
                        If NewsKeyWords IsNot Nothing AndAlso NewsKeyWords.Count > 0 Then
                            For Each sKey As String In NewsKeyWords
                                sKey = sKey.Trim
                                ' The search text is the upper-cased title plus the body. A key
                                ' word counts when it equals the whole text, starts it followed by
                                ' a space or hyphen, or ends it after a space or hyphen. It also
                                ' counts when it appears inside between spaces, between quotes, or
                                ' after a space and before a hyphen. For example, key "gold" and
                                ' title "Gold-Silver update" give "GOLD-SILVER UPDATE", which
                                ' starts with "GOLD-", so the key matches.
                                Dim str1 As String = (.NewsTitle & " " & NewsBody).ToUpper, m1 As Integer = str1.Length
                                Dim str2 As String = sKey.ToUpper, m2 As Integer = sKey.Length
                                If str1 = str2 _
                                  Or (m1 > m2 AndAlso str1.Substring(0, m2 + 1) = str2 & " ") _
                                  Or (m1 > m2 AndAlso str1.Substring(0, m2 + 1) = str2 & "-") _
                                  Or (m1 > m2 AndAlso Right(str1, m2 + 1) = " " & str2) Or (m1 > m2 AndAlso Right(str1, m2 + 1) = "-" & str2) _
                                  Or InStr(str1, " " & sKey & " ", vbTextCompare) > 0 _
                                  Or InStr(str1, """" & sKey & """", vbTextCompare) > 0 _
                                  Or InStr(str1, " " & sKey & "-", vbTextCompare) > 0 _
                                  Then
                                    If News.KeyWord.Length = 0 Then
                                        News.KeyWord = sKey
                                    Else
                                        News.KeyWord &= "/" & sKey
                                    End If
                                End If
                            Next
                            iiii = 1
                        End If
                    End If
                End If

                ' The key joins symbol and id, so the same id under two symbols is filed as two
                ' separate news items.
                NewsKeyValue = .Symbol & SepPipe & .NewsId
                Dim IsSedar As Boolean = SharedFunctions.IsSedar(.NewsTitle)
                If Not nList.Contains(NewsKeyValue) Then
                    nList.Add(News, NewsKeyValue)

                    ' News is hidden when news is switched off for its security, when its price is
                    ' outside the range, when it has a Sedar title and the user hides those, or
                    ' when key-word-only mode is on and nothing matched. The next line can turn a
                    ' hidden item visible again.
                    If (Not mSecurity.NewsEnable) Or .NewsTimePrice < PriceMin Or .NewsTimePrice > PriceMax _
                        Or (IsSedar And Not User.ShowSedarInNews) Or (OnlyShowNewsWithKeyWords And .KeyWord.Length <= 0) Then
                        .Visible = False
                    Else
                        .Visible = True
                    End If
                    If Not mSecurity Is Nothing AndAlso AlwaysShowNewsWithHoldingOrOrder AndAlso (mSecurity.HasHolding Or mSecurity.HasOrder Or mSecurity.HasAutoOrder) Then .Visible = True
                    ' The first ten characters with every "-" removed form a yyyyMMdd integer. Any
                    ' other date form throws, and the Catch below logs it. A date after
                    ' lastCalenderTradingDate gets age 0 and a date equal to it gets age 1, so
                    ' only dates past the last trading date count as age 0.
                    Dim PublishDate As Integer = Replace(Mid(.TimePublished, 1, 10), "-", "", 1)
                    If PublishDate > lastCalenderTradingDate Then
                        .NewsAge = 0
                    Else
                        .NewsAge = lastCalenderTradingDate - PublishDate + 1
                    End If
                    ' The security's LatestNews becomes this news even when the news is hidden.
                    mSecurity.LatestNews = News
                    Dim Symbol As String = .Symbol
                    If .Symbol = "CA.TRUE" Then iiii = 1
                    ' Only news aged two or less goes into the "News" column of the alert grids,
                    ' and only when it is new. Grids whose tag starts with "DgvNews" are skipped.
                    If .NewsAge <= 2 Then 'put "lastest new" into the grids
                        Dim Ticker As String
                        For n = 0 To GeneralList.AllAlertList.Count - 1
                            Ticker = GeneralList.AllAlertList(n).Tag.ToString()
                            If Ticker.Length >= 7 AndAlso Ticker.Substring(0, 7) = "DgvNews" Then
                                Continue For
                            End If

                            If IsNewNews Then
                                RefreshGridsLastNews(GeneralList.AllAlertList(n), .Symbol, .TimePublished, .NewsAge, .NewsTitle)
                            End If
                        Next
                    End If

                    ' News from the server is always put into its grid. News read from file is put
                    ' in only once AllNewsLoaded is True. An exchange other than "CA" or "US" ends
                    ' up in the Important grid.
                    If Not FileOrWeb = "File" Or AllNewsLoaded Then PutNewsInGrid(News, News.ExChange, IsNewNews)
                    ' Only news aged 0 goes into the alert-mix grid, and only when the security
                    ' has a symbol.
                    If Not mSecurity Is Nothing AndAlso mSecurity.Symbol.Length > 0 AndAlso .NewsAge = 0 Then Call Panel_AlertMix.PutNewsInAlertMixGrid(News, mSecurity)

                    ' A financial statement is added to the filings list once under the same key.
                    ' It gets a row in the filings grid only when it is new.
                    If IsFinancialStatement(.NewsTitle) Then
                        If Not sList.Contains(NewsKeyValue) Then
                            sList.Add(News, NewsKeyValue)
                        End If
                        If IsNewNews Then
                            PutSedarInSedarGrid(News, News.ExChange)
                        End If
                    End If
                Else
                    If News.Symbol = "CA.EXE" And IsFinancialStatement(News.NewsTitle) Then iiii = 1

                    ' For a key already held, only Processed is copied onto the stored object. A
                    ' repeat from the server can therefore tick that flag without adding a row.
                    Dim DictNews As NewsClass = nList(NewsKeyValue)
                    If Not DictNews Is Nothing Then
                        DictNews.Processed = News.Processed
                        If News.Processed Then iiii = 1
                    End If
                End If
            End With
        Catch ex As Exception
            FileOperation_C.SaveToLog("Sub ProcessNews " & NewsKeyValue & ": " & ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' The first two characters of the line are dropped. The remaining fields come in this order:
    ''' symbol, price, exchange, published, received, source, title, link, id. This order differs
    ''' from ProcessNewsMsg. The values are written in place into the security's existing
    ''' LatestNews, and the title is cut to 170 characters.
    ''' </summary>
    Sub ProcessLastNewsMsg(LineStr As String)
        LineStr = Mid(LineStr, 3, LineStr.Length - 2)
        Dim InfoArray() As String = Split(LineStr, SepPipe, , CompareMethod.Binary)
        Dim Symbol As String = InfoArray(0)
        Dim mSecurity As SecurityClass = GetSecurityFromSymbol(Symbol, False)
        If InfoArray.Length >= 9 Then
            With mSecurity.LatestNews
                .Symbol = InfoArray(0)
                .NewsTimePrice = InfoArray(1)
                .ExChange = InfoArray(2)
                .TimePublished = InfoArray(3)
                .TimeGetNews = InfoArray(4)
                .NewsSource = InfoArray(5)
                .NewsTitle = InfoArray(6)
                If .NewsTitle.Length > 170 Then .NewsTitle = Left(.NewsTitle, 170)
                .NewsLink = InfoArray(7)
                .NewsId = InfoArray(8)
            End With
        End If


    End Sub
    ''' <summary>
    ''' Reads the same nine-field order as ProcessLastNewsMsg. It only appends a row to the
    ''' symbol-change grid and does not file the news in any list.
    ''' </summary>
    Sub ProcessNewsSymbolChgMsg(sender As Object, e As EventArgs)
        Dim LineStr, SymbolNewsStr As String
        Dim News As NewsClass
        Dim LineStrArray() As String
        Dim SymbolNewsArray() As String
        SymbolNewsStr = ""
        LineStr = sender.ToString
        LineStrArray = Split(LineStr, SepPipe, , CompareMethod.Binary)
        If LineStrArray.Length < 9 Then Exit Sub

        News = New NewsClass
        With News
            .Symbol = LineStrArray(0)
            .NewsTimePrice = LineStrArray(1)
            .ExChange = LineStrArray(2)
            .TimePublished = LineStrArray(3)
            .TimeGetNews = LineStrArray(4)
            .NewsSource = LineStrArray(5)
            .NewsTitle = LineStrArray(6)
            If .NewsTitle.Length > 170 Then .NewsTitle = Left(.NewsTitle, 170)
            .NewsLink = LineStrArray(7)
            .NewsId = LineStrArray(8)
            Panel_News.GridNewsSymbolChg.Rows.Add(New Object() {.NewsId, .Symbol, .NewsTimePrice, .TimePublished,
                                .TimeGetNews, .NewsSource, .NewsTitle, .NewsLink})
        End With
    End Sub
    ''' <summary>
    ''' Inserts the news at row 0, so the newest item is on top. Times shorter than three characters
    ''' are ignored. Only news dated on or after NewsShowDate, as yyyyMMdd with "-" and "/" removed,
    ''' is shown. The Important grid shows every date.
    ''' </summary>
    Sub PutNewsInGrid(ByRef News As NewsClass, GridName As String, IsNewNews As Boolean)
        Dim PubDate As String = News.TimePublished
        If PubDate.Length < 3 Then Exit Sub
        Dim NewsKey As String = ""
        Dim Grid As DataGridView, PubDate_Short As String, GetTime_2 As String, SecurityP As SecurityClass
        Dim TitleCellNum As Integer, NewsMouseOn As Boolean
        With News
            If News.Symbol = "CA.SPG" Then iiii = 1
            PubDate = Mid(PubDate, 1, 10).Replace("-", "").Replace("/", "")
            ' An exchange other than CA or US goes to the Important grid but still has to pass the
            ' date check. Only the name "Important" skips that check.
            If CInt(PubDate) >= NewsShowDate Or GridName = "Important" Then
                If GridName = "CA" Then
                    Grid = Panel_News.PanelNewsCA.DgvNews
                    NewsMouseOn = Panel_News.PanelNewsCA.Scrolled
                    If Not .Read And .Visible Then
                        UnReadNewsNum_CA += 1
                        Panel_News.PanelNewsCA.lbl_UnRead.Text = "UnRead:" & UnReadNewsNum_CA
                        If UnReadNewsNum_CA > 0 Then Panel_News.PanelNewsCA.lbl_UnRead.ForeColor = Color.Red Else Panel_News.PanelNewsCA.lbl_UnRead.ForeColor = Color.Black

                    End If
                ElseIf GridName = "US" Then
                    Grid = Panel_News.PanelNewsUS.DgvNews
                    NewsMouseOn = Panel_News.PanelNewsUS.Scrolled
                    If Not .Read And .Visible Then
                        UnReadNewsNum_US += 1
                        Panel_News.PanelNewsUS.lbl_UnRead.Text = "UnRead:" & UnReadNewsNum_US
                        If UnReadNewsNum_US > 0 Then Panel_News.PanelNewsUS.lbl_UnRead.ForeColor = Color.Red Else Panel_News.PanelNewsUS.lbl_UnRead.ForeColor = Color.Black
                    End If
                Else
                    Grid = Panel_News.PanelNewsImportant.DgvNews
                    NewsMouseOn = Panel_News.PanelNewsImportant.Scrolled
                End If
                ' The last five characters of the receive time fill the time column.
                GetTime_2 = Right(.TimeGetNews, 5)
                SecurityP = GetSecurityFromSymbol(.Symbol, True)
                TitleCellNum = Get_ColumnNum("Title", Grid)
                If News.Symbol = "CA.GGG" Then iiii = 1
                ' Matched key words go in brackets before the title, for example "[gold/silver]
                ' Title…".
                If News.KeyWord.Length > 0 Then NewsKey = "[" & News.KeyWord & "]"

                Dim CoName As String = ""
                If SecurityP IsNot Nothing Then
                    If SecurityP.CompanyName Is Nothing Then
                        CoName = ""
                    Else
                        ' "^^" is replaced before "^", so a double caret gives one comma, not two.
                        CoName = SecurityP.CompanyName.Replace("^^", ",").Replace("^", ",")
                    End If
                End If



                ' The values must follow the grid's column order: id, symbol with the company on a
                ' second line, two blanks, insider volume, price, published time, receive time,
                ' source, processed, title and link.
                Grid.Rows.Insert(0, New Object() {.NewsId, .Symbol & vbCrLf & CoName, "", "", InsiderTrading.GetInsiderVolStr(SecurityP),
                    FormatPrice(News.NewsTimePrice.ToString()), .TimePublished, GetTime_2, .NewsSource,
                    .Processed, NewsKey & .NewsTitle, .NewsLink})
                If Not SecurityP Is Nothing Then
                    Call ShowHoldingAndOrderInAlertGrid(0, SecurityP, Grid, "Both")
                    If SecurityP.InsiderTopFilerVolume Then Grid.Rows(0).Cells("Col_InsiderVol").Style.ForeColor = InsiderTrading.GetInsiderVolColor(SecurityP)
                End If
                If Not NewsKey.Length = 0 Then
                    ' The fore colour set here is replaced at the read/unread step below. Only the
                    ' yellow back colour and the full-title tooltip remain.
                    Grid.Rows(0).Cells(TitleCellNum).Style.ForeColor = Color.Black
                    Grid.Rows(0).Cells(TitleCellNum).Style.BackColor = Color.Yellow
                    Grid.Rows(0).Cells(TitleCellNum).ToolTipText = News.NewsTitle
                End If
                If .Important Then
                    ' Rows made from the RowTemplate share its style under Mono: the row gets its own copy.
                    Grid.Rows(0).DefaultCellStyle = Grid.Rows(0).DefaultCellStyle.Clone()
                    Grid.Rows(0).DefaultCellStyle.BackColor = Color.Yellow
                    Grid.Rows(0).DefaultCellStyle.ForeColor = Color.Black
                End If

                ' Unread titles are dark blue and read titles are purple.
                If Not .Read Then Grid.Rows(0).Cells(TitleCellNum).Style.ForeColor = Color.FromArgb(0, 0, 198) Else Grid.Rows(0).Cells(TitleCellNum).Style.ForeColor = Color.FromArgb(128, 0, 128)
                ' Hidden news is still inserted, but as an invisible row. A visible row enables
                ' BtnNextPick, and it scrolls the grid to the top unless the user has scrolled
                ' that panel.
                If Not .Visible Then
                    Grid.Rows(0).Visible = False
                Else
                    Grid.Rows(0).Visible = True
                    Panel_News.BtnNextPick.Enabled = True
                    If Not NewsMouseOn Then SetFirstDisplayedScrollingRow(Grid)
                End If
            End If
        End With
    End Sub
    ''' <summary>
    ''' Uses the same date cutoff as PutNewsInGrid but has no Important exception. Every unread
    ''' filing raises the counter, whatever its Visible flag. Any exchange other than CA or US uses
    ''' the US filings grid. The published-time column receives TimePublished through the NewsTitle
    ''' variable, and no company name or key-word mark is added.
    ''' </summary>
    Sub PutSedarInSedarGrid(ByRef News As NewsClass, ExChange As String)
        Dim NewsKey As String = ""
        Dim Grid As DataGridView, PubDateShort As String, PubDate_Short As String, GetTime_2 As String, SecurityP As SecurityClass
        Dim TitleCellNum As Integer, NewsMouseOn As Boolean, NewsTitle As String

        With News
            PubDate_Short = .TimePublished
            PubDate_Short = Mid(PubDate_Short, 1, 10).Replace("-", "").Replace("/", "")
            If CInt(PubDate_Short) >= NewsShowDate Then
                If ExChange = "CA" Then
                    Grid = Panel_News.PanelNewsSedarCA.DgvNews
                    NewsMouseOn = Panel_News.PanelNewsSedarCA.Scrolled
                    If Not .Read Then
                        UnReadSedarNum_CA += 1
                        Panel_News.PanelNewsSedarCA.lbl_UnRead.Text = "UnRead:" & UnReadSedarNum_CA
                        If UnReadSedarNum_CA > 0 Then Panel_News.PanelNewsSedarCA.lbl_UnRead.ForeColor = Color.Red Else Panel_News.PanelNewsSedarCA.lbl_UnRead.ForeColor = Color.Black
                    End If
                ElseIf ExChange = "US" Then
                    Grid = Panel_News.PanelNewsSedarUS.DgvNews
                    NewsMouseOn = Panel_News.PanelNewsSedarUS.Scrolled
                    If Not .Read Then
                        UnReadSedarNum_US += 1
                        Panel_News.PanelNewsSedarUS.lbl_UnRead.Text = "UnRead:" & UnReadSedarNum_US
                        If UnReadSedarNum_US > 0 Then Panel_News.PanelNewsSedarUS.lbl_UnRead.ForeColor = Color.Red Else Panel_News.PanelNewsSedarUS.lbl_UnRead.ForeColor = Color.Black
                    End If
                Else
                    Grid = Panel_News.PanelNewsSedarUS.DgvNews ' for importan tab
                    NewsMouseOn = Panel_News.PanelNewsSedarUS.Scrolled
                End If
                GetTime_2 = Right(.TimeGetNews, 5)
                SecurityP = GetSecurityFromSymbol(.Symbol, True)
                TitleCellNum = Get_ColumnNum("Title", Grid)
                NewsTitle = .TimePublished
                Grid.Rows.Insert(0, New Object() {.NewsId, .Symbol, "", "", InsiderTrading.GetInsiderVolStr(SecurityP), FormatPrice(News.NewsTimePrice.ToString()), NewsTitle, GetTime_2, .NewsSource,
                        .Processed, .NewsTitle, .NewsLink})
                Call ShowHoldingAndOrderInAlertGrid(0, SecurityP, Grid, "Both")
                If Not SecurityP Is Nothing AndAlso SecurityP.InsiderTopFilerVolume Then Grid.Rows(0).Cells("Col_InsiderVol").Style.ForeColor = InsiderTrading.GetInsiderVolColor(SecurityP)
                ' Uses the same unread and read colours as PutNewsInGrid, given with an explicit
                ' alpha of 255.
                If Not .Read Then Grid.Rows(0).Cells(TitleCellNum).Style.ForeColor = Color.FromArgb(255, 0, 0, 198) Else Grid.Rows(0).Cells(TitleCellNum).Style.ForeColor = Color.FromArgb(255, 128, 0, 128)
                With Grid
                    If Not NewsMouseOn Then SetFirstDisplayedScrollingRow(Grid)
                End With
            End If
        End With
    End Sub
    ''' <summary>
    ''' Every row whose Symbol cell equals the news symbol gets the title in its News column, a back
    ''' colour for the age, and a tooltip with the time and title. Nothing happens unless the grid
    ''' has both columns. The hour is read from characters 12 and 13 of the published time. Brown
    ''' marks age 0, or age 1 published at hour 15 or later; DarkOrange marks ages up to 3. For
    ''' example, age 1 at hour 16 gives Brown and age 1 at hour 9 gives DarkOrange.
    ''' </summary>
    Sub RefreshGridsLastNews(ByRef Grid As DataGridView, NewsSymbol As String, NewsTimePublished As String, NewsAge As Integer, NewsTitle As String)
        Dim n As Integer, NewsPublishHour As Integer, mColor As Color
        Dim SymbolColumnNum As Integer = 100
        Dim NewsColumnNum As Integer = 100
        SymbolColumnNum = Get_ColumnNum("Symbol", Grid)
        NewsColumnNum = Get_ColumnNum("News", Grid)
        If Grid.RowCount > 0 And SymbolColumnNum >= 0 And NewsColumnNum >= 0 Then
            For n = 0 To Grid.RowCount - 1
                ' Rows with an empty symbol cell are skipped before the content is read.
                If Grid.Item(SymbolColumnNum, n).Value Is Nothing Then Continue For
                Dim Symbol As String = GetCellContentInDgvRow(Grid, n, "Symbol", SymbolColumnNum)
                If Symbol = NewsSymbol Then
                    If NewsTimePublished.Length > 0 Then
                        NewsPublishHour = CInt(Mid(NewsTimePublished, 12, 2))
                        NewsAge = NewsAge
                        ' Ages of 10 or more leave the row as it is. The only caller shown passes
                        ' ages of two or less.
                        If NewsAge >= 10 Then Continue For
                        If NewsAge = 0 Or (NewsAge = 1 And NewsPublishHour >= 15) Then
                            mColor = Color.Brown
                        ElseIf NewsAge <= 3 Then
                            mColor = Color.DarkOrange
                        ElseIf NewsAge <= 10 Then
                            mColor = Color.DarkGreen
                        Else
                            mColor = Color.DarkBlue
                        End If
                        Grid.Item(NewsColumnNum, n).Style.BackColor = mColor
                        Grid.Item(NewsColumnNum, n).Value = NewsTitle
                        Grid.Item(NewsColumnNum, n).ToolTipText = NewsTimePublished & vbCrLf & NewsTitle
                    End If
                End If
            Next
        End If
    End Sub
    ''' <summary>
    ''' Colours one given row from the security's LatestNews using the same age rule. Here ages over
    ''' 10 reset the cell to the grid's default back colour. An empty publish time leaves the hour
    ''' at 0. The link is copied only when a NewsLink column is found at an index above 0.
    ''' </summary>
    Sub ShowLastestNewsInGrid(RowNum As Integer, mSecurity As SecurityClass, ByRef Grid As DataGridView)
        Dim NewsColNum As Integer, NewPublishHour As Integer, mColor As Color, NewsLinkCol As Integer
        NewsColNum = Get_ColumnNum("News", Grid)
        NewsLinkCol = Get_ColumnNum("NewsLink", Grid)
        With mSecurity.LatestNews
            Dim NewsAge As Integer = mSecurity.LatestNews.NewsAge

            If .TimePublished.Length > 0 Then NewPublishHour = CInt(Mid(.TimePublished, 12, 2))
            If NewsAge = 0 Or (NewsAge = 1 And NewPublishHour >= 15) Then
                mColor = Color.Brown
            ElseIf NewsAge <= 3 Then
                mColor = Color.DarkOrange
            ElseIf NewsAge > 3 And NewsAge <= 10 Then
                mColor = Color.DarkGreen
            Else
                mColor = Grid.RowsDefaultCellStyle.BackColor
            End If

            Grid.Item(NewsColNum, RowNum).Style.BackColor = mColor
            Grid.Item(NewsColNum, RowNum).Value = .NewsTitle
            Grid.Item(NewsColNum, RowNum).ToolTipText = .NewsTitle
            If NewsLinkCol > 0 Then Grid.Item(NewsLinkCol, RowNum).Value = .NewsLink

        End With

    End Sub
    ''' <summary>
    ''' Overwrites News_KeyWords.txt with the given string as a single line. LoadNewsAlertKeyWords
    ''' splits it on SepPipe, so callers pass the words joined by SepPipe.
    ''' </summary>
    Public Sub SaveNewsKeyWords(ByRef KeyWordStr As String)
        Dim NewsTextFile As String = DataDir_C & "\News\News_KeyWords.txt"
        Dim lineStream As IO.StreamWriter
        lineStream = New IO.StreamWriter(NewsTextFile, False)
        lineStream.WriteLine(KeyWordStr)
        lineStream.Flush()
        lineStream.Close()
    End Sub

    ''' <summary>
    ''' Returns at once if any argument is empty. The request joins the exchange, the source "SW_"
    ''' plus the exchange, an id taken from the link, the requester, the type "Sedar" or "News", and
    ''' the link, all separated by "^^^". ShowNewsContent reads the first field of a reply as the
    ''' requesting control's name.
    ''' </summary>
    Public Sub ReqNewsContent(ReqSource As String, NewsTitle As String, NewsLink As String, ExChange As String)
        If ReqSource.Length <= 0 Or NewsTitle.Length <= 0 Or NewsLink.Length <= 0 Or ExChange.Length <= 0 Then Exit Sub
        Dim ReqMsg As String, NewsSource As String, NewsType As String, NewsID As String
        If SharedFunctions.IsSedar(NewsTitle) Then
            NewsType = "Sedar"
        Else
            NewsType = "News"
        End If
        NewsSource = "SW_" & ExChange
        If ExChange = "CA" Then
            NewsID = SharedFunctions.GetNewsID_SW_CA(NewsLink)
        Else
            NewsID = SharedFunctions.GetNewsID_SW_US(NewsLink)
        End If
        ReqMsg = ExChange & "^^^" & NewsSource & "^^^" & NewsID & "^^^" & ReqSource & "^^^" & NewsType & "^^^" & NewsLink
        MsgSendToServer_DC.SendNewsContentReqToServer_DC(ReqMsg)

    End Sub
    ''' <summary>
    ''' A reply needs at least three "^^^" fields: control name, source and body. A few byte
    ''' sequences are removed from the body, and a background colour is put into its body style. For
    ''' "Panel_News", the window sits at the left edge of the screen under the cursor and reaches to
    ''' FrmNews if that is visible, or else to the main form. Other names centre it on that screen.
    ''' An empty control name shows nothing.
    ''' </summary>
    Public Sub ShowNewsContent(sender As String, e As EventArgs) 'sender= Patch+"^^^"+NewsSource+"^^^"+ContentStr
        Dim newsMsg As String, LocalNewsSource As String = ""

        newsMsg = sender.ToString
        Dim MsgArray() As String = Split(newsMsg, "^^^", , CompareMethod.Binary)
        If MsgArray.Length <= 2 Then Exit Sub
        Dim ctrName As String, Source As String, NewsBody As String  's & "^^^" & NewsSource & "^^^" & NewsBodyCompleteStr
        Dim KeyWordFound As Boolean, startColor1 As String, EndColor1 As String
        Dim WebView As Microsoft.Web.WebView2.WinForms.WebView2
        ctrName = MsgArray(0)
        Source = MsgArray(1)
        NewsBody = MsgArray(2)
        NewsBody = NewsBody.Replace(" ¢ € œ", """")  'for sedar news
        NewsBody = NewsBody.Replace(" ¢ €", """")  'for sedar news
        NewsBody = NewsBody.Replace(ChrW(&H9D).ToString, "")  'for sedar news

        NewsBody = Replace(NewsBody, "<body style=""", "<body style=""background-color:#F9FBE7;""")
        If NewsBody Is Nothing Then NewsBody = ""

        WebView = Frm_NewsContent.WebView2_NewsContent
        With Frm_NewsContent
            If ctrName.Length > 0 Then
                .Text = "NewsContent"
                If Not .Visible Then .Visible = True
                Dim TargetScreen1 As Screen = Screen.FromPoint(Cursor.Position)
                If ctrName = "Panel_News" Then
                    .Left = TargetScreen1.Bounds.Left
                    If FrmNews.Visible Then
                        .Top = FrmNews.Top
                        .Width = FrmNews.Left - .Left
                    Else
                        .Width = MainForm_ATM.Left - .Left
                        .Top = MainForm_ATM.Top
                    End If
                Else
                    .Left = (TargetScreen1.Bounds.Width - .Width) / 2 + TargetScreen1.Bounds.Left
                    .Top = (TargetScreen1.Bounds.Height - .Height) / 2 + TargetScreen1.Bounds.Top
                End If
                .BringToFront()
            Else
                WebView = Nothing
            End If
        End With
        If WebView Is Nothing Then Exit Sub
        ' For Sedar the body is a path on the server, opened on port 188, not HTML to render.
        If Source.ToUpper = "SEDAR" Then
            WebView.Source = New System.Uri("http://" & ServerIP_ASM & ":188" & NewsBody)
        Else
            ' Image sources that start with "/News" are pointed at the news site in the settings,
            ' so they load outside the server page.
            LocalNewsSource = Replace(NewsBody, "src=""/News", "src=""" & My.Settings.NewsSite_SW & "/News")
            KeyWordFound = False


            ' Each key word found after a space, ">" or quote, and before a space, hyphen or
            ' quote, is wrapped in a yellow span in all five forms, ignoring case. The key word is
            ' written back as typed in the list, so "GOLD" on the page shows as "gold" if the list
            ' holds "gold".
            For Each KeyWord In If(NewsKeyWords, New String() {})
                KeyWord = KeyWord.Trim
                If InStr(LocalNewsSource, " " & KeyWord & " ", vbTextCompare) > 0 _
                    Or InStr(LocalNewsSource, ">" & KeyWord & " ", vbTextCompare) > 0 _
                    Or InStr(LocalNewsSource, ">" & KeyWord & "-", vbTextCompare) > 0 _
                    Or InStr(LocalNewsSource, """" & KeyWord & """", vbTextCompare) > 0 _
                    Or InStr(LocalNewsSource, " " & KeyWord & "-", vbTextCompare) > 0 _
                    Then
                    KeyWordFound = True
                    startColor1 = "<span style=""background-color: #ffff00;"">"
                    EndColor1 = "</span>"
                    LocalNewsSource = Replace(LocalNewsSource, " " & KeyWord & " ", " " & startColor1 & KeyWord & EndColor1 & " ", , , vbTextCompare)
                    LocalNewsSource = Replace(LocalNewsSource, ">" & KeyWord & " ", ">" & startColor1 & KeyWord & EndColor1 & " ", , , vbTextCompare)
                    LocalNewsSource = Replace(LocalNewsSource, ">" & KeyWord & "-", ">" & startColor1 & KeyWord & EndColor1 & "-", , , vbTextCompare)
                    LocalNewsSource = Replace(LocalNewsSource, """" & KeyWord & """", """" & startColor1 & KeyWord & EndColor1 & """", , , vbTextCompare)
                    LocalNewsSource = Replace(LocalNewsSource, " " & KeyWord & "-", " " & startColor1 & KeyWord & EndColor1 & "-", , , vbTextCompare)
                End If
            Next
            NewsWebState = "HtmlText"
            ' CoreWebView2 is Nothing until the web view's core has been initialised, so this call
            ' needs that to have happened.
            WebView.CoreWebView2.NavigateToString(LocalNewsSource)
            WebView.BringToFront()
        End If
    End Sub
    ''' <summary>
    ''' The message is "exchange,id". The first stored news with that id, under any symbol, is
    ''' marked Processed. Then the P cell of the first matching row is ticked in the exchange's news
    ''' grid, and also in the filings grid for Sedar titles. Any exchange other than CA uses the US
    ''' list and grids.
    ''' </summary>
    Public Sub ProcessNewsProcessed_C(sender As Object, e As EventArgs)
        Dim Msg As String = sender.ToString
        Dim InfoArray() As String = Split(Msg, ",", , CompareMethod.Binary)
        Dim ExChange As String = InfoArray(0)
        Dim NewsId As String = InfoArray(1)
        Dim NewsList As Collection
        Dim mGrid, mGridSedar As DataGridView
        If ExChange = "CA" Then
            NewsList = AllNewsList_CA
            mGrid = Panel_News.PanelNewsCA.DgvNews
            mGridSedar = Panel_News.PanelNewsSedarCA.DgvNews
        Else
            NewsList = AllNewsList_US
            mGrid = Panel_News.PanelNewsUS.DgvNews
            mGridSedar = Panel_News.PanelNewsSedarUS.DgvNews
        End If
        Dim TestNewsID As String, n As Integer, NewsProcessedCellNum As Integer, NewsIdCellNum As Integer
        For Each mNews As NewsClass In NewsList
            If mNews.NewsId = NewsId Then
                If Not mNews.Processed Then mNews.Processed = True

                NewsProcessedCellNum = Get_ColumnNum("P", mGrid)
                NewsIdCellNum = Get_ColumnNum("ID", mGrid)

                For n = 0 To mGrid.Rows.Count - 1
                    ' Every row in the grid needs a value in its ID cell for this to work.
                    TestNewsID = mGrid(NewsIdCellNum, n).Value.ToString
                    If TestNewsID = NewsId Then
                        mGrid(NewsProcessedCellNum, n).Value = CheckState.Checked
                        Exit For
                    End If
                Next

                If SharedFunctions.IsSedar(mNews.NewsTitle) Then
                    NewsProcessedCellNum = Get_ColumnNum("P", mGridSedar)
                    NewsIdCellNum = Get_ColumnNum("ID", mGridSedar)
                    For n = 0 To mGridSedar.Rows.Count - 1
                        TestNewsID = mGridSedar(NewsIdCellNum, n).Value.ToString
                        If TestNewsID = NewsId Then
                            mGridSedar(NewsProcessedCellNum, n).Value = CheckState.Checked
                            Exit For
                        End If
                    Next
                End If
                Exit For
            End If
        Next
    End Sub
    ''' <summary>
    ''' Reads and trims the whole file, splits it on SepPipe, and lists each trimmed word. An empty
    ''' file gives one empty key word. With no file, NewsKeyWords keeps its previous value.
    ''' </summary>
    Sub LoadNewsAlertKeyWords()
        Dim StrArray() As String
        Dim filePath As String = DataDir_C & "\News\News_KeyWords.txt"
        If File.Exists(filePath) Then
            NewsAlertKeyWords = File.ReadAllText(filePath).Trim
            ' The list box is not cleared first, so the words are added to whatever it already
            ' holds.
            NewsKeyWords = Split(NewsAlertKeyWords, SepPipe, , CompareMethod.Binary)
            For Each Keyword In NewsKeyWords
                Panel_News.ListBoxKeyWords.Items.Add(Keyword.Trim)
            Next
        Else
            NewsAlertKeyWords = ""
        End If

    End Sub
    ''' <summary>
    ''' Writes one line per news item in the chosen list, with 14 SepPipe fields. Boolean values are
    ''' written as "True" or "False", which the loader converts back. Any name other than CA or US
    ''' saves the Important list to News_&lt;name&gt;.txt. There is no Catch, so write errors reach
    ''' the caller, but the Finally still closes the file and clears the in-use flag.
    ''' </summary>
    Sub SaveNews(exChange As String)
        Dim News As NewsClass, filePath As String, NewsArr As String(), NewsJoinStr As String
        Dim NewsList As Collection

        If exChange = "CA" Then
            If NewsFileInUse_CA Then Exit Sub
            NewsList = AllNewsList_CA
            NewsFileInUse_CA = True
        ElseIf exChange = "US" Then
            If NewsFileInUse_US Then Exit Sub
            NewsList = AllNewsList_US
            NewsFileInUse_US = True
        Else
            If NewsFileInUse_Important Then Exit Sub
            NewsList = AllNewsList_Important
            NewsFileInUse_Important = True
        End If

        filePath = DataDir_C & "\News\News_" & exChange & ".txt"
        Dim lineStream As IO.StreamWriter = Nothing
        Try
            lineStream = New IO.StreamWriter(filePath, False)
            For Each News In NewsList
                If News.Read Then iiii = 1
                With News
                    ' The order here must match the indices in LoadNewsFromFile, with source at
                    ' field 4. This differs from the order of server records.
                    NewsJoinStr = .NewsId & SepPipe & .Symbol & SepPipe & .ExChange & SepPipe & .NewsTimePrice & SepPipe & .NewsSource & SepPipe &
                        .TimePublished & SepPipe & .TimeGetNews & SepPipe & .NewsTitle & SepPipe & .NewsLink & SepPipe & .Read & SepPipe & .Important & SepPipe & .Visible & SepPipe & .KeyWord & SepPipe & .Processed.ToString
                    lineStream.WriteLine(NewsJoinStr)
                End With
            Next
            lineStream.Flush()
        Finally
            If lineStream IsNot Nothing Then lineStream.Close()

            If exChange = "CA" Then
                NewsFileInUse_CA = False
            ElseIf exChange = "US" Then
                NewsFileInUse_US = False
            Else
                NewsFileInUse_Important = False
            End If
        End Try
    End Sub
    ''' <summary>
    ''' Loads only the last User.MaxNewsNum lines. For example, with 1500 lines and a maximum of
    ''' 1000, the first 500 lines are skipped and the progress bar runs from 0 to 999, updated every
    ''' 100 lines. Blank lines and lines with fewer than 13 fields are skipped. Any exception stops
    ''' the rest of the file and shows its message.
    ''' </summary>
    Public Sub LoadNewsFromFile(exChange As String) 'For the first time load up. 
        Dim filePath As String, LineStr As String, NewsArr As String()
        Dim News As NewsClass
        Dim ProcessedValue As Boolean
        Dim EndTest As Boolean
        Dim NewsDate As String = ""
        Try
            filePath = DataDir_C & "\News\News_" & exChange & ".txt"
            If Not File.Exists(filePath) Then
                Exit Sub
            End If


            Dim FileArr() As String = File.ReadAllLines(filePath)
            If FileArr.Length <= 0 Then Exit Sub
            Dim SkippedL, EndL, TotalLine As Integer
            If FileArr.Length > User.MaxNewsNum Then
                SkippedL = FileArr.Length - User.MaxNewsNum
            Else
                SkippedL = 0
            End If
            Frm_StartUp.ProgressBarStart.Minimum = 0
            Frm_StartUp.ProgressBarStart.Maximum = FileArr.Length - 1 - SkippedL
            For l = SkippedL To FileArr.Length - 1
                If l Mod 100 = 0 Then Frm_StartUp.ProgressBarStart.Value = l - SkippedL
                If FileArr(l).Trim.Length = 0 Then Continue For
                NewsArr = Split(FileArr(l), SepPipe, , CompareMethod.Binary)
                If NewsArr.Length < 13 Then Continue For
                News = New NewsClass()
                With News
                    .NewsId = NewsArr(0)
                    ' CA ids without "SW_CA:" get it added, so that every CA key starts with it.
                    ' An id shorter than six characters throws here.
                    If exChange = "CA" AndAlso Not .NewsId.Substring(0, 6) = "SW_CA:" Then
                        .NewsId = "SW_CA:" & .NewsId
                        iiii = 1
                    End If
                    .Symbol = NewsArr(1)

                    .ExChange = NewsArr(2)
                    If .Symbol.Length > 0 And .Symbol.Length <= 3 AndAlso Not .Symbol = "*" Then
                        .Symbol = .ExChange & "." & .Symbol
                    ElseIf .Symbol.Length > 3 AndAlso Not .Symbol.Substring(0, 3) = .ExChange & "." Then
                        .Symbol = .ExChange & "." & .Symbol
                    End If

                    .NewsTimePrice = NewsArr(3)
                    .NewsSource = NewsArr(4)

                    .TimePublished = NewsArr(5)

                    .TimeGetNews = NewsArr(6)

                    .NewsTitle = NewsArr(7)
                    .NewsLink = NewsArr(8)
                    ' Read, Important and Visible are converted from "True" or "False".
                    ' ProcessNews recomputes Visible for new CA and US news, so the stored flag
                    ' matters only for the Important list.
                    .Read = NewsArr(9)
                    .Important = NewsArr(10)
                    .Visible = NewsArr(11)
                    .KeyWord = NewsArr(12)

                    If .Read And .Visible Then iiii = 1

                    If Not NewsArr.Length < 13 Then News.KeyWord = NewsArr(12)
                    ' Processed is read only when a fourteenth field exists.
                    If Not NewsArr.Length < 14 Then News.Processed = NewsArr(13)

                    ' Set on every line, so it ends up holding the id of the last line loaded.
                    ' LoadLocalNewsInfoFromFile then sends that id to the server.
                    If exChange = "CA" Then
                        User.LastNewsId_CA = News.NewsId
                    ElseIf exChange = "US" Then
                        User.LastNewsId_US = News.NewsId
                    End If

                    ' Lines from the Important file go straight into AllNewsList_Important keyed
                    ' by id, and ids already held are skipped. Lines from other files pass through
                    ' ProcessNews marked "File", which skips key-word matching and body downloads,
                    ' and only when their exchange field matches the file.
                    If exChange = "Important" Then 'for news Alert
                        If Not AllNewsList_Important.Contains(News.NewsId) Then AllNewsList_Important.Add(News, News.NewsId)
                    Else
                        If News.ExChange = exChange Then ProcessNews(News, "File", False)
                    End If
                End With  'News
            Next
            ' Resets the start-up progress bar after a full pass.
            Frm_StartUp.ProgressBarStart.Value = 0
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Ignores symbols of three characters or fewer. "CA.ABC.U" gives exchange letter "C", where
    ''' anything other than CA gives "U", and ticker "ABC". The link gets "/C/ABC" added, and ":"
    ''' after "Z-C" or "-U" becomes "!". For example, "…Z-C:123" becomes "…Z-C!123/C/ABC".
    ''' </summary>
    Public Sub GotChartNewsLink(NewsSymbol As String, NewsTitle As String, NewsLink As String, MouseButton As Integer)
        If Not NewsSymbol.Length > 3 Then Exit Sub
        Dim ctrName As String = Frm_NewsContent.Tag.ToString
        Dim FirstCOnt_us As String = NewsSymbol.Substring(0, 2), FirstCOnt, Ticker As String
        If FirstCOnt_us = "CA" Then FirstCOnt = "C" Else FirstCOnt = "U"
        Ticker = NewsSymbol.Substring(3)
        Dim n As Integer = Ticker.IndexOf(".")
        If n > 0 Then Ticker = Ticker.Substring(0, n)
        NewsLink = Replace(NewsLink, "Z-C:", "Z-C!") & "/" & FirstCOnt & "/" & Ticker
        NewsLink = Replace(NewsLink, "-U:", "-U!")

        ' One button value asks the server for the content, with Frm_NewsContent's tag as the
        ' requester. The other opens the link externally, but only when it parses as an absolute
        ' http or https URI.
        If MouseButton = &H100000 Then
            ReqNewsContent(ctrName, NewsTitle, NewsLink, FirstCOnt_us)
        ElseIf MouseButton = &H400000 AndAlso NewsLink.Length > 0 Then
            Dim LinkUri As Uri = Nothing
            If Uri.TryCreate(NewsLink, UriKind.Absolute, LinkUri) AndAlso (LinkUri.Scheme = Uri.UriSchemeHttp Or LinkUri.Scheme = Uri.UriSchemeHttps) Then
                ' The checked URI is passed to explorer.exe, which opens it outside the program.
                System.Diagnostics.Process.Start("explorer.exe", LinkUri.AbsoluteUri)
            End If
        End If
    End Sub


    ''' <summary>
    ''' Start-up step after the watch lists: the saved news and key words are loaded, then the
    ''' server is asked for the news after the last id held (LastNewsId_CA, then _US).
    ''' </summary>
    Public Sub LoadLocalNewsInfoFromFile(sender As Object, e As EventArgs)
        LoadNewsAlertKeyWords()
        LoadNewsFromFile("CA")
        LoadNewsFromFile("US")
        LoadNewsFromFile("Important")
        ' LoadNewsFromFile sets LastNewsId_CA and LastNewsId_US line by line, so this request has
        ' to come after the file loads.
        SendLastNewsIDToServer_DC()
    End Sub

End Module
