' Turns a dictionary of SecurityClass objects into a DataTable and filters it with a user-typed
' DataView row-filter expression. The result is shown in the search grid on
' MainForm_ATM.Panel_Search. ListToDataTable has to run first, because SQL_Search only sets a
' filter on the table it is given. Each search that succeeds and is not already in the history
' goes to the top of that list. The list is capped at 20 entries and written to SQL_History.txt
' under DataDir_C, and LoadSQLSearchHistoryFromFile reads that file back in the saved order.
' SaveDgvListToCSV writes any grid, whole or symbols only, to a CSV file.
Imports System.Collections.Concurrent
Imports System.IO

Public Module SecSearch
    Public CA_SecTable As DataTable
    Public US_SecTable As DataTable

    ''' <summary>
    ''' Seeds the search box with a starting filter on the LastPrice column, which is one of the
    ''' columns ListToDataTable builds.
    ''' </summary>
    Public Sub Ini_DBSearch()

        MainForm_ATM.Panel_Search.Txt_SQL.Text = "LastPrice > 0 And LastPrice <= 0.1"

    End Sub

    ''' <summary>
    ''' Does a linear, case-sensitive scan of the property list and returns the first exact name
    ''' match. It returns Nothing when no property has that name.
    ''' </summary>
    Public Function GetPropertyType(PropertyName As String, ByRef entityProperties() As Reflection.PropertyInfo) As Type
        Dim MyPropType As System.Type = Nothing

        For Each property_info In entityProperties
            If property_info.Name = PropertyName Then
                MyPropType = property_info.PropertyType
                Exit For
            End If
        Next
        Return MyPropType

    End Function

    ''' <summary>
    ''' Builds one row per security. Rows.Add fills cells by position, so the order of the columns
    ''' below must match the order of the values in SecRow exactly. Returns Nothing when the
    ''' dictionary itself is Nothing.
    ''' </summary>
    Public Function ListToDataTable(ByRef MySecList As ConcurrentDictionary(Of String, SecurityClass)) As DataTable
        If Not MySecList Is Nothing Then
            ' The column types are taken from SecurityClass itself, so no entry is needed.
            Dim T_SecurityClass As Type = GetType(SecurityClass)

            'Get all the properties of the SecurityClass class
            Dim entityProperties = T_SecurityClass.GetProperties()
            'create the table
            Dim table As New DataTable

            'add the columns
            With table.Columns
                ' Columns added without a type default to String. Typed columns borrow the type of
                ' a SecurityClass property, not always one with the same name.
                .Add("Symbol")
                .Add("CompanyName")
                .Add("Type")
                .Add("SubExChange")
                .Add("H", GetPropertyType("HoldingShares", entityProperties))
                .Add("O", GetPropertyType("OrderNums", entityProperties))
                .Add("I", GetPropertyType("InsiderTopFilerVolume", entityProperties))
                .Add("LastPrice", GetPropertyType("LastPrice", entityProperties))
                .Add("PctChg", GetPropertyType("ChgPct", entityProperties))
                .Add("Volume", GetPropertyType("Volume", entityProperties))
                ' OS, FS and MKTCap all take MarketValue's type, and DnBarNum_D and DnBarNum_W
                ' below take OrderNums' type.
                .Add("OS", GetPropertyType("MarketValue", entityProperties))
                .Add("FS", GetPropertyType("MarketValue", entityProperties))
                .Add("MKTCap", GetPropertyType("MarketValue", entityProperties))
                .Add("PE", GetPropertyType("PE", entityProperties))
                .Add("SectorUser")
                .Add("SectorAtom")
                .Add("SectorServer")
                .Add("Country")
                .Add("InsiderHoldPct", GetPropertyType("InsiderHoldPct", entityProperties))
                .Add("InstituteHoldPct", GetPropertyType("InstituteHoldPct", entityProperties))
                .Add("SedarDate", GetPropertyType("SedarDate", entityProperties))
                .Add("Cash", GetPropertyType("Cash", entityProperties))
                .Add("CashAsset", GetPropertyType("CashAsset", entityProperties))
                .Add("Liabilities", GetPropertyType("Liabilities", entityProperties))
                .Add("CashValue", GetPropertyType("CashValue", entityProperties))
                .Add("CashValueRatio", GetPropertyType("CashValueRatio", entityProperties))
                .Add("CashAssetValueRatio", GetPropertyType("CashAssetValueRatio", entityProperties))
                .Add("AssetValueRatio", GetPropertyType("AssetValueRatio", entityProperties))
                .Add("Shortable", GetPropertyType("Shortable", entityProperties))
                .Add("ShortFloatPct", GetPropertyType("ShortFloatPct", entityProperties))
                .Add("ShortRatio", GetPropertyType("ShortRatio", entityProperties))
                .Add("ServerNotes")
                .Add("UserNotes")
                .Add("SysInfo")
                .Add("Perf1Week", GetPropertyType("Perform_Week", entityProperties))
                .Add("Perf2Week", GetPropertyType("Perform_2Week", entityProperties))
                .Add("Perf1Month", GetPropertyType("Perform_Month", entityProperties))
                .Add("Perf3Month", GetPropertyType("Perform_3Month", entityProperties))
                .Add("Perf6Month", GetPropertyType("Perform_6Month", entityProperties))
                .Add("Perf1Year", GetPropertyType("Perform_Year", entityProperties))
                .Add("PerfYTD", GetPropertyType("Perform_YTD", entityProperties))
                .Add("High52W", GetPropertyType("High_52Week", entityProperties))
                .Add("Low52W", GetPropertyType("Low_52Week", entityProperties))
                .Add("D10AvgVol", GetPropertyType("Last10DaysVolAvg", entityProperties))
                .Add("D30AvgVol", GetPropertyType("Last30DaysVolAvg", entityProperties))
                .Add("ERDate")
                .Add("OSUpdateTime", GetPropertyType("OSUpdateTime", entityProperties))
                .Add("OtherSymbol")
                .Add("CompanyWebSite")
                .Add("Description")
                .Add("InMainExChange", GetPropertyType("InMainExchange", entityProperties))
                .Add("DnBarNum_D", GetPropertyType("OrderNums", entityProperties))
                .Add("DnBarNum_W", GetPropertyType("OrderNums", entityProperties))
                .Add("Avg5_D", GetPropertyType("DailyAvg5Current", entityProperties))
                .Add("Avg15_D", GetPropertyType("DailyAvg15Current", entityProperties))
                .Add("Avg50_D", GetPropertyType("DailyAvg50Current", entityProperties))
                .Add("Avg120_D", GetPropertyType("DailyAvg120Current", entityProperties))
                .Add("Avg200_D", GetPropertyType("DailyAvg200Current", entityProperties))
                .Add("Avg5_W", GetPropertyType("WeeklyAvg5Current", entityProperties))
                .Add("Avg15_W", GetPropertyType("WeeklyAvg15Current", entityProperties))
                .Add("Avg50_W", GetPropertyType("WeeklyAvg50Current", entityProperties))
                .Add("Avg120_W", GetPropertyType("WeeklyAvg120Current", entityProperties))
                .Add("Avg200_W", GetPropertyType("WeeklyAvg200Current", entityProperties))
                .Add("D10AvgOSC", GetPropertyType("Last10DaysBarAvgLength", entityProperties))
                .Add("D30AvgOSC", GetPropertyType("Last30DaysBarAvgLength", entityProperties))
            End With

            Dim MyNum As Integer = 0

            ' A failure while building or adding one security's row skips only that security. For
            ' example, Replace on a sector string that is Nothing throws, or a value may not
            ' convert to its column's type. The loop then carries on with the rest.
            For Each MySec As SecurityClass In MySecList.Values
                Dim SecRow = New Object() {Nothing}
                Try
                    MyNum += 1
                    With MySec
                        ' OS, FS and market value are shown in millions rounded to two places, for
                        ' example 12,345,678 becomes "12.35" and then the Single 12.35. "^^" in
                        ' the sector fields and "^" in the description become commas. Several
                        ' ratio columns receive formatted strings, which the table converts to the
                        ' column type.
                        SecRow = New Object() {.Symbol, .CompanyName, .SecurityType, .SubExChange, .HoldingShares, .OrderNums, .InsiderTopFilerVolume, .LastPrice, .ChgPct, .Volume,
                            CType(Format(.OS / 1000000, "0.00"), Single), CType(Format(.FS / 1000000, "0.00"), Single), CType(Format(.MarketValue / 1000000, "0.00"), Single), .PE, .SectorUser.Replace("^^", ","),
                            .SectorAtom.Replace("^^", ","), .SectorServer.Replace("^^", ","), .Country, .InsiderHoldPct, .InstituteHoldPct, .Sedar.SedarDate, .Cash, .CashAsset, .Liabilities,
                         Format(.CashValue, "0.000"), Format(.CashValueRatio, "0.0"), Format(.CashAssetValueRatio, "0.0"), Format(.AssetValueRatio, "0.0"), .Shortable,
                         .ShortFloatPct, .ShortRatio, .ServerNotes, .UserNotes, .SysInfo, .Perform_Week, .Perform_2Week, .Perform_Month, .Perform_3Month, .Perform_6Month, .Perform_Year, .Perform_YTD, .High_52Week, .Low_52Week, .Last10DaysVolAvg, .Last30DaysVolAvg, .Earnings_Date, .OSUpdateTime, .OtherSymbol, .CompanyWebSite, .Description.Replace("^", ","), .InMainExchange, .BarBreak_Daily.DnBarNum, .BarBreak_Weekly.DnBarNum, .DailyAvg5Current, .DailyAvg15Current, .DailyAvg50Current, .DailyAvg120Current, .DailyAvg200Current, .WeeklyAvg5Current, .WeeklyAvg15Current, .WeeklyAvg50Current, .WeeklyAvg120Current, .WeeklyAvg200Current, .Last10DaysBarAvgLength, .Last30DaysBarAvgLength}
                    End With

                    table.Rows.Add(SecRow)
                    Dim NunNum = table.Rows.Count
                    iiii = 1
                Catch ex As Exception
                    iiii = 1
                End Try
            Next

            Return table
        Else
            Return Nothing
        End If

    End Function

    Public Sub SQL_Search(Str_SQL As String, ByRef dt As DataTable)
        Dim MyDV As DataView = New DataView
        ' The filter is set on the table's DefaultView, so it stays on the table and affects
        ' anything else bound to that view.
        MyDV = dt.DefaultView

        Try
            ' The length is taken before the fixed conditions are appended, so it marks where the
            ' typed text ends.
            Dim TypedLength As Integer = Str_SQL.Length
            ' Securities marked DEFUNCT or NoMKTData are always excluded. OTC listings and names
            ' containing "warrant" are excluded unless their checkboxes are ticked.
            Str_SQL &= " AND SYSINFO <> 'DEFUNCT' AND SYSINFO <> 'NoMKTData'"

            If Not MainForm_ATM.Panel_Search.Chk_IncludeOTC.Checked Then
                Str_SQL &= " AND TYPE <> 'OTC'"
            End If

            If Not MainForm_ATM.Panel_Search.Chk_IncludeWarrants.Checked Then
                Str_SQL &= " AND COMPANYNAME NOT LIKE '%warrant%'"
            End If

            ' A malformed expression throws here. The catch shows a warning, and neither the grid
            ' nor the history is updated.
            ' The typed part is bracketed, so an OR in it does not escape the added conditions.
            MyDV.RowFilter = "(" & Str_SQL.Insert(TypedLength, ")")

            'format the table
            With MainForm_ATM.Panel_Search.DgvSecList_DB
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                .DataSource = MyDV
                ' Column lookups by name throw if a column is missing, and that lands in the same
                ' catch as a bad filter expression.
                .Columns("Type").Width = 50
                .Columns("SubExChange").Width = 30
                .Columns("H").Width = 20
                .Columns("O").Width = 20
                .Columns("I").Width = 20
                .Columns("I").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
                .Columns("LastPrice").Width = 60
                .Columns("Symbol").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
                .Columns("Symbol").Frozen = True
                .Columns("CompanyName").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
                .Columns("CompanyWebSite").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
                .Columns("Description").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft

            End With

            '2022/06/06 get SQL input history
            Dim ListCheckedHist As Boolean = False
            Dim HistoryTxt As String
            ' History entries are compared and stored with the appended conditions but without the
            ' inserted brackets, because Insert returned a new string and Str_SQL was left as it
            ' was.
            For Each HistoryTxt In MainForm_ATM.Panel_Search.ListBox_HistorySQL.Items
                If HistoryTxt = Str_SQL Then
                    ListCheckedHist = True
                    Exit For
                End If
            Next

            ' An expression already in the history is neither moved to the top nor saved again. A
            ' new one is placed first, and removing index 20 once there are 21 items keeps the 20
            ' most recent.
            If Not ListCheckedHist Then
                MainForm_ATM.Panel_Search.ListBox_HistorySQL.Items.Insert(0, Str_SQL)
                If MainForm_ATM.Panel_Search.ListBox_HistorySQL.Items.Count > 20 Then
                    MainForm_ATM.Panel_Search.ListBox_HistorySQL.Items.RemoveAt(20)
                End If

                SaveSQLSearchHistoryToFile()

            End If

            Dim rowsDisplayed As Integer = MainForm_ATM.Panel_Search.DgvSecList_DB.DisplayedRowCount(False)
            ' Called after the grid is bound, so it receives the grid showing the filtered rows.
            ReqL1ForRowDisplayed(MainForm_ATM.Panel_Search.DgvSecList_DB)

        Catch ex As Exception
            ' Any exception in the block shows this same message, including failures in column
            ' formatting, saving the history or the call above.
            MessageBox.Show("Please Check SQL Search String!", "", MessageBoxButtons.OK, MessageBoxIcon.Warning, MessageBoxDefaultButton.Button1, MessageBoxOptions.DefaultDesktopOnly)

        End Try

    End Sub

    Public Sub SaveSQLSearchHistoryToFile()
        Dim FileName = DataDir_C & "\SecSearch\SQL_History.txt"
        ' Opening with append set to False empties the file right away, so the file is rebuilt
        ' from the list each time. The SecSearch folder must already exist, or the constructor
        ' throws.
        Dim SW_Error As New StreamWriter(FileName, False)
        Dim LineTxt As String
        If MainForm_ATM.Panel_Search.ListBox_HistorySQL.Items.Count > 0 Then
            ' Lines are written top to bottom, newest first, which is the order the loader
            ' restores.
            For Each MySQL_Str In MainForm_ATM.Panel_Search.ListBox_HistorySQL.Items
                LineTxt = CStr(MySQL_Str)
                SW_Error.WriteLine(LineTxt)
            Next
            SW_Error.Flush()
            SW_Error.Close()
        End If

    End Sub

    ''' <summary>
    ''' Adds each line of the history file to the list in file order. It does not clear the list
    ''' first, so it expects the list to be empty. Nothing happens if the file is missing.
    ''' </summary>
    Public Sub LoadSQLSearchHistoryFromFile()
        Dim MySQL_FileName = DataDir_C & "\SecSearch\SQL_History.txt"
        If IO.File.Exists(MySQL_FileName) Then
            Dim MyArray As String() = System.IO.File.ReadAllLines(MySQL_FileName)
            If MyArray.Length > 0 Then
                For i = 0 To MyArray.Length - 1
                    MainForm_ATM.Panel_Search.ListBox_HistorySQL.Items.Add(MyArray(i))
                Next
            End If

        End If
    End Sub

    Public Sub SaveDgvListToCSV(FileName As String, ByRef MyDgv As DataGridView, SymbolOnly As Boolean)
        Dim ColNum As Integer = MyDgv.ColumnCount
        Dim RowNum As Integer = MyDgv.RowCount

        ' An empty grid writes no file, and any existing file at that path is left untouched.
        If RowNum <= 0 Then
            Exit Sub
        End If

        ' The file is overwritten, not appended to.
        Dim SW_Error As New StreamWriter(FileName, False)

        Dim i As Integer
        Dim j As Integer

        Dim SymbolColIndx = Get_ColumnNum("Symbol", MyDgv)
        Dim HeaderTxt As String = ""
        Dim LineTxt As String = ""
        Dim CellContentTxt As String = ""


        ' Symbols-only mode writes a single "Symbol" column, with each value read through the
        ' Symbol column index found above. Otherwise every column's header text is written as is.
        If SymbolOnly Then
            HeaderTxt = "Symbol"
        Else

            For j = 0 To ColNum - 1
                If j = 0 Then
                    HeaderTxt = MyDgv.Columns(j).HeaderText
                Else
                    HeaderTxt &= "," & MyDgv.Columns(j).HeaderText
                End If
            Next


        End If

        SW_Error.WriteLine(HeaderTxt)

        For i = 0 To RowNum - 1
            Dim MyRow As DataGridViewRow = MyDgv.Rows(i)
            If SymbolOnly Then
                LineTxt = GetCellContentInDgvRow(MyDgv, i, "Symbol", SymbolColIndx)
            Else
                For j = 0 To ColNum - 1
                    If MyRow.Cells(j).Value IsNot Nothing Then
                        ' Image columns are recognised by their exact type name and exported as
                        ' empty fields.
                        If MyDgv.Columns(j).GetType.Name = "DataGridViewImageColumn" Then
                            CellContentTxt = ""
                        Else
                            CellContentTxt = MyRow.Cells(j).Value.ToString
                            If CellContentTxt IsNot Nothing AndAlso CellContentTxt.Length > 0 Then
                                Dim MyIndex = CellContentTxt.IndexOf(vbCrLf)
                                ' Only the first line of a multi-line cell is kept. The cut
                                ' happens only when the line break is after the first character.
                                If MyIndex > 0 Then
                                    CellContentTxt = CellContentTxt.Substring(0, MyIndex)
                                End If
                                ' The up and down triangle markers are removed, so only the value
                                ' text is exported.
                                CellContentTxt = Replace(CellContentTxt, "🔺", "")
                                CellContentTxt = Replace(CellContentTxt, "🔻", "")
                                MyIndex = CellContentTxt.IndexOf(",")
                                ' Fields that contain a comma or a quote are quoted, with inner
                                ' quotes doubled. For example, Acme, "X" Inc becomes "Acme, ""X""
                                ' Inc".
                                If MyIndex >= 0 OrElse CellContentTxt.Contains("""") Then
                                    CellContentTxt = """" & CellContentTxt.Replace("""", """""") & """"
                                End If
                            Else
                                CellContentTxt = ""
                            End If
                        End If

                    Else
                        CellContentTxt = ""
                    End If

                    If j = 0 Then
                        LineTxt = CellContentTxt
                    Else
                        LineTxt &= "," & CellContentTxt
                    End If

                Next
            End If

            SW_Error.WriteLine(LineTxt)

        Next

        SW_Error.Flush()
        SW_Error.Close()

    End Sub

    Public Sub AddColumnNameToList()
    End Sub


End Module


Public Class Class_SC_Strs
    ''' <summary>
    ''' Every string property starts as "" rather than Nothing, so callers can concatenate or
    ''' compare it without a null check.
    ''' </summary>
    Public Property T_Str As String = ""
    Public Property V_Str As String = ""
    Public Property H_Str As String = ""
    Public Property O_Str As String = ""
    Public Property L_Str As String = ""
    Public Property C_Str As String = ""
    Public Property M5_Str As String = ""
    Public Property M15_Str As String = ""
    Public Property M50_Str As String = ""
    Public Property M100_Str As String = ""
    Public Property M200_Str As String = ""
    Public Property AL5_Str As String = ""
    Public Property AL10_Str As String = ""
    Public Property AL20_Str As String = ""
    Public Property AL30_Str As String = ""
    Public Property AV20_Str As String = ""

    Public Property MytestStr As String = "I have a dream"

    Public Property sss As Integer = 68

    Public Sub aa()
        MsgBox("执行它")
    End Sub


End Class
