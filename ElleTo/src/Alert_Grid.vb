''' <summary>
''' Removes the alert highlight from a grid's symbol cells by giving each matching cell its row's
''' default back colour again.
''' </summary>
Module Alert_Grid
    Public Sub ResetAlertReadInOtherGrid(ByRef MyDgv As DataGridView, ByVal Symbol_Alert As String, ByVal AlertType As String, ByVal NewsID As String)
        Dim SymbolCol As Integer = Get_ColumnNum("Symbol", MyDgv)
        Dim TypeCol As Integer = Get_ColumnNum("Type", MyDgv)
        Dim NewsIDCol As Integer = Get_ColumnNum("NewsID", MyDgv)
        Dim Symbol_Row = ""
        ' News alerts leave the grid unchanged. For other types, every row with the same symbol
        ' and type is reset, except Vol, which stops after the first match.
        If AlertType = "News" Then
        Else
            For Each DGV_Row As DataGridViewRow In MyDgv.Rows
                Symbol_Row = SharedFunctions.GetSymbolInDgvRow(MyDgv, DGV_Row.Index, SymbolCol)
                If Symbol_Row = Symbol_Alert And (DGV_Row.Cells(TypeCol).Value = AlertType) Then
                    DGV_Row.Cells(SymbolCol).Style.BackColor = DGV_Row.DefaultCellStyle.BackColor
                    If AlertType = "Vol" Then Exit For
                End If
            Next
        End If
    End Sub
End Module
