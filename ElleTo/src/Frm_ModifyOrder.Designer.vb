<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Frm_ModifyOrder
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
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
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.ChkCrossTrade = New System.Windows.Forms.CheckBox()
        Me.TxtOrderAction = New System.Windows.Forms.TextBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.TxtOrderStatus = New System.Windows.Forms.TextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.TxtQtyRemain = New System.Windows.Forms.TextBox()
        Me.TxtOrderID = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.TxtExchange = New System.Windows.Forms.TextBox()
        Me.LblSubmitTime = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.TxtOrderAccountName = New System.Windows.Forms.TextBox()
        Me.BtnModifySubmit = New System.Windows.Forms.Button()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.TxtOrderPrice = New System.Windows.Forms.TextBox()
        Me.TxtOrderSymbol = New System.Windows.Forms.TextBox()
        Me.CmbOrderGoodTill = New System.Windows.Forms.ComboBox()
        Me.TxtOrderShares = New System.Windows.Forms.TextBox()
        Me.CmbOrderType = New System.Windows.Forms.ComboBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.ChkCrossTrade)
        Me.GroupBox1.Controls.Add(Me.TxtOrderAction)
        Me.GroupBox1.Controls.Add(Me.Label9)
        Me.GroupBox1.Controls.Add(Me.Label8)
        Me.GroupBox1.Controls.Add(Me.TxtOrderStatus)
        Me.GroupBox1.Controls.Add(Me.Label7)
        Me.GroupBox1.Controls.Add(Me.TxtQtyRemain)
        Me.GroupBox1.Controls.Add(Me.TxtOrderID)
        Me.GroupBox1.Controls.Add(Me.Label6)
        Me.GroupBox1.Controls.Add(Me.Label5)
        Me.GroupBox1.Controls.Add(Me.TxtExchange)
        Me.GroupBox1.Controls.Add(Me.LblSubmitTime)
        Me.GroupBox1.Controls.Add(Me.Label4)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.TxtOrderAccountName)
        Me.GroupBox1.Controls.Add(Me.BtnModifySubmit)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Controls.Add(Me.TxtOrderPrice)
        Me.GroupBox1.Controls.Add(Me.TxtOrderSymbol)
        Me.GroupBox1.Controls.Add(Me.CmbOrderGoodTill)
        Me.GroupBox1.Controls.Add(Me.TxtOrderShares)
        Me.GroupBox1.Controls.Add(Me.CmbOrderType)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Location = New System.Drawing.Point(12, 12)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(322, 402)
        Me.GroupBox1.TabIndex = 26
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Modify Order"
        '
        'ChkCrossTrade
        '
        Me.ChkCrossTrade.AutoSize = True
        Me.ChkCrossTrade.Checked = True
        Me.ChkCrossTrade.CheckState = System.Windows.Forms.CheckState.Checked
        Me.ChkCrossTrade.Location = New System.Drawing.Point(118, 306)
        Me.ChkCrossTrade.Name = "ChkCrossTrade"
        Me.ChkCrossTrade.Size = New System.Drawing.Size(111, 17)
        Me.ChkCrossTrade.TabIndex = 41
        Me.ChkCrossTrade.Text = "CheckCrossTrade"
        Me.ChkCrossTrade.UseVisualStyleBackColor = True
        '
        'TxtOrderAction
        '
        Me.TxtOrderAction.Enabled = False
        Me.TxtOrderAction.Location = New System.Drawing.Point(119, 45)
        Me.TxtOrderAction.Name = "TxtOrderAction"
        Me.TxtOrderAction.Size = New System.Drawing.Size(81, 20)
        Me.TxtOrderAction.TabIndex = 39
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(47, 48)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(66, 13)
        Me.Label9.TabIndex = 40
        Me.Label9.Text = "OrderAction:"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(68, 112)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(40, 13)
        Me.Label8.TabIndex = 38
        Me.Label8.Text = "Status:"
        '
        'TxtOrderStatus
        '
        Me.TxtOrderStatus.Enabled = False
        Me.TxtOrderStatus.Location = New System.Drawing.Point(117, 109)
        Me.TxtOrderStatus.Name = "TxtOrderStatus"
        Me.TxtOrderStatus.Size = New System.Drawing.Size(81, 20)
        Me.TxtOrderStatus.TabIndex = 37
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(220, 183)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(82, 13)
        Me.Label7.TabIndex = 36
        Me.Label7.Text = "Remain Shares:"
        '
        'TxtQtyRemain
        '
        Me.TxtQtyRemain.Enabled = False
        Me.TxtQtyRemain.Location = New System.Drawing.Point(223, 199)
        Me.TxtQtyRemain.Name = "TxtQtyRemain"
        Me.TxtQtyRemain.Size = New System.Drawing.Size(81, 20)
        Me.TxtQtyRemain.TabIndex = 35
        Me.TxtQtyRemain.Text = "27000"
        '
        'TxtOrderID
        '
        Me.TxtOrderID.Enabled = False
        Me.TxtOrderID.Location = New System.Drawing.Point(118, 81)
        Me.TxtOrderID.Name = "TxtOrderID"
        Me.TxtOrderID.Size = New System.Drawing.Size(81, 20)
        Me.TxtOrderID.TabIndex = 34
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(69, 83)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(47, 13)
        Me.Label6.TabIndex = 33
        Me.Label6.Text = "OrderID:"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(54, 164)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(59, 13)
        Me.Label5.TabIndex = 32
        Me.Label5.Text = "ExChange:"
        '
        'TxtExchange
        '
        Me.TxtExchange.Enabled = False
        Me.TxtExchange.Location = New System.Drawing.Point(119, 161)
        Me.TxtExchange.Name = "TxtExchange"
        Me.TxtExchange.Size = New System.Drawing.Size(81, 20)
        Me.TxtExchange.TabIndex = 31
        '
        'LblSubmitTime
        '
        Me.LblSubmitTime.AutoSize = True
        Me.LblSubmitTime.Location = New System.Drawing.Point(44, 326)
        Me.LblSubmitTime.Name = "LblSubmitTime"
        Me.LblSubmitTime.Size = New System.Drawing.Size(68, 13)
        Me.LblSubmitTime.TabIndex = 30
        Me.LblSubmitTime.Text = "Submit Time:"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(77, 229)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(34, 13)
        Me.Label4.TabIndex = 29
        Me.Label4.Text = "Price:"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(63, 22)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(50, 13)
        Me.Label3.TabIndex = 28
        Me.Label3.Text = "Account:"
        '
        'TxtOrderAccountName
        '
        Me.TxtOrderAccountName.Enabled = False
        Me.TxtOrderAccountName.Location = New System.Drawing.Point(118, 19)
        Me.TxtOrderAccountName.Name = "TxtOrderAccountName"
        Me.TxtOrderAccountName.Size = New System.Drawing.Size(81, 20)
        Me.TxtOrderAccountName.TabIndex = 27
        '
        'BtnModifySubmit
        '
        Me.BtnModifySubmit.Location = New System.Drawing.Point(115, 348)
        Me.BtnModifySubmit.Name = "BtnModifySubmit"
        Me.BtnModifySubmit.Size = New System.Drawing.Size(85, 29)
        Me.BtnModifySubmit.TabIndex = 25
        Me.BtnModifySubmit.Text = "Submit"
        Me.BtnModifySubmit.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(68, 138)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(44, 13)
        Me.Label1.TabIndex = 20
        Me.Label1.Text = "Symbol:"
        '
        'TxtOrderPrice
        '
        Me.TxtOrderPrice.Location = New System.Drawing.Point(118, 226)
        Me.TxtOrderPrice.Name = "TxtOrderPrice"
        Me.TxtOrderPrice.Size = New System.Drawing.Size(81, 20)
        Me.TxtOrderPrice.TabIndex = 24
        Me.TxtOrderPrice.Text = "0.005"
        '
        'TxtOrderSymbol
        '
        Me.TxtOrderSymbol.Enabled = False
        Me.TxtOrderSymbol.Location = New System.Drawing.Point(118, 135)
        Me.TxtOrderSymbol.Name = "TxtOrderSymbol"
        Me.TxtOrderSymbol.Size = New System.Drawing.Size(81, 20)
        Me.TxtOrderSymbol.TabIndex = 18
        '
        'CmbOrderGoodTill
        '
        Me.CmbOrderGoodTill.FormattingEnabled = True
        Me.CmbOrderGoodTill.Items.AddRange(New Object() {"GTC", "DAY", "GTD"})
        Me.CmbOrderGoodTill.Location = New System.Drawing.Point(119, 279)
        Me.CmbOrderGoodTill.Name = "CmbOrderGoodTill"
        Me.CmbOrderGoodTill.Size = New System.Drawing.Size(80, 21)
        Me.CmbOrderGoodTill.TabIndex = 23
        Me.CmbOrderGoodTill.Text = "GTC"
        '
        'TxtOrderShares
        '
        Me.TxtOrderShares.Location = New System.Drawing.Point(118, 199)
        Me.TxtOrderShares.Name = "TxtOrderShares"
        Me.TxtOrderShares.Size = New System.Drawing.Size(81, 20)
        Me.TxtOrderShares.TabIndex = 19
        Me.TxtOrderShares.Text = "27000"
        '
        'CmbOrderType
        '
        Me.CmbOrderType.FormattingEnabled = True
        Me.CmbOrderType.Items.AddRange(New Object() {"Limit", "Market"})
        Me.CmbOrderType.Location = New System.Drawing.Point(119, 252)
        Me.CmbOrderType.Name = "CmbOrderType"
        Me.CmbOrderType.Size = New System.Drawing.Size(80, 21)
        Me.CmbOrderType.TabIndex = 22
        Me.CmbOrderType.Text = "Limit"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(68, 202)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(43, 13)
        Me.Label2.TabIndex = 21
        Me.Label2.Text = "Shares:"
        '
        'Frm_ModifyOrder
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(342, 426)
        Me.Controls.Add(Me.GroupBox1)
        Me.Name = "Frm_ModifyOrder"
        Me.Text = "ModifyOrder"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GroupBox1 As GroupBox
    Friend WithEvents TxtOrderID As TextBox
    Friend WithEvents Label6 As Label
    Friend WithEvents Label5 As Label
    Friend WithEvents TxtExchange As TextBox
    Friend WithEvents LblSubmitTime As Label
    Friend WithEvents Label4 As Label
    Friend WithEvents Label3 As Label
    Friend WithEvents TxtOrderAccountName As TextBox
    Friend WithEvents BtnModifySubmit As Button
    Friend WithEvents Label1 As Label
    Friend WithEvents TxtOrderPrice As TextBox
    Friend WithEvents TxtOrderSymbol As TextBox
    Friend WithEvents CmbOrderGoodTill As ComboBox
    Friend WithEvents TxtOrderShares As TextBox
    Friend WithEvents CmbOrderType As ComboBox
    Friend WithEvents Label2 As Label
    Friend WithEvents Label7 As Label
    Friend WithEvents TxtQtyRemain As TextBox
    Friend WithEvents Label8 As Label
    Friend WithEvents TxtOrderStatus As TextBox
    Friend WithEvents TxtOrderAction As TextBox
    Friend WithEvents Label9 As Label
    Friend WithEvents ChkCrossTrade As CheckBox
End Class
