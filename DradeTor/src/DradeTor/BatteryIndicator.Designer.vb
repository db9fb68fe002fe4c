Namespace DradeTor
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class BatteryIndicator
    Inherits System.Windows.Forms.UserControl

    'UserControl esegue l'override del metodo Dispose per pulire l'elenco dei componenti.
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

    'Richiesto da Progettazione Windows Form
    Private components As System.ComponentModel.IContainer

    'NOTA: la procedura che segue è richiesta da Progettazione Windows Form
    'Può essere modificata in Progettazione Windows Form.  
    'Non modificarla mediante l'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.picboxBatterySchem = New System.Windows.Forms.PictureBox()
        CType(Me.picboxBatterySchem, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'picboxBatterySchem
        '
        Me.picboxBatterySchem.Dock = System.Windows.Forms.DockStyle.Fill
        Me.picboxBatterySchem.Image = Global.App.LocalizedImages.battery_empty_cut2
        Me.picboxBatterySchem.Location = New System.Drawing.Point(0, 0)
        Me.picboxBatterySchem.Name = "picboxBatterySchem"
        Me.picboxBatterySchem.Size = New System.Drawing.Size(150, 55)
        Me.picboxBatterySchem.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.picboxBatterySchem.TabIndex = 0
        Me.picboxBatterySchem.TabStop = False
        '
        'BatteryIndicator
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.Controls.Add(Me.picboxBatterySchem)
        Me.Name = "BatteryIndicator"
        Me.Size = New System.Drawing.Size(150, 55)
        CType(Me.picboxBatterySchem, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents picboxBatterySchem As PictureBox
End Class
End Namespace
