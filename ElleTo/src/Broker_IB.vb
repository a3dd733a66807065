Imports IBApi

''' <summary>
''' The link to Trader Workstation. API sends the requests; TWS's answers come back through
''' EWrapperImpl below, which hands them to the handlers of the Broker_IB_* modules.
''' </summary>
Module Broker_IB
    Public API As EClientSocket
    ''' <summary>
    ''' Counts the ids of history requests (ReqHST_IB_Winform adds one before each).
    ''' </summary>
    Public IBReqID As Integer
    ''' <summary>
    ''' One scanner object, set afresh by GetScanner_IB before each scanner request.
    ''' </summary>
    Public MyScanner As New ScannerSubscription

    ''' <summary>
    ''' Connects to the IP and port kept by Settings_Broker (an empty IP is this machine). TWS then
    ''' sends the next order id (login) and the account list (account, holding and order downloads).
    ''' A refused connection comes back as an error message.
    ''' </summary>
    Public Sub IB_ConnectToTWS()
        If API IsNot Nothing Then API.eDisconnect()
        API = New EClientSocket(New EWrapperImpl(My.Forms.Frm_IB))
        API.eConnect(AtomSettings.BrokerSettings.IP_IB, AtomSettings.BrokerSettings.Port_IB, 0)
        If API.IsConnected Then
            Dim Reader As New EReader(API)
            Reader.Start()
        End If
    End Sub
End Module

''' <summary>
''' TWS's callbacks arrive on the reader's thread; each is handed to the user-interface thread
''' through Frm_IB's window (Ctrl_Broker shows and hides Frm_IB to create it), in the order they came.
''' </summary>
Class EWrapperImpl
    Implements EWrapper
    Private ReadOnly UI As Control

    Sub New(UIForm As Control)
        UI = UIForm
    End Sub

    Private Sub Post(Work As Action)
        UI.BeginInvoke(Work)
    End Sub

    Public Sub [error](id As Integer, errorCode As Integer, errorMsg As String) Implements EWrapper.error
        Post(Sub() ShowErrorMsg(errorMsg & " In IB(" & errorCode & ", id " & id & ")"))
    End Sub
    Public Sub connectionClosed() Implements EWrapper.connectionClosed
        ' The next connection logs in again (ProcessLogIn_IB acts once per login).
        Post(Sub() User.IBLoggedIn = False)
    End Sub
    Public Sub nextValidId(orderId As Integer) Implements EWrapper.nextValidId
        ' PlaceNewOrder_IB adds one before it places, so its next order gets orderId.
        Post(Sub()
                 NextOrderId_IB = orderId - 1
                 ProcessLogIn_IB()
             End Sub)
    End Sub
    Public Sub managedAccounts(accountsList As String) Implements EWrapper.managedAccounts
        Post(Sub() ProcessAccountList_IB(accountsList))
    End Sub
    Public Sub updateAccountValue(key As String, value As String, currency As String, accountName As String) Implements EWrapper.updateAccountValue
        Post(Sub() ProcessAccountValueUpdate_IB(New UpdateAccountValueEventArgs With {.key = key, .value = value, .currency = currency, .accountName = accountName}))
    End Sub
    Public Sub updatePortfolio(contract As Contract, position As Decimal, marketPrice As Double, marketValue As Double, averageCost As Double,
                               unrealizedPNL As Double, realizedPNL As Double, accountName As String) Implements EWrapper.updatePortfolio
        Post(Sub() UpdateAccountPortfolio_IB(contract, position, marketPrice, marketValue, averageCost, unrealizedPNL, realizedPNL, accountName))
    End Sub
    Public Sub accountDownloadEnd(account As String) Implements EWrapper.accountDownloadEnd
        Post(Sub() ProcessAccountValueUpdateEnd_IB(New AccountDownloadEndEventArgs With {.account = account}))
    End Sub
    Public Sub position(account As String, contract As Contract, pos As Decimal, avgCost As Double) Implements EWrapper.position
        Post(Sub() UpdateAllAccountPosition_IB(New PositionEventArgs With {.account = account, .contract = contract, .position = pos, .avgCost = avgCost}))
    End Sub
    Public Sub positionEnd() Implements EWrapper.positionEnd
        Post(AddressOf ProcessPositionEnd_IB)
    End Sub
    Public Sub openOrder(orderId As Integer, contract As Contract, order As Order, orderState As OrderState) Implements EWrapper.openOrder
        Post(Sub() ProcessOpenOrderStatus_IB(New OpenOrderEventArgs With {.orderId = orderId, .contract = contract, .order = order, .orderState = orderState}))
    End Sub
    Public Sub openOrderEnd() Implements EWrapper.openOrderEnd
        Post(AddressOf ProcessOpenOrderStatusEnd_IB)
    End Sub
    Public Sub orderStatus(orderId As Integer, status As String, filled As Decimal, remaining As Decimal, avgFillPrice As Double, permId As Integer,
                           parentId As Integer, lastFillPrice As Double, clientId As Integer, whyHeld As String, mktCapPrice As Double) Implements EWrapper.orderStatus
        Post(Sub() ProcessOrderStatusChange_IB(New OrderStatusEventArgs With {.orderId = orderId, .status = status, .filled = filled, .remaining = remaining,
             .avgFillPrice = avgFillPrice, .permId = permId, .parentId = parentId, .lastFillPrice = lastFillPrice, .clientId = clientId,
             .whyHeld = whyHeld, .mktCapPrice = mktCapPrice}))
    End Sub
    Public Sub execDetails(reqId As Integer, contract As Contract, execution As Execution) Implements EWrapper.execDetails
        Post(Sub() ProcessOrderExecDetails(New ExecDetailsEventArgs With {.reqId = reqId, .contract = contract, .execution = execution}))
    End Sub
    Public Sub execDetailsEnd(reqId As Integer) Implements EWrapper.execDetailsEnd
        Post(Sub() ProcessOrderExecDetailsEnd(New ExecDetailsEndEventArgs With {.reqId = reqId}))
    End Sub
    ''' <summary>
    ''' Each bar becomes one line "date,open,high,low,close,volume,count,WAP" of its request's
    ''' HST_StringBuilder; the end sends the whole request on (ProcessHstMsg_IB).
    ''' </summary>
    Public Sub historicalData(reqId As Integer, [date] As String, open As Double, high As Double, low As Double, close As Double,
                              volume As Decimal, count As Integer, WAP As Decimal) Implements EWrapper.historicalData
        Post(Sub()
                 For Each MyHSTReq In HSTWaitList
                     If MyHSTReq.ReqID = reqId Then
                         MyHSTReq.HST_StringBuilder.Append(Join({[date], open, high, low, close, volume, count, WAP}, ",") & vbCrLf)
                     End If
                 Next
             End Sub)
    End Sub
    Public Sub historicalDataEnd(reqId As Integer, start As String, [end] As String) Implements EWrapper.historicalDataEnd
        Post(Sub() ProcessHstMsg_IB(reqId))
    End Sub
    Public Sub scannerData(reqId As Integer, rank As Integer, contractDetails As ContractDetails, distance As String, benchmark As String,
                           projection As String, legsStr As String) Implements EWrapper.scannerData
        Post(Sub() ProcessScannerData_IB(reqId, rank, contractDetails.Contract))
    End Sub
    Public Sub scannerDataEnd(reqId As Integer) Implements EWrapper.scannerDataEnd
        Post(Sub() ProcessScanDataEndMsg_IB(reqId))
    End Sub
End Class
