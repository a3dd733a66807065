' Sets up the top-list user control when it loads. It moves the header panels into their split
' panels, configures the hot-sector grid and registers its inner grid for real-time updates, and
' draws the tab captions itself. Two checkboxes show or collapse the CA and US halves of
' SplitContainer1 and record the choice in the shared user settings. A pin button moves the shared
' Panel_TopList between FrmTopList and the main form's Panel_Main, and SeparateWindow tracks where
' it is. Hot-sector labels use public handlers that load the sector named after the asterisk in
' their text into the hot-sector grid, and show a tooltip after a delay.
Partial Public Class Ctrl_TopList
    Inherits System.Windows.Forms.UserControl

    ''' <summary>
    ''' False while the control sits in the main form and True while it is in FrmTopList; only the
    ''' pin button handler changes it.
    ''' </summary>
    Public SeparateWindow As Boolean

    Private Sub Panel_TopList_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        ' Each of these panels gets the control's default cursor set explicitly rather than taking
        ' the cursor of its SplitContainer.
        SplitContainer2.Panel1.Cursor = Me.DefaultCursor
        SplitContainer3.Panel1.Cursor = Me.DefaultCursor
        SplitContainer4.Panel1.Cursor = Me.DefaultCursor
        SplitContainer4.Panel2.Cursor = Me.DefaultCursor
        SplitContainer5.Panel1.Cursor = Me.DefaultCursor
        SplitContainer5.Panel2.Cursor = Me.DefaultCursor


        ' The header panel is pinned to the top of its split panel at full width, and the anchor
        ' keeps it stretched when the split panel is resized later.
        With Panel_Lbl_HotCA           '! 10/20/19
            .Parent = SplitContainer2.Panel1
            .Left = 0
            .Top = 0
            .Width = SplitContainer2.Panel1.Width
            .Anchor = AnchorStyles.Top Or AnchorStyles.Left Or AnchorStyles.Right
        End With
        With Panel_Lbl_HotUS
            .Parent = SplitContainer3.Panel1
            .Left = 0
            .Top = 0
            .Width = .Parent.Width
            .Anchor = AnchorStyles.Top Or AnchorStyles.Left Or AnchorStyles.Right

        End With

        With Panel_Hot_USAH
            .Parent = SplitContainer_AH_1.Panel1
            .Left = 0
            .Top = 0
            .Width = .Parent.Width
            .Anchor = AnchorStyles.Top Or AnchorStyles.Left Or AnchorStyles.Right

        End With

        '-------- Grid hot sector
        With HotSector.GridHotSector
            ' The logo column follows the user's preference as read at load time.
            If PublicVar_C.User.ShowCompanyLogo = True Then
                .Col_CompanyLogo.Visible = True
            Else
                .Col_CompanyLogo.Visible = False

            End If
            .Parent = TabPage_HotSectorList
            .Dock = DockStyle.Fill
            .Tag = "GridHotSector"
            .MyDgv.Tag = "Dgv_HotSector"
            ' The grid is registered under its Tag only once, so loading the control again does
            ' not add a duplicate entry.
            If PublicVar_C.GridList_UpdateRT.Contains(CStr(.Tag)) = False Then
                PublicVar_C.GridList_UpdateRT.Add(
                    HotSector.GridHotSector.MyDgv,
                    CStr(.Tag),
                    Nothing,
                    Nothing)
            End If

        End With

        TabControl_TopList.Dock = DockStyle.Fill

        ' These buttons are raised above the tab control, which now fills the whole control and
        ' would otherwise cover them.
        ChkTopList_CA.BringToFront()
        ChkTopList_US.BringToFront()
        Btn_ChangeParentWindow_TopList.BringToFront()
        Btn_TopScanSetting.BringToFront()

        ' With OwnerDrawFixed the tab control raises DrawItem for each tab, and
        ' TabControl_TopList_DrawItem paints the captions.
        TabControl_TopList.DrawMode = TabDrawMode.OwnerDrawFixed

    End Sub

    ''' <summary>
    ''' Checked shows Panel1 (CA) and unchecked collapses it. Saving is skipped while FrmsReady is
    ''' False, so setting the checkbox during startup does not write the settings back.
    ''' </summary>
    Private Sub ChkTopList_CA_CheckedChanged(sender As Object, e As EventArgs) Handles ChkTopList_CA.CheckedChanged
        If ChkTopList_CA.Checked = True Then
            SplitContainer1.Panel1Collapsed = False
            PublicVar_C.User.ShowTopList_CA = True

        Else
            SplitContainer1.Panel1Collapsed = True
            PublicVar_C.User.ShowTopList_CA = False
        End If
        If PublicVar_C.User.FrmsReady = True Then
            TopListScan_User.SaveTopScanSetting()
        End If
    End Sub

    ''' <summary>
    ''' Same as the CA handler but for Panel2. If both boxes are cleared, SplitContainer1 keeps one
    ''' panel visible, because a SplitContainer cannot collapse both panels.
    ''' </summary>
    Private Sub ChkTopList_US_CheckedChanged(sender As Object, e As EventArgs) Handles ChkTopList_US.CheckedChanged
        If ChkTopList_US.Checked = True Then
            SplitContainer1.Panel2Collapsed = False
            PublicVar_C.User.ShowTopList_US = True


        Else
            SplitContainer1.Panel2Collapsed = True
            PublicVar_C.User.ShowTopList_US = False
        End If

        If PublicVar_C.User.FrmsReady = True Then
            TopListScan_User.SaveTopScanSetting()
        End If

    End Sub

    Private Sub BtnScanSettingClose_Click(sender As Object, e As EventArgs) Handles BtnScanSettingClose.Click
        GrpTopScanSettting.Visible = False
    End Sub
    ''' <summary>
    ''' Opens the settings group at a fixed offset of 50,50 and raises it above the other controls.
    ''' </summary>
    Private Sub BtnTopScanSetting_Click(sender As Object, e As EventArgs) Handles Btn_TopScanSetting.Click
        GrpTopScanSettting.Visible = True
        GrpTopScanSettting.Left = 50
        GrpTopScanSettting.Top = 50
        GrpTopScanSettting.BringToFront()
    End Sub

    ''' <summary>
    ''' The CA and US apply buttons make the same parameterless save call.
    ''' </summary>
    Private Sub BtnTopScanSettingApply_CA_Click(sender As Object, e As EventArgs) Handles BtnTopScanSettingApply_CA.Click
        TopListScan_User.SaveTopScanSetting()

    End Sub

    Private Sub BtnTopScanSettingApply_US_Click_1(sender As Object, e As EventArgs) Handles BtnTopScanSettingApply_US.Click
        TopListScan_User.SaveTopScanSetting()

    End Sub

    Private Sub BtnChangeParentWindow_TopList_Click(sender As Object, e As EventArgs) Handles Btn_ChangeParentWindow_TopList.Click

        ' Moves the shared PublicVar_C.Panel_TopList instance, which is not necessarily Me, and
        ' updates the pin image to match the new state.
        If SeparateWindow = False Then
            'Change from being part of MainForm to separate window
            Btn_ChangeParentWindow_TopList.Tag = "M"
            Btn_ChangeParentWindow_TopList.BackgroundImage = PublicVar_C.Img_Pin
            SeparateWindow = True
            PublicVar_C.Panel_TopList.Parent = FrmTopList
            FrmTopList.Show()
            FrmTopList.BringToFront()
        Else
            'Change from being separate window to part of MainForm
            Btn_ChangeParentWindow_TopList.Tag = "S"
            Btn_ChangeParentWindow_TopList.BackgroundImage = PublicVar_C.Img_UnPin
            SeparateWindow = False
            ' The floating window is hidden before the panel is taken back into the main form's
            ' Panel_Main.
            FrmTopList.Visible = False
            With PublicVar_C.MainForm_ATM
                PublicVar_C.Panel_TopList.Parent = .Panel_Main
                PublicVar_C.Panel_TopList.Dock = DockStyle.Fill
                PublicVar_C.Panel_TopList.BringToFront()
                .BringToFront()
            End With
            'Must set Panel_TopList parent to MainForm before setting up dockstyle & visible

        End If
        ' This runs in both directions, so the panel also fills FrmTopList when it floats.
        PublicVar_C.Panel_TopList.Dock = DockStyle.Fill

    End Sub
    ''' <summary>
    ''' Each width is a base pixel size scaled by ScreenRatio; CInt rounds to even, so a ratio of
    ''' 1.25 turns 70 into 87.5 and then 88. Columns 1 to 5 keep their widths, and the grid must
    ''' have at least 13 columns.
    ''' </summary>
    Public Sub SetDgvColWidth(ByRef Dgv As DataGridView)
        Dgv.Columns(0).Width = CInt(70 * PublicVar_C.MySetting.ScreenRatio)
        'Symbol
        Dgv.Columns(6).Width = CInt(60 * PublicVar_C.MySetting.ScreenRatio)
        'Gap
        Dgv.Columns(7).Width = CInt(60 * PublicVar_C.MySetting.ScreenRatio)
        'Extend
        Dgv.Columns(8).Width = CInt(60 * PublicVar_C.MySetting.ScreenRatio)
        'range
        Dgv.Columns(9).Width = CInt(60 * PublicVar_C.MySetting.ScreenRatio)
        'volume
        Dgv.Columns(10).Width = CInt(60 * PublicVar_C.MySetting.ScreenRatio)
        'Trend
        Dgv.Columns(11).Width = CInt(90 * PublicVar_C.MySetting.ScreenRatio)
        'Pattern
        Dgv.Columns(12).Width = CInt(80 * PublicVar_C.MySetting.ScreenRatio)
    End Sub


    Private Sub Ctrl_TopList_Resize(sender As Object, e As EventArgs) Handles Me.Resize


    End Sub

    ''' <summary>
    ''' There is no Handles clause, so this handler runs only for labels attached to it with
    ''' AddHandler.
    ''' </summary>
    Public Sub Lbl_Hot_Click(sender As Object, e As EventArgs)
        Dim IpCouS As Int32
        Dim wrdCaption As String = "", SignalMode As String
        '! 28 March 2024
        Dim SelectedLable As Label = CType(sender, Label)
        With SelectedLable
            wrdCaption = .Text
            ' A Tag containing "CA" selects CA, and any other tag counts as US. The Tag must not
            ' be Nothing, or ToString throws.
            If .Tag.ToString.IndexOf("CA") >= 0 Then
                SignalMode = "CA"

            ElseIf .Tag.ToString.IndexOf("US") >= 0 Then
                SignalMode = "US"
            Else
                SignalMode = "US"
            End If
            IpCouS = wrdCaption.IndexOf("*")

            ' For example, the caption "3*Energy" gives IpCouS = 1 and the sector " Energy" is
            ' passed untrimmed. A caption with no asterisk (-1), or with the asterisk first (0),
            ' is ignored.
            If IpCouS > 0 Then
                wrdCaption = wrdCaption.Substring(IpCouS + 1)
                If wrdCaption.Trim.Length > 0 Then
                    ' The hot-sector tab is brought forward before its grid is filled.
                    PublicVar_C.Panel_TopList.TabControl_TopList.SelectedTab = PublicVar_C.Panel_TopList.TabPage_HotSectorList
                    SectorAndWatchList.PutSecuritysInDgv_Sector_SA(wrdCaption, SignalMode, HotSector.GridHotSector.MyDgv, HotSector.GridHotSector)
                End If
            End If
        End With
    End Sub

    Public Sub Lbl_Hot_MouseEnter(sender As Object, e As EventArgs)

        Dim lblHot As Label = CType(sender, Label)
        ' The text is only stored here; the main form's timer shows it after a delay, so passing
        ' quickly over a label shows nothing.
        PublicVar_C.ToolTip_Text = lblHot.Text
        PublicVar_C.MainForm_ATM.Timer_DelayToShowToolTip.Enabled = True

    End Sub

    Public Sub Lbl_Hot_MouseLeave(sender As Object, e As EventArgs)

        Dim lblHot As Label = CType(sender, Label)
        ToolTipModule.HideToolTip()

    End Sub

    ''' <summary>
    ''' Saves the settings and closes the group, then rebuilds the hot-sector lists for the argument
    ''' pairs (0,0), (0,1) and (3,1).
    ''' </summary>
    Private Sub Btn_ApplyHotSectorSettings_Click(sender As Object, e As EventArgs) Handles Btn_ApplyHotSectorSettings.Click
        TopListScan_User.SaveTopScanSetting()
        GrpTopScanSettting.Visible = False
        TopList_Process.GetHotSectorList(0, 0)
        TopList_Process.GetHotSectorList(0, 1)
        TopList_Process.GetHotSectorList(3, 1)

    End Sub

    Private Sub TabControl_TopList_SelectedIndexChanged(sender As Object, e As EventArgs) Handles TabControl_TopList.SelectedIndexChanged
        ' Refresh repaints every tab, so the previously selected caption turns black again and the
        ' new one is drawn red.
        TabControl_TopList.Refresh()

    End Sub

    Private Sub TabControl_TopList_DrawItem(sender As Object, e As DrawItemEventArgs) Handles TabControl_TopList.DrawItem

        With CType(sender, TabControl)
            ' Get the tab page and the font to draw its caption with
            Dim selectedTabPage As TabPage = .TabPages(e.Index)
            Dim tabFont As Font = e.Font

            ' Set the brush color based on the selected state
            Dim brushColor As Color
            ' The selected tab's caption is red and the others are black, and the text is centred
            ' both ways within the tab's bounds. Only the text is drawn here, not the tab
            ' background.
            If e.State.HasFlag(DrawItemState.Selected) Then
                brushColor = Color.Red  ' Active tab (selected)
            Else
                brushColor = Color.Black ' Inactive tabs
            End If

            ' Draw the text
            Using textBrush As New SolidBrush(brushColor)
                ' Determine the bounds of the tab's text area
                Dim tabBounds As Rectangle = e.Bounds

                ' Draw the text within the tab bounds
                Using sf As New StringFormat()
                    sf.Alignment = StringAlignment.Center
                    sf.LineAlignment = StringAlignment.Center
                    e.Graphics.DrawString(selectedTabPage.Text, tabFont, textBrush, tabBounds, sf)
                End Using
            End Using
        End With

    End Sub

End Class
