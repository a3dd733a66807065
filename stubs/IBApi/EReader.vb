' IBApi stand-in (replacement for the Interactive Brokers TWS API client): reads Trader Workstation's
' messages on its own thread and calls the client's EWrapper (wire format: top of EClientSocket.vb).
Imports System.Globalization
Imports System.Threading

Namespace IBApi

    Public Class EReader
        Private ReadOnly Client As EClientSocket

        Public Sub New(clientSocket As EClientSocket)
            Client = clientSocket
        End Sub

        Public Sub Start()
            Dim ReaderThread As New Thread(AddressOf Run) With {.IsBackground = True, .Name = "IBApi.EReader"}
            ReaderThread.Start()
        End Sub

        Private Sub Run()
            Try
                Do
                    Dim Line = Client.Reader.ReadLine()
                    If Line Is Nothing Then Exit Do
                    Decode(Line.Split(ControlChars.Tab))
                Loop
            Catch ex As Exception When TypeOf ex Is IO.IOException OrElse TypeOf ex Is ObjectDisposedException
            End Try
            Client.eDisconnect()
        End Sub

        Private Sub Decode(F() As String)
            Dim W = Client.Wrapper
            Dim I = Function(n As Integer) Integer.Parse(F(n), CultureInfo.InvariantCulture)
            Dim D = Function(n As Integer) Double.Parse(F(n), CultureInfo.InvariantCulture)
            Dim M = Function(n As Integer) Decimal.Parse(F(n), NumberStyles.Float, CultureInfo.InvariantCulture)
            Dim C = Function(n As Integer) New Contract With {.Symbol = F(n), .SecType = F(n + 1), .Exchange = F(n + 2), .Currency = F(n + 3)}
            Select Case F(0)
                Case "error" : W.error(I(1), I(2), F(3))
                Case "nextValidId" : W.nextValidId(I(1))
                Case "managedAccounts" : W.managedAccounts(F(1))
                Case "updateAccountValue" : W.updateAccountValue(F(1), F(2), F(3), F(4))
                Case "updatePortfolio" : W.updatePortfolio(C(1), M(5), D(6), D(7), D(8), D(9), D(10), F(11))
                Case "accountDownloadEnd" : W.accountDownloadEnd(F(1))
                Case "position" : W.position(F(1), C(2), M(6), D(7))
                Case "positionEnd" : W.positionEnd()
                Case "openOrder"
                    Dim Ord As New Order With {.OrderId = I(1), .PermId = I(6), .Account = F(7), .Action = F(8), .OrderType = F(9),
                        .TotalQuantity = M(10), .LmtPrice = D(11), .Tif = F(12), .GoodTillDate = F(13)}
                    W.openOrder(I(1), C(2), Ord, New OrderState With {.Status = F(14)})
                Case "openOrderEnd" : W.openOrderEnd()
                Case "orderStatus" : W.orderStatus(I(1), F(2), M(3), M(4), D(5), I(6), I(7), D(8), I(9), F(10), D(11))
                Case "execDetails"
                    Dim Exec As New Execution With {.ExecId = F(6), .OrderId = I(7), .ClientId = I(8), .PermId = I(9), .Time = F(10),
                        .AcctNumber = F(11), .Exchange = F(12), .Side = F(13), .Shares = M(14), .Price = D(15), .CumQty = M(16), .AvgPrice = D(17)}
                    W.execDetails(I(1), C(2), Exec)
                Case "execDetailsEnd" : W.execDetailsEnd(I(1))
                Case "historicalData" : W.historicalData(I(1), F(2), D(3), D(4), D(5), D(6), M(7), I(8), M(9))
                Case "historicalDataEnd" : W.historicalDataEnd(I(1), F(2), F(3))
                Case "scannerData" : W.scannerData(I(1), I(2), New ContractDetails With {.Contract = C(3)}, "", "", "", "")
                Case "scannerDataEnd" : W.scannerDataEnd(I(1))
            End Select
        End Sub
    End Class

End Namespace
