Imports System.Net.Http
Imports Newtonsoft.Json
Imports System.Web
Imports System.Text
Imports System.IO
Imports System.Security.Cryptography
Imports System.Text.RegularExpressions
Imports System.Net
Imports System.Threading

''' <summary>
''' Helpers for HTTP work: two functions post form-encoded text through a caller's HttpClient and
''' block for the body, returning an empty string on any failure. Two others read an HttpWebResponse
''' or raw stream, wrapping it in a gzip, deflate or Brotli decompressor chosen from the
''' Content-Encoding text. The rest build a cookie header string from a CookieCollection, random
''' lowercase-and-digit codes, and a SHA-256 challenge in base64url form from a verifier. The
''' functions share no state.
''' </summary>
Module WebFunctions

    Public Function GetMyHttpRsp_old(ByVal Url As String, ByVal PostMsg As String, ByRef MyHttpClient As HttpClient) As String
        Try
            Dim StrContent As StringContent = New StringContent(PostMsg, Encoding.UTF8, "application/x-www-form-urlencoded")
            ' Clearing the defaults changes every later request sent through this shared client.
            MyHttpClient.DefaultRequestHeaders.Clear()            '由 httpClinet 本身自动处理cookies. 
            Dim MyHttpRqst As New HttpRequestMessage
            With MyHttpRqst
                .Method = HttpMethod.Post
                .Content = StrContent
                .Version = New Version(2, 0)   '没有发送的数据
                .RequestUri = New Uri(Url)
            End With

            ' .Result blocks the caller and wraps failures in an AggregateException, which the
            ' catch turns into an empty string.
            Dim MyRsp As HttpResponseMessage = MyHttpClient.SendAsync(MyHttpRqst).Result       '当调用.Result方法时。线程就会阻塞 直到有一个 HttpResponseMessage 返回, 或者达到 默认的 100秒 timeout时间,或者手动设置的时间
            Dim RspStr As String = MyRsp.Content.ReadAsStringAsync().Result                    '读取信息 .ReadAsStringAsync()是一个异步方法，它会立即返回一个Task<String>对象,.Result属性来获取任务的结果
            Return RspStr
        Catch ex As Exception
            Return ""
        End Try

    End Function

    ''' <summary>
    ''' Posts PostMsg as form data and blocks for the body text; any error, including the
    ''' five-second timeout, yields an empty string.
    ''' </summary>
    Public Function GetMyHttpRsp(ByVal Url As String, ByVal PostMsg As String, ByRef MyHttpClient As HttpClient) As String
        Try
            Dim StrContent As StringContent = New StringContent(PostMsg, Encoding.UTF8, "application/x-www-form-urlencoded")
            Dim MyHttpRqst As New HttpRequestMessage(HttpMethod.Post, Url)

            With MyHttpRqst
                .Content = StrContent
                .Version = New Version(2, 0)   '没有发送的数据
            End With

            ' The token goes to SendAsync, which throws TaskCanceledException when it fires.
            ' GetAwaiter().GetResult() blocks like .Result but rethrows the original exception
            ' rather than an AggregateException, so the TaskCanceledException catch can match.
            Dim cts As New CancellationTokenSource(TimeSpan.FromSeconds(5)) ' 设置5秒后自动取消

            '同步方法   SendAsync 会自动按http1.1处理http头, 没有cookie头的. 其返回的Cookie头 由  httpClinet 本身自动处理cookies. 
            Dim MyRsp As HttpResponseMessage = MyHttpClient.SendAsync(MyHttpRqst, cts.Token).ConfigureAwait(False).GetAwaiter().GetResult()
            Dim RspStr As String = MyRsp.Content.ReadAsStringAsync().ConfigureAwait(False).GetAwaiter().GetResult()

            Return RspStr
        Catch ex As Threading.Tasks.TaskCanceledException
            ' 请求超时，进行处理
            Return ""
        Catch ex As Exception
            Return ""
        End Try
    End Function

    ''' <summary>
    ''' Joins name=value pairs with "; " in collection order, so cookies a=1 and b=2 give "a=1; b=2"
    ''' and an empty collection gives "". No return type is declared, so the result comes back as
    ''' Object.
    ''' </summary>
    Public Function GetCookieStrFromCookieCollection(ByRef MyCookieCollection As System.Net.CookieCollection)
        '当处理Cookie头时，我们不需要分号后面的内容，从HttpResponseMessage 直接获取的 cookies 通常不会有分号后面的部分。 只有在处理其他Request Headers时，如浏览器直接发送的HTTP请求，需要考虑分号后面的内容
        ''Request Headers时，处理分号后面的内容可以帮助精确地匹配和删除不再需要的Cookie。如果我们只使用名称和值组合，可能会意外地删除具有相同名称但不同属性的Cookie
        Dim MyCookie As Cookie
        Dim TmpCookieStr As String = "", Idx As Integer
        For Idx = 0 To MyCookieCollection.Count - 1
            MyCookie = MyCookieCollection.Item(Idx)
            If (Idx = 0) Then
                TmpCookieStr = MyCookie.Name & "=" & MyCookie.Value.ToString
            Else
                TmpCookieStr = TmpCookieStr & "; " & MyCookie.Name & "=" & MyCookie.Value.ToString
            End If
        Next
        Return TmpCookieStr
    End Function

    ''' <summary>
    ''' Each character takes four random bytes as a UInt32 modulo the 35 allowed characters; for
    ''' example 40 mod 35 = 5 picks 'f'. The set has no zero, and CodeSize 0 gives an empty string.
    ''' </summary>
    Public Function GenerateVerifyCode(ByVal CodeSize As Integer) As String
        Dim validChars As String = "abcdefghijklmnopqrstuvwxyz123456789"
        Dim chars(CodeSize - 1) As Char, Rng As RandomNumberGenerator = RandomNumberGenerator.Create(), RndBytes(3) As Byte

        For i As Integer = 0 To chars.Length - 1
            Rng.GetBytes(RndBytes) : chars(i) = validChars(CInt(BitConverter.ToUInt32(RndBytes, 0) Mod CUInt(validChars.Length)))
        Next

        Return New String(chars)
    End Function

    ''' <summary>
    ''' Hashes the UTF-8 verifier with SHA-256 and turns the 44-character Base64 text into
    ''' base64url: + becomes -, / becomes _, and the trailing = is removed, leaving 43 characters.
    ''' </summary>
    Public Function GenerateCodeChallenge(ByVal codeVerifier As String) As String
        Using sha256 As SHA256 = SHA256.Create()
            Dim challengeBytes() As Byte = sha256.ComputeHash(System.Text.Encoding.UTF8.GetBytes(codeVerifier))
            Dim codeChallenge As String = Convert.ToBase64String(challengeBytes)

            ' 将不安全的字符替换掉
            codeChallenge = Regex.Replace(codeChallenge, "\+", "-")
            codeChallenge = Regex.Replace(codeChallenge, "\/", "_")
            codeChallenge = Regex.Replace(codeChallenge, "=+$", "")
            If (codeChallenge Is Nothing) Then
                codeChallenge = ""
            End If

            Return codeChallenge
        End Using
    End Function
    ''' <summary>
    ''' Reads the response of an already prepared request and decodes the body with EnCodingType. A
    ''' body containing NotLogInMsg (case-insensitive) shows a login prompt and returns "Please
    ''' Login first.". Any exception shows its message and returns "" after closing what was opened.
    ''' </summary>
    Public Function GetHttpResponse(ByRef hRqst As HttpWebRequest, ByRef NotLogInMsg As String, ByVal EnCodingType As System.Text.Encoding) As String
        Dim hRsp As HttpWebResponse = Nothing
        Dim getStream As System.IO.Stream = Nothing
        Dim TxtStr As String = ""

        Try
            hRsp = hRqst.GetResponse
            ' Get response stream...
            getStream = hRsp.GetResponseStream
            ' Content-Encoding is matched by substring in the order gzip, deflate, br, so the
            ' first match wins; any other value is read without decompression.
            If hRsp.ContentEncoding.ToLower.Contains("gzip") Then
                '如果响应的编码是gzip，则创建一个GZipStream对象来解压缩响应数据。否则，使用原始的响应流进行读取
                getStream = New System.IO.Compression.GZipStream(getStream, System.IO.Compression.CompressionMode.Decompress)
            ElseIf hRsp.ContentEncoding.ToLower.Contains("deflate") Then
                getStream = New System.IO.Compression.DeflateStream(getStream, System.IO.Compression.CompressionMode.Decompress)
            ElseIf hRsp.ContentEncoding.ToLower.Contains("br") Then
                getStream = New BrotliSharpLib.BrotliStream(getStream, System.IO.Compression.CompressionMode.Decompress)
            End If

            Dim theStreamReader As StreamReader = New System.IO.StreamReader(getStream, EnCodingType)
            TxtStr = theStreamReader.ReadToEnd
            If InStr(TxtStr, NotLogInMsg, CompareMethod.Text) > 0 Then
                MessageBox.Show("Please Login first.")
                TxtStr = "Please Login first."
            End If
            getStream.Close()
            hRsp.Close()

            Return TxtStr
        Catch ex As Exception
            If getStream IsNot Nothing Then getStream.Close()
            If hRsp IsNot Nothing Then hRsp.Close()
            MessageBox.Show(ex.Message)
            Return ""
        End Try
    End Function

    ''' <summary>
    ''' Chooses the decompressor the same way as GetHttpResponse, but the wrapper replaces the
    ''' caller's stream through ByRef and the text is always decoded as UTF-8.
    ''' </summary>
    Public Function DecompressRspStream(ByRef RspStream As IO.Stream, ByVal EncodingType As String) As String
        EncodingType = EncodingType.ToLower
        If EncodingType.Contains("gzip") Then
            '如果响应的编码是gzip，则创建一个GZipStream对象来解压缩响应数据。否则，使用原始的响应流进行读取
            RspStream = New IO.Compression.GZipStream(RspStream, IO.Compression.CompressionMode.Decompress)
        ElseIf EncodingType.Contains("deflate") Then
            RspStream = New System.IO.Compression.DeflateStream(RspStream, System.IO.Compression.CompressionMode.Decompress)
        ElseIf EncodingType.Contains("br") Then
            RspStream = New BrotliSharpLib.BrotliStream(RspStream, IO.Compression.CompressionMode.Decompress)
        End If

        Dim theStreamReader As IO.StreamReader = New IO.StreamReader(RspStream, System.Text.Encoding.GetEncoding("UTF-8"))
        Return theStreamReader.ReadToEnd
    End Function
End Module
