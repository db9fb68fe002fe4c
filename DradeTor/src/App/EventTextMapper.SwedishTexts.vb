' Switches the running interface to Swedish. It records the choice in the shared settings and
' shows the Swedish flag. It copies Swedish texts from SwedishStrings into shared string fields
' that later messages, dialogs and titles read, and rewrites captions, column headers and cell
' values on the main form directly. Labels that can show one of several states are translated by
' comparing their current text with the field values from before this call, so each field is
' overwritten only after its comparisons. A single Try covers everything, and Option Compare Text
' makes every = string comparison in this file case-insensitive.
Option Compare Text

Imports System.Management
Imports Support

Namespace App
Partial Module EventTextMapper

    ''' <summary>
    ''' Must run on the thread that owns the main form, because it reads and writes FrmMain controls
    ''' through the My.Forms default instance. It can be called at startup, when the comparison
    ''' fields are still Nothing, or on a later language change, when those fields hold the previous
    ''' language's texts. Order inside the method matters for the toggling labels: every "If label =
    ''' field" test must come before that field is reassigned further down.
    ''' </summary>
    Public Sub ApplySwedishTexts()
        Try
            Dim currentlang = SettingsModule.Settings.Language
            ' The language setting changes first, before any text is touched. If an exception is
            ' thrown later, the setting already says Swedish even though some controls may still
            ' show the previous language.
            SettingsModule.Settings.Language = AppStrings.LanguageOption4()
            ' Only the small flag picture box on the main form changes here; the picture box's
            ' other properties stay as they were.
            My.Forms.FrmMain.picboxLanguageSettingFlag.BackgroundImage = LocalizedImages.Sweden_38
            ' The field assignments in this block change no control by themselves. Only code that
            ' reads these fields after this call sees the Swedish text, so dialogs or messages
            ' already built keep their old wording.
            cboxselectlum = SwedishStrings.cboxselectlum
            cboxselectzone = SwedishStrings.cboxselectzone
            cboxselectadr = SwedishStrings.cboxselectadr
            btnaddnexttag = SwedishStrings.btnaddnexttag
            btnaddclosetag = SwedishStrings.btnaddclosetag
            btncanceltag = SwedishStrings.btncanceltag
            ' The checkbox-related field takes the same installed text that is later used for the
            ' Installed grid column header and the insert-point checkbox, so all three stay
            ' consistent.
            ChBoxPointInstalltag = SwedishStrings.installed
            ' Validation and prompt messages for point entry (zone number, full list, missing
            ' luminaire, zone or address selection, save reminder) are replaced as a group.
            msgwrongzonenumb = SwedishStrings.msgwrongzonenumb
            msglistfull = SwedishStrings.msglistfull
            msgsellum = SwedishStrings.msgsellum
            msgselzone = SwedishStrings.msgselzone
            msgseladr = SwedishStrings.msgseladr
            msgsavebefore = SwedishStrings.msgsavebefore
            ' The connection error and firmware result texts come from source members whose names
            ' differ in casing or prefix from the target fields, so a search by one name may not
            ' find the other.
            msgpanelconnectionerror = SwedishStrings.msgPanelConnectionError
            msgfirmwareUpdSuccess = SwedishStrings.firmwareUpdSuccess
            msgfirmwareUpdFail = SwedishStrings.firmwareUpdFail
            firmwareDLComplete = SwedishStrings.firmwareDLcomplete
            newpassfieldsmismatch = SwedishStrings.newpassfieldsmismatch
            msgnotconnected = SwedishStrings.notconnected
            ' The report title, file name, date and page count tags are kept as separate fields so
            ' report-building code can place each one independently.
            reporttitle = SwedishStrings.reporttitle
            filenametag = SwedishStrings.filenametag
            datetag = SwedishStrings.datetag

            numofpagestag = SwedishStrings.numofpagestag


            ' The disabled tag and the IP number error are grouped with the function test tags
            ' below as short labels and single messages.
            disabledtag = SwedishStrings.disabledtag
            wrongIPnum = SwedishStrings.wrongIPnum

            funcnotsettag = SwedishStrings.funcnotsettag
            functesttag = SwedishStrings.functesttag


            attag = SwedishStrings.attag
            ' Two capacity tests each get an enabled and a disabled wording, which makes four
            ' separate strings rather than one string with a state inserted.
            capacitytest1Enabledtag = SwedishStrings.capacityTest1EnabledTag
            capacitytest2Enabledtag = SwedishStrings.capacityTest2EnabledTag
            capacitytest1Disabledtag = SwedishStrings.capacityTest1DisabledTag
            capacitytest2Disabledtag = SwedishStrings.capacityTest2DisabledTag

            nozoneenabled = SwedishStrings.nozoneenabled

            ' The "not set" and "not available" texts come in two variants each (zonenotset and
            ' zonenotset2, addrnotset and addrnotset2). Both variants are copied, so callers
            ' choosing either one get Swedish.
            lumtotals = SwedishStrings.lumtotals
            addrnotavailable = SwedishStrings.addrnotavailable
            addrnotset = SwedishStrings.addrnotset
            zonenotset = SwedishStrings.zonenotset
            zonenotset2 = SwedishStrings.zonenotset2
            addrnotset2 = SwedishStrings.addrnotset2
            ' The yes and no words are taken from SwedishStrings.Yes and SwedishStrings.No; the no
            ' word is stored in NoLabel rather than a field named after it.
            yes = SwedishStrings.Yes
            NoLabel = SwedishStrings.No

            ' Password-related feedback (disallowed characters, wrong password, changed or
            ' unchanged) and the file-not-found message are replaced together.
            msgcharsdisallowed = SwedishStrings.msgcharsdisallowed
            msgwrongpassword = SwedishStrings.msgwrongPassword

            msgpasswordsuccessfullychanged = SwedishStrings.msgpasswordSuccessfully
            msgpasswordnotchanged = SwedishStrings.msgpasswordnotchanged
            msgfilenotfound = SwedishStrings.msgFileNotFound

            ' The confirmation, admin requirement and info texts for firmware updates are taken
            ' together, so a firmware update dialog opened after this call is fully Swedish.
            msgUpdateFirmwareRUsure = SwedishStrings.areyousureUpdateFirmware
            msgAdmin4FirmwareUpd = SwedishStrings.msgAdmin4FirmwareUpd
            msgFirmwareUpdInfo = SwedishStrings.msgFirmwareUpdInfo

            ' These messages cover gateway lookup and address conflicts when points are added or
            ' edited.
            msgPortIsClosed = SwedishStrings.msgPortIsClosed
            msgParentGwayNotFound = SwedishStrings.msgParentGwayNotFound
            msgAddAddress = SwedishStrings.msgAddAddress
            msgGatewayNotSet = SwedishStrings.msgGatewayNotSet
            msgSelectedGwayNotExists = SwedishStrings.msgSelectedGwayNotExists
            msgAddressInUse = SwedishStrings.msgAddressInUse
            msgSelectGatewayModel = SwedishStrings.msgSelectGatewayModel


            ' Input prompts, save results and duplicate checks for FTDI serials, gateway names and
            ' IPs are replaced here, along with delete confirmations for floor plans and
            ' luminaires.
            msgEnterFtdiSerial = SwedishStrings.msgEnterFtdiSerial
            msgEnterIp = SwedishStrings.msgEnterIp
            msgAreYouSureToExit = SwedishStrings.msgAreYouSureToExit
            msgEnterFloorPlanName = SwedishStrings.msgEnterFloorPlanName
            msgEventsSavedOk = SwedishStrings.msgEventsSavedOk
            msgEventsSaveFaults = SwedishStrings.msgEventsSaveFaults
            msgFileNotExists = SwedishStrings.msgFileNotExists
            msgFtdiSerialInUse = SwedishStrings.msgFtdiSerialInUse
            msgGwayNameInUse = SwedishStrings.msgGwayNameInUse
            msgIpInUse = SwedishStrings.msgIpInUse
            msgIpNotValid = SwedishStrings.msgIpNotValid
            msgNoUID = SwedishStrings.msgNoUID
            msgNameError = SwedishStrings.msgNameError
            msgLumModelNotFound = SwedishStrings.msgLumModelNotFound
            msgLumZoneNotFound = SwedishStrings.msgLumZoneNotFound
            msgRUsureDeleteFloorPlan = SwedishStrings.msgRUsureDeleteFloorPlan
            msgRUsureDeleteLumin = SwedishStrings.msgRUsureDeleteLumin

            ' The three dialog title strings (confirm, error, info) are paired with the message
            ' fields above whenever a message box is built after this call.
            titleConfirmNeeded = SwedishStrings.titleConfirmNeeded
            titleError = SwedishStrings.titleError
            titleInfo = SwedishStrings.titleInfo

            ' Two toast texts are stored separately for frames received from an unregistered
            ' gateway, one for the FTDI connection and one for the IP connection.
            toastRXfromNotRegGwayFTDI = SwedishStrings.toastRXfromNotRegGwayFTDI
            toastRXfromNotRegGwayIP = SwedishStrings.toastRXfromNotRegGwayIP

            msgDeletingGatewayWarning = SwedishStrings.msgDeletingGatewayWarning
            msgRUsureDeleteSenderEmail = SwedishStrings.msgRUsureDeleteSenderEmail

            msgAdminPassMustBe4numbers = SwedishStrings.msgAdminPassMustBe4numbers
            msgWrongCurrentPass = SwedishStrings.msgWrongCurrentPass
            msgNewPasswordsDontMatch = SwedishStrings.msgNewPasswordsDontMatch

            ' These three messages check raw command text for emptiness, even length and hex
            ' content, which matches a hex string where each byte takes two characters.
            msgCommandTextIsEmpty = SwedishStrings.msgCommandTextIsEmpty
            msgCommandTextLengthNotEven = SwedishStrings.msgCommandTextLengthNotEven
            msgCommandTextIsNotHex = SwedishStrings.msgCommandTextIsNotHex

            ' Failure and selection prompts for adding luminaires, extenders and wireless IO
            ' devices, plus the serial length and registration checks, are replaced here.
            msgCannotAddPointWithoutGateway = SwedishStrings.msgCannotAddPointWithoutGateway
            msgLuminaireNotSetFailure = SwedishStrings.msgLuminaireNotSetFailure
            msgExtenderNotSetFailure = SwedishStrings.msgExtenderNotSetFailure
            msgPleaseSelectAnExtender = SwedishStrings.msgPleaseSelectAnExtender
            msgPleaseSelectAWirelessIO = SwedishStrings.msgPleaseSelectAWirelessIO
            msgExtenderModelNotFound = SwedishStrings.msgExtenderModelNotFound
            msgWirelessIOModelNotFound = SwedishStrings.msgWirelessIOModelNotFound
            msgFtSerialMustBe8charsLong = SwedishStrings.msgFtSerialMustBe8charsLong
            msgGatewayNotSetFailure = SwedishStrings.msgGatewayNotSetFailure
            msgAreYouSureDiscardAndNewFile = SwedishStrings.msgAreYouSureDiscardAndNewFile
            msgSelectedDeviceAlreadyRegistered = SwedishStrings.msgSelectedDeviceAlreadyRegistered

            ' The auto detection warnings and the event lookup failure are single full-sentence
            ' messages; none of them is built from pieces.
            msgAutoDetectionAbortedNoGateway = SwedishStrings.msgAutoDetectionAbortedNoGateway
            msgAutoDetectionRunningWarning = SwedishStrings.msgAutoDetectionRunningWarning

            msgCouldNotFindEventInEventsList = SwedishStrings.msgCouldNotFindEventInEventsList

            ' Mail recipient limit, discard confirmation and missing sender or recipient messages
            ' for the email feature are replaced here.
            msgMaxMailRecipientsReached = SwedishStrings.msgMaxMailRecipientsReached
            msgAreYouSureExitAndDiscardChanges = SwedishStrings.msgAreYouSureExitAndDiscardChanges
            msgNoRecipientsTestMailNotSent = SwedishStrings.msgNoRecipientsTestMailNotSent
            msgMailNotSentAddSender = SwedishStrings.msgMailNotSentAddSender

            ' Naming file import and export results, including the mismatch case that cancels an
            ' import, are replaced here.
            msgLumsMismatchImportCancelled = SwedishStrings.msgLumsMismatchImportCancelled
            msgNamingFileImportSuccess = SwedishStrings.msgNamingFileImportSuccess
            msgNamingFileImportFailureWithFaults = SwedishStrings.msgNamingFileImportFailureWithFaults
            msgNamingFileExportSuccess = SwedishStrings.msgNamingFileExportSuccess

            ' The removal confirmations for extenders and wireless IO are worded with a name, and
            ' their fields end in WithName; the withName and line fields set below are short words
            ' rather than full sentences.
            msgAreYouSureToDeleteLumSign = SwedishStrings.msgAreYouSureToDeleteLumSign
            msgAreYouSureToRemoveExtenderWithName = SwedishStrings.msgAreYouSureToRemoveExtenderWithName
            msgAreYouSureToRemoveWirelessIOWithName = SwedishStrings.msgAreYouSureToRemoveWirelessIOWithName


            ' Admin password, working file path, manufacturer menu exit and email or SMTP
            ' validation messages are replaced here.
            msgAdminPassChangedSuccess = SwedishStrings.msgAdminPassChangedSuccess
            msgCurrentWorkingFilePath = SwedishStrings.msgCurrentWorkingFilePath
            msgUnsavedManufMenuExit = SwedishStrings.msgUnsavedManufMenuExit
            msgWrongPass = SwedishStrings.msgWrongPass
            msgEmailNotValid = SwedishStrings.msgEmailNotValid
            msgInvalidSMTPport = SwedishStrings.msgInvalidSMTPport

            withName = SwedishStrings.withName
            line = SwedishStrings.line

            ' The two target fields take their text from source members with different names
            ' (msgIxneriaIsOnEvralorTablet and msgIxneriaIsOnPc), so renaming either side needs
            ' both names updated.
            ixneriaRunningOnEvralorTablet = SwedishStrings.msgIxneriaIsOnEvralorTablet
            ixneriaRunningOnPC = SwedishStrings.msgIxneriaIsOnPc

            ' RF channel and SID validation messages, plus the warning about gateways that could
            ' not be reached, are replaced here.
            msgRFChannelMustBeInt = SwedishStrings.msgRFChannelMustBeInt
            msgRFChannelBounds = SwedishStrings.msgRFChannelBounds
            msgSIDmustBe8digitHex = SwedishStrings.msgSIDmustBe8digitHex
            msgSIDmustBeGreaterThanZero = SwedishStrings.msgSIDmustBeGreaterThanZero
            msgCouldNotCommWithAllGatewaysContinuingIsUnsafe = SwedishStrings.msgCouldNotCommWithAllGatewaysContinuingIsUnsafe

            ' These three texts describe a lamp test, a battery test or a forced emergency already
            ' in progress. They are separate from the running-title fields updated near the end of
            ' the method.
            msgLampTestRunning = SwedishStrings.msgLampTestRunning
            msgBatTestRunning = SwedishStrings.msgBatTestRunning
            msgForcedEmergencyRunning = SwedishStrings.msgForcedEmergencyRunning

            ' The "must be between" messages in this stretch sit next to the short words _and and
            ' seconds. The field is named _and because And is a Visual Basic keyword, and the
            ' source member is reached through the bracket-escaped form [And].
            msgFaultDebounceMustBeBetween = SwedishStrings.msgFaultDebounceMustBeBetween

            _and = SwedishStrings.[And]

            msgTimeoutCounterLimitMustBeBetween = SwedishStrings.msgTimeoutCounterLimitMustBeBetween

            seconds = SwedishStrings.seconds

            msgRssiLevelLimitMustBeBetween = SwedishStrings.msgRssiLevelLimitMustBeBetween
            ' The lamp and battery test refusals when no gateway exists, and the empty floor plan
            ' print message, sit among the debounce range messages.
            msgNoGwaysCantStartLampTest = SwedishStrings.msgNoGwaysCantStartLampTest
            msgNoGwaysCantStartBatteryTest = SwedishStrings.msgNoGwaysCantStartBatteryTest
            msgNoFloorPlansToPrint = SwedishStrings.msgNoFloorPlansToPrint

            msgEmergencyDebounceMustBeBetween = SwedishStrings.msgEmergencyDebounceMustBeBetween
            msgTestDebounceMustBeBetween1 = SwedishStrings.msgTestDebounceMustBeBetween1
            msgBatteryCutoffDebounceMustBeBetween = SwedishStrings.msgBatteryCutoffDebounceMustBeBetween

            ' Messages for locked sign positions, newly detected multifunction devices, stopping
            ' identification and the forgot-password confirmation are replaced here.
            msgLumSignsPositionLocked = SwedishStrings.msgLumSignsPositionLocked
            msgDetectedNewMultiFuncDeviceWithSerial = SwedishStrings.msgDetectedNewMultiFuncDeviceWithSerial
            msgNavigateToMultiFuncDevicesToSelectFunc = SwedishStrings.msgNavigateToMultiFuncDevicesToSelectFunc
            msgHowToStopIdentification = SwedishStrings.msgHowToStopIdentification
            msgForgotPassConfirmationReq = SwedishStrings.msgForgotPassConfirmationReq

            ' The send and receive buttons are written directly on the form, unlike the field-only
            ' assignments above.
            My.Forms.FrmMain.btnSend.Text = SwedishStrings.send
            My.Forms.FrmMain.btnReceive.Text = SwedishStrings.receive

            ' If this is the startup translation (first run), OR, if the text has not changed, then just translate.
            If (My.Forms.FrmMain.ovlHomeSwitchUserLevel.ValueName = adminLogin) Or (adminLogin Is Nothing) Then
                ' Visual Basic string rules treat Nothing as an empty string, so a Nothing field
                ' also matches an empty caption. The Is Nothing test covers the first call, when
                ' the fields are still Nothing and the caption still holds its designer text. Or
                ' evaluates both operands, which is harmless here.
                My.Forms.FrmMain.ovlHomeSwitchUserLevel.ValueName = SwedishStrings.adminLogin
            ElseIf My.Forms.FrmMain.ovlHomeSwitchUserLevel.ValueName = adminLogout Then
                ' If the caption matches neither the old login nor the old logout text, for
                ' example because it was set to something else, it is left unchanged.
                My.Forms.FrmMain.ovlHomeSwitchUserLevel.ValueName = SwedishStrings.adminLogout
            End If

            ' These two fields must be overwritten only after the comparison above. If they were
            ' set first, a caption still showing the previous language's login text would be
            ' compared with the Swedish value, match nothing, and keep the old text.
            adminLogin = SwedishStrings.adminLogin
            adminLogout = SwedishStrings.adminLogout


            ' The caution bubble texts for new addresses, names, IPs and serials are stored as
            ' fields; the first one goes into bubbleAddNewAddress, without the caution prefix.
            bubbleAddNewAddress = SwedishStrings.CautionBubbleAddNewAddress
            cautionBubbleAddNewName = SwedishStrings.CautionBubbleAddNewName
            cautionBubbleAddNewIP = SwedishStrings.CautionBubbleAddNewIP
            cautionBubbleAddNewSerial = SwedishStrings.CautionBubbleAddNewSerial

            ' Default device names used for new extenders, wireless IO and testers are replaced,
            ' so only devices created after this call get Swedish defaults; existing device names
            ' are not touched.
            defaultExtenderName = SwedishStrings.defaultExtenderName
            defaultWirelessIOName = SwedishStrings.defaultWirelessIOName
            defaultTesterName = SwedishStrings.defaultTesterName

            ' The selection prompts for each point type and for testers are stored for later
            ' views; no control is changed here.
            selectLuminaire = SwedishStrings.selectLuminaire
            selectExtender = SwedishStrings.selectExtender
            selectWirelessIO = SwedishStrings.selectWirelessIO
            selectPointType = SwedishStrings.selectPointType
            selectTester = SwedishStrings.selectTester


            ' The floor plan title is kept in a field here and is also written directly to the
            ' insert floor plan label further down, so both paths show Swedish.
            lblInsertNewFloorPlanTitle = SwedishStrings.insertNewFloorPlanTitle

            ' The two SID abort messages cover a failed gateway status read and a request whose
            ' new settings equal the old ones.
            msgCouldNotGetGatewayStatus_SetSIDAborted = SwedishStrings.msgCouldNotGetGatewayStatus_SetSIDAborted
            msgNewSettingsSameAsOld_SetSIDAborted = SwedishStrings.msgNewSettingsSameAsOld_SetSIDAborted

            ' Home View
            With My.Forms.FrmMain
                ' The main navigation buttons get their captions first inside the With block,
                ' which binds once to the default FrmMain instance for all following member
                ' accesses.
                .btnShowHomeView.Text = SwedishStrings.home
                .btnShowLuminairesView.Text = SwedishStrings.luminaires
                .btnShowGatewaysView.Text = SwedishStrings.gateways
                .btnShowFloorPlansView.Text = SwedishStrings.floorPlans
                .btnShowEvents.Text = SwedishStrings.events
                .btnShowSettings.Text = SwedishStrings.settings
                .btnShowOtherDevices.Text = SwedishStrings.otherDevices

                ' The home overview tiles are relabelled through their ValueName property; the
                ' counts they display are not touched, only the captions.
                .ovlHomeLumsSum.ValueName = SwedishStrings.lumsAll
                .ovlHomeLumsAllFault.ValueName = SwedishStrings.lumsWithFaults
                .ovlHomeLumsInEmergency.ValueName = SwedishStrings.lumsInEmergency
                .ovlHomeLumsOnTest.ValueName = SwedishStrings.lumsInTest
                .ovlHomeGatewaysSum.ValueName = SwedishStrings.gatewaysAll
                .ovlHomeGatewaysAllFaults.ValueName = SwedishStrings.gatewaysWithFaults
                .ovlHomeOtherDevicesSum.ValueName = SwedishStrings.otherDevicesAll
                .ovlHomeOtherDevicesAllFaults.ValueName = SwedishStrings.otherDevicesWithFaults
                .ovlHomeShowFileActionsTab.ValueName = SwedishStrings.file
                .ovlHomeOtherOptions.ValueName = SwedishStrings.otherOptions
                .ovlHomeBroadcastCommands.ValueName = SwedishStrings.broadcastCmd
                .ovlHomeInfo.ValueName = SwedishStrings.information
                .ovlHomeTabletInfo.ValueName = SwedishStrings.tabletInfo

                .ovlHomeAllFaults.ValueName = SwedishStrings.allFaultsList
                ' The section titles on the home view are plain label texts.
                .lblHomeLuminaireStatusTitle.Text = SwedishStrings.luminairesStatusTitle
                .lblHomeFaultsTitle.Text = SwedishStrings.faultsTitle
                .lblHomeGatewaysStatusTitle.Text = SwedishStrings.gatewaysStatusTitle
                .lblHomeOtherDevicesStatusTitle.Text = SwedishStrings.otherDevicesTitle
                .lblHomeCommonActionsTitle.Text = SwedishStrings.commonActionsTitle

                ' Other Options View
                .btnOtherOptionsGoBack.Text = SwedishStrings.back
                ' The other options view title and its tile captions follow.
                .lblOtherOptionsTitle.Text = SwedishStrings.otherOptionsTitle

                .ovlOtherOptsAddPoint.ValueName = SwedishStrings.addPoint
                .ovlOtherOptsResetEntitiesStatus.ValueName = SwedishStrings.resetAllEntitiesStatus
                .ovlOtherOptsAutoDetection.ValueName = SwedishStrings.autoDetection
                .ovlOtherOptsExportNamingFile.ValueName = SwedishStrings.exportNamingFile
                .ovlOtherOptsImportNamingFile.ValueName = SwedishStrings.importNamingFile
                .ovlOtherOptsPrintReport.ValueName = SwedishStrings.printReport
                .ovlOtherOptsInstallWizard.ValueName = SwedishStrings.netConfigWizard
                .ovlOtherOptsMultifuncDevices.ValueName = SwedishStrings.multifunctionalDevices
                .ovlOtherOptsManualInstallTool.ValueName = SwedishStrings.manualInstallationTool
                .ovlOtherOptsRssiTest.ValueName = SwedishStrings.rssiTesterConfig
                .ovlOtherOptsSpectrumAnalysis.ValueName = SwedishStrings.spectrumAnalysis

                ' Settings View
                .btnSettingsNetSettings.Text = SwedishStrings.networkSettings
                ' Only the three settings sub-view buttons shown are relabelled here; other
                ' settings captions come in the later Settings block.
                .btnSettingsDateTimeSettings.Text = SwedishStrings.dateTimeSettings
                .btnSettingsScreensaverSettings.Text = SwedishStrings.screenSaverSettings

                ' Other Options View
                .ovlOtherOptsCheck4Update.ValueName = SwedishStrings.checkForUpdate
                ' These three tiles belong to the other options view even though they are written
                ' after the settings buttons; order within the With block has no effect on the
                ' result.
                .ovlOtherOptsExportLogfilesToUSB.ValueName = SwedishStrings.exportLogFilesUSB
                .ovlOtherOptsConfigureIpGateway.ValueName = SwedishStrings.configureIpGateway

                ' Luminaires View
                .ovlLuminairesLumsSum.ValueName = SwedishStrings.lumsAll
                ' The luminaires view tiles reuse the same strings as the home and system test
                ' tiles, so a wording change in one of those source strings shows up in all three
                ' views.
                .ovlLuminairesLumsOnline.ValueName = SwedishStrings.lumsOnline
                .ovlLuminairesLumsOffline.ValueName = SwedishStrings.gatewaysOffline
                .ovlLuminairesLumsAllFault.ValueName = SwedishStrings.lumsWithFaults
                .ovlLuminairesLumsInEmergency.ValueName = SwedishStrings.lumsInEmergency
                .ovlLuminairesLumsBatteryFault.ValueName = SwedishStrings.lumsBatteryFault
                .ovlLuminairesLumsLampFault.ValueName = SwedishStrings.lumsLampFault
                .ovlLuminairesLumsOnTest.ValueName = SwedishStrings.lumsInTest
                ' The search label and its hint text on the luminaires view are relabelled here.
                .lblLuminairesSearch.Text = SwedishStrings.lumsSearch
                .lblLuminairesSearchInfo.Text = SwedishStrings.lumsSearchInfo
                .ovlLuminairesAddNew.ValueName = SwedishStrings.addLuminaire

                ' Create the Luminaires List
                .lblLumListTitle.Text = SwedishStrings.luminairesList
                ' Each header is looked up through the Index of the designer column field rather
                ' than a fixed number, so adding or moving columns in the designer does not break
                ' these lines.
                .DGVpoints.Columns(.Col_Zone.Index).HeaderText = SwedishStrings.zone
                .DGVpoints.Columns(.Col_Name.Index).HeaderText = SwedishStrings.name
                .DGVpoints.Columns(.Col_Gateway.Index).HeaderText = SwedishStrings.gateway

                .DGVpoints.Columns(.Col_Type.Index).HeaderText = SwedishStrings.type
                .DGVpoints.Columns(.Col_Installed.Index).HeaderText = SwedishStrings.installed
                .DGVpoints.Columns(.Col_Luminaire.Index).HeaderText = SwedishStrings.luminaire
                .DGVpoints.Columns(.Col_Duration.Index).HeaderText = SwedishStrings.duration
                .DGVpoints.Columns(.Col_Maintained.Index).HeaderText = SwedishStrings.maintained
                .DGVpoints.Columns(.Col_Notes.Index).HeaderText = SwedishStrings.notes

                .DGVpoints.Columns(.Col_FullyCharged.Index).HeaderText = SwedishStrings.fullyCharged
                .DGVpoints.Columns(.Col_BatteryTest.Index).HeaderText = SwedishStrings.batteryTest
                .DGVpoints.Columns(.Col_LampTest.Index).HeaderText = SwedishStrings.lampTest
                .DGVpoints.Columns(.Col_BatteryFault.Index).HeaderText = SwedishStrings.batteryCapacityFault
                .DGVpoints.Columns(.Col_NotConnectedBattery.Index).HeaderText = SwedishStrings.notConnectedBattery
                .DGVpoints.Columns(.Col_LampFault.Index).HeaderText = SwedishStrings.lampFault
                .DGVpoints.Columns(.Col_ChargerFault.Index).HeaderText = SwedishStrings.chargerFault
                .DGVpoints.Columns(.Col_MainsFault.Index).HeaderText = SwedishStrings.mainsFault
                .DGVpoints.Columns(.Col_Hopcounter.Index).HeaderText = SwedishStrings.hopCounter
                ' The events column of the points grid reuses the events string that also captions
                ' the Events navigation button.
                .DGVpoints.Columns(.Col_EventsCounter.Index).HeaderText = SwedishStrings.events
                .DGVpoints.Columns(.Col_StatusCounter.Index).HeaderText = SwedishStrings.statuses
                .DGVpoints.Columns(.Col_LumVersion.Index).HeaderText = SwedishStrings.lumVersion
                .DGVpoints.Columns(.Col_ModVersion.Index).HeaderText = SwedishStrings.moduleVersion
                .DGVpoints.Columns(.Col_RC1181version.Index).HeaderText = SwedishStrings.rf_fw_version
                .DGVpoints.Columns(.Col_DimmingLevel.Index).HeaderText = SwedishStrings.dimmingLevel
                .DGVpoints.Columns(.Col_LastAutonomy.Index).HeaderText = SwedishStrings.lastAutonomy

                ' Rows already in the grid keep their type as a number in the cell Tag, and only
                ' the visible Value is rebuilt from it. An empty grid simply skips the loop. A Tag
                ' that is not a boxed Integer makes DirectCast throw, which jumps to the Catch and
                ' leaves every later text untranslated.
                For i As Integer = 0 To .DGVpoints.Rows.Count - 1
                    ' Example: a Tag holding 2 is cast to the PointType member with value 2, and
                    ' GetPointTypeTextSwedish returns the Swedish name shown in the cell.
                    Dim NodeTypeint As Integer = DirectCast(.DGVpoints.Rows(i).Cells(.Col_Type.Index).Tag, Integer)
                    .DGVpoints.Rows(i).Cells(.Col_Type.Index).Value = GetPointTypeTextSwedish(CType(NodeTypeint, DradeTor.GenDef.PointType))
                Next

                ' Luminaire Details View
                .btnLumDetailsGoBack.Text = SwedishStrings.back
                ' Luminaire details view buttons and status signs are relabelled. The online sign
                ' is handled after the With block because it depends on the old online and offline
                ' fields.
                .btnLumDetailsRequestStatusCmd.Text = SwedishStrings.requestStatus
                .btnLumDetailsMoreCommands.Text = SwedishStrings.moreCommands
                .btnLumDetailsEdit.Text = SwedishStrings.edit
                .btnLumDetailsDelete.Text = SwedishStrings.delete
                .lblLumDetailsLiveStatusTitle.Text = SwedishStrings.lastStatus
                .lblLumDetailsEmergencySign.Text = SwedishStrings.inEmergency
                .lblLumDetailsFaultSign.Text = SwedishStrings.fault

                ' File View
                .btnFileGoBack.Text = SwedishStrings.back
                ' The file view title and its new, open, save and save-as tiles are relabelled
                ' here.
                .lblFileTitle.Text = SwedishStrings.fileTitle
                .ovlFileNew.ValueName = SwedishStrings.newFile
                .ovlFileOpen.ValueName = SwedishStrings.openFile
                .ovlFileSaveFile.ValueName = SwedishStrings.saveFile
                .ovlFileSaveFileAs.ValueName = SwedishStrings.saveFileAs

            End With


            ' The online and offline fields still hold the previous language's text at this point;
            ' they are overwritten near the end of the method. On a first call with an empty label
            ' and both fields Nothing, the first test is true, because Nothing equals an empty
            ' string, and the label becomes the Swedish online text. A label matching neither
            ' stays as it is.
            If My.Forms.FrmMain.lblLumDetailsOnlineSign.Text = online Then
                My.Forms.FrmMain.lblLumDetailsOnlineSign.Text = SwedishStrings.online
            ElseIf My.Forms.FrmMain.lblLumDetailsOnlineSign.Text = offline Then
                My.Forms.FrmMain.lblLumDetailsOnlineSign.Text = SwedishStrings.offline
            End If
            ' These fields carry labels for a single luminaire's live status values. Only the
            ' strings change here; no displayed value is recomputed.
            lastStatusTimestamp = SwedishStrings.lastStatusTimestamp
            rssiLevel = SwedishStrings.rssiLevel
            networkLevel = SwedishStrings.networkLevel

            hopCounter = SwedishStrings.hopCounter

            ' Fault and battery condition names are replaced; chargeFault takes its text from
            ' chargerFault, so the field and source names differ.
            batteryCharging = SwedishStrings.batteryCharging
            fullyCharged = SwedishStrings.fullyCharged
            batteryCapacityFault = SwedishStrings.batteryCapacityFault
            lampFault = SwedishStrings.lampFault
            chargeFault = SwedishStrings.chargerFault
            mainsFault = SwedishStrings.mainsFault
            notConnectedBattery = SwedishStrings.notConnectedBattery
            batteryCutOff = SwedishStrings.batteryCutOff
            spiCommError = SwedishStrings.spiCommError
            batteryVoltage = SwedishStrings.batteryVoltage
            lampCurrent = SwedishStrings.lampCurrent
            dimmingLevel = SwedishStrings.dimmingLevel
            chargeCurrent = SwedishStrings.chargeCurrent
            lastAutonomy = SwedishStrings.lastAutonomy

            ' The version, model, module and RF firmware label fields follow; modelOfLuminaire and
            ' rc1181version read from source members with different names.
            version = SwedishStrings.version

            modelOfLuminaire = SwedishStrings.luminaireModel
            moduleVersion = SwedishStrings.moduleVersion
            rc1181version = SwedishStrings.rf_fw_version
            moduleType = SwedishStrings.moduleType

            ' These are the counter and timing label fields for a luminaire's communication
            ' statistics.
            messageCounter = SwedishStrings.messageCounter
            latencyCounter = SwedishStrings.latencyCounter
            eventsCounter = SwedishStrings.eventsCounter
            statusCounter = SwedishStrings.statusCounter
            timeToSend = SwedishStrings.timeToSend
            lastPacketType = SwedishStrings.lastPacketType

            ' Every event row is re-rendered from three Tags (category, source and description),
            ' each holding the enum value the row was created with. The date and name cells are
            ' left as they are because they hold data, not translated text.
            For i As Integer = 0 To My.Forms.FrmMain.DGVevents.Rows.Count - 1
                ' DirectCast needs the Tag to hold a boxed value of exactly this enum type or its
                ' underlying integer type; anything else throws and ends the method through the
                ' Catch.
                Dim EventCategoryTypeInt As DradeTor.GenDef.eventCategoryType = DirectCast(My.Forms.FrmMain.DGVevents.Rows(i).Cells(My.Forms.FrmMain.Col_EventCategory.Index).Tag, DradeTor.GenDef.eventCategoryType)
                My.Forms.FrmMain.DGVevents.Rows(i).Cells(My.Forms.FrmMain.Col_EventCategory.Index).Value = GetCategoryTextSwedish(EventCategoryTypeInt)

                Dim EventSourceInt As DradeTor.GenDef.eventSource = DirectCast(My.Forms.FrmMain.DGVevents.Rows(i).Cells(My.Forms.FrmMain.Col_EventSource.Index).Tag, DradeTor.GenDef.eventSource)
                My.Forms.FrmMain.DGVevents.Rows(i).Cells(My.Forms.FrmMain.Col_EventSource.Index).Value = GetSourceTextSwedish(EventSourceInt)

                Dim EventDescriptionTypeInt As DradeTor.GenDef.eventDescription = DirectCast(My.Forms.FrmMain.DGVevents.Rows(i).Cells(My.Forms.FrmMain.Col_EventDescription.Index).Tag, DradeTor.GenDef.eventDescription)
                My.Forms.FrmMain.DGVevents.Rows(i).Cells(My.Forms.FrmMain.Col_EventDescription.Index).Value = GetEventDescriptionSwedish(EventDescriptionTypeInt)
            Next


            With My.Forms.FrmMain
                ' The insert point view's visible captions are set here, and the button texts
                ' reuse the add-next, add-close and cancel strings that were also stored in fields
                ' at the start.
                .btnInsertPointGoBack.Text = SwedishStrings.back
                .lblInsertPointName.Text = SwedishStrings.name
                .chkInsertPointInstalled.Text = SwedishStrings.installed
                ' Three field labels reuse the combo box prompt strings, so the label above each
                ' combo reads the same as the prompt stored earlier in cboxselectlum,
                ' cboxselectzone and cboxselectadr.
                .lblInsertPointSelectModel.Text = SwedishStrings.cboxselectlum
                .lblInsertPointSelectZone.Text = SwedishStrings.cboxselectzone
                .lblInsertPointAddress.Text = SwedishStrings.cboxselectadr
                .lblInsertPointSelectGateway.Text = SwedishStrings.cboxselectGateway
                .lblInsertPointNotes.Text = SwedishStrings.notes
                .gboxInsertPointDuration.Text = SwedishStrings.insertpointDuration
                .gboxInsertPointMaintained.Text = SwedishStrings.maintained
                .btnInsertPointAddNext.Text = SwedishStrings.btnaddnexttag
                .btnInsertPointAddFinish.Text = SwedishStrings.btnaddclosetag
                .btnInsertPointCancel.Text = SwedishStrings.btncanceltag
            End With
            ' The title texts for the generic, luminaire, extender and wireless IO variants are
            ' only stored in fields; this method does not write any of them to the insert point
            ' title label.
            lblInsertPointTitleText = SwedishStrings.insertPoint
            lblInsertPointLuminaire_TitleText = SwedishStrings.insertPointLuminaire
            lblInsertPointExtender_TitleText = SwedishStrings.insertPointExtender
            lblInsertPointWirelessIO_TitleText = SwedishStrings.InsertPointWirelessIO
            btnInsertPointText = SwedishStrings.btnaddnexttag
            btnInsertPointEndText = SwedishStrings.btnaddclosetag

            ' The default luminaire name and the edit-title fields for luminaires, extenders and
            ' wireless IO are replaced together.
            defaultLumName = SwedishStrings.defaultLuminName
            editLuminaireX = SwedishStrings.editLuminaireX
            editExtenderX = SwedishStrings.editExtenderX
            editWirelessIOX = SwedishStrings.editWirelessIOX

            ' Admin Login
            With My.Forms.FrmMain
                ' The admin login view captions, including the wrong-password label, are replaced
                ' here whether or not that label is visible at the time.
                .lblAdminLoginWrongPass.Text = SwedishStrings.wrongPassword
                .lblAdminLoginAdminTitle.Text = SwedishStrings.administrator
                .lblAdminLoginPassTitle.Text = SwedishStrings.password
                .btnAdminLoginGoBack.Text = SwedishStrings.back
                .btnAdminLoginLogin.Text = SwedishStrings.login
                .lblAdminForgotPass.Text = SwedishStrings.forgotPass
            End With

            ' Settings
            With My.Forms.FrmMain
                ' The general settings tab is relabelled; the several Set buttons share one setTag
                ' string.
                .lblSettingsTabTitle.Text = SwedishStrings.settings
                .tabSettingsGeneral.Text = SwedishStrings.general
                .lblSettingsTimeoutCounterLimit.Text = SwedishStrings.timeoutCounterLimit
                .chkSettingsLowRssiAsFault.Text = SwedishStrings.reportRssiLowerThanThisValueAsFault
                .btnSetDebounceLimit.Text = SwedishStrings.setTag
                .btnSetTimeoutCounterLimit.Text = SwedishStrings.setTag
                .btnSettingsLowRssiLimitSet.Text = SwedishStrings.setTag
                .btnSettingsChangeAdminPass.Text = SwedishStrings.changeAdminPass
                .btnSettingsManufacturerMenu.Text = SwedishStrings.manufacturerMenu


                ' The tests tab comes next; the function test section title uses the lampTest
                ' string rather than a dedicated title.
                .tabSettingsTests.Text = SwedishStrings.tests

                .lblSettingsFunctionTestTitle.Text = SwedishStrings.lampTest
                .lblFunctionTestIntervalRunEveryTitle.Text = SwedishStrings.run
                .lblFunctionTestIntervalAtTitle.Text = SwedishStrings.attag
                .btnSettingsFunctionTestSet.Text = SwedishStrings.setTag

                .lblSettingsBatteryTestTitle.Text = SwedishStrings.batteryTest
                ' Both capacity test checkboxes get the same enabled caption, while their Set
                ' buttons share setTag.
                .chkSettingsCapacityTestEnabled1.Text = SwedishStrings.enabled
                .chkSettingsCapacityTestEnabled2.Text = SwedishStrings.enabled
                .btnSettingsCapacityTest1Set.Text = SwedishStrings.setTag
                .btnSettingsCapacityTest2Set.Text = SwedishStrings.setTag

                ' The fault debounce label is a single caption; the range message for its value
                ' was stored among the message fields earlier.
                .lblSettingsHowManyTimesFaultDebounce.Text = SwedishStrings.faultNotificationDebounceTitle

                ' The notifications tab and its checkboxes and buttons are relabelled here.
                .tabSettingsNotifications.Text = SwedishStrings.tabSettingsNotificationsTitle
                .chkBuzzerBeep.Text = SwedishStrings.buzzerBeep
                .btnBuzzerTest.Text = SwedishStrings.buzzerTest
                .chkSettingsNotificationsNotifyFault.Text = SwedishStrings.notifyFaultEvents
                .chkSettingsNotificationsNotifyNormal.Text = SwedishStrings.notifyNormalEvents
                .chkSettingsNotificationsNotifyTest.Text = SwedishStrings.notifyTestEvents
                .chkSettingsNotificationsNotifyEmergency.Text = SwedishStrings.notifyEmergencyEvents
                .chkSettingsEmailsSendScheduledReportMails.Text = SwedishStrings.sendScheduledReportMails
                .btnSettingsEmailsSendScheduledReportMailsIntervalSet.Text = SwedishStrings.setTag
                .chkSettingsEmailsSendNotificationMails.Text = SwedishStrings.sendNotificationMails


                ' Email Settings View
                .lblSettingsEmailsInfo.Text = SwedishStrings.emailNotificationsInfo
                ' The email settings view is relabelled; notSet inside this With block is an
                ' ordinary field, not a form member, because it has no leading dot.
                .lblHowToConfigureEmail.Text = SwedishStrings.howToConfigEmail
                .lblHowToMailServerHostAndPort.Text = SwedishStrings.howToMailServerHostAndPort
                .tabEmailSettingsSender.Text = SwedishStrings.senderTabTitle
                .tabEmailSettingsRecipients.Text = SwedishStrings.recipientsTabTitle
                .lblSettingEmailSenderTitle.Text = SwedishStrings.senderEmail
                notSet = SwedishStrings.notSet
                .btnSettingsEmailsSendTestMail.Text = SwedishStrings.sendTestEmail


                ' Gateways View
                .lblGatewaysTitle.Text = SwedishStrings.gateways
                ' The gateways view tiles, list title and sum label are relabelled here.
                .ovlGatewaysAddNew.ValueName = SwedishStrings.addGateway
                .ovlGatewaysEditSelected.ValueName = SwedishStrings.editGateway
                .ovlGatewaysDeleteSelected.ValueName = SwedishStrings.deleteGateway
                .lblGatewaysListTitle.Text = SwedishStrings.gatewaysList
                .lblGatewaysListSumTitle.Text = SwedishStrings.sum
                ' The gateway grid headers are again looked up by each designer column's Index.
                .DGVgateways.Columns(.Col_GatewayName.Index).HeaderText = SwedishStrings.name

                .DGVgateways.Columns(.Col_GatewayIPSerial.Index).HeaderText = SwedishStrings.ipOrSerial
                .DGVgateways.Columns(.Col_GatewayConnStatus.Index).HeaderText = SwedishStrings.status
                .DGVgateways.Columns(.Col_GatewayRFChannel.Index).HeaderText = SwedishStrings.rfChannel
                .DGVgateways.Columns(.Col_GatewayVersion.Index).HeaderText = SwedishStrings.version
                .DGVgateways.Columns(.Col_GatewayRCmodVersion.Index).HeaderText = SwedishStrings.rf_fw_version
                .DGVgateways.Columns(.Col_GatewayLumsCount.Index).HeaderText = SwedishStrings.luminaires
                .DGVgateways.Columns(.Col_GatewayExtendersCount.Index).HeaderText = SwedishStrings.extenders
                .DGVgateways.Columns(.Col_GatewayWirelessIOCount.Index).HeaderText = SwedishStrings.wirelessIO
                .DGVgateways.Columns(.Col_GatewayNotRegNodesCount.Index).HeaderText = SwedishStrings.notRegisteredNodes
                .DGVgateways.Columns(.Col_GatewayModel.Index).HeaderText = SwedishStrings.model

                ' The connection status cell of each gateway row is rebuilt from the GatewayStatus
                ' value kept in its Tag. The other cells hold names, addresses and counts and are
                ' left alone.
                For i As Integer = 0 To .DGVgateways.Rows.Count - 1
                    Dim GwayStatusInt As DradeTor.GenDef.GatewayStatus = DirectCast(.DGVgateways.Rows(i).Cells(.Col_GatewayConnStatus.Index).Tag, DradeTor.GenDef.GatewayStatus)
                    .DGVgateways.Rows(i).Cells(.Col_GatewayConnStatus.Index).Value = GetGatewayStatusTextSwedish(GwayStatusInt)
                Next ' Gateways view

                ' Insert Gateway View
                .btnInsertGatewayGoBack.Text = SwedishStrings.back
                ' The insert gateway view captions are set here; its title also goes into a field
                ' just after the With block.
                .lblInsertGatewayTitle.Text = SwedishStrings.insertGateway
                .lblInsertGatewaySelectGateway.Text = SwedishStrings.selectGateway
                .lblInsertGatewayName.Text = SwedishStrings.name
                .lblInsertGatewaySysID.Text = SwedishStrings.systemID
                .lblInsertGatewayFTserial.Text = SwedishStrings.ftSerialNumber
                .gboxInsertGatewayConnectionType.Text = SwedishStrings.connectionType
                .btnInsertGatewayAddNext.Text = SwedishStrings.btnaddnexttag
                .btnInsertGatewayAddFinish.Text = SwedishStrings.btnaddclosetag
                .btnInsertGatewayCancel.Text = SwedishStrings.btncanceltag
            End With

            ' The edit and insert gateway titles and button texts are stored for code that
            ' switches the gateway form between add and edit, along with the save caption and the
            ' SID/RF button caption.
            editGatewayTitleText = SwedishStrings.editGatewayTitle
            lblInsertGatewayTitleText = SwedishStrings.insertGateway
            btnInsertGatewayText = SwedishStrings.btnaddnexttag
            btnInsertGatewayEndText = SwedishStrings.btnaddclosetag
            save = SwedishStrings.save
            setSidRfBtnTitle = SwedishStrings.setSidRfTitle


            With My.Forms.FrmMain
                ' Events View
                .lblEventsListTitle.Text = SwedishStrings.eventsList
                ' The events view header texts are set here. These header lines spell out
                ' My.Forms.FrmMain inside the With block, which refers to the same default
                ' instance as the leading dot.
                .btnEventsListExport.Text = SwedishStrings.eventsExport
                .btnEventsListClear.Text = SwedishStrings.eventsClear
                .DGVevents.Columns(My.Forms.FrmMain.Col_EventDateTime.Index).HeaderText = SwedishStrings.datetag
                .DGVevents.Columns(My.Forms.FrmMain.Col_EventCategory.Index).HeaderText = SwedishStrings.category
                .DGVevents.Columns(My.Forms.FrmMain.Col_EventName.Index).HeaderText = SwedishStrings.name
                .DGVevents.Columns(My.Forms.FrmMain.Col_EventSource.Index).HeaderText = SwedishStrings.source
                .DGVevents.Columns(My.Forms.FrmMain.Col_EventDescription.Index).HeaderText = SwedishStrings.description

                ' Unlike the detail view's sign, this one has an Is Nothing fallback on offline.
                ' On a first call with a non-empty designer caption, the online test fails and the
                ' fallback makes the label the Swedish offline text. With an empty caption the
                ' online test wins instead, because Nothing equals an empty string.
                If .lblTitleBarOnlineSign.Text = online Then
                    .lblTitleBarOnlineSign.Text = SwedishStrings.online
                ElseIf .lblTitleBarOnlineSign.Text = offline Or (offline Is Nothing) Then
                    .lblTitleBarOnlineSign.Text = SwedishStrings.offline
                End If
                ' The fault, in-test and in-emergency signs in the title bar always take fixed
                ' texts, so they need no comparison.
                .lblTitleBarFaultSign.Text = SwedishStrings.fault
                .lblTitleBarInTestSign.Text = SwedishStrings.inTest
                .lblTitleBarInEmergencySign.Text = SwedishStrings.inEmergency


                ' Information View
                .btnInfoGoBack.Text = SwedishStrings.back
                ' The information view labels are replaced here; both Set buttons use setTag.
                .lblTabInfoTitle.Text = SwedishStrings.informationTitle
                .lblInfoSoftwareVersion.Text = SwedishStrings.softwareVersion
                .lblInfoTechInfo.Text = SwedishStrings.techInfo
                .btnInfoTechInfoSet.Text = SwedishStrings.setTag
                .lblInfoTechTelephone.Text = SwedishStrings.techPhone ' "Technician telephone number"
                .btnInfoTechTelephoneSet.Text = SwedishStrings.setTag
                .lblInfoNetworkIfsTitle.Text = SwedishStrings.activeNetIfs

                ' The network interface grid headers are set; the interface names, IPs and MAC
                ' addresses in the rows are data and stay as they are.
                .DGVnetworkInterfaces.Columns(.Col_ActiveNetIfsName.Index).HeaderText = SwedishStrings.name
                .DGVnetworkInterfaces.Columns(.Col_ActiveNetIfsIP.Index).HeaderText = SwedishStrings.ipAddress
                .DGVnetworkInterfaces.Columns(.Col_ActiveNetIfsMac.Index).HeaderText = SwedishStrings.macAddress

                ' The broadcast and unicast selection prompts are stored in fields, since the same
                ' all-commands view serves both; no label is set here.
                lblSelectBroadcastCmdText = SwedishStrings.selectBroadcastCmd
                lblSelectUnicastCmdText = SwedishStrings.selectUnicastCmd
                ' All Commands Views
                .btnAllCommandsGoBack.Text = SwedishStrings.back
                ' Each command tile gets its own string, including six separate dimming level
                ' captions from 0 to 100 in steps of 20.
                .ovlAllCommandsRequestStatus.ValueName = SwedishStrings.cmdRequestStatus
                .ovlAllCommandsStartLampTest.ValueName = SwedishStrings.cmdStartLampTest
                .ovlAllCommandsStartBatTest.ValueName = SwedishStrings.cmdStartBatteryTest
                .ovlAllCommandsStopTest.ValueName = SwedishStrings.cmdStopTest
                .ovlAllCommandsResetFaults.ValueName = SwedishStrings.cmdResetFaults
                .ovlAllCommandsResetSoftware.ValueName = SwedishStrings.cmdResetSoftware
                .ovlAllCommandsDimmingLevel0.ValueName = SwedishStrings.cmdDimmingLevel0
                .ovlAllCommandsDimmingLevel20.ValueName = SwedishStrings.cmdDimmingLevel20
                .ovlAllCommandsDimmingLevel40.ValueName = SwedishStrings.cmdDimmingLevel40
                .ovlAllCommandsDimmingLevel60.ValueName = SwedishStrings.cmdDimmingLevel60
                .ovlAllCommandsDimmingLevel80.ValueName = SwedishStrings.cmdDimmingLevel80
                .ovlAllCommandsDimmingLevel100.ValueName = SwedishStrings.cmdDimmingLevel100
                .ovlAllCommandsDaliStartIdentification.ValueName = SwedishStrings.cmdLuminaireIdentification
                .ovlAllCommandsSetTimeToSend.ValueName = SwedishStrings.cmdSetTimeToSend
                .ovlAllCommandsCloseLamp.ValueName = SwedishStrings.cmdCloseLamp
                .ovlAllCommandsInihibitLuminairy.ValueName = SwedishStrings.cmdInhibitLuminaire

                ' The user level label falls back to the user text when the user field is Nothing,
                ' which is the state on a first call. Otherwise it switches only if it matches the
                ' previous user or administrator text.
                If .lblUserLevel.Text = user Or (user Is Nothing) Then
                    .lblUserLevel.Text = SwedishStrings.user
                ElseIf .lblUserLevel.Text = administrator Then
                    .lblUserLevel.Text = SwedishStrings.administrator
                End If

                ' Event Details View
                .btnEventDetailsGoBack.Text = SwedishStrings.back
                ' The event details view title is set, and the field labels for name, address,
                ' source, gateway and zone are stored in fields.
                .lblEventDetailsTitle.Text = SwedishStrings.eventDetails
                evtDetailsName = SwedishStrings.name
                evtDetailsAddress = SwedishStrings.address
                evtDetailsSource = SwedishStrings.source
                evtDetailsGateway = SwedishStrings.gateway
                evtDetailsZone = SwedishStrings.zone


                ' System Tests View
                .ovlSystemTestAllPoints.ValueName = SwedishStrings.lumsAll
                ' The system test tiles reuse the luminaires view strings and add texts for
                ' lamp-test-made and not-fully-charged points.
                .ovlSystemTestOnlinePoints.ValueName = SwedishStrings.lumsOnline
                .ovlSystemTestOfflinePoints.ValueName = SwedishStrings.gatewaysOffline
                .ovlSystemTestAnyFaultPoints.ValueName = SwedishStrings.lumsWithFaults
                .ovlSystemTestInEmergencyPoints.ValueName = SwedishStrings.lumsInEmergency
                .ovlSystemTestBatteryFaultPoints.ValueName = SwedishStrings.lumsBatteryFault
                .ovlSystemTestLampFaultPoints.ValueName = SwedishStrings.lumsLampFault
                .ovlSystemTestInTestPoints.ValueName = SwedishStrings.lumsInTest
                .ovlSystemTestLampTestMadePoints.ValueName = SwedishStrings.lumsLampTestMade
                .ovlSystemTestNotFullyChargedPoints.ValueName = SwedishStrings.lumsNotFullyCharged
                .btnSystemTestGoBack.Text = SwedishStrings.back

                ' The running-test title has no Nothing fallback. On a first call, or when it
                ' shows some other text, none of the three tests matches and the title stays
                ' unchanged until the code that starts a test sets it.
                If .lblSystemTestTitle.Text = lampTestRunning Then
                    .lblSystemTestTitle.Text = SwedishStrings.lampTestRunning
                ElseIf .lblSystemTestTitle.Text = batteryTestRunning Then
                    .lblSystemTestTitle.Text = SwedishStrings.batteryTestRunning
                ElseIf .lblSystemTestTitle.Text = forcedEmergencyRunning Then
                    .lblSystemTestTitle.Text = SwedishStrings.forcedEmergencyRunning
                End If

                ' The start counter label is translated only if it shows the previous lamp or
                ' battery start text; the stop counter below is overwritten unconditionally.
                If .lblSystemTestTxStartTestCounter.Text = lblSentStartLampSystemTestText Then
                    .lblSystemTestTxStartTestCounter.Text = SwedishStrings.sentStartLampTest
                ElseIf .lblSystemTestTxStartTestCounter.Text = lblSentStartBatterySystemTestText Then
                    .lblSystemTestTxStartTestCounter.Text = SwedishStrings.sentStartBatteryTest
                End If
                .lblSystemTestTxStopTestCounter.Text = SwedishStrings.sentStopTest

                ' All Faults View
                .btnAllFaultsGoBack.Text = SwedishStrings.back
                ' The all-faults view captions and headers are set. The parent gateway column is
                ' reached through a designer field named without the Col_ prefix.
                .lblAllFaultsTitle.Text = SwedishStrings.allFaultsListTitle
                .btnAllFaultsRegisterGateway.Text = SwedishStrings.registerGateway
                .btnAllFaultsRegisterLuminaire.Text = SwedishStrings.registerLuminaireOther
                .dgvAllFaults.Columns(.Col_FaultsAddress.Index).HeaderText = SwedishStrings.address
                .dgvAllFaults.Columns(.Col_FaultsName.Index).HeaderText = SwedishStrings.name
                .dgvAllFaults.Columns(.Col_FaultsSource.Index).HeaderText = SwedishStrings.source
                .dgvAllFaults.Columns(.Col_FaultsDescription.Index).HeaderText = SwedishStrings.description
                .dgvAllFaults.Columns(.ParentGateway.Index).HeaderText = SwedishStrings.gateway


                ' Only the source and description cells are rebuilt from their Tags. Address, name
                ' and gateway cells hold data and keep their content.
                For i As Integer = 0 To .dgvAllFaults.Rows.Count - 1
                    Dim EventSourceInt As DradeTor.GenDef.eventSource = DirectCast(.dgvAllFaults.Rows(i).Cells(.Col_FaultsSource.Index).Tag, DradeTor.GenDef.eventSource)
                    .dgvAllFaults.Rows(i).Cells(.Col_FaultsSource.Index).Value = GetSourceTextSwedish(EventSourceInt)

                    Dim EventDescriptionTypeInt As DradeTor.GenDef.eventDescription = DirectCast(.dgvAllFaults.Rows(i).Cells(.Col_FaultsDescription.Index).Tag, DradeTor.GenDef.eventDescription)
                    .dgvAllFaults.Rows(i).Cells(.Col_FaultsDescription.Index).Value = GetEventDescriptionSwedish(EventDescriptionTypeInt)
                Next

                ' Point Types View
                .btnPointTypesGoBack.Text = SwedishStrings.back
                ' The point type selection view reuses selectPointType, which was also stored in a
                ' field earlier.
                .lblPointTypesTitle.Text = SwedishStrings.selectPointType
                .ovlPointTypeLuminaire.ValueName = SwedishStrings.luminairePointType
                .ovlPointTypeExtender.ValueName = SwedishStrings.extenderPointType
                .ovlPointTypeWirelessIO.ValueName = SwedishStrings.wirelessIOPointType

                ' Floor Plans Views
                .dgvFloorPlansReorderList.Columns(.Col_FPlansReorderName.Index).HeaderText = SwedishStrings.floorPlanName
                ' The floor plan reorder controls and the available luminaires header are
                ' relabelled here.
                .btnFloorPlansReorderMoveUp.Text = SwedishStrings.moveUp
                .btnFloorPlansReorderMoveDown.Text = SwedishStrings.moveDown
                .btnFloorPlansReorderApply.Text = SwedishStrings.applyChanges
                .btnFloorPlansReorderCancel.Text = SwedishStrings.cancel

                .DGVavailableLuminaires.Columns(.Col_AvailableLumsName.Index).HeaderText = SwedishStrings.availableLuminaires
                ' The floor plan tiles and the floor plan view title are relabelled here.
                .ovlFloorPlansReorderPlans.ValueName = SwedishStrings.changePlansOrder
                .ovlFloorPlansAddNewFloor.ValueName = SwedishStrings.addNewFloorPlan
                .ovlFloorPlansEditFloor.ValueName = SwedishStrings.editFloorPlan
                .ovlFloorPlansDeleteFloor.ValueName = SwedishStrings.deleteFloorPlan
                .lblFloorPlansTitle.Text = SwedishStrings.floorPlanTitle

                ' The full screen toggle follows the same pattern as the user level label. A
                ' Nothing fullscreen field on a first call yields the fullscreen caption, and a
                ' match with the old restore text yields the Swedish restore caption.
                If .btnFloorPlansFullScreen.Text = fullscreen Or (fullscreen Is Nothing) Then
                    .btnFloorPlansFullScreen.Text = SwedishStrings.fullscreen
                ElseIf .btnFloorPlansFullScreen.Text = restore Then
                    .btnFloorPlansFullScreen.Text = SwedishStrings.restore
                End If
                .chkFloorPlansAlternateScreens.Text = SwedishStrings.alternateScreens

                ' Insert Floor Plan View
                .btnInsertFloorPlanGoBack.Text = SwedishStrings.back
                ' The insert floor plan view captions, including the custom size and background
                ' radio buttons, are set here.
                .lblInsertFloorPlanTitle.Text = SwedishStrings.insertNewFloorPlanTitle
                .lblInsertFloorPlanName.Text = SwedishStrings.name
                .gboxInsertFloorPlanSize.Text = SwedishStrings.screenSize
                .rbInsertFloorPlanCustomSize.Text = SwedishStrings.custom
                .lblInsertFloorPlanWidth.Text = SwedishStrings.width
                .lblInsertFloorPlanHeight.Text = SwedishStrings.height
                .gboxInsertFloorPlanBackground.Text = SwedishStrings.background
                .rbInsertFloorPlanBGexisting.Text = SwedishStrings.existing
                .rbInsertFloorPlanBGnone.Text = SwedishStrings.none
                .rbInsertFloorPlanBGset.Text = SwedishStrings.setBackground
                .btnInsertFloorPlanLoadBackground.Text = SwedishStrings.loadBackground
                .btnInsertFloorPlanAdd.Text = SwedishStrings.add
                .btnInsertFloorPlanCancel.Text = SwedishStrings.cancel


                ' Languages Views
                .lblLanguagesTitle.Text = SwedishStrings.languages

                ' Auto Detection View
                .btnAutoDetectionGoBack.Text = SwedishStrings.back
                ' The auto detection view title, total label and grid headers are relabelled;
                ' detected rows are not re-rendered.
                .lblAutoDetectionTitle.Text = SwedishStrings.autoDetectionTitle
                .lblAutoDetectionListTitle.Text = SwedishStrings.autoDetectionListTitle
                .lblAutoDetectionTotalFoundTitle.Text = SwedishStrings.totalFound
                .dgvAutoDetected.Columns(.Col_AutoDetectedName.Index).HeaderText = SwedishStrings.name
                .dgvAutoDetected.Columns(.Col_AutoDetectedType.Index).HeaderText = SwedishStrings.type
                .dgvAutoDetected.Columns(.Col_AutoDetectedModel.Index).HeaderText = SwedishStrings.model

                ' Other Devices View
                .lblOtherDevicesTitle.Text = SwedishStrings.otherDevicesTitle
                ' The other devices view header and tile captions are set; rows in that grid are
                ' not touched.
                .lblOtherDevicesListTitle.Text = SwedishStrings.otherDevicesList
                .dgvOtherDevices.Columns(.Col_OtherDevs_Name.Index).HeaderText = SwedishStrings.name
                .dgvOtherDevices.Columns(.Col_OtherDevs_Status.Index).HeaderText = SwedishStrings.status
                .dgvOtherDevices.Columns(.Col_OtherDevs_RC1181_version.Index).HeaderText = SwedishStrings.rf_fw_version
                .dgvOtherDevices.Columns(.Col_OtherDevs_Channel.Index).HeaderText = SwedishStrings.rfChannel
                .dgvOtherDevices.Columns(.Col_OtherDevs_EventsCounter.Index).HeaderText = SwedishStrings.eventsCounter
                .dgvOtherDevices.Columns(.Col_OtherDevs_StatusCounter.Index).HeaderText = SwedishStrings.statusCounter
                .ovlOtherDevsAddExtender.ValueName = SwedishStrings.addDevice
                .ovlOtherDevsEditExtender.ValueName = SwedishStrings.editDevice
                .ovlOtherDevsDeleteExtender.ValueName = SwedishStrings.deleteDevice
                .lblOtherDevicesSumTitle.Text = SwedishStrings.sum

                ' Device Function Selection View
                .btnDevFuncSelectGoBack.Text = SwedishStrings.back
                ' The multifunction device selection view uses the source member _function,
                ' spelled with a leading underscore, for the function column header.
                .lblDevFuncSelectTitle.Text = SwedishStrings.multifunctionalDevicesTitle
                .lblDevFuncSelectAvailable.Text = SwedishStrings.available
                .btnDevFuncSelectAddSelected.Text = SwedishStrings.addSelected
                .btnDevFuncSelectRemoveSelected.Text = SwedishStrings.removeSelected
                .dgvDevFunctSel_Available.Columns(.Col_DevFunctSel_ftdiserial.Index).HeaderText = SwedishStrings.serial
                .lblDevFuncSelectAssigned.Text = SwedishStrings.assigned
                .dgvDevFunctSel_Assigned.Columns(.Col_DevFunctSel_name2.Index).HeaderText = SwedishStrings.name
                .dgvDevFunctSel_Assigned.Columns(.Col_DevFunctSel_ftdiserial2.Index).HeaderText = SwedishStrings.serial
                .dgvDevFunctSel_Assigned.Columns(.Col_DevFunctSel_function2.Index).HeaderText = SwedishStrings._function

                ' Manual Network Configuration Update View
                .btnManualNetConfigUpdateProcessGoBack.Text = SwedishStrings.back
                ' [To] is bracket-escaped because To is a Visual Basic keyword; the from and to
                ' grids share the type header.
                .lblManualNetConfigUpdateProcessTitle.Text = SwedishStrings.manualNetConfigUpdateTitle
                .lblManualNetConfigUpdateProcessFrom.Text = SwedishStrings.from
                .lblManualNetConfigUpdateProcessTo.Text = SwedishStrings.[To]
                .btnManualNetConfigUpdateProcessScan.Text = SwedishStrings.scan
                .btnManualNetConfigUpdateProcessUpdateSelected.Text = SwedishStrings.updateSelected
                .dgvListManualNetConfigUpdate_from.Columns(.Col_ManualNetConfigFromNodeType.Index).HeaderText = SwedishStrings.type
                .dgvListManualNetConfigUpdate_to.Columns(.Col_ManualNetConfigToNodeType.Index).HeaderText = SwedishStrings.type


                ' RSSI Tester Configurator View
                .lblRssiTesterConfigTitle.Text = SwedishStrings.rssiTesterConfigTitle
                ' The RSSI tester configuration view buttons are relabelled here.
                .btnRssiTesterGoBack.Text = SwedishStrings.back
                .btnRssiTesterConfigDefaultValues.Text = SwedishStrings.defaultValues
                .btnRSSITesterConfigUpdate.Text = SwedishStrings.updateConfiguration
            End With

            ' The scan and scanning texts are fields, so a scan button reads them when it changes
            ' state rather than being set here.
            scan = SwedishStrings.scan
            scanning = SwedishStrings.scanningWithDots
            frmTimeToSendTitle = SwedishStrings.timeToSend
            frmTimeToSendBtn = SwedishStrings.SendSetTimeToSend

            ' The titles and field labels for the recipient and sender email forms are stored for
            ' when those forms are opened.
            frmSetRecipientsEmailsTitle = SwedishStrings.frmAddRecipientTitle
            recipientsEMail = SwedishStrings.newRecipientEmail
            frmSetSenderEmailTitle = SwedishStrings.frmSetSenderMailTitle
            senderMailTitle = SwedishStrings.senderMail
            senderPassTitle = SwedishStrings.senderPass

            ' These comparison fields are overwritten only now, after the user level label has
            ' been checked against their old values.
            user = SwedishStrings.user
            administrator = SwedishStrings.administrator

            ' Both the luminaire detail sign and the title bar sign compared against the old
            ' online and offline values above, so these assignments must stay after both checks.
            online = SwedishStrings.online
            offline = SwedishStrings.offline

            ' The start test counter texts are replaced after the counter label was compared
            ' against them.
            lblSentStartBatterySystemTestText = SwedishStrings.sentStartBatteryTest
            lblSentStartLampSystemTestText = SwedishStrings.sentStartLampTest

            ' The running-test titles are updated after the system test title comparison, ready
            ' for the next language switch.
            batteryTestRunning = SwedishStrings.batteryTestRunning
            lampTestRunning = SwedishStrings.lampTestRunning
            forcedEmergencyRunning = SwedishStrings.forcedEmergencyRunning

            ' The fullscreen and restore fields follow the same after-comparison rule as the other
            ' toggle fields.
            fullscreen = SwedishStrings.fullscreen
            restore = SwedishStrings.restore

            ' The selection images are swapped for the LocalizedImages versions; only the fields
            ' change, not any picture box currently showing them.
            selectGatewayImg = LocalizedImages.start_gateway_img_nor_big3
            selectLuminaireImg = LocalizedImages.start_lum_img_nor_big2
            selectExtenderImg = LocalizedImages.start_extender_img_nor_big2
            selectRssiTesterImg = LocalizedImages.start_tester_img_nor_big2

        Catch ex As Exception
            ' The exception is not rethrown, so the caller always returns normally. Everything
            ' assigned before the failing line stays in effect. The user sees only the message as
            ' a toast, while the error log also receives the stack trace.
            My.Forms.FrmMain.ShowToast(ex.Message)
            LogWriter1.WriteToErrorsLog(AppStrings.JN(), ex.Message + vbCrLf + ex.StackTrace)
        End Try
    End Sub

End Module
End Namespace
