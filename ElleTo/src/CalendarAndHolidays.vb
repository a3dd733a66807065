''' <summary>
''' Market holidays from the account server (ReqHolidays_CA / ReqHolidays_US). The reply body is a
''' list of dates, yyyyMMdd or yyyy-MM-dd, separated by commas.
''' </summary>
Module CalendarAndHolidays
    Public Holidays_CA As New List(Of String)
    Public Holidays_US As New List(Of String)

    Public Sub ProcessHolidays_CA(sender As Object, e As EventArgs)
        GetHolidayList(sender.ToString, Holidays_CA)
        Clock_Client.IsHoliday_CA = Holidays_CA.Contains(Now.ToString("yyyyMMdd"))
    End Sub

    Public Sub ProcessHolidays_US(sender As Object, e As EventArgs)
        GetHolidayList(sender.ToString, Holidays_US)
        Clock_Client.IsHoliday_US = Holidays_US.Contains(Now.ToString("yyyyMMdd"))
    End Sub

    Private Sub GetHolidayList(ByVal Msg As String, ByRef HolidayList As List(Of String))
        HolidayList.Clear()
        For Each DateStr As String In Split(Msg, SepComma)
            DateStr = Replace(DateStr.Trim, "-", "")
            If DateStr.Length = 8 AndAlso IsNumeric(DateStr) Then HolidayList.Add(DateStr)
        Next
    End Sub

    ''' <summary>
    ''' The latest day an order may run to: Days days from today, moved back to the last day that is
    ''' neither a weekend nor a CA or US market holiday.
    ''' </summary>
    Public Function GetMaxOrderExpireDate(ByVal Days As Integer) As Date
        Dim ExpireDate As Date = Today.AddDays(Days)
        While ExpireDate.DayOfWeek = DayOfWeek.Saturday Or ExpireDate.DayOfWeek = DayOfWeek.Sunday _
            Or Holidays_CA.Contains(ExpireDate.ToString("yyyyMMdd")) Or Holidays_US.Contains(ExpireDate.ToString("yyyyMMdd"))
            ExpireDate = ExpireDate.AddDays(-1)
        End While
        Return ExpireDate
    End Function
End Module
