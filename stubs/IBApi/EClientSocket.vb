' IBApi stand-in (replacement for the Interactive Brokers TWS API client): the socket client that
' connects to Trader Workstation (here stubs/TwsStandIn) and writes the requests ElleTo makes.
'
' Wire format (this library <-> stubs/TwsStandIn), the only definition of it:
'   TCP, UTF-8 text, one message per line ended by LF, fields separated by TAB, the first field names
'   the message. Numbers are written in the invariant culture, Booleans as 1/0, an empty field is "".
'   A contract takes 4 fields: Symbol, SecType, Exchange, Currency (written "<contract>" below).
' Client -> TWS:
'   startApi clientId                                  (sent by eConnect)
'   reqIds numIds | reqManagedAccts | reqPositions | reqAllOpenOrders
'   reqAccountUpdates subscribe account
'   placeOrder id <contract> account action orderType totalQuantity lmtPrice tif outsideRth transmit
'   cancelOrder id
'   reqHistoricalData reqId <contract> endDateTime duration barSize whatToShow useRTH formatDate keepUpToDate
'   reqScannerSubscription reqId instrument locationCode scanCode numberOfRows abovePrice belowPrice aboveVolume
'   cancelScannerSubscription reqId
' TWS -> client (read by EReader, each calls the EWrapper method of the same name):
'   error id errorCode errorMsg | nextValidId orderId | managedAccounts accountsList
'   updateAccountValue key value currency account
'   updatePortfolio <contract> position marketPrice marketValue averageCost unrealizedPNL realizedPNL account
'   accountDownloadEnd account | position account <contract> pos avgCost | positionEnd
'   openOrder orderId <contract> permId account action orderType totalQuantity lmtPrice tif goodTillDate status
'   openOrderEnd
'   orderStatus orderId status filled remaining avgFillPrice permId parentId lastFillPrice clientId whyHeld mktCapPrice
'   execDetails reqId <contract> execId orderId clientId permId time account exchange side shares price cumQty avgPrice
'   execDetailsEnd reqId
'   historicalData reqId date open high low close volume count WAP | historicalDataEnd reqId start end
'   scannerData reqId rank <contract> | scannerDataEnd reqId
Imports System.IO
Imports System.Net.Sockets
Imports System.Globalization

Namespace IBApi

    Public Class EClientSocket
        Public ReadOnly Property Wrapper As EWrapper
        Private Tcp As TcpClient
        Private Writer As StreamWriter
        Friend Reader As StreamReader
        Private Connected As Boolean

        Public Sub New(wrapper As EWrapper)
            Me.Wrapper = wrapper
        End Sub

        ''' <summary>An empty host means this machine. A refused connection is reported through error 502.</summary>
        Public Sub eConnect(host As String, port As Integer, clientId As Integer)
            If host = "" Then host = "127.0.0.1"
            Try
                Tcp = New TcpClient()
                Tcp.Connect(host, port)
                Dim Stream = Tcp.GetStream()
                Writer = New StreamWriter(Stream, New Text.UTF8Encoding(False)) With {.NewLine = vbLf}
                Reader = New StreamReader(Stream, Text.Encoding.UTF8)
                Connected = True
                Send("startApi", clientId)
            Catch ex As Exception
                Connected = False
                Wrapper.error(-1, 502, "Couldn't connect to TWS at " & host & ":" & port & ": " & ex.Message)
            End Try
        End Sub

        Public Function IsConnected() As Boolean
            Return Connected
        End Function

        ''' <summary>EReader calls it too when TWS closes the connection.</summary>
        Public Sub eDisconnect(Optional resetState As Boolean = True)
            If Not Connected Then Return
            Connected = False
            Tcp.Close()
            Wrapper.connectionClosed()
        End Sub

        Public Sub reqIds(numIds As Integer)
            Send("reqIds", numIds)
        End Sub

        Public Sub reqManagedAccts()
            Send("reqManagedAccts")
        End Sub

        Public Sub reqAccountUpdates(subscribe As Boolean, acctCode As String)
            Send("reqAccountUpdates", subscribe, acctCode)
        End Sub

        Public Sub reqPositions()
            Send("reqPositions")
        End Sub

        Public Sub reqAllOpenOrders()
            Send("reqAllOpenOrders")
        End Sub

        Public Sub placeOrder(id As Integer, contract As Contract, order As Order)
            With order
                Send("placeOrder", id, contract.Symbol, contract.SecType, contract.Exchange, contract.Currency,
                     .Account, .Action, .OrderType, .TotalQuantity, .LmtPrice, .Tif, .OutsideRth, .Transmit)
            End With
        End Sub

        Public Sub cancelOrder(orderId As Integer)
            Send("cancelOrder", orderId)
        End Sub

        Public Sub reqHistoricalData(tickerId As Integer, contract As Contract, endDateTime As String, durationStr As String,
                                     barSizeSetting As String, whatToShow As String, useRTH As Integer, formatDate As Integer,
                                     keepUpToDate As Boolean, chartOptions As List(Of TagValue))
            Send("reqHistoricalData", tickerId, contract.Symbol, contract.SecType, contract.Exchange, contract.Currency,
                 endDateTime, durationStr, barSizeSetting, whatToShow, useRTH, formatDate, keepUpToDate)
        End Sub

        Public Sub reqScannerSubscription(reqId As Integer, subscription As ScannerSubscription,
                                          scannerSubscriptionOptions As List(Of TagValue),
                                          scannerSubscriptionFilterOptions As List(Of TagValue))
            With subscription
                Send("reqScannerSubscription", reqId, .Instrument, .LocationCode, .ScanCode, .NumberOfRows,
                     .AbovePrice, .BelowPrice, .AboveVolume)
            End With
        End Sub

        Public Sub cancelScannerSubscription(tickerId As Integer)
            Send("cancelScannerSubscription", tickerId)
        End Sub

        ''' <summary>Writes one message; without a connection TWS's error 504 is reported instead.</summary>
        Private Sub Send(ParamArray Fields() As Object)
            If Not Connected Then
                Wrapper.error(-1, 504, "Not connected")
                Return
            End If
            Dim Texts = Fields.Select(Function(F) If(TypeOf F Is Boolean, If(CBool(F), "1", "0"), Convert.ToString(F, CultureInfo.InvariantCulture)))
            Writer.WriteLine(String.Join(vbTab, Texts))
            Writer.Flush()
        End Sub
    End Class

End Namespace
