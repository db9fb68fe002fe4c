Namespace DradeTor
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmWifiEnterPass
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
        Me.btnConnect = New System.Windows.Forms.Button()
        Me.txtoskWifiPassword = New DradeTor.OnScreenKeyboard.TextBoxEx.TextBoxEx()
        Me.lblWifiPassTargetApName = New System.Windows.Forms.Label()
        Me.lblWifiPassTitle = New System.Windows.Forms.Label()
        Me.btnClose = New System.Windows.Forms.Button()
        Me.chkRevealPass = New System.Windows.Forms.CheckBox()
        Me.SuspendLayout()
        '
        'btnConnect
        '
        Me.btnConnect.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnConnect.Font = New System.Drawing.Font("微軟正黑體", 13.0!, System.Drawing.FontStyle.Bold)
        Me.btnConnect.Location = New System.Drawing.Point(110, 122)
        Me.btnConnect.Name = "btnConnect"
        Me.btnConnect.Size = New System.Drawing.Size(185, 36)
        Me.btnConnect.TabIndex = 142
        Me.btnConnect.Text = "Connect"
        Me.btnConnect.UseVisualStyleBackColor = True
        '
        'txtoskWifiPassword
        '
        Me.txtoskWifiPassword.BackColor = System.Drawing.Color.WhiteSmoke
        Me.txtoskWifiPassword.Font = New System.Drawing.Font("微軟正黑體", 12.0!)
        Me.txtoskWifiPassword.Location = New System.Drawing.Point(110, 70)
        Me.txtoskWifiPassword.Name = "txtoskWifiPassword"
        Me.txtoskWifiPassword.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.txtoskWifiPassword.Size = New System.Drawing.Size(236, 26)
        Me.txtoskWifiPassword.TabIndex = 143
        '
        'lblWifiPassTargetApName
        '
        Me.lblWifiPassTargetApName.AutoEllipsis = True
        Me.lblWifiPassTargetApName.Font = New System.Drawing.Font("微軟正黑體", 16.0!)
        Me.lblWifiPassTargetApName.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.lblWifiPassTargetApName.Location = New System.Drawing.Point(31, 17)
        Me.lblWifiPassTargetApName.Name = "lblWifiPassTargetApName"
        Me.lblWifiPassTargetApName.Size = New System.Drawing.Size(332, 32)
        Me.lblWifiPassTargetApName.TabIndex = 144
        Me.lblWifiPassTargetApName.Text = "MIS-Guest"
        Me.lblWifiPassTargetApName.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblWifiPassTitle
        '
        Me.lblWifiPassTitle.AutoEllipsis = True
        Me.lblWifiPassTitle.Font = New System.Drawing.Font("微軟正黑體", 12.0!)
        Me.lblWifiPassTitle.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.lblWifiPassTitle.Location = New System.Drawing.Point(4, 69)
        Me.lblWifiPassTitle.Name = "lblWifiPassTitle"
        Me.lblWifiPassTitle.Size = New System.Drawing.Size(100, 27)
        Me.lblWifiPassTitle.TabIndex = 145
        Me.lblWifiPassTitle.Text = "Password:"
        Me.lblWifiPassTitle.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'btnClose
        '
        Me.btnClose.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnClose.Image = CType(Global.App.LocalizedImages.Close_Window_48, System.Drawing.Image)
        Me.btnClose.Location = New System.Drawing.Point(369, 0)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(30, 30)
        Me.btnClose.TabIndex = 146
        Me.btnClose.UseVisualStyleBackColor = True
        '
        'chkRevealPass
        '
        Me.chkRevealPass.Appearance = System.Windows.Forms.Appearance.Button
        Me.chkRevealPass.BackColor = System.Drawing.Color.Transparent
        Me.chkRevealPass.BackgroundImage = CType(Global.App.LocalizedImages.Visible_40, System.Drawing.Image)
        Me.chkRevealPass.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.chkRevealPass.FlatAppearance.BorderSize = 0
        Me.chkRevealPass.FlatAppearance.CheckedBackColor = System.Drawing.Color.Crimson
        Me.chkRevealPass.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.chkRevealPass.Location = New System.Drawing.Point(349, 70)
        Me.chkRevealPass.Name = "chkRevealPass"
        Me.chkRevealPass.Size = New System.Drawing.Size(34, 26)
        Me.chkRevealPass.TabIndex = 147
        Me.chkRevealPass.UseVisualStyleBackColor = False
        '
        'frmWifiEnterPass
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.DeepSkyBlue
        Me.ClientSize = New System.Drawing.Size(398, 192)
        Me.ControlBox = False
        Me.Controls.Add(Me.chkRevealPass)
        Me.Controls.Add(Me.btnClose)
        Me.Controls.Add(Me.lblWifiPassTitle)
        Me.Controls.Add(Me.lblWifiPassTargetApName)
        Me.Controls.Add(Me.txtoskWifiPassword)
        Me.Controls.Add(Me.btnConnect)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.KeyPreview = True
        Me.Name = "frmWifiEnterPass"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "frmWifiEnterPass"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents btnConnect As Button
    Friend WithEvents txtoskWifiPassword As OnScreenKeyboard.TextBoxEx.TextBoxEx
    Friend WithEvents lblWifiPassTargetApName As Label
    Friend WithEvents lblWifiPassTitle As Label
    Friend WithEvents btnClose As Button
    Friend WithEvents chkRevealPass As CheckBox
End Class
End Namespace
