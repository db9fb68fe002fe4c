Namespace DradeTor
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class SpectrumVolumeDisplay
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
        Me.lblAvg = New System.Windows.Forms.Label()
        Me.tlpAvg = New System.Windows.Forms.TableLayoutPanel()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.lblTopLine = New System.Windows.Forms.Label()
        Me.pBar = New DradeTor.VerticalProgressBar()
        Me.tlpAvg.SuspendLayout()
        Me.SuspendLayout()
        '
        'lblAvg
        '
        Me.lblAvg.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblAvg.AutoEllipsis = True
        Me.lblAvg.BackColor = System.Drawing.Color.Transparent
        Me.lblAvg.Font = New System.Drawing.Font("Lucida Handwriting", 9.5!)
        Me.lblAvg.ForeColor = System.Drawing.Color.Black
        Me.lblAvg.Location = New System.Drawing.Point(0, 0)
        Me.lblAvg.Margin = New System.Windows.Forms.Padding(0)
        Me.lblAvg.Name = "lblAvg"
        Me.lblAvg.Size = New System.Drawing.Size(53, 23)
        Me.lblAvg.TabIndex = 1
        Me.lblAvg.Text = "-9999"
        Me.lblAvg.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'tlpAvg
        '
        Me.tlpAvg.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.tlpAvg.ColumnCount = 1
        Me.tlpAvg.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.tlpAvg.Controls.Add(Me.Label1, 0, 1)
        Me.tlpAvg.Controls.Add(Me.lblAvg, 0, 0)
        Me.tlpAvg.Location = New System.Drawing.Point(2, 0)
        Me.tlpAvg.Name = "tlpAvg"
        Me.tlpAvg.RowCount = 2
        Me.tlpAvg.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.tlpAvg.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 7.0!))
        Me.tlpAvg.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.tlpAvg.Size = New System.Drawing.Size(53, 28)
        Me.tlpAvg.TabIndex = 2
        '
        'Label1
        '
        Me.Label1.AutoEllipsis = True
        Me.Label1.BackColor = System.Drawing.Color.DarkViolet
        Me.Label1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label1.Font = New System.Drawing.Font("Lucida Handwriting", 11.0!)
        Me.Label1.ForeColor = System.Drawing.Color.Gainsboro
        Me.Label1.Location = New System.Drawing.Point(0, 23)
        Me.Label1.Margin = New System.Windows.Forms.Padding(0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(53, 7)
        Me.Label1.TabIndex = 2
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblTopLine
        '
        Me.lblTopLine.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblTopLine.AutoEllipsis = True
        Me.lblTopLine.BackColor = System.Drawing.Color.FromArgb(CType(CType(232, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(118, Byte), Integer))
        Me.lblTopLine.Font = New System.Drawing.Font("Lucida Handwriting", 11.0!)
        Me.lblTopLine.ForeColor = System.Drawing.Color.Gainsboro
        Me.lblTopLine.Location = New System.Drawing.Point(0, 41)
        Me.lblTopLine.Margin = New System.Windows.Forms.Padding(0)
        Me.lblTopLine.Name = "lblTopLine"
        Me.lblTopLine.Size = New System.Drawing.Size(57, 5)
        Me.lblTopLine.TabIndex = 3
        Me.lblTopLine.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'pBar
        '
        Me.pBar.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pBar.Location = New System.Drawing.Point(14, 29)
        Me.pBar.Name = "pBar"
        Me.pBar.Size = New System.Drawing.Size(27, 294)
        Me.pBar.TabIndex = 0
        '
        'SpectrumVolumeDisplay
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.tlpAvg)
        Me.Controls.Add(Me.lblTopLine)
        Me.Controls.Add(Me.pBar)
        Me.Name = "SpectrumVolumeDisplay"
        Me.Size = New System.Drawing.Size(57, 323)
        Me.tlpAvg.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents pBar As VerticalProgressBar
    Friend WithEvents lblAvg As System.Windows.Forms.Label
    Friend WithEvents tlpAvg As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents lblTopLine As System.Windows.Forms.Label
End Class
End Namespace
