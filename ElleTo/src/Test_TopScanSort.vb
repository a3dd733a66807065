''' <summary>
''' Keeps only US securities with a volume of at least 100,000 and sorts them by ascending ChgPct.
''' It builds "Symbol/ChgPct" strings while timing the work with a Stopwatch, and both the strings
''' and the elapsed milliseconds stay local.
''' </summary>
Module Test_TopScanSort

    Sub SortUSListByChgPct()

        Dim ParaArray() As String
        Dim ReturnArray() As String

        Dim sw As New Stopwatch()
        Dim et As Long

        Dim ResultList As New List(Of String)

        Dim Sec1 As SecurityClass

        Dim ShortSecList As New List(Of SecurityClass)

        sw.Start()
        ResultList.Clear()

        For Each Sec1 In PublicVar_C.SecurityList_US.Values
            If Sec1.Volume >= 100000 Then
                ShortSecList.Add(Sec1)
            End If
        Next

        ShortSecList.Sort(Function(x, y) x.ChgPct.CompareTo(y.ChgPct))
        For Each Sec1 In ShortSecList
            ResultList.Add(Sec1.Symbol & "/" & Sec1.ChgPct.ToString)
        Next

        sw.Stop()
        et = sw.ElapsedMilliseconds
        et = et

    End Sub

End Module
