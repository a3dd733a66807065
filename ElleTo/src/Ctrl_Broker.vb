' Designer half of a broker user control that passes order messages from its embedded account grid
' on through its own PlaceOrder event. Cancel messages are held back when BKName is NB, IB or
' TDUS.
Imports AccountInfoCtrl

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Public Class Ctrl_Broker
    Inherits System.Windows.Forms.UserControl

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents Btn_GetAccountNum_IB As System.Windows.Forms.Button
    Friend WithEvents Btn_GetAllOpenOrders_IB As System.Windows.Forms.Button
    Friend WithEvents Btn_GetAllPosition_IB As System.Windows.Forms.Button
    Friend WithEvents ImageList_Brokers As ImageList
    Friend WithEvents Txt_Token As TextBox
    Friend WithEvents Lbl_Token As Label

    Private MainWindowLoaded As Boolean

    Public RspStream, SendStream As IO.Stream
    Public bt As Byte()
    Public Event PlaceOrder As PlaceOrderEventHandler
    Public Delegate Sub PlaceOrderEventHandler(OrderMsg As String)

    Private Sub AccountInfoAll_BK_PlaceOrder(OrderMsg As String) Handles AccountInfoAll_BK.PlaceOrder
        ' PlaceOrderFromAccount (Ctrl_Broker.LoadLoginAndBrowser.vb) places this grid's NB, IB and TDUS cancels itself.
        If OrderMsg.StartsWith("Cancel,") AndAlso {"NB", "IB", "TDUS"}.Contains(BKName) Then Exit Sub
        ' Any other message goes to the host unchanged. For example, "Buy,..." with BKName "IB" is
        ' forwarded, and so is "Cancel,..." for a broker outside those three.
        RaiseEvent PlaceOrder(OrderMsg)
    End Sub

#Region "Other Variables"
#End Region

End Class
