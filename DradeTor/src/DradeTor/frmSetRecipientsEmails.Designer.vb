Namespace DradeTor
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmSetRecipientsEmails
    Inherits System.Windows.Forms.Form

    'Das Formular überschreibt den Löschvorgang, um die Komponentenliste zu bereinigen.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Wird vom Windows Form-Designer benötigt.
    Private components As System.ComponentModel.IContainer

    'Hinweis: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
    'Das Bearbeiten ist mit dem Windows Form-Designer möglich.  
    'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.btnCustomCmdClose = New System.Windows.Forms.Button()
        Me.lblRecipientEmail = New System.Windows.Forms.Label()
        Me.lblNewRecipientEmailSettingTitle = New System.Windows.Forms.Label()
        Me.btnNewRecipientEmailSettingSave = New System.Windows.Forms.Button()
        Me.txtoskRecipientEmail = New DradeTor.OnScreenKeyboard.TextBoxEx.TextBoxEx()
        Me.SuspendLayout()
        '
        'btnCustomCmdClose
        '
        Me.btnCustomCmdClose.Image = Global.App.LocalizedImages.Close_Window_48
        Me.btnCustomCmdClose.Location = New System.Drawing.Point(568, 1)
        Me.btnCustomCmdClose.Name = "btnCustomCmdClose"
        Me.btnCustomCmdClose.Size = New System.Drawing.Size(30, 30)
        Me.btnCustomCmdClose.TabIndex = 2
        Me.btnCustomCmdClose.UseVisualStyleBackColor = True
        '
        'lblRecipientEmail
        '
        Me.lblRecipientEmail.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lblRecipientEmail.AutoSize = True
        Me.lblRecipientEmail.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.0!)
        Me.lblRecipientEmail.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.lblRecipientEmail.Location = New System.Drawing.Point(106, 78)
        Me.lblRecipientEmail.Name = "lblRecipientEmail"
        Me.lblRecipientEmail.Size = New System.Drawing.Size(146, 24)
        Me.lblRecipientEmail.TabIndex = 165
        Me.lblRecipientEmail.Text = "Recipient E-Mail"
        '
        'lblNewRecipientEmailSettingTitle
        '
        Me.lblNewRecipientEmailSettingTitle.Font = New System.Drawing.Font("Microsoft Sans Serif", 22.0!)
        Me.lblNewRecipientEmailSettingTitle.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.lblNewRecipientEmailSettingTitle.Location = New System.Drawing.Point(38, 9)
        Me.lblNewRecipientEmailSettingTitle.Name = "lblNewRecipientEmailSettingTitle"
        Me.lblNewRecipientEmailSettingTitle.Size = New System.Drawing.Size(522, 41)
        Me.lblNewRecipientEmailSettingTitle.TabIndex = 163
        Me.lblNewRecipientEmailSettingTitle.Text = "Set up new Email-Recipient"
        Me.lblNewRecipientEmailSettingTitle.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'btnNewRecipientEmailSettingSave
        '
        Me.btnNewRecipientEmailSettingSave.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnNewRecipientEmailSettingSave.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.0!)
        Me.btnNewRecipientEmailSettingSave.ForeColor = System.Drawing.Color.Black
        Me.btnNewRecipientEmailSettingSave.Location = New System.Drawing.Point(147, 194)
        Me.btnNewRecipientEmailSettingSave.Name = "btnNewRecipientEmailSettingSave"
        Me.btnNewRecipientEmailSettingSave.Size = New System.Drawing.Size(310, 55)
        Me.btnNewRecipientEmailSettingSave.TabIndex = 1
        Me.btnNewRecipientEmailSettingSave.Text = "Save"
        Me.btnNewRecipientEmailSettingSave.UseVisualStyleBackColor = True
        '
        'txtoskRecipientEmail
        '
        Me.txtoskRecipientEmail.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.0!)
        Me.txtoskRecipientEmail.Location = New System.Drawing.Point(110, 105)
        Me.txtoskRecipientEmail.Name = "txtoskRecipientEmail"
        Me.txtoskRecipientEmail.Size = New System.Drawing.Size(379, 29)
        Me.txtoskRecipientEmail.TabIndex = 0
        '
        'frmSetRecipientsEmails
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.DodgerBlue
        Me.ClientSize = New System.Drawing.Size(599, 261)
        Me.Controls.Add(Me.txtoskRecipientEmail)
        Me.Controls.Add(Me.btnCustomCmdClose)
        Me.Controls.Add(Me.lblRecipientEmail)
        Me.Controls.Add(Me.lblNewRecipientEmailSettingTitle)
        Me.Controls.Add(Me.btnNewRecipientEmailSettingSave)
        Me.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Name = "frmSetRecipientsEmails"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "frmSetRecipientsEmails"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents btnCustomCmdClose As Button
    Friend WithEvents lblRecipientEmail As Label
    Friend WithEvents lblNewRecipientEmailSettingTitle As Label
    Friend WithEvents btnNewRecipientEmailSettingSave As Button
    Friend WithEvents txtoskRecipientEmail As OnScreenKeyboard.TextBoxEx.TextBoxEx
End Class
End Namespace
