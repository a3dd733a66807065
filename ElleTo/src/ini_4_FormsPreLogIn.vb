''' <summary>
''' Creates and positions the pre-login windows, then loads the alert settings and the strategy
''' list. The visible forms are each set 10 pixels inside the start-up form on every side. The news
''' panel is moved into its own window. Several other forms are shown and hidden at once so they are
''' fully created before first use. Two further routines build the index and multi charts from
''' counts in the user settings. Each chart gets the same six event handlers, is registered in
''' allChartList under its tag, and is laid out by its host panel. Both routines require the host
''' panels from Ini_Controls.
''' </summary>
Module ini_4_FormsPreLogIn
    Public Sub Ini_FormsPreLogIn()
        MainForm_ATM = New FrmMain
        With MainForm_ATM
            ' Shown before sizing; each form is inset 10 pixels per side, so a 1000-pixel-wide
            ' start-up form gives a width of 980.
            .Show()
            .Left = Frm_StartUp.Left + 10
            .Top = Frm_StartUp.Top + 10
            .Height = Frm_StartUp.Height - 20
            .Width = Frm_StartUp.Width - 20
        End With

        With FrmNews
            .Show()
            .Left = Frm_StartUp.Left + 10
            .Top = Frm_StartUp.Top + 10
            .Height = Frm_StartUp.Height - 20
            .Width = Frm_StartUp.Width - 20
        End With

        ' Panel_News must already exist; docking it in FrmNews marks it as a separate window, with
        ' tag "M" and the pin image on its separate/merge button.
        With Panel_News
            .Parent = FrmNews
            .Dock = DockStyle.Fill
            .SeparateWindow = True
            .Btn_SeparateMergeNews.Tag = "M"
            .Btn_SeparateMergeNews.BackgroundImage = Img_Pin
        End With

        With FrmTopList
            .Show()
            .Left = Frm_StartUp.Left + 10
            .Top = Frm_StartUp.Top + 10
            .Height = Frm_StartUp.Height - 20
            .Width = Frm_StartUp.Width - 20
        End With

        With FrmChartIndex
            .Show()
            .Left = Frm_StartUp.Left + 10
            .Top = Frm_StartUp.Top + 10
            .Height = Frm_StartUp.Height - 20
            .Width = Frm_StartUp.Width - 20
        End With

        With Frm_EditSecInfo
            ' Show followed by Hide forces the form and its controls to be created now, while
            ' keeping it off screen.
            .Show()
            .Hide()
        End With

        With Frm_Chart_Abr
            .Show()
            .Hide()
        End With

        Lbl_ToolTip = New Frm_ToolTip
        With Lbl_ToolTip
            ' The tooltip window takes its label's size before it is first shown.
            .Size = .Label_ToolTip.Size
            .Visible = False
        End With
        With Lbl_ToolTip
            .Show()
            .Hide()
        End With

        With FrmChartStudy
            .Show()
            .Hide()
        End With
        With FrmChartList
            .Show()
            .Hide()
        End With
        With FrmAllAlert
            .Show()
            .Hide()
        End With
        With Frm_NewsContent
            .Show()
            .Hide()
            ' Loads an empty page, so the news viewer starts with no leftover content.
            .WebView2_NewsContent.Source = New Uri("about:blank")
        End With
        With Frm_Chat
            .Show()
            .Hide()
        End With

        'init frm_WatchList
        With Frm_WatchList
            .Show()
            .Hide()
        End With

        'pre load order form
        With Frm_NewOrder
            .Show()
            .Hide()
        End With

        'init FGI alert settings
        LoadFGIAlertSettings()

        'init strategy list
        LoadStrategyListFromFile()
    End Sub

    Public Sub InitializeIndexChartForm()
        ' ChartIndex_1 needs room for User.ChartIndexNum entries; a count of zero creates no
        ' charts.
        For i = 0 To User.ChartIndexNum - 1
            ChartIndex_1(i) = New CandleChart
            With ChartIndex_1(i)
                ' Tags are 1-based: i = 0 gives "Chart_I_1". The tag is also the key in
                ' allChartList.
                .Tag = "Chart_I_" & (i + 1).ToString
                .Parent = Panel_ChartIndex
                .CanShowTxtInfo = True
                .Active = True
                .Visible = True

                AddHandler .ReqDataAndRedraw, AddressOf ReloadChartData
                AddHandler .GotNewsLink, AddressOf GotChartNewsLink
                AddHandler .Lbl_Insider_Clicked, AddressOf InsiderTrading.ReqSecInsiderTrades
                AddHandler .AddChartSymbolToWatchListOrMySector, AddressOf WatchList.AddChartSymbolToWatchList
                AddHandler .NewOrderFromChart, AddressOf OrderProcess.NewOrderFromChartOrList 'double click to open frm_newOrder
                AddHandler .GotMousePrice, AddressOf OrderProcess.GotChartMousePositionPrice_NewOrderWindow 'if new order form is opened, click to change Lmt price and stop price
            End With

            ' The key check stops a second entry under the same tag when this runs again; the
            ' chart registered first keeps the key.
            If Not allChartList.Contains(ChartIndex_1(i).Tag) Then
                allChartList.Add(ChartIndex_1(i), ChartIndex_1(i).Tag)
            End If
        Next
        ' Layout runs once, after every chart has been parented to the panel.
        Panel_ChartIndex.Panel_ChartIndex_Resize()
    End Sub

    Public Sub InitializeMultiChart()
        'start multiChart
        For i = 0 To User.ChartMultiNum - 1
            ChartMulti(i) = New CandleChart
            With ChartMulti(i)
                .Tag = "Chart_L_" & (i + 1).ToString
                .Parent = Panel_ChartMulti
                .CanShowTxtInfo = True
                ' ChartMultiUpdatable switches Active and UpDateEnable together, so multi charts
                ' are either fully live or fully static.
                If PublicVar_C.User.ChartMultiUpdatable = True Then
                    .Active = True
                    .UpDateEnable = True
                Else
                    .Active = False
                    .UpDateEnable = False
                End If
                ' Multi charts start with extended hours turned off.
                .ExtHrs = False

                AddHandler .ReqDataAndRedraw, AddressOf ReloadChartData
                AddHandler .GotNewsLink, AddressOf GotChartNewsLink
                AddHandler .Lbl_Insider_Clicked, AddressOf InsiderTrading.ReqSecInsiderTrades
                AddHandler .AddChartSymbolToWatchListOrMySector, AddressOf WatchList.AddChartSymbolToWatchList
                AddHandler .NewOrderFromChart, AddressOf OrderProcess.NewOrderFromChartOrList 'double click to open frm_newOrder
                AddHandler .GotMousePrice, AddressOf OrderProcess.GotChartMousePositionPrice_NewOrderWindow 'if new order form is opened, click to change Lmt price and stop price
            End With

            ' Uses the same tag-keyed duplicate guard as the index charts, with the tag converted
            ' to text.
            If Not allChartList.Contains(ChartMulti(i).Tag.ToString) Then
                allChartList.Add(ChartMulti(i), ChartMulti(i).Tag.ToString)
            End If
        Next
        ' Panel initialisation runs after all multi charts exist, so it sees the full set.
        Panel_ChartMulti.ChartMultiInitialize()
    End Sub

End Module
