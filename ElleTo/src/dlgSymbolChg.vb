' Dialog that returns OK or Cancel through DialogResult and hosts the WebSWSymbol browser control.
Imports System.Windows.Forms

Public Class dlgSymbolChg
    Private Sub OK_Button_Click(sender As Object, e As EventArgs) Handles OK_Button.Click
        Me.DialogResult = DialogResult.OK
        Me.Close()
    End Sub

    Private Sub Cancel_Button_Click(sender As Object, e As EventArgs) Handles Cancel_Button.Click
        Me.DialogResult = DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub dlgSymbolChg_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Set on load, before any page is shown, so script errors in pages shown by the control
        ' raise no error dialogs.
        Me.WebSWSymbol.ScriptErrorsSuppressed = True
    End Sub
End Class
