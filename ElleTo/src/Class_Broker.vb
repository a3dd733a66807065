''' <summary>
''' Holds the working state of one broker session as public, settable members: credentials, cookies,
''' endpoint addresses, the last raw HTTP response text for each request kind, status flags and
''' counters, order templates, expiry limits, account identifiers and tokens. The class has no
''' methods, so any reading, filling or ordering of these values is done by callers. String members
''' default to "" rather than Nothing, so callers can test them with an empty-string check.
''' </summary>
Public Class Class_Broker
    Public Property BrokerName As String = ""
    Public Property DataDir As String = ""
    Public Property UserName As String = ""
    Public Property Password As String = ""
    Public Property MyPhoneNum As String = "000-000-0000"
    ''' <summary>
    ''' The collection is created empty with each instance, while BKCookie and BKCookieContainer
    ''' below are plain fields, not properties, and stay Nothing until a caller assigns them.
    ''' </summary>
    Public Property CookieCollection As New System.Net.CookieCollection
    Public BKCookie As Net.Cookie
    Public BKCookieContainer As Net.CookieContainer
    Public Property CookieStr As String = ""
    ''' <summary>
    ''' The leading dot in the default follows the cookie convention of matching the domain and all
    ''' its subdomains.
    ''' </summary>
    Public Property Domain As String = ".ameritrade.com"
    Public Property Domain_1 As String = ".disnat.com"
    Public Property CookieFileName As String = ""
    Public Property MySaveCookie As String = ""

    Public Property Url_Login As String = ""
    Public Property Url_Holding As String = ""
    Public Property Url_OrderStatus As String = ""
    Public Property Url_Current As String = ""

    Public Property api_server As String = ""

    ''' <summary>
    ''' Each of these keeps the raw text of one kind of response, so a newer response of the same
    ''' kind replaces the older one.
    ''' </summary>
    Public Property HttpRspStr_Accounts As String = ""
    Public Property HttpRspStr_Holdings As String = ""
    Public Property HttpRspStr_OrderStatus As String = ""
    Public Property HttpRspStr_Order As String = ""
    Public Property HttpRspStr_Other As String = ""

    ''' <summary>
    ''' Booleans start False and Long counters start at 0.
    ''' </summary>
    Public Property IsLoggedIn As Boolean
    Public Property InLogging As Boolean

    Public Property InReLoggin As Boolean
    Public Property CheckingHolding As Boolean
    Public Property CheckingOrders As Boolean
    Public Property LoginTimes As Long
    Public Property LogOutTimes As Long
    Public Property WebRefreshTimes As Long
    Public Property HoldingCheckTimes As Long
    Public Property OrderStatusCheckTimes As Long
    Public Property Logout_Msg_Sent As Boolean

    Public Property Template_NewOrder_Validation As String = ""
    Public Property Template_NewOrder_SetOrder As String = ""
    Public Property FileName_Template_Validation As String = ""
    Public Property FileName_Template_SetNewOrder As String = ""

    ''' <summary>
    ''' A Date property left unset holds Date.MinValue, whereas the day limits default to 30.
    ''' </summary>
    Public Property MaxExpireDate_CA As Date
    Public Property MaxExpireDays_CA As Integer = 30
    Public Property MaxExpireDate_US As Date
    Public Property MaxExpireDays_US As Integer = 30
    ''' <summary>
    ''' The doubled quotes are Visual Basic's escape for a literal quote, so the stored text
    ''' contains single quote characters.
    ''' </summary>
    Public Property ExpireMsg As String = "<head><meta name=""Ajax-Response"" content=""redirect"" /><meta name=""Location"""

    Public Property AccountNum As String = ""
    Public Property cddomain As String = ""
    Public Property usergroup As String = ""
    Public Property accesslevel As String = ""
    Public Property acl As String = ""
    Public Property appid As String = ""
    Public Property accountActivityToken As String = ""
    Public Property accountIdentifier As String = ""
    Public Property TimeStamp As Long
    Public Property TargetNameStr As String = ""
    Public Property GotOrderStatus As Boolean
    Public Property GotHoldings As Boolean
    Public Property GotAccounts As Boolean
    Public Property NeedGetAccountInfo As Boolean
    Public Property BKHoldingFileName As String = ""
    Public Property BKOrdersFileName As String = ""

    ''' <summary>
    ''' All token and code values start empty, and none is generated or checked here.
    ''' </summary>
    Public Property Token As String = ""
    Public Property Token_Auth As String = ""
    Public Property Token_Refresh As String = ""
    Public Property Token_Session As String = ""
    Public Property Token_Device As String = ""
    Public Property Token_Question As String = ""
    Public Property Token_Transaction As String = ""
    Public Property XSFR_TOKEN As String = ""
    Public Property X_dtPC As String = ""
    Public Property TokenSession_ExpireAt As String = ""
    Public Property Code_Auth As String = ""
    Public Property Code_Sec As String = ""
    Public Property Code_State As String = ""
    Public Property Code_Verifier As String = ""
    Public Property Code_Challenge As String = ""
    Public Property ClientID As String = ""
    Public Property DeviceID As String = ""

End Class
