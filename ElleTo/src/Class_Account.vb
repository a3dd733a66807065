''' <summary>
''' Holds one account's identifying text, its holding and order lists, a Ctrl_AccountInfo instance,
''' and its balance, value and profit figures, which are kept as strings that start at "0".
''' </summary>
Public Class Class_Account

    Public Property AccountName As String = ""
    Public Property AccountNum As String = ""
    Public Property HostID As String = ""
    Public Property AccountID As String = ""
    Public Property Currency As String = ""
    Public Property BrokerName As String = ""
    Public Property AccountType As String = ""
    Public Property AccountBundleCode As String = ""
    Public Property TradingType As String = ""


    ''' <summary>
    ''' Both lists are created with the object, so they are not Nothing unless someone reassigns
    ''' these public fields.
    ''' </summary>
    Public AccountHoldingList As New MySortableBindingList(Of Class_Holding)
    Public AccountOrderList As New MySortableBindingList(Of Class_Order)

    ''' <summary>
    ''' Every new Class_Account builds its own Ctrl_AccountInfo, so creating an account also creates
    ''' this control.
    ''' </summary>
    Public AccountGrids As New Ctrl_AccountInfo
    ''' <summary>
    ''' Money figures are strings, so callers must parse them before doing arithmetic.
    ''' </summary>
    Public Property BuyingPower As String = "0"
    Public Property CashBalance As String = "0"
    Public Property TotalCashBalance As String = "0"
    Public Property CashBalance_CAD As String = "0"
    Public Property CashBalance_USD As String = "0"
    Public Property CashBalance_CNY As String = "0"
    Public Property CashBalance_CHF As String = "0"
    Public Property CashBalance_EUR As String = "0"

    Public Property AccruedCash As String = "0"
    Public Property AccruedDividend As String = "0"
    Public Property AvailableFunds As String = "0"
    Public Property FullyAvailableFunds As String = "0"
    Public Property NetEquity As String = "0"
    Public Property NetLiquidation As String = "0"

    Public Property StockMKTValue As String = "0"
    Public Property OptionMKTValue As String = "0"
    Public Property FundValue As String = "0"
    Public Property FutureOptionValue As String = "0"
    Public Property MutualFundValue As String = "0"
    Public Property WarrantValue As String = "0"


    Public Property Margin As String = "0"
    Public Property PositonValue As String = "0"
    Public Property PositonCost As String = "0"

    ''' <summary>
    ''' These two flags have no initializer and start False, while IsReady starts True.
    ''' </summary>
    Public Property HoldingScanned As Boolean
    Public Property OrderScanned As Boolean
    Public Property IsReady As Boolean = True

    Public Property RealizedPnL As String = "0"
    Public Property FuturePNL As String = "0"
    Public Property UnRealizedPnL As String = "0"

    ''' <summary>
    ''' No code in this class sets any of the status flags, so callers manage them.
    ''' </summary>
    Public Property GotHoldingList As Boolean = False
    Public Property GotOrderList As Boolean = False


End Class
