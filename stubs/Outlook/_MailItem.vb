' Stand-in for Outlook's mail item (Microsoft.Office.Interop.Outlook._MailItem). Send hands the
' message to System.Net.Mail: the SMTP server and the sender (Outlook's account) are the
' system.net/mailSettings of the program's configuration file.
Imports System.Net.Configuration
Imports System.Net.Mail

Public Class _MailItem

    Public Property UnRead As Boolean
    Public Property [To] As String
    Public Property Subject As String
    Public Property Body As String
    Public Property HTMLBody As String
    Public Property ReadReceiptRequested As Boolean
    Public ReadOnly Property Attachments As New Attachments()

    Public Sub Send()
        Dim smtp = CType(System.Configuration.ConfigurationManager.GetSection("system.net/mailSettings/smtp"), SmtpSection)
        Using message As New MailMessage()
            message.From = New MailAddress(smtp.From)
            ' Outlook separates recipients with ";".
            message.To.Add(Me.To.Replace(";", ","))
            message.Subject = Subject
            If String.IsNullOrEmpty(HTMLBody) Then
                message.Body = Body
            Else
                message.Body = HTMLBody
                message.IsBodyHtml = True
            End If
            If ReadReceiptRequested Then
                message.Headers.Add("Disposition-Notification-To", smtp.From)
            End If
            For Each path As String In Attachments
                message.Attachments.Add(New Attachment(path))
            Next
            Using client As New SmtpClient()
                client.Send(message)
            End Using
        End Using
    End Sub

End Class
