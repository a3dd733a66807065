''' <summary>
''' Holds one user's session settings, permissions and runtime status as plain auto-implemented
''' properties with no behaviour of their own, so every value is set and read by callers. Related
''' values sit side by side: load-progress flags split by CA and US suffixes, paired InLogging and
''' LoggedIn flags per connection, permission and display switches, and heartbeat and clock
''' counters. Nothing here keeps related flags consistent, such as GotSecLists against GotSecList_CA
''' and GotSecList_US. Callers must keep them in step.
''' </summary>
Public Class Class_User
    Public Property Language As String = "Chinese"
    ''' <summary>
    ''' Boolean properties without an initializer start as False, so every Got flag begins unset
    ''' until a caller marks it.
    ''' </summary>
    Public Property IniCompleted As Boolean
    Public Property GotSecList_CA As Boolean
    Public Property GotSecList_US As Boolean
    Public Property GotSecLists As Boolean
    Public Property GotMixAlert_Vol As Boolean
    Public Property GotMixAlert_Pattern As Boolean
    Public Property GotAllAlertLists As Boolean
    Public Property GotMixAlert_Vol_CA As Boolean
    Public Property GotMixAlert_Pattern_CA As Boolean
    Public Property GotAllAlertLists_CA As Boolean
    Public Property GotMixAlert_Vol_US As Boolean
    Public Property GotMixAlert_Pattern_US As Boolean
    Public Property GotAllAlertLists_US As Boolean

    Public Property GotAllNews_CA As Boolean
    Public Property GotAllNews_US As Boolean
    Public Property GotAllSecList As Boolean
    ''' <summary>
    ''' Credentials are held as plain strings that default to empty, and nothing here checks them.
    ''' </summary>
    Public Property UserName As String = ""
    Public Property PassWord As String = ""
    Public Property ReLogInSystem As Boolean = False
    ''' <summary>
    ''' Each InLogging and LoggedIn pair is two independent Booleans, so nothing stops both from
    ''' being True or both False at once.
    ''' </summary>
    Public Property InLogging_DC As Boolean
    Public Property LoggedIn_DC As Boolean
    Public Property InLogging_RT_US As Boolean
    Public Property LoggedIn_RT_US As Boolean
    Public Property InLogging_HS_US As Boolean
    Public Property LoggedIn_HS_US As Boolean
    Public Property InLogging_FD_US As Boolean
    Public Property LoggedIn_FD_US As Boolean

    Public Property InLogging_RT_CA As Boolean
    Public Property LoggedIn_RT_CA As Boolean
    Public Property InLogging_HS_CA As Boolean
    Public Property LoggedIn_HS_CA As Boolean
    Public Property InLogging_FD_CA As Boolean
    Public Property LoggedIn_FD_CA As Boolean

    Public Property InLogging_News As Boolean
    Public Property LoggedIn_News As Boolean
    Public Property SWUserName As String = ""
    Public Property SWPassWord As String = ""
    Public Property CAInsiderUserName As String = ""
    Public Property CAInsiderPassword As String = ""
    Public Property User_Host As String = ""
    Public Property UserLevel As String = ""

    Public Property FormDetailNum As Integer = 2
    Public Property ChartIndexNum As Integer = 4
    Public Property ChartMultiNum As Integer = 9
    Public Property ChartMultiUpdatable As Boolean
    Public Property ShowCompanyLogo As Boolean
    Public Property ChartIndexLayout As String = "H"
    ''' <summary>
    ''' Permission and display switches are typed String and start as "F" rather than Boolean. Any
    ''' test must compare exact text, so a differently cased or different letter would not match.
    ''' </summary>
    Public Property CanModifySInfo As String = "F"
    Public Property CanAutoTrade As String = "F"
    Public Property CanNewsKeyWord As String = "F"
    Public Property CanShowAccount As String = "F"
    Public Property WatchListRealTime As String = "F"
    Public Property CanVolAlert As String = "F"
    Public Property CanMyAlert As String = "F"
    ''' <summary>
    ''' No range check is applied, so zero or a negative limit is stored as given.
    ''' </summary>
    Public Property MaxMyAlertNum As Integer = 20
    Public Property CanPreMktVol As String = "F"
    Public Property CanSTG_Chart As String = "F"
    Public Property CanTrendAlert_CA As String = "F"
    Public Property CanTrendAlert_US As String = "F"
    Public Property CanAvg50Alert_CA As String = "F"
    Public Property CanAvg50Alert_US As String = "F"
    Public Property CanMultiChart As String = "F"
    ''' <summary>
    ''' Like MaxMyAlertNum, this cap is a plain default of 1300 that callers may overwrite with any
    ''' Integer.
    ''' </summary>
    Public Property MaxNewsNum As Integer = 1300
    Public Property LastNewsId_CA As String = ""
    Public Property LastNewsId_US As String = ""
    Public Property DnLoadSecList As Boolean
    Public Property ShowAlert_User As String = "F"
    Public Property ShowAlertPatternList As String = "F"
    Public Property ShowAlert_Volume As String = "F"
    Public Property ShowAlert_PVolume As String = "F"
    Public Property AlertSound_Enable As String = "F"
    Public Property AlertSoundInterval As Single = 8
    Public Property ShowAlert_Volume_CA As String = "F"
    Public Property ShowAlert_Volume_US As String = "F"
    Public Property ShowAlertPattern_CA As String = "F"
    Public Property ShowAlertPattern_US As String = "F"
    Public Property SW_DPName As String = ""
    ''' <summary>
    ''' DP has no initializer and starts as Nothing, so it must be assigned before any member of it
    ''' is used.
    ''' </summary>
    Public Property DP As DataProviderClass
    Public Property ShareData_IB As Boolean
    Public Property IBLoggedIn As Boolean

    ''' <summary>
    ''' ClockStr and ClockStr_Old are separate strings, and ClockMissed is a bare counter, so any
    ''' comparison between them happens outside this class.
    ''' </summary>
    Public Property ClockStr As String = ""
    Public Property ClockStr_Old As String = ""
    Public Property ClockMissed As Integer
    Public Property LinkedTimes_DC As Integer = 0
    Public Property LinkedTimes_HS_CA As Integer = 0

    Public Property FrmsReady As Boolean
    Public Property AutoShutDown As Boolean
    Public Property ShutDownComputer As Boolean
    ''' <summary>
    ''' The shutdown time is kept as text in hour:minute:second form and is never parsed here, so
    ''' malformed text is not caught at assignment.
    ''' </summary>
    Public Property ShutDownTime As String = "20:00:00"
    Public Property ShutDownOnWeekend As Boolean
    Public Property LastAppStartDate As String = ""
    ''' <summary>
    ''' Per-event counters are Integer while running totals are Long. Under default VB checked
    ''' arithmetic, incrementing an Integer past its maximum throws OverflowException.
    ''' </summary>
    Public Property HeartBeatTick As Long
    Public Property HeartBeatMissed As Integer
    Public Property HeartBeatMissedTotal As Long
    Public Property DisConnectTimes As Integer
    Public Property HeartBeatTick_HS_CA As Long
    Public Property HeartBeatMissed_HS_CA As Integer
    Public Property HeartBeatMissedTotal_HS_CA As Long
    Public Property DisConnectTimes_HS_CA As Integer

    Public Property ShowSedarInNews As Boolean
    Public Property ShowNewsGetTime As Boolean
    ''' <summary>
    ''' Unlike most Booleans here, ShowNewsSecDetail, UseAutoIP and both ShowTopList flags default
    ''' to True.
    ''' </summary>
    Public Property ShowNewsSecDetail As Boolean = True
    Public Property MaxSTGEachChart As Integer = 4

    Public Property UseAutoIP As Boolean = True
    Public Property PlayStartUpMusic As Boolean = False

    Public Property ShowTopList_CA As Boolean = True
    Public Property ShowTopList_US As Boolean = True
    Public Property HotLabelMinWidth As Integer = 55
    Public Property HotSectorPctGainFirst As Boolean = False
End Class
