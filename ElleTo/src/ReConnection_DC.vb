''' <summary>
''' Keeps the data-server link up. The server's clock (SC) refreshes User.HeartBeatTick; when it
''' stays silent the link is dropped and made again, and the server's Connected reply runs the
''' start-up requests once more.
''' </summary>
Module ReConnection_DC
    ''' <summary>
    ''' Seconds without a server clock after which the link counts as lost. The server sends its
    ''' clock about every 15 seconds.
    ''' </summary>
    Public HeartBeatTimeOut As Integer = 60

    ''' <summary>
    ''' Runs on Timer_HeartBeat (every 30 seconds once start-up is done).
    ''' </summary>
    Public Sub CheckHeartBeat_DC()
        If ProgramClosing_C.ProgramInClosing Or DataSocket_RT.InReconnetting Then Exit Sub
        If Environment.TickCount / 1000 - User.HeartBeatTick <= HeartBeatTimeOut Then
            User.HeartBeatMissed = 0
            Exit Sub
        End If

        User.HeartBeatMissed += 1
        User.HeartBeatMissedTotal += 1
        MainForm_ATM.ListBox_RT_Send.Items.Add(Now.ToString("HH:mm:ss") & " HeartBeat missed, reconnecting...")
        ' The clock is reset so the next check waits a full time-out for the new link.
        User.HeartBeatTick = Environment.TickCount / 1000
        User.LoggedIn_DC = False
        User.InLogging_DC = True
        DataSocket_RT.InReconnetting = True
        DataSocket_RT.ReConnectToServer()
    End Sub

    ''' <summary>
    ''' The link is gone: the server sent Exit, the socket failed, or a send found it closed.
    ''' sender holds the reason. The status turns red and the connect button is enabled again;
    ''' CheckHeartBeat_DC makes the link again.
    ''' </summary>
    Public Sub Process_ServerExitMsg_DC(sender As Object, e As EventArgs)
        If ProgramClosing_C.ProgramInClosing Then Exit Sub
        Dim Msg As String = sender.ToString
        With MainForm_ATM
            If .LblRTStatus.ForeColor = Color.Red And Not DataSocket_RT.IsConnected Then Exit Sub
            .ListBox_RT_Send.Items.Add(Now.ToString("HH:mm:ss") & " Server disconnected: " & Msg)
            .LblRTStatus.ForeColor = Color.Red
            .Lbl_SocketStatus.BackColor = Color.Red
            .btn_RTConnect.Enabled = True
        End With
        User.LoggedIn_DC = False
        ' The server ended the session: the link is closed here.
        If Msg = "Exit" Then DataSocket_RT.CloseSockets()
    End Sub
End Module
