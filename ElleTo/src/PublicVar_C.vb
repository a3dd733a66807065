' Holds the program's shared state as module-level globals. These include install and data paths,
' version strings, separators, server addresses, news, alert and subscription collections, panels
' and broker controls, and the fixed arrays of detail windows and charts. Two helpers sit beside
' that state. PlaySound covers the sound call with a SoundPlayer. GetSecurityFromSymbol maps a
' symbol to a SecurityClass from the CA or US dictionary, creating it when it is absent and, if
' asked, storing it. FormsCollection keeps the shared list of forms that the window-settings save
' walks.
Imports System.Drawing.Imaging
Imports System.IO
Imports System.Net
Imports System.Net.Sockets

Module PublicVar_C

    Public MyCurrrentDomain As AppDomain
    Public AppPath As String = "C:\Stock\"
    Public Clock_Client As New Class_Clock
    Public MySetting As New Class_MySetting()
    Public Version_Atom As String = "0.00"
    Public Version_Atom_New As String = "0.00"
    Public Version_ATMUpdater As String = "0.00"
    Public Version_ATMUpdater_New As String = "0.00"
    Public Lbl_ToolTip As Frm_ToolTip
    Public ToolTip_Text As String = ""
    Public ExtHrsForIntradayChart As Boolean = True
    Public ChartAbrHideDelayIntevel As Integer = 1000
    Public ChartAbrShowDelayIntevel As Integer = 700
    Public ChartAbrSymbol As String = ""
    Public ChartAbrBarSize As String = "D"
    Public ChartAbrShow As Boolean
    Public ChartAbrRowIndex As Integer
    Public ChartAbrColSymbol As Integer
    Public ChartAbrDgv As DataGridView
    Public DnLoadSecList_ForSearch As Boolean
    Public Flag_CA As Image
    Public Flag_US As Image
    Public Img_Pin As Image
    Public Img_UnPin As Image
    Public Img_Blanc As Image
    Public SendStream As Stream
    Public ClockTimeLong As Long
    Public UI_UpdateTimes As Long
    Public PreMKTInActive As Boolean
    Public iiii As Integer
    Public ProgramStarted_C As Boolean
    Public FrmMainLoaded As Boolean
    Public UseLocalClock As Boolean
    Public EasternZone As TimeZoneInfo
    Public EasternTime As DateTime
    Public Initialzoom As Integer = 75
    ''' <summary>
    ''' Separators of growing length. SepCaret4 ("^^^^") delimits the columns of the window settings
    ''' file.
    ''' </summary>
    Public SepCaret As String = "^"
    Public SepCaret2 As String = "^^"
    Public SepCaret3 As String = "^^^"
    Public SepCaret4 As String = "^^^^"
    Public SepComma As String = ","
    Public SepHash2 As String = "##"
    Public SepHash3 As String = "###"
    Public SepPipe As String = "|"
    Public SepPipe2 As String = "||"
    Public SepPipe3 As String = "|||"
    ''' <summary>
    ''' These are the ASCII unit, record and group separator control characters.
    ''' </summary>
    Public CharUnit As String = Chr(31)
    Public CharRecord As String = Chr(30)
    Public CharGroup As String = Chr(29)
    ''' <summary>
    ''' Ends the sender's name before a trading-platform message ("user|NewOrder,...", as
    ''' SendMsgToBrokerClient hands it to Ctrl_Broker.ProcessRTDataMsg).
    ''' </summary>
    Public s_nl As String = "|"
    ''' <summary>
    ''' Separates the fields of a server top-list message (exchange, list, rows), as in the IB relay
    ''' "ScanTopList_IB|1|...".
    ''' </summary>
    Public Const ATOM_DELIMITER As String = "|"

    Public AllHSTList As Collection = New Collection()
    Public allChartList As Collection = New Collection()
    Public allLevel2List As Collection = New Collection()
    Public allTradeList As Collection = New Collection()
    Public GridList_UpdateRT As Collection = New Collection
    Public GridList_NoneUpdateRT As Collection = New Collection()

    Public FAreceivedCA As Integer
    Public FAReceivedUS As Integer
    Public secListCACount As Integer
    Public secListUSCount As Integer

    Public OneDriveDirectory_AtomTrader As String


    Public MyIP_Public As String
    Public MyIP_Private As String
    Public myHostName As String
    Public myIp As IPAddress
    Public BarData1 As Class_BarData
    Public CtrlDetailNews As Ctrl_DetailWindow
    Public CtrlDetailAlert As Ctrl_DetailWindow
    Public CtrlDetailAlertLoop As Ctrl_DetailWindow

    Public Last3MinVolAlertMin As Integer
    ''' <summary>
    ''' VB array bounds give the upper index, so FormDetailGroup and CtrlDetailWindow each hold ten
    ''' entries, 0 to 9. That is the range the save routine's parsed FormDetailGroup_n index must
    ''' fall in.
    ''' </summary>
    Public FormDetailGroup(9) As FrmDetail
    Public CtrlDetailWindow(9) As Ctrl_DetailWindow
    Public LinkLblList_DetailWindow As New List(Of LinkLabel)

    Public lastCalenderTradingDate As Integer
    Public NewsShowDate As Integer

    Public NewsShowDateDiff As Integer = 7
    Public L2RefreshInteval As Integer = 200
    Public InsiderMaxDayDiff As Integer = 183
    Public DayLightSavingTime As Boolean

    Public CurrentDateLong As Long
    Public CurrentDateStr As String
    Public CloudFlareIP_ASM_Url As String = "https://serverinfo.example/Info_ASM.txt"

    Public GDriveFileId_ServerIP As String = "YOUR_GDRIVE_FILE_ID_SERVERIP"
    Public GDriveFileId_Version_Atom_New As String = "YOUR_GDRIVE_FILE_ID_VERSION"
    Public GDriveFileId_LoginHtml As String = "YOUR_GDRIVE_FILE_ID_LOGINHTML"
    Public GDriveFileId_ElleToZip As String = "YOUR_GDRIVE_FILE_ID_ZIP"

    Public htmlPropertyMapTemplate As String
    Public MainForm_ATM As FrmMain
    Public m_utils As New Utils
    Public MsgBrokerClient As String = ""
    Public CandleChartStudy As CandleChart
    Public CtrlChartStudy As Ctrl_ChartStudy
    Public ShutDownInPrograss As Boolean
    Public MyRndSleep As Random = New Random()
    Public Dgv_Current As DataGridView
    Public InitializeFinished As Boolean
    Public AppIsReady As Boolean
    ''''''''''' News Alert Setting '''''''''''
    Public AlarmAskSizeEnable As Boolean
    Public AlarmNewsCAEnable As Boolean
    Public AlarmNewsUSEnable As Boolean
    Public AlarmTopPerformerEnable As Boolean
    Public AlarmBrokerExEnable As Boolean
    Public Alarm3minVolEnable As Boolean
    Public AlarmPreMktEnable As Boolean
    Public AlarmMute As Boolean
    Public BarbreakAlertNum As Integer = 6

    ''' <summary>
    ''' Variables for Stock News
    ''' </summary>
    Public User As New Class_User()
    Public AllNewsList_CA As Collection = New Collection()
    Public AllNewsList_US As Collection = New Collection()
    Public AllNewsList_Important As Collection = New Collection()
    Public AllSedarList_CA As Collection = New Collection()
    Public AllSedarList_US As Collection = New Collection()

    Public AlertList_Pattern As List(Of String) = New List(Of String)
    Public BrokerExList As Collection = New Collection()
    Public NewsSearchList As Collection = New Collection()
    Public SectorAtomList As Collection = New Collection()
    Public SectorServerList_CA As Collection = New Collection()
    Public SectorServerList_US As Collection = New Collection()

    Public ServerIP_E As String = ""
    Public ServerIP_I As String = ""
    Public ServerIP_ASM As String = ""
    Public ServerIP_ASM_0 As String = ""
    Public ServerIP_ASM_1 As String = ""

    Public DataDir_C As String = ""
    Public DataDir_Broker As String = ""
    Public Dir_ASM_ShareFiles As String = ""
    Public Dir_Data_Web As String = ""

    ''' <summary>
    ''' Maps a CA security's TickerShort to its full symbol. GetSecurityFromSymbol adds entries
    ''' while holding SyncRoot and never overwrites a key that already exists.
    ''' </summary>
    Public CA_TickerList As New Hashtable()
    ''' <summary>
    ''' Read at shutdown: ProgramClosing cancels every symbol in L2ReqSymbolList one at a time and
    ''' all of L1ReqSymbolList in one comma-joined message.
    ''' </summary>
    Public L1ReqSymbolList As Collection = New Collection()
    Public L2ReqSymbolList As Collection = New Collection()
    Public TradeReqSymbolList As Collection = New Collection()
    Public MinXVolAlertList As Collection = New Collection()
    Public AskSizeAlertList As Collection = New Collection()
    Public AskVolAlertList As Collection = New Collection()
    Public tickStrMKT As String = ""
    Public tickStrLU As String = ""
    ''' <summary>
    ''' Keyed by the upper-cased symbol exactly as passed to GetSecurityFromSymbol, including any
    ''' CA. or US. prefix. The concurrent type lets several threads look up and add securities at
    ''' once.
    ''' </summary>
    Public SecurityList_CA As New Concurrent.ConcurrentDictionary(Of String, SecurityClass)
    Public SecurityList_US As New Concurrent.ConcurrentDictionary(Of String, SecurityClass)
    ''' <summary>
    ''' ChartMulti has 21 slots (0 to 20) and ChartIndex_1 has 8 (0 to 7); the window-settings save
    ''' reads ChartIndex_1 up to User.ChartIndexNum - 1.
    ''' </summary>
    Public ChartMulti(20) As CandleChart
    Public ChartIndex_1(7) As CandleChart

    Public C_NB As Ctrl_Broker
    Public C_DJ As Ctrl_Broker
    Public C_QT As Ctrl_Broker
    Public C_CI As Ctrl_Broker
    Public C_TDCA As Ctrl_Broker
    Public C_TDUS As Ctrl_Broker
    Public C_IB As Ctrl_Broker
    Public C_UnLinked As Ctrl_Broker
    Public CtrlBrokerList As New List(Of Ctrl_Broker)

    Public Panel_ChartMulti As Ctrl_ChartMulti
    Public Panel_News As Ctrl_News
    Public Panel_TopList As Ctrl_TopList
    Public Panel_ChartIndex As Ctrl_ChartIndex
    Public Panel_Alert As Ctrl_AlertPanel
    Public Panel_AlertMix As Ctrl_AlertMix
    Public BrokerHoldingPanel As Ctrl_BrokerHolding
    Public Panel_WatchList As Ctrl_WatchListPanel
    Public CtrlHotSectorDay_CA As New Ctrl_Grid_HotSector
    Public CtrlHotSectorDay_US As New Ctrl_Grid_HotSector
    Public CtrlHotSectorDayAM_US As New Ctrl_Grid_HotSector
    Public Ctrl_InsiderBuy_CA As Ctrl_Grid_Insider
    Public Ctrl_InsiderSell_CA As Ctrl_Grid_Insider
    Public Ctrl_InsiderBuy_US As Ctrl_Grid_Insider
    Public Ctrl_InsiderSell_US As Ctrl_Grid_Insider

    Public PreMKTTopGainCAList As Collection = New Collection()
    Public PreMKTTopLossCAList As Collection = New Collection()

    Public allPropertyList As Collection = New Collection()
    Public WebInsiderReqSymbol As String
    ''''''''''' End Variables for Stock News ''''''''''
    Public WebInsiderLoged As Boolean


    ''''''''' Public Var For Alert
    Public LoopShow_RowIndex As Integer
    Public LoopShowListSymbolCol As Integer
    Public CurrentDgv_LoopShow As DataGridView
    Public ScrollTimerEnabled_News As Boolean
    Public ScrollTimerEnabled_AllAlert As Boolean
    Public SvrPort_RT As Integer = 5111
    Public SvrListenSocket_RT As Socket
    Public Svr_RT As IPEndPoint
    Public BrokerClientList As New Hashtable
    Public conn_Client_Num_RT As Integer = 0
    Public tickStrIQMKT As String = ""
    Public tickStrClientRT As String = ""
    Public tickStrClientLU As String = ""
    Public TNodeConnection As TreeNode
    Public tem_str As String
    Public DragDropMouseDn As Boolean
    Public MouseEnterCell As Boolean = False

    ''' <summary>
    ''' The Win32 WM_SYSCOMMAND message, the SC_MOVE command and the HTCAPTION hit-test value.
    ''' </summary>
    Public Const WM_SYSCOMMAND As Integer = &H112
    Public Const SC_MOVE As Integer = &HF010
    Public Const HTCAPTION As Integer = &H2

    ' winmm.dll is not to be had under Mono: PlaySound plays through SoundPlayer (flag 8 loops; Nothing stops).
    Private PlaySoundPlayer As New System.Media.SoundPlayer
    ''' <summary>
    ''' Returns 0 when the path is Nothing or the file does not exist, and 1 once playback has
    ''' started. hModule is ignored, and no other dwFlags bits are read, so flags 9 loop just as 8
    ''' does while 1 plays once.
    ''' </summary>
    Public Function PlaySound(ByVal lpszSoundName As String, ByVal hModule As Integer, ByVal dwFlags As Integer) As Long
        PlaySoundPlayer.Stop()
        If lpszSoundName Is Nothing OrElse Not IO.File.Exists(lpszSoundName) Then Return 0
        PlaySoundPlayer.SoundLocation = lpszSoundName
        ' Play returns immediately and plays in the background; PlayLooping repeats until the next
        ' call reaches Stop.
        If (dwFlags And 8) <> 0 Then PlaySoundPlayer.PlayLooping() Else PlaySoundPlayer.Play()
        Return 1
    End Function


    ''' <summary>
    ''' Symbol must not be Nothing, and any symbol of three characters or fewer returns Nothing, so
    ''' a bare "CA." yields Nothing. If the symbol is unknown and AddSymbol is False, a new
    ''' SecurityClass carrying only the symbol is returned without being stored, so each such call
    ''' returns a different object.
    ''' </summary>
    Public Function GetSecurityFromSymbol(Symbol As String, AddSymbol As Boolean) As SecurityClass

        Dim tempSecurityList As Concurrent.ConcurrentDictionary(Of String, SecurityClass)
        Dim SecurityC As SecurityClass
        Dim UsCA As String = ""
        Symbol = Symbol.ToUpper
        If Symbol.Length <= 3 Then
            iiii = 1
            Return Nothing

        End If
        ' The prefix chooses the dictionary: ca.xyz becomes CA.XYZ and goes to SecurityList_CA,
        ' while US.XYZ and an unprefixed XYZ both go to SecurityList_US. The key keeps its prefix.
        If Symbol.Substring(0, 3) = "CA." Then
            tempSecurityList = SecurityList_CA
            UsCA = "CA"

        ElseIf Symbol.Substring(0, 3) = "US." Then
            tempSecurityList = SecurityList_US
            UsCA = "US"

        Else
            tempSecurityList = SecurityList_US
            UsCA = "US"
        End If

        If tempSecurityList.ContainsKey(Symbol) = True Then
            SecurityC = tempSecurityList.Item(Symbol)

        Else
            SecurityC = New SecurityClass
            SecurityC.Symbol = Symbol
            If AddSymbol Then
                ' If another thread stored the same key first, this call returns the stored object.
                SecurityC = tempSecurityList.GetOrAdd(Symbol, SecurityC)

                ' Only CA symbols get a TickerShort entry. The Contains check inside the lock
                ' stops Hashtable.Add from throwing on a duplicate ticker and keeps the first
                ' mapping.
                If UsCA = "CA" Then
                    SyncLock CA_TickerList.SyncRoot
                        If CA_TickerList.Contains(SecurityC.TickerShort) = False Then
                            CA_TickerList.Add(SecurityC.TickerShort, SecurityC.Symbol)
                        End If
                    End SyncLock
                End If
            End If

        End If

        Return SecurityC
    End Function


    Public Delegate Sub AddSymbolDelegate(ByVal Symbol As String, ByVal Ticker As String, ByVal Exchange As String)

    Public Delegate Sub ShowNewsMsgDelegate(ByRef News As NewsClass)
    Public Delegate Sub SetListBoxCallback(ByVal inData As String)
    Public Delegate Sub SetTreeViewCallback(ByVal xPosition As String)
    Public Delegate Sub SetDgvCallBack(ByRef mSecurity As SecurityClass)
    Public Delegate Sub SendNewsMsgDelegate(ByVal Msg As String, ByVal user As String)
    Public Delegate Sub showMsgToSW(ByVal msgSend As String)
    Public Delegate Sub showMsgToClient(ByVal msgSend As String)
    Public Delegate Sub showMsgFromSW(ByVal msgRecived As String)
    Public Delegate Sub showMsgFromClient(ByVal msgRecived As String)



    ''' <summary>
    ''' Forms is Shared, so there is one list whether or not an instance exists.
    ''' SaveFormAndControlSettings writes one record per entry in list order, and each entry must be
    ''' a Form for its loop to run.
    ''' </summary>
    Public Class FormsCollection
        Public Shared Forms As ArrayList = New ArrayList()
        Public Sub New()
        End Sub
    End Class
End Module
