' Keeps the broker control's session and account data current. It copies cookies from the embedded
' WebView2 browser into the broker object's cookie collection and token fields, runs periodic
' holding and order-status queries on two timers, and builds and dispatches new orders from the
' form's inputs. Each routine branches on the broker name to call the matching broker-specific
' methods. Both timers re-arm themselves with a random interval after each tick. For QT, the
' balance fetch is awaited before the holding or order query starts.
Imports System.Net

Partial Public Class Ctrl_Broker
    Inherits System.Windows.Forms.UserControl

    Public Async Sub GetCookies_WebView2_Broker(Url As String)
        ' Reads every cookie the WebView2 cookie manager holds for the given URL; the merge below
        ' runs only after this await completes.
        Dim CKs As List(Of Microsoft.Web.WebView2.Core.CoreWebView2Cookie) = Await Me.WebView2_Broker.CoreWebView2.CookieManager.GetCookiesAsync(Url)
        Sleep(300)
        For Each cookie As Microsoft.Web.WebView2.Core.CoreWebView2Cookie In CKs
            Dim Flag_found As Boolean = False
            ' Matches by name only, ignoring domain and path; the first cookie with that name gets
            ' its value and expiry refreshed, while its other attributes stay as first recorded.
            For i As Integer = 0 To Me.BK.CookieCollection.Count - 1
                If Me.BK.CookieCollection(i).Name = cookie.Name Then
                    Flag_found = True
                    With Me.BK.CookieCollection(i)
                        .Value = cookie.Value
                        .Expires = cookie.Expires
                    End With
                    Exit For
                End If
            Next i

            If Not Flag_found Then
                ' A name not yet in the collection gets a new Cookie carrying the browser's name,
                ' value, domain, path, HttpOnly flag and expiry.
                Dim CK As Cookie = New System.Net.Cookie
                Me.BK.CookieCollection.Add(CK)
                With CK
                    .Name = cookie.Name
                    .Value = cookie.Value
                    .Domain = cookie.Domain
                    .HttpOnly = cookie.IsHttpOnly
                    .Path = cookie.Path
                    .Expires = cookie.Expires
                End With
            End If

            ' Names are compared case-insensitively, so "DeviceToken" or "DEVICETOKEN" both fill
            ' the device token; a later match in the same list overwrites an earlier value.
            If cookie.Name.ToLower = "devicetoken" Then Me.BK.Token_Device = cookie.Value
            If cookie.Name.ToUpper = "XSRF-TOKEN" Then Me.BK.XSFR_TOKEN = cookie.Value
            If cookie.Name.ToLower = "dtpc" Then Me.BK.X_dtPC = cookie.Value
        Next

        With Me.BK
            ' The cookie string is rebuilt from the whole merged collection, so it still includes
            ' cookies kept from earlier calls even if the browser no longer returned them.
            .CookieStr = GetCookieStrFromCookieCollection(Me.BK.CookieCollection)
        End With
        iiii = 1
    End Sub
    Private Async Sub Timer_ChkHolding_Tick(sender As Object, e As EventArgs) Handles Timer_ChkHolding.Tick

        If Me.BKName = "NB" Then
            GetAccountHolding_All_NB()
        ElseIf Me.BKName = "DJ" Then
            GetAllAccountList_DJ()
        ElseIf Me.BKName = "QT" Then
            Await GetAccountBalance_All_QT()
            GetAccountHolding_All_QT()
        ElseIf Me.BKName = "TDUS" Then
            GetAccountHolding_All_TDUS(Me.BK)
        End If

        ' Random.Next excludes its upper bound, so with a range of 30 to 60 the next tick comes
        ' 30000 to 59000 milliseconds later.
        Timer_ChkHolding.Interval = Me.RndTimerChkHolding_BK.Next(Me.HoldingOrderCheckIntervalMin, Me.HoldingOrderCheckIntervalMax) * 1000
    End Sub
    Private Async Sub Timer_ChkOrderStatus_Tick(sender As Object, e As EventArgs) Handles Timer_ChkOrderStatus.Tick
        If Me.BKName = "NB" Then
            GetAccountOrderStatus_All_NB()
        ElseIf Me.BKName = "DJ" Then
            GetAccountOrderStatus_All_DJ()
        ElseIf Me.BKName = "QT" Then
            Await GetAccountBalance_All_QT()
            GetAccountOrderStatus_All_QT()
        ElseIf Me.BKName = "TDUS" Then
            GetAccountOrderStatus_All_TDUS(Me.BK)
        End If
        ' Uses the same min and max range as the holding timer but draws from its own random
        ' generator.
        Timer_ChkOrderStatus.Interval = Me.RndTimerChkOrderStatus_BK.Next(Me.HoldingOrderCheckIntervalMin, Me.HoldingOrderCheckIntervalMax) * 1000
    End Sub
    Private Async Sub Btn_SendOrder_NewOrder_Click(sender As Object, e As EventArgs) Handles Btn_SendOrder_NewOrder.Click
        Dim O As Class_Order = New Class_Order
        With O
            .OrderAction = Me.Cmb_Action_NewOrder.Text
            .AccountName = Me.Cmb_Account_NewOrder.Text.Trim
            ' InStr returns 0 when the prefix appears nowhere in the text: with broker NB, "12345"
            ' becomes "NB_12345", while "NB_12345" is left unchanged.
            If InStr(.AccountName, Me.BK.BrokerName & "_") <= 0 Then
                .AccountName = Me.BK.BrokerName & "_" & .AccountName
            End If
            .Symbol = Me.Txt_Symbol_NewOrder.Text.Trim
            .ExChange = Me.Cmb_ExChange_NewOrder.Text.Trim
            .QtyOrder = Me.Txt_Qty_NewOrder.Text.Trim
            .QtyRemain = .QtyOrder
            .OrderType = Me.Cmb_OrderType_NewOrder.Text.Trim
            .Duration = Me.Cmb_Duration_NewOrder.Text.Trim
            .OrderPrice = Me.Txt_OrderPrice_NewOrder.Text.Trim
            ' Seventeen-digit local timestamp, down to milliseconds.
            .OrderSubmitTime = Now.ToString("yyyyMMddHHmmssfff")
            .OrderExpireDate = Me.Txt_ExpireDate_NewOrder.Text.Trim
            .PhoneNum = Me.Txt_PhoneNum_NewOrder.Text.Trim
            Me.BK.MyPhoneNum = .PhoneNum

            ' Only a numeric quantity and price reach a broker; otherwise a warning is shown and
            ' nothing is sent.
            If IsNumeric(.QtyOrder) And IsNumeric(.OrderPrice) Then
                ' NB, IB, TDCA and TDUS are matched on the broker object's name, DJ and QT on the
                ' control's own name; a name matching none falls through to the unsupported
                ' message.
                If Me.BK.BrokerName = "NB" Then
                    PlaceNewOrder_NB(O)
                ElseIf Me.BKName = "DJ" Then
                    PlaceNewOrder_DJ(O)
                ElseIf Me.BKName = "QT" Then
                    Await PlaceNewOrder_QT(O)
                ElseIf Me.BK.BrokerName = "IB" Then
                    Broker_IB_OrderProcess.PlaceNewOrder_IB(O, Me.BK)
                ElseIf Me.BK.BrokerName = "TDCA" Then
                    Broker_TDCA_OrderProcess.PlaceNewOrder_TDCA(O, Me.BK)
                ElseIf Me.BK.BrokerName = "TDUS" Then
                    Broker_TDUS_OrderProcess.PlaceNewOrder_TDUS(O, Me.BK)
                Else
                    MessageBox.Show("Broker is not supported!")
                End If
            Else
                MessageBox.Show("Price or quantity is not number!", "", MessageBoxButtons.OK, MessageBoxIcon.Warning, MessageBoxDefaultButton.Button1, MessageBoxOptions.DefaultDesktopOnly)
            End If
        End With

    End Sub

End Class
