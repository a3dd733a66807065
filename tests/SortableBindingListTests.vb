Imports ElleTo
Imports System.ComponentModel
Imports System.Windows.Forms
Imports Xunit

' The form is made on the main window's thread: under Mono the first thread that shows a form
' takes the shared WindowsFormsSynchronizationContext control, and an await on the main window's
' thread (the data-server connect of IBJobTests) would then never come back.
<Collection("Main window")>
Public Class SortableBindingListTests
    Private ReadOnly UI As MainWindow

    Public Sub New(UI As MainWindow)
        Me.UI = UI
    End Sub

    <Fact>
    Public Sub GridSortsBoundHoldingsByTheNumberInAColumn()
        UI.Run(Sub()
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
               End Sub)
    End Sub
End Class
