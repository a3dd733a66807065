''' <summary>
''' Gathers standalone string and file helpers that share no state except the fixed IV used by both
''' DES routines. Encrypt and Decrypt are inverses: both take the key from the first eight
''' characters of EncryptionKey as UTF-8, carry ciphertext as Base64 and turn every exception into
''' an empty string. CompressString and DecompressString are a second inverse pair, GZip over UTF-8
''' wrapped in Base64, but they let errors reach the caller. The other helpers check a file name,
''' unpack a zip over existing files and expand a marker-coded text into an HTML table.
''' </summary>
Module FileAndString
    ''' <summary>
    ''' Shared by Encrypt and Decrypt; both must use the same bytes or text from one will not
    ''' decrypt in the other.
    ''' </summary>
    Private IV() As Byte = {&H12, &H34, &H56, &H78, &H90, &HAB, &HCD, &HEF}

    ''' <summary>
    ''' a 8byte encripting algoritum 密钥 must be 8 bytes long.
    ''' </summary>
    ''' <param name="stringToDecrypt"></param>
    ''' <param name="EncryptionKey"></param>
    ''' <returns></returns>
    Public Function Decrypt(stringToDecrypt As String, EncryptionKey As String) As String
        Try
            Dim bKey() As Byte = {}

            Dim inputByteArray(stringToDecrypt.Length) As Byte

            ' Left accepts a key shorter than eight characters, but DES then gets fewer than eight
            ' bytes and CreateDecryptor throws, so the caller receives an empty string; non-ASCII
            ' characters can likewise push the key past eight bytes.
            bKey = System.Text.Encoding.UTF8.GetBytes(Microsoft.VisualBasic.Left(EncryptionKey, 8))
            Dim des As System.Security.Cryptography.DES = System.Security.Cryptography.DES.Create()
            ' Malformed Base64 throws here, and the Catch turns that into an empty string.
            inputByteArray = Convert.FromBase64String(stringToDecrypt)
            Dim ms As New System.IO.MemoryStream()
            Dim cs As New System.Security.Cryptography.CryptoStream(ms, des.CreateDecryptor(bKey, IV), System.Security.Cryptography.CryptoStreamMode.Write)

            cs.Write(inputByteArray, 0, inputByteArray.Length)
            ' FlushFinalBlock decrypts the last block and removes its padding; without it ms would
            ' lack the final bytes of plaintext. A wrong key usually fails here as bad padding.
            cs.FlushFinalBlock()
            Dim encoding As System.Text.Encoding = System.Text.Encoding.UTF8
            Dim ret As String = encoding.GetString(ms.ToArray())
            Return ret
        Catch ae As System.Exception
            Return ""
        End Try
    End Function
    ''' <summary>
    ''' Decrypt(Encrypt(s, k), k) gives s back when the first eight characters of k are single-byte
    ''' in UTF-8.
    ''' </summary>
    Public Function Encrypt(stringToEncrypt As String, EncryptionKey As String) As String
        Try
            Dim bKey() As Byte = {}
            ' Substring throws when EncryptionKey has fewer than eight characters, which ends in
            ' the empty-string return.
            bKey = System.Text.Encoding.UTF8.GetBytes(EncryptionKey.Substring(0, 8))
            Using des As System.Security.Cryptography.DES = System.Security.Cryptography.DES.Create()
                des.Key = bKey
                des.IV = IV
                Dim inputBytes() As Byte = System.Text.Encoding.UTF8.GetBytes(stringToEncrypt)
                Using ms As New System.IO.MemoryStream()
                    Using cs As New System.Security.Cryptography.CryptoStream(ms, des.CreateEncryptor(), System.Security.Cryptography.CryptoStreamMode.Write)
                        cs.Write(inputBytes, 0, inputBytes.Length)
                        ' The padded last block is written only by this call, so ToArray must come
                        ' after it.
                        cs.FlushFinalBlock()
                        Return System.Convert.ToBase64String(ms.ToArray())
                    End Using
                End Using
            End Using
        Catch ae As System.Exception
            Return ""
        End Try
    End Function
    ''' <summary>
    ''' Returns False when the name holds any listed path or wildcard character; an empty string
    ''' passes. A full path fails on its backslash or colon.
    ''' </summary>
    Function FileNameIsValid(FileName As String) As Boolean
        If InStr(FileName, ":") > 0 _
            Or InStr(FileName, "<") > 0 _
            Or InStr(FileName, ">") > 0 _
            Or InStr(FileName, "?") > 0 _
            Or InStr(FileName, "*") > 0 _
            Or InStr(FileName, "|") > 0 _
            Or InStr(FileName, """") > 0 _
            Or InStr(FileName, "\") > 0 _
            Or InStr(FileName, "/") > 0 _
            Then
            Return False
        Else
            Return True
        End If
    End Function

    ''' <summary>
    ''' ZipFile.ExtractToDirectory with overwrite, which .NET Framework 4.8 lacks.
    ''' </summary>
    Public Sub ExtractZipOverwrite(ByVal ZipPath As String, ByVal DestDir As String)
        Using Zip As IO.Compression.ZipArchive = IO.Compression.ZipFile.OpenRead(ZipPath)
            For Each Entry As IO.Compression.ZipArchiveEntry In Zip.Entries
                ' Joined with "\" like every other path of the program; a folder given with its
                ' closing "\" (AppPath) gets no second one.
                Dim EntryPath As String = DestDir.TrimEnd("\"c) & "\" & Entry.FullName.Replace("/", "\")
                ' Example: DestDir "D:\Out\" and entry "data/a.txt" give "D:\Out\data\a.txt" and
                ' create "D:\Out\data". For a folder entry such as "logs/", EntryPath ends in a
                ' backslash, so the folder itself is created.
                IO.Directory.CreateDirectory(EntryPath.Substring(0, EntryPath.LastIndexOf("\")))
                ' Folder entries have an empty Name and are skipped; the True argument makes file
                ' entries replace existing files.
                If Entry.Name <> "" Then IO.Compression.ZipFileExtensions.ExtractToFile(Entry, EntryPath, True)
            Next
        End Using
    End Sub
    Public Function CompressString(InputStr As String) As String
        Dim compressedString As String = ""
        Using compressedStream As New IO.MemoryStream()
            Using gzipStream As New System.IO.Compression.GZipStream(compressedStream, System.IO.Compression.CompressionLevel.Optimal)
                Dim bytes As Byte() = System.Text.Encoding.UTF8.GetBytes(InputStr)
                gzipStream.Write(bytes, 0, bytes.Length)
                ' Closing writes the remaining compressed data and the GZip footer, so ToArray
                ' must come after it. ToArray still works although the MemoryStream was closed
                ' with it.
                gzipStream.Close()
                compressedString = Convert.ToBase64String(compressedStream.ToArray())
            End Using
        End Using
        Return compressedString
    End Function
    Public Function DecompressString(compressedText As String) As String
        Dim decompressedString As String = ""
        ' No Try here: bad Base64 or non-GZip data throws to the caller.
        Dim compressedBytes As Byte() = Convert.FromBase64String(compressedText)
        Using compressedStream As New IO.MemoryStream(compressedBytes)
            Using decompressedStream As New System.IO.Compression.GZipStream(compressedStream, System.IO.Compression.CompressionMode.Decompress)
                Using reader As New IO.StreamReader(decompressedStream)
                    decompressedString = reader.ReadToEnd()
                End Using
            End Using
        End Using
        Return decompressedString
    End Function
    ''' <summary>
    ''' Markers: &lt;ms&gt; opens the table and first row, &lt;mr&gt; ends a row and starts the
    ''' next, &lt;m2&gt; and &lt;m3&gt; start further cells, &lt;me&gt; closes everything. OldStr is
    ''' only read; empty input returns an empty string.
    ''' </summary>
    Public Function FormatManagementList(ByRef OldStr As String) As String
        Dim newstr As String = ""
        Dim tbstart As String = "<table class=""W(100%)""><thead><tr class=""C($tertiaryColor) Fz(xs) BdB Bdc($seperatorColor)""><th class=""Ta(start) Py(6px) Fw(n)""><span>Name</span></th><th class=""Ta(start) Py(6px) Fw(n)""><span>Title</span></th><th class=""Ta(end) Py(6px) Fw(n)""><span>Pay</span></th><th class=""Ta(end) Py(6px) Fw(n)""><span>Exercised</span></th><th class=""Ta(end) Py(6px) Fw(n)""><span>Year Born</span></th></tr></thead><tbody>"
        Dim na As String = "<span>N/A</span>"
        Dim tr1 As String = "<tr class=""C($primaryColor) BdB Bdc($seperatorColor) H(36px)"">"
        Dim tr2 As String = "</tr>"
        Dim td1 As String = "<td class=""Ta(start)"">"
        Dim td3 As String = "<td class=""Ta(end)"">"
        Dim td2 As String = "<td class=""Ta(start) W(45%)"">"
        Dim td4 As String = "</td>"
        Dim sp1 As String = "<span class="""">"
        Dim sp2 As String = "</span>"
        Dim p1 As String = "&amp;"
        Dim tbbody As String = "</tbody>"
        Dim tbend As String = "</table>"
        If OldStr.Length > 0 Then
            ' First pass maps each marker to short placeholder tags that the second pass expands
            ' into full markup.
            newstr = OldStr.Replace("<m2>", "</sp></td><td2><sps>").Replace("<mr>", "</sp></td></tr><tr1><td1><sps>").Replace("<m3>", "</sp></td><td3><sps>").Replace("<ms>", "<st><tr1><td1><sps>").Replace("<me>", "</sp></td></tr></tb></tbl>")
            ' Order matters: "^^" is replaced before "^" so it yields one comma, and Py(6px) is
            ' rewritten before <st> inserts tbstart, so the header keeps 6px. Placeholders cross
            ' over: <td2> becomes the end-aligned td3 and <td3> the 45% wide td2.
            newstr = newstr.Replace("~", vbCrLf).Replace("^^", ",").Replace("^", ",").Replace("Py(6px)", "Py(10px)").Replace("<st>", tbstart).Replace(" N/A ", na).Replace("<tr1>", tr1).Replace("<td1>", td1).Replace("<td2>", td3).Replace("<td3>", td2).Replace("<sps>", sp1).Replace("</sp>", sp2) _
                .Replace("</tb>", tbbody).Replace("</tbl>", tbend)
        End If
        Return newstr
    End Function
End Module
