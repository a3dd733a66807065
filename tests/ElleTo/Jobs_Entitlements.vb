Imports System.IO
Imports System.Windows.Forms
Imports ElleTo
Imports Xunit

' The paid entitlements CanMyAlert, CanAutoTrade and CanSTG_Chart: the account server's stand-in gives
' the Free tier, which keeps MyAlert, auto orders and chart strategies closed; only this test sets them.
<Collection("Main window")>
Public Class Jobs_Entitlements
    Implements IClassFixture(Of ASMStandIn)
    Private ReadOnly UI As MainWindow

    Public Sub New(UI As MainWindow, StandIn As ASMStandIn)
        Me.UI = UI
    End Sub

    <Fact>
    Public Sub FreeTierKeepsMyAlertAutoTradeAndStrategiesClosedAndTheEntitlementsOpenThem()
        UI.Run(Sub()
            ' The start's ReqUserInfo: the reply is applied on the UI thread.
            User.UserName = "demo"
            User.UserLevel = ""
            CommWith_ASM.ReqUserInfo()
            IBJobTests.WaitFor(Function() User.UserLevel = "Free", "the user info")
            Assert.Equal({"F", "F", "F"}, {User.CanMyAlert, User.CanAutoTrade, User.CanSTG_Chart})

            DataDir_C = Path.Combine(Path.GetTempPath(), "ElleTo-Entitlements")
            Directory.CreateDirectory(Path.Combine(DataDir_C, "Alerts", "MyAlert"))
            Dim Sec = GetSecurityFromSymbol("US.ENTL", True)
            Sec.LastPrice = 2
            With Panel_Alert
                .Txt_Symbol_MyAlert.Text = "US.ENTL"
                .RtxtCondition_MyAlert.Text = "S.LastPrice > 1"
                .CmbScriptType_MyAlert.Text = "VBScript"
            End With
            NewOrderFromChartOrList("US.ENTL")
            Dim Order = Application.OpenForms.OfType(Of Frm_NewOrder).Single()
            With Order
                .Cmb_OrderAction.Text = "BUY"
                .Txt_OrderPrice.Text = "2"
                .Txt_OrderQty.Text = "10"
                .RtxtAutoOrderOpenCondition.Text = "S.LastPrice > 1"
                .CmbScriptType_NewOrder.Text = "VBScript"
            End With
            ' A strategy on a daily chart's history of three up bars: it opens on bar 2 (bars 0-1 are not tried).
            Dim HST As New Class_HST With {.Symbol = "US.ENTL"}
            HST.STG_List.Add(New Class_Strategy With {.STGName = "Up", .Direction = "BUY", .ScriptLanguage = "VBScript", .MaxBarNumBeforeN = 1, .OpenConditionStr = "C(n) > O(n)"})
            AllHSTList.Add(HST, "US.ENTL^^^D")
            Dim Bars = Enumerable.Range(1, 3).Select(Function(i) New Class_BarData With {.StartTime = "2020010" & i, .Open = 10, .Close = 11, .High = 12, .Low = 8, .Volume = 300}).ToList()
            Dim Transfer = Sub() HST_Module.TransferBarListToHST(Bars, New List(Of Class_Restruct), New List(Of NewsClass), New List(Of String), Sec, "D", "")

            Dim Alerts = Alarm.MyAlertList.Count, AutoOrders = AutoTradeList.Count
            Try
                IBJobTests.Click(Panel_Alert.Btn_MyAlert_AddNew)
                IBJobTests.Click(Order.BtnAddAutoOrder)
                Transfer()
                Assert.Equal(Alerts, Alarm.MyAlertList.Count)
                Assert.Equal(AutoOrders, AutoTradeList.Count)
                Assert.Null(HST.SC_HST)
                Assert.Empty(HST.BarAlertList)

                User.CanMyAlert = "T" : User.CanAutoTrade = "T" : User.CanSTG_Chart = "T"
                IBJobTests.Click(Panel_Alert.Btn_MyAlert_AddNew)
                Assert.Equal("S.LastPrice > 1", Alarm.MyAlertList.Last().AlertCondition)
                Assert.True(File.Exists(Path.Combine(DataDir_C, "Alerts", "MyAlert", "MyAlerts.txt")))
                IBJobTests.Click(Order.BtnAddAutoOrder)
                Assert.Equal("US.ENTL", AutoTradeList.Last().Symbol)
                Transfer()
                Assert.Equal({2}, HST.BarAlertList.Select(Function(a) a.BarNum_Alert))
                ' A bar whose condition cannot be judged (1 \ 0 on 300 shares) after a matching bar does not match.
                HST.STG_List(0).OpenConditionStr = "C(n) > O(n) And 1 \ (V(n) - 300) >= 0"
                Bars(2).Volume = 400
                Bars.Add(New Class_BarData With {.StartTime = "20200104", .Open = 10, .Close = 11, .High = 12, .Low = 8, .Volume = 300})
                Transfer()
                Assert.Equal({2}, HST.BarAlertList.Select(Function(a) a.BarNum_Alert))
                ' Prices written with a decimal comma reach the script whole.
                HST.STG_List(0).OpenConditionStr = "C(n) > O(n)"
                For Each B In Bars
                    B.Open = 10.5F : B.Close = 10.75F
                Next
                Dim Culture = Threading.Thread.CurrentThread.CurrentCulture
                Threading.Thread.CurrentThread.CurrentCulture = New Globalization.CultureInfo("de-DE")
                Try
                    Transfer()
                Finally
                    Threading.Thread.CurrentThread.CurrentCulture = Culture
                End Try
                Assert.Equal({2, 3}, HST.BarAlertList.Select(Function(a) a.BarNum_Alert))
            Finally
                User.CanMyAlert = "F" : User.CanAutoTrade = "F" : User.CanSTG_Chart = "F"
                AllHSTList.Remove("US.ENTL^^^D")
            End Try
        End Sub)
    End Sub
End Class
