''' <summary>
''' History requests to the history servers (HS_CA, HS_US) over HTTP. The request is posted in the
''' account server's form, "UserName||ReqHST||Symbol,BarSize,StartDate,EndDate,TotalDays,TotalReqBarNum,ExtHrs"
''' (0 for a date or a count means the server's default), and the reply is the HST_Msg text,
''' "HST_Msg|Symbol,BarSize^^^^restructures####bars####news!ENDHSTMSG!", which ProcessHSTMsg reads.
''' </summary>
Module DataCommWithServer_HS_Http

    ''' <summary>
    ''' The post runs off the UI thread; the reply is handed to ProcessHSTMsg on the UI thread. A
    ''' reply without "!ENDHSTMSG!" (a failed or timed-out post gives "") is dropped, so the request
    ''' stays in HSTReqWaitList.
    ''' </summary>
    Public Sub ReqHSTDataFromServer_Http(Url As String, Symbol As String, BarSize As String, StartDate As Long, EndDate As Long, TotalDays As Integer, TotalReqBarNum As Integer, ExtHrs As Boolean)
        Dim ReqStr As String = User.UserName & SepPipe2 & "ReqHST" & SepPipe2 & Symbol & SepComma & BarSize & SepComma & StartDate & SepComma & EndDate & SepComma & TotalDays & SepComma & TotalReqBarNum & SepComma & ExtHrs.ToString
        Threading.Tasks.Task.Run(
            Sub()
                Dim RspStr As String = WebFunctions.GetMyHttpRsp(Url, ReqStr, WebFunctions_C.MyHttpClient_C)
                If InStr(RspStr, "!ENDHSTMSG!") > 0 Then
                    MainForm_ATM.BeginInvoke(New EventHandler(AddressOf HST_Module.ProcessHSTMsg), RspStr)
                End If
            End Sub)
    End Sub

End Module
