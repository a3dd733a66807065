' Builds a row-filter expression from the checked criteria on the search panel and runs it against
' a table that is rebuilt from the CA or US security list. Each criterion either adds an AND
' clause, or stops the click with a message when its box is invalid. The finished expression is
' written to Txt_SQL before SQL_Search is called. Handlers on DgvSecList_DB number the rows and
' restart MainForm_ATM's scroll timer while the grid scrolls. Other handlers switch the grid
' between full width and a spot beside the condition panel, and show or hide the search history.
Imports CSharpAPI_Lib
Imports System.IO.Compression
Partial Public Class Ctrl_DBSearch
    Inherits System.Windows.Forms.UserControl


    ''' <summary>
    ''' Clears MouseEnterCell before calling DelayToHideChartAbr, so the hiding step is asked for
    ''' only after the flag says the pointer has left the cell.
    ''' </summary>
    Private Sub DgvSecList_DB_CellMouseLeave(sender As Object, e As DataGridViewCellEventArgs) Handles DgvSecList_DB.CellMouseLeave
        MouseEnterCell = False
        DelayToHideChartAbr()
    End Sub
    ''' <summary>
    ''' Dgv_Current is pointed at this grid before the timer starts. Calling Stop then Start on a
    ''' running timer restarts its countdown, so during continuous scrolling the tick comes only
    ''' after scrolling pauses for one interval. Nothing happens while MainForm_ATM is Nothing.
    ''' </summary>
    Private Sub DgvSecList_DB_Scroll(sender As Object, e As ScrollEventArgs) Handles DgvSecList_DB.Scroll
        If MainForm_ATM IsNot Nothing Then
            Dgv_Current = DgvSecList_DB
            If MainForm_ATM.Timer_GridScroll_ReqL1.Enabled Then
                MainForm_ATM.Timer_GridScroll_ReqL1.Stop()
                MainForm_ATM.Timer_GridScroll_ReqL1.Start()
            Else
                MainForm_ATM.Timer_GridScroll_ReqL1.Start()
            End If
        End If
    End Sub

    ''' <summary>
    ''' With no code, e.Handled stays False, so the grid falls back to its own comparison of the
    ''' cell values.
    ''' </summary>
    Private Sub DgvSecList_DB_SortCompare(sender As Object, e As DataGridViewSortCompareEventArgs) Handles DgvSecList_DB.SortCompare
    End Sub

    Private Sub DgvSecList_DB_RowStateChanged(sender As Object, e As DataGridViewRowStateChangedEventArgs) Handles DgvSecList_DB.RowStateChanged
        ' Headers show a 1-based position, so the row at index 0 reads "1".
        e.Row.HeaderCell.Value = (e.Row.Index + 1).ToString()
    End Sub


    Private Sub DgvSecList_DB_DataError(sender As Object, e As DataGridViewDataErrorEventArgs) Handles DgvSecList_DB.DataError

        ' Handling DataError keeps the grid from raising its own error dialog. The grid's Tag, the
        ' row, the column and the full exception text go to ShowErrorMsg instead.
        ShowErrorMsg("The error is from DgvSecList_DB tag=" & DgvSecList_DB.Tag.ToString & vbCrLf & "Row:" & e.RowIndex & " Col:" & e.ColumnIndex & " " & e.Exception.ToString)

    End Sub


    Private Sub BtnAddSearch_DB_Click(sender As Object, e As EventArgs) Handles BtnAddSearch_DB.Click

    End Sub
    Private Sub Label26_Click(sender As Object, e As EventArgs) Handles Label26.Click

    End Sub

    ''' <summary>
    ''' A number typed in the current culture, written as the filter expression reads it.
    ''' </summary>
    Private Shared Function Num(Box As TextBox) As String
        ' CDbl reads the text in the current culture and the invariant ToString writes a dot
        ' decimal. In a culture that uses a decimal comma, "1,5" becomes 1.5 and is written "1.5".
        Return CDbl(Box.Text).ToString(Globalization.CultureInfo.InvariantCulture)
    End Function

    ''' <summary>
    ''' Clauses are joined with AND, so a row must meet every checked criterion; an unchecked
    ''' criterion adds nothing. An invalid box shows a message and returns before Txt_SQL or the
    ''' search is touched, so a half-built expression is never used.
    ''' </summary>
    Private Sub Btn_DBSearch_Filter_Click(sender As Object, e As EventArgs) Handles Btn_DBSearch_Filter.Click
        ' The price range is the one criterion applied on every click, so both price boxes must
        ' always hold numbers.
        If Not IsNumeric(Txt_LastPrice_Min.Text) Or Not IsNumeric(Txt_LastPrice_Max.Text) Then
            MessageBox.Show("请输入正确的价格范围。")
            Return
        End If
        ' The price values are converted and written in invariant form, so each range relies on
        ' the IsNumeric check just before it.
        Dim SQL As String = "LastPrice >= " & Num(Txt_LastPrice_Min) & " AND LastPrice <= " & Num(Txt_LastPrice_Max)

        ' Range blocks like this one require both boxes to pass IsNumeric, and both bounds are
        ' inclusive.
        If Chk_OS.Checked Then
            If Not IsNumeric(Txt_OS_Min.Text) Or Not IsNumeric(Txt_OS_Max.Text) Then
                MessageBox.Show("请输入正确的OS范围。")
                Return
            End If
            SQL += " AND OS >= " & Num(Txt_OS_Min) & " AND OS <= " & Num(Txt_OS_Max)
        End If
        If Chk_FS.Checked Then
            If Not IsNumeric(Txt_FS_Min.Text) Or Not IsNumeric(Txt_FS_Max.Text) Then
                MessageBox.Show("请输入正确的流通股数FS范围。")
                Return
            End If
            SQL += " AND FS >= " & Num(Txt_FS_Min) & " AND FS <= " & Num(Txt_FS_Max)
        End If
        If Chk_MKTCap.Checked Then
            If Not IsNumeric(Txt_MKTCap_Min.Text) Or Not IsNumeric(Txt_MKTCap_Max.Text) Then
                MessageBox.Show("请输入正确的市值范围。")
                Return
            End If
            ' MKTCap is divided by a million, so the boxes are in millions: a minimum of 50 keeps
            ' rows whose MKTCap is 50,000,000 or more.
            SQL += " AND MKTCap/1000000 >= " & Num(Txt_MKTCap_Min) & " AND MKTCap/1000000 <= " & Num(Txt_MKTCap_Max)
        End If
        If Chk_PE.Checked Then
            If Not IsNumeric(Txt_PE_Min.Text) Or Not IsNumeric(Txt_PE_Max.Text) Then
                MessageBox.Show("请输入正确的PE范围。")
                Return
            End If
            SQL += " AND PE >= " & Num(Txt_PE_Min) & " AND PE <= " & Num(Txt_PE_Max)
        End If
        If Chk_InsiderPct.Checked Then
            If Not IsNumeric(Txt_InsiderPct_Min.Text) Or Not IsNumeric(Txt_InsiderPct_Max.Text) Then
                MessageBox.Show("请输入正确的内部持股比例范围。")
                Return
            End If
            SQL += " AND InsiderHoldPct >= " & Num(Txt_InsiderPct_Min) & " AND InsiderHoldPct <= " & Num(Txt_InsiderPct_Max)
        End If
        If Chk_InstitutePct.Checked Then
            If Not IsNumeric(Txt_InstitutePct_Min.Text) Or Not IsNumeric(Txt_InstitutePct_Max.Text) Then
                MessageBox.Show("请输入正确的机构持股比例范围。")
                Return
            End If
            SQL += " AND InstituteHoldPct >= " & Num(Txt_InstitutePct_Min) & " AND InstituteHoldPct <= " & Num(Txt_InstitutePct_Max)
        End If
        If Chk_SedarDate.Checked Then
            If Not IsDate(Txt_SedarDate_MIn.Text) Or Not IsDate(Txt_SedarDate_Max.Text) Then
                MessageBox.Show("请输入正确的Sedar日期范围。")
                Return
            End If
            ' The dates are compared as yyyyMMdd digits, the form SedarDate is stored in, so
            ' "2024-1-5" is 20240105.
            SQL += " AND SedarDate >= " & CDate(Txt_SedarDate_MIn.Text).ToString("yyyyMMdd") & " AND SedarDate <= " & CDate(Txt_SedarDate_Max.Text).ToString("yyyyMMdd")
        End If
        If Chk_CashAsset.Checked Then
            If Not IsNumeric(Txt_CashAsset_Min.Text) Or Not IsNumeric(Txt_CashAsset_Max.Text) Then
                MessageBox.Show("请输入正确的现金资产范围。")
                Return
            End If
            ' Like market cap, the CashAsset bounds are read in millions.
            SQL += " AND CashAsset/1000000 >= " & Num(Txt_CashAsset_Min) & " AND CashAsset/1000000 <= " & Num(Txt_CashAsset_Max)
        End If
        If Chk_CashAPRatio.Checked Then
            If Not IsNumeric(Txt_CashAssetPriceRatio_Min.Text) Or Not IsNumeric(Txt_CashAssetPriceRatio_Max.Text) Then
                MessageBox.Show("请输入正确的净现金资产股价比例范围。")
                Return
            End If
            SQL += " AND CashAssetValueRatio >= " & Num(Txt_CashAssetPriceRatio_Min) & " AND CashAssetValueRatio <= " & Num(Txt_CashAssetPriceRatio_Max)
        End If
        '空头浮筹比例
        If Chk_ShortFloatPct.Checked Then
            ' The short and volume criteria take a single box and add only a lower bound.
            If Not IsNumeric(Txt_ShortFloatPct.Text) Then
                MessageBox.Show("请输入正确的做空浮筹比例范围。")
                Return
            End If
            SQL += " AND ShortFloatPct >= " & Num(Txt_ShortFloatPct)
        End If
        '空头占比
        If Chk_ShortRatio.Checked Then
            If Not IsNumeric(Txt_ShortRatio.Text) Then
                MessageBox.Show("请输入正确的做空比例范围。")
                Return
            End If
            SQL += " AND ShortRatio >= " & Num(Txt_ShortRatio)
        End If
        '10日平均成交量
        If Chk_D10AvgVol.Checked Then
            If Not IsNumeric(Txt_D10AvgVol.Text) Then
                MessageBox.Show("请输入正确的10日平均成交量范围。")
                Return
            End If
            ' The boxes are in thousands: 200 keeps rows whose D10AvgVol is at least 200,000. The
            ' 30-day filter below works the same way.
            SQL += " AND D10AvgVol/1000 >= " & Num(Txt_D10AvgVol)
        End If
        '30日平均成交量
        If Chk_D30AvgVol.Checked Then
            If Not IsNumeric(Txt_D30AvgVol.Text) Then
                MessageBox.Show("请输入正确的30日平均成交量范围。")
                Return
            End If
            SQL += " AND D30AvgVol/1000 >= " & Num(Txt_D30AvgVol)
        End If
        '成交量和30日平均成交量比例
        If Chk_Vol_30DAvgVol.Checked Then
            If Not IsNumeric(Txt_Vol_30DAvgVol.Text) Then
                MessageBox.Show("请输入正确的成交量与30日平均成交量比例。")
                Return
            End If
            ' Compares Volume with D30AvgVol: 2 keeps rows where Volume is at least twice
            ' D30AvgVol.
            SQL += " AND Volume/D30AvgVol >= " & Num(Txt_Vol_30DAvgVol)
        End If

        If Chk_Perf1W.Checked Then
            If Not IsNumeric(Txt_Perf1W_Min.Text) Or Not IsNumeric(Txt_Perf1W_Max.Text) Then
                MessageBox.Show("请输入正确的一周表现范围。")
                Return
            End If
            SQL += " AND Perf1Week >= " & Num(Txt_Perf1W_Min) & " AND Perf1Week <= " & Num(Txt_Perf1W_Max)
        End If
        If Chk_Perf2W.Checked Then
            If Not IsNumeric(Txt_Perf2W_Min.Text) Or Not IsNumeric(Txt_Perf2W_Max.Text) Then
                MessageBox.Show("请输入正确的两周表现范围。")
                Return
            End If
            SQL += " AND Perf2Week >= " & Num(Txt_Perf2W_Min) & " AND Perf2Week <= " & Num(Txt_Perf2W_Max)
        End If
        If Chk_Perf1M.Checked Then
            If Not IsNumeric(Txt_Perf1M_Min.Text) Or Not IsNumeric(Txt_Perf1M_Max.Text) Then
                MessageBox.Show("请输入正确的一个月表现范围。")
                Return
            End If
            SQL += " AND Perf1Month >= " & Num(Txt_Perf1M_Min) & " AND Perf1Month <= " & Num(Txt_Perf1M_Max)
        End If
        If Chk_Perf3M.Checked Then
            If Not IsNumeric(Txt_Perf3M_Min.Text) Or Not IsNumeric(Txt_Perf3M_Max.Text) Then
                MessageBox.Show("请输入正确的三个月表现范围。")
                Return
            End If
            SQL += " AND Perf3Month >= " & Num(Txt_Perf3M_Min) & " AND Perf3Month <= " & Num(Txt_Perf3M_Max)
        End If
        If Chk_Perf6M.Checked Then
            If Not IsNumeric(Txt_Perf6M_Min.Text) Or Not IsNumeric(Txt_Perf6M_Max.Text) Then
                MessageBox.Show("请输入正确的六个月表现范围。")
                Return
            End If
            SQL += " AND Perf6Month >= " & Num(Txt_Perf6M_Min) & " AND Perf6Month <= " & Num(Txt_Perf6M_Max)
        End If
        If Chk_Perf1Y.Checked Then
            If Not IsNumeric(Txt_Perf1Y_Min.Text) Or Not IsNumeric(Txt_Perf1Y_Max.Text) Then
                MessageBox.Show("请输入正确的一年表现范围。")
                Return
            End If
            SQL += " AND Perf1Year >= " & Num(Txt_Perf1Y_Min) & " AND Perf1Year <= " & Num(Txt_Perf1Y_Max)
        End If


        ' Text criteria apply only when checked and non-empty. Each typed single quote is doubled
        ' so it stays inside the quoted literal, so O'Neil is written O''Neil. With % on both
        ' sides, the text matches anywhere in the field.
        If Chk_SymbolFilter.Checked AndAlso Txt_SymbolInclude.Text.Length > 0 Then
            SQL += " AND Symbol LIKE '%" & Txt_SymbolInclude.Text.Replace("'", "''") & "%'"
        End If
        If Chk_CompanyNameFilter.Checked AndAlso Txt_CompanyNameInclude.Text.Length > 0 Then
            SQL += " AND CompanyName LIKE '%" & Txt_CompanyNameInclude.Text.Replace("'", "''") & "%'"
        End If
        If Chk_DescriptionFilter.Checked AndAlso Txt_DescriptionInclude.Text.Length > 0 Then
            SQL += " AND Description LIKE '%" & Txt_DescriptionInclude.Text.Replace("'", "''") & "%'"
        End If
        If Chk_CountryFilter.Checked AndAlso Txt_CountryInclude.Text.Length > 0 Then
            SQL += " AND Country LIKE '%" & Txt_CountryInclude.Text.Replace("'", "''") & "%'"
        End If
        If Chk_SectorServerFilter.Checked AndAlso Txt_SectorServerInclude.Text.Length > 0 Then
            SQL += " AND SectorServer LIKE '%" & Txt_SectorServerInclude.Text.Replace("'", "''") & "%'"
        End If
        If Chk_SectorAtomFilter.Checked AndAlso Txt_SectorAtomInclude.Text.Length > 0 Then
            SQL += " AND SectorAtom LIKE '%" & Txt_SectorAtomInclude.Text.Replace("'", "''") & "%'"
        End If
        If Chk_SectorUserFilter.Checked AndAlso Txt_SectorUserInclude.Text.Length > 0 Then
            SQL += " AND SectorUser LIKE '%" & Txt_SectorUserInclude.Text.Replace("'", "''") & "%'"
        End If


        If Chk_Last_VS_L52W.Checked Then
            If Not IsNumeric(Txt_Last_L52W_Ratio.Text) Then
                MessageBox.Show("请输入正确的股价与52周最低价比例。")
                Return
            End If
            ' An upper bound on the ratio: 1.2 keeps rows whose LastPrice is no more than 20%
            ' above Low52W.
            SQL += " AND LastPrice/Low52W <= " & Num(Txt_Last_L52W_Ratio)
        End If
        If Chk_Last_VS_H52W.Checked Then
            If Not IsNumeric(Txt_Last_H52W_Ratio.Text) Then
                MessageBox.Show("请输入正确的股价与52周最高价比例。")
                Return
            End If
            ' 0.8 keeps rows whose LastPrice is at most 80% of High52W.
            SQL += " AND LastPrice/High52W <= " & Num(Txt_Last_H52W_Ratio)
        End If
        If Chk_DnDaysFilter.Checked Then
            If Not IsNumeric(Txt_DnDays.Text) Then
                MessageBox.Show("请输入正确的连续下跌天数。")
                Return
            End If
            ' Keeps rows whose down-bar count, daily here and weekly in the next block, is at
            ' least the typed number.
            SQL += " AND DnBarNum_D >= " & Num(Txt_DnDays)
        End If
        If Chk_DnWeeksFilter.Checked Then
            If Not IsNumeric(Txt_DnWeeks.Text) Then
                MessageBox.Show("请输入正确的连续下跌周数。")
                Return
            End If
            SQL += " AND DnBarNum_W >= " & Num(Txt_DnWeeks)
        End If
        If Chk_InsiderBuyFilter.Checked Then
            If Not IsNumeric(Txt_InsiderBuyQty_Min.Text) Then
                MessageBox.Show("请输入正确的内部买入数量。")
                Return
            End If
            SQL += " AND I >= " & Num(Txt_InsiderBuyQty_Min)
        End If
        If Chk_InsiderSellFilter.Checked Then
            If Not IsNumeric(Txt_InsiderSellQty_Min.Text) Then
                MessageBox.Show("请输入正确的内部卖出数量。")
                Return
            End If
            SQL += " AND I <= -" & Num(Txt_InsiderSellQty_Min)
        End If
        If Chk_HoldingFilter.Checked Then
            SQL += " AND H <> 0"
        End If
        If Chk_OrdersFilter.Checked Then
            SQL += " AND O >0 "
        End If

        ' Reached only after every checked criterion has validated, so Txt_SQL always shows the
        ' expression actually searched.
        Txt_SQL.Text = SQL

        ' Only the exact text "CA" selects the Canadian list; any other text, including an empty
        ' box, searches the US list. The table is rebuilt from the list on every click and
        ' replaces the stored field, so the search sees the list's current contents.
        If Cmb_SecSearch_ExChange.Text = "CA" Then
            CA_SecTable = ListToDataTable(SecurityList_CA)
            SQL_Search(SQL, CA_SecTable)
        Else
            US_SecTable = ListToDataTable(SecurityList_US)
            SQL_Search(SQL, US_SecTable)
        End If

    End Sub

    ''' <summary>
    ''' The button text holds the state: "&lt;&lt;" means the condition panel is showing. The grid
    ''' then spreads to full width with a 5-pixel margin on each side and is brought in front of the
    ''' panel. Otherwise it sits right of the panel. With Me.Width 1000 and a panel 300 wide, the
    ''' grid gets Left 305 and Width 690. The button is moved and brought to front after the grid so
    ''' it stays visible on top of it.
    ''' </summary>
    Private Sub Btn_ShowOrHideSearchCondition_Click(sender As Object, e As EventArgs) Handles Btn_ShowOrHideSearchCondition.Click
        If Btn_ShowOrHideSearchCondition.Text = "<<" Then
            With DgvSecList_DB
                .Left = 5
                .BringToFront()
                .Width = Me.Width - 10
            End With
            With Btn_ShowOrHideSearchCondition
                .Text = ">>"
                .Left = DgvSecList_DB.Left + 3
                .BringToFront()
            End With
        Else
            With DgvSecList_DB
                .Left = Panel_SearchConditions.Width + 5
                .Width = Me.Width - Panel_SearchConditions.Width - 10
                .BringToFront()
            End With
            With Btn_ShowOrHideSearchCondition
                .Text = "<<"
                .Left = DgvSecList_DB.Left + 3
                .BringToFront()
            End With
        End If
    End Sub

    Private Sub Btn_ShowSearchHistory_Click(sender As Object, e As EventArgs) Handles Btn_ShowSearchHistory.Click
        ' BringToFront keeps the history group above the grid, which the layout toggle may have
        ' raised.
        Grp_SearchHistory.Show()
        Grp_SearchHistory.BringToFront()
    End Sub

    Private Sub Btn_HideGrpSearchHistory_DB_Click(sender As Object, e As EventArgs) Handles Btn_HideGrpSearchHistory_DB.Click
        Grp_SearchHistory.Hide()
    End Sub

    Private Sub ListBox_HistorySQL_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ListBox_HistorySQL.SelectedIndexChanged
        ' The check skips the event raised when the selection is cleared, where SelectedItem is
        ' Nothing.
        If ListBox_HistorySQL.SelectedItem IsNot Nothing Then
            Txt_SearchHistory.Text = ListBox_HistorySQL.SelectedItem.ToString
        End If
    End Sub


End Class
