Partial Public Class Ctrl_TopList
    Inherits System.Windows.Forms.UserControl

End Class
