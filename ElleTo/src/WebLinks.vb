''' <summary>
''' Keeps the list of named web links shown in the main form's grid and stores it as WebLinks.txt
''' under DataDir_C, one "name,address" line per link. SaveWebLinksToFile writes the list out, and
''' LoadWebLinksFromFile reads it back and binds the grid to this same BindingList, so edits made in
''' the grid change WebLinkList directly.
''' </summary>
Public Module WebLinks
    Public WebLinkList As New ComponentModel.BindingList(Of Class_WebLink)
    Public Sub SaveWebLinksToFile()
        Dim MyFile As String = DataDir_C & "\WebLinks\WebLinks.txt"
        ' An empty list writes nothing, so the file keeps its earlier links rather than being
        ' emptied.
        If WebLinkList.Count > 0 Then
            ' False makes the writer overwrite the file instead of appending to it.
            Dim AccountStreamWriter As New System.IO.StreamWriter(MyFile, False)
            Using AccountStreamWriter
                For Each NewMKt As Class_WebLink In WebLinkList
                    AccountStreamWriter.WriteLine(NewMKt.WebName & "," & NewMKt.WebAddress)
                Next
                AccountStreamWriter.Flush()
            End Using
        End If
    End Sub
    ''' <summary>
    ''' Lines without a comma are skipped and everything after the first comma is the address. Entries are added
    ''' to WebLinkList without clearing it.
    ''' </summary>
    Public Sub LoadWebLinksFromFile()

        Dim MyFile As String = DataDir_C & "\WebLinks\WebLinks.txt"
        Dim FromFileString As String()
        Dim MyStringArray As String()
        Dim NewMkt As Class_WebLink
        Dim OneLine As String()

        If System.IO.File.Exists(MyFile) Then
            FromFileString = IO.File.ReadAllLines(MyFile)
            If FromFileString.Length > 0 Then
                For N As Integer = 0 To FromFileString.Length - 1
                    If InStr(FromFileString(N), ",") > 0 Then
                        OneLine = Split(FromFileString(N), ",", 2)
                        NewMkt = New Class_WebLink
                        NewMkt.WebName = OneLine(0).Trim
                        NewMkt.WebAddress = OneLine(1).Trim
                        WebLinkList.Add(NewMkt)
                    End If
                Next
            End If
        End If

        MainForm_ATM.Panel_WebLinks.Col_WebName.DataPropertyName = "WebName"
        MainForm_ATM.Panel_WebLinks.Col_WebLink.DataPropertyName = "WebAddress"
        MainForm_ATM.Panel_WebLinks.Dgv_WebLink.DataSource = WebLinkList

    End Sub
End Module
