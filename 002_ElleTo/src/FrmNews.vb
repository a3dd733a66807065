Public Class FrmNews
    Private Sub FrmNews_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        ' Closing only minimizes the window, so this form instance stays alive for reuse.
        e.Cancel = True
        Me.WindowState = FormWindowState.Minimized
    End Sub

    Private Sub FrmNews_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        FormsCollection.Forms.Add(Me)
    End Sub
End Class
