' Startup and local-state loading for the trading client. InitializeProgram runs the boot
' sequence: it calls the user, settings, holiday and app-list requests, downloads resource,
' dictionary, logo and security-list files, and parses the security-list CSVs into SecurityList_CA
' and SecurityList_US through CreateSecurityListFromTxtFile. It then starts the sockets, the clock
' and the data-server connection. Other routines read saved text and JSON files back onto
' SecurityClass objects, build the detail windows and register their charts, Level 2 views, trade
' views and grids in shared collections keyed by tag strings, and restore a saved window layout.
' All of them work through module-level globals rather than return values.
' LoadFormAndControlSettings finds detail forms in FormsCollection.Forms and CtrlDetailWindow, so
' InitializeCtrlDetailWindow has to run first for those forms to be restored.
Option Strict Off
Imports System.Net.Mail
Imports System.IO
Imports System.IO.Compression
Imports System.Net.Sockets
Imports System.Configuration
Imports Newtonsoft.Json
Imports Microsoft.Web.WebView2.WinForms
Imports System.Collections.Concurrent
Imports System.Windows
Imports System.Reflection
Imports System.Runtime.InteropServices
Imports System.Net.Http
Module Ini_Atom
    Public FrmChartListLoaded As Boolean
    Public AppList As New ConcurrentDictionary(Of String, Class_App)
    ''' <summary>
    ''' Path of the first browser executable that InitializeProgram finds at one of two fixed
    ''' install locations. It stays "" when neither exists, so callers must check for an empty value
    ''' before launching it.
    ''' </summary>
    Public BrowserFile As String = ""
    ''' <summary>
    ''' The boot steps run in a fixed order. User info and settings are requested before anything
    ''' below reads User.ShowCompanyLogo or User.DnLoadSecList. LoadSectorTranslationDic runs before
    ''' the security list is parsed. The listener and broker sockets are set up before DataSocket_RT
    ''' connects, which is the last step. Application.DoEvents lets the startup form repaint its
    ''' progress label between the blocking steps.
    ''' </summary>
    Public Sub InitializeProgram()
        ReqUserInfo()
        ReqUserSettings()
        ReqHolidays_CA()
        ReqHolidays_US()
        ReqAppList(MyHttpClient_C)
        ReqNBDB_Json()

        ' FindSystemTimeZoneById throws TimeZoneNotFoundException when the id is not known to the
        ' system. Nothing here catches it, so the exception would end the rest of startup.
        MySetting.EasternZone = TimeZoneInfo.FindSystemTimeZoneById("Eastern Standard Time")
        ' The first existing path wins and the second is only a fallback. The check runs once per
        ' start, so a browser installed later is picked up only on the next run.
        If File.Exists("C:\Program Files (x86)\Microsoft\Edge\Application\msedge.exe") Then
            BrowserFile = "C:\Program Files (x86)\Microsoft\Edge\Application\msedge.exe"
        ElseIf File.Exists("C:\Program Files (x86)\Google\Chrome\Application\chrome.exe") Then
            BrowserFile = "C:\Program Files (x86)\Google\Chrome\Application\chrome.exe"
        Else
            BrowserFile = ""
        End If
        DownloadResourceFiles()
        DnLoadDictionaryFile()
        LoadSectorTranslationDic()
        If User.ShowCompanyLogo Then DnLoadLogoFiles()

        ' Only the main list is fetched here, because "Basic" is passed. The extended file is
        ' fetched only when DnLoadSecListFile is called with "WithMoreInfo".
        If User.DnLoadSecList Then
            Frm_StartUp.lblLoadProgress.Text = "DownLoading SecList..."
            DnLoadSecListFile("Basic")
        End If

        ' The zip archives are only needed for extraction, so they are removed after the downloads
        ' above. The delete runs whether or not this start downloaded them.
        If File.Exists(DataDir_C & "\PIC\LOGO.zip") Then File.Delete(DataDir_C & "\PIC\LOGO.zip")
        If File.Exists(DataDir_C & "\SecList.zip") Then File.Delete(DataDir_C & "\SecList.zip")

        InitializeSocket_DC()
        Frm_StartUp.lblLoadProgress.Text = "Initializing..."
        Application.DoEvents()
        MainForm_ATM.TimerClock.Enabled = True
        SetGeneralClockAlarm()

        getHtmlPropertyMapTemplateStr()
        InitializeAlarmSettings()
        FixWatchListFile()
        GetSecurityInWatchList()
        InitializeBrokerClientsSocket()
        Socket_Server.StartListen()

        Frm_StartUp.lblLoadProgress.Text = "Connecting to Atom Data Server..."
        Application.DoEvents()
        DataSocket_RT.ConnectToServer()
    End Sub
    ''' <summary>
    ''' Downloads and extracts the data bundle only when the flag image under DataDir_C\PIC is
    ''' missing, using that file as the marker of an earlier extraction. The archive is saved to,
    ''' and extracted into, the fixed C:\Stock folder.
    ''' </summary>
    Public Sub DnLoadAtomDataFiles()
        If Not File.Exists(DataDir_C & "\PIC\Flag_CA.png") Then
            DnloadFileHttpClient(Dir_Data_Web & "/AtomTraderData.zip", "C:\Stock\AtomTraderData.zip")
            ExtractZipOverwrite("C:\Stock\AtomTraderData.zip", "C:\Stock")
        End If
    End Sub

    ''' <summary>
    ''' One-time fetch: the reset layout file is downloaded only when it is absent. While a local
    ''' copy exists, a newer copy on the server is not picked up.
    ''' </summary>
    Public Sub DnLoadWindowsResetFile()
        If Not File.Exists(DataDir_C & "\Setting\WindowSettings_Reset.txt") Then
            DnloadFileHttpClient(Dir_Data_Web & "/Setting/WindowSettings_Reset.txt", DataDir_C & "\Setting\WindowSettings_Reset.txt")
        End If
    End Sub

    ''' <summary>
    ''' Uses PIC\LOGO\A.png as the marker of an earlier extraction; when it exists, the whole logo
    ''' archive is skipped. The zip left behind is deleted later in InitializeProgram.
    ''' </summary>
    Public Sub DnLoadLogoFiles()
        If Not File.Exists(DataDir_C & "\PIC\LOGO\A.png") Then
            DnloadFileHttpClient(Dir_Data_Web & "/PIC/LOGO.zip", DataDir_C & "\PIC\LOGO.zip")
            ExtractZipOverwrite(DataDir_C & "\PIC\LOGO.zip", DataDir_C & "\PIC")
        End If
    End Sub
    ''' <summary>
    ''' There is no existence check, so the sector translation CSV is downloaded on every call.
    ''' </summary>
    Public Sub DnLoadDictionaryFile()
        DnloadFileHttpClient(Dir_Data_Web & "/Sector/Sector_English_Chinese.csv", DataDir_C & "\Sector\Sector_English_Chinese.csv")
    End Sub
    ''' <summary>
    ''' Downloads and extracts the security-list archive, and optionally the extended archive, then
    ''' builds the CA and US lists. Any exception from a download, an extraction or the parsing in
    ''' CreateSecurityListFromTxtFile lands in the Catch, which only shows a message. Securities
    ''' added before the failure stay in the dictionaries, because they are added row by row.
    ''' </summary>
    Public Sub DnLoadSecListFile(ByVal DnLoadType As String)
        Try
            DnloadFileHttpClient(Dir_Data_Web & "/SecList/SecList.zip", DataDir_C & "\SecList.zip", True)
            ExtractZipOverwrite(DataDir_C & "\SecList.zip", DataDir_C & "\SecList")

            ' This is an exact, case-sensitive match. Any other DnLoadType value, such as "Basic",
            ' fetches only the main list.
            If DnLoadType = "WithMoreInfo" Then
                DnloadFileHttpClient(Dir_Data_Web & "/SecList/SecList_MoreInfo.zip", DataDir_C & "\SecList_MoreInfo.zip", True)
                ExtractZipOverwrite(DataDir_C & "\SecList_MoreInfo.zip", DataDir_C & "\SecList_MoreInfo")
            End If

            ' CA is parsed before US, so an exception while parsing CA means US is not parsed at
            ' all.
            CreateSecurityListFromTxtFile("CA")
            CreateSecurityListFromTxtFile("US")
        Catch ex As Exception
            Windows.Forms.MessageBox.Show("Cannot download SecurityList File. Please Check Internet Connection! or uncheck DnLoadSecList and try again!")
        End Try
    End Sub

    ''' <summary>
    ''' Fills SecurityList_CA or SecurityList_US from the exchange's CSV, then overlays the optional
    ''' MoreInfo CSV onto securities found by symbol. Exchange codes other than "CA" and "US" return
    ''' at once. Fields up to index 60 are read on every accepted row. Each later field is read only
    ''' when the row has enough fields, so files with fewer columns still load and leave those
    ''' properties unset. Entries already in the dictionary are never replaced.
    ''' </summary>
    Public Sub CreateSecurityListFromTxtFile(ByVal exChange As String)
        Dim Dic As ConcurrentDictionary(Of String, SecurityClass)
        Dim SecListFileName, SecListMoreInfoFileName As String
        Dim SectorServerList As Collection
        If exChange = "CA" Then
            Dic = SecurityList_CA
            SectorServerList = SectorServerList_CA
            SecListFileName = DataDir_C & "\SecList\CA_SecurityList.csv"
            SecListMoreInfoFileName = DataDir_C & "\SecList_MoreInfo\CA_SecurityList_MoreInfo.csv"
        ElseIf exChange = "US" Then
            Dic = SecurityList_US
            SectorServerList = SectorServerList_US
            SecListFileName = DataDir_C & "\SecList\US_SecurityList.csv"
            SecListMoreInfoFileName = DataDir_C & "\SecList_MoreInfo\US_SecurityList_MoreInfo.csv"
        Else
            Exit Sub
        End If

        Dim SecT As SecurityClass
        Dim SymbolS, TstStr As String
        Dim Line() As String
        Dim SS() As String
        Dim Date8 As String, DateNumFormat As Long
        Dim DelimiterPosition As Integer
        Dim bkInt, bkInt2, LineStartToRead As Long
        Dim TradeDateIsToday As Boolean
        Date8 = ""
        ' A missing list file returns before anything is read. The dictionary is left untouched
        ' and the MoreInfo overlay is not applied.
        If File.Exists(SecListFileName) = False Then Exit Sub
        Line = File.ReadAllLines(SecListFileName)

        ' Three first-line layouts are handled. An 8-character line is taken as a yyyyMMdd trade
        ' date, and reading starts at index 2, so the line after it is skipped as well. A line
        ' starting with "Symbol" is a header, and reading starts at 1. Otherwise data starts at 0.
        ' A file without a date line leaves TradeDateIsToday False.
        If Line(0).Trim.Length = 8 Then
            LineStartToRead = 2
            Date8 = Line(0).Trim
            If Date8 = Now.ToString("yyyyMMdd") Then
                TradeDateIsToday = True
            Else
                TradeDateIsToday = False
            End If
        ElseIf Line(0).Length > 6 AndAlso Line(0).Substring(0, 6) = "Symbol" Then
            LineStartToRead = 1
        Else
            LineStartToRead = 0
        End If


        For bkInt = LineStartToRead To Line.Length - 1
            SS = Split(Line(bkInt), SepComma)
            ' Rows with 60 or fewer fields are skipped, because indexes 0 to 60 are read below
            ' without length checks.
            If SS.Length <= 60 Then Continue For
            SymbolS = SS(0).Trim
            ' Drops symbols of three characters or fewer, such as a bare "CA.", and any symbol
            ' with an embedded space.
            If SymbolS.Length <= 3 Or InStr(SymbolS, " ") > 0 Then Continue For
            ' The prefix must match the requested exchange, so a "US." row found in the CA file is
            ' skipped. This check runs before the repeated "US." prefixes are collapsed below.
            If SymbolS.Substring(0, 3) <> exChange & "." Then Continue For
            ' Rows flagged NOMKTDATA or DEFUNCT in field 68 are left out of the dictionary. The
            ' comparison is made after trimming and ignores case.
            If SS.Length >= 69 AndAlso (SS(68).Trim.ToUpper = "NOMKTDATA" Or SS(68).Trim.ToUpper = "DEFUNCT") Then Continue For

            ' Collapses repeated prefixes, so "US.US.US.ABC" and "US.US.ABC" both become "US.ABC".
            ' The three-part form must be replaced first. Replacing "US.US." alone in
            ' "US.US.US.ABC" matches only once, at the start, and would leave "US.US.ABC".
            SymbolS = Replace(SymbolS, "US.US.US.", "US.")
            SymbolS = Replace(SymbolS, "US.US.", "US.")


            ' A new SecurityClass is built for every accepted row but is added only if its symbol
            ' is new. A later duplicate row is therefore parsed and then discarded.
            SecT = New SecurityClass
            With SecT
                .Symbol = SymbolS
                .SubExChange = SS(1)
                ' Decodes the two HTML entities that appear in names: "&amp;" becomes "&" and the
                ' non-breaking-space entity becomes a plain space.
                .CompanyName = SS(2).Replace("&amp;", "&").Replace("&#160;", " ")


                .OS = SS(3)
                .OSUpdateTime = SS(4)

                .LastPrice = SS(5)
                .NewCashLiabilityDate = SS(6)
                .NewCashAfterSedar = SS(7)
                .NewLiabilitesAfterSedar = SS(8)
                .Sedar.SedarDate = SS(9)
                .Sedar.CashEquivalent = SS(10)
                .Sedar.CashAsset = SS(11)
                .Sedar.TotalAsset = SS(12)
                .Sedar.Liabilities = SS(13)

                .SectorServer = SS(14)
                .ServerNotes = SS(15)
                .LoopScanEnabled = True
                .AtomAssetsRate = SS(17)
                With .BarBreak_Weekly
                    .DnBarNum = SS(18)
                    .LastBarHigh = SS(19)
                    .UpBarNum = SS(20)
                    .LastBarLow = SS(21)
                    .Last10BarAvgLength = SS(22)
                End With

                With .BarBreak_Daily
                    .DnBarNum = SS(23)
                    .LastBarHigh = SS(24)
                    .UpBarNum = SS(25)
                    .LastBarLow = SS(26)
                    If SS.Length >= 33 Then .Last10BarAvgLength = SS(27)
                End With

                .Close_WeekAgo = SS(28)
                .Low_WeekAgo = SS(29)
                .High_WeekAgo = SS(30)
                .Close_2WeekAgo = SS(31)
                .Low_2WeekAgo = SS(32)
                .High_2WeekAgo = SS(33)


                .Close_MonthAgo = SS(34)
                .Low_MonthAgo = SS(35)
                .High_MonthAgo = SS(36)
                .Close_3MonthAgo = SS(37)
                .Low_3MonthAgo = SS(38)
                .High_3MonthAgo = SS(39)
                .Close_6MonthAgo = SS(40)
                .Low_6MonthAgo = SS(41)
                .High_6MonthAgo = SS(42)

                .Close_52Week = SS(43)
                .Low_52Week = SS(44)
                .High_52Week = SS(45)

                .Last30DaysVolAvg = SS(46)
                .Last10DaysVolAvg = SS(47)
                .OtherSymbol = SS(48)

                .DailyAvg50AboveNum = SS(49)
                .DailyAvg50BelowNum = SS(50)
                .DailyAvg50Last = SS(51)
                .DailyAvg50FirstClose = SS(52)
                .WeeklyAvg50AboveNum = SS(53)
                .WeeklyAvg50BelowNum = SS(54)
                .WeeklyAvg50Last = SS(55)
                .WeeklyAvg50FirstClose = SS(56)
                .Description = SS(57)

                ' This is a case-insensitive substring test, so "true", "TRUE" or any text
                ' containing it sets DDCompleted. Everything else, including an empty field,
                ' clears it.
                If InStr(SS(58), "True", CompareMethod.Text) > 0 Then
                    .DDCompleted = True
                Else
                    .DDCompleted = False
                End If
                .SecurityType = SS(59)
                .CompanyWebSite = SS(60)
                ' Full-width commas in the sector text are replaced with "^^". The stored value
                ' then contains no comma of either width.
                If SS.Length >= 62 Then .SectorAtom = SS(61).Replace("，", "^^")

                If SS.Length >= 64 Then
                    .WU_LastAlertDate = SS(62)
                    .WD_LastAlertDate = SS(63)
                End If

                If SS.Length >= 66 Then
                    .TopGain_LastDate = SS(64)
                    .TopLoss_LastDate = SS(65)
                End If

                ' CSng throws on a non-numeric value. When this runs under DnLoadSecListFile, that
                ' exception ends the whole load in its Catch. Fields 92 to 97 below are converted
                ' the same way.
                If SS.Length >= 68 Then .Perform_2Week = CSng(SS(66))

                If SS.Length >= 69 Then .L1Info = SS(68)

                If SS.Length >= 72 Then
                    ' A non-numeric volume or price leaves the property at its default instead of
                    ' failing the row. The date is taken as it stands.
                    If IsNumeric(SS(69)) Then .InsiderTopFilerVolume = SS(69)
                    If IsNumeric(SS(70)) Then .InsiderTopFilerPrice = SS(70)
                    .InsiderTopFilerDate = SS(71)
                End If


                If SS.Length >= 73 Then .Description_Atom = SS(72)
                If SS.Length >= 74 Then .FS = SS(73)
                If SS.Length >= 75 Then .Country = SS(74)

                ' Field 75 can carry a phone number after a "~tel:" marker. For "10 Main
                ' St~tel:555-0100", InStr returns 11. Left then takes the first 10 characters, "10
                ' Main St", and Mid from position 16 gives "555-0100". Without the marker, the
                ' whole field stays as the location and PhoneNum is not set.
                If SS.Length >= 76 Then
                    .HQLocation = SS(75)
                    DelimiterPosition = InStr(SS(75), "~tel:", 0)
                    If DelimiterPosition > 0 Then
                        .PhoneNum = Mid(SS(75), DelimiterPosition + 5)
                        .HQLocation = Left(SS(75), DelimiterPosition - 1)
                    End If
                End If

                If SS.Length >= 106 Then '--新添加的属性放在长度检测的最后一个，这样即使老版本的程序不更细SecurityList也没有问题
                    .Index = SS(76)
                    .PE = SS(77)
                    .Sales = SS(78)
                    .Income = SS(79)
                    .InsiderHoldPct = SS(80)
                    .InsiderTransaction = SS(81)
                    .InstituteHoldPct = SS(82)
                    .InstitutionTransaction = SS(83)
                    .ShortFloatPct = SS(84)
                    .ShortRatio = SS(85)
                    .ShortInterest = SS(86)

                    .CurrentRatio = SS(87)
                    .DebtPerShare = SS(88)
                    .GrossMargin = SS(89)
                    .OperatingMargin = SS(90)
                    .ProfitMargin = SS(91)

                    .Perform_Week = CSng(SS(92))
                    .Perform_Month = CSng(SS(93))
                    .Perform_3Month = CSng(SS(94))
                    .Perform_6Month = CSng(SS(95))
                    .Perform_Year = CSng(SS(96))
                    .Perform_YTD = CSng(SS(97))
                    .Beta = SS(98)
                    .Volatility_Week = SS(99)
                    .Volatility_Month = SS(100)

                    .Earnings_Date = SS(101)
                    .IPO_Date = SS(102)
                    .Optionable = SS(103)
                    .Shortable = SS(104)

                    .EmplyeesNum = SS(105)
                End If


                If SS.Length >= 108 Then
                    ' When the file's date line equals today, field 106 becomes the previous close
                    ' and field 107 today's close. Otherwise field 107 becomes the previous close
                    ' and Close_CurrentDay is not set. Each value is accepted only when it is
                    ' exactly 8 characters long and passes IsALLNum.
                    If TradeDateIsToday Then
                        ''--只有本文件是今天的才更新收盘价，否则使用昨天的检查收盘价
                        If SS(106).Length = 8 AndAlso IsALLNum(SS(106)) Then
                            .Close_PreDay = SS(106)
                        End If
                        If SS(107).Length = 8 AndAlso IsALLNum(SS(107)) Then
                            .Close_CurrentDay = SS(107)
                        End If
                    Else
                        If SS(107).Length = 8 AndAlso IsALLNum(SS(107)) Then
                            .Close_PreDay = SS(107)
                        End If
                    End If
                End If

                If SS.Length >= 109 Then .AtomRelated = SS(108)

                If SS.Length >= 117 Then
                    .DailyAvg120AboveNum = SS(109)
                    .DailyAvg120BelowNum = SS(110)
                    .DailyAvg120Last = SS(111)
                    .DailyAvg120FirstClose = SS(112)
                    .WeeklyAvg120AboveNum = SS(113)
                    .WeeklyAvg120BelowNum = SS(114)
                    .WeeklyAvg120Last = SS(115)
                    .WeeklyAvg120FirstClose = SS(116)
                End If

                If SS.Length >= 118 Then .Vol_Avg5Minute = SS(117)

                If SS.Length >= 132 Then
                    .DailyAvg5Last = SS(118)
                    .DailyAvg5FirstClose = SS(119)
                    .WeeklyAvg5Last = SS(120)
                    .WeeklyAvg5FirstClose = SS(121)
                    .DailyAvg15Last = SS(122)
                    .DailyAvg15FirstClose = SS(123)
                    .WeeklyAvg15Last = SS(124)
                    .WeeklyAvg15FirstClose = SS(125)
                    .DailyAvg200Last = SS(126)
                    .DailyAvg200FirstClose = SS(127)
                    .WeeklyAvg200Last = SS(128)
                    .WeeklyAvg200FirstClose = SS(129)
                    .Last10DaysBarAvgLength = SS(130)
                    .Last30DaysBarAvgLength = SS(131)
                End If

                If SS.Length >= 133 Then .DDCompletedDate = SS(132)

                If SS.Length >= 135 Then
                    .RS_PlanRatio = SS(133)
                    .RS_PlanDate = SS(134)
                End If
                If SS.Length >= 136 Then
                    .RS_SourceType = SS(135)
                    ' An empty source type is stored as "NA". Whenever this field exists in the
                    ' row, RS_SourceType is never left empty.
                    If .RS_SourceType.Length = 0 Then
                        iiii = 1
                        .RS_SourceType = "NA"
                    End If
                End If

                ' For CA symbols, the part after "CA." is TickerLong and the part before its first
                ' dot is TickerShort, so "CA.ABC.UN" gives "ABC.UN" and "ABC". The InStr > 1 test
                ' keeps a leading dot from producing an empty short ticker. SubRegion is the first
                ' letter of SubExChange, and Appendix is SubExChange with a dot in front, so "TO"
                ' gives "T" and ".TO".
                If Left(SymbolS, 3) = "CA." Then
                    .Currency = "CAD"
                    .TickerLong = Mid(SymbolS, 4)
                    If InStr(.TickerLong, ".") > 1 Then
                        .TickerShort = Mid(.TickerLong, 1, InStr(.TickerLong, ".") - 1)
                    Else
                        .TickerShort = .TickerLong
                    End If

                    .ExChange = "CA"
                    .Region = "C"
                    .SubRegion = Left(.SubExChange, 1)
                    .Appendix = "." & .SubExChange

                ElseIf Left(.Symbol, 3) = "US." Then
                    ' US tickers carry no suffix, so the long and short tickers are the same and
                    ' Appendix is empty.
                    .Currency = "USD"
                    .TickerLong = Mid(.Symbol, 4)
                    .TickerShort = .TickerLong
                    .ExChange = "US"
                    .Region = "U"
                    .SubRegion = "U"
                    .Appendix = ""
                Else '-----以后新的交易所之中的股票在Sec List中代码自带交易所名称
                    .Currency = "USD"
                    .TickerLong = .Symbol
                    .TickerShort = .TickerLong
                    .ExChange = "US"
                    .Region = "U"
                    .SubRegion = "U"
                    .Appendix = ""
                End If

                If InStr(SecT.Symbol, "BTC") > 0 Then
                    TstStr = .CompanyName
                End If

                ' Both sector names are passed through GetSectorChineseName only when the user's
                ' language is "Chinese". Otherwise they keep the text from the file.
                If User.Language = "Chinese" Then
                    .SectorServer = GetSectorChineseName(.SectorServer)
                    .SectorAtom = GetSectorChineseName(.SectorAtom)
                End If

                DelimiterPosition = InStr(.CompanyName, vbLf)
                If DelimiterPosition > 0 Then .CompanyName = Replace(.CompanyName, vbLf, "")
                DelimiterPosition = InStr(.CompanyName, vbCrLf)
                If DelimiterPosition > 0 Then SecT.CompanyName = Replace(.CompanyName, vbCrLf, "")
                ' Got_FD_Info is set on every security built from the main list. The MoreInfo pass
                ' below sets Got_FDDetail_Info only on the securities it updates.
                .Got_FD_Info = True
            End With
            ' ContainsKey and TryAdd together keep the first row for each symbol. A security
            ' already present from an earlier call is kept too, so calling this method again does
            ' not refresh existing entries.
            If Dic.ContainsKey(SymbolS) = False Then Dic.TryAdd(SymbolS, SecT)
        Next

        ' The MoreInfo file is optional. Without it, the method ends with just the main list
        ' loaded.
        If File.Exists(SecListMoreInfoFileName) = False Then Exit Sub
        Line = File.ReadAllLines(SecListMoreInfoFileName)
        ' Uses the same first-line detection as the main list, but the date is not used for
        ' anything in this pass.
        If Line(0).Trim.Length = 8 Then
            LineStartToRead = 2
        ElseIf Line(0).Length > 6 AndAlso Line(0).Substring(0, 6) = "Symbol" Then
            LineStartToRead = 1
        Else
            LineStartToRead = 0
        End If

        For bkInt2 = LineStartToRead To Line.Length - 1
            SS = Split(Line(bkInt2), SepComma)
            ' Indexes 0 to 5 are read from each row, so rows with fewer than six fields are
            ' skipped.
            If SS.Length < 6 Then Continue For
            SymbolS = SS(0).Trim
            If SymbolS.Length <= 3 Or InStr(SymbolS, " ") > 0 Then Continue For
            If SymbolS.Substring(0, 3) <> exChange & "." Then Continue For

            SymbolS = Replace(SymbolS, "US.US.US.", "US.")
            SymbolS = Replace(SymbolS, "US.US.", "US.")
            ' Only securities that GetSecurityFromSymbol returns, with False as its second
            ' argument, are updated. Symbols it does not return are ignored rather than added.
            SecT = GetSecurityFromSymbol(SymbolS, False)
            If SecT IsNot Nothing Then
                With SecT
                    .Symbol = SymbolS
                    .Description = SS(1)
                    .Description_Atom = SS(2)
                    .HQLocation = SS(3)
                    DelimiterPosition = InStr(SS(3), "~tel:", 0)
                    If DelimiterPosition > 0 Then
                        .PhoneNum = Mid(SS(3), DelimiterPosition + 5)
                        .HQLocation = Left(SS(3), DelimiterPosition - 1)
                    End If

                    .PhoneNum = SS(4)
                    .KeyManagementList = SS(5)
                    .Got_FDDetail_Info = True
                End With
            End If
        Next

    End Sub

    Public Sub InitializeAlarmSettings()

    End Sub
    ''' <summary>
    ''' Reads the property-map HTML template into htmlPropertyMapTemplate through a RichTextBox
    ''' loaded as plain text. A missing file sets the template to "" rather than keeping the
    ''' previous value.
    ''' </summary>
    Public Sub getHtmlPropertyMapTemplateStr()
        Dim TmpFile As String = DataDir_C & "\PropertyMap\Template\Template.htm"
        If File.Exists(TmpFile) Then
            Dim TmpTextBox As New RichTextBox
            TmpTextBox.LoadFile(TmpFile, RichTextBoxStreamType.PlainText)
            htmlPropertyMapTemplate = TmpTextBox.Text
            TmpTextBox.Text = " "
            TmpTextBox.Dispose()
        Else
            htmlPropertyMapTemplate = ""
        End If
    End Sub

    ''' <summary>
    ''' Restores user data from local files in a fixed order: per-security flags and notes for CA,
    ''' then for US, then user sectors, then saved mining properties. The DoEvents at the start lets
    ''' the startup form repaint before the file reads begin.
    ''' </summary>
    Public Sub loadLocalInfo()
        Application.DoEvents()
        loadSecLocalInfo("CA")
        loadSecLocalInfo("US")
        LoadSectorUserFromFileToSecurity()
        loadPropertiesFromFile()
    End Sub
    ''' <summary>
    ''' Registers the nine top-list grids in GeneralList.AllAlertList. It then gives each slot of
    ''' the 3-by-2 TopList array a new empty list, replacing any list that was there.
    ''' </summary>
    Public Sub iniTopList()
        GeneralList.AllAlertList.Add(Panel_TopList.Ctrl_CAGainer.MyDgv)
        GeneralList.AllAlertList.Add(Panel_TopList.Ctrl_CAActive.MyDgv)
        GeneralList.AllAlertList.Add(Panel_TopList.Ctrl_CALooser.MyDgv)
        GeneralList.AllAlertList.Add(Panel_TopList.Ctrl_USGainer.MyDgv)
        GeneralList.AllAlertList.Add(Panel_TopList.Ctrl_USActive.MyDgv)
        GeneralList.AllAlertList.Add(Panel_TopList.Ctrl_USLooser.MyDgv)
        GeneralList.AllAlertList.Add(Panel_TopList.Ctrl_USGainerAH.MyDgv)
        GeneralList.AllAlertList.Add(Panel_TopList.Ctrl_USActiveAH.MyDgv)
        GeneralList.AllAlertList.Add(Panel_TopList.Ctrl_USLooserAH.MyDgv)
        For i = 0 To 2
            For j = 0 To 1
                TopList(i, j) = New List(Of SecurityClass)
            Next
        Next
    End Sub

    ''' <summary>
    ''' Reads back the mining properties SavePropertyList kept, each into allPropertyList and its
    ''' security's PropertyList; one already in allPropertyList is left as it is.
    ''' </summary>
    Public Sub loadPropertiesFromFile()
        ' The file is read as a JSON array of MiningPropertyClass. A missing file leaves
        ' allPropertyList as it is.
        Dim FN As String = DataDir_C & "\PropertyMap\PropertyList.json"
        If Not File.Exists(FN) Then Exit Sub
        For Each mP As MiningPropertyClass In JsonConvert.DeserializeObject(Of List(Of MiningPropertyClass))(File.ReadAllText(FN))
            ' allPropertyList is keyed by property ID. A duplicate ID in the file, or one loaded
            ' by an earlier call, is skipped instead of throwing on Add.
            If allPropertyList.Contains(mP.ID) Then Continue For
            allPropertyList.Add(mP, mP.ID)
            ' GetSecurityFromSymbol is called with True, and its result is used without a check.
            ' Each property's symbol must therefore resolve to a security.
            GetSecurityFromSymbol(mP.Symbol, True).PropertyList.Add(mP)
        Next
    End Sub

    ''' <summary>
    ''' Re-requests data for what visible forms already show: first Level 2 data for each
    ''' Level2Control, then history for each CandleChart. Only controls placed directly on a form
    ''' are found, because form.Controls is not searched recursively. Hidden forms and controls with
    ''' an empty Symbol are skipped.
    ''' </summary>
    Public Sub loadOpenL2andChartData()
        Dim TmpForm As Form
        For Each TmpForm In Application.OpenForms
            For Each obj In TmpForm.Controls
                If TypeOf obj Is Level2Control Then
                    Dim TmpL2Ctrl As Level2Control = obj
                    If TmpForm.Visible Then
                        If TmpL2Ctrl.Symbol <> "" Then
                            ReqL2DataForL2(TmpL2Ctrl)
                        End If

                    End If
                End If
            Next
        Next

        For Each TmpForm In Application.OpenForms
            For Each obj In TmpForm.Controls
                If TypeOf obj Is CandleChart Then
                    Dim TmpCandleChart As CandleChart = obj
                    If TmpForm.Visible Then
                        If TmpCandleChart.Symbol <> "" Then
                            ReqHSTForChart(TmpCandleChart)
                        End If
                    End If
                End If
            Next
        Next
    End Sub
    ''' <summary>
    ''' Sets lastCalenderTradingDate to the previous weekday as yyyyMMdd. With Monday as day 1,
    ''' Monday steps back 3 days and Sunday (day 7) steps back 2, so both land on Friday. Every
    ''' other day steps back 1, so Saturday gives Friday and Tuesday gives Monday. Only weekends are
    ''' skipped.
    ''' </summary>
    Public Sub GetLastCalanderTradingDate()
        Dim DiffInt As Integer
        Dim NowD As Date = Now
        If Weekday(NowD, FirstDayOfWeek.Monday) = 1 Then
            DiffInt = -3
        ElseIf Weekday(NowD, FirstDayOfWeek.Monday) = 7 Then
            DiffInt = -2
        Else
            DiffInt = -1
        End If
        lastCalenderTradingDate = DateAdd(DateInterval.Day, DiffInt, NowD).ToString("yyyyMMdd")
        ' NewsShowDate is today minus NewsShowDateDiff days, in the same yyyyMMdd format.
        NewsShowDate = DateAdd(DateInterval.Day, 0 - NewsShowDateDiff, NowD).ToString("yyyyMMdd")
    End Sub
    ''' <summary>
    ''' Builds the detail windows. Ten link labels are collected and hidden. For each of the first
    ''' User.FormDetailNum windows, a FrmDetail form and a Ctrl_DetailWindow are created and the
    ''' window's label is shown. Its charts, Level 2 view, trade view and related grid are
    ''' registered in the shared collections under tags. User.FormDetailNum must be between 1 and
    ''' 10: window 0 is used after the loop, and only ten labels exist.
    ''' </summary>
    Public Sub InitializeCtrlDetailWindow()
        LinkLblList_DetailWindow.Clear()
        Dim bkFrmMain As FrmMain = MainForm_ATM
        LinkLblList_DetailWindow.Add(bkFrmMain.LinkLbl_Detail_1)
        LinkLblList_DetailWindow.Add(bkFrmMain.LinkLbl_Detail_2)
        LinkLblList_DetailWindow.Add(bkFrmMain.LinkLbl_Detail_3)
        LinkLblList_DetailWindow.Add(bkFrmMain.LinkLbl_Detail_4)
        LinkLblList_DetailWindow.Add(bkFrmMain.LinkLbl_Detail_5)
        LinkLblList_DetailWindow.Add(bkFrmMain.LinkLbl_Detail_6)
        LinkLblList_DetailWindow.Add(bkFrmMain.LinkLbl_Detail_7)
        LinkLblList_DetailWindow.Add(bkFrmMain.LinkLbl_Detail_8)
        LinkLblList_DetailWindow.Add(bkFrmMain.LinkLbl_Detail_9)
        LinkLblList_DetailWindow.Add(bkFrmMain.LinkLbl_Detail_10)
        bkFrmMain = Nothing

        Dim bkInt As Integer
        For bkInt = 0 To LinkLblList_DetailWindow.Count - 1
            LinkLblList_DetailWindow(bkInt).Visible = False
        Next

        For bkInt = 0 To User.FormDetailNum - 1
            LinkLblList_DetailWindow(bkInt).Visible = True
            FormDetailGroup(bkInt) = New FrmDetail
            ' Form names are 0-based, as in "FormDetailGroup_0". Control names and the visible
            ' number are 1-based, as in "CtrlDetailWindow_1" and "1.". LoadFormAndControlSettings
            ' matches these form names when restoring a layout.
            FormDetailGroup(bkInt).Name = "FormDetailGroup_" & bkInt.ToString
            FormsCollection.Forms.Add(FormDetailGroup(bkInt))

            CtrlDetailWindow(bkInt) = New Ctrl_DetailWindow
            With CtrlDetailWindow(bkInt)
                .WindowNum = bkInt
                .Name = "CtrlDetailWindow_" & (bkInt + 1).ToString
                .Tag = .Name
                .LblFrmDetailNum.Text = (bkInt + 1).ToString & "."
                ' One specific user name gets the test button and three charts. Every other user
                ' starts with two charts.
                If User.UserName = "testuser01" Then
                    .BtnTestTInfo.Visible = True
                    .ChartNum = 3
                Else
                    .BtnTestTInfo.Visible = False
                    .ChartNum = 2 '------------默认显示两个chart
                End If
                .ToolStrip_DetailChartNum.Text = "2"

                ' Only the exact value "T" shows the account panel. Any other value, including
                ' "t", collapses it.
                If User.CanShowAccount = "T" Then
                    .SplitContainer_Trades_Account.Panel2Collapsed = False
                Else
                    .SplitContainer_Trades_Account.Panel2Collapsed = True
                End If

                ' The loop-show button appears only on the first window, which is also the window
                ' used for alerts below.
                If bkInt = 0 Then
                    .Btn_LoopShow.Visible = True
                Else
                    .Btn_LoopShow.Visible = False
                End If
                .Dock = DockStyle.Fill

                ' With two or fewer windows, the related grid's menu item for window 3 is
                ' disabled.
                If User.FormDetailNum <= 2 Then
                    .CtrlGrid_Related.Menu_ShowInWindows_3.Enabled = False
                End If

                ' Each of the four charts is tagged "D<window>_C<chart>", both 1-based, so window
                ' index 1 with chart index 2 gives "D2_C3". Only the first chart may show text
                ' info.
                For bkInt2 = 0 To 3
                    .CandleChart(bkInt2).Tag = "D" & (bkInt + 1).ToString & "_C" & (bkInt2 + 1).ToString
                    If bkInt2 = 0 Then .CandleChart(bkInt2).CanShowTxtInfo = True
                    ' The Contains guard keys on the tag. Re-running this method keeps the control
                    ' that was registered first and does not throw on a duplicate key.
                    If allChartList.Contains(.CandleChart(bkInt2).Tag.ToString) = False Then allChartList.Add(.CandleChart(bkInt2), .CandleChart(bkInt2).Tag.ToString)
                Next

                ' The Level 2, trades and grid tags follow the same "D<window>_" scheme. Of these,
                ' only the related grid is added to AllAlertList; the holding and order grids are
                ' tagged but not registered.
                .Level2Control1.Tag = "D" & (bkInt + 1).ToString & "_L2"
                If allLevel2List.Contains(.Level2Control1.Tag.ToString) = False Then allLevel2List.Add(.Level2Control1, .Level2Control1.Tag.ToString)

                .TradesControl.Tag = "D" & (bkInt + 1).ToString & "_Trades"
                If allTradeList.Contains(.TradesControl.Tag.ToString) = False Then allTradeList.Add(.TradesControl, .TradesControl.Tag.ToString)

                .CtrlGrid_Related.MyDgv.Tag = "D" & (bkInt + 1).ToString & "_DgvRelated"
                If AllAlertList.Contains(.CtrlGrid_Related.MyDgv) = False Then AllAlertList.Add(.CtrlGrid_Related.MyDgv)

                .DgvHolding.Tag = "D" & (bkInt + 1).ToString & "_DgvHolding"
                .DgvOrdersAll.Tag = "D" & (bkInt + 1).ToString & "_DgvOrderAll"

            End With

        Next

        ' Alert-loop, alert and news output all target the first detail window. Only that window
        ' shows the mouse-in option.
        CtrlDetailAlertLoop = CtrlDetailWindow(0)
        CtrlDetailAlert = CtrlDetailWindow(0)
        CtrlDetailNews = CtrlDetailWindow(0)
        CtrlDetailWindow(0).Chk_MouseInToShowDetail.Visible = True
    End Sub
    ''' <summary>
    ''' Restores saved layout. The first line of the file is skipped. Each later line is split on
    ''' SepCaret4 into these fields: 0 form name, 1 the literal "Form", 2 to 5 left, top, width and
    ''' height, 6 a "/" list of symbols or splitter values, 7 a "/" list of bar sizes, 8 visibility,
    ''' 10 window state, 12 a "/" list of grid splitter distances, 13 the chart count. Only forms in
    ''' FormsCollection.Forms whose name matches are touched. Panels are re-parented only when
    ''' LoadType is "ALL" (any case); other types restore bounds and visibility only.
    ''' </summary>
    Public Sub LoadFormAndControlSettings(ByVal FileName As String, ByVal LoadType As String)
        Dim EndPosition As Integer, FormNum As Integer, bkInt As Integer, bkInt2 As Integer
        Dim FmNm As Form = Nothing

        If File.Exists(FileName) = False Then Exit Sub
        Dim Tmp() As String = File.ReadAllLines(FileName)
        Dim Para() As String, BarString As String, GridList() As String
        Dim BarSizeList() As String, SplitterDisList() As String

        Dim JJJ As Integer
        Dim FormName As String, ControlName As String, WholeString As String, LoadCtrlName As Boolean, Result() As String
        For JJJ = 1 To Tmp.Length - 1
            If Tmp.Length > 0 Then
                Result = Split(Tmp(JJJ), SepCaret4)
                If Result.Length >= 2 Then
                    ' Lines whose second field is not "Form" are ignored.
                    If Result(1) = "Form" Then
                        FormName = Result(0)
                        If InStr(FormName, "Chart", CompareMethod.Text) > 0 And FormName <> "FrmChartList" Then
                            iiii = 1
                        End If

                        If InStr(FormName, "FrmAlertVolume", CompareMethod.Text) > 0 Then
                            iiii = 1
                        End If
                        If FormName = "FrmChartMult" Then
                            iiii = 1
                        End If
                        If InStr(FormName, "Detail") > 0 Then
                            iiii = 1
                        End If
                        ' Forms are matched by exact name among those registered in
                        ' FormsCollection.Forms. A saved form that is not registered there is not
                        ' restored.
                        For Each FmNm In FormsCollection.Forms
                            If FmNm IsNot Nothing Then
                                If FmNm.Name = FormName Then
                                    FmNm.ShowInTaskbar = True
                                    ' Option Strict Off converts the field text to each property's
                                    ' type. Field 8 must read as a Boolean such as "True", and
                                    ' fields 2 to 5 must read as integers. Field 10 must be the
                                    ' numeric FormWindowState: 0 normal, 1 minimized, 2 maximized.
                                    ' A value that does not convert throws, and nothing here
                                    ' catches it.
                                    FmNm.Visible = Result(8)
                                    ' A form that was visible at save time is shown and brought to
                                    ' the front before its bounds are applied.
                                    If FmNm.Visible Then
                                        FmNm.Show()
                                        FmNm.BringToFront()
                                    End If


                                    FmNm.Left = Result(2)
                                    FmNm.Top = Result(3)
                                    FmNm.Width = Result(4)
                                    FmNm.Height = Result(5)
                                    FmNm.WindowState = Result(10)
                                    SplitterDisList = Result(6).Split("/")
                                    BarSizeList = Split(Result(7), "/")
                                    If Result.Length >= 13 Then
                                        If Result(12).Trim.Length > 0 Then
                                            LoadCtrlName = True
                                            GridList = Result(12).Split("/")
                                        Else
                                            LoadCtrlName = False
                                        End If
                                    Else
                                        LoadCtrlName = False
                                    End If

                                    EndPosition = 0
                                    LoadCtrlName = False
                                    ' The comparison ignores case, so "All" or "all" also
                                    ' re-parents panels.
                                    If LoadType.ToUpper = "ALL" Then
                                        If Left(FormName, 16) = "FormDetailGroup_" Then
                                            EndPosition = 1
                                            ' For a detail form, field 6 holds the symbol. Commas
                                            ' are removed and the text is upper-cased, so "abc,"
                                            ' becomes "ABC". Unlike the chart-index branch, no
                                            ' trim is applied.
                                            If InStr(SplitterDisList(0), ",") > 0 Then SplitterDisList(0) = SplitterDisList(0).Replace(",", "")
                                            SplitterDisList(0) = SplitterDisList(0).ToUpper
                                            ' The window index is the last character of the form
                                            ' name, so "FormDetailGroup_3" gives 3. The check
                                            ' below skips saved windows beyond the number the user
                                            ' now has.
                                            FormNum = CInt(Right(FormName, 1))
                                            If FormNum <= User.FormDetailNum - 1 Then
                                                With CtrlDetailWindow(FormNum)
                                                    .Cmb_Symbol.Text = SplitterDisList(0)
                                                    .Cmb_Symbol.Items.Add(SplitterDisList(0))
                                                    ' Every panel branch follows this pattern. If the
                                                    ' form was visible at save time, the panel lives in
                                                    ' its own window: it is parented to that form, and
                                                    ' its button gets tag "M" and the pin image.
                                                    ' Otherwise it is docked into
                                                    ' MainForm_ATM.Panel_Main with tag "S" and the unpin
                                                    ' image.
                                                    If FmNm.Visible Then
                                                        .Parent = FormDetailGroup(FormNum)
                                                        .SeparateWindows = True
                                                        .Btn_SeperateMerge.Tag = "M"
                                                        .Btn_SeperateMerge.BackgroundImage = Img_Pin
                                                    Else
                                                        .Parent = MainForm_ATM.Panel_Main
                                                        .SeparateWindows = False
                                                        .Btn_SeperateMerge.Tag = "S"
                                                        .Btn_SeperateMerge.BackgroundImage = Img_UnPin
                                                    End If

                                                    .Dock = DockStyle.Fill
                                                    .BringToFront()
                                                End With

                                                EndPosition = 3
                                                ' Bar sizes beyond the window's chart count are
                                                ' ignored.
                                                For bkInt = 0 To BarSizeList.Count - 1
                                                    If bkInt <= CtrlDetailWindow(FormNum).CandleChart.Count - 1 Then
                                                        CtrlDetailWindow(FormNum).CandleChart(bkInt).BarSize = BarSizeList(bkInt)
                                                    End If
                                                Next
                                                EndPosition = 4

                                                ' Field 13 sets the chart count only when it is
                                                ' present and all digits. Otherwise the count set in
                                                ' InitializeCtrlDetailWindow stays.
                                                If Result.Length >= 14 Then
                                                    BarString = Result(13).Trim()
                                                    If BarString.Length > 0 Then
                                                        If IsALLNum(BarString) Then
                                                            CtrlDetailWindow(FormNum).ChartNum = BarString
                                                            CtrlDetailWindow(FormNum).ToolStrip_DetailChartNum.Text = BarString
                                                        End If
                                                    End If
                                                End If
                                            End If
                                        ElseIf InStr(FormName, "FrmMain") > 0 Then
                                            ' For the main form, only the accounts tab is
                                            ' re-docked into its panel. No separate-window switch
                                            ' applies here.
                                            With MainForm_ATM
                                                .Panel_Accounts.Dock = DockStyle.Fill
                                                .TabAccountAll.Parent = .Panel_Accounts
                                                .TabAccountAll.Dock = DockStyle.Fill

                                                .Panel_Accounts.BringToFront()
                                            End With
                                        ElseIf InStr(FormName, "FrmChartIndex") > 0 Then
                                            EndPosition = 6
                                            Dim bkCandleChart As CandleChart
                                            ' Here field 6 is a list of chart symbols, and only
                                            ' the first User.ChartIndexNum entries are used.
                                            ' BarSizeList is indexed alongside it, so it needs at
                                            ' least as many entries as are used.
                                            For bkInt = 0 To SplitterDisList.Length - 1
                                                If bkInt <= User.ChartIndexNum - 1 Then
                                                    bkCandleChart = ChartIndex_1(bkInt)
                                                    If InStr(SplitterDisList(bkInt), ",") > 0 Then SplitterDisList(bkInt) = SplitterDisList(bkInt).Replace(",", "")
                                                    SplitterDisList(bkInt) = SplitterDisList(bkInt).Trim.ToUpper
                                                    bkCandleChart.txtSymbol.Text = SplitterDisList(bkInt)
                                                    bkCandleChart.Symbol = SplitterDisList(bkInt)
                                                    ' Saved bar sizes are rewritten to short codes. "1
                                                    ' day" (exact case) becomes "D", and "1 week" in any
                                                    ' case becomes "W". Anything else containing a space
                                                    ' keeps the number before the space with an "m" in
                                                    ' front, so "5 mins" becomes "m5". Text with no
                                                    ' space is kept as it is.
                                                    If BarSizeList(bkInt) = "1 day" Then
                                                        BarSizeList(bkInt) = "D"

                                                    ElseIf BarSizeList(bkInt).ToLower = "1 week" Then
                                                        BarSizeList(bkInt) = "W"
                                                    Else
                                                        Dim SpacePosition As Integer = InStr(BarSizeList(bkInt), " ")
                                                        If SpacePosition > 0 Then
                                                            BarSizeList(bkInt) = "m" & Mid(BarSizeList(bkInt), 1, SpacePosition - 1)
                                                        End If
                                                    End If

                                                    iiii = 1
                                                    bkCandleChart.BarSize = BarSizeList(bkInt).Trim
                                                End If
                                            Next

                                            '----必须在上面把Barsize设定之后，否则显示第一次negative
                                            EndPosition = 7
                                            If FmNm.Visible Then
                                                FrmChartIndex.Show()
                                                Panel_ChartIndex.SeparateWindow = True
                                                Panel_ChartIndex.Parent = FrmChartIndex
                                                Panel_ChartIndex.BtnChangeParentWindow_ChartIndex.Tag = "M"
                                                Panel_ChartIndex.BtnChangeParentWindow_ChartIndex.BackgroundImage = Img_Pin
                                            Else
                                                Panel_ChartIndex.SeparateWindow = False
                                                Panel_ChartIndex.Parent = MainForm_ATM.Panel_Main
                                                Panel_ChartIndex.BtnChangeParentWindow_ChartIndex.Tag = "S"
                                                Panel_ChartIndex.BtnChangeParentWindow_ChartIndex.BackgroundImage = Img_UnPin
                                            End If
                                            Panel_ChartIndex.Dock = DockStyle.Fill
                                            Panel_ChartIndex.BringToFront()
                                        ElseIf InStr(FormName, "FrmChartList") > 0 Then
                                            EndPosition = 8
                                            If FmNm.Visible Then
                                                FrmChartList.Show()
                                                Panel_ChartMulti.SeparateWindows = True
                                                Panel_ChartMulti.Parent = FrmChartList
                                                Panel_ChartMulti.BtnChangeParentWindow_ChartMulti.Tag = "M"
                                                Panel_ChartMulti.BtnChangeParentWindow_ChartMulti.BackgroundImage = Img_Pin
                                                ' ChartMultiResize runs after re-parenting in both
                                                ' branches, so the charts are laid out for their new
                                                ' container.
                                                Panel_ChartMulti.ChartMultiResize()

                                            Else
                                                Panel_ChartMulti.SeparateWindows = False
                                                Panel_ChartMulti.Parent = MainForm_ATM.Panel_Main
                                                Panel_ChartMulti.BtnChangeParentWindow_ChartMulti.Tag = "S"
                                                Panel_ChartMulti.BtnChangeParentWindow_ChartMulti.BackgroundImage = Img_UnPin
                                                Panel_ChartMulti.ChartMultiResize()
                                            End If
                                            Panel_ChartMulti.Dock = DockStyle.Fill
                                            Panel_ChartMulti.BringToFront()
                                        ElseIf InStr(FormName, "FrmChartStudy") > 0 Then
                                            EndPosition = 9
                                            If FmNm.Visible Then
                                                CtrlChartStudy.SeparateWindow = True
                                                FrmChartStudy.Show()
                                                CtrlChartStudy.Parent = FrmChartStudy
                                                CtrlChartStudy.Dock = DockStyle.Fill
                                                CtrlChartStudy.BtnChangeParentWindow_ChartMulti.Tag = "M"
                                                CtrlChartStudy.BtnChangeParentWindow_ChartMulti.BackgroundImage = Img_Pin

                                            Else
                                                CtrlChartStudy.SeparateWindow = False
                                                CtrlChartStudy.Parent = MainForm_ATM.Panel_Main
                                                CtrlChartStudy.Dock = DockStyle.Fill
                                                CtrlChartStudy.BtnChangeParentWindow_ChartMulti.Tag = "S"
                                                CtrlChartStudy.BtnChangeParentWindow_ChartMulti.BackgroundImage = Img_UnPin
                                            End If
                                            CtrlChartStudy.Dock = DockStyle.Fill
                                            CtrlChartStudy.BringToFront()
                                        ElseIf InStr(FormName, "FrmAllAlert") > 0 Then
                                            EndPosition = 10
                                            With Panel_Alert
                                                If FmNm.Visible Then
                                                    .SeparateWindow = True
                                                    .Parent = FrmAllAlert
                                                    .Dock = DockStyle.Fill
                                                    .BtnChangeParentWindow_AllAlert.Tag = "M"
                                                    .BtnChangeParentWindow_AllAlert.BackgroundImage = Img_Pin
                                                Else
                                                    .SeparateWindow = False
                                                    .Parent = MainForm_ATM.Panel_Main
                                                    .Dock = DockStyle.Fill
                                                    .BtnChangeParentWindow_AllAlert.Tag = "S"
                                                    .BtnChangeParentWindow_AllAlert.BackgroundImage = Img_UnPin
                                                    .BringToFront()
                                                End If
                                                If LoadCtrlName Then
                                                    .SplitContainer_AlertUser_AlertPattern.SplitterDistance = GridList(0)
                                                    .SplitContainer_MixAlert_Main.SplitterDistance = GridList(1)
                                                End If
                                            End With
                                        ElseIf InStr(FormName, "FrmNews") > 0 Then
                                            With Panel_News
                                                If FmNm.Visible Then
                                                    .SeparateWindow = True
                                                    .Parent = FrmNews
                                                    .Dock = DockStyle.Fill
                                                    .Btn_SeparateMergeNews.Tag = "M"
                                                    .Btn_SeparateMergeNews.BackgroundImage = Img_Pin
                                                Else
                                                    .SeparateWindow = False
                                                    .Parent = MainForm_ATM.Panel_Main
                                                    .Dock = DockStyle.Fill
                                                    .Btn_SeparateMergeNews.Tag = "S"
                                                    .Btn_SeparateMergeNews.BackgroundImage = Img_UnPin
                                                End If
                                            End With
                                            EndPosition = 12

                                            If LoadCtrlName Then
                                                With Panel_News
                                                    .SplitContainer_NewsList.SplitterDistance = GridList(0)
                                                    .SplitContainer_NewsCA_NewsUS.SplitterDistance = GridList(1)
                                                    .SplitContainer_ImPortant_ChangeNewSymbol.SplitterDistance = GridList(2)
                                                    .SplitContainer_Sedar_CA_US.SplitterDistance = GridList(3)
                                                End With
                                            End If
                                        ElseIf InStr(FormName, "FrmTopList") > 0 Then
                                            ' The TopList branch and the two below it parent the
                                            ' panel to the matched form itself rather than to a
                                            ' named form variable.
                                            With Panel_TopList

                                                If FmNm.Visible Then
                                                    .SeparateWindow = True
                                                    .Parent = FmNm
                                                    .Dock = DockStyle.Fill
                                                    .Btn_ChangeParentWindow_TopList.Tag = "M"
                                                    .Btn_ChangeParentWindow_TopList.BackgroundImage = Img_Pin
                                                Else
                                                    .SeparateWindow = False
                                                    .Parent = MainForm_ATM.Panel_Main
                                                    .Dock = DockStyle.Fill
                                                    .Btn_ChangeParentWindow_TopList.Tag = "S"
                                                    .Btn_ChangeParentWindow_TopList.BackgroundImage = Img_UnPin
                                                End If

                                            End With
                                            EndPosition = 13
                                            If LoadCtrlName Then
                                                With Panel_TopList
                                                    .SplitContainer1.SplitterDistance = GridList(0)
                                                    .SplitContainer2.SplitterDistance = GridList(1)
                                                    .SplitContainer3.SplitterDistance = GridList(2)
                                                    .SplitContainer4.SplitterDistance = GridList(3)
                                                    .SplitContainer5.SplitterDistance = GridList(4)
                                                    .SplitContainer_AH_1.SplitterDistance = GridList(5)
                                                    .SplitContainer_AH_2.SplitterDistance = GridList(6)
                                                End With
                                            End If
                                        ElseIf FormName = "Frm_WatchList" Then
                                            ' This branch and the next compare the name exactly,
                                            ' while the branches above use InStr. With InStr, any
                                            ' name containing, say, "FrmNews" takes that branch,
                                            ' and the first matching branch wins.
                                            With Panel_WatchList
                                                If FmNm.Visible Then
                                                    .SeparateWindow = True
                                                    .Parent = FmNm
                                                    .Dock = DockStyle.Fill
                                                    .Btn_ChangeParentWindow.Tag = "M"
                                                    .Btn_ChangeParentWindow.BackgroundImage = Img_Pin
                                                Else
                                                    .SeparateWindow = False
                                                    .Parent = MainForm_ATM.Panel_Main
                                                    .Dock = DockStyle.Fill
                                                    .Btn_ChangeParentWindow.Tag = "S"
                                                    .Btn_ChangeParentWindow.BackgroundImage = Img_UnPin
                                                End If
                                            End With
                                        ElseIf FormName = "Frm_Chat" Then
                                            With Panel_Chat
                                                If FmNm.Visible Then
                                                    .SeparateWindow = True
                                                    .Parent = FmNm
                                                    .Dock = DockStyle.Fill
                                                    .Btn_ChangeParentWindow.Tag = "M"
                                                    .Btn_ChangeParentWindow.BackgroundImage = Img_Pin
                                                Else
                                                    .SeparateWindow = False
                                                    .Parent = MainForm_ATM.Panel_Main
                                                    .Dock = DockStyle.Fill
                                                    .Btn_ChangeParentWindow.Tag = "S"
                                                    .Btn_ChangeParentWindow.BackgroundImage = Img_UnPin
                                                End If
                                            End With
                                        End If
                                    End If
                                    ' The search stops at the first form with a matching name, so
                                    ' each line restores at most one form.
                                    Exit For
                                End If
                            End If

                        Next
                    End If
                End If

            End If
        Next
    End Sub

    ''' <summary>
    ''' Reads "&lt;exChange&gt;SecurityInfo.txt", for example "CASecurityInfo.txt", split on CRLF
    ''' only. Each line is a symbol followed by flags and notes, separated by SepPipe. The progress bar is
    ''' updated every 200 lines.
    ''' </summary>
    Public Sub loadSecLocalInfo(ByVal exChange As String)
        Dim CurrentSymbol As String
        Frm_StartUp.lblLoadProgress.Text = "正在从本地文件加载" & exChange & "个股信息..."
        Application.DoEvents()
        Frm_StartUp.ProgressBarStart.Value = 0
        Dim FN As String = DataDir_C & "\" & exChange & "SecurityInfo.txt"
        If File.Exists(FN) Then
            Dim CurrentLine As String
            Dim ReadAllText As String = File.ReadAllText(FN)
            Dim line() As String = Split(ReadAllText, vbCrLf)
            Dim SS() As String
            Frm_StartUp.ProgressBarStart.Minimum = 0
            ' The bar's maximum is the last line index, matching the values set every 200 lines
            ' below.
            Frm_StartUp.ProgressBarStart.Maximum = line.Length - 1
            Dim bkInt As Integer
            Dim GeneralNews As NewsClass
            Dim bkSecurity As SecurityClass
            For bkInt = 0 To line.Length - 1
                ' Updating only every 200 lines keeps the UI calls few. With 1,000 lines, the bar
                ' moves at 0, 200, 400, 600 and 800.
                If bkInt Mod 200 = 0 Then Frm_StartUp.ProgressBarStart.Value = bkInt
                SS = Split(line(bkInt), SepPipe)
                ' Lines with fewer than four fields are skipped, including the empty piece after a
                ' trailing CRLF.
                If SS.Length >= 4 Then
                    CurrentSymbol = SS(0)
                    If CurrentSymbol.Length <= 0 Then Continue For
                    ' True is passed here, while the other local loaders in this module pass
                    ' False.
                    bkSecurity = GetSecurityFromSymbol(CurrentSymbol, True)
                    If bkSecurity IsNot Nothing Then
                        With bkSecurity
                            ' Fields 1 to 3 are always present at this point. Fields 4, 5 and 12
                            ' to 14 are read only when the line is long enough, and fields 6 to 11
                            ' are not read at all.
                            .NewsEnable = SS(1)
                            .TopActiveEnable = SS(2)
                            .LastVolAlertEnable = SS(3)
                            If SS.Length >= 5 Then .TrendReversAlert = SS(4)
                            If SS.Length >= 6 Then .UserNotes = SS(5)
                            If SS.Length >= 13 Then
                                If SS.Length >= 13 Then .OtherSymbol = SS(12)
                                If SS.Length >= 14 Then .MyRelated = SS(13)
                            End If

                            If SS.Length >= 15 Then .TradeReason = SS(14)

                            ' A security whose line lacks these fields, or whose notes were never
                            ' set, ends up with "" rather than Nothing.
                            If .UserNotes Is Nothing Then .UserNotes = ""
                            If .TradeReason Is Nothing Then .TradeReason = ""
                        End With
                    End If
                End If
            Next
        End If
        ' The bar is reset even when the file is missing.
        Frm_StartUp.ProgressBarStart.Value = 0
    End Sub

    ''' <summary>
    ''' Performs the same load as loadSecLocalInfo, but also rewrites the file with one line per
    ''' symbol. A repeated symbol keeps the position of its first line and the content of its last.
    ''' For lines for symbols A, B and then A again with different flags, the file becomes the later
    ''' A line followed by the B line. Lines with fewer than four fields, or with an empty symbol,
    ''' are dropped from the rewritten file.
    ''' </summary>
    Public Sub loadSecLocalInfo_FixRepeatLine(ByVal exChange As String)
        Dim CurrentSymbol As String, SecListLineLength As Integer, SecListLineLength_US As Integer
        Dim ChangedLine As Integer
        Dim SymbolListArray As New List(Of String)(),
            SymbolListLine As String
        Frm_StartUp.lblLoadProgress.Text = "正在从本地文件加载" & exChange & "个股信息..."
        Application.DoEvents()
        Frm_StartUp.ProgressBarStart.Value = 0
        Dim FN As String = DataDir_C & "\" & exChange & "SecurityInfo.txt"
        If File.Exists(FN) Then
            Dim CurrentLine As String
            Dim ReadAllText As String = File.ReadAllText(FN)
            Dim line() As String = Split(ReadAllText, vbCrLf)
            Dim SS() As String
            Frm_StartUp.ProgressBarStart.Minimum = 0
            Frm_StartUp.ProgressBarStart.Maximum = line.Length - 1
            Dim bkInt As Integer
            Dim GeneralNews As NewsClass
            Dim bkSecurity As SecurityClass
            SymbolListArray.Clear()
            For bkInt = 0 To line.Length - 1
                If bkInt Mod 200 = 0 Then Frm_StartUp.ProgressBarStart.Value = bkInt
                SS = Split(line(bkInt), SepPipe)
                If SS.Length >= 4 Then
                    CurrentSymbol = SS(0)
                    If CurrentSymbol.Length <= 0 Then Continue For
                    ' Each line is compared by its first field with every line kept so far, so the
                    ' work grows with the square of the line count.
                    If SymbolListArray.Count > 0 Then
                        Dim bkInt2 As Integer, TmpArray() As String
                        Dim Repeat As Boolean = False
                        For bkInt2 = 0 To SymbolListArray.Count - 1
                            TmpArray = SymbolListArray(bkInt2).Split(SepPipe)
                            If TmpArray(0) = CurrentSymbol Then
                                If SymbolListArray(bkInt2) <> line(bkInt) Then
                                    ChangedLine = 1
                                End If
                                ' The kept line is overwritten in place, which preserves the order
                                ' in which symbols first appeared.
                                SymbolListArray(bkInt2) = line(bkInt)
                                Repeat = True
                            End If
                        Next
                        If Repeat = False Then SymbolListArray.Add(line(bkInt))
                    Else
                        SymbolListArray.Add(line(bkInt))
                    End If

                    ' False is passed here. Securities that are not found are left alone, but
                    ' their lines are still kept for the rewrite.
                    bkSecurity = GetSecurityFromSymbol(CurrentSymbol, False)
                    If bkSecurity IsNot Nothing Then
                        With bkSecurity
                            .NewsEnable = SS(1)
                            .TopActiveEnable = SS(2)
                            .LastVolAlertEnable = SS(3)
                            If SS.Length >= 5 Then .TrendReversAlert = SS(4)
                            If SS.Length >= 6 Then .UserNotes = SS(5)
                            ' In this method, fields 13 to 15 are read as HasHolding, HasOrder and
                            ' HasAutoOrder, and only when all three are present.
                            If SS.Length > 6 Then
                                If SS.Length >= 13 Then .OtherSymbol = SS(12)
                                If SS.Length >= 16 Then
                                    .HasHolding = SS(13)
                                    .HasOrder = SS(14)
                                    .HasAutoOrder = SS(15)
                                End If
                            End If

                            If .UserNotes Is Nothing Then .UserNotes = ""
                        End With
                    End If
                End If
            Next

            ' The rewrite happens only when the file existed, and it replaces the file in full.
            File.WriteAllLines(FN, SymbolListArray)
        End If
        SecListLineLength = SecurityList_CA.Count
        SecListLineLength_US = SecurityList_US.Count
        SecListLineLength = SecListLineLength

        Frm_StartUp.ProgressBarStart.Value = 0
    End Sub

    ''' <summary>
    ''' Every SectorUser is cleared first, so the result reflects only the file. Each line is a
    ''' sector name, then SepCaret4, then symbols separated by SepPipe.
    ''' </summary>
    Public Sub LoadSectorUserFromFileToSecurity()
        Dim bkInt As Integer, bkInt2 As Integer
        Frm_StartUp.lblLoadProgress.Text = "正在从本地文件加载SectorUser信息..."
        Application.DoEvents()
        Frm_StartUp.ProgressBarStart.Value = 0
        Dim FN As String = DataDir_C & "\Sector\SectorUser.txt"
        ' Without the file, every SectorUser keeps its current value, because the clearing below
        ' happens only when the file exists.
        If File.Exists(FN) Then
            Dim SS() As String, line() As String
            Dim SectorName As String, SymbolPart() As String, Symbol As String
            Dim bkSecurity As SecurityClass
            line = File.ReadAllLines(FN)
            Frm_StartUp.ProgressBarStart.Minimum = 0
            Frm_StartUp.ProgressBarStart.Maximum = line.Length - 1
            For Each SecList In SecurityList_CA.Values
                SecList.SectorUser = ""
            Next
            For Each SecList In SecurityList_US.Values
                SecList.SectorUser = ""
            Next

            For bkInt = 0 To line.Count - 1
                ' Unlike loadSecLocalInfo, the bar here is updated on every line.
                Frm_StartUp.ProgressBarStart.Value = bkInt
                SS = Split(line(bkInt), SepCaret4)
                ' Lines without the SepCaret4 separator carry no symbols and are skipped.
                If SS.Length < 2 Then Continue For
                SymbolPart = Split(SS(1), SepPipe)
                For bkInt2 = 0 To SymbolPart.Length - 1
                    Symbol = SymbolPart(bkInt2).Trim
                    ' Empty pieces, such as one left by a trailing separator, are ignored.
                    If Symbol.Length = 0 Then Continue For
                    If Symbol = "US.AEI" Then
                        iiii = 1
                    End If
                    ' Symbols that GetSecurityFromSymbol does not return are skipped. A sector
                    ' that names only unknown symbols therefore leaves no trace on any security.
                    bkSecurity = GetSecurityFromSymbol(Symbol, False)
                    If bkSecurity Is Nothing Then Continue For
                    With bkSecurity
                        ' A symbol listed under several sectors collects all their names, joined
                        ' by SepPipe.
                        If .SectorUser.Length = 0 Then
                            .SectorUser = SS(0)
                        Else
                            .SectorUser = AddNameToString(.SectorUser, SS(0), SepPipe)
                        End If

                    End With

                Next

            Next
        End If
        Frm_StartUp.ProgressBarStart.Value = 0
    End Sub
End Module
