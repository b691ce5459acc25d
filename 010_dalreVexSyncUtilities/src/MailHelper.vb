Imports System.Net
Imports System.Net.Mail

Public Class MailHelper
    ''' <summary>
    ''' Sends the notification by SMTP to the server it names. Recipients may be separated by
    ''' commas or semicolons. AttachFiles attaches the job's target files, AttachSubmissionFiles
    ''' those of the current submission. Failures are thrown to the caller.
    ''' </summary>
    Public Shared Sub SendSMTPEmail(ByVal Message As SendNotificationMessage)
        Using Mail As New MailMessage()
            Mail.From = New MailAddress(Message.Sender)
            For Each Recipient In Message.Recipient.Split(New Char() {","c, ";"c}, StringSplitOptions.RemoveEmptyEntries)
                Mail.To.Add(Recipient.Trim)
            Next
            Mail.Subject = Message.Title
            Mail.Body = Message.Message
            If Message.Result IsNot Nothing Then
                If Message.AttachFiles Then
                    For Each File In Message.Result.TargetFileList
                        If IO.File.Exists(File) Then Mail.Attachments.Add(New Attachment(File))
                    Next
                End If
                If Message.AttachSubmissionFiles Then
                    For Each File In Message.Result.SubmissionTargetFileList
                        If IO.File.Exists(File) Then Mail.Attachments.Add(New Attachment(File))
                    Next
                End If
            End If
            Dim Port As Integer
            If Not Integer.TryParse(Message.Port, Port) Then Port = 25
            Using Client As New SmtpClient(Message.Server, Port)
                Client.EnableSsl = Message.SSL
                If Message.Username <> "" Then Client.Credentials = New NetworkCredential(Message.Username, Message.Password)
                Client.Send(Mail)
            End Using
        End Using
    End Sub
End Class
