Option Strict Off
Option Explicit On
''' <summary>
''' Sends a file by mail through the SMTP server and sender address set in the program's
''' configuration file (system.net/mailSettings/smtp).
''' </summary>
Public Class autoMailer

    ''' <summary>
    ''' Mails sAttachment to sTo with sSubject and sBody. Returns True when the server took the
    ''' message, False when it could not be sent.
    ''' </summary>
    Public Function beginMail(ByVal sTo As String, ByVal sSubject As String, ByVal sAttachment As String, ByVal sBody As String) As Boolean

        Try
            ' The attachment is disposed with the message, so that its file is released for the next mail.
            Using objMessage As New System.Net.Mail.MailMessage(), objAttachment As New System.Net.Mail.Attachment(sAttachment)
                objMessage.To.Add(sTo)
                objMessage.Subject = sSubject
                objMessage.Body = sBody
                objMessage.Attachments.Add(objAttachment)
                Dim objClient As New System.Net.Mail.SmtpClient()
                objClient.Send(objMessage)
            End Using
            Return True
        Catch exMail As Exception
            Return False
        End Try

    End Function

End Class
