Imports Microsoft.Web.WebView2.Core

Public Class Frm_NewsContent
    Private Sub Frm_NewsContent_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.Tag = "Frm_NewsContent"
        FormsCollection.Forms.Add(Me)
    End Sub
    ''' <summary>
    ''' Cancelling the user's close and hiding keeps this instance and its WebView2 alive, so later calls
    ''' reuse the same window instead of a disposed one.
    ''' </summary>
    Private Sub Frm_NewsContent_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        If e.CloseReason = CloseReason.UserClosing Then
            e.Cancel = True
            Me.Visible = False
        End If
    End Sub

    Private Sub WebView2_NewsContent_Click(sender As Object, e As EventArgs) Handles WebView2_NewsContent.Click

    End Sub

    ''' <summary>
    ''' Runs after every navigation, including NavigateToString content and cache-busting reloads.
    ''' </summary>
    Private Sub WebView2_NewsContent_NavigationCompleted(sender As Object, e As CoreWebView2NavigationCompletedEventArgs) Handles WebView2_NewsContent.NavigationCompleted
        Panel_News.GetWebView2Content()
    End Sub

    Public Sub ShowHtmlText(FormTitle As String, ByRef ShowStr As String) ' 顯示新聞，HTML文字
        Me.Text = FormTitle
        ' Centred on the screen under the cursor only when hidden; an already visible window keeps
        ' its place. Example: bounds left 0, width 1920, form width 800 gives Left 560.
        If Me.Visible = False Then
            With Screen.FromPoint(Cursor.Position)
                Me.Left = CInt((.Bounds.Width - Me.Width) / 2 + .Bounds.Left)
                Me.Top = CInt((.Bounds.Height - Me.Height) / 2 + .Bounds.Top)
            End With
            Me.Visible = True
        End If
        Me.BringToFront()
        WebView2_NewsContent.CoreWebView2.NavigateToString(ShowStr)
    End Sub

    ''' <summary>
    ''' The _t timestamp makes each reload URL unique so cached copies are bypassed. Existing query
    ''' strings get "&amp;", others "?".
    ''' </summary>
    Private Sub Btn_RefreshUrl_Click(sender As Object, e As EventArgs) Handles Btn_RefreshUrl.Click
        Dim currentUrl As String = WebView2_NewsContent.Source.ToString()
        ' A page given as text (NavigateToString) has no address to load again; it stays shown.
        If currentUrl = "about:blank" Then Return
        Dim separator As String = If(currentUrl.Contains("?"), "&", "?")
        currentUrl = $"{currentUrl}{separator}_t={DateTimeOffset.Now.ToUnixTimeMilliseconds().ToString()}" ' 加入時間戳
        WebView2_NewsContent.CoreWebView2.Navigate(currentUrl)
    End Sub
End Class
