' The history server part of the stand-in: HTTP POST "User||ReqHST||Symbol,BarSize,StartDate,EndDate,
' TotalDays,TotalReqBarNum,ExtHrs" (ElleTo's DataCommWithServer_HS_Http), answered with
' "HST_Msg|Symbol,BarSize^^^^restructures####bars####news!ENDHSTMSG!". Bars come from
' Data/Bars/<Symbol>_D.csv (yyyyMMdd,open,high,low,close,volume,trades) for D, W and M, and from
' Data/Bars/<Symbol>_m1.csv (yyyyMMdd HH:mm,...) for m1 to m60, merged to the size asked for.
Imports System.IO
Imports System.Net

Module History
    Dim DataDir As String = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "Data")

    Sub ServeHistory(Port As Integer)
        Dim Listener As New HttpListener
        Listener.Prefixes.Add("http://127.0.0.1:" & Port & "/")
        Listener.Start()
        While True
            Dim Ctx = Listener.GetContext()
            Dim Reply As String = ""
            Try
                Dim Body = New StreamReader(Ctx.Request.InputStream).ReadToEnd()
                Dim Parts = Split(Body, "||")
                If Parts.Length >= 3 AndAlso Parts(1) = "ReqHST" Then Reply = HSTReply(Parts(2).Split(","c))
                Console.WriteLine("HS: " & Body & " -> " & Reply.Length & " chars")
            Catch ex As Exception
                Console.WriteLine("HS error: " & ex.Message)
            End Try
            Respond(Ctx, Text.Encoding.UTF8.GetBytes(Reply))
        End While
    End Sub

    Function HSTReply(a As String()) As String
        Dim Symbol = a(0), BarSize = a(1)
        Dim StartDate = CLng(a(2)), EndDate = CLng(a(3)), TotalDays = CInt(a(4)), TotalBars = CInt(a(5))
        Dim Minute = BarSize.StartsWith("m")
        Dim FileName = Path.Combine(DataDir, "Bars", Symbol & If(Minute, "_m1.csv", "_D.csv"))
        Dim Rows = If(File.Exists(FileName), File.ReadAllLines(FileName).Where(Function(l) l.Length > 0).Select(Function(l) l.Split(","c)).ToList, New List(Of String()))
        ' Range: the dates asked for, then the last TotalDays days held.
        Rows = Rows.Where(Function(r) (StartDate = 0 OrElse CLng(r(0).Substring(0, 8)) >= StartDate) AndAlso (EndDate = 0 OrElse CLng(r(0).Substring(0, 8)) <= EndDate)).ToList
        If TotalDays > 0 And Rows.Count > 0 Then
            Dim Days = Rows.Select(Function(r) r(0).Substring(0, 8)).Distinct.ToList
            Dim FirstDay = If(Minute, Days(Math.Max(0, Days.Count - TotalDays)), Date.ParseExact(Days.Last, "yyyyMMdd", Nothing).AddDays(-TotalDays).ToString("yyyyMMdd"))
            Rows = Rows.Where(Function(r) r(0).Substring(0, 8) >= FirstDay).ToList
        End If
        ' Merge: the key of the bar each row falls in.
        Dim Key As Func(Of String, String)
        Select Case BarSize
            Case "W" : Key = Function(t) Date.ParseExact(t, "yyyyMMdd", Nothing).AddDays(-Date.ParseExact(t, "yyyyMMdd", Nothing).DayOfWeek).ToString("yyyyMMdd")
            Case "M" : Key = Function(t) t.Substring(0, 6)
            Case "D" : Key = Function(t) t
            Case Else
                Dim n = CInt(BarSize.Substring(1))
                Key = Function(t) t.Substring(0, 9) & (((CInt(t.Substring(9, 2)) * 60 + CInt(t.Substring(12, 2))) \ n) * n).ToString("0000")
        End Select
        Dim Bars As New List(Of String)
        For Each g In Rows.GroupBy(Function(r) Key(r(0)))
            Dim b = g.ToList
            Bars.Add(String.Join(",", {"x", b.First()(0), b.Last()(0), b.First()(1), b.Max(Function(r) CSng(r(2))).ToString, b.Min(Function(r) CSng(r(3))).ToString,
                b.Last()(4), b.Sum(Function(r) CLng(r(5))).ToString, b.Sum(Function(r) CLng(r(6))).ToString}))
        Next
        If TotalBars > 0 And Bars.Count > TotalBars Then Bars = Bars.Skip(Bars.Count - TotalBars).ToList
        ' News of the symbol, for daily and weekly bars: x,yyyyMMdd,type,title,x,newsId.
        Dim News As New List(Of String)
        If Not Minute Then
            Dim NewsFile = Path.Combine(DataDir, "News.txt")
            If File.Exists(NewsFile) Then
                For Each l In File.ReadAllLines(NewsFile)
                    Dim f = l.Split("|"c)
                    If f.Length >= 9 AndAlso f(1) = Symbol Then News.Add(String.Join(",", {"x", f(4).Replace("-", "").Substring(0, 8), "N", f(6).Replace(",", "^^"), "x", f(0)}))
                Next
            End If
        End If
        Return "HST_Msg|" & Symbol & "," & BarSize & "^^^^" & "####" & String.Join(vbCrLf, Bars) & "####" & String.Join(vbCrLf, News) & "!ENDHSTMSG!"
    End Function
End Module
