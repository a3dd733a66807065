Imports System.IO
Imports System.Net
Imports System.Reflection
Imports System.Threading.Tasks
Imports System.Windows.Forms
Imports ElleTo
Imports Microsoft.Web.WebView2.WinForms
Imports Xunit

' Jobs that show web pages in the program's browser (stubs/WebView2 here): the web links and
' the windows and panels that hold a browser, through the program's own code. The pages come from a
' small web server of the test on a free port.
<Collection("Main window")>
Public Class Jobs_Browser
    Private ReadOnly UI As MainWindow

    Public Sub New(UI As MainWindow)
        Me.UI = UI
        ProgramWindow.Ready(UI)
    End Sub

    ' A web server on a free port that answers every path with Page.
    Private Class Site
        Implements IDisposable
        Private ReadOnly Web As New HttpListener
        Public ReadOnly Url As String = "http://127.0.0.1:" & IBJobTests.FreePort() & "/"

        Public Sub New(Page As String)
            Web.Prefixes.Add(Url)
            Web.Start()
            Task.Run(Sub()
                         Do While Web.IsListening
                             Dim Ctx As HttpListenerContext
                             Try
                                 Ctx = Web.GetContext()
                             Catch ex As HttpListenerException
                                 Exit Do
                             End Try
                             Dim Body = Text.Encoding.UTF8.GetBytes(Page)
                             Ctx.Response.ContentType = "text/html; charset=utf-8"
                             Ctx.Response.OutputStream.Write(Body, 0, Body.Length)
                             Ctx.Response.Close()
                         Loop
                     End Sub)
        End Sub

        Public Sub Dispose() Implements IDisposable.Dispose
            Web.Close()
        End Sub
    End Class

    ' What the browser shows.
    Private Shared Function Shown(View As WebView2) As String
        Return View.Controls(0).Text
    End Function

    Private Shared Sub Raise(Ctrl As Control, Method As String, e As EventArgs)
        Ctrl.GetType().GetMethod(Method, BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(Ctrl, {e})
        Application.DoEvents()
    End Sub

    ' A click on a link in the list shows the linked page's text.
    <Fact>
    Public Sub AWebLinkClickShowsThePagesText()
        Using Web As New Site("<html><body><h1>Market links</h1><p>Quotes &amp; news</p></body></html>")
            UI.Run(Sub()
                       Press(MainForm_ATM.Btn_Webs)
                       ' The list is bound to the grid again after the link is added, as the start-up binds
                       ' it after reading WebLinks.txt (Mono's grid throws on a first row added to an
                       ' empty bound list).
                       MainForm_ATM.Panel_WebLinks.Dgv_WebLink.DataSource = Nothing
                       Dim Link As New Class_WebLink With {.WebName = "Test site", .WebAddress = Web.Url}
                       WebLinkList.Add(Link)
                       LoadWebLinksFromFile()
                       Try
                           With MainForm_ATM.Panel_WebLinks
                               Raise(.Dgv_WebLink, "OnCellMouseClick", New DataGridViewCellMouseEventArgs(1, WebLinkList.IndexOf(Link), 5, 5, New MouseEventArgs(MouseButtons.Left, 1, 0, 0, 0)))
                               IBJobTests.WaitFor(Function() Shown(.WebView2_WebLinks).Contains("Quotes & news"), "the linked page")
                           End With
                       Finally
                           WebLinkList.Remove(Link)
                           MainForm_ATM.Panel_WebLinks.Visible = False
                       End Try
                   End Sub)
        End Using
    End Sub

    ' Each window and panel of the program that holds a browser opens and shows its page without an
    ' error: the news content window with a news item, a company's site from a detail window,
    ' a local property map and the web links. (The web broker tabs open in the
    ' broker tests, against stubs/BrokerSites.)
    <Fact>
    Public Sub EachBrowserWindowOpensWithoutAnError()
        Using Web As New Site("<html><body>Company home</body></html>")
            UI.Run(Sub()
                       Dim NewsContent = ElleTo.My.MyProject.Forms.Frm_NewsContent
                       Dim BoxesBefore = Boxes.Count, PopUpsBefore = PopUps().Length
                       ' As the start-up readies it (Ini_FormsPreLogIn).
                       With NewsContent
                           .Show()
                           .Hide()
                           .WebView2_NewsContent.Source = New Uri("about:blank")
                       End With
                       Dim News = NewsContent.WebView2_NewsContent
                       IBJobTests.WaitFor(Function() News.CoreWebView2 IsNot Nothing, "the news browser")

                       ' The key words the start-up reads from the data archive's News_KeyWords.txt.
                       Dim KeyWords = NewsKeyWords
                       NewsKeyWords = {"gold"}
                       Try
                           FromServer("NewsContent", "Panel_News^^^SW^^^<html><body><p>Gold found at the claim</p></body></html>")
                           IBJobTests.WaitFor(Function() Shown(News).Contains("found at the claim"), "the news item")
                           Assert.True(NewsContent.Visible)
                       Finally
                           NewsKeyWords = KeyWords
                       End Try

                       Dim Detail = CtrlDetailWindow(0), Shows = Detail.MySecurity
                       Dim Sec = GetSecurityFromSymbol("CA.WEBS", True)
                       Sec.CompanyWebSite = Web.Url
                       Detail.MySecurity = Sec
                       Try
                           Raise(Detail.Lbl_CompanyName, "OnMouseClick", New MouseEventArgs(MouseButtons.Right, 1, 0, 0, 0))
                           IBJobTests.WaitFor(Function() Shown(News).Contains("Company home"), "the company's site")
                       Finally
                           Detail.MySecurity = Shows
                       End Try

                       Dim MapDir = Path.Combine(PublicVar_C.DataDir_C, "PropertyMap", "Tests")
                       Directory.CreateDirectory(MapDir)
                       File.WriteAllText(Path.Combine(MapDir, "Claims.html"), "<html><body>Claims map" & New String(" "c, 1100) & "</body></html>")
                       Press(MainForm_ATM.Btn_PropertyMap)
                       With MainForm_ATM.TreeViewSectorMap
                           Dim Map = .Nodes(0).Nodes.Cast(Of TreeNode).Single(Function(N) N.Text = "Tests")
                           Cursor.Position = .PointToScreen(New Drawing.Point(Map.Nodes(0).Bounds.X + 2, Map.Nodes(0).Bounds.Y + 2))
                           Raise(MainForm_ATM.TreeViewSectorMap, "OnNodeMouseClick", New TreeNodeMouseClickEventArgs(Map.Nodes(0), MouseButtons.Left, 1, 0, 0))
                       End With
                       IBJobTests.WaitFor(Function() Shown(News).Contains("Claims map"), "the property map")

                       Press(MainForm_ATM.Btn_Webs)
                       Assert.True(MainForm_ATM.Panel_WebLinks.Visible)

                       NewsContent.Close()
                       MainForm_ATM.Panel_WebLinks.Visible = False
                       MainForm_ATM.Panel_PropertyMap.Visible = False
                       Assert.Equal(BoxesBefore, Boxes.Count)
                       Assert.Equal(PopUpsBefore, PopUps().Length)
                   End Sub)
        End Using
    End Sub
End Class
