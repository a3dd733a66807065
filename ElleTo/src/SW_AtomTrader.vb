' Builds a news search URL for a security, downloads the page through GetWebSourceSW, cuts out the
' results table and splits it into rows to refill the security's RecentNewsList.
' PutSec1YearNewsInGrid then copies that list into every open detail window whose symbol matches,
' so it must run after GetSec1YearNews. GetWebSourceSW sends a GET when there is no post body and
' a POST otherwise, returning an empty string on any exception.
Imports System.Net

Module SW_AtomTrader
    Sub GetSec1YearNews(ByRef mSecurity As SecurityClass, myStockRegion As String)
        Dim myurl As String = My.Settings.NewsSite_SW & "/News/Search.aspx?wire=0&symbolchanges=Y&symbol=" & mSecurity.TickerShort & "&region=" & myStockRegion
        Dim url As String = myurl
        Dim str As String = GetWebSourceSW(url, Nothing, True, "", "", "UTF-8", "")

        ' Keeps only the text from the first table opening tag through the last closing table tag
        ' and wraps it in minimal html; if either tag is missing, the full page is split as it is.
        Dim pos As Integer = InStr(str, "<table class=")
        If pos > 0 Then
            str = Mid(str, pos)
            pos = InStrRev(str, "</table>")
            If pos > 0 Then
                str = Mid(str, 1, pos + 8)
                str = "<html><body>" & str & "<br/> </body></html>"
            Else
            End If
        Else
        End If

        ' Alternate rows are renamed so both row styles split on one marker. Element 0 holds the
        ' text before the first row, so the loop starts at 1. With no marker found, the existing
        ' list is kept rather than cleared.
        str = Replace(str, "gridViewAltRow", "gridViewRow")
        Dim NewsSplit() As String = Split(str, "gridViewRow")

        If NewsSplit.Length > 1 Then
            mSecurity.RecentNewsList.Clear()
            For i As Integer = 1 To NewsSplit.Length - 1
                Dim myNews As New NewsClass
                With myNews
                    .TimePublished = Get_Value2(NewsSplit(i), "<td>", "</td>", 0)
                    ' If the price cell text is not numeric, the price is left unset and the row
                    ' is still added.
                    Dim priceText As String = Get_Value2(NewsSplit(i), "xright"">", "</td>", 1)
                    If IsNumeric(priceText) Then .NewsTimePrice = CSng(priceText)
                    ' The href is relative, so the site setting is prefixed to it.
                    .NewsLink = My.Settings.NewsSite_SW & Get_Value2(NewsSplit(i), "href='", "'", 0)
                    .NewsTitle = Get_Value2(NewsSplit(i), ">", "<", 0)
                    ' The longer sequence is replaced first, so the shorter one cannot consume its
                    ' start and leave a stray character.
                    .NewsTitle = .NewsTitle.Replace(" ¢ € œ", Chr(34))
                    .NewsTitle = .NewsTitle.Replace(" ¢ €", Chr(34))
                    .NewsTitle = .NewsTitle.Replace(ChrW(&H9D), "")

                    If .NewsTitle Is Nothing Then .NewsTitle = ""
                    If InStr(mSecurity.TickerShort, "TEI") > 0 Then iiii = 1
                End With
                mSecurity.RecentNewsList.Add(myNews)
            Next
        End If
    End Sub

    Sub PutSec1YearNewsInGrid(ByRef mSecurity As SecurityClass)
        ' Several detail windows may show the same symbol, and each one is refilled.
        For ii = 0 To User.FormDetailNum - 1
            With CtrlDetailWindow(ii)
                If .MySymbol = mSecurity.Symbol Then
                    .DgvRecentNewsList.Rows.Clear()
                    If mSecurity.RecentNewsList.Count > 0 Then
                        For i As Integer = 0 To mSecurity.RecentNewsList.Count - 1
                            Dim myNews As NewsClass = mSecurity.RecentNewsList.Item(i)
                            ' The first five characters of the published time are dropped for
                            ' display.
                            Dim TimePub As String = Mid(myNews.TimePublished, 6)
                            .DgvRecentNewsList.Rows.Add(TimePub, myNews.NewsTimePrice.ToString, myNews.NewsTitle, myNews.NewsLink)
                        Next
                    Else
                    End If
                    ' Clearing the selection means no row appears selected after the refill.
                    .DgvRecentNewsList.ClearSelection()
                End If
            End With
        Next
    End Sub

    ''' <summary>
    ''' Cookies are attached only when hasCookie is True and a container is given. Because encType
    ''' is ByRef, an empty value is changed to UTF-8 for the caller too. A failed request returns an
    ''' empty string, just as an empty page would.
    ''' </summary>
    Public Function GetWebSourceSW(url As String, ByRef cookies As CookieContainer, hasCookie As Boolean, Header As String, PostMsg As String, Optional ByRef encType As String = "UTF-8", Optional ByRef refer As String = "") As String
        Dim Str As String = ""
        Dim rr As System.Net.HttpWebResponse = Nothing
        Try
            Dim r As System.Net.HttpWebRequest = System.Net.HttpWebRequest.Create(url)

            If hasCookie = True And cookies IsNot Nothing Then r.CookieContainer = cookies

            Dim initialString As String = ""
            If PostMsg = "" Then
                With r
                    .Method = "GET"
                    .Accept = "application/x-www-form-urlencoded"
                    .UserAgent = "Mozilla/4.0 (Windows 7 6.1) Java/1.7.0_55"
                    .KeepAlive = True
                End With
            Else
                ' ContentLength is set from the ASCII byte count before the request stream is
                ' opened, because it cannot be changed once writing has begun.
                Dim btArray() As Byte = System.Text.Encoding.ASCII.GetBytes(PostMsg)
                With r
                    .Method = "POST"
                    .ContentType = "application/x-www-form-urlencoded"
                    .Headers.Add("Cache-Control", "no-cache")
                    .Headers.Add("Pragma", "no-cache")
                    .UserAgent = "Mozilla/4.0 (Windows 7 6.1) Java/1.7.0_55"
                    .KeepAlive = False
                    .ContentLength = btArray.Length
                    .Credentials = CredentialCache.DefaultCredentials
                    ' The timeout is set only for POST, so a GET uses the default.
                    .Timeout = 20000
                End With
                Dim post As System.IO.Stream = r.GetRequestStream
                post.Write(btArray, 0, btArray.Length)
                post.Close()
            End If

            rr = r.GetResponse
            Dim datas As System.IO.Stream = rr.GetResponseStream
            If encType = "" Then
                encType = "UTF-8"
            End If
            Dim reader As New System.IO.StreamReader(datas, System.Text.Encoding.GetEncoding(encType))
            Str = reader.ReadToEnd

            datas.Close()
            rr.Close()
            If rr IsNot Nothing Then rr.Dispose()
            If r IsNot Nothing Then r.Abort()

            Return Str
        Catch ex As Exception
            If rr IsNot Nothing Then rr.Close()
            Dim wex As WebException = TryCast(ex, WebException)
            ' Closing the error response releases its connection.
            If wex IsNot Nothing AndAlso wex.Response IsNot Nothing Then wex.Response.Close()
            Return ""
        End Try
    End Function
End Module
