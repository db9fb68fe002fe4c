Imports System.ComponentModel
Imports System.Net
Imports System.Net.Mail
Imports System.Threading

Namespace DradeTor
''' <summary>
''' Sends the notification, report and test mails. AddMailToBuffer queues a body and returns at
''' once; a background task sends the queue one mail at a time through the shared
''' EventTextMapper.Smtp_Server (an SmtpClient takes one send at a time), with the sender, server
''' and recipients of MasterPanel1.Settings.NotifySettings read when each mail goes out.
''' SendCompleted follows each mail, with the error if it failed, raised on the thread that queued
''' the mail when that thread has a synchronization context (the UI thread).
''' </summary>
Public Class EmailSender

    Public Event SendCompleted(sender As Object, e As AsyncCompletedEventArgs)

    Private Structure BufferedMail
        Public Body As String
        Public Context As SynchronizationContext
    End Structure

    Private ReadOnly _mailBuffer As New Queue(Of BufferedMail)
    Private _sending As Boolean

    ''' <summary>
    ''' Queues one mail with this body and starts the sender if it is idle.
    ''' </summary>
    Public Sub AddMailToBuffer(ByVal body As String)
        SyncLock _mailBuffer
            _mailBuffer.Enqueue(New BufferedMail With {.Body = body, .Context = SynchronizationContext.Current})
            If _sending Then Return
            _sending = True
        End SyncLock
        Task.Factory.StartNew(AddressOf SendBufferedMails)
    End Sub

    Private Sub SendBufferedMails()
        Do
            Dim mail As BufferedMail
            SyncLock _mailBuffer
                If _mailBuffer.Count = 0 Then
                    _sending = False
                    Return
                End If
                mail = _mailBuffer.Dequeue()
            End SyncLock

            Dim sendError As Exception = Nothing
            Try
                Using message As MailMessage = CreateMessage(mail.Body)
                    Dim client As SmtpClient = EventTextMapper.Smtp_Server
                    ConfigureClient(client)
                    client.Send(message)
                End Using
            Catch ex As Exception
                ' Bad settings (no sender, no recipient, bad address) and server errors end up
                ' here: the mail is dropped and the error reported.
                sendError = ex
            End Try

            ReportCompleted(mail.Context, New AsyncCompletedEventArgs(sendError, False, Nothing))
        Loop
    End Sub

    Private Function CreateMessage(ByVal body As String) As MailMessage
        Dim settings As NotificationSettings = EventTextMapper.MasterPanel1.Settings.NotifySettings
        Dim message As New MailMessage()
        Try
            message.From = New MailAddress(settings.SenderMail)
            For Each recipient As String In settings.RecipientEmails
                If Not String.IsNullOrWhiteSpace(recipient) Then message.To.Add(recipient.Trim())
            Next
            message.Subject = GenDef._EmailNotificationSubject
            message.Body = body
        Catch
            message.Dispose()
            Throw
        End Try
        Return message
    End Function

    Private Sub ConfigureClient(ByVal client As SmtpClient)
        Dim settings As NotificationSettings = EventTextMapper.MasterPanel1.Settings.NotifySettings
        client.Host = settings.MailServer_Host
        client.Port = settings.Mailserver_Port
        client.DeliveryMethod = SmtpDeliveryMethod.Network
        ' The submission ports ask for an encrypted session (STARTTLS); other ports are used as
        ' they are.
        client.EnableSsl = (settings.Mailserver_Port = 587 OrElse settings.Mailserver_Port = 465)
        client.UseDefaultCredentials = False
        If String.IsNullOrEmpty(settings.SenderPass) Then
            client.Credentials = Nothing
        Else
            client.Credentials = New NetworkCredential(settings.SenderMail, settings.SenderPass)
        End If
    End Sub

    Private Sub ReportCompleted(ByVal context As SynchronizationContext, ByVal e As AsyncCompletedEventArgs)
        If context Is Nothing Then
            RaiseEvent SendCompleted(Me, e)
        Else
            context.Post(Sub(state) RaiseEvent SendCompleted(Me, e), Nothing)
        End If
    End Sub

End Class
End Namespace
