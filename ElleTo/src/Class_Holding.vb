' Holds one row of position data for data binding. Each value lives in a private field, and each
' public setter stores the value and then calls OnPropertyChanged with the property's name, which
' raises PropertyChanged so bound views refresh. Most market and quantity figures are kept as
' strings, so nothing here parses, formats or checks them. Setters notify on every assignment,
' even when the value is unchanged. NeedDelete is the one property that raises nothing.
Imports System.ComponentModel

''' <summary>
''' Serializable lets binary serializers write the instance's fields; any field added later is
''' included unless it is marked NonSerialized.
''' </summary>
<Serializable()>
Public Class Class_Holding
    Implements INotifyPropertyChanged

    ''' <summary>
    ''' The name is passed as a string, so it must match the public property name exactly. CUSIP
    ''' raises "CUSIP", not the field's mCusip spelling, and if a property is renamed without
    ''' updating its literal, bindings to it stop refreshing.
    ''' </summary>
    Protected Sub OnPropertyChanged(Name As String)
        ' RaiseEvent does nothing when no handler is attached, so setters behave the same before
        ' any view binds.
        RaiseEvent PropertyChanged(Me, New PropertyChangedEventArgs(Name))
    End Sub

    ''' <summary>
    ''' Assigning a backing field directly inside the class changes the value without raising
    ''' PropertyChanged; write through the properties when views must update.
    ''' </summary>
    Private mAccountName As String
    Private mSymbol As String
    ''' <summary>
    ''' SymbolId, Description, OpenTime and Reason start as empty strings, while the other string
    ''' fields start as Nothing. VB's = treats Nothing and "" as equal, but calling a member such as
    ''' Length on a Nothing field throws.
    ''' </summary>
    Private mSymbolId As String = ""
    Private mNews As String
    ''' <summary>
    ''' NewsAge reads 100, not 0, until it is first set.
    ''' </summary>
    Private mNewsAge As Single = 100
    Private mDescription As String = ""
    Private mCusip As String
    Private mExChange As String
    Private mStatus As String
    ''' <summary>
    ''' Price, quantity, value and P/L fields hold text. Compared as strings, "9.5" is greater than
    ''' "10.2", so numeric ordering needs parsing first.
    ''' </summary>
    Private mMKTPrice As String
    Private mTotalQty As String
    Private mSettledQty As String
    Private mPendingQty As String
    Private mSafekeeping As String
    Private mChange As String
    Private mPctChange As String
    Private mMKTValue As String
    Private mAvgCost As String
    Private mBookValue As String
    Private mPLUnrealized As String
    Private mPL As String
    Private mPLPerShare As String
    Private mPLDaily As String
    Private mPctgOfPF As String
    Private mHalted As Boolean
    Private mOpenTime As String = ""
    Private mReason As String = ""
    Private mCanBuy As Boolean
    Private mCanSell As Boolean
    Private mNeedDelete As Boolean

    ''' <summary>
    ''' Declared with the interface's handler type, so binding code that looks for
    ''' INotifyPropertyChanged can subscribe through the interface.
    ''' </summary>
    Public Event PropertyChanged As PropertyChangedEventHandler Implements INotifyPropertyChanged.PropertyChanged

    Public Property AccountName As String
        Get
            Return mAccountName
        End Get
        Set(value As String)
            mAccountName = value
            ' Each setter assigns first and notifies second, so a handler that reads the property
            ' back already sees the new value.
            OnPropertyChanged("AccountName")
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

    Public Property SymbolId As String
        Get
            Return mSymbolId
        End Get
        Set(value As String)
            mSymbolId = value
            OnPropertyChanged("SymbolId")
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


    Public Property News As String
        Get
            Return mNews
        End Get
        Set(value As String)
            mNews = value
            OnPropertyChanged("News")
        End Set
    End Property

    ''' <summary>
    ''' NewsAge is numeric, unlike the text fields, so it compares directly. Assigning 100 over 100
    ''' still raises "NewsAge".
    ''' </summary>
    Public Property NewsAge As Single
        Get
            Return mNewsAge
        End Get
        Set(value As Single)
            mNewsAge = value
            OnPropertyChanged("NewsAge")
        End Set
    End Property

    ''' <summary>
    ''' This field backs SecType above. VB allows a field to be declared after the property that
    ''' uses it, as mServerNote, mUserNote and mQtyNoOrder are too.
    ''' </summary>
    Private mSecType As String
    Public Property ServerNote As String
        Get
            Return mServerNote
        End Get
        Set(value As String)
            mServerNote = value
            OnPropertyChanged("ServerNote")
        End Set
    End Property
    Private mServerNote As String


    Public Property UserNote As String
        Get
            Return mUserNote
        End Get
        Set(value As String)
            mUserNote = value
            OnPropertyChanged("UserNote")
        End Set
    End Property
    Private mUserNote As String

    Public Property Description As String
        Get
            Return mDescription
        End Get
        Set(value As String)
            mDescription = value
            OnPropertyChanged("Description")
        End Set
    End Property

    Public Property CUSIP As String
        Get
            Return mCusip
        End Get
        Set(value As String)
            mCusip = value
            OnPropertyChanged("CUSIP")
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

    Public Property Status As String
        Get
            Return mStatus
        End Get
        Set(value As String)
            mStatus = value
            OnPropertyChanged("Status")
        End Set
    End Property

    ''' <summary>
    ''' Stored exactly as assigned, with no rounding, so "1.5" and "1.50" are different values here
    ''' and each assignment notifies with its own text.
    ''' </summary>
    Public Property MKTPrice As String
        Get
            Return mMKTPrice
        End Get
        Set(value As String)
            mMKTPrice = value
            OnPropertyChanged("MKTPrice")
        End Set
    End Property

    Public Property Change As String
        Get
            Return mChange
        End Get
        Set(value As String)
            mChange = value
            OnPropertyChanged("Change")
        End Set
    End Property

    Public Property PctChange As String
        Get
            Return mPctChange
        End Get
        Set(value As String)
            mPctChange = value
            OnPropertyChanged("PctChange")
        End Set
    End Property

    Public Property TotalQty As String
        Get
            Return mTotalQty
        End Get
        Set(value As String)
            mTotalQty = value
            OnPropertyChanged("TotalQty")
        End Set
    End Property

    Public Property QtyNoOrder As String
        Get
            Return mQtyNoOrder
        End Get
        Set(value As String)
            mQtyNoOrder = value
            OnPropertyChanged("QtyNoOrder")
        End Set
    End Property
    Private mQtyNoOrder As String


    Public Property SettledQty As String
        Get
            Return mSettledQty
        End Get
        Set(value As String)
            mSettledQty = value
            OnPropertyChanged("SettledQty")
        End Set
    End Property

    Public Property PendingQty As String
        Get
            Return mPendingQty
        End Get
        Set(value As String)
            mPendingQty = value
            OnPropertyChanged("PendingQty")
        End Set
    End Property

    Public Property Safekeeping As String
        Get
            Return mSafekeeping
        End Get
        Set(value As String)
            mSafekeeping = value
            OnPropertyChanged("Safekeeping")
        End Set
    End Property

    Public Property MKTValue As String
        Get
            Return mMKTValue
        End Get
        Set(value As String)
            mMKTValue = value
            OnPropertyChanged("MKTValue")
        End Set
    End Property

    Public Property AvgCost As String
        Get
            Return mAvgCost
        End Get
        Set(value As String)
            mAvgCost = value
            OnPropertyChanged("AvgCost")
        End Set
    End Property

    Public Property BookValue As String
        Get
            Return mBookValue
        End Get
        Set(value As String)
            mBookValue = value
            OnPropertyChanged("BookValue")
        End Set
    End Property

    Public Property PLUnrealized As String
        Get
            Return mPLUnrealized
        End Get
        Set(value As String)
            mPLUnrealized = value
            OnPropertyChanged("PLUnrealized")
        End Set
    End Property

    Public Property PL As String
        Get
            Return mPL
        End Get
        Set(value As String)
            mPL = value
            OnPropertyChanged("PL")
        End Set
    End Property

    Public Property PLPerShare As String
        Get
            Return mPLPerShare
        End Get
        Set(value As String)
            mPLPerShare = value
            OnPropertyChanged("PLPerShare")
        End Set
    End Property

    Public Property PLDaily As String
        Get
            Return mPLDaily
        End Get
        Set(value As String)
            mPLDaily = value
            OnPropertyChanged("PLDaily")
        End Set
    End Property

    Public Property PctgOfPF As String
        Get
            Return mPctgOfPF
        End Get
        Set(value As String)
            mPctgOfPF = value
            OnPropertyChanged("PctgOfPF")
        End Set
    End Property

    Public Property OpenTime As String
        Get
            Return mOpenTime
        End Get
        Set(value As String)
            mOpenTime = value
            OnPropertyChanged("OpenTime")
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
    Public Property CanBuy As Boolean
        Get
            Return mCanBuy
        End Get
        Set(value As Boolean)
            mCanBuy = value
            OnPropertyChanged("CanBuy")
        End Set
    End Property
    Public Property CanSell As Boolean
        Get
            Return mCanSell
        End Get
        Set(value As Boolean)
            mCanSell = value
            OnPropertyChanged("CanSell")
        End Set
    End Property
    ''' <summary>
    ''' Halted, CanBuy and CanSell start False and notify like the text properties.
    ''' </summary>
    Public Property Halted As Boolean
        Get
            Return mHalted
        End Get
        Set(value As Boolean)
            mHalted = value
            OnPropertyChanged("Halted")
        End Set
    End Property
    ''' <summary>
    ''' Auto-implemented, so it uses its own hidden backing field rather than mNeedDelete and raises
    ''' no PropertyChanged. A bound view is not told when it changes.
    ''' </summary>
    Public Property NeedDelete As Boolean

End Class
