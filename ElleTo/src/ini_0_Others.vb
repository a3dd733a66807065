''' <summary>
''' Startup helpers that tune the process and machine state. One raises the HTTP connection limit
''' and sets up insider and news defaults. One reads the screen DPI into MySetting to derive a scale
''' ratio, then writes the scroll-bar width in the registry. Another fills the clock fields with the
''' weekday, Eastern time, daylight-saving flag and date strings, then asks for the last trading
''' date.
''' </summary>
Module ini_0_Others
    Public Sub Ini_Others_C()
        ' Raises the per-host concurrent HTTP connection cap above the .NET default, so many
        ' parallel requests are not queued.
        System.Net.ServicePointManager.DefaultConnectionLimit = 1024
        InsiderTrading.CAInsider = New InsiderTradesClass
        NewsProcess.NewsWebState = "HtmlText"
    End Sub

    Public Sub Ini_DPI_C()
        ' A Graphics made from a null window handle reads the desktop's DPI without needing a
        ' form.
        Dim EmptyG As Graphics = Graphics.FromHwnd(IntPtr.Zero)
        MySetting.DpiX = EmptyG.DpiX
        MySetting.DpiY = EmptyG.DpiY
        EmptyG.Dispose()

        ' At 96 DPI the ratio is 1; at 125% scaling (120 DPI) it is 1.25.
        MySetting.ScreenRatio = MySetting.DpiX / 96    'for monitor in 125% +

        ChangeScrollWithWindows10()
    End Sub

    Public Sub ChangeScrollWithWindows10()
        'Get the registry key
        Dim regKey As Microsoft.Win32.RegistryKey
        ' Opened writable so that SetValue below is permitted.
        regKey = Microsoft.Win32.Registry.CurrentUser.OpenSubKey("Control Panel\Desktop\WindowMetrics", True)
        'Read the registry value.
        Dim ScrollWidthVal As Int32 = regKey.GetValue("ScrollWidth")

        Dim Value As Int32 = -170

        ' Writes only when the stored value differs.
        If ScrollWidthVal <> Value Then regKey.SetValue("ScrollWidth", CInt(Value)) 'registry requires an int32 !
        regKey.Close()
    End Sub

    Public Sub Ini_TimeZoneAndClock()
        With Clock_Client
            'current time
            .CurrentWeekDay = Weekday(Now, FirstDayOfWeek.Monday)
            ' With Monday as day 1, Saturday is 6 and Sunday is 7.
            .IsWeekend = .CurrentWeekDay = 6 Or .CurrentWeekDay = 7
        End With

        EasternZone = TimeZoneInfo.FindSystemTimeZoneById("Eastern Standard Time")

        ' Converted from UTC, so the result does not depend on the machine's own time zone.
        EasternTime = TimeZoneInfo.ConvertTimeFromUtc(DateTime.UtcNow, EasternZone)

        ' Daylight saving is checked for the local machine's zone, not for Eastern time.
        DayLightSavingTime = TimeZone.CurrentTimeZone.IsDaylightSavingTime(Now)

        CurrentDateStr = Now.ToString("yyyy-MM-dd")
        ' Turns the yyyy-MM-dd string into the compact yyyyMMdd form.
        CurrentDateLong = CurrentDateStr.Replace("-", "")

        ini_Atom.GetLastCalanderTradingDate()
    End Sub

End Module
