' My.Settings: the program's own settings. The broker web sites', the news site's and the update site's
' addresses (scheme and host, no trailing slash) default to the real sites; a run on this machine sets them
' to the stand-ins (stubs/BrokerSites, stubs/DataServer) in ElleTo.exe.config's applicationSettings
' section (start.sh does) or through My.Settings.
Namespace My

    Partial Friend NotInheritable Class MySettings
        Inherits Global.System.Configuration.ApplicationSettingsBase

        Private Shared defaultInstance As MySettings = CType(Global.System.Configuration.ApplicationSettingsBase.Synchronized(New MySettings()), MySettings)

        Public Shared ReadOnly Property [Default]() As MySettings
            Get
                Return defaultInstance
            End Get
        End Property

        <Global.System.Configuration.ApplicationScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("https://client.bnc.ca")>
        Public Property BrokerSite_NB() As String
            Get
                Return CType(Me("BrokerSite_NB"), String)
            End Get
            Set
                Me("BrokerSite_NB") = Value
            End Set
        End Property

        <Global.System.Configuration.ApplicationScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("https://iiroc.investments.apis.bnc.ca")>
        Public Property BrokerSite_NB_Api() As String
            Get
                Return CType(Me("BrokerSite_NB_Api"), String)
            End Get
            Set
                Me("BrokerSite_NB_Api") = Value
            End Set
        End Property

        <Global.System.Configuration.ApplicationScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("https://login.questrade.com")>
        Public Property BrokerSite_QT() As String
            Get
                Return CType(Me("BrokerSite_QT"), String)
            End Get
            Set
                Me("BrokerSite_QT") = Value
            End Set
        End Property

        <Global.System.Configuration.ApplicationScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("https://myportal.questrade.com")>
        Public Property BrokerSite_QT_Portal() As String
            Get
                Return CType(Me("BrokerSite_QT_Portal"), String)
            End Get
            Set
                Me("BrokerSite_QT_Portal") = Value
            End Set
        End Property

        <Global.System.Configuration.ApplicationScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("https://www.disnat.com")>
        Public Property BrokerSite_DJ() As String
            Get
                Return CType(Me("BrokerSite_DJ"), String)
            End Get
            Set
                Me("BrokerSite_DJ") = Value
            End Set
        End Property

        <Global.System.Configuration.ApplicationScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("https://tmw.secure.vmd.ca")>
        Public Property BrokerSite_DJ_Secure() As String
            Get
                Return CType(Me("BrokerSite_DJ_Secure"), String)
            End Get
            Set
                Me("BrokerSite_DJ_Secure") = Value
            End Set
        End Property

        <Global.System.Configuration.ApplicationScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("https://www.tdameritrade.com")>
        Public Property BrokerSite_TDUS() As String
            Get
                Return CType(Me("BrokerSite_TDUS"), String)
            End Get
            Set
                Me("BrokerSite_TDUS") = Value
            End Set
        End Property

        <Global.System.Configuration.ApplicationScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("https://webbroker.td.com")>
        Public Property BrokerSite_TDCA() As String
            Get
                Return CType(Me("BrokerSite_TDCA"), String)
            End Get
            Set
                Me("BrokerSite_TDCA") = Value
            End Set
        End Property

        <Global.System.Configuration.ApplicationScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("https://dashboard.virtualbrokers.com")>
        Public Property BrokerSite_CI() As String
            Get
                Return CType(Me("BrokerSite_CI"), String)
            End Get
            Set
                Me("BrokerSite_CI") = Value
            End Set
        End Property

        <Global.System.Configuration.ApplicationScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("https://www.stockwatch.com")>
        Public Property NewsSite_SW() As String
            Get
                Return CType(Me("NewsSite_SW"), String)
            End Get
            Set
                Me("NewsSite_SW") = Value
            End Set
        End Property

        <Global.System.Configuration.ApplicationScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("https://download.updates.example")>
        Public Property UpdateSite() As String
            Get
                Return CType(Me("UpdateSite"), String)
            End Get
            Set
                Me("UpdateSite") = Value
            End Set
        End Property
    End Class

    <Global.Microsoft.VisualBasic.HideModuleNameAttribute()>
    Friend Module MySettingsProperty
        <Global.System.ComponentModel.Design.HelpKeywordAttribute("My.Settings")>
        Friend ReadOnly Property Settings() As Global.ElleTo.My.MySettings
            Get
                Return Global.ElleTo.My.MySettings.Default
            End Get
        End Property
    End Module
End Namespace
