' Handles the detail control's user interaction: moving itself between the main form's panel and a
' separate window, showing the company description on hover, keeping order-entry controls
' consistent, filling the related-securities grid from sector links, and showing tooltips. The
' description popup relies on three handlers that share the DescriptionShow flag and
' Timer_DelayToHideDescription. Leaving the company label starts the timer, entering the popup
' sets the flag so the tick leaves it open, and leaving the popup hides it at once. Tooltip text
' is set on mouse enter and shown by the main form's delay timer, then cleared by HideToolTip on
' leave. The level-one price area is drawn by hand from MySecurity, and the grids' data errors are
' reported through ShowErrorMsg.
Imports System.Drawing.Text
Imports AccountInfoCtrl
Imports CSharpAPI_Lib

Partial Public Class Ctrl_DetailWindow
    Inherits System.Windows.Forms.UserControl

    ''' <summary>
    ''' Toggles between the docked mode and the separate-window mode. The button's Tag and image
    ''' change together with SeparateWindows, so the Tag reads "M" while the control sits in its own
    ''' window and "S" while it sits in the main panel.
    ''' </summary>
    Private Sub Btn_SeperateMerge_Click(sender As Object, e As EventArgs) Handles Btn_SeperateMerge.Click
        If SeparateWindows = False Then
            SeparateWindows = True

            Btn_SeperateMerge.Tag = "M"
            Btn_SeperateMerge.BackgroundImage = Img_Pin

            ' Reparenting moves this control into the window chosen by WindowNum, and that window
            ' is shown and raised only once it holds the control.
            Me.Parent = FormDetailGroup(WindowNum)
            FormDetailGroup(WindowNum).Visible = True
            FormDetailGroup(WindowNum).BringToFront()
        Else
            SeparateWindows = False

            Btn_SeperateMerge.Tag = "S"
            Btn_SeperateMerge.BackgroundImage = Img_UnPin

            ' The separate window is hidden before the control moves back, so no empty window is
            ' left on screen.
            FormDetailGroup(WindowNum).Visible = False
            Me.Parent = MainForm_ATM.Panel_Main
        End If

        ' Docking and raising apply in both modes because the new parent may hold other controls
        ' that would otherwise cover this one.
        Me.Dock = DockStyle.Fill
        Me.BringToFront()

    End Sub


    Private Sub DgvOrdersAll_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles DgvOrdersAll.CellContentClick

    End Sub

    ''' <summary>
    ''' Entering the label toggles the popup rather than always showing it, so a second entry while
    ''' the popup is still visible hides it. It shows only when Description or Description_Atom has
    ''' text. Each side of the Or is null-guarded by its own AndAlso.
    ''' </summary>
    Private Sub Lbl_CompanyName_MouseEnter(sender As Object, e As EventArgs) Handles Lbl_CompanyName.MouseEnter
        If MySecurity Is Nothing Then Exit Sub
        With RtxDescription
            If (MySecurity.Description IsNot Nothing AndAlso MySecurity.Description.Length > 0) Or
               (MySecurity.Description_Atom IsNot Nothing AndAlso MySecurity.Description_Atom.Length > 0) Then
                If .Visible = False Then
                    .Visible = True
                    .BringToFront()
                Else
                    .Visible = False
                End If
            Else
                .Visible = False
            End If
        End With
    End Sub

    ''' <summary>
    ''' The popup is not hidden here: clearing the flag and starting the timer gives the pointer
    ''' time to move from the label onto the popup.
    ''' </summary>
    Private Sub Lbl_CompanyName_MouseLeave(sender As Object, e As EventArgs) Handles Lbl_CompanyName.MouseLeave
        DescriptionShow = False

        If Timer_DelayToHideDescription.Enabled = False Then Timer_DelayToHideDescription.Enabled = True
    End Sub

    ''' <summary>
    ''' Marks the pointer as over the popup, so a pending timer tick keeps it visible.
    ''' </summary>
    Private Sub RtxDescription_MouseEnter(sender As Object, e As EventArgs) Handles RtxDescription.MouseEnter
        DescriptionShow = True

    End Sub

    ''' <summary>
    ''' Leaving the popup hides it immediately and stops the timer, so no pending tick acts
    ''' afterwards.
    ''' </summary>
    Private Sub RtxDescription_MouseLeave(sender As Object, e As EventArgs) Handles RtxDescription.MouseLeave
        DescriptionShow = False
        RtxDescription.Visible = False
        Timer_DelayToHideDescription.Enabled = False
    End Sub

    ''' <summary>
    ''' The timer fires once: it disables itself on the first tick and hides the popup only if the
    ''' pointer never reached it.
    ''' </summary>
    Private Sub Timer_DelayToHideDescription_Tick(sender As Object, e As EventArgs) Handles Timer_DelayToHideDescription.Tick
        If DescriptionShow = False Then
            RtxDescription.Visible = False
        End If
        Timer_DelayToHideDescription.Enabled = False
    End Sub

    ''' <summary>
    ''' Keeps a "$" prefix in the quantity text in step with the unit, e.g. "100" becomes "$100"
    ''' under DOLLARS, and switching away removes every "$" to give "100" again. The InStr check
    ''' stops a second "$" being added, and ToUpper makes the unit match case-insensitive.
    ''' </summary>
    Private Sub Cmb_OrderQtyUnit_SelectedIndexChanged(sender As Object, e As EventArgs) Handles Cmb_OrderQtyUnit.SelectedIndexChanged
        If Cmb_OrderQtyUnit.Text.ToUpper = "DOLLARS" Then
            If InStr(Txt_OrderQty.Text, "$") = 0 Then Txt_OrderQty.Text = "$" & Txt_OrderQty.Text
        Else
            If InStr(Txt_OrderQty.Text, "$") > 0 Then Txt_OrderQty.Text = Txt_OrderQty.Text.Replace("$", "")
        End If
    End Sub

    Private Sub Panel_SecInfo_Paint(sender As Object, e As PaintEventArgs) Handles Panel_SecInfo.Paint

    End Sub

    ''' <summary>
    ''' One handler serves every sector link and Lbl_Related. The clicked label's text is the sector
    ''' passed, with the security's exchange, to fill the related grid. The related tab is selected
    ''' first. Empty label text leaves the grid unchanged but still marks the link visited.
    ''' </summary>
    Private Sub Lbl_Sector_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles Lbl_Sector_0.LinkClicked, Lbl_Sector_1.LinkClicked, Lbl_Sector_2.LinkClicked, Lbl_Related.LinkClicked, Lbl_Sector_4.LinkClicked, Lbl_Sector_5.LinkClicked
        Dim linkLabelClicked As LinkLabel
        Dim MySector As String

        linkLabelClicked = sender
        TabNewsAndOthers.SelectedTab = TabPage_Related

        MySector = linkLabelClicked.Text
        Dim secExCh As String = MySecurity.ExChange
        If MySector IsNot Nothing AndAlso MySector.Length > 0 Then
            SectorAndWatchList.PutSecuritysInDgv_Sector_SA(MySector, secExCh, CtrlGrid_Related.MyDgv, CtrlGrid_Related)
        End If
        linkLabelClicked.LinkVisited = True
    End Sub

    ''' <summary>
    ''' Market orders force the duration to DAY, and other order types leave the duration as chosen.
    ''' </summary>
    Private Sub cmb_OrderType_SelectedIndexChanged(sender As Object, e As EventArgs) Handles Cmb_OrderType.SelectedIndexChanged
        If Cmb_OrderType.Text = "MKT" Then
            Cmb_OrderDuration.Text = "DAY"
        End If
    End Sub

    ''' <summary>
    ''' Rebuilds the account list from AccountList_ATM. With the filter on, an account is kept when
    ''' the security's currency appears within the account's currency string, e.g. "USD" inside
    ''' "USD". The counter i is reset so only the first kept account sets the combo text. If nothing
    ''' matches, the combo stays empty.
    ''' </summary>
    Private Sub Chk_OnlyShowSameCurrencyAccount_CheckedChanged(sender As Object, e As EventArgs) Handles Chk_OnlyShowSameCurrencyAccount.CheckedChanged
        If Chk_OnlyShowSameCurrencyAccount.Checked = True Then
            SameCurrencyAccount = True
        Else
            SameCurrencyAccount = False
        End If

        Cmb_Account.Text = ""
        Cmb_Account.Items.Clear()
        i = 0

        Dim MyAC1 As Class_Account
        For Each MyAC1 In AccountList_ATM
            If SameCurrencyAccount = False Or InStr(MyAC1.Currency, MySecurity.Currency) > 0 Then
                If i = 0 Then Cmb_Account.Text = MyAC1.AccountName

                i += 1
                Account.AddAccountNameToCombo(Cmb_Account, MyAC1.AccountName)

            End If
        Next
    End Sub

    ''' <summary>
    ''' Turning the block on takes effect at once, but turning it off needs confirmation in a
    ''' warning dialog with Yes, No and Cancel.
    ''' </summary>
    Private Sub Chk_CrossTrade_CheckedChanged(sender As Object, e As EventArgs) Handles Chk_BlockCrossTrade.CheckedChanged
        If Chk_BlockCrossTrade.Checked Then
            BlockCrossTrade = True
        Else
            Dim i As Integer = MessageBox.Show("取消该功能后，可能会有潜在的CrossTrade风险！
确定本次交易取消防CrossTrade功能吗？", "CrossTrade风险！！", MessageBoxButtons.YesNoCancel, MessageBoxIcon.Warning, MessageBoxDefaultButton.Button1, MessageBoxOptions.ServiceNotification)
            ' Any answer but Yes re-checks the box. That raises CheckedChanged again, and the
            ' first branch restores BlockCrossTrade to True.
            If i <> DialogResult.Yes Then
                Chk_BlockCrossTrade.Checked = True
            Else
                BlockCrossTrade = False
            End If
        End If
    End Sub

    Private Sub Lbl_ERDate_Click(sender As Object, e As EventArgs) Handles Lbl_ERDate.Click

    End Sub

    Private Sub Lbl_PhoneNumber_Click(sender As Object, e As EventArgs) Handles Lbl_PhoneNumber.Click

    End Sub

    ''' <summary>
    ''' Shows the related securities for the current security.
    ''' </summary>
    Private Sub LblLink_Related_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles LblLink_Related.LinkClicked
        ShowSecRelated(MySecurity)
    End Sub

    ''' <summary>
    ''' A management list of length 0 gets a fixed placeholder message. Either text is wrapped in a
    ''' minimal HTML page with a fixed background colour and shown titled "&lt;symbol&gt; -
    ''' Management Team".
    ''' </summary>
    Private Sub LblLink_Management_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles LblLink_Management.LinkClicked
        With MySecurity
            Dim MyText As String
            If .KeyManagementList.Length = 0 Then
                MyText = "No Management team information available for this company."
            Else
                MyText = FormatManagementList(.KeyManagementList)
            End If

            MyText = "<HTML>
<BODY style=""background-color:#F9FBE7;"">
" & MyText & "
<br />
</BODY>
</HTML>"

            Frm_NewsContent.ShowHtmlText(MySecurity.Symbol & " - Management Team", MyText)
        End With
    End Sub

    Private Sub Cmb_Symbol_DragDrop(sender As Object, e As DragEventArgs) Handles Cmb_Symbol.DragDrop
        iiii = 1
    End Sub

    ''' <summary>
    ''' Left and right clicks pass "Left" or "Right" to ReqSecInsiderTrades, and other mouse buttons
    ''' do nothing.
    ''' </summary>
    Private Sub LblLink_InsiderTrades_MouseClick(sender As Object, e As MouseEventArgs) Handles LblLink_InsiderTrades.MouseClick
        If e.Button = MouseButtons.Left Then
            ReqSecInsiderTrades(MySymbol, MySecurity, "Left")
        ElseIf e.Button = MouseButtons.Right Then
            ReqSecInsiderTrades(MySymbol, MySecurity, "Right")
        End If
    End Sub

    ''' <summary>
    ''' One handler for many controls, chosen by the control's Name through late binding. Known
    ''' names get fixed text, and any other name uses the part after its first underscore. For
    ''' example "Lbl_InsiderOwn" gives "InsiderOwn", and a name without an underscore is used whole.
    ''' </summary>
    Private Sub Btn_Buy_MouseEnter(sender As Object, e As EventArgs) Handles Lbl_HoldingsInAccounts.MouseEnter, Lbl_OrdersInAccounts.MouseEnter, Btn_AutoTrade.MouseEnter, Lbl_TotalLiabilities.MouseEnter, Lbl_TotalAsset.MouseEnter, Lbl_CashAsset.MouseEnter, Lbl_Cash.MouseEnter, lbl_SedarDate.MouseEnter, Lbl_AskPrice.MouseEnter, Lbl_AskSize.MouseEnter, Lbl_BidPrice.MouseEnter, Lbl_BidSize.MouseEnter, Btn_Sell.MouseEnter, Btn_Buy.MouseEnter, Chk_BlockCrossTrade.MouseEnter, BtnCancelAllSell.MouseEnter, Btn_RefreshAccount.MouseEnter, Btn_CancelAllBuy.MouseEnter, Chk_OnlyShowSameCurrencyAccount.MouseEnter, Lbl_InsiderOwn.MouseEnter, Lbl_ER_Date.MouseEnter, Lbl_InstituteOwn.MouseEnter
        Select Case sender.name
            Case "Btn_Buy"
                ToolTip_Text = "Buy the Security"
            Case "Btn_Sell"
                ToolTip_Text = "Sell the Security"
            Case "Chk_BlockCrossTrade"
                ToolTip_Text = "Block Cross Trade"
            Case "Chk_OnlyShowSameCurrencyAccount"
                ToolTip_Text = "Only Show According Currency Accounts"
            Case "Btn_RefreshAccount"
                ToolTip_Text = "Update Account"
            Case "Btn_CancelAllBuy"
                ToolTip_Text = "Cancel all buy orders"
            Case "BtnCancelAllSell"
                ToolTip_Text = "Cancel all sell orders"
            Case "Btn_AutoTrade"
                ToolTip_Text = "Auto Trade"

            Case "Lbl_BidSize"
                ToolTip_Text = "BidSize"
            Case "Lbl_BidPrice"
                ToolTip_Text = "BidPrice"

            Case "Lbl_AskSize"
                ToolTip_Text = "AskSize"
            Case "Lbl_AskPrice"
                ToolTip_Text = "AskPrice"

            Case "Lbl_Cash"
                ToolTip_Text = "Cash"
            Case "Lbl_CashAsset"
                ToolTip_Text = "CashAsset"

            Case "Lbl_TotalAsset"
                ToolTip_Text = "TotalAsset"
            Case "Lbl_TotalLiabilities"
                ToolTip_Text = "TotalLiabilities"

            Case Else
                Dim MyPos As Integer
                ' The CStr is needed because sender is typed Object.
                MyPos = CStr(sender.name).IndexOf("_")
                If MyPos > -1 Then
                    ToolTip_Text = CStr(sender.name).Substring(MyPos + 1)
                Else
                    ToolTip_Text = sender.name
                End If

        End Select
        ' The tooltip is not shown here; the main form's delay timer displays ToolTip_Text later.
        MainForm_ATM.Timer_DelayToShowToolTip.Enabled = True
    End Sub

    ''' <summary>
    ''' Handles the same set of controls as the enter handler, so every tooltip that was started
    ''' gets cleared.
    ''' </summary>
    Private Sub Btn_Buy_MouseLeave(sender As Object, e As EventArgs) Handles Lbl_HoldingsInAccounts.MouseLeave, Lbl_OrdersInAccounts.MouseLeave, Btn_AutoTrade.MouseLeave, Lbl_TotalLiabilities.MouseLeave, Lbl_TotalAsset.MouseLeave, Lbl_CashAsset.MouseLeave, Lbl_Cash.MouseLeave, lbl_SedarDate.MouseLeave, Lbl_AskPrice.MouseLeave, Lbl_AskSize.MouseLeave, Lbl_BidPrice.MouseLeave, Lbl_BidSize.MouseLeave, Btn_Sell.MouseLeave, Btn_Buy.MouseLeave, Chk_BlockCrossTrade.MouseLeave, BtnCancelAllSell.MouseLeave, Btn_RefreshAccount.MouseLeave, Btn_CancelAllBuy.MouseLeave, Chk_OnlyShowSameCurrencyAccount.MouseLeave, Lbl_InsiderOwn.MouseLeave, Lbl_ER_Date.MouseLeave, Lbl_InstituteOwn.MouseLeave
        HideToolTip()
    End Sub

    ''' <summary>
    ''' In docked mode the control is only sent behind its siblings. In separate mode the hosting
    ''' form is hidden while SeparateWindows stays True, so the next separate/merge click takes the
    ''' merge branch and returns the control to the main panel.
    ''' </summary>
    Private Sub Btn_ClosePanelDetail_Click(sender As Object, e As EventArgs) Handles Btn_ClosePanelDetail.Click
        If SeparateWindows = False Then

            Me.SendToBack()
        Else
            Me.ParentForm.Visible = False
        End If

    End Sub

    Private Sub Btn_Buy_MouseHover(sender As Object, e As EventArgs) Handles Btn_Buy.MouseHover
    End Sub

    ''' <summary>
    ''' Draws the last price, change and change percent in one colour set by the sign of ChgPct:
    ''' green above zero, red below, black at zero. The change columns start after the price at an
    ''' approximate 9 pixels per character scaled by ScreenRatio, e.g. "$12.34" (6 characters) at
    ''' ratio 1 puts them at x = 1 + 54 = 55.
    ''' </summary>
    Private Sub ShowPriceAndVolume(ByRef g As Graphics)
        Dim sss As String = MySymbol
        Dim ChgPct As Single
        Dim MainDetailForeColor As Color
        Dim LastPrice As String = ""
        Dim Change As String = ""
        Dim ChangePct As String = ""

        Dim Volume As String = ""
        Dim ChagesOfLastBar As String = ""

        Dim StartX As Integer = 1
        Dim StartY As Integer = 2

        If MySecurity Is Nothing Then Exit Sub

        If MySecurity.Symbol = "CA.MIS" Then
            iiii = 1
        End If

        ' Nothing is drawn until the main form, initialization and the application all report
        ' ready.
        If FrmMainLoaded = False Or InitializeFinished = False Or AppIsReady = False Then
            Exit Sub
        End If

        With MySecurity
            LastPrice = "$" & FormatPrice(.LastPrice.ToString)

            Volume = "Vol:" & FormatSize(.Volume, "")

            ChgPct = .ChgPct
            If ChgPct > 0 Then
                MainDetailForeColor = Color.Green
                Change = "+" & FormatPrice(.Change)
                ChangePct = "+" & Format(.ChgPct, "0.0") & "%"
            ElseIf ChgPct < 0 Then
                MainDetailForeColor = Color.Red
                Change = FormatPrice(.Change)
                ChangePct = Format(.ChgPct, "0.0") & "%"
            Else
                MainDetailForeColor = Color.Black
                Change = "+0.00"
                ChangePct = "+0.0%"
            End If

            Dim MyB As New SolidBrush(MainDetailForeColor)
            g.DrawString(LastPrice, Font_LastPrice, MyB, StartX * MySetting.ScreenRatio, StartY * MySetting.ScreenRatio)
            g.DrawString(Change, Font_Chg, MyB, StartX * MySetting.ScreenRatio + LastPrice.Length * 9 * MySetting.ScreenRatio, StartY * MySetting.ScreenRatio)
            ' The percent line sits below the change line by half the last-price font size plus 3,
            ' scaled by ScreenRatio.
            g.DrawString(ChangePct, Font_Chg, MyB, StartX * MySetting.ScreenRatio + LastPrice.Length * 9 * MySetting.ScreenRatio, StartY * MySetting.ScreenRatio + (Font_LastPrice.Size / 2 + 3) * MySetting.ScreenRatio)
            ' The brush is created per paint and disposed once all three strings are drawn.
            MyB.Dispose()

        End With
    End Sub

    ''' <summary>
    ''' Drawing in Paint means the price area is redrawn whenever the picture box is invalidated.
    ''' </summary>
    Private Sub Pic_L1Info_Paint(sender As Object, e As PaintEventArgs) Handles Pic_L1Info.Paint
        ShowPriceAndVolume(e.Graphics)
    End Sub

    ''' <summary>
    ''' Each grid's DataError handler reports the grid name, both Tags, the row, the column and the
    ''' exception through ShowErrorMsg. Handling the event stops the DataGridView showing its
    ''' default error dialog. Both Me.Tag and the grid's Tag must be set, or ToString fails inside
    ''' the handler.
    ''' </summary>
    Private Sub DgvHolding_DataError(sender As Object, e As DataGridViewDataErrorEventArgs) Handles DgvHolding.DataError
        ShowErrorMsg("The error is from FormDetail's DgvHolding tag=" & Me.Tag.ToString & " " & DgvHolding.Tag.ToString & vbNewLine &
                     "Row:" & e.RowIndex & " " &
                     "Col:" & e.ColumnIndex & " " &
                     e.Exception.ToString())
    End Sub

    Private Sub DgvOrdersAll_DataError(sender As Object, e As DataGridViewDataErrorEventArgs) Handles DgvOrdersAll.DataError
        ShowErrorMsg("The error is from FormDetail's DgvOrdersAll tag=" & Me.Tag.ToString & " " & DgvOrdersAll.Tag.ToString & vbNewLine &
                     "Row:" & e.RowIndex & " " &
                     "Col:" & e.ColumnIndex & " " &
                     e.Exception.ToString())
    End Sub

    Private Sub DgvOrdersCancelled_DataError(sender As Object, e As DataGridViewDataErrorEventArgs) Handles DgvOrdersCancelled.DataError
        ShowErrorMsg("The error is from FormDetail's DgvOrdersCancelled tag=" & Me.Tag.ToString & " " & DgvOrdersCancelled.Tag.ToString & vbNewLine &
                     "Row:" & e.RowIndex & " " &
                     "Col:" & e.ColumnIndex & " " &
                     e.Exception.ToString())
    End Sub

    Private Sub DgvOrdersFilled_DataError(sender As Object, e As DataGridViewDataErrorEventArgs) Handles DgvOrdersFilled.DataError
        ShowErrorMsg("The error is from FormDetail's DgvOrdersFilled tag=" & Me.Tag.ToString & " " & DgvOrdersFilled.Tag.ToString & vbNewLine &
                     "Row:" & e.RowIndex & " " &
                     "Col:" & e.ColumnIndex & " " &
                     e.Exception.ToString())
    End Sub

    Private Sub DgvOrdersOpen_DataError(sender As Object, e As DataGridViewDataErrorEventArgs) Handles DgvOrdersOpen.DataError
        ShowErrorMsg("The error is from FormDetail's DgvOrdersOpen tag=" & Me.Tag.ToString & " " & DgvOrdersOpen.Tag.ToString & vbNewLine &
                     "Row:" & e.RowIndex & " " &
                     "Col:" & e.ColumnIndex & " " &
                     e.Exception.ToString())
    End Sub

    Private Sub DgvRecentNewsList_DataError(sender As Object, e As DataGridViewDataErrorEventArgs) Handles DgvRecentNewsList.DataError
        ShowErrorMsg("The error is from FormDetail's DgvRecentNewsList tag=" & Me.Tag.ToString & " " & DgvRecentNewsList.Tag.ToString & vbNewLine &
                                     "Row:" & e.RowIndex & " " &
                                     "Col:" & e.ColumnIndex & " " &
                                     e.Exception.ToString())
    End Sub

    Private Sub gridAreaPlay_DataError(sender As Object, e As DataGridViewDataErrorEventArgs) Handles GridAreaPlay.DataError
        ShowErrorMsg("The error is from FormDetail's GridAreaPlay tag=" & Me.Tag.ToString & " " & GridAreaPlay.Tag.ToString & vbNewLine &
                                     "Row:" & e.RowIndex & " " &
                                     "Col:" & e.ColumnIndex & " " &
                                     e.Exception.ToString())
    End Sub

    Private Sub gridProperties_DataError(sender As Object, e As DataGridViewDataErrorEventArgs) Handles GridProperties.DataError
        ShowErrorMsg("The error is from FormDetail's GridProperties tag=" & Me.Tag.ToString & " " & GridProperties.Tag.ToString & vbNewLine &
                                                             "Row:" & e.RowIndex & " " &
                                                             "Col:" & e.ColumnIndex & " " &
                                                             e.Exception.ToString())
    End Sub

End Class
