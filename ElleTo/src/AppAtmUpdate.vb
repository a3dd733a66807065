Imports Newtonsoft.Json
Module AppAtmUpdate
    Public Class UpdaterInfo
        Public ATMUpdater As ATMUpdaterInfo
        Public ElleTo As ElleToInfo
        Public force_update As Boolean
    End Class

    Public Class ATMUpdaterInfo
        Public version As String
        Public url As String
        Public md5 As String
        Public message As String
    End Class
    Public Class ElleToInfo
        Public version As String
        Public url As String
        Public md5 As String
        Public message As String
    End Class
    Public Class UpdateManager

        Public Shared Function CheckUpdate() As UpdaterInfo
            ' The tick count added as a query string makes each request URL different, so caches
            ' along the way cannot hand back an older version file. DownloadString throws on
            ' network or HTTP errors, and nothing here catches that.
            Dim json As String = (New System.Net.WebClient).DownloadString(My.Settings.UpdateSite & "/client-download/Version_ElleTo.json?" & Now.Ticks.ToString())
            ' Json.NET matches the JSON keys to the field names of UpdaterInfo and its two nested
            ' classes. A section missing from the JSON leaves its field Nothing.
            Dim result As UpdaterInfo = JsonConvert.DeserializeObject(Of UpdaterInfo)(json)
            Return result
        End Function

        Public Shared Sub DownloadFile(url As String, save As String)
            ' Using disposes the WebClient even when the download throws. DownloadFile replaces
            ' any file already at the save path.
            Using wc As New System.Net.WebClient()
                wc.DownloadFile(url, save)
            End Using
        End Sub
    End Class
    Public Sub CheckAndUpdateApp()
        Dim ZipUpdaterPath As String = AppPath & "ATMUpdater.zip"
        Dim ZipAtomPath As String = AppPath & "ElleTo.zip"
        ' Both zips are downloaded first and unpacked afterwards. The updater is unpacked in
        ' place, while the ElleTo zip is left for ATMUpdater to handle after this process ends.
        Dim updater As UpdaterInfo = UpdateManager.CheckUpdate()

        'check and download ElleTo Updater
        If updater.ATMUpdater.version <> Version_ATMUpdater Then
            UpdateManager.DownloadFile(updater.ATMUpdater.url & "?" & Now.Ticks.ToString, ZipUpdaterPath)
            ' A zip whose hash differs from the JSON's md5, or whose md5 is blank, is deleted. The
            ' File.Exists checks below then treat it as never downloaded.
            If Not FileMatchesMd5(ZipUpdaterPath, updater.ATMUpdater.md5) Then IO.File.Delete(ZipUpdaterPath)
        End If

        'check and download ElleTo
        If updater.ElleTo.version <> Version_Atom Then
            UpdateManager.DownloadFile(updater.ElleTo.url & "?" & Now.Ticks.ToString, ZipAtomPath)
            If Not FileMatchesMd5(ZipAtomPath, updater.ElleTo.md5) Then IO.File.Delete(ZipAtomPath)
        End If

        'unzip file
        If IO.File.Exists(ZipUpdaterPath) Then
            ' Extraction waits until no ATMUpdater process runs, because a running updater holds
            ' its own files open.
            WaitForExit("ATMUpdater")   'wait for Updater exit
            ExtractZipOverwrite(ZipUpdaterPath, AppPath)
            IO.File.Delete(ZipUpdaterPath)

            ' The new updater version is saved only after extraction and deletion succeed. A throw
            ' in either step leaves the old version recorded.
            Version_ATMUpdater = updater.ATMUpdater.version
            SaveVerATMUpdaterToFile()
        End If

        If IO.File.Exists(ZipAtomPath) Then 'call updater
            ' The ElleTo version is saved before the handoff, since the Kill below ends this
            ' process and nothing after it runs.
            Version_Atom = updater.ElleTo.version
            SaveVerElleToToFile()

            WaitForExit("ATMUpdater")
            'wait for Updater exit
            ' By its full path, without the shell, and the folder quoted with its closing "\" doubled as
            ' Windows reads a command line (under Mono the shell's start looked for
            ' /Stock/ATMUpdater/ATMUpdater.exe, a bare name must be executable, which an unzipped file
            ' is not, and a closing "\" unquoted was an unfinished escape).
            System.Diagnostics.Process.Start(New ProcessStartInfo(IO.Path.GetFullPath(AppPath & "ATMUpdater\ATMUpdater.exe"), """" & AppPath & "\""") With {.UseShellExecute = False})
            System.Diagnostics.Process.GetCurrentProcess().Kill()   'self-kill
        End If

    End Sub

    Private Function FileMatchesMd5(ByVal filePath As String, ByVal expected As String) As Boolean
        If String.IsNullOrWhiteSpace(expected) OrElse Not IO.File.Exists(filePath) Then Return False
        Dim actual As String
        Using fs As IO.FileStream = IO.File.OpenRead(filePath)
            ' BitConverter gives dash-separated upper-case hex, such as "9E-10-…". Removing the
            ' dashes leaves 32 characters, and the comparison below ignores case and trims the
            ' expected value.
            actual = BitConverter.ToString(System.Security.Cryptography.MD5.Create().ComputeHash(fs)).Replace("-", "")
        End Using
        Return String.Equals(actual, expected.Trim(), StringComparison.OrdinalIgnoreCase)
    End Function

    Private Sub WaitForExit(ByVal procName As String)
        ' Polls every 500 ms with no timeout. It returns at once if no such process exists and
        ' blocks for as long as one keeps running.
        Dim arrProcess() As Process = System.Diagnostics.Process.GetProcessesByName(procName)
        While arrProcess.Length > 0
            Threading.Thread.Sleep(500)
            arrProcess = System.Diagnostics.Process.GetProcessesByName(procName)
        End While
    End Sub
End Module
