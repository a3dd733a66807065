' BrokerSites: a stand-in for the brokers' web sites (NB, QT, DJ, TDUS, TDCA, CI) on 127.0.0.1.
' Each site lives under a path named by its real host, e.g. http://127.0.0.1:8400/client.bnc.ca,
' so ElleTo's My.Settings.BrokerSite_* point at it. Users, accounts, positions and orders come from
' BrokerSites.json beside the program; orders placed, modified or cancelled change that state. The news
' site (NewsSite.vb) is served the same way.
' Usage: BrokerSites [port] [news file]   (default 8400, NewsSite.txt)
Imports System.Net
Imports System.Net.Sockets
Imports System.IO
Imports System.Text
Imports Newtonsoft.Json.Linq

Partial Module BrokerSites
    Dim Data As JObject
    Dim Port As Integer = 8400
    ReadOnly Sessions As New Dictionary(Of String, String)   ' session cookie or token -> broker
    ReadOnly Codes As New Dictionary(Of String, String)      ' TDUS authorization code -> code challenge
    Dim NextId As Integer = 9000

    ReadOnly Hosts As New Dictionary(Of String, String) From {
        {"client.bnc.ca", "NB"}, {"iiroc.investments.apis.bnc.ca", "NB"}, {"login.questrade.com", "QT"}, {"myportal.questrade.com", "QT"},
        {"api.questrade.com", "QT"}, {"www.disnat.com", "DJ"}, {"tmw.secure.vmd.ca", "DJ"}, {"www.tdameritrade.com", "TDUS"}, {"invest.ameritrade.com", "TDUS"},
        {"webbroker.td.com", "TDCA"}, {"dashboard.virtualbrokers.com", "CI"}}
    ' Sites whose login leads on to their logged-in site (whose domain the tab checks).
    ReadOnly AfterLogin As New Dictionary(Of String, String) From {
        {"www.disnat.com", "tmw.secure.vmd.ca/s9web/secure/portfolio"}, {"www.tdameritrade.com", "invest.ameritrade.com/"}}
    ' Where each site's account API starts (after the host).
    ReadOnly ApiRoots As New Dictionary(Of String, String) From {
        {"api.questrade.com", "v1/"}, {"tmw.secure.vmd.ca", "s9web/secure/api/"}, {"www.tdameritrade.com", "api/v1/"},
        {"webbroker.td.com", "waw/brk/api/"}, {"dashboard.virtualbrokers.com", "vbdsapi/dsapi/"}}

    Sub Main(args As String())
        If args.Length > 0 Then Port = CInt(args(0))
        If args.Length > 1 Then NewsFile = args(1)
        Data = JObject.Parse(File.ReadAllText(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "BrokerSites.json")))
        Dim Listener As New TcpListener(IPAddress.Loopback, Port)
        Listener.Start()
        Console.WriteLine("BrokerSites on http://127.0.0.1:" & Port & "/")
        Do
            Dim Client As TcpClient = Listener.AcceptTcpClient()
            Threading.ThreadPool.QueueUserWorkItem(Sub() Serve(Client))
        Loop
    End Sub

    Sub Serve(Client As TcpClient)
        Try
            Using S As NetworkStream = Client.GetStream()
                Dim Reader As New StreamReader(S, Encoding.UTF8)
                Dim First As String() = Reader.ReadLine().Split(" "c)
                Dim Headers As New Dictionary(Of String, String)(StringComparer.OrdinalIgnoreCase)
                Do
                    Dim L As String = Reader.ReadLine()
                    If String.IsNullOrEmpty(L) Then Exit Do
                    Dim i As Integer = L.IndexOf(":"c)
                    Headers(L.Substring(0, i).Trim) = L.Substring(i + 1).Trim
                Loop
                Dim Body As String = ""
                If Headers.ContainsKey("Content-Length") Then
                    Dim Buf(CInt(Headers("Content-Length")) - 1) As Char
                    Dim n As Integer = 0
                    While n < Buf.Length
                        n += Reader.Read(Buf, n, Buf.Length - n)
                    End While
                    Body = New String(Buf)
                End If
                Dim Status As String = "200 OK", ContentType As String = "application/json", Extra As String = ""
                Dim Answer As String
                SyncLock Data
                    Answer = Handle(First(0), First(1), Headers, Body, Status, ContentType, Extra)
                End SyncLock
                Dim Bytes As Byte() = Encoding.UTF8.GetBytes(Answer)
                Dim Head As String = "HTTP/1.1 " & Status & vbCrLf & "Content-Type: " & ContentType & "; charset=utf-8" & vbCrLf &
                    "Content-Length: " & Bytes.Length & vbCrLf & Extra & "Connection: close" & vbCrLf & vbCrLf
                Dim HeadBytes As Byte() = Encoding.ASCII.GetBytes(Head)
                S.Write(HeadBytes, 0, HeadBytes.Length)
                S.Write(Bytes, 0, Bytes.Length)
            End Using
            Client.Close()
        Catch ex As Exception
            Console.WriteLine(ex.Message)
        End Try
    End Sub

    Function Handle(Method As String, Target As String, Headers As Dictionary(Of String, String), Body As String,
                    ByRef Status As String, ByRef ContentType As String, ByRef Extra As String) As String
        Dim Uri As New Uri("http://127.0.0.1" & Target)
        Dim Query = Web.HttpUtility.ParseQueryString(Uri.Query)
        Dim Parts As String() = Uri.AbsolutePath.TrimStart("/"c).Split({"/"c}, 2)
        Dim Host As String = Parts(0), Rest As String = If(Parts.Length > 1, Parts(1), "")
        If Host = "www.stockwatch.com" Then Return NewsSite(Rest, Query, Status, ContentType)
        If Not Hosts.ContainsKey(Host) Then Status = "404 Not Found" : Return "{""message"":""No such site""}"
        Dim BK As String = Hosts(Host)
        Dim Site As JObject = Data(BK)
        Dim LoggedIn As Boolean = SessionOf(Headers) = BK

        ' Tokens and logins that need no session.
        If BK = "QT" And Rest = "oauth2/token" Then
            If Query("refresh_token") <> Site("RefreshToken").ToString Then Status = "400 Bad Request" : Return "Bad Request"
            Dim Access As String = Guid.NewGuid.ToString("N")
            Sessions(Access) = "QT"
            Site("RefreshToken") = Guid.NewGuid.ToString("N")
            Return New JObject From {{"access_token", Access}, {"refresh_token", Site("RefreshToken")}, {"token_type", "Bearer"},
                {"expires_in", 1800}, {"api_server", "http://127.0.0.1:" & Port & "/api.questrade.com/"}}.ToString
        End If
        If Query("user") IsNot Nothing Then
            If Query("user") = Site("User").ToString And Query("password") = Site("Password").ToString Then
                Dim Session As String = Guid.NewGuid.ToString("N")
                Sessions(Session) = BK
                Extra = "Set-Cookie: " & BK & "_Session=" & Session & "; Path=/; HttpOnly" & vbCrLf
                LoggedIn = True
                If AfterLogin.ContainsKey(Host) Then
                    Status = "302 Found"
                    Extra &= "Location: http://127.0.0.1:" & Port & "/" & AfterLogin(Host) & vbCrLf
                    Return ""
                End If
            Else
                Return Page(BK, False, "The user name or password is wrong.", ContentType)
            End If
        End If
        If Not LoggedIn Then
            If Rest.StartsWith("orion-api") Or ApiRoots.ContainsKey(Host) And Rest.StartsWith(If(ApiRoots.ContainsKey(Host), ApiRoots(Host), "-")) Or Rest.StartsWith("auth") Or Rest.EndsWith("VBLogin") Then
                Status = "401 Unauthorized" : Return "Unauthorized. Please Login"
            End If
            Return Page(BK, False, "", ContentType)
        End If

        If BK = "TDUS" And Rest = "auth" Then
            Dim Code As String = Guid.NewGuid.ToString("N")
            Codes(Code) = Query("code_challenge")
            Status = "302 Found"
            Extra &= "Location: http://127.0.0.1:" & Port & "/www.tdameritrade.com/callback?code=" & Code & "&state=" & Query("state") & vbCrLf
            Return ""
        End If
        If BK = "TDUS" And Rest = "api/v1/oauth2/token" Then
            Dim Req As JObject = JObject.Parse(Body)
            Dim Challenge As String = ""
            If Not Codes.TryGetValue(Req("code").ToString, Challenge) OrElse Challenge <> PkceChallenge(Req("code_verifier").ToString) Then Status = "400 Bad Request" : Return "{""error"":""invalid_grant""}"
            Codes.Remove(Req("code").ToString)
            Dim Access As String = Guid.NewGuid.ToString("N")
            Sessions(Access) = "TDUS"
            Return New JObject From {{"access_token", Access}, {"token_type", "Bearer"}, {"expires_in", 1800}}.ToString
        End If
        If BK = "CI" And Rest = "vbdsapi/dsapi/VBLogin" Then
            Dim Token As String = Guid.NewGuid.ToString("N")
            Sessions(Token) = "CI"
            Return New JObject From {{"token", Token}}.ToString
        End If
        If Rest.StartsWith("orion-api/v1/1/") Then Return NBApi(Method, Rest.Substring(15), Query, Body, Site, Status)
        If ApiRoots.ContainsKey(Host) AndAlso Rest.StartsWith(ApiRoots(Host)) Then Return Api(Method, Rest.Substring(ApiRoots(Host).Length), Body, Site, Status)
        Return Page(BK, True, "", ContentType)
    End Function

    Function SessionOf(Headers As Dictionary(Of String, String)) As String
        Dim Key As String = ""
        If Headers.ContainsKey("Authorization") AndAlso Headers("Authorization").StartsWith("Bearer ") Then
            Key = Headers("Authorization").Substring(7).Trim
            If Sessions.ContainsKey(Key) Then Return Sessions(Key)
        End If
        If Headers.ContainsKey("Cookie") Then
            For Each C As String In Headers("Cookie").Split(";"c)
                Dim NV As String() = C.Trim.Split({"="c}, 2)
                If NV.Length = 2 AndAlso NV(0).EndsWith("_Session") AndAlso Sessions.ContainsKey(NV(1)) Then Return Sessions(NV(1))
            Next
        End If
        Return ""
    End Function

    Function PkceChallenge(Verifier As String) As String
        Using Sha As System.Security.Cryptography.SHA256 = System.Security.Cryptography.SHA256.Create()
            Return Convert.ToBase64String(Sha.ComputeHash(Encoding.UTF8.GetBytes(Verifier))).Replace("+", "-").Replace("/", "_").TrimEnd("="c)
        End Using
    End Function

    ' A logged-in page carries "Logout"; the login page carries "Forgotten password" and a form
    ' that sends user and password as a query.
    Function Page(BK As String, LoggedIn As Boolean, Note As String, ByRef ContentType As String) As String
        ContentType = "text/html"
        If LoggedIn Then
            Dim Html As New StringBuilder("<html><body><h1>" & BK & " accounts</h1><ul>")
            For Each A As JObject In Data(BK)("Accounts")
                Html.Append("<li>" & A("Number").ToString & " " & A("Currency").ToString & " cash " & A("Cash").ToString & "</li>")
            Next
            Return Html.ToString & "</ul><a href=""?logout"">Logout</a></body></html>"
        End If
        Return "<html><body><h1>" & BK & " sign in</h1><p>" & Note & "</p><form method=""get"">User <input name=""user""> Password <input name=""password"" type=""password""><button>Sign in</button></form><a href=""#"">Forgotten password</a></body></html>"
    End Function

    Function FindAccount(Site As JObject, Number As String) As JObject
        For Each A As JObject In Site("Accounts")
            If A("Number").ToString = Number Then Return A
        Next
        Return Nothing
    End Function

    Function MarketValue(A As JObject) As Double
        Dim Sum As Double = 0
        For Each P As JObject In A("Positions")
            Sum += CDbl(P("Quantity")) * CDbl(P("Price"))
        Next
        Return Sum
    End Function

    ' The account API of QT, DJ, TDUS, TDCA and CI (Questrade's shapes): accounts, accounts/{n},
    ' accounts/{n}/balances, /positions, /orders (GET lists, POST places), /orders/{id} (POST
    ' replaces, DELETE cancels).
    Function Api(Method As String, Rest As String, Body As String, Site As JObject, ByRef Status As String) As String
        Dim P As String() = Rest.TrimEnd("/"c).Split("/"c)
        If P(0) <> "accounts" Then Status = "404 Not Found" : Return "{""message"":""Not found""}"
        If P.Length = 1 Then
            Dim List As New JArray
            For Each A As JObject In Site("Accounts")
                List.Add(AccountJson(A))
            Next
            Return New JObject From {{"userId", Site("User")}, {"accounts", List}}.ToString
        End If
        Dim Acc As JObject = FindAccount(Site, P(1))
        If Acc Is Nothing Then Status = "404 Not Found" : Return "{""message"":""Account not found""}"
        If P.Length = 2 Then Return New JObject From {{"account", AccountJson(Acc)}}.ToString
        Select Case P(2)
            Case "balances"
                Dim MV As Double = MarketValue(Acc)
                Return New JObject From {{"perCurrencyBalances", New JArray(New JObject From {{"currency", Acc("Currency")}, {"cash", Acc("Cash")},
                    {"buyingPower", Acc("BuyingPower")}, {"marketValue", MV}, {"totalEquity", CDbl(Acc("Cash")) + MV}})}}.ToString
            Case "positions"
                Return New JObject From {{"positions", PositionsJson(Acc)}}.ToString
            Case "orders"
                If Method = "GET" Then
                    Dim List As New JArray
                    For Each O As JObject In Acc("Orders")
                        List.Add(New JObject From {{"id", O("Id")}, {"symbol", O("Symbol")}, {"side", O("Action")}, {"totalQuantity", O("Quantity")},
                            {"filledQuantity", 0}, {"orderType", O("OrderType")}, {"limitPrice", O("Price")}, {"avgExecPrice", 0},
                            {"timeInForce", O("Duration")}, {"state", O("Status")}, {"creationTime", O("Created")}, {"updateTime", O("Updated")},
                            {"gtdDate", O("ExpireDate")}})
                    Next
                    Return New JObject From {{"orders", List}}.ToString
                End If
                Dim Order As JObject = If(P.Length > 3, FindOrder(Acc, P(3)), Nothing)
                If P.Length > 3 And Order Is Nothing Then Status = "404 Not Found" : Return "{""message"":""Order not found""}"
                If Method = "DELETE" Then
                    Order("Status") = "CANCELLED"
                    Order("Updated") = Now.ToString("yyyy-MM-dd HH:mm:ss.fff")
                    Return New JObject From {{"orderId", Order("Id")}}.ToString
                End If
                Dim Req As JObject = JObject.Parse(Body)
                Dim Qty As Double, Price As Double
                If Not Double.TryParse(Req("quantity").ToString, Qty) OrElse Qty <= 0 OrElse Not Double.TryParse(Req("limitPrice").ToString, Price) Then
                    Status = "400 Bad Request" : Return "{""message"":""Quantity or price is not a number""}"
                End If
                If Order Is Nothing Then
                    NextId += 1
                    Order = New JObject From {{"Id", NextId.ToString}, {"Created", Now.ToString("yyyy-MM-dd HH:mm:ss.fff")}}
                    CType(Acc("Orders"), JArray).Add(Order)
                End If
                Order("Symbol") = Req("symbol") : Order("Action") = Req("action").ToString.ToUpper : Order("Quantity") = Qty
                Order("OrderType") = Req("orderType").ToString.ToUpper : Order("Price") = Price : Order("Duration") = Req("timeInForce")
                Order("ExpireDate") = Req("gtdDate") : Order("Status") = "OPEN" : Order("Updated") = Now.ToString("yyyy-MM-dd HH:mm:ss.fff")
                Return New JObject From {{"orderId", Order("Id")}}.ToString
        End Select
        Status = "404 Not Found"
        Return "{""message"":""Not found""}"
    End Function

    ' An account with its balances and positions (DJ's portfolio reads both from the list).
    Function AccountJson(A As JObject) As JObject
        Dim MV As Double = MarketValue(A)
        Return New JObject From {{"number", A("Number")}, {"type", A("Type")}, {"currency", A("Currency")}, {"cash", A("Cash")},
            {"buyingPower", A("BuyingPower")}, {"marketValue", MV}, {"totalEquity", CDbl(A("Cash")) + MV}, {"positions", PositionsJson(A)}}
    End Function

    Function PositionsJson(A As JObject) As JArray
        Dim List As New JArray
        For Each Pos As JObject In A("Positions")
            List.Add(New JObject From {{"symbol", Pos("Symbol")}, {"symbolId", Math.Abs(Pos("Symbol").ToString.GetHashCode)}, {"description", Pos("Description")},
                {"openQuantity", Pos("Quantity")}, {"averageEntryPrice", Pos("AvgCost")}, {"currentPrice", Pos("Price")},
                {"currentMarketValue", CDbl(Pos("Quantity")) * CDbl(Pos("Price"))}})
        Next
        Return List
    End Function

    Function FindOrder(Acc As JObject, Id As String) As JObject
        For Each O As JObject In Acc("Orders")
            If O("Id").ToString = Id Then Return O
        Next
        Return Nothing
    End Function
End Module
