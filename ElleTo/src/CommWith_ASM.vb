' Talks to the account server at Url_ASM over HTTP using plain-text commands made of the user
' name, a double-bar separator and a command keyword, plus any arguments. Each request goes
' through WebFunctions.GetMyHttpRsp, and the reply's leading tag is checked before it is used.
' User info, settings and holiday replies are handed to handlers on the main form's thread with
' BeginInvoke. The app list reply fills Ini_Atom.AppList and the per-server variables in
' CommWith_Servers. Url_ASM starts empty and has to be set before any request.
Imports System.Net.Http
Imports CSharpAPI_Lib
Imports Newtonsoft.Json
Imports Newtonsoft.Json.Linq

Module CommWith_ASM

    Public Url_ASM As String = ""

    Public Function AuthUser() As String

        ' The login request is user||UserLogIn||password||IP, sent with the shared client; the raw
        ' reply is returned unparsed for the caller to interpret.
        Dim SendStr_UserLogIn As String = PublicVar_C.User.UserName & "||UserLogIn||" &
                PublicVar_C.User.PassWord & "||" & PublicVar_C.myIp.ToString()
        Dim res_LogIn As String = WebFunctions.GetMyHttpRsp(Url_ASM, SendStr_UserLogIn, WebFunctions_C.MyHttpClient_C)
        Return res_LogIn

    End Function

    ''' <summary>
    ''' Rebuilds the app list and, for each recognised app name, stores the record and the address
    ''' this client should connect to in CommWith_Servers. Unlike the other requests, it uses the
    ''' HttpClient the caller passes in.
    ''' </summary>
    Public Sub ReqAppList(ByRef MyHttpClient As HttpClient)

        Dim SendStr_ReqAppList As String = PublicVar_C.User.UserName & "||ReqAppList"
        Dim res_ReqAppList As String = WebFunctions.GetMyHttpRsp(Url_ASM, SendStr_ReqAppList, MyHttpClient)

        ' A reply containing "error" leaves the existing AppList and server variables untouched,
        ' because the exit comes before Clear.
        If InStr(res_ReqAppList, "error") > 0 Then Exit Sub
        res_ReqAppList = res_ReqAppList.Replace("AppList:", "")
        Ini_Atom.AppList.Clear()

        Dim App_Temp As Class_App
        ' The payload is a list of entries separated by '/', and each entry is a comma-separated
        ' record that starts with name, password and user level. For example, "DC,.../RT_US,.../"
        ' gives two entries, and the empty piece after the trailing slash is skipped below.
        Dim str As String() = res_ReqAppList.Split("/")
        For i = 0 To str.Length - 1

            If str(i).Trim.Length <= 0 Then Continue For
            Dim str_App As String() = str(i).Split(",")
            ' Entries with fewer than nine comma fields are skipped instead of failing the whole
            ' list.
            If str_App.Length < 9 Then Continue For
            App_Temp = New Class_App
            With App_Temp

                .AppName = str_App(0).Trim
                .PassWord = str_App(1).Trim
                .UserLevel = str_App(2).Trim
                .CanModifySInfo = str_App(3)
                .DP_Name = str_App(4)
                .IP_W = str_App(5)
                .IP_L = str_App(6)
                .Port_DP_Udp = str_App(7)
                .Port_User_Udp = str_App(8)
                .Port_DP_Tcp = str_App(9)
                .Port_User_Tcp = str_App(10)
                .Port_Http = str_App(11)
                .AutoStartTime = str_App(12)

                Dim ServerIP As String
                If PublicVar_C.MyIP_Public.ToString = .IP_W Then
                    ServerIP = .IP_L
                Else
                    ServerIP = .IP_W
                End If

                ' Only these seven names fill the module-level server variables; other names go
                ' only into AppList.
                If .AppName = "DC" Then

                    ServerIP_DC = ServerIP
                    DC = App_Temp

                ElseIf .AppName = "RT_US" Then

                    ServerIP_RT_US = ServerIP
                    RT_US = App_Temp

                ElseIf .AppName = "HS_US" Then

                    ServerIP_HS_US = ServerIP
                    HS_US = App_Temp

                ElseIf .AppName = "FD_US" Then

                    ServerIP_FD_US = ServerIP
                    FD_US = App_Temp

                ElseIf .AppName = "RT_CA" Then

                    ServerIP_RT_CA = ServerIP
                    RT_CA = App_Temp

                ElseIf .AppName = "HS_CA" Then

                    ServerIP_HS_CA = ServerIP
                    HS_CA = App_Temp

                ElseIf .AppName = "FD_CA" Then

                    ServerIP_FD_CA = ServerIP
                    FD_CA = App_Temp

                End If
            End With

            ' When a name repeats, TryAdd keeps the first entry, while the module variables above
            ' end up with the last one.
            Ini_Atom.AppList.TryAdd(App_Temp.AppName, App_Temp)

        Next

    End Sub

    Public Sub ReqUserInfo()
        Dim SendStr_ReqUserInfo As String = PublicVar_C.User.UserName & "||ReqUserInfo"
        Dim res_ReqUserInfo As String = WebFunctions.GetMyHttpRsp(Url_ASM, SendStr_ReqUserInfo, WebFunctions_C.MyHttpClient_C)

        ' Replies have the form Tag|payload. Because the split is on '|', any further bars cut the
        ' payload short at parts(1). A wrong tag or a missing payload is ignored without notice.
        Dim parts As String() = res_ReqUserInfo.Split("|")
        If parts.Length >= 2 AndAlso parts(0) = "UserInfo" Then
            PublicVar_C.MainForm_ATM.BeginInvoke(New EventHandler(AddressOf ProcessUserInfoMsg_ASM), parts(1))
        End If
    End Sub

    Public Sub ReqNBDB_Json()
        Dim SendStr_Req As String = PublicVar_C.User.UserName & "||ReqNBDB_Json"
        Dim res_Req As String = WebFunctions.GetMyHttpRsp(Url_ASM, SendStr_Req, WebFunctions_C.MyHttpClient_C)

        Dim parts As String() = res_Req.Split("|")
        If parts.Length >= 2 AndAlso parts(0) = "NBDB_Json" Then
            ' The payload is JSON for Broker_NB.NBDBConfig. The result replaces Broker_NB.cfg, and
            ' its client version and hash are shown on the main form.
            Broker_NB.cfg = System.Text.Json.JsonSerializer.Deserialize(Of Broker_NB.NBDBConfig)(parts(1))
            PublicVar_C.MainForm_ATM.Lbl_NBDB_Ver.Text = "NBDB Ver: " & Broker_NB.cfg.NBDB_X_Client_Version
            PublicVar_C.MainForm_ATM.Lbl_NBDB_Hash.Text = "NBDB Code: " & Broker_NB.cfg.NBDB_X_Client_Hash
        End If
    End Sub

    ''' <summary>
    ''' Applies a comma-separated user record to PublicVar_C.User only when field 0 matches the
    ''' logged-in name, ignoring case; field 1 is not read. Fields from index 17 onward are optional
    ''' and are applied only when the record is long enough to hold them.
    ''' </summary>
    Public Sub ProcessUserInfoMsg_ASM(sender As Object, e As EventArgs)
        Dim UserInfoStr As String = sender.ToString()
        UserInfoStr = sender.ToString
        Dim D() As String = Split(UserInfoStr, ",")
        If D.Length <= 13 Then Exit Sub

        If PublicVar_C.User.UserName.ToLower = D(0).ToLower Then
            With PublicVar_C.User
                .UserLevel = D(2)
                .FormDetailNum = D(3)
                .CanModifySInfo = D(4)
                .CanAutoTrade = D(5)
                .CanNewsKeyWord = D(6)
                .CanShowAccount = D(7)
                .CanVolAlert = D(8)
                .CanMyAlert = D(9)
                .CanPreMktVol = D(10)
                .CanTrendAlert_CA = D(11)
                .CanTrendAlert_US = D(12)
                .CanAvg50Alert_CA = D(13)
                .CanAvg50Alert_US = D(14)
                .CanMultiChart = D(15)
                .MaxNewsNum = D(16)
                If D.Length >= 18 Then
                    .SW_DPName = D(17)
                End If
                If D.Length >= 19 Then .WatchListRealTime = D(18)
                If D.Length >= 20 Then .CanSTG_Chart = D(19)
                If D.Length >= 21 Then
                    .MaxMyAlertNum = D(20)
                End If
                If D.Length >= 22 Then
                    .ShareData_IB = True
                    .ShareData_IB = .ShareData_IB And D(21)
                End If
            End With
        End If
    End Sub

    Public Sub ReqUserSettings()
        Dim SendStr_ReqUserSettings As String = PublicVar_C.User.UserName & "||ReqUserSettings"
        Dim res_ReqUserInfo As String = WebFunctions.GetMyHttpRsp(Url_ASM, SendStr_ReqUserSettings, WebFunctions_C.MyHttpClient_C)

        Dim parts As String() = res_ReqUserInfo.Split("|")
        If parts.Length >= 2 AndAlso parts(0) = "UserSettings" Then
            PublicVar_C.MainForm_ATM.BeginInvoke(New EventHandler(AddressOf MsgFromServer_DC.ProcessUserSettingsMsg), parts(1))
        End If
    End Sub

    Public Sub UpdateUserSettingsToServer(SendStr_UserSettings As String)
        ' Appends the caller's settings text after the UpdateUserSettings keyword; the reply is
        ' not examined.
        Dim SendStr_UpdateUserSettings As String = PublicVar_C.User.UserName & "||UpdateUserSettings||" & SendStr_UserSettings
        Dim res_UserLogIn As String = WebFunctions.GetMyHttpRsp(Url_ASM, SendStr_UpdateUserSettings, WebFunctions_C.MyHttpClient_C)
        PublicVar_C.iiii = 1
    End Sub

    Public Sub ReqHolidays_CA()

        ' Same tag check as the other requests; the Holidays_CA payload goes to
        ' CalendarAndHolidays on the main form's thread.
        Dim SendStr_ReqHolidays_CA As String = PublicVar_C.User.UserName & "||ReqHolidays_CA"
        Dim resp As String = WebFunctions.GetMyHttpRsp(Url_ASM, SendStr_ReqHolidays_CA, WebFunctions_C.MyHttpClient_C)
        Dim parts As String() = resp.Split("|")

        If parts.Length >= 2 AndAlso parts(0) = "Holidays_CA" Then
            PublicVar_C.MainForm_ATM.BeginInvoke(New EventHandler(AddressOf CalendarAndHolidays.ProcessHolidays_CA), parts(1))
        End If

    End Sub

    Public Sub ReqHolidays_US()

        Dim SendStr_ReqHolidays_US As String = PublicVar_C.User.UserName & "||ReqHolidays_US"
        Dim resp As String = WebFunctions.GetMyHttpRsp(Url_ASM, SendStr_ReqHolidays_US, WebFunctions_C.MyHttpClient_C)
        Dim parts As String() = resp.Split("|")

        If parts.Length >= 2 AndAlso parts(0) = "Holidays_US" Then
            PublicVar_C.MainForm_ATM.BeginInvoke(New EventHandler(AddressOf CalendarAndHolidays.ProcessHolidays_us), parts(1))
        End If

    End Sub

End Module
