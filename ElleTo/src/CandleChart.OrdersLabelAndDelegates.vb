' Lets the user drag the Lbl_Orders label with the mouse, and declares seven delegate types for
' CandleChart. The three mouse handlers share state: the label's Tag serves as a pressed flag and
' X_Orders/Y_Orders hold the grab point, so MouseDown must run before MouseMove moves anything.
Partial Public Class CandleChart
    Inherits System.Windows.Forms.UserControl

#Region "Label Orders Moving"
    Private Sub Lbl_Orders_MouseDown(sender As Object, e As MouseEventArgs) Handles Lbl_Orders.MouseDown
        Lbl_Orders.Tag = 1
        ' The grab point is in label coordinates, which keeps the same spot of the label under the
        ' cursor while dragging.
        X_Orders = e.X
        Y_Orders = e.Y
    End Sub

    Private Sub Lbl_Orders_MouseUp(sender As Object, e As MouseEventArgs) Handles Lbl_Orders.MouseUp
        ' Clearing the flag stops MouseMove from moving the label until the next press.
        Lbl_Orders.Tag = 0
    End Sub
    Private Sub Lbl_Orders_MouseMove(sender As Object, e As MouseEventArgs) Handles Lbl_Orders.MouseMove
        With Lbl_Orders
            If CInt(.Tag) = 1 Then
                ' e.X is relative to the label, so the difference from the grab point is the
                ' mouse's travel; grabbed at X=10 and now at X=25, Left grows by 15.
                .Left = .Left + e.X - X_Orders
                .Top = .Top + e.Y - Y_Orders
            End If
        End With
    End Sub
#End Region

    Public Delegate Sub AddChartSymbolToWatchListOrMySectorEventHandler(Symbol As String, ListType As String)
    Public Delegate Sub GotMousePriceEventHandler(MousePrice As Single, Symbol As String)
    Public Delegate Sub GotNewsLinkEventHandler(NewsSymbol As String, NewsTitle As String, NewsLink As String, MouseButton As Integer)
    Public Delegate Sub Lbl_Insider_ClickedEventHandler(Symbol As String, ByRef mSecurity As SecurityClass, MouseButton As String)
    Public Delegate Sub NewOrderFromChartEventHandler(Symbol As String)
    Public Delegate Sub ReqDataAndRedrawEventHandler(ChartTag As String)
    Public Delegate Sub upDateStopedEventHandler(ChartTag As String)

End Class
