Namespace DradeTor
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmSetTimeToSend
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
        Me.lblSetTimeToSendValue = New System.Windows.Forms.Label()
        Me.btnSetTimeToSendIncrease = New System.Windows.Forms.Button()
        Me.btnSetTimeToSendDecrease = New System.Windows.Forms.Button()
        Me.btnSetTimeToSend_Send = New System.Windows.Forms.Button()
        Me.btnSetTimeToSendClose = New System.Windows.Forms.Button()
        Me.lblSetTimeToSendTitle = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'lblSetTimeToSendValue
        '
        Me.lblSetTimeToSendValue.Font = New System.Drawing.Font("Microsoft Sans Serif", 50.0!)
        Me.lblSetTimeToSendValue.ForeColor = System.Drawing.Color.White
        Me.lblSetTimeToSendValue.Location = New System.Drawing.Point(61, 95)
        Me.lblSetTimeToSendValue.Name = "lblSetTimeToSendValue"
        Me.lblSetTimeToSendValue.Size = New System.Drawing.Size(163, 72)
        Me.lblSetTimeToSendValue.TabIndex = 0
        Me.lblSetTimeToSendValue.Text = "5S"
        Me.lblSetTimeToSendValue.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'btnSetTimeToSendIncrease
        '
        Me.btnSetTimeToSendIncrease.Image = Global.App.LocalizedImages.Up_Arrow_48
        Me.btnSetTimeToSendIncrease.Location = New System.Drawing.Point(255, 69)
        Me.btnSetTimeToSendIncrease.Name = "btnSetTimeToSendIncrease"
        Me.btnSetTimeToSendIncrease.Size = New System.Drawing.Size(75, 55)
        Me.btnSetTimeToSendIncrease.TabIndex = 1
        Me.btnSetTimeToSendIncrease.UseVisualStyleBackColor = True
        '
        'btnSetTimeToSendDecrease
        '
        Me.btnSetTimeToSendDecrease.Image = Global.App.LocalizedImages.Down_Arrow_48
        Me.btnSetTimeToSendDecrease.Location = New System.Drawing.Point(255, 139)
        Me.btnSetTimeToSendDecrease.Name = "btnSetTimeToSendDecrease"
        Me.btnSetTimeToSendDecrease.Size = New System.Drawing.Size(75, 55)
        Me.btnSetTimeToSendDecrease.TabIndex = 2
        Me.btnSetTimeToSendDecrease.UseVisualStyleBackColor = True
        '
        'btnSetTimeToSend_Send
        '
        Me.btnSetTimeToSend_Send.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.0!)
        Me.btnSetTimeToSend_Send.Location = New System.Drawing.Point(20, 221)
        Me.btnSetTimeToSend_Send.Name = "btnSetTimeToSend_Send"
        Me.btnSetTimeToSend_Send.Size = New System.Drawing.Size(310, 55)
        Me.btnSetTimeToSend_Send.TabIndex = 3
        Me.btnSetTimeToSend_Send.Text = "SEND"
        Me.btnSetTimeToSend_Send.UseVisualStyleBackColor = True
        '
        'btnSetTimeToSendClose
        '
        Me.btnSetTimeToSendClose.Image = Global.App.LocalizedImages.Close_Window_48
        Me.btnSetTimeToSendClose.Location = New System.Drawing.Point(317, 3)
        Me.btnSetTimeToSendClose.Name = "btnSetTimeToSendClose"
        Me.btnSetTimeToSendClose.Size = New System.Drawing.Size(30, 30)
        Me.btnSetTimeToSendClose.TabIndex = 4
        Me.btnSetTimeToSendClose.UseVisualStyleBackColor = True
        '
        'lblSetTimeToSendTitle
        '
        Me.lblSetTimeToSendTitle.Font = New System.Drawing.Font("Microsoft Sans Serif", 22.0!)
        Me.lblSetTimeToSendTitle.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.lblSetTimeToSendTitle.Location = New System.Drawing.Point(32, 3)
        Me.lblSetTimeToSendTitle.Name = "lblSetTimeToSendTitle"
        Me.lblSetTimeToSendTitle.Size = New System.Drawing.Size(279, 41)
        Me.lblSetTimeToSendTitle.TabIndex = 5
        Me.lblSetTimeToSendTitle.Text = "SET TIME TO SEND"
        Me.lblSetTimeToSendTitle.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'frmSetTimeToSend
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.DodgerBlue
        Me.ClientSize = New System.Drawing.Size(350, 288)
        Me.Controls.Add(Me.btnSetTimeToSendClose)
        Me.Controls.Add(Me.btnSetTimeToSend_Send)
        Me.Controls.Add(Me.btnSetTimeToSendDecrease)
        Me.Controls.Add(Me.btnSetTimeToSendIncrease)
        Me.Controls.Add(Me.lblSetTimeToSendValue)
        Me.Controls.Add(Me.lblSetTimeToSendTitle)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Name = "frmSetTimeToSend"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "frmSetTimeToSend"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents lblSetTimeToSendValue As System.Windows.Forms.Label
    Friend WithEvents btnSetTimeToSendIncrease As System.Windows.Forms.Button
    Friend WithEvents btnSetTimeToSendDecrease As System.Windows.Forms.Button
    Friend WithEvents btnSetTimeToSend_Send As System.Windows.Forms.Button
    Friend WithEvents btnSetTimeToSendClose As System.Windows.Forms.Button
    Friend WithEvents lblSetTimeToSendTitle As System.Windows.Forms.Label
End Class
End Namespace
