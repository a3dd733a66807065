' Fetches account asset details from the broker's REST API and reconciles them into the local
' account and holding lists behind C_NB. GetAccountHolding_All_NB sends one GET covering every
' known account and parses the JSON. It creates missing accounts, flags each account's existing
' holdings for deletion, merges the returned positions through PutHoldingIntoHoldingList and
' removes holdings that are still flagged. It then pushes the account list and each account's
' holdings to the trading platform. GetAccountHolding_Http_NB requests a single account and only
' stores the raw response. Both need Broker.IsLoggedIn, and both reuse the shared client's
' DefaultRequestHeaders and HttpReqMessage_C, rebuilding them on every call.
Imports System.Net.Http

Module Broker_NB_Holdings
    ''' <summary>
    ''' Being an Async Sub, callers cannot await completion, so every failure has to be absorbed by
    ''' the Catch at the bottom rather than returned.
    ''' </summary>
    Public Async Sub GetAccountHolding_All_NB()
        'https://iiroc.investments.apis.bnc.ca/orion-api/v1/1/accounts/assetsDetail?acctNo=xxx-yyy&acctNo=xxx-yyy
        Dim Broker As Class_Broker = C_NB.BK
        Dim ACN As String = "", ACStr As String = "", AccountNameBNB As String = ""
        Try
            ''''''''''''''''''''''''''''''''''''''''''''''''''''
            'outlook of URL
            'https://iiroc.investments.apis.bnc.ca/orion-api/v1/1/accounts/assetsDetail?acctNo=xxx-yyy&acctNo=zzz-yyy
            ''''''''''''''''''''''''''''''''''''''''''''''''''''
            If Broker.IsLoggedIn = True Then
                ' CheckingHolding marks a pass in progress and is reset to False near the end of
                ' the method; HoldingCheckTimes counts passes and is shown in the status label.
                Broker.CheckingHolding = True
                Broker.HoldingCheckTimes += 1
                C_NB.TSSLbl_HoldingCheck.Text = "HoldingCheck:" & Broker.HoldingCheckTimes.ToString
                Dim i As Integer
                Dim AccountNumList As String = ""
                If C_NB.AccountList_BK.Count > 0 Then
                    With C_NB.AccountList_BK
                        ' AccountList_BK is indexed from 1 and by key, so it behaves as a VB
                        ' Collection; for accounts "111-AAA" and "222-BBB" this builds
                        ' "acctNo=111-AAA&acctNo=222-BBB".
                        For i = 1 To .Count
                            ACN = CType(.Item(i), Class_Account).AccountNum
                            If i = 1 Then
                                AccountNumList = "acctNo=" & ACN
                            Else
                                AccountNumList = AccountNumList & "&acctNo=" & ACN
                            End If
                            If i = .Count Then
                                Exit For
                            End If
                        Next
                    End With
                Else
                    ' With no known accounts there is nothing to put in the query, so no request
                    ' is sent and the early return leaves CheckingHolding as True.
                    Exit Sub
                End If

                Dim URL As String
                ' The query string repeats acctNo once per account and asks for realtime prices,
                ' so one response carries all accounts.
                URL = My.Settings.BrokerSite_NB_Api & "/orion-api/v1/1/accounts/assetsDetail?" & AccountNumList & "&realtimePrice=true"
                ' The headers live on the shared client, so they are cleared first; otherwise Add
                ' would append a second Cookie, Authorization or X-Request-ID value to the ones
                ' left by the previous call.
                With WebFunctions_C.MyHttpClient_C.DefaultRequestHeaders
                    .Clear()
                    .Add("Accept", "application/json, text/plain, */*")
                    .Add("Accept-Encoding", "gzip, deflate, br")
                    .Add("Accept-Language", "n-US,en;q=0.9,zh-CN;q=0.8,zh;q=0.7")
                    .Host = "iiroc.investments.apis.bnc.ca"
                    .Add("Referer", "https://client.bnc.ca/")
                    .Add("Origin", "https://client.bnc.ca")
                    .Add("Nbfg-Api-Lang", "en")
                    Dim sec_ch_ua As String = ""
                    ' The XML literal lets the value contain double quotes without escaping them;
                    ' only its text content is assigned to the string.
                    sec_ch_ua = <s>"Not?A_Brand";v="8", "Chromium";v="108", "Google Chrome";v="108"</s>
                    .Add("sec-ch-ua", sec_ch_ua)
                    .Add("sec-ch-ua-mobile", "?0")
                    .Add("sec-ch-ua-platform", "Windows")
                    .Add("Sec-Fetch-Dest", "empty")
                    .Add("Sec-Fetch-Mode", "cors")
                    .Add("Sec-Fetch-Site", "same-site")
                    ' Cookie and bearer token come from the broker's login state, and each request
                    ' gets a fresh X-Request-ID from GetCorrelationID_Random.
                    .Add("Cookie", Broker.CookieStr)
                    .Add("x-client-hash", Broker_NB.cfg.NBDB_X_Client_Hash)
                    .Add("x-client-version", Broker_NB.cfg.NBDB_X_Client_Version)
                    .Add("UserAgent", Broker_NB.cfg.NBDB_User_Agent)
                    .Add("X-Request-ID", GetCorrelationID_Random())
                    .Add("Authorization", "Bearer " + Broker.Token_Auth)
                End With
                ' A new HttpRequestMessage is built per call because HttpClient refuses to send
                ' the same message instance twice; version 2.0 requests HTTP/2.
                HttpReqMessage_C = New HttpRequestMessage()
                With HttpReqMessage_C
                    .Method = HttpMethod.Get
                    .Version = New Version(2, 0)
                    .RequestUri = New Uri(URL)
                End With
                Dim HttpRsp As HttpResponseMessage = Await WebFunctions_C.MyHttpClient_C.SendAsync(HttpReqMessage_C)
                Dim s As String = Await HttpRsp.Content.ReadAsStringAsync()
                ' Cookies set by the response are folded back into the broker's cookie collection
                ' and CookieStr, so the next request's Cookie header carries them.
                GetCookieFromHeaders(HttpRsp, Broker.CookieCollection, Broker.Domain, Broker.CookieStr)
                Broker.HttpRspStr_Holdings = s
                ' An empty body or any body mentioning "Unauthorized" goes to ProcessError_NBDB
                ' and stops before parsing; in that case CheckingHolding is not reset here.
                If s.Length <= 0 Or InStr(s, "Unauthorized") > 0 Then
                    ProcessError_NBDB()
                    Exit Sub
                Else
                    Dim JsonAllAccounts As Newtonsoft.Json.Linq.JObject = Newtonsoft.Json.Linq.JObject.Parse(Broker.HttpRspStr_Holdings)
                    Dim JAccountHolding As Newtonsoft.Json.Linq.JObject
                    iiii = 1
                    ' Indexing element 0 throws if accountAssetDetailList is empty, which ends the
                    ' pass in the Catch.
                    Dim FirstAccountNum As String = JsonAllAccounts("data")("accountAssetDetailList")(0)("account")("acctNo").ToString
                    For N = 0 To JsonAllAccounts("data")("accountAssetDetailList").Count - 1
                        JAccountHolding = CType(JsonAllAccounts("data")("accountAssetDetailList")(N), Newtonsoft.Json.Linq.JObject)
                        Dim TotalAccountValue As Double
                        TotalAccountValue = CType(JAccountHolding("assetsDetailByCurrencyList")("CAD")("totalValue"), Double)
                        ' Accounts whose CAD totalValue is zero are skipped before any local state
                        ' changes; the Single conversion also rounds tiny values such as 1E-50 to
                        ' 0, so those are skipped too.
                        If CType(TotalAccountValue, Single) = 0 Then Continue For
                        ACN = JAccountHolding("account")("acctNo").ToString
                        ' Local accounts are keyed as "NB_" plus the account number, for example
                        ' "123-456" becomes "NB_123-456"; GetAccountHolding_Http_NB strips the
                        ' same prefix.
                        AccountNameBNB = "NB_" & ACN
                        Dim CurrentAccount As Class_Account
                        ' An account seen for the first time is created, added to AccountList_BK
                        ' under its key and to the new-order combo, and the combo text is reset to
                        ' the combo's first entry.
                        If C_NB.AccountList_BK.Contains(AccountNameBNB) Then
                            CurrentAccount = CType(C_NB.AccountList_BK.Item(AccountNameBNB), Class_Account)
                        Else
                            CurrentAccount = New Class_Account
                            With CurrentAccount
                                .AccountNum = ACN
                                .AccountName = AccountNameBNB
                                .BrokerName = "NBDB"
                                C_NB.AccountList_BK.Add(CurrentAccount, AccountNameBNB)
                                AddAccountNameToCombo(C_NB.Cmb_Account_NewOrder, AccountNameBNB)
                                C_NB.Cmb_Account_NewOrder.Text = C_NB.Cmb_Account_NewOrder.Items(0).ToString
                            End With
                        End If
                        Dim Ctrl_ActInfo As Ctrl_AccountInfo = C_NB.GetAccountInfoTab(AccountNameBNB)
                        Ctrl_ActInfo.DgvHolding.DataSource = CurrentAccount.AccountHoldingList
                        ' Mark step: every holding of this account is flagged in both the
                        ' aggregate list and the account's own list; any that still carry the flag
                        ' when the reverse sweeps below run are removed.
                        For Each C As Class_Holding In C_NB.AllAccountHoldingList_BK
                            If C.AccountName = AccountNameBNB Then C.NeedDelete = True
                        Next
                        For Each C As Class_Holding In CurrentAccount.AccountHoldingList
                            If C.AccountName = AccountNameBNB Then C.NeedDelete = True
                        Next
                        With CurrentAccount
                            .Currency = JAccountHolding("account")("acctCurrCd").ToString
                            Dim JTotal As Newtonsoft.Json.Linq.JObject
                            ' Only a CAD account reads the CAD block; any other currency code
                            ' reads the USD block for cash, margin, totals and positions.
                            If .Currency = "CAD" Then
                                JTotal = CType(JAccountHolding("assetsDetailByCurrencyList")("CAD"), Newtonsoft.Json.Linq.JObject)
                            Else
                                JTotal = CType(JAccountHolding("assetsDetailByCurrencyList")("USD"), Newtonsoft.Json.Linq.JObject)
                            End If
                            .CashBalance = CType(JTotal("cashAmt"), String)
                            .BuyingPower = CType(JTotal("marginAmt"), String)
                            .NetEquity = CType(JTotal("totalValue"), String)
                            ' With zero net equity the flags set above are cleared, so nothing is
                            ' deleted. Continue For then moves on to the next account, skipping
                            ' the summary line, the positions and the sweeps.
                            If CType(.NetEquity, Single) = 0 Then
                                For Each C As Class_Holding In C_NB.AllAccountHoldingList_BK
                                    If C.AccountName = AccountNameBNB Then C.NeedDelete = False
                                Next
                                For Each C As Class_Holding In CurrentAccount.AccountHoldingList
                                    If C.AccountName = AccountNameBNB Then C.NeedDelete = False
                                Next
                                Continue For
                            End If
                            ' Position totals are assigned only when the summary fields exist, so
                            ' a missing field leaves the previous values in place.
                            If JTotal("positionEvalSummary")("marketValueAmt") IsNot Nothing Then .PositonValue = CType(JTotal("positionEvalSummary")("marketValueAmt").ToString, Single)
                            If JTotal("positionEvalSummary")("costAmt") IsNot Nothing Then .PositonCost = CType(JTotal("positionEvalSummary")("costAmt").ToString, Single)

                            With Ctrl_ActInfo.ListAccountInfo
                                .Items.Clear()
                                ' The account info list is cleared and refilled with a single
                                ' summary line each pass.
                                .Items.Add("Cash:" & CurrentAccount.CashBalance.ToString _
                                                   & "     BuyingPower:" & CurrentAccount.BuyingPower.ToString _
                                                   & "     Holding:" & CurrentAccount.PositonValue.ToString _
                                                   & "     NetEquity:" & CurrentAccount.NetEquity.ToString)
                            End With

                            Dim PositionJAry As String = JTotal("positionList").ToString
                            ' An empty positionList serializes as "[]", in which case no holdings
                            ' are merged and every flagged holding of this account is removed by
                            ' the sweeps.
                            If PositionJAry <> "[]" Then
                                Dim n1 As Integer = JTotal("positionList").Count
                                For n1 = 0 To (JTotal("positionList")).Count - 1
                                    Dim JOnePosition As Newtonsoft.Json.Linq.JObject = CType(JTotal("positionList")(n1), Newtonsoft.Json.Linq.JObject)
                                    Dim Holding As New Class_Holding
                                    With Holding
                                        .AccountName = AccountNameBNB
                                        .TotalQty = CType(JOnePosition("quantity"), String)
                                        .PendingQty = CType(JOnePosition("pendingQty"), String)
                                        .CUSIP = CType(JOnePosition("finInstrument")("finInstrumentId"), String)
                                        .Description = CType(JOnePosition("finInstrument")("displayDesc"), String)
                                        .SecType = CType(JOnePosition("finInstrument")("finInstrumentTypeCd"), String)
                                        .Symbol = CType(JOnePosition("finInstrument")("marketSymbol")("symbolCd"), String)
                                        .ExChange = CType(JOnePosition("finInstrument")("marketSymbol")("symbolCurrCd"), String)
                                        ' The symbol currency picks the market prefix: "CAD" gives
                                        ' "CA" and any other value gives "US", so symbolCd "ABC"
                                        ' in CAD becomes "CA.ABC".
                                        If .ExChange = "CAD" Then
                                            .ExChange = "CA"
                                        Else
                                            .ExChange = "US"
                                        End If
                                        If .Symbol = "EDU" Then
                                            iiii = 1
                                        End If
                                        .Symbol = .ExChange & "." & .Symbol
                                        .BookValue = FormatPrice(CType(JOnePosition("positionEval")("costAmt"), String))
                                        .AvgCost = CType(JOnePosition("positionEval")("avgCostPrice"), String)
                                        .MKTPrice = CType(JOnePosition("positionEval")("evalPrice"), String)
                                        .MKTValue = FormatPrice(CType(JOnePosition("positionEval")("marketValueAmt"), String))
                                        ' Per-share P/L is market price minus average cost; for
                                        ' example, 12.50 - 10.00 gives 2.5 before FormatPrice.
                                        ' Unrealized P/L is likewise market value minus book
                                        ' value.
                                        .PLPerShare = FormatPrice((CType(.MKTPrice, Double) - CType(.AvgCost, Double)).ToString)
                                        .PLUnrealized = FormatPrice((CType(.MKTValue, Double) - CType(.BookValue, Double)).ToString)
                                        .CanBuy = CType(JOnePosition("tradeAccess")("buyAllowed"), Boolean)
                                        .CanSell = CType(JOnePosition("tradeAccess")("sellAllowed"), Boolean)
                                        ' Settled quantity is total minus pending; a total of 100
                                        ' with 30 pending gives "70".
                                        .SettledQty = CType(CType(.TotalQty, Long) - CType(.PendingQty, Long), String)
                                        If .Halted = "false" Then
                                            .Halted = False
                                        Else
                                            .Halted = True
                                        End If
                                    End With
                                    ' The same Holding instance is merged into both the account's
                                    ' list and the aggregate list, keyed by the account name.
                                    PutHoldingIntoHoldingList(AccountNameBNB, CurrentAccount.AccountHoldingList, Holding)
                                    PutHoldingIntoHoldingList(AccountNameBNB, C_NB.AllAccountHoldingList_BK, Holding)
                                Next
                            End If
                            ' Sweep step: both lists are walked from the end so RemoveAt does not
                            ' shift indices that are still to be visited.
                            For i = CurrentAccount.AccountHoldingList.Count - 1 To 0 Step -1
                                If CurrentAccount.AccountHoldingList(i).NeedDelete = True Then
                                    CurrentAccount.AccountHoldingList.RemoveAt(i)
                                End If
                            Next
                            ' The aggregate sweep removes any flagged holding, not only those of
                            ' this account.
                            For i = C_NB.AllAccountHoldingList_BK.Count - 1 To 0 Step -1
                                If C_NB.AllAccountHoldingList_BK.Item(i).NeedDelete = True Then
                                    C_NB.AllAccountHoldingList_BK.RemoveAt(i)
                                End If
                            Next
                            If CurrentAccount.HoldingScanned = False Then
                                CurrentAccount.HoldingScanned = True
                            End If
                            iiii = 1
                        End With
                    Next
                End If
                ' Only after every account has been processed are the account list and then each
                ' account's holdings pushed to the trading platform.
                SendAccountListToTradingPlatForm(C_NB, "NB")
                For Each Holding As Class_Account In C_NB.AccountList_BK
                    C_NB.SendAccountHoldingToTradingPlatform(Holding)
                Next
                ' Reached only when no early return or exception occurred in this pass.
                Broker.CheckingHolding = False
            End If
        Catch ex As Exception
            ' Any exception from the request, the JSON indexing or a type conversion ends the pass
            ' here without being rethrown or reported.
            iiii = 1
        End Try
    End Sub

    ''' <summary>
    ''' Single-account variant: it sends the same request for one account, without realtimePrice,
    ''' and stores the raw text without parsing it or touching any holding list.
    ''' </summary>
    Public Async Sub GetAccountHolding_Http_NB(AccountName As String)
        'https://iiroc.investments.apis.bnc.ca/orion-api/v1/1/accounts/assetsDetail?acctNo=xxx-yyy&acctNo=xxx-yyy
        Dim Broker As Class_Broker = C_NB.BK
        If Broker.IsLoggedIn = True Then
            ' Replace removes every "NB_" in the name, so "NB_123-456" becomes "123-456"; an empty
            ' result means there is no account to query.
            Dim ACN As String = Replace(AccountName, "NB_", "")
            If ACN.Length <= 0 Then
                Exit Sub
            End If
            Dim URL As String
            URL = My.Settings.BrokerSite_NB_Api & "/orion-api/v1/1/accounts/assetsDetail?acctNo=" & ACN
            ' The header set is identical to the all-accounts request and again replaces whatever
            ' the shared client held.
            With WebFunctions_C.MyHttpClient_C.DefaultRequestHeaders
                .Clear()
                .Add("Accept", "application/json, text/plain, */*")
                .Add("Accept-Encoding", "gzip, deflate, br")
                .Add("Accept-Language", "n-US,en;q=0.9,zh-CN;q=0.8,zh;q=0.7")
                .Host = "iiroc.investments.apis.bnc.ca"
                .Add("Referer", "https://client.bnc.ca/")
                .Add("Origin", "https://client.bnc.ca")
                .Add("Nbfg-Api-Lang", "en")
                Dim sec_ch_ua As String = ""
                sec_ch_ua = <s>"Not?A_Brand";v="8", "Chromium";v="108", "Google Chrome";v="108"</s>
                .Add("sec-ch-ua", sec_ch_ua)
                .Add("sec-ch-ua-mobile", "?0")
                .Add("sec-ch-ua-platform", "Windows")
                .Add("Sec-Fetch-Dest", "empty")
                .Add("Sec-Fetch-Mode", "cors")
                .Add("Sec-Fetch-Site", "same-site")
                .Add("Cookie", Broker.CookieStr)
                .Add("x-client-hash", Broker_NB.cfg.NBDB_X_Client_Hash)
                .Add("x-client-version", Broker_NB.cfg.NBDB_X_Client_Version)
                .Add("UserAgent", Broker_NB.cfg.NBDB_User_Agent)
                .Add("X-Request-ID", GetCorrelationID_Random())
                .Add("Authorization", "Bearer " + Broker.Token_Auth)
            End With
            HttpReqMessage_C = New HttpRequestMessage()
            With HttpReqMessage_C
                .Method = HttpMethod.Get
                .Version = New Version(2, 0)
                .RequestUri = New Uri(URL)
            End With
            ' Only the send, the body read and the cookie update are guarded here; errors while
            ' building headers or the URI occur outside this Try.
            Try
                Dim HttpRsp As HttpResponseMessage = Await WebFunctions_C.MyHttpClient_C.SendAsync(HttpReqMessage_C)
                Dim s As String = Await HttpRsp.Content.ReadAsStringAsync()
                GetCookieFromHeaders(HttpRsp, Broker.CookieCollection, Broker.Domain, Broker.CookieStr)
                ' This writes to the same HttpRspStr_Holdings field as the all-accounts pass, so
                ' it replaces that response text.
                Broker.HttpRspStr_Holdings = s
            Catch ex As Exception
                iiii = 1
            End Try
            iiii = 1
        End If
    End Sub

End Module
