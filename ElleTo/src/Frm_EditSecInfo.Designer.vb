<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Frm_EditSecInfo
    Inherits System.Windows.Forms.Form

    'Form 重写 Dispose，以清理组件列表。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Windows 窗体设计器所必需的
    Private components As System.ComponentModel.IContainer

    '注意: 以下过程是 Windows 窗体设计器所必需的
    '可以使用 Windows 窗体设计器修改它。  
    '不要使用代码编辑器修改它。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.Txt_SectorUser = New System.Windows.Forms.TextBox()
        Me.Txt_RelatedUser = New System.Windows.Forms.TextBox()
        Me.Txt_CompanyUrl = New System.Windows.Forms.TextBox()
        Me.Txt_NewCompanyName = New System.Windows.Forms.TextBox()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.Txt_RelatedAtom = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Txt_Description_Atom = New System.Windows.Forms.TextBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Txt_SectorServer = New System.Windows.Forms.TextBox()
        Me.Txt_SectorAtom = New System.Windows.Forms.TextBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.chkLoopScan = New System.Windows.Forms.CheckBox()
        Me.chkTrendReversAlert = New System.Windows.Forms.CheckBox()
        Me.chkxMinVolAlert = New System.Windows.Forms.CheckBox()
        Me.chkTopActiveAlert = New System.Windows.Forms.CheckBox()
        Me.chkNewsShow = New System.Windows.Forms.CheckBox()
        Me.Txt_OS = New System.Windows.Forms.TextBox()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.Txt_OtherSymbol = New System.Windows.Forms.TextBox()
        Me.Txt_NewSymbol = New System.Windows.Forms.TextBox()
        Me.Txt_Symbol = New System.Windows.Forms.TextBox()
        Me.LblOtherSymbol = New System.Windows.Forms.Label()
        Me.Btn_Save = New System.Windows.Forms.Button()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.LblServerNote20 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.TxtServerNotes = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.TxtUserNotes = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txtSedarDate = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.LblNewCash = New System.Windows.Forms.Label()
        Me.txtSedarLiabilities = New System.Windows.Forms.TextBox()
        Me.txtNewLiabilitiesAfterSedar = New System.Windows.Forms.TextBox()
        Me.txtSedarTotalAssets = New System.Windows.Forms.TextBox()
        Me.txtNewCashDate = New System.Windows.Forms.TextBox()
        Me.txtNewCashAfterSedar = New System.Windows.Forms.TextBox()
        Me.txtSedarCashAssets = New System.Windows.Forms.TextBox()
        Me.Label51 = New System.Windows.Forms.Label()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.txtSedarCash = New System.Windows.Forms.TextBox()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.BtnDeleteSymbol = New System.Windows.Forms.Button()
        Me.chkDDCompleted = New System.Windows.Forms.CheckBox()
        Me.Txt_PreDayClose = New System.Windows.Forms.TextBox()
        Me.Lbl_PreDayClose = New System.Windows.Forms.Label()
        Me.TxtTradeReason = New System.Windows.Forms.TextBox()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.Txt_SubExChange = New System.Windows.Forms.TextBox()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.Txt_DDCompletedDate = New System.Windows.Forms.TextBox()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.Txt_RS_Ratio = New System.Windows.Forms.TextBox()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.Txt_RS_Plan_Date = New System.Windows.Forms.TextBox()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.Cmb_RS_InfoSource = New System.Windows.Forms.ComboBox()
        Me.SuspendLayout()
        '
        'Txt_SectorUser
        '
        Me.Txt_SectorUser.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Txt_SectorUser.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Txt_SectorUser.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Txt_SectorUser.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!)
        Me.Txt_SectorUser.Location = New System.Drawing.Point(428, 135)
        Me.Txt_SectorUser.Name = "Txt_SectorUser"
        Me.Txt_SectorUser.Size = New System.Drawing.Size(262, 21)
        Me.Txt_SectorUser.TabIndex = 54
        '
        'Txt_RelatedUser
        '
        Me.Txt_RelatedUser.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Txt_RelatedUser.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Txt_RelatedUser.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Txt_RelatedUser.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!)
        Me.Txt_RelatedUser.Location = New System.Drawing.Point(428, 160)
        Me.Txt_RelatedUser.Multiline = True
        Me.Txt_RelatedUser.Name = "Txt_RelatedUser"
        Me.Txt_RelatedUser.Size = New System.Drawing.Size(262, 51)
        Me.Txt_RelatedUser.TabIndex = 137
        '
        'Txt_CompanyUrl
        '
        Me.Txt_CompanyUrl.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Txt_CompanyUrl.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Txt_CompanyUrl.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.Txt_CompanyUrl.Location = New System.Drawing.Point(352, 82)
        Me.Txt_CompanyUrl.Name = "Txt_CompanyUrl"
        Me.Txt_CompanyUrl.Size = New System.Drawing.Size(338, 20)
        Me.Txt_CompanyUrl.TabIndex = 133
        '
        'Txt_NewCompanyName
        '
        Me.Txt_NewCompanyName.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Txt_NewCompanyName.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.Txt_NewCompanyName.Location = New System.Drawing.Point(89, 82)
        Me.Txt_NewCompanyName.Name = "Txt_NewCompanyName"
        Me.Txt_NewCompanyName.Size = New System.Drawing.Size(226, 20)
        Me.Txt_NewCompanyName.TabIndex = 77
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.Label16.Location = New System.Drawing.Point(367, 164)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(70, 13)
        Me.Label16.TabIndex = 138
        Me.Label16.Text = "MyRelated："
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.Label15.Location = New System.Drawing.Point(8, 164)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(80, 13)
        Me.Label15.TabIndex = 136
        Me.Label15.Text = "AtomRelated："
        '
        'Txt_RelatedAtom
        '
        Me.Txt_RelatedAtom.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Txt_RelatedAtom.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Txt_RelatedAtom.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!)
        Me.Txt_RelatedAtom.Location = New System.Drawing.Point(90, 160)
        Me.Txt_RelatedAtom.Multiline = True
        Me.Txt_RelatedAtom.Name = "Txt_RelatedAtom"
        Me.Txt_RelatedAtom.Size = New System.Drawing.Size(274, 51)
        Me.Txt_RelatedAtom.TabIndex = 135
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.Label5.Location = New System.Drawing.Point(6, 86)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(91, 13)
        Me.Label5.TabIndex = 76
        Me.Label5.Text = "CompanyName："
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.Label14.Location = New System.Drawing.Point(323, 84)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(32, 13)
        Me.Label14.TabIndex = 134
        Me.Label14.Text = "Url："
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.Label13.ForeColor = System.Drawing.Color.Red
        Me.Label13.Location = New System.Drawing.Point(91, 63)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(432, 13)
        Me.Label13.TabIndex = 132
        Me.Label13.Text = "Note：If Change to new symbol, change the company's all symbols from secSearch re" &
    "sult."
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.Label12.ForeColor = System.Drawing.Color.Red
        Me.Label12.Location = New System.Drawing.Point(89, 214)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(378, 13)
        Me.Label12.TabIndex = 131
        Me.Label12.Text = "Note：Put "","" (comma) between Sectors or Symbols and ""\"" before sub sector"
        '
        'Txt_Description_Atom
        '
        Me.Txt_Description_Atom.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Txt_Description_Atom.BackColor = System.Drawing.Color.White
        Me.Txt_Description_Atom.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.Txt_Description_Atom.Location = New System.Drawing.Point(4, 442)
        Me.Txt_Description_Atom.Multiline = True
        Me.Txt_Description_Atom.Name = "Txt_Description_Atom"
        Me.Txt_Description_Atom.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.Txt_Description_Atom.Size = New System.Drawing.Size(686, 75)
        Me.Txt_Description_Atom.TabIndex = 129
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.Label11.Location = New System.Drawing.Point(4, 424)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(119, 13)
        Me.Label11.TabIndex = 130
        Me.Label11.Text = "Description_Atom："
        '
        'Txt_SectorServer
        '
        Me.Txt_SectorServer.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Txt_SectorServer.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Txt_SectorServer.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Txt_SectorServer.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!)
        Me.Txt_SectorServer.Location = New System.Drawing.Point(90, 108)
        Me.Txt_SectorServer.Name = "Txt_SectorServer"
        Me.Txt_SectorServer.ReadOnly = True
        Me.Txt_SectorServer.Size = New System.Drawing.Size(600, 21)
        Me.Txt_SectorServer.TabIndex = 26
        '
        'Txt_SectorAtom
        '
        Me.Txt_SectorAtom.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Txt_SectorAtom.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Txt_SectorAtom.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!)
        Me.Txt_SectorAtom.Location = New System.Drawing.Point(90, 135)
        Me.Txt_SectorAtom.Name = "Txt_SectorAtom"
        Me.Txt_SectorAtom.Size = New System.Drawing.Size(274, 21)
        Me.Txt_SectorAtom.TabIndex = 128
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.Label10.Location = New System.Drawing.Point(8, 139)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(74, 13)
        Me.Label10.TabIndex = 127
        Me.Label10.Text = "SectorAtom："
        '
        'chkLoopScan
        '
        Me.chkLoopScan.AutoSize = True
        Me.chkLoopScan.Checked = True
        Me.chkLoopScan.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkLoopScan.Location = New System.Drawing.Point(500, 21)
        Me.chkLoopScan.Name = "chkLoopScan"
        Me.chkLoopScan.Size = New System.Drawing.Size(78, 19)
        Me.chkLoopScan.TabIndex = 124
        Me.chkLoopScan.Text = "LoopScan"
        Me.chkLoopScan.UseVisualStyleBackColor = True
        '
        'chkTrendReversAlert
        '
        Me.chkTrendReversAlert.AutoSize = True
        Me.chkTrendReversAlert.Checked = True
        Me.chkTrendReversAlert.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkTrendReversAlert.Location = New System.Drawing.Point(404, 39)
        Me.chkTrendReversAlert.Name = "chkTrendReversAlert"
        Me.chkTrendReversAlert.Size = New System.Drawing.Size(90, 19)
        Me.chkTrendReversAlert.TabIndex = 123
        Me.chkTrendReversAlert.Text = "TrendRevers"
        Me.chkTrendReversAlert.UseVisualStyleBackColor = True
        '
        'chkxMinVolAlert
        '
        Me.chkxMinVolAlert.AutoSize = True
        Me.chkxMinVolAlert.Checked = True
        Me.chkxMinVolAlert.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkxMinVolAlert.Location = New System.Drawing.Point(500, 2)
        Me.chkxMinVolAlert.Name = "chkxMinVolAlert"
        Me.chkxMinVolAlert.Size = New System.Drawing.Size(68, 19)
        Me.chkxMinVolAlert.TabIndex = 122
        Me.chkxMinVolAlert.Text = "xMinVol"
        Me.chkxMinVolAlert.UseVisualStyleBackColor = True
        '
        'chkTopActiveAlert
        '
        Me.chkTopActiveAlert.AutoSize = True
        Me.chkTopActiveAlert.Checked = True
        Me.chkTopActiveAlert.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkTopActiveAlert.Location = New System.Drawing.Point(404, 3)
        Me.chkTopActiveAlert.Name = "chkTopActiveAlert"
        Me.chkTopActiveAlert.Size = New System.Drawing.Size(79, 19)
        Me.chkTopActiveAlert.TabIndex = 121
        Me.chkTopActiveAlert.Text = "TopActive"
        Me.chkTopActiveAlert.UseVisualStyleBackColor = True
        '
        'chkNewsShow
        '
        Me.chkNewsShow.AutoSize = True
        Me.chkNewsShow.Checked = True
        Me.chkNewsShow.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkNewsShow.Location = New System.Drawing.Point(404, 21)
        Me.chkNewsShow.Name = "chkNewsShow"
        Me.chkNewsShow.Size = New System.Drawing.Size(84, 19)
        Me.chkNewsShow.TabIndex = 120
        Me.chkNewsShow.Text = "NewsShow"
        Me.chkNewsShow.UseVisualStyleBackColor = True
        '
        'Txt_OS
        '
        Me.Txt_OS.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.Txt_OS.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.Txt_OS.Location = New System.Drawing.Point(338, 7)
        Me.Txt_OS.Name = "Txt_OS"
        Me.Txt_OS.Size = New System.Drawing.Size(60, 20)
        Me.Txt_OS.TabIndex = 118
        Me.Txt_OS.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.Label25.Location = New System.Drawing.Point(292, 9)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(49, 13)
        Me.Label25.TabIndex = 119
        Me.Label25.Text = "OS(M)："
        '
        'Txt_OtherSymbol
        '
        Me.Txt_OtherSymbol.Location = New System.Drawing.Point(255, 33)
        Me.Txt_OtherSymbol.Name = "Txt_OtherSymbol"
        Me.Txt_OtherSymbol.Size = New System.Drawing.Size(143, 23)
        Me.Txt_OtherSymbol.TabIndex = 117
        '
        'Txt_NewSymbol
        '
        Me.Txt_NewSymbol.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.Txt_NewSymbol.Location = New System.Drawing.Point(90, 33)
        Me.Txt_NewSymbol.Name = "Txt_NewSymbol"
        Me.Txt_NewSymbol.Size = New System.Drawing.Size(78, 23)
        Me.Txt_NewSymbol.TabIndex = 116
        '
        'Txt_Symbol
        '
        Me.Txt_Symbol.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.Txt_Symbol.Location = New System.Drawing.Point(90, 4)
        Me.Txt_Symbol.Name = "Txt_Symbol"
        Me.Txt_Symbol.Size = New System.Drawing.Size(78, 23)
        Me.Txt_Symbol.TabIndex = 115
        '
        'LblOtherSymbol
        '
        Me.LblOtherSymbol.AutoSize = True
        Me.LblOtherSymbol.Location = New System.Drawing.Point(186, 36)
        Me.LblOtherSymbol.Name = "LblOtherSymbol"
        Me.LblOtherSymbol.Size = New System.Drawing.Size(63, 15)
        Me.LblOtherSymbol.TabIndex = 113
        Me.LblOtherSymbol.Text = "OtherSym:"
        '
        'Btn_Save
        '
        Me.Btn_Save.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Btn_Save.Location = New System.Drawing.Point(598, 518)
        Me.Btn_Save.Name = "Btn_Save"
        Me.Btn_Save.Size = New System.Drawing.Size(81, 23)
        Me.Btn_Save.TabIndex = 86
        Me.Btn_Save.Text = "Save"
        Me.Btn_Save.UseVisualStyleBackColor = True
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.Label8.Location = New System.Drawing.Point(8, 9)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(53, 13)
        Me.Label8.TabIndex = 89
        Me.Label8.Text = "Symbol："
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.Label21.Location = New System.Drawing.Point(7, 112)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(81, 13)
        Me.Label21.TabIndex = 88
        Me.Label21.Text = "SectorServer："
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.Label20.Location = New System.Drawing.Point(367, 139)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(64, 13)
        Me.Label20.TabIndex = 87
        Me.Label20.Text = "MySector："
        '
        'LblServerNote20
        '
        Me.LblServerNote20.AutoSize = True
        Me.LblServerNote20.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.LblServerNote20.Location = New System.Drawing.Point(350, 232)
        Me.LblServerNote20.Name = "LblServerNote20"
        Me.LblServerNote20.Size = New System.Drawing.Size(73, 13)
        Me.LblServerNote20.TabIndex = 84
        Me.LblServerNote20.Text = "ServerNote："
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.Label9.Location = New System.Drawing.Point(8, 232)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(64, 13)
        Me.Label9.TabIndex = 83
        Me.Label9.Text = "UserNote："
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.Label4.Location = New System.Drawing.Point(51, 388)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(24, 13)
        Me.Label4.TabIndex = 82
        Me.Label4.Text = "TA:"
        '
        'TxtServerNotes
        '
        Me.TxtServerNotes.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TxtServerNotes.BackColor = System.Drawing.Color.White
        Me.TxtServerNotes.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TxtServerNotes.Location = New System.Drawing.Point(359, 248)
        Me.TxtServerNotes.Multiline = True
        Me.TxtServerNotes.Name = "TxtServerNotes"
        Me.TxtServerNotes.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.TxtServerNotes.Size = New System.Drawing.Size(331, 76)
        Me.TxtServerNotes.TabIndex = 36
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.Label6.Location = New System.Drawing.Point(52, 407)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(23, 13)
        Me.Label6.TabIndex = 81
        Me.Label6.Text = "LT:"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.Label7.Location = New System.Drawing.Point(51, 370)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(24, 13)
        Me.Label7.TabIndex = 80
        Me.Label7.Text = "CA:"
        '
        'TxtUserNotes
        '
        Me.TxtUserNotes.BackColor = System.Drawing.Color.White
        Me.TxtUserNotes.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TxtUserNotes.Location = New System.Drawing.Point(11, 248)
        Me.TxtUserNotes.Multiline = True
        Me.TxtUserNotes.Name = "TxtUserNotes"
        Me.TxtUserNotes.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.TxtUserNotes.Size = New System.Drawing.Size(329, 33)
        Me.TxtUserNotes.TabIndex = 32
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.Label3.Location = New System.Drawing.Point(52, 354)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(25, 13)
        Me.Label3.TabIndex = 79
        Me.Label3.Text = "CH:"
        '
        'txtSedarDate
        '
        Me.txtSedarDate.BackColor = System.Drawing.Color.White
        Me.txtSedarDate.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtSedarDate.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.txtSedarDate.Location = New System.Drawing.Point(87, 329)
        Me.txtSedarDate.Name = "txtSedarDate"
        Me.txtSedarDate.Size = New System.Drawing.Size(96, 13)
        Me.txtSedarDate.TabIndex = 40
        Me.txtSedarDate.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.Label2.Location = New System.Drawing.Point(4, 330)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(80, 13)
        Me.Label2.TabIndex = 78
        Me.Label2.Text = "SedarDate："
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.Label1.Location = New System.Drawing.Point(7, 37)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(78, 13)
        Me.Label1.TabIndex = 74
        Me.Label1.Text = "New Symbol："
        '
        'LblNewCash
        '
        Me.LblNewCash.AutoSize = True
        Me.LblNewCash.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.LblNewCash.Location = New System.Drawing.Point(243, 330)
        Me.LblNewCash.Name = "LblNewCash"
        Me.LblNewCash.Size = New System.Drawing.Size(68, 13)
        Me.LblNewCash.TabIndex = 72
        Me.LblNewCash.Text = "New Cash:"
        '
        'txtSedarLiabilities
        '
        Me.txtSedarLiabilities.BackColor = System.Drawing.Color.White
        Me.txtSedarLiabilities.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtSedarLiabilities.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.txtSedarLiabilities.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.txtSedarLiabilities.Location = New System.Drawing.Point(91, 408)
        Me.txtSedarLiabilities.Name = "txtSedarLiabilities"
        Me.txtSedarLiabilities.Size = New System.Drawing.Size(88, 13)
        Me.txtSedarLiabilities.TabIndex = 42
        Me.txtSedarLiabilities.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtNewLiabilitiesAfterSedar
        '
        Me.txtNewLiabilitiesAfterSedar.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.txtNewLiabilitiesAfterSedar.Location = New System.Drawing.Point(338, 397)
        Me.txtNewLiabilitiesAfterSedar.Name = "txtNewLiabilitiesAfterSedar"
        Me.txtNewLiabilitiesAfterSedar.Size = New System.Drawing.Size(78, 20)
        Me.txtNewLiabilitiesAfterSedar.TabIndex = 67
        Me.txtNewLiabilitiesAfterSedar.Text = "0"
        Me.txtNewLiabilitiesAfterSedar.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtSedarTotalAssets
        '
        Me.txtSedarTotalAssets.BackColor = System.Drawing.Color.White
        Me.txtSedarTotalAssets.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtSedarTotalAssets.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.txtSedarTotalAssets.Location = New System.Drawing.Point(91, 389)
        Me.txtSedarTotalAssets.Name = "txtSedarTotalAssets"
        Me.txtSedarTotalAssets.Size = New System.Drawing.Size(88, 13)
        Me.txtSedarTotalAssets.TabIndex = 47
        Me.txtSedarTotalAssets.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtNewCashDate
        '
        Me.txtNewCashDate.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.txtNewCashDate.Location = New System.Drawing.Point(338, 353)
        Me.txtNewCashDate.Name = "txtNewCashDate"
        Me.txtNewCashDate.Size = New System.Drawing.Size(78, 20)
        Me.txtNewCashDate.TabIndex = 71
        Me.txtNewCashDate.Text = "0"
        Me.txtNewCashDate.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtNewCashAfterSedar
        '
        Me.txtNewCashAfterSedar.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.txtNewCashAfterSedar.Location = New System.Drawing.Point(338, 376)
        Me.txtNewCashAfterSedar.Name = "txtNewCashAfterSedar"
        Me.txtNewCashAfterSedar.Size = New System.Drawing.Size(78, 20)
        Me.txtNewCashAfterSedar.TabIndex = 66
        Me.txtNewCashAfterSedar.Text = "0"
        Me.txtNewCashAfterSedar.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtSedarCashAssets
        '
        Me.txtSedarCashAssets.BackColor = System.Drawing.Color.White
        Me.txtSedarCashAssets.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtSedarCashAssets.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.txtSedarCashAssets.Location = New System.Drawing.Point(91, 370)
        Me.txtSedarCashAssets.Name = "txtSedarCashAssets"
        Me.txtSedarCashAssets.Size = New System.Drawing.Size(88, 13)
        Me.txtSedarCashAssets.TabIndex = 43
        Me.txtSedarCashAssets.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label51
        '
        Me.Label51.AutoSize = True
        Me.Label51.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.Label51.Location = New System.Drawing.Point(255, 354)
        Me.Label51.Name = "Label51"
        Me.Label51.Size = New System.Drawing.Size(78, 13)
        Me.Label51.TabIndex = 70
        Me.Label51.Text = "NewCCDate："
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.Label23.Location = New System.Drawing.Point(255, 403)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(66, 13)
        Me.Label23.TabIndex = 69
        Me.Label23.Text = "NewLT($)："
        '
        'txtSedarCash
        '
        Me.txtSedarCash.BackColor = System.Drawing.Color.White
        Me.txtSedarCash.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtSedarCash.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.txtSedarCash.Location = New System.Drawing.Point(91, 352)
        Me.txtSedarCash.Name = "txtSedarCash"
        Me.txtSedarCash.Size = New System.Drawing.Size(88, 13)
        Me.txtSedarCash.TabIndex = 41
        Me.txtSedarCash.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.Label22.Location = New System.Drawing.Point(255, 379)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(77, 13)
        Me.Label22.TabIndex = 68
        Me.Label22.Text = "NewCash($)："
        '
        'BtnDeleteSymbol
        '
        Me.BtnDeleteSymbol.Location = New System.Drawing.Point(457, 414)
        Me.BtnDeleteSymbol.Name = "BtnDeleteSymbol"
        Me.BtnDeleteSymbol.Size = New System.Drawing.Size(92, 23)
        Me.BtnDeleteSymbol.TabIndex = 35
        Me.BtnDeleteSymbol.Text = "DeleteSymbol"
        Me.BtnDeleteSymbol.UseVisualStyleBackColor = True
        Me.BtnDeleteSymbol.Visible = False
        '
        'chkDDCompleted
        '
        Me.chkDDCompleted.AutoSize = True
        Me.chkDDCompleted.Location = New System.Drawing.Point(500, 40)
        Me.chkDDCompleted.Name = "chkDDCompleted"
        Me.chkDDCompleted.Size = New System.Drawing.Size(101, 19)
        Me.chkDDCompleted.TabIndex = 125
        Me.chkDDCompleted.Text = "DDCompleted"
        Me.chkDDCompleted.UseVisualStyleBackColor = True
        '
        'Txt_PreDayClose
        '
        Me.Txt_PreDayClose.Location = New System.Drawing.Point(632, 2)
        Me.Txt_PreDayClose.Name = "Txt_PreDayClose"
        Me.Txt_PreDayClose.Size = New System.Drawing.Size(58, 23)
        Me.Txt_PreDayClose.TabIndex = 139
        Me.Txt_PreDayClose.Text = "0.00"
        Me.Txt_PreDayClose.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Lbl_PreDayClose
        '
        Me.Lbl_PreDayClose.AutoSize = True
        Me.Lbl_PreDayClose.Location = New System.Drawing.Point(575, 5)
        Me.Lbl_PreDayClose.Name = "Lbl_PreDayClose"
        Me.Lbl_PreDayClose.Size = New System.Drawing.Size(56, 15)
        Me.Lbl_PreDayClose.TabIndex = 140
        Me.Lbl_PreDayClose.Text = "PreClose:"
        '
        'TxtTradeReason
        '
        Me.TxtTradeReason.BackColor = System.Drawing.Color.White
        Me.TxtTradeReason.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TxtTradeReason.Location = New System.Drawing.Point(11, 298)
        Me.TxtTradeReason.Multiline = True
        Me.TxtTradeReason.Name = "TxtTradeReason"
        Me.TxtTradeReason.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.TxtTradeReason.Size = New System.Drawing.Size(328, 29)
        Me.TxtTradeReason.TabIndex = 141
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.Label17.Location = New System.Drawing.Point(7, 284)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(84, 13)
        Me.Label17.TabIndex = 142
        Me.Label17.Text = "TradeReason："
        '
        'Txt_SubExChange
        '
        Me.Txt_SubExChange.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.Txt_SubExChange.Location = New System.Drawing.Point(255, 5)
        Me.Txt_SubExChange.Name = "Txt_SubExChange"
        Me.Txt_SubExChange.Size = New System.Drawing.Size(31, 23)
        Me.Txt_SubExChange.TabIndex = 144
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.Label18.Location = New System.Drawing.Point(174, 8)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(87, 13)
        Me.Label18.TabIndex = 143
        Me.Label18.Text = "SubExChange："
        '
        'Txt_DDCompletedDate
        '
        Me.Txt_DDCompletedDate.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.Txt_DDCompletedDate.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.Txt_DDCompletedDate.Location = New System.Drawing.Point(607, 36)
        Me.Txt_DDCompletedDate.Name = "Txt_DDCompletedDate"
        Me.Txt_DDCompletedDate.Size = New System.Drawing.Size(60, 20)
        Me.Txt_DDCompletedDate.TabIndex = 145
        Me.Txt_DDCompletedDate.Text = "0"
        Me.Txt_DDCompletedDate.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Location = New System.Drawing.Point(468, 341)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(55, 15)
        Me.Label19.TabIndex = 147
        Me.Label19.Text = "RS_Ratio:"
        '
        'Txt_RS_Ratio
        '
        Me.Txt_RS_Ratio.Location = New System.Drawing.Point(555, 338)
        Me.Txt_RS_Ratio.Name = "Txt_RS_Ratio"
        Me.Txt_RS_Ratio.Size = New System.Drawing.Size(74, 23)
        Me.Txt_RS_Ratio.TabIndex = 146
        Me.Txt_RS_Ratio.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.Location = New System.Drawing.Point(468, 369)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(81, 15)
        Me.Label24.TabIndex = 149
        Me.Label24.Text = "RS_NewsDate:"
        '
        'Txt_RS_Plan_Date
        '
        Me.Txt_RS_Plan_Date.Location = New System.Drawing.Point(555, 366)
        Me.Txt_RS_Plan_Date.Name = "Txt_RS_Plan_Date"
        Me.Txt_RS_Plan_Date.Size = New System.Drawing.Size(74, 23)
        Me.Txt_RS_Plan_Date.TabIndex = 148
        Me.Txt_RS_Plan_Date.Text = "0"
        Me.Txt_RS_Plan_Date.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.Location = New System.Drawing.Point(468, 395)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(93, 15)
        Me.Label26.TabIndex = 150
        Me.Label26.Text = "RS_NewsSource:"
        '
        'Cmb_RS_InfoSource
        '
        Me.Cmb_RS_InfoSource.FormattingEnabled = True
        Me.Cmb_RS_InfoSource.Items.AddRange(New Object() {"News", "MeetingNotice", "NA"})
        Me.Cmb_RS_InfoSource.Location = New System.Drawing.Point(567, 394)
        Me.Cmb_RS_InfoSource.Name = "Cmb_RS_InfoSource"
        Me.Cmb_RS_InfoSource.Size = New System.Drawing.Size(62, 23)
        Me.Cmb_RS_InfoSource.TabIndex = 151
        Me.Cmb_RS_InfoSource.Text = "NA"
        '
        'Frm_EditSecInfo
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(691, 542)
        Me.Controls.Add(Me.Cmb_RS_InfoSource)
        Me.Controls.Add(Me.Label26)
        Me.Controls.Add(Me.Label24)
        Me.Controls.Add(Me.Txt_RS_Plan_Date)
        Me.Controls.Add(Me.Label19)
        Me.Controls.Add(Me.Txt_RS_Ratio)
        Me.Controls.Add(Me.Txt_DDCompletedDate)
        Me.Controls.Add(Me.Txt_SubExChange)
        Me.Controls.Add(Me.Label18)
        Me.Controls.Add(Me.Label17)
        Me.Controls.Add(Me.TxtTradeReason)
        Me.Controls.Add(Me.Lbl_PreDayClose)
        Me.Controls.Add(Me.Txt_PreDayClose)
        Me.Controls.Add(Me.chkLoopScan)
        Me.Controls.Add(Me.Txt_CompanyUrl)
        Me.Controls.Add(Me.chkTrendReversAlert)
        Me.Controls.Add(Me.Txt_SectorUser)
        Me.Controls.Add(Me.chkxMinVolAlert)
        Me.Controls.Add(Me.Txt_NewCompanyName)
        Me.Controls.Add(Me.chkTopActiveAlert)
        Me.Controls.Add(Me.chkNewsShow)
        Me.Controls.Add(Me.Txt_OS)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Label25)
        Me.Controls.Add(Me.Txt_RelatedUser)
        Me.Controls.Add(Me.Txt_OtherSymbol)
        Me.Controls.Add(Me.Label14)
        Me.Controls.Add(Me.Txt_NewSymbol)
        Me.Controls.Add(Me.Btn_Save)
        Me.Controls.Add(Me.Txt_Symbol)
        Me.Controls.Add(Me.Label13)
        Me.Controls.Add(Me.LblOtherSymbol)
        Me.Controls.Add(Me.Txt_Description_Atom)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.Label11)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Label16)
        Me.Controls.Add(Me.Txt_SectorServer)
        Me.Controls.Add(Me.chkDDCompleted)
        Me.Controls.Add(Me.Txt_SectorAtom)
        Me.Controls.Add(Me.Label51)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.Label15)
        Me.Controls.Add(Me.Label22)
        Me.Controls.Add(Me.Txt_RelatedAtom)
        Me.Controls.Add(Me.txtSedarCash)
        Me.Controls.Add(Me.Label23)
        Me.Controls.Add(Me.txtSedarCashAssets)
        Me.Controls.Add(Me.txtNewCashAfterSedar)
        Me.Controls.Add(Me.Label12)
        Me.Controls.Add(Me.txtNewCashDate)
        Me.Controls.Add(Me.txtSedarTotalAssets)
        Me.Controls.Add(Me.txtNewLiabilitiesAfterSedar)
        Me.Controls.Add(Me.txtSedarLiabilities)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label21)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.Label20)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.txtSedarDate)
        Me.Controls.Add(Me.LblNewCash)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.BtnDeleteSymbol)
        Me.Controls.Add(Me.TxtUserNotes)
        Me.Controls.Add(Me.TxtServerNotes)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.LblServerNote20)
        Me.Name = "Frm_EditSecInfo"
        Me.Text = "Frm_EditSecInfo"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label8 As Label
    Friend WithEvents Txt_SectorServer As TextBox
    Friend WithEvents Label21 As Label
    Friend WithEvents Label20 As Label
    Friend WithEvents Btn_Save As Button
    Friend WithEvents LblServerNote20 As Label
    Friend WithEvents Label9 As Label
    Friend WithEvents Label4 As Label
    Friend WithEvents TxtServerNotes As TextBox
    Friend WithEvents Label6 As Label
    Friend WithEvents Label7 As Label
    Friend WithEvents TxtUserNotes As TextBox
    Friend WithEvents Label3 As Label
    Friend WithEvents txtSedarDate As TextBox
    Friend WithEvents Label2 As Label
    Friend WithEvents Txt_NewCompanyName As TextBox
    Friend WithEvents Label5 As Label
    Friend WithEvents Label1 As Label
    Friend WithEvents LblNewCash As Label
    Friend WithEvents txtSedarLiabilities As TextBox
    Friend WithEvents txtNewLiabilitiesAfterSedar As TextBox
    Friend WithEvents txtSedarTotalAssets As TextBox
    Friend WithEvents txtNewCashDate As TextBox
    Friend WithEvents txtNewCashAfterSedar As TextBox
    Friend WithEvents Txt_SectorUser As TextBox
    Friend WithEvents txtSedarCashAssets As TextBox
    Friend WithEvents Label51 As Label
    Friend WithEvents Label23 As Label
    Friend WithEvents txtSedarCash As TextBox
    Friend WithEvents Label22 As Label
    Friend WithEvents BtnDeleteSymbol As Button
    Friend WithEvents LblOtherSymbol As Label
    Friend WithEvents Txt_OtherSymbol As TextBox
    Friend WithEvents Txt_NewSymbol As TextBox
    Friend WithEvents Txt_Symbol As TextBox
    Friend WithEvents Txt_OS As TextBox
    Friend WithEvents Label25 As Label
    Friend WithEvents chkDDCompleted As CheckBox
    Friend WithEvents chkLoopScan As CheckBox
    Friend WithEvents chkTrendReversAlert As CheckBox
    Friend WithEvents chkxMinVolAlert As CheckBox
    Friend WithEvents chkTopActiveAlert As CheckBox
    Friend WithEvents chkNewsShow As CheckBox
    Friend WithEvents Txt_SectorAtom As TextBox
    Friend WithEvents Label10 As Label
    Friend WithEvents Label11 As Label
    Friend WithEvents Txt_Description_Atom As TextBox
    Friend WithEvents Label12 As Label
    Friend WithEvents Label13 As Label
    Friend WithEvents Txt_CompanyUrl As TextBox
    Friend WithEvents Label14 As Label
    Friend WithEvents Label16 As Label
    Friend WithEvents Txt_RelatedUser As TextBox
    Friend WithEvents Label15 As Label
    Friend WithEvents Txt_RelatedAtom As TextBox
    Friend WithEvents Txt_PreDayClose As TextBox
    Friend WithEvents Lbl_PreDayClose As Label
    Friend WithEvents TxtTradeReason As TextBox
    Friend WithEvents Label17 As Label
    Friend WithEvents Txt_SubExChange As TextBox
    Friend WithEvents Label18 As Label
    Friend WithEvents Txt_DDCompletedDate As TextBox
    Friend WithEvents Label19 As Label
    Friend WithEvents Txt_RS_Ratio As TextBox
    Friend WithEvents Label24 As Label
    Friend WithEvents Txt_RS_Plan_Date As TextBox
    Friend WithEvents Label26 As Label
    Friend WithEvents Cmb_RS_InfoSource As ComboBox
End Class
