Imports System.Windows.Forms
Imports ElleTo
Imports Newtonsoft.Json
Imports Xunit

' Parts of jobs that nothing hooked up or made, or that read a value under the wrong name: a button
' whose handler had no Handles, a generator never made, a setting taken from the other market's box.
' Each goes through the program's own controls in the shared main window.
<Collection("Main window")>
Public Class Jobs_Wiring
    Private ReadOnly UI As MainWindow

    Public Sub New(UI As MainWindow)
        Me.UI = UI
        ProgramWindow.Ready(UI)
    End Sub

    ' A property added from the detail window's property menu is saved into its grid and the
    ' security's list; Cancel empties the boxes.
    <Fact>
    Public Sub MiningPropertyAddedInTheDetailWindowIsSavedAndCancelEmptiesTheBoxes()
        UI.Run(Sub()
                   Dim Sec = GetSecurityFromSymbol("CA.PROP", True)
                   With CtrlDetailWindow(1)
                       .Cmb_Symbol.Text = "CA.PROP"
                       .AddNewToolStripMenuItem.PerformClick()
                       .txtPropertyName.Text = "Gold Hill"
                       .txtJV.Text = "50/50"
                       Try
                           Press(.btnPropertySave)
                           Assert.Equal("GOLD HILL", .GridProperties.Rows(0).Cells(0).Value)
                           Assert.Equal("50/50", Sec.PropertyList.Single().JV)
                           Assert.True(allPropertyList.Contains("CA.PROP:GOLD HILL"))
                       Finally
                           If allPropertyList.Contains("CA.PROP:GOLD HILL") Then allPropertyList.Remove("CA.PROP:GOLD HILL")
                           Sec.PropertyList.Clear()
                       End Try

                       .txtPropertyName.Text = "Cancelled"
                       Press(.btnPropertyCancel)
                       Assert.Equal("", .txtPropertyName.Text)
                   End With
               End Sub)
    End Sub

    ' The test feed of testuser01 in a detail window showing CA.TD runs: each tick sends a made-up
    ' trade and draws the next delay (20 to 90 ms).
    <Fact>
    Public Sub TestFeedOfTestUserTicks()
        UI.Run(Sub()
                   Dim UserName = User.UserName
                   User.UserName = "testuser01"
                   With CtrlDetailWindow(1)
                       Dim Symbol = .MySymbol, Sec = .MySecurity
                       .MySymbol = "CA.TD"
                       .MySecurity = New SecurityClass With {.Symbol = "CA.TD"}
                       Try
                           Press(.BtnTestTInfo)
                           Assert.True(.TimerTInfoTest.Enabled)
                           IBJobTests.WaitFor(Function() .TimerTInfoTest.Interval < 100, "the test feed's tick")
                       Finally
                           If .TimerTInfoTest.Enabled Then Press(.BtnTestTInfo)
                           .TimerTInfoTest.Interval = 500
                           .MySymbol = Symbol
                           .MySecurity = Sec
                           User.UserName = UserName
                       End Try
                       Assert.False(.TimerTInfoTest.Enabled)
                   End With
               End Sub)
    End Sub

    ' The pattern alert settings keep each market's own switch: CA on and US off shows a CA
    ' pattern alert.
    <Fact>
    Public Sub PatternAlertSettingsKeepTheCanadianSwitch()
        UI.Run(Sub()
                   Dim Saved = AtomSettings.ALertSettings
                   AtomSettings.ALertSettings = JsonConvert.DeserializeObject(Of Settings_Alert.Class_AlertSetting)(JsonConvert.SerializeObject(Saved))
                   Try
                       With Panel_Alert
                           .Chk_PatternAlert_CA.Checked = True
                           .Chk_PatternAlert_US.Checked = False
                           .Txt_PatternAlertPriceMin_CA.Text = "0" : .Txt_PatternAlertPriceMax_CA.Text = "1000"
                           .Txt_PatternAlertPriceMin_US.Text = "0" : .Txt_PatternAlertPriceMax_US.Text = "1000"
                           Press(.Btn_PatternAlertSetting_Apply)
                           FromServer("Alert_AllPatternAlerts", "P_60mU,CA.PSET,2.5,20240102 09:45:00,a,b,c,d,0,0")
                           Dim Row = .Dgv_Alert_Pattern.Rows(Array.IndexOf(Symbols(.Dgv_Alert_Pattern), "CA.PSET"))
                           Assert.True(Row.Visible)
                       End With
                   Finally
                       AtomSettings.ALertSettings = Saved
                       Settings_Alert.LoadAlertSettings()
                   End Try
               End Sub)
    End Sub

    ' The first detail window's loop button starts the loop over the chosen list at the first
    ' click and stops it at the second.
    <Fact>
    Public Sub DetailWindowLoopButtonStartsAndStopsTheLoop()
        UI.Run(Sub()
                   Dim Chosen = CurrentDgv_LoopShow
                   FromServer("Alert_AllPatternAlerts", "P_60mU,CA.LOOP,2.5,20240102 09:45:00,a,b,c,d,0,0")
                   CurrentDgv_LoopShow = Panel_Alert.Dgv_Alert_Pattern
                   CurrentDgv_LoopShow.Rows(0).Selected = True
                   Try
                       Press(CtrlDetailWindow(0).Btn_LoopShow)
                       Assert.True(Panel_Alert.Timer_LoopShow.Enabled)
                       Press(CtrlDetailWindow(0).Btn_LoopShow)
                       Assert.False(Panel_Alert.Timer_LoopShow.Enabled)
                   Finally
                       Panel_Alert.Timer_LoopShow.Enabled = False
                       CurrentDgv_LoopShow = Chosen
                   End Try
               End Sub)
    End Sub

    ' A condition built in the screener's form with the list's "like" operator finds the
    ' securities whose name holds the word.
    <Fact>
    Public Sub ScreenerLikeConditionFromTheFormFindsTheName()
        UI.Run(Sub()
                   For Each S As SecurityClass In {New SecurityClass With {.Symbol = "CA.LKG", .CompanyName = "Lk Gold Corp"},
                                  New SecurityClass With {.Symbol = "CA.LKS", .CompanyName = "Lk Silver Corp"}}
                       SecurityList_CA(S.Symbol) = S
                   Next
                   With MainForm_ATM.Panel_Search
                       .Cmb_SecSearch_ExChange.Text = "CA"
                       .Txt_SQL.Text = "Symbol LIKE 'CA.LK%'"
                       .CMB_DB1.Text = "" : .Cmb_DB2.Text = "AND" : .CmbColumns_DB.Text = "CompanyName"
                       .Cmb_DB_3.SelectedIndex = .Cmb_DB_3.Items.Count - 1
                       .Cmb_DB_4.Text = "Gold" : .Txt_DB_2.Text = "%'"
                       Press(.BtnAddPre_DB)
                       Press(.Btn_DB_SearchDB)
                       Assert.Equal({"CA.LKG"}, Symbols(.DgvSecList_DB))
                   End With
               End Sub)
    End Sub
End Class
