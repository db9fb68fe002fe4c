Imports System.ComponentModel
Imports System.Net
Imports System.Net.Mail

Namespace DradeTor
''' <summary>
''' Sends the notification, report and test mails. AddMailToBuffer queues a body; the queue is sent
''' one mail at a time through the shared EventTextMapper.Smtp_Server (an SmtpClient takes one send
''' at a time), with the sender, server and recipients of MasterPanel1.Settings.NotifySettings read
''' when each mail goes out. SendCompleted is raised after each mail, on the thread that started
''' the send, with the error if the send failed.
''' </summary>
Public Class EmailSender

    Public Event SendCompleted(sender As Object, e As AsyncCompletedEventArgs)

    Private ReadOnly _mailBuffer As New Queue(Of String)
    Private _sending As Boolean
    Private _handlerAttached As Boolean

    ''' <summary>
    ''' Queues one mail with this body and starts sending if nothing is being sent.
    ''' </summary>
    Public Sub AddMailToBuffer(ByVal body As String)
        SyncLock _mailBuffer
            _mailBuffer.Enqueue(body)
        End SyncLock
        SendNextMail()
    End Sub

    Private Sub SendNextMail()
        Dim body As String
        SyncLock _mailBuffer
            If _sending OrElse _mailBuffer.Count = 0 Then Return
            body = _mailBuffer.Dequeue()
            _sending = True
        End SyncLock

        Dim message As MailMessage = Nothing
        Try
            message = CreateMessage(body)
            Dim client As SmtpClient = EventTextMapper.Smtp_Server
            ConfigureClient(client)
            If Not _handlerAttached Then
                AddHandler client.SendCompleted, AddressOf Smtp_SendCompleted
                _handlerAttached = True
            End If
            ' The message goes as the user state, so it can be disposed when the send ends.
            client.SendAsync(message, message)
        Catch ex As Exception
            ' Bad settings (no sender, no recipient, bad address) fail here: the mail is dropped
            ' and reported like a failed send.
            If message IsNot Nothing Then message.Dispose()
            FinishMail(New AsyncCompletedEventArgs(ex, False, Nothing))
        End Try
    End Sub

    Private Function CreateMessage(ByVal body As String) As MailMessage
        Dim settings As NotificationSettings = EventTextMapper.MasterPanel1.Settings.NotifySettings
        Dim message As New MailMessage()
        message.From = New MailAddress(settings.SenderMail)
        For Each recipient As String In settings.RecipientEmails
            If Not String.IsNullOrWhiteSpace(recipient) Then message.To.Add(recipient.Trim())
        Next
        message.Subject = GenDef._EmailNotificationSubject
        message.Body = body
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
        If String.IsNullOrEmpty(settings.SenderPass) Then
            client.UseDefaultCredentials = False
            client.Credentials = Nothing
        Else
            client.UseDefaultCredentials = False
            client.Credentials = New NetworkCredential(settings.SenderMail, settings.SenderPass)
        End If
    End Sub

    Private Sub Smtp_SendCompleted(sender As Object, e As AsyncCompletedEventArgs)
        Dim message As MailMessage = TryCast(e.UserState, MailMessage)
        If message IsNot Nothing Then message.Dispose()
        FinishMail(e)
    End Sub

    Private Sub FinishMail(ByVal e As AsyncCompletedEventArgs)
        SyncLock _mailBuffer
            _sending = False
        End SyncLock
        RaiseEvent SendCompleted(Me, e)
        SendNextMail()
    End Sub

End Class
End Namespace
