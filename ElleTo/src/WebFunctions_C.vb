' Sets up the program's shared HTTP client, looks up host addresses by ping, and merges Set-Cookie
' text into cookie collections. GetCookieFromHeaders passes each Set-Cookie value of an
' HttpResponseMessage through GetCookieFromOneHeader. GetHttpResponse_Broker sends a synchronous
' HttpWebRequest, splits the response's combined Set-Cookie header on commas, and passes each
' piece through GetCookieFromOneHeader_BK, which also copies selected cookie values onto the BK
' object. Both parsers update a stored cookie of the same name in place rather than adding a
' duplicate, and give a default domain to cookies that have none. MyHttpClient_C stays Nothing
' until Ini_HttpHandler runs, so that call must come before any use of the client.
Imports System.Net
Imports System.Net.Http
Imports System.Net.NetworkInformation

Module WebFunctions_C

    ''' <summary>
    ''' Shared by every caller of the module; each call to Ini_HttpHandler replaces it with a new
    ''' client and handler.
    ''' </summary>
    Public MyHttpClient_C As HttpClient
    Public HttpReqMessage_C As New HttpRequestMessage
    Public HttpRspMessage_C As New HttpResponseMessage

    Public Sub Ini_HttpHandler()
        Dim handler As HttpClientHandler = New HttpClientHandler
        ' The handler decodes gzip and deflate, so content read through this client
        ' arrives already uncompressed.
        handler.AutomaticDecompression = DecompressionMethods.GZip Or DecompressionMethods.Deflate
        ' With UseCookies on, the handler keeps its own cookies across requests through this
        ' client, apart from the CookieCollection objects filled by the parsers below.
        handler.UseCookies = True
        MyHttpClient_C = New HttpClient(handler)
        ' A request through this client that runs past 10 seconds fails with an exception instead
        ' of waiting.
        MyHttpClient_C.Timeout = TimeSpan.FromSeconds(10)
    End Sub
    ''' <summary>
    ''' Returns the replying address as text only when the ping succeeds; a non-success status gives
    ''' an empty string, and so does any exception such as an unresolvable name, so callers cannot
    ''' tell these cases apart.
    ''' </summary>
    Public Function GetWebSiteIp(WebSite As String) As String
        Dim MyIp As String = ""
        Dim pingSender As Ping = New Ping()
        Try
            Dim reply As PingReply = pingSender.Send(WebSite)
            If reply.Status = IPStatus.Success Then
                MyIp = reply.Address.ToString
            End If
            Return MyIp
        Catch ex As Exception
            Return ""
        Finally
            ' Runs on every path, including the Return statements inside Try, so the Ping is
            ' always disposed.
            pingSender.Dispose()
        End Try
    End Function
    ''' <summary>
    ''' Merges every Set-Cookie value of the response into MyCookieCollection, with MyDomain as the
    ''' default domain, then produces CookieStr from the whole collection, not only from the cookies
    ''' in this response.
    ''' </summary>
    Public Sub GetCookieFromHeaders(ByRef MyRsp As HttpResponseMessage, ByRef MyCookieCollection As CookieCollection, ByRef MyDomain As String, ByRef CookieStr As String)
        For N As Integer = 0 To MyRsp.Headers.Count - 1
            Dim HeaderName As String = MyRsp.Headers(N).Key
            ' The header name is compared in lower case, so "Set-Cookie" and "set-cookie" both
            ' match.
            If HeaderName.ToLower = "set-cookie" Then
                Dim Values As String() = MyRsp.Headers(N).Value
                For M As Integer = 0 To Values.Count - 1
                    GetCookieFromOneHeader(Values(M), MyCookieCollection, MyDomain)
                Next
            End If
        Next
        CookieStr = GetCookieStrFromCookieCollection(MyCookieCollection)
    End Sub
    ''' <summary>
    ''' The first ';' segment is name=value, split at its first '=' so the value may itself hold
    ''' '='; "sid=a=b; Path=/" gives name "sid" and value "a=b". Blank input, or a first segment
    ''' with no '=', leaves the collection unchanged.
    ''' </summary>
    Public Sub GetCookieFromOneHeader(HeaderStr As String, ByRef MyCookieCollection As CookieCollection, MyDomain As String)
        Dim MyCookie As Cookie
        Dim CookieValue As String
        Dim CookieName As String
        Dim EqualPos As Integer
        Dim Okay As Boolean
        Dim ArrayStr As String()
        Dim NVStr As String()
        CookieValue = ""
        CookieName = ""
        If HeaderStr.Trim.Length > 0 Then
            ArrayStr = Split(HeaderStr, ";")
            ArrayStr(0) = ArrayStr(0).Trim
            EqualPos = InStr(ArrayStr(0), "=")
            If EqualPos > 0 Then
                CookieName = Mid(ArrayStr(0), 1, EqualPos - 1)
                CookieValue = Mid(ArrayStr(0), EqualPos + 1)
                Okay = False
                ' Cookies are matched by name only, ignoring domain and path, so a later
                ' Set-Cookie with the same name overwrites the stored value instead of adding a
                ' second cookie.
                For N As Integer = 0 To MyCookieCollection.Count - 1
                    If MyCookieCollection.Item(N).Name = CookieName Then
                        Okay = True
                        MyCookie = MyCookieCollection.Item(N)
                        MyCookie.Value = CookieValue
                        Exit For
                    End If
                Next
                If Not Okay Then
                    MyCookie = New Cookie
                    MyCookieCollection.Add(MyCookie)
                End If
                With MyCookie
                    .Name = CookieName
                    .Value = CookieValue
                    If ArrayStr.Count > 1 Then
                        For N As Integer = 1 To ArrayStr.Count - 1
                            ' Each later segment is an attribute; "Path=/" splits into "Path" and
                            ' "/", while a bare flag such as "HttpOnly" gives one element, which
                            ' only the flag cases read.
                            NVStr = Split(ArrayStr(N).Trim, "=")
                            Select Case NVStr(0).Trim.ToLower
                                Case "httponly"
                                    .HttpOnly = True
                                Case "secure"
                                    .Secure = True
                                Case "domain"
                                    .Domain = NVStr(1)
                                Case "path"
                                    .Path = NVStr(1)
                                Case "version"
                                    .Version = NVStr(1)
                                Case "expires"
                                    ' Turns the ^^ placeholder that GetHttpResponse_Broker puts
                                    ' after weekday names back into a comma; expiry text without
                                    ' ^^ passes through unchanged.
                                    .Expires = NVStr(1).Replace("^^", ",")
                                Case "sameSite"
                            End Select
                        Next
                    End If
                    ' A cookie whose domain is still empty after its attributes are read, whether
                    ' new or found in the collection, gets MyDomain.
                    If Not .Domain.Length > 0 Then
                        .Domain = MyDomain
                    End If
                End With
            End If
        End If
    End Sub
    ''' <summary>
    ''' Parses like GetCookieFromOneHeader, but works on BK.CookieCollection, uses BK.Domain as the
    ''' default domain, skips cookies with an empty value, and copies some cookie values onto fields
    ''' of BK.
    ''' </summary>
    Public Sub GetCookieFromOneHeader_BK(HeaderStr As String, ByRef BK As Class_Broker)
        Dim MyCookie As Cookie
        Dim CookieValue As String
        Dim CookieName As String
        Dim EqualPos As Integer
        Dim Okay As Boolean
        Dim ArrayStr As String()
        Dim NVStr As String()
        CookieValue = ""
        CookieName = ""
        If HeaderStr.Trim.Length > 0 Then
            ArrayStr = Split(HeaderStr, ";")
            ArrayStr(0) = ArrayStr(0).Trim
            EqualPos = InStr(ArrayStr(0), "=")
            If EqualPos > 0 Then
                CookieName = Mid(ArrayStr(0), 1, EqualPos - 1)
                CookieValue = Mid(ArrayStr(0), EqualPos + 1)
                If CookieName = "X-External-User-Context-Token" Then
                    iiii = 1
                End If
                ' An empty value, as in "name=; Path=/", leaves any stored cookie of that name,
                ' and its value, as they were.
                If CookieValue.Length > 0 Then
                    Okay = False
                    For N As Integer = 0 To BK.CookieCollection.Count - 1
                        If BK.CookieCollection.Item(N).Name = CookieName Then
                            Okay = True
                            MyCookie = BK.CookieCollection.Item(N)
                            MyCookie.Value = CookieValue
                            Exit For
                        End If
                    Next
                    If Not Okay Then
                        MyCookie = New Cookie
                        BK.CookieCollection.Add(MyCookie)
                    End If
                    With MyCookie
                        .Name = CookieName
                        .Value = CookieValue
                        ' Copies cookie values onto BK: devicetoken into Token_Device, XSRF-TOKEN
                        ' into XSFR_TOKEN and dtpc into X_dtPC, each name matched without regard
                        ' to case.
                        If .Name.ToLower = "devicetoken" Then
                            BK.Token_Device = .Value
                        ElseIf .Name.ToLower = "client_id" Then
                            iiii = 1
                        End If
                        If .Name.ToUpper = "XSRF-TOKEN" Then
                            BK.XSFR_TOKEN = .Value
                            iiii = 1
                        End If

                        If .Name.ToLower = "dtpc" Then
                            BK.X_dtPC = .Value
                            iiii = 1
                        End If

                        If ArrayStr.Count > 1 Then
                            For N As Integer = 1 To ArrayStr.Count - 1
                                NVStr = Split(ArrayStr(N).Trim, "=")
                                Select Case NVStr(0).Trim.ToLower
                                    Case "httponly"
                                        .HttpOnly = True
                                    Case "secure"
                                        .Secure = True
                                    Case "domain"
                                        .Domain = NVStr(1)
                                    Case "path"
                                        .Path = NVStr(1)
                                    Case "version"
                                        .Version = NVStr(1)
                                    Case "expires"
                                        .Expires = NVStr(1).Replace("^^", ",")
                                    Case "sameSite"
                                End Select
                            Next
                        End If
                        If Not .Domain.Length > 0 Then
                            .Domain = BK.Domain
                        End If
                    End With
                End If
            End If
        End If
    End Sub
    ''' <summary>
    ''' Sends hRqst synchronously and returns the decompressed body. A body containing NotLogInMsg
    ''' returns "Please Login first." instead, and any exception returns an empty string. On the
    ''' normal path it merges the response cookies into BK, rebuilds BK.CookieStr, and takes
    ''' Code_Sec and TargetNameStr from response headers.
    ''' </summary>
    Public Function GetHttpResponse_Broker(ByRef hRqst As HttpWebRequest, ByRef NotLogInMsg As String, ByRef BK As Class_Broker) As String
        Dim myStream As IO.Stream
        Dim ResponesStr As String = ""
        Dim CookieStr As String
        Dim HeaderStr As String = ""
        Dim ArrayStr As String()
        Dim HeaderItem As String = ""
        Dim CookieName As String = ""
        Dim ValueStr As String = ""
        Dim Pos As Integer
        Dim Pos1 As Integer
        Dim N As Integer
        Dim M As Integer
        Dim hRspns As HttpWebResponse

        Dim C_Broker As Ctrl_Broker = Nothing

        ' Chooses the Ctrl_Broker whose status label shows the logout count; an unknown BrokerName
        ' falls back to C_NB.
        Select Case BK.BrokerName
            Case "NB"
                C_Broker = PublicVar_C.C_NB
            Case "TDCA"
                C_Broker = PublicVar_C.C_TDCA
            Case "CI"
                C_Broker = PublicVar_C.C_CI
            Case "IB"
                C_Broker = PublicVar_C.C_IB
            Case "TDUS"
                C_Broker = PublicVar_C.C_TDUS
            Case Else
                C_Broker = PublicVar_C.C_NB
        End Select

        Try
            hRspns = CType(hRqst.GetResponse, HttpWebResponse)
            myStream = hRspns.GetResponseStream
            ResponesStr = DecompressRspStream(myStream, hRspns.ContentEncoding.ToLower)
            ' The Text compare method makes the search ignore case, so the marker matches in any
            ' capitalisation.
            Pos = InStr(ResponesStr, NotLogInMsg, Microsoft.VisualBasic.CompareMethod.Text)
            If Pos > 0 Then
                ' Logout_Msg_Sent limits the message to one showing: it is set here and in the
                ' Catch block and never cleared in this function, so later failures stay silent
                ' until other code resets it.
                If Not BK.Logout_Msg_Sent Then
                    BK.Logout_Msg_Sent = True
                    ShowErrorMsg("BrokerLogOut|" & BK.BrokerName & "_" & BK.Domain & vbCrLf & "Please Login." & vbCrLf & "From GetHttpResponse_Broker NotLogInMsg")
                    ' Logouts seen while InLogging is set are not added to LogOutTimes.
                    If Not BK.InLogging Then
                        BK.LogOutTimes += 1
                        C_Broker.TssLbl_LogOutTimes.Text = "LogOutTimes:" & BK.LogOutTimes
                    End If
                End If
                ResponesStr = "Please Login first."
                GetHttpResponse_Broker = ResponesStr
                ' The stream and response are closed before the early exit so the connection is
                ' released.
                myStream.Close()
                hRspns.Close()
                Exit Function
            End If
            N = hRspns.Headers.Count
            HeaderStr = hRspns.Headers.ToString
            ' When a response sets several cookies, their values come back joined by commas, and
            ' commas also appear inside Expires dates after the weekday.
            CookieStr = hRspns.GetResponseHeader("Set-Cookie")
            ' Putting ^^ in place of the comma after a weekday keeps each Expires date in one
            ' piece when the text is split on commas below; the "day," replacement covers full
            ' weekday names such as "Monday,".
            CookieStr = CookieStr.Replace("Expires=Mon,", "Expires=Mon^^")
            CookieStr = CookieStr.Replace("Expires=Tue,", "Expires=Tue^^")
            CookieStr = CookieStr.Replace("Expires=Wed,", "Expires=Wed^^")
            CookieStr = CookieStr.Replace("Expires=Thu,", "Expires=Thu^^")
            CookieStr = CookieStr.Replace("Expires=Fri,", "Expires=Fri^^")
            CookieStr = CookieStr.Replace("Expires=Sat,", "Expires=Sat^^")
            CookieStr = CookieStr.Replace("Expires=Sun,", "Expires=Sun^^")
            CookieStr = CookieStr.Replace("day,", "day^^")
            If CookieStr Is Nothing Then
                CookieStr = ""
            End If
            ' Each comma-separated piece is handled as one Set-Cookie line; "a=1; Path=/, b=2"
            ' gives "a=1; Path=/" and " b=2", and the parser trims the leading space.
            ArrayStr = Split(CookieStr, ",")
            M = ArrayStr.Length
            For N = 0 To ArrayStr.Length - 1
                HeaderItem = ArrayStr(N)
                GetCookieFromOneHeader_BK(HeaderItem, BK)
            Next
            BK.CookieStr = GetCookieStrFromCookieCollection(BK.CookieCollection)
            ' Mid from Pos1 + 5 skips the five characters of "code=", and the value is cut before
            ' "&state=" when present; for "...?code=XYZ&state=1" Code_Sec becomes "XYZ". A
            ' Location without "code=" leaves Code_Sec as it was.
            Dim tmp As String = hRspns.GetResponseHeader("Location")
            If tmp.Length > 0 Then
                Pos1 = InStr(tmp, "code=")
                If Pos1 > 0 Then
                    BK.Code_Sec = Mid(tmp, Pos1 + 5)
                    Pos1 = InStr(BK.Code_Sec, "&state=")
                    If Pos1 > 0 Then
                        BK.Code_Sec = Mid(BK.Code_Sec, 1, Pos1 - 1)
                    End If
                End If
            End If
            N = hRspns.Cookies.Count
            ' Overwritten on each response that gets this far.
            BK.TargetNameStr = hRspns.GetResponseHeader("TARGET_NAME")
            myStream.Close()
            hRspns.Close()
            GetHttpResponse_Broker = ResponesStr
        Catch ex As Exception
            ' Closes whatever response exists, including one carried by a WebException for an
            ' error status, then reports any failure as a logout, using the same one-time flag as
            ' the NotLogInMsg path.
            If hRspns IsNot Nothing Then
                hRspns.Close()
            End If
            If TypeOf ex Is WebException AndAlso CType(ex, WebException).Response IsNot Nothing Then
                CType(ex, WebException).Response.Close()
            End If
            If Not BK.Logout_Msg_Sent Then
                BK.Logout_Msg_Sent = True
                ShowErrorMsg("BrokerLogOut|" & BK.BrokerName & "_" & BK.Domain & vbCrLf & "Please Login." & vbCrLf & "From GetHttpResponse_Broker Exception")
                If Not BK.InLogging Then
                    BK.LogOutTimes += 1
                    C_Broker.TssLbl_LogOutTimes.Text = "LogOutTimes:" & BK.LogOutTimes
                End If
            End If
            GetHttpResponse_Broker = ""
        End Try
    End Function
End Module
