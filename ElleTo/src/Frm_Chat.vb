Public Class Frm_Chat
    Private Sub Frm_Chat_Load(sender As Object, e As EventArgs) Handles MyBase.Load


        FormsCollection.Forms.Add(Me)

    End Sub

    Private Sub Frm_Chat_FormClosing(sender As Object, e As FormClosingEventArgs) Handles MyBase.FormClosing
        ' The user's close is cancelled and the form hidden, so this instance stays alive and registered.
        If e.CloseReason = CloseReason.UserClosing Then
            e.Cancel = True
            Me.Visible = False
        End If

    End Sub
End Class
