Public Class FrmTradingChart
    Private Sub FrmTradingChart_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Registers on Load, so the form joins FormsCollection only once shown.
        FormsCollection.Forms.Add(Me)
    End Sub
End Class
