''' <summary>
''' Requests to the data server. Each goes out through SendRTMsgToServer_DC, which puts
''' "UserName||" in front and "&lt;EOF Msg&gt;" after it. The texts, and what the server answers
''' ("Iden|Body", handled in DataCommWithServer_DC.GotRTMsgFromServer_DC):
'''
''' Connect|user/password:ip_RT                 -> Connected, or Invalid user logIn! / Wrong PassWord! / User logged in already!
''' ReqUserInfo                                 -> UserInfo|user (may come with AlertSettings|json, UserSettings|json,
'''                                                SectorAtomList|a^^b, SectorServerList_CA|…, SectorServerList_US|…, FearGreedIndex|label:value)
''' ReqSecListCount|CA  (or US)                 -> SecListCount_CA|n
''' ReqSecList|CA|True  (or US)                 -> SecList_CA_0|rec^^^^^rec, SecList_CA_1|…, then SecList_CA_Complete (FD records)
''' ReqVolAlerts                                -> Alert_AllVolAlerts|rec^^^rec
''' ReqPatternAlerts                            -> Alert_AllPatternAlerts|rec^^^rec
''' ReqNewsSymbolChg                            -> Alert_NewsSymbolChg|rec, one for each symbol change held
''' ReqTopLists                                 -> ScanTopList|exch|scan|row##row, one for each top list
''' ReqInsiderTopFilers                         -> InsiderTopFilers|type^^flag^^SYM^^vol|…
''' ReqNewStockList                             -> NewStockList|…, ER_In1dayList|…, ER_In2daysList|…, ER_In1WeekList|…, AlertListsSent
''' LastNewsID_CA|id  (LastNewsID_US|id)        -> AllNews_CA|news after id (AllNews_US|…)
''' AllNewsCompleted                            -> (start-up done)
''' ReqDPScanList                               -> from now on ScanTopList|…, PreMKTTopGain_CA|… (Loss, Active), FearGreedIndex|… as they change
''' HeartBeat|ss                                -> (none; the server keeps sending SC|clock)
''' ReqFD|SYM[/SYM…]                            -> FD|rec[^^^^^rec…]
''' ReqNewsContent|exch^^^source^^^newsId^^^ctrName^^^News|Sedar^^^link -> NewsContent|ctrName^^^source^^^html (Sedar: path)
''' NewsProcessed|CA,newsId  (or US)            -> NewsProcessed_S|CA,newsId to every client
''' ReqAlertTrendHST_Sym|SYM                    -> AlertTrendHST|date,SYM,price,endtime^^…
''' ReqAlertTrendHST_Date|yyyyMMdd              -> AlertTrendHST|…
''' TopInsiderStr|html                          -> (none; the server keeps it)
''' UpdateSecInfo|FD record                     -> FD|rec to every client
''' InfoFeedBack|text                           -> (none)
''' The other texts the program sends stand where they are sent: ReqL1|, CancelL1|, ReqL2|, CancelL2|, ReqTrades|,
''' ReqSecInsiderInfo_CAInsider|, ReqSecInsiderInfo_InsiderScreener|, Chat|, NewsSymbolChg|, DeleteSec|, IBLoggedIn,
''' IBLoggedOut, ScanTopList_IB|, HST_Msg_IB|, Exit.
''' </summary>
Module MsgSendToServer_DC

    Public Sub SendConnectReqToServer_DC()
        SendRTMsgToServer_DC("Connect" & SepPipe & DataSocket_RT.LocalId)
    End Sub

    Public Sub SendUserInfoReqToServer_DC()
        SendRTMsgToServer_DC("ReqUserInfo")
    End Sub

    Public Sub SendSecListCountReqToServer_DC(ByVal ExChange As String)
        SendRTMsgToServer_DC("ReqSecListCount" & SepPipe & ExChange)
    End Sub

    Public Sub SendSecListReqToServer_DC(ByVal ExChange As String, ByVal ReqAll As Boolean)
        SendRTMsgToServer_DC("ReqSecList" & SepPipe & ExChange & SepPipe & ReqAll.ToString)
    End Sub

    Public Sub SendVolAlertsListReqToServer_DC()
        SendRTMsgToServer_DC("ReqVolAlerts")
    End Sub

    Public Sub SendPatternAlertsListReqToServer_DC()
        SendRTMsgToServer_DC("ReqPatternAlerts")
    End Sub

    Public Sub SendNewsSymbolChgReqToServer_DC()
        SendRTMsgToServer_DC("ReqNewsSymbolChg")
    End Sub

    Public Sub SendTopListsReqToServer_DC()
        SendRTMsgToServer_DC("ReqTopLists")
    End Sub

    Public Sub SendTopInsiderFilerReqToServer_DC()
        SendRTMsgToServer_DC("ReqInsiderTopFilers")
    End Sub

    Public Sub SendNewStockListReqToServer_DC()
        SendRTMsgToServer_DC("ReqNewStockList")
    End Sub

    ''' <summary>
    ''' Asks for the CA news after the last one held. The AllNews_CA reply then asks for US news
    ''' the same way (MsgFromServer_DC.ProcessAllNewsMsg).
    ''' </summary>
    Public Sub SendLastNewsIDToServer_DC()
        SendRTMsgToServer_DC("LastNewsID_CA" & SepPipe & User.LastNewsId_CA)
    End Sub

    Public Sub SendDPScanListReqToServer_DC()
        SendRTMsgToServer_DC("ReqDPScanList")
    End Sub

    ''' <summary>
    ''' The answer to the server clock (SC): the same text the main clock sends every 15 seconds.
    ''' </summary>
    Public Sub SendHeartBeatToServer_DC()
        SendRTMsgToServer_DC("HeartBeat" & SepPipe & MySetting.EasternTime.ToString("ss"))
    End Sub

    ''' <summary>
    ''' One symbol, or several joined by "/" as the callers build them.
    ''' </summary>
    Public Sub SendFDReqToServer_DC(ByVal Symbols As String)
        SendRTMsgToServer_DC("ReqFD" & SepPipe & Symbols)
    End Sub

    Public Sub SendNewsContentReqToServer_DC(ByVal ReqMsg As String)
        SendRTMsgToServer_DC("ReqNewsContent" & SepPipe & ReqMsg)
    End Sub

    Public Sub SendNewsProcessedToServer_DC(ByVal NewsId As String, ByVal ExChange As String)
        SendRTMsgToServer_DC("NewsProcessed" & SepPipe & ExChange & SepComma & NewsId)
    End Sub

    Public Sub SendAlertTrendHSTSymReqToServer_DC(ByVal Symbol As String)
        SendRTMsgToServer_DC("ReqAlertTrendHST_Sym" & SepPipe & Symbol)
    End Sub

    Public Sub SendAlertTrendHSTDateReqToServer_DC(ByVal DateStr As String)
        SendRTMsgToServer_DC("ReqAlertTrendHST_Date" & SepPipe & DateStr)
    End Sub

    ''' <summary>
    ''' Uploads the insider table that CanadianInsider took from the page the user browsed.
    ''' </summary>
    Public Sub SendTopInsiderStrToServer_DC()
        SendRTMsgToServer_DC("TopInsiderStr" & SepPipe & CanadianInsider.HttpStr_Insider)
    End Sub

    ''' <summary>
    ''' Sends the security as a fundamentals record, fields 0 to 95 in the order FD_C reads them.
    ''' </summary>
    Public Sub SendUpdateSecInfoToServer_DC(ByRef mSecurity As SecurityClass)
        With mSecurity
            Dim Fields() As Object = {
                .Symbol, .SecurityType, .TickerLong, .TickerShort, .SubExChange, .CompanyName, .OtherSymbol, .CompanyWebSite, .L1Info,
                .LastPrice, .Volume, .Close_PreDay, .Change, "", .LastPrice_Ext, .Change_Ext, .ChgPct_Ext, .OS, .OSUpdateTime, .FS,
                .InsiderHoldPct, .InstituteHoldPct, .Shortable, .ShortFloatPct, .ShortRatio,
                .NewCashLiabilityDate, .NewCashAfterSedar, .NewLiabilitesAfterSedar,
                .Sedar.SedarDate, .Sedar.CashEquivalent, .Sedar.CashAsset, .Sedar.TotalAsset, .Sedar.Liabilities, .AtomAssetsRate,
                .PPFinished.PPClosedDate, .PPFinished.PPPrice, .PPFinished.PPShares, .PPUnfinished.PPNewsDate, .PPUnfinished.PPPrice, .PPUnfinished.PPShares,
                .SectorAtom, .SectorServer, .ServerNotes, .BigPlayer, .InsiderTopFilerVolume, .InsiderTradePrice, .InsiderTopFilerDate,
                .LoopScanEnabled, .ContactCompanyDate, .DDCompleted,
                .BarBreak_Weekly.DnBarNum, .BarBreak_Weekly.UpBarNum, .BarBreak_Daily.DnBarNum, .BarBreak_Daily.UpBarNum,
                .Earnings_Date, .IPO_Date, .AtomRelated, .SysInfo, .Last10DaysVolAvg, .Last30DaysVolAvg,
                .Close_WeekAgo, .High_WeekAgo, .Low_WeekAgo, .Perform_Week, .Close_2WeekAgo, .High_2WeekAgo, .Low_2WeekAgo, .Perform_2Week,
                .Close_MonthAgo, .High_MonthAgo, .Low_MonthAgo, .Perform_Month, .Close_3MonthAgo, .High_3MonthAgo, .Low_3MonthAgo, .Perform_3Month,
                .Close_6MonthAgo, .High_6MonthAgo, .Low_6MonthAgo, .Perform_6Month, .Close_52Week, .High_52Week, .Low_52Week, .Perform_Year,
                .Close_CalendarYear, .High_CalendarYear, .Low_CalendarYear, .Perform_YTD,
                .Country, .InMainExchange, .EmplyeesNum, .HQLocation, .PhoneNum, .KeyManagementList, Replace(.Description, ",", "~"), .Description_Atom}
            SendRTMsgToServer_DC("UpdateSecInfo" & SepPipe & String.Join(SepComma, Fields))
        End With
    End Sub

    Public Sub SendInfoFeedBackToServer_DC(ByVal InfoFeedBack As Object)
        SendRTMsgToServer_DC("InfoFeedBack" & SepPipe & InfoFeedBack.ToString)
    End Sub

End Module
