Imports System.IO
Imports System.Net
Imports System.Net.Sockets
Imports System.Threading
Imports System.Windows.Forms
Imports App
Imports DradeTor

Public Class EmailTests

    ''' <summary>A mail server on loopback that accepts every mail and keeps the sender, recipients and text.</summary>
    Private NotInheritable Class MailCatcher
        Implements IDisposable
        Private ReadOnly listener As New TcpListener(IPAddress.Loopback, 0)
        Public ReadOnly Mails As New List(Of String)

        Public Sub New()
            listener.Start()
            Dim t As New Thread(AddressOf Serve) With {.IsBackground = True}
            t.Start()
        End Sub

        Public ReadOnly Property Port As Integer
            Get
                Return CType(listener.LocalEndpoint, IPEndPoint).Port
            End Get
        End Property

        Private Sub Serve()
            Try
                Do
                    Using client = listener.AcceptTcpClient(), stream = client.GetStream(),
                          reader As New StreamReader(stream), writer As New StreamWriter(stream) With {.AutoFlush = True, .NewLine = vbCrLf}
                        writer.WriteLine("220 ready")
                        Dim mail As String = "", line = reader.ReadLine()
                        Do While line IsNot Nothing AndAlso Not line.StartsWith("QUIT")
                            If line.StartsWith("DATA") Then
                                writer.WriteLine("354 go on")
                                line = reader.ReadLine()
                                Do Until line = "."
                                    mail &= line & vbLf
                                    line = reader.ReadLine()
                                Loop
                                SyncLock Mails
                                    Mails.Add(mail)
                                End SyncLock
                                mail = ""
                            ElseIf line.StartsWith("MAIL") OrElse line.StartsWith("RCPT") Then
                                mail &= line & vbLf
                            End If
                            writer.WriteLine("250 ok")
                            line = reader.ReadLine()
                        Loop
                        writer.WriteLine("221 bye")
                    End Using
                Loop
            Catch ex As Exception
            End Try
        End Sub

        Public Function WaitFor(count As Integer) As List(Of String)
            Dim deadline = Date.Now.AddSeconds(10)
            Do While Date.Now < deadline
                SyncLock Mails
                    If Mails.Count >= count Then Return Mails.ToList()
                End SyncLock
                Thread.Sleep(100)
            Loop
            Return Mails.ToList()
        End Function

        Public Sub Dispose() Implements IDisposable.Dispose
            listener.Stop()
        End Sub
    End Class

    ''' <summary>Runs the code with the mail settings given, and puts the former ones back.</summary>
    Private Shared Sub WithMailSettings(sender As String, port As Integer, recipients As String(), notify As Boolean, code As Action)
        Dim n = MainWindow.Run(Function() EventTextMapper.MasterPanel1.Settings.NotifySettings)
        Dim old = {n.SenderMail, n.SenderPass, n.MailServer_Host}
        Dim oldPort = n.Mailserver_Port, oldNotify = n.Mail_Notifications_On
        Dim oldRecipients = n.RecipientEmails.ToList()
        n.SenderMail = sender : n.SenderPass = "" : n.MailServer_Host = "127.0.0.1" : n.Mailserver_Port = port
        n.Mail_Notifications_On = notify
        n.RecipientEmails.Clear() : n.RecipientEmails.AddRange(recipients)
        Try
            code()
        Finally
            n.SenderMail = old(0) : n.SenderPass = old(1) : n.MailServer_Host = old(2) : n.Mailserver_Port = oldPort
            n.Mail_Notifications_On = oldNotify
            n.RecipientEmails.Clear() : n.RecipientEmails.AddRange(oldRecipients)
        End Try
    End Sub

    <Fact>
    Public Sub Email_TestMailFromTheSettingsTab_ReachesEveryRecipient()
        Dim form = MainWindow.Form
        Using server As New MailCatcher()
            WithMailSettings("alarms@site.example", server.Port, {"tech@site.example", "manager@site.example"}, False,
                Sub() SettingsTests.OnSettingsTab(form.tabSettingsEmails,
                        Sub() MainWindow.RunAnswering(Sub() form.btnSettingsEmailsSendTestMail.PerformClick())))
            Dim mail = Assert.Single(server.WaitFor(1))
            Assert.Contains("MAIL FROM:<alarms@site.example>", mail)
            Assert.Contains("RCPT TO:<tech@site.example>", mail)
            Assert.Contains("RCPT TO:<manager@site.example>", mail)
            Assert.Contains(MainWindow.Run(Function() EventTextMapper.testMailBody), mail)
        End Using
    End Sub

    <Fact>
    Public Sub Email_TestMailWithoutSenderOrRecipients_IsRefusedAndNothingSent()
        Dim form = MainWindow.Form
        Using server As New MailCatcher()
            For Each setting In {({"", "tech@site.example"}), ({"alarms@site.example"})}
                Dim recipients = setting.Skip(1).ToArray()
                WithMailSettings(setting(0), server.Port, recipients, False,
                    Sub() SettingsTests.OnSettingsTab(form.tabSettingsEmails,
                            Sub() Assert.Single(MainWindow.RunAnswering(Sub() form.btnSettingsEmailsSendTestMail.PerformClick()))))
            Next
            Thread.Sleep(500)
            Assert.Empty(server.Mails)
        End Using
    End Sub

    <Fact>
    Public Sub Email_SenderAndRecipientForms_RefuseAMalformedAddressAndAMissingPort()
        Dim n = MainWindow.Run(Function() EventTextMapper.MasterPanel1.Settings.NotifySettings)
        Dim oldSender = n.SenderMail, oldPort = n.Mailserver_Port
        Dim tries As New List(Of Boolean)
        For Each entry In {({"not-an-email", "8025"}), ({"127.0.0.1", "8025"}), ({"alarms@site.example", ""}), ({"alarms@site.example", "25a"}), ({" alarms@site.example ", "8025"})}
            Dim f = MainWindow.Run(Function() New frmSetSenderEmail())
            MainWindow.Run(Sub()
                               f.Show()
                               f.txtoskSenderEmail.Text = entry(0)
                               f.txtoskSenderMailServerSmtpPort.Text = entry(1)
                           End Sub)
            MainWindow.RunAnswering(Sub() f.btnSenderEmailSettingSave.PerformClick())
            tries.Add(f.ClosedSuccessfully)
            MainWindow.Run(Sub() f.Dispose())
        Next
        tries.Add(n.SenderMail = "alarms@site.example" AndAlso n.Mailserver_Port = 8025)
        n.SenderMail = oldSender : n.Mailserver_Port = oldPort
        For Each address In {"tech@", "tech@site.example"}
            Dim f = MainWindow.Run(Function() New frmSetRecipientsEmails())
            MainWindow.Run(Sub()
                               f.Show()
                               f.txtoskRecipientEmail.Text = address
                           End Sub)
            MainWindow.RunAnswering(Sub() f.btnNewRecipientEmailSettingSave.PerformClick())
            tries.Add(f.ClosedSuccessfully)
            MainWindow.Run(Sub() f.Dispose())
        Next
        Assert.Equal({False, False, False, False, True, True, False, True}, tries)
    End Sub

    <Fact>
    Public Sub Email_NotificationMail_SentForANotifiedEventOnlyWhenSwitchedOn()
        Dim form = MainWindow.Form
        Dim notified As String = Nothing
        Using server As New MailCatcher()
            For Each notify In {False, True}
                Dim n = notify
                WithMailSettings("alarms@site.example", server.Port, {"tech@site.example"}, n,
                    Sub()
                        Dim ev As New ReceivedEvent(GenDef.eventCategoryType.FAULT_EVENT, GenDef.eventSource.SOURCE_SYSTEM,
                                                    If(n, GenDef.eventDescription.ADMIN_LOGGED_IN, GenDef.eventDescription.LUMINAIRES_STATUS_RESET))
                        MainWindow.Run(Sub() form.NotifyIfNeeded(ev))
                        ' Nothing is queued when switched off, so only a queued mail is waited for.
                        If n Then
                            notified = MainWindow.Run(Function() ev.ToLastNotificationString())
                            server.WaitFor(1)
                        End If
                    End Sub)
            Next
            Dim mail = Assert.Single(server.Mails)
            Assert.True(mail.Contains(notified.Trim()), mail)
        End Using
    End Sub
End Class
