' Copies the broker IP and port from AtomSettings into the C_IB text boxes on load; on save it
' trims them back into AtomSettings and then persists every section.
#Region "Imports"
Imports System.Configuration
Imports Newtonsoft.Json
Imports Newtonsoft.Json.Linq

#End Region


Friend Module Settings_Broker

#Region "Define"

    Public Class Class_BrokerSetting
        Public Property IP_IB As String = ""
        Public Property Port_IB As Integer = 7496
    End Class

#End Region

    Public Sub LoadBrokerSettings()

        C_IB.Txt_IP_TWS.Text = AtomSettings.BrokerSettings.IP_IB
        C_IB.Txt_Port_TWS.Text = AtomSettings.BrokerSettings.Port_IB.ToString

    End Sub
    Public Sub SaveBrokerSettings()

        AtomSettings.BrokerSettings.IP_IB = C_IB.Txt_IP_TWS.Text.Trim
        ' CInt throws on empty or non-numeric port text, so nothing is saved in that case.
        AtomSettings.BrokerSettings.Port_IB = CInt(C_IB.Txt_Port_TWS.Text.Trim)

        SaveUserSettings() ' save all setting 
    End Sub


End Module
