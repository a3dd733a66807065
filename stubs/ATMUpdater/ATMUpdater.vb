' ATMUpdater stand-in: the maker's updater, a separate program that ElleTo's update (AppAtmUpdate)
' downloads as the share's ATMUpdater.zip, unpacks into its folder and starts, with that folder as its
' argument, once a newer ElleTo.zip has been downloaded there. This plain console program records that
' it ran (the time and its arguments, added to ATMUpdater.log beside it and written out) and installs
' the download: ElleTo.zip of the folder unpacked into it (its paths joined with "\" as ElleTo's are),
' then deleted, so that the next start finds no update waiting.
Imports System.IO
Imports System.IO.Compression

Module ATMUpdater
    Sub Main(args As String())
        Dim Line As String = Now.ToString("yyyy-MM-dd HH:mm:ss") & " ATMUpdater ran with: " & String.Join(" ", args)
        File.AppendAllText(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "ATMUpdater.log"), Line & Environment.NewLine)
        Console.WriteLine(Line)
        If args.Length = 0 Then Return
        Dim Folder As String = args(0).TrimEnd("\"c) & "\"
        If Not File.Exists(Folder & "ElleTo.zip") Then Return
        Using Zip As ZipArchive = ZipFile.OpenRead(Folder & "ElleTo.zip")
            For Each Entry As ZipArchiveEntry In Zip.Entries
                Dim EntryPath As String = Folder & Entry.FullName.Replace("/", "\")
                Directory.CreateDirectory(EntryPath.Substring(0, EntryPath.LastIndexOf("\")))
                If Entry.Name <> "" Then Entry.ExtractToFile(EntryPath, True)
            Next
        End Using
        File.Delete(Folder & "ElleTo.zip")
    End Sub
End Module
