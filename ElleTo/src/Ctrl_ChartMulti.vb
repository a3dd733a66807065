''' <summary>
''' A multi-chart panel that fills a grid of chart controls (ChartMulti) with symbols taken from one
''' of many DataGridViews, one page at a time. ShowMultiChart picks the source grid by name, counts
''' its visible rows and resets paging to the first page. ShowListChart then loads that page's
''' symbols into the charts and batches one fundamentals request for symbols that lack detail. The
''' Previous/Next buttons move the page and call ShowListChart again. Two timers keep things live:
''' one redraws one chart per tick in turn, the other re-runs ShowMultiChart while auto-update is
''' checked.
''' </summary>
Public Class Ctrl_ChartMulti
    <System.Runtime.InteropServices.DllImportAttribute("user32.dll", EntryPoint:="ReleaseCapture", CharSet:=System.Runtime.InteropServices.CharSet.Auto, SetLastError:=True)>
    Public Shared Function ReleaseCapture() As Boolean
    End Function

    <Runtime.InteropServices.DllImportAttribute("user32.dll", EntryPoint:="SendMessage", CharSet:=Runtime.InteropServices.CharSet.Auto, SetLastError:=True)>
    Public Shared Function SendMessage(ByVal hWnd As System.IntPtr, ByVal wMsg As Integer, ByVal wParam As Integer, ByVal lParam As Integer) As System.IntPtr
    End Function

    Public Property SeparateWindows As Boolean

    ''' <summary>
    ''' Dragging with the left button moves the parent window. Mouse capture is released, then the
    ''' parent receives a system move command as if its caption bar had been grabbed.
    ''' </summary>
    Private Sub Ctrl_ChartMulti_MouseMove(sender As Object, e As MouseEventArgs) Handles Me.MouseMove
        If e.Button = Windows.Forms.MouseButtons.Left Then
            Call ReleaseCapture()
            Call SendMessage(Me.Parent.Handle, WM_SYSCOMMAND, SC_MOVE Or HTCAPTION, 0)
        End If
    End Sub

    ''' <summary>
    ''' Index of the next chart to redraw on the round-robin timer. It wraps to 0 at
    ''' User.ChartMultiNum.
    ''' </summary>
    Private ChartListNum As Integer
    Private DgvChartListGrid As DataGridView
    ''' <summary>
    ''' Column index of "Symbol" in the current source grid. ShowMultiChart sets it and
    ''' ShowListChart passes it to GetCellContentInDgvRow.
    ''' </summary>
    Private SymbolColumnNum As Integer
    ''' <summary>
    ''' CurrentPageNum is zero-based. VisibleRowCount is the number of visible source rows counted
    ''' by ShowMultiChart, and it bounds the scan in ShowListChart.
    ''' </summary>
    Private CurrentPageNum, TotalPageNum, VisibleRowCount As Integer
    Private GridName As String = ""
    Public Property DgvChartListGridName As String = ""

    Public Sub New()
        InitializeComponent()
        CmbBarSize.DropDownStyle = ComboBoxStyle.DropDownList
        CmbChartMulti.DropDownStyle = ComboBoxStyle.DropDown
        CmbBarSize.Items.AddRange({"W", "D", "m60", "m30", "m15", "m5", "m3", "m1"})
        ' Index 1 selects daily ("D") bars as the starting bar size.
        CmbBarSize.SelectedIndex = 1
        CmbChartMulti.SelectedIndex = 0
    End Sub


    ''' <summary>
    ''' Starts with the pre-market alert grid as the source and both paging buttons off, then lays
    ''' out the charts.
    ''' </summary>
    Public Sub ChartMultiInitialize()
        Dim grid_PMarket As DataGridView = iniCtrls.Ctrl_PMktTopActive_CA.Dgv_Alert_PreMKT
        DgvChartListGrid = grid_PMarket
        btnPrePage.Enabled = False
        btnNextPage.Enabled = False
        ChartMultiResize()
    End Sub

    ''' <summary>
    ''' Loads the charts for the current page only. j counts visible rows, so page p takes the
    ''' visible rows with p*N &lt; j &lt;= (p+1)*N, where N is User.ChartMultiNum. With N = 9, page
    ''' 1 shows visible rows 10 to 18. Hidden rows are skipped and do not use a slot.
    ''' </summary>
    Private Sub ShowListChart()
        Dim sym As String
        Dim row, VisibleRowNum, j As Integer
        Dim temp As String = ""
        Dim LastRowNum As Integer
        ' When GridName is "SecSearch", the final grid row is left out of the scan.
        If GridName = "SecSearch" Then
            LastRowNum = DgvChartListGrid.Rows.Count - 2
        Else
            LastRowNum = DgvChartListGrid.Rows.Count - 1
        End If
        row = 0
        If LastRowNum >= 0 Then
            For VisibleRowNum = 0 To LastRowNum
                If VisibleRowNum >= 0 And VisibleRowNum <= DgvChartListGrid.Rows.Count - 1 Then
                    If DgvChartListGrid.Rows(VisibleRowNum).Visible = True Then
                        j += 1
                        If j > (CurrentPageNum * User.ChartMultiNum) And j <= ((CurrentPageNum + 1) * User.ChartMultiNum) Then
                            sym = GetCellContentInDgvRow(DgvChartListGrid, VisibleRowNum, "Symbol", SymbolColumnNum).ToUpper
                            If sym = "CA.WWT" Then
                                iiii = 1
                            End If
                            ' History is requested again only when the chart's symbol or bar size
                            ' has changed. This keeps page flips and auto-update passes from
                            ' reloading charts that already show the right data.
                            If ChartMulti(row).Symbol <> sym Or ChartMulti(row).BarSize <> CmbBarSize.Text.Trim Then
                                If sym.Length > 0 Then
                                    Dim sc As SecurityClass = GetSecurityFromSymbol(sym, True)
                                    If sc IsNot Nothing Then
                                        If Not sc.Got_FDDetail_Info Then

                                            ' Symbols without fundamental detail are gathered into
                                            ' one slash-separated list. New symbols go at the
                                            ' front, and NameExistInStr keeps out duplicates, so
                                            ' the whole list goes out in a single request once the
                                            ' loop ends.
                                            If temp.Length = 0 Then
                                                temp = sc.Symbol
                                            Else
                                                If Not NameExistInStr(temp, sc.Symbol, "/") Then
                                                    temp = sc.Symbol & "/" & temp
                                                End If
                                            End If

                                        Else
                                            ShowFDInfoInChart(ChartMulti(row), sc)
                                        End If
                                    End If
                                End If

                                ChartMulti(row).Symbol = sym
                                ChartMulti(row).BarSize = CmbBarSize.Text.Trim

                                ReqHSTForChart(ChartMulti(row))

                                ' A short random pause between history requests spaces them out
                                ' when many charts change at once.
                                Delay(MyRndSleep.Next(10, 20))
                            End If
                            row += 1
                        End If
                    End If
                    ' The scan stops once every chart slot is filled or the last visible row has
                    ' been counted.
                    If row >= User.ChartMultiNum Or j >= VisibleRowCount Then Exit For
                End If
            Next
            ' Charts left over on a short last page are blanked. They keep the current bar size,
            ' so a later fill only changes the symbol.
            If row < User.ChartMultiNum Then
                For row = row To User.ChartMultiNum - 1
                    ChartMulti(row).Symbol = ""
                    ChartMulti(row).Clear()
                    ChartMulti(row).BarSize = CmbBarSize.Text.Trim
                Next
            End If
        End If

        If temp.Length > 0 Then
            Call SendFDReqToServer_DC(temp)
        End If
        ' The panel, its parent and its form are all raised. This keeps the charts on top whether
        ' the panel is docked in the main form or floating.
        Panel_ChartMulti.BringToFront()
        Panel_ChartMulti.Parent.BringToFront()
        Panel_ChartMulti.ParentForm.BringToFront()
    End Sub

    ''' <summary>
    ''' Lays the charts out as a grid. Twenty charts use 5 rows by 4 columns, and any other count
    ''' uses 3 by 3. A strip of 20*ScreenRatio pixels is kept free at the top. Chart k goes to
    ''' column k mod cols and row k \ cols. With 20 charts and a client width of 1200, each cell is
    ''' 300 wide, and chart 6 lands at column 2, row 1, Left 600.
    ''' </summary>
    Public Sub ChartMultiResize()
        Dim row As Integer
        Dim Height, Width, column, RowNum, TempCharNum2 As Integer

        If User.ChartMultiNum = 20 Then 'paint 20 charts
            RowNum = 5
            TempCharNum2 = 4
        ElseIf User.ChartMultiNum = 9 Then
            RowNum = 3
            TempCharNum2 = 3
        Else
            RowNum = 3
            TempCharNum2 = 3
        End If

        Width = Math.Round(Me.ClientSize.Width / TempCharNum2)
        Height = Math.Round((Me.ClientSize.Height - 20 * MySetting.ScreenRatio) / RowNum)

        If ChartMulti IsNot Nothing Then
            ' Layout is skipped until the last chart of the array exists, so it cannot run on a
            ' half-built chart set.
            If ChartMulti(User.ChartMultiNum - 1) IsNot Nothing Then
                For row = 0 To User.ChartMultiNum - 1
                    ' RowNum is reused here: before the loop it holds the row count, inside it the
                    ' current row index. The branches only reach row index 4, which is enough for
                    ' the 5-row layout.
                    If row >= 0 And row < TempCharNum2 Then
                        column = row
                        RowNum = 0
                    ElseIf row >= TempCharNum2 And row < TempCharNum2 * 2 Then
                        column = row - TempCharNum2
                        RowNum = 1
                    ElseIf (row >= TempCharNum2 * 2 And row < TempCharNum2 * 3) Then
                        column = row - TempCharNum2 * 2
                        RowNum = 2
                    ElseIf (row >= TempCharNum2 * 3 And row < TempCharNum2 * 4) Then
                        column = row - TempCharNum2 * 3
                        RowNum = 3
                    ElseIf (row >= TempCharNum2 * 4 And row < TempCharNum2 * 5) Then
                        column = row - TempCharNum2 * 4
                        RowNum = 4
                    End If

                    With ChartMulti(row)
                        .Left = column * Width
                        .Width = Width - 1
                        .Top = RowNum * Height + (20 * MySetting.ScreenRatio)
                        ' Width and height are reduced by 1 to leave a one-pixel gap between
                        ' neighbouring charts.
                        .Height = Height - 1
                    End With
                Next
            End If
        End If

    End Sub

    ''' <summary>
    ''' Maps a list name to its DataGridView. A grid registered in GridList_UpdateRT under "Dgv_"
    ''' plus the name takes priority over the fixed mapping. An unknown name or "None" turns the
    ''' redraw timer off and leaves the charts as they are.
    ''' </summary>
    Public Sub ShowMultiChart(ByVal GridName As String)
        Select Case GridName
            Case "InsiderBuy_CA"
                DgvChartListGrid = Ctrl_InsiderBuy_CA.DgvInsider
            Case "InsiderSell_CA"
                DgvChartListGrid = Ctrl_InsiderSell_CA.DgvInsider
            Case "InsiderBuy_US"
                DgvChartListGrid = Ctrl_InsiderBuy_US.DgvInsider
            Case "InsiderSell_US"
                DgvChartListGrid = Ctrl_InsiderSell_US.DgvInsider
            Case "TopGainerAfterHr_US"
                DgvChartListGrid = Panel_TopList.Ctrl_USGainerAH.MyDgv
            Case "TopLoserAfterHr_US"
                DgvChartListGrid = Panel_TopList.Ctrl_USLooserAH.MyDgv
            Case "WatchListOrSector"
                DgvChartListGrid = Panel_WatchList.Dgv_Sector
            Case "PreVolAlert"
                DgvChartListGrid = iniCtrls.Ctrl_PMktTopActive_CA.Dgv_Alert_PreMKT
            Case "Alert_User"
                DgvChartListGrid = Panel_Alert.Dgv_MyAlert
            Case "Alert_Pattern"
                DgvChartListGrid = Panel_Alert.Dgv_Alert_Pattern
            Case "Alert_Vol"
                DgvChartListGrid = Panel_Alert.Dgv_Alert_Vol
            Case "Alert_Mix"
                DgvChartListGrid = AlertAndScan.Dgv_AlertMix
            Case "TopActive_CA"
                DgvChartListGrid = Panel_TopList.Ctrl_CAActive.MyDgv
            Case "TopActive_US"
                DgvChartListGrid = Panel_TopList.Ctrl_USActive.MyDgv
            Case "TopGainer_CA"
                DgvChartListGrid = Panel_TopList.Ctrl_CAGainer.MyDgv
            Case "TopGainer_US"
                DgvChartListGrid = Panel_TopList.Ctrl_USGainer.MyDgv
            Case "TopLoser_CA"
                DgvChartListGrid = Panel_TopList.Ctrl_CALooser.MyDgv
            Case "TopLoser_US"
                DgvChartListGrid = Panel_TopList.Ctrl_USLooser.MyDgv
            Case "SecSearch"
                DgvChartListGrid = MainForm_ATM.Panel_Search.DgvSecList_DB
            Case "Test_WithTD"
                DgvChartListGrid = Dgv_TestTD
            Case "HotSector"
                DgvChartListGrid = HotSector.GridHotSector.MyDgv
            Case "News_CA"
                DgvChartListGrid = Panel_News.PanelNewsCA.DgvNews
            Case "News_US"
                DgvChartListGrid = Panel_News.PanelNewsUS.DgvNews
            Case "News_Important"
                DgvChartListGrid = Panel_News.PanelNewsImportant.DgvNews
            Case "None"
                DgvChartListGrid = Nothing
            Case Else
                DgvChartListGrid = Nothing
        End Select

        If GridList_UpdateRT.Contains("Dgv_" & GridName) Then
            DgvChartListGrid = CType(GridList_UpdateRT("Dgv_" & GridName), DataGridView)
        End If


        If DgvChartListGrid Is Nothing Then
            Timer_UpdateListCharts.Enabled = False
            Exit Sub
        Else
            Timer_UpdateListCharts.Enabled = True
        End If

        DgvChartListGridName = DgvChartListGrid.Name
        SymbolColumnNum = Get_ColumnNum("Symbol", DgvChartListGrid)

        Dim LastRowNum As Integer
        If GridName = "SecList" Then
            LastRowNum = DgvChartListGrid.Rows.Count - 2
        Else
            LastRowNum = DgvChartListGrid.Rows.Count - 1
        End If

        VisibleRowCount = 0
        For i = 0 To LastRowNum
            If DgvChartListGrid.Rows(i).Visible = True Then
                VisibleRowCount += 1
            End If
        Next
        If VisibleRowCount <= 0 Then
            Exit Sub
        End If

        ' Integer ceiling of visible rows divided by charts per page. For example, 20 rows with 9
        ' charts gives 19 \ 9 + 1 = 3 pages.
        TotalPageNum = (VisibleRowCount - 1) \ User.ChartMultiNum + 1
        ' Each new or refreshed list starts again at the first page.
        CurrentPageNum = 0

        btnPrePage.Enabled = False
        If VisibleRowCount > User.ChartMultiNum Then
            btnNextPage.Enabled = True
        Else
            btnNextPage.Enabled = False
        End If

        ShowListChart()
    End Sub

    Private Sub CmbChartMulti_SelectedIndexChanged(sender As Object, e As EventArgs) Handles CmbChartMulti.SelectedIndexChanged
        If FrmChartListLoaded Then
            Call ShowMultiChart(CmbChartMulti.Text)
        End If
    End Sub

    Private Sub btnNextPage_Click(sender As Object, e As EventArgs) Handles btnNextPage.Click
        ' Moves forward only while a later page exists. Next is disabled on arrival at the last
        ' page (TotalPageNum - 1).
        If CurrentPageNum <= TotalPageNum - 2 Then
            CurrentPageNum += 1
            If CurrentPageNum = TotalPageNum - 1 Then
                btnNextPage.Enabled = False
            End If
            If TotalPageNum > 1 Then
                btnPrePage.Enabled = True
            End If
            ShowListChart()
        End If
    End Sub

    Private Sub btnPrePage_Click(sender As Object, e As EventArgs) Handles btnPrePage.Click
        ' The mirror of Next: Previous is disabled on reaching page 0.
        If CurrentPageNum > 0 Then
            CurrentPageNum -= 1
            If CurrentPageNum = 0 Then
                btnPrePage.Enabled = False
            End If
            If TotalPageNum > 1 Then
                btnNextPage.Enabled = True
            End If
            ShowListChart()
        End If
    End Sub

    ''' <summary>
    ''' A new bar size reloads the whole list. ShowListChart then re-requests every chart, because
    ''' each chart's BarSize no longer matches the selection.
    ''' </summary>
    Private Sub CmbBarSize_SelectedIndexChanged(sender As Object, e As EventArgs) Handles CmbBarSize.SelectedIndexChanged
        If FrmChartListLoaded Then
            Call ShowMultiChart(CmbChartMulti.Text)
        End If
    End Sub

    Private Sub ChartMulti_Resize(sender As Object, e As EventArgs) Handles Me.Resize
        Call ChartMultiResize()
    End Sub


    ''' <summary>
    ''' Switches between a floating window and docking in the main form. Tag "M" marks the floating
    ''' state and "S" the docked state. In both cases the control then fills its new container.
    ''' </summary>
    Private Sub BtnChangeParentWindow_ChartMulti_Click(sender As Object, e As EventArgs) Handles BtnChangeParentWindow_ChartMulti.Click
        If SeparateWindows = False Then
            BtnChangeParentWindow_ChartMulti.Tag = "M"
            BtnChangeParentWindow_ChartMulti.BackgroundImage = Img_Pin
            SeparateWindows = True
            Me.Parent = FrmChartList
            FrmChartList.Show()

            FrmChartList.BringToFront()
        Else
            SeparateWindows = False
            BtnChangeParentWindow_ChartMulti.BackgroundImage = Img_UnPin
            BtnChangeParentWindow_ChartMulti.Tag = "S"
            FrmChartList.Visible = False
            With Panel_ChartMulti
                .Parent = MainForm_ATM.Panel_Main
                .Dock = DockStyle.Fill
                .BringToFront()
            End With
        End If
        Me.Dock = DockStyle.Fill
    End Sub

    ''' <summary>
    ''' Fills the test grid with one identical row per chart, so the "Test_WithTD" list loads the
    ''' same symbol into every chart.
    ''' </summary>
    Private Sub CtrlChartMulti_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Dim i As Integer
        Dgv_TestTD.Rows.Clear()
        For i = 0 To User.ChartMultiNum - 1
            Dgv_TestTD.Rows.Add("CA.TD", "86")
        Next
    End Sub

    ''' <summary>
    ''' Checking the box only starts the symbol-refresh timer. Unchecking leaves the timer running,
    ''' but its tick does nothing while the box is clear.
    ''' </summary>
    Private Sub Chk_AutoUpdate_CheckedChanged(sender As Object, e As EventArgs) Handles Chk_AutoUpdate.CheckedChanged
        If Chk_AutoUpdate.Checked Then
            If Timer_UpdateChartListSymbols.Enabled = False Then
                Timer_UpdateChartListSymbols.Enabled = True
            End If
        End If

    End Sub

    ''' <summary>
    ''' Redraws a single chart per tick and moves to the next. A full pass over N charts takes N
    ''' ticks.
    ''' </summary>
    Private Sub Timer_UpdateListCharts_Tick(sender As Object, e As EventArgs) Handles Timer_UpdateListCharts.Tick
        ChartMulti(ChartListNum).PreDraw()
        ChartListNum += 1
        If ChartListNum >= User.ChartMultiNum Then ChartListNum = 0
    End Sub

    ''' <summary>
    ''' Re-reads the source list on each tick. Only charts whose symbol or bar size changed get new
    ''' history, because of the check in ShowListChart.
    ''' </summary>
    Private Sub Timer_UpdateChartListSymbols_Tick(sender As Object, e As EventArgs) Handles Timer_UpdateChartListSymbols.Tick
        If FrmChartListLoaded Then
            If Panel_ChartMulti.DgvChartListGridName.Length > 0 Then
                If Panel_ChartMulti.Chk_AutoUpdate.Checked Then
                    Panel_ChartMulti.ShowMultiChart(CmbChartMulti.Text)
                End If
            End If
        End If

    End Sub

    Private Sub Btn_Test_Click(sender As Object, e As EventArgs) Handles Btn_Test.Click
        Dim i As Integer
        ' Loads every chart with the same symbol at one-minute bars and turns live updating on.
        ' The pause is Next(10, 20) times 10, so it ranges from 100 to 190.
        For i = 0 To User.ChartMultiNum - 1
            With ChartMulti(i)
                .Symbol = "CA.TD"
                .BarSize = "m1"
                .Active = True
                .UpDateEnable = True
                Call ReqHSTForChart(ChartMulti(i))
                Delay(MyRndSleep.Next(10, 20) * 10)
            End With
        Next
    End Sub

    Private Sub Btn_CloseChartMulti_Click(sender As Object, e As EventArgs) Handles Btn_CloseChartMulti.Click
        If FrmChartList.Visible Then
            FrmChartList.Visible = False
        Else
            Me.Visible = False
        End If
    End Sub

    Private Sub Chk_ChartMultiUpdatable_CheckedChanged(sender As Object, e As EventArgs) Handles Chk_ChartMultiUpdatable.CheckedChanged
    End Sub

    ''' <summary>
    ''' Applies the checkbox to every chart's update and active flags, stores the choice in
    ''' User.ChartMultiUpdatable and saves user settings to file.
    ''' </summary>
    Private Sub Btn_ApplyChartMultiUpdatable_Click(sender As Object, e As EventArgs) Handles Btn_ApplyChartMultiUpdatable.Click
        If Chk_ChartMultiUpdatable.Checked Then
            For i = 0 To User.ChartMultiNum - 1
                ChartMulti(i).UpDateEnable = True
                ChartMulti(i).Active = True
            Next
            User.ChartMultiUpdatable = True
        Else
            User.ChartMultiUpdatable = False
            For i = 0 To User.ChartMultiNum - 1
                ChartMulti(i).UpDateEnable = False
                ChartMulti(i).Active = False
            Next
        End If
        SaveUserInfoToFile()
    End Sub


    ''' <summary>
    ''' Handling DataError replaces the grid's default error dialog with a message that names the
    ''' row, column and exception.
    ''' </summary>
    Private Sub Dgv_TestTD_DataError(sender As Object, e As DataGridViewDataErrorEventArgs) Handles Dgv_TestTD.DataError
        ShowErrorMsg("The error is from dgv_TestTD tag=" & Dgv_TestTD.Tag.ToString & vbCrLf & "Row:" & e.RowIndex & " Col:" & e.ColumnIndex & " " & e.Exception.ToString)
    End Sub
End Class
