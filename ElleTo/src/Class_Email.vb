' Sends one email over SMTP. SendEmail splits the sender address at @, fills the instance's
' MailMessage, picks a host with port 587 and SSL for the two supported domains, then sends.
' Recipients are cleared first because the message object is reused between calls.
Imports System.Net.Mail

Public Class Class_Email
    Public Property SmtpServer As SmtpClient = New SmtpClient()
    Public Property E_mail As MailMessage = New MailMessage()

    Sub SendEmail(ByRef Email_From As String, ByRef Email_Pswd As String, ByRef Email_To As String, Email_Subject As String, ByRef Email_Body As String, IsBodyHtml As Boolean)

        Dim Tmp As String() = [Split](Email_From, "@")

        If Tmp.Length <= 1 Then
            MsgBox("Invalid email!")
            Exit Sub
        End If

        ' The message is filled before the domain check, so an unsupported domain still leaves it
        ' changed.
        With E_mail
            .From = New MailAddress(Email_From)
            .To.Clear()
            .To.Add(Email_To)
            .Subject = Email_Subject
            .IsBodyHtml = IsBodyHtml
            .Body = Email_Body
        End With

        With SmtpServer
            .UseDefaultCredentials = False
            .Credentials = New Net.NetworkCredential(Email_From, Email_Pswd)

            ' Compares the part after the first @ in lower case, so "Gmail.COM" matches.
            If Tmp(1).ToLower = "hotmail.com" Then
                .Port = 587
                .EnableSsl = True
                .Host = "smtp-mail.outlook.com"
            ElseIf Tmp(1).ToLower = "gmail.com" Then
                .Port = 587
                .EnableSsl = True
                .Host = "smtp.gmail.com"
            Else
                MsgBox("Email not supported! Please use Gmail or Hotmail!")
                Exit Sub
            End If
        End With

        SmtpServer.Send(E_mail)

    End Sub
End Class
