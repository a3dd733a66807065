Imports System.IO
Imports ElleTo
Imports Xunit

' Jobs of sections F and G (top lists, sectors, watch lists, search, export) through the program's
' own code, in the shared main window.
<Collection("Main window")>
Public Class Jobs_Lists
    Private ReadOnly UI As MainWindow

    Public Sub New(UI As MainWindow)
        Me.UI = UI
        ProgramWindow.Ready(UI)
    End Sub

    ' J51 and J52: a filter typed in the screener finds the listed securities it fits, keeps it in
    ' the history, and the result grid saves to CSV.
    <Fact>
    Public Sub ScreenerFilterFindsTheFittingSecuritiesAndTheGridSavesToCsv()
        UI.Run(Sub()
                   For Each S As SecurityClass In {New SecurityClass With {.Symbol = "CA.DBA", .CompanyName = "Dbsearch Alpha", .LastPrice = 1.5},
                                  New SecurityClass With {.Symbol = "CA.DBB", .CompanyName = "Dbsearch Beta", .LastPrice = 20}}
                       SecurityList_CA(S.Symbol) = S
                   Next
                   With MainForm_ATM.Panel_Search
                       .Cmb_SecSearch_ExChange.Text = "CA"
                       .Txt_SQL.Text = "Symbol LIKE 'CA.DB%' AND LastPrice < 2"
                       Press(.Btn_DB_SearchDB)
                       Assert.Equal({"CA.DBA"}, Symbols(.DgvSecList_DB))
                       Assert.StartsWith("Symbol LIKE 'CA.DB%' AND LastPrice < 2", .ListBox_HistorySQL.Items(0).ToString)
                       Dim Csv = Path.Combine(PublicVar_C.DataDir_C, "SecSearch", "Found.csv")
                       SecSearch.SaveDgvListToCSV(Csv, .DgvSecList_DB, True)
                       Assert.Equal({"Symbol", "CA.DBA"}, File.ReadAllLines(Csv))
                   End With
               End Sub)
    End Sub
    ' J46: the top insider filers from the data server fill the buy and sell grids, the biggest
    ' volume first.
    <Fact>
    Public Sub TopInsiderFilersFillTheBuyAndSellGridsBiggestFirst()
        UI.Run(Sub()
                   FromServer("InsiderTopFilers", "0^^1^^CA.INSA^^300|0^^1^^CA.INSB^^900|1^^1^^CA.INSC^^-500|6^^1^^US.INSD^^100")
                   Assert.Equal({"CA.INSB", "CA.INSA"}, Symbols(Ctrl_InsiderBuy_CA.DgvInsider))
                   Assert.Equal({"CA.INSC"}, Symbols(Ctrl_InsiderSell_CA.DgvInsider))
                   Assert.Equal({"US.INSD"}, Symbols(Ctrl_InsiderBuy_US.DgvInsider))
               End Sub)
    End Sub
End Class
