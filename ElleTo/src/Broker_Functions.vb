Imports System.Net
Imports Newtonsoft.Json.Linq

Module Broker_Functions
    ''' <summary>
    ''' Sends each account of the tab to the trading platform as one "AccountSummary" message:
    ''' name, number, currency, net equity, cash, holding value and buying power.
    ''' </summary>
    Public Sub SendAccountListToTradingPlatForm(ByRef C_BK As Ctrl_Broker, BKName As String)
        For Each MyAccount As Class_Account In C_BK.AccountList_BK
            With MyAccount
                Dim msg As String = "Ctrl_" & BKName & SepPipe & "AccountSummary" & SepPipe & .AccountName & "," & .AccountNum & "," & .Currency & "," &
                    .NetEquity & "," & .CashBalance & "," & .PositonValue & "," & .BuyingPower
                MainForm_ATM.BeginInvoke(New EventHandler(AddressOf ProcessAccountSummaryMsg), {msg})
            End With
        Next
    End Sub

    ''' <summary>
    ''' Reloads the tab's page after a lost session. The re-login flag is set before Reload, so
    ''' re-login mode is already on when the page reloads; the reload count is shown.
    ''' </summary>
    Public Sub ReloadBrokerPage_BK(ByRef C_BK As Ctrl_Broker)
        With C_BK
            .BK.InReLoggin = True
            .BK.WebRefreshTimes += 1
            .TssLbl_WebRefreshTimes.Text = "WebRefresh:" & .BK.WebRefreshTimes.ToString
            .WebView2_Broker.Reload()
        End With
    End Sub

    ''' <summary>
    ''' One request to a broker site with the session cookies the browser login gave (and the
    ''' bearer token once the broker gave one). The answer is read by GetHttpResponse_Broker, so
    ''' new cookies are kept and a lost session counts as a logout; "" means it failed.
    ''' </summary>
    Public Function BrokerRequest(ByRef BK As Class_Broker, Url As String, Optional Method As String = "GET", Optional Body As String = "") As String
        Dim Req As HttpWebRequest = CType(WebRequest.Create(Url), HttpWebRequest)
        Req.Method = Method
        Req.AllowAutoRedirect = False
        Req.Accept = "application/json, text/plain, */*"
        Req.Headers.Add("Cookie", BK.CookieStr)
        If BK.Token_Auth.Length > 0 Then Req.Headers.Add("Authorization", "Bearer " & BK.Token_Auth)
        If Method <> "GET" Then
            Dim bt As Byte() = Text.Encoding.UTF8.GetBytes(Body)
            Req.ContentType = "application/json"
            Req.ContentLength = bt.Length
            Using S As IO.Stream = Req.GetRequestStream()
                S.Write(bt, 0, bt.Length)
            End Using
        End If
        Return GetHttpResponse_Broker(Req, "Please Login", BK)
    End Function

    ''' <summary>
    ''' Registers the accounts of a site's list ({"accounts":[{number, type, currency, cash,
    ''' buyingPower, marketValue, totalEquity}]}) under "Prefix_number", shows their balances on
    ''' their tabs and sends the list to the trading platform.
    ''' </summary>
    Public Sub ProcessAccountList_BK(ByRef C_BK As Ctrl_Broker, AccountsJson As JArray, Prefix As String)
        For Each PerAccount As JObject In AccountsJson
            Dim MyAccount_Name As String = Prefix & "_" & PerAccount("number").ToString
            Dim MyAccount As Class_Account
            If C_BK.AccountList_BK.Contains(MyAccount_Name) Then
                MyAccount = CType(C_BK.AccountList_BK(MyAccount_Name), Class_Account)
            Else
                MyAccount = New Class_Account
                MyAccount.AccountNum = PerAccount("number").ToString
                MyAccount.AccountName = MyAccount_Name
                MyAccount.AccountID = MyAccount.AccountNum
                MyAccount.BrokerName = C_BK.BKName
                C_BK.AccountList_BK.Add(MyAccount, MyAccount_Name)
                AddAccountNameToCombo(C_BK.Cmb_Account_NewOrder, MyAccount_Name)
            End If
            With MyAccount
                .AccountType = PerAccount("type").ToString
                .Currency = PerAccount("currency").ToString
                .CashBalance = PerAccount("cash").ToString
                .BuyingPower = PerAccount("buyingPower").ToString
                .PositonValue = PerAccount("marketValue").ToString
                .NetEquity = PerAccount("totalEquity").ToString
                Dim INFO As Ctrl_AccountInfo = C_BK.GetAccountInfoTab(MyAccount_Name)
                INFO.DgvHolding.DataSource = .AccountHoldingList
                INFO.DgvOrderStatus.DataSource = .AccountOrderList
                INFO.ListAccountInfo.Items.Clear()
                INFO.ListAccountInfo.Items.Add("Cash:" & .CashBalance & "     BuyingPower:" & .BuyingPower & "     Holding:" & .PositonValue & "     NetEquity:" & .NetEquity)
            End With
        Next
        SendAccountListToTradingPlatForm(C_BK, C_BK.BKName)
    End Sub

    ''' <summary>
    ''' A site's symbol as the platform names it: a .TO/.VN/.CN suffix means CA, anything else US;
    ''' "ABC.TO" gives "CA.ABC" and "XYZ" gives "US.XYZ".
    ''' </summary>
    Public Function SymbolFromSite_BK(Symbol As String) As String
        For Each Suffix As String In {".TO", ".VN", ".CN"}
            If Symbol.EndsWith(Suffix) Then Return "CA." & Symbol.Substring(0, Symbol.Length - 3)
        Next
        Return "US." & Symbol
    End Function

    ''' <summary>
    ''' Merges one account's positions ({"positions":[{symbol, description, openQuantity,
    ''' averageEntryPrice, currentPrice, currentMarketValue}]})
    ''' into the account's and the tab's holding lists, drops the holdings the site no longer has
    ''' and sends the account's holdings to the trading platform.
    ''' </summary>
    Public Sub ProcessAccountHoldings_BK(ByRef C_BK As Ctrl_Broker, ByRef MyAccount As Class_Account, PositionsJson As JArray)
        Dim AccountName As String = MyAccount.AccountName
        For Each C As Class_Holding In C_BK.AllAccountHoldingList_BK
            If C.AccountName = AccountName Then C.NeedDelete = True
        Next
        For Each C As Class_Holding In MyAccount.AccountHoldingList
            C.NeedDelete = True
        Next
        For Each P As JObject In PositionsJson
            Dim MyHolding As New Class_Holding
            With MyHolding
                .AccountName = AccountName
                .Symbol = SymbolFromSite_BK(P("symbol").ToString)
                .Description = P("description").ToString
                .ExChange = Microsoft.VisualBasic.Left(.Symbol, 2)
                .TotalQty = P("openQuantity").ToString
                .SettledQty = .TotalQty
                .AvgCost = P("averageEntryPrice").ToString
                .MKTPrice = P("currentPrice").ToString
                .MKTValue = P("currentMarketValue").ToString
                .PLPerShare = FormatPrice((CDbl(.MKTPrice) - CDbl(.AvgCost)).ToString)
                .BookValue = FormatPrice(CDbl(.TotalQty) * CDbl(.AvgCost))
                .PLUnrealized = FormatPrice((CDbl(.MKTValue) - CDbl(.BookValue)).ToString)
            End With
            PutHoldingIntoHoldingList(AccountName, MyAccount.AccountHoldingList, MyHolding)
            PutHoldingIntoHoldingList(AccountName, C_BK.AllAccountHoldingList_BK, MyHolding)
        Next
        For i As Integer = MyAccount.AccountHoldingList.Count - 1 To 0 Step -1
            If MyAccount.AccountHoldingList(i).NeedDelete Then MyAccount.AccountHoldingList.RemoveAt(i)
        Next
        For i As Integer = C_BK.AllAccountHoldingList_BK.Count - 1 To 0 Step -1
            If C_BK.AllAccountHoldingList_BK(i).NeedDelete Then C_BK.AllAccountHoldingList_BK.RemoveAt(i)
        Next
        MyAccount.HoldingScanned = True
        C_BK.SendAccountHoldingToTradingPlatform(MyAccount)
    End Sub

    ''' <summary>
    ''' Merges one account's orders ({"orders":[{id, symbol, side, totalQuantity, filledQuantity,
    ''' orderType, limitPrice, avgExecPrice, timeInForce, state, creationTime, updateTime,
    ''' gtdDate}]}) into the account's and the tab's order lists, drops the orders the site no
    ''' longer lists and sends the account's orders to the trading platform.
    ''' </summary>
    Public Sub ProcessAccountOrders_BK(ByRef C_BK As Ctrl_Broker, ByRef MyAccount As Class_Account, OrdersJson As JArray)
        Dim AccountName As String = MyAccount.AccountName
        For Each entry In C_BK.AllAccountOrderList_BK
            If entry.AccountName = AccountName Then entry.NeedDelete = True
        Next
        For Each entry In MyAccount.AccountOrderList
            entry.NeedDelete = True
        Next
        For Each O As JObject In OrdersJson
            Dim ne As New Class_Order
            With ne
                .OrderBroker = C_BK.BKName
                .OrderIdBroker = O("id").ToString
                .AccountName = AccountName
                .AccountNum = MyAccount.AccountNum
                .Symbol = SymbolFromSite_BK(O("symbol").ToString)
                .ExChange = Microsoft.VisualBasic.Left(.Symbol, 2)
                .OrderAction = O("side").ToString.ToUpper
                .QtyOrder = O("totalQuantity").ToString
                .QtyFilled = O("filledQuantity").ToString
                .QtyRemain = (Val(.QtyOrder) - Val(.QtyFilled)).ToString
                .OrderType = O("orderType").ToString.ToUpper
                .OrderPrice = O("limitPrice").ToString
                .AvgFilledPrice = O("avgExecPrice").ToString
                .Duration = O("timeInForce").ToString
                .OrderStatus = O("state").ToString
                .OrderSubmitTime = O("creationTime").ToString
                .LastUpdate = O("updateTime").ToString
                .OrderExpireDate = O("gtdDate").ToString
            End With
            C_BK.UpdateAccountOrderList(AccountName, ne, MyAccount.AccountOrderList, MyAccount.OrderScanned, "")
            C_BK.UpdateAccountOrderList(AccountName, ne, C_BK.AllAccountOrderList_BK, MyAccount.OrderScanned, "ALL")
        Next
        For i As Integer = C_BK.AllAccountOrderList_BK.Count - 1 To 0 Step -1
            If C_BK.AllAccountOrderList_BK(i).NeedDelete Then C_BK.AllAccountOrderList_BK.RemoveAt(i)
        Next
        For i As Integer = MyAccount.AccountOrderList.Count - 1 To 0 Step -1
            If MyAccount.AccountOrderList(i).NeedDelete Then MyAccount.AccountOrderList.RemoveAt(i)
        Next
        MyAccount.OrderScanned = True
        C_BK.SendAccontOrderStatusMsgToTradingPlatform(MyAccount)
    End Sub

    ''' <summary>
    ''' Sends a new order (or, with OrderId, the replacement of that order) to the site's order
    ''' endpoint of its account and returns the broker's order id, "" when the site refused it.
    ''' The symbol goes as the site lists it: "CA.ABC" as "ABC.TO", "US.XYZ" as "XYZ".
    ''' </summary>
    Public Function SendOrder_BK(ByRef C_BK As Ctrl_Broker, ByRef NewOrder As Class_Order, OrdersUrl As String, Optional OrderId As String = "") As String
        Dim BK As Class_Broker = C_BK.BK
        Dim Symbol As String = NewOrder.Symbol
        If Microsoft.VisualBasic.Left(Symbol, 3) = "CA." Then
            Symbol = Mid(Symbol, 4) & ".TO"
        ElseIf Microsoft.VisualBasic.Left(Symbol, 3) = "US." Then
            Symbol = Mid(Symbol, 4)
        ElseIf NewOrder.ExChange = "CA" Then
            Symbol = Symbol & ".TO"
        End If
        NewOrder.OrderStatus = "OpenOrderSent"
        C_BK.OrderHasChanged(NewOrder)
        Dim Body As New JObject From {
            {"symbol", Symbol}, {"quantity", NewOrder.QtyOrder}, {"limitPrice", NewOrder.OrderPrice},
            {"orderType", NewOrder.OrderType}, {"timeInForce", NewOrder.Duration}, {"action", NewOrder.OrderAction},
            {"gtdDate", NewOrder.OrderExpireDate}}
        Dim Url As String = OrdersUrl
        If OrderId.Length > 0 Then Url = OrdersUrl & "/" & OrderId
        BK.HttpRspStr_Order = BrokerRequest(BK, Url, "POST", Body.ToString(Newtonsoft.Json.Formatting.None))
        If BK.HttpRspStr_Order.StartsWith("{") Then
            Dim Rsp As JObject = JObject.Parse(BK.HttpRspStr_Order)
            If Rsp("orderId") IsNot Nothing Then
                NewOrder.OrderIdBroker = Rsp("orderId").ToString
                Return NewOrder.OrderIdBroker
            End If
            If Rsp("message") IsNot Nothing Then ShowErrorMsg(Rsp("message").ToString & " In PlaceNewOrder_" & BK.BrokerName)
        End If
        Return ""
    End Function

    ''' <summary>
    ''' Cancels one order at the site; True when the site answered with the order's id.
    ''' </summary>
    Public Function CancelOrder_BK(ByRef C_BK As Ctrl_Broker, ByRef ToCancelOrder As Class_Order, OrdersUrl As String) As Boolean
        ToCancelOrder.OrderStatus = "CancelOrderSent"
        C_BK.OrderHasChanged(ToCancelOrder)
        C_BK.BK.HttpRspStr_Other = BrokerRequest(C_BK.BK, OrdersUrl & "/" & ToCancelOrder.OrderIdBroker, "DELETE")
        Dim my_Msg As String
        If InStr(C_BK.BK.HttpRspStr_Other, """orderId""") > 0 Then
            my_Msg = "OrderId:" & ToCancelOrder.OrderIdBroker & " Been Canceled!"
        Else
            my_Msg = "OrderId:" & ToCancelOrder.OrderIdBroker & " Cancel Failed!"
        End If
        ShowErrorMsg(my_Msg & " In PlaceCancelOrder_" & C_BK.BKName)
        Return InStr(C_BK.BK.HttpRspStr_Other, """orderId""") > 0
    End Function
End Module
