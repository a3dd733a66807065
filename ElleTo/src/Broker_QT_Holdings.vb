' Refreshes open positions for QT accounts from v1/accounts/<number>/positions, keeping the
' account's AccountHoldingList and the combined C_QT.AllAccountHoldingList_BK in step. Each
' refresh marks that account's existing holdings NeedDelete, merges every returned position into
' both lists through PutHoldingIntoHoldingList, then removes entries still marked. An empty reply
' triggers the same token refresh as the balance code. The updated account is then sent on through
' C_QT.SendAccountHoldingToTradingPlatForm.
Imports Newtonsoft.Json.Linq

Module Broker_QT_Holdings
    ''' <summary>
    ''' HoldingCheckTimes rises once here and once more per account inside GetAccountHolding_QT, so
    ''' two accounts add three.
    ''' </summary>
    Sub GetAccountHolding_All_QT()
        With C_QT.BK
            If .IsLoggedIn = False Then Return
            .CheckingHolding = True
            .HoldingCheckTimes += 1
            C_QT.TSSLbl_HoldingCheck.Text = "HoldingCheck:" & .HoldingCheckTimes.ToString
            For Each MyAccount As Class_Account In C_QT.AccountList_BK
                GetAccountHolding_QT(MyAccount)
            Next
        End With

    End Sub

    Sub GetAccountHolding_QT(ByRef MyAccount As Class_Account)
        Dim AccountNum As String = MyAccount.AccountNum
        With C_QT.BK
            If .IsLoggedIn = False Then Return
            .CheckingHolding = True
            .HoldingCheckTimes += 1
            C_QT.TSSLbl_HoldingCheck.Text = "HoldingCheck:" & .HoldingCheckTimes.ToString
            Dim api As String
            api = .api_server & "v1/accounts/" & AccountNum & "/positions"
            Try
                ' This Sub is synchronous, so it blocks on Result; an empty string means a failure
                ' status or an exception.
                Dim HttpRspStr_Holdings As String = RestRequest_Get_QT(api).Result()

                If HttpRspStr_Holdings.Length <= 0 Then
                    C_QT.BK.IsLoggedIn = False
                    C_QT.BK.Token_Refresh = C_QT.Txt_Token.Text.Trim
                    GetAccessToken_QT(C_QT.BK)
                    C_QT.SaveBrokerInfoToFile(C_QT.BK)
                    Return
                End If

                Dim AccountHoldingJson As JObject = JObject.Parse(HttpRspStr_Holdings)

                Dim MyAccountName As String
                MyAccountName = "QT" & "_" & AccountNum
                ' In the combined list only entries whose AccountName matches are marked, leaving
                ' other accounts' holdings alone.
                For Each C As Class_Holding In C_QT.AllAccountHoldingList_BK
                    If C.AccountName = MyAccountName Then C.NeedDelete = True
                Next
                For Each C As Class_Holding In MyAccount.AccountHoldingList
                    C.NeedDelete = True
                Next
                Dim i As Integer
                ' Every position builds a fresh Class_Holding; matching it against existing
                ' entries is left to PutHoldingIntoHoldingList.
                For i = 0 To AccountHoldingJson("positions").Count() - 1
                    Dim MyHolding As New Class_Holding
                    With MyHolding
                        .AccountName = "QT" & "_" & AccountNum
                        .Symbol = AccountHoldingJson("positions")(i)("symbol").ToString()
                        .SymbolId = AccountHoldingJson("positions")(i)("symbolId").ToString()
                        ' Suffixes .TO, .VN and .CN are stripped and mapped to CA, anything else
                        ' to US, then the exchange is prefixed: "ABC.TO" becomes "CA.ABC", and
                        ' "XYZ" becomes "US.XYZ".
                        If .Symbol.Length > 3 AndAlso .Symbol.Substring(.Symbol.Length - 3, 3) = ".TO" Then
                            .Symbol = .Symbol.Substring(0, .Symbol.Length - 3)
                            .ExChange = "CA"
                        ElseIf .Symbol.Length > 3 AndAlso .Symbol.Substring(.Symbol.Length - 3, 3) = ".VN" Then
                            .Symbol = .Symbol.Substring(0, .Symbol.Length - 3)
                            .ExChange = "CA"
                        ElseIf .Symbol.Length > 3 AndAlso .Symbol.Substring(.Symbol.Length - 3, 3) = ".CN" Then
                            .Symbol = .Symbol.Substring(0, .Symbol.Length - 3)
                            .ExChange = "CA"
                        Else
                            .ExChange = "US"
                        End If
                        .Symbol = .ExChange & "." & .Symbol

                        .TotalQty = AccountHoldingJson("positions")(i)("openQuantity").ToString()
                        .AvgCost = AccountHoldingJson("positions")(i)("averageEntryPrice").ToString()
                        .MKTPrice = AccountHoldingJson("positions")(i)("currentPrice").ToString()
                        ' For 10 shares at average 5 and price 6 with market value 60: PLPerShare
                        ' 1, BookValue 50, PLUnrealized 10, before FormatPrice; non-numeric text
                        ' makes CDbl throw into the Catch.
                        .PLPerShare = FormatPrice((CDbl(.MKTPrice) - CDbl(.AvgCost)).ToString)

                        .BookValue = FormatPrice((CDbl(.TotalQty) * CDbl(.AvgCost)))

                        .MKTValue = AccountHoldingJson("positions")(i)("currentMarketValue").ToString()
                        .PLUnrealized = FormatPrice((CDbl(.MKTValue) - CDbl(.BookValue)).ToString)

                    End With

                    PutHoldingIntoHoldingList(MyAccountName, MyAccount.AccountHoldingList, MyHolding)
                    PutHoldingIntoHoldingList(MyAccountName, C_QT.AllAccountHoldingList_BK, MyHolding)

                Next
                ' Removal runs backwards so RemoveAt does not shift indexes still to be visited.
                For i = MyAccount.AccountHoldingList.Count() - 1 To 0 Step -1
                    If MyAccount.AccountHoldingList(i).NeedDelete Then
                        MyAccount.AccountHoldingList.RemoveAt(i)
                    End If
                Next
                For i = C_QT.AllAccountHoldingList_BK.Count() - 1 To 0 Step -1
                    If C_QT.AllAccountHoldingList_BK(i).NeedDelete Then
                        C_QT.AllAccountHoldingList_BK.RemoveAt(i)
                    End If
                Next

                If MyAccount.HoldingScanned = False Then
                    MyAccount.HoldingScanned = True
                End If

                C_QT.SendAccountHoldingToTradingPlatForm(MyAccount)
                ' CheckingHolding is reset here after the send, and in the Catch if anything above
                ' throws.
                .CheckingHolding = False
            Catch ex As Exception
                .CheckingHolding = False
                iiii = 1
            End Try
        End With
    End Sub

End Module
