' Implements a TCP client that connects to IpServer:PortServer, receives UTF-8 text framed by an
' end-of-message marker, and raises events for each complete message. ConnectToServer opens a
' fresh socket, waits up to 60 seconds for the connection, and starts a background thread running
' ReciveRTMsg on that socket. Outgoing text goes out directly through SendMsgToServer or through
' the MsgQ_Send queue consumed by Send_MsgQ. Each loop runs only while IsConnected holds. Errors
' pass through ProcessSocketError. A failed connect either reports to the user or schedules
' ReConnectToServer, which closes and reconnects.
Imports System.Collections.Concurrent
Imports System.Net.Sockets
Imports System.Threading
Imports System.Threading.Thread

Public Class Class_SocketClient
    Dim myThread_Rcv As System.Threading.Thread
    Dim myThread_Rcv_Process As System.Threading.Thread
    Dim myThread_Send As System.Threading.Thread
    Dim HostName As String

    Private IsRun As Boolean = False
    Dim ServerThread As Thread
    Dim ServerSocket As Socket
    ''' <summary>
    ''' Shared lock fields are common to every instance, so SendMsgToServer calls are serialized
    ''' across all clients in the process, not just per connection.
    ''' </summary>
    Private Shared LockObject_Rcv As New Object
    Private Shared LockObject_Send As New Object

    ''' <summary>
    ''' The socket created here is replaced by a new one on every ConnectToServer call, and
    ''' CloseSockets sets the field to Nothing.
    ''' </summary>
    Private WithEvents ClientSocket As System.Net.Sockets.Socket = New System.Net.Sockets.Socket(AddressFamily.InterNetwork, SocketType.Stream, ProtocolType.Tcp)
    Public Property ServerName As String = ""
    Public Property SocketName As String = ""
    Public Property IpServer As String
    Public Property PortServer As Long
    Public Property LocalId As String
    Public Property ConnectTimes As Integer
    Public Property InReconnetting As Boolean
    Public Property IsFirstTimeConnect As Boolean = True
    Public Property MaxReConnectTimes As Integer = 1000000
    ''' <summary>
    ''' Passed to Task.Delay after a failed non-first connect; the default 30000 means a retry every
    ''' 30 seconds.
    ''' </summary>
    Public Property ReConnectIntevel As Integer = 30000            ' milli seconds
    Public Property DoExit As Boolean
    Public Property MsgQ_Send As New BlockingCollection(Of String)
    Public Property MsgQ_Rcv As New BlockingCollection(Of String)
    Public Property CommandSeprator As String = "||"
    Public Property EndOfMsg_Send As String = "<EOF Msg>"
    Public Property EndOfMsg_Rcv As String = "<EOF Msg>"

    Public Property IpLocalLan As String
    Public Property IPLocalInternet As String
    Public Property ErrorMsgSent As Boolean

    Public Event ServerSocketConnected(ByVal SocketName As String, ByVal Msg As String)
    Public Event SocketError(ByVal SocketName As String, ByVal Msg As String)
    Public Event GotMsg(ByVal SocketName As String, ByVal Msg As String)
    Public Event CannotConnect(ByVal SocketName As String, ByVal Msg As String)

    ''' <summary>
    ''' The receive, queue-processing and send loops all test this, so clearing ClientSocket in
    ''' CloseSockets makes each of them stop after its current pass.
    ''' </summary>
    Public ReadOnly Property IsConnected As Boolean
        Get
            ' One read of the field: CloseSockets on another thread may clear it between two.
            Dim Sock As Socket = ClientSocket
            If Sock Is Nothing Then Return False
            Return Sock.Connected
        End Get
    End Property

    ''' <summary>
    ''' Also used as the delayed continuation in ConnectToServer, so a server that stays down causes
    ''' a repeating close-and-connect cycle.
    ''' </summary>
    Public Sub ReConnectToServer()
        CloseSockets()
        ConnectToServer()
    End Sub

    Public Sub CloseSockets()
        Try
            ErrorMsgSent = False

            ' Shutdown throws on a socket that never connected; the empty catch lets Close and the
            ' reset to Nothing still run.
            If ClientSocket IsNot Nothing Then
                Try
                    ClientSocket.Shutdown(SocketShutdown.Both)
                Catch ex As Exception
                End Try
                ClientSocket.Close()
                ClientSocket = Nothing
            End If
            ' Only the thread references are dropped; the threads end on their own once
            ' IsConnected turns false.
            If myThread_Rcv IsNot Nothing Then myThread_Rcv = Nothing
            If myThread_Send IsNot Nothing Then myThread_Send = Nothing
            If myThread_Rcv_Process IsNot Nothing Then myThread_Rcv_Process = Nothing
        Catch ex As Exception

        End Try

    End Sub

    Public Sub ProcessSocketError(ByRef ExMsg As String)
        ' Suppressed while DoExit is set and while ErrorMsgSent is true. The event carries
        ' ServerName rather than SocketName.
        If Not ErrorMsgSent And Not DoExit Then
            RaiseEvent SocketError(ServerName, ExMsg)
        End If
    End Sub

    Public Sub ReciveRTMsg(ByVal MySocket As Socket)

        Dim FullMsgStr As String = ""
        Dim SplitByEndOfMsg() As String
        Dim Msg As String
        Dim SocketInt As Integer = 1
        ' The decoder keeps state between Receive calls, so a multi-byte character split across
        ' two reads is still decoded correctly.
        Dim Utf8Decoder As System.Text.Decoder = System.Text.Encoding.UTF8.GetDecoder()
        ' The loop ends too once a reconnect has put another socket in ClientSocket.
        While IsConnected AndAlso MySocket Is ClientSocket
            Dim ReceivedBytes(16382) As Byte
            Try

                Dim ByteReceived As Int32 = MySocket.Receive(ReceivedBytes)
                ' Nothing read: the server has closed the link, and each Receive after returns at once.
                If ByteReceived = 0 Then
                    ProcessSocketError("sub ReciveRTMsg|The server closed the link.")
                    Exit While
                End If
                ' GetMaxCharCount gives an upper bound, and GetChars returns the real count used
                ' to build the string.
                Dim ReceivedChars(System.Text.Encoding.UTF8.GetMaxCharCount(ByteReceived) - 1) As Char
                FullMsgStr = FullMsgStr & New String(ReceivedChars, 0, Utf8Decoder.GetChars(ReceivedBytes, 0, ByteReceived, ReceivedChars, 0))

                ' Example: "0,abc<EOF Msg>1,xy" splits into "0,abc" and "1,xy". The last piece,
                ' "1,xy", stays in FullMsgStr as an incomplete message. "0,abc" is handled now and
                ' yields "abc".
                If InStrRev(FullMsgStr, EndOfMsg_Rcv) > 0 Then
                    SplitByEndOfMsg = Split(FullMsgStr, EndOfMsg_Rcv)
                    FullMsgStr = SplitByEndOfMsg(SplitByEndOfMsg.Length - 1)

                    For NoOfMsg = 0 To SplitByEndOfMsg.Length - 2
                        Msg = SplitByEndOfMsg(NoOfMsg).Trim()
                        ' Each message carries a two-character prefix. A message of two characters
                        ' or fewer, such as "0,", is dropped. With prefix "1," the rest is
                        ' decompressed, and any other prefix is just removed.
                        If Msg.Length > 2 Then
                            If Left(Msg, 2) = "1," Then
                                Msg = Mid(Msg, 3)
                                Msg = FileAndString.DecompressString(Msg)
                            Else
                                Msg = Mid(Msg, 3)
                            End If
                            RaiseEvent GotMsg(ServerName, Msg)
                        End If
                    Next

                End If

            Catch ex As Exception
                SocketInt = 1
                Dim ErrMsg As String = "sub ReciveRTMsg|" & ex.Message
                ProcessSocketError(ErrMsg)
            End Try

        End While
    End Sub

    Public Sub SendMsgToServer(ByVal msg As String)

        Try
            SyncLock LockObject_Send
                If msg.Length > 0 Then
                    ' The send marker is appended here, so callers pass bare message text.
                    Dim EndOfMsgBytes() As Byte = System.Text.Encoding.UTF8.GetBytes(msg & EndOfMsg_Send)
                    Dim ByteSent As Int32 = ClientSocket.Send(EndOfMsgBytes)
                End If
            End SyncLock
        Catch ex As Exception
            Dim ErrMsg As String = "SendMsgToServer" & vbNewLine & ex.Message
            ProcessSocketError(ErrMsg)
        End Try

    End Sub

    Public Sub ProcessRTMsgQ()
        ' Polls every millisecond. Take is reached only when Count is positive, so it does not
        ' block here.
        While IsConnected

            Thread.Sleep(1)
            If MsgQ_Rcv.Count > 0 Then
                Dim Msg As String = MsgQ_Rcv.Take()
                RaiseEvent GotMsg(ServerName, Msg)
            End If
        End While
    End Sub

    Public Sub Send_MsgQ()

        Try

            While IsConnected

                Thread.Sleep(1)

                ' Take blocks until an item arrives, so IsConnected is rechecked only after each
                ' message. Any exception ends the loop and this thread.
                Dim Msg As String = MsgQ_Send.Take()
                If Msg.Length > 0 Then
                    Dim EndOfMsgBytes() As Byte = System.Text.Encoding.UTF8.GetBytes(Msg & EndOfMsg_Send)
                    If ClientSocket IsNot Nothing Then
                        Dim ByteSent As Int32 = ClientSocket.Send(EndOfMsgBytes)
                    End If

                End If

            End While
        Catch ex As Exception
            Dim Msg As String = "Sub Send_Msg" & vbNewLine & ex.Message
            ProcessSocketError(Msg)
        End Try

    End Sub

    Public Async Sub ConnectToServer()
        Dim ServerEndPoint As New Net.IPEndPoint(Net.IPAddress.Parse(IpServer), CInt(PortServer))

        ' The token cancels after 60 seconds. This makes the Task.Delay(-1) below finish first
        ' when the connect hangs.
        Dim Cts As New CancellationTokenSource(TimeSpan.FromSeconds(60))

        Try

            ConnectTimes += 1
            ClientSocket = Nothing
            ClientSocket = New Socket(AddressFamily.InterNetwork, SocketType.Stream, ProtocolType.Tcp)

            Dim ConnectTask As Task = ClientSocket.ConnectAsync(ServerEndPoint)
            ' If the delay wins, the thrown OperationCanceledException goes to the catch block
            ' like any connect failure. Otherwise the await below rethrows any connect error.
            If Await Task.WhenAny(ConnectTask, Task.Delay(-1, Cts.Token)) IsNot ConnectTask Then Throw New OperationCanceledException()
            Await ConnectTask
            Dim MsgQ_Rcv As New BlockingCollection(Of String)
            Dim MsgQ_Send As New BlockingCollection(Of String)
            myThread_Rcv = Nothing
            myThread_Rcv = New Thread(AddressOf ReciveRTMsg)
            myThread_Rcv.IsBackground = True
            ' The socket passed in lets the receive loop stop once a later connect replaces
            ' ClientSocket.
            myThread_Rcv.Start(ClientSocket)

            RaiseEvent ServerSocketConnected(ServerName, ServerName & " Connected.")

        Catch ex As Exception
            ' Clearing ClientSocket here ends any loop still tied to the failed attempt before the
            ' retry or the message box.
            CloseSockets()
            ' On the first-time path the user gets an event and then a message box, with no retry.
            ' Later failures reconnect after ReConnectIntevel.
            If IsFirstTimeConnect Then
                RaiseEvent CannotConnect(ServerName, ServerName & " Cannot Be Connected.")
                SharedFunctions.Delay(2000)
                MessageBox.Show("Cannot connect to " & ServerName & ". Please try later.")
            Else
                Task.Delay(ReConnectIntevel).ContinueWith(Sub(t) ReConnectToServer())
            End If

        End Try

    End Sub

End Class
