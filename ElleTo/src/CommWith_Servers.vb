' Holds the shared connection state for the data servers: one socket client per server and market,
' plus their addresses, ports and app records. ReqAppList in CommWith_ASM overwrites the
' ServerIP_* strings and the DC, RT, HS and FD app records from the server's app list.
Imports System.Net.Sockets

Module CommWith_Servers
    ''' <summary>
    ''' WithEvents lets other code handle these clients' events through Handles clauses.
    ''' </summary>
    Public WithEvents DataSocket_RT_US As New Class_SocketClient
    Public WithEvents DataSocket_RT_CA As New Class_SocketClient
    Public WithEvents DataSocket_HS_US As New Class_SocketClient
    Public WithEvents DataSocket_HS_CA As New Class_SocketClient
    Public WithEvents DataSocket_FD_US As New Class_SocketClient
    Public WithEvents DataSocket_FD_CA As New Class_SocketClient
    Public WithEvents DataSocket_News As New Class_SocketClient

    Public ServerIP_DC As String
    Public ServerIP_RT_US As String
    Public ServerIP_HS_US As String
    Public ServerIP_FD_US As String
    Public ServerIP_RT_CA As String
    Public ServerIP_HS_CA As String
    Public ServerIP_FD_CA As String

    Public ServerIP_News As String

    Public Port_RT_US, Port_HS_US, Port_FD_US As Integer
    Public Port_RT_US_Http, Port_HS_US_Http, Port_FD_US_Http As Integer
    Public Port_RT_CA, Port_HS_CA, Port_FD_CA As Integer
    Public Port_RT_CA_Http, Port_HS_CA_Http, Port_FD_CA_Http As Integer

    Public Port_News As Integer
    Public Port_News_Http As Integer

    ''' <summary>
    ''' Each app record starts as an empty Class_App, so its fields can be read before the app list
    ''' arrives. ASM, DP_News and DP_Webs are not set by ReqAppList.
    ''' </summary>
    Public ASM As New Class_App
    Public DC As New Class_App
    Public RT_US As New Class_App
    Public HS_US As New Class_App
    Public FD_US As New Class_App
    Public RT_CA As New Class_App
    Public HS_CA As New Class_App
    Public FD_CA As New Class_App
    Public DP_News As New Class_App
    Public DP_Webs As New Class_App

End Module
