' IBApi stand-in (replacement for the Interactive Brokers TWS API client): the callbacks through which
' EReader hands Trader Workstation's messages to the program. They run on the reader's thread.
Namespace IBApi

    Public Interface EWrapper
        Sub [error](id As Integer, errorCode As Integer, errorMsg As String)
        Sub connectionClosed()
        Sub nextValidId(orderId As Integer)
        Sub managedAccounts(accountsList As String)
        Sub updateAccountValue(key As String, value As String, currency As String, accountName As String)
        Sub updatePortfolio(contract As Contract, position As Decimal, marketPrice As Double, marketValue As Double,
                            averageCost As Double, unrealizedPNL As Double, realizedPNL As Double, accountName As String)
        Sub accountDownloadEnd(account As String)
        Sub position(account As String, contract As Contract, pos As Decimal, avgCost As Double)
        Sub positionEnd()
        Sub openOrder(orderId As Integer, contract As Contract, order As Order, orderState As OrderState)
        Sub openOrderEnd()
        Sub orderStatus(orderId As Integer, status As String, filled As Decimal, remaining As Decimal, avgFillPrice As Double,
                        permId As Integer, parentId As Integer, lastFillPrice As Double, clientId As Integer, whyHeld As String, mktCapPrice As Double)
        Sub execDetails(reqId As Integer, contract As Contract, execution As Execution)
        Sub execDetailsEnd(reqId As Integer)
        Sub historicalData(reqId As Integer, [date] As String, open As Double, high As Double, low As Double, close As Double,
                           volume As Decimal, count As Integer, WAP As Decimal)
        Sub historicalDataEnd(reqId As Integer, start As String, [end] As String)
        Sub scannerData(reqId As Integer, rank As Integer, contractDetails As ContractDetails, distance As String,
                        benchmark As String, projection As String, legsStr As String)
        Sub scannerDataEnd(reqId As Integer)
    End Interface

End Namespace
