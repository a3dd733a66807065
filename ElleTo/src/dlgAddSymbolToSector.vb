''' <summary>
''' Each of the OK and Cancel buttons sets DialogResult and then closes the form, so a caller using
''' ShowDialog gets back which one was pressed.
''' </summary>
Public Class dlgAddSymbolToSector
    Private Sub OK_Button_Click(sender As Object, e As EventArgs) Handles OK_Button.Click
        ' DialogResult must be set before Close, because the form returns the value it holds when
        ' it closes.
        Me.DialogResult = DialogResult.OK
        Me.Close()
    End Sub
    Private Sub Cancel_Button_Click(sender As Object, e As EventArgs) Handles Cancel_Button.Click
        Me.DialogResult = DialogResult.Cancel
        Me.Close()
    End Sub
    Private Sub dlgAddSymbol_Load(sender As Object, e As EventArgs) Handles Me.Load

    End Sub

    Private Sub txt_AddSymbol_TextChanged(sender As Object, e As EventArgs) Handles txt_AddSymbol.TextChanged

    End Sub
End Class
