' Places, modifies and cancels stock orders through the NB broker's web API, then re-reads the
' account's orders and holdings so the program's view catches up. A new order takes two POSTs.
' First a validation request is built from a JSON template, and its messages are screened for
' refusal or for a user confirmation. Then the real order is posted, built from
' BK.Template_NewOrder_SetOrder plus data from the validation reply. Modify is one PUT through
' BrokerRequest; cancel GETs the order and, if that answered, DELETEs it. The hand-built requests
' share MyHttpClient_C, clearing and refilling its default headers before each send, and store
' replies and returned cookies back on the broker object BK.
Imports ElleTo.PublicVar_C
Imports System.Net.Http
Imports System.Security.Cryptography
Imports System.Web
Imports Microsoft.VisualBasic.Logging
Imports System.IO
Imports Microsoft.Web.WebView2.Core
Imports System.Net
Imports Newtonsoft.Json.Linq
Imports System.Text
Imports System.Drawing.Text
Imports System.Timers
Imports System.Net.WebRequestMethods
Imports Newtonsoft

Module Broker_NB_OrderProcess

    ''' <summary>
    ''' Sends the modification, reports the answer text tagged with this step's name, then re-reads
    ''' the order list of the order's account so the new quantity or price shows up. ShowErrorMsg
    ''' runs whether or not the change took, because the text itself ends in "Been Modified!" or
    ''' "Modify Failed!".
    ''' </summary>
    Public Sub PlaceModifyOrderNB(ByRef ModifyOrder As Class_Order)

        Dim MyRst As String = ""
        MyRst = PlaceModifyOrderNB_Http(ModifyOrder)
        ShowErrorMsg(MyRst & " In PlaceModifyOrderNB(Modify Order)")
        ' The status refresh runs even when the modify failed, so the display reflects what the
        ' broker actually holds.
        Call GetAccountOrderStatus_Http_NB(ModifyOrder.AccountName)

    End Sub
    ''' <summary>
    ''' Sends the order's new quantity, price and expiry to its address under stock-orders as the
    ''' stockOrder of a new order (with its ordId, mode UPDATE) and returns what NB answered.
    ''' </summary>
    Public Function PlaceModifyOrderNB_Http(ByRef ModifyOrder As Class_Order) As String
        Dim BK As Class_Broker = C_NB.BK
        Dim MySymbol As String = ModifyOrder.Symbol
        ' Symbols may carry a "CA." or "US." prefix; either is cut off for symbolCd, and only
        ' "CA." selects CAD and CAN. For example "CA.XYZ" is sent as XYZ/CAD/CAN, while "XYZ" with
        ' no prefix goes out unchanged as USD/USA.
        Dim IsCA As Boolean = Microsoft.VisualBasic.Left(MySymbol, 3) = "CA."
        If IsCA Or Microsoft.VisualBasic.Left(MySymbol, 3) = "US." Then MySymbol = Mid(MySymbol, 4)
        ' Market is recognised as "MKT" or "MARKET" in any letter case; every other order type is
        ' sent as a SPECIFIC-priced order at OrderPrice.
        Dim IsMarket As Boolean = ModifyOrder.OrderType.ToUpper = "MKT" Or ModifyOrder.OrderType.ToUpper = "MARKET"
        ' As for a new order: DAY stays DAY, any other duration is good till BK's expiry date; a
        ' market order is for the day.
        Dim Expiry As String = If(IsMarket Or ModifyOrder.Duration.ToUpper = "DAY", "DAY", "DATE")
        ' expiryDt is filled only for DATE expiries, and stopLimitPrice is sent as null. CDbl
        ' turns OrderPrice into a JSON number, so a price it cannot convert raises an exception
        ' here, before anything is sent.
        Dim StockOrder As New JObject From {
            {"ordId", ModifyOrder.OrderIdBroker}, {"acctNo", ModifyOrder.AccountNum}, {"operation", ModifyOrder.OrderAction.ToUpper},
            {"ordQty", ModifyOrder.QtyOrder}, {"expiry", Expiry}, {"expiryDt", If(Expiry = "DATE", BK.MaxExpireDate_CA.ToString("yyyy-MM-dd"), Nothing)},
            {"restriction", "NONE"}, {"phone", BK.MyPhoneNum},
            {"finInstrument", New JObject From {{"marketSymbol", New JObject From {{"symbolCd", MySymbol}, {"symbolCurrCd", If(IsCA, "CAD", "USD")}, {"symbolCntryCd", If(IsCA, "CAN", "USA")}}}, {"finInstrumentTypeCd", "STOCK"}}},
            {"limitPrice", If(IsMarket, Nothing, New JValue(CDbl(ModifyOrder.OrderPrice)))}, {"priceType", If(IsMarket, "MARKET", "SPECIFIC")}, {"stopLimitPrice", Nothing}}
        ' The broker's order id appears both in the URL path and as ordId inside the body.
        Dim MyUrl As String = My.Settings.BrokerSite_NB_Api & "/orion-api/v1/1/stock-orders/" & ModifyOrder.OrderIdBroker
        ' The body is serialised without indentation. The reply lands in BK.HttpRspStr_Order,
        ' which the new-order path also writes, so it holds whichever reply came last. The check
        ' below treats any reply not starting with "{" (empty text or an error page) as a failure
        ' without parsing, so JObject.Parse is only reached with object-looking text.
        BK.HttpRspStr_Order = BrokerRequest(BK, MyUrl, "PUT", New JObject From {{"stockOrder", StockOrder}, {"mode", "UPDATE"}}.ToString(Json.Formatting.None))
        ' {"status":{"statusMsg":"Order modified successfully.","statusCd":"Success"},"mode":"UPDATE","messageList":[...]}
        If Not BK.HttpRspStr_Order.StartsWith("{") Then Return "OrderId:" & ModifyOrder.OrderIdBroker & " Modify Failed!"
        Dim ro As JObject = JObject.Parse(BK.HttpRspStr_Order)
        ' Success requires status.statusCd to be exactly "Success"; a reply without a status
        ' object yields Nothing through ?. and reads as "Modify Failed!".
        Dim my_Msg As String = "OrderId:" & ModifyOrder.OrderIdBroker & If(ro.SelectToken("status.statusCd")?.ToString = "Success", " Been Modified!", " Modify Failed!")
        ' A missing messageList becomes an empty JArray, so the loop simply adds nothing. Each
        ' message is appended on its own line, e.g. "OrderId:123 Been Modified!" followed by one
        ' line per broker note.
        For Each Msg As JToken In If(ro.Item("messageList"), New JArray)
            my_Msg = my_Msg & vbCrLf & Msg.Item("message").ToString
        Next
        Return my_Msg
    End Function
    ''' <summary>
    ''' Marks the order "CancelOrderSent" and publishes that through OrderHasChanged before any
    ''' network call, so the pending state is visible at once. It then derives the account number by
    ''' dropping "NB_" from the account name, e.g. "NB_12345" becomes "12345".
    ''' </summary>
    Public Sub PlaceCancelOrder_NB(ByRef ToCancelOrder As Class_Order, ByRef BK As Class_Broker)


        ToCancelOrder.OrderStatus = "CancelOrderSent"
        C_NB.OrderHasChanged(ToCancelOrder)

        ToCancelOrder.AccountNum = ToCancelOrder.AccountName.Replace("NB_", "")
        If IsNothing(ToCancelOrder.AccountNum) Then
            ToCancelOrder.AccountNum = ""
        End If
        ' PlaceCancelOrderNB_Http is an Async Sub, so this call returns at its first Await; the
        ' cancel outcome is reported later by that method, not to this caller.
        PlaceCancelOrderNB_Http(ToCancelOrder)

    End Sub


    ''' <summary>
    ''' Async Sub, so callers cannot await it and control goes back to them at the first Await.
    ''' Exceptions inside the Try end in one generic message. An Exit Sub anywhere in the Try also
    ''' skips the status and holding refreshes at the end.
    ''' </summary>
    Public Async Sub PlaceNewOrder_NB(NewOrder As Class_Order)

        Dim my_Msg As String = ""
        Dim my_Msg2 As String = ""
        Dim BK As Class_Broker = C_NB.BK
        Dim OrderPrice As String = ""
        Dim OrderPriceType As String = ""

        Try


            ' The status is set here and published by OrderHasChanged below, before validation, so
            ' the order shows as sent even if a later step stops it.
            NewOrder.OrderStatus = "OpenOrderSent"

            Dim mySymbol As String = NewOrder.Symbol
            ' Only an empty ExChange is inferred from the symbol prefix here; an unprefixed symbol
            ' is left for the fallback further down.
            If NewOrder.ExChange = "" Then
                If mySymbol.Substring(0, 3) = "CA." Then
                    NewOrder.ExChange = "CA"

                ElseIf mySymbol.Substring(0, 3) = "US." Then
                    NewOrder.ExChange = "US"
                Else

                End If

            End If

            C_NB.OrderHasChanged(NewOrder)
            ' Country and currency start as USA/USD and are switched to CAN/CAD only on the CA
            ' paths below.
            Dim MySymbol_ExtPart As String = ""
            Dim MyCountry As String = "USA"
            Dim MyCurrency As String = "USD"
            Dim myOrder As Class_Order = NewOrder

            ' The broker account number is the account name without its "NB_" prefix; it fills the
            ' acctNo field of the validation body.
            myOrder.AccountNum = Replace(myOrder.AccountName, "NB_", "")
            ' When ExChange is already known, its own prefix is removed with Replace. Otherwise
            ' the prefix decides: "CA." gives CA, "US." gives US, and anything else is taken whole
            ' as a US symbol, e.g. "ABC" becomes symbol ABC on ExChange US.
            If myOrder.ExChange = "CA" Then
                MySymbol_ExtPart = Replace(myOrder.Symbol, "CA.", "")
                MyCountry = "CAN"
                MyCurrency = "CAD"

            ElseIf myOrder.ExChange = "US" Then
                MySymbol_ExtPart = Replace(myOrder.Symbol, "US.", "")
                MyCountry = "USA"
                MyCurrency = "USD"
            Else


                If Microsoft.VisualBasic.Left(mySymbol, 3) = "CA." Then
                    MySymbol_ExtPart = Mid(mySymbol, 4)
                    NewOrder.ExChange = "CA"
                    MyCountry = "CAN"
                    MyCurrency = "CAD"

                ElseIf Microsoft.VisualBasic.Left(mySymbol, 3) = "US." Then
                    MySymbol_ExtPart = Mid(mySymbol, 4)
                    NewOrder.ExChange = "US"
                    MyCountry = "USA"
                    MyCurrency = "USD"

                Else
                    MySymbol_ExtPart = mySymbol
                    NewOrder.ExChange = "US"
                    MyCountry = "USA"
                    MyCurrency = "USD"


                End If

            End If

            myOrder = Nothing

            ' The account must be loaded in C_NB.AccountList_BK. If it is not, the user gets a
            ' message box and the order stays "OpenOrderSent" with nothing sent.
            If Not (C_NB.AccountList_BK.Contains(NewOrder.AccountName)) Then
                MessageBox.Show("Account Not Found!")
                Exit Sub
            Else

                Dim MyActObj As Class_Account = C_NB.AccountList_BK(NewOrder.AccountName)
                Dim MyAccountID As String = MyActObj.AccountID
                Dim myOrder2 As Class_Order = NewOrder


                ' GTC and GTD both map to the broker's DATE expiry, DAY stays DAY, and other
                ' values are left as given. The validation body's expiry below follows the order
                ' type, not this field.
                If NewOrder.Duration.ToUpper = "GTC" Then
                    NewOrder.Duration = "DATE"
                ElseIf NewOrder.Duration.ToUpper = "DAY" Then
                    NewOrder.Duration = "DAY"
                ElseIf NewOrder.Duration.ToUpper = "GTD" Then
                    NewOrder.Duration = "DATE"
                Else

                End If

                ' "LIMIT" or "LMT" in any case (the accounts page's order panel gives "Limit") sets
                ' the specific price and the default expiry.
                If NewOrder.OrderType.ToUpper = "LMT" Then
                    NewOrder.OrderType = "LIMIT"
                End If

                ' Limit orders send price type SPECIFIC with OrderPrice as text and default their
                ' expiry date to BK.MaxExpireDate_CA when none is set. Market orders send the
                ' literal text null, so after substitution the JSON reads "limitPrice":null. Stop
                ' orders set neither value.
                If myOrder2.OrderType.ToUpper = "LIMIT" Then
                    OrderPriceType = "SPECIFIC"
                    OrderPrice = myOrder2.OrderPrice
                    If IsNothing(myOrder2.OrderExpireDate) Then
                        myOrder2.OrderExpireDate = BK.MaxExpireDate_CA.ToString("yyyy-MM-dd")
                    End If
                ElseIf myOrder2.OrderType.ToUpper = "MKT" Or myOrder2.OrderType.ToUpper = "MARKET" Then
                    OrderPriceType = "MARKET"
                    OrderPrice = "null"

                ElseIf myOrder2.OrderType.ToUpper = "STOP" Or myOrder2.OrderType.ToUpper = "STP" Then

                End If

                myOrder2 = Nothing

                '---------- PlaceOrder Validation

                Dim MyUrl_Validation As String = My.Settings.BrokerSite_NB_Api & "/orion-api/v1/1/stock-orders/validation"
                Dim myOrder3 As Class_Order = NewOrder

                ' Action and type are upper-cased so the action replaces the template's "BUY"
                ' token in broker form, e.g. "sell" becomes "SELL", and the type tests below can
                ' compare against "LIMIT".
                myOrder3.OrderAction = myOrder3.OrderAction.ToUpper
                myOrder3.OrderType = myOrder3.OrderType.ToUpper
                myOrder3.AccountNum = Replace(myOrder3.AccountName, "NB_", "")

                Dim Template_NewOrder_Validation As String = ""
                ' The validation body comes from BK.Template_NewOrder_Validation when that holds
                ' text. Otherwise it comes from the built-in sample, written as an XML literal so
                ' its quotes need no escaping; CStr on the XElement returns its text content.
                If Not IsNothing(BK.Template_NewOrder_Validation) AndAlso BK.Template_NewOrder_Validation.Length <> 0 Then
                    Template_NewOrder_Validation = BK.Template_NewOrder_Validation
                Else

                    Dim X3 As XElement = <s> {"stockOrder":{"ordId":null,"acctNo":"AccountNum","operation":"BUY","ordQty":"120000","expiry":"DATE","expiryDt":"2021-09-16","restriction":"NONE","phone":"000-000-0000","finInstrument":{"marketSymbol":{"symbolCd":"DSM","symbolCurrCd":"CAD","symbolCntryCd":"CAN"},"finInstrumentTypeCd":"STOCK"},"limitPrice":0.02,"priceType":"SPECIFIC","stopLimitPrice":null},"mode":"INSERT"}   </s>
                    Template_NewOrder_Validation = CStr(X3)
                End If

                ' Each Replace swaps a sample value in the template for the real one, and it
                ' replaces every occurrence in the text. For example, SELL of 500 of "CA.ABC"
                ' yields "operation":"SELL","ordQty":"500" and "symbolCd":"ABC", with ordQty
                ' staying a quoted string as in the sample.
                Template_NewOrder_Validation = Replace(Template_NewOrder_Validation, "AccountNum", myOrder3.AccountNum)
                Template_NewOrder_Validation = Replace(Template_NewOrder_Validation, "BUY", myOrder3.OrderAction)
                Template_NewOrder_Validation = Replace(Template_NewOrder_Validation, "120000", myOrder3.QtyOrder)
                Template_NewOrder_Validation = Replace(Template_NewOrder_Validation, "DSM", MySymbol_ExtPart)
                ' The sample is Canadian, so a US order rewrites currency and country to USD/USA,
                ' while CA keeps the sample's values.
                If myOrder3.ExChange = "US" Then
                    Template_NewOrder_Validation = Replace(Template_NewOrder_Validation, "CAD", "USD")
                    Template_NewOrder_Validation = Replace(Template_NewOrder_Validation, "CAN", "USA")
                ElseIf myOrder3.ExChange = "CA" Then

                End If

                ' Substring(0, 10) keeps only the date part of OrderExpireDate, so a value like a
                ' full timestamp still fits the yyyy-MM-dd field. Market orders turn expiry DATE
                ' into DAY, and the quoted sample date becomes null, giving "expiryDt":null.
                If myOrder3.OrderType = "LIMIT" Then
                    Template_NewOrder_Validation = Replace(Template_NewOrder_Validation, "2021-09-16", myOrder3.OrderExpireDate.Substring(0, 10))

                ElseIf myOrder3.OrderType.ToUpper = "MKT" Or myOrder3.OrderType.ToUpper = "MARKET" Then
                    Template_NewOrder_Validation = Replace(Template_NewOrder_Validation, "DATE", "DAY")
                    Template_NewOrder_Validation = Replace(Template_NewOrder_Validation, """2021-09-16""", "null")
                ElseIf myOrder3.OrderType.ToUpper = "STOP" Or myOrder3.OrderType.ToUpper = "STP" Then

                End If
                ' With OrderPriceType and OrderPrice from above, a limit at 1.25 gives
                ' "priceType":"SPECIFIC","limitPrice":1.25, and a market order gives
                ' "priceType":"MARKET","limitPrice":null.
                Template_NewOrder_Validation = Replace(Template_NewOrder_Validation, "SPECIFIC", OrderPriceType)
                Template_NewOrder_Validation = Replace(Template_NewOrder_Validation, "0.02", OrderPrice)

                myOrder3 = Nothing

                If Not IsNothing(Template_NewOrder_Validation) Then

                    ' These are the default headers of the shared client, so they are cleared and
                    ' refilled before every send and apply to any request made on MyHttpClient_C
                    ' until the next refill. They mirror a browser's fetch headers and carry the
                    ' session's bearer token and cookie string from BK.
                    Dim headers = MyHttpClient_C.DefaultRequestHeaders
                    headers.Clear()

                    headers.Add("Connection", "keep-alive")
                    headers.Add("Accept", "application/json, text/plain, */*")
                    headers.Add("Accept-Encoding", "gzip, deflate, br")
                    headers.Add("Accept-Language", "en-US,en;q=0.9,zh-CN;q=0.8,zh;q=0.7")
                    headers.Add("Referer", "https://client.bnc.ca/")
                    headers.Add("Origin", "https://client.bnc.ca")
                    headers.Add("Nbfg-Api-Lang", "en")

                    ' The sec-ch-ua value contains double quotes, so it is written as an XML
                    ' literal and read back with CStr.
                    Dim X1 As XElement = <s>"Not_A Brand";v="99", "Microsoft Edge";v="109", "Chromium";v="109"</s>
                    Dim sec_ch_ua = CStr(X1)

                    headers.Add("sec-ch-ua", sec_ch_ua)
                    headers.Add("sec-ch-ua-mobile", "?0")
                    headers.Add("sec-ch-ua-platform", "Windows")
                    headers.Add("sec-fetch-dest", "empty")
                    headers.Add("sec-fetch-mode", "cors")
                    headers.Add("sec-fetch-site", "same-site")

                    headers.Add("x-client-hash", cfg.NBDB_X_Client_Hash)
                    headers.Add("x-client-version", cfg.NBDB_X_Client_Version)
                    headers.Add("UserAgent", cfg.NBDB_User_Agent)
                    ' Each request gets a fresh id from GetCorrelationID_Random.
                    headers.Add("x-request-id", SharedFunctions.GetCorrelationID_Random)
                    headers.Add("authorization", "Bearer " & BK.Token_Auth)
                    headers.Add("Cookie", BK.CookieStr)

                    headers = Nothing

                    Dim httpconent = New StringContent(Template_NewOrder_Validation, System.Text.Encoding.UTF8, "application/json")

                    ' HttpReqMessage_C is shared state; a new message is created for each send and
                    ' asks for HTTP version 2.0.
                    HttpReqMessage_C = New HttpRequestMessage

                    With HttpReqMessage_C
                        .Method = HttpMethod.Post
                        .Version = Version.Parse("2.0")
                        .Content = httpconent
                        .RequestUri = New Uri(MyUrl_Validation)
                    End With

                    ' The HTTP status code is not checked; the body is read and judged by its text
                    ' whatever the status.
                    Dim MyResponseMessage As HttpResponseMessage = Await MyHttpClient_C.SendAsync(HttpReqMessage_C)

                    Dim MyResponseString As String = Await MyResponseMessage.Content.ReadAsStringAsync

                    '------------ To handle the cookie sync

                    Call WebFunctions_C.GetCookieFromHeaders(MyResponseMessage, BK.CookieCollection, BK.Domain, BK.CookieStr)

                    ' After the cookie merge above, the raw validation reply is kept in
                    ' BK.HttpRspStr_Order, where it is parsed below.
                    BK.HttpRspStr_Order = MyResponseString ' The returned string has constains of quote

                    ' An empty reply, or one whose text contains "Unauthorized", hands over to
                    ' ProcessError_NBDB and stops before any order is posted.
                    If MyResponseString.Length <= 0 Or InStr(MyResponseString, "Unauthorized") > 0 Then

                        Call ProcessError_NBDB()
                        Exit Sub
                    End If

                    Dim NewOrderId As String = BK.HttpRspStr_Order


                    ' Text that is not a JSON object raises an exception here, which lands in the
                    ' Catch.
                    Dim ro As JObject = JObject.Parse(BK.HttpRspStr_Order)
                    ' {"status":{"statusMsg":"Order modified successfully.","statusCd":"Success"},"mode":"UPDATE","messageList":[{"msgId":77060169,"msgTypeCd":"MSG","message":"The stock has been timely trading. The transaction is expected to be completed in the next 30 minutes."},{"msgId":77050593,"msgTypeCd":"MSG","message":"The last stock purchase is not settled yet. The current purchase order consumes funds that are not settled."}],"remark":null,"externalOrderNo":null}
                    Dim MyValReturn(10) As String
                    ' Each messageList entry's msgId and message are copied into parallel arrays
                    ' indexed 0 to 10, and the messages are joined with line breaks. The early
                    ' Exit For fires on the last index, where the loop would end anyway.
                    Dim MyValReturnMsg(10) As String
                    my_Msg = ""
                    If Not IsNothing(ro.Item("messageList")) Then
                        For i1 = 0 To ro.Item("messageList").Count - 1
                            MyValReturn(i1) = ro.Item("messageList")(i1).Item("msgId")
                            MyValReturnMsg(i1) = ro.Item("messageList")(i1).Item("message")
                            my_Msg = my_Msg & vbCrLf & MyValReturnMsg(i1)
                            If i1 >= ro.Item("messageList").Count - 1 Then
                                Exit For
                            End If
                        Next
                        ' Trim removes the line break added before the first message.
                        my_Msg = my_Msg.Trim
                        Dim MyMsg As String = ""
                        ' The InStr calls are case-insensitive (CompareMethod.Text). Insufficient
                        ' purchasing power or quantity gives "Order Not Sent!", and the method
                        ' stops. A currency conversion note or an uncomputable buying power gives
                        ' "Need To Confirm!", which asks the user. Any other text gives "Order
                        ' Been Sent!", and the order goes ahead.
                        If my_Msg.Length > 0 Then
                            If InStr(my_Msg, "The purchasing power is presently insufficient", CompareMethod.Text) > 0 _
                                Or InStr(my_Msg, "Insufficient quantity held", CompareMethod.Text) > 0 Then
                                MyMsg = "Order Not Sent!"
                            ElseIf InStr(my_Msg, "currency conversion", CompareMethod.Text) > 0 _
                                Or InStr(my_Msg, "not possible to calculate the buying power of this order", CompareMethod.Text) > 0 Then
                                MyMsg = "Need To Confirm!"
                            Else
                                MyMsg = "Order Been Sent!"
                            End If
                            my_Msg = my_Msg & "  " & MyMsg
                            ' Refusals and plain warnings go to ShowErrorMsg; the confirm case
                            ' shows its text in the dialog instead, so it is not reported twice.
                            ' Both SendFrom branches report in the same way.
                            If MyMsg <> "Need To Confirm!" Then
                                If NewOrder.SendFrom = "Atom" Then
                                    ShowErrorMsg(my_Msg & " In PlaceNewOrderNB(Order Validation)")
                                Else
                                    ShowErrorMsg(my_Msg & " In PlaceNewOrderNB(Order Validation)")

                                End If
                            End If

                            If MyMsg = "Order Not Sent!" Then
                                Exit Sub
                            End If

                            If MyMsg = "Need To Confirm!" Then
                                ' The caption asks the user to confirm continuing with the order.
                                ' ServiceNotification shows the box even with no active window,
                                ' and only Yes lets the order go on; No or Cancel ends the method.
                                Dim MyAnswer As Integer = MessageBox.Show(my_Msg, "请确认继续下单吗？", MessageBoxButtons.YesNoCancel, MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button1, MessageBoxOptions.ServiceNotification)
                                If Not MyAnswer = DialogResult.Yes Then
                                    Exit Sub
                                End If
                            End If
                        End If

                    End If

                    '-------------------------------

                    Dim MyUrl As String = My.Settings.BrokerSite_NB_Api & "/orion-api/v1/1/stock-orders"
                    ' From here the real order body is assembled, with the validation reply's
                    ' stockOrder providing the broker-computed fields.
                    Dim myOrder1 As Class_Order = NewOrder


                    ' Description receives the whole data.stockOrder object as JSON text, not a
                    ' display name. A reply without data.stockOrder raises an exception here,
                    ' ending in the Catch.
                    myOrder1.Description = ro.Item("data").Item("stockOrder").ToString


                    ' This is the sample stockOrder text expected verbatim inside
                    ' BK.Template_NewOrder_SetOrder. Replace swaps it for the validated
                    ' stockOrder, so the order carries the broker's own commission and
                    ' ability-to-buy figures. If the saved template does not contain exactly this
                    ' text, it is sent unchanged.
                    Dim X4 As XElement = <s>{"phone":"PhoneNum","expiryDt":"2021-09-16","ordCalculatedCommission":[{"calculatedCommissionTypeCd":"TRX","commissionAmt":0}],"acctNo":"AccountNum","commissionTypeCd":"REGULAR","finInstrument":{"displayDesc":"DEEP-SOUTH RESOURCES INC","marketSymbol":{"symbolCntryCd":"CAN","symbolCurrCd":"CAD","symbolCd":"DSM","symbolKey":"CAN;DSM"}},"operation":"BUY","ordQty":120000,"priceType":"SPECIFIC","expiry":"DATE","restriction":"NONE","limitPrice":0.02,"minimumQuantity":0,"prevOrderQuantity":0,"ordNotes":[],"orderAbilityToBuyDate":"2021-09-03T12:05:49.623-04:00","abilityToBuy":7114.87,"commission":{"tradeGrossAmt":2400,"tradeNetAmt":2400,"tradeQty":120000,"tradePrice":0.02,"gridMinimumAmt":0},"insiderIndicator":"0","significantShareholderIndicator":"0"}</s>
                    Dim pat = CStr(X4)

                    Template_NewOrder_Validation = Replace(BK.Template_NewOrder_SetOrder, pat, myOrder1.Description)

                    ' The template's quoted placeholder id is replaced with the quoted msgIds from
                    ' validation, comma-separated. For example, two messages with ids 11 and 22
                    ' give "11","22", and no messageList gives an empty string.
                    Dim val77050593 As String = ""
                    If Not IsNothing(ro.Item("messageList")) Then
                        For i1 = 0 To ro.Item("messageList").Count - 1
                            If i1 = 0 Then
                                val77050593 = """" & MyValReturn(i1) & """"
                            Else
                                val77050593 = val77050593 & ",""" & MyValReturn(i1) & """"
                            End If

                            If i1 >= ro.Item("messageList").Count - 1 Then
                                Exit For
                            End If
                        Next
                    Else
                        val77050593 = ""
                    End If

                    Template_NewOrder_Validation = Replace(Template_NewOrder_Validation, """77050593""", val77050593)

                    ' Every line break and every space is removed, so the JSON spliced in from the
                    ' reply's indented ToString becomes one compact line.
                    Template_NewOrder_Validation = Replace(Replace(Template_NewOrder_Validation, "" & vbCrLf & "", ""), " ", "")

                    iiii = 1

                    myOrder1 = Nothing

                    '---------------------------

                    Dim headers2 = MyHttpClient_C.DefaultRequestHeaders
                    ' The headers are rebuilt with a new request id. The cookies returned by
                    ' validation have already been merged into BK.CookieStr, so this request sends
                    ' them.
                    headers2.Clear()

                    headers2.Add("Connection", "keep-alive")
                    headers2.Add("Accept", "application/json, text/plain, */*")
                    headers2.Add("Accept-Encoding", "gzip, deflate, br")
                    headers2.Add("Accept-Language", "en-US,en;q=0.9,zh-CN;q=0.8,zh;q=0.7")
                    headers2.Add("Referer", "https://client.bnc.ca/")
                    headers2.Add("Origin", "https://client.bnc.ca")
                    headers2.Add("Nbfg-Api-Lang", "en")

                    Dim X12 As XElement = <s>"Not_A Brand";v="99", "Microsoft Edge";v="109", "Chromium";v="109"</s>
                    Dim sec_ch_ua2 = CStr(X12)

                    headers2.Add("sec-ch-ua", sec_ch_ua2)
                    headers2.Add("sec-ch-ua-mobile", "?0")
                    headers2.Add("sec-ch-ua-platform", "Windows")
                    headers2.Add("sec-fetch-dest", "empty")
                    headers2.Add("sec-fetch-mode", "cors")
                    headers2.Add("sec-fetch-site", "same-site")

                    headers2.Add("x-client-hash", cfg.NBDB_X_Client_Hash)
                    headers2.Add("x-client-version", cfg.NBDB_X_Client_Version)
                    headers2.Add("UserAgent", cfg.NBDB_User_Agent)
                    headers2.Add("x-request-id", SharedFunctions.GetCorrelationID_Random)
                    headers2.Add("authorization", "Bearer " & BK.Token_Auth)
                    headers2.Add("Cookie", BK.CookieStr)

                    headers2 = Nothing

                    Dim httpconent2 = New StringContent(Template_NewOrder_Validation, System.Text.Encoding.UTF8, "application/json")

                    HttpReqMessage_C = New HttpRequestMessage

                    With HttpReqMessage_C
                        .Method = HttpMethod.Post
                        .Version = Version.Parse("2.0")
                        .Content = httpconent2
                        .RequestUri = New Uri(MyUrl)
                    End With

                    ' The body goes to the stock-orders collection itself, not to the validation
                    ' path.
                    Dim MyResponseMessage2 As HttpResponseMessage = Await MyHttpClient_C.SendAsync(HttpReqMessage_C)

                    Dim MyResponseString2 As String = Await MyResponseMessage2.Content.ReadAsStringAsync

                    '------------ To handle the cookie sync

                    Call WebFunctions_C.GetCookieFromHeaders(MyResponseMessage2, BK.CookieCollection, BK.Domain, BK.CookieStr)

                    ' The reply overwrites the validation text in BK.HttpRspStr_Order. An empty
                    ' reply shows a failure box and exits, skipping the refreshes at the end.
                    BK.HttpRspStr_Order = MyResponseString2
                    If BK.HttpRspStr_Order.Length > 0 Then
                        Dim myR As JObject = JObject.Parse(BK.HttpRspStr_Order)

                        ' The send step's messages are gathered the same way as validation's,
                        ' reusing the same arrays.
                        If Not IsNothing(myR.Item("messageList")) Then
                            my_Msg2 = ""
                            For i1 = 0 To myR.Item("messageList").Count - 1
                                MyValReturn(i1) = myR.Item("messageList")(i1).Item("msgId")
                                MyValReturnMsg(i1) = myR.Item("messageList")(i1).Item("message")
                                my_Msg2 = my_Msg2 & vbCrLf & MyValReturnMsg(i1)
                                If i1 >= myR.Item("messageList").Count - 1 Then
                                    Exit For
                                End If
                            Next
                            my_Msg2 = my_Msg2.Trim

                            ' Messages are shown only when there are some and they differ from the
                            ' validation text, so identical notes are not reported twice.
                            If my_Msg2.Length > 0 And my_Msg2 <> my_Msg Then
                                If NewOrder.SendFrom = "Atom" Then
                                    ShowErrorMsg(my_Msg2 & " In PlaceNewOrderNB(Send Order)")
                                Else
                                    ShowErrorMsg(my_Msg2 & " In PlaceNewOrderNB(Send Order)")
                                End If
                            End If

                        End If


                    Else
                        MessageBox.Show("Order sent to excute failed!")
                        Exit Sub
                    End If
                Else
                    Exit Sub
                End If
            End If

        Catch ex As Exception
            ' my_Msg2 holds the send step's messages if the failure came after that point, and is
            ' empty otherwise.
            ShowErrorMsg("There is a problem when place an order! " & my_Msg2 & " In PlaceNewOrderNB(Send Order)")
        End Try

        ' Each wait is 100 times a random MyRndSleep.Next value (30 to 39 here, e.g. 35 gives
        ' 3500). Orders are then re-read, holdings reloaded, and both repeated after further
        ' random waits, so a fill arriving shortly after placement is still picked up.
        Delay(MyRndSleep.Next(30, 40) * 100)

        Call GetAccountOrderStatus_Http_NB(NewOrder.AccountName)

        Delay(MyRndSleep.Next(20, 40) * 100)

        Call GetAccountHolding_All_NB()

        Delay(MyRndSleep.Next(30, 50) * 100)


        Call GetAccountOrderStatus_Http_NB(NewOrder.AccountName)

        Delay(MyRndSleep.Next(20, 40) * 100)

        Call GetAccountHolding_All_NB()

    End Sub

    ''' <summary>
    ''' Async Sub placing a new order like PlaceNewOrder_NB, with three differences. The validation
    ''' body starts from BK.Template_NewOrder_Validation. Any of three refusal phrases stops the
    ''' order with no confirmation dialog. The order body is built by replacing individual sample
    ''' fields in BK.Template_NewOrder_SetOrder rather than splicing in the whole validated
    ''' stockOrder. An unknown account ends it silently, and it refreshes orders and holdings once
    ''' at the end.
    ''' </summary>
    Public Async Sub PlaceNewOrder_NB_Old(NewOrder As Class_Order)

        Dim my_Msg As String = ""
        Dim my_Msg2 As String = ""
        Dim BK As Class_Broker = C_NB.BK
        Dim OrderPrice As String = ""
        Dim OrderPriceType As String = ""

        Try


            NewOrder.OrderStatus = "OpenOrderSent"

            Dim mySymbol As String = NewOrder.Symbol
            If NewOrder.ExChange = "" Then
                If mySymbol.Substring(0, 3) = "CA." Then
                    NewOrder.ExChange = "CA"

                ElseIf mySymbol.Substring(0, 3) = "US." Then
                    NewOrder.ExChange = "US"
                Else

                End If

            End If

            C_NB.OrderHasChanged(NewOrder)
            Dim MySymbol_ExtPart As String = ""
            Dim MyCountry As String = "USA"
            Dim MyCurrency As String = "USD"
            Dim myOrder As Class_Order = NewOrder

            myOrder.AccountNum = Replace(myOrder.AccountName, "NB_", "")
            If myOrder.ExChange = "CA" Then
                MySymbol_ExtPart = Replace(myOrder.Symbol, "CA.", "")
                MyCountry = "CAN"
                MyCurrency = "CAD"

            ElseIf myOrder.ExChange = "US" Then
                MySymbol_ExtPart = Replace(myOrder.Symbol, "US.", "")
                MyCountry = "USA"
                MyCurrency = "USD"
            Else


                If Microsoft.VisualBasic.Left(mySymbol, 3) = "CA." Then
                    MySymbol_ExtPart = Mid(mySymbol, 4)
                    NewOrder.ExChange = "CA"
                    MyCountry = "CAN"
                    MyCurrency = "CAD"

                ElseIf Microsoft.VisualBasic.Left(mySymbol, 3) = "US." Then
                    MySymbol_ExtPart = Mid(mySymbol, 4)
                    NewOrder.ExChange = "US"
                    MyCountry = "USA"
                    MyCurrency = "USD"

                Else
                    MySymbol_ExtPart = mySymbol
                    NewOrder.ExChange = "US"
                    MyCountry = "USA"
                    MyCurrency = "USD"


                End If

            End If

            myOrder = Nothing

            ' Only accounts loaded in C_NB.AccountList_BK proceed; any other account falls through
            ' to the final Exit Sub with no message.
            If C_NB.AccountList_BK.Contains(NewOrder.AccountName) Then

                Dim MyActObj As Class_Account = C_NB.AccountList_BK(NewOrder.AccountName)
                Dim MyAccountID As String = MyActObj.AccountID
                Dim myOrder2 As Class_Order = NewOrder


                If NewOrder.Duration.ToUpper = "GTC" Then
                    NewOrder.Duration = "DATE"
                ElseIf NewOrder.Duration.ToUpper = "DAY" Then
                    NewOrder.Duration = "DAY"
                ElseIf NewOrder.Duration.ToUpper = "GTD" Then
                    NewOrder.Duration = "DATE"
                Else

                End If

                If NewOrder.OrderType.ToUpper = "LMT" Then
                    NewOrder.OrderType = "LIMIT"
                End If

                If myOrder2.OrderType = "LIMIT" Then
                    OrderPriceType = "SPECIFIC"
                    OrderPrice = myOrder2.OrderPrice
                    If IsNothing(myOrder2.OrderExpireDate) Then
                        myOrder2.OrderExpireDate = BK.MaxExpireDate_CA.ToString("yyyy-MM-dd")
                    End If
                ElseIf myOrder2.OrderType.ToUpper = "MKT" Or myOrder2.OrderType.ToUpper = "MARKET" Then
                    OrderPriceType = "MARKET"
                    OrderPrice = "null"

                ElseIf myOrder2.OrderType.ToUpper = "STOP" Or myOrder2.OrderType.ToUpper = "STP" Then

                End If

                myOrder2 = Nothing

                '---------- PlaceOrder Validation

                Dim MyUrl_Validation As String = My.Settings.BrokerSite_NB_Api & "/orion-api/v1/1/stock-orders/validation"
                Dim myOrder3 As Class_Order = NewOrder

                myOrder3.OrderAction = myOrder3.OrderAction.ToUpper
                myOrder3.OrderType = myOrder3.OrderType.ToUpper
                ' AccountNum is the account name without "NB_" and is set to empty text when
                ' Nothing.
                myOrder3.AccountNum = myOrder3.AccountName.Replace("NB_", "")
                If IsNothing(myOrder3.AccountNum) Then
                    myOrder3.AccountNum = ""
                End If

                Dim X3 As XElement = <s> {"stockOrder":{"ordId":null,"acctNo":"AccountNum","operation":"BUY","ordQty":"120000","expiry":"DATE","expiryDt":"2021-09-16","restriction":"NONE","phone":"000-000-0000","finInstrument":{"marketSymbol":{"symbolCd":"DSM","symbolCurrCd":"CAD","symbolCntryCd":"CAN"},"finInstrumentTypeCd":"STOCK"},"limitPrice":0.02,"priceType":"SPECIFIC","stopLimitPrice":null},"mode":"INSERT"}   </s>
                Dim Template_NewOrder_Validation As String = CStr(X3)

                ' The replacements start from BK.Template_NewOrder_Validation, overwriting the
                ' text just taken from the sample literal, so the saved template decides the
                ' body's shape.
                Template_NewOrder_Validation = Replace(BK.Template_NewOrder_Validation, "AccountNum", myOrder3.AccountNum)
                Template_NewOrder_Validation = Replace(Template_NewOrder_Validation, "BUY", myOrder3.OrderAction)

                Template_NewOrder_Validation = Replace(Template_NewOrder_Validation, "120000", myOrder3.QtyOrder)
                Template_NewOrder_Validation = Replace(Template_NewOrder_Validation, "DSM", MySymbol_ExtPart)

                If myOrder3.ExChange = "US" Then
                    Template_NewOrder_Validation = Replace(Template_NewOrder_Validation, "CAD", "USD")
                    Template_NewOrder_Validation = Replace(Template_NewOrder_Validation, "CAN", "USA")

                ElseIf myOrder3.ExChange = "CA" Then
                End If

                If myOrder3.OrderType = "LIMIT" Then
                    Template_NewOrder_Validation = Replace(Template_NewOrder_Validation, "2021-09-16", myOrder3.OrderExpireDate.Substring(0, 10))

                ElseIf myOrder3.OrderType.ToUpper = "MKT" Or myOrder3.OrderType.ToUpper = "MARKET" Then
                    Template_NewOrder_Validation = Replace(Template_NewOrder_Validation, "DATE", "DAY")
                    Template_NewOrder_Validation = Replace(Template_NewOrder_Validation, """2021-09-16""", "null")
                ElseIf myOrder3.OrderType.ToUpper = "STOP" Or myOrder3.OrderType.ToUpper = "STP" Then

                End If
                Template_NewOrder_Validation = Replace(Template_NewOrder_Validation, "SPECIFIC", OrderPriceType)
                Template_NewOrder_Validation = Replace(Template_NewOrder_Validation, "0.02", OrderPrice)

                myOrder3 = Nothing

                If Not IsNothing(Template_NewOrder_Validation) Then

                    Dim headers = MyHttpClient_C.DefaultRequestHeaders
                    headers.Clear()
                    headers.Add("Connection", "keep-alive")
                    headers.Add("Accept", "application/json, text/plain, */*")
                    headers.Add("Accept-Encoding", "gzip, deflate, br")
                    headers.Add("Accept-Language", "en-US,en;q=0.9,zh-CN;q=0.8,zh;q=0.7")
                    ' Besides the headers used in PlaceNewOrder_NB, these requests also add an
                    ' explicit Host header.
                    headers.Add("Host", "iiroc.investments.apis.bnc.ca")
                    headers.Add("Referer", "https://client.bnc.ca/")
                    headers.Add("Origin", "https://client.bnc.ca")
                    headers.Add("Nbfg-Api-Lang", "en")

                    Dim X1 As XElement = <s>"Not_A Brand";v="99", "Microsoft Edge";v="109", "Chromium";v="109"</s>
                    Dim sec_ch_ua = CStr(X1)

                    headers.Add("sec-ch-ua", sec_ch_ua)
                    headers.Add("sec-ch-ua-mobile", "?0")
                    headers.Add("sec-ch-ua-platform", "Windows")
                    headers.Add("sec-fetch-dest", "empty")
                    headers.Add("sec-fetch-mode", "cors")
                    headers.Add("sec-fetch-site", "same-site")

                    headers.Add("x-client-hash", cfg.NBDB_X_Client_Hash)
                    headers.Add("x-client-version", cfg.NBDB_X_Client_Version)
                    headers.Add("UserAgent", cfg.NBDB_User_Agent)
                    headers.Add("x-request-id", SharedFunctions.GetCorrelationID_Random)
                    headers.Add("authorization", "Bearer " & BK.Token_Auth)
                    headers.Add("Cookie", BK.CookieStr)

                    headers = Nothing

                    Dim httpconent = New StringContent(Template_NewOrder_Validation, System.Text.Encoding.UTF8, "application/json")

                    HttpReqMessage_C = New HttpRequestMessage

                    With HttpReqMessage_C
                        .Method = HttpMethod.Post
                        .Version = Version.Parse("2.0")
                        .Content = httpconent
                        .RequestUri = New Uri(MyUrl_Validation)
                    End With

                    Dim MyResponseMessage As HttpResponseMessage = Await MyHttpClient_C.SendAsync(HttpReqMessage_C)

                    Dim MyResponseString As String = Await MyResponseMessage.Content.ReadAsStringAsync

                    '------------ To handle the cookie sync

                    Call WebFunctions_C.GetCookieFromHeaders(MyResponseMessage, BK.CookieCollection, BK.Domain, BK.CookieStr)

                    BK.HttpRspStr_Order = MyResponseString ' The returned string has constains of quote

                    If MyResponseString.Length <= 0 Or InStr(MyResponseString, "Unauthorized") > 0 Then

                        Call ProcessError_NBDB()
                        Exit Sub
                    End If

                    Dim NewOrderId As String = BK.HttpRspStr_Order


                    Dim ro As JObject = JObject.Parse(BK.HttpRspStr_Order)
                    ' {"status":{"statusMsg":"Order modified successfully.","statusCd":"Success"},"mode":"UPDATE","messageList":[{"msgId":77060169,"msgTypeCd":"MSG","message":"The stock has been timely trading. The transaction is expected to be completed in the next 30 minutes."},{"msgId":77050593,"msgTypeCd":"MSG","message":"The last stock purchase is not settled yet. The current purchase order consumes funds that are not settled."}],"remark":null,"externalOrderNo":null}
                    Dim MyValReturn(10) As String
                    Dim MyValReturnMsg(10) As String
                    my_Msg = ""
                    If Not IsNothing(ro.Item("messageList")) Then
                        For i1 = 0 To ro.Item("messageList").Count - 1
                            MyValReturn(i1) = ro.Item("messageList")(i1).Item("msgId")
                            MyValReturnMsg(i1) = ro.Item("messageList")(i1).Item("message")
                            my_Msg = my_Msg & vbCrLf & MyValReturnMsg(i1)
                            If i1 >= ro.Item("messageList").Count - 1 Then
                                Exit For
                            End If
                        Next
                        my_Msg = my_Msg.Trim
                        Dim MyMsg As String = ""
                        If my_Msg.Length > 0 Then
                            ' All three phrases stop the order, including an uncomputable buying
                            ' power, and the outcome is shown in every case where messages were
                            ' returned.
                            If InStr(my_Msg, "The purchasing power is presently insufficient", CompareMethod.Text) > 0 _
                                Or InStr(my_Msg, "Insufficient quantity held", CompareMethod.Text) > 0 _
                                Or InStr(my_Msg, "It is not possible to calculate the buying power of this order", CompareMethod.Text) > 0 Then
                                MyMsg = "Order Not Sent!"
                            Else
                                MyMsg = "Order Been Sent!"
                            End If
                            my_Msg = my_Msg & "  " & MyMsg
                            If NewOrder.SendFrom = "Atom" Then
                                ShowErrorMsg(my_Msg & " In PlaceNewOrderNB(Order Validation)")
                            Else
                                ShowErrorMsg(my_Msg & " In PlaceNewOrderNB(Order Validation)")

                            End If

                            If MyMsg = "Order Not Sent!" Then
                                Exit Sub
                            End If
                        End If

                    End If

                    '-------------------------------

                    Dim MyUrl As String = My.Settings.BrokerSite_NB_Api & "/orion-api/v1/1/stock-orders"
                    Dim myOrder1 As Class_Order = NewOrder


                    ' Description takes the instrument's display name from the validated
                    ' stockOrder; it replaces the sample company name in the order template below.
                    myOrder1.Description = ro.Item("data").Item("stockOrder").Item("finInstrument").Item("displayDesc")

                    ' The order body starts from the saved set-order template with the account
                    ' number filled in.
                    Template_NewOrder_Validation = Replace(BK.Template_NewOrder_SetOrder, "AccountNum", myOrder1.AccountNum)
                    'This method should be fine if there are any change of the order info is crrently


                    Dim NewOrderStr As String = ""
                    Dim NewCommission As String = ""
                    ' Both commission objects are flattened by removing line breaks and spaces,
                    ' and the template's commission text is then swapped for the reply's. The swap
                    ' only matches when the template stores that object compactly, exactly as the
                    ' flattened form.
                    Dim save_commission As JObject = JObject.Parse(Template_NewOrder_Validation)
                    NewCommission = save_commission.Item("stockOrder").Item("commission").ToString
                    NewCommission = NewCommission.Replace(vbCrLf, "")
                    NewCommission = NewCommission.Replace(" ", "")


                    NewOrderStr = ro.Item("data").Item("stockOrder").Item("commission").ToString
                    NewOrderStr = NewOrderStr.Replace(vbCrLf, "")
                    NewOrderStr = NewOrderStr.Replace(" ", "")

                    Template_NewOrder_Validation = Replace(Template_NewOrder_Validation, NewCommission, NewOrderStr)

                    ' The remaining sample values are replaced one by one: action, quantity,
                    ' price, name, country and currency. A CA order keeps CAN/CAD, while a US
                    ' order writes USA/USD from the values chosen earlier.
                    Template_NewOrder_Validation = Replace(Template_NewOrder_Validation, "BUY", myOrder1.OrderAction)

                    Template_NewOrder_Validation = Replace(Template_NewOrder_Validation, "120000", myOrder1.QtyOrder)

                    Template_NewOrder_Validation = Replace(Template_NewOrder_Validation, "0.02", OrderPrice)
                    Template_NewOrder_Validation = Replace(Template_NewOrder_Validation, "DEEP-SOUTH RESOURCES INC", myOrder1.Description)


                    Template_NewOrder_Validation = Replace(Template_NewOrder_Validation, "CAN", MyCountry)
                    Template_NewOrder_Validation = Replace(Template_NewOrder_Validation, "CAD", MyCurrency)

                    Dim OrderAbleToBuyDate As String = ""
                    Dim OrderAbleToBuy As String = ""
                    ' The ability-to-buy date is cut from the raw reply text between the field's
                    ' opening quote and the next quote, while the amount is read from the parsed
                    ' JSON. Both replace the sample values in the template.
                    OrderAbleToBuyDate = Get_Value2(BK.HttpRspStr_Order, "orderAbilityToBuyDate"":""", """", 0)

                    OrderAbleToBuy = ro.Item("data").Item("stockOrder").Item("abilityToBuy").ToString
                    Template_NewOrder_Validation = Replace(Template_NewOrder_Validation, "2021-09-03T12:05:49.623-04:00", OrderAbleToBuyDate)
                    Template_NewOrder_Validation = Replace(Template_NewOrder_Validation, "7114.87", OrderAbleToBuy)


                    ' The order's own phone number is used when it has one; otherwise
                    ' BK.MyPhoneNum fills the field.
                    If myOrder1.PhoneNum.Length > 0 Then
                        Template_NewOrder_Validation = Replace(Template_NewOrder_Validation, "PhoneNum", myOrder1.PhoneNum)
                    Else
                        Template_NewOrder_Validation = Replace(Template_NewOrder_Validation, "PhoneNum", BK.MyPhoneNum)

                    End If

                    ' Here the full OrderExpireDate goes in, with no cut to ten characters as in
                    ' the validation body.
                    Template_NewOrder_Validation = Replace(Template_NewOrder_Validation, "2021-09-16", myOrder1.OrderExpireDate)

                    Dim val77060169 As String = ""
                    If Not IsNothing(ro.Item("messageList")) Then
                        For i1 = 0 To ro.Item("messageList").Count - 1

                            If i1 = 0 Then
                                val77060169 = """" & MyValReturn(i1) & """"
                            Else
                                val77060169 = val77060169 & ",""" & MyValReturn(i1) & """"
                            End If

                            If i1 >= ro.Item("messageList").Count - 1 Then
                                Exit For
                            End If
                        Next
                    Else
                        val77060169 = ""
                    End If

                    ' The quoted placeholder id receives the comma-separated quoted msgIds, as in
                    ' PlaceNewOrder_NB; the symbol is substituted last.
                    Template_NewOrder_Validation = Replace(Template_NewOrder_Validation, """77050593""", val77060169)
                    Template_NewOrder_Validation = Replace(Template_NewOrder_Validation, "DSM", MySymbol_ExtPart)
                    iiii = 1

                    myOrder1 = Nothing

                    '---------------------------

                    Dim headers2 = MyHttpClient_C.DefaultRequestHeaders
                    headers2.Clear()
                    headers2.Add("Connection", "keep-alive")
                    headers2.Add("Accept", "application/json, text/plain, */*")
                    headers2.Add("Accept-Encoding", "gzip, deflate, br")
                    headers2.Add("Accept-Language", "en-US,en;q=0.9,zh-CN;q=0.8,zh;q=0.7")
                    headers2.Add("Host", "iiroc.investments.apis.bnc.ca")
                    headers2.Add("Referer", "https://client.bnc.ca/")
                    headers2.Add("Origin", "https://client.bnc.ca")
                    headers2.Add("Nbfg-Api-Lang", "en")

                    Dim X2 As XElement = <s>"Not_A Brand";v="99", "Microsoft Edge";v="109", "Chromium";v="109"</s>
                    Dim sec_ch_ua2 = CStr(X2)

                    headers2.Add("sec-ch-ua", sec_ch_ua2)
                    headers2.Add("sec-ch-ua-mobile", "?0")
                    headers2.Add("sec-ch-ua-platform", "Windows")
                    headers2.Add("sec-fetch-dest", "empty")
                    headers2.Add("sec-fetch-mode", "cors")
                    headers2.Add("sec-fetch-site", "same-site")

                    headers2.Add("x-client-hash", cfg.NBDB_X_Client_Hash)
                    headers2.Add("x-client-version", cfg.NBDB_X_Client_Version)
                    headers2.Add("UserAgent", cfg.NBDB_User_Agent)
                    headers2.Add("x-request-id", SharedFunctions.GetCorrelationID_Random)
                    headers2.Add("authorization", "Bearer " & BK.Token_Auth)
                    headers2.Add("Cookie", BK.CookieStr)

                    headers2 = Nothing

                    Dim httpconent2 = New StringContent(Template_NewOrder_Validation, System.Text.Encoding.UTF8, "application/json")

                    HttpReqMessage_C = New HttpRequestMessage

                    With HttpReqMessage_C
                        .Method = HttpMethod.Post
                        .Version = Version.Parse("2.0")
                        .Content = httpconent2
                        .RequestUri = New Uri(MyUrl)
                    End With

                    Dim MyResponseMessage2 As HttpResponseMessage = Await MyHttpClient_C.SendAsync(HttpReqMessage_C)

                    Dim MyResponseString2 As String = Await MyResponseMessage2.Content.ReadAsStringAsync

                    '------------ To handle the cookie sync

                    Call WebFunctions_C.GetCookieFromHeaders(MyResponseMessage2, BK.CookieCollection, BK.Domain, BK.CookieStr)

                    BK.HttpRspStr_Order = MyResponseString2
                    iiii = 1
                    ' An empty send reply ends the method silently, skipping the refreshes.
                    If BK.HttpRspStr_Order.Length > 0 Then
                        Dim myR As JObject = JObject.Parse(BK.HttpRspStr_Order)

                        If Not IsNothing(myR.Item("messageList")) Then
                            my_Msg2 = ""
                            For i1 = 0 To myR.Item("messageList").Count - 1
                                MyValReturn(i1) = myR.Item("messageList")(i1).Item("msgId")
                                MyValReturnMsg(i1) = myR.Item("messageList")(i1).Item("message")
                                my_Msg2 = my_Msg2 & vbCrLf & MyValReturnMsg(i1)
                                If i1 >= myR.Item("messageList").Count - 1 Then
                                    Exit For
                                End If
                            Next
                            my_Msg2 = my_Msg2.Trim

                            If my_Msg2.Length > 0 And my_Msg2 <> my_Msg Then
                                If NewOrder.SendFrom = "Atom" Then
                                    ShowErrorMsg(my_Msg2 & " In PlaceNewOrderNB(Send Order)")
                                Else
                                    ShowErrorMsg(my_Msg2 & " In PlaceNewOrderNB(Send Order)")
                                End If
                            End If

                        End If

                    Else
                        Exit Sub
                    End If
                Else
                    Exit Sub
                End If
            Else
                Exit Sub
            End If

        Catch ex As Exception
            ShowErrorMsg("There is a problem when place an order! " & my_Msg2 & " In PlaceNewOrderNB(Send Order)")
        End Try

        ' A single round of refreshes follows, unlike the two rounds in PlaceNewOrder_NB.
        Delay(MyRndSleep.Next(30, 40) * 100)

        Call GetAccountOrderStatus_Http_NB(NewOrder.AccountName)

        Delay(MyRndSleep.Next(20, 40) * 100)

        Call GetAccountHolding_All_NB()


    End Sub
    ''' <summary>
    ''' Async Sub that first sets ExChange from the symbol prefix, with unprefixed symbols counted
    ''' as US. It then GETs the order at stock-orders/{id}. Only when that reply has text does it
    ''' send DELETE to the same URL. The cancel counts as done only when the DELETE reply is exactly
    ''' "{}", and the result is reported with ShowErrorMsg before two order-status refreshes.
    ''' </summary>
    Public Async Sub PlaceCancelOrderNB_Http(ToCancelOrder As Class_Order)

        Dim my_Msg As String = ""
        Dim BK As Class_Broker = C_NB.BK

        Dim mySymbol As String = ToCancelOrder.Symbol
        Dim MySymbol_ExtPart As String
        If Microsoft.VisualBasic.Left(mySymbol, 3) = "CA." Then
            MySymbol_ExtPart = Mid(mySymbol, 4)
            ToCancelOrder.ExChange = "CA"

        ElseIf Microsoft.VisualBasic.Left(mySymbol, 3) = "US." Then
            MySymbol_ExtPart = Mid(mySymbol, 4)
            ToCancelOrder.ExChange = "US"

        Else
            MySymbol_ExtPart = mySymbol
            ToCancelOrder.ExChange = "US"

        End If

        '--------- Send cancel order

        Dim url As String = My.Settings.BrokerSite_NB_Api & "/orion-api/v1/1/stock-orders/" & ToCancelOrder.OrderIdBroker

        Dim req = DirectCast(HttpWebRequest.Create(url), HttpWebRequest)

        ' Browser-style headers as in the new-order path, on the shared client's defaults, so they
        ' are cleared first and replace whatever the previous request left.
        Dim headers = MyHttpClient_C.DefaultRequestHeaders
        headers.Clear()

        headers.Add("Accept", "application/json, text/plain, */*")
        headers.Add("Accept-Encoding", "gzip, deflate, br")
        headers.Add("Accept-Language", "en-US,en;q=0.9,zh-CN;q=0.8,zh;q=0.7")
        headers.Add("Host", "iiroc.investments.apis.bnc.ca")
        headers.Add("Referer", "https://client.bnc.ca/")
        headers.Add("Origin", "https://client.bnc.ca")
        headers.Add("Nbfg-Api-Lang", "en")

        Dim X5 As XElement = <s>"Not_A Brand";v="99", "Microsoft Edge";v="109", "Chromium";v="109"</s>
        Dim sec_ch_ua = CStr(X5)

        headers.Add("sec-ch-ua", sec_ch_ua)
        headers.Add("sec-ch-ua-mobile", "?0")
        headers.Add("sec-ch-ua-platform", "Windows")
        headers.Add("sec-fetch-dest", "empty")
        headers.Add("sec-fetch-mode", "cors")
        headers.Add("sec-fetch-site", "same-site")

        headers.Add("x-request-id", SharedFunctions.GetCorrelationID_Random)
        headers.Add("authorization", "Bearer " & BK.Token_Auth)
        headers.Add("x-client-hash", cfg.NBDB_X_Client_Hash)
        headers.Add("x-client-version", cfg.NBDB_X_Client_Version)
        headers.Add("UserAgent", cfg.NBDB_User_Agent)
        headers.Add("Cookie", BK.CookieStr)
        headers = Nothing

        HttpReqMessage_C = New HttpRequestMessage

        With HttpReqMessage_C
            ' The first request is a bodiless GET of the order itself; its reply only decides
            ' whether the DELETE is attempted.
            .Method = HttpMethod.Get
            .Version = Version.Parse("2.0")
            .RequestUri = New Uri(url)
        End With

        Dim MyResponseCancel As HttpResponseMessage = Await MyHttpClient_C.SendAsync(HttpReqMessage_C)

        Dim MyResponseString As String = Await MyResponseCancel.Content.ReadAsStringAsync

        ' An empty GET reply skips the DELETE entirely; otherwise cookies are merged and the reply
        ' kept in BK.HttpRspStr_Other.
        If MyResponseString.Length > 0 Then

            '------------ To handle the cookie sync

            Call WebFunctions_C.GetCookieFromHeaders(MyResponseCancel, BK.CookieCollection, BK.Domain, BK.CookieStr)

            BK.HttpRspStr_Other = MyResponseString
            iiii = 1
            url = My.Settings.BrokerSite_NB_Api & "/orion-api/v1/1/stock-orders/" & ToCancelOrder.OrderIdBroker

            ' The headers are rebuilt so the DELETE carries a new request id and the cookies just
            ' merged from the GET.
            headers = MyHttpClient_C.DefaultRequestHeaders
            headers.Clear()

            headers.Add("Accept", "application/json, text/plain, */*")
            headers.Add("Accept-Encoding", "gzip, deflate, br")
            headers.Add("Accept-Language", "en-US,en;q=0.9,zh-CN;q=0.8,zh;q=0.7")
            headers.Add("Host", "iiroc.investments.apis.bnc.ca")
            headers.Add("Referer", "https://client.bnc.ca/")
            headers.Add("Origin", "https://client.bnc.ca")
            headers.Add("Nbfg-Api-Lang", "en")

            Dim X6 As XElement = <s>"Not_A Brand";v="99", "Microsoft Edge";v="109", "Chromium";v="109"</s>
            Dim sec_ch_ua2 = CStr(X6)

            headers.Add("sec-ch-ua", sec_ch_ua2)
            headers.Add("sec-ch-ua-mobile", "?0")
            headers.Add("sec-ch-ua-platform", "Windows")
            headers.Add("sec-fetch-dest", "empty")
            headers.Add("sec-fetch-mode", "cors")
            headers.Add("sec-fetch-site", "same-site")

            headers.Add("x-client-hash", cfg.NBDB_X_Client_Hash)
            headers.Add("x-client-version", cfg.NBDB_X_Client_Version)
            headers.Add("UserAgent", cfg.NBDB_User_Agent)
            headers.Add("x-request-id", SharedFunctions.GetCorrelationID_Random)
            headers.Add("authorization", "Bearer " & BK.Token_Auth)
            headers.Add("Cookie", BK.CookieStr)

            headers = Nothing

            HttpReqMessage_C = New HttpRequestMessage

            With HttpReqMessage_C
                ' DELETE on the order's URL asks the broker to cancel it; no body is sent.
                .Method = HttpMethod.Delete
                .Version = Version.Parse("2.0")
                .RequestUri = New Uri(url)
            End With


            Dim MyResponse_Cancel As HttpResponseMessage = Await MyHttpClient_C.SendAsync(HttpReqMessage_C)

            Dim MyResponseString2 As String = Await MyResponse_Cancel.Content.ReadAsStringAsync

            ' Only a non-empty DELETE reply is stored, parsed and reported; text that is not a
            ' JSON object raises an exception at the parse.
            If MyResponseString2.Length > 0 Then

                '------------ To handle the cookie sync

                Call WebFunctions_C.GetCookieFromHeaders(MyResponse_Cancel, BK.CookieCollection, BK.Domain, BK.CookieStr)

                BK.HttpRspStr_Other = MyResponseString2

                Dim mR As JObject = JObject.Parse(BK.HttpRspStr_Other)
                '' {"status":{"statusMsg":"Order modified successfully.","statusCd":"Success"},"messageList":[{"msgId":77060169,"msgTypeCd":"MSG","message":"The stock has been timely trading. The transaction is expected to be completed in the next 30 minutes."},{"msgId":77050593,"msgTypeCd":"MSG","message":"The last stock purchase is not settled yet. The current purchase order consumes funds that are not settled."}],"remark":null,"externalOrderNo":null}
                iiii = 1
                ' Only the exact text "{}" means cancelled, e.g. "OrderId:123 Been Canceled!". Any
                ' other reply, even a status object, reports "Cancel Failed!".
                If BK.HttpRspStr_Other = "{}" Then
                    my_Msg = "OrderId:" & ToCancelOrder.OrderIdBroker & " Been Canceled!"
                Else
                    my_Msg = "OrderId:" & ToCancelOrder.OrderIdBroker & " Cancel Failed!"
                End If

                If ToCancelOrder.SendFrom = "Atom" Then
                    ShowErrorMsg(my_Msg & " In PlaceCancelOrder_NB(Cancel Order)")
                Else
                    ShowErrorMsg(my_Msg & " In PlaceCancelOrder_NB(Cancel Order)")
                End If

                ' Waits of 1000 to 2900 and then 3000 to 4900 (100 times the random value) come
                ' before each order-status read, so the cancel has time to show.
                Delay(MyRndSleep.Next(10, 30) * 100)
                Call GetAccountOrderStatus_Http_NB(ToCancelOrder.AccountName)


                Delay(MyRndSleep.Next(30, 50) * 100)

                Call GetAccountOrderStatus_Http_NB(ToCancelOrder.AccountName)

            Else
                ' An empty DELETE reply leaves a failure text with no refresh.
                my_Msg = "OrderId:" & ToCancelOrder.OrderIdBroker & " Cancel Failed!"
            End If
        Else

            ' Reached when the GET returned no text; no DELETE was sent.
            my_Msg = "OrderId:" & ToCancelOrder.OrderIdBroker & " Cancel Failed!"

        End If

    End Sub

End Module
