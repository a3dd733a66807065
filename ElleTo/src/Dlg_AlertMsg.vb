''' <summary>
''' The alert message window (AlertAndScan.UI_PopUpAlert): the latest message and the list of all,
''' newest first.
''' </summary>
Public Class Dlg_AlertMsg
    ''' <summary>
    ''' OK hides the window, so the list keeps the earlier messages.
    ''' </summary>
    Private Sub OK_Button_Click(sender As System.Object, e As System.EventArgs) Handles OK_Button.Click
        Me.Hide()
    End Sub
End Class
