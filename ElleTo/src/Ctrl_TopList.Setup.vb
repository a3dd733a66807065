' Builds the market top-list view: the constructor creates nine general grids (gainers, most
' active and losers for CA, US and US after-hours) and places them in the designer's
' split-container panels. Above each of the three gainer grids it lays out a row of 35 labels,
' held in the public label lists and sharing the same click and hover handlers. It then creates
' four insider grids and moves three pre-market grids from iniCtrls into the same panels as the CA
' grids. Each grid's DataGridView gets a string Tag before it is registered in
' PublicVar_C.GridList_UpdateRT, because registration reads that Tag as the key. Insider and
' pre-market grids also join GeneralList.AllAlertList, and dragging the control's background with
' the left button moves its parent window.
Partial Public Class Ctrl_TopList
    Inherits System.Windows.Forms.UserControl

    'Gainer and Loser after Hour for US

    Public Labels_HotCA As New List(Of Label)
    ''' <summary>
    ''' The 35 labels in Panel_Lbl_HotUS, in left-to-right order; the label at index n is named
    ''' Lbl_HotSector_US_n, and its Tag holds the same string.
    ''' </summary>
    Public Labels_HotUS As New List(Of Label)
    ''' <summary>
    ''' The 35 labels in Panel_Hot_USAH for the after-hours row, ordered and named the same way with
    ''' the USAH prefix.
    ''' </summary>
    Public Labels_HotUSAH As New List(Of Label)
    ''' <summary>
    ''' Scratch reference reused while each label is built; once the constructor finishes it points
    ''' at the last after-hours label created.
    ''' </summary>
    Private WithEvents NewHotLabel As Label


    ''' <summary>
    ''' Me.Parent must be set when this runs, since its Handle is read without a check.
    ''' </summary>
    Private Sub Ctrl_TopList_MouseMove(sender As Object, e As MouseEventArgs) Handles Me.MouseMove
        If e.Button = Windows.Forms.MouseButtons.Left Then
            Call ReleaseCapture()
            ' Capture is released first so the system move loop gets the mouse; the parent then moves
            ' as if dragged by its title bar.
            Call SendMessage(Me.Parent.Handle, WM_SYSCOMMAND, SC_MOVE Or HTCAPTION, 0)
        End If
    End Sub


    ''' <summary>
    ''' The grids are created after InitializeComponent because they are added to designer-made
    ''' split containers and sized from those panels' current sizes.
    ''' </summary>
    Public Sub New()
        ' This call is required by the designer.
        InitializeComponent()

        ' The gainer grid is not docked: it starts at the bottom edge of Panel_Lbl_HotCA and is
        ' anchored on all four sides, so the label row keeps its strip while the grid resizes. For
        ' example, a 300-pixel panel with a 20-pixel label panel gives Top 20 and Height 280.
        Ctrl_CAGainer = New Ctrl_Grid_General
        With Ctrl_CAGainer
            .MyDgv.Tag = "Dgv_TopGainer_CA"
            ' The logo column follows the user setting as read at construction time; each grid
            ' below repeats this check.
            If PublicVar_C.User.ShowCompanyLogo = True Then
                .Col_CompanyLogo.Visible = True
            Else
                .Col_CompanyLogo.Visible = False
            End If

            SplitContainer2.Panel1.Controls.Add(Ctrl_CAGainer)
            Call SetMenuVisibility(Ctrl_CAGainer) 'don't allow special menu yet
            .Top = Panel_Lbl_HotCA.Height 'space for the division Label images (percentage line)
            .Left = 0
            .Width = SplitContainer2.Panel1.Width
            .Height = SplitContainer2.Panel1.Height - .Top
            .Anchor = AnchorStyles.Top Or AnchorStyles.Bottom Or AnchorStyles.Left Or AnchorStyles.Right
        End With

        Dim count As Integer
        ' Each label's Left is the previous label's Left plus its Width, so labels must be created
        ' in index order. With Width 1, the CA labels start at x = 0, 1, 2 … 34 until something
        ' else resizes them.
        For count = 0 To 34 'so total will be 35
            NewHotLabel = New Label
            ' Runtime labels get their handlers through AddHandler, and all 105 labels share the
            ' same three methods; the Name/Tag set below is what tells them apart.
            AddHandler NewHotLabel.Click, AddressOf Lbl_Hot_Click
            AddHandler NewHotLabel.MouseEnter, AddressOf Lbl_Hot_MouseEnter
            AddHandler NewHotLabel.MouseLeave, AddressOf Lbl_Hot_MouseLeave

            Labels_HotCA.Add(NewHotLabel)
            With NewHotLabel
                .Name = "Lbl_HotSector_CA_" & count.ToString
                ' Copying Name into Tag lets code that reads either property find the same sector
                ' key.
                .Tag = .Name
                .BackColor = Color.Black
                .ForeColor = Color.White
                .TextAlign = ContentAlignment.TopCenter
                .AutoSize = False
                ' Each label gets its own Font instance.
                .Font = New Font("Arial", 8, FontStyle.Underline)
                .Text = ""
                .Width = 1
                ' Setting Parent adds the label to the panel's Controls collection, so it is laid
                ' out and drawn there.
                .Parent = Panel_Lbl_HotCA

                If count = 0 Then
                    .Left = 0
                Else
                    .Left = Labels_HotCA(count - 1).Left + Labels_HotCA(count - 1).Width
                End If
            End With
        Next

        Ctrl_CAActive = New Ctrl_Grid_General
        With Ctrl_CAActive
            .MyDgv.Tag = "Dgv_TopActive_CA"
            If PublicVar_C.User.ShowCompanyLogo = True Then
                .Col_CompanyLogo.Visible = True
            Else
                .Col_CompanyLogo.Visible = False
            End If

            SplitContainer4.Panel1.Controls.Add(Ctrl_CAActive)
            Call SetMenuVisibility(Ctrl_CAActive) 'don't allow special menu yet
            .Dock = DockStyle.Fill
        End With

        Ctrl_CALooser = New Ctrl_Grid_General
        With Ctrl_CALooser
            .MyDgv.Tag = "Dgv_TopLoser_CA"
            If PublicVar_C.User.ShowCompanyLogo = True Then
                .Col_CompanyLogo.Visible = True
            Else
                .Col_CompanyLogo.Visible = False
            End If

            SplitContainer4.Panel2.Controls.Add(Ctrl_CALooser)
            Call SetMenuVisibility(Ctrl_CALooser) 'don't allow special menu yet
            .Dock = DockStyle.Fill
        End With

        Ctrl_USGainer = New Ctrl_Grid_General
        With Ctrl_USGainer
            .MyDgv.Tag = "Dgv_TopGainer_US"
            If PublicVar_C.User.ShowCompanyLogo = True Then
                .Col_CompanyLogo.Visible = True
            Else
                .Col_CompanyLogo.Visible = False
            End If

            SplitContainer3.Panel1.Controls.Add(Ctrl_USGainer)
            Call SetMenuVisibility(Ctrl_USGainer)
            ' Parent here is SplitContainer3.Panel1, assigned by the Add call just above, so its
            ' size is already known.
            .Top = Panel_Lbl_HotUS.Height
            .Left = 0
            .Width = .Parent.Width
            .Height = .Parent.Height - .Top
            .Anchor = AnchorStyles.Top Or AnchorStyles.Bottom Or AnchorStyles.Left Or AnchorStyles.Right
        End With

        ' Unlike the CA row, this loop sets no Width, so each label keeps the default Label width,
        ' and the Lefts step by that width: 0, w, 2w …
        For count = 0 To 34
            NewHotLabel = New Label
            AddHandler NewHotLabel.Click, AddressOf Lbl_Hot_Click
            AddHandler NewHotLabel.MouseEnter, AddressOf Lbl_Hot_MouseEnter
            AddHandler NewHotLabel.MouseLeave, AddressOf Lbl_Hot_MouseLeave

            Labels_HotUS.Add(NewHotLabel)
            With NewHotLabel
                .Name = "Lbl_HotSector_US_" & count.ToString
                .Tag = .Name
                .BackColor = Color.Black
                .ForeColor = Color.White
                .Font = New Font("Arial", 8, FontStyle.Underline)
                .AutoSize = False
                .TextAlign = ContentAlignment.TopCenter
                .Text = ""

                .Parent = Panel_Lbl_HotUS

                If count = 0 Then
                    .Left = 0
                Else
                    .Left = Labels_HotUS(count - 1).Left + Labels_HotUS(count - 1).Width
                End If
            End With
        Next

        Ctrl_USActive = New Ctrl_Grid_General
        With Ctrl_USActive

            .MyDgv.Tag = "Dgv_TopActive_US"
            If PublicVar_C.User.ShowCompanyLogo = True Then
                .Col_CompanyLogo.Visible = True
            Else
                .Col_CompanyLogo.Visible = False
            End If

            SplitContainer5.Panel1.Controls.Add(Ctrl_USActive)
            Call SetMenuVisibility(Ctrl_USActive) 'don't allow special menu yet
            .Dock = DockStyle.Fill
        End With

        Ctrl_USLooser = New Ctrl_Grid_General
        With Ctrl_USLooser
            .MyDgv.Tag = "Dgv_TopLoser_US"
            If PublicVar_C.User.ShowCompanyLogo = True Then
                .Col_CompanyLogo.Visible = True
            Else
                .Col_CompanyLogo.Visible = False
            End If

            SplitContainer5.Panel2.Controls.Add(Ctrl_USLooser)
            Call SetMenuVisibility(Ctrl_USLooser) 'don't allow special menu yet
            .Dock = DockStyle.Fill
        End With

        ' The after-hours row is built before its gainer grid, but only Panel_Hot_USAH's height
        ' matters to that grid's placement, not the labels.
        For count = 0 To 34
            NewHotLabel = New Label
            AddHandler NewHotLabel.Click, AddressOf Lbl_Hot_Click
            AddHandler NewHotLabel.MouseEnter, AddressOf Lbl_Hot_MouseEnter
            AddHandler NewHotLabel.MouseLeave, AddressOf Lbl_Hot_MouseLeave

            Labels_HotUSAH.Add(NewHotLabel)
            With NewHotLabel
                .Name = "Lbl_HotSector_USAH_" & count.ToString
                .Tag = .Name
                .BackColor = Color.Black
                .ForeColor = Color.White
                .TextAlign = ContentAlignment.TopCenter
                .Font = New Font("Arial", 8, FontStyle.Underline)
                .AutoSize = False
                .Text = ""

                .Parent = Panel_Hot_USAH

                If count = 0 Then
                    .Left = 0
                Else
                    .Left = Labels_HotUSAH(count - 1).Left + Labels_HotUSAH(count - 1).Width
                End If
            End With
        Next

        ' The three after-hours grids use the same grid type as the regular ones; only their Tags
        ' and column captions differ.
        Ctrl_USGainerAH = New Ctrl_Grid_General
        With Ctrl_USGainerAH
            .MyDgv.Tag = "Dgv_TopGainerAfterHr_US"
            If PublicVar_C.User.ShowCompanyLogo = True Then
                .Col_CompanyLogo.Visible = True
            Else
                .Col_CompanyLogo.Visible = False
            End If

            SplitContainer_AH_1.Panel1.Controls.Add(Ctrl_USGainerAH)
            ' Only the header captions change to mark extended-hours figures; the column objects
            ' themselves are the same as in the regular grids.
            .Col_Chg.HeaderText = "Chg_Ext"
            .Col_PctChg.HeaderText = "Chg%_Ext"
            .Col_Volume.HeaderText = "Vol_Ext"
            Call SetMenuVisibility(Ctrl_USGainerAH)
            .Top = Panel_Hot_USAH.Height
            .Left = 0
            .Width = SplitContainer_AH_1.Panel1.Width
            .Height = SplitContainer_AH_1.Panel1.Height - .Top
            .Anchor = AnchorStyles.Top Or AnchorStyles.Bottom Or AnchorStyles.Left Or AnchorStyles.Right
        End With

        Ctrl_USActiveAH = New Ctrl_Grid_General
        With Ctrl_USActiveAH

            .MyDgv.Tag = "Dgv_TopActiveAfterHr_US"
            If PublicVar_C.User.ShowCompanyLogo = True Then
                .Col_CompanyLogo.Visible = True
            Else
                .Col_CompanyLogo.Visible = False
            End If

            .Col_Chg.HeaderText = "Chg_Ext"
            .Col_PctChg.HeaderText = "Chg%_Ext"
            .Col_Volume.HeaderText = "Vol_Ext"


            SplitContainer_AH_2.Panel1.Controls.Add(Ctrl_USActiveAH)
            Call SetMenuVisibility(Ctrl_USActiveAH) 'don't allow special menu yet
            .Dock = DockStyle.Fill
        End With

        Ctrl_USLooserAH = New Ctrl_Grid_General
        With Ctrl_USLooserAH
            .MyDgv.Tag = "Dgv_TopLoserAfterHr_US"
            If PublicVar_C.User.ShowCompanyLogo = True Then
                .Col_CompanyLogo.Visible = True
            Else
                .Col_CompanyLogo.Visible = False
            End If

            .Col_Chg.HeaderText = "Chg_Ext"
            .Col_PctChg.HeaderText = "Chg%_Ext"
            .Col_Volume.HeaderText = "Vol_Ext"

            SplitContainer_AH_2.Panel2.Controls.Add(Ctrl_USLooserAH)
            Call SetMenuVisibility(Ctrl_USLooserAH) 'don't allow special menu yet
            .Dock = DockStyle.Fill
        End With

        ' The Tag strings assigned above are passed as the second argument, so a grid's Tag has to
        ' be set before it is registered here; the last two arguments are left as Nothing for
        ' every grid.
        PublicVar_C.GridList_UpdateRT.Add(Ctrl_CAGainer.MyDgv, Ctrl_CAGainer.MyDgv.Tag.ToString, Nothing, Nothing)
        PublicVar_C.GridList_UpdateRT.Add(Ctrl_CAActive.MyDgv, Ctrl_CAActive.MyDgv.Tag.ToString, Nothing, Nothing)
        PublicVar_C.GridList_UpdateRT.Add(Ctrl_CALooser.MyDgv, Ctrl_CALooser.MyDgv.Tag.ToString, Nothing, Nothing)

        PublicVar_C.GridList_UpdateRT.Add(Ctrl_USGainer.MyDgv, Ctrl_USGainer.MyDgv.Tag.ToString, Nothing, Nothing)
        PublicVar_C.GridList_UpdateRT.Add(Ctrl_USActive.MyDgv, Ctrl_USActive.MyDgv.Tag.ToString, Nothing, Nothing)
        PublicVar_C.GridList_UpdateRT.Add(Ctrl_USLooser.MyDgv, Ctrl_USLooser.MyDgv.Tag.ToString, Nothing, Nothing)

        PublicVar_C.GridList_UpdateRT.Add(Ctrl_USGainerAH.MyDgv, Ctrl_USGainerAH.MyDgv.Tag.ToString, Nothing, Nothing)
        PublicVar_C.GridList_UpdateRT.Add(Ctrl_USActiveAH.MyDgv, Ctrl_USActiveAH.MyDgv.Tag.ToString, Nothing, Nothing)
        PublicVar_C.GridList_UpdateRT.Add(Ctrl_USLooserAH.MyDgv, Ctrl_USLooserAH.MyDgv.Tag.ToString, Nothing, Nothing)

        ' The insider grids are stored on PublicVar_C rather than on this control, so each
        ' construction replaces whatever those shared references held before.
        PublicVar_C.Ctrl_InsiderBuy_CA = New Ctrl_Grid_Insider
        PublicVar_C.Ctrl_InsiderSell_CA = New Ctrl_Grid_Insider

        PublicVar_C.Ctrl_InsiderBuy_US = New Ctrl_Grid_Insider
        PublicVar_C.Ctrl_InsiderSell_US = New Ctrl_Grid_Insider

        ' Parent is assigned before Dock so that Fill takes the size of the target split panel.
        PublicVar_C.Ctrl_InsiderBuy_CA.Parent = SplitContainer_InsiderCA_BuySell.Panel1
        PublicVar_C.Ctrl_InsiderBuy_CA.Dock = DockStyle.Fill

        PublicVar_C.Ctrl_InsiderSell_CA.Parent = SplitContainer_InsiderCA_BuySell.Panel2
        PublicVar_C.Ctrl_InsiderSell_CA.Dock = DockStyle.Fill

        PublicVar_C.Ctrl_InsiderBuy_US.Parent = SplitContainer_InsiderUS_BuySell.Panel1
        PublicVar_C.Ctrl_InsiderBuy_US.Dock = DockStyle.Fill

        PublicVar_C.Ctrl_InsiderSell_US.Parent = SplitContainer_InsiderUS_BuySell.Panel2
        PublicVar_C.Ctrl_InsiderSell_US.Dock = DockStyle.Fill

        Dim InsiderCASplitter As Integer = SplitContainer_Insider_Main.SplitterDistance

        'Insert Pre Market grid
        iniCtrls.Ctrl_PMktTopGain_CA.Parent = SplitContainer2.Panel1
        ' The pre-market CA gainer grid gets the same rectangle and anchors as Ctrl_CAGainer in
        ' SplitContainer2.Panel1, so the two grids overlap. The one added last sits on top in
        ' z-order unless its Visible or z-order is changed.
        With iniCtrls.Ctrl_PMktTopGain_CA
            .Top = Panel_Lbl_HotCA.Height 'space for the division Label images (percentage line)
            .Left = 0
            .Width = SplitContainer2.Panel1.Width
            .Height = SplitContainer2.Panel1.Height - .Top
            .Anchor = AnchorStyles.Top Or AnchorStyles.Bottom Or AnchorStyles.Left Or AnchorStyles.Right
        End With

        ' These two pre-market grids fill the same split panels as Ctrl_CAActive and
        ' Ctrl_CALooser, stacking on top of them in the same way.
        iniCtrls.Ctrl_PMktTopActive_CA.Parent = SplitContainer4.Panel1
        iniCtrls.Ctrl_PMktTopActive_CA.Dock = DockStyle.Fill

        iniCtrls.Ctrl_PMktTopLoss_CA.Parent = SplitContainer4.Panel2
        iniCtrls.Ctrl_PMktTopLoss_CA.Dock = DockStyle.Fill

        ' The insider and pre-market Tags must be in place before the alert and grid registrations
        ' below, which read them with Tag.ToString.
        PublicVar_C.Ctrl_InsiderBuy_CA.DgvInsider.Tag = "Dgv_InsiderBuy_CA"
        PublicVar_C.Ctrl_InsiderSell_CA.DgvInsider.Tag = "Dgv_InsiderSell_CA"
        PublicVar_C.Ctrl_InsiderBuy_US.DgvInsider.Tag = "Dgv_InsiderBuy_US"
        PublicVar_C.Ctrl_InsiderSell_US.DgvInsider.Tag = "Dgv_InsiderSell_US"
        iniCtrls.Ctrl_PMktTopActive_CA.Dgv_Alert_PreMKT.Tag = "Dgv_PreMKTVol_CA"
        iniCtrls.Ctrl_PMktTopGain_CA.Dgv_Alert_PreMKT.Tag = "Dgv_PreMKTTopGain_CA"
        iniCtrls.Ctrl_PMktTopLoss_CA.Dgv_Alert_PreMKT.Tag = "Dgv_PreMKTTopLoss_CA"

        'Populate Alert List
        GeneralList.AllAlertList.Add(PublicVar_C.Ctrl_InsiderBuy_CA.DgvInsider)
        ' Only the insider and pre-market grids go into the alert list; the nine general grids are
        ' registered solely in GridList_UpdateRT.
        GeneralList.AllAlertList.Add(PublicVar_C.Ctrl_InsiderSell_CA.DgvInsider)
        GeneralList.AllAlertList.Add(PublicVar_C.Ctrl_InsiderBuy_US.DgvInsider)
        GeneralList.AllAlertList.Add(PublicVar_C.Ctrl_InsiderSell_US.DgvInsider)
        GeneralList.AllAlertList.Add(iniCtrls.Ctrl_PMktTopActive_CA.Dgv_Alert_PreMKT)
        GeneralList.AllAlertList.Add(iniCtrls.Ctrl_PMktTopGain_CA.Dgv_Alert_PreMKT)
        GeneralList.AllAlertList.Add(iniCtrls.Ctrl_PMktTopLoss_CA.Dgv_Alert_PreMKT)

        'Populate Grid List
        PublicVar_C.GridList_UpdateRT.Add(PublicVar_C.Ctrl_InsiderBuy_CA.DgvInsider, PublicVar_C.Ctrl_InsiderBuy_CA.DgvInsider.Tag.ToString, Nothing, Nothing)
        ' The registration pattern is the same as for the general grids, with each key taken from
        ' the Tag set above.
        PublicVar_C.GridList_UpdateRT.Add(PublicVar_C.Ctrl_InsiderSell_CA.DgvInsider, PublicVar_C.Ctrl_InsiderSell_CA.DgvInsider.Tag.ToString, Nothing, Nothing)
        PublicVar_C.GridList_UpdateRT.Add(PublicVar_C.Ctrl_InsiderBuy_US.DgvInsider, PublicVar_C.Ctrl_InsiderBuy_US.DgvInsider.Tag.ToString, Nothing, Nothing)
        PublicVar_C.GridList_UpdateRT.Add(PublicVar_C.Ctrl_InsiderSell_US.DgvInsider, PublicVar_C.Ctrl_InsiderSell_US.DgvInsider.Tag.ToString, Nothing, Nothing)
        PublicVar_C.GridList_UpdateRT.Add(iniCtrls.Ctrl_PMktTopActive_CA.Dgv_Alert_PreMKT, iniCtrls.Ctrl_PMktTopActive_CA.Dgv_Alert_PreMKT.Tag.ToString, Nothing, Nothing)
        PublicVar_C.GridList_UpdateRT.Add(iniCtrls.Ctrl_PMktTopGain_CA.Dgv_Alert_PreMKT, iniCtrls.Ctrl_PMktTopGain_CA.Dgv_Alert_PreMKT.Tag.ToString, Nothing, Nothing)
        PublicVar_C.GridList_UpdateRT.Add(iniCtrls.Ctrl_PMktTopLoss_CA.Dgv_Alert_PreMKT, iniCtrls.Ctrl_PMktTopLoss_CA.Dgv_Alert_PreMKT.Tag.ToString, Nothing, Nothing)
    End Sub

    ''' <summary>
    ''' Hides the add-symbol, delete-symbol and both reset-alert menu items on one general grid. The
    ''' constructor calls it once for each of the nine general grids right after adding it to its
    ''' panel; the insider and pre-market grids are not passed through it.
    ''' </summary>
    Public Sub SetMenuVisibility(ByRef MyCtrl As Ctrl_Grid_General)
        With MyCtrl
            .Menu_AddSymbol.Visible = False
            .Menu_DeleteSymbol.Visible = False
            .Menu_ResetAllAlerts.Visible = False
            .Menu_ResetSelectedAlert.Visible = False
        End With
    End Sub
End Class
