Public Class FrmNews
    Private Sub FrmNews_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        ' Closing by the user only minimizes the window, so this form instance stays alive for reuse.
        If e.CloseReason = CloseReason.UserClosing Then
            e.Cancel = True
            Me.WindowState = FormWindowState.Minimized
        End If
    End Sub

    Private Sub FrmNews_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        FormsCollection.Forms.Add(Me)
    End Sub
End Class
