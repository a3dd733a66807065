''' <summary>
''' Shows tooltip text in a label, resizing the form to match the label each time the text is set,
''' and hides the form on load.
''' </summary>
Public Class Frm_ToolTip
    Private m_ToolTipText As String
    Public Property ToolTipText As String
        Get
            Return m_ToolTipText
        End Get
        Set(value As String)
            m_ToolTipText = value
            Label_ToolTip.Text = m_ToolTipText
            Me.Size = Label_ToolTip.Size
        End Set
    End Property

    Private Sub Frm_ToolTip_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.Visible = False
    End Sub
End Class
