''' <summary>
''' Form whose only behaviour is adding itself to a shared forms collection when it loads.
''' </summary>
Public Class FrmTrading
    Private Sub FrmTrading_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        PublicVar_C.FormsCollection.Forms.Add(Me)
    End Sub
End Class
