''' <summary>
''' Keeps Level 1 market data for securities: it tracks which users want each symbol, sends request
''' and cancel messages to the data server, parses incoming P, Q, T and TL lines into SecurityClass
''' fields, and queues redraws of charts, grids and trade lists. Subscribers for a symbol are held
''' as a comma-separated name list in ReqUsers_L1. A server request goes out only while L1Requsted
''' is False, and a cancel goes out only when the last name leaves. Incoming lines are used only for
''' symbols in PublicVar_C.L1ReqSymbolList, so TryReqL1Data must come before their data is accepted.
''' UI work is queued through MainForm_ATM.BeginInvoke with a "Symbol,Type" or symbol string as
''' sender, and each handler reads the security again by symbol.
''' </summary>
Module L1_C
    ''' <summary>
    ''' Counts cancelled symbols per caller, indexed by TryCancelL1Data's FromSub. The array has 13
    ''' slots (0 to 12), so a FromSub outside that range throws IndexOutOfRangeException.
    ''' </summary>
    Public CancelL1SubList(12) As Integer
    ''' <summary>
    ''' Set True by the first run of GetAllSecCurrentDayClose_US. After that, only "Test" mode
    ''' repeats the copy, and nothing in this module sets it back to False.
    ''' </summary>
    Public GotAllSecCurrentDayClose As Boolean
    ''' <summary>
    ''' Shows cached L1 values to the controls owned by reqSourceID. The ID is looked up as a key in
    ''' both the chart list and the Level 2 list, so one ID can refresh a chart and an L2 control.
    ''' Charts get the "P" update, as after a full price message, and only when they are real-time.
    ''' </summary>
    Private Sub LoadL1DataToControl(ByRef mSecurity As SecurityClass, reqSourceID As String)
        'HST
        If PublicVar_C.AllHSTList.Contains(reqSourceID) Then
            Dim mHST As Class_HST = PublicVar_C.AllHSTList.Item(reqSourceID)
            If mHST.IsRealTime Then
                HST_Module.UpdateHSTBar(mHST, mSecurity, "P")
            End If
        End If
        'L2
        If PublicVar_C.allLevel2List.Contains(reqSourceID) Then
            Dim mL2Ctrl As Level2Control = PublicVar_C.allLevel2List.Item(reqSourceID)
            RefreshL2MKTData(mL2Ctrl, mSecurity)
        End If
    End Sub

    ''' <summary>
    ''' Works in two modes. With mSecurity Nothing, Str_Symbol is a comma list and each entry is
    ''' resolved here. Because mSecurity is ByRef and is reassigned in the loop, the caller's
    ''' variable ends up holding the last security that resolved. With mSecurity given, Str_Symbol
    ''' is only checked for being non-empty, and mSecurity.Symbol is used.
    ''' </summary>
    Public Sub TryReqL1Data(Str_Symbol As String, ByRef mSecurity As SecurityClass, Str_user As String)
        Dim mSymbolA() As String
        Dim mList As New List(Of String)
        Dim mStr As String

        If Str_Symbol Is Nothing Then Return
        If Str_Symbol.Length <= 0 Then
            Return
        End If
        If mSecurity Is Nothing Then
            ' For example, "US.AAPL,,US.MSFT" splits into three entries; the empty middle one is
            ' skipped, and symbols that do not resolve are skipped too.
            mSymbolA = Str_Symbol.Split(",")
            For k = 0 To mSymbolA.Count - 1
                mStr = mSymbolA(k)
                If mStr.Length = 0 Then Continue For
                mSecurity = PublicVar_C.GetSecurityFromSymbol(mStr, True)
                If mSecurity Is Nothing Then
                    Continue For
                End If
                With mSecurity
                    ' The user is recorded before the request check, so a user joining a symbol
                    ' that is already requested is still counted when TryCancelL1Data later
                    ' removes names.
                    .ReqUsers_L1 = SharedFunctions.AddNameToString(.ReqUsers_L1, Str_user, ",")
                    Dim mSStr = mSecurity.DP_L1
                    ' L1ReqSymbolList is keyed by the symbol string. The Contains test keeps Add
                    ' from hitting a duplicate key, and the status label shows the new count.
                    If PublicVar_C.L1ReqSymbolList.Contains(mStr) = False Then
                        PublicVar_C.L1ReqSymbolList.Add(mSecurity, mStr)
                        PublicVar_C.MainForm_ATM.TSSL_L1.Text = "L1:" & PublicVar_C.L1ReqSymbolList.Count
                    End If
                    ' The first requester marks the security as requested and batches the symbol.
                    ' Continue For skips the display step, because no data has arrived yet.
                    If .L1Requsted = False Then
                        .L1Requsted = True
                        .DP_L1 = "DC"
                        mList.Add(mStr)
                        Continue For
                    End If
                    ' Already requested: if a P line has made the data active, this user's
                    ' controls are filled at once from the cached values; otherwise they wait for
                    ' ProcessL1Msg.
                    If .L1IsActive Then
                        '顯示目前最新的資料
                        LoadL1DataToControl(mSecurity, Str_user)
                    Else
                    End If
                End With
            Next
            ' All new symbols go out in one message, e.g. {"US.AAPL","US.MSFT"} becomes
            ' "US.AAPL,US.MSFT".
            If mList.Count > 0 Then
                ReqL1Data(Join(mList.ToArray, ","))
            End If
        Else                    '是玩家的新要求,控制項要求立即顯示 mSecurity
            ' Same request state machine as the loop, but for one security, with at most one
            ' single-symbol request per call.
            With mSecurity
                .ReqUsers_L1 = SharedFunctions.AddNameToString(.ReqUsers_L1, Str_user, ",")
                Dim mSStr = mSecurity.DP_L1
                If PublicVar_C.L1ReqSymbolList.Contains(mSecurity.Symbol) = False Then
                    PublicVar_C.L1ReqSymbolList.Add(mSecurity, mSecurity.Symbol)
                    PublicVar_C.MainForm_ATM.TSSL_L1.Text = "L1:" & PublicVar_C.L1ReqSymbolList.Count
                End If
                If mSecurity.Symbol = "CA.CAT" Then
                    Dim mDPStr As String = mSecurity.DP_L1
                End If
                ' Sets L1Requsted before sending, so later calls for this symbol only add users or
                ' show cached data.
                If .L1Requsted = False Then
                    .L1Requsted = True
                    .DP_L1 = "DC"
                    ReqL1Data(mSecurity.Symbol)
                Else
                    If .L1IsActive Then
                        '顯示目前最新的資料
                        LoadL1DataToControl(mSecurity, Str_user)
                    Else
                    End If
                End If
            End With
        End If

    End Sub
    ''' <summary>
    ''' Sends only the "ReqL1" message and changes no state; callers set L1Requsted themselves so
    ''' that a symbol is not requested twice.
    ''' </summary>
    Public Sub ReqL1Data(Symbol As String)
        DataCommWithServer_DC.SendReqRTMsg_DC("ReqL1", Symbol)
    End Sub
    ''' <summary>
    ''' Reverses TryReqL1Data for each comma-separated symbol. Only securities whose L1IsActive is
    ''' True are touched; ProcessL1Msg sets that on a P line. A symbol that was requested but has
    ''' had no P line yet keeps its subscribers and stays requested.
    ''' </summary>
    Public Sub TryCancelL1Data(Str_Symbol As String, user As String, FromSub As Integer)
        Dim mSymbolA() As String
        Dim mList As New List(Of String)
        Dim mSecurity As SecurityClass

        If Str_Symbol Is Nothing Then Return
        If Str_Symbol.Length <= 0 Then
            Return
        End If
        mSymbolA = Str_Symbol.Split(",")
        For k = 0 To mSymbolA.Count - 1
            If mSymbolA(k) = "" Then Continue For
            mSecurity = PublicVar_C.GetSecurityFromSymbol(mSymbolA(k), True)
            If mSecurity Is Nothing Then
                Continue For
            End If
            With mSecurity
                If .L1IsActive Then
                    Dim mStr As String = .ReqUsers_L1
                    ' When the removal leaves the list empty, the security is reset to its
                    ' unrequested state, so the next TryReqL1Data sends a fresh request.
                    .ReqUsers_L1 = SharedFunctions.RemoveNameFromString(.ReqUsers_L1, user, ",")
                    mStr = .ReqUsers_L1
                    If .ReqUsers_L1 = "" Then
                        .DP_L1 = ""
                        .L1IsActive = False
                        .DataUpdated = False
                        .L1Requsted = False
                        ' Removing the key stops ProcessL1Msg and ProcessTLMsg from accepting
                        ' further lines for this symbol.
                        If PublicVar_C.L1ReqSymbolList.Contains(mSymbolA(k)) Then
                            PublicVar_C.L1ReqSymbolList.Remove(mSymbolA(k))
                        Else
                        End If
                        PublicVar_C.MainForm_ATM.TSSL_L1.Text = "L1:" & PublicVar_C.L1ReqSymbolList.Count
                        mList.Add(mSymbolA(k))
                        ' Counted only when a symbol is fully released, not for each user removed.
                        CancelL1SubList(FromSub) += 1
                        If CancelL1SubList(FromSub) > 500 Then
                            iiii = 1
                        End If
                        ' Drops the trade history that ProcessTLMsg built for this symbol.
                        .ExcOrderList.Clear()
                    Else
                    End If
                Else
                End If
            End With
        Next
        If mList.Count > 0 Then
            ' One "CancelL1" message carries every released symbol, joined by commas.
            DataCommWithServer_DC.SendReqRTMsg_DC("CancelL1", Join(mList.ToArray, ","))
        End If
    End Sub
    ''' <summary>
    ''' Parses one comma-separated line and writes it into the matching security. It then queues UI
    ''' updates and runs auto-order and alert checks. Fld(0) gives the message type and Fld(1) the
    ''' symbol.
    ''' </summary>
    Public Sub ProcessL1Msg(LineStr As String)
        Dim mSymbol As String
        Dim mSecurity As SecurityClass
        Dim mSStr_None As String = ""
        Dim mIsNewEvent As Boolean = False
        Dim mSStr As String = " "
        Dim Fld() As String = Split(LineStr, ",")
        ' Only P lines with at least 17 fields, and Q or T lines with at least 7, get a symbol and
        ' count as new events. Every other line, including S status lines, leaves the method at
        ' one of the checks below.
        Try
            '"P,Symbol,>>"  
            'P: price     Q:quote    V:            
            If (Fld(0) = "P" And UBound(Fld) >= 16) Or
                (Fld(0) = "Q" And UBound(Fld) >= 6) Or
                (Fld(0) = "T" And UBound(Fld) >= 6) Then
                mSymbol = Fld(1)
                mIsNewEvent = True
            Else
                mSymbol = ""
            End If
            If Fld(0) = "S" Then
                If Fld(2) = "InvalidSymbol" Then
                    Return
                End If
            End If
            ' Makes sure Fld(3) exists before the next test reads it; VB's Or evaluates every
            ' operand.
            If Fld.Length <= 3 Then Return
            ' Lines for symbols that are not subscribed, for example after a cancel, are dropped
            ' here.
            If PublicVar_C.L1ReqSymbolList.Contains(mSymbol) = False Or Fld(3) = "Not Found" Or mIsNewEvent = False Then
                Return
            End If
            If mSymbol = "US.TPC" Then
                iiii = 1
            End If
            mSecurity = PublicVar_C.GetSecurityFromSymbol(mSymbol, True)
            Select Case Fld(0)
                ' A P line is a full snapshot: every field is overwritten and all refresh flags
                ' are set. Fields: 2 last price, 3 size, 4 trade time, 5 volume, 6 change, 7 to 10
                ' bid/ask price and size, 11 to 13 open/high/low, 14 previous close, 15 tick, 16
                ' info, 17 and 18 52-week high/low, 19 to 21 extended close/change/percent, 22
                ' update time.
                Case "P"
                    DataCommWithServer_DC.MsgP_Num += 1
                    mSStr = "P"
                    With mSecurity
                        .L1_P_Str = LineStr
                        ' Marks data as live, which lets TryReqL1Data show cached values and
                        ' TryCancelL1Data release the symbol.
                        .L1IsActive = True
                        .Close_PreDay = CSng(Fld(14))
                        .LastPrice = CSng(Fld(2))
                        ' Val reads leading digits and gives 0 for text it cannot read, e.g.
                        ' "100x" is 100. The CSng and CLng fields throw instead.
                        .LastSize = Val(Fld(3))
                        .LastTradeTimeStr = Fld(4)
                        .Volume = CLng(Fld(5))
                        ' Volume_Old equals Volume after a snapshot, so no volume difference is
                        ' left pending from this line.
                        .Volume_Old = .Volume
                        .Change = CSng(Fld(6))
                        .BidPrice = CSng(Fld(7))
                        .BidSize = CLng(Fld(8))
                        .AskPrice = CSng(Fld(9))
                        .AskSize = CLng(Fld(10))
                        .OpenPrice = CSng(Fld(11))
                        .DayHigh = CSng(Fld(12))
                        .DayLow = CSng(Fld(13))
                        .Tick = Fld(15)
                        .L1Info = Fld(16)
                        If CSng(Fld(17)) > 0 Then
                            iiii = 1
                        End If
                        mSecurity.High_52Week = CSng(Fld(17))
                        mSecurity.Low_52Week = CSng(Fld(18))
                        '盤前 Or 盤中...
                        .Close_CurrentDay = CSng(Fld(19))
                        .Change_Ext = CSng(Fld(20))
                        .ChgPct_Ext = CSng(Fld(21))

                        .LastUpDateTime = Fld(22)


                        If mSymbol = "US.QQQ" Then
                            iiii = 1
                        End If
                        .LastPriceNeedRefresh = True
                        .LastSizeNeedRefresh = True
                        .VolumeNeedRefresh = True
                        .BidPriceNeedRefresh = True
                        .BidSizeNeedRefresh = True
                        .AskPriceNeedRefresh = True
                        .AskSizeNeedRefresh = True

                        .SysInfo = Fld(16)
                        .DataUpdated = True
                        .Got_P_Info = True
                    End With
                    PublicVar_C.MainForm_ATM.BeginInvoke(New System.EventHandler(AddressOf UI_UpdateChartsWithTradesInfo), New Object() {mSecurity.Symbol & "," & mSStr})
                ' A Q line carries only the quote: 2 bid, 3 bid size, 4 ask, 5 ask size, 6 update
                ' time. A refresh flag is set only when its value changes; e.g. a bid moving from
                ' 10.50 to 10.51 flags BidPrice, and an unchanged ask size stays unflagged.
                Case "Q"
                    DataCommWithServer_DC.MsgQ_Num += 1
                    mSStr = "Q"
                    If InStr(mSymbol, "RBLX") > 0 Then
                        iiii = 1
                    End If
                    With mSecurity
                        .L1_Q_Str = LineStr
                        If .BidPrice <> CSng(Fld(2)) Then
                            .BidPriceNeedRefresh = True
                            .BidPrice = CSng(Fld(2))
                        End If
                        If .BidSize <> CLng(Fld(3)) Then
                            .BidSizeNeedRefresh = True
                            .BidSize = CLng(Fld(3))
                        End If
                        If .AskPrice <> CSng(Fld(4)) Then
                            .AskPriceNeedRefresh = True
                            .AskPrice = CSng(Fld(4))
                        End If
                        If .AskSize <> CLng(Fld(5)) Then
                            .AskSizeNeedRefresh = True
                            .AskSize = CLng(Fld(5))
                        End If
                        .LastUpDateTime = Fld(6)
                    End With
                    ' A quote updates only the candle charts' info text; no history bar is
                    ' touched.
                    PublicVar_C.MainForm_ATM.BeginInvoke(New System.EventHandler(AddressOf UI_UpdateChartsWithQInfo), New Object() {mSecurity.Symbol & "," & mSStr})
                ' A T line is a trade: 3 price, 4 change, 5 size, 6 cumulative volume, 7 time (a
                ' number stamp or text), 8 to 10 extended close/change/percent, 11 to 14 optional
                ' bid/ask, 15 update time. Only LastPrice raises a refresh flag here.
                Case "T"
                    DataCommWithServer_DC.MsgT_Num += 1
                    mSStr = "T"
                    With mSecurity
                        .L1_T_Str = LineStr
                        If .LastPrice <> CSng(Fld(3)) Then
                            .LastPriceNeedRefresh = True
                            .LastPrice = CSng(Fld(3))
                        End If
                        .Change = CSng(Fld(4))
                        .LastSize = CLng(Fld(5))
                        ' Keeps the previous cumulative volume before the overwrite. For example,
                        ' 1000 then 1200 leaves Volume_Old 1000 and Volume 1200, a difference of
                        ' 200.
                        .Volume_Old = .Volume
                        .Volume = CLng(Fld(6))

                        ' An all-digit field is a time stamp, converted with the
                        ' DayLightSavingTime setting to "yyyyMMdd HH:mm:ss"; any other text is
                        ' kept as sent.
                        If SharedFunctions.IsALLNum(Fld(7)) Then
                            .LastTradeTimeStr = SharedFunctions.GetTimeFromStamp_SW(CLng(Fld(7)), DayLightSavingTime).ToString("yyyyMMdd HH:mm:ss")
                        Else
                            .LastTradeTimeStr = Fld(7)
                        End If
                        Dim TimeStr As String = .LastTradeTimeStr
                        ' Compares the first eight characters of the trade time with those of the
                        ' Eastern clock string; for a converted stamp they are the yyyyMMdd date.
                        ' Only same-day trades touch open, high and low, and 0 means not yet set.
                        ' E.g. trades at 12.3 then 12.1 give open 12.3, high 12.3 and low 12.1.
                        If Left(.LastTradeTimeStr, 8) = Left(MySetting.EasternTimeClockLongStr, 8) Then
                            If .OpenPrice = 0 Then
                                .OpenPrice = .LastPrice
                            End If
                            If .DayHigh = 0 Or .DayHigh < .LastPrice Then
                                .DayHigh = .LastPrice
                            End If
                            If .DayLow = 0 Or .DayLow > .LastPrice Then
                                .DayLow = .LastPrice
                            End If

                        End If
                        '盤前 Or 盤中...
                        If Fld(8).Length > 0 Then
                            ' Empty fields keep the previous values. The extended change and
                            ' percent are read only when a current-day close is present.
                            .Close_CurrentDay = CSng(Fld(8))
                            If Fld(9).Length > 0 Then
                                .Change_Ext = CSng(Fld(9))
                            End If
                            If Fld(10).Length > 0 Then
                                .ChgPct_Ext = CSng(Fld(10))
                            End If
                        End If

                        If Fld(11).Length > 0 Then
                            ' Bid size and the ask fields are read only when the bid price field
                            ' is present, and none of them sets a refresh flag.
                            .BidPrice = CSng(Fld(11))
                            If Fld(12).Length > 0 Then
                                .BidSize = CLng(Fld(12))
                            End If
                            If Fld(13).Length > 0 Then
                                .AskPrice = CSng(Fld(13))
                            End If
                            If Fld(14).Length > 0 Then
                                .AskSize = CLng(Fld(14))
                            End If
                        End If
                        If Fld(15).Length > 0 Then
                            .LastUpDateTime = Fld(15)
                        End If
                    End With
                    PublicVar_C.MainForm_ATM.BeginInvoke(New System.EventHandler(AddressOf UI_UpdateChartsWithTradesInfo), New Object() {mSecurity.Symbol & "," & mSStr})
            End Select
            ' Runs after every accepted P, Q or T line, on the updated values, and only when the
            ' user's permission field is "T".
            If mSecurity.HasAutoOrder = True Then
                If PublicVar_C.User.CanAutoTrade = "T" Then
                    ChkAutoTradeOrderConditionList(mSecurity)
                End If
            End If

            If mSecurity.HasMyAlert = True Then
                If PublicVar_C.User.CanMyAlert = "T" Then
                    ChkMyAlertConditionList(mSecurity)
                End If
            End If

        Catch ex As Exception
            ' Any parse failure is shown in a message box and the rest of the line is dropped.
            ' Fields already assigned before the failure keep their new values.
            MessageBox.Show("Sub ProcessL1Msg" & vbCrLf & "LineStr= " & LineStr & vbCrLf & ex.ToString, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button1, MessageBoxOptions.ServiceNotification)
        End Try

    End Sub
    ''' <summary>
    ''' Msg holds several trade lines joined by "^^". MsgTL_Max records the largest batch seen. A
    ''' line with fewer than 13 fields gets an empty symbol, so the subscription check skips it.
    ''' </summary>
    Public Sub ProcessTLMsg(Msg As String)
        Dim mSecurity As SecurityClass
        Dim mSymbol As String
        Dim values As Integer
        Dim mSStr_None As String = ""
        Dim mIsNewEvent As Boolean = False
        Dim mSStr As String = " "
        Try
            Dim MsgLine() As String = Split(Msg, "^^")
            If MsgLine.Length > DataCommWithServer_DC.MsgTL_Max Then DataCommWithServer_DC.MsgTL_Max = MsgLine.Length
            For ii = 0 To MsgLine.Length - 1
                '"TL,Symbol,Price,Change,Shares,TimeStamp,BuyerOrderID,SellerOrderID,ExcCode,Tick"
                Dim Fld() As String = Split(MsgLine(ii), ",")
                If UBound(Fld) >= 12 Then
                    mSymbol = Fld(1)
                    '"TL,CA.CAT,288.22,-2.28,200,1727962262,GS,GS,PNX,75"
                    mIsNewEvent = True
                    '"TL,Symbol,Price,Change,Shares,TimeStamp,BuyerOrderID,SellerOrderID,ExcCode,Tick"
                    If Fld(0) = "TL" And UBound(Fld) >= 7 Then
                        mIsNewEvent = True
                        If InStr(mSymbol, "TD") > 0 Then
                            values = 0
                        End If
                    End If

                Else
                    mSymbol = ""
                End If
                If InStr(mSymbol, "DEC") > 0 Then
                    values = 1
                End If
                ' An unrequested or rejected line is skipped, and the later lines in Msg are
                ' still processed.
                If PublicVar_C.L1ReqSymbolList.Contains(mSymbol) = False OrElse Fld(3) = "Not Found" OrElse mIsNewEvent = False Then
                    Continue For
                End If
                If InStr(mSymbol, "TQQQ") > 0 Then
                    iiii = 1
                End If
                mSecurity = PublicVar_C.GetSecurityFromSymbol(mSymbol, True)
                Dim reqSubList() As String = Split(mSecurity.ReqUsers_L1.Trim, ",")
                If InStr(mSymbol, "AAPL") > 0 Then
                    values = 1
                End If

                mSStr = "TL"
                ' Trades are recorded only while someone is subscribed to this security's L2_O
                ' data; otherwise the line is read but not stored.
                If mSecurity.L2_O.ReqUsers = "" Then
                Else
                    ' Classifies the trade against the last known quote, with exact Single
                    ' comparisons. With bid 10.00 and ask 10.02: 10.00 gives 2, 9.99 gives 4,
                    ' 10.02 gives 1, 10.03 gives 3, and 10.01 falls through to 0.
                    Dim mBidPrice As Single = mSecurity.BidPrice
                    Dim mAskPrice As Single = mSecurity.AskPrice
                    ExcOrder = New ExcOrderClass
                    With ExcOrder
                        .Symbol = mSymbol
                        .Price = CSng(Fld(2))
                        .Change = CSng(Fld(3))
                        .Shares = CLng(Fld(4))
                        .TimeStamp = CLng(Fld(5))
                        .Buyer = Fld(6).Trim
                        .Seller = Fld(7).Trim
                        .ExcCode = Fld(8)
                        .OrderTick = Fld(9)
                        ' The security's Tick is overwritten by each recorded trade's tick.
                        mSecurity.Tick = .OrderTick
                        If .Price = mBidPrice Then
                            .OrderType = 2
                        ElseIf .Price < mBidPrice Then
                            .OrderType = 4
                        ElseIf .Price = mAskPrice Then
                            .OrderType = 1
                        ElseIf .Price > mAskPrice Then
                            .OrderType = 3
                        Else
                            .OrderType = 0
                        End If
                    End With
                    ' Newest trade first. Because one insert happens per step, removing the entry
                    ' at index L2_MaxLineNum caps the list; e.g. with a cap of 100, the 101st
                    ' entry, the oldest, goes.
                    mSecurity.ExcOrderList.Insert(0, ExcOrder)
                    If mSecurity.ExcOrderList.Count > L2_C.L2_MaxLineNum Then
                        mSecurity.ExcOrderList.RemoveAt(L2_C.L2_MaxLineNum)
                    End If
                    ' Only marks trade controls as stale; the drawing itself is not done here.
                    PublicVar_C.MainForm_ATM.BeginInvoke(New System.EventHandler(AddressOf UI_TradesCtrlNeedUpdate), New Object() {mSecurity.Symbol})
                End If

            Next

        Catch ex As Exception
            ' An exception here also stops the remaining lines of Msg, unlike the skip for
            ' unrequested symbols.
            MessageBox.Show("Sub ProcessTLMsg" & vbCrLf & "LineStr= " & Msg & vbCrLf & ex.ToString, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button1, MessageBoxOptions.ServiceNotification)
        End Try
    End Sub
    ''' <summary>
    ''' Asks each detail window, from 0 to FormDetailNum - 1, to redraw its L1 info. Missing windows
    ''' are skipped, as is the whole loop when the array itself is Nothing.
    ''' </summary>
    Public Sub UI_UpdateL1InDetailFroms()     'UI
        For j = 0 To PublicVar_C.User.FormDetailNum - 1
            If PublicVar_C.CtrlDetailWindow Is Nothing = False AndAlso PublicVar_C.CtrlDetailWindow(j) Is Nothing = False Then
                If j = 3 Then
                    iiii = 1
                End If
                Dim mDtlCtrl As Ctrl_DetailWindow = PublicVar_C.CtrlDetailWindow(j)
                mDtlCtrl.ShowL1InfoInDetailWindow()
            End If
        Next
    End Sub
    ''' <summary>
    ''' The sender is the "Symbol,Type" string queued by ProcessL1Msg. The security is looked up
    ''' again here, so the latest values are shown, not those at the time of queuing. The chart
    ''' collection is read by index from 1 to Count.
    ''' </summary>
    Public Sub UI_UpdateChartsWithTradesInfo(sender As Object, e As EventArgs)     'UI
        Dim mStrA() As String = Split(sender.ToString, ",")
        Dim mSymbol As String = mStrA(0)
        Dim mSecurity As SecurityClass = PublicVar_C.GetSecurityFromSymbol(mSymbol, False)
        If mSecurity.Symbol = "US.QQQ" Then
            iiii = 1
        End If
        For i = 1 To PublicVar_C.AllHSTList.Count
            Dim mChartHST As Class_HST = PublicVar_C.AllHSTList.Item(i)
            If mChartHST.Symbol = mSymbol Then
                If mChartHST.IsRealTime Then
                    ' mStrA(1) passes the message type, "P" or "T", on to the bar update.
                    HST_Module.UpdateHSTBar(mChartHST, mSecurity, mStrA(1))
                End If
            End If
        Next
    End Sub
    ''' <summary>
    ''' Copies last price, change, bid and ask into every candle chart showing this symbol and
    ''' redraws its info line. The chart's symbol is upper-cased before comparing, so case
    ''' differences still match.
    ''' </summary>
    Public Sub UI_UpdateChartsWithQInfo(sender As Object, e As EventArgs)     'UI
        Dim mStrA() As String = Split(sender.ToString, ",")
        Dim mSymbol As String = mStrA(0)
        Dim mSecurity As SecurityClass = PublicVar_C.GetSecurityFromSymbol(mSymbol, False)
        Dim mCandleChart As CandleChart
        For Each mCandleChart In PublicVar_C.allChartList
            If mCandleChart.Symbol Is Nothing = False AndAlso mCandleChart.Symbol.ToUpper = mSecurity.Symbol Then
                mCandleChart.LastPrice = mSecurity.LastPrice
                mCandleChart.Change = mSecurity.Change
                mCandleChart.BidPrice = mSecurity.BidPrice
                mCandleChart.AskPrice = mSecurity.AskPrice
                mCandleChart.DrawChartInfo()
            End If
        Next
    End Sub

    ''' <summary>
    ''' Shows the sender's text as-is in the main form's receive label.
    ''' </summary>
    Public Sub UI_UpdateL1InfoWithTradesInfo(sender As Object, e As EventArgs)     'UI
        Dim output As String = sender.ToString
        PublicVar_C.MainForm_ATM.Lbl_L1MsgRcv.Text = output
    End Sub
    ''' <summary>
    ''' Refreshes every grid registered for real-time updates with RefreshGridMKTData.
    ''' </summary>
    Public Sub UI_UpdateGridMKTData()     'UI
        For Each Grid As DataGridView In PublicVar_C.GridList_UpdateRT
            If Grid.Tag.ToString = "Dgv_SecSearch" Then
                iiii = 1
            End If
            RefreshGridMKTData(Grid)
        Next
    End Sub

    ''' <summary>
    ''' The sender is a bare symbol from ProcessTLMsg; each matching trade control gets NeedUpdate
    ''' set.
    ''' </summary>
    Public Sub UI_TradesCtrlNeedUpdate(sender As Object, e As EventArgs)     'UI
        Dim output As String = sender.ToString
        '"CurrentTrades_US.ATCH"
        For Each TradeCtrl As Ctrl_MKTRecentTrades In PublicVar_C.allTradeList
            If TradeCtrl Is Nothing = False Then
                If TradeCtrl.Symbol = output Then
                    TradeCtrl.NeedUpdate = True
                End If
            End If
        Next
    End Sub

    ''' <summary>
    ''' Refreshes the row for one security. Headers are matched case-sensitively, and 100 marks a
    ''' column that is absent. The symbol column falls back to 0 without a "Symbol" header. Only the
    ''' first matching row is updated. Volume is shown in thousands, e.g. 1,234,567 becomes "1,235",
    ''' and Chg% as e.g. "1.3%".
    ''' </summary>
    Public Sub RefreshGridMKTData_1(ByRef Grid As DataGridView, ByRef SecurityL1 As SecurityClass)
        Dim ii As Integer
        Dim E_SymbolColumn As Integer
        Dim esym As String
        Dim E_LastPriceColumn As Integer = 100
        Dim E_ChgColumn As Integer = 100
        Dim E_ChgPctColumn As Integer = 100
        Dim E_VolumeColumn As Integer = 100


        '100為不存在, 在rows 搜尋Symbol, 如果找到紀錄該行,
        For ii = 0 To Grid.ColumnCount - 1
            Dim mHeaderText As String = Grid.Columns(ii).HeaderText
            If mHeaderText = "Symbol" Then
                E_SymbolColumn = ii
            ElseIf (mHeaderText = "LastPrice") Or (mHeaderText = "Last") Then
                E_LastPriceColumn = ii
            ElseIf (mHeaderText = "Chg") Or (mHeaderText = "Change") Then
                E_ChgColumn = ii
            ElseIf (mHeaderText = "Chg%") Or (mHeaderText = "Change%") Then
                E_ChgPctColumn = ii
            ElseIf mHeaderText = "Volume" Then
                E_VolumeColumn = ii
            End If
        Next

        If Grid.RowCount > 0 Then
            For ii = 0 To Grid.RowCount - 1
                If Grid(E_SymbolColumn, ii).Value Is Nothing Then Continue For
                esym = Grid(E_SymbolColumn, ii).Value.ToString.Trim
                If esym = SecurityL1.Symbol Then
                    If E_LastPriceColumn < 100 Then
                        Grid(E_LastPriceColumn, ii).Value = SharedFunctions.FormatPrice(SecurityL1.LastPrice.ToString)
                    End If
                    Dim mChange As Single = SecurityL1.Change
                    Dim mColor As Color
                    If mChange > 0 Then
                        mColor = Color.LightGreen
                    ElseIf mChange < 0 Then
                        mColor = Color.Red
                    Else
                        mColor = Color.White
                    End If
                    If E_ChgColumn < 100 Then
                        Grid(E_ChgColumn, ii).Style.ForeColor = mColor
                        Grid(E_ChgColumn, ii).Value = SharedFunctions.FormatPrice(SecurityL1.Change.ToString)
                    End If
                    If E_ChgPctColumn < 100 Then
                        Grid(E_ChgPctColumn, ii).Style.ForeColor = mColor
                        Grid(E_ChgPctColumn, ii).Value = Format(SecurityL1.ChgPct, "0.0") & "%"
                    End If
                    If E_VolumeColumn < 100 Then
                        Grid(E_VolumeColumn, ii).Value = Format(SecurityL1.Volume / 1000, "##,##0")
                    End If
                    Exit For
                Else
                    Continue For
                End If
            Next
        End If
    End Sub
    ''' <summary>
    ''' Refreshes every row from its own security. Headers are matched in lower case, and -2 marks
    ''' an absent column. A Tag of "Dgv_SecSearch" gets green/red/black and raw number text; other
    ''' grids get light green/red/white and formatted text.
    ''' </summary>
    Public Sub RefreshGridMKTData(ByRef Grid As DataGridView)
        Dim ii As Integer
        Dim E_SymbolColumn As Integer
        Dim E_LastPriceColumn As Integer = -2
        Dim E_ChgColumn As Integer = -2
        Dim E_ChgPctColumn As Integer = -2
        Dim E_VolumeColumn As Integer = -2
        Dim E_Vol_AH_Column As Integer = -2
        Dim E_Chg_AH_Column As Integer = -2
        Dim E_ChgPct_AH_Column As Integer = -2
        Dim esym As String
        Dim mSecurity As SecurityClass
        Dim mColor As Color
        Dim mChange As Single
        For ii = 0 To Grid.ColumnCount - 1
            Dim mHeaderText As String = Grid.Columns(ii).HeaderText.ToLower
            If mHeaderText = "symbol" Then
                E_SymbolColumn = ii
            ElseIf (mHeaderText = "lastprice") Or (mHeaderText = "last") Or (mHeaderText = "price") Then
                E_LastPriceColumn = ii
            ElseIf (mHeaderText = "chg") Or (mHeaderText = "change") Then
                E_ChgColumn = ii
            ElseIf (mHeaderText = "chg%") Or (mHeaderText = "change%") Or (mHeaderText = "pctchg") Or (mHeaderText = "chgpct") Then
                E_ChgPctColumn = ii
            ElseIf mHeaderText = "chg_ext" Then
                E_Chg_AH_Column = ii
            ElseIf mHeaderText = "chg%_ext" Then
                E_ChgPct_AH_Column = ii
            ElseIf mHeaderText = "vol_ext" Then
                E_Vol_AH_Column = ii
            ElseIf (mHeaderText = "volume") Or (mHeaderText = "volume(k)") Then
                E_VolumeColumn = ii
            End If
        Next
        If Grid.Tag = "TA_CA" Then
            iiii = 1
        End If
        If Grid.RowCount > 0 Then
            If Grid.Tag = "Dgv_SecSearch" Then
                iiii = 1
            End If
            If Grid.Tag = "Dgv_WatchListOrSector" Then
                iiii = 1
            End If
            For ii = 0 To Grid.Rows.Count - 1
                If ii = Grid.RowCount - 1 Then
                    iiii = 1
                End If
                ' The For bound is taken once at loop start, so this exits if the grid now has
                ' fewer rows.
                If ii >= Grid.RowCount Then Exit For
                If Grid(E_SymbolColumn, ii).Value Is Nothing Then Continue For
                esym = SharedFunctions.GetCellContentInDgvRow(Grid, ii, "Symbol", E_SymbolColumn)
                mSecurity = PublicVar_C.GetSecurityFromSymbol(esym, False)
                If mSecurity Is Nothing Then Continue For
                ' Off-screen rows are skipped unless the security is on the "US" exchange, so US
                ' rows are updated even when hidden.
                If Grid.Rows(ii).Displayed = False Then
                    If mSecurity.ExChange <> "US" Then
                        Continue For
                    End If
                End If
                ' Grids whose Tag contains "_AH" take their colour from the extended-hours change,
                ' but the Chg column still shows the regular Change.
                If InStr(Grid.Tag, "_AH") > 0 Then
                    mChange = mSecurity.Change_Ext
                Else
                    mChange = mSecurity.Change
                    iiii = 1
                End If
                If Grid.Tag.ToString = "Dgv_SecSearch" Then
                    If mChange > 0 Then
                        mColor = Color.Green
                    ElseIf mChange < 0 Then
                        mColor = Color.Red
                    Else
                        mColor = Color.Black
                    End If
                Else
                    If mChange > 0 Then
                        mColor = Color.LightGreen
                    ElseIf mChange < 0 Then
                        mColor = Color.Red
                    Else
                        mColor = Color.White
                    End If
                End If
                If E_LastPriceColumn >= 0 Then
                    Grid(E_LastPriceColumn, ii).Style.ForeColor = mColor
                    Grid(E_LastPriceColumn, ii).Value = SharedFunctions.FormatPrice(mSecurity.LastPrice.ToString)
                End If
                If E_ChgColumn >= 0 Then
                    Grid(E_ChgColumn, ii).Style.ForeColor = mColor
                    Grid(E_ChgColumn, ii).Value = SharedFunctions.FormatPrice(mSecurity.Change.ToString)
                End If
                If E_ChgPctColumn >= 0 Then
                    Grid(E_ChgPctColumn, ii).Style.ForeColor = mColor
                    If Grid.Tag.ToString = "Dgv_SecSearch" Then
                        Grid(E_ChgPctColumn, ii).Value = mSecurity.ChgPct.ToString
                    Else
                        Grid(E_ChgPctColumn, ii).Value = Format(mSecurity.ChgPct, "0.0") & "%"
                    End If
                End If

                If E_Chg_AH_Column >= 0 Then
                    Grid(E_Chg_AH_Column, ii).Style.ForeColor = mColor
                    Grid(E_Chg_AH_Column, ii).Value = SharedFunctions.FormatPrice(mSecurity.Change_Ext.ToString)
                End If

                If E_ChgPct_AH_Column >= 0 Then
                    Grid(E_ChgPct_AH_Column, ii).Style.ForeColor = mColor
                    If Grid.Tag.ToString = "Dgv_SecSearch" Then
                        Grid(E_ChgPct_AH_Column, ii).Value = mSecurity.ChgPct_Ext.ToString
                    Else
                        Grid(E_ChgPct_AH_Column, ii).Value = Format(mSecurity.ChgPct_Ext, "0.0") & "%"
                    End If
                End If

                If E_VolumeColumn >= 0 Then
                    If Grid.Tag.ToString = "Dgv_SecSearch" Then
                        If Grid(E_VolumeColumn, ii).Value.ToString <> mSecurity.Volume.ToString Then
                            Grid(E_VolumeColumn, ii).Value = mSecurity.Volume.ToString
                        End If
                    Else
                        ' Writes the cell only when the formatted text differs, so unchanged
                        ' values are not rewritten on each pass.
                        If Grid(E_VolumeColumn, ii).Value Is Nothing OrElse Grid(E_VolumeColumn, ii).Value.ToString <> Format(mSecurity.Volume / 1000, "##,##0") Then
                            Grid(E_VolumeColumn, ii).Value = Format(mSecurity.Volume / 1000, "##,##0")
                        End If
                    End If
                End If
                If E_Vol_AH_Column >= 0 Then
                    If Grid.Tag.ToString = "Dgv_SecSearch" Then
                        If Grid(E_Vol_AH_Column, ii).Value.ToString <> mSecurity.Volume_AH.ToString Then
                            Grid(E_Vol_AH_Column, ii).Value = mSecurity.Volume_AH.ToString
                        End If
                    Else
                        If Grid(E_Vol_AH_Column, ii).Value Is Nothing OrElse Grid(E_Vol_AH_Column, ii).Value.ToString <> Format(mSecurity.Volume_AH / 1000, "##,##0") Then
                            Grid(E_Vol_AH_Column, ii).Value = Format(mSecurity.Volume_AH / 1000, "##,##0")
                        End If
                    End If
                End If
            Next
        End If
    End Sub
    ''' <summary>
    ''' Copies LastPrice into Close_CurrentDay for every US security, only once unless MyMode is
    ''' "Test". The elapsed time is shown either way, even when nothing was copied.
    ''' </summary>
    Public Sub GetAllSecCurrentDayClose_US(MyMode As String)     'UI
        Dim GetAllSecCurrentDayClose_US_Stopwatch As New Stopwatch
        GetAllSecCurrentDayClose_US_Stopwatch.Start()       '需要多少時間
        If GotAllSecCurrentDayClose = False Or MyMode = "Test" Then
            GotAllSecCurrentDayClose = True
            Dim mSecurity As SecurityClass
            For Each mSecurity In PublicVar_C.SecurityList_US.Values
                mSecurity.Close_CurrentDay = mSecurity.LastPrice
            Next
        End If
        GetAllSecCurrentDayClose_US_Stopwatch.Stop()
        Dim elapsed As TimeSpan = GetAllSecCurrentDayClose_US_Stopwatch.Elapsed
        ' For example, an elapsed time of 12.5 ms shows as "UseTime:12.5ms".
        Dim tpsD As Single = CSng(elapsed.TotalMilliseconds)

        PublicVar_C.MainForm_ATM.Lbl_CurrentDayCloseUseTime.Text = "UseTime:" & tpsD.ToString & "ms"
        GetAllSecCurrentDayClose_US_Stopwatch = Nothing

    End Sub

End Module
