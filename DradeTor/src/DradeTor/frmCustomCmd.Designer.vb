Namespace DradeTor
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class frmCustomCmd
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()>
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
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.btnCustomCmdSend = New System.Windows.Forms.Button()
        Me.txtoskCustomCmdBytes = New DradeTor.OnScreenKeyboard.TextBoxEx.TextBoxEx()
        Me.btnCustomCmdClose = New System.Windows.Forms.Button()
        Me.lblCustomCmdTitle = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'btnCustomCmdSend
        '
        Me.btnCustomCmdSend.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnCustomCmdSend.Font = New System.Drawing.Font(Global.Support.AppStrings.CalibriFontName(), 14.0!)
        Me.btnCustomCmdSend.Location = New System.Drawing.Point(412, 203)
        Me.btnCustomCmdSend.Name = Global.Support.AppStrings.btnCustomCmdSend_Name()
        Me.btnCustomCmdSend.Size = New System.Drawing.Size(310, 55)
        Me.btnCustomCmdSend.TabIndex = 4
        Me.btnCustomCmdSend.Text = Global.Support.AppStrings.SubmitCommand()
        Me.btnCustomCmdSend.UseVisualStyleBackColor = True
        '
        'txtoskCustomCmdBytes
        '
        Me.txtoskCustomCmdBytes.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtoskCustomCmdBytes.BackColor = System.Drawing.Color.WhiteSmoke
        Me.txtoskCustomCmdBytes.Font = New System.Drawing.Font(Global.Support.AppStrings.CalibriFontName(), 15.0!)
        Me.txtoskCustomCmdBytes.Location = New System.Drawing.Point(23, 114)
        Me.txtoskCustomCmdBytes.MaxLength = 120
        Me.txtoskCustomCmdBytes.Name = Global.Support.AppStrings.txtoskCustomCmdBytes_Name()
        Me.txtoskCustomCmdBytes.Size = New System.Drawing.Size(1088, 30)
        Me.txtoskCustomCmdBytes.TabIndex = 48
        '
        'btnCustomCmdClose
        '
        Me.btnCustomCmdClose.Image = CType(Global.App.LocalizedImages.Close_Window_48, System.Drawing.Image)
        Me.btnCustomCmdClose.Location = New System.Drawing.Point(1104, 1)
        Me.btnCustomCmdClose.Name = Global.Support.AppStrings.btnCustomCmdClose_Name()
        Me.btnCustomCmdClose.Size = New System.Drawing.Size(30, 30)
        Me.btnCustomCmdClose.TabIndex = 49
        Me.btnCustomCmdClose.UseVisualStyleBackColor = True
        '
        'lblCustomCmdTitle
        '
        Me.lblCustomCmdTitle.Font = New System.Drawing.Font(Global.Support.AppStrings.CalibriFontName(), 22.0!)
        Me.lblCustomCmdTitle.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.lblCustomCmdTitle.Location = New System.Drawing.Point(306, 18)
        Me.lblCustomCmdTitle.Name = Global.Support.AppStrings.lblCustomCmdTitle_Name()
        Me.lblCustomCmdTitle.Size = New System.Drawing.Size(522, 41)
        Me.lblCustomCmdTitle.TabIndex = 50
        Me.lblCustomCmdTitle.Text = Global.Support.AppStrings.SendCustomCommand()
        Me.lblCustomCmdTitle.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'frmCustomCmd
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.DodgerBlue
        Me.ClientSize = New System.Drawing.Size(1135, 288)
        Me.Controls.Add(Me.btnCustomCmdClose)
        Me.Controls.Add(Me.lblCustomCmdTitle)
        Me.Controls.Add(Me.txtoskCustomCmdBytes)
        Me.Controls.Add(Me.btnCustomCmdSend)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Name = Global.Support.AppStrings.frmCustomCmd_Name()
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Hide
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = Global.Support.AppStrings.frmCustomCmd_Name()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents btnCustomCmdSend As Button
    Friend WithEvents txtoskCustomCmdBytes As OnScreenKeyboard.TextBoxEx.TextBoxEx
    Friend WithEvents btnCustomCmdClose As Button
    Friend WithEvents lblCustomCmdTitle As Label
End Class
End Namespace
