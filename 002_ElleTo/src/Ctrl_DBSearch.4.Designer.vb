Partial Class Ctrl_DBSearch
    Inherits System.Windows.Forms.UserControl

End Class
