Namespace DradeTor
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmChangeAdminPass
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
        Me.lblChangeAdminPassTitle = New System.Windows.Forms.Label()
        Me.btnChangeAdminPassClose = New System.Windows.Forms.Button()
        Me.chkCurrentPassReveal = New System.Windows.Forms.CheckBox()
        Me.lblNewPass = New System.Windows.Forms.Label()
        Me.lblCurrentPass = New System.Windows.Forms.Label()
        Me.chkNewPassReveal = New System.Windows.Forms.CheckBox()
        Me.btnChangeAdminPassSave = New System.Windows.Forms.Button()
        Me.chkNewPass2Reveal = New System.Windows.Forms.CheckBox()
        Me.lblNewPass2 = New System.Windows.Forms.Label()
        Me.txtoskNewPass2 = New DradeTor.OnScreenKeyboard.TextBoxEx.TextBoxEx()
        Me.txtoskNewPass = New DradeTor.OnScreenKeyboard.TextBoxEx.TextBoxEx()
        Me.txtoskCurrentPass = New DradeTor.OnScreenKeyboard.TextBoxEx.TextBoxEx()
        Me.SuspendLayout()
        '
        'lblChangeAdminPassTitle
        '
        Me.lblChangeAdminPassTitle.Font = New System.Drawing.Font(Global.Support.AppStrings.FontName(), 22.0!)
        Me.lblChangeAdminPassTitle.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.lblChangeAdminPassTitle.Location = New System.Drawing.Point(12, 34)
        Me.lblChangeAdminPassTitle.Name = Global.Support.AppStrings.kt()
        Me.lblChangeAdminPassTitle.Size = New System.Drawing.Size(384, 41)
        Me.lblChangeAdminPassTitle.TabIndex = 51
        Me.lblChangeAdminPassTitle.Text = Global.Support.AppStrings.kU()
        Me.lblChangeAdminPassTitle.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'btnChangeAdminPassClose
        '
        Me.btnChangeAdminPassClose.Image = CType(Global.App.LocalizedImages.Close_Window_48, System.Drawing.Image)
        Me.btnChangeAdminPassClose.Location = New System.Drawing.Point(378, 1)
        Me.btnChangeAdminPassClose.Name = Global.Support.AppStrings.btnChangeAdminPassClose_Name()
        Me.btnChangeAdminPassClose.Size = New System.Drawing.Size(30, 30)
        Me.btnChangeAdminPassClose.TabIndex = 52
        Me.btnChangeAdminPassClose.UseVisualStyleBackColor = True
        '
        'chkCurrentPassReveal
        '
        Me.chkCurrentPassReveal.Appearance = System.Windows.Forms.Appearance.Button
        Me.chkCurrentPassReveal.BackColor = System.Drawing.Color.Transparent
        Me.chkCurrentPassReveal.BackgroundImage = CType(Global.App.LocalizedImages.Visible_40, System.Drawing.Image)
        Me.chkCurrentPassReveal.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.chkCurrentPassReveal.FlatAppearance.BorderSize = 0
        Me.chkCurrentPassReveal.FlatAppearance.CheckedBackColor = System.Drawing.Color.Crimson
        Me.chkCurrentPassReveal.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.chkCurrentPassReveal.Location = New System.Drawing.Point(382, 124)
        Me.chkCurrentPassReveal.Name = Global.Support.AppStrings.kV()
        Me.chkCurrentPassReveal.Size = New System.Drawing.Size(40, 32)
        Me.chkCurrentPassReveal.TabIndex = 162
        Me.chkCurrentPassReveal.UseVisualStyleBackColor = False
        '
        'lblNewPass
        '
        Me.lblNewPass.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lblNewPass.AutoSize = True
        Me.lblNewPass.Font = New System.Drawing.Font(Global.Support.AppStrings.FontName(), 14.0!)
        Me.lblNewPass.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.lblNewPass.Location = New System.Drawing.Point(119, 173)
        Me.lblNewPass.Name = Global.Support.AppStrings.lblNewPass_Name()
        Me.lblNewPass.Size = New System.Drawing.Size(141, 24)
        Me.lblNewPass.TabIndex = 164
        Me.lblNewPass.Text = Global.Support.AppStrings.kW()
        '
        'lblCurrentPass
        '
        Me.lblCurrentPass.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lblCurrentPass.AutoSize = True
        Me.lblCurrentPass.Font = New System.Drawing.Font(Global.Support.AppStrings.FontName(), 14.0!)
        Me.lblCurrentPass.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.lblCurrentPass.Location = New System.Drawing.Point(116, 101)
        Me.lblCurrentPass.Name = Global.Support.AppStrings.lblCurrentPass_Name()
        Me.lblCurrentPass.Size = New System.Drawing.Size(164, 24)
        Me.lblCurrentPass.TabIndex = 163
        Me.lblCurrentPass.Text = Global.Support.AppStrings.kX()
        '
        'chkNewPassReveal
        '
        Me.chkNewPassReveal.Appearance = System.Windows.Forms.Appearance.Button
        Me.chkNewPassReveal.BackColor = System.Drawing.Color.Transparent
        Me.chkNewPassReveal.BackgroundImage = CType(Global.App.LocalizedImages.Visible_40, System.Drawing.Image)
        Me.chkNewPassReveal.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.chkNewPassReveal.FlatAppearance.BorderSize = 0
        Me.chkNewPassReveal.FlatAppearance.CheckedBackColor = System.Drawing.Color.Crimson
        Me.chkNewPassReveal.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.chkNewPassReveal.Location = New System.Drawing.Point(382, 194)
        Me.chkNewPassReveal.Name = Global.Support.AppStrings.chkNewPassReveal_Name()
        Me.chkNewPassReveal.Size = New System.Drawing.Size(40, 32)
        Me.chkNewPassReveal.TabIndex = 165
        Me.chkNewPassReveal.UseVisualStyleBackColor = False
        '
        'btnChangeAdminPassSave
        '
        Me.btnChangeAdminPassSave.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnChangeAdminPassSave.Font = New System.Drawing.Font(Global.Support.AppStrings.FontName(), 14.0!)
        Me.btnChangeAdminPassSave.Location = New System.Drawing.Point(52, 324)
        Me.btnChangeAdminPassSave.Name = Global.Support.AppStrings.btnChangeAdminPassSave_Name()
        Me.btnChangeAdminPassSave.Size = New System.Drawing.Size(372, 55)
        Me.btnChangeAdminPassSave.TabIndex = 3
        Me.btnChangeAdminPassSave.Text = Global.Support.AppStrings.ky()
        Me.btnChangeAdminPassSave.UseVisualStyleBackColor = True
        '
        'chkNewPass2Reveal
        '
        Me.chkNewPass2Reveal.Appearance = System.Windows.Forms.Appearance.Button
        Me.chkNewPass2Reveal.BackColor = System.Drawing.Color.Transparent
        Me.chkNewPass2Reveal.BackgroundImage = CType(Global.App.LocalizedImages.Visible_40, System.Drawing.Image)
        Me.chkNewPass2Reveal.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.chkNewPass2Reveal.FlatAppearance.BorderSize = 0
        Me.chkNewPass2Reveal.FlatAppearance.CheckedBackColor = System.Drawing.Color.Crimson
        Me.chkNewPass2Reveal.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.chkNewPass2Reveal.Location = New System.Drawing.Point(382, 265)
        Me.chkNewPass2Reveal.Name = Global.Support.AppStrings.kZ()
        Me.chkNewPass2Reveal.Size = New System.Drawing.Size(40, 32)
        Me.chkNewPass2Reveal.TabIndex = 168
        Me.chkNewPass2Reveal.UseVisualStyleBackColor = False
        '
        'lblNewPass2
        '
        Me.lblNewPass2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lblNewPass2.AutoSize = True
        Me.lblNewPass2.Font = New System.Drawing.Font(Global.Support.AppStrings.FontName(), 14.0!)
        Me.lblNewPass2.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.lblNewPass2.Location = New System.Drawing.Point(119, 244)
        Me.lblNewPass2.Name = Global.Support.AppStrings.lblNewPass2_Name()
        Me.lblNewPass2.Size = New System.Drawing.Size(176, 24)
        Me.lblNewPass2.TabIndex = 167
        Me.lblNewPass2.Text = Global.Support.AppStrings.LA()
        '
        'txtoskNewPass2
        '
        Me.txtoskNewPass2.Font = New System.Drawing.Font(Global.Support.AppStrings.FontName(), 14.0!)
        Me.txtoskNewPass2.Location = New System.Drawing.Point(62, 268)
        Me.txtoskNewPass2.MaxLength = 16
        Me.txtoskNewPass2.Name = Global.Support.AppStrings.txtoskNewPass2_Name()
        Me.txtoskNewPass2.PasswordChar = "•"c
        Me.txtoskNewPass2.Size = New System.Drawing.Size(300, 29)
        Me.txtoskNewPass2.TabIndex = 2
        '
        'txtoskNewPass
        '
        Me.txtoskNewPass.Font = New System.Drawing.Font(Global.Support.AppStrings.FontName(), 14.0!)
        Me.txtoskNewPass.Location = New System.Drawing.Point(62, 197)
        Me.txtoskNewPass.MaxLength = 16
        Me.txtoskNewPass.Name = Global.Support.AppStrings.LB()
        Me.txtoskNewPass.PasswordChar = "•"c
        Me.txtoskNewPass.Size = New System.Drawing.Size(300, 29)
        Me.txtoskNewPass.TabIndex = 1
        '
        'txtoskCurrentPass
        '
        Me.txtoskCurrentPass.Font = New System.Drawing.Font(Global.Support.AppStrings.FontName(), 14.0!)
        Me.txtoskCurrentPass.Location = New System.Drawing.Point(62, 126)
        Me.txtoskCurrentPass.MaxLength = 32
        Me.txtoskCurrentPass.Name = Global.Support.AppStrings.txtoskCurrentPass_Name()
        Me.txtoskCurrentPass.PasswordChar = "•"c
        Me.txtoskCurrentPass.Size = New System.Drawing.Size(300, 29)
        Me.txtoskCurrentPass.TabIndex = 0
        '
        'frmChangeAdminPass
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.DodgerBlue
        Me.ClientSize = New System.Drawing.Size(470, 399)
        Me.ControlBox = False
        Me.Controls.Add(Me.txtoskNewPass2)
        Me.Controls.Add(Me.chkNewPass2Reveal)
        Me.Controls.Add(Me.lblNewPass2)
        Me.Controls.Add(Me.txtoskNewPass)
        Me.Controls.Add(Me.txtoskCurrentPass)
        Me.Controls.Add(Me.btnChangeAdminPassSave)
        Me.Controls.Add(Me.chkNewPassReveal)
        Me.Controls.Add(Me.chkCurrentPassReveal)
        Me.Controls.Add(Me.lblNewPass)
        Me.Controls.Add(Me.lblCurrentPass)
        Me.Controls.Add(Me.btnChangeAdminPassClose)
        Me.Controls.Add(Me.lblChangeAdminPassTitle)
        Me.ForeColor = System.Drawing.SystemColors.ControlText
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.MaximizeBox = False
        Me.Name = Global.Support.AppStrings.frmChangeAdminPass_Name()
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = Global.Support.AppStrings.frmChangeAdminPass_Name()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents lblChangeAdminPassTitle As System.Windows.Forms.Label
    Friend WithEvents btnChangeAdminPassClose As System.Windows.Forms.Button
    Friend WithEvents chkCurrentPassReveal As System.Windows.Forms.CheckBox
    Friend WithEvents lblNewPass As System.Windows.Forms.Label
    Friend WithEvents lblCurrentPass As System.Windows.Forms.Label
    Friend WithEvents chkNewPassReveal As System.Windows.Forms.CheckBox
    Friend WithEvents btnChangeAdminPassSave As System.Windows.Forms.Button
    Friend WithEvents txtoskCurrentPass As DradeTor.OnScreenKeyboard.TextBoxEx.TextBoxEx
    Friend WithEvents txtoskNewPass As DradeTor.OnScreenKeyboard.TextBoxEx.TextBoxEx
    Friend WithEvents txtoskNewPass2 As DradeTor.OnScreenKeyboard.TextBoxEx.TextBoxEx
    Friend WithEvents chkNewPass2Reveal As System.Windows.Forms.CheckBox
    Friend WithEvents lblNewPass2 As System.Windows.Forms.Label
End Class
End Namespace
