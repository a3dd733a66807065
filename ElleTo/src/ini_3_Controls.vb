''' <summary>
''' Creates the main panel controls and docks the already existing hot-sector and alert-mix controls
''' into them. The order matters: the top-list panel must exist before its split-container panels
''' receive children. Likewise, the alert panel must exist before the alert mix is placed on its
''' tab. The alert panel's grids then each get a string tag as an identifier.
''' </summary>
Module ini_3_Controls
    Public Sub Ini_Controls()
        '-----------init controls---------------
        Panel_ChartMulti = New Ctrl_ChartMulti
        Panel_News = New Ctrl_News

        ' Must be created before the three hot-sector controls below are parented into its
        ' split-container panels.
        Panel_TopList = New Ctrl_TopList
        With CtrlHotSectorDay_CA
            .Parent = Panel_TopList.SplitContainer_HotSector_CA_US.Panel1
            .Dock = DockStyle.Fill
        End With

        With CtrlHotSectorDay_US
            .Parent = Panel_TopList.SplitContainer_HotSector_US_USAM.Panel1
            .Dock = DockStyle.Fill
        End With
        With CtrlHotSectorDayAM_US
            .Parent = Panel_TopList.SplitContainer_HotSector_US_USAM.Panel2
            .Dock = DockStyle.Fill
        End With

        Panel_ChartIndex = New Ctrl_ChartIndex
        Panel_Alert = New Ctrl_AlertPanel
        Panel_AlertMix = New Ctrl_AlertMix
        ' Placed on the alert panel's tab, so Panel_Alert must be created first.
        With Panel_AlertMix
            .Parent = Panel_Alert.TabPage_AllAlertMix
            .Dock = DockStyle.Fill
        End With

        Panel_WatchList = New Ctrl_WatchListPanel
        With Panel_Alert
            ' The user grid's tag differs from its control name, so code matching on the tag must
            ' use this string.
            .Dgv_MyAlert.Tag = "Dgv_Alert_User"
            .Dgv_Alert_Pattern.Tag = "Dgv_Alert_Pattern"
            .Dgv_Alert_PatternHistory.Tag = "Dgv_Alert_PatternH"
            .Dgv_Alert_Vol.Tag = "Dgv_Alert_Vol"
        End With

        BrokerHoldingPanel = New Ctrl_BrokerHolding

    End Sub
End Module
