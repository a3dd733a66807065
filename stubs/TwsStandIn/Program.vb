' Trader Workstation stand-in: a console program that listens on 127.0.0.1 (port 7496 unless the first
' argument names another; the data file TwsData.txt beside it unless the second names another) and
' answers the IBApi stand-in (stubs/IBApi; wire format at the top of its EClientSocket.vb) from the
' data file: accounts, account values, portfolio and positions, open orders and executions,
' historical bars and scanner rows, all computed from the request and the file. A placed order
' becomes an open order; a limit order fills at its limit when the file's last price crosses it
' (a market order at the last price); a cancel cancels. What it cannot answer comes back as an error.
Imports System.Globalization
Imports System.IO
Imports System.Net
Imports System.Net.Sockets
Imports System.Threading

Module Program
    ReadOnly Inv As CultureInfo = CultureInfo.InvariantCulture
    ReadOnly Gate As New Object
    Dim DataFile As String
    Dim DataTime As Date
    ReadOnly Clients As New List(Of Client)

    Class Stock
        Public Symbol, Exchange, Currency As String
        Public Last, PrevClose, AfterHours As Double
        Public Volume As Long
    End Class
    Class Holding
        Public Qty As Decimal
        Public AvgCost, Realized As Double
    End Class
    Class WorkOrder
        Public Id, PermId, ClientId As Integer
        Public Account, Symbol, Action, OrderType, Tif As String
        Public Qty As Decimal
        Public Lmt, AvgFill As Double
        Public Status As String = "Submitted"
    End Class
    Class Bar
        Public Time As Date
        Public Open, High, Low, Close As Double
        Public Volume As Long
        Public Count As Integer
    End Class

    ReadOnly Accounts As New List(Of String)
    ReadOnly BaseCurrency As New Dictionary(Of String, String)
    ReadOnly AccountType As New Dictionary(Of String, String)
    ReadOnly Cash As New Dictionary(Of String, Dictionary(Of String, Double))
    ReadOnly Rates As New Dictionary(Of String, Double)
    Dim Stocks As New Dictionary(Of String, Stock)
    Dim Bars As New Dictionary(Of String, List(Of Bar))
    ReadOnly Holdings As New Dictionary(Of String, Dictionary(Of String, Holding))
    ReadOnly Orders As New List(Of WorkOrder)
    Dim NextOrderId As Integer = 1, NextPermId As Integer = 1000001, NextExecId As Integer = 1

    Sub Main(args As String())
        Dim Port = If(args.Length > 0, CInt(args(0)), 7496)
        DataFile = If(args.Length > 1, args(1), Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "TwsData.txt"))
        LoadData(True)
        Dim Listener As New TcpListener(IPAddress.Loopback, Port)
        Listener.Start()
        Console.WriteLine("TWS stand-in listening on 127.0.0.1:" & Port & " with " & DataFile)
        Dim Watcher As New Timer(AddressOf Reload, Nothing, 1000, 1000)
        Do
            Dim C As New Client(Listener.AcceptTcpClient())
            SyncLock Gate
                Clients.Add(C)
            End SyncLock
            Dim T As New Thread(AddressOf C.Run) With {.IsBackground = True}
            T.Start()
        Loop
    End Sub

    ''' <summary>Reads the data file; at the start everything, later only stocks and bars.</summary>
    Sub LoadData(First As Boolean)
        DataTime = File.GetLastWriteTimeUtc(DataFile)
        Dim NewStocks As New Dictionary(Of String, Stock)
        Dim NewBars As New Dictionary(Of String, List(Of Bar))
        For Each Line In File.ReadAllLines(DataFile)
            If Line.Trim = "" OrElse Line.StartsWith("#") Then Continue For
            Dim F = Line.Split("|"c)
            Select Case F(0)
                Case "Stock"
                    NewStocks(F(1)) = New Stock With {.Symbol = F(1), .Exchange = F(2), .Currency = F(3), .Last = Num(F(4)),
                        .PrevClose = Num(F(5)), .Volume = CLng(Num(F(6))), .AfterHours = Num(F(7))}
                Case "Bar"
                    If Not NewBars.ContainsKey(F(1)) Then NewBars(F(1)) = New List(Of Bar)
                    NewBars(F(1)).Add(New Bar With {.Time = Date.ParseExact(F(2), "yyyyMMdd HH:mm", Inv), .Open = Num(F(3)),
                        .High = Num(F(4)), .Low = Num(F(5)), .Close = Num(F(6)), .Volume = CLng(Num(F(7))), .Count = CInt(F(8))})
            End Select
            If Not First Then Continue For
            Select Case F(0)
                Case "Account"
                    Accounts.Add(F(1)) : AccountType(F(1)) = F(2) : BaseCurrency(F(1)) = F(3)
                    Cash(F(1)) = New Dictionary(Of String, Double) : Holdings(F(1)) = New Dictionary(Of String, Holding)
                Case "Cash" : Cash(F(1))(F(2)) = Num(F(3))
                Case "Rate" : Rates(F(1)) = Num(F(2))
                Case "Position" : Holdings(F(1))(F(2)) = New Holding With {.Qty = CDec(Num(F(3))), .AvgCost = Num(F(4))}
                Case "Order"
                    Orders.Add(New WorkOrder With {.Account = F(1), .Id = CInt(F(2)), .Symbol = F(3), .Action = F(4), .OrderType = F(5),
                        .Qty = CDec(Num(F(6))), .Lmt = Num(F(7)), .Tif = "GTC", .PermId = NextPermId})
                    NextPermId += 1
                    NextOrderId = Math.Max(NextOrderId, CInt(F(2)) + 1)
            End Select
        Next
        Stocks = NewStocks
        Bars = NewBars
    End Sub

    Function Num(S As String) As Double
        Return Double.Parse(S, Inv)
    End Function

    ''' <summary>Every second: a changed data file brings new prices, which may fill working orders.</summary>
    Sub Reload(State As Object)
        SyncLock Gate
            Try
                If File.GetLastWriteTimeUtc(DataFile) = DataTime Then Return
                LoadData(False)
                CheckFills()
            Catch ex As Exception
                Console.WriteLine("data file: " & ex.Message)
            End Try
        End SyncLock
    End Sub

    Function Rate(Currency As String) As Double
        Return If(Rates.ContainsKey(Currency), Rates(Currency), 1.0)
    End Function

    Function ContractOf(Symbol As String) As Object()
        Dim S = Stocks(Symbol)
        Return {S.Symbol, "STK", S.Exchange, S.Currency}
    End Function

    ''' <summary>Account values, one portfolio row per holding, then the end of the download.</summary>
    Sub SendAccount(C As Client, Acct As String)
        Dim Base = BaseCurrency(Acct)
        Dim CashBase As Double = 0, StockValue As Double = 0, Unrealized As Double = 0, Realized As Double = 0
        For Each Cur In Cash(Acct)
            C.Send("updateAccountValue", "CashBalance", Cur.Value, Cur.Key, Acct)
            CashBase += Cur.Value * Rate(Cur.Key)
        Next
        For Each H In Holdings(Acct)
            Dim S = Stocks(H.Key)
            Dim Value = CDbl(H.Value.Qty) * S.Last
            Dim UnPnL = (S.Last - H.Value.AvgCost) * CDbl(H.Value.Qty)
            StockValue += Value * Rate(S.Currency)
            Unrealized += UnPnL * Rate(S.Currency)
            Realized += H.Value.Realized * Rate(S.Currency)
            C.Send(New Object() {"updatePortfolio"}.Concat(ContractOf(H.Key)).Concat(New Object() {H.Value.Qty, S.Last, Math.Round(Value, 2), H.Value.AvgCost,
                   Math.Round(UnPnL, 2), Math.Round(H.Value.Realized, 2), Acct}).ToArray())
        Next
        Dim Values As New Dictionary(Of String, Object) From {
            {"AccountCode", Acct}, {"AccountReady", "true"}, {"AccountType", AccountType(Acct)},
            {"CashBalance", Math.Round(CashBase, 2)}, {"TotalCashBalance", Math.Round(CashBase, 2)},
            {"StockMarketValue", Math.Round(StockValue, 2)}, {"GrossPositionValue", Math.Round(StockValue, 2)},
            {"NetLiquidation", Math.Round(CashBase + StockValue, 2)}, {"UnrealizedPnL", Math.Round(Unrealized, 2)},
            {"RealizedPnL", Math.Round(Realized, 2)}, {"AvailableFunds", Math.Round(CashBase, 2)},
            {"BuyingPower", Math.Round(Math.Max(CashBase, 0), 2)}}
        For Each V In Values
            C.Send("updateAccountValue", V.Key, V.Value, If(V.Key.StartsWith("Account"), "", If(V.Key = "CashBalance", "BASE", Base)), Acct)
        Next
        C.Send("accountDownloadEnd", Acct)
    End Sub

    Sub SendOpenOrder(C As Client, O As WorkOrder)
        C.Send(New Object() {"openOrder", O.Id}.Concat(ContractOf(O.Symbol)).Concat(New Object() {O.PermId, O.Account, O.Action, O.OrderType, O.Qty, O.Lmt,
               O.Tif, "", O.Status}).ToArray())
        SendStatus(C, O)
    End Sub

    Sub SendStatus(C As Client, O As WorkOrder)
        Dim Filled = If(O.Status = "Filled", O.Qty, 0D)
        Dim Remaining = If(O.Status = "Submitted", O.Qty, 0D)
        C.Send("orderStatus", O.Id, O.Status, Filled, Remaining, O.AvgFill, O.PermId, 0, O.AvgFill, O.ClientId, "", 0)
    End Sub

    ''' <summary>A working order fills whole: market at the last price, limit at its limit once the last price reaches it.</summary>
    Sub CheckFills()
        For Each O In Orders
            If O.Status <> "Submitted" OrElse Not Stocks.ContainsKey(O.Symbol) Then Continue For
            Dim Last = Stocks(O.Symbol).Last
            Dim Buy = O.Action = "BUY"
            If O.OrderType = "MKT" Then
                O.AvgFill = Last
            ElseIf (Buy AndAlso Last <= O.Lmt) OrElse (Not Buy AndAlso Last >= O.Lmt) Then
                O.AvgFill = O.Lmt
            Else
                Continue For
            End If
            O.Status = "Filled"
            Dim Cur = Stocks(O.Symbol).Currency
            Dim Signed = If(Buy, O.Qty, -O.Qty)
            If Not Cash(O.Account).ContainsKey(Cur) Then Cash(O.Account)(Cur) = 0
            Cash(O.Account)(Cur) -= CDbl(Signed) * O.AvgFill
            If Not Holdings(O.Account).ContainsKey(O.Symbol) Then Holdings(O.Account)(O.Symbol) = New Holding
            Dim H = Holdings(O.Account)(O.Symbol)
            If Buy Then
                H.AvgCost = (CDbl(H.Qty) * H.AvgCost + CDbl(O.Qty) * O.AvgFill) / CDbl(H.Qty + O.Qty)
            Else
                H.Realized += (O.AvgFill - H.AvgCost) * CDbl(O.Qty)
            End If
            H.Qty += Signed
            Dim ExecId = "0001." & NextExecId.ToString("D6") & ".01"
            NextExecId += 1
            For Each C In Clients
                C.Send(New Object() {"execDetails", -1}.Concat(ContractOf(O.Symbol)).Concat(New Object() {ExecId, O.Id, O.ClientId, O.PermId,
                       Now.ToString("yyyyMMdd  HH:mm:ss", Inv), O.Account, "SMART", If(Buy, "BOT", "SLD"), O.Qty, O.AvgFill,
                       O.Qty, O.AvgFill}).ToArray())
                SendStatus(C, O)
                If C.Subscribed = O.Account Then SendAccount(C, O.Account)
            Next
            If H.Qty = 0 Then Holdings(O.Account).Remove(O.Symbol)
        Next
    End Sub

    Sub PlaceOrder(C As Client, F As String())
        Dim Id = CInt(F(1)), Symbol = F(2), Acct = F(6), Action = F(7).ToUpper, OrderType = F(8).ToUpper
        If Orders.Any(Function(O) O.Id = Id) Then C.Send("error", Id, 103, "Duplicate order id") : Return
        If Not Stocks.ContainsKey(Symbol) OrElse Stocks(Symbol).Currency <> F(5) Then
            C.Send("error", Id, 200, "No security definition has been found for the request") : Return
        End If
        If Not Accounts.Contains(Acct) Then C.Send("error", Id, 201, "Order rejected - reason:Unknown account " & Acct) : Return
        If (Action <> "BUY" AndAlso Action <> "SELL") OrElse (OrderType <> "LMT" AndAlso OrderType <> "MKT") Then
            C.Send("error", Id, 201, "Order rejected - reason:Unsupported action or order type " & Action & " " & OrderType) : Return
        End If
        Dim NewOrder As New WorkOrder With {.Id = Id, .PermId = NextPermId, .ClientId = C.ClientId, .Account = Acct, .Symbol = Symbol,
            .Action = Action, .OrderType = OrderType, .Qty = Decimal.Parse(F(9), NumberStyles.Float, Inv), .Lmt = Num(F(10)), .Tif = F(11)}
        NextPermId += 1
        NextOrderId = Math.Max(NextOrderId, Id + 1)
        Orders.Add(NewOrder)
        For Each Other In Clients
            SendOpenOrder(Other, NewOrder)
        Next
        CheckFills()
    End Sub

    Sub CancelOrder(C As Client, Id As Integer)
        Dim O = Orders.FirstOrDefault(Function(X) X.Id = Id)
        If O Is Nothing Then C.Send("error", Id, 135, "Can't find order with id =" & Id) : Return
        If O.Status <> "Submitted" Then
            C.Send("error", Id, 161, "Cancel attempted when order is not in a cancellable state.  Order permId =" & O.PermId) : Return
        End If
        O.Status = "Cancelled"
        For Each Other In Clients
            SendStatus(Other, O)
        Next
    End Sub

    ''' <summary>"N D" reaches back N trading days (days that have bars) up to the end time; 1-minute bars are joined into the bar size asked.</summary>
    Sub HistoricalData(C As Client, F As String())
        Dim ReqId = CInt(F(1)), Symbol = F(2)
        Dim Sizes As New Dictionary(Of String, Integer) From {{"1 min", 1}, {"3 mins", 3}, {"5 mins", 5}, {"15 mins", 15}, {"30 mins", 30}, {"1 hour", 60}}
        Dim Duration = F(7).Split(" "c)
        If Duration.Length <> 2 OrElse Duration(1) <> "D" OrElse Not Sizes.ContainsKey(F(8)) Then
            C.Send("error", ReqId, 321, "Error validating request:-'bP' : cause - Historical data request with duration " & F(7) & " and bar size " & F(8) & " is not supported")
            Return
        End If
        Dim EndTime = Date.ParseExact(F(6), "yyyyMMdd HH:mm:ss", Inv)
        Dim Source = If(Bars.ContainsKey(Symbol), Bars(Symbol).Where(Function(B) B.Time <= EndTime).ToList, New List(Of Bar))
        Dim Days = Source.Select(Function(B) B.Time.Date).Distinct.OrderByDescending(Function(D) D).Take(CInt(Duration(0))).ToList
        Dim Size = Sizes(F(8))
        Dim Groups = Source.Where(Function(B) Days.Contains(B.Time.Date)).OrderBy(Function(B) B.Time).
            GroupBy(Function(B) B.Time.Date.AddMinutes(Math.Floor(B.Time.TimeOfDay.TotalMinutes / Size) * Size)).ToList
        If Groups.Count = 0 Then
            C.Send("error", ReqId, 162, "Historical Market Data Service error message:HMDS query returned no data: " & Symbol & "@" & F(4) & " " & F(9))
            Return
        End If
        For Each G In Groups
            Dim Vol = G.Sum(Function(B) B.Volume)
            Dim WAP = If(Vol = 0, G.Last.Close, G.Sum(Function(B) (B.High + B.Low + B.Close) / 3 * B.Volume) / Vol)
            C.Send("historicalData", ReqId, G.Key.ToString("yyyyMMdd  HH:mm:ss", Inv), G.First.Open, G.Max(Function(B) B.High),
                   G.Min(Function(B) B.Low), G.Last.Close, Vol, G.Sum(Function(B) B.Count), Math.Round(WAP, 4))
        Next
        C.Send("historicalDataEnd", ReqId, Groups.First.Key.ToString("yyyyMMdd  HH:mm:ss", Inv), EndTime.ToString("yyyyMMdd  HH:mm:ss", Inv))
    End Sub

    ''' <summary>Ranks the file's stocks of the location's currency that pass the price and volume limits.</summary>
    Sub Scanner(C As Client, F As String())
        Dim ReqId = CInt(F(1)), Code = F(4), Rows = CInt(F(5))
        Dim Above = Num(F(6)), Below = Num(F(7)), AboveVolume = Num(F(8))
        Dim Currency = If(F(3).StartsWith("STK.CA"), "CAD", "USD")
        Dim Change = Function(S As Stock) (S.Last - S.PrevClose) / S.PrevClose
        Dim AfterHr = Function(S As Stock) (S.AfterHours - S.Last) / S.Last
        Dim Pool = Stocks.Values.Where(Function(S) S.Currency = Currency AndAlso S.Last > Above AndAlso S.Last < Below AndAlso S.Volume > AboveVolume)
        Dim Ranked As IEnumerable(Of Stock)
        Select Case Code
            Case "TOP_PERC_GAIN" : Ranked = Pool.Where(Function(S) Change(S) > 0).OrderByDescending(Change)
            Case "TOP_PERC_LOSE" : Ranked = Pool.Where(Function(S) Change(S) < 0).OrderBy(Change)
            Case "MOST_ACTIVE" : Ranked = Pool.OrderByDescending(Function(S) S.Volume)
            Case "TOP_AFTER_HOURS_PERC_GAIN" : Ranked = Pool.Where(Function(S) AfterHr(S) > 0).OrderByDescending(AfterHr)
            Case "TOP_AFTER_HOURS_PERC_LOSE" : Ranked = Pool.Where(Function(S) AfterHr(S) < 0).OrderBy(AfterHr)
            Case Else
                C.Send("error", ReqId, 162, "Historical Market Data Service error message:Scanner type with code " & Code & " is not supported")
                Return
        End Select
        Dim Rank = 0
        For Each S In Ranked.Take(If(Rows > 0, Rows, 50))
            C.Send(New Object() {"scannerData", ReqId, Rank}.Concat(ContractOf(S.Symbol)).ToArray())
            Rank += 1
        Next
        C.Send("scannerDataEnd", ReqId)
    End Sub

    Class Client
        ReadOnly Tcp As TcpClient
        ReadOnly Writer As StreamWriter
        Public ClientId As Integer
        Public Subscribed As String = ""

        Sub New(Connection As TcpClient)
            Tcp = Connection
            Writer = New StreamWriter(Tcp.GetStream, New Text.UTF8Encoding(False)) With {.NewLine = vbLf}
        End Sub

        Sub Send(ParamArray Fields() As Object)
            Dim Texts = Fields.Select(Function(F) If(TypeOf F Is Boolean, If(CBool(F), "1", "0"), Convert.ToString(F, Inv)))
            SyncLock Writer
                Try
                    Writer.WriteLine(String.Join(vbTab, Texts))
                    Writer.Flush()
                Catch ex As IOException
                End Try
            End SyncLock
        End Sub

        Sub Run()
            Dim Reader As New StreamReader(Tcp.GetStream, Text.Encoding.UTF8)
            Try
                Do
                    Dim Line = Reader.ReadLine()
                    If Line Is Nothing Then Exit Do
                    Console.WriteLine("<- " & Line.Replace(vbTab, " | "))
                    SyncLock Gate
                        Answer(Line.Split(ControlChars.Tab))
                    End SyncLock
                Loop
            Catch ex As IOException
            End Try
            SyncLock Gate
                Clients.Remove(Me)
            End SyncLock
            Tcp.Close()
        End Sub

        Sub Answer(F As String())
            Select Case F(0)
                Case "startApi"
                    ClientId = CInt(F(1))
                    Send("nextValidId", NextOrderId)
                    Send("managedAccounts", String.Join(",", Accounts))
                Case "reqIds" : Send("nextValidId", NextOrderId)
                Case "reqManagedAccts" : Send("managedAccounts", String.Join(",", Accounts))
                Case "reqAccountUpdates"
                    If Not Accounts.Contains(F(2)) Then
                        Send("error", -1, 321, "Error validating request:-'bB' : cause - Invalid account code " & F(2))
                    ElseIf F(1) = "1" Then
                        Subscribed = F(2)
                        SendAccount(Me, F(2))
                    ElseIf Subscribed = F(2) Then
                        Subscribed = ""
                    End If
                Case "reqPositions"
                    For Each Acct In Accounts
                        For Each H In Holdings(Acct)
                            Send(New Object() {"position", Acct}.Concat(ContractOf(H.Key)).Concat(New Object() {H.Value.Qty, H.Value.AvgCost}).ToArray())
                        Next
                    Next
                    Send("positionEnd")
                Case "reqAllOpenOrders"
                    For Each O In Orders.Where(Function(X) X.Status = "Submitted")
                        SendOpenOrder(Me, O)
                    Next
                    Send("openOrderEnd")
                Case "placeOrder" : PlaceOrder(Me, F)
                Case "cancelOrder" : CancelOrder(Me, CInt(F(1)))
                Case "reqHistoricalData" : HistoricalData(Me, F)
                Case "reqScannerSubscription" : Scanner(Me, F)
                Case "cancelScannerSubscription"
                    ' Each subscription is answered once, so nothing is left running to stop.
                Case Else
                    Send("error", -1, 10000, "The TWS stand-in does not answer " & F(0))
            End Select
        End Sub
    End Class
End Module
