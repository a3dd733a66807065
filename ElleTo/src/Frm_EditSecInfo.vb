' Shows one security's stored fields in text boxes and writes the edits back into the same object.
' Stored text uses separators in place of commas and line breaks ("^^", "^", "~", SepPipe,
' SepCaret2), which are decoded for display and encoded again on save. ShowSecurityTXTInfo_FrmEdit
' must run first, because it sets MySecurity, MySymbol and Str_OS_Old, and the save path reads all
' three. Saving validates the input, may re-key the security under a new symbol, then writes local
' fields, and for users whose CanModifySInfo is "T" also writes server fields and sends them.
' After that it refreshes the matching detail windows and hides the form so the instance can be
' reused.
Imports System.Collections.Concurrent
Imports System.Globalization
Public Class Frm_EditSecInfo
    ''' <summary>
    ''' Symbol of the security being edited. After a rename it holds the new symbol, and the save
    ''' loop uses it to find detail windows.
    ''' </summary>
    Dim MySymbol As String = ""
    ''' <summary>
    ''' The object handed to the show method. The save writes the edited fields into this same
    ''' object.
    ''' </summary>
    Dim MySecurity As SecurityClass
    ''' <summary>
    ''' The outstanding-shares box text as it was first displayed, with commas removed. The save
    ''' compares it to the current text, so OS changes only when the user edited that box.
    ''' </summary>
    Dim Str_OS_Old As String
    ''' <summary>
    ''' Cleared on close and after saving. This form never sets it to True.
    ''' </summary>
    Public Property InEditing As Boolean
    Private Sub Frm_EditSecInfo_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Load runs when the instance is first shown, so each instance is added to the shared
        ' collection once.
        FormsCollection.Forms.Add(Me)
    End Sub

    ''' <summary>
    ''' When the user closes the form, closing is cancelled and the form only hidden, so the same
    ''' instance is reused for the next edit and never disposed by the close box.
    ''' </summary>
    Private Sub Frm_EditSecInfo_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        InEditing = False
        If e.CloseReason = CloseReason.UserClosing Then
            e.Cancel = True
            Me.Visible = False
        End If
    End Sub

    ''' <summary>
    ''' Fills every control from the security and locks the server-side fields for non-editors. Its
    ''' caller must run it before Save, which depends on the fields it sets.
    ''' </summary>
    Sub ShowSecurityTXTInfo_FrmEdit(ByRef mSecurity As SecurityClass)

        MySecurity = mSecurity
        MySymbol = MySecurity.Symbol

        With MySecurity
            Txt_Symbol.Text = .Symbol
            Txt_SubExChange.Text = .SubExChange
            ' OS is shown in millions with one decimal. For example, 12,345,678 displays as "12.3"
            ' and Str_OS_Old becomes "12.3".
            Txt_OS.Text = Format(.OS / 1000000, "##,##0.0")
            Str_OS_Old = Replace(Txt_OS.Text, ",", "")
            Txt_OtherSymbol.Text = .OtherSymbol
            Txt_NewSymbol.Text = ""
            ' Commas in the company name are stored as "^^" or "^", and both are shown as commas.
            Txt_NewCompanyName.Text = .CompanyName.Replace("^^", ",").Replace("^", ",")
            Txt_CompanyUrl.Text = .CompanyWebSite

            ' The user sector uses SepPipe as its separator, while the server, atom and related
            ' lists use "^^" or "~".
            Txt_SectorUser.Text = Replace(.SectorUser, SepPipe, ",")
            Txt_SectorServer.Text = Replace(Replace(.SectorServer, "^^", ","), "~", ",")
            Txt_SectorAtom.Text = Replace(Replace(.SectorAtom, "^^", ","), "~", ",")
            Txt_RelatedAtom.Text = Replace(Replace(.AtomRelated, "^^", ","), "~", ",")
            Txt_RelatedUser.Text = Replace(Replace(.MyRelated, "^^", ","), "~", ",")

            ' In the notes, "~" stands for a line break and "^" for a comma.
            TxtUserNotes.Text = Replace(Replace(Replace(.UserNotes, "~", vbCrLf), "^", ","), "^^", ",")
            TxtServerNotes.Text = Replace(Replace(Replace(.ServerNotes, "~", vbCrLf), "^", ","), "^^", ",")
            TxtTradeReason.Text = Replace(Replace(Replace(.TradeReason, "~", vbCrLf), "^", ","), "^^", ",")
            txtSedarDate.Text = .Sedar.SedarDate.ToString
            Dim DB As Single = .Sedar.CashEquivalent
            ' The "##,###" pattern has no zero placeholder, so 0 shows as an empty box. On save,
            ' Val("") turns it back into 0.
            txtSedarCash.Text = Format(DB, "##,###")
            txtSedarCashAssets.Text = Format(.Sedar.CashAsset, "##,###")
            txtSedarTotalAssets.Text = Format(.Sedar.TotalAsset, "##,###")
            txtSedarLiabilities.Text = Format(.Sedar.Liabilities, "##,###")

            txtNewCashDate.Text = .NewCashLiabilityDate.ToString
            txtNewCashAfterSedar.Text = Format(.NewCashAfterSedar, "##,###")
            txtNewLiabilitiesAfterSedar.Text = Format(.NewLiabilitesAfterSedar, "##,###")

            chkTopActiveAlert.Checked = .TopActiveEnable
            chkNewsShow.Checked = .NewsEnable
            chkTrendReversAlert.Checked = .TrendReversAlert
            chkxMinVolAlert.Checked = .MinXVolAlerted
            chkLoopScan.Checked = .LoopScanEnabled
            chkDDCompleted.Checked = .DDCompleted
            Txt_RS_Plan_Date.Text = .RS_PlanDate
            Txt_RS_Ratio.Text = .RS_PlanRatio
            Cmb_RS_InfoSource.Text = .RS_SourceType
            Txt_DDCompletedDate.Text = .DDCompletedDate.ToString

            Txt_Description_Atom.Text = Replace(Replace(.Description_Atom, "~", vbCrLf), "^", ",")
            Txt_PreDayClose.Text = FormatPrice(.Close_PreDay.ToString)

            ' Non-editors keep only the local fields (user notes, user sector, user related, trade
            ' reason, alert checkboxes). This matches SaveSecInfoChange, which writes server
            ' fields only when CanModifySInfo is "T".
            If User.CanModifySInfo <> "T" Then
                BtnDeleteSymbol.Enabled = False
                Txt_SubExChange.Enabled = False
                Txt_OS.Enabled = False
                Txt_NewSymbol.Enabled = False
                Txt_OtherSymbol.Enabled = False
                Txt_NewCompanyName.Enabled = False
                Txt_CompanyUrl.Enabled = False

                Txt_SectorServer.Enabled = False
                TxtServerNotes.Enabled = False
                Txt_SectorAtom.Enabled = False
                Txt_RelatedAtom.Enabled = False

                txtSedarDate.Enabled = False
                txtSedarCash.Enabled = False
                txtSedarCashAssets.Enabled = False
                txtSedarLiabilities.Enabled = False
                txtSedarTotalAssets.Enabled = False
                txtNewCashDate.Enabled = False
                txtNewCashAfterSedar.Enabled = False
                txtNewLiabilitiesAfterSedar.Enabled = False

                Txt_PreDayClose.Visible = False
                Lbl_PreDayClose.Visible = False
                chkLoopScan.Visible = False
                chkDDCompleted.Visible = False
                Txt_DDCompletedDate.Visible = False
                Txt_Description_Atom.Enabled = False

            End If
            ' The delete button is made visible only for one account name, compared in lower case.
            If User.UserName.ToLower = "sysadmin01" Then
                BtnDeleteSymbol.Visible = True
            End If
        End With
    End Sub

    ''' <summary>
    ''' Saves in a fixed order: validate, optionally rename, write fields, refresh detail windows,
    ''' then hide the form.
    ''' </summary>
    Private Sub BtnSave_Click(sender As Object, e As EventArgs) Handles Btn_Save.Click

        Dim MyNewSymbol As String = ""
        Dim MyOldSymbol As String = ""

        ' Validation comes first, so invalid input leaves the symbol, the dictionaries and the
        ' stored fields untouched.
        If Not SecInputValid() Then Exit Sub

        MyOldSymbol = Txt_Symbol.Text.Trim.ToUpper
        MyNewSymbol = Txt_NewSymbol.Text.Trim.ToUpper

        Dim mySec As SecurityClass
        ' If the current symbol box is empty, the security is looked up by the new symbol instead.
        If MyOldSymbol.Length > 0 Then
            mySec = GetSecurityFromSymbol(MyOldSymbol, True)
        Else
            mySec = GetSecurityFromSymbol(MyNewSymbol, True)
        End If

        ' A rename happens only when a new symbol is given and it differs from the old one. For
        ' example, old "CA.ABC" with new "US.ABC" sets Symbol to "US.ABC", sets OldSymbol to
        ' "CA.ABC" and adds the object to the US list.
        If MyNewSymbol.Length > 0 And MyOldSymbol.ToUpper <> MyNewSymbol.ToUpper Then
            mySec.Symbol = MyNewSymbol
            mySec.OldSymbol = MyOldSymbol
            MySymbol = MyNewSymbol

            Dim MyDic As ConcurrentDictionary(Of String, SecurityClass)

            ' Any prefix other than "US." goes to the CA list.
            If MyNewSymbol.StartsWith("CA.") Then
                MyDic = SecurityList_CA
            ElseIf MyNewSymbol.StartsWith("US.") Then
                MyDic = SecurityList_US
            Else
                MyDic = SecurityList_CA
            End If

            ' TryAdd does not replace an entry that already exists under the new key, and the old
            ' key's entry is left in its list.
            MyDic.TryAdd(MySymbol, mySec)

        Else
            MySymbol = MyOldSymbol
        End If

        ' The fields are written into the object given to the show method, not into the one just
        ' looked up.
        SaveSecInfoChange(MySecurity)

        ' Windows still showing the old symbol are switched to MySymbol first, so the refresh
        ' check below also catches renamed windows.
        For i = 0 To User.FormDetailNum - 1
            If CtrlDetailWindow(i).Cmb_Symbol.Text = MyOldSymbol Then
                CtrlDetailWindow(i).Cmb_Symbol.Text = MySymbol
                CtrlDetailWindow(i).MySymbol = MySymbol
            End If
            If CtrlDetailWindow(i).MySymbol = MySymbol Then
                CtrlDetailWindow(i).ShowSecurityTXTInfo(mySec)
            End If
        Next

        ' Hiding rather than closing keeps this instance, with its controls, ready for the next
        ' edit.
        InEditing = False
        Me.TopMost = False
        Me.Hide()
    End Sub

    ''' <summary>
    ''' Its caller checks the inputs first (SecInputValid), before anything is renamed, so the
    ''' plan date and ratio written here are valid.
    ''' </summary>
    Sub SaveSecInfoChange(ByRef mSecurity As SecurityClass)
        Dim MyRealValue As String
        Dim dateString As String

        ' The date and ratio are read before the With block and assigned only in the editor
        ' branch, after SecInputValid has passed them.
        dateString = Txt_RS_Plan_Date.Text.Trim
        ' A full-width colon is accepted. For example, "1：10" becomes "1:10".
        MyRealValue = Txt_RS_Ratio.Text.Trim.Replace("：", ":")

        With mSecurity
            If TxtUserNotes.Text.Length > 0 Then
                ' Line breaks become "~", a double comma collapses to one, and ASCII or full-width
                ' commas become "^". For example, "a,,b" then a line break then "c" is stored as
                ' "a^b~c".
                .UserNotes = TxtUserNotes.Text.Replace(vbCrLf, "~").Replace(vbLf, "~").Replace(",,", ",").Replace(",", "^").Replace("，", "^")
                If .UserNotes Is Nothing Then .UserNotes = ""
            Else
                .UserNotes = ""
            End If
            If TxtTradeReason.Text.Length > 0 Then
                .TradeReason = TxtTradeReason.Text.Replace(vbCrLf, "~").Replace(vbLf, "~").Replace(",,", ",").Replace(",", "^").Replace("，", "^")
                If .TradeReason Is Nothing Then .TradeReason = ""
            Else
                .TradeReason = ""
            End If
            .NewsEnable = chkNewsShow.Checked
            .TopActiveEnable = chkTopActiveAlert.Checked
            .LastVolAlertEnable = chkxMinVolAlert.Checked
            .TrendReversAlert = chkTrendReversAlert.Checked

            ' Company commas are stored as "^^". For example, "Foo, Inc." is stored as "Foo^^
            ' Inc.".
            .CompanyName = Txt_NewCompanyName.Text.Trim.Replace(",", "^^").Replace("，", "^^")
            .CompanyWebSite = Txt_CompanyUrl.Text.Trim

            Dim MyStr As String
            ' Full-width commas and "/" are treated as commas and runs of commas are collapsed,
            ' then commas become SepPipe. For example, "Tech/Mining" becomes "Tech", SepPipe,
            ' "Mining".
            MyStr = Txt_SectorUser.Text.Trim.Replace("，", ",").Replace(",,,", ",").Replace(",,", ",").Replace("/", ",")
            If InStr(MyStr, ",") > 0 Then MyStr = Replace(MyStr, ",", SepPipe)
            If MyStr Is Nothing Then .SectorUser = ""
            ' SectorUser is not assigned directly here; a changed value goes through
            ' SaveSecSectorUserChange.
            If .SectorUser <> MyStr Then
                SaveSecSectorUserChange(mSecurity, MyStr)
            End If

            MyStr = Txt_RelatedUser.Text.Trim.Replace("，", ",").Replace(",,,", ",").Replace(",,", ",").Replace("/", ",")
            MyStr = Replace(MyStr, ",", "^^")
            If MyStr Is Nothing Then MyStr = ""
            .MyRelated = MyStr

            ' The local copy is saved before the editor-only block, so a non-editor's notes,
            ' sectors and alerts are kept even though nothing is sent to the server.
            SaveSecLocalInfo(mSecurity)

            If User.CanModifySInfo = "T" Then
                .SubExChange = Txt_SubExChange.Text.Trim
                Dim OS_new As String
                OS_new = Replace(Txt_OS.Text, ",", "")
                ' Only an edited value is written back, so the one-decimal display never
                ' overwrites the exact figure. For example, "12.3" would store 12,300,000 in place
                ' of 12,345,678.
                If Str_OS_Old <> OS_new Then
                    .OS = Val(OS_new) * 1000000
                    ' The OS update stamp uses the yyyyMMdd form.
                    .OSUpdateTime = Now.ToString("yyyyMMdd")
                End If

                If Txt_OtherSymbol.Text IsNot Nothing Then
                    .OtherSymbol = Txt_OtherSymbol.Text.Trim
                Else
                    .OtherSymbol = ""
                End If
                ' Server sector lists use SepCaret2 between items after the same comma
                ' normalisation as the user sector.
                MyStr = Replace(Txt_SectorServer.Text.Trim.Replace("，", ",").Replace(",,,", ",").Replace(",,", ",").Replace("/", ","), ",", SepCaret2)
                If MyStr IsNot Nothing Then
                    .SectorServer = MyStr
                Else
                    .SectorServer = ""
                End If

                MyStr = Replace(Txt_SectorAtom.Text.Trim.Replace("，", ",").Replace(",,,", ",").Replace(",,", ",").Replace("/", ","), ",", SepCaret2)
                If MyStr IsNot Nothing Then
                    .SectorAtom = MyStr
                Else
                    .SectorAtom = ""
                End If

                MyStr = Replace(Txt_RelatedAtom.Text.Trim.Replace("，", ",").Replace(",,,", ",").Replace(",,", ",").Replace("/", ","), ",", SepCaret2)
                .AtomRelated = MyStr

                ' This overwrites the "^^"-encoded MyRelated saved locally above with the SepCaret2
                ' encoding used for the server copy.
                MyStr = Replace(Txt_RelatedUser.Text.Trim.Replace("，", ",").Replace(",,,", ",").Replace(",,", ",").Replace("/", ","), ",", SepCaret2)
                .MyRelated = MyStr

                If TxtServerNotes.Text.Length > 0 Then
                    .ServerNotes = TxtServerNotes.Text.Replace("，", ",").Replace(",,,", ",").Replace(",,", ",").Replace(vbCrLf, "~").Replace(vbLf, "~").Replace(",", "^")
                    If .ServerNotes Is Nothing Then .ServerNotes = ""
                Else
                    .ServerNotes = ""
                End If
                ' Dates are stored as numbers. Removing "/" and "-" from a YYYY-MM-DD entry leaves
                ' the digits yyyymmdd, which Val reads as a single number.
                .NewCashLiabilityDate = Val(Replace(Replace(txtNewCashDate.Text, "/", ""), "-", ""))
                ' "$" and thousands separators are stripped before Val. For example, "$1,200"
                ' becomes 1200.
                .NewCashAfterSedar = Val(Replace(txtNewCashAfterSedar.Text.Replace("$", ""), ",", ""))
                .NewLiabilitesAfterSedar = Val(Replace(txtNewLiabilitiesAfterSedar.Text.Replace("$", ""), ",", ""))

                .Sedar.SedarDate = Val(Replace(Replace(txtSedarDate.Text, "/", ""), "-", ""))
                .Sedar.CashEquivalent = Val(Replace(txtSedarCash.Text.Replace("$", ""), ",", ""))
                .Sedar.CashAsset = Val(Replace(txtSedarCashAssets.Text.Replace("$", ""), ",", ""))
                .Sedar.TotalAsset = Val(Replace(txtSedarTotalAssets.Text.Replace("$", ""), ",", ""))
                .Sedar.Liabilities = Val(Replace(txtSedarLiabilities.Text.Replace("$", ""), ",", ""))

                .RS_PlanRatio = MyRealValue
                .RS_PlanDate = dateString
                .RS_SourceType = Cmb_RS_InfoSource.Text

                .DDCompleted = chkDDCompleted.Checked
                If Txt_DDCompletedDate.Text.Trim.Length > 0 Then
                    ' The save checked first that the text is numeric once the separators are removed.
                    .DDCompletedDate = CLng(Txt_DDCompletedDate.Text.Replace("/", "").Replace("-", ""))
                Else
                    .DDCompletedDate = 0
                End If

                .LoopScanEnabled = chkLoopScan.Checked

                ' Line breaks become "~" and commas "^", the same encoding the show method
                ' decodes.
                .Description_Atom = Replace(Replace(Txt_Description_Atom.Text.Replace("，", ",").Replace(",,,", ",").Replace(",,", ","), vbCrLf, "~"), ",", "^")

                ' The previous close is replaced only by a positive numeric entry; an empty or
                ' zero box keeps the stored value.
                If IsNumeric(Txt_PreDayClose.Text.Trim) Then
                    If Txt_PreDayClose.Text.Trim > 0 Then
                        .Close_PreDay = Txt_PreDayClose.Text.Trim
                    End If
                End If

                ' Sent only after every server field above has been written into the object.
                SendUpdateSecInfoToServer_DC(mSecurity)
            End If
        End With

    End Sub

    ''' <summary>
    ''' Checks the plan date, the plan ratio and an editor's DD completed date before the save
    ''' renames or writes anything; the first invalid one shows its message and returns False.
    ''' </summary>
    Private Function SecInputValid() As Boolean
        Dim dateString As String
        ' Besides the two separated forms named in the message, the undelimited yyyyMMdd form is
        ' also accepted.
        Dim formats() As String = {"yyyy-MM-dd", "yyyy/MM/dd", "yyyyMMdd"}
        Dim resultDate As DateTime

        dateString = Txt_RS_Plan_Date.Text.Trim
        If dateString.Length > 0 Then
            If Not DateTime.TryParseExact(dateString, formats, System.Globalization.CultureInfo.InvariantCulture, DateTimeStyles.None, resultDate) Then
                MessageBox.Show("RS Plan Date format is invalid. Please use YYYY-MM-DD or YYYY/MM/DD format.")
                Return False
            End If
        End If

        Dim MyRealValue As String = Txt_RS_Ratio.Text.Trim.Replace("：", ":")
        If MyRealValue.Length > 0 Then
            Dim parts As String() = MyRealValue.Split(":"c)
            ' The ratio needs exactly one colon with a number on each side. "1:10" passes, while
            ' "1:10:2" and "a:10" fail.
            If parts.Length <> 2 OrElse Not IsNumeric(parts(0)) OrElse Not IsNumeric(parts(1)) Then
                MessageBox.Show("RS Plan Ratio format is invalid. Please use 'X:Y' format where X and Y are numbers.")
                Return False
            End If
        End If
        Dim ddDate As String = Txt_DDCompletedDate.Text.Trim
        ' Checked only for editors, because only the editor branch of the save reads this box. The
        ' check only requires digits once "/" and "-" are removed.
        If User.CanModifySInfo = "T" AndAlso ddDate.Length > 0 AndAlso Not IsNumeric(ddDate.Replace("/", "").Replace("-", "")) Then
            MessageBox.Show("DD Completed Date format is invalid. Please use YYYYMMDD, YYYY-MM-DD or YYYY/MM/DD format.")
            Return False
        End If
        Return True
    End Function

    ''' <summary>
    ''' Deletes on the server by the symbol shown in the symbol box.
    ''' </summary>
    Private Sub BtnDeleteSymbol_Click(sender As Object, e As EventArgs) Handles BtnDeleteSymbol.Click
        Dim MyStr As String = Txt_Symbol.Text.Trim
        DeleteSecAtServerDB(MyStr)
    End Sub

    Private Sub Txt_Symbol_TextChanged(sender As Object, e As EventArgs) Handles Txt_Symbol.TextChanged
    End Sub

    Private Sub Frm_EditSecInfo_MouseLeave(sender As Object, e As EventArgs) Handles MyBase.MouseLeave

    End Sub


End Class
