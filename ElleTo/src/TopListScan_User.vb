' Holds the top-list scanner settings for two markets and keeps them in step with a settings text
' file and the Panel_TopList text boxes. InitializeSWScannerObjects_User must run first, because
' it creates every scanner and list that LoadTopScanSetting and SaveTopScanSetting then write into
' through With blocks. The first array index picks the scan slot (0 gain, 1 active, 2 loss, 3 to 5
' extra slots) and the second picks the market, 0 for CA and 1 for US. On every load and save, US
' slots 3 to 5 are refilled with the filters of US slots 0 to 2. RemoveExpiredSecFromRecentToplist
' separately prunes old dated entries from the RecentTop lines of a text file.
Option Explicit On
Imports System.IO
Imports System.Globalization
Module TopListScan_User
    ''' <summary>
    ''' Indexed as (scan slot 0 to 5, market 0 to 1); every element is Nothing until
    ''' InitializeSWScannerObjects_User fills it.
    ''' </summary>
    Public ScanTopListObject(5, 1) As ScannerClass
    ''' <summary>
    ''' Same shape as ScanTopListObject; each list is created empty by
    ''' InitializeSWScannerObjects_User.
    ''' </summary>
    Public TopList(5, 1) As List(Of SecurityClass)
    Public TopListTemp As New List(Of SecurityClass)
    Public RecentTopGain_CA_Str As String = ""
    Public RecentTopLoss_CA_Str As String = ""
    Public RecentTopGain_US_Str As String = ""
    Public RecentTopLoss_US_Str As String = ""
    Public TopActiveSaveMin As Long = 900000
    Public TopGainSaveMin As Single = 39
    Public TopLossSaveMin As Single = -30
    ''' <summary>
    ''' Age limit in whole days used by RemoveExpiredSecFromRecentToplist; the test there is less
    ''' than or equal, so an entry exactly 30 days old is still kept.
    ''' </summary>
    Public RecentTopDays As Integer = 30
    Public TopListAfterHrShowed As Boolean
    Public TopListInitialized As Boolean
    ''' <summary>
    ''' Tests for the exact prefix RecentTop; the length guard stops Substring from throwing on
    ''' names shorter than nine characters, and those names return False.
    ''' </summary>
    Function IsRecentTopSector(ByVal SectorName As String) As Boolean
        If SectorName.Length >= 9 Then
            If SectorName.Substring(0, 9) = "RecentTop" Then
                Return True
            Else
                Return False
            End If
        Else
            Return False
        End If
    End Function
    ''' <summary>
    ''' Rewrites the file in place and keeps only those RecentTop entries that are still within
    ''' RecentTopDays. Each line is split on PublicVar_C.SepCaret4. When the first cell passes
    ''' IsRecentTopSector, the second cell is read as a pipe-separated list of entries, and an entry
    ''' that holds an asterisk carries a date in its second asterisk field. All other lines pass
    ''' through as trimmed text.
    ''' </summary>
    Public Sub RemoveExpiredSecFromRecentToplist(ByVal FileName As String)
        ' A missing file is left alone and no file is created.
        If File.Exists(FileName) = False Then Exit Sub
        Dim LineStrs As String() = File.ReadAllLines(FileName)
        Dim LineTrim As String
        Dim LineArr() As String
        Dim LineStr As String = ""
        Dim SecStrCopy As String
        For LineIndex As Integer = 0 To LineStrs.Length - 1
            LineTrim = LineStrs(LineIndex).Trim
            ' Blank lines are dropped from the rewritten file; lines whose first cell is empty are
            ' also dropped below.
            If LineTrim.Length <= 0 Then Continue For
            LineArr = Split(LineTrim, PublicVar_C.SepCaret4)
            SecStrCopy = ""
            Dim CellStr As String = LineArr(0)

            If CellStr.Length <= 0 Then Continue For
            If IsRecentTopSector(CellStr) Then
                ' Assumes a RecentTop line has at least two cells; a line holding only the sector
                ' name makes LineArr(1) throw.
                Dim SecLineArr As String() = Split(LineArr(1), "|")
                For SecIndex As Integer = 0 To SecLineArr.Length - 1
                    If InStr(SecLineArr(SecIndex), "*") > 0 Then
                        Dim SecCellArr As String() = Split(SecLineArr(SecIndex), "*")
                        ' A date field of eight characters or fewer, including an empty one, drops
                        ' the entry instead of passing it to CDate.
                        If SecCellArr(1).Length > 8 Then
                            ' CDate parses with the current culture, so the stored date must match
                            ' that culture or this throws. TimeSpan.Days truncates: with
                            ' RecentTopDays 30, an entry dated 30 days and 20 hours ago gives Days
                            ' 30 and is kept, while one 31 days old gives 31 and is removed.
                            If (Date.Now - CDate(SecCellArr(1))).Days <= RecentTopDays Then
                                If SecStrCopy.Length = 0 Then
                                    SecStrCopy = SecLineArr(SecIndex)
                                Else

                                    SecStrCopy += "|" + SecLineArr(SecIndex)
                                End If
                            End If
                        End If
                    Else
                        ' Entries without an asterisk carry no date and are always kept unchanged.
                        If SecStrCopy.Length = 0 Then
                            SecStrCopy = SecLineArr(SecIndex)
                        Else

                            SecStrCopy += "|" + SecLineArr(SecIndex)
                        End If
                    End If
                Next

                ' The line is rebuilt from the sector name and the surviving entries only, so any
                ' cells after the second are not written back. If every entry expired, the line
                ' keeps the name and separator with an empty list.
                LineTrim = CellStr + PublicVar_C.SepCaret4 + SecStrCopy
            End If
            ' Lines are joined with CrLf, and the file gets no trailing line break.
            If LineStr.Length = 0 Then
                LineStr = LineTrim
            Else
                LineStr += vbCrLf + LineTrim
            End If
        Next
        ' WriteAllText replaces the whole file; nothing is written before this point, so an
        ' exception inside the loop leaves the original file unchanged.
        File.WriteAllText(FileName, LineStr)
    End Sub
    ''' <summary>
    ''' Creates all twelve lists and twelve scanners with built-in defaults. This must run before
    ''' LoadTopScanSetting, which overwrites only slots 0 to 2 of each market and then copies US
    ''' slots 0 to 2 into slots 3 to 5.
    ''' </summary>
    Public Sub InitializeSWScannerObjects_User()
        For ib As Integer = 0 To 5
            For ibMKT As Integer = 0 To 1
                TopList(ib, ibMKT) = New List(Of SecurityClass)
            Next
        Next
        ' Here the outer loop runs over markets, the reverse of the list loop above; the order
        ' does not matter because each slot is set on its own.
        For ibMKT As Integer = 0 To 1
            For ib As Integer = 0 To 5
                ScanTopListObject(ib, ibMKT) = New ScannerClass
                With ScanTopListObject(ib, ibMKT)
                    Select Case ib
                        Case 0
                            .ScanOrder = "pcgain"
                            .Number = 20
                            .MinDollar = 2
                            .MinVolume = 100
                            ' CA scans default to a lower minimum price (0.005) than US scans
                            ' (0.1).
                            If ibMKT = 0 Then
                                .MinPrice = 0.005
                            Else
                                .MinPrice = 0.1
                            End If
                        Case 1
                            .ScanOrder = "volume"
                            .MinVolume = 100
                            .Number = 50
                            .MinDollar = 10
                            If ibMKT = 0 Then
                                .MinPrice = 0.005
                                .MaxPrice = 30
                            Else
                                .MinPrice = 0.1
                                .MaxPrice = 50
                            End If
                        Case 2
                            .ScanOrder = "pcloss"
                            .Number = 10
                            .MinVolume = 100
                            If ibMKT = 0 Then
                                .MinPrice = 0.005
                            Else
                                .MinPrice = 0.1
                            End If
                        ' Slots 3 to 5 get only a result count and an exchange here, so their
                        ' ScanOrder keeps the value a new ScannerClass starts with.
                        Case Else
                            .Number = 20
                    End Select
                    ' Market index 0 is CA and 1 is US, the convention every loop in this module
                    ' follows.
                    Select Case ibMKT
                        Case 0
                            .Exchange = "CA"
                        Case 1
                            .Exchange = "US"
                    End Select
                End With
            Next
        Next
        TopListInitialized = True
    End Sub
    ''' <summary>
    ''' Reads the file written by SaveTopScanSetting and pushes its values into the scanners and
    ''' Panel_TopList. Rows 0 to 5 hold the six scanner settings, rows 6 and 7 the CA and US show
    ''' flags, row 8 the hot-sector sort choice and row 9 the minimum label width. A file with 6 to
    ''' 9 rows loads the rows it has and leaves the remaining User values unchanged.
    ''' </summary>
    Public Sub LoadTopScanSetting()
        Dim FileName = DataDir_C + "\Setting\Setting_TopScan\TopScanSetting.txt"
        If File.Exists(FileName) = False Then Exit Sub
        Dim AllStr() As String = IO.File.ReadAllLines(FileName)
        ' Fewer than six rows means the scanner block is incomplete, so nothing is loaded and the
        ' current values stay.
        If AllStr.Length < 6 Then Exit Sub
        Dim line As String
        Dim LineArr() As String
        For IMKT As Integer = 0 To 1
            For IB As Integer = 0 To 2
                ' Rows are grouped by market: IMKT 0 reads rows 0 to 2 and IMKT 1 reads rows 3 to
                ' 5. For example, IMKT 1 with IB 2 reads row 5 into the US loss slot.
                line = AllStr(IB + IMKT * 3)
                ' Each line has ten comma fields in the order SaveTopScanSetting writes them.
                ' Decimal numbers are parsed with the invariant culture, matching how they are written.
                LineArr = Split(line, ",")
                With ScanTopListObject(IB, IMKT)
                    .Exchange = LineArr(0)
                    .ScanOrder = LineArr(1)
                    ' CLng and CInt follow the current culture, and a row with too few fields
                    ' throws when the missing index is read.
                    .MinVolume = CLng(LineArr(2))
                    .MinDollar = Single.Parse(LineArr(3), CultureInfo.InvariantCulture)
                    .MinPrice = Single.Parse(LineArr(4), CultureInfo.InvariantCulture)
                    .MaxPrice = Single.Parse(LineArr(5), CultureInfo.InvariantCulture)
                    .MinChgPct = Single.Parse(LineArr(6), CultureInfo.InvariantCulture)
                    .MaxChgPct = Single.Parse(LineArr(7), CultureInfo.InvariantCulture)
                    .MinTradesNum = CLng(LineArr(8))
                    .Number = CInt(LineArr(9))
                End With
            Next
        Next
        ' Exchange and ScanOrder are not copied, so US slots 3 to 5 keep their own values while
        ' all numeric filters and the count follow US slots 0 to 2.
        ScanTopListObject(3, 1).MinPrice = ScanTopListObject(0, 1).MinPrice
        ScanTopListObject(3, 1).MaxPrice = ScanTopListObject(0, 1).MaxPrice
        ScanTopListObject(3, 1).MinVolume = ScanTopListObject(0, 1).MinVolume
        ScanTopListObject(3, 1).MinDollar = ScanTopListObject(0, 1).MinDollar
        ScanTopListObject(3, 1).MinChgPct = ScanTopListObject(0, 1).MinChgPct
        ScanTopListObject(3, 1).MaxChgPct = ScanTopListObject(0, 1).MaxChgPct
        ScanTopListObject(3, 1).MinTradesNum = ScanTopListObject(0, 1).MinTradesNum
        ScanTopListObject(3, 1).Number = ScanTopListObject(0, 1).Number

        ScanTopListObject(4, 1).MinPrice = ScanTopListObject(1, 1).MinPrice
        ScanTopListObject(4, 1).MaxPrice = ScanTopListObject(1, 1).MaxPrice
        ScanTopListObject(4, 1).MinVolume = ScanTopListObject(1, 1).MinVolume
        ScanTopListObject(4, 1).MinDollar = ScanTopListObject(1, 1).MinDollar
        ScanTopListObject(4, 1).MinChgPct = ScanTopListObject(1, 1).MinChgPct
        ScanTopListObject(4, 1).MaxChgPct = ScanTopListObject(1, 1).MaxChgPct
        ScanTopListObject(4, 1).MinTradesNum = ScanTopListObject(1, 1).MinTradesNum
        ScanTopListObject(4, 1).Number = ScanTopListObject(1, 1).Number

        ScanTopListObject(5, 1).MinPrice = ScanTopListObject(2, 1).MinPrice
        ScanTopListObject(5, 1).MaxPrice = ScanTopListObject(2, 1).MaxPrice
        ScanTopListObject(5, 1).MinVolume = ScanTopListObject(2, 1).MinVolume
        ScanTopListObject(5, 1).MinDollar = ScanTopListObject(2, 1).MinDollar
        ScanTopListObject(5, 1).MinChgPct = ScanTopListObject(2, 1).MinChgPct
        ScanTopListObject(5, 1).MaxChgPct = ScanTopListObject(2, 1).MaxChgPct
        ScanTopListObject(5, 1).MinTradesNum = ScanTopListObject(2, 1).MinTradesNum
        ScanTopListObject(5, 1).Number = ScanTopListObject(2, 1).Number
        ' The boxes are filled with current-culture ToString, which matches the current-culture
        ' CSng and CLng calls that SaveTopScanSetting uses to read them back.
        With Panel_TopList
            .Txt_TopGainMinVol_CA.Text = ScanTopListObject(0, 0).MinVolume.ToString
            .Txt_TopGainMinDVol_CA.Text = ScanTopListObject(0, 0).MinDollar.ToString
            .Txt_TopGainMinPrice_CA.Text = ScanTopListObject(0, 0).MinPrice.ToString
            .Txt_TopGainMaxPrice_CA.Text = ScanTopListObject(0, 0).MaxPrice.ToString
            .Txt_TopGainMinChgPct_CA.Text = ScanTopListObject(0, 0).MinChgPct.ToString
            .Txt_TopGainMaxChgPct_CA.Text = ScanTopListObject(0, 0).MaxChgPct.ToString

            .Txt_TopGainMinTradesNum_CA.Text = ScanTopListObject(0, 0).MinTradesNum.ToString
            .Txt_TopGainNum_CA.Text = ScanTopListObject(0, 0).Number.ToString

            .Txt_TopActiveMinVol_CA.Text = ScanTopListObject(1, 0).MinVolume.ToString
            .Txt_TopActiveMinDVol_CA.Text = ScanTopListObject(1, 0).MinDollar.ToString
            .Txt_TopActiveMinPrice_CA.Text = ScanTopListObject(1, 0).MinPrice.ToString
            .Txt_TopActiveMaxPrice_CA.Text = ScanTopListObject(1, 0).MaxPrice.ToString
            .Txt_TopActiveMinChgPct_CA.Text = ScanTopListObject(1, 0).MinChgPct.ToString
            .Txt_TopActiveMaxChgPct_CA.Text = ScanTopListObject(1, 0).MaxChgPct.ToString

            .Txt_TopActiveMinTradesNum_CA.Text = ScanTopListObject(1, 0).MinTradesNum.ToString
            .Txt_TopActiveNum_CA.Text = ScanTopListObject(1, 0).Number.ToString

            .Txt_TopLossMinVol_CA.Text = ScanTopListObject(2, 0).MinVolume.ToString
            .Txt_TopLossMinDVol_CA.Text = ScanTopListObject(2, 0).MinDollar.ToString
            .Txt_TopLossMinPrice_CA.Text = ScanTopListObject(2, 0).MinPrice.ToString
            .Txt_TopLossMaxPrice_CA.Text = ScanTopListObject(2, 0).MaxPrice.ToString
            .Txt_TopLossMinChgPct_CA.Text = ScanTopListObject(2, 0).MinChgPct.ToString
            .Txt_TopLossMaxChgPct_CA.Text = ScanTopListObject(2, 0).MaxChgPct.ToString

            .Txt_TopLossMinTradesNum_CA.Text = ScanTopListObject(2, 0).MinTradesNum.ToString
            .Txt_TopLossNum_CA.Text = ScanTopListObject(2, 0).Number.ToString


            ' Only slots 0 to 2 of each market have text boxes; slots 3 to 5 are derived from
            ' them.
            .Txt_TopGainMinVol_US.Text = ScanTopListObject(0, 1).MinVolume.ToString
            .Txt_TopGainMinDVol_US.Text = ScanTopListObject(0, 1).MinDollar.ToString
            .Txt_TopGainMinPrice_US.Text = ScanTopListObject(0, 1).MinPrice.ToString
            .Txt_TopGainMaxPrice_US.Text = ScanTopListObject(0, 1).MaxPrice.ToString
            .Txt_TopGainMinChgPct_US.Text = ScanTopListObject(0, 1).MinChgPct.ToString
            .Txt_TopGainMaxChgPct_US.Text = ScanTopListObject(0, 1).MaxChgPct.ToString

            .Txt_TopGainMinTradesNum_US.Text = ScanTopListObject(0, 1).MinTradesNum.ToString
            .Txt_TopGainNum_US.Text = ScanTopListObject(0, 1).Number.ToString

            .Txt_TopActiveMinVol_US.Text = ScanTopListObject(1, 1).MinVolume.ToString
            .Txt_TopActiveMinDVol_US.Text = ScanTopListObject(1, 1).MinDollar.ToString
            .Txt_TopActiveMinPrice_US.Text = ScanTopListObject(1, 1).MinPrice.ToString
            .Txt_TopActiveMaxPrice_US.Text = ScanTopListObject(1, 1).MaxPrice.ToString
            .Txt_TopActiveMinChgPct_US.Text = ScanTopListObject(1, 1).MinChgPct.ToString
            .Txt_TopActiveMaxChgPct_US.Text = ScanTopListObject(1, 1).MaxChgPct.ToString

            .Txt_TopActiveMinTradesNum_US.Text = ScanTopListObject(1, 1).MinTradesNum.ToString
            .Txt_TopActiveNum_US.Text = ScanTopListObject(1, 1).Number.ToString

            .Txt_TopLossMinVol_US.Text = ScanTopListObject(2, 1).MinVolume.ToString
            .Txt_TopLossMinDVol_US.Text = ScanTopListObject(2, 1).MinDollar.ToString
            .Txt_TopLossMinPrice_US.Text = ScanTopListObject(2, 1).MinPrice.ToString
            .Txt_TopLossMaxPrice_US.Text = ScanTopListObject(2, 1).MaxPrice.ToString
            .Txt_ToplossMinChgPct_US.Text = ScanTopListObject(2, 1).MinChgPct.ToString
            .Txt_TopLossMaxChgPct_US.Text = ScanTopListObject(2, 1).MaxChgPct.ToString

            .Txt_TopLossMinTradesNum_US.Text = ScanTopListObject(2, 1).MinTradesNum.ToString
            .Txt_TopLossNum_US.Text = ScanTopListObject(2, 1).Number.ToString
        End With
        If AllStr.Length >= 8 Then
            ' CType to Boolean accepts the True and False text that Boolean.ToString writes in
            ' SaveTopScanSetting; any other text throws.
            User.ShowTopList_CA = CType(AllStr(6), Boolean)
            User.ShowTopList_US = CType(AllStr(7), Boolean)
            Panel_TopList.ChkTopList_CA.Checked = User.ShowTopList_CA
            Panel_TopList.ChkTopList_US.Checked = User.ShowTopList_US
        End If
        If AllStr.Length >= 10 Then
            User.HotSectorPctGainFirst = CType(AllStr(8), Boolean)
            Panel_TopList.RBtn_GainPct.Checked = User.HotSectorPctGainFirst
            ' The other radio button is set explicitly so that the group still shows a choice when
            ' the gain option is off.
            If User.HotSectorPctGainFirst = False Then Panel_TopList.RBtn_HotSectorNum.Checked = True

            ' CInt throws if this row is not numeric.
            User.HotLabelMinWidth = CInt(AllStr(9))
            Panel_TopList.Txt_HotSectorNameMinWidth.Text = CStr(User.HotLabelMinWidth)
        End If
    End Sub
    ''' <summary>
    ''' Checks the Panel_TopList inputs, copies them into the scanners and rewrites the settings
    ''' file as ten rows in the order LoadTopScanSetting reads them. A failed check shows a message
    ''' and returns before any scanner value or the file changes.
    ''' </summary>
    Public Sub SaveTopScanSetting()
        With Panel_TopList
            ' IsNumeric is tested on every text box placed directly in the two group boxes, so the
            ' conversions below do not fail on the text of those boxes.
            If .GrpTopScanSettingUser_CA.Controls.OfType(Of TextBox).Concat(.GrpTopScanSettingUser_US.Controls.OfType(Of TextBox)).Any(Function(Box) IsNumeric(Box.Text) = False) Then
                MsgBox("Every top list scan setting should be a number.")
                Exit Sub
            End If
            ' Only CA counts are capped: gain and loss accept up to 20 and active up to 30, so a
            ' gain count of 21 is rejected and 20 passes. Or evaluates all three CInt calls, so
            ' all three boxes are converted even when the first test already fails.
            If CInt(.Txt_TopGainNum_CA.Text) > 20 Or CInt(.Txt_TopLossNum_CA.Text) > 20 Or CInt(.Txt_TopActiveNum_CA.Text) > 30 Then
                MsgBox("The number of CA top stocks to scan should be less than 20 and top active should be no more than 30.")
                Exit Sub
            End If
            If IsNumeric(.Txt_HotSectorNameMinWidth.Text) = False Then
                MsgBox("The minimum width of hot sector name should be a number bigger than 0.")
                Exit Sub
            End If
            ' Each slot is copied field by field from its boxes with current-culture conversions;
            ' slot 0 is gain, 1 is active and 2 is loss.
            ScanTopListObject(0, 0).MinVolume = CLng(.Txt_TopGainMinVol_CA.Text.Trim)
            ScanTopListObject(0, 0).MinDollar = CSng(.Txt_TopGainMinDVol_CA.Text)
            ScanTopListObject(0, 0).MinPrice = CSng(.Txt_TopGainMinPrice_CA.Text)
            ScanTopListObject(0, 0).MaxPrice = CSng(.Txt_TopGainMaxPrice_CA.Text)
            ScanTopListObject(0, 0).MinChgPct = CSng(.Txt_TopGainMinChgPct_CA.Text)
            ScanTopListObject(0, 0).MaxChgPct = CSng(.Txt_TopGainMaxChgPct_CA.Text)
            ScanTopListObject(0, 0).MinTradesNum = CLng(.Txt_TopGainMinTradesNum_CA.Text)
            ScanTopListObject(0, 0).Number = CInt(.Txt_TopGainNum_CA.Text)

            ScanTopListObject(1, 0).MinVolume = CLng(.Txt_TopActiveMinVol_CA.Text)
            ScanTopListObject(1, 0).MinDollar = CSng(.Txt_TopActiveMinDVol_CA.Text)
            ScanTopListObject(1, 0).MinPrice = CSng(.Txt_TopActiveMinPrice_CA.Text)
            ScanTopListObject(1, 0).MaxPrice = CSng(.Txt_TopActiveMaxPrice_CA.Text)
            ScanTopListObject(1, 0).MinChgPct = CSng(.Txt_TopActiveMinChgPct_CA.Text)
            ScanTopListObject(1, 0).MaxChgPct = CSng(.Txt_TopActiveMaxChgPct_CA.Text)
            ScanTopListObject(1, 0).MinTradesNum = CLng(.Txt_TopActiveMinTradesNum_CA.Text)
            ScanTopListObject(1, 0).Number = CInt(.Txt_TopActiveNum_CA.Text)

            ScanTopListObject(2, 0).MinVolume = CLng(.Txt_TopLossMinVol_CA.Text)
            ScanTopListObject(2, 0).MinDollar = CSng(.Txt_TopLossMinDVol_CA.Text)
            ScanTopListObject(2, 0).MinPrice = CSng(.Txt_TopLossMinPrice_CA.Text)
            ScanTopListObject(2, 0).MaxPrice = CSng(.Txt_TopLossMaxPrice_CA.Text)
            ScanTopListObject(2, 0).MinChgPct = CSng(.Txt_TopLossMinChgPct_CA.Text)
            ScanTopListObject(2, 0).MaxChgPct = CSng(.Txt_TopLossMaxChgPct_CA.Text)
            ScanTopListObject(2, 0).MinTradesNum = CLng(.Txt_TopLossMinTradesNum_CA.Text)
            ScanTopListObject(2, 0).Number = CInt(.Txt_TopLossNum_CA.Text)


            ScanTopListObject(0, 1).MinVolume = CLng(.Txt_TopGainMinVol_US.Text)
            ScanTopListObject(0, 1).MinDollar = CSng(.Txt_TopGainMinDVol_US.Text)
            ScanTopListObject(0, 1).MinPrice = CSng(.Txt_TopGainMinPrice_US.Text)
            ScanTopListObject(0, 1).MaxPrice = CSng(.Txt_TopGainMaxPrice_US.Text)
            ScanTopListObject(0, 1).MinChgPct = CSng(.Txt_TopGainMinChgPct_US.Text)
            ScanTopListObject(0, 1).MaxChgPct = CSng(.Txt_TopGainMaxChgPct_US.Text)
            ScanTopListObject(0, 1).MinTradesNum = CLng(.Txt_TopGainMinTradesNum_US.Text)
            ScanTopListObject(0, 1).Number = CInt(.Txt_TopGainNum_US.Text)

            ScanTopListObject(1, 1).MinVolume = CLng(.Txt_TopActiveMinVol_US.Text)
            ScanTopListObject(1, 1).MinDollar = CSng(.Txt_TopActiveMinDVol_US.Text)
            ScanTopListObject(1, 1).MinPrice = CSng(.Txt_TopActiveMinPrice_US.Text)
            ScanTopListObject(1, 1).MaxPrice = CSng(.Txt_TopActiveMaxPrice_US.Text)
            ScanTopListObject(1, 1).MinChgPct = CSng(.Txt_TopActiveMinChgPct_US.Text)
            ScanTopListObject(1, 1).MaxChgPct = CSng(.Txt_TopActiveMaxChgPct_US.Text)
            ScanTopListObject(1, 1).MinTradesNum = CLng(.Txt_TopActiveMinTradesNum_US.Text)
            ScanTopListObject(1, 1).Number = CInt(.Txt_TopActiveNum_US.Text)

            ScanTopListObject(2, 1).MinVolume = CLng(.Txt_TopLossMinVol_US.Text)
            ScanTopListObject(2, 1).MinDollar = CSng(.Txt_TopLossMinDVol_US.Text)
            ScanTopListObject(2, 1).MinPrice = CSng(.Txt_TopLossMinPrice_US.Text)
            ScanTopListObject(2, 1).MaxPrice = CSng(.Txt_TopLossMaxPrice_US.Text)
            ScanTopListObject(2, 1).MinChgPct = CSng(.Txt_ToplossMinChgPct_US.Text)
            ScanTopListObject(2, 1).MaxChgPct = CSng(.Txt_TopLossMaxChgPct_US.Text)
            ScanTopListObject(2, 1).MinTradesNum = CLng(.Txt_TopLossMinTradesNum_US.Text)
            ScanTopListObject(2, 1).Number = CInt(.Txt_TopLossNum_US.Text)

            ' Mirrors the US filters into slots 3 to 5 the same way LoadTopScanSetting does, so
            ' the state in memory after a save matches what a later load builds.
            ScanTopListObject(3, 1).MinPrice = ScanTopListObject(0, 1).MinPrice
            ScanTopListObject(3, 1).MaxPrice = ScanTopListObject(0, 1).MaxPrice
            ScanTopListObject(3, 1).MinVolume = ScanTopListObject(0, 1).MinVolume
            ScanTopListObject(3, 1).MinDollar = ScanTopListObject(0, 1).MinDollar
            ScanTopListObject(3, 1).MinChgPct = ScanTopListObject(0, 1).MinChgPct
            ScanTopListObject(3, 1).MaxChgPct = ScanTopListObject(0, 1).MaxChgPct
            ScanTopListObject(3, 1).MinTradesNum = ScanTopListObject(0, 1).MinTradesNum
            ScanTopListObject(3, 1).Number = ScanTopListObject(0, 1).Number

            ScanTopListObject(4, 1).MinPrice = ScanTopListObject(1, 1).MinPrice
            ScanTopListObject(4, 1).MaxPrice = ScanTopListObject(1, 1).MaxPrice
            ScanTopListObject(4, 1).MinVolume = ScanTopListObject(1, 1).MinVolume
            ScanTopListObject(4, 1).MinDollar = ScanTopListObject(1, 1).MinDollar
            ScanTopListObject(4, 1).MinChgPct = ScanTopListObject(1, 1).MinChgPct
            ScanTopListObject(4, 1).MaxChgPct = ScanTopListObject(1, 1).MaxChgPct
            ScanTopListObject(4, 1).MinTradesNum = ScanTopListObject(1, 1).MinTradesNum
            ScanTopListObject(4, 1).Number = ScanTopListObject(1, 1).Number

            ScanTopListObject(5, 1).MinPrice = ScanTopListObject(2, 1).MinPrice
            ScanTopListObject(5, 1).MaxPrice = ScanTopListObject(2, 1).MaxPrice
            ScanTopListObject(5, 1).MinVolume = ScanTopListObject(2, 1).MinVolume
            ScanTopListObject(5, 1).MinDollar = ScanTopListObject(2, 1).MinDollar
            ScanTopListObject(5, 1).MinChgPct = ScanTopListObject(2, 1).MinChgPct
            ScanTopListObject(5, 1).MaxChgPct = ScanTopListObject(2, 1).MaxChgPct
            ScanTopListObject(5, 1).MinTradesNum = ScanTopListObject(2, 1).MinTradesNum
            ScanTopListObject(5, 1).Number = ScanTopListObject(2, 1).Number

            ' These two User values come from the panel, whereas the show flags written below are
            ' saved from User as they stand and are not read from the checkboxes here.
            User.HotSectorPctGainFirst = .RBtn_GainPct.Checked
            User.HotLabelMinWidth = CInt(.Txt_HotSectorNameMinWidth.Text)

            Dim FileName As String = DataDir_C + "\Setting\Setting_TopScan\TopScanSetting.txt"
            ' False makes the StreamWriter overwrite the file, and the Setting_TopScan folder must
            ' already exist or the constructor throws.
            Dim fout As New StreamWriter(FileName, False)
            Dim str As String

            For IMKT As Integer = 0 To 1
                For IB As Integer = 0 To 2
                    With ScanTopListObject(IB, IMKT)
                        ' The decimal fields use the invariant culture so the file reads back the
                        ' same under any machine locale; the Long and Integer fields go through
                        ' CStr and hold no decimal separator.
                        str = .Exchange + "," + .ScanOrder + "," + CStr(.MinVolume) + "," + .MinDollar.ToString(CultureInfo.InvariantCulture) + "," + .MinPrice.ToString(CultureInfo.InvariantCulture) + "," + .MaxPrice.ToString(CultureInfo.InvariantCulture) + "," + .MinChgPct.ToString(CultureInfo.InvariantCulture) + "," + .MaxChgPct.ToString(CultureInfo.InvariantCulture) + "," + CStr(.MinTradesNum) + "," + CStr(.Number)
                        fout.WriteLine(str)
                    End With

                Next
            Next
            ' The four rows after the six scanner rows follow in the same order LoadTopScanSetting
            ' reads them.
            fout.WriteLine(User.ShowTopList_CA.ToString)
            fout.WriteLine(User.ShowTopList_US.ToString)

            fout.WriteLine(User.HotSectorPctGainFirst.ToString)
            fout.WriteLine(User.HotLabelMinWidth.ToString)

            fout.Flush()
            fout.Close()
            ' DoEvents lets the form process its pending messages once the file is closed.
            System.Windows.Forms.Application.DoEvents()
        End With
    End Sub

End Module
