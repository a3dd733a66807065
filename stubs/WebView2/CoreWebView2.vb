' A plain stand-in for the WebView2 control's core (Microsoft.Web.WebView2.Core), which needs the
' Windows browser runtime: it fetches pages over HTTP, keeps the cookies they set, runs no page
' script and answers only the two scripts that read the page's body.
Namespace Microsoft.Web.WebView2.Core

    Public Class CoreWebView2
        Public Event WebResourceResponseReceived As EventHandler(Of CoreWebView2WebResourceResponseReceivedEventArgs)

        Public ReadOnly Property CookieManager As New CoreWebView2CookieManager
        Public ReadOnly Property Source As String = "about:blank"

        Private ReadOnly View As WinForms.WebView2
        Private Html As String = ""
        ' Counts navigations: as in the browser, a new one replaces the one still loading.
        Private Navigation As Integer

        Friend Sub New(View As WinForms.WebView2)
            Me.View = View
        End Sub

        Public Sub Navigate(uri As String)
            ' A local file is read by its name: Mono's Uri takes the backslashes in this machine's
            ' file names for separators, which names another file.
            If IO.File.Exists(uri) Then Navigation += 1 : Show(uri, IO.File.ReadAllText(uri), True) : Return
            Fetch(New Uri(uri))
        End Sub

        Public Sub NavigateToString(htmlContent As String)
            Navigation += 1
            Show("about:blank", htmlContent, True)
        End Sub

        Private Async Sub Fetch(Url As Uri)
            Navigation += 1
            Dim Mine As Integer = Navigation
            If Url.Scheme = "about" Then Show(Url.AbsoluteUri, "", True) : Return
            Dim Rsp As WebResponse = Nothing, IsSuccess As Boolean = False
            Dim Body As New MemoryStream, Status As Integer = 200, FinalUrl As String
            Try
                Dim Req As WebRequest = WebRequest.Create(Url)
                If TypeOf Req Is HttpWebRequest Then DirectCast(Req, HttpWebRequest).CookieContainer = CookieManager.Cookies
                Try
                    Rsp = Await Req.GetResponseAsync()
                    IsSuccess = True
                Catch ex As WebException When ex.Response IsNot Nothing
                    Rsp = ex.Response
                End Try
                Using Rsp
                    FinalUrl = Rsp.ResponseUri.AbsoluteUri
                    If TypeOf Rsp Is HttpWebResponse Then Status = DirectCast(Rsp, HttpWebResponse).StatusCode
                    Await Rsp.GetResponseStream().CopyToAsync(Body)
                End Using
            Catch ex As Exception
                ' The page that failed shows why.
                If Mine = Navigation Then Show(Url.AbsoluteUri, WebUtility.HtmlEncode(ex.Message), False)
                Return
            End Try
            If Mine <> Navigation Then Return
            RaiseEvent WebResourceResponseReceived(Me, New CoreWebView2WebResourceResponseReceivedEventArgs(FinalUrl, Status, Body.ToArray))
            Show(FinalUrl, Text.Encoding.UTF8.GetString(Body.ToArray), IsSuccess)
        End Sub

        Private Sub Show(Url As String, Page As String, IsSuccess As Boolean)
            _Source = Url
            Html = Page
            View.Navigated(Url, InnerText(), IsSuccess)
        End Sub

        ' The result comes JSON-encoded, as from the browser.
        Public Function ExecuteScriptAsync(javaScript As String) As Task(Of String)
            Select Case javaScript
                Case "document.body.innerHTML" : Return Task.FromResult(Json(InnerHtml()))
                Case "document.body.innerText" : Return Task.FromResult(Json(InnerText()))
            End Select
            Throw New NotSupportedException("The WebView2 stand-in runs no script: " & javaScript)
        End Function

        Private Function InnerHtml() As String
            Dim M As Match = Regex.Match(Html, "<body[^>]*>(.*?)(</body>|$)", RegexOptions.IgnoreCase Or RegexOptions.Singleline)
            Return If(M.Success, M.Groups(1).Value, Html)
        End Function

        Private Function InnerText() As String
            Dim S As String = Regex.Replace(InnerHtml(), "<(script|style)\b.*?</\1\s*>", "", RegexOptions.IgnoreCase Or RegexOptions.Singleline)
            S = Regex.Replace(S, "\s+", " ")
            S = Regex.Replace(S, "\s*(<br\b[^>]*>|</(p|div|tr|li|h\d|table)>)\s*", vbLf, RegexOptions.IgnoreCase)
            Return WebUtility.HtmlDecode(Regex.Replace(S, "<[^>]*>", "")).Trim()
        End Function

        Private Shared Function Json(S As String) As String
            Dim B As New Text.StringBuilder("""")
            For Each C As Char In S
                Select Case AscW(C)
                    Case 34, 92 : B.Append("\"c).Append(C)
                    Case 8 : B.Append("\b")
                    Case 9 : B.Append("\t")
                    Case 10 : B.Append("\n")
                    Case 12 : B.Append("\f")
                    Case 13 : B.Append("\r")
                    Case 60 : B.Append("\u003C") ' as the browser's JSON writer does (ElleTo's news search reads "\u003C")
                    Case Is < 32 : B.Append("\u").Append(AscW(C).ToString("x4"))
                    Case Else : B.Append(C)
                End Select
            Next
            Return B.Append(""""c).ToString()
        End Function
    End Class

    Public Class CoreWebView2CookieManager
        Friend ReadOnly Cookies As New CookieContainer

        Public Function GetCookiesAsync(uri As String) As Task(Of List(Of CoreWebView2Cookie))
            Dim List As New List(Of CoreWebView2Cookie)
            For Each C As Cookie In Cookies.GetCookies(New Uri(uri))
                List.Add(New CoreWebView2Cookie(C))
            Next
            Return Task.FromResult(List)
        End Function
    End Class

    Public Class CoreWebView2Cookie
        Public ReadOnly Property Name As String
        Public ReadOnly Property Value As String
        Public ReadOnly Property Domain As String
        Public ReadOnly Property Path As String
        Public ReadOnly Property IsHttpOnly As Boolean
        Public ReadOnly Property Expires As Date

        Friend Sub New(C As Cookie)
            Name = C.Name : Value = C.Value : Domain = C.Domain : Path = C.Path : IsHttpOnly = C.HttpOnly : Expires = C.Expires
        End Sub
    End Class

    Public Class CoreWebView2Environment
        ' The folders and options are the browser runtime's; the stand-in has none to set up.
        Public Shared Function CreateAsync(browserExecutableFolder As String, userDataFolder As String, options As Object) As Task(Of CoreWebView2Environment)
            Return Task.FromResult(New CoreWebView2Environment)
        End Function

        Public Function CreateCoreWebView2ControllerOptions() As CoreWebView2ControllerOptions
            Return New CoreWebView2ControllerOptions
        End Function
    End Class

    Public Class CoreWebView2ControllerOptions
        Public Property ProfileName As String
        Public Property IsInPrivateModeEnabled As Boolean
    End Class

    Public Class CoreWebView2InitializationCompletedEventArgs
        Inherits EventArgs
    End Class

    Public Class CoreWebView2NavigationCompletedEventArgs
        Inherits EventArgs
        Public ReadOnly Property IsSuccess As Boolean

        Friend Sub New(IsSuccess As Boolean)
            Me.IsSuccess = IsSuccess
        End Sub
    End Class

    Public Class CoreWebView2WebMessageReceivedEventArgs
        Inherits EventArgs
    End Class

    Public Class CoreWebView2WebResourceResponseReceivedEventArgs
        Inherits EventArgs
        Public ReadOnly Property Request As CoreWebView2WebResourceRequest
        Public ReadOnly Property Response As CoreWebView2WebResourceResponseView

        Friend Sub New(Uri As String, StatusCode As Integer, Content As Byte())
            Request = New CoreWebView2WebResourceRequest With {.Uri = Uri}
            Response = New CoreWebView2WebResourceResponseView With {.StatusCode = StatusCode, .Content = Content}
        End Sub
    End Class

    Public Class CoreWebView2WebResourceRequest
        Public Property Uri As String
    End Class

    Public Class CoreWebView2WebResourceResponseView
        Public Property StatusCode As Integer
        Friend Content As Byte()

        Public Function GetContentAsync() As Task(Of Stream)
            Return Task.FromResult(Of Stream)(New MemoryStream(Content))
        End Function
    End Class

End Namespace
