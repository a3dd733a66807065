''' <summary>
''' Adds itself to the shared PublicVar_C.FormsCollection.Forms list each time the form loads.
''' </summary>
Public Class FrmStrategy
    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click

    End Sub

    Private Sub FrmStrategy_Load(sender As Object, e As EventArgs) Handles Me.Load
        '1、添加到窗体集合中
        PublicVar_C.FormsCollection.Forms.Add(Me)
    End Sub
End Class
