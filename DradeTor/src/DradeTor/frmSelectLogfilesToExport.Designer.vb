Namespace DradeTor
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmSelectLogfilesToExport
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
        Me.components = New System.ComponentModel.Container()
        Me.chklbLogfiles = New System.Windows.Forms.CheckedListBox()
        Me.btnClose = New System.Windows.Forms.Button()
        Me.lblSelectLogFilesTitle = New System.Windows.Forms.Label()
        Me.btnExportFilesToUSB = New System.Windows.Forms.Button()
        Me.lblUSBdriveTitle = New System.Windows.Forms.Label()
        Me.lblDriveAvailableSpaceTitle = New System.Windows.Forms.Label()
        Me.lblDriveAvailableSpace = New System.Windows.Forms.Label()
        Me.lblLogsSizeTitle = New System.Windows.Forms.Label()
        Me.lblLogsSize = New System.Windows.Forms.Label()
        Me.cboxUSBdrives = New System.Windows.Forms.ComboBox()
        Me.tmrUpdateUSB_andCapacity = New System.Windows.Forms.Timer(Me.components)
        Me.pbarFileCopying = New System.Windows.Forms.ProgressBar()
        Me.SuspendLayout()
        '
        'chklbLogfiles
        '
        Me.chklbLogfiles.CheckOnClick = True
        Me.chklbLogfiles.Font = New System.Drawing.Font(Support.AppStrings.FontName(), 14.0!)
        Me.chklbLogfiles.FormattingEnabled = True
        Me.chklbLogfiles.IntegralHeight = False
        Me.chklbLogfiles.Location = New System.Drawing.Point(57, 62)
        Me.chklbLogfiles.Name = Support.AppStrings.LogfilesListName()
        Me.chklbLogfiles.Size = New System.Drawing.Size(353, 289)
        Me.chklbLogfiles.TabIndex = 0
        '
        'btnClose
        '
        Me.btnClose.Image = Global.App.LocalizedImages.Close_Window_48
        Me.btnClose.Location = New System.Drawing.Point(540, 1)
        Me.btnClose.Name = Support.AppStrings.CloseButtonName()
        Me.btnClose.Size = New System.Drawing.Size(30, 30)
        Me.btnClose.TabIndex = 55
        Me.btnClose.UseVisualStyleBackColor = True
        '
        'lblSelectLogFilesTitle
        '
        Me.lblSelectLogFilesTitle.AutoEllipsis = True
        Me.lblSelectLogFilesTitle.Font = New System.Drawing.Font(Support.AppStrings.FontName(), 20.0!)
        Me.lblSelectLogFilesTitle.ForeColor = System.Drawing.Color.White
        Me.lblSelectLogFilesTitle.Location = New System.Drawing.Point(57, 15)
        Me.lblSelectLogFilesTitle.Name = Support.AppStrings.TitleLabelName()
        Me.lblSelectLogFilesTitle.Size = New System.Drawing.Size(353, 41)
        Me.lblSelectLogFilesTitle.TabIndex = 54
        Me.lblSelectLogFilesTitle.Text = Support.AppStrings.TitleLabelText()
        Me.lblSelectLogFilesTitle.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'btnExportFilesToUSB
        '
        Me.btnExportFilesToUSB.Font = New System.Drawing.Font(Support.AppStrings.FontName(), 10.0!)
        Me.btnExportFilesToUSB.Location = New System.Drawing.Point(419, 306)
        Me.btnExportFilesToUSB.Name = Support.AppStrings.ExportButtonName()
        Me.btnExportFilesToUSB.Size = New System.Drawing.Size(133, 45)
        Me.btnExportFilesToUSB.TabIndex = 56
        Me.btnExportFilesToUSB.Text = Support.AppStrings.ExportButtonText()
        Me.btnExportFilesToUSB.UseVisualStyleBackColor = True
        '
        'lblUSBdriveTitle
        '
        Me.lblUSBdriveTitle.AutoEllipsis = True
        Me.lblUSBdriveTitle.Font = New System.Drawing.Font(Support.AppStrings.FontName(), 10.0!, System.Drawing.FontStyle.Bold)
        Me.lblUSBdriveTitle.ForeColor = System.Drawing.Color.White
        Me.lblUSBdriveTitle.Location = New System.Drawing.Point(416, 62)
        Me.lblUSBdriveTitle.Name = Support.AppStrings.UsbDriveTitleName()
        Me.lblUSBdriveTitle.Size = New System.Drawing.Size(136, 28)
        Me.lblUSBdriveTitle.TabIndex = 57
        Me.lblUSBdriveTitle.Text = Support.AppStrings.UsbDriveTitleText()
        Me.lblUSBdriveTitle.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblDriveAvailableSpaceTitle
        '
        Me.lblDriveAvailableSpaceTitle.AutoEllipsis = True
        Me.lblDriveAvailableSpaceTitle.Font = New System.Drawing.Font(Support.AppStrings.FontName(), 10.0!, System.Drawing.FontStyle.Bold)
        Me.lblDriveAvailableSpaceTitle.ForeColor = System.Drawing.Color.White
        Me.lblDriveAvailableSpaceTitle.Location = New System.Drawing.Point(416, 140)
        Me.lblDriveAvailableSpaceTitle.Name = Support.AppStrings.AvailableSpaceTitleName()
        Me.lblDriveAvailableSpaceTitle.Size = New System.Drawing.Size(136, 30)
        Me.lblDriveAvailableSpaceTitle.TabIndex = 59
        Me.lblDriveAvailableSpaceTitle.Text = Support.AppStrings.AvailableSpaceTitleText()
        Me.lblDriveAvailableSpaceTitle.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblDriveAvailableSpace
        '
        Me.lblDriveAvailableSpace.AutoEllipsis = True
        Me.lblDriveAvailableSpace.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblDriveAvailableSpace.Font = New System.Drawing.Font(Support.AppStrings.FontName(), 10.0!, System.Drawing.FontStyle.Bold)
        Me.lblDriveAvailableSpace.ForeColor = System.Drawing.Color.White
        Me.lblDriveAvailableSpace.Location = New System.Drawing.Point(416, 170)
        Me.lblDriveAvailableSpace.Name = Support.AppStrings.AvailableSpaceLabelName()
        Me.lblDriveAvailableSpace.Size = New System.Drawing.Size(136, 30)
        Me.lblDriveAvailableSpace.TabIndex = 60
        Me.lblDriveAvailableSpace.Text = Support.AppStrings.NoValueText()
        Me.lblDriveAvailableSpace.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblLogsSizeTitle
        '
        Me.lblLogsSizeTitle.AutoEllipsis = True
        Me.lblLogsSizeTitle.Font = New System.Drawing.Font(Support.AppStrings.FontName(), 10.0!, System.Drawing.FontStyle.Bold)
        Me.lblLogsSizeTitle.ForeColor = System.Drawing.Color.White
        Me.lblLogsSizeTitle.Location = New System.Drawing.Point(416, 215)
        Me.lblLogsSizeTitle.Name = Support.AppStrings.LogsSizeTitleName()
        Me.lblLogsSizeTitle.Size = New System.Drawing.Size(136, 30)
        Me.lblLogsSizeTitle.TabIndex = 60
        Me.lblLogsSizeTitle.Text = Support.AppStrings.LogsSizeTitleText()
        Me.lblLogsSizeTitle.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblLogsSize
        '
        Me.lblLogsSize.AutoEllipsis = True
        Me.lblLogsSize.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblLogsSize.Font = New System.Drawing.Font(Support.AppStrings.FontName(), 10.0!, System.Drawing.FontStyle.Bold)
        Me.lblLogsSize.ForeColor = System.Drawing.Color.White
        Me.lblLogsSize.Location = New System.Drawing.Point(416, 245)
        Me.lblLogsSize.Name = Support.AppStrings.LogsSizeLabelName()
        Me.lblLogsSize.Size = New System.Drawing.Size(136, 30)
        Me.lblLogsSize.TabIndex = 62
        Me.lblLogsSize.Text = Support.AppStrings.NoValueText()
        Me.lblLogsSize.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'cboxUSBdrives
        '
        Me.cboxUSBdrives.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboxUSBdrives.Font = New System.Drawing.Font(Support.AppStrings.FontName(), 10.0!, System.Drawing.FontStyle.Bold)
        Me.cboxUSBdrives.FormattingEnabled = True
        Me.cboxUSBdrives.Location = New System.Drawing.Point(416, 93)
        Me.cboxUSBdrives.Name = Support.AppStrings.UsbDrivesComboName()
        Me.cboxUSBdrives.Size = New System.Drawing.Size(136, 24)
        Me.cboxUSBdrives.TabIndex = 63
        '
        'tmrUpdateUSB_andCapacity
        '
        Me.tmrUpdateUSB_andCapacity.Enabled = True
        Me.tmrUpdateUSB_andCapacity.Interval = 1000
        '
        'pbarFileCopying
        '
        Me.pbarFileCopying.Location = New System.Drawing.Point(1, 366)
        Me.pbarFileCopying.Name = Support.AppStrings.ProgressBarName()
        Me.pbarFileCopying.Size = New System.Drawing.Size(569, 17)
        Me.pbarFileCopying.TabIndex = 64
        '
        'frmSelectLogfilesToExport
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.DodgerBlue
        Me.ClientSize = New System.Drawing.Size(570, 399)
        Me.Controls.Add(Me.pbarFileCopying)
        Me.Controls.Add(Me.cboxUSBdrives)
        Me.Controls.Add(Me.lblDriveAvailableSpace)
        Me.Controls.Add(Me.lblDriveAvailableSpaceTitle)
        Me.Controls.Add(Me.lblLogsSize)
        Me.Controls.Add(Me.lblUSBdriveTitle)
        Me.Controls.Add(Me.lblLogsSizeTitle)
        Me.Controls.Add(Me.btnExportFilesToUSB)
        Me.Controls.Add(Me.btnClose)
        Me.Controls.Add(Me.lblSelectLogFilesTitle)
        Me.Controls.Add(Me.chklbLogfiles)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Name = Support.AppStrings.ExportFormName()
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = Support.AppStrings.ExportFormName()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents chklbLogfiles As CheckedListBox
    Friend WithEvents btnClose As Button
    Friend WithEvents lblSelectLogFilesTitle As Label
    Friend WithEvents btnExportFilesToUSB As Button
    Friend WithEvents lblUSBdriveTitle As Label
    Friend WithEvents lblDriveAvailableSpace As Label
    Friend WithEvents lblDriveAvailableSpaceTitle As Label
    Friend WithEvents lblLogsSizeTitle As Label
    Friend WithEvents lblLogsSize As Label
    Friend WithEvents cboxUSBdrives As ComboBox
    Friend WithEvents tmrUpdateUSB_andCapacity As Timer
    Friend WithEvents pbarFileCopying As ProgressBar
End Class
End Namespace
