<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmIndex
    Inherits System.Windows.Forms.Form

    'Form 覆寫 Dispose 以清除元件清單。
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

    '為 Windows Form 設計工具的必要項
    Private components As System.ComponentModel.IContainer

    '注意: 以下為 Windows Form 設計工具所需的程序
    '可以使用 Windows Form 設計工具進行修改。
    '請不要使用程式碼編輯器進行修改。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.dgvCATopGain = New System.Windows.Forms.DataGridView()
        Me.ColSymbol = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColNews = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColLastPrice = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColChg = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColPctChg = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColVolume = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colSectorServer = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colSectorUser = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColNote = New System.Windows.Forms.DataGridViewTextBoxColumn()
        CType(Me.dgvCATopGain, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'dgvCATopGain
        '
        Me.dgvCATopGain.AllowUserToAddRows = False
        Me.dgvCATopGain.AllowUserToDeleteRows = False
        Me.dgvCATopGain.AllowUserToResizeRows = False
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle4.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle4.Font = New System.Drawing.Font("SimSun", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle4.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle4.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle4.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle4.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvCATopGain.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle4
        Me.dgvCATopGain.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvCATopGain.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.ColSymbol, Me.ColNews, Me.ColLastPrice, Me.ColChg, Me.ColPctChg, Me.ColVolume, Me.colSectorServer, Me.colSectorUser, Me.ColNote})
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle5.BackColor = System.Drawing.SystemColors.MenuText
        DataGridViewCellStyle5.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle5.ForeColor = System.Drawing.SystemColors.ControlLightLight
        DataGridViewCellStyle5.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(32, Byte), Integer), CType(CType(32, Byte), Integer), CType(CType(32, Byte), Integer))
        DataGridViewCellStyle5.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle5.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgvCATopGain.DefaultCellStyle = DataGridViewCellStyle5
        Me.dgvCATopGain.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgvCATopGain.EditMode = System.Windows.Forms.DataGridViewEditMode.EditProgrammatically
        Me.dgvCATopGain.GridColor = System.Drawing.Color.FromArgb(CType(CType(49, Byte), Integer), CType(CType(49, Byte), Integer), CType(CType(49, Byte), Integer))
        Me.dgvCATopGain.Location = New System.Drawing.Point(0, 0)
        Me.dgvCATopGain.MultiSelect = False
        Me.dgvCATopGain.Name = "dgvCATopGain"
        Me.dgvCATopGain.RowHeadersVisible = False
        Me.dgvCATopGain.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvCATopGain.Size = New System.Drawing.Size(643, 196)
        Me.dgvCATopGain.TabIndex = 2
        '
        'ColSymbol
        '
        Me.ColSymbol.HeaderText = "Symbol"
        Me.ColSymbol.Name = "ColSymbol"
        Me.ColSymbol.Width = 70
        '
        'ColNews
        '
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.ColNews.DefaultCellStyle = DataGridViewCellStyle1
        Me.ColNews.HeaderText = "News"
        Me.ColNews.Name = "ColNews"
        Me.ColNews.Width = 40
        '
        'ColLastPrice
        '
        Me.ColLastPrice.HeaderText = "Last"
        Me.ColLastPrice.Name = "ColLastPrice"
        Me.ColLastPrice.Width = 50
        '
        'ColChg
        '
        Me.ColChg.HeaderText = "Chg"
        Me.ColChg.Name = "ColChg"
        Me.ColChg.Width = 45
        '
        'ColPctChg
        '
        Me.ColPctChg.HeaderText = "Chg%"
        Me.ColPctChg.Name = "ColPctChg"
        Me.ColPctChg.Width = 50
        '
        'ColVolume
        '
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.ColVolume.DefaultCellStyle = DataGridViewCellStyle2
        Me.ColVolume.HeaderText = "Volume(k)"
        Me.ColVolume.Name = "ColVolume"
        Me.ColVolume.Width = 55
        '
        'colSectorServer
        '
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.colSectorServer.DefaultCellStyle = DataGridViewCellStyle3
        Me.colSectorServer.HeaderText = "SectorS"
        Me.colSectorServer.Name = "colSectorServer"
        Me.colSectorServer.Width = 120
        '
        'colSectorUser
        '
        DataGridViewCellStyle7.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.colSectorUser.DefaultCellStyle = DataGridViewCellStyle7
        Me.colSectorUser.HeaderText = "SectorU"
        Me.colSectorUser.Name = "colSectorUser"
        Me.colSectorUser.Width = 20
        '
        'ColNote
        '
        Me.ColNote.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.ColNote.DefaultCellStyle = DataGridViewCellStyle6
        Me.ColNote.HeaderText = "Note"
        Me.ColNote.Name = "ColNote"
        '
        'FrmIndex
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(643, 196)
        Me.Controls.Add(Me.dgvCATopGain)
        Me.Name = "FrmIndex"
        Me.Text = "Index"
        CType(Me.dgvCATopGain, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents dgvCATopGain As DataGridView
    Friend WithEvents ColSymbol As DataGridViewTextBoxColumn
    Friend WithEvents ColNews As DataGridViewTextBoxColumn
    Friend WithEvents ColLastPrice As DataGridViewTextBoxColumn
    Friend WithEvents ColChg As DataGridViewTextBoxColumn
    Friend WithEvents ColPctChg As DataGridViewTextBoxColumn
    Friend WithEvents ColVolume As DataGridViewTextBoxColumn
    Friend WithEvents colSectorServer As DataGridViewTextBoxColumn
    Friend WithEvents colSectorUser As DataGridViewTextBoxColumn
    Friend WithEvents ColNote As DataGridViewTextBoxColumn
End Class
