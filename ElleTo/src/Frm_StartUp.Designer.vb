<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Frm_StartUp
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
        Me.lblSvrIP = New System.Windows.Forms.Label()
        Me.cmbSvrIP = New System.Windows.Forms.ComboBox()
        Me.lblAtomUsername = New System.Windows.Forms.Label()
        Me.txtAtomUsername = New System.Windows.Forms.TextBox()
        Me.lblAtomPassword = New System.Windows.Forms.Label()
        Me.txtAtomPassword = New System.Windows.Forms.TextBox()
        Me.lblDataDirectory = New System.Windows.Forms.Label()
        Me.txtDataDirectory = New System.Windows.Forms.TextBox()
        Me.lblChartIndexNum = New System.Windows.Forms.Label()
        Me.Txt_ChartIndexNum = New System.Windows.Forms.TextBox()
        Me.lblMultiChartNum = New System.Windows.Forms.Label()
        Me.Cmb_MultiChartNum = New System.Windows.Forms.ComboBox()
        Me.Chk_UseAutoIP = New System.Windows.Forms.CheckBox()
        Me.Chk_DnLoadSecList = New System.Windows.Forms.CheckBox()
        Me.Chk_ShowCompanyLogo = New System.Windows.Forms.CheckBox()
        Me.Chk_PlayStartUpMusic = New System.Windows.Forms.CheckBox()
        Me.Chk_ResetLayOut = New System.Windows.Forms.CheckBox()
        Me.Btn_LogIn = New System.Windows.Forms.Button()
        Me.lblLoadProgress = New System.Windows.Forms.Label()
        Me.ProgressBarStart = New System.Windows.Forms.ProgressBar()
        Me.SuspendLayout()
        '
        'lblSvrIP
        '
        Me.lblSvrIP.Location = New System.Drawing.Point(40, 40)
        Me.lblSvrIP.Name = "lblSvrIP"
        Me.lblSvrIP.Size = New System.Drawing.Size(120, 23)
        Me.lblSvrIP.Text = "Server IP"
        '
        'cmbSvrIP
        '
        Me.cmbSvrIP.Location = New System.Drawing.Point(170, 37)
        Me.cmbSvrIP.Name = "cmbSvrIP"
        Me.cmbSvrIP.Size = New System.Drawing.Size(200, 24)
        '
        'lblAtomUsername
        '
        Me.lblAtomUsername.Location = New System.Drawing.Point(40, 75)
        Me.lblAtomUsername.Name = "lblAtomUsername"
        Me.lblAtomUsername.Size = New System.Drawing.Size(120, 23)
        Me.lblAtomUsername.Text = "User Name"
        '
        'txtAtomUsername
        '
        Me.txtAtomUsername.Location = New System.Drawing.Point(170, 72)
        Me.txtAtomUsername.Name = "txtAtomUsername"
        Me.txtAtomUsername.Size = New System.Drawing.Size(200, 23)
        '
        'lblAtomPassword
        '
        Me.lblAtomPassword.Location = New System.Drawing.Point(40, 110)
        Me.lblAtomPassword.Name = "lblAtomPassword"
        Me.lblAtomPassword.Size = New System.Drawing.Size(120, 23)
        Me.lblAtomPassword.Text = "Password"
        '
        'txtAtomPassword
        '
        Me.txtAtomPassword.Location = New System.Drawing.Point(170, 107)
        Me.txtAtomPassword.Name = "txtAtomPassword"
        Me.txtAtomPassword.Size = New System.Drawing.Size(200, 23)
        Me.txtAtomPassword.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        '
        'lblDataDirectory
        '
        Me.lblDataDirectory.Location = New System.Drawing.Point(40, 145)
        Me.lblDataDirectory.Name = "lblDataDirectory"
        Me.lblDataDirectory.Size = New System.Drawing.Size(120, 23)
        Me.lblDataDirectory.Text = "Data Directory"
        '
        'txtDataDirectory
        '
        Me.txtDataDirectory.Location = New System.Drawing.Point(170, 142)
        Me.txtDataDirectory.Name = "txtDataDirectory"
        Me.txtDataDirectory.Size = New System.Drawing.Size(200, 23)
        Me.txtDataDirectory.ReadOnly = True
        '
        'lblChartIndexNum
        '
        Me.lblChartIndexNum.Location = New System.Drawing.Point(40, 180)
        Me.lblChartIndexNum.Name = "lblChartIndexNum"
        Me.lblChartIndexNum.Size = New System.Drawing.Size(120, 23)
        Me.lblChartIndexNum.Text = "Index Charts"
        '
        'Txt_ChartIndexNum
        '
        Me.Txt_ChartIndexNum.Location = New System.Drawing.Point(170, 177)
        Me.Txt_ChartIndexNum.Name = "Txt_ChartIndexNum"
        Me.Txt_ChartIndexNum.Size = New System.Drawing.Size(60, 23)
        '
        'lblMultiChartNum
        '
        Me.lblMultiChartNum.Location = New System.Drawing.Point(40, 215)
        Me.lblMultiChartNum.Name = "lblMultiChartNum"
        Me.lblMultiChartNum.Size = New System.Drawing.Size(120, 23)
        Me.lblMultiChartNum.Text = "Multi Charts"
        '
        'Cmb_MultiChartNum
        '
        Me.Cmb_MultiChartNum.Location = New System.Drawing.Point(170, 212)
        Me.Cmb_MultiChartNum.Name = "Cmb_MultiChartNum"
        Me.Cmb_MultiChartNum.Size = New System.Drawing.Size(60, 24)
        Me.Cmb_MultiChartNum.Items.AddRange(New Object() {"9", "20"})
        '
        'Chk_UseAutoIP
        '
        Me.Chk_UseAutoIP.Location = New System.Drawing.Point(420, 37)
        Me.Chk_UseAutoIP.Name = "Chk_UseAutoIP"
        Me.Chk_UseAutoIP.Size = New System.Drawing.Size(250, 24)
        Me.Chk_UseAutoIP.Text = "Use Auto IP"
        '
        'Chk_DnLoadSecList
        '
        Me.Chk_DnLoadSecList.Location = New System.Drawing.Point(420, 72)
        Me.Chk_DnLoadSecList.Name = "Chk_DnLoadSecList"
        Me.Chk_DnLoadSecList.Size = New System.Drawing.Size(250, 24)
        Me.Chk_DnLoadSecList.Text = "DownLoad Security List"
        '
        'Chk_ShowCompanyLogo
        '
        Me.Chk_ShowCompanyLogo.Location = New System.Drawing.Point(420, 107)
        Me.Chk_ShowCompanyLogo.Name = "Chk_ShowCompanyLogo"
        Me.Chk_ShowCompanyLogo.Size = New System.Drawing.Size(250, 24)
        Me.Chk_ShowCompanyLogo.Text = "Show Company Logo"
        '
        'Chk_PlayStartUpMusic
        '
        Me.Chk_PlayStartUpMusic.Location = New System.Drawing.Point(420, 142)
        Me.Chk_PlayStartUpMusic.Name = "Chk_PlayStartUpMusic"
        Me.Chk_PlayStartUpMusic.Size = New System.Drawing.Size(250, 24)
        Me.Chk_PlayStartUpMusic.Text = "Play Start-Up Music"
        '
        'Chk_ResetLayOut
        '
        Me.Chk_ResetLayOut.Location = New System.Drawing.Point(420, 177)
        Me.Chk_ResetLayOut.Name = "Chk_ResetLayOut"
        Me.Chk_ResetLayOut.Size = New System.Drawing.Size(250, 24)
        Me.Chk_ResetLayOut.Text = "Reset LayOut"
        '
        'Btn_LogIn
        '
        Me.Btn_LogIn.Location = New System.Drawing.Point(170, 260)
        Me.Btn_LogIn.Name = "Btn_LogIn"
        Me.Btn_LogIn.Size = New System.Drawing.Size(200, 32)
        Me.Btn_LogIn.Text = "LogIn"
        '
        'lblLoadProgress
        '
        Me.lblLoadProgress.Location = New System.Drawing.Point(40, 480)
        Me.lblLoadProgress.Name = "lblLoadProgress"
        Me.lblLoadProgress.Size = New System.Drawing.Size(700, 23)
        Me.lblLoadProgress.Text = ""
        '
        'ProgressBarStart
        '
        Me.ProgressBarStart.Location = New System.Drawing.Point(40, 510)
        Me.ProgressBarStart.Name = "ProgressBarStart"
        Me.ProgressBarStart.Size = New System.Drawing.Size(700, 23)
        '
        'Frm_StartUp
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(784, 561)
        Me.Controls.Add(Me.ProgressBarStart)
        Me.Controls.Add(Me.lblLoadProgress)
        Me.Controls.Add(Me.Btn_LogIn)
        Me.Controls.Add(Me.Chk_ResetLayOut)
        Me.Controls.Add(Me.Chk_PlayStartUpMusic)
        Me.Controls.Add(Me.Chk_ShowCompanyLogo)
        Me.Controls.Add(Me.Chk_DnLoadSecList)
        Me.Controls.Add(Me.Chk_UseAutoIP)
        Me.Controls.Add(Me.Cmb_MultiChartNum)
        Me.Controls.Add(Me.lblMultiChartNum)
        Me.Controls.Add(Me.Txt_ChartIndexNum)
        Me.Controls.Add(Me.lblChartIndexNum)
        Me.Controls.Add(Me.txtDataDirectory)
        Me.Controls.Add(Me.lblDataDirectory)
        Me.Controls.Add(Me.txtAtomPassword)
        Me.Controls.Add(Me.lblAtomPassword)
        Me.Controls.Add(Me.txtAtomUsername)
        Me.Controls.Add(Me.lblAtomUsername)
        Me.Controls.Add(Me.cmbSvrIP)
        Me.Controls.Add(Me.lblSvrIP)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.Name = "Frm_Startup"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "ElleTo"
        Me.TopMost = True
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents lblSvrIP As System.Windows.Forms.Label
    Friend WithEvents cmbSvrIP As System.Windows.Forms.ComboBox
    Friend WithEvents lblAtomUsername As System.Windows.Forms.Label
    Friend WithEvents txtAtomUsername As System.Windows.Forms.TextBox
    Friend WithEvents lblAtomPassword As System.Windows.Forms.Label
    Friend WithEvents txtAtomPassword As System.Windows.Forms.TextBox
    Friend WithEvents lblDataDirectory As System.Windows.Forms.Label
    Friend WithEvents txtDataDirectory As System.Windows.Forms.TextBox
    Friend WithEvents lblChartIndexNum As System.Windows.Forms.Label
    Friend WithEvents Txt_ChartIndexNum As System.Windows.Forms.TextBox
    Friend WithEvents lblMultiChartNum As System.Windows.Forms.Label
    Friend WithEvents Cmb_MultiChartNum As System.Windows.Forms.ComboBox
    Friend WithEvents Chk_UseAutoIP As System.Windows.Forms.CheckBox
    Friend WithEvents Chk_DnLoadSecList As System.Windows.Forms.CheckBox
    Friend WithEvents Chk_ShowCompanyLogo As System.Windows.Forms.CheckBox
    Friend WithEvents Chk_PlayStartUpMusic As System.Windows.Forms.CheckBox
    Friend WithEvents Chk_ResetLayOut As System.Windows.Forms.CheckBox
    Friend WithEvents Btn_LogIn As System.Windows.Forms.Button
    Friend WithEvents lblLoadProgress As System.Windows.Forms.Label
    Friend WithEvents ProgressBarStart As System.Windows.Forms.ProgressBar
End Class
