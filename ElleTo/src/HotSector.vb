' Refreshes one of three hot-sector displays from a comma-separated string of sector records. It
' fills a grid and lays out a row of colored labels whose widths grow with each record's second
' field. UI_UpdateHotSectorInfo picks its grid, label list and scroll panel from PublicVar_C by
' the name passed in, and any unrecognized name falls back to the CA controls. The three
' Class_HotSector lists and GridHotSector are module-level state that this routine does not touch.
Imports System.Net.Security
Imports System.Windows.Forms.VisualStyles.VisualStyleElement

Module HotSector

    Public HotSectorList_CA As New List(Of Class_HotSector)
    Public HotSectorList_US As New List(Of Class_HotSector)
    Public HotSectorList_US_AM As New List(Of Class_HotSector)

    Public GridHotSector As New Ctrl_Grid_General


    ''' <summary>
    ''' Each comma-separated record needs at least four "^^"-separated fields, and the second must
    ''' convert to an integer, or indexing or conversion fails. TotalSec only gates the call: zero
    ''' or less returns before anything is cleared, so the old display stays, and it is not used as
    ''' a count. SecStrs is never reassigned despite ByRef.
    ''' </summary>
    Public Sub UI_UpdateHotSectorInfo(HotTopName As String, TotalSec As Integer, ByRef SecStrs As String)

        Dim Count As Integer = 0
        Dim SecInfoArr(), DatainArray() As String

        Dim Dgv_HotSector As DataGridView
        Dim Lbls_HotSector As List(Of Label)
        If TotalSec <= 0 Then Exit Sub


        If HotTopName = "Hot_CA" Then
            Dgv_HotSector = PublicVar_C.CtrlHotSectorDay_CA.Dgv_HotSector
            Lbls_HotSector = PublicVar_C.Panel_TopList.Labels_HotCA
            ' The scroll is reset before the labels are repositioned, so that a Left of 0 below
            ' lines up with the start of the panel.
            PublicVar_C.Panel_TopList.Panel_Lbl_HotCA.HorizontalScroll.Value = 0
        ElseIf HotTopName = "Hot_US" Then
            Dgv_HotSector = PublicVar_C.CtrlHotSectorDay_US.Dgv_HotSector
            Lbls_HotSector = PublicVar_C.Panel_TopList.Labels_HotUS
            PublicVar_C.Panel_TopList.Panel_Lbl_HotUS.HorizontalScroll.Value = 0
        ElseIf HotTopName = "Hot_US_AM" Then
            Dgv_HotSector = PublicVar_C.CtrlHotSectorDayAM_US.Dgv_HotSector
            Lbls_HotSector = PublicVar_C.Panel_TopList.Labels_HotUSAH
            PublicVar_C.Panel_TopList.Panel_Hot_USAH.HorizontalScroll.Value = 0
        Else
            Dgv_HotSector = PublicVar_C.CtrlHotSectorDay_CA.Dgv_HotSector
            Lbls_HotSector = PublicVar_C.Panel_TopList.Labels_HotCA
            PublicVar_C.Panel_TopList.Panel_Lbl_HotCA.HorizontalScroll.Value = 0
        End If

        ' Only the grid is cleared. Labels beyond the new record count keep their earlier text,
        ' width and colors.
        Dgv_HotSector.Rows.Clear()
        ' A trailing comma or an empty SecStrs yields an empty record, which fails when fields 1
        ' to 3 are read.
        SecInfoArr = SecStrs.Split(",")

        Dim bc, fc As Color
        ' Colors depend only on position. Positions 17 to 31 repeat the colors of positions 1 to
        ' 15, and position 34 and every later one get purple on white. Dark backgrounds are paired
        ' with white text and light ones with black.
        For Count = 0 To SecInfoArr.Length - 1
            If Count = 0 Then
                bc = Color.Red
                fc = Color.White
            ElseIf Count = 1 Then
                bc = Color.Orange
                fc = Color.Black
            ElseIf Count = 2 Then
                bc = Color.Yellow
                fc = Color.Black
            ElseIf Count = 3 Then
                bc = Color.LightGreen
                fc = Color.Black
            ElseIf Count = 4 Then
                bc = Color.Green
                fc = Color.White
            ElseIf Count = 5 Then
                bc = Color.LightBlue
                fc = Color.Black
            ElseIf Count = 6 Then
                bc = Color.Blue
                fc = Color.White
            ElseIf Count = 7 Then
                bc = Color.MediumPurple
                fc = Color.White
            ElseIf Count = 8 Then
                bc = Color.Purple
                fc = Color.White
            ElseIf Count = 9 Then
                bc = Color.FromArgb(&H66, &H33, &H99)
                fc = Color.White
            ElseIf Count = 10 Then
                bc = Color.Cyan
                fc = Color.Black
            ElseIf Count = 11 Then
                bc = Color.LightPink
                fc = Color.Black
            ElseIf Count = 12 Then
                bc = Color.LightSeaGreen
                fc = Color.Black
            ElseIf Count = 13 Then
                bc = Color.LightSteelBlue
                fc = Color.Black
            ElseIf Count = 14 Then
                bc = Color.LightSalmon
                fc = Color.Black
            ElseIf Count = 15 Then
                bc = Color.LightPink
                fc = Color.Black
            ElseIf Count = 16 Then
                bc = Color.Purple
                fc = Color.White
            ElseIf Count = 17 Then
                bc = Color.Orange
                fc = Color.Black
            ElseIf Count = 18 Then
                bc = Color.Yellow
                fc = Color.Black
            ElseIf Count = 19 Then
                bc = Color.LightGreen
                fc = Color.Black
            ElseIf Count = 20 Then
                bc = Color.Green
                fc = Color.White
            ElseIf Count = 21 Then
                bc = Color.LightBlue
                fc = Color.Black
            ElseIf Count = 22 Then
                bc = Color.Blue
                fc = Color.White
            ElseIf Count = 23 Then
                bc = Color.MediumPurple
                fc = Color.White
            ElseIf Count = 24 Then
                bc = Color.Purple
                fc = Color.White
            ElseIf Count = 25 Then
                bc = Color.FromArgb(&H66, &H33, &H99)
                fc = Color.White
            ElseIf Count = 26 Then
                bc = Color.Cyan
                fc = Color.Black
            ElseIf Count = 27 Then
                bc = Color.LightPink
                fc = Color.Black
            ElseIf Count = 28 Then
                bc = Color.LightSeaGreen
                fc = Color.Black
            ElseIf Count = 29 Then
                bc = Color.LightSteelBlue
                fc = Color.Black
            ElseIf Count = 30 Then
                bc = Color.LightSalmon
                fc = Color.Black
            ElseIf Count = 31 Then
                bc = Color.LightPink
                fc = Color.Black
            ElseIf Count = 32 Then
                bc = Color.Blue
                fc = Color.White
            ElseIf Count = 33 Then
                bc = Color.MediumPurple
                fc = Color.White
            ElseIf Count = 34 Then
                bc = Color.Purple
                fc = Color.White
            Else
                bc = Color.Purple
                fc = Color.White
            End If

            ' Fields 0 to 3 become the grid's four columns in that order.
            DatainArray = Split(SecInfoArr(Count), "^^")

            Dgv_HotSector.Rows.Add(New Object() {DatainArray(0), DatainArray(1), DatainArray(2), DatainArray(3)})

            ' Records past the number of labels appear only in the grid.
            If Count < Lbls_HotSector.Count Then
                With Lbls_HotSector(Count)
                    .TextAlign = ContentAlignment.TopCenter
                    ' For example, the record "Tech^^12^^a^^b" is shown as "12*Tech".
                    .Text = DatainArray(1) & "*" & DatainArray(0)

                    ' Width is HotLabelMinWidth times ScreenRatio times the square root of field
                    ' 1, so a minimum of 40, a ratio of 1 and a value of 9 give 120. A value of 0
                    ' gives a zero-width label.
                    .Width = PublicVar_C.User.HotLabelMinWidth * PublicVar_C.MySetting.ScreenRatio * System.Math.Sqrt(CInt(DatainArray(1)))
                    .BackColor = bc
                    .ForeColor = fc
                    If Count = 0 Then
                        .Left = 0
                    Else
                        ' Labels sit end to end, and the previous label was already placed earlier
                        ' in this pass. For example, widths 120 and 80 put the first three labels
                        ' at 0, 120 and 200.
                        .Left = Lbls_HotSector(Count - 1).Left + Lbls_HotSector(Count - 1).Width
                    End If
                End With
            End If

        Next

    End Sub

End Module
