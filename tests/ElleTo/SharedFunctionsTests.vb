Imports ElleTo
Imports Xunit

' SharedFunctions is a Friend module, so ElleTo must let the tests see it (InternalsVisibleTo("Tests")).

<Collection("Main window")>
Public Class SharedFunctionsTests
    <Fact>
    Public Sub EachUserIsCountedOnceAndTheLastRemovalEmptiesTheList()
        ' L1_C/L2_C keep the users of a quote subscription this way and cancel it when "" is left.
        Dim Users As String = ""
        Users = SharedFunctions.AddNameToString(Users, "Chart1", ",")
        Users = SharedFunctions.AddNameToString(Users, "Chart1", ",")
        Users = SharedFunctions.AddNameToString(Users, "L2", ",")
        Assert.Equal("Chart1,L2", Users)
        Users = SharedFunctions.RemoveNameFromString(Users, "Chart1", ",")
        Assert.True(SharedFunctions.NameExistInStr(Users, "L2", ","))
        Assert.Equal("", SharedFunctions.RemoveNameFromString(Users, "L2", ","))
    End Sub

    <Fact>
    Public Sub SedarFilingsAreToldFromNewsByTheirTitle()
        Assert.True(SharedFunctions.IsSedar("SEDAR: Interim financial statements"))
        Assert.False(SharedFunctions.IsSedar("Abc Mining drills 10 m of 5 g/t"))
    End Sub

    <Fact>
    Public Sub PricesBelowOneDollarKeepTheHalfCent()
        Assert.Equal(Format(0.035, "0.000"), SharedFunctions.FormatPrice("0.035"))
        Assert.Equal(Format(12.3, "0.00"), SharedFunctions.FormatPrice("12.3"))
    End Sub

    <Fact>
    Public Sub TheSymbolCellGivesTheSymbolWithoutTheCompanyName()
        Dim Dgv As New DataGridView
        Dgv.Columns.Add("ColSymbol", "Symbol")
        Dgv.Rows.Add("CA.ABC" & vbCrLf & "Abc Mining")
        Assert.Equal(0, SharedFunctions.Get_ColumnNum("symbol", Dgv))
        Assert.Equal("CA.ABC", SharedFunctions.GetCellContentInDgvRow(Dgv, 0, "Symbol"))
    End Sub
End Class
