Imports System.Windows.Forms
Public Class FrmChartStudy

    Private Sub FrmChartStudy_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        PublicVar_C.FormsCollection.Forms.Add(Me)
    End Sub

    ''' <summary>
    ''' A close by the user is cancelled, so this instance only minimizes and stays in the shared
    ''' form list.
    ''' </summary>
    Private Sub FrmChartStudy_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        If e.CloseReason = CloseReason.UserClosing Then
            e.Cancel = True
            Me.WindowState = FormWindowState.Minimized
        End If
    End Sub
End Class
