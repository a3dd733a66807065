<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class Ctrl_WatchListPanel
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
        Me.components = New System.ComponentModel.Container()
        Me.SplitContainer_SectorUser = New System.Windows.Forms.SplitContainer()
        Me.TreeView_SectorUser = New System.Windows.Forms.TreeView()
        Me.Cmb_WatchListSector = New System.Windows.Forms.ComboBox()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.Btn_AddToWatchList_OK = New System.Windows.Forms.Button()
        Me.Btn_AddToWatchList_Cancel = New System.Windows.Forms.Button()
        Me.Btn_ClosePanelWatchList = New System.Windows.Forms.Button()
        Me.Btn_ChangeParentWindow = New System.Windows.Forms.Button()
        Me.ContextMenu_TreeView = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.AddSectorToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AddSubSectorToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.RenameSectorToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DeleteSectorToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog()
        CType(Me.SplitContainer_SectorUser, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer_SectorUser.Panel1.SuspendLayout()
        Me.SplitContainer_SectorUser.Panel2.SuspendLayout()
        Me.SplitContainer_SectorUser.SuspendLayout()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.ContextMenu_TreeView.SuspendLayout()
        Me.SuspendLayout()
        '
        'SplitContainer_SectorUser
        '
        Me.SplitContainer_SectorUser.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer_SectorUser.Location = New System.Drawing.Point(0, 0)
        Me.SplitContainer_SectorUser.Name = "SplitContainer_SectorUser"
        '
        'SplitContainer_SectorUser.Panel1
        '
        Me.SplitContainer_SectorUser.Panel1.Controls.Add(Me.TreeView_SectorUser)
        Me.SplitContainer_SectorUser.Panel1.Controls.Add(Me.Cmb_WatchListSector)
        Me.SplitContainer_SectorUser.Panel1.Controls.Add(Me.TableLayoutPanel1)
        '
        'SplitContainer_SectorUser.Panel2
        '
        Me.SplitContainer_SectorUser.Panel2.Controls.Add(Me.Btn_ClosePanelWatchList)
        Me.SplitContainer_SectorUser.Panel2.Controls.Add(Me.Btn_ChangeParentWindow)
        Me.SplitContainer_SectorUser.Size = New System.Drawing.Size(1191, 924)
        Me.SplitContainer_SectorUser.SplitterDistance = 177
        Me.SplitContainer_SectorUser.TabIndex = 2
        '
        'TreeView_SectorUser
        '
        Me.TreeView_SectorUser.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TreeView_SectorUser.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.TreeView_SectorUser.DrawMode = System.Windows.Forms.TreeViewDrawMode.OwnerDrawAll
        Me.TreeView_SectorUser.ForeColor = System.Drawing.Color.Blue
        Me.TreeView_SectorUser.Location = New System.Drawing.Point(0, 20)
        Me.TreeView_SectorUser.Name = "TreeView_SectorUser"
        Me.TreeView_SectorUser.Size = New System.Drawing.Size(175, 854)
        Me.TreeView_SectorUser.TabIndex = 17
        '
        'Cmb_WatchListSector
        '
        Me.Cmb_WatchListSector.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Cmb_WatchListSector.FormattingEnabled = True
        Me.Cmb_WatchListSector.Items.AddRange(New Object() {"WatchList", "SectorUser", "SectorAtom", "ServerSector_CA", "ServerSector_US", "FromExtAtomFile"})
        Me.Cmb_WatchListSector.Location = New System.Drawing.Point(0, 0)
        Me.Cmb_WatchListSector.Name = "Cmb_WatchListSector"
        Me.Cmb_WatchListSector.Size = New System.Drawing.Size(174, 23)
        Me.Cmb_WatchListSector.TabIndex = 28
        Me.Cmb_WatchListSector.Text = "WatchList"
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TableLayoutPanel1.ColumnCount = 2
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.Btn_AddToWatchList_OK, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.Btn_AddToWatchList_Cancel, 1, 0)
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(5, 880)
        Me.TableLayoutPanel1.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 1
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(170, 33)
        Me.TableLayoutPanel1.TabIndex = 0
        '
        'Btn_AddToWatchList_OK
        '
        Me.Btn_AddToWatchList_OK.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.Btn_AddToWatchList_OK.Location = New System.Drawing.Point(19, 3)
        Me.Btn_AddToWatchList_OK.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.Btn_AddToWatchList_OK.Name = "Btn_AddToWatchList_OK"
        Me.Btn_AddToWatchList_OK.Size = New System.Drawing.Size(47, 27)
        Me.Btn_AddToWatchList_OK.TabIndex = 0
        Me.Btn_AddToWatchList_OK.Text = "OK"
        '
        'Btn_AddToWatchList_Cancel
        '
        Me.Btn_AddToWatchList_Cancel.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.Btn_AddToWatchList_Cancel.Location = New System.Drawing.Point(99, 3)
        Me.Btn_AddToWatchList_Cancel.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.Btn_AddToWatchList_Cancel.Name = "Btn_AddToWatchList_Cancel"
        Me.Btn_AddToWatchList_Cancel.Size = New System.Drawing.Size(57, 27)
        Me.Btn_AddToWatchList_Cancel.TabIndex = 1
        Me.Btn_AddToWatchList_Cancel.Text = "Cancel"
        '
        'Btn_ClosePanelWatchList
        '
        Me.Btn_ClosePanelWatchList.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Btn_ClosePanelWatchList.Location = New System.Drawing.Point(986, 0)
        Me.Btn_ClosePanelWatchList.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.Btn_ClosePanelWatchList.Name = "Btn_ClosePanelWatchList"
        Me.Btn_ClosePanelWatchList.Size = New System.Drawing.Size(24, 23)
        Me.Btn_ClosePanelWatchList.TabIndex = 26
        Me.Btn_ClosePanelWatchList.Text = "X"
        Me.Btn_ClosePanelWatchList.UseVisualStyleBackColor = True
        '
        'Btn_ChangeParentWindow
        '
        Me.Btn_ChangeParentWindow.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Btn_ChangeParentWindow.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Btn_ChangeParentWindow.Location = New System.Drawing.Point(962, 0)
        Me.Btn_ChangeParentWindow.Name = "Btn_ChangeParentWindow"
        Me.Btn_ChangeParentWindow.Size = New System.Drawing.Size(24, 23)
        Me.Btn_ChangeParentWindow.TabIndex = 0
        Me.Btn_ChangeParentWindow.Tag = "S"
        Me.Btn_ChangeParentWindow.UseVisualStyleBackColor = True
        '
        'ContextMenu_TreeView
        '
        Me.ContextMenu_TreeView.ImageScalingSize = New System.Drawing.Size(32, 32)
        Me.ContextMenu_TreeView.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.AddSectorToolStripMenuItem, Me.AddSubSectorToolStripMenuItem, Me.RenameSectorToolStripMenuItem, Me.DeleteSectorToolStripMenuItem})
        Me.ContextMenu_TreeView.Name = "ContextMenu_TreeView"
        Me.ContextMenu_TreeView.Size = New System.Drawing.Size(151, 92)
        '
        'AddSectorToolStripMenuItem
        '
        Me.AddSectorToolStripMenuItem.Name = "AddSectorToolStripMenuItem"
        Me.AddSectorToolStripMenuItem.Size = New System.Drawing.Size(150, 22)
        Me.AddSectorToolStripMenuItem.Text = "AddSector"
        '
        'AddSubSectorToolStripMenuItem
        '
        Me.AddSubSectorToolStripMenuItem.Name = "AddSubSectorToolStripMenuItem"
        Me.AddSubSectorToolStripMenuItem.Size = New System.Drawing.Size(150, 22)
        Me.AddSubSectorToolStripMenuItem.Text = "AddSubSector"
        '
        'RenameSectorToolStripMenuItem
        '
        Me.RenameSectorToolStripMenuItem.Name = "RenameSectorToolStripMenuItem"
        Me.RenameSectorToolStripMenuItem.Size = New System.Drawing.Size(150, 22)
        Me.RenameSectorToolStripMenuItem.Text = "RenameSector"
        '
        'DeleteSectorToolStripMenuItem
        '
        Me.DeleteSectorToolStripMenuItem.Name = "DeleteSectorToolStripMenuItem"
        Me.DeleteSectorToolStripMenuItem.Size = New System.Drawing.Size(150, 22)
        Me.DeleteSectorToolStripMenuItem.Text = "DeleteSector"
        '
        'OpenFileDialog1
        '
        Me.OpenFileDialog1.FileName = "OpenFileDialog1"
        '
        'Ctrl_WatchListPanel
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.SplitContainer_SectorUser)
        Me.Name = "Ctrl_WatchListPanel"
        Me.Size = New System.Drawing.Size(1191, 924)
        Me.SplitContainer_SectorUser.Panel1.ResumeLayout(False)
        Me.SplitContainer_SectorUser.Panel2.ResumeLayout(False)
        CType(Me.SplitContainer_SectorUser, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer_SectorUser.ResumeLayout(False)
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.ContextMenu_TreeView.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents SplitContainer_SectorUser As SplitContainer
    Friend WithEvents TreeView_SectorUser As TreeView
    Friend WithEvents Cmb_WatchListSector As ComboBox
    Friend WithEvents ContextMenu_TreeView As ContextMenuStrip
    Friend WithEvents AddSectorToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents AddSubSectorToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents RenameSectorToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents DeleteSectorToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents OpenFileDialog1 As OpenFileDialog
    Friend WithEvents Btn_ChangeParentWindow As Button
    Friend WithEvents TableLayoutPanel1 As TableLayoutPanel
    Friend WithEvents Btn_AddToWatchList_OK As Button
    Friend WithEvents Btn_AddToWatchList_Cancel As Button
    Friend WithEvents Btn_ClosePanelWatchList As Button
End Class
