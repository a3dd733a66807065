Public Class FrmChartIndex
  Private Sub FrmChartIndex_1_Load(sender As Object, e As EventArgs) Handles Me.Load
    FormsCollection.Forms.Add(Me)
  End Sub

  Private Sub FrmChartIndex_1_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
    ' A close by the user is cancelled and the window only minimizes, so this instance stays registered.
    If e.CloseReason = CloseReason.UserClosing Then
      e.Cancel = True
      Me.WindowState = FormWindowState.Minimized
    End If
  End Sub

  Private Sub FrmChartIndex_1_Resize(sender As Object, e As EventArgs) Handles Me.Resize
    ' Resize also fires on minimize, so the chart panel re-lays out then too.
    Panel_ChartIndex.Panel_ChartIndex_Resize()
  End Sub
End Class
