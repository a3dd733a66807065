''' <summary>
''' Saves and restores the on-screen layout, meaning splitter positions and the selected alert tab,
''' across runs by round-tripping a JSON file. LoadUISettings and SaveUISettings first call
''' LoadGridSettings and SaveGridSettings, then work on the shared UISettings object. Loading reads
''' the file into UISettings and pushes each stored integer onto its control. Saving copies each
''' control's current value back into UISettings and writes the whole object out. Each property maps
''' to one fixed control, and both methods must keep that mapping identical.
''' </summary>
Module Settings_UI
    ''' <summary>
    ''' Starts with every property at the Integer default of 0. LoadUISettings replaces this object
    ''' when a non-empty file is read, and SaveUISettings writes into whichever instance is current.
    ''' </summary>
    Public UISettings As New Class_UISetting()
    Sub LoadUISettings()
        LoadGridSettings()
        ' SaveUISettings builds the same path, so both methods must change together or saved
        ' layouts will not be found.
        Dim CachePath As String = DataDir_C & "\Setting\Setting_UI\AtomSettings_UI.txt"
        If IO.File.Exists(CachePath) Then
            ' Trimming makes a file that holds only whitespace count as empty, so it is skipped
            ' below.
            dim jsonString As string = IO.File.ReadAllText( CachePath ).trim
            ' If the file is missing or empty, UISettings keeps its current values and no control
            ' is touched.
            If jsonstring.Length > 0 Then
                ' Malformed JSON throws from this call, and the Try blocks below do not catch it.
                ' JSON keys that are absent leave their properties at 0.
                UISettings = Newtonsoft.Json.JsonConvert.DeserializeObject(Of Class_UISetting)(jsonString)

                With UISettings
                    ' Each assignment has its own Try so that one rejected value does not stop the
                    ' rest. For example, a stored tab index of 5 on a control with three tabs, or
                    ' a stored distance outside the container's allowed range, throws and is
                    ' silently ignored. That control then keeps its current value.
                    Try
                        Panel_Alert.TabControlAlert.SelectedIndex = .Panel_Alert_TabIndex
                    Catch ex As Exception
                    End Try
                    Try
                        Panel_Alert.SplitContainer_PanelAlertMain.SplitterDistance = .Panel_Alert_SplitMainDistance
                    Catch ex As Exception
                    End Try
                    Try
                        Panel_TopList.SplitContainer1.SplitterDistance = .Panel_TopList_Split1Distance
                    Catch ex As Exception
                    End Try
                    Try
                        Panel_TopList.SplitContainer2.SplitterDistance = .Panel_TopList_Split2Distance
                    Catch ex As Exception
                    End Try
                    Try
                        Panel_TopList.SplitContainer3.SplitterDistance = .Panel_TopList_Split3Distance
                    Catch ex As Exception
                    End Try
                    Try
                        Panel_TopList.SplitContainer4.SplitterDistance = .Panel_TopList_Split4Distance
                    Catch ex As Exception
                    End Try
                    Try
                        Panel_TopList.SplitContainer5.SplitterDistance = .Panel_TopList_Split5Distance
                    Catch ex As Exception
                    End Try
                    Try
                        Panel_TopList.SplitContainer6.SplitterDistance = .Panel_TopList_Split6Distance
                    Catch ex As Exception
                    End Try
                    Try
                        Panel_TopList.SplitContainer7.SplitterDistance = .Panel_TopList_Split7Distance
                    Catch ex As Exception
                    End Try
                    Try
                        ' From Split8 onward, the numbered properties map to named containers
                        ' rather than SplitContainer8 and later. This pairing must match the one
                        ' in SaveUISettings exactly.
                        Panel_TopList.SplitContainer_AH_1.SplitterDistance = .Panel_TopList_Split8Distance
                    Catch ex As Exception
                    End Try
                    Try
                        Panel_TopList.SplitContainer_AH_2.SplitterDistance = .Panel_TopList_Split9Distance
                    Catch ex As Exception
                    End Try
                    Try
                        Panel_TopList.SplitContainer_Insider_Main.SplitterDistance = .Panel_TopList_Split10Distance
                    Catch ex As Exception
                    End Try
                    Try
                        Panel_TopList.SplitContainer_InsiderCA_BuySell.SplitterDistance = .Panel_TopList_Split11Distance
                    Catch ex As Exception
                    End Try
                    Try
                        Panel_TopList.SplitContainer_InsiderUS_BuySell.SplitterDistance = .Panel_TopList_Split12Distance
                    Catch ex As Exception
                    End Try
                    Try
                        Panel_TopList.SplitContainer_HotSector_CA_US.SplitterDistance = .Panel_TopList_Split13Distance
                    Catch ex As Exception
                    End Try
                    Try
                        Panel_TopList.SplitContainer_HotSector_US_USAM.SplitterDistance = .Panel_TopList_Split14Distance
                    Catch ex As Exception
                    End Try
                    Try
                        ' The news panel uses its own numbering, Split1 to Split4, separate from
                        ' the top-list numbering above.
                        Panel_News.SplitContainer_NewsList.SplitterDistance = .Panel_News_Split1Distance
                    Catch ex As Exception
                    End Try
                    Try
                        Panel_News.SplitContainer_ImPortant_ChangeNewSymbol.SplitterDistance = .Panel_News_Split2Distance
                    Catch ex As Exception
                    End Try
                    Try
                        Panel_News.SplitContainer_NewsCA_NewsUS.SplitterDistance = .Panel_News_Split3Distance
                    Catch ex As Exception
                    End Try
                    Try
                        Panel_News.SplitContainer_Sedar_CA_US.SplitterDistance = .Panel_News_Split4Distance
                    Catch ex As Exception
                    End Try

                End With

            End If
        End If

    End Sub

    ''' <summary>
    ''' Reads the live values from the controls instead of trusting what was loaded, so any splitter
    ''' the user moved during the session is captured.
    ''' </summary>
    Sub SaveUISettings()
        SaveGridSettings()

        Dim CachePath As String = DataDir_C & "\Setting\Setting_UI\AtomSettings_UI.txt"

        With UISettings
            .Panel_Alert_SplitMainDistance = Panel_Alert.SplitContainer_PanelAlertMain.SplitterDistance
            ' These two are always written as 0 and are never applied by LoadUISettings. They
            ' exist only to keep the JSON shape stable.
            .Panel_Alert_Split1Distance = 0
            .Panel_Alert_Split2Distance = 0
            ' Saved here and restored by LoadUISettings before the alert splitter, although the
            ' order matters only within the With block.
            .Panel_Alert_TabIndex = Panel_Alert.TabControlAlert.SelectedIndex
            .Panel_TopList_Split1Distance = Panel_TopList.SplitContainer1.SplitterDistance
            .Panel_TopList_Split2Distance = Panel_TopList.SplitContainer2.SplitterDistance
            .Panel_TopList_Split3Distance = Panel_TopList.SplitContainer3.SplitterDistance
            .Panel_TopList_Split4Distance = Panel_TopList.SplitContainer4.SplitterDistance
            .Panel_TopList_Split5Distance = Panel_TopList.SplitContainer5.SplitterDistance
            .Panel_TopList_Split6Distance = Panel_TopList.SplitContainer6.SplitterDistance
            .Panel_TopList_Split7Distance = Panel_TopList.SplitContainer7.SplitterDistance
            .Panel_TopList_Split8Distance = Panel_TopList.SplitContainer_AH_1.SplitterDistance
            .Panel_TopList_Split9Distance = Panel_TopList.SplitContainer_AH_2.SplitterDistance
            .Panel_TopList_Split10Distance = Panel_TopList.SplitContainer_Insider_Main.SplitterDistance
            .Panel_TopList_Split11Distance = Panel_TopList.SplitContainer_InsiderCA_BuySell.SplitterDistance
            .Panel_TopList_Split12Distance = Panel_TopList.SplitContainer_InsiderUS_BuySell.SplitterDistance
            .Panel_TopList_Split13Distance = Panel_TopList.SplitContainer_HotSector_CA_US.SplitterDistance
            .Panel_TopList_Split14Distance = Panel_TopList.SplitContainer_HotSector_US_USAM.SplitterDistance
            .Panel_News_Split1Distance = Panel_News.SplitContainer_NewsList.SplitterDistance
            .Panel_News_Split2Distance = Panel_News.SplitContainer_ImPortant_ChangeNewSymbol.SplitterDistance
            .Panel_News_Split3Distance = Panel_News.SplitContainer_NewsCA_NewsUS.SplitterDistance
            .Panel_News_Split4Distance = Panel_News.SplitContainer_Sedar_CA_US.SplitterDistance

        End With

        ' The whole object is serialized with default settings, so each property name becomes a
        ' JSON key. WriteAllText replaces any existing file and throws if the Setting_UI folder
        ' does not exist.
        Dim jsonString As String = Newtonsoft.Json.JsonConvert.SerializeObject(UISettings)
        IO.File.WriteAllText(CachePath, jsonString)
    End Sub

    ''' <summary>
    ''' A plain bag of integers whose property names are the JSON keys. If a property is renamed,
    ''' existing files lose that value, and it loads as 0.
    ''' </summary>
    Public Class Class_UISetting
        Public Property Panel_Alert_SplitMainDistance As Integer
        ''' <summary>
        ''' Split1 and Split2 are round-tripped through the file but never applied to any control.
        ''' </summary>
        Public Property Panel_Alert_Split1Distance As Integer
        Public Property Panel_Alert_Split2Distance As Integer
        Public Property Panel_Alert_TabIndex As Integer
        Public Property Panel_TopList_Split1Distance As Integer
        Public Property Panel_TopList_Split2Distance As Integer
        Public Property Panel_TopList_Split3Distance As Integer
        Public Property Panel_TopList_Split4Distance As Integer
        Public Property Panel_TopList_Split5Distance As Integer
        Public Property Panel_TopList_Split6Distance As Integer
        Public Property Panel_TopList_Split7Distance As Integer
        Public Property Panel_TopList_Split8Distance As Integer
        Public Property Panel_TopList_Split9Distance As Integer
        Public Property Panel_TopList_Split10Distance As Integer
        Public Property Panel_TopList_Split11Distance As Integer
        Public Property Panel_TopList_Split12Distance As Integer
        Public Property Panel_TopList_Split13Distance As Integer
        Public Property Panel_TopList_Split14Distance As Integer
        Public Property Panel_News_Split1Distance As Integer
        Public Property Panel_News_Split2Distance As Integer
        Public Property Panel_News_Split3Distance As Integer
        Public Property Panel_News_Split4Distance As Integer

    End Class

End Module
