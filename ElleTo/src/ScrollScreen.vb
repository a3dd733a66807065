''' <summary>
''' Runs a horizontal ticker of symbols inside MainForm_ATM.Panel_ScrollScreen, keeping its symbol
''' list and label size and gap in text files under DataDir_C. LoadScrollScreenSymbols and
''' iniScrollScreenLabels build one black Label per symbol that resolves to a security and lay the
''' labels out left to right. UpdateScrollScreenLabels then refreshes each label's text and colour
''' and starts Timer_ScroolScreenInfo only when the row is wider than the panel.
''' ScrollScreenInfo_Tick shifts the labels and wraps them. The width read by
''' LoadScrollScreenSetting only affects labels built after it runs.
''' </summary>
Module ScrollScreen
#Region "Parameters_ScrollScreen"
    Public x_ScrollScreen As Integer = 0
    ''' <summary>
    ''' Holds one label per resolved symbol, in list order, so its count can be less than
    ''' ScrollScreenSymbolList's.
    ''' </summary>
    Public Lbls_ScrollScreen As New List(Of Label)
    Public ScrollScreenSymbolList As New List(Of String)
    Public ScrollScreenSymbolStrList As New List(Of String)
    ''' <summary>
    ''' Width and gap are unscaled pixels; every use multiplies them by MySetting.ScreenRatio.
    ''' </summary>
    Public ScrollScreenLblWidth As Integer = 180
    Public ScrollScreenLblHeight As Integer = 20
    Public ScrollScreenLblGap As Integer = 10
    ''' <summary>
    ''' Right edge of the last label as laid out by iniScrollScreenLabels; UpdateScrollScreenLabels
    ''' compares it with the panel width to decide whether to scroll.
    ''' </summary>
    Public ScrollScreenLblsTotalWidth As Integer
#End Region

#Region "ini"
    Sub SaveScrollScreenSetting()
        Dim SettingFile As String = DataDir_C & "\Setting\Setting_ScrollScreen\ScrollScreenSetting.txt"
        ' False overwrites the file; width and gap go one per line in the order
        ' LoadScrollScreenSetting reads them back.
        Dim MyStreamWriter As New IO.StreamWriter(SettingFile, False)

        MyStreamWriter.WriteLine(ScrollScreenLblWidth)
        MyStreamWriter.WriteLine(ScrollScreenLblGap)

        MyStreamWriter.Flush()
        MyStreamWriter.Close()
    End Sub

    Public Sub LoadScrollScreenSetting()
        Dim SettingFile As String = DataDir_C & "\Setting\Setting_ScrollScreen\ScrollScreenSetting.txt"
        Dim ss As String()
        If IO.File.Exists(SettingFile) Then
            ss = IO.File.ReadAllLines(SettingFile)
            ' A missing or short file keeps the current values, so the defaults of 180 and 10
            ' stay.
            If ss.Length < 2 Then Exit Sub
            ' CLng throws on a non-numeric line, and neither value is range-checked.
            ScrollScreenLblWidth = CLng(ss(0))
            ScrollScreenLblGap = CLng(ss(1))

            MainForm_ATM.Txt_ScrollScreenLabelLength.Text = ScrollScreenLblWidth
            MainForm_ATM.Txt_ScrollScreenLabelGap.Text = ScrollScreenLblGap
        End If

    End Sub
    Public Sub AddSymbolToScrollScreenSymbolList(Symbol_ScrollScreen As String)
        If Symbol_ScrollScreen.Length <= 0 Then Exit Sub
        ' OrElse binds looser than And, so the prefix is added when the text is three characters
        ' or shorter or starts with neither "CA." nor "US."; "AAPL" and "ABC" become "US.AAPL" and
        ' "US.ABC", while "CA.RY" is kept.
        If Symbol_ScrollScreen.Length <= 3 OrElse Symbol_ScrollScreen.Substring(0, 3) <> "CA." And Symbol_ScrollScreen.Substring(0, 3) <> "US." Then
            Symbol_ScrollScreen = "US." & Symbol_ScrollScreen
        End If

        ' The duplicate check runs after prefixing, so "AAPL" and "US.AAPL" count as the same
        ' symbol.
        If ScrollScreenSymbolList.Contains(Symbol_ScrollScreen) Then Exit Sub
        ScrollScreenSymbolList.Add(Symbol_ScrollScreen)
        MainForm_ATM.ListBox_SymbolScrollScreen.Items.Add(Symbol_ScrollScreen)
        ' Saving then reloading rebuilds the list, the list box and all labels from the file,
        ' which is why the list box item added above does not end up doubled.
        SaveScrollScreenSymbols()
        LoadScrollScreenSymbols()
    End Sub

    Public Sub SaveScrollScreenSymbols()
        If ScrollScreenSymbolList.Count < 0 Then Exit Sub
        Dim SettingFile As String = DataDir_C & "\Setting\Setting_ScrollScreen\ScrollScreenSymbols.txt"
        Dim MyStreamWriter As New IO.StreamWriter(SettingFile, False)
        For Each sc As String In ScrollScreenSymbolList
            MyStreamWriter.WriteLine(sc)
        Next

        MyStreamWriter.Flush()
        MyStreamWriter.Close()
    End Sub

    Public Sub LoadScrollScreenSymbols()
        Dim SettingFile As String = DataDir_C & "\Setting\Setting_ScrollScreen\ScrollScreenSymbols.txt"
        Dim ss As String()
        Dim Symbol_ScrollScreen As String
        If IO.File.Exists(SettingFile) Then
            ss = IO.File.ReadAllLines(SettingFile)
            ' Each symbol still in the old list is passed to TryCancelL1Data before the list is
            ' cleared, matching the TryReqL1Data call made when its label was built.
            For Each Symbol_ScrollScreen In ScrollScreenSymbolList
                TryCancelL1Data(Symbol_ScrollScreen, "ScrollScreen", 8)
            Next
            ScrollScreenSymbolList.Clear()
            MainForm_ATM.ListBox_SymbolScrollScreen.Items.Clear()
            ' Each label is detached from the panel and disposed together with its own Font, since
            ' iniScrollScreenLabels gives every label a new Font.
            If Lbls_ScrollScreen.Count > 0 Then
                For j As Integer = 0 To Lbls_ScrollScreen.Count - 1
                    Lbls_ScrollScreen(j).Parent = Nothing
                    Dim oldFont As Font = Lbls_ScrollScreen(j).Font
                    Lbls_ScrollScreen(j).Dispose()
                    oldFont.Dispose()
                    Lbls_ScrollScreen(j) = Nothing
                Next
                Lbls_ScrollScreen.Clear()
            End If

            ' File lines are taken as they are, with no prefixing or duplicate check.
            For Each Symbol_ScrollScreen In ss
                ScrollScreenSymbolList.Add(Symbol_ScrollScreen)
                MainForm_ATM.ListBox_SymbolScrollScreen.Items.Add(Symbol_ScrollScreen)
            Next
        End If
        ' Runs whether or not the file exists.
        iniScrollScreenLabels()
    End Sub

    Public Sub iniScrollScreenLabels()
        If ScrollScreenSymbolList.Count <= 0 Then Exit Sub
        For Each sc As String In ScrollScreenSymbolList
            Dim s As SecurityClass = GetSecurityFromSymbol(sc, False)
            If s Is Nothing Then Continue For
            TryReqL1Data(sc, s, "ScrollScreen")
            Dim sc1 As String
            If sc.Substring(0, 3) = "US." Then
                sc1 = sc.Substring(3)
            Else
                sc1 = sc
            End If
            Dim l As New Label
            With l
                .AutoSize = False
                ' With a ScreenRatio of 1.5 the width is 180 × 1.5 = 270 px.
                .Width = ScrollScreenLblWidth * MySetting.ScreenRatio
                .Height = ScrollScreenLblHeight * MySetting.ScreenRatio
                .Font = New Font("Segoe UI", 9, FontStyle.Bold)
                .BackColor = Color.Black
                .Tag = sc
                ' A zero change also gets a "+" sign, but in white. A negative change shows the
                ' minus sign from its own value, in OrangeRed.
                If s.Change > 0 Then
                    .ForeColor = Color.LightGreen
                    .Text = sc1 & ": " & FormatPrice(s.LastPrice.ToString) & "  +" & FormatPrice(s.Change.ToString) & "  +" & Format(s.ChgPct, "0.0") & "%"
                ElseIf s.Change = 0 Then
                    .ForeColor = Color.White
                    .Text = sc1 & ": " & FormatPrice(s.LastPrice.ToString) & "  +" & FormatPrice(s.Change.ToString) & "  +" & Format(s.ChgPct, "0.0") & "%"
                Else
                    .ForeColor = Color.OrangeRed
                    .Text = sc1 & ": " & FormatPrice(s.LastPrice.ToString) & "  " & FormatPrice(s.Change.ToString) & "  " & Format(s.ChgPct, "0.0") & "%"
                End If
                ' Setting Parent adds the label to the panel; the loop below positions it.
                .Parent = MainForm_ATM.Panel_ScrollScreen
            End With
            Lbls_ScrollScreen.Add(l)

        Next
        ' Each Left is the previous Left plus the previous Width plus the scaled gap, so width
        ' 180, gap 10 and ratio 1 give lefts 0, 190 and 380.
        For j As Integer = 0 To Lbls_ScrollScreen.Count - 1
            Lbls_ScrollScreen(j).Top = 3
            If j = 0 Then
                Lbls_ScrollScreen(j).Left = 0
            Else
                Lbls_ScrollScreen(j).Left = Lbls_ScrollScreen(j - 1).Left + Lbls_ScrollScreen(j - 1).Width + ScrollScreenLblGap * MySetting.ScreenRatio
            End If
        Next
        If Lbls_ScrollScreen.Count > 0 Then
            ' For those three labels the total is 380 + 180 = 560. With no labels the previous
            ' total is kept.
            ScrollScreenLblsTotalWidth = Lbls_ScrollScreen(Lbls_ScrollScreen.Count - 1).Width + Lbls_ScrollScreen(Lbls_ScrollScreen.Count - 1).Left
        End If

    End Sub
#End Region

    ''' <summary>
    ''' Refreshes existing labels only, adding no new ones, and switches scrolling on or off from
    ''' the stored total width.
    ''' </summary>
    Public Sub UpdateScrollScreenLabels()
        Dim i As Integer
        Dim ngp As Integer = 10
        Dim sc1 As String
        Dim infr As String = ""
        If ScrollScreenSymbolList.Count <= 0 Then Exit Sub
        Dim color1 As Color
        For i = 0 To ScrollScreenSymbolList.Count - 1
            Dim sc As String = ScrollScreenSymbolList(i)
            Dim s As SecurityClass = GetSecurityFromSymbol(sc, False)
            If s Is Nothing Then Continue For
            If sc.Substring(0, 3) = "US." Then
                sc1 = sc.Substring(3)
            Else
                sc1 = sc
            End If

            If s.Change > 0 Then
                color1 = Color.LightGreen
                infr = sc1 & ": " & FormatPrice(s.LastPrice.ToString) & "  +" & FormatPrice(s.Change.ToString) & "  +" & Format(s.ChgPct, "0.0") & "%"
            ElseIf s.Change = 0 Then
                color1 = Color.White
                infr = sc1 & ": " & FormatPrice(s.LastPrice.ToString) & "  +" & FormatPrice(s.Change.ToString) & "  +" & Format(s.ChgPct, "0.0") & "%"
            Else
                color1 = Color.OrangeRed
                infr = sc1 & ": " & FormatPrice(s.LastPrice.ToString) & "  " & FormatPrice(s.Change.ToString) & "  " & Format(s.ChgPct, "0.0") & "%"
            End If
            ' The label of a symbol is the one whose Tag holds that symbol.
            Dim lbl As Label = Lbls_ScrollScreen.Find(Function(x) CStr(x.Tag) = sc)
            If lbl Is Nothing Then Continue For
            With lbl
                ' Text and colour are assigned only when they differ, so unchanged labels are left
                ' alone.
                If .Text <> infr Then .Text = infr
                If .ForeColor <> color1 Then .ForeColor = color1
            End With
        Next
        If ScrollScreenLblsTotalWidth > MainForm_ATM.Panel_ScrollScreen.Width Then
            If Not MainForm_ATM.Timer_ScroolScreenInfo.Enabled Then
                ' Each 20 ms tick moves the labels 1 px.
                MainForm_ATM.Timer_ScroolScreenInfo.Interval = 20
                MainForm_ATM.Timer_ScroolScreenInfo.Enabled = True
            End If
        Else
            If MainForm_ATM.Timer_ScroolScreenInfo.Enabled Then
                MainForm_ATM.Timer_ScroolScreenInfo.Enabled = False
                ' When scrolling stops, the labels are set back to their original left-to-right
                ' layout from 0 so they do not stay at scrolled positions.
                For i = 0 To Lbls_ScrollScreen.Count - 1
                    If i = 0 Then
                        Lbls_ScrollScreen(0).Left = 0
                    Else
                        Lbls_ScrollScreen(i).Left = Lbls_ScrollScreen(i - 1).Left + Lbls_ScrollScreen(i - 1).Width + ScrollScreenLblGap * MySetting.ScreenRatio
                    End If
                Next
            End If

        End If

    End Sub

    ''' <summary>
    ''' Each tick moves every label 1 px left. A label with Left + Width &lt;= 0 is moved to sit right
    ''' after its predecessor. The first label instead jumps to the panel's right edge, but only
    ''' once the last label's right edge plus the gap fits inside the panel.
    ''' </summary>
    Public Sub ScrollScreenInfo_Tick()
        Dim i As Integer
        For i = 0 To Lbls_ScrollScreen.Count - 1
            ' Label 0 keeps moving left while it waits off-screen, so its Left can go well below
            ' its own negative width.
            Lbls_ScrollScreen(i).Left -= 1
            If Lbls_ScrollScreen(i).Left + Lbls_ScrollScreen(i).Width <= 0 Then
                If i = 0 Then
                    ' The test uses the configured width rather than the last label's real width.
                    ' With panel 600, width 180, gap 10 and ratio 1, label 0 returns once the last
                    ' label's Left is 410 or less.
                    If Lbls_ScrollScreen(Lbls_ScrollScreen.Count - 1).Left + ScrollScreenLblWidth * MySetting.ScreenRatio + ScrollScreenLblGap * MySetting.ScreenRatio <= MainForm_ATM.Panel_ScrollScreen.Width Then
                        Lbls_ScrollScreen(0).Left = MainForm_ATM.Panel_ScrollScreen.Width
                    End If
                Else
                    ' Indices run upward, so label i−1 has already moved this tick. A predecessor
                    ' at Left 100, Width 180 with gap 10 puts label i at 290.
                    Lbls_ScrollScreen(i).Left = Lbls_ScrollScreen(i - 1).Left + Lbls_ScrollScreen(i - 1).Width + ScrollScreenLblGap * MySetting.ScreenRatio
                End If
            End If
        Next

    End Sub
    ''' <summary>
    ''' Does the same as ScrollScreenInfo_Tick, but a label counts as off-screen once Left + 200 ≤
    ''' 0, whatever its real width.
    ''' </summary>
    Public Sub ScrollScreenInfo_Tick_Old()
        Dim i As Integer
        For i = 0 To Lbls_ScrollScreen.Count - 1
            Lbls_ScrollScreen(i).Left -= 1
            If Lbls_ScrollScreen(i).Left + 200 <= 0 Then
                If i = 0 Then
                    If Lbls_ScrollScreen(Lbls_ScrollScreen.Count - 1).Left + ScrollScreenLblWidth * MySetting.ScreenRatio + ScrollScreenLblGap * MySetting.ScreenRatio <= MainForm_ATM.Panel_ScrollScreen.Width Then
                        Lbls_ScrollScreen(0).Left = MainForm_ATM.Panel_ScrollScreen.Width
                    End If
                Else
                    Lbls_ScrollScreen(i).Left = Lbls_ScrollScreen(i - 1).Left + Lbls_ScrollScreen(i - 1).Width + ScrollScreenLblGap * MySetting.ScreenRatio
                End If
            End If
        Next

    End Sub
End Module
