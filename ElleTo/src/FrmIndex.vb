Public Class FrmIndex
    Private Sub FrmIndex_Load(sender As Object, e As EventArgs) Handles Me.Load
        PublicVar_C.FormsCollection.Forms.Add(Me)
    End Sub

    Private Sub FrmIndex_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        ' Cancels a close request made by the user, so this window stays open.
        If e.CloseReason = CloseReason.UserClosing Then
            e.Cancel = True
            Me.WindowState = FormWindowState.Minimized
        End If
    End Sub
End Class
