Public Class Dlg_STGPswd
    Private Sub OK_Button_Click(sender As System.Object, e As System.EventArgs) Handles OK_Button.Click
        ' ShowDialog returns OK to the caller; on a modal dialog, setting DialogResult alone
        ' already closes the form.
        DialogResult = DialogResult.OK
        Me.Close()
    End Sub

    Private Sub Cancel_Button_Click(sender As System.Object, e As System.EventArgs) Handles Cancel_Button.Click
        ' ShowDialog returns Cancel to the caller.
        DialogResult = DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub Btn_ShowHideSTGPswd_Click(sender As Object, e As EventArgs) Handles Btn_ShowHideSTGPswd.Click
        With Txt_PswdSTG
            ' A null PasswordChar shows the text in clear, so each click toggles between masking
            ' it with asterisks and revealing it.
            If .PasswordChar = vbNullChar Then
                .PasswordChar = "*"
            Else
                .PasswordChar = vbNullChar
            End If
        End With
    End Sub
End Class
