''' <summary>
''' Fills the main form's map key and location text boxes from AtomSettings.PropertyMapSettings,
''' whose two values default to empty strings.
''' </summary>
Module Settings_PropertyMap

    Public Sub LoadPropertyMapSettings()
        With MainForm_ATM
            .Txt_MapApiKey.Text = AtomSettings.PropertyMapSettings.MapApiKey
            .Txt_PropertyMapLocation.Text = AtomSettings.PropertyMapSettings.MapLocation
        End With
    End Sub


    Public Class Class_PropertyMapSetting
        Public Property MapApiKey As String = ""
        Public Property MapLocation As String = ""
    End Class

End Module
