Namespace Support

    Public Module AppStrings

        Public Function A() As String
            Return "HEARTBEAT"
        End Function

        Public Function About_38Key() As String
            Return "About_38"
        End Function

        Public Function aCb() As String
            Return "System test ended: every luminaire reported the test."
        End Function

        Public Function aCC() As String
            Return "System test ended: not every luminaire reported the test."
        End Function

        Public Function AccessPointsTitleKey() As String
            Return "accessPointsTitle"
        End Function

        Public Function aCD() As String
            Return "Start battery test broadcast sent, elapsed ms: "
        End Function

        Public Function aCE() As String
            Return ", elapsed ms: "
        End Function

        Public Function aCF() As String
            Return "Request status broadcast sent, elapsed ms: "
        End Function

        Public Function aCG() As String
            Return "Stop test broadcast sent, elapsed ms: "
        End Function

        Public Function ActiveNetIfsKey() As String
            Return "activeNetIfs"
        End Function

        Public Function Add_File_38Key() As String
            Return "Add_File_38"
        End Function

        Public Function Add_File_48Key() As String
            Return "Add_File_48"
        End Function

        Public Function AddDeviceKey() As String
            Return "addDevice"
        End Function

        Public Function AddGatewayKey() As String
            Return "addGateway"
        End Function

        Public Function AddKey() As String
            Return "add"
        End Function

        Public Function AddLuminaireKey() As String
            Return "addLuminaire"
        End Function

        Public Function AddNewFloorPlanKey() As String
            Return "addNewFloorPlan"
        End Function

        Public Function AddNewNetworkKey() As String
            Return "addNewNetwork"
        End Function

        Public Function AddPointKey() As String
            Return "addPoint"
        End Function

        Public Function AddressFormat() As String
            Return "X8"
        End Function

        ' The naming file puts the separator at index 8.
        Public Function AddressHexFormat() As String
            Return "X8"
        End Function

        Public Function AddressKey() As String
            Return "address"
        End Function

        Public Function AddrnotavailableKey() As String
            Return "addrnotavailable"
        End Function

        Public Function Addrnotset2Key() As String
            Return "addrnotset2"
        End Function

        Public Function AddrnotsetKey() As String
            Return "addrnotset"
        End Function

        Public Function AddSelectedKey() As String
            Return "addSelected"
        End Function

        Public Function Administrative_Tools_48Key() As String
            Return "Administrative_Tools_48"
        End Function

        Public Function Administrator_Male_38Key() As String
            Return "Administrator_Male_38"
        End Function

        Public Function AdministratorKey() As String
            Return "administrator"
        End Function

        Public Function AdminLoginKey() As String
            Return "adminLogin"
        End Function

        Public Function AdminLogoutKey() As String
            Return "adminLogout"
        End Function

        Public Function AllFaultsListKey() As String
            Return "allFaultsList"
        End Function

        Public Function AllFaultsListTitleKey() As String
            Return "allFaultsListTitle"
        End Function

        Public Function AlternateScreens_291Key() As String
            Return "AlternateScreens_291"
        End Function

        Public Function AlternateScreens_29Key() As String
            Return "AlternateScreens_29"
        End Function

        Public Function AlternateScreensKey() As String
            Return "alternateScreens"
        End Function

        Public Function AndKey() As String
            Return "AndText"
        End Function

        Public Function AppConfigFileExtKey() As String
            Return "AppConfigFileExt"
        End Function

        Public Function AppEventsFileExtKey() As String
            Return "AppEventsFileExt"
        End Function

        Public Function AppFilesDirKey() As String
            Return "AppFilesDir"
        End Function

        Public Function ApplyChangesKey() As String
            Return "applyChanges"
        End Function

        Public Function AppNameKey() As String
            Return "AppName"
        End Function

        Public Function AppPersistentStatusFilesFilterKey() As String
            Return "AppPersistentStatusFilesFilter"
        End Function

        Public Function AreyousureUpdateFirmwareKey() As String
            Return "areyousureUpdateFirmware"
        End Function

        Public Function AskQuestion_48Key() As String
            Return "AskQuestion_48"
        End Function

        Public Function AssignedKey() As String
            Return "assigned"
        End Function

        Public Function AttagKey() As String
            Return "attag"
        End Function

        Public Function AutoDetectionKey() As String
            Return "autoDetection"
        End Function

        Public Function AutoDetectionListTitleKey() As String
            Return "autoDetectionListTitle"
        End Function

        Public Function AutoDetectionTitleKey() As String
            Return "autoDetectionTitle"
        End Function

        Public Function available_updates_48Key() As String
            Return "available_updates_48"
        End Function

        Public Function AvailableKey() As String
            Return "available"
        End Function

        Public Function AvailableLuminairesKey() As String
            Return "availableLuminaires"
        End Function

        Public Function AvailableSpaceKey() As String
            Return "availableSpace"
        End Function

        Public Function AvailableSpaceLabelName() As String
            Return "lblDriveAvailableSpace"
        End Function

        Public Function AvailableSpaceTitleName() As String
            Return "lblDriveAvailableSpaceTitle"
        End Function

        Public Function AvailableSpaceTitleText() As String
            Return "Available space"
        End Function

        Public Function B() As String
            Return "AppCompany"
        End Function

        Public Function BackgroundKey() As String
            Return "background"
        End Function

        Public Function BackKey() As String
            Return "back"
        End Function

        Public Function battery_charging_cut2Key() As String
            Return "battery_charging_cut2"
        End Function

        Public Function battery_empty_cut2Key() As String
            Return "battery_empty_cut2"
        End Function

        Public Function BatteryCapacityFaultKey() As String
            Return "batteryCapacityFault"
        End Function

        Public Function BatteryChargingKey() As String
            Return "batteryCharging"
        End Function

        Public Function BatteryCutOffKey() As String
            Return "batteryCutOff"
        End Function

        Public Function BatteryCutoffLabelName() As String
            Return "lblSettingsHowManyTimesBatCutoffDebounce"
        End Function

        Public Function BatteryCutoffLabelText() As String
            Return "Battery cut-off debounce (times)"
        End Function

        Public Function BatteryCutoffTextBoxName() As String
            Return "txtoskTimesBatteryCutoffDebounceLimit"
        End Function

        Public Function BatteryFaultKey() As String
            Return "batteryFault"
        End Function

        Public Function BatteryTestKey() As String
            Return "batteryTest"
        End Function

        Public Function BatteryTestRunningKey() As String
            Return "batteryTestRunning"
        End Function

        Public Function BatteryTestSentToLuminaireLog() As String
            Return "Start battery test sent to luminaire "
        End Function

        Public Function BatteryVoltageKey() As String
            Return "batteryVoltage"
        End Function

        Public Function BlankPageAddress() As String
            Return "about:blank"
        End Function

        Public Function Blunt_Bulb_38_Add1Key() As String
            Return "Blunt_Bulb_38_Add1"
        End Function

        Public Function Blunt_Bulb_38_AddKey() As String
            Return "Blunt_Bulb_38_Add"
        End Function

        Public Function Blunt_Bulb_48_AddKey() As String
            Return "Blunt_Bulb_48_Add"
        End Function

        Public Function Blunt_Bulb_48_DeleteKey() As String
            Return "Blunt_Bulb_48_Delete"
        End Function

        Public Function Blunt_Bulb_48Key() As String
            Return "Blunt_Bulb_48"
        End Function

        Public Function BrightnessQuery() As String
            Return "SELECT * FROM WmiMonitorBrightnessMethods"
        End Function

        Public Function BrightnessScopePath() As String
            Return "root\WMI"
        End Function

        Public Function BrightnessSuffix() As String
            Return "%"
        End Function

        Public Function BroadcastCmdKey() As String
            Return "broadcastCmd"
        End Function

        Public Function Broadcasting_38Key() As String
            Return "Broadcasting_38"
        End Function

        Public Function BtnaddclosetagKey() As String
            Return "btnaddclosetag"
        End Function

        Public Function BtnaddnexttagKey() As String
            Return "btnaddnexttag"
        End Function

        Public Function BtnCancelKey() As String
            Return "btnCancel"
        End Function

        Public Function BtncanceltagKey() As String
            Return "btncanceltag"
        End Function

        Public Function btnChangeAdminPassClose_Name() As String
            Return "btnChangeAdminPassClose"
        End Function

        Public Function btnChangeAdminPassSave_Name() As String
            Return "btnChangeAdminPassSave"
        End Function

        Public Function BtncontinueKey() As String
            Return "btncontinue"
        End Function

        Public Function btnCustomCmdClose_Name() As String
            Return "btnCustomCmdClose"
        End Function

        Public Function btnCustomCmdSend_Name() As String
            Return "btnCustomCmdSend"
        End Function

        Public Function BtnResetDefaultsKey() As String
            Return "BtnResetDefaults"
        End Function

        Public Function BtnsetKey() As String
            Return "btnset"
        End Function

        Public Function BuzzerBeepKey() As String
            Return "buzzerBeep"
        End Function

        Public Function BuzzerTestKey() As String
            Return "buzzerTest"
        End Function

        Public Function C() As String
            Return "AppConfigFilesFilter"
        End Function

        Public Function calendar_40Key() As String
            Return "calendar_40"
        End Function

        Public Function Calendar_48Key() As String
            Return "Calendar_48"
        End Function

        Public Function CalibriFontName() As String
            Return "Microsoft Sans Serif"
        End Function

        Public Function Cancel_24Key() As String
            Return "Cancel_24"
        End Function

        Public Function Cancel_48Key() As String
            Return "Cancel_48"
        End Function

        Public Function CancelKey() As String
            Return "cancel"
        End Function

        Public Function CapacityTest1DisabledTagKey() As String
            Return "capacityTest1DisabledTag"
        End Function

        Public Function CapacityTest1EnabledTagKey() As String
            Return "capacityTest1EnabledTag"
        End Function

        Public Function CapacityTest1Label() As String
            Return " (1): "
        End Function

        Public Function CapacityTest2DisabledTagKey() As String
            Return "capacityTest2DisabledTag"
        End Function

        Public Function CapacityTest2EnabledTagKey() As String
            Return "capacityTest2EnabledTag"
        End Function

        Public Function CapacityTest2Label() As String
            Return " (2): "
        End Function

        Public Function CatAlarmKey() As String
            Return "catAlarm"
        End Function

        Public Function CategoryKey() As String
            Return "category"
        End Function

        Public Function CatEmergencyKey() As String
            Return "catEmergency"
        End Function

        Public Function CatFaultKey() As String
            Return "catFault"
        End Function

        Public Function CatFireKey() As String
            Return "catFire"
        End Function

        Public Function CatGeneralKey() As String
            Return "catGeneral"
        End Function

        Public Function CatInfoKey() As String
            Return "catInfo"
        End Function

        Public Function CatNoKey() As String
            Return "catNo"
        End Function

        Public Function CatNormalKey() As String
            Return "catNormal"
        End Function

        Public Function CatTestKey() As String
            Return "catTest"
        End Function

        Public Function CatWarningKey() As String
            Return "catWarning"
        End Function

        Public Function CautionBubbleAddNewAddressKey() As String
            Return "CautionBubbleAddNewAddress"
        End Function

        Public Function CautionBubbleAddNewIPKey() As String
            Return "CautionBubbleAddNewIP"
        End Function

        Public Function CautionBubbleAddNewNameKey() As String
            Return "CautionBubbleAddNewName"
        End Function

        Public Function CautionBubbleAddNewSerialKey() As String
            Return "CautionBubbleAddNewSerial"
        End Function

        Public Function CboxselectadrKey() As String
            Return "cboxselectadr"
        End Function

        Public Function CboxselectGatewayKey() As String
            Return "cboxselectGateway"
        End Function

        Public Function CboxselectlumKey() As String
            Return "cboxselectlum"
        End Function

        Public Function CboxselectzoneKey() As String
            Return "cboxselectzone"
        End Function

        Public Function ChangeAdminPassKey() As String
            Return "changeAdminPass"
        End Function

        Public Function ChangeAdminPassTitleKey() As String
            Return "changeAdminPassTitle"
        End Function

        Public Function ChangepassKey() As String
            Return "changepass"
        End Function

        Public Function ChangePlansOrderKey() As String
            Return "changePlansOrder"
        End Function

        Public Function ChargeCurrentKey() As String
            Return "chargeCurrent"
        End Function

        Public Function ChargerFaultKey() As String
            Return "chargerFault"
        End Function

        Public Function charging_thunder_verticalKey() As String
            Return "charging_thunder_vertical"
        End Function

        Public Function ChBoxCapTest1Key() As String
            Return "ChBoxCapTest1"
        End Function

        Public Function ChBoxCapTest2Key() As String
            Return "ChBoxCapTest2"
        End Function

        Public Function CheckedCheckbox_48Key() As String
            Return "CheckedCheckbox_48"
        End Function

        Public Function CheckForUpdateKey() As String
            Return "checkForUpdate"
        End Function

        Public Function chkNewPassReveal_Name() As String
            Return "chkNewPassReveal"
        End Function

        Public Function chkSenderPassReveal_Name() As String
            Return "chkSenderPassReveal"
        End Function

        Public Function client_user512_smallKey() As String
            Return "client_user512_small"
        End Function

        Public Function clock_smallKey() As String
            Return "clock_small"
        End Function

        Public Function Close_Window_48Key() As String
            Return "Close_Window_48"
        End Function

        Public Function CloseApplicationCommand() As String
            Return "CLOSE_APPLICATION"
        End Function

        Public Function CloseButtonName() As String
            Return "btnClose"
        End Function

        Public Function CloseLamp_48Key() As String
            Return "CloseLamp_48"
        End Function

        Public Function CmdCloseLampKey() As String
            Return "cmdCloseLamp"
        End Function

        Public Function CmdDimmingLevel0Key() As String
            Return "cmdDimmingLevel0"
        End Function

        Public Function CmdDimmingLevel100Key() As String
            Return "cmdDimmingLevel100"
        End Function

        Public Function CmdDimmingLevel20Key() As String
            Return "cmdDimmingLevel20"
        End Function

        Public Function CmdDimmingLevel40Key() As String
            Return "cmdDimmingLevel40"
        End Function

        Public Function CmdDimmingLevel60Key() As String
            Return "cmdDimmingLevel60"
        End Function

        Public Function CmdDimmingLevel80Key() As String
            Return "cmdDimmingLevel80"
        End Function

        Public Function CmdInhibitLuminaireKey() As String
            Return "cmdInhibitLuminaire"
        End Function

        Public Function CmdLuminaireIdentificationKey() As String
            Return "cmdLuminaireIdentification"
        End Function

        Public Function CmdRequestStatusKey() As String
            Return "cmdRequestStatus"
        End Function

        Public Function CmdResetFaultsKey() As String
            Return "cmdResetFaults"
        End Function

        Public Function CmdResetSoftwareKey() As String
            Return "cmdResetSoftware"
        End Function

        Public Function CmdSetTimeToSendKey() As String
            Return "cmdSetTimeToSend"
        End Function

        Public Function CmdStartBatteryTestKey() As String
            Return "cmdStartBatteryTest"
        End Function

        Public Function CmdStartLampTestKey() As String
            Return "cmdStartLampTest"
        End Function

        Public Function CmdStopTestKey() As String
            Return "cmdStopTest"
        End Function

        Public Function Collaborator_Male_38Key() As String
            Return "Collaborator_Male_38"
        End Function

        Public Function Collaborator_Male_48_squaredKey() As String
            Return "Collaborator_Male_48_squared"
        End Function

        Public Function Collaborator_Male_48Key() As String
            Return "Collaborator_Male_48"
        End Function

        Public Function Collaborator_Male_96_circledKey() As String
            Return "Collaborator_Male_96_circled"
        End Function

        Public Function CommandSentMessage() As String
            Return "0"
        End Function

        Public Function CommandSentMessageRaw() As String
            Return "FFFFFFFF"
        End Function

        Public Function CommandsTitleFormat() As String
            Return "{0} {1} ({2})"
        End Function

        Public Function CommonActionsTitleKey() As String
            Return "commonActionsTitle"
        End Function

        Public Function CommunicationsLoggingKey() As String
            Return "communicationsLogging"
        End Function

        Public Function ConfFilesToExportTitleKey() As String
            Return "ConfFilesToExportTitle"
        End Function

        Public Function ConfigFolderSuffix() As String
            Return "_Config"
        End Function

        Public Function ConfigPacketType() As String
            Return "02"
        End Function

        Public Function ConfigUpdateCompletedLog() As String
            Return "[CONFIG UPDATE] Network configuration update completed"
        End Function

        Public Function ConfigureGatewayUrl() As String
            Return "http://"
        End Function

        Public Function ConfigureIpGatewayKey() As String
            Return "configureIpGateway"
        End Function

        Public Function ConnectionLostKey() As String
            Return "connectionLost"
        End Function

        Public Function ConnectionOkKey() As String
            Return "connectionOk"
        End Function

        Public Function ConnectionTypeKey() As String
            Return "connectionType"
        End Function

        Public Function ConnectKey() As String
            Return "connect"
        End Function

        Public Function ConnTypeKey() As String
            Return "connType"
        End Function

        Public Function cpuAdd_40Key() As String
            Return "cpuAdd_40"
        End Function

        Public Function cpuAdd_48Key() As String
            Return "cpuAdd_48"
        End Function

        Public Function cpuDelete_40Key() As String
            Return "cpuDelete_40"
        End Function

        Public Function cpuEdit_40Key() As String
            Return "cpuEdit_40"
        End Function

        Public Function CryptErrorMessagePrefix() As String
            Return "Encryption error: "
        End Function

        Public Function CryptErrorTitle() As String
            Return "Encryption error"
        End Function

        Public Function CurrentPassKey() As String
            Return "currentPass"
        End Function

        Public Function CurrentRFchannelKey() As String
            Return "currentRFchannel"
        End Function

        Public Function CurrentSIDKey() As String
            Return "currentSID"
        End Function

        Public Function CustomKey() As String
            Return "custom"
        End Function

        Public Function CustomSettingsKey() As String
            Return "customSettings"
        End Function

        Public Function D() As String
            Return "AppEventsFilesFilter"
        End Function

        ' Byte 16 of a packet: the USB reader accepts 0x10 and 0x02.
        Public Function DataPacketType() As String
            Return "10"
        End Function

        Public Function DatetagKey() As String
            Return "datetag"
        End Function

        Public Function dateTimeSettings_48Key() As String
            Return "dateTimeSettings_48"
        End Function

        Public Function DateTimeSettingsKey() As String
            Return "dateTimeSettings"
        End Function

        Public Function DebuggingCheckBoxName() As String
            Return "chkSettingsDebuggingFeaturesOn"
        End Function

        Public Function DebuggingCheckBoxText() As String
            Return "Debugging features"
        End Function

        Public Function DefaultAdminPasswordKey() As String
            Return "DefaultAdminPassword"
        End Function

        Public Function DefaultConfigFileName() As String
            Return "DefaultConfig"
        End Function

        Public Function DefaultExtenderNameKey() As String
            Return "defaultExtenderName"
        End Function

        Public Function DefaultFilePath() As String
            Return "DefaultConfig.ecf"
        End Function

        Public Function DefaultLuminNameKey() As String
            Return "defaultLuminName"
        End Function

        Public Function DefaultTesterNameKey() As String
            Return "defaultTesterName"
        End Function

        Public Function DefaultText() As String
            Return "N/A"
        End Function

        Public Function DefaultValuesKey() As String
            Return "defaultValues"
        End Function

        Public Function DefaultWirelessIONameKey() As String
            Return "defaultWirelessIOName"
        End Function

        Public Function DeleteDeviceKey() As String
            Return "deleteDevice"
        End Function

        Public Function DeleteFloorPlanKey() As String
            Return "deleteFloorPlan"
        End Function

        Public Function DeleteGatewayKey() As String
            Return "deleteGateway"
        End Function

        Public Function DeleteKey() As String
            Return "delete"
        End Function

        Public Function DeleteSignConfirmFormat() As String
            Return "{0} {1} {2} {3}?"
        End Function

        Public Function DescriptionKey() As String
            Return "description"
        End Function

        Public Function DeviceIDKey() As String
            Return "deviceID"
        End Function

        Public Function DevicePortName() As String
            Return ""
        End Function

        Public Function DevicesFoundKey() As String
            Return "devicesFound"
        End Function

        Public Function DimmingLevel0_48Key() As String
            Return "DimmingLevel0_48"
        End Function

        Public Function DimmingLevel100_48Key() As String
            Return "DimmingLevel100_48"
        End Function

        Public Function DimmingLevel20_48Key() As String
            Return "DimmingLevel20_48"
        End Function

        Public Function DimmingLevel40_48Key() As String
            Return "DimmingLevel40_48"
        End Function

        Public Function DimmingLevel60_48Key() As String
            Return "DimmingLevel60_48"
        End Function

        Public Function DimmingLevel80_48Key() As String
            Return "DimmingLevel80_48"
        End Function

        Public Function DimmingLevelKey() As String
            Return "dimmingLevel"
        End Function

        Public Function DisabledtagKey() As String
            Return "disabledtag"
        End Function

        Public Function DisconnectKey() As String
            Return "disconnect"
        End Function

        Public Function Document_38Key() As String
            Return "Document_38"
        End Function

        Public Function Document_48Key() As String
            Return "Document_48"
        End Function

        Public Function Down_Arrow_48Key() As String
            Return "Down_Arrow_48"
        End Function

        Public Function DurationKey() As String
            Return "duration"
        End Function

        Public Function E() As String
            Return "AppLogFilesPathLastDir"
        End Function

        Public Function Edison_Bulb_48Key() As String
            Return "Edison_Bulb_48"
        End Function

        Public Function edit_smallKey() As String
            Return "edit_small"
        End Function

        Public Function EditDeviceKey() As String
            Return "editDevice"
        End Function

        Public Function EditExtenderXKey() As String
            Return "editExtenderX"
        End Function

        Public Function EditFloorPlanKey() As String
            Return "editFloorPlan"
        End Function

        Public Function EditGatewayKey() As String
            Return "editGateway"
        End Function

        Public Function EditGatewayTitleKey() As String
            Return "editGatewayTitle"
        End Function

        Public Function EditKey() As String
            Return "edit"
        End Function

        Public Function EditLuminaireXKey() As String
            Return "editLuminaireX"
        End Function

        Public Function EditWirelessIOXKey() As String
            Return "editWirelessIOX"
        End Function

        Public Function Electronics_48Key() As String
            Return "Electronics_48"
        End Function

        Public Function EmailNotificationsInfoKey() As String
            Return "emailNotificationsInfo"
        End Function

        Public Function emergency_exit_small2alphaKey() As String
            Return "emergency_exit_small2alpha"
        End Function

        Public Function EmergencyDebounceLabelName() As String
            Return "lblSettingsHowManyTimesEmergencyDebounce"
        End Function

        Public Function EmergencyDebounceLabelText() As String
            Return "Emergency debounce (times)"
        End Function

        Public Function EmergencyDebouncePanelName() As String
            Return "tlpSettingsHowManyTimesEmergencyDebounce"
        End Function

        Public Function EmergencyDebounceTextBoxName() As String
            Return "txtoskTimesEmergencyDebounceLimit"
        End Function

        Public Function EnabledKey() As String
            Return "enabled"
        End Function

        Public Function EnglishLanguageName() As String
            Return "en"
        End Function

        Public Function Error_48Key() As String
            Return "Error_48"
        End Function

        Public Function ErrorDetailSeparator() As String
            Return Environment.NewLine
        End Function

        Public Function ErrorDetailsSeparator() As String
            Return Environment.NewLine
        End Function

        Public Function ErrorLogSeparator() As String
            Return Environment.NewLine
        End Function

        Public Function ErrorLogSource() As String
            Return "Naming file"
        End Function

        Public Function ErrorsLogName() As String
            Return "Main window"
        End Function

        Public Function EvActivatedKey() As String
            Return "evActivated"
        End Function

        Public Function EvActiveKey() As String
            Return "evActive"
        End Function

        Public Function EvAdminLoggedInKey() As String
            Return "evAdminLoggedIn"
        End Function

        Public Function EvAdminLoggedOutKey() As String
            Return "evAdminLoggedOut"
        End Function

        Public Function EvAnnualServDoneKey() As String
            Return "evAnnualServDone"
        End Function

        Public Function EvAnnualServiceKey() As String
            Return "evAnnualService"
        End Function

        Public Function EvAtLeastOneInEmergencyKey() As String
            Return "evAtLeastOneInEmergency"
        End Function

        Public Function EvAtLeastOneInTestKey() As String
            Return "evAtLeastOneInTest"
        End Function

        Public Function EvAuxRelayKey() As String
            Return "evAuxRelay"
        End Function

        Public Function EvBatCapacityKey() As String
            Return "evBatCapacity"
        End Function

        Public Function EvBatteryBatResistKey() As String
            Return "evBatteryBatResist"
        End Function

        Public Function EvBatteryCutOffKey() As String
            Return "evBatteryCutOff"
        End Function

        Public Function EvBatteryKey() As String
            Return "evBattery"
        End Function

        Public Function EvBatteryTestResultFaultKey() As String
            Return "evBatteryTestResultFault"
        End Function

        Public Function EvBatteryTestResultOkKey() As String
            Return "evBatteryTestResultOk"
        End Function

        Public Function EvBroadcastedCloseLampKey() As String
            Return "evBroadcastedCloseLamp"
        End Function

        Public Function EvBroadcastedCmdKey() As String
            Return "evBroadcastedCmd"
        End Function

        Public Function EvBroadcastedDaliStartIdentificationKey() As String
            Return "evBroadcastedDaliStartIdentification"
        End Function

        Public Function EvBroadcastedDimmLevel0Key() As String
            Return "evBroadcastedDimmLevel0"
        End Function

        Public Function EvBroadcastedDimmLevel100Key() As String
            Return "evBroadcastedDimmLevel100"
        End Function

        Public Function EvBroadcastedDimmLevel20Key() As String
            Return "evBroadcastedDimmLevel20"
        End Function

        Public Function EvBroadcastedDimmLevel40Key() As String
            Return "evBroadcastedDimmLevel40"
        End Function

        Public Function EvBroadcastedDimmLevel60Key() As String
            Return "evBroadcastedDimmLevel60"
        End Function

        Public Function EvBroadcastedDimmLevel80Key() As String
            Return "evBroadcastedDimmLevel80"
        End Function

        Public Function EvBroadcastedForcedEmergencyKey() As String
            Return "evBroadcastedForcedEmergency"
        End Function

        Public Function EvBroadcastedInhibitLuminaireKey() As String
            Return "evBroadcastedInhibitLuminaire"
        End Function

        Public Function EvBroadcastedReqStatusKey() As String
            Return "evBroadcastedReqStatus"
        End Function

        Public Function EvBroadcastedResetFaultsKey() As String
            Return "evBroadcastedResetFaults"
        End Function

        Public Function EvBroadcastedResetSoftwareKey() As String
            Return "evBroadcastedResetSoftware"
        End Function

        Public Function EvBroadcastedStartBatteryTestKey() As String
            Return "evBroadcastedStartBatteryTest"
        End Function

        Public Function EvBroadcastedStartLampTestKey() As String
            Return "evBroadcastedStartLampTest"
        End Function

        Public Function EvBroadcastedStopTestKey() As String
            Return "evBroadcastedStopTest"
        End Function

        Public Function EvCapacityTestKey() As String
            Return "evCapacityTest"
        End Function

        Public Function EvChargerKey() As String
            Return "evCharger"
        End Function

        Public Function EvChargingKey() As String
            Return "evCharging"
        End Function

        Public Function EvCommTimeoutKey() As String
            Return "evCommTimeout"
        End Function

        Public Function EvConflictDataKey() As String
            Return "evConflictData"
        End Function

        Public Function EvCorrectLuminKey() As String
            Return "evCorrectLumin"
        End Function

        Public Function EvDeactivatedKey() As String
            Return "evDeactivated"
        End Function

        Public Function EvDeleteRecordKey() As String
            Return "evDeleteRecord"
        End Function

        Public Function EvDisabledKey() As String
            Return "evDisabled"
        End Function

        Public Function EvDiscBatteryKey() As String
            Return "evDiscBattery"
        End Function

        Public Function EvDisconnectedKey() As String
            Return "evDisconnected"
        End Function

        Public Function EvDiscSciKey() As String
            Return "evDiscSci"
        End Function

        Public Function EvDoNotRespondKey() As String
            Return "evDoNotRespond"
        End Function

        Public Function EvEarthKey() As String
            Return "evEarth"
        End Function

        Public Function EvEmergencyKey() As String
            Return "evEmergency"
        End Function

        Public Function EventDetailsKey() As String
            Return "eventDetails"
        End Function

        Public Function EventsClearKey() As String
            Return "eventsClear"
        End Function

        Public Function EventsCounterKey() As String
            Return "eventsCounter"
        End Function

        Public Function EventsExportKey() As String
            Return "eventsExport"
        End Function

        Public Function EventsKey() As String
            Return "events"
        End Function

        Public Function EventsListKey() As String
            Return "eventsList"
        End Function

        Public Function EventsReportTitle() As String
            Return "Events"
        End Function

        Public Function EventsWidthColumn() As String
            Return "Col_EventDescription"
        End Function

        Public Function EvEppromKey() As String
            Return "evEpprom"
        End Function

        Public Function EveryDayKey() As String
            Return "everyDay"
        End Function

        Public Function EveryFridayKey() As String
            Return "everyFriday"
        End Function

        Public Function EveryMondayKey() As String
            Return "everyMonday"
        End Function

        Public Function EveryOtherDayKey() As String
            Return "everyOtherDay"
        End Function

        Public Function EverySaturdayKey() As String
            Return "everySaturday"
        End Function

        Public Function EverySundayKey() As String
            Return "everySunday"
        End Function

        Public Function EveryThursdayKey() As String
            Return "everyThursday"
        End Function

        Public Function EveryTuesdayKey() As String
            Return "everyTuesday"
        End Function

        Public Function EveryWednesdayKey() As String
            Return "everyWednesday"
        End Function

        Public Function EvEventsClearedKey() As String
            Return "evEventsCleared"
        End Function

        Public Function EvFireKey() As String
            Return "evFire"
        End Function

        Public Function EvForcedEmergencyResFaultKey() As String
            Return "evForcedEmergencyResFault"
        End Function

        Public Function EvForcedEmergencyResOKKey() As String
            Return "evForcedEmergencyResOK"
        End Function

        Public Function EvFunctionTestKey() As String
            Return "evFunctionTest"
        End Function

        Public Function EvGoodDataKey() As String
            Return "evGoodData"
        End Function

        Public Function EvHighEventsPercentageKey() As String
            Return "evHighEventsPercentage"
        End Function

        Public Function EvHighLoopVoltageKey() As String
            Return "evHighLoopVoltage"
        End Function

        Public Function EvIllegalSciKey() As String
            Return "evIllegalSci"
        End Function

        Public Function EvInactiveKey() As String
            Return "evInactive"
        End Function

        Public Function EvInhibitKey() As String
            Return "evInhibit"
        End Function

        Public Function EvInhibitModeDisKey() As String
            Return "evInhibitModeDis"
        End Function

        Public Function EvKeyboardKey() As String
            Return "evKeyboard"
        End Function

        Public Function EvLampFaultKey() As String
            Return "evLampFault"
        End Function

        Public Function EvLampTestPostponedKey() As String
            Return "evLampTestPostponed"
        End Function

        Public Function EvLampTestResFaultKey() As String
            Return "evLampTestResFault"
        End Function

        Public Function EvLampTestResOkKey() As String
            Return "evLampTestResOk"
        End Function

        Public Function EvLoopVccKey() As String
            Return "evLoopVcc"
        End Function

        Public Function EvLowRssiKey() As String
            Return "evLowRssi"
        End Function

        Public Function EvLuminComWithAdaptorKey() As String
            Return "evLuminComWithAdaptor"
        End Function

        Public Function EvLumsResetKey() As String
            Return "evLumsReset"
        End Function

        Public Function EvLumStatusResetKey() As String
            Return "evLumStatusReset"
        End Function

        Public Function EvNewFileCreatedKey() As String
            Return "evNewFileCreated"
        End Function

        Public Function EvNoAcFaultKey() As String
            Return "evNoAcFault"
        End Function

        Public Function EvNoCommunWithMasterKey() As String
            Return "evNoCommunWithMaster"
        End Function

        Public Function EvNoConnWithScreenKey() As String
            Return "evNoConnWithScreen"
        End Function

        Public Function EvNoCorrespZonesKey() As String
            Return "evNoCorrespZones"
        End Function

        Public Function EvNoFaultKey() As String
            Return "evNoFault"
        End Function

        Public Function EvNotConnectedKey() As String
            Return "evNotConnected"
        End Function

        Public Function EvNotConnUnitKey() As String
            Return "evNotConnUnit"
        End Function

        Public Function EvNotRegisteredKey() As String
            Return "evNotRegistered"
        End Function

        Public Function EvOffCmdDisableKey() As String
            Return "evOffCmdDisable"
        End Function

        Public Function EvOffCmdEnableKey() As String
            Return "evOffCmdEnable"
        End Function

        Public Function EvOpenCircuitKey() As String
            Return "evOpenCircuit"
        End Function

        Public Function EvOverchargeKey() As String
            Return "evOvercharge"
        End Function

        Public Function EvRamKey() As String
            Return "evRam"
        End Function

        Public Function EvRamOkKey() As String
            Return "evRamOk"
        End Function

        Public Function EvRemovedSensorKey() As String
            Return "evRemovedSensor"
        End Function

        Public Function EvResetByUserKey() As String
            Return "evResetByUser"
        End Function

        Public Function EvResetCodesKey() As String
            Return "evResetCodes"
        End Function

        Public Function EvResetFaultKey() As String
            Return "evResetFault"
        End Function

        Public Function EvResetKey() As String
            Return "evReset"
        End Function

        Public Function EvRtcWasSetKey() As String
            Return "evRtcWasSet"
        End Function

        Public Function EvSentACKKey() As String
            Return "evSentACK"
        End Function

        Public Function EvSentChannelIsBusyKey() As String
            Return "evSentChannelIsBusy"
        End Function

        Public Function EvSentDeviceResetKey() As String
            Return "evSentDeviceReset"
        End Function

        Public Function EvShortCircuitKey() As String
            Return "evShortCircuit"
        End Function

        Public Function EvStartKey() As String
            Return "evStart"
        End Function

        Public Function EvStopTestResFaultKey() As String
            Return "evStopTestResFault"
        End Function

        Public Function EvStopTestResOkKey() As String
            Return "evStopTestResOk"
        End Function

        Public Function EvSystemCutOffKey() As String
            Return "evSystemCutOff"
        End Function

        Public Function EvSystemStartedKey() As String
            Return "evSystemStarted"
        End Function

        Public Function EvSystemStoppedKey() As String
            Return "evSystemStopped"
        End Function

        Public Function EvTelephoneLineKey() As String
            Return "evTelephoneLine"
        End Function

        Public Function EvTimeDateNotSetKey() As String
            Return "evTimeDateNotSet"
        End Function

        Public Function EvUnderchargeKey() As String
            Return "evUndercharge"
        End Function

        Public Function EvVccKey() As String
            Return "evVcc"
        End Function

        Public Function EvWrongDataKey() As String
            Return "evWrongData"
        End Function

        Public Function EvWrongLuminKey() As String
            Return "evWrongLumin"
        End Function

        Public Function EvWrongPointTypeKey() As String
            Return "evWrongPointType"
        End Function

        Public Function ExistingKey() As String
            Return "existing"
        End Function

        Public Function exit_doorKey() As String
            Return "exit_door"
        End Function

        Public Function exit_sign_circle_45_blackWhite_cleanedKey() As String
            Return "exit_sign_circle_45_blackWhite_cleaned"
        End Function

        Public Function exit_sign_circle_45_blueKey() As String
            Return "exit_sign_circle_45_blue"
        End Function

        Public Function exit_sign_circle_45_NMKey() As String
            Return "exit_sign_circle_45_NM"
        End Function

        Public Function exit_sign_circle_45_redKey() As String
            Return "exit_sign_circle_45_red"
        End Function

        Public Function exit_sign_circle_45_yellowKey() As String
            Return "exit_sign_circle_45_yellow"
        End Function

        Public Function exit_sign_circle_45Key() As String
            Return "exit_sign_circle_45"
        End Function

        Public Function ExitFullscreen_29Key() As String
            Return "ExitFullscreen_29"
        End Function

        Public Function ExitMessage() As String
            Return "EXIT"
        End Function

        Public Function Export_30Key() As String
            Return "Export_30"
        End Function

        Public Function Export_38Key() As String
            Return "Export_38"
        End Function

        Public Function export_logs_48Key() As String
            Return "export_logs_48"
        End Function

        Public Function ExportButtonName() As String
            Return "btnExportFilesToUSB"
        End Function

        Public Function ExportButtonText() As String
            Return "Export"
        End Function

        Public Function ExportCompletedMessage() As String
            Return "Export completed."
        End Function

        Public Function ExportCompletedResult() As String
            Return "Completed"
        End Function

        Public Function ExportFailedResult() As String
            Return "Failed"
        End Function

        Public Function ExportFormName() As String
            Return "frmSelectLogfilesToExport"
        End Function

        Public Function ExportLogFilesUSBKey() As String
            Return "exportLogFilesUSB"
        End Function

        Public Function ExportNamingFileKey() As String
            Return "exportNamingFile"
        End Function

        Public Function ExportSuccessMessageFormat() As String
            Return "{0} {1}"
        End Function

        Public Function ExportToUSBKey() As String
            Return "exportToUSB"
        End Function

        Public Function Extender_Delete_48Key() As String
            Return "Extender_Delete_48"
        End Function

        Public Function Extender_Model_NameKey() As String
            Return "Extender_Model_Name"
        End Function

        Public Function ExtenderDelete_38Key() As String
            Return "ExtenderDelete_38"
        End Function

        Public Function ExtenderEdit_38Key() As String
            Return "ExtenderEdit_38"
        End Function

        Public Function ExtenderEdit_48Key() As String
            Return "ExtenderEdit_48"
        End Function

        Public Function ExtenderPointTypeKey() As String
            Return "extenderPointType"
        End Function

        Public Function Extenders_EvralorKey() As String
            Return "Extenders_Evralor"
        End Function

        Public Function ExtendersKey() As String
            Return "extenders"
        End Function

        Public Function F() As String
            Return "AppPersistentStatusFileExt"
        End Function

        Public Function FailedKey() As String
            Return "failed"
        End Function

        Public Function FailureKey() As String
            Return "failure"
        End Function

        Public Function fakos_smallKey() As String
            Return "fakos_small"
        End Function

        Public Function Fantasy_38Key() As String
            Return "Fantasy_38"
        End Function

        Public Function FaultKey() As String
            Return "fault"
        End Function

        Public Function FaultLuminairesCountLabel() As String
            Return "Luminaires with faults: "
        End Function

        Public Function FaultNotificationDebounceTitleKey() As String
            Return "faultNotificationDebounceTitle"
        End Function

        Public Function FaultsTitleKey() As String
            Return "faultsTitle"
        End Function

        Public Function FaultyLineFormat() As String
            Return "{0} {1}: {2}"
        End Function

        Public Function FileKey() As String
            Return "file"
        End Function

        Public Function FilenametagKey() As String
            Return "filenametag"
        End Function

        Public Function FileNotFoundMessage() As String
            Return "The file was not found."
        End Function

        Public Function FileNotFoundTitle() As String
            Return "File not found"
        End Function

        Public Function FileTitleKey() As String
            Return "fileTitle"
        End Function

        Public Function FinNetConfUpdateOfWlessDevicesKey() As String
            Return "finNetConfUpdateOfWlessDevices"
        End Function

        Public Function FirmwareDLcompleteKey() As String
            Return "firmwareDLcomplete"
        End Function

        Public Function FirmwareUpdFailKey() As String
            Return "firmwareUpdFail"
        End Function

        Public Function FirmwareUpdSuccessKey() As String
            Return "firmwareUpdSuccess"
        End Function

        Public Function Floor_Plan_Add_48Key() As String
            Return "Floor_Plan_Add_48"
        End Function

        Public Function Floor_Plan_Delete_48Key() As String
            Return "Floor_Plan_Delete_48"
        End Function

        Public Function FloorPlan_48_EditKey() As String
            Return "FloorPlan_48_Edit"
        End Function

        Public Function FloorPlan_48_ReorderKey() As String
            Return "FloorPlan_48_Reorder"
        End Function

        Public Function FloorPlan_48Key() As String
            Return "FloorPlan_48"
        End Function

        Public Function FloorPlanNameKey() As String
            Return "floorPlanName"
        End Function

        Public Function FloorPlansKey() As String
            Return "floorPlans"
        End Function

        Public Function FloorPlanTitleKey() As String
            Return "floorPlanTitle"
        End Function

        ' The one font family of the forms.
        Public Function FontName() As String
            Return "Microsoft Sans Serif"
        End Function

        Public Function ForcedEmergencyRunningKey() As String
            Return "forcedEmergencyRunning"
        End Function

        Public Function ForgotPassKey() As String
            Return "forgotPass"
        End Function

        Public Function FrmAddRecipientTitleKey() As String
            Return "frmAddRecipientTitle"
        End Function

        Public Function frmChangeAdminPass_Name() As String
            Return "frmChangeAdminPass"
        End Function

        Public Function frmCustomCmd_Name() As String
            Return "frmCustomCmd"
        End Function

        Public Function FrmSetIPTitleKey() As String
            Return "frmSetIPTitle"
        End Function

        Public Function FrmSetSenderMailTitleKey() As String
            Return "frmSetSenderMailTitle"
        End Function

        Public Function FromKey() As String
            Return "from"
        End Function

        Public Function FtSerialNumberKey() As String
            Return "ftSerialNumber"
        End Function

        Public Function FullScreen_29Key() As String
            Return "FullScreen_29"
        End Function

        Public Function FullScreenCheckBoxName() As String
            Return "cboxFullScreen"
        End Function

        Public Function FullScreenCheckBoxText() As String
            Return "Full screen"
        End Function

        Public Function FullscreenKey() As String
            Return "fullscreen"
        End Function

        Public Function FullyChargedKey() As String
            Return "fullyCharged"
        End Function

        Public Function FuncnotsettagKey() As String
            Return "funcnotsettag"
        End Function

        Public Function FunctesttagKey() As String
            Return "functesttag"
        End Function

        Public Function FunctionKey() As String
            Return "_function"
        End Function

        Public Function G() As String
            Return "AppSetupNameBeginning"
        End Function

        Public Function Gateway_Ethernet_smallKey() As String
            Return "Gateway_Ethernet_small"
        End Function

        Public Function Gateway_EthernetKey() As String
            Return "Gateway_Ethernet"
        End Function

        Public Function GatewayIpQuestion() As String
            Return "Gateway IP address"
        End Function

        Public Function GatewayKey() As String
            Return "gateway"
        End Function

        Public Function Gateways_EvralorKey() As String
            Return "Gateways_Evralor"
        End Function

        Public Function GatewaysAllKey() As String
            Return "gatewaysAll"
        End Function

        Public Function GatewaysCountLabel() As String
            Return "Gateways: "
        End Function

        Public Function GatewaysKey() As String
            Return "gateways"
        End Function

        Public Function GatewaysListKey() As String
            Return "gatewaysList"
        End Function

        Public Function GatewaysOfflineKey() As String
            Return "gatewaysOffline"
        End Function

        Public Function GatewaysReportTitle() As String
            Return "Gateways"
        End Function

        Public Function GatewaysStatusTitleKey() As String
            Return "gatewaysStatusTitle"
        End Function

        Public Function GatewayStatusDetail() As String
            Return "03"
        End Function

        Public Function GatewayStatusMessageType() As String
            Return "GS:"
        End Function

        Public Function GatewaysWidthColumn1() As String
            Return "Col_GatewayName"
        End Function

        Public Function GatewaysWidthColumn2() As String
            Return "Col_GatewayIPSerial"
        End Function

        Public Function GatewaysWidthColumn3() As String
            Return "Col_GatewayModel"
        End Function

        Public Function GatewaysWithFaultsKey() As String
            Return "gatewaysWithFaults"
        End Function

        Public Function GeneralKey() As String
            Return "general"
        End Function

        Public Function geography_40Key() As String
            Return "geography_40"
        End Function

        Public Function Globe_Bulb_48Key() As String
            Return "Globe_Bulb_48"
        End Function

        Public Function GoBack_24Key() As String
            Return "GoBack_24"
        End Function

        Public Function GR_316_A_smallKey() As String
            Return "GR_316_A_small"
        End Function

        Public Function GR_939Key() As String
            Return "GR_939"
        End Function

        Public Function Great_Britain_38Key() As String
            Return "Great_Britain_38"
        End Function

        Public Function Greece_38Key() As String
            Return "Greece_38"
        End Function

        Public Function Greece_48Key() As String
            Return "Greece_48"
        End Function

        Public Function Greece_iconKey() As String
            Return "Greece_icon"
        End Function

        Public Function GreekLanguageName() As String
            Return "el"
        End Function

        Public Function green_circleKey() As String
            Return "green_circle"
        End Function

        Public Function GRL_37_smallKey() As String
            Return "GRL_37_small"
        End Function

        Public Function H() As String
            Return "EmailNotificationSubject"
        End Function

        Public Function HandWithPen_48Key() As String
            Return "HandWithPen_48"
        End Function

        Public Function HeightKey() As String
            Return "height"
        End Function

        Public Function HexFormatValue() As String
            Return "X8"
        End Function

        Public Function HexIdFormat() As String
            Return "X8"
        End Function

        Public Function HighEventsCheckBoxName() As String
            Return "chkManufSettingsHighEventsPercentAsFault"
        End Function

        Public Function HighEventsCheckBoxText() As String
            Return "Report a high events-to-status ratio as a fault"
        End Function

        Public Function Home_48Key() As String
            Return "Home_48"
        End Function

        Public Function HomeKey() As String
            Return "home"
        End Function

        Public Function honeyWireless_logoKey() As String
            Return "honeyWireless_logo"
        End Function

        Public Function HopCounterKey() As String
            Return "hopCounter"
        End Function

        Public Function hotspot_pulseNew_down_opacity25Key() As String
            Return "hotspot_pulseNew_down_opacity25"
        End Function

        Public Function hotspot_pulseNewKey() As String
            Return "hotspot_pulseNew"
        End Function

        Public Function HowManyEmergencyDebounceKey() As String
            Return "howManyEmergencyDebounce"
        End Function

        Public Function HowManyTestDebounceKey() As String
            Return "howManyTestDebounce"
        End Function

        Public Function HowToConfigEmailKey() As String
            Return "howToConfigEmail"
        End Function

        Public Function HowToMailServerHostAndPortKey() As String
            Return "howToMailServerHostAndPort"
        End Function

        Public Function I() As String
            Return "IP_Eth_Gateway_Model_Name"
        End Function

        Public Function icon_no_image_smallKey() As String
            Return "icon_no_image_small"
        End Function

        Public Function Import_30Key() As String
            Return "Import_30"
        End Function

        Public Function Import_38Key() As String
            Return "Import_38"
        End Function

        Public Function ImportNamingFileKey() As String
            Return "importNamingFile"
        End Function

        Public Function indexKey() As String
            Return "index"
        End Function

        Public Function InEmergencyKey() As String
            Return "inEmergency"
        End Function

        Public Function InemergencytagKey() As String
            Return "inemergencytag"
        End Function

        Public Function InformationKey() As String
            Return "information"
        End Function

        Public Function InformationTitleKey() As String
            Return "informationTitle"
        End Function

        Public Function InhibitcommandtagKey() As String
            Return "inhibitcommandtag"
        End Function

        Public Function InhibitLabelName() As String
            Return "ovlAllCommandsInihibitLuminairy2"
        End Function

        Public Function InhibitValueName() As String
            Return "Inhibit luminaires"
        End Function

        Public Function InhibitValueText() As String
            Return ""
        End Function

        Public Function InnerTab1Name() As String
            Return "tabSettingsInner1"
        End Function

        Public Function InnerTab2Name() As String
            Return "tabSettingsInner2"
        End Function

        Public Function InnerTabControlName() As String
            Return "tbcManufSettingsInner"
        End Function

        Public Function input_circle_smallKey() As String
            Return "input_circle_small"
        End Function

        Public Function InsertGatewayKey() As String
            Return "insertGateway"
        End Function

        Public Function InsertNewFloorPlanTitleKey() As String
            Return "insertNewFloorPlanTitle"
        End Function

        Public Function InsertpointDurationKey() As String
            Return "insertpointDuration"
        End Function

        Public Function InsertPointExtenderKey() As String
            Return "insertPointExtender"
        End Function

        Public Function InsertPointKey() As String
            Return "insertPoint"
        End Function

        Public Function InsertPointLuminaireKey() As String
            Return "insertPointLuminaire"
        End Function

        Public Function InsertPointWirelessIOKey() As String
            Return "InsertPointWirelessIO"
        End Function

        Public Function Inspection_48Key() As String
            Return "Inspection_48"
        End Function

        Public Function InstalledKey() As String
            Return "installed"
        End Function

        Public Function InstWizardFinalReportFailedKey() As String
            Return "InstWizardFinalReportFailed"
        End Function

        Public Function InstWizardFinalReportSuccessKey() As String
            Return "InstWizardFinalReportSuccess"
        End Function

        Public Function InTestKey() As String
            Return "inTest"
        End Function

        Public Function IP_Wlan_Gateway_Model_NameKey() As String
            Return "IP_Wlan_Gateway_Model_Name"
        End Function

        Public Function IpAddressKey() As String
            Return "ipAddress"
        End Function

        Public Function IpOrSerialKey() As String
            Return "ipOrSerial"
        End Function

        Public Function iS_NULL() As String
            Return ""
        End Function

        Public Function ItemSeparator() As String
            Return " - "
        End Function

        Public Function IxneriaIsOnEvralorTabletKey() As String
            Return "ixneriaIsOnEvralorTablet"
        End Function

        Public Function IxneriaIsOnPcKey() As String
            Return "ixneriaIsOnPc"
        End Function

        Public Function J() As String
            Return "UpdaterAppName"
        End Function

        Public Function JN() As String
            Return "System"
        End Function

        Public Function JO() As String
            Return ""
        End Function

        ' Addresses are read back as 8 hex digits.
        Public Function JP() As String
            Return "X8"
        End Function

        ' SendCommand's Optional TimeToSend default.
        Public Function Jq() As String
            Return "0"
        End Function

        Public Function jR() As String
            Return "LUM03"
        End Function

        ' Two hex digits a byte.
        Public Function Js() As String
            Return "X2"
        End Function

        Public Function jT() As String
            Return "LUM07"
        End Function

        Public Function jU() As String
            Return "LUM09"
        End Function

        Public Function jV() As String
            Return "LUM11"
        End Function

        Public Function KeyAccessPointsTitle() As String
            Return "accessPointsTitle"
        End Function

        Public Function KeyActiveNetIfs() As String
            Return "activeNetIfs"
        End Function

        Public Function KeyAdd() As String
            Return "add"
        End Function

        Public Function KeyAddDevice() As String
            Return "addDevice"
        End Function

        Public Function KeyAddGateway() As String
            Return "addGateway"
        End Function

        Public Function KeyAddLuminaire() As String
            Return "addLuminaire"
        End Function

        Public Function KeyAddNewFloorPlan() As String
            Return "addNewFloorPlan"
        End Function

        Public Function KeyAddNewNetwork() As String
            Return "addNewNetwork"
        End Function

        Public Function KeyAddPoint() As String
            Return "addPoint"
        End Function

        Public Function KeyAddress() As String
            Return "address"
        End Function

        Public Function KeyAddrnotavailable() As String
            Return "addrnotavailable"
        End Function

        Public Function KeyAddrnotset() As String
            Return "addrnotset"
        End Function

        Public Function KeyAddrnotset2() As String
            Return "addrnotset2"
        End Function

        Public Function KeyAddSelected() As String
            Return "addSelected"
        End Function

        Public Function KeyAdministrator() As String
            Return "administrator"
        End Function

        Public Function KeyAdminLogin() As String
            Return "adminLogin"
        End Function

        Public Function KeyAdminLogout() As String
            Return "adminLogout"
        End Function

        Public Function KeyAllFaultsList() As String
            Return "allFaultsList"
        End Function

        Public Function KeyAllFaultsListTitle() As String
            Return "allFaultsListTitle"
        End Function

        Public Function KeyAlternateScreens() As String
            Return "alternateScreens"
        End Function

        ' Swedish designer property [And] (missing from resource_keys.tsv).
        Public Function KeyAnd() As String
            Return "AndText"
        End Function

        Public Function KeyApplyChanges() As String
            Return "applyChanges"
        End Function

        Public Function KeyAreyousureUpdateFirmware() As String
            Return "areyousureUpdateFirmware"
        End Function

        Public Function KeyAssigned() As String
            Return "assigned"
        End Function

        Public Function KeyAttag() As String
            Return "attag"
        End Function

        Public Function KeyAutoDetection() As String
            Return "autoDetection"
        End Function

        Public Function KeyAutoDetectionListTitle() As String
            Return "autoDetectionListTitle"
        End Function

        Public Function KeyAutoDetectionTitle() As String
            Return "autoDetectionTitle"
        End Function

        Public Function KeyAvailable() As String
            Return "available"
        End Function

        Public Function KeyAvailableLuminaires() As String
            Return "availableLuminaires"
        End Function

        Public Function KeyAvailableSpace() As String
            Return "availableSpace"
        End Function

        Public Function KeyBack() As String
            Return "back"
        End Function

        Public Function KeyBackground() As String
            Return "background"
        End Function

        Public Function KeyBatteryCapacityFault() As String
            Return "batteryCapacityFault"
        End Function

        Public Function KeyBatteryCharging() As String
            Return "batteryCharging"
        End Function

        Public Function KeyBatteryCutOff() As String
            Return "batteryCutOff"
        End Function

        Public Function KeyBatteryFault() As String
            Return "batteryFault"
        End Function

        Public Function KeyBatteryTest() As String
            Return "batteryTest"
        End Function

        Public Function KeyBatteryTestRunning() As String
            Return "batteryTestRunning"
        End Function

        Public Function KeyBatteryVoltage() As String
            Return "batteryVoltage"
        End Function

        Public Function KeyBroadcastCmd() As String
            Return "broadcastCmd"
        End Function

        Public Function KeyBtnaddclosetag() As String
            Return "btnaddclosetag"
        End Function

        Public Function KeyBtnaddnexttag() As String
            Return "btnaddnexttag"
        End Function

        Public Function KeyBtnCancel() As String
            Return "btnCancel"
        End Function

        Public Function KeyBtncanceltag() As String
            Return "btncanceltag"
        End Function

        Public Function KeyBtncontinue() As String
            Return "btncontinue"
        End Function

        Public Function KeyBtnResetDefaults() As String
            Return "BtnResetDefaults"
        End Function

        Public Function KeyBtnset() As String
            Return "btnset"
        End Function

        Public Function KeyBuzzerBeep() As String
            Return "buzzerBeep"
        End Function

        Public Function KeyBuzzerTest() As String
            Return "buzzerTest"
        End Function

        Public Function KeyCancel() As String
            Return "cancel"
        End Function

        Public Function KeyCapacityTest1DisabledTag() As String
            Return "capacityTest1DisabledTag"
        End Function

        Public Function KeyCapacityTest1EnabledTag() As String
            Return "capacityTest1EnabledTag"
        End Function

        Public Function KeyCapacityTest2DisabledTag() As String
            Return "capacityTest2DisabledTag"
        End Function

        Public Function KeyCapacityTest2EnabledTag() As String
            Return "capacityTest2EnabledTag"
        End Function

        Public Function KeyCatAlarm() As String
            Return "catAlarm"
        End Function

        Public Function KeyCategory() As String
            Return "category"
        End Function

        Public Function KeyCatEmergency() As String
            Return "catEmergency"
        End Function

        Public Function KeyCatFault() As String
            Return "catFault"
        End Function

        Public Function KeyCatFire() As String
            Return "catFire"
        End Function

        Public Function KeyCatGeneral() As String
            Return "catGeneral"
        End Function

        Public Function KeyCatInfo() As String
            Return "catInfo"
        End Function

        Public Function KeyCatNo() As String
            Return "catNo"
        End Function

        Public Function KeyCatNormal() As String
            Return "catNormal"
        End Function

        Public Function KeyCatTest() As String
            Return "catTest"
        End Function

        Public Function KeyCatWarning() As String
            Return "catWarning"
        End Function

        Public Function KeyCautionBubbleAddNewAddress() As String
            Return "CautionBubbleAddNewAddress"
        End Function

        Public Function KeyCautionBubbleAddNewIP() As String
            Return "CautionBubbleAddNewIP"
        End Function

        Public Function KeyCautionBubbleAddNewName() As String
            Return "CautionBubbleAddNewName"
        End Function

        Public Function KeyCautionBubbleAddNewSerial() As String
            Return "CautionBubbleAddNewSerial"
        End Function

        Public Function KeyCboxselectadr() As String
            Return "cboxselectadr"
        End Function

        Public Function KeyCboxselectGateway() As String
            Return "cboxselectGateway"
        End Function

        Public Function KeyCboxselectlum() As String
            Return "cboxselectlum"
        End Function

        Public Function KeyCboxselectzone() As String
            Return "cboxselectzone"
        End Function

        Public Function KeyChangeAdminPass() As String
            Return "changeAdminPass"
        End Function

        Public Function KeyChangeAdminPassTitle() As String
            Return "changeAdminPassTitle"
        End Function

        Public Function KeyChangepass() As String
            Return "changepass"
        End Function

        Public Function KeyChangePlansOrder() As String
            Return "changePlansOrder"
        End Function

        Public Function KeyChargeCurrent() As String
            Return "chargeCurrent"
        End Function

        Public Function KeyChargerFault() As String
            Return "chargerFault"
        End Function

        Public Function KeyCheckForUpdate() As String
            Return "checkForUpdate"
        End Function

        Public Function KeyCmdCloseLamp() As String
            Return "cmdCloseLamp"
        End Function

        Public Function KeyCmdDimmingLevel0() As String
            Return "cmdDimmingLevel0"
        End Function

        Public Function KeyCmdDimmingLevel100() As String
            Return "cmdDimmingLevel100"
        End Function

        Public Function KeyCmdDimmingLevel20() As String
            Return "cmdDimmingLevel20"
        End Function

        Public Function KeyCmdDimmingLevel40() As String
            Return "cmdDimmingLevel40"
        End Function

        Public Function KeyCmdDimmingLevel60() As String
            Return "cmdDimmingLevel60"
        End Function

        Public Function KeyCmdDimmingLevel80() As String
            Return "cmdDimmingLevel80"
        End Function

        Public Function KeyCmdInhibitLuminaire() As String
            Return "cmdInhibitLuminaire"
        End Function

        Public Function KeyCmdLuminaireIdentification() As String
            Return "cmdLuminaireIdentification"
        End Function

        Public Function KeyCmdRequestStatus() As String
            Return "cmdRequestStatus"
        End Function

        Public Function KeyCmdResetFaults() As String
            Return "cmdResetFaults"
        End Function

        Public Function KeyCmdResetSoftware() As String
            Return "cmdResetSoftware"
        End Function

        Public Function KeyCmdSetTimeToSend() As String
            Return "cmdSetTimeToSend"
        End Function

        Public Function KeyCmdStartBatteryTest() As String
            Return "cmdStartBatteryTest"
        End Function

        Public Function KeyCmdStartLampTest() As String
            Return "cmdStartLampTest"
        End Function

        Public Function KeyCmdStopTest() As String
            Return "cmdStopTest"
        End Function

        Public Function KeyCommonActionsTitle() As String
            Return "commonActionsTitle"
        End Function

        Public Function KeyCommunicationsLogging() As String
            Return "communicationsLogging"
        End Function

        Public Function KeyConfFilesToExportTitle() As String
            Return "ConfFilesToExportTitle"
        End Function

        Public Function KeyConfigureIpGateway() As String
            Return "configureIpGateway"
        End Function

        Public Function KeyConnect() As String
            Return "connect"
        End Function

        Public Function KeyConnectionLost() As String
            Return "connectionLost"
        End Function

        Public Function KeyConnectionOk() As String
            Return "connectionOk"
        End Function

        Public Function KeyConnectionType() As String
            Return "connectionType"
        End Function

        Public Function KeyConnType() As String
            Return "connType"
        End Function

        Public Function KeyCurrentPass() As String
            Return "currentPass"
        End Function

        Public Function KeyCurrentRFchannel() As String
            Return "currentRFchannel"
        End Function

        Public Function KeyCurrentSID() As String
            Return "currentSID"
        End Function

        Public Function KeyCustom() As String
            Return "custom"
        End Function

        Public Function KeyCustomSettings() As String
            Return "customSettings"
        End Function

        Public Function KeyDatetag() As String
            Return "datetag"
        End Function

        Public Function KeyDateTimeSettings() As String
            Return "dateTimeSettings"
        End Function

        Public Function KeyDefaultExtenderName() As String
            Return "defaultExtenderName"
        End Function

        Public Function KeyDefaultLuminName() As String
            Return "defaultLuminName"
        End Function

        Public Function KeyDefaultTesterName() As String
            Return "defaultTesterName"
        End Function

        Public Function KeyDefaultValues() As String
            Return "defaultValues"
        End Function

        Public Function KeyDefaultWirelessIOName() As String
            Return "defaultWirelessIOName"
        End Function

        Public Function KeyDelete() As String
            Return "delete"
        End Function

        Public Function KeyDeleteDevice() As String
            Return "deleteDevice"
        End Function

        Public Function KeyDeleteFloorPlan() As String
            Return "deleteFloorPlan"
        End Function

        Public Function KeyDeleteGateway() As String
            Return "deleteGateway"
        End Function

        Public Function KeyDescription() As String
            Return "description"
        End Function

        Public Function KeyDeviceID() As String
            Return "deviceID"
        End Function

        Public Function KeyDevicesFound() As String
            Return "devicesFound"
        End Function

        Public Function KeyDimmingLevel() As String
            Return "dimmingLevel"
        End Function

        Public Function KeyDisabledtag() As String
            Return "disabledtag"
        End Function

        Public Function KeyDisconnect() As String
            Return "disconnect"
        End Function

        Public Function KeyDuration() As String
            Return "duration"
        End Function

        Public Function KeyEdit() As String
            Return "edit"
        End Function

        Public Function KeyEditDevice() As String
            Return "editDevice"
        End Function

        Public Function KeyEditExtenderX() As String
            Return "editExtenderX"
        End Function

        Public Function KeyEditFloorPlan() As String
            Return "editFloorPlan"
        End Function

        Public Function KeyEditGateway() As String
            Return "editGateway"
        End Function

        Public Function KeyEditGatewayTitle() As String
            Return "editGatewayTitle"
        End Function

        Public Function KeyEditLuminaireX() As String
            Return "editLuminaireX"
        End Function

        Public Function KeyEditWirelessIOX() As String
            Return "editWirelessIOX"
        End Function

        Public Function KeyEmailNotificationsInfo() As String
            Return "emailNotificationsInfo"
        End Function

        Public Function KeyEnabled() As String
            Return "enabled"
        End Function

        Public Function KeyEvActivated() As String
            Return "evActivated"
        End Function

        Public Function KeyEvActive() As String
            Return "evActive"
        End Function

        Public Function KeyEvAdminLoggedIn() As String
            Return "evAdminLoggedIn"
        End Function

        Public Function KeyEvAdminLoggedOut() As String
            Return "evAdminLoggedOut"
        End Function

        Public Function KeyEvAnnualServDone() As String
            Return "evAnnualServDone"
        End Function

        Public Function KeyEvAnnualService() As String
            Return "evAnnualService"
        End Function

        Public Function KeyEvAtLeastOneInEmergency() As String
            Return "evAtLeastOneInEmergency"
        End Function

        Public Function KeyEvAtLeastOneInTest() As String
            Return "evAtLeastOneInTest"
        End Function

        Public Function KeyEvAuxRelay() As String
            Return "evAuxRelay"
        End Function

        Public Function KeyEvBatCapacity() As String
            Return "evBatCapacity"
        End Function

        Public Function KeyEvBattery() As String
            Return "evBattery"
        End Function

        Public Function KeyEvBatteryBatResist() As String
            Return "evBatteryBatResist"
        End Function

        Public Function KeyEvBatteryCutOff() As String
            Return "evBatteryCutOff"
        End Function

        Public Function KeyEvBatteryTestResultFault() As String
            Return "evBatteryTestResultFault"
        End Function

        Public Function KeyEvBatteryTestResultOk() As String
            Return "evBatteryTestResultOk"
        End Function

        Public Function KeyEvBroadcastedCloseLamp() As String
            Return "evBroadcastedCloseLamp"
        End Function

        Public Function KeyEvBroadcastedCmd() As String
            Return "evBroadcastedCmd"
        End Function

        Public Function KeyEvBroadcastedDaliStartIdentification() As String
            Return "evBroadcastedDaliStartIdentification"
        End Function

        Public Function KeyEvBroadcastedDimmLevel0() As String
            Return "evBroadcastedDimmLevel0"
        End Function

        Public Function KeyEvBroadcastedDimmLevel100() As String
            Return "evBroadcastedDimmLevel100"
        End Function

        Public Function KeyEvBroadcastedDimmLevel20() As String
            Return "evBroadcastedDimmLevel20"
        End Function

        Public Function KeyEvBroadcastedDimmLevel40() As String
            Return "evBroadcastedDimmLevel40"
        End Function

        Public Function KeyEvBroadcastedDimmLevel60() As String
            Return "evBroadcastedDimmLevel60"
        End Function

        Public Function KeyEvBroadcastedDimmLevel80() As String
            Return "evBroadcastedDimmLevel80"
        End Function

        Public Function KeyEvBroadcastedForcedEmergency() As String
            Return "evBroadcastedForcedEmergency"
        End Function

        Public Function KeyEvBroadcastedInhibitLuminaire() As String
            Return "evBroadcastedInhibitLuminaire"
        End Function

        Public Function KeyEvBroadcastedReqStatus() As String
            Return "evBroadcastedReqStatus"
        End Function

        Public Function KeyEvBroadcastedResetFaults() As String
            Return "evBroadcastedResetFaults"
        End Function

        Public Function KeyEvBroadcastedResetSoftware() As String
            Return "evBroadcastedResetSoftware"
        End Function

        Public Function KeyEvBroadcastedStartBatteryTest() As String
            Return "evBroadcastedStartBatteryTest"
        End Function

        Public Function KeyEvBroadcastedStartLampTest() As String
            Return "evBroadcastedStartLampTest"
        End Function

        Public Function KeyEvBroadcastedStopTest() As String
            Return "evBroadcastedStopTest"
        End Function

        Public Function KeyEvCapacityTest() As String
            Return "evCapacityTest"
        End Function

        Public Function KeyEvCharger() As String
            Return "evCharger"
        End Function

        Public Function KeyEvCharging() As String
            Return "evCharging"
        End Function

        Public Function KeyEvCommTimeout() As String
            Return "evCommTimeout"
        End Function

        Public Function KeyEvConflictData() As String
            Return "evConflictData"
        End Function

        Public Function KeyEvCorrectLumin() As String
            Return "evCorrectLumin"
        End Function

        Public Function KeyEvDeactivated() As String
            Return "evDeactivated"
        End Function

        Public Function KeyEvDeleteRecord() As String
            Return "evDeleteRecord"
        End Function

        Public Function KeyEvDisabled() As String
            Return "evDisabled"
        End Function

        Public Function KeyEvDiscBattery() As String
            Return "evDiscBattery"
        End Function

        Public Function KeyEvDisconnected() As String
            Return "evDisconnected"
        End Function

        Public Function KeyEvDiscSci() As String
            Return "evDiscSci"
        End Function

        Public Function KeyEvDoNotRespond() As String
            Return "evDoNotRespond"
        End Function

        Public Function KeyEvEarth() As String
            Return "evEarth"
        End Function

        Public Function KeyEvEmergency() As String
            Return "evEmergency"
        End Function

        Public Function KeyEventDetails() As String
            Return "eventDetails"
        End Function

        Public Function KeyEvents() As String
            Return "events"
        End Function

        Public Function KeyEventsClear() As String
            Return "eventsClear"
        End Function

        Public Function KeyEventsCounter() As String
            Return "eventsCounter"
        End Function

        Public Function KeyEventsExport() As String
            Return "eventsExport"
        End Function

        Public Function KeyEventsList() As String
            Return "eventsList"
        End Function

        Public Function KeyEvEpprom() As String
            Return "evEpprom"
        End Function

        Public Function KeyEveryDay() As String
            Return "everyDay"
        End Function

        Public Function KeyEveryFriday() As String
            Return "everyFriday"
        End Function

        Public Function KeyEveryMonday() As String
            Return "everyMonday"
        End Function

        Public Function KeyEveryOtherDay() As String
            Return "everyOtherDay"
        End Function

        Public Function KeyEverySaturday() As String
            Return "everySaturday"
        End Function

        Public Function KeyEverySunday() As String
            Return "everySunday"
        End Function

        Public Function KeyEveryThursday() As String
            Return "everyThursday"
        End Function

        Public Function KeyEveryTuesday() As String
            Return "everyTuesday"
        End Function

        Public Function KeyEveryWednesday() As String
            Return "everyWednesday"
        End Function

        Public Function KeyEvEventsCleared() As String
            Return "evEventsCleared"
        End Function

        Public Function KeyEvFire() As String
            Return "evFire"
        End Function

        Public Function KeyEvForcedEmergencyResFault() As String
            Return "evForcedEmergencyResFault"
        End Function

        Public Function KeyEvForcedEmergencyResOK() As String
            Return "evForcedEmergencyResOK"
        End Function

        Public Function KeyEvFunctionTest() As String
            Return "evFunctionTest"
        End Function

        Public Function KeyEvGoodData() As String
            Return "evGoodData"
        End Function

        Public Function KeyEvHighEventsPercentage() As String
            Return "evHighEventsPercentage"
        End Function

        Public Function KeyEvHighLoopVoltage() As String
            Return "evHighLoopVoltage"
        End Function

        Public Function KeyEvIllegalSci() As String
            Return "evIllegalSci"
        End Function

        Public Function KeyEvInactive() As String
            Return "evInactive"
        End Function

        Public Function KeyEvInhibit() As String
            Return "evInhibit"
        End Function

        Public Function KeyEvInhibitModeDis() As String
            Return "evInhibitModeDis"
        End Function

        Public Function KeyEvKeyboard() As String
            Return "evKeyboard"
        End Function

        Public Function KeyEvLampFault() As String
            Return "evLampFault"
        End Function

        Public Function KeyEvLampTestPostponed() As String
            Return "evLampTestPostponed"
        End Function

        Public Function KeyEvLampTestResFault() As String
            Return "evLampTestResFault"
        End Function

        Public Function KeyEvLampTestResOk() As String
            Return "evLampTestResOk"
        End Function

        Public Function KeyEvLoopVcc() As String
            Return "evLoopVcc"
        End Function

        Public Function KeyEvLowRssi() As String
            Return "evLowRssi"
        End Function

        Public Function KeyEvLuminComWithAdaptor() As String
            Return "evLuminComWithAdaptor"
        End Function

        Public Function KeyEvLumStatusReset() As String
            Return "evLumStatusReset"
        End Function

        Public Function KeyEvNewFileCreated() As String
            Return "evNewFileCreated"
        End Function

        Public Function KeyEvNoAcFault() As String
            Return "evNoAcFault"
        End Function

        Public Function KeyEvNoCommunWithMaster() As String
            Return "evNoCommunWithMaster"
        End Function

        Public Function KeyEvNoConnWithScreen() As String
            Return "evNoConnWithScreen"
        End Function

        Public Function KeyEvNoCorrespZones() As String
            Return "evNoCorrespZones"
        End Function

        Public Function KeyEvNoFault() As String
            Return "evNoFault"
        End Function

        Public Function KeyEvNotConnected() As String
            Return "evNotConnected"
        End Function

        Public Function KeyEvNotConnUnit() As String
            Return "evNotConnUnit"
        End Function

        Public Function KeyEvNotRegistered() As String
            Return "evNotRegistered"
        End Function

        Public Function KeyEvOffCmdDisable() As String
            Return "evOffCmdDisable"
        End Function

        Public Function KeyEvOffCmdEnable() As String
            Return "evOffCmdEnable"
        End Function

        Public Function KeyEvOpenCircuit() As String
            Return "evOpenCircuit"
        End Function

        Public Function KeyEvOvercharge() As String
            Return "evOvercharge"
        End Function

        Public Function KeyEvRam() As String
            Return "evRam"
        End Function

        Public Function KeyEvRamOk() As String
            Return "evRamOk"
        End Function

        Public Function KeyEvRemovedSensor() As String
            Return "evRemovedSensor"
        End Function

        Public Function KeyEvReset() As String
            Return "evReset"
        End Function

        Public Function KeyEvResetByUser() As String
            Return "evResetByUser"
        End Function

        Public Function KeyEvResetCodes() As String
            Return "evResetCodes"
        End Function

        Public Function KeyEvResetFault() As String
            Return "evResetFault"
        End Function

        Public Function KeyEvRtcWasSet() As String
            Return "evRtcWasSet"
        End Function

        Public Function KeyEvSentACK() As String
            Return "evSentACK"
        End Function

        Public Function KeyEvSentChannelIsBusy() As String
            Return "evSentChannelIsBusy"
        End Function

        Public Function KeyEvSentDeviceReset() As String
            Return "evSentDeviceReset"
        End Function

        Public Function KeyEvShortCircuit() As String
            Return "evShortCircuit"
        End Function

        Public Function KeyEvStart() As String
            Return "evStart"
        End Function

        Public Function KeyEvStopTestResFault() As String
            Return "evStopTestResFault"
        End Function

        Public Function KeyEvStopTestResOk() As String
            Return "evStopTestResOk"
        End Function

        Public Function KeyEvSystemCutOff() As String
            Return "evSystemCutOff"
        End Function

        Public Function KeyEvSystemStarted() As String
            Return "evSystemStarted"
        End Function

        Public Function KeyEvSystemStopped() As String
            Return "evSystemStopped"
        End Function

        Public Function KeyEvTelephoneLine() As String
            Return "evTelephoneLine"
        End Function

        Public Function KeyEvTimeDateNotSet() As String
            Return "evTimeDateNotSet"
        End Function

        Public Function KeyEvUndercharge() As String
            Return "evUndercharge"
        End Function

        Public Function KeyEvVcc() As String
            Return "evVcc"
        End Function

        Public Function KeyEvWrongData() As String
            Return "evWrongData"
        End Function

        Public Function KeyEvWrongLumin() As String
            Return "evWrongLumin"
        End Function

        Public Function KeyEvWrongPointType() As String
            Return "evWrongPointType"
        End Function

        Public Function KeyExisting() As String
            Return "existing"
        End Function

        Public Function KeyExportLogFilesUSB() As String
            Return "exportLogFilesUSB"
        End Function

        Public Function KeyExportNamingFile() As String
            Return "exportNamingFile"
        End Function

        Public Function KeyExportToUSB() As String
            Return "exportToUSB"
        End Function

        Public Function KeyExtenderPointType() As String
            Return "extenderPointType"
        End Function

        Public Function KeyExtenders() As String
            Return "extenders"
        End Function

        Public Function KeyFailed() As String
            Return "failed"
        End Function

        Public Function KeyFailure() As String
            Return "failure"
        End Function

        Public Function KeyFault() As String
            Return "fault"
        End Function

        Public Function KeyFaultNotificationDebounceTitle() As String
            Return "faultNotificationDebounceTitle"
        End Function

        Public Function KeyFaultsTitle() As String
            Return "faultsTitle"
        End Function

        Public Function KeyFile() As String
            Return "file"
        End Function

        Public Function KeyFilenametag() As String
            Return "filenametag"
        End Function

        Public Function KeyFileTitle() As String
            Return "fileTitle"
        End Function

        Public Function KeyFinNetConfUpdateOfWlessDevices() As String
            Return "finNetConfUpdateOfWlessDevices"
        End Function

        Public Function KeyFirmwareDLcomplete() As String
            Return "firmwareDLcomplete"
        End Function

        Public Function KeyFirmwareUpdFail() As String
            Return "firmwareUpdFail"
        End Function

        Public Function KeyFirmwareUpdSuccess() As String
            Return "firmwareUpdSuccess"
        End Function

        Public Function KeyFloorPlanName() As String
            Return "floorPlanName"
        End Function

        Public Function KeyFloorPlans() As String
            Return "floorPlans"
        End Function

        Public Function KeyFloorPlanTitle() As String
            Return "floorPlanTitle"
        End Function

        Public Function KeyForcedEmergencyRunning() As String
            Return "forcedEmergencyRunning"
        End Function

        Public Function KeyForgotPass() As String
            Return "forgotPass"
        End Function

        Public Function KeyFrmAddRecipientTitle() As String
            Return "frmAddRecipientTitle"
        End Function

        Public Function KeyFrmSetIPTitle() As String
            Return "frmSetIPTitle"
        End Function

        Public Function KeyFrmSetSenderMailTitle() As String
            Return "frmSetSenderMailTitle"
        End Function

        Public Function KeyFrom() As String
            Return "from"
        End Function

        Public Function KeyFtSerialNumber() As String
            Return "ftSerialNumber"
        End Function

        Public Function KeyFullscreen() As String
            Return "fullscreen"
        End Function

        Public Function KeyFullyCharged() As String
            Return "fullyCharged"
        End Function

        Public Function KeyFuncnotsettag() As String
            Return "funcnotsettag"
        End Function

        Public Function KeyFunctesttag() As String
            Return "functesttag"
        End Function

        Public Function KeyFunction() As String
            Return "_function"
        End Function

        Public Function KeyGateway() As String
            Return "gateway"
        End Function

        Public Function KeyGateways() As String
            Return "gateways"
        End Function

        Public Function KeyGatewaysAll() As String
            Return "gatewaysAll"
        End Function

        Public Function KeyGatewaysList() As String
            Return "gatewaysList"
        End Function

        Public Function KeyGatewaysOffline() As String
            Return "gatewaysOffline"
        End Function

        Public Function KeyGatewaysStatusTitle() As String
            Return "gatewaysStatusTitle"
        End Function

        Public Function KeyGatewaysWithFaults() As String
            Return "gatewaysWithFaults"
        End Function

        Public Function KeyGeneral() As String
            Return "general"
        End Function

        Public Function KeyHeight() As String
            Return "height"
        End Function

        Public Function KeyHome() As String
            Return "home"
        End Function

        Public Function KeyHopCounter() As String
            Return "hopCounter"
        End Function

        Public Function KeyHowManyEmergencyDebounce() As String
            Return "howManyEmergencyDebounce"
        End Function

        Public Function KeyHowManyTestDebounce() As String
            Return "howManyTestDebounce"
        End Function

        Public Function KeyHowToConfigEmail() As String
            Return "howToConfigEmail"
        End Function

        Public Function KeyHowToMailServerHostAndPort() As String
            Return "howToMailServerHostAndPort"
        End Function

        Public Function KeyImportNamingFile() As String
            Return "importNamingFile"
        End Function

        Public Function KeyInEmergency() As String
            Return "inEmergency"
        End Function

        Public Function KeyInformation() As String
            Return "information"
        End Function

        Public Function KeyInformationTitle() As String
            Return "informationTitle"
        End Function

        Public Function KeyInhibitcommandtag() As String
            Return "inhibitcommandtag"
        End Function

        Public Function KeyInsertGateway() As String
            Return "insertGateway"
        End Function

        Public Function KeyInsertNewFloorPlanTitle() As String
            Return "insertNewFloorPlanTitle"
        End Function

        Public Function KeyInsertPoint() As String
            Return "insertPoint"
        End Function

        Public Function KeyInsertpointDuration() As String
            Return "insertpointDuration"
        End Function

        Public Function KeyInsertPointExtender() As String
            Return "insertPointExtender"
        End Function

        Public Function KeyInsertPointLuminaire() As String
            Return "insertPointLuminaire"
        End Function

        Public Function KeyInsertPointWirelessIO() As String
            Return "InsertPointWirelessIO"
        End Function

        Public Function KeyInstalled() As String
            Return "installed"
        End Function

        Public Function KeyInstWizardFinalReportFailed() As String
            Return "InstWizardFinalReportFailed"
        End Function

        Public Function KeyInstWizardFinalReportSuccess() As String
            Return "InstWizardFinalReportSuccess"
        End Function

        Public Function KeyInTest() As String
            Return "inTest"
        End Function

        Public Function KeyIpAddress() As String
            Return "ipAddress"
        End Function

        Public Function KeyIpOrSerial() As String
            Return "ipOrSerial"
        End Function

        Public Function KeyLampCurrent() As String
            Return "lampCurrent"
        End Function

        Public Function KeyLampFault() As String
            Return "lampFault"
        End Function

        Public Function KeyLampTest() As String
            Return "lampTest"
        End Function

        Public Function KeyLampTestRunning() As String
            Return "lampTestRunning"
        End Function

        Public Function KeyLanguages() As String
            Return "languages"
        End Function

        Public Function KeyLastAutonomy() As String
            Return "lastAutonomy"
        End Function

        Public Function KeyLastPacketType() As String
            Return "lastPacketType"
        End Function

        Public Function KeyLastStatus() As String
            Return "lastStatus"
        End Function

        Public Function KeyLastStatusTimestamp() As String
            Return "lastStatusTimestamp"
        End Function

        Public Function KeyLatencyCounter() As String
            Return "latencyCounter"
        End Function

        Public Function KeyLblInstWizGwaysListTitleReg() As String
            Return "lblInstWizGwaysListTitleReg"
        End Function

        Public Function KeyLblInstWizGwaysListTitleUnReg() As String
            Return "lblInstWizGwaysListTitleUnReg"
        End Function

        Public Function KeyLblInstWizGwaysListWarning() As String
            Return "lblInstWizGwaysListWarning"
        End Function

        Public Function KeyLblTechInfo() As String
            Return "lblTechInfo"
        End Function

        Public Function KeyLblTechPhone() As String
            Return "lblTechPhone"
        End Function

        Public Function KeyLine() As String
            Return "line"
        End Function

        Public Function KeyLoadBackground() As String
            Return "loadBackground"
        End Function

        Public Function KeyLogin() As String
            Return "login"
        End Function

        Public Function KeyLogsSize() As String
            Return "logsSize"
        End Function

        Public Function KeyLuminaire() As String
            Return "luminaire"
        End Function

        Public Function KeyLuminaireModel() As String
            Return "luminaireModel"
        End Function

        Public Function KeyLuminairePointType() As String
            Return "luminairePointType"
        End Function

        Public Function KeyLuminaires() As String
            Return "luminaires"
        End Function

        Public Function KeyLuminairesList() As String
            Return "luminairesList"
        End Function

        Public Function KeyLuminairesStatusTitle() As String
            Return "luminairesStatusTitle"
        End Function

        Public Function KeyLumsAll() As String
            Return "lumsAll"
        End Function

        Public Function KeyLumsBatteryFault() As String
            Return "lumsBatteryFault"
        End Function

        Public Function KeyLumsInEmergency() As String
            Return "lumsInEmergency"
        End Function

        Public Function KeyLumsInTest() As String
            Return "lumsInTest"
        End Function

        Public Function KeyLumsLampFault() As String
            Return "lumsLampFault"
        End Function

        Public Function KeyLumsLampTestMade() As String
            Return "lumsLampTestMade"
        End Function

        Public Function KeyLumsNotFullyCharged() As String
            Return "lumsNotFullyCharged"
        End Function

        Public Function KeyLumsNotInTest() As String
            Return "lumsNotInTest"
        End Function

        Public Function KeyLumsOnline() As String
            Return "lumsOnline"
        End Function

        Public Function KeyLumsSearch() As String
            Return "lumsSearch"
        End Function

        Public Function KeyLumsSearchInfo() As String
            Return "lumsSearchInfo"
        End Function

        Public Function KeyLumsWithFaults() As String
            Return "lumsWithFaults"
        End Function

        Public Function KeyLumtotals() As String
            Return "lumtotals"
        End Function

        Public Function KeyLumVersion() As String
            Return "lumVersion"
        End Function

        Public Function KeyMacAddress() As String
            Return "macAddress"
        End Function

        Public Function KeyMainsFault() As String
            Return "mainsFault"
        End Function

        Public Function KeyMaintained() As String
            Return "maintained"
        End Function

        Public Function KeyManualInstallationTool() As String
            Return "manualInstallationTool"
        End Function

        Public Function KeyManualNetConfigUpdateTitle() As String
            Return "manualNetConfigUpdateTitle"
        End Function

        Public Function KeyManufacturerMenu() As String
            Return "manufacturerMenu"
        End Function

        Public Function KeyManufMenuTitle() As String
            Return "manufMenuTitle"
        End Function

        Public Function KeyMessageCounter() As String
            Return "messageCounter"
        End Function

        Public Function KeyMinutes() As String
            Return "minutes"
        End Function

        Public Function KeyModel() As String
            Return "model"
        End Function

        Public Function KeyModifyExistingNetwork() As String
            Return "modifyExistingNetwork"
        End Function

        Public Function KeyModuleType() As String
            Return "moduleType"
        End Function

        Public Function KeyModuleVersion() As String
            Return "moduleVersion"
        End Function

        Public Function KeyMonthly() As String
            Return "monthly"
        End Function

        Public Function KeyMoreCommands() As String
            Return "moreCommands"
        End Function

        Public Function KeyMoveDown() As String
            Return "moveDown"
        End Function

        Public Function KeyMoveUp() As String
            Return "moveUp"
        End Function

        Public Function KeyMsgAddAddress() As String
            Return "msgAddAddress"
        End Function

        Public Function KeyMsgAddressInUse() As String
            Return "msgAddressInUse"
        End Function

        Public Function KeyMsgAdmin4FirmwareUpd() As String
            Return "msgAdmin4FirmwareUpd"
        End Function

        Public Function KeyMsgAdminPassChangedSuccess() As String
            Return "msgAdminPassChangedSuccess"
        End Function

        Public Function KeyMsgAdminPassMustBe4numbers() As String
            Return "msgAdminPassMustBe4numbers"
        End Function

        Public Function KeyMsgAreYouSureDiscardAndNewFile() As String
            Return "msgAreYouSureDiscardAndNewFile"
        End Function

        Public Function KeyMsgAreYouSureExitAndDiscardChanges() As String
            Return "msgAreYouSureExitAndDiscardChanges"
        End Function

        Public Function KeyMsgAreYouSureToDeleteLumSign() As String
            Return "msgAreYouSureToDeleteLumSign"
        End Function

        Public Function KeyMsgAreYouSureToExit() As String
            Return "msgAreYouSureToExit"
        End Function

        Public Function KeyMsgAreYouSureToRemoveExtenderWithName() As String
            Return "msgAreYouSureToRemoveExtenderWithName"
        End Function

        Public Function KeyMsgAreYouSureToRemoveWirelessIOWithName() As String
            Return "msgAreYouSureToRemoveWirelessIOWithName"
        End Function

        Public Function KeyMsgAutoDetectionAbortedNoGateway() As String
            Return "msgAutoDetectionAbortedNoGateway"
        End Function

        Public Function KeyMsgAutoDetectionRunningWarning() As String
            Return "msgAutoDetectionRunningWarning"
        End Function

        Public Function KeyMsgAvailableSpaceNotEnoughExpAborted() As String
            Return "msgAvailableSpaceNotEnoughExpAborted"
        End Function

        Public Function KeyMsgBatteryCutoffDebounceMustBeBetween() As String
            Return "msgBatteryCutoffDebounceMustBeBetween"
        End Function

        Public Function KeyMsgBatTestRunning() As String
            Return "msgBatTestRunning"
        End Function

        Public Function KeyMsgCannotAddPointWithoutGateway() As String
            Return "msgCannotAddPointWithoutGateway"
        End Function

        Public Function KeyMsgcharsdisallowed() As String
            Return "msgcharsdisallowed"
        End Function

        Public Function KeyMsgCommandTextIsEmpty() As String
            Return "msgCommandTextIsEmpty"
        End Function

        Public Function KeyMsgCommandTextIsNotHex() As String
            Return "msgCommandTextIsNotHex"
        End Function

        Public Function KeyMsgCommandTextLengthNotEven() As String
            Return "msgCommandTextLengthNotEven"
        End Function

        Public Function KeyMsgCouldNotCommWithAllGatewaysContinuingIsUnsafe() As String
            Return "msgCouldNotCommWithAllGatewaysContinuingIsUnsafe"
        End Function

        Public Function KeyMsgCouldNotFindEventInEventsList() As String
            Return "msgCouldNotFindEventInEventsList"
        End Function

        Public Function KeyMsgCouldNotGetGatewayStatusSetSIDAborted() As String
            Return "msgCouldNotGetGatewayStatus_SetSIDAborted"
        End Function

        Public Function KeyMsgCurrentWorkingFilePath() As String
            Return "msgCurrentWorkingFilePath"
        End Function

        Public Function KeyMsgDeleteLuminsAfterTargetedSIDRFchange() As String
            Return "msgDeleteLuminsAfterTargetedSIDRFchange"
        End Function

        Public Function KeyMsgDeletingGatewayWarning() As String
            Return "msgDeletingGatewayWarning"
        End Function

        Public Function KeyMsgDetectedNewMultiFuncDeviceWithSerial() As String
            Return "msgDetectedNewMultiFuncDeviceWithSerial"
        End Function

        Public Function KeyMsgEmailNotValid() As String
            Return "msgEmailNotValid"
        End Function

        Public Function KeyMsgEmergencyDebounceMustBeBetween() As String
            Return "msgEmergencyDebounceMustBeBetween"
        End Function

        Public Function KeyMsgEnterFloorPlanName() As String
            Return "msgEnterFloorPlanName"
        End Function

        Public Function KeyMsgEnterFtdiSerial() As String
            Return "msgEnterFtdiSerial"
        End Function

        Public Function KeyMsgEnterIp() As String
            Return "msgEnterIp"
        End Function

        Public Function KeyMsgEventsSavedOk() As String
            Return "msgEventsSavedOk"
        End Function

        Public Function KeyMsgEventsSaveFaults() As String
            Return "msgEventsSaveFaults"
        End Function

        Public Function KeyMsgExtenderModelNotFound() As String
            Return "msgExtenderModelNotFound"
        End Function

        Public Function KeyMsgExtenderNotSetFailure() As String
            Return "msgExtenderNotSetFailure"
        End Function

        Public Function KeyMsgFaultDebounceMustBeBetween() As String
            Return "msgFaultDebounceMustBeBetween"
        End Function

        Public Function KeyMsgFileNotExists() As String
            Return "msgFileNotExists"
        End Function

        Public Function KeyMsgFileNotFound() As String
            Return "msgFileNotFound"
        End Function

        Public Function KeyMsgFirmwareUpdInfo() As String
            Return "msgFirmwareUpdInfo"
        End Function

        Public Function KeyMsgForcedEmergencyRunning() As String
            Return "msgForcedEmergencyRunning"
        End Function

        Public Function KeyMsgForgotPassConfirmationReq() As String
            Return "msgForgotPassConfirmationReq"
        End Function

        Public Function KeyMsgFtdiSerialInUse() As String
            Return "msgFtdiSerialInUse"
        End Function

        Public Function KeyMsgFtSerialMustBe8charsLong() As String
            Return "msgFtSerialMustBe8charsLong"
        End Function

        Public Function KeyMsgGatewayNotSet() As String
            Return "msgGatewayNotSet"
        End Function

        Public Function KeyMsgGatewayNotSetFailure() As String
            Return "msgGatewayNotSetFailure"
        End Function

        Public Function KeyMsgGwayNameInUse() As String
            Return "msgGwayNameInUse"
        End Function

        Public Function KeyMsgHowToStopIdentification() As String
            Return "msgHowToStopIdentification"
        End Function

        Public Function KeyMsgInvalidSMTPport() As String
            Return "msgInvalidSMTPport"
        End Function

        Public Function KeyMsgIpInUse() As String
            Return "msgIpInUse"
        End Function

        Public Function KeyMsgIpNotValid() As String
            Return "msgIpNotValid"
        End Function

        Public Function KeyMsgIxneriaIsOnEvralorTablet() As String
            Return "msgIxneriaIsOnEvralorTablet"
        End Function

        Public Function KeyMsgIxneriaIsOnPc() As String
            Return "msgIxneriaIsOnPc"
        End Function

        Public Function KeyMsgLampTestRunning() As String
            Return "msgLampTestRunning"
        End Function

        Public Function KeyMsglistfull() As String
            Return "msglistfull"
        End Function

        Public Function KeyMsgLuminaireNotSetFailure() As String
            Return "msgLuminaireNotSetFailure"
        End Function

        Public Function KeyMsgLumModelNotFound() As String
            Return "msgLumModelNotFound"
        End Function

        Public Function KeyMsgLumSignsPositionLocked() As String
            Return "msgLumSignsPositionLocked"
        End Function

        Public Function KeyMsgLumsMismatchImportCancelled() As String
            Return "msgLumsMismatchImportCancelled"
        End Function

        Public Function KeyMsgLumZoneNotFound() As String
            Return "msgLumZoneNotFound"
        End Function

        Public Function KeyMsgMailNotSentAddSender() As String
            Return "msgMailNotSentAddSender"
        End Function

        Public Function KeyMsgMaxMailRecipientsReached() As String
            Return "msgMaxMailRecipientsReached"
        End Function

        Public Function KeyMsgNameError() As String
            Return "msgNameError"
        End Function

        Public Function KeyMsgNamingFileExportSuccess() As String
            Return "msgNamingFileExportSuccess"
        End Function

        Public Function KeyMsgNamingFileImportFailureWithFaults() As String
            Return "msgNamingFileImportFailureWithFaults"
        End Function

        Public Function KeyMsgNamingFileImportSuccess() As String
            Return "msgNamingFileImportSuccess"
        End Function

        Public Function KeyMsgNavigateToMultiFuncDevicesToSelectFunc() As String
            Return "msgNavigateToMultiFuncDevicesToSelectFunc"
        End Function

        Public Function KeyMsgNetProfileExistsWant2UseIt() As String
            Return "msgNetProfileExistsWant2UseIt"
        End Function

        Public Function KeyMsgNewPasswordsDontMatch() As String
            Return "msgNewPasswordsDontMatch"
        End Function

        Public Function KeyMsgNewSettingsSameAsOldSetSIDAborted() As String
            Return "msgNewSettingsSameAsOld_SetSIDAborted"
        End Function

        Public Function KeyMsgNoFloorPlansToPrint() As String
            Return "msgNoFloorPlansToPrint"
        End Function

        Public Function KeyMsgNoGwaysCantStartBatteryTest() As String
            Return "msgNoGwaysCantStartBatteryTest"
        End Function

        Public Function KeyMsgNoGwaysCantStartLampTest() As String
            Return "msgNoGwaysCantStartLampTest"
        End Function

        Public Function KeyMsgNoRecipientsTestMailNotSent() As String
            Return "msgNoRecipientsTestMailNotSent"
        End Function

        Public Function KeyMsgNoUID() As String
            Return "msgNoUID"
        End Function

        Public Function KeyMsgPanelConnectionError() As String
            Return "msgPanelConnectionError"
        End Function

        Public Function KeyMsgParentGwayNotFound() As String
            Return "msgParentGwayNotFound"
        End Function

        Public Function KeyMsgpasswordnotchanged() As String
            Return "msgpasswordnotchanged"
        End Function

        Public Function KeyMsgpasswordSuccessfully() As String
            Return "msgpasswordSuccessfully"
        End Function

        Public Function KeyMsgpasswordSuccessfullyChanged() As String
            Return "msgpasswordSuccessfullyChanged"
        End Function

        Public Function KeyMsgPleaseSelectAnExtender() As String
            Return "msgPleaseSelectAnExtender"
        End Function

        Public Function KeyMsgPleaseSelectAWirelessIO() As String
            Return "msgPleaseSelectAWirelessIO"
        End Function

        Public Function KeyMsgPortIsClosed() As String
            Return "msgPortIsClosed"
        End Function

        Public Function KeyMsgRFChannelBounds() As String
            Return "msgRFChannelBounds"
        End Function

        Public Function KeyMsgRFChannelMustBeInt() As String
            Return "msgRFChannelMustBeInt"
        End Function

        Public Function KeyMsgRssiLevelLimitMustBeBetween() As String
            Return "msgRssiLevelLimitMustBeBetween"
        End Function

        Public Function KeyMsgRUsureDeleteFloorPlan() As String
            Return "msgRUsureDeleteFloorPlan"
        End Function

        Public Function KeyMsgRUsureDeleteLumin() As String
            Return "msgRUsureDeleteLumin"
        End Function

        Public Function KeyMsgRUsureDeleteSenderEmail() As String
            Return "msgRUsureDeleteSenderEmail"
        End Function

        Public Function KeyMsgsavebefore() As String
            Return "msgsavebefore"
        End Function

        Public Function KeyMsgseladr() As String
            Return "msgseladr"
        End Function

        Public Function KeyMsgSelectedDeviceAlreadyRegistered() As String
            Return "msgSelectedDeviceAlreadyRegistered"
        End Function

        Public Function KeyMsgSelectedGwayNotExists() As String
            Return "msgSelectedGwayNotExists"
        End Function

        Public Function KeyMsgSelectGatewayModel() As String
            Return "msgSelectGatewayModel"
        End Function

        Public Function KeyMsgsellum() As String
            Return "msgsellum"
        End Function

        Public Function KeyMsgselzone() As String
            Return "msgselzone"
        End Function

        Public Function KeyMsgSIDmustBe8digitHex() As String
            Return "msgSIDmustBe8digitHex"
        End Function

        Public Function KeyMsgSIDmustBeGreaterThanZero() As String
            Return "msgSIDmustBeGreaterThanZero"
        End Function

        Public Function KeyMsgTestDebounceMustBeBetween1() As String
            Return "msgTestDebounceMustBeBetween1"
        End Function

        Public Function KeyMsgTimeoutCounterLimitMustBeBetween() As String
            Return "msgTimeoutCounterLimitMustBeBetween"
        End Function

        Public Function KeyMsgUnsavedManufMenuExit() As String
            Return "msgUnsavedManufMenuExit"
        End Function

        Public Function KeyMsgWirelessIOModelNotFound() As String
            Return "msgWirelessIOModelNotFound"
        End Function

        Public Function KeyMsgWrongCurrentPass() As String
            Return "msgWrongCurrentPass"
        End Function

        Public Function KeyMsgWrongPass() As String
            Return "msgWrongPass"
        End Function

        Public Function KeyMsgwrongPassword() As String
            Return "msgwrongPassword"
        End Function

        Public Function KeyMsgwrongzonenumb() As String
            Return "msgwrongzonenumb"
        End Function

        Public Function KeyMultifunctionalDevices() As String
            Return "multifunctionalDevices"
        End Function

        Public Function KeyMultifunctionalDevicesTitle() As String
            Return "multifunctionalDevicesTitle"
        End Function

        Public Function KeyName() As String
            Return "name"
        End Function

        Public Function KeyNavigate() As String
            Return "navigate"
        End Function

        Public Function KeyNetConfigWizard() As String
            Return "netConfigWizard"
        End Function

        Public Function KeyNetworkLevel() As String
            Return "networkLevel"
        End Function

        Public Function KeyNetworkSettings() As String
            Return "networkSettings"
        End Function

        Public Function KeyNew2Pass() As String
            Return "new2Pass"
        End Function

        Public Function KeyNewFile() As String
            Return "newFile"
        End Function

        Public Function KeyNewPass() As String
            Return "newPass"
        End Function

        Public Function KeyNewpassfieldsmismatch() As String
            Return "newpassfieldsmismatch"
        End Function

        Public Function KeyNewRecipientEmail() As String
            Return "newRecipientEmail"
        End Function

        Public Function KeyNewRFchannel() As String
            Return "newRFchannel"
        End Function

        Public Function KeyNewSID() As String
            Return "newSID"
        End Function

        Public Function KeyNo() As String
            Return "No"
        End Function

        Public Function KeyNone() As String
            Return "none"
        End Function

        Public Function KeyNotconnected() As String
            Return "notconnected"
        End Function

        Public Function KeyNotConnectedBattery() As String
            Return "notConnectedBattery"
        End Function

        Public Function KeyNotes() As String
            Return "notes"
        End Function

        Public Function KeyNotifyEmergencyEvents() As String
            Return "notifyEmergencyEvents"
        End Function

        Public Function KeyNotifyFaultEvents() As String
            Return "notifyFaultEvents"
        End Function

        Public Function KeyNotifyNormalEvents() As String
            Return "notifyNormalEvents"
        End Function

        Public Function KeyNotifyTestEvents() As String
            Return "notifyTestEvents"
        End Function

        Public Function KeyNotRegisteredNodes() As String
            Return "notRegisteredNodes"
        End Function

        Public Function KeyNotSet() As String
            Return "notSet"
        End Function

        Public Function KeyNozoneenabled() As String
            Return "nozoneenabled"
        End Function

        Public Function KeyNumofpagestag() As String
            Return "numofpagestag"
        End Function

        Public Function KeyOffcommandtag() As String
            Return "offcommandtag"
        End Function

        Public Function KeyOffline() As String
            Return "offline"
        End Function

        Public Function KeyOldPass() As String
            Return "oldPass"
        End Function

        Public Function KeyOnline() As String
            Return "online"
        End Function

        Public Function KeyOpenFile() As String
            Return "openFile"
        End Function

        Public Function KeyOtherDevices() As String
            Return "otherDevices"
        End Function

        Public Function KeyOtherDevicesAll() As String
            Return "otherDevicesAll"
        End Function

        Public Function KeyOtherDevicesList() As String
            Return "otherDevicesList"
        End Function

        Public Function KeyOtherDevicesStatusTitle() As String
            Return "otherDevicesStatusTitle"
        End Function

        Public Function KeyOtherDevicesTitle() As String
            Return "otherDevicesTitle"
        End Function

        Public Function KeyOtherDevicesWithFaults() As String
            Return "otherDevicesWithFaults"
        End Function

        Public Function KeyOtherOptions() As String
            Return "otherOptions"
        End Function

        Public Function KeyOtherOptionsTitle() As String
            Return "otherOptionsTitle"
        End Function

        Public Function KeyPassword() As String
            Return "password"
        End Function

        Public Function KeyPrintReport() As String
            Return "printReport"
        End Function

        Public Function KeyProgbarpretextReceive() As String
            Return "progbarpretextReceive"
        End Function

        Public Function KeyProgbarpretextSend() As String
            Return "progbarpretextSend"
        End Function

        Public Function KeyReceive() As String
            Return "receive"
        End Function

        Public Function KeyRecipientsTabTitle() As String
            Return "recipientsTabTitle"
        End Function

        Public Function KeyReEnternewPass() As String
            Return "ReEnternewPass"
        End Function

        Public Function KeyRefresh() As String
            Return "refresh"
        End Function

        Public Function KeyRegistered() As String
            Return "registered"
        End Function

        Public Function KeyRegisterGateway() As String
            Return "registerGateway"
        End Function

        Public Function KeyRegisterLuminaireOther() As String
            Return "registerLuminaireOther"
        End Function

        Public Function KeyRemainingDevices() As String
            Return "remainingDevices"
        End Function

        Public Function KeyRemoveSelected() As String
            Return "removeSelected"
        End Function

        Public Function KeyReportHighEventsToStatusRatioAsFault() As String
            Return "reportHighEventsToStatusRatioAsFault"
        End Function

        Public Function KeyReportRssiLowerThanThisValueAsFault() As String
            Return "reportRssiLowerThanThisValueAsFault"
        End Function

        Public Function KeyReporttitle() As String
            Return "reporttitle"
        End Function

        Public Function KeyReqNetConfUpdateFromWlessDevices() As String
            Return "reqNetConfUpdateFromWlessDevices"
        End Function

        Public Function KeyRequestStatus() As String
            Return "requestStatus"
        End Function

        Public Function KeyReScan() As String
            Return "re_scan"
        End Function

        Public Function KeyResetAllEntitiesStatus() As String
            Return "resetAllEntitiesStatus"
        End Function

        Public Function KeyRestore() As String
            Return "restore"
        End Function

        Public Function KeyRfChannel() As String
            Return "rfChannel"
        End Function

        Public Function KeyRfFwVersion() As String
            Return "rf_fw_version"
        End Function

        Public Function KeyRssiLevel() As String
            Return "rssiLevel"
        End Function

        Public Function KeyRssiTesterConfig() As String
            Return "rssiTesterConfig"
        End Function

        Public Function KeyRssiTesterConfigTitle() As String
            Return "rssiTesterConfigTitle"
        End Function

        Public Function KeyRssiTesterPointType() As String
            Return "rssiTesterPointType"
        End Function

        Public Function KeyRun() As String
            Return "run"
        End Function

        Public Function keys_icon1Key() As String
            Return "keys_icon1"
        End Function

        Public Function KeySave() As String
            Return "save"
        End Function

        Public Function KeySaveFile() As String
            Return "saveFile"
        End Function

        Public Function KeySaveFileAs() As String
            Return "saveFileAs"
        End Function

        Public Function KeyScan() As String
            Return "scan"
        End Function

        Public Function KeyScanningWithDots() As String
            Return "scanningWithDots"
        End Function

        Public Function KeyScreenSaverSettings() As String
            Return "screenSaverSettings"
        End Function

        Public Function KeyScreenSize() As String
            Return "screenSize"
        End Function

        Public Function KeySeconds() As String
            Return "seconds"
        End Function

        Public Function KeySelectBroadcastCmd() As String
            Return "selectBroadcastCmd"
        End Function

        Public Function KeySelectExtender() As String
            Return "selectExtender"
        End Function

        Public Function KeySelectGateway() As String
            Return "selectGateway"
        End Function

        Public Function KeySelectLogfilesToExportTitle() As String
            Return "SelectLogfilesToExportTitle"
        End Function

        Public Function KeySelectLuminaire() As String
            Return "selectLuminaire"
        End Function

        Public Function KeySelectPointType() As String
            Return "selectPointType"
        End Function

        Public Function KeySelectTester() As String
            Return "selectTester"
        End Function

        Public Function KeySelectUnicastCmd() As String
            Return "selectUnicastCmd"
        End Function

        Public Function KeySelectWirelessIO() As String
            Return "selectWirelessIO"
        End Function

        Public Function KeySend() As String
            Return "send"
        End Function

        Public Function KeySenderEmail() As String
            Return "senderEmail"
        End Function

        Public Function KeySenderMail() As String
            Return "senderMail"
        End Function

        Public Function KeySenderPass() As String
            Return "senderPass"
        End Function

        Public Function KeySenderTabTitle() As String
            Return "senderTabTitle"
        End Function

        Public Function KeySendNotificationMails() As String
            Return "sendNotificationMails"
        End Function

        Public Function KeySendScheduledReportMails() As String
            Return "sendScheduledReportMails"
        End Function

        Public Function KeySendSetTimeToSend() As String
            Return "SendSetTimeToSend"
        End Function

        Public Function KeySendTestEmail() As String
            Return "sendTestEmail"
        End Function

        Public Function KeySentForcedEmergencyTest() As String
            Return "sentForcedEmergencyTest"
        End Function

        Public Function KeySentStartBatteryTest() As String
            Return "sentStartBatteryTest"
        End Function

        Public Function KeySentStartLampTest() As String
            Return "sentStartLampTest"
        End Function

        Public Function KeySentStopTest() As String
            Return "sentStopTest"
        End Function

        Public Function KeySerial() As String
            Return "serial"
        End Function

        Public Function KeySerialnumtag() As String
            Return "serialnumtag"
        End Function

        Public Function KeySetBackground() As String
            Return "setBackground"
        End Function

        Public Function KeySetSidRfTitle() As String
            Return "setSidRfTitle"
        End Function

        Public Function KeySetTag() As String
            Return "setTag"
        End Function

        Public Function KeySettings() As String
            Return "settings"
        End Function

        Public Function KeyShowExtraCommands() As String
            Return "showExtraCommands"
        End Function

        Public Function KeyShowPass() As String
            Return "showPass"
        End Function

        Public Function KeyShowStatistics() As String
            Return "showStatistics"
        End Function

        Public Function KeySignal() As String
            Return "signal"
        End Function

        Public Function KeySoftwareVersion() As String
            Return "softwareVersion"
        End Function

        Public Function KeySource() As String
            Return "source"
        End Function

        Public Function KeySpectrumAnalysis() As String
            Return "spectrumAnalysis"
        End Function

        Public Function KeySpiCommError() As String
            Return "spiCommError"
        End Function

        Public Function KeySrcBattery() As String
            Return "srcBattery"
        End Function

        Public Function KeySrcCharger() As String
            Return "srcCharger"
        End Function

        Public Function KeySrcCode() As String
            Return "srcCode"
        End Function

        Public Function KeySrcExtension() As String
            Return "srcExtension"
        End Function

        Public Function KeySrcGateway() As String
            Return "srcGateway"
        End Function

        Public Function KeySrcKeypads() As String
            Return "srcKeypads"
        End Function

        Public Function KeySrcLoop() As String
            Return "srcLoop"
        End Function

        Public Function KeySrcLuminaire() As String
            Return "srcLuminaire"
        End Function

        Public Function KeySrcNo() As String
            Return "srcNo"
        End Function

        Public Function KeySrcOutputA() As String
            Return "srcOutputA"
        End Function

        Public Function KeySrcOutputB() As String
            Return "srcOutputB"
        End Function

        Public Function KeySrcOutputC() As String
            Return "srcOutputC"
        End Function

        Public Function KeySrcOutputD() As String
            Return "srcOutputD"
        End Function

        Public Function KeySrcOutputs() As String
            Return "srcOutputs"
        End Function

        Public Function KeySrcPanel() As String
            Return "srcPanel"
        End Function

        Public Function KeySrcPc() As String
            Return "srcPc"
        End Function

        Public Function KeySrcPoint() As String
            Return "srcPoint"
        End Function

        Public Function KeySrcSystem() As String
            Return "srcSystem"
        End Function

        Public Function KeySrcTimers() As String
            Return "srcTimers"
        End Function

        Public Function KeySrcWirelessIO() As String
            Return "srcWirelessIO"
        End Function

        Public Function KeySrcZone() As String
            Return "srcZone"
        End Function

        Public Function KeyStart() As String
            Return "start"
        End Function

        Public Function KeyStatus() As String
            Return "status"
        End Function

        Public Function KeyStatusCounter() As String
            Return "statusCounter"
        End Function

        Public Function KeyStatuses() As String
            Return "statuses"
        End Function

        Public Function KeySuccess() As String
            Return "success"
        End Function

        Public Function KeySum() As String
            Return "sum"
        End Function

        Public Function KeySwitch() As String
            Return "switch"
        End Function

        Public Function KeySystemID() As String
            Return "systemID"
        End Function

        Public Function KeyTabInfo() As String
            Return "TabInfo"
        End Function

        Public Function KeyTabletInfo() As String
            Return "tabletInfo"
        End Function

        Public Function KeyTabPanel() As String
            Return "TabPanel"
        End Function

        Public Function KeyTabPoints() As String
            Return "TabPoints"
        End Function

        Public Function KeyTabSettingsNotificationsTitle() As String
            Return "tabSettingsNotificationsTitle"
        End Function

        Public Function KeyTargetGateway() As String
            Return "targetGateway"
        End Function

        Public Function KeyTechCode() As String
            Return "TechCode"
        End Function

        Public Function KeyTechInfo() As String
            Return "techInfo"
        End Function

        Public Function KeyTechnician() As String
            Return "technician"
        End Function

        Public Function KeyTechPassword() As String
            Return "techPassword"
        End Function

        Public Function KeyTechPhone() As String
            Return "techPhone"
        End Function

        Public Function KeyTests() As String
            Return "tests"
        End Function

        Public Function KeyTimeoutCounterLimit() As String
            Return "timeoutCounterLimit"
        End Function

        Public Function KeyTimetag() As String
            Return "timetag"
        End Function

        Public Function KeyTimeToSend() As String
            Return "timeToSend"
        End Function

        Public Function KeyTitleConfirmNeeded() As String
            Return "titleConfirmNeeded"
        End Function

        Public Function KeyTitleError() As String
            Return "titleError"
        End Function

        Public Function KeyTitleInfo() As String
            Return "titleInfo"
        End Function

        Public Function KeyTo() As String
            Return "ToText"
        End Function

        Public Function KeyToastRXfromNotRegGwayFTDI() As String
            Return "toastRXfromNotRegGwayFTDI"
        End Function

        Public Function KeyToastRXfromNotRegGwayIP() As String
            Return "toastRXfromNotRegGwayIP"
        End Function

        Public Function KeyTotalFound() As String
            Return "totalFound"
        End Function

        Public Function KeyTwiceAmonth() As String
            Return "twiceAmonth"
        End Function

        Public Function KeyType() As String
            Return "type"
        End Function

        Public Function KeyUpdateConfiguration() As String
            Return "updateConfiguration"
        End Function

        Public Function KeyUpdateNow() As String
            Return "updateNow"
        End Function

        Public Function KeyUpdateSelected() As String
            Return "updateSelected"
        End Function

        Public Function KeyUpdGwayNetConf() As String
            Return "updGwayNetConf"
        End Function

        Public Function KeyUsbDrive() As String
            Return "usbDrive"
        End Function

        Public Function KeyUser() As String
            Return "user"
        End Function

        Public Function KeyUserLevel() As String
            Return "userLevel"
        End Function

        Public Function KeyVersion() As String
            Return "version"
        End Function

        Public Function KeyWeekdays() As String
            Return "weekdays"
        End Function

        Public Function KeyWeekends() As String
            Return "weekends"
        End Function

        Public Function KeyWeekly() As String
            Return "weekly"
        End Function

        Public Function KeyWidth() As String
            Return "width"
        End Function

        Public Function KeyWifiConnectedFail() As String
            Return "wifiConnectedFail"
        End Function

        Public Function KeyWifiConnectedOk() As String
            Return "wifiConnectedOk"
        End Function

        Public Function KeyWirelessIO() As String
            Return "wirelessIO"
        End Function

        Public Function KeyWirelessIOPointType() As String
            Return "wirelessIOPointType"
        End Function

        Public Function KeyWirelessNetConfigWizardTitle() As String
            Return "WirelessNetConfigWizardTitle"
        End Function

        Public Function KeyWithName() As String
            Return "withName"
        End Function

        Public Function KeyWrongIPnum() As String
            Return "wrongIPnum"
        End Function

        Public Function KeyWrongPassword() As String
            Return "wrongPassword"
        End Function

        Public Function KeyYes() As String
            Return "Yes"
        End Function

        Public Function KeyZone() As String
            Return "zone"
        End Function

        Public Function KeyZonenotset() As String
            Return "zonenotset"
        End Function

        Public Function KeyZonenotset2() As String
            Return "zonenotset2"
        End Function

        Public Function KeyZSetEnabled() As String
            Return "ZSetEnabled"
        End Function

        Public Function KeyZSetName() As String
            Return "ZSetName"
        End Function

        Public Function KeyZSetZone() As String
            Return "ZSetZone"
        End Function

        Public Function KF() As String
            Return "{0} {1} {2}"
        End Function

        Public Function knockout_3_4_2Key() As String
            Return "knockout_3_4_2"
        End Function

        ' SendCommand's Optional Address default: the broadcast address.
        Public Function KR() As String
            Return "FFFFFFFF"
        End Function

        Public Function kt() As String
            Return "lblChangeAdminPassTitle"
        End Function

        Public Function kU() As String
            Return "Change administrator password"
        End Function

        Public Function kV() As String
            Return "chkCurrentPassReveal"
        End Function

        Public Function kW() As String
            Return "New password"
        End Function

        Public Function kX() As String
            Return "Current password"
        End Function

        Public Function ky() As String
            Return "Save"
        End Function

        Public Function kZ() As String
            Return "chkNewPass2Reveal"
        End Function

        Public Function LA() As String
            Return "Confirm new password"
        End Function

        Public Function LabelValueSeparator() As String
            Return ": "
        End Function

        Public Function LampCurrentKey() As String
            Return "lampCurrent"
        End Function

        Public Function LampFaultKey() As String
            Return "lampFault"
        End Function

        Public Function LampTestBroadcastSentLog() As String
            Return "Start lamp test broadcast sent, elapsed ms: "
        End Function

        Public Function LampTestKey() As String
            Return "lampTest"
        End Function

        Public Function LampTestRunningKey() As String
            Return "lampTestRunning"
        End Function

        Public Function LampTestSentToLuminaireLog() As String
            Return "Start lamp test sent to luminaire "
        End Function

        Public Function Language_48Key() As String
            Return "Language_48"
        End Function

        Public Function LanguageCode2() As String
            Return "en"
        End Function

        Public Function LanguageCode3() As String
            Return "el"
        End Function

        Public Function LanguageCode4() As String
            Return "no"
        End Function

        Public Function LanguageCode5() As String
            Return "sv"
        End Function

        ' Settings.Language holds one of the four codes (English, Greek, Norwegian, Swedish).
        Public Function LanguageOption1() As String
            Return "en"
        End Function

        Public Function LanguageOption2() As String
            Return "el"
        End Function

        Public Function LanguageOption3() As String
            Return "no"
        End Function

        Public Function LanguageOption4() As String
            Return "sv"
        End Function

        Public Function LanguagesKey() As String
            Return "languages"
        End Function

        Public Function LastAutonomyKey() As String
            Return "lastAutonomy"
        End Function

        Public Function LastPacketTypeKey() As String
            Return "lastPacketType"
        End Function

        Public Function LastStatusKey() As String
            Return "lastStatus"
        End Function

        Public Function LastStatusTimestampKey() As String
            Return "lastStatusTimestamp"
        End Function

        Public Function LatencyCounterKey() As String
            Return "latencyCounter"
        End Function

        Public Function LB() As String
            Return "txtoskNewPass"
        End Function

        Public Function lblCurrentPass_Name() As String
            Return "lblCurrentPass"
        End Function

        Public Function lblCustomCmdTitle_Name() As String
            Return "lblCustomCmdTitle"
        End Function

        Public Function LblInstWizGwaysListTitleRegKey() As String
            Return "lblInstWizGwaysListTitleReg"
        End Function

        Public Function LblInstWizGwaysListTitleUnRegKey() As String
            Return "lblInstWizGwaysListTitleUnReg"
        End Function

        Public Function LblInstWizGwaysListWarningKey() As String
            Return "lblInstWizGwaysListWarning"
        End Function

        Public Function lblNewPass2_Name() As String
            Return "lblNewPass2"
        End Function

        Public Function lblNewPass_Name() As String
            Return "lblNewPass"
        End Function

        Public Function lblSenderEmail_Name() As String
            Return "lblSenderEmail"
        End Function

        Public Function lblSenderEmailSettingTitle_Name() As String
            Return "lblSenderEmailSettingTitle"
        End Function

        Public Function lblSenderMailServerSmtpHost_Name() As String
            Return "lblSenderMailServerSmtpHost"
        End Function

        Public Function lblSenderMailServerSmtpPort_Name() As String
            Return "lblSenderMailServerSmtpPort"
        End Function

        Public Function lblSenderPass_Name() As String
            Return "lblSenderPass"
        End Function

        Public Function LblTechInfoKey() As String
            Return "lblTechInfo"
        End Function

        Public Function LblTechPhoneKey() As String
            Return "lblTechPhone"
        End Function

        Public Function Lc() As String
            Return "ABCDEFGHIJKLMNOPQRSTUVWXYZabcdefghijklmnopqrstuvwxyz0123456789"
        End Function

        Public Function LD() As String
            Return "en"
        End Function

        Public Function LE() As String
            Return "no"
        End Function

        Public Function LegacyModelCode1() As String
            Return "LEG01"
        End Function

        Public Function LegacyModelCode2() As String
            Return "LEG02"
        End Function

        Public Function LegacyModelCode3() As String
            Return "LEG03"
        End Function

        Public Function Lg() As String
            Return "btnCustomCmdClose"
        End Function

        Public Function lil_newfile_cutKey() As String
            Return "lil_newfile_cut"
        End Function

        Public Function lil_openfile_cutKey() As String
            Return "lil_openfile_cut"
        End Function

        Public Function lil_print_cutKey() As String
            Return "lil_print_cut"
        End Function

        Public Function lil_savefile_cutKey() As String
            Return "lil_savefile_cut"
        End Function

        Public Function LineKey() As String
            Return "line"
        End Function

        Public Function LoadBackgroundKey() As String
            Return "loadBackground"
        End Function

        Public Function loading_greenKey() As String
            Return "loading_green"
        End Function

        Public Function lock2_locked32_orangeclipKey() As String
            Return "lock2_locked32_orangeclip"
        End Function

        Public Function lock2_unlocked32px_orangeclip2Key() As String
            Return "lock2_unlocked32px_orangeclip2"
        End Function

        Public Function lock_small1Key() As String
            Return "lock_small1"
        End Function

        Public Function LogCommunicationsCheckBoxName() As String
            Return "chkManufSettingsLogCommunications"
        End Function

        Public Function LogCommunicationsCheckBoxText() As String
            Return "Log communications"
        End Function

        Public Function LogFileExtension() As String
            Return ".txt"
        End Function

        Public Function LogfilesListName() As String
            Return "chklbLogfiles"
        End Function

        Public Function LoginButtonName() As String
            Return "btnManufLogin"
        End Function

        Public Function LoginKey() As String
            Return "login"
        End Function

        Public Function LoginTabName() As String
            Return "tabLogin"
        End Function

        Public Function LoginText() As String
            Return "Log in"
        End Function

        Public Function logo1gr6500fileKey() As String
            Return "logo1gr6500file"
        End Function

        Public Function logo_Honeywell_116x37whiteBGKey() As String
            Return "logo_Honeywell_116x37whiteBG"
        End Function

        Public Function logo_oe_116x37noBGKey() As String
            Return "logo_oe_116x37noBG"
        End Function

        Public Function logo_oe_wireless_luminairesKey() As String
            Return "logo_oe_wireless_luminaires"
        End Function

        Public Function LogOutButtonName() As String
            Return "BtnLogOut"
        End Function

        Public Function LogOutButtonText() As String
            Return "Log out"
        End Function

        Public Function LogSeparator() As String
            Return Environment.NewLine
        End Function

        Public Function LogsSizeKey() As String
            Return "logsSize"
        End Function

        Public Function LogsSizeLabelName() As String
            Return "lblLogsSize"
        End Function

        Public Function LogsSizeTitleName() As String
            Return "lblLogsSizeTitle"
        End Function

        Public Function LogsSizeTitleText() As String
            Return "Size of selected files"
        End Function

        Public Function LuminaireIdentification48Key() As String
            Return "LuminaireIdentification48"
        End Function

        Public Function LuminaireKey() As String
            Return "luminaire"
        End Function

        Public Function LuminaireModelKey() As String
            Return "luminaireModel"
        End Function

        Public Function LuminairePointTypeKey() As String
            Return "luminairePointType"
        End Function

        Public Function LuminaireRowFormat() As String
            Return "{0} {1}"
        End Function

        Public Function Luminaires_EvralorKey() As String
            Return "Luminaires_Evralor"
        End Function

        Public Function LuminairesCountLabel() As String
            Return "Luminaires: "
        End Function

        Public Function LuminairesKey() As String
            Return "luminaires"
        End Function

        Public Function LuminairesListKey() As String
            Return "luminairesList"
        End Function

        Public Function LuminairesStatusTitleKey() As String
            Return "luminairesStatusTitle"
        End Function

        Public Function LumsAllKey() As String
            Return "lumsAll"
        End Function

        Public Function LumsBatteryFaultKey() As String
            Return "lumsBatteryFault"
        End Function

        Public Function LumsInEmergencyKey() As String
            Return "lumsInEmergency"
        End Function

        Public Function LumsInTestKey() As String
            Return "lumsInTest"
        End Function

        Public Function LumsLampFaultKey() As String
            Return "lumsLampFault"
        End Function

        Public Function LumsLampTestMadeKey() As String
            Return "lumsLampTestMade"
        End Function

        Public Function LumsNotFullyChargedKey() As String
            Return "lumsNotFullyCharged"
        End Function

        Public Function LumsNotInTestKey() As String
            Return "lumsNotInTest"
        End Function

        Public Function LumsOnlineKey() As String
            Return "lumsOnline"
        End Function

        Public Function LumsSearchInfoKey() As String
            Return "lumsSearchInfo"
        End Function

        Public Function LumsSearchKey() As String
            Return "lumsSearch"
        End Function

        Public Function LumsWithFaultsKey() As String
            Return "lumsWithFaults"
        End Function

        Public Function LumtotalsKey() As String
            Return "lumtotals"
        End Function

        Public Function LumVersionKey() As String
            Return "lumVersion"
        End Function

        Public Function MacAddressKey() As String
            Return "macAddress"
        End Function

        Public Function MainsFaultKey() As String
            Return "mainsFault"
        End Function

        Public Function MaintainedFalseText() As String
            Return "N"
        End Function

        Public Function MaintainedKey() As String
            Return "maintained"
        End Function

        Public Function MaintainedTrueText() As String
            Return "Y"
        End Function

        Public Function ManualInstallationToolKey() As String
            Return "manualInstallationTool"
        End Function

        Public Function ManualNetConfigUpdateTitleKey() As String
            Return "manualNetConfigUpdateTitle"
        End Function

        Public Function ManufacturerMenuFormName() As String
            Return "FrmManufacturerMenu"
        End Function

        Public Function ManufacturerMenuKey() As String
            Return "manufacturerMenu"
        End Function

        Public Function ManufMenuTitleKey() As String
            Return "manufMenuTitle"
        End Function

        ' SendCommand2Gateway's Optional TimeToSend default.
        Public Function ManuProdKey() As String
            Return "3030"
        End Function

        Public Function Marker_20Key() As String
            Return "Marker_20"
        End Function

        Public Function MaxDevicesLabelName() As String
            Return "lblSettingsMaxDevicesPerGateway"
        End Function

        Public Function MaxDevicesLabelText() As String
            Return "Maximum devices per gateway"
        End Function

        Public Function MaxDevicesPanelName() As String
            Return "tlpSettingsMaxDevicesPerGateway"
        End Function

        Public Function MaxDevicesPerGatewayText() As String
            Return "Maximum devices per gateway must be between"
        End Function

        Public Function MaxDevicesTextBoxName() As String
            Return "txtoskSettingsMaxDevicesPerGateway"
        End Function

        Public Function MegabyteUnit() As String
            Return " MB"
        End Function

        Public Function MenuTabControlName() As String
            Return "tbcManufMenu"
        End Function

        Public Function MergedFinelineSmallIconBKey() As String
            Return "MergedFinelineSmallIconB"
        End Function

        Public Function MergedFinelineSmallIconKey() As String
            Return "MergedFinelineSmallIcon"
        End Function

        Public Function MessageCounterKey() As String
            Return "messageCounter"
        End Function

        Public Function MinutesKey() As String
            Return "minutes"
        End Function

        Public Function MinutesSuffix() As String
            Return " min"
        End Function

        ' Codes of the luminaire catalogue (LuminaireModel.Code).
        Public Function ModelCode1() As String
            Return "LUM01"
        End Function

        Public Function ModelCode10() As String
            Return "LUM10"
        End Function

        Public Function ModelCode11() As String
            Return "LUM11"
        End Function

        Public Function ModelCode12() As String
            Return "LUM12"
        End Function

        Public Function ModelCode2() As String
            Return "LUM02"
        End Function

        Public Function ModelCode3() As String
            Return "LUM03"
        End Function

        Public Function ModelCode4() As String
            Return "LUM04"
        End Function

        Public Function ModelCode5() As String
            Return "LUM05"
        End Function

        Public Function ModelCode6() As String
            Return "LUM06"
        End Function

        Public Function ModelCode7() As String
            Return "LUM07"
        End Function

        Public Function ModelCode8() As String
            Return "LUM08"
        End Function

        Public Function ModelCode9() As String
            Return "LUM09"
        End Function

        Public Function ModelKey() As String
            Return "model"
        End Function

        Public Function ModifyExistingNetworkKey() As String
            Return "modifyExistingNetwork"
        End Function

        Public Function ModuleTypeKey() As String
            Return "moduleType"
        End Function

        Public Function ModuleVersionKey() As String
            Return "moduleVersion"
        End Function

        Public Function monitor_screensaver_settings48Key() As String
            Return "monitor_screensaver_settings48"
        End Function

        Public Function MonthlyKey() As String
            Return "monthly"
        End Function

        Public Function MoreCommands2_38Key() As String
            Return "MoreCommands2_38"
        End Function

        Public Function MoreCommands3_38Key() As String
            Return "MoreCommands3_38"
        End Function

        Public Function MoreCommands_38Key() As String
            Return "MoreCommands_38"
        End Function

        Public Function MoreCommandsKey() As String
            Return "moreCommands"
        End Function

        Public Function motor_mechanic_512_smallKey() As String
            Return "motor_mechanic_512_small"
        End Function

        Public Function MoveDownKey() As String
            Return "moveDown"
        End Function

        Public Function MoveUpKey() As String
            Return "moveUp"
        End Function

        Public Function MsgAddAddressKey() As String
            Return "msgAddAddress"
        End Function

        Public Function MsgAddressInUseKey() As String
            Return "msgAddressInUse"
        End Function

        Public Function MsgAdmin4FirmwareUpdKey() As String
            Return "msgAdmin4FirmwareUpd"
        End Function

        Public Function MsgAdminPassChangedSuccessKey() As String
            Return "msgAdminPassChangedSuccess"
        End Function

        Public Function MsgAdminPassMustBe4numbersKey() As String
            Return "msgAdminPassMustBe4numbers"
        End Function

        Public Function MsgAreYouSureDiscardAndNewFileKey() As String
            Return "msgAreYouSureDiscardAndNewFile"
        End Function

        Public Function MsgAreYouSureExitAndDiscardChangesKey() As String
            Return "msgAreYouSureExitAndDiscardChanges"
        End Function

        Public Function MsgAreYouSureToDeleteLumSignKey() As String
            Return "msgAreYouSureToDeleteLumSign"
        End Function

        Public Function MsgAreYouSureToExitKey() As String
            Return "msgAreYouSureToExit"
        End Function

        Public Function MsgAreYouSureToRemoveExtenderWithNameKey() As String
            Return "msgAreYouSureToRemoveExtenderWithName"
        End Function

        Public Function MsgAreYouSureToRemoveWirelessIOWithNameKey() As String
            Return "msgAreYouSureToRemoveWirelessIOWithName"
        End Function

        Public Function MsgAutoDetectionAbortedNoGatewayKey() As String
            Return "msgAutoDetectionAbortedNoGateway"
        End Function

        Public Function MsgAutoDetectionRunningWarningKey() As String
            Return "msgAutoDetectionRunningWarning"
        End Function

        Public Function MsgAvailableSpaceNotEnoughExpAbortedKey() As String
            Return "msgAvailableSpaceNotEnoughExpAborted"
        End Function

        Public Function MsgBatteryCutoffDebounceMustBeBetweenKey() As String
            Return "msgBatteryCutoffDebounceMustBeBetween"
        End Function

        Public Function MsgBatTestRunningKey() As String
            Return "msgBatTestRunning"
        End Function

        Public Function MsgCannotAddPointWithoutGatewayKey() As String
            Return "msgCannotAddPointWithoutGateway"
        End Function

        Public Function MsgcharsdisallowedKey() As String
            Return "msgcharsdisallowed"
        End Function

        Public Function MsgCommandTextIsEmptyKey() As String
            Return "msgCommandTextIsEmpty"
        End Function

        Public Function MsgCommandTextIsNotHexKey() As String
            Return "msgCommandTextIsNotHex"
        End Function

        Public Function MsgCommandTextLengthNotEvenKey() As String
            Return "msgCommandTextLengthNotEven"
        End Function

        Public Function MsgCouldNotCommWithAllGatewaysContinuingIsUnsafeKey() As String
            Return "msgCouldNotCommWithAllGatewaysContinuingIsUnsafe"
        End Function

        Public Function MsgCouldNotFindEventInEventsListKey() As String
            Return "msgCouldNotFindEventInEventsList"
        End Function

        Public Function MsgCouldNotGetGatewayStatusSetSIDAbortedKey() As String
            Return "msgCouldNotGetGatewayStatus_SetSIDAborted"
        End Function

        Public Function MsgCurrentWorkingFilePathKey() As String
            Return "msgCurrentWorkingFilePath"
        End Function

        Public Function MsgDeleteLuminsAfterTargetedSIDRFchangeKey() As String
            Return "msgDeleteLuminsAfterTargetedSIDRFchange"
        End Function

        Public Function MsgDeletingGatewayWarningKey() As String
            Return "msgDeletingGatewayWarning"
        End Function

        Public Function MsgDetectedNewMultiFuncDeviceWithSerialKey() As String
            Return "msgDetectedNewMultiFuncDeviceWithSerial"
        End Function

        Public Function MsgEmailNotValidKey() As String
            Return "msgEmailNotValid"
        End Function

        Public Function MsgEmergencyDebounceMustBeBetweenKey() As String
            Return "msgEmergencyDebounceMustBeBetween"
        End Function

        Public Function MsgEnterFloorPlanNameKey() As String
            Return "msgEnterFloorPlanName"
        End Function

        Public Function MsgEnterFtdiSerialKey() As String
            Return "msgEnterFtdiSerial"
        End Function

        Public Function MsgEnterIpKey() As String
            Return "msgEnterIp"
        End Function

        Public Function MsgEventsSavedOkKey() As String
            Return "msgEventsSavedOk"
        End Function

        Public Function MsgEventsSaveFaultsKey() As String
            Return "msgEventsSaveFaults"
        End Function

        Public Function MsgExtenderModelNotFoundKey() As String
            Return "msgExtenderModelNotFound"
        End Function

        Public Function MsgExtenderNotSetFailureKey() As String
            Return "msgExtenderNotSetFailure"
        End Function

        Public Function MsgFaultDebounceMustBeBetweenKey() As String
            Return "msgFaultDebounceMustBeBetween"
        End Function

        Public Function MsgFileNotExistsKey() As String
            Return "msgFileNotExists"
        End Function

        Public Function MsgFileNotFoundKey() As String
            Return "msgFileNotFound"
        End Function

        Public Function MsgFirmwareUpdInfoKey() As String
            Return "msgFirmwareUpdInfo"
        End Function

        Public Function MsgForcedEmergencyRunningKey() As String
            Return "msgForcedEmergencyRunning"
        End Function

        Public Function MsgForgotPassConfirmationReqKey() As String
            Return "msgForgotPassConfirmationReq"
        End Function

        Public Function MsgFtdiSerialInUseKey() As String
            Return "msgFtdiSerialInUse"
        End Function

        Public Function MsgFtSerialMustBe8charsLongKey() As String
            Return "msgFtSerialMustBe8charsLong"
        End Function

        Public Function MsgGatewayNotSetFailureKey() As String
            Return "msgGatewayNotSetFailure"
        End Function

        Public Function MsgGatewayNotSetKey() As String
            Return "msgGatewayNotSet"
        End Function

        Public Function MsgGwayNameInUseKey() As String
            Return "msgGwayNameInUse"
        End Function

        Public Function MsgHowToStopIdentificationKey() As String
            Return "msgHowToStopIdentification"
        End Function

        Public Function MsgInvalidSMTPportKey() As String
            Return "msgInvalidSMTPport"
        End Function

        Public Function MsgIpInUseKey() As String
            Return "msgIpInUse"
        End Function

        Public Function MsgIpNotValidKey() As String
            Return "msgIpNotValid"
        End Function

        Public Function MsgIxneriaIsOnEvralorTabletKey() As String
            Return "msgIxneriaIsOnEvralorTablet"
        End Function

        Public Function MsgIxneriaIsOnPcKey() As String
            Return "msgIxneriaIsOnPc"
        End Function

        Public Function MsgLampTestRunningKey() As String
            Return "msgLampTestRunning"
        End Function

        Public Function MsglistfullKey() As String
            Return "msglistfull"
        End Function

        Public Function MsgLuminaireNotSetFailureKey() As String
            Return "msgLuminaireNotSetFailure"
        End Function

        Public Function MsgLumModelNotFoundKey() As String
            Return "msgLumModelNotFound"
        End Function

        Public Function MsgLumSignsPositionLockedKey() As String
            Return "msgLumSignsPositionLocked"
        End Function

        Public Function MsgLumsMismatchImportCancelledKey() As String
            Return "msgLumsMismatchImportCancelled"
        End Function

        Public Function MsgLumZoneNotFoundKey() As String
            Return "msgLumZoneNotFound"
        End Function

        Public Function MsgMailNotSentAddSenderKey() As String
            Return "msgMailNotSentAddSender"
        End Function

        Public Function MsgMaxMailRecipientsReachedKey() As String
            Return "msgMaxMailRecipientsReached"
        End Function

        Public Function MsgNameErrorKey() As String
            Return "msgNameError"
        End Function

        Public Function MsgNamingFileExportSuccessKey() As String
            Return "msgNamingFileExportSuccess"
        End Function

        Public Function MsgNamingFileImportFailureWithFaultsKey() As String
            Return "msgNamingFileImportFailureWithFaults"
        End Function

        Public Function MsgNamingFileImportSuccessKey() As String
            Return "msgNamingFileImportSuccess"
        End Function

        Public Function MsgNavigateToMultiFuncDevicesToSelectFuncKey() As String
            Return "msgNavigateToMultiFuncDevicesToSelectFunc"
        End Function

        Public Function MsgNetProfileExistsWant2UseItKey() As String
            Return "msgNetProfileExistsWant2UseIt"
        End Function

        Public Function MsgNewPasswordsDontMatchKey() As String
            Return "msgNewPasswordsDontMatch"
        End Function

        Public Function MsgNewSettingsSameAsOldSetSIDAbortedKey() As String
            Return "msgNewSettingsSameAsOld_SetSIDAborted"
        End Function

        Public Function MsgNoFloorPlansToPrintKey() As String
            Return "msgNoFloorPlansToPrint"
        End Function

        Public Function MsgNoGwaysCantStartBatteryTestKey() As String
            Return "msgNoGwaysCantStartBatteryTest"
        End Function

        Public Function MsgNoGwaysCantStartLampTestKey() As String
            Return "msgNoGwaysCantStartLampTest"
        End Function

        Public Function MsgNoRecipientsTestMailNotSentKey() As String
            Return "msgNoRecipientsTestMailNotSent"
        End Function

        Public Function MsgNoUIDKey() As String
            Return "msgNoUID"
        End Function

        Public Function MsgPanelConnectionErrorKey() As String
            Return "msgPanelConnectionError"
        End Function

        Public Function MsgParentGwayNotFoundKey() As String
            Return "msgParentGwayNotFound"
        End Function

        Public Function MsgpasswordnotchangedKey() As String
            Return "msgpasswordnotchanged"
        End Function

        Public Function MsgpasswordSuccessfullyChangedKey() As String
            Return "msgpasswordSuccessfullyChanged"
        End Function

        Public Function MsgpasswordSuccessfullyKey() As String
            Return "msgpasswordSuccessfully"
        End Function

        Public Function MsgPleaseSelectAnExtenderKey() As String
            Return "msgPleaseSelectAnExtender"
        End Function

        Public Function MsgPleaseSelectAWirelessIOKey() As String
            Return "msgPleaseSelectAWirelessIO"
        End Function

        Public Function MsgPortIsClosedKey() As String
            Return "msgPortIsClosed"
        End Function

        Public Function MsgRFChannelBoundsKey() As String
            Return "msgRFChannelBounds"
        End Function

        Public Function MsgRFChannelMustBeIntKey() As String
            Return "msgRFChannelMustBeInt"
        End Function

        Public Function MsgRssiLevelLimitMustBeBetweenKey() As String
            Return "msgRssiLevelLimitMustBeBetween"
        End Function

        Public Function MsgRUsureDeleteFloorPlanKey() As String
            Return "msgRUsureDeleteFloorPlan"
        End Function

        Public Function MsgRUsureDeleteLuminKey() As String
            Return "msgRUsureDeleteLumin"
        End Function

        Public Function MsgRUsureDeleteSenderEmailKey() As String
            Return "msgRUsureDeleteSenderEmail"
        End Function

        Public Function MsgsavebeforeKey() As String
            Return "msgsavebefore"
        End Function

        Public Function MsgseladrKey() As String
            Return "msgseladr"
        End Function

        Public Function MsgSelectedDeviceAlreadyRegisteredKey() As String
            Return "msgSelectedDeviceAlreadyRegistered"
        End Function

        Public Function MsgSelectedGwayNotExistsKey() As String
            Return "msgSelectedGwayNotExists"
        End Function

        Public Function MsgSelectGatewayModelKey() As String
            Return "msgSelectGatewayModel"
        End Function

        Public Function MsgsellumKey() As String
            Return "msgsellum"
        End Function

        Public Function MsgselzoneKey() As String
            Return "msgselzone"
        End Function

        Public Function MsgSIDmustBe8digitHexKey() As String
            Return "msgSIDmustBe8digitHex"
        End Function

        Public Function MsgSIDmustBeGreaterThanZeroKey() As String
            Return "msgSIDmustBeGreaterThanZero"
        End Function

        Public Function MsgTestDebounceMustBeBetween1Key() As String
            Return "msgTestDebounceMustBeBetween1"
        End Function

        Public Function MsgTimeoutCounterLimitMustBeBetweenKey() As String
            Return "msgTimeoutCounterLimitMustBeBetween"
        End Function

        Public Function MsgUnsavedManufMenuExitKey() As String
            Return "msgUnsavedManufMenuExit"
        End Function

        Public Function MsgwifiConnectedFailKey() As String
            Return "msgwifiConnectedFail"
        End Function

        Public Function MsgwifiConnectedOkKey() As String
            Return "msgwifiConnectedOk"
        End Function

        Public Function MsgWirelessIOModelNotFoundKey() As String
            Return "msgWirelessIOModelNotFound"
        End Function

        Public Function MsgWrongCurrentPassKey() As String
            Return "msgWrongCurrentPass"
        End Function

        Public Function MsgWrongPassKey() As String
            Return "msgWrongPass"
        End Function

        Public Function MsgwrongPasswordKey() As String
            Return "msgwrongPassword"
        End Function

        Public Function MsgwrongzonenumbKey() As String
            Return "msgwrongzonenumb"
        End Function

        Public Function MultifunctionalDevicesKey() As String
            Return "multifunctionalDevices"
        End Function

        Public Function MultifunctionalDevicesTitleKey() As String
            Return "multifunctionalDevicesTitle"
        End Function

        Public Function MX() As String
            Return "[CONFIG UPDATE] Network configuration update cancelled"
        End Function

        Public Function MY() As String
            Return "Finished"
        End Function

        Public Function NamedPipeName() As String
            Return "DradeTorPipe"
        End Function

        Public Function NameKey() As String
            Return "name"
        End Function

        Public Function NamingFileFilter() As String
            Return "Text files (*.txt)|*.txt"
        End Function

        Public Function NamingFileLineFormat() As String
            Return "{0};{1}"
        End Function

        ' ImportNamingFile expects it right after the 8 address digits.
        Public Function NamingFileSeparator() As String
            Return ";"
        End Function

        Public Function NavigateKey() As String
            Return "navigate"
        End Function

        Public Function NetConfigUpdate_CancelUpdateRequest() As String
            Return "[CONFIG UPDATE]  Sendcommand() executed, cancelation, phase1"
        End Function

        Public Function NetConfigUpdate_CancelUpdateRequestToWlessNode() As String
            Return "[CONFIG UPDATE]  Sendcommand() executed, cancelation, node timeout: "
        End Function

        Public Function NetConfigUpdate_ChangeWlessNodesNetParams() As String
            Return "[CONFIG UPDATE]________________________NetConfigUpdate_Start___________________________"
        End Function

        Public Function NetConfigUpdate_GW_To_RestartWithNewIDRequest() As String
            Return "[CONFIG UPDATE]  Sendcommand2Gateway() executed, register to GW, end of transfer"
        End Function

        Public Function NetConfigUpdate_GW_UpdateWithNewID() As String
            Return "[CONFIG UPDATE]  Sendcommand2Gateway() executed: register to GW, 2nd time"
        End Function

        Public Function NetConfigUpdate_GW_WaitingToUpdateWithNewIDRequest() As String
            Return "[CONFIG UPDATE]  Sendcommand2Gateway() executed, Update AP not Gateway"
        End Function

        ' The status fields it resets are parsed as hex.
        Public Function NetConfigUpdate_InitValueNotReceived() As String
            Return "00"
        End Function

        Public Function NetConfigUpdate_NodeStatusesFooter() As String
            Return "[CONFIG UPDATE]________________________________________________________________"
        End Function

        Public Function NetConfigUpdate_NodeStatusesHeader() As String
            Return "[CONFIG UPDATE] All Node_Luminaires that are not registered to NC are: "
        End Function

        Public Function NetConfigUpdate_RequestAllWlessNodesChangeNetParams() As String
            Return "[CONFIG UPDATE]  Sendcommand() executed, gateway timeout"
        End Function

        Public Function NetConfigUpdate_RequestWaitingWlessNodeChangeNetParams() As String
            Return "[CONFIG UPDATE]  Sendcommand() executed, node timeout: "
        End Function

        Public Function NetConfigUpdate_Wait_WllessNode_Update_Now_Command() As String
            Return "[CONFIG UPDATE]  Sendcommand() executed, update now sent to the wireless nodes"
        End Function

        Public Function NetConfigWizardKey() As String
            Return "netConfigWizard"
        End Function

        Public Function network_40Key() As String
            Return "network_40"
        End Function

        Public Function NetworkLevelKey() As String
            Return "networkLevel"
        End Function

        Public Function networkSettings_48Key() As String
            Return "networkSettings_48"
        End Function

        Public Function NetworkSettingsKey() As String
            Return "networkSettings"
        End Function

        Public Function New2PassKey() As String
            Return "new2Pass"
        End Function

        Public Function newfile1Key() As String
            Return "newfile1"
        End Function

        Public Function NewFileKey() As String
            Return "newFile"
        End Function

        Public Function NewpassfieldsmismatchKey() As String
            Return "newpassfieldsmismatch"
        End Function

        Public Function NewPassKey() As String
            Return "newPass"
        End Function

        Public Function NewRecipientEmailKey() As String
            Return "newRecipientEmail"
        End Function

        Public Function NewRFchannelKey() As String
            Return "newRFchannel"
        End Function

        Public Function NewSIDKey() As String
            Return "newSID"
        End Function

        Public Function ni() As String
            Return "."
        End Function

        Public Function no_network_40Key() As String
            Return "no_network_40"
        End Function

        ' Log texts as the older twin (frmInstallationWizard.OlderNetConfigWorker) writes them.
        Public Function NodeStatus_Address() As String
            Return "[CONFIG UPDATE] Lum:"
        End Function

        Public Function NodeStatus_LastStatusReceived() As String
            Return " "
        End Function

        Public Function NodeStatus_RFChannel() As String
            Return " Chn "
        End Function

        Public Function NodeStatus_SID() As String
            Return " SID "
        End Function

        ' Three-character payload prefixes.
        Public Function NodeStatusMessageType() As String
            Return "NS:"
        End Function

        Public Function NodeTypeNotFound() As String
            Return "N/A"
        End Function

        Public Function NoKey() As String
            Return "No"
        End Function

        Public Function NoneKey() As String
            Return "none"
        End Function

        Public Function NoRecipientsText() As String
            Return "No recipients"
        End Function

        Public Function Norway_38Key() As String
            Return "Norway_38"
        End Function

        Public Function NorwegianLanguageName() As String
            Return "no"
        End Function

        Public Function not_ringing_bell_bwKey() As String
            Return "not_ringing_bell_bw"
        End Function

        Public Function NotApplicable() As String
            Return "N/A"
        End Function

        Public Function NotConnectedBatteryKey() As String
            Return "notConnectedBattery"
        End Function

        Public Function NotconnectedKey() As String
            Return "notconnected"
        End Function

        Public Function Note_48Key() As String
            Return "Note_48"
        End Function

        Public Function NotesKey() As String
            Return "notes"
        End Function

        Public Function Nothing_string() As String
            Return "0"
        End Function

        Public Function NotifyEmergencyEventsKey() As String
            Return "notifyEmergencyEvents"
        End Function

        Public Function NotifyFaultEventsKey() As String
            Return "notifyFaultEvents"
        End Function

        Public Function NotifyNormalEventsKey() As String
            Return "notifyNormalEvents"
        End Function

        Public Function NotifyTestEventsKey() As String
            Return "notifyTestEvents"
        End Function

        Public Function NotRegisteredNodesKey() As String
            Return "notRegisteredNodes"
        End Function

        Public Function NotSetKey() As String
            Return "notSet"
        End Function

        Public Function NoValueText() As String
            Return "-"
        End Function

        Public Function NoWifiMessage() As String
            Return "No Wi-Fi adapter is available."
        End Function

        Public Function NozoneenabledKey() As String
            Return "nozoneenabled"
        End Function

        Public Function nq() As String
            Return "Sender e-mail settings"
        End Function

        Public Function nR() As String
            Return "btnSenderEmailSettingSave"
        End Function

        Public Function nS() As String
            Return "Sender e-mail"
        End Function

        Public Function nT() As String
            Return "SMTP port"
        End Function

        Public Function nU() As String
            Return "SMTP host"
        End Function

        Public Function NullErratic() As String
            Return "N/A"
        End Function

        Public Function NumberFormatHex() As String
            Return "X8"
        End Function

        Public Function numFormat() As String
            Return "X8"
        End Function

        Public Function NumofpagestagKey() As String
            Return "numofpagestag"
        End Function

        Public Function nV() As String
            Return "Password"
        End Function

        Public Function nW() As String
            Return "txtoskSenderEmail"
        End Function

        Public Function nX() As String
            Return "txtoskSenderMailServerSmtpPort"
        End Function

        Public Function nY() As String
            Return "frmSetSenderEmail"
        End Function

        Public Function OffcommandtagKey() As String
            Return "offcommandtag"
        End Function

        Public Function OfflineKey() As String
            Return "offline"
        End Function

        Public Function oG() As String
            Return "This is a test e-mail sent by "
        End Function

        Public Function oH() As String
            Return " test e-mail"
        End Function

        Public Function oI() As String
            Return Environment.NewLine
        End Function

        Public Function oj() As String
            Return "Unknown language: {0}"
        End Function

        Public Function oK() As String
            Return "Unknown language: {0}"
        End Function

        Public Function Ok_48Key() As String
            Return "Ok_48"
        End Function

        Public Function oL() As String
            Return "Unknown language: {0}"
        End Function

        Public Function OldPassKey() As String
            Return "oldPass"
        End Function

        Public Function OnlineKey() As String
            Return "online"
        End Function

        Public Function Open_Folder_34Key() As String
            Return "Open_Folder_34"
        End Function

        Public Function Open_Folder_38Key() As String
            Return "Open_Folder_38"
        End Function

        Public Function OpenFileKey() As String
            Return "openFile"
        End Function

        Public Function OtherDevicesAllKey() As String
            Return "otherDevicesAll"
        End Function

        Public Function OtherDevicesCountLabel() As String
            Return "Other devices: "
        End Function

        Public Function OtherDevicesKey() As String
            Return "otherDevices"
        End Function

        Public Function OtherDevicesListKey() As String
            Return "otherDevicesList"
        End Function

        Public Function OtherDevicesStatusTitleKey() As String
            Return "otherDevicesStatusTitle"
        End Function

        Public Function OtherDevicesTitleKey() As String
            Return "otherDevicesTitle"
        End Function

        Public Function OtherDevicesWithFaultsKey() As String
            Return "otherDevicesWithFaults"
        End Function

        Public Function OtherOptionsKey() As String
            Return "otherOptions"
        End Function

        Public Function OtherOptionsTitleKey() As String
            Return "otherOptionsTitle"
        End Function

        Public Function Output_Arrow_smallKey() As String
            Return "Output_Arrow_small"
        End Function

        Public Function Page1Text() As String
            Return "Page 1"
        End Function

        Public Function Page2Text() As String
            Return "Page 2"
        End Function

        Public Function passwordchange_cutKey() As String
            Return "passwordchange_cut"
        End Function

        Public Function PasswordKey() As String
            Return "password"
        End Function

        Public Function PasswordLabelName() As String
            Return "lblManufacturerLoginPassTitle"
        End Function

        Public Function PasswordLabelText() As String
            Return "Password"
        End Function

        Public Function PasswordTextBoxName() As String
            Return "txtoskManufacturerLoginPassword"
        End Function

        Public Function PayloadDetail() As String
            Return "01"
        End Function

        Public Function Pb() As String
            Return "* "
        End Function

        ' Labels ToStandardLabel gives the catalogue codes; ToLocalizedLabel keeps them.
        Public Function PC() As String
            Return "1"
        End Function

        Public Function PD() As String
            Return "2"
        End Function

        Public Function PE() As String
            Return "3"
        End Function

        Public Function Pending_24Key() As String
            Return "Pending_24"
        End Function

        Public Function PercentSuffix() As String
            Return "%"
        End Function

        Public Function PermissionDeniedTitle() As String
            Return "Permission denied"
        End Function

        Public Function PF() As String
            Return "4"
        End Function

        Public Function PG() As String
            Return "5"
        End Function

        Public Function PH() As String
            Return "6"
        End Function

        Public Function PI() As String
            Return "7"
        End Function

        Public Function Picture_29Key() As String
            Return "Picture_29"
        End Function

        Public Function Picture_48Key() As String
            Return "Picture_48"
        End Function

        Public Function PJ() As String
            Return "8"
        End Function

        Public Function PK() As String
            Return "10"
        End Function

        Public Function PL() As String
            Return "11"
        End Function

        Public Function Plus_22Key() As String
            Return "Plus_22"
        End Function

        Public Function Plus_38Key() As String
            Return "Plus_38"
        End Function

        Public Function PM() As String
            Return "12"
        End Function

        Public Function PN() As String
            Return "13"
        End Function

        Public Function PO() As String
            Return "14"
        End Function

        Public Function Point_38Key() As String
            Return "Point_38"
        End Function

        Public Function PointsHiddenColumn01() As String
            Return "Col_Installed"
        End Function

        Public Function PointsHiddenColumn02() As String
            Return "Col_Maintained"
        End Function

        Public Function PointsHiddenColumn03() As String
            Return "Col_FullyCharged"
        End Function

        Public Function PointsHiddenColumn04() As String
            Return "Col_BatteryTest"
        End Function

        Public Function PointsHiddenColumn05() As String
            Return "Col_LampTest"
        End Function

        Public Function PointsHiddenColumn06() As String
            Return "Col_BatteryFault"
        End Function

        Public Function PointsHiddenColumn07() As String
            Return "Col_NotConnectedBattery"
        End Function

        Public Function PointsHiddenColumn08() As String
            Return "Col_LampFault"
        End Function

        Public Function PointsHiddenColumn09() As String
            Return "Col_ChargerFault"
        End Function

        Public Function PointsHiddenColumn10() As String
            Return "Col_MainsFault"
        End Function

        Public Function PointsHiddenColumn11() As String
            Return "Col_InForcedEmergency"
        End Function

        Public Function PointsHiddenColumn12() As String
            Return "Col_Hopcounter"
        End Function

        Public Function PointsHiddenColumn13() As String
            Return "Col_Rssi"
        End Function

        Public Function PointsHiddenColumn14() As String
            Return "Col_EventsCounter"
        End Function

        Public Function PointsHiddenColumn15() As String
            Return "Col_StatusCounter"
        End Function

        Public Function PointsHiddenColumn16() As String
            Return "Col_LumVersion"
        End Function

        Public Function PointsHiddenColumn17() As String
            Return "Col_ModVersion"
        End Function

        Public Function PointsHiddenColumn18() As String
            Return "Col_RC1181version"
        End Function

        Public Function PointsHiddenColumn19() As String
            Return "Col_DimmingLevel"
        End Function

        Public Function PointsHiddenColumn20() As String
            Return "Col_LastAutonomy"
        End Function

        Public Function PointsHiddenColumn21() As String
            Return "Col_LampTestMade"
        End Function

        Public Function PointsReportTitle() As String
            Return "Luminaires"
        End Function

        Public Function PointsWidthColumn1() As String
            Return "Col_Address"
        End Function

        Public Function PointsWidthColumn2() As String
            Return "Col_Name"
        End Function

        Public Function PointsWidthColumn3() As String
            Return "Col_Notes"
        End Function

        Public Function PP() As String
            Return "15"
        End Function

        Public Function PQ() As String
            Return "16"
        End Function

        Public Function PR() As String
            Return "Unknown model"
        End Function

        Public Function preview_smallKey() As String
            Return "preview_small"
        End Function

        Public Function PrimaryLanguageCode() As String
            Return "el"
        End Function

        Public Function Print_38Key() As String
            Return "Print_38"
        End Function

        Public Function Print_48Key() As String
            Return "Print_48"
        End Function

        Public Function print_iconKey() As String
            Return "print_icon"
        End Function

        Public Function printerKey() As String
            Return "printer"
        End Function

        Public Function PrintReportKey() As String
            Return "printReport"
        End Function

        Public Function ProgbarpretextReceiveKey() As String
            Return "progbarpretextReceive"
        End Function

        Public Function ProgbarpretextSendKey() As String
            Return "progbarpretextSend"
        End Function

        Public Function ProgressBarName() As String
            Return "pbarFileCopying"
        End Function

        Public Function pY() As String
            Return "picboxSystemTestOngoing"
        End Function

        ' Countdown shown as minutes:seconds.
        Public Function Qg() As String
            Return "mm:ss"
        End Function

        Public Function QU() As String
            Return "{0} {1}"
        End Function

        Public Function QuaternaryLanguageCode() As String
            Return "sv"
        End Function

        Public Function RangeErrorFormat() As String
            Return "{0} {1} {2} {3}"
        End Function

        Public Function RatioSeparator() As String
            Return "/"
        End Function

        Public Function ReceiveKey() As String
            Return "receive"
        End Function

        Public Function RecentFileMissingPrefix() As String
            Return "The last file "
        End Function

        Public Function RecentFileMissingSuffix() As String
            Return " could not be loaded. A new project is saved at the default path."
        End Function

        Public Function RecipientLabel() As String
            Return "Recipient "
        End Function

        Public Function RecipientsTabTitleKey() As String
            Return "recipientsTabTitle"
        End Function

        Public Function red_circleKey() As String
            Return "red_circle"
        End Function

        Public Function ReEnternewPassKey() As String
            Return "ReEnternewPass"
        End Function

        Public Function RefreshKey() As String
            Return "refresh"
        End Function

        Public Function RegisteredKey() As String
            Return "registered"
        End Function

        Public Function RegisterGatewayKey() As String
            Return "registerGateway"
        End Function

        Public Function RegisterLuminaireOtherKey() As String
            Return "registerLuminaireOther"
        End Function

        Public Function RemainingDevicesKey() As String
            Return "remainingDevices"
        End Function

        Public Function RemoveSelectedKey() As String
            Return "removeSelected"
        End Function

        Public Function Repeater_Add_38Key() As String
            Return "Repeater_Add_38"
        End Function

        Public Function ReportEventsCheckBoxName() As String
            Return "chkSettingsReportEventsDeviceRest"
        End Function

        Public Function ReportEventsCheckBoxText() As String
            Return "Report device reset events"
        End Function

        Public Function ReportFontName() As String
            Return "Microsoft Sans Serif"
        End Function

        Public Function ReportHighEventsToStatusRatioAsFaultKey() As String
            Return "reportHighEventsToStatusRatioAsFault"
        End Function

        Public Function ReportLinePrefix() As String
            Return "  "
        End Function

        Public Function ReportRssiLowerThanThisValueAsFaultKey() As String
            Return "reportRssiLowerThanThisValueAsFault"
        End Function

        Public Function ReporttitleKey() As String
            Return "reporttitle"
        End Function

        Public Function ReqNetConfUpdateFromWlessDevicesKey() As String
            Return "reqNetConfUpdateFromWlessDevices"
        End Function

        Public Function RequestStatus_24Key() As String
            Return "RequestStatus_24"
        End Function

        Public Function RequestStatus_38Key() As String
            Return "RequestStatus_38"
        End Function

        Public Function RequestStatusKey() As String
            Return "requestStatus"
        End Function

        Public Function ReScanKey() As String
            Return "re_scan"
        End Function

        Public Function Reset_38Key() As String
            Return "Reset_38"
        End Function

        Public Function ResetAllEntitiesStatusKey() As String
            Return "resetAllEntitiesStatus"
        End Function

        Public Function ResetFaults_48Key() As String
            Return "ResetFaults_48"
        End Function

        Public Function ResetLuminaire_48Key() As String
            Return "ResetLuminaire_48"
        End Function

        Public Function RestoreKey() As String
            Return "restore"
        End Function

        Public Function RfChannelKey() As String
            Return "rfChannel"
        End Function

        Public Function RfFwVersionKey() As String
            Return "rf_fw_version"
        End Function

        Public Function ringing_bell_black_redKey() As String
            Return "ringing_bell_black_red"
        End Function

        Public Function RQ() As String
            Return "{0} {1} ({2})?"
        End Function

        Public Function RSSI_Tester_smallKey() As String
            Return "RSSI_Tester_small"
        End Function

        Public Function RSSI_TesterKey() As String
            Return "RSSI_Tester"
        End Function

        Public Function RssiLevelKey() As String
            Return "rssiLevel"
        End Function

        Public Function RssiLimitPrefix() As String
            Return " ("
        End Function

        Public Function RssiLimitSuffix() As String
            Return " dBm)"
        End Function

        Public Function RssiTest_38Key() As String
            Return "RssiTest_38"
        End Function

        Public Function RssiTester_Add_38Key() As String
            Return "RssiTester_Add_38"
        End Function

        Public Function RssiTesterConfigKey() As String
            Return "rssiTesterConfig"
        End Function

        Public Function RssiTesterConfigTitleKey() As String
            Return "rssiTesterConfigTitle"
        End Function

        Public Function RssiTesterPointTypeKey() As String
            Return "rssiTesterPointType"
        End Function

        Public Function RunKey() As String
            Return "run"
        End Function

        Public Function Save_38Key() As String
            Return "Save_38"
        End Function

        Public Function save_as_38Key() As String
            Return "save_as_38"
        End Function

        Public Function save_smallKey() As String
            Return "save_small"
        End Function

        Public Function SaveButtonName() As String
            Return "btnManufSettingsSave"
        End Function

        Public Function SaveButtonText() As String
            Return "Save"
        End Function

        Public Function SaveFileAsKey() As String
            Return "saveFileAs"
        End Function

        Public Function SaveFileKey() As String
            Return "saveFile"
        End Function

        Public Function SaveKey() As String
            Return "save"
        End Function

        Public Function ScanKey() As String
            Return "scan"
        End Function

        Public Function ScanningWithDotsKey() As String
            Return "scanningWithDots"
        End Function

        Public Function ScreenSaverSettingsKey() As String
            Return "screenSaverSettings"
        End Function

        Public Function ScreenSizeKey() As String
            Return "screenSize"
        End Function

        Public Function Screwdriver_38Key() As String
            Return "Screwdriver_38"
        End Function

        Public Function Search_38Key() As String
            Return "Search_38"
        End Function

        Public Function Search_48Key() As String
            Return "Search_48"
        End Function

        Public Function SecondaryLanguageCode() As String
            Return "en"
        End Function

        Public Function SecondsKey() As String
            Return "seconds"
        End Function

        Public Function SelectBroadcastCmdKey() As String
            Return "selectBroadcastCmd"
        End Function

        Public Function SelectedSignBG_blueKey() As String
            Return "SelectedSignBG_blue"
        End Function

        Public Function SelectedSignBG_pink_transKey() As String
            Return "SelectedSignBG_pink_trans"
        End Function

        Public Function SelectExtenderKey() As String
            Return "selectExtender"
        End Function

        Public Function SelectGatewayKey() As String
            Return "selectGateway"
        End Function

        Public Function SelectLogfilesToExportTitleKey() As String
            Return "SelectLogfilesToExportTitle"
        End Function

        Public Function SelectLuminaireKey() As String
            Return "selectLuminaire"
        End Function

        Public Function SelectPointTypeKey() As String
            Return "selectPointType"
        End Function

        Public Function SelectTesterKey() As String
            Return "selectTester"
        End Function

        Public Function SelectUnicastCmdKey() As String
            Return "selectUnicastCmd"
        End Function

        Public Function SelectWirelessIOKey() As String
            Return "selectWirelessIO"
        End Function

        Public Function SendCustomCommand() As String
            Return "Send custom command"
        End Function

        Public Function SenderEmailKey() As String
            Return "senderEmail"
        End Function

        Public Function SenderMailKey() As String
            Return "senderMail"
        End Function

        Public Function SenderMailLabel() As String
            Return "Sender e-mail: "
        End Function

        Public Function SenderPassKey() As String
            Return "senderPass"
        End Function

        Public Function SenderTabTitleKey() As String
            Return "senderTabTitle"
        End Function

        Public Function SendKey() As String
            Return "send"
        End Function

        Public Function SendNotificationMailsKey() As String
            Return "sendNotificationMails"
        End Function

        Public Function SendScheduledReportMailsKey() As String
            Return "sendScheduledReportMails"
        End Function

        Public Function SendSetTimeToSendKey() As String
            Return "SendSetTimeToSend"
        End Function

        Public Function SendTestEmailKey() As String
            Return "sendTestEmail"
        End Function

        Public Function SentForcedEmergencyTestKey() As String
            Return "sentForcedEmergencyTest"
        End Function

        Public Function SentStartBatteryTestKey() As String
            Return "sentStartBatteryTest"
        End Function

        Public Function SentStartLampTestKey() As String
            Return "sentStartLampTest"
        End Function

        Public Function SentStopTestKey() As String
            Return "sentStopTest"
        End Function

        Public Function SerialKey() As String
            Return "serial"
        End Function

        Public Function SerialnumtagKey() As String
            Return "serialnumtag"
        End Function

        Public Function Services_38Key() As String
            Return "Services_38"
        End Function

        Public Function SetBackgroundKey() As String
            Return "setBackground"
        End Function

        Public Function SetBrightnessMethod() As String
            Return "WmiSetBrightness"
        End Function

        Public Function SetSidRfTitleKey() As String
            Return "setSidRfTitle"
        End Function

        Public Function SetTagKey() As String
            Return "setTag"
        End Function

        Public Function Settings_48Key() As String
            Return "Settings_48"
        End Function

        Public Function SettingsKey() As String
            Return "settings"
        End Function

        Public Function SettingsSectionTitle() As String
            Return "Settings"
        End Function

        Public Function SettingsTabName() As String
            Return "tabSettings"
        End Function

        Public Function SettingsTabText() As String
            Return "Settings"
        End Function

        Public Function SettingsViewErrorSource() As String
            Return "Settings view"
        End Function

        Public Function ShowExtraCommandsKey() As String
            Return "showExtraCommands"
        End Function

        Public Function ShowPassKey() As String
            Return "showPass"
        End Function

        Public Function ShowStatisticsKey() As String
            Return "showStatistics"
        End Function

        Public Function SidFormat() As String
            Return "X8"
        End Function

        Public Function SignalKey() As String
            Return "signal"
        End Function

        Public Function SignNotFoundMessage() As String
            Return "No luminaire sign is selected."
        End Function

        Public Function sleep_26Key() As String
            Return "sleep_26"
        End Function

        Public Function SmallIcon290057Key() As String
            Return "SmallIcon290057"
        End Function

        Public Function SmallIcon290073Key() As String
            Return "SmallIcon290073"
        End Function

        Public Function SmallIcon290152Key() As String
            Return "SmallIcon290152"
        End Function

        Public Function SmallIcon290172Key() As String
            Return "SmallIcon290172"
        End Function

        Public Function SmallIcon290173Key() As String
            Return "SmallIcon290173"
        End Function

        Public Function SmallIconGroupAKey() As String
            Return "SmallIconGroupA"
        End Function

        Public Function SmallIconGroupBKey() As String
            Return "SmallIconGroupB"
        End Function

        Public Function SmallIconGroupCKey() As String
            Return "SmallIconGroupC"
        End Function

        Public Function SoftwareVersionKey() As String
            Return "softwareVersion"
        End Function

        Public Function SourceKey() As String
            Return "source"
        End Function

        Public Function spectrum_analysis_40Key() As String
            Return "spectrum_analysis_40"
        End Function

        Public Function SpectrumAnalysisKey() As String
            Return "spectrumAnalysis"
        End Function

        Public Function SpiCommErrorKey() As String
            Return "spiCommError"
        End Function

        Public Function SpotSmallIcon290171Key() As String
            Return "SpotSmallIcon290171"
        End Function

        Public Function SpotSmallIcon290177Key() As String
            Return "SpotSmallIcon290177"
        End Function

        Public Function Spread_38Key() As String
            Return "Spread_38"
        End Function

        Public Function SrcBatteryKey() As String
            Return "srcBattery"
        End Function

        Public Function SrcChargerKey() As String
            Return "srcCharger"
        End Function

        Public Function SrcCodeKey() As String
            Return "srcCode"
        End Function

        Public Function SrcExtensionKey() As String
            Return "srcExtension"
        End Function

        Public Function SrcGatewayKey() As String
            Return "srcGateway"
        End Function

        Public Function SrcKeypadsKey() As String
            Return "srcKeypads"
        End Function

        Public Function SrcLoopKey() As String
            Return "srcLoop"
        End Function

        Public Function SrcLuminaireKey() As String
            Return "srcLuminaire"
        End Function

        Public Function SrcNoKey() As String
            Return "srcNo"
        End Function

        Public Function SrcOutputAKey() As String
            Return "srcOutputA"
        End Function

        Public Function SrcOutputBKey() As String
            Return "srcOutputB"
        End Function

        Public Function SrcOutputCKey() As String
            Return "srcOutputC"
        End Function

        Public Function SrcOutputDKey() As String
            Return "srcOutputD"
        End Function

        Public Function SrcOutputsKey() As String
            Return "srcOutputs"
        End Function

        Public Function SrcPanelKey() As String
            Return "srcPanel"
        End Function

        Public Function SrcPcKey() As String
            Return "srcPc"
        End Function

        Public Function SrcPointKey() As String
            Return "srcPoint"
        End Function

        Public Function SrcSystemKey() As String
            Return "srcSystem"
        End Function

        Public Function SrcTimersKey() As String
            Return "srcTimers"
        End Function

        Public Function SrcWirelessIOKey() As String
            Return "srcWirelessIO"
        End Function

        Public Function SrcZoneKey() As String
            Return "srcZone"
        End Function

        Public Function start_extender_img_en_big2Key() As String
            Return "start_extender_img_en_big2"
        End Function

        Public Function start_extender_img_gr_big2Key() As String
            Return "start_extender_img_gr_big2"
        End Function

        Public Function start_extender_img_nor_big2Key() As String
            Return "start_extender_img_nor_big2"
        End Function

        Public Function start_gateway_img_en_big3Key() As String
            Return "start_gateway_img_en_big3"
        End Function

        Public Function start_gateway_img_gr_big3Key() As String
            Return "start_gateway_img_gr_big3"
        End Function

        Public Function start_gateway_img_nor_big3Key() As String
            Return "start_gateway_img_nor_big3"
        End Function

        Public Function start_lum_img_en_big2Key() As String
            Return "start_lum_img_en_big2"
        End Function

        Public Function start_lum_img_gr_big2Key() As String
            Return "start_lum_img_gr_big2"
        End Function

        Public Function start_lum_img_nor_big2Key() As String
            Return "start_lum_img_nor_big2"
        End Function

        Public Function start_tester_img_en_big2Key() As String
            Return "start_tester_img_en_big2"
        End Function

        Public Function start_tester_img_gr_big2Key() As String
            Return "start_tester_img_gr_big2"
        End Function

        Public Function start_tester_img_nor_big2Key() As String
            Return "start_tester_img_nor_big2"
        End Function

        Public Function StartBatteryTest_48Key() As String
            Return "StartBatteryTest_48"
        End Function

        Public Function StartKey() As String
            Return "start"
        End Function

        Public Function StartLampTest_38Key() As String
            Return "StartLampTest_38"
        End Function

        Public Function StartLampTest_48Key() As String
            Return "StartLampTest_48"
        End Function

        Public Function StatusCounterKey() As String
            Return "statusCounter"
        End Function

        Public Function StatusesKey() As String
            Return "statuses"
        End Function

        Public Function StatusKey() As String
            Return "status"
        End Function

        Public Function StatusRequestSentToLuminaireLog() As String
            Return "Request status sent to luminaire "
        End Function

        Public Function StopTest_48Key() As String
            Return "StopTest_48"
        End Function

        Public Function StopTestSentToLuminaireLog() As String
            Return "Stop test sent to luminaire "
        End Function

        Public Function String1Key() As String
            Return "String1"
        End Function

        Public Function SubmitCommand() As String
            Return "Send"
        End Function

        Public Function Subtract_26_in_48pxCanvasKey() As String
            Return "Subtract_26_in_48pxCanvas"
        End Function

        Public Function Subtract_26Key() As String
            Return "Subtract_26"
        End Function

        Public Function SuccessKey() As String
            Return "success"
        End Function

        Public Function SumKey() As String
            Return "sum"
        End Function

        Public Function Sweden_38Key() As String
            Return "Sweden_38"
        End Function

        Public Function Swiss_Army_Knife_38Key() As String
            Return "Swiss_Army_Knife_38"
        End Function

        Public Function switch11Key() As String
            Return "switch11"
        End Function

        Public Function SwitchKey() As String
            Return "switch"
        End Function

        Public Function SwitchZeroKey() As String
            Return "SwitchZero"
        End Function

        Public Function Synchronize_50Key() As String
            Return "Synchronize_50"
        End Function

        Public Function SystemIDKey() As String
            Return "systemID"
        End Function

        Public Function SystemSourceName() As String
            Return "System"
        End Function

        Public Function TabInfoKey() As String
            Return "TabInfo"
        End Function

        Public Function TableLayoutPanel1Name() As String
            Return "TableLayoutPanel1"
        End Function

        Public Function TabletInfoKey() As String
            Return "tabletInfo"
        End Function

        Public Function TabletSourceText() As String
            Return "Tablet"
        End Function

        Public Function TabNotVisibleMessage() As String
            Return "This page is not available."
        End Function

        Public Function TabPanelKey() As String
            Return "TabPanel"
        End Function

        Public Function TabPointsKey() As String
            Return "TabPoints"
        End Function

        Public Function TabSettingsNotificationsTitleKey() As String
            Return "tabSettingsNotificationsTitle"
        End Function

        Public Function TargetGatewayKey() As String
            Return "targetGateway"
        End Function

        Public Function TechCodeKey() As String
            Return "TechCode"
        End Function

        Public Function TechInfoKey() As String
            Return "techInfo"
        End Function

        Public Function TechInfoLabel() As String
            Return "Technician: "
        End Function

        Public Function technician_smallBWKey() As String
            Return "technician_smallBW"
        End Function

        Public Function technician_smallKey() As String
            Return "technician_small"
        End Function

        Public Function TechnicianKey() As String
            Return "technician"
        End Function

        Public Function TechPasswordKey() As String
            Return "techPassword"
        End Function

        Public Function TechPhoneKey() As String
            Return "techPhone"
        End Function

        Public Function TechTelephoneLabel() As String
            Return "Telephone: "
        End Function

        Public Function TertiaryLanguageCode() As String
            Return "no"
        End Function

        Public Function TestDebounceLabelName() As String
            Return "lblSettingsHowManyTimesTestDebounce"
        End Function

        Public Function TestDebounceLabelText() As String
            Return "Test debounce (times)"
        End Function

        Public Function TestDebouncePanelName() As String
            Return "tlpSettingsHowManyTimesTestDebounce"
        End Function

        Public Function TestDebounceTextBoxName() As String
            Return "txtoskTimesTestDebounceLimit"
        End Function

        Public Function TestMailBodySuffix() As String
            Return "."
        End Function

        Public Function TestMailSentMessage() As String
            Return "Test e-mail sent."
        End Function

        Public Function TestsKey() As String
            Return "tests"
        End Function

        Public Function thumbs_up_22x22Key() As String
            Return "thumbs_up_22x22"
        End Function

        Public Function thumbs_up_32x32Key() As String
            Return "thumbs_up_32x32"
        End Function

        Public Function TimeoutCounterLimitKey() As String
            Return "timeoutCounterLimit"
        End Function

        Public Function TimetagKey() As String
            Return "timetag"
        End Function

        Public Function TimeToSend_48Key() As String
            Return "TimeToSend_48"
        End Function

        Public Function TimeToSendKey() As String
            Return "timeToSend"
        End Function

        Public Function TitleConfirmNeededKey() As String
            Return "titleConfirmNeeded"
        End Function

        Public Function TitleErrorKey() As String
            Return "titleError"
        End Function

        Public Function TitleInfoKey() As String
            Return "titleInfo"
        End Function

        Public Function TitleLabelName() As String
            Return "lblSelectLogFilesTitle"
        End Function

        Public Function TitleLabelText() As String
            Return "Select log files to export"
        End Function

        Public Function TitleText() As String
            Return "Manufacturer menu"
        End Function

        Public Function ToastRXfromNotRegGwayFTDIKey() As String
            Return "toastRXfromNotRegGwayFTDI"
        End Function

        Public Function ToastRXfromNotRegGwayIPKey() As String
            Return "toastRXfromNotRegGwayIP"
        End Function

        Public Function ToKey() As String
            Return "ToText"
        End Function

        Public Function TotalFoundKey() As String
            Return "totalFound"
        End Function

        Public Function TotalpointstagKey() As String
            Return "totalpointstag"
        End Function

        Public Function TwiceAmonthKey() As String
            Return "twiceAmonth"
        End Function

        Public Function txtoskCurrentPass_Name() As String
            Return "txtoskCurrentPass"
        End Function

        Public Function txtoskCustomCmdBytes_Name() As String
            Return "txtoskCustomCmdBytes"
        End Function

        Public Function txtoskNewPass2_Name() As String
            Return "txtoskNewPass2"
        End Function

        Public Function txtoskSenderMailServerSmtpHost_Name() As String
            Return "txtoskSenderMailServerSmtpHost"
        End Function

        Public Function txtoskSenderPass_Name() As String
            Return "txtoskSenderPass"
        End Function

        Public Function TypeKey() As String
            Return "type"
        End Function

        Public Function United_Kingdom_iconKey() As String
            Return "United_Kingdom_icon"
        End Function

        Public Function UnknownLanguageFormat() As String
            Return "Unknown language: {0}"
        End Function

        Public Function UnknownSourceFolder() As String
            Return "Export"
        End Function

        Public Function UnsetText() As String
            Return ""
        End Function

        Public Function Up_Arrow_48Key() As String
            Return "Up_Arrow_48"
        End Function

        Public Function UpdateConfigurationKey() As String
            Return "updateConfiguration"
        End Function

        Public Function UpdateNowKey() As String
            Return "updateNow"
        End Function

        Public Function UpdateSelectedKey() As String
            Return "updateSelected"
        End Function

        Public Function UpdateWirelessParams() As String
            Return "Wireless Nodes Init({0}/{1})"
        End Function

        Public Function UpdGwayNetConfKey() As String
            Return "updGwayNetConf"
        End Function

        Public Function USB_cut_green_compleKey() As String
            Return "USB_cut_green_comple"
        End Function

        Public Function USB_cut_red_compleKey() As String
            Return "USB_cut_red_comple"
        End Function

        Public Function USB_Gateway_Model_NameKey() As String
            Return "USB_Gateway_Model_Name"
        End Function

        Public Function UsbDriveKey() As String
            Return "usbDrive"
        End Function

        Public Function UsbDrivesComboName() As String
            Return "cboxUSBdrives"
        End Function

        Public Function UsbDriveTitleName() As String
            Return "lblUSBdriveTitle"
        End Function

        Public Function UsbDriveTitleText() As String
            Return "USB drive"
        End Function

        Public Function user2Key() As String
            Return "user2"
        End Function

        Public Function User_38Key() As String
            Return "User_38"
        End Function

        Public Function User_48_squaredKey() As String
            Return "User_48_squared"
        End Function

        Public Function user_icon_smallBWKey() As String
            Return "user_icon_smallBW"
        End Function

        Public Function user_icon_smallKey() As String
            Return "user_icon_small"
        End Function

        Public Function UserKey() As String
            Return "user"
        End Function

        Public Function UserLevelKey() As String
            Return "userLevel"
        End Function

        Public Function ValidatorChars() As String
            Return "0123456789ABCDEFabcdef"
        End Function

        Public Function VersionDetail() As String
            Return "02"
        End Function

        Public Function VersionFormat() As String
            Return "{0}.{1}"
        End Function

        Public Function VersionKey() As String
            Return "version"
        End Function

        Public Function VersionPrefix() As String
            Return "v"
        End Function

        Public Function Visible_40Key() As String
            Return "Visible_40"
        End Function

        Public Function web_address_48Key() As String
            Return "web_address_48"
        End Function

        Public Function WeekdaysKey() As String
            Return "weekdays"
        End Function

        Public Function WeekendsKey() As String
            Return "weekends"
        End Function

        Public Function WeeklyKey() As String
            Return "weekly"
        End Function

        Public Function WidthKey() As String
            Return "width"
        End Function

        Public Function WiFi_Router_Add_48Key() As String
            Return "WiFi_Router_Add_48"
        End Function

        Public Function WiFi_Router_Edit_48Key() As String
            Return "WiFi_Router_Edit_48"
        End Function

        Public Function WiFi_Router_Remove_48Key() As String
            Return "WiFi_Router_Remove_48"
        End Function

        Public Function WifiConnectedFailKey() As String
            Return "wifiConnectedFail"
        End Function

        Public Function WifiConnectedOkKey() As String
            Return "wifiConnectedOk"
        End Function

        Public Function WIFIKey() As String
            Return "WIFI"
        End Function

        Public Function WiFiRouter_48Key() As String
            Return "WiFiRouter_48"
        End Function

        Public Function windows8_tablet_48_info_downsideKey() As String
            Return "windows8_tablet_48_info_downside"
        End Function

        Public Function WirelessIO_EvralorKey() As String
            Return "WirelessIO_Evralor"
        End Function

        Public Function WirelessIO_HoneywellKey() As String
            Return "WirelessIO_Honeywell"
        End Function

        Public Function WirelessIOKey() As String
            Return "wirelessIO"
        End Function

        Public Function WirelessIOPointTypeKey() As String
            Return "wirelessIOPointType"
        End Function

        Public Function WirelessNetConfigWizardTitleKey() As String
            Return "WirelessNetConfigWizardTitle"
        End Function

        Public Function WithNameKey() As String
            Return "withName"
        End Function

        Public Function WrongIPnumKey() As String
            Return "wrongIPnum"
        End Function

        Public Function WrongPasswordKey() As String
            Return "wrongPassword"
        End Function

        Public Function YesKey() As String
            Return "Yes"
        End Function

        Public Function ZoneKey() As String
            Return "zone"
        End Function

        Public Function Zonenotset2Key() As String
            Return "zonenotset2"
        End Function

        Public Function ZonenotsetKey() As String
            Return "zonenotset"
        End Function

        Public Function ZoomIn_48Key() As String
            Return "ZoomIn_48"
        End Function

        Public Function ZoomOut_48Key() As String
            Return "ZoomOut_48"
        End Function

        Public Function ZSetEnabledKey() As String
            Return "ZSetEnabled"
        End Function

        Public Function ZSetNameKey() As String
            Return "ZSetName"
        End Function

        Public Function ZSetZoneKey() As String
            Return "ZSetZone"
        End Function

    End Module

End Namespace
