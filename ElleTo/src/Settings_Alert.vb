' Moves alert settings between the shared AtomSettings.ALertSettings object and the alert panels,
' and turns typed symbol text into de-duplicated symbol lists backed by text files.
' LoadAlertSettings pushes stored values into whichever of Panel_AlertMix and Panel_Alert exist.
' SaveUserSettings serializes the whole AtomSettings object to JSON and hands it to
' UpdateUserSettingsToServer. GetAndSaveAlertSymbolList parses typed text and writes it to a file,
' and LoadAlertSymbolList reads such a file back, fills the matching panel text box and parses it
' by the same rules. Class_AlertSetting holds the flags and price bounds, with defaults set by
' property initializers.
Imports System.IO
Imports Newtonsoft.Json
Module Settings_Alert


    ''' <summary>
    ''' Values flow one way, from settings to controls; nothing here reads the controls back. Each
    ''' panel is checked for Nothing on its own, so settings load into whichever panels exist and
    ''' the rest are skipped without error.
    ''' </summary>
    Sub LoadAlertSettings()

        Dim Alertsetting = AtomSettings.ALertSettings

        If Panel_AlertMix IsNot Nothing Then
            Panel_AlertMix.Chk_MixAlert_MyAlert.Checked = Alertsetting.MixAlert_MyAlert
            Panel_AlertMix.Chk_MixAlert_Pattern_US.Checked = Alertsetting.MixAlert_US_Pattern
            Panel_AlertMix.Chk_MixAlert_Vol_US.Checked = Alertsetting.MixAlert_US_Vol
            Panel_AlertMix.Chk_MixAlert_News_US.Checked = Alertsetting.MixAlert_US_News
            Panel_AlertMix.Chk_MixAlert_PreMktVol_US.Checked = Alertsetting.MixAlert_US_PreMktVol
            Panel_AlertMix.Chk_MixAlert_TopGain_US.Checked = Alertsetting.MixAlert_US_TopGain
            Panel_AlertMix.Chk_MixAlert_TopActive_US.Checked = Alertsetting.MixAlert_US_TopActive
            Panel_AlertMix.Chk_MixAlert_TopLoss_US.Checked = Alertsetting.MixAlert_US_TopLoss
            Panel_AlertMix.Chk_MixAlert_Pattern_CA.Checked = Alertsetting.MixAlert_CA_Pattern
            Panel_AlertMix.Chk_MixAlert_Vol_CA.Checked = Alertsetting.MixAlert_CA_Vol
            Panel_AlertMix.Chk_MixAlert_News_CA.Checked = Alertsetting.MixAlert_CA_News
            Panel_AlertMix.Chk_MixAlert_PreMktVol_CA.Checked = Alertsetting.MixAlert_CA_PreMktVol
            Panel_AlertMix.Chk_MixAlert_TopGain_CA.Checked = Alertsetting.MixAlert_CA_TopGain
            Panel_AlertMix.Chk_MixAlert_TopActive_CA.Checked = Alertsetting.MixAlert_CA_TopActive
            Panel_AlertMix.Chk_MixAlert_TopLoss_CA.Checked = Alertsetting.MixAlert_CA_TopLoss
            Panel_AlertMix.Chk_OnlyWatchListMixAlert_US.Checked = Alertsetting.MixAlert_OnlySymbolInWatchList_US
            Panel_AlertMix.Chk_WatchListSystem_US.Checked = Alertsetting.MixAlert_SystemWatchList_US
            Panel_AlertMix.Chk_WatchListUser_US.Checked = Alertsetting.MixAlert_MyWatchList_US
            Panel_AlertMix.Chk_OnlyWatchListMixAlert_CA.Checked = Alertsetting.MixAlert_OnlySymbolInWatchList_CA
            Panel_AlertMix.Chk_WatchListSystem_CA.Checked = Alertsetting.MixAlert_SystemWatchList_CA
            Panel_AlertMix.Chk_WatchListUser_CA.Checked = Alertsetting.MixAlert_MyWatchList_CA
        End If

        If Panel_Alert IsNot Nothing Then
            Panel_Alert.Chk_PatternAlert_US.Checked = Alertsetting.Alert_Pattern_US
            Panel_Alert.Chk_PatternAlert_CA.Checked = Alertsetting.Alert_Pattern_CA

            ' The Single price bounds are assigned to Text by implicit conversion, so a default
            ' upper bound of 10000 shows as the text 10000.
            Panel_Alert.Txt_PatternAlertPriceMin_US.Text = Alertsetting.PatternAlertPriceMin_US
            Panel_Alert.Txt_PatternAlertPriceMax_US.Text = Alertsetting.PatternAlertPriceMax_US
            Panel_Alert.Txt_PatternAlertPriceMin_CA.Text = Alertsetting.PatternAlertPriceMin_CA
            Panel_Alert.Txt_PatternAlertPriceMax_CA.Text = Alertsetting.PatternAlertPriceMax_CA


            Panel_Alert.Chk_WU.Checked = Alertsetting.Alert_pattern_WU
            Panel_Alert.Chk_W50U.Checked = Alertsetting.Alert_Pattern_W50U
            Panel_Alert.Chk_W120U.Checked = Alertsetting.Alert_Pattern_W120U
            Panel_Alert.Chk_W200U.Checked = Alertsetting.Alert_Pattern_W200U

            Panel_Alert.Chk_WD.Checked = Alertsetting.Alert_Pattern_WD
            Panel_Alert.Chk_W50D.Checked = Alertsetting.Alert_Pattern_W50D
            Panel_Alert.Chk_W120D.Checked = Alertsetting.Alert_Pattern_W120D
            Panel_Alert.Chk_W200D.Checked = Alertsetting.Alert_Pattern_W200D


            Panel_Alert.Chk_DU.Checked = Alertsetting.Alert_pattern_DU
            Panel_Alert.Chk_D50U.Checked = Alertsetting.Alert_Pattern_D50U
            Panel_Alert.Chk_D120U.Checked = Alertsetting.Alert_Pattern_D120U
            Panel_Alert.Chk_D200U.Checked = Alertsetting.Alert_Pattern_D200U

            Panel_Alert.Chk_DD.Checked = Alertsetting.Alert_Pattern_DD
            Panel_Alert.Chk_D50D.Checked = Alertsetting.Alert_Pattern_D50D
            Panel_Alert.Chk_D120D.Checked = Alertsetting.Alert_Pattern_D120D
            Panel_Alert.Chk_D200D.Checked = Alertsetting.Alert_Pattern_D200D

            Panel_Alert.Chk_15MinU.Checked = Alertsetting.Alert_Pattern_15MinU
            Panel_Alert.Chk_15MinD.Checked = Alertsetting.Alert_Pattern_15MinD
            Panel_Alert.Chk_5MinU.Checked = Alertsetting.Alert_Pattern_5MinU
            Panel_Alert.Chk_5MinD.Checked = Alertsetting.Alert_Pattern_5MinD


            ' The only-show and not-show flags are loaded independently; this code does not stop
            ' both from being checked at once.
            Panel_Alert.Chk_OnlyShowPatternAlertInList.Checked = Alertsetting.OnlyShowPatternAlertInList
            Panel_Alert.Chk_NotShowPatternAlertInList.Checked = Alertsetting.NotShowPatternAlertInList

            Panel_Alert.Chk_VolAlert_US.Checked = Alertsetting.Alert_Vol_US
            Panel_Alert.Chk_VolAlert_CA.Checked = Alertsetting.Alert_Vol_CA

            Panel_Alert.Txt_VolAlertPriceMin_US.Text = Alertsetting.VolAlertPriceMin_US
            Panel_Alert.Txt_VolAlertPriceMax_US.Text = Alertsetting.VolAlertPriceMax_US
            Panel_Alert.Txt_VolAlertPriceMin_CA.Text = Alertsetting.VolAlertPriceMin_CA
            Panel_Alert.Txt_VolAlertPriceMax_CA.Text = Alertsetting.VolAlertPriceMax_CA

            Panel_Alert.Chk_OnlyShowVolAlertInList.Checked = Alertsetting.OnlyShowVolAlertInList
            Panel_Alert.Chk_NotShowVolAlertInList.Checked = Alertsetting.NotShowVolAlertInList

        End If

        ' Clears only the local variable; AtomSettings.ALertSettings itself is left as it was.
        Alertsetting = Nothing

    End Sub

    Sub SaveUserSettings()
        ' Serializes the entire AtomSettings object, not just its alert part, so every save
        ' through here passes the full JSON document on.
        Dim AtomSettingsJson As String = JsonConvert.SerializeObject(AtomSettings)

        ' Save the JSON string to the user settings
        UpdateUserSettingsToServer(AtomSettingsJson)

    End Sub


    ''' <summary>
    ''' Str_TxtSymbol is ByRef, so the caller's string comes back with full-width commas replaced by
    ''' ASCII commas, and that normalized text is what gets written to FileName. SymbolList is
    ''' cleared first, so afterwards it holds only symbols from this text.
    ''' </summary>
    Sub GetAndSaveAlertSymbolList(ByRef Str_TxtSymbol As String, ByRef SymbolList As List(Of String), FileName As String)

        SymbolList.Clear()

        Str_TxtSymbol = Str_TxtSymbol.Replace("，", ",")
        Dim LineList() As String
        Dim SymbolListEachLine() As String
        ' Only CRLF separates lines. A bare LF stays inside its line and, unless commas surround
        ' it, inside one token, because Trim strips only the ends; such a token is stored whole.
        LineList = Split(Str_TxtSymbol, vbCrLf)

        If LineList.Length > 0 Then
            For i = 0 To LineList.Length - 1
                If LineList(i).Trim.Length > 0 Then
                    ' Example: the text "AMD, TSLA" then CRLF then "AMD,US.F" gives the tokens
                    ' AMD, TSLA, AMD and US.F. AMD becomes US.AMD, the second US.AMD is skipped as
                    ' a duplicate, and the list ends as US.AMD, TSLA, US.F.
                    SymbolListEachLine = Split(LineList(i), ",")
                    If SymbolListEachLine.Length > 0 Then
                        Dim tempsymbol As String
                        For j = 0 To SymbolListEachLine.Length - 1
                            tempsymbol = SymbolListEachLine(j).Trim

                            If tempsymbol.Length > 0 Then
                                ' Tokens of one to three characters get the US. prefix. Longer
                                ' ones are kept as typed, so TSLA stays unprefixed and an already
                                ' prefixed US.F is not prefixed again.
                                If tempsymbol.Length <= 3 Then
                                    tempsymbol = "US." & tempsymbol
                                End If
                                ' List.Contains compares strings case-sensitively, so amd and AMD
                                ' become two separate entries, US.amd and US.AMD.
                                If SymbolList.Contains(tempsymbol) = False Then
                                    SymbolList.Add(tempsymbol)
                                End If
                            End If
                        Next

                    End If
                End If
            Next

        End If

        ' Empty text removes any existing file, so LoadAlertSymbolList then reads an empty list.
        ' Whitespace-only text is written.
        If Str_TxtSymbol.Length > 0 Then
            ' File.WriteAllText creates or overwrites the file, and it throws if the folder in
            ' FileName does not exist.
            File.WriteAllText(FileName, Str_TxtSymbol)
        ElseIf File.Exists(FileName) Then
            File.Delete(FileName)
        End If

    End Sub

    ''' <summary>
    ''' SymbolList is cleared before the existence check. A missing file, including one that
    ''' GetAndSaveAlertSymbolList deleted for empty text, therefore yields an empty list and leaves
    ''' the text boxes untouched.
    ''' </summary>
    Sub LoadAlertSymbolList(ByRef SymbolList As List(Of String), FileName As String)
        SymbolList.Clear()
        If IO.File.Exists(FileName) Then
            Dim ClsString As String = File.ReadAllText(FileName)
            If Panel_Alert IsNot Nothing Then
                ' The text box to fill is chosen by exact string match against four paths under
                ' PublicVar_C.DataDir_C. Any other FileName, or the same path spelled differently,
                ' fills no box but is still parsed into SymbolList.
                If FileName = PublicVar_C.DataDir_C + "\Alerts\PatternAlerts\SymList_PatternOnlyShow.txt" Then
                    Panel_Alert.Txt_OnlyShowPatternSymList.Text = ClsString
                ElseIf FileName = PublicVar_C.DataDir_C + "\Alerts\PatternAlerts\SymList_PatternNotShow.txt" Then
                    Panel_Alert.Txt_NotShowPatternSymList.Text = ClsString
                ElseIf FileName = PublicVar_C.DataDir_C + "\Alerts\VolAlerts\SymList_VolOnlyShow.txt" Then
                    Panel_Alert.Txt_OnlyShowVolSymAlertList.Text = ClsString
                ElseIf FileName = PublicVar_C.DataDir_C + "\Alerts\VolAlerts\SymList_VolNotShow.txt" Then
                    Panel_Alert.Txt_NotShowVolAlertSymList.Text = ClsString
                End If

            End If
            Dim LineList() As String
            Dim SymbolListEachLine() As String
            ' Parses by the same rules as GetAndSaveAlertSymbolList, except that full-width commas
            ' are not replaced here; files written by that method already have them replaced.
            LineList = Split(ClsString, vbCrLf)

            If LineList.Length > 0 Then
                For i = 0 To LineList.Length - 1
                    If LineList(i).Trim.Length > 0 Then
                        SymbolListEachLine = Split(LineList(i), ",")
                        If SymbolListEachLine.Length > 0 Then
                            Dim tempsymbol As String
                            For j = 0 To SymbolListEachLine.Length - 1
                                tempsymbol = SymbolListEachLine(j).Trim

                                If tempsymbol.Length > 0 Then
                                    If tempsymbol.Length <= 3 Then
                                        tempsymbol = "US." & tempsymbol
                                    End If
                                    If SymbolList.Contains(tempsymbol) = False Then
                                        SymbolList.Add(tempsymbol)
                                    End If
                                End If
                            Next

                        End If
                    End If
                Next

            End If

        End If
    End Sub

    ''' <summary>
    ''' Plain property bag of alert flags and price bounds; Boolean properties without an
    ''' initializer start as False.
    ''' </summary>
    Public Class Class_AlertSetting

        Property OnlyShowPatternAlertInList As Boolean
        Property NotShowPatternAlertInList As Boolean
        Property OnlyShowVolAlertInList As Boolean
        Property NotShowVolAlertInList As Boolean

        Property Alert_Vol_US As Boolean
        Property Alert_Vol_CA As Boolean

        Property Alert_Pattern_US As Boolean
        Property Alert_Pattern_CA As Boolean


        Property Alert_pattern_WU As Boolean
        Property Alert_Pattern_W50U As Boolean
        Property Alert_Pattern_W120U As Boolean
        Property Alert_Pattern_W200U As Boolean

        Property Alert_Pattern_WD As Boolean
        Property Alert_Pattern_W50D As Boolean
        Property Alert_Pattern_W120D As Boolean
        Property Alert_Pattern_W200D As Boolean

        Property Alert_pattern_DU As Boolean
        Property Alert_Pattern_D50U As Boolean
        Property Alert_Pattern_D120U As Boolean
        Property Alert_Pattern_D200U As Boolean

        Property Alert_Pattern_DD As Boolean
        Property Alert_Pattern_D50D As Boolean
        Property Alert_Pattern_D120D As Boolean
        Property Alert_Pattern_D200D As Boolean


        Property Alert_Pattern_15MinU As Boolean
        Property Alert_Pattern_15MinD As Boolean
        Property Alert_Pattern_5MinU As Boolean
        Property Alert_Pattern_5MinD As Boolean

        ''' <summary>
        ''' A new instance starts with the only-in-watch-list filter off and both the system and
        ''' user watch-list boxes checked, for US and CA alike.
        ''' </summary>
        Property MixAlert_OnlySymbolInWatchList_US As Boolean = False
        Property MixAlert_SystemWatchList_US As Boolean = True
        Property MixAlert_MyWatchList_US As Boolean = True
        Property MixAlert_OnlySymbolInWatchList_CA As Boolean = False
        Property MixAlert_SystemWatchList_CA As Boolean = True
        Property MixAlert_MyWatchList_CA As Boolean = True

        Property MixAlert_MyAlert As Boolean
        Property MixAlert_US_Pattern As Boolean
        Property MixAlert_US_Vol As Boolean
        Property MixAlert_US_News As Boolean
        Property MixAlert_US_PreMktVol As Boolean
        ''' <summary>
        ''' Of the mix-alert sources, only top gainers and top losers default to True in each
        ''' market; every other source starts False.
        ''' </summary>
        Property MixAlert_US_TopGain As Boolean = True
        Property MixAlert_US_TopActive As Boolean
        Property MixAlert_US_TopLoss As Boolean = True

        Property MixAlert_CA_Pattern As Boolean
        Property MixAlert_CA_Vol As Boolean
        Property MixAlert_CA_News As Boolean
        Property MixAlert_CA_PreMktVol As Boolean
        Property MixAlert_CA_TopGain As Boolean = True
        Property MixAlert_CA_TopActive As Boolean
        Property MixAlert_CA_TopLoss As Boolean = True


        ''' <summary>
        ''' Price bounds default to a range of 0 to 10000 for both markets; LoadAlertSettings shows
        ''' them as text in the matching boxes.
        ''' </summary>
        Property PatternAlertPriceMin_US As Single = 0
        Property PatternAlertPriceMax_US As Single = 10000
        Property VolAlertPriceMin_US As Single = 0
        Property VolAlertPriceMax_US As Single = 10000


        Property PatternAlertPriceMin_CA As Single = 0
        Property PatternAlertPriceMax_CA As Single = 10000
        Property VolAlertPriceMin_CA As Single = 0
        Property VolAlertPriceMax_CA As Single = 10000

    End Class

End Module
