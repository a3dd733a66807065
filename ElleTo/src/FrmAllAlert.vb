Public Class FrmAllAlert
  Private Sub FrmMixAlert_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
    ' Cancelling the user's close keeps the form undisposed, so it can be shown again.
    If e.CloseReason = CloseReason.UserClosing Then
      e.Cancel = True
      Me.Visible = False
    End If
  End Sub

  Private Sub FrmMixAlert_Load(sender As Object, e As EventArgs) Handles Me.Load
    FormsCollection.Forms.Add(Me)
  End Sub
End Class
