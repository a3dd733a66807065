''' <summary>
''' Loads trade-history messages into a security's execution list and redraws the recent-trades
''' controls showing that symbol. ProcessTradesHSTMsg takes the symbol from the pipe-separated head
''' and hands the trade block to UpdateSecTradesHSTMsg. That method rebuilds ExcOrderList newest
''' first, records the trades that match a broker code, and posts UI_TradesCtrlNeedUpdate to the
''' main form's thread. ReloadTradesData sends a "ReqTrades" request the first time a control's
''' symbol is asked for and otherwise redraws from the cached list. allTradeList maps user or
''' request-source keys to controls, and UI_UpdateCtrlTrades redraws only the controls whose
''' NeedUpdate flag is set.
''' </summary>
Module TradeProcess
    Private Sub LoadTradesDataToControl(ByRef mSecurity As SecurityClass, ByVal reqSourceID As String)
        Dim Symbol As String
        Dim iCol As Integer, jRow As Integer
        Dim tempCtrl As Ctrl_MKTRecentTrades

        Symbol = mSecurity.Symbol

        If allTradeList.Contains(reqSourceID) Then
            tempCtrl = allTradeList(reqSourceID)
            ' Columns are cleared before the refresh so no old rows stay; nothing happens when
            ' reqSourceID has no control in allTradeList.
            tempCtrl.ClearColum()
            tempCtrl.RefreshExcList(mSecurity.ExcOrderList, DayLightSavingTime)
        End If

    End Sub
    Sub ProcessTradesHSTMsg(ByVal LineStr As String)
        Dim StrArr() As String, A As Integer
        Dim MsgHead As String, Symbol As String
        Dim ThisSecurity As SecurityClass
        Dim EO As ExcOrderClass
        Dim BE As BrokerExClass
        Dim tsType As Int64
        Dim UserRQ As String, StrArr2() As String

        Dim ClientByMMID As String = ""

        ' The message is "symbol|trades"; only the first two pipe fields are used, and the broker
        ' code passed on is always "Client".
        StrArr = Split(LineStr, PublicVar_C.SepPipe)
        MsgHead = StrArr(0)


        Symbol = MsgHead
        If Symbol = "CA.CJET" Then iiii = 1
        Dim tempCtrl As Ctrl_MKTRecentTrades
        Dim jRow As Integer, iCol As Integer

        ThisSecurity = GetSecurityFromSymbol(Symbol, True)
        UpdateSecTradesHSTMsg(StrArr(1), ThisSecurity, "Client")

End Sub
''' <summary>
''' Records are split on "^^" and fields on commas; field 0 is not read, e.g.
''' "x,10.5,0.2,100,093001,AB,CD,T,5,y,z" gives Price 10.5, Change 0.2, Shares 100, TimeStamp
''' 093001, Buyer AB, Seller CD, ExcCode T, OrderTick 5.
''' </summary>
Sub UpdateSecTradesHSTMsg(ByVal LineStr As String, ByRef mSecurity As SecurityClass, Optional ByVal BrokerExCode As String = "")
    Dim StrArr() As String
    Dim StrArrItem() As String
    Dim A As Integer, AllTrades() As String

    Dim BE As BrokerExClass

    ' Clearing first makes ExcOrderList hold only this message's trades, while BrokerExList is not
    ' cleared, so each call appends to it.
    mSecurity.ExcOrderList.Clear()
    StrArr = Split(LineStr, "^^")

    'Put trade information to allTrade
    Try
        For A = 0 To StrArr.Length - 1
            StrArrItem = Split(StrArr(A), ",")
            If StrArrItem.Length < 9 Then
                Continue For
            End If
            ExcOrder = New ExcOrderClass
            With ExcOrder
                .Symbol = mSecurity.Symbol
                .Price = StrArrItem(1)
                .Change = StrArrItem(2)
                .Shares = StrArrItem(3)
                .TimeStamp = StrArrItem(4)
                .Buyer = StrArrItem(5).Trim
                .Seller = StrArrItem(6).Trim
                .ExcCode = StrArrItem(7)

                ' OrderTick is set only for records of 11 or more fields; a 9- or 10-field record
                ' leaves it untouched, and an empty field 8 gives 0.
                If StrArrItem.Length >= 11 Then
                    If StrArrItem(8).Length > 0 Then
                        .OrderTick = StrArrItem(8)
                    Else
                        .OrderTick = 0
                    End If
                End If

                ' Buyer is tested first, so a trade on both sides counts as "Bought"; with the
                ' default empty code, a trade with a blank trimmed buyer or seller also matches.
                If .Buyer = BrokerExCode Or .Seller = BrokerExCode Then
                    BE = New BrokerExClass
                    If .Buyer = BrokerExCode Then
                        BE.OrderType = "Bought"
                    Else
                        BE.OrderType = "Sold"
                    End If
                    BE.Price = .Price
                    BE.Shares = .Shares
                    BE.BrokerCode = BrokerExCode
                    BE.OrderLastChgTimeStamp = .TimeStamp
                    BE.OrderTimeStamp = .TimeStamp
                    mSecurity.BrokerExList.Add(BE)
                End If
            End With
            mSecurity.ExcOrderList.Add(ExcOrder)
        Next

        ' Clearing TradeReqUser here ends the pending request, so the users that ReloadTradesData
        ' collected while waiting are dropped once data arrives.
        mSecurity.TradeReqUser = ""
        ' An ascending sort on TimeStamp followed by Reverse leaves the newest trade at index 0.
        mSecurity.ExcOrderList.Sort(Function(ByVal x As ExcOrderClass, ByVal y As ExcOrderClass) x.TimeStamp.CompareTo(y.TimeStamp))
        mSecurity.ExcOrderList.Reverse()
        mSecurity.THLoaded = True
        ' BeginInvoke queues the redraw on the UI thread without waiting, with the symbol as
        ' sender; an exception earlier in the block skips this, and THLoaded stays unchanged.
        MainForm_ATM.BeginInvoke(New EventHandler(AddressOf UI_TradesCtrlNeedUpdate), mSecurity.Symbol)

    Catch ex As Exception
    End Try

End Sub
    Sub ReloadTradesData(user As String)
        Dim mSecurity As SecurityClass
        Dim Control As Ctrl_MKTRecentTrades
        Dim jRow As Integer, iCol As Integer, Symbol As String
        If allTradeList.Contains(user) Then
            Control = allTradeList(user)
            Symbol = Control.Symbol
            mSecurity = GetSecurityFromSymbol(Symbol, True)
            ' Only the first request for a symbol goes to the server; later callers are added to
            ' TradeReqUser and drawn from the cached list.
            If Not TradeReqSymbolList.Contains(Symbol) Then
                mSecurity.TradeReqUser = user
                TradeReqSymbolList.Add(mSecurity, Symbol)
                ' The list is emptied before the request so the control shows no stale trades
                ' until the reply reaches UpdateSecTradesHSTMsg.
                mSecurity.ExcOrderList.Clear()
                SendReqRTMsg_DC("ReqTrades", Symbol)
            Else
                mSecurity.TradeReqUser = AddNameToString(mSecurity.TradeReqUser, user, "|")
                RefreshTrades(Control)
            End If
        End If

    End Sub
    ''' <summary>
    ''' Does nothing for a Nothing or empty symbol; ShareDiv is copied from the security before the
    ''' list is redrawn.
    ''' </summary>
    Sub RefreshTrades(ByRef TradesControl As Ctrl_MKTRecentTrades)
        Dim Symbol As String
        Dim mSecurity As SecurityClass
        If TradesControl.Symbol IsNot Nothing Then
            If TradesControl.Symbol.Length > 0 Then
                mSecurity = GetSecurityFromSymbol(TradesControl.Symbol, True)
                TradesControl.ShareDiv = mSecurity.ShareDiv
                TradesControl.RefreshExcList(mSecurity.ExcOrderList, DayLightSavingTime)
            End If
        End If
    End Sub
    Sub UI_UpdateCtrlTrades()
        Dim Control As Ctrl_MKTRecentTrades, A As Integer, C As Integer
        If allTradeList.Count > 0 Then
            ' Walks from Count down to 1, reading each control by its 1-based position.
            For C = allTradeList.Count To 1 Step -1
                Control = allTradeList(C)
                If Not Control Is Nothing Then
                    If Control.NeedUpdate Then
                        ' The flag is cleared before the redraw, so each pending update is served
                        ' once per pass.
                        Control.NeedUpdate = False
                        RefreshTrades(Control)
                    End If
                End If
            Next
        End If
    End Sub

End Module
Public Class vb6AutoTrading : End Class
Public Class vb6AutoTradingCounter : End Class
Public Class vb6ContractInfo : End Class
Public Class vb6TradingStrategyClass : End Class
