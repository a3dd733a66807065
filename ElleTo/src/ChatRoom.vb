''' <summary>
''' The chat panel (FrmMain's Chat button, Frm_Chat when it is a separate window). Messages come in
''' as "Chat|account~^^~text" (DataCommWithServer_DC.ProcessChatMsg).
''' </summary>
Module ChatRoom
    Public Panel_Chat As New Ctrl_Chat
End Module
