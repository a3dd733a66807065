' Shared helpers for the trading UI: they fill holding and order cells in alert grids, clear alert
' highlights, pass messages from worker threads to controls, normalise symbols and exchange
' prefixes, keep level-1 quote requests in step with visible rows, and gzip byte arrays. Alert
' clearing runs from ResetSelectedAlarmInGrid or ResetAllAlarmsInGrid into ResetRowAlarm, which
' records the alert as viewed and then clears it in a related grid. Thread messages travel as one
' "Form/Control/message" string, posted by ShowMsgUI to the UI thread and handled by
' ControlShowMsg, which searches each open form's control tree. ReqL1ForRowDisplayed keeps module
' state in SymList_DgvCurrentDisplayed, so each call works from the rows the previous call saw.
Imports System.Collections.Generic
Imports System.Text.Json
Imports System.Text.RegularExpressions
Imports Microsoft.Web.WebView2.Core
Imports System.IO

Imports System.IO.Compression
Imports System.Text
Imports System.Security.Cryptography
Imports Microsoft.Web.WebView2.WinForms

Module GeneralFunctions

    ''' <summary>
    ''' Switches the abbreviated chart from pending-show to pending-hide. It stops the show timer
    ''' first so a queued show cannot fire after the hide, then clears ChartAbrShow. It starts the
    ''' hide timer only if that timer is not already running, so repeated calls do not restart its
    ''' interval.
    ''' </summary>
    Public Sub DelayToHideChartAbr()
        If Frm_Chart_Abr.Timer_DelayToShowChartAbr.Enabled Then
            Frm_Chart_Abr.Timer_DelayToShowChartAbr.Enabled = False
        End If
        ChartAbrShow = False
        If Frm_Chart_Abr.Timer_DelayToHideChartAbr.Enabled = False Then
            Frm_Chart_Abr.Timer_DelayToHideChartAbr.Enabled = True
        End If
    End Sub


    ''' <summary>
    ''' Replaces a security's user sectors in two passes: each non-empty pipe-separated name in the
    ''' current SectorUser is removed through DelSymbolFromSector, then each non-empty name in
    ''' SectorUserStr is added. Empty segments from leading, trailing or doubled separators are
    ''' skipped in both passes. Both passes use the same SectorUser.txt path under DataDir_C.
    ''' </summary>
    Public Sub SaveSecSectorUserChange(ByRef mSecurity As SecurityClass, ByVal SectorUserStr As String)
        With mSecurity

            Dim vcc() As String = Split(.SectorUser, SepPipe)
            For i As Integer = 0 To vcc.Length - 1
                If vcc(i).Length > 0 Then
                    SectorAndWatchList.DelSymbolFromSector(.Symbol, "SectorUser", vcc(i), DataDir_C & "\Sector\SectorUser.txt")
                End If
            Next
            ' Cleared between the passes, so old names cannot stay in the field alongside the new
            ' ones.
            .SectorUser = ""
            vcc = Split(SectorUserStr, SepPipe)
            For i As Integer = 0 To vcc.Length - 1
                If vcc(i).Length > 0 Then
                    SectorAndWatchList.AddSymbolToSector(.Symbol, "SectorUser", vcc(i), DataDir_C & "\Sector\SectorUser.txt")
                End If
            Next
        End With
    End Sub

    ''' <summary>
    ''' Builds display text from a pipe-separated sector list. It drops a fixed set of built-in list
    ''' names, keeps only the part after the last backslash of each entry, and joins the pieces with
    ''' commas. Example: "A\B|C" becomes "B,C". Nothing or an empty string returns "".
    ''' </summary>
    Public Function FormatSectorU(ByVal SectorUser As String) As String
        Dim s1 As String = ""
        If SectorUser Is Nothing Then
            Return ""
        ElseIf SectorUser.Length = 0 Then
            Return ""
        Else
            If SectorUser IsNot Nothing Then
                ' These fixed names go through RemoveNameFromString one at a time before the
                ' split, so the loop below formats only what that helper leaves.
                SectorUser = RemoveNameFromString(SectorUser, "近期涨幅CA", SepPipe)
                SectorUser = RemoveNameFromString(SectorUser, "近期涨幅US", SepPipe)
                SectorUser = RemoveNameFromString(SectorUser, "近期跌幅CA", SepPipe)
                SectorUser = RemoveNameFromString(SectorUser, "近期跌幅US", SepPipe)
                SectorUser = RemoveNameFromString(SectorUser, "近期放量CA", SepPipe)
                SectorUser = RemoveNameFromString(SectorUser, "近期放量US", SepPipe)
                SectorUser = RemoveNameFromString(SectorUser, "近期内买CA", SepPipe)
                SectorUser = RemoveNameFromString(SectorUser, "近期内卖CA", SepPipe)
                SectorUser = RemoveNameFromString(SectorUser, "近期内买US", SepPipe)
                SectorUser = RemoveNameFromString(SectorUser, "近期内卖US", SepPipe)
                SectorUser = RemoveNameFromString(SectorUser, "近期内部买入", SepPipe)
                SectorUser = RemoveNameFromString(SectorUser, "近期放量", SepPipe)

                SectorUser = RemoveNameFromString(SectorUser, "重点关注", SepPipe)
                SectorUser = RemoveNameFromString(SectorUser, "当日关注", SepPipe)
            End If
            Dim vv() As String = Split(SectorUser, SepPipe)
            For i As Integer = 0 To vv.Length - 1
                ' InStrRev is 1-based and returns 0 when there is no backslash, and the whole
                ' entry is then kept. Otherwise Mid from k+1 takes the text after the last
                ' backslash, so "X\Y\Z" gives "Z".
                Dim k As Integer = InStrRev(vv(i), "\")
                Dim s2 As String
                If k > 0 Then
                    s2 = Mid(vv(i), k + 1)
                Else
                    s2 = vv(i)
                End If
                ' The first piece is assigned without a leading comma, so the result never starts
                ' with one.
                If i = 0 Then
                    s1 = s2
                Else
                    s1 &= "," & s2
                End If
            Next
        End If
        Return s1
    End Function


    Public Sub InitialWebBrowser(ByRef webBrowserN As System.Windows.Forms.WebBrowser)
        With webBrowserN
            ' Stops script error dialogs in the WinForms WebBrowser control; no other setting is
            ' changed.
            .ScriptErrorsSuppressed = True
        End With
    End Sub


    ''' <summary>
    ''' Writes or removes this executable's value under the current user's FEATURE_BROWSER_EMULATION
    ''' key, which picks the IE rendering mode used by WebBrowser controls in that process. An
    ''' existing value of any kind is left as it is, so the mode is written only once. Every
    ''' exception, including DeleteValue on a value that does not exist, is swallowed silently.
    ''' </summary>
    Public Sub EnsureBrowserEmulationEnabled(Optional ByVal exename As String = "AtomTrader.exe", Optional uninstall As Boolean = False)
        Try
            ' CreateSubKey opens the key if it exists and creates it otherwise, so the first run
            ' works on a machine that lacks it.
            Using regkey As Microsoft.Win32.RegistryKey = My.Computer.Registry.CurrentUser.CreateSubKey(
                    "SOFTWARE\Microsoft\Internet Explorer\Main\FeatureControl\FEATURE_BROWSER_EMULATION")
                If Not uninstall Then
                    Dim e As String = CStr(regkey.GetValue(exename))
                    ' GetValue returns Nothing when the named value is absent, and only that case
                    ' writes the default.
                    If e Is Nothing Then
                        'Webbrowser Emulation to IE11 (11001), Renderer for IE11 in Standards mode.
                        regkey.SetValue(exename, 11001UI, Microsoft.Win32.RegistryValueKind.DWord)
                    End If
                Else
                    regkey.DeleteValue(exename)
                End If
            End Using
        Catch

        End Try
    End Sub


    ''' <summary>
    ''' Keeps only the characters listed in the class (ASCII letters, digits and a few separators),
    ''' then trims the ends. Example: "  AB$C 1 " becomes "ABC 1": the dollar sign is removed, the
    ''' inner space is kept and the outer spaces are trimmed.
    ''' </summary>
    Public Function Get_CleanStr(ByVal InputStr As String) As String
        Dim s3 As String = System.Text.RegularExpressions.Regex.Replace(InputStr, "[^A-Za-z0-9-/. :]", "").Trim()
        Return s3
    End Function

    ''' <summary>
    ''' Fills the "H" and/or "O" cell of one row; ShowWhat "Holding", "Order" or "Both" selects
    ''' which. A holding shows the share count with thousands separators on red, and orders show
    ''' OrderList.Count on orange. When there is none, the text is cleared and the back colour goes
    ''' back to the grid's default row style. A Nothing security returns early, and any other
    ''' ShowWhat value changes nothing.
    ''' </summary>
    Public Sub ShowHoldingAndOrderInAlertGrid(ByVal RowNum As Integer, ByRef mSecurity As SecurityClass, ByRef Grid As DataGridView, ShowWhat As String)
        If mSecurity Is Nothing Then Exit Sub
        With mSecurity
            Dim My_Col_Symbol As Integer
            Dim My_Col_Ord As Integer
            Dim sss As String = .Symbol
            Dim sss1 As String = Grid.Name
            Dim ord As Long = .HoldingShares
            If mSecurity.Symbol = "CA.BMK" Then
                iiii = 1
            End If
            If mSecurity.Symbol = "US.YJ" Then
                iiii = 1
            End If
            If mSecurity.Symbol = "US.SNDL" Then
                iiii = 1
            End If

            If ShowWhat = "Holding" Or ShowWhat = "Both" Then
                My_Col_Symbol = Get_ColumnNum("H", Grid)
                If .HasHolding Then
                    ' Example: 12345 shares display as "12,345".
                    Grid(My_Col_Symbol, RowNum).Value = Format(mSecurity.HoldingShares, "##,###")
                    Grid(My_Col_Symbol, RowNum).Style.BackColor = Color.Red
                Else
                    Grid(My_Col_Symbol, RowNum).Value = ""
                    Grid(My_Col_Symbol, RowNum).Style.BackColor = Grid.RowsDefaultCellStyle.BackColor
                End If
            End If
            If ShowWhat = "Order" Or ShowWhat = "Both" Then
                My_Col_Ord = Get_ColumnNum("O", Grid)
                If .HasOrder Then
                    Grid(My_Col_Ord, RowNum).Value = .OrderList.Count.ToString
                    Grid(My_Col_Ord, RowNum).Style.BackColor = Color.Orange
                Else
                    Grid(My_Col_Ord, RowNum).Value = ""
                    Grid(My_Col_Ord, RowNum).Style.BackColor = Grid.RowsDefaultCellStyle.BackColor
                End If
            End If

        End With
    End Sub


    ''' <summary>
    ''' Selects the row, reads its Symbol cell, puts the symbol in the chosen detail window's symbol
    ''' box and brings that window forward (its parent form when windows are separate).
    ''' ShowSecurityInfo runs only when the symbol differs from the one already shown, which avoids
    ''' redundant reloads. A negative RowIndex does nothing.
    ''' </summary>
    Public Sub ShowGridSelectedInDetailFrm(ByRef Grid As DataGridView, ByVal RowIndex As Integer, ByVal DetailFormNum As Integer)
        Dim sym As String = ""
        If RowIndex >= 0 Then
            Grid.Rows(RowIndex).Selected = True
            sym = GetCellContentInDgvRow(Grid, RowIndex, "Symbol", -1)
            Dim mSecurity As SecurityClass = GetSecurityFromSymbol(sym, False)
            CtrlDetailWindow(DetailFormNum).Cmb_Symbol.Text = sym
            If CtrlDetailWindow(DetailFormNum).SeparateWindows Then
                CtrlDetailWindow(DetailFormNum).ParentForm?.BringToFront()
            Else
                CtrlDetailWindow(DetailFormNum).BringToFront()
            End If
            If sym <> CtrlDetailWindow(DetailFormNum).MySymbol Then
                CtrlDetailWindow(DetailFormNum).ShowSecurityInfo(mSecurity)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Returns the text before the first dot, or the whole string when there is no dot. Example:
    ''' "ABC.X" gives "ABC". A leading dot gives "", because Mid then takes zero characters.
    ''' </summary>
    Public Function GetTickerShortFromTickerLong(ByVal TickerLong As String) As String
        Dim k As Integer = InStr(TickerLong, ".")
        If k > 0 Then
            Return Mid(TickerLong, 1, k - 1)
        Else
            Return TickerLong
        End If
    End Function

    ''' <summary>
    ''' Resets only the selected rows. The column indexes are looked up once and reused for every
    ''' row.
    ''' </summary>
    Public Sub ResetSelectedAlarmInGrid(ByRef Grid As DataGridView)
        Dim Col_Type As Integer = Get_ColumnNum("Type", Grid)
        Dim My_Col_Symbol As Integer = Get_ColumnNum("Symbol", Grid)
        For Each dr As DataGridViewRow In Grid.SelectedRows
            ResetRowAlarm(dr.Index, Grid, My_Col_Symbol, Col_Type)
        Next
    End Sub

    ''' <summary>
    ''' Resets only rows whose Symbol cell back colour differs from the row default. A colour that
    ''' matches the default means the alert is already cleared, so the highlight colour acts as the
    ''' unread marker.
    ''' </summary>
    Public Sub ResetAllAlarmsInGrid(ByRef Grid As DataGridView)
        Dim Col_Type As Integer = Get_ColumnNum("Type", Grid)
        Dim My_Col_Symbol As Integer = Get_ColumnNum("Symbol", Grid)
        For Each dr As DataGridViewRow In Grid.Rows
            Dim RowIndex = dr.Index
            If RowIndex >= 0 Then
                If Grid.Rows(RowIndex).Cells(My_Col_Symbol).Style.BackColor = Grid.Rows(RowIndex).DefaultCellStyle.BackColor Then
                    Continue For
                Else
                    ResetRowAlarm(RowIndex, Grid, My_Col_Symbol, Col_Type)
                End If
            End If
        Next
    End Sub

    ''' <summary>
    ''' Resets one alert row: it reads the symbol and type, restores the symbol cell's default back
    ''' colour, records the alert as viewed for the current date, then clears the same alert in a
    ''' related grid through ResetAlertReadInOtherGrid. Viewed entries have the form "type|date"
    ''' built from CurrentDateLong. News and MyAlert alerts are never added, and the Contains check
    ''' keeps duplicates out of AlertViewedList.
    ''' </summary>
    Public Sub ResetRowAlarm(ByVal RowIndex As Integer, ByRef Grid As DataGridView, ByVal SymbolColumNum As Integer, ByVal Col_AlertType As Integer)
        Dim sym As String = "", AlertType As String
        Dim ExChange As String
        Dim DateStr As String = ""
        If RowIndex >= 0 Then
            sym = GetCellContentInDgvRow(Grid, RowIndex, "Symbol", SymbolColumNum)
            AlertType = GetCellContentInDgvRow(Grid, RowIndex, "Type", Col_AlertType)
            Dim mSecurity As SecurityClass = GetSecurityFromSymbol(sym, False)
            ExChange = mSecurity.ExChange
            With Grid
                .Rows(RowIndex).Cells(SymbolColumNum).Style.BackColor = .Rows(RowIndex).DefaultCellStyle.BackColor
            End With
            Dim mAlertGrid As DataGridView
            If AlertType <> "News" Then
                If AlertType = "MyAlert" Then

                ElseIf mSecurity.AlertViewedList.Contains(AlertType & SepPipe & CurrentDateLong.ToString) Then

                Else
                    mSecurity.AlertViewedList.Add(AlertType & SepPipe & CurrentDateLong.ToString)
                End If

            End If
            ' Routing: a row from any grid other than the mixed alert grid is mirrored into
            ' Dgv_AlertMix. A row from the mixed grid is mirrored back to its source grid, chosen
            ' by alert type and, for News and top lists, by exchange. Any other type, including a
            ' top list on an exchange other than CA or US, goes to the pattern grid. DateStr is ""
            ' on every path.
            If Grid.Tag.ToString <> "Dgv_Alert_Mix" Then
                mAlertGrid = Dgv_AlertMix
                If AlertType = "News" Then
                    DateStr = ""
                Else
                    DateStr = ""
                End If
            Else
                If AlertType = "News" Then
                    If mSecurity.ExChange = "CA" Then
                        mAlertGrid = Panel_News.PanelNewsCA.DgvNews
                    Else
                        mAlertGrid = Panel_News.PanelNewsUS.DgvNews
                    End If
                ElseIf AlertType = "MyAlert" Then
                    mAlertGrid = Panel_Alert.Dgv_Alert_User
                ElseIf AlertType = "Vol" Then
                    mAlertGrid = Panel_Alert.Dgv_Alert_Vol
                ElseIf AlertType = "TopGain" AndAlso ExChange = "CA" Then
                    mAlertGrid = Panel_TopList.Ctrl_CAGainer.MyDgv
                ElseIf AlertType = "TopGain" AndAlso ExChange = "US" Then
                    mAlertGrid = Panel_TopList.Ctrl_USGainer.MyDgv
                ElseIf AlertType = "TopLoss" AndAlso ExChange = "CA" Then
                    mAlertGrid = Panel_TopList.Ctrl_CALooser.MyDgv
                ElseIf AlertType = "TopLoss" AndAlso ExChange = "US" Then
                    mAlertGrid = Panel_TopList.Ctrl_USLooser.MyDgv
                Else
                    mAlertGrid = Panel_Alert.Dgv_Alert_Pattern
                End If
            End If

            ResetAlertReadInOtherGrid(mAlertGrid, sym, AlertType, DateStr)

        End If
    End Sub


    'Good way to SendMsgBackFromThread   SendMsgBackFromThread
    Public Sub ShowMsgUI(ByVal FormName As String, ByVal CtrlName As String, ByVal msg As String)
        ' Joins the form name, control name and message into one "Form/Control/message" string and
        ' posts it with BeginInvoke on the main form, so a worker thread never touches controls
        ' directly. The string travels as the EventHandler's sender argument. The call returns
        ' without waiting for the update.
        MainForm_ATM.BeginInvoke(New System.EventHandler(AddressOf ControlShowMsg), FormName & "/" & CtrlName & "/" & msg)
    End Sub
    ''' <summary>
    ''' Runs on the UI thread. It splits the sender string at its first two slashes, so the message
    ''' keeps any further slashes; example: "Main/Lbl/a/b" gives form "Main", control "Lbl" and
    ''' message "a/b". Empty names (k = 1) or a missing slash end the call with no update.
    ''' </summary>
    Sub ControlShowMsg(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim a As String = sender.ToString
        Dim k As Integer = InStr(a, "/")
        Dim FormName As String, CtrlName As String
        If k > 1 Then
            FormName = Mid(a, 1, k - 1) : a = Mid(a, k + 1)
            k = InStr(a, "/")
            If k > 1 Then
                CtrlName = Mid(a, 1, k - 1) : a = Mid(a, k + 1)
                ' Every open form whose Name matches is searched, so same-named forms are all
                ' updated.
                For Each frm As Form In Application.OpenForms
                    If frm.Name = FormName Then
                        GetControl(frm.Controls, CtrlName, a)
                    End If
                Next
            End If
        End If
    End Sub
    ''' <summary>
    ''' Walks a control tree depth-first and updates every control with the given name. Label and
    ''' TextBox text is replaced, a RichTextBox gets a new line appended and a ListBox gets a new
    ''' item. Other control types with that name are ignored.
    ''' </summary>
    Private Sub GetControl(ByVal ctc As Control.ControlCollection, ByVal controlName As String, ByVal msg As String)
        Dim tt As String
        For Each ctrl As Control In ctc
            tt = ctrl.GetType.ToString
            If ctrl.Name = controlName Then
                If TypeOf ctrl Is Label Then
                    ctrl.Text = msg
                ElseIf TypeOf ctrl Is TextBox Then
                    ctrl.Text = msg
                ElseIf TypeOf ctrl Is RichTextBox Then
                    ctrl.Text &= vbCrLf & msg
                ElseIf TypeOf ctrl Is ListBox Then
                    With CType(ctrl, ListBox)
                        .Items.Add(msg)
                    End With
                End If
            End If
            ' StatusStrip labels are ToolStripItems, not child controls, so they are matched here
            ' through the strip's Items collection.
            If tt = "System.Windows.Forms.StatusStrip" Then
                Dim m_StatusStrip As StatusStrip = ctrl
                For Each x As ToolStripItem In m_StatusStrip.Items
                    If TypeOf x Is ToolStripStatusLabel AndAlso x.Name = controlName Then x.Text = msg
                Next
            End If
            ' Recursion reaches controls nested inside panels, group boxes and other containers.
            If ctrl.HasChildren Then
                Call GetControl(ctrl.Controls, controlName, msg)
            End If
        Next
    End Sub

    ''' <summary>
    ''' Returns True only when the symbol is non-empty and each character is a letter, digit, "." or
    ''' "$". Examples: "CA.BMK" gives True, "AB-C" gives False and "" gives False.
    ''' Char.IsLetterOrDigit accepts non-ASCII letters as well.
    ''' </summary>
    Public Function SymbolIsValid(ByVal Symbol As String) As Boolean
        Dim i As Integer, ss As String
        Dim ss1 As Boolean
        If Symbol.Length > 0 Then
            For i = 0 To Symbol.Length - 1
                ss = Symbol.Substring(i, 1)
                If Char.IsLetterOrDigit(ss) Or ss = "." Or ss = "$" Then
                    ss1 = True
                Else
                    ss1 = False
                    Exit For
                End If
            Next
        End If
        Return ss1
    End Function

    ''' <summary>
    ''' Looks up a symbol on the configured news site's snapshot page. It pulls the listed symbol
    ''' and an exchange letter from the HTML around the first "&lt;/A&gt;&lt;/STRONG&gt;", matched
    ''' case-insensitively. Exchange letters T, V and C each give "CA." plus the symbol; any other
    ''' letter, or no marker on the page, returns "".
    ''' </summary>
    Public Function GetSymbolFromSW(ByVal SearchSymbol As String, ByRef mSWCookieContainer As System.Net.CookieContainer) As String
        Dim ss As String, RtStr As String = ""
        Dim k As Integer, k1 As Integer, k2 As Integer, SearchUrl As String
        Dim ExChange As String
        SearchUrl = My.Settings.NewsSite_SW & "/utilit/utilit_snapsh_result.aspx?action=go&symbol=" &
                SearchSymbol & "&region=C&lookup=symbol&snapshot=default"
        ss = GetWebSourceSW(SearchUrl, mSWCookieContainer, True, "", "", "UTF-8", "")
        k = InStr(ss, "</A></STRONG>", CompareMethod.Text)

        If k > 0 Then
            ' Works on a 60-character window that starts 10 characters before the marker. The
            ' symbol is the text between the window's first ">" and its first "</A>", and the
            ' exchange is the single character just before "</NOBR>".
            ss = Mid(ss, k - 10, 60)
            k1 = InStr(ss, ">", CompareMethod.Text) : k2 = InStr(ss, "</A>", CompareMethod.Text)
            Dim Symbol As String = Mid(ss, k1 + 1, k2 - k1 - 1)
            k1 = InStr(ss, "</NOBR>", CompareMethod.Text)
            If k1 > 1 Then
                ExChange = Mid(ss, k1 - 1, 1)
            Else
                ExChange = ""
            End If
            If ExChange = "T" Then
                RtStr = "CA." & Symbol
            ElseIf ExChange = "V" Then
                RtStr = "CA." & Symbol
            ElseIf ExChange = "C" Then
                RtStr = "CA." & Symbol
            End If
        Else

        End If
        Return RtStr
    End Function

    ''' <summary>
    ''' Draws TabText over the whole tab rectangle, centred horizontally and top-aligned, using the
    ''' control's font face and size in Regular style and the given colour. It paints through
    ''' CreateGraphics outside a Paint event, so the next repaint of the control draws over it.
    ''' </summary>
    Public Sub ChangeTabPageTextColor(ByRef MyTabControl As TabControl, ByVal TabPageIndex As Integer, ByVal TabText As String, ByVal ForeColor As Color)
        'Get the rectangle of the tab, not just the text rectangle:
        Dim tabRectangle As Rectangle = MyTabControl.GetTabRect(TabPageIndex)
        Dim aTabPage As TabPage = MyTabControl.TabPages(TabPageIndex)

        Dim solidBrhs As New SolidBrush(ForeColor)

        Dim sFormat As New StringFormat()
        sFormat.Alignment = StringAlignment.Center
        sFormat.LineAlignment = StringAlignment.Near

        Dim userFont As New Font(MyTabControl.Font.Name, MyTabControl.Font.Size, FontStyle.Regular)
        Dim tabGraphics As Graphics = MyTabControl.CreateGraphics()
        tabGraphics.DrawString(TabText, userFont, solidBrhs, tabRectangle, sFormat)
        ' The brush, graphics, font and format are disposed once the text is drawn.
        solidBrhs.Dispose()
        tabGraphics.Dispose()
        userFont.Dispose()
        sFormat.Dispose()
    End Sub

    ''' <summary>
    ''' Adds a "CA." or "US." prefix according to the exchange alias, unless the symbol already
    ''' starts with it. Symbols of three characters or fewer always get the prefix. An unknown
    ''' exchange returns the symbol unchanged, and all comparisons are case-sensitive. Examples:
    ''' ("US", "ABC") gives "US.ABC"; ("C", "CA.RY") stays "CA.RY".
    ''' </summary>
    Public Function GetAtomSymbol(ByVal ExChange As String, ByVal Symbol As String) As String
        If ExChange = "CA" Or ExChange = "C" Or ExChange = "CAD" Or ExChange = "CAN" Then
            If Symbol.Length <= 3 Then
                Symbol = "CA." & Symbol
            Else
                If Symbol.Substring(0, 3) <> "CA." Then
                    Symbol = "CA." & Symbol
                End If
            End If
        ElseIf ExChange = "US" Or ExChange = "U" Or ExChange = "USD" Then
            If Symbol.Length <= 3 Then
                Symbol = "US." & Symbol
            Else
                If Symbol.Substring(0, 3) <> "US." Then
                    Symbol = "US." & Symbol
                End If
            End If
        Else

        End If
        Return Symbol
    End Function
    ''' <summary>
    ''' Keeps level-1 data requests in step with the visible rows. It collects the symbols of
    ''' displayed rows, compares them with SymList_DgvCurrentDisplayed from the previous call,
    ''' cancels symbols no longer shown and requests newly shown ones. Both lists go out
    ''' comma-joined and tagged with the grid's Tag. Symbols with the "US." prefix are never
    ''' cancelled here.
    ''' </summary>
    Public Sub ReqL1ForRowDisplayed(ByRef MyDgv As DataGridView)
        Dim Symbol_Col As Integer, Symbol As String
        Dim SymList1 As New List(Of String), SymList2 As New List(Of String)
        Dim SymList3 As New List(Of String)
        Symbol_Col = Get_ColumnNum("Symbol", MyDgv)
        For Each dr As DataGridViewRow In MyDgv.Rows
            Symbol = GetCellContentInDgvRow(MyDgv, dr.Index, "Symbol", Symbol_Col)
            ' The length check skips empty cells and bare prefixes, so only real symbols are
            ' tracked.
            If Symbol.Length > 3 AndAlso dr.Displayed Then
                SymList1.Add(Symbol)
            End If
        Next
        ' Example: previous {CA.A, US.B, CA.C} and now {CA.C, CA.D}. "CA.A" is cancelled, US.B
        ' stays requested and "CA.D" is requested.
        For Each Symbol In SymList_DgvCurrentDisplayed
            If Not SymList1.Contains(Symbol) Then
                If Symbol.Substring(0, 3) <> "US." Then SymList3.Add(Symbol)
            End If
        Next
        For Each Symbol In SymList1
            If Not SymList_DgvCurrentDisplayed.Contains(Symbol) Then
                SymList2.Add(Symbol)
            End If
        Next

        ' The shared list is replaced before the calls, so the next call compares against this
        ' view.
        SymList_DgvCurrentDisplayed = SymList1
        If SymList3.Count > 0 Then
            Symbol = Join(SymList3.ToArray, ",")
            If Symbol IsNot Nothing Then
                If Symbol.Length > 0 Then L1_C.TryCancelL1Data(Symbol, MyDgv.Tag, 6)
            End If
        End If
        If SymList2.Count > 0 Then
            Symbol = Join(SymList2.ToArray, ",")
            If Symbol IsNot Nothing Then
                If Symbol.Length > 0 Then L1_C.TryReqL1Data(Symbol, Nothing, MyDgv.Tag)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Scrolls the grid so its first visible row is at the top. It does nothing for a grid 60
    ''' pixels tall or less, or one with no visible rows, and it stops at the first visible row
    ''' found.
    ''' </summary>
    Public Sub SetFirstDisplayedScrollingRow(ByRef MyDgv As DataGridView)
        With MyDgv
            If .Height > 60 And .Rows.GetRowCount(DataGridViewElementStates.Visible) > 0 Then
                For i As Integer = 0 To .Rows.Count - 1
                    If .Rows(i).Visible Then
                        .FirstDisplayedScrollingRowIndex = i
                        Exit Sub
                    End If
                Next
            End If
        End With
    End Sub

    ''' <summary>
    ''' GZip helpers for byte arrays. Each method returns Nothing instead of throwing when any step
    ''' fails.
    ''' </summary>
    Public Class GZipClass
        Public Shared Function Compress(ByVal Bytes() As Byte) As Byte()
            Try
                Dim ms As New System.IO.MemoryStream
                ' leaveOpen True keeps ms usable after the gzip stream closes. Closing is what
                ' writes the gzip footer, so ms is read only after Close.
                Dim Gstream As New System.IO.Compression.GZipStream(ms, System.IO.Compression.CompressionMode.Compress, True)
                Gstream.Write(Bytes, 0, Bytes.Length)
                Gstream.Close()
                ' The input array variable is reused as the output buffer, resized to the
                ' compressed length.
                ReDim Bytes(ms.Length - 1)
                ms.Position = 0
                ms.Read(Bytes, 0, ms.Length)
                ms.Close()
                Return Bytes
            Catch
                Return Nothing
            End Try
        End Function
        ''' <summary>
        ''' 使用GZip解压(解压得到的字符数组长度大于压缩之前的长度)
        ''' </summary>
        ''' <param name="Bytes">字符数组</param>
        ''' <returns>解压缩之后的字符数组</returns>
        ''' <remarks></remarks>
        Public Shared Function Decompress(ByVal Bytes As Byte(), Optional ByVal Length As Integer = 1024 * 1024 * 8) As Byte()
            Try
                Dim Stream As New System.IO.MemoryStream(Bytes)
                Stream.Position = 0
                Dim Gstream As New System.IO.Compression.GZipStream(Stream, System.IO.Compression.CompressionMode.Decompress)
                ' The output buffer holds Length+1 bytes (8 MiB by default) and is filled in
                ' 1024-byte reads. ReDim Preserve then trims it to the bytes actually read, so an
                ' empty stream yields an empty array.
                ReDim Bytes(Length)
                Dim cou As Integer = 0
                While True
                    Dim i As Integer = Gstream.Read(Bytes, cou, 1024)
                    If i = 0 Then Exit While
                    cou += i
                End While
                Gstream.Close()
                ReDim Preserve Bytes(cou - 1)
                Return Bytes
            Catch
                Return Nothing
            End Try
        End Function
    End Class

End Module
