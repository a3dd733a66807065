' Removes securities from the in-memory Canadian or US lists and keeps a per-exchange text file of
' user settings in step, and also sorts grid columns numerically and saves the trend-pattern alert
' grid to a dated file. Both delete paths look up the security, remove it from SecurityList_CA
' when the exchange is "CA" and from SecurityList_US otherwise, then pass the removed object to
' SaveSecLocalInfo. DeleteSecAtServerDB also sends a delete command to the server. The lists,
' separators and DataDir_C are shared module-level state.
Imports System.Collections.Concurrent
Imports System.IO
Imports System.Net.Mail
Imports System.Net.WebSockets
Imports System.Text
Imports CSharpAPI_Lib
Imports Microsoft.Win32

Public Module MainModule

Public Sub addNewSymbol(ByVal Symbol As String)
End Sub
Public Sub DeleteSymbolFromSecList(ByVal LineStr As String)
    Dim strArray() As String
    Dim Symbol As String
    strArray = Split(LineStr, SepComma)
    Symbol = strArray(0)
    If Symbol.Length > 0 Then
        Dim mSecurity As SecurityClass = GetSecurityFromSymbol(Symbol, True)
        Dim SecurityList As Concurrent.ConcurrentDictionary(Of String, SecurityClass)
        ' The line must hold at least two fields split by SepComma, the second being the exchange; any
        ' value other than "CA" goes to the US list.
        Dim Exchange As String = strArray(1)
        If Exchange = "CA" Then
            SecurityList = SecurityList_CA
        Else
            SecurityList = SecurityList_US
        End If
        ' TryRemove writes the removed value back into mSecurity, and sets it to Nothing if Symbol
        ' is not in the chosen list, in which case SaveSecLocalInfo returns without writing.
        SecurityList.TryRemove(Symbol, mSecurity)
        SaveSecLocalInfo(mSecurity)
    End If
End Sub
''' <summary>
''' Strips display formatting from both cells and compares what is left as numbers. For example,
''' "$1,234.5" against "99%" compares 1234.5 with 99 and gives 1. If either value is not numeric,
''' Handled stays False and the grid uses its own comparison.
''' </summary>
Public Sub GridSortByVal(ByRef e As System.Windows.Forms.DataGridViewSortCompareEventArgs)
    If e.CellValue1 Is Nothing Or e.CellValue2 Is Nothing Then
        Exit Sub
    End If
    Dim ss1 As String = Replace(e.CellValue1.ToString(), ",", "")
    ss1 = Replace(ss1, "$", "")
    ss1 = Replace(ss1, "%", "")
    ss1 = Replace(ss1, ":", "")
    ss1 = Replace(ss1, " ", "")
    ss1 = Replace(ss1, "🔺", "")
    ss1 = Replace(ss1, "🔻", "")
    ' InStr is 1-based and returns 0 when there is no dash, so only a dash at position 3 or later
    ' is removed. "-12.5" keeps its sign, while "10-20" becomes "1020".
    If InStr(ss1, "-") > 2 Then ss1 = Replace(ss1, "-", "")
    Dim ss2 As String = Replace(e.CellValue2.ToString(), ",", "")
    ss2 = Replace(ss2, "$", "")
    ss2 = Replace(ss2, "%", "")
    ss2 = Replace(ss2, ":", "")
    ss2 = Replace(ss2, " ", "")
    ss2 = Replace(ss2, "🔺", "")
    ss2 = Replace(ss2, "🔻", "")
    If InStr(ss2, "-") > 2 Then ss2 = Replace(ss2, "-", "")
    If IsNumeric(ss1) And IsNumeric(ss2) Then
        If Val(ss1) < Val(ss2) Then
            e.SortResult = -1
        ElseIf Val(ss1) = Val(ss2) Then
            e.SortResult = 0
        Else
            e.SortResult = 1
        End If
        e.Handled = True
    End If
End Sub
Public Sub DeleteSecAtServerDB(ByVal Symbol As String)
    If Symbol.Length > 0 Then
        Dim mSecurity As SecurityClass = GetSecurityFromSymbol(Symbol, True)
        Dim ExchangeCode As String = mSecurity.ExChange
        Dim SecurityList As Concurrent.ConcurrentDictionary(Of String, SecurityClass)
        If ExchangeCode = "CA" Then
            SecurityList = SecurityList_CA
        Else
            SecurityList = SecurityList_US
        End If
        SecurityList.TryRemove(Symbol, mSecurity)
        SaveSecLocalInfo(mSecurity)
        ' The message is the command name, then SepPipe, then the symbol and "Delete" joined by
        ' SepComma.
        Dim rtStr As String = "DeleteSec" & SepPipe & Symbol & SepComma & "Delete"
        SendRTMsgToServer_DC(rtStr)
    End If
End Sub
Public Sub SaveSecLocalInfo(ByRef mSecurity As SecurityClass)
    If mSecurity Is Nothing Then Exit Sub
    If mSecurity.Symbol.Length <= 0 Then Exit Sub
    Dim SecFilePath As String
    Dim SecData As String
    Dim SecDataArray() As String
    Dim LineArray() As String
    Dim IsFound As Boolean = False
    ' Each exchange has its own file, for example "CASecurityInfo.txt" for "CA".
    SecFilePath = DataDir_C & "\" & mSecurity.ExChange & "SecurityInfo.txt"
    With mSecurity
        ' Free-text fields have line breaks replaced by "~" and ASCII and full-width commas
        ' replaced by "^", so each security stays on one line. The seven separators after
        ' UserNotes leave six empty fields, which puts OtherSymbol at index 12, MyRelated at 13
        ' and TradeReason at 14.
        SecData = .Symbol & SepPipe & .NewsEnable & SepPipe & .TopActiveEnable & SepPipe & .LastVolAlertEnable & SepPipe & .TrendReversAlert & SepPipe & .UserNotes.Replace(vbCrLf, "~").Replace(vbLf, "~").Replace(",", "^").Replace("，", "^") & SepPipe & SepPipe & SepPipe & SepPipe & SepPipe & SepPipe & SepPipe & .OtherSymbol & SepPipe & .MyRelated & SepPipe & .TradeReason.Replace(vbCrLf, "~").Replace(vbLf, "~").Replace(",", "^").Replace("，", "^")
    End With
    If File.Exists(SecFilePath) Then
        SecDataArray = File.ReadAllLines(SecFilePath)
        With mSecurity
            Dim i As Integer
            For i = 0 To SecDataArray.Length - 1
                LineArray = Split(SecDataArray(i), SepPipe)
                ' Every line whose first field matches the symbol is replaced, so duplicate lines
                ' all receive the new data. If no line matches, the data is appended.
                If LineArray(0) = mSecurity.Symbol Then IsFound = True : SecDataArray(i) = SecData
            Next
            Dim newData As String
            If IsFound = True Then
                newData = Join(SecDataArray, vbCrLf)
            Else
                newData = Join(SecDataArray, vbCrLf) & vbCrLf & SecData
            End If
            File.WriteAllText(SecFilePath, newData, Encoding.UTF8)
        End With
    Else
        File.WriteAllText(SecFilePath, SecData)
    End If
End Sub
''' <summary>
''' Passing "W" writes a weekly file and any other value writes a daily file. The file is named with
''' today's date and is overwritten on each call.
''' </summary>
Public Sub SaveTrendAlert(ByVal TrendBarSize As String)
Dim FilePath As String
Dim i As Integer
Dim Break As String = "^^^^"
    If TrendBarSize = "W" Then
        FilePath = DataDir_C & "\Alerts\TrendAlert\" & Now.ToString("yyyyMMdd") & "_Weekly.txt"
    Else
        FilePath = DataDir_C & "\Alerts\TrendAlert\" & Now.ToString("yyyyMMdd") & "_Daily.txt"
    End If
With Panel_Alert.Dgv_Alert_Pattern
    Using HistoryFile As New StreamWriter(FilePath, False)
    ' Lets pending UI messages run before the grid is read.
    Application.DoEvents()
    With Panel_Alert.Dgv_Alert_Pattern
        If .Rows.Count > 0 Then
            Dim strarray(.Rows.Count) As String
            For i = 0 To .Rows.Count - 1
                With .Rows(i)
                    ' Each row becomes columns 1, 2 and 6 to 11 joined by "^^^^". A cell whose
                    ' Value is Nothing makes ToString throw.
                    strarray(i) = .Cells(1).Value.ToString & Break & .Cells(2).Value.ToString & Break & .Cells(6).Value.ToString & Break & .Cells(7).Value.ToString & Break & .Cells(8).Value.ToString & Break & .Cells(9).Value.ToString & Break & .Cells(10).Value.ToString & Break & .Cells(11).Value.ToString
                End With
                HistoryFile.WriteLine(strarray(i))
            Next
            HistoryFile.Flush()
        End If
        HistoryFile.Close()
    End With
    End Using
End With
End Sub

End Module
