Imports App

Namespace DradeTor
Public Class frmSetSenderEmail
    Public Property SenderMail As String
    Public Property ClosedSuccessfully As Boolean

    Private Sub SaveAndClose(ByVal sender As Object, ByVal e As EventArgs) Handles btnSenderEmailSettingSave.Click
        ' The address is trimmed before checking and storing; the password and host are stored
        ' exactly as typed.
        If Not EventTextMapper.IsValidEmailAddress(Trim(txtoskSenderEmail.Text)) Then
            MessageBox.Show(EventTextMapper.msgEmailNotValid, EventTextMapper.titleError, MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Return
        End If
        ' Empty or non-numeric text does not parse as a whole number, so a blank port is rejected here.
        Dim port As Integer
        If Not Integer.TryParse(txtoskSenderMailServerSmtpPort.Text, port) OrElse port < 1 Then
            MessageBox.Show(EventTextMapper.msgInvalidSMTPport, EventTextMapper.titleError, MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Return
        End If
        SenderMail = Trim(txtoskSenderEmail.Text)
        EventTextMapper.MasterPanel1.Settings.NotifySettings.SenderMail = Trim(txtoskSenderEmail.Text)
        EventTextMapper.MasterPanel1.Settings.NotifySettings.SenderPass = txtoskSenderPass.Text
        EventTextMapper.MasterPanel1.Settings.NotifySettings.MailServer_Host = txtoskSenderMailServerSmtpHost.Text
        EventTextMapper.MasterPanel1.Settings.NotifySettings.Mailserver_Port = port
        ' The caller reads this after the dialog closes; it becomes True only on this path, after
        ' both checks pass.
        ClosedSuccessfully = True
        Me.Close()
    End Sub

    Private Sub chkSenderPassReveal_CheckedChanged(sender As Object, e As EventArgs) Handles chkSenderPassReveal.CheckedChanged
        If chkSenderPassReveal.Checked = True Then
            ' NullChar turns masking off, showing the password as plain text.
            txtoskSenderPass.PasswordChar = ControlChars.NullChar
        Else
            txtoskSenderPass.PasswordChar = "*"c
        End If
    End Sub
    ''' <summary>
    ''' Closing here leaves ClosedSuccessfully False and settings unchanged.
    ''' </summary>
    Private Sub btnCustomCmdClose_Click(sender As Object, e As EventArgs) Handles btnCustomCmdClose.Click
        Me.Close()
    End Sub

    Private Sub frmSetSenderEmail_Load(sender As Object, e As EventArgs) Handles Me.Load
        lblSenderEmailSettingTitle.Text = EventTextMapper.frmSetSenderEmailTitle
        lblSenderEmail.Text = EventTextMapper.senderMailTitle
        lblSenderPass.Text = EventTextMapper.senderPassTitle
        btnSenderEmailSettingSave.Text = EventTextMapper.save
    End Sub
End Class
End Namespace
