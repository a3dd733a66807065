' Stand-in for ElleTo's own data server (DC, TCP) and history server (HS, HTTP), on 127.0.0.1.
' Answers the requests listed in ElleTo's MsgSendToServer_DC from the files in Data/ beside it:
' users, fundamentals records (FD.txt), bars, news and their contents, alerts, insider filers,
' sector and watch lists. Quotes move on a timer from the FD last prices; top lists, trades, the
' order book by price (ReqL2) and bars are computed from them and the bar files. Chat is relayed
' to every other connected client.
' The account server and its file share are in ASM.vb.
' Start: mono DataServer.exe [dcPort] [hsPort] [asmPort]   (defaults 5120, 5121 and 188)
Imports System.IO
Imports System.Net
Imports System.Net.Sockets
Imports System.Text

Module DataServer
    Const EOM As String = "<EOF Msg>"
    Dim DataDir As String = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "Data")
    Dim Clients As New List(Of Client)
    Dim FD As New Dictionary(Of String, String())           ' symbol -> record fields
    Dim Quotes As New Dictionary(Of String, Quote)
    Dim Rnd As New Random
    Dim Lock As New Object

    Class Client
        Public Sock As Socket
        Public User As String = ""
        Public LoggedIn As Boolean
        Public DPScan As Boolean
        Public L1 As New HashSet(Of String)
        Public L2 As New HashSet(Of String)
        Public Sub Send(Iden As String, Body As String)
            Dim Bytes = Encoding.UTF8.GetBytes("0,X|" & Iden & "|" & Body & EOM)
            Try
                SyncLock Me
                    Sock.Send(Bytes)
                End SyncLock
            Catch ex As Exception
            End Try
        End Sub
    End Class

    Class Quote
        Public Symbol As String
        Public PreClose, Last, Open, High, Low As Single
        Public Volume As Long
        Public Trades As New List(Of String)
    End Class

    Sub Main(args As String())
        Dim DcPort As Integer = If(args.Length > 0, CInt(args(0)), 5120)
        Dim HsPort As Integer = If(args.Length > 1, CInt(args(1)), 5121)
        Dim AsmPort As Integer = If(args.Length > 2, CInt(args(2)), 188)
        For Each LineStr In File.ReadAllLines(Path.Combine(DataDir, "FD.txt"))
            Dim f = LineStr.Split(","c)
            If f.Length < 96 Then Continue For
            FD(f(0)) = f
            Dim Pc As Single = CSng(f(11))
            Quotes(f(0)) = New Quote With {.Symbol = f(0), .PreClose = Pc, .Last = CSng(f(9)), .Open = Pc, .High = Math.Max(Pc, CSng(f(9))), .Low = Math.Min(Pc, CSng(f(9))), .Volume = CLng(f(10))}
        Next
        Dim Hs As New Threading.Thread(Sub() ServeHistory(HsPort)) With {.IsBackground = True}
        Hs.Start()
        Dim Asm As New Threading.Thread(Sub() ServeASM(AsmPort, DcPort, HsPort)) With {.IsBackground = True}
        Asm.Start()
        PushNewLines()
        Dim Tick As New Threading.Timer(AddressOf OnTimer, Nothing, 3000, 3000)
        Dim Listener As New TcpListener(IPAddress.Loopback, DcPort)
        Listener.Start()
        Console.WriteLine("DataServer: DC 127.0.0.1:" & DcPort & ", HS http://127.0.0.1:" & HsPort & "/, ASM and files http://127.0.0.1:" & AsmPort & "/")
        While True
            Dim c As New Client With {.Sock = Listener.AcceptSocket()}
            SyncLock Lock
                Clients.Add(c)
            End SyncLock
            Dim t As New Threading.Thread(Sub() Receive(c)) With {.IsBackground = True}
            t.Start()
        End While
    End Sub

    Sub Receive(c As Client)
        Dim Buf(65535) As Byte, Pending As String = ""
        Try
            While True
                Dim n = c.Sock.Receive(Buf)
                If n = 0 Then Exit While
                Pending &= Encoding.UTF8.GetString(Buf, 0, n)
                Dim i = Pending.IndexOf(EOM)
                While i >= 0
                    Dim Msg = Pending.Substring(0, i)
                    Pending = Pending.Substring(i + EOM.Length)
                    Try
                        Handle(c, Msg)
                    Catch ex As Exception
                        Console.WriteLine("error on " & Msg & ": " & ex.Message)
                    End Try
                    i = Pending.IndexOf(EOM)
                End While
            End While
        Catch ex As Exception
        End Try
        SyncLock Lock
            Clients.Remove(c)
        End SyncLock
    End Sub

    ' Msg is "UserName||Cmd|args".
    Sub Handle(c As Client, Msg As String)
        Dim p = Msg.IndexOf("||")
        If p < 0 Then Exit Sub
        Dim Payload = Msg.Substring(p + 2)
        Dim Cmd = Payload, Args = ""
        Dim j = Payload.IndexOf("|")
        If j >= 0 Then Cmd = Payload.Substring(0, j) : Args = Payload.Substring(j + 1)
        If Cmd <> "HeartBeat" Then Console.WriteLine(Msg.Substring(0, p) & ": " & Left(Payload, 120))
        If Cmd = "Connect" Then Login(c, Args) : Exit Sub
        If Not c.LoggedIn Then Exit Sub
        Select Case Cmd
            Case "ReqUserInfo"
                c.Send("SectorAtomList", ReadText("SectorAtomList.txt"))
                c.Send("SectorServerList_CA", ReadText("SectorServerList_CA.txt"))
                c.Send("SectorServerList_US", ReadText("SectorServerList_US.txt"))
                c.Send("UserInfo", c.User)
            Case "ReqSecListCount"
                c.Send("SecListCount_" & Args, FDRecords(Args).Count.ToString)
            Case "ReqSecList"
                Dim Exch = Args.Split("|"c)(0), Recs = FDRecords(Exch)
                For k = 0 To (Recs.Count - 1) \ 50
                    c.Send("SecList_" & Exch & "_" & k, String.Join("^^^^^", Recs.Skip(k * 50).Take(50)))
                Next
                c.Send("SecList_" & Exch & "_Complete", "")
            Case "ReqVolAlerts" : c.Send("Alert_AllVolAlerts", String.Join("^^^", ReadLines("VolAlerts.txt")))
            Case "ReqPatternAlerts" : c.Send("Alert_AllPatternAlerts", String.Join("^^^", ReadLines("PatternAlerts.txt")))
            Case "ReqNewsSymbolChg"
                For Each LineStr In ReadLines("NewsSymbolChg.txt") : c.Send("Alert_NewsSymbolChg", LineStr) : Next
            Case "ReqTopLists" : SendTopLists(c)
            Case "ReqInsiderTopFilers" : c.Send("InsiderTopFilers", String.Join("|", ReadLines("InsiderTopFilers.txt")))
            Case "ReqNewStockList"
                For Each LineStr In ReadLines("WatchLists.txt")
                    Dim k = LineStr.IndexOf("|")
                    c.Send(LineStr.Substring(0, k), LineStr.Substring(k + 1))
                Next
                c.Send("AlertListsSent", "")
            Case "LastNewsID_CA", "LastNewsID_US"
                c.Send("AllNews_" & Cmd.Substring(11), String.Join("^^^", NewsAfter(Cmd.Substring(11), Args)))
            Case "ReqDPScanList"
                c.DPScan = True
                c.Send("FearGreedIndex", ReadText("FearGreed.txt"))
            Case "ReqFD"
                Dim Recs As New List(Of String)
                For Each Sym In Args.Split("/"c, ","c)
                    If Sym.Length = 0 Then Continue For
                    Recs.Add(If(FD.ContainsKey(Sym), String.Join(",", FD(Sym)), Sym & ",Not Found"))
                Next
                c.Send("FD", String.Join("^^^^^", Recs))
            Case "ReqNewsContent"
                ' exch^^^source^^^id^^^ctrName^^^type^^^link; the id is the grid's (SW_CA:1001) or
                ' the one of the link (/News/Item/1001), of the source's news.
                Dim f = Split(Args, "^^^")
                If Not f(2).Contains(":") Then f(2) = f(1) & ":" & f(2)
                Dim FileName = Path.Combine(DataDir, "NewsContent", f(2).Replace(":", "_") & ".html")
                Dim Content = If(File.Exists(FileName), File.ReadAllText(FileName), "<html><body>No content for " & f(2) & "</body></html>")
                c.Send("NewsContent", f(3) & "^^^" & f(1) & "^^^" & Content)
            Case "NewsProcessed" : Broadcast("NewsProcessed_S", Args)
            Case "NewsSymbolChg"
                ' An editor's fix "former,new": the former symbol's news take the new one, and its
                ' notices go.
                Dim f = Args.Split(","c)
                SyncLock Lock
                    File.WriteAllLines(Path.Combine(DataDir, "News.txt"), ReadLines("News.txt").Select(Function(l)
                                                                                                          Dim n = l.Split("|"c)
                                                                                                          If n(1) = f(0) Then n(1) = f(1)
                                                                                                          Return String.Join("|", n)
                                                                                                      End Function))
                    File.WriteAllLines(Path.Combine(DataDir, "NewsSymbolChg.txt"), ReadLines("NewsSymbolChg.txt").Where(Function(l) l.Split("|"c)(0) <> f(0)))
                End SyncLock
            Case "ReqAlertTrendHST_Sym", "ReqAlertTrendHST_Date"
                Dim Col = If(Cmd.EndsWith("Sym"), 1, 0)
                c.Send("AlertTrendHST", String.Join("^^", ReadLines("AlertTrendHST.txt").Where(Function(l) l.Split(","c)(Col) = Args)))
            Case "UpdateSecInfo"
                Dim f = Args.Split(","c)
                If f.Length >= 96 AndAlso FD.ContainsKey(f(0)) Then FD(f(0)) = f : Broadcast("FD", Args)
            Case "TopInsiderStr", "InfoFeedBack"
                File.AppendAllText(Path.Combine(DataDir, "Received_" & Cmd & ".txt"), Args & vbLf)
            Case "ReqL1"
                For Each Sym In Args.Split(","c)
                    If Not Quotes.ContainsKey(Sym) Then Continue For
                    c.L1.Add(Sym)
                    c.Send("L1", L1Line(Quotes(Sym)))
                Next
            Case "CancelL1"
                For Each Sym In Args.Split(","c) : c.L1.Remove(Sym) : Next
            Case "ReqL2"
                If Quotes.ContainsKey(Args) Then c.L2.Add(Args) : c.Send("L2_P", L2Line(Quotes(Args)))
            Case "CancelL2" : c.L2.Remove(Args)
            Case "ReqTrades"
                If Quotes.ContainsKey(Args) Then
                    SyncLock Lock
                        c.Send("TH_Msg", Args & "|" & String.Join("^^", Quotes(Args).Trades))
                    End SyncLock
                End If
            Case "ReqSecInsiderInfo_CAInsider", "ReqSecInsiderInfo_InsiderScreener"
                Dim Host = Cmd.Substring(18)
                Dim Info = ReadLines("SecInsiderInfo.txt").FirstOrDefault(Function(l) l.StartsWith(Host & "," & Args & ","))
                c.Send("SecInsiderInfo", If(Info, Host & "," & Args & ",No insider info for last 6 months."))
            Case "Chat"
                ' To the other clients: the sender lists its own line itself (Ctrl_Chat).
                Dim Text = Args, k = Args.IndexOf("~~^~^~~")
                If k >= 0 Then Text = Args.Substring(k + 7)
                For Each o In LoggedInClients().Where(Function(x) x IsNot c)
                    o.Send("Chat", c.User & "~^^~" & Text)
                Next
            Case "Exit" : c.LoggedIn = False
        End Select
    End Sub

    ' Args is "user/password:ip_RT".
    Sub Login(c As Client, Args As String)
        Dim User = Args.Split("/"c)(0)
        Dim Pw = Mid(Args, User.Length + 2)
        Pw = Pw.Substring(0, Math.Max(0, Pw.LastIndexOf(":")))
        Dim Refusal = CheckUser(User, Pw, c)
        If Refusal <> "" Then c.Send(Refusal, "") : Exit Sub
        c.User = User : c.LoggedIn = True
        c.Send("Connected", "")
    End Sub

    ' The refusal ElleTo shows for a login, or "" to let it in. users.txt holds "user,password"
    ' lines; a user logged in to the data server by another client than c is refused.
    Function CheckUser(User As String, Pw As String, c As Client) As String
        Dim Known = ReadLines("users.txt").Select(Function(l) l.Split(","c)).FirstOrDefault(Function(u) u(0) = User)
        If Known Is Nothing Then Return "Invalid user logIn!"
        If Known(1) <> Pw Then Return "Wrong PassWord!"
        SyncLock Lock
            If Clients.Any(Function(o) o IsNot c AndAlso o.LoggedIn AndAlso o.User = User) Then Return "User logged in already!"
        End SyncLock
        Return ""
    End Function

    ' The program's clock (Eastern time), whatever the zone of this machine: quotes, trades' books,
    ' top lists and the server clock are stamped with it.
    Dim Eastern As TimeZoneInfo = TimeZoneInfo.FindSystemTimeZoneById("America/New_York")
    Function EasternNow() As Date
        Return TimeZoneInfo.ConvertTimeFromUtc(DateTime.UtcNow, Eastern)
    End Function

    Function ReadLines(Name As String) As String()
        Dim FileName = Path.Combine(DataDir, Name)
        If Not File.Exists(FileName) Then Return {}
        Return File.ReadAllLines(FileName).Where(Function(l) l.Trim.Length > 0).ToArray
    End Function

    ' The files read again when they change, and the message under which the lines added to each
    ' go out to every logged-in client, as the real server pushes what arrives.
    Dim Pushed As New Dictionary(Of String, String) From {{"News.txt", "Alert_News"}, {"VolAlerts.txt", "Alert_Volume"}, {"NewsSymbolChg.txt", "Alert_NewsSymbolChg"}}
    Dim PushedTime As New Dictionary(Of String, Date), PushedLines As New Dictionary(Of String, Integer)
    Sub PushNewLines()
        For Each kv In Pushed
            Dim Time = File.GetLastWriteTimeUtc(Path.Combine(DataDir, kv.Key))
            If PushedTime.ContainsKey(kv.Key) AndAlso PushedTime(kv.Key) = Time Then Continue For
            Dim Lines = ReadLines(kv.Key)
            If PushedTime.ContainsKey(kv.Key) Then
                For Each LineStr In Lines.Skip(PushedLines(kv.Key)) : Broadcast(kv.Value, LineStr) : Next
            End If
            PushedTime(kv.Key) = Time : PushedLines(kv.Key) = Lines.Length
        Next
    End Sub

    Function ReadText(Name As String) As String
        Return String.Join("", ReadLines(Name))
    End Function

    Function FDRecords(Exch As String) As List(Of String)
        Return FD.Where(Function(kv) kv.Key.StartsWith(Exch & ".")).Select(Function(kv) String.Join(",", kv.Value)).ToList
    End Function

    ' News.txt: NewsID|Symbol|ExChange|NewsTimePrice|TimePublished|TimeReceived|Title|Link|Processed, oldest first.
    ' The times are moved by whole days so that the newest news of the file falls on today, as
    ' ElleTo shows the news of the last days only (NewsShowDateDiff).
    Function NewsAfter(Exch As String, LastId As String) As List(Of String)
        Dim Lines = ReadLines("News.txt")
        Dim Shift = (EasternNow().Date - Lines.Max(Function(l) CDate(l.Split("|"c)(4)).Date)).Days
        Dim All = Lines.Where(Function(l) l.Split("|"c)(2) = Exch).ToList
        Dim k = All.FindIndex(Function(l) l.Split("|"c)(0) = LastId)
        Return All.Skip(k + 1).Select(Function(l)
                                          Dim f = l.Split("|"c)
                                          f(4) = CDate(f(4)).AddDays(Shift).ToString("yyyy-MM-dd HH:mm:ss")
                                          f(5) = CDate(f(5)).AddDays(Shift).ToString("yyyy-MM-dd HH:mm:ss")
                                          Return String.Join("|", f)
                                      End Function).ToList
    End Function

    Sub Broadcast(Iden As String, Body As String)
        For Each o In LoggedInClients()
            o.Send(Iden, Body)
        Next
    End Sub

    Function LoggedInClients() As List(Of Client)
        SyncLock Lock
            Return Clients.Where(Function(o) o.LoggedIn).ToList
        End SyncLock
    End Function

    ' P,SYM,last,size,tradeTime,vol,chg,bid,bidSz,ask,askSz,open,high,low,prevClose,tick,info,52wH,52wL,closeCurDay,chgExt,chgPctExt,updTime
    Function L1Line(q As Quote) As String
        Dim f = FD(q.Symbol)
        Dim Now_ = EasternNow().ToString("yyyy-MM-dd HH:mm:ss")
        Return String.Join(",", {"P", q.Symbol, q.Last.ToString("0.###"), "100", Now_, q.Volume.ToString, (q.Last - q.PreClose).ToString("0.###"),
            (q.Last - 0.01).ToString("0.###"), "500", (q.Last + 0.01).ToString("0.###"), "500", q.Open.ToString("0.###"), q.High.ToString("0.###"),
            q.Low.ToString("0.###"), q.PreClose.ToString("0.###"), "0", "", f(81), f(82), "0", "0", "0", Now_})
    End Function

    ' The book by price around the quote: P,SYM,exch,time,levels,start,then five bid and five ask
    ' levels as price,shares,orders; the best bid and ask are the L1 line's.
    Function L2Line(q As Quote) As String
        Dim f As New List(Of String) From {"P", q.Symbol, q.Symbol.Substring(0, 2), EasternNow().ToString("HH:mm:ss"), "5", "0"}
        For Side = -1 To 1 Step 2
            For k = 1 To 5
                f.AddRange({Math.Max(0.001F, q.Last + Side * 0.01F * k).ToString("0.###"), (If(k = 1, 500, Rnd.Next(1, 100) * 100)).ToString, Rnd.Next(1, 10).ToString})
            Next
        Next
        Return String.Join(",", f)
    End Function

    ' Every 3 s each quote moves with a trade (x,price,chg,shares,Unix seconds,buyer,seller,exch,tick);
    ' subscribers get the new L1 line, and L2 subscribers the book and the trade as a TL line (its
    ' fields after "TL,SYM", then three empty ones: the program takes lines of 13 fields). Every 15 s: the clock (SC),
    ' and for ReqDPScanList clients the top lists and pre-market lists.
    Dim Ticks As Integer
    Sub OnTimer(state As Object)
        Ticks += 1
        PushNewLines()
        Dim Clist = LoggedInClients()
        SyncLock Lock
            For Each q In Quotes.Values
                Dim Size = Rnd.Next(1, 50) * 100
                q.Last = Math.Max(0.01F, q.Last * (1 + CSng(Rnd.Next(-100, 101)) / 100000))
                q.High = Math.Max(q.High, q.Last) : q.Low = Math.Min(q.Low, q.Last) : q.Volume += Size
                q.Trades.Add(String.Join(",", {"x", q.Last.ToString("0.###"), (q.Last - q.PreClose).ToString("0.###"), Size.ToString, DateTimeOffset.UtcNow.ToUnixTimeSeconds.ToString, "1", "2", "TSX", "0"}))
                If q.Trades.Count > 200 Then q.Trades.RemoveAt(0)
            Next
        End SyncLock
        For Each o In Clist
            For Each Sym In o.L1.ToArray
                o.Send("L1", L1Line(Quotes(Sym)))
            Next
            For Each Sym In o.L2.ToArray
                o.Send("L2_P", L2Line(Quotes(Sym)))
                o.Send("TL", "TL," & Sym & Quotes(Sym).Trades.Last.Substring(1) & ",,,")
            Next
            If Ticks Mod 5 = 0 Then
                o.Send("SC", EasternNow().ToString("HH:mm:ss"))
                If o.DPScan Then SendTopLists(o) : SendPreMarket(o)
            End If
        Next
    End Sub

    ' ScanTopList|exch|scan|row##row; exch 0 CA, 1 US; scan 0 gainers, 1 active, 2 losers, and for
    ' US 3-5 the same after hours (the quotes here have one session: ranked as 0-2).
    ' Row: x,SYM,x,x,bid,ask,bidSz,askSz,last,chg,vol,trades,$vol,high,low,x,time,open,52wH,52wL
    Sub SendTopLists(c As Client)
        For Exch = 0 To 1
            Dim Qs = Quotes.Values.Where(Function(q) q.Symbol.StartsWith(If(Exch = 0, "CA.", "US."))).ToList
            For Scan = 0 To If(Exch = 1, 5, 2)
                Dim Sorted As IEnumerable(Of Quote)
                If Scan Mod 3 = 0 Then
                    Sorted = Qs.OrderByDescending(Function(q) q.Last / q.PreClose)
                ElseIf Scan Mod 3 = 1 Then
                    Sorted = Qs.OrderByDescending(Function(q) q.Volume)
                Else
                    Sorted = Qs.OrderBy(Function(q) q.Last / q.PreClose)
                End If
                Dim Rows = Sorted.Take(20).Select(Function(q, i) String.Join(",", {(i + 1).ToString, q.Symbol, "", "", (q.Last - 0.01).ToString("0.###"), (q.Last + 0.01).ToString("0.###"), "500", "500",
                    q.Last.ToString("0.###"), (q.Last - q.PreClose).ToString("0.###"), q.Volume.ToString, (q.Trades.Count).ToString, CLng(q.Volume * q.Last).ToString,
                    q.High.ToString("0.###"), q.Low.ToString("0.###"), "", EasternNow().ToString("HH:mm:ss"), q.Open.ToString("0.###"), FD(q.Symbol)(81), FD(q.Symbol)(82)}))
                c.Send("ScanTopList", Exch & "|" & Scan & "|" & String.Join("##", Rows))
            Next
        Next
    End Sub

    ' PreMKTTopGain_CA etc.: SYM,price,chg,chg%,totalVol,preVol,L1Info,status joined by "^".
    Sub SendPreMarket(c As Client)
        Dim Qs = Quotes.Values.Where(Function(q) q.Symbol.StartsWith("CA.")).ToList
        Dim Row As Func(Of Quote, String) = Function(q) String.Join(",", {q.Symbol, q.Last.ToString("0.###"), (q.Last - q.PreClose).ToString("0.###"),
            ((q.Last / q.PreClose - 1) * 100).ToString("0.##"), q.Volume.ToString, q.Volume.ToString, "", "PreMKT"})
        c.Send("PreMKTTopGain_CA", String.Join("^", Qs.Where(Function(q) q.Last > q.PreClose).Select(Row)))
        c.Send("PreMKTTopLoss_CA", String.Join("^", Qs.Where(Function(q) q.Last < q.PreClose).Select(Row)))
        c.Send("PreMKTTopActive_CA", String.Join("^", Qs.OrderByDescending(Function(q) q.Volume).Select(Row)))
    End Sub
End Module
