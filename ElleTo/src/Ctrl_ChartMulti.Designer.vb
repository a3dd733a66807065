<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Ctrl_ChartMulti
    Inherits System.Windows.Forms.UserControl

    'UserControl overrides dispose to clean up the component list.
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

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Ctrl_ChartMulti))
        Me.CmbBarSize = New System.Windows.Forms.ComboBox()
        Me.Dgv_TestTD = New System.Windows.Forms.DataGridView()
        Me.Column1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.btnPrePage = New System.Windows.Forms.Button()
        Me.btnNextPage = New System.Windows.Forms.Button()
        Me.CmbChartMulti = New System.Windows.Forms.ComboBox()
        Me.BtnChangeParentWindow_ChartMulti = New System.Windows.Forms.Button()
        Me.Chk_AutoUpdate = New System.Windows.Forms.CheckBox()
        Me.Timer_UpdateListCharts = New System.Windows.Forms.Timer(Me.components)
        Me.Timer_UpdateChartListSymbols = New System.Windows.Forms.Timer(Me.components)
        Me.Btn_Test = New System.Windows.Forms.Button()
        Me.Btn_CloseChartMulti = New System.Windows.Forms.Button()
        Me.Chk_ChartMultiUpdatable = New System.Windows.Forms.CheckBox()
        Me.Btn_ApplyChartMultiUpdatable = New System.Windows.Forms.Button()
        Me.Cmb_TimeSpan_MultiChart = New System.Windows.Forms.ComboBox()
        Me.Label1 = New System.Windows.Forms.Label()
        CType(Me.Dgv_TestTD, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'CmbBarSize
        '
        Me.CmbBarSize.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbBarSize.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmbBarSize.FormattingEnabled = True
        Me.CmbBarSize.Location = New System.Drawing.Point(206, 1)
        Me.CmbBarSize.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.CmbBarSize.Name = "CmbBarSize"
        Me.CmbBarSize.Size = New System.Drawing.Size(60, 21)
        Me.CmbBarSize.TabIndex = 20
        '
        'Dgv_TestTD
        '
        Me.Dgv_TestTD.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.Dgv_TestTD.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Column1, Me.Column2})
        Me.Dgv_TestTD.Location = New System.Drawing.Point(123, 85)
        Me.Dgv_TestTD.Name = "Dgv_TestTD"
        Me.Dgv_TestTD.RowHeadersVisible = False
        Me.Dgv_TestTD.Size = New System.Drawing.Size(658, 430)
        Me.Dgv_TestTD.TabIndex = 0
        Me.Dgv_TestTD.Tag = "Dgv_TestTD"
        Me.Dgv_TestTD.Visible = False
        '
        'Column1
        '
        Me.Column1.HeaderText = "Symbol"
        Me.Column1.Name = "Column1"
        '
        'Column2
        '
        Me.Column2.HeaderText = "Last"
        Me.Column2.Name = "Column2"
        '
        'btnPrePage
        '
        Me.btnPrePage.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnPrePage.Location = New System.Drawing.Point(274, -1)
        Me.btnPrePage.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.btnPrePage.Name = "btnPrePage"
        Me.btnPrePage.Size = New System.Drawing.Size(24, 18)
        Me.btnPrePage.TabIndex = 18
        Me.btnPrePage.Text = "<"
        Me.btnPrePage.UseVisualStyleBackColor = True
        '
        'btnNextPage
        '
        Me.btnNextPage.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnNextPage.Location = New System.Drawing.Point(297, -1)
        Me.btnNextPage.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.btnNextPage.Name = "btnNextPage"
        Me.btnNextPage.Size = New System.Drawing.Size(23, 19)
        Me.btnNextPage.TabIndex = 17
        Me.btnNextPage.Text = ">"
        Me.btnNextPage.UseVisualStyleBackColor = True
        '
        'CmbChartMulti
        '
        Me.CmbChartMulti.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmbChartMulti.FormattingEnabled = True
        Me.CmbChartMulti.Items.AddRange(New Object() {"None", "TopGainer_US", "TopActive_US", "TopLoser_US", "TopGainerAfterHr_US", "TopLoserAfterHr_US", "InsiderBuy_US", "InsiderSell_US", "TopGainer_CA", "TopActive_CA", "TopLoser_CA", "InsiderBuy_CA", "InsiderSell_CA", "Alert_Pattern", "Alert_Vol", "Alert_Mix", "HotSector", "SecSearch", "Test_WithTD", "WatchListOrSector"})
        Me.CmbChartMulti.Location = New System.Drawing.Point(4, 1)
        Me.CmbChartMulti.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.CmbChartMulti.Name = "CmbChartMulti"
        Me.CmbChartMulti.Size = New System.Drawing.Size(194, 21)
        Me.CmbChartMulti.TabIndex = 16
        '
        'BtnChangeParentWindow_ChartMulti
        '
        Me.BtnChangeParentWindow_ChartMulti.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.BtnChangeParentWindow_ChartMulti.BackgroundImage = CType(resources.GetObject("BtnChangeParentWindow_ChartMulti.BackgroundImage"), System.Drawing.Image)
        Me.BtnChangeParentWindow_ChartMulti.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.BtnChangeParentWindow_ChartMulti.Location = New System.Drawing.Point(970, -1)
        Me.BtnChangeParentWindow_ChartMulti.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.BtnChangeParentWindow_ChartMulti.Name = "BtnChangeParentWindow_ChartMulti"
        Me.BtnChangeParentWindow_ChartMulti.Size = New System.Drawing.Size(26, 21)
        Me.BtnChangeParentWindow_ChartMulti.TabIndex = 21
        Me.BtnChangeParentWindow_ChartMulti.Tag = "S"
        Me.BtnChangeParentWindow_ChartMulti.UseVisualStyleBackColor = True
        '
        'Chk_AutoUpdate
        '
        Me.Chk_AutoUpdate.AutoSize = True
        Me.Chk_AutoUpdate.Location = New System.Drawing.Point(327, -1)
        Me.Chk_AutoUpdate.Name = "Chk_AutoUpdate"
        Me.Chk_AutoUpdate.Size = New System.Drawing.Size(132, 19)
        Me.Chk_AutoUpdate.TabIndex = 23
        Me.Chk_AutoUpdate.Text = "UpdateWithList(60s)"
        Me.Chk_AutoUpdate.UseVisualStyleBackColor = True
        '
        'Timer_UpdateListCharts
        '
        Me.Timer_UpdateListCharts.Interval = 20
        '
        'Timer_UpdateChartListSymbols
        '
        Me.Timer_UpdateChartListSymbols.Interval = 60000
        '
        'Btn_Test
        '
        Me.Btn_Test.Location = New System.Drawing.Point(660, -1)
        Me.Btn_Test.Name = "Btn_Test"
        Me.Btn_Test.Size = New System.Drawing.Size(81, 20)
        Me.Btn_Test.TabIndex = 24
        Me.Btn_Test.Text = "TestWithTD"
        Me.Btn_Test.UseVisualStyleBackColor = True
        Me.Btn_Test.Visible = False
        '
        'Btn_CloseChartMulti
        '
        Me.Btn_CloseChartMulti.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Btn_CloseChartMulti.Location = New System.Drawing.Point(995, -1)
        Me.Btn_CloseChartMulti.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.Btn_CloseChartMulti.Name = "Btn_CloseChartMulti"
        Me.Btn_CloseChartMulti.Size = New System.Drawing.Size(24, 21)
        Me.Btn_CloseChartMulti.TabIndex = 25
        Me.Btn_CloseChartMulti.Text = "X"
        Me.Btn_CloseChartMulti.UseVisualStyleBackColor = True
        '
        'Chk_ChartMultiUpdatable
        '
        Me.Chk_ChartMultiUpdatable.AutoSize = True
        Me.Chk_ChartMultiUpdatable.Location = New System.Drawing.Point(500, -2)
        Me.Chk_ChartMultiUpdatable.Name = "Chk_ChartMultiUpdatable"
        Me.Chk_ChartMultiUpdatable.Size = New System.Drawing.Size(72, 19)
        Me.Chk_ChartMultiUpdatable.TabIndex = 26
        Me.Chk_ChartMultiUpdatable.Text = "Realtime"
        Me.Chk_ChartMultiUpdatable.UseVisualStyleBackColor = True
        '
        'Btn_ApplyChartMultiUpdatable
        '
        Me.Btn_ApplyChartMultiUpdatable.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Btn_ApplyChartMultiUpdatable.Location = New System.Drawing.Point(579, -1)
        Me.Btn_ApplyChartMultiUpdatable.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.Btn_ApplyChartMultiUpdatable.Name = "Btn_ApplyChartMultiUpdatable"
        Me.Btn_ApplyChartMultiUpdatable.Size = New System.Drawing.Size(53, 20)
        Me.Btn_ApplyChartMultiUpdatable.TabIndex = 27
        Me.Btn_ApplyChartMultiUpdatable.Text = "Apply"
        Me.Btn_ApplyChartMultiUpdatable.UseVisualStyleBackColor = True
        '
        'Cmb_TimeSpan_MultiChart
        '
        Me.Cmb_TimeSpan_MultiChart.Font = New System.Drawing.Font("Segoe UI", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Cmb_TimeSpan_MultiChart.FormattingEnabled = True
        Me.Cmb_TimeSpan_MultiChart.Items.AddRange(New Object() {"0.1", "0.15", "0.2", "0.25", "0.3", "0.35", "0.4", "0.45", "0.5"})
        Me.Cmb_TimeSpan_MultiChart.Location = New System.Drawing.Point(900, 0)
        Me.Cmb_TimeSpan_MultiChart.Name = "Cmb_TimeSpan_MultiChart"
        Me.Cmb_TimeSpan_MultiChart.Size = New System.Drawing.Size(39, 20)
        Me.Cmb_TimeSpan_MultiChart.TabIndex = 28
        Me.Cmb_TimeSpan_MultiChart.Text = "0.1"
        Me.Cmb_TimeSpan_MultiChart.Visible = False
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(747, 3)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(137, 15)
        Me.Label1.TabIndex = 29
        Me.Label1.Text = "图形数据间隔时间(s)："
        Me.Label1.Visible = False
        '
        'Ctrl_ChartMulti
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.Dgv_TestTD)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Cmb_TimeSpan_MultiChart)
        Me.Controls.Add(Me.Btn_ApplyChartMultiUpdatable)
        Me.Controls.Add(Me.Chk_ChartMultiUpdatable)
        Me.Controls.Add(Me.Btn_CloseChartMulti)
        Me.Controls.Add(Me.Btn_Test)
        Me.Controls.Add(Me.Chk_AutoUpdate)
        Me.Controls.Add(Me.BtnChangeParentWindow_ChartMulti)
        Me.Controls.Add(Me.CmbBarSize)
        Me.Controls.Add(Me.btnPrePage)
        Me.Controls.Add(Me.btnNextPage)
        Me.Controls.Add(Me.CmbChartMulti)
        Me.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.Name = "Ctrl_ChartMulti"
        Me.Size = New System.Drawing.Size(1023, 856)
        CType(Me.Dgv_TestTD, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents CmbBarSize As ComboBox
    Friend WithEvents btnPrePage As Button
    Friend WithEvents btnNextPage As Button
    Friend WithEvents CmbChartMulti As ComboBox
    Friend WithEvents BtnChangeParentWindow_ChartMulti As Button
    Friend WithEvents Chk_AutoUpdate As CheckBox
    Friend WithEvents Dgv_TestTD As DataGridView
    Friend WithEvents Column1 As DataGridViewTextBoxColumn
    Friend WithEvents Column2 As DataGridViewTextBoxColumn
    Friend WithEvents Timer_UpdateListCharts As Timer
    Friend WithEvents Timer_UpdateChartListSymbols As Timer
    Friend WithEvents Btn_Test As Button
    Friend WithEvents Btn_CloseChartMulti As Button
    Friend WithEvents Chk_ChartMultiUpdatable As CheckBox
    Friend WithEvents Btn_ApplyChartMultiUpdatable As Button
    Friend WithEvents Cmb_TimeSpan_MultiChart As ComboBox
    Friend WithEvents Label1 As Label
End Class
