' Holds the state of one trading order as string, boolean and numeric properties that a data-bound
' view can observe. Most properties wrap a private m-prefixed field, and each set calls
' OnPropertyChanged with the property's own name, which raises PropertyChanged so listeners can
' refresh that value. The auto-implemented properties at the top and bottom of the class keep
' their values without raising any event. FilledInfo is the only derived property: its getter
' rebuilds its text from the filled quantity and the average fill price on each read. Apart from
' the numeric test in FilledInfo and the implicit conversion in OrderMode, no code checks or
' converts the values.
Imports System.ComponentModel

Public Class Class_Order
    Implements INotifyPropertyChanged ''' Order class
    ''' <summary>
    ''' Raised only through OnPropertyChanged; a binding source subscribes here to learn, by name,
    ''' which property changed.
    ''' </summary>
    Public Event PropertyChanged As PropertyChangedEventHandler Implements INotifyPropertyChanged.PropertyChanged

    ''' <summary>
    ''' Auto-implemented properties like these never raise PropertyChanged, so a bound view shows a
    ''' change to them only when it reads the object again.
    ''' </summary>
    Public Property NeedDelete As Boolean
    Public Property CommissionCost As String = ""
    Public Property CurrencyCode As String = ""
    Public Property PctFilled As String = ""
    Public Property AccountId As String = ""
    Public Property OrderBuyingPower As String = ""
    Public Property PrincipalValue As String = ""
    Public Property PrincipalTotal As String = ""
    Public Property OrderGroupStatus As String = ""
    Public Property QtyLastReq As String = ""
    Public Property CreateById As String = ""
    Public Property AfterMarketEnabled As Boolean
    ''' <summary>
    ''' Fixed texts with no setter, so every instance returns "M" and "C".
    ''' </summary>
    Public ReadOnly Property ModifyButtonText As String = "M"
    Public ReadOnly Property CancelButtonText As String = "C"
    Public Property SendFrom As String = ""
    ''' <summary>
    ''' Single raise point for the wrapped properties. Name must match the property's exact
    ''' spelling, or a listener will look for a property that does not exist. With no subscribers,
    ''' RaiseEvent does nothing.
    ''' </summary>
    Protected Sub OnPropertyChanged(ByVal Name As String)
        RaiseEvent PropertyChanged(Me, New PropertyChangedEventArgs(Name))
    End Sub
    Public Property PhoneNum As String = ""
    ''' <summary>
    ''' Backing fields for the notifying properties below; most start as an empty string, so the
    ''' getters return "" rather than Nothing before the first set.
    ''' </summary>
    Dim mOrderBroker As String = ""
    Dim mAccountName As String = ""
    Dim mAccountNum As String = ""
    Dim mSymbol As String = ""
    Dim mNews As String = ""
    ''' <summary>
    ''' NewsAge starts at 100 rather than 0.
    ''' </summary>
    Dim mNewsAge As Single = 100
    Dim mSecType As String = ""
    Dim mDescription As String = ""
    Dim mExChange As String = ""
    Dim mSubExChange As String = ""
    Dim mCurrency As String = ""
    Dim mOrderAction As String = ""
    Dim mOrderType As String = ""
    Dim mOrderPrice As String = ""
    Dim mStopPrice As String = ""
    Dim mLastPrice As String = ""
    ''' <summary>
    ''' Quantities start as "0", so FilledInfo's numeric test passes on a new order and, with zero
    ''' filled, yields an empty string.
    ''' </summary>
    Dim mQtyOrder As String = "0"
    Dim mQtyFilled As String = "0"
    Dim mQtyRemain As String = "0"
    Dim mFilledInfo As String = ""
    Dim mOrderSendTime As String = ""
    Dim mOrderActiveTime As String = ""
    ''' <summary>
    ''' This field has no initializer, so OrderExpireDate returns Nothing until it is set, unlike
    ''' the empty-string fields around it.
    ''' </summary>
    Dim mOrderExpireDate As String
    Dim mAvgFilledPrice As String = ""
    Dim mDuration As String = ""
    ''' <summary>
    ''' Held as Integer even though the OrderMode property takes and returns String; see the
    ''' conversion there.
    ''' </summary>
    Dim mOrderMode As Integer
    Dim mOrderSubmitTime As String = ""
    Dim mLastUpdate As String = ""
    Dim mOrderIdAtom As String = ""
    Dim mOrderIdBroker As String = ""
    Dim mOrderId_IB As String = ""
    Dim mOrderKeyEncoded As String = ""
    Dim mOrderStatus As String = ""
    Dim mOrderBackGround As Boolean
    Dim mOrderConditon As Boolean
    Dim mAutoOrder As Boolean
    Dim mServerNote As String = ""
    Dim mUserNote As String = ""
    Dim mReason As String = ""
    Dim mBidAsk As String = ""

    ''' <summary>
    ''' Each wrapped property below stores the value first and then raises the event, so a handler
    ''' that reads the property sees the new value. The setter raises the event even when the value
    ''' has not changed.
    ''' </summary>
    Public Property AccountName As String
        Get
            Return mAccountName
        End Get
        Set(value As String)
            mAccountName = value
            OnPropertyChanged("AccountName")
        End Set
    End Property
    Public Property AccountNum As String
        Get
            Return mAccountNum
        End Get
        Set(value As String)
            mAccountNum = value
            OnPropertyChanged("AccountNum")
        End Set
    End Property
    Public Property Symbol As String
        Get
            Return mSymbol
        End Get
        Set(value As String)
            mSymbol = value
            OnPropertyChanged("Symbol")
        End Set
    End Property
    Public Property SecType As String
        Get
            Return mSecType
        End Get
        Set(value As String)
            mSecType = value
            OnPropertyChanged("SecType")
        End Set
    End Property
    Public Property BidAsk As String
        Get
            Return mBidAsk
        End Get
        Set(value As String)
            mBidAsk = value
            OnPropertyChanged("BidAsk")
        End Set
    End Property
    Public Property OrderBroker As String
        Get
            Return mOrderBroker
        End Get
        Set(value As String)
            mOrderBroker = value
            OnPropertyChanged("OrderBroker")
        End Set
    End Property
    Public Property News As String
        Get
            Return mNews
        End Get
        Set(value As String)
            mNews = value
            OnPropertyChanged("News")
        End Set
    End Property
    Public Property NewsAge As Single
        Get
            Return mNewsAge
        End Get
        Set(value As Single)
            mNewsAge = value
            OnPropertyChanged("NewsAge")
        End Set
    End Property
    Public Property ServerNote As String
        Get
            Return mServerNote
        End Get
        Set(value As String)
            mServerNote = value
            OnPropertyChanged("ServerNote")
        End Set
    End Property
    Public Property UserNote As String
        Get
            Return mUserNote
        End Get
        Set(value As String)
            mUserNote = value
            OnPropertyChanged("UserNote")
        End Set
    End Property
    Public Property Description As String
        Get
            Return mDescription
        End Get
        Set(value As String)
            mDescription = value
            OnPropertyChanged("Description")
        End Set
    End Property
    Public Property ExChange As String
        Get
            Return mExChange
        End Get
        Set(value As String)
            mExChange = value
            OnPropertyChanged("ExChange")
        End Set
    End Property
    Public Property SubExChange As String
        Get
            Return mSubExChange
        End Get
        Set(value As String)
            mSubExChange = value
            OnPropertyChanged("SubExChange")
        End Set
    End Property
    Public Property Currency As String
        Get
            Return mCurrency
        End Get
        Set(value As String)
            mCurrency = value
            OnPropertyChanged("Currency")
        End Set
    End Property
    Public Property OrderAction As String
        Get
            Return mOrderAction
        End Get
        Set(value As String)
            mOrderAction = value
            OnPropertyChanged("OrderAction")
        End Set
    End Property
    Public Property OrderType As String
        Get
            Return mOrderType
        End Get
        Set(value As String)
            mOrderType = value
            OnPropertyChanged("OrderType")
        End Set
    End Property
    Public Property LastPrice As String
        Get
            Return mLastPrice
        End Get
        Set(value As String)
            mLastPrice = value
            OnPropertyChanged("LastPrice")
        End Set
    End Property
    Public Property OrderPrice As String
        Get
            Return mOrderPrice
        End Get
        Set(value As String)
            mOrderPrice = value
            OnPropertyChanged("OrderPrice")
        End Set
    End Property
    Public Property StopPrice As String
        Get
            Return mStopPrice
        End Get
        Set(value As String)
            mStopPrice = value
            OnPropertyChanged("StopPrice")
        End Set
    End Property
    ''' <summary>
    ''' Derived on every read from mQtyFilled and mAvgFilledPrice. With QtyFilled "100" and
    ''' AvgFilledPrice "12.5" it returns "100@$12.5"; "0", a negative count or non-numeric text give
    ''' "".
    ''' </summary>
    Public Property FilledInfo As String
        Get
            ' IsNumeric guards the CSng conversion, so text such as "abc" falls to the empty
            ' result instead of raising a cast error.
            If IsNumeric(mQtyFilled) Then
                If CSng(mQtyFilled) > 0 Then
                    ' AvgFilledPrice is inserted as stored, with no formatting, so an empty price
                    ' gives text like "100@$".
                    mFilledInfo = mQtyFilled & "@" & "$" & mAvgFilledPrice
                Else
                    mFilledInfo = ""
                End If
            Else
                mFilledInfo = ""
            End If
            Return mFilledInfo

        End Get
        Set(value As String)
            ' The stored value is overwritten on the next read of the getter, so setting
            ' FilledInfo notifies listeners but does not change what they read back.
            mFilledInfo = value
            OnPropertyChanged("FilledInfo")
        End Set
    End Property
    Public Property QtyOrder As String
        Get
            Return mQtyOrder
        End Get
        Set(value As String)
            mQtyOrder = value
            OnPropertyChanged("QtyOrder")
        End Set
    End Property
    ''' <summary>
    ''' Setting QtyFilled raises only "QtyFilled"; listeners bound to FilledInfo are not told that
    ''' its derived text has changed.
    ''' </summary>
    Public Property QtyFilled As String
        Get
            Return mQtyFilled
        End Get
        Set(value As String)
            mQtyFilled = value
            OnPropertyChanged("QtyFilled")
        End Set
    End Property

    Public Property QtyRemain As String
        Get
            Return mQtyRemain
        End Get
        Set(value As String)
            mQtyRemain = value
            OnPropertyChanged("QtyRemain")
        End Set
    End Property
    Public Property OrderSendTime As String
        Get
            Return mOrderSendTime
        End Get
        Set(value As String)
            mOrderSendTime = value
            OnPropertyChanged("OrderSendTime")
        End Set
    End Property
    Public Property OrderActiveTime As String
        Get
            Return mOrderActiveTime
        End Get
        Set(value As String)
            mOrderActiveTime = value
            OnPropertyChanged("OrderActiveTime")
        End Set
    End Property
    Public Property OrderExpireDate As String
        Get
            Return mOrderExpireDate
        End Get
        Set(value As String)
            mOrderExpireDate = value
            OnPropertyChanged("OrderExpireDate")
        End Set
    End Property
    ''' <summary>
    ''' As with QtyFilled, this raises only "AvgFilledPrice" and not "FilledInfo", although
    ''' FilledInfo's text depends on it.
    ''' </summary>
    Public Property AvgFilledPrice As String
        Get
            Return mAvgFilledPrice
        End Get
        Set(value As String)
            mAvgFilledPrice = value
            OnPropertyChanged("AvgFilledPrice")
        End Set
    End Property
    Public Property Duration As String
        Get
            Return mDuration
        End Get
        Set(value As String)
            mDuration = value
            OnPropertyChanged("Duration")
        End Set
    End Property
    ''' <summary>
    ''' The String value is converted implicitly into the Integer field, so "2" is stored as 2 and
    ''' read back as "2"; text that is not a number raises an InvalidCastException when set.
    ''' </summary>
    Public Property OrderMode As String
        Get
            Return mOrderMode
        End Get
        Set(value As String)
            mOrderMode = value
            OnPropertyChanged("OrderMode")
        End Set
    End Property
    Public Property OrderSubmitTime As String
        Get
            Return mOrderSubmitTime
        End Get
        Set(value As String)
            mOrderSubmitTime = value
            OnPropertyChanged("OrderSubmitTime")
        End Set
    End Property
    Public Property LastUpdate As String
        Get
            Return mLastUpdate
        End Get
        Set(value As String)
            mLastUpdate = value
            OnPropertyChanged("LastUpdate")
        End Set
    End Property
    Public Property OrderIdAtom As String
        Get
            Return mOrderIdAtom
        End Get
        Set(value As String)
            mOrderIdAtom = value
            OnPropertyChanged("OrderIdAtom")
        End Set
    End Property
    Public Property OrderIdBroker As String
        Get
            Return mOrderIdBroker
        End Get
        Set(value As String)
            mOrderIdBroker = value
            OnPropertyChanged("OrderIdBroker")
        End Set
    End Property
    Public Property OrderId_IB As String
        Get
            Return mOrderId_IB
        End Get
        Set(value As String)
            mOrderId_IB = value
            OnPropertyChanged("OrderId_IB")
        End Set
    End Property
    Public Property OrderKeyEncoded As String
        Get
            Return mOrderKeyEncoded
        End Get
        Set(value As String)
            mOrderKeyEncoded = value
            OnPropertyChanged("OrderKeyEncoded")
        End Set
    End Property
    Public Property OrderStatus As String
        Get
            Return mOrderStatus
        End Get
        Set(value As String)
            mOrderStatus = value
            OnPropertyChanged("OrderStatus")
        End Set
    End Property
    Public Property OrderBackGround As Boolean
        Get
            Return mOrderBackGround
        End Get
        Set(value As Boolean)
            mOrderBackGround = value
            OnPropertyChanged("OrderBackGround")
        End Set
    End Property
    ''' <summary>
    ''' The event name repeats the property's spelling "OrderConditon"; renaming one without the
    ''' other breaks notification for this property.
    ''' </summary>
    Public Property OrderConditon As Boolean
        Get
            Return mOrderConditon
        End Get
        Set(value As Boolean)
            mOrderConditon = value
            OnPropertyChanged("OrderConditon")
        End Set
    End Property
    Public Property AutoOrder As Boolean
        Get
            Return mAutoOrder
        End Get
        Set(value As Boolean)
            mAutoOrder = value
            OnPropertyChanged("AutoOrder")
        End Set
    End Property
    Public Property Reason As String
        Get
            Return mReason
        End Get
        Set(value As String)
            mReason = value
            OnPropertyChanged("Reason")
        End Set
    End Property
    ''' <summary>
    ''' More auto-implemented settings, which, like those at the top, raise no PropertyChanged when
    ''' changed. CheckCrossTrade starts True, ScriptType starts "VBScript", and the Boolean flags
    ''' after them start False.
    ''' </summary>
    Public Property CheckCrossTrade As Boolean = True
    Public Property OrderOpenCondition As String = ""
    Public Property ScriptType As String = "VBScript"
    Public Property OrderOpenConditionTriggered As Boolean
    Public Property OrderCancelConditionTriggered As Boolean
    Public Property OrderCancelConditon As String = ""
    Public Property Submitted As Boolean
    Public Property IsAutoOrder As Boolean
    Public Property PlaceType As String = ""

End Class
