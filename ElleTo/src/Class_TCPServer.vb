Imports System.Collections.Concurrent
Imports System.Net
Imports System.Net.Sockets
Imports System.Text
Imports System.Threading

''' <summary>
''' Accepts TCP clients and gives each one its own reader thread. Incoming text is cut into messages
''' at EndOfMsg_Rcv. Outgoing messages get a "0," or "1," prefix and end with EndOfMsg_Send.
''' </summary>
Public Class Class_TCPServer
    ''' <summary>
    ''' Holds one Class_StateObject per client, keyed by the remote endpoint string. The accept
    ''' callback adds entries, and RemoveClientSocket or CloseAllSockets remove them.
    ''' </summary>
    Public stateList As Collections.Hashtable = New Collections.Hashtable

    Public Property Clients As New ConcurrentDictionary(Of String, TcpClient)
    ''' <summary>
    ''' Goes between the sender's endpoint and the payload in GetMessage, and leads the exit command
    ''' sent by CloseAllSockets.
    ''' </summary>
    Public Property CommandSeprator As Object = "||"
    Public Property EndOfMsg_Rcv As String = "<EOF Msg>"
    Public Property EndOfMsg_Send As String = "<EOF Msg>"
    Public Property MyHostName As String
    Public Property MyIp As IPAddress
    Public Property MyPort As Integer
    Public Property MsgEncoding As Encoding = System.Text.Encoding.UTF8
    ''' <summary>
    ''' Changed only through Interlocked on its backing field, because accept callbacks and reader
    ''' threads run on different threads.
    ''' </summary>
    Public Property LinkedClientNum As Integer
    Public Property MaxClientNum As Integer
    Public Property ListenSocketIsQuit As Boolean
    Public Property msgQ_Send As New BlockingCollection(Of String)
    Public Property msgQ_Rcv As New BlockingCollection(Of String)
    Public SvrListenThread As Thread
    Public Done_Svr As New ManualResetEvent(False)
    Dim TCP_Listener As TcpListener

    Public Event GetMessage(ByVal Msg As String)
    Public Event ClientConnected(ClientUser_Host As String, LinkedNum As Integer)
    Public Event ClientDisconnected(ClientUser_Host As String, LinkedNum As Integer)

    ''' <summary>
    ''' Listens on every local address at MyPort. It starts a chain of accepts in which each
    ''' callback asks for the next one.
    ''' </summary>
    Public Sub StartListen()
        TCP_Listener = New TcpListener(IPAddress.Any, MyPort)
        TCP_Listener.Start()
        TCP_Listener.BeginAcceptTcpClient(AddressOf DoAcceptTcpClient, TCP_Listener)
    End Sub
    Private Sub DoAcceptTcpClient(ByVal ar As IAsyncResult)
        ' Get the listener that handles the client request.
        Dim listener As TcpListener = DirectCast(ar.AsyncState, TcpListener)
        ' End the operation.
        Dim client As TcpClient
        ' Once CloseAllSockets stops the listener, the pending accept fails with
        ' ObjectDisposedException. Leaving without asking again ends the accept chain.
        Try
            client = listener.EndAcceptTcpClient(ar)
        Catch ex As ObjectDisposedException
            Exit Sub
        End Try

        Dim state As New Class_StateObject()
        state.MyTcpClient = client
        state.user_Host = client.Client.RemoteEndPoint.ToString
        ' Hashtable.Add throws if this endpoint key is already present.
        stateList.Add(state.user_Host, state)

        ' The count returned already includes this client, so with two clients connected the event
        ' receives 3.
        Dim linkedNum As Integer = Interlocked.Increment(_LinkedClientNum)
        RaiseEvent ClientConnected(client.Client.RemoteEndPoint.ToString, linkedNum)
        ' Process the connection here. (Add the client to a
        ' server table, read data, etc.)
        Dim thead_hdlMsg As New Thread(Sub() HandleRcvMsg(state))
        ' A background thread does not keep the process alive after the foreground threads end.
        thead_hdlMsg.IsBackground = True
        thead_hdlMsg.Start()
        ' Asks for the next client only after this one has been handed off.
        listener.BeginAcceptTcpClient(AddressOf DoAcceptTcpClient, listener)
    End Sub
    Private Sub HandleRcvMsg(state As Class_StateObject)
        Dim stream As NetworkStream

        stream = state.MyTcpClient.GetStream()
        Dim buffer As Byte() = New Byte(8191) {}
        ' The decoder keeps its state between reads, so a UTF-8 character split across two reads
        ' still decodes correctly.
        Dim utf8Decoder As Decoder = System.Text.Encoding.UTF8.GetDecoder()
        Dim chars As Char() = New Char(System.Text.Encoding.UTF8.GetMaxCharCount(buffer.Length)) {}

        'Enter the listening loop.
        Try
            While True
                ' Read blocks until data arrives. It returns 0 when the peer closes, which ends
                ' the loop.
                Dim i As Integer = stream.Read(buffer, 0, buffer.Length)

                If i > 0 Then
                    Dim charCount As Integer = utf8Decoder.GetChars(buffer, 0, i, chars, 0)
                    Dim data As String = New String(chars, 0, charCount)
                    state.sb &= data

                    If InStrRev(state.sb, EndOfMsg_Rcv) > 0 Then
                        ' For example, sb "a<EOF Msg>b<EOF Msg>c" splits into a, b and c. The last
                        ' piece, c, stays buffered. If sb ends with the marker, the last piece is
                        ' empty and the buffer is cleared.
                        Dim requestList() As String = Split(state.sb, EndOfMsg_Rcv)
                        state.sb = requestList(UBound(requestList))
                        Dim mm As Integer
                        For mm = 0 To requestList.Length - 2
                            ' Skips empty pieces, such as the one between two markers in a row.
                            If requestList(mm) <> "" And requestList(mm).Length > 0 Then
                                RaiseEvent GetMessage(state.user_Host & CommandSeprator & requestList(mm))
                            End If
                        Next
                    End If
                Else
                    Exit While
                End If
            End While
        Catch ex As Exception
        Finally
            ' Runs on a normal close and on any read error. The table entry stays until
            ' RemoveClientSocket removes it.
            state.MyTcpClient.Close()
            Dim remainingNum As Integer = Interlocked.Decrement(_LinkedClientNum)
            RaiseEvent ClientDisconnected(state.user_Host, remainingNum)
        End Try
    End Sub
    ''' <summary>
    ''' Does nothing for an empty or unknown key. For example, "hi" goes out as "0,hi&lt;EOF
    ''' Msg&gt;". The write is synchronous, and any error is swallowed.
    ''' </summary>
    Public Sub SendMsgToClient(user_host As String, msgSend As String)
        Dim state As Class_StateObject
        If user_host.Length > 0 And stateList.ContainsKey(user_host) Then
            state = stateList(user_host)
        Else
            state = Nothing
        End If
        If state IsNot Nothing AndAlso state.MyTcpClient IsNot Nothing AndAlso state.MyTcpClient.Client IsNot Nothing Then
            Try
                If state.MyTcpClient.Client.Connected Then
                    ' Text longer than 200 characters is passed through
                    ' FileAndString.CompressString and marked with the "1," prefix.
                    If msgSend.Length > 200 Then
                        msgSend = FileAndString.CompressString(msgSend)
                        msgSend = "1," & msgSend
                    Else
                        msgSend = "0," & msgSend
                    End If
                    WriteToClient(state.MyTcpClient, msgSend & EndOfMsg_Send)
                Else
                End If
            Catch ex As Exception
                If InStr(ex.Message, "Thread", 0) > 0 Then
                End If
            Finally

            End Try
        End If
    End Sub
    ''' <summary>
    ''' Uses the same framing as SendMsgToClient, but sends asynchronously on the raw socket.
    ''' SendCallBack finishes the send.
    ''' </summary>
    Public Sub SendMsgToClient_1(user As String, msgSend As String)
        Dim skt As Socket
        Dim data() As Byte
        Dim state As Class_StateObject
        If user.Length > 0 And stateList.ContainsKey(user) Then
            state = stateList(user)
        Else
            state = Nothing
        End If
        If state IsNot Nothing Then
            skt = state.MyTcpClient.Client
            Try
                If skt.Connected Then
                    If msgSend.Length > 200 Then
                        msgSend = FileAndString.CompressString(msgSend)
                        msgSend = "1," & msgSend
                    Else
                        msgSend = "0," & msgSend
                    End If
                    data = Text.Encoding.UTF8.GetBytes(msgSend & EndOfMsg_Send)
                    skt.BeginSend(data, 0, data.Length, SocketFlags.None, New AsyncCallback(AddressOf SendCallBack), skt)
                Else
                End If
            Catch ex As Exception
                If InStr(ex.Message, "Thread", 0) > 0 Then
                End If
            Finally

            End Try
        End If
    End Sub

    ''' <summary>
    ''' Completes the asynchronous send and ignores any failure. It is Shared, so it needs the
    ''' socket passed as AsyncState.
    ''' </summary>
    Public Shared Sub SendCallBack(ByVal ar As IAsyncResult)
        Try
            Dim skto As Socket = CType(ar.AsyncState, Socket)
            skto.EndSend(ar)
        Catch ex As Exception

        End Try
    End Sub
    Public Sub SendMsgToAllClient(msgSend As String)
        If stateList.Count <= 0 Then Exit Sub
        ' Errors are swallowed inside SendMsgToClient, so one failing client does not stop the
        ' rest.
        For Each keys In stateList.Keys
            SendMsgToClient(keys, msgSend)
        Next
    End Sub
    ''' <summary>
    ''' Blocks until the bytes are written, and always encodes as UTF-8.
    ''' </summary>
    Public Sub WriteToClient(client As TcpClient, message As String)
        Dim buffer As Byte() = Encoding.UTF8.GetBytes(message)
        client.GetStream().Write(buffer, 0, buffer.Length)
        client.GetStream().Flush()
    End Sub

    ''' <summary>
    ''' Closing the socket makes the blocked Read in that client's reader thread fail, so its
    ''' Finally cleanup runs.
    ''' </summary>
    Public Sub RemoveClientSocket(user_host As String)
        If stateList.ContainsKey(user_host) Then
            Dim state As Class_StateObject = stateList(user_host)
            Dim skt As Socket = state.MyTcpClient.Client
            If skt IsNot Nothing Then
                If skt.Connected Then
                    skt.Shutdown(SocketShutdown.Both)
                    skt.Close()
                End If
                skt = Nothing
                state = Nothing
            End If

            ' The entry is removed even when the client had no socket to close.
            stateList.Remove(user_host)
        End If
    End Sub
    Public Sub CloseAllSockets()
        Try
            ' The empty host plus the separator gives "||Exit". Each client receives it as
            ' "0,||Exit<EOF Msg>" before its socket is closed.
            SendMsgToAllClient("" & CommandSeprator & "Exit")

            For Each mdlKey As String In stateList.Keys
                Dim state As Class_StateObject = stateList(mdlKey)
                Dim skt As Socket = state.MyTcpClient.Client
                If skt IsNot Nothing Then
                    If skt.Connected Then
                        skt.Shutdown(SocketShutdown.Both)
                        skt.Close()
                        skt = Nothing
                        state = Nothing
                    End If
                End If
            Next
            ' The table is cleared only after every socket has been visited.
            stateList.Clear()
            If TCP_Listener IsNot Nothing Then
                ' Stopping the listener makes the pending accept callback exit.
                TCP_Listener.Stop()
            End If
            TCP_Listener = Nothing
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Has no logic of its own and only hands the key to RemoveClientSocket.
    ''' </summary>
    Public Sub ProcessSocketDisconnect(user_Host As String)
        RemoveClientSocket(user_Host)
    End Sub

End Class
