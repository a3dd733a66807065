Public Class Ctrl_Chat

    Public Property SeparateWindow As Boolean

    Private Sub Btn_ChatSend_Click(sender As Object, e As EventArgs) Handles Btn_ChatSend.Click

        SendChatMsg()

    End Sub

    Private Sub ListBoxChat_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ListBoxChat.SelectedIndexChanged

    End Sub

    Private Sub BtnChangeParentWindow_Chat_Click(sender As Object, e As EventArgs) Handles Btn_ChangeParentWindow.Click

        ' Tag and image are kept in step with the host the control currently sits in.
        If SeparateWindow = False Then

            SeparateWindow = True
            Btn_ChangeParentWindow.Tag = "M"
            Btn_ChangeParentWindow.BackgroundImage = Img_Pin

            Me.Parent = Frm_Chat
            Me.Dock = DockStyle.Fill
            Me.BringToFront()
            Frm_Chat.Show()


        Else

            SeparateWindow = False
            Btn_ChangeParentWindow.Tag = "S"
            Btn_ChangeParentWindow.BackgroundImage = Img_UnPin

            Frm_Chat.Visible = False
            Me.Parent = MainForm_ATM.Panel_Main
            Me.Dock = DockStyle.Fill
            Me.BringToFront()

        End If


    End Sub

    Private Sub Ctrl_Chat_Load(sender As Object, e As EventArgs) Handles MyBase.Load


    End Sub

    Private Sub SendChatMsg()

        Dim MsgToUser As String
        Dim MsgToOp As String = ""

        MsgToUser = Txt_ChatSend.Text.Trim()
        ' The box is emptied before the length check, so whitespace-only input is discarded
        ' without sending.
        Txt_ChatSend.Text = ""

        If MsgToUser.Length > 0 Then

            ' The list shows the text as typed; with MsgToOp empty, "hi" goes out as "~~^~^~~hi".
            ListBoxChat.Items.Add(User.UserName & ": " & MsgToUser)
            MsgToUser = MsgToOp & "~~^~^~~" & MsgToUser

            DataCommWithServer_DC.SendRTMsgToServer_DC("Chat|" & MsgToUser)

        End If

    End Sub


    Private Sub Txt_ChatSend_KeyPress(sender As Object, e As KeyPressEventArgs) Handles Txt_ChatSend.KeyPress

        If e.KeyChar = ChrW(13) Then

            SendChatMsg()

        End If


    End Sub

    Private Sub Btn_ClearMsgHistory_Click(sender As Object, e As EventArgs) Handles Btn_ClearMsgHistory.Click

        ' Only the local list is cleared; nothing is sent to the server.
        ListBoxChat.Items.Clear()

    End Sub

    Private Sub ListBoxChat_DrawItem(sender As Object, e As DrawItemEventArgs) Handles ListBoxChat.DrawItem

        ' DrawItem can fire with Index -1 while the list is empty, so nothing is drawn then.
        If e.Index >= 0 Then

            Dim MsgUser As String = ListBoxChat.Items(e.Index).ToString()
            Dim MyBrush As Color
            Dim MyDrawString As New StringFormat()

            ' Items starting with "Atom:" get yellow, left-aligned; every other item gets pink,
            ' right-aligned.
            If Strings.Left(MsgUser, 5) = "Atom:" Then

                MyBrush = Color.Yellow
                MyDrawString.Alignment = StringAlignment.Near

            Else

                MyBrush = Color.Pink
                MyDrawString.Alignment = StringAlignment.Far

            End If

            Using BackBrush As New SolidBrush(MyBrush), ForeBrush As New SolidBrush(e.ForeColor)
                e.Graphics.FillRectangle(BackBrush, e.Bounds)
                e.Graphics.DrawString(MsgUser, e.Font, ForeBrush, e.Bounds, MyDrawString)
            End Using
            MyDrawString.Dispose()
            e.DrawFocusRectangle()

        End If


    End Sub
End Class
