Imports System.Net.Http

''' <summary>
''' File helpers: downloads and the log file (AtomTraderData\Log\Log.txt).
''' </summary>
Module FileOperation_C
    Private ReadOnly DnloadClient As New HttpClient

    ''' <summary>
    ''' Downloads Url into FileName; a failed download is written to the log, and passed on to a
    ''' caller that catches it (PassFailureOn).
    ''' </summary>
    Public Sub DnloadFileHttpClient(ByVal Url As String, ByVal FileName As String, Optional ByVal PassFailureOn As Boolean = False)
        Try
            IO.File.WriteAllBytes(FileName, DnloadClient.GetByteArrayAsync(Url).Result)
        Catch ex As Exception
            SaveToLog("DnloadFileHttpClient " & Url & ": " & ex.Message)
            If PassFailureOn Then Throw
        End Try
    End Sub

    ''' <summary>
    ''' Appends the message, after the time, to the log file.
    ''' </summary>
    Public Sub SaveToLog(ByVal Msg As String)
        Try
            IO.File.AppendAllText(DataDir_C & "\Log\Log.txt", Now.ToString("yyyy-MM-dd HH:mm:ss") & " " & Msg & vbCrLf)
        Catch ex As Exception
        End Try
    End Sub
End Module
