' Shows or hides rows in alert grids and handles a few panel events. Each SetRowVisible method
' finds the AlertPrice, Symbol and Type columns by name and then walks every row. For each
' matching row it asks AlertAndScan whether that symbol and price should be visible, and sets the
' row's Visible flag to match. The click handlers open or close the settings group boxes.
Imports System.Data.Common
Imports System.Windows

Partial Public Class Ctrl_AlertPanel
    Inherits UserControl

    ''' <summary>
    ''' DgvType is "Pattern" or "Mix". In a "Pattern" grid every row is checked. In a "Mix" grid
    ''' only rows whose Type marks a pattern alert are checked, and other rows keep their current
    ''' visibility.
    ''' </summary>
    Public Sub SetRowVisible_Pattern(DgvType As String, ByRef Dgv As DataGridView) 'DgvType= Pattern|Mix

        Dim thisAlertPrice As Single = 0
        Dim thisPatternAlertPriceLimit As Single = 1000000
        Dim alertType As String = ""
        Dim isPatternAlertType As Boolean = False
        Dim thisSymbol As String
        Dim thisPrice As Single
        Dim rowIndex As Integer
        Dim thisAlertVisible As Boolean = False

        ' An empty grid returns before any column lookup.
        If Dgv.Rows.Count <= 0 Then Exit Sub

        Dim ColIndex_AlertPrice As Integer = SharedFunctions.Get_ColumnNum("AlertPrice", Dgv)
        Dim ColIndex_Symbol As Integer = SharedFunctions.Get_ColumnNum("Symbol", Dgv)
        Dim ColIndex_Type As Integer = SharedFunctions.Get_ColumnNum("Type", Dgv)

        For rowIndex = 0 To Dgv.Rows.Count - 1
            alertType = Dgv.Rows(rowIndex).Cells(ColIndex_Type).Value.ToString()
            ' The Type must be longer than two characters, so "P_Flag" counts as a pattern alert
            ' but "P_" alone does not.
            If alertType.Length > 2 AndAlso alertType.Substring(0, 2) = "P_" Then
                isPatternAlertType = True
            Else
                isPatternAlertType = False
            End If

            If DgvType = "Pattern" Or (isPatternAlertType AndAlso DgvType = "Mix") Then
                thisSymbol = SharedFunctions.GetCellContentInDgvRow(Dgv, rowIndex, "Symbol", ColIndex_Symbol)

                ' The dollar sign is stripped before conversion, so "$12.50" becomes 12.5.
                thisPrice = CSng(Dgv.Rows(rowIndex).Cells(ColIndex_AlertPrice).Value.ToString().Replace("$", ""))

                ' Rows whose symbol is three characters or shorter are not changed and keep any
                ' visibility set earlier.
                If thisSymbol.Length > 3 Then
                    thisAlertVisible = AlertAndScan.GetAlertVisible_Pattern(thisSymbol, thisPrice, DgvType, alertType)
                    If thisAlertVisible = False Then
                        Dgv.Rows(rowIndex).Visible = False
                    Else
                        Dgv.Rows(rowIndex).Visible = True
                    End If
                End If
            End If
        Next
    End Sub

    ''' <summary>
    ''' Works like SetRowVisible_Pattern, but in a "Mix" grid only rows whose Type is exactly "Vol"
    ''' are checked. The alert type is not passed on to AlertAndScan.
    ''' </summary>
    Public Sub SetRowVisible_Vol(DgvType As String, ByRef Dgv As DataGridView)

        Dim alertType As String = ""
        Dim thisSymbol As String
        Dim thisPrice As Single
        Dim thisAlertVisible As Boolean = False

        If Dgv.Rows.Count <= 0 Then Exit Sub

        Dim rowIndex As Integer
        Dim ColIndex_AlertPrice As Integer = SharedFunctions.Get_ColumnNum("AlertPrice", Dgv)
        Dim ColIndex_Symbol As Integer = SharedFunctions.Get_ColumnNum("Symbol", Dgv)
        Dim ColIndex_Type As Integer = SharedFunctions.Get_ColumnNum("Type", Dgv)

        For rowIndex = 0 To Dgv.Rows.Count - 1
            alertType = Dgv.Rows(rowIndex).Cells(ColIndex_Type).Value.ToString()

            If DgvType = "Vol" Or (alertType = "Vol" AndAlso DgvType = "Mix") Then
                thisSymbol = SharedFunctions.GetCellContentInDgvRow(Dgv, rowIndex, "Symbol", ColIndex_Symbol)

                thisPrice = CSng(Dgv.Rows(rowIndex).Cells(ColIndex_AlertPrice).Value.ToString().Replace("$", ""))

                If thisSymbol.Length > 3 Then
                    thisAlertVisible = AlertAndScan.GetAlertVisible_Vol(thisSymbol, thisPrice, DgvType)
                    If thisAlertVisible = False Then
                        Dgv.Rows(rowIndex).Visible = False
                    Else
                        Dgv.Rows(rowIndex).Visible = True
                    End If
                End If
            End If
        Next
    End Sub

    Private Sub Dgv_Alert_PatternHistory_CellContentClick(sender As Object, e As DataGridViewCellEventArgs)

    End Sub

    Private Sub Dgv_Alert_Pattern_CellContentClick(sender As Object, e As DataGridViewCellEventArgs)

    End Sub


    Private Sub Dgv_MyAlert_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles Dgv_MyAlert.CellContentClick
    End Sub

    ''' <summary>
    ''' When the pointer leaves a cell, the chart is hidden after a delay rather than at once.
    ''' </summary>
    Private Sub Dgv_MyAlert_CellMouseLeave(sender As Object, e As DataGridViewCellEventArgs) Handles Dgv_MyAlert.CellMouseLeave
        GeneralFunctions.DelayToHideChartAbr()
    End Sub

    Private Sub Btn_Setting_PatternAlert_Click(sender As Object, e As EventArgs) Handles Btn_Setting_PatternAlert.Click
        Grp_Setting_PatternAlert.Visible = True
        ' BringToFront draws the settings box above sibling controls that overlap it.
        Grp_Setting_PatternAlert.BringToFront()
    End Sub

    Private Sub Btn_Setting_VolAlert_Click(sender As Object, e As EventArgs) Handles Btn_Setting_VolAlert.Click
        Grp_Setting_VolAlert.Visible = True
        Grp_Setting_VolAlert.BringToFront()
    End Sub

    Private Sub Btn_CloseVolAlertSetting_Click(sender As Object, e As EventArgs) Handles Btn_CloseVolAlertSetting.Click
        ' Closing only hides the box, so its controls keep the values they had.
        Grp_Setting_VolAlert.Visible = False
    End Sub

    Private Sub RtxtCondition_MyAlert_TextChanged(sender As Object, e As EventArgs) Handles RtxtCondition_MyAlert.TextChanged

    End Sub

    Private Sub Dgv_Alert_User_DataError(sender As Object, e As DataGridViewDataErrorEventArgs) Handles Dgv_Alert_User.DataError
        ' Handling DataError stops the grid's default error dialog. The grid's Tag, the row and
        ' column indexes, and the exception text are shown instead.
        ShowMsgHandler.ShowErrorMsg("The error is from dgv_Alert_User tag=" & Dgv_Alert_User.Tag.ToString & vbCrLf & "Row:" & e.RowIndex & " Col:" & e.ColumnIndex & " " & e.Exception.Message)
    End Sub

End Class
