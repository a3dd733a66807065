''' <summary>
''' Routes a symbol into one of the numbered detail windows and handles mouse-down on data grids.
''' Both display routines check the 1-based window number against User.FormDetailNum, take the
''' control from CtrlDetailWindow at number minus one, set its symbol box and show security info
''' when GetSecurityFromSymbol finds a match. The menu-driven routine then brings the window
''' forward, either through its own parent form or by moving it into the main panel. GridMouseDown
''' reports back to its caller through ByRef arguments.
''' </summary>
Module GridOP
    Public Sub ShowMouseRowInDetailForm(MenuName As String, ByRef MyGrid As DataGridView)
        Dim tempStr() As String = Split(MenuName, "_")
        ' The window number is the third underscore-separated field of the menu name, so a name
        ' ending in _3 selects CtrlDetailWindow(2); a non-numeric field fails conversion.
        Dim DetailFormNum As Integer = tempStr(2)
        If DetailFormNum > User.FormDetailNum Then
            Exit Sub
        End If
        Dim DtlForm As Ctrl_DetailWindow = CtrlDetailWindow(DetailFormNum - 1)
        If DtlForm Is Nothing Then Exit Sub

        Dim SymbolIndex As Integer
        SymbolIndex = Get_ColumnNum("Symbol", MyGrid)

        ' The symbol comes from ChartAbrSymbol, not from the grid row; an empty value skips the
        ' symbol update but the window is still raised.
        Dim Symbol As String = ChartAbrSymbol
        If Symbol.Length > 0 Then
            DtlForm.Cmb_Symbol.Text = Symbol
            Dim tempSec As SecurityClass = GetSecurityFromSymbol(Symbol, False)
            If Not tempSec Is Nothing Then
                DtlForm.ShowSecurityInfo(tempSec)
            End If
        End If

        With DtlForm
            If .SeparateWindows Then
                If Not .ParentForm Is Nothing Then
                    If Not .ParentForm.Visible Then .ParentForm.Visible = True
                    .ParentForm.BringToFront()
                End If
            Else
                .Parent = MainForm_ATM.Panel_Main
                MainForm_ATM.Panel_Main.BringToFront()
            End If
            .BringToFront()
        End With
    End Sub


    Public Sub ShowAccountSymbolInDetailWindow(Symbol As String, DetailFormNum As Integer)
        If DetailFormNum > User.FormDetailNum Then
            Exit Sub
        End If

        Dim DtlForm As Ctrl_DetailWindow = CtrlDetailWindow(DetailFormNum - 1)
        If DtlForm Is Nothing Then Exit Sub

        If Symbol.Length > 0 Then
            DtlForm.Cmb_Symbol.Text = Symbol
            Dim tempSec As SecurityClass = GetSecurityFromSymbol(Symbol, False)
            If Not tempSec Is Nothing Then
                DtlForm.ShowSecurityInfo(tempSec)
            End If
        End If
    End Sub

    Public Sub GridMouseDown(ByRef Grid As DataGridView, ByRef e As DataGridViewCellMouseEventArgs,
                             ByRef DragDropMouseDn As Boolean, ByRef MyContextMenu As ContextMenuStrip,
                             ByRef MousePositionX As Integer, ByRef MousePositionY As Integer)
        ' A header click (row -1) skips selection; otherwise the selection is cleared first so
        ' only the clicked row stays selected.
        If e.RowIndex >= 0 AndAlso e.RowIndex < Grid.Rows.Count AndAlso e.ColumnIndex >= 0 Then
            With Grid
                If Not .CurrentRow Is Nothing Then
                    .CurrentRow.Selected = False
                End If
                .ClearSelection()
                .Rows(e.RowIndex).Selected = True
                .CurrentCell = .Rows(e.RowIndex).Cells(e.ColumnIndex)
            End With
        End If


        If e.Button = MouseButtons.Left Then
            ' Only a left press on a data row arms the caller's drag flag.
            If e.RowIndex >= 0 Then
                DragDropMouseDn = True
            End If
        ElseIf e.Button = MouseButtons.Right Then
            ' A right press opens the menu even on a header, at coordinates the caller supplies.
            If Not MyContextMenu Is Nothing Then MyContextMenu.Show(MousePositionX, MousePositionY)
        End If
    End Sub


End Module
