Public Class Frm_WatchList
    Private Sub Frm_WatchList_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        FormsCollection.Forms.Add(Me)
    End Sub
    ''' <summary>
    ''' Hiding rather than closing keeps this instance reusable after the user closes it; another close goes ahead.
    ''' </summary>
    Private Sub Frm_WatchList_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        If e.CloseReason = CloseReason.UserClosing Then
            e.Cancel = True
            Me.Visible = False
        End If
    End Sub
End Class
