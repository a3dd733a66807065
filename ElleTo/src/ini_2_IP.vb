' Stores this machine's host name and an IPv4 address for shared use, falling back to loopback
' when none is found.
Imports System.Net

Module ini_2_IP
    Public Sub Ini_IP_C()
        myHostName = Dns.GetHostName()
        Dim hostentry As System.Net.IPAddress() = Dns.GetHostEntry(myHostName).AddressList()
        Dim myIp As IPAddress
        For Each myIp In hostentry
            ' A dot marks an IPv4 address; when several exist, the last one in the list wins.
            If InStr(myIp.ToString(), ".") > 0 Then
                PublicVar_C.myIp = myIp
            End If
        Next
        ' Loopback guarantees myIp is never Nothing before it is converted to text below.
        If PublicVar_C.myIp Is Nothing Then PublicVar_C.myIp = IPAddress.Loopback
        MyIP_Private = PublicVar_C.myIp.ToString
    End Sub
End Module
