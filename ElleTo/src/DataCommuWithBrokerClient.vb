Imports System
Imports System.Net.Sockets
Public Module DataCommuWithBrokerClient
    ''' <summary>
    ''' Raises GetMessage for each incoming client message, which ProcessMsgFromBrokerClient
    ''' handles.
    ''' </summary>
    Public WithEvents Socket_Server As New Class_TCPServer
    Public StrBuilderFromBrokerCollection As New Collection

    ''' <summary>
    ''' Resets the client tree to a single "Connected Clients" head node, then sets the server to
    ''' port 5115 with at most 10 clients, using the local user name, local IP and SepPipe as the
    ''' command separator.
    ''' </summary>
    Public Sub InitializeBrokerClientsSocket()


        MainForm_ATM.TViewCliConnection.Nodes.Clear()
        TNodeConnection = MainForm_ATM.TViewCliConnection.Nodes.Add("Head", "Connected Clients")
        MainForm_ATM.TViewCliConnection.ExpandAll()


        With Socket_Server
            .MyHostName = User.UserName
            .MyIp = myIp
            .MyPort = 5115
            .MaxClientNum = 10
            .CommandSeprator = SepPipe
        End With

    End Sub

    ''' <summary>
    ''' Called through BeginInvoke with the user name as sender. It adds a top-level node, which is
    ''' the only level RemoveNode scans.
    ''' </summary>
    Public Sub SetNode(sender As Object, e As EventArgs)
        Dim nodeText As String = sender.ToString()
        MainForm_ATM.TViewCliConnection.Nodes.Add(nodeText)
        MainForm_ATM.TViewCliConnection.ExpandAll()
    End Sub

    Public Sub RemoveNode(sender As Object, e As EventArgs)
        Dim user As String = sender.ToString()
        Dim node As System.Windows.Forms.TreeNode
        Dim nodeText As String
        Try
            ' Runs backwards so that removing a node does not shift the indices still to be
            ' visited.
            For i As Integer = MainForm_ATM.TViewCliConnection.Nodes.Count - 1 To 0 Step -1
                node = MainForm_ATM.TViewCliConnection.Nodes(i)
                If node IsNot Nothing AndAlso node.Text.Trim() <> "Connected Clients" Then
                    nodeText = node.Text.Trim()
                    ' Only the text before the first pipe is compared, so a node "Bob | extra"
                    ' matches user "Bob".
                    Dim n As Integer = InStr(nodeText, "|")
                    If n > 0 Then nodeText = Mid(nodeText, 1, n - 1).Trim()
                    If nodeText = user Then node.Remove()
                End If
            Next
            MainForm_ATM.TViewCliConnection.ExpandAll()
        Catch ex As Exception
        End Try
    End Sub


    Public Sub ProcessClientConnected(ByRef ClientID As String, ByRef ClientSocket As Socket, ByVal LinkedNum As Integer)

    End Sub

    ''' <summary>
    ''' Messages have the form "user|Command|...", and at least two pipe-separated fields are
    ''' expected. Account and order handlers run on the UI thread through BeginInvoke and receive
    ''' the whole message as sender. Connected and Exit are handled on the calling thread.
    ''' </summary>
    Public Sub ProcessMsgFromBrokerClient(ByVal msg As String) Handles Socket_Server.GetMessage
        If MainForm_ATM.ChkShowBrokerClientMsg.Checked Then MainForm_ATM.BeginInvoke(New EventHandler(AddressOf ShowClientMsg), New Object() {msg})
        Dim msgParts() As String = Split(msg.Trim(), "|")
        Dim fromUser As String = msgParts(0).Trim()
        ' For example, "Alice|AccountSummary|..." gives fromUser "Alice" and is queued to
        ' Account.ProcessAccountSummaryMsg. Commands with no matching case, and the two cancel
        ' cases, do nothing.
        Select Case msgParts(1)
            Case "Connected"
                ' The whole trimmed message is stored as the client id.
                BrokerClientConnected(fromUser, msg.Trim())
            Case "Exit"
                BrokerClientDisconnected(fromUser)
            Case "AccountSummary"
                MainForm_ATM.BeginInvoke(New EventHandler(AddressOf Account.ProcessAccountSummaryMsg), New Object() {msg})
            Case "AccountHolding"
                MainForm_ATM.BeginInvoke(New EventHandler(AddressOf Account.ProcessAccountHoldingMsg), New Object() {msg})
            Case "AccountOrderStatus"
                MainForm_ATM.BeginInvoke(New EventHandler(AddressOf Account.ProcessAccountOrderStatusMsg), New Object() {msg})
            Case "NewOrderStatus"
                MainForm_ATM.BeginInvoke(New EventHandler(AddressOf OrderProcess.ProcessNewOrderStatusMsg), New Object() {msg})
            Case "OrderStatusChangeInfo"
                MainForm_ATM.BeginInvoke(New EventHandler(AddressOf Account.ProcessOrderStatusChangeInfoMsg), New Object() {msg})
            Case "BrokerLogOut"
                ShowMsgHandler.ShowErrorMsg(msg)
            Case "CancelOrderPre"
            Case "CancelOrderStatus"
        End Select
    End Sub

    Public Sub ShowClientMsg(ByVal sender As Object, ByVal e As EventArgs)
        Dim msg As String = sender.ToString()
        ' The log keeps every entry, and the box is rewritten with the full text each time.
        MsgBrokerClient = MsgBrokerClient & vbCrLf & "Rcv:" & msg
        MainForm_ATM.RtxBrokerClientsMsg.Text = MsgBrokerClient
    End Sub

    ''' <summary>
    ''' Every message is prefixed with the local user name and a pipe. Names starting with "Ctrl_"
    ''' go to the in-process Ctrl_Broker whose BKName follows that prefix, and all other registered
    ''' names go over the socket.
    ''' </summary>
    Public Sub SendMsgToBrokerClient(ByVal userName As String, ByVal msg As String)
        iiii = 1
        Dim broker As Ctrl_Broker
        If BrokerClientList.ContainsKey(userName) Then
            If userName.Length >= 5 AndAlso userName.Substring(0, 5) = "Ctrl_" Then
                For Each broker In CtrlBrokerList
                    If "Ctrl_" & broker.BKName = userName Then
                        broker.ProcessRTDataMsg(User.UserName & "|" & msg)
                        Exit For
                    End If
                Next
            Else
                Socket_Server.SendMsgToClient(userName, User.UserName & "|" & msg)
            End If
        End If
        ' "ALL", in any letter case, broadcasts to every socket client and to every Ctrl_Broker.
        If userName.ToUpper() = "ALL" Then
            Socket_Server.SendMsgToAllClient(User.UserName & "|" & msg)
            For Each ctrlBroker As Ctrl_Broker In CtrlBrokerList
                ctrlBroker.ProcessRTDataMsg(User.UserName & "|" & msg)
            Next
        End If
    End Sub

    Public Sub SendMsgToBrokerClientInvoke(ByVal sender As Object, ByVal e As EventArgs)
        Dim userName As String
        ' The sender is expected as "user^^^^msg". For example, "Bob^^^^Ping" sends "<local
        ' user>|Ping" to Bob. Unlike SendMsgToBrokerClient, "Ctrl_" names are not routed to
        ' brokers.
        Dim msg As String = sender.ToString().Trim()
        Dim msgParts() As String = Split(msg, "^^^^")
        userName = msgParts(0)
        msg = msgParts(1)
        If BrokerClientList.ContainsKey(userName) Then Socket_Server.SendMsgToClient(userName, User.UserName & "|" & msg)
        If userName.ToUpper() = "ALL" Then Socket_Server.SendMsgToAllClient(User.UserName & "|" & msg)
    End Sub

    Public Sub ShowSendToBrokerClientMsg(ByVal sender As Object, ByVal e As EventArgs)
        Dim msg As String = sender.ToString()
        ' The entry is always logged, but the box is only refreshed while the checkbox is ticked.
        MsgBrokerClient = MsgBrokerClient & vbCrLf & vbCrLf & "Send:" & msg
        If MainForm_ATM.ChkShowBrokerClientMsg.Checked Then MainForm_ATM.RtxBrokerClientsMsg.Text = MsgBrokerClient
    End Sub

    Public Sub BrokerClientConnected(user As String, ClientId As String)
        ' On a reconnect, the old entry is dropped and its node removal is queued before SetNode,
        ' so the UI thread removes the stale node first.
        If BrokerClientList.Contains(user) Then
            BrokerClientList.Remove(user)
            MainForm_ATM.BeginInvoke(New EventHandler(AddressOf RemoveNode), New Object() {user})
        End If
        BrokerClientList.Add(user, ClientId)
        If MainForm_ATM IsNot Nothing Then MainForm_ATM.BeginInvoke(New EventHandler(AddressOf SetNode), New Object() {user})
        ' Acknowledges the connection back to the client.
        SendMsgToBrokerClient(user, "Connected")
    End Sub

    Public Sub BrokerClientDisconnected(user As String)
        Try
            ' Unknown users are ignored. For a known user, the tree node, the server socket and
            ' the list entry are all removed.
            If BrokerClientList.ContainsKey(user) Then
                MainForm_ATM.BeginInvoke(New EventHandler(AddressOf RemoveNode), New Object() {user})
                Socket_Server.RemoveClientSocket(user)
                BrokerClientList.Remove(user)
            End If
        Catch ex As Exception
            ' Errors are reported in a service-notification message box.
            MessageBox.Show("ClientDisconnected" & vbCrLf & ex.ToString(), "", MessageBoxButtons.OK, MessageBoxIcon.Warning, MessageBoxDefaultButton.Button1, MessageBoxOptions.ServiceNotification)
        End Try
    End Sub
End Module
