Module Broker_TDCA_OrderProcess
    ''' <summary>
    ''' Sends a new order with the browser's session cookies to the order list of the account the
    ''' name gives ("TDCA_" plus number).
    ''' </summary>
    Sub PlaceNewOrder_TDCA(NewOrder As Class_Order, ByRef BK As Class_Broker)
        C_TDCA.GetCookies_WebView2_Broker(BK.Url_Login)
        Dim AccountNum As String = Replace(NewOrder.AccountName, "TDCA_", "")
        SendOrder_BK(C_TDCA, NewOrder, My.Settings.BrokerSite_TDCA & "/waw/brk/api/accounts/" & AccountNum & "/orders")
    End Sub
End Module
