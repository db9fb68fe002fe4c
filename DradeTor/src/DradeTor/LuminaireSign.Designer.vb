Namespace DradeTor
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class LuminaireSign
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
        Me.components = New System.ComponentModel.Container()
        Me.ContextMenuStrip1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.DeleteToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.picboxSign = New System.Windows.Forms.PictureBox()
        Me.lblSignName = New System.Windows.Forms.Label()
        Me.tmrBlinkIcon = New System.Windows.Forms.Timer(Me.components)
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.ContextMenuStrip1.SuspendLayout()
        CType(Me.picboxSign, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'ContextMenuStrip1
        '
        Me.ContextMenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.DeleteToolStripMenuItem})
        Me.ContextMenuStrip1.Name = "ContextMenuStrip1"
        Me.ContextMenuStrip1.Size = New System.Drawing.Size(108, 26)
        '
        'DeleteToolStripMenuItem
        '
        Me.DeleteToolStripMenuItem.Image = Global.App.LocalizedImages.Cancel_24
        Me.DeleteToolStripMenuItem.Name = "DeleteToolStripMenuItem"
        Me.DeleteToolStripMenuItem.Size = New System.Drawing.Size(107, 22)
        Me.DeleteToolStripMenuItem.Text = "Delete"
        '
        'picboxSign
        '
        Me.picboxSign.BackColor = System.Drawing.Color.Transparent
        Me.picboxSign.Dock = System.Windows.Forms.DockStyle.Fill
        Me.picboxSign.Image = Global.App.LocalizedImages.exit_sign_circle_45
        Me.picboxSign.Location = New System.Drawing.Point(3, 23)
        Me.picboxSign.Margin = New System.Windows.Forms.Padding(2)
        Me.picboxSign.Name = "picboxSign"
        Me.picboxSign.Size = New System.Drawing.Size(82, 40)
        Me.picboxSign.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.picboxSign.TabIndex = 0
        Me.picboxSign.TabStop = False
        '
        'lblSignName
        '
        Me.lblSignName.AutoEllipsis = True
        Me.lblSignName.AutoSize = True
        Me.lblSignName.BackColor = System.Drawing.Color.Transparent
        Me.lblSignName.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblSignName.Font = New System.Drawing.Font("Consolas", 11.0!)
        Me.lblSignName.Location = New System.Drawing.Point(1, 1)
        Me.lblSignName.Margin = New System.Windows.Forms.Padding(0)
        Me.lblSignName.Name = "lblSignName"
        Me.lblSignName.Padding = New System.Windows.Forms.Padding(0, 1, 0, 0)
        Me.lblSignName.Size = New System.Drawing.Size(86, 19)
        Me.lblSignName.TabIndex = 1
        Me.lblSignName.Text = "Name"
        Me.lblSignName.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'tmrBlinkIcon
        '
        Me.tmrBlinkIcon.Interval = 400
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.AutoSize = True
        Me.TableLayoutPanel1.BackColor = System.Drawing.Color.Transparent
        Me.TableLayoutPanel1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.TableLayoutPanel1.CellBorderStyle = System.Windows.Forms.TableLayoutPanelCellBorderStyle.[Single]
        Me.TableLayoutPanel1.ColumnCount = 1
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.picboxSign, 0, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.lblSignName, 0, 0)
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel1.Margin = New System.Windows.Forms.Padding(1)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 2
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 30.76923!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 69.23077!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(88, 66)
        Me.TableLayoutPanel1.TabIndex = 2
        '
        'LuminaireSign
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.BackColor = System.Drawing.Color.Transparent
        Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.DoubleBuffered = True
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.Name = "LuminaireSign"
        Me.Size = New System.Drawing.Size(88, 66)
        Me.ContextMenuStrip1.ResumeLayout(False)
        CType(Me.picboxSign, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

	End Sub
	Friend WithEvents picboxSign As System.Windows.Forms.PictureBox
	Friend WithEvents ContextMenuStrip1 As System.Windows.Forms.ContextMenuStrip
	Friend WithEvents DeleteToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
	Friend WithEvents lblSignName As System.Windows.Forms.Label
	Friend WithEvents tmrBlinkIcon As System.Windows.Forms.Timer
	Friend WithEvents TableLayoutPanel1 As TableLayoutPanel
End Class
End Namespace
