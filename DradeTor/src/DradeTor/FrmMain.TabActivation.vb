' Runs when the main tab control changes its selected tab: it marks the navigation button for the
' tab's section and runs that tab's setup routine, so each view is reloaded every time it is
' opened. The helper methods fill combo boxes from connected devices and the allowed RF channel
' list, copy stored settings into the settings controls, and rebuild the info and other-devices
' grids. They share state through MasterPanel1 (settings, gateways, devices, user level), the Tag
' of tabAllCommands and the manualInstallationIsStopping flag. Option Compare Text makes string
' comparisons with = in this file case-insensitive, including the sender-mail check in
' LoadSettingsView.
Option Compare Text
Imports App
Imports Support

Namespace DradeTor
Partial Public Class FrmMain
    Inherits Form


    ''' <summary>
    ''' Each branch sets all seven navigation buttons at once: LightSteelBlue for the button whose
    ''' section owns the tab and Gainsboro for the rest. The tab's setup call comes after the
    ''' colours. Detail and login tabs borrow their parent's highlight, so tabLumDetails lights the
    ''' Luminaires button like tabLuminairesList, and tabAdminLogin lights the Settings button like
    ''' tabSettings. Tabs with no matching button, such as tabInsertGateway, clear every highlight.
    ''' </summary>
    Private Sub MainTabsSelectedIndexChanged(sender As Object, e As EventArgs) Handles tbcMainTabs.SelectedIndexChanged

        ' Select Case True takes the first Case whose comparison is True. Each tab page is a
        ' distinct object, so at most one branch runs. For a tab not listed here, no branch runs
        ' and only the floor-plan check at the end applies.
        Select Case True

            Case tbcMainTabs.SelectedTab Is tabHome

                btnShowHomeView.BackColor = Color.LightSteelBlue
                btnShowLuminairesView.BackColor = Color.Gainsboro
                btnShowFloorPlansView.BackColor = Color.Gainsboro
                btnShowSettings.BackColor = Color.Gainsboro
                btnShowGatewaysView.BackColor = Color.Gainsboro
                btnShowEvents.BackColor = Color.Gainsboro
                btnShowOtherDevices.BackColor = Color.Gainsboro
                UpdateHomeOverviewVisibility()

            Case tbcMainTabs.SelectedTab Is tabLuminairesList

                btnShowHomeView.BackColor = Color.Gainsboro
                btnShowLuminairesView.BackColor = Color.LightSteelBlue
                btnShowFloorPlansView.BackColor = Color.Gainsboro
                btnShowSettings.BackColor = Color.Gainsboro
                btnShowGatewaysView.BackColor = Color.Gainsboro
                btnShowEvents.BackColor = Color.Gainsboro
                btnShowOtherDevices.BackColor = Color.Gainsboro
                InitLuminairesTab()

            Case tbcMainTabs.SelectedTab Is tabLumDetails

                btnShowHomeView.BackColor = Color.Gainsboro
                btnShowLuminairesView.BackColor = Color.LightSteelBlue
                btnShowFloorPlansView.BackColor = Color.Gainsboro
                btnShowSettings.BackColor = Color.Gainsboro
                btnShowGatewaysView.BackColor = Color.Gainsboro
                btnShowEvents.BackColor = Color.Gainsboro
                btnShowOtherDevices.BackColor = Color.Gainsboro
                ResetLuminaireDetailsGrid()

            Case tbcMainTabs.SelectedTab Is tabFloorPlans

                btnShowHomeView.BackColor = Color.Gainsboro
                btnShowLuminairesView.BackColor = Color.Gainsboro
                btnShowFloorPlansView.BackColor = Color.LightSteelBlue
                btnShowSettings.BackColor = Color.Gainsboro
                btnShowGatewaysView.BackColor = Color.Gainsboro
                btnShowEvents.BackColor = Color.Gainsboro
                btnShowOtherDevices.BackColor = Color.Gainsboro
                ApplyFloorPlanLayoutForUserLevel()

            ' The languages tab only clears the highlights and has no setup call.
            Case tbcMainTabs.SelectedTab Is tabLanguages

                btnShowHomeView.BackColor = Color.Gainsboro
                btnShowLuminairesView.BackColor = Color.Gainsboro
                btnShowFloorPlansView.BackColor = Color.Gainsboro
                btnShowSettings.BackColor = Color.Gainsboro
                btnShowGatewaysView.BackColor = Color.Gainsboro
                btnShowEvents.BackColor = Color.Gainsboro
                btnShowOtherDevices.BackColor = Color.Gainsboro

            Case tbcMainTabs.SelectedTab Is tabInsertPoint

                btnShowHomeView.BackColor = Color.Gainsboro
                btnShowLuminairesView.BackColor = Color.Gainsboro
                btnShowFloorPlansView.BackColor = Color.Gainsboro
                btnShowSettings.BackColor = Color.Gainsboro
                btnShowGatewaysView.BackColor = Color.Gainsboro
                btnShowEvents.BackColor = Color.Gainsboro
                btnShowOtherDevices.BackColor = Color.Gainsboro
                DispatchInsertPointSetup()

            Case tbcMainTabs.SelectedTab Is tabInsertFloorPlan

                btnShowHomeView.BackColor = Color.Gainsboro
                btnShowLuminairesView.BackColor = Color.Gainsboro
                btnShowFloorPlansView.BackColor = Color.Gainsboro
                btnShowSettings.BackColor = Color.Gainsboro
                btnShowGatewaysView.BackColor = Color.Gainsboro
                btnShowEvents.BackColor = Color.Gainsboro
                btnShowOtherDevices.BackColor = Color.Gainsboro
                ResetInsertFloorPlanForm()

            Case tbcMainTabs.SelectedTab Is tabAdminLogin

                btnShowHomeView.BackColor = Color.Gainsboro
                btnShowLuminairesView.BackColor = Color.Gainsboro
                btnShowFloorPlansView.BackColor = Color.Gainsboro
                btnShowSettings.BackColor = Color.LightSteelBlue
                btnShowGatewaysView.BackColor = Color.Gainsboro
                btnShowEvents.BackColor = Color.Gainsboro
                btnShowOtherDevices.BackColor = Color.Gainsboro
                ShowTab_AdminLogin()

            Case tbcMainTabs.SelectedTab Is tabSettings

                btnShowHomeView.BackColor = Color.Gainsboro
                btnShowLuminairesView.BackColor = Color.Gainsboro
                btnShowFloorPlansView.BackColor = Color.Gainsboro
                btnShowSettings.BackColor = Color.LightSteelBlue
                btnShowGatewaysView.BackColor = Color.Gainsboro
                btnShowEvents.BackColor = Color.Gainsboro
                btnShowOtherDevices.BackColor = Color.Gainsboro
                LoadSettingsView()

            Case tbcMainTabs.SelectedTab Is tabGateways

                btnShowHomeView.BackColor = Color.Gainsboro
                btnShowLuminairesView.BackColor = Color.Gainsboro
                btnShowFloorPlansView.BackColor = Color.Gainsboro
                btnShowSettings.BackColor = Color.Gainsboro
                btnShowGatewaysView.BackColor = Color.LightSteelBlue
                btnShowEvents.BackColor = Color.Gainsboro
                btnShowOtherDevices.BackColor = Color.Gainsboro
                ConfigureGatewayListView()

            Case tbcMainTabs.SelectedTab Is tabInsertGateway

                btnShowHomeView.BackColor = Color.Gainsboro
                btnShowLuminairesView.BackColor = Color.Gainsboro
                btnShowFloorPlansView.BackColor = Color.Gainsboro
                btnShowSettings.BackColor = Color.Gainsboro
                btnShowGatewaysView.BackColor = Color.Gainsboro
                btnShowEvents.BackColor = Color.Gainsboro
                btnShowOtherDevices.BackColor = Color.Gainsboro
                ResetInsertGatewayForm()

            Case tbcMainTabs.SelectedTab Is tabFloorPlansReorder

                btnShowHomeView.BackColor = Color.Gainsboro
                btnShowLuminairesView.BackColor = Color.Gainsboro
                btnShowFloorPlansView.BackColor = Color.Gainsboro
                btnShowSettings.BackColor = Color.Gainsboro
                btnShowGatewaysView.BackColor = Color.Gainsboro
                btnShowEvents.BackColor = Color.Gainsboro
                btnShowOtherDevices.BackColor = Color.Gainsboro
                ShowTab_ReorderFloorPlans()

            ' The point-type selection tab only clears the highlights.
            Case tbcMainTabs.SelectedTab Is tabInsertPointSelectType

                btnShowHomeView.BackColor = Color.Gainsboro
                btnShowLuminairesView.BackColor = Color.Gainsboro
                btnShowFloorPlansView.BackColor = Color.Gainsboro
                btnShowSettings.BackColor = Color.Gainsboro
                btnShowGatewaysView.BackColor = Color.Gainsboro
                btnShowEvents.BackColor = Color.Gainsboro
                btnShowOtherDevices.BackColor = Color.Gainsboro

            Case tbcMainTabs.SelectedTab Is tabEvents

                btnShowHomeView.BackColor = Color.Gainsboro
                btnShowLuminairesView.BackColor = Color.Gainsboro
                btnShowFloorPlansView.BackColor = Color.Gainsboro
                btnShowSettings.BackColor = Color.Gainsboro
                btnShowGatewaysView.BackColor = Color.Gainsboro
                btnShowEvents.BackColor = Color.LightSteelBlue
                btnShowOtherDevices.BackColor = Color.Gainsboro
                ScrollEventsToBottom()

            Case tbcMainTabs.SelectedTab Is tabEventDetails

                btnShowHomeView.BackColor = Color.Gainsboro
                btnShowLuminairesView.BackColor = Color.Gainsboro
                btnShowFloorPlansView.BackColor = Color.Gainsboro
                btnShowSettings.BackColor = Color.Gainsboro
                btnShowGatewaysView.BackColor = Color.Gainsboro
                btnShowEvents.BackColor = Color.Gainsboro
                btnShowOtherDevices.BackColor = Color.Gainsboro
                ClearEventDetails()

            Case tbcMainTabs.SelectedTab Is tabAllCommands

                btnShowHomeView.BackColor = Color.Gainsboro
                btnShowLuminairesView.BackColor = Color.Gainsboro
                btnShowFloorPlansView.BackColor = Color.Gainsboro
                btnShowSettings.BackColor = Color.Gainsboro
                btnShowGatewaysView.BackColor = Color.Gainsboro
                btnShowEvents.BackColor = Color.Gainsboro
                btnShowOtherDevices.BackColor = Color.Gainsboro
                RefreshAllCommandsView()

            Case tbcMainTabs.SelectedTab Is tabInfo

                btnShowHomeView.BackColor = Color.Gainsboro
                btnShowLuminairesView.BackColor = Color.Gainsboro
                btnShowFloorPlansView.BackColor = Color.Gainsboro
                btnShowSettings.BackColor = Color.Gainsboro
                btnShowGatewaysView.BackColor = Color.Gainsboro
                btnShowEvents.BackColor = Color.Gainsboro
                btnShowOtherDevices.BackColor = Color.Gainsboro
                LoadInfoView()

            Case tbcMainTabs.SelectedTab Is tabAllFaults

                btnShowHomeView.BackColor = Color.Gainsboro
                btnShowLuminairesView.BackColor = Color.Gainsboro
                btnShowFloorPlansView.BackColor = Color.Gainsboro
                btnShowSettings.BackColor = Color.Gainsboro
                btnShowGatewaysView.BackColor = Color.Gainsboro
                btnShowEvents.BackColor = Color.Gainsboro
                btnShowOtherDevices.BackColor = Color.Gainsboro
                InitializeFaultsView()

            ' The system test tab only clears the highlights and has no setup call.
            Case tbcMainTabs.SelectedTab Is tabSystemTest

                btnShowHomeView.BackColor = Color.Gainsboro
                btnShowLuminairesView.BackColor = Color.Gainsboro
                btnShowFloorPlansView.BackColor = Color.Gainsboro
                btnShowSettings.BackColor = Color.Gainsboro
                btnShowGatewaysView.BackColor = Color.Gainsboro
                btnShowEvents.BackColor = Color.Gainsboro
                btnShowOtherDevices.BackColor = Color.Gainsboro

            Case tbcMainTabs.SelectedTab Is tabAutoDetection

                btnShowHomeView.BackColor = Color.Gainsboro
                btnShowLuminairesView.BackColor = Color.Gainsboro
                btnShowFloorPlansView.BackColor = Color.Gainsboro
                btnShowSettings.BackColor = Color.Gainsboro
                btnShowGatewaysView.BackColor = Color.Gainsboro
                btnShowEvents.BackColor = Color.Gainsboro
                btnShowOtherDevices.BackColor = Color.Gainsboro
                ShowAutoDetectionTab()

            ' The other-options tab only clears the highlights.
            Case tbcMainTabs.SelectedTab Is tabOtherOptions

                btnShowHomeView.BackColor = Color.Gainsboro
                btnShowLuminairesView.BackColor = Color.Gainsboro
                btnShowFloorPlansView.BackColor = Color.Gainsboro
                btnShowSettings.BackColor = Color.Gainsboro
                btnShowGatewaysView.BackColor = Color.Gainsboro
                btnShowEvents.BackColor = Color.Gainsboro
                btnShowOtherDevices.BackColor = Color.Gainsboro

            Case tbcMainTabs.SelectedTab Is tabOtherDevices

                btnShowHomeView.BackColor = Color.Gainsboro
                btnShowLuminairesView.BackColor = Color.Gainsboro
                btnShowFloorPlansView.BackColor = Color.Gainsboro
                btnShowSettings.BackColor = Color.Gainsboro
                btnShowGatewaysView.BackColor = Color.Gainsboro
                btnShowEvents.BackColor = Color.Gainsboro
                btnShowOtherDevices.BackColor = Color.LightSteelBlue
                LoadOtherDevicesView()

            ' Unlike the other branches, this one leaves the navigation button colours as the
            ' previous tab set them.
            Case tbcMainTabs.SelectedTab Is tabRSSITester

                PopulateRssiTesterConfig()

            Case tbcMainTabs.SelectedTab Is tabWlessNetConfig

                ' Repopulating clears the device list and resets the channel and SID fields. It is
                ' skipped while manualInstallationIsStopping is set, so those fields are left as
                ' they are in that state. Button colours are not changed here either.
                If Not manualInstallationIsStopping Then
                    PopulateManualNetConfigUpdate()
                End If

            Case tbcMainTabs.SelectedTab Is tabEvralorTabletInfo

                btnShowHomeView.BackColor = Color.Gainsboro
                btnShowLuminairesView.BackColor = Color.Gainsboro
                btnShowFloorPlansView.BackColor = Color.Gainsboro
                btnShowSettings.BackColor = Color.Gainsboro
                btnShowGatewaysView.BackColor = Color.Gainsboro
                btnShowEvents.BackColor = Color.Gainsboro
                btnShowOtherDevices.BackColor = Color.Gainsboro
                RefreshTabletInfoDisplay()

        End Select

        ' This runs after the Select for every tab except tabFloorPlans, including tabs with no
        ' branch. Leaving the floor plans view therefore always unchecks the alternate-screens
        ' option. If the box was checked, this raises its CheckedChanged event.
        If Not tbcMainTabs.SelectedTab Is tabFloorPlans Then chkFloorPlansAlternateScreens.Checked = False
    End Sub


    ''' <summary>
    ''' Refreshes the device list first, then rebuilds the RF channel list from
    ''' GenDef.RfChannels_Allowed. Channel 13 is preselected when it is allowed; otherwise the first
    ''' channel is used. The fallback needs at least one allowed channel, because setting
    ''' SelectedIndex to 0 on an empty combo box throws.
    ''' </summary>
    Private Sub PopulateRssiTesterConfig()
        PopulateRssiTesterDevices()

        'Populate RF channels combobox
        cboxRssiTesterConfigRFChannel.Items.Clear()
        For Each ch As Integer In GenDef.RfChannels_Allowed.ToList
            cboxRssiTesterConfigRFChannel.Items.Add(ch)
        Next
        ' Contains compares the boxed Integer items with Equals, so the literal 13 matches because
        ' the items were added as Integer values.
        If cboxRssiTesterConfigRFChannel.Items.Contains(13) Then
            cboxRssiTesterConfigRFChannel.SelectedItem = 13
        Else
            cboxRssiTesterConfigRFChannel.SelectedIndex = 0
        End If

        ' The SID field is reset on every activation, so a value typed during an earlier visit is
        ' not kept.
        txtoskRssiTesterConfigSID.Text = AppStrings.UnsetText()

    End Sub

    ''' <summary>
    ''' Lists only testers whose Connected flag is set, each identified by its FTDI_Serial string.
    ''' When none is connected, the combo box stays empty with no selection rather than throwing.
    ''' </summary>
    Private Sub PopulateRssiTesterDevices()
        cboxRssiTesterSelectDevice.Items.Clear()
        For Each Rssi_Tester As RssiTester In MasterPanel1.RssiTester_Devices
            If Rssi_Tester.Connected Then cboxRssiTesterSelectDevice.Items.Add(Rssi_Tester.FTDI_Serial)
        Next
        If cboxRssiTesterSelectDevice.Items.Count > 0 Then cboxRssiTesterSelectDevice.SelectedIndex = 0
    End Sub

    ''' <summary>
    ''' Builds two identical channel lists, one for the current network ("from") and one for the
    ''' target network ("to"). Both default to channel 13 when allowed, or to the first allowed
    ''' channel, and both SID fields are reset. The from and to pairs therefore always start out
    ''' equal.
    ''' </summary>
    Private Sub PopulateManualNetConfigUpdate()
        PopulateManualNetConfigDevices()
        cboxManualNetConfigUpdateCH_from.Items.Clear()
        For Each ch As Integer In GenDef.RfChannels_Allowed.ToList
            cboxManualNetConfigUpdateCH_from.Items.Add(ch)
        Next
        If cboxManualNetConfigUpdateCH_from.Items.Contains(13) Then
            cboxManualNetConfigUpdateCH_from.SelectedItem = 13
        Else
            cboxManualNetConfigUpdateCH_from.SelectedIndex = 0
        End If
        txtoskManualNetConfigUpdateSID_from.Text = AppStrings.UnsetText()

        cboxManualNetConfigUpdateCH_to.Items.Clear()
        For Each ch As Integer In GenDef.RfChannels_Allowed.ToList
            cboxManualNetConfigUpdateCH_to.Items.Add(ch)
        Next
        If cboxManualNetConfigUpdateCH_to.Items.Contains(13) Then
            cboxManualNetConfigUpdateCH_to.SelectedItem = 13
        Else
            cboxManualNetConfigUpdateCH_to.SelectedIndex = 0
        End If
        txtoskManualNetConfigUpdateSID_to.Text = AppStrings.UnsetText()

    End Sub

    ''' <summary>
    ''' Same pattern as PopulateRssiTesterDevices, but for installation tools: connected tools only,
    ''' listed by FTDI serial, first one selected if any.
    ''' </summary>
    Private Sub PopulateManualNetConfigDevices()
        cboxManualNetConfigUpdateSelectDevice.Items.Clear()
        For Each Install_Tool As InstallationTool In MasterPanel1.InstallationTool_Devices
            If Install_Tool.Connected Then cboxManualNetConfigUpdateSelectDevice.Items.Add(Install_Tool.FTDI_Serial)
        Next
        If cboxManualNetConfigUpdateSelectDevice.Items.Count > 0 Then cboxManualNetConfigUpdateSelectDevice.SelectedIndex = 0
    End Sub


    ''' <summary>
    ''' tabAllCommands.Tag holds a WLessLuminaire when the commands target one luminaire. TryCast
    ''' returns Nothing when the Tag is empty or holds another type, which is the broadcast case.
    ''' Example: with the manufacturer flag set and a luminaire in Tag, the two overlays are first
    ''' shown and then hidden again, so they only stay visible for broadcast. With the flag off in
    ''' broadcast mode, their visibility is not touched and keeps whatever it was.
    ''' </summary>
    Private Sub RefreshAllCommandsView()
        Dim broadcast_only As WLessLuminaire = TryCast(Me.tabAllCommands.Tag, WLessLuminaire)
        If ManufMenu_allows_extra_commands_for_broadcast Then
            Me.ovlAllCommandsCustom.Visible = True
            Me.ovlAllCommandsSetTimeToSend.Visible = True
        End If
        If broadcast_only Is Nothing Then
            Me.lblAllCommandsTitle.Text = lblSelectBroadcastCmdText
        Else
            ' The title combines three values through CommandsTitleFormat: the base broadcast
            ' label, the luminaire name, and its address formatted with AddressFormat.
            Me.lblAllCommandsTitle.Text = String.Format(AppStrings.CommandsTitleFormat(), lblSelectBroadcastCmdText, broadcast_only.Name, broadcast_only.Address.ToString(AppStrings.AddressFormat()))
            Me.ovlAllCommandsCustom.Visible = False
            Me.ovlAllCommandsSetTimeToSend.Visible = False
        End If
    End Sub

    ''' <summary>
    ''' Copies MasterPanel1.Settings into the settings controls and disables each Set button right
    ''' after its field is loaded. Everything runs inside one Try block. If any step throws, such as
    ''' an index that is out of range, the remaining fields are left as they were, and the error is
    ''' shown as a toast and written to the errors log.
    ''' </summary>
    Private Sub LoadSettingsView()

        Try
            Me.txtoskTimesFaultDebounceLimit.Text = MasterPanel1.Settings.HOW_MANY_TIMES_FAULT_DEBOUNCE
            Me.btnSetDebounceLimit.Enabled = False

            Me.txtoskTimeoutCounterLimit.Text = MasterPanel1.Settings.TIMEOUT_COUNTER_LIMIT
            Me.btnSetTimeoutCounterLimit.Enabled = False

            'RSSI condition for reporting communication failure
            Me.chkSettingsLowRssiAsFault.Checked = MasterPanel1.Settings.ReportLowRssiAsFault
            Me.txtoskSettingsLowRssiLimit.Text = MasterPanel1.Settings.LowRssiLimit
            Me.btnSettingsLowRssiLimitSet.Enabled = False

            Me.cboxSettingsEmailsSendScheduledReportMailsInterval.Items.Clear()
            ' The loop runs 0 To 2 and adds three entries, one per ScheduledReportInterval value,
            ' localized to the current language. Each item's index equals its enum value, so the
            ' stored choice is used directly as SelectedIndex. A stored value outside 0–2 throws
            ' and ends up in the Catch.
            For interval As Integer = 0 To 2
                Me.cboxSettingsEmailsSendScheduledReportMailsInterval.Items.Add(LocalizedReportInterval(CType(interval, GenDef.ScheduledReportInterval), SettingsModule.Settings.Language))
            Next
            Me.cboxSettingsEmailsSendScheduledReportMailsInterval.SelectedIndex = MasterPanel1.Settings.Scheduled_Mail_General_Reports_Interval_Choice

            'Lamp test auto resend interval
            Me.txtoskSettingsLampTestResendIntervalValue.Text = MasterPanel1.Settings.AutoLampTest_CmdResendIntervalSeconds

            'Function test settings
            Me.cboxSettingsFunctionTestDayInterval.Items.Clear()
            ' The loop runs 0 To 10 and adds eleven FunctionTestDayInterval entries.
            ' FunctionTest_Interval_Day is used as the combo index, so it must lie in 0–10.
            For interval As Integer = 0 To 10
                Me.cboxSettingsFunctionTestDayInterval.Items.Add(LocalizedDayInterval(CType(interval, GenDef.FunctionTestDayInterval), SettingsModule.Settings.Language))
            Next
            Me.cboxSettingsFunctionTestDayInterval.SelectedIndex = MasterPanel1.Settings.FunctionTest_Interval_Day
            ' A DateTimePicker throws if the assigned value is outside its MinDate/MaxDate range.
            ' That error would also be caught below.
            Me.dtSettingsFunctionTestTimeInterval.Value = MasterPanel1.Settings.FunctionTest_Interval_Time

            'Capacity test settings
            Me.chkSettingsCapacityTestEnabled1.Checked = MasterPanel1.Settings.CapacityTest1_Enabled
            ' Each capacity test slot stores its date and its time as separate values, and each is
            ' loaded into its own picker.
            Me.dtSettingsCapacityTestDate1.Value = MasterPanel1.Settings.CapacityTest1_Day
            Me.dtSettingsCapacityTestTime1.Value = MasterPanel1.Settings.CapacityTest1_Time

            Me.chkSettingsCapacityTestEnabled2.Checked = MasterPanel1.Settings.CapacityTest2_Enabled
            Me.dtSettingsCapacityTestDate2.Value = MasterPanel1.Settings.CapacityTest2_Day
            Me.dtSettingsCapacityTestTime2.Value = MasterPanel1.Settings.CapacityTest2_Time

            Me.chkBuzzerBeep.Checked = MasterPanel1.Settings.NotifySettings.Buzzer_notify

            Me.chkSettingsNotificationsNotifyFault.Checked = MasterPanel1.Settings.NotifySettings.Fault_notify
            Me.chkSettingsNotificationsNotifyNormal.Checked = MasterPanel1.Settings.NotifySettings.Normal_notify
            Me.chkSettingsNotificationsNotifyTest.Checked = MasterPanel1.Settings.NotifySettings.Test_notify
            Me.chkSettingsNotificationsNotifyEmergency.Checked = MasterPanel1.Settings.NotifySettings.Emergency_notify

            Me.chkSettingsEmailsSendScheduledReportMails.Checked = MasterPanel1.Settings.Scheduled_Mail_General_Reports_On
            Me.cboxSettingsEmailsSendScheduledReportMailsInterval.SelectedIndex = MasterPanel1.Settings.Scheduled_Mail_General_Reports_Interval_Choice
            btnSettingsEmailsSendScheduledReportMailsIntervalSet.Enabled = False

            Me.chkSettingsEmailsSendNotificationMails.Checked = MasterPanel1.Settings.NotifySettings.Mail_Notifications_On

            ' Or evaluates both operands. A Nothing SenderMail does not throw here, because VB's =
            ' treats Nothing as an empty string. Under Option Compare Text, the match against
            ' UnsetText ignores case. In both cases the label shows notSet.
            If MasterPanel1.Settings.NotifySettings.SenderMail Is Nothing Or MasterPanel1.Settings.NotifySettings.SenderMail = AppStrings.UnsetText() Then
                Me.lblSettingsEmailSenderMailDisplay.Text = notSet
            Else
                Me.lblSettingsEmailSenderMailDisplay.Text = MasterPanel1.Settings.NotifySettings.SenderMail
            End If

            ' The recipient grid is cleared and rebuilt on each load. CreateCells gives every row
            ' one cell per grid column, and the address goes into the first column. Row height
            ' comes from the grid's RowTemplate so that added rows match template-created ones.
            Me.dgvSettingsEmailRecipients.Rows.Clear()
            For Each Recipient As String In MasterPanel1.Settings.NotifySettings.RecipientEmails
                Dim aRow As New DataGridViewRow
                aRow.CreateCells(Me.dgvSettingsEmailRecipients)
                aRow.Cells(0).Value = Recipient
                aRow.Height = Me.dgvSettingsEmailRecipients.RowTemplate.Height
                Me.dgvSettingsEmailRecipients.Rows.Add(aRow)
            Next

            ' The brightness controls are loaded only when the tablet settings page is present in
            ' tbcSettings.
            If tbcSettings.TabPages.Contains(tabSettingsTablet) Then
                'Populate screen brightness combobox
                cboxSettingsTabletScreenBrightness.Items.Clear()
                For Each brightnessValue As Byte In GenDef.EmergencyBrightnessLevels
                    ' Each item is a string: the level followed by BrightnessSuffix. The stored
                    ' level is looked up by building the same string, and the first item is used
                    ' when it is not in EmergencyBrightnessLevels.
                    cboxSettingsTabletScreenBrightness.Items.Add(brightnessValue & AppStrings.BrightnessSuffix())
                Next
                If cboxSettingsTabletScreenBrightness.Items.Contains(MasterPanel1.Settings.TabletScreenBrightnessInEmergency & AppStrings.BrightnessSuffix()) Then
                    cboxSettingsTabletScreenBrightness.SelectedItem = MasterPanel1.Settings.TabletScreenBrightnessInEmergency & AppStrings.BrightnessSuffix()
                Else
                    cboxSettingsTabletScreenBrightness.SelectedIndex = 0
                End If
                btnSettingsTabletScreenBrightnessSet.Enabled = False
            End If
        Catch ex As Exception
            ' The exception message goes to the user as a toast. The message plus stack trace goes
            ' to the errors log under the SettingsViewErrorSource label.
            ShowToast(ex.Message)
            LogWriter1.WriteToErrorsLog(AppStrings.SettingsViewErrorSource(), ex.Message & AppStrings.ErrorDetailSeparator() & ex.StackTrace)
        End Try
    End Sub


    Private Sub LoadInfoView()
        lblInfoSoftwareVersionValue.Text = BuildAppVersionString()
        txtoskInfoTechInfoValue.Text = MasterPanel1.TechInfo
        txtoskInfoTechTelephoneValue.Text = MasterPanel1.TechTelephone

        ' The rows are built before the grid is cleared, so the old rows remain if building them
        ' fails.
        Dim NetworkDGVrows As List(Of DataGridViewRow) = GetNetworkInterfaceRows()
        ' A Nothing result leaves the existing rows in place. Otherwise the grid is emptied and
        ' refilled with the new rows in order.
        If NetworkDGVrows IsNot Nothing Then
            DGVnetworkInterfaces.Rows.Clear()
            For Each networkRow As DataGridViewRow In NetworkDGVrows
                DGVnetworkInterfaces.Rows.Add(networkRow)
            Next
        End If

        ' Width is a fixed 547 plus the system's vertical scroll bar width. Height fits every row
        ' plus the header, plus 2. Example: 3 rows at a template height of 22 with a 25-pixel
        ' header gives 3*22+25+2 = 93. RowCount includes rows kept from an earlier load when
        ' building failed.
        DGVnetworkInterfaces.Width = 547 + SystemInformation.VerticalScrollBarWidth
        DGVnetworkInterfaces.Height = DGVnetworkInterfaces.RowCount * DGVnetworkInterfaces.RowTemplate.Height + DGVnetworkInterfaces.ColumnHeadersHeight + 2
    End Sub

    ''' <summary>
    ''' device_updater_timer starts as Nothing because the Tick lambda below captures this local and
    ''' disposes the timer through it.
    ''' </summary>
    Private Sub LoadOtherDevicesView()
        Dim device_updater_timer As Timer = Nothing

        ' UserLevel 0 shows the admin tools panel and pushes the list down to y=138 with height
        ' 355. Any other level hides the panel and gives the list the space instead, at y=11 with
        ' height 472. The width stays 830 in both cases.
        If MasterPanel1.UserLevel = 0 Then
            Me.dbpOtherDevsAdminTools.Visible = True

            Me.dbpOtherDevsList.Location = New Point(15, 138)
            Me.dbpOtherDevsList.Size = New Size(830, 355)
        Else
            Me.dbpOtherDevsAdminTools.Visible = False

            Me.dbpOtherDevsList.Location = New Point(15, 11)
            Me.dbpOtherDevsList.Size = New Size(830, 472)
        End If


        ' Rows are rebuilt from MasterPanel1.Gateways. For each registered gateway, its registered
        ' extenders come first, then its registered wireless IOs. Devices under an unregistered
        ' gateway are never listed, even if they are registered themselves.
        Me.dgvOtherDevices.Rows.Clear()

        For Each Gw As Gateway In MasterPanel1.Gateways
            If Gw.Registered Then
                For Each ext As Extender In Gw.Extenders
                    If ext.Registered Then Me.dgvOtherDevices.Rows.Add(ext.CreateDgvRow)
                Next
                For Each wio As WirelessIO In Gw.WirelessIOs
                    If wio.Registered Then Me.dgvOtherDevices.Rows.Add(wio.CreateDgvRow)
                Next
            End If
        Next

        ' The timer fires once: its first Tick, about 500 ms after the tab loads, disposes it,
        ' which stops further ticks. The extender and wireless IO rows are then refreshed. Tick is
        ' raised on the UI thread, so the refresh can update the grid directly, and each tab
        ' activation creates its own one-shot timer.
        device_updater_timer = New Timer()
        device_updater_timer.Interval = 500
        AddHandler device_updater_timer.Tick, New EventHandler(Sub()
                                                                   device_updater_timer.Dispose()
                                                                   RefreshOtherDevicesExtenders()
                                                                   RefreshOtherDevicesWirelessIOs()
                                                               End Sub)
        device_updater_timer.Start()

    End Sub

End Class
End Namespace
