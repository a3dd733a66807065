Partial Class FrmMain
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponentPart3()

        Me.TabPage2.Controls.Add(Me.Label42)
        Me.TabPage2.Controls.Add(Me.Label43)
        Me.TabPage2.Location = New System.Drawing.Point(4, 24)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage2.Size = New System.Drawing.Size(386, 159)
        Me.TabPage2.TabIndex = 0
        Me.TabPage2.Text = "Color"
        Me.TabPage2.UseVisualStyleBackColor = True
        '
        'Chk_ExtHrsForIntradayChart
        '
        Me.Chk_ExtHrsForIntradayChart.AutoSize = True
        Me.Chk_ExtHrsForIntradayChart.Checked = True
        Me.Chk_ExtHrsForIntradayChart.CheckState = System.Windows.Forms.CheckState.Checked
        Me.Chk_ExtHrsForIntradayChart.Font = New System.Drawing.Font("Segoe UI", 8.25!)
        Me.Chk_ExtHrsForIntradayChart.Location = New System.Drawing.Point(154, 129)
        Me.Chk_ExtHrsForIntradayChart.Name = "Chk_ExtHrsForIntradayChart"
        Me.Chk_ExtHrsForIntradayChart.Size = New System.Drawing.Size(187, 17)
        Me.Chk_ExtHrsForIntradayChart.TabIndex = 162
        Me.Chk_ExtHrsForIntradayChart.Text = "Show Ext Hrs in Intraday Charts"
        Me.Chk_ExtHrsForIntradayChart.UseVisualStyleBackColor = True
        '
        'Lbl_RSIColor
        '
        Me.Lbl_RSIColor.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Lbl_RSIColor.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Lbl_RSIColor.ForeColor = System.Drawing.Color.White
        Me.Lbl_RSIColor.Location = New System.Drawing.Point(337, 101)
        Me.Lbl_RSIColor.Name = "Lbl_RSIColor"
        Me.Lbl_RSIColor.Size = New System.Drawing.Size(10, 12)
        Me.Lbl_RSIColor.TabIndex = 36
        Me.Lbl_RSIColor.UseMnemonic = False
        '
        'Lbl_ExMKTColor
        '
        Me.Lbl_ExMKTColor.BackColor = System.Drawing.Color.DimGray
        Me.Lbl_ExMKTColor.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Lbl_ExMKTColor.ForeColor = System.Drawing.Color.White
        Me.Lbl_ExMKTColor.Location = New System.Drawing.Point(337, 48)
        Me.Lbl_ExMKTColor.Name = "Lbl_ExMKTColor"
        Me.Lbl_ExMKTColor.Size = New System.Drawing.Size(10, 12)
        Me.Lbl_ExMKTColor.TabIndex = 32
        Me.Lbl_ExMKTColor.UseMnemonic = False
        '
        'Lbl_DaySplitColor
        '
        Me.Lbl_DaySplitColor.BackColor = System.Drawing.Color.Firebrick
        Me.Lbl_DaySplitColor.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Lbl_DaySplitColor.ForeColor = System.Drawing.Color.White
        Me.Lbl_DaySplitColor.Location = New System.Drawing.Point(337, 30)
        Me.Lbl_DaySplitColor.Name = "Lbl_DaySplitColor"
        Me.Lbl_DaySplitColor.Size = New System.Drawing.Size(10, 12)
        Me.Lbl_DaySplitColor.TabIndex = 30
        Me.Lbl_DaySplitColor.UseMnemonic = False
        '
        'Lbl_BBDMColor
        '
        Me.Lbl_BBDMColor.BackColor = System.Drawing.Color.Cyan
        Me.Lbl_BBDMColor.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Lbl_BBDMColor.ForeColor = System.Drawing.Color.White
        Me.Lbl_BBDMColor.Location = New System.Drawing.Point(337, 83)
        Me.Lbl_BBDMColor.Name = "Lbl_BBDMColor"
        Me.Lbl_BBDMColor.Size = New System.Drawing.Size(10, 12)
        Me.Lbl_BBDMColor.TabIndex = 28
        Me.Lbl_BBDMColor.UseMnemonic = False
        '
        'Lbl_BBDColor
        '
        Me.Lbl_BBDColor.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.Lbl_BBDColor.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Lbl_BBDColor.ForeColor = System.Drawing.Color.White
        Me.Lbl_BBDColor.Location = New System.Drawing.Point(337, 68)
        Me.Lbl_BBDColor.Name = "Lbl_BBDColor"
        Me.Lbl_BBDColor.Size = New System.Drawing.Size(10, 12)
        Me.Lbl_BBDColor.TabIndex = 26
        Me.Lbl_BBDColor.UseMnemonic = False
        '
        'Lbl_Color_BarInfoText
        '
        Me.Lbl_Color_BarInfoText.BackColor = System.Drawing.Color.Black
        Me.Lbl_Color_BarInfoText.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Lbl_Color_BarInfoText.ForeColor = System.Drawing.Color.White
        Me.Lbl_Color_BarInfoText.Location = New System.Drawing.Point(250, 68)
        Me.Lbl_Color_BarInfoText.Name = "Lbl_Color_BarInfoText"
        Me.Lbl_Color_BarInfoText.Size = New System.Drawing.Size(10, 12)
        Me.Lbl_Color_BarInfoText.TabIndex = 45
        Me.Lbl_Color_BarInfoText.UseMnemonic = False
        '
        'Lbl_Color_BarInfoBack
        '
        Me.Lbl_Color_BarInfoBack.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Lbl_Color_BarInfoBack.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Lbl_Color_BarInfoBack.ForeColor = System.Drawing.Color.White
        Me.Lbl_Color_BarInfoBack.Location = New System.Drawing.Point(250, 87)
        Me.Lbl_Color_BarInfoBack.Name = "Lbl_Color_BarInfoBack"
        Me.Lbl_Color_BarInfoBack.Size = New System.Drawing.Size(10, 12)
        Me.Lbl_Color_BarInfoBack.TabIndex = 43
        Me.Lbl_Color_BarInfoBack.UseMnemonic = False
        '
        'Lbl_Color_HeaderBack
        '
        Me.Lbl_Color_HeaderBack.BackColor = System.Drawing.Color.Black
        Me.Lbl_Color_HeaderBack.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Lbl_Color_HeaderBack.ForeColor = System.Drawing.Color.White
        Me.Lbl_Color_HeaderBack.Location = New System.Drawing.Point(250, 50)
        Me.Lbl_Color_HeaderBack.Name = "Lbl_Color_HeaderBack"
        Me.Lbl_Color_HeaderBack.Size = New System.Drawing.Size(10, 12)
        Me.Lbl_Color_HeaderBack.TabIndex = 41
        Me.Lbl_Color_HeaderBack.UseMnemonic = False
        '
        'Lbl_ChartTextColor
        '
        Me.Lbl_ChartTextColor.BackColor = System.Drawing.Color.White
        Me.Lbl_ChartTextColor.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Lbl_ChartTextColor.ForeColor = System.Drawing.Color.White
        Me.Lbl_ChartTextColor.Location = New System.Drawing.Point(250, 32)
        Me.Lbl_ChartTextColor.Name = "Lbl_ChartTextColor"
        Me.Lbl_ChartTextColor.Size = New System.Drawing.Size(10, 12)
        Me.Lbl_ChartTextColor.TabIndex = 24
        Me.Lbl_ChartTextColor.UseMnemonic = False
        '
        'Lbl_Color_Avg1
        '
        Me.Lbl_Color_Avg1.BackColor = System.Drawing.Color.Yellow
        Me.Lbl_Color_Avg1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Lbl_Color_Avg1.ForeColor = System.Drawing.Color.White
        Me.Lbl_Color_Avg1.Location = New System.Drawing.Point(154, 32)
        Me.Lbl_Color_Avg1.Name = "Lbl_Color_Avg1"
        Me.Lbl_Color_Avg1.Size = New System.Drawing.Size(10, 12)
        Me.Lbl_Color_Avg1.TabIndex = 14
        Me.Lbl_Color_Avg1.UseMnemonic = False
        '
        'Lbl_Color_Avg5
        '
        Me.Lbl_Color_Avg5.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Lbl_Color_Avg5.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Lbl_Color_Avg5.ForeColor = System.Drawing.Color.White
        Me.Lbl_Color_Avg5.Location = New System.Drawing.Point(154, 106)
        Me.Lbl_Color_Avg5.Name = "Lbl_Color_Avg5"
        Me.Lbl_Color_Avg5.Size = New System.Drawing.Size(10, 12)
        Me.Lbl_Color_Avg5.TabIndex = 22
        Me.Lbl_Color_Avg5.UseMnemonic = False
        '
        'Lbl_Color_Avg2
        '
        Me.Lbl_Color_Avg2.BackColor = System.Drawing.Color.Lime
        Me.Lbl_Color_Avg2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Lbl_Color_Avg2.ForeColor = System.Drawing.Color.White
        Me.Lbl_Color_Avg2.Location = New System.Drawing.Point(154, 50)
        Me.Lbl_Color_Avg2.Name = "Lbl_Color_Avg2"
        Me.Lbl_Color_Avg2.Size = New System.Drawing.Size(10, 12)
        Me.Lbl_Color_Avg2.TabIndex = 16
        Me.Lbl_Color_Avg2.UseMnemonic = False
        '
        'Lbl_Color_Avg4
        '
        Me.Lbl_Color_Avg4.BackColor = System.Drawing.Color.White
        Me.Lbl_Color_Avg4.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Lbl_Color_Avg4.ForeColor = System.Drawing.Color.White
        Me.Lbl_Color_Avg4.Location = New System.Drawing.Point(154, 86)
        Me.Lbl_Color_Avg4.Name = "Lbl_Color_Avg4"
        Me.Lbl_Color_Avg4.Size = New System.Drawing.Size(10, 12)
        Me.Lbl_Color_Avg4.TabIndex = 20
        Me.Lbl_Color_Avg4.UseMnemonic = False
        '
        'Lbl_Color_Avg3
        '
        Me.Lbl_Color_Avg3.BackColor = System.Drawing.Color.Red
        Me.Lbl_Color_Avg3.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Lbl_Color_Avg3.ForeColor = System.Drawing.Color.White
        Me.Lbl_Color_Avg3.Location = New System.Drawing.Point(154, 68)
        Me.Lbl_Color_Avg3.Name = "Lbl_Color_Avg3"
        Me.Lbl_Color_Avg3.Size = New System.Drawing.Size(10, 12)
        Me.Lbl_Color_Avg3.TabIndex = 18
        Me.Lbl_Color_Avg3.UseMnemonic = False
        '
        'Lbl_ChartBackColor
        '
        Me.Lbl_ChartBackColor.BackColor = System.Drawing.Color.Black
        Me.Lbl_ChartBackColor.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Lbl_ChartBackColor.ForeColor = System.Drawing.Color.White
        Me.Lbl_ChartBackColor.Location = New System.Drawing.Point(66, 33)
        Me.Lbl_ChartBackColor.Name = "Lbl_ChartBackColor"
        Me.Lbl_ChartBackColor.Size = New System.Drawing.Size(10, 12)
        Me.Lbl_ChartBackColor.TabIndex = 2
        Me.Lbl_ChartBackColor.UseMnemonic = False
        '
        'Lbl_ChartBackColor_Abr
        '
        Me.Lbl_ChartBackColor_Abr.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Lbl_ChartBackColor_Abr.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Lbl_ChartBackColor_Abr.ForeColor = System.Drawing.Color.White
        Me.Lbl_ChartBackColor_Abr.Location = New System.Drawing.Point(66, 51)
        Me.Lbl_ChartBackColor_Abr.Name = "Lbl_ChartBackColor_Abr"
        Me.Lbl_ChartBackColor_Abr.Size = New System.Drawing.Size(10, 12)
        Me.Lbl_ChartBackColor_Abr.TabIndex = 47
        Me.Lbl_ChartBackColor_Abr.UseMnemonic = False
        '
        'Lbl_ColorVolume
        '
        Me.Lbl_ColorVolume.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Lbl_ColorVolume.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Lbl_ColorVolume.ForeColor = System.Drawing.Color.White
        Me.Lbl_ColorVolume.Location = New System.Drawing.Point(66, 125)
        Me.Lbl_ColorVolume.Name = "Lbl_ColorVolume"
        Me.Lbl_ColorVolume.Size = New System.Drawing.Size(10, 12)
        Me.Lbl_ColorVolume.TabIndex = 39
        Me.Lbl_ColorVolume.UseMnemonic = False
        '
        'Lbl_BarBoarderColor
        '
        Me.Lbl_BarBoarderColor.BackColor = System.Drawing.Color.White
        Me.Lbl_BarBoarderColor.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Lbl_BarBoarderColor.ForeColor = System.Drawing.Color.Gainsboro
        Me.Lbl_BarBoarderColor.Location = New System.Drawing.Point(66, 105)
        Me.Lbl_BarBoarderColor.Name = "Lbl_BarBoarderColor"
        Me.Lbl_BarBoarderColor.Size = New System.Drawing.Size(10, 12)
        Me.Lbl_BarBoarderColor.TabIndex = 11
        Me.Lbl_BarBoarderColor.UseMnemonic = False
        '
        'Lbl_UpBarColor
        '
        Me.Lbl_UpBarColor.BackColor = System.Drawing.Color.Lime
        Me.Lbl_UpBarColor.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Lbl_UpBarColor.ForeColor = System.Drawing.Color.White
        Me.Lbl_UpBarColor.Location = New System.Drawing.Point(66, 69)
        Me.Lbl_UpBarColor.Name = "Lbl_UpBarColor"
        Me.Lbl_UpBarColor.Size = New System.Drawing.Size(10, 12)
        Me.Lbl_UpBarColor.TabIndex = 7
        Me.Lbl_UpBarColor.UseMnemonic = False
        '
        'Lbl_DnBarColor
        '
        Me.Lbl_DnBarColor.BackColor = System.Drawing.Color.Red
        Me.Lbl_DnBarColor.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Lbl_DnBarColor.ForeColor = System.Drawing.Color.White
        Me.Lbl_DnBarColor.Location = New System.Drawing.Point(66, 87)
        Me.Lbl_DnBarColor.Name = "Lbl_DnBarColor"
        Me.Lbl_DnBarColor.Size = New System.Drawing.Size(10, 12)
        Me.Lbl_DnBarColor.TabIndex = 9
        Me.Lbl_DnBarColor.UseMnemonic = False
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.Font = New System.Drawing.Font("Segoe UI", 8.25!)
        Me.Label23.Location = New System.Drawing.Point(8, 51)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(45, 13)
        Me.Label23.TabIndex = 46
        Me.Label23.Text = "Back(T):"
        '
        'Label32
        '
        Me.Label32.AutoSize = True
        Me.Label32.Font = New System.Drawing.Font("Segoe UI", 8.25!)
        Me.Label32.Location = New System.Drawing.Point(170, 69)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(67, 13)
        Me.Label32.TabIndex = 44
        Me.Label32.Text = "BarInfoText:"
        '
        'Label31
        '
        Me.Label31.AutoSize = True
        Me.Label31.Font = New System.Drawing.Font("Segoe UI", 8.25!)
        Me.Label31.Location = New System.Drawing.Point(171, 87)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(72, 13)
        Me.Label31.TabIndex = 42
        Me.Label31.Text = "BarInfoBack:"
        '
        'Label30
        '
        Me.Label30.AutoSize = True
        Me.Label30.Font = New System.Drawing.Font("Segoe UI", 8.25!)
        Me.Label30.Location = New System.Drawing.Point(171, 51)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(71, 13)
        Me.Label30.TabIndex = 40
        Me.Label30.Text = "HeaderBack:"
        '
        'Label34
        '
        Me.Label34.AutoSize = True
        Me.Label34.Font = New System.Drawing.Font("Segoe UI", 8.25!)
        Me.Label34.Location = New System.Drawing.Point(10, 125)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(48, 13)
        Me.Label34.TabIndex = 38
        Me.Label34.Text = "Volume:"
        '
        'Btn_RemoveImg
        '
        Me.Btn_RemoveImg.Font = New System.Drawing.Font("Segoe UI", 8.25!)
        Me.Btn_RemoveImg.Location = New System.Drawing.Point(354, 5)
        Me.Btn_RemoveImg.Name = "Btn_RemoveImg"
        Me.Btn_RemoveImg.Size = New System.Drawing.Size(26, 21)
        Me.Btn_RemoveImg.TabIndex = 37
        Me.Btn_RemoveImg.Text = "X"
        Me.Btn_RemoveImg.UseVisualStyleBackColor = True
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Segoe UI", 8.25!)
        Me.Label7.Location = New System.Drawing.Point(9, 88)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(42, 13)
        Me.Label7.TabIndex = 8
        Me.Label7.Text = "DnBar:"
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Font = New System.Drawing.Font("Segoe UI", 8.25!)
        Me.Label21.Location = New System.Drawing.Point(9, 70)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(42, 13)
        Me.Label21.TabIndex = 6
        Me.Label21.Text = "UpBar:"
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Font = New System.Drawing.Font("Segoe UI", 8.25!)
        Me.Label22.Location = New System.Drawing.Point(9, 106)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(47, 13)
        Me.Label22.TabIndex = 10
        Me.Label22.Text = "BarOut:"
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.Font = New System.Drawing.Font("Segoe UI", 8.25!)
        Me.Label24.Location = New System.Drawing.Point(300, 102)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(26, 13)
        Me.Label24.TabIndex = 35
        Me.Label24.Text = "RSI:"
        '
        'Label29
        '
        Me.Label29.AutoSize = True
        Me.Label29.Font = New System.Drawing.Font("Segoe UI", 8.25!)
        Me.Label29.Location = New System.Drawing.Point(9, 6)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(29, 13)
        Me.Label29.TabIndex = 3
        Me.Label29.Text = "Img:"
        '
        'Btn_BackGroundImg
        '
        Me.Btn_BackGroundImg.Font = New System.Drawing.Font("Segoe UI", 8.25!)
        Me.Btn_BackGroundImg.Location = New System.Drawing.Point(329, 5)
        Me.Btn_BackGroundImg.Name = "Btn_BackGroundImg"
        Me.Btn_BackGroundImg.Size = New System.Drawing.Size(26, 21)
        Me.Btn_BackGroundImg.TabIndex = 5
        Me.Btn_BackGroundImg.Text = "..."
        Me.Btn_BackGroundImg.UseVisualStyleBackColor = True
        '
        'Lbl_BackColor2
        '
        Me.Lbl_BackColor2.AutoSize = True
        Me.Lbl_BackColor2.Font = New System.Drawing.Font("Segoe UI", 8.25!)
        Me.Lbl_BackColor2.Location = New System.Drawing.Point(8, 33)
        Me.Lbl_BackColor2.Name = "Lbl_BackColor2"
        Me.Lbl_BackColor2.Size = New System.Drawing.Size(34, 13)
        Me.Lbl_BackColor2.TabIndex = 1
        Me.Lbl_BackColor2.Text = "Back:"
        '
        'Txt_ChartBackGroundImg
        '
        Me.Txt_ChartBackGroundImg.Location = New System.Drawing.Point(46, 3)
        Me.Txt_ChartBackGroundImg.Name = "Txt_ChartBackGroundImg"
        Me.Txt_ChartBackGroundImg.Size = New System.Drawing.Size(277, 23)
        Me.Txt_ChartBackGroundImg.TabIndex = 4
        '
        'Label33
        '
        Me.Label33.AutoSize = True
        Me.Label33.Font = New System.Drawing.Font("Segoe UI", 8.25!)
        Me.Label33.Location = New System.Drawing.Point(282, 51)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(42, 13)
        Me.Label33.TabIndex = 31
        Me.Label33.Text = "ExMKT:"
        '
        'Label35
        '
        Me.Label35.AutoSize = True
        Me.Label35.Font = New System.Drawing.Font("Segoe UI", 8.25!)
        Me.Label35.Location = New System.Drawing.Point(288, 32)
        Me.Label35.Name = "Label35"
        Me.Label35.Size = New System.Drawing.Size(38, 13)
        Me.Label35.TabIndex = 29
        Me.Label35.Text = "DayP :"
        '
        'Label36
        '
        Me.Label36.AutoSize = True
        Me.Label36.Font = New System.Drawing.Font("Segoe UI", 8.25!)
        Me.Label36.Location = New System.Drawing.Point(293, 83)
        Me.Label36.Name = "Label36"
        Me.Label36.Size = New System.Drawing.Size(34, 13)
        Me.Label36.TabIndex = 27
        Me.Label36.Text = "BBM:"
        '
        'Label37
        '
        Me.Label37.AutoSize = True
        Me.Label37.Font = New System.Drawing.Font("Segoe UI", 8.25!)
        Me.Label37.Location = New System.Drawing.Point(293, 66)
        Me.Label37.Name = "Label37"
        Me.Label37.Size = New System.Drawing.Size(32, 13)
        Me.Label37.TabIndex = 25
        Me.Label37.Text = "BBD:"
        '
        'Label38
        '
        Me.Label38.AutoSize = True
        Me.Label38.Font = New System.Drawing.Font("Segoe UI", 8.25!)
        Me.Label38.Location = New System.Drawing.Point(111, 32)
        Me.Label38.Name = "Label38"
        Me.Label38.Size = New System.Drawing.Size(35, 13)
        Me.Label38.TabIndex = 13
        Me.Label38.Text = "Avg1:"
        '
        'Label39
        '
        Me.Label39.AutoSize = True
        Me.Label39.Font = New System.Drawing.Font("Segoe UI", 8.25!)
        Me.Label39.Location = New System.Drawing.Point(208, 30)
        Me.Label39.Name = "Label39"
        Me.Label39.Size = New System.Drawing.Size(29, 13)
        Me.Label39.TabIndex = 23
        Me.Label39.Text = "Text:"
        '
        'Label40
        '
        Me.Label40.AutoSize = True
        Me.Label40.Font = New System.Drawing.Font("Segoe UI", 8.25!)
        Me.Label40.Location = New System.Drawing.Point(111, 51)
        Me.Label40.Name = "Label40"
        Me.Label40.Size = New System.Drawing.Size(35, 13)
        Me.Label40.TabIndex = 15
        Me.Label40.Text = "Avg2:"
        '
        'Label41
        '
        Me.Label41.AutoSize = True
        Me.Label41.Font = New System.Drawing.Font("Segoe UI", 8.25!)
        Me.Label41.Location = New System.Drawing.Point(111, 106)
        Me.Label41.Name = "Label41"
        Me.Label41.Size = New System.Drawing.Size(35, 13)
        Me.Label41.TabIndex = 21
        Me.Label41.Text = "Avg5:"
        '
        'Label42
        '
        Me.Label42.AutoSize = True
        Me.Label42.Font = New System.Drawing.Font("Segoe UI", 8.25!)
        Me.Label42.Location = New System.Drawing.Point(111, 69)
        Me.Label42.Name = "Label42"
        Me.Label42.Size = New System.Drawing.Size(35, 13)
        Me.Label42.TabIndex = 17
        Me.Label42.Text = "Avg3:"
        '
        'Label43
        '
        Me.Label43.AutoSize = True
        Me.Label43.Font = New System.Drawing.Font("Segoe UI", 8.25!)
        Me.Label43.Location = New System.Drawing.Point(111, 87)
        Me.Label43.Name = "Label43"
        Me.Label43.Size = New System.Drawing.Size(35, 13)
        Me.Label43.TabIndex = 19
        Me.Label43.Text = "Avg4:"
        '
        'TabPage3
        '
        Me.TabPage3.Location = New System.Drawing.Point(4, 24)
        Me.TabPage3.Name = "TabPage3"
        Me.TabPage3.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage3.Size = New System.Drawing.Size(386, 159)
        Me.TabPage3.TabIndex = 1
        Me.TabPage3.Text = "Size and Position"
        Me.TabPage3.UseVisualStyleBackColor = True
        '
        'TabPage_Order
        '
        Me.TabPage_Order.Controls.Add(Me.Lbl_WarningForConfirmAutoTrade)
        Me.TabPage_Order.Controls.Add(Me.Chk_ConfirmAutoOrder)
        Me.TabPage_Order.Controls.Add(Me.Chk_ConfirmCancelOrder)
        Me.TabPage_Order.Controls.Add(Me.Btn_ConfirmOrders)
        Me.TabPage_Order.Controls.Add(Me.Chk_ConfirmLMTOrder)
        Me.TabPage_Order.Controls.Add(Me.Chk_ConfirmMKTOrder)
        Me.TabPage_Order.Location = New System.Drawing.Point(4, 24)
        Me.TabPage_Order.Name = "TabPage_Order"
        Me.TabPage_Order.Size = New System.Drawing.Size(565, 277)
        Me.TabPage_Order.TabIndex = 6
        Me.TabPage_Order.Text = "Order"
        Me.TabPage_Order.UseVisualStyleBackColor = True
        '
        'Lbl_WarningForConfirmAutoTrade
        '
        Me.Lbl_WarningForConfirmAutoTrade.AutoSize = True
        Me.Lbl_WarningForConfirmAutoTrade.ForeColor = System.Drawing.Color.Red
        Me.Lbl_WarningForConfirmAutoTrade.Location = New System.Drawing.Point(36, 127)
        Me.Lbl_WarningForConfirmAutoTrade.Name = "Lbl_WarningForConfirmAutoTrade"
        Me.Lbl_WarningForConfirmAutoTrade.Size = New System.Drawing.Size(456, 15)
        Me.Lbl_WarningForConfirmAutoTrade.TabIndex = 90
        Me.Lbl_WarningForConfirmAutoTrade.Text = "* If Confirm Auto Order Enabled, the auto order will not send to broker automatica" &
            "lly."
        '
        'Chk_ConfirmAutoOrder
        '
        Me.Chk_ConfirmAutoOrder.AutoSize = True
        Me.Chk_ConfirmAutoOrder.Location = New System.Drawing.Point(247, 27)
        Me.Chk_ConfirmAutoOrder.Name = "Chk_ConfirmAutoOrder"
        Me.Chk_ConfirmAutoOrder.Size = New System.Drawing.Size(132, 19)
        Me.Chk_ConfirmAutoOrder.TabIndex = 89
        Me.Chk_ConfirmAutoOrder.Text = "Confirm Auto Order"
        Me.Chk_ConfirmAutoOrder.UseVisualStyleBackColor = True
        '
        'Chk_ConfirmCancelOrder
        '
        Me.Chk_ConfirmCancelOrder.AutoSize = True
        Me.Chk_ConfirmCancelOrder.Location = New System.Drawing.Point(37, 95)
        Me.Chk_ConfirmCancelOrder.Name = "Chk_ConfirmCancelOrder"
        Me.Chk_ConfirmCancelOrder.Size = New System.Drawing.Size(142, 19)
        Me.Chk_ConfirmCancelOrder.TabIndex = 88
        Me.Chk_ConfirmCancelOrder.Text = "Confirm Cancel Order"
        Me.Chk_ConfirmCancelOrder.UseVisualStyleBackColor = True
        '
        'Btn_ConfirmOrders
        '
        Me.Btn_ConfirmOrders.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Btn_ConfirmOrders.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Btn_ConfirmOrders.Font = New System.Drawing.Font("Segoe UI", 8.25!)
        Me.Btn_ConfirmOrders.Location = New System.Drawing.Point(108, 179)
        Me.Btn_ConfirmOrders.Name = "Btn_ConfirmOrders"
        Me.Btn_ConfirmOrders.Size = New System.Drawing.Size(76, 23)
        Me.Btn_ConfirmOrders.TabIndex = 87
        Me.Btn_ConfirmOrders.Text = "Apply"
        Me.Btn_ConfirmOrders.UseVisualStyleBackColor = False
        '
        'Chk_ConfirmLMTOrder
        '
        Me.Chk_ConfirmLMTOrder.AutoSize = True
        Me.Chk_ConfirmLMTOrder.Location = New System.Drawing.Point(36, 61)
        Me.Chk_ConfirmLMTOrder.Name = "Chk_ConfirmLMTOrder"
        Me.Chk_ConfirmLMTOrder.Size = New System.Drawing.Size(130, 19)
        Me.Chk_ConfirmLMTOrder.TabIndex = 1
        Me.Chk_ConfirmLMTOrder.Text = "Confirm LMT Order"
        Me.Chk_ConfirmLMTOrder.UseVisualStyleBackColor = True
        '
        'Chk_ConfirmMKTOrder
        '
        Me.Chk_ConfirmMKTOrder.AutoSize = True
        Me.Chk_ConfirmMKTOrder.Location = New System.Drawing.Point(36, 28)
        Me.Chk_ConfirmMKTOrder.Name = "Chk_ConfirmMKTOrder"
        Me.Chk_ConfirmMKTOrder.Size = New System.Drawing.Size(131, 19)
        Me.Chk_ConfirmMKTOrder.TabIndex = 0
        Me.Chk_ConfirmMKTOrder.Text = "Confirm MKT Order"
        Me.Chk_ConfirmMKTOrder.UseVisualStyleBackColor = True
        '
        'TabPage_PropertyMaps
        '
        Me.TabPage_PropertyMaps.Controls.Add(Me.Btn_SaveMapSettings)
        Me.TabPage_PropertyMaps.Controls.Add(Me.Lbl_ApiKeyNote)
        Me.TabPage_PropertyMaps.Controls.Add(Me.Txt_PropertyMapLocation)
        Me.TabPage_PropertyMaps.Controls.Add(Me.Txt_MapApiKey)
        Me.TabPage_PropertyMaps.Controls.Add(Me.Lbl_PropertyMapLocation)
        Me.TabPage_PropertyMaps.Controls.Add(Me.Lbl_GoogleMapApiKey)
        Me.TabPage_PropertyMaps.Location = New System.Drawing.Point(4, 24)
        Me.TabPage_PropertyMaps.Name = "TabPage_PropertyMaps"
        Me.TabPage_PropertyMaps.Size = New System.Drawing.Size(565, 277)
        Me.TabPage_PropertyMaps.TabIndex = 7
        Me.TabPage_PropertyMaps.Text = "PropertyMaps"
        Me.TabPage_PropertyMaps.UseVisualStyleBackColor = True
        '
        'Btn_SaveMapSettings
        '
        Me.Btn_SaveMapSettings.Location = New System.Drawing.Point(383, 180)
        Me.Btn_SaveMapSettings.Name = "Btn_SaveMapSettings"
        Me.Btn_SaveMapSettings.Size = New System.Drawing.Size(117, 34)
        Me.Btn_SaveMapSettings.TabIndex = 5
        Me.Btn_SaveMapSettings.Text = "Save"
        Me.Btn_SaveMapSettings.UseVisualStyleBackColor = True
        '
        'Lbl_ApiKeyNote
        '
        Me.Lbl_ApiKeyNote.AutoSize = True
        Me.Lbl_ApiKeyNote.Location = New System.Drawing.Point(90, 46)
        Me.Lbl_ApiKeyNote.Name = "Lbl_ApiKeyNote"
        Me.Lbl_ApiKeyNote.Size = New System.Drawing.Size(406, 15)
        Me.Lbl_ApiKeyNote.TabIndex = 4
        Me.Lbl_ApiKeyNote.Text = "*只有用户申请自己的Google Map API Key，才可以使用本地地图功能。"
        '
        'Txt_PropertyMapLocation
        '
        Me.Txt_PropertyMapLocation.Location = New System.Drawing.Point(90, 74)
        Me.Txt_PropertyMapLocation.Name = "Txt_PropertyMapLocation"
        Me.Txt_PropertyMapLocation.Size = New System.Drawing.Size(318, 23)
        Me.Txt_PropertyMapLocation.TabIndex = 3
        '
        'Txt_MapApiKey
        '
        Me.Txt_MapApiKey.Location = New System.Drawing.Point(90, 9)
        Me.Txt_MapApiKey.Name = "Txt_MapApiKey"
        Me.Txt_MapApiKey.Size = New System.Drawing.Size(464, 23)
        Me.Txt_MapApiKey.TabIndex = 2
        '
        'Lbl_PropertyMapLocation
        '
        Me.Lbl_PropertyMapLocation.AutoSize = True
        Me.Lbl_PropertyMapLocation.Location = New System.Drawing.Point(4, 77)
        Me.Lbl_PropertyMapLocation.Name = "Lbl_PropertyMapLocation"
        Me.Lbl_PropertyMapLocation.Size = New System.Drawing.Size(80, 15)
        Me.Lbl_PropertyMapLocation.TabIndex = 1
        Me.Lbl_PropertyMapLocation.Text = "MapLocation:"
        '
        'Lbl_GoogleMapApiKey
        '
        Me.Lbl_GoogleMapApiKey.AutoSize = True
        Me.Lbl_GoogleMapApiKey.Location = New System.Drawing.Point(7, 14)
        Me.Lbl_GoogleMapApiKey.Name = "Lbl_GoogleMapApiKey"
        Me.Lbl_GoogleMapApiKey.Size = New System.Drawing.Size(50, 15)
        Me.Lbl_GoogleMapApiKey.TabIndex = 0
        Me.Lbl_GoogleMapApiKey.Text = "API Key:"
        '
        'LinkLbl_Detail_10
        '
        Me.LinkLbl_Detail_10.AutoSize = True
        Me.LinkLbl_Detail_10.Font = New System.Drawing.Font("Microsoft YaHei UI", 8.25!)
        Me.LinkLbl_Detail_10.Location = New System.Drawing.Point(12, 740)
        Me.LinkLbl_Detail_10.Name = "LinkLbl_Detail_10"
        Me.LinkLbl_Detail_10.Size = New System.Drawing.Size(54, 16)
        Me.LinkLbl_Detail_10.TabIndex = 12
        Me.LinkLbl_Detail_10.TabStop = True
        Me.LinkLbl_Detail_10.Text = "Detail_10"
        '
        'LinkLbl_Detail_9
        '
        Me.LinkLbl_Detail_9.AutoSize = True
        Me.LinkLbl_Detail_9.Font = New System.Drawing.Font("Microsoft YaHei UI", 8.25!)
        Me.LinkLbl_Detail_9.Location = New System.Drawing.Point(12, 717)
        Me.LinkLbl_Detail_9.Name = "LinkLbl_Detail_9"
        Me.LinkLbl_Detail_9.Size = New System.Drawing.Size(48, 16)
        Me.LinkLbl_Detail_9.TabIndex = 11
        Me.LinkLbl_Detail_9.TabStop = True
        Me.LinkLbl_Detail_9.Text = "Detail_9"
        '
        'LinkLbl_Detail_8
        '
        Me.LinkLbl_Detail_8.AutoSize = True
        Me.LinkLbl_Detail_8.Font = New System.Drawing.Font("Microsoft YaHei UI", 8.25!)
        Me.LinkLbl_Detail_8.Location = New System.Drawing.Point(12, 692)
        Me.LinkLbl_Detail_8.Name = "LinkLbl_Detail_8"
        Me.LinkLbl_Detail_8.Size = New System.Drawing.Size(48, 16)
        Me.LinkLbl_Detail_8.TabIndex = 10
        Me.LinkLbl_Detail_8.TabStop = True
        Me.LinkLbl_Detail_8.Text = "Detail_8"
        '
        'LinkLbl_Detail_7
        '
        Me.LinkLbl_Detail_7.AutoSize = True
        Me.LinkLbl_Detail_7.Font = New System.Drawing.Font("Microsoft YaHei UI", 8.25!)
        Me.LinkLbl_Detail_7.Location = New System.Drawing.Point(12, 669)
        Me.LinkLbl_Detail_7.Name = "LinkLbl_Detail_7"
        Me.LinkLbl_Detail_7.Size = New System.Drawing.Size(48, 16)
        Me.LinkLbl_Detail_7.TabIndex = 9
        Me.LinkLbl_Detail_7.TabStop = True
        Me.LinkLbl_Detail_7.Text = "Detail_7"
        '
        'LinkLbl_Detail_6
        '
        Me.LinkLbl_Detail_6.AutoSize = True
        Me.LinkLbl_Detail_6.Font = New System.Drawing.Font("Microsoft YaHei UI", 8.25!)
        Me.LinkLbl_Detail_6.Location = New System.Drawing.Point(12, 647)
        Me.LinkLbl_Detail_6.Name = "LinkLbl_Detail_6"
        Me.LinkLbl_Detail_6.Size = New System.Drawing.Size(48, 16)
        Me.LinkLbl_Detail_6.TabIndex = 8
        Me.LinkLbl_Detail_6.TabStop = True
        Me.LinkLbl_Detail_6.Text = "Detail_6"
        '
        'LinkLbl_Detail_5
        '
        Me.LinkLbl_Detail_5.AutoSize = True
        Me.LinkLbl_Detail_5.Font = New System.Drawing.Font("Microsoft YaHei UI", 8.25!)
        Me.LinkLbl_Detail_5.Location = New System.Drawing.Point(12, 623)
        Me.LinkLbl_Detail_5.Name = "LinkLbl_Detail_5"
        Me.LinkLbl_Detail_5.Size = New System.Drawing.Size(48, 16)
        Me.LinkLbl_Detail_5.TabIndex = 7
        Me.LinkLbl_Detail_5.TabStop = True
        Me.LinkLbl_Detail_5.Text = "Detail_5"
        '
        'LinkLbl_Detail_4
        '
        Me.LinkLbl_Detail_4.AutoSize = True
        Me.LinkLbl_Detail_4.Font = New System.Drawing.Font("Microsoft YaHei UI", 8.25!)
        Me.LinkLbl_Detail_4.Location = New System.Drawing.Point(12, 601)
        Me.LinkLbl_Detail_4.Name = "LinkLbl_Detail_4"
        Me.LinkLbl_Detail_4.Size = New System.Drawing.Size(48, 16)
        Me.LinkLbl_Detail_4.TabIndex = 6
        Me.LinkLbl_Detail_4.TabStop = True
        Me.LinkLbl_Detail_4.Text = "Detail_4"
        '
        'LinkLbl_Detail_3
        '
        Me.LinkLbl_Detail_3.AutoSize = True
        Me.LinkLbl_Detail_3.Font = New System.Drawing.Font("Microsoft YaHei UI", 8.25!)
        Me.LinkLbl_Detail_3.Location = New System.Drawing.Point(12, 580)
        Me.LinkLbl_Detail_3.Name = "LinkLbl_Detail_3"
        Me.LinkLbl_Detail_3.Size = New System.Drawing.Size(48, 16)
        Me.LinkLbl_Detail_3.TabIndex = 5
        Me.LinkLbl_Detail_3.TabStop = True
        Me.LinkLbl_Detail_3.Text = "Detail_3"
        '
        'LinkLbl_Detail_2
        '
        Me.LinkLbl_Detail_2.AutoSize = True
        Me.LinkLbl_Detail_2.Font = New System.Drawing.Font("Microsoft YaHei UI", 8.25!)
        Me.LinkLbl_Detail_2.Location = New System.Drawing.Point(12, 559)
        Me.LinkLbl_Detail_2.Name = "LinkLbl_Detail_2"
        Me.LinkLbl_Detail_2.Size = New System.Drawing.Size(48, 16)
        Me.LinkLbl_Detail_2.TabIndex = 4
        Me.LinkLbl_Detail_2.TabStop = True
        Me.LinkLbl_Detail_2.Text = "Detail_2"
        '
        'LinkLbl_Detail_1
        '
        Me.LinkLbl_Detail_1.AutoSize = True
        Me.LinkLbl_Detail_1.Font = New System.Drawing.Font("Microsoft YaHei UI", 8.25!)
        Me.LinkLbl_Detail_1.Location = New System.Drawing.Point(12, 538)
        Me.LinkLbl_Detail_1.Name = "LinkLbl_Detail_1"
        Me.LinkLbl_Detail_1.Size = New System.Drawing.Size(48, 16)
        Me.LinkLbl_Detail_1.TabIndex = 3
        Me.LinkLbl_Detail_1.TabStop = True
        Me.LinkLbl_Detail_1.Text = "Detail_1"
        '
        'LinkLbl_IndexCharts
        '
        Me.LinkLbl_IndexCharts.AutoSize = True
        Me.LinkLbl_IndexCharts.Font = New System.Drawing.Font("Microsoft YaHei UI", 8.25!)
        Me.LinkLbl_IndexCharts.Location = New System.Drawing.Point(12, 492)
        Me.LinkLbl_IndexCharts.Name = "LinkLbl_IndexCharts"
        Me.LinkLbl_IndexCharts.Size = New System.Drawing.Size(41, 16)
        Me.LinkLbl_IndexCharts.TabIndex = 2
        Me.LinkLbl_IndexCharts.TabStop = True
        Me.LinkLbl_IndexCharts.Text = "Indexs"
        '
        'LinkLbl_MultiChart
        '
        Me.LinkLbl_MultiChart.AutoSize = True
        Me.LinkLbl_MultiChart.Font = New System.Drawing.Font("Microsoft YaHei UI", 8.25!)
        Me.LinkLbl_MultiChart.Location = New System.Drawing.Point(12, 513)
        Me.LinkLbl_MultiChart.Name = "LinkLbl_MultiChart"
        Me.LinkLbl_MultiChart.Size = New System.Drawing.Size(35, 16)
        Me.LinkLbl_MultiChart.TabIndex = 1
        Me.LinkLbl_MultiChart.TabStop = True
        Me.LinkLbl_MultiChart.Text = "Multi"
        '
        'LinkLbl_AdvancedChart
        '
        Me.LinkLbl_AdvancedChart.AutoSize = True
        Me.LinkLbl_AdvancedChart.Font = New System.Drawing.Font("Microsoft YaHei UI", 8.25!)
        Me.LinkLbl_AdvancedChart.Location = New System.Drawing.Point(12, 760)
        Me.LinkLbl_AdvancedChart.Name = "LinkLbl_AdvancedChart"
        Me.LinkLbl_AdvancedChart.Size = New System.Drawing.Size(24, 16)
        Me.LinkLbl_AdvancedChart.TabIndex = 0
        Me.LinkLbl_AdvancedChart.TabStop = True
        Me.LinkLbl_AdvancedChart.Text = "Big"
        Me.LinkLbl_AdvancedChart.Visible = False
        '
        'ListBoxReminder
        '
        Me.ListBoxReminder.Font = New System.Drawing.Font("Microsoft Sans Serif", 20.0!, System.Drawing.FontStyle.Bold)
        Me.ListBoxReminder.ForeColor = System.Drawing.Color.Red
        Me.ListBoxReminder.FormattingEnabled = True
        Me.ListBoxReminder.Items.AddRange(New Object() {"短线只赚一个价位！", "Sell when you have profit！What you need is Low Risk and High Effici" &
                    "ency!", "Finish the last program before start a new!", "早上先处理手上可出盈利股和开盘成交量最大股！", "开盘竞价单一定要撤一个单！", "AvgDown For the Good Stock!"})
        Me.ListBoxReminder.Location = New System.Drawing.Point(5, 32)
        Me.ListBoxReminder.Name = "ListBoxReminder"
        Me.ListBoxReminder.Size = New System.Drawing.Size(860, 190)
        Me.ListBoxReminder.TabIndex = 14
        '
        'TxtReminderInput
        '
        Me.TxtReminderInput.Location = New System.Drawing.Point(5, 6)
        Me.TxtReminderInput.Name = "TxtReminderInput"
        Me.TxtReminderInput.Size = New System.Drawing.Size(440, 23)
        Me.TxtReminderInput.TabIndex = 12
        '
        'BtnAddRemind
        '
        Me.BtnAddRemind.Location = New System.Drawing.Point(451, 6)
        Me.BtnAddRemind.Name = "BtnAddRemind"
        Me.BtnAddRemind.Size = New System.Drawing.Size(49, 24)
        Me.BtnAddRemind.TabIndex = 13
        Me.BtnAddRemind.Text = "Add"
        Me.BtnAddRemind.UseVisualStyleBackColor = True
        '
        'Panel_Alarm
        '
        Me.Panel_Alarm.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Panel_Alarm.Controls.Add(Me.Btn_ClosePanelAlarm)
        Me.Panel_Alarm.Controls.Add(Me.ListBox1)
        Me.Panel_Alarm.Location = New System.Drawing.Point(1010, 32)
        Me.Panel_Alarm.Name = "Panel_Alarm"
        Me.Panel_Alarm.Size = New System.Drawing.Size(334, 333)
        Me.Panel_Alarm.TabIndex = 1
        '
        'Btn_ClosePanelAlarm
        '
        Me.Btn_ClosePanelAlarm.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Btn_ClosePanelAlarm.BackColor = System.Drawing.Color.Yellow
        Me.Btn_ClosePanelAlarm.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Btn_ClosePanelAlarm.Location = New System.Drawing.Point(295, 9)
        Me.Btn_ClosePanelAlarm.Name = "Btn_ClosePanelAlarm"
        Me.Btn_ClosePanelAlarm.Size = New System.Drawing.Size(26, 23)
        Me.Btn_ClosePanelAlarm.TabIndex = 3
        Me.Btn_ClosePanelAlarm.Text = "X"
        Me.Btn_ClosePanelAlarm.UseVisualStyleBackColor = False
        '
        'ListBox1
        '
        Me.ListBox1.FormattingEnabled = True
        Me.ListBox1.Location = New System.Drawing.Point(13, 23)
        Me.ListBox1.Name = "ListBox1"
        Me.ListBox1.Size = New System.Drawing.Size(215, 259)
        Me.ListBox1.TabIndex = 0
        '
        'Panel_Help
        '
        Me.Panel_Help.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Panel_Help.Controls.Add(Me.Lbl_InfoFeedBack)
        Me.Panel_Help.Controls.Add(Me.Btn_SendInfoFeedBack)
        Me.Panel_Help.Controls.Add(Me.Txt_InfoFeedBack)
        Me.Panel_Help.Controls.Add(Me.Btn_CloseHelp)
        Me.Panel_Help.Controls.Add(Me.LnkLbl_HowToInstallElleTo)
        Me.Panel_Help.Controls.Add(Me.LnkLbl_HowToUseElleTo)
        Me.Panel_Help.Location = New System.Drawing.Point(1298, 46)
        Me.Panel_Help.Name = "Panel_Help"
        Me.Panel_Help.Size = New System.Drawing.Size(415, 272)
        Me.Panel_Help.TabIndex = 2
        '
        'Lbl_InfoFeedBack
        '
        Me.Lbl_InfoFeedBack.AutoSize = True
        Me.Lbl_InfoFeedBack.Location = New System.Drawing.Point(14, 98)
        Me.Lbl_InfoFeedBack.Name = "Lbl_InfoFeedBack"
        Me.Lbl_InfoFeedBack.Size = New System.Drawing.Size(93, 15)
        Me.Lbl_InfoFeedBack.TabIndex = 5
        Me.Lbl_InfoFeedBack.Text = "Problem Report:"
        '
        'Btn_SendInfoFeedBack
        '
        Me.Btn_SendInfoFeedBack.Location = New System.Drawing.Point(202, 228)
        Me.Btn_SendInfoFeedBack.Name = "Btn_SendInfoFeedBack"
        Me.Btn_SendInfoFeedBack.Size = New System.Drawing.Size(68, 25)
        Me.Btn_SendInfoFeedBack.TabIndex = 4
        Me.Btn_SendInfoFeedBack.Text = "Send"
        Me.Btn_SendInfoFeedBack.UseVisualStyleBackColor = True
        '
        'Txt_InfoFeedBack
        '
        Me.Txt_InfoFeedBack.Location = New System.Drawing.Point(14, 116)
        Me.Txt_InfoFeedBack.Multiline = True
        Me.Txt_InfoFeedBack.Name = "Txt_InfoFeedBack"
        Me.Txt_InfoFeedBack.Size = New System.Drawing.Size(261, 106)
        Me.Txt_InfoFeedBack.TabIndex = 3
        '
        'Btn_CloseHelp
        '
        Me.Btn_CloseHelp.BackColor = System.Drawing.Color.Yellow
        Me.Btn_CloseHelp.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Btn_CloseHelp.Location = New System.Drawing.Point(386, 5)
        Me.Btn_CloseHelp.Name = "Btn_CloseHelp"
        Me.Btn_CloseHelp.Size = New System.Drawing.Size(26, 23)
        Me.Btn_CloseHelp.TabIndex = 2
        Me.Btn_CloseHelp.Text = "X"
        Me.Btn_CloseHelp.UseVisualStyleBackColor = False
        '
        'LnkLbl_HowToInstallElleTo
        '
        Me.LnkLbl_HowToInstallElleTo.AutoSize = True
        Me.LnkLbl_HowToInstallElleTo.Location = New System.Drawing.Point(12, 30)
        Me.LnkLbl_HowToInstallElleTo.Name = "LnkLbl_HowToInstallElleTo"
        Me.LnkLbl_HowToInstallElleTo.Size = New System.Drawing.Size(150, 15)
        Me.LnkLbl_HowToInstallElleTo.TabIndex = 0
        Me.LnkLbl_HowToInstallElleTo.TabStop = True
        Me.LnkLbl_HowToInstallElleTo.Text = "How to install ElleTo"
        '
        'LnkLbl_HowToUseElleTo
        '
        Me.LnkLbl_HowToUseElleTo.AutoSize = True
        Me.LnkLbl_HowToUseElleTo.Location = New System.Drawing.Point(12, 54)
        Me.LnkLbl_HowToUseElleTo.Name = "LnkLbl_HowToUseElleTo"
        Me.LnkLbl_HowToUseElleTo.Size = New System.Drawing.Size(137, 15)
        Me.LnkLbl_HowToUseElleTo.TabIndex = 1
        Me.LnkLbl_HowToUseElleTo.TabStop = True
        Me.LnkLbl_HowToUseElleTo.Text = "How to use ElleTo"
        '
        'TabControlMap
        '
        Me.TabControlMap.Controls.Add(Me.TabPageSectorMap)
        Me.TabControlMap.Controls.Add(Me.TabPageCompany)
        Me.TabControlMap.Controls.Add(Me.TabPage_MapManagement)
        Me.TabControlMap.Controls.Add(Me.TabPage_MapSettings)
        Me.TabControlMap.Location = New System.Drawing.Point(3, 6)
        Me.TabControlMap.Name = "TabControlMap"
        Me.TabControlMap.SelectedIndex = 0
        Me.TabControlMap.Size = New System.Drawing.Size(323, 362)
        Me.TabControlMap.TabIndex = 6
        '
        'TabPageSectorMap
        '
        Me.TabPageSectorMap.Controls.Add(Me.TreeViewSectorMap)
        Me.TabPageSectorMap.Location = New System.Drawing.Point(4, 24)
        Me.TabPageSectorMap.Name = "TabPageSectorMap"
        Me.TabPageSectorMap.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPageSectorMap.Size = New System.Drawing.Size(315, 334)
        Me.TabPageSectorMap.TabIndex = 0
        Me.TabPageSectorMap.Text = "区块"
        Me.TabPageSectorMap.UseVisualStyleBackColor = True
        '
        'TreeViewSectorMap
        '
        Me.TreeViewSectorMap.Location = New System.Drawing.Point(4, 3)
        Me.TreeViewSectorMap.Name = "TreeViewSectorMap"
        Me.TreeViewSectorMap.Size = New System.Drawing.Size(308, 328)
        Me.TreeViewSectorMap.TabIndex = 0
        '
        'TabPageCompany
        '
        Me.TabPageCompany.Controls.Add(Me.TreeViewCompany)
        Me.TabPageCompany.Location = New System.Drawing.Point(4, 24)
        Me.TabPageCompany.Name = "TabPageCompany"
        Me.TabPageCompany.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPageCompany.Size = New System.Drawing.Size(315, 334)
        Me.TabPageCompany.TabIndex = 1
        Me.TabPageCompany.Text = "公司"
        Me.TabPageCompany.UseVisualStyleBackColor = True
        '
        'TreeViewCompany
        '
        Me.TreeViewCompany.Location = New System.Drawing.Point(1, 5)
        Me.TreeViewCompany.Name = "TreeViewCompany"
        Me.TreeViewCompany.Size = New System.Drawing.Size(183, 555)
        Me.TreeViewCompany.TabIndex = 0
        '
        'TabPage_MapManagement
        '
        Me.TabPage_MapManagement.Location = New System.Drawing.Point(4, 24)
        Me.TabPage_MapManagement.Name = "TabPage_MapManagement"

    End Sub

End Class
