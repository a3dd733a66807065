''' <summary>
''' Translates sector names from English to Chinese using a dictionary loaded from a CSV under
''' DataDir_C; until LoadSectorTranslationDic runs, or when the file is missing, lookups return
''' names unchanged.
''' </summary>
Public Module Translation_SectorServer
    Public Dic_Sector_EnglishToChinese As New Dictionary(Of String, String)
    Public Dic_Sector_ChineseToEnglish As New Dictionary(Of String, String)

    Public Function GetSectorChineseName(SectorName As String) As String
        Dim tempStr As String
        Dim Field() As String
        ' Compound names joined by ^^ are translated part by part after trimming, so "Tech ^^
        ' Energy" splits into Tech and Energy, each replaced if known, and is rejoined with ^^ and
        ' no spaces; unknown parts keep their trimmed English form.
        If InStr(SectorName, "^^") > 0 Then
            Field = Split(SectorName, "^^")
            For i = 0 To Field.Length - 1
                Field(i) = Field(i).Trim
                If Dic_Sector_EnglishToChinese.ContainsKey(Field(i)) Then
                    Field(i) = Dic_Sector_EnglishToChinese(Field(i))
                End If

                If i = 0 Then
                    tempStr = Field(i)
                Else
                    tempStr = tempStr & "^^" & Field(i)
                End If
            Next
            Return tempStr
        Else
            ' A single name is looked up as given, without trimming.
            If Dic_Sector_EnglishToChinese.ContainsKey(SectorName) Then
                Return Dic_Sector_EnglishToChinese(SectorName)
            Else
                Return SectorName
            End If
        End If
    End Function

    Public Sub LoadSectorTranslationDic()
        Dic_Sector_EnglishToChinese.Clear()
        Dim tfile As String = DataDir_C & "\Sector\Sector_English_Chinese.csv"
        If Not IO.File.Exists(tfile) Then
            Exit Sub
        End If

        Dim lines() As String = IO.File.ReadAllLines(tfile)
        Dim fields() As String
        For Each line In lines
            fields = line.Split(",")
            ' Keys keep the untrimmed first column; rows with a blank second column are skipped,
            ' and a repeated key makes Add throw.
            If fields.Length >= 2 AndAlso fields(1).Trim.Length > 0 Then
                Dic_Sector_EnglishToChinese.Add(fields(0), fields(1).Trim)
            End If
        Next
    End Sub
End Module
