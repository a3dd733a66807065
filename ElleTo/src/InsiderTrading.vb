Imports System.IO
Module InsiderTrading
    ''' <summary>
    ''' Only ProcessSecInsiderInfo touches this field here, setting its gotSecInsiderData flag, so
    ''' it must be assigned before any insider reply arrives or that line throws.
    ''' </summary>
    Public CAInsider As InsiderTradesClass

    ''' <summary>
    ''' Rebuilds the four insider grids from one server message. Each record gets its grid from its
    ''' type code, is resolved to a loaded security, and is inserted so rows stay ordered by
    ''' absolute volume, largest first. An empty sender carries no data and only moves the startup
    ''' exchange with the server forward.
    ''' </summary>
    Public Sub ProcessInsiderTopFilers(ByVal sender As String, ByVal e As System.EventArgs)
        Dim Strs(), Strs_1() As String
        Dim iType, iFlag As Integer
        Dim Symbol As String
        Dim VolRows As Long
        Dim tempSec As SecurityClass
        Dim sNotes As String = ""
        Dim Market As String = "CA"
        Dim Nature As String = "内买"
        Dim sDecentDifferent As Integer = 0
        Dim nCheckColumn As Integer
        Dim sSector_Format As String = ""

        Dim DgvInsider As DataGridView
        Dim sSend As String = sender.ToString

        '***************************************************************************************
        Try
            ' An empty sender sends the next request instead: the new stock list while
            ' initialization is still running, otherwise the last news ID.
            If sSend.Length <= 0 Then
                If InitializeFinished = False Then
                    SendNewStockListReqToServer_DC()
                Else
                    SendLastNewsIDToServer_DC()
                End If
                Exit Sub
            End If
            ' sDecentDifferent records how far processing got; the catch block shows it so a
            ' failure can be traced to a stage.
            sDecentDifferent = 1

            With MainForm_ATM

                'Clear the old rows from the insider grids and add the new ones in.
                Ctrl_InsiderBuy_CA.DgvInsider.Rows.Clear()
                ' All four grids are cleared before any record is read, so a message replaces the
                ' whole display rather than adding to it.
                Ctrl_InsiderSell_CA.DgvInsider.Rows.Clear()
                Ctrl_InsiderBuy_US.DgvInsider.Rows.Clear()
                Ctrl_InsiderSell_US.DgvInsider.Rows.Clear()
            End With

            sDecentDifferent = 2
            ' Records are separated by SepPipe; each record holds type, flag, symbol and signed
            ' volume joined by "^^".
            Strs = Split(sSend, SepPipe)
            If Strs.Length <= 0 Then Exit Sub

            sDecentDifferent = 3
            'Also find out the relative Vol column
            nCheckColumn = SharedFunctions.Get_ColumnNum("FileVolume", Ctrl_InsiderBuy_CA.DgvInsider)

            For ii As Integer = 0 To Strs.Length - 1
                Strs_1 = Split(Strs(ii), "^^")
                ' The type and flag fields convert implicitly to Integer. A non-numeric field, or
                ' a record with fewer than four fields, throws into the catch block, and the
                ' records after it are skipped.
                iType = Strs_1(0)
                iFlag = Strs_1(1)
                Symbol = Strs_1(2)
                VolRows = CLng(Strs_1(3))

                sDecentDifferent = 4
                With MainForm_ATM
                    ' Even codes map to buy grids and odd codes to sell grids; 0 to 5 go to the
                    ' Canadian pair, 6 and 7 to the US pair. Any other code falls back to the
                    ' Canadian buy grid.
                    Select Case iType
                        Case 0 ' 0->Toronto Insider Buy; 
                            DgvInsider = Ctrl_InsiderBuy_CA.DgvInsider
                            Market = "CA"
                            Nature = "内买"
                        Case 1 '1->Toronto Insider Sell;
                            DgvInsider = Ctrl_InsiderSell_CA.DgvInsider
                            Market = "CA"
                            Nature = "内卖"
                        Case 2 '2->Toronto Insider Buy; 
                            DgvInsider = Ctrl_InsiderBuy_CA.DgvInsider
                            Market = "CA"
                            Nature = "内买"
                        Case 3 '3->Toronto Insider Sell;
                            DgvInsider = Ctrl_InsiderSell_CA.DgvInsider
                            Market = "CA"
                            Nature = "内卖"
                        Case 4 '4->Toronto Insider Buy; 
                            DgvInsider = Ctrl_InsiderBuy_CA.DgvInsider
                            Market = "CA"
                            Nature = "内买"
                        Case 5 '5->Toronto Insider Sell; 
                            DgvInsider = Ctrl_InsiderSell_CA.DgvInsider
                            Market = "CA"
                            Nature = "内卖"
                        Case 6 '6->US insider Buy;
                            DgvInsider = Ctrl_InsiderBuy_US.DgvInsider
                            Market = "US"
                            Nature = "内买"
                        Case 7 '7->US insider Sell;
                            DgvInsider = Ctrl_InsiderSell_US.DgvInsider
                            Market = "US"
                            Nature = "内卖"
                        Case Else
                            DgvInsider = Ctrl_InsiderBuy_CA.DgvInsider
                            Market = "CA"
                            Nature = "内买"
                    End Select
                End With

                sDecentDifferent = 5
                tempSec = GetSecurityFromSymbol(Symbol, False)
                ' Symbols not loaded as securities are skipped without adding a row.
                If tempSec Is Nothing Then Continue For

                ' The latest message always overwrites the stored filer volume and stamps it with
                ' today's date; GetInsiderVolStr and the chart notes later age it against
                ' InsiderMaxDayDiff.
                tempSec.InsiderTopFilerVolume = VolRows ' always insert the new stock with the latest insider info
                tempSec.InsiderTopFilerDate = CurrentDateStr
                sSector_Format = FormatSectorU(tempSec.SectorUser)
                sDecentDifferent = 6
                Dim iRows As Integer = DgvInsider.Rows.Count
                Dim bInsertedYet As Boolean = False, iInsertedRowIndex As Integer = 0
                sDecentDifferent = 7
                ' This is an insertion into a list sorted by absolute volume, largest first.
                ' Example: rows hold 5,000 and -1,200, and the new volume is -3,000. 3,000 is not
                ' above 5,000, but it is above 1,200, so the new row goes in at index 1. If no row
                ' is smaller, the row is appended.
                If DgvInsider.Rows.Count > 0 Then           'Find the first row with a smaller absolute volume, the new row goes before it
                    For iRowTemp As Integer = 0 To iRows - 1
                        ' The comparison reads back the text stored in the FileVolume column, so
                        ' that column must hold a value CLng can parse.
                        Dim tempVol As Long = CLng(DgvInsider.Item(nCheckColumn, iRowTemp).Value.ToString)
                        If Math.Abs(VolRows) > Math.Abs(tempVol) Then
                            bInsertedYet = True
                            iInsertedRowIndex = iRowTemp
                            Exit For
                        End If
                    Next
                End If
                Dim sSectorU As String = SharedFunctions.GetSectorS(tempSec)

                If Not tempSec.CompanyName Is Nothing Then
                    ' "^^" is replaced before "^" so that a doubled caret becomes one comma
                    ' instead of two. Carets are removed because they are the field separator in
                    ' these messages.
                    sNotes = tempSec.CompanyName.Replace("^^", ",").Replace("^", ",")
                Else
                    sNotes = ""
                End If

                sDecentDifferent = 8
                With tempSec
                    If bInsertedYet = False Then
                        ' Rows.Add returns the new row's index, so iInsertedRowIndex points at the
                        ' added row in both branches. The coloring and note calls below depend on
                        ' that.
                        iInsertedRowIndex = DgvInsider.Rows.Add(
                            Symbol & vbCrLf & sNotes, "", "", "", Format(VolRows, "###,##0"), SharedFunctions.FormatPrice(.LastPrice.ToString), sSector_Format, sSectorU, Format(.CashValueRatio, "0.0"), .ServerNotes)
                    Else
                        DgvInsider.Rows.Insert(iInsertedRowIndex,
                            Symbol & vbCrLf & sNotes, "", "", "", Format(VolRows, "###,##0"), SharedFunctions.FormatPrice(.LastPrice.ToString), sSector_Format, sSectorU, Format(.CashValueRatio, "0.0"), .ServerNotes)
                    End If
                End With

                sDecentDifferent = 9
                ' A zero volume falls into the else branch and is shown red, the same as a sale.
                If VolRows > 0 Then
                    DgvInsider.Item("Col_InsiderVol", iInsertedRowIndex).Style.ForeColor = Color.LightGreen
                Else
                    DgvInsider.Item("Col_InsiderVol", iInsertedRowIndex).Style.ForeColor = Color.Red
                End If

                sDecentDifferent = 10
                ' Zero counts as non-negative here, so a ratio of exactly 0 is shown green.
                If tempSec.CashValueRatio < 0 Then
                    DgvInsider.Item("Col_CP", iInsertedRowIndex).Style.ForeColor = Color.Red
                Else
                    DgvInsider.Item("Col_CP", iInsertedRowIndex).Style.ForeColor = Color.LightGreen
                End If

                sDecentDifferent = 11
                'We will show lastest news info
                ShowLastestNewsInGrid(iInsertedRowIndex, tempSec, DgvInsider)
                ShowHoldingAndOrderInAlertGrid(iInsertedRowIndex, tempSec, DgvInsider, "Both")
            Next

        Catch ex As Exception
            ' The error path still asks for the stock list during initialization, because it
            ' leaves the sub before the request that follows the Try block.
            MessageBox.Show("bbb=" & sDecentDifferent.ToString & "  行号=" & ex.StackTrace, "")
            If InitializeFinished = False Then SendNewStockListReqToServer_DC()
            Exit Sub
        End Try

        If InitializeFinished = False Then SendNewStockListReqToServer_DC()


    End Sub

    ''' <summary>
    ''' Shows a security's insider trades from its cached text, or asks the server for them when the
    ''' cache holds nothing usable. The left button uses the CAInsider source and cache 1; the right
    ''' button uses the InsiderScreener source and cache 2. The server's reply arrives in
    ''' ProcessSecInsiderInfo, which fills the cache and shows the page. mSecurity is ByRef, so a
    ''' security looked up here is returned to the caller.
    ''' </summary>
    Public Sub ReqSecInsiderTrades(ByVal Symbol As String, ByRef mSecurity As SecurityClass, ByVal MouseButton As String)
        Dim TempStr As String = ""

        If mSecurity Is Nothing Then mSecurity = GetSecurityFromSymbol(Symbol, False)
        If mSecurity Is Nothing Then Exit Sub

        ' CompareMethod.Text makes these marker checks case-insensitive. A cached "no data" reply
        ' is treated like an empty cache and triggers a fresh request.
        If MouseButton = "Left" AndAlso (mSecurity.InsiderInfoStr_1.Length <= 0 _
            Or InStr(mSecurity.InsiderInfoStr_1, "No data within", CompareMethod.Text) > 0 _
            Or InStr(mSecurity.InsiderInfoStr_1, "No insider info", CompareMethod.Text) > 0) Then
            SendRTMsgToServer_DC("ReqSecInsiderInfo_CAInsider" & SepPipe & Symbol)
        ElseIf MouseButton = "Right" AndAlso (mSecurity.InsiderInfoStr_2.Length <= 0 _
            Or InStr(mSecurity.InsiderInfoStr_2, "No data within", CompareMethod.Text) > 0 _
            Or InStr(mSecurity.InsiderInfoStr_2, "No insider info", CompareMethod.Text) > 0) Then
            SendRTMsgToServer_DC("ReqSecInsiderInfo_InsiderScreener" & SepPipe & Symbol)
        Else
            'Process the insider info here
            With mSecurity

                Dim bResult As String
                ' Any MouseButton value other than "Left" or "Right" skips both requests and lands
                ' here, rendering cache 2 even if it is empty.
                If MouseButton = "Left" Then
                    bResult = Replace(Replace(.InsiderInfoStr_1, "~", vbCrLf), "^^", ",")
                    bResult = FormatInsiderStr_CAInsider(bResult)
                Else
                    bResult = Replace(Replace(.InsiderInfoStr_2, "~", vbCrLf), "^^", ",")
                    bResult = FormatInsiderStr_InsiderScreener(bResult)
                End If
                ' An empty result from the formatter is replaced by a readable placeholder, so the
                ' page is never blank.
                If bResult.Length = 0 Then bResult = "No insider info for last 6 months."

                ' The key management list is added under the trade table in both the cached path
                ' and the server-reply path.
                TempStr = FileAndString.FormatManagementList(.KeyManagementList)

                bResult = "<HTML>" & vbCrLf &
                     "<BODY style=""background-color:#F9FBE7;"">" & vbCrLf &
                     bResult & vbCrLf & "<br />" & TempStr & vbCrLf &
                     "</BODY>" & vbCrLf &
                     "</HTML>"
                Frm_NewsContent.ShowHtmlText(mSecurity.Symbol & " - InsideTrades", bResult)
            End With
        End If
    End Sub

    ''' <summary>
    ''' Handles a server reply of the form "host,symbol,payload". It caches the payload on the
    ''' security under the source named by the host, shows it as an HTML page, and refreshes the
    ''' insider note on every chart showing that symbol.
    ''' </summary>
    Public Sub ProcessSecInsiderInfo(ByVal sender As String, ByVal e As System.EventArgs)
        Dim Symbol As String
        Dim Strs() As String
        Dim ttSec As SecurityClass
        Dim bResult As String
        Dim OutItemsList As String = ""
        ' Only Strs(2) is read as the payload, so the payload must not contain raw commas. The
        ' server sends them as "^^", and the next step turns those back into commas.
        Strs = Split(sender.ToString, ",")

        Symbol = Strs(1).ToUpper
        Dim msgHostName As String = Strs(0)
        ttSec = GetSecurityFromSymbol(Symbol, False)
        If ttSec Is Nothing Then Exit Sub
        Dim chartItem As CandleChart

        With ttSec
            ' The Contains check keeps one "Insider" entry per day in the viewed list, however
            ' many replies arrive.
            If Not .AlertViewedList.Contains("Insider" & SepPipe & CurrentDateLong.ToString) Then .AlertViewedList.Add("Insider" & SepPipe & CurrentDateLong.ToString)

            ' The cache stores text after the "~" to newline and "^^" to comma steps but before
            ' HTML expansion. ReqSecInsiderTrades therefore formats the cached value again every
            ' time it is shown.
            bResult = Replace(Replace(Strs(2), "~", vbLf), "^^", ",")
            ' A host other than the two known names updates neither cache and leaves bResult
            ' unformatted. The raw payload is still shown.
            If msgHostName = "CAInsider" Then
                .InsiderInfoStr_1 = bResult
                bResult = FormatInsiderStr_CAInsider(bResult)
            ElseIf msgHostName = "InsiderScreener" Then
                .InsiderInfoStr_2 = bResult
                bResult = FormatInsiderStr_InsiderScreener(bResult)
            End If
            OutItemsList = FileAndString.FormatManagementList(.KeyManagementList)

            bResult = "<HTML>" & vbCrLf &
                "<BODY style=""background-color:#F9FBE7;"">" & vbCrLf &
                bResult & vbCrLf & "<br />" & OutItemsList & vbCrLf &
                "</BODY>" & vbCrLf &
                "</HTML>"
            Frm_NewsContent.WebView2_NewsContent.NavigateToString("No insider info for last 6 months.")

            Frm_NewsContent.ShowHtmlText(ttSec.Symbol & " - InsideTrades", bResult)
        End With

        ttSec = GetSecurityFromSymbol(Symbol, False)
        If Not ttSec Is Nothing Then
            For Each chartItem In allChartList
                If chartItem.CanShowTxtInfo = False Then Continue For
                If chartItem.Symbol Is Nothing Then Continue For
                ' Chart symbols are upper-cased before comparing because Symbol was upper-cased
                ' when it was parsed.
                If chartItem.Symbol.ToUpper = Symbol Then
                    'The later news will always replace old ones
                    If ttSec.InsiderTopFilerVolume = 0 Then
                        chartItem.NoteInsider = ""
                    Else
                        If ttSec.InsiderTopFilerDate.Length > 0 Then
                            If (CDate(CurrentDateStr) - CDate(ttSec.InsiderTopFilerDate)).Days > InsiderMaxDayDiff Then
                            Else
                                chartItem.NoteInsider = ttSec.InsiderTopFilerVolume
                            End If
                        End If
                    End If
                End If
            Next
        End If

        CAInsider.gotSecInsiderData = True

    End Sub

    ''' <summary>
    ''' Expands the short tags in the CAInsider payload into HTML: &lt;ms&gt; opens the table with
    ''' its header row, &lt;mtr&gt; opens a row, &lt;me&gt; closes the last cell, row, body and
    ''' table. The other tags supply cell, link and span openings. A Nothing input is set to an
    ''' empty string through ByRef, and empty input returns empty so the caller can show its
    ''' placeholder.
    ''' </summary>
    Public Function FormatInsiderStr_CAInsider(ByRef OldStr As String) As String
        Dim sResult As String = ""

        'Start the table
        Dim strStart As String = "<table class=""co_table"" cellspacing=""0"" " &
                "cellpadding=""0"" style=""margin-top: 0; border-collapse: collapse;"">" &
                "   <thead><tr>" &
                "      <th>         Filing<br>Date      </th>" &
                "      <th>         Transaction<br>Date      </th>" &
                "      <th>         Insider Name      </th>" &
                "      <th width=""60"">         Ownership<br>Type      </th>" &
                "      <th width=""150"">         Securities      </td>" &
                "      <th width=""*"">         Nature of transaction      </td>" &
                "      <th width=""125"" class=""text-right"">         Volume or Value      </th>" &
                "      <th width=""100"" class=""text-right"">         Price      </th>   </tr></thead><tbody>"
        Dim mtrstr As String = "<tr class=""table-row-hide-show table-row link-block"">" &
            "   <td class=""coitm_l"">"
        Dim filingstr As String = "<td class=""coitm_l coitm_blue"">"
        Dim mlkstr As String = "<a class=""link-href"" href=/"
        Dim mrtstr As String = "<td class=""text-right"">"
        Dim mestr As String = "</td></tr></tbody></table>"
        Dim msp As String = "<span style="" color:"
        If OldStr Is Nothing Then OldStr = ""
        If OldStr.Length > 0 Then
            sResult = OldStr.Replace("<ms>", strStart).Replace("<mtr>", mtrstr).Replace("<mcb>", filingstr) _
                .Replace("<mLk>", mlkstr).Replace("<mrt>", mrtstr).Replace("<me>", mestr).Replace("<msp>", msp)
        End If
        ' Every backslash is stripped after expansion, including any that were part of the payload
        ' itself.
        sResult = sResult.Replace("\", "")

        Return sResult

    End Function

    ''' <summary>
    ''' Expands &lt;tbl_start&gt; and the numbered &lt;str_N&gt; tags of the InsiderScreener payload
    ''' into HTML fragments. The closing bracket keeps "&lt;str_1&gt;" from matching inside
    ''' "&lt;str_10&gt;", so the order of the replacements does not matter. Unlike the CAInsider
    ''' formatter, it has no Nothing check, so OldStr must not be Nothing.
    ''' </summary>
    Public Function FormatInsiderStr_InsiderScreener(ByRef OldStr As String) As String
        Dim sResult As String = ""
        'Start the table
        Dim strStart As String = "<table class=""table table-sm text-dark"">"

        sResult = OldStr.Replace("<tbl_start>", strStart)
        Dim str_1 As String = "<thead style=""border-top:#fff;"">"
        sResult = sResult.Replace("<str_1>", str_1)

        Dim str_2 As String = "<tr style=""font-size:11px;"" id='transactions-table-tr'>"
        sResult = sResult.Replace("<str_2>", str_2)
        Dim str_3 As String = "<th scope=""col"" class=""d-none d-md-table-cell"">"
        sResult = sResult.Replace("<str_3>", str_3)
        Dim str_4 As String = "<span class=""d-sm-none"">"
        sResult = sResult.Replace("<str_4>", str_4)

        Dim str_5 As String = "<span class=""d-none d-sm-block"">"
        sResult = sResult.Replace("<str_5>", str_5)

        Dim str_6 As String = "<th scope=""col"" class='text-right d-none d-sm-table-cell'>"
        sResult = sResult.Replace("<str_6>", str_6)
        Dim str_7 As String = "<td class=""d-none align-middle d-md-table-cell"">"
        sResult = sResult.Replace("<str_7>", str_7)
        Dim str_8 As String = "<td class=""align-middle"">"
        sResult = sResult.Replace("<str_8>", str_8)
        Dim str_9 As String = "<td class=""font-weight-bold align-middle"">"
        sResult = sResult.Replace("<str_9>", str_9)
        Dim str_10 As String = "<span class=""text-success"">"
        sResult = sResult.Replace("<str_10>", str_10)

        Dim str_11 As String = "<span class=""d-sm-none"">"
        sResult = sResult.Replace("<str_11>", str_11)
        ' The "~" characters in these fragments are added after the caller's tilde-to-newline
        ' step, so they reach the HTML unchanged.
        Dim str_12 As String = "<a style=""cursor: pointer;""  data-toggle=""modal"" data-target=""#subscriptionrequired"" href=""#""~        class=""sub-button"
        sResult = sResult.Replace("<str_12>", str_12)
        Dim str_13 As String = "<td class=""align-middle"" style=""width: 25%"">"
        sResult = sResult.Replace("<str_13>", str_13)
        Dim str_14 As String = "<div class=""m-0 p-0 d-flex flex-row align-items-start"">"
        sResult = sResult.Replace("<str_14>", str_14)
        Dim str_15 As String = "<div class=""d-flex flex-nowrap buttons"">"
        sResult = sResult.Replace("<str_15>", str_15)
        Dim str_16 As String = "<a Class=""rounded border border-light badge badge-white"" href=""#"" data-toggle=""modal"" data-target=""#subscriptionrequired"">"
        sResult = sResult.Replace("<str_16>", str_16)
        Dim str_17 As String = "<i Class=""bi bi-arrows-angle-expand"">"
        sResult = sResult.Replace("<str_17>", str_17)

        Dim str_18 As String = "<a Class='mb-0 font-weight-semibold'href=""/en/insider/i/"
        sResult = sResult.Replace("<str_18>", str_18)
        Dim str_19 As String = "<p class=""mb-0""><small class=""mb-0"">"
        sResult = sResult.Replace("<str_19>", str_19)

        Dim str_20 As String = "<span class=""badge badge-light""~                  style=""hyphens: manual!important;"">"
        sResult = sResult.Replace("<str_20>", str_20)

        Dim str_21 As String = "<td class='text-right align-middle d-sm-none'>"
        sResult = sResult.Replace("<str_21>", str_21)
        Dim str_22 As String = "<div class=""m-0 p-0"" style=""filter: blur(4px); cursor:pointer;"" title=""Subscribe to see the details of all transactions"" href=""#"" data-toggle=""modal"" data-target=""#subscriptionrequired"">"
        sResult = sResult.Replace("<str_22>", str_22)
        Dim str_23 As String = "<span class=""text-success"" style=""filter: blur(4px); cursor:pointer;"" title=""Subscribe to see the details of all transactions"" href=""#"" data-toggle=""modal"" data-target=""#subscriptionrequired"">"
        sResult = sResult.Replace("<str_23>", str_23)

        Dim str_24 As String = "<td class='text-right align-middle d-none d-sm-table-cell'>"
        sResult = sResult.Replace("<str_24>", str_24)
        Dim str_25 As String = "<span style=""filter: blur(4px); cursor:pointer;"" title=""Subscribe to see the details of all transactions"" href=""#"" data-toggle=""modal"" data-target=""#subscriptionrequired"">"
        sResult = sResult.Replace("<str_25>", str_25)
        Dim str_26 As String = "<span~            title=""Change in the total number of shares owned"">"
        sResult = sResult.Replace("<str_26>", str_26)

        Dim str_27 As String = "<td class='text-right align-middle d-none d-sm-table-cell'>"
        sResult = sResult.Replace("<str_27>", str_27)
        Dim str_28 As String = "<td class=""font-weight-bold align-middle text-right d-none d-sm-table-cell"" style=""width: 10%"">"
        sResult = sResult.Replace("<str_28>", str_28)
        Dim str_29 As String = "<style>~    .btn-search-table {~        margin: 1px !important;~    }~</style>"
        sResult = sResult.Replace("<str_29>", str_29)
        Dim str_30 As String = "<td class='text-center align-middle d-none d-sm-table-cell'>"
        sResult = sResult.Replace("<str_30>", str_30)
        Dim str_31 As String = "<a class=""text-center text-secondary"" href=""#"" data-toggle=""modal"" data-target=""#subscriptionrequired""~               style=""text-decoration: none;"">"
        sResult = sResult.Replace("<str_31>", str_31)
        Dim str_32 As String = "<i class=""bi bi-chat-left-text""></i>"
        sResult = sResult.Replace("<str_32>", str_32)
        Dim str_33 As String = "<!-- <a type=""button"" class=""rounded border border-light badge badge-white issuer-button"" data-toggle=""modal"" data-target=""#transaction-details""~                onclick=""transactiondetailsmodal"
        sResult = sResult.Replace("<str_33>", str_33)
        Dim str_34 As String = "<a style=""cursor: Pointer;""  data-toggle=""modal"" data-target=""#subscriptionrequired"" href=""#""~        class=""Sub-button"
        sResult = sResult.Replace("<str_34>", str_34)
        Dim str_35 As String = "<i Class=""bi bi-star""></i>"
        sResult = sResult.Replace("<str_35>", str_35)
        Dim str_36 As String = "<a Class='mb-0 font-weight-semibold'href=""/en/insider/i/"
        sResult = sResult.Replace("<str_36>", str_36)
        Dim str_37 As String = "<a class=""rounded border border-light badge badge-white"" href=""#"" data-toggle=""modal"" data-target=""#subscriptionrequired"">"
        sResult = sResult.Replace("<str_37>", str_37)
        Dim str_38 As String = "rounded border border-light badge badge-white text-primary"" id="""
        sResult = sResult.Replace("<str_38>", str_38)
        Dim str_39 As String = "<i class=""bi bi-arrows-angle-expand""></i>"
        sResult = sResult.Replace("<str_39>", str_39)

        Dim str_40 As String = "<a class='mb-0 font-weight-semibold'href=""/en/insider/i/"
        sResult = sResult.Replace("<str_40>", str_40)
        Dim str_41 As String = "<span class=""text-danger"" >"
        sResult = sResult.Replace("<str_41>", str_41)
        Dim str_42 As String = "<tr class=""infinite-item"">"
        sResult = sResult.Replace("<str_42>", str_42)

        Dim str_43 As String = "<!-- mobile seulement -->"
        sResult = sResult.Replace("<str_43>", str_43)
        Dim str_44 As String = "<span class=""text-success"" >"
        sResult = sResult.Replace("<str_44>", str_44)
        Dim str_45 As String = "<a style=""cursor: pointer;"" class=""sub-button"
        sResult = sResult.Replace("<str_45>", str_45)
        Dim str_46 As String = "rounded border border-light badge badge-white text-primary"
        sResult = sResult.Replace("<str_46>", str_46)

        Dim str_47 As String = "<a type=""button"" class=""rounded border border-light badge badge-white"" data-toggle=""modal"" data-target=""#insider-sneakpeek""~                onclick=""insidersneakpeekmodal"
        sResult = sResult.Replace("<str_47>", str_47)

        Dim str_48 As String = "<i class=""bi bi-check-circle-fill text-success"" title='Transaction carried out at market price'></i>"
        sResult = sResult.Replace("<str_48>", str_48)
        Dim str_49 As String = "<span type=""button"" class=""text-center text-secondary btn-search-table"
        sResult = sResult.Replace("<str_49>", str_49)
        Dim str_50 As String = "<div class=""modal-dialog modal-dialog-centered"" role=""document"">"
        sResult = sResult.Replace("<str_50>", str_50)
        Dim str_51 As String = "<button type=""button"" class=""close"" data-dismiss=""modal"" aria-label=""Close"">"
        sResult = sResult.Replace("<str_51>", str_51)
        Dim str_52 As String = "<span aria-hidden=""true"">&times;"
        sResult = sResult.Replace("<str_52>", str_52)
        Dim str_53 As String = "10 - In the public market. "
        sResult = sResult.Replace("<str_53>", str_53)

        Dim str_54 As String = "style=""text-align:center;"" data-toggle=""modal"""
        sResult = sResult.Replace("<str_54>", str_54)
        Dim str_55 As String = "onclick=""sendTheAJAX('/en/insider/track"
        sResult = sResult.Replace("<str_55>", str_55)
        Dim str_56 As String = "<div class=""modal fade"" id='comments"
        sResult = sResult.Replace("<str_56>", str_56)
        Dim str_57 As String = "11 - Carried out privately. "
        sResult = sResult.Replace("<str_57>", str_57)

        ' The pattern leaves out the class's closing quote, so the original quote closes the new
        ' style attribute. For example, <span class="text-success"> becomes <span style="color:
        ' green;">. This applies to spans from the fragments above and to any already in the
        ' payload.
        sResult = sResult.Replace("<span class=""text-success", "<span style=""color: green;")
        sResult = sResult.Replace("<span class=""text-danger", "<span style=""color: red;")

        Return sResult
    End Function

    ''' <summary>
    ''' Overwrites the settings file with a single line. The Settings folder under DataDir_C must
    ''' already exist, or the StreamWriter constructor throws.
    ''' </summary>
    Public Sub SaveLastSedarFilingDate(ByVal LastSedarFilingDate As String)
        Dim cfgfilename As String
        cfgfilename = DataDir_C & "\Settings\LastSedarFilingDate.txt"

        Dim mFileDataWriter As StreamWriter
        mFileDataWriter = New StreamWriter(cfgfilename, False)

        Dim s As String
        s = LastSedarFilingDate
        ' WriteLine adds a line terminator. GetLastSedarFilingDate reads the whole file, so the
        ' value it returns keeps that terminator.
        mFileDataWriter.WriteLine(s)
        mFileDataWriter.Flush()
        mFileDataWriter.Close()
    End Sub

    ''' <summary>
    ''' Returns an empty string when the file has never been written; otherwise it returns the
    ''' file's full text without trimming.
    ''' </summary>
    Public Function GetLastSedarFilingDate() As String
        Dim cfgfilename As String
        Dim sResult As String = ""
        cfgfilename = DataDir_C & "\Settings\LastSedarFilingDate.txt"
        If File.Exists(cfgfilename) Then
            sResult = File.ReadAllText(cfgfilename)
        End If

        Return sResult
    End Function

    ''' <summary>
    ''' Builds the insider label: an up arrow for net buying, a down arrow for net selling, followed
    ''' by the raw volume without grouping, e.g. -2500 gives "🔻-2500". The label is empty for a
    ''' Nothing security, a zero volume, a missing date, or a date more than InsiderMaxDayDiff days
    ''' before CurrentDateStr.
    ''' </summary>
    Public Function GetInsiderVolStr(ByRef mSecurity As SecurityClass) As String
        Dim tempResult As String = ""
        If mSecurity Is Nothing Then Return ""

        With mSecurity
            If .InsiderTopFilerVolume = 0 Then
                tempResult = ""
            Else
                If .InsiderTopFilerDate.Length > 0 Then
                    ' CDate parses both stored date strings using the current culture, so they
                    ' must be in a format it accepts.
                    If (CDate(CurrentDateStr) - CDate(.InsiderTopFilerDate)).Days > InsiderMaxDayDiff Then
                    Else
                        If .InsiderTopFilerVolume > 0 Then
                            tempResult = "🔺" & .InsiderTopFilerVolume.ToString
                        Else
                            tempResult = "🔻" & .InsiderTopFilerVolume.ToString
                        End If
                    End If
                End If
            End If
        End With

        Return tempResult

    End Function

    ''' <summary>
    ''' Picks the color from the sign of the filer volume alone. There is no age check here, so a
    ''' filing too old for GetInsiderVolStr to show still gets green or red rather than white.
    ''' </summary>
    Public Function GetInsiderVolColor(ByRef mSecurity As SecurityClass) As Color
        Dim tempResult As Color = Color.White

        If mSecurity Is Nothing Then Return Color.White

        With mSecurity
            If .InsiderTopFilerVolume = 0 Then
                Return Color.White
            Else
                If .InsiderTopFilerVolume > 0 Then
                    Return Color.LightGreen
                Else
                    Return Color.Red
                End If
            End If
        End With

    End Function

End Module
