Imports System.ComponentModel
Imports Microsoft.Web.WebView2.WinForms

Partial Class Ctrl_DetailWindow
    Inherits System.Windows.Forms.UserControl

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponentPart5()

        Me.txtPropertyKeyWords.Location = New System.Drawing.Point(97, 59)
        Me.txtPropertyKeyWords.Name = "txtPropertyKeyWords"
        Me.txtPropertyKeyWords.Size = New System.Drawing.Size(281, 23)
        Me.txtPropertyKeyWords.TabIndex = 21
        '
        'Label38
        '
        Me.Label38.AutoSize = True
        Me.Label38.Location = New System.Drawing.Point(423, 16)
        Me.Label38.Name = "Label38"
        Me.Label38.Size = New System.Drawing.Size(21, 15)
        Me.Label38.TabIndex = 12
        Me.Label38.Text = "JV:"
        '
        'txtJV
        '
        Me.txtJV.Location = New System.Drawing.Point(446, 12)
        Me.txtJV.Name = "txtJV"
        Me.txtJV.Size = New System.Drawing.Size(77, 23)
        Me.txtJV.TabIndex = 11
        '
        'Label31
        '
        Me.Label31.AutoSize = True
        Me.Label31.Location = New System.Drawing.Point(525, 16)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(57, 15)
        Me.Label31.TabIndex = 9
        Me.Label31.Text = "Hot Area:"
        '
        'Label29
        '
        Me.Label29.AutoSize = True
        Me.Label29.Location = New System.Drawing.Point(48, 38)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(43, 15)
        Me.Label29.TabIndex = 5
        Me.Label29.Text = "Sector:"
        '
        'txtPropertySector
        '
        Me.txtPropertySector.Location = New System.Drawing.Point(97, 34)
        Me.txtPropertySector.Name = "txtPropertySector"
        Me.txtPropertySector.Size = New System.Drawing.Size(104, 23)
        Me.txtPropertySector.TabIndex = 4
        '
        'Label28
        '
        Me.Label28.AutoSize = True
        Me.Label28.Location = New System.Drawing.Point(343, 16)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(27, 15)
        Me.Label28.TabIndex = 3
        Me.Label28.Text = "Pct:"
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Location = New System.Drawing.Point(12, 16)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(90, 15)
        Me.Label19.TabIndex = 1
        Me.Label19.Text = "Property Name:"
        '
        'txtPropertyName
        '
        Me.txtPropertyName.Location = New System.Drawing.Point(97, 12)
        Me.txtPropertyName.Name = "txtPropertyName"
        Me.txtPropertyName.Size = New System.Drawing.Size(104, 23)
        Me.txtPropertyName.TabIndex = 0
        '
        'GrpPropertyLocation
        '
        Me.GrpPropertyLocation.Controls.Add(Me.Label63)
        Me.GrpPropertyLocation.Controls.Add(Me.txtMapZoom)
        Me.GrpPropertyLocation.Controls.Add(Me.Label30)
        Me.GrpPropertyLocation.Controls.Add(Me.txtMapName)
        Me.GrpPropertyLocation.Controls.Add(Me.txtLatitude2)
        Me.GrpPropertyLocation.Controls.Add(Me.txtLongitude2)
        Me.GrpPropertyLocation.Controls.Add(Me.Label62)
        Me.GrpPropertyLocation.Controls.Add(Me.Label35)
        Me.GrpPropertyLocation.Controls.Add(Me.Label37)
        Me.GrpPropertyLocation.Controls.Add(Me.txtLatitude)
        Me.GrpPropertyLocation.Controls.Add(Me.Label36)
        Me.GrpPropertyLocation.Controls.Add(Me.txtLatitude1)
        Me.GrpPropertyLocation.Controls.Add(Me.txtLongitude)
        Me.GrpPropertyLocation.Controls.Add(Me.Label34)
        Me.GrpPropertyLocation.Controls.Add(Me.txtLongitude1)
        Me.GrpPropertyLocation.Location = New System.Drawing.Point(7, 296)
        Me.GrpPropertyLocation.Name = "GrpPropertyLocation"
        Me.GrpPropertyLocation.Size = New System.Drawing.Size(338, 137)
        Me.GrpPropertyLocation.TabIndex = 10
        Me.GrpPropertyLocation.TabStop = False
        Me.GrpPropertyLocation.Text = "Location"
        '
        'Label63
        '
        Me.Label63.AutoSize = True
        Me.Label63.Location = New System.Drawing.Point(187, 107)
        Me.Label63.Name = "Label63"
        Me.Label63.Size = New System.Drawing.Size(69, 15)
        Me.Label63.TabIndex = 29
        Me.Label63.Text = "Map Zoom:"
        '
        'txtMapZoom
        '
        Me.txtMapZoom.Location = New System.Drawing.Point(262, 106)
        Me.txtMapZoom.Name = "txtMapZoom"
        Me.txtMapZoom.Size = New System.Drawing.Size(63, 23)
        Me.txtMapZoom.TabIndex = 28
        '
        'Label30
        '
        Me.Label30.AutoSize = True
        Me.Label30.Location = New System.Drawing.Point(19, 105)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(69, 15)
        Me.Label30.TabIndex = 27
        Me.Label30.Text = "Map Name:"
        '
        'txtMapName
        '
        Me.txtMapName.Location = New System.Drawing.Point(90, 105)
        Me.txtMapName.Name = "txtMapName"
        Me.txtMapName.Size = New System.Drawing.Size(90, 23)
        Me.txtMapName.TabIndex = 26
        '
        'txtLatitude2
        '
        Me.txtLatitude2.Location = New System.Drawing.Point(221, 79)
        Me.txtLatitude2.Name = "txtLatitude2"
        Me.txtLatitude2.Size = New System.Drawing.Size(104, 23)
        Me.txtLatitude2.TabIndex = 25
        '
        'txtLongitude2
        '
        Me.txtLongitude2.Location = New System.Drawing.Point(107, 79)
        Me.txtLongitude2.Name = "txtLongitude2"
        Me.txtLongitude2.Size = New System.Drawing.Size(104, 23)
        Me.txtLongitude2.TabIndex = 24
        '
        'Label62
        '
        Me.Label62.AutoSize = True
        Me.Label62.Location = New System.Drawing.Point(17, 83)
        Me.Label62.Name = "Label62"
        Me.Label62.Size = New System.Drawing.Size(76, 15)
        Me.Label62.TabIndex = 23
        Me.Label62.Text = "MapCorner2:"
        '
        'Label35
        '
        Me.Label35.AutoSize = True
        Me.Label35.Location = New System.Drawing.Point(16, 36)
        Me.Label35.Name = "Label35"
        Me.Label35.Size = New System.Drawing.Size(90, 15)
        Me.Label35.TabIndex = 21
        Me.Label35.Text = "PropertyCentre:"
        '
        'Label37
        '
        Me.Label37.AutoSize = True
        Me.Label37.Location = New System.Drawing.Point(17, 63)
        Me.Label37.Name = "Label37"
        Me.Label37.Size = New System.Drawing.Size(76, 15)
        Me.Label37.TabIndex = 22
        Me.Label37.Text = "MapCorner1:"
        '
        'txtLatitude
        '
        Me.txtLatitude.Location = New System.Drawing.Point(221, 32)
        Me.txtLatitude.Name = "txtLatitude"
        Me.txtLatitude.Size = New System.Drawing.Size(104, 23)
        Me.txtLatitude.TabIndex = 20
        '
        'Label36
        '
        Me.Label36.AutoSize = True
        Me.Label36.Location = New System.Drawing.Point(219, 19)
        Me.Label36.Name = "Label36"
        Me.Label36.Size = New System.Drawing.Size(53, 15)
        Me.Label36.TabIndex = 19
        Me.Label36.Text = "Latitude:"
        '
        'txtLatitude1
        '
        Me.txtLatitude1.Location = New System.Drawing.Point(221, 56)
        Me.txtLatitude1.Name = "txtLatitude1"
        Me.txtLatitude1.Size = New System.Drawing.Size(104, 23)
        Me.txtLatitude1.TabIndex = 18
        '
        'txtLongitude
        '
        Me.txtLongitude.Location = New System.Drawing.Point(107, 32)
        Me.txtLongitude.Name = "txtLongitude"
        Me.txtLongitude.Size = New System.Drawing.Size(104, 23)
        Me.txtLongitude.TabIndex = 16
        '
        'Label34
        '
        Me.Label34.AutoSize = True
        Me.Label34.Location = New System.Drawing.Point(105, 19)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(64, 15)
        Me.Label34.TabIndex = 15
        Me.Label34.Text = "Longitude:"
        '
        'txtLongitude1
        '
        Me.txtLongitude1.Location = New System.Drawing.Point(107, 56)
        Me.txtLongitude1.Name = "txtLongitude1"
        Me.txtLongitude1.Size = New System.Drawing.Size(104, 23)
        Me.txtLongitude1.TabIndex = 14
        '
        'TabPage_PrivatePlacement
        '
        Me.TabPage_PrivatePlacement.Controls.Add(Me.grpPP)
        Me.TabPage_PrivatePlacement.Location = New System.Drawing.Point(4, 30)
        Me.TabPage_PrivatePlacement.Name = "TabPage_PrivatePlacement"
        Me.TabPage_PrivatePlacement.Size = New System.Drawing.Size(313, 1108)
        Me.TabPage_PrivatePlacement.TabIndex = 2
        Me.TabPage_PrivatePlacement.Text = "PrivatePlacement"
        Me.TabPage_PrivatePlacement.UseVisualStyleBackColor = True
        '
        'grpPP
        '
        Me.grpPP.Controls.Add(Me.btnHidePPgrp)
        Me.grpPP.Controls.Add(Me.txtPPPlanDate)
        Me.grpPP.Controls.Add(Me.Label52)
        Me.grpPP.Controls.Add(Me.txtPPPlanedValue)
        Me.grpPP.Controls.Add(Me.txtPPPlanedShares)
        Me.grpPP.Controls.Add(Me.txtPPPlanedPrice)
        Me.grpPP.Controls.Add(Me.txtPPClosedValue)
        Me.grpPP.Controls.Add(Me.txtPPClosedShares)
        Me.grpPP.Controls.Add(Me.txtPPClosedPrice)
        Me.grpPP.Controls.Add(Me.txtPPClosedDate)
        Me.grpPP.Controls.Add(Me.Label18)
        Me.grpPP.Controls.Add(Me.Label17)
        Me.grpPP.Controls.Add(Me.Label16)
        Me.grpPP.Controls.Add(Me.Label15)
        Me.grpPP.Controls.Add(Me.Label47)
        Me.grpPP.Controls.Add(Me.Label14)
        Me.grpPP.Controls.Add(Me.Label13)
        Me.grpPP.Controls.Add(Me.Label12)
        Me.grpPP.Controls.Add(Me.Label11)
        Me.grpPP.Controls.Add(Me.Label10)
        Me.grpPP.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.grpPP.Location = New System.Drawing.Point(25, 19)
        Me.grpPP.Name = "grpPP"
        Me.grpPP.Size = New System.Drawing.Size(325, 118)
        Me.grpPP.TabIndex = 9
        Me.grpPP.TabStop = False
        Me.grpPP.Text = "Private Placement"
        '
        'btnHidePPgrp
        '
        Me.btnHidePPgrp.Location = New System.Drawing.Point(290, 11)
        Me.btnHidePPgrp.Name = "btnHidePPgrp"
        Me.btnHidePPgrp.Size = New System.Drawing.Size(29, 22)
        Me.btnHidePPgrp.TabIndex = 33
        Me.btnHidePPgrp.Text = "x"
        Me.btnHidePPgrp.UseVisualStyleBackColor = True
        '
        'txtPPPlanDate
        '
        Me.txtPPPlanDate.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.txtPPPlanDate.Location = New System.Drawing.Point(247, 36)
        Me.txtPPPlanDate.Name = "txtPPPlanDate"
        Me.txtPPPlanDate.Size = New System.Drawing.Size(73, 20)
        Me.txtPPPlanDate.TabIndex = 32
        Me.txtPPPlanDate.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label52
        '
        Me.Label52.AutoSize = True
        Me.Label52.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.Label52.Location = New System.Drawing.Point(175, 40)
        Me.Label52.Name = "Label52"
        Me.Label52.Size = New System.Drawing.Size(72, 13)
        Me.Label52.TabIndex = 31
        Me.Label52.Text = "News Date："
        '
        'txtPPPlanedValue
        '
        Me.txtPPPlanedValue.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.txtPPPlanedValue.Location = New System.Drawing.Point(247, 98)
        Me.txtPPPlanedValue.Name = "txtPPPlanedValue"
        Me.txtPPPlanedValue.ReadOnly = True
        Me.txtPPPlanedValue.Size = New System.Drawing.Size(73, 20)
        Me.txtPPPlanedValue.TabIndex = 30
        Me.txtPPPlanedValue.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtPPPlanedShares
        '
        Me.txtPPPlanedShares.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.txtPPPlanedShares.Location = New System.Drawing.Point(247, 76)
        Me.txtPPPlanedShares.Name = "txtPPPlanedShares"
        Me.txtPPPlanedShares.Size = New System.Drawing.Size(73, 20)
        Me.txtPPPlanedShares.TabIndex = 29
        Me.txtPPPlanedShares.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtPPPlanedPrice
        '
        Me.txtPPPlanedPrice.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.txtPPPlanedPrice.Location = New System.Drawing.Point(247, 55)
        Me.txtPPPlanedPrice.Name = "txtPPPlanedPrice"
        Me.txtPPPlanedPrice.Size = New System.Drawing.Size(73, 20)
        Me.txtPPPlanedPrice.TabIndex = 28
        Me.txtPPPlanedPrice.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtPPClosedValue
        '
        Me.txtPPClosedValue.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.txtPPClosedValue.Location = New System.Drawing.Point(85, 98)
        Me.txtPPClosedValue.Name = "txtPPClosedValue"
        Me.txtPPClosedValue.ReadOnly = True
        Me.txtPPClosedValue.Size = New System.Drawing.Size(78, 20)
        Me.txtPPClosedValue.TabIndex = 27
        Me.txtPPClosedValue.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtPPClosedShares
        '
        Me.txtPPClosedShares.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.txtPPClosedShares.Location = New System.Drawing.Point(85, 76)
        Me.txtPPClosedShares.Name = "txtPPClosedShares"
        Me.txtPPClosedShares.Size = New System.Drawing.Size(78, 20)
        Me.txtPPClosedShares.TabIndex = 26
        Me.txtPPClosedShares.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtPPClosedPrice
        '
        Me.txtPPClosedPrice.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.txtPPClosedPrice.Location = New System.Drawing.Point(85, 55)
        Me.txtPPClosedPrice.Name = "txtPPClosedPrice"
        Me.txtPPClosedPrice.Size = New System.Drawing.Size(78, 20)
        Me.txtPPClosedPrice.TabIndex = 25
        Me.txtPPClosedPrice.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtPPClosedDate
        '
        Me.txtPPClosedDate.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.txtPPClosedDate.Location = New System.Drawing.Point(85, 36)
        Me.txtPPClosedDate.Name = "txtPPClosedDate"
        Me.txtPPClosedDate.Size = New System.Drawing.Size(78, 20)
        Me.txtPPClosedDate.TabIndex = 24
        Me.txtPPClosedDate.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.Label18.Location = New System.Drawing.Point(178, 100)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(49, 13)
        Me.Label18.TabIndex = 8
        Me.Label18.Text = "Value($):"
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.Label17.Location = New System.Drawing.Point(175, 80)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(52, 13)
        Me.Label17.TabIndex = 7
        Me.Label17.Text = "Shares："
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.Label16.Location = New System.Drawing.Point(175, 60)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(55, 13)
        Me.Label16.TabIndex = 6
        Me.Label16.Text = "Price($)："
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.Label15.Location = New System.Drawing.Point(10, 37)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(77, 13)
        Me.Label15.TabIndex = 5
        Me.Label15.Text = "Closed Date："
        '
        'Label47
        '
        Me.Label47.AutoSize = True
        Me.Label47.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!)
        Me.Label47.Location = New System.Drawing.Point(242, -1)
        Me.Label47.Name = "Label47"
        Me.Label47.Size = New System.Drawing.Size(68, 12)
        Me.Label47.TabIndex = 66
        Me.Label47.Text = "逗号"",""做分隔符"
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.Label14.Location = New System.Drawing.Point(10, 100)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(49, 13)
        Me.Label14.TabIndex = 4
        Me.Label14.Text = "Value($):"
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.Label13.Location = New System.Drawing.Point(8, 77)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(52, 13)
        Me.Label13.TabIndex = 3
        Me.Label13.Text = "Shares："
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.Label12.Location = New System.Drawing.Point(10, 57)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(55, 13)
        Me.Label12.TabIndex = 2
        Me.Label12.Text = "Price($)："
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.Label11.Location = New System.Drawing.Point(163, 19)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(66, 13)
        Me.Label11.TabIndex = 1
        Me.Label11.Text = "PP Planed"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.Label10.Location = New System.Drawing.Point(19, 21)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(65, 13)
        Me.Label10.TabIndex = 0
        Me.Label10.Text = "PP Closed"
        '
        'TabPage_InstitutePlayer
        '
        Me.TabPage_InstitutePlayer.Controls.Add(Me.Label49)
        Me.TabPage_InstitutePlayer.Controls.Add(Me.txtMajorPlayer)
        Me.TabPage_InstitutePlayer.Location = New System.Drawing.Point(4, 30)
        Me.TabPage_InstitutePlayer.Name = "TabPage_InstitutePlayer"
        Me.TabPage_InstitutePlayer.Size = New System.Drawing.Size(313, 1108)
        Me.TabPage_InstitutePlayer.TabIndex = 4
        Me.TabPage_InstitutePlayer.Text = "InstitutePlayer"
        Me.TabPage_InstitutePlayer.UseVisualStyleBackColor = True
        '
        'Label49
        '
        Me.Label49.AutoSize = True
        Me.Label49.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.Label49.Location = New System.Drawing.Point(10, 9)
        Me.Label49.Name = "Label49"
        Me.Label49.Size = New System.Drawing.Size(74, 13)
        Me.Label49.TabIndex = 51
        Me.Label49.Text = "MajorPlayer："
        '
        'txtMajorPlayer
        '
        Me.txtMajorPlayer.Location = New System.Drawing.Point(10, 24)
        Me.txtMajorPlayer.Multiline = True
        Me.txtMajorPlayer.Name = "txtMajorPlayer"
        Me.txtMajorPlayer.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.txtMajorPlayer.Size = New System.Drawing.Size(334, 133)
        Me.txtMajorPlayer.TabIndex = 52
        '
        'TabPage_SettingCompany
        '
        Me.TabPage_SettingCompany.Controls.Add(Me.chkLoopScan)
        Me.TabPage_SettingCompany.Controls.Add(Me.chkTrendReversAlert)
        Me.TabPage_SettingCompany.Controls.Add(Me.chkxMinVolAlert)
        Me.TabPage_SettingCompany.Controls.Add(Me.Chk_MouseInToShowDetail)
        Me.TabPage_SettingCompany.Controls.Add(Me.chkTopActiveAlert)
        Me.TabPage_SettingCompany.Controls.Add(Me.chkNewsShow)
        Me.TabPage_SettingCompany.Controls.Add(Me.Chk_LoopDetailShow)
        Me.TabPage_SettingCompany.Location = New System.Drawing.Point(4, 30)
        Me.TabPage_SettingCompany.Name = "TabPage_SettingCompany"
        Me.TabPage_SettingCompany.Size = New System.Drawing.Size(313, 1108)
        Me.TabPage_SettingCompany.TabIndex = 5
        Me.TabPage_SettingCompany.Text = "Settings"
        Me.TabPage_SettingCompany.UseVisualStyleBackColor = True
        '
        'chkLoopScan
        '
        Me.chkLoopScan.AutoSize = True
        Me.chkLoopScan.Checked = True
        Me.chkLoopScan.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkLoopScan.Location = New System.Drawing.Point(135, 38)
        Me.chkLoopScan.Name = "chkLoopScan"
        Me.chkLoopScan.Size = New System.Drawing.Size(78, 19)
        Me.chkLoopScan.TabIndex = 62
        Me.chkLoopScan.Text = "LoopScan"
        Me.chkLoopScan.UseVisualStyleBackColor = True
        '
        'chkTrendReversAlert
        '
        Me.chkTrendReversAlert.AutoSize = True
        Me.chkTrendReversAlert.Checked = True
        Me.chkTrendReversAlert.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkTrendReversAlert.Location = New System.Drawing.Point(36, 59)
        Me.chkTrendReversAlert.Name = "chkTrendReversAlert"
        Me.chkTrendReversAlert.Size = New System.Drawing.Size(90, 19)
        Me.chkTrendReversAlert.TabIndex = 61
        Me.chkTrendReversAlert.Text = "TrendRevers"
        Me.chkTrendReversAlert.UseVisualStyleBackColor = True
        '
        'chkxMinVolAlert
        '
        Me.chkxMinVolAlert.AutoSize = True
        Me.chkxMinVolAlert.Checked = True
        Me.chkxMinVolAlert.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkxMinVolAlert.Location = New System.Drawing.Point(37, 38)
        Me.chkxMinVolAlert.Name = "chkxMinVolAlert"
        Me.chkxMinVolAlert.Size = New System.Drawing.Size(68, 19)
        Me.chkxMinVolAlert.TabIndex = 60
        Me.chkxMinVolAlert.Text = "xMinVol"
        Me.chkxMinVolAlert.UseVisualStyleBackColor = True
        '
        'Chk_MouseInToShowDetail
        '
        Me.Chk_MouseInToShowDetail.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Chk_MouseInToShowDetail.AutoSize = True
        Me.Chk_MouseInToShowDetail.Location = New System.Drawing.Point(61, 119)
        Me.Chk_MouseInToShowDetail.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.Chk_MouseInToShowDetail.Name = "Chk_MouseInToShowDetail"
        Me.Chk_MouseInToShowDetail.Size = New System.Drawing.Size(151, 19)
        Me.Chk_MouseInToShowDetail.TabIndex = 138
        Me.Chk_MouseInToShowDetail.Text = "MouseMoveShowDetail"
        Me.Chk_MouseInToShowDetail.UseVisualStyleBackColor = True
        Me.Chk_MouseInToShowDetail.Visible = False
        '
        'chkTopActiveAlert
        '
        Me.chkTopActiveAlert.AutoSize = True
        Me.chkTopActiveAlert.Checked = True
        Me.chkTopActiveAlert.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkTopActiveAlert.Location = New System.Drawing.Point(36, 16)
        Me.chkTopActiveAlert.Name = "chkTopActiveAlert"
        Me.chkTopActiveAlert.Size = New System.Drawing.Size(79, 19)
        Me.chkTopActiveAlert.TabIndex = 59
        Me.chkTopActiveAlert.Text = "TopActive"
        Me.chkTopActiveAlert.UseVisualStyleBackColor = True
        '
        'chkNewsShow
        '
        Me.chkNewsShow.AutoSize = True
        Me.chkNewsShow.Checked = True
        Me.chkNewsShow.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkNewsShow.Location = New System.Drawing.Point(135, 16)
        Me.chkNewsShow.Name = "chkNewsShow"
        Me.chkNewsShow.Size = New System.Drawing.Size(84, 19)
        Me.chkNewsShow.TabIndex = 58
        Me.chkNewsShow.Text = "NewsShow"
        Me.chkNewsShow.UseVisualStyleBackColor = True
        '
        'Chk_LoopDetailShow
        '
        Me.Chk_LoopDetailShow.AutoSize = True
        Me.Chk_LoopDetailShow.Location = New System.Drawing.Point(36, 96)
        Me.Chk_LoopDetailShow.Name = "Chk_LoopDetailShow"
        Me.Chk_LoopDetailShow.Size = New System.Drawing.Size(82, 19)
        Me.Chk_LoopDetailShow.TabIndex = 105
        Me.Chk_LoopDetailShow.Text = "LoopShow"
        Me.Chk_LoopDetailShow.UseVisualStyleBackColor = True
        '
        'TabPage_Sedar
        '
        Me.TabPage_Sedar.Location = New System.Drawing.Point(4, 30)
        Me.TabPage_Sedar.Name = "TabPage_Sedar"
        Me.TabPage_Sedar.Size = New System.Drawing.Size(313, 1108)
        Me.TabPage_Sedar.TabIndex = 6
        Me.TabPage_Sedar.Text = "Sedar"
        Me.TabPage_Sedar.UseVisualStyleBackColor = True
        '
        'TabPage_SWHTML
        '
        Me.TabPage_SWHTML.Controls.Add(Me.Rtx_HTML_SW)
        Me.TabPage_SWHTML.Location = New System.Drawing.Point(4, 30)
        Me.TabPage_SWHTML.Name = "TabPage_SWHTML"
        Me.TabPage_SWHTML.Size = New System.Drawing.Size(313, 1108)
        Me.TabPage_SWHTML.TabIndex = 10
        Me.TabPage_SWHTML.Text = "SWHTML"
        Me.TabPage_SWHTML.UseVisualStyleBackColor = True
        '
        'Rtx_HTML_SW
        '
        Me.Rtx_HTML_SW.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Rtx_HTML_SW.Location = New System.Drawing.Point(0, 0)
        Me.Rtx_HTML_SW.Name = "Rtx_HTML_SW"
        Me.Rtx_HTML_SW.Size = New System.Drawing.Size(313, 1108)
        Me.Rtx_HTML_SW.TabIndex = 0
        Me.Rtx_HTML_SW.Text = ""
        '
        'TabPage_Advanced
        '
        Me.TabPage_Advanced.Controls.Add(Me.Lbl_DailyUpBarNum)
        Me.TabPage_Advanced.Controls.Add(Me.Lbl_DailyDnBarNum)
        Me.TabPage_Advanced.Controls.Add(Me.Lbl_WeeklyUpBarNum)
        Me.TabPage_Advanced.Controls.Add(Me.Lbl_WeeklyDnBarNum)
        Me.TabPage_Advanced.Controls.Add(Me.BtnTestTInfo)
        Me.TabPage_Advanced.Location = New System.Drawing.Point(4, 30)
        Me.TabPage_Advanced.Name = "TabPage_Advanced"
        Me.TabPage_Advanced.Size = New System.Drawing.Size(313, 1108)
        Me.TabPage_Advanced.TabIndex = 13
        Me.TabPage_Advanced.Text = "Advanced"
        Me.TabPage_Advanced.UseVisualStyleBackColor = True
        '
        'Lbl_DailyUpBarNum
        '
        Me.Lbl_DailyUpBarNum.AutoSize = True
        Me.Lbl_DailyUpBarNum.Location = New System.Drawing.Point(26, 101)
        Me.Lbl_DailyUpBarNum.Name = "Lbl_DailyUpBarNum"
        Me.Lbl_DailyUpBarNum.Size = New System.Drawing.Size(95, 15)
        Me.Lbl_DailyUpBarNum.TabIndex = 3
        Me.Lbl_DailyUpBarNum.Text = "DailyUpBarNum:"
        '
        'Lbl_DailyDnBarNum
        '
        Me.Lbl_DailyDnBarNum.AutoSize = True
        Me.Lbl_DailyDnBarNum.Location = New System.Drawing.Point(24, 81)
        Me.Lbl_DailyDnBarNum.Name = "Lbl_DailyDnBarNum"
        Me.Lbl_DailyDnBarNum.Size = New System.Drawing.Size(95, 15)
        Me.Lbl_DailyDnBarNum.TabIndex = 2
        Me.Lbl_DailyDnBarNum.Text = "DailyDnBarNum:"
        '
        'Lbl_WeeklyUpBarNum
        '
        Me.Lbl_WeeklyUpBarNum.AutoSize = True
        Me.Lbl_WeeklyUpBarNum.Location = New System.Drawing.Point(24, 38)
        Me.Lbl_WeeklyUpBarNum.Name = "Lbl_WeeklyUpBarNum"
        Me.Lbl_WeeklyUpBarNum.Size = New System.Drawing.Size(107, 15)
        Me.Lbl_WeeklyUpBarNum.TabIndex = 1
        Me.Lbl_WeeklyUpBarNum.Text = "WeeklyUpBarNum:"
        '
        'Lbl_WeeklyDnBarNum
        '
        Me.Lbl_WeeklyDnBarNum.AutoSize = True
        Me.Lbl_WeeklyDnBarNum.Location = New System.Drawing.Point(24, 17)
        Me.Lbl_WeeklyDnBarNum.Name = "Lbl_WeeklyDnBarNum"
        Me.Lbl_WeeklyDnBarNum.Size = New System.Drawing.Size(107, 15)
        Me.Lbl_WeeklyDnBarNum.TabIndex = 0
        Me.Lbl_WeeklyDnBarNum.Text = "WeeklyDnBarNum:"
        '
        'BtnTestTInfo
        '
        Me.BtnTestTInfo.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.BtnTestTInfo.Location = New System.Drawing.Point(41, 152)
        Me.BtnTestTInfo.Name = "BtnTestTInfo"
        Me.BtnTestTInfo.Size = New System.Drawing.Size(132, 19)
        Me.BtnTestTInfo.TabIndex = 89
        Me.BtnTestTInfo.Text = "TestTradeInfo"
        Me.BtnTestTInfo.UseVisualStyleBackColor = True
        '
        'CxtMenuProperties
        '
        Me.CxtMenuProperties.ImageScalingSize = New System.Drawing.Size(32, 32)
        Me.CxtMenuProperties.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.EditToolStripMenuItem, Me.AddNewToolStripMenuItem, Me.DeleteToolStripMenuItem})
        Me.CxtMenuProperties.Name = "ContextMenuProperties"
        Me.CxtMenuProperties.Size = New System.Drawing.Size(124, 70)
        '
        'EditToolStripMenuItem
        '
        Me.EditToolStripMenuItem.Name = "EditToolStripMenuItem"
        Me.EditToolStripMenuItem.Size = New System.Drawing.Size(123, 22)
        Me.EditToolStripMenuItem.Text = "Edit"
        '
        'AddNewToolStripMenuItem
        '
        Me.AddNewToolStripMenuItem.Name = "AddNewToolStripMenuItem"
        Me.AddNewToolStripMenuItem.Size = New System.Drawing.Size(123, 22)
        Me.AddNewToolStripMenuItem.Text = "Add New"
        '
        'DeleteToolStripMenuItem
        '
        Me.DeleteToolStripMenuItem.Name = "DeleteToolStripMenuItem"
        Me.DeleteToolStripMenuItem.Size = New System.Drawing.Size(123, 22)
        Me.DeleteToolStripMenuItem.Text = "Delete"
        '
        'CxtMenuHoldings
        '
        Me.CxtMenuHoldings.ImageScalingSize = New System.Drawing.Size(32, 32)
        Me.CxtMenuHoldings.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuBuy, Me.ToolStripMenuSell})
        Me.CxtMenuHoldings.Name = "ContextMenuProperties"
        Me.CxtMenuHoldings.Size = New System.Drawing.Size(95, 48)
        '
        'ToolStripMenuBuy
        '
        Me.ToolStripMenuBuy.Name = "ToolStripMenuBuy"
        Me.ToolStripMenuBuy.Size = New System.Drawing.Size(94, 22)
        Me.ToolStripMenuBuy.Text = "Buy"
        '
        'ToolStripMenuSell
        '
        Me.ToolStripMenuSell.Name = "ToolStripMenuSell"
        Me.ToolStripMenuSell.Size = New System.Drawing.Size(94, 22)
        Me.ToolStripMenuSell.Text = "Sell"
        '
        'TimerTInfoTest
        '
        Me.TimerTInfoTest.Interval = 500
        '
        'Btn_SeperateMerge
        '
        Me.Btn_SeperateMerge.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Btn_SeperateMerge.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Btn_SeperateMerge.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.Btn_SeperateMerge.Location = New System.Drawing.Point(1562, 1)
        Me.Btn_SeperateMerge.Name = "Btn_SeperateMerge"
        Me.Btn_SeperateMerge.Size = New System.Drawing.Size(20, 20)
        Me.Btn_SeperateMerge.TabIndex = 151
        Me.Btn_SeperateMerge.Tag = "S"
        Me.Btn_SeperateMerge.UseVisualStyleBackColor = True
        '
        'CxtMenuOrderStatus
        '
        Me.CxtMenuOrderStatus.ImageScalingSize = New System.Drawing.Size(32, 32)
        Me.CxtMenuOrderStatus.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuModify, Me.ToolStripMenuCancel})
        Me.CxtMenuOrderStatus.Name = "ContextMenuProperties"
        Me.CxtMenuOrderStatus.Size = New System.Drawing.Size(113, 48)
        '
        'ToolStripMenuModify
        '
        Me.ToolStripMenuModify.Name = "ToolStripMenuModify"
        Me.ToolStripMenuModify.Size = New System.Drawing.Size(112, 22)
        Me.ToolStripMenuModify.Text = "Modify"
        '
        'ToolStripMenuCancel
        '
        Me.ToolStripMenuCancel.Name = "ToolStripMenuCancel"
        Me.ToolStripMenuCancel.Size = New System.Drawing.Size(112, 22)
        Me.ToolStripMenuCancel.Text = "Cancel"
        '
        'Timer_DelayToHideDescription
        '
        Me.Timer_DelayToHideDescription.Interval = 700
        '
        'Lbl_SubExChange_Country
        '
        Me.Lbl_SubExChange_Country.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Lbl_SubExChange_Country.AutoSize = True
        Me.Lbl_SubExChange_Country.Font = New System.Drawing.Font("Segoe UI", 8.0!)
        Me.Lbl_SubExChange_Country.Location = New System.Drawing.Point(1482, 5)
        Me.Lbl_SubExChange_Country.Name = "Lbl_SubExChange_Country"
        Me.Lbl_SubExChange_Country.Size = New System.Drawing.Size(48, 13)
        Me.Lbl_SubExChange_Country.TabIndex = 156
        Me.Lbl_SubExChange_Country.TabStop = True
        Me.Lbl_SubExChange_Country.Text = "Country"
        '
        'Btn_ClosePanelDetail
        '
        Me.Btn_ClosePanelDetail.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Btn_ClosePanelDetail.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.Btn_ClosePanelDetail.Location = New System.Drawing.Point(1662, 1)
        Me.Btn_ClosePanelDetail.Name = "Btn_ClosePanelDetail"
        Me.Btn_ClosePanelDetail.Size = New System.Drawing.Size(20, 20)
        Me.Btn_ClosePanelDetail.TabIndex = 157
        Me.Btn_ClosePanelDetail.Text = "X"
        Me.Btn_ClosePanelDetail.UseVisualStyleBackColor = True
        '
        'Pic_L1Info
        '
        Me.Pic_L1Info.Location = New System.Drawing.Point(154, 0)
        Me.Pic_L1Info.Name = "Pic_L1Info"
        Me.Pic_L1Info.Size = New System.Drawing.Size(106, 26)
        Me.Pic_L1Info.TabIndex = 158
        Me.Pic_L1Info.TabStop = False
        '
        'Ctrl_DetailWindow
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.Pic_L1Info)
        Me.Controls.Add(Me.Btn_ClosePanelDetail)
        Me.Controls.Add(Me.Lbl_SubExChange_Country)
        Me.Controls.Add(Me.Btn_SeperateMerge)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.Btn_Layout)
        Me.Controls.Add(Me.Btn_LoopShow)
        Me.Controls.Add(Me.BtnShowAccount)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Controls.Add(Me.btnEdit)
        Me.Controls.Add(Me.Lbl_CompanyName)
        Me.Controls.Add(Me.LblFrmDetailNum)
        Me.Controls.Add(Me.BtnShowOrHideL2)
        Me.Margin = New System.Windows.Forms.Padding(2, 1, 2, 1)
        Me.Name = "Ctrl_DetailWindow"
        Me.Size = New System.Drawing.Size(1687, 1171)
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.SplitContainer_ChartAndL2.Panel1.ResumeLayout(False)
        Me.SplitContainer_ChartAndL2.Panel2.ResumeLayout(False)
        CType(Me.SplitContainer_ChartAndL2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer_ChartAndL2.ResumeLayout(False)
        Me.SplitContainer_Chart.Panel1.ResumeLayout(False)
        Me.SplitContainer_Chart.Panel2.ResumeLayout(False)
        CType(Me.SplitContainer_Chart, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer_Chart.ResumeLayout(False)
        Me.SplitContainer_Chart_1_2.Panel1.ResumeLayout(False)
        CType(Me.SplitContainer_Chart_1_2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer_Chart_1_2.ResumeLayout(False)
        CType(Me.SplitContainer_Chart_3_4, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer_Chart_3_4.ResumeLayout(False)
        CType(Me.SplitContainer_ChartAndNews, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer_ChartAndNews.ResumeLayout(False)
        Me.TabNewsAndOthers.ResumeLayout(False)
        Me.TabPage_SecMainInfo.ResumeLayout(False)
        Me.SplitContainer_SecInfoAndL2.Panel1.ResumeLayout(False)
        Me.SplitContainer_SecInfoAndL2.Panel2.ResumeLayout(False)
        CType(Me.SplitContainer_SecInfoAndL2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer_SecInfoAndL2.ResumeLayout(False)
        Me.SplitContainer_SecInfo_Order.Panel1.ResumeLayout(False)
        Me.SplitContainer_SecInfo_Order.Panel2.ResumeLayout(False)
        CType(Me.SplitContainer_SecInfo_Order, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer_SecInfo_Order.ResumeLayout(False)
        Me.Panel_SecInfo.ResumeLayout(False)
        Me.Panel_SecInfo.PerformLayout()
        Me.Panel_Order.ResumeLayout(False)
        Me.Panel_Order.PerformLayout()
        Me.SplitContainer_Level2_TradesAccount.Panel2.ResumeLayout(False)
        CType(Me.SplitContainer_Level2_TradesAccount, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer_Level2_TradesAccount.ResumeLayout(False)
        Me.SplitContainer_Trades_Account.Panel2.ResumeLayout(False)
        CType(Me.SplitContainer_Trades_Account, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer_Trades_Account.ResumeLayout(False)
        Me.SplitContainer_Account.Panel1.ResumeLayout(False)
        Me.SplitContainer_Account.Panel1.PerformLayout()
        Me.SplitContainer_Account.Panel2.ResumeLayout(False)
        CType(Me.SplitContainer_Account, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer_Account.ResumeLayout(False)
        CType(Me.DgvHolding, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabOrders.ResumeLayout(False)
        Me.TabPageOrdersAll.ResumeLayout(False)
        Me.TabPageOrdersAll.PerformLayout()
        CType(Me.DgvOrdersAll, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPageOrdersActive.ResumeLayout(False)
        CType(Me.DgvOrdersOpen, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPageOrdersCancelled.ResumeLayout(False)
        CType(Me.DgvOrdersCancelled, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPageOrdersFilled.ResumeLayout(False)
        CType(Me.DgvOrdersFilled, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage_RecentNews.ResumeLayout(False)
        CType(Me.DgvRecentNewsList, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage_Properties.ResumeLayout(False)
        Me.TabControl_Property.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.GroupAreaPlay.ResumeLayout(False)
        CType(Me.GridAreaPlay, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GrpPropertiesGrid.ResumeLayout(False)
        CType(Me.GridProperties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage2.ResumeLayout(False)
        Me.groupProperty.ResumeLayout(False)
        Me.groupProperty.PerformLayout()
        Me.GrpPropertyLocation.ResumeLayout(False)
        Me.GrpPropertyLocation.PerformLayout()
        Me.TabPage_PrivatePlacement.ResumeLayout(False)
        Me.grpPP.ResumeLayout(False)
        Me.grpPP.PerformLayout()
        Me.TabPage_InstitutePlayer.ResumeLayout(False)
        Me.TabPage_InstitutePlayer.PerformLayout()
        Me.TabPage_SettingCompany.ResumeLayout(False)
        Me.TabPage_SettingCompany.PerformLayout()
        Me.TabPage_SWHTML.ResumeLayout(False)
        Me.TabPage_Advanced.ResumeLayout(False)
        Me.TabPage_Advanced.PerformLayout()
        Me.CxtMenuProperties.ResumeLayout(False)
        Me.CxtMenuHoldings.ResumeLayout(False)
        Me.CxtMenuOrderStatus.ResumeLayout(False)
        CType(Me.Pic_L1Info, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub


End Class
