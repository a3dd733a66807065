' Keeps the IB order lists in step with IB's open-order messages using a mark-and-sweep pass. The
' first open-order message after an end message sets NeedDelete on every cached order. Each
' message then builds a fresh Class_Order and merges it into the account's list and the combined
' list. The end message removes entries still flagged and sends every account's orders to the
' trading platform. Status-change and execution messages find cached orders by PermId, update
' their fill quantities, prices and status, and call OrderHasChanged.
Imports IBApi

Module Broker_IB_OrderStatus

    ''' <summary>
    ''' Holds the order built by the latest open-order message. ProcessOrderStatusChange_IB checks
    ''' it before scanning the combined list.
    ''' </summary>
    Dim MyOpenOrder As Class_Order

    ''' <summary>
    ''' True between cycles, so the next open-order message starts a new marking pass. The first
    ''' message sets it False and ProcessOpenOrderStatusEnd_IB sets it back to True. If the end
    ''' message never arrives, later messages skip the marking.
    ''' </summary>
    Public IBOpenOrderInfoEnd As Boolean = True
    Public Sub ReqAllOrderStatus_IB()

        ' IB answers with one open-order callback per order and then an end callback, which drive
        ' the two handlers below.
        Broker_IB.API.reqAllOpenOrders()

    End Sub
    Public Sub ProcessOpenOrderStatus_IB(ByRef e As OpenOrderEventArgs)

        ' With no accounts loaded, the message is dropped before any marking, so the flag stays
        ' True and the account lookup below is never reached.
        If C_IB.AccountList_BK.Count = 0 Then Return

        ' Marks every cached order in both the combined list and the per-account lists. Any order
        ' the merge below does not refresh is removed by the end handler.
        If IBOpenOrderInfoEnd Then
            IBOpenOrderInfoEnd = False
            For Each singleorder In C_IB.AllAccountOrderList_BK
                singleorder.NeedDelete = True
            Next

            For Each myaccount As Class_Account In C_IB.AccountList_BK
                If myaccount.AccountOrderList.Count >= 0 Then
                    For Each singleorder As Class_Order In myaccount.AccountOrderList
                        singleorder.NeedDelete = True
                    Next
                End If
            Next
        End If

        ' A new object is built for each message, so MyOpenOrder always refers to the latest one.
        MyOpenOrder = New Class_Order

        With MyOpenOrder

            .OrderBroker = "IB"
            .OrderId_IB = e.orderId
            ' PermId becomes OrderIdBroker, the key that the status and execution handlers search
            ' on.
            .OrderIdBroker = e.order.PermId
            .OrderAction = e.order.Action
            .AccountNum = e.order.Account
            ' Builds the account key used for the lookup below, for example account "DU1" gives
            ' "IB_DU1".
            .AccountName = "IB_" & .AccountNum

            .Currency = e.contract.Currency


            ' Only CAD and USD set a prefix; any other currency leaves ExChange at whatever
            ' Class_Order gives it.
            If .Currency = "CAD" Then
                .ExChange = "CA"
            ElseIf .Currency = "USD" Then
                .ExChange = "US"
            End If

            ' For example, USD with symbol "AAPL" gives "US.AAPL".
            .Symbol = .ExChange & "." & e.contract.Symbol
            .SecType = e.contract.SecType

            ' Starts with nothing filled; later status and execution messages correct the fill
            ' figures.
            .QtyOrder = e.order.TotalQuantity
            .QtyFilled = 0
            .QtyRemain = e.order.TotalQuantity
            .AvgFilledPrice = 0

            .OrderStatus = ""
            .OrderType = e.order.OrderType
            .OrderPrice = e.order.LmtPrice
            .OrderExpireDate = e.order.GoodTillDate

            .OrderStatus = e.orderState.Status

            Dim tempaccount As Class_Account = C_IB.AccountList_BK(.AccountName)

            ' The same order is merged into the account's own list and into the combined list,
            ' each time with the account's OrderScanned flag.
            C_IB.UpdateAccountOrderList(.AccountName, MyOpenOrder, tempaccount.AccountOrderList, tempaccount.OrderScanned, "")
            C_IB.UpdateAccountOrderList(.AccountName, MyOpenOrder, C_IB.AllAccountOrderList_BK, tempaccount.OrderScanned, "ALL")


        End With

    End Sub
    Public Sub ProcessOpenOrderStatusEnd_IB()

        IBOpenOrderInfoEnd = True

        ' Walks backwards so that RemoveAt does not shift unvisited items and skip them.
        For i = C_IB.AllAccountOrderList_BK.Count - 1 To 0 Step -1
            If C_IB.AllAccountOrderList_BK(i).NeedDelete Then
                C_IB.AllAccountOrderList_BK.RemoveAt(i)
            End If
        Next


        For Each myaccount In C_IB.AccountList_BK
            For i = myaccount.AccountOrderList.Count - 1 To 0 Step -1
                If myaccount.AccountOrderList(i).NeedDelete = True Then
                    myaccount.AccountOrderList.RemoveAt(i)
                End If
            Next
            ' After the first full cycle, OrderScanned stays True and is passed to
            ' UpdateAccountOrderList on later cycles.
            If myaccount.OrderScanned = False Then
                myaccount.OrderScanned = True
            End If
            ' Sent for every account, even when nothing in its list changed.
            C_IB.SendAccontOrderStatusMsgToTradingPlatform(myaccount)
        Next


    End Sub
    Public Sub ProcessCompletedOrderStatus_IB(e As OpenOrderEventArgs)

    End Sub
    Public Sub ProcessCompletedOrderStatusEnd_IB()

    End Sub

    Public Sub ProcessOrderStatusChange_IB(ByRef e As OrderStatusEventArgs)

        Dim vals As String = "order status: orderId=" & e.orderId & " client id=" & e.clientId & " permId=" & e.permId &
        " status=" & e.status & " filled=" & Util.DecimalMaxString(e.filled) & " remaining=" & Util.DecimalMaxString(e.remaining) &
        " avgFillPrice=" & e.avgFillPrice & " lastFillPrice=" & e.lastFillPrice & " parentId=" & e.parentId &
        " whyHeld=" & e.whyHeld & " mktCapPrice=" & e.mktCapPrice

        Dim ExistOrder As Class_Order

        ' An order matches when its OrderIdBroker equals the message's permId.
        If IsNothing(MyOpenOrder) = False Then
            If MyOpenOrder.OrderIdBroker = e.permId Then
                ExistOrder = MyOpenOrder
            End If
        End If

        If IsNothing(ExistOrder) Then
            For Each singleorder As Class_Order In C_IB.AllAccountOrderList_BK
                If singleorder.OrderIdBroker = e.permId Then
                    ExistOrder = singleorder
                    Exit For
                End If
            Next
        End If

        If IsNothing(ExistOrder) = False Then

            With ExistOrder

                .OrderStatus = e.status

                .QtyFilled = e.filled

                .QtyRemain = e.remaining

                .AvgFilledPrice = e.avgFillPrice

                'order was partially filled
                If .QtyOrder <> .QtyRemain And CSng(.QtyRemain) > 0 Then
                    ' For example, QtyOrder 100 and remaining 40 gives "PartialFilled". Remaining
                    ' 0 keeps IB's own status text.
                    .OrderStatus = "PartialFilled"
                End If

            End With

            ' Runs only when a cached order matched; unmatched status messages are ignored.
            C_IB.OrderHasChanged(ExistOrder)

        End If

    End Sub

    Public Sub ProcessOrderExecDetails(ByRef e As ExecDetailsEventArgs)
        Dim reqid As Integer = e.reqId
        Dim contractDetails As Contract = e.contract
        Dim execution As Execution = e.execution

        Dim ExistOrder As Class_Order
        ' Unlike the status handler, only the combined list is searched.
        For Each singleorder As Class_Order In C_IB.AllAccountOrderList_BK
            If singleorder.OrderIdBroker = e.execution.PermId Then
                ExistOrder = singleorder
                Exit For
            End If
        Next


        If IsNothing(ExistOrder) = False Then
            With ExistOrder
                .OrderId_IB = e.execution.OrderId
                .QtyFilled = e.execution.CumQty
                .AvgFilledPrice = e.execution.AvgPrice

                ' For example, QtyOrder 100 and CumQty 60 gives QtyRemain 40 and "PartialFilled";
                ' CumQty 100 gives "Filled". If CumQty exceeds QtyOrder, QtyRemain goes negative
                ' and the status is left as it was.
                If .QtyOrder = .QtyFilled Then
                    .QtyRemain = 0
                    .OrderStatus = "Filled"
                Else
                    .QtyRemain = CLng(.QtyOrder) - CLng(.QtyFilled)
                    If CLng(.QtyRemain) > 0 Then
                        .OrderStatus = "PartialFilled"
                    End If
                End If

            End With
            C_IB.OrderHasChanged(ExistOrder)
        End If

        ' The execution is logged whether or not a cached order matched.
        m_utils.addListItem(Utils.ListType.ServerResponses, " ---- Execution Details begin ----", True)
        m_utils.addListItem(Utils.ListType.ServerResponses, "reqId = " & e.reqId, True)
        m_utils.addListItem(Utils.ListType.ServerResponses, "Contract:", True)
        With e.contract
            m_utils.addListItem(Utils.ListType.ServerResponses, "  conId=" & .ConId, True)
            m_utils.addListItem(Utils.ListType.ServerResponses, "  symbol=" & .Symbol, True)
            m_utils.addListItem(Utils.ListType.ServerResponses, "  secType=" & .SecType, True)
            m_utils.addListItem(Utils.ListType.ServerResponses, "  lastTradeDate=" & .LastTradeDateOrContractMonth, True)
            m_utils.addListItem(Utils.ListType.ServerResponses, "  strike=" & .Strike, True)
            m_utils.addListItem(Utils.ListType.ServerResponses, "  right=" & .Right, True)
            m_utils.addListItem(Utils.ListType.ServerResponses, "  multiplier=" & .Multiplier, True)
            m_utils.addListItem(Utils.ListType.ServerResponses, "  exchange=" & .Exchange, True)
            m_utils.addListItem(Utils.ListType.ServerResponses, "  primaryExchange=" & .PrimaryExch, True)
            m_utils.addListItem(Utils.ListType.ServerResponses, "  currency=" & .Currency, True)
            m_utils.addListItem(Utils.ListType.ServerResponses, "  localSymbol=" & .LocalSymbol, True)
            m_utils.addListItem(Utils.ListType.ServerResponses, "  tradingClass=" & .TradingClass, True)
        End With
        m_utils.addListItem(Utils.ListType.ServerResponses, "Execution:", True)
        With e.execution
            m_utils.addListItem(Utils.ListType.ServerResponses, "  execId = " & .ExecId, True)
            m_utils.addListItem(Utils.ListType.ServerResponses, "  orderId = " & .OrderId, True)
            m_utils.addListItem(Utils.ListType.ServerResponses, "  clientId = " & .ClientId, True)
            m_utils.addListItem(Utils.ListType.ServerResponses, "  permId = " & .PermId, True)
            m_utils.addListItem(Utils.ListType.ServerResponses, "  time = " & .Time, True)
            m_utils.addListItem(Utils.ListType.ServerResponses, "  acctNumber = " & .AcctNumber, True)
            m_utils.addListItem(Utils.ListType.ServerResponses, "  modelCode = " & .ModelCode, True)
            m_utils.addListItem(Utils.ListType.ServerResponses, "  exchange = " & .Exchange, True)
            m_utils.addListItem(Utils.ListType.ServerResponses, "  side = " & .Side, True)
            m_utils.addListItem(Utils.ListType.ServerResponses, "  shares = " & Util.DecimalMaxString(.Shares), True)
            m_utils.addListItem(Utils.ListType.ServerResponses, "  price = " & .Price, True)
            m_utils.addListItem(Utils.ListType.ServerResponses, "  liquidation = " & .Liquidation, True)
            m_utils.addListItem(Utils.ListType.ServerResponses, "  cumQty = " & Util.DecimalMaxString(.CumQty), True)
            m_utils.addListItem(Utils.ListType.ServerResponses, "  avgPrice = " & .AvgPrice, True)
            m_utils.addListItem(Utils.ListType.ServerResponses, "  orderRef = " & .OrderRef, True)
            m_utils.addListItem(Utils.ListType.ServerResponses, "  evRule = " & .EvRule, True)
            m_utils.addListItem(Utils.ListType.ServerResponses, "  evMultiplier = " & .EvMultiplier, True)
            m_utils.addListItem(Utils.ListType.ServerResponses, "  lastLiquidity = " & .LastLiquidity.ToString(), True)
        End With
        m_utils.addListItem(Utils.ListType.ServerResponses, " ---- Execution Details End ----", True)


    End Sub
    Public Sub ProcessOrderExecDetailsEnd(e As ExecDetailsEndEventArgs)
        Dim reqid As Integer = e.reqId
    End Sub

    Public Sub ProcessOrderCommissionReport(e As CommissionReportEventArgs)

    End Sub
End Module
