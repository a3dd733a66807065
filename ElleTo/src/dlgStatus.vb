' Dialog whose OK and Cancel buttons record the matching DialogResult and then close, so the code
' that showed it can read which button was chosen.
Imports System.Windows.Forms

Public Class dlgStatus
    Private Sub OK_Button_Click(sender As Object, e As EventArgs) Handles OK_Button.Click
        Me.DialogResult = DialogResult.OK
        Me.Close()
    End Sub

    Private Sub Cancel_Button_Click(sender As Object, e As EventArgs) Handles Cancel_Button.Click
        Me.DialogResult = DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub dlgStatus_Load(sender As Object, e As EventArgs) Handles MyBase.Load

    End Sub
End Class
