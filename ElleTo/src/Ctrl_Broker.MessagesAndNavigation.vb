' Handles comma-separated messages from the message server and watches the broker web page for
' login state. ProcessRTDataMsg reads the first field as a key and turns order messages into
' Class_Order objects, which it passes to the broker module chosen by BKName. The
' NavigationCompleted handler reads the page text for login markers and keeps BK.IsLoggedIn and
' Timer_Login up to date. On the first sign of a login it calls GetAccountInfo_BK. That method
' refreshes tokens, saves BK, loads account data for the broker and starts the refresh timer.
Imports Microsoft.Web.WebView2.Core
Imports Microsoft.Web.WebView2.WinForms
Imports Newtonsoft.Json
Imports ElleTo.Atom_Msg_Process
Partial Public Class Ctrl_Broker
    Inherits UserControl

    ''' <summary>
    ''' This is an Async Sub, so the caller does not wait for it. The only Await is on the QT
    ''' new-order path.
    ''' </summary>
    Public Async Sub ProcessRTDataMsg(msg As String)

        Dim index As Integer

        Dim a() As String

        Dim Msg_Key As String

        ' InStr is 1-based, so Mid from index+1 drops everything before the first PublicVar_C.s_nl
        ' and one character from index. When s_nl is one character, a header, then s_nl, then
        ' "Exit" leaves "Exit".
        index = InStr(msg, PublicVar_C.s_nl)

        If index > 0 Then

            msg = Mid(msg, index + 1)

        End If

        ' The split ignores quoting, so a field that contains a comma moves every later field to a
        ' higher index.
        a = Split(msg, ",")

        ' Split always returns at least one element, so a(0) exists even for an empty message. An
        ' empty key falls through to Case Else.
        Msg_Key = a(0)

        Select Case Msg_Key

            'form atom  when connect to msg server 
            Case "Connected"

                ' After connecting, it sends the account list first and then the holdings and
                ' order status for each account in AccountList_BK.
                TSSLbl_LoadProcess.ForeColor = Color.Green

                TSSLbl_LoadProcess.Text = "Connected"

                Broker_Functions.SendAccountListToTradingPlatForm(Me, BK.BrokerName)

                For Each AccountNum In AccountList_BK

                    SendAccountHoldingToTradingPlatform(AccountNum)

                    SendAccontOrderStatusMsgToTradingPlatform(AccountNum)

                Next

            Case "Exit"

                TSSLbl_LoadProcess.ForeColor = Color.Red

                TSSLbl_LoadProcess.Text = "DisConnected!"

            Case "NewOrder"

                ' Indices 1 to 11 are read below, so a shorter message is dropped without any
                ' notice.
                If a.Length < 12 Then Exit Select

                Dim order_new As New Class_Order

                With order_new

                    .AccountName = a(1)

                    .Symbol = a(2)

                    .ExChange = a(3)

                    .SubExChange = a(4)

                    .OrderAction = a(5)

                    .QtyOrder = a(6)

                    .OrderType = a(7)

                    .OrderPrice = a(8)

                    .Duration = a(9)

                    ' A new order has nothing filled yet, so the remaining quantity starts equal
                    ' to the ordered quantity.
                    .QtyRemain = .QtyOrder

                    ' A new order keeps the submit time and order id sent in the message. Modify
                    ' and cancel instead stamp the local time as a 17-digit yyyyMMddHHmmssfff
                    ' string.
                    .OrderSubmitTime = a(10)

                    .OrderIdAtom = a(11)

                    .SendFrom = "Atom"

                End With

                ' A BKName that matches no branch means the order goes nowhere.
                If BKName = "NB" Then

                    Broker_NB_OrderProcess.PlaceNewOrder_NB(order_new)

                ElseIf BKName = "DJ" Then

                    Broker_DJ_OrderProcess.PlaceNewOrder_DJ(order_new)

                ElseIf BKName = "QT" Then

                    Await Broker_QT_OrderProcess.PlaceNewOrder_QT(order_new)

                ElseIf BKName = "IB" Then

                    Broker_IB_OrderProcess.PlaceNewOrder_IB(order_new, BK)

                ElseIf BKName = "TDCA" Then

                    Broker_TDCA_OrderProcess.PlaceNewOrder_TDCA(order_new, BK)

                ElseIf BKName = "TDUS" Then

                    Broker_TDUS_OrderProcess.PlaceNewOrder_TDUS(order_new, BK)

                End If

            Case "ModifyOrder"

                ' This message carries status, remaining quantity and broker order id in fields 10
                ' to 12, so it needs 13 fields.
                If a.Length < 13 Then Exit Select

                Dim order_modify As New Class_Order

                With order_modify

                    .AccountName = a(1)

                    ' Removes "NB_" wherever it appears, so "NB_12345" becomes "12345". Names
                    ' without it stay unchanged.
                    .AccountNum = Replace(.AccountName, "NB_", "")

                    .Symbol = a(2)

                    .ExChange = a(3)

                    .SubExChange = a(4)

                    .OrderAction = a(5)

                    .QtyOrder = a(6)

                    .OrderType = a(7)

                    .OrderPrice = a(8)

                    .Duration = a(9)

                    .OrderStatus = a(10)

                    .QtyRemain = a(11)

                    .OrderIdBroker = a(12)

                    .OrderSubmitTime = Now.ToString("yyyyMMddHHmmssfff")

                    .SendFrom = "Atom"

                End With

                If BKName = "NB" Then

                    Broker_NB_OrderProcess.PlaceModifyOrderNB(order_modify)

                ElseIf BKName = "DJ" Then

                    Broker_DJ_OrderProcess.PlaceModifyOrderDJ(order_modify)

                ElseIf BKName = "TDUS" Then


                End If


            Case "CancelOrder"

                ' The cancel layout differs from new and modify: a(3) is SubExChange and there is
                ' no exchange field.
                If a.Length < 7 Then Exit Select

                Dim order_cancel As New Class_Order

                With order_cancel

                    .AccountName = a(1)

                    .AccountNum = Replace(.AccountName, "NB_", "")

                    .Symbol = a(2)

                    .SubExChange = a(3)

                    .OrderStatus = a(4)

                    .OrderIdBroker = a(5)

                    .OrderAction = a(6)

                    .OrderSubmitTime = Now.ToString("yyyyMMddHHmmssfff")

                    .SendFrom = "Atom"

                End With

                If BKName = "NB" Then

                    Broker_NB_OrderProcess.PlaceCancelOrder_NB(order_cancel, BK)

                ElseIf BKName = "DJ" Then

                    Broker_DJ_OrderProcess.PlaceCancelOrder_DJ(order_cancel, BK)

                ElseIf BKName = "IB" Then

                    ' The IB cancel receives only the broker order id.
                    Broker_IB_OrderProcess.PlaceCancelOrder_IB(order_cancel.OrderIdBroker)

                ElseIf BKName = "TDUS" Then

                    Broker_TDUS_OrderProcess.PlaceCancelOrder_TDUS(order_cancel, BK)

                End If

            ' GetAccountSummary, ServerTime and unknown keys are accepted and ignored.
            Case "GetAccountSummary"

            Case "GetAccountOrders"

                If a.Length < 2 Then Exit Select

                GetAccountOrderStatus(a(1))

            Case "GetAccountPosition"

                If a.Length < 2 Then Exit Select

                GetAccountHolding(a(1))

            Case "RefreshAccount"

                ' Refresh requests holdings first and then order status for the account in a(1).
                If a.Length < 2 Then Exit Select

                GetAccountHolding(a(1))

                GetAccountOrderStatus(a(1))

            Case "ServerTime"

            Case Else

        End Select

    End Sub

    Private Async Sub GetAccountInfo_BK()

        ' Waits one second before the token step.
        Await System.Threading.Tasks.Task.Delay(1000)

        If BK.BrokerName = "TDUS" Then

            Broker_TDUS_Login.GetTransactionToken_TDUS(BK)

        ElseIf BK.BrokerName = "QT" Then

            ' The QT refresh token is taken from the trimmed Txt_Token text before an access token
            ' is requested.
            BK.Token_Refresh = Txt_Token.Text.Trim

            Broker_QT_LogIn.GetAccessToken_QT(BK)

        End If

        ' Broker info is saved after the token step, whether or not the login holds.
        SaveBrokerInfoToFile(BK)

        ' Account data is fetched only while logged in. For QT the account list is awaited, so
        ' holdings and order status are requested after it finishes.
        If BK.IsLoggedIn Then

            Select Case BK.BrokerName

                Case "NB"

                    Broker_NB_AccountSummary.GetAllAccountList_NB()

                Case "DJ"

                    Broker_DJ_AccountSummary.GetAllAccountList_DJ()

                Case "QT"

                    Await Broker_QT_AccountSummary.GetAllAccountList_QT()

                    Broker_QT_Holdings.GetAccountHolding_All_QT()

                    Broker_QT_OrderStatus.GetAccountOrderStatus_All_QT()

                Case "TDUS"

                    Broker_TDUS_AccountSummary.GetAllAccountList_TDUS()

                    Broker_TDUS_Holdings.GetAccountHolding_All_TDUS(BK)

                    Broker_TDUS_OrderStatus.GetAccountOrderStatus_All_TDUS(BK)

                Case "CI"

                    Broker_CI_Login.AccountLogin_CI(BK)

                    Broker_CI_AccountSummary.GetAllAccountList_CI(BK)

                    Broker_CI_Holdings.GetAccountHolding_ALL_CI(BK)

                    Broker_CI_OrderStatus.GetAccountOrderStatus_All_CI(BK)

                Case "IB"

            End Select

        End If

        ' The refresh timer starts even when the login check fails.
        StartRefreshTimer()

    End Sub

    'navigate complete event   必须在设计模式，加入事件handle

    Private Async Sub WebView2_Broker_NavigationCompleted(sender As Object, e As CoreWebView2NavigationCompletedEventArgs) Handles WebView2_Broker.NavigationCompleted

        Dim url1 As String

        SharedFunctions.Sleep(500)

        url1 = WebView2_Broker.CoreWebView2.Source

        Dim url2 As String = WebView2_Broker.Source.AbsoluteUri.ToString

        ' Compares the core source with the control's absolute URI.
        If url2 <> url1 Then

            PublicVar_C.iiii = 1

        End If

        url2 = WebView2_Broker.Source.ToString

        ' The page text is checked only when the URL contains BK.Domain.
        If InStr(url2, BK.Domain) > 0 Then

            ' ExecuteScriptAsync returns a JSON-encoded string, so txt1 is quoted and escaped.
            ' Plain-word InStr checks still match it.
            Dim html As Object = Await WebView2_Broker.CoreWebView2.ExecuteScriptAsync("document.body.innerHTML")

            Dim txt1 As String = html.ToString

            Dim html2 As Object = Await WebView2_Broker.CoreWebView2.ExecuteScriptAsync("document.body.innerText")

            Dim text2 As String = html2.ToString

            ' The guard on IsLoggedIn makes GetAccountInfo_BK start only on the change from logged
            ' out to logged in, not on every later navigation.
            If InStr(txt1, "Logout") > 0 Then  'If html login success   NB login page has logout

                PublicVar_C.iiii = 1

                If BK.IsLoggedIn = False Then

                    BK.IsLoggedIn = True

                    ' Waits three seconds before fetching. GetAccountInfo_BK is an Async Sub and
                    ' is not awaited, so this handler ends while it runs.
                    Await Task.Delay(3000)

                    GetAccountInfo_BK()

                End If

            End If

            ' The marker checks are separate Ifs, not ElseIf, so a page with several markers runs
            ' every matching block.
            If InStr(txt1, "First time signing in") > 0 Then

                PublicVar_C.iiii = 1

                If BK.IsLoggedIn = True Then

                    BK.IsLoggedIn = False

                End If

                ' Stops Timer_Login once a sign-in page is shown.
                If Timer_Login.Enabled = True Then Timer_Login.Enabled = False

            End If

            If InStr(txt1, "Forgotten password") > 0 Then

                PublicVar_C.iiii = 1

                If BK.IsLoggedIn = True Then

                    ' If it was logged in, it sets NeedGetAccountInfo before clearing the login
                    ' flag.
                    BK.NeedGetAccountInfo = True

                    BK.IsLoggedIn = False

                End If

                If Timer_Login.Enabled = True Then Timer_Login.Enabled = False

            End If

        End If

    End Sub

End Class
