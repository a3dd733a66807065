Imports Newtonsoft.Json.Linq, Newtonsoft.Json
Imports System.ComponentModel
Imports System.Drawing.Text
Imports System.IO
Imports System.Runtime.InteropServices.Marshal
Imports Microsoft.Web.WebView2.WinForms

Partial Class FrmMain
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponentPart2()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmMain))
        Me.Lbl_MsgRcv_Num.Text = "Lbl_MsgRcv_Num"
        ' 
        ' Panel_Accounts
        ' 
        Me.Panel_Accounts.BackColor = System.Drawing.Color.FromArgb(CByte(255), CByte(224), CByte(192))
        Me.Panel_Accounts.Controls.Add(Me.TabAccountAll)
        Me.Panel_Accounts.Location = New System.Drawing.Point(12, 27)
        Me.Panel_Accounts.Name = "Panel_Accounts"
        Me.Panel_Accounts.Size = New System.Drawing.Size(554, 506)
        Me.Panel_Accounts.TabIndex = 3
        ' 
        ' TabAccountAll
        ' 
        Me.TabAccountAll.Controls.Add(Me.TabPage_Broker)
        Me.TabAccountAll.Controls.Add(Me.TabPageAllAccount)
        Me.TabAccountAll.Controls.Add(Me.TabPageAccountDetail)
        Me.TabAccountAll.Location = New System.Drawing.Point(3, 5)
        Me.TabAccountAll.Multiline = True
        Me.TabAccountAll.Name = "TabAccountAll"
        Me.TabAccountAll.SelectedIndex = 0
        Me.TabAccountAll.Size = New System.Drawing.Size(525, 489)
        Me.TabAccountAll.TabIndex = 2
        ' 
        ' TabPage_Broker
        ' 
        Me.TabPage_Broker.Controls.Add(Me.TabControl_Brokers)
        Me.TabPage_Broker.Location = New System.Drawing.Point(4, 24)
        Me.TabPage_Broker.Name = "TabPage_Broker"
        Me.TabPage_Broker.Size = New System.Drawing.Size(517, 461)
        Me.TabPage_Broker.TabIndex = 2
        Me.TabPage_Broker.Text = "Brokers"
        Me.TabPage_Broker.UseVisualStyleBackColor = True
        ' 
        ' TabControl_Brokers
        ' 
        Me.TabControl_Brokers.Controls.Add(Me.TabPage_NB)
        Me.TabControl_Brokers.Controls.Add(Me.TabPage_DJ)
        Me.TabControl_Brokers.Controls.Add(Me.TabPage_QT)
        Me.TabControl_Brokers.Controls.Add(Me.TabPage_TDCA)
        Me.TabControl_Brokers.Controls.Add(Me.TabPage_TDUS)
        Me.TabControl_Brokers.Controls.Add(Me.TabPage_CI)
        Me.TabControl_Brokers.Controls.Add(Me.TabPage_IB)
        Me.TabControl_Brokers.Controls.Add(Me.TabPage_NotLinked)
        Me.TabControl_Brokers.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TabControl_Brokers.ImageList = Me.ImageList_Brokers
        Me.TabControl_Brokers.ItemSize = New System.Drawing.Size(76, 20)
        Me.TabControl_Brokers.Location = New System.Drawing.Point(0, 0)
        Me.TabControl_Brokers.Multiline = True
        Me.TabControl_Brokers.Name = "TabControl_Brokers"
        Me.TabControl_Brokers.SelectedIndex = 0
        Me.TabControl_Brokers.Size = New System.Drawing.Size(517, 461)
        Me.TabControl_Brokers.TabIndex = 1
        ' 
        ' TabPage_NB
        ' 
        Me.TabPage_NB.ImageIndex = 0
        Me.TabPage_NB.Location = New System.Drawing.Point(4, 24)
        Me.TabPage_NB.Name = "TabPage_NB"
        Me.TabPage_NB.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage_NB.Size = New System.Drawing.Size(509, 433)
        Me.TabPage_NB.TabIndex = 0
        Me.TabPage_NB.Text = "NBDB"
        Me.TabPage_NB.UseVisualStyleBackColor = True
        ' 
        ' TabPage_DJ
        ' 
        Me.TabPage_DJ.ImageIndex = 1
        Me.TabPage_DJ.Location = New System.Drawing.Point(4, 24)
        Me.TabPage_DJ.Name = "TabPage_DJ"
        Me.TabPage_DJ.Size = New System.Drawing.Size(509, 433)
        Me.TabPage_DJ.TabIndex = 6
        Me.TabPage_DJ.Text = "DJ"
        Me.TabPage_DJ.UseVisualStyleBackColor = True
        ' 
        ' TabPage_QT
        ' 
        Me.TabPage_QT.ImageIndex = 2
        Me.TabPage_QT.Location = New System.Drawing.Point(4, 24)
        Me.TabPage_QT.Name = "TabPage_QT"
        Me.TabPage_QT.Size = New System.Drawing.Size(509, 433)
        Me.TabPage_QT.TabIndex = 7
        Me.TabPage_QT.Text = "QT"
        Me.TabPage_QT.UseVisualStyleBackColor = True
        ' 
        ' TabPage_TDCA
        ' 
        Me.TabPage_TDCA.ImageIndex = 3
        Me.TabPage_TDCA.Location = New System.Drawing.Point(4, 24)
        Me.TabPage_TDCA.Name = "TabPage_TDCA"
        Me.TabPage_TDCA.Size = New System.Drawing.Size(509, 433)
        Me.TabPage_TDCA.TabIndex = 2
        Me.TabPage_TDCA.Text = "TD_CA"
        Me.TabPage_TDCA.UseVisualStyleBackColor = True
        ' 
        ' TabPage_TDUS
        ' 
        Me.TabPage_TDUS.ImageIndex = 3
        Me.TabPage_TDUS.Location = New System.Drawing.Point(4, 24)
        Me.TabPage_TDUS.Name = "TabPage_TDUS"
        Me.TabPage_TDUS.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage_TDUS.Size = New System.Drawing.Size(509, 433)
        Me.TabPage_TDUS.TabIndex = 1
        Me.TabPage_TDUS.Text = "TD_US"
        Me.TabPage_TDUS.UseVisualStyleBackColor = True
        ' 
        ' TabPage_CI
        ' 
        Me.TabPage_CI.ImageIndex = 4
        Me.TabPage_CI.Location = New System.Drawing.Point(4, 24)
        Me.TabPage_CI.Name = "TabPage_CI"
        Me.TabPage_CI.Size = New System.Drawing.Size(509, 433)
        Me.TabPage_CI.TabIndex = 3
        Me.TabPage_CI.Text = "CI"
        Me.TabPage_CI.UseVisualStyleBackColor = True
        ' 
        ' TabPage_IB
        ' 
        Me.TabPage_IB.ImageIndex = 5
        Me.TabPage_IB.Location = New System.Drawing.Point(4, 24)
        Me.TabPage_IB.Name = "TabPage_IB"
        Me.TabPage_IB.Size = New System.Drawing.Size(509, 433)
        Me.TabPage_IB.TabIndex = 4
        Me.TabPage_IB.Text = "IB"
        Me.TabPage_IB.UseVisualStyleBackColor = True
        ' 
        ' TabPage_NotLinked
        ' 
        Me.TabPage_NotLinked.ImageIndex = 6
        Me.TabPage_NotLinked.Location = New System.Drawing.Point(4, 24)
        Me.TabPage_NotLinked.Name = "TabPage_NotLinked"
        Me.TabPage_NotLinked.Size = New System.Drawing.Size(509, 433)
        Me.TabPage_NotLinked.TabIndex = 5
        Me.TabPage_NotLinked.Text = "未连账户"
        Me.TabPage_NotLinked.UseVisualStyleBackColor = True
        ' 
        ' ImageList_Brokers
        ' 
        Me.ImageList_Brokers.ColorDepth = System.Windows.Forms.ColorDepth.Depth32Bit
        Me.ImageList_Brokers.ImageStream = (CType(resources.GetObject("ImageList_Brokers.ImageStream"), System.Windows.Forms.ImageListStreamer))
        Me.ImageList_Brokers.TransparentColor = System.Drawing.Color.Transparent
        Me.ImageList_Brokers.Images.SetKeyName(0, "NBDB.png")
        Me.ImageList_Brokers.Images.SetKeyName(1, "DJ.png")
        Me.ImageList_Brokers.Images.SetKeyName(2, "QT.png")
        Me.ImageList_Brokers.Images.SetKeyName(3, "TD_US.png")
        Me.ImageList_Brokers.Images.SetKeyName(4, "CI.png")
        Me.ImageList_Brokers.Images.SetKeyName(5, "IB.png")
        Me.ImageList_Brokers.Images.SetKeyName(6, "Atom_16.png")
        ' 
        ' TabPageAllAccount
        ' 
        Me.TabPageAllAccount.Location = New System.Drawing.Point(4, 24)
        Me.TabPageAllAccount.Name = "TabPageAllAccount"
        Me.TabPageAllAccount.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPageAllAccount.Size = New System.Drawing.Size(517, 461)
        Me.TabPageAllAccount.TabIndex = 0
        Me.TabPageAllAccount.Text = "AllMyAccounts"
        Me.TabPageAllAccount.UseVisualStyleBackColor = True
        ' 
        ' TabPageAccountDetail
        ' 
        Me.TabPageAccountDetail.Controls.Add(Me.TabAccount)
        Me.TabPageAccountDetail.Location = New System.Drawing.Point(4, 24)
        Me.TabPageAccountDetail.Name = "TabPageAccountDetail"
        Me.TabPageAccountDetail.Size = New System.Drawing.Size(517, 461)
        Me.TabPageAccountDetail.TabIndex = 1
        Me.TabPageAccountDetail.Text = "AccountsDetail"
        Me.TabPageAccountDetail.UseVisualStyleBackColor = True
        ' 
        ' TabAccount
        ' 
        Me.TabAccount.Controls.Add(Me.TabPage1)
        Me.TabAccount.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TabAccount.Location = New System.Drawing.Point(0, 0)
        Me.TabAccount.Name = "TabAccount"
        Me.TabAccount.SelectedIndex = 0
        Me.TabAccount.Size = New System.Drawing.Size(517, 461)
        Me.TabAccount.TabIndex = 0
        ' 
        ' TabPage1
        ' 
        Me.TabPage1.Location = New System.Drawing.Point(4, 24)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(509, 433)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.UseVisualStyleBackColor = True
        ' 
        ' Panel_Settings
        ' 
        Me.Panel_Settings.BackColor = System.Drawing.Color.FromArgb(CByte(255), CByte(255), CByte(210))
        Me.Panel_Settings.Controls.Add(Me.Btn_ClosePanelSetttings)
        Me.Panel_Settings.Controls.Add(Me.TabControl_Settings)
        Me.Panel_Settings.Location = New System.Drawing.Point(1047, 607)
        Me.Panel_Settings.Name = "Panel_Settings"
        Me.Panel_Settings.Size = New System.Drawing.Size(594, 486)
        Me.Panel_Settings.TabIndex = 161
        ' 
        ' Btn_ClosePanelSetttings
        ' 
        Me.Btn_ClosePanelSetttings.BackColor = System.Drawing.Color.Yellow
        Me.Btn_ClosePanelSetttings.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Btn_ClosePanelSetttings.Location = New System.Drawing.Point(643, 15)
        Me.Btn_ClosePanelSetttings.Name = "Btn_ClosePanelSetttings"
        Me.Btn_ClosePanelSetttings.Size = New System.Drawing.Size(26, 23)
        Me.Btn_ClosePanelSetttings.TabIndex = 161
        Me.Btn_ClosePanelSetttings.Text = "X"
        Me.Btn_ClosePanelSetttings.UseVisualStyleBackColor = False
        ' 
        ' TabControl_Settings
        ' 
        Me.TabControl_Settings.Controls.Add(Me.TabPage_LayOut)
        Me.TabControl_Settings.Controls.Add(Me.TabPage_Path)
        Me.TabControl_Settings.Controls.Add(Me.TabPage_Grid)
        Me.TabControl_Settings.Controls.Add(Me.TabPage_AppShutDown)
        Me.TabControl_Settings.Controls.Add(Me.TabPage_Email)
        Me.TabControl_Settings.Controls.Add(Me.TabPage_AlertSound)
        Me.TabControl_Settings.Controls.Add(Me.TabPage_Chart)
        Me.TabControl_Settings.Controls.Add(Me.TabPage_Order)
        Me.TabControl_Settings.Controls.Add(Me.TabPage_PropertyMaps)
        Me.TabControl_Settings.Location = New System.Drawing.Point(3, 26)
        Me.TabControl_Settings.Name = "TabControl_Settings"
        Me.TabControl_Settings.SelectedIndex = 0
        Me.TabControl_Settings.Size = New System.Drawing.Size(573, 305)
        Me.TabControl_Settings.TabIndex = 163
        ' 
        ' TabPage_LayOut
        ' 
        Me.TabPage_LayOut.Controls.Add(Me.Btn_SaveSettingAs)
        Me.TabPage_LayOut.Controls.Add(Me.Btn_LoadSavedSetting)
        Me.TabPage_LayOut.Controls.Add(Me.Btn_SaveDefaultSetting)
        Me.TabPage_LayOut.Controls.Add(Me.Btn_LoadDefaultSetting)
        Me.TabPage_LayOut.Controls.Add(Me.Btn_ResetAllWindows)
        Me.TabPage_LayOut.Location = New System.Drawing.Point(4, 24)
        Me.TabPage_LayOut.Name = "TabPage_LayOut"
        Me.TabPage_LayOut.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage_LayOut.Size = New System.Drawing.Size(565, 277)
        Me.TabPage_LayOut.TabIndex = 0
        Me.TabPage_LayOut.Text = "Layout"
        Me.TabPage_LayOut.UseVisualStyleBackColor = True
        ' 
        ' Btn_SaveSettingAs
        ' 
        Me.Btn_SaveSettingAs.Font = New System.Drawing.Font("Segoe UI", 8.25F)
        Me.Btn_SaveSettingAs.Location = New System.Drawing.Point(14, 111)
        Me.Btn_SaveSettingAs.Name = "Btn_SaveSettingAs"
        Me.Btn_SaveSettingAs.Size = New System.Drawing.Size(121, 37)
        Me.Btn_SaveSettingAs.TabIndex = 17
        Me.Btn_SaveSettingAs.Text = "Save Setting As"
        Me.Btn_SaveSettingAs.UseVisualStyleBackColor = True
        ' 
        ' Btn_LoadSavedSetting
        ' 
        Me.Btn_LoadSavedSetting.Font = New System.Drawing.Font("Segoe UI", 8.25F)
        Me.Btn_LoadSavedSetting.Location = New System.Drawing.Point(14, 154)
        Me.Btn_LoadSavedSetting.Name = "Btn_LoadSavedSetting"
        Me.Btn_LoadSavedSetting.Size = New System.Drawing.Size(121, 37)
        Me.Btn_LoadSavedSetting.TabIndex = 16
        Me.Btn_LoadSavedSetting.Text = "Load Saved Setting"
        Me.Btn_LoadSavedSetting.UseVisualStyleBackColor = True
        ' 
        ' Btn_SaveDefaultSetting
        ' 
        Me.Btn_SaveDefaultSetting.Font = New System.Drawing.Font("Segoe UI", 8.25F)
        Me.Btn_SaveDefaultSetting.Location = New System.Drawing.Point(13, 20)
        Me.Btn_SaveDefaultSetting.Name = "Btn_SaveDefaultSetting"
        Me.Btn_SaveDefaultSetting.Size = New System.Drawing.Size(121, 37)
        Me.Btn_SaveDefaultSetting.TabIndex = 13
        Me.Btn_SaveDefaultSetting.Text = "Save Default Setting"
        Me.Btn_SaveDefaultSetting.UseVisualStyleBackColor = True
        ' 
        ' Btn_LoadDefaultSetting
        ' 
        Me.Btn_LoadDefaultSetting.Font = New System.Drawing.Font("Segoe UI", 8.25F)
        Me.Btn_LoadDefaultSetting.Location = New System.Drawing.Point(14, 67)
        Me.Btn_LoadDefaultSetting.Name = "Btn_LoadDefaultSetting"
        Me.Btn_LoadDefaultSetting.Size = New System.Drawing.Size(121, 37)
        Me.Btn_LoadDefaultSetting.TabIndex = 15
        Me.Btn_LoadDefaultSetting.Text = "Load Default Setting"
        Me.Btn_LoadDefaultSetting.UseVisualStyleBackColor = True
        ' 
        ' Btn_ResetAllWindows
        ' 
        Me.Btn_ResetAllWindows.Font = New System.Drawing.Font("Segoe UI", 8.25F)
        Me.Btn_ResetAllWindows.Location = New System.Drawing.Point(14, 197)
        Me.Btn_ResetAllWindows.Name = "Btn_ResetAllWindows"
        Me.Btn_ResetAllWindows.Size = New System.Drawing.Size(121, 37)
        Me.Btn_ResetAllWindows.TabIndex = 14
        Me.Btn_ResetAllWindows.Text = "Reset All Windows"
        Me.Btn_ResetAllWindows.UseVisualStyleBackColor = True
        ' 
        ' TabPage_Path
        ' 
        Me.TabPage_Path.Controls.Add(Me.Btn_FolderDialog_BrokerInfo)
        Me.TabPage_Path.Controls.Add(Me.Lbl_BrokerInfoPath)
        Me.TabPage_Path.Controls.Add(Me.Txt_BrokerInfoDir)
        Me.TabPage_Path.Location = New System.Drawing.Point(4, 24)
        Me.TabPage_Path.Name = "TabPage_Path"
        Me.TabPage_Path.Size = New System.Drawing.Size(565, 277)
        Me.TabPage_Path.TabIndex = 8
        Me.TabPage_Path.Text = "Path"
        Me.TabPage_Path.UseVisualStyleBackColor = True
        ' 
        ' Btn_FolderDialog_BrokerInfo
        ' 
        Me.Btn_FolderDialog_BrokerInfo.BackColor = System.Drawing.Color.PaleTurquoise
        Me.Btn_FolderDialog_BrokerInfo.Location = New System.Drawing.Point(243, 43)
        Me.Btn_FolderDialog_BrokerInfo.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.Btn_FolderDialog_BrokerInfo.Name = "Btn_FolderDialog_BrokerInfo"
        Me.Btn_FolderDialog_BrokerInfo.Size = New System.Drawing.Size(34, 24)
        Me.Btn_FolderDialog_BrokerInfo.TabIndex = 25
        Me.Btn_FolderDialog_BrokerInfo.Text = "...."
        Me.Btn_FolderDialog_BrokerInfo.UseVisualStyleBackColor = False
        Me.Btn_FolderDialog_BrokerInfo.Visible = False
        ' 
        ' Lbl_BrokerInfoPath
        ' 
        Me.Lbl_BrokerInfoPath.AutoSize = True
        Me.Lbl_BrokerInfoPath.Location = New System.Drawing.Point(3, 47)
        Me.Lbl_BrokerInfoPath.Name = "Lbl_BrokerInfoPath"
        Me.Lbl_BrokerInfoPath.Size = New System.Drawing.Size(89, 15)
        Me.Lbl_BrokerInfoPath.TabIndex = 24
        Me.Lbl_BrokerInfoPath.Text = "BrokerInfoPath:"
        Me.Lbl_BrokerInfoPath.Visible = False
        ' 
        ' Txt_BrokerInfoDir
        ' 
        Me.Txt_BrokerInfoDir.Location = New System.Drawing.Point(98, 45)
        Me.Txt_BrokerInfoDir.Name = "Txt_BrokerInfoDir"
        Me.Txt_BrokerInfoDir.Size = New System.Drawing.Size(138, 23)
        Me.Txt_BrokerInfoDir.TabIndex = 23
        Me.Txt_BrokerInfoDir.Visible = False
        ' 
        ' TabPage_Grid
        ' 
        Me.TabPage_Grid.Controls.Add(Me.Grp_GridSettings)
        Me.TabPage_Grid.Location = New System.Drawing.Point(4, 24)
        Me.TabPage_Grid.Name = "TabPage_Grid"
        Me.TabPage_Grid.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage_Grid.Size = New System.Drawing.Size(565, 277)
        Me.TabPage_Grid.TabIndex = 1
        Me.TabPage_Grid.Text = "Grid"
        Me.TabPage_Grid.UseVisualStyleBackColor = True
        ' 
        ' Grp_GridSettings
        ' 
        Me.Grp_GridSettings.Controls.Add(Me.Lbl_CellGridColor)
        Me.Grp_GridSettings.Controls.Add(Me.Lbl_CellForeColor)
        Me.Grp_GridSettings.Controls.Add(Me.Lbl_CellBackColor)
        Me.Grp_GridSettings.Controls.Add(Me.Lbl_GridGridColor_Text)
        Me.Grp_GridSettings.Controls.Add(Me.Lbl_GridBackColor_Text)
        Me.Grp_GridSettings.Controls.Add(Me.Lbl_GridForeColor_Text)
        Me.Grp_GridSettings.Controls.Add(Me.Btn_GridSettingReset)
        Me.Grp_GridSettings.Controls.Add(Me.Btn_ChangeGridFontOther)
        Me.Grp_GridSettings.Controls.Add(Me.Lbl_GridFontGeneral)
        Me.Grp_GridSettings.Controls.Add(Me.Txt_GridRowHeight)
        Me.Grp_GridSettings.Controls.Add(Me.Lbl_RowHeight)
        Me.Grp_GridSettings.Controls.Add(Me.Btn_ChangeGridFontSymbol)
        Me.Grp_GridSettings.Controls.Add(Me.Lbl_GridFontSymbol)
        Me.Grp_GridSettings.Controls.Add(Me.Btn_RowHeightApply)
        Me.Grp_GridSettings.Location = New System.Drawing.Point(24, 23)
        Me.Grp_GridSettings.Name = "Grp_GridSettings"
        Me.Grp_GridSettings.Size = New System.Drawing.Size(226, 212)
        Me.Grp_GridSettings.TabIndex = 162
        Me.Grp_GridSettings.TabStop = False
        Me.Grp_GridSettings.Text = "Grid Settings"
        ' 
        ' Lbl_CellGridColor
        ' 
        Me.Lbl_CellGridColor.BackColor = System.Drawing.Color.FromArgb(CByte(0), CByte(0), CByte(192))
        Me.Lbl_CellGridColor.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Lbl_CellGridColor.ForeColor = System.Drawing.Color.White
        Me.Lbl_CellGridColor.Location = New System.Drawing.Point(82, 110)
        Me.Lbl_CellGridColor.Name = "Lbl_CellGridColor"
        Me.Lbl_CellGridColor.Size = New System.Drawing.Size(10, 12)
        Me.Lbl_CellGridColor.TabIndex = 52
        Me.Lbl_CellGridColor.UseMnemonic = False
        ' 
        ' Lbl_CellForeColor
        ' 
        Me.Lbl_CellForeColor.BackColor = System.Drawing.Color.White
        Me.Lbl_CellForeColor.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Lbl_CellForeColor.ForeColor = System.Drawing.Color.Gainsboro
        Me.Lbl_CellForeColor.Location = New System.Drawing.Point(82, 94)
        Me.Lbl_CellForeColor.Name = "Lbl_CellForeColor"
        Me.Lbl_CellForeColor.Size = New System.Drawing.Size(10, 12)
        Me.Lbl_CellForeColor.TabIndex = 50
        Me.Lbl_CellForeColor.UseMnemonic = False
        ' 
        ' Lbl_CellBackColor
        ' 
        Me.Lbl_CellBackColor.BackColor = System.Drawing.Color.Black
        Me.Lbl_CellBackColor.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Lbl_CellBackColor.ForeColor = System.Drawing.Color.White
        Me.Lbl_CellBackColor.Location = New System.Drawing.Point(82, 74)
        Me.Lbl_CellBackColor.Name = "Lbl_CellBackColor"
        Me.Lbl_CellBackColor.Size = New System.Drawing.Size(10, 12)
        Me.Lbl_CellBackColor.TabIndex = 48
        Me.Lbl_CellBackColor.UseMnemonic = False
        ' 
        ' Lbl_GridGridColor_Text
        ' 
        Me.Lbl_GridGridColor_Text.AutoSize = True
        Me.Lbl_GridGridColor_Text.Font = New System.Drawing.Font("Segoe UI", 8.25F)
        Me.Lbl_GridGridColor_Text.Location = New System.Drawing.Point(9, 110)
        Me.Lbl_GridGridColor_Text.Name = "Lbl_GridGridColor_Text"
        Me.Lbl_GridGridColor_Text.Size = New System.Drawing.Size(60, 13)
        Me.Lbl_GridGridColor_Text.TabIndex = 51
        Me.Lbl_GridGridColor_Text.Text = "GridColor:"
        ' 
        ' Lbl_GridBackColor_Text
        ' 
        Me.Lbl_GridBackColor_Text.AutoSize = True
        Me.Lbl_GridBackColor_Text.Font = New System.Drawing.Font("Segoe UI", 8.25F)
        Me.Lbl_GridBackColor_Text.Location = New System.Drawing.Point(8, 73)
        Me.Lbl_GridBackColor_Text.Name = "Lbl_GridBackColor_Text"
        Me.Lbl_GridBackColor_Text.Size = New System.Drawing.Size(62, 13)
        Me.Lbl_GridBackColor_Text.TabIndex = 47
        Me.Lbl_GridBackColor_Text.Text = "BackColor:"
        ' 
        ' Lbl_GridForeColor_Text
        ' 
        Me.Lbl_GridForeColor_Text.AutoSize = True
        Me.Lbl_GridForeColor_Text.Font = New System.Drawing.Font("Segoe UI", 8.25F)
        Me.Lbl_GridForeColor_Text.Location = New System.Drawing.Point(8, 91)
        Me.Lbl_GridForeColor_Text.Name = "Lbl_GridForeColor_Text"
        Me.Lbl_GridForeColor_Text.Size = New System.Drawing.Size(61, 13)
        Me.Lbl_GridForeColor_Text.TabIndex = 49
        Me.Lbl_GridForeColor_Text.Text = "ForeColor:"
        ' 
        ' Btn_GridSettingReset
        ' 
        Me.Btn_GridSettingReset.Font = New System.Drawing.Font("Segoe UI", 8.25F)
        Me.Btn_GridSettingReset.Location = New System.Drawing.Point(3, 173)
        Me.Btn_GridSettingReset.Name = "Btn_GridSettingReset"
        Me.Btn_GridSettingReset.Size = New System.Drawing.Size(63, 24)
        Me.Btn_GridSettingReset.TabIndex = 46
        Me.Btn_GridSettingReset.Text = "Reset"
        Me.Btn_GridSettingReset.UseVisualStyleBackColor = True
        ' 
        ' Btn_ChangeGridFontOther
        ' 
        Me.Btn_ChangeGridFontOther.Location = New System.Drawing.Point(203, 42)
        Me.Btn_ChangeGridFontOther.Name = "Btn_ChangeGridFontOther"
        Me.Btn_ChangeGridFontOther.Size = New System.Drawing.Size(23, 26)
        Me.Btn_ChangeGridFontOther.TabIndex = 45
        Me.Btn_ChangeGridFontOther.Text = ".."
        Me.Btn_ChangeGridFontOther.UseVisualStyleBackColor = True
        ' 
        ' Lbl_GridFontGeneral
        ' 
        Me.Lbl_GridFontGeneral.AutoSize = True
        Me.Lbl_GridFontGeneral.Location = New System.Drawing.Point(8, 46)
        Me.Lbl_GridFontGeneral.Name = "Lbl_GridFontGeneral"
        Me.Lbl_GridFontGeneral.Size = New System.Drawing.Size(64, 15)
        Me.Lbl_GridFontGeneral.TabIndex = 44
        Me.Lbl_GridFontGeneral.Text = "FontOther:"
        ' 
        ' Txt_GridRowHeight
        ' 
        Me.Txt_GridRowHeight.Location = New System.Drawing.Point(82, 142)
        Me.Txt_GridRowHeight.Name = "Txt_GridRowHeight"
        Me.Txt_GridRowHeight.Size = New System.Drawing.Size(26, 23)
        Me.Txt_GridRowHeight.TabIndex = 42
        Me.Txt_GridRowHeight.Text = "26"
        ' 
        ' Lbl_RowHeight
        ' 
        Me.Lbl_RowHeight.AutoSize = True
        Me.Lbl_RowHeight.Location = New System.Drawing.Point(3, 148)
        Me.Lbl_RowHeight.Name = "Lbl_RowHeight"
        Me.Lbl_RowHeight.Size = New System.Drawing.Size(69, 15)
        Me.Lbl_RowHeight.TabIndex = 41
        Me.Lbl_RowHeight.Text = "RowHeight:"
        ' 
        ' Btn_ChangeGridFontSymbol
        ' 
        Me.Btn_ChangeGridFontSymbol.Location = New System.Drawing.Point(203, 10)
        Me.Btn_ChangeGridFontSymbol.Name = "Btn_ChangeGridFontSymbol"
        Me.Btn_ChangeGridFontSymbol.Size = New System.Drawing.Size(23, 26)
        Me.Btn_ChangeGridFontSymbol.TabIndex = 40
        Me.Btn_ChangeGridFontSymbol.Text = ".."
        Me.Btn_ChangeGridFontSymbol.UseVisualStyleBackColor = True
        ' 
        ' Lbl_GridFontSymbol
        ' 
        Me.Lbl_GridFontSymbol.AutoSize = True
        Me.Lbl_GridFontSymbol.Location = New System.Drawing.Point(8, 20)
        Me.Lbl_GridFontSymbol.Name = "Lbl_GridFontSymbol"
        Me.Lbl_GridFontSymbol.Size = New System.Drawing.Size(74, 15)
        Me.Lbl_GridFontSymbol.TabIndex = 39
        Me.Lbl_GridFontSymbol.Text = "FontSymbol:"
        ' 
        ' Btn_RowHeightApply
        ' 
        Me.Btn_RowHeightApply.Font = New System.Drawing.Font("Segoe UI", 8.25F)
        Me.Btn_RowHeightApply.Location = New System.Drawing.Point(158, 142)
        Me.Btn_RowHeightApply.Name = "Btn_RowHeightApply"
        Me.Btn_RowHeightApply.Size = New System.Drawing.Size(63, 24)
        Me.Btn_RowHeightApply.TabIndex = 37
        Me.Btn_RowHeightApply.Text = "Apply"
        Me.Btn_RowHeightApply.UseVisualStyleBackColor = True
        ' 
        ' TabPage_AppShutDown
        ' 
        Me.TabPage_AppShutDown.Controls.Add(Me.Grp_AutoShutDn)
        Me.TabPage_AppShutDown.Location = New System.Drawing.Point(4, 24)
        Me.TabPage_AppShutDown.Name = "TabPage_AppShutDown"
        Me.TabPage_AppShutDown.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage_AppShutDown.Size = New System.Drawing.Size(565, 277)
        Me.TabPage_AppShutDown.TabIndex = 2
        Me.TabPage_AppShutDown.Text = "AppShutDown"
        Me.TabPage_AppShutDown.UseVisualStyleBackColor = True
        ' 
        ' Grp_AutoShutDn
        ' 
        Me.Grp_AutoShutDn.Controls.Add(Me.Chk_ShutDownOnWeekend)
        Me.Grp_AutoShutDn.Controls.Add(Me.Chk_AutoShutDown)
        Me.Grp_AutoShutDn.Controls.Add(Me.Chk_ShutDownComputer)
        Me.Grp_AutoShutDn.Controls.Add(Me.Label25)
        Me.Grp_AutoShutDn.Controls.Add(Me.Txt_ShutDownTime)
        Me.Grp_AutoShutDn.Controls.Add(Me.Btn_SaveUserSettings)
        Me.Grp_AutoShutDn.Font = New System.Drawing.Font("Segoe UI", 8.25F)
        Me.Grp_AutoShutDn.Location = New System.Drawing.Point(22, 16)
        Me.Grp_AutoShutDn.Name = "Grp_AutoShutDn"
        Me.Grp_AutoShutDn.Size = New System.Drawing.Size(228, 173)
        Me.Grp_AutoShutDn.TabIndex = 20
        Me.Grp_AutoShutDn.TabStop = False
        Me.Grp_AutoShutDn.Text = "AutoShutDn"
        ' 
        ' Chk_ShutDownOnWeekend
        ' 
        Me.Chk_ShutDownOnWeekend.AutoSize = True
        Me.Chk_ShutDownOnWeekend.Font = New System.Drawing.Font("Segoe UI", 8.25F)
        Me.Chk_ShutDownOnWeekend.Location = New System.Drawing.Point(13, 76)
        Me.Chk_ShutDownOnWeekend.Name = "Chk_ShutDownOnWeekend"
        Me.Chk_ShutDownOnWeekend.Size = New System.Drawing.Size(146, 17)
        Me.Chk_ShutDownOnWeekend.TabIndex = 4
        Me.Chk_ShutDownOnWeekend.Text = "ShutDownOnWeekend"
        Me.Chk_ShutDownOnWeekend.UseVisualStyleBackColor = True
        ' 
        ' Chk_AutoShutDown
        ' 
        Me.Chk_AutoShutDown.AutoSize = True
        Me.Chk_AutoShutDown.Font = New System.Drawing.Font("Segoe UI", 8.25F)
        Me.Chk_AutoShutDown.Location = New System.Drawing.Point(13, 21)
        Me.Chk_AutoShutDown.Name = "Chk_AutoShutDown"
        Me.Chk_AutoShutDown.Size = New System.Drawing.Size(125, 17)
        Me.Chk_AutoShutDown.TabIndex = 0
        Me.Chk_AutoShutDown.Text = "AutoShutDownAPP"
        Me.Chk_AutoShutDown.UseVisualStyleBackColor = True
        ' 
        ' Chk_ShutDownComputer
        ' 
        Me.Chk_ShutDownComputer.AutoSize = True
        Me.Chk_ShutDownComputer.Font = New System.Drawing.Font("Segoe UI", 8.25F)
        Me.Chk_ShutDownComputer.Location = New System.Drawing.Point(13, 47)
        Me.Chk_ShutDownComputer.Name = "Chk_ShutDownComputer"
        Me.Chk_ShutDownComputer.Size = New System.Drawing.Size(132, 17)
        Me.Chk_ShutDownComputer.TabIndex = 1
        Me.Chk_ShutDownComputer.Text = "ShutDownComputer"
        Me.Chk_ShutDownComputer.UseVisualStyleBackColor = True
        ' 
        ' Label25
        ' 
        Me.Label25.AutoSize = True
        Me.Label25.Font = New System.Drawing.Font("Segoe UI", 8.25F)
        Me.Label25.Location = New System.Drawing.Point(15, 106)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(88, 13)
        Me.Label25.TabIndex = 3
        Me.Label25.Text = "ShutDownTime:"
        ' 
        ' Txt_ShutDownTime
        ' 
        Me.Txt_ShutDownTime.Font = New System.Drawing.Font("Segoe UI", 8.25F)
        Me.Txt_ShutDownTime.Location = New System.Drawing.Point(15, 122)
        Me.Txt_ShutDownTime.Name = "Txt_ShutDownTime"
        Me.Txt_ShutDownTime.Size = New System.Drawing.Size(68, 22)
        Me.Txt_ShutDownTime.TabIndex = 2
        Me.Txt_ShutDownTime.Text = "20:00:00"
        Me.Txt_ShutDownTime.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        ' 
        ' Btn_SaveUserSettings
        ' 
        Me.Btn_SaveUserSettings.Font = New System.Drawing.Font("Segoe UI", 8.25F)
        Me.Btn_SaveUserSettings.Location = New System.Drawing.Point(125, 133)
        Me.Btn_SaveUserSettings.Name = "Btn_SaveUserSettings"
        Me.Btn_SaveUserSettings.Size = New System.Drawing.Size(94, 29)
        Me.Btn_SaveUserSettings.TabIndex = 5
        Me.Btn_SaveUserSettings.Text = "Save Changes"
        Me.Btn_SaveUserSettings.UseVisualStyleBackColor = True
        ' 
        ' TabPage_Email
        ' 
        Me.TabPage_Email.Controls.Add(Me.Panel_EmailSetting)
        Me.TabPage_Email.Location = New System.Drawing.Point(4, 24)
        Me.TabPage_Email.Name = "TabPage_Email"
        Me.TabPage_Email.Size = New System.Drawing.Size(565, 277)
        Me.TabPage_Email.TabIndex = 3
        Me.TabPage_Email.Text = "Email"
        Me.TabPage_Email.UseVisualStyleBackColor = True
        ' 
        ' Panel_EmailSetting
        ' 
        Me.Panel_EmailSetting.BackColor = System.Drawing.Color.FromArgb(CByte(242), CByte(242), CByte(255))
        Me.Panel_EmailSetting.Controls.Add(Me.Txt_EmailPswd)
        Me.Panel_EmailSetting.Controls.Add(Me.LinkLbl_EmailHelp)
        Me.Panel_EmailSetting.Controls.Add(Me.Label26)
        Me.Panel_EmailSetting.Controls.Add(Me.Cmb_EmailFrom)
        Me.Panel_EmailSetting.Controls.Add(Me.Txt_EmailTo)
        Me.Panel_EmailSetting.Controls.Add(Me.Btn_ShowHideEmailPswd)
        Me.Panel_EmailSetting.Controls.Add(Me.Label27)
        Me.Panel_EmailSetting.Controls.Add(Me.Btn_SaveEmailSetting)
        Me.Panel_EmailSetting.Controls.Add(Me.Label28)
        Me.Panel_EmailSetting.Location = New System.Drawing.Point(16, 14)
        Me.Panel_EmailSetting.Name = "Panel_EmailSetting"
        Me.Panel_EmailSetting.Size = New System.Drawing.Size(292, 156)
        Me.Panel_EmailSetting.TabIndex = 160
        ' 
        ' Txt_EmailPswd
        ' 
        Me.Txt_EmailPswd.Font = New System.Drawing.Font("Segoe UI", 8.25F)
        Me.Txt_EmailPswd.Location = New System.Drawing.Point(56, 66)
        Me.Txt_EmailPswd.Name = "Txt_EmailPswd"
        Me.Txt_EmailPswd.PasswordChar = "*"c
        Me.Txt_EmailPswd.Size = New System.Drawing.Size(151, 22)
        Me.Txt_EmailPswd.TabIndex = 5
        ' 
        ' LinkLbl_EmailHelp
        ' 
        Me.LinkLbl_EmailHelp.AutoSize = True
        Me.LinkLbl_EmailHelp.Font = New System.Drawing.Font("Segoe UI", 8.25F)
        Me.LinkLbl_EmailHelp.Location = New System.Drawing.Point(257, 40)
        Me.LinkLbl_EmailHelp.Name = "LinkLbl_EmailHelp"
        Me.LinkLbl_EmailHelp.Size = New System.Drawing.Size(31, 13)
        Me.LinkLbl_EmailHelp.TabIndex = 159
        Me.LinkLbl_EmailHelp.TabStop = True
        Me.LinkLbl_EmailHelp.Text = "Help"
        ' 
        ' Label26
        ' 
        Me.Label26.AutoSize = True
        Me.Label26.Font = New System.Drawing.Font("Segoe UI", 8.25F)
        Me.Label26.Location = New System.Drawing.Point(12, 40)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(36, 13)
        Me.Label26.TabIndex = 0
        Me.Label26.Text = "From:"
        ' 
        ' Cmb_EmailFrom
        ' 
        Me.Cmb_EmailFrom.Font = New System.Drawing.Font("Segoe UI", 8.25F)
        Me.Cmb_EmailFrom.FormattingEnabled = True
        Me.Cmb_EmailFrom.Items.AddRange(New Object() {"ElleTo"})
        Me.Cmb_EmailFrom.Location = New System.Drawing.Point(56, 37)
        Me.Cmb_EmailFrom.Name = "Cmb_EmailFrom"
        Me.Cmb_EmailFrom.Size = New System.Drawing.Size(195, 21)
        Me.Cmb_EmailFrom.TabIndex = 13
        Me.Cmb_EmailFrom.Text = "ElleTo"
        ' 
        ' Txt_EmailTo
        ' 
        Me.Txt_EmailTo.Font = New System.Drawing.Font("Segoe UI", 8.25F)
        Me.Txt_EmailTo.Location = New System.Drawing.Point(56, 8)
        Me.Txt_EmailTo.Name = "Txt_EmailTo"
        Me.Txt_EmailTo.Size = New System.Drawing.Size(195, 22)
        Me.Txt_EmailTo.TabIndex = 2
        ' 
        ' Btn_ShowHideEmailPswd
        ' 
        Me.Btn_ShowHideEmailPswd.BackgroundImage = CType(resources.GetObject("Btn_ShowHideEmailPswd.BackgroundImage"), System.Drawing.Image)
        Me.Btn_ShowHideEmailPswd.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.Btn_ShowHideEmailPswd.Font = New System.Drawing.Font("Segoe UI", 8.25F)
        Me.Btn_ShowHideEmailPswd.Location = New System.Drawing.Point(214, 66)
        Me.Btn_ShowHideEmailPswd.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.Btn_ShowHideEmailPswd.Name = "Btn_ShowHideEmailPswd"
        Me.Btn_ShowHideEmailPswd.Size = New System.Drawing.Size(37, 24)
        Me.Btn_ShowHideEmailPswd.TabIndex = 12
        Me.Btn_ShowHideEmailPswd.UseVisualStyleBackColor = True
        ' 
        ' Label27
        ' 
        Me.Label27.AutoSize = True
        Me.Label27.Font = New System.Drawing.Font("Segoe UI", 8.25F)
        Me.Label27.Location = New System.Drawing.Point(12, 11)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(21, 13)
        Me.Label27.TabIndex = 3
        Me.Label27.Text = "To:"
        ' 
        ' Btn_SaveEmailSetting
        ' 
        Me.Btn_SaveEmailSetting.Font = New System.Drawing.Font("Segoe UI", 8.25F)
        Me.Btn_SaveEmailSetting.Location = New System.Drawing.Point(172, 117)
        Me.Btn_SaveEmailSetting.Name = "Btn_SaveEmailSetting"
        Me.Btn_SaveEmailSetting.Size = New System.Drawing.Size(79, 25)
        Me.Btn_SaveEmailSetting.TabIndex = 6
        Me.Btn_SaveEmailSetting.Text = "Save"
        Me.Btn_SaveEmailSetting.UseVisualStyleBackColor = True
        ' 
        ' Label28
        ' 
        Me.Label28.AutoSize = True
        Me.Label28.Font = New System.Drawing.Font("Segoe UI", 8.25F)
        Me.Label28.Location = New System.Drawing.Point(12, 69)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(37, 13)
        Me.Label28.TabIndex = 4
        Me.Label28.Text = "Pswd:"
        ' 
        ' TabPage_AlertSound
        ' 
        Me.TabPage_AlertSound.Controls.Add(Me.Button1)
        Me.TabPage_AlertSound.Controls.Add(Me.Chk_AlertSound)
        Me.TabPage_AlertSound.Controls.Add(Me.Label6)
        Me.TabPage_AlertSound.Controls.Add(Me.Txt_AlertSoundInterval)
        Me.TabPage_AlertSound.Location = New System.Drawing.Point(4, 24)
        Me.TabPage_AlertSound.Name = "TabPage_AlertSound"
        Me.TabPage_AlertSound.Size = New System.Drawing.Size(565, 277)
        Me.TabPage_AlertSound.TabIndex = 4
        Me.TabPage_AlertSound.Text = "AlertSound"
        Me.TabPage_AlertSound.UseVisualStyleBackColor = True
        ' 
        ' Button1
        ' 
        Me.Button1.BackColor = System.Drawing.Color.FromArgb(CByte(255), CByte(224), CByte(192))
        Me.Button1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button1.Font = New System.Drawing.Font("Segoe UI", 8.25F)
        Me.Button1.Location = New System.Drawing.Point(108, 133)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(76, 23)
        Me.Button1.TabIndex = 88
        Me.Button1.Text = "Apply"
        Me.Button1.UseVisualStyleBackColor = False
        ' 
        ' Chk_AlertSound
        ' 
        Me.Chk_AlertSound.AutoSize = True
        Me.Chk_AlertSound.Checked = True
        Me.Chk_AlertSound.CheckState = System.Windows.Forms.CheckState.Checked
        Me.Chk_AlertSound.Location = New System.Drawing.Point(22, 11)
        Me.Chk_AlertSound.Name = "Chk_AlertSound"
        Me.Chk_AlertSound.Size = New System.Drawing.Size(85, 19)
        Me.Chk_AlertSound.TabIndex = 23
        Me.Chk_AlertSound.Text = "AlertSound"
        Me.Chk_AlertSound.UseVisualStyleBackColor = True
        ' 
        ' Label6
        ' 
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Segoe UI", 8.25F)
        Me.Label6.Location = New System.Drawing.Point(19, 46)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(117, 13)
        Me.Label6.TabIndex = 21
        Me.Label6.Text = "AlertSoundInterval(s):"
        ' 
        ' Txt_AlertSoundInterval
        ' 
        Me.Txt_AlertSoundInterval.Font = New System.Drawing.Font("Segoe UI", 8.25F)
        Me.Txt_AlertSoundInterval.Location = New System.Drawing.Point(146, 43)
        Me.Txt_AlertSoundInterval.Name = "Txt_AlertSoundInterval"
        Me.Txt_AlertSoundInterval.Size = New System.Drawing.Size(27, 22)
        Me.Txt_AlertSoundInterval.TabIndex = 22
        Me.Txt_AlertSoundInterval.Text = "8"
        Me.Txt_AlertSoundInterval.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        ' 
        ' TabPage_Chart
        ' 
        Me.TabPage_Chart.Controls.Add(Me.Btn_ShowChart_Abr)
        Me.TabPage_Chart.Controls.Add(Me.Grp_ChartSettings)
        Me.TabPage_Chart.Location = New System.Drawing.Point(4, 24)
        Me.TabPage_Chart.Name = "TabPage_Chart"
        Me.TabPage_Chart.Size = New System.Drawing.Size(565, 277)
        Me.TabPage_Chart.TabIndex = 5
        Me.TabPage_Chart.Text = "Chart"
        Me.TabPage_Chart.UseVisualStyleBackColor = True
        ' 
        ' Btn_ShowChart_Abr
        ' 
        Me.Btn_ShowChart_Abr.Font = New System.Drawing.Font("Segoe UI", 8.25F)
        Me.Btn_ShowChart_Abr.Location = New System.Drawing.Point(524, 10)
        Me.Btn_ShowChart_Abr.Name = "Btn_ShowChart_Abr"
        Me.Btn_ShowChart_Abr.Size = New System.Drawing.Size(121, 28)
        Me.Btn_ShowChart_Abr.TabIndex = 18
        Me.Btn_ShowChart_Abr.Text = "ShowChartAbr"
        Me.Btn_ShowChart_Abr.UseVisualStyleBackColor = True
        ' 
        ' Grp_ChartSettings
        ' 
        Me.Grp_ChartSettings.BackColor = System.Drawing.Color.FromArgb(CByte(235), CByte(255), CByte(210))
        Me.Grp_ChartSettings.Controls.Add(Me.Btn_Apply_ChartSetting)
        Me.Grp_ChartSettings.Controls.Add(Me.Btn_SaveChartSetting)
        Me.Grp_ChartSettings.Controls.Add(Me.TabControl1)
        Me.Grp_ChartSettings.Location = New System.Drawing.Point(23, 14)
        Me.Grp_ChartSettings.Name = "Grp_ChartSettings"
        Me.Grp_ChartSettings.Size = New System.Drawing.Size(406, 252)
        Me.Grp_ChartSettings.TabIndex = 23
        Me.Grp_ChartSettings.TabStop = False
        Me.Grp_ChartSettings.Text = "Chart Settings"
        ' 
        ' Btn_Apply_ChartSetting
        ' 
        Me.Btn_Apply_ChartSetting.Font = New System.Drawing.Font("Segoe UI", 8.25F)
        Me.Btn_Apply_ChartSetting.Location = New System.Drawing.Point(6, 215)
        Me.Btn_Apply_ChartSetting.Name = "Btn_Apply_ChartSetting"
        Me.Btn_Apply_ChartSetting.Size = New System.Drawing.Size(60, 24)
        Me.Btn_Apply_ChartSetting.TabIndex = 12
        Me.Btn_Apply_ChartSetting.Text = "Apply"
        Me.Btn_Apply_ChartSetting.UseVisualStyleBackColor = True
        ' 
        ' Btn_SaveChartSetting
        ' 
        Me.Btn_SaveChartSetting.Font = New System.Drawing.Font("Segoe UI", 8.25F)
        Me.Btn_SaveChartSetting.Location = New System.Drawing.Point(72, 215)
        Me.Btn_SaveChartSetting.Name = "Btn_SaveChartSetting"
        Me.Btn_SaveChartSetting.Size = New System.Drawing.Size(63, 24)
        Me.Btn_SaveChartSetting.TabIndex = 36
        Me.Btn_SaveChartSetting.Text = "Save"
        Me.Btn_SaveChartSetting.UseVisualStyleBackColor = True
        ' 
        ' TabControl1
        ' 
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Controls.Add(Me.TabPage3)
        Me.TabControl1.Location = New System.Drawing.Point(6, 22)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(394, 187)
        Me.TabControl1.TabIndex = 35
        ' 
        ' TabPage2
        ' 
        Me.TabPage2.Controls.Add(Me.Chk_ExtHrsForIntradayChart)
        Me.TabPage2.Controls.Add(Me.Lbl_RSIColor)
        Me.TabPage2.Controls.Add(Me.Lbl_ExMKTColor)
        Me.TabPage2.Controls.Add(Me.Lbl_DaySplitColor)
        Me.TabPage2.Controls.Add(Me.Lbl_BBDMColor)
        Me.TabPage2.Controls.Add(Me.Lbl_BBDColor)
        Me.TabPage2.Controls.Add(Me.Lbl_Color_BarInfoText)
        Me.TabPage2.Controls.Add(Me.Lbl_Color_BarInfoBack)
        Me.TabPage2.Controls.Add(Me.Lbl_Color_HeaderBack)
        Me.TabPage2.Controls.Add(Me.Lbl_ChartTextColor)
        Me.TabPage2.Controls.Add(Me.Lbl_Color_Avg1)
        Me.TabPage2.Controls.Add(Me.Lbl_Color_Avg5)
        Me.TabPage2.Controls.Add(Me.Lbl_Color_Avg2)
        Me.TabPage2.Controls.Add(Me.Lbl_Color_Avg4)
        Me.TabPage2.Controls.Add(Me.Lbl_Color_Avg3)
        Me.TabPage2.Controls.Add(Me.Lbl_ChartBackColor)
        Me.TabPage2.Controls.Add(Me.Lbl_ChartBackColor_Abr)
        Me.TabPage2.Controls.Add(Me.Lbl_ColorVolume)
        Me.TabPage2.Controls.Add(Me.Lbl_BarBoarderColor)
        Me.TabPage2.Controls.Add(Me.Lbl_UpBarColor)
        Me.TabPage2.Controls.Add(Me.Lbl_DnBarColor)
        Me.TabPage2.Controls.Add(Me.Label23)
        Me.TabPage2.Controls.Add(Me.Label32)
        Me.TabPage2.Controls.Add(Me.Label31)
        Me.TabPage2.Controls.Add(Me.Label30)
        Me.TabPage2.Controls.Add(Me.Label34)
        Me.TabPage2.Controls.Add(Me.Btn_RemoveImg)
        Me.TabPage2.Controls.Add(Me.Label7)
        Me.TabPage2.Controls.Add(Me.Label21)
        Me.TabPage2.Controls.Add(Me.Label22)
        Me.TabPage2.Controls.Add(Me.Label24)
        Me.TabPage2.Controls.Add(Me.Label29)
        Me.TabPage2.Controls.Add(Me.Btn_BackGroundImg)
        Me.TabPage2.Controls.Add(Me.Lbl_BackColor2)
        Me.TabPage2.Controls.Add(Me.Txt_ChartBackGroundImg)
        Me.TabPage2.Controls.Add(Me.Label33)
        Me.TabPage2.Controls.Add(Me.Label35)
        Me.TabPage2.Controls.Add(Me.Label36)
        Me.TabPage2.Controls.Add(Me.Label37)
        Me.TabPage2.Controls.Add(Me.Label38)
        Me.TabPage2.Controls.Add(Me.Label39)
        Me.TabPage2.Controls.Add(Me.Label40)
        Me.TabPage2.Controls.Add(Me.Label41)
    End Sub
End Class
