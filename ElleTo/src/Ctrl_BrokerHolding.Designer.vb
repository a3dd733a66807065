<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class Ctrl_BrokerHolding
    Inherits System.Windows.Forms.UserControl

    'UserControl overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()>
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
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Dim DataGridViewCellStyle8 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.dgvBrokerSum = New System.Windows.Forms.DataGridView()
        Me.ColBrokerNum = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn76 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn77 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn78 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn79 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColBought = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColBuyAvg = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColSold = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColSoldAvg = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Holding = New System.Windows.Forms.DataGridViewTextBoxColumn()
        CType(Me.dgvBrokerSum, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'dgvBrokerSum
        '
        Me.dgvBrokerSum.AllowUserToAddRows = False
        Me.dgvBrokerSum.AllowUserToDeleteRows = False
        Me.dgvBrokerSum.AllowUserToOrderColumns = True
        Me.dgvBrokerSum.AllowUserToResizeRows = False
        Me.dgvBrokerSum.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvBrokerSum.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.ColBrokerNum, Me.DataGridViewTextBoxColumn76, Me.DataGridViewTextBoxColumn77, Me.DataGridViewTextBoxColumn78, Me.DataGridViewTextBoxColumn79, Me.ColBought, Me.ColBuyAvg, Me.ColSold, Me.ColSoldAvg, Me.Holding})
        DataGridViewCellStyle8.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle8.BackColor = System.Drawing.SystemColors.MenuText
        DataGridViewCellStyle8.Font = New System.Drawing.Font("Segoe UI", 8.25!)
        DataGridViewCellStyle8.ForeColor = System.Drawing.SystemColors.ControlLightLight
        DataGridViewCellStyle8.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
        DataGridViewCellStyle8.SelectionForeColor = System.Drawing.Color.WhiteSmoke
        DataGridViewCellStyle8.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgvBrokerSum.DefaultCellStyle = DataGridViewCellStyle8
        Me.dgvBrokerSum.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgvBrokerSum.EditMode = System.Windows.Forms.DataGridViewEditMode.EditProgrammatically
        Me.dgvBrokerSum.GridColor = System.Drawing.Color.FromArgb(CType(CType(49, Byte), Integer), CType(CType(49, Byte), Integer), CType(CType(49, Byte), Integer))
        Me.dgvBrokerSum.Location = New System.Drawing.Point(0, 0)
        Me.dgvBrokerSum.MultiSelect = False
        Me.dgvBrokerSum.Name = "dgvBrokerSum"
        Me.dgvBrokerSum.RowHeadersVisible = False
        Me.dgvBrokerSum.RowTemplate.DefaultCellStyle.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dgvBrokerSum.RowTemplate.DefaultCellStyle.SelectionBackColor = System.Drawing.Color.Silver
        Me.dgvBrokerSum.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvBrokerSum.Size = New System.Drawing.Size(1169, 1070)
        Me.dgvBrokerSum.TabIndex = 6
        '
        'ColBrokerNum
        '
        Me.ColBrokerNum.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.DisplayedCells
        Me.ColBrokerNum.HeaderText = "Broker"
        Me.ColBrokerNum.Name = "ColBrokerNum"
        Me.ColBrokerNum.Width = 63
        '
        'DataGridViewTextBoxColumn76
        '
        Me.DataGridViewTextBoxColumn76.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.DisplayedCells
        Me.DataGridViewTextBoxColumn76.HeaderText = "Symbol"
        Me.DataGridViewTextBoxColumn76.Name = "DataGridViewTextBoxColumn76"
        Me.DataGridViewTextBoxColumn76.Width = 66
        '
        'DataGridViewTextBoxColumn77
        '
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.DataGridViewTextBoxColumn77.DefaultCellStyle = DataGridViewCellStyle1
        Me.DataGridViewTextBoxColumn77.HeaderText = "News"
        Me.DataGridViewTextBoxColumn77.Name = "DataGridViewTextBoxColumn77"
        Me.DataGridViewTextBoxColumn77.Width = 70
        '
        'DataGridViewTextBoxColumn78
        '
        Me.DataGridViewTextBoxColumn78.HeaderText = "H"
        Me.DataGridViewTextBoxColumn78.Name = "DataGridViewTextBoxColumn78"
        Me.DataGridViewTextBoxColumn78.Width = 20
        '
        'DataGridViewTextBoxColumn79
        '
        Me.DataGridViewTextBoxColumn79.HeaderText = "O"
        Me.DataGridViewTextBoxColumn79.Name = "DataGridViewTextBoxColumn79"
        Me.DataGridViewTextBoxColumn79.Width = 20
        '
        'ColBought
        '
        Me.ColBought.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.ColBought.HeaderText = "Bought"
        Me.ColBought.Name = "ColBought"
        Me.ColBought.Width = 70
        '
        'ColBuyAvg
        '
        Me.ColBuyAvg.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.ColBuyAvg.HeaderText = "BuyAvg"
        Me.ColBuyAvg.Name = "ColBuyAvg"
        Me.ColBuyAvg.Width = 85
        '
        'ColSold
        '
        Me.ColSold.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.ColSold.HeaderText = "Sold"
        Me.ColSold.Name = "ColSold"
        Me.ColSold.Width = 85
        '
        'ColSoldAvg
        '
        Me.ColSoldAvg.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.ColSoldAvg.HeaderText = "SoldAvg"
        Me.ColSoldAvg.Name = "ColSoldAvg"
        '
        'Holding
        '
        Me.Holding.HeaderText = "Holding"
        Me.Holding.Name = "Holding"
        '
        'CtrlBrokerHolding
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.dgvBrokerSum)
        Me.Name = "CtrlBrokerHolding"
        Me.Size = New System.Drawing.Size(1169, 1070)
        CType(Me.dgvBrokerSum, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents dgvBrokerSum As DataGridView
    Friend WithEvents ColBrokerNum As DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn76 As DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn77 As DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn78 As DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn79 As DataGridViewTextBoxColumn
    Friend WithEvents ColBought As DataGridViewTextBoxColumn
    Friend WithEvents ColBuyAvg As DataGridViewTextBoxColumn
    Friend WithEvents ColSold As DataGridViewTextBoxColumn
    Friend WithEvents ColSoldAvg As DataGridViewTextBoxColumn
    Friend WithEvents Holding As DataGridViewTextBoxColumn
End Class
