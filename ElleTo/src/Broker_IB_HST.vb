' Requests historical bars from IB for a comma-separated request line and relays the finished data
' to the server. ReqHST_IB_Winform registers an HSTReqClass in HSTWaitList under a fresh IBReqID
' before calling reqHistoricalData. ProcessHstMsg_IB later finds that entry by the same ID, sends
' its accumulated text and removes it.
Imports IBApi

Module Broker_IB_HST
    Public Sub ReqHST_IB_Winform(LineStr As String)
        Dim params As String()

        Dim MyHSTReq As HSTReqClass
        Dim cntrct As New IBApi.Contract
        Dim Unit As String
        Dim Barsize As String
        Dim endTimeStr As String
        Dim endTime As String = ""

        ' The ID is bumped before use and stored on the request, so the reply can be matched back
        ' to this HSTWaitList entry.
        Broker_IB.IBReqID += 1
        ' Fields used: 1 is the symbol with a market prefix, 2 the security type, 5 the bar-size
        ' code, 8 the duration in days and 10 the requesting user.
        params = Split(LineStr, ",")
        MyHSTReq = New HSTReqClass
        With MyHSTReq
            .ReqID = Broker_IB.IBReqID
            .Symbol = params(1)
            .BarSize = params(5)
            .ReqUser = params(10)
        End With

        With cntrct
            ' "CA.SHOP" gives the symbol "SHOP" and the currency "CA" & "D" = "CAD"; a "US."
            ' prefix gives "USD".
            .Symbol = params(1).Substring(3)
            .SecType = params(2)
            .Exchange = "SMART"
            .Currency = Left(params(1), 2) & "D"
            .LastTradeDateOrContractMonth = ""
            .LocalSymbol = ""
            .Multiplier = ""
            .PrimaryExch = ""
            .Strike = 0

            .TradingClass = ""
            .IncludeExpired = False
            .Right = ""
            .SecId = ""
            .SecIdType = ""

        End With

        ' The duration is given in days, so params(8) = "5" becomes "5 D".
        endTimeStr = params(8) & " D"
        HSTWaitList.Add(MyHSTReq)

        ' Any unrecognised bar-size code falls back to 5-minute bars.
        If MyHSTReq.BarSize = "m1" Then
            Barsize = "1 min"
        ElseIf MyHSTReq.BarSize = "m3" Then
            Barsize = "3 mins"
        ElseIf MyHSTReq.BarSize = "m5" Then
            Barsize = "5 mins"
        ElseIf MyHSTReq.BarSize = "m15" Then
            Barsize = "15 mins"
        ElseIf MyHSTReq.BarSize = "m30" Then
            Barsize = "30 mins"
        ElseIf MyHSTReq.BarSize = "m60" Then
            Barsize = "1 hour"

        Else : Barsize = "5 mins"
        End If

        endTime = Now.ToString("yyyyMMdd HH:mm:ss")
        Unit = "TRADES"
        ' A value of 0 asks for bars outside regular trading hours too; the bars end at the
        ' current local time.
        Dim regularTradingHours = 0
        Dim format = 1
        Dim keepUpToDate As Boolean = False
        Broker_IB.API.reqHistoricalData(Broker_IB.IBReqID, cntrct, endTime, endTimeStr, Barsize,
                Unit, regularTradingHours, format, keepUpToDate, Nothing)

    End Sub
    Public Sub ProcessHstMsg_IB(HSTReqId As Integer)
        Dim RequestedHST As HSTReqClass
        Dim ReturnMsg As String = ""
        For i = 0 To HSTWaitList.Count - 1
            RequestedHST = HST_Module.HSTWaitList(i)
            If RequestedHST.ReqID = HSTReqId Then
                ' Turns each pair of spaces into one in a single pass.
                ReturnMsg = RequestedHST.HST_StringBuilder.ToString.Replace("  ", " ")
                If ReturnMsg Is Nothing Then ReturnMsg = ""
                ReturnMsg = "HST_Msg_IB|" & RequestedHST.ReqUser & "|" & RequestedHST.Symbol & "|" & RequestedHST.BarSize & "|" & ReturnMsg & "!ENDHSTMSG!"

                SendRTMsgToServer_DC(ReturnMsg)
                ' Exit For follows the removal at once, so the shifted index is never used; an
                ' unknown ID sends nothing.
                HSTWaitList.Remove(RequestedHST)
                Exit For
            End If
        Next
    End Sub

End Module
