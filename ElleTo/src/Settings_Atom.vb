''' <summary>
''' Groups alert, broker, order and property-map settings plus two top-list flags in one shared
''' object; LoadUserSettings makes sure that object exists, then calls the four section loaders in
''' order.
''' </summary>
Friend Module Settings_Atom

#Region "Settings"
    Public Class Class_AtomSetting

        Public ALertSettings As New Settings_Alert.Class_AlertSetting()

        'Broker Settings 
        Public BrokerSettings As New Settings_Broker.Class_BrokerSetting()
        'Order Settings 
        Public OrderSettings As New Settings_Orders.Class_OrderSetting()
        'Property Map Settings 
        Public PropertyMapSettings As New Settings_PropertyMap.Class_PropertyMapSetting()

        Public Property ShowTopList_CA As Boolean = True
        Public Property ShowTopList_US As Boolean = True
    End Class
    Public AtomSettings As New Class_AtomSetting()

#End Region

#Region "  -------------------- Load All Settings -------------------- "
    Public Sub LoadUserSettings()
        ' A Nothing value is replaced by a fresh instance holding the defaults, so each loader
        ' below reads a real object.
        If (AtomSettings Is Nothing) Then AtomSettings = (New Settings_Atom.Class_AtomSetting())
        LoadAlertSettings()
        LoadBrokerSettings()
        LoadOrderSettings()
        LoadPropertyMapSettings()

    End Sub

#End Region


End Module
