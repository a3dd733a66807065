' Provides a watch-list panel: a tree of sector names on one side and a grid of that sector's
' securities on the other, with a combo box choosing which sector source fills the tree. Choosing
' a source sets the shared CurrentSectorList and CurrentSectorFile, which the rename, delete and
' label-edit handlers later read to decide permissions and where names are saved. Clicking a node
' cancels data for the symbols shown, clears the grid and loads the clicked sector's securities.
' The add, rename and delete menu items start a label edit, and AfterLabelEdit writes the
' resulting name change to file. The whole panel can be moved between the main form and a separate
' window.
Imports System.Globalization
Imports System.Threading

Public Class Ctrl_WatchListPanel
    ''' <summary>
    ''' Symbol waiting to be added when the OK button is pressed; it is cleared after OK or Cancel.
    ''' </summary>
    Public Symbol_AddToWatchList As String = ""

    Public Property SeparateWindow As Boolean

    Public Dgv_Sector As DataGridView
    Public CtrlSector As Ctrl_Grid_General
    Public OldSectorName As String = ""
    ''' <summary>
    ''' Node being added or renamed, shared by the menu handlers and BeforeLabelEdit.
    ''' </summary>
    Private AddNode As TreeNode

    Public Sub New()
        InitializeComponent()

        ' The grid control is created in code, not the designer, and is parented into the split
        ' container later, in Load.
        CtrlSector = New Ctrl_Grid_General
        With CtrlSector
            If User.ShowCompanyLogo Then
                .Col_CompanyLogo.Visible = True
            Else
                .Col_CompanyLogo.Visible = False
            End If

            .Menu_AddSymbol.Visible = True
            .Menu_DeleteSymbol.Visible = True
        End With
        With CtrlSector.MyDgv
            ' This tag string is the key under which the grid is registered for real-time updates
            ' and the control name passed when cancelling its symbols' data.
            .Tag = "Dgv_WatchListOrSector"
            .ShowCellToolTips = False
            .AllowDrop = True
        End With
        Me.Dgv_Sector = CtrlSector.MyDgv

        AllAlertList.Add(Me.Dgv_Sector)

        ' Only one grid is registered per tag, so a second panel instance does not add a second
        ' entry under the same key.
        If Not PublicVar_C.GridList_UpdateRT.Contains(Me.Dgv_Sector.Tag.ToString) Then
            GridList_UpdateRT.Add(Me.Dgv_Sector, Me.Dgv_Sector.Tag.ToString)
        End If

        Me.TreeView_SectorUser.BringToFront()
    End Sub

    Private Sub Ctrl_WatchListPanel_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        With Me.TreeView_SectorUser
            .BringToFront()
            .DrawMode = TreeViewDrawMode.OwnerDrawAll
            .ContextMenuStrip = Me.ContextMenu_TreeView
        End With

        With Me.CtrlSector
            ' The grid moves into the right-hand split panel here, after construction has
            ' finished.
            .Parent = Me.SplitContainer_SectorUser.Panel2
            .Dock = DockStyle.Fill
        End With

        ' Starts in WatchList mode, which matches the combo value with the fewest restrictions on
        ' editing.
        CurrentSectorList = "WatchList"
    End Sub



#Region "Sector List Treeview"
    ''' <summary>
    ''' Commits a finished label edit: the node's old and new full paths are worked out, the
    ''' in-memory atom list is updated for SectorAtom mode, and the rename is saved to file.
    ''' </summary>
    Private Sub TreeViewSector_CA_AfterLabelEdit(sender As Object, e As NodeLabelEditEventArgs) Handles TreeView_SectorUser.AfterLabelEdit
        Dim thisTreeView As TreeView = CType(sender, TreeView)
        Dim ctrNameList = Split(thisTreeView.Name, "_")   '取treeview.name 中的 服务器区分 CA US
        Dim Pre_SectorFullPath As String
        Dim Curr_SectorFullPath As String

        Try
            If thisTreeView.SelectedNode Is Nothing Then
                '非常重要！ 不然会出现 编辑完 enter 光标键会一直增殖Node
                Exit Sub

            Else
                ' A missing or all-blank label is rejected, so the node keeps its old text and
                ' nothing is saved.
                If e.Label Is Nothing Then
                    e.CancelEdit = True
                    Exit Sub

                ElseIf e.Label.Trim.Length = 0 Then
                    e.CancelEdit = True
                    Exit Sub
                End If

                ' An unchanged name skips saving, so a new node whose label is left as NewSector
                ' is never written.
                If e.Node.Text <> e.Label.ToString Then
                    thisTreeView.SelectedNode.EndEdit(True)
                    '填充两个TreeView的关键 注意EndEdit 真实值 true 还是false

                    '----- 01 Update Old and New Node Name
                    Pre_SectorFullPath = e.Node.FullPath
                    ' The old path must be read before Text is assigned, because FullPath joins
                    ' parent texts with the tree's separator. For example, renaming Tech under
                    ' Stocks to AI turns Stocks\Tech into Stocks\AI.
                    e.Node.Text = e.Label
                    Curr_SectorFullPath = e.Node.FullPath

                    If CurrentSectorList = "SectorAtom" Then
                        ' The atom list is keyed by full path, so a rename becomes a removal of
                        ' the old key plus an add of the new one, each guarded against a missing
                        ' or existing key.
                        If SectorAtomList.Contains(Pre_SectorFullPath) Then
                            SectorAtomList.Remove(Pre_SectorFullPath)
                        End If

                        If Not SectorAtomList.Contains(Curr_SectorFullPath) Then
                            SectorAtomList.Add(Curr_SectorFullPath, Curr_SectorFullPath, Nothing, Nothing)
                        End If
                    End If

                    '----- 02 Update NodeName in File
                    SaveSectorUserNameToFile(Pre_SectorFullPath, Curr_SectorFullPath, CurrentSectorList)  'Save Node Name to file


                End If
            End If

        Catch ex As Exception
            MessageBox.Show("Error in TreeView! ")
            iiii = 1
        End Try

    End Sub

    ''' <summary>
    ''' Records the node about to be edited and its full path before editing starts; label editing
    ''' is switched on first so the edit can go ahead.
    ''' </summary>
    Private Sub TreeViewSector_CA_BeforeLabelEdit(sender As Object, e As NodeLabelEditEventArgs) Handles TreeView_SectorUser.BeforeLabelEdit
        Dim thisTreeView As TreeView = CType(sender, TreeView)
        thisTreeView.LabelEdit = True
        Me.AddNode = thisTreeView.SelectedNode
        If Me.AddNode IsNot Nothing Then
            OldSectorName = Me.AddNode.FullPath
        End If
    End Sub

#Region "MouseEvents"
    Private Sub TreeViewWatchList_GotFocus(sender As Object, e As EventArgs) Handles TreeView_SectorUser.GotFocus
    End Sub
    Private Sub TreeViewSector_CA_MouseDown(sender As Object, e As MouseEventArgs) Handles TreeView_SectorUser.MouseDown
        ' Right-clicking selects the node under the pointer so the context menu acts on it.
        ' Clicking empty space selects nothing, which the add handlers treat as adding at the
        ' root.
        If e.Button = MouseButtons.Right Then
            TreeView_SectorUser.SelectedNode = TreeView_SectorUser.GetNodeAt(e.X, e.Y)
        End If
    End Sub
    ''' <summary>
    ''' Replaces the grid's contents with the clicked sector's securities, choosing the loader by
    ''' the combo box text.
    ''' </summary>
    Private Sub TreeViewSector_CA_NodeMouseClick(sender As Object, e As TreeNodeMouseClickEventArgs) Handles TreeView_SectorUser.NodeMouseClick
        Dim SelectedSector As String
        Dim Symbol As String
        Dim CtrlDgv As DataGridView
        Dim ControlName As String
        Dim Sec_ColNum As Integer
        Dim ReqList = ""

        CtrlDgv = PublicVar_C.Panel_WatchList.CtrlSector.MyDgv
        ControlName = CtrlDgv.Tag.ToString
        Sec_ColNum = Get_ColumnNum("Symbol", CtrlDgv)

        ' Builds a comma-joined list of the displayed symbols, for example rows AAA and BBB give
        ' "AAA,BBB". An empty grid gives an empty string.
        If CtrlDgv.RowCount > 0 Then
            For i As Integer = 0 To CtrlDgv.RowCount - 1
                Symbol = GetCellContentInDgvRow(CtrlDgv, i, "Symbol", Sec_ColNum)
                If i = 0 Then
                    ReqList = Symbol
                Else
                    ReqList = ReqList + "," + Symbol
                End If
            Next
        End If

        ' Data for the old rows is cancelled before the rows are cleared, because the symbols are
        ' read from those rows.
        TryCancelL1Data(ReqList, ControlName, 10)

        CtrlDgv.Rows.Clear()

        '無法通過 SelectedSector_Full.SelectedNode = SelectedSector_Full.GetNodeAt(e.X, e.Y) 
        '獲得 右鍵的對象 但是可以通過 E 獲得 X, Y
        TreeView_SectorUser.SelectedNode = TreeView_SectorUser.GetNodeAt(e.X, e.Y)

        ' Line breaks are stripped from the path so it matches the stored sector names.
        SelectedSector = Replace(TreeView_SectorUser.SelectedNode.FullPath, vbNewLine, "")

        Select Case Cmb_WatchListSector.Text.Trim
            Case "WatchList", "SectorUser", "FromExtAtomFile"
                LoadSectorClientSecurities(SelectedSector, PublicVar_C.Panel_WatchList.CtrlSector)

            Case "SectorAtom"
                ' SectorAtom sectors can hold securities from both markets, so both lists are
                ' searched into the same grid.
                PutSecIntoDgv_Sectors(SecurityList_CA, SelectedSector, "SectorAtom", CtrlDgv, PublicVar_C.Panel_WatchList.CtrlSector)
                PutSecIntoDgv_Sectors(SecurityList_US, SelectedSector, "SectorAtom", CtrlDgv, PublicVar_C.Panel_WatchList.CtrlSector)

            Case "ServerSector_CA"
                PutSecIntoDgv_Sectors(SecurityList_CA, SelectedSector, "SectorServer", PublicVar_C.Panel_WatchList.Dgv_Sector, PublicVar_C.Panel_WatchList.CtrlSector)
            Case "ServerSector_US"
                PutSecIntoDgv_Sectors(SecurityList_US, SelectedSector, "SectorServer", PublicVar_C.Panel_WatchList.Dgv_Sector, PublicVar_C.Panel_WatchList.CtrlSector)

            Case "FromExtFile"
                LoadExtFileSecurities(SelectedSector)

            ' Any other combo text leaves the grid empty.
            Case Else

        End Select
    End Sub
#End Region


    ''' <summary>
    ''' Adds a new sibling sector and puts it straight into label edit; the name is saved only when
    ''' AfterLabelEdit sees a changed label.
    ''' </summary>
    Private Sub AddSectorToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles AddSectorToolStripMenuItem.Click

        Dim MyControlName As String
        Dim MyTreeView As TreeView
        Dim SeldNode As TreeNode
        Dim Sec_ColNum As Integer
        Dim Symbol As String

        Sec_ColNum = Get_ColumnNum("Symbol", Dgv_Sector)
        MyControlName = ContextMenu_TreeView.SourceControl.Name
        MyTreeView = ContextMenu_TreeView.SourceControl

        ' Data for every displayed symbol is cancelled one by one, then the grid is cleared, since
        ' the new sector starts empty.
        For Each item As DataGridViewRow In Dgv_Sector.Rows
            Symbol = GetCellContentInDgvRow(Dgv_Sector, item.Index, "Symbol", Sec_ColNum)
            TryCancelL1Data(Symbol, Dgv_Sector.Tag, 4)
        Next

        Dgv_Sector.Rows.Clear()


        With MyTreeView
            SeldNode = .SelectedNode
            ' LabelEdit must be on before BeginEdit, because the tree does not allow a label edit
            ' while it is off.
            .LabelEdit = True
            If SeldNode Is Nothing Then
                Me.AddNode = New TreeNode("NewSector")
                .Nodes.Add(Me.AddNode)
                .SelectedNode = Me.AddNode
                AddNode.BeginEdit() 'Must !!! Add Node then Edit Node
                .LabelEdit = True
                Exit Sub

            Else
                ' A selected top-level node gets a new top-level sibling; a nested node gets a
                ' sibling under its own parent.
                If SeldNode.Parent Is Nothing Then
                    Me.AddNode = New TreeNode("NewSector")
                    .Nodes.Add(Me.AddNode)
                    AddNode.BeginEdit() 'Must !!! Add Node then Edit Node
                    .LabelEdit = True

                Else
                    Me.AddNode = New TreeNode("NewSector")
                    SeldNode.Parent.Nodes.Add(Me.AddNode)
                    AddNode.BeginEdit() 'Must !!! Add Node then Edit Node
                    .LabelEdit = True

                End If
            End If

        End With

    End Sub

    ''' <summary>
    ''' Adds a new sector as a child of the selected node, or at the root when nothing is selected,
    ''' and starts editing its name.
    ''' </summary>
    Private Sub AddSubSectorToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles AddSubSectorToolStripMenuItem.Click

        Dim MyControlName As String
        Dim MyTreeView As TreeView
        Dim Sec_ColNum As Integer
        Dim Symbol As String

        Sec_ColNum = Get_ColumnNum("Symbol", Dgv_Sector)
        MyControlName = ContextMenu_TreeView.SourceControl.Name
        MyTreeView = CType(ContextMenu_TreeView.SourceControl, TreeView)


        For Each item As DataGridViewRow In Dgv_Sector.Rows
            Symbol = GetCellContentInDgvRow(Dgv_Sector, item.Index, "Symbol", Sec_ColNum)
            TryCancelL1Data(Symbol, Dgv_Sector.Tag, 5)
        Next

        Dgv_Sector.Rows.Clear()


        With MyTreeView
            .LabelEdit = True
            If .SelectedNode Is Nothing Then
                Me.AddNode = New TreeNode("NewSector")
                .Nodes.Add(Me.AddNode)
                .SelectedNode = Me.AddNode
                AddNode.BeginEdit() 'Must !!! Add Node then Edit Node
                .LabelEdit = True
            Else
                Me.AddNode = New TreeNode("NewSector")
                .SelectedNode.Nodes.Add(Me.AddNode)
                ' The parent is expanded so the new child is visible while its label is being
                ' edited.
                .SelectedNode.Expand()
                AddNode.BeginEdit() 'Must !!! Add Node then Edit Node
                .LabelEdit = True
            End If
        End With

    End Sub

    ''' <summary>
    ''' Starts an in-place rename of the selected sector; the old path is kept in OldSectorName, and
    ''' AfterLabelEdit saves the change.
    ''' </summary>
    Private Sub RenameSectorToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles RenameSectorToolStripMenuItem.Click

        Dim MyTreeView As TreeView
        Dim SelectedFullPath As String

        ' Server sectors can never be renamed. SectorAtom names need the user's CanModifySInfo
        ' flag to be anything other than "F".
        If CurrentSectorList = "SectorServer" Then
            MessageBox.Show("User cannot Change SectorServer Names!", "", MessageBoxButtons.OK, MessageBoxIcon.Warning, MessageBoxDefaultButton.Button1, MessageBoxOptions.ServiceNotification)
            Exit Sub
        End If

        If CurrentSectorList = "SectorAtom" Then
            If User.CanModifySInfo = "F" Then
                MessageBox.Show("No Authority to Change SectorAtom Names!", "", MessageBoxButtons.OK, MessageBoxIcon.Warning, MessageBoxDefaultButton.Button1, MessageBoxOptions.ServiceNotification)
                Exit Sub
            End If
        End If

        MyTreeView = CType(ContextMenu_TreeView.SourceControl, TreeView)
        With MyTreeView

            AddNode = .SelectedNode
            If AddNode Is Nothing Then Exit Sub
            SelectedFullPath = .SelectedNode.FullPath
            Me.OldSectorName = SelectedFullPath
            .LabelEdit = True
            AddNode.BeginEdit() 'Force Label Edit on the Selected Node
            .LabelEdit = True

        End With

    End Sub

    ''' <summary>
    ''' Deletes the selected sector after the same permission checks as rename: the grid's symbols
    ''' are removed from it, its name is removed from file, then the node goes.
    ''' </summary>
    Private Sub DeleteSectorToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles DeleteSectorToolStripMenuItem.Click

        Dim MyTreeView As TreeView
        Dim ControlName As String
        Dim ctrNameList() As String '取click action call 的 control name 用以下一句取 服务器区分 CA US
        Dim row As DataGridViewRow
        Dim Sec_ColNum As Integer
        Dim Symbol As String

        If CurrentSectorList = "SectorServer" Then
            MessageBox.Show("User cannot Change SectorServer Names!")
            Exit Sub
        End If
        If CurrentSectorList = "SectorAtom" Then
            If User.CanModifySInfo = "F" Then
                MessageBox.Show("No Authority to Change SectorAtom Names!")
                Exit Sub
            End If
        End If

        MyTreeView = CType(ContextMenu_TreeView.SourceControl, TreeView)
        With MyTreeView
            If .SelectedNode Is Nothing Then
            Else
                ControlName = .SelectedNode.FullPath.Trim
                Me.OldSectorName = ControlName
                ctrNameList = Split(MyTreeView.Name, "_")

                Sec_ColNum = Get_ColumnNum("Symbol", Dgv_Sector)
                ' The symbols come from the grid, which holds whatever sector was last loaded by a
                ' node click.
                For Each row In Dgv_Sector.Rows
                    Symbol = GetCellContentInDgvRow(Dgv_Sector, row.Index, "Symbol", Sec_ColNum)
                    DelSymbolFromSector(Symbol, CurrentSectorList, Me.OldSectorName, CurrentSectorFile)   'Del Ticker from SectorFullPath
                Next
                ' An empty new name tells the save routine to delete the old name instead of
                ' renaming it.
                SaveSectorUserNameToFile(ControlName, "", CurrentSectorList)  'Delete TreeNode Name From File
                ' The node is removed only after its path has been used for the file updates,
                ' because FullPath is read from the node.
                .SelectedNode.Remove()
                If CurrentSectorList = "SectorAtom" Then
                    SectorAtomList.Remove(Me.OldSectorName)
                End If

            End If
        End With


    End Sub


    ''' <summary>
    ''' Switches the tree to another sector source. Events fired before initialization finishes are
    ''' ignored.
    ''' </summary>
    Private Sub Cmb_WatchListSector_SelectedIndexChanged(sender As Object, e As EventArgs) Handles Cmb_WatchListSector.SelectedIndexChanged
        If InitializeFinished Then
            Dgv_Sector.Rows.Clear()

            Select Case Cmb_WatchListSector.Text
                Case "WatchList"
                    CurrentSectorList = "WatchList"
                    CurrentSectorFile = WatchList.WatchListFile
                    LoadSectorUserNames("WatchList", PublicVar_C.Panel_WatchList.TreeView_SectorUser)

                Case "SectorUser"
                    CurrentSectorList = "SectorUser"
                    CurrentSectorFile = DataDir_C & "\Sector\SectorUser.txt"
                    LoadSectorUserNames("SectorUser", PublicVar_C.Panel_WatchList.TreeView_SectorUser)

                Case "SectorAtom"
                    CurrentSectorList = "SectorAtom"
                    CurrentSectorFile = ""
                    LoadServerSectors(SectorAtomList)

                Case "ServerSector_CA"
                    ' Both server markets map to the single mode SectorServer, which is what the
                    ' rename and delete guards check.
                    CurrentSectorList = "SectorServer"
                    CurrentSectorFile = ""
                    LoadServerSectors(SectorServerList_CA)

                Case "ServerSector_US"
                    CurrentSectorList = "SectorServer"
                    CurrentSectorFile = ""
                    LoadServerSectors(SectorServerList_US)

                Case "FromExtAtomFile"
                    CurrentSectorList = "ExtAtomFile"
                    OpenFileDialog1.Filter = "All Files (*.csv;*.txt)|*.csv;*.txt"
                    OpenFileDialog1.InitialDirectory = DataDir_C & "\WatchList\ExtFile"
                    ' If the file dialog is cancelled, the mode has already changed but
                    ' CurrentSectorFile keeps its previous value and the tree is not reloaded.
                    If OpenFileDialog1.ShowDialog = Windows.Forms.DialogResult.OK Then
                        CurrentSectorFile = OpenFileDialog1.FileName
                        LoadSectorUserNames("ByFile", PublicVar_C.Panel_WatchList.TreeView_SectorUser)
                    End If


                Case "FromExtFile"
                    CurrentSectorList = "ExtFile"
                    OpenFileDialog1.Filter = "All Files (*.csv;*.txt)|*.csv;*.txt"
                    OpenFileDialog1.InitialDirectory = DataDir_C & "\WatchList\ExtFile"
                    If OpenFileDialog1.ShowDialog = Windows.Forms.DialogResult.OK Then
                        CurrentSectorFile = OpenFileDialog1.FileName
                        LoadWatchListFromExtFile(CurrentSectorFile)
                    End If

            End Select
            ' The thread culture is set right before Sort, so the name comparison follows that
            ' culture, and it stays set on this thread afterwards.
            Thread.CurrentThread.CurrentCulture = New CultureInfo("zh-cn")
            PublicVar_C.Panel_WatchList.TreeView_SectorUser.Sort()
        End If

    End Sub


    Private Sub TreeView_SectorUser_DrawNode(sender As Object, e As DrawTreeNodeEventArgs) Handles TreeView_SectorUser.DrawNode
        ' With OwnerDrawAll set in Load, this hands every node back to the system's default
        ' drawing.
        e.DrawDefault = True
    End Sub

    Private Sub TreeView_SectorUser_AfterSelect(sender As Object, e As TreeViewEventArgs) Handles TreeView_SectorUser.AfterSelect
    End Sub

#End Region


    Private Sub SplitContainer_SectorUser_Panel2_Paint(sender As Object, e As PaintEventArgs)

    End Sub

    ''' <summary>
    ''' Moves the panel between the separate watch-list window and the main form's panel. The button
    ''' tag ("M" or "S") and its pin image show which host is active.
    ''' </summary>
    Private Sub Btn_ChangeParentWindow_Click(sender As Object, e As EventArgs) Handles Btn_ChangeParentWindow.Click
        If Not SeparateWindow Then
            SeparateWindow = True
            Btn_ChangeParentWindow.Tag = "M"
            Btn_ChangeParentWindow.BackgroundImage = PublicVar_C.Img_Pin
            ' The panel is re-parented, not copied, so the same grid and tree keep their state in
            ' either window.
            Me.Parent = Frm_WatchList
            Me.Dock = DockStyle.Fill
            Frm_WatchList.Visible = True
            Frm_WatchList.BringToFront()

        Else
            SeparateWindow = False
            Btn_ChangeParentWindow.Tag = "S"
            Btn_ChangeParentWindow.BackgroundImage = PublicVar_C.Img_UnPin
            Me.Parent = MainForm_ATM.Panel_Main
            Me.Dock = DockStyle.Fill
            Me.BringToFront()
            Frm_WatchList.Visible = False
            MainForm_ATM.BringToFront()
        End If

    End Sub

    ''' <summary>
    ''' Adds the waiting symbol to the selected sector, then resets the pending symbol and hides
    ''' both buttons.
    ''' </summary>
    Private Sub Btn_AddToWatchList_OK_Click(sender As Object, e As EventArgs) Handles Btn_AddToWatchList_OK.Click
        If Symbol_AddToWatchList IsNot Nothing Then
            If Symbol_AddToWatchList.Length > 0 Then
                ' With no sector selected this returns before the reset, so the symbol and buttons
                ' remain and the user can select a node and press OK again.
                If PublicVar_C.Panel_WatchList.TreeView_SectorUser.SelectedNode Is Nothing Then Exit Sub
                Dim SelectedSector As String = Trim(Replace(PublicVar_C.Panel_WatchList.TreeView_SectorUser.SelectedNode.FullPath, vbNewLine, ""))
                AddSymbolToSelectedSector(PublicVar_C.Panel_WatchList.Dgv_Sector, Symbol_AddToWatchList, SelectedSector)
            End If
        End If

        Symbol_AddToWatchList = ""
        Btn_AddToWatchList_Cancel.Visible = False
        Btn_AddToWatchList_OK.Visible = False
    End Sub

    Private Sub Btn_AddToWatchList_Cancel_Click(sender As Object, e As EventArgs) Handles Btn_AddToWatchList_Cancel.Click
        Symbol_AddToWatchList = ""
        Btn_AddToWatchList_Cancel.Visible = False
        Btn_AddToWatchList_OK.Visible = False
    End Sub

    ''' <summary>
    ''' Hides the separate window when the panel is shown there; otherwise it hides the panel inside
    ''' the main form.
    ''' </summary>
    Private Sub Btn_ClosePanelWatchList_Click(sender As Object, e As EventArgs) Handles Btn_ClosePanelWatchList.Click
        If Frm_WatchList.Visible Then
            Frm_WatchList.Visible = False
        Else
            Me.Visible = False
        End If
    End Sub

    Private Sub SplitContainer_SectorUser_SplitterMoved(sender As Object, e As SplitterEventArgs) Handles SplitContainer_SectorUser.SplitterMoved

    End Sub
End Class
