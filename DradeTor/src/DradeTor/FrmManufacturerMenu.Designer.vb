Imports Support

Namespace DradeTor
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmManufacturerMenu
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
        Me.lblManufacturerMenuTitle = New System.Windows.Forms.Label()
        Me.btnManufacturerMenuClose = New System.Windows.Forms.Button()
        Me.tbcManufMenu = New CustomTabControl()
        Me.tabLogin = New System.Windows.Forms.TabPage()
        Me.btnManufLogin = New System.Windows.Forms.Button()
        Me.lblManufacturerLoginPassTitle = New System.Windows.Forms.Label()
        Me.txtoskManufacturerLoginPassword = New DradeTor.OnScreenKeyboard.TextBoxEx.TextBoxEx()
        Me.tabSettings = New System.Windows.Forms.TabPage()
        Me.tbcManufSettingsInner = New CustomTabControl()
        Me.tabSettingsInner1 = New System.Windows.Forms.TabPage()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.txtoskTimesBatteryCutoffDebounceLimit = New DradeTor.OnScreenKeyboard.TextBoxEx.TextBoxEx()
        Me.lblSettingsHowManyTimesBatCutoffDebounce = New System.Windows.Forms.Label()
        Me.tlpSettingsMaxDevicesPerGateway = New System.Windows.Forms.TableLayoutPanel()
        Me.txtoskSettingsMaxDevicesPerGateway = New DradeTor.OnScreenKeyboard.TextBoxEx.TextBoxEx()
        Me.lblSettingsMaxDevicesPerGateway = New System.Windows.Forms.Label()
        Me.tlpSettingsHowManyTimesTestDebounce = New System.Windows.Forms.TableLayoutPanel()
        Me.txtoskTimesTestDebounceLimit = New DradeTor.OnScreenKeyboard.TextBoxEx.TextBoxEx()
        Me.lblSettingsHowManyTimesTestDebounce = New System.Windows.Forms.Label()
        Me.tlpSettingsHowManyTimesEmergencyDebounce = New System.Windows.Forms.TableLayoutPanel()
        Me.txtoskTimesEmergencyDebounceLimit = New DradeTor.OnScreenKeyboard.TextBoxEx.TextBoxEx()
        Me.lblSettingsHowManyTimesEmergencyDebounce = New System.Windows.Forms.Label()
        Me.chkManufSettingsHighEventsPercentAsFault = New System.Windows.Forms.CheckBox()
        Me.chkManufSettingsLogCommunications = New System.Windows.Forms.CheckBox()
        Me.tabSettingsInner2 = New System.Windows.Forms.TabPage()
        Me.BtnLogOut = New System.Windows.Forms.Button()
        Me.cboxFullScreen = New System.Windows.Forms.CheckBox()
        Me.ovlAllCommandsInihibitLuminairy2 = New OverallValueLabel()
        Me.chkSettingsReportEventsDeviceRest = New System.Windows.Forms.CheckBox()
        Me.chkSettingsDebuggingFeaturesOn = New System.Windows.Forms.CheckBox()
        Me.btnManufSettingsSave = New System.Windows.Forms.Button()
        Me.tbcManufMenu.SuspendLayout()
        Me.tabLogin.SuspendLayout()
        Me.tabSettings.SuspendLayout()
        Me.tbcManufSettingsInner.SuspendLayout()
        Me.tabSettingsInner1.SuspendLayout()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.tlpSettingsMaxDevicesPerGateway.SuspendLayout()
        Me.tlpSettingsHowManyTimesTestDebounce.SuspendLayout()
        Me.tlpSettingsHowManyTimesEmergencyDebounce.SuspendLayout()
        Me.tabSettingsInner2.SuspendLayout()
        Me.SuspendLayout()
        '
        'lblManufacturerMenuTitle
        '
        Me.lblManufacturerMenuTitle.Font = New System.Drawing.Font(AppStrings.FontName(), 22.0!)
        Me.lblManufacturerMenuTitle.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.lblManufacturerMenuTitle.Location = New System.Drawing.Point(35, 15)
        Me.lblManufacturerMenuTitle.Name = AppStrings.TitleLabelName()
        Me.lblManufacturerMenuTitle.Size = New System.Drawing.Size(509, 41)
        Me.lblManufacturerMenuTitle.TabIndex = 52
        Me.lblManufacturerMenuTitle.Text = AppStrings.TitleText()
        Me.lblManufacturerMenuTitle.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'btnManufacturerMenuClose
        '
        Me.btnManufacturerMenuClose.Image = Global.App.LocalizedImages.Close_Window_48
        Me.btnManufacturerMenuClose.Location = New System.Drawing.Point(548, 1)
        Me.btnManufacturerMenuClose.Name = AppStrings.CloseButtonName()
        Me.btnManufacturerMenuClose.Size = New System.Drawing.Size(30, 30)
        Me.btnManufacturerMenuClose.TabIndex = 53
        Me.btnManufacturerMenuClose.UseVisualStyleBackColor = True
        '
        'tbcManufMenu
        '
        Me.tbcManufMenu.Controls.Add(Me.tabLogin)
        Me.tbcManufMenu.Controls.Add(Me.tabSettings)
        Me.tbcManufMenu.Location = New System.Drawing.Point(41, 69)
        Me.tbcManufMenu.Name = AppStrings.MenuTabControlName()
        Me.tbcManufMenu.SelectedIndex = 0
        Me.tbcManufMenu.ShowTabs = True
        Me.tbcManufMenu.Size = New System.Drawing.Size(500, 363)
        Me.tbcManufMenu.TabIndex = 54
        '
        'tabLogin
        '
        Me.tabLogin.Controls.Add(Me.btnManufLogin)
        Me.tabLogin.Controls.Add(Me.lblManufacturerLoginPassTitle)
        Me.tabLogin.Controls.Add(Me.txtoskManufacturerLoginPassword)
        Me.tabLogin.Location = New System.Drawing.Point(4, 22)
        Me.tabLogin.Name = AppStrings.LoginTabName()
        Me.tabLogin.Padding = New System.Windows.Forms.Padding(3)
        Me.tabLogin.Size = New System.Drawing.Size(492, 337)
        Me.tabLogin.TabIndex = 0
        Me.tabLogin.Text = AppStrings.LoginText()
        Me.tabLogin.UseVisualStyleBackColor = True
        '
        'btnManufLogin
        '
        Me.btnManufLogin.AutoSize = True
        Me.btnManufLogin.Font = New System.Drawing.Font(AppStrings.FontName(), 12.0!, System.Drawing.FontStyle.Bold)
        Me.btnManufLogin.Location = New System.Drawing.Point(367, 16)
        Me.btnManufLogin.Name = AppStrings.LoginButtonName()
        Me.btnManufLogin.Size = New System.Drawing.Size(120, 32)
        Me.btnManufLogin.TabIndex = 1
        Me.btnManufLogin.Text = AppStrings.LoginText()
        Me.btnManufLogin.UseVisualStyleBackColor = True
        '
        'lblManufacturerLoginPassTitle
        '
        Me.lblManufacturerLoginPassTitle.Font = New System.Drawing.Font(AppStrings.FontName(), 15.0!)
        Me.lblManufacturerLoginPassTitle.Location = New System.Drawing.Point(5, 20)
        Me.lblManufacturerLoginPassTitle.Name = AppStrings.PasswordLabelName()
        Me.lblManufacturerLoginPassTitle.Size = New System.Drawing.Size(160, 27)
        Me.lblManufacturerLoginPassTitle.TabIndex = 4
        Me.lblManufacturerLoginPassTitle.Text = AppStrings.PasswordLabelText()
        Me.lblManufacturerLoginPassTitle.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'txtoskManufacturerLoginPassword
        '
        Me.txtoskManufacturerLoginPassword.Font = New System.Drawing.Font(AppStrings.FontName(), 15.0!)
        Me.txtoskManufacturerLoginPassword.Location = New System.Drawing.Point(165, 17)
        Me.txtoskManufacturerLoginPassword.MaxLength = 16
        Me.txtoskManufacturerLoginPassword.Name = AppStrings.PasswordTextBoxName()
        Me.txtoskManufacturerLoginPassword.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.txtoskManufacturerLoginPassword.Size = New System.Drawing.Size(200, 30)
        Me.txtoskManufacturerLoginPassword.TabIndex = 0
        Me.txtoskManufacturerLoginPassword.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'tabSettings
        '
        Me.tabSettings.Controls.Add(Me.tbcManufSettingsInner)
        Me.tabSettings.Controls.Add(Me.btnManufSettingsSave)
        Me.tabSettings.Location = New System.Drawing.Point(4, 22)
        Me.tabSettings.Name = AppStrings.SettingsTabName()
        Me.tabSettings.Padding = New System.Windows.Forms.Padding(3)
        Me.tabSettings.Size = New System.Drawing.Size(492, 337)
        Me.tabSettings.TabIndex = 1
        Me.tabSettings.Text = AppStrings.SettingsTabText()
        Me.tabSettings.UseVisualStyleBackColor = True
        '
        'tbcManufSettingsInner
        '
        Me.tbcManufSettingsInner.Controls.Add(Me.tabSettingsInner1)
        Me.tbcManufSettingsInner.Controls.Add(Me.tabSettingsInner2)
        Me.tbcManufSettingsInner.Font = New System.Drawing.Font(AppStrings.FontName(), 12.0!)
        Me.tbcManufSettingsInner.Location = New System.Drawing.Point(20, 6)
        Me.tbcManufSettingsInner.Name = AppStrings.InnerTabControlName()
        Me.tbcManufSettingsInner.SelectedIndex = 0
        Me.tbcManufSettingsInner.ShowTabs = True
        Me.tbcManufSettingsInner.Size = New System.Drawing.Size(452, 300)
        Me.tbcManufSettingsInner.TabIndex = 135
        '
        'tabSettingsInner1
        '
        Me.tabSettingsInner1.Controls.Add(Me.TableLayoutPanel1)
        Me.tabSettingsInner1.Controls.Add(Me.tlpSettingsMaxDevicesPerGateway)
        Me.tabSettingsInner1.Controls.Add(Me.tlpSettingsHowManyTimesTestDebounce)
        Me.tabSettingsInner1.Controls.Add(Me.tlpSettingsHowManyTimesEmergencyDebounce)
        Me.tabSettingsInner1.Controls.Add(Me.chkManufSettingsHighEventsPercentAsFault)
        Me.tabSettingsInner1.Controls.Add(Me.chkManufSettingsLogCommunications)
        Me.tabSettingsInner1.Location = New System.Drawing.Point(4, 29)
        Me.tabSettingsInner1.Name = AppStrings.InnerTab1Name()
        Me.tabSettingsInner1.Padding = New System.Windows.Forms.Padding(3)
        Me.tabSettingsInner1.Size = New System.Drawing.Size(444, 267)
        Me.tabSettingsInner1.TabIndex = 0
        Me.tabSettingsInner1.Text = AppStrings.Page1Text()
        Me.tabSettingsInner1.UseVisualStyleBackColor = True
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.ColumnCount = 2
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel1.Controls.Add(Me.txtoskTimesBatteryCutoffDebounceLimit, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.lblSettingsHowManyTimesBatCutoffDebounce, 0, 0)
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(6, 221)
        Me.TableLayoutPanel1.Name = AppStrings.TableLayoutPanel1Name()
        Me.TableLayoutPanel1.RowCount = 1
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(430, 33)
        Me.TableLayoutPanel1.TabIndex = 143
        '
        'txtoskTimesBatteryCutoffDebounceLimit
        '
        Me.txtoskTimesBatteryCutoffDebounceLimit.Font = New System.Drawing.Font(AppStrings.FontName(), 13.0!)
        Me.txtoskTimesBatteryCutoffDebounceLimit.Location = New System.Drawing.Point(348, 3)
        Me.txtoskTimesBatteryCutoffDebounceLimit.MaxLength = 2
        Me.txtoskTimesBatteryCutoffDebounceLimit.Name = AppStrings.BatteryCutoffTextBoxName()
        Me.txtoskTimesBatteryCutoffDebounceLimit.Size = New System.Drawing.Size(37, 27)
        Me.txtoskTimesBatteryCutoffDebounceLimit.TabIndex = 22
        Me.txtoskTimesBatteryCutoffDebounceLimit.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lblSettingsHowManyTimesBatCutoffDebounce
        '
        Me.lblSettingsHowManyTimesBatCutoffDebounce.AutoSize = True
        Me.lblSettingsHowManyTimesBatCutoffDebounce.Font = New System.Drawing.Font(AppStrings.FontName(), 13.0!)
        Me.lblSettingsHowManyTimesBatCutoffDebounce.Location = New System.Drawing.Point(3, 4)
        Me.lblSettingsHowManyTimesBatCutoffDebounce.Margin = New System.Windows.Forms.Padding(3, 4, 3, 0)
        Me.lblSettingsHowManyTimesBatCutoffDebounce.MaximumSize = New System.Drawing.Size(376, 0)
        Me.lblSettingsHowManyTimesBatCutoffDebounce.Name = AppStrings.BatteryCutoffLabelName()
        Me.lblSettingsHowManyTimesBatCutoffDebounce.Size = New System.Drawing.Size(339, 22)
        Me.lblSettingsHowManyTimesBatCutoffDebounce.TabIndex = 21
        Me.lblSettingsHowManyTimesBatCutoffDebounce.Text = AppStrings.BatteryCutoffLabelText()
        '
        'tlpSettingsMaxDevicesPerGateway
        '
        Me.tlpSettingsMaxDevicesPerGateway.ColumnCount = 2
        Me.tlpSettingsMaxDevicesPerGateway.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.tlpSettingsMaxDevicesPerGateway.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.tlpSettingsMaxDevicesPerGateway.Controls.Add(Me.txtoskSettingsMaxDevicesPerGateway, 0, 0)
        Me.tlpSettingsMaxDevicesPerGateway.Controls.Add(Me.lblSettingsMaxDevicesPerGateway, 0, 0)
        Me.tlpSettingsMaxDevicesPerGateway.Location = New System.Drawing.Point(6, 176)
        Me.tlpSettingsMaxDevicesPerGateway.Name = AppStrings.MaxDevicesPanelName()
        Me.tlpSettingsMaxDevicesPerGateway.RowCount = 1
        Me.tlpSettingsMaxDevicesPerGateway.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.tlpSettingsMaxDevicesPerGateway.Size = New System.Drawing.Size(430, 33)
        Me.tlpSettingsMaxDevicesPerGateway.TabIndex = 142
        '
        'txtoskSettingsMaxDevicesPerGateway
        '
        Me.txtoskSettingsMaxDevicesPerGateway.Font = New System.Drawing.Font(AppStrings.FontName(), 13.0!)
        Me.txtoskSettingsMaxDevicesPerGateway.Location = New System.Drawing.Point(228, 3)
        Me.txtoskSettingsMaxDevicesPerGateway.MaxLength = 4
        Me.txtoskSettingsMaxDevicesPerGateway.Name = AppStrings.MaxDevicesTextBoxName()
        Me.txtoskSettingsMaxDevicesPerGateway.Size = New System.Drawing.Size(55, 27)
        Me.txtoskSettingsMaxDevicesPerGateway.TabIndex = 120
        Me.txtoskSettingsMaxDevicesPerGateway.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lblSettingsMaxDevicesPerGateway
        '
        Me.lblSettingsMaxDevicesPerGateway.AutoSize = True
        Me.lblSettingsMaxDevicesPerGateway.Font = New System.Drawing.Font(AppStrings.FontName(), 13.0!)
        Me.lblSettingsMaxDevicesPerGateway.Location = New System.Drawing.Point(3, 4)
        Me.lblSettingsMaxDevicesPerGateway.Margin = New System.Windows.Forms.Padding(3, 4, 3, 0)
        Me.lblSettingsMaxDevicesPerGateway.MaximumSize = New System.Drawing.Size(376, 0)
        Me.lblSettingsMaxDevicesPerGateway.Name = AppStrings.MaxDevicesLabelName()
        Me.lblSettingsMaxDevicesPerGateway.Size = New System.Drawing.Size(219, 22)
        Me.lblSettingsMaxDevicesPerGateway.TabIndex = 119
        Me.lblSettingsMaxDevicesPerGateway.Text = AppStrings.MaxDevicesLabelText()
        '
        'tlpSettingsHowManyTimesTestDebounce
        '
        Me.tlpSettingsHowManyTimesTestDebounce.ColumnCount = 2
        Me.tlpSettingsHowManyTimesTestDebounce.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.tlpSettingsHowManyTimesTestDebounce.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.tlpSettingsHowManyTimesTestDebounce.Controls.Add(Me.txtoskTimesTestDebounceLimit, 0, 0)
        Me.tlpSettingsHowManyTimesTestDebounce.Controls.Add(Me.lblSettingsHowManyTimesTestDebounce, 0, 0)
        Me.tlpSettingsHowManyTimesTestDebounce.Location = New System.Drawing.Point(6, 131)
        Me.tlpSettingsHowManyTimesTestDebounce.Name = AppStrings.TestDebouncePanelName()
        Me.tlpSettingsHowManyTimesTestDebounce.RowCount = 1
        Me.tlpSettingsHowManyTimesTestDebounce.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.tlpSettingsHowManyTimesTestDebounce.Size = New System.Drawing.Size(430, 33)
        Me.tlpSettingsHowManyTimesTestDebounce.TabIndex = 140
        '
        'txtoskTimesTestDebounceLimit
        '
        Me.txtoskTimesTestDebounceLimit.Font = New System.Drawing.Font(AppStrings.FontName(), 13.0!)
        Me.txtoskTimesTestDebounceLimit.Location = New System.Drawing.Point(273, 3)
        Me.txtoskTimesTestDebounceLimit.MaxLength = 2
        Me.txtoskTimesTestDebounceLimit.Name = AppStrings.TestDebounceTextBoxName()
        Me.txtoskTimesTestDebounceLimit.Size = New System.Drawing.Size(37, 27)
        Me.txtoskTimesTestDebounceLimit.TabIndex = 22
        Me.txtoskTimesTestDebounceLimit.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lblSettingsHowManyTimesTestDebounce
        '
        Me.lblSettingsHowManyTimesTestDebounce.AutoSize = True
        Me.lblSettingsHowManyTimesTestDebounce.Font = New System.Drawing.Font(AppStrings.FontName(), 13.0!)
        Me.lblSettingsHowManyTimesTestDebounce.Location = New System.Drawing.Point(3, 4)
        Me.lblSettingsHowManyTimesTestDebounce.Margin = New System.Windows.Forms.Padding(3, 4, 3, 0)
        Me.lblSettingsHowManyTimesTestDebounce.MaximumSize = New System.Drawing.Size(376, 0)
        Me.lblSettingsHowManyTimesTestDebounce.Name = AppStrings.TestDebounceLabelName()
        Me.lblSettingsHowManyTimesTestDebounce.Size = New System.Drawing.Size(264, 22)
        Me.lblSettingsHowManyTimesTestDebounce.TabIndex = 21
        Me.lblSettingsHowManyTimesTestDebounce.Text = AppStrings.TestDebounceLabelText()
        '
        'tlpSettingsHowManyTimesEmergencyDebounce
        '
        Me.tlpSettingsHowManyTimesEmergencyDebounce.ColumnCount = 2
        Me.tlpSettingsHowManyTimesEmergencyDebounce.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.tlpSettingsHowManyTimesEmergencyDebounce.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.tlpSettingsHowManyTimesEmergencyDebounce.Controls.Add(Me.txtoskTimesEmergencyDebounceLimit, 0, 0)
        Me.tlpSettingsHowManyTimesEmergencyDebounce.Controls.Add(Me.lblSettingsHowManyTimesEmergencyDebounce, 0, 0)
        Me.tlpSettingsHowManyTimesEmergencyDebounce.Location = New System.Drawing.Point(6, 86)
        Me.tlpSettingsHowManyTimesEmergencyDebounce.Name = AppStrings.EmergencyDebouncePanelName()
        Me.tlpSettingsHowManyTimesEmergencyDebounce.RowCount = 1
        Me.tlpSettingsHowManyTimesEmergencyDebounce.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.tlpSettingsHowManyTimesEmergencyDebounce.Size = New System.Drawing.Size(430, 33)
        Me.tlpSettingsHowManyTimesEmergencyDebounce.TabIndex = 139
        '
        'txtoskTimesEmergencyDebounceLimit
        '
        Me.txtoskTimesEmergencyDebounceLimit.Font = New System.Drawing.Font(AppStrings.FontName(), 13.0!)
        Me.txtoskTimesEmergencyDebounceLimit.Location = New System.Drawing.Point(332, 3)
        Me.txtoskTimesEmergencyDebounceLimit.MaxLength = 2
        Me.txtoskTimesEmergencyDebounceLimit.Name = AppStrings.EmergencyDebounceTextBoxName()
        Me.txtoskTimesEmergencyDebounceLimit.Size = New System.Drawing.Size(37, 27)
        Me.txtoskTimesEmergencyDebounceLimit.TabIndex = 120
        Me.txtoskTimesEmergencyDebounceLimit.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lblSettingsHowManyTimesEmergencyDebounce
        '
        Me.lblSettingsHowManyTimesEmergencyDebounce.AutoSize = True
        Me.lblSettingsHowManyTimesEmergencyDebounce.Font = New System.Drawing.Font(AppStrings.FontName(), 13.0!)
        Me.lblSettingsHowManyTimesEmergencyDebounce.Location = New System.Drawing.Point(3, 4)
        Me.lblSettingsHowManyTimesEmergencyDebounce.Margin = New System.Windows.Forms.Padding(3, 4, 3, 0)
        Me.lblSettingsHowManyTimesEmergencyDebounce.MaximumSize = New System.Drawing.Size(376, 0)
        Me.lblSettingsHowManyTimesEmergencyDebounce.Name = AppStrings.EmergencyDebounceLabelName()
        Me.lblSettingsHowManyTimesEmergencyDebounce.Size = New System.Drawing.Size(323, 22)
        Me.lblSettingsHowManyTimesEmergencyDebounce.TabIndex = 119
        Me.lblSettingsHowManyTimesEmergencyDebounce.Text = AppStrings.EmergencyDebounceLabelText()
        '
        'chkManufSettingsHighEventsPercentAsFault
        '
        Me.chkManufSettingsHighEventsPercentAsFault.AutoSize = True
        Me.chkManufSettingsHighEventsPercentAsFault.Font = New System.Drawing.Font(AppStrings.FontName(), 13.0!)
        Me.chkManufSettingsHighEventsPercentAsFault.Location = New System.Drawing.Point(6, 49)
        Me.chkManufSettingsHighEventsPercentAsFault.Name = AppStrings.HighEventsCheckBoxName()
        Me.chkManufSettingsHighEventsPercentAsFault.Size = New System.Drawing.Size(423, 26)
        Me.chkManufSettingsHighEventsPercentAsFault.TabIndex = 137
        Me.chkManufSettingsHighEventsPercentAsFault.Text = AppStrings.HighEventsCheckBoxText()
        Me.chkManufSettingsHighEventsPercentAsFault.UseVisualStyleBackColor = True
        '
        'chkManufSettingsLogCommunications
        '
        Me.chkManufSettingsLogCommunications.AutoSize = True
        Me.chkManufSettingsLogCommunications.Font = New System.Drawing.Font(AppStrings.FontName(), 13.0!)
        Me.chkManufSettingsLogCommunications.Location = New System.Drawing.Point(6, 6)
        Me.chkManufSettingsLogCommunications.Name = AppStrings.LogCommunicationsCheckBoxName()
        Me.chkManufSettingsLogCommunications.Size = New System.Drawing.Size(230, 26)
        Me.chkManufSettingsLogCommunications.TabIndex = 136
        Me.chkManufSettingsLogCommunications.Text = AppStrings.LogCommunicationsCheckBoxText()
        Me.chkManufSettingsLogCommunications.UseVisualStyleBackColor = True
        '
        'tabSettingsInner2
        '
        Me.tabSettingsInner2.BackColor = System.Drawing.Color.Gainsboro
        Me.tabSettingsInner2.Controls.Add(Me.BtnLogOut)
        Me.tabSettingsInner2.Controls.Add(Me.cboxFullScreen)
        Me.tabSettingsInner2.Controls.Add(Me.ovlAllCommandsInihibitLuminairy2)
        Me.tabSettingsInner2.Controls.Add(Me.chkSettingsReportEventsDeviceRest)
        Me.tabSettingsInner2.Controls.Add(Me.chkSettingsDebuggingFeaturesOn)
        Me.tabSettingsInner2.Location = New System.Drawing.Point(4, 29)
        Me.tabSettingsInner2.Name = AppStrings.InnerTab2Name()
        Me.tabSettingsInner2.Padding = New System.Windows.Forms.Padding(3)
        Me.tabSettingsInner2.Size = New System.Drawing.Size(444, 267)
        Me.tabSettingsInner2.TabIndex = 1
        Me.tabSettingsInner2.Text = AppStrings.Page2Text()
        '
        'BtnLogOut
        '
        Me.BtnLogOut.Location = New System.Drawing.Point(6, 230)
        Me.BtnLogOut.Name = AppStrings.LogOutButtonName()
        Me.BtnLogOut.Size = New System.Drawing.Size(75, 31)
        Me.BtnLogOut.TabIndex = 146
        Me.BtnLogOut.Text = AppStrings.LogOutButtonText()
        Me.BtnLogOut.UseVisualStyleBackColor = True
        '
        'cboxFullScreen
        '
        Me.cboxFullScreen.AutoSize = True
        Me.cboxFullScreen.Checked = True
        Me.cboxFullScreen.CheckState = System.Windows.Forms.CheckState.Checked
        Me.cboxFullScreen.Location = New System.Drawing.Point(34, 160)
        Me.cboxFullScreen.Name = AppStrings.FullScreenCheckBoxName()
        Me.cboxFullScreen.Size = New System.Drawing.Size(108, 24)
        Me.cboxFullScreen.TabIndex = 145
        Me.cboxFullScreen.Text = AppStrings.FullScreenCheckBoxText()
        Me.cboxFullScreen.UseVisualStyleBackColor = True
        Me.cboxFullScreen.Visible = False
        '
        'ovlAllCommandsInihibitLuminairy2
        '
        Me.ovlAllCommandsInihibitLuminairy2.BackColor = System.Drawing.Color.White
        Me.ovlAllCommandsInihibitLuminairy2.ChangeColorOnMouseDown = True
        Me.ovlAllCommandsInihibitLuminairy2.ForeColor = System.Drawing.Color.Gainsboro
        Me.ovlAllCommandsInihibitLuminairy2.Image = Global.App.LocalizedImages.sleep_26
        Me.ovlAllCommandsInihibitLuminairy2.Location = New System.Drawing.Point(4, 83)
        Me.ovlAllCommandsInihibitLuminairy2.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.ovlAllCommandsInihibitLuminairy2.Name = AppStrings.InhibitLabelName()
        Me.ovlAllCommandsInihibitLuminairy2.Size = New System.Drawing.Size(282, 68)
        Me.ovlAllCommandsInihibitLuminairy2.TabIndex = 144
        Me.ovlAllCommandsInihibitLuminairy2.Value = AppStrings.InhibitValueText()
        Me.ovlAllCommandsInihibitLuminairy2.ValueFont = New System.Drawing.Font(AppStrings.FontName(), 29.25!)
        Me.ovlAllCommandsInihibitLuminairy2.ValueName = AppStrings.InhibitValueName()
        Me.ovlAllCommandsInihibitLuminairy2.ValueNameFont = New System.Drawing.Font(AppStrings.FontName(), 10.25!)
        Me.ovlAllCommandsInihibitLuminairy2.ValueNameForecolor = System.Drawing.SystemColors.ControlDarkDark
        '
        'chkSettingsReportEventsDeviceRest
        '
        Me.chkSettingsReportEventsDeviceRest.AutoSize = True
        Me.chkSettingsReportEventsDeviceRest.Enabled = False
        Me.chkSettingsReportEventsDeviceRest.Font = New System.Drawing.Font(AppStrings.FontName(), 13.0!)
        Me.chkSettingsReportEventsDeviceRest.Location = New System.Drawing.Point(34, 49)
        Me.chkSettingsReportEventsDeviceRest.Name = AppStrings.ReportEventsCheckBoxName()
        Me.chkSettingsReportEventsDeviceRest.Size = New System.Drawing.Size(255, 26)
        Me.chkSettingsReportEventsDeviceRest.TabIndex = 143
        Me.chkSettingsReportEventsDeviceRest.Text = AppStrings.ReportEventsCheckBoxText()
        Me.chkSettingsReportEventsDeviceRest.UseVisualStyleBackColor = True
        '
        'chkSettingsDebuggingFeaturesOn
        '
        Me.chkSettingsDebuggingFeaturesOn.AutoSize = True
        Me.chkSettingsDebuggingFeaturesOn.Font = New System.Drawing.Font(AppStrings.FontName(), 13.0!)
        Me.chkSettingsDebuggingFeaturesOn.Location = New System.Drawing.Point(6, 6)
        Me.chkSettingsDebuggingFeaturesOn.Name = AppStrings.DebuggingCheckBoxName()
        Me.chkSettingsDebuggingFeaturesOn.Size = New System.Drawing.Size(224, 26)
        Me.chkSettingsDebuggingFeaturesOn.TabIndex = 142
        Me.chkSettingsDebuggingFeaturesOn.Text = AppStrings.DebuggingCheckBoxText()
        Me.chkSettingsDebuggingFeaturesOn.UseVisualStyleBackColor = True
        '
        'btnManufSettingsSave
        '
        Me.btnManufSettingsSave.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnManufSettingsSave.AutoSize = True
        Me.btnManufSettingsSave.Font = New System.Drawing.Font(AppStrings.FontName(), 12.0!, System.Drawing.FontStyle.Bold)
        Me.btnManufSettingsSave.Location = New System.Drawing.Point(114, 286)
        Me.btnManufSettingsSave.Name = AppStrings.SaveButtonName()
        Me.btnManufSettingsSave.Size = New System.Drawing.Size(264, 44)
        Me.btnManufSettingsSave.TabIndex = 7
        Me.btnManufSettingsSave.Text = AppStrings.SaveButtonText()
        Me.btnManufSettingsSave.UseVisualStyleBackColor = True
        '
        'frmManufacturerMenu
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.DodgerBlue
        Me.ClientSize = New System.Drawing.Size(578, 478)
        Me.ControlBox = False
        Me.Controls.Add(Me.tbcManufMenu)
        Me.Controls.Add(Me.btnManufacturerMenuClose)
        Me.Controls.Add(Me.lblManufacturerMenuTitle)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.Name = AppStrings.ManufacturerMenuFormName()
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = AppStrings.ManufacturerMenuFormName()
        Me.tbcManufMenu.ResumeLayout(False)
        Me.tabLogin.ResumeLayout(False)
        Me.tabLogin.PerformLayout()
        Me.tabSettings.ResumeLayout(False)
        Me.tabSettings.PerformLayout()
        Me.tbcManufSettingsInner.ResumeLayout(False)
        Me.tabSettingsInner1.ResumeLayout(False)
        Me.tabSettingsInner1.PerformLayout()
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel1.PerformLayout()
        Me.tlpSettingsMaxDevicesPerGateway.ResumeLayout(False)
        Me.tlpSettingsMaxDevicesPerGateway.PerformLayout()
        Me.tlpSettingsHowManyTimesTestDebounce.ResumeLayout(False)
        Me.tlpSettingsHowManyTimesTestDebounce.PerformLayout()
        Me.tlpSettingsHowManyTimesEmergencyDebounce.ResumeLayout(False)
        Me.tlpSettingsHowManyTimesEmergencyDebounce.PerformLayout()
        Me.tabSettingsInner2.ResumeLayout(False)
        Me.tabSettingsInner2.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents lblManufacturerMenuTitle As Label
    Friend WithEvents btnManufacturerMenuClose As Button
    Friend WithEvents tbcManufMenu As CustomTabControl
    Friend WithEvents tabLogin As TabPage
    Friend WithEvents tabSettings As TabPage
    Friend WithEvents lblManufacturerLoginPassTitle As Label
    Friend WithEvents txtoskManufacturerLoginPassword As OnScreenKeyboard.TextBoxEx.TextBoxEx
    Friend WithEvents btnManufLogin As Button
    Friend WithEvents btnManufSettingsSave As Button
    Friend WithEvents tbcManufSettingsInner As CustomTabControl
    Friend WithEvents tabSettingsInner1 As TabPage
    Friend WithEvents tlpSettingsHowManyTimesTestDebounce As TableLayoutPanel
    Friend WithEvents txtoskTimesTestDebounceLimit As OnScreenKeyboard.TextBoxEx.TextBoxEx
    Friend WithEvents lblSettingsHowManyTimesTestDebounce As Label
    Friend WithEvents tlpSettingsHowManyTimesEmergencyDebounce As TableLayoutPanel
    Friend WithEvents txtoskTimesEmergencyDebounceLimit As OnScreenKeyboard.TextBoxEx.TextBoxEx
    Friend WithEvents lblSettingsHowManyTimesEmergencyDebounce As Label
    Friend WithEvents chkManufSettingsHighEventsPercentAsFault As CheckBox
    Friend WithEvents chkManufSettingsLogCommunications As CheckBox
    Friend WithEvents tabSettingsInner2 As TabPage
    Friend WithEvents tlpSettingsMaxDevicesPerGateway As TableLayoutPanel
    Friend WithEvents txtoskSettingsMaxDevicesPerGateway As OnScreenKeyboard.TextBoxEx.TextBoxEx
    Friend WithEvents lblSettingsMaxDevicesPerGateway As Label
    Friend WithEvents TableLayoutPanel1 As TableLayoutPanel
    Friend WithEvents txtoskTimesBatteryCutoffDebounceLimit As OnScreenKeyboard.TextBoxEx.TextBoxEx
    Friend WithEvents lblSettingsHowManyTimesBatCutoffDebounce As Label
    Friend WithEvents chkSettingsReportEventsDeviceRest As CheckBox
    Friend WithEvents chkSettingsDebuggingFeaturesOn As CheckBox
    Friend WithEvents ovlAllCommandsInihibitLuminairy2 As OverallValueLabel
    Friend WithEvents cboxFullScreen As CheckBox
    Friend WithEvents BtnLogOut As Button
End Class
End Namespace
