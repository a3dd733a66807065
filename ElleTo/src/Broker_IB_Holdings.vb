' Rebuilds IB holdings from portfolio callbacks, in batches bounded by HoldingInfoEnd_IB. The
' first UpdateAccountPortfolio_IB call of a batch picks the account, binds its holdings grid and
' flags that account's existing holdings NeedDelete. Every call then builds a Class_Holding, puts
' it into the account's list and the all-accounts list, sweeps out flagged entries and resends
' data to the trading platform. ProcessAccountValueUpdateEnd_IB sets the flag back to True, which
' ends the batch.
Imports IBApi

Module Broker_IB_Holdings
    ''' <summary>
    ''' True means no batch is open; it starts True, so the first portfolio update opens a batch.
    ''' </summary>
    Public HoldingInfoEnd_IB As Boolean = True
    ''' <summary>
    ''' Set only when a batch opens; later calls in the same batch add to this account's list
    ''' whatever accountNum they carry.
    ''' </summary>
    Private myAccount As Class_Account
    Private MyAccountInfo As Ctrl_AccountInfo
    Private DgvholdingCurrent As DataGridView


    Public Sub UpdateAccountPortfolio_IB(ByRef Contract As IBApi.Contract, position As Decimal, marketPrice As Single,
            marketValue As Double, averageCost As Single, unrealizedPNL As Double, realizedPNL As Double, accountNum As String)
        Dim AccountName As String = "IB_" & accountNum
        Dim account As Class_Account
        Dim holding As Class_Holding
        If Contract.Symbol = "SNAP" Then iiii = 1
        If HoldingInfoEnd_IB = True Then
            HoldingInfoEnd_IB = False
            If C_IB.AccountList_BK.Contains(AccountName) Then
                myAccount = C_IB.AccountList_BK(AccountName)
            Else
                myAccount = New Class_Account
                With myAccount
                    .AccountNum = accountNum
                    .AccountName = AccountName
                    .BrokerName = "IB"
                    C_IB.AccountList_BK.Add(myAccount, AccountName)
                    AddAccountNameToCombo(C_IB.Cmb_Account_NewOrder, AccountName)
                    ' A newly added account makes the order combo display its first entry.
                    C_IB.Cmb_Account_NewOrder.Text = C_IB.Cmb_Account_NewOrder.Items(0).ToString
                End With
            End If
            MyAccountInfo = C_IB.GetAccountInfoTab(AccountName)
            MyAccountInfo.DgvHolding.DataSource = myAccount.AccountHoldingList
            DgvholdingCurrent = MyAccountInfo.DgvHolding
            ' Flags this account's old holdings so that any left unreplaced are removed by the
            ' sweeps below.
            For Each holding In C_IB.AllAccountHoldingList_BK
                If holding.AccountName = AccountName Then holding.NeedDelete = True
            Next
            For Each holding In myAccount.AccountHoldingList
                If holding.AccountName = AccountName Then holding.NeedDelete = True
            Next
        End If

        holding = New Class_Holding
        With holding
            .AccountName = AccountName
            .ExChange = Contract.Exchange
            ' Any exchange other than "CA" is recorded as "US", so the symbol becomes, for
            ' example, "US.AAPL".
            If .ExChange = "CA" Then
                .ExChange = "CA"
            ElseIf .ExChange = "US" Then
                .ExChange = "US"
            Else : .ExChange = "US"
            End If

            .Symbol = .ExChange & "." & Contract.Symbol
            .SecType = Contract.SecType
            .TotalQty = position
            ' A zero position is flagged so that the sweep below removes it.
            If .TotalQty = 0 Then
                .NeedDelete = True
            Else
                .NeedDelete = False
            End If
            .MKTPrice = FormatPrice(marketPrice)
            .MKTValue = FormatPrice(marketValue)
            .AvgCost = FormatPrice(averageCost)
            ' For example, an average cost of 10.5 and a position of 100 give a book value of
            ' 1050.
            .BookValue = FormatPrice(averageCost * position)
            .PLUnrealized = FormatPrice(unrealizedPNL)
            .PL = FormatPrice(realizedPNL)
            .PLPerShare = FormatPrice(unrealizedPNL / position)
            .PendingQty = 0
            PutHoldingIntoHoldingList(.AccountName, myAccount.AccountHoldingList, holding)

            PutHoldingIntoHoldingList(.AccountName, C_IB.AllAccountHoldingList_BK, holding)


        End With
        ' Walks backwards so that RemoveAt doesn't skip entries; this runs on every call, not only
        ' at the end of the batch.
        For i = myAccount.AccountHoldingList.Count - 1 To 0 Step -1
            If myAccount.AccountHoldingList(i).NeedDelete = True Then
                myAccount.AccountHoldingList.RemoveAt(i)
            End If
        Next
        For i = C_IB.AllAccountHoldingList_BK.Count - 1 To 0 Step -1
            If C_IB.AllAccountHoldingList_BK(i).NeedDelete = True Then
                C_IB.AllAccountHoldingList_BK.RemoveAt(i)
            End If
        Next

        ' Pushes the account list and every IB account's holdings after each single portfolio row.
        SendAccountListToTradingPlatForm(C_IB, "IB")
        For Each account In C_IB.AccountList_BK
            C_IB.SendAccountHoldingToTradingPlatform(account)
        Next
    End Sub

    Public Sub UpdateAllAccountPosition_IB(ByRef e As PositionEventArgs)

    End Sub

    Public Sub ProcessPositionEnd_IB()
        iiii = 1
    End Sub
End Module
