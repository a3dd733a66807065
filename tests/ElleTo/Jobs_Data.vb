Imports System.Collections.Concurrent
Imports System.Drawing
Imports System.IO
Imports System.Net
Imports System.Net.Sockets
Imports System.Reflection
Imports System.Text
Imports System.Threading
Imports System.Windows.Forms
Imports ElleTo
Imports Xunit

' Jobs of the data-server link, reference data, the detail window, level 2 and trades
' through the program's own code, in the shared main window. The data server's end of the
' link is played by the test on a free port (DataLink); its answers go through the program's own
' dispatch (ProgramWindow.FromServer). The file share is stubs/DataServer's (ASMStandIn).
<Collection("Main window")>
Public Class Jobs_Data
    Implements IClassFixture(Of ASMStandIn)
    Private ReadOnly UI As MainWindow
    Private ReadOnly StandIn As ASMStandIn

    Public Sub New(UI As MainWindow, StandIn As ASMStandIn)
        Me.UI = UI
        Me.StandIn = StandIn
        ProgramWindow.Ready(UI)
    End Sub

    ''' <summary>
    ''' The data server's end of the program's data link: takes each connection the program makes
    ''' (numbered from 1) and keeps what comes over it as "n:message".
    ''' </summary>
    Friend Class DataLink
        Implements IDisposable
        Private ReadOnly Listener As TcpListener
        Private ReadOnly Links As New List(Of Socket)
        Friend ReadOnly Got As New ConcurrentQueue(Of String)
        Private ReadOnly UserName As String = User.UserName
        Private StandInSide As Socket

        Public Sub New()
            User.UserName = "u1"
            Listener = Jobs_Workspace.DataServerSide()
            Dim Acceptor As New Thread(AddressOf Accept) With {.IsBackground = True}
            Acceptor.Start()
            WaitFor(1, "u1||Connect|u1/" & User.PassWord & ":127.0.0.1_RT")
        End Sub

        Private Sub Accept()
            Try
                Do
                    Dim Link = Listener.AcceptSocket()
                    SyncLock Links
                        Links.Add(Link)
                    End SyncLock
                    Dim n = Links.Count
                    Dim Reader As New Thread(Sub() Read(Link, Sub(Msg)
                                                                  Got.Enqueue(n & ":" & Msg)
                                                                  If StandInSide IsNot Nothing Then StandInSide.Send(Encoding.UTF8.GetBytes(Msg & "<EOF Msg>"))
                                                              End Sub)) With {.IsBackground = True}
                    Reader.Start()
                Loop
            Catch ex As Exception
            End Try
        End Sub

        ''' <summary>
        ''' The link passed on to stubs/DataServer's data server on Port, logged in there as demo:
        ''' what the program sends from now on goes there, and its answers and pushes come back
        ''' over the program's link.
        ''' </summary>
        Public Sub New(Port As Integer)
            Me.New()
            Dim Side As New Socket(AddressFamily.InterNetwork, SocketType.Stream, ProtocolType.Tcp)
            Side.Connect(IPAddress.Loopback, Port)
            Side.Send(Encoding.UTF8.GetBytes("demo||Connect|demo/demo123:127.0.0.1_RT<EOF Msg>"))
            Dim LoggedIn As New ManualResetEventSlim
            Dim Reader As New Thread(Sub() Read(Side, Sub(Msg)
                                                          If Msg = "0,X|Connected|" Then LoggedIn.Set() : Return
                                                          SyncLock Links
                                                              Links.Last().Send(Encoding.UTF8.GetBytes(Msg & "<EOF Msg>"))
                                                          End SyncLock
                                                      End Sub)) With {.IsBackground = True}
            Reader.Start()
            Assert.True(LoggedIn.Wait(10000), "the login to the stand-in")
            StandInSide = Side
        End Sub

        ''' <summary>Hands each message that comes over Link to Take, until the link closes.</summary>
        Friend Shared Sub Read(Link As Socket, Take As Action(Of String))
            Dim Buffer(65535) As Byte, Pending = ""
            Try
                Do
                    Dim Len = Link.Receive(Buffer)
                    If Len = 0 Then Exit Do
                    Dim Parts = (Pending & Encoding.UTF8.GetString(Buffer, 0, Len)).Split({"<EOF Msg>"}, StringSplitOptions.None)
                    For i = 0 To Parts.Length - 2
                        Take(Parts(i))
                    Next
                    Pending = Parts(Parts.Length - 1)
                Loop
            Catch ex As Exception
            End Try
        End Sub

        ''' <summary>Waits until connection n has brought Msg.</summary>
        Public Sub WaitFor(n As Integer, Msg As String)
            IBJobTests.WaitFor(Function() Got.Contains(n & ":" & Msg), Msg & " on link " & n)
        End Sub

        ''' <summary>A message of the server over the newest connection, in the server's form.</summary>
        Public Sub Send(Iden As String, Body As String)
            SyncLock Links
                Links.Last().Send(Encoding.UTF8.GetBytes("0,X|" & Iden & "|" & Body & "<EOF Msg>"))
            End SyncLock
        End Sub

        Public Sub Dispose() Implements IDisposable.Dispose
            Jobs_Workspace.CloseDataServerSide(Listener)
            If StandInSide IsNot Nothing Then StandInSide.Close()
            SyncLock Links
                For Each Link In Links
                    Link.Close()
                Next
            End SyncLock
            User.UserName = UserName
        End Sub
    End Class

    ' A key typed into a control, as the user types it.
    Private Shared Sub Type(Ctrl As Object, Key As Char)
        Ctrl.GetType().GetMethod("OnKeyPress", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(Ctrl, {New KeyPressEventArgs(Key)})
        Application.DoEvents()
    End Sub

    ' The server ends the session: the status turns red and the connect button comes back; the
    ' button makes the link again and the server's Connected turns the status green.
    <Fact>
    Public Sub ConnectButtonMakesTheLinkAgainAfterTheServerEndedIt()
        UI.Run(Sub()
                   Using Link As New DataLink
                       Link.Send("Connected", "")
                       IBJobTests.WaitFor(Function() Not MainForm_ATM.btn_RTConnect.Enabled, "the login")
                       Link.Send("Exit", "")
                       IBJobTests.WaitFor(Function() MainForm_ATM.btn_RTConnect.Enabled, "the logout")
                       Assert.Equal(Color.Red, MainForm_ATM.LblRTStatus.ForeColor)
                       Assert.False(DataSocket_RT.IsConnected)

                       Press(MainForm_ATM.btn_RTConnect)
                       Link.WaitFor(2, "u1||Connect|u1/" & User.PassWord & ":127.0.0.1_RT")
                       Link.Send("Connected", "")
                       IBJobTests.WaitFor(Function() Not MainForm_ATM.btn_RTConnect.Enabled, "the second login")
                       Assert.Equal(Color.Green, MainForm_ATM.LblRTStatus.ForeColor)
                       Assert.True(User.LoggedIn_DC)
                   End Using
               End Sub)
    End Sub

    ' The server's clock gets a heartbeat back; when the clock stays away past the time-out,
    ' the heartbeat timer's next tick makes the link again.
    <Fact>
    Public Sub ServerClockGetsAHeartBeatAndASilentServerIsConnectedAgain()
        UI.Run(Sub()
                   Using Link As New DataLink
                       Link.Send("SC", "09:30:15")
                       Link.WaitFor(1, "u1||HeartBeat|" & MySetting.EasternTime.ToString("ss"))
                       Assert.InRange(Environment.TickCount \ 1000 - User.HeartBeatTick, -1, 2)

                       ' The start-up is done, and the server has been silent too long.
                       DataSocket_RT.IsFirstTimeConnect = False
                       User.HeartBeatTick -= ReConnection_DC.HeartBeatTimeOut + 1
                       With MainForm_ATM.Timer_HeartBeat
                           .Interval = 100
                           .Enabled = True
                           Try
                               Link.WaitFor(2, "u1||Connect|u1/" & User.PassWord & ":127.0.0.1_RT")
                           Finally
                               .Enabled = False
                               .Interval = 30000
                           End Try
                       End With
                       Assert.Contains(MainForm_ATM.ListBox_RT_Send.Items.Cast(Of Object), Function(o) o.ToString.EndsWith(" HeartBeat missed, reconnecting..."))
                       Link.Send("Connected", "")
                       IBJobTests.WaitFor(Function() Not DataSocket_RT.InReconnetting, "the login")
                   End Using
               End Sub)
    End Sub

    ' With the server away: the link's end shows at once (the status turns red; the closed link
    ' is read no more); each try of the reconnect waits the link's interval (the program's 30 s, 1 s
    ' here) before the next; the server back, the next try makes the link.
    <Fact>
    Public Sub ReconnectWaitsItsIntervalWhileTheServerIsAway()
        UI.Run(Sub()
                   Dim Listener = Jobs_Workspace.DataServerSide()
                   Dim Port = CType(Listener.LocalEndpoint, Net.IPEndPoint).Port
                   Using Server = Listener.AcceptSocket()
                       Server.Send(Encoding.UTF8.GetBytes("0,X|Connected|<EOF Msg>"))
                       IBJobTests.WaitFor(Function() MainForm_ATM.LblRTStatus.ForeColor = Color.Green, "the login")
                       ' The server ends its side of the link as a server that goes away does.
                       Server.Shutdown(SocketShutdown.Send)
                       IBJobTests.WaitFor(Function() MainForm_ATM.LblRTStatus.ForeColor = Color.Red, "the link's end")
                   End Using
                   Listener.Stop()
                   DataSocket_RT.IsFirstTimeConnect = False
                   DataSocket_RT.ReConnectIntevel = 1000
                   With MainForm_ATM.Timer_HeartBeat
                       Try
                           Dim Tries = DataSocket_RT.ConnectTimes
                           User.HeartBeatTick -= ReConnection_DC.HeartBeatTimeOut + 1
                           .Interval = 100
                           .Enabled = True
                           IBJobTests.WaitFor(Function() DataSocket_RT.ConnectTimes > Tries, "the first try")
                           Dim Watch = Stopwatch.StartNew()
                           Do While Watch.ElapsedMilliseconds < 2500
                               Application.DoEvents()
                               Thread.Sleep(20)
                           Loop
                           Assert.InRange(DataSocket_RT.ConnectTimes - Tries, 2, 4)
                       Finally
                           .Enabled = False
                           .Interval = 30000
                           Listener = New TcpListener(Net.IPAddress.Loopback, Port)
                           Listener.Start()
                           IBJobTests.WaitFor(Function() Listener.Pending(), "the link")
                           Jobs_Workspace.CloseDataServerSide(Listener)
                           DataSocket_RT.InReconnetting = False
                       End Try
                   End With
               End Sub)
    End Sub

    ' With the file share away: the download button shows the program's message and does not
    ' load the zips an earlier download left on disk as if new.
    <Fact>
    Public Sub DownloadButtonWithTheShareAwayShowsTheMessageAndLoadsNoOldList()
        UI.Run(Sub()
                   Dim Zips = {DataDir_C & "\SecList.zip", DataDir_C & "\SecList_MoreInfo.zip"}
                   DnloadFileHttpClient(Dir_Data_Web & "/SecList/SecList.zip", Zips(0))
                   DnloadFileHttpClient(Dir_Data_Web & "/SecList/SecList_MoreInfo.zip", Zips(1))
                   Dim Listed As SecurityClass = Nothing, Web = Dir_Data_Web
                   SecurityList_CA.TryRemove("CA.TD", Listed)
                   Dir_Data_Web = "http://127.0.0.1:" & IBJobTests.FreePort() & "/ShareFiles/Stock/AtomTraderData"
                   Boxes.Clear()
                   Try
                       Press(MainForm_ATM.Panel_Search.Btn_DBDnLoad)
                       Assert.Contains("Cannot download SecurityList File. Please Check Internet Connection! or uncheck DnLoadSecList and try again!", Boxes)
                       Assert.False(SecurityList_CA.ContainsKey("CA.TD"))
                   Finally
                       Dir_Data_Web = Web
                       If Listed IsNot Nothing Then SecurityList_CA("CA.TD") = Listed
                       Array.ForEach(Zips, AddressOf File.Delete)
                   End Try
               End Sub)
    End Sub

    ' The search panel's download button fills the security lists with their more-info columns;
    ' the company logos and the sector dictionary of the login come from the same file share.
    <Fact>
    Public Sub DownloadButtonFillsTheListsWithMoreInfoAndLogosAndDictionaryArrive()
        UI.Run(Sub()
                   Press(MainForm_ATM.Panel_Search.Btn_DBDnLoad)
                   Dim TD = SecurityList_CA("CA.TD")
                   Assert.StartsWith("Toronto-Dominion Bank sample company record", TD.Description)
                   Assert.Equal("555-0100", TD.PhoneNum)
                   Assert.True(TD.Got_FDDetail_Info)
                   Assert.NotEmpty(SecurityList_US)
                   Application.DoEvents()
                   Assert.StartsWith("数据库更新完成，用时", PopUps()(0))

                   DnLoadLogoFiles()
                   DnLoadDictionaryFile()
                   Assert.True(File.Exists(DataDir_C & "\PIC\LOGO\A.png"))
                   Assert.True(File.Exists(DataDir_C & "\Sector\Sector_English_Chinese.csv"))
               End Sub)
    End Sub

    ' The search panel's renew button asks the data server for both lists; their records build
    ' the lists, and the end shows the time it took.
    <Fact>
    Public Sub RenewButtonRebuildsTheListsFromTheDataServer()
        UI.Run(Sub()
                   Dim FD = File.ReadAllLines(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "../../../../stubs/DataServer/Data/FD.txt"))
                   ' The stand-in's records of CA.TD and of its first US symbol, under new symbols.
                   Dim CA = FD.First(Function(L) L.StartsWith("CA.TD,")), US = FD.First(Function(L) L.StartsWith("US."))
                   CA = "CA.RNEW" & CA.Substring(CA.IndexOf(","))
                   US = "US.RNEW" & US.Substring(US.IndexOf(","))
                   Using Link As New DataLink
                       Boxes.Clear()
                       Press(MainForm_ATM.Panel_Search.Btn_DBRenew)
                       Link.WaitFor(1, "u1||ReqSecListCount|CA")
                       FromServer("SecListCount_CA", "1")
                       Link.WaitFor(1, "u1||ReqSecList|CA|True")
                       FromServer("SecList_CA_0", CA)
                       FromServer("SecList_CA_Complete", "")
                       Link.WaitFor(1, "u1||ReqSecListCount|US")
                       FromServer("SecListCount_US", "1")
                       FromServer("SecList_US_0", US)
                       FromServer("SecList_US_Complete", "")
                       IBJobTests.WaitFor(Function() Boxes.Any(Function(B) B.StartsWith("更新数据库完成, 用时")), "the end of the renew")
                   End Using
                   Assert.Equal("Toronto-Dominion Bank", SecurityList_CA("CA.RNEW").CompanyName)
                   Assert.True(SecurityList_US.ContainsKey("US.RNEW"))
                   Assert.False(ElleTo.My.MyProject.Forms.dlgStatus.Visible)
                   Assert.False(DnLoadSecList_ForSearch)
               End Sub)
    End Sub

    ' The screen update timer's tick blinks the socket indicator while messages arrive and
    ' shows the message counters; the clock timer's tick shows the Eastern time.
    <Fact>
    Public Sub UpdateTimersBlinkTheSocketIndicatorCountMessagesAndShowTheClock()
        UI.Run(Sub()
                   Dim Blink = MainForm_ATM.Lbl_CheckCommRcv.BackColor
                   With MainForm_ATM.Timer_UpdateUI
                       .Enabled = True
                       Try
                           FromServer("L1", L1Line("CA.TD", 60))
                           IBJobTests.WaitFor(Function() MainForm_ATM.Lbl_CheckCommRcv.BackColor <> Blink, "the socket indicator")
                           IBJobTests.WaitFor(Function() MainForm_ATM.Lbl_MsgRcv_Num.Text.StartsWith("MsgL1_Num: " & MsgL1_Num & vbCrLf), "the counters")
                       Finally
                           .Enabled = False
                       End Try
                   End With

                   ' The clock timer's tick puts the Eastern time into the title and the status bar.
                   ' (The start-up's "Eastern Standard Time" is New York's zone; a run gets it through TZDIR.)
                   MySetting.EasternZone = TimeZoneInfo.FindSystemTimeZoneById("America/New_York")
                   With MainForm_ATM.TimerClock
                       .Enabled = True
                       Try
                           IBJobTests.WaitFor(Function() MainForm_ATM.TSSL_LocalClock.Text = MySetting.EasternTime.ToString("HH:mm:ss"), "the clock")
                       Finally
                           .Enabled = False
                           MySetting.EasternZone = Nothing
                       End Try
                   End With
                   Assert.InRange((TimeZoneInfo.ConvertTimeFromUtc(Date.UtcNow, TimeZoneInfo.FindSystemTimeZoneById("America/New_York")) - MySetting.EasternTime).TotalSeconds, 0, 5)
                   Assert.Equal("ElleTo - V" & Version_Atom & "    " & MySetting.EasternTime.ToString("yyyy-MM-dd HH:mm:ss"), MainForm_ATM.Text)
               End Sub)
    End Sub

    ' A symbol typed into a detail window's symbol box with Enter: the window shows it and asks
    ' the data server for its quote, fundamentals and level 2.
    <Fact>
    Public Sub SymbolTypedWithEnterShowsInTheDetailWindowAndIsAskedFor()
        UI.Run(Sub()
                   GetSecurityFromSymbol("CA.SHOW", True)
                   Using Link As New DataLink
                       Dim Detail = CtrlDetailWindow(1)
                       Detail.Cmb_Symbol.Text = "CA.SHOW"
                       Type(Detail.Cmb_Symbol, ControlChars.Cr)
                       Assert.Equal("CA.SHOW", Detail.MySymbol)
                       Assert.Contains("CA.SHOW", Detail.Cmb_Symbol.Items.Cast(Of Object).Select(Function(o) o.ToString))
                       Assert.Equal("CA.SHOW", Detail.Level2Control1.Symbol)
                       Assert.Equal("CA.SHOW", Detail.TradesControl.Symbol)
                       Link.WaitFor(1, "u1||ReqFD|CA.SHOW")
                       Link.WaitFor(1, "u1||ReqL2|CA.SHOW")
                   End Using
               End Sub)
    End Sub

    ' A symbol entered in a detail window's level-2 box asks the server for its book; the
    ' by-price book the server sends shows in the bid and ask grids.
    <Fact>
    Public Sub Level2SymbolIsAskedForAndItsBookShows()
        UI.Run(Sub()
                   Using Link As New DataLink
                       Dim L2 = CtrlDetailWindow(1).Level2Control1
                       L2.txt_Symbol.Text = "CA.LTWO"
                       Type(L2.txt_Symbol, ControlChars.Cr)
                       Link.WaitFor(1, "u1||ReqL2|CA.LTWO")
                       ' x,ticker,exchange,x,orders,start, five bids and five asks as price,shares,orders.
                       FromServer("L2_P", "P,LTWO,CA,0,10,0," &
                                  "1.25,500,2,1.24,300,1,1.23,200,1,1.22,100,1,1.21,100,1," &
                                  "1.26,400,3,1.27,100,1,1.28,100,1,1.29,100,1,1.3,100,1")
                       Assert.Equal({"1.25", "500", "2"}, {1, 2, 3}.Select(Function(c) CStr(L2.Grid_BidByPrice.Item(c, 0).Value)))
                       Assert.Equal({"1.26", "400", "3"}, {1, 2, 3}.Select(Function(c) CStr(L2.Grid_AskByPrice.Item(c, 0).Value)))
                       Assert.Equal("1.3", CStr(L2.Grid_AskByPrice.Item(1, 4).Value))
                       ' A by-order bid whose short order id marks its broker "7*" leaves with the delete for broker 7.
                       FromServer("L2_O", "DBT,LTWO,CA,S,1.25,500,7,1727962262,12345,1727962262,,,,,0")
                       Dim Bids = GetSecurityFromSymbol("CA.LTWO", False).L2_O.BidOrderList
                       Assert.Equal({"7*"}, Bids.Select(Function(O) O.BrokerCode))
                       FromServer("L2_O", "DR,LTWO,CA,B,7,12345,1727962263")
                       Assert.Empty(Bids)
                       ' A batch of trades whose first is of a symbol not asked for still brings the next.
                       FromServer("TL", "TL,CA.NOTASKED,2,0,100,1727962262,1,2,TSX,0,,,^^TL,CA.LTWO,1.25,0,700,1727962262,1,2,TSX,0,,,")
                       Assert.Equal({700L}, GetSecurityFromSymbol("CA.LTWO", False).ExcOrderList.Select(Function(T) T.Shares))
                       ' A click on the best bid puts its price into the window's order box.
                       Dim Cell = L2.Grid_BidByPrice.GetCellDisplayRectangle(1, 0, False)
                       GetType(Control).GetMethod("OnMouseDown", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(L2.Grid_BidByPrice, {New MouseEventArgs(MouseButtons.Left, 1, Cell.X + 2, Cell.Y + 2, 0)})
                       Assert.Equal("1.25", CtrlDetailWindow(1).Txt_OrderPrice.Text)
                   End Using
               End Sub)
    End Sub

    ' The trades button of a detail window asks the server for the symbol's recent trades; the
    ' trades the server sends show, newest first, at the next screen update.
    <Fact>
    Public Sub TradesButtonAsksForTheTradesAndTheyShowNewestFirst()
        UI.Run(Sub()
                   Using Link As New DataLink
                       Dim Trades = CtrlDetailWindow(1).TradesControl
                       Trades.Symbol = "CA.TRDS"
                       Press(Trades.btn_Trades)
                       Link.WaitFor(1, "u1||ReqTrades|CA.TRDS")
                       FromServer("TH_Msg", "CA.TRDS|x,1.1,0.1,500,093001,1,2,TSX,0^^x,1.2,0.2,300,093005,3,4,TSX,0")
                       With MainForm_ATM.Timer_UpdateUI
                           .Enabled = True
                           Try
                               IBJobTests.WaitFor(Function() CStr(Trades.Grid_Exc.Item(1, 0).Value) = "1.20", "the trades")
                           Finally
                               .Enabled = False
                           End Try
                       End With
                       Assert.Equal("1.10", CStr(Trades.Grid_Exc.Item(1, 1).Value))
                   End Using
               End Sub)
    End Sub

    ' From stubs/DataServer: the trades button of a detail window showing a symbol fills the
    ' grid with the server's trades at the program's clock, and the trades it streams add rows.
    <Fact>
    Public Sub TradesButtonFillsTheGridFromTheDataServerAndItGrows()
        UI.Run(Sub()
                   Using Link As New DataLink(StandIn.DcPort)
                       Dim Detail = CtrlDetailWindow(1), Before = Detail.MySymbol
                       Detail.Cmb_Symbol.Text = "US.PNY"
                       Type(Detail.Cmb_Symbol, ControlChars.Cr)
                       Link.WaitFor(1, "u1||ReqL2|US.PNY")
                       Dim Trades = Detail.TradesControl
                       Dim Shown = Function() Enumerable.Range(0, Trades.Grid_Exc.RowCount).Count(Function(i) CStr(Trades.Grid_Exc.Item(1, i).Value) <> "")
                       Press(Trades.btn_Trades)
                       With MainForm_ATM.Timer_UpdateUI
                           .Enabled = True
                           Try
                               IBJobTests.WaitFor(Function() Shown() > 0, "the trades")
                               Dim First = Shown()
                               IBJobTests.WaitFor(Function() Shown() > First, "a streamed trade")
                           Finally
                               .Enabled = False
                           End Try
                       End With
                       Dim Clock = TimeZoneInfo.ConvertTimeFromUtc(Date.UtcNow, TimeZoneInfo.FindSystemTimeZoneById("America/New_York"))
                       Assert.Contains(CStr(Trades.Grid_Exc.Item(3, 0).Value), {Clock.ToString("HH:mm"), Clock.AddMinutes(-1).ToString("HH:mm")})
                       ' The window shows its symbol again (the stand-in's symbol leaves its level 1).
                       Detail.Cmb_Symbol.Text = Before
                       If Before <> "" Then Type(Detail.Cmb_Symbol, ControlChars.Cr)
                   End Using
               End Sub)
    End Sub
End Class
