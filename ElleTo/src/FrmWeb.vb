Imports System.Windows.Forms.VisualStyles.VisualStyleElement.StartPanel

Public Class FrmWeb
    Private Sub FrmWeb_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Added on Load, when first shown, not when constructed.
        FormsCollection.Forms.Add(Me)

    End Sub

    Private Sub Btn_BackWard_Click(sender As Object, e As EventArgs) Handles Btn_BackWard.Click
        WebView2_Web.GoBack()

    End Sub

    Private Sub Btn_ForWard_Click(sender As Object, e As EventArgs) Handles Btn_ForWard.Click
        WebView2_Web.GoForward()

    End Sub

    Private Sub Btn_Go_Click(sender As Object, e As EventArgs) Handles Btn_Go.Click
        ' Text is trimmed and must form an absolute URI; otherwise nothing is navigated.
        Dim target As Uri = Nothing
        If Uri.TryCreate(Txt_Url.Text.Trim, UriKind.Absolute, target) Then
            WebView2_Web.Source = target
        End If
    End Sub
End Class
