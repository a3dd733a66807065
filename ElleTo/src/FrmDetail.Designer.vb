<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmDetail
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
  <System.Diagnostics.DebuggerStepThrough()>
  Private Sub InitializeComponent()
    components = New ComponentModel.Container()
    CxtMenuHoldings = New ContextMenuStrip(components)
    ToolStripMenuBuy = New ToolStripMenuItem()
    ToolStripMenuSell = New ToolStripMenuItem()
    CxtMenuOrderStatus = New ContextMenuStrip(components)
    ToolStripMenuModify = New ToolStripMenuItem()
    ToolStripMenuCancel = New ToolStripMenuItem()
    CxtMenuProperties = New ContextMenuStrip(components)
    EditToolStripMenuItem = New ToolStripMenuItem()
    AddNewToolStripMenuItem = New ToolStripMenuItem()
    DeleteToolStripMenuItem = New ToolStripMenuItem()
    ToolTip_FrmDetail = New ToolTip(components)
    TimerTInfoTest = New Timer(components)
    CxtMenuHoldings.SuspendLayout()
    CxtMenuOrderStatus.SuspendLayout()
    CxtMenuProperties.SuspendLayout()
    SuspendLayout()
    ' 
    ' CxtMenuHoldings
    ' 
    CxtMenuHoldings.ImageScalingSize = New Size(32, 32)
    CxtMenuHoldings.Items.AddRange(New ToolStripItem() {ToolStripMenuBuy, ToolStripMenuSell})
    CxtMenuHoldings.Name = "ContextMenuProperties"
    CxtMenuHoldings.Size = New Size(95, 48)
    ' 
    ' ToolStripMenuBuy
    ' 
    ToolStripMenuBuy.Name = "ToolStripMenuBuy"
    ToolStripMenuBuy.Size = New Size(94, 22)
    ToolStripMenuBuy.Text = "Buy"
    ' 
    ' ToolStripMenuSell
    ' 
    ToolStripMenuSell.Name = "ToolStripMenuSell"
    ToolStripMenuSell.Size = New Size(94, 22)
    ToolStripMenuSell.Text = "Sell"
    ' 
    ' CxtMenuOrderStatus
    ' 
    CxtMenuOrderStatus.ImageScalingSize = New Size(32, 32)
    CxtMenuOrderStatus.Items.AddRange(New ToolStripItem() {ToolStripMenuModify, ToolStripMenuCancel})
    CxtMenuOrderStatus.Name = "ContextMenuProperties"
    CxtMenuOrderStatus.Size = New Size(113, 48)
    ' 
    ' ToolStripMenuModify
    ' 
    ToolStripMenuModify.Name = "ToolStripMenuModify"
    ToolStripMenuModify.Size = New Size(112, 22)
    ToolStripMenuModify.Text = "Modify"
    ' 
    ' ToolStripMenuCancel
    ' 
    ToolStripMenuCancel.Name = "ToolStripMenuCancel"
    ToolStripMenuCancel.Size = New Size(112, 22)
    ToolStripMenuCancel.Text = "Cancel"
    ' 
    ' CxtMenuProperties
    ' 
    CxtMenuProperties.ImageScalingSize = New Size(32, 32)
    CxtMenuProperties.Items.AddRange(New ToolStripItem() {EditToolStripMenuItem, AddNewToolStripMenuItem, DeleteToolStripMenuItem})
    CxtMenuProperties.Name = "ContextMenuProperties"
    CxtMenuProperties.Size = New Size(124, 70)
    ' 
    ' EditToolStripMenuItem
    ' 
    EditToolStripMenuItem.Name = "EditToolStripMenuItem"
    EditToolStripMenuItem.Size = New Size(123, 22)
    EditToolStripMenuItem.Text = "Edit"
    ' 
    ' AddNewToolStripMenuItem
    ' 
    AddNewToolStripMenuItem.Name = "AddNewToolStripMenuItem"
    AddNewToolStripMenuItem.Size = New Size(123, 22)
    AddNewToolStripMenuItem.Text = "Add New"
    ' 
    ' DeleteToolStripMenuItem
    ' 
    DeleteToolStripMenuItem.Name = "DeleteToolStripMenuItem"
    DeleteToolStripMenuItem.Size = New Size(123, 22)
    DeleteToolStripMenuItem.Text = "Delete"
    ' 
    ' ToolTip_FrmDetail
    ' 
    ToolTip_FrmDetail.AutomaticDelay = 300
    ToolTip_FrmDetail.ShowAlways = True
    ' 
    ' TimerTInfoTest
    ' 
    TimerTInfoTest.Interval = 500
    ' 
    ' FrmDetail
    ' 
    AutoScaleDimensions = New SizeF(96F, 96F)
    AutoScaleMode = AutoScaleMode.Dpi
    BackColor = Color.FromArgb(CByte(235), CByte(235), CByte(255))
    ClientSize = New Size(1032, 652)
    ControlBox = False
    Name = "FrmDetail"
    CxtMenuHoldings.ResumeLayout(False)
    CxtMenuOrderStatus.ResumeLayout(False)
    CxtMenuProperties.ResumeLayout(False)
    ResumeLayout(False)
  End Sub

  Friend WithEvents CxtMenuProperties As ContextMenuStrip
  Friend WithEvents EditToolStripMenuItem As ToolStripMenuItem
  Friend WithEvents AddNewToolStripMenuItem As ToolStripMenuItem
  Friend WithEvents DeleteToolStripMenuItem As ToolStripMenuItem
  Friend WithEvents CxtMenuHoldings As ContextMenuStrip
  Friend WithEvents ToolStripMenuBuy As ToolStripMenuItem
  Friend WithEvents ToolStripMenuSell As ToolStripMenuItem
  Friend WithEvents CxtMenuOrderStatus As ContextMenuStrip
  Friend WithEvents ToolStripMenuModify As ToolStripMenuItem
  Friend WithEvents ToolStripMenuCancel As ToolStripMenuItem
  Friend WithEvents ToolTip_FrmDetail As ToolTip
  Friend WithEvents TimerTInfoTest As Timer
End Class
