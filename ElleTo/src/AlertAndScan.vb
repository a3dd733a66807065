''' <summary>
''' Turns volume alert messages from the server into grid rows, and decides whether each volume or
''' pattern alert should be shown. ProcessAllVolAlertMsg clears the volume alert state and replays a
''' full message through ProcessAlertVolMsg. ProcessAlertVolMsg parses each record and hands it to
''' both the volume grid and the mixed grid, asking GetAlertVisible_Vol whether to show it and
''' GetAlertRead for its read mark. The two visibility functions run their checks in a fixed order:
''' per-market switches, then the price range, then the show-only and never-show symbol lists held
''' in this module's public fields. UI_PopUpAlert shows one alert text in a pop-up dialog.
''' </summary>
Module AlertAndScan
    Public Dgv_AlertMix As DataGridView
    Public CurrentDgv_Mouse As DataGridView
    Public LastAlertMixSymbol, LastAlertVolSymbol, LastAlertPatternSymbol, LastAlertTopListSymbol, LastAlertPreMktSymbol, LastAlertNewsSymbol As String
    ''' <summary>
    ''' Show-only and never-show symbol lists for pattern and volume alerts. GetAlertVisible_Pattern
    ''' and GetAlertVisible_Vol consult them only when the matching OnlyShow or NotShow setting is
    ''' on.
    ''' </summary>
    Public SymList_OnlyShow_Pattern As New List(Of String)
    Public SymList_NotShow_Pattern As New List(Of String)
    Public SymList_OnlyShow_Vol As New List(Of String)
    Public SymList_NotShow_Vol As New List(Of String)
    Public AlertedTopSym As New List(Of String)
    Public PreMKTAlertList As New Collection

    ''' <summary>
    ''' The sender's text may hold several volume alert records separated by "^^^". Each record is
    ''' split by SepComma into symbol, price, two volumes and a volume label. Blank records are skipped.
    ''' </summary>
    Public Sub ProcessAlertVolMsg(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim MsgIn As String, Items1() As String
        Dim AlertSymbol As String = "", AlertTime As Long = 0, AlertCount As String = "", AlertPrice As String = "", AlertVol1 As Long, AlertVol2 As Long
        Dim AlertVolume As String = "", AlertRatio As String = ""
        Dim mSecurity As SecurityClass
        Dim DgvTrade As DataGridView, DgvVol5M As DataGridView, DgvPattern As DataGridView
        Dim DgvType As String = ""

        If InStr(sender.ToString, "^^^", CompareMethod.Binary) > 0 Then iiii = 1
        ' A message without "^^^" becomes a single record, so the same loop handles both single
        ' and batched messages.
        Dim MsgLines = Split(sender.ToString, "^^^")
        For mmmm As Integer = 0 To MsgLines.Length - 1
            MsgIn = MsgLines(mmmm).Trim
            If MsgIn.Length = 0 Then Continue For

            ' Positions are fixed: 0 symbol, 1 price, 2 and 3 volumes, 4 volume label. CLng on a
            ' non-numeric volume field raises a conversion error and stops the rest of the batch.
            Items1 = Split(MsgIn, SepComma)
            AlertSymbol = Items1(0)
            If AlertSymbol Is Nothing Then AlertSymbol = ""

            AlertPrice = Items1(1)
            AlertVol1 = CLng(Items1(2))
            AlertVol2 = CLng(Items1(3))
            AlertVolume = Items1(4)
            ' Only the second space-separated token of the label is kept, so "x 2.5" becomes
            ' "2.5". A label with no space is kept whole.
            Dim AlertVolumeSplit = Split(AlertVolume, " ")
            If AlertVolumeSplit.Length > 1 Then
                AlertVolume = AlertVolumeSplit(1)
            Else
                AlertVolume = AlertVolume
            End If

            mSecurity = GetSecurityFromSymbol(AlertSymbol, True)

            ' MinXVolAlertList is keyed by symbol, so a symbol repeated in later records or
            ' messages is added only once.
            If MinXVolAlertList.Contains(AlertSymbol) = False Then MinXVolAlertList.Add(AlertSymbol, AlertSymbol)
            ' Both grids receive the record only when the user's volume-alert flag is "T". Each
            ' grid gets its own visibility answer, because "Vol" and "Mix" use different market
            ' switches. Format "##,##0" groups thousands, so 1234567 is shown as "1,234,567".
            If User.CanVolAlert = "T" Then
                Panel_Alert.CtrlAlertVol.PutSecInDgvGeneral(mSecurity, 1, 0, "Vol", Format(AlertVol1, "##,##0"), AlertPrice, AlertVolume, CBool(GetAlertVisible_Vol(AlertSymbol, CSng(AlertPrice), "Vol")), GetAlertRead(mSecurity, "Vol"))
                Panel_AlertMix.PutVolAlertInAlertMixGrid(mSecurity, Format(AlertVol1, "##,##0"), AlertPrice, AlertVolume, CBool(GetAlertVisible_Vol(AlertSymbol, CSng(AlertPrice), "Mix")))
            End If
        Next
        ' The mixed chart is redrawn once per message, after all records are placed, and only
        ' while tab 0 or 3 is selected.
        If Panel_Alert.TabControlAlert.SelectedIndex = 0 Or Panel_Alert.TabControlAlert.SelectedIndex = 3 Then
            Panel_AlertMix.ShowAlertMixChart()
        End If
        Exit Sub
    End Sub

    ''' <summary>
    ''' Reloads the complete volume alert set, then asks the server for the pattern alert list.
    ''' Pattern alerts are therefore requested only after the volume alerts have been placed.
    ''' </summary>
    Public Sub ProcessAllVolAlertMsg(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim MsgIn As String, Items1(), MsgLines() As String
        Dim AlertSymbol As String = "", AlertTime As Long = 0, AlertCount As String = "", AlertPrice As String = "", AlertVol1 As Long, AlertVol2 As Long
        Dim AlertVolume As String = "", AlertRatio As String = "", AlertInfo As String = "", AlertInfo2 As String = ""
        Dim mSecurity As SecurityClass
        Dim DgvTrade As DataGridView, DgvVol5M As DataGridView, DgvPattern As DataGridView
        Dim DgvType As String = ""
        Frm_StartUp.lblLoadProgress.Text = "正在下载VolAlerts..."
        ' DoEvents lets the startup label repaint before the parsing work blocks the UI thread.
        System.Windows.Forms.Application.DoEvents()

        MsgIn = sender.ToString
        MsgLines = Split(MsgIn, SepCaret3)
        ' Clearing the symbol collection and the grid rows first means the replay starts from
        ' empty. Without this, earlier rows would stay, and the duplicate check in
        ' ProcessAlertVolMsg would skip symbols seen before.
        MinXVolAlertList.Clear()
        Panel_Alert.Dgv_Alert_Vol.Rows.Clear()
        ' The whole text is passed as the sender argument, and ProcessAlertVolMsg splits it into
        ' records on "^^^".
        ProcessAlertVolMsg(MsgIn, Nothing)

        MsgSendToServer_DC.SendPatternAlertsListReqToServer_DC()
    End Sub


    ''' <summary>
    ''' A read mark counts only when it was stored as the alert type plus SepPipe plus the current date,
    ''' so marks from other dates read as unread. A Nothing security gives False.
    ''' </summary>
    Public Function GetAlertRead(ByRef mSecurity As SecurityClass, ByVal AlertType As String) As Boolean
        GetAlertRead = False
        If mSecurity Is Nothing = False Then
            If mSecurity.AlertViewedList.Contains(AlertType & SepPipe & CurrentDateLong.ToString) Then GetAlertRead = True
        End If
    End Function

    ''' <summary>
    ''' No return type is declared, so callers wrap the result in CBool. The country is the symbol's
    ''' first two characters, and a symbol shorter than two characters makes Substring throw.
    ''' </summary>
    Public Function GetAlertVisible_Vol(ByVal AlertSymbol As String, ByVal AlertPrice As Single, ByVal DgvType As String)
        Dim country As String = AlertSymbol.Substring(0, 2)
        Dim PriceMin As Single = 0, PriceMax As Single = 1000000
        GetAlertVisible_Vol = True
        If DgvType = "Vol" Then iiii = 1
        ' The switch checked depends on the grid type. A country other than US or CA is not hidden
        ' at this step.
        If (DgvType = "Mix" And country = "US" And AtomSettings.ALertSettings.MixAlert_US_Vol = False) Or
            (DgvType = "Mix" And country = "CA" And AtomSettings.ALertSettings.MixAlert_CA_Vol = False) Or
            (DgvType = "Vol" And country = "US" And AtomSettings.ALertSettings.Alert_Vol_US = False) Or
            (DgvType = "Vol" And country = "CA" And AtomSettings.ALertSettings.Alert_Vol_CA = False) Then GetAlertVisible_Vol = False
        ' Any country other than US takes the CA bounds. For example, with US bounds 1 to 50, a US
        ' alert at 0.5 or 60 is hidden, while one at exactly 1 or 50 still shows.
        If GetAlertVisible_Vol = True Then
            If country = "US" Then
                PriceMax = AtomSettings.ALertSettings.VolAlertPriceMax_US
                PriceMin = AtomSettings.ALertSettings.VolAlertPriceMin_US
            Else
                PriceMax = AtomSettings.ALertSettings.VolAlertPriceMax_CA
                PriceMin = AtomSettings.ALertSettings.VolAlertPriceMin_CA
            End If
            If AlertPrice > PriceMax Or AlertPrice < PriceMin Then GetAlertVisible_Vol = False
        End If


        ' The show-only list runs before the never-show list, and both can be active at once. A
        ' symbol in both lists is then hidden.
        If GetAlertVisible_Vol = True Then
            If AtomSettings.ALertSettings.OnlyShowVolAlertInList = True Then
                If SymList_OnlyShow_Vol.Contains(AlertSymbol) = False Then GetAlertVisible_Vol = False
            End If
        End If
        If GetAlertVisible_Vol = True Then
            If AtomSettings.ALertSettings.NotShowVolAlertInList = True Then
                If SymList_NotShow_Vol.Contains(AlertSymbol) = True Then GetAlertVisible_Vol = False
            End If
        End If
    End Function

    ''' <summary>
    ''' Same chain as GetAlertVisible_Vol: market switch, then a per-type switch, then price range,
    ''' then symbol lists. The first failing check decides the result.
    ''' </summary>
    Public Function GetAlertVisible_Pattern(ByVal AlertSymbol As String, ByVal AlertPrice As Single, ByVal DgvType As String, ByVal AlertType As String)
        Dim country As String = AlertSymbol.Substring(0, 2)
        Dim PriceMin As Single = 0, PriceMax As Single = 1000000
        GetAlertVisible_Pattern = True
        If country = "US" And (AlertType = "P_WU" Or AlertType = "P_DU") Then
            iiii = 1
        End If
        If (DgvType = "Mix" And country = "US" And AtomSettings.ALertSettings.MixAlert_US_Pattern = False) Or
            (DgvType = "Mix" And country = "CA" And AtomSettings.ALertSettings.MixAlert_CA_Pattern = False) Or
            (DgvType = "Pattern" And country = "US" And AtomSettings.ALertSettings.Alert_Pattern_US = False) Or
            (DgvType = "Pattern" And country = "CA" And AtomSettings.ALertSettings.Alert_Pattern_CA = False) Then GetAlertVisible_Pattern = False
        ' Each listed pattern code has its own setting. A code not listed here passes this step
        ' unchanged.
        With AtomSettings.ALertSettings
            If GetAlertVisible_Pattern = True Then
                If AlertType = "P_WU" And .Alert_pattern_WU = False Then
                    GetAlertVisible_Pattern = False
                ElseIf AlertType = "P_WD" And .Alert_Pattern_WD = False Then
                    GetAlertVisible_Pattern = False
                ElseIf AlertType = "P_W50U" And .Alert_Pattern_W50U = False Then
                    GetAlertVisible_Pattern = False
                ElseIf AlertType = "P_W50D" And .Alert_Pattern_W50D = False Then
                    GetAlertVisible_Pattern = False
                ElseIf AlertType = "P_W120U" And .Alert_Pattern_W120U = False Then
                    GetAlertVisible_Pattern = False
                ElseIf AlertType = "P_W120D" And .Alert_Pattern_W120D = False Then
                    GetAlertVisible_Pattern = False
                ElseIf AlertType = "P_W200U" And .Alert_Pattern_W200U = False Then
                    GetAlertVisible_Pattern = False
                ElseIf AlertType = "P_W200D" And .Alert_Pattern_W200D = False Then
                    GetAlertVisible_Pattern = False
                    'DU DD
                ElseIf AlertType = "P_DU" And .Alert_pattern_DU = False Then
                    GetAlertVisible_Pattern = False
                ElseIf AlertType = "P_DD" And .Alert_Pattern_DD = False Then
                    GetAlertVisible_Pattern = False
                ElseIf AlertType = "P_D50U" And .Alert_Pattern_D50U = False Then
                    GetAlertVisible_Pattern = False
                ElseIf AlertType = "P_D50D" And .Alert_Pattern_D50D = False Then
                    GetAlertVisible_Pattern = False
                ElseIf AlertType = "P_D120U" And .Alert_Pattern_D120U = False Then
                    GetAlertVisible_Pattern = False
                ElseIf AlertType = "P_D120D" And .Alert_Pattern_D120D = False Then
                    GetAlertVisible_Pattern = False
                ElseIf AlertType = "P_D200U" And .Alert_Pattern_D200U = False Then
                    GetAlertVisible_Pattern = False
                ElseIf AlertType = "P_D200D" And .Alert_Pattern_D200D = False Then
                    GetAlertVisible_Pattern = False
                ElseIf AlertType = "P_15MinU" And .Alert_Pattern_15MinU = False Then
                    GetAlertVisible_Pattern = False
                ElseIf AlertType = "P_5MinU" And .Alert_Pattern_5MinU = False Then
                    GetAlertVisible_Pattern = False
                ElseIf AlertType = "P_15MinD" And .Alert_Pattern_15MinD = False Then
                    GetAlertVisible_Pattern = False
                ElseIf AlertType = "P_5MinD" And .Alert_Pattern_5MinD = False Then
                    GetAlertVisible_Pattern = False
                End If
            End If
        End With

        ' Pattern alerts use their own price bounds, separate from the volume bounds. A non-US
        ' country falls back to the CA pair.
        If GetAlertVisible_Pattern = True Then
            If country = "US" Then
                PriceMax = AtomSettings.ALertSettings.PatternAlertPriceMax_US
                PriceMin = AtomSettings.ALertSettings.PatternAlertPriceMin_US
            Else
                PriceMax = AtomSettings.ALertSettings.PatternAlertPriceMax_CA
                PriceMin = AtomSettings.ALertSettings.PatternAlertPriceMin_CA
            End If
            If AlertPrice > PriceMax Or AlertPrice < PriceMin Then GetAlertVisible_Pattern = False
        End If

        If GetAlertVisible_Pattern = True Then
            If AtomSettings.ALertSettings.OnlyShowPatternAlertInList = True Then
                If SymList_OnlyShow_Pattern.Contains(AlertSymbol) = False Then GetAlertVisible_Pattern = False
            End If
        End If
        If GetAlertVisible_Pattern = True Then
            If AtomSettings.ALertSettings.NotShowPatternAlertInList = True Then
                If SymList_NotShow_Pattern.Contains(AlertSymbol) = True Then GetAlertVisible_Pattern = False
            End If
        End If
    End Function

    ''' <summary>
    ''' Show is called before TopMost is set, so the dialog is already open when raised above other
    ''' windows. Inserting at index 0 keeps the newest alert at the top of the list.
    ''' </summary>
    Public Sub UI_PopUpAlert(ByVal sender As Object, ByVal e As System.EventArgs)
        With Dlg_AlertMsg
            .Show()
            .TopMost = True
            .Lbl_AlertMsg.Text = sender.ToString
            .LST_AlertMsg.Items.Insert(0, sender.ToString)
        End With
    End Sub


End Module
