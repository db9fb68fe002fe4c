Namespace DradeTor
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmWifi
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
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.lblWifiTitle = New System.Windows.Forms.Label()
        Me.btnClose = New System.Windows.Forms.Button()
        Me.lblAccessPointsTitle = New System.Windows.Forms.Label()
        Me.dgvAvailableWifiNetworks = New System.Windows.Forms.DataGridView()
        Me.Col_ApName = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Col_ApSignal = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.btnConnDisconn = New System.Windows.Forms.Button()
        Me.btnRefreshWifiNetworks = New System.Windows.Forms.Button()
        CType(Me.dgvAvailableWifiNetworks, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'lblWifiTitle
        '
        Me.lblWifiTitle.Font = New System.Drawing.Font("Segoe UI", 18.0!)
        Me.lblWifiTitle.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.lblWifiTitle.Location = New System.Drawing.Point(62, -1)
        Me.lblWifiTitle.Name = "lblWifiTitle"
        Me.lblWifiTitle.Size = New System.Drawing.Size(588, 32)
        Me.lblWifiTitle.TabIndex = 136
        Me.lblWifiTitle.Text = "Label5"
        Me.lblWifiTitle.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'btnClose
        '
        Me.btnClose.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnClose.Image = Global.App.LocalizedImages.Close_Window_48
        Me.btnClose.Location = New System.Drawing.Point(679, -1)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(30, 30)
        Me.btnClose.TabIndex = 135
        Me.btnClose.UseVisualStyleBackColor = True
        '
        'lblAccessPointsTitle
        '
        Me.lblAccessPointsTitle.Font = New System.Drawing.Font("Segoe UI", 17.0!)
        Me.lblAccessPointsTitle.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.lblAccessPointsTitle.Location = New System.Drawing.Point(62, 46)
        Me.lblAccessPointsTitle.Name = "lblAccessPointsTitle"
        Me.lblAccessPointsTitle.Size = New System.Drawing.Size(400, 32)
        Me.lblAccessPointsTitle.TabIndex = 137
        Me.lblAccessPointsTitle.Text = "Label1"
        Me.lblAccessPointsTitle.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'dgvAvailableWifiNetworks
        '
        Me.dgvAvailableWifiNetworks.AccessibleName = "DGV_APs"
        Me.dgvAvailableWifiNetworks.AllowUserToAddRows = False
        Me.dgvAvailableWifiNetworks.AllowUserToDeleteRows = False
        Me.dgvAvailableWifiNetworks.AllowUserToResizeColumns = False
        Me.dgvAvailableWifiNetworks.AllowUserToResizeRows = False
        Me.dgvAvailableWifiNetworks.BackgroundColor = System.Drawing.SystemColors.ButtonFace
        Me.dgvAvailableWifiNetworks.CellBorderStyle = System.Windows.Forms.DataGridViewCellBorderStyle.SingleHorizontal
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle1.BackColor = System.Drawing.Color.WhiteSmoke
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        DataGridViewCellStyle1.ForeColor = System.Drawing.Color.Black
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.Color.DodgerBlue
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.Color.White
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvAvailableWifiNetworks.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle1
        Me.dgvAvailableWifiNetworks.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvAvailableWifiNetworks.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Col_ApName, Me.Col_ApSignal})
        Me.dgvAvailableWifiNetworks.Cursor = System.Windows.Forms.Cursors.Arrow
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle2.BackColor = System.Drawing.Color.White
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Segoe UI", 10.25!)
        DataGridViewCellStyle2.ForeColor = System.Drawing.Color.Blue
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.Color.DodgerBlue
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.Color.White
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgvAvailableWifiNetworks.DefaultCellStyle = DataGridViewCellStyle2
        Me.dgvAvailableWifiNetworks.Location = New System.Drawing.Point(58, 82)
        Me.dgvAvailableWifiNetworks.MultiSelect = False
        Me.dgvAvailableWifiNetworks.Name = "dgvAvailableWifiNetworks"
        Me.dgvAvailableWifiNetworks.ReadOnly = True
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle3.BackColor = System.Drawing.Color.WhiteSmoke
        DataGridViewCellStyle3.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        DataGridViewCellStyle3.ForeColor = System.Drawing.Color.Black
        DataGridViewCellStyle3.SelectionBackColor = System.Drawing.Color.DodgerBlue
        DataGridViewCellStyle3.SelectionForeColor = System.Drawing.Color.White
        DataGridViewCellStyle3.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvAvailableWifiNetworks.RowHeadersDefaultCellStyle = DataGridViewCellStyle3
        Me.dgvAvailableWifiNetworks.RowHeadersVisible = False
        Me.dgvAvailableWifiNetworks.RowHeadersWidth = 50
        Me.dgvAvailableWifiNetworks.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing
        Me.dgvAvailableWifiNetworks.RowTemplate.Height = 36
        Me.dgvAvailableWifiNetworks.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvAvailableWifiNetworks.Size = New System.Drawing.Size(382, 210)
        Me.dgvAvailableWifiNetworks.TabIndex = 138
        '
        'Col_ApName
        '
        Me.Col_ApName.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.Col_ApName.HeaderText = "Name"
        Me.Col_ApName.Name = "Col_ApName"
        Me.Col_ApName.ReadOnly = True
        Me.Col_ApName.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.Col_ApName.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'Col_ApSignal
        '
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle4.NullValue = Nothing
        Me.Col_ApSignal.DefaultCellStyle = DataGridViewCellStyle4
        Me.Col_ApSignal.HeaderText = "Signal"
        Me.Col_ApSignal.Name = "Col_ApSignal"
        Me.Col_ApSignal.ReadOnly = True
        Me.Col_ApSignal.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.Col_ApSignal.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'btnConnDisconn
        '
        Me.btnConnDisconn.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnConnDisconn.Font = New System.Drawing.Font("Segoe UI", 13.0!, System.Drawing.FontStyle.Bold)
        Me.btnConnDisconn.Location = New System.Drawing.Point(465, 143)
        Me.btnConnDisconn.Name = "btnConnDisconn"
        Me.btnConnDisconn.Size = New System.Drawing.Size(185, 36)
        Me.btnConnDisconn.TabIndex = 141
        Me.btnConnDisconn.Text = "Connect"
        Me.btnConnDisconn.UseVisualStyleBackColor = True
        '
        'btnRefreshWifiNetworks
        '
        Me.btnRefreshWifiNetworks.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnRefreshWifiNetworks.Font = New System.Drawing.Font("Segoe UI", 13.0!, System.Drawing.FontStyle.Bold)
        Me.btnRefreshWifiNetworks.Location = New System.Drawing.Point(465, 101)
        Me.btnRefreshWifiNetworks.Name = "btnRefreshWifiNetworks"
        Me.btnRefreshWifiNetworks.Size = New System.Drawing.Size(185, 36)
        Me.btnRefreshWifiNetworks.TabIndex = 142
        Me.btnRefreshWifiNetworks.Text = "Refresh"
        Me.btnRefreshWifiNetworks.UseVisualStyleBackColor = True
        '
        'frmWifi
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.DodgerBlue
        Me.ClientSize = New System.Drawing.Size(708, 342)
        Me.Controls.Add(Me.btnRefreshWifiNetworks)
        Me.Controls.Add(Me.btnConnDisconn)
        Me.Controls.Add(Me.dgvAvailableWifiNetworks)
        Me.Controls.Add(Me.lblAccessPointsTitle)
        Me.Controls.Add(Me.lblWifiTitle)
        Me.Controls.Add(Me.btnClose)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Name = "frmWifi"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "frmWifi"
        CType(Me.dgvAvailableWifiNetworks, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents lblWifiTitle As Label
    Friend WithEvents btnClose As Button
    Friend WithEvents lblAccessPointsTitle As Label
    Friend WithEvents dgvAvailableWifiNetworks As DataGridView
    Friend WithEvents Col_ApName As DataGridViewTextBoxColumn
    Friend WithEvents Col_ApSignal As DataGridViewTextBoxColumn
    Friend WithEvents btnConnDisconn As Button
    Friend WithEvents btnRefreshWifiNetworks As Button
End Class
End Namespace
