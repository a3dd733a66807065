''' <summary>
''' The start-up and login form. Its Load runs the start-up chain in order and builds FrmMain
''' behind it; the login then reaches the ASM server and starts the program.
''' </summary>
Public Class Frm_StartUp

    Private Sub Frm_StartUp_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Ini_Others_C()
        Ini_DPI_C()
        Ini_TimeZoneAndClock()
        Ini_Dir_C()
        Ini_IP_C()
        WebFunctions_C.Ini_HttpHandler()
        Load_Ver_ATM_FromFile()
        Load_Ver_ATM_Updater_FromFile()
        Load_IP_ASM_FromFile()
        LoadUserInfoFromFile()
        ' With no layout saved yet (the first start), the login loads the share's reset layout.
        Chk_ResetLayOut.Checked = Not IO.File.Exists(DataDir_C & "\Setting\WindowSettings.txt")

        ' The script control is fetched from the ASM file server, so ServerIP_ASM must be loaded.
        CheckTSC64()

        Ini_Controls()
        Ini_FormsPreLogIn()

        ' The update check needs the version and the data folder loaded above. A failed check
        ' leaves the installed version running; its message goes to the main form's alert.
        Try
            CheckAndUpdateApp()
        Catch ex As Exception
            ShowErrorMsg("CheckAndUpdateApp" & vbCrLf & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' The ASM server at the chosen IP serves both the requests (Url_ASM) and the data files
    ''' (Dir_Data_Web) on port 188. A failed login enables the button again for another try.
    ''' </summary>
    Private Sub Btn_LogIn_Click(sender As Object, e As EventArgs) Handles Btn_LogIn.Click
        Btn_LogIn.Enabled = False
        With User
            .UserName = txtAtomUsername.Text.Trim
            .PassWord = txtAtomPassword.Text.Trim
            .DnLoadSecList = Chk_DnLoadSecList.Checked
            .UseAutoIP = Chk_UseAutoIP.Checked
            .PlayStartUpMusic = Chk_PlayStartUpMusic.Checked
            .ShowCompanyLogo = Chk_ShowCompanyLogo.Checked
            If IsALLNum(Cmb_MultiChartNum.Text.Trim) Then .ChartMultiNum = CInt(Cmb_MultiChartNum.Text.Trim)
            If IsALLNum(Txt_ChartIndexNum.Text.Trim) Then .ChartIndexNum = CInt(Txt_ChartIndexNum.Text.Trim)
        End With
        ServerIP_ASM = cmbSvrIP.Text.Trim
        Url_ASM = "http://" & ServerIP_ASM & ":188/"
        Dir_Data_Web = "http://" & ServerIP_ASM & ":188/ShareFiles/Stock/AtomTraderData"
        ' The address this machine has; one equal to a server's IP_W means the server is on this
        ' network (ReqAppList).
        MyIP_Public = MyIP_Private

        lblLoadProgress.Text = "LogIn..."
        Application.DoEvents()
        ' The ASM answers each command with its name first ("UserLogIn|..."); a refusal comes as
        ' its text, e.g. "Wrong PassWord!".
        Dim LogInRsp As String = AuthUser()
        If Not LogInRsp.StartsWith("UserLogIn") Then
            lblLoadProgress.Text = ""
            MessageBox.Show(If(LogInRsp = "", "Cannot connect to ASM. Please try later.", LogInRsp))
            Btn_LogIn.Enabled = True
            Exit Sub
        End If
        SaveUserInfoToFile()

        DnLoadAtomDataFiles()
        ReadDataArchiveFiles()
        DnLoadWindowsResetFile()
        InitializeIndexChartForm()
        InitializeMultiChart()
        InitializeProgram()
    End Sub

    ''' <summary>
    ''' The windows built at Load read files of the data archive, which DnLoadAtomDataFiles brings
    ''' only at the login of the first start: what they read from it is read again, the broker tabs'
    ''' order templates and the web links (the list unbound first: Mono's grid throws on a first
    ''' row added to an empty bound list).
    ''' </summary>
    Public Shared Sub ReadDataArchiveFiles()
        For Each C As Ctrl_Broker In CtrlBrokerList
            C.BK.Template_NewOrder_Validation = C.GetOrderValidationTempFromFile(C.BK.FileName_Template_Validation)
            C.BK.Template_NewOrder_SetOrder = C.GetOrderValidationTempFromFile(C.BK.FileName_Template_SetNewOrder)
        Next
        MainForm_ATM.Panel_WebLinks.Dgv_WebLink.DataSource = Nothing
        WebLinkList.Clear()
        LoadWebLinksFromFile()
    End Sub
End Class
