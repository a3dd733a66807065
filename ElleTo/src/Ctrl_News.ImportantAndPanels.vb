' Handles row selection in four news panels, marks and unmarks news items as important, and
' switches between the general, filing, search and processing views. Each selection handler
' records its panel in CurrentPanelNews, then ProcessCurrentPanelNewsSelected enables or disables
' the pick buttons from the row position. SetNewsImportant and CancelNewsImportant keep three
' things in step: the item's Important flag, the PublicVar_C.AllNewsList_Important collection
' keyed by NewsId, and the rows of the Important grid. Both then save the exchange list and the
' "Important" list.
Partial Public Class Ctrl_News
    Inherits System.Windows.Forms.UserControl

    ''' <summary>
    ''' CurrentPanelNews is set before the shared call so that later code acting on it works on the
    ''' grid just clicked. The DgvTag argument is not used by any of the four handlers.
    ''' </summary>
    Private Sub ProcessCurrentDgvSelected_US(DgvTag As String, RowNum As Integer) Handles PanelNewsUS.CurrentDgvRowSelected

        CurrentPanelNews = PanelNewsUS

        ProcessCurrentPanelNewsSelected(RowNum, CurrentPanelNews.DgvNews.Rows.Count)

    End Sub
    Private Sub ProcessCurrentDgvSelected_Important(DgvTag As String, RowNum As Integer) Handles PanelNewsImportant.CurrentDgvRowSelected
        CurrentPanelNews = PanelNewsImportant

        ProcessCurrentPanelNewsSelected(RowNum, CurrentPanelNews.DgvNews.Rows.Count)

    End Sub

    Private Sub ProcessCurrentDgvSelected_SedarCA(DgvTag As String, RowNum As Integer) Handles PanelNewsSedarCA.CurrentDgvRowSelected
        CurrentPanelNews = PanelNewsSedarCA

        ProcessCurrentPanelNewsSelected(RowNum, CurrentPanelNews.DgvNews.Rows.Count)

    End Sub
    Private Sub ProcessCurrentDgvSelected_SedarUS(DgvTag As String, RowNum As Integer) Handles PanelNewsSedarUS.CurrentDgvRowSelected
        CurrentPanelNews = PanelNewsSedarUS

        ProcessCurrentPanelNewsSelected(RowNum, CurrentPanelNews.DgvNews.Rows.Count)

    End Sub



    ''' <summary>
    ''' Acts only on the first item in AllNewsList whose NewsId matches, and does nothing if that
    ''' item is already important. Repeated calls therefore add no extra grid rows.
    ''' </summary>
    Private Sub SetNewsImportant(NewsId As String, ByRef AllNewsList As Collection, ExChange As String)
        Dim TimeGetNews As String
        Dim ColumnNum As Integer
        ColumnNum = SharedFunctions.Get_ColumnNum("Title", PanelNewsImportant.DgvNews)

        For Each News As NewsClass In AllNewsList
            If News.NewsId = NewsId Then
                With News
                    If News.Important = False Then
                        News.Important = True

                        ' The collection is keyed by NewsId, so this check stops Add from failing
                        ' on a key that is already present.
                        If PublicVar_C.AllNewsList_Important.Contains(.NewsId) = False Then
                            PublicVar_C.AllNewsList_Important.Add(News, .NewsId)
                        End If

                        ' Keeps only the last five characters of TimeGetNews. For example, a value
                        ' ending in "09:35" shows as "09:35".
                        TimeGetNews = Microsoft.VisualBasic.Right(.TimeGetNews, 5)
                        ' The values must follow the grid's column order. The three empty strings
                        ' fill the columns after Symbol, and KeyWord is joined in front of
                        ' NewsTitle in the Title column. Inserting at row 0 puts the newest
                        ' important item at the top.
                        PanelNewsImportant.DgvNews.Rows.Insert(0, .NewsId, .Symbol, "", "", "", SharedFunctions.FormatPrice(.NewsTimePrice.ToString), .TimePublished, TimeGetNews, .NewsSource, .Processed, .KeyWord + .NewsTitle, .NewsLink)
                        PanelNewsImportant.DgvNews.Rows(0).DefaultCellStyle.BackColor = Color.Yellow
                        ' ColumnNum was found by the "Title" header. Unread titles are shown in
                        ' blue (0,0,198) and read ones in purple (128,0,128).
                        If .Read = False Then
                            PanelNewsImportant.DgvNews.Rows(0).Cells(ColumnNum).Style.ForeColor = Color.FromArgb(0, 0, 198)
                        Else
                            PanelNewsImportant.DgvNews.Rows(0).Cells(ColumnNum).Style.ForeColor = Color.FromArgb(128, 0, 128)
                        End If
                        NewsProcess.SaveNews(ExChange)
                        NewsProcess.SaveNews("Important")

                    End If
                End With
                Exit For
            End If
        Next
    End Sub
    ''' <summary>
    ''' "CA" selects the CA panel, and any other exchange value falls back to the US panel. The item
    ''' is removed from the important collection even when no match is found in AllNewsList.
    ''' </summary>
    Private Sub CancelNewsImportant(NewsId As String, ByRef AllNewsList As Collection, ExChange As String)
        Dim Row As Integer
        Dim ColumnId As Integer
        Dim DgvSymbol As DataGridView

        If ExChange = "CA" Then
            DgvSymbol = PanelNewsCA.DgvNews
        Else
            DgvSymbol = PanelNewsUS.DgvNews
        End If

        For Each News As NewsClass In AllNewsList
            If News.NewsId = NewsId Then
                If News.Important = True Then
                    News.Important = False
                End If
                Exit For
            End If
        Next
        If PublicVar_C.AllNewsList_Important.Contains(NewsId) Then PublicVar_C.AllNewsList_Important.Remove(NewsId)

        ' This column index is taken from the Important grid but is also used on DgvSymbol, so
        ' both grids need the ID column at the same position.
        ColumnId = SharedFunctions.Get_ColumnNum("ID", PanelNewsImportant.DgvNews)

        ' Iterating backwards means RemoveAt does not shift rows that have not been visited yet,
        ' so every duplicate row with this NewsId is removed.
        For Row = PanelNewsImportant.DgvNews.Rows.Count - 1 To 0 Step -1
            If NewsId = PanelNewsImportant.DgvNews(ColumnId, Row).Value.ToString Then
                PanelNewsImportant.DgvNews.Rows.RemoveAt(Row)
            End If
        Next

        For Row = DgvSymbol.Rows.Count - 1 To 0 Step -1
            If NewsId = DgvSymbol(ColumnId, Row).Value.ToString Then
                ' Resets the row to the grid's default colours, which clears any highlight it had.
                DgvSymbol.Rows(Row).DefaultCellStyle.BackColor = DgvSymbol.RowsDefaultCellStyle.BackColor
                DgvSymbol.Rows(Row).DefaultCellStyle.ForeColor = DgvSymbol.RowsDefaultCellStyle.ForeColor
            End If
        Next

        NewsProcess.SaveNews(ExChange)
        NewsProcess.SaveNews("Important")

    End Sub
    ''' <summary>
    ''' Example with RowCount 10: row 0 disables BtnNextPick and row 9 disables BtnPrePick. With a
    ''' single row, both buttons are disabled.
    ''' </summary>
    Private Sub ProcessCurrentPanelNewsSelected(SelectedRowIndex As Integer, RowCount As Integer)

        If SelectedRowIndex = 0 Then
            BtnNextPick.Enabled = False
        Else
            BtnNextPick.Enabled = True
        End If

        If SelectedRowIndex = RowCount - 1 Then
            BtnPrePick.Enabled = False
        Else
            BtnPrePick.Enabled = True
        End If

    End Sub


    ''' <summary>
    ''' The four tab buttons follow one pattern: show the panel, disable the clicked button and
    ''' re-enable the other three. After any click, only the current view's button is disabled.
    ''' </summary>
    Private Sub Btn_GeneralNews_Click(sender As Object, e As EventArgs) Handles Btn_GeneralNews.Click
        Panel_GeneralNews.BringToFront()

        Btn_GeneralNews.Enabled = False
        If Btn_Sedar.Enabled = False Then
            Btn_Sedar.Enabled = True
        End If
        If Btn_Search.Enabled = False Then
            Btn_Search.Enabled = True
        End If
        If Btn_NewsProcess.Enabled = False Then
            Btn_NewsProcess.Enabled = True
        End If

    End Sub
    Private Sub Btn_Sedar_Click(sender As Object, e As EventArgs) Handles Btn_Sedar.Click
        Panel_Sedar.BringToFront()

        Btn_Sedar.Enabled = False

        If Btn_GeneralNews.Enabled = False Then
            Btn_GeneralNews.Enabled = True
        End If
        If Btn_Search.Enabled = False Then
            Btn_Search.Enabled = True
        End If
        If Btn_NewsProcess.Enabled = False Then
            Btn_NewsProcess.Enabled = True
        End If
    End Sub
    Private Sub Btn_Search_Click(sender As Object, e As EventArgs) Handles Btn_Search.Click
        Panel_NewsSearch.BringToFront()

        Btn_Search.Enabled = False

        If Btn_GeneralNews.Enabled = False Then
            Btn_GeneralNews.Enabled = True
        End If
        If Btn_Sedar.Enabled = False Then
            Btn_Sedar.Enabled = True
        End If
        If Btn_NewsProcess.Enabled = False Then
            Btn_NewsProcess.Enabled = True
        End If

    End Sub
    Private Sub Btn_NewsProcess_Click(sender As Object, e As EventArgs) Handles Btn_NewsProcess.Click
        Panel_NewsProcess.BringToFront()

        Btn_NewsProcess.Enabled = False

        If Btn_GeneralNews.Enabled = False Then
            Btn_GeneralNews.Enabled = True
        End If
        If Btn_Sedar.Enabled = False Then
            Btn_Sedar.Enabled = True
        End If
        If Btn_Search.Enabled = False Then
            Btn_Search.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' Reports the grid's tag, the cell position and the exception message instead of the grid's
    ''' default error dialog.
    ''' </summary>
    Private Sub GridNewsSymbolChg_DataError(sender As Object, e As DataGridViewDataErrorEventArgs) Handles GridNewsSymbolChg.DataError

        ShowMsgHandler.ShowErrorMsg("The error is from GridNewsSymbolChg tag=" & GridNewsSymbolChg.Tag.ToString &
        vbCrLf & "Row:" & e.RowIndex & " Col:" & e.ColumnIndex & " " & e.Exception.Message)
    End Sub


    ''' <summary>
    ''' As an Async Sub, this returns to the caller at the first Await, and NewsSearchStr is
    ''' assigned only once the script completes. ExecuteScriptAsync returns its result JSON-encoded,
    ''' so the stored HTML arrives as a quoted, escaped string.
    ''' </summary>
    Public Async Sub GetWebView2Content()

        ' Returns when CoreWebView2 is not yet initialised, leaving NewsSearchStr unchanged.
        If Not (Not Frm_NewsContent.WebView2_NewsContent.CoreWebView2 Is Nothing) Then Return
        NewsSearchStr = Await Frm_NewsContent.WebView2_NewsContent.CoreWebView2.ExecuteScriptAsync("document.body.innerHTML")

    End Sub
End Class
