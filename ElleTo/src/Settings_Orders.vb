''' <summary>
''' Copies the four confirmation flags from AtomSettings.OrderSettings into the matching check boxes
''' on the main form. It also defines the class that holds those flags together with default order
''' values. A new instance asks for confirmation on market, limit and cancel orders but not on
''' automatic trades.
''' </summary>
Module Settings_Orders
    Public Sub LoadOrderSettings()
        With MainForm_ATM
            .Chk_ConfirmMKTOrder.Checked = AtomSettings.OrderSettings.OrderMKTNeedConfirmation
            .Chk_ConfirmLMTOrder.Checked = AtomSettings.OrderSettings.OrderLMTNeedConfirmation
            .Chk_ConfirmCancelOrder.Checked = AtomSettings.OrderSettings.OrderCancelNeedConfirmation
            .Chk_ConfirmAutoOrder.Checked = AtomSettings.OrderSettings.AutoTradeNeedConfirmation
        End With
    End Sub

    Public Class Class_OrderSetting
        ''' <summary>
        ''' Initial values for a new order: LMT, BUY, quantity 100000, price 0.005, GTC.
        ''' </summary>
        Public Property OrderType_Default As String = "LMT"
        Public Property OrderAction_Default As String = "BUY"
        Public Property OrderQuantity_Default As Integer = 100000
        Public Property OrderPrice_Default As Double = 0.005
        Public Property OrderTimeInForce_Default As String = "GTC"

        Public Property OrderMKTNeedConfirmation As Boolean = True
        Public Property OrderLMTNeedConfirmation As Boolean = True
        Public Property OrderCancelNeedConfirmation As Boolean = True
        Public Property AutoTradeNeedConfirmation As Boolean = False
    End Class

End Module
