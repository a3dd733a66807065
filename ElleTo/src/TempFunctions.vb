''' <summary>
''' Keeps plain text files as lists of lines: one routine adds a line at the end, creating the file
''' if needed, and another rewrites the file without the matching lines; an IO error shows a message
''' box instead of reaching the caller.
''' </summary>
Module TempFunctions
    Private SectorCollection As New Collection

    ''' <summary>
    ''' The file is created if missing, otherwise the line is added at the end.
    ''' </summary>
    Sub AppendLineToFile(StrLine As String, FileName As String)
        Try
            Dim objWriter As System.IO.StreamWriter
            If Not System.IO.File.Exists(FileName) Then
                objWriter = System.IO.File.CreateText(FileName)
            Else
                objWriter = System.IO.File.AppendText(FileName)
            End If

            objWriter.WriteLine(StrLine)
            objWriter.Close()

        Catch e As System.IO.IOException
            MsgBox("Error writing to file.")

        End Try
    End Sub

    Sub DeleteLineFromFile(StrLine As String, FileName As String)
        Try
            Dim objWriter As System.IO.StreamWriter
            ' A missing file is left missing, with nothing created.
            If System.IO.File.Exists(FileName) Then
                ' All lines are read before the writer opens the file, because opening it with
                ' append False empties it.
                Dim strContents() As String = System.IO.File.ReadAllLines(FileName)
                objWriter = New System.IO.StreamWriter(FileName, False)
                For ii = 0 To strContents.Length - 1
                    ' Every equal line is dropped, so lines A, B, A with StrLine A leave only B.
                    If StrLine <> strContents(ii) Then
                        objWriter.WriteLine(strContents(ii))
                    End If
                Next
                objWriter.Close()
            End If

        Catch e As System.IO.IOException
            MsgBox("Error writing to file.")

        End Try
    End Sub

    Sub ChangeLineInFile(OldLineStr As String, NewLineStr As String, StrFile As String)
    End Sub

    Public Class SymbolObj
        Public Property SymbolStr As String
        Public Property SectorName As String
    End Class

End Module
