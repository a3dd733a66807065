''' <summary>
''' Maintains Level 2 books for each security, both by price and by individual order, built from
''' comma-separated realtime lines, and repaints the Level2Control windows that show them.
''' ReqL2DataForL2 registers a control in allLevel2List under its Tag and cancels its old symbol. It
''' then calls ReqL2Data, which adds the Tag to the security's ReqUsers, lists the symbol in
''' L2ReqSymbolList and sends "ReqL2"; TryCancelL2Data undoes this and sends "CancelL2" once no
''' requester remains. ProcessMsg_L2ByPrice and ProcessMsg_L2ByOrder ignore symbols missing from
''' L2ReqSymbolList and rewrite the security's lists under SyncLock on the security. The by-price
''' path then invokes a repaint on the main form's thread, while the by-order path sets
''' Bid/AskNeedRefresh flags that UI_UpdateCtrlL2ByOrder consumes, and both UI_Update methods take
''' the same lock.
''' </summary>
Module L2_C
    Public Level2Order As Level2OrderClass
    ''' <summary>
    ''' Overwritten with a new ExcOrderClass for each "TH" trade line of at least ten fields, so it
    ''' holds the most recently parsed trade, the same object appended to that security's
    ''' ExcOrderList.
    ''' </summary>
    Public ExcOrder As ExcOrderClass
    ''' <summary>
    ''' Cap on how many ",,,,,0"-separated order segments ProcessOrderList parses from one snapshot
    ''' line; segments past the first 200 are dropped.
    ''' </summary>
    Public L2_MaxLineNum As Integer = 200

    ''' <summary>
    ''' Repaints the control registered under reqSourceID from the security's by-order lists,
    ''' clearing each column before refilling it; an unknown key does nothing. Unlike the UI_Update
    ''' methods it reads the lists without locking the security.
    ''' </summary>
    Private Sub LoadL2DataToControl(ByRef mSecurity As SecurityClass, ByVal reqSourceID As String)
        Dim l2Control As Level2Control
        Dim symbol As String = mSecurity.Symbol

        If allLevel2List.Contains(reqSourceID) Then
            l2Control = allLevel2List.Item(reqSourceID)

            l2Control.ClearColum("Bid")
            l2Control.RefreshOrderList_ByOrder("Bid", mSecurity.L2_O.BidOrderList, DayLightSavingTime)
            l2Control.ClearColum("Ask")
            l2Control.RefreshOrderList_ByOrder("Ask", mSecurity.L2_O.AskOrderList, DayLightSavingTime)
        End If
    End Sub

    ''' <summary>
    ''' Registers user as a requester of the symbol's by-order book and restarts the feed. The lists
    ''' are cleared on every call, even when another requester already holds the symbol, so the book
    ''' is rebuilt from whatever the "ReqL2" request brings back.
    ''' </summary>
    Public Sub ReqL2Data(ByVal Symbol As String, ByVal user As String)
        Dim mSecurity As SecurityClass = GetSecurityFromSymbol(Symbol, True)
        With mSecurity.L2_O
            .ReqUsers = AddNameToString(.ReqUsers, user, ",")
            TryReqL1Data(mSecurity.Symbol, mSecurity, user)
            ' L2ReqSymbolList is keyed by symbol, and this check keeps a later requester from
            ' adding the same key again. The message handlers drop lines for symbols not in this
            ' list.
            If L2ReqSymbolList.Contains(Symbol) = False Then
                L2ReqSymbolList.Add(mSecurity, Symbol)
            End If
            .BidOrderList.Clear()
            .AskOrderList.Clear()
            mSecurity.ExcOrderList.Clear()
            Call SendReqRTMsg_DC("ReqL2", Symbol)
        End With
    End Sub
    ''' <summary>
    ''' Re-runs the full request sequence for a control already registered under L2Handle; an
    ''' unknown handle is ignored.
    ''' </summary>
    Public Sub ReloadL2Data(ByVal L2Handle As String)
        Dim l2Control As Level2Control
        Dim mCandleChart As CandleChart
        Dim period As String
        Dim keys() As String

        If allLevel2List.Contains(L2Handle) Then
            l2Control = CType(allLevel2List.Item(L2Handle), Level2Control)
            ReqL2DataForL2(l2Control)
        End If
    End Sub
    ''' <summary>
    ''' Removes user from the symbol's requesters. A Nothing or empty symbol, or one with no
    ''' SecurityClass, returns without change.
    ''' </summary>
    Public Sub TryCancelL2Data(ByVal Symbol As String, ByVal user As String)
        If Symbol Is Nothing Then Exit Sub
        Dim mSecurity As SecurityClass
        If Symbol <> "" Then
            mSecurity = GetSecurityFromSymbol(Symbol, False)
        Else
            Exit Sub
        End If

        If mSecurity IsNot Nothing Then
            With mSecurity.L2_O
                .ReqUsers = RemoveNameFromString(.ReqUsers, user, ",")
                ' Only when the last requester leaves is the by-order state reset and the feed
                ' cancelled; while others remain, the lists and subscription stay as they are.
                If .ReqUsers = "" Then
                    .DP = ""
                    mSecurity.L2Active_ByOrder = False
                    .DataUpdated = False
                    If L2ReqSymbolList.Contains(Symbol) Then
                        L2ReqSymbolList.Remove(Symbol)
                    End If
                    ' The count is read after the removal above, so it shows how many symbols
                    ' still hold an L2 subscription.
                    MainForm_ATM.TSSL_L2.Text = "L2:" & L2ReqSymbolList.Count
                    Call SendReqRTMsg_DC("CancelL2", Symbol)

                    mSecurity.L2_O.BidOrderList.Clear()
                    mSecurity.L2_O.AskOrderList.Clear()
                End If
            End With
        End If
    End Sub

    Public Sub ProcessMsg_L2ByPrice(ByVal LineStr As String)
        Dim l2Control As Level2Control
        Dim symbol As String
        Dim exCode As String
        Dim Pairi() As String
        Dim mSecurity As SecurityClass
        Dim reqSourceID As String = ""

        Dim DataStr2() As String = Split(LineStr, ",")
        ' GetSymbolExFromSWRTMsg must return text containing "/", which splits into symbol and
        ' exCode; without it Pairi(1) is out of range and the call throws.
        Pairi = Split(GetSymbolExFromSWRTMsg(DataStr2), "/")
        symbol = Pairi(0)
        exCode = Pairi(1)

        mSecurity = GetSecurityFromSymbol(symbol, True)
        ' Stored before the subscription check, so MPStr keeps the latest line even for symbols
        ' nobody has requested.
        mSecurity.L2_P.MPStr = LineStr

        If L2ReqSymbolList.Contains(symbol) Then
            ' The lock is shared with UI_UpdateCtrlL2ByPrice, which reads BidList and AskList on
            ' the UI thread while this thread clears and refills them.
            SyncLock mSecurity
                UpdateSecL2_ByPrice(DataStr2, LineStr, mSecurity, "Client", reqSourceID)
            End SyncLock

            ' BeginInvoke returns without waiting; the symbol travels as the sender argument and
            ' the handler looks the security up again on the UI thread.
            MainForm_ATM.BeginInvoke(New EventHandler(AddressOf UI_UpdateCtrlL2ByPrice), symbol)
        End If
    End Sub
    ''' <summary>
    ''' Runs on the main form's thread. Every registered control showing the symbol receives the
    ''' security's ShareDiv and both price lists; controls on other symbols are left alone.
    ''' </summary>
    Public Sub UI_UpdateCtrlL2ByPrice(sender As Object, e As EventArgs)
        Dim symbol As String = sender.ToString
        Dim mSecurity As SecurityClass = GetSecurityFromSymbol(symbol, False)
        Dim listenerStr As String = mSecurity.L2_P.ReqUsers
        Dim l2Control As Level2Control
        For Each l2Control In allLevel2List
            If l2Control.Symbol = mSecurity.Symbol Then
                l2Control.ShareDiv = mSecurity.ShareDiv
                SyncLock mSecurity
                    l2Control.refreshOrderList_ByPrice("Bid", mSecurity.L2_P.BidList)
                    l2Control.refreshOrderList_ByPrice("Ask", mSecurity.L2_P.AskList)
                End SyncLock
            End If
        Next
    End Sub

    ''' <summary>
    ''' Applies a by-order line, then marks which side changed so UI_UpdateCtrlL2ByOrder will
    ''' repaint it. reqSourceID starts empty and is filled through UpdateSecL2_ByOrder's ByRef
    ''' OrderSide.
    ''' </summary>
    Public Sub ProcessMsg_L2ByOrder(ByVal LineStr As String)
        Dim DataStr() As String
        Dim symbol As String
        Dim exCode As String
        Dim Pairi() As String
        Dim mSecurity As SecurityClass
        Dim l2Control As Level2Control
        Dim reqSourceID As String = ""
        Dim headStr As String

        headStr = Left(LineStr, 3)
        ' Snapshot lines ("DAT"/"DBT") can carry many orders, so only their first 20 characters
        ' are split here to reach the header fields; ProcessOrderList later parses the full
        ' LineStr.
        If (headStr = "DAT" Or headStr = "DBT") And LineStr.Length > 20 Then
            headStr = Left(LineStr, 20)
            DataStr = Split(headStr, ",")
        Else
            DataStr = Split(LineStr, ",")
        End If
        Pairi = Split(GetSymbolExFromSWRTMsg(DataStr), "/")
        symbol = Pairi(0)
        exCode = Pairi(1)
        If InStr(symbol, "CJET") > 0 Then
            iiii = 1
        End If
        mSecurity = GetSecurityFromSymbol(symbol, True)
        If L2ReqSymbolList.Contains(symbol) Then
            SyncLock mSecurity
                UpdateSecL2_ByOrder(DataStr, LineStr, mSecurity, "Client", reqSourceID)
            End SyncLock

            Dim i As Integer
            ' An empty side means nothing to repaint, as after the "F" finish lines and "TH"
            ' trades. Any value other than "Bid", including "Exc" from "TH_FINISHED", sets the Ask
            ' flags.
            If reqSourceID <> "" Then
                If reqSourceID = "Bid" Then
                    mSecurity.L2_O.BidNeedRefresh = True
                Else
                    mSecurity.L2_O.AskNeedRefresh = True
                End If

                If allLevel2List.Count >= 1 Then
                    ' allLevel2List is indexed from 1 to Count and is walked here from the last
                    ' entry down; controls without a symbol are skipped.
                    For i = allLevel2List.Count To 1 Step -1
                        l2Control = allLevel2List.Item(i)
                        If l2Control.Symbol Is Nothing = False Then
                            ' Only flags are set here; the redraw itself is left to
                            ' UI_UpdateCtrlL2ByOrder rather than done on this message thread.
                            If l2Control.Symbol = mSecurity.Symbol Then
                                l2Control.ShareDiv = mSecurity.ShareDiv
                                If reqSourceID = "Bid" Then
                                    l2Control.BidNeedRefresh = True
                                Else
                                    l2Control.AskNeedRefresh = True
                                End If
                            End If
                        End If
                    Next
                End If
            End If
        End If
    End Sub

    Public Sub UI_UpdateCtrlL2ByPrice()

    End Sub
    ''' <summary>
    ''' Repaints each side of each control whose flag is set. The flag is cleared before the lock is
    ''' taken, so a flag raised by a message arriving during the repaint survives for the next call
    ''' instead of being lost.
    ''' </summary>
    Public Sub UI_UpdateCtrlL2ByOrder()
        Dim l2Control As Level2Control
        Dim mSecurity As SecurityClass

        Dim i As Integer
        If allLevel2List.Count >= 1 Then
            For i = allLevel2List.Count To 1 Step -1
                l2Control = allLevel2List.Item(i)
                If l2Control.Symbol Is Nothing = False AndAlso l2Control.Symbol.Length > 0 Then
                    mSecurity = GetSecurityFromSymbol(l2Control.Symbol, False)
                    With l2Control
                        If .BidNeedRefresh Then
                            .BidNeedRefresh = False
                            SyncLock mSecurity
                                l2Control.RefreshOrderList_ByOrder("Bid", mSecurity.L2_O.BidOrderList, DayLightSavingTime)
                            End SyncLock
                        End If
                        If .AskNeedRefresh Then
                            .AskNeedRefresh = False
                            SyncLock mSecurity
                                l2Control.RefreshOrderList_ByOrder("Ask", mSecurity.L2_O.AskOrderList, DayLightSavingTime)
                            End SyncLock
                        End If
                    End With
                End If
            Next
        End If
    End Sub

    ''' <summary>
    ''' Rebuilds the by-price book from fixed field positions: top bid price and size at 6 and 7,
    ''' top ask at 21 and 22, then five (price, shares, order count) triples per side. The lists are
    ''' cleared first, so when the count is 0 they stay empty while the top-of-book values are still
    ''' updated.
    ''' </summary>
    Public Sub UpdateSecL2_ByPrice(ByRef DataStr() As String, ByVal LineStr As String, ByRef mSecurity As SecurityClass, CallFrom As String, ByRef OrderSide As String, Optional ByVal BrokerExCode As String = "")
        Dim ordercount As Integer
        Dim initialIndex As Integer
        Dim i As Integer
        Dim Level2Book As Level2ByPriceClass

        With mSecurity.L2_P
            .BidList.Clear()
            .AskList.Clear()
        End With

        ' DataStr(4) is converted implicitly to Integer; a non-numeric value throws after the
        ' lists have already been cleared.
        ordercount = DataStr(4)
        initialIndex = CInt(DataStr(5))
        With mSecurity
            .BidPrice = CSng(DataStr(6))
            .BidSize = CLng(DataStr(7))
            .AskPrice = CSng(DataStr(21))
            .AskSize = CLng(DataStr(22))
        End With
        If ordercount > 0 Then
            ' i runs 6, 9, 12, 15, 18, so the bid triples occupy fields 6 to 20, and the first one
            ' repeats the top bid just stored on the security.
            For i = 6 To 17 + 1 Step 3
                Level2Book = New Level2ByPriceClass
                Level2Book.OrderType = "Bid"
                Level2Book.Price = CSng(DataStr(i))
                Level2Book.Shares = CLng(DataStr(i + 1))
                Level2Book.TotalOrders = CInt(DataStr(i + 2))
                mSecurity.L2_P.BidList.Add(Level2Book)
            Next

            ' i runs 21, 24, 27, 30, 33, covering fields 21 to 35, so a line needs at least 36
            ' fields once the count is above zero.
            For i = 21 To 32 + 1 Step 3
                Level2Book = New Level2ByPriceClass
                Level2Book.OrderType = "Ask"
                Level2Book.Price = CSng(DataStr(i))
                Level2Book.Shares = CLng(DataStr(i + 1))
                Level2Book.TotalOrders = CInt(DataStr(i + 2))
                mSecurity.L2_P.AskList.Add(Level2Book)
            Next
        End If
    End Sub
    ''' <summary>
    ''' Applies one by-order message, chosen by the type in DataStr(0), and reports the side it
    ''' touched through ByRef OrderSide. Any exception is caught and dropped, so a malformed line
    ''' keeps whatever changes were made before the failure.
    ''' </summary>
    Public Sub UpdateSecL2_ByOrder(ByRef DataStr() As String, ByVal LineStr As String, ByRef mSecurity As SecurityClass, CallFrom As String, ByRef OrderSide As String, Optional ByVal BrokerExCode As String = "")
        Try
            Dim Level2Order As Level2OrderClass
            Dim tempStrs() As String
            Dim OrderID As String
            Dim OrderPrice As Single
            Dim Shares As Long
            Dim BrokerCode As String
            Dim targetList As List(Of Level2OrderClass)
            Dim i, index As Integer
            Select Case DataStr(0)
                Case "DBT"
                    targetList = mSecurity.L2_O.BidOrderList
                    ' "F" closes a bid snapshot, and the accumulated list is sorted once here
                    ' rather than after each batch. Other codes in DataStr(3) go to
                    ' ProcessOrderList, where "S" empties the list first.
                    If DataStr(3) = "F" Then
                        mSecurity.L2_O.BidOrderList.Sort(Function(x, y)
                                                             ' Bids sort by descending price, with ties going to
                                                             ' the earlier OrderTimeStamp. Since each CompareTo
                                                             ' here yields -1, 0 or 1, doubling the price term
                                                             ' lets it outweigh the time term: x at 10.5 time 100
                                                             ' against y at 10.4 time 50 gives -1*2 + 1 = -1, so
                                                             ' x comes first.
                                                             Return (-x.Price).CompareTo(-y.Price) * 2 + x.OrderTimeStamp.CompareTo(y.OrderTimeStamp)
                                                         End Function)
                        mSecurity.L2_O.BidLoaded = True
                    Else
                        OrderSide = "Bid"
                        ProcessOrderList(DataStr(3), LineStr, mSecurity, targetList, OrderSide, BrokerExCode)
                    End If

                Case "DAT"
                    ' Only the ask finish sets DataUpdated and L2Active_ByOrder; the bid finish
                    ' above sets just BidLoaded.
                    If DataStr(3) = "F" Then
                        mSecurity.L2_O.AskOrderList.Sort(Function(x, y)
                                                             ' Asks use the same doubling but ascending price, so
                                                             ' the lowest ask with the earliest timestamp leads.
                                                             Return x.Price.CompareTo(y.Price) * 2 + x.OrderTimeStamp.CompareTo(y.OrderTimeStamp)
                                                         End Function)
                        mSecurity.L2_O.AskLoaded = True
                        mSecurity.L2_O.DataUpdated = True
                        mSecurity.L2Active_ByOrder = True
                    Else
                        targetList = mSecurity.L2_O.AskOrderList
                        OrderSide = "Ask"
                        ProcessOrderList(DataStr(3), LineStr, mSecurity, targetList, OrderSide, BrokerExCode)
                    End If
                ' Single order add or update: fields 3 and 4 are bid price and shares, 5 and 6 ask
                ' price and shares, then broker, last-change time, order ID and order time at 7 to
                ' 10.
                Case "D"
                    Dim OrderIDFound As Boolean = False
                    Dim BrokerCodeFound As Boolean = False
                    Dim refreshNeeded As Boolean = False

                    tempStrs = Split(LineStr, ",")
                    If tempStrs.Length < 11 Then
                        Exit Sub
                    End If

                    ' The side is Bid only when both ask fields are the text "0"; for example
                    ' "...,10.5,300,0,0,..." becomes a 300-share bid at 10.5, and any other ask
                    ' values make it an ask.
                    If tempStrs(5) = "0" And tempStrs(6) = "0" Then
                        OrderSide = "Bid"
                        OrderPrice = tempStrs(3)
                        Shares = tempStrs(4)
                        targetList = mSecurity.L2_O.BidOrderList
                    Else
                        OrderSide = "Ask"
                        OrderPrice = tempStrs(5)
                        Shares = tempStrs(6)
                        targetList = mSecurity.L2_O.AskOrderList
                    End If

                    Level2Order = New Level2OrderClass
                    With Level2Order
                        .OrderType = OrderSide
                        .Price = OrderPrice
                        .Shares = Shares
                        .BrokerCode = tempStrs(7).Trim
                        .OrderLastChgTimeStamp = CLng(tempStrs(8))
                        .OrderID = tempStrs(9).Trim
                        .OrderTimeStamp = CLng(tempStrs(10))

                        ' Orders of BrokerExCode are copied to BrokerExList from the incoming
                        ' values, before they are merged into the book.
                        If Level2Order.BrokerCode = BrokerExCode Then
                            BrokerExOrderChanged(BrokerExCode, Level2Order.OrderID, OrderSide, Level2Order, mSecurity, "")
                        End If

                        BrokerCodeFound = False
                        With targetList
                            For index = 0 To .Count - 1
                                ' Matching ignores the "*" that ProcessOrderList appends to stored
                                ' broker codes. A match updates only shares and last-change time;
                                ' the stored price and order time stay.
                                If .Item(index).BrokerCode.TrimEnd("*"c) = Level2Order.BrokerCode And
                                   .Item(index).OrderID = Level2Order.OrderID Then
                                    .Item(index).Shares = Shares
                                    .Item(index).OrderLastChgTimeStamp = Level2Order.OrderLastChgTimeStamp
                                    BrokerCodeFound = True
                                    Level2Order = Nothing
                                    Exit For
                                End If
                            Next
                        End With
                        If Not BrokerCodeFound Then
                            ' A new order is kept only when it has at least ShareDiv shares, so
                            ' with ShareDiv 100 a 50-share order is dropped; updates to orders
                            ' already listed skip this test.
                            If Level2Order.Shares >= mSecurity.ShareDiv Then
                                targetList.Add(Level2Order)
                            End If
                        End If
                    End With

                    ' Each change re-sorts the affected side with the same comparers as the
                    ' snapshot finish, so the lists stay in display order between messages.
                    If mSecurity.L2_O IsNot Nothing Then
                        If OrderSide = "Bid" Then
                            If mSecurity.L2_O.BidOrderList IsNot Nothing AndAlso mSecurity.L2_O.BidOrderList.Count > 1 Then
                                mSecurity.L2_O.BidOrderList.Sort(Function(x, y)
                                                                     Return (-x.Price).CompareTo(-y.Price) * 2 + x.OrderTimeStamp.CompareTo(y.OrderTimeStamp)
                                                                 End Function)
                            End If
                        Else
                            If mSecurity.L2_O.AskOrderList IsNot Nothing AndAlso mSecurity.L2_O.AskOrderList.Count > 1 Then
                                mSecurity.L2_O.AskOrderList.Sort(Function(x, y)
                                                                     Return x.Price.CompareTo(y.Price) * 2 + x.OrderTimeStamp.CompareTo(y.OrderTimeStamp)
                                                                 End Function)
                            End If
                        End If
                    End If

                ' Delete: field 3 is "B" for bid, anything else means ask, with the broker at 4
                ' and the order ID at 5. Lines under seven fields change nothing.
                Case "DR"
                    tempStrs = Split(LineStr, ",")
                    OrderID = tempStrs(5).Trim
                    BrokerCode = tempStrs(4).Trim
                    Dim L2Order As Level2OrderClass
                    If tempStrs.Length >= 7 Then
                        If tempStrs(3) = "B" Then
                            OrderSide = "Bid"
                            targetList = mSecurity.L2_O.BidOrderList
                        Else
                            OrderSide = "Ask"
                            targetList = mSecurity.L2_O.AskOrderList
                        End If
                        For Each L2Order In targetList
                            If L2Order.OrderID = OrderID And L2Order.BrokerCode.TrimEnd("*"c) = BrokerCode Then
                                If BrokerCode = BrokerExCode Then
                                    BrokerExOrderChanged(BrokerExCode, OrderID, OrderSide, L2Order, mSecurity, "C")
                                End If
                                ' Removing inside For Each is followed at once by Exit For, so the
                                ' enumerator never advances over the changed list.
                                targetList.Remove(L2Order)
                                Exit For
                            End If
                        Next
                    End If
                ' Moves several orders to one new price: the time is at 3, the price at 4, then
                ' (broker, order ID) pairs start at 6. Each pair's side comes from the ID's first
                ' character, with "2" meaning bid.
                Case "DP"
                    tempStrs = Split(LineStr, ",")

                    If tempStrs.Length < 7 Then Exit Sub
                    Dim LastChgTimeStamp As Long
                    Dim NewOrderPrice As Single
                    Dim ShareDivID As Integer
                    LastChgTimeStamp = CLng(tempStrs(3))
                    NewOrderPrice = CSng(tempStrs(4))
                    ShareDivID = CInt(tempStrs(5))
                    i = 6
                    ' The loop runs while a full pair fits: with 10 fields the pairs are (6,7) and
                    ' (8,9), then i reaches 10, past 8, and stops; an odd trailing field is
                    ' ignored.
                    Do Until i > tempStrs.Length - 1 - 1
                        BrokerCode = tempStrs(i)
                        i += 1 : OrderID = tempStrs(i)
                        If Left(OrderID, 1) = "2" Then
                            OrderSide = "Bid"
                            targetList = mSecurity.L2_O.BidOrderList
                        Else
                            OrderSide = "Ask"
                            targetList = mSecurity.L2_O.AskOrderList
                        End If
                        With targetList
                            For index = 0 To .Count - 1
                                If .Item(index).BrokerCode.TrimEnd("*"c) = BrokerCode And .Item(index).OrderID = OrderID Then
                                    .Item(index).Price = NewOrderPrice
                                    Exit For
                                End If
                            Next
                        End With
                        ' The side is re-sorted after every pair, because the new price can move
                        ' the order within the list.
                        If mSecurity.L2_O IsNot Nothing Then
                            If OrderSide = "Bid" Then
                                If mSecurity.L2_O.BidOrderList IsNot Nothing AndAlso mSecurity.L2_O.BidOrderList.Count > 1 Then
                                    mSecurity.L2_O.BidOrderList.Sort(Function(x, y)
                                                                         Return (-x.Price).CompareTo(-y.Price) * 2 + x.OrderTimeStamp.CompareTo(y.OrderTimeStamp)
                                                                     End Function)
                                End If
                            Else
                                If mSecurity.L2_O.AskOrderList IsNot Nothing AndAlso mSecurity.L2_O.AskOrderList.Count > 1 Then
                                    mSecurity.L2_O.AskOrderList.Sort(Function(x, y)
                                                                         Return x.Price.CompareTo(y.Price) * 2 + x.OrderTimeStamp.CompareTo(y.OrderTimeStamp)
                                                                     End Function)
                                End If
                            End If
                        End If
                        i += 1
                    Loop
                ' Like "DP" except that each order carries its own price: the time is at 3, then
                ' (broker, order ID, price) triples start at 5.
                Case "DL"
                    tempStrs = Split(LineStr, ",")
                    If tempStrs.Length < 7 Then Exit Sub
                    Dim LastChgTimeStamp As Long
                    Dim ShareDivID As Integer
                    LastChgTimeStamp = CLng(tempStrs(3))
                    ShareDivID = tempStrs(4)
                    i = 5
                    ' The loop stops when a full triple no longer fits: with 11 fields the triples
                    ' are (5,6,7) and (8,9,10), after which i is 11, past 8.
                    Do Until i > tempStrs.Length - 1 - 2
                        BrokerCode = tempStrs(i)
                        i += 1 : OrderID = tempStrs(i)
                        i += 1 : OrderPrice = CSng(tempStrs(i))
                        If Left(OrderID, 1) = "2" Then
                            OrderSide = "Bid"
                            targetList = mSecurity.L2_O.BidOrderList
                        Else
                            OrderSide = "Ask"
                            targetList = mSecurity.L2_O.AskOrderList
                        End If
                        With targetList
                            For index = 0 To .Count - 1
                                If .Item(index).BrokerCode.TrimEnd("*"c) = BrokerCode And .Item(index).OrderID = OrderID Then
                                    .Item(index).Price = OrderPrice
                                    Exit For
                                End If
                            Next
                        End With
                        If mSecurity.L2_O IsNot Nothing Then
                            If OrderSide = "Bid" Then
                                If mSecurity.L2_O.BidOrderList IsNot Nothing AndAlso mSecurity.L2_O.BidOrderList.Count > 1 Then
                                    mSecurity.L2_O.BidOrderList.Sort(Function(x, y)
                                                                         Return (-x.Price).CompareTo(-y.Price) * 2 + x.OrderTimeStamp.CompareTo(y.OrderTimeStamp)
                                                                     End Function)
                                End If
                            Else
                                If mSecurity.L2_O.AskOrderList IsNot Nothing AndAlso mSecurity.L2_O.AskOrderList.Count > 1 Then
                                    mSecurity.L2_O.AskOrderList.Sort(Function(x, y)
                                                                         Return x.Price.CompareTo(y.Price) * 2 + x.OrderTimeStamp.CompareTo(y.OrderTimeStamp)
                                                                     End Function)
                                End If
                            End If
                        End If
                        i += 1
                    Loop
                ' Trade line: price, change, shares, time, buyer, seller and a code occupy fields
                ' 3 to 9, with an optional order tick at 10 that becomes 0 when empty. Lines under
                ' ten fields are ignored.
                Case "TH"
                    tempStrs = Split(LineStr, ",")
                    Dim BrokerExClass As BrokerExClass
                    If tempStrs.Length >= 10 Then
                        ExcOrder = New ExcOrderClass
                        With ExcOrder
                            .Symbol = mSecurity.Symbol
                            .Price = CSng(tempStrs(3))
                            .Change = CSng(tempStrs(4))
                            .Shares = CLng(tempStrs(5))
                            .TimeStamp = CLng(tempStrs(6))
                            .Buyer = tempStrs(7).Trim
                            .Seller = tempStrs(8).Trim
                            .ExcCode = CInt(tempStrs(9))
                            If tempStrs.Length >= 11 Then
                                If tempStrs(10).Length > 0 Then
                                    .OrderTick = CInt(tempStrs(10))
                                Else
                                    .OrderTick = 0
                                End If
                            End If
                            ' A trade involving BrokerExCode is also logged to BrokerExList, as
                            ' "Bought" when it is the buyer, which wins if it is both sides, and
                            ' otherwise as "Sold"; both timestamps take the trade time.
                            If .Buyer = BrokerExCode Or .Seller = BrokerExCode Then
                                BrokerExClass = New BrokerExClass
                                If .Buyer = BrokerExCode Then
                                    BrokerExClass.OrderType = "Bought"
                                Else
                                    BrokerExClass.OrderType = "Sold"
                                End If
                                BrokerExClass.Price = .Price
                                BrokerExClass.Shares = .Shares
                                BrokerExClass.BrokerCode = BrokerExCode
                                BrokerExClass.OrderLastChgTimeStamp = .TimeStamp
                                BrokerExClass.OrderTimeStamp = .TimeStamp
                                mSecurity.BrokerExList.Add(BrokerExClass)
                            End If
                        End With
                        mSecurity.ExcOrderList.Add(ExcOrder)
                    End If
                Case "TH_FINISHED"
                    mSecurity.TradeReqUser = ""
                    OrderSide = "Exc"
                    ' Sorting by TimeStamp ascending and then reversing leaves ExcOrderList newest
                    ' first.
                    mSecurity.ExcOrderList.Sort(Function(x, y)
                                                    Return x.TimeStamp.CompareTo(y.TimeStamp)
                                                End Function)
                    mSecurity.ExcOrderList.Reverse()
                    mSecurity.THLoaded = True
                Case "C"

            End Select
        Catch ex As Exception
        End Try
    End Sub

    Public Sub RefreshL2MKTData(ByRef L2 As Level2Control, ByRef mSecurity As SecurityClass)

    End Sub
    ''' <summary>
    ''' Points a control at its current symbol: registers it, cancels the L1 and L2 requests its Tag
    ''' holds for OldSymbol, clears the columns and requests L2 for Symbol. Because cancelling comes
    ''' first, when the control was the only requester "CancelL2" is sent and the lists are cleared
    ''' before "ReqL2" goes out.
    ''' </summary>
    Public Sub ReqL2DataForL2(ByRef L2 As Level2Control)
        ' The Tag string is both the collection key and the requester name kept in ReqUsers, so a
        ' second control with the same Tag is not added.
        If allLevel2List.Contains(L2.Tag.ToString) = False Then
            allLevel2List.Add(L2, L2.Tag.ToString)
        End If
        If L2.OldSymbol Is Nothing = False Then
            TryCancelL1Data(L2.OldSymbol, L2.Tag.ToString, 7)
            TryCancelL2Data(L2.OldSymbol, L2.Tag.ToString)
        End If
        L2.ClearAllColums()

        If L2.Symbol = "CA.DEC" Then
            iiii = 1
        End If
        ReqL2Data(L2.Symbol, L2.Tag.ToString)
    End Sub


    ''' <summary>
    ''' Parses one snapshot batch into orderList. The line is split on ",,,,,0" and each segment is
    ''' read from its last six fields, so the first segment, which still begins with the message
    ''' header, parses like the others.
    ''' </summary>
    Public Sub ProcessOrderList(ByVal DataStr3 As String, ByVal LineStr As String, ByRef mSecurity As SecurityClass, ByRef orderList As List(Of Level2OrderClass), ByRef OrderSide As String, Optional ByVal BrokerExCode As String = "")
        Dim Level2Order As Level2OrderClass
        Dim BrokerExClass As BrokerExClass
        Dim OrderStrs() As String
        Dim LineStrs() As String
        Dim LineNum, itemCount As Integer
        Dim lineId As Integer

        ' "S" starts a new snapshot and empties the list, while other codes append to it; nothing
        ' here sorts the result.
        If DataStr3 = "S" Then
            orderList.Clear()
        End If

        ' A line without the marker adds nothing, although an "S" line has already emptied the
        ' list.
        If InStr(LineStr, ",,,,,0") > 0 Then
            LineStrs = Split(LineStr, ",,,,,0")
            LineNum = LineStrs.Length
            If LineNum > L2_MaxLineNum Then
                LineNum = L2_MaxLineNum
            End If
            For lineId = 0 To LineNum - 1
                If LineStrs(lineId).Length > 20 Then
                    OrderStrs = Split(LineStrs(lineId), ",")
                    itemCount = OrderStrs.Length
                    If itemCount < 7 Then Continue For
                    ' Counting from the end, where n is the field count: price at n-6, possibly
                    ' carrying an "F" that is stripped, shares at n-5, broker at n-4, last-change
                    ' time at n-3, order ID at n-2 and order time at n-1. A segment that fails any
                    ' check is skipped silently.
                    If IsNumeric(OrderStrs(itemCount - 5)) = False Then Continue For
                    If OrderStrs(itemCount - 6) = "" Then Continue For
                    If IsNumeric(Replace(OrderStrs(itemCount - 6), "F", "").Trim) = False Then Continue For
                    If IsALLNum(OrderStrs(itemCount - 3)) = False Then Continue For
                    If IsALLNum(OrderStrs(itemCount - 1)) = False Then Continue For

                    Dim tempLong As Single = CSng(OrderStrs(itemCount - 5))
                    ' Keeps orders of at least one ShareDiv lot: with ShareDiv 100, 250 shares
                    ' gives 2.5 and is kept while 99 gives 0.99 and is dropped. The test before
                    ' the Add repeats the same threshold.
                    If tempLong / mSecurity.ShareDiv >= 1 Then
                        Level2Order = New Level2OrderClass
                        With Level2Order
                            .OrderType = OrderSide
                            .Price = CSng(Replace(OrderStrs(itemCount - 6), "F", "").Trim)
                            .Shares = OrderStrs(itemCount - 5)
                            .BrokerCode = OrderStrs(itemCount - 4)
                            .OrderLastChgTimeStamp = CLng(OrderStrs(itemCount - 3))
                            .OrderID = OrderStrs(itemCount - 2).Trim
                            .OrderTimeStamp = CLng(OrderStrs(itemCount - 1))
                            ' Order IDs shorter than 10 characters get "*" appended to the broker
                            ' code; the change and delete messages carry the code without it, so
                            ' their lookups drop the mark.
                            If .OrderID.Length < 10 Then
                                .BrokerCode = .BrokerCode + "*"
                            End If
                        End With
                        If Level2Order.Shares >= mSecurity.ShareDiv Then
                            orderList.Add(Level2Order)
                        End If
                    End If
                End If
            Next
        End If
    End Sub

    ''' <summary>
    ''' Logs a change to a BrokerExCode order in the security's BrokerExList. OrderType joins
    ''' ChangeType and side, giving "Bid" or "Ask" for an add or update and "CBid" or "CAsk" for a
    ''' delete; the other values come from L2Order, whose broker code may still carry a trailing
    ''' "*".
    ''' </summary>
    Public Sub BrokerExOrderChanged(ByVal BrokerExCode As String, ByVal orderId As String, ByVal OrderSide As String, ByRef L2Order As Level2OrderClass, ByRef mSecurity As SecurityClass, ByVal ChangeType As String)
        Dim BrokerExClass As BrokerExClass
        BrokerExClass = New BrokerExClass
        With L2Order
            BrokerExClass.OrderId = orderId
            BrokerExClass.OrderType = ChangeType & OrderSide
            BrokerExClass.Price = .Price
            BrokerExClass.Shares = .Shares
            BrokerExClass.BrokerCode = .BrokerCode
            BrokerExClass.OrderLastChgTimeStamp = .OrderLastChgTimeStamp
            BrokerExClass.OrderTimeStamp = .OrderTimeStamp
            mSecurity.BrokerExList.Add(BrokerExClass)
        End With
    End Sub

    ''' <summary>
    ''' Cancels the L1 and L2 requests this control's Tag holds for its symbol, then clears its
    ''' columns; with no symbol, only the columns are cleared.
    ''' </summary>
    Public Sub CloseL2(ByRef L2 As Level2Control)
        If L2.Symbol Is Nothing = False Then
            TryCancelL1Data(L2.Symbol, L2.Tag.ToString, 11)
            TryCancelL2Data(L2.Symbol, L2.Tag.ToString)
        End If
        L2.ClearAllColums()
    End Sub
End Module
