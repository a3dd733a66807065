' A plain stand-in for the WebView2 control (Microsoft.Web.WebView2.WinForms), which needs the
' Windows browser runtime: a WinForms control that shows the text of the page it holds, in the
' part of it that its parent shows. Setting Source starts its CoreWebView2 (see CoreWebView2.vb),
' which fetches the page.
Imports Microsoft.Web.WebView2.Core

Namespace Microsoft.Web.WebView2.WinForms

    Public Class WebView2
        Inherits Control
        Implements ComponentModel.ISupportInitialize

        Public Event CoreWebView2InitializationCompleted As EventHandler(Of CoreWebView2InitializationCompletedEventArgs)
        Public Event NavigationCompleted As EventHandler(Of CoreWebView2NavigationCompletedEventArgs)
        ' Raised when a page posts a message; the stand-in runs no page script, so none does.
        Public Event WebMessageReceived As EventHandler(Of CoreWebView2WebMessageReceivedEventArgs)

        Public Property AllowExternalDrop As Boolean
        Public Property CreationProperties As Object
        Public Property DefaultBackgroundColor As Color
        Public Property ZoomFactor As Double
        ' Nothing until the first Source has started it.
        Public ReadOnly Property CoreWebView2 As CoreWebView2

        Private _Source As Uri
        Private Initializing As Task
        Private ReadOnly History As New List(Of String)
        Private HistoryIndex As Integer = -1
        Private ReadOnly PageText As New RichTextBox With {.ReadOnly = True}

        Public Sub New()
            Controls.Add(PageText)
        End Sub

        ' The text keeps to the part of the control that its parent shows: a form that lays the
        ' control out past its parent's edge (the broker tabs move it left) hides no text.
        Protected Overrides Sub OnLayout(e As LayoutEventArgs)
            MyBase.OnLayout(e)
            Dim Shown = ClientRectangle
            If Parent IsNot Nothing Then Shown.Intersect(New Rectangle(-Left, -Top, Parent.ClientSize.Width, Parent.ClientSize.Height))
            PageText.Bounds = If(Shown.IsEmpty, ClientRectangle, Shown)
        End Sub

        Protected Overrides Sub OnLocationChanged(e As EventArgs)
            MyBase.OnLocationChanged(e)
            PerformLayout()
        End Sub

        Public Property Source As Uri
            Get
                Return _Source
            End Get
            Set(value As Uri)
                _Source = value
                If CoreWebView2 IsNot Nothing Then
                    CoreWebView2.Navigate(value.AbsoluteUri)
                Else
                    EnsureCoreWebView2Async()
                End If
            End Set
        End Property

        ' Starts the core once (the environment and options change nothing in the stand-in).
        Public Function EnsureCoreWebView2Async(Optional environment As CoreWebView2Environment = Nothing, Optional controllerOptions As CoreWebView2ControllerOptions = Nothing) As Task
            If Initializing Is Nothing Then Initializing = InitializeCoreWebView2()
            Return Initializing
        End Function

        ' Like the real control, the core is ready only after the caller has returned to the message loop.
        Private Async Function InitializeCoreWebView2() As Task
            Await Task.Yield()
            _CoreWebView2 = New CoreWebView2(Me)
            RaiseEvent CoreWebView2InitializationCompleted(Me, New CoreWebView2InitializationCompletedEventArgs)
            If _Source IsNot Nothing Then CoreWebView2.Navigate(_Source.AbsoluteUri)
        End Function

        ' Called by CoreWebView2 when a page has been fetched (or failed) or given as a string.
        Friend Sub Navigated(Url As String, Text As String, IsSuccess As Boolean)
            _Source = New Uri(Url)
            If HistoryIndex < 0 OrElse History(HistoryIndex) <> Url Then
                History.RemoveRange(HistoryIndex + 1, History.Count - HistoryIndex - 1)
                History.Add(Url)
                HistoryIndex = History.Count - 1
            End If
            PageText.Text = Text
            RaiseEvent NavigationCompleted(Me, New CoreWebView2NavigationCompletedEventArgs(IsSuccess))
        End Sub

        Public ReadOnly Property CanGoBack As Boolean
            Get
                Return HistoryIndex > 0
            End Get
        End Property

        Public ReadOnly Property CanGoForward As Boolean
            Get
                Return HistoryIndex < History.Count - 1
            End Get
        End Property

        Public Sub GoBack()
            If CanGoBack Then HistoryIndex -= 1 : CoreWebView2.Navigate(History(HistoryIndex))
        End Sub

        Public Sub GoForward()
            If CanGoForward Then HistoryIndex += 1 : CoreWebView2.Navigate(History(HistoryIndex))
        End Sub

        Public Sub Reload()
            CoreWebView2.Navigate(CoreWebView2.Source)
        End Sub

        Public Sub NavigateToString(htmlContent As String)
            CoreWebView2.NavigateToString(htmlContent)
        End Sub

        Public Sub BeginInit() Implements ComponentModel.ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ComponentModel.ISupportInitialize.EndInit
        End Sub

    End Class

End Namespace
