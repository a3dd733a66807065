Partial Class FrmMain
    Inherits System.Windows.Forms.Form

    Public WithEvents Ctrl_NB As Ctrl_Broker
    Public WithEvents Ctrl_DJ As Ctrl_Broker
    Public WithEvents Ctrl_QT As Ctrl_Broker
    Public WithEvents Ctrl_CI As Ctrl_Broker
    Public WithEvents Ctrl_TDCA As Ctrl_Broker
    Public WithEvents Ctrl_TDUS As Ctrl_Broker
End Class
