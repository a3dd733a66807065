' Opens the security edit form for one security, first looking it up by symbol when no object is
' passed in. It fills the symbol box, sizes the window to fit the description box and save button,
' and keeps it on top. It then shows the security's loaded detail info, or sends a request for it
' to the server.
Imports CSharpAPI_Lib

Module EditSecurityInfo

    Public Sub EditSecInfo(ByRef mSecurity As SecurityClass, ByVal Symbol As String)
        'Called in: Frm_IBCon_Atom.CtrlMenu (CtrlMenu)
        'Called in: Dgv.ShowSecurityMenu (SharedFunctions)
        If mSecurity Is Nothing Then
            ' With no security object, an empty symbol ends the call. Otherwise the looked-up
            ' security is written back through ByRef, so the caller gets it too.
            If Symbol.Length > 0 Then mSecurity = GetSecurityFromSymbol(Symbol, False) Else Exit Sub
        End If
        If mSecurity IsNot Nothing Then
            With Frm_EditSecInfo
                .Txt_Symbol.Text = mSecurity.Symbol
                .Show()
                .BringToFront()
                .WindowState = FormWindowState.Normal
                ' The window is sized to end 20 px past the description box's right edge, and 20
                ' px past its bottom edge plus the save button's height.
                .Width = .Txt_Description_Atom.Left + .Txt_Description_Atom.Width + 20
                .Height = .Txt_Description_Atom.Top + .Txt_Description_Atom.Height + .Btn_Save.Height + 20
                .TopMost = True
                If mSecurity IsNot Nothing Then
                    ' The form is filled only when detail info is already loaded. Otherwise a
                    ' request is sent with the symbol, and no info is shown here.
                    If mSecurity.Got_FDDetail_Info Then
                        .ShowSecurityTXTInfo_FrmEdit(mSecurity)
                    Else
                        SendFDReqToServer_DC(Symbol)
                    End If
                End If
            End With
        End If
    End Sub

End Module
