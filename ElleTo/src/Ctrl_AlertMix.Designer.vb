<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class Ctrl_AlertMix
    Inherits System.Windows.Forms.UserControl

    'UserControl remplace la méthode Dispose pour nettoyer la liste des composants.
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

    'Requise par le Concepteur Windows Form
    Private components As System.ComponentModel.IContainer

    'REMARQUE : la procédure suivante est requise par le Concepteur Windows Form
    'Elle peut être modifiée à l'aide du Concepteur Windows Form.  
    'Ne la modifiez pas à l'aide de l'éditeur de code.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Dim resources As ComponentModel.ComponentResourceManager = New ComponentModel.ComponentResourceManager(GetType(Ctrl_AlertMix))
        Btn_SettingAlertMix = New Button()
        Panel_AlertMix_Settings = New Panel()
        Grp_AlertMixSetting_CA = New GroupBox()
        Chk_WatchListUser_CA = New CheckBox()
        Chk_WatchListSystem_CA = New CheckBox()
        Chk_OnlyWatchListMixAlert_CA = New CheckBox()
        Chk_MixAlert_PreMktVol_CA = New CheckBox()
        Chk_MixAlert_Pattern_CA = New CheckBox()
        Chk_MixAlert_Vol_CA = New CheckBox()
        Chk_MixAlert_News_CA = New CheckBox()
        Chk_MixAlert_TopLoss_CA = New CheckBox()
        Chk_MixAlert_TopGain_CA = New CheckBox()
        Chk_MixAlert_TopActive_CA = New CheckBox()
        Grp_AlertMixSetting_US = New GroupBox()
        Chk_WatchListUser_US = New CheckBox()
        Chk_OnlyWatchListMixAlert_US = New CheckBox()
        Chk_WatchListSystem_US = New CheckBox()
        Chk_MixAlert_PreMktVol_US = New CheckBox()
        Chk_MixAlert_Pattern_US = New CheckBox()
        Chk_MixAlert_Vol_US = New CheckBox()
        Chk_MixAlert_News_US = New CheckBox()
        Chk_MixAlert_TopGain_US = New CheckBox()
        Chk_MixAlert_TopActive_US = New CheckBox()
        Chk_MixAlert_TopLoss_US = New CheckBox()
        Btn_ExitSetting = New Button()
        Btn_Apply = New Button()
        Chk_MixAlert_MyAlert = New CheckBox()
        Button1 = New Button()
        Panel_AlertMix_Settings.SuspendLayout()
        Grp_AlertMixSetting_CA.SuspendLayout()
        Grp_AlertMixSetting_US.SuspendLayout()
        SuspendLayout()
        ' 
        ' Btn_SettingAlertMix
        ' 
        Btn_SettingAlertMix.Anchor = AnchorStyles.Top Or AnchorStyles.Right
        Btn_SettingAlertMix.BackgroundImage = CType(resources.GetObject("Btn_SettingAlertMix.BackgroundImage"), Image)
        Btn_SettingAlertMix.BackgroundImageLayout = ImageLayout.Zoom
        Btn_SettingAlertMix.Location = New Point(802, 3)
        Btn_SettingAlertMix.Margin = New Padding(4, 3, 4, 3)
        Btn_SettingAlertMix.Name = "Btn_SettingAlertMix"
        Btn_SettingAlertMix.Size = New Size(29, 24)
        Btn_SettingAlertMix.TabIndex = 138
        Btn_SettingAlertMix.UseVisualStyleBackColor = True
        ' 
        ' Panel_AlertMix_Settings
        ' 
        Panel_AlertMix_Settings.BackColor = Color.FromArgb(CByte(255), CByte(224), CByte(192))
        Panel_AlertMix_Settings.Controls.Add(Grp_AlertMixSetting_CA)
        Panel_AlertMix_Settings.Controls.Add(Grp_AlertMixSetting_US)
        Panel_AlertMix_Settings.Controls.Add(Btn_ExitSetting)
        Panel_AlertMix_Settings.Controls.Add(Btn_Apply)
        Panel_AlertMix_Settings.Controls.Add(Chk_MixAlert_MyAlert)
        Panel_AlertMix_Settings.Location = New Point(21, 28)
        Panel_AlertMix_Settings.Name = "Panel_AlertMix_Settings"
        Panel_AlertMix_Settings.Size = New Size(333, 388)
        Panel_AlertMix_Settings.TabIndex = 139
        Panel_AlertMix_Settings.Visible = False
        ' 
        ' Grp_AlertMixSetting_CA
        ' 
        Grp_AlertMixSetting_CA.Controls.Add(Chk_WatchListUser_CA)
        Grp_AlertMixSetting_CA.Controls.Add(Chk_WatchListSystem_CA)
        Grp_AlertMixSetting_CA.Controls.Add(Chk_OnlyWatchListMixAlert_CA)
        Grp_AlertMixSetting_CA.Controls.Add(Chk_MixAlert_PreMktVol_CA)
        Grp_AlertMixSetting_CA.Controls.Add(Chk_MixAlert_Pattern_CA)
        Grp_AlertMixSetting_CA.Controls.Add(Chk_MixAlert_Vol_CA)
        Grp_AlertMixSetting_CA.Controls.Add(Chk_MixAlert_News_CA)
        Grp_AlertMixSetting_CA.Controls.Add(Chk_MixAlert_TopLoss_CA)
        Grp_AlertMixSetting_CA.Controls.Add(Chk_MixAlert_TopGain_CA)
        Grp_AlertMixSetting_CA.Controls.Add(Chk_MixAlert_TopActive_CA)
        Grp_AlertMixSetting_CA.Location = New Point(158, 50)
        Grp_AlertMixSetting_CA.Name = "Grp_AlertMixSetting_CA"
        Grp_AlertMixSetting_CA.Size = New Size(170, 295)
        Grp_AlertMixSetting_CA.TabIndex = 26
        Grp_AlertMixSetting_CA.TabStop = False
        Grp_AlertMixSetting_CA.Text = "CA"
        ' 
        ' Chk_WatchListUser_CA
        ' 
        Chk_WatchListUser_CA.AutoSize = True
        Chk_WatchListUser_CA.Checked = True
        Chk_WatchListUser_CA.CheckState = CheckState.Checked
        Chk_WatchListUser_CA.Location = New Point(40, 265)
        Chk_WatchListUser_CA.Name = "Chk_WatchListUser_CA"
        Chk_WatchListUser_CA.Size = New Size(104, 19)
        Chk_WatchListUser_CA.TabIndex = 25
        Chk_WatchListUser_CA.TabStop = False
        Chk_WatchListUser_CA.Text = "用户WatchList"
        Chk_WatchListUser_CA.UseVisualStyleBackColor = True
        ' 
        ' Chk_WatchListSystem_CA
        ' 
        Chk_WatchListSystem_CA.AutoSize = True
        Chk_WatchListSystem_CA.Checked = True
        Chk_WatchListSystem_CA.CheckState = CheckState.Checked
        Chk_WatchListSystem_CA.Location = New Point(40, 240)
        Chk_WatchListSystem_CA.Name = "Chk_WatchListSystem_CA"
        Chk_WatchListSystem_CA.Size = New Size(104, 19)
        Chk_WatchListSystem_CA.TabIndex = 24
        Chk_WatchListSystem_CA.Text = "系统WatchList"
        Chk_WatchListSystem_CA.UseVisualStyleBackColor = True
        ' 
        ' Chk_OnlyWatchListMixAlert_CA
        ' 
        Chk_OnlyWatchListMixAlert_CA.AutoSize = True
        Chk_OnlyWatchListMixAlert_CA.Location = New Point(10, 215)
        Chk_OnlyWatchListMixAlert_CA.Name = "Chk_OnlyWatchListMixAlert_CA"
        Chk_OnlyWatchListMixAlert_CA.Size = New Size(143, 19)
        Chk_OnlyWatchListMixAlert_CA.TabIndex = 22
        Chk_OnlyWatchListMixAlert_CA.Text = "只显示WatchList中的"
        Chk_OnlyWatchListMixAlert_CA.UseVisualStyleBackColor = True
        ' 
        ' Chk_MixAlert_PreMktVol_CA
        ' 
        Chk_MixAlert_PreMktVol_CA.AutoSize = True
        Chk_MixAlert_PreMktVol_CA.Location = New Point(6, 97)
        Chk_MixAlert_PreMktVol_CA.Name = "Chk_MixAlert_PreMktVol_CA"
        Chk_MixAlert_PreMktVol_CA.Size = New Size(101, 19)
        Chk_MixAlert_PreMktVol_CA.TabIndex = 20
        Chk_MixAlert_PreMktVol_CA.Text = "CA_PreMktVol"
        Chk_MixAlert_PreMktVol_CA.UseVisualStyleBackColor = True
        ' 
        ' Chk_MixAlert_Pattern_CA
        ' 
        Chk_MixAlert_Pattern_CA.AutoSize = True
        Chk_MixAlert_Pattern_CA.Location = New Point(6, 22)
        Chk_MixAlert_Pattern_CA.Name = "Chk_MixAlert_Pattern_CA"
        Chk_MixAlert_Pattern_CA.Size = New Size(85, 19)
        Chk_MixAlert_Pattern_CA.TabIndex = 6
        Chk_MixAlert_Pattern_CA.Text = "CA_Pattern"
        Chk_MixAlert_Pattern_CA.UseVisualStyleBackColor = True
        ' 
        ' Chk_MixAlert_Vol_CA
        ' 
        Chk_MixAlert_Vol_CA.AutoSize = True
        Chk_MixAlert_Vol_CA.Location = New Point(6, 47)
        Chk_MixAlert_Vol_CA.Name = "Chk_MixAlert_Vol_CA"
        Chk_MixAlert_Vol_CA.Size = New Size(63, 19)
        Chk_MixAlert_Vol_CA.TabIndex = 8
        Chk_MixAlert_Vol_CA.Text = "CA_Vol"
        Chk_MixAlert_Vol_CA.UseVisualStyleBackColor = True
        ' 
        ' Chk_MixAlert_News_CA
        ' 
        Chk_MixAlert_News_CA.AutoSize = True
        Chk_MixAlert_News_CA.Location = New Point(6, 72)
        Chk_MixAlert_News_CA.Name = "Chk_MixAlert_News_CA"
        Chk_MixAlert_News_CA.Size = New Size(76, 19)
        Chk_MixAlert_News_CA.TabIndex = 10
        Chk_MixAlert_News_CA.Text = "CA_News"
        Chk_MixAlert_News_CA.UseVisualStyleBackColor = True
        ' 
        ' Chk_MixAlert_TopLoss_CA
        ' 
        Chk_MixAlert_TopLoss_CA.AutoSize = True
        Chk_MixAlert_TopLoss_CA.Location = New Point(6, 176)
        Chk_MixAlert_TopLoss_CA.Name = "Chk_MixAlert_TopLoss_CA"
        Chk_MixAlert_TopLoss_CA.Size = New Size(89, 19)
        Chk_MixAlert_TopLoss_CA.TabIndex = 18
        Chk_MixAlert_TopLoss_CA.Text = "CA_TopLoss"
        Chk_MixAlert_TopLoss_CA.UseVisualStyleBackColor = True
        ' 
        ' Chk_MixAlert_TopGain_CA
        ' 
        Chk_MixAlert_TopGain_CA.AutoSize = True
        Chk_MixAlert_TopGain_CA.Location = New Point(6, 126)
        Chk_MixAlert_TopGain_CA.Name = "Chk_MixAlert_TopGain_CA"
        Chk_MixAlert_TopGain_CA.Size = New Size(90, 19)
        Chk_MixAlert_TopGain_CA.TabIndex = 14
        Chk_MixAlert_TopGain_CA.Text = "CA_TopGain"
        Chk_MixAlert_TopGain_CA.UseVisualStyleBackColor = True
        ' 
        ' Chk_MixAlert_TopActive_CA
        ' 
        Chk_MixAlert_TopActive_CA.AutoSize = True
        Chk_MixAlert_TopActive_CA.Location = New Point(6, 151)
        Chk_MixAlert_TopActive_CA.Name = "Chk_MixAlert_TopActive_CA"
        Chk_MixAlert_TopActive_CA.Size = New Size(99, 19)
        Chk_MixAlert_TopActive_CA.TabIndex = 16
        Chk_MixAlert_TopActive_CA.Text = "CA_TopActive"
        Chk_MixAlert_TopActive_CA.UseVisualStyleBackColor = True
        ' 
        ' Grp_AlertMixSetting_US
        ' 
        Grp_AlertMixSetting_US.Controls.Add(Chk_WatchListUser_US)
        Grp_AlertMixSetting_US.Controls.Add(Chk_OnlyWatchListMixAlert_US)
        Grp_AlertMixSetting_US.Controls.Add(Chk_WatchListSystem_US)
        Grp_AlertMixSetting_US.Controls.Add(Chk_MixAlert_PreMktVol_US)
        Grp_AlertMixSetting_US.Controls.Add(Chk_MixAlert_Pattern_US)
        Grp_AlertMixSetting_US.Controls.Add(Chk_MixAlert_Vol_US)
        Grp_AlertMixSetting_US.Controls.Add(Chk_MixAlert_News_US)
        Grp_AlertMixSetting_US.Controls.Add(Chk_MixAlert_TopGain_US)
        Grp_AlertMixSetting_US.Controls.Add(Chk_MixAlert_TopActive_US)
        Grp_AlertMixSetting_US.Controls.Add(Chk_MixAlert_TopLoss_US)
        Grp_AlertMixSetting_US.Location = New Point(3, 50)
        Grp_AlertMixSetting_US.Name = "Grp_AlertMixSetting_US"
        Grp_AlertMixSetting_US.Size = New Size(151, 295)
        Grp_AlertMixSetting_US.TabIndex = 25
        Grp_AlertMixSetting_US.TabStop = False
        Grp_AlertMixSetting_US.Text = "US"
        ' 
        ' Chk_WatchListUser_US
        ' 
        Chk_WatchListUser_US.AutoSize = True
        Chk_WatchListUser_US.Checked = True
        Chk_WatchListUser_US.CheckState = CheckState.Checked
        Chk_WatchListUser_US.Location = New Point(38, 265)
        Chk_WatchListUser_US.Name = "Chk_WatchListUser_US"
        Chk_WatchListUser_US.Size = New Size(104, 19)
        Chk_WatchListUser_US.TabIndex = 23
        Chk_WatchListUser_US.TabStop = False
        Chk_WatchListUser_US.Text = "用户WatchList"
        Chk_WatchListUser_US.UseVisualStyleBackColor = True
        ' 
        ' Chk_OnlyWatchListMixAlert_US
        ' 
        Chk_OnlyWatchListMixAlert_US.AutoSize = True
        Chk_OnlyWatchListMixAlert_US.Location = New Point(6, 215)
        Chk_OnlyWatchListMixAlert_US.Name = "Chk_OnlyWatchListMixAlert_US"
        Chk_OnlyWatchListMixAlert_US.Size = New Size(143, 19)
        Chk_OnlyWatchListMixAlert_US.TabIndex = 21
        Chk_OnlyWatchListMixAlert_US.Text = "只显示WatchList中的"
        Chk_OnlyWatchListMixAlert_US.UseVisualStyleBackColor = True
        ' 
        ' Chk_WatchListSystem_US
        ' 
        Chk_WatchListSystem_US.AutoSize = True
        Chk_WatchListSystem_US.Checked = True
        Chk_WatchListSystem_US.CheckState = CheckState.Checked
        Chk_WatchListSystem_US.Location = New Point(38, 240)
        Chk_WatchListSystem_US.Name = "Chk_WatchListSystem_US"
        Chk_WatchListSystem_US.Size = New Size(104, 19)
        Chk_WatchListSystem_US.TabIndex = 22
        Chk_WatchListSystem_US.Text = "系统WatchList"
        Chk_WatchListSystem_US.UseVisualStyleBackColor = True
        ' 
        ' Chk_MixAlert_PreMktVol_US
        ' 
        Chk_MixAlert_PreMktVol_US.AutoSize = True
        Chk_MixAlert_PreMktVol_US.Location = New Point(6, 97)
        Chk_MixAlert_PreMktVol_US.Name = "Chk_MixAlert_PreMktVol_US"
        Chk_MixAlert_PreMktVol_US.Size = New Size(99, 19)
        Chk_MixAlert_PreMktVol_US.TabIndex = 19
        Chk_MixAlert_PreMktVol_US.Text = "US_PreMktVol"
        Chk_MixAlert_PreMktVol_US.UseVisualStyleBackColor = True
        ' 
        ' Chk_MixAlert_Pattern_US
        ' 
        Chk_MixAlert_Pattern_US.AutoSize = True
        Chk_MixAlert_Pattern_US.Location = New Point(6, 22)
        Chk_MixAlert_Pattern_US.Name = "Chk_MixAlert_Pattern_US"
        Chk_MixAlert_Pattern_US.Size = New Size(83, 19)
        Chk_MixAlert_Pattern_US.TabIndex = 5
        Chk_MixAlert_Pattern_US.Text = "US_Pattern"
        Chk_MixAlert_Pattern_US.UseVisualStyleBackColor = True
        ' 
        ' Chk_MixAlert_Vol_US
        ' 
        Chk_MixAlert_Vol_US.AutoSize = True
        Chk_MixAlert_Vol_US.Location = New Point(6, 47)
        Chk_MixAlert_Vol_US.Name = "Chk_MixAlert_Vol_US"
        Chk_MixAlert_Vol_US.Size = New Size(61, 19)
        Chk_MixAlert_Vol_US.TabIndex = 7
        Chk_MixAlert_Vol_US.Text = "US_Vol"
        Chk_MixAlert_Vol_US.UseVisualStyleBackColor = True
        ' 
        ' Chk_MixAlert_News_US
        ' 
        Chk_MixAlert_News_US.AutoSize = True
        Chk_MixAlert_News_US.Location = New Point(6, 72)
        Chk_MixAlert_News_US.Name = "Chk_MixAlert_News_US"
        Chk_MixAlert_News_US.Size = New Size(74, 19)
        Chk_MixAlert_News_US.TabIndex = 9
        Chk_MixAlert_News_US.Text = "US_News"
        Chk_MixAlert_News_US.UseVisualStyleBackColor = True
        ' 
        ' Chk_MixAlert_TopGain_US
        ' 
        Chk_MixAlert_TopGain_US.AutoSize = True
        Chk_MixAlert_TopGain_US.Location = New Point(6, 126)
        Chk_MixAlert_TopGain_US.Name = "Chk_MixAlert_TopGain_US"
        Chk_MixAlert_TopGain_US.Size = New Size(88, 19)
        Chk_MixAlert_TopGain_US.TabIndex = 13
        Chk_MixAlert_TopGain_US.Text = "US_TopGain"
        Chk_MixAlert_TopGain_US.UseVisualStyleBackColor = True
        ' 
        ' Chk_MixAlert_TopActive_US
        ' 
        Chk_MixAlert_TopActive_US.AutoSize = True
        Chk_MixAlert_TopActive_US.Location = New Point(6, 151)
        Chk_MixAlert_TopActive_US.Name = "Chk_MixAlert_TopActive_US"
        Chk_MixAlert_TopActive_US.Size = New Size(97, 19)
        Chk_MixAlert_TopActive_US.TabIndex = 15
        Chk_MixAlert_TopActive_US.Text = "US_TopActive"
        Chk_MixAlert_TopActive_US.UseVisualStyleBackColor = True
        ' 
        ' Chk_MixAlert_TopLoss_US
        ' 
        Chk_MixAlert_TopLoss_US.AutoSize = True
        Chk_MixAlert_TopLoss_US.Location = New Point(6, 176)
        Chk_MixAlert_TopLoss_US.Name = "Chk_MixAlert_TopLoss_US"
        Chk_MixAlert_TopLoss_US.Size = New Size(87, 19)
        Chk_MixAlert_TopLoss_US.TabIndex = 17
        Chk_MixAlert_TopLoss_US.Text = "US_TopLoss"
        Chk_MixAlert_TopLoss_US.UseVisualStyleBackColor = True
        ' 
        ' Btn_ExitSetting
        ' 
        Btn_ExitSetting.BackColor = Color.FromArgb(CByte(255), CByte(128), CByte(128))
        Btn_ExitSetting.Location = New Point(285, 10)
        Btn_ExitSetting.Name = "Btn_ExitSetting"
        Btn_ExitSetting.Size = New Size(28, 26)
        Btn_ExitSetting.TabIndex = 12
        Btn_ExitSetting.Text = "X"
        Btn_ExitSetting.UseVisualStyleBackColor = False
        ' 
        ' Btn_Apply
        ' 
        Btn_Apply.BackColor = Color.FromArgb(CByte(192), CByte(255), CByte(192))
        Btn_Apply.Location = New Point(260, 351)
        Btn_Apply.Name = "Btn_Apply"
        Btn_Apply.Size = New Size(68, 26)
        Btn_Apply.TabIndex = 11
        Btn_Apply.Text = "Apply"
        Btn_Apply.UseVisualStyleBackColor = False
        ' 
        ' Chk_MixAlert_MyAlert
        ' 
        Chk_MixAlert_MyAlert.AutoSize = True
        Chk_MixAlert_MyAlert.Location = New Point(17, 15)
        Chk_MixAlert_MyAlert.Name = "Chk_MixAlert_MyAlert"
        Chk_MixAlert_MyAlert.Size = New Size(68, 19)
        Chk_MixAlert_MyAlert.TabIndex = 0
        Chk_MixAlert_MyAlert.Text = "MyAlert"
        Chk_MixAlert_MyAlert.UseVisualStyleBackColor = True
        ' 
        ' Button1
        ' 
        Button1.Anchor = AnchorStyles.Top Or AnchorStyles.Right
        Button1.BackgroundImage = CType(resources.GetObject("Button1.BackgroundImage"), Image)
        Button1.BackgroundImageLayout = ImageLayout.Zoom
        Button1.Location = New Point(765, 3)
        Button1.Margin = New Padding(4, 3, 4, 3)
        Button1.Name = "Button1"
        Button1.Size = New Size(29, 24)
        Button1.TabIndex = 140
        Button1.UseVisualStyleBackColor = True
        ' 
        ' Ctrl_AlertMix
        ' 
        AutoScaleDimensions = New SizeF(7F, 15F)
        AutoScaleMode = AutoScaleMode.Font
        Controls.Add(Btn_SettingAlertMix)
        Controls.Add(Button1)
        Controls.Add(Panel_AlertMix_Settings)
        Name = "Ctrl_AlertMix"
        Size = New Size(847, 886)
        Panel_AlertMix_Settings.ResumeLayout(False)
        Panel_AlertMix_Settings.PerformLayout()
        Grp_AlertMixSetting_CA.ResumeLayout(False)
        Grp_AlertMixSetting_CA.PerformLayout()
        Grp_AlertMixSetting_US.ResumeLayout(False)
        Grp_AlertMixSetting_US.PerformLayout()
        ResumeLayout(False)
    End Sub

    Friend WithEvents Btn_SettingAlertMix As Button
    Friend WithEvents Panel_AlertMix_Settings As Panel
    Friend WithEvents Chk_MixAlert_News_CA As CheckBox
    Friend WithEvents Chk_MixAlert_News_US As CheckBox
    Friend WithEvents Chk_MixAlert_Vol_CA As CheckBox
    Friend WithEvents Chk_MixAlert_Vol_US As CheckBox
    Friend WithEvents Chk_MixAlert_Pattern_CA As CheckBox
    Friend WithEvents Chk_MixAlert_Pattern_US As CheckBox
    Friend WithEvents Chk_MixAlert_MyAlert As CheckBox
    Friend WithEvents Btn_ExitSetting As Button
    Friend WithEvents Btn_Apply As Button
    Friend WithEvents Button1 As Button
    Friend WithEvents Chk_MixAlert_TopLoss_CA As CheckBox
    Friend WithEvents Chk_MixAlert_TopLoss_US As CheckBox
    Friend WithEvents Chk_MixAlert_TopActive_CA As CheckBox
    Friend WithEvents Chk_MixAlert_TopActive_US As CheckBox
    Friend WithEvents Chk_MixAlert_TopGain_CA As CheckBox
    Friend WithEvents Chk_MixAlert_TopGain_US As CheckBox
    Friend WithEvents Chk_MixAlert_PreMktVol_CA As CheckBox
    Friend WithEvents Chk_MixAlert_PreMktVol_US As CheckBox
    Friend WithEvents Chk_WatchListUser_US As CheckBox
    Friend WithEvents Chk_WatchListSystem_US As CheckBox
    Friend WithEvents Chk_OnlyWatchListMixAlert_US As CheckBox
    Friend WithEvents Grp_AlertMixSetting_CA As GroupBox
    Friend WithEvents Grp_AlertMixSetting_US As GroupBox
    Friend WithEvents Chk_OnlyWatchListMixAlert_CA As CheckBox
    Friend WithEvents Chk_WatchListUser_CA As CheckBox
    Friend WithEvents Chk_WatchListSystem_CA As CheckBox
End Class
