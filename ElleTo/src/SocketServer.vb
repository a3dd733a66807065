Imports System.Net
Imports System.Net.Sockets
Imports System.Threading
Imports System.Text
Imports System.Collections.Concurrent

''' <summary>
''' Runs a TCP server that accepts clients on a background thread and gives each connection three
''' threads sharing one SocketData. One thread reads bytes and splits them into messages at
''' EndOfMsg_Rcv, one hands queued messages to the GetMessage event, and one writes queued outgoing
''' strings. Connected clients live in stateList, keyed by their remote endpoint text and guarded by
''' its SyncRoot. Set MyIp, MyPort and MaxClientNum before StartListen, and use SendMsgToClient to
''' feed a send queue. ProcessSocketDisconnect or CloseAllSockets tear a client down by closing its
''' socket and completing its queues so the blocked threads return.
''' </summary>
Public Class SocketServer_Class
    ''' <summary>
    ''' Joins the client's host text and message text in GetMessage, and joins the host name and
    ''' "Exit" in CloseAllSockets.
    ''' </summary>
    Public Property CommandSeprator = "||"
    ''' <summary>
    ''' Delimiter that ends each incoming message; HandleReceiving splits its buffer on it.
    ''' </summary>
    Public Property EndOfMsg_Rcv As String = "<EOF Msg>"
    ''' <summary>
    ''' Appended to every outgoing message by SendMsgToClient.
    ''' </summary>
    Public Property EndOfMsg_Send As String = "<EOF Msg>"
    Public Property MyHostName As String
    Public Property MyIp As IPAddress
    Public Property MyPort As Integer
    Public Property MsgEncoding As System.Text.Encoding = Encoding.UTF8
    ''' <summary>
    ''' Count of clients added to or removed from stateList, changed under stateList.SyncRoot and
    ''' passed with the connect and disconnect events.
    ''' </summary>
    Public Property LinkedClientNum As Integer
    Public Property MaxClientNum As Integer
    ''' <summary>
    ''' When True, ends the accept loop and every per-client loop at their next check, and keeps the
    ''' listen thread's error box from showing.
    ''' </summary>
    Public Property ListenSocketIsQuit As Boolean
    Public SvrListenSocket As Socket
    Public SvrListenThread As Thread
    Public Done_Svr As New ManualResetEvent(False)      '所以 当事件设置为收到信号时，它会向前线程库释放线程。
    ''' <summary>
    ''' Maps the remote endpoint string to its SocketData; adds, removes and iterations go through
    ''' SyncRoot.
    ''' </summary>
    Public stateList As New Hashtable        '这个值的 线程安全的副本 是通过SyncedList.SyncRoot属性获得的 
    Event GetMessage(ByVal Msg As String)
    Event ClientConnected(ByVal ClientUser_Host As String, ByVal LinkedNum As Integer)
    Event ClientDisconnected(ByVal ClientUser_Host As String, ByVal LinkedNum As Integer)

    Public Sub StartListen()
        ' MyIp and MyPort must be set before this call.
        Dim MyLocalEndPt As New IPEndPoint(MyIp, Integer.Parse(MyPort.ToString))
        ListenSocketIsQuit = False
        SvrListenSocket = New Socket(AddressFamily.InterNetwork, SocketType.Stream, ProtocolType.Tcp)
        SvrListenSocket.Bind(MyLocalEndPt)

        ' The backlog bounds connections waiting for Accept, not the number of linked clients.
        SvrListenSocket.Listen(MaxClientNum)
        ' A Thread object can be started only once, so each call builds a new one.
        SvrListenThread = New Thread(AddressOf ListenThread)   '一个线程只能调用一次start方法 -- ref http://msdn.microsoft.com/en-us/library/system.threading.thread.start.aspx
        SvrListenThread.IsBackground = True
        SvrListenThread.Start() '这里不传递参数 后面再用sr.workSock=X的方式获取socket 实现跨线程传递*
    End Sub

    Private Sub ListenThread()
        Try
            Dim strUser_Host As String = ""
            While (ListenSocketIsQuit = False)
                ' Accept blocks until a client connects; when CloseAllSockets closes the listen
                ' socket it throws, which is caught below.
                Dim ListenSocket As Socket = SvrListenSocket.Accept      '未传递参数时线程return是不能返回值到外围线程的 所以下面需要先生成参数 sr(将worksock存储到参数中) 再从参数中获取socket
                ' The endpoint text (address and port) is the client's key in stateList and in
                ' every other method.
                strUser_Host = ListenSocket.RemoteEndPoint.ToString
                Dim RcvMsgQueue As New BlockingCollection(Of String)      '接收客户端 消息队列
                Dim SendMsgQueue As New BlockingCollection(Of String)     '向客户端发送 数据queue
                Dim tRcvThread As New Thread(New ParameterizedThreadStart(AddressOf HandleReceiving))
                Dim tProcessThread As New Thread(New ParameterizedThreadStart(AddressOf RcvMsgProcess))
                Dim tSendThread As New Thread(New ParameterizedThreadStart(AddressOf HandleSending))

                Dim objData As New SocketData(strUser_Host, ListenSocket, RcvMsgQueue, SendMsgQueue, tRcvThread, tSendThread, tProcessThread)
                ' Marked connected before the threads start, since each worker loop exits as soon
                ' as it sees IsConnected False.
                objData.IsConnected = True
                SyncLock stateList.SyncRoot
                    LinkedClientNum += 1
                    ' Hashtable.Add throws on a duplicate key, and that exception would leave the
                    ' accept loop through the catch.
                    stateList.Add(strUser_Host, objData)
                End SyncLock
                tRcvThread.IsBackground = True
                tRcvThread.Start(objData)
                tProcessThread.IsBackground = True
                tProcessThread.Start(objData)
                tSendThread.IsBackground = True
                tSendThread.Start(objData)
                RaiseEvent ClientConnected(strUser_Host, LinkedClientNum)
            End While
            SvrListenSocket.Shutdown(SocketShutdown.Both)
            SvrListenSocket.Close()
        Catch ex As Exception
            ' After a requested quit, errors come from the closed socket and are not shown.
            If Not ListenSocketIsQuit Then MessageBox.Show("sub ListenThread:" & vbCrLf & ex.ToString)
        End Try
    End Sub

    ''' <summary>
    ''' Runs on the per-client receive thread until the peer closes (Receive returns 0), IsConnected
    ''' turns False, or the server quits; it then disconnects the client unless a teardown is
    ''' already under way.
    ''' </summary>
    Public Sub HandleReceiving(ByVal sData As SocketData)
        Try
            Dim message As String = ""
            Dim bytesRead As Integer   'data from socket
            Dim recvBytes(8191) As Byte ' Maximum size is 8Kb this is incase the message is just a series of small messages. 
            Dim msgsRcvd() As String
            ' Sized by GetMaxCharCount so decoding a full 8192-byte read can never overflow the
            ' char buffer.
            Dim recvChars(MsgEncoding.GetMaxCharCount(recvBytes.Length) - 1) As Char
            ' The stateful decoder keeps an incomplete multi-byte sequence between reads, so a
            ' character split across two Receive calls is still decoded whole.
            Dim msgDecoder As Decoder = MsgEncoding.GetDecoder()
            '循环接收意味着当客户端发送数据时，线程会一直阻塞在Receive方法上，直到接收到新的数据。这样，Receive方法将一直接收数据，直到连接被关闭。需要确保在接收数据之后正确处理连接的关闭
            While (sData.IsConnected And (ListenSocketIsQuit = False))		'可能会出现错误 当sr.workSockHanle已经关闭
                Thread.Sleep(1)
                bytesRead = sData.workSocket.Receive(recvBytes)    '阻塞
                If bytesRead = 0 Then
                    Exit While
                End If
                message = New String(recvChars, 0, msgDecoder.GetChars(recvBytes, 0, bytesRead, recvChars, 0))		'' This is cool because you can just specify what encoding you want to read the data using. 
                sData.Sb += message    '因为一个消息可能包含了多个消息，所以需要用列表保存所有收到的消息
                ' Only text up to the last delimiter is complete; the remainder stays in Sb for
                ' the next read.
                If (InStrRev(sData.Sb, EndOfMsg_Rcv) > 0) Then
                    '  Now we need to split individual messages. +
                    msgsRcvd = Split(sData.Sb, EndOfMsg_Rcv)    ' Keep StringBuilder to last message maybe incomplete. The way TCP works is that if a message it too big more than 8Kb then it gets sent in smaller amounts of data. I probably should make it loop here until it finds the Delimiter.
                    ' For Sb = "a<EOF Msg>b<EOF Msg>c", Split gives a, b, c: a and b are queued
                    ' and c stays in Sb. If Sb ends with the delimiter, the last piece is empty
                    ' and Sb becomes empty.
                    sData.Sb = msgsRcvd(UBound(msgsRcvd))
                    For idx As Integer = 0 To msgsRcvd.Length - 2
                        ' Empty pieces from back-to-back delimiters are dropped.
                        If (msgsRcvd(idx) <> "" And msgsRcvd(idx).Length > 0) Then
                            sData.msgQ_Rcv.Add(msgsRcvd(idx))
                        End If
                    Next
                End If
            End While
            If sData.InQuiting = False Then
                ProcessSocketDisconnect(sData.user_Host)
            End If
        Catch ex As Exception
            ' Exceptions whose message mentions "Thread" end the thread without a disconnect call.
            If (InStr(ex.Message, "Thread") = 0) Then
                Dim tstr As String = ex.ToString
                If sData.InQuiting = False Then
                    ProcessSocketDisconnect(sData.user_Host)
                End If
            End If
        End Try
    End Sub

    ''' <summary>
    ''' Takes messages from the receive queue and raises GetMessage
    ''' with the client's host and the command separator in front of each.
    ''' </summary>
    Public Sub RcvMsgProcess(sData As SocketData)
        Dim Msg As String = ""
        Try
            While (sData.IsConnected And (ListenSocketIsQuit = False))		'可能会出现错误 当sr.workSockHanle已经关闭
                ' With an infinite timeout, TryTake waits for a message and returns False only
                ' once CompleteAdding has been called and the queue is empty, which ends this
                ' thread after ProcessSocketDisconnect.
                If Not sData.msgQ_Rcv.TryTake(Msg, Timeout.Infinite) Then Exit While   '从接收队列取出消息
                ' RaiseEvent runs the handlers on this worker thread, so handlers that touch the
                ' UI must marshal to it.
                RaiseEvent GetMessage(sData.user_Host & CommandSeprator & Msg)
            End While
        Catch ex As Exception
            Dim strEx As String = ex.Message
            MessageBox.Show(Msg & vbCrLf & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Runs on the per-client send thread and writes each queued string as encoded bytes; a send
    ''' error disconnects the client unless teardown is already running.
    ''' </summary>
    Public Sub HandleSending(sData As SocketData)
        Dim objSck As Socket = sData.workSocket
        Dim sendDataQueue As BlockingCollection(Of String) = sData.msgQ_Send
        '向客户端发送 数据queue
        Dim sndstr As String
        While (sData.IsConnected And (ListenSocketIsQuit = False))		'可能会出现错误 当sr.workSockHanle已经关闭
            Try
                ' Take blocks until a message arrives; after CompleteAdding on an empty queue it
                ' throws, and with InQuiting already True the loop then sees IsConnected False and
                ' exits.
                sndstr = sendDataQueue.Take()
                Dim SendingBuffer1 As Byte() = MsgEncoding.GetBytes(sndstr)
                objSck.Send(SendingBuffer1)      '发送是 send 方法
            Catch ex As Exception
                If (InStr(ex.Message, "Thread") = 0) Then
                    If sData.InQuiting = False Then
                        ProcessSocketDisconnect(sData.user_Host)
                    End If
                End If
            End Try
        End While
    End Sub

    ''' <summary>
    ''' Prefixes a message longer than 200 characters with "1," after passing it through
    ''' FileAndString.CompressString, and any other message with "0,". It then adds EndOfMsg_Send
    ''' and queues the result for the send thread, ignoring unknown or disconnected hosts. For "hi"
    ''' the queued text is "0,hi&lt;EOF Msg&gt;".
    ''' </summary>
    Public Sub SendMsgToClient(ByVal user_Host As String, ByVal msgSend As String)
        '消息长度大于200的进行压缩
        If msgSend.Length > 200 Then
            msgSend = FileAndString.CompressString(msgSend)
            msgSend = "1," & msgSend
        Else
            msgSend = "0," & msgSend
        End If

        Dim sData As SocketData
        If user_Host.Length > 0 And stateList.ContainsKey(user_Host) = True Then
            sData = stateList.Item(user_Host)   '这里通过worksocket重新获取 StateObject 是因为stateobject在一旦连接则永远不会释放.从而在其他线程建立时仍然可以获取到, 但是workSocket在Me.connected=false是会关闭的
        Else
            sData = Nothing
        End If
        If sData IsNot Nothing Then
            If sData.IsConnected Then
                SyncLock stateList.SyncRoot
                    ' IsAddingCompleted is checked under the same lock ProcessSocketDisconnect
                    ' holds when it completes the queue, so Add cannot reach a completed queue
                    ' here.
                    If Not sData.msgQ_Send.IsAddingCompleted Then sData.msgQ_Send.Add(msgSend & EndOfMsg_Send)
                End SyncLock
            End If
        End If
    End Sub

    ''' <summary>
    ''' Tears down one client: closes its socket to unblock Receive, then removes it from stateList
    ''' and completes both queues so the process and send threads leave their waits. Unknown hosts
    ''' return at once, so after the entry is removed later calls for that client do nothing.
    ''' </summary>
    Public Sub ProcessSocketDisconnect(ByVal user_Host As String)
        Try
            If (stateList.ContainsKey(user_Host) = False) Then
                Exit Sub
            Else
                SyncLock stateList.SyncRoot
                    LinkedClientNum -= 1
                End SyncLock
                RaiseEvent ClientDisconnected(user_Host, LinkedClientNum)
                Dim sData As SocketData = stateList.Item(user_Host)
                Dim objSck As Socket
                sData.IsConnected = False
                ' InQuiting stops the worker threads from calling back into this method as their
                ' waits fail.
                sData.InQuiting = True
                If stateList.ContainsKey(sData.user_Host) = True Then
                    sData = stateList.Item(sData.user_Host)
                    sData.IsConnected = False
                    objSck = sData.workSocket
                    If Not objSck Is Nothing Then
                        ' Shutdown on a broken socket may throw; that is ignored so Close still
                        ' runs.
                        If objSck.Connected Then
                            Try
                                objSck.Shutdown(SocketShutdown.Both)
                            Catch shutEx As Exception
                            End Try
                        End If
                        objSck.Close()
                        objSck = Nothing
                    End If
                    With sData
                        If Not .RcvThread Is Nothing Then
                            .RcvThread = Nothing
                        End If
                        If Not .SendThread Is Nothing Then
                            .SendThread = Nothing
                        End If
                        If Not .ProcessThread Is Nothing Then
                            .ProcessThread = Nothing
                        End If
                    End With
                    If Not sData Is Nothing Then
                        If Not sData.user_Host Is Nothing Then
                            SyncLock stateList.SyncRoot
                                stateList.Remove(sData.user_Host)
                                sData.msgQ_Rcv.CompleteAdding()
                                sData.msgQ_Send.CompleteAdding()
                            End SyncLock
                        End If
                    End If
                    sData = Nothing
                End If
            End If
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Queues an Exit notice to every client, disconnects each one, then stops the accept loop.
    ''' </summary>
    Public Sub CloseAllSockets()
        '  Signal the Receiving threads to quit
        Dim sData As SocketData
        Try
            Me.SendMsgToAllClient(MyHostName & CommandSeprator & "Exit")
            SyncLock stateList.SyncRoot
                ' Iterates a copy of the keys because ProcessSocketDisconnect removes entries;
                ' that method re-enters this lock on the same thread, which Monitor allows.
                For Each key As String In New ArrayList(stateList.Keys)
                    sData = stateList.Item(key)
                    Me.ProcessSocketDisconnect(sData.user_Host)
                Next
                stateList.Clear()
            End SyncLock
            If SvrListenSocket IsNot Nothing Then
                ' Set before Close so the accept thread, whose Accept then throws, exits without
                ' showing an error.
                ListenSocketIsQuit = True
                If SvrListenSocket.Connected Then
                    SvrListenSocket.Shutdown(SocketShutdown.Both)
                End If
                SvrListenSocket.Close()
            End If
            SvrListenThread = Nothing
        Catch ex As Exception
            MessageBox.Show("sub closeSockets " & vbCrLf & ex.ToString)
        End Try
    End Sub

    Public Sub SendMsgToAllClient(ByVal msgSend As String)
        If stateList.Count <= 0 Then Exit Sub
        SyncLock stateList.SyncRoot
            ' SendMsgToClient takes the same lock again on this thread, which is allowed.
            For Each key As Object In stateList.Keys
                SendMsgToClient(key, msgSend)
            Next
        End SyncLock
    End Sub

End Class

''' <summary>
''' Per-connection state shared by that client's three threads and by stateList.
''' </summary>
Public Class SocketData
    Public workSocket As Socket
    Public msgQ_Rcv As BlockingCollection(Of String)
    Public msgQ_Send As BlockingCollection(Of String)
    Public IsConnected As Boolean
    Public InQuiting As Boolean
    Public user_Host As String
    ''' <summary>
    ''' Holds received text after the last delimiter until later bytes complete it.
    ''' </summary>
    Public Property Sb As String = ""
    Public RcvThread As Thread
    Public SendThread As Thread
    Public ProcessThread As Thread
    Public Sub New(ByVal Host As String, ByRef sk As Socket, ByRef mQ_Rcv As BlockingCollection(Of String), ByRef mQ_Send As BlockingCollection(Of String),
ByRef _RcvThread As Thread, ByRef _SendThread As Thread, ByRef _ProcessThread As Thread)
        workSocket = sk
        msgQ_Rcv = mQ_Rcv
        msgQ_Send = mQ_Send
        ' Starts disconnected; ListenThread sets IsConnected after construction.
        IsConnected = False
        InQuiting = False
        user_Host = Host
        RcvThread = _RcvThread
        SendThread = _SendThread
        ProcessThread = _ProcessThread
    End Sub
End Class
