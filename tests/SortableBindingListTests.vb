Imports ElleTo
Imports System.ComponentModel
Imports System.Windows.Forms
Imports Xunit

Public Class SortableBindingListTests
    <Fact>
    Public Sub GridSortsBoundHoldingsByTheNumberInAColumn()
        Dim Holdings As New MySortableBindingList(Of Class_Holding)
        For Each Value In {"$900.00", "$1,250.50", "$75.00"}
            Holdings.Add(New Class_Holding With {.Symbol = Value, .MKTValue = Value})
        Next
        Using Frm As New Form, Grid As New DataGridView
            Frm.Controls.Add(Grid)
            Grid.DataSource = Holdings
            Frm.Show()
            Grid.Sort(Grid.Columns("MKTValue"), ListSortDirection.Descending)
            Assert.Equal({"$1,250.50", "$900.00", "$75.00"}, Holdings.Select(Function(H) H.MKTValue).ToArray)
            Assert.Equal("$1,250.50", Grid.Rows(0).Cells("Symbol").Value)
            Assert.Equal(SortOrder.Descending, Grid.SortOrder)
        End Using
    End Sub
End Class
