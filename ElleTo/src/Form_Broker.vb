''' <summary>
''' Form that sets a flag on first display; its Load handler is empty.
''' </summary>
Public Class Form_Broker
    Private MainWindowLoaded As Boolean
    Private Sub Form_Main_Load(sender As Object, e As EventArgs) Handles MyBase.Load

    End Sub

    Private Sub Form_Broker_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        ' Shown follows Load, so the flag stays False during loading.
        MainWindowLoaded = True
    End Sub
End Class
