Public Class Frm_Chat
    Private Sub Frm_Chat_Load(sender As Object, e As EventArgs) Handles MyBase.Load


        FormsCollection.Forms.Add(Me)

    End Sub

    Private Sub Frm_Chat_FormClosing(sender As Object, e As FormClosingEventArgs) Handles MyBase.FormClosing
        ' Closing is cancelled and the form hidden, so this instance stays alive and registered.
        e.Cancel = True
        Me.Visible = False

    End Sub
End Class
