' Subscribes to IB market scanners and collects each scanner's rows into one delimited string per
' request id. Each completed list is then forwarded to the server. StartScanners_IB configures the
' shared MyScanner object and subscribes under fixed request ids. Each data row appends
' "rank,symbol" to the matching module string. The end message sends that string and clears it.
' The request id alone selects the string in both handlers, so the ids used when subscribing must
' match the Select Case mappings.
Imports IBApi

Module Broker_IB_Scanner

    Public ScanTopListStr_TopActive_US As String = ""
    Public ScanTopListStr_TopActive_AfterHr_US As String = ""
    Public ScanTopListStr_TopGain_US As String = ""
    Public ScanTopListStr_TopGain_AfterHr_US As String = ""
    Public ScanTopListStr_TopLose_US As String = ""
    Public ScanTopListStr_TopLose_AfterHr_US As String = ""

    ''' <summary>
    ''' Ids 0, 1, 2, 3 and 5 map to the gain, active, lose, after-hours gain and after-hours lose
    ''' strings in the data handlers.
    ''' </summary>
    Public Sub StartScanners_IB()
        GetScanner_IB(0, "TopGainPct", "US")
        GetScanner_IB(1, "TopActive", "US")
        GetScanner_IB(2, "TopLosePct", "US")
        GetScanner_IB(3, "TopGainPct_AfterHr", "US")
        GetScanner_IB(5, "TopLosePct_AfterHr", "US")
    End Sub

    Public Sub GetScanner_IB(ReqId As Integer, ScanType As String, ExChange As String)

        ' One MyScanner object is reused for every request. A scan type not listed here keeps the
        ' ScanCode and NumberOfRows from the previous call.
        With Broker_IB.MyScanner
            .Instrument = "STK"
            .LocationCode = "STK.US.MAJOR"
            Select Case ScanType
                Case "TopGainPct"
                    .ScanCode = "TOP_PERC_GAIN"
                    .NumberOfRows = 20
                Case "TopActive"
                    .ScanCode = "MOST_ACTIVE"
                    .NumberOfRows = 50
                Case "TopLosePct"
                    .ScanCode = "TOP_PERC_LOSE"
                    .NumberOfRows = 20
                Case "TopGainPct_AfterHr"
                    .ScanCode = "TOP_AFTER_HOURS_PERC_GAIN"
                    .NumberOfRows = 20
                Case "TopLosePct_AfterHr"
                    .ScanCode = "TOP_AFTER_HOURS_PERC_LOSE"
                    .NumberOfRows = 20
            End Select

            Select Case ExChange
                Case "US"
                    .AbovePrice = 0.05
                    .BelowPrice = 200
                    .AboveVolume = 100000
                ' CA sets no price or volume limits, so values left by an earlier US call still
                ' apply.
                Case "CA"

            End Select
            .AverageOptionVolumeAbove = 0
            .MarketCapAbove = 0
            .MarketCapBelow = -1
            .MoodyRatingAbove = ""
            .MoodyRatingBelow = ""
            .SpRatingAbove = ""
            .SpRatingBelow = ""
            .MaturityDateAbove = ""
            .MaturityDateBelow = ""
            .CouponRateAbove = numFromText("")
            .CouponRateBelow = numFromText("")
            .ExcludeConvertible = False
            .ScannerSettingPairs = "Annual,true"
            .StockTypeFilter = ""
        End With

        Broker_IB.API.reqScannerSubscription(ReqId, Broker_IB.MyScanner, m_scannerSubscriptionOptions, m_scannerSubscriptionFilterOptions)

    End Sub
    ''' <summary>
    ''' Only ReqId is used; the subscription is cancelled by id alone.
    ''' </summary>
    Public Sub CancelScanner_IB(ReqId As Integer, ScanType As String, ExChange As String)
        Broker_IB.API.cancelScannerSubscription(ReqId)
    End Sub

    Public m_scannerSubscriptionOptions As List(Of TagValue)
    Public m_scannerSubscriptionFilterOptions As List(Of TagValue)

    Public Sub ProcessScannerData_IB(reqId As Integer, rank As Integer, ByRef contract As Contract)

        Dim ScanList As String = ""
        Dim SepComma As String = ","
        Select Case reqId
            Case 0
                ScanList = ScanTopListStr_TopGain_US
            Case 1
                ScanList = ScanTopListStr_TopActive_US
            Case 2
                ScanList = ScanTopListStr_TopLose_US
            Case 3
                ScanList = ScanTopListStr_TopGain_AfterHr_US
            Case 4
                ScanList = ScanTopListStr_TopActive_AfterHr_US
            Case 5
                ScanList = ScanTopListStr_TopLose_AfterHr_US
        End Select

        ' Rank 0 starts a new list and discards anything left from before. For example, rank 0
        ' AAPL then rank 1 MSFT gives "0,AAPL^1,MSFT". A reqId outside 0 to 5 builds a string that
        ' is never stored.
        If rank = 0 Then
            ScanList = rank & SepComma & contract.Symbol
        Else
            ScanList &= "^" & rank & SepComma & contract.Symbol
        End If

        Select Case reqId
            Case 0
                ScanTopListStr_TopGain_US = ScanList
            Case 1
                ScanTopListStr_TopActive_US = ScanList
            Case 2
                ScanTopListStr_TopLose_US = ScanList
            Case 3
                ScanTopListStr_TopGain_AfterHr_US = ScanList
            Case 4
                ScanTopListStr_TopActive_AfterHr_US = ScanList
            Case 5
                ScanTopListStr_TopLose_AfterHr_US = ScanList
        End Select

    End Sub
    Public Sub ProcessScanDataEndMsg_IB(reqId As Integer)


        ' Takes the finished list and clears the field, so the next scan cycle starts empty.
        Dim ScanList = ""
        Select Case reqId
            Case 0
                ScanList = ScanTopListStr_TopGain_US
                ScanTopListStr_TopGain_US = ""
            Case 1
                ScanList = ScanTopListStr_TopActive_US
                ScanTopListStr_TopActive_US = ""
            Case 2
                ScanList = ScanTopListStr_TopLose_US
                ScanTopListStr_TopLose_US = ""
            Case 3
                ScanList = ScanTopListStr_TopGain_AfterHr_US
                ScanTopListStr_TopGain_AfterHr_US = ""
            Case 4
                ScanList = ScanTopListStr_TopActive_AfterHr_US
                ScanTopListStr_TopActive_AfterHr_US = ""
            Case 5
                ScanList = ScanTopListStr_TopLose_AfterHr_US
                ScanTopListStr_TopLose_AfterHr_US = ""
        End Select


        ' Empty lists are not sent. A sent message looks like "ScanTopList_IB|1|0|0,AAPL^1,MSFT".
        If ScanList.Length > 0 Then
            SendRTMsgToServer_DC("ScanTopList_IB|1|" & reqId & "|" & ScanList)
        End If


    End Sub

End Module
