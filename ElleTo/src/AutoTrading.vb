Imports System.IO

''' <summary>
''' Auto orders: orders that are sent (OrderProcess.PlaceOrder) once their open condition, a script
''' checked on every quote, turns True. They are kept in AutoTrade\AutoTrade.txt, one line each.
''' </summary>
Module AutoTrading
    Public AutoTradeList As New List(Of Class_Order)

    ''' <summary>
    ''' Called from L1_C.ProcessL1Msg for a security that has auto orders; each order of that symbol
    ''' not yet sent has its condition checked against the new quote.
    ''' </summary>
    Public Sub ChkAutoTradeOrderConditionList(ByRef mSecurity As SecurityClass)
        Dim ConditionResult As String
        Try
            For Each AutoOrder As Class_Order In AutoTradeList
                With AutoOrder
                    If .Symbol = mSecurity.Symbol And .Submitted = False Then
                        ConditionResult = ChkScriptAlertCondition(mSecurity, .OrderOpenCondition, .ScriptType)
                        ChkAutoTradeOrderCondition(AutoOrder, mSecurity, ConditionResult, "Exist")
                    End If
                End With
            Next
        Catch ex As Exception
            iiii = 1
        End Try
    End Sub

    ''' <summary>
    ''' A result holding "True" (any case) sends the order once. AddType is "New" for an order just
    ''' added and "Exist" for a listed one. A sent order is shown as submitted and saved.
    ''' </summary>
    Public Sub ChkAutoTradeOrderCondition(ByRef AutoOrder As Class_Order, ByRef mSecurity As SecurityClass, ByVal ConditionResult As String, ByVal AddType As String)
        With AutoOrder
            If .Submitted Then Exit Sub
            If InStr(ConditionResult, "True", CompareMethod.Text) <= 0 Then Exit Sub
            .OrderOpenConditionTriggered = True
            .PlaceType = "New"
            PlaceOrder(AutoOrder, "New")
            If .Submitted Then
                Dim SentOrder As Class_Order = AutoOrder
                MainForm_ATM.BeginInvoke(New MethodInvoker(Sub() MainForm_ATM.UI_ModifyAutoOrderInDgv(SentOrder, SentOrder.OrderIdAtom)))
                SaveAutoTradeListToFile_C()
            End If
        End With
    End Sub

    ''' <summary>
    ''' Line breaks in a condition become "^^" so that each order stays on one line.
    ''' </summary>
    Public Sub SaveAutoTradeListToFile_C()
        Dim FileName As String = DataDir_C & "\AutoTrade\AutoTrade.txt"
        Dim sw As New StreamWriter(FileName, False)
        For Each AutoOrder As Class_Order In AutoTradeList
            With AutoOrder
                sw.WriteLine(String.Join(SepPipe, { .OrderIdAtom, .AccountName, .Symbol, .ExChange, .SubExChange, .OrderAction, .OrderType, .Duration,
                    .OrderPrice, .QtyOrder, .QtyRemain, .OrderSubmitTime, .Submitted.ToString, .CheckCrossTrade.ToString,
                    Replace(.OrderOpenCondition, vbCrLf, "^^"), .ScriptType, .Reason}))
            End With
        Next
        sw.Close()
    End Sub

    ''' <summary>
    ''' Runs when the server has sent the alert lists (AlertListsSent). The list and its grid are
    ''' filled again from the file; an order whose condition is "Invalid" is dropped. Market data is
    ''' asked for each symbol, and fundamentals for those that lack them.
    ''' </summary>
    Public Sub LoadAutoTradeListFromFile_C()
        Dim FileName As String = DataDir_C & "\AutoTrade\AutoTrade.txt"
        Dim FDSymbols As String = ""
        Try
            If User.CanAutoTrade <> "T" Then Exit Sub
            AutoTradeList.Clear()
            MainForm_ATM.Panel_AutoTrade.Dgv_AutoOrders.Rows.Clear()
            If Not File.Exists(FileName) Then Exit Sub

            For Each LineStr As String In File.ReadAllLines(FileName)
                Dim Fld() As String = Split(LineStr, SepPipe)
                If Fld.Length < 17 Then Continue For
                Dim AutoOrder As New Class_Order
                With AutoOrder
                    .IsAutoOrder = True
                    .OrderIdAtom = Fld(0) : .AccountName = Fld(1) : .Symbol = Fld(2) : .ExChange = Fld(3) : .SubExChange = Fld(4)
                    .OrderAction = Fld(5) : .OrderType = Fld(6) : .Duration = Fld(7) : .OrderPrice = Fld(8) : .QtyOrder = Fld(9)
                    .QtyRemain = Fld(10) : .OrderSubmitTime = Fld(11) : .Submitted = CBool(Fld(12)) : .CheckCrossTrade = CBool(Fld(13))
                    .OrderOpenCondition = Replace(Fld(14), "^^", vbCrLf) : .ScriptType = Fld(15) : .Reason = Fld(16)

                    Dim mSecurity As SecurityClass = GetSecurityFromSymbol(.Symbol, False)
                    If mSecurity Is Nothing Then Continue For
                    Dim ConditionResult As String = ChkScriptAlertCondition(mSecurity, .OrderOpenCondition, .ScriptType)
                    If InStr(ConditionResult, "Invalid", CompareMethod.Text) > 0 Then Continue For

                    mSecurity.HasAutoOrder = True
                    AutoTradeList.Add(AutoOrder)
                    MainForm_ATM.UI_AddAutoOrderToDgv(AutoOrder)
                    TryReqL1Data(.Symbol, mSecurity, MainForm_ATM.Panel_AutoTrade.Dgv_AutoOrders.Tag.ToString)
                    If Not mSecurity.Got_FD_Info Then
                        If FDSymbols.Length = 0 Then FDSymbols = .Symbol Else FDSymbols = FDSymbols & "/" & .Symbol
                    End If
                    ' As with my alerts, a loaded order is checked at once only when prices are in.
                    If mSecurity.Got_P_Info Then ChkAutoTradeOrderCondition(AutoOrder, mSecurity, ConditionResult, "New")
                End With
            Next
            If FDSymbols.Length > 0 Then SendFDReqToServer_DC(FDSymbols)
        Catch ex As Exception
            iiii = 1
        End Try
    End Sub
End Module
