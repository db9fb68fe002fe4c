Namespace DradeTor
Partial Class frmInstallationWizard
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle8 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle9 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle10 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle11 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle12 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle13 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle14 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle15 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle16 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle17 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle18 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle19 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle20 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle21 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle22 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle23 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle24 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle25 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.lblWirelessNetConfigWizardTitle = New System.Windows.Forms.Label()
        Me.tabStep6 = New System.Windows.Forms.TabPage()
        Me.lblFailedDevicesSum = New System.Windows.Forms.Label()
        Me.dgvInstallWizardFailedDevices = New System.Windows.Forms.DataGridView()
        Me.Col_Failed_Devices_UID = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Col_Failed_Devices_Name = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Col_Failed_Devices_Type = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.btnFinishInstallWizard = New System.Windows.Forms.Button()
        Me.lblInstallWizardResult = New System.Windows.Forms.Label()
        Me.tabStep5 = New System.Windows.Forms.TabPage()
        Me.txtInstallWizardΝIDDisplay = New DradeTor.OnScreenKeyboard.TextBoxEx.TextBoxEx()
        Me.tlpCurrentStateTplContainer = New System.Windows.Forms.TableLayoutPanel()
        Me.tlpCurrentStateControlsContainer = New System.Windows.Forms.TableLayoutPanel()
        Me.lblConfigChangeProgressStatus = New System.Windows.Forms.Label()
        Me.picboxConfigChangeProgressStatus = New System.Windows.Forms.PictureBox()
        Me.txtInstallWizardRFChannelDisplay = New DradeTor.OnScreenKeyboard.TextBoxEx.TextBoxEx()
        Me.txtInstallWizardSIDDisplay = New DradeTor.OnScreenKeyboard.TextBoxEx.TextBoxEx()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.pbarSIDChangeProgress = New System.Windows.Forms.ProgressBar()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.lblRunningTargetGwayTitle = New System.Windows.Forms.Label()
        Me.dgvInstallWizardRunningTargetGway = New System.Windows.Forms.DataGridView()
        Me.Col_RunningTargetGwayUID = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Col_RunningTargetGwayName = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Col_RunningTargetGwayConnType = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Col_RunningTargetGwayIPorSerial = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.lblRemainingDevicesRatio = New System.Windows.Forms.Label()
        Me.lblRemainingDevicesTitle = New System.Windows.Forms.Label()
        Me.tabStep4 = New System.Windows.Forms.TabPage()
        Me.TableLayoutPanel3 = New System.Windows.Forms.TableLayoutPanel()
        Me.txtoskInstallWizardΝID = New DradeTor.OnScreenKeyboard.TextBoxEx.TextBoxEx()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.btnStep4Cancel = New System.Windows.Forms.Button()
        Me.btnStep4Continue = New System.Windows.Forms.Button()
        Me.chkInstallWizardCustomSettings = New System.Windows.Forms.CheckBox()
        Me.TableLayoutPanel2 = New System.Windows.Forms.TableLayoutPanel()
        Me.cboxInstallWizardRfChannel = New System.Windows.Forms.ComboBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.txtoskInstallWizardSID = New DradeTor.OnScreenKeyboard.TextBoxEx.TextBoxEx()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.lblInstallWizardTargetGwayTitle = New System.Windows.Forms.Label()
        Me.dgvInstallWizardTargetGway = New System.Windows.Forms.DataGridView()
        Me.Col_TargetGwayUID = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Col_TargetGwayNID = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Col_TargetGwayName = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Col_TargetGwayConnType = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Col_TargetGwayIPorSerial = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.tabStep3 = New System.Windows.Forms.TabPage()
        Me.tlpAutoDetectionTotalFound = New System.Windows.Forms.TableLayoutPanel()
        Me.lblDevicesFoundValue = New System.Windows.Forms.Label()
        Me.lblDevicesFoundTitle = New System.Windows.Forms.Label()
        Me.lblDevicesScanningCountdown = New System.Windows.Forms.Label()
        Me.lblDevicesScanningCountdownTitle = New System.Windows.Forms.Label()
        Me.btnStep3Cancel = New System.Windows.Forms.Button()
        Me.btnDevicesReScan = New System.Windows.Forms.Button()
        Me.btnStep3Continue = New System.Windows.Forms.Button()
        Me.dgvInstallWizardFoundDevices = New System.Windows.Forms.DataGridView()
        Me.Col_InstallWizardUnregDeviceUID = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Col_InstallWizardUnregDeviceType = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Col_InstallWizardUnregDeviceRegistered = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.lblInstallWizardFoundDevicesTitle = New System.Windows.Forms.Label()
        Me.tabStep2 = New System.Windows.Forms.TabPage()
        Me.picboxGwaysListLoading = New System.Windows.Forms.PictureBox()
        Me.lblGwaysListWarning = New System.Windows.Forms.Label()
        Me.btnStep2Cancel = New System.Windows.Forms.Button()
        Me.btnStep2Continue = New System.Windows.Forms.Button()
        Me.dgvInstallWizardGwaysList = New System.Windows.Forms.DataGridView()
        Me.Col_InstallWizardGwayName = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Col_InstallWizardGwayUID = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Col_InstallWizardGwaySID = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Col_InstallWizardGwayNID = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Col_InstallWizardGwayRFChannel = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Col_InstallWizardGwayConnType = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Col_InstallWizardGwayIPorSerial = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.lblGwaysListTitle = New System.Windows.Forms.Label()
        Me.tabStep1 = New System.Windows.Forms.TabPage()
        Me.btnStep1Cancel = New System.Windows.Forms.Button()
        Me.btnAddNewNetwork = New System.Windows.Forms.Button()
        Me.btnModifyExistingNetwork = New System.Windows.Forms.Button()
        Me.tbcInstallWizard = New DradeTor.CustomTabControl()
        Me.tabStep6.SuspendLayout()
        CType(Me.dgvInstallWizardFailedDevices, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tabStep5.SuspendLayout()
        Me.tlpCurrentStateTplContainer.SuspendLayout()
        Me.tlpCurrentStateControlsContainer.SuspendLayout()
        CType(Me.picboxConfigChangeProgressStatus, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgvInstallWizardRunningTargetGway, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tabStep4.SuspendLayout()
        Me.TableLayoutPanel3.SuspendLayout()
        Me.TableLayoutPanel2.SuspendLayout()
        Me.TableLayoutPanel1.SuspendLayout()
        CType(Me.dgvInstallWizardTargetGway, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tabStep3.SuspendLayout()
        Me.tlpAutoDetectionTotalFound.SuspendLayout()
        CType(Me.dgvInstallWizardFoundDevices, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tabStep2.SuspendLayout()
        CType(Me.picboxGwaysListLoading, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgvInstallWizardGwaysList, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tabStep1.SuspendLayout()
        Me.tbcInstallWizard.SuspendLayout()
        Me.SuspendLayout()
        '
        'lblWirelessNetConfigWizardTitle
        '
        Me.lblWirelessNetConfigWizardTitle.Font = New System.Drawing.Font("Segoe UI", 18.0!)
        Me.lblWirelessNetConfigWizardTitle.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.lblWirelessNetConfigWizardTitle.Location = New System.Drawing.Point(12, 5)
        Me.lblWirelessNetConfigWizardTitle.Name = "lblWirelessNetConfigWizardTitle"
        Me.lblWirelessNetConfigWizardTitle.Size = New System.Drawing.Size(774, 31)
        Me.lblWirelessNetConfigWizardTitle.TabIndex = 133
        Me.lblWirelessNetConfigWizardTitle.Text = "Network Configuration Wizard"
        Me.lblWirelessNetConfigWizardTitle.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'tabStep6
        '
        Me.tabStep6.Controls.Add(Me.lblFailedDevicesSum)
        Me.tabStep6.Controls.Add(Me.dgvInstallWizardFailedDevices)
        Me.tabStep6.Controls.Add(Me.btnFinishInstallWizard)
        Me.tabStep6.Controls.Add(Me.lblInstallWizardResult)
        Me.tabStep6.Location = New System.Drawing.Point(4, 22)
        Me.tabStep6.Name = "tabStep6"
        Me.tabStep6.Padding = New System.Windows.Forms.Padding(3)
        Me.tabStep6.Size = New System.Drawing.Size(709, 313)
        Me.tabStep6.TabIndex = 5
        Me.tabStep6.Text = "Exit"
        Me.tabStep6.UseVisualStyleBackColor = True
        '
        'lblFailedDevicesSum
        '
        Me.lblFailedDevicesSum.Font = New System.Drawing.Font("Segoe UI", 14.0!)
        Me.lblFailedDevicesSum.Location = New System.Drawing.Point(176, 259)
        Me.lblFailedDevicesSum.Name = "lblFailedDevicesSum"
        Me.lblFailedDevicesSum.Size = New System.Drawing.Size(161, 31)
        Me.lblFailedDevicesSum.TabIndex = 138
        Me.lblFailedDevicesSum.Text = "Failed Devices:"
        Me.lblFailedDevicesSum.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.lblFailedDevicesSum.Visible = False
        '
        'dgvInstallWizardFailedDevices
        '
        Me.dgvInstallWizardFailedDevices.AccessibleName = "GwayDevsListType"
        Me.dgvInstallWizardFailedDevices.AllowUserToAddRows = False
        Me.dgvInstallWizardFailedDevices.AllowUserToDeleteRows = False
        Me.dgvInstallWizardFailedDevices.AllowUserToResizeColumns = False
        Me.dgvInstallWizardFailedDevices.AllowUserToResizeRows = False
        Me.dgvInstallWizardFailedDevices.BackgroundColor = System.Drawing.SystemColors.ButtonFace
        Me.dgvInstallWizardFailedDevices.CellBorderStyle = System.Windows.Forms.DataGridViewCellBorderStyle.SingleHorizontal
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle1.BackColor = System.Drawing.Color.WhiteSmoke
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        DataGridViewCellStyle1.ForeColor = System.Drawing.Color.Black
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.Color.DodgerBlue
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.Color.White
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvInstallWizardFailedDevices.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle1
        Me.dgvInstallWizardFailedDevices.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Col_Failed_Devices_UID, Me.Col_Failed_Devices_Name, Me.Col_Failed_Devices_Type})
        Me.dgvInstallWizardFailedDevices.Cursor = System.Windows.Forms.Cursors.Arrow
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle2.BackColor = System.Drawing.Color.WhiteSmoke
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Segoe UI", 10.25!)
        DataGridViewCellStyle2.ForeColor = System.Drawing.Color.Blue
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.Color.WhiteSmoke
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.Color.Blue
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgvInstallWizardFailedDevices.DefaultCellStyle = DataGridViewCellStyle2
        Me.dgvInstallWizardFailedDevices.Location = New System.Drawing.Point(180, 82)
        Me.dgvInstallWizardFailedDevices.MultiSelect = False
        Me.dgvInstallWizardFailedDevices.Name = "dgvInstallWizardFailedDevices"
        Me.dgvInstallWizardFailedDevices.ReadOnly = True
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle3.BackColor = System.Drawing.Color.WhiteSmoke
        DataGridViewCellStyle3.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        DataGridViewCellStyle3.ForeColor = System.Drawing.Color.Black
        DataGridViewCellStyle3.SelectionBackColor = System.Drawing.Color.DodgerBlue
        DataGridViewCellStyle3.SelectionForeColor = System.Drawing.Color.White
        DataGridViewCellStyle3.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvInstallWizardFailedDevices.RowHeadersDefaultCellStyle = DataGridViewCellStyle3
        Me.dgvInstallWizardFailedDevices.RowHeadersWidth = 50
        Me.dgvInstallWizardFailedDevices.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing
        Me.dgvInstallWizardFailedDevices.RowTemplate.Height = 36
        Me.dgvInstallWizardFailedDevices.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvInstallWizardFailedDevices.Size = New System.Drawing.Size(348, 166)
        Me.dgvInstallWizardFailedDevices.TabIndex = 137
        Me.dgvInstallWizardFailedDevices.Visible = False
        '
        'Col_Failed_Devices_UID
        '
        Me.Col_Failed_Devices_UID.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle4.NullValue = Nothing
        Me.Col_Failed_Devices_UID.DefaultCellStyle = DataGridViewCellStyle4
        Me.Col_Failed_Devices_UID.FillWeight = 78.0!
        Me.Col_Failed_Devices_UID.HeaderText = "Unique ID"
        Me.Col_Failed_Devices_UID.Name = "Col_Failed_Devices_UID"
        Me.Col_Failed_Devices_UID.ReadOnly = True
        Me.Col_Failed_Devices_UID.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.Col_Failed_Devices_UID.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'Col_Failed_Devices_Name
        '
        Me.Col_Failed_Devices_Name.HeaderText = "Name"
        Me.Col_Failed_Devices_Name.Name = "Col_Failed_Devices_Name"
        Me.Col_Failed_Devices_Name.ReadOnly = True
        Me.Col_Failed_Devices_Name.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.Col_Failed_Devices_Name.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'Col_Failed_Devices_Type
        '
        Me.Col_Failed_Devices_Type.HeaderText = "Type"
        Me.Col_Failed_Devices_Type.Name = "Col_Failed_Devices_Type"
        Me.Col_Failed_Devices_Type.ReadOnly = True
        Me.Col_Failed_Devices_Type.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.Col_Failed_Devices_Type.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'btnFinishInstallWizard
        '
        Me.btnFinishInstallWizard.Font = New System.Drawing.Font("Segoe UI", 13.0!, System.Drawing.FontStyle.Bold)
        Me.btnFinishInstallWizard.Location = New System.Drawing.Point(343, 254)
        Me.btnFinishInstallWizard.Name = "btnFinishInstallWizard"
        Me.btnFinishInstallWizard.Size = New System.Drawing.Size(185, 36)
        Me.btnFinishInstallWizard.TabIndex = 136
        Me.btnFinishInstallWizard.Text = "Finish"
        Me.btnFinishInstallWizard.UseVisualStyleBackColor = True
        '
        'lblInstallWizardResult
        '
        Me.lblInstallWizardResult.Font = New System.Drawing.Font("Segoe UI", 14.0!)
        Me.lblInstallWizardResult.Location = New System.Drawing.Point(98, 36)
        Me.lblInstallWizardResult.Name = "lblInstallWizardResult"
        Me.lblInstallWizardResult.Size = New System.Drawing.Size(513, 31)
        Me.lblInstallWizardResult.TabIndex = 132
        Me.lblInstallWizardResult.Text = "Result Title Message"
        Me.lblInstallWizardResult.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'tabStep5
        '
        Me.tabStep5.Controls.Add(Me.txtInstallWizardΝIDDisplay)
        Me.tabStep5.Controls.Add(Me.tlpCurrentStateTplContainer)
        Me.tabStep5.Controls.Add(Me.txtInstallWizardRFChannelDisplay)
        Me.tabStep5.Controls.Add(Me.txtInstallWizardSIDDisplay)
        Me.tabStep5.Controls.Add(Me.Label2)
        Me.tabStep5.Controls.Add(Me.pbarSIDChangeProgress)
        Me.tabStep5.Controls.Add(Me.Label11)
        Me.tabStep5.Controls.Add(Me.Label12)
        Me.tabStep5.Controls.Add(Me.lblRunningTargetGwayTitle)
        Me.tabStep5.Controls.Add(Me.dgvInstallWizardRunningTargetGway)
        Me.tabStep5.Controls.Add(Me.lblRemainingDevicesRatio)
        Me.tabStep5.Controls.Add(Me.lblRemainingDevicesTitle)
        Me.tabStep5.Location = New System.Drawing.Point(4, 22)
        Me.tabStep5.Name = "tabStep5"
        Me.tabStep5.Padding = New System.Windows.Forms.Padding(3)
        Me.tabStep5.Size = New System.Drawing.Size(709, 313)
        Me.tabStep5.TabIndex = 4
        Me.tabStep5.Text = "Core Paring"
        Me.tabStep5.UseVisualStyleBackColor = True
        '
        'txtInstallWizardΝIDDisplay
        '
        Me.txtInstallWizardΝIDDisplay.BackColor = System.Drawing.Color.Gainsboro
        Me.txtInstallWizardΝIDDisplay.Enabled = False
        Me.txtInstallWizardΝIDDisplay.Font = New System.Drawing.Font("Segoe UI", 12.0!)
        Me.txtInstallWizardΝIDDisplay.Location = New System.Drawing.Point(334, 115)
        Me.txtInstallWizardΝIDDisplay.MaxLength = 30
        Me.txtInstallWizardΝIDDisplay.Name = "txtInstallWizardΝIDDisplay"
        Me.txtInstallWizardΝIDDisplay.ReadOnly = True
        Me.txtInstallWizardΝIDDisplay.Size = New System.Drawing.Size(110, 26)
        Me.txtInstallWizardΝIDDisplay.TabIndex = 146
        Me.txtInstallWizardΝIDDisplay.Text = "12345678"
        '
        'tlpCurrentStateTplContainer
        '
        Me.tlpCurrentStateTplContainer.ColumnCount = 1
        Me.tlpCurrentStateTplContainer.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.tlpCurrentStateTplContainer.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.tlpCurrentStateTplContainer.Controls.Add(Me.tlpCurrentStateControlsContainer, 0, 0)
        Me.tlpCurrentStateTplContainer.Location = New System.Drawing.Point(0, 152)
        Me.tlpCurrentStateTplContainer.Name = "tlpCurrentStateTplContainer"
        Me.tlpCurrentStateTplContainer.RowCount = 1
        Me.tlpCurrentStateTplContainer.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.tlpCurrentStateTplContainer.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 43.0!))
        Me.tlpCurrentStateTplContainer.Size = New System.Drawing.Size(709, 43)
        Me.tlpCurrentStateTplContainer.TabIndex = 142
        '
        'tlpCurrentStateControlsContainer
        '
        Me.tlpCurrentStateControlsContainer.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.tlpCurrentStateControlsContainer.AutoSize = True
        Me.tlpCurrentStateControlsContainer.ColumnCount = 2
        Me.tlpCurrentStateControlsContainer.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.tlpCurrentStateControlsContainer.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.tlpCurrentStateControlsContainer.Controls.Add(Me.lblConfigChangeProgressStatus, 0, 0)
        Me.tlpCurrentStateControlsContainer.Controls.Add(Me.picboxConfigChangeProgressStatus, 0, 0)
        Me.tlpCurrentStateControlsContainer.Location = New System.Drawing.Point(277, 3)
        Me.tlpCurrentStateControlsContainer.Name = "tlpCurrentStateControlsContainer"
        Me.tlpCurrentStateControlsContainer.RowCount = 1
        Me.tlpCurrentStateControlsContainer.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.tlpCurrentStateControlsContainer.Size = New System.Drawing.Size(155, 37)
        Me.tlpCurrentStateControlsContainer.TabIndex = 143
        '
        'lblConfigChangeProgressStatus
        '
        Me.lblConfigChangeProgressStatus.AutoSize = True
        Me.lblConfigChangeProgressStatus.Font = New System.Drawing.Font("Segoe UI", 14.0!)
        Me.lblConfigChangeProgressStatus.Location = New System.Drawing.Point(62, 0)
        Me.lblConfigChangeProgressStatus.Name = "lblConfigChangeProgressStatus"
        Me.lblConfigChangeProgressStatus.Padding = New System.Windows.Forms.Padding(0, 6, 0, 0)
        Me.lblConfigChangeProgressStatus.Size = New System.Drawing.Size(90, 30)
        Me.lblConfigChangeProgressStatus.TabIndex = 142
        Me.lblConfigChangeProgressStatus.Text = "Progress"
        '
        'picboxConfigChangeProgressStatus
        '
        Me.picboxConfigChangeProgressStatus.Image = Global.App.LocalizedImages.loading_green
        Me.picboxConfigChangeProgressStatus.Location = New System.Drawing.Point(3, 3)
        Me.picboxConfigChangeProgressStatus.Name = "picboxConfigChangeProgressStatus"
        Me.picboxConfigChangeProgressStatus.Size = New System.Drawing.Size(53, 32)
        Me.picboxConfigChangeProgressStatus.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.picboxConfigChangeProgressStatus.TabIndex = 141
        Me.picboxConfigChangeProgressStatus.TabStop = False
        '
        'txtInstallWizardRFChannelDisplay
        '
        Me.txtInstallWizardRFChannelDisplay.BackColor = System.Drawing.Color.Gainsboro
        Me.txtInstallWizardRFChannelDisplay.Enabled = False
        Me.txtInstallWizardRFChannelDisplay.Font = New System.Drawing.Font("Segoe UI", 12.0!)
        Me.txtInstallWizardRFChannelDisplay.Location = New System.Drawing.Point(561, 115)
        Me.txtInstallWizardRFChannelDisplay.MaxLength = 30
        Me.txtInstallWizardRFChannelDisplay.Name = "txtInstallWizardRFChannelDisplay"
        Me.txtInstallWizardRFChannelDisplay.ReadOnly = True
        Me.txtInstallWizardRFChannelDisplay.Size = New System.Drawing.Size(34, 26)
        Me.txtInstallWizardRFChannelDisplay.TabIndex = 137
        Me.txtInstallWizardRFChannelDisplay.Text = "26"
        '
        'txtInstallWizardSIDDisplay
        '
        Me.txtInstallWizardSIDDisplay.BackColor = System.Drawing.Color.Gainsboro
        Me.txtInstallWizardSIDDisplay.Enabled = False
        Me.txtInstallWizardSIDDisplay.Font = New System.Drawing.Font("Segoe UI", 12.0!)
        Me.txtInstallWizardSIDDisplay.Location = New System.Drawing.Point(158, 115)
        Me.txtInstallWizardSIDDisplay.MaxLength = 30
        Me.txtInstallWizardSIDDisplay.Name = "txtInstallWizardSIDDisplay"
        Me.txtInstallWizardSIDDisplay.ReadOnly = True
        Me.txtInstallWizardSIDDisplay.Size = New System.Drawing.Size(110, 26)
        Me.txtInstallWizardSIDDisplay.TabIndex = 138
        Me.txtInstallWizardSIDDisplay.Text = "12345678"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Segoe UI", 12.0!)
        Me.Label2.Location = New System.Drawing.Point(288, 118)
        Me.Label2.Margin = New System.Windows.Forms.Padding(3, 4, 3, 0)
        Me.Label2.Name = "Label2"
        Me.Label2.Padding = New System.Windows.Forms.Padding(0, 2, 0, 0)
        Me.Label2.Size = New System.Drawing.Size(41, 22)
        Me.Label2.TabIndex = 145
        Me.Label2.Text = "NID:"
        '
        'pbarSIDChangeProgress
        '
        Me.pbarSIDChangeProgress.Location = New System.Drawing.Point(158, 197)
        Me.pbarSIDChangeProgress.Name = "pbarSIDChangeProgress"
        Me.pbarSIDChangeProgress.Size = New System.Drawing.Size(397, 10)
        Me.pbarSIDChangeProgress.TabIndex = 141
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Font = New System.Drawing.Font("Segoe UI", 12.0!)
        Me.Label11.Location = New System.Drawing.Point(461, 118)
        Me.Label11.Margin = New System.Windows.Forms.Padding(3, 4, 3, 0)
        Me.Label11.Name = "Label11"
        Me.Label11.Padding = New System.Windows.Forms.Padding(0, 2, 0, 0)
        Me.Label11.Size = New System.Drawing.Size(98, 22)
        Me.Label11.TabIndex = 135
        Me.Label11.Text = "RF Channel:"
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Font = New System.Drawing.Font("Segoe UI", 12.0!)
        Me.Label12.Location = New System.Drawing.Point(112, 118)
        Me.Label12.Margin = New System.Windows.Forms.Padding(3, 4, 3, 0)
        Me.Label12.Name = "Label12"
        Me.Label12.Padding = New System.Windows.Forms.Padding(0, 2, 0, 0)
        Me.Label12.Size = New System.Drawing.Size(41, 22)
        Me.Label12.TabIndex = 136
        Me.Label12.Text = "SID:"
        '
        'lblRunningTargetGwayTitle
        '
        Me.lblRunningTargetGwayTitle.Font = New System.Drawing.Font("Segoe UI", 12.0!)
        Me.lblRunningTargetGwayTitle.Location = New System.Drawing.Point(144, 17)
        Me.lblRunningTargetGwayTitle.Name = "lblRunningTargetGwayTitle"
        Me.lblRunningTargetGwayTitle.Size = New System.Drawing.Size(421, 23)
        Me.lblRunningTargetGwayTitle.TabIndex = 134
        Me.lblRunningTargetGwayTitle.Text = "Core Info"
        Me.lblRunningTargetGwayTitle.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'dgvInstallWizardRunningTargetGway
        '
        Me.dgvInstallWizardRunningTargetGway.AccessibleName = "GwayDevsListType"
        Me.dgvInstallWizardRunningTargetGway.AllowUserToAddRows = False
        Me.dgvInstallWizardRunningTargetGway.AllowUserToDeleteRows = False
        Me.dgvInstallWizardRunningTargetGway.AllowUserToResizeColumns = False
        Me.dgvInstallWizardRunningTargetGway.AllowUserToResizeRows = False
        Me.dgvInstallWizardRunningTargetGway.BackgroundColor = System.Drawing.SystemColors.ButtonFace
        Me.dgvInstallWizardRunningTargetGway.CellBorderStyle = System.Windows.Forms.DataGridViewCellBorderStyle.SingleHorizontal
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle5.BackColor = System.Drawing.Color.WhiteSmoke
        DataGridViewCellStyle5.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        DataGridViewCellStyle5.ForeColor = System.Drawing.Color.Black
        DataGridViewCellStyle5.SelectionBackColor = System.Drawing.Color.DodgerBlue
        DataGridViewCellStyle5.SelectionForeColor = System.Drawing.Color.White
        DataGridViewCellStyle5.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvInstallWizardRunningTargetGway.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle5
        Me.dgvInstallWizardRunningTargetGway.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvInstallWizardRunningTargetGway.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Col_RunningTargetGwayUID, Me.Col_RunningTargetGwayName, Me.Col_RunningTargetGwayConnType, Me.Col_RunningTargetGwayIPorSerial})
        Me.dgvInstallWizardRunningTargetGway.Cursor = System.Windows.Forms.Cursors.Arrow
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle6.BackColor = System.Drawing.Color.WhiteSmoke
        DataGridViewCellStyle6.Font = New System.Drawing.Font("Segoe UI", 10.25!)
        DataGridViewCellStyle6.ForeColor = System.Drawing.Color.Blue
        DataGridViewCellStyle6.SelectionBackColor = System.Drawing.Color.WhiteSmoke
        DataGridViewCellStyle6.SelectionForeColor = System.Drawing.Color.Blue
        DataGridViewCellStyle6.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgvInstallWizardRunningTargetGway.DefaultCellStyle = DataGridViewCellStyle6
        Me.dgvInstallWizardRunningTargetGway.Location = New System.Drawing.Point(158, 43)
        Me.dgvInstallWizardRunningTargetGway.MultiSelect = False
        Me.dgvInstallWizardRunningTargetGway.Name = "dgvInstallWizardRunningTargetGway"
        Me.dgvInstallWizardRunningTargetGway.ReadOnly = True
        DataGridViewCellStyle7.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle7.BackColor = System.Drawing.Color.WhiteSmoke
        DataGridViewCellStyle7.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        DataGridViewCellStyle7.ForeColor = System.Drawing.Color.Black
        DataGridViewCellStyle7.SelectionBackColor = System.Drawing.Color.DodgerBlue
        DataGridViewCellStyle7.SelectionForeColor = System.Drawing.Color.White
        DataGridViewCellStyle7.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvInstallWizardRunningTargetGway.RowHeadersDefaultCellStyle = DataGridViewCellStyle7
        Me.dgvInstallWizardRunningTargetGway.RowHeadersVisible = False
        Me.dgvInstallWizardRunningTargetGway.RowHeadersWidth = 50
        Me.dgvInstallWizardRunningTargetGway.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing
        Me.dgvInstallWizardRunningTargetGway.RowTemplate.Height = 36
        Me.dgvInstallWizardRunningTargetGway.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvInstallWizardRunningTargetGway.Size = New System.Drawing.Size(397, 59)
        Me.dgvInstallWizardRunningTargetGway.TabIndex = 133
        '
        'Col_RunningTargetGwayUID
        '
        Me.Col_RunningTargetGwayUID.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        DataGridViewCellStyle8.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle8.NullValue = Nothing
        Me.Col_RunningTargetGwayUID.DefaultCellStyle = DataGridViewCellStyle8
        Me.Col_RunningTargetGwayUID.HeaderText = "Unique ID"
        Me.Col_RunningTargetGwayUID.Name = "Col_RunningTargetGwayUID"
        Me.Col_RunningTargetGwayUID.ReadOnly = True
        Me.Col_RunningTargetGwayUID.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.Col_RunningTargetGwayUID.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'Col_RunningTargetGwayName
        '
        Me.Col_RunningTargetGwayName.HeaderText = "Name"
        Me.Col_RunningTargetGwayName.Name = "Col_RunningTargetGwayName"
        Me.Col_RunningTargetGwayName.ReadOnly = True
        '
        'Col_RunningTargetGwayConnType
        '
        Me.Col_RunningTargetGwayConnType.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        DataGridViewCellStyle9.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle9.NullValue = Nothing
        Me.Col_RunningTargetGwayConnType.DefaultCellStyle = DataGridViewCellStyle9
        Me.Col_RunningTargetGwayConnType.HeaderText = "Connection Type"
        Me.Col_RunningTargetGwayConnType.Name = "Col_RunningTargetGwayConnType"
        Me.Col_RunningTargetGwayConnType.ReadOnly = True
        Me.Col_RunningTargetGwayConnType.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.Col_RunningTargetGwayConnType.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'Col_RunningTargetGwayIPorSerial
        '
        Me.Col_RunningTargetGwayIPorSerial.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.Col_RunningTargetGwayIPorSerial.HeaderText = "Net Address"
        Me.Col_RunningTargetGwayIPorSerial.Name = "Col_RunningTargetGwayIPorSerial"
        Me.Col_RunningTargetGwayIPorSerial.ReadOnly = True
        Me.Col_RunningTargetGwayIPorSerial.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.Col_RunningTargetGwayIPorSerial.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'lblRemainingDevicesRatio
        '
        Me.lblRemainingDevicesRatio.Font = New System.Drawing.Font("Segoe UI", 35.0!)
        Me.lblRemainingDevicesRatio.Location = New System.Drawing.Point(194, 243)
        Me.lblRemainingDevicesRatio.Name = "lblRemainingDevicesRatio"
        Me.lblRemainingDevicesRatio.Size = New System.Drawing.Size(320, 55)
        Me.lblRemainingDevicesRatio.TabIndex = 132
        Me.lblRemainingDevicesRatio.Text = "Ratio"
        Me.lblRemainingDevicesRatio.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'lblRemainingDevicesTitle
        '
        Me.lblRemainingDevicesTitle.Font = New System.Drawing.Font("Segoe UI", 17.0!)
        Me.lblRemainingDevicesTitle.Location = New System.Drawing.Point(195, 207)
        Me.lblRemainingDevicesTitle.Name = "lblRemainingDevicesTitle"
        Me.lblRemainingDevicesTitle.Size = New System.Drawing.Size(319, 31)
        Me.lblRemainingDevicesTitle.TabIndex = 131
        Me.lblRemainingDevicesTitle.Text = "Remainig devices:"
        Me.lblRemainingDevicesTitle.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'tabStep4
        '
        Me.tabStep4.Controls.Add(Me.TableLayoutPanel3)
        Me.tabStep4.Controls.Add(Me.btnStep4Cancel)
        Me.tabStep4.Controls.Add(Me.btnStep4Continue)
        Me.tabStep4.Controls.Add(Me.chkInstallWizardCustomSettings)
        Me.tabStep4.Controls.Add(Me.TableLayoutPanel2)
        Me.tabStep4.Controls.Add(Me.TableLayoutPanel1)
        Me.tabStep4.Controls.Add(Me.lblInstallWizardTargetGwayTitle)
        Me.tabStep4.Controls.Add(Me.dgvInstallWizardTargetGway)
        Me.tabStep4.Location = New System.Drawing.Point(4, 22)
        Me.tabStep4.Name = "tabStep4"
        Me.tabStep4.Padding = New System.Windows.Forms.Padding(3)
        Me.tabStep4.Size = New System.Drawing.Size(709, 313)
        Me.tabStep4.TabIndex = 3
        Me.tabStep4.Text = "Select Core"
        Me.tabStep4.UseVisualStyleBackColor = True
        '
        'TableLayoutPanel3
        '
        Me.TableLayoutPanel3.ColumnCount = 2
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel3.Controls.Add(Me.txtoskInstallWizardΝID, 1, 0)
        Me.TableLayoutPanel3.Controls.Add(Me.Label1, 0, 0)
        Me.TableLayoutPanel3.Location = New System.Drawing.Point(383, 155)
        Me.TableLayoutPanel3.Name = "TableLayoutPanel3"
        Me.TableLayoutPanel3.RowCount = 1
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel3.Size = New System.Drawing.Size(172, 33)
        Me.TableLayoutPanel3.TabIndex = 138
        '
        'txtoskInstallWizardΝID
        '
        Me.txtoskInstallWizardΝID.BackColor = System.Drawing.Color.Gainsboro
        Me.txtoskInstallWizardΝID.Enabled = False
        Me.txtoskInstallWizardΝID.Font = New System.Drawing.Font("Segoe UI", 12.0!)
        Me.txtoskInstallWizardΝID.Location = New System.Drawing.Point(50, 3)
        Me.txtoskInstallWizardΝID.MaxLength = 8
        Me.txtoskInstallWizardΝID.Name = "txtoskInstallWizardΝID"
        Me.txtoskInstallWizardΝID.Size = New System.Drawing.Size(110, 26)
        Me.txtoskInstallWizardΝID.TabIndex = 118
        Me.txtoskInstallWizardΝID.Text = "12345678"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Segoe UI", 12.0!)
        Me.Label1.Location = New System.Drawing.Point(3, 4)
        Me.Label1.Margin = New System.Windows.Forms.Padding(3, 4, 3, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Padding = New System.Windows.Forms.Padding(0, 2, 0, 0)
        Me.Label1.Size = New System.Drawing.Size(41, 22)
        Me.Label1.TabIndex = 114
        Me.Label1.Text = "NID:"
        '
        'btnStep4Cancel
        '
        Me.btnStep4Cancel.Font = New System.Drawing.Font("Segoe UI", 13.0!, System.Drawing.FontStyle.Bold)
        Me.btnStep4Cancel.Location = New System.Drawing.Point(158, 234)
        Me.btnStep4Cancel.Name = "btnStep4Cancel"
        Me.btnStep4Cancel.Size = New System.Drawing.Size(111, 36)
        Me.btnStep4Cancel.TabIndex = 136
        Me.btnStep4Cancel.Text = "Cancel"
        Me.btnStep4Cancel.UseVisualStyleBackColor = True
        '
        'btnStep4Continue
        '
        Me.btnStep4Continue.Font = New System.Drawing.Font("Segoe UI", 13.0!, System.Drawing.FontStyle.Bold)
        Me.btnStep4Continue.Location = New System.Drawing.Point(370, 234)
        Me.btnStep4Continue.Name = "btnStep4Continue"
        Me.btnStep4Continue.Size = New System.Drawing.Size(185, 36)
        Me.btnStep4Continue.TabIndex = 135
        Me.btnStep4Continue.Text = "Continue"
        Me.btnStep4Continue.UseVisualStyleBackColor = True
        '
        'chkInstallWizardCustomSettings
        '
        Me.chkInstallWizardCustomSettings.AutoSize = True
        Me.chkInstallWizardCustomSettings.Font = New System.Drawing.Font("Segoe UI", 13.0!)
        Me.chkInstallWizardCustomSettings.Location = New System.Drawing.Point(158, 123)
        Me.chkInstallWizardCustomSettings.Name = "chkInstallWizardCustomSettings"
        Me.chkInstallWizardCustomSettings.Size = New System.Drawing.Size(160, 26)
        Me.chkInstallWizardCustomSettings.TabIndex = 134
        Me.chkInstallWizardCustomSettings.Text = "Advanced settings"
        Me.chkInstallWizardCustomSettings.UseVisualStyleBackColor = True
        '
        'TableLayoutPanel2
        '
        Me.TableLayoutPanel2.ColumnCount = 2
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel2.Controls.Add(Me.cboxInstallWizardRfChannel, 1, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.Label5, 0, 0)
        Me.TableLayoutPanel2.Location = New System.Drawing.Point(158, 194)
        Me.TableLayoutPanel2.Name = "TableLayoutPanel2"
        Me.TableLayoutPanel2.RowCount = 1
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel2.Size = New System.Drawing.Size(185, 33)
        Me.TableLayoutPanel2.TabIndex = 133
        '
        'cboxInstallWizardRfChannel
        '
        Me.cboxInstallWizardRfChannel.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboxInstallWizardRfChannel.Enabled = False
        Me.cboxInstallWizardRfChannel.Font = New System.Drawing.Font("Segoe UI", 13.0!)
        Me.cboxInstallWizardRfChannel.FormattingEnabled = True
        Me.cboxInstallWizardRfChannel.Location = New System.Drawing.Point(107, 3)
        Me.cboxInstallWizardRfChannel.Name = "cboxInstallWizardRfChannel"
        Me.cboxInstallWizardRfChannel.Size = New System.Drawing.Size(76, 28)
        Me.cboxInstallWizardRfChannel.TabIndex = 137
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Segoe UI", 12.0!)
        Me.Label5.Location = New System.Drawing.Point(3, 4)
        Me.Label5.Margin = New System.Windows.Forms.Padding(3, 4, 3, 0)
        Me.Label5.Name = "Label5"
        Me.Label5.Padding = New System.Windows.Forms.Padding(0, 2, 0, 0)
        Me.Label5.Size = New System.Drawing.Size(98, 22)
        Me.Label5.TabIndex = 114
        Me.Label5.Text = "RF Channel:"
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.ColumnCount = 2
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.txtoskInstallWizardSID, 1, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.Label4, 0, 0)
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(158, 155)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 1
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(172, 33)
        Me.TableLayoutPanel1.TabIndex = 132
        '
        'txtoskInstallWizardSID
        '
        Me.txtoskInstallWizardSID.BackColor = System.Drawing.Color.Gainsboro
        Me.txtoskInstallWizardSID.Enabled = False
        Me.txtoskInstallWizardSID.Font = New System.Drawing.Font("Segoe UI", 12.0!)
        Me.txtoskInstallWizardSID.Location = New System.Drawing.Point(50, 3)
        Me.txtoskInstallWizardSID.MaxLength = 8
        Me.txtoskInstallWizardSID.Name = "txtoskInstallWizardSID"
        Me.txtoskInstallWizardSID.Size = New System.Drawing.Size(110, 26)
        Me.txtoskInstallWizardSID.TabIndex = 118
        Me.txtoskInstallWizardSID.Text = "12345678"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Segoe UI", 12.0!)
        Me.Label4.Location = New System.Drawing.Point(3, 4)
        Me.Label4.Margin = New System.Windows.Forms.Padding(3, 4, 3, 0)
        Me.Label4.Name = "Label4"
        Me.Label4.Padding = New System.Windows.Forms.Padding(0, 2, 0, 0)
        Me.Label4.Size = New System.Drawing.Size(41, 22)
        Me.Label4.TabIndex = 114
        Me.Label4.Text = "SID:"
        '
        'lblInstallWizardTargetGwayTitle
        '
        Me.lblInstallWizardTargetGwayTitle.Font = New System.Drawing.Font("Segoe UI", 12.0!)
        Me.lblInstallWizardTargetGwayTitle.Location = New System.Drawing.Point(144, 32)
        Me.lblInstallWizardTargetGwayTitle.Name = "lblInstallWizardTargetGwayTitle"
        Me.lblInstallWizardTargetGwayTitle.Size = New System.Drawing.Size(421, 23)
        Me.lblInstallWizardTargetGwayTitle.TabIndex = 130
        Me.lblInstallWizardTargetGwayTitle.Text = "Core Info"
        Me.lblInstallWizardTargetGwayTitle.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'dgvInstallWizardTargetGway
        '
        Me.dgvInstallWizardTargetGway.AccessibleName = "GwayDevsListType"
        Me.dgvInstallWizardTargetGway.AllowUserToAddRows = False
        Me.dgvInstallWizardTargetGway.AllowUserToDeleteRows = False
        Me.dgvInstallWizardTargetGway.AllowUserToResizeColumns = False
        Me.dgvInstallWizardTargetGway.AllowUserToResizeRows = False
        Me.dgvInstallWizardTargetGway.BackgroundColor = System.Drawing.SystemColors.ButtonFace
        Me.dgvInstallWizardTargetGway.CellBorderStyle = System.Windows.Forms.DataGridViewCellBorderStyle.SingleHorizontal
        DataGridViewCellStyle10.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle10.BackColor = System.Drawing.Color.WhiteSmoke
        DataGridViewCellStyle10.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        DataGridViewCellStyle10.ForeColor = System.Drawing.Color.Black
        DataGridViewCellStyle10.SelectionBackColor = System.Drawing.Color.DodgerBlue
        DataGridViewCellStyle10.SelectionForeColor = System.Drawing.Color.White
        DataGridViewCellStyle10.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvInstallWizardTargetGway.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle10
        Me.dgvInstallWizardTargetGway.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvInstallWizardTargetGway.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Col_TargetGwayUID, Me.Col_TargetGwayNID, Me.Col_TargetGwayName, Me.Col_TargetGwayConnType, Me.Col_TargetGwayIPorSerial})
        Me.dgvInstallWizardTargetGway.Cursor = System.Windows.Forms.Cursors.Arrow
        DataGridViewCellStyle11.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle11.BackColor = System.Drawing.Color.WhiteSmoke
        DataGridViewCellStyle11.Font = New System.Drawing.Font("Segoe UI", 10.25!)
        DataGridViewCellStyle11.ForeColor = System.Drawing.Color.Blue
        DataGridViewCellStyle11.SelectionBackColor = System.Drawing.Color.WhiteSmoke
        DataGridViewCellStyle11.SelectionForeColor = System.Drawing.Color.Blue
        DataGridViewCellStyle11.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgvInstallWizardTargetGway.DefaultCellStyle = DataGridViewCellStyle11
        Me.dgvInstallWizardTargetGway.Location = New System.Drawing.Point(158, 58)
        Me.dgvInstallWizardTargetGway.MultiSelect = False
        Me.dgvInstallWizardTargetGway.Name = "dgvInstallWizardTargetGway"
        Me.dgvInstallWizardTargetGway.ReadOnly = True
        DataGridViewCellStyle12.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle12.BackColor = System.Drawing.Color.WhiteSmoke
        DataGridViewCellStyle12.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        DataGridViewCellStyle12.ForeColor = System.Drawing.Color.Black
        DataGridViewCellStyle12.SelectionBackColor = System.Drawing.Color.DodgerBlue
        DataGridViewCellStyle12.SelectionForeColor = System.Drawing.Color.White
        DataGridViewCellStyle12.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvInstallWizardTargetGway.RowHeadersDefaultCellStyle = DataGridViewCellStyle12
        Me.dgvInstallWizardTargetGway.RowHeadersVisible = False
        Me.dgvInstallWizardTargetGway.RowHeadersWidth = 50
        Me.dgvInstallWizardTargetGway.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing
        Me.dgvInstallWizardTargetGway.RowTemplate.Height = 36
        Me.dgvInstallWizardTargetGway.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvInstallWizardTargetGway.Size = New System.Drawing.Size(397, 59)
        Me.dgvInstallWizardTargetGway.TabIndex = 129
        '
        'Col_TargetGwayUID
        '
        Me.Col_TargetGwayUID.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        DataGridViewCellStyle13.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle13.NullValue = Nothing
        Me.Col_TargetGwayUID.DefaultCellStyle = DataGridViewCellStyle13
        Me.Col_TargetGwayUID.HeaderText = "Unique ID"
        Me.Col_TargetGwayUID.Name = "Col_TargetGwayUID"
        Me.Col_TargetGwayUID.ReadOnly = True
        Me.Col_TargetGwayUID.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.Col_TargetGwayUID.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'Col_TargetGwayNID
        '
        Me.Col_TargetGwayNID.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.Col_TargetGwayNID.HeaderText = "Net ID"
        Me.Col_TargetGwayNID.Name = "Col_TargetGwayNID"
        Me.Col_TargetGwayNID.ReadOnly = True
        Me.Col_TargetGwayNID.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.Col_TargetGwayNID.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'Col_TargetGwayName
        '
        Me.Col_TargetGwayName.HeaderText = "Name"
        Me.Col_TargetGwayName.Name = "Col_TargetGwayName"
        Me.Col_TargetGwayName.ReadOnly = True
        Me.Col_TargetGwayName.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.Col_TargetGwayName.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'Col_TargetGwayConnType
        '
        Me.Col_TargetGwayConnType.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        DataGridViewCellStyle14.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle14.NullValue = Nothing
        Me.Col_TargetGwayConnType.DefaultCellStyle = DataGridViewCellStyle14
        Me.Col_TargetGwayConnType.HeaderText = "Connection Type"
        Me.Col_TargetGwayConnType.Name = "Col_TargetGwayConnType"
        Me.Col_TargetGwayConnType.ReadOnly = True
        Me.Col_TargetGwayConnType.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.Col_TargetGwayConnType.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'Col_TargetGwayIPorSerial
        '
        Me.Col_TargetGwayIPorSerial.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.Col_TargetGwayIPorSerial.HeaderText = "Net Address"
        Me.Col_TargetGwayIPorSerial.Name = "Col_TargetGwayIPorSerial"
        Me.Col_TargetGwayIPorSerial.ReadOnly = True
        Me.Col_TargetGwayIPorSerial.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.Col_TargetGwayIPorSerial.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'tabStep3
        '
        Me.tabStep3.Controls.Add(Me.tlpAutoDetectionTotalFound)
        Me.tabStep3.Controls.Add(Me.lblDevicesScanningCountdown)
        Me.tabStep3.Controls.Add(Me.lblDevicesScanningCountdownTitle)
        Me.tabStep3.Controls.Add(Me.btnStep3Cancel)
        Me.tabStep3.Controls.Add(Me.btnDevicesReScan)
        Me.tabStep3.Controls.Add(Me.btnStep3Continue)
        Me.tabStep3.Controls.Add(Me.dgvInstallWizardFoundDevices)
        Me.tabStep3.Controls.Add(Me.lblInstallWizardFoundDevicesTitle)
        Me.tabStep3.Location = New System.Drawing.Point(4, 22)
        Me.tabStep3.Name = "tabStep3"
        Me.tabStep3.Padding = New System.Windows.Forms.Padding(3)
        Me.tabStep3.Size = New System.Drawing.Size(709, 313)
        Me.tabStep3.TabIndex = 2
        Me.tabStep3.Text = "Auto Detect"
        Me.tabStep3.UseVisualStyleBackColor = True
        '
        'tlpAutoDetectionTotalFound
        '
        Me.tlpAutoDetectionTotalFound.ColumnCount = 2
        Me.tlpAutoDetectionTotalFound.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 180.0!))
        Me.tlpAutoDetectionTotalFound.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.tlpAutoDetectionTotalFound.Controls.Add(Me.lblDevicesFoundValue, 0, 0)
        Me.tlpAutoDetectionTotalFound.Controls.Add(Me.lblDevicesFoundTitle, 0, 0)
        Me.tlpAutoDetectionTotalFound.Location = New System.Drawing.Point(291, 245)
        Me.tlpAutoDetectionTotalFound.Name = "tlpAutoDetectionTotalFound"
        Me.tlpAutoDetectionTotalFound.RowCount = 1
        Me.tlpAutoDetectionTotalFound.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.tlpAutoDetectionTotalFound.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 33.0!))
        Me.tlpAutoDetectionTotalFound.Size = New System.Drawing.Size(237, 33)
        Me.tlpAutoDetectionTotalFound.TabIndex = 135
        '
        'lblDevicesFoundValue
        '
        Me.lblDevicesFoundValue.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblDevicesFoundValue.AutoSize = True
        Me.lblDevicesFoundValue.Font = New System.Drawing.Font("Segoe UI", 12.0!)
        Me.lblDevicesFoundValue.Location = New System.Drawing.Point(216, 4)
        Me.lblDevicesFoundValue.Margin = New System.Windows.Forms.Padding(3, 4, 3, 0)
        Me.lblDevicesFoundValue.Name = "lblDevicesFoundValue"
        Me.lblDevicesFoundValue.Size = New System.Drawing.Size(18, 20)
        Me.lblDevicesFoundValue.TabIndex = 134
        Me.lblDevicesFoundValue.Text = "00"
        '
        'lblDevicesFoundTitle
        '
        Me.lblDevicesFoundTitle.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblDevicesFoundTitle.Font = New System.Drawing.Font("Segoe UI", 12.0!)
        Me.lblDevicesFoundTitle.Location = New System.Drawing.Point(3, 4)
        Me.lblDevicesFoundTitle.Margin = New System.Windows.Forms.Padding(3, 4, 3, 0)
        Me.lblDevicesFoundTitle.MaximumSize = New System.Drawing.Size(200, 25)
        Me.lblDevicesFoundTitle.Name = "lblDevicesFoundTitle"
        Me.lblDevicesFoundTitle.Size = New System.Drawing.Size(174, 25)
        Me.lblDevicesFoundTitle.TabIndex = 133
        Me.lblDevicesFoundTitle.Text = "New devices found:"
        Me.lblDevicesFoundTitle.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblDevicesScanningCountdown
        '
        Me.lblDevicesScanningCountdown.Font = New System.Drawing.Font("Segoe UI", 18.0!)
        Me.lblDevicesScanningCountdown.Location = New System.Drawing.Point(543, 116)
        Me.lblDevicesScanningCountdown.Name = "lblDevicesScanningCountdown"
        Me.lblDevicesScanningCountdown.Size = New System.Drawing.Size(149, 31)
        Me.lblDevicesScanningCountdown.TabIndex = 134
        Me.lblDevicesScanningCountdown.Text = "000"
        Me.lblDevicesScanningCountdown.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.lblDevicesScanningCountdown.Visible = False
        '
        'lblDevicesScanningCountdownTitle
        '
        Me.lblDevicesScanningCountdownTitle.AutoEllipsis = True
        Me.lblDevicesScanningCountdownTitle.Font = New System.Drawing.Font("Segoe UI", 12.0!)
        Me.lblDevicesScanningCountdownTitle.Location = New System.Drawing.Point(543, 82)
        Me.lblDevicesScanningCountdownTitle.Name = "lblDevicesScanningCountdownTitle"
        Me.lblDevicesScanningCountdownTitle.Size = New System.Drawing.Size(148, 23)
        Me.lblDevicesScanningCountdownTitle.TabIndex = 133
        Me.lblDevicesScanningCountdownTitle.Text = "Time left(in sec):"
        Me.lblDevicesScanningCountdownTitle.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.lblDevicesScanningCountdownTitle.Visible = False
        '
        'btnStep3Cancel
        '
        Me.btnStep3Cancel.Font = New System.Drawing.Font("Segoe UI", 13.0!, System.Drawing.FontStyle.Bold)
        Me.btnStep3Cancel.Location = New System.Drawing.Point(180, 285)
        Me.btnStep3Cancel.Name = "btnStep3Cancel"
        Me.btnStep3Cancel.Size = New System.Drawing.Size(115, 36)
        Me.btnStep3Cancel.TabIndex = 132
        Me.btnStep3Cancel.Text = "Cancel"
        Me.btnStep3Cancel.UseVisualStyleBackColor = True
        '
        'btnDevicesReScan
        '
        Me.btnDevicesReScan.Font = New System.Drawing.Font("Segoe UI", 11.0!, System.Drawing.FontStyle.Bold)
        Me.btnDevicesReScan.Location = New System.Drawing.Point(180, 243)
        Me.btnDevicesReScan.Name = "btnDevicesReScan"
        Me.btnDevicesReScan.Size = New System.Drawing.Size(106, 31)
        Me.btnDevicesReScan.TabIndex = 130
        Me.btnDevicesReScan.Text = "Scan again"
        Me.btnDevicesReScan.UseVisualStyleBackColor = True
        '
        'btnStep3Continue
        '
        Me.btnStep3Continue.Font = New System.Drawing.Font("Segoe UI", 13.0!, System.Drawing.FontStyle.Bold)
        Me.btnStep3Continue.Location = New System.Drawing.Point(343, 285)
        Me.btnStep3Continue.Name = "btnStep3Continue"
        Me.btnStep3Continue.Size = New System.Drawing.Size(185, 36)
        Me.btnStep3Continue.TabIndex = 129
        Me.btnStep3Continue.Text = "Continue"
        Me.btnStep3Continue.UseVisualStyleBackColor = True
        '
        'dgvInstallWizardFoundDevices
        '
        Me.dgvInstallWizardFoundDevices.AccessibleName = "GwayDevsListType"
        Me.dgvInstallWizardFoundDevices.AllowUserToAddRows = False
        Me.dgvInstallWizardFoundDevices.AllowUserToDeleteRows = False
        Me.dgvInstallWizardFoundDevices.AllowUserToResizeColumns = False
        Me.dgvInstallWizardFoundDevices.AllowUserToResizeRows = False
        Me.dgvInstallWizardFoundDevices.BackgroundColor = System.Drawing.SystemColors.ButtonFace
        Me.dgvInstallWizardFoundDevices.CellBorderStyle = System.Windows.Forms.DataGridViewCellBorderStyle.SingleHorizontal
        DataGridViewCellStyle15.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle15.BackColor = System.Drawing.Color.WhiteSmoke
        DataGridViewCellStyle15.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        DataGridViewCellStyle15.ForeColor = System.Drawing.Color.Black
        DataGridViewCellStyle15.SelectionBackColor = System.Drawing.Color.DodgerBlue
        DataGridViewCellStyle15.SelectionForeColor = System.Drawing.Color.White
        DataGridViewCellStyle15.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvInstallWizardFoundDevices.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle15
        Me.dgvInstallWizardFoundDevices.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Col_InstallWizardUnregDeviceUID, Me.Col_InstallWizardUnregDeviceType, Me.Col_InstallWizardUnregDeviceRegistered})
        Me.dgvInstallWizardFoundDevices.Cursor = System.Windows.Forms.Cursors.Arrow
        DataGridViewCellStyle16.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle16.BackColor = System.Drawing.Color.WhiteSmoke
        DataGridViewCellStyle16.Font = New System.Drawing.Font("Segoe UI", 10.25!)
        DataGridViewCellStyle16.ForeColor = System.Drawing.Color.Blue
        DataGridViewCellStyle16.SelectionBackColor = System.Drawing.Color.WhiteSmoke
        DataGridViewCellStyle16.SelectionForeColor = System.Drawing.Color.Blue
        DataGridViewCellStyle16.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgvInstallWizardFoundDevices.DefaultCellStyle = DataGridViewCellStyle16
        Me.dgvInstallWizardFoundDevices.Location = New System.Drawing.Point(180, 55)
        Me.dgvInstallWizardFoundDevices.MultiSelect = False
        Me.dgvInstallWizardFoundDevices.Name = "dgvInstallWizardFoundDevices"
        Me.dgvInstallWizardFoundDevices.ReadOnly = True
        DataGridViewCellStyle17.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle17.BackColor = System.Drawing.Color.WhiteSmoke
        DataGridViewCellStyle17.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        DataGridViewCellStyle17.ForeColor = System.Drawing.Color.Black
        DataGridViewCellStyle17.SelectionBackColor = System.Drawing.Color.DodgerBlue
        DataGridViewCellStyle17.SelectionForeColor = System.Drawing.Color.White
        DataGridViewCellStyle17.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvInstallWizardFoundDevices.RowHeadersDefaultCellStyle = DataGridViewCellStyle17
        Me.dgvInstallWizardFoundDevices.RowHeadersWidth = 50
        Me.dgvInstallWizardFoundDevices.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing
        Me.dgvInstallWizardFoundDevices.RowTemplate.Height = 36
        Me.dgvInstallWizardFoundDevices.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvInstallWizardFoundDevices.Size = New System.Drawing.Size(348, 184)
        Me.dgvInstallWizardFoundDevices.TabIndex = 128
        '
        'Col_InstallWizardUnregDeviceUID
        '
        DataGridViewCellStyle18.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle18.NullValue = Nothing
        Me.Col_InstallWizardUnregDeviceUID.DefaultCellStyle = DataGridViewCellStyle18
        Me.Col_InstallWizardUnregDeviceUID.FillWeight = 78.0!
        Me.Col_InstallWizardUnregDeviceUID.HeaderText = "Unique ID"
        Me.Col_InstallWizardUnregDeviceUID.Name = "Col_InstallWizardUnregDeviceUID"
        Me.Col_InstallWizardUnregDeviceUID.ReadOnly = True
        Me.Col_InstallWizardUnregDeviceUID.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.Col_InstallWizardUnregDeviceUID.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Col_InstallWizardUnregDeviceUID.Width = 110
        '
        'Col_InstallWizardUnregDeviceType
        '
        Me.Col_InstallWizardUnregDeviceType.HeaderText = "Type"
        Me.Col_InstallWizardUnregDeviceType.Name = "Col_InstallWizardUnregDeviceType"
        Me.Col_InstallWizardUnregDeviceType.ReadOnly = True
        Me.Col_InstallWizardUnregDeviceType.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.Col_InstallWizardUnregDeviceType.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'Col_InstallWizardUnregDeviceRegistered
        '
        Me.Col_InstallWizardUnregDeviceRegistered.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        DataGridViewCellStyle19.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle19.NullValue = Nothing
        Me.Col_InstallWizardUnregDeviceRegistered.DefaultCellStyle = DataGridViewCellStyle19
        Me.Col_InstallWizardUnregDeviceRegistered.FillWeight = 46.32686!
        Me.Col_InstallWizardUnregDeviceRegistered.HeaderText = "Registered"
        Me.Col_InstallWizardUnregDeviceRegistered.Name = "Col_InstallWizardUnregDeviceRegistered"
        Me.Col_InstallWizardUnregDeviceRegistered.ReadOnly = True
        Me.Col_InstallWizardUnregDeviceRegistered.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.Col_InstallWizardUnregDeviceRegistered.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'lblInstallWizardFoundDevicesTitle
        '
        Me.lblInstallWizardFoundDevicesTitle.Font = New System.Drawing.Font("Segoe UI", 12.0!)
        Me.lblInstallWizardFoundDevicesTitle.Location = New System.Drawing.Point(144, 27)
        Me.lblInstallWizardFoundDevicesTitle.Name = "lblInstallWizardFoundDevicesTitle"
        Me.lblInstallWizardFoundDevicesTitle.Size = New System.Drawing.Size(421, 23)
        Me.lblInstallWizardFoundDevicesTitle.TabIndex = 127
        Me.lblInstallWizardFoundDevicesTitle.Text = "The device scanning has completed. Found devices:"
        Me.lblInstallWizardFoundDevicesTitle.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'tabStep2
        '
        Me.tabStep2.Controls.Add(Me.picboxGwaysListLoading)
        Me.tabStep2.Controls.Add(Me.lblGwaysListWarning)
        Me.tabStep2.Controls.Add(Me.btnStep2Cancel)
        Me.tabStep2.Controls.Add(Me.btnStep2Continue)
        Me.tabStep2.Controls.Add(Me.dgvInstallWizardGwaysList)
        Me.tabStep2.Controls.Add(Me.lblGwaysListTitle)
        Me.tabStep2.Location = New System.Drawing.Point(4, 22)
        Me.tabStep2.Name = "tabStep2"
        Me.tabStep2.Padding = New System.Windows.Forms.Padding(3)
        Me.tabStep2.Size = New System.Drawing.Size(709, 313)
        Me.tabStep2.TabIndex = 1
        Me.tabStep2.Text = "Select Core"
        Me.tabStep2.UseVisualStyleBackColor = True
        '
        'picboxGwaysListLoading
        '
        Me.picboxGwaysListLoading.Image = Global.App.LocalizedImages.loading_green
        Me.picboxGwaysListLoading.Location = New System.Drawing.Point(325, 110)
        Me.picboxGwaysListLoading.Name = "picboxGwaysListLoading"
        Me.picboxGwaysListLoading.Size = New System.Drawing.Size(59, 59)
        Me.picboxGwaysListLoading.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.picboxGwaysListLoading.TabIndex = 129
        Me.picboxGwaysListLoading.TabStop = False
        Me.picboxGwaysListLoading.Visible = False
        '
        'lblGwaysListWarning
        '
        Me.lblGwaysListWarning.Font = New System.Drawing.Font("Segoe UI", 11.0!, System.Drawing.FontStyle.Bold)
        Me.lblGwaysListWarning.ForeColor = System.Drawing.Color.Red
        Me.lblGwaysListWarning.Location = New System.Drawing.Point(55, 223)
        Me.lblGwaysListWarning.Name = "lblGwaysListWarning"
        Me.lblGwaysListWarning.Size = New System.Drawing.Size(605, 51)
        Me.lblGwaysListWarning.TabIndex = 128
        Me.lblGwaysListWarning.Text = "No new core found. Please check that all devices are online and very close to the" &
    " controller."
        Me.lblGwaysListWarning.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.lblGwaysListWarning.Visible = False
        '
        'btnStep2Cancel
        '
        Me.btnStep2Cancel.Font = New System.Drawing.Font("Segoe UI", 13.0!, System.Drawing.FontStyle.Bold)
        Me.btnStep2Cancel.Location = New System.Drawing.Point(41, 286)
        Me.btnStep2Cancel.Name = "btnStep2Cancel"
        Me.btnStep2Cancel.Size = New System.Drawing.Size(96, 36)
        Me.btnStep2Cancel.TabIndex = 127
        Me.btnStep2Cancel.Text = "Cancel"
        Me.btnStep2Cancel.UseVisualStyleBackColor = True
        '
        'btnStep2Continue
        '
        Me.btnStep2Continue.Font = New System.Drawing.Font("Segoe UI", 13.0!, System.Drawing.FontStyle.Bold)
        Me.btnStep2Continue.Location = New System.Drawing.Point(489, 286)
        Me.btnStep2Continue.Name = "btnStep2Continue"
        Me.btnStep2Continue.Size = New System.Drawing.Size(185, 36)
        Me.btnStep2Continue.TabIndex = 126
        Me.btnStep2Continue.Text = "Continue"
        Me.btnStep2Continue.UseVisualStyleBackColor = True
        '
        'dgvInstallWizardGwaysList
        '
        Me.dgvInstallWizardGwaysList.AccessibleName = "GwayDevsListType"
        Me.dgvInstallWizardGwaysList.AllowUserToAddRows = False
        Me.dgvInstallWizardGwaysList.AllowUserToDeleteRows = False
        Me.dgvInstallWizardGwaysList.AllowUserToResizeColumns = False
        Me.dgvInstallWizardGwaysList.AllowUserToResizeRows = False
        Me.dgvInstallWizardGwaysList.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dgvInstallWizardGwaysList.BackgroundColor = System.Drawing.SystemColors.ButtonFace
        Me.dgvInstallWizardGwaysList.CellBorderStyle = System.Windows.Forms.DataGridViewCellBorderStyle.SingleHorizontal
        DataGridViewCellStyle20.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle20.BackColor = System.Drawing.Color.WhiteSmoke
        DataGridViewCellStyle20.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        DataGridViewCellStyle20.ForeColor = System.Drawing.Color.Black
        DataGridViewCellStyle20.SelectionBackColor = System.Drawing.Color.DodgerBlue
        DataGridViewCellStyle20.SelectionForeColor = System.Drawing.Color.White
        DataGridViewCellStyle20.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvInstallWizardGwaysList.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle20
        Me.dgvInstallWizardGwaysList.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvInstallWizardGwaysList.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Col_InstallWizardGwayName, Me.Col_InstallWizardGwayUID, Me.Col_InstallWizardGwaySID, Me.Col_InstallWizardGwayNID, Me.Col_InstallWizardGwayRFChannel, Me.Col_InstallWizardGwayConnType, Me.Col_InstallWizardGwayIPorSerial})
        Me.dgvInstallWizardGwaysList.Cursor = System.Windows.Forms.Cursors.Arrow
        DataGridViewCellStyle21.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle21.BackColor = System.Drawing.Color.WhiteSmoke
        DataGridViewCellStyle21.Font = New System.Drawing.Font("Segoe UI", 10.25!)
        DataGridViewCellStyle21.ForeColor = System.Drawing.Color.Blue
        DataGridViewCellStyle21.SelectionBackColor = System.Drawing.Color.DodgerBlue
        DataGridViewCellStyle21.SelectionForeColor = System.Drawing.Color.WhiteSmoke
        DataGridViewCellStyle21.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgvInstallWizardGwaysList.DefaultCellStyle = DataGridViewCellStyle21
        Me.dgvInstallWizardGwaysList.Location = New System.Drawing.Point(18, 64)
        Me.dgvInstallWizardGwaysList.MultiSelect = False
        Me.dgvInstallWizardGwaysList.Name = "dgvInstallWizardGwaysList"
        Me.dgvInstallWizardGwaysList.ReadOnly = True
        DataGridViewCellStyle22.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle22.BackColor = System.Drawing.Color.WhiteSmoke
        DataGridViewCellStyle22.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        DataGridViewCellStyle22.ForeColor = System.Drawing.Color.Black
        DataGridViewCellStyle22.SelectionBackColor = System.Drawing.Color.DodgerBlue
        DataGridViewCellStyle22.SelectionForeColor = System.Drawing.Color.White
        DataGridViewCellStyle22.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvInstallWizardGwaysList.RowHeadersDefaultCellStyle = DataGridViewCellStyle22
        Me.dgvInstallWizardGwaysList.RowHeadersWidth = 30
        Me.dgvInstallWizardGwaysList.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing
        Me.dgvInstallWizardGwaysList.RowTemplate.Height = 36
        Me.dgvInstallWizardGwaysList.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvInstallWizardGwaysList.Size = New System.Drawing.Size(680, 141)
        Me.dgvInstallWizardGwaysList.TabIndex = 100
        '
        'Col_InstallWizardGwayName
        '
        Me.Col_InstallWizardGwayName.HeaderText = "Name"
        Me.Col_InstallWizardGwayName.Name = "Col_InstallWizardGwayName"
        Me.Col_InstallWizardGwayName.ReadOnly = True
        Me.Col_InstallWizardGwayName.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.Col_InstallWizardGwayName.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'Col_InstallWizardGwayUID
        '
        DataGridViewCellStyle23.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle23.NullValue = Nothing
        Me.Col_InstallWizardGwayUID.DefaultCellStyle = DataGridViewCellStyle23
        Me.Col_InstallWizardGwayUID.FillWeight = 78.0!
        Me.Col_InstallWizardGwayUID.HeaderText = "Unique ID"
        Me.Col_InstallWizardGwayUID.Name = "Col_InstallWizardGwayUID"
        Me.Col_InstallWizardGwayUID.ReadOnly = True
        Me.Col_InstallWizardGwayUID.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.Col_InstallWizardGwayUID.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Col_InstallWizardGwayUID.Width = 90
        '
        'Col_InstallWizardGwaySID
        '
        DataGridViewCellStyle24.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle24.NullValue = Nothing
        Me.Col_InstallWizardGwaySID.DefaultCellStyle = DataGridViewCellStyle24
        Me.Col_InstallWizardGwaySID.FillWeight = 46.32686!
        Me.Col_InstallWizardGwaySID.HeaderText = "SID"
        Me.Col_InstallWizardGwaySID.Name = "Col_InstallWizardGwaySID"
        Me.Col_InstallWizardGwaySID.ReadOnly = True
        Me.Col_InstallWizardGwaySID.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.Col_InstallWizardGwaySID.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Col_InstallWizardGwaySID.Width = 90
        '
        'Col_InstallWizardGwayNID
        '
        Me.Col_InstallWizardGwayNID.HeaderText = "Net ID"
        Me.Col_InstallWizardGwayNID.Name = "Col_InstallWizardGwayNID"
        Me.Col_InstallWizardGwayNID.ReadOnly = True
        Me.Col_InstallWizardGwayNID.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.Col_InstallWizardGwayNID.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Col_InstallWizardGwayNID.Width = 90
        '
        'Col_InstallWizardGwayRFChannel
        '
        DataGridViewCellStyle25.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.Col_InstallWizardGwayRFChannel.DefaultCellStyle = DataGridViewCellStyle25
        Me.Col_InstallWizardGwayRFChannel.HeaderText = "Channel"
        Me.Col_InstallWizardGwayRFChannel.Name = "Col_InstallWizardGwayRFChannel"
        Me.Col_InstallWizardGwayRFChannel.ReadOnly = True
        Me.Col_InstallWizardGwayRFChannel.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.Col_InstallWizardGwayRFChannel.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Col_InstallWizardGwayRFChannel.Width = 70
        '
        'Col_InstallWizardGwayConnType
        '
        Me.Col_InstallWizardGwayConnType.HeaderText = "Connection Type"
        Me.Col_InstallWizardGwayConnType.Name = "Col_InstallWizardGwayConnType"
        Me.Col_InstallWizardGwayConnType.ReadOnly = True
        Me.Col_InstallWizardGwayConnType.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.Col_InstallWizardGwayConnType.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'Col_InstallWizardGwayIPorSerial
        '
        Me.Col_InstallWizardGwayIPorSerial.HeaderText = "Net Address"
        Me.Col_InstallWizardGwayIPorSerial.Name = "Col_InstallWizardGwayIPorSerial"
        Me.Col_InstallWizardGwayIPorSerial.ReadOnly = True
        '
        'lblGwaysListTitle
        '
        Me.lblGwaysListTitle.Font = New System.Drawing.Font("Segoe UI", 12.0!)
        Me.lblGwaysListTitle.Location = New System.Drawing.Point(55, 36)
        Me.lblGwaysListTitle.Name = "lblGwaysListTitle"
        Me.lblGwaysListTitle.Size = New System.Drawing.Size(605, 23)
        Me.lblGwaysListTitle.TabIndex = 0
        Me.lblGwaysListTitle.Text = "Found core list"
        Me.lblGwaysListTitle.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'tabStep1
        '
        Me.tabStep1.Controls.Add(Me.btnStep1Cancel)
        Me.tabStep1.Controls.Add(Me.btnAddNewNetwork)
        Me.tabStep1.Controls.Add(Me.btnModifyExistingNetwork)
        Me.tabStep1.Location = New System.Drawing.Point(4, 22)
        Me.tabStep1.Name = "tabStep1"
        Me.tabStep1.Padding = New System.Windows.Forms.Padding(3)
        Me.tabStep1.Size = New System.Drawing.Size(709, 313)
        Me.tabStep1.TabIndex = 0
        Me.tabStep1.Text = "Start Menu"
        Me.tabStep1.UseVisualStyleBackColor = True
        '
        'btnStep1Cancel
        '
        Me.btnStep1Cancel.Font = New System.Drawing.Font("Segoe UI", 13.0!, System.Drawing.FontStyle.Bold)
        Me.btnStep1Cancel.Location = New System.Drawing.Point(306, 268)
        Me.btnStep1Cancel.Name = "btnStep1Cancel"
        Me.btnStep1Cancel.Size = New System.Drawing.Size(96, 36)
        Me.btnStep1Cancel.TabIndex = 128
        Me.btnStep1Cancel.Text = "Cancel"
        Me.btnStep1Cancel.UseVisualStyleBackColor = True
        '
        'btnAddNewNetwork
        '
        Me.btnAddNewNetwork.Font = New System.Drawing.Font("Segoe UI", 13.0!, System.Drawing.FontStyle.Bold)
        Me.btnAddNewNetwork.Location = New System.Drawing.Point(211, 69)
        Me.btnAddNewNetwork.Name = "btnAddNewNetwork"
        Me.btnAddNewNetwork.Size = New System.Drawing.Size(286, 65)
        Me.btnAddNewNetwork.TabIndex = 125
        Me.btnAddNewNetwork.Text = "Add network"
        Me.btnAddNewNetwork.UseVisualStyleBackColor = True
        '
        'btnModifyExistingNetwork
        '
        Me.btnModifyExistingNetwork.Font = New System.Drawing.Font("Segoe UI", 13.0!, System.Drawing.FontStyle.Bold)
        Me.btnModifyExistingNetwork.Location = New System.Drawing.Point(211, 164)
        Me.btnModifyExistingNetwork.Name = "btnModifyExistingNetwork"
        Me.btnModifyExistingNetwork.Size = New System.Drawing.Size(286, 65)
        Me.btnModifyExistingNetwork.TabIndex = 124
        Me.btnModifyExistingNetwork.Text = "Modify existing network configuration"
        Me.btnModifyExistingNetwork.UseVisualStyleBackColor = True
        '
        'tbcInstallWizard
        '
        Me.tbcInstallWizard.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.tbcInstallWizard.Controls.Add(Me.tabStep1)
        Me.tbcInstallWizard.Controls.Add(Me.tabStep2)
        Me.tbcInstallWizard.Controls.Add(Me.tabStep3)
        Me.tbcInstallWizard.Controls.Add(Me.tabStep4)
        Me.tbcInstallWizard.Controls.Add(Me.tabStep5)
        Me.tbcInstallWizard.Controls.Add(Me.tabStep6)
        Me.tbcInstallWizard.Location = New System.Drawing.Point(42, 39)
        Me.tbcInstallWizard.Name = "tbcInstallWizard"
        Me.tbcInstallWizard.SelectedIndex = 0
        Me.tbcInstallWizard.ShowTabs = True
        Me.tbcInstallWizard.Size = New System.Drawing.Size(717, 339)
        Me.tbcInstallWizard.TabIndex = 0
        '
        'frmInstallationWizard
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.DodgerBlue
        Me.ClientSize = New System.Drawing.Size(798, 417)
        Me.ControlBox = False
        Me.Controls.Add(Me.lblWirelessNetConfigWizardTitle)
        Me.Controls.Add(Me.tbcInstallWizard)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.KeyPreview = True
        Me.Name = "InstallationWizardForm"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "InstallationWizardForm"
        Me.tabStep6.ResumeLayout(False)
        CType(Me.dgvInstallWizardFailedDevices, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tabStep5.ResumeLayout(False)
        Me.tabStep5.PerformLayout()
        Me.tlpCurrentStateTplContainer.ResumeLayout(False)
        Me.tlpCurrentStateTplContainer.PerformLayout()
        Me.tlpCurrentStateControlsContainer.ResumeLayout(False)
        Me.tlpCurrentStateControlsContainer.PerformLayout()
        CType(Me.picboxConfigChangeProgressStatus, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgvInstallWizardRunningTargetGway, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tabStep4.ResumeLayout(False)
        Me.tabStep4.PerformLayout()
        Me.TableLayoutPanel3.ResumeLayout(False)
        Me.TableLayoutPanel3.PerformLayout()
        Me.TableLayoutPanel2.ResumeLayout(False)
        Me.TableLayoutPanel2.PerformLayout()
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel1.PerformLayout()
        CType(Me.dgvInstallWizardTargetGway, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tabStep3.ResumeLayout(False)
        Me.tlpAutoDetectionTotalFound.ResumeLayout(False)
        Me.tlpAutoDetectionTotalFound.PerformLayout()
        CType(Me.dgvInstallWizardFoundDevices, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tabStep2.ResumeLayout(False)
        CType(Me.picboxGwaysListLoading, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgvInstallWizardGwaysList, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tabStep1.ResumeLayout(False)
        Me.tbcInstallWizard.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
End Namespace
