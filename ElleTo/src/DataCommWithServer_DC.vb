' Keeps one socket connection to the data server, sends the user's requests over it and routes
' every message that comes back by its identifier. InitializeSocket_DC only sets the socket's
' properties. The socket's connected, error, cannot-connect and got-message events land in the
' handlers here, and most UI work is handed to MainForm_ATM with BeginInvoke. Login is driven by
' the server: the CA and US security counts trigger list requests, finishing the US list requests
' volume alerts, and the ER_In1Week watch list sets GotAllAlertLists, which gates the pre-market
' top lists. Security-list chunks build up in two module strings until a completion message
' arrives.
Imports System.Math
Imports ElleTo.APIGlobal
Imports System.IO.Compression
Imports System.Text.Json
Imports Newtonsoft.Json
Imports System.IO.MemoryMappedFiles
Imports System.Threading.Thread

Module DataCommWithServer_DC
    ''' <summary>
    ''' WithEvents lets the Handles clauses below bind to this socket's events. Every send and every
    ''' receive in this module goes through this one client.
    ''' </summary>
    Public WithEvents DataSocket_RT As New Class_SocketClient
    ''' <summary>
    ''' Chunks of the CA security list, joined with "^^^^^" between them. A chunk numbered 0
    ''' overwrites it, and it is cleared after SecList_CA_Complete has been processed.
    ''' </summary>
    Public Str_SecList_CA_FD As String = ""
    ''' <summary>
    ''' Chunks of the US security list, joined the same way as the CA list. A chunk numbered 0
    ''' overwrites it.
    ''' </summary>
    Public Str_SecList_US_FD As String = ""
    ''' <summary>
    ''' RcvMsgNum is raised once for each non-empty message that reaches GotRTMsgFromServer_DC.
    ''' </summary>
    Public RcvMsgNum, RcvMsgNum_Last As Long
    Public RcvNumIncrease As Boolean
    ''' <summary>
    ''' In this module the L1, L2_O, L2_P, TL, TH_Msg, FD and HST_Msg cases raise their counters
    ''' before their handlers run.
    ''' </summary>
    Public MsgL1_Num, MsgL2_O_Num, MsgL2_P_Num, MsgT_Num, MsgTL_Num, MsgQ_Num, MsgP_Num, MsgF_Num, MsgTH_Num, MsgHST_Num As Long '用于统计各类型数据的量，发现问题
    ''' <summary>
    ''' The top-list, volume-alert, pattern-alert and news counters are raised whether or not the
    ''' message is then passed on.
    ''' </summary>
    Public MsgTopList_Num, MsgAlertVol_Num, MsgAlertPattern_Num, MsgNews_Num As Long
    Public MsgTL_Max As Long

    ''' <summary>
    ''' Only sets the connection properties, so it must run before the socket connects. The
    ''' reconnect count and interval are passed on to Class_SocketClient unchanged.
    ''' </summary>
    Public Sub InitializeSocket_DC()
        MainForm_ATM.TSSL_IP.Text = myIp.ToString

        With DataSocket_RT
            .SocketName = "DataSocket_RT"
            ' GotRTMsgFromServer_DC splits the type code off each incoming message at this
            ' separator.
            .CommandSeprator = SepPipe
            .IpServer = CommWith_Servers.DC.IP_W
            .PortServer = CommWith_Servers.DC.Port_User_Tcp
            ' LocalId joins the user name, the password and the local IP, and ends with "_RT".
            .LocalId = User.UserName & "/" & User.PassWord & ":" & myIp.ToString & "_RT"
            .IsFirstTimeConnect = True
            .MaxReConnectTimes = 1000000
            .ReConnectIntevel = 30000
        End With
    End Sub

    ''' <summary>
    ''' Sends only while the socket reports a connection. Otherwise it hands a "SendMsgToServer /
    ''' IsConnected=False." notice to Process_ServerExitMsg_DC on the UI thread, and the message is
    ''' not sent.
    ''' </summary>
    Public Sub SendRTMsgToServer_DC(ByVal msg As String)
        If DataSocket_RT.IsConnected = True Then
            If (MainForm_ATM.ChkShowRTMsg_Send.Checked = True) Then
                ' BeginInvoke passes the message as the sender argument, and ShowMsgSendToServer
                ' reads it back with sender.ToString.
                MainForm_ATM.BeginInvoke(New EventHandler(AddressOf ShowMsgSendToServer), msg)
            End If

            ' Every outgoing message is prefixed with the user name and SepPipe2.
            DataSocket_RT.SendMsgToServer(User.UserName & SepPipe2 & msg)
        Else
            MainForm_ATM.BeginInvoke(New EventHandler(AddressOf Process_ServerExitMsg_DC), "SendMsgToServer" & vbCrLf & "IsConnected=False.")

        End If
    End Sub

    ''' <summary>
    ''' Runs on the UI thread and adds a time-stamped line to the send log.
    ''' </summary>
    Public Sub ShowMsgSendToServer(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim msg As String = sender.ToString
        MainForm_ATM.ListBox_RT_Send.Items.Add(Now.ToString("HH:mm:ss") & " ToServer: " & msg)
        ' When the 201st line is added, the whole list is cleared rather than trimmed, so the log
        ' never holds more than 200 lines.
        If MainForm_ATM.ListBox_RT_Send.Items.Count > 200 Then
            MainForm_ATM.ListBox_RT_Send.Items.Clear()
        End If
    End Sub

    ''' <summary>
    ''' The connect event marks the user as logged in to the data server, ends the logging-in state
    ''' and sends the connect request. It touches no form, so it needs no BeginInvoke.
    ''' </summary>
    Public Sub ProcessServerConnected_DC(ByVal SocketName As String, ByVal msg As String) Handles DataSocket_RT.ServerSocketConnected
        User.LoggedIn_DC = True
        User.InLogging_DC = False

        SendConnectReqToServer_DC()
    End Sub

    ''' <summary>
    ''' A socket error is treated as a disconnect, and its text goes to Process_ServerExitMsg_DC on
    ''' the UI thread.
    ''' </summary>
    Public Sub ProcessServerDisconnected_DC(ByVal SocketName As String, ByVal msg As String) Handles DataSocket_RT.SocketError
        MainForm_ATM.BeginInvoke(New EventHandler(AddressOf Process_ServerExitMsg_DC), msg)

    End Sub
    ''' <summary>
    ''' Forwards the failure to the UI thread so that the startup form can be handled there.
    ''' </summary>
    Public Sub ServerCannotConnect_DC(ByVal SocketName As String, ByVal msg As String) Handles DataSocket_RT.CannotConnect
        MainForm_ATM.BeginInvoke(New EventHandler(AddressOf Process_ServerCannotConnect_DC), msg)
    End Sub
    ''' <summary>
    ''' Brings the startup form back and re-enables its login button, so the user can try again.
    ''' </summary>
    Public Sub Process_ServerCannotConnect_DC(sender As Object, e As EventArgs)
        Dim Msg As String = sender.ToString
        Frm_StartUp.Show()
        Frm_StartUp.BringToFront()
        If Frm_StartUp.Btn_LogIn.Enabled = False Then
            Frm_StartUp.Btn_LogIn.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' Layout: type code, CommandSeprator, identifier, then optionally SepPipe and a body. For
    ''' example, if the separator is found at j = 4, characters 1 to 3 are the type and the rest
    ''' starts at 4 plus the separator's length. The identifier chooses the handler.
    ''' </summary>
    Public Sub GotRTMsgFromServer_DC(ByVal SocketName As String, ByVal msg As String) Handles DataSocket_RT.GotMsg
        Dim MsgType As String = ""

        ' Messages that arrive during shutdown are dropped before any counting or parsing.
        If ProgramClosing_C.ProgramInClosing Then
            Exit Sub
        End If

        ' Any exception raised while parsing or handling one message is caught here, and that
        ' message is dropped. Handlers queued with BeginInvoke run later, outside this Try.
        Try
            Dim LinkLen As Integer = msg.Length
            ' Empty messages still go through the parsing below but are not counted.
            If (LinkLen) > 0 Then
                RcvMsgNum = RcvMsgNum + 1
            End If

            If (MainForm_ATM.ChkShowMsgFromServer.Checked = True) Then
                MainForm_ATM.BeginInvoke(New EventHandler(AddressOf ShowMsgFromServer_DC), msg)
            End If
            ' A message without the command separator skips the identifier dispatch and goes to
            ' ProcessRTDataMsg_DC whole.
            Dim j As Integer = InStr(msg, DataSocket_RT.CommandSeprator) '这一步分离信息类型代码和信息本体
            If (j > 0) Then
                MsgType = Mid(msg, 1, j - 1)
                msg = Mid(msg, j + DataSocket_RT.CommandSeprator.Length)
                ' The body starts one character after SepPipe.
                j = InStr(msg, SepPipe) '这一步分离信息类型代码和信息本体
                Dim MsgIden, MsgBody As String
                If (j > 0) Then
                    MsgIden = Mid(msg, 1, j - 1)
                    MsgBody = Mid(msg, j + 1)
                Else
                    ' With no SepPipe, the whole remainder becomes the identifier and the body is
                    ' empty.
                    MsgIden = msg
                    MsgBody = ""
                End If

                ' Chunk identifiers have the form SecList_market_n. Only a three-part name whose
                ' last part is numeric is stored. "SecList_CA_Complete" fails IsNumeric and
                ' reaches the Select below, and markets other than CA or US are ignored.
                If InStr(MsgIden, "SecList_") > 0 Then
                    Dim s() As String = Split(MsgIden, "_")

                    If s.Length = 3 Then
                        If IsNumeric(s(2)) = True Then
                            If s(1) = "CA" Then
                                ' Chunk 0 starts a new list and discards any leftover text, so
                                ' chunk 0 must arrive before the chunks that follow it.
                                If s(2) = "0" Then

                                    Str_SecList_CA_FD = MsgBody
                                Else
                                    Str_SecList_CA_FD = Str_SecList_CA_FD & "^^^^^" & MsgBody
                                End If
                            ElseIf s(1) = "US" Then
                                If s(2) = "0" Then

                                    Str_SecList_US_FD = MsgBody
                                Else
                                    Str_SecList_US_FD = Str_SecList_US_FD & "^^^^^" & MsgBody
                                End If
                            End If
                        End If
                    End If
                End If

                ' Most cases queue their handler on the UI thread. Market data, watch and sector
                ' lists, security-list parsing, symbol deletion and the message boxes run directly
                ' on the thread that raised GotMsg.
                Select Case MsgIden '以下处理信息体
                    Case "Connected"
                        MainForm_ATM.BeginInvoke(New EventHandler(AddressOf Process_ServerConnectMsg_RT), MsgIden)
                    Case "UserInfo"
                        MainForm_ATM.BeginInvoke(New EventHandler(AddressOf ProcessUserInfoMsg_DC), MsgBody)
                    Case "AlertSettings"
                        MainForm_ATM.BeginInvoke(New EventHandler(AddressOf MsgFromServer_DC.ProcessAlertSettingsMsg), MsgBody)
                    Case "UserSettings"
                        MainForm_ATM.BeginInvoke(New EventHandler(AddressOf MsgFromServer_DC.ProcessUserSettingsMsg), MsgBody)

                    ' These login rejections show modal message boxes on the receiving thread, so
                    ' this handler waits until each box is dismissed.
                    Case "Invalid user logIn!"
                        MessageBox.Show("Invalid user!", "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button1, MessageBoxOptions.DefaultDesktopOnly)
                    Case "Wrong PassWord!"
                        MessageBox.Show("Wrong PassWord!", "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button1, MessageBoxOptions.DefaultDesktopOnly)
                    Case "User logged in already!"
                        MessageBox.Show("This userName is logged in!", "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button1, MessageBoxOptions.DefaultDesktopOnly)

                    Case "SecListCount_CA" '注意：用户登录后服务器自动发送SecListCount_CA，不需要另外请求，然后紧跟着也会发送SecList_CA_Complete、SecListCount_US、SecList_US_Complete，不需要另外请求
                        ' The count becomes the progress bar's maximum. A body that is not numeric
                        ' makes CInt throw, and the Try above drops the message.
                        SecListCACount = CInt(MsgBody)
                        MainForm_ATM.BeginInvoke(New EventHandler(AddressOf SetLogProgressBarMax), secListCACount.ToString())
                        SendSecListReqToServer_DC("CA", True) '传递过来SecListCount_CA即发送请求
                    Case "SecList_CA_Complete"
                        ' The buffered chunks are parsed only once completion arrives, then the
                        ' buffer is emptied and the CA flag is set.
                        ProcessSecListMsg(Str_SecList_CA_FD, "CA")
                        Str_SecList_CA_FD = ""
                        User.GotSecList_CA = True
                    Case "SecListCount_US"

                        SecListUSCount = CInt(MsgBody)
                        MainForm_ATM.BeginInvoke(New EventHandler(AddressOf SetLogProgressBarMax), secListUSCount.ToString())

                        SendSecListReqToServer_DC("US", True) '传递过来SecListCount_US即发送请求
                    ' US completion ends the security-list phase. It shows a completion message if
                    ' the download was started for search, and otherwise loads local info. In both
                    ' cases it then requests the volume-alert list.
                    Case "SecList_US_Complete"
                        ProcessSecListMsg(Str_SecList_US_FD, "US")

                        User.GotSecList_US = True
                        User.GotSecLists = True
                        If DnLoadSecList_ForSearch = True Then
                            MainForm_ATM.BeginInvoke(New EventHandler(AddressOf SetLogProgressMsg), "DownLoad Completed!")
                        Else
                            MainForm_ATM.BeginInvoke(New EventHandler(AddressOf loadLocalInfo))
                        End If

                        SendVolAlertsListReqToServer_DC()

                    Case "FearGreedIndex"
                        Dim Len As Long = MsgBody.Length
                        MainForm_ATM.BeginInvoke(New EventHandler(AddressOf FearGreedIndex_CNN.ProcessFearGreedIndexMsg), MsgBody)

                    Case "Alert_AllVolAlerts"
                        MainForm_ATM.BeginInvoke(New EventHandler(AddressOf ProcessAllVolAlertMsg), MsgBody)
                        ' The flag is set when the handler is queued, before ProcessAllVolAlertMsg
                        ' has run on the UI thread.
                        User.GotMixAlert_Vol = True
                    Case "Alert_AllPatternAlerts"
                        MainForm_ATM.BeginInvoke(New EventHandler(AddressOf Alerts_Trend.ProcessAllPatternAlertMsg), MsgBody)
                        User.GotMixAlert_Pattern = True
                    Case "InsiderTopFilers"
                        MainForm_ATM.BeginInvoke(New EventHandler(AddressOf InsiderTrading.ProcessInsiderTopFilers), MsgBody)
                    ' Watch lists become sectors in WatchListFile. The ER_In1Week list also
                    ' finishes login; see ProcessServerWatchListMsg.
                    Case "NewStockList"
                        ProcessServerWatchListMsg(MsgBody, "NewStocks")

                    ' Sector name lists replace the contents of the matching shared Collection.
                    Case "SectorAtomList"
                        ProcessSectorServerListMsg(MsgBody, "SectorAtom")

                    Case "SectorServerList_CA"
                        ProcessSectorServerListMsg(MsgBody, "SectorServer_CA")
                    Case "SectorServerList_US"
                        ProcessSectorServerListMsg(MsgBody, "SectorServer_US")
                    Case "ER_In1dayList"
                        ProcessServerWatchListMsg(MsgBody, "ER_In1day")
                    Case "ER_In2daysList"
                        ProcessServerWatchListMsg(MsgBody, "ER_In2days")
                    Case "ER_In1WeekList"
                        ProcessServerWatchListMsg(MsgBody, "ER_In1Week")
                    ' The server has sent the alert lists, so the auto-trade list and the user's
                    ' alert list are reloaded from their files on the UI thread.
                    Case "AlertListsSent"

                        MainForm_ATM.BeginInvoke(New EventHandler(AddressOf AutoTrading.LoadAutoTradeListFromFile_C))
                        MainForm_ATM.BeginInvoke(New EventHandler(AddressOf LoadMyAlertListFromFile_C))
                    Case "NewsUpdated"

                    Case "AllNews_CA"
                        ' Both news cases pass the whole remainder, identifier included, instead
                        ' of the body alone.
                        MainForm_ATM.BeginInvoke(New EventHandler(AddressOf MsgFromServer_DC.ProcessAllNewsMsg), msg)
                    Case "AllNews_US"
                        MainForm_ATM.BeginInvoke(New EventHandler(AddressOf MsgFromServer_DC.ProcessAllNewsMsg), msg)

                    Case "Chat"
                        MainForm_ATM.BeginInvoke(New EventHandler(AddressOf ProcessChatMsg), MsgBody)
                    Case "ServerNotice"
                        ShowErrorMsg(MsgBody)
                    Case "Exit"

                        MainForm_ATM.BeginInvoke(New EventHandler(AddressOf Process_ServerExitMsg_DC), MsgIden)
                    Case "Error_Server"
                        ' Server errors use "^^^^" as a line break, which is turned into vbCrLf
                        ' before display.
                        MessageBox.Show(Replace(MsgBody, "^^^^", vbCrLf), "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button1, MessageBoxOptions.DefaultDesktopOnly)
                    Case "SW Server Down!"

                        MainForm_ATM.BeginInvoke(New EventHandler(AddressOf Process_SW_ServerDnMsg_RT))

                    ' Level 1, level 2, trade, history and fundamental data are handled on the
                    ' receiving thread, in the order the messages arrive.
                    Case "L1"
                        MsgL1_Num = MsgL1_Num + 1

                        L1_C.ProcessL1Msg(MsgBody)
                    Case "L2_O"
                        MsgL2_O_Num = MsgL2_O_Num + 1

                        L2_C.ProcessMsg_L2ByOrder(MsgBody)
                    Case "L2_P"
                        MsgL2_P_Num = MsgL2_P_Num + 1

                        L2_C.ProcessMsg_L2ByPrice(MsgBody)
                    Case "TL"
                        MsgTL_Num = MsgTL_Num + 1

                        L1_C.ProcessTLMsg(MsgBody)
                    Case "TH_Msg"
                        MsgTH_Num = MsgTH_Num + 1

                        TradeProcess.ProcessTradesHSTMsg(MsgBody)
                    Case "FD"
                        MsgF_Num = MsgF_Num + 1

                        ProcessFundamentalMsg_MultSymbol(MsgBody, False)

                    Case "DeleteSymbol"
                        DeleteSymbolFromSecList(MsgBody)

                    ' ReqL1KeepAlive, S, C and any unknown identifier cause no action.
                    Case "ReqL1KeepAlive"

                    Case "Z"
                        ' "Z" carries the SW server's clock, which is used to detect a new trading
                        ' day.
                        MainForm_ATM.BeginInvoke(New EventHandler(AddressOf ProcessSWServerClock), MsgBody)

                    Case "PreMKTTopGain_CA"
                        ' The pre-market top lists are ignored until the watch lists have finished
                        ' loading. Top-active also needs CanPreMktVol to be "T", in either case.
                        If User.GotAllAlertLists Then
                            MainForm_ATM.BeginInvoke(New EventHandler(AddressOf ProcessPreMktTopGainMsg), MsgBody)
                        End If
                    Case "PreMKTTopLoss_CA"
                        If User.GotAllAlertLists Then
                            MainForm_ATM.BeginInvoke(New EventHandler(AddressOf ProcessPreMktTopLossMsg), MsgBody)
                        End If
                    Case "PreMKTTopActive_CA"
                        If User.GotAllAlertLists Then
                            If User.CanPreMktVol.ToUpper = "T" Then
                                MainForm_ATM.BeginInvoke(New EventHandler(AddressOf ProcessPreMktTopActiveMsg), MsgBody)
                            End If
                        End If

                    Case "Alert_Volume"
                        MsgAlertVol_Num = MsgAlertVol_Num + 1
                        MainForm_ATM.BeginInvoke(New EventHandler(AddressOf ProcessAlertVolMsg), MsgBody)
                    Case "Alert_Pattern"
                        MsgAlertPattern_Num = MsgAlertPattern_Num + 1
                        ' Single pattern alerts are counted always but are handled only once the
                        ' full pattern-alert list has been received.
                        If User.GotMixAlert_Pattern = True Then
                            MainForm_ATM.BeginInvoke(New EventHandler(AddressOf Alerts_Trend.ProcessAlertMsg_Pattern), MsgBody)
                        End If
                    Case "AlertTrendHST"
                        MainForm_ATM.BeginInvoke(New EventHandler(AddressOf Alerts_Trend.Process_AlertPatternHSTMsg), MsgBody)
                    Case "Alert_News"
                        MsgNews_Num = MsgNews_Num + 1

                        ' New news items and processed-news notices need the full US news list to
                        ' be loaded first.
                        If User.GotAllNews_US Then
                            MainForm_ATM.BeginInvoke(New EventHandler(AddressOf ProcessNewNewsMsg), MsgBody)
                        End If
                    Case "NewsProcessed_S"
                        If User.GotAllNews_US Then
                            MainForm_ATM.BeginInvoke(New EventHandler(AddressOf NewsProcess.ProcessNewsProcessed_C), MsgBody)
                        End If
                    Case "Alert_NewsSymbolChg"
                        ' This check compares with "T" exactly, unlike the case-insensitive
                        ' CanPreMktVol check above.
                        If User.CanModifySInfo = "T" Then
                            MainForm_ATM.BeginInvoke(New EventHandler(AddressOf ProcessNewsSymbolChgMsg), MsgBody)
                        End If
                    Case "Alert_BrokerEx"
                        MainForm_ATM.BeginInvoke(New EventHandler(AddressOf ProcessBrokerExMsg), MsgBody)

                    Case "BrokerSum"

                        MainForm_ATM.BeginInvoke(New EventHandler(AddressOf ProcessBrokerSumMsg), MsgBody)

                    Case "ScanTopList"
                        MsgTopList_Num = MsgTopList_Num + 1

                        MainForm_ATM.BeginInvoke(New EventHandler(AddressOf TopList_Process.ProcessScanTopListMsg), MsgBody)
                    Case "SecInsiderInfo"
                        MainForm_ATM.BeginInvoke(New EventHandler(AddressOf InsiderTrading.ProcessSecInsiderInfo), MsgBody)
                    Case "SC"
                        MainForm_ATM.BeginInvoke(New EventHandler(AddressOf ProcessServerClock), MsgBody)
                    Case "ReqHST_IB"
                        Dim qqwe As Integer = 1
                        If User.IBLoggedIn = True Then
                            ' The history request passes the whole remainder on, and only while
                            ' the broker session is logged in.
                            Broker_IB_HST.ReqHST_IB_Winform(msg)
                        End If

                    Case "HST_Msg"
                        MsgHST_Num = MsgHST_Num + 1
                        MainForm_ATM.BeginInvoke(New EventHandler(AddressOf HST_Module.ProcessHSTMsg), MsgBody)
                    Case "NewsContent"
                        MainForm_ATM.BeginInvoke(New EventHandler(AddressOf ShowNewsContent), MsgBody)
                    Case "S"
                    Case "N"
                        ' "N" also passes the remainder with its identifier, not the body alone.
                        ProcessLastNewsMsg(msg)
                    Case "C"
                    Case Else
                End Select
            Else
                ' Messages without a type prefix are treated as comma-separated data lines.
                ProcessRTDataMsg_DC(msg)
            End If
        Catch ex As Exception
            iiii = 1
        End Try
    End Sub

    ''' <summary>
    ''' Splits the line on commas and takes the first field as the message type.
    ''' </summary>
    Public Sub ProcessRTDataMsg_DC(ByRef LineStr As String)
        Dim sd() As String
        Dim s3 As String = Left(LineStr, 3)
        Dim msgType As String
        ' For a DAT or DBT line longer than 20 characters, only its first 20 characters are split.
        ' For a 50-character "DAT,..." line, sd then holds just the leading fields.
        If (s3 = "DAT" Or s3 = "DBT") And LineStr.Length > 20 Then
            s3 = Left(LineStr, 20) '加速Split
            sd = Split(s3, ",")
        Else
            sd = Split(LineStr, ",")
        End If

        If InStr(LineStr, "Clock", CompareMethod.Text) > 0 Then '多数clock
            Dim qqq = 1
        ElseIf InStr(LineStr, "Alert", CompareMethod.Text) > 0 Then '后期几乎不用,研究
            Dim qqq = 1
        End If
        msgType = sd(0)
    End Sub

    ''' <summary>
    ''' Adds the list's symbols to a sector named ListName and saves them to WatchListFile.
    ''' </summary>
    Public Sub ProcessServerWatchListMsg(ByRef LineStr As String, ListName As String)
        AddSymbolsToSector(LineStr, ListName, WatchListFile)
        If ListName = "ER_In1Week" Then
            User.GotAllAlertLists = True '这是最后一步，所有操作完成才可以下单
            ' After the flag is set, the watch-list securities are built and local news is loaded
            ' on the UI thread.
            GetSecurityInWatchList()

            MainForm_ATM.BeginInvoke(New EventHandler(AddressOf LoadLocalNewsInfoFromFile))
        End If
    End Sub
    ''' <summary>
    ''' Maps the list name to one of three shared Collections. An unknown name returns without
    ''' changing anything.
    ''' </summary>
    Public Sub ProcessSectorServerListMsg(msgBody As String, ListName As String)
        Dim mySectorList As Collection
        If ListName = "SectorAtom" Then
            mySectorList = SectorAtomList
        ElseIf ListName = "SectorServer_CA" Then
            mySectorList = SectorServerList_CA
        ElseIf ListName = "SectorServer_US" Then
            mySectorList = SectorServerList_US
        Else
            mySectorList = Nothing
        End If

        If mySectorList Is Nothing Then
            Exit Sub
        Else
            ' The list is emptied before refilling, so each message replaces the previous
            ' contents.
            mySectorList.Clear()
            Dim s() As String = Split(msgBody, "^^")
            If User.Language = "Chinese" Then
                For i As Integer = 0 To s.Count - 1
                    ' With Chinese selected, the translated name is both the key and the item, so
                    ' two names that translate alike are kept once.
                    s(i) = Translation_SectorServer.GetSectorChineseName(s(i))
                    ' Collection keys compare without regard to case, so names that differ only in
                    ' case are stored once.
                    If mySectorList.Contains(s(i)) = False Then
                        mySectorList.Add(s(i), s(i))
                    Else
                        iiii = 1
                    End If
                Next
            Else
                For i As Integer = 0 To s.Count - 1


                    If mySectorList.Contains(s(i)) = False Then
                        mySectorList.Add(s(i), s(i))
                    Else
                        iiii = 1
                    End If
                Next
            End If
        End If
    End Sub
    ''' <summary>
    ''' Shows connection progress on the startup form, except for messages that begin with "SC".
    ''' </summary>
    Public Sub ShowConnectionMsg_RT(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim msg As String = sender.ToString
        If Left(msg, 2) <> "SC" Then
            Frm_StartUp.lblLoadProgress.Text = (msg)
        End If
    End Sub
    ''' <summary>
    ''' Runs on the UI thread via BeginInvoke and blocks it until the user closes the notice that
    ''' the server's SW connection is being re-established.
    ''' </summary>
    Public Sub Process_SW_ServerDnMsg_RT()
        MessageBox.Show("Server端SW服务器断开！正在尝试重新连接", "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button1, MessageBoxOptions.DefaultDesktopOnly)

    End Sub

    ''' <summary>
    ''' Sets the startup form's progress bar during the login download, or the status dialog's bar
    ''' during a download started for search.
    ''' </summary>
    Public Sub SetLogProgressBarValue(ByVal sender As Integer, ByVal e As EventArgs)
        If DnLoadSecList_ForSearch = False Then
            Frm_StartUp.ProgressBarStart.Value = sender
        Else
            dlgStatus.ProgressBarStatus.Value = sender
        End If

    End Sub

    ''' <summary>
    ''' The count arrives as text. For "5000", the label reads "DownLoading SecList...5000" and the
    ''' bar's Maximum becomes 5000.
    ''' </summary>
    Public Sub SetLogProgressBarMax(ByVal sender As String, ByVal e As EventArgs)
        If DnLoadSecList_ForSearch = False Then
            Frm_StartUp.lblLoadProgress.Text = ("DownLoading SecList..." & CInt(sender).ToString())
            Frm_StartUp.ProgressBarStart.Maximum = CInt(sender.ToString)
        Else
            dlgStatus.lblMsg.Text = ("DownLoading SecList..." & CInt(sender).ToString())
            dlgStatus.ProgressBarStatus.Maximum = CInt(sender.ToString)
        End If
    End Sub
    ''' <summary>
    ''' Only the exact text "DownLoad Completed!" ends a search download. Any other text is just
    ''' shown.
    ''' </summary>
    Public Sub SetLogProgressMsg(ByVal sender As String, ByVal e As EventArgs)
        If DnLoadSecList_ForSearch = False Then
            Frm_StartUp.lblLoadProgress.Text = sender.ToString
        Else
            dlgStatus.Show()
            dlgStatus.BringToFront()
            dlgStatus.lblMsg.Text = sender.ToString
            If sender.ToString = "DownLoad Completed!" Then
                dlgStatus.Visible = False
                ' Clearing the flag sends later progress updates to the startup form again.
                DnLoadSecList_ForSearch = False
                MainForm_ATM.Panel_Search.StopWatch_DBSearch.Stop()
                Dim elapsedTime As TimeSpan = MainForm_ATM.Panel_Search.StopWatch_DBSearch.Elapsed
                MainForm_ATM.Panel_Search.StopWatch_DBSearch.Reset()
                ' Reports how long the database update took, in seconds, from the stopped search
                ' stopwatch.
                MessageBox.Show("更新数据库完成, 用时" & elapsedTime.TotalSeconds.ToString & "秒。")
            End If

        End If
    End Sub

    Public Sub ShowMsgFromServer_DC(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim msg As String = sender.ToString
        Dim showMsg As Boolean = False
        ' Matching is by substring, so any message containing "F,", "P," or "Chat|" anywhere is
        ' hidden from the receive log.
        If InStr(msg, "F,") > 0 Or InStr(msg, "P,") > 0 Or InStr(msg, "Chat|") > 0 Then
            showMsg = False
        Else
            showMsg = True
        End If
        If showMsg = True Then
            MainForm_ATM.ListBox_RT_Rcv.Items.Add("FromServer_DC: " & msg)
            ' Same cap as the send log: the 201st line clears the whole list.
            If MainForm_ATM.ListBox_RT_Rcv.Items.Count > 200 Then
                MainForm_ATM.ListBox_RT_Rcv.Items.Clear()
            End If

        End If
    End Sub
    ''' <summary>
    ''' For each of User.ChartIndexNum index charts, applies the bar size only when one is given,
    ''' sets the extended-hours flag and requests history for charts that have a symbol.
    ''' </summary>
    Public Sub ShowChartIndex(ByVal BarSize As String)
        For i As Integer = 0 To User.ChartIndexNum - 1
            Dim c As CandleChart = ChartIndex_1(i)
            If BarSize IsNot Nothing AndAlso BarSize.Length > 0 Then
                c.BarSize = BarSize
            End If
            c.ExtHrs = (ExtHrsForIntradayChart)
            If c.Symbol IsNot Nothing Then
                If c.Symbol.Length > 0 Then
                    ReqHSTForChart(c)
                End If
            End If
        Next
    End Sub

    ''' <summary>
    ''' The first pass gives every detail window's trimmed symbol to its level 2 control and to its
    ''' four candle charts. The second pass refreshes the windows whose symbols are valid.
    ''' </summary>
    Public Sub ShowDetailGroupForms()

        For i As Integer = 0 To User.FormDetailNum - 1
            With CtrlDetailWindow(i)

                Dim Symbol As String = .Cmb_Symbol.Text.Trim
                .Level2Control1.Symbol = Symbol
                For j As Integer = 0 To 3
                    .CandleChart(j).Symbol = Symbol
                Next
            End With

        Next

        For i As Integer = 0 To User.FormDetailNum - 1

            Dim Symbol As String = CtrlDetailWindow(i).Cmb_Symbol.Text.Trim


            If Symbol.Length > 0 And SymbolIsValid(((Symbol))) = True Then
                CAInsider.gotSecInsiderData = False
                CtrlDetailWindow(i).Cmb_Symbol.Text = (Symbol)
                ' Security info is shown again only after a reconnect, not on the first connect.
                If DataSocket_RT.IsFirstTimeConnect = False Then

                    CtrlDetailWindow(i).ShowSecurityInfo(GetSecurityFromSymbol(((Symbol)), False)) '注：L2将会在L1data到达后刷新，此时还没有详情信息，显示会是0.  现在还取消了ShowSecurityInFo的头两行，所以需要手动更新，握手连接后再次更新
                End If

                ' MyRndSleep.Next(10, 25) returns 10 to 24, so the value passed to Delay ranges
                ' from 100 to 240, which spreads out the windows' refreshes.
                Delay(MyRndSleep.Next(10, 25) * 10)

            End If
        Next
    End Sub
    ''' <summary>
    ''' Chat bodies are account~^^~text. "A1~^^~hello" adds "A1 hello" and brings the chat panel
    ''' forward. A body with fewer than two parts is ignored, and any text after a second separator
    ''' is dropped.
    ''' </summary>
    Public Sub ProcessChatMsg(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim msg As String = sender.ToString.Trim
        Dim account As String
        Dim msgBody() As String = Split(msg, "~^^~")
        If msgBody.Length < 2 Then Exit Sub
        account = msgBody(0)
        msg = msgBody(1)

        With Panel_Chat.ListBoxChat.Items
            .Add(account & " " & msg)
        End With
        Panel_Chat.Visible = True
        Panel_Chat.BringToFront()

    End Sub
    ''' <summary>
    ''' Uses the same account~^^~text layout as ProcessChatMsg and ignores bodies with fewer than
    ''' two parts.
    ''' </summary>
    Public Sub ProcessServerNoticeMsg(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim msg As String = sender.ToString.Trim
        Dim account As String
        Dim msgBody() As String = Split(msg, "~^^~")
        If msgBody.Length < 2 Then Exit Sub
        account = msgBody(0)
        msg = msgBody(1)

    End Sub

    ''' <summary>
    ''' The body holds at least seven comma fields: symbol, date, buy shares, sell shares, average
    ''' price, last price and cumulative value. The row puts the date before the symbol and leaves
    ''' the third column empty.
    ''' </summary>
    Public Sub ProcessBrokerSumMsg(ByVal sender As String, ByVal e As System.EventArgs)
        Dim msg As String = sender.ToString
        Dim s() As String = Split(msg, ",")
        Dim Symbol As String = s(0)
        Dim DateLong As String = s(1)
        Dim BuyShare As String = s(2)
        Dim SellShare As String = s(3)
        Dim AvgPrice As String = s(4)
        Dim LastPr As String = s(5)
        Dim CumValHeld As String = s(6)
        Dim mySec As SecurityClass = GetSecurityFromSymbol(Symbol, True)
        BrokerHoldingPanel.dgvBrokerSum.Rows.Add(DateLong, Symbol, "", BuyShare, SellShare, AvgPrice, LastPr, CumValHeld)
        ' The news and holding columns are filled in the row just added, which is the grid's last
        ' row.
        ShowLastestNewsInGrid(BrokerHoldingPanel.dgvBrokerSum.Rows.Count - 1, mySec, BrokerHoldingPanel.dgvBrokerSum)
        ShowHoldingAndOrderInAlertGrid(BrokerHoldingPanel.dgvBrokerSum.Rows.Count - 1, mySec, BrokerHoldingPanel.dgvBrokerSum, "Both")

    End Sub
    Public Sub ProcessBrokerExMsg(ByVal sender As String, ByVal e As System.EventArgs)


    End Sub
    Public Sub SendReqRTMsg_DC(ByVal reqType As String, ByVal Symbol As String)
        ' The request type and symbol are joined with SepPipe. The user-name prefix is added by
        ' SendRTMsgToServer_DC.
        SendRTMsgToServer_DC(reqType & SepPipe & Symbol)
    End Sub

    ''' <summary>
    ''' Records the heartbeat time in seconds from TickCount; for example, 123456 ticks become
    ''' 123.456. A heartbeat is sent back only when the clock body is longer than one character.
    ''' </summary>
    Public Sub ProcessServerClock(sender As String, e As EventArgs)
        Dim msg As String = sender.ToString
        User.HeartBeatTick = Environment.TickCount / 1000
        If msg.Length > 1 Then
            SendHeartBeatToServer_DC()
        End If
    End Sub

    ''' <summary>
    ''' Hour threshold that ProcessSWServerClock compares with the server clock's hour.
    ''' </summary>
    Dim fc As Integer
    ''' <summary>
    ''' Turns the SW clock timestamp into a time adjusted for daylight saving and reads its hour. An
    ''' hour below fc is treated as a new day.
    ''' </summary>
    Public Sub ProcessSWServerClock(sender As Object, e As EventArgs)
        Dim msg As String = sender.ToString
        ' The body must hold a timestamp after the first SepPipe, or the message is ignored.
        Dim s() As String = Split(msg, SepPipe)
        If s.Length < 2 Then Exit Sub
        Dim dt As DateTime = GetTimeFromStamp(s(1), DayLightSavingTime)
        ' The hour is taken from the time formatted as 24-hour "HH:mm:ss". For example,
        ' "09:30:15" becomes "09", which is 9. Replace removes a colon when the hour has one
        ' digit.
        Dim sTime As String = dt.ToString("HH:mm:ss", Globalization.CultureInfo.InvariantCulture)
        sTime = Mid(sTime, 1, 2)

        sTime = Replace(sTime, ":", "")
        If CInt(sTime) < fc Then

            ' The new date comes from the local clock, not from the server timestamp, and the six
            ' CA and US top-list grids are cleared for the new day.
            CurrentDateLong = Now.ToString("yyyyMMdd")
            Panel_TopList.Ctrl_CAGainer.MyDgv.Rows.Clear()
            Panel_TopList.Ctrl_CAActive.MyDgv.Rows.Clear()
            Panel_TopList.Ctrl_CALooser.MyDgv.Rows.Clear()
            Panel_TopList.Ctrl_USGainer.MyDgv.Rows.Clear()
            Panel_TopList.Ctrl_USActive.MyDgv.Rows.Clear()
            Panel_TopList.Ctrl_USLooser.MyDgv.Rows.Clear()
        End If
    End Sub
End Module
