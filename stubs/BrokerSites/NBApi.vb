' BrokerSites: the NB (orion-api) account, asset, order and stock-order endpoints (validation, place,
' modify, cancel), in NB's shapes, over the same accounts as the other sites (BrokerSites.json).
Imports Newtonsoft.Json.Linq

Partial Module BrokerSites
    Function NBApi(Method As String, Rest As String, Query As Specialized.NameValueCollection, Body As String, Site As JObject, ByRef Status As String) As String
        Dim Path As String = Rest.Split("?"c)(0)
        If Path = "accounts" Then
            Dim List As New JArray
            For Each A As JObject In Site("Accounts")
                List.Add(New JObject From {{"acctNo", A("Number")}, {"acctCurrCd", A("Currency")}, {"acctTypeCd", A("Type")}})
            Next
            Return Wrap(New JObject From {{"accountList", List}})
        End If
        Dim Wanted As String() = If(Query.GetValues("acctNo"), {})
        If Path = "accounts/assetsDetail" Then
            Dim List As New JArray
            For Each N As String In Wanted
                Dim A As JObject = FindAccount(Site, N)
                If A Is Nothing Then Continue For
                Dim ByCurrency As New JObject
                For Each Cur As String In {"CAD", "USD"}
                    ByCurrency(Cur) = CurrencyBlock(A, Cur = A("Currency").ToString)
                Next
                List.Add(New JObject From {{"account", New JObject From {{"acctNo", A("Number")}, {"acctCurrCd", A("Currency")}}}, {"assetsDetailByCurrencyList", ByCurrency}})
            Next
            Return Wrap(New JObject From {{"accountAssetDetailList", List}})
        End If
        If Path = "orders" Then
            Dim List As New JArray
            For Each N As String In Wanted
                Dim A As JObject = FindAccount(Site, N)
                If A Is Nothing Then Continue For
                For Each O As JObject In A("Orders")
                    List.Add(NBOrder(A, O))
                Next
            Next
            Return Wrap(New JObject From {{"orderList", List}})
        End If
        If Path = "stock-orders/validation" Then
            Dim SO As JObject = JObject.Parse(Body)("stockOrder")
            Dim A As JObject = FindAccount(Site, SO("acctNo").ToString)
            Dim Qty As Double
            If A Is Nothing OrElse Not Double.TryParse(SO("ordQty").ToString, Qty) OrElse Qty <= 0 Then Status = "400 Bad Request" : Return "{""messageList"":[{""msgId"":1,""message"":""Invalid order""}]}"
            Dim Msgs As New JArray
            Dim Price As Double = If(SO("limitPrice").Type = JTokenType.Null, 0, CDbl(SO("limitPrice")))
            If SO("operation").ToString = "BUY" AndAlso Qty * Price > CDbl(A("Cash")) Then
                Msgs.Add(New JObject From {{"msgId", 77050001}, {"msgTypeCd", "ERR"}, {"message", "The purchasing power is presently insufficient."}})
            ElseIf SO("operation").ToString = "SELL" AndAlso HeldQty(A, SiteSymbol(SO)) < Qty Then
                Msgs.Add(New JObject From {{"msgId", 77050002}, {"msgTypeCd", "ERR"}, {"message", "Insufficient quantity held."}})
            End If
            Return New JObject From {{"data", New JObject From {{"stockOrder", SO}}}, {"messageList", Msgs}}.ToString
        End If
        If Path = "stock-orders" And Method = "POST" Then
            Dim Sent As JObject = JObject.Parse(Body)
            Dim SO As JObject = If(TryCast(Sent("stockOrder"), JObject), Sent)
            Dim A As JObject = FindAccount(Site, SO("acctNo").ToString)
            If A Is Nothing Then Status = "400 Bad Request" : Return "{""messageList"":[{""msgId"":1,""message"":""Account not found""}]}"
            NextId += 1
            CType(A("Orders"), JArray).Add(New JObject From {{"Id", NextId.ToString}, {"Symbol", SiteSymbol(SO)}, {"Action", SO("operation")},
                {"Quantity", CDbl(SO("ordQty"))}, {"OrderType", If(SO("priceType").ToString = "MARKET", "MARKET", "LIMIT")},
                {"Price", If(SO("limitPrice").Type = JTokenType.Null, 0, CDbl(SO("limitPrice")))}, {"Duration", SO("expiry")}, {"Status", "OPEN"},
                {"ExpireDate", If(SO("expiryDt").Type = JTokenType.Null, Now.ToString("yyyy-MM-dd"), SO("expiryDt").ToString)},
                {"Created", Now.ToString("yyyy-MM-dd HH:mm:ss.fff")}, {"Updated", Now.ToString("yyyy-MM-dd HH:mm:ss.fff")}})
            Return New JObject From {{"status", New JObject From {{"statusCd", "Success"}}}, {"data", New JObject From {{"ordId", NextId.ToString}}}, {"messageList", New JArray}}.ToString
        End If
        If Path.StartsWith("stock-orders/") Then
            Dim Id As String = Path.Substring(13)
            For Each A As JObject In Site("Accounts")
                Dim O As JObject = FindOrder(A, Id)
                If O Is Nothing Then Continue For
                If Method <> "GET" AndAlso O("Status").ToString <> "OPEN" Then Return "{""messageList"":[{""msgId"":3,""message"":""The order is no longer open.""}]}"
                If Method = "DELETE" Then
                    O("Status") = "CANCELLED"
                    O("Updated") = Now.ToString("yyyy-MM-dd HH:mm:ss.fff")
                    Return "{}"
                End If
                ' A modify: the stockOrder sent (mode UPDATE) gives the order its new quantity, price and expiry.
                If Method = "PUT" Then
                    Dim SO As JObject = JObject.Parse(Body)("stockOrder")
                    O("Quantity") = CDbl(SO("ordQty"))
                    O("OrderType") = If(SO("priceType").ToString = "MARKET", "MARKET", "LIMIT")
                    O("Price") = If(SO("limitPrice").Type = JTokenType.Null, 0, CDbl(SO("limitPrice")))
                    O("Duration") = SO("expiry")
                    If SO("expiryDt").Type <> JTokenType.Null Then O("ExpireDate") = SO("expiryDt").ToString
                    O("Updated") = Now.ToString("yyyy-MM-dd HH:mm:ss.fff")
                    Return New JObject From {{"status", New JObject From {{"statusMsg", "Order modified successfully."}, {"statusCd", "Success"}}}, {"mode", "UPDATE"}, {"messageList", New JArray}}.ToString
                End If
                Return Wrap(New JObject From {{"stockOrder", NBOrder(A, O)}})
            Next
        End If
        Status = "404 Not Found"
        Return "{""messageList"":[{""msgId"":2,""message"":""Not found""}]}"
    End Function

    Function Wrap(D As JObject) As String
        Return New JObject From {{"data", D}}.ToString(Newtonsoft.Json.Formatting.None)
    End Function

    ' "SU.TO" is symbolCd SU in CAD; "AAPL" is symbolCd AAPL in USD.
    Function SiteSymbol(SO As JObject) As String
        Dim MS As JToken = SO("finInstrument")("marketSymbol")
        Return MS("symbolCd").ToString & If(MS("symbolCurrCd").ToString = "CAD", ".TO", "")
    End Function

    Function MarketSymbol(Symbol As String) As JObject
        Dim CA As Boolean = Symbol.EndsWith(".TO")
        Return New JObject From {{"symbolCd", If(CA, Symbol.Substring(0, Symbol.Length - 3), Symbol)}, {"symbolCurrCd", If(CA, "CAD", "USD")}}
    End Function

    Function HeldQty(A As JObject, Symbol As String) As Double
        For Each P As JObject In A("Positions")
            If P("Symbol").ToString = Symbol Then Return CDbl(P("Quantity"))
        Next
        Return 0
    End Function

    Function CurrencyBlock(A As JObject, Own As Boolean) As JObject
        Dim Positions As New JArray
        Dim MV As Double = 0, Cost As Double = 0
        If Own Then
            For Each P As JObject In A("Positions")
                Dim Q As Double = CDbl(P("Quantity"))
                MV += Q * CDbl(P("Price"))
                Cost += Q * CDbl(P("AvgCost"))
                Positions.Add(New JObject From {{"quantity", Q}, {"pendingQty", 0},
                    {"finInstrument", New JObject From {{"finInstrumentId", P("Symbol")}, {"displayDesc", P("Description")}, {"finInstrumentTypeCd", "STOCK"}, {"marketSymbol", MarketSymbol(P("Symbol").ToString)}}},
                    {"positionEval", New JObject From {{"costAmt", Q * CDbl(P("AvgCost"))}, {"avgCostPrice", P("AvgCost")}, {"evalPrice", P("Price")}, {"marketValueAmt", Q * CDbl(P("Price"))}}},
                    {"tradeAccess", New JObject From {{"buyAllowed", True}, {"sellAllowed", True}}}})
            Next
        End If
        Dim Cash As Double = If(Own, CDbl(A("Cash")), 0)
        Return New JObject From {{"totalValue", Cash + MV}, {"cashAmt", Cash}, {"marginAmt", If(Own, CDbl(A("BuyingPower")), 0)},
            {"positionEvalSummary", New JObject From {{"marketValueAmt", MV}, {"costAmt", Cost}}}, {"positionList", Positions}}
    End Function

    Function NBOrder(A As JObject, O As JObject) As JObject
        Return New JObject From {{"ordId", O("Id")}, {"operation", O("Action")}, {"account", New JObject From {{"acctNo", A("Number")}}},
            {"totalQuantity", O("Quantity")}, {"execQty", 0}, {"ordQty", O("Quantity")}, {"priceType", If(O("OrderType").ToString = "LIMIT", "SPECIFIC", "MARKET")},
            {"specificPrice", O("Price")}, {"avgExecPrice", 0}, {"ordEntryDt", If(O("Created"), "")}, {"ordExpDt", If(O("ExpireDate"), "")},
            {"statusComb", If(O("Status").ToString = "OPEN", "OUVERT", "ANNULE")},
            {"finInstrument", New JObject From {{"displayDesc", O("Symbol")}, {"finInstrumentTypeCd", "STOCK"}, {"marketSymbol", MarketSymbol(O("Symbol").ToString)}}},
            {"comissionAmt", 0}, {"updDt", If(O("Updated"), "")}}
    End Function
End Module
