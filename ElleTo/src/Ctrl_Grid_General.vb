' Shows securities in one DataGridView (MyDgv) and handles the mouse, menu, drag-drop, scroll and
' resize events for it, passing most of the work to shared helpers and shared state. The grid's
' Tag string sets its behaviour: a tag ending in "_AH" uses the extended change fields, a tag
' containing "Mix" counts how often a security arrives, a tag containing "_Alert_" skips the
' scroll-driven timer, and only "Dgv_WatchListOrSector" allows adding and deleting symbols.
' PutSecInDgvGeneral builds and styles each row. Scroll and resize events restart a main-form
' timer, and the Scrolled flag, set on the first scroll event and cleared by this control's timer,
' stops new rows from pulling the view back to the top.
Imports System.Drawing.Drawing2D
Imports System.Windows.Forms

Imports System.Security.Cryptography
Imports CSharpAPI_Lib

Public Class Ctrl_Grid_General
    ''' <summary>
    ''' Set by the first Scroll event and cleared when Timer_ScrollBar_GridGeneral ticks. While it
    ''' is True, PutSecInDgvGeneral does not reset the first displayed row, and further Scroll
    ''' events do not rebuild the list of displayed symbols.
    ''' </summary>
    Public Property Scrolled As Boolean
    Public Property MouseDn As Boolean
    Sub New()
        ' This call is required by the designer.
        InitializeComponent()
        ' Add any initialization after the InitializeComponent() call.

        Ctrl_AccountInfo.DBufferDataGridView(MyDgv, True)
        ' Built-in cell tooltips are turned off because CellMouseMove stores the cell text in
        ' ToolTip_Text and shows it later through a main-form timer.
        MyDgv.ShowCellToolTips = False

        SetDgvColWidth(MyDgv)

    End Sub
    ''' <summary>
    ''' Design widths are multiplied by MySetting.ScreenRatio and stored as whole pixels; for
    ''' example, a ratio of 1.5 makes the symbol column 105 pixels wide.
    ''' </summary>
    Private Sub SetDgvColWidth(ByRef Dgv As DataGridView)
        Dgv.Columns("Col_Symbol").Width = 70 * MySetting.ScreenRatio
        Dgv.Columns("Col_AlertPrice").Width = 55 * MySetting.ScreenRatio
        Dgv.Columns("Col_AlertTime").Width = 75 * MySetting.ScreenRatio
    End Sub
    ''' <summary>
    ''' Switches the grid to the alert layout: it shows the alert columns, hides the price, change
    ''' and volume columns, and hides the add and delete symbol menu items. The logo column follows
    ''' User.ShowCompanyLogo.
    ''' </summary>
    Public Sub Ini_AlertGridColMenuVisibility()

        Col_AlertType.Visible = True
        Col_AlertDetail.Visible = True
        Col_AlertPrice.Visible = True
        Col_AlertTime.Visible = True
        If User.ShowCompanyLogo Then
            Col_CompanyLogo.Visible = True
        Else
            Col_CompanyLogo.Visible = False
        End If

        Col_Chg.Visible = False
        Col_PctChg.Visible = False
        Col_LastPrice.Visible = False
        Col_Volume.Visible = False
        Menu_AddSymbol.Visible = False
        Menu_DeleteSymbol.Visible = False

    End Sub
    
    ''' <summary>
    ''' Formatting is done entirely by the shared GridCellFormatting, which gets the event args.
    ''' </summary>
    Private Sub Grid_CellFormatting(sender As Object, e As System.Windows.Forms.DataGridViewCellFormattingEventArgs) Handles MyDgv.CellFormatting

        GridCellFormatting(e)


    End Sub
    ''' <summary>
    ''' Sorting is passed to GridSortByVal, so every column is compared by that shared routine and
    ''' not by the grid's default text comparison.
    ''' </summary>
    Private Sub Grid_SortCompare(sender As Object, e As System.Windows.Forms.DataGridViewSortCompareEventArgs) Handles MyDgv.SortCompare

        GridSortByVal(e)

    End Sub
    ''' <summary>
    ''' A click first selects the clicked row. In the News column, a left click asks for the news
    ''' content and a middle click opens the link in a browser. In any other column, a left click
    ''' resets the row's alarm and shows the row in the detail form.
    ''' </summary>
    Private Sub Grid_CellMouseClick(sender As Object, e As DataGridViewCellMouseEventArgs) Handles MyDgv.CellMouseClick

        Dim NewsLink As String = ""
        Dim NewsTitle As String = ""
        Dim MyRowIndex = e.RowIndex
        ' Header clicks report a row index of -1 and are ignored.
        If MyRowIndex < 0 Then Exit Sub

        Dim IsInNewsLink As Integer
        Dim ColNumSym As Integer
        Dim MyRowNum As Integer
        Dim AlertLinkFound As Boolean
        Dim LoopShowDgvName As String

        MyDgv.Rows(MyRowIndex).Selected = True
        ' A right click stops here, after the row is selected, so the context menu works on the
        ' clicked row.
        If e.Button = Windows.Forms.MouseButtons.Right Then Exit Sub
        ' Records this grid, its symbol column and the clicked row as the current loop-show target
        ' in shared state.
        CurrentDgv_LoopShow = MyDgv
        LoopShowDgvName = CurrentDgv_LoopShow.Name
        LoopShowListSymbolCol = Get_ColumnNum("Symbol", CurrentDgv_LoopShow)
        LoopShow_RowIndex = MyRowIndex
        CurrentDgv_LoopShow.Rows(e.RowIndex).Selected = True

        Dim SecAbr As String = ""

        SecAbr = GetCellContentInDgvRow(MyDgv, MyRowIndex, "Symbol")

        IsInNewsLink = Get_ColumnNum("News", MyDgv)
        If e.ColumnIndex = IsInNewsLink Then
            ColNumSym = Get_ColumnNum("NewsLink", MyDgv)
            MyRowNum = e.RowIndex
            ' A column index of 0 is treated as no NewsLink column.
            If ColNumSym > 0 Then
                If MyDgv(ColNumSym, MyRowNum).Value IsNot Nothing Then

                    NewsLink = MyDgv(ColNumSym, MyRowNum).Value.ToString

                    If NewsLink.Length > 0 Then
                        AlertLinkFound = True
                        ' The title comes from Col_News first and falls back to Col_AlertDetail.
                        If MyDgv("Col_News", MyRowNum).Value IsNot Nothing Then
                            NewsTitle = MyDgv("Col_News", MyRowNum).Value.ToString
                        ElseIf MyDgv("Col_AlertDetail", MyRowNum).Value IsNot Nothing Then
                            NewsTitle = MyDgv("Col_AlertDetail", MyRowNum).Value.ToString
                        End If
                    End If

                End If

            End If
            ' When the row holds no usable link, the link and title come from the security's
            ' LatestNews.
            If (Not AlertLinkFound) Then
                Dim MySec As SecurityClass
                MySec = GetSecurityFromSymbol(SecAbr, False)
                NewsLink = MySec.LatestNews.NewsLink
                NewsTitle = MySec.LatestNews.NewsTitle
            End If
            ' Symbols carry a two-letter exchange prefix and a dot, so "US.ABC" passes and sends
            ' "US" as the exchange argument.
            If SecAbr.Length > 3 Then
                If e.Button = Windows.Forms.MouseButtons.Left Then  ' Details
                    NewsProcess.ReqNewsContent(MyDgv.Tag.ToString(), NewsTitle, NewsLink, SecAbr.Substring(0, 2))

                ElseIf e.Button = Windows.Forms.MouseButtons.Middle Then    ' Link
                    Dim NewsUri As Uri = Nothing
                    ' Only absolute http or https addresses are opened; empty, relative or
                    ' other-scheme strings do nothing.
                    If NewsLink.Length > 0 AndAlso Uri.TryCreate(NewsLink, UriKind.Absolute, NewsUri) AndAlso
                        (NewsUri.Scheme = Uri.UriSchemeHttp OrElse NewsUri.Scheme = Uri.UriSchemeHttps) Then
                        System.Diagnostics.Process.Start("explorer.exe", NewsUri.AbsoluteUri)
                    End If
                End If

            End If

        Else

            If e.Button = Windows.Forms.MouseButtons.Left Then  ' Details
                ' The alarm is reset before the detail form is filled.
                Call ResetSelectedAlarmInGrid(MyDgv)
                Call ShowGridSelectedInDetailFrm(MyDgv, MyRowIndex, 0)

            End If
        End If

    End Sub
    ''' <summary>
    ''' Sets DragDropMouseDn so that CellMouseMove takes the drag path until CellMouseUp clears the
    ''' flag. GridMouseDown also gets the context menu and the screen position of the pointer.
    ''' </summary>
    Private Sub Grid_CellMouseDown(sender As Object, e As DataGridViewCellMouseEventArgs) Handles MyDgv.CellMouseDown
        CurrentDgv_Mouse = MyDgv

        DragDropMouseDn = True
        GridMouseDown(MyDgv, e, DragDropMouseDn, ContextMenu_GridGeneral, MousePosition.X, MousePosition.Y)
    End Sub

    Private Sub Grid_CellMouseUp(sender As Object, e As DataGridViewCellMouseEventArgs) _
        Handles MyDgv.CellMouseUp
        DragDropMouseDn = False
    End Sub

    Private Sub Grid_CellPainting(sender As Object, e As DataGridViewCellPaintingEventArgs) _
       Handles MyDgv.CellPainting

        ' Custom cell painting with white and gray as the two colours.
        ProcessDgvCellPainting(MyDgv, e, Color.White, Color.Gray)
    End Sub

    Private Sub Grid_CellMouseMove(sender As Object, e As DataGridViewCellMouseEventArgs) Handles MyDgv.CellMouseMove
        ' While a mouse button is held down, moving only gets the dragged symbol and does none of
        ' the hover work.
        If DragDropMouseDn Then
            DgvDrgDropGetSymbol(sender, e, DragDropMouseDn)
            Exit Sub
        End If

        ' MouseEnterCell limits the hover work to once per cell entry; CellMouseLeave clears it.
        ' The flag is set before the FrmsReady check, so a cell entered while the forms are not
        ' ready stays quiet until the pointer leaves it.
        If MouseEnterCell Then Exit Sub
        MouseEnterCell = True

        Dim SenderDgv As DataGridView
        Dim ColNumSymbol As Integer
        Dim MyText As String
        SenderDgv = sender
        If Not User.FrmsReady Then Exit Sub
        ' Outside the cells the hovered symbol is cleared, so the add-to-watch-list and
        ' add-to-sector menu items have nothing to act on.
        If e.ColumnIndex < 0 Or e.RowIndex < 0 Then
            ChartAbrSymbol = ""
            Exit Sub
        End If

        ColNumSymbol = Get_ColumnNum("Symbol", MyDgv)

        MyText = GetCellContentInDgvRow(MyDgv, e.RowIndex, "Symbol")
        ChartAbrSymbol = MyText
        ChartAbrRowIndex = e.RowIndex
        ChartAbrColSymbol = ColNumSymbol
        ' Over the symbol column, the chart thumbnail and the detail form show the hovered
        ' security. Elsewhere, an already visible thumbnail is only brought to the front.
        If e.ColumnIndex = ColNumSymbol Then
            Call MoveMouseToShowChartAbr(SenderDgv, ChartAbrRowIndex, ColNumSymbol, ColNumSymbol)

            Call MoveMouseToShowSecInFormDetail(SenderDgv, e.RowIndex, e.ColumnIndex, ColNumSymbol)

        Else
            Dim Mouse_P As Point
            Mouse_P = MyDgv.PointToClient(MousePosition)
            If Frm_Chart_Abr.Visible Then
                Frm_Chart_Abr.BringToFront()
            End If
        End If

        ' The tooltip is not shown here. The text is stored and the main form's delay timer shows
        ' it later.
        If Not SenderDgv(e.ColumnIndex, e.RowIndex) Is Nothing Then
            If SenderDgv(e.ColumnIndex, e.RowIndex).Value IsNot Nothing Then
                ToolTip_Text = SenderDgv(e.ColumnIndex, e.RowIndex).Value.ToString
                MainForm_ATM.Timer_DelayToShowToolTip.Enabled = True
            End If
        End If

    End Sub
    Private Sub MyDgv_MouseHover(sender As Object, e As EventArgs) Handles MyDgv.MouseHover

    End Sub

    Private Sub Grid_CellMouseEnter(sender As Object, e As DataGridViewCellEventArgs) Handles MyDgv.CellMouseEnter

    End Sub
    ''' <summary>
    ''' One handler serves all ten menu items. The item's name tells ShowMouseRowInDetailForm which
    ''' window to use, and SourceControl gives the grid that opened the context menu.
    ''' </summary>
    Private Sub Menu_ShowInWindows_1_Click(sender As Object, e As EventArgs) Handles Menu_ShowInWindows_1.Click, Menu_ShowInWindows_10.Click, Menu_ShowInWindows_9.Click, Menu_ShowInWindows_8.Click, Menu_ShowInWindows_7.Click, Menu_ShowInWindows_6.Click, Menu_ShowInWindows_5.Click, Menu_ShowInWindows_4.Click, Menu_ShowInWindows_3.Click, Menu_ShowInWindows_2.Click

        Dim MySender As String = CType(sender, ToolStripMenuItem).Name
        Call ShowMouseRowInDetailForm(MySender, CType(Me.ContextMenu_GridGeneral.SourceControl, DataGridView))

    End Sub

    Private Sub MyDgv_CellMouseLeave(sender As Object, e As DataGridViewCellEventArgs) Handles MyDgv.CellMouseLeave
        ' Clearing the flag lets the next cell entry run the hover logic again. The tooltip is
        ' hidden at once, while the thumbnail is hidden after a delay.
        MouseEnterCell = False
        HideToolTip()
        DelayToHideChartAbr()
    End Sub

    Private Sub KeepThumbnailToolStripMenuItem_Click(sender As Object, e As EventArgs)
        ChartAbrShow = True

    End Sub
    Private Sub Menu_ResetSelectedAlert_Click(sender As Object, e As EventArgs) Handles Menu_ResetSelectedAlert.Click

        ' The grid comes from the context menu's SourceControl, so the reset applies to the grid
        ' that was right-clicked.
        ResetSelectedAlarmInGrid(CType(Me.ContextMenu_GridGeneral.SourceControl, DataGridView))

    End Sub
    Private Sub Menu_ResetAllAlerts_Click(sender As Object, e As EventArgs) Handles Menu_ResetAllAlerts.Click
        ResetAllAlarmsInGrid(CType(Me.ContextMenu_GridGeneral.SourceControl, DataGridView))

    End Sub
    ''' <summary>
    ''' One-shot: the tick ends the scroll period by clearing Scrolled and turns its own timer off.
    ''' </summary>
    Private Sub Timer_ScrollBar_GridGeneral_Tick(sender As Object, e As EventArgs) Handles Timer_ScrollBar_GridGeneral.Tick

        Scrolled = False
        Timer_ScrollBar_GridGeneral.Enabled = False

    End Sub
    ''' <summary>
    ''' Adds a typed symbol to the tree node selected in the user sector panel, after checking and
    ''' normalising it. Nothing happens without a selected node.
    ''' </summary>
    Private Sub Menu_AddSymbol_Click(sender As Object, e As EventArgs) Handles Menu_AddSymbol.Click
        Dim MySymbol As String
        Dim MyDgv As DataGridView
        Dim MyListName As String
        MyDgv = CType(Me.ContextMenu_GridGeneral.SourceControl, Windows.Forms.DataGridView)
        If Panel_WatchList.TreeView_SectorUser.SelectedNode Is Nothing Then Exit Sub
        MyListName = Trim(Replace(Panel_WatchList.TreeView_SectorUser.SelectedNode.FullPath, vbCrLf, ""))

        dlgAddSymbolToSector.ShowDialog()

        dlgAddSymbolToSector.ActiveControl = dlgAddSymbolToSector.txt_AddSymbol
        dlgAddSymbolToSector.txt_AddSymbol.Focus()
        If dlgAddSymbolToSector.DialogResult = DialogResult.OK Then
            MySymbol = dlgAddSymbolToSector.txt_AddSymbol.Text.Trim
            ' The text box is cleared so the next time the dialog opens it starts empty.
            dlgAddSymbolToSector.txt_AddSymbol.Clear()
            If MySymbol IsNot Nothing AndAlso MySymbol.Length > 0 Then

                ' A comma is rejected.
                If InStr(MySymbol, ",") > 0 Then
                    MessageBox.Show("Symbol is invalid!")

                    Exit Sub
                ElseIf MySymbol.Length <= 3 OrElse (MySymbol.Length = 4 AndAlso MySymbol.StartsWith(".")) Then  'Include 3 letter symbol
                    MySymbol = MySymbol.Replace(".", "")
                    MySymbol = "US." & MySymbol
                    ' .XXX => US.XXX
                Else
                    ' Longer input without a dot in third place is treated as unprefixed, so
                    ' "ABCD" becomes "US.ABCD" while "CA.XYZ" stays as it is.
                    If Mid(MySymbol, 3, 1) <> "." Then
                        MySymbol = "US." & MySymbol
                    End If
                End If
                ' The 200-row limit is checked only when the normalised symbol starts with "CA.".
                If MyDgv.Rows.Count >= 200 AndAlso MySymbol.Substring(0, 3) = "CA." Then
                    MessageBox.Show("Too many symbols(200) in the list!" & vbCrLf _
                                    & "Please delete some symbols or create or use another watch list!")

                    Exit Sub

                End If

                ' The symbol is added only when the grid's Tag is exactly "Dgv_WatchListOrSector".
                If MyDgv.Tag = "Dgv_WatchListOrSector" Then
                    MyListName = Trim(Replace(Panel_WatchList.TreeView_SectorUser.SelectedNode.FullPath, vbCrLf, ""))

                    Call AddSymbolToSelectedSector(MyDgv, MySymbol, MyListName)

                End If

            End If

        End If

    End Sub

    ''' <summary>
    ''' Refuses deletion from server sectors, and from SectorAtom when User.CanModifySInfo is "F".
    ''' It then removes every selected row from the grid and from the sector storage.
    ''' </summary>
    Private Sub Menu_DeleteSymbol_Click(sender As Object, e As EventArgs) Handles Menu_DeleteSymbol.Click

        If CurrentSectorList = "SectorServer" Then
            MessageBox.Show("User cannot Delete Symbol from a Server Sector!", "",
                            MessageBoxButtons.OK, MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button1,
                            MessageBoxOptions.ServiceNotification)
            Exit Sub
        ElseIf CurrentSectorList = "SectorAtom" Then
            If User.CanModifySInfo = "F" Then

                MessageBox.Show("No Authority to Delete Symbol from SectorAtom!", "",
                            MessageBoxButtons.OK, MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button1,
                            MessageBoxOptions.ServiceNotification)
                Exit Sub
            End If
        Else

        End If

        If MyDgv.Tag = "Dgv_WatchListOrSector" Then

            Dim MySectorName As String
            Dim MySecAbr As String
            Dim MyFileName As String

            If Panel_WatchList.TreeView_SectorUser.SelectedNode Is Nothing Then Exit Sub
            MySectorName = Trim(Replace(Panel_WatchList.TreeView_SectorUser.SelectedNode.FullPath, vbCrLf, ""))

            Dim ColNumSym As Integer = Get_ColumnNum("Symbol", MyDgv)
            ' The symbol is read before Remove, because a removed row no longer has its grid
            ' index.
            For Each row As DataGridViewRow In MyDgv.SelectedRows
                If Not row.IsNewRow And row.Index >= 0 Then
                    MySecAbr = GetCellContentInDgvRow(MyDgv, row.Index, "Symbol", ColNumSym)

                    MyDgv.Rows.Remove(row)
                    Call DelSymbolFromSector(MySecAbr, CurrentSectorList, MySectorName, CurrentSectorFile)
                    MyFileName = MyDgv.Tag.ToString
                    ' After the symbol leaves the sector, L1_C.TryCancelL1Data is called with the
                    ' symbol, the grid's Tag and 3.
                    L1_C.TryCancelL1Data(MySecAbr, MyFileName, 3)
                End If


            Next
        End If

    End Sub

    Private Sub MyDgv_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles MyDgv.CellContentClick
    End Sub

    Private Sub MyDgv_DragEnter(sender As Object, e As DragEventArgs) Handles MyDgv.DragEnter
        ' Only text drops are accepted, and only as a copy.
        If (e.Data.GetDataPresent(DataFormats.Text)) Then
            e.Effect = DragDropEffects.Copy
        Else
            e.Effect = DragDropEffects.None
        End If

    End Sub

    ''' <summary>
    ''' The dropped text is added as it stands to the selected user sector node, without the comma
    ''' check or "US." prefixing done by Menu_AddSymbol and without checking the grid's Tag.
    ''' </summary>
    Private Sub MyDgv_DragDrop(sender As Object, e As DragEventArgs) Handles MyDgv.DragDrop
        Dim DragSymbol As String
        Dim MyListName As String
        Dim SenderDgv As DataGridView

        DragSymbol = e.Data.GetData(DataFormats.Text).ToString

        If DragSymbol Is Nothing Then Exit Sub
        If DragSymbol.Length > 0 Then
            If Panel_WatchList.TreeView_SectorUser.SelectedNode Is Nothing Then Exit Sub
            MyListName = Trim(Replace(Panel_WatchList.TreeView_SectorUser.SelectedNode.FullPath, vbCrLf, ""))
            SenderDgv = sender
            Call AddSymbolToSelectedSector(MyDgv, DragSymbol, MyListName)
        End If


    End Sub

    Private Sub Ctrl_Grid_General_Load(sender As Object, e As EventArgs) Handles Me.Load

    End Sub
    ''' <summary>
    ''' An AddInsert of 0 appends a row and 1 inserts one at RowNum; any other value adds nothing
    ''' and restyles the row already at RowNum. The value array must follow the grid's column order.
    ''' </summary>
    Public Sub PutSecInDgvGeneral(ByRef mSecurity As SecurityClass, AddInsert As Integer, RowNum As Integer, AlertType As String, AlertDetail As String, AlertPrice As String, AlertTime As String, RowVisible As Boolean, AlertViewed As Boolean)


        Dim MyChgFormat As String = ""
        Dim MyChgPctFormat As String = ""
        Dim MySizeFormat As String = ""
        Dim MyFileName As String = MyDgv.Tag.ToString
        Dim IsBeforeAfter As Boolean

        ' A Tag ending in "_AH" selects Change_Ext and ChgPct_Ext. Tags of three characters or
        ' fewer keep the normal fields.
        If MyFileName.Length > 3 Then
            If MyFileName.Substring(MyFileName.Length - 3, 3) = "_AH" Then
                IsBeforeAfter = True
            Else
                IsBeforeAfter = False
            End If
        End If
        Dim RowColor As Color
        With mSecurity
            If IsBeforeAfter Then
                MyChgFormat = FormatPrice(.Change_Ext.ToString)
                MyChgPctFormat = Format(mSecurity.ChgPct_Ext, "0.0") & "%"
                ' Volume is shown in thousands, so 1,234,567 becomes "1,235".
                MySizeFormat = Format(.Volume / 1000, "##,##0")
                ' Price, change and percent text is light green for a rise, red for a fall and
                ' white when unchanged.
                If .Change_Ext > 0 Then
                    RowColor = Color.LightGreen
                ElseIf .Change_Ext < 0 Then
                    RowColor = Color.Red
                Else
                    RowColor = Color.White
                End If
            Else
                MyChgFormat = FormatPrice(.Change.ToString)
                MyChgPctFormat = Format(.ChgPct, "0.0") & "%"
                MySizeFormat = Format(.Volume / 1000, "##,##0")
                If .Change > 0 Then
                    RowColor = Color.LightGreen
                ElseIf .Change < 0 Then
                    RowColor = Color.Red
                Else
                    RowColor = Color.White
                End If

            End If
            ' VolFSRatio is Volume divided by FS, and is recomputed only when FS is positive;
            ' otherwise the earlier value is shown.
            If .FS > 0 Then .VolFSRatio = .Volume / .FS

            Dim MySectorS As String = GetSectorS(mSecurity)
            Dim MyCompanyName As String = ""
            If .CompanyName IsNot Nothing Then
                ' "^^" is replaced before "^", so "A^^B" becomes "A,B" and not "A,,B".
                MyCompanyName = .CompanyName.Replace("^^", ",").Replace("^", ",")
            Else
                MyCompanyName = ""
            End If


            Dim ExChangeFlag As String
            Dim FlagImage As Image
            Dim SymbolBackColor As Color
            ExChangeFlag = mSecurity.ExChange
            ' Any exchange other than "CA" gets the US flag and the US symbol colour.
            If ExChangeFlag = "CA" Then
                FlagImage = Flag_CA
                SymbolBackColor = Color.FromArgb(255, 255, 225, 225)
            ElseIf ExChangeFlag = "US" Then
                FlagImage = Flag_US
                SymbolBackColor = Color.FromArgb(255, 225, 225, 255)
            Else
                FlagImage = Flag_US
                SymbolBackColor = Color.FromArgb(255, 225, 225, 255)
            End If

            Dim LogoImage As Image
            ' A logo is used only for US securities with a matching PNG under DataDir_C\PIC\LOGO.
            ' It is copied into a new Bitmap and the loaded image is disposed by Using, so the
            ' file is not kept locked. Otherwise a blank image is used, or no image when logos are
            ' turned off.
            If User.ShowCompanyLogo Then
                If ExChangeFlag = "US" AndAlso
                            IO.File.Exists(PublicVar_C.DataDir_C & "\PIC\LOGO\" & .TickerShort & ".png") Then

                    Using LogoFileImage As Image = Image.FromFile(PublicVar_C.DataDir_C & "\PIC\LOGO\" & .TickerShort & ".png")
                        LogoImage = New Bitmap(LogoFileImage)
                    End Using


                Else


                    LogoImage = PublicVar_C.Img_Blanc
                End If
            Else
                LogoImage = Nothing

            End If
            If ExChangeFlag = "US" And AlertType = "News" Then
                iiii = 1
            End If
            ' User notes come first and server notes follow after a comma. Line breaks are then
            ' turned into spaces so the notes fit on one cell line.
            Dim Notes As String = ""
            If .UserNotes IsNot Nothing AndAlso .UserNotes.Length > 0 Then
                Notes = .UserNotes
                If .ServerNotes IsNot Nothing AndAlso .ServerNotes.Length > 0 Then
                    Notes = Notes & "," & mSecurity.ServerNotes
                End If
            Else
                If .ServerNotes IsNot Nothing AndAlso .ServerNotes.Length > 0 Then
                    Notes = mSecurity.ServerNotes
                End If
            End If
            Notes = Notes.Replace(vbCrLf, " ")
            If AddInsert = 0 Then
                ' The symbol cell holds the symbol and the company name separated by a line break,
                ' which is why Menu_EditSecInfo cuts the text at the first line break.
                MyDgv.Rows.Add(New Object() {FlagImage, .Symbol & vbCrLf & MyCompanyName,
                                         LogoImage, AlertType, AlertDetail,
                                         "", "", "",
                                         GetInsiderVolStr(mSecurity), AlertPrice, AlertTime,
                                         FormatPrice(mSecurity.LastPrice.ToString), MyChgFormat, MyChgPctFormat, MySizeFormat,
                                         Format(.VolFSRatio, "0.00"),
                                         FormatSectorU(.SectorUser), MySectorS,
                                         Format(mSecurity.OS / 1000000, "0.0"),
                                         Format(mSecurity.FS / 1000000, "0.0"),
                                         Format(mSecurity.CashValueRatio, "0.0"), "$" & Format(mSecurity.Cash / 1000, "##,##0"),
                                         "$" & Format(mSecurity.Liabilities / 1000, "##,##0"),
                                         FormatPrice(mSecurity.CashValue.ToString), mSecurity.Earnings_Date, Notes, "NewsLink", .DDCompleted, .DDCompletedDate})
                ' RowNum now points at the appended row for the styling below.
                RowNum = MyDgv.Rows.Count - 1
            ElseIf AddInsert = 1 Then
                MyDgv.Rows.Insert(RowNum, New Object() {FlagImage, .Symbol & vbCrLf & MyCompanyName,
                                         LogoImage, AlertType, AlertDetail,
                                         "", "", "",
                                         GetInsiderVolStr(mSecurity), AlertPrice, AlertTime,
                                         FormatPrice(mSecurity.LastPrice.ToString), MyChgFormat, MyChgPctFormat, MySizeFormat,
                                         Format(.VolFSRatio, "0.00"),
                                         FormatSectorU(.SectorUser), MySectorS,
                                         Format(mSecurity.OS / 1000000, "0.0"),
                                         Format(mSecurity.FS / 1000000, "0.0"),
                                         Format(mSecurity.CashValueRatio, "0.0"), "$" & Format(mSecurity.Cash / 1000, "##,##0"),
                                         "$" & Format(mSecurity.Liabilities / 1000, "##,##0"),
                                         FormatPrice(mSecurity.CashValue.ToString), mSecurity.Earnings_Date, Notes, "NewsLink", .DDCompleted, .DDCompletedDate})
            End If

            With MyDgv
                .Rows(RowNum).Visible = RowVisible
                ' The view jumps back to the first row only when row 0 is visible and no scroll is
                ' in progress.
                If .Rows(RowNum).Visible AndAlso Not Scrolled AndAlso RowNum = 0 Then SetFirstDisplayedScrollingRow(MyDgv)
            End With
            ' In "Mix" grids the count goes up on each arrival, so a security's first unviewed
            ' arrival is coloured brown and later ones orange.
            If InStr(MyDgv.Tag, "Mix", CompareMethod.Text) > 0 Then
                .InAlertMixTimes += 1
                iiii = 1
            End If

            With MyDgv
                If Not AlertViewed Then
                    If InStr(MyDgv.Tag, "Mix", CompareMethod.Text) > 0 Then
                        If mSecurity.InAlertMixTimes > 1 Then
                            .Rows(RowNum).Cells("Col_Symbol").Style.BackColor = Color.Orange
                        Else
                            .Rows(RowNum).Cells("Col_Symbol").Style.BackColor = Color.Brown
                        End If
                    Else
                        .Rows(RowNum).Cells("Col_Symbol").Style.BackColor = Color.Brown
                    End If
                End If
                If AlertType = "News" Then
                    .Rows(RowNum).Cells("Col_AlertDetail").Style.Alignment = DataGridViewContentAlignment.MiddleLeft
                    .Rows(RowNum).Visible = RowVisible

                End If
            End With

            ' Only an insider volume that differs from its type's default gets the insider colour.
            If Not mSecurity.InsiderTopFilerVolume = Nothing Then
                MyDgv("Col_InsiderVol", RowNum).Style.ForeColor = GetInsiderVolColor(mSecurity)
            End If
            MyDgv("Col_LastPrice", RowNum).Style.ForeColor = RowColor
            MyDgv("Col_Chg", RowNum).Style.ForeColor = RowColor
            MyDgv("Col_PctChg", RowNum).Style.ForeColor = RowColor
            MyDgv("Col_Volume", RowNum).Style.ForeColor = Color.Yellow
            MyDgv("Col_Symbol", RowNum).Style.ForeColor = SymbolBackColor
            ' Col_CP is highlighted once CashValueRatio reaches 0.8.
            If mSecurity.CashValueRatio >= 0.8 Then
                MyDgv("Col_CP", RowNum).Style.BackColor = Color.Brown
            End If
            ' News and holding details are written only after the row exists at RowNum.
            Call ShowLastestNewsInGrid(RowNum, mSecurity, MyDgv)
            Call ShowHoldingAndOrderInAlertGrid(RowNum, mSecurity, MyDgv, "Both")





        End With

    End Sub
    ''' <summary>
    ''' The first scroll event rebuilds SymList_DgvCurrentDisplayed from the displayed rows whose
    ''' symbol is longer than three characters, then starts the one-shot timer. Later events skip
    ''' the rebuild until that timer clears Scrolled.
    ''' </summary>
    Private Sub MyDgv_Scroll(sender As Object, e As ScrollEventArgs) Handles MyDgv.Scroll

        Dim SecAbr As String
        Dim IsInSym As Integer = Get_ColumnNum("Symbol", MyDgv)
        If Not MainForm_ATM Is Nothing Then
            If Not Scrolled Then
                Scrolled = True
                SymList_DgvCurrentDisplayed.Clear()

                For Each WatchListRow As DataGridViewRow In MyDgv.Rows

                    If WatchListRow.Cells(IsInSym).Value IsNot Nothing Then
                        SecAbr = GetCellContentInDgvRow(MyDgv, WatchListRow.Index, "Symbol", IsInSym)
                        If SecAbr.Length > 3 AndAlso WatchListRow.Displayed Then
                            SymList_DgvCurrentDisplayed.Add(SecAbr)
                        End If
                    End If

                Next WatchListRow
                If Not Timer_ScrollBar_GridGeneral.Enabled Then
                    Timer_ScrollBar_GridGeneral.Enabled = True
                End If
            End If
            Dgv_Current = MyDgv
            ' Stop followed by Start restarts the countdown, so the main form's timer fires only
            ' once scrolling pauses. Grids whose Tag contains "_Alert_" skip it.
            If Dgv_Current.Tag IsNot Nothing AndAlso Not InStr(Dgv_Current.Tag.ToString, "_Alert_") > 0 Then
                If MainForm_ATM.Timer_GridScroll_ReqL1.Enabled Then
                    MainForm_ATM.Timer_GridScroll_ReqL1.Stop()
                    MainForm_ATM.Timer_GridScroll_ReqL1.Start()
                Else
                    MainForm_ATM.Timer_GridScroll_ReqL1.Start()
                End If
            Else
                iiii = 1
            End If


        End If
    End Sub

    Private Sub Menu_EditSecInfo_Click(sender As Object, e As EventArgs) Handles Menu_EditSecInfo.Click
        Dim ColNumSym As Integer
        Dim MySym As String
        Dim MyIndex As Integer
        ColNumSym = Get_ColumnNum("Symbol", MyDgv)
        ' The action works on the first selected row only.
        MySym = MyDgv.SelectedRows(0).Cells(ColNumSym).Value.ToString

        MyIndex = MySym.IndexOf(vbCrLf)
        ' Cuts off the company name that PutSecInDgvGeneral adds after the line break.
        If MyIndex > 0 Then MySym = MySym.Substring(0, MyIndex)

        Dim MyEditSec As SecurityClass = Nothing

        ' The security is passed as Nothing, leaving EditSecInfo to work from the symbol.
        Call EditSecInfo(MyEditSec, MySym)

    End Sub

    Private Sub Menu_SaveToCSVFileToolStrip_Click(sender As Object, e As EventArgs) _
        Handles Menu_SaveToCSVFile.Click
        Dim FullFileName As String

        ' The dialog opens in the saved-alerts folder with an empty file name, and the grid is
        ' saved to the chosen CSV file.
        With MainForm_ATM.SaveFileDialog1
            .Filter = "TXT Files (*.csv)|*.csv"
            .InitialDirectory = DataDir_C & "\Alerts\SavedFiles"
            .FileName = ""

            If .ShowDialog = DialogResult.OK Then
                FullFileName = .FileName


                SaveDgvListToCSV(FullFileName, MyDgv, False)

            End If
        End With


    End Sub
    ''' <summary>
    ''' A resize changes which rows are visible, so it restarts the same main-form timer as Scroll
    ''' does, under the same Tag rule.
    ''' </summary>
    Private Sub MyDgv_Resize(sender As Object, e As EventArgs) Handles MyDgv.Resize
        Dgv_Current = MyDgv

        If Not MainForm_ATM Is Nothing Then
            If Dgv_Current.Tag IsNot Nothing AndAlso Not InStr(Dgv_Current.Tag.ToString, "_Alert_") > 0 Then
                If MainForm_ATM.Timer_GridScroll_ReqL1.Enabled Then
                    MainForm_ATM.Timer_GridScroll_ReqL1.Stop()
                    MainForm_ATM.Timer_GridScroll_ReqL1.Start()
                Else
                    MainForm_ATM.Timer_GridScroll_ReqL1.Start()
                End If
            Else
                iiii = 1
            End If


        End If
    End Sub

    Private Sub Menu_ShowInChartMulti_Click(sender As Object, e As EventArgs) Handles Menu_ShowInChartMulti.Click
        ShowListInChartMulti(MyDgv)

    End Sub

    Private Sub TSMenu_AddToWatchList_Click(sender As Object, e As EventArgs) Handles TSMenu_AddToWatchList.Click
        ' ChartAbrSymbol holds the last hovered symbol. It is empty after the pointer leaves the
        ' cells, and then the action does nothing.
        If ChartAbrSymbol Is Nothing OrElse ChartAbrSymbol.Length <= 0 Then Exit Sub
        Panel_WatchList.Symbol_AddToWatchList = ChartAbrSymbol
        Call ShowPanelWatchListOrMySectorToAddSymbol("WatchList")

    End Sub

    Private Sub TSMenu_AddToMySector_Click(sender As Object, e As EventArgs) Handles TSMenu_AddToMySector.Click

        If ChartAbrSymbol Is Nothing OrElse ChartAbrSymbol.Length <= 0 Then Exit Sub
        ' Same as the watch-list item, but it opens the user sector panel instead.
        Panel_WatchList.Symbol_AddToWatchList = ChartAbrSymbol
        Call ShowPanelWatchListOrMySectorToAddSymbol("SectorUser")
    End Sub

    ''' <summary>
    ''' Grid data errors are reported with the grid's Tag, the row, the column and the exception
    ''' text instead of the default error dialog.
    ''' </summary>
    Private Sub MyDgv_DataError(sender As Object, e As DataGridViewDataErrorEventArgs) Handles MyDgv.DataError
        ShowErrorMsg("The error is from General dgv tag=" & MyDgv.Tag.ToString & vbCrLf _
            & "Row:" & e.RowIndex & " Col:" & e.ColumnIndex & " " & e.Exception.ToString)
    End Sub

End Class
