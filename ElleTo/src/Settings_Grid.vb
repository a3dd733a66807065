''' <summary>
''' Saves grid appearance to a colon-delimited text file and restores it to every grid in
''' GeneralList.AllAlertList, mirroring the values into main-form controls. The settings are the two
''' module fonts, the row height, three colors and each grid's column widths. Fonts are stored as
''' name/size/style/unit, colors as ARGB integers, and row height and widths unscaled by
''' MySetting.ScreenRatio; loading multiplies them back. Loading tries the Setting_Grid subfolder
''' first, then the Setting folder.
''' </summary>
Module Settings_Grid
    Public Font_Symbol As New Font("Segoe UI", 9.75, FontStyle.Bold, GraphicsUnit.Point)
    Public Font_GridGeneral As New Font("Segoe UI", 9, FontStyle.Regular, GraphicsUnit.Point)
    ''' <summary>
    ''' Row height scaled by ScreenRatio and applied to row templates; at ratio 1.25 a stored 28
    ''' becomes 35.
    ''' </summary>
    Public RowHeight_GridGeneral As Integer = 28
    ''' <summary>
    ''' Unscaled row height; only this value is written to the file.
    ''' </summary>
    Public RowHeightInPoint_GridGeneral As Integer = 28
    ''' <summary>
    ''' Overwrites the file rather than appending. The Setting_Grid folder must already exist,
    ''' because StreamWriter does not create directories.
    ''' </summary>
    Public Sub SaveGridSettings()

        ' Keys, values and grid tags are separated by this character, so a font name or grid tag
        ' containing ":" would shift the fields read on load.
        Dim DelimeterC = ":"

        Dim FilePath As String = DataDir_C & "\Setting\Setting_Grid\GridSettings.txt"
        Using Writer As New System.IO.StreamWriter(FilePath, False)
        With Writer
            ' Writes a line such as "FontSymbol:Segoe UI/9.75/Bold/Point"; load reads the fields
            ' by position, so a "/" in the font name would break parsing.
            .WriteLine("FontSymbol" & DelimeterC &
                       Font_Symbol.Name & "/" &
                       Font_Symbol.Size.ToString & "/" &
                       Font_Symbol.Style.ToString() & "/" &
                       Font_Symbol.Unit.ToString())

            .WriteLine("FontGrid" & DelimeterC &
                       Font_GridGeneral.Name & "/" &
                       Font_GridGeneral.Size.ToString & "/" &
                       Font_GridGeneral.Style.ToString() & "/" &
                       Font_GridGeneral.Unit.ToString())
            ' The unscaled value is written, so the file does not depend on the current
            ' ScreenRatio.
            .WriteLine("RowHeight" & DelimeterC & RowHeightInPoint_GridGeneral.ToString)

            ' The colors are taken from the labels' BackColor, so the labels act as the store for
            ' the chosen colors; ToArgb gives a signed integer, such as -1 for opaque white.
            .WriteLine("CellBackColor" & DelimeterC & MainForm_ATM.Lbl_CellBackColor.BackColor.ToArgb.ToString)
            .WriteLine("CellForeColor" & DelimeterC & MainForm_ATM.Lbl_CellForeColor.BackColor.ToArgb.ToString)
            .WriteLine("GridColor" & DelimeterC & MainForm_ATM.Lbl_CellGridColor.BackColor.ToArgb.ToString)

            ' One line per grid. Each width is divided by ScreenRatio, so 150 pixels at ratio 1.5
            ' is stored as 100.
            For Each grid In GeneralList.AllAlertList
                Dim a As Integer
                Dim s = ""
                s = ""
                For a = 0 To grid.Columns.Count - 1
                    If a = 0 Then
                        s = grid.Columns(0).Width / MySetting.ScreenRatio
                    Else
                        s &= "/" & grid.Columns(a).Width.ToString() / MySetting.ScreenRatio
                    End If
                Next
                ' Gives "ColumnWidth:<tag>:w0/w1/…", and load matches the grid by comparing the
                ' tag text.
                .WriteLine("ColumnWidth" & DelimeterC & grid.Tag.ToString() & DelimeterC & s)
            Next

            .Flush()
            .Close()
            .Dispose()
        End With
        End Using
    End Sub
    Public Sub LoadGridSettings()
        Dim DelimeterC = ":"

        Dim FilePath As String = DataDir_C & "\Setting\Setting_Grid\GridSettings.txt"
        ' Falls back to the file at the Setting root and returns quietly if neither file exists.
        If IO.File.Exists(FilePath) = False Then
            FilePath = DataDir_C & "\Setting\GridSettings.txt"
            If IO.File.Exists(FilePath) = False Then Exit Sub
        End If

        Dim Allines = IO.File.ReadAllLines(FilePath)
        If Allines.Length <= 0 Then Exit Sub
        Dim i As Integer
        For i = 0 To Allines.Length - 1
            Dim setting = Split(Allines(i), DelimeterC)
            ' Lines without a key and a value are skipped, and unknown keys fall through the
            ' Select, so line order does not matter.
            If setting.Length < 2 Then Continue For

            With MainForm_ATM
                Select Case setting(0)
                    Case "FontSymbol"
                        ' FontStyle flags render as "Bold, Italic" on save, and Enum.Parse accepts
                        ' that comma form back.
                        Dim f As FontStyle = CType(System.Enum.Parse(GetType(FontStyle), setting(1).Split("/")(2)), FontStyle)
                        Dim fg As GraphicsUnit = CType(System.Enum.Parse(GetType(GraphicsUnit), setting(1).Split("/")(3)), GraphicsUnit)
                        Font_Symbol = New Font(setting(1).Split("/")(0),
                                               Single.Parse(setting(1).Split("/")(1)), f, fg)
                        MainForm_ATM.Lbl_GridFontSymbol.Font = Font_Symbol


                    Case "FontGrid"
                        Dim f As FontStyle = CType(System.Enum.Parse(GetType(FontStyle), setting(1).Split("/")(2)), FontStyle)
                        Dim fg As GraphicsUnit = CType(System.Enum.Parse(GetType(GraphicsUnit), setting(1).Split("/")(3)), GraphicsUnit)
                        Font_GridGeneral = New Font(setting(1).Split("/")(0),
                                               Single.Parse(setting(1).Split("/")(1)), f, fg)
                        MainForm_ATM.Lbl_GridFontGeneral.Font = Font_GridGeneral

                        ' Only the row template changes, so the font applies to rows created
                        ' afterwards.
                        For Each g In GeneralList.AllAlertList
                            If g Is Nothing Then Continue For
                            g.RowTemplate.DefaultCellStyle.Font = Font_GridGeneral
                        Next

                    Case "RowHeight"
                        MainForm_ATM.Txt_GridRowHeight.Text = setting(1)
                        ' The text box gets the raw stored value so a later save writes back the
                        ' same unscaled number.
                        RowHeightInPoint_GridGeneral = CInt(setting(1))
                        RowHeight_GridGeneral = RowHeightInPoint_GridGeneral * MySetting.ScreenRatio
                        For Each g In GeneralList.AllAlertList
                            If g Is Nothing Then Continue For
                            ' Grids that auto-size their rows keep their own heights.
                            If g.AutoSizeRowsMode = DataGridViewAutoSizeRowsMode.None Then
                                g.RowTemplate.Height = RowHeight_GridGeneral
                            End If
                        Next

                    Case "ColumnWidth"
                        ' Widths are applied by position only to resizable columns that are not
                        ' auto-sized. Columns beyond the stored count keep their width, and CInt
                        ' rounds a fractional stored value before it is rescaled.
                        Dim s = Split(setting(2), "/")
                        For Each GridMain In GeneralList.AllAlertList
                            If GridMain.Tag.ToString() = setting(1) Then
                                For k = 0 To GridMain.ColumnCount - 1
                                    If GridMain.Columns(k).Resizable = DataGridViewTriState.True _
                                        AndAlso (GridMain.Columns(k).AutoSizeMode = DataGridViewAutoSizeColumnMode.NotSet Or
                                        GridMain.Columns(k).AutoSizeMode = DataGridViewAutoSizeColumnMode.None) Then
                                        If k < s.Length Then _
                                            GridMain.Columns(k).Width = CInt(CInt(s(k)) * MySetting.ScreenRatio)
                                    End If
                                Next
                            End If
                        Next

                    Case "CellBackColor"
                        ' Setting the label keeps the stored color, since SaveGridSettings reads
                        ' colors back from these labels.
                        MainForm_ATM.Lbl_CellBackColor.BackColor = Color.FromArgb(CInt(setting(1)))
                        For Each g In GeneralList.AllAlertList
                            If g Is Nothing Then Continue For
                            ' The grid named "DgvNews" keeps its own colors for all three color
                            ' settings.
                            If g.Name = "DgvNews" Then Continue For
                            g.RowsDefaultCellStyle.BackColor = Color.FromArgb(CInt(setting(1)))
                        Next

                    Case "CellForeColor"
                        MainForm_ATM.Lbl_CellForeColor.BackColor = Color.FromArgb(CInt(setting(1)))
                        For Each g In GeneralList.AllAlertList
                            If g Is Nothing Then Continue For
                            If g.Name = "DgvNews" Then Continue For
                            g.RowsDefaultCellStyle.ForeColor = Color.FromArgb(CInt(setting(1)))
                        Next

                    Case "GridColor"
                        MainForm_ATM.Lbl_CellGridColor.BackColor = Color.FromArgb(CInt(setting(1)))
                        For Each g In GeneralList.AllAlertList
                            If g Is Nothing Then Continue For
                            If g.Name = "DgvNews" Then Continue For
                            g.GridColor = Color.FromArgb(CInt(setting(1)))
                        Next

                End Select
            End With
        Next

        ' Lets the form process pending paint messages so the restyled grids redraw.
        Application.DoEvents()
    End Sub
End Module
