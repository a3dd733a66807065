''' <summary>
''' Fetches the broker's order lists over HTTP and reconciles them into the in-memory order lists of
''' each account and a combined list. GetAccountOrderStatus_All_NB queries every account in one
''' request, and GetAccountOrderStatus_Http_NB queries a single account. Both rebuild browser-style
''' headers on a shared HttpClient, store the raw JSON body in BK.HttpRspStr_OrderStatus, and then
''' call ProcessNBOrderStatusStr_Http. That routine works in two passes: it flags existing orders
''' NeedDelete, feeds each returned order to UpdateAccountOrderList, sweeps out whatever is still
''' flagged, and then notifies the trading platform. The body must be stored on BK before the
''' processing call, because the parser reads the JSON only from that field.
''' </summary>
Module Broker_NB_OrderStatus


    ''' <summary>
    ''' AccountNum is either "ALL" or a bare account number; the "NB_" prefix is added here to form
    ''' the key used in AccountList_BK.
    ''' </summary>
    Public Sub ProcessNBOrderStatusStr_Http(AccountNum As String, ByRef BK As Class_Broker)

        Dim AccountName As String, TotalOrder As Integer
        Dim JResp As Newtonsoft.Json.Linq.JObject

        ' An empty stored response returns before anything is flagged, so the existing lists stay
        ' as they are.
        If Not (BK.HttpRspStr_OrderStatus.Length > 0) Then Exit Sub


        AccountName = "NB_" & AccountNum


        ' Mark phase: every candidate order is flagged here, and any order still carrying the flag
        ' after the update loop is removed in the sweep below.
        If AccountNum = "ALL" Then
            For Each entry In PublicVar_C.C_NB.AllAccountOrderList_BK
                entry.NeedDelete = True
            Next
            For Each acc As Class_Account In PublicVar_C.C_NB.AccountList_BK

                If acc.AccountOrderList.Count < 0 Then Continue For

                For Each entry In acc.AccountOrderList
                    entry.NeedDelete = True
                Next

            Next

        Else
            Dim accordertab As Ctrl_AccountInfo
            accordertab = PublicVar_C.C_NB.GetAccountInfoTab(AccountName)
            ' In single-account mode only that account's entries in the combined list are flagged,
            ' so other accounts' orders survive the sweep.
            For Each entry In PublicVar_C.C_NB.AllAccountOrderList_BK
                If entry.AccountName = AccountName Then
                    entry.NeedDelete = True
                End If
            Next
            ' AccountList_BK is indexed by the prefixed name, e.g. "NB_12345".
            Dim ndx = PublicVar_C.C_NB.AccountList_BK(AccountName)
            Dim acc As Class_Account = ndx

            If Not (acc.AccountOrderList.Count < 0) Then
                For Each entry In acc.AccountOrderList
                    If entry.AccountName = AccountName Then
                        entry.NeedDelete = True
                    End If
                Next
            End If

        End If


        ' The expected shape is data.orderList, an array of order objects.
        JResp = Newtonsoft.Json.Linq.JObject.Parse(BK.HttpRspStr_OrderStatus)

        iiii = 1

        TotalOrder = JResp("data")("orderList").Count

        Dim tmp As Integer = JResp("data")("orderList").Count - 1

        ' For three orders tmp is 2, so iRow runs 0, 1, 2. An empty array gives -1 and skips the
        ' loop, which leaves every flagged order to be removed.
        For iRow = 0 To tmp

            Dim jData As Newtonsoft.Json.Linq.JObject = JResp("data")("orderList")(iRow)
            Dim ne As New Class_Order
            With ne
                .OrderBroker = "NB"
                .OrderIdBroker = jData("ordId")
                .OrderAction = jData("operation")
                .AccountNum = jData("account")("acctNo")

                ' In single-account mode, orders from other accounts in the response are skipped
                ' before any list is touched.
                If AccountNum <> "ALL" Then
                    If AccountNum <> .AccountNum Then Continue For
                End If
                .AccountName = "NB_" & .AccountNum
                .QtyOrder = jData("totalQuantity")
                .QtyFilled = jData("execQty")
                .QtyRemain = jData("ordQty")
                .OrderType = jData("priceType")

                ' The broker's "SPECIFIC" price type maps to the application's "LIMIT".
                If .OrderType = "SPECIFIC" Then
                    .OrderType = "LIMIT"
                End If
                .OrderPrice = jData("specificPrice")
                .AvgFilledPrice = jData("avgExecPrice")
                .OrderSubmitTime = jData("ordEntryDt")

                '2023-06-06 06:11:15.800 
                .OrderExpireDate = jData("ordExpDt")
                ' Compares the expiry date with the date part of the submit timestamp (its first
                ' 10 characters, as in the sample above). A match means "DAY", anything else
                ' "GTD". OrderSubmitTime must be at least 10 characters long or Substring throws.
                If .OrderExpireDate = .OrderSubmitTime.Substring(0, 10) Then .Duration = "DAY" Else .Duration = "GTD"

                .OrderStatus = jData("statusComb")

                If InStr(.OrderStatus, "partiel", CompareMethod.Text) > 0 Then iiii = 1
                ' Broker status words are matched case-insensitively and mapped to internal names;
                ' any other value is kept as received.
                If .OrderStatus.ToLower = "partiel" Then
                    .OrderStatus = "PartielFilled"
                ElseIf .OrderStatus.ToLower = "ouvert" Then
                    .OrderStatus = "OPEN"
                ElseIf .OrderStatus.ToLower = "annule" Then
                    .OrderStatus = "Cancelled"
                ElseIf .OrderStatus.ToLower = "annule" Then
                    .OrderStatus = "Cancelled"
                Else
                    iiii = 1
                End If


                .Description = jData("finInstrument")("displayDesc")

                .SecType = jData("finInstrument")("finInstrumentTypeCd")

                .Symbol = jData("finInstrument")("marketSymbol")("symbolCd")
                .ExChange = jData("finInstrument")("marketSymbol")("symbolCurrCd")
                ' The currency code picks the market prefix: CAD gives CA, USD gives US, and other
                ' codes pass through unchanged. A USD order for ABC becomes "US.ABC".
                If .ExChange = "CAD" Then .ExChange = "CA" Else If .ExChange = "USD" Then .ExChange = "US"
                .Symbol = .ExChange & "." & .Symbol

                .CommissionCost = jData("comissionAmt")

                .LastUpdate = jData("updDt")

                ' The account is looked up from the order's own account number. The order is then
                ' written both to that account's list and to the combined list, with the last
                ' argument telling the two apart.
                Dim ndx = PublicVar_C.C_NB.AccountList_BK(.AccountName)
                Dim acc As Class_Account = ndx
                PublicVar_C.C_NB.UpdateAccountOrderList(.AccountName, ne, acc.AccountOrderList, acc.OrderScanned, "")
                PublicVar_C.C_NB.UpdateAccountOrderList(.AccountName, ne, PublicVar_C.C_NB.AllAccountOrderList_BK, acc.OrderScanned, "ALL")

            End With
        Next

        'remove 
        For iRow = PublicVar_C.C_NB.AllAccountOrderList_BK.Count - 1 To 0 Step -1
            ' The sweep walks backwards so that RemoveAt does not shift entries that have not been
            ' visited yet.
            If PublicVar_C.C_NB.AllAccountOrderList_BK(iRow).NeedDelete = True Then
                PublicVar_C.C_NB.AllAccountOrderList_BK.RemoveAt(iRow)
            End If
        Next

        If AccountNum = "ALL" Then

            For Each acc As Class_Account In PublicVar_C.C_NB.AccountList_BK

                For iRow = acc.AccountOrderList.Count - 1 To 0 Step -1
                    If acc.AccountOrderList(iRow).NeedDelete = True Then
                        acc.AccountOrderList.RemoveAt(iRow)
                    End If
                Next
                ' Marks the account as scanned after its first processed pass, then sends its
                ' order status; in "ALL" mode every account gets a message.
                If acc.OrderScanned = False Then acc.OrderScanned = True
                PublicVar_C.C_NB.SendAccontOrderStatusMsgToTradingPlatform(acc)
            Next
        Else
            Dim acc As Class_Account
            Dim ndx = PublicVar_C.C_NB.AccountList_BK(AccountName)
            acc = ndx
            For iRow = acc.AccountOrderList.Count - 1 To 0 Step -1
                If acc.AccountOrderList(iRow).NeedDelete = True Then
                    acc.AccountOrderList.RemoveAt(iRow)
                End If
            Next
            If acc.OrderScanned = False Then acc.OrderScanned = True
            PublicVar_C.C_NB.SendAccontOrderStatusMsgToTradingPlatform(acc)
        End If


    End Sub


    ''' <summary>
    ''' Polls all accounts in one request. As an Async Sub it cannot be awaited by callers.
    ''' CheckingOrders is set while the request runs and cleared after processing.
    ''' </summary>
    Public Async Sub GetAccountOrderStatus_All_NB()

        Dim BK As Class_Broker
        BK = PublicVar_C.C_NB.BK
        Try
            If BK.IsLoggedIn = False Then GoTo Line_Exit
            BK.CheckingOrders = True

            ' The poll counter is shown in the status label.
            BK.OrderStatusCheckTimes += 1

            PublicVar_C.C_NB.TSSLbl_OrderCheck.Text = "OrderCheck:" & BK.OrderStatusCheckTimes.ToString

            Dim i As Integer, chkStr As String
            Dim reqStr As String
            Dim aaa As Microsoft.VisualBasic.Collection
            If PublicVar_C.C_NB.AccountList_BK.Count > 0 Then aaa = PublicVar_C.C_NB.AccountList_BK
            reqStr = ""
            ' Collection indexes start at 1. Accounts 111 and 222 produce "acctNo=111&acctNo=222",
            ' repeating the key for each account.
            For i = 1 To aaa.Count
                chkStr = CType(aaa(i), Class_Account).AccountNum

                If i = 1 Then
                    reqStr = "acctNo=" & chkStr
                Else
                    reqStr = reqStr & "&acctNo=" & chkStr
                End If
                If i = aaa.Count Then Exit For
            Next

            ' With no account numbers collected, no request is sent.
            If reqStr.Length <= 0 Then GoTo Line_Exit

            Dim requrl = My.Settings.BrokerSite_NB_Api & "/orion-api/v1/1/orders?" & reqStr

            ' The shared client's default headers are cleared and rebuilt on every call, so each
            ' request carries the current cookie string and bearer token.
            With WebFunctions_C.MyHttpClient_C.DefaultRequestHeaders
                .Clear()
                .Add("Accept", "application/json, text/plain, */*")
                .Add("Accept-Encoding", "gzip, deflate, br")
                .Add("Accept-Language", "n-US,en;q=0.9,zh-CN;q=0.8,zh;q=0.7")
                .Host = "iiroc.investments.apis.bnc.ca"
                .Add("Referer", "https://client.bnc.ca/")
                .Add("Origin", "https://client.bnc.ca")
                .Add("Nbfg-Api-Lang", "en")
                Dim secuach As String = ""
                secuach = <s>"Not?A_Brand";v="8", "Chromium";v="108", "Google Chrome";v="108"</s>
                .Add("sec-ch-ua", secuach)
                .Add("sec-ch-ua-mobile", "?0")
                .Add("sec-ch-ua-platform", "Windows")
                .Add("Sec-Fetch-Dest", "empty")
                .Add("Sec-Fetch-Mode", "cors")
                .Add("Sec-Fetch-Site", "same-site")
                .Add("Cookie", BK.CookieStr)
                .Add("x-client-hash", Broker_NB.cfg.NBDB_X_Client_Hash)
                .Add("x-client-version", Broker_NB.cfg.NBDB_X_Client_Version)
                .Add("UserAgent", Broker_NB.cfg.NBDB_User_Agent)
                ' Each request gets a fresh random correlation id.
                .Add("X-Request-ID", GetCorrelationID_Random)

                .Add("Authorization", "Bearer " & BK.Token_Auth)


            End With
            ' Builds an HTTP/2 GET; the message object is kept in a shared field.
            WebFunctions_C.HttpReqMessage_C = New System.Net.Http.HttpRequestMessage
            With WebFunctions_C.HttpReqMessage_C
                .Method = System.Net.Http.HttpMethod.Get
                .Version = New System.Version(2, 0)
                .RequestUri = New Uri(requrl)
            End With
            Dim httpResponse = Await WebFunctions_C.MyHttpClient_C.SendAsync(WebFunctions_C.HttpReqMessage_C)
            Dim rspstr As String = Await httpResponse.Content.ReadAsStringAsync

            ' Cookies set by the response are merged back into BK, so the next request sends them.
            GetCookieFromHeaders(httpResponse, BK.CookieCollection, BK.Domain, BK.CookieStr)

            ' An empty body or one containing "Unauthorized" goes to the error handler. The stored
            ' response is not overwritten, so the previous lists stay in place.
            If rspstr.Length <= 0 Or InStr(rspstr, "Unauthorized") > 0 Then
                Broker_NB_Error.ProcessError_NBDB()
                GoTo Line_Exit
            End If

            ' Stored before processing, since the parser reads only this field.
            BK.HttpRspStr_OrderStatus = rspstr

            ProcessNBOrderStatusStr_Http("ALL", BK)

            BK.CheckingOrders = False

        Catch ex As Exception
            ' Any exception is swallowed here, and the sub ends without processing.
            iiii = 1
        End Try
Line_Exit:
    End Sub

    ''' <summary>
    ''' Accepts the prefixed account name and strips "NB_" to get the number sent in the query.
    ''' </summary>
    Public Async Sub GetAccountOrderStatus_Http_NB(ByVal AccountName As String)

        Dim AccNum As String = ""
        Dim BK As Class_Broker
        BK = PublicVar_C.C_NB.BK

        AccNum = AccountName.Replace("NB_", "")
        If AccNum Is Nothing Then AccNum = ""

        Try
            Dim requrl = My.Settings.BrokerSite_NB_Api & "/orion-api/v1/1/orders?acctNo=" & AccNum

            With WebFunctions_C.MyHttpClient_C.DefaultRequestHeaders
                .Clear()
                .Add("Accept", "application/json, text/plain, */*")
                .Add("Accept-Encoding", "gzip, deflate, br")
                .Add("Accept-Language", "n-US,en;q=0.9,zh-CN;q=0.8,zh;q=0.7")
                .Host = "iiroc.investments.apis.bnc.ca"
                .Add("Referer", "https://client.bnc.ca/")
                .Add("Origin", "https://client.bnc.ca")
                .Add("Nbfg-Api-Lang", "en")
                Dim secuach As String = ""
                secuach = <s>"Not?A_Brand";v="8", "Chromium";v="108", "Google Chrome";v="108"</s>
                .Add("sec-ch-ua", secuach)
                .Add("sec-ch-ua-mobile", "?0")
                .Add("sec-ch-ua-platform", "Windows")
                .Add("Sec-Fetch-Dest", "empty")
                .Add("Sec-Fetch-Mode", "cors")
                .Add("Sec-Fetch-Site", "same-site")
                .Add("Cookie", BK.CookieStr)
                .Add("x-client-hash", Broker_NB.cfg.NBDB_X_Client_Hash)
                .Add("x-client-version", Broker_NB.cfg.NBDB_X_Client_Version)
                .Add("UserAgent", Broker_NB.cfg.NBDB_User_Agent)
                .Add("X-Request-ID", GetCorrelationID_Random)

                .Add("Authorization", "Bearer " & BK.Token_Auth)


            End With
            WebFunctions_C.HttpReqMessage_C = New System.Net.Http.HttpRequestMessage
            With WebFunctions_C.HttpReqMessage_C
                .Method = System.Net.Http.HttpMethod.Get
                .Version = New System.Version(2, 0)
                .RequestUri = New Uri(requrl)
            End With
            Dim httpResponse = Await WebFunctions_C.MyHttpClient_C.SendAsync(WebFunctions_C.HttpReqMessage_C)
            Dim rspstr As String = Await httpResponse.Content.ReadAsStringAsync

            GetCookieFromHeaders(httpResponse, BK.CookieCollection, BK.Domain, BK.CookieStr)

            If rspstr.Length <= 0 Or InStr(rspstr, "Unauthorized") > 0 Then
                Broker_NB_Error.ProcessError_NBDB()
                ' Clears the checking flag on this failure path before exiting.
                BK.CheckingOrders = False
                GoTo Line_Exit
            End If

            BK.HttpRspStr_OrderStatus = rspstr

            ' Processing runs only for an account known in AccountList_BK, since the processing
            ' routine indexes that collection by the prefixed name.
            If Not PublicVar_C.C_NB.AccountList_BK.Contains("NB_" & AccNum) Then GoTo Line_Exit
            ProcessNBOrderStatusStr_Http(AccNum, BK)

        Catch ex As Exception
            iiii = 1
        End Try
Line_Exit:
    End Sub


End Module
