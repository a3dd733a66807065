''' <summary>
''' Holds module-level state shared across the program: a color flag, previous volumes for three
''' symbols, and an RGB label color starting at 200, 220, 200.
''' </summary>
Module L1MsgIndicator
    Public Color_Increase As Boolean
    Public OldVolume_QQQ As Long
    Public OldVolume_SPY As Long
    Public OldVolume_TD As Long

    Public Color_LblL1Indicator_R As Integer = 200
    Public Color_lblL1Indicator_G As Integer = 220
    Public Color_lblL1Indicator_B As Integer = 200
End Module
