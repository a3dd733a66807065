''' <summary>
''' The IB form: Ctrl_Broker shows and hides it once so that its window exists; Broker_IB's wrapper
''' hands Trader Workstation's callbacks to the user-interface thread through that window.
''' </summary>
Public Class Frm_IB
    Inherits System.Windows.Forms.Form
End Class
