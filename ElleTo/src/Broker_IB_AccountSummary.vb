' Keeps IB account records in C_IB.AccountList_BK, keyed by "IB_" plus the account number, in step
' with the broker's account-list and account-value callbacks. ProcessAccountList_IB builds or
' reuses an account for each listed number and binds its info tab. It then subscribes to updates
' for every known account in turn. Each value callback lands in ProcessAccountValueUpdate_IB,
' which copies recognised keys onto the account. The per-account download-end callback refreshes
' the tab, drops holdings flagged NeedDelete, pushes accounts and holdings to the trading platform
' and closes the holdings batch opened in Broker_IB_Holdings; order status is requested once the
' last listed account has finished.
Imports AccountInfoCtrl
Imports IBApi

Module Broker_IB_AccountSummary
    ''' <summary>
    ''' Text log of the account-value callbacks since the last ReqAllAccountUpdates_IB; each
    ''' callback appends one line ending in vbCrLf.
    ''' </summary>
    Public AccountValueStr As String = ""
    ''' <summary>
    ''' Number from the last non-blank entry of the most recent account list;
    ''' ProcessAccountValueUpdateEnd_IB compares against it to know when to request order status.
    ''' </summary>
    Public LastAccountNum_IB As String = ""
    Public Sub ReqAccountList_IB()
        Broker_IB.API.reqManagedAccts()
    End Sub
    Public Sub ReqAccountUpdates_IB(AccountNum As String)
        Broker_IB.API.reqAccountUpdates(True, AccountNum)
    End Sub
    Public Sub ReqAllAccountUpdates_IB()
        ' Clears the value log, then subscribes to each known account in collection order, with
        ' Delay(2000) between requests; with no accounts nothing is requested.
        AccountValueStr = ""
        If C_IB.AccountList_BK.Count > 0 Then
            For Each account As Class_Account In C_IB.AccountList_BK
                ReqAccountUpdates_IB(account.AccountNum)
                Delay(2000)
            Next
        End If
    End Sub
    ''' <summary>
    ''' Expects a comma-separated list such as "A1,A2", which gives the accounts "IB_A1" and
    ''' "IB_A2"; blank pieces are skipped, and an empty string does nothing at all.
    ''' </summary>
    Public Sub ProcessAccountList_IB(AccountListStr As String)
        Dim account As Class_Account
        Dim AccountName As String
        If AccountListStr.Length > 0 Then
            Dim AccountList As String() = Split(AccountListStr, ",")

            For i = 0 To AccountList.Count - 1
                If AccountList(i).Trim.Length > 0 Then
                    AccountName = "IB_" & AccountList(i)
                    LastAccountNum_IB = AccountList(i)
                    ' Reusing an existing record keeps a repeated account list from adding
                    ' duplicates; a new record starts with only number, name and broker set.
                    If C_IB.AccountList_BK.Contains(AccountName) Then
                        account = C_IB.AccountList_BK(AccountName)
                    Else
                        account = New Class_Account
                        account.AccountNum = AccountList(i)
                        account.AccountName = AccountName
                        account.BrokerName = "IB"
                        C_IB.AccountList_BK.Add(account, AccountName)
                    End If
                    Debug.Print("account num=" & account.AccountNum)
                    With account
                        AddAccountNameToCombo(C_IB.Cmb_Account_NewOrder, AccountName)
                        Dim accountInfo = C_IB.GetAccountInfoTab(AccountName)
                        accountInfo.DgvHolding.DataSource = account.AccountHoldingList
                        accountInfo.DgvOrderStatus.DataSource = account.AccountOrderList
                        With accountInfo.ListAccountInfo
                            .Items.Clear()
                            ' The summary shows whatever values the account holds at this point;
                            ' ProcessAccountValueUpdateEnd_IB rewrites these two lines once the
                            ' account's values have arrived.
                            .Items.Add("Cash:" & account.CashBalance.ToString & "     BuyingPower:" & account.BuyingPower.ToString)
                            .Items.Add("Holding:" & account.PositonValue.ToString & "     NetEquity:" & account.NetEquity.ToString)
                        End With
                    End With
                End If
            Next
            ' Reached only for a non-empty list, after every listed account exists in the
            ' collection.
            ReqAllAccountUpdates_IB()

        End If

    End Sub
    Public Sub ProcessAccountSummaryData_IB(e As AccountSummaryEventArgs)
    End Sub
    Public Sub ProcessAccountSummaryEnd_IB(e As AccountSummaryEndEventArgs)
    End Sub

    ''' <summary>
    ''' Handles one key/value/currency row for one account; the rows arrive after
    ''' ReqAccountUpdates_IB and end with ProcessAccountValueUpdateEnd_IB.
    ''' </summary>
    Public Sub ProcessAccountValueUpdate_IB(e As UpdateAccountValueEventArgs)
        Dim account As Class_Account
        Dim Key As String = e.key

        Dim currency = e.currency
        Dim value As String = e.value
        Dim AccountNum = e.accountName
        Dim AccountName = "IB_" & AccountNum

        iiii = 1
        AccountValueStr = AccountValueStr & "e.accountName=" & e.accountName & "     e.key=" & e.key & "     e.currency= " & e.currency & "     e.value=" & e.value & vbCrLf
        ' A value for an unseen number still gets an account, built with the same key form as
        ' ProcessAccountList_IB.
        If C_IB.AccountList_BK.Contains(AccountName) Then
            account = C_IB.AccountList_BK(AccountName)
        Else
            account = New Class_Account
            account.AccountNum = AccountNum
            account.AccountName = AccountName
            account.BrokerName = "IB"
            C_IB.AccountList_BK.Add(account, AccountName)
        End If
        If IsNumeric(e.value) Then
            If CSng(e.value) > 0 Then Key = e.key
        End If
        With account
            ' Keys not listed here are still logged in AccountValueStr but change nothing on the
            ' account.
            Select Case e.key
                Case "AccountCode"
                    .AccountID = e.value
                Case "AccountReady"
                    .IsReady = e.value
                Case "AccountType"
                    .AccountType = e.value

                Case "AccruedCash"
                    .AccruedCash = FormatPrice(e.value)
                Case "AccruedDividend"
                    .AccruedDividend = e.value
                Case "AvailableFunds"
                    .AvailableFunds = e.value
                Case "BuyingPower"
                    .BuyingPower = e.value
                Case "CashBalance"
                    ' BASE feeds CashBalance. A positive CAD or USD row also sets Currency, so if
                    ' both are positive, the row received later wins. Other currencies besides
                    ' CNY, CHF and EUR are dropped.
                    If e.currency = "BASE" Then
                        .CashBalance = e.value

                    ElseIf e.currency = "CAD" Then
                        .CashBalance_CAD = e.value
                        If (.CashBalance_CAD > 0) Then .Currency = "CAD"
                    ElseIf e.currency = "USD" Then
                        .CashBalance_USD = e.value
                        If (.CashBalance_USD > 0) Then .Currency = "USD"

                    ElseIf e.currency = "CNY" Then
                        .CashBalance_CNY = e.value
                    ElseIf e.currency = "CHF" Then
                        .CashBalance_CHF = e.value
                    ElseIf e.currency = "EUR" Then
                        .CashBalance_EUR = e.value
                    Else
                    End If
                Case "FullAvailableFunds"
                    .FullyAvailableFunds = e.value
                Case "FundValue"
                    .FundValue = e.value
                Case "FutureOptionValue"
                    .FutureOptionValue = e.value
                Case "FuturesPNL"
                    .FuturePNL = e.value
                Case "GrossPositionValue"
                    .PositonValue = e.value
                Case "MutualFundValue"
                    .MutualFundValue = e.value
                Case "NetLiquidation"
                    .NetEquity = e.value
                Case "OptionMarketValue"
                    .OptionMKTValue = e.value
                Case "RealizedPnL"
                    .RealizedPnL = e.value
                Case "StockMarketValue"
                    .StockMKTValue = e.value
                Case "TotalCashBalance"
                    .TotalCashBalance = e.value
                Case "TradingType-S"
                    .TradingType = e.value
                Case "UnrealizedPnL"
                    .UnRealizedPnL = e.value
                Case "WarrantValue"
                    .WarrantValue = e.value
            End Select
        End With
    End Sub
    ''' <summary>
    ''' Runs once for each subscribed account, when that account's download finishes.
    ''' </summary>
    Public Sub ProcessAccountValueUpdateEnd_IB(e As AccountDownloadEndEventArgs)
        Dim account As Class_Account
        Dim AccountNum = e.account
        Dim AccountName = "IB_" & AccountNum
        AccountValueStr = AccountValueStr
        AddAccountNameToCombo(C_IB.Cmb_Account_NewOrder, AccountName)
        If C_IB.AccountList_BK.Contains(AccountName) Then
            account = C_IB.AccountList_BK(AccountName)
        Else
            account = New Class_Account
            account.AccountNum = AccountNum
            account.AccountName = AccountName
            account.BrokerName = "IB"
            C_IB.AccountList_BK.Add(account, AccountName)

        End If
        ' Rebinds the grids and rewrites the summary lines with the values gathered by
        ' ProcessAccountValueUpdate_IB.
        With account
            With C_IB.GetAccountInfoTab(AccountName)
                .DgvHolding.DataSource = account.AccountHoldingList
                .DgvOrderStatus.DataSource = account.AccountOrderList
                With .ListAccountInfo
                    .Items.Clear()
                    .Items.Add("Cash:" & account.CashBalance.ToString & "     BuyingPower:" & account.BuyingPower.ToString)
                    .Items.Add("Holding:" & account.PositonValue.ToString & "     NetEquity:" & account.NetEquity.ToString)
                End With
            End With
        End With


        ' Walks backwards so that RemoveAt doesn't shift entries still to be checked; holdings
        ' still flagged NeedDelete after the portfolio batch are dropped here.
        For i = account.AccountHoldingList.Count - 1 To 0 Step -1
            If account.AccountHoldingList(i).NeedDelete = True Then
                account.AccountHoldingList.RemoveAt(i)
            End If
        Next
        For i = C_IB.AllAccountHoldingList_BK.Count - 1 To 0 Step -1
            If C_IB.AllAccountHoldingList_BK(i).NeedDelete = True Then
                C_IB.AllAccountHoldingList_BK.RemoveAt(i)
            End If
        Next

        If account.HoldingScanned = False Then account.HoldingScanned = True
        SendAccountListToTradingPlatForm(C_IB, "IB")
        ' Resends holdings for every IB account, not only the one that just finished.
        For Each account In C_IB.AccountList_BK
            C_IB.SendAccountHoldingToTradingPlatform(account)
        Next
        ' Closes the holdings batch, so the next UpdateAccountPortfolio_IB call opens a fresh one.
        HoldingInfoEnd_IB = True
        ' Order status is requested only after the account that came last in the account list has
        ' ended its download.
        If AccountNum = LastAccountNum_IB Then ReqAllOrderStatus_IB()


    End Sub

End Module
