' Holds one holding row for data binding. Each public property wraps a private field and, when
' set, raises PropertyChanged with its own name, so a bound grid or BindingList refreshes the
' matching cell. Prices, quantities and P/L values are all kept as text; NewsAge is a Single and
' NeedDelete a Boolean.
Imports System.ComponentModel

''' <summary>
''' Marked Serializable, so instances can go through the runtime serializers.
''' </summary>
<Serializable>
Public Class class_holding_1
    Implements INotifyPropertyChanged
    ''' <summary>
    ''' Raised through OnPropertyChanged after a setter stores its value; listeners receive this
    ''' object and the property name.
    ''' </summary>
    Public Event PropertyChanged As PropertyChangedEventHandler Implements INotifyPropertyChanged.PropertyChanged

    Private mAccountName As String
    Private mSymbol As String
    Private mNews As String
    ''' <summary>
    ''' Starts at 100 rather than 0 until a caller sets it.
    ''' </summary>
    Private mNewsAge As Single = 100
    Private mDescription As String
    Private mExChange As String
    Private mStatus As String
    Private mMKTPrice As String
    Private mTotalQty As String
    Private mSettledQty As String
    Private mPendingQty As String
    Private mSafekeeping As String
    Private mMKTValue As String
    Private mAvgCost As String
    Private mBookValue As String
    Private mPLUnrealized As String
    Private mPL As String
    Private mPLPerShare As String
    Private mPLDaily As String
    Private mPctgOfPF As String
    ''' <summary>
    ''' OpenTime and Reason start as empty strings, while the other text fields start as Nothing, so
    ''' reading these two before any set never yields Nothing.
    ''' </summary>
    Private mOpenTime As String = ""
    Private mReason As String = ""
    Private mNeedDelete As Boolean
    ''' <summary>
    ''' Setters raise PropertyChanged on every assignment, even when the value is unchanged, so
    ''' repeated updates still refresh bound controls.
    ''' </summary>
    Public Property AccountName As String
        Get
            AccountName = mAccountName
        End Get
        Set(value As String)
            mAccountName = value
            OnPropertyChanged("AccountName")
        End Set
    End Property
    Public Property Symbol As String
        Get
            Symbol = mSymbol
        End Get
        Set(value As String)
            mSymbol = value
            OnPropertyChanged("Symbol")
        End Set
    End Property
    Public Property News As String
        Get
            News = mNews
        End Get
        Set(value As String)
            mNews = value
            OnPropertyChanged("News")
        End Set
    End Property
    Public Property NewsAge As Single
        Get
            NewsAge = mNewsAge
        End Get
        Set(value As Single)
            mNewsAge = value
            OnPropertyChanged("NewsAge")
        End Set
    End Property
    Public Property Description As String
        Get
            Description = mDescription
        End Get
        Set(value As String)
            mDescription = value
            OnPropertyChanged("Description")
        End Set
    End Property
    Public Property ExChange As String
        Get
            ExChange = mExChange
        End Get
        Set(value As String)
            mExChange = value
            OnPropertyChanged("ExChange")
        End Set
    End Property
    Public Property Status As String
        Get
            Status = mStatus
        End Get
        Set(value As String)
            mStatus = value
            OnPropertyChanged("Status")
        End Set
    End Property
    Public Property MKTPrice As String
        Get
            MKTPrice = mMKTPrice
        End Get
        Set(value As String)
            mMKTPrice = value
            OnPropertyChanged("MKTPrice")
        End Set
    End Property
    Public Property TotalQty As String
        Get
            TotalQty = mTotalQty
        End Get
        Set(value As String)
            mTotalQty = value
            OnPropertyChanged("TotalQty")
        End Set
    End Property
    Public Property SettledQty As String
        Get
            SettledQty = mSettledQty
        End Get
        Set(value As String)
            mSettledQty = value
            OnPropertyChanged("SettledQty")
        End Set
    End Property
    Public Property PendingQty As String
        Get
            PendingQty = mPendingQty
        End Get
        Set(value As String)
            mPendingQty = value
            OnPropertyChanged("PendingQty")
        End Set
    End Property
    Public Property Safekeeping As String
        Get
            Safekeeping = mSafekeeping
        End Get
        Set(value As String)
            mSafekeeping = value
            OnPropertyChanged("Safekeeping")
        End Set
    End Property
    ''' <summary>
    ''' Held as the text given, like the other price fields, so it reads back exactly as set.
    ''' </summary>
    Public Property MKTValue As String
        Get
            MKTValue = mMKTValue
        End Get
        Set(value As String)
            mMKTValue = value
            OnPropertyChanged("MKTValue")
        End Set
    End Property
    Public Property AvgCost As String
        Get
            AvgCost = mAvgCost
        End Get
        Set(value As String)
            mAvgCost = value
            OnPropertyChanged("AvgCost")
        End Set
    End Property
    Public Property BookValue As String
        Get
            ' Returning the field gives the same result as assigning to the property name, as the
            ' other getters do.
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
            PLPerShare = mPLPerShare
        End Get
        Set(value As String)
            mPLPerShare = value
            OnPropertyChanged("PLPerShare")
        End Set
    End Property
    Public Property PLDaily As String
        Get
            PLDaily = mPLDaily
        End Get
        Set(value As String)
            mPLDaily = value
            OnPropertyChanged("PLDaily")
        End Set
    End Property
    Public Property PctgOfPF As String
        Get
            PctgOfPF = mPctgOfPF
        End Get
        Set(value As String)
            mPctgOfPF = value
            OnPropertyChanged("PctgOfPF")
        End Set
    End Property
    Public Property OpenTime As String
        Get
            OpenTime = mOpenTime
        End Get
        Set(value As String)
            mOpenTime = value
            OnPropertyChanged("OpenTime")
        End Set
    End Property
    Public Property Reason As String
        Get
            Reason = mReason
        End Get
        Set(value As String)
            mReason = value
            OnPropertyChanged("Reason")
        End Set
    End Property

    ''' <summary>
    ''' Auto-implemented, so unlike the other properties, setting NeedDelete raises no
    ''' PropertyChanged and bound controls are not told of the change.
    ''' </summary>
    Public Property NeedDelete As Boolean

    ''' <summary>
    ''' The name passed must match the property name exactly; bindings find the member by this
    ''' string, so a misspelt name leaves the bound value stale.
    ''' </summary>
    Protected Sub OnPropertyChanged(Name As String)
        RaiseEvent PropertyChanged(Me, New PropertyChangedEventArgs(Name))
    End Sub

End Class
