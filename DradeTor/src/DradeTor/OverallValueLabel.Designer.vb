Namespace DradeTor
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class OverallValueLabel
    Inherits System.Windows.Forms.UserControl

    'UserControl overrides dispose to clean up the component list.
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
        Me.lblValue = New System.Windows.Forms.Label()
        Me.lblValueName = New System.Windows.Forms.Label()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'lblValue
        '
        Me.lblValue.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblValue.Font = New System.Drawing.Font("Tahoma", 29.25!)
        Me.lblValue.ImageAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.lblValue.Location = New System.Drawing.Point(3, 0)
        Me.lblValue.Name = "lblValue"
        Me.lblValue.Size = New System.Drawing.Size(75, 66)
        Me.lblValue.TabIndex = 0
        Me.lblValue.Text = "32.56"
        Me.lblValue.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        '
        'lblValueName
        '
        Me.lblValueName.AutoEllipsis = True
        Me.lblValueName.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblValueName.Font = New System.Drawing.Font("Tahoma", 10.25!)
        Me.lblValueName.ForeColor = System.Drawing.SystemColors.ControlDarkDark
        Me.lblValueName.Location = New System.Drawing.Point(3, 66)
        Me.lblValueName.Name = "lblValueName"
        Me.lblValueName.Padding = New System.Windows.Forms.Padding(0, 5, 0, 0)
        Me.lblValueName.Size = New System.Drawing.Size(75, 55)
        Me.lblValueName.TabIndex = 1
        Me.lblValueName.Text = "Value name"
        Me.lblValueName.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.ColumnCount = 1
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel1.Controls.Add(Me.lblValue, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.lblValueName, 0, 1)
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 2
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 55.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 45.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(81, 121)
        Me.TableLayoutPanel1.TabIndex = 2
        '
        'OverallValueLabel
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.Name = "OverallValueLabel"
        Me.Size = New System.Drawing.Size(81, 121)
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents lblValue As Label
    Friend WithEvents lblValueName As Label
    Friend WithEvents TableLayoutPanel1 As TableLayoutPanel
End Class
End Namespace
