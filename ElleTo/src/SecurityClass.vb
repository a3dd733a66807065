' Holds one security's state in memory: identity parsed from its symbol, fundamentals, level 1
' quote fields, moving-average alert counters, and balance-sheet values computed on each read.
' Setting Symbol fills the currency, ticker, exchange and region fields. Setting Change derives
' Close_PreDay, and setting Close_PreDay derives ChgPct and ShareDiv, so the order in which quote
' fields are assigned matters. The read-only balance-sheet properties chain from Sedar and the
' post-Sedar adjustments, through net values and per-share values, to ratios against LastPrice.
' The object is serialized, and OnDeserialized rebuilds the runtime-only collections, because
' field initializers and constructors do not run when an object is deserialized.
Imports System.Runtime.Serialization
Imports System.Threading


''' <summary>
''' Every field not marked NonSerialized is persisted, including auto-property backing fields and
''' the nested objects such as Sedar and the BarBreak instances, so their types must also be
''' serializable.
''' </summary>
<Serializable>
Public Class SecurityClass

    ''' <summary>
    ''' The level 2 books are runtime-only and are not persisted; OnDeserialized replaces them with
    ''' new empty instances.
    ''' </summary>
    <NonSerialized> Public L2_O As New Class_L2_ByOrder ' L2 data
    <NonSerialized> Public L2_P As New Class_L2_ByPrice ' L2 data

    ''' <summary>
    ''' None of these runtime lists survive serialization. OnDeserialized recreates each one empty,
    ''' so any new NonSerialized list added here needs a matching line there or it will be Nothing
    ''' after loading.
    ''' </summary>
    <NonSerialized> Public BrokerExList As New List(Of BrokerExClass)
    <NonSerialized> Public PropertyList As New List(Of MiningPropertyClass)
    <NonSerialized> Public HoldingList As New MySortableBindingList(Of Class_Holding)
    <NonSerialized> Public OrderList As New MySortableBindingList(Of Class_Order)
    ''' <summary>
    ''' The 100 is only an initial capacity; the list can still grow past it.
    ''' </summary>
    <NonSerialized> Public ExcOrderList As New List(Of ExcOrderClass)(100)
    <NonSerialized> Public RecentNewsList As New List(Of NewsClass)
    <NonSerialized> Public AlertViewedList As New List(Of String)

#Region "Security Related Property"
    Private mSymbol As String = ""
    ''' <summary>
    ''' The setter derives several other properties from the prefix. "CA.ABC.V" gives Currency CAD,
    ''' TickerLong "ABC.V" and TickerShort "ABC". "US.XYZ" or a plain "XYZ" gives USD with both
    ''' tickers set to "XYZ". It never sets ExChangeID, SubExChange or Country.
    ''' </summary>
    Public Property Symbol As String
        Get
            Return mSymbol
        End Get
        Set(value As String)
            mSymbol = value
            If Left(mSymbol, 3) = "CA." Then
                Currency = "CAD"
                TickerLong = Mid(mSymbol, 4)
                ' InStr is 1-based and returns 0 when no dot is found, so Mid keeps the text
                ' before the first dot: "ABC.V" has its dot at position 4, which gives Mid(…, 1,
                ' 3) = "ABC".
                If InStr(TickerLong, ".") > 0 Then
                    TickerShort = Mid(TickerLong, 1, InStr(TickerLong, ".") - 1)
                Else
                    TickerShort = TickerLong
                End If
                ExChange = "CA"
                Region = "C"
                ' SubRegion and Appendix are read from SubExChange, so SubExChange must be
                ' assigned before Symbol. With SubExChange "V" this gives SubRegion "V" and
                ' Appendix ".V". If SubExChange is still empty, the result is SubRegion "" and
                ' Appendix ".".
                SubRegion = Left(SubExChange, 1)
                Appendix = "." & SubExChange
            ElseIf Left(mSymbol, 3) = "US." Then
                Currency = "USD"
                TickerLong = Mid(mSymbol, 4)
                TickerShort = TickerLong
                ExChange = "US"
                Region = "U"
                SubRegion = "U"
                Appendix = ""
            Else
                Currency = "USD"
                TickerLong = mSymbol
                TickerShort = TickerLong
                ExChange = "US"
                Region = "U"
                SubRegion = "U"
                Appendix = ""
            End If
        End Set
    End Property

    Public Property OldSymbol As String = ""
    Public Property OtherSymbol As String = ""
    Public Property SecurityType As String = ""
    Public Property Currency As String = ""
    Public Property TickerShort As String = ""
    Public Property TickerLong As String = ""
    Public Property Appendix As String = ""
    Public Property ExChange As String = ""
    Public Property ExChangeID As String = ""
    Public Property SubExChange As String = ""
    Public Property InMainExchange As Boolean
    Public Property Country As String = ""
    Public Property Index As String = ""
    Public Property PE As Single 'However In SAL, PE is EPS
    Public Property Sales As Decimal
    Public Property Income As Decimal
    Public Property InsiderTransaction As Single
    Public Property InstitutionTransaction As Single
    Public Property ShortFloatPct As Single
    Public Property ShortRatio As Single
    Public Property ShortInterest As Single
    Public Property CurrentRatio As Single 'Current Ratio from SAL (last quaterly data)
    Public Property DebtPerShare As Single 'Debt Per Share from SAL (last quaterly data)
    Public Property GrossMargin As Single
    Public Property OperatingMargin As Single
    Public Property ProfitMargin As Single
    Public Property Beta As Single
    Public Property Volatility_Week As Single
    Public Property Volatility_Month As Single
    Public Property High_50Day As Single
    Public Property Low_50Day As Single
    Public Property Earnings_Date As String = ""
    Public Property IPO_Date As String = ""
    Public Property Optionable As Boolean
    Public Property Shortable As Boolean
    Public Property EmplyeesNum As Long
    ''' <summary>
    ''' Has no storage of its own; it reads and writes Sedar.SedarDate, so it depends on Sedar being
    ''' non-Nothing and is persisted through the Sedar object.
    ''' </summary>
    Public Property SedarDate As Long
        Get
            Return Sedar.SedarDate
        End Get
        Set(value As Long)
            Sedar.SedarDate = value
        End Set
    End Property

    Public Property Region As String = ""
    Public Property SubRegion As String = ""
    Public Property LoopScanEnabled As Boolean = True
    Public Property LoopDetailShow As Boolean = True
    Public Property TradeReqUser As String = ""
    Public Property L2Active_ByPrice As Boolean
    Public Property L2Active_ByOrder As Boolean
    Public Property CompanyName As String = ""
    Public Property Description As String = ""
    Public Property Description_Atom As String = ""
    Public Property HQLocation As String = ""
    Public Property PhoneNum As String = ""
    Public Property KeyManagementList As String = ""
    Public Property LogoURL As String = ""
    Public Property PropertyLocation As String = ""
    Public Property SysInfo As String = ""  'the whole info from L2/ Username|1
    Public Property IQL1Info As String = ""
    Public Property SWL1Info As String = ""
    Public Property IBL1Info As String = ""
    Public Property BigPlayer As String = ""
    Private StockWatchLink1 As String = ""

#End Region


#Region "Insider Transaction"

    Public Property OS As Long 'Outstanding shares
    Public Property OSUpdateTime As Long
    Public Property FS As Long 'Free shares
    Public Property NewCashAfterSedar As Single  'to store Cash after the Sedar Date
    Public Property NewLiabilitesAfterSedar As Single  'to store Liabilities after the Sedar Date
    Public Property NewCashLiabilityDate As Long 'to store the latest Cash Liability Date
    '' The following fields hold the values returned by the calculated properties
    Dim Cash1 As Single
    Dim CashAsset1 As Single
    Dim Asset1 As Single
    Dim NetCash1 As Single
    Dim NetCashAsset1 As Single
    Dim NetAsset1 As Single
    Dim CashValue1 As Single
    Dim CashAssetValue1 As Single
    Dim AssetValue1 As Single
    Dim CashValueRatio1 As Single
    Dim CashAssetValuePriceRatio1 As Single
    Dim AssetValuePriceRatio1 As Single
    Dim Liabilities1 As Single
    Public Property InsiderTopFilerVolume As Long
    Public Property InsiderTopFilerPrice As Single
    Public Property InsiderTopFilerDate As String = ""
    Public Property InsiderTradeShares As Long
    Public Property InsiderTradePrice As Single
    Public Property InsiderLastTransDate As String = ""
    Public Property InsiderHolding As Long
    Public Property InsiderHoldPct As Single
    Public Property InstituteHoldPct As Single
    ''' <summary>
    ''' OnDeserialized does not reassign these two fields, so after deserialization they hold
    ''' Nothing instead of the empty string.
    ''' </summary>
    <NonSerialized> Public InsiderInfoStr_1 As String = ""
    <NonSerialized> Public InsiderInfoStr_2 As String = ""
#End Region

#Region "Sector"
    Public Property SectorServer As String = "" 'Information Technology; Software - Infrastructure
    Public Property SectorAtom As String = ""  'Sector|Subsector : Technology Future ; OS_Animals
    Public Property SectorUser As String = "" '= Firstname UserID(DataOwner) 
    Public Property AtomRelated As String = ""  'Animals/Banks/Cars/Technology names
    Public Property MyRelated As String = ""
    Public Property ChinaRelated As Boolean
    Public Property InDailyHSTList As Boolean
#End Region

#Region "SecurityStatus"
    Public Property CompanyWebSite As String = ""
    Public Property ServerNotes As String = ""
    Public Property UserNotes As String = ""
    Public Property TradeReason As String = ""
    Public Property RS_PlanRatio As String = ""
    Public Property RS_PlanDate As String = ""
    Public Property RS_SourceType As String = "NA"
    Public Property InAlertMixTimes As Integer = 0
    Public Property MinXVolAlerted As Boolean
    Public Property MinXVolAlertDate As Long
    Public Property LastMKTScanVolume As Long
    Public Property LastMKTScanTimeStamp As Long
    ''' <summary>
    ''' Has no initializer, so the array is Nothing until some caller assigns one.
    ''' </summary>
    Public Property VolumeMinuteTimeStamp As Long()
    Public Property AvgVol1min As Long
    Public Property AvgVol3min As Long
    Public Property AvgVol5min As Long
    Public Property AvgVolDaily As Long
    Public Property AvgVolWeekly As Long

#End Region


#Region "Fundamental Information"
    ''' <summary>
    ''' Sedar is the base for Cash, CashAsset, Asset, Liabilities and SedarDate; replacing this
    ''' instance changes all of those readings at once.
    ''' </summary>
    Public Sedar As New SedarClass
    Public LatestNews As New NewsClass
    ''' <summary>
    ''' Finished and unfinished placements are kept as two separate instances of the same class.
    ''' </summary>
    Public PPFinished As New PrivatePlacementClass
    Public PPUnfinished As New PrivatePlacementClass
    ''' <summary>
    ''' Holds one BarBreakClass per bar timeframe, from weekly down to 1 minute, and all of them are
    ''' serialized with the security.
    ''' </summary>
    Public BarBreak_Daily As New BarBreakClass
    Public BarBreak_Weekly As New BarBreakClass
    Public BarBreak_60min As New BarBreakClass
    Public BarBreak_30min As New BarBreakClass
    Public BarBreak_15min As New BarBreakClass
    Public BarBreak_5min As New BarBreakClass
    Public BarBreak_3min As New BarBreakClass
    Public BarBreak_1min As New BarBreakClass
#End Region

#Region "Technical Alert related Setting"

    Public Property NewsEnable As Boolean = True

    Public Property TopActiveEnable As Boolean = True


    Public Property LastVolAlertEnable As Boolean = True
    Public Property TrendReversAlert As Boolean = True

    Public Property JV As String = ""

    Public Property ContactCompanyDate As Integer
    Public Property DDCompleted As Boolean
    Public Property DDCompletedDate As Long

    Public Property AtomAssetsRate As Integer
    Public Property HasHolding As Boolean = False   ' has holding on hand
    Public Property HoldingShares As Long
    Public Property HasOrder As Boolean = False ' has order, but maybe not active
    Public Property OrderNums As Long
    Public Property HasAutoOrder As Boolean = False
    Public Property HasMyAlert As Boolean = False ' For User has own created alert.
    Public Property InWatchList As Boolean = False

    Public Property Vol_Avg5Minute As Long
    Public Property THLoaded As Boolean

    Public Property DailyAvg5Current As Single
    Public Property DailyAvg5Last As Single
    Public Property DailyAvg5FirstClose As Single
    Public Property DailyAvg5BelowNum As Integer
    Public Property DailyAvg5AboveNum As Integer
    Public Property DailyAvg5Triggered As Boolean
    Public Property WeeklyAvg5Current As Single
    Public Property WeeklyAvg5Last As Single
    Public Property WeeklyAvg5FirstClose As Single
    Public Property WeeklyAvg5BelowNum As Integer
    Public Property WeeklyAvg5AboveNum As Integer
    Public Property WeeklyAvg5Triggered As Boolean

    Public Property DailyAvg15Current As Single
    Public Property DailyAvg15Last As Single
    Public Property DailyAvg15FirstClose As Single
    Public Property DailyAvg15BelowNum As Integer
    Public Property DailyAvg15AboveNum As Integer
    Public Property DailyAvg15Triggered As Boolean
    Public Property WeeklyAvg15Current As Single
    Public Property WeeklyAvg15Last As Single
    Public Property WeeklyAvg15FirstClose As Single
    Public Property WeeklyAvg15BelowNum As Integer
    Public Property WeeklyAvg15AboveNum As Integer
    Public Property WeeklyAvg15Triggered As Boolean

    Public Property DailyAvg50Current As Single
    Public Property DailyAvg50Last As Single
    Public Property DailyAvg50FirstClose As Single
    Public Property DailyAvg50BelowNum As Integer
    Public Property DailyAvg50AboveNum As Integer
    Public Property DailyAvg50Triggered As Boolean
    Public Property WeeklyAvg50Current As Single
    Public Property WeeklyAvg50Last As Single
    Public Property WeeklyAvg50FirstClose As Single
    Public Property WeeklyAvg50BelowNum As Integer
    Public Property WeeklyAvg50AboveNum As Integer
    Public Property WeeklyAvg50Triggered As Boolean

    Public Property DailyAvg120Current As Single
    Public Property DailyAvg120Last As Single
    Public Property DailyAvg120FirstClose As Single
    Public Property DailyAvg120BelowNum As Integer
    Public Property DailyAvg120AboveNum As Integer
    Public Property DailyAvg120Triggered As Boolean
    Public Property WeeklyAvg120Current As Single
    Public Property WeeklyAvg120Last As Single
    Public Property WeeklyAvg120FirstClose As Single
    Public Property WeeklyAvg120BelowNum As Integer
    Public Property WeeklyAvg120AboveNum As Integer
    Public Property WeeklyAvg120Triggered As Boolean

    Public Property DailyAvg200Current As Single
    Public Property DailyAvg200Last As Single
    Public Property DailyAvg200FirstClose As Single
    Public Property DailyAvg200BelowNum As Integer
    Public Property DailyAvg200AboveNum As Integer
    Public Property DailyAvg200Triggered As Boolean
    Public Property WeeklyAvg200Current As Single
    Public Property WeeklyAvg200Last As Single
    Public Property WeeklyAvg200FirstClose As Single
    Public Property WeeklyAvg200BelowNum As Integer
    Public Property WeeklyAvg200AboveNum As Integer
    Public Property WeeklyAvg200Triggered As Boolean

    Public Property Got_FD_Info As Boolean
    Public Property Got_FDDetail_Info As Boolean
    Public Property Got_P_Info As Boolean

    Public Property WD_LastAlertDate As String = ""
    Public Property WU_LastAlertDate As String = ""
    Public Property TopGain_LastDate As String = ""
    Public Property TopLoss_LastDate As String = ""
    Public Property TopActive_LastDate As String = ""

    Public Property InWatchListUser As Boolean
    Public Property InWatchListSystem As Boolean



#End Region

#Region "L1 Information" 'Level 1 Information

    Public Property L1_P_Str As String = ""
    Public Property L1_T_Str As String = ""
    Public Property L1_Q_Str As String = ""

    Public Property Close_WeekAgo As Single
    Public Property Low_WeekAgo As Single
    Public Property High_WeekAgo As Single

    Public Property Close_2WeekAgo As Single
    Public Property Low_2WeekAgo As Single
    Public Property High_2WeekAgo As Single

    Public Property Close_MonthAgo As Single
    Public Property Low_MonthAgo As Single
    Public Property High_MonthAgo As Single

    Public Property Close_3MonthAgo As Single
    Public Property Low_3MonthAgo As Single
    Public Property High_3MonthAgo As Single

    Public Property Close_6MonthAgo As Single
    Public Property Low_6MonthAgo As Single
    Public Property High_6MonthAgo As Single

    Public Property Close_52Week As Single
    Public Property Low_52Week As Single
    Public Property High_52Week As Single
    Public Property Last10DaysVolAvg As Long
    Public Property Last30DaysVolAvg As Long

    Public Property Last10DaysBarAvgLength As Single
    Public Property Last30DaysBarAvgLength As Single


#End Region


#Region "Performance Range Properties"
    Private mPef As Single
    ''' <summary>
    ''' The setter recomputes ChgPct from the stored m_Change only when the new close is above 0,
    ''' then picks ShareDiv by price tier. For example, 0.05 gives 1000, 0.35 or 0.80 gives 500, and
    ''' 2.10 gives 100. With Change 0.05 and a close of 0.50, ChgPct becomes 10.00.
    ''' </summary>
    Property Close_PreDay() As Single
        Get
            Return m_Close_PreDay
        End Get
        Set(ByVal value As Single)
            m_Close_PreDay = value
            If m_Close_PreDay > 0 Then
                m_ChgPct = System.Math.Round((m_Change * 100) / m_Close_PreDay, 2)
            End If
            If (m_Close_PreDay < 0.1) Then
                ShareDiv = 1000
            ElseIf (m_Close_PreDay < 0.5) Then
                ShareDiv = 500
            ElseIf (m_Close_PreDay < 1) Then
                ShareDiv = 500
            Else
                ShareDiv = 100
            End If
            ' A zero close first falls into the below-0.1 tier (1000) and is then overridden here
            ' to 1. A negative close keeps 1000 and leaves ChgPct unchanged.
            If m_Close_PreDay = 0 Then
                ShareDiv = 1
            End If


        End Set
    End Property

#End Region
    Dim mPerform_Week As Decimal
    ''' <summary>
    ''' The getter recomputes the percentage from LastPrice on every read, so a value assigned
    ''' through the setter is replaced on the next read. With LastPrice 1.10 and Close_WeekAgo 1.00
    ''' it returns 10.00; if Close_WeekAgo is 0 or below, it returns 0. Math.Round uses
    ''' round-half-to-even by default.
    ''' </summary>
    Property Perform_Week As Decimal
        Get
            If Close_WeekAgo > 0 Then
                mPerform_Week = Math.Round(((LastPrice - Close_WeekAgo) * 100) / Close_WeekAgo, 2)
            Else
                mPerform_Week = 0
            End If
            Return mPerform_Week
        End Get

        Set(ByVal value As Decimal)
            mPerform_Week = value
        End Set
    End Property

    Dim mPerform_2Week As Decimal
    ''' <summary>
    ''' Same recompute-on-read rule as Perform_Week, using the two-week-ago close as the base.
    ''' </summary>
    Property Perform_2Week As Decimal
        Get
            If Close_2WeekAgo > 0 Then
                mPerform_2Week = Math.Round(((LastPrice - Close_2WeekAgo) * 100) / Close_2WeekAgo, 2)
            Else
                mPerform_2Week = 0
            End If
            Return mPerform_2Week
        End Get

        Set(ByVal value As Decimal)
            mPerform_2Week = value
        End Set
    End Property

    Dim mPerform_Month As Decimal
    ''' <summary>
    ''' Same recompute-on-read rule, using the month-ago close as the base.
    ''' </summary>
    Property Perform_Month As Decimal
        Get
            If Close_MonthAgo > 0 Then
                mPerform_Month = Math.Round(((LastPrice - Close_MonthAgo) * 100) / Close_MonthAgo, 2)
            Else
                mPerform_Month = 0
            End If
            Return mPerform_Month
        End Get

        Set(ByVal value As Decimal)
            mPerform_Month = value
        End Set
    End Property
    Dim mPerform_3Month As Decimal
    ''' <summary>
    ''' Same recompute-on-read rule, using the three-month-ago close as the base.
    ''' </summary>
    Property Perform_3Month As Decimal
        Get
            If Close_3MonthAgo > 0 Then
                mPerform_3Month = Math.Round(((LastPrice - Close_3MonthAgo) * 100) / Close_3MonthAgo, 2)
            Else
                mPerform_3Month = 0
            End If
            Return mPerform_3Month
        End Get

        Set(ByVal value As Decimal)
            mPerform_3Month = value
        End Set
    End Property
    Dim mPerform_6Month As Decimal
    ''' <summary>
    ''' Same recompute-on-read rule, using the six-month-ago close as the base.
    ''' </summary>
    Property Perform_6Month As Decimal
        Get
            If Close_6MonthAgo > 0 Then
                mPerform_6Month = Math.Round(((LastPrice - Close_6MonthAgo) * 100) / Close_6MonthAgo, 2)
            Else
                mPerform_6Month = 0
            End If
            Return mPerform_6Month
        End Get

        Set(ByVal value As Decimal)
            mPerform_6Month = value
        End Set
    End Property
    Dim mPerform_Year As Decimal
    ''' <summary>
    ''' The yearly figure uses Close_52Week as its base. A base of 0 or below returns 0.
    ''' </summary>
    Property Perform_Year As Decimal
        Get
            If Close_52Week > 0 Then
                mPerform_Year = Math.Round(((LastPrice - Close_52Week) * 100) / Close_52Week, 2)
            Else
                mPerform_Year = 0
            End If
            Return mPerform_Year
        End Get

        Set(ByVal value As Decimal)
            mPerform_Year = value
        End Set
    End Property

    ''' <summary>
    ''' Unlike the other Perform_ properties, this is a plain stored value and is not derived from
    ''' LastPrice.
    ''' </summary>
    Property Perform_YTD As Decimal

#Region "L1 Data "
    ''' <summary>
    ''' Only the Close_PreDay and Change setters write this field. It is exposed read-only through
    ''' ChgPct.
    ''' </summary>
    Private m_ChgPct As Decimal
    Private m_Change As Single
    Private m_Close_PreDay As Single
    Property Tick As Integer
    Property StrikePrice As Single
    Property ExpireDate As String = ""
    Property LastTradeTimeStamp As Long
    Property LastTradeTimeStr As String = ""
    Property Spread As Single
    Property LastPrice_Ext As Single
    Property LastTimeStr_Ext As String = ""
    Property LastUpDateTime As String = ""


    Property DayHigh As Single
    Property DayLow As Single
    Property Close_CalendarYear As Single
    Property High_CalendarYear As Single
    Property Low_CalendarYear As Single


    Property TradesNum As Integer
    ''' <summary>
    ''' Starts at 1 and is overwritten each time Close_PreDay is assigned.
    ''' </summary>
    Property ShareDiv As Integer = 1

    Property OpenPrice As Single
    ''' <summary>
    ''' Assigning LastPrice does not refresh ChgPct. The Change setter reads LastPrice, so LastPrice
    ''' must be set first for Change to derive Close_PreDay.
    ''' </summary>
    Property LastPrice As Single
    Property LastPriceNeedRefresh As Boolean

    Property LastSize As Long
    Property LastSizeNeedRefresh As Boolean

    Property BidPrice As Single
    Property BidPriceNeedRefresh As Boolean

    Property BidSize As Long
    Property BidSizeNeedRefresh As Boolean

    Property AskPrice As Single
    Property AskPriceNeedRefresh As Boolean

    Property AskSize As Long
    Property AskSizeNeedRefresh As Boolean

    Property Volume As Long
    Property VolOSRatio As Single
    Property VolFSRatio As Single
    Property Volume_AH As Long
    Property Volume_Old As Long
    Property VolDollar As Double
    Property VolumeNeedRefresh As Boolean

    Property DataUpdated As Boolean
    Property L1IsActive As Boolean
    Property L1Requsted As Boolean

    Property IncrementalVolume As Long
    Property DayRange As Single
    Property RealTimeStatus As Boolean
    Property Volatility As Single


    Property OpenVolume As Long ' to  record the open volume at 9:30am
    Property FirstMKTScanFinished As Boolean


    Property DP_L1 As String = ""
    Property DP_Last_L1 As String = ""
    Property DP_Active_L1 As String = ""
    Property ReqUsers_L1 As String = ""
    Property L1Info As String = "" 'the whole info from L1/ Username|1
    Property SWReqUsers_L1 As String = ""
    Property IQReqUsers_L1 As String = ""
    Property IBReqUsers_L1 As String = ""
    Property SWL1Active As Boolean
    Property IQL1Active As Boolean
    Property IBL1Active As Boolean


    Property VolMinute0 As Long
    Property VolMinute1 As Long
    Property VolMinute2 As Long
    Property VolMinute3 As Long
    Property VolMinute4 As Long
    Property VolMinute5 As Long
    Property VolInLast5Minute As Long

    ''' <summary>
    ''' Declares 11 slots (indices 0 to 10), all Nothing until filled. The array is serialized, so
    ''' Class_MinuteVol must be serializable.
    ''' </summary>
    Public MinuteVol(10) As Class_MinuteVol

    Property TInfoType As Integer
    Property Q_Msg_Sent As Boolean
    Property T_Msg_Sent As Boolean
    Property Vol_T As Long
    ''' <summary>
    ''' Has no initializer, unlike most string properties here, so it is Nothing until assigned.
    ''' </summary>
    Property Vol_T_Time As String
    Property Close_CurrentDay As Single

    ''' <summary>
    ''' To change this value, assign Change or Close_PreDay; there is no setter.
    ''' </summary>
    ReadOnly Property ChgPct As Decimal
        Get
            Return m_ChgPct
        End Get
    End Property

    Property ChgPct_Ext As Single

    ''' <summary>
    ''' When LastPrice is above 0, the setter derives Close_PreDay = LastPrice - Change, which goes
    ''' through the Close_PreDay setter and also resets ShareDiv. For example, LastPrice 0.55 and
    ''' Change 0.05 give Close_PreDay 0.50, ChgPct 10.00 and ShareDiv 500. When LastPrice is 0 or
    ''' below, only m_Change is stored and ChgPct keeps its previous value.
    ''' </summary>
    Property Change As Single
        Get
            Return m_Change
        End Get
        Set(ByVal value As Single)
            m_Change = value
            If LastPrice > 0 Then
                Close_PreDay = LastPrice - m_Change
                ' This check is for any nonzero base, not only a positive one, so ChgPct is also
                ' computed here for a negative Close_PreDay, which the Close_PreDay setter skips.
                If Close_PreDay <> 0 Then
                    m_ChgPct = System.Math.Round((m_Change * 100) / Close_PreDay, 2)
                End If
            End If
        End Set
    End Property

    Property Change_Ext As Single

#End Region


    ''' <summary>
    ''' Runs only on normal construction. Deserialization does not call it, so LoopScanEnabled then
    ''' keeps its persisted value.
    ''' </summary>
    Sub New()
        LoopScanEnabled = True
    End Sub
    ''' <summary>
    ''' The formatter calls this just before writing the object; it currently does nothing.
    ''' </summary>
    <System.Runtime.Serialization.OnSerializing()>
    Sub OnSerializing(ByVal context As StreamingContext)

    End Sub
    ''' <summary>
    ''' The formatter calls this after all persisted fields are restored. It is the only place the
    ''' NonSerialized collections get values again after loading.
    ''' </summary>
    <OnDeserialized()>
    Private Sub OnDeserialized(ByVal context As System.Runtime.Serialization.StreamingContext)
        L2_O = New Class_L2_ByOrder()
        L2_P = New Class_L2_ByPrice()
        BrokerExList = New List(Of BrokerExClass)
        PropertyList = New List(Of MiningPropertyClass)
        HoldingList = New MySortableBindingList(Of Class_Holding)
        OrderList = New MySortableBindingList(Of Class_Order)
        ExcOrderList = New List(Of ExcOrderClass)(100)
        RecentNewsList = New List(Of NewsClass)
        AlertViewedList = New List(Of String)
        ' These flags are cleared so they agree with the empty level 2 books created above, and so
        ' no minute-volume alert is carried over.
        L2Active_ByOrder = False
        L2Active_ByPrice = False
        MinXVolAlerted = False
        MinXVolAlerted = False
        Volume = 0 'Setting to 0 Each Tick, because next record will include this information

    End Sub


    ''' <summary>
    ''' OS is a Long multiplied by a Single price, so the result is a Single. For example,
    ''' 50,000,000 × 0.20 = 10,000,000. Single keeps about seven significant digits, so very large
    ''' values lose their low digits.
    ''' </summary>
    Public ReadOnly Property MarketValue As Single
        Get
            Return OS * LastPrice
        End Get
    End Property

    ''' <summary>
    ''' Post-Sedar cash is added only when its date is later than the Sedar filing date. For
    ''' example, with Sedar cash 2,000,000, new cash 500,000 and a later date, this returns
    ''' 2,500,000; with an equal or earlier date it returns 2,000,000.
    ''' </summary>
    Public ReadOnly Property Cash As Single
        Get

            If NewCashLiabilityDate > Sedar.SedarDate Then
                Cash1 = Sedar.CashEquivalent + NewCashAfterSedar
            Else
                Cash1 = Sedar.CashEquivalent
            End If
            Return Cash1
        End Get

    End Property
    ''' <summary>
    ''' Swaps the Sedar cash component for the adjusted Cash. For example, with Sedar.CashAsset
    ''' 3,000,000, CashEquivalent 2,000,000 and Cash 2,500,000, this returns 3,500,000.
    ''' </summary>
    Public ReadOnly Property CashAsset As Single
        Get
            CashAsset1 = Sedar.CashAsset - Sedar.CashEquivalent + Cash
            Return CashAsset1
        End Get

    End Property
    ''' <summary>
    ''' A positive Sedar.TotalAsset is used as it stands, so post-Sedar cash is reflected here only
    ''' when TotalAsset is 0 or below and the sum of CashAsset and PropertyAsset is used instead.
    ''' </summary>
    Public ReadOnly Property Asset As Single
        Get
            If Sedar.TotalAsset > 0 Then
                Asset1 = Sedar.TotalAsset
            Else
                Asset1 = CashAsset + Sedar.PropertyAsset
            End If
            Return Asset1
        End Get

    End Property
    ''' <summary>
    ''' Unlike Cash, post-Sedar liabilities are added without any date comparison.
    ''' </summary>
    Public ReadOnly Property Liabilities As Single
        Get
            Liabilities1 = Sedar.Liabilities + NewLiabilitesAfterSedar
            Return Liabilities1
        End Get
    End Property
    ''' <summary>
    ''' The net values subtract the same adjusted Liabilities from cash, cash assets and total
    ''' assets respectively.
    ''' </summary>
    Public ReadOnly Property NetCash As Single
        Get
            NetCash1 = Cash - Liabilities
            Return NetCash1
        End Get
    End Property
    Public ReadOnly Property NetCashAsset As Single
        Get
            NetCashAsset1 = CashAsset - Liabilities
            Return NetCashAsset1
        End Get
    End Property

    Public ReadOnly Property NetAsset As Single
        Get
            NetAsset1 = Asset - Liabilities
            Return NetAsset1
        End Get
    End Property

    ''' <summary>
    ''' Net cash per outstanding share. For example, 1,500,000 / 30,000,000 = 0.05. When OS is 0 or
    ''' below, the field is not updated and its previous value (initially 0) is returned.
    ''' </summary>
    Public ReadOnly Property CashValue As Single
        Get
            If OS > 0 Then
                CashValue1 = NetCash / OS
            End If

            Return CashValue1
        End Get
    End Property
    ''' <summary>
    ''' Same per-share rule as CashValue, applied to NetCashAsset.
    ''' </summary>
    Public ReadOnly Property CashAssetValue As Single
        Get
            If OS > 0 Then
                CashAssetValue1 = NetCashAsset / OS
            End If
            Return CashAssetValue1
        End Get
    End Property
    ''' <summary>
    ''' Same per-share rule as CashValue, applied to NetAsset.
    ''' </summary>
    Public ReadOnly Property AssetValue As Single
        Get
            If OS > 0 Then
                AssetValue1 = NetAsset / OS
            End If
            Return AssetValue1
        End Get
    End Property
    ''' <summary>
    ''' The per-share value is expressed as a multiple of the price. For example, a CashValue of
    ''' 0.05 with LastPrice 0.10 gives 0.5. When there is no positive price, it returns 0.
    ''' </summary>
    Public ReadOnly Property CashValueRatio As Single
        Get
            If LastPrice > 0 Then
                CashValueRatio1 = CashValue / LastPrice
            Else
                CashValueRatio1 = 0
            End If
            Return CashValueRatio1
        End Get
    End Property
    ''' <summary>
    ''' Same price ratio as CashValueRatio, applied to CashAssetValue.
    ''' </summary>
    Public ReadOnly Property CashAssetValueRatio As Single
        Get
            If LastPrice > 0 Then
                CashAssetValuePriceRatio1 = CashAssetValue / LastPrice
            Else
                CashAssetValuePriceRatio1 = 0
            End If
            Return CashAssetValuePriceRatio1
        End Get
    End Property
    ''' <summary>
    ''' Same price ratio as CashValueRatio, applied to AssetValue.
    ''' </summary>
    Public ReadOnly Property AssetValueRatio As Single
        Get
            If LastPrice > 0 Then
                AssetValuePriceRatio1 = AssetValue / LastPrice
            Else
                AssetValuePriceRatio1 = 0
            End If
            Return AssetValuePriceRatio1
        End Get
    End Property


    ''' <summary>
    ''' Takes the monitor on this instance. Each Lock must be matched by an Unlock on the same
    ''' thread, normally in a Finally block. Monitor is reentrant, and any SyncLock on this same
    ''' object contends for the same lock.
    ''' </summary>
    Public Sub Lock()
        Monitor.Enter(Me)
    End Sub

    ''' <summary>
    ''' Monitor.Exit throws SynchronizationLockException if the calling thread does not hold the
    ''' lock, so call this only after a Lock on the same thread.
    ''' </summary>
    Public Sub Unlock()
        Monitor.Exit(Me)
    End Sub

End Class
