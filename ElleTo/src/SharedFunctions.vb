''' <summary>
''' Helpers shared by the grids, charts, news and broker code. Its members are called both as
''' SharedFunctions.X and unqualified.
''' </summary>
Module SharedFunctions

#Region "Waiting"
    ''' <summary>
    ''' Waits without freezing the window: the form keeps handling its messages until the time is up.
    ''' </summary>
    Public Sub Delay(ByVal MilliSeconds As Integer)
        Dim EndTime As Date = Now.AddMilliseconds(MilliSeconds)
        Do While Now < EndTime
            Application.DoEvents()
            Threading.Thread.Sleep(10)
        Loop
    End Sub

    ''' <summary>
    ''' Blocks the calling thread, unlike Delay.
    ''' </summary>
    Public Sub Sleep(ByVal MilliSeconds As Integer)
        Threading.Thread.Sleep(MilliSeconds)
    End Sub
#End Region

#Region "Strings"
    ''' <summary>
    ''' True only for a non-empty string of the digits 0-9, so "-1", "1.5" and "" are False.
    ''' </summary>
    Public Function IsALLNum(ByVal Str As String) As Boolean
        If Str Is Nothing OrElse Str.Length = 0 Then Return False
        For Each c As Char In Str
            If c < "0"c OrElse c > "9"c Then Return False
        Next
        Return True
    End Function

    ''' <summary>
    ''' Two decimals, or three below one dollar where prices move in half cents: "12.3" gives
    ''' "12.30" and "0.035" gives "0.035".
    ''' </summary>
    Public Function FormatPrice(ByVal Price As String) As String
        Dim Value As Double = Val(Price)
        If Math.Abs(Value) < 1 Then Return Format(Value, "0.000")
        Return Format(Value, "0.00")
    End Function

    ''' <summary>
    ''' Shows a size in thousands (K), millions (M) or billions (B), with a space before the unit.
    ''' An empty Unit picks it from the size; callers pass the unit of the largest of several
    ''' amounts so that all print alike. Any other unit prints the whole number.
    ''' </summary>
    Public Function FormatSize(ByVal Size As Double, ByVal Unit As String) As String
        If Unit = "" Then
            If Math.Abs(Size) >= 1000000000 Then
                Unit = "B"
            ElseIf Math.Abs(Size) >= 1000000 Then
                Unit = "M"
            ElseIf Math.Abs(Size) >= 1000 Then
                Unit = "K"
            End If
        End If
        Select Case Unit
            Case "B"
                Return Format(Size / 1000000000, "0.00") & " B"
            Case "M"
                Return Format(Size / 1000000, "0.00") & " M"
            Case "K"
                Return Format(Size / 1000, "0.0") & " K"
            Case Else
                Return Format(Size, "0")
        End Select
    End Function

    ''' <summary>
    ''' Name lists are names joined by a separator, e.g. "A|B|C". A name is added once.
    ''' </summary>
    Public Function AddNameToString(ByVal NameList As String, ByVal Name As String, ByVal Separator As String) As String
        If NameExistInStr(NameList, Name, Separator) Then Return NameList
        If NameList Is Nothing OrElse NameList.Length = 0 Then Return Name
        Return NameList & Separator & Name
    End Function

    ''' <summary>
    ''' Removes every entry equal to Name; removing the last one gives "".
    ''' </summary>
    Public Function RemoveNameFromString(ByVal NameList As String, ByVal Name As String, ByVal Separator As String) As String
        Dim Kept As New List(Of String)
        For Each Item As String In Split(NameList, Separator)
            If Item <> Name And Item.Length > 0 Then Kept.Add(Item)
        Next
        Return String.Join(Separator, Kept)
    End Function

    Public Function NameExistInStr(ByVal NameList As String, ByVal Name As String, ByVal Separator As String) As Boolean
        If NameList Is Nothing OrElse NameList.Length = 0 Then Return False
        Return Split(NameList, Separator).Contains(Name)
    End Function

    ''' <summary>
    ''' News titles (and bar news types) of SEDAR filings contain "Sedar", in any case.
    ''' </summary>
    Public Function IsSedar(ByVal NewsTitle As String) As Boolean
        Return InStr(NewsTitle, "Sedar", CompareMethod.Text) > 0
    End Function

    ''' <summary>
    ''' The server sectors of a security, comma-separated (stored "^^"- or "~"-separated).
    ''' </summary>
    Public Function GetSectorS(ByVal mSecurity As SecurityClass) As String
        If mSecurity.SectorServer Is Nothing Then Return ""
        Return mSecurity.SectorServer.Replace("^^", ",").Replace("~", ",")
    End Function

    ''' <summary>
    ''' A new id for each web request (sent as its x-request-id header).
    ''' </summary>
    Public Function GetCorrelationID_Random() As String
        Return Guid.NewGuid.ToString
    End Function

    ''' <summary>
    ''' The text between StartStr and the next EndStr, after skipping Skip earlier StartStr's; ""
    ''' when either is not found.
    ''' </summary>
    Public Function Get_Value2(ByVal Str As String, ByVal StartStr As String, ByVal EndStr As String, ByVal Skip As Integer) As String
        Dim Pos As Integer = 0
        For i As Integer = 0 To Skip
            Pos = InStr(Pos + 1, Str, StartStr)
            If Pos = 0 Then Return ""
        Next
        Pos += StartStr.Length
        Dim EndPos As Integer = InStr(Pos, Str, EndStr)
        If EndPos = 0 Then Return ""
        Return Mid(Str, Pos, EndPos - Pos)
    End Function

    ''' <summary>
    ''' Titles of financial statement filings, which also go to the SEDAR grid.
    ''' </summary>
    Public Function IsFinancialStatement(ByVal NewsTitle As String) As Boolean
        Return InStr(NewsTitle, "Financial Statement", CompareMethod.Text) > 0
    End Function

    ''' <summary>
    ''' An empty text is an unset number for the IB API (Double.MaxValue).
    ''' </summary>
    Public Function numFromText(ByVal Txt As String) As Double
        If Txt.Trim.Length = 0 Then Return Double.MaxValue
        Return CDbl(Txt)
    End Function

    ''' <summary>
    ''' The id of a stockwatch news item is the part of its link after "/News/Item/", up to the next
    ''' "/" or "?".
    ''' </summary>
    Public Function GetNewsID_SW_CA(ByVal NewsLink As String) As String
        Return Get_NewsID_SW(NewsLink)
    End Function

    Public Function GetNewsID_SW_US(ByVal NewsLink As String) As String
        Return Get_NewsID_SW(NewsLink)
    End Function

    Private Function Get_NewsID_SW(ByVal NewsLink As String) As String
        Dim Pos As Integer = InStr(NewsLink, "/News/Item/", CompareMethod.Text)
        If Pos = 0 Then Return ""
        Dim ID As String = Mid(NewsLink, Pos + "/News/Item/".Length)
        Return Split(Split(ID, "?")(0), "/")(0)
    End Function

    ''' <summary>
    ''' The real-time (L2) messages carry the symbol in field 1 and its exchange (CA or US) in
    ''' field 2; gives "CA.XXX/CA".
    ''' </summary>
    Public Function GetSymbolExFromSWRTMsg(ByRef DataStr() As String) As String
        Return GetAtomSymbol(DataStr(2), DataStr(1)) & "/" & DataStr(2)
    End Function
#End Region

#Region "Dates"
    ''' <summary>
    ''' The stockwatch time stamps are Unix seconds; the time is Eastern time (UTC-4 in daylight
    ''' saving time, else UTC-5).
    ''' </summary>
    Public Function GetTimeFromStamp_SW(ByVal TimeStamp As Long, ByVal DayLightSavingTime As Boolean) As Date
        Dim UtcTime As Date = New Date(1970, 1, 1).AddSeconds(TimeStamp)
        Return UtcTime.AddHours(If(DayLightSavingTime, -4, -5))
    End Function

    Public Function GetTimeFromStamp(ByVal TimeStamp As String, ByVal DayLightSavingTime As Boolean) As Date
        Return GetTimeFromStamp_SW(CLng(TimeStamp), DayLightSavingTime)
    End Function

    ''' <summary>
    ''' A yyyyMMdd number (or text) as a date: 20240105 gives 2024-01-05.
    ''' </summary>
    Public Function CDateFromLong(ByVal DateLong As Long) As Date
        Dim S As String = DateLong.ToString
        Return New Date(CInt(Left(S, 4)), CInt(Mid(S, 5, 2)), CInt(Mid(S, 7, 2)))
    End Function
#End Region

#Region "Grids"
    ''' <summary>
    ''' The index of the first column whose header text is ColName, ignoring case and the spaces
    ''' around it (the detail window's order grid heads its account column "     AccountName"); -1
    ''' if none.
    ''' </summary>
    Public Function Get_ColumnNum(ByVal ColName As String, ByVal Dgv As DataGridView) As Integer
        For i As Integer = 0 To Dgv.ColumnCount - 1
            If Dgv.Columns(i).HeaderText.Trim.ToLower = ColName.ToLower Then Return i
        Next
        Return -1
    End Function

    ''' <summary>
    ''' The text of a cell, found by ColNum or, when ColNum is negative, by the column header
    ''' ColName. Cells that hold "symbol, line break, company name" give only the first line.
    ''' An empty cell or a missing column gives "".
    ''' </summary>
    Public Function GetCellContentInDgvRow(ByVal Dgv As DataGridView, ByVal RowIndex As Integer, ByVal ColName As String, Optional ByVal ColNum As Integer = -1) As String
        If ColNum < 0 Then ColNum = Get_ColumnNum(ColName, Dgv)
        If ColNum < 0 Then Return ""
        Dim Value As Object = Dgv.Item(ColNum, RowIndex).Value
        If Value Is Nothing Then Return ""
        Dim Content As String = Value.ToString
        Dim Pos As Integer = Content.IndexOf(vbCrLf)
        If Pos > 0 Then Content = Content.Substring(0, Pos)
        Return Content
    End Function

    Public Function GetSymbolInDgvRow(ByVal Dgv As DataGridView, ByVal RowIndex As Integer, ByVal SymbolCol As Integer) As String
        Return GetCellContentInDgvRow(Dgv, RowIndex, "Symbol", SymbolCol)
    End Function

    ''' <summary>
    ''' Called on mouse moves while the left button is held down on a row: starts dragging the
    ''' row's symbol (the drop targets read it as text) and clears the flag, so one press starts one
    ''' drag.
    ''' </summary>
    Public Sub DgvDrgDropGetSymbol(ByVal sender As Object, ByVal e As DataGridViewCellMouseEventArgs, ByRef DragDropMouseDn As Boolean)
        If e.Button <> MouseButtons.Left Or e.RowIndex < 0 Then Exit Sub
        Dim Dgv As DataGridView = CType(sender, DataGridView)
        Dim Symbol As String = GetCellContentInDgvRow(Dgv, e.RowIndex, "Symbol")
        DragDropMouseDn = False
        If Symbol.Length > 0 Then Dgv.DoDragDrop(Symbol, DragDropEffects.Copy)
    End Sub

    ''' <summary>
    ''' Colours the cells marked up (🔺, green) or down (🔻, red), such as the insider volumes.
    ''' </summary>
    Public Sub GridCellFormatting(ByVal e As DataGridViewCellFormattingEventArgs)
        If Not TypeOf e.Value Is String Then Exit Sub
        Dim Text As String = e.Value.ToString
        If Text.StartsWith("🔺") Then
            e.CellStyle.ForeColor = Color.LightGreen
        ElseIf Text.StartsWith("🔻") Then
            e.CellStyle.ForeColor = Color.Red
        End If
    End Sub
#End Region

#Region "Files"
    ''' <summary>
    ''' Downloads Url into FileName. The callers pass Nothing for ProgressBar: no progress is shown.
    ''' A failed download is written to the log.
    ''' </summary>
    Public Sub DownLoadFile(ByVal Url As String, ByVal FileName As String, ByVal ProgressBar As Object)
        Try
            AppAtmUpdate.UpdateManager.DownloadFile(Url, FileName)
        Catch ex As Exception
            FileOperation_C.SaveToLog("DownLoadFile " & Url & ": " & ex.Message)
        End Try
    End Sub
#End Region

#Region "Bars"
    ''' <summary>
    ''' The average of Value over the n bars ending at bar i (fewer at the start of the list).
    ''' </summary>
    Private Function AvgOfBars(ByVal Bars As List(Of Class_BarData), ByVal i As Integer, ByVal n As Integer, ByVal Value As Func(Of Class_BarData, Double)) As Double
        Dim Sum As Double = 0
        Dim Num As Integer = 0
        For k As Integer = i To Math.Max(0, i - n + 1) Step -1
            Sum += Value(Bars(k))
            Num += 1
        Next
        If Num = 0 Then Return 0
        Return Sum / Num
    End Function

    Private Sub SetAvg(ByVal Bars As List(Of Class_BarData), ByVal i As Integer, ByVal AvgNum As Integer, ByVal Ts As Integer)
        Dim Avg As Single = AvgOfBars(Bars, i, Ts, Function(b) b.Close)
        Select Case AvgNum
            Case 1 : Bars(i).Avg1 = Avg
            Case 2 : Bars(i).Avg2 = Avg
            Case 3 : Bars(i).Avg3 = Avg
            Case 4 : Bars(i).Avg4 = Avg
            Case 5 : Bars(i).Avg5 = Avg
        End Select
    End Sub

    ''' <summary>
    ''' Bollinger band of bar i: the middle is the Ts-bar average close, the band Ratio standard
    ''' deviations above and below it.
    ''' </summary>
    Private Sub SetBollingerBand(ByVal Bars As List(Of Class_BarData), ByVal i As Integer, ByVal Ts As Integer, ByVal Ratio As Single)
        Dim Middle As Single = AvgOfBars(Bars, i, Ts, Function(b) b.Close)
        Dim StdDev As Single = Math.Sqrt(AvgOfBars(Bars, i, Ts, Function(b) (b.Close - Middle) ^ 2))
        With Bars(i)
            .BBmd = Middle
            .BBup = Middle + Ratio * StdDev
            .BBdn = Middle - Ratio * StdDev
        End With
    End Sub

    ''' <summary>
    ''' Fills the moving average AvgNum (1-5) of every bar with the average close over Ts bars.
    ''' </summary>
    Public Sub GetAvgTs(ByVal Bars As List(Of Class_BarData), ByVal AvgNum As Integer, ByVal Ts As Integer)
        For i As Integer = 0 To Bars.Count - 1
            SetAvg(Bars, i, AvgNum, Ts)
        Next
    End Sub

    Public Sub GetBollingerBand(ByVal Bars As List(Of Class_BarData), ByVal Ts As Integer, ByVal Ratio As Single)
        For i As Integer = 0 To Bars.Count - 1
            SetBollingerBand(Bars, i, Ts, Ratio)
        Next
    End Sub

    ''' <summary>
    ''' After a quote changed the last bar: its enabled averages and band again, and those of the
    ''' bar before it when a new bar was just added.
    ''' </summary>
    Public Sub CalLastBarAvgBBD(ByVal NewBarIsAdded As Boolean, ByVal Bars As List(Of Class_BarData),
                                ByVal Avg1Enabled As Boolean, ByVal Avg1Ts As Integer, ByVal Avg2Enabled As Boolean, ByVal Avg2Ts As Integer,
                                ByVal Avg3Enabled As Boolean, ByVal Avg3Ts As Integer, ByVal Avg4Enabled As Boolean, ByVal Avg4Ts As Integer,
                                ByVal Avg5Enabled As Boolean, ByVal Avg5Ts As Integer, ByVal BBEnabled As Boolean, ByVal BBTs As Integer, ByVal BBRatio As Single)
        Dim LastIndex As Integer = Bars.Count - 1
        Dim FirstIndex As Integer = If(NewBarIsAdded, Math.Max(0, LastIndex - 1), LastIndex)
        For i As Integer = FirstIndex To LastIndex
            If Avg1Enabled Then SetAvg(Bars, i, 1, Avg1Ts)
            If Avg2Enabled Then SetAvg(Bars, i, 2, Avg2Ts)
            If Avg3Enabled Then SetAvg(Bars, i, 3, Avg3Ts)
            If Avg4Enabled Then SetAvg(Bars, i, 4, Avg4Ts)
            If Avg5Enabled Then SetAvg(Bars, i, 5, Avg5Ts)
            If BBEnabled Then SetBollingerBand(Bars, i, BBTs, BBRatio)
        Next
    End Sub

    ''' <summary>
    ''' The average High - Low of the n bars ending at bar i.
    ''' </summary>
    Public Function GetAvgBarLength_SingleBar(ByVal i As Integer, ByVal Bars As List(Of Class_BarData), ByVal n As Integer) As Single
        Return AvgOfBars(Bars, i, n, Function(b) b.High - b.Low)
    End Function

    Public Function GetAvgVol_SingleBar(ByVal i As Integer, ByVal Bars As List(Of Class_BarData), ByVal n As Integer) As Long
        Return CLng(AvgOfBars(Bars, i, n, Function(b) b.Volume))
    End Function

    ''' <summary>
    ''' Fills AL5, AL10, AL20 or AL30 (n = 5, 10, 20, 30) of every bar.
    ''' </summary>
    Public Sub GetAvgBarLength(ByVal Bars As List(Of Class_BarData), ByVal n As Integer)
        For i As Integer = 0 To Bars.Count - 1
            Dim AL As Single = GetAvgBarLength_SingleBar(i, Bars, n)
            Select Case n
                Case 5 : Bars(i).AL5 = AL
                Case 10 : Bars(i).AL10 = AL
                Case 20 : Bars(i).AL20 = AL
                Case 30 : Bars(i).AL30 = AL
            End Select
        Next
    End Sub

    ''' <summary>
    ''' Fills AV20 of every bar (n = 20).
    ''' </summary>
    Public Sub GetAvgVol(ByVal Bars As List(Of Class_BarData), ByVal n As Integer)
        For i As Integer = 0 To Bars.Count - 1
            Bars(i).AV20 = GetAvgVol_SingleBar(i, Bars, n)
        Next
    End Sub
#End Region

End Module
