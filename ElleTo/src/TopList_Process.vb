Module TopList_Process
    Public Sub ProcessScanTopListMsg(sender As String, e As EventArgs)
        Dim Msg As String = sender.ToString
        Dim data_s, temp_s() As String
        Dim ScanForIndex, MainExChangeIndex As Integer
        Dim tempStr As String = ""
        Dim PreClose As Single
        Dim tempSec As SecurityClass
        Dim SecAlreadyInList As Boolean = False
        Dim Sym As String = ""
        Dim MyChangePct As Single
        Dim AlertType As String = "UnKnown"

        data_s = Msg
        temp_s = Split(data_s, ATOM_DELIMITER)

        ScanForIndex = temp_s(1)
        MainExChangeIndex = temp_s(0)

        If Not TopListInitialized Then
            Return
        End If

        Dim Field() As String
        Dim MainExchange As String = ""

        If ScanForIndex = 0 And MainExChangeIndex = 0 Then
            iiii = 1
        ElseIf ScanForIndex = 1 Then
            iiii = 1
        End If

        If MainExChangeIndex = 0 Then
            MainExchange = "CA"
        ElseIf MainExChangeIndex = 1 Then
            MainExchange = "US"
        Else
            MainExchange = "US"
        End If

        TopListTemp.Clear()
        If TopList(ScanForIndex, MainExChangeIndex).Count > 0 Then
            TopListTemp.AddRange(TopList(ScanForIndex, MainExChangeIndex))
        End If

        TopList(ScanForIndex, MainExChangeIndex).Clear()

        Dim TopListNum As Integer = ScanTopListObject(ScanForIndex, MainExChangeIndex).Number
        data_s = temp_s(2)
        Dim RawInfo() As String = Split(data_s, "##")
        If ScanForIndex = 0 Or ScanForIndex = 3 And MainExChangeIndex = 1 Then
            iiii = 1
        End If

        If RawInfo.Count <= 0 Then
            Return
        End If

        Dim NewFDList As String = ""

        If ScanForIndex = 0 Or ScanForIndex = 3 Then
            If ScanForIndex = 0 Then
                AlertType = "TopGain"
            ElseIf ScanForIndex = 3 Then
                AlertType = "TopGain_AM"
            End If
        ElseIf ScanForIndex = 2 Or ScanForIndex = 5 Then
            If ScanForIndex = 2 Then
                AlertType = "TopLoss"
            ElseIf ScanForIndex = 5 Then
                AlertType = "TopLoss_AM"
            End If
        ElseIf ScanForIndex = 1 Or ScanForIndex = 4 Then
            If ScanForIndex = 1 Then
                AlertType = "TopActive"
            Else
                AlertType = "TopActive_AM"
            End If
        End If

        For K = 0 To RawInfo.Length - 1
            Field = Split(RawInfo(K), ",")
            If Field.Length < 20 Then
                iiii = 1
                Continue For
            End If

            Sym = Field(1)
            tempSec = GetSecurityFromSymbol(Sym, True)
            If tempSec Is Nothing Then
                Continue For
            End If

            If tempSec.DP_L1 = "" Then
                With tempSec
                    If Field(4).Length > 0 Then .BidPrice = Field(4)    'Only update when valid value
                    If Field(5).Length > 0 Then .AskPrice = Field(5)
                    If Field(6).Length > 0 Then .BidSize = Field(6)
                    If Field(7).Length > 0 Then .AskSize = Field(7)
                    If Field(8).Length > 0 Then .LastPrice = Field(8)
                    If Field(9).Length > 0 Then .Change = Field(9)
                    PreClose = .LastPrice - .Change
                    If .Close_PreDay = 0 Then .Close_PreDay = PreClose
                    If PreClose <> 0 Then
                        MyChangePct = Math.Round(.Change * 100 / PreClose, 2)
                    Else
                        MyChangePct = 0
                    End If
                    If Field(10).Length > 0 Then .Volume = Field(10)
                    If Field(11).Length > 0 Then .TradesNum = Field(11)
                    If Field(12).Length > 0 Then .VolDollar = Field(12)
                    If Field(13).Length > 0 Then .DayHigh = Field(13)
                    If Field(14).Length > 0 Then .DayLow = Field(14)
                    If Field(16).Length > 0 Then .LastTradeTimeStr = Field(16)
                    If Field(17).Length > 0 Then .OpenPrice = Field(17)
                    If Field(18).Length > 0 Then tempSec.High_52Week = Field(18)
                    If Field(19).Length > 0 Then tempSec.Low_52Week = Field(19)
                End With
            Else
                MyChangePct = tempSec.ChgPct
            End If

            'TopActive is totally different from TopGain/TopLoss
            If ScanForIndex = 1 Then
                If Not tempSec.TopActiveEnable Then
                    Continue For
                End If
            End If

            With ScanTopListObject(ScanForIndex, MainExChangeIndex)
                If tempSec.LastPrice < .MinPrice Or tempSec.LastPrice > .MaxPrice Or tempSec.Volume < .MinVolume * 1000 _
                    Or tempSec.Volume * tempSec.LastPrice < .MinDollar Or tempSec.ChgPct < .MinChgPct Or tempSec.ChgPct > .MaxChgPct Then
                    Continue For
                End If
            End With


            If TopList(ScanForIndex, MainExChangeIndex).Count < TopListNum Then
                TopList(ScanForIndex, MainExChangeIndex).Add(tempSec)

                Dim SymSubStr As String
                If ScanForIndex = 0 Or ScanForIndex = 3 Or ScanForIndex = 2 Or ScanForIndex = 5 Then
                    Dim TempSymType = ""
                    TempSymType = Sym & "," & ScanForIndex
                    If Not AlertedTopSym.Contains(TempSymType) Then
                        AlertedTopSym.Add(TempSymType)
                        UI_PutTopAlertIntoAlertMix(ScanForIndex, Sym, AlertType)
                    End If
                End If

                SymSubStr = (tempSec.Symbol).Substring(3)
                If SymSubStr.Length > 0 Then
                    If InStr(SymSubStr, ".WT") <= 0 Then    'Don't add warrants
                        If ScanForIndex = 0 Then
                            If tempSec.ChgPct >= TopGainSaveMin Then
                                tempSec.InWatchListSystem = True
                                If MainExChangeIndex = 0 Then
                                    AddSymbolToSector(tempSec.Symbol, "WatchList", "RecentTopGain_CA", WatchList.WatchListFile)
                                Else
                                    AddSymbolToSector(tempSec.Symbol, "WatchList", "RecentTopGain_US", WatchList.WatchListFile)
                                End If
                            End If
                        ElseIf ScanForIndex = 1 Then
                        ElseIf ScanForIndex = 2 Then
                            If tempSec.ChgPct <= TopLossSaveMin Then
                                tempSec.InWatchListSystem = True
                                If MainExChangeIndex = 0 Then
                                    AddSymbolToSector(tempSec.Symbol, "WatchList", "RecentTopLoss_CA", WatchList.WatchListFile)
                                Else
                                    AddSymbolToSector(tempSec.Symbol, "WatchList", "RecentTopLoss_US", WatchList.WatchListFile)
                                End If
                            End If
                        End If
                    End If
                End If
                If Not tempSec.Got_FD_Info Then
                    If NewFDList.Length = 0 Then
                        NewFDList = tempSec.Symbol
                    Else
                        NewFDList = NewFDList + "/" + tempSec.Symbol
                    End If
                End If
            End If

            If K >= RawInfo.Length - 1 Then
                Exit For
            End If
        Next

        If NewFDList.Length > 0 Then
            SendFDReqToServer_DC(NewFDList)
        End If


        If ScanForIndex = 0 Or ScanForIndex = 3 And MainExChangeIndex = 1 Then
            GetHotSectorList(ScanForIndex, MainExChangeIndex)
        End If


        'Important for DC not to request all L1 data
        If Not TopListTemp Is Nothing Then
            If TopListTemp.Count > 0 Then
                For Each tempSec In TopListTemp
                    If Not TopList(ScanForIndex, MainExChangeIndex).Contains(tempSec) Then    'New topList is cleared above.
                        Sym = tempSec.Symbol
                        TryCancelL1Data(tempSec.Symbol, "TopList_" & MainExChangeIndex & "_" & ScanForIndex, 0)
                    End If
                Next
            End If
        End If

        UI_UpdateScanTopGrid(ScanForIndex, MainExChangeIndex, AlertType)

        If Panel_Alert.TabControlAlert.SelectedIndex = 0 Then
            Panel_AlertMix.ShowAlertMixChart()
        End If
    End Sub

    Sub GetHotSectorList(ScanForIndex As Integer, MainExChangeIndex As Integer)
        Dim HotSectorList As List(Of Class_HotSector)
        Dim HotSectorKey As String = ""

        If TopList(ScanForIndex, MainExChangeIndex) Is Nothing Then
            Exit Sub
        End If
        If TopList(ScanForIndex, MainExChangeIndex).Count = 0 Then
            Exit Sub
        End If

        If ScanForIndex = 0 And MainExChangeIndex = 0 Then
            HotSectorList = HotSector.HotSectorList_CA
            HotSectorKey = "Hot_CA"
        ElseIf ScanForIndex = 0 And MainExChangeIndex = 1 Then
            HotSectorList = HotSector.HotSectorList_US
            HotSectorKey = "Hot_US"
        ElseIf ScanForIndex = 3 And MainExChangeIndex = 1 Then
            HotSectorList = HotSector.HotSectorList_US_AM
            HotSectorKey = "Hot_US_AM"
        Else
            Exit Sub
        End If
        HotSectorList.Clear()

        Dim TotalPossibleSector As Integer = 0
        Dim SectorName As String
        Dim ThisSector As Class_HotSector
        Dim Found As Boolean
        Dim ThisChgPct As Single

        For Each tempSec As SecurityClass In TopList(ScanForIndex, MainExChangeIndex)
            If ScanForIndex = 3 Then
                ThisChgPct = tempSec.ChgPct_Ext
            Else
                ThisChgPct = tempSec.ChgPct
            End If

            Dim SectorNameS = GetSectorS(tempSec)
            Dim SectorArray() As String = SectorNameS.Split(",")

            For Each SectorName In SectorArray
                Found = False
                If SectorName.Length > 0 Then
                    For Each ThisSector In HotSectorList
                        If SectorName.Trim = ThisSector.SectorName.Trim Then
                            Found = True
                            With ThisSector
                                .InTopListTimes += 1
                                TotalPossibleSector += 1
                                .TotalPctChg += ThisChgPct
                                If ThisChgPct > ThisSector.MaxPctChg Then
                                    ThisSector.MaxPctChg = ThisChgPct
                                End If
                                Exit For
                            End With
                        End If
                    Next

                    If Not Found Then
                        ThisSector = New Class_HotSector
                        ThisSector.SectorName = SectorName.Trim
                        ThisSector.InTopListTimes = 1
                        TotalPossibleSector += 1
                        ThisSector.MaxPctChg = ThisChgPct
                        ThisSector.TotalPctChg = ThisChgPct
                        HotSectorList.Add(ThisSector)
                    End If
                End If
            Next
        Next


        If User.HotSectorPctGainFirst Then
            HotSectorList.Sort(
            Function(x, y)
                ' compare the minus of MaxPctChg first, if they are not equal, use that comparison result
                Dim result = (-x.MaxPctChg).CompareTo(-y.MaxPctChg)

                ' otherwise compare the minus of InTopListTimes
                If result = 0 Then
                    result = (-x.InTopListTimes).CompareTo(-y.InTopListTimes)
                End If

                Return result
            End Function
        )
        Else
            HotSectorList.Sort(
                Function(x, y)
                    ' compare the minus of InTopListTimes first, if they are not equal, use that comparison result
                    Dim result = (-x.InTopListTimes).CompareTo(-y.InTopListTimes)

                    ' otherwise compare the minus of MaxPctChg
                    If result = 0 Then
                        result = (-x.MaxPctChg).CompareTo(-y.MaxPctChg)
                    End If

                    Return result
                End Function
            )
        End If


        Dim HotSectorMsg As String = ""
        Dim LoopIndex As Integer = 0
        For Each ThisSector In HotSectorList
            With ThisSector
                .AvgPctChg = .TotalPctChg / .InTopListTimes
                If LoopIndex = 0 Then
                    HotSectorMsg = .SectorName & "^^" & .InTopListTimes & "^^" & Format(.MaxPctChg, "0.000") & _
                        "^^" & Format(.AvgPctChg, "0.000")
                Else
                    HotSectorMsg = HotSectorMsg & "," & .SectorName & "^^" & .InTopListTimes & "^^" & Format(.MaxPctChg, "0.000") & _
                        "^^" & Format(.AvgPctChg, "0.000")
                End If
            End With
            LoopIndex = LoopIndex + 1
        Next

        If HotSectorKey.Length > 0 Then
            UI_UpdateHotSectorInfo(HotSectorKey, TotalPossibleSector, HotSectorMsg)
        End If


    End Sub

    Public Sub UI_UpdateScanTopGrid(ScanForIndex As Integer, MainExChangeIndex As Integer, AlertType As String)
        Dim i As Integer
        Dim Sym As String
        Dim tempSec As SecurityClass
        Dim MyGrid As DataGridView
        Dim MyGridCtrl As Ctrl_Grid_General
        Dim NeedReqL1List As String = ""

        Try
            With Panel_TopList
                If ScanForIndex = 0 And MainExChangeIndex = 0 Then
                    MyGridCtrl = .Ctrl_CAGainer
                ElseIf ScanForIndex = 1 And MainExChangeIndex = 0 Then
                    MyGridCtrl = .Ctrl_CAActive
                ElseIf ScanForIndex = 2 And MainExChangeIndex = 0 Then
                    MyGridCtrl = .Ctrl_CALooser
                ElseIf ScanForIndex = 0 And MainExChangeIndex = 1 Then
                    MyGridCtrl = .Ctrl_USGainer
                ElseIf ScanForIndex = 1 And MainExChangeIndex = 1 Then
                    MyGridCtrl = .Ctrl_USActive
                ElseIf ScanForIndex = 2 And MainExChangeIndex = 1 Then
                    MyGridCtrl = .Ctrl_USLooser
                ElseIf ScanForIndex = 3 And MainExChangeIndex = 1 Then
                    MyGridCtrl = .Ctrl_USGainerAH
                ElseIf ScanForIndex = 4 And MainExChangeIndex = 1 Then
                    MyGridCtrl = .Ctrl_USActiveAH
                ElseIf ScanForIndex = 5 And MainExChangeIndex = 1 Then
                    MyGridCtrl = .Ctrl_USLooserAH
                Else
                    MyGridCtrl = Nothing
                End If
            End With

            If MyGridCtrl Is Nothing Then Exit Sub
            MyGrid = MyGridCtrl.MyDgv

            If TopList(ScanForIndex, MainExChangeIndex).Count <= 0 Then
                Exit Sub
            End If

            MyGrid.Rows.Clear()


            For i = 0 To TopList(ScanForIndex, MainExChangeIndex).Count - 1
                tempSec = TopList(ScanForIndex, MainExChangeIndex).Item(i)
                Sym = tempSec.Symbol

                If ScanForIndex = 0 And MainExChangeIndex = 1 Then
                    iiii = 1
                End If

                If tempSec.ReqUsers_L1 = "" Then
                    NeedReqL1List = Sym & "," & NeedReqL1List
                End If

                MyGridCtrl.PutSecInDgvGeneral(tempSec, 0, i, AlertType, tempSec.ChgPct, tempSec.LastPrice, "AlertTime",
                                True, AlertAndScan.GetAlertRead(tempSec, AlertType))
                If i >= TopList(ScanForIndex, MainExChangeIndex).Count - 1 Then Exit For
            Next

            If Not NeedReqL1List Is Nothing Then
                If NeedReqL1List.Length > 0 Then
                    TryReqL1Data(NeedReqL1List, Nothing, MyGrid.Tag)
                End If
            End If
        Catch ex As Exception
        End Try
    End Sub


    Public Sub UI_PutTopAlertIntoAlertMix(ScanForIndex As Integer, Symbol As String, AlertType As String)
        Dim Country As String = ""
        Dim tempSec As SecurityClass
        Dim ChgPct As String = ""
        Dim Price As String = ""
        Dim IsMonitored As Boolean = False


        Country = Symbol.Substring(0, 2)
        tempSec = GetSecurityFromSymbol(Symbol, False)
        If tempSec Is Nothing Then Exit Sub

        If ScanForIndex = 0 Or ScanForIndex = 3 Then
            If ScanForIndex = 0 Then
                AlertType = "TopGain"
            ElseIf ScanForIndex = 3 Then
                AlertType = "TopGain_AM"
            End If
            If Country = "CA" Then
                If AtomSettings.ALertSettings.MixAlert_CA_TopGain Then
                    IsMonitored = True
                End If
            ElseIf Country = "US" Then
                If AtomSettings.ALertSettings.MixAlert_US_TopGain Then
                    IsMonitored = True
                End If
            End If
        ElseIf ScanForIndex = 2 Or ScanForIndex = 5 Then
            If ScanForIndex = 2 Then
                AlertType = "TopLoss"
            ElseIf ScanForIndex = 5 Then
                AlertType = "TopLoss_AM"
            End If
            If Country = "CA" Then
                If AtomSettings.ALertSettings.MixAlert_CA_TopLoss Then
                    IsMonitored = True
                End If
            ElseIf Country = "US" Then
                If AtomSettings.ALertSettings.MixAlert_US_TopLoss Then
                    IsMonitored = True
                End If
            End If
        ElseIf ScanForIndex = 1 Or ScanForIndex = 4 Then
            If ScanForIndex = 1 Then
                AlertType = "TopActive"
            Else
                AlertType = "TopActive_AM"
            End If
            If Country = "CA" Then
                If AtomSettings.ALertSettings.MixAlert_CA_TopActive Then
                    IsMonitored = True
                End If
            ElseIf Country = "US" Then
                If AtomSettings.ALertSettings.MixAlert_US_TopActive Then
                    IsMonitored = True
                End If
            End If
        End If

        If ScanForIndex = 0 Or ScanForIndex = 2 Or ScanForIndex = 3 Or ScanForIndex = 5 Then
            ChgPct = (Format(tempSec.ChgPct, "0.0") & "%")
        ElseIf ScanForIndex = 1 Or ScanForIndex = 4 Then
            ChgPct = (Format(tempSec.Volume / 1000, "##,##0") & "k")
        Else
            ChgPct = ""
        End If

        Price = FormatPrice(tempSec.LastPrice.ToString)
        Panel_AlertMix.PutTopAlertInAlertMixGrid(tempSec, AlertType, ChgPct, Price, Now.ToString("HH:mm:ss"), IsMonitored)
    End Sub

    Sub ProcessPreMktTopGainMsg(sender As Object, e As EventArgs)
        Dim Msg As String = sender.ToString
        iniCtrls.Ctrl_PMktTopGain_CA.UI_UpdatePreMKTTopGrid(Msg, 0, 20)
    End Sub

    Sub ProcessPreMktTopLossMsg(sender As Object, e As EventArgs)
        Dim Msg As String = sender.ToString
        iniCtrls.Ctrl_PMktTopLoss_CA.UI_UpdatePreMKTTopGrid(Msg, 2, 10)
    End Sub


    Sub ProcessPreMktTopActiveMsg(sender As Object, e As EventArgs)
        Dim Msg As String = sender.ToString
        iniCtrls.Ctrl_PMktTopActive_CA.UI_UpdatePreMKTTopGrid(Msg, 1, 50)
    End Sub

End Module
