' Helpers for the data grids. Hovering over a symbol cell can update the detail window, or record
' the hovered cell and restart a delay timer for the small popup chart. Those shared ChartAbr
' values (symbol, row, symbol column, grid) are later read by ShowChartAbr and ShowChartAbr_1.
' These two derive the bar size, load the chart's history and fundamental data, and place the
' popup near the mouse or the grid. The module also shows cell tooltips, custom-paints symbol
' cells, and opens the multi-chart panel for a grid.
Imports CSharpAPI_Lib
Module Grid_Module
    ''' <summary>
    ''' Acts only when the first detail window exists, its hover checkbox is ticked, no drag is in
    ''' progress, the row index is not negative, and the mouse is on the symbol column.
    ''' </summary>
    Public Sub MoveMouseToShowSecInFormDetail(ByRef Grid As DataGridView, ByVal RowIndex As Integer, ByVal ColIndex As Integer, ByVal ColSymbol As Integer)
        If CtrlDetailWindow Is Nothing Then Exit Sub
        If CtrlDetailWindow(0) Is Nothing Then Exit Sub
        If Grid Is Nothing Then Exit Sub
        If CtrlDetailWindow(0).Chk_MouseInToShowDetail.Checked = False Or DragDropMouseDn Or RowIndex < 0 Then Exit Sub
        If ColIndex = ColSymbol Then
            Dim Symbol As String = GetCellContentInDgvRow(Grid, RowIndex, "Symbol", ColSymbol)
            If Symbol <> CtrlDetailWindow(0).MySymbol Then  '<-- This step to prevent reselect the same
                ShowGridSelectedInDetailFrm(Grid, RowIndex, 0)
            End If
        End If
    End Sub

    ''' <summary>
    ''' When the pending symbol differs from the chart's symbol, the popup chart is reloaded with
    ''' it. In every case except a symbol containing "*", the popup is then placed near the cursor,
    ''' shown and brought to front.
    ''' </summary>
    Public Sub ShowChartAbr()
        Dim m_Security As SecurityClass
        Dim FrmWidth As Integer
        Dim MouseX_Left As Integer
        Dim MouseWithLimitX_Left As Integer

        Dim FrmHeight As Integer
        Dim MouseY_Up As Integer
        Dim MouseWithLimitY_Up As Integer
        Dim ColTypeNum As Integer
        Dim TypeStr As String
        If ChartAbrSymbol <> Frm_Chart_Abr.Chart_Abr.Symbol Then
            ' The exit comes before any positioning, so the popup is neither moved nor shown for
            ' such symbols.
            If InStr(ChartAbrSymbol, "*") > 0 Then Exit Sub 'Indicator should not show chart abr

            ' Only these two pattern-alert grids have a Type column that picks the bar size; every
            ' other grid uses daily "D". If the Type column is not found, ChartAbrBarSize keeps
            ' its previous value.
            If ChartAbrDgv.Name = "Dgv_Alert_Pattern" Or ChartAbrDgv.Name = "Dgv_Alert_PatternHistory" Then
                ColTypeNum = Get_ColumnNum("Type", ChartAbrDgv)
                If ColTypeNum >= 0 Then
                    TypeStr = ChartAbrDgv.Item(ColTypeNum, ChartAbrRowIndex).Value.ToString
                    ' Order matters. The three-character prefixes are tested before "m1", so
                    ' "m15..." becomes "m15" and not "m1". Any other prefix falls back to "D".
                    If TypeStr.Length >= 1 AndAlso TypeStr.Substring(0, 1) = "W" Then
                        ChartAbrBarSize = "W"
                    ElseIf TypeStr.Length >= 1 AndAlso TypeStr.Substring(0, 1) = "D" Then
                        ChartAbrBarSize = "D"
                    ElseIf TypeStr.Length >= 3 AndAlso TypeStr.Substring(0, 3) = "m60" Then
                        ChartAbrBarSize = "m60"
                    ElseIf TypeStr.Length >= 3 AndAlso TypeStr.Substring(0, 3) = "m30" Then
                        ChartAbrBarSize = "m30"
                    ElseIf TypeStr.Length >= 3 AndAlso TypeStr.Substring(0, 3) = "m15" Then
                        ChartAbrBarSize = "m15"
                    ElseIf TypeStr.Length >= 2 AndAlso TypeStr.Substring(0, 2) = "m5" Then
                        ChartAbrBarSize = "m5"
                    ElseIf TypeStr.Length >= 2 AndAlso TypeStr.Substring(0, 2) = "m3" Then
                        ChartAbrBarSize = "m3"
                    ElseIf TypeStr.Length >= 2 AndAlso TypeStr.Substring(0, 2) = "m1" Then
                        ChartAbrBarSize = "m1"
                    Else
                        ChartAbrBarSize = "D"
                    End If
                End If
            Else
                ChartAbrBarSize = "D"
            End If

            ' The hide timer is stopped in both branches before the popup is positioned and shown.
            Frm_Chart_Abr.Timer_DelayToHideChartAbr.Enabled = False
            If Frm_Chart_Abr.Chart_Abr.Symbol = ChartAbrSymbol And Frm_Chart_Abr.Chart_Abr.BarSize = ChartAbrBarSize Then Exit Sub
            Frm_Chart_Abr.Chart_Abr.Symbol = ChartAbrSymbol
            Frm_Chart_Abr.Chart_Abr.BarSize = ChartAbrBarSize
            ' The grid name text is set only when the label is hidden. While it stays visible, it
            ' keeps the text set on an earlier call.
            With Frm_Chart_Abr.Lbl_GridName
                If .Visible = False Then
                    .Visible = True
                    .Text = ChartAbrDgv.Tag.ToString  'GridName
                    .BringToFront()
                End If
            End With
            ' Symbol, bar size and extended hours are all set on the chart before it is passed to
            ' ReqHSTForChart.
            Frm_Chart_Abr.Chart_Abr.ExtHrs = ExtHrsForIntradayChart
            ReqHSTForChart(Frm_Chart_Abr.Chart_Abr)
            ' Fundamental info is drawn on the chart if already loaded, or else requested from the
            ' server. Nothing is done when the symbol has no security.
            m_Security = GetSecurityFromSymbol(ChartAbrSymbol, False)
            If m_Security IsNot Nothing Then
                If m_Security.Got_FD_Info Then
                    ShowFDInfoInChart(Frm_Chart_Abr.Chart_Abr, m_Security)
                Else
                    SendFDReqToServer_DC(ChartAbrSymbol)
                End If
            End If
        Else
            Frm_Chart_Abr.Timer_DelayToHideChartAbr.Enabled = False
        End If

        ' ChartH is the vertical offset used to place the popup relative to the cursor.
        Const ChartH As Integer = 20
        'According to "Left"
        With Frm_Chart_Abr
            FrmWidth = .Width
            MouseX_Left = Cursor.Position.X

            MouseWithLimitX_Left = Screen.FromPoint(Cursor.Position).Bounds.Left

            ' Compares the room right of the cursor on its screen with popup width plus 50.
            ' Example: screen left 0, width 1920, cursor X 1700, popup 400 wide. 220 is not above
            ' 450, so Left = 1700 - 400 - 30 = 1270, to the cursor's left.
            If Screen.FromPoint(Cursor.Position).Bounds.Width - (MouseX_Left - MouseWithLimitX_Left) > FrmWidth + 50 Then
                .Left = MouseX_Left + 30
            Else
                .Left = MouseX_Left - FrmWidth - 30
            End If
            'According to "Top"
            FrmHeight = .Height
            MouseY_Up = Cursor.Position.Y
            MouseWithLimitY_Up = Screen.FromPoint(Cursor.Position).Bounds.Top
            ' If the room above the cursor exceeds the popup height, the popup's bottom sits 20 px
            ' below the cursor; otherwise its top sits 20 px above it. Example: screen top 0, Y
            ' 500, height 300 gives Top = 220.
            If MouseY_Up - MouseWithLimitY_Up > FrmHeight Then
                .Top = MouseY_Up - FrmHeight + ChartH
            Else
                .Top = MouseY_Up - ChartH
            End If
            If .Visible = False Then .Show()
            .BringToFront()
        End With
    End Sub

    ''' <summary>
    ''' Loads the chart the same way as ShowChartAbr. The horizontal position is taken from the
    ''' grid's location instead of the cursor, and the popup is not brought to front.
    ''' </summary>
    Public Sub ShowChartAbr_1()
        Dim m_Security As SecurityClass
        Dim FrmWidth As Integer
        Dim MouseX_Left As Integer
        Dim MouseWithLimitX_Left As Integer

        Dim FrmHeight As Integer
        Dim MouseY_Up As Integer
        Dim MouseWithLimitY_Up As Integer
        Dim ColTypeNum As Integer
        Dim TypeStr As String
        If ChartAbrSymbol <> Frm_Chart_Abr.Chart_Abr.Symbol Then
            If InStr(ChartAbrSymbol, "*") > 0 Then Exit Sub 'Indicator should not show chart abr

            If ChartAbrDgv.Name = "Dgv_Alert_Pattern" Or ChartAbrDgv.Name = "Dgv_Alert_PatternHistory" Then
                ColTypeNum = Get_ColumnNum("Type", ChartAbrDgv)
                If ColTypeNum >= 0 Then
                    TypeStr = ChartAbrDgv.Item(ColTypeNum, ChartAbrRowIndex).Value.ToString
                    If TypeStr.Length >= 1 AndAlso TypeStr.Substring(0, 1) = "W" Then
                        ChartAbrBarSize = "W"
                    ElseIf TypeStr.Length >= 1 AndAlso TypeStr.Substring(0, 1) = "D" Then
                        ChartAbrBarSize = "D"
                    ElseIf TypeStr.Length >= 3 AndAlso TypeStr.Substring(0, 3) = "m60" Then
                        ChartAbrBarSize = "m60"
                    ElseIf TypeStr.Length >= 3 AndAlso TypeStr.Substring(0, 3) = "m30" Then
                        ChartAbrBarSize = "m30"
                    ElseIf TypeStr.Length >= 3 AndAlso TypeStr.Substring(0, 3) = "m15" Then
                        ChartAbrBarSize = "m15"
                    ElseIf TypeStr.Length >= 2 AndAlso TypeStr.Substring(0, 2) = "m5" Then
                        ChartAbrBarSize = "m5"
                    ElseIf TypeStr.Length >= 2 AndAlso TypeStr.Substring(0, 2) = "m3" Then
                        ChartAbrBarSize = "m3"
                    ElseIf TypeStr.Length >= 2 AndAlso TypeStr.Substring(0, 2) = "m1" Then
                        ChartAbrBarSize = "m1"
                    Else
                        ChartAbrBarSize = "D"
                    End If
                End If
            Else
                ChartAbrBarSize = "D"
            End If

            Frm_Chart_Abr.Timer_DelayToHideChartAbr.Enabled = False
            If Frm_Chart_Abr.Chart_Abr.Symbol = ChartAbrSymbol And Frm_Chart_Abr.Chart_Abr.BarSize = ChartAbrBarSize Then Exit Sub
            Frm_Chart_Abr.Chart_Abr.Symbol = ChartAbrSymbol
            Frm_Chart_Abr.Chart_Abr.BarSize = ChartAbrBarSize
            With Frm_Chart_Abr.Lbl_GridName
                If .Visible = False Then
                    .Visible = True
                    .Text = ChartAbrDgv.Tag.ToString  'GridName
                    .BringToFront()
                End If
            End With
            Frm_Chart_Abr.Chart_Abr.ExtHrs = ExtHrsForIntradayChart
            ReqHSTForChart(Frm_Chart_Abr.Chart_Abr)
            m_Security = GetSecurityFromSymbol(ChartAbrSymbol, False)
            If m_Security IsNot Nothing Then
                If m_Security.Got_FD_Info Then
                    ShowFDInfoInChart(Frm_Chart_Abr.Chart_Abr, m_Security)
                Else
                    SendFDReqToServer_DC(ChartAbrSymbol)
                End If
            End If
        Else
            Frm_Chart_Abr.Timer_DelayToHideChartAbr.Enabled = False
        End If

        Const ChartH As Integer = 20
        'According to "Left"
        Dim DgvLeft As Integer
        Dim Parent1 As Object
        ' Adds the Left of the grid, its parent and each further ancestor up to the top. The
        ' top-level form's Left is a screen position, so the sum estimates the grid's left edge on
        ' screen.
        Parent1 = ChartAbrDgv.Parent

        DgvLeft = ChartAbrDgv.Left + ChartAbrDgv.Parent.Left
        While Parent1 IsNot Nothing
            Parent1 = Parent1.Parent
            If Parent1 IsNot Nothing Then
                DgvLeft += Parent1.left
            End If
        End While

        With Frm_Chart_Abr
            FrmWidth = .Width
            MouseX_Left = Cursor.Position.X

            MouseWithLimitX_Left = Screen.FromPoint(Cursor.Position).Bounds.Left

            ' Uses the same room test as ShowChartAbr. The popup goes 30 px past the right edge of
            ' a column as wide as the symbol column, measured from the grid's left edge, or ends
            ' exactly at the grid's left edge.
            If Screen.FromPoint(Cursor.Position).Bounds.Width - (MouseX_Left - MouseWithLimitX_Left) > FrmWidth + 50 Then
                .Left = DgvLeft + ChartAbrDgv.Columns(ChartAbrColSymbol).Width + 30
            Else
                .Left = DgvLeft - FrmWidth
            End If
            'According to "Top"
            FrmHeight = .Height
            MouseY_Up = Cursor.Position.Y
            MouseWithLimitY_Up = Screen.FromPoint(Cursor.Position).Bounds.Top
            If MouseY_Up - MouseWithLimitY_Up > FrmHeight Then
                .Top = MouseY_Up - FrmHeight + ChartH
            Else
                .Top = MouseY_Up - ChartH
            End If
            If .Visible = False Then .Show()
        End With
    End Sub

    ''' <summary>
    ''' Records the hovered symbol cell in the shared ChartAbr values that the popup code reads.
    ''' Drags and rows outside the grid are ignored.
    ''' </summary>
    Public Sub MoveMouseToShowChartAbr(ByRef Grid As DataGridView, ByVal RowIndex As Integer, ByVal ColIndex As Integer, ByVal ColSymbol As Integer)
        If Grid Is Nothing Then Exit Sub
        If DragDropMouseDn Or RowIndex < 0 Or RowIndex > Grid.Rows.Count - 1 Then Exit Sub
        If ColIndex = ColSymbol Then
            'Indicator button cell or shape cell will update ChartAbrSymbol and ChartAbrDgv at MoveMouseInDgvToShowThresholdBar_CoView_3() already
            ChartAbrSymbol = GetCellContentInDgvRow(Grid, RowIndex, "Symbol", ColSymbol)

            ChartAbrRowIndex = RowIndex
            ChartAbrColSymbol = ColSymbol
            ChartAbrDgv = Grid

            ' Disabling and then starting the timer restarts its full interval. Each move onto a
            ' symbol cell therefore pushes back when the timer fires.
            If Frm_Chart_Abr.Timer_DelayToShowChartAbr.Enabled = True Then Frm_Chart_Abr.Timer_DelayToShowChartAbr.Enabled = False
            Frm_Chart_Abr.Timer_DelayToShowChartAbr.Start()
            'This timer.enable handle under frm_ChartAbr.vb
        End If
    End Sub

    ''' <summary>
    ''' Hides any current tooltip, then shows the cell's text beside the mouse. It is moved 150 px
    ''' left on the last displayed column and 30 px up on the last visible row, away from the grid's
    ''' right and bottom edges.
    ''' </summary>
    Public Sub ShowDgvCellToolTip(ByRef MyDgv As DataGridView, ByVal RowIndex As Integer, ByVal ColIndex As Integer, ByRef MousePos As Point, ByRef ToolTip_Dgv As ToolTip)
        'Called in: Dgv.MovingMouse (SharedFunction.vb)
        'Called in: StockInfoEtc.MoveMouseInSetDataInfrDetail (StockInfoEtc)
        Dim m_width As Integer
        Dim m_Height As Integer
        Dim CellVal As String
        Dim LastColNum As Integer

        ToolTip_Dgv.Hide(MyDgv)
        If MyDgv Is Nothing Then Exit Sub
        If ToolTip_Dgv Is Nothing Then Exit Sub
        If MyDgv.Item(ColIndex, RowIndex).Value Is Nothing = False Then

            ' If no column is both visible and displayed, no tooltip is shown.
            If MyDgv.Columns.GetLastColumn(DataGridViewElementStates.Visible, DataGridViewElementStates.Displayed) IsNot Nothing Then
                LastColNum = MyDgv.Columns.GetLastColumn(DataGridViewElementStates.Visible, DataGridViewElementStates.Displayed).Index
            Else
                Exit Sub
            End If

            Dim LastRowIndex As Integer = MyDgv.Rows.GetLastRow(DataGridViewElementStates.Visible)

            If ColIndex = LastColNum Then
                m_width = MousePos.X - 150
            Else
                m_width = MousePos.X + 20
            End If

            If RowIndex = LastRowIndex Then
                m_Height = MousePos.Y - 30
            Else
                m_Height = MousePos.Y
            End If

            CellVal = MyDgv.Item(ColIndex, RowIndex).Value.ToString
            ' Spaces are appended to the text, and an empty cell value shows no tooltip.
            If CellVal.Length > 0 Then ToolTip_Dgv.Show(CellVal & " " & "           ", MyDgv, m_width, m_Height)
        End If
    End Sub

    ''' <summary>
    ''' Custom-paints cells under the "Symbol" header. The first line of the value is split into a
    ''' three-character exchange code and the symbol, and the company name is drawn beneath. Other
    ''' cells are left to default painting.
    ''' </summary>
    Public Sub ProcessDgvCellPainting(ByRef MyDgv As DataGridView, ByRef e As DataGridViewCellPaintingEventArgs, ByVal Color_Symbol As Color, ByVal Color_CompanyName As Color)
        'Called By: MyDgv.Cell_Painting
        Dim ExchCode As String
        Dim Symbol As String
        Dim CompanyName As String
        Dim Str As String
        Dim Strs() As String
        Dim RectangleFCords As RectangleF
        If e.ColumnIndex < 0 OrElse e.RowIndex < 0 Then Exit Sub
        Dim StringFTitle As New StringFormat
        Dim DFontName As New Font("Segoe UI", 9, FontStyle.Bold)
        Dim Dfont As New Font("Consolas", 8)
        Dim SizeF() As SizeF  'Array Size of objects (String) width and height
        If MyDgv.Columns(e.ColumnIndex).HeaderText = "Symbol" Then
            If MyDgv(e.ColumnIndex, e.RowIndex).Value IsNot Nothing Then
                Str = MyDgv(e.ColumnIndex, e.RowIndex).Value.ToString
                ' Appending CrLf makes the Lf split always give at least two parts, so Strs(1)
                ' exists for one-line values. Trim strips the leftover CR. Example: "XYZABCD" Lf
                ' "Alpha Co" gives exchange "XYZ", symbol "ABCD", company "Alpha Co".
                Str += vbCrLf
                Strs = Str.Split(vbLf)
                Symbol = Strs(0).Trim
                CompanyName = Strs(1).Trim
                ' Symbols of three characters or fewer are drawn without an exchange code.
                If Symbol.Length > 3 Then
                    ExchCode = Symbol.Substring(0, 3)
                    Symbol = Symbol.Substring(3)
                Else
                    ExchCode = ""
                End If

                StringFTitle.Alignment = StringAlignment.Near
                StringFTitle.LineAlignment = StringAlignment.Near
                ' Paints background and borders but not the default text, so the custom text is
                ' not drawn over it.
                e.Paint(e.CellBounds, DataGridViewPaintParts.All And Not DataGridViewPaintParts.ContentForeground)
                ReDim SizeF(2)
                SizeF(0) = e.Graphics.MeasureString(Symbol, Font_Symbol) '//// [0] Symbol
                SizeF(1) = e.Graphics.MeasureString(CompanyName, DFontName) '//// [1] CompanyName
                SizeF(2) = e.Graphics.MeasureString(ExchCode, Font_Symbol) '//// [2] Exchange
                ' Starts at the cell's top-left corner with zero size, so the first half-height
                ' offset adds nothing.
                RectangleFCords = New RectangleF(e.CellBounds.Location, New Size(0, 0))
                Using mBrush_Symbol = New SolidBrush(Color_Symbol)
                    Using mBrush_Company = New SolidBrush(Color_CompanyName)
                        ' Example: cell at (10,40), height 36, exchange width 25. The exchange is
                        ' drawn at (10,40), the symbol right after it at (35,40), and the company
                        ' back at X 10 and 36/2 + 1 lower, at (10,59).
                        RectangleFCords = New RectangleF(New PointF(RectangleFCords.Location.X, RectangleFCords.Location.Y + RectangleFCords.Height / 2), New SizeF(SizeF(2).Width, e.CellBounds.Height))
                        e.Graphics.DrawString(ExchCode, Font_Symbol, mBrush_Company, RectangleFCords, StringFTitle)
                        RectangleFCords = New RectangleF(New PointF(RectangleFCords.Location.X + SizeF(2).Width, RectangleFCords.Location.Y), New SizeF(SizeF(0).Width, e.CellBounds.Height))
                        e.Graphics.DrawString(Symbol, Font_Symbol, mBrush_Symbol, RectangleFCords, StringFTitle)
                        RectangleFCords = New RectangleF(New PointF(RectangleFCords.Location.X - SizeF(2).Width, RectangleFCords.Location.Y + RectangleFCords.Height / 2 + 1), New SizeF(SizeF(1).Width, e.CellBounds.Height))
                        e.Graphics.DrawString(CompanyName, DFontName, mBrush_Company, RectangleFCords, StringFTitle)
                    End Using
                End Using
                ' Marking the event handled stops the grid from painting the cell again over the
                ' custom text.
                e.Handled = True
            End If
        End If
        StringFTitle.Dispose()
        DFontName.Dispose()
        Dfont.Dispose()
    End Sub

    ''' <summary>
    ''' Two-line version without the exchange split. The first line is drawn in bold Segoe UI with
    ''' the symbol color, and the second in Consolas with the company color.
    ''' </summary>
    Public Sub ProcessDgvCellPainting_1(ByRef MyDgv As DataGridView, ByRef e As DataGridViewCellPaintingEventArgs, ByVal Color_Symbol As Color, ByVal Color_CompanyName As Color)
        'Called By: MyDgv.Cell_Painting
        Dim Str As String
        Dim Strs() As String
        Dim RectangleFCords As RectangleF
        If e.ColumnIndex < 0 OrElse e.RowIndex < 0 Then Exit Sub
        Dim StringFTitle As New StringFormat
        Dim DFontName As New Font("Segoe UI", 9, FontStyle.Bold)
        Dim Dfont As New Font("Consolas", 8)
        Dim SizeF() As SizeF  'Array Size of objects (String) width and height
        If MyDgv.Columns(e.ColumnIndex).HeaderText = "Symbol" Then
            If MyDgv(e.ColumnIndex, e.RowIndex).Value IsNot Nothing Then
                Str = MyDgv(e.ColumnIndex, e.RowIndex).Value.ToString
                Str += vbCrLf
                Strs = Str.Split(vbLf)

                StringFTitle.Alignment = StringAlignment.Near
                StringFTitle.LineAlignment = StringAlignment.Near
                e.Paint(e.CellBounds, DataGridViewPaintParts.All And Not DataGridViewPaintParts.ContentForeground)
                ' The appended CrLf makes Strs hold at least two items, so indexes 0 and 1 exist.
                ReDim SizeF(Strs.Length - 1)
                SizeF(0) = e.Graphics.MeasureString(Strs(0), DFontName)
                SizeF(1) = e.Graphics.MeasureString(Strs(1), Dfont)
                RectangleFCords = New RectangleF(e.CellBounds.Location, New Size(0, 0))
                Using mBrush_Symbol = New SolidBrush(Color_Symbol)
                    Using mBrush_Company = New SolidBrush(Color_CompanyName)
                        ' Index 0 is drawn at the cell's top-left. Index 1 keeps the same X and
                        ' moves down by half the cell height plus 1; for a 36 px cell that is 19
                        ' px.
                        For i As Integer = 0 To 1
                            If i Mod 2 = 0 Then
                                RectangleFCords = New RectangleF(New PointF(RectangleFCords.Location.X, RectangleFCords.Location.Y + RectangleFCords.Height / 2), New SizeF(SizeF(i).Width, e.CellBounds.Height))
                                e.Graphics.DrawString(Strs(i), DFontName, mBrush_Symbol, RectangleFCords, StringFTitle)
                            Else
                                RectangleFCords = New RectangleF(New PointF(RectangleFCords.Location.X, RectangleFCords.Location.Y + RectangleFCords.Height / 2 + 1), New SizeF(SizeF(i).Width, e.CellBounds.Height))
                                e.Graphics.DrawString(Strs(i), Dfont, mBrush_Company, RectangleFCords, StringFTitle)
                            End If
                        Next
                    End Using
                End Using
                e.Handled = True
            End If
        End If
        StringFTitle.Dispose()
        DFontName.Dispose()
        Dfont.Dispose()
    End Sub

    ''' <summary>
    ''' Finds the grid's list name by removing "Dgv_" from its Tag, so "Dgv_Watch" gives "Watch". It
    ''' selects that name in the multi-chart combo and shows the panel and its form.
    ''' </summary>
    Public Sub ShowListInChartMulti(ByRef MyDgv As DataGridView)
        Dim GridName As String = ""
        Dim m_BoolFound As Boolean
        Dim m_GoToSort As Boolean
        If MyDgv.Tag.ToString.Length <= 0 Then Exit Sub
        GridName = Replace(MyDgv.Tag.ToString, "Dgv_", "")
        If GridName.Length > 0 Then
            m_BoolFound = False
            m_GoToSort = False
            ' This is checked before the loop changes the selection, so it tells whether the combo
            ' already showed this list.
            If Panel_ChartMulti.CmbChartMulti.Text = GridName Then
                m_GoToSort = True
            End If

            For Each mValueItem As String In Panel_ChartMulti.CmbChartMulti.Items
                If mValueItem = GridName Then
                    Panel_ChartMulti.CmbChartMulti.SelectedItem = mValueItem
                    m_BoolFound = True
                    Exit For
                End If
            Next
            ' An unlisted name is typed into the combo text. The chart is rebuilt here only for an
            ' unlisted name or the one already shown; a listed but different name only changes the
            ' selection here.
            If m_BoolFound = False Then Panel_ChartMulti.CmbChartMulti.Text = GridName
            If m_BoolFound = False Or m_GoToSort = True Then
                Panel_ChartMulti.ShowMultiChart(GridName)
            End If

            If Panel_ChartMulti.Visible = False Then Panel_ChartMulti.Visible = True
            Panel_ChartMulti.BringToFront()

            ' Shows and raises the form that holds the panel, as well as the panel itself.
            If CType(Panel_ChartMulti.ParentForm, Form).Visible = False Then CType(Panel_ChartMulti.ParentForm, Form).Visible = True
            CType(Panel_ChartMulti.ParentForm, Form).BringToFront()
        End If
    End Sub

End Module
