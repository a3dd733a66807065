Imports System.Windows.Forms.VisualStyles.VisualStyleElement

Public Class Frm_Chart_Abr

    Public Chart_Abr As New CandleChart

    Private Sub Frm_Chart_Abr_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        With Chart_Abr
            .Parent = Panel1
            .Dock = DockStyle.Fill
            .Tag = "Chart_Abr"
            .CanShowTxtInfo = True
            .BarWidth = 3
            ' VB "/" is floating division: 3 * 2 / 5 gives 1.2.
            .BarGap = .BarWidth * 2 / 5
            ' Alpha 200 of 255 makes the price and volume panels slightly translucent.
            .PicPrice.BackColor = Color.FromArgb(200, 25, 25, 15)
            .PicVolume.BackColor = Color.FromArgb(200, 25, 25, 15)
            AddHandler .ReqDataAndRedraw, AddressOf ChartDrawing.ReloadChartData
            AddHandler .GotNewsLink, AddressOf NewsProcess.GotChartNewsLink
            AddHandler .Lbl_Insider_Clicked, AddressOf InsiderTrading.ReqSecInsiderTrades
            AddHandler .AddChartSymbolToWatchListOrMySector, AddressOf WatchList.AddChartSymbolToWatchList
            AddHandler .NewOrderFromChart, AddressOf OrderProcess.NewOrderFromChartOrList
            AddHandler .GotMousePrice, AddressOf OrderProcess.GotChartMousePositionPrice_NewOrderWindow

        End With

        ' The chart list is keyed by Tag, so a later load keeps the first registered chart and
        ' never adds a duplicate key.
        If Not allChartList.Contains(Chart_Abr.Tag.ToString) Then
            allChartList.Add(Chart_Abr, Chart_Abr.Tag.ToString)
        End If

    End Sub

    Private Sub Timer_DelayToHideChartAbr_Tick(sender As Object, e As EventArgs) Handles Timer_DelayToHideChartAbr.Tick
        ' After the 700 ms delay, hides only if ChartAbrShow is still False.
        If Me.Visible = True And ChartAbrShow = False Then
            Me.Visible = False
        End If

        ' Stopped on every tick, so each start gives one check.
        Timer_DelayToHideChartAbr.Enabled = False
    End Sub

    Private Sub Frm_Chart_Abr_MouseEnter(sender As Object, e As EventArgs) Handles MyBase.MouseEnter
    End Sub

    Private Sub Frm_Chart_Abr_MouseLeave(sender As Object, e As EventArgs) Handles MyBase.MouseLeave
    End Sub


    Private Sub Timer_DelayToShowChartAbr_Tick(sender As Object, e As EventArgs) Handles Timer_DelayToShowChartAbr.Tick
        ' Retries every 500 ms until AppIsReady, then shows once and stops.
        If AppIsReady Then
            ShowChartAbr()
            Timer_DelayToShowChartAbr.Enabled = False
        End If

    End Sub

    Private Sub Panel1_Paint(sender As Object, e As PaintEventArgs) Handles Panel1.Paint

    End Sub
End Class
