Imports System.ComponentModel
Imports System.Windows.Forms


Namespace DradeTor
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmSetGwaySIDandChannel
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
        Dim DataGridViewCellStyle13 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle14 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle15 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle16 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle17 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.pMainContainer = New System.Windows.Forms.Panel()
        Me.TableLayoutPanel3 = New System.Windows.Forms.TableLayoutPanel()
        Me.txtoskNewNID = New DradeTor.OnScreenKeyboard.TextBoxEx.TextBoxEx()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.pbarProcessProgress = New System.Windows.Forms.ProgressBar()
        Me.picboxGatewayLoading = New System.Windows.Forms.PictureBox()
        Me.picboxUpdateResult = New System.Windows.Forms.PictureBox()
        Me.lblUpdateResult = New System.Windows.Forms.Label()
        Me.btnUpdateNow = New System.Windows.Forms.Button()
        Me.TableLayoutPanel2 = New System.Windows.Forms.TableLayoutPanel()
        Me.cboxNewRfChannel = New System.Windows.Forms.ComboBox()
        Me.lblNewRFchannel = New System.Windows.Forms.Label()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.txtoskNewSID = New DradeTor.OnScreenKeyboard.TextBoxEx.TextBoxEx()
        Me.lblNewSID = New System.Windows.Forms.Label()
        Me.lblTargetGwayTitle = New System.Windows.Forms.Label()
        Me.dgvTargetGway = New System.Windows.Forms.DataGridView()
        Me.Col_TargetGwayUID = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Col_TargetGwayName = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Col_TargetGwayConnType = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Col_TargetGwayIPorSerial = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Col_TargetGwayCurrSID = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Col_TargetGwayCurrRFChannel = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Col_TargetGwayNID = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.btnClose = New System.Windows.Forms.Button()
        Me.lblSetSidRFTitle = New System.Windows.Forms.Label()
        Me.pMainContainer.SuspendLayout()
        Me.TableLayoutPanel3.SuspendLayout()
        CType(Me.picboxGatewayLoading, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picboxUpdateResult, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TableLayoutPanel2.SuspendLayout()
        Me.TableLayoutPanel1.SuspendLayout()
        CType(Me.dgvTargetGway, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'pMainContainer
        '
        Me.pMainContainer.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pMainContainer.BackColor = System.Drawing.Color.White
        Me.pMainContainer.Controls.Add(Me.TableLayoutPanel3)
        Me.pMainContainer.Controls.Add(Me.pbarProcessProgress)
        Me.pMainContainer.Controls.Add(Me.picboxGatewayLoading)
        Me.pMainContainer.Controls.Add(Me.picboxUpdateResult)
        Me.pMainContainer.Controls.Add(Me.lblUpdateResult)
        Me.pMainContainer.Controls.Add(Me.btnUpdateNow)
        Me.pMainContainer.Controls.Add(Me.TableLayoutPanel2)
        Me.pMainContainer.Controls.Add(Me.TableLayoutPanel1)
        Me.pMainContainer.Controls.Add(Me.lblTargetGwayTitle)
        Me.pMainContainer.Controls.Add(Me.dgvTargetGway)
        Me.pMainContainer.Location = New System.Drawing.Point(30, 34)
        Me.pMainContainer.Name = "pMainContainer"
        Me.pMainContainer.Size = New System.Drawing.Size(741, 356)
        Me.pMainContainer.TabIndex = 0
        '
        'TableLayoutPanel3
        '
        Me.TableLayoutPanel3.ColumnCount = 2
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel3.Controls.Add(Me.txtoskNewNID, 1, 0)
        Me.TableLayoutPanel3.Controls.Add(Me.Label1, 0, 0)
        Me.TableLayoutPanel3.Location = New System.Drawing.Point(250, 209)
        Me.TableLayoutPanel3.Name = "TableLayoutPanel3"
        Me.TableLayoutPanel3.RowCount = 1
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel3.Size = New System.Drawing.Size(250, 33)
        Me.TableLayoutPanel3.TabIndex = 146
        '
        'txtoskNewNID
        '
        Me.txtoskNewNID.BackColor = System.Drawing.Color.Gainsboro
        Me.txtoskNewNID.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtoskNewNID.Enabled = False
        Me.txtoskNewNID.Font = New System.Drawing.Font("微軟正黑體", 12.0!)
        Me.txtoskNewNID.Location = New System.Drawing.Point(136, 3)
        Me.txtoskNewNID.MaxLength = 8
        Me.txtoskNewNID.Name = "txtoskNewNID"
        Me.txtoskNewNID.Size = New System.Drawing.Size(110, 26)
        Me.txtoskNewNID.TabIndex = 118
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("微軟正黑體", 12.0!)
        Me.Label1.Location = New System.Drawing.Point(3, 4)
        Me.Label1.Margin = New System.Windows.Forms.Padding(3, 4, 3, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Padding = New System.Windows.Forms.Padding(0, 2, 0, 0)
        Me.Label1.Size = New System.Drawing.Size(127, 22)
        Me.Label1.TabIndex = 114
        Me.Label1.Text = "New NID in HEX:"
        '
        'pbarProcessProgress
        '
        Me.pbarProcessProgress.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.pbarProcessProgress.Location = New System.Drawing.Point(0, 346)
        Me.pbarProcessProgress.Name = "pbarProcessProgress"
        Me.pbarProcessProgress.Size = New System.Drawing.Size(741, 10)
        Me.pbarProcessProgress.TabIndex = 144
        Me.pbarProcessProgress.Visible = False
        '
        'picboxGatewayLoading
        '
        Me.picboxGatewayLoading.Image = Global.App.LocalizedImages.loading_green
        Me.picboxGatewayLoading.Location = New System.Drawing.Point(347, 67)
        Me.picboxGatewayLoading.Name = "picboxGatewayLoading"
        Me.picboxGatewayLoading.Size = New System.Drawing.Size(54, 50)
        Me.picboxGatewayLoading.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.picboxGatewayLoading.TabIndex = 143
        Me.picboxGatewayLoading.TabStop = False
        Me.picboxGatewayLoading.Visible = False
        '
        'picboxUpdateResult
        '
        Me.picboxUpdateResult.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.picboxUpdateResult.Image = Global.App.LocalizedImages.Ok_48
        Me.picboxUpdateResult.Location = New System.Drawing.Point(487, 282)
        Me.picboxUpdateResult.Name = "picboxUpdateResult"
        Me.picboxUpdateResult.Size = New System.Drawing.Size(54, 50)
        Me.picboxUpdateResult.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.picboxUpdateResult.TabIndex = 142
        Me.picboxUpdateResult.TabStop = False
        Me.picboxUpdateResult.Visible = False
        '
        'lblUpdateResult
        '
        Me.lblUpdateResult.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lblUpdateResult.AutoEllipsis = True
        Me.lblUpdateResult.Font = New System.Drawing.Font("微軟正黑體", 14.0!, System.Drawing.FontStyle.Bold)
        Me.lblUpdateResult.ForeColor = System.Drawing.Color.LimeGreen
        Me.lblUpdateResult.Location = New System.Drawing.Point(259, 299)
        Me.lblUpdateResult.Margin = New System.Windows.Forms.Padding(3, 4, 3, 0)
        Me.lblUpdateResult.Name = "lblUpdateResult"
        Me.lblUpdateResult.Padding = New System.Windows.Forms.Padding(0, 2, 0, 0)
        Me.lblUpdateResult.Size = New System.Drawing.Size(222, 32)
        Me.lblUpdateResult.TabIndex = 141
        Me.lblUpdateResult.Text = "Congrats!!!"
        Me.lblUpdateResult.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.lblUpdateResult.Visible = False
        '
        'btnUpdateNow
        '
        Me.btnUpdateNow.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnUpdateNow.Enabled = False
        Me.btnUpdateNow.Font = New System.Drawing.Font("微軟正黑體", 13.0!, System.Drawing.FontStyle.Bold)
        Me.btnUpdateNow.Location = New System.Drawing.Point(277, 245)
        Me.btnUpdateNow.Name = "btnUpdateNow"
        Me.btnUpdateNow.Size = New System.Drawing.Size(185, 36)
        Me.btnUpdateNow.TabIndex = 140
        Me.btnUpdateNow.Text = "UPDATE NOW!"
        Me.btnUpdateNow.UseVisualStyleBackColor = True
        '
        'TableLayoutPanel2
        '
        Me.TableLayoutPanel2.ColumnCount = 2
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel2.Controls.Add(Me.cboxNewRfChannel, 1, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.lblNewRFchannel, 0, 0)
        Me.TableLayoutPanel2.Location = New System.Drawing.Point(250, 172)
        Me.TableLayoutPanel2.Name = "TableLayoutPanel2"
        Me.TableLayoutPanel2.RowCount = 1
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel2.Size = New System.Drawing.Size(241, 33)
        Me.TableLayoutPanel2.TabIndex = 139
        '
        'cboxNewRfChannel
        '
        Me.cboxNewRfChannel.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboxNewRfChannel.Enabled = False
        Me.cboxNewRfChannel.Font = New System.Drawing.Font("微軟正黑體", 13.0!)
        Me.cboxNewRfChannel.FormattingEnabled = True
        Me.cboxNewRfChannel.Location = New System.Drawing.Point(142, 3)
        Me.cboxNewRfChannel.Name = "cboxNewRfChannel"
        Me.cboxNewRfChannel.Size = New System.Drawing.Size(76, 28)
        Me.cboxNewRfChannel.TabIndex = 137
        '
        'lblNewRFchannel
        '
        Me.lblNewRFchannel.AutoSize = True
        Me.lblNewRFchannel.Font = New System.Drawing.Font("微軟正黑體", 12.0!)
        Me.lblNewRFchannel.Location = New System.Drawing.Point(3, 4)
        Me.lblNewRFchannel.Margin = New System.Windows.Forms.Padding(3, 4, 3, 0)
        Me.lblNewRFchannel.Name = "lblNewRFchannel"
        Me.lblNewRFchannel.Padding = New System.Windows.Forms.Padding(0, 2, 0, 0)
        Me.lblNewRFchannel.Size = New System.Drawing.Size(133, 22)
        Me.lblNewRFchannel.TabIndex = 114
        Me.lblNewRFchannel.Text = "New RF channel:"
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.ColumnCount = 2
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.txtoskNewSID, 1, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.lblNewSID, 0, 0)
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(250, 133)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 1
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(226, 33)
        Me.TableLayoutPanel1.TabIndex = 138
        '
        'txtoskNewSID
        '
        Me.txtoskNewSID.BackColor = System.Drawing.Color.Gainsboro
        Me.txtoskNewSID.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtoskNewSID.Enabled = False
        Me.txtoskNewSID.Font = New System.Drawing.Font("微軟正黑體", 12.0!)
        Me.txtoskNewSID.Location = New System.Drawing.Point(85, 3)
        Me.txtoskNewSID.MaxLength = 8
        Me.txtoskNewSID.Name = "txtoskNewSID"
        Me.txtoskNewSID.Size = New System.Drawing.Size(110, 26)
        Me.txtoskNewSID.TabIndex = 118
        '
        'lblNewSID
        '
        Me.lblNewSID.AutoSize = True
        Me.lblNewSID.Font = New System.Drawing.Font("微軟正黑體", 12.0!)
        Me.lblNewSID.Location = New System.Drawing.Point(3, 4)
        Me.lblNewSID.Margin = New System.Windows.Forms.Padding(3, 4, 3, 0)
        Me.lblNewSID.Name = "lblNewSID"
        Me.lblNewSID.Padding = New System.Windows.Forms.Padding(0, 2, 0, 0)
        Me.lblNewSID.Size = New System.Drawing.Size(76, 22)
        Me.lblNewSID.TabIndex = 114
        Me.lblNewSID.Text = "New SID:"
        '
        'lblTargetGwayTitle
        '
        Me.lblTargetGwayTitle.Font = New System.Drawing.Font("微軟正黑體", 12.0!)
        Me.lblTargetGwayTitle.Location = New System.Drawing.Point(160, 28)
        Me.lblTargetGwayTitle.Name = "lblTargetGwayTitle"
        Me.lblTargetGwayTitle.Size = New System.Drawing.Size(421, 23)
        Me.lblTargetGwayTitle.TabIndex = 137
        Me.lblTargetGwayTitle.Text = "TARGET GATEWAY:"
        Me.lblTargetGwayTitle.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'dgvTargetGway
        '
        Me.dgvTargetGway.AccessibleName = "Gateway Entry"
        Me.dgvTargetGway.AllowUserToAddRows = False
        Me.dgvTargetGway.AllowUserToDeleteRows = False
        Me.dgvTargetGway.AllowUserToResizeColumns = False
        Me.dgvTargetGway.AllowUserToResizeRows = False
        Me.dgvTargetGway.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dgvTargetGway.BackgroundColor = System.Drawing.SystemColors.ButtonFace
        Me.dgvTargetGway.CellBorderStyle = System.Windows.Forms.DataGridViewCellBorderStyle.SingleHorizontal
        DataGridViewCellStyle13.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle13.BackColor = System.Drawing.Color.WhiteSmoke
        DataGridViewCellStyle13.Font = New System.Drawing.Font("微軟正黑體", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        DataGridViewCellStyle13.ForeColor = System.Drawing.Color.Black
        DataGridViewCellStyle13.SelectionBackColor = System.Drawing.Color.DodgerBlue
        DataGridViewCellStyle13.SelectionForeColor = System.Drawing.Color.White
        DataGridViewCellStyle13.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvTargetGway.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle13
        Me.dgvTargetGway.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvTargetGway.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Col_TargetGwayUID, Me.Col_TargetGwayName, Me.Col_TargetGwayConnType, Me.Col_TargetGwayIPorSerial, Me.Col_TargetGwayCurrSID, Me.Col_TargetGwayCurrRFChannel, Me.Col_TargetGwayNID})
        Me.dgvTargetGway.Cursor = System.Windows.Forms.Cursors.Arrow
        DataGridViewCellStyle14.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle14.BackColor = System.Drawing.Color.WhiteSmoke
        DataGridViewCellStyle14.Font = New System.Drawing.Font("微軟正黑體", 10.25!)
        DataGridViewCellStyle14.ForeColor = System.Drawing.Color.Blue
        DataGridViewCellStyle14.SelectionBackColor = System.Drawing.Color.WhiteSmoke
        DataGridViewCellStyle14.SelectionForeColor = System.Drawing.Color.Blue
        DataGridViewCellStyle14.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgvTargetGway.DefaultCellStyle = DataGridViewCellStyle14
        Me.dgvTargetGway.Location = New System.Drawing.Point(40, 54)
        Me.dgvTargetGway.MultiSelect = False
        Me.dgvTargetGway.Name = "dgvTargetGway"
        Me.dgvTargetGway.ReadOnly = True
        DataGridViewCellStyle15.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle15.BackColor = System.Drawing.Color.WhiteSmoke
        DataGridViewCellStyle15.Font = New System.Drawing.Font("微軟正黑體", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        DataGridViewCellStyle15.ForeColor = System.Drawing.Color.Black
        DataGridViewCellStyle15.SelectionBackColor = System.Drawing.Color.DodgerBlue
        DataGridViewCellStyle15.SelectionForeColor = System.Drawing.Color.White
        DataGridViewCellStyle15.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvTargetGway.RowHeadersDefaultCellStyle = DataGridViewCellStyle15
        Me.dgvTargetGway.RowHeadersVisible = False
        Me.dgvTargetGway.RowHeadersWidth = 50
        Me.dgvTargetGway.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing
        Me.dgvTargetGway.RowTemplate.Height = 36
        Me.dgvTargetGway.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvTargetGway.Size = New System.Drawing.Size(660, 73)
        Me.dgvTargetGway.TabIndex = 136
        '
        'Col_TargetGwayUID
        '
        Me.Col_TargetGwayUID.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        DataGridViewCellStyle16.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle16.NullValue = Nothing
        Me.Col_TargetGwayUID.DefaultCellStyle = DataGridViewCellStyle16
        Me.Col_TargetGwayUID.HeaderText = "Gateway UID"
        Me.Col_TargetGwayUID.Name = "Col_TargetGwayUID"
        Me.Col_TargetGwayUID.ReadOnly = True
        Me.Col_TargetGwayUID.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.Col_TargetGwayUID.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'Col_TargetGwayName
        '
        Me.Col_TargetGwayName.HeaderText = "Gateway Name"
        Me.Col_TargetGwayName.Name = "Col_TargetGwayName"
        Me.Col_TargetGwayName.ReadOnly = True
        Me.Col_TargetGwayName.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.Col_TargetGwayName.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'Col_TargetGwayConnType
        '
        Me.Col_TargetGwayConnType.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        DataGridViewCellStyle17.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle17.NullValue = Nothing
        Me.Col_TargetGwayConnType.DefaultCellStyle = DataGridViewCellStyle17
        Me.Col_TargetGwayConnType.HeaderText = "Conn. Type"
        Me.Col_TargetGwayConnType.Name = "Col_TargetGwayConnType"
        Me.Col_TargetGwayConnType.ReadOnly = True
        Me.Col_TargetGwayConnType.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.Col_TargetGwayConnType.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'Col_TargetGwayIPorSerial
        '
        Me.Col_TargetGwayIPorSerial.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.Col_TargetGwayIPorSerial.HeaderText = "IP/Serial"
        Me.Col_TargetGwayIPorSerial.Name = "Col_TargetGwayIPorSerial"
        Me.Col_TargetGwayIPorSerial.ReadOnly = True
        Me.Col_TargetGwayIPorSerial.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.Col_TargetGwayIPorSerial.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'Col_TargetGwayCurrSID
        '
        Me.Col_TargetGwayCurrSID.HeaderText = "Current SID in HEX"
        Me.Col_TargetGwayCurrSID.Name = "Col_TargetGwayCurrSID"
        Me.Col_TargetGwayCurrSID.ReadOnly = True
        '
        'Col_TargetGwayCurrRFChannel
        '
        Me.Col_TargetGwayCurrRFChannel.HeaderText = "Current RF Ch"
        Me.Col_TargetGwayCurrRFChannel.Name = "Col_TargetGwayCurrRFChannel"
        Me.Col_TargetGwayCurrRFChannel.ReadOnly = True
        '
        'Col_TargetGwayNID
        '
        Me.Col_TargetGwayNID.HeaderText = "Current NID"
        Me.Col_TargetGwayNID.Name = "Col_TargetGwayNID"
        Me.Col_TargetGwayNID.ReadOnly = True
        '
        'btnClose
        '
        Me.btnClose.Image = Global.App.LocalizedImages.Close_Window_48
        Me.btnClose.Location = New System.Drawing.Point(772, -1)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(30, 30)
        Me.btnClose.TabIndex = 56
        Me.btnClose.UseVisualStyleBackColor = True
        '
        'lblSetSidRFTitle
        '
        Me.lblSetSidRFTitle.Font = New System.Drawing.Font("微軟正黑體", 18.0!)
        Me.lblSetSidRFTitle.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.lblSetSidRFTitle.Location = New System.Drawing.Point(30, 0)
        Me.lblSetSidRFTitle.Name = "lblSetSidRFTitle"
        Me.lblSetSidRFTitle.Size = New System.Drawing.Size(741, 32)
        Me.lblSetSidRFTitle.TabIndex = 134
        Me.lblSetSidRFTitle.Text = "WIRELESS LINKING SETTING"
        Me.lblSetSidRFTitle.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'frmSetGwaySIDandChannel
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.DodgerBlue
        Me.ClientSize = New System.Drawing.Size(801, 420)
        Me.Controls.Add(Me.lblSetSidRFTitle)
        Me.Controls.Add(Me.btnClose)
        Me.Controls.Add(Me.pMainContainer)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.KeyPreview = True
        Me.Name = "frmSetGwaySIDandChannel"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "frmSetGwaySIDandChannel"
        Me.pMainContainer.ResumeLayout(False)
        Me.TableLayoutPanel3.ResumeLayout(False)
        Me.TableLayoutPanel3.PerformLayout()
        CType(Me.picboxGatewayLoading, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picboxUpdateResult, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TableLayoutPanel2.ResumeLayout(False)
        Me.TableLayoutPanel2.PerformLayout()
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel1.PerformLayout()
        CType(Me.dgvTargetGway, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents pMainContainer As System.Windows.Forms.Panel
    Friend WithEvents btnUpdateNow As System.Windows.Forms.Button
    Friend WithEvents TableLayoutPanel2 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents cboxNewRfChannel As System.Windows.Forms.ComboBox
    Friend WithEvents lblNewRFchannel As System.Windows.Forms.Label
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents txtoskNewSID As DradeTor.OnScreenKeyboard.TextBoxEx.TextBoxEx
    Friend WithEvents lblNewSID As System.Windows.Forms.Label
    Friend WithEvents lblTargetGwayTitle As System.Windows.Forms.Label
    Friend WithEvents dgvTargetGway As System.Windows.Forms.DataGridView
    Friend WithEvents picboxUpdateResult As System.Windows.Forms.PictureBox
    Friend WithEvents lblUpdateResult As System.Windows.Forms.Label
    Friend WithEvents picboxGatewayLoading As System.Windows.Forms.PictureBox
    Friend WithEvents pbarProcessProgress As System.Windows.Forms.ProgressBar
    Friend WithEvents btnClose As System.Windows.Forms.Button
    Friend WithEvents lblSetSidRFTitle As System.Windows.Forms.Label
    Friend WithEvents TableLayoutPanel3 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents txtoskNewNID As OnScreenKeyboard.TextBoxEx.TextBoxEx
    Friend WithEvents Label1 As Label
    Friend WithEvents Col_TargetGwayUID As DataGridViewTextBoxColumn
    Friend WithEvents Col_TargetGwayName As DataGridViewTextBoxColumn
    Friend WithEvents Col_TargetGwayConnType As DataGridViewTextBoxColumn
    Friend WithEvents Col_TargetGwayIPorSerial As DataGridViewTextBoxColumn
    Friend WithEvents Col_TargetGwayCurrSID As DataGridViewTextBoxColumn
    Friend WithEvents Col_TargetGwayCurrRFChannel As DataGridViewTextBoxColumn
    Friend WithEvents Col_TargetGwayNID As DataGridViewTextBoxColumn
End Class
End Namespace
