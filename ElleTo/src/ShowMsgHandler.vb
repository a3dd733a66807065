''' <summary>
''' Shows error and alert messages in the alert message window (Dlg_AlertMsg) without waiting for
''' the user, so callers on socket threads go on at once.
''' </summary>
Module ShowMsgHandler
    Public Sub ShowErrorMsg(ByVal Msg As String)
        ShowMsg("Error: " & Msg)
    End Sub

    Public Sub ShowAlertMsg(ByVal Msg As String)
        ShowMsg(Msg)
    End Sub

    ''' <summary>
    ''' The window belongs to the main form's thread. Before the main form exists a message box
    ''' is shown instead.
    ''' </summary>
    Private Sub ShowMsg(ByVal Msg As String)
        If MainForm_ATM IsNot Nothing AndAlso MainForm_ATM.IsHandleCreated Then
            MainForm_ATM.BeginInvoke(New EventHandler(AddressOf AlertAndScan.UI_PopUpAlert), Msg)
        Else
            MessageBox.Show(Msg)
        End If
    End Sub
End Module
