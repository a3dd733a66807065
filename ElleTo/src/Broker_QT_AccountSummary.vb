' Builds the QT account list and loads each account's CAD balances. GetAllAccountList_QT reads
' v1/accounts, registers new accounts in C_QT.AccountList_BK, then awaits
' GetAccountBalance_All_QT. That function queries each account's balances in turn and then sends
' the list to the trading platform. Both requests are skipped unless C_QT.BK.IsLoggedIn is True.
Imports Newtonsoft.Json.Linq

Module Broker_QT_AccountSummary
    ''' <summary>
    ''' Returns "OK" once accounts and balances are loaded and an empty string when not logged in;
    ''' an empty or malformed reply makes the parse throw, which is reported as a login prompt.
    ''' </summary>
    Async Function GetAllAccountList_QT() As Task(Of String)
        Dim BK As Class_Broker
        BK = C_QT.BK
        With BK
            Try
                If .IsLoggedIn = False Then
                    Return ""
                End If
                Dim api As String = .api_server & "v1/accounts"
                Dim HttpRspStr_Holdings As String = Await RestRequest_Get_QT(api)
                iiii = 1
                .HttpRspStr_Accounts = HttpRspStr_Holdings
                Dim AccountsJson As JObject = JObject.Parse(.HttpRspStr_Accounts)
                Dim QTUser As String = AccountsJson("userId").ToString
                Dim i, j As Integer
                i = AccountsJson("accounts").Count()
                j = AccountsJson("accounts").Count() - 1
                i = 0
                Do While i <= j
                    Dim PerAccount As JObject = AccountsJson("accounts")(i)
                    Dim MyAccount_Num As String = PerAccount("number").ToString()
                    Dim MyAccount_Name As String
                    ' Name and key are "QT_" plus the number, e.g. 12345678 gives "QT_12345678";
                    ' the balance and holdings code build the same key, so the format must match
                    ' there.
                    MyAccount_Name = "QT" & "_" & MyAccount_Num

                    Dim MyAccount As Class_Account
                    ' Known accounts are kept as they are, so repeated calls add no duplicates.
                    If C_QT.AccountList_BK.Contains(MyAccount_Name) Then
                        MyAccount = CType(C_QT.AccountList_BK(MyAccount_Name), Class_Account)
                    Else
                        MyAccount = New Class_Account
                        MyAccount.AccountNum = MyAccount_Num
                        MyAccount.AccountName = MyAccount_Name
                        MyAccount.BrokerName = "QT"
                        MyAccount.AccountID = MyAccount_Num
                        MyAccount.AccountType = PerAccount("type").ToString
                        C_QT.AccountList_BK.Add(MyAccount, MyAccount_Name)
                    End If
                    i = i + 1
                Loop
                ' Balances are loaded only after the list is complete, because
                ' GetAccountBalance_All_QT walks AccountList_BK.
                Await GetAccountBalance_All_QT()
                Return "OK"
            Catch ex As Exception
                ShowMsgHandler.ShowErrorMsg("Please Login to get all account list for QT!")
            End Try
        End With
    End Function

    ''' <summary>
    ''' Each balance call is awaited before the next, and the list is sent only after all have
    ''' finished.
    ''' </summary>
    Async Function GetAccountBalance_All_QT() As Task
        For Each MyAC In C_QT.AccountList_BK
            Await GetAccountBalance_QT(MyAC.AccountNum)
        Next

        SendAccountListToTradingPlatForm(C_QT, "QT")
    End Function

    Private Async Function GetAccountBalance_QT(AccountNum As String) As Task(Of String)
        If C_QT.BK.IsLoggedIn = False Then
            Return ""
        End If

        Dim MyAccountName As String
        MyAccountName = "QT_" & AccountNum
        Dim HttpRspStr As String = Await RestRequest_Get_QT(C_QT.BK.api_server & "v1/accounts/" & AccountNum & "/balances")

        ' An empty reply is taken as an expired session: the refresh token is re-read from
        ' C_QT.Txt_Token, a new access token is requested, the broker info is saved, and this
        ' account's balance is not retried.
        If HttpRspStr.Length <= 0 Then
            C_QT.BK.IsLoggedIn = False
            C_QT.BK.Token_Refresh = C_QT.Txt_Token.Text.Trim
            GetAccessToken_QT(C_QT.BK)
            C_QT.SaveBrokerInfoToFile(C_QT.BK)
            Return ""
        End If

        Dim BalanceJson As JObject = JObject.Parse(HttpRspStr)
        Dim i, j As Integer
        i = BalanceJson("perCurrencyBalances").Count
        j = BalanceJson("perCurrencyBalances").Count - 1
        i = 0
        Do While i <= j
            ' Only the CAD entry updates the account; an account not yet listed is created here
            ' with just number, name and broker.
            If BalanceJson("perCurrencyBalances")(i)("currency").ToString = "CAD" Then
                Dim MyAccount As Class_Account
                If C_QT.AccountList_BK.Contains(MyAccountName) Then
                    MyAccount = CType(C_QT.AccountList_BK(MyAccountName), Class_Account)
                Else
                    MyAccount = New Class_Account
                    MyAccount.AccountNum = AccountNum
                    MyAccount.AccountName = MyAccountName
                    MyAccount.BrokerName = "QT"
                    C_QT.AccountList_BK.Add(MyAccount, MyAccountName)
                End If

                With MyAccount
                    If BalanceJson("perCurrencyBalances")(i)("cash") IsNot Nothing Then
                        .CashBalance = BalanceJson("perCurrencyBalances")(i)("cash").ToString
                        .BuyingPower = BalanceJson("perCurrencyBalances")(i)("buyingPower").ToString
                        .PositonValue = BalanceJson("perCurrencyBalances")(i)("marketValue").ToString
                        .NetEquity = BalanceJson("perCurrencyBalances")(i)("totalEquity").ToString
                        ' Currency is tagged only when equity is non-empty and not the literal
                        ' "0", so "0.0" still counts.
                        If .NetEquity.Length > 0 AndAlso .NetEquity <> "0" Then
                            If BalanceJson("perCurrencyBalances")(i)("currency").ToString = "CAD" Then
                                MyAccount.Currency = AddNameToString(MyAccount.Currency, "CAD", "/")
                            ElseIf BalanceJson("perCurrencyBalances")(i)("currency").ToString = "USD" Then
                                MyAccount.Currency = AddNameToString(MyAccount.Currency, "USD", "/")
                            End If
                        End If
                    End If
                    ' Per account the UI is refreshed: the name goes into the new-order combo, the
                    ' info tab grids bind to its holding and order lists, and the list box is
                    ' rewritten, e.g. "Cash:100     BuyingPower:200     Holding:50
                    ' NetEquity:150".
                    AddAccountNameToCombo(C_QT.Cmb_Account_NewOrder, MyAccountName)
                    Dim QT_INFO As Ctrl_AccountInfo = C_QT.GetAccountInfoTab(MyAccountName)
                    QT_INFO.DgvHolding.DataSource = MyAccount.AccountHoldingList
                    QT_INFO.DgvOrderStatus.DataSource = MyAccount.AccountOrderList
                    Dim AccountDetailList As ListBox = QT_INFO.ListAccountInfo
                    AccountDetailList.Items.Clear()
                    AccountDetailList.Items.Add("Cash:" & .CashBalance.ToString & "     BuyingPower:" & .BuyingPower.ToString & "     Holding:" & .PositonValue.ToString & "     NetEquity:" & .NetEquity.ToString)
                End With
            End If
            i = i + 1
        Loop
        Return ""
    End Function
End Module
