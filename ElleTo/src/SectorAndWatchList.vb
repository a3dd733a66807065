' Keeps user sector and watch-list files, and the sector strings stored on each security, in step,
' and fills grids with the securities of a sector. Each sector file line holds a backslash path, a
' SepCaret4 separator and a SepPipe-separated symbol list. The loaders read these lines into a
' TreeView or a grid. The editing methods rewrite the whole file, and when the file is the user
' sector file under DataDir_C they also update each security's SectorUser string through
' UpdateSectorUserProperty. SectorAtom edits change the security's SectorAtom string and send it
' to the server, and SectorServer edits are refused. CurrentSectorFile and CurrentSectorList are
' shared state that most methods read, so they must be set before those methods run; after a grid
' is filled, one FD request and one L1 request cover its symbols.
Imports System.Collections.Concurrent
Imports System.Collections.ObjectModel
Imports System.IO
Imports System.Threading.Thread
Imports System.Xml
Imports System.Security.Cryptography
Imports ElleTo.SharedFunctions
Imports System.Xml.Linq
Imports Newtonsoft.Json

Module SectorAndWatchList
    ''' <summary>
    ''' Path of the sector file that the load, save and add methods read and rewrite; an empty value
    ''' makes SaveSectorUserNameToFile return without writing.
    ''' </summary>
    Public CurrentSectorFile As String = ""
    ''' <summary>
    ''' Name of the active list. The code compares it with "SectorUser", "WatchList", "SectorAtom"
    ''' and "SectorServer" to choose between file edits, server updates and refusal.
    ''' </summary>
    Public CurrentSectorList As String = ""
    ''' <summary>
    ''' Rebuilt after each grid fill from rows that are on screen or start with "US."; both fill
    ''' methods clear it first and then join it with commas for a single L1 request.
    ''' </summary>
    Public SymList_DgvCurrentDisplayed As New List(Of String)
    Public SymList_DgvFDRequested As New List(Of String)

#Region "Watchlist"
    ''' <summary>
    ''' Lines of CurrentSectorFile as read by the last LoadSectorUserNames call.
    ''' </summary>
    Private SectorFileStr() As String
    Private doc As New XmlDocument
    ''' <summary>
    ''' Clears the user sector tree and, only when the file exists, adds a single node whose text is
    ''' the file name itself; the file's contents are not read here.
    ''' </summary>
    Public Sub LoadWatchListFromExtFile(ByVal FileName As String)
        PublicVar_C.Panel_WatchList.TreeView_SectorUser.Nodes.Clear()
        If Not File.Exists(FileName) Then Exit Sub
        PublicVar_C.Panel_WatchList.TreeView_SectorUser.Nodes.Add(FileName)

    End Sub

    Public Sub LoadExtFileSecurities(ByVal FileName As String)
        Dim mLine As String
        Dim BB() As String = File.ReadAllLines(FileName)
        For i = 0 To BB.Length - 1
            mLine = BB(i)
            If mLine.Trim.Length <= 0 Then Continue For
        Next
    End Sub

    ''' <summary>
    ''' Each file line is "path" + SepCaret4 + "symbols". The path is split on "\" into nested nodes, and
    ''' an existing node with the same text at that level is reused. Example: "Tech\Chips" and
    ''' "Tech\Cloud" give one "Tech" node with two children.
    ''' </summary>
    Public Sub LoadSectorUserNames(ByVal SectorWatchList As String, ByRef MyTreeView As TreeView)
        ' Clearing before the existence check means a missing file leaves an empty tree rather
        ' than stale nodes.
        MyTreeView.Nodes.Clear()
        ' Declared as Object so one variable can hold the TreeView at the top level and a TreeNode
        ' below it; both expose Nodes, and the member calls resolve by late binding.
        Dim oParent As Object
        If Not File.Exists(CurrentSectorFile) Then Exit Sub
        SectorFileStr = File.ReadAllLines(CurrentSectorFile)
        oParent = MyTreeView
        Dim oNode As Object
        For i = 0 To SectorFileStr.Length - 1
            Dim mLine As String = SectorFileStr(i).Trim
            If mLine.Length <= 0 Then Continue For
            ' Only the part before the separator is used here, so the symbol list has no effect on
            ' the tree.
            Dim s() As String = Split(mLine, PublicVar_C.SepCaret4)
            Dim SectorName As String = s(0)
            If SectorName.Length <= 0 Then Continue For
            Dim BK() As String = Split(SectorName, "\")
            For j As Integer = 0 To BK.Length - 1
                Dim bExist As Boolean = False
                ' Each file line restarts the walk at the tree root, so paths from different lines
                ' can share top-level nodes.
                If j = 0 Then oParent = MyTreeView
                If oParent.Nodes.Count > 0 Then
                    For k As Integer = 0 To oParent.Nodes.Count - 1
                        oNode = oParent.Nodes(k)
                        If oNode.Text = BK(j) Then
                            oParent = oNode
                            bExist = True
                            Exit For
                        End If
                    Next
                End If
                ' Nodes.Add returns the new node, which becomes the parent for the next path part.
                ' Example: "Tech\Chips" on an empty tree adds "Tech", then adds "Chips" under it.
                If Not bExist Then oParent = oParent.Nodes.Add(BK(j))
            Next
        Next

        ' Only the first top-level node is expanded.
        If MyTreeView.Nodes.Count > 0 Then MyTreeView.Nodes(0).Expand()

    End Sub

    ''' <summary>
    ''' Renames or deletes a sector path together with all its sub-paths in the current file. An
    ''' empty new path deletes every matching line. A new path that matches no line is appended as
    ''' an empty sector, so this method also creates sectors.
    ''' </summary>
    Public Sub SaveSectorUserNameToFile(ByVal NodeFullPath_Old As String, ByVal NodeFullPath_New As String, ByVal SectorWatchList As String)
        ' An unchanged path leaves nothing to write.
        If NodeFullPath_New = NodeFullPath_Old Then Exit Sub

        If CurrentSectorList = "SectorUser" Or CurrentSectorList = "WatchList" Then
            If CurrentSectorFile.Length <= 0 Then Exit Sub
            If Not File.Exists(CurrentSectorFile) Then
                ' File.Create returns an open stream, which must be closed before ReadAllLines can
                ' open the file.
                File.Create(CurrentSectorFile).Close()
            End If
            Dim B() As String = File.ReadAllLines(CurrentSectorFile)
            Dim AA As New ArrayList(B)
            Dim Idx As Integer
            If B.Length > 0 Then
                Dim bHasNodeNow As Boolean
                ' AA starts as a copy of B with the same positions. Walking backward lets
                ' AA.RemoveAt(Idx) drop lines without shifting the indexes still to be visited.
                For Idx = B.Length - 1 To 0 Step -1
                    If (B(Idx).Length <= 0) Then Continue For
                    Dim mSectorStr() As String = Split(B(Idx), PublicVar_C.SepCaret4)
                    Dim bContainsSecName As Boolean = False
                    ' Sub-path test: a line matches when it begins with the old path plus a
                    ' backslash. Example: old "Tech" matches "Tech\Chips" but not "Technology",
                    ' whose fifth character is "n". The length check keeps Substring within range.
                    If mSectorStr(0).Length > NodeFullPath_Old.Length Then
                        bContainsSecName = mSectorStr(0).Substring(0, NodeFullPath_Old.Length + 1) = NodeFullPath_Old + "\"
                    End If
                    If mSectorStr(0) = NodeFullPath_Old Or bContainsSecName Then
                        bHasNodeNow = True
                        Dim mNewPath As String = ""
                        ' Keeps whatever follows the old prefix. Example: old "Tech", new "IT" and
                        ' line "Tech\Chips" give "IT\Chips".
                        If NodeFullPath_New.Length > 0 Then mNewPath = NodeFullPath_New + mSectorStr(0).Substring(NodeFullPath_Old.Length)
                        If (NodeFullPath_New.Length = 0) Then
                            AA.RemoveAt(Idx)
                        Else
                            ' The line is rebuilt with its new path and the same symbol list after
                            ' the separator.
                            AA(Idx) = mNewPath + PublicVar_C.SepCaret4 + mSectorStr(1)
                        End If
                        ' Only the user sector file is mirrored on each security. Each listed
                        ' symbol loses the old full path and gains the new one; on a delete the
                        ' new path is empty, so nothing is added.
                        If CurrentSectorFile = DataDir_C + "\Sector\SectorUser.txt" Then
                            If mSectorStr(1) IsNot Nothing AndAlso mSectorStr.Length > 0 Then
                                Dim mSymbols() As String = Split(mSectorStr(1), PublicVar_C.SepPipe)
                                For k As Integer = 0 To mSymbols.Count - 1
                                    Dim mSymbol As String = mSymbols(k)
                                    If mSymbol.Length > 0 Then
                                        Dim mSecurity As SecurityClass = GetSecurityFromSymbol(mSymbol, False)
                                        If mSecurity IsNot Nothing Then
                                            UpdateSectorUserProperty(mSecurity, mSectorStr(0), mNewPath)
                                        End If
                                    End If
                                Next
                            End If
                        End If
                    End If
                Next

                ' A new path that matched no existing line, and has no sub-lines, is appended as a
                ' sector with an empty symbol list.
                If Not bHasNodeNow And NodeFullPath_New.Length > 0 Then
                    AA.Add(NodeFullPath_New + PublicVar_C.SepCaret4)
                End If
                B = AA.ToArray(GetType(String))
                ' The file is overwritten in full with the edited lines.
                Dim sw As New StreamWriter(CurrentSectorFile, False)
                For Each line As String In B
                    sw.WriteLine(line)
                Next
                sw.Flush()
                sw.Close()
            Else
                ' An empty file gets the new path written directly, with no line break after it.
                File.AppendAllText(CurrentSectorFile, NodeFullPath_New + PublicVar_C.SepCaret4)
            End If
        ElseIf CurrentSectorList = "SectorAtom" Then
            If NodeFullPath_New.Length <= 0 Then
            Else

            End If
        ElseIf CurrentSectorList = "SectorServer" Then

            Exit Sub
        End If


    End Sub

    ''' <summary>
    ''' Removes one sector name from the security's SepPipe-separated SectorUser string and then
    ''' adds another. An empty or Nothing name skips that half, and nothing changes when SectorUser
    ''' is Nothing. Removing before adding lets one call perform a rename.
    ''' </summary>
    Public Sub UpdateSectorUserProperty(ByRef mSecurity As SecurityClass, ByVal SectorToRemove As String, ByVal SectorToAdd As String)

        If mSecurity Is Nothing Then Exit Sub

        With mSecurity
            If .SectorUser IsNot Nothing Then
                If SectorToRemove IsNot Nothing AndAlso SectorToRemove.Length > 0 Then
                    .SectorUser = RemoveNameFromString(.SectorUser, SectorToRemove, SepPipe)
                End If
                If SectorToAdd IsNot Nothing Then
                    If SectorToAdd.Length > 0 Then
                        .SectorUser = AddNameToString(.SectorUser, SectorToAdd, SepPipe)
                    End If
                End If
            End If
        End With
    End Sub
#End Region

#Region "Server Sectors"
    ''' <summary>
    ''' Fills the user sector tree with one flat node per name in the collection; names are not
    ''' split into paths.
    ''' </summary>
    Public Sub LoadServerSectors(ByRef ServerSectorList As Collection)
        PublicVar_C.Panel_WatchList.TreeView_SectorUser.Nodes.Clear()
        Dim SectorName As String
        For Each SectorName In ServerSectorList
            PublicVar_C.Panel_WatchList.TreeView_SectorUser.Nodes.Add(SectorName)
        Next
    End Sub


#End Region

#Region "Sectors"
    ''' <summary>
    ''' Removes a symbol from a sector. SectorServer is refused. For SectorAtom, when the user has
    ''' rights, the security's SectorAtom string is changed and sent to the server. Any other list
    ''' rewrites SectorFile.
    ''' </summary>
    Public Sub DelSymbolFromSector(ByVal Symbol As String, ByVal ListName As String, ByVal SectorName As String, ByVal SectorFile As String)
        Dim BB() As String
        If ListName = "SectorServer" Then
            MessageBox.Show("User cannot modify SectorServer!", "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button1, MessageBoxOptions.ServiceNotification)
            Exit Sub
        ElseIf ListName = "SectorAtom" Then
            If User.CanModifySInfo = "F" Then
                MessageBox.Show("No Authority to Delete Symbol from SectorAtom!", "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button1, MessageBoxOptions.ServiceNotification)
                Exit Sub
            End If

            Dim mSecurity As SecurityClass = GetSecurityFromSymbol(Symbol, False)
            With mSecurity
                .SectorAtom = RemoveNameFromString(.SectorAtom, SectorName, SepCaret2)
            End With
            SendUpdateSecInfoToServer_DC(mSecurity)
            Exit Sub
        Else
            If File.Exists(SectorFile) Then
                BB = File.ReadAllLines(SectorFile)
                ' The writer is opened only after all lines are read, because it truncates the
                ' file. Blank lines are skipped and never written back, so they drop out.
                Dim CC As New StreamWriter(SectorFile, False)
                For I = 0 To BB.Length - 1
                    If BB(I).Length = 0 Then Continue For
                    Dim B() As String = Split(BB(I), PublicVar_C.SepCaret4)
                    Dim bFound As Boolean = False

                    ' Matching ignores case through ToUpper, and the named sector and every
                    ' sub-path below it lose the symbol. Example: removing from "Tech" also
                    ' removes from "TECH\Chips".
                    If SectorName.ToUpper() = B(0).Trim().ToUpper() Then bFound = True

                    If B(0).Length > SectorName.Length Then
                        If B(0).Substring(0, SectorName.Length + 1).ToUpper() = SectorName.ToUpper() + "\" Then
                            bFound = True
                        End If
                    End If

                    If Not bFound Then
                        CC.WriteLine(BB(I))
                    Else
                        ' Only the symbol list after the separator changes; the path is kept as it
                        ' was.
                        B(1) = RemoveNameFromString(B(1), Symbol, PublicVar_C.SepPipe)
                        BB(I) = B(0) + PublicVar_C.SepCaret4 + B(1)
                        If SectorFile = DataDir_C + "\Sector\SectorUser.txt" Then
                            Dim mSecurity As SecurityClass = GetSecurityFromSymbol(Symbol, False)
                            ' Drops the matched path, which may be a sub-path, from the security's
                            ' SectorUser string.
                            UpdateSectorUserProperty(mSecurity, B(0), "")
                        End If

                        CC.WriteLine(BB(I))
                    End If
                Next
                CC.Flush()
                CC.Close()
            End If


        End If
    End Sub

    ''' <summary>
    ''' Adds one symbol to a sector, using the same list rules as DelSymbolFromSector. In a file,
    ''' only the line whose path equals SectorName gets the symbol; when no line matches, a new line
    ''' is written.
    ''' </summary>
    Public Sub AddSymbolToSector(ByVal Symbol As String, ByVal ListName As String, ByVal SectorName As String, ByRef SectorFile As String)

        If ListName = "SectorServer" Then
            MessageBox.Show("User cannot modify SectorServer!")
            Exit Sub
        ElseIf ListName = "SectorAtom" Then
            If User.CanModifySInfo = "F" Then
                MessageBox.Show("No Authority to modify SectorAtom!")
                Exit Sub
            End If

            Dim mSecurity As SecurityClass = GetSecurityFromSymbol(Symbol, False)
            With mSecurity
                .SectorAtom = AddNameToString(.SectorAtom, SectorName, PublicVar_C.SepCaret2)
            End With
            SendUpdateSecInfoToServer_DC(mSecurity)
            Exit Sub
        Else
            ' A symbol added to a recent top sector carries "*" and today's date in yyyy-MM-dd
            ' form. LoadSectorClientSecurities and the SectorUser update below cut at "*" to get
            ' the bare symbol.
            If TopListScan_User.IsRecentTopSector(SectorName) Then
                Symbol += "*" + Now.ToString("yyyy-MM-dd")
            End If
            If Not File.Exists(SectorFile) Then
                File.Create(SectorFile).Close()
                Application.DoEvents()
            End If
            Dim B() As String = File.ReadAllLines(SectorFile)
            Dim C As StreamWriter
            C = New StreamWriter(SectorFile, False)
            Dim bFound As Boolean = False
            For i As Integer = 0 To B.Length - 1
                If B(i).Trim.Length = 0 Then Continue For
                Dim A() As String = Split(B(i), PublicVar_C.SepCaret4)
                ' Only an exact path match is updated; sub-paths are left alone, unlike deletion.
                If A(0) = SectorName Then
                    bFound = True
                    A(1) = AddNameToString(A(1), Symbol, PublicVar_C.SepPipe)
                    B(i) = SectorName & PublicVar_C.SepCaret4 & A(1)
                End If
                C.WriteLine(B(i))
            Next
            If Not bFound Then
                C.WriteLine(SectorName & PublicVar_C.SepCaret4 & Symbol)
            End If
            C.Flush()
            C.Close()
            ' The SectorUser update uses the part of the symbol before any "*" date suffix.
            If SectorFile = DataDir_C + "\Sector\SectorUser.txt" Then
                Dim mSecurity As SecurityClass = GetSecurityFromSymbol(Split(Symbol, "*")(0), False)
                UpdateSectorUserProperty(mSecurity, "", SectorName)
            End If
            Exit Sub
        End If
    End Sub

    ''' <summary>
    ''' Replaces a sector's whole symbol list with the given string, or appends a new sector line
    ''' when no line matches. An empty SectorFile is treated as a server sector and refused.
    ''' </summary>
    Public Sub AddSymbolsToSector(ByVal Symbols As String, ByVal SectorName As String, ByRef SectorFile As String)
        If SectorFile = "" Then
            MessageBox.Show("User cannot modify SectorServer!", "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button1, MessageBoxOptions.ServiceNotification)
            Exit Sub
        End If
        If Not File.Exists(SectorFile) Then
            File.Create(SectorFile).Close()
            Application.DoEvents()
        End If
        Dim B() As String = File.ReadAllLines(SectorFile)
        Dim A() As String
        Dim C As New StreamWriter(SectorFile, False)
        Dim bFound As Boolean = False
        For i As Integer = 0 To B.Length - 1
            If B(i).Trim.Length = 0 Then Continue For
            ' Lines are trimmed before splitting, but an unmatched line is written back untrimmed.
            A = Split(B(i).Trim, PublicVar_C.SepCaret4)
            If A(0) = SectorName Then
                bFound = True
                ' Symbols is written as given, so it must already be joined in the file's SepPipe
                ' format.
                B(i) = SectorName & PublicVar_C.SepCaret4 & Symbols
            End If
            C.WriteLine(B(i))
        Next
        If Not bFound Then
            C.WriteLine(SectorName & PublicVar_C.SepCaret4 & Symbols)
        End If
        C.Flush()
        C.Close()

    End Sub

    ''' <summary>
    ''' Runs only when the symbol is not already a row in the grid. It then shows the security,
    ''' saves it through AddSymbolToSector using the current list and file, requests L1 data, and
    ''' requests FD info if it is still missing.
    ''' </summary>
    Public Sub AddSymbolToSelectedSector(ByRef MyDgvSector As DataGridView, ByVal Symbol As String, ByVal SectorName As String)
        Dim i As Integer
        Dim bFound As Boolean = False
        If MyDgvSector.RowCount > 0 Then
            Dim Nn As Integer = Get_ColumnNum("Symbol", MyDgvSector)
            For i = 0 To MyDgvSector.RowCount - 1
                If Symbol = GetCellContentInDgvRow(MyDgvSector, i, "Symbol", Nn) Then
                    bFound = True
                    Exit For
                End If
            Next
        End If
        If Not bFound Then

            If CurrentSectorList = "SectorServer" Then
                MessageBox.Show("User Cannot Add Symbol to a Server Sector!", "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button1, MessageBoxOptions.ServiceNotification)
                Exit Sub
            ElseIf CurrentSectorList = "SectorAtom" Then
                If User.CanModifySInfo = "F" Then
                    MessageBox.Show("No Authority to Add Symbol to SectorAtom!", "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button1, MessageBoxOptions.ServiceNotification)
                    Exit Sub
                End If
            End If

            Dim mSecurity As SecurityClass = GetSecurityFromSymbol(Symbol, True)
            ' The grid row is added before the save, so the grid shows the symbol even if
            ' AddSymbolToSector later returns early.
            Panel_WatchList.CtrlSector.PutSecInDgvGeneral(mSecurity, 0, 0, "AddToSector", "", mSecurity.LastPrice, "", True, True)
            AddSymbolToSector(Symbol, CurrentSectorList, SectorName, CurrentSectorFile)
            TryReqL1Data(Symbol, mSecurity, MyDgvSector.Tag.ToString)
            If Not mSecurity.Got_FD_Info Then
                SendFDReqToServer_DC(mSecurity.Symbol)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Cancels L1 data for every symbol now in the grid, clears the grid, and refills it from the
    ''' CA or US security list using both server and atom sectors. Any other exchange value leaves
    ''' the grid empty.
    ''' </summary>
    Public Sub PutSecuritysInDgv_Sector_SA(ByVal SectorName As String, ByVal ExChange As String, ByRef MyDgv As DataGridView, ByRef MyCtrlGrid As Ctrl_Grid_General)
        Dim i As Integer
        Dim Symbol As String
        Dim DgvTag As String = MyDgv.Tag.ToString
        Dim Nn As Integer = Get_ColumnNum("Symbol", MyDgv)
        If MyDgv.RowCount > 0 Then
            For i = 0 To MyDgv.RowCount - 1
                Symbol = GetCellContentInDgvRow(MyDgv, i, "Symbol", Nn)
                ' Cancellation must happen before Rows.Clear, because the symbols are read from
                ' the rows.
                TryCancelL1Data(Symbol, DgvTag, 9)
            Next
        End If

        MyDgv.Rows.Clear()

        If ExChange = "CA" Then
            PutSecIntoDgv_Sectors(SecurityList_CA, SectorName, "SectorAtom and SectorServer", MyDgv, MyCtrlGrid)
        ElseIf ExChange = "US" Then
            PutSecIntoDgv_Sectors(SecurityList_US, SectorName, "SectorAtom and SectorServer", MyDgv, MyCtrlGrid)
        End If
        Exit Sub
    End Sub

    ''' <summary>
    ''' Shows each security whose selected sector string contains SectorName. For any type other
    ''' than "SectorServer" or "SectorAtom", the two strings are joined with "^^", so the combined
    ''' label passed by PutSecuritysInDgv_Sector_SA searches both.
    ''' </summary>
    Public Sub PutSecIntoDgv_Sectors(ByRef SecList As ConcurrentDictionary(Of String, SecurityClass), ByVal SectorName As String, ByVal SectorType As String, ByRef MyDgv As DataGridView, ByRef MyCtrlGrid As Ctrl_Grid_General)
        Dim Symbol As String = ""
        Dim SymbolStr As String = ""
        SymList_DgvCurrentDisplayed.Clear()

        For Each mSecurity As SecurityClass In SecList.Values
            Dim bShowSym = False
            Dim SectorStr As String
            If SectorType = "SectorServer" Then
                SectorStr = mSecurity.SectorServer
            ElseIf SectorType = "SectorAtom" Then
                SectorStr = mSecurity.SectorAtom
            Else
                SectorStr = mSecurity.SectorServer + "^^" + mSecurity.SectorAtom
            End If

            ' " And ", in any letter case, becomes "^^", so a sector string such as "A and B"
            ' counts as two names. NameExistInStr then checks SectorName against the
            ' "^^"-separated parts.
            SectorStr = Text.RegularExpressions.Regex.Replace(SectorStr, " And ", "^^", Text.RegularExpressions.RegexOptions.IgnoreCase)
            If NameExistInStr(SectorStr, SectorName, "^^") Then
                bShowSym = True
            End If

            If bShowSym Then
                If Not mSecurity.Got_FD_Info Then
                    ' Builds a single slash-separated list, such as "AAA/BBB", of symbols without
                    ' FD info, so one request covers them all.
                    If Symbol.Length = 0 Then
                        Symbol = mSecurity.Symbol
                    Else
                        Symbol = Symbol + "/" + mSecurity.Symbol
                    End If
                End If
                ShowSecurityInGeneralDgv(mSecurity, MyDgv, MyCtrlGrid)
            End If
        Next
        If Symbol.Length > 0 Then
            SendFDReqToServer_DC(Symbol)
        End If

        SymList_DgvCurrentDisplayed.Clear()
        Dim CellV As Integer
        CellV = Get_ColumnNum("Symbol", MyDgv)
        For Each DgvRow As DataGridViewRow In MyDgv.Rows
            If DgvRow.Cells(CellV).Value IsNot Nothing Then
                Dim mSym As String = GetCellContentInDgvRow(MyDgv, DgvRow.Index, "Symbol", CellV)
                ' Only symbols longer than three characters are kept. Symbols starting with "US."
                ' are kept even when scrolled out of view; others are kept only if their row is
                ' displayed.
                If mSym.Length > 3 Then
                    If DgvRow.Displayed = True Or mSym.Substring(0, 3) = "US." Then
                        SymList_DgvCurrentDisplayed.Add(mSym)
                    End If
                End If
            End If
        Next

        If SymList_DgvCurrentDisplayed.Count > 0 Then
            ' Example: kept symbols "AAA1" and "US.BBB" give "AAA1,US.BBB", sent as one L1 request
            ' tagged with the grid's Tag.
            SymbolStr = String.Join(",", SymList_DgvCurrentDisplayed.ToArray)
        End If

        If SymbolStr IsNot Nothing Then
            If SymbolStr.Length > 0 Then
                TryReqL1Data(SymbolStr, Nothing, MyDgv.Tag.ToString)
            End If
        End If

    End Sub

    ''' <summary>
    ''' Fills the grid from the file lines for SectorName and its sub-paths, showing each symbol
    ''' once. The method returns at once for the names "CA" and "US", and when CurrentSectorFile is
    ''' missing.
    ''' </summary>
    Public Sub LoadSectorClientSecurities(ByVal SectorName As String, ByRef MyCtrlGrid As Ctrl_Grid_General)
        Dim FDSymList As String = ""
        Dim Symbol As String
        Dim MySecurity As SecurityClass
        Dim I, j, Kk As Integer
        Dim MyDgv As DataGridView = MyCtrlGrid.MyDgv
        SymList_DgvCurrentDisplayed.Clear()
        If SectorName = "CA" Or SectorName = "US" Then Exit Sub
        If Not File.Exists(CurrentSectorFile) Then
            Exit Sub
        End If

        Dim BB() As String = File.ReadAllLines(CurrentSectorFile)
        Dim mSectorList As New List(Of String)
        For I = 0 To BB.Length - 1
            If BB(I).Trim.Length = 0 Then Continue For
            Dim mSectorStr() As String = Split(BB(I), PublicVar_C.SepCaret4)
            ' A path shorter than SectorName can match neither exactly nor as a sub-path.
            If mSectorStr(0).Length < SectorName.Length Then Continue For

            Dim bFound As Boolean = False
            ' Matching ignores case: "Tech" matches both "tech" and "TECH\Chips".
            If SectorName.ToUpper() = mSectorStr(0).Trim().ToUpper() Then bFound = True

            If mSectorStr(0).Length > SectorName.Length Then
                If mSectorStr(0).Substring(0, SectorName.Length + 1).ToUpper() = SectorName.ToUpper() + "\" Then
                    bFound = True
                End If
            End If


            If bFound Then
                If mSectorStr(1).Length > 0 Then
                    Dim mSymbols() As String = Split(mSectorStr(1), PublicVar_C.SepPipe)
                    For j = 0 To mSymbols.Length - 1
                        Symbol = mSymbols(j).Trim
                        If Symbol.Length <= 0 Then Continue For
                        ' InStr is 1-based, so Kk - 1 is the length before "*". Example: "ABC*"
                        ' followed by a date gives Kk 4 and Symbol "ABC".
                        Kk = InStr(Symbol, "*")
                        If Kk > 0 Then
                            Symbol = Symbol.Substring(0, Kk - 1)
                        End If
                        ' mSectorList drops symbols already seen in another matched sub-sector, so
                        ' each symbol is shown and FD-requested once.
                        If mSectorList.Contains(Symbol) Then Continue For
                        mSectorList.Add(Symbol)
                        MySecurity = GetSecurityFromSymbol(Symbol, False)
                        If MySecurity IsNot Nothing Then
                            If Not MySecurity.Got_FD_Info Then
                                If FDSymList.Length = 0 Then
                                    FDSymList = MySecurity.Symbol
                                Else
                                    FDSymList = FDSymList + "/" + MySecurity.Symbol
                                End If
                            End If
                            ShowSecurityInGeneralDgv(MySecurity, MyDgv, MyCtrlGrid)
                        End If
                    Next
                End If
            End If
        Next
        mSectorList.Clear()
        mSectorList = Nothing

        If FDSymList.Length > 0 Then
            SendFDReqToServer_DC(FDSymList)
        End If

        ' Builds the L1 request list with the same display and "US." rules as
        ' PutSecIntoDgv_Sectors.
        SymList_DgvCurrentDisplayed.Clear()
        Dim CellV As Integer
        CellV = Get_ColumnNum("Symbol", MyDgv)
        For Each DgvRow As DataGridViewRow In MyDgv.Rows
            If DgvRow.Cells(CellV).Value IsNot Nothing Then
                Symbol = GetCellContentInDgvRow(MyDgv, DgvRow.Index, "Symbol", CellV)
                If Symbol.Length > 3 Then
                    If DgvRow.Displayed = True Or Symbol.Substring(0, 3) = "US." Then
                        SymList_DgvCurrentDisplayed.Add(Symbol)
                    End If
                End If
            End If
        Next

        Dim SymbolStr As String = ""
        If SymList_DgvCurrentDisplayed.Count > 0 Then
            SymbolStr = String.Join(",", SymList_DgvCurrentDisplayed.ToArray)
        End If

        If SymbolStr IsNot Nothing Then
            If SymbolStr.Length > 0 Then
                TryReqL1Data(SymbolStr, Nothing, MyDgv.Tag.ToString)
            End If
        End If

    End Sub

    ''' <summary>
    ''' Adds the security as a "Sector" row unless the symbol already appears in column 0 of some
    ''' row. The check treats column 0 as the symbol and calls ToString on every row's value there,
    ''' so each row needs a value in that column.
    ''' </summary>
    Public Sub ShowSecurityInGeneralDgv(ByRef mSecurity As SecurityClass, ByRef MyDgv As DataGridView, ByRef MyCtrlGrid As Ctrl_Grid_General)
        Dim bFound As Boolean
        If MyDgv.RowCount > 0 Then
            For i = 0 To MyDgv.RowCount - 1
                If mSecurity.Symbol = MyDgv.Item(0, i).Value.ToString.Trim Then
                    bFound = True
                    Exit For
                End If
            Next
        End If

        If bFound Then Exit Sub
        MyCtrlGrid.PutSecInDgvGeneral(mSecurity, 0, 0, "Sector", "", mSecurity.LastPrice, "", True, True)

    End Sub

#End Region

End Module
