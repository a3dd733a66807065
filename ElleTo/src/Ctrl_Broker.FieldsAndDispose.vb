' Holds the fields of a broker user control: an object of type Class_Broker, URL and message
' strings, four separate Random instances, and per-control holding, order and account collections,
' plus designer-style disposal.
Imports AccountInfoCtrl

Partial Public Class Ctrl_Broker
    Inherits UserControl

    'Required by the Windows Form Designer

    Dim dayDifference As Integer = 0

    Public Property BK As Class_Broker = New Class_Broker
    Dim mBKName As String = ""
    Public Property HoldingOrderCheckIntervalMin As Integer = 90
    Public Property HoldingOrderCheckIntervalMax As Integer = 120
    Public Url As String = ""
    Public Url_Last As String = ""
    Public PostMsg As String = ""
    Public GetMsg As String = ""
    Public MyRnd_BK As Random = New Random()
    Public RndTimerLogin_BK As Random = New Random()
    Public RndTimerChkHolding_BK As Random = New Random()
    Public RndTimerChkOrderStatus_BK As Random = New Random()

    Public Property AllAccountHoldingList_BK As New MySortableBindingList(Of Class_Holding)
    Public Property AllAccountOrderList_BK As New MySortableBindingList(Of Class_Order)
    Public Property AccountList_BK As New Collection
    Public Property AccountInfoList_BK As New Hashtable
    Public InfoSource As String = ""

    Public Sub New()
        InitializeComponent()
    End Sub

    'UserControl overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            ' Owned components are released only on an explicit Dispose call, not when run from
            ' the finalizer.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' Sitting in Finally, the base Dispose still runs if disposing the components throws.
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class
