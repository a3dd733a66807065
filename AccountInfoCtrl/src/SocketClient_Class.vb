' Keeps one TCP connection to a server whose address and port come from IpServer and PortServer,
' with a 60-second limit on each connect attempt. Once connected, a background thread runs
' ReciveRTMsg, which decodes UTF-8, splits the stream on EndOfMsg_Rcv and raises GotMsg for each
' message. Outgoing text is framed by appending EndOfMsg_Send, either directly through
' SendMsgToServer or by a loop that drains MsgQ_Send. Errors are routed through
' ProcessSocketError, which raises SocketError unless DoExit or ErrorMsgSent is set.
Imports System.Net.Sockets
Imports System.Net
Imports System.Text
Imports System.Collections.Concurrent

Public Class SocketClient_Class
    Dim myThread_Rcv As System.Threading.Thread
    Dim myThread_Rcv_Process As System.Threading.Thread
    Dim myThread_Send As System.Threading.Thread
    Dim HostName As String
    Private IsRun As Boolean = False
    Dim ServerThread As System.Threading.Thread
    Dim ServerSocket As System.Net.Sockets.Socket
    Private WithEvents ClientSocket As New System.Net.Sockets.Socket(AddressFamily.InterNetwork, SocketType.Stream, ProtocolType.Tcp)
    Public Property IpServer As String
    Public Property PortServer As Long
    Public Property LocalId As String
    Public Property ConnectTimes As Integer
    Public Property InReconnetting As Boolean
    Public Property IsFirstTimeConnect As Boolean = True
    Public Property MaxReConnectTimes As Integer = 1000000
    Public Property ReConnectIntevel As Integer = 30000 '30 seconds
    Public Property DoExit As Boolean
    Public Property MsgQ_Send As New BlockingCollection(Of String)
    Public Property MsgQ_Rcv As New BlockingCollection(Of String)
    Public Property CommandSeprator As String = "||"
    Public Property EndOfMsg_Send As String = "<EOF Msg>"
    Public Property EndOfMsg_Rcv As String = "<EOF Msg>"
    Public Property IpLocalLan As String
    Public Property IPLocalInternet As String
    Public Property ErrorMsgSent As Boolean
    Public Event ServerSocketConnected(ByVal Msg As String)
    Public Event SocketError(ByVal Msg As String)
    Public Event GotMsg(ByVal Msg As String)

    Public ReadOnly Property IsConnected As Boolean
        Get
            ' Copying the field to a local means a concurrent CloseSockets setting ClientSocket to
            ' Nothing cannot cause a null reference between the check and the Connected read.
            Dim sock As System.Net.Sockets.Socket = ClientSocket
            If sock IsNot Nothing Then
                Return sock.Connected
            Else
                Return False
            End If
        End Get
    End Property

    ''' <summary>
    ''' The old socket is closed first, then ConnectToServer assigns a new one.
    ''' </summary>
    Public Sub ReConnectToServer()
        CloseSockets()
        ConnectToServer()
    End Sub
    Public Sub CloseSockets()
        Try
            ErrorMsgSent = False
            If ClientSocket IsNot Nothing Then
                Try
                    ' Shutdown can throw on a socket that never connected; it is swallowed so that
                    ' Close still runs.
                    ClientSocket.Shutdown(SocketShutdown.Both)
                Catch ex As Exception
                End Try
                ClientSocket.Close()
                ClientSocket = Nothing
            End If
            ' The thread fields are only released, not stopped; the receive loop ends on its own
            ' once its socket stops reporting Connected.
            If myThread_Rcv IsNot Nothing Then
                myThread_Rcv = Nothing
            End If
            If myThread_Send IsNot Nothing Then
                myThread_Send = Nothing
            End If
            If myThread_Rcv_Process IsNot Nothing Then
                myThread_Rcv_Process = Nothing
            End If
        Catch ex As Exception
        End Try
    End Sub
    Public Sub ProcessSocketError(ByRef ExMsg As String)
        ' Errors are not reported while DoExit is set or after ErrorMsgSent is set.
        If Not ErrorMsgSent And Not DoExit Then
            RaiseEvent SocketError(ExMsg)
        End If
    End Sub

    Public Sub ReciveRTMsg(MySocket As System.Net.Sockets.Socket)
        Dim DataTotal As String = ""
        Dim Data() As String
        Dim FirstTime As Integer = 1
        ' The decoder keeps state between reads, so a multi-byte character split across two
        ' Receive calls still decodes correctly.
        Dim utf8Decoder As System.Text.Decoder = System.Text.Encoding.UTF8.GetDecoder()

        Do While MySocket.Connected
            Dim buffer(16382) As Byte
            Try
                Dim receiveLength = MySocket.Receive(buffer)
                ' Zero bytes means the peer closed the connection.
                If receiveLength = 0 Then
                    Exit Do
                End If
                ' GetMaxCharCount sizes the array for the worst case, so GetChars never overflows
                ' it.
                Dim chars(System.Text.Encoding.UTF8.GetMaxCharCount(receiveLength) - 1) As Char
                Dim charCount As Integer = utf8Decoder.GetChars(buffer, 0, receiveLength, chars, 0)
                DataTotal &= New String(chars, 0, charCount)
                If InStrRev(DataTotal, EndOfMsg_Rcv) > 0 Then
                    ' For the buffer "A<EOF Msg>B<EOF Msg>C", Split gives {"A","B","C"}: A and B
                    ' are raised, and C is kept as the start of the next message. If the text ends
                    ' with the marker, the last element is "" and nothing is carried over.
                    Data = Split(DataTotal, EndOfMsg_Rcv)
                    If InStr(DataTotal, "SecList_") > 0 Then
                        FirstTime = 1
                    End If
                    DataTotal = Data(Data.Length - 1)
                    For i = 0 To Data.Length - 2
                        Data(i) = Data(i).Trim
                        If Data(i).Length > 0 Then
                            RaiseEvent GotMsg(Data(i))
                        End If
                    Next
                End If
            Catch ex As Exception
                ' After an exception, the loop continues as long as the socket still reports
                ' Connected.
                FirstTime = 1
                ProcessSocketError("sub ReciveRTMsg|" & ex.Message)
            End Try
        Loop
    End Sub

    ''' <summary>
    ''' Sends on the caller's thread with the end marker appended; an empty msg sends nothing.
    ''' </summary>
    Public Sub SendMsgToServer(ByVal msg As String)
        Try
            If msg.Length > 0 Then
                Dim buffer As Byte() = System.Text.Encoding.UTF8.GetBytes(msg & EndOfMsg_Send)
                Dim num As Integer = ClientSocket.Send(buffer)
            End If
        Catch ex As Exception
            ProcessSocketError("SendMsgToServer" & vbCrLf & ex.Message)
        End Try
    End Sub

    Public Sub ProcessRTMsgQ()
        Do While IsConnected
            System.Threading.Thread.Sleep(1)
            ' Polls every millisecond and calls Take only when an item is present.
            If MsgQ_Rcv.Count > 0 Then
                Dim RTMSgItem As String = MsgQ_Rcv.Take
                RaiseEvent GotMsg(RTMSgItem)
            End If
        Loop
    End Sub
    Public Sub Send_MsgQ()
        Try
            Do While IsConnected
                System.Threading.Thread.Sleep(1) 'sleep for other threads to run
                ' Take blocks until an item arrives, so IsConnected is checked again only after
                ' each message.
                Dim msg As String = MsgQ_Send.Take
                If msg.Length > 0 Then
                    Dim buffer As Byte() = System.Text.Encoding.UTF8.GetBytes(msg & EndOfMsg_Send)
                    If ClientSocket IsNot Nothing Then
                        Dim num As Integer = ClientSocket.Send(buffer)
                    End If
                End If
            Loop
        Catch ex As Exception
            ProcessSocketError("Sub Send_Msg" & vbCrLf & ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Because this is an Async Sub, control returns to the caller at the first Await; failures are
    ''' handled only by the Catch below.
    ''' </summary>
    Public Async Sub ConnectToServer()
        Dim ipe As New Net.IPEndPoint(Net.IPAddress.Parse(IpServer), PortServer)
        Dim ct As New System.Threading.CancellationTokenSource(TimeSpan.FromSeconds(60))
        Try
            ConnectTimes += 1
            ClientSocket = Nothing
            ClientSocket = New System.Net.Sockets.Socket(AddressFamily.InterNetwork, SocketType.Stream, ProtocolType.Tcp)
            Dim ConnectTask As Task = ClientSocket.ConnectAsync(ipe)
            ' Task.Delay(-1) ends only when the 60-second token cancels it. If the delay finishes
            ' first, the attempt is treated as timed out and control goes to the Catch.
            If Await Task.WhenAny(ConnectTask, Task.Delay(-1, ct.Token)) IsNot ConnectTask Then Throw New OperationCanceledException()
            ' Awaiting the finished task rethrows any connection failure.
            Await ConnectTask
            Dim NewMsgQ_Send As New BlockingCollection(Of String)
            Dim NewMsgQ_Rcv As New BlockingCollection(Of String)
            myThread_Rcv = Nothing
            myThread_Rcv = New System.Threading.Thread(AddressOf ReciveRTMsg)
            myThread_Rcv.IsBackground = True
            ' The socket is passed as the thread argument, so the receive loop keeps its own
            ' reference even after the field is replaced.
            myThread_Rcv.Start(ClientSocket)
            RaiseEvent ServerSocketConnected("ServerConnected")
        Catch ex As Exception
            CloseSockets()
            ' The first attempt shows a message and stops. Later failures retry at once through
            ' ReConnectToServer, which closes the sockets and calls ConnectToServer again.
            If IsFirstTimeConnect Then
                MessageBox.Show("Cannot connect to server. Please try later.", "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button1, MessageBoxOptions.ServiceNotification)
            Else
                ReConnectToServer()
            End If
        End Try
    End Sub
End Class
