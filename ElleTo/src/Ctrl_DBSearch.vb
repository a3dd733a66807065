' A user control for searching security lists for the "CA" or US exchange. A search rebuilds a
' DataTable from the chosen in-memory list and passes a filter string to SecSearch.SQL_Search. The
' filter can be typed, loaded from a template or history, or assembled from combo boxes and the
' column lists in the settings group. The results grid feeds shared state in PublicVar_C: drag
' flags, the hovered symbol used for the chart preview and for editing, and the loop-show row.
' Detail windows, news requests and CSV export read from that grid.
Imports CSharpAPI_Lib

Partial Public Class Ctrl_DBSearch
    Inherits System.Windows.Forms.UserControl

    ''' <summary>
    ''' Shows the settings panel above other controls and asks SecSearch to refill the column-name
    ''' lists, so the panel reflects the current columns each time it opens.
    ''' </summary>
    Private Sub Btn_DB_ShowSearchSetting_Click(sender As Object, e As EventArgs) Handles Btn_DB_ShowSearchSetting.Click
        Grp_SearchSetting_DB.Visible = True
        Grp_SearchSetting_DB.BringToFront()
        SecSearch.AddColumnNameToList()
    End Sub

    ''' <summary>
    ''' The table is rebuilt from PublicVar_C's list on every search, so results use the list as it
    ''' is now. Any exchange text other than "CA" searches the US list.
    ''' </summary>
    Private Sub Btn_DB_SearchDB_Click(sender As Object, e As EventArgs) Handles Btn_DB_SearchDB.Click

        If Cmb_SecSearch_ExChange.Text = "CA" Then
            SecSearch.CA_SecTable = SecSearch.ListToDataTable(PublicVar_C.SecurityList_CA)
            SecSearch.SQL_Search(Txt_SQL.Text.Trim, SecSearch.CA_SecTable)
        Else
            SecSearch.US_SecTable = SecSearch.ListToDataTable(PublicVar_C.SecurityList_US)
            SecSearch.SQL_Search(Txt_SQL.Text.Trim, SecSearch.US_SecTable)
        End If
    End Sub

    ''' <summary>
    ''' Does nothing when the trimmed name is empty. Otherwise it runs a substring match on
    ''' CompanyName. Each single quote is doubled so a name such as O'Neil stays inside the literal:
    ''' it becomes '%O''Neil%'.
    ''' </summary>
    Private Sub Btn_DB_SymbolSearch_Click(sender As Object, e As EventArgs) Handles Btn_DB_SymbolSearch.Click
        Dim CompanyName As String = Txt_CompanyName_SymbolSearch.Text.Trim
        If CompanyName.Length > 0 Then
            If Cmb_SecSearch_ExChange.Text = "CA" Then
                SecSearch.CA_SecTable = SecSearch.ListToDataTable(PublicVar_C.SecurityList_CA)
                SecSearch.SQL_Search("CompanyName Like '%" & CompanyName.Replace("'", "''") & "%'", SecSearch.CA_SecTable)
            Else
                SecSearch.US_SecTable = SecSearch.ListToDataTable(PublicVar_C.SecurityList_US)
                SecSearch.SQL_Search("CompanyName Like '%" & CompanyName.Replace("'", "''") & "%'", SecSearch.US_SecTable)
            End If
        End If
    End Sub


    ''' <summary>
    ''' Raises the shared download flag, shows the status dialog, and restarts the stopwatch so
    ''' timing starts from this click. It then sends a count request for the "CA" list.
    ''' </summary>
    Private Sub Btn_DBRenew_Click(sender As Object, e As EventArgs) Handles Btn_DBRenew.Click
        PublicVar_C.DnLoadSecList_ForSearch = True
        dlgStatus.Show()
        ' Centres the dialog on the primary screen. For a 1920-pixel-wide screen and a 300-pixel
        ' dialog, Left becomes (1920-300)/2 = 810.
        dlgStatus.Left = (Screen.PrimaryScreen.Bounds.Width - dlgStatus.Width) / 2
        dlgStatus.Top = (Screen.PrimaryScreen.Bounds.Height - dlgStatus.Height) / 2

        dlgStatus.BringToFront()

        StopWatch_DBSearch.Reset()
        StopWatch_DBSearch.Start()
        SendSecListCountReqToServer_DC("CA")

    End Sub

    ''' <summary>
    ''' The download runs on the UI thread. Both GotSecList flags are set only after
    ''' DnLoadSecListFile returns. The alert then reports the elapsed time in seconds.
    ''' </summary>
    Private Sub Btn_DBDnLoad_Click(sender As Object, e As EventArgs) Handles Btn_DBDnLoad.Click
        Dim sw As New Stopwatch
        sw.Start()
        DnLoadSecListFile("WithMoreInfo")
        PublicVar_C.User.GotSecList_CA = True
        PublicVar_C.User.GotSecList_US = True

        sw.Stop()
        Dim elapsed = sw.Elapsed
        sw = Nothing

        ShowMsgHandler.ShowAlertMsg("数据库更新完成，用时" & elapsed.TotalSeconds & "秒。")

    End Sub

    ''' <summary>
    ''' Replaces the SQL box with a sample condition over price, 52-week range, sector, name and
    ''' volume columns, as a starting point for editing.
    ''' </summary>
    Private Sub Btn_ImportTemplate_Click(sender As Object, e As EventArgs) Handles Btn_ImportTemplate.Click
        Txt_SQL.Text = "LastPrice > 0.05 And LastPrice <= 20 AND SectorAtom LIKE '%铀%' AND COMPANYNAME LIKE '%URANIUM%' AND (LastPrice-Low52W)/(High52W-Low52W)<=0.05 and lastprice/Low52W<=2 and LastPrice/High52W<=0.1 AND D10AvgVol >= 10000"

    End Sub
    ''' <summary>
    ''' Swaps the selected item with the one above it by removing the upper neighbour and
    ''' reinserting it below. For [A,B,C] with C selected (i=2), B is removed, giving [A,C], then
    ''' inserted at 2, giving [A,C,B]. C is then selected at index 1. The first item, or no
    ''' selection (-1), exits early.
    ''' </summary>
    Private Sub BtnMoveUp_DB_Click(sender As Object, e As EventArgs) Handles BtnMoveUp_DB.Click
        Dim strTmp As String
        Dim i As Integer = lbxColumnShow_DB.SelectedIndex

        If i <= 0 Then Exit Sub
        strTmp = lbxColumnShow_DB.Items(i - 1).ToString
        Dim str2 As String = lbxColumnShow_DB.Items(i).ToString
        lbxColumnShow_DB.Items.RemoveAt(i - 1)
        lbxColumnShow_DB.Items.Insert(i, strTmp)

        lbxColumnShow_DB.SetSelected(i - 1, True)
    End Sub

    ''' <summary>
    ''' Moves the selected column name to the shown list, appending it at the end. Clearing the
    ''' selection stops the next selected item from being moved by a repeated click.
    ''' </summary>
    Private Sub BtnMoveToShow_DB_Click(sender As Object, e As EventArgs) Handles BtnMoveToShow_DB.Click
        If lbxColumnNotShow_DB.SelectedItem Is Nothing Then Exit Sub
        lbxColumnShow_DB.Items.Add(lbxColumnNotShow_DB.SelectedItem.ToString)
        lbxColumnNotShow_DB.Items.Remove(lbxColumnNotShow_DB.SelectedItem)
        lbxColumnNotShow_DB.SelectedItems.Clear()
    End Sub

    ''' <summary>
    ''' Mirror of BtnMoveToShow_DB_Click: returns the selected shown column to the not-shown list.
    ''' </summary>
    Private Sub BtnMoveToNotShow_DB_Click(sender As Object, e As EventArgs) Handles BtnMoveToNotShow_DB.Click
        If lbxColumnShow_DB.SelectedItem Is Nothing Then Exit Sub
        lbxColumnNotShow_DB.Items.Add(lbxColumnShow_DB.SelectedItem.ToString)
        lbxColumnShow_DB.Items.Remove(lbxColumnShow_DB.SelectedItem)
        lbxColumnShow_DB.SelectedItems.Clear()
    End Sub

    ''' <summary>
    ''' Swaps the selected item with the one below it. For [A,B,C] with A selected (i=0), A is
    ''' removed, giving [B,C], then inserted at 1, giving [B,A,C], and index 1 is selected. The last
    ''' item or no selection exits.
    ''' </summary>
    Private Sub BtnMoveDn_DB_Click(sender As Object, e As EventArgs) Handles BtnMoveDn_DB.Click
        Dim strTmp As String
        Dim i As Integer = lbxColumnShow_DB.SelectedIndex
        If i < 0 Or i >= lbxColumnShow_DB.Items.Count - 1 Then Exit Sub
        strTmp = lbxColumnShow_DB.Items(i).ToString
        Dim str2 As String = lbxColumnShow_DB.Items(i + 1).ToString
        lbxColumnShow_DB.Items.RemoveAt(i)
        lbxColumnShow_DB.Items.Insert(i + 1, strTmp)

        lbxColumnShow_DB.SetSelected(i + 1, True)
    End Sub

    Private Sub BtnUpdate_DB_Click(sender As Object, e As EventArgs)
    End Sub

    ''' <summary>
    ''' Builds a SELECT statement in the SQL box from the shown-column list, always against
    ''' CA_SecurityList. A numeric row limit adds a "Top n" prefix. For limit 50 and columns Symbol
    ''' and LastPrice, the result is "SELECT Top 50 Symbol,LastPrice FROM CA_SecurityList".
    ''' </summary>
    Private Sub BtnUpdate_DB_Click_1(sender As Object, e As EventArgs) Handles BtnUpdate_DB.Click
        Dim strPre, strN As String
        If TxtAddSearch.Text.Length > 0 And IsNumeric(TxtAddSearch.Text) Then
            strPre = "Top " & TxtAddSearch.Text & " "
        Else
            strPre = ""
        End If

        If lbxColumnShow_DB.Items.Count = 0 Then
            Txt_SQL.Text = "SELECT " & strPre & "* FROM CA_SecurityList"
        Else
            strN = ""
            For i As Integer = 0 To lbxColumnShow_DB.Items.Count - 1
                ' Only the last column is written without a trailing comma, so the list is
                ' comma-separated.
                If i = lbxColumnShow_DB.Items.Count - 1 Then
                    strN &= lbxColumnShow_DB.Items(i).ToString
                Else
                    strN &= lbxColumnShow_DB.Items(i).ToString & ","
                End If
            Next

            Txt_SQL.Text = "SELECT " & strPre & strN & " FROM CA_SecurityList"
        End If
    End Sub

    ''' <summary>
    ''' Resets the query text and both column lists, then calls AddColumnNameToList, the same call
    ''' the settings button makes. Clearing first means the refill starts from empty lists.
    ''' </summary>
    Private Sub btnClearlbxShow_DB_Click(sender As Object, e As EventArgs) Handles btnClearlbxShow_DB.Click
        Txt_SQL.Text = ""
        lbxColumnNotShow_DB.Items.Clear()
        lbxColumnShow_DB.Items.Clear()
        SecSearch.AddColumnNameToList()
    End Sub

    ''' <summary>
    ''' Appends one condition to the SQL box from the combo boxes, in the order connector, optional
    ''' prefix, column, operator, value. An empty Cmb_DB2 adds no extra space.
    ''' </summary>
    Private Sub BtnAddPre_DB_Click(sender As Object, e As EventArgs) Handles BtnAddPre_DB.Click
        Dim strFrontToUse, strLastToUse As String
        If Cmb_DB2.Text = "" Then
            strFrontToUse = ""
        Else
            strFrontToUse = " " & Cmb_DB2.Text
        End If
        ' When the operator is "like '%", the value follows with no space, so the pattern is glued
        ' to the opening wildcard.
        If Cmb_DB_3.Text = "like '%" Then
            strLastToUse = Cmb_DB_4.Text
        Else
            strLastToUse = " " & Cmb_DB_4.Text
        End If
        Txt_SQL.Text = Txt_SQL.Text & " " & CMB_DB1.Text & strFrontToUse & " " & CmbColumns_DB.Text & " " & Cmb_DB_3.Text & strLastToUse & Txt_DB_2.Text
    End Sub

    ''' <summary>
    ''' Appends an ORDER BY clause only when a sort column is chosen; Cmb6_DB supplies the text
    ''' after it. Each click adds another clause.
    ''' </summary>
    Private Sub Btn_Sort_Add_Click(sender As Object, e As EventArgs) Handles Btn_Sort_Add.Click
        If Cmb5_DB.Text.Length > 0 Then
            Dim sr = " ORDER BY " & Cmb5_DB.Text & " " & Cmb6_DB.Text
            Txt_SQL.Text += sr

        End If

    End Sub

    Private Sub Btn_Generate_DB_Click(sender As Object, e As EventArgs) Handles Btn_Generate_DB.Click

    End Sub

    ''' <summary>
    ''' The history is written to file even when nothing was selected or removed.
    ''' </summary>
    Private Sub Btn_DeleteSQLHistory_Click(sender As Object, e As EventArgs) Handles Btn_DeleteSQLHistory.Click
        If ListBox_HistorySQL.SelectedItem IsNot Nothing Then
            ListBox_HistorySQL.Items.Remove(ListBox_HistorySQL.SelectedItem)
        End If
        SecSearch.SaveSQLSearchHistoryToFile()
    End Sub

    ''' <summary>
    ''' Replaces, rather than appends to, the SQL box with the selected history entry.
    ''' </summary>
    Private Sub Btn_AddSQLFromHistory_Click(sender As Object, e As EventArgs) Handles Btn_AddSQLFromHistory.Click
        If ListBox_HistorySQL.SelectedItem IsNot Nothing Then
            Txt_SQL.Text = ListBox_HistorySQL.SelectedItem.ToString
        End If

    End Sub

    Private Sub Btn_HideGrpSetting_DB_Click(sender As Object, e As EventArgs) Handles Btn_HideGrpSetting_DB.Click
        Grp_SearchSetting_DB.Hide()

    End Sub

    ''' <summary>
    ''' Arms the shared drag flag only for a left press on a data row; header rows (index -1) are
    ''' ignored. CellMouseUp clears the flag.
    ''' </summary>
    Private Sub DgvSecList_DB_CellMouseDown(sender As Object, e As DataGridViewCellMouseEventArgs) Handles DgvSecList_DB.CellMouseDown
        If Not e.RowIndex < 0 Then
            If e.Button = MouseButtons.Left Then
                PublicVar_C.DragDropMouseDn = True
            End If
        End If
    End Sub

    ''' <summary>
    ''' While the drag flag is set, moves go to the drag handler and the hover logic is skipped.
    ''' Otherwise the hover block runs only while MouseEnterCell is False. It sets the flag to True
    ''' before the header check, so later moves skip it while the flag stays True.
    ''' </summary>
    Private Sub DgvSecList_DB_CellMouseMove(sender As Object, e As DataGridViewCellMouseEventArgs) Handles DgvSecList_DB.CellMouseMove
        If PublicVar_C.DragDropMouseDn Then
            DgvDrgDropGetSymbol(sender, e, PublicVar_C.DragDropMouseDn)
            Return
        End If
        If PublicVar_C.MouseEnterCell = False Then
            PublicVar_C.MouseEnterCell = True
            Dim dgv As DataGridView = sender
            If e.ColumnIndex < 0 Or e.RowIndex < 0 Then
                Return
            End If

            ' Records the hovered row's symbol, row and Symbol column in PublicVar_C.
            ' Menu_EditSecInfo_Click later reads ChartAbrSymbol from here. The chart preview opens
            ' only when the pointer is on the Symbol column itself.
            Dim IndexSymbol = Get_ColumnNum("Symbol", dgv)
            If dgv(IndexSymbol, e.RowIndex).Value IsNot Nothing Then
                PublicVar_C.ChartAbrSymbol = GetCellContentInDgvRow(dgv, e.RowIndex, "Symbol", IndexSymbol)
            End If
            PublicVar_C.ChartAbrRowIndex = e.RowIndex
            PublicVar_C.ChartAbrColSymbol = IndexSymbol
            If e.ColumnIndex = IndexSymbol Then '当前是Symbol列，显示图形窗口
                If dgv(IndexSymbol, e.RowIndex).Value IsNot Nothing Then
                    MoveMouseToShowChartAbr(dgv, PublicVar_C.ChartAbrRowIndex, IndexSymbol, IndexSymbol)
                End If

            End If
        End If
    End Sub

    Private Sub DgvSecList_DB_CellMouseUp(sender As Object, e As DataGridViewCellMouseEventArgs) Handles DgvSecList_DB.CellMouseUp
        PublicVar_C.DragDropMouseDn = False
    End Sub

    ''' <summary>
    ''' Clicking a data row's header selects the row and shows its security in the first detail
    ''' window. Clicking a data cell records the grid and row for loop showing. It then either
    ''' requests news (News column) or opens the row in the detail form (any other column).
    ''' </summary>
    Private Sub DgvSecList_DB_CellMouseClick(sender As Object, e As DataGridViewCellMouseEventArgs) Handles DgvSecList_DB.CellMouseClick
        Dim dgv As DataGridView = DgvSecList_DB
        Dim c As Integer = e.RowIndex
        Dim r As Integer = e.ColumnIndex
        Dim symbol As String = ""

        ' c holds the row index and r the column index, so this branch is a click on the row
        ' header of a data row. Column header clicks (row -1) are not handled here.
        If c >= 0 And r = -1 Then 'Header Row

            If r = -1 Then
                dgv.Rows(c).Selected = True
                symbol = GetCellContentInDgvRow(dgv, c, "Symbol", 0)
                PublicVar_C.CtrlDetailWindow(0).Cmb_Symbol.Text = symbol
                Dim sec As SecurityClass = PublicVar_C.GetSecurityFromSymbol(symbol, True)
                PublicVar_C.CtrlDetailWindow(0).ShowSecurityInfo(sec)
            End If
        ElseIf c >= 0 Then
            'r = ColumnIndex
            Dim i, idxNews As Integer
            Dim NewsLink As String = ""
            Dim NewsTitle As String = ""
            Dim GotNews As Boolean
            PublicVar_C.CurrentDgv_LoopShow = dgv
            Dim CtrlDgvName = PublicVar_C.CurrentDgv_LoopShow.Name
            PublicVar_C.LoopShowListSymbolCol = Get_ColumnNum("Symbol", PublicVar_C.CurrentDgv_LoopShow)
            PublicVar_C.LoopShow_RowIndex = c
            PublicVar_C.CurrentDgv_LoopShow.Rows(e.RowIndex).Selected = True

            symbol = GetCellContentInDgvRow(dgv, c, "Symbol", -1)
            idxNews = Get_ColumnNum("News", dgv)
            ' News link and title come from the row first, with the title taken from Col_News or
            ' else Col_AlertDetail. If the row has no link, they come from the security's
            ' LatestNews. A NewsLink column found at index 0 is treated like a missing column.
            If e.ColumnIndex = idxNews Then
                i = Get_ColumnNum("NewsLink", dgv)
                If i > 0 Then
                    If dgv(i, c).Value IsNot Nothing Then
                        NewsLink = dgv(i, c).Value.ToString
                        If NewsLink.Length > 0 Then
                            GotNews = True
                            If dgv("Col_News", c).Value IsNot Nothing Then
                                NewsTitle = dgv("Col_News", c).Value.ToString
                            ElseIf dgv("Col_AlertDetail", c).Value IsNot Nothing Then
                                NewsTitle = dgv("Col_AlertDetail", c).Value.ToString
                            End If
                        End If
                    End If
                End If
                If Not GotNews Then
                    Dim sec As SecurityClass = PublicVar_C.GetSecurityFromSymbol(symbol, False)
                    NewsLink = sec.LatestNews.NewsLink
                    NewsTitle = sec.LatestNews.NewsTitle
                End If

                ' The news request is sent only for symbols longer than three characters. It
                ' passes the first two characters and the grid's Tag, which Ctrl_DBSearch_Load
                ' sets to "Dgv_SecSearch".
                If symbol.Length > 3 Then
                    ReqNewsContent(dgv.Tag.ToString, NewsTitle, NewsLink, symbol.Substring(0, 2))
                End If
            Else
                ShowGridSelectedInDetailFrm(dgv, c, 0) '单击列表直接打开详情窗体
            End If
        End If

    End Sub

    ''' <summary>
    ''' Colours cells in the columns named "I" and "H": green when positive, red when negative,
    ''' white at zero. Cells in "O" are orange when positive, otherwise white. Null values keep the
    ''' default style. The comparisons use late binding on e.Value.
    ''' </summary>
    Private Sub DgvSecList_DB_CellFormatting(sender As Object, e As DataGridViewCellFormattingEventArgs) Handles DgvSecList_DB.CellFormatting
        If DgvSecList_DB.Columns(e.ColumnIndex).Name = "I" Or DgvSecList_DB.Columns(e.ColumnIndex).Name = "H" Then
            If e.Value IsNot Nothing Then
                If e.Value > 0 Then
                    e.CellStyle.BackColor = Color.Green
                ElseIf e.Value < 0 Then
                    e.CellStyle.BackColor = Color.Red
                Else
                    e.CellStyle.BackColor = Color.White
                End If
            End If

        ElseIf DgvSecList_DB.Columns(e.ColumnIndex).Name = "O" Then
            If e.Value IsNot Nothing Then
                If e.Value > 0 Then
                    e.CellStyle.BackColor = Color.Orange
                Else
                    e.CellStyle.BackColor = Color.White
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' One handler serves all ten menu items. It passes the clicked item's Name together with the
    ''' grid that opened the context menu, so each item chooses its own target.
    ''' </summary>
    Private Sub Menu_ShowInWindows_1_Click(sender As Object, e As EventArgs) Handles Menu_ShowInWindows_1.Click, Menu_ShowInWindows_2.Click, Menu_ShowInWindows_3.Click, Menu_ShowInWindows_4.Click, Menu_ShowInWindows_5.Click, Menu_ShowInWindows_6.Click, Menu_ShowInWindows_7.Click, Menu_ShowInWindows_8.Click, Menu_ShowInWindows_9.Click, Menu_ShowInWindows_10.Click
        ShowMouseRowInDetailForm(CType(sender, ToolStripMenuItem).Name, CType(ContextMenu_SecSearch.SourceControl, DataGridView))
    End Sub

    Private Sub Menu_ChartMulti_SecSearch_Click(sender As Object, e As EventArgs) Handles Menu_ChartMulti_SecSearch.Click

        ShowListInChartMulti(DgvSecList_DB)
    End Sub

    ''' <summary>
    ''' The two CSV exports differ only in the last argument to SaveDgvListToCSV: False here, True
    ''' in the symbol variant. Both start in the SecSearch folder under DataDir_C.
    ''' </summary>
    Private Sub SaveToCSVFileToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SaveToCSVFileToolStripMenuItem.Click
        SaveFileDialog_DBSearch.Filter = "TXT Files (*.csv)|*.csv"
        SaveFileDialog_DBSearch.InitialDirectory = PublicVar_C.DataDir_C & "\SecSearch"
        If SaveFileDialog_DBSearch.ShowDialog() = DialogResult.OK Then
            Dim fn As String = SaveFileDialog_DBSearch.FileName
            SaveDgvListToCSV(fn, DgvSecList_DB, False)
        End If
    End Sub

    Private Sub SaveSymbolToCSVFileToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SaveSymbolToCSVFileToolStripMenuItem.Click
        SaveFileDialog_DBSearch.Filter = "TXT Files (*.csv)|*.csv"
        SaveFileDialog_DBSearch.InitialDirectory = PublicVar_C.DataDir_C & "\SecSearch"
        If SaveFileDialog_DBSearch.ShowDialog() = DialogResult.OK Then
            Dim fn As String = SaveFileDialog_DBSearch.FileName
            SaveDgvListToCSV(fn, DgvSecList_DB, True)
        End If
    End Sub

    Private Sub Menu_EditSecInfo_Click(sender As Object, e As EventArgs) Handles Menu_EditSecInfo.Click

        Dim index As Integer = Get_ColumnNum("Symbol", DgvSecList_DB)
        ' Uses the symbol last recorded by hover, not the row under the context menu. The security
        ' is passed as Nothing, along with that symbol.
        Dim secSymbol = PublicVar_C.ChartAbrSymbol
        Dim sec As SecurityClass = Nothing
        EditSecurityInfo.EditSecInfo(sec, secSymbol)
    End Sub


    ''' <summary>
    ''' Turns on double buffering for the results grid and sets the Tag that CellMouseClick forwards
    ''' with news requests.
    ''' </summary>
    Private Sub Ctrl_DBSearch_Load(sender As Object, e As EventArgs)
        Ctrl_AccountInfo.DBufferDataGridView(DgvSecList_DB, True)
        DgvSecList_DB.Tag = "Dgv_SecSearch"


    End Sub

    Private Sub DgvSecList_DB_CellMouseEnter(sender As Object, e As DataGridViewCellEventArgs) Handles DgvSecList_DB.CellMouseEnter

    End Sub


End Class 'End of Class
