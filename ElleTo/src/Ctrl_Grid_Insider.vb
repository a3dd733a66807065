' Routes the mouse, paint, sort, format and context-menu events of one grid control to shared
' helpers and to shared state in PublicVar_C. On load the grid is double-buffered and some columns
' are resized. Clicking the News column opens a news item: the row's own link is used first, and
' the security's latest news is the fallback. Mouse movement records the hovered symbol and row in
' shared fields, which the watch-list menu items read later, and starts a delayed tooltip; mouse
' leave resets that state. Mouse down and mouse up bracket a drag flag that movement checks.
Imports SharedLibrary.SharedClasses
Imports SharedLibrary.ShowMsgFrm

Partial Public Class Ctrl_Grid_Insider

    Private Sub Ctrl_Grid_Insider_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Ctrl_AccountInfo.DBufferDataGridView(DgvInsider, True)
        SetDgvColWidth(DgvInsider)
        DgvInsider.ShowCellToolTips = False
    End Sub

    ''' <summary>
    ''' Columns 0 and 4 to 7 get base widths scaled by ScreenRatio, so a ratio of 1.5 makes column 0
    ''' CInt(165) = 165 pixels wide; the other columns keep their designer widths. Indices are
    ''' positional, so reordering columns changes which ones are resized.
    ''' </summary>
    Private Sub SetDgvColWidth(ByRef Dgv As DataGridView)
        Dgv.Columns(0).Width = CInt(110 * PublicVar_C.MySetting.ScreenRatio)
        Dgv.Columns(4).Width = CInt(80 * PublicVar_C.MySetting.ScreenRatio)
        Dgv.Columns(5).Width = CInt(60 * PublicVar_C.MySetting.ScreenRatio)
        Dgv.Columns(6).Width = CInt(90 * PublicVar_C.MySetting.ScreenRatio)
        Dgv.Columns(7).Width = CInt(90 * PublicVar_C.MySetting.ScreenRatio)
    End Sub

    ''' <summary>
    ''' Header clicks arrive with RowIndex -1 and are ignored. A right click only selects the row,
    ''' because the mouse-down handler deals with the context menu. Any other button first records
    ''' this grid, its Symbol column and the row as the shared loop-show position.
    ''' </summary>
    Private Sub DgvInsider_CellMouseClick(sender As Object, e As DataGridViewCellMouseEventArgs) Handles DgvInsider.CellMouseClick
        Dim Dgv As DataGridView = DgvInsider
        Dim RowIndex As Integer = e.RowIndex
        If RowIndex < 0 Then Exit Sub
        Dim ZZLink As String = ""
        Dim ZZTitle As String = ""
        Dim NewsLinkIsset As Boolean
        Dim CurrentDgv As String
        Dim colIndexNews As Integer
        Dim colIndexNewsLink As Integer

        Dgv.Rows(RowIndex).Selected = True
        Select Case e.Button
            Case MouseButtons.Right
            Case Else
                PublicVar_C.CurrentDgv_LoopShow = Dgv
                CurrentDgv = PublicVar_C.CurrentDgv_LoopShow.Name
                PublicVar_C.LoopShowListSymbolCol = SharedFunctions.Get_ColumnNum("Symbol", PublicVar_C.CurrentDgv_LoopShow)
                PublicVar_C.LoopShow_RowIndex = RowIndex
                PublicVar_C.CurrentDgv_LoopShow.Rows(e.RowIndex).Selected = True

                Dim Symbol As String = SharedFunctions.GetCellContentInDgvRow(Dgv, RowIndex, "Symbol", -1)

                colIndexNews = SharedFunctions.Get_ColumnNum("News", Dgv)
                ' On the News column, a non-empty NewsLink cell wins, and its title comes from
                ' Col_News or else Col_AlertDetail. Otherwise the security's LatestNews supplies
                ' both the link and the title.
                If e.ColumnIndex = colIndexNews Then
                    colIndexNewsLink = SharedFunctions.Get_ColumnNum("NewsLink", Dgv)
                    ' The link column is read only when its index is above zero.
                    If colIndexNewsLink > 0 Then
                        If Dgv.Item(colIndexNewsLink, RowIndex).Value IsNot Nothing Then
                            ZZLink = Dgv.Item(colIndexNewsLink, RowIndex).Value.ToString
                            If ZZLink.Length > 0 Then
                                NewsLinkIsset = True
                                If Dgv("Col_News", RowIndex).Value IsNot Nothing Then
                                    ZZTitle = Dgv("Col_News", RowIndex).Value.ToString
                                ElseIf Dgv("Col_AlertDetail", RowIndex).Value IsNot Nothing Then
                                    ZZTitle = Dgv("Col_AlertDetail", RowIndex).Value.ToString
                                End If
                            End If
                        End If
                    End If
                    If NewsLinkIsset = False Then
                        Dim Sec = PublicVar_C.GetSecurityFromSymbol(Symbol, False)
                        ZZLink = Sec.LatestNews.NewsLink
                        ZZTitle = Sec.LatestNews.NewsTitle
                    End If

                    ' News opens only for symbols longer than three characters. A left click
                    ' passes the grid's Tag, the title, the link and the symbol's first two
                    ' characters to ReqNewsContent, so Tag must be set for that call to work.
                    If Symbol.Length > 3 Then
                        If e.Button = MouseButtons.Left Then
                            NewsProcess.ReqNewsContent(Dgv.Tag.ToString, ZZTitle, ZZLink, Symbol.Substring(0, 2))
                        ElseIf e.Button = MouseButtons.Middle Then
                            ' A middle click hands the link to explorer.exe, but only when the
                            ' link is non-empty.
                            If ZZLink.Length > 0 Then System.Diagnostics.Process.Start("explorer.exe", ZZLink)
                        End If
                    End If

                Else
                    ' On any other column, only a left click acts: it shows the row in the detail
                    ' form.
                    If e.Button = MouseButtons.Left Then GeneralFunctions.ShowGridSelectedInDetailFrm(Dgv, RowIndex, 0)
                End If
        End Select
    End Sub

    ''' <summary>
    ''' The drag flag, the context menu and the cursor position are all passed to GridMouseDown.
    ''' CellMouseUp clears the flag again.
    ''' </summary>
    Private Sub DgvInsider_CellMouseDown(sender As Object, e As DataGridViewCellMouseEventArgs) Handles DgvInsider.CellMouseDown
        GridOP.GridMouseDown(DgvInsider, e, PublicVar_C.DragDropMouseDn, ContextMenu_GridInsider, MousePosition.X, MousePosition.Y)
    End Sub

    Private Sub DgvInsider_CellMouseMove(sender As Object, e As DataGridViewCellMouseEventArgs) Handles DgvInsider.CellMouseMove
        ' While a drag is in progress, movement only feeds the drag-and-drop symbol handling and
        ' skips all hover work.
        If PublicVar_C.DragDropMouseDn Then
            SharedFunctions.DgvDrgDropGetSymbol(sender, e, PublicVar_C.DragDropMouseDn)
            Exit Sub
        End If
        ' MouseEnterCell makes the hover work run once per cell entry until CellMouseLeave clears
        ' it. The flag is set before the FrmsReady and index checks, so an early exit on those
        ' checks still uses up that entry.
        If PublicVar_C.MouseEnterCell = False Then
            PublicVar_C.MouseEnterCell = True
        Else
            Exit Sub
        End If
        Dim Dgv As DataGridView = CType(sender, DataGridView)
        If PublicVar_C.User.FrmsReady = False Then Exit Sub
        If e.ColumnIndex < 0 Or e.RowIndex < 0 Then Exit Sub
        Dim ColIndexSym As Integer = SharedFunctions.Get_ColumnNum("Symbol", Dgv)
        ' Store current Symbol & its position for show ChartAbr in mouse move
        Dim Symbol As String = SharedFunctions.GetCellContentInDgvRow(DgvInsider, e.RowIndex, "Symbol", ColIndexSym)
        ' These fields hold the last hovered row rather than the selected one. The AddToWatchList
        ' and AddToMySector menus read ChartAbrSymbol from here.
        PublicVar_C.ChartAbrSymbol = Symbol
        PublicVar_C.ChartAbrRowIndex = e.RowIndex
        PublicVar_C.ChartAbrColSymbol = ColIndexSym
        If e.ColumnIndex = ColIndexSym Then
            ' Show ChartAbr Form
            Grid_Module.MoveMouseToShowChartAbr(Dgv, e.RowIndex, e.ColumnIndex, ColIndexSym)
            ' Show Sec Info Form Detail
            Grid_Module.MoveMouseToShowSecInFormDetail(Dgv, e.RowIndex, e.ColumnIndex, ColIndexSym)
        Else
        End If

        ' The cell's text becomes the pending tooltip, and the main form's timer shows it after a
        ' delay. CellMouseLeave hides it again.
        If Dgv.Item(e.ColumnIndex, e.RowIndex).Value IsNot Nothing Then
            PublicVar_C.ToolTip_Text = Dgv.Item(e.ColumnIndex, e.RowIndex).Value.ToString
            PublicVar_C.MainForm_ATM.Timer_DelayToShowToolTip.Enabled = True
        End If
    End Sub

    Private Sub DgvInsider_CellMouseUp(sender As Object, e As DataGridViewCellMouseEventArgs) Handles DgvInsider.CellMouseUp
        PublicVar_C.DragDropMouseDn = False
    End Sub

    ''' <summary>
    ''' Sorting by value is delegated, so column order depends on GridSortByVal rather than on plain
    ''' text comparison.
    ''' </summary>
    Private Sub DgvInsider_SortCompare(sender As Object, e As DataGridViewSortCompareEventArgs) Handles DgvInsider.SortCompare
        MainModule.GridSortByVal(e)
    End Sub

    Private Sub DgvInsider_CellFormatting(sender As Object, e As DataGridViewCellFormattingEventArgs) Handles DgvInsider.CellFormatting
        SharedFunctions.GridCellFormatting(e)
    End Sub

    Private Sub DgvInsider_CellMouseEnter(sender As Object, e As DataGridViewCellEventArgs) Handles DgvInsider.CellMouseEnter

    End Sub

    ''' <summary>
    ''' One handler serves ten menu items. The clicked item's Name selects the target window, and
    ''' the grid is taken from whatever control opened the context menu.
    ''' </summary>
    Private Sub Menu_ShowInWindows_1_Click(sender As Object, e As EventArgs) _
                    Handles Menu_ShowInWindows_1.Click, Menu_ShowInWindows_2.Click, Menu_ShowInWindows_3.Click,
                            Menu_ShowInWindows_4.Click, Menu_ShowInWindows_5.Click, Menu_ShowInWindows_6.Click,
                            Menu_ShowInWindows_7.Click, Menu_ShowInWindows_8.Click, Menu_ShowInWindows_9.Click,
                            Menu_ShowInWindows_10.Click
        Dim WinName As String = CType(sender, ToolStripMenuItem).Name
        Dim Dgv As DataGridView = CType(ContextMenu_GridInsider.SourceControl, DataGridView)
        GridOP.ShowMouseRowInDetailForm(WinName, Dgv)
    End Sub

    Private Sub DgvInsider_CellMouseLeave(sender As Object, e As DataGridViewCellEventArgs) Handles DgvInsider.CellMouseLeave
        PublicVar_C.MouseEnterCell = False
        ToolTipModule.HideToolTip()
        GeneralFunctions.DelayToHideChartAbr()
    End Sub

    Private Sub DgvInsider_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles DgvInsider.CellContentClick
    End Sub

    Private Sub Menu_EditSecInfo_Click(sender As Object, e As EventArgs) Handles Menu_EditSecInfo.Click
        Dim ColIndex = SharedFunctions.Get_ColumnNum("Symbol", DgvInsider)
        ' The symbol is read from the first selected row. The text is cut at the first CRLF, so
        ' "ABC" followed by CRLF and "xyz" gives "ABC". A line break at position 0 leaves the text
        ' unchanged, because PosNow must be above zero.
        Dim Symbol As String = DgvInsider.SelectedRows(0).Cells(ColIndex).Value.ToString
        Dim PosNow As Integer = Symbol.IndexOf(vbCrLf)
        If PosNow > 0 Then Symbol = Symbol.Substring(0, PosNow)
        Dim Sec As SecurityClass = Nothing
        ' The security is passed as Nothing, so EditSecInfo receives only the symbol to work from.
        EditSecurityInfo.EditSecInfo(Sec, Symbol)
    End Sub

    Private Sub MenuItem_SaveInsiderToCSVFile_Click(sender As Object, e As EventArgs) Handles MenuItem_SaveInsiderToCSVFile.Click
        With PublicVar_C.MainForm_ATM.SaveFileDialog1
            .Filter = "TXT Files (*.csv)|*.csv"
            ' The dialog starts in the Insider\SavedFiles folder under DataDir_C. The file name is
            ' cleared so that the dialog, which is shared from the main form, does not offer the
            ' previous name.
            .InitialDirectory = PublicVar_C.DataDir_C + "\Insider\" + "SavedFiles"
            .FileName = ""
            If .ShowDialog = DialogResult.OK Then
                SecSearch.SaveDgvListToCSV(.FileName, DgvInsider, False)
            End If
        End With
    End Sub

    Private Sub DgvInsider_CellPainting(sender As Object, e As DataGridViewCellPaintingEventArgs) Handles DgvInsider.CellPainting
        ' Cell painting is delegated, with white and gray passed as the two colours.
        Grid_Module.ProcessDgvCellPainting(DgvInsider, e, Color.White, Color.Gray)
    End Sub

    Private Sub Menu_ChartMulti_Click(sender As Object, e As EventArgs) Handles Menu_ChartMulti.Click
        Grid_Module.ShowListInChartMulti(DgvInsider)
    End Sub

    Private Sub TSMenu_AddToWatchList_Click(sender As Object, e As EventArgs) Handles TSMenu_AddToWatchList.Click
        ' The symbol added is the one last hovered over, taken from ChartAbrSymbol, which may
        ' differ from the selected row.
        PublicVar_C.Panel_WatchList.Symbol_AddToWatchList = PublicVar_C.ChartAbrSymbol
        WatchList.ShowPanelWatchListOrMySectorToAddSymbol("WatchList")
    End Sub

    Private Sub TSMenu_AddToMySector_Click(sender As Object, e As EventArgs) Handles TSMenu_AddToMySector.Click
        PublicVar_C.Panel_WatchList.Symbol_AddToWatchList = PublicVar_C.ChartAbrSymbol
        WatchList.ShowPanelWatchListOrMySectorToAddSymbol("SectorUser")
    End Sub

    ''' <summary>
    ''' The message includes the grid's Tag, the row and the column. If e.Exception is Nothing, the
    ''' ?. operator yields Nothing, which concatenates as an empty string.
    ''' </summary>
    Private Sub DgvInsider_DataError(sender As Object, e As DataGridViewDataErrorEventArgs) Handles DgvInsider.DataError
        ShowErrorMsg("The error is from DgvInsider tag=" & DgvInsider.Tag.ToString & vbCrLf &
                     "Row:" & e.RowIndex & " Col:" & e.ColumnIndex & " " & e.Exception?.ToString)
    End Sub

End Class
