''' <summary>
''' Closes the dialog from either button, setting DialogResult to OK or Cancel first so the code
''' that showed it can tell which was pressed.
''' </summary>
Public Class dlgAddNewSymbol

    Private Sub OK_Button_Click(sender As Object, e As EventArgs) Handles OK_Button.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub Cancel_Button_Click(sender As Object, e As EventArgs) Handles Cancel_Button.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

End Class
