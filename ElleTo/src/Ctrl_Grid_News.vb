''' <summary>
''' A user control that lists news items in one DataGridView and acts on them according to the
''' grid's Tag string, which picks the CA or US news collection (or the Sedar and search variants)
''' and the matching unread counter in NewsProcess. Left, middle and double clicks go through
''' NewsGridClick to ShowNews, which marks the row's title purple, marks the matching news item
''' read, adjusts the unread counters and then opens the link in a browser, navigates the search
''' viewer, or sends a content request to the server. A right click opens a context menu whose items
''' mark news read, flag or unflag it as important through events, hide news for a symbol, or mark
''' everything read, and most of them persist with NewsProcess.SaveNews. Hover handling shares the
''' MouseEnterCell, DragDropMouseDn and ChartAbr* values with other code, and CellMouseLeave must
''' reset MouseEnterCell before the next cell's move is handled. The Scrolled flag is set by
''' scrolling and cleared by a timer.
''' </summary>
Public Class Ctrl_Grid_News

    ''' <summary>
    ''' InitializeComponent must run first so that DgvNews exists before double buffering is
    ''' switched on and the built-in cell tooltips are turned off; hover text is shown instead
    ''' through the delayed tooltip timer started in CellMouseMove.
    ''' </summary>
    Public Sub New()

        Me.InitializeComponent()
        Call Ctrl_AccountInfo.DBufferDataGridView(DgvNews, True)
        DgvNews.ShowCellToolTips = False

    End Sub
#Region "Events"
    ''' <summary>
    ''' Raised on every mouse down with the grid's Tag and the row index, which is -1 when the
    ''' column header is pressed.
    ''' </summary>
    Public Event CurrentDgvRowSelected(ByVal DgvTag As String, ByVal RowNum As Integer)
    ''' <summary>
    ''' Raised once for each selected row whose first cell holds a non-empty ID; this control only
    ''' recolours the row, so handlers must store the flag themselves.
    ''' </summary>
    Public Event NewsImportantSet(NewsId As String)
    Public Event NewsImportantCancel(NewsId As String)
#End Region
#Region "Declarations"
    ''' <summary>
    ''' Backs Scrolled: it is set by the first Scroll event of a burst and cleared by the
    ''' Timer_ScrollBar_News tick.
    ''' </summary>
    Dim _Scrolled As Boolean

#End Region
#Region "Properties"
    Public Property Scrolled() As Boolean
        Get
            Return _Scrolled
        End Get
        Set(ByVal Value As Boolean)
            _Scrolled = Value
        End Set
    End Property

#End Region
#Region "Methods"

    ''' <summary>
    ''' Marks the first selected row's news item as read. Only the plain CA and US grids are
    ''' handled; any other Tag exits without a change. The unread counter drops only when the item
    ''' was still unread, so repeating the command does not count it twice. The save runs whenever
    ''' the ID is found, even if the item was already read, and nothing is saved when no item
    ''' matches.
    ''' </summary>
    Private Sub ToolStripMenuItemNewsRead_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItemNewsRead.Click

        Dim NewsId As String
        Dim CurrNews As NewsClass
        Dim NewsList As Collection
        Dim NewsType As String
        If DgvNews.SelectedRows Is Nothing = False Then

            If DgvNews.Tag = "Dgv_News_CA" Then
                NewsList = PublicVar_C.AllNewsList_CA
                NewsType = "CA"
            ElseIf DgvNews.Tag = "Dgv_News_US" Then
                NewsList = PublicVar_C.AllNewsList_US
                NewsType = "US"
            Else
                NewsList = Nothing
                Exit Sub
            End If

            ' Column indexes are looked up by header name, so the handler does not depend on
            ' column order.
            Dim ColNum_NewsId As Integer = SharedFunctions.Get_ColumnNum("ID", DgvNews)
            Dim ColNum_NewsTitle As Integer = SharedFunctions.Get_ColumnNum("Title", DgvNews)
            ' Only SelectedRows(0) is used; other rows in a multi-selection are left unchanged.
            NewsId = DgvNews.SelectedRows.Item(0).Cells(ColNum_NewsId).Value.ToString

            ' Purple title text is the read marker that ShowNews and the mark-all command also
            ' apply.
            DgvNews.SelectedRows.Item(0).Cells(ColNum_NewsTitle).Style.ForeColor = Color.FromArgb(128, 0, 128) 'Purple

            For Each CurrNews In NewsList
                If CurrNews.NewsId = NewsId Then
                    If CurrNews.Read = False Then 'Not read->Read
                        CurrNews.Read = True
                        If NewsType = "CA" Then
                            NewsProcess.UnReadNewsNum_CA -= 1
                            lbl_UnRead.Text = "UnRead:" & NewsProcess.UnReadNewsNum_CA
                        ElseIf NewsType = "US" Then
                            NewsProcess.UnReadNewsNum_US -= 1
                            lbl_UnRead.Text = "UnRead:" & NewsProcess.UnReadNewsNum_US
                        End If
                    End If
                    NewsProcess.SaveNews(NewsType)
                    Exit For 'Found, update, then exit For
                End If
            Next

        End If
    End Sub

    ''' <summary>
    ''' Walks the selection from the last row to the first. Each row gets a yellow background, and
    ''' its first cell is taken as the news ID.
    ''' </summary>
    Private Sub ToolStripMenuItemNewsImportant_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItemNewsImportant.Click

        Dim row As Integer
        Dim CurrNewsId As String

        With DgvNews
            If .SelectedRows Is Nothing = False Then
                For row = .SelectedRows.Count - 1 To 0 Step -1
                    ' Rows made from the RowTemplate share its style under Mono: the row gets its own copy.
                    .SelectedRows(row).DefaultCellStyle = .SelectedRows(row).DefaultCellStyle.Clone()
                    .SelectedRows(row).DefaultCellStyle.BackColor = Color.Yellow
                    CurrNewsId = .SelectedRows(row).Cells(0).Value.ToString
                    ' A row with an empty ID is still painted yellow, but no event is raised for
                    ' it.
                    If CurrNewsId IsNot Nothing Then
                        If CurrNewsId.Length > 0 Then
                            RaiseEvent NewsImportantSet(CurrNewsId)
                        End If
                    End If
                Next
            End If
        End With
    End Sub
    ''' <summary>
    ''' Puts back the grid's default row colours on each selected row and raises NewsImportantCancel
    ''' for each non-empty ID in the first cell.
    ''' </summary>
    Private Sub ToolStripMenuItemCancelImportant_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItemCancelImportant.Click

        Dim row As Integer
        Dim CurrNewsId As String

        With DgvNews
            If .SelectedRows Is Nothing = False Then
                For row = .SelectedRows.Count - 1 To 0 Step -1
                    .SelectedRows(row).DefaultCellStyle.BackColor = .RowsDefaultCellStyle.BackColor
                    .SelectedRows(row).DefaultCellStyle.ForeColor = .RowsDefaultCellStyle.ForeColor
                    CurrNewsId = .SelectedRows(row).Cells(0).Value.ToString
                    If CurrNewsId IsNot Nothing Then
                        If CurrNewsId.Length > 0 Then
                            RaiseEvent NewsImportantCancel(CurrNewsId)
                        End If
                    End If
                Next
            End If
        End With
    End Sub

    ''' <summary>
    ''' Stops news for the security of the selected row. It turns off that security's NewsEnable
    ''' flag and saves it, marks the matching news item read and not visible, hides the grid row,
    ''' and saves the news list. Grids other than the plain CA and US ones are ignored.
    ''' </summary>
    Private Sub ToolStripMenuItemNewsFiltSymbol_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItemNewsFiltSymbol.Click

        Dim SelectedSymbol As String
        Dim SelSecurity As SecurityClass
        Dim NewsType As String
        Dim SymbolPos As Integer
        Dim NewsId As String
        Dim CurrNews As NewsClass
        Dim NewsList As Collection

        If DgvNews.Tag = "Dgv_News_CA" Then
            NewsList = PublicVar_C.AllNewsList_CA
            NewsType = "CA"
        ElseIf DgvNews.Tag = "Dgv_News_US" Then
            NewsList = PublicVar_C.AllNewsList_US
            NewsType = "US"
        Else
            NewsList = Nothing
            Exit Sub
        End If

        If DgvNews.SelectedRows Is Nothing = False Then
            ' The symbol cell in column 1 can hold extra text after a CRLF, and only the part
            ' before it is kept; for example "ABC" & vbCrLf & "more" becomes "ABC". A CRLF at
            ' position 0, or none at all, leaves the text whole.
            SelectedSymbol = DgvNews.SelectedRows.Item(0).Cells(1).Value.ToString
            SymbolPos = SelectedSymbol.IndexOf(vbCrLf)
            If SymbolPos > 0 Then SelectedSymbol = SelectedSymbol.Substring(0, SymbolPos)
            ' When the symbol resolves to no security, no news setting is changed or saved.
            SelSecurity = PublicVar_C.GetSecurityFromSymbol(SelectedSymbol, False)
            If SelSecurity IsNot Nothing Then
                If SelSecurity.NewsEnable = True Then SelSecurity.NewsEnable = False
                Call MainModule.SaveSecLocalInfo(SelSecurity)
            End If
            NewsId = DgvNews.SelectedRows.Item(0).Cells(0).Value.ToString
            For Each CurrNews In NewsList
                If CurrNews.NewsId = NewsId Then
                    If CurrNews.Read = False Then 'Not read->Read
                        CurrNews.Read = True
                        If NewsType = "CA" Then
                            NewsProcess.UnReadNewsNum_CA -= 1
                            lbl_UnRead.Text = "UnRead:" & NewsProcess.UnReadNewsNum_CA
                        ElseIf NewsType = "US" Then
                            NewsProcess.UnReadNewsNum_US -= 1
                            lbl_UnRead.Text = "UnRead:" & NewsProcess.UnReadNewsNum_US
                        End If
                    End If
                    ' The item is hidden in the stored list as well as in the grid, so the change
                    ' survives the save below.
                    CurrNews.Visible = False
                    Exit For 'Found, update, then exit For
                End If
            Next
            ' The style is cloned before the font is changed, so the regular font applies to this
            ' row alone and not to a style it may share.
            DgvNews.SelectedRows.Item(0).DefaultCellStyle = DgvNews.SelectedRows.Item(0).DefaultCellStyle.Clone()
            DgvNews.SelectedRows.Item(0).DefaultCellStyle.Font = New Font(DgvNews.Font, FontStyle.Regular)
            DgvNews.SelectedRows.Item(0).Visible = False
            NewsProcess.SaveNews(NewsType)
        End If


    End Sub
    ''' <summary>
    ''' Marks every news item as read. Unlike the other commands, it also accepts the two Sedar
    ''' grids, which save under the "CA" or "US" type. The grid loop recolours only the rows that
    ''' are loaded, while the list loop marks every item in the collection, including items not
    ''' shown.
    ''' </summary>
    Private Sub ToolStripMenuItemAllSetRead_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItemAllSetRead.Click

        Dim CurrNews As NewsClass
        Dim NewsType As String
        Dim NewsList As Collection

        If DgvNews.Tag = "Dgv_News_CA" Then
            NewsList = PublicVar_C.AllNewsList_CA
            NewsType = "CA"
        ElseIf DgvNews.Tag = "Dgv_News_US" Then
            NewsList = PublicVar_C.AllNewsList_US
            NewsType = "US"
        ElseIf DgvNews.Tag = "Dgv_News_SedarCA" Then
            NewsList = PublicVar_C.AllSedarList_CA
            NewsType = "CA"
        ElseIf DgvNews.Tag = "Dgv_News_SedarUS" Then
            NewsList = PublicVar_C.AllSedarList_US
            NewsType = "US"
        Else
            NewsList = Nothing
            NewsType = ""
            Exit Sub
        End If

        Dim ColNum_NewsTitle As Integer = SharedFunctions.Get_ColumnNum("Title", DgvNews)

        'Set All news loaded in Grid as Read
        For Each TempRow As DataGridViewRow In DgvNews.Rows
            TempRow.Cells(ColNum_NewsTitle).Style.ForeColor = Color.FromArgb(128, 0, 128) 'Purple
        Next

        'Set All News List as Read
        For Each CurrNews In NewsList
            If CurrNews.Read = False Then
                CurrNews.Read = True
            End If
        Next

        ' The counter for the grid's Tag is reset to zero instead of being decremented, because
        ' every item in that list is now read.
        If DgvNews.Tag = "Dgv_News_CA" Then
            NewsProcess.UnReadNewsNum_CA = 0
            lbl_UnRead.Text = "UnRead:" & NewsProcess.UnReadNewsNum_CA
        ElseIf DgvNews.Tag = "Dgv_News_US" Then
            NewsProcess.UnReadNewsNum_US = 0
            lbl_UnRead.Text = "UnRead:" & NewsProcess.UnReadNewsNum_US
        ElseIf DgvNews.Tag = "Dgv_News_SedarCA" Then
            NewsProcess.UnReadSedarNum_CA = 0
            lbl_UnRead.Text = "UnRead:" & NewsProcess.UnReadSedarNum_CA
        ElseIf DgvNews.Tag = "Dgv_News_SedarUS" Then
            NewsProcess.UnReadSedarNum_US = 0
            lbl_UnRead.Text = "UnRead:" & NewsProcess.UnReadSedarNum_US
        End If

        'Save
        NewsProcess.SaveNews(NewsType)

    End Sub

    ''' <summary>
    ''' Sends the processed notice for the selected row first, then shows the news with an empty
    ''' click type, which takes ShowNews's content-request path. Finally it opens the security
    ''' editor for the row's symbol, cut at the first CRLF in the same way as in the filter command.
    ''' </summary>
    Private Sub TSMItem_ProcessSedarNews_Click(sender As Object, e As EventArgs) Handles TSMItem_ProcessSedarNews.Click

        Dim SelNewsSymbol As String = ""
        Dim ColNum_Symbol As Integer
        Dim SymbolPos As Integer

        If DgvNews.SelectedRows Is Nothing = True Then Exit Sub

        Call SetNewsAsProcessed(DgvNews, DgvNews.SelectedRows(0).Index)
        Call NewsGridClick(DgvNews, DgvNews.SelectedRows(0).Index)

        ColNum_Symbol = SharedFunctions.Get_ColumnNum("Symbol", DgvNews)
        SelNewsSymbol = DgvNews.SelectedRows(0).Cells(ColNum_Symbol).Value.ToString
        SymbolPos = SelNewsSymbol.IndexOf(vbCrLf)
        If SymbolPos > 0 Then
            SelNewsSymbol = SelNewsSymbol.Substring(0, SymbolPos)
        End If

        EditSecurityInfo.EditSecInfo(Nothing, SelNewsSymbol)
    End Sub
    ''' <summary>
    ''' While a drag is pending, moves are handed to the drag routine. Otherwise only the first move
    ''' after a cell is entered does any work, because MouseEnterCell stays true until
    ''' CellMouseLeave clears it. The flag is set before the readiness and header checks, so those
    ''' early exits also count as having entered the cell.
    ''' </summary>
    Private Sub DgvNews_CellMouseMove(sender As Object, e As DataGridViewCellMouseEventArgs) Handles DgvNews.CellMouseMove
        If DragDropMouseDn = True Then
            Call SharedFunctions.DgvDrgDropGetSymbol(sender, e, DragDropMouseDn)
        Else
            If MouseEnterCell = False Then
                MouseEnterCell = True
                Dim Grid As DataGridView = sender
                If User.FrmsReady = False Then Exit Sub
                Dim ColIndex As Integer
                If e.ColumnIndex < 0 Or e.RowIndex < 0 Then Exit Sub
                ColIndex = SharedFunctions.Get_ColumnNum("Symbol", Grid)
                ' These shared values record the hovered row and its symbol; the watch-list and
                ' sector menu items later read ChartAbrSymbol.
                ChartAbrRowIndex = e.RowIndex
                ChartAbrColSymbol = ColIndex
                ChartAbrSymbol = SharedFunctions.GetCellContentInDgvRow(Grid, e.RowIndex, "Symbol", ColIndex)
                ' The chart preview appears only when the pointer is over the Symbol column, and
                ' the detail view follows only when the first detail window's check box is ticked
                ' and no drag is in progress.
                If e.ColumnIndex = ColIndex Then
                    Call Grid_Module.MoveMouseToShowChartAbr(Grid, e.RowIndex, e.ColumnIndex, ColIndex)
                    If CtrlDetailWindow(0).Chk_MouseInToShowDetail.Checked = True And DragDropMouseDn = False Then
                        Call Grid_Module.MoveMouseToShowSecInFormDetail(Grid, e.RowIndex, e.ColumnIndex, ColIndex)
                    End If
                End If
                'ToolTip
                If Grid(e.ColumnIndex, e.RowIndex).Value Is Nothing = False Then
                    PublicVar_C.ToolTip_Text = Grid(e.ColumnIndex, e.RowIndex).Value.ToString
                    PublicVar_C.MainForm_ATM.Timer_DelayToShowToolTip.Enabled = True
                End If
            End If
        End If

    End Sub
    ''' <summary>
    ''' Releasing the button ends any pending drag, so later moves go back to hover handling.
    ''' </summary>
    Private Sub DgvNews_CellMouseUp(sender As Object, e As DataGridViewCellMouseEventArgs) Handles DgvNews.CellMouseUp
        DragDropMouseDn = False
    End Sub

    ''' <summary>
    ''' Records this grid as the current one, raises the row event and hands the press, the drag
    ''' flag and the context menu to GridOP.GridMouseDown.
    ''' </summary>
    Private Sub DgvNews_CellMouseDown(sender As Object, e As DataGridViewCellMouseEventArgs) Handles DgvNews.CellMouseDown
        Dim Grid As DataGridView = sender
        CurrentDgv_Mouse = DgvNews
        RaiseEvent CurrentDgvRowSelected(Grid.Tag.ToString, e.RowIndex)
        GridOP.GridMouseDown(DgvNews, e, DragDropMouseDn, ContextMenuStripNews, Control.MousePosition.X, Control.MousePosition.Y)
    End Sub


    ''' <summary>
    ''' Row order comes from MainModule.GridSortByVal, not from the grid's default text comparison.
    ''' </summary>
    Private Sub DgvNews_SortCompare(sender As Object, e As DataGridViewSortCompareEventArgs) Handles DgvNews.SortCompare
        Call MainModule.GridSortByVal(e)
    End Sub

    Private Sub DgvNews_CellFormatting(sender As Object, e As DataGridViewCellFormattingEventArgs) Handles DgvNews.CellFormatting
    End Sub

    ''' <summary>
    ''' Click types are "S" (left), "M" (middle), "D" (double) and "" (the Sedar command). The row's
    ''' symbol is passed to ShowNews, which matches a news item on both its ID and its symbol. A
    ''' double click also brings the detail news panel forward and shows the security, but only when
    ''' the symbol is non-empty and resolves to a security.
    ''' </summary>
    Public Sub NewsGridClick(ByRef Grid As DataGridView, RowIndex As Integer, Optional MouseClickType As String = "")

        Dim SelectedSymbol As String = ""
        Dim ColSymbol As Integer = 0

        ColSymbol = SharedFunctions.Get_ColumnNum("Symbol", Grid)
        SelectedSymbol = SharedFunctions.GetCellContentInDgvRow(Grid, RowIndex, "Symbol", ColSymbol)

        Call ShowNews(Grid, RowIndex, SelectedSymbol, MouseClickType)

        'ShowNewsRelatedSecurity and display the Great Chart
        If MouseClickType = "D" Then
            If SelectedSymbol.Length > 0 Then
                Dim CurrSecurity As SecurityClass = PublicVar_C.GetSecurityFromSymbol(SelectedSymbol, False)
                If CurrSecurity IsNot Nothing Then
                    ' When the detail panel lives in its own window, its parent form is raised;
                    ' the ?. skips this step when it has no parent.
                    If CtrlDetailNews.SeparateWindows = True Then
                        CtrlDetailNews.ParentForm?.BringToFront()
                    Else
                        CtrlDetailNews.BringToFront()
                    End If
                    CtrlDetailNews.Cmb_Symbol.Text = SelectedSymbol
                    CtrlDetailNews.ShowSecurityInfo(CurrSecurity)
                End If
            End If
        End If

    End Sub
    ''' <summary>
    ''' Tells the server that a news item is processed, sending only its ID and its type. The type
    ''' is "CA" when the Tag contains "CA" anywhere, as in "Dgv_News_SedarCA"; every other Tag, the
    ''' search grid included, sends "US".
    ''' </summary>
    Public Sub SetNewsAsProcessed(ByRef Grid As DataGridView, RowIndex As Integer, Optional ByRef Symbol As String = "")
        Dim NewsType As String
        Dim NewsLink As String = ""
        Dim NewsTitle As String = ""
        Dim NewsSource As String = ""
        Dim NewsId As String = ""
        Dim ColNum_NewsId As Integer
        Dim ColNum_Link As Integer
        Dim ColNum_Title As Integer
        Dim ColNum_Source As Integer

        ColNum_NewsId = SharedFunctions.Get_ColumnNum("ID", Grid)
        ColNum_Link = SharedFunctions.Get_ColumnNum("Link", Grid)
        ColNum_Title = SharedFunctions.Get_ColumnNum("Title", Grid)
        ColNum_Source = SharedFunctions.Get_ColumnNum("Source", Grid)

        NewsId = Grid.Item(ColNum_NewsId, RowIndex).Value.ToString.Trim
        NewsLink = Grid.Item(ColNum_Link, RowIndex).Value.ToString.Trim
        NewsTitle = Grid.Item(ColNum_Title, RowIndex).Value.ToString.Trim
        NewsSource = Grid.Item(ColNum_Source, RowIndex).Value.ToString.Trim

        ' InStr is 1-based and returns 0 when the text is absent, so any match counts.
        If InStr(Grid.Tag, "CA") > 0 Then
            NewsType = "CA"
        Else
            NewsType = "US"
        End If
        MsgSendToServer_DC.SendNewsProcessedToServer_DC(NewsId, NewsType)

    End Sub

    ''' <summary>
    ''' Shows one news row. The title is turned purple in every case. A middle click opens the link
    ''' externally, without marking the item read. The search grid loads the link directly in the
    ''' WebView2. All other grids mark the item read, adjust the counters and ask the server for the
    ''' content.
    ''' </summary>
    Public Sub ShowNews(ByRef Grid As DataGridView, RowIndex As Integer, ByRef Symbol As String, MouseClickType As String)

        Dim NewsType As String
        Dim NewsLink As String = ""
        Dim NewsTitle As String = ""
        Dim NewsSource As String = ""
        Dim NewsId As String = ""
        Dim CurrNews As NewsClass
        Dim NewsList As Collection
        Dim ColNum_NewsId As Integer
        Dim ColNum_Link As Integer
        Dim ColNum_Title As Integer
        Dim ColNum_Source As Integer

        ColNum_NewsId = SharedFunctions.Get_ColumnNum("ID", Grid)
        ColNum_Link = SharedFunctions.Get_ColumnNum("Link", Grid)
        ColNum_Title = SharedFunctions.Get_ColumnNum("Title", Grid)
        ColNum_Source = SharedFunctions.Get_ColumnNum("Source", Grid)

        Grid.Rows(RowIndex).Cells(ColNum_Title).Style.ForeColor = Color.FromArgb(128, 0, 128) 'Purple
        NewsId = Grid.Item(ColNum_NewsId, RowIndex).Value.ToString.Trim
        NewsLink = Grid.Item(ColNum_Link, RowIndex).Value.ToString.Trim
        NewsTitle = Grid.Item(ColNum_Title, RowIndex).Value.ToString.Trim
        NewsSource = Grid.Item(ColNum_Source, RowIndex).Value.ToString.Trim
        ' The link is rewritten by replacing "Z-C:" with "Z-C!" and is launched only when it
        ' parses as an absolute http or https URI; any other link does nothing.
        If MouseClickType = "M" AndAlso NewsLink.Length > 0 Then
            NewsLink = Replace(NewsLink, "Z-C:", "Z-C!")
            Dim LinkUri As Uri = Nothing
            If Uri.TryCreate(NewsLink, UriKind.Absolute, LinkUri) AndAlso (LinkUri.Scheme = Uri.UriSchemeHttp OrElse LinkUri.Scheme = Uri.UriSchemeHttps) Then
                System.Diagnostics.Process.Start("explorer.exe", LinkUri.AbsoluteUri)
            End If
        Else
            If Grid.Tag = "Dgv_News_Search" Then
                ' A negative row index skips navigation, and the search grid does no read
                ' tracking.
                If RowIndex >= 0 Then Frm_NewsContent.WebView2_NewsContent.CoreWebView2.Navigate(NewsLink)
            Else
                If InStr(Grid.Tag, "CA") > 0 Then
                    NewsList = PublicVar_C.AllNewsList_CA
                    NewsType = "CA"
                Else
                    NewsList = PublicVar_C.AllNewsList_US
                    NewsType = "US"
                End If
                For Each CurrNews In NewsList
                    ' Both the ID and the symbol must match; an item whose symbol differs from the
                    ' row's Symbol cell is not marked read.
                    If CurrNews.NewsId = NewsId And CurrNews.Symbol = Symbol Then
                        If CurrNews.Read = False Then
                            CurrNews.Read = True
                            If NewsType = "CA" Then
                                NewsProcess.UnReadNewsNum_CA -= 1
                                lbl_UnRead.Text = "UnRead:" & NewsProcess.UnReadNewsNum_CA
                                ' Titles that contain either statement phrase, in any letter case,
                                ' also decrement the filing counter, and the label then shows that
                                ' counter instead. Example: an unread CA item titled "Q2 interim
                                ' financial statement" with counters 5 and 3 leaves them at 4 and
                                ' 2, and the label reads "UnRead:2".
                                If InStr(NewsTitle, "Interim Financial Statement", CompareMethod.Text) > 0 Or InStr(NewsTitle, "Annual Financial Statement", CompareMethod.Text) > 0 Then
                                    NewsProcess.UnReadSedarNum_CA -= 1
                                    lbl_UnRead.Text = "UnRead:" & NewsProcess.UnReadSedarNum_CA
                                End If
                            Else
                                NewsProcess.UnReadNewsNum_US -= 1
                                lbl_UnRead.Text = "UnRead:" & NewsProcess.UnReadNewsNum_US
                                If InStr(NewsTitle, "Interim Financial Statement", CompareMethod.Text) > 0 Or InStr(NewsTitle, "Annual Financial Statement", CompareMethod.Text) > 0 Then
                                    NewsProcess.UnReadSedarNum_US -= 1
                                    lbl_UnRead.Text = "UnRead:" & NewsProcess.UnReadSedarNum_US
                                End If
                            End If
                        End If
                        Exit For 'Found, update, then exit For
                    End If
                Next
                ' The request joins six fields with "^^^": type, source, ID, the literal
                ' "Panel_News", the panel name and the link, as in
                ' "US^^^<source>^^^<id>^^^Panel_News^^^Sedar^^^<link>".
                NewsProcess.NewsWebState = "Web"
                Dim PanelName As String
                If SharedFunctions.IsSedar(NewsTitle) = True Then
                    PanelName = "Sedar"
                Else
                    PanelName = "News"
                End If
                Dim SendMsg As String = NewsType & "^^^" & NewsSource & "^^^" & NewsId & "^^^" & "Panel_News" & "^^^" & PanelName & "^^^" & NewsLink
                Call MsgSendToServer_DC.SendNewsContentReqToServer_DC(SendMsg)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Clicks on the column header (row -1) are ignored. A right click shows the menu at the
    ''' cursor, converted into the grid's client coordinates.
    ''' </summary>
    Private Sub DgvNews_CellMouseClick(sender As Object, e As DataGridViewCellMouseEventArgs) Handles DgvNews.CellMouseClick
        Dim Grid As DataGridView = sender
        If e.RowIndex >= 0 Then
            If e.Button = MouseButtons.Left Then
                NewsGridClick(Grid, e.RowIndex, "S")
            ElseIf e.Button = MouseButtons.Middle Then
                NewsGridClick(Grid, e.RowIndex, "M")
            ElseIf e.Button = MouseButtons.Right Then
                Dim pos As Point = Grid.PointToClient(Cursor.Position)
                ContextMenuStripNews.Show(Grid, pos)
            End If
        End If
    End Sub
    Private Sub DgvNews_CellMouseDoubleClick(sender As Object, e As DataGridViewCellMouseEventArgs) Handles DgvNews.CellMouseDoubleClick
        Dim Grid As DataGridView = sender
        If e.RowIndex >= 0 Then
            ' The row is selected first so that context menu commands working on SelectedRows act
            ' on the row that was double-clicked.
            Grid.Rows(e.RowIndex).Selected = True
            NewsGridClick(Grid, e.RowIndex, "D")
        End If
    End Sub

    ''' <summary>
    ''' One tick clears Scrolled and stops the timer, so Scrolled stays true for one timer interval
    ''' after a scroll burst starts.
    ''' </summary>
    Private Sub Timer_ScrollBar_News_Tick(sender As Object, e As EventArgs) Handles Timer_ScrollBar_News.Tick
        Scrolled = False
        Timer_ScrollBar_News.Enabled = False
    End Sub

    ''' <summary>
    ''' A Tag that contains "CA" switches the CA alarm; every other Tag switches the US alarm.
    ''' </summary>
    Private Sub Chk_NewsAlarm_CheckedChanged(sender As Object, e As EventArgs) Handles Chk_NewsAlarm.CheckedChanged
        If Chk_NewsAlarm.Checked = True Then
            If InStr(DgvNews.Tag, "CA") > 0 Then
                PublicVar_C.AlarmNewsCAEnable = True
            Else
                PublicVar_C.AlarmNewsUSEnable = True
            End If
        Else
            If InStr(DgvNews.Tag, "CA") > 0 Then
                PublicVar_C.AlarmNewsCAEnable = False
            Else
                PublicVar_C.AlarmNewsUSEnable = False
            End If
        End If
    End Sub

    Private Sub DgvNews_CellMouseEnter(sender As Object, e As DataGridViewCellEventArgs) Handles DgvNews.CellMouseEnter

    End Sub

    ''' <summary>
    ''' Clearing MouseEnterCell lets the next CellMouseMove handle the new cell; the tooltip and
    ''' chart preview are dismissed as well.
    ''' </summary>
    Private Sub DgvNews_CellMouseLeave(sender As Object, e As DataGridViewCellEventArgs) Handles DgvNews.CellMouseLeave
        PublicVar_C.MouseEnterCell = False
        Call ToolTipModule.HideToolTip()
        Call GeneralFunctions.DelayToHideChartAbr()
    End Sub

    ''' <summary>
    ''' One handler serves ten menu items, and the sender's Name tells GridOP which window receives
    ''' the row under the mouse.
    ''' </summary>
    Private Sub MenuShowInDetail_1_Click(sender As Object, e As EventArgs) Handles Menu_ShowInWindows_1.Click, Menu_ShowInWindows_2.Click, Menu_ShowInWindows_3.Click, Menu_ShowInWindows_4.Click, Menu_ShowInWindows_5.Click, Menu_ShowInWindows_6.Click, Menu_ShowInWindows_7.Click, Menu_ShowInWindows_8.Click, Menu_ShowInWindows_9.Click, Menu_ShowInWindows_10.Click

        Dim SenderName As String = CType(sender, ToolStripMenuItem).Name
        Call GridOP.ShowMouseRowInDetailForm(SenderName, DgvNews)

    End Sub

    ''' <summary>
    ''' Only the first Scroll event of a burst starts the timer; later events are ignored while
    ''' Scrolled is still true.
    ''' </summary>
    Private Sub DgvNews_Scroll(sender As Object, e As ScrollEventArgs) Handles DgvNews.Scroll
        If Scrolled = False Then
            Scrolled = True
            If Timer_ScrollBar_News.Enabled = False Then
                Timer_ScrollBar_News.Enabled = True
            End If
        End If
    End Sub

    ''' <summary>
    ''' Uses the main form's shared save dialog. Clearing FileName keeps a name from an earlier save
    ''' from being offered, and nothing is written if the dialog is cancelled.
    ''' </summary>
    Private Sub Menu_SaveNewsToCSVFile_Click(sender As Object, e As EventArgs) Handles Menu_SaveNewsToCSVFile.Click
        With PublicVar_C.MainForm_ATM.SaveFileDialog1
            .Filter = "TXT Files (*.csv)|*.csv"
            .InitialDirectory = DataDir_C & "\News\SavedFiles"
            .FileName = ""
            'save the file
            If .ShowDialog() = DialogResult.OK Then SecSearch.SaveDgvListToCSV(.FileName, DgvNews, False)
        End With
    End Sub

    Private Sub DgvNews_CellPainting(sender As Object, e As DataGridViewCellPaintingEventArgs) Handles DgvNews.CellPainting
        ' Painting is delegated with black and gray as the two colours passed to the shared
        ' routine.
        Call Grid_Module.ProcessDgvCellPainting(DgvNews, e, Color.Black, Color.Gray)
    End Sub

    Private Sub Menu_ChartMulti_Click(sender As Object, e As EventArgs) Handles Menu_ChartMulti.Click
        Call Grid_Module.ShowListInChartMulti(DgvNews)

    End Sub

    Private Sub TSMenu_AddToWatchList_Click(sender As Object, e As EventArgs) Handles TSMenu_AddToWatchList.Click
        ' Adds the symbol from the row last hovered, stored by CellMouseMove, not from the
        ' selected row.
        Panel_WatchList.Symbol_AddToWatchList = ChartAbrSymbol
        Call WatchList.ShowPanelWatchListOrMySectorToAddSymbol("WatchList")

    End Sub

    Private Sub TSMenu_AddToMySector_Click(sender As Object, e As EventArgs) Handles TSMenu_AddToMySector.Click
        ' Uses the same hovered symbol as the watch-list command, but opens the user sector panel.
        Panel_WatchList.Symbol_AddToWatchList = ChartAbrSymbol
        Call WatchList.ShowPanelWatchListOrMySectorToAddSymbol("SectorUser")

    End Sub

    Private Sub DgvNews_DataError(sender As Object, e As DataGridViewDataErrorEventArgs) Handles DgvNews.DataError
        ' Reports the grid's Tag with the failing row, column and message, so errors from several
        ' news grids can be told apart.
        ShowMsgHandler.ShowErrorMsg("The error is from DgvNews dgv tag=" & DgvNews.Tag.ToString & vbCrLf & "Row:" & e.RowIndex & " Col:" & e.ColumnIndex & " " & e.Exception.Message)
    End Sub

    Private Sub DgvNews_CellContextMenuStripNeeded(sender As Object, e As DataGridViewCellContextMenuStripNeededEventArgs) Handles DgvNews.CellContextMenuStripNeeded
    End Sub

    Private Sub DgvNews_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles DgvNews.CellContentClick

    End Sub

#End Region

End Class
