Namespace DradeTor
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmSetSenderEmail
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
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

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.lblSenderEmailSettingTitle = New System.Windows.Forms.Label()
        Me.btnSenderEmailSettingSave = New System.Windows.Forms.Button()
        Me.lblSenderEmail = New System.Windows.Forms.Label()
        Me.lblSenderMailServerSmtpPort = New System.Windows.Forms.Label()
        Me.lblSenderMailServerSmtpHost = New System.Windows.Forms.Label()
        Me.lblSenderPass = New System.Windows.Forms.Label()
        Me.btnCustomCmdClose = New System.Windows.Forms.Button()
        Me.chkSenderPassReveal = New System.Windows.Forms.CheckBox()
        Me.txtoskSenderEmail = New DradeTor.OnScreenKeyboard.TextBoxEx.TextBoxEx()
        Me.txtoskSenderMailServerSmtpHost = New DradeTor.OnScreenKeyboard.TextBoxEx.TextBoxEx()
        Me.txtoskSenderMailServerSmtpPort = New DradeTor.OnScreenKeyboard.TextBoxEx.TextBoxEx()
        Me.txtoskSenderPass = New DradeTor.OnScreenKeyboard.TextBoxEx.TextBoxEx()
        Me.SuspendLayout()
        '
        'lblSenderEmailSettingTitle
        '
        Me.lblSenderEmailSettingTitle.Font = New System.Drawing.Font(Global.Support.AppStrings.FontName(), 22.0!)
        Me.lblSenderEmailSettingTitle.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.lblSenderEmailSettingTitle.Location = New System.Drawing.Point(69, 10)
        Me.lblSenderEmailSettingTitle.Name = Global.Support.AppStrings.lblSenderEmailSettingTitle_Name()
        Me.lblSenderEmailSettingTitle.Size = New System.Drawing.Size(522, 41)
        Me.lblSenderEmailSettingTitle.TabIndex = 53
        Me.lblSenderEmailSettingTitle.Text = Global.Support.AppStrings.nq()
        Me.lblSenderEmailSettingTitle.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'btnSenderEmailSettingSave
        '
        Me.btnSenderEmailSettingSave.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnSenderEmailSettingSave.Font = New System.Drawing.Font(Global.Support.AppStrings.FontName(), 14.0!)
        Me.btnSenderEmailSettingSave.Location = New System.Drawing.Point(175, 264)
        Me.btnSenderEmailSettingSave.Name = Global.Support.AppStrings.nR()
        Me.btnSenderEmailSettingSave.Size = New System.Drawing.Size(310, 55)
        Me.btnSenderEmailSettingSave.TabIndex = 4
        Me.btnSenderEmailSettingSave.Text = Global.Support.AppStrings.ky()
        Me.btnSenderEmailSettingSave.UseVisualStyleBackColor = True
        '
        'lblSenderEmail
        '
        Me.lblSenderEmail.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lblSenderEmail.AutoSize = True
        Me.lblSenderEmail.Font = New System.Drawing.Font(Global.Support.AppStrings.FontName(), 14.0!)
        Me.lblSenderEmail.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.lblSenderEmail.Location = New System.Drawing.Point(112, 76)
        Me.lblSenderEmail.Name = Global.Support.AppStrings.lblSenderEmail_Name()
        Me.lblSenderEmail.Size = New System.Drawing.Size(129, 24)
        Me.lblSenderEmail.TabIndex = 156
        Me.lblSenderEmail.Text = Global.Support.AppStrings.nS()
        '
        'lblSenderMailServerSmtpPort
        '
        Me.lblSenderMailServerSmtpPort.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lblSenderMailServerSmtpPort.AutoSize = True
        Me.lblSenderMailServerSmtpPort.Font = New System.Drawing.Font(Global.Support.AppStrings.FontName(), 14.0!)
        Me.lblSenderMailServerSmtpPort.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.lblSenderMailServerSmtpPort.Location = New System.Drawing.Point(406, 157)
        Me.lblSenderMailServerSmtpPort.Name = Global.Support.AppStrings.lblSenderMailServerSmtpPort_Name()
        Me.lblSenderMailServerSmtpPort.Size = New System.Drawing.Size(203, 24)
        Me.lblSenderMailServerSmtpPort.TabIndex = 159
        Me.lblSenderMailServerSmtpPort.Text = Global.Support.AppStrings.nT()
        '
        'lblSenderMailServerSmtpHost
        '
        Me.lblSenderMailServerSmtpHost.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lblSenderMailServerSmtpHost.AutoSize = True
        Me.lblSenderMailServerSmtpHost.Font = New System.Drawing.Font(Global.Support.AppStrings.FontName(), 14.0!)
        Me.lblSenderMailServerSmtpHost.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.lblSenderMailServerSmtpHost.Location = New System.Drawing.Point(115, 157)
        Me.lblSenderMailServerSmtpHost.Name = Global.Support.AppStrings.lblSenderMailServerSmtpHost_Name()
        Me.lblSenderMailServerSmtpHost.Size = New System.Drawing.Size(209, 24)
        Me.lblSenderMailServerSmtpHost.TabIndex = 158
        Me.lblSenderMailServerSmtpHost.Text = Global.Support.AppStrings.nU()
        '
        'lblSenderPass
        '
        Me.lblSenderPass.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lblSenderPass.AutoSize = True
        Me.lblSenderPass.Font = New System.Drawing.Font(Global.Support.AppStrings.FontName(), 14.0!)
        Me.lblSenderPass.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.lblSenderPass.Location = New System.Drawing.Point(403, 76)
        Me.lblSenderPass.Name = Global.Support.AppStrings.lblSenderPass_Name()
        Me.lblSenderPass.Size = New System.Drawing.Size(122, 24)
        Me.lblSenderPass.TabIndex = 157
        Me.lblSenderPass.Text = Global.Support.AppStrings.nV()
        '
        'btnCustomCmdClose
        '
        Me.btnCustomCmdClose.Image = CType(Global.App.LocalizedImages.Close_Window_48, System.Drawing.Image)
        Me.btnCustomCmdClose.Location = New System.Drawing.Point(630, 1)
        Me.btnCustomCmdClose.Name = Global.Support.AppStrings.Lg()
        Me.btnCustomCmdClose.Size = New System.Drawing.Size(30, 30)
        Me.btnCustomCmdClose.TabIndex = 6
        Me.btnCustomCmdClose.UseVisualStyleBackColor = True
        '
        'chkSenderPassReveal
        '
        Me.chkSenderPassReveal.Appearance = System.Windows.Forms.Appearance.Button
        Me.chkSenderPassReveal.BackColor = System.Drawing.Color.Transparent
        Me.chkSenderPassReveal.BackgroundImage = CType(Global.App.LocalizedImages.Visible_40, System.Drawing.Image)
        Me.chkSenderPassReveal.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.chkSenderPassReveal.FlatAppearance.BorderSize = 0
        Me.chkSenderPassReveal.FlatAppearance.CheckedBackColor = System.Drawing.Color.Crimson
        Me.chkSenderPassReveal.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.chkSenderPassReveal.Location = New System.Drawing.Point(531, 99)
        Me.chkSenderPassReveal.Name = Global.Support.AppStrings.chkSenderPassReveal_Name()
        Me.chkSenderPassReveal.Size = New System.Drawing.Size(40, 32)
        Me.chkSenderPassReveal.TabIndex = 5
        Me.chkSenderPassReveal.UseVisualStyleBackColor = False
        '
        'txtoskSenderEmail
        '
        Me.txtoskSenderEmail.Font = New System.Drawing.Font(Global.Support.AppStrings.FontName(), 14.0!)
        Me.txtoskSenderEmail.Location = New System.Drawing.Point(115, 101)
        Me.txtoskSenderEmail.Name = Global.Support.AppStrings.nW()
        Me.txtoskSenderEmail.Size = New System.Drawing.Size(288, 29)
        Me.txtoskSenderEmail.TabIndex = 160
        '
        'txtoskSenderMailServerSmtpHost
        '
        Me.txtoskSenderMailServerSmtpHost.Font = New System.Drawing.Font(Global.Support.AppStrings.FontName(), 14.0!)
        Me.txtoskSenderMailServerSmtpHost.Location = New System.Drawing.Point(115, 181)
        Me.txtoskSenderMailServerSmtpHost.Name = Global.Support.AppStrings.txtoskSenderMailServerSmtpHost_Name()
        Me.txtoskSenderMailServerSmtpHost.Size = New System.Drawing.Size(288, 29)
        Me.txtoskSenderMailServerSmtpHost.TabIndex = 161
        '
        'txtoskSenderMailServerSmtpPort
        '
        Me.txtoskSenderMailServerSmtpPort.Font = New System.Drawing.Font(Global.Support.AppStrings.FontName(), 14.0!)
        Me.txtoskSenderMailServerSmtpPort.Location = New System.Drawing.Point(409, 181)
        Me.txtoskSenderMailServerSmtpPort.Name = Global.Support.AppStrings.nX()
        Me.txtoskSenderMailServerSmtpPort.Size = New System.Drawing.Size(100, 29)
        Me.txtoskSenderMailServerSmtpPort.TabIndex = 162
        '
        'txtoskSenderPass
        '
        Me.txtoskSenderPass.BackColor = System.Drawing.Color.WhiteSmoke
        Me.txtoskSenderPass.Font = New System.Drawing.Font(Global.Support.AppStrings.FontName(), 14.0!)
        Me.txtoskSenderPass.Location = New System.Drawing.Point(409, 101)
        Me.txtoskSenderPass.Name = Global.Support.AppStrings.txtoskSenderPass_Name()
        Me.txtoskSenderPass.PasswordChar = Global.Microsoft.VisualBasic.ChrW(8226)
        Me.txtoskSenderPass.Size = New System.Drawing.Size(100, 29)
        Me.txtoskSenderPass.TabIndex = 163
        '
        'frmSetSenderEmail
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.DodgerBlue
        Me.ClientSize = New System.Drawing.Size(661, 335)
        Me.Controls.Add(Me.txtoskSenderPass)
        Me.Controls.Add(Me.txtoskSenderMailServerSmtpPort)
        Me.Controls.Add(Me.txtoskSenderMailServerSmtpHost)
        Me.Controls.Add(Me.txtoskSenderEmail)
        Me.Controls.Add(Me.chkSenderPassReveal)
        Me.Controls.Add(Me.btnCustomCmdClose)
        Me.Controls.Add(Me.lblSenderEmail)
        Me.Controls.Add(Me.lblSenderMailServerSmtpPort)
        Me.Controls.Add(Me.lblSenderMailServerSmtpHost)
        Me.Controls.Add(Me.lblSenderPass)
        Me.Controls.Add(Me.lblSenderEmailSettingTitle)
        Me.Controls.Add(Me.btnSenderEmailSettingSave)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Name = Global.Support.AppStrings.nY()
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = Global.Support.AppStrings.nY()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents lblSenderEmailSettingTitle As Label
    Friend WithEvents btnSenderEmailSettingSave As Button
    Friend WithEvents lblSenderEmail As Label
    Friend WithEvents lblSenderMailServerSmtpPort As Label
    Friend WithEvents lblSenderMailServerSmtpHost As Label
    Friend WithEvents lblSenderPass As Label
    Friend WithEvents btnCustomCmdClose As Button
    Friend WithEvents chkSenderPassReveal As CheckBox
    Friend WithEvents txtoskSenderEmail As DradeTor.OnScreenKeyboard.TextBoxEx.TextBoxEx
    Friend WithEvents txtoskSenderMailServerSmtpHost As DradeTor.OnScreenKeyboard.TextBoxEx.TextBoxEx
    Friend WithEvents txtoskSenderMailServerSmtpPort As DradeTor.OnScreenKeyboard.TextBoxEx.TextBoxEx
    Friend WithEvents txtoskSenderPass As DradeTor.OnScreenKeyboard.TextBoxEx.TextBoxEx
End Class
End Namespace
