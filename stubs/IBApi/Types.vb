' IBApi stand-in (replacement for the Interactive Brokers TWS API client, which no registry serves):
' the data types ElleTo passes to and gets from Trader Workstation, with the members its files use.
Namespace IBApi

    Public Class Contract
        Public Property ConId As Integer
        Public Property Symbol As String = ""
        Public Property SecType As String = ""
        Public Property LastTradeDateOrContractMonth As String = ""
        Public Property Strike As Double
        Public Property Right As String = ""
        Public Property Multiplier As String = ""
        Public Property Exchange As String = ""
        Public Property PrimaryExch As String = ""
        Public Property Currency As String = ""
        Public Property LocalSymbol As String = ""
        Public Property TradingClass As String = ""
        Public Property IncludeExpired As Boolean
        Public Property SecIdType As String = ""
        Public Property SecId As String = ""
    End Class

    Public Class Order
        Public Property OrderId As Integer
        Public Property PermId As Integer
        Public Property Account As String = ""
        Public Property Action As String = ""
        Public Property OrderType As String = ""
        Public Property TotalQuantity As Decimal
        Public Property LmtPrice As Double
        Public Property Tif As String = ""
        Public Property GoodTillDate As String = ""
        Public Property OutsideRth As Boolean
        Public Property Transmit As Boolean = True
    End Class

    Public Class OrderState
        Public Property Status As String = ""
    End Class

    Public Class Execution
        Public Property OrderId As Integer
        Public Property ClientId As Integer
        Public Property ExecId As String = ""
        Public Property Time As String = ""
        Public Property AcctNumber As String = ""
        Public Property Exchange As String = ""
        Public Property Side As String = ""
        Public Property Shares As Decimal
        Public Property Price As Double
        Public Property PermId As Integer
        Public Property Liquidation As Integer
        Public Property CumQty As Decimal
        Public Property AvgPrice As Double
        Public Property OrderRef As String = ""
        Public Property EvRule As String = ""
        Public Property EvMultiplier As Double
        Public Property ModelCode As String = ""
        Public Property LastLiquidity As Integer
    End Class

    ''' <summary>A scanner row carries its contract in one of these.</summary>
    Public Class ContractDetails
        Public Property Contract As New Global.IBApi.Contract
    End Class

    Public Class ScannerSubscription
        Public Property Instrument As String = ""
        Public Property LocationCode As String = ""
        Public Property ScanCode As String = ""
        Public Property NumberOfRows As Integer = -1
        Public Property AbovePrice As Double = Double.MaxValue
        Public Property BelowPrice As Double = Double.MaxValue
        Public Property AboveVolume As Integer = Integer.MaxValue
        Public Property AverageOptionVolumeAbove As Integer = Integer.MaxValue
        Public Property MarketCapAbove As Double = Double.MaxValue
        Public Property MarketCapBelow As Double = Double.MaxValue
        Public Property MoodyRatingAbove As String = ""
        Public Property MoodyRatingBelow As String = ""
        Public Property SpRatingAbove As String = ""
        Public Property SpRatingBelow As String = ""
        Public Property MaturityDateAbove As String = ""
        Public Property MaturityDateBelow As String = ""
        Public Property CouponRateAbove As Double = Double.MaxValue
        Public Property CouponRateBelow As Double = Double.MaxValue
        Public Property ExcludeConvertible As Boolean
        Public Property ScannerSettingPairs As String = ""
        Public Property StockTypeFilter As String = ""
    End Class

    ' Named by ElleTo's event classes and option lists; no member of them is read there.
    Public Class TagValue : End Class
    Public Class CommissionReport : End Class
    Public Class DeltaNeutralContract : End Class
    Public Class HistogramEntry : End Class
    Public Class HistoricalTick : End Class
    Public Class HistoricalTickBidAsk : End Class
    Public Class HistoricalTickLast : End Class

    Public Class Util
        ''' <summary>Decimal.MaxValue stands for "not set" and shows as empty text.</summary>
        Public Shared Function DecimalMaxString(value As Decimal) As String
            Return If(value = Decimal.MaxValue, "", value.ToString(Globalization.CultureInfo.InvariantCulture))
        End Function
    End Class

End Namespace
