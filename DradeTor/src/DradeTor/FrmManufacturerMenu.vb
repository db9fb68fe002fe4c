' A manufacturer-only settings dialog. A password on a login tab unlocks a settings tab. That
' tab's values are read from MasterPanel1.Settings and the main form, held in checkboxes and
' unsaved_* fields, and written back only when Save passes its range checks. The tab headers are
' hidden and keyboard tab switching is suppressed, so the settings tab is reached only through a
' successful login. Because of Option Compare Text, string comparisons here ignore case, including
' the password hash check and the language match.
Option Compare Text

Imports App
Imports Support

Namespace DradeTor
Public Class frmManufacturerMenu

    ''' <summary>
    ''' Set only by a successful login and never cleared. The Close button uses it to decide whether
    ''' to ask for confirmation.
    ''' </summary>
    Private manufacturer_logged_in As Boolean
    ''' <summary>
    ''' The unsaved_* fields mirror their checkboxes through the CheckedChanged handlers. Settings
    ''' are not touched until btnSettingsSave_Click passes every range check.
    ''' </summary>
    Private unsaved_Log_Communications As Boolean
    Private unsaved_ReportHighEventsPercentAsFault As Boolean
    Private unsaved_DebuggingFeaturesOn As Boolean
    Private unsaved_ReportEventsDeviceReset As Boolean
    ''' <summary>
    ''' Main form passed in by the caller. Display and save read and write its debugging-related
    ''' controls through this reference.
    ''' </summary>
    Private mainForm As FrmMain


    Public Sub New(ByRef _mainForm As FrmMain)        ' NEW          _________________________________________

        Me.InitializeComponent()
        Me.mainForm = _mainForm

    End Sub

    Private Sub btnManufactureMenuClose_Click(sender As Object, e As EventArgs) Handles btnManufacturerMenuClose.Click

        If manufacturer_logged_in Then
            ' After login the user may have edited settings, so closing asks for confirmation.
            ' Only Yes closes; No and Cancel both leave the dialog open with its edits.
            Dim result2 As Integer = MessageBox.Show(EventTextMapper.msgUnsavedManufMenuExit, EventTextMapper.titleConfirmNeeded, MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question)
            If result2 = DialogResult.Yes Then
                Me.Close()
            Else
                Exit Sub
            End If

        Else

            Me.Close()

        End If

    End Sub


    Private Sub btnManufLogin_Click(sender As Object, e As EventArgs) Handles btnManufLogin.Click


        ' Hashes the trimmed entry and compares it with a fixed stored hash. A match selects the
        ' settings tab, which fires SelectedIndexChanged and loads the current values.
        If Encrypt.DoPasswordHashing(txtoskManufacturerLoginPassword.Text.Trim, String.Empty) = "<MANUFACTURER_PASSWORD_HASH>" Then

            manufacturer_logged_in = True
            tbcManufMenu.SelectedTab = tabSettings

        Else
            MessageBox.Show(EventTextMapper.msgWrongPass)   ' If PASSWORD CHK failed

        End If

    End Sub


    Private Sub frmManufacturerMenu_Load(sender As Object, e As EventArgs) Handles MyBase.Load


        ' With headers hidden, the tab can change only through code: login selects settings, and
        ' load selects login.
        tbcManufMenu.ShowTabs = False                   'hides tab headers
        tbcManufMenu.SelectedTab = tabLogin
        txtoskManufacturerLoginPassword.Select()

        ' Unchecking here raises cboxFullScreen_CheckedChanged. That handler returns early while
        ' the checkbox is not visible.
        If MasterPanel1.Settings.notFullScreen = True Then
            cboxFullScreen.Checked = False
        End If

        ovlAllCommandsInihibitLuminairy2.Visible = False

        ' The full-screen option is shown only when EvralorTabletManager1 is not active; otherwise
        ' it keeps its designer visibility.
        If Not EvralorTabletManager1.IsActive Then
            cboxFullScreen.Visible = True
        End If

        ' Any language code other than the four matched here keeps the designer text.
        Select Case SettingsModule.Settings.Language               'assign translations to controls

            Case Is = AppStrings.LanguageCode2()
                InitLanguage2()

            Case Is = AppStrings.LanguageCode3()

                InitLanguage3()


            Case Is = AppStrings.LanguageCode4()

                InitLanguage4()

            Case Is = AppStrings.LanguageCode5()

                InitLanguage5()


        End Select

    End Sub

    '_______________________________________________________________________________________

    Private Sub InitLanguage2()

        lblManufacturerMenuTitle.Text = LocalizedStrings.manufMenuTitle
        lblManufacturerLoginPassTitle.Text = LocalizedStrings.password
        btnManufLogin.Text = LocalizedStrings.login
        chkManufSettingsLogCommunications.Text = LocalizedStrings.communicationsLogging
        chkManufSettingsHighEventsPercentAsFault.Text = LocalizedStrings.reportHighEventsToStatusRatioAsFault
        lblSettingsHowManyTimesEmergencyDebounce.Text = LocalizedStrings.howManyEmergencyDebounce
        lblSettingsHowManyTimesTestDebounce.Text = LocalizedStrings.howManyTestDebounce
        btnManufSettingsSave.Text = LocalizedStrings.save

    End Sub

    Private Sub InitLanguage3()

        lblManufacturerMenuTitle.Text = GreekResources.manufMenuTitle
        lblManufacturerLoginPassTitle.Text = GreekResources.password
        btnManufLogin.Text = GreekResources.login
        chkManufSettingsLogCommunications.Text = GreekResources.communicationsLogging
        chkManufSettingsHighEventsPercentAsFault.Text = GreekResources.reportHighEventsToStatusRatioAsFault
        lblSettingsHowManyTimesEmergencyDebounce.Text = GreekResources.howManyEmergencyDebounce
        lblSettingsHowManyTimesTestDebounce.Text = GreekResources.howManyTestDebounce
        btnManufSettingsSave.Text = GreekResources.save

    End Sub


    Private Sub InitLanguage4()

        lblManufacturerMenuTitle.Text = NorwegianStrings.manufMenuTitle
        lblManufacturerLoginPassTitle.Text = NorwegianStrings.password
        btnManufLogin.Text = NorwegianStrings.login
        chkManufSettingsLogCommunications.Text = NorwegianStrings.communicationsLogging
        chkManufSettingsHighEventsPercentAsFault.Text = NorwegianStrings.reportHighEventsToStatusRatioAsFault
        lblSettingsHowManyTimesEmergencyDebounce.Text = NorwegianStrings.howManyEmergencyDebounce
        lblSettingsHowManyTimesTestDebounce.Text = NorwegianStrings.howManyTestDebounce
        btnManufSettingsSave.Text = NorwegianStrings.save

    End Sub

    Private Sub InitLanguage5()

        lblManufacturerMenuTitle.Text = SwedishStrings.manufMenuTitle
        lblManufacturerLoginPassTitle.Text = SwedishStrings.password
        btnManufLogin.Text = SwedishStrings.login
        chkManufSettingsLogCommunications.Text = SwedishStrings.communicationsLogging
        chkManufSettingsHighEventsPercentAsFault.Text = SwedishStrings.reportHighEventsToStatusRatioAsFault
        lblSettingsHowManyTimesEmergencyDebounce.Text = SwedishStrings.howManyEmergencyDebounce
        lblSettingsHowManyTimesTestDebounce.Text = SwedishStrings.howManyTestDebounce
        btnManufSettingsSave.Text = SwedishStrings.save

    End Sub


    Private Sub FrmManufacturerMenu_KeyDown(sender As Object, e As KeyEventArgs) Handles tbcManufMenu.KeyDown            'handle arrow keys

        ' Arrow, Home and End would otherwise let the focused tab control step between tabs.
        ' Swallowing them keeps the settings tab behind the login.
        If e.KeyCode = Keys.Home Or e.KeyCode = Keys.End Or e.KeyCode = Keys.Left Or e.KeyCode = Keys.Up Or e.KeyCode = Keys.Right Or e.KeyCode = Keys.Down Then
            If ActiveControl Is tbcManufMenu Then
                e.Handled = True
            End If

        End If

    End Sub


    Private Sub tbcManufMenu_SelectedIndexChanged(sender As Object, e As EventArgs) Handles tbcManufMenu.SelectedIndexChanged
        ' Settings are reloaded every time the settings tab is selected, so edits abandoned by
        ' leaving the tab are discarded.
        If tbcManufMenu.SelectedTab Is tabSettings Then
            DisplaySettingsInSelection()
        End If
    End Sub


    ''' <summary>
    ''' Fills the settings tab from stored settings and main-form state. Setting each Checked value
    ''' raises its CheckedChanged handler, which copies the same value back into its unsaved_*
    ''' field.
    ''' </summary>
    Private Sub DisplaySettingsInSelection()


        'Warning        'Sync with FrmMain

        If MasterPanel1.Settings.ReportEventsWrongData = True And mainForm.dbpCommunicationStatistics.Visible = True And ManufMenu_allows_extra_commands_for_broadcast = True And Debug_Features_ON = True And mainForm.ovlLuminairesLumsNotLampTestMade.Enabled = True Then
            ' Debugging counts as on only when all five of the things Save sets together agree. If
            ' any one was changed elsewhere, the box shows unchecked.
            unsaved_DebuggingFeaturesOn = True
        Else
            unsaved_DebuggingFeaturesOn = False
        End If
        ' This is set before the device-reset box because its handler disables, and possibly
        ' clears, that box when debugging is off.
        chkSettingsDebuggingFeaturesOn.Checked = unsaved_DebuggingFeaturesOn

        ' Device-reset reporting shows as on only when debugging is also on, matching how Save
        ' stores it.
        unsaved_ReportEventsDeviceReset = unsaved_DebuggingFeaturesOn And MasterPanel1.Settings.ReportTinyMeshEventsMsgDetail08or10
        chkSettingsReportEventsDeviceRest.Checked = unsaved_ReportEventsDeviceReset

        unsaved_Log_Communications = MasterPanel1.Settings.CommunicationLogging
        chkManufSettingsLogCommunications.Checked = unsaved_Log_Communications

        unsaved_ReportHighEventsPercentAsFault = MasterPanel1.Settings.ReportHighEventsPercentAsFault
        chkManufSettingsHighEventsPercentAsFault.Checked = unsaved_ReportHighEventsPercentAsFault

        ' Numeric settings are assigned to Text by implicit conversion.
        txtoskTimesEmergencyDebounceLimit.Text = MasterPanel1.Settings.HOW_MANY_TIMES_EMERGENCY_DEBOUNCE
        txtoskTimesTestDebounceLimit.Text = MasterPanel1.Settings.HOW_MANY_TIMES_TEST_DEBOUNCE

        txtoskSettingsMaxDevicesPerGateway.Text = MasterPanel1.Settings.MaxDevicesPerGateway
        txtoskTimesBatteryCutoffDebounceLimit.Text = MasterPanel1.Settings.HOW_MANY_TIMES_BATTERY_CUTOFF_DEBOUNCE

    End Sub


    Private Sub chkManufSettingsLogCommunications_CheckedChanged(sender As Object, e As EventArgs) Handles chkManufSettingsLogCommunications.CheckedChanged
        unsaved_Log_Communications = chkManufSettingsLogCommunications.Checked
    End Sub


    Private Sub chkManufSettingsHighEventsPercentAsFault_CheckedChanged(sender As Object, e As EventArgs) Handles chkManufSettingsHighEventsPercentAsFault.CheckedChanged
        unsaved_ReportHighEventsPercentAsFault = chkManufSettingsHighEventsPercentAsFault.Checked
    End Sub

    ''' <summary>
    ''' Validates the four numeric fields in order and stops at the first one out of range. Only
    ''' when all pass does it write every setting at once and close.
    ''' </summary>
    Private Sub btnSettingsSave_Click(sender As Object, e As EventArgs) Handles btnManufSettingsSave.Click        'save all settings

        Dim valueEmergencyDebounce As Integer             ' Create a variable to hold the both entered quantities.
        Dim valueTestDebounce As Integer
        Dim valueMaxDevicesPerGateway As Integer
        Dim valueBatteryCutoffDebounce As Integer

        txtoskTimesEmergencyDebounceLimit.Text = Trim(txtoskTimesEmergencyDebounceLimit.Text)

        If txtoskTimesEmergencyDebounceLimit.Text.Length < 1 Then
            valueEmergencyDebounce = 0
        Else
            ' Empty text becomes 0. Otherwise Val reads the leading number and rounds it into an
            ' Integer, so "7abc" gives 7, "abc" gives 0, and "2.5" gives 2.
            valueEmergencyDebounce = Val(txtoskTimesEmergencyDebounceLimit.Text)
        End If

        ' An out-of-range value is reported, its box is clamped, and nothing is saved. For
        ' example, "15" becomes "10" in the box, and Save must be pressed again to store it.
        If valueEmergencyDebounce < 0 Or valueEmergencyDebounce > 10 Then

            MessageBox.Show(String.Format(AppStrings.RangeErrorFormat(), EventTextMapper.msgEmergencyDebounceMustBeBetween, 0, EventTextMapper._and, 10))
            If valueEmergencyDebounce < 0 Then
                txtoskTimesEmergencyDebounceLimit.Text = 0
                Exit Sub
            End If
            If valueEmergencyDebounce > 10 Then
                txtoskTimesEmergencyDebounceLimit.Text = 10
                Exit Sub
            End If

            Exit Sub
        End If


        txtoskTimesTestDebounceLimit.Text = Trim(txtoskTimesTestDebounceLimit.Text)

        If txtoskTimesTestDebounceLimit.Text.Length < 1 Then
            valueTestDebounce = 0
        Else
            valueTestDebounce = Val(txtoskTimesTestDebounceLimit.Text)
        End If

        ' Same 0 to 10 rule and clamping as the emergency debounce.
        If valueTestDebounce < 0 Or valueTestDebounce > 10 Then

            MessageBox.Show(String.Format(AppStrings.RangeErrorFormat(), EventTextMapper.msgTestDebounceMustBeBetween1, 0, EventTextMapper._and, 10))
            If valueTestDebounce < 0 Then
                txtoskTimesTestDebounceLimit.Text = 0
                Exit Sub
            End If

            If valueTestDebounce > 10 Then
                txtoskTimesTestDebounceLimit.Text = 10
                Exit Sub
            End If

            Exit Sub
        End If

        txtoskSettingsMaxDevicesPerGateway.Text = Trim(txtoskSettingsMaxDevicesPerGateway.Text)

        If txtoskSettingsMaxDevicesPerGateway.Text.Length < 1 Then
            valueMaxDevicesPerGateway = 0
        Else
            valueMaxDevicesPerGateway = Val(txtoskSettingsMaxDevicesPerGateway.Text)
        End If

        ' The bounds come from GenDef rather than 0 to 10. An empty box is checked as 0 against
        ' the lower bound.
        If valueMaxDevicesPerGateway < GenDef._MIN_DEVICES_PER_GATEWAY_MAX_LIMIT Or valueMaxDevicesPerGateway > GenDef._MAX_DEVICES_PER_GATEWAY_MAX_LIMIT Then

            MessageBox.Show(String.Format(AppStrings.RangeErrorFormat(), AppStrings.MaxDevicesPerGatewayText(), GenDef._MIN_DEVICES_PER_GATEWAY_MAX_LIMIT, EventTextMapper._and, GenDef._MAX_DEVICES_PER_GATEWAY_MAX_LIMIT))
            If valueMaxDevicesPerGateway < GenDef._MIN_DEVICES_PER_GATEWAY_MAX_LIMIT Then
                txtoskSettingsMaxDevicesPerGateway.Text = GenDef._MIN_DEVICES_PER_GATEWAY_MAX_LIMIT
                Exit Sub
            End If
            If valueMaxDevicesPerGateway > GenDef._MAX_DEVICES_PER_GATEWAY_MAX_LIMIT Then
                txtoskSettingsMaxDevicesPerGateway.Text = GenDef._MAX_DEVICES_PER_GATEWAY_MAX_LIMIT
                Exit Sub
            End If

            Exit Sub
        End If

        txtoskTimesBatteryCutoffDebounceLimit.Text = Trim(txtoskTimesBatteryCutoffDebounceLimit.Text)

        If txtoskTimesBatteryCutoffDebounceLimit.Text.Length < 1 Then
            valueBatteryCutoffDebounce = 0
        Else
            valueBatteryCutoffDebounce = Val(txtoskTimesBatteryCutoffDebounceLimit.Text)
        End If

        ' Same 0 to 10 rule and clamping as the other debounce counts.
        If valueBatteryCutoffDebounce < 0 Or valueBatteryCutoffDebounce > 10 Then

            MessageBox.Show(String.Format(AppStrings.RangeErrorFormat(), EventTextMapper.msgBatteryCutoffDebounceMustBeBetween, 0, EventTextMapper._and, 10))
            If valueBatteryCutoffDebounce < 0 Then
                txtoskTimesBatteryCutoffDebounceLimit.Text = 0
                Exit Sub
            End If
            If valueBatteryCutoffDebounce > 10 Then
                txtoskTimesBatteryCutoffDebounceLimit.Text = 10
                Exit Sub
            End If

            Exit Sub
        End If


        ' Warning: Sync with FrmMain!!!


        MasterPanel1.Settings.HOW_MANY_TIMES_EMERGENCY_DEBOUNCE = valueEmergencyDebounce
        ' From here the checks have all passed, so every setting is written together; nothing is
        ' half-saved by a failed check.
        MasterPanel1.Settings.HOW_MANY_TIMES_TEST_DEBOUNCE = valueTestDebounce
        MasterPanel1.Settings.CommunicationLogging = unsaved_Log_Communications
        MasterPanel1.Settings.ReportHighEventsPercentAsFault = unsaved_ReportHighEventsPercentAsFault
        MasterPanel1.Settings.MaxDevicesPerGateway = valueMaxDevicesPerGateway
        MasterPanel1.Settings.HOW_MANY_TIMES_BATTERY_CUTOFF_DEBOUNCE = valueBatteryCutoffDebounce
        ' The single debugging flag drives main-form controls, stored settings and global flags
        ' together. These must stay in step with the five-way condition in
        ' DisplaySettingsInSelection.
        mainForm.dbpCommunicationStatistics.Visible = unsaved_DebuggingFeaturesOn
        mainForm.ovlLuminairesLumsNotLampTestMade.Visible = unsaved_DebuggingFeaturesOn
        mainForm.ovlLuminairesLumsNotLampTestMade.Enabled = unsaved_DebuggingFeaturesOn
        ' Device-reset reporting is stored as on only when debugging is on as well.
        MasterPanel1.Settings.ReportTinyMeshEventsMsgDetail08or10 = (unsaved_DebuggingFeaturesOn And unsaved_ReportEventsDeviceReset)
        MasterPanel1.Settings.ReportEventsWrongData = unsaved_DebuggingFeaturesOn
        ManufMenu_allows_extra_commands_for_broadcast = unsaved_DebuggingFeaturesOn
        FrmMain.btnSystemTestLampTestCancel.Visible = unsaved_DebuggingFeaturesOn
        Debug_Features_ON = unsaved_DebuggingFeaturesOn


        With FrmMain                                        'show tabControl after with temp setting

            ' Updates the main form's all-commands tab immediately when it is the one on show and
            ' its Tag is not a WLessLuminaire. When extra commands are not allowed, those overlays
            ' are left as they were.
            If .tbcMainTabs.SelectedTab Is .tabAllCommands Then

                If Not TypeOf .tabAllCommands.Tag Is WLessLuminaire Then                'ALL COMMANDS TAB
                    If ManufMenu_allows_extra_commands_for_broadcast Then
                        .ovlAllCommandsCustom.Visible = ManufMenu_allows_extra_commands_for_broadcast
                        .ovlAllCommandsSetTimeToSend.Visible = ManufMenu_allows_extra_commands_for_broadcast
                    End If

                End If

            End If

        End With

        ' Closing from here skips the unsaved-changes prompt, which only the Close button applies.
        Me.Close()


    End Sub

    Private Sub frmMenuSettings_KeyPress(sender As Object, e As KeyEventArgs) Handles Me.KeyDown

        ' Enter acts on whichever tab is showing: on the login tab it logs in, and on the settings
        ' tab it saves.
        If e.KeyCode = Keys.Enter Then
            If tbcManufMenu.SelectedTab Is tabLogin Then
                btnManufLogin.PerformClick()
            ElseIf tbcManufMenu.SelectedTab Is tabSettings Then
                btnManufSettingsSave.PerformClick()
            End If

        ElseIf e.KeyCode = Keys.Escape Then

            ' Escape goes through the Close button so the same confirmation applies after login.
            btnManufacturerMenuClose.PerformClick()

        End If

    End Sub

    Private Sub chkSettingsDebuggingFeaturesOn_CheckedChanged(sender As Object, e As EventArgs) Handles chkSettingsDebuggingFeaturesOn.CheckedChanged

        ' The device-reset option is available only while debugging is on. Turning debugging off
        ' unchecks it, which clears unsaved_ReportEventsDeviceReset through that box's handler.
        unsaved_DebuggingFeaturesOn = chkSettingsDebuggingFeaturesOn.Checked
        chkSettingsReportEventsDeviceRest.Enabled = unsaved_DebuggingFeaturesOn

        If Not unsaved_DebuggingFeaturesOn Then
            chkSettingsReportEventsDeviceRest.Checked = False
        End If

    End Sub

    Private Sub chkSettingsReportEventsDeviceRest_CheckedChanged(sender As Object, e As EventArgs) Handles chkSettingsReportEventsDeviceRest.CheckedChanged

        unsaved_ReportEventsDeviceReset = chkSettingsReportEventsDeviceRest.Checked

    End Sub


    Private Sub ovlAllCommandsInihibitLuminairy2_Click(sender As Object, e As EventArgs) Handles ovlAllCommandsInihibitLuminairy2.Click

        ' Sends the inhibit command through the main form's SendCommand, with DO_NOTHING as the
        ' module command and zeros for the remaining arguments.
        FrmMain.SendCommand(ovlAllCommandsInihibitLuminairy2, GenDef.Command._INIHIBIT_LUMINARY,
                                                                AppStrings.CommandSentMessageRaw(),
                                                                AppStrings.CommandSentMessage(),
                                                                True, GenDef.ModuleCommand._DO_NOTHING, 0, 0, 0, 0, 0, 0)

    End Sub

    Private Sub cboxFullScreen_CheckedChanged(sender As Object, e As EventArgs) Handles cboxFullScreen.CheckedChanged

        ' Changes are ignored while the checkbox is hidden, which includes the unchecking done
        ' during load.
        If cboxFullScreen.Visible = False Then
            Exit Sub
        End If

        ' When EvralorTabletManager1 is active, the option is hidden and the window is left
        ' unchanged.
        If EvralorTabletManager1.IsActive Then

            cboxFullScreen.Visible = False
            Exit Sub

        End If

        cboxFullScreen.Visible = True

        ' Checked makes the main form borderless and maximized. Unchecked restores a normal window
        ' with a Fixed3D border. Both store the choice in notFullScreen, which load reads back.
        If cboxFullScreen.Checked Then
            FrmMain.WindowState = FormWindowState.Maximized
            FrmMain.FormBorderStyle = FormBorderStyle.None
            MasterPanel1.Settings.notFullScreen = False
        Else
            FrmMain.WindowState = FormWindowState.Normal
            FrmMain.FormBorderStyle = FormBorderStyle.Fixed3D
            MasterPanel1.Settings.notFullScreen = True
        End If

    End Sub

    Private Sub BtnLogOut_Click(sender As Object, e As EventArgs) Handles BtnLogOut.Click

        ' Asks Windows, through the user32 ExitWindowsEx call declared below, to end the session,
        ' passing flag 4 and reason 0.
        ExitWindowsEx(4, 0)


    End Sub


    Private Const WTS_CURRENT_SESSION As Integer = -1
    Private Shared ReadOnly WTS_CURRENT_SERVER_HANDLE As IntPtr = IntPtr.Zero


    ''' <summary>
    ''' Platform call into user32; the flag and reason are passed through unchanged.
    ''' </summary>
    <System.Runtime.InteropServices.DllImport("user32.dll")>
    Public Shared Function ExitWindowsEx(ByVal operationFlag As Integer, ByVal operationReason As Integer) As Integer
    End Function

End Class
End Namespace
