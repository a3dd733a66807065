Imports System.Net.Mail
Imports System.Net.Security
Public Module EmailAlert
    ''' <summary>
    ''' One MailMessage and one SmtpClient are shared by every send. LoadEmailSetting and
    ''' SaveEmailSetting set From and To, and SendEmailAlert sets the subject, body and server.
    ''' </summary>
    Public MyEmail As New MailMessage()
    Public SmtpServer As New SmtpClient()

    ''' <summary>
    ''' These stay empty until settings are loaded or saved, and SendEmailAlert does nothing while
    ''' From or To is empty.
    ''' </summary>
    Public Email_From As String = "", Email_To As String = "", Email_Pswd As String = ""
    ''' <summary>
    ''' Subjects that were sent or are being sent, kept for the life of the process. A subject goes
    ''' out at most once per run unless its send fails.
    ''' </summary>
    Public EmailSentList As New List(Of String)()

    Public Sub LoadEmailSetting()
        Dim mystring As String = ""
        If IO.File.Exists(DataDir_C & "\Setting\EmailSetting.txt") Then
            Using SR As New System.IO.StreamReader(DataDir_C & "\Setting\EmailSetting.txt")
                mystring = SR.ReadToEnd().Trim()
                mystring = Decrypt(mystring, "<ENCRYPTION_KEY>")    'decrypted string
            End Using
            ' The decrypted text holds three lines in the order written by SaveEmailSetting:
            ' sender, password, recipient.
            Dim sAll() As String = Split(mystring, vbNewLine)
            ' With fewer than three lines, the earlier values and the form stay unchanged.
            If sAll.Length < 3 Then Return
            Email_From = sAll(0)
            Email_Pswd = sAll(1)
            Email_To = sAll(2)
            With MyEmail
                .From = New MailAddress(Email_From)
                .To.Clear()
                .To.Add(Email_To)
            End With

            With MainForm_ATM
                ' The built-in sender appears on the form as the choice "ElleTo" with an empty
                ' password box. SaveEmailSetting maps that choice back to the built-in address and
                ' password.
                If Email_From = "alert.sender@mail.example" Then
                    .Cmb_EmailFrom.Text = "ElleTo"
                    .Txt_EmailPswd.Text = ""
                Else
                    .Cmb_EmailFrom.Text = Email_From
                    .Txt_EmailPswd.Text = Email_Pswd
                End If
                .Txt_EmailTo.Text = Email_To
            End With
        End If
    End Sub
    Public Sub SaveEmailSetting()
        Dim mystring As String = ""

        With MainForm_ATM
            If .Cmb_EmailFrom.Text = "ElleTo" Then
                Email_From = "alert.sender@mail.example"
                Email_Pswd = "<SMTP_APP_PASSWORD>"
            Else
                Email_From = .Cmb_EmailFrom.Text.Trim()
                Email_Pswd = .Txt_EmailPswd.Text.Trim()
            End If

            Email_To = .Txt_EmailTo.Text.Trim()
        End With

        With MyEmail
            ' MailAddress throws on an empty or malformed address. That happens before the file is
            ' written, so a bad entry is never saved.
            .From = New MailAddress(Email_From)
            .To.Clear()
            .To.Add(Email_To)
        End With

        ' Fields are joined with vbNewLine to match the Split in LoadEmailSetting. A value
        ' containing a newline would shift the fields when they are read back.
        mystring = Email_From & vbNewLine & Email_Pswd & vbNewLine & Email_To
        mystring = Encrypt(mystring, "<ENCRYPTION_KEY>") ' encrypted string

        'save data
        Using SW As New System.IO.StreamWriter(DataDir_C & "\Setting\EmailSetting.txt", False)
            SW.WriteLine(mystring)
            SW.Flush()
        End Using
    End Sub

    Public Sub SendEmailAlert(ByRef Email_Subject As String, ByRef Email_Body As String, ByRef IsBodyHtml As Boolean)
        If Email_From.Length = 0 OrElse Email_To.Length = 0 Then Return
        If EmailSentList.Contains(Email_Subject) Then Return
        EmailSentList.Add(Email_Subject)        'avoid send several emails for same subject

        Try
            Dim sEmail() As String = Split(Email_From, "@")
            If sEmail.Length <= 1 Then
                MsgBox("Invalid email!")
                ' Removing the subject on each early exit or failure lets a later call with the
                ' same subject try again.
                EmailSentList.Remove(Email_Subject)
                Return
            End If

            With MyEmail
                .Subject = Email_Subject
                .IsBodyHtml = IsBodyHtml
                .Body = Email_Body
            End With

            With SmtpServer
                .UseDefaultCredentials = False
                .Credentials = New System.Net.NetworkCredential(Email_From, Email_Pswd)
                If sEmail(1).ToLower() = "hotmail.com" Then
                    .Port = 587
                    .EnableSsl = True
                    .Host = "smtp-mail.outlook.com"
                ElseIf sEmail(1).ToLower() = "gmail.com" Then
                    .Port = 587
                    .EnableSsl = True
                    .Host = "smtp.gmail.com"
                Else
                    MsgBox("Email not supported! Please use Gmail or Hotmail!")
                    EmailSentList.Remove(Email_Subject)
                    Return
                End If
            End With

            ' Send blocks the caller until the server answers or the client times out.
            SmtpServer.Send(MyEmail)

        Catch ex As Exception
            EmailSentList.Remove(Email_Subject)
            iiii = 1
        End Try

    End Sub

End Module
