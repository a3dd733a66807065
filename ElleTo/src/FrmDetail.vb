Public Class FrmDetail

  Private Const cGrip As Integer = 16
  Private Const cCaption As Integer = 32

  Public Sub New()
    InitializeComponent()
  End Sub

  Private Sub Lbl_CompanyName_Click(sender As Object, e As EventArgs)

  End Sub

  Private Sub FrmGroup_FormClosing(sender As Object, e As FormClosingEventArgs) Handles MyBase.FormClosing
    ' A close requested by the user is cancelled and the form is hidden; other close reasons proceed.
    If e.CloseReason = CloseReason.UserClosing Then
      e.Cancel = True
      Me.Hide()
    End If
  End Sub

  Private Sub FrmDetail_Load(sender As Object, e As EventArgs) Handles MyBase.Load

  End Sub
End Class
