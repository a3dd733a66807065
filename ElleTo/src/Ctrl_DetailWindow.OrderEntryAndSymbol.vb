' Handles order entry, the holdings, orders and news grids, and symbol switching for the detail
' control. Grid clicks store the clicked grid, row and column in shared fields (DgvCurrent,
' RowClicked, ColClicked, Row_MouseCurrent), and the context-menu handlers read those fields, so a
' menu item acts on the row last clicked. The Buy and Sell buttons read the entry boxes, build a
' Class_Order and pass it to OrderProcess. The cancel-all buttons pass a selector order to
' OrderProcess.CancelOrdersL2. Typed, selected or dropped symbols are looked up through
' PublicVar_C and shown with ShowSecurityInfo, while other handlers switch panes and layouts, and
' a timer can feed simulated trade messages to L1_C.
Imports System.ComponentModel
Imports System.Runtime.CompilerServices
Imports System.Windows.Forms.VisualStyles.VisualStyleElement.DatePicker
Imports ElleTo.AtomEnums


Partial Public Class Ctrl_DetailWindow
    Inherits UserControl


    ''' <summary>
    ''' Colours the profit/loss cells by sign. The text is stripped of "$" and "," and read with
    ''' Val, so "$1,234.50" becomes 1234.5 (green) and "-$12" becomes -12 (red). Both cells of the
    ''' row are recoloured on every formatting call for that row.
    ''' </summary>
    Private Sub DgvHolding_CellFormatting(sender As Object, e As DataGridViewCellFormattingEventArgs)

        Dim MyPL_string, MyPLPerShare_string As String
        Dim MyValue As Single

        MyPL_string = DgvHolding.Rows(e.RowIndex).Cells("ColPL").Value.ToString
        MyPL_string = MyPL_string.Replace("$", "").Replace(",", "")

        MyValue = Val(MyPL_string)


        ' A P/L of exactly zero keeps whatever colour the cell already had.
        If MyValue > 0.0 Then
            DgvHolding.Rows(e.RowIndex).Cells("ColPL").Style.ForeColor = System.Drawing.Color.Green

        ElseIf MyValue < 0.0 Then
            DgvHolding.Rows(e.RowIndex).Cells("ColPL").Style.ForeColor = System.Drawing.Color.Red
        End If


        MyPLPerShare_string = DgvHolding.Rows(e.RowIndex).Cells("ColPLPerShare").Value.ToString
        MyPLPerShare_string = MyPLPerShare_string.Replace("$", "").Replace(",", "")


        MyValue = Val(MyPLPerShare_string)

        ' Unlike ColPL, a per-share value of zero falls into the Else branch and turns red.
        If MyValue > 0.0 Then
            DgvHolding.Rows(e.RowIndex).Cells("ColPLPerShare").Style.ForeColor = System.Drawing.Color.Green
        Else
            DgvHolding.Rows(e.RowIndex).Cells("ColPLPerShare").Style.ForeColor = System.Drawing.Color.Red
        End If

        ' Copying the normal colours into the selection colours keeps a selected cell from
        ' switching to the highlight colours, so its green or red stays visible.
        e.CellStyle.SelectionForeColor = e.CellStyle.ForeColor
        e.CellStyle.SelectionBackColor = e.CellStyle.BackColor

    End Sub


    ''' <summary>
    ''' Acts on Row_MouseCurrent in DgvCurrent, which the grid MouseClick handlers set before they
    ''' show the context menu. The control's Left and Top are passed along with the row.
    ''' </summary>
    Private Sub ToolStripMenuModify_Click(sender As Object, e As EventArgs) Handles ToolStripMenuModify.Click


        OrderProcess.ModifyCurrentRowOrder(DgvCurrent, Row_MouseCurrent, Me.Left, Me.Top)

    End Sub

    Private Sub ToolStripMenuCancel_Click(sender As Object, e As EventArgs) Handles ToolStripMenuCancel.Click

        OrderProcess.CancelCurrentRowOrder(DgvCurrent, Row_MouseCurrent)

    End Sub



    ''' <summary>
    ''' RowClicked comes from the last click's HitTest, which gives -1 outside any row, so both
    ''' bounds are checked against the grid's current row count before the row is read. The entry
    ''' window position is offset by 200 pixels.
    ''' </summary>
    Private Sub ToolStripMenuBuy_Click(sender As Object, e As EventArgs) Handles ToolStripMenuBuy.Click

        If RowClicked >= 0 AndAlso RowClicked <= DgvCurrent.Rows.Count - 1 Then

            OrderProcess.GetNewOrderInfo("Buy", DgvCurrent.Rows(RowClicked), Me.Left + 200, Me.Top + 200)

        End If
    End Sub


    ''' <summary>
    ''' Makes the same two checks as the Buy item, nested.
    ''' </summary>
    Private Sub ToolStripMenuSell_Click(sender As Object, e As EventArgs) Handles ToolStripMenuSell.Click

        If RowClicked >= 0 Then

            If RowClicked <= DgvCurrent.Rows.Count - 1 Then
                OrderProcess.GetNewOrderInfo("Sell", DgvCurrent.Rows(RowClicked), Me.Left + 200, Me.Top + 200)
            End If
        End If
    End Sub


    ''' <summary>
    ''' Shared by the limit and stop price boxes, and the apostrophe and percent keys also pass. A
    ''' second "." is refused only when the box already holds one, so "12.5" accepts further digits
    ''' but not another dot.
    ''' </summary>
    Private Sub txtLMTPrice_KeyPress(sender As Object, e As KeyPressEventArgs) Handles Txt_OrderPrice.KeyPress, Txt_StopPrice.KeyPress

        '只能输入数字,小数点，退格键

        If Char.IsDigit(e.KeyChar) Or e.KeyChar = "." Or e.KeyChar = ControlChars.Back Or e.KeyChar = "'" Or e.KeyChar = "%" Then

            If e.KeyChar = "." And InStr(DirectCast(sender, TextBox).Text, ".") > 0 Then
                e.Handled = True


            Else
                e.Handled = False

            End If

        Else
            e.Handled = True

        End If

    End Sub

    ''' <summary>
    ''' Commas are accepted so a quantity like "12,500" can be typed. ProcessPlaceOrder strips them
    ''' again, and apostrophe and percent also pass.
    ''' </summary>
    Private Sub txtShares_KeyPress(sender As Object, e As KeyPressEventArgs) Handles Txt_OrderQty.KeyPress

        '只能输入数字,退格键
        If Char.IsDigit(e.KeyChar) Or e.KeyChar = ControlChars.Back Or e.KeyChar = "'" Or e.KeyChar = "%" Or e.KeyChar = "," Then

            e.Handled = False

        Else
            e.Handled = True

        End If

    End Sub

    Private Sub txtShares_TextChanged(sender As Object, e As EventArgs) Handles Txt_OrderQty.TextChanged

    End Sub

    Private Sub txtLMTPrice_TextChanged(sender As Object, e As EventArgs) Handles Txt_OrderPrice.TextChanged

    End Sub

    ''' <summary>
    ''' Builds a Class_Order from the entry controls and submits it. The price is checked first,
    ''' then, for dollar amounts, the amount and a non-zero price. Any failure shows a message and
    ''' returns before the order is recorded or sent.
    ''' </summary>
    Private Sub ProcessPlaceOrder(OrderAction As String)

        Dim MyOrder As New Class_Order
        Dim MySecurity As SecurityClass
        Dim NewOrderPrice As String
        Dim MyPrice As Single
        Dim MyExp As System.Exception


        ' Removing "$" and "," lets "$1,234.50" parse as 1234.5. The order carries this cleaned
        ' text, not MyPrice.
        NewOrderPrice = Replace(Txt_OrderPrice.Text.Trim, "$", "")
        NewOrderPrice = Replace(NewOrderPrice, ",", "")

        Try
            MyPrice = CSng(NewOrderPrice)

        Catch MyExp


            ShowMsgHandler.ShowErrorMsg("Price must be a number!")

            Exit Sub
        End Try


        With MyOrder

            .AccountName = Cmb_Account.Text
            .Symbol = Cmb_Symbol.Text.Trim

            ' The looked-up security's exchange and sub-exchange are copied onto the order.
            MySecurity = PublicVar_C.GetSecurityFromSymbol(.Symbol, False)
            .ExChange = MySecurity.ExChange
            .SubExChange = MySecurity.SubExChange

            .OrderType = Cmb_OrderType.Text
            .OrderPrice = NewOrderPrice

            ' In dollar mode the typed amount becomes a share count, so 5,000 dollars at a price
            ' of 2.5 gives 2000 shares. CLng rounds a fractional result, so 1000 at a price of 3
            ' gives 333. A price of zero or below is refused.
            If Cmb_OrderQtyUnit.Text.ToUpper = "DOLLARS" Then

                If MyPrice > 0 Then
                    Try
                        .QtyOrder = CLng(CLng(Txt_OrderQty.Text.Trim.Replace(",", "").Replace("$", "")) / MyPrice)
                    Catch MyExp
                        ShowMsgHandler.ShowErrorMsg("Amount must be a number!")
                        Exit Sub
                    End Try

                Else
                    ShowMsgHandler.ShowErrorMsg("Price cannot be zero!")
                    Exit Sub
                End If
            Else
                ' In share mode only commas are removed, and the text is stored without a numeric
                ' check here.
                .QtyOrder = Replace(Txt_OrderQty.Text.Trim, ",", "")
            End If

            .Duration = Cmb_OrderDuration.Text

            .OrderAction = OrderAction
            ' The submit time has millisecond precision and also serves as the local order id, "M"
            ' followed by the 17-digit timestamp.
            .OrderSubmitTime = Now.ToString("yyyyMMddHHmmssfff")
            .OrderIdAtom = "M" & .OrderSubmitTime
            .CheckCrossTrade = Chk_BlockCrossTrade.Checked

        End With

        ' The order is added to NewOrderList under its id before PlaceOrder is called, so it is
        ' already listed while the placement runs.
        OrderProcess.NewOrderList.Add(MyOrder, MyOrder.OrderIdAtom)


        OrderProcess.PlaceOrder(MyOrder, "New")
        ' Block-cross-trade is checked again after each order, so clearing the box applies to a
        ' single order only.
        If Chk_BlockCrossTrade.Checked = False Then
            Chk_BlockCrossTrade.Checked = True
        End If


    End Sub


    ''' <summary>
    ''' Builds a selector order rather than a real one. Account and symbol come from the entry boxes
    ''' and go to CancelOrdersL2 together with the cancel type.
    ''' </summary>
    Private Sub ProcessCancelOrder(CancelType As String)

        Dim MyOrder As New Class_Order
        Dim MySecurity As SecurityClass

        With MyOrder
            .AccountName = Cmb_Account.Text
            .Symbol = Cmb_Symbol.Text.Trim

            MySecurity = PublicVar_C.GetSecurityFromSymbol(.Symbol, False)
            .SubExChange = MySecurity.SubExChange


            ' The cancel type is the order type CancelOrdersL2 selects on. Only SubExChange is
            ' copied from the security.
            .OrderType = CancelType
            .OrderStatus = ""
        End With


        OrderProcess.CancelOrdersL2(MyOrder)


    End Sub


    ''' <summary>
    ''' The Buy and Sell buttons differ only in the action string passed to ProcessPlaceOrder.
    ''' </summary>
    Private Sub btn_Buy_Click(sender As Object, e As EventArgs) Handles Btn_Buy.Click

        ProcessPlaceOrder("Buy")
    End Sub

    Private Sub btn_Sell_Click(sender As Object, e As EventArgs) Handles Btn_Sell.Click

        ProcessPlaceOrder("Sell")
    End Sub

    Private Sub BtnCancelAllBuy_Click(sender As Object, e As EventArgs) Handles Btn_CancelAllBuy.Click
        ProcessCancelOrder("CancelAllBuy")

    End Sub

    Private Sub BtnCancelAllSell_Click(sender As Object, e As EventArgs) Handles BtnCancelAllSell.Click
        ProcessCancelOrder("CancelAllSell")

    End Sub


    Private Sub ContextMenuHoldings_Opening(sender As Object, e As CancelEventArgs) Handles CxtMenuHoldings.Opening

    End Sub

    ''' <summary>
    ''' Shows the main form's auto-trade panel, docks it to fill its container, brings it to the
    ''' front and copies the current symbol into its symbol box. Setting the local to Nothing only
    ''' drops this reference.
    ''' </summary>
    Private Sub Btn_AutoTrade_Click(sender As Object, e As EventArgs) Handles Btn_AutoTrade.Click
        Dim MainForm As FrmMain
        MainForm = PublicVar_C.MainForm_ATM

        If MainForm.Panel_AutoTrade.Visible = False Then
            MainForm.Panel_AutoTrade.Visible = True
        End If

        MainForm.Panel_AutoTrade.Dock = DockStyle.Fill
        MainForm.Panel_AutoTrade.BringToFront()


        MainForm.Panel_AutoTrade.TxtSymbol_AutoOrder.Text = MySymbol
        MainForm = Nothing
    End Sub

    Private Sub BtnRefreshAccount_Click(sender As Object, e As EventArgs) Handles Btn_RefreshAccount.Click
        Dim MyAccountName As String

        MyAccountName = Cmb_Account.Text.Trim
        Account.RefreshAccount(MyAccountName)

    End Sub


    Private Sub WebSecInfo_DocumentCompleted_1(sender As Object, e As WebBrowserDocumentCompletedEventArgs)

        If InStr(e.Url.ToString, "www.stockwatch.com/News/Search.aspx?wire=0&symbolchanges=Y&symbol=") Then

        Else

        End If


    End Sub


    ''' <summary>
    ''' HideL2 records the pane state. Collapsing and hiding Panel2 lets Panel1 fill the split
    ''' container, and the button text shows the direction the next click moves it.
    ''' </summary>
    Private Sub BtnShowOrHideL2_Click(sender As Object, e As EventArgs) Handles BtnShowOrHideL2.Click

        With SplitContainer_ChartAndL2

            If HideL2 = False Then

                HideL2 = True
                .Panel2Collapsed = True
                .Panel2.Hide()
                BtnShowOrHideL2.Text = "<"

            Else

                HideL2 = False
                .Panel2Collapsed = False
                .Panel2.Show()
                BtnShowOrHideL2.Text = ">"

            End If

        End With

    End Sub


    ''' <summary>
    ''' Starts or stops the simulated trade feed, but only for one user name and one symbol.
    ''' Starting seeds LastPrice at 57 so that the random prices have a base.
    ''' </summary>
    Private Sub BtnTestTInfo_Click(sender As Object, e As EventArgs) Handles BtnTestTInfo.Click

        If PublicVar_C.User.UserName = "testuser01" Then

            If MySymbol = "CA.TD" Then

                If TestEnable = False Then

                    MySecurity.LastPrice = 57
                    TestEnable = True
                    BtnTestTInfo.Text = "Stop"
                    If TimerTInfoTest.Enabled = False Then

                        TimerTInfoTest.Enabled = True
                    End If

                Else
                    TestEnable = False
                    BtnTestTInfo.Text = "Go"
                    If TimerTInfoTest.Enabled = True Then

                        TimerTInfoTest.Enabled = False
                    End If


                End If
            End If
        End If

    End Sub


    ''' <summary>
    ''' Each tick builds one trade message around LastPrice. Next(-10, 10) gives -10 to 9, so with a
    ''' LastPrice of 57 the price falls between 51.3 and 62.13 and the change between -5.7 and 5.13.
    ''' LastPrice itself is not changed here.
    ''' </summary>
    Private Sub TimerTInfoTest_Tick(sender As Object, e As EventArgs) Handles TimerTInfoTest.Tick

        Dim MyTinfo As String
        Dim MyPrice, MyChange As Single
        Dim MyQty As Long
        Dim L1Timestamp As String

        With MySecurity

            MyPrice = .LastPrice * (1 + MyRndTest.Next(-10, 10) / 100)
            MyChange = MyPrice - .LastPrice
        End With

        MyQty = MyRndTest.Next(1, 3000)

        L1Timestamp = Now.ToString("yyyyMMdd HH:mm:ss")

        ' Fields are joined with the SepComma separator, and the trailing fields are the same for every
        ' simulated trade.
        MyTinfo = "T" & SepComma & "TD.TO" & SepComma & "Q" & SepComma & MyPrice & SepComma &
            MyChange & SepComma & MyQty & SepComma &
            L1Timestamp & SepComma & "0,0,2,1,0,Q,K"

        ' Hands the built text to L1_C.ProcessL1Msg.
        L1_C.ProcessL1Msg(MyTinfo)

        ' Next(2, 10) gives 2 to 9, so the next tick comes after 20 to 90 milliseconds.
        TimerTInfoTest.Interval = MyRndTest.Next(2, 10) * 10

    End Sub


    ''' <summary>
    ''' Stores the clicked grid, row and column in the shared fields that the context-menu handlers
    ''' read later. A click outside any row stops after storing them. Otherwise the row's account is
    ''' put in the account box.
    ''' </summary>
    Private Sub DgvHolding_MouseClick(sender As Object, e As MouseEventArgs) Handles DgvHolding.MouseClick

        Dim MyAccount As String
        Dim MyColumn As DataGridViewColumn


        DgvCurrent = sender
        RowClicked = DgvCurrent.HitTest(e.Location.X, e.Location.Y).RowIndex
        ColClicked = DgvCurrent.HitTest(e.Location.X, e.Location.Y).ColumnIndex


        If RowClicked < 0 Then

            Exit Sub

        End If

        Row_MouseCurrent = DgvCurrent.Rows(RowClicked)
        MyAccount = Row_MouseCurrent.Cells("ColAccountName").Value.ToString
        Me.Cmb_Account.Text = MyAccount

        ' Right-click opens the holdings menu. A left click on the "Quantity" column copies the
        ' quantity into the order box, so 12500 becomes "12,500", and sets the unit to Shares. A
        ' left click on "AvgCost" copies that value into the price box.
        If e.Button = MouseButtons.Right Then

            CxtMenuHoldings.Show(DgvCurrent, e.Location)
            Exit Sub

        ElseIf e.Button = MouseButtons.Left AndAlso ColClicked >= 0 Then

            MyColumn = DgvCurrent.Columns(ColClicked)

            If MyColumn.HeaderText.Trim = "Quantity" Then

                Me.Cmb_OrderQtyUnit.Text = "Shares"
                Me.Txt_OrderQty.Text = Format(CLng(Row_MouseCurrent.Cells("ColQty").Value.ToString), "##,###")

            ElseIf MyColumn.HeaderText.Trim = "AvgCost" Then

                Me.Txt_OrderPrice.Text = Row_MouseCurrent.Cells(ColClicked).Value.ToString

            End If

        End If

    End Sub


    Private Sub DgvHolding_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles DgvHolding.CellContentClick

    End Sub

    Private Sub TabNewsAndOthers_Paint(sender As Object, e As PaintEventArgs) Handles TabNewsAndOthers.Paint

    End Sub

    Private Sub LblHoldings_MouseEnter(sender As Object, e As EventArgs)

        If SplitContainer_Trades_Account.Panel2Collapsed = True Then
            SplitContainer_Trades_Account.Panel2Collapsed = False

        End If

    End Sub

    Private Sub LblOrders_MouseEnter(sender As Object, e As EventArgs)

        If SplitContainer_Trades_Account.Panel2Collapsed = True Then
            SplitContainer_Trades_Account.Panel2Collapsed = False

        End If
    End Sub

    ''' <summary>
    ''' Column 2 holds the news sequence and column 3 the link. A middle click opens a non-empty
    ''' link through explorer.exe. A left click requests the content, passing this control's name
    ''' and the first two characters of the symbol, so "US.ABC" gives "US". The symbol needs at
    ''' least two characters.
    ''' </summary>
    Private Sub DgvRecentNewsList_CellMouseClick(sender As Object, e As DataGridViewCellMouseEventArgs) Handles DgvRecentNewsList.CellMouseClick

        Dim MyNewsSeq, MyNewsLink, MySymbolLeading2Words As String
        Dim MyControlName As String

        MyControlName = Me.Name.ToString()


        If e.RowIndex >= 0 Then

            MyNewsSeq = DgvRecentNewsList.Item(2, e.RowIndex).Value.ToString
            MyNewsLink = DgvRecentNewsList.Item(3, e.RowIndex).Value.ToString

            MySymbolLeading2Words = MySecurity.Symbol.Substring(0, 2)

            If e.Button = MouseButtons.Middle AndAlso MyNewsLink.Length > 0 Then

                System.Diagnostics.Process.Start("explorer.exe", MyNewsLink)


            ElseIf e.Button = MouseButtons.Left Then

                NewsProcess.ReqNewsContent(MyControlName, MyNewsSeq, MyNewsLink, MySymbolLeading2Words)


            End If
        End If


    End Sub

    Private Sub DgvRecentNewsList_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles DgvRecentNewsList.CellContentClick

    End Sub


    Private Sub LblSectorServer_Click(sender As Object, e As EventArgs)

    End Sub

    ''' <summary>
    ''' Inserts the string at the top of the combo list unless an entry already matches it ignoring
    ''' case, so "us.abc" is not added when "US.ABC" is listed. Each item is read as a String, so
    ''' the list must hold only strings.
    ''' </summary>
    Private Sub AddStrToCmbList(Str_ToAdd As String, ByRef Ctrl_Cmb As ComboBox)
        Dim SymbolInList As String
        Dim Included As Boolean

        For Each SymbolInList In Ctrl_Cmb.Items

            If SymbolInList.ToUpper = Str_ToAdd.ToUpper Then

                Included = True
                Exit For

            End If

        Next

        If Included = False Then

            Ctrl_Cmb.Items.Insert(0, Str_ToAdd)

        End If

    End Sub


    ''' <summary>
    ''' Makes the same case-insensitive check and top insert for a toolbar combo box.
    ''' </summary>
    Private Sub AddStrToTSCmbList(Str_ToAdd As String, ByRef Ctrl_Cmb As ToolStripComboBox)
        Dim SymbolInList As String
        Dim Included As Boolean

        For Each SymbolInList In Ctrl_Cmb.Items

            If SymbolInList.ToUpper = Str_ToAdd.ToUpper Then

                Included = True
                Exit For

            End If

        Next

        If Included = False Then

            Ctrl_Cmb.Items.Insert(0, Str_ToAdd)

        End If

    End Sub

    ''' <summary>
    ''' Shared by the all-orders and open-orders grids. The account column is found by name through
    ''' SharedFunctions.Get_ColumnNum, and a click on ColQtyOrder copies the formatted quantity and
    ''' sets the unit to Shares.
    ''' </summary>
    Private Sub DgvOrdersOpen_MouseClick(sender As Object, e As MouseEventArgs) Handles DgvOrdersAll.MouseClick, DgvOrdersOpen.MouseClick

        Dim MyAccount As String
        Dim ColNum As Integer

        DgvCurrent = sender
        RowClicked = DgvCurrent.HitTest(e.Location.X, e.Location.Y).RowIndex
        ColNum = DgvCurrent.HitTest(e.Location.X, e.Location.Y).ColumnIndex


        If RowClicked < 0 Then

            Exit Sub

        Else

            Row_MouseCurrent = DgvCurrent.Rows(RowClicked)
            MyAccount = Row_MouseCurrent.Cells(SharedFunctions.Get_ColumnNum("AccountName", DgvCurrent)).Value.ToString
            Me.Cmb_Account.Text = MyAccount

            If ColNum >= 0 AndAlso DgvCurrent.Columns(ColNum).Name = "ColQtyOrder" Then
                Me.Cmb_OrderQtyUnit.Text = "Shares"
                Me.Txt_OrderQty.Text = Format(CLng(Row_MouseCurrent.Cells("ColQtyOrder").Value.ToString), "##,###")
            End If

        End If

        ' The quantity copy above runs for any mouse button. A left click on the ColModify or
        ' ColCancel column acts on the order at once, without the menu.
        If e.Button = MouseButtons.Right Then

            CxtMenuOrderStatus.Show(DgvCurrent, e.Location)

        ElseIf e.Button = MouseButtons.Left AndAlso ColNum >= 0 Then

            If DgvCurrent.Columns(ColNum).Name = "ColModify" Then

                OrderProcess.ModifyCurrentRowOrder(DgvCurrent, Row_MouseCurrent, Me.Left, Me.Top)

            ElseIf DgvCurrent.Columns(ColNum).Name = "ColCancel" Then

                OrderProcess.CancelCurrentRowOrder(DgvCurrent, Row_MouseCurrent)

            End If

        End If


    End Sub

    Private Sub DgvOrders_CellMouseClick(sender As Object, e As DataGridViewCellMouseEventArgs) Handles DgvOrdersAll.CellMouseClick, DgvOrdersOpen.CellMouseClick

    End Sub

    Private Sub TabNewsAndOthers_MouseMove(sender As Object, e As MouseEventArgs) Handles TabNewsAndOthers.MouseMove

    End Sub


    Private Sub LblOrders_Click(sender As Object, e As EventArgs) Handles Lbl_OrdersInAccounts.Click

    End Sub

    ''' <summary>
    ''' Toggles the account pane. The button shows "&lt;" while the pane is collapsed and "&gt;"
    ''' while it is open.
    ''' </summary>
    Private Sub BtnShowAccount_Click(sender As Object, e As EventArgs) Handles BtnShowAccount.Click

        If SplitContainer_Trades_Account.Panel2Collapsed = False Then
            SplitContainer_Trades_Account.Panel2Collapsed = True
            BtnShowAccount.Text = "<"
        Else
            SplitContainer_Trades_Account.Panel2Collapsed = False
            BtnShowAccount.Text = ">"
        End If


    End Sub

    Private Sub LblFrmDetailNum_Click(sender As Object, e As EventArgs) Handles LblFrmDetailNum.Click


    End Sub

    Private Sub LblFrmDetailNum_MouseMove(sender As Object, e As MouseEventArgs) Handles LblFrmDetailNum.MouseMove


    End Sub


    ''' <summary>
    ''' Each chart-count item sets ChartNum and shows the same number on the toolbar item.
    ''' </summary>
    Private Sub ToolStripMenuItem2_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem2.Click
        ChartNum = 1
        ToolStrip_DetailChartNum.Text = "1"
    End Sub

    Private Sub ToolStripMenuItem3_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem3.Click
        ChartNum = 2
        ToolStrip_DetailChartNum.Text = "2"
    End Sub

    Private Sub ToolStripMenuItem4_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem4.Click
        ChartNum = 3
        ToolStrip_DetailChartNum.Text = "3"
    End Sub

    Private Sub ToolStripMenuItem5_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem5.Click
        ChartNum = 4
        ToolStrip_DetailChartNum.Text = "4"
    End Sub

    Private Sub TxtSymbol_Click(sender As Object, e As EventArgs)

    End Sub

    Private Sub ToolStrip1_ItemClicked(sender As Object, e As ToolStripItemClickedEventArgs) Handles ToolStrip1.ItemClicked

    End Sub

    ''' <summary>
    ''' The dropped text becomes the symbol in upper case, so "us.abc" becomes "US.ABC". Unlike
    ''' typed entry, it is neither validated nor prefixed.
    ''' </summary>
    Private Sub ToolStrip1_DragDrop(sender As Object, e As DragEventArgs) Handles ToolStrip1.DragDrop

        MySymbol = e.Data.GetData(DataFormats.Text).ToString

        If MySymbol IsNot Nothing Then

            If MySymbol.Length > 0 Then


                MySymbol = MySymbol.ToUpper
                Cmb_Symbol.Text = MySymbol

                MySecurity = PublicVar_C.GetSecurityFromSymbol(MySymbol, False)
                ShowSecurityInfo(MySecurity)

            End If
        End If


    End Sub


    ''' <summary>
    ''' Only text drags are accepted, and they are shown as a copy.
    ''' </summary>
    Private Sub ToolStrip1_DragEnter(sender As Object, e As DragEventArgs) Handles ToolStrip1.DragEnter


        If e.Data.GetDataPresent(DataFormats.Text) Then
            e.Effect = DragDropEffects.Copy
        Else
            e.Effect = DragDropEffects.None
        End If

    End Sub


    Private Sub CmbSymbol_Click(sender As Object, e As EventArgs)


    End Sub

    ''' <summary>
    ''' Each typed character is upper-cased before the box receives it. Only Enter triggers a
    ''' lookup, and text containing "|" is ignored.
    ''' </summary>
    Private Sub CmbSymbol_KeyPress(sender As Object, e As KeyPressEventArgs) Handles Cmb_Symbol.KeyPress

        e.KeyChar = Char.ToUpper(e.KeyChar)


        If e.KeyChar = ControlChars.Cr Then

            If (InStr(Cmb_Symbol.Text.Trim.ToUpper, "|")) > 0 Then

                Exit Sub

            Else

                MySymbol = Cmb_Symbol.Text.Trim.ToUpper

                If MySymbol.Length > 0 Then

                    If GeneralFunctions.SymbolIsValid(MySymbol) = True Then
                        ' Mid is 1-based. Short symbols lose any dot and get the "US." prefix, so
                        ' "AB" and "A.B" both become "US.AB". Longer symbols get the prefix only
                        ' when their third character is not a dot, so "ABCD" becomes "US.ABCD"
                        ' while "CA.XYZ" stays as typed.
                        If MySymbol.Length <= 3 Then

                            MySymbol = MySymbol.Replace(".", "")
                            MySymbol = "US." & MySymbol
                            Cmb_Symbol.Text = MySymbol

                        ElseIf Mid(MySymbol, 3, 1) <> "." Then

                            MySymbol = "US." & MySymbol
                            Cmb_Symbol.Text = MySymbol

                        End If

                        ' Passes False to GetSecurityFromSymbol, while the list-selection path
                        ' passes True.
                        MySecurity = PublicVar_C.GetSecurityFromSymbol(MySymbol, False)
                        ShowSecurityInfo(MySecurity)

                    Else
                        MessageBox.Show("Symbol has invalid Char!", "", MessageBoxButtons.OK, MessageBoxIcon.Warning, MessageBoxDefaultButton.Button1, MessageBoxOptions.ServiceNotification)
                    End If

                End If


            End If


        Else

        End If

    End Sub

    Private Sub CmbSymbol_MouseDown(sender As Object, e As MouseEventArgs) Handles Cmb_Symbol.MouseDown

        If e.Button = MouseButtons.Left Then
            TxtSymbolMouseDown = True
        End If

    End Sub

    Private Sub CmbSymbol_MouseMove(sender As Object, e As MouseEventArgs) Handles Cmb_Symbol.MouseMove


    End Sub

    Private Sub CmbSymbol_MouseUp(sender As Object, e As MouseEventArgs) Handles Cmb_Symbol.MouseUp

        TxtSymbolMouseDown = False
        SymbolCopied = False

    End Sub

    ''' <summary>
    ''' Applies the same normalisation as pressing Enter in the symbol box to the selected list
    ''' item, and writes the prefixed form back into the box.
    ''' </summary>
    Private Sub CmbSymbol_SelectedIndexChanged(sender As Object, e As EventArgs) Handles Cmb_Symbol.SelectedIndexChanged

        If Cmb_Symbol.SelectedItem IsNot Nothing Then


            MySymbol = Cmb_Symbol.SelectedItem.ToString


            If MySymbol.Length > 0 Then

                If GeneralFunctions.SymbolIsValid(MySymbol) = True Then

                    If MySymbol.Length <= 3 Then

                        MySymbol = MySymbol.Replace(".", "")
                        MySymbol = "US." & MySymbol
                        Cmb_Symbol.Text = MySymbol

                    ElseIf Mid(MySymbol, 3, 1) <> "." Then

                        MySymbol = "US." & MySymbol
                        Cmb_Symbol.Text = MySymbol

                    End If

                    MySecurity = PublicVar_C.GetSecurityFromSymbol(MySymbol, True)
                    ShowSecurityInfo(MySecurity)

                Else
                    MessageBox.Show("Symbol has invalid Char!", "", MessageBoxButtons.OK, MessageBoxIcon.Warning, MessageBoxDefaultButton.Button1, MessageBoxOptions.ServiceNotification)
                End If

            End If

        End If

    End Sub


    Private Sub LinkLabelNewsSearch_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs)


    End Sub

    ''' <summary>
    ''' Clicking the bid or ask label copies that price of the current security into the order price
    ''' box.
    ''' </summary>
    Private Sub Lbl_L1_BidPrice_Click(sender As Object, e As EventArgs) Handles Lbl_BidPrice.Click

        Txt_OrderPrice.Text = MySecurity.BidPrice.ToString

    End Sub

    Private Sub Lbl_L1_AskPrice_Click(sender As Object, e As EventArgs) Handles Lbl_AskPrice.Click

        Txt_OrderPrice.Text = MySecurity.AskPrice.ToString
    End Sub

    Private Sub LblLastPrice_Click(sender As Object, e As EventArgs)

        Txt_OrderPrice.Text = MySecurity.LastPrice.ToString

    End Sub

    Private Sub ToolStrip_DetailChartNum_Click(sender As Object, e As EventArgs) Handles ToolStrip_DetailChartNum.Click
    End Sub

    Private Sub TxtNewSymbol_TextChanged(sender As Object, e As EventArgs)

    End Sub

    Private Sub Label5_Click(sender As Object, e As EventArgs)

    End Sub

    Private Sub TxtNewCompanyName_TextChanged(sender As Object, e As EventArgs)

    End Sub

    Private Sub LblCashAssetValue_Click(sender As Object, e As EventArgs) Handles Lbl_CashAssetValuePerShare.Click
    End Sub

    ''' <summary>
    ''' Starts or pauses stepping through the chosen list, beginning at its first selected row. The
    ''' timer belongs to Panel_Alert, and the button text "&gt;" means stopped while "||" means
    ''' running. At least one row must be selected when starting.
    ''' </summary>
    Private Sub Btn_LoopShow_Click(sender As Object, e As EventArgs) Handles Btn_LoopShow.Click

        If CurrentDgv_LoopShow Is Nothing Then
            MessageBox.Show("Choose a List First!", "", MessageBoxButtons.OK, MessageBoxIcon.Warning, MessageBoxDefaultButton.Button1, MessageBoxOptions.ServiceNotification)
            Exit Sub
        End If


        If Btn_LoopShow.Text = ">" Then
            Btn_LoopShow.Text = "||"
            LoopShow_RowIndex = CurrentDgv_LoopShow.SelectedRows.Item(0).Index
            Panel_Alert.Timer_LoopShow.Enabled = True
        Else
            Btn_LoopShow.Text = ">"
            Panel_Alert.Timer_LoopShow.Enabled = False
        End If

    End Sub

    ''' <summary>
    ''' Stores the checkbox state on the current security object rather than on this control.
    ''' </summary>
    Private Sub Chk_LoopDetailShow_CheckedChanged(sender As Object, e As EventArgs) Handles Chk_LoopDetailShow.CheckedChanged

        If Chk_LoopDetailShow.Checked = True Then
            MySecurity.LoopDetailShow = True
        Else
            MySecurity.LoopDetailShow = False
        End If

    End Sub

    ''' <summary>
    ''' LayOutStyle alternates between "A" and "B", and any value other than "A" switches to layout
    ''' A.
    ''' </summary>
    Private Sub Btn_Layout_Click(sender As Object, e As EventArgs) Handles Btn_Layout.Click

        If LayOutStyle = "A" Then
            LayOutStyle = "B"
            FormDetail_LayOutB()
        Else
            LayOutStyle = "A"
            FormDetail_LayOutA()
        End If

    End Sub


    ''' <summary>
    ''' In layout A the chart-and-news split fills the control, the info/L2 split returns to the L2
    ''' pane and the tab control sits below the chart. TabPage_SecMainInfo is taken out of the tabs
    ''' by clearing its parent.
    ''' </summary>
    Sub FormDetail_LayOutA()

        SplitContainer_ChartAndNews.Dock = DockStyle.Fill
        SplitContainer_Chart.Parent = SplitContainer_ChartAndNews.Panel1
        SplitContainer_ChartAndNews.Panel2Collapsed = False
        SplitContainer_SecInfoAndL2.Parent = SplitContainer_ChartAndL2.Panel2
        TabNewsAndOthers.Parent = SplitContainer_ChartAndNews.Panel2

        TabPage_SecMainInfo.Parent = Nothing
        DgvRecentNewsList.Parent = TabPage_RecentNews
        DgvRecentNewsList.BringToFront()


    End Sub

    ''' <summary>
    ''' In layout B the news pane is collapsed and the tab control moves into the L2 pane. The
    ''' info/L2 split is placed in the first tab, which is then selected.
    ''' </summary>
    Sub FormDetail_LayOutB()

        SplitContainer_Chart.Parent = SplitContainer_ChartAndNews.Panel1
        SplitContainer_ChartAndNews.Panel2Collapsed = True
        TabNewsAndOthers.TabPages.Insert(0, TabPage_SecMainInfo) 'necessary to do this first and then add the parent
        SplitContainer_SecInfoAndL2.Parent = TabPage_SecMainInfo
        TabNewsAndOthers.Parent = SplitContainer_ChartAndL2.Panel2

        DgvRecentNewsList.Parent = TabPage_RecentNews
        TabNewsAndOthers.SelectedTab = TabPage_SecMainInfo

    End Sub

    Private Sub Lbl_WeeklyDnBarNum_Click(sender As Object, e As EventArgs) Handles Lbl_WeeklyDnBarNum.Click

    End Sub

    Private Sub TxtOS_Click(sender As Object, e As EventArgs)

    End Sub

    Private Sub CmbSymbol_Click_1(sender As Object, e As EventArgs) Handles Cmb_Symbol.Click

    End Sub

    Private Sub chkTopActiveAlert_CheckedChanged(sender As Object, e As EventArgs) Handles chkTopActiveAlert.CheckedChanged
    End Sub

End Class
