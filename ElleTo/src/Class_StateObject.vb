Imports System.Net.Sockets

Public Class Class_StateObject
    ' Size of receive buffer.
    Public Const BufferSize As Integer = 8192
    ' Receive buffer.
    Public buffer() As Byte = New [Byte](BufferSize - 1) {}
    Public Property ii As Integer
    ''' <summary>
    ''' Text received after the last end-of-message marker, kept until the rest of that message
    ''' arrives.
    ''' </summary>
    Public Property sb As String = ""

    ''' <summary>
    ''' Remote endpoint text, used as the server's lookup key.
    ''' </summary>
    Public Property user_Host As String
    Public Property MyTcpClient As TcpClient
End Class
