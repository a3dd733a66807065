''' <summary>
''' Loads and saves the local settings text files under DataDir_C\Setting: the two version files,
''' the server address file and the user settings file. Each file is positional, with one value per
''' line read by index. The user settings loader and SaveUserInfoToFile must agree on the line
''' layout. Loaders leave values untouched when a file is missing or too short, and fill Frm_StartUp
''' controls as they read. The savers overwrite the whole file each time.
''' </summary>
Module UserInfo
    Sub Load_Ver_ATM_FromFile()
        Dim File_Ver_Atom As String = DataDir_C & "\Setting\Ver_Atom.txt"
        ' A missing file or an empty file leaves Version_Atom at its current value. Only the first
        ' line is used.
        If System.IO.File.Exists(File_Ver_Atom) = False Then Exit Sub
        Dim input() As String = System.IO.File.ReadAllLines(File_Ver_Atom)
        If input.Length < 1 Then Exit Sub
        Version_Atom = input(0).Trim
    End Sub

    Sub Load_Ver_ATM_Updater_FromFile()
        Dim File_Ver_ATM_Updater As String = DataDir_C & "\Setting\Ver_ATM_Updater.txt"
        If System.IO.File.Exists(File_Ver_ATM_Updater) = False Then Exit Sub
        Dim input() As String = System.IO.File.ReadAllLines(File_Ver_ATM_Updater)
        If input.Length < 1 Then Exit Sub
        Version_ATMUpdater = input(0).Trim
    End Sub

    Sub SaveVerATMUpdaterToFile()
        Dim File_Ver_ATM_Updater As String = DataDir_C & "\Setting\Ver_ATM_Updater.txt"
        ' Passing False to StreamWriter overwrites the file rather than appending, so the file
        ' always holds just the current version.
        Dim writer As System.IO.StreamWriter = New System.IO.StreamWriter(File_Ver_ATM_Updater, False)
        writer.WriteLine(Version_ATMUpdater)
        writer.Flush()
        writer.Close()
    End Sub

    Sub SaveVerElleToToFile()
        Dim File_ATM As String = DataDir_C & "\Setting\Ver_Atom.txt"
        Dim writer As System.IO.StreamWriter = New System.IO.StreamWriter(File_ATM, False)
        writer.WriteLine(Version_Atom)
        writer.Flush()
        writer.Close()
    End Sub

    Sub Load_IP_ASM_FromFile()
        Dim File_IP_ASM As String = DataDir_C & "\Setting\ServerIPSettings.txt"
        If System.IO.File.Exists(File_IP_ASM) = False Then Exit Sub
        Dim input() As String = System.IO.File.ReadAllLines(File_IP_ASM)
        If input.Length < 2 Then Exit Sub
        ServerIP_ASM = input(1).Trim
        Frm_StartUp.cmbSvrIP.Text = ServerIP_ASM
        Frm_StartUp.cmbSvrIP.Items.Add(ServerIP_ASM)

        ' A file with two to four lines keeps only the main address. Five lines are needed before
        ' the two extra addresses are added.
        If input.Length < 5 Then Exit Sub
        ServerIP_ASM_0 = input(3).Trim
        Frm_StartUp.cmbSvrIP.Items.Add(ServerIP_ASM_0)

        ServerIP_ASM_1 = input(4).Trim
        Frm_StartUp.cmbSvrIP.Items.Add(ServerIP_ASM_1)
    End Sub

    Sub LoadUserInfoFromFile()
        'add parameters to User
        Dim file11 As String = DataDir_C & "\Setting\AtomUserSettings.txt"

        If System.IO.File.Exists(file11) = False Then Exit Sub
        Dim input() As String = System.IO.File.ReadAllLines(file11)

        ' The layout matches SaveUserInfoToFile: index 0 (server address) and index 5 are written
        ' but not read here. Each later group is guarded by a minimum line count, so a shorter
        ' file loads only its leading groups and leaves the rest at their current values.
        If input.Length < 9 Then Exit Sub
        With Frm_StartUp
            .txtDataDirectory.Text = input(1).Trim
            User.SWUserName = input(2).Trim
            User.SWPassWord = input(3).Trim
            ' Accepted numbers above 8 leave ChartIndexNum and the text box unchanged, values up
            ' to 8 are taken, and anything IsALLNum rejects falls back to 4. For example, "6" sets
            ' 6, "12" changes nothing, and "abc" sets 4.
            If IsALLNum(input(4).Trim) = True Then
                If CInt(input(4).Trim) > 8 Then
                Else
                    User.ChartIndexNum = CInt(input(4).Trim)
                    .Txt_ChartIndexNum.Text = input(4).Trim
                End If
            Else
                User.ChartIndexNum = 4
                .Txt_ChartIndexNum.Text = "4"
            End If

            User.UserName = input(6).Trim
            .txtAtomUsername.Text = User.UserName
            User.PassWord = input(7).Trim
            .txtAtomPassword.Text = User.PassWord
            ' CInt raises a conversion error on non-numeric text here, stopping the load with the
            ' later settings unread.
            User.FormDetailNum = CInt(input(8).Trim)

            If input.Length < 14 Then Exit Sub
            NewsCA_PriceMin = CSng(input(9).Trim)
            NewsCA_PriceMax = CSng(input(10).Trim)
            NewsUS_PriceMin = CSng(input(11).Trim)
            NewsUS_PriceMax = CSng(input(12).Trim)
            User.CanShowAccount = input(13).Trim

            If input.Length < 23 Then Exit Sub
            With User
                .ShowAlert_User = input(14).Trim
                .ShowAlertPatternList = input(15).Trim
                .ShowAlert_Volume = input(16).Trim
                .ShowAlert_PVolume = input(17).Trim
                .AlertSound_Enable = input(18).Trim
                .ShowAlert_Volume_CA = input(19).Trim
                .ShowAlert_Volume_US = input(20).Trim
                .ShowAlertPattern_CA = input(21).Trim
                .ShowAlertPattern_US = input(22).Trim
            End With

            If input.Length < 24 Then Exit Sub
            ' Any value other than "T", including blank, stores "F".
            If input(23).Trim = "T" Then
                MySetting.ServerOnLan = "T"
            Else
                MySetting.ServerOnLan = "F"
            End If

            If input.Length < 28 Then Exit Sub
            ' Index 24 holds the broker names written by the saver and is skipped here. CBool
            ' accepts the "True"/"False" text that Boolean.ToString writes.
            User.AutoShutDown = CBool(input(25))
            User.ShutDownComputer = CBool(input(26))
            ' The shutdown time is kept only when the stored text is longer than six characters.
            ' Otherwise the current value stays.
            If input(27).Length > 6 Then
                User.ShutDownTime = input(27)
            End If

            If input.Length < 31 Then Exit Sub
            User.ShowSedarInNews = CBool(input(28))
            User.ShowNewsGetTime = CBool(input(29))
            User.ShowNewsSecDetail = CBool(input(30))

            If input.Length < 33 Then Exit Sub
            User.ShutDownOnWeekend = CBool(input(31))
            User.LastAppStartDate = input(32)

            If input.Length < 34 Then Exit Sub
            User.DnLoadSecList = CBool(input(33))
            Frm_StartUp.Chk_DnLoadSecList.Checked = User.DnLoadSecList

            If input.Length < 35 Then Exit Sub
            User.AlertSoundInterval = CSng(input(34))

            ' Indices 35 to 38 are the blank lines the saver writes, so reading resumes at 39 once
            ' at least 41 lines exist.
            If input.Length < 39 Then Exit Sub
            If input.Length < 41 Then Exit Sub
            OnlyShowNewsWithKeyWords_CA = CBool(input(39).Trim)
            OnlyShowNewsWithKeyWords_US = CBool(input(40).Trim)

            If input.Length < 42 Then Exit Sub
            AlwaysShowNewsWithHoldingOrOrder = CBool(input(41).Trim)

            If input.Length < 43 Then Exit Sub
            User.UseAutoIP = CBool(input(42).Trim)
            If User.UseAutoIP = True Then
                Frm_StartUp.Chk_UseAutoIP.Checked = True
            Else
                Frm_StartUp.Chk_UseAutoIP.Checked = False
            End If

            If input.Length < 44 Then Exit Sub
            User.PlayStartUpMusic = CBool(input(43).Trim)
            If User.PlayStartUpMusic = True Then
                Frm_StartUp.Chk_PlayStartUpMusic.Checked = True
            Else
                Frm_StartUp.Chk_PlayStartUpMusic.Checked = False
            End If

            If input.Length < 45 Then Exit Sub
            ' A value IsALLNum rejects falls back to 9 for both the setting and the combo text.
            If IsALLNum(input(44).Trim) = True Then
                User.ChartMultiNum = CInt(input(44).Trim)
                Frm_StartUp.Cmb_MultiChartNum.Text = input(44).Trim
            Else
                User.ChartMultiNum = 9
                Frm_StartUp.Cmb_MultiChartNum.Text = "9"
            End If

            If input.Length < 46 Then Exit Sub
            User.ChartMultiUpdatable = CBool(input(45))

            If input.Length < 47 Then Exit Sub
            User.ShowCompanyLogo = CBool(input(46))
            If User.ShowCompanyLogo = True Then
                Frm_StartUp.Chk_ShowCompanyLogo.Checked = True
            Else
                Frm_StartUp.Chk_ShowCompanyLogo.Checked = False
            End If


            If input.Length < 48 Then Exit Sub
            User.ChartIndexLayout = input(47)
        End With

    End Sub

    ''' <summary>
    ''' The write order below defines the line indices LoadUserInfoFromFile reads, so a new value
    ''' must go at the same position in both methods. Adding it after the last used index keeps
    ''' older, shorter files loadable.
    ''' </summary>
    Sub SaveUserInfoToFile()
        Dim file11 As String = DataDir_C & "\Setting\AtomUserSettings.txt"
        Dim writer As System.IO.StreamWriter = New System.IO.StreamWriter(file11, False)

        With User
            writer.WriteLine(ServerIP_ASM)
            writer.WriteLine(DataDir_C)
            writer.WriteLine(.SWUserName)
            writer.WriteLine(.SWPassWord)
            writer.WriteLine(User.ChartIndexNum.ToString)
            writer.WriteLine(.CAInsiderPassword)
            writer.WriteLine(.UserName)
            writer.WriteLine(.PassWord)
            writer.WriteLine(User.FormDetailNum.ToString)
            writer.WriteLine(NewsCA_PriceMin.ToString)
            writer.WriteLine(NewsCA_PriceMax.ToString)
            writer.WriteLine(NewsUS_PriceMin.ToString)
            writer.WriteLine(NewsUS_PriceMax.ToString)
            writer.WriteLine(.CanShowAccount)

            'SB Alert setting
            writer.WriteLine(.ShowAlert_User) 'show alerts in ElleTo Desktop
            writer.WriteLine(.ShowAlertPatternList) 'show ShowAlertPattern Setting List in ElleTo Desktop
            writer.WriteLine(.ShowAlert_Volume)
            writer.WriteLine(.ShowAlert_PVolume)
            writer.WriteLine(.AlertSound_Enable)  'Alert Sound Enable
            writer.WriteLine(.ShowAlert_Volume_CA)
            writer.WriteLine(.ShowAlert_Volume_US)
            writer.WriteLine(.ShowAlertPattern_CA)
            writer.WriteLine(.ShowAlertPattern_US)
            writer.WriteLine(MySetting.ServerOnLan)
            Dim t1 As String = ""
            ' Names are joined with a leading "/" that Substring then drops. Brokers A and B give
            ' "/A/B", then "A/B". With no brokers an empty line is written, so the line count
            ' stays fixed.
            If CtrlBrokerList.Count > 0 Then
                For Each B2 In CtrlBrokerList
                    t1 = t1 & "/" & B2.BKName
                Next
                t1 = t1.Substring(1, t1.Length - 1)
            End If
            writer.WriteLine(t1)
            writer.WriteLine(.AutoShutDown.ToString)
            writer.WriteLine(.ShutDownComputer.ToString)
            writer.WriteLine(.ShutDownTime)
            writer.WriteLine(.ShowSedarInNews.ToString)
            writer.WriteLine(.ShowNewsGetTime.ToString)
            writer.WriteLine(.ShowNewsSecDetail.ToString)
            writer.WriteLine(.ShutDownOnWeekend.ToString)
            writer.WriteLine(.LastAppStartDate)
            writer.WriteLine(.DnLoadSecList.ToString)
            writer.WriteLine(.AlertSoundInterval.ToString)

            ' These four empty lines fill indices 35 to 38, so the keyword flags land at index 39,
            ' where the loader expects them.
            writer.WriteLine("")
            writer.WriteLine("")
            writer.WriteLine("")
            writer.WriteLine("")

            writer.WriteLine(OnlyShowNewsWithKeyWords_CA)
            writer.WriteLine(OnlyShowNewsWithKeyWords_US)
            writer.WriteLine(AlwaysShowNewsWithHoldingOrOrder)
            writer.WriteLine(.UseAutoIP)
            writer.WriteLine(.PlayStartUpMusic)
            writer.WriteLine(.ChartMultiNum.ToString)
            writer.WriteLine(.ChartMultiUpdatable.ToString)
            writer.WriteLine(.ShowCompanyLogo.ToString)
            writer.WriteLine(.ChartIndexLayout)

            ' Trailing empty lines at indices 48 to 51 are written but not read by the loader.
            writer.WriteLine("")
            writer.WriteLine("")
            writer.WriteLine("")
            writer.WriteLine("")
        End With
        writer.Flush()
        writer.Close()
    End Sub


End Module
