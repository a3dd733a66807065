' Hosts an embedded browser beside an editable grid of saved links. The button tag "0"/"1"
' switches between browsing and editing, and the list is saved when editing ends. Clicking a grid
' row or the navigate button loads an address into the browser, and the back and forward buttons
' move through its history. Once the browser core is ready, a response handler inspects one
' specific page's responses, and the navigation-completed handler checks another page. Both pass
' matching content to CanadianInsider and call MsgSendToServer_DC.SendTopInsiderStrToServer_DC
' only when HttpStr_Insider is non-empty afterward.
Imports System.IO
Imports System.Text.Json
Imports Microsoft.Web.WebView2.Core
Imports System.Net.Http
Imports CSharpAPI_Lib
Imports Newtonsoft.Json
Imports System.Windows.Forms.Design

Public Class Ctrl_WebLinks

#Region "Control Web Link functions"
    ''' <summary>
    ''' A tag of Chr(48), which is "0", marks browsing mode. A click in that mode opens the grid for
    ''' editing and hides the browser; a click in editing mode returns to browsing and saves the
    ''' links.
    ''' </summary>
    Private Sub Btn_EditWebLink_Click(sender As Object, e As EventArgs) Handles Btn_EditWebLink.Click
        Dim aBtn As System.Windows.Forms.Button
        aBtn = Btn_EditWebLink
        If aBtn.Tag.ToString = Chr(48) Then 'edit web
            aBtn.Tag = Chr(49)
            aBtn.Text = "SaveChange"
            With Dgv_WebLink
                .AllowUserToAddRows = True
                .AllowUserToDeleteRows = True
                .EditMode = System.Windows.Forms.DataGridViewEditMode.EditOnKeystrokeOrF2
                WebView2_WebLinks.Visible = False
                .BringToFront()
            End With
        Else
            aBtn.Tag = Chr(48) ' view web 
            aBtn.Text = "EditWebLinks"
            With Dgv_WebLink
                .AllowUserToAddRows = False
                .AllowUserToDeleteRows = False
                .EditMode = System.Windows.Forms.DataGridViewEditMode.EditProgrammatically
                WebView2_WebLinks.Visible = True
                WebView2_WebLinks.BringToFront()
            End With
            ' Saving happens only on the way out of edit mode, after the grid is locked again, so
            ' the list is written once per edit session.
            WebLinks.SaveWebLinksToFile()
        End If
        aBtn = Nothing
    End Sub
    Private Sub Dgv_WebLink_CellMouseClick(sender As Object, e As DataGridViewCellMouseEventArgs) Handles Dgv_WebLink.CellMouseClick
        ' RowIndex is -1 for header clicks, and rows navigate only while the tag is "0", so clicks
        ' during editing just select cells.
        If e.RowIndex >= 0 AndAlso Btn_EditWebLink.Tag.ToString() = Chr(48) Then ''not edit link 
            Dim aStr As String
            ' Column 1 holds the address. Convert.ToString turns a null cell value into an empty
            ' string, which the length check then skips.
            aStr = Convert.ToString(Dgv_WebLink.Item(1, e.RowIndex).Value)
            If Not aStr Is Nothing Then
                If aStr.Length > 0 Then
                    Try
                        ' Text that is not a valid absolute URI throws UriFormatException and
                        ' leaves the current page as it is.
                        WebView2_WebLinks.Source = New Uri(aStr)
                    Catch ex As UriFormatException

                    End Try
                End If
            End If
        End If

    End Sub

    Private Sub Btn_CloseWebLinks_Click(sender As Object, e As EventArgs) Handles Btn_CloseWebLinks.Click
        Me.Visible = False
    End Sub

    Private Sub BtnWebBackWard_Click(sender As Object, e As EventArgs) Handles BtnWebBackWard.Click
        If WebView2_WebLinks.CanGoBack Then
            WebView2_WebLinks.GoBack()
        End If
    End Sub

    Private Sub BtnWebForward_Click(sender As Object, e As EventArgs) Handles BtnWebForward.Click
        If WebView2_WebLinks.CanGoForward Then
            WebView2_WebLinks.GoForward()
        End If
    End Sub
    Private Sub BtnWebLinkNavigate_Click(sender As Object, e As EventArgs) Handles BtnWebLinkNavigate.Click
        Dim aStr As String
        aStr = TxtWebLinkAddress.Text.Trim()
        If aStr.Length > 0 Then
            If InStr(aStr, "http") <= 0 Then aStr = "https://" & aStr
            Try
                WebView2_WebLinks.Source = New Uri(aStr)
            Catch ex As Exception

            End Try

        End If
    End Sub

    Private Sub WebView2_WebLinks_CoreWebView2InitializationCompleted(sender As Object, e As Microsoft.Web.WebView2.Core.CoreWebView2InitializationCompletedEventArgs) Handles WebView2_WebLinks.CoreWebView2InitializationCompleted

        ' CoreWebView2 exists only after initialization, so the response handler is attached here
        ' rather than at load.
        AddHandler WebView2_WebLinks.CoreWebView2.WebResourceResponseReceived, AddressOf CoreWebView2_WebResourceResponseReceived
    End Sub
#End Region

    Private Sub WebView2_WebLinks_Click(sender As Object, e As EventArgs) Handles WebView2_WebLinks.Click

    End Sub

    Private Sub Ctrl_WebLinks_Load(sender As Object, e As EventArgs) Handles Me.Load
        ' Offsets the grid by 27 units scaled by the screen ratio; for example, a ratio of 2
        ' places it at 54. Resize repeats this to keep the offset.
        Dgv_WebLink.Top = 27 * MySetting.ScreenRatio
    End Sub

    Private Sub Ctrl_WebLinks_Resize(sender As Object, e As EventArgs) Handles Me.Resize
        Dgv_WebLink.Top = 27 * MySetting.ScreenRatio
    End Sub

    Private Sub Dgv_WebLink_DataError(sender As Object, e As DataGridViewDataErrorEventArgs) Handles Dgv_WebLink.DataError
        Dim AStr As String
        ' Reports grid conversion errors with the grid's Tag, the cell position and the exception
        ' text, instead of the default error dialog.
        AStr = "The error is from dgv tag=" & Dgv_WebLink.Tag.ToString() & vbCrLf &
            "Row:" & e.RowIndex & " Col:" & e.ColumnIndex & " " & e.Exception.ToString()
        ShowMsgHandler.ShowErrorMsg(AStr)

    End Sub
    Private Async Sub CoreWebView2_WebResourceResponseReceived(sender As Object, e As CoreWebView2WebResourceResponseReceivedEventArgs)
        If Not e.Response Is Nothing Then

            Dim aUrl As String = e.Request.Uri
            ' Only responses whose URI contains this fixed prefix are read; other responses pass
            ' through untouched.
            If InStr(e.Request.Uri.ToString(), "https://www.canadianinsider.com/ink-block-per-day/block/127") > 0 Then
                If e.Response.StatusCode = 200 Then ' 200 means the request was successful
                    ' Get the response body as a stream
                    Dim responseStream As Stream = Await e.Response.GetContentAsync()
                    Dim responseContent As String
                    Using reader As TextReader = New StreamReader(responseStream)
                        responseContent = reader.ReadToEnd()
                    End Using
                    If InStr(responseContent, ">Top 20 TSX Filers Past 7 Days<") > 0 Then
                        CanadianInsider.HttpStr_Insider = responseContent
                        CanadianInsider.ProcessTopInsiderStr()
                        ' Sending depends on HttpStr_Insider still being non-empty after
                        ' ProcessTopInsiderStr has run.
                        If CanadianInsider.HttpStr_Insider.Length > 0 Then MsgSendToServer_DC.SendTopInsiderStrToServer_DC()
                    End If
                End If
            End If
        End If
    End Sub

    Private Async Sub WebView2_WebLinks_NavigationCompleted(sender As Object, e As CoreWebView2NavigationCompletedEventArgs) Handles WebView2_WebLinks.NavigationCompleted
        Dim Topfiler5Str As String, Topfiler5StrA As String
        Dim HtmlStr As String
        Dim HtmlObj As Object
        Dim HtmlObjA As Object
        SharedFunctions.Sleep(300)
        ' The exact address string is compared, so a query string or trailing slash skips the
        ' check.
        HtmlStr = WebView2_WebLinks.Source.ToString()
        If HtmlStr = "https://www.canadianinsider.com/top-filers" Then
            ' ExecuteScriptAsync returns the script result JSON-encoded, so the marker is searched
            ' for inside a quoted string.
            HtmlObj = Await Me.WebView2_WebLinks.CoreWebView2.ExecuteScriptAsync("document.body.innerHTML")
            Topfiler5Str = HtmlObj.ToString()

            HtmlObjA = Await Me.WebView2_WebLinks.CoreWebView2.ExecuteScriptAsync("document.body.innerText")
            Topfiler5StrA = HtmlObjA.ToString()

            If InStr(Topfiler5Str, ">Show all top filers<") > 0 Then
                ' Clearing the string first makes the length check below reflect only what
                ' GetInsiderTopFilers_Http produced in this call.
                CanadianInsider.HttpStr_Insider = ""
                CanadianInsider.GetInsiderTopFilers_Http()
                If CanadianInsider.HttpStr_Insider.Length > 0 Then MsgSendToServer_DC.SendTopInsiderStrToServer_DC()
            End If
        End If

    End Sub


End Class
