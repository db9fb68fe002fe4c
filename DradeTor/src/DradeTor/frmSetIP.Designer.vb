Namespace DradeTor
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmSetIP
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
        Me.lblFormTitle = New System.Windows.Forms.Label()
        Me.btnClose = New System.Windows.Forms.Button()
        Me.cboxPresetIP1 = New System.Windows.Forms.ComboBox()
        Me.DoubleBufferedPanel1 = New DoubleBufferedPanel()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txtoskIP4 = New DradeTor.OnScreenKeyboard.TextBoxEx.TextBoxEx()
        Me.txtoskIP3 = New DradeTor.OnScreenKeyboard.TextBoxEx.TextBoxEx()
        Me.txtoskIP2 = New DradeTor.OnScreenKeyboard.TextBoxEx.TextBoxEx()
        Me.btnGo = New System.Windows.Forms.Button()
        Me.DoubleBufferedPanel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'lblFormTitle
        '
        Me.lblFormTitle.Font = New System.Drawing.Font("Microsoft Sans Serif", 18.0!)
        Me.lblFormTitle.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.lblFormTitle.Location = New System.Drawing.Point(70, 2)
        Me.lblFormTitle.Name = "lblFormTitle"
        Me.lblFormTitle.Size = New System.Drawing.Size(365, 28)
        Me.lblFormTitle.TabIndex = 136
        Me.lblFormTitle.Text = "Set Static IP Address"
        Me.lblFormTitle.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'btnClose
        '
        Me.btnClose.Image = Global.App.LocalizedImages.Close_Window_48
        Me.btnClose.Location = New System.Drawing.Point(474, 0)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(30, 30)
        Me.btnClose.TabIndex = 5
        Me.btnClose.UseVisualStyleBackColor = True
        '
        'cboxPresetIP1
        '
        Me.cboxPresetIP1.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.cboxPresetIP1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboxPresetIP1.Font = New System.Drawing.Font("Microsoft Sans Serif", 13.0!)
        Me.cboxPresetIP1.FormattingEnabled = True
        Me.cboxPresetIP1.Items.AddRange(New Object() {"10", "169"})
        Me.cboxPresetIP1.Location = New System.Drawing.Point(32, 14)
        Me.cboxPresetIP1.Name = "cboxPresetIP1"
        Me.cboxPresetIP1.Size = New System.Drawing.Size(63, 28)
        Me.cboxPresetIP1.TabIndex = 0
        '
        'DoubleBufferedPanel1
        '
        Me.DoubleBufferedPanel1.BackColor = System.Drawing.Color.White
        Me.DoubleBufferedPanel1.Controls.Add(Me.Label3)
        Me.DoubleBufferedPanel1.Controls.Add(Me.Label2)
        Me.DoubleBufferedPanel1.Controls.Add(Me.Label1)
        Me.DoubleBufferedPanel1.Controls.Add(Me.txtoskIP4)
        Me.DoubleBufferedPanel1.Controls.Add(Me.txtoskIP3)
        Me.DoubleBufferedPanel1.Controls.Add(Me.txtoskIP2)
        Me.DoubleBufferedPanel1.Controls.Add(Me.cboxPresetIP1)
        Me.DoubleBufferedPanel1.Location = New System.Drawing.Point(75, 71)
        Me.DoubleBufferedPanel1.Name = "DoubleBufferedPanel1"
        Me.DoubleBufferedPanel1.Size = New System.Drawing.Size(360, 57)
        Me.DoubleBufferedPanel1.TabIndex = 139
        '
        'Label3
        '
        Me.Label3.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 13.0!)
        Me.Label3.Location = New System.Drawing.Point(246, 17)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(15, 22)
        Me.Label3.TabIndex = 143
        Me.Label3.Text = "."
        '
        'Label2
        '
        Me.Label2.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 13.0!)
        Me.Label2.Location = New System.Drawing.Point(171, 17)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(15, 22)
        Me.Label2.TabIndex = 142
        Me.Label2.Text = "."
        '
        'Label1
        '
        Me.Label1.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 13.0!)
        Me.Label1.Location = New System.Drawing.Point(97, 17)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(15, 22)
        Me.Label1.TabIndex = 140
        Me.Label1.Text = "."
        '
        'txtoskIP4
        '
        Me.txtoskIP4.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.txtoskIP4.Font = New System.Drawing.Font("Microsoft Sans Serif", 13.0!)
        Me.txtoskIP4.Location = New System.Drawing.Point(262, 14)
        Me.txtoskIP4.MaxLength = 3
        Me.txtoskIP4.Name = "txtoskIP4"
        Me.txtoskIP4.Size = New System.Drawing.Size(58, 27)
        Me.txtoskIP4.TabIndex = 3
        Me.txtoskIP4.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtoskIP3
        '
        Me.txtoskIP3.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.txtoskIP3.Font = New System.Drawing.Font("Microsoft Sans Serif", 13.0!)
        Me.txtoskIP3.Location = New System.Drawing.Point(187, 14)
        Me.txtoskIP3.MaxLength = 3
        Me.txtoskIP3.Name = "txtoskIP3"
        Me.txtoskIP3.Size = New System.Drawing.Size(58, 27)
        Me.txtoskIP3.TabIndex = 2
        Me.txtoskIP3.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtoskIP2
        '
        Me.txtoskIP2.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.txtoskIP2.Font = New System.Drawing.Font("Microsoft Sans Serif", 13.0!)
        Me.txtoskIP2.Location = New System.Drawing.Point(112, 14)
        Me.txtoskIP2.MaxLength = 3
        Me.txtoskIP2.Name = "txtoskIP2"
        Me.txtoskIP2.Size = New System.Drawing.Size(58, 27)
        Me.txtoskIP2.TabIndex = 1
        Me.txtoskIP2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'btnGo
        '
        Me.btnGo.AutoSize = True
        Me.btnGo.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold)
        Me.btnGo.Location = New System.Drawing.Point(187, 154)
        Me.btnGo.Name = "btnGo"
        Me.btnGo.Size = New System.Drawing.Size(133, 46)
        Me.btnGo.TabIndex = 4
        Me.btnGo.Text = "Continue"
        Me.btnGo.UseVisualStyleBackColor = True
        '
        'frmSetIP
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.DodgerBlue
        Me.ClientSize = New System.Drawing.Size(504, 225)
        Me.Controls.Add(Me.btnGo)
        Me.Controls.Add(Me.DoubleBufferedPanel1)
        Me.Controls.Add(Me.btnClose)
        Me.Controls.Add(Me.lblFormTitle)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Name = "frmSetIP"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "frmSetIP"
        Me.DoubleBufferedPanel1.ResumeLayout(False)
        Me.DoubleBufferedPanel1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents lblFormTitle As Label
    Friend WithEvents btnClose As Button
    Friend WithEvents cboxPresetIP1 As ComboBox
    Friend WithEvents DoubleBufferedPanel1 As DoubleBufferedPanel
    Friend WithEvents Label3 As Label
    Friend WithEvents Label2 As Label
    Friend WithEvents Label1 As Label
    Friend WithEvents txtoskIP4 As OnScreenKeyboard.TextBoxEx.TextBoxEx
    Friend WithEvents txtoskIP3 As OnScreenKeyboard.TextBoxEx.TextBoxEx
    Friend WithEvents txtoskIP2 As OnScreenKeyboard.TextBoxEx.TextBoxEx
    Friend WithEvents btnGo As Button
End Class
End Namespace
