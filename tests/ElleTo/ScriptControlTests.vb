Imports ElleTo
Imports Xunit

' User scripts through the program's own calls, run by stubs/MSScriptControl.
<Collection("Main window")>
Public Class ScriptControlTests
    Private ReadOnly UI As MainWindow

    Public Sub New(UI As MainWindow)
        Me.UI = UI
        ProgramWindow.Ready(UI)
    End Sub

    <Fact>
    Public Sub AlertConditionOnTheSecurityIsValid()
        Dim Sec As New SecurityClass With {.Symbol = "US.ABC", .LastPrice = 2}
        Assert.Equal("True:Valid", ScriptModule.ChkScriptAlertCondition(Sec, "S.LastPrice > 1", "VBScript"))
        ' AddObject(.., True) puts the security's members and the script's own names in reach.
        Assert.Equal("False:Valid", ScriptModule.ChkScriptAlertCondition(Sec, "LastPrice > 3 Or Last < 2", "VBScript"))
    End Sub

    <Fact>
    Public Sub UnparsableConditionShowsTheErrorAndIsInvalid()
        Dim Sec As New SecurityClass With {.Symbol = "US.ABC", .LastPrice = 2}
        ' The box shows on the main window's thread, where ProgramWindow's timer closes it (a form made
        ' on the runner's thread keeps later tests' socket connects from completing under Mono).
        UI.Run(Sub()
                   Boxes.Clear()
                   Assert.Equal("False:Invalid", ScriptModule.ChkScriptAlertCondition(Sec, "S.LastPrice >", "VBScript"))
                   Assert.Equal("LastPrice = 2" & vbCrLf & "Error in Function ChkScriptAlertCondition:" & vbCrLf & "S.LastPrice >" & vbCrLf & "Expression expected.", Boxes.Single())
               End Sub)
    End Sub

    <Fact>
    Public Sub StrategyMarksTheBarsItOpensOn()
        Dim Sec As New SecurityClass With {.Symbol = "US.ABC", .LastPrice = 2}
        Dim STG As New Class_Strategy With {.STGName = "UpDay", .Direction = "BUY", .ScriptLanguage = "VBScript", .MaxBarNumBeforeN = 1,
            .OpenConditionStr = "C(n) > O(n)", .OpenOtherConditionStr = "R = V(n) >= 200"}
        Dim Bars As New List(Of Class_BarData)
        ' Bars 0-5: up, up, down, up, up, up; volume 300 but bar 4 (100).
        For i = 0 To 5
            Bars.Add(New Class_BarData With {.StartTime = "2020010" & (i + 1), .Open = 10, .Close = If(i = 2, 9, 11), .High = 12, .Low = 8, .Volume = If(i = 4, 100, 300)})
        Next
        Dim HST As New Class_HST With {.SC_HST = New MSScriptControl.ScriptControl}
        Dim Alerts As New List(Of Class_BarAlert)
        ModuleStrategy.IniSC(Sec, STG, "D", Bars, Alerts, HST)
        ModuleStrategy.CalSTG(Sec, STG, "D", Bars, Alerts, HST)
        ' Bars up to MaxBarNumBeforeN are not tried; bar 2 is down and bar 4 fails the other condition.
        Assert.Equal({3, 5}, Alerts.Select(Function(a) a.BarNum_Alert))
        Assert.All(Alerts, Sub(a) Assert.Equal("UpDay", a.AlertType))
    End Sub
End Class
