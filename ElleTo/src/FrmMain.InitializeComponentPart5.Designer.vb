Partial Class FrmMain
    Inherits System.Windows.Forms.Form

    <DebuggerStepThrough()>
    Private Sub InitializeComponentPart5()
        '
        'Chk_FearGreed_Alert_Min
        '
        Me.Chk_FearGreed_Alert_Min.Location = New System.Drawing.Point(19, 35)
        Me.Chk_FearGreed_Alert_Min.Name = "Chk_FearGreed_Alert_Min"
        Me.Chk_FearGreed_Alert_Min.Size = New System.Drawing.Size(107, 19)
        Me.Chk_FearGreed_Alert_Min.TabIndex = 22
        Me.Chk_FearGreed_Alert_Min.Text = "贪婪指数小于:"
        Me.Chk_FearGreed_Alert_Min.UseVisualStyleBackColor = True
        '
        'Btn_Close_PanelFearGreedSetting
        '
        Me.Btn_Close_PanelFearGreedSetting.Font = New System.Drawing.Font("Segoe UI", 8.25!)
        Me.Btn_Close_PanelFearGreedSetting.Location = New System.Drawing.Point(263, 10)
        Me.Btn_Close_PanelFearGreedSetting.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.Btn_Close_PanelFearGreedSetting.Name = "Btn_Close_PanelFearGreedSetting"
        Me.Btn_Close_PanelFearGreedSetting.Size = New System.Drawing.Size(32, 25)
        Me.Btn_Close_PanelFearGreedSetting.TabIndex = 21
        Me.Btn_Close_PanelFearGreedSetting.Text = "X"
        Me.Btn_Close_PanelFearGreedSetting.UseVisualStyleBackColor = True
        '
        'Txt_FearGreed_Alert_Max
        '
        Me.Txt_FearGreed_Alert_Max.Font = New System.Drawing.Font("Segoe UI", 8.25!)
        Me.Txt_FearGreed_Alert_Max.Location = New System.Drawing.Point(147, 63)
        Me.Txt_FearGreed_Alert_Max.Name = "Txt_FearGreed_Alert_Max"
        Me.Txt_FearGreed_Alert_Max.Size = New System.Drawing.Size(58, 22)
        Me.Txt_FearGreed_Alert_Max.TabIndex = 20
        Me.Txt_FearGreed_Alert_Max.Text = "80"
        Me.Txt_FearGreed_Alert_Max.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Btn_FearGreed_Setting_Save
        '
        Me.Btn_FearGreed_Setting_Save.Font = New System.Drawing.Font("Segoe UI", 8.25!)
        Me.Btn_FearGreed_Setting_Save.Location = New System.Drawing.Point(237, 177)
        Me.Btn_FearGreed_Setting_Save.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.Btn_FearGreed_Setting_Save.Name = "Btn_FearGreed_Setting_Save"
        Me.Btn_FearGreed_Setting_Save.Size = New System.Drawing.Size(58, 25)
        Me.Btn_FearGreed_Setting_Save.TabIndex = 18
        Me.Btn_FearGreed_Setting_Save.Text = "Save"
        Me.Btn_FearGreed_Setting_Save.UseVisualStyleBackColor = True
        '
        'Txt_FearGreed_Alert_Min
        '
        Me.Txt_FearGreed_Alert_Min.Font = New System.Drawing.Font("Segoe UI", 8.25!)
        Me.Txt_FearGreed_Alert_Min.Location = New System.Drawing.Point(147, 34)
        Me.Txt_FearGreed_Alert_Min.Name = "Txt_FearGreed_Alert_Min"
        Me.Txt_FearGreed_Alert_Min.Size = New System.Drawing.Size(58, 22)
        Me.Txt_FearGreed_Alert_Min.TabIndex = 16
        Me.Txt_FearGreed_Alert_Min.Text = "20"
        Me.Txt_FearGreed_Alert_Min.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Panel_Advanced
        '
        Me.Panel_Advanced.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(215, Byte), Integer))
        Me.Panel_Advanced.Controls.Add(Me.TabControl_Advanced)
        Me.Panel_Advanced.Location = New System.Drawing.Point(12, 607)
        Me.Panel_Advanced.Name = "Panel_Advanced"
        Me.Panel_Advanced.Size = New System.Drawing.Size(1074, 514)
        Me.Panel_Advanced.TabIndex = 163
        '
        'Panel_Reminder
        '
        Me.Panel_Reminder.BackColor = System.Drawing.Color.FromArgb(CType(CType(235, Byte), Integer), CType(CType(235, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Panel_Reminder.Controls.Add(Me.BtnAddRemind)
        Me.Panel_Reminder.Controls.Add(Me.ListBoxReminder)
        Me.Panel_Reminder.Controls.Add(Me.TxtReminderInput)
        Me.Panel_Reminder.Location = New System.Drawing.Point(617, 340)
        Me.Panel_Reminder.Name = "Panel_Reminder"
        Me.Panel_Reminder.Size = New System.Drawing.Size(876, 261)
        Me.Panel_Reminder.TabIndex = 15
        '
        'Btn_WatchList
        '
        Me.Btn_WatchList.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Btn_WatchList.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Btn_WatchList.Font = New System.Drawing.Font("Segoe UI", 8.25!)
        Me.Btn_WatchList.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Btn_WatchList.ImageIndex = 11
        Me.Btn_WatchList.ImageList = Me.ImageList_MainButton
        Me.Btn_WatchList.Location = New System.Drawing.Point(3, 181)
        Me.Btn_WatchList.Name = "Btn_WatchList"
        Me.Btn_WatchList.Size = New System.Drawing.Size(80, 23)
        Me.Btn_WatchList.TabIndex = 162
        Me.Btn_WatchList.Text = "WatchList"
        Me.Btn_WatchList.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Btn_WatchList.UseVisualStyleBackColor = False
        '
        'Btn_Advanced
        '
        Me.Btn_Advanced.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Btn_Advanced.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Btn_Advanced.Font = New System.Drawing.Font("Segoe UI", 8.25!)
        Me.Btn_Advanced.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Btn_Advanced.ImageIndex = 4
        Me.Btn_Advanced.ImageList = Me.ImageList_MainButton
        Me.Btn_Advanced.Location = New System.Drawing.Point(3, 382)
        Me.Btn_Advanced.Name = "Btn_Advanced"
        Me.Btn_Advanced.Size = New System.Drawing.Size(80, 23)
        Me.Btn_Advanced.TabIndex = 163
        Me.Btn_Advanced.Text = "Advanced"
        Me.Btn_Advanced.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Btn_Advanced.UseVisualStyleBackColor = False
        '
        'Timer_DelayToShowToolTip
        '
        Me.Timer_DelayToShowToolTip.Interval = 500
        '
        'Btn_SortUSList
        '
        Me.Btn_SortUSList.Location = New System.Drawing.Point(9, 927)
        Me.Btn_SortUSList.Name = "Btn_SortUSList"
        Me.Btn_SortUSList.Size = New System.Drawing.Size(61, 31)
        Me.Btn_SortUSList.TabIndex = 164
        Me.Btn_SortUSList.Text = "SortList"
        Me.Btn_SortUSList.UseVisualStyleBackColor = True
        Me.Btn_SortUSList.Visible = False
        '
        'LinkLbl_FearGreedCNN
        '
        Me.LinkLbl_FearGreedCNN.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.LinkLbl_FearGreedCNN.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LinkLbl_FearGreedCNN.ForeColor = System.Drawing.SystemColors.ButtonHighlight
        Me.LinkLbl_FearGreedCNN.LinkColor = System.Drawing.Color.White
        Me.LinkLbl_FearGreedCNN.Location = New System.Drawing.Point(3, 53)
        Me.LinkLbl_FearGreedCNN.Name = "LinkLbl_FearGreedCNN"
        Me.LinkLbl_FearGreedCNN.Size = New System.Drawing.Size(80, 17)
        Me.LinkLbl_FearGreedCNN.TabIndex = 165
        Me.LinkLbl_FearGreedCNN.TabStop = True
        Me.LinkLbl_FearGreedCNN.Text = "FearGreedCNN"
        Me.LinkLbl_FearGreedCNN.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.LinkLbl_FearGreedCNN.VisitedLinkColor = System.Drawing.Color.White
        '
        'Lbl_L1MsgIndicator
        '
        Me.Lbl_L1MsgIndicator.BackColor = System.Drawing.Color.Tomato
        Me.Lbl_L1MsgIndicator.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_L1MsgIndicator.Location = New System.Drawing.Point(52, 29)
        Me.Lbl_L1MsgIndicator.Name = "Lbl_L1MsgIndicator"
        Me.Lbl_L1MsgIndicator.Size = New System.Drawing.Size(15, 15)
        Me.Lbl_L1MsgIndicator.TabIndex = 166
        Me.Lbl_L1MsgIndicator.Text = "L"
        Me.Lbl_L1MsgIndicator.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_CheckCommRcv
        '
        Me.Lbl_CheckCommRcv.BackColor = System.Drawing.Color.Gold
        Me.Lbl_CheckCommRcv.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_CheckCommRcv.Location = New System.Drawing.Point(32, 29)
        Me.Lbl_CheckCommRcv.Name = "Lbl_CheckCommRcv"
        Me.Lbl_CheckCommRcv.Size = New System.Drawing.Size(15, 15)
        Me.Lbl_CheckCommRcv.TabIndex = 169
        Me.Lbl_CheckCommRcv.Text = "R"
        Me.Lbl_CheckCommRcv.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_SocketStatus
        '
        Me.Lbl_SocketStatus.BackColor = System.Drawing.Color.Lime
        Me.Lbl_SocketStatus.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_SocketStatus.Location = New System.Drawing.Point(12, 29)
        Me.Lbl_SocketStatus.Name = "Lbl_SocketStatus"
        Me.Lbl_SocketStatus.Size = New System.Drawing.Size(15, 15)
        Me.Lbl_SocketStatus.TabIndex = 170
        Me.Lbl_SocketStatus.Text = "S"
        Me.Lbl_SocketStatus.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Btn_LogIn
        '
        Me.Btn_LogIn.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Btn_LogIn.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Btn_LogIn.Font = New System.Drawing.Font("Segoe UI", 8.25!)
        Me.Btn_LogIn.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Btn_LogIn.ImageIndex = 13
        Me.Btn_LogIn.ImageList = Me.ImageList_MainButton
        Me.Btn_LogIn.Location = New System.Drawing.Point(3, 467)
        Me.Btn_LogIn.Name = "Btn_LogIn"
        Me.Btn_LogIn.Size = New System.Drawing.Size(80, 24)
        Me.Btn_LogIn.TabIndex = 171
        Me.Btn_LogIn.Text = "LogIn"
        Me.Btn_LogIn.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Btn_LogIn.UseVisualStyleBackColor = False
        '
        'Btn_Setting_FearGreedIndex
        '
        Me.Btn_Setting_FearGreedIndex.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Btn_Setting_FearGreedIndex.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Btn_Setting_FearGreedIndex.Font = New System.Drawing.Font("Segoe UI", 8.25!)
        Me.Btn_Setting_FearGreedIndex.ImageIndex = 9
        Me.Btn_Setting_FearGreedIndex.ImageList = Me.ImageList_MainButton
        Me.Btn_Setting_FearGreedIndex.Location = New System.Drawing.Point(31, 73)
        Me.Btn_Setting_FearGreedIndex.Name = "Btn_Setting_FearGreedIndex"
        Me.Btn_Setting_FearGreedIndex.Size = New System.Drawing.Size(22, 21)
        Me.Btn_Setting_FearGreedIndex.TabIndex = 172
        Me.Btn_Setting_FearGreedIndex.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Btn_Setting_FearGreedIndex.UseVisualStyleBackColor = False
        '
        'Lbl_AfterEdit_Times
        '
        Me.Lbl_AfterEdit_Times.AutoSize = True
        Me.Lbl_AfterEdit_Times.Location = New System.Drawing.Point(14, 793)
        Me.Lbl_AfterEdit_Times.Name = "Lbl_AfterEdit_Times"
        Me.Lbl_AfterEdit_Times.Size = New System.Drawing.Size(13, 15)
        Me.Lbl_AfterEdit_Times.TabIndex = 173
        Me.Lbl_AfterEdit_Times.Text = "0"

        '
        'FrmMain
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.ClientSize = New System.Drawing.Size(2090, 1184)
        Me.Controls.Add(Me.Lbl_AfterEdit_Times)
        Me.Controls.Add(Me.Btn_Setting_FearGreedIndex)
        Me.Controls.Add(Me.Btn_LogIn)
        Me.Controls.Add(Me.Lbl_SocketStatus)
        Me.Controls.Add(Me.Lbl_CheckCommRcv)
        Me.Controls.Add(Me.Btn_RestoreUI)
        Me.Controls.Add(Me.Lbl_L1MsgIndicator)
        Me.Controls.Add(Me.LinkLbl_FearGreedCNN)
        Me.Controls.Add(Me.Btn_SortUSList)
        Me.Controls.Add(Me.LinkLbl_Detail_10)
        Me.Controls.Add(Me.LinkLbl_Detail_9)
        Me.Controls.Add(Me.Btn_Advanced)
        Me.Controls.Add(Me.LinkLbl_Detail_8)
        Me.Controls.Add(Me.Btn_WatchList)
        Me.Controls.Add(Me.LinkLbl_Detail_7)
        Me.Controls.Add(Me.Btn_PropertyMap)
        Me.Controls.Add(Me.LinkLbl_Detail_6)
        Me.Controls.Add(Me.Btn_Help)
        Me.Controls.Add(Me.LinkLbl_Detail_5)
        Me.Controls.Add(Me.Btn_Settings)
        Me.Controls.Add(Me.LinkLbl_Detail_4)
        Me.Controls.Add(Me.Btn_ClockAlarm)
        Me.Controls.Add(Me.LinkLbl_Detail_3)
        Me.Controls.Add(Me.LinkLbl_Detail_2)
        Me.Controls.Add(Me.Btn_Alerts)
        Me.Controls.Add(Me.LinkLbl_Detail_1)
        Me.Controls.Add(Me.Btn_Reminder)
        Me.Controls.Add(Me.LinkLbl_IndexCharts)
        Me.Controls.Add(Me.Btn_AutoTrade)
        Me.Controls.Add(Me.LinkLbl_MultiChart)
        Me.Controls.Add(Me.LinkLbl_AdvancedChart)
        Me.Controls.Add(Me.Btn_Strategy)
        Me.Controls.Add(Me.Btn_Search)
        Me.Controls.Add(Me.Btn_Chat)
        Me.Controls.Add(Me.Btn_Webs)
        Me.Controls.Add(Me.Btn_News)
        Me.Controls.Add(Me.Btn_TopList)
        Me.Controls.Add(Me.Btn_Accounts)
        Me.Controls.Add(Me.Btn_ScrollScreenSetting)
        Me.Controls.Add(Me.Panel_ScrollScreen)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Controls.Add(Me.lblSubNum)
        Me.Controls.Add(Me.Panel_Main)
        Me.Name = "FrmMain"
        Me.Text = "Atom Trader 1.0.0.0"
        Me.TabControl_Advanced.ResumeLayout(False)
        Me.TabPage_NetWork.ResumeLayout(False)
        Me.TabPage_NetWork.PerformLayout()
        Me.TabPage_Test.ResumeLayout(False)
        Me.TabPage_Test.PerformLayout()
        CType(Me.Dgv_L1Test, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage_L1Test.ResumeLayout(False)
        Me.TabPage_L1Test.PerformLayout()
        CType(Me.Dgv_L1ReqList, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage_MsgRcvNum.ResumeLayout(False)
        Me.Panel_Accounts.ResumeLayout(False)
        Me.TabAccountAll.ResumeLayout(False)
        Me.TabPage_Broker.ResumeLayout(False)
        Me.TabControl_Brokers.ResumeLayout(False)
        Me.TabPageAccountDetail.ResumeLayout(False)
        Me.TabAccount.ResumeLayout(False)
        Me.Panel_Settings.ResumeLayout(False)
        Me.TabControl_Settings.ResumeLayout(False)
        Me.TabPage_LayOut.ResumeLayout(False)
        Me.TabPage_Path.ResumeLayout(False)
        Me.TabPage_Path.PerformLayout()
        Me.TabPage_Grid.ResumeLayout(False)
        Me.Grp_GridSettings.ResumeLayout(False)
        Me.Grp_GridSettings.PerformLayout()
        Me.TabPage_AppShutDown.ResumeLayout(False)
        Me.Grp_AutoShutDn.ResumeLayout(False)
        Me.Grp_AutoShutDn.PerformLayout()
        Me.TabPage_Email.ResumeLayout(False)
        Me.Panel_EmailSetting.ResumeLayout(False)
        Me.Panel_EmailSetting.PerformLayout()
        Me.TabPage_AlertSound.ResumeLayout(False)
        Me.TabPage_AlertSound.PerformLayout()
        Me.TabPage_Chart.ResumeLayout(False)
        Me.Grp_ChartSettings.ResumeLayout(False)
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage2.ResumeLayout(False)
        Me.TabPage2.PerformLayout()
        Me.TabPage_Order.ResumeLayout(False)
        Me.TabPage_Order.PerformLayout()
        Me.TabPage_PropertyMaps.ResumeLayout(False)
        Me.TabPage_PropertyMaps.PerformLayout()
        Me.Panel_Alarm.ResumeLayout(False)
        Me.Panel_Help.ResumeLayout(False)
        Me.Panel_Help.PerformLayout()
        Me.TabControlMap.ResumeLayout(False)
        Me.TabPageSectorMap.ResumeLayout(False)
        Me.TabPageCompany.ResumeLayout(False)
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        CType(Me.WebLinksBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel_ScrollScreenSetting.ResumeLayout(False)
        Me.Panel_ScrollScreenSetting.PerformLayout()
        Me.Panel_PropertyMap.ResumeLayout(False)
        Me.Panel_Main.ResumeLayout(False)
        Me.Panel_FearGreedSetting.ResumeLayout(False)
        Me.Panel_FearGreedSetting.PerformLayout()
        Me.Panel_Advanced.ResumeLayout(False)
        Me.Panel_Reminder.ResumeLayout(False)
        Me.Panel_Reminder.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
