' Shuts the program down and writes the window layout to disk. ProgramClosing runs its save and
' disconnect sequence only when the start-up form is hidden, and it ends the process in every
' case. The disconnect steps follow a fixed order: market-data cancellations and exit messages go
' out first, then ProgramInClosing is raised, and only after the delay are the sockets closed.
' SaveFormAndControlSettings walks FormsCollection.Forms and builds one caret-delimited record per
' form. For the detail, chart-index, news and top-list forms it adds splitter and chart details,
' and then it hands over to SaveGridSettings.
Imports System.IO
Module ProgramClosing_C

    ''' <summary>
    ''' Stays False until ProgramClosing has sent its exit messages; it is raised just before the
    ''' delay that comes ahead of socket shutdown.
    ''' </summary>
    Public ProgramInClosing As Boolean

    Public Sub ProgramClosing()
        ' While the start-up form is still on screen, nothing is saved or cancelled, but the End
        ' statement below still terminates the process.
        If Not Frm_StartUp.Visible Then
            SaveFormAndControlSettings(DataDir_C & "\Setting\WindowSettings.txt")
            SaveUISettings()
            UserInfo.SaveUserInfoToFile()
            NewsProcess.SaveNews("CA")
            NewsProcess.SaveNews("US")
            NewsProcess.SaveNews("Important")

            ' Level 2 subscriptions are cancelled with one message per symbol, while level 1
            ' subscriptions are cancelled below in a single batched message.
            For Each xSecurity As SecurityClass In L2ReqSymbolList
                SendReqRTMsg_DC("CancelL2", xSecurity.Symbol)
            Next
            Dim xStrL1Item As String = ""
            For Each xSecurity As SecurityClass In L1ReqSymbolList
                ' Each symbol gets a leading comma, so symbols A and B produce ",A,B"; an empty
                ' list sends an empty string.
                xStrL1Item &= "," & xSecurity.Symbol
            Next
            SendReqRTMsg_DC("CancelL1", xStrL1Item)
            SendRTMsgToServer_DC("IBLoggedOut")
            SendRTMsgToServer_DC("Exit")
            ' Set after the exit messages and before the sockets are torn down, so any code that
            ' checks it during the wait already sees the program as closing.
            ProgramInClosing = True
            Delay(1000)
            DataSocket_RT.DoExit = True
            DataSocket_RT.CloseSockets()
            Socket_Server.CloseAllSockets()

            SaveAccountsInfo()
            SaveAutoTradeListToFile_C()
            SaveMyAlertListToFile_C()
        End If
        End

    End Sub
    Public Sub SaveAccountsInfo()


    End Sub
    ''' <summary>
    ''' Overwrites FileName with a header line and then one line per form in FormsCollection.Forms.
    ''' Fields are joined by SepCaret4 ("^^^^") and follow the header's column order.
    ''' </summary>
    Public Sub SaveFormAndControlSettings(ByVal FileName As String)


        Dim thisForm As System.Windows.Forms.Form
        Dim thisCtrl As Control
        Dim tem_Str As String
        Dim tem_Visible As String = "T"
        Dim tem_SeperateWindow As String = ""
        Dim tem_SplitDistance As String = ""
        Dim tem_Symbol As String = ""
        Dim tem_BarSize As String = ""
        Dim tem_ChartNum As String = ""
        ' Passing False for append overwrites any existing file instead of adding to it.
        Dim myFile As New System.IO.StreamWriter(FileName, False)

        tem_Str = "ControlName^^^^Type^^^^Left^^^^Top^^^^Width^^^^Height^^^^Symbol^^^^BarSize^^^^Visible^^^^Checked^^^^WindowState^^^^SeperateWindow^^^^SplitDistance^^^^ChartNum"

        myFile.WriteLine(tem_Str)

        ' The per-form fields are reset at the start of each pass so that values from one form
        ' never carry into the next record; Symbol defaults to a blank and BarSize to D.
        For Each thisForm In FormsCollection.Forms
            tem_Symbol = " "
            tem_BarSize = "D"
            tem_Visible = thisForm.Visible.ToString
            tem_SeperateWindow = ""
            tem_SplitDistance = ""
            tem_ChartNum = ""
            ' The match ignores case. The window index must follow the first underscore:
            ' FormDetailGroup_3 splits to "FormDetailGroup" and "3", which selects
            ' CtrlDetailWindow(3), and the index must lie between 0 and 9.
            If InStr(thisForm.Name, "FormDetailGroup", CompareMethod.Text) > 0 Then
                Dim tempp As String() = Split(thisForm.Name, "_")
                Dim I As Integer = tempp(1)
                tem_Symbol = CtrlDetailWindow(I).Cmb_Symbol.Text.ToUpper
                ' Bar sizes of all candle charts are joined with "/", so charts at D and 5 give
                ' "D/5".
                For J As Integer = 0 To CtrlDetailWindow(I).CandleChart.Count - 1
                    If J = 0 Then
                        tem_BarSize = CtrlDetailWindow(I).CandleChart(J).BarSize
                    Else
                        tem_BarSize = tem_BarSize & "/" & CtrlDetailWindow(I).CandleChart(J).BarSize

                    End If
                Next
                tem_BarSize = tem_BarSize
                With CtrlDetailWindow(I)
                    ' Nine splitter distances are written in this fixed order, and any reader of
                    ' the file has to split on "/" and take them in the same order.
                    tem_SplitDistance = .SplitContainer_Account.SplitterDistance.ToString & "/" & .SplitContainer_Chart.SplitterDistance.ToString & "/" & .SplitContainer_ChartAndL2.SplitterDistance.ToString & "/" & .SplitContainer_ChartAndNews.SplitterDistance.ToString & "/" & CtrlDetailWindow(I).SplitContainer_Chart_1_2.SplitterDistance.ToString & "/" & CtrlDetailWindow(I).SplitContainer_Chart_3_4.SplitterDistance.ToString & "/" & CtrlDetailWindow(I).SplitContainer_Level2_TradesAccount.SplitterDistance.ToString & "/" & CtrlDetailWindow(I).SplitContainer_SecInfoAndL2.SplitterDistance.ToString & "/" & CtrlDetailWindow(I).SplitContainer_Trades_Account.SplitterDistance.ToString
                End With
                tem_ChartNum = CtrlDetailWindow(I).ChartNum.ToString

            End If

            If thisForm.Name = "FrmChartIndex" Then
                tem_Symbol = ChartIndex_1(0).Symbol.ToUpper
                tem_BarSize = ChartIndex_1(0).BarSize
                ' Joins User.ChartIndexNum entries. ChartIndex_1 has eight slots (0 to 7), so
                ' ChartIndexNum must not exceed 8; with a value of 1 only slot 0 is written.
                For J As Integer = 1 To User.ChartIndexNum - 1
                    tem_Symbol = tem_Symbol & "/" & ChartIndex_1(J).Symbol
                    tem_BarSize = tem_BarSize & "/" & ChartIndex_1(J).BarSize
                Next
            End If

            If thisForm.Name = "FrmNews" Then
                With Panel_News
                    ' Four news splitter distances, joined with "/" in this order.
                    tem_SplitDistance = .SplitContainer_NewsList.SplitterDistance.ToString & "/" & .SplitContainer_NewsCA_NewsUS.SplitterDistance.ToString & "/" & .SplitContainer_ImPortant_ChangeNewSymbol.SplitterDistance.ToString & "/" & .SplitContainer_Sedar_CA_US.SplitterDistance.ToString
                End With
            End If

            If thisForm.Name = "FrmTopList" Then
                With Panel_TopList
                    ' Seven top-list splitter distances: the five numbered containers first, then
                    ' the two AH containers.
                    tem_SplitDistance = .SplitContainer1.SplitterDistance.ToString & "/" & .SplitContainer2.SplitterDistance.ToString & "/" & .SplitContainer3.SplitterDistance.ToString & "/" &
                                        .SplitContainer4.SplitterDistance.ToString & "/" & .SplitContainer5.SplitterDistance.ToString & "/" & .SplitContainer_AH_1.SplitterDistance.ToString & "/" & .SplitContainer_AH_2.SplitterDistance.ToString
                End With
            End If

            ' A blank replaces a missing or empty symbol so that the Symbol column is never empty
            ' between separators.
            If tem_Symbol Is Nothing Then
                tem_Symbol = " "
            ElseIf tem_Symbol.Length = 0 Then
                tem_Symbol = " "
            Else

            End If

            ' Commas are stripped out of the symbol text.
            If InStr(tem_Symbol, ",", CompareMethod.Binary) > 0 Then
                tem_Symbol = tem_Symbol.Replace(",", "")
            End If
            If tem_BarSize.Length = 0 Then tem_BarSize = " "

            tem_Visible = thisForm.Visible.ToString

            With thisForm
                ' The fourteen fields follow the header order. Checked is always written as the
                ' literal False, and the SeperateWindow column receives tem_Visible, which is the
                ' form's Visible text.
                tem_Str = .Name & SepCaret4 & "Form" & SepCaret4 & .Left & SepCaret4 & .Top & SepCaret4 & .Width & SepCaret4 & .Height & SepCaret4 & tem_Symbol & SepCaret4 & tem_BarSize & SepCaret4 & .Visible & SepCaret4 & "False" & SepCaret4 & .WindowState & SepCaret4 & tem_Visible & SepCaret4 & tem_SplitDistance & SepCaret4 & tem_ChartNum
            End With

            myFile.WriteLine(tem_Str)

        Next

        myFile.Flush()
        myFile.Close()
        ' Runs only after the writer is closed, so the window file is complete before the grid
        ' settings are saved.
        SaveGridSettings()

    End Sub
End Module
