''' <summary>
''' Builds a candle chart in the left panel of a split container, gives it starting state, routes
''' its events to shared handlers in other modules, and registers it in a shared chart list under
''' its tag. A toggle button moves the control between a separate study form and the main form's
''' panel, with SeparateWindow recording the current placement.
''' </summary>
Public Class Ctrl_ChartStudy
    Public Property SeparateWindow As Boolean
    Public Sub New()
        ' This call is required by the designer.
        InitializeComponent()
        ' Created after InitializeComponent because the chart's parent,
        ' SplitContainer_ChartStudy.Panel1, must already exist.
        CandleChartStudy = New CandleChart
        With CandleChartStudy
            .Name = "Chart_Study"
            .Tag = "Chart_Study"

            .BarType = "Candle"
            .CompanyNameStr = ""
            .DataReady = False

            .Parent = SplitContainer_ChartStudy.Panel1
            .Dock = DockStyle.Fill
            .DrawCompleted = False
            .endDate = 0
            .InUpDating = False
            .Location = New Point(0, 0)
            .oldLastPrice = 0
            .oldSymbol = Nothing
            .oldVolume = 0
            .Size = New Size(478, 192)
            .startDate = Nothing
            .Symbol = Nothing
            .TabIndex = 0
            .totalDays = 1300
            .totalreqBarNum = 0
            .UpDateEnable = True
            .Active = True

            ' Each handler is a method of another module, so the same code serves events from this
            ' chart and any other chart wired to it.
            AddHandler .GotNewsLink, AddressOf NewsProcess.GotChartNewsLink
            AddHandler .ReqDataAndRedraw, AddressOf ChartDrawing.ReloadChartData
            AddHandler .Lbl_Insider_Clicked, AddressOf InsiderTrading.ReqSecInsiderTrades

            AddHandler .AddChartSymbolToWatchListOrMySector, AddressOf WatchList.AddChartSymbolToWatchList
            AddHandler .NewOrderFromChart, AddressOf OrderProcess.NewOrderFromChartOrList
            AddHandler .GotMousePrice, AddressOf OrderProcess.GotChartMousePositionPrice_NewOrderWindow
        End With

        ' The key is always "Chart_Study", so only the first instance's chart is registered and
        ' later ones skip the Add.
        If Not allChartList.Contains(CandleChartStudy.Tag.ToString) Then
            allChartList.Add(CandleChartStudy, CandleChartStudy.Tag.ToString, Nothing, Nothing)
        End If
    End Sub

    Private Sub Ctrl_ChartStudy_Load(sender As Object, e As EventArgs)

    End Sub

    Private Sub Btn_BackTest_Click(sender As Object, e As EventArgs) Handles Btn_BackTest.Click

    End Sub

    Private Sub SplitContainer_ChartStudy_SplitterMoved(sender As Object, e As SplitterEventArgs) Handles SplitContainer_ChartStudy.SplitterMoved

    End Sub

    Private Sub BtnChangeParentWindow_ChartMulti_Click(sender As Object, e As EventArgs) Handles BtnChangeParentWindow_ChartMulti.Click
        ' The button's Tag ("M" when detached, "S" when docked) and pin image change with
        ' SeparateWindow.
        If Not SeparateWindow Then
            SeparateWindow = True
            BtnChangeParentWindow_ChartMulti.Tag = "M"
            BtnChangeParentWindow_ChartMulti.BackgroundImage = Img_Pin
            Me.Parent = FrmChartStudy
            FrmChartStudy.Show()
            FrmChartStudy.BringToFront()
        Else
            SeparateWindow = False
            BtnChangeParentWindow_ChartMulti.Tag = "S"
            BtnChangeParentWindow_ChartMulti.BackgroundImage = Img_UnPin
            FrmChartStudy.Visible = False
            With CtrlChartStudy
                .Parent = MainForm_ATM.Panel_Main
                .Dock = DockStyle.Fill
                .BringToFront()
            End With
        End If
        ' Runs in both branches so the control fills whichever parent it now has.
        Me.Dock = DockStyle.Fill
    End Sub
End Class
