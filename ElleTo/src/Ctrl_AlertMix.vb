' Feeds alerts of several kinds (news, pre-market volume, volume, top lists, patterns) into one
' general grid and decides which rows are shown. Each Put method works out a row's visibility,
' narrows it with GetVisibleSymbolWatchList, hands the row to the grid, and records the symbol in
' LastAlertMixSymbol when the row is visible. ApplyAllAlertSettings copies the checkbox states
' into AtomSettings.ALertSettings and then re-filters every existing row with the same rules.
' ShowAlertMixChart later reads LastAlertMixSymbol to point the alert chart at the most recent
' visible alert.
Imports ElleTo.Ctrl_Grid_General
Imports CSharpAPI_Lib

Public Class Ctrl_AlertMix
    Public Property SeparateWindow As Boolean
    Public Property CtrlGridAlertMix As New Ctrl_Grid_General
    Dim SelectedRowNum As Integer
    Dim MouseRow_Old As Integer = -1
    Dim MouseCol_Old As Integer = -1
    Dim Triggered_Color_Old As Color
    ''' <summary>
    ''' Builds the inner grid docked to fill this control and registers its DataGridView, tagged
    ''' "Dgv_Alert_Mix", in AllAlertList and in GridList_NoneUpdateRT with the tag as the second
    ''' argument.
    ''' </summary>
    Public Sub New()

        InitializeComponent()
        With CtrlGridAlertMix
            .Parent = Me
            .Dock = DockStyle.Fill
            .Ini_AlertGridColMenuVisibility
        End With

        Dgv_AlertMix = CtrlGridAlertMix.MyDgv
        Dgv_AlertMix.Tag = "Dgv_Alert_Mix"
        AllAlertList.Add(Dgv_AlertMix)
        GridList_NoneUpdateRT.Add(Dgv_AlertMix, CStr(Dgv_AlertMix.Tag))

    End Sub
    Private Sub Ctrl_AlertMix_Load(sender As Object, e As EventArgs) Handles Me.Load

    End Sub
    Private Sub Btn_SettingAlertMix_Click(sender As Object, e As EventArgs) Handles Btn_SettingAlertMix.Click
        Panel_AlertMix_Settings.Visible = True
        Panel_AlertMix_Settings.BringToFront()
    End Sub
    Private Sub Btn_ExitSetting_Click(sender As Object, e As EventArgs) Handles Btn_ExitSetting.Click
        Panel_AlertMix_Settings.Visible = False

    End Sub
    ''' <summary>
    ''' Settings are copied from the checkboxes before SaveUserSettings is called, so that call sees
    ''' the new values; the visible rows are re-filtered at the same time.
    ''' </summary>
    Private Sub Btn_Apply_Click(sender As Object, e As EventArgs) Handles Btn_Apply.Click
        ApplyAllAlertSettings()
        SaveUserSettings()
    End Sub
    ''' <summary>
    ''' Every row is rebuilt from scratch, so unticking a box hides rows that were shown before.
    ''' Visibility starts from the MyAlert rule, and each type-specific flag can only turn it on,
    ''' never off. The watchlist filter is applied last. Example: symbol "USXYZ" with type "Vol", US
    ''' Vol ticked and the row not a MyAlert: it starts hidden, becomes visible through the Vol
    ''' branch, and then goes through GetVisibleSymbolWatchList.
    ''' </summary>
    Public Sub ApplyAllAlertSettings()
        With AtomSettings.ALertSettings
            .MixAlert_MyAlert = Chk_MixAlert_MyAlert.Checked
            .MixAlert_US_Pattern = Chk_MixAlert_Pattern_US.Checked
            .MixAlert_US_Vol = Chk_MixAlert_Vol_US.Checked
            .MixAlert_US_News = Chk_MixAlert_News_US.Checked
            .MixAlert_US_PreMktVol = Chk_MixAlert_PreMktVol_US.Checked
            .MixAlert_US_TopGain = Chk_MixAlert_TopGain_US.Checked
            .MixAlert_US_TopActive = Chk_MixAlert_TopActive_US.Checked
            .MixAlert_US_TopLoss = Chk_MixAlert_TopLoss_US.Checked
            .MixAlert_CA_Pattern = Chk_MixAlert_Pattern_CA.Checked
            .MixAlert_CA_Vol = Chk_MixAlert_Vol_CA.Checked
            .MixAlert_CA_News = Chk_MixAlert_News_CA.Checked
            .MixAlert_CA_PreMktVol = Chk_MixAlert_PreMktVol_CA.Checked
            .MixAlert_CA_TopGain = Chk_MixAlert_TopGain_CA.Checked
            .MixAlert_CA_TopActive = Chk_MixAlert_TopActive_CA.Checked
            .MixAlert_CA_TopLoss = Chk_MixAlert_TopLoss_CA.Checked
            .MixAlert_MyWatchList_US = Chk_WatchListUser_US.Checked
            .MixAlert_SystemWatchList_US = Chk_WatchListSystem_US.Checked
            .MixAlert_OnlySymbolInWatchList_US = Chk_OnlyWatchListMixAlert_US.Checked
            .MixAlert_MyWatchList_CA = Chk_WatchListUser_CA.Checked
            .MixAlert_SystemWatchList_CA = Chk_WatchListSystem_CA.Checked
            .MixAlert_OnlySymbolInWatchList_CA = Chk_OnlyWatchListMixAlert_CA.Checked


        End With
        For Each xRow As DataGridViewRow In Dgv_AlertMix.Rows
            With xRow
                ' Symbols of three characters or fewer, and symbols with no known security, are
                ' skipped, so those rows keep whatever visibility they already had.
                Dim thisSymbol As String = GetCellContentInDgvRow(Dgv_AlertMix, .Index, "Symbol", -1)
                If thisSymbol.Length > 3 Then
                    ' The first two characters of the symbol pick the exchange branch below; any
                    ' prefix other than "US" or "CA" leaves only the MyAlert result.
                    Dim Exchange As String = thisSymbol.Substring(0, 2)
                    Dim tmpSecurity As SecurityClass = GetSecurityFromSymbol(thisSymbol, False)
                    If tmpSecurity Is Nothing Then
                        Continue For
                    End If
                    Dim AlertType As String = .Cells.Item("Col_AlertType").Value.ToString
                    With AtomSettings.ALertSettings
                        If .MixAlert_MyAlert And AlertType = "MyAlert" Then
                            xRow.Visible = True
                        Else
                            xRow.Visible = False
                        End If
                        Dim IsVisible As Boolean = xRow.Visible
                        Select Case Exchange
                            Case "US"
                                ' Any alert type that starts with "P_" counts as a pattern alert,
                                ' whatever follows the prefix.
                                If AlertType.Substring(0, 2) = "P_" Then
                                    If .MixAlert_US_Pattern Then IsVisible = True
                                ElseIf AlertType = "Vol" Then
                                    If .MixAlert_US_Vol Then IsVisible = True
                                ElseIf AlertType = "News" Then
                                    If .MixAlert_US_News Then IsVisible = True
                                ElseIf AlertType = "Vol_P" Then
                                    If .MixAlert_US_PreMktVol Then IsVisible = True
                                ElseIf AlertType = "TopGain" Then
                                    If .MixAlert_US_TopGain Then IsVisible = True
                                ElseIf AlertType = "TopActive" Then
                                    If .MixAlert_US_TopActive Then IsVisible = True
                                ElseIf AlertType = "TopLoss" Then
                                    If .MixAlert_US_TopLoss Then IsVisible = True
                                End If
                            Case "CA"
                                If AlertType.Substring(0, 2) = "P_" Then
                                    If .MixAlert_CA_Pattern Then IsVisible = True
                                ElseIf AlertType = "Vol" Then
                                    If .MixAlert_CA_Vol Then IsVisible = True
                                ElseIf AlertType = "News" Then
                                    If .MixAlert_CA_News Then IsVisible = True
                                ElseIf AlertType = "Vol_P" Then
                                    If .MixAlert_CA_PreMktVol Then IsVisible = True
                                ElseIf AlertType = "TopGain" Then
                                    If .MixAlert_CA_TopGain Then IsVisible = True
                                ElseIf AlertType = "TopActive" Then
                                    If .MixAlert_CA_TopActive Then IsVisible = True
                                ElseIf AlertType = "TopLoss" Then
                                    If .MixAlert_CA_TopLoss Then IsVisible = True
                                End If
                        End Select
                        IsVisible = GetVisibleSymbolWatchList(tmpSecurity, IsVisible)
                        xRow.Visible = IsVisible
                    End With
                Else
                    Continue For
                End If
            End With
        Next
    End Sub
    ''' <summary>
    ''' Narrows a visibility already worked out; it never makes a hidden row visible. When "only
    ''' watchlist" is off for the security's exchange, RowVisible is returned unchanged. When it is
    ''' on, the row stays visible only if the security is in a watchlist whose box is ticked.
    ''' Example: only-watchlist on, my-watchlist ticked, system-watchlist unticked, security only in
    ''' the system list, so the result is False even when RowVisible is True. For an exchange other
    ''' than US or CA, all three flags stay False and the input passes through.
    ''' </summary>
    Public Function GetVisibleSymbolWatchList(ByRef mSecurity As SecurityClass, ByVal RowVisible As Boolean) As Boolean
        Dim Exchange As String = mSecurity.ExChange
        Dim OnlyWatchList As Boolean, MyWatchList As Boolean, SystemWatchList As Boolean
        With AtomSettings.ALertSettings
            If Exchange = "US" Then
                OnlyWatchList = .MixAlert_OnlySymbolInWatchList_US
                MyWatchList = .MixAlert_MyWatchList_US
                SystemWatchList = .MixAlert_SystemWatchList_US
            ElseIf Exchange = "CA" Then
                OnlyWatchList = .MixAlert_OnlySymbolInWatchList_CA
                MyWatchList = .MixAlert_MyWatchList_CA
                SystemWatchList = .MixAlert_SystemWatchList_CA
            End If
        End With
        If OnlyWatchList Then
            If ((mSecurity.InWatchListUser AndAlso MyWatchList) Or (mSecurity.InWatchListSystem AndAlso SystemWatchList)) AndAlso RowVisible Then
                Return True
            Else
                Return False
            End If
        Else
            Return RowVisible
        End If

    End Function
    Public Sub PutNewsInAlertMixGrid(ByRef News As NewsClass, ByRef mSecurity As SecurityClass)
        Dim Keyword As String = ""
        Dim RowVisible As Boolean = False
        If News.KeyWord.Length > 0 Then
            Keyword = "[" & News.KeyWord & "]"
        End If
        If News.Visible Then
            iiii = 1
        End If
        RowVisible = News.Visible And (AtomSettings.ALertSettings.MixAlert_CA_News And News.ExChange = "CA" _
                                                Or AtomSettings.ALertSettings.MixAlert_US_News And News.ExChange = "US")
        ' A security with held shares or open orders is forced visible even if its news type is
        ' turned off, but it still goes through the watchlist filter below.
        If mSecurity IsNot Nothing AndAlso (mSecurity.HoldingShares <> 0 Or mSecurity.OrderNums <> 0) Then RowVisible = True
        RowVisible = GetVisibleSymbolWatchList(mSecurity, RowVisible)
        ' The time column uses the last five characters of TimePublished plus ":00", so a value
        ' ending in "09:30" is shown as "09:30:00".
        CtrlGridAlertMix.PutSecInDgvGeneral(mSecurity, 1, 0, "News", Keyword & News.NewsTitle, FormatPrice(News.NewsTimePrice.ToString), Strings.Right(News.TimePublished, 5) & ":00", RowVisible, News.Read)


        If RowVisible Then
            LastAlertMixSymbol = mSecurity.Symbol
        End If
    End Sub
    ''' <summary>
    ''' Unlike the other Put methods, this one works out visibility itself from the pre-market
    ''' volume flags, using the symbol's two-character prefix rather than the security's ExChange
    ''' property.
    ''' </summary>
    Public Sub PutPreMktVolAlertInAlertMixGrid(ByRef mSecurity As SecurityClass,
                                                ByVal AlertType As String, ByVal AlertDetail As String, ByVal AlertPrice As String,
                                                ByVal AlertTime As String)
        Dim RowVisible As Boolean = AtomSettings.ALertSettings.MixAlert_CA_PreMktVol And mSecurity.Symbol.Substring(0, 2) = "CA"
        RowVisible = RowVisible Or AtomSettings.ALertSettings.MixAlert_US_PreMktVol And mSecurity.Symbol.Substring(0, 2) = "US"
        RowVisible = GetVisibleSymbolWatchList(mSecurity, RowVisible)
        CtrlGridAlertMix.PutSecInDgvGeneral(mSecurity, 1, 0, AlertType, AlertDetail, AlertPrice, AlertTime, RowVisible, GetAlertRead(mSecurity, AlertType))

        ' Only visible alerts update LastAlertMixSymbol, so the chart never jumps to a row the
        ' user cannot see.
        If RowVisible Then
            LastAlertMixSymbol = mSecurity.Symbol
        End If
    End Sub
    ''' <summary>
    ''' The caller decides the starting visibility; this method only applies the watchlist filter
    ''' before adding the row as type "Vol".
    ''' </summary>
    Public Sub PutVolAlertInAlertMixGrid(ByRef mSecurity As SecurityClass, ByVal AlertMinuteVol As String, ByVal AlertPrice As String, ByVal AlertTime As String, ByVal RowVisible As Boolean)
        RowVisible = GetVisibleSymbolWatchList(mSecurity, RowVisible)
        CtrlGridAlertMix.PutSecInDgvGeneral(mSecurity, 1, 0, "Vol", AlertMinuteVol, AlertPrice, AlertTime, RowVisible, GetAlertRead(mSecurity, "Vol"))
        If RowVisible Then
            LastAlertMixSymbol = mSecurity.Symbol
        End If
    End Sub
    ''' <summary>
    ''' Same flow as the volume alert, but the caller passes the type name, which is also the key
    ''' given to GetAlertRead.
    ''' </summary>
    Public Sub PutTopAlertInAlertMixGrid(ByRef mSecurity As SecurityClass, ByVal AlertType As String, ByVal AlertDetail As String, ByVal AlertPrice As String, ByVal AlertTime As String, ByVal RowVisible As Boolean)
        RowVisible = GetVisibleSymbolWatchList(mSecurity, RowVisible)
        CtrlGridAlertMix.PutSecInDgvGeneral(mSecurity, 1, 0, AlertType, AlertDetail, AlertPrice, AlertTime, RowVisible, GetAlertRead(mSecurity, AlertType))
        If RowVisible Then
            LastAlertMixSymbol = mSecurity.Symbol
        End If
    End Sub
    ''' <summary>
    ''' The AlertType passed here is what ApplyAllAlertSettings later tests for the "P_" prefix when
    ''' it re-filters the rows.
    ''' </summary>
    Public Sub PutPatternAlertInAlertMixGrid(ByRef mSecurity As SecurityClass,
                                                       ByVal AlertType As String, ByVal AlertDetail As String, ByVal AlertPrice As String,
                                                       ByVal AlertTime As String, ByVal RowVisible As Boolean)
        RowVisible = GetVisibleSymbolWatchList(mSecurity, RowVisible)
        CtrlGridAlertMix.PutSecInDgvGeneral(mSecurity, 1, 0, AlertType, AlertDetail, AlertPrice, AlertTime, RowVisible, GetAlertRead(mSecurity, AlertType))

        If RowVisible Then
            LastAlertMixSymbol = mSecurity.Symbol
        End If
    End Sub
    ''' <summary>
    ''' Does nothing when the chart already shows the last alert symbol, so repeated calls do not
    ''' request history again. If the symbol does not resolve to a security, the chart is left as it
    ''' is.
    ''' </summary>
    Public Sub ShowAlertMixChart()
        If LastAlertMixSymbol <> Panel_Alert.Chart_Alert.Symbol Then
            Dim ALertSecurity As SecurityClass = GetSecurityFromSymbol(LastAlertMixSymbol, False)
            If ALertSecurity Is Nothing Then Exit Sub
            ' The symbol is set before ReqHSTForChart is called on the chart. Fundamental info is
            ' drawn right away when the security already has it; otherwise a request is sent to
            ' the server instead.
            Panel_Alert.Chart_Alert.Symbol = LastAlertMixSymbol
            ReqHSTForChart(Panel_Alert.Chart_Alert)
            If ALertSecurity.Got_FD_Info Then
                ShowFDInfoInChart(Panel_Alert.Chart_Alert, ALertSecurity)
            Else
                SendFDReqToServer_DC(LastAlertMixSymbol)
            End If
        End If
    End Sub
End Class
