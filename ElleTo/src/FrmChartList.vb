Public Class FrmChartList
  Private Sub FrmChartList_Load(sender As Object, e As EventArgs) Handles MyBase.Load
    FormsCollection.Forms.Add(Me)
  End Sub

  Private Sub FrmChartList_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
    ' A close by the user is cancelled and the window minimizes instead, so this instance survives.
    If e.CloseReason = CloseReason.UserClosing Then
      e.Cancel = True
      Me.WindowState = FormWindowState.Minimized
    End If
  End Sub

  Public Sub FrmChartList_Resize(sender As Object, e As EventArgs) Handles Me.Resize
    ' Resize also fires on minimize and restore, so the multi-chart layout runs then too.
    Panel_ChartMulti.ChartMultiResize()
  End Sub
End Class
