''' <summary>
''' Loads and labels the bars of a CandleChart: the chart's history (Class_HST) is kept in
''' AllHSTList under "Symbol^^^BarSize", which is where ProcessHSTMsg puts the bars that come back.
''' </summary>
Module ChartDrawing

    ''' <summary>
    ''' Asks the history server for the chart's symbol and bar size. The chart is cleared and marked
    ''' not ready until the reply arrives (HST_Module.TransferBarListToHST redraws it).
    ''' </summary>
    Public Sub ReqHSTForChart(ByRef Chart As CandleChart)
        If Chart Is Nothing OrElse Chart.Symbol Is Nothing OrElse Chart.Symbol.Length = 0 Then Exit Sub
        If Chart.BarSize Is Nothing OrElse Chart.BarSize.Length = 0 Then Chart.BarSize = "D"

        Dim HSTKey As String = Chart.Symbol & "^^^" & Chart.BarSize
        Dim MyHST As Class_HST
        If AllHSTList.Contains(HSTKey) Then
            MyHST = AllHSTList.Item(HSTKey)
        Else
            MyHST = New Class_HST
            With MyHST
                .ID = HSTKey
                .Symbol = Chart.Symbol
                .BarSize = Chart.BarSize
                ' A chart's strategies go with it to the history of its new symbol or bar size.
                If Chart.STG_List IsNot Nothing Then .STG_List.AddRange(Chart.STG_List)
            End With
            AllHSTList.Add(MyHST, HSTKey)
        End If

        Chart.HST = MyHST
        Chart.Clear()
        Chart.DataReady = False
        Chart.InUpDating = True
        With MyHST
            ' The thumbnail's chart gets its tag when its form loads, after its first request.
            .Tag = CStr(Chart.Tag)
            .ExtMKT = Chart.ExtHrs
            .InUpdating = True
            .IsRealTime = Chart.UpDateEnable
        End With

        Dim MyHSTReq As New HSTReqClass
        With MyHSTReq
            .Symbol = Chart.Symbol
            .BarSize = Chart.BarSize
            .startDate = Chart.startDate
            .endDate = Chart.endDate
            .totalDays = Chart.totalDays
            .totalreqBarNum = Chart.totalreqBarNum
            .ExtHrs = Chart.ExtHrs
        End With
        HSTReqWaitList.Add(MyHSTReq)
        ReqHSTData(MyHSTReq)
    End Sub

    ''' <summary>
    ''' Handler of CandleChart.ReqDataAndRedraw (a new symbol, bar size or update switch): reloads
    ''' the chart with that tag, and its fundamentals labels.
    ''' </summary>
    Public Sub ReloadChartData(ChartTag As String)
        If Not allChartList.Contains(ChartTag) Then Exit Sub
        Dim Chart As CandleChart = allChartList.Item(ChartTag)
        ReqHSTForChart(Chart)
        If Chart.Symbol Is Nothing OrElse Chart.Symbol.Length = 0 Then Exit Sub
        Dim mSecurity As SecurityClass = GetSecurityFromSymbol(Chart.Symbol, False)
        If mSecurity Is Nothing Then Exit Sub
        If mSecurity.Got_FD_Info Then
            ShowFDInfoInChart(Chart, mSecurity)
        Else
            SendFDReqToServer_DC(mSecurity.Symbol)
        End If
    End Sub

    ''' <summary>
    ''' Puts the security's company name and notes on the chart, as the detail window does for its
    ''' first chart. Charts that do not show text info get only the company name.
    ''' </summary>
    Public Sub ShowFDInfoInChart(ByRef Chart As CandleChart, ByRef mSecurity As SecurityClass)
        If Chart Is Nothing Or mSecurity Is Nothing Then Exit Sub
        Chart.CompanyNameStr = mSecurity.CompanyName
        If Chart.CanShowTxtInfo Then
            With Chart
                .NoteServer = mSecurity.ServerNotes
                .NoteUser = mSecurity.UserNotes
                .NoteSectorU = FormatSectorU(mSecurity.SectorUser)
                .NoteSectorS = GetSectorS(mSecurity)
                .NoteTradeReason = mSecurity.TradeReason
            End With
        End If
        Chart.DrawChartInfo()
    End Sub

End Module
