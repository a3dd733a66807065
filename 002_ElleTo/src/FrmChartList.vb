Public Class FrmChartList
  Private Sub FrmChartList_Load(sender As Object, e As EventArgs) Handles MyBase.Load
    FormsCollection.Forms.Add(Me)
  End Sub

  Private Sub FrmChartList_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
    ' The close is cancelled and the window minimizes instead, so this instance survives.
    e.Cancel = True
    Me.WindowState = FormWindowState.Minimized
  End Sub

  Public Sub FrmChartList_Resize(sender As Object, e As EventArgs) Handles Me.Resize
    ' Resize also fires on minimize and restore, so the multi-chart layout runs then too.
    Panel_ChartMulti.ChartMultiResize()
  End Sub
End Class
