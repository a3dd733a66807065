' Builds the news view. The constructor creates six Ctrl_Grid_News panels in code, places each in
' its split container or search panel, and tags each grid with its own name. It registers every
' grid except the search grid in GeneralList.AllAlertList, then copies saved values from
' NewsProcess and PublicVar_C.User into the setting controls. On Load, the general news panel is
' raised above the other stacked panels and the splitters are sized. A left-button drag on the
' control moves its parent.
Partial Public Class Ctrl_News
    Inherits System.Windows.Forms.UserControl

    Public Property SeparateWindow As Boolean
    ''' <summary>
    ''' Starts as PanelNewsCA, which is set near the end of the constructor.
    ''' </summary>
    Public Property CurrentPanelNews As Ctrl_Grid_News  '目前处于menu Current是哪个panelnews

    ''' <summary>
    ''' Reset on each left-button press so the correction in MouseMove runs once per drag.
    ''' </summary>
    Private IsFirstMove As Boolean = True  '窗体fomr第一次移动 鼠标点击时会落后一步


    Private Sub Ctrl_News_MouseMove(sender As Object, e As MouseEventArgs) Handles Me.MouseMove
        If e.Button = MouseButtons.Left Then  '只要按下左键就可以移动窗体
            If IsFirstMove Then  '第一次移动时需要矫正2次落后移动
                IsFirstMove = False
                ' Enlarges the grab offset by 8 pixels on each axis once per drag. Later moves in
                ' the same drag reuse the adjusted offset.
                MouseOldLocation.X += 8
                MouseOldLocation.Y += 8
            End If
            ' MousePosition is in screen coordinates, so subtracting the grab offset keeps the
            ' same point under the cursor. The parent moves, not this control, so a parent must
            ' exist.
            Parent.Location = MousePosition - MouseOldLocation
        End If
    End Sub

    Private Sub Ctrl_News_MouseDown(sender As Object, e As MouseEventArgs) Handles Me.MouseDown
        If e.Button = MouseButtons.Left Then
            IsFirstMove = True  '第一次移动开始，左键按下是一个事件
            ' Relative to this control, which is what MouseMove subtracts from the screen
            ' position.
            MouseOldLocation = e.Location  '鼠标相对控件的位置
        End If
    End Sub
    Public Sub New()

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        Ctrl_AccountInfo.DBufferDataGridView(GridNewsSymbolChg, True)
        GrpNewsSetting.Parent = Me

        PanelNewsCA = New Ctrl_Grid_News  'NewsCA   为动态创建的控件增加事件
        With PanelNewsCA
            .Parent = SplitContainer_NewsCA_NewsUS.Panel1
            .Dock = DockStyle.Fill
            ' The label and check box are brought in front of the docked grid so it does not cover
            ' them.
            .lbl_UnRead.BringToFront()
            .Chk_NewsAlarm.BringToFront()
            .DgvNews.Tag = "Dgv_News_CA"
        End With

        PanelNewsUS = New Ctrl_Grid_News   'NewsUS
        With PanelNewsUS
            .Parent = SplitContainer_NewsCA_NewsUS.Panel2
            .Dock = DockStyle.Fill
            .lbl_UnRead.BringToFront()
            .Chk_NewsAlarm.BringToFront()
            .DgvNews.Tag = "Dgv_News_US"
        End With

        PanelNewsImportant = New Ctrl_Grid_News  'Important   手动取消操作
        With PanelNewsImportant
            .Parent = SplitContainer_ImPortant_ChangeNewSymbol.Panel1
            .Dock = DockStyle.Fill
            ' The important panel hides both the unread label and the alarm box. The Sedar panels
            ' hide only the alarm box and disable the read menu item.
            .lbl_UnRead.Visible = False
            .Chk_NewsAlarm.Visible = False
            .DgvNews.Tag = "Dgv_News_Important"
        End With

        PanelNewsSedarCA = New Ctrl_Grid_News  'SedarCA
        With PanelNewsSedarCA
            .Parent = SplitContainer_Sedar_CA_US.Panel1
            .Dock = DockStyle.Fill
            .Chk_NewsAlarm.Visible = False
            .DgvNews.Tag = "Dgv_News_SedarCA"
            .ToolStripMenuItemNewsRead.Enabled = False
        End With

        PanelNewsSedarUS = New Ctrl_Grid_News  'SedarUS
        With PanelNewsSedarUS
            .Parent = SplitContainer_Sedar_CA_US.Panel2
            .Dock = DockStyle.Fill
            .Chk_NewsAlarm.Visible = False
            .DgvNews.Tag = "Dgv_News_SedarUS"
            .ToolStripMenuItemNewsRead.Enabled = False
        End With

        PanelNewsSearch = New Ctrl_Grid_News  'News_Search
        With PanelNewsSearch
            .Parent = Panel_NewsSearch
            ' Places the grid 5 pixels below the button with 1-pixel sides. For example, with a
            ' 23-pixel button and a 400-pixel panel, Top is 28 and Height is 400 - 28 - 5 = 367.
            ' The four-way anchor keeps these margins as the panel resizes.
            .Top = Btn_NewsSearch.Height + 5
            .Left = 1
            .Height = Panel_NewsSearch.Height - .Top - 5
            .Width = Panel_NewsSearch.Width - 2
            .Anchor = AnchorStyles.Bottom Or AnchorStyles.Left Or AnchorStyles.Top Or AnchorStyles.Right
            .lbl_UnRead.Visible = False
            .Chk_NewsAlarm.Visible = False
            .DgvNews.Tag = "Dgv_News_Search"
            .ToolStripMenuItemNewsRead.Enabled = False
        End With

        ' The four content panels get the same bounds and anchors, so they overlap exactly.
        ' Z-order decides which one is seen.
        With Panel_GeneralNews
            .Top = Btn_GeneralNews.Top + Btn_GeneralNews.Height + 2
            .Left = 0
            .Width = Width
            .Height = Height - 2
            .Anchor = AnchorStyles.Bottom Or AnchorStyles.Left Or AnchorStyles.Top Or AnchorStyles.Right
        End With

        With Panel_Sedar
            .Top = Btn_GeneralNews.Top + Btn_GeneralNews.Height + 2
            .Left = 0
            .Width = Width
            .Height = Height - 2
            .Anchor = AnchorStyles.Bottom Or AnchorStyles.Left Or AnchorStyles.Top Or AnchorStyles.Right
        End With

        With Panel_NewsSearch
            .Top = Btn_GeneralNews.Top + Btn_GeneralNews.Height + 2
            .Left = 0
            .Width = Width
            .Height = Height - 2
            .Anchor = AnchorStyles.Bottom Or AnchorStyles.Left Or AnchorStyles.Top Or AnchorStyles.Right
        End With

        With Panel_NewsProcess
            .Top = Btn_GeneralNews.Top + Btn_GeneralNews.Height + 2
            .Left = 0
            .Width = Width
            .Height = Height - 2
            .Anchor = AnchorStyles.Bottom Or AnchorStyles.Left Or AnchorStyles.Top Or AnchorStyles.Right
        End With


        GeneralList.AllAlertList.Add(PanelNewsCA.DgvNews)
        GeneralList.AllAlertList.Add(PanelNewsUS.DgvNews)
        GeneralList.AllAlertList.Add(PanelNewsImportant.DgvNews)
        GeneralList.AllAlertList.Add(PanelNewsSedarCA.DgvNews)
        GeneralList.AllAlertList.Add(PanelNewsSedarUS.DgvNews)

        TxtNewsCAPriceMin.Text = NewsProcess.NewsCA_PriceMin.ToString
        TxtNewsCAPriceMax.Text = NewsProcess.NewsCA_PriceMax.ToString
        TxtNewsUSPriceMin.Text = NewsProcess.NewsUS_PriceMin.ToString
        TxtNewsUSPriceMax.Text = NewsProcess.NewsUS_PriceMax.ToString
        CurrentPanelNews = PanelNewsCA
        Chk_AlwaysShowNewsWithHorO.Checked = NewsProcess.AlwaysShowNewsWithHoldingOrOrder
        Chk_OnlyShowNewsWithKeyWords_CA.Checked = NewsProcess.OnlyShowNewsWithKeyWords_CA
        Chk_OnlyShowNewsWithKeyWords_US.Checked = NewsProcess.OnlyShowNewsWithKeyWords_US

        Chk_ShowSedarNews.Checked = PublicVar_C.User.ShowSedarInNews
        Chk_ShowNewsGetTime.Checked = PublicVar_C.User.ShowNewsGetTime
        Chk_ShowSecDetail.Checked = PublicVar_C.User.ShowNewsSecDetail
    End Sub

    Private Sub CtrlNews_Load(sender As Object, e As EventArgs) Handles Me.Load
        GrpNewsSetting.Visible = False
        Panel_GeneralNews.BringToFront()

        ' The / operator yields a Double, which is rounded when stored as an integer. A 600-pixel
        ' container gives 500, and a 601-pixel one gives 500.83, stored as 501. Below, 601 / 2 =
        ' 300.5 rounds to even, giving 300.
        SplitContainer_NewsList.SplitterDistance = SplitContainer_NewsList.Height * 5 / 6
        SplitContainer_NewsCA_NewsUS.SplitterDistance = SplitContainer_NewsCA_NewsUS.Height / 2
    End Sub

    Private Sub btnCloseNewsSetting_Click(sender As Object, e As EventArgs) Handles btnCloseNewsSetting.Click
        GrpNewsSetting.Visible = False
    End Sub

End Class
