' Backs the detail window's order grid, symbol parsing, description editor launch and
' mining-property editor, plus its layout on resize. UpdateFrmDetailOrderGrid syncs the order grid
' with the current security's order list by marking, refreshing and then deleting rows. The
' property editor keeps each property in two places, the keyed allPropertyList and the owning
' security's PropertyList, both under the ID "SYMBOL:NAME". Edit and Delete store the old ID and
' security in shared fields (PropertyIdOld, mSecurityPropertyOld), and Save reads them back. Every
' save or delete rebuilds the grid and rewrites the JSON file.
Imports System.ComponentModel.Design
Imports Microsoft.Web.WebView2.Core
Imports Microsoft.Web.WebView2.WinForms
Imports Newtonsoft.Json

Partial Public Class Ctrl_DetailWindow
    Inherits UserControl

    ''' <summary>
    ''' Syncs DgvOrdersAll with the order list of the security for MySymbol, in three passes: mark
    ''' every row for deletion, clear the mark on rows that match a live order (adding rows for new
    ''' orders), then remove rows still marked.
    ''' </summary>
    Public Sub UpdateFrmDetailOrderGrid(ByRef myAllOrderList As MySortableBindingList(Of Class_Order))
        ' With no symbol set, or no security found for it, the grid and the order-count label are
        ' left as they were.
        If Not MySymbol.Length > 0 Then Exit Sub
        Dim tmpSecurity As SecurityClass = GetSecurityFromSymbol(MySymbol, True)

        If IsNothing(tmpSecurity) Then Exit Sub
        Lbl_OrdersInAccounts.BackColor = Color.Transparent
        ' The label shows the order count, e.g. three orders give "O:3" in black on orange, and
        ' none gives "O:0" in gray on a transparent background.
        If tmpSecurity.OrderList.Count > 0 Then
            Lbl_OrdersInAccounts.BackColor = Color.Orange
            Lbl_OrdersInAccounts.ForeColor = Color.Black
        Else
            Lbl_OrdersInAccounts.BackColor = Color.Transparent
            Lbl_OrdersInAccounts.ForeColor = Color.Gray
        End If
        Lbl_OrdersInAccounts.Text = "O:" & tmpSecurity.OrderList.Count

        Dim i As Integer
        Dim mOrderFound As Boolean
        Dim tmpRow As DataGridViewRow
        ' Every existing row starts as "True" (delete). Only a row matched to a non-cancelled
        ' order in the loop below is set back to "False", so rows for orders that have gone or
        ' been cancelled fall out in the final pass.
        If DgvOrdersAll.Rows.Count > 0 Then
            For Each tmpRow In DgvOrdersAll.Rows
                tmpRow.Cells("ColOrderNeedDelete").Value = "True"
            Next
        End If

        For i = 0 To tmpSecurity.OrderList.Count - 1
            Dim tmporder As Class_Order = tmpSecurity.OrderList(i)
            With tmporder
                mOrderFound = False
                ' Rows are matched to orders by the broker order ID in ColOrderId. Both spellings
                ' of the cancelled status are tested, and a matched cancelled order keeps its
                ' "True" mark and is removed.
                For Each mRow As Object In DgvOrdersAll.Rows
                    If mRow.Cells("ColOrderId").Value = .OrderIdBroker Then
                        mOrderFound = True
                        If .OrderStatus.ToUpper <> "CANCELED" And .OrderStatus.ToUpper <> "CANCELLED" Then
                            mRow.Cells("ColOrderNeedDelete").Value = "False"

                            mRow.Cells("ColOrderAction").Value = .OrderAction
                            mRow.Cells("ColQtyOrder").Value = .QtyOrder
                            mRow.Cells("ColOrderQtyFilled").Value = .QtyFilled
                            mRow.Cells("ColOrderFilledInfo").Value = .FilledInfo
                            mRow.Cells("ColOrderPrice").Value = .OrderPrice
                            mRow.Cells("ColOrderType").Value = .OrderType
                            mRow.Cells("ColOrderDuration").Value = .Duration
                            mRow.Cells("ColOrderStatus").Value = .OrderStatus
                            mRow.Cells("ColSubmitTime").Value = .OrderSubmitTime
                            mRow.Cells("ColOrderExpireDate").Value = .OrderExpireDate
                            mRow.Cells("ColOrderReason").Value = .Reason
                        End If
                        Exit For
                    End If
                Next
                ' An order with no matching row is appended with its delete flag already "False",
                ' so the final pass keeps it. The order of the values must follow the grid's
                ' column order.
                If mOrderFound = False Then
                    DgvOrdersAll.Rows.Add(.AccountName, MySymbol, "", "", .ExChange, "", "", .OrderAction, "M", "C", .OrderPrice, .QtyOrder, .OrderStatus, .FilledInfo, .QtyFilled, .OrderType, .Duration, .OrderSubmitTime, .OrderExpireDate, .Reason, .OrderIdBroker, "False")
                End If
            End With
        Next
        ' Runs from the last row down because RemoveAt shifts every later row up by one, which a
        ' forward loop would skip.
        For i = DgvOrdersAll.Rows.Count - 1 To 0 Step -1
            If DgvOrdersAll.Rows(i).Cells("ColOrderNeedDelete").Value = "True" Then DgvOrdersAll.Rows.RemoveAt(i)
        Next
    End Sub
    ''' <summary>
    ''' Sets the region and short ticker from a dotted symbol. A "CA." prefix gives region "C", and
    ''' the short ticker comes from SecurityList_CA if the symbol is there. Any other prefix gives
    ''' "U". Without a known security the short ticker is the part after the first dot, e.g.
    ''' "CA.ABC" gives "ABC".
    ''' </summary>
    Private Sub GetTickerAndRegion(Symbol As String)


        If InStr(MySymbol, ".") > 0 Then

            Dim ss() As String
            If Strings.Left(Symbol, 3) = "CA." Then
                myStockRegion = "C"
                If SecurityList_CA.ContainsKey(Symbol) Then
                    MySecurity = SecurityList_CA(Symbol)
                    MyTickerShort = MySecurity.TickerShort
                Else
                    ss = Split(Symbol, ".")
                    MyTickerShort = ss(1)
                End If
            Else
                myStockRegion = "U"
                ss = Split(Symbol, ".")
                MyTickerShort = ss(1)
                ' For US symbols the short ticker always comes from the split, and MySecurity is
                ' set only when the symbol is in SecurityList_US. Otherwise MySecurity keeps its
                ' previous value.
                If SecurityList_US.ContainsKey(Symbol) Then
                    MySecurity = SecurityList_US(Symbol)
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' A price picked in the Level 2 control is copied into the order price box as text.
    ''' </summary>
    Private Sub GetOrderPriceFromLevel2(OrderPrice As String) Handles Level2Control1.GetOrderPriceFromL2
        Txt_OrderPrice.Text = OrderPrice
    End Sub

    ''' <summary>
    ''' Level 2 and trades requests from the child controls are forwarded to the reload methods with
    ''' the handle the control gave.
    ''' </summary>
    Private Sub Level2Control1_ReqL2(L2Handle As String) Handles Level2Control1.ReqL2
        ReloadL2Data(L2Handle)
    End Sub

    Private Sub TradesControl_reqTrades(MyHandle As String) Handles TradesControl.reqTrades
        ReloadTradesData(MyHandle)
    End Sub

    ''' <summary>
    ''' Opens the description editor sized to fit its text box. Its contents are filled only if the
    ''' security's fundamental detail is already loaded. Otherwise a request for it is sent to the
    ''' server.
    ''' </summary>
    Private Sub btnEdit_Click(sender As Object, e As EventArgs) Handles btnEdit.Click
        With Frm_EditSecInfo
            .Show()
            ' The box is anchored top-left only while the form is resized, so changing the form's
            ' size does not stretch the box.
            .Txt_Description_Atom.Anchor = AnchorStyles.Top Or AnchorStyles.Left
            .Width = .Txt_Description_Atom.Left + .Txt_Description_Atom.Width + 5
            Dim mWidth As Integer = .Txt_Description_Atom.Width
            Dim mHeigt As Integer = .Txt_Description_Atom.Height
            ' The height adds the box's bottom, the save button's height and the border and title
            ' bar (Height minus ClientSize.Height), plus a 5-pixel margin. After sizing, all four
            ' anchors are set so the box follows later user resizing.
            .Height = .Txt_Description_Atom.Top + .Txt_Description_Atom.Height + .Btn_Save.Height + (.Height - .ClientSize.Height) + 5
            Dim mHeigtFrm As Integer = .Height
            .Txt_Description_Atom.Anchor = AnchorStyles.Top Or AnchorStyles.Left Or AnchorStyles.Right Or AnchorStyles.Bottom

            .BringToFront()
            .WindowState = FormWindowState.Normal
            .TopMost = True

            If Not IsNothing(MySecurity) Then
                If MySecurity.Got_FDDetail_Info = True Then
                    .InEditing = True
                    .ShowSecurityTXTInfo_FrmEdit(MySecurity)
                Else
                    SendFDReqToServer_DC(MySecurity.Symbol)
                End If
            End If
        End With
    End Sub
#Region "Add property"

    ''' <summary>
    ''' Cancel clears every text field and hides the property panel without touching the stored
    ''' lists.
    ''' </summary>
    Private Sub BtnPropertyCancel_Click(sender As Object, e As EventArgs) Handles BtnPropertyCancel.Click
        clearPropertyTxt()
        groupProperty.Visible = False
    End Sub

    ''' <summary>
    ''' Saves the panel's fields as one property under ID "SYMBOL:NAME", both uppercased and
    ''' trimmed, e.g. symbol "abc" and name "big hill" give "ABC:BIG HILL". In Edit mode the old
    ''' entry is first removed from the grid, from allPropertyList and from the old security's list.
    ''' A change of symbol or name therefore moves the property rather than copying it.
    ''' </summary>
    Private Sub btnPropertySave_Click(sender As Object, e As EventArgs) Handles btnPropertySave.Click

        Dim mAPickProperty As New MiningPropertyClass
        Dim mSym As String
        ' PropertyIdOld and mSecurityPropertyOld were set when the Edit menu item filled the
        ' panel. This branch relies on that, and on a grid row still being selected.
        If PropertyEditType = "Edit" Then
            GridProperties.Rows.Remove(GridProperties.SelectedRows(0))
            If allPropertyList.Contains(PropertyIdOld) Then
                allPropertyList.Remove(PropertyIdOld)
            End If

            Dim tmpPropertyList As List(Of MiningPropertyClass) = mSecurityPropertyOld.PropertyList
            If tmpPropertyList.Count > 0 Then
                Dim i As Integer
                For i = tmpPropertyList.Count - 1 To 0 Step -1
                    Dim mP As MiningPropertyClass = tmpPropertyList(i)
                    If mP.ID = PropertyIdOld Then
                        tmpPropertyList.RemoveAt(i)
                    End If
                Next
            End If

        End If
        mSym = txtSymbolProperty.Text.Trim.ToUpper
        Dim mPName As String = txtPropertyName.Text.Trim.ToUpper
        PropertyId = mSym & ":" & mPName
        mSecurityProperty = GetSecurityFromSymbol(mSym, True)

        With mAPickProperty
            .ID = PropertyId
            .Symbol = mSym
            .PropertyName = mPName
            .MapName = txtMapName.Text.Trim
            ' Empty numeric and coordinate boxes leave the property's default values. Int
            ' truncates the percentage text, e.g. "12.7" gives 12. Sector is taken from the
            ' security's SectorServer, not from a text box.
            If txtPercentage.Text.Length > 0 Then .Percentage = Int(txtPercentage.Text.Trim)
            .JV = txtJV.Text.Trim
            .Sector = mSecurityProperty.SectorServer
            .DetailSector = txtDetailSector.Text.Trim
            .HotArea = txtHotArea.Text.Trim
            .AreaPlayer = txtAreaPlayer.Text.Trim
            If txtLongitude.Text.Length > 0 Then .LngCentre = txtLongitude.Text.Trim
            If txtLatitude.Text.Length > 0 Then .LatCentre = txtLatitude.Text.Trim
            If txtLongitude1.Text.Length > 0 Then .LngMapCorner1 = txtLongitude1.Text.Trim
            If txtLatitude1.Text.Length > 0 Then .LatMapCorner1 = txtLatitude1.Text.Trim
            If txtLongitude2.Text.Length > 0 Then .LngMapCorner2 = txtLongitude2.Text.Trim
            If txtLatitude2.Text.Length > 0 Then .LatMapCorner2 = txtLatitude2.Text.Trim
            If txtMapZoom.Text.Length > 0 Then .MapZoom = txtMapZoom.Text.Trim
            .Province = txtProvince.Text.Trim
            .Country = txtCountry.Text.Trim
            .ProductionInfo = txtProductionInfo.Text.Trim
            .DrillingResult = txtDrillingResult.Text.Trim
            .NI43_101 = txtNi43_101.Text.Trim
            .KeyWords = txtPropertyKeyWords.Text.Trim
            .Note = txtPropertyNote.Text.Trim
        End With
        ' The keyed collection raises an error on Add with a key that already exists, so any entry
        ' with the same ID is removed first. Saving an unchanged ID therefore replaces it.
        If allPropertyList.Contains(PropertyId) Then
            allPropertyList.Remove(PropertyId)
        End If
        allPropertyList.Add(mAPickProperty, PropertyId)
        Dim tmpPropertyList1 As List(Of MiningPropertyClass) = mSecurityProperty.PropertyList
        ' Removes any earlier copy with the same ID from the security's own list, so the list
        ' holds one entry per ID after the Add below.
        If tmpPropertyList1.Count > 0 Then
            Dim i As Integer
            For i = tmpPropertyList1.Count - 1 To 0 Step -1
                Dim mP As MiningPropertyClass = tmpPropertyList1(i)
                If mP.ID = PropertyId Then
                    tmpPropertyList1.RemoveAt(i)
                End If
            Next
        End If
        mSecurityProperty.PropertyList.Add(mAPickProperty)
        ' The grid is rebuilt from the security just saved to, so after a symbol change it shows
        ' the new symbol's properties.
        ShowPropertyInGrid(mSecurityProperty)
        SavePropertyList()
        clearPropertyTxt()
        groupProperty.Visible = False
    End Sub
    ''' <summary>
    ''' Writes every property of allPropertyList to the data folder; loadPropertiesFromFile reads
    ''' it back at the next start.
    ''' </summary>
    Public Sub SavePropertyList()
        ' File.Create overwrites any existing file, so each save replaces the whole list, written
        ' as UTF-8 JSON.
        Dim StreamWriterProperty As System.IO.FileStream = System.IO.File.Create(DataDir_C & "\PropertyMap\PropertyList.json")
        Dim allPropertyText As String = JsonConvert.SerializeObject(allPropertyList)
        Dim TextBytes() As Byte = System.Text.Encoding.UTF8.GetBytes(allPropertyText)
        StreamWriterProperty.Write(TextBytes, 0, TextBytes.Length)
        StreamWriterProperty.Close()
    End Sub
    ''' <summary>
    ''' Blanks every direct child of the property panel whose name contains "txt" in any case, e.g.
    ''' txtJV and txtMapZoom. Other controls keep their values.
    ''' </summary>
    Private Sub clearPropertyTxt()

        For Each textbox As Control In groupProperty.Controls
            If InStr(textbox.Name, "txt", CompareMethod.Text) > 0 Then
                textbox.Text = ""
            End If
        Next
    End Sub
    ''' <summary>
    ''' Starts Add mode with the symbol box preset to the current combo box symbol. Other fields
    ''' keep whatever they held.
    ''' </summary>
    Private Sub AddNewToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles AddNewToolStripMenuItem.Click
        MySymbol = Cmb_Symbol.Text
        txtSymbolProperty.Text = MySymbol
        groupProperty.Visible = True
        PropertyEditType = "Add"


        groupProperty.BringToFront()

    End Sub
    ''' <summary>
    ''' With a grid row selected, enters Edit mode and fills the panel from the stored property
    ''' whose ID is the current symbol plus the row's first cell (the property name), uppercased.
    ''' With no row selected it falls back to Add mode.
    ''' </summary>
    Private Sub EditToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles EditToolStripMenuItem.Click
        MySymbol = Cmb_Symbol.Text
        txtSymbolProperty.Text = MySymbol
        groupProperty.Visible = True
        groupProperty.BringToFront()

        If GridProperties.SelectedRows.Count > 0 Then
            PropertyEditType = "Edit"
            oldPropertyName = GridProperties.SelectedRows(0).Cells(0).Value.ToString.ToUpper
            mSecurityPropertyOld = GetSecurityFromSymbol(MySymbol, True)
            PropertyIdOld = UCase(MySymbol & ":" & oldPropertyName)

            ' If the ID is not in allPropertyList, the panel keeps its previous text, yet Save
            ' will still remove the selected row and the old ID.
            If allPropertyList.Contains(PropertyIdOld) Then
                Dim mPropertyOld As MiningPropertyClass = allPropertyList.Item(PropertyIdOld)
                With mPropertyOld
                    txtSymbolProperty.Text = .Symbol
                    txtPropertyName.Text = .PropertyName
                    txtPercentage.Text = .Percentage.ToString
                    txtJV.Text = .JV
                    txtDetailSector.Text = .DetailSector
                    txtHotArea.Text = .HotArea
                    txtAreaPlayer.Text = .AreaPlayer
                    txtLongitude.Text = .LngCentre.ToString
                    txtLatitude.Text = .LatCentre.ToString
                    txtLongitude1.Text = .LngMapCorner1.ToString
                    txtLatitude1.Text = .LatMapCorner1.ToString
                    txtLongitude2.Text = .LngMapCorner2.ToString
                    txtLatitude2.Text = .LatMapCorner2.ToString
                    txtMapName.Text = .MapName
                    txtMapZoom.Text = .MapZoom.ToString
                    txtProvince.Text = .Province
                    txtCountry.Text = .Country
                    txtProductionInfo.Text = .ProductionInfo
                    txtDrillingResult.Text = .DrillingResult
                    txtNi43_101.Text = .NI43_101
                    txtPropertyKeyWords.Text = .KeyWords
                    txtPropertyNote.Text = .Note
                End With
            End If
        Else
            PropertyEditType = "Add"
        End If
    End Sub
    ''' <summary>
    ''' Clears both the property grid and the area-play grid, then adds one row per property of the
    ''' given security in list order. The values must follow the property grid's column order.
    ''' </summary>
    Public Sub ShowPropertyInGrid(ByRef mSecurity2 As SecurityClass)
        GridProperties.Rows.Clear()
        GridAreaPlay.Rows.Clear()
        Dim i As Integer

        Dim tmpPropertyList As List(Of MiningPropertyClass) = mSecurity2.PropertyList
        If tmpPropertyList.Count > 0 Then
            For i = 0 To tmpPropertyList.Count - 1
                Dim mP As MiningPropertyClass = tmpPropertyList(i)
                With mP
                    GridProperties.Rows.Add(.PropertyName, .Sector, .DetailSector, .Percentage, .JV, .HotArea, .AreaPlayer, .NI43_101, .DrillingResult, .ProductionInfo, .Note)
                End With
            Next
        End If
    End Sub
    ''' <summary>
    ''' Deletes every selected property of the current symbol from allPropertyList and the
    ''' security's list. The grid is then rebuilt once from the remaining list and the file saved
    ''' once.
    ''' </summary>
    Private Sub DeleteToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles DeleteToolStripMenuItem.Click
        MySymbol = Cmb_Symbol.Text.ToUpper
        If GridProperties.SelectedRows.Count > 0 Then
            Dim j As Integer
            ' Runs from the last selection down. Each ID is built from the row's first cell, the
            ' same way the Edit handler builds it.
            For j = GridProperties.SelectedRows.Count - 1 To 0 Step -1

                oldPropertyName = GridProperties.SelectedRows(j).Cells(0).Value.ToString.ToUpper
                mSecurityPropertyOld = GetSecurityFromSymbol(MySymbol, True)
                PropertyIdOld = MySymbol & ":" & oldPropertyName
                If allPropertyList.Contains(PropertyIdOld) Then
                    allPropertyList.Remove(PropertyIdOld)
                End If
                Dim tmpPropertyList As List(Of MiningPropertyClass) = mSecurityPropertyOld.PropertyList
                If tmpPropertyList.Count > 0 Then
                    For i = tmpPropertyList.Count - 1 To 0 Step -1
                        If tmpPropertyList(i).ID = PropertyIdOld Then
                            tmpPropertyList.RemoveAt(i)
                        End If
                    Next
                End If

            Next
            ShowPropertyInGrid(mSecurityPropertyOld)
            SavePropertyList()
        End If
    End Sub
    ''' <summary>
    ''' Clicking a property row fills the area-play grid and shows the property's map image when one
    ''' exists.
    ''' </summary>
    Private Sub gridProperties_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles GridProperties.CellClick
        Dim i, j As Integer
        Dim mMapFile As String
        Dim s As String = ""
        Dim mSym As String = ""
        Dim mPlayer As String = ""
        If GridProperties.SelectedRows.Count > 0 Then
            oldPropertyName = GridProperties.SelectedRows(0).Cells(0).Value.ToString.ToUpper
            mSecurityPropertyOld = GetSecurityFromSymbol(MySymbol, True)
            PropertyIdOld = UCase(MySymbol & ":" & oldPropertyName)
            GridAreaPlay.Rows.Clear()
            Dim tmpPropertyList As List(Of MiningPropertyClass) = mSecurityPropertyOld.PropertyList
            If tmpPropertyList.Count > 0 Then
                For i = tmpPropertyList.Count - 1 To 0 Step -1
                    If tmpPropertyList(i).ID = PropertyIdOld Then
                        If tmpPropertyList(i).AreaPlayer.Length > 0 Then
                            ' AreaPlayer holds one entry per CRLF-separated line in the form
                            ' "SYMBOL/PLAYER/info". For example, "abc/North Zone/next door" gives
                            ' symbol "ABC", player "NORTH ZONE" and lookup key "ABC:NORTH ZONE".
                            ' Empty lines and lines with fewer than three parts are skipped.
                            Dim allAreaPlayers() As String = Split(tmpPropertyList(i).AreaPlayer, vbCrLf)
                            For j = 0 To allAreaPlayers.Length - 1
                                If allAreaPlayers(j).Length > 0 Then
                                    Dim aPlayer() As String = Split(allAreaPlayers(j), "/")
                                    If aPlayer.Length >= 3 Then
                                        mSym = UCase(aPlayer(0))
                                        mPlayer = aPlayer(1).ToUpper
                                        s = aPlayer(2)
                                        Dim mSymSecurity As SecurityClass = GetSecurityFromSymbol(mSym, True)
                                        Dim mPropertyName As String = mSym & ":" & UCase(mPlayer)
                                        Dim pp As MiningPropertyClass
                                        ' When the key is not in allPropertyList, a new blank
                                        ' property is used, so the row shows that class's default
                                        ' values after the symbol, price, player and info.
                                        If allPropertyList.Contains(mPropertyName) Then
                                            pp = allPropertyList.Item(mPropertyName)
                                        Else
                                            pp = New MiningPropertyClass
                                        End If

                                        Dim mPorperty As MiningPropertyClass = pp
                                        GridAreaPlay.Rows.Add(mSym, mSymSecurity.LastPrice, mPlayer, s, mPorperty.Sector, mPorperty.DetailSector, mPorperty.Percentage, mPorperty.JV, mPorperty.HotArea, mPorperty.AreaPlayer, mPorperty.NI43_101, mPorperty.DrillingResult, mPorperty.ProductionInfo, mPorperty.Note)
                                    End If
                                End If
                            Next
                        End If

                        ' The map is read from DataDir_C\PropertyMap\Maps\<MapName>.jpg and shown
                        ' only if that file exists.
                        If tmpPropertyList(i).MapName.Length > 0 Then
                            mMapFile = DataDir_C & "\PropertyMap\Maps\" & tmpPropertyList(i).MapName & ".jpg"
                            If System.IO.File.Exists(mMapFile) = True Then
                                ShowPropertyMap(mMapFile, tmpPropertyList(i))
                            End If
                        End If
                    End If
                Next
            End If


        End If
    End Sub
    Private Sub ShowPropertyMap(ByVal MapFileName As String, ByRef PropertySelected As MiningPropertyClass)

        ' Colons become "|" and backslashes "/", matching the "c|1.jpg" path form that the
        ' template replacement below looks for.
        MapFileName = Replace(MapFileName, ":", "|")
        MapFileName = Replace(MapFileName, "\", "/")
        If htmlPropertyMapTemplate.Length > 0 Then
            Dim signalhtml As String
            With PropertySelected
                ' Fills the map template by text replacement: the title, the image path, the
                ' centre point, the two corner points (each written "lat,lng") and the zoom level
                ' that follows the final comma.
                signalhtml = Replace(htmlPropertyMapTemplate, "WebTitleName", PropertySelected.PropertyName)
                signalhtml = Replace(signalhtml, "c|1.jpg", MapFileName)
                signalhtml = Replace(signalhtml, "58.6426,-125.0132", .LatCentre.ToString & "," & .LngCentre.ToString)
                signalhtml = Replace(signalhtml, "48.4,-139.4824", .LatMapCorner1.ToString & "," & .LngMapCorner1.ToString)
                signalhtml = Replace(signalhtml, "67.7760,-114.0381", .LatMapCorner2.ToString & "," & .LngMapCorner2.ToString)
                signalhtml = Replace(signalhtml, ",5)", "," & .MapZoom & ")")

            End With

        End If
    End Sub

    Private Sub gridProperties_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles GridProperties.CellContentClick

    End Sub

    Private Sub gridAreaPlay_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles GridAreaPlay.CellClick
        If GridAreaPlay.SelectedRows.Count > 0 Then
            Dim mSym As String = GridAreaPlay.SelectedRows(0).Cells(0).Value.ToString.ToUpper
            Dim mSymSecurity As SecurityClass = GetSecurityFromSymbol(mSym, True)
        End If
    End Sub

    Private Sub gridAreaPlay_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles GridAreaPlay.CellContentClick
    End Sub

#End Region

    Private Sub BtnHidePPgrp_Click(sender As Object, e As EventArgs) Handles btnHidePPgrp.Click
        grpPP.Visible = False
    End Sub

    Private Sub ComboBox1_SelectedIndexChanged(sender As Object, e As EventArgs)

    End Sub

    ''' <summary>
    ''' Re-lays out the panels on every resize. Fixed thresholds are scaled by
    ''' MySetting.ScreenRatio, and each splitter is moved only when the computed distance or panel
    ''' height allows it.
    ''' </summary>
    Private Sub Ctrl_DetailWindow_Resize(sender As Object, e As EventArgs) Handles Me.Resize
        ' Centres the description box horizontally and places it 2 pixels below the company name.
        RtxDescription.Left = (Me.Width - RtxDescription.Width) / 2
        RtxDescription.Top = Lbl_CompanyName.Top + Lbl_CompanyName.Height + 2

        ' Sets the chart/Level 2 splitter so the right panel is just wide enough for the sell
        ' button plus a 5-unit margin. A result of zero or less is skipped because it would not be
        ' a valid distance.
        Dim mDistance As Integer = SplitContainer_ChartAndL2.Width - (Btn_Sell.Location.X + Btn_Sell.Width + 5 * MySetting.ScreenRatio)
        If mDistance > 0 Then SplitContainer_ChartAndL2.SplitterDistance = mDistance

        mDistance = SplitContainer_SecInfo_Order.Height - (Btn_Sell.Location.Y + Btn_Sell.Height + Lbl_AskSize.Height + 6 * MySetting.ScreenRatio)
        If mDistance > 0 Then SplitContainer_SecInfo_Order.SplitterDistance = mDistance

        ' The splitters are set to fractions of the panel height, and "/" yields a Double that is
        ' rounded when assigned. For example, a 301-pixel Level 2 panel gives 301 / 3 = 100.33, so
        ' the splitter goes to 100.
        If SplitContainer_Level2_TradesAccount.Height > 60 * MySetting.ScreenRatio Then
            SplitContainer_Level2_TradesAccount.SplitterDistance = (SplitContainer_Level2_TradesAccount.Height) / 3
        End If
        If SplitContainer_Trades_Account.Height > 70 * MySetting.ScreenRatio Then
            SplitContainer_Trades_Account.SplitterDistance = (SplitContainer_Trades_Account.Height) / 4
        End If
        If SplitContainer_Account.Height > 60 * MySetting.ScreenRatio Then
            SplitContainer_Account.SplitterDistance = (SplitContainer_Account.Height) * 2 / 5
        End If

        If SplitContainer_ChartAndNews.Height > 60 * MySetting.ScreenRatio Then
            SplitContainer_ChartAndNews.SplitterDistance = SplitContainer_ChartAndNews.Height * 2 / 3
        End If
    End Sub
End Class
