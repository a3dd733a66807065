' BrokerSites: the news site's pages (www.stockwatch.com, under http://127.0.0.1:8400/www.stockwatch.com
' as the brokers' sites), computed from the news items of NewsSite.txt beside the program (or the file
' named after the port), read at each request: Symbol|Time|Price|Title|Id, e.g.
' "CA.TD|2026-12-14 08:30|82.50|Toronto-Dominion Bank announces update 1|1001". Each page is in the form
' its reader in ElleTo splits:
' - News/Search.aspx?symbol=<ticker>&region=<C|U> (a detail window's news, SW_AtomTrader): the symbol's
'   items of the past year, newest first, a row each whose link carries the row's class;
' - News/Search.aspx and newsit/newsit_resul4.aspx (the news search, Ctrl_News' "Get Result List"): the
'   "Keyword Search Results" of the items whose title holds every word of searchexp, from startdate to
'   enddate (yyyyMMdd), newest first, at most result of them (20); with no query the latest items;
' - News/Item/<id>: the item.
Imports System.IO
Imports System.Net

Partial Module BrokerSites
    Dim NewsFile As String = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "NewsSite.txt")

    Function NewsSite(Rest As String, Query As Specialized.NameValueCollection, ByRef Status As String, ByRef ContentType As String) As String
        ContentType = "text/html"
        Dim Items = (From L In File.ReadAllLines(NewsFile) Where L.Contains("|") Let F = L.Split("|"c)
                     Let Time = Date.Parse(F(1), Globalization.CultureInfo.InvariantCulture) Order By Time Descending
                     Select Site = If(F(0).StartsWith("CA."), "C:", "U:") & F(0).Substring(3), Time, Price = F(2), Title = WebUtility.HtmlEncode(F(3)), Id = F(4)).ToList()
        Dim Item = Items.FirstOrDefault(Function(I) "News/Item/" & I.Id = Rest)
        Dim Page As New Text.StringBuilder("<html><body>")
        If Rest = "News/Search.aspx" AndAlso Query("symbol") IsNot Nothing Then
            Page.Append("<table class=""news"">")
            For Each N In Items.Where(Function(I) I.Site = Query("region") & ":" & Query("symbol") AndAlso I.Time >= Now.AddYears(-1))
                Page.Append($"<tr><td><a class=""gridViewRow"" href='/News/Item/{N.Id}'>{N.Title}</a></td><td>{N.Time:yyyy-MM-dd HH:mm}</td><td class=""xright"">{N.Site}</td><td class=""xright"">{N.Price}</td></tr>")
            Next
            Page.Append("</table>")
        ElseIf Rest = "News/Search.aspx" OrElse Rest = "newsit/newsit_resul4.aspx" Then
            Dim Words As String() = If(Query("searchexp"), "").Split({" "c}, StringSplitOptions.RemoveEmptyEntries)
            Dim Till As String = If(Query("enddate"), "")
            Page.Append("<h1>Keyword Search Results</h1><table><tr><th>Time</th><th>Symbol</th><th>Type</th><th>Price</th><th>Synopsis</th></tr>")
            For Each N In Items.Where(Function(I) Words.All(Function(W) I.Title.IndexOf(W, StringComparison.OrdinalIgnoreCase) >= 0) AndAlso
                                          I.Time.ToString("yyyyMMdd") >= If(Query("startdate"), "") AndAlso (Till = "" OrElse I.Time.ToString("yyyyMMdd") <= Till)).Take(CInt(If(Query("result"), "20")))
                Page.Append($"<tr>{vbLf}{vbTab}{vbTab}{vbTab}{vbTab}<td>{N.Time:yyyy-MM-dd HH:mm}</td><td><a href=""/Quote/Detail?{N.Site}"">{N.Site.Substring(2)}</a></td><td>News</td><td>{N.Price}</td><td><a href=""/News/Item/{N.Id}"">{N.Title}</a></td></tr>")
            Next
            Page.Append("</table>")
        ElseIf Item IsNot Nothing Then
            Page.Append($"<h1>{Item.Title}</h1><p>{Item.Site} {Item.Time:yyyy-MM-dd HH:mm} {Item.Price}</p><div id=""MainContent_NewsMembers"">{Item.Title}</div>")
        Else
            Status = "404 Not Found"
            Page.Append("<p>No such page</p>")
        End If
        Return Page.Append("</body></html>").ToString
    End Function
End Module
