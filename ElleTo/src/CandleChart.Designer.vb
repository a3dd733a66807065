Partial Class CandleChart
    Inherits System.Windows.Forms.UserControl

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.HScrollChart = New System.Windows.Forms.HScrollBar()
        Me.PicPrice = New System.Windows.Forms.PictureBox()
        Me.MenuChart = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.Menu_1mins = New System.Windows.Forms.ToolStripMenuItem()
        Me.Menu_3mins = New System.Windows.Forms.ToolStripMenuItem()
        Me.Menu_5mins = New System.Windows.Forms.ToolStripMenuItem()
        Me.Menu_15mins = New System.Windows.Forms.ToolStripMenuItem()
        Me.Menu_30mins = New System.Windows.Forms.ToolStripMenuItem()
        Me.Menu_60mins = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.MenuDaily = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuWeekly = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.MenuSettings = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuSTG = New System.Windows.Forms.ToolStripMenuItem()
        Me.Menu_Alert = New System.Windows.Forms.ToolStripMenuItem()
        Me.TSMenu_AddToWatchList = New System.Windows.Forms.ToolStripMenuItem()
        Me.TSMenu_AddToMySector = New System.Windows.Forms.ToolStripMenuItem()
        Me.PicVolume = New System.Windows.Forms.PictureBox()
        Me.SplitChart = New System.Windows.Forms.SplitContainer()
        Me.Lbl_Holdings = New System.Windows.Forms.Label()
        Me.Lbl_Orders = New System.Windows.Forms.Label()
        Me.Lbl_RS = New System.Windows.Forms.Label()
        Me.Grp_ChartSettings = New System.Windows.Forms.GroupBox()
        Me.Tab_ChartSettings = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.Btn_RemoveImg = New System.Windows.Forms.Button()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Lbl_RSIColor = New System.Windows.Forms.Label()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.Lbl_BarBoarderColor = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Lbl_PriceColor = New System.Windows.Forms.Label()
        Me.Btn_BackGroundImg = New System.Windows.Forms.Button()
        Me.Lbl_BackColor2 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Lbl_BackColor = New System.Windows.Forms.Label()
        Me.Lbl_ExtMktColor = New System.Windows.Forms.Label()
        Me.Txt_BackGroundImg = New System.Windows.Forms.TextBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Lbl_DaySeperateLineColor = New System.Windows.Forms.Label()
        Me.Lbl_UpBarColor = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Lbl_BBDMColor = New System.Windows.Forms.Label()
        Me.Lbl_DnBarColor = New System.Windows.Forms.Label()
        Me.Lbl_BBDColor = New System.Windows.Forms.Label()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.Lbl_TextColor = New System.Windows.Forms.Label()
        Me.Lbl_M5Color = New System.Windows.Forms.Label()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Lbl_M200Color = New System.Windows.Forms.Label()
        Me.Lbl_M15Color = New System.Windows.Forms.Label()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Lbl_M100Color = New System.Windows.Forms.Label()
        Me.Lbl_M50Color = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.Btn_Save = New System.Windows.Forms.Button()
        Me.Btn_CloseChartSetting = New System.Windows.Forms.Button()
        Me.Grp_Strategy = New System.Windows.Forms.GroupBox()
        Me.Btn_SaveChartSTGSetting = New System.Windows.Forms.Button()
        Me.Btn_CloseStrategy = New System.Windows.Forms.Button()
        Me.Chk_EmailAlert = New System.Windows.Forms.CheckBox()
        Me.Chk_SoundAlert = New System.Windows.Forms.CheckBox()
        Me.Chk_PopUpAlert = New System.Windows.Forms.CheckBox()
        Me.ListBox_STGAdded = New System.Windows.Forms.ListBox()
        Me.ListBox_STGAvailable = New System.Windows.Forms.ListBox()
        Me.Btn_RemoveSTGFromChart = New System.Windows.Forms.Button()
        Me.Btn_AddSTGtoChart = New System.Windows.Forms.Button()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.Panel_NewsContent = New System.Windows.Forms.Panel()
        Me.Rtxt_NewsContent = New System.Windows.Forms.RichTextBox()
        Me.Lbl_SectorS = New System.Windows.Forms.Label()
        Me.Lbl_SectorU = New System.Windows.Forms.Label()
        Me.Lbl_Insider = New System.Windows.Forms.Label()
        Me.Lbl_Info_News_RS = New System.Windows.Forms.Label()
        Me.Lbl_NoteU = New System.Windows.Forms.Label()
        Me.Lbl_NoteS = New System.Windows.Forms.Label()
        Me.lblPriceTag = New System.Windows.Forms.Label()
        Me.PicBarInfo = New System.Windows.Forms.PictureBox()
        Me.Lbl_TradeReason = New System.Windows.Forms.Label()
        Me.Btn_TradeChart = New System.Windows.Forms.Button()
        Me.Lbl_L1Rcv_Chart = New System.Windows.Forms.Label()
        Me.PicChartInfo = New System.Windows.Forms.PictureBox()
        Me.txtSymbol = New System.Windows.Forms.TextBox()
        Me.Btn_UpdatedEnable = New System.Windows.Forms.Button()
        Me.lblTimeTag = New System.Windows.Forms.Label()
        Me.ToolTip_CandleChart = New System.Windows.Forms.ToolTip(Me.components)
        Me.ColorDialog_Chart = New System.Windows.Forms.ColorDialog()
        Me.OpenFileDialog_Chart = New System.Windows.Forms.OpenFileDialog()
        Me.Cmb_BarSize = New System.Windows.Forms.ComboBox()
        CType(Me.PicPrice, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.MenuChart.SuspendLayout()
        CType(Me.PicVolume, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SplitChart, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitChart.Panel1.SuspendLayout()
        Me.SplitChart.Panel2.SuspendLayout()
        Me.SplitChart.SuspendLayout()
        Me.Grp_ChartSettings.SuspendLayout()
        Me.Tab_ChartSettings.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.Grp_Strategy.SuspendLayout()
        Me.Panel_NewsContent.SuspendLayout()
        CType(Me.PicBarInfo, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PicChartInfo, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'HScrollChart
        '
        Me.HScrollChart.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.HScrollChart.Location = New System.Drawing.Point(0, 610)
        Me.HScrollChart.Name = "HScrollChart"
        Me.HScrollChart.Size = New System.Drawing.Size(335, 5)
        Me.HScrollChart.TabIndex = 3
        '
        'PicPrice
        '
        Me.PicPrice.BackColor = System.Drawing.Color.FromArgb(CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.PicPrice.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.PicPrice.ContextMenuStrip = Me.MenuChart
        Me.PicPrice.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PicPrice.Location = New System.Drawing.Point(0, 0)
        Me.PicPrice.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.PicPrice.Name = "PicPrice"
        Me.PicPrice.Size = New System.Drawing.Size(631, 412)
        Me.PicPrice.TabIndex = 0
        Me.PicPrice.TabStop = False
        '
        'MenuChart
        '
        Me.MenuChart.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.Menu_1mins, Me.Menu_3mins, Me.Menu_5mins, Me.Menu_15mins, Me.Menu_30mins, Me.Menu_60mins, Me.ToolStripSeparator2, Me.MenuDaily, Me.MenuWeekly, Me.ToolStripSeparator1, Me.MenuSettings, Me.MenuSTG, Me.Menu_Alert, Me.TSMenu_AddToWatchList, Me.TSMenu_AddToMySector})
        Me.MenuChart.Name = "ContextMenuStrip1"
        Me.MenuChart.Size = New System.Drawing.Size(161, 302)
        '
        'Menu_1mins
        '
        Me.Menu_1mins.Name = "Menu_1mins"
        Me.Menu_1mins.Size = New System.Drawing.Size(160, 22)
        Me.Menu_1mins.Tag = "m1"
        Me.Menu_1mins.Text = "1 Minutes"
        '
        'Menu_3mins
        '
        Me.Menu_3mins.Name = "Menu_3mins"
        Me.Menu_3mins.Size = New System.Drawing.Size(160, 22)
        Me.Menu_3mins.Tag = "m3"
        Me.Menu_3mins.Text = "3 Minutes"
        '
        'Menu_5mins
        '
        Me.Menu_5mins.Name = "Menu_5mins"
        Me.Menu_5mins.Size = New System.Drawing.Size(160, 22)
        Me.Menu_5mins.Tag = "m5"
        Me.Menu_5mins.Text = "5 Minutes"
        '
        'Menu_15mins
        '
        Me.Menu_15mins.Name = "Menu_15mins"
        Me.Menu_15mins.Size = New System.Drawing.Size(160, 22)
        Me.Menu_15mins.Tag = "m15"
        Me.Menu_15mins.Text = "15 Minutes"
        '
        'Menu_30mins
        '
        Me.Menu_30mins.Name = "Menu_30mins"
        Me.Menu_30mins.Size = New System.Drawing.Size(160, 22)
        Me.Menu_30mins.Tag = "m30"
        Me.Menu_30mins.Text = "30 Minutes"
        '
        'Menu_60mins
        '
        Me.Menu_60mins.Name = "Menu_60mins"
        Me.Menu_60mins.Size = New System.Drawing.Size(160, 22)
        Me.Menu_60mins.Tag = "m60"
        Me.Menu_60mins.Text = "60 Minutes"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(157, 6)
        '
        'MenuDaily
        '
        Me.MenuDaily.Name = "MenuDaily"
        Me.MenuDaily.Size = New System.Drawing.Size(160, 22)
        Me.MenuDaily.Tag = "D"
        Me.MenuDaily.Text = "Daily"
        '
        'MenuWeekly
        '
        Me.MenuWeekly.Name = "MenuWeekly"
        Me.MenuWeekly.Size = New System.Drawing.Size(160, 22)
        Me.MenuWeekly.Tag = "W"
        Me.MenuWeekly.Text = "Weekly"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(157, 6)
        '
        'MenuSettings
        '
        Me.MenuSettings.Name = "MenuSettings"
        Me.MenuSettings.Size = New System.Drawing.Size(160, 22)
        Me.MenuSettings.Text = "Settings"
        '
        'MenuSTG
        '
        Me.MenuSTG.Name = "MenuSTG"
        Me.MenuSTG.Size = New System.Drawing.Size(160, 22)
        Me.MenuSTG.Text = "Strategy"
        '
        'Menu_Alert
        '
        Me.Menu_Alert.Name = "Menu_Alert"
        Me.Menu_Alert.Size = New System.Drawing.Size(160, 22)
        Me.Menu_Alert.Text = "Alert"
        '
        'TSMenu_AddToWatchList
        '
        Me.TSMenu_AddToWatchList.Name = "TSMenu_AddToWatchList"
        Me.TSMenu_AddToWatchList.Size = New System.Drawing.Size(160, 22)
        Me.TSMenu_AddToWatchList.Text = "AddToWatchList"
        '
        'TSMenu_AddToMySector
        '
        Me.TSMenu_AddToMySector.Name = "TSMenu_AddToMySector"
        Me.TSMenu_AddToMySector.Size = New System.Drawing.Size(160, 22)
        Me.TSMenu_AddToMySector.Text = "AddToMySector"
        '
        'PicVolume
        '
        Me.PicVolume.BackColor = System.Drawing.Color.FromArgb(CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.PicVolume.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.PicVolume.ContextMenuStrip = Me.MenuChart
        Me.PicVolume.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PicVolume.Location = New System.Drawing.Point(0, 0)
        Me.PicVolume.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.PicVolume.Name = "PicVolume"
        Me.PicVolume.Size = New System.Drawing.Size(631, 122)
        Me.PicVolume.TabIndex = 0
        Me.PicVolume.TabStop = False
        '
        'SplitChart
        '
        Me.SplitChart.BackColor = System.Drawing.SystemColors.ButtonShadow
        Me.SplitChart.Location = New System.Drawing.Point(0, 43)
        Me.SplitChart.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.SplitChart.Name = "SplitChart"
        Me.SplitChart.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'SplitChart.Panel1
        '
        Me.SplitChart.Panel1.Controls.Add(Me.Lbl_Holdings)
        Me.SplitChart.Panel1.Controls.Add(Me.Lbl_Orders)
        Me.SplitChart.Panel1.Controls.Add(Me.Lbl_RS)
        Me.SplitChart.Panel1.Controls.Add(Me.Grp_ChartSettings)
        Me.SplitChart.Panel1.Controls.Add(Me.Grp_Strategy)
        Me.SplitChart.Panel1.Controls.Add(Me.Panel_NewsContent)
        Me.SplitChart.Panel1.Controls.Add(Me.Lbl_SectorS)
        Me.SplitChart.Panel1.Controls.Add(Me.Lbl_SectorU)
        Me.SplitChart.Panel1.Controls.Add(Me.Lbl_Insider)
        Me.SplitChart.Panel1.Controls.Add(Me.Lbl_Info_News_RS)
        Me.SplitChart.Panel1.Controls.Add(Me.Lbl_NoteU)
        Me.SplitChart.Panel1.Controls.Add(Me.Lbl_NoteS)
        Me.SplitChart.Panel1.Controls.Add(Me.lblPriceTag)
        Me.SplitChart.Panel1.Controls.Add(Me.PicBarInfo)
        Me.SplitChart.Panel1.Controls.Add(Me.PicPrice)
        '
        'SplitChart.Panel2
        '
        Me.SplitChart.Panel2.Controls.Add(Me.Lbl_TradeReason)
        Me.SplitChart.Panel2.Controls.Add(Me.Btn_TradeChart)
        Me.SplitChart.Panel2.Controls.Add(Me.PicVolume)
        Me.SplitChart.Size = New System.Drawing.Size(631, 535)
        Me.SplitChart.SplitterDistance = 412
        Me.SplitChart.SplitterWidth = 1
        Me.SplitChart.TabIndex = 2
        '
        'Lbl_Holdings
        '
        Me.Lbl_Holdings.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Lbl_Holdings.AutoSize = True
        Me.Lbl_Holdings.BackColor = System.Drawing.Color.Red
        Me.Lbl_Holdings.ForeColor = System.Drawing.Color.White
        Me.Lbl_Holdings.Location = New System.Drawing.Point(507, 6)
        Me.Lbl_Holdings.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Lbl_Holdings.MaximumSize = New System.Drawing.Size(117, 15)
        Me.Lbl_Holdings.Name = "Lbl_Holdings"
        Me.Lbl_Holdings.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Lbl_Holdings.Size = New System.Drawing.Size(19, 15)
        Me.Lbl_Holdings.TabIndex = 15
        Me.Lbl_Holdings.Text = "H:"
        Me.Lbl_Holdings.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Lbl_Holdings.Visible = False
        '
        'Lbl_Orders
        '
        Me.Lbl_Orders.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Lbl_Orders.AutoSize = True
        Me.Lbl_Orders.BackColor = System.Drawing.Color.Yellow
        Me.Lbl_Orders.ForeColor = System.Drawing.Color.Black
        Me.Lbl_Orders.Location = New System.Drawing.Point(576, 6)
        Me.Lbl_Orders.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Lbl_Orders.MaximumSize = New System.Drawing.Size(117, 15)
        Me.Lbl_Orders.Name = "Lbl_Orders"
        Me.Lbl_Orders.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Lbl_Orders.Size = New System.Drawing.Size(16, 15)
        Me.Lbl_Orders.TabIndex = 14
        Me.Lbl_Orders.Text = "O"
        Me.Lbl_Orders.Visible = False
        '
        'Lbl_RS
        '
        Me.Lbl_RS.AutoSize = True
        Me.Lbl_RS.BackColor = System.Drawing.Color.Red
        Me.Lbl_RS.ForeColor = System.Drawing.Color.White
        Me.Lbl_RS.Location = New System.Drawing.Point(4, 6)
        Me.Lbl_RS.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Lbl_RS.MaximumSize = New System.Drawing.Size(117, 15)
        Me.Lbl_RS.Name = "Lbl_RS"
        Me.Lbl_RS.Size = New System.Drawing.Size(17, 15)
        Me.Lbl_RS.TabIndex = 13
        Me.Lbl_RS.Text = "R:"
        Me.Lbl_RS.Visible = False
        '
        'Grp_ChartSettings
        '
        Me.Grp_ChartSettings.Controls.Add(Me.Tab_ChartSettings)
        Me.Grp_ChartSettings.Controls.Add(Me.Btn_Save)
        Me.Grp_ChartSettings.Controls.Add(Me.Btn_CloseChartSetting)
        Me.Grp_ChartSettings.Location = New System.Drawing.Point(325, 161)
        Me.Grp_ChartSettings.Name = "Grp_ChartSettings"
        Me.Grp_ChartSettings.Size = New System.Drawing.Size(281, 171)
        Me.Grp_ChartSettings.TabIndex = 6
        Me.Grp_ChartSettings.TabStop = False
        Me.Grp_ChartSettings.Text = "Chart Settings"
        Me.Grp_ChartSettings.Visible = False
        '
        'Tab_ChartSettings
        '
        Me.Tab_ChartSettings.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Tab_ChartSettings.Controls.Add(Me.TabPage1)
        Me.Tab_ChartSettings.Controls.Add(Me.TabPage2)
        Me.Tab_ChartSettings.Location = New System.Drawing.Point(3, 22)
        Me.Tab_ChartSettings.Name = "Tab_ChartSettings"
        Me.Tab_ChartSettings.SelectedIndex = 0
        Me.Tab_ChartSettings.Size = New System.Drawing.Size(362, 214)
        Me.Tab_ChartSettings.TabIndex = 35
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.Btn_RemoveImg)
        Me.TabPage1.Controls.Add(Me.Label5)
        Me.TabPage1.Controls.Add(Me.Label3)
        Me.TabPage1.Controls.Add(Me.Label7)
        Me.TabPage1.Controls.Add(Me.Lbl_RSIColor)
        Me.TabPage1.Controls.Add(Me.Label16)
        Me.TabPage1.Controls.Add(Me.Lbl_BarBoarderColor)
        Me.TabPage1.Controls.Add(Me.Label1)
        Me.TabPage1.Controls.Add(Me.Lbl_PriceColor)
        Me.TabPage1.Controls.Add(Me.Btn_BackGroundImg)
        Me.TabPage1.Controls.Add(Me.Lbl_BackColor2)
        Me.TabPage1.Controls.Add(Me.Label12)
        Me.TabPage1.Controls.Add(Me.Lbl_BackColor)
        Me.TabPage1.Controls.Add(Me.Lbl_ExtMktColor)
        Me.TabPage1.Controls.Add(Me.Txt_BackGroundImg)
        Me.TabPage1.Controls.Add(Me.Label8)
        Me.TabPage1.Controls.Add(Me.Lbl_DaySeperateLineColor)
        Me.TabPage1.Controls.Add(Me.Lbl_UpBarColor)
        Me.TabPage1.Controls.Add(Me.Label4)
        Me.TabPage1.Controls.Add(Me.Lbl_BBDMColor)
        Me.TabPage1.Controls.Add(Me.Lbl_DnBarColor)
        Me.TabPage1.Controls.Add(Me.Lbl_BBDColor)
        Me.TabPage1.Controls.Add(Me.Label15)
        Me.TabPage1.Controls.Add(Me.Lbl_TextColor)
        Me.TabPage1.Controls.Add(Me.Lbl_M5Color)
        Me.TabPage1.Controls.Add(Me.Label19)
        Me.TabPage1.Controls.Add(Me.Label13)
        Me.TabPage1.Controls.Add(Me.Lbl_M200Color)
        Me.TabPage1.Controls.Add(Me.Lbl_M15Color)
        Me.TabPage1.Controls.Add(Me.Label17)
        Me.TabPage1.Controls.Add(Me.Label11)
        Me.TabPage1.Controls.Add(Me.Lbl_M100Color)
        Me.TabPage1.Controls.Add(Me.Lbl_M50Color)
        Me.TabPage1.Controls.Add(Me.Label9)
        Me.TabPage1.Location = New System.Drawing.Point(4, 24)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(354, 186)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "Color"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'Btn_RemoveImg
        '
        Me.Btn_RemoveImg.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Btn_RemoveImg.Location = New System.Drawing.Point(379, 5)
        Me.Btn_RemoveImg.Name = "Btn_RemoveImg"
        Me.Btn_RemoveImg.Size = New System.Drawing.Size(26, 21)
        Me.Btn_RemoveImg.TabIndex = 37
        Me.Btn_RemoveImg.Text = "X"
        Me.Btn_RemoveImg.UseVisualStyleBackColor = True
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(5, 66)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(42, 15)
        Me.Label5.TabIndex = 8
        Me.Label5.Text = "DnBar:"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(5, 48)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(42, 15)
        Me.Label3.TabIndex = 6
        Me.Label3.Text = "UpBar:"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(5, 84)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(51, 15)
        Me.Label7.TabIndex = 10
        Me.Label7.Text = "Boarder:"
        '
        'Lbl_RSIColor
        '
        Me.Lbl_RSIColor.BackColor = System.Drawing.Color.White
        Me.Lbl_RSIColor.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Lbl_RSIColor.ForeColor = System.Drawing.Color.White
        Me.Lbl_RSIColor.Location = New System.Drawing.Point(235, 86)
        Me.Lbl_RSIColor.Name = "Lbl_RSIColor"
        Me.Lbl_RSIColor.Size = New System.Drawing.Size(10, 12)
        Me.Lbl_RSIColor.TabIndex = 36
        Me.Lbl_RSIColor.UseMnemonic = False
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Location = New System.Drawing.Point(194, 84)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(26, 15)
        Me.Label16.TabIndex = 35
        Me.Label16.Text = "RSI:"
        '
        'Lbl_BarBoarderColor
        '
        Me.Lbl_BarBoarderColor.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Lbl_BarBoarderColor.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Lbl_BarBoarderColor.ForeColor = System.Drawing.Color.Gainsboro
        Me.Lbl_BarBoarderColor.Location = New System.Drawing.Point(55, 86)
        Me.Lbl_BarBoarderColor.Name = "Lbl_BarBoarderColor"
        Me.Lbl_BarBoarderColor.Size = New System.Drawing.Size(10, 12)
        Me.Lbl_BarBoarderColor.TabIndex = 11
        Me.Lbl_BarBoarderColor.UseMnemonic = False
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(6, 3)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(31, 15)
        Me.Label1.TabIndex = 3
        Me.Label1.Text = "Img:"
        '
        'Lbl_PriceColor
        '
        Me.Lbl_PriceColor.BackColor = System.Drawing.Color.White
        Me.Lbl_PriceColor.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Lbl_PriceColor.ForeColor = System.Drawing.Color.White
        Me.Lbl_PriceColor.Location = New System.Drawing.Point(115, 86)
        Me.Lbl_PriceColor.Name = "Lbl_PriceColor"
        Me.Lbl_PriceColor.Size = New System.Drawing.Size(10, 12)
        Me.Lbl_PriceColor.TabIndex = 34
        Me.Lbl_PriceColor.UseMnemonic = False
        '
        'Btn_BackGroundImg
        '
        Me.Btn_BackGroundImg.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Btn_BackGroundImg.Location = New System.Drawing.Point(347, 5)
        Me.Btn_BackGroundImg.Name = "Btn_BackGroundImg"
        Me.Btn_BackGroundImg.Size = New System.Drawing.Size(26, 21)
        Me.Btn_BackGroundImg.TabIndex = 5
        Me.Btn_BackGroundImg.Text = "..."
        Me.Btn_BackGroundImg.UseVisualStyleBackColor = True
        '
        'Lbl_BackColor2
        '
        Me.Lbl_BackColor2.AutoSize = True
        Me.Lbl_BackColor2.Location = New System.Drawing.Point(5, 30)
        Me.Lbl_BackColor2.Name = "Lbl_BackColor2"
        Me.Lbl_BackColor2.Size = New System.Drawing.Size(35, 15)
        Me.Lbl_BackColor2.TabIndex = 1
        Me.Lbl_BackColor2.Text = "Back:"
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(70, 84)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(36, 15)
        Me.Label12.TabIndex = 33
        Me.Label12.Text = "Price:"
        '
        'Lbl_BackColor
        '
        Me.Lbl_BackColor.BackColor = System.Drawing.Color.Black
        Me.Lbl_BackColor.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Lbl_BackColor.ForeColor = System.Drawing.Color.White
        Me.Lbl_BackColor.Location = New System.Drawing.Point(55, 32)
        Me.Lbl_BackColor.Name = "Lbl_BackColor"
        Me.Lbl_BackColor.Size = New System.Drawing.Size(10, 12)
        Me.Lbl_BackColor.TabIndex = 2
        Me.Lbl_BackColor.UseMnemonic = False
        '
        'Lbl_ExtMktColor
        '
        Me.Lbl_ExtMktColor.BackColor = System.Drawing.Color.White
        Me.Lbl_ExtMktColor.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Lbl_ExtMktColor.ForeColor = System.Drawing.Color.White
        Me.Lbl_ExtMktColor.Location = New System.Drawing.Point(115, 68)
        Me.Lbl_ExtMktColor.Name = "Lbl_ExtMktColor"
        Me.Lbl_ExtMktColor.Size = New System.Drawing.Size(10, 12)
        Me.Lbl_ExtMktColor.TabIndex = 32
        Me.Lbl_ExtMktColor.UseMnemonic = False
        '
        'Txt_BackGroundImg
        '
        Me.Txt_BackGroundImg.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Txt_BackGroundImg.Location = New System.Drawing.Point(43, 3)
        Me.Txt_BackGroundImg.Name = "Txt_BackGroundImg"
        Me.Txt_BackGroundImg.Size = New System.Drawing.Size(298, 23)
        Me.Txt_BackGroundImg.TabIndex = 4
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(70, 66)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(46, 15)
        Me.Label8.TabIndex = 31
        Me.Label8.Text = "ExMKT:"
        '
        'Lbl_DaySeperateLineColor
        '
        Me.Lbl_DaySeperateLineColor.BackColor = System.Drawing.Color.White
        Me.Lbl_DaySeperateLineColor.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Lbl_DaySeperateLineColor.ForeColor = System.Drawing.Color.White
        Me.Lbl_DaySeperateLineColor.Location = New System.Drawing.Point(115, 50)
        Me.Lbl_DaySeperateLineColor.Name = "Lbl_DaySeperateLineColor"
        Me.Lbl_DaySeperateLineColor.Size = New System.Drawing.Size(10, 12)
        Me.Lbl_DaySeperateLineColor.TabIndex = 30
        Me.Lbl_DaySeperateLineColor.UseMnemonic = False
        '
        'Lbl_UpBarColor
        '
        Me.Lbl_UpBarColor.BackColor = System.Drawing.Color.Lime
        Me.Lbl_UpBarColor.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Lbl_UpBarColor.ForeColor = System.Drawing.Color.White
        Me.Lbl_UpBarColor.Location = New System.Drawing.Point(55, 50)
        Me.Lbl_UpBarColor.Name = "Lbl_UpBarColor"
        Me.Lbl_UpBarColor.Size = New System.Drawing.Size(10, 12)
        Me.Lbl_UpBarColor.TabIndex = 7
        Me.Lbl_UpBarColor.UseMnemonic = False
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(70, 48)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(40, 15)
        Me.Label4.TabIndex = 29
        Me.Label4.Text = "DayP :"
        '
        'Lbl_BBDMColor
        '
        Me.Lbl_BBDMColor.BackColor = System.Drawing.Color.White
        Me.Lbl_BBDMColor.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Lbl_BBDMColor.ForeColor = System.Drawing.Color.White
        Me.Lbl_BBDMColor.Location = New System.Drawing.Point(235, 68)
        Me.Lbl_BBDMColor.Name = "Lbl_BBDMColor"
        Me.Lbl_BBDMColor.Size = New System.Drawing.Size(10, 12)
        Me.Lbl_BBDMColor.TabIndex = 28
        Me.Lbl_BBDMColor.UseMnemonic = False
        '
        'Lbl_DnBarColor
        '
        Me.Lbl_DnBarColor.BackColor = System.Drawing.Color.Red
        Me.Lbl_DnBarColor.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Lbl_DnBarColor.ForeColor = System.Drawing.Color.White
        Me.Lbl_DnBarColor.Location = New System.Drawing.Point(55, 68)
        Me.Lbl_DnBarColor.Name = "Lbl_DnBarColor"
        Me.Lbl_DnBarColor.Size = New System.Drawing.Size(10, 12)
        Me.Lbl_DnBarColor.TabIndex = 9
        Me.Lbl_DnBarColor.UseMnemonic = False
        '
        'Lbl_BBDColor
        '
        Me.Lbl_BBDColor.BackColor = System.Drawing.Color.White
        Me.Lbl_BBDColor.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Lbl_BBDColor.ForeColor = System.Drawing.Color.White
        Me.Lbl_BBDColor.Location = New System.Drawing.Point(235, 50)
        Me.Lbl_BBDColor.Name = "Lbl_BBDColor"
        Me.Lbl_BBDColor.Size = New System.Drawing.Size(10, 12)
        Me.Lbl_BBDColor.TabIndex = 26
        Me.Lbl_BBDColor.UseMnemonic = False
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(135, 30)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(30, 15)
        Me.Label15.TabIndex = 13
        Me.Label15.Text = "M5 :"
        '
        'Lbl_TextColor
        '
        Me.Lbl_TextColor.BackColor = System.Drawing.Color.White
        Me.Lbl_TextColor.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Lbl_TextColor.ForeColor = System.Drawing.Color.White
        Me.Lbl_TextColor.Location = New System.Drawing.Point(115, 32)
        Me.Lbl_TextColor.Name = "Lbl_TextColor"
        Me.Lbl_TextColor.Size = New System.Drawing.Size(10, 12)
        Me.Lbl_TextColor.TabIndex = 24
        Me.Lbl_TextColor.UseMnemonic = False
        '
        'Lbl_M5Color
        '
        Me.Lbl_M5Color.BackColor = System.Drawing.Color.Black
        Me.Lbl_M5Color.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Lbl_M5Color.ForeColor = System.Drawing.Color.White
        Me.Lbl_M5Color.Location = New System.Drawing.Point(175, 32)
        Me.Lbl_M5Color.Name = "Lbl_M5Color"
        Me.Lbl_M5Color.Size = New System.Drawing.Size(10, 12)
        Me.Lbl_M5Color.TabIndex = 14
        Me.Lbl_M5Color.UseMnemonic = False
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Location = New System.Drawing.Point(70, 30)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(31, 15)
        Me.Label19.TabIndex = 23
        Me.Label19.Text = "Text:"
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(135, 48)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(33, 15)
        Me.Label13.TabIndex = 15
        Me.Label13.Text = "M15:"
        '
        'Lbl_M200Color
        '
        Me.Lbl_M200Color.BackColor = System.Drawing.Color.White
        Me.Lbl_M200Color.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Lbl_M200Color.ForeColor = System.Drawing.Color.White
        Me.Lbl_M200Color.Location = New System.Drawing.Point(235, 32)
        Me.Lbl_M200Color.Name = "Lbl_M200Color"
        Me.Lbl_M200Color.Size = New System.Drawing.Size(10, 12)
        Me.Lbl_M200Color.TabIndex = 22
        Me.Lbl_M200Color.UseMnemonic = False
        '
        'Lbl_M15Color
        '
        Me.Lbl_M15Color.BackColor = System.Drawing.Color.Lime
        Me.Lbl_M15Color.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Lbl_M15Color.ForeColor = System.Drawing.Color.White
        Me.Lbl_M15Color.Location = New System.Drawing.Point(175, 50)
        Me.Lbl_M15Color.Name = "Lbl_M15Color"
        Me.Lbl_M15Color.Size = New System.Drawing.Size(10, 12)
        Me.Lbl_M15Color.TabIndex = 16
        Me.Lbl_M15Color.UseMnemonic = False
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Location = New System.Drawing.Point(193, 29)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(39, 15)
        Me.Label17.TabIndex = 21
        Me.Label17.Text = "M200:"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(135, 66)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(33, 15)
        Me.Label11.TabIndex = 17
        Me.Label11.Text = "M50:"
        '
        'Lbl_M100Color
        '
        Me.Lbl_M100Color.BackColor = System.Drawing.Color.White
        Me.Lbl_M100Color.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Lbl_M100Color.ForeColor = System.Drawing.Color.White
        Me.Lbl_M100Color.Location = New System.Drawing.Point(175, 86)
        Me.Lbl_M100Color.Name = "Lbl_M100Color"
        Me.Lbl_M100Color.Size = New System.Drawing.Size(10, 12)
        Me.Lbl_M100Color.TabIndex = 20
        Me.Lbl_M100Color.UseMnemonic = False
        '
        'Lbl_M50Color
        '
        Me.Lbl_M50Color.BackColor = System.Drawing.Color.Red
        Me.Lbl_M50Color.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Lbl_M50Color.ForeColor = System.Drawing.Color.White
        Me.Lbl_M50Color.Location = New System.Drawing.Point(175, 68)
        Me.Lbl_M50Color.Name = "Lbl_M50Color"
        Me.Lbl_M50Color.Size = New System.Drawing.Size(10, 12)
        Me.Lbl_M50Color.TabIndex = 18
        Me.Lbl_M50Color.UseMnemonic = False
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(135, 84)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(39, 15)
        Me.Label9.TabIndex = 19
        Me.Label9.Text = "M100:"
        '
        'TabPage2
        '
        Me.TabPage2.Location = New System.Drawing.Point(4, 24)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage2.Size = New System.Drawing.Size(354, 186)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "Size and Position"
        Me.TabPage2.UseVisualStyleBackColor = True
        '
        'Btn_Save
        '
        Me.Btn_Save.Location = New System.Drawing.Point(93, 3)
        Me.Btn_Save.Name = "Btn_Save"
        Me.Btn_Save.Size = New System.Drawing.Size(60, 21)
        Me.Btn_Save.TabIndex = 12
        Me.Btn_Save.Text = "Save"
        Me.Btn_Save.UseVisualStyleBackColor = True
        '
        'Btn_CloseChartSetting
        '
        Me.Btn_CloseChartSetting.Location = New System.Drawing.Point(153, 3)
        Me.Btn_CloseChartSetting.Name = "Btn_CloseChartSetting"
        Me.Btn_CloseChartSetting.Size = New System.Drawing.Size(28, 21)
        Me.Btn_CloseChartSetting.TabIndex = 0
        Me.Btn_CloseChartSetting.Text = "x"
        Me.Btn_CloseChartSetting.UseVisualStyleBackColor = True
        '
        'Grp_Strategy
        '
        Me.Grp_Strategy.Controls.Add(Me.Btn_SaveChartSTGSetting)
        Me.Grp_Strategy.Controls.Add(Me.Btn_CloseStrategy)
        Me.Grp_Strategy.Controls.Add(Me.Chk_EmailAlert)
        Me.Grp_Strategy.Controls.Add(Me.Chk_SoundAlert)
        Me.Grp_Strategy.Controls.Add(Me.Chk_PopUpAlert)
        Me.Grp_Strategy.Controls.Add(Me.ListBox_STGAdded)
        Me.Grp_Strategy.Controls.Add(Me.ListBox_STGAvailable)
        Me.Grp_Strategy.Controls.Add(Me.Btn_RemoveSTGFromChart)
        Me.Grp_Strategy.Controls.Add(Me.Btn_AddSTGtoChart)
        Me.Grp_Strategy.Controls.Add(Me.Label20)
        Me.Grp_Strategy.Controls.Add(Me.Label21)
        Me.Grp_Strategy.Location = New System.Drawing.Point(35, 21)
        Me.Grp_Strategy.Name = "Grp_Strategy"
        Me.Grp_Strategy.Size = New System.Drawing.Size(284, 164)
        Me.Grp_Strategy.TabIndex = 6
        Me.Grp_Strategy.TabStop = False
        Me.Grp_Strategy.Text = "Strategy"
        Me.Grp_Strategy.Visible = False
        '
        'Btn_SaveChartSTGSetting
        '
        Me.Btn_SaveChartSTGSetting.Location = New System.Drawing.Point(196, 126)
        Me.Btn_SaveChartSTGSetting.Name = "Btn_SaveChartSTGSetting"
        Me.Btn_SaveChartSTGSetting.Size = New System.Drawing.Size(75, 24)
        Me.Btn_SaveChartSTGSetting.TabIndex = 35
        Me.Btn_SaveChartSTGSetting.Text = "Save"
        Me.Btn_SaveChartSTGSetting.UseVisualStyleBackColor = True
        '
        'Btn_CloseStrategy
        '
        Me.Btn_CloseStrategy.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Btn_CloseStrategy.Location = New System.Drawing.Point(257, 9)
        Me.Btn_CloseStrategy.Name = "Btn_CloseStrategy"
        Me.Btn_CloseStrategy.Size = New System.Drawing.Size(21, 24)
        Me.Btn_CloseStrategy.TabIndex = 31
        Me.Btn_CloseStrategy.Text = "x"
        Me.Btn_CloseStrategy.UseVisualStyleBackColor = True
        '
        'Chk_EmailAlert
        '
        Me.Chk_EmailAlert.AutoSize = True
        Me.Chk_EmailAlert.Location = New System.Drawing.Point(186, 92)
        Me.Chk_EmailAlert.Name = "Chk_EmailAlert"
        Me.Chk_EmailAlert.Size = New System.Drawing.Size(80, 19)
        Me.Chk_EmailAlert.TabIndex = 34
        Me.Chk_EmailAlert.Text = "EmailAlert"
        Me.Chk_EmailAlert.UseVisualStyleBackColor = True
        '
        'Chk_SoundAlert
        '
        Me.Chk_SoundAlert.AutoSize = True
        Me.Chk_SoundAlert.Location = New System.Drawing.Point(186, 67)
        Me.Chk_SoundAlert.Name = "Chk_SoundAlert"
        Me.Chk_SoundAlert.Size = New System.Drawing.Size(85, 19)
        Me.Chk_SoundAlert.TabIndex = 33
        Me.Chk_SoundAlert.Text = "SoundAlert"
        Me.Chk_SoundAlert.UseVisualStyleBackColor = True
        '
        'Chk_PopUpAlert
        '
        Me.Chk_PopUpAlert.AutoSize = True
        Me.Chk_PopUpAlert.Location = New System.Drawing.Point(186, 42)
        Me.Chk_PopUpAlert.Name = "Chk_PopUpAlert"
        Me.Chk_PopUpAlert.Size = New System.Drawing.Size(85, 19)
        Me.Chk_PopUpAlert.TabIndex = 32
        Me.Chk_PopUpAlert.Text = "PopUpMsg"
        Me.Chk_PopUpAlert.UseVisualStyleBackColor = True
        '
        'ListBox_STGAdded
        '
        Me.ListBox_STGAdded.FormattingEnabled = True
        Me.ListBox_STGAdded.Location = New System.Drawing.Point(103, 41)
        Me.ListBox_STGAdded.Name = "ListBox_STGAdded"
        Me.ListBox_STGAdded.Size = New System.Drawing.Size(76, 109)
        Me.ListBox_STGAdded.TabIndex = 26
        '
        'ListBox_STGAvailable
        '
        Me.ListBox_STGAvailable.FormattingEnabled = True
        Me.ListBox_STGAvailable.Location = New System.Drawing.Point(0, 42)
        Me.ListBox_STGAvailable.Name = "ListBox_STGAvailable"
        Me.ListBox_STGAvailable.Size = New System.Drawing.Size(79, 109)
        Me.ListBox_STGAvailable.TabIndex = 25
        '
        'Btn_RemoveSTGFromChart
        '
        Me.Btn_RemoveSTGFromChart.Location = New System.Drawing.Point(81, 83)
        Me.Btn_RemoveSTGFromChart.Name = "Btn_RemoveSTGFromChart"
        Me.Btn_RemoveSTGFromChart.Size = New System.Drawing.Size(18, 21)
        Me.Btn_RemoveSTGFromChart.TabIndex = 28
        Me.Btn_RemoveSTGFromChart.Text = "<"
        Me.Btn_RemoveSTGFromChart.UseVisualStyleBackColor = True
        '
        'Btn_AddSTGtoChart
        '
        Me.Btn_AddSTGtoChart.Location = New System.Drawing.Point(81, 54)
        Me.Btn_AddSTGtoChart.Name = "Btn_AddSTGtoChart"
        Me.Btn_AddSTGtoChart.Size = New System.Drawing.Size(18, 21)
        Me.Btn_AddSTGtoChart.TabIndex = 27
        Me.Btn_AddSTGtoChart.Text = ">"
        Me.Btn_AddSTGtoChart.UseVisualStyleBackColor = True
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Location = New System.Drawing.Point(6, 21)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(58, 15)
        Me.Label20.TabIndex = 29
        Me.Label20.Text = "Available:"
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Location = New System.Drawing.Point(103, 23)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(45, 15)
        Me.Label21.TabIndex = 30
        Me.Label21.Text = "Added:"
        '
        'Panel_NewsContent
        '
        Me.Panel_NewsContent.Controls.Add(Me.Rtxt_NewsContent)
        Me.Panel_NewsContent.Location = New System.Drawing.Point(95, 191)
        Me.Panel_NewsContent.Name = "Panel_NewsContent"
        Me.Panel_NewsContent.Size = New System.Drawing.Size(233, 197)
        Me.Panel_NewsContent.TabIndex = 7
        Me.Panel_NewsContent.Visible = False
        '
        'Rtxt_NewsContent
        '
        Me.Rtxt_NewsContent.Location = New System.Drawing.Point(30, 30)
        Me.Rtxt_NewsContent.Name = "Rtxt_NewsContent"
        Me.Rtxt_NewsContent.Size = New System.Drawing.Size(162, 144)
        Me.Rtxt_NewsContent.TabIndex = 0
        Me.Rtxt_NewsContent.Text = ""
        '
        'Lbl_SectorS
        '
        Me.Lbl_SectorS.AutoSize = True
        Me.Lbl_SectorS.BackColor = System.Drawing.Color.Transparent
        Me.Lbl_SectorS.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Lbl_SectorS.Location = New System.Drawing.Point(125, 6)
        Me.Lbl_SectorS.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Lbl_SectorS.MaximumSize = New System.Drawing.Size(200, 30)
        Me.Lbl_SectorS.Name = "Lbl_SectorS"
        Me.Lbl_SectorS.Size = New System.Drawing.Size(49, 15)
        Me.Lbl_SectorS.TabIndex = 11
        Me.Lbl_SectorS.Text = "SectorS:"
        Me.ToolTip_CandleChart.SetToolTip(Me.Lbl_SectorS, "SectorServer")
        Me.Lbl_SectorS.Visible = False
        '
        'Lbl_SectorU
        '
        Me.Lbl_SectorU.AutoSize = True
        Me.Lbl_SectorU.BackColor = System.Drawing.Color.Transparent
        Me.Lbl_SectorU.ForeColor = System.Drawing.Color.Yellow
        Me.Lbl_SectorU.Location = New System.Drawing.Point(95, 44)
        Me.Lbl_SectorU.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Lbl_SectorU.MaximumSize = New System.Drawing.Size(200, 75)
        Me.Lbl_SectorU.Name = "Lbl_SectorU"
        Me.Lbl_SectorU.Size = New System.Drawing.Size(51, 15)
        Me.Lbl_SectorU.TabIndex = 10
        Me.Lbl_SectorU.Text = "SectorU:"
        Me.ToolTip_CandleChart.SetToolTip(Me.Lbl_SectorU, "SectorUser")
        Me.Lbl_SectorU.Visible = False
        '
        'Lbl_Insider
        '
        Me.Lbl_Insider.AutoSize = True
        Me.Lbl_Insider.BackColor = System.Drawing.Color.Transparent
        Me.Lbl_Insider.ForeColor = System.Drawing.Color.Red
        Me.Lbl_Insider.Location = New System.Drawing.Point(42, 6)
        Me.Lbl_Insider.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Lbl_Insider.MaximumSize = New System.Drawing.Size(117, 15)
        Me.Lbl_Insider.Name = "Lbl_Insider"
        Me.Lbl_Insider.Size = New System.Drawing.Size(13, 15)
        Me.Lbl_Insider.TabIndex = 9
        Me.Lbl_Insider.Text = "I:"
        '
        'Lbl_Info_News_RS
        '
        Me.Lbl_Info_News_RS.BackColor = System.Drawing.Color.Bisque
        Me.Lbl_Info_News_RS.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Lbl_Info_News_RS.ForeColor = System.Drawing.Color.Black
        Me.Lbl_Info_News_RS.Location = New System.Drawing.Point(211, 34)
        Me.Lbl_Info_News_RS.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Lbl_Info_News_RS.MaximumSize = New System.Drawing.Size(400, 120)
        Me.Lbl_Info_News_RS.MinimumSize = New System.Drawing.Size(46, 16)
        Me.Lbl_Info_News_RS.Name = "Lbl_Info_News_RS"
        Me.Lbl_Info_News_RS.Size = New System.Drawing.Size(260, 80)
        Me.Lbl_Info_News_RS.TabIndex = 12
        Me.Lbl_Info_News_RS.Text = "NewsRS"
        Me.Lbl_Info_News_RS.Visible = False
        '
        'Lbl_NoteU
        '
        Me.Lbl_NoteU.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Lbl_NoteU.AutoSize = True
        Me.Lbl_NoteU.BackColor = System.Drawing.Color.Transparent
        Me.Lbl_NoteU.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Lbl_NoteU.Location = New System.Drawing.Point(4, 735)
        Me.Lbl_NoteU.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Lbl_NoteU.MaximumSize = New System.Drawing.Size(163, 185)
        Me.Lbl_NoteU.Name = "Lbl_NoteU"
        Me.Lbl_NoteU.Size = New System.Drawing.Size(41, 15)
        Me.Lbl_NoteU.TabIndex = 8
        Me.Lbl_NoteU.Text = "Notes:"
        Me.ToolTip_CandleChart.SetToolTip(Me.Lbl_NoteU, "UserNote")
        Me.Lbl_NoteU.Visible = False
        '
        'Lbl_NoteS
        '
        Me.Lbl_NoteS.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Lbl_NoteS.AutoSize = True
        Me.Lbl_NoteS.BackColor = System.Drawing.Color.Transparent
        Me.Lbl_NoteS.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Lbl_NoteS.Location = New System.Drawing.Point(4, 701)
        Me.Lbl_NoteS.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Lbl_NoteS.MaximumSize = New System.Drawing.Size(163, 185)
        Me.Lbl_NoteS.Name = "Lbl_NoteS"
        Me.Lbl_NoteS.Size = New System.Drawing.Size(41, 15)
        Me.Lbl_NoteS.TabIndex = 3
        Me.Lbl_NoteS.Text = "Notes:"
        Me.ToolTip_CandleChart.SetToolTip(Me.Lbl_NoteS, "ServerNote")
        Me.Lbl_NoteS.Visible = False
        '
        'lblPriceTag
        '
        Me.lblPriceTag.AutoSize = True
        Me.lblPriceTag.BackColor = System.Drawing.Color.Bisque
        Me.lblPriceTag.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblPriceTag.ForeColor = System.Drawing.Color.Black
        Me.lblPriceTag.Location = New System.Drawing.Point(443, 128)
        Me.lblPriceTag.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblPriceTag.MaximumSize = New System.Drawing.Size(46, 16)
        Me.lblPriceTag.MinimumSize = New System.Drawing.Size(46, 16)
        Me.lblPriceTag.Name = "lblPriceTag"
        Me.lblPriceTag.Size = New System.Drawing.Size(46, 16)
        Me.lblPriceTag.TabIndex = 2
        Me.lblPriceTag.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblPriceTag.Visible = False
        '
        'PicBarInfo
        '
        Me.PicBarInfo.BackColor = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.PicBarInfo.Location = New System.Drawing.Point(27, 191)
        Me.PicBarInfo.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.PicBarInfo.Name = "PicBarInfo"
        Me.PicBarInfo.Size = New System.Drawing.Size(156, 107)
        Me.PicBarInfo.TabIndex = 1
        Me.PicBarInfo.TabStop = False
        Me.PicBarInfo.Visible = False
        '
        'Lbl_TradeReason
        '
        Me.Lbl_TradeReason.AutoSize = True
        Me.Lbl_TradeReason.BackColor = System.Drawing.Color.Transparent
        Me.Lbl_TradeReason.ForeColor = System.Drawing.Color.White
        Me.Lbl_TradeReason.Location = New System.Drawing.Point(6, 5)
        Me.Lbl_TradeReason.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Lbl_TradeReason.MaximumSize = New System.Drawing.Size(200, 30)
        Me.Lbl_TradeReason.Name = "Lbl_TradeReason"
        Me.Lbl_TradeReason.Size = New System.Drawing.Size(23, 15)
        Me.Lbl_TradeReason.TabIndex = 12
        Me.Lbl_TradeReason.Text = "TR:"
        Me.ToolTip_CandleChart.SetToolTip(Me.Lbl_TradeReason, "Trade Reason")
        Me.Lbl_TradeReason.Visible = False
        '
        'Btn_TradeChart
        '
        Me.Btn_TradeChart.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Btn_TradeChart.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Btn_TradeChart.Location = New System.Drawing.Point(611, 0)
        Me.Btn_TradeChart.Name = "Btn_TradeChart"
        Me.Btn_TradeChart.Size = New System.Drawing.Size(20, 20)
        Me.Btn_TradeChart.TabIndex = 9
        Me.Btn_TradeChart.Text = "T"
        Me.Btn_TradeChart.UseVisualStyleBackColor = False
        '
        'Lbl_L1Rcv_Chart
        '
        Me.Lbl_L1Rcv_Chart.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Lbl_L1Rcv_Chart.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Lbl_L1Rcv_Chart.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Lbl_L1Rcv_Chart.ForeColor = System.Drawing.Color.Black
        Me.Lbl_L1Rcv_Chart.Location = New System.Drawing.Point(661, 608)
        Me.Lbl_L1Rcv_Chart.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Lbl_L1Rcv_Chart.MaximumSize = New System.Drawing.Size(6, 6)
        Me.Lbl_L1Rcv_Chart.MinimumSize = New System.Drawing.Size(6, 6)
        Me.Lbl_L1Rcv_Chart.Name = "Lbl_L1Rcv_Chart"
        Me.Lbl_L1Rcv_Chart.Size = New System.Drawing.Size(6, 6)
        Me.Lbl_L1Rcv_Chart.TabIndex = 7
        Me.Lbl_L1Rcv_Chart.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'PicChartInfo
        '
        Me.PicChartInfo.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PicChartInfo.BackColor = System.Drawing.Color.FromArgb(CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.PicChartInfo.ContextMenuStrip = Me.MenuChart
        Me.PicChartInfo.Location = New System.Drawing.Point(0, 0)
        Me.PicChartInfo.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.PicChartInfo.Name = "PicChartInfo"
        Me.PicChartInfo.Size = New System.Drawing.Size(617, 20)
        Me.PicChartInfo.TabIndex = 4
        Me.PicChartInfo.TabStop = False
        '
        'txtSymbol
        '
        Me.txtSymbol.AllowDrop = True
        Me.txtSymbol.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtSymbol.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtSymbol.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtSymbol.Font = New System.Drawing.Font("Segoe UI", 8.25!)
        Me.txtSymbol.Location = New System.Drawing.Point(617, 2)
        Me.txtSymbol.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.txtSymbol.Name = "txtSymbol"
        Me.txtSymbol.Size = New System.Drawing.Size(50, 15)
        Me.txtSymbol.TabIndex = 1
        '
        'Btn_UpdatedEnable
        '
        Me.Btn_UpdatedEnable.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Btn_UpdatedEnable.BackColor = System.Drawing.Color.Brown
        Me.Btn_UpdatedEnable.FlatAppearance.BorderSize = 0
        Me.Btn_UpdatedEnable.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Btn_UpdatedEnable.Location = New System.Drawing.Point(638, 608)
        Me.Btn_UpdatedEnable.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.Btn_UpdatedEnable.Name = "Btn_UpdatedEnable"
        Me.Btn_UpdatedEnable.Size = New System.Drawing.Size(29, 6)
        Me.Btn_UpdatedEnable.TabIndex = 4
        Me.Btn_UpdatedEnable.Text = "U"
        Me.Btn_UpdatedEnable.UseVisualStyleBackColor = False
        '
        'lblTimeTag
        '
        Me.lblTimeTag.BackColor = System.Drawing.Color.Bisque
        Me.lblTimeTag.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblTimeTag.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblTimeTag.ForeColor = System.Drawing.Color.Black
        Me.lblTimeTag.Location = New System.Drawing.Point(325, 0)
        Me.lblTimeTag.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblTimeTag.MaximumSize = New System.Drawing.Size(200, 16)
        Me.lblTimeTag.MinimumSize = New System.Drawing.Size(90, 16)
        Me.lblTimeTag.Name = "lblTimeTag"
        Me.lblTimeTag.Size = New System.Drawing.Size(90, 16)
        Me.lblTimeTag.TabIndex = 5
        Me.lblTimeTag.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.lblTimeTag.Visible = False
        '
        'OpenFileDialog_Chart
        '
        Me.OpenFileDialog_Chart.FileName = "OpenFileDialog1"
        '
        'Cmb_BarSize
        '
        Me.Cmb_BarSize.Font = New System.Drawing.Font("Segoe UI", 8.25!)
        Me.Cmb_BarSize.FormattingEnabled = True
        Me.Cmb_BarSize.Items.AddRange(New Object() {"W", "D", "60m", "30m", "15m", "5m", "3m", "1m"})
        Me.Cmb_BarSize.Location = New System.Drawing.Point(14, 0)
        Me.Cmb_BarSize.Name = "Cmb_BarSize"
        Me.Cmb_BarSize.Size = New System.Drawing.Size(35, 21)
        Me.Cmb_BarSize.TabIndex = 8
        Me.Cmb_BarSize.Text = "D"
        Me.Cmb_BarSize.Visible = False
        '
        'CandleChart
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.Lbl_L1Rcv_Chart)
        Me.Controls.Add(Me.txtSymbol)
        Me.Controls.Add(Me.Cmb_BarSize)
        Me.Controls.Add(Me.Btn_UpdatedEnable)
        Me.Controls.Add(Me.HScrollChart)
        Me.Controls.Add(Me.lblTimeTag)
        Me.Controls.Add(Me.PicChartInfo)
        Me.Controls.Add(Me.SplitChart)
        Me.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.Name = "CandleChart"
        Me.Size = New System.Drawing.Size(667, 614)
        CType(Me.PicPrice, System.ComponentModel.ISupportInitialize).EndInit()
        Me.MenuChart.ResumeLayout(False)
        CType(Me.PicVolume, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitChart.Panel1.ResumeLayout(False)
        Me.SplitChart.Panel1.PerformLayout()
        Me.SplitChart.Panel2.ResumeLayout(False)
        Me.SplitChart.Panel2.PerformLayout()
        CType(Me.SplitChart, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitChart.ResumeLayout(False)
        Me.Grp_ChartSettings.ResumeLayout(False)
        Me.Tab_ChartSettings.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage1.PerformLayout()
        Me.Grp_Strategy.ResumeLayout(False)
        Me.Grp_Strategy.PerformLayout()
        Me.Panel_NewsContent.ResumeLayout(False)
        CType(Me.PicBarInfo, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PicChartInfo, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
