Public Class FrmIndex
    Private Sub FrmIndex_Load(sender As Object, e As EventArgs) Handles Me.Load
        PublicVar_C.FormsCollection.Forms.Add(Me)
    End Sub

    Private Sub FrmIndex_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        ' Cancels every close request, whatever its reason, so this window stays open.
        e.Cancel = True
        Me.WindowState = FormWindowState.Minimized
    End Sub
End Class
