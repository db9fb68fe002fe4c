' Shows a dialog that asks for one recipient email address and checks the trimmed text with
' EventTextMapper.IsValidEmailAddress. A valid address is stored in NewRecipientMail and
' ClosedSuccessfully is set before closing, so the caller reads both after the dialog shuts. Its
' labels come from EventTextMapper on Load.
Imports App
Namespace DradeTor
Public Class frmSetRecipientsEmails
    Public Property NewRecipientMail As String
    Public Property ClosedSuccessfully As Boolean

    Private Sub btnNewRecipientEmailSettingSave_Click(sender As Object, e As EventArgs) Handles btnNewRecipientEmailSettingSave.Click

        If Not EventTextMapper.IsValidEmailAddress(Trim(txtoskRecipientEmail.Text)) Then
            MessageBox.Show(EventTextMapper.msgEmailNotValid, EventTextMapper.titleError, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        Else
            ' The stored text is the same trimmed text that passed validation.
            Me.NewRecipientMail = Trim(txtoskRecipientEmail.Text)
            Me.ClosedSuccessfully = True
            Me.Close()
        End If
    End Sub

    Private Sub btnCustomCmdClose_Click(sender As Object, e As EventArgs) Handles btnCustomCmdClose.Click
        ' ClosedSuccessfully stays False here, so the caller ignores NewRecipientMail.
        Me.Close()
    End Sub

    Private Sub frmSetRecipientsEmails_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.lblNewRecipientEmailSettingTitle.Text = EventTextMapper.frmSetRecipientsEmailsTitle
        Me.lblRecipientEmail.Text = EventTextMapper.recipientsEMail
        Me.btnNewRecipientEmailSettingSave.Text = EventTextMapper.save
    End Sub
End Class
End Namespace
