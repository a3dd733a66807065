' Handles events of the Dgv_HotSector grid: content clicks and mouse leaves do nothing, and data
' errors are reported through ShowMsgHandler.
Imports System.Windows.Forms.DataGridView

Public Class Ctrl_Grid_HotSector
    Private Sub Dgv_HotSector_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles Dgv_HotSector.CellContentClick
    End Sub

    Private Sub Dgv_HotSector_CellMouseLeave(sender As Object, e As DataGridViewCellEventArgs) Handles Dgv_HotSector.CellMouseLeave
    End Sub

    Private Sub Dgv_HotSector_DataError(sender As Object, e As DataGridViewDataErrorEventArgs) Handles Dgv_HotSector.DataError
        ' Needs Dgv_HotSector.Tag set beforehand, since ToString is called on it; the message
        ' gives row, column and full exception text.
        ShowMsgHandler.ShowErrorMsg("The error is from Dgv_HotSector tag=" & Dgv_HotSector.Tag.ToString & vbCrLf & "Row:" & e.RowIndex & " Col:" & e.ColumnIndex & " " & e.Exception.ToString)
    End Sub
End Class
