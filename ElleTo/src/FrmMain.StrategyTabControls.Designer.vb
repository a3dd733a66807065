Partial Class FrmMain
    Inherits System.Windows.Forms.Form

    Friend WithEvents TabPage_Strategy As TabPage

End Class
