' The account server (ASM) part of the stand-in, and its file share, on one HTTP port (default 188,
' the port ElleTo's Url_ASM and Dir_Data_Web name). A POST "User||Cmd||args" (ElleTo's
' CommWith_ASM) is answered from the files in Data/: UserLogIn against users.txt, ReqUserInfo at the
' lowest tier, ReqUserSettings/UpdateUserSettings (Data/UserSettings/<user>.json), ReqHolidays_CA/US
' (Holidays_CA.txt, Holidays_US.txt), ReqAppList (the data and history servers of this process) and
' ReqNBDB_Json (NBDB.json). A GET of /ShareFiles/<path> sends Data/ShareFiles/<path> (of a folder/, its index.html); the zips
' ElleTo downloads (AtomTraderData.zip, PIC/LOGO.zip, SecList/SecList.zip and SecList_MoreInfo.zip)
' are made at start from the files beside them, Data/Logo and FD.txt.
Imports System.IO
Imports System.IO.Compression
Imports System.Net
Imports System.Text

Module ASM
    Dim DataDir As String = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "Data")
    Dim WebData As String = Path.Combine(DataDir, "ShareFiles", "Stock", "AtomTraderData")

    Sub ServeASM(Port As Integer, DcPort As Integer, HsPort As Integer)
        MakeZips()
        Dim Listener As New HttpListener
        Listener.Prefixes.Add("http://127.0.0.1:" & Port & "/")
        Listener.Start()
        While True
            Dim Ctx = Listener.GetContext()
            Dim Bytes As Byte() = Nothing
            Try
                If Ctx.Request.HttpMethod = "POST" Then
                    Dim Body = New StreamReader(Ctx.Request.InputStream).ReadToEnd()
                    Dim Reply = ASMReply(Body, DcPort, HsPort)
                    Console.WriteLine("ASM: " & Left(Body, 120) & " -> " & Left(Reply, 60))
                    Bytes = Encoding.UTF8.GetBytes(Reply)
                Else
                    Dim FileName = Path.Combine(DataDir, Uri.UnescapeDataString(Ctx.Request.Url.AbsolutePath).TrimStart("/"c))
                    If FileName.EndsWith("/") Then FileName &= "index.html"
                    If File.Exists(FileName) Then Bytes = File.ReadAllBytes(FileName)
                    Console.WriteLine("Share: " & Ctx.Request.Url.AbsolutePath & If(Bytes Is Nothing, " not found", ""))
                End If
            Catch ex As Exception
                Console.WriteLine("ASM error: " & ex.Message)
            End Try
            If Bytes Is Nothing Then
                Ctx.Response.StatusCode = 404
                Bytes = {}
            End If
            Respond(Ctx, Bytes)
        End While
    End Sub

    Sub Respond(Ctx As HttpListenerContext, Bytes As Byte())
        Ctx.Response.ContentLength64 = Bytes.Length
        Ctx.Response.OutputStream.Write(Bytes, 0, Bytes.Length)
        Ctx.Response.Close()
    End Sub

    ' Body: "User||Cmd" or "User||Cmd||args" (UserLogIn: "User||UserLogIn||PassWord||ClientIP").
    Function ASMReply(Body As String, DcPort As Integer, HsPort As Integer) As String
        Dim Parts = Split(Body, "||")
        If Parts.Length < 2 Then Return "error: no command"
        Dim User = Parts(0), Cmd = Parts(1)
        Select Case Cmd
            Case "UserLogIn"
                Dim Refusal = CheckUser(User, If(Parts.Length > 2, Parts(2), ""), Nothing)
                Return If(Refusal = "", "UserLogIn|" & User, Refusal)
            Case "ReqUserInfo"
                ' The lowest tier for every user, whatever the files hold: UserLevel Free, every Can*
                ' flag F, and Class_User's defaults for FormDetailNum (2), MaxNewsNum (1300),
                ' SW_DPName (""), WatchListRealTime (F), CanSTG_Chart (F), MaxMyAlertNum (20) and
                ' ShareData_IB (False).
                Return "UserInfo|" & User & ",,Free,2,F,F,F,F,F,F,F,F,F,F,F,F,1300,,F,F,20,False"
            Case "ReqUserSettings"
                Dim FileName = Path.Combine(DataDir, "UserSettings", User & ".json")
                Return "UserSettings|" & If(File.Exists(FileName), File.ReadAllText(FileName), "{}")
            Case "UpdateUserSettings"
                Directory.CreateDirectory(Path.Combine(DataDir, "UserSettings"))
                File.WriteAllText(Path.Combine(DataDir, "UserSettings", User & ".json"), Body.Substring(Body.IndexOf("||UpdateUserSettings||") + 22))
                Return "UserSettings updated"
            Case "ReqHolidays_CA", "ReqHolidays_US"
                Return Cmd.Substring(3) & "|" & String.Join(",", ReadLines(Cmd.Substring(3) & ".txt"))
            Case "ReqAppList"
                ' AppName,PassWord,UserLevel,CanModifySInfo,DP_Name,IP_W,IP_L,Port_DP_Udp,
                ' Port_User_Udp,Port_DP_Tcp,Port_User_Tcp,Port_Http,AutoStartTime
                Return "AppList:DC,,Free,F,DC,127.0.0.1,127.0.0.1,0,0,0," & DcPort & ",0,/" &
                    "HS_CA,,Free,F,HS,127.0.0.1,127.0.0.1,0,0,0,0," & HsPort & ",/" &
                    "HS_US,,Free,F,HS,127.0.0.1,127.0.0.1,0,0,0,0," & HsPort & ","
            Case "ReqNBDB_Json"
                Return "NBDB_Json|" & ReadText("NBDB.json")
        End Select
        Return "error: unknown command " & Cmd
    End Function

    ' SecList.zip holds CA_/US_SecurityList.csv in the column order ElleTo's
    ' CreateSecurityListFromTxtFile reads, taken from the FD records: each entry of SecListCols is
    ' an FD field index, "" an empty column, "z" a zero. SecList_MoreInfo.zip holds
    ' Symbol,Description,Description_Atom,HQ,Phone,KeyManagement.
    Const SecListCols As String = "0,4,5,17,18,9,25,26,27,28,29,30,31,32,41,42,,33,50,z,51,z,z,52,z,53,z,z," &
        "60,62,61,64,66,65,68,70,69,72,74,73,76,78,77,80,82,81,59,58,6,z,z,z,z,z,z,z,z,94,49,1,7,40,,,,,67,,8,44,45,46,95,19,88"

    Sub MakeZips()
        Dim Share As New Dictionary(Of String, Byte())
        For Each FileName In Directory.GetFiles(WebData, "*", SearchOption.AllDirectories).Where(Function(f) Not f.EndsWith(".zip"))
            Share("AtomTraderData/" & FileName.Substring(WebData.Length + 1).Replace("\", "/")) = File.ReadAllBytes(FileName)
        Next
        WriteZip(Path.Combine(WebData, "AtomTraderData.zip"), Share)
        WriteZip(Path.Combine(WebData, "PIC", "LOGO.zip"), Directory.GetFiles(Path.Combine(DataDir, "Logo")).ToDictionary(Function(f) "LOGO/" & Path.GetFileName(f), Function(f) File.ReadAllBytes(f)))

        Dim Records = ReadLines("FD.txt").Select(Function(l) l.Split(","c)).Where(Function(f) f.Length >= 96).ToList
        Dim Lists As New Dictionary(Of String, Byte()), MoreInfo As New Dictionary(Of String, Byte())
        For Each Exch In {"CA", "US"}
            Dim Recs = Records.Where(Function(f) f(0).StartsWith(Exch & ".")).ToList
            Dim Rows = Recs.Select(Function(f) String.Join(",", SecListCols.Split(","c).Select(Function(c) If(c = "", "", If(c = "z", "0", f(CInt(c)))))) & "," & f(91) & "~tel:" & f(92))
            Lists(Exch & "_SecurityList.csv") = Encoding.UTF8.GetBytes("Symbol,SubExChange,CompanyName" & vbCrLf & String.Join(vbCrLf, Rows))
            Rows = Recs.Select(Function(f) String.Join(",", {f(0), f(94), f(95), f(91), f(92), f(93)}))
            MoreInfo(Exch & "_SecurityList_MoreInfo.csv") = Encoding.UTF8.GetBytes("Symbol,Description,Description_Atom,HQ,Phone,KeyManagement" & vbCrLf & String.Join(vbCrLf, Rows))
        Next
        Directory.CreateDirectory(Path.Combine(WebData, "SecList"))
        WriteZip(Path.Combine(WebData, "SecList", "SecList.zip"), Lists)
        WriteZip(Path.Combine(WebData, "SecList", "SecList_MoreInfo.zip"), MoreInfo)
    End Sub

    Sub WriteZip(ZipName As String, Entries As Dictionary(Of String, Byte()))
        Using Zip As New ZipArchive(File.Create(ZipName), ZipArchiveMode.Create)
            For Each kv In Entries
                Using s = Zip.CreateEntry(kv.Key).Open()
                    s.Write(kv.Value, 0, kv.Value.Length)
                End Using
            Next
        End Using
    End Sub
End Module
