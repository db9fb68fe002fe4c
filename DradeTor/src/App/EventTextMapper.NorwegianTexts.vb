' Switches the application to Norwegian: it records the language choice, copies messages, captions
' and titles from NorwegianStrings into global string variables, relabels the controls of FrmMain,
' and rewrites the enum-backed cells of the points, events, gateways and all-faults grids from the
' enum value kept in each cell's Tag. Controls that show a two-way or three-way state are
' recognised by comparing their current text with the variables that still hold the previous
' language's words, so those checks must run before the variables are overwritten near the end.
' Option Compare Text makes every string comparison here ignore letter case. An exception stops
' the remaining steps and is shown and logged.
Option Compare Text

Imports DradeTor
Imports DradeTor.GenDef

Namespace App
Partial Module EventTextMapper

    ''' <summary>
    ''' Takes no arguments and works only on form and global state. A repeated call gives the same
    ''' screen, because the state checks then compare against variables that already hold the
    ''' Norwegian words and map them back onto themselves.
    ''' </summary>
    Public Sub ApplyNorwegianTexts()


        ' One Try covers every step. If any assignment throws, the steps after it never run, so
        ' the language setting, flag and earlier texts are Norwegian while later controls keep
        ' their previous language.
        Try
            ' The language setting is stored first, so it is already changed even if a later step
            ' fails. The value is whatever AppStrings.LE() returns.
            Settings.Language = Global.Support.AppStrings.LE()


            ' The settings flag image is swapped together with the texts, so the picture and the
            ' wording on screen match.
            FrmMain.picboxLanguageSettingFlag.BackgroundImage = LocalizedImages.Norway_38
            ' These prompt texts for model, zone and address selection are kept in variables. The
            ' same resources are also written directly onto the insert-point labels further down.
            cboxselectlum = NorwegianStrings.cboxselectlum
            cboxselectzone = NorwegianStrings.cboxselectzone
            cboxselectadr = NorwegianStrings.cboxselectadr

            ' The add-next, add-and-close and cancel texts are stored here. The same resources are
            ' later put on both the insert-point and insert-gateway buttons.
            btnaddnexttag = NorwegianStrings.btnaddnexttag
            btnaddclosetag = NorwegianStrings.btnaddclosetag
            btncanceltag = NorwegianStrings.btncanceltag
            ' The 'installed' resource also becomes the Installed column header and the
            ' insert-point checkbox text, so all three always show the same word.
            ChBoxPointInstalltag = NorwegianStrings.installed

            ' From here on, each message variable takes the resource with the same or a similar
            ' name. VB identifiers ignore case, so a pair such as msgpanelconnectionerror and
            ' msgPanelConnectionError differs only in how the name is written.
            msgwrongzonenumb = NorwegianStrings.msgwrongzonenumb '"The selected zone is full."
            msglistfull = NorwegianStrings.msglistfull '"The selected list is full."
            msgsellum = NorwegianStrings.msgsellum 'Model not selected!
            msgselzone = NorwegianStrings.msgselzone 'Zone not selected!
            msgseladr = NorwegianStrings.msgseladr ' " Address not selected!"
            msgsavebefore = NorwegianStrings.msgsavebefore ' "Please save current changes before switching port."
            msgpanelconnectionerror = NorwegianStrings.msgPanelConnectionError

            ' Here the variable names and resource names start to differ (for example
            ' firmwareUpdSuccess goes into msgfirmwareUpdSuccess). The trailing comments give the
            ' English meaning, so check them when searching by resource key.
            msgfirmwareUpdSuccess = NorwegianStrings.firmwareUpdSuccess ' message shown after fw update success
            msgfirmwareUpdFail = NorwegianStrings.firmwareUpdFail ' message shown when fw update fails
            firmwareDLComplete = NorwegianStrings.firmwareDLcomplete ' message shown when fw file download is complete
            newpassfieldsmismatch = NorwegianStrings.newpassfieldsmismatch ' message shown when the new admin pass field doesn't match the confirm admin pass field 
            msgnotconnected = NorwegianStrings.notconnected 'message shown when a transaction is requested while not connected to the device
            reporttitle = NorwegianStrings.reporttitle 'Text shown in the title part of the report
            filenametag = NorwegianStrings.filenametag 'Text shown for "Filename:" name
            datetag = NorwegianStrings.datetag 'Text shown for "Date:" name
            numofpagestag = NorwegianStrings.numofpagestag 'Text shown as the title of the "Page #out of ##" in the report
            ' disabledtag and funcnotsettag are words that get placed into test-schedule displays,
            ' not full messages, so their translations must read correctly inside a longer line.
            disabledtag = NorwegianStrings.disabledtag 'text shown when a function is disabled [e.g. Daily Test is disabled]
            wrongIPnum = NorwegianStrings.wrongIPnum 'message displayed when Invalid ip number
            funcnotsettag = NorwegianStrings.funcnotsettag 'Text shown when the function is not yet set
            functesttag = NorwegianStrings.functesttag ' Display string for Function test
            ' attag is also placed, further down, on the "at" label of the function-test interval,
            ' so one resource covers both the stored variable and the label.
            attag = NorwegianStrings.attag ' for At the  Function as a title, a transition string , used in the function test time and the daily test time.
            ' There are four capacity-test texts: enabled and disabled for test 1 and for test 2,
            ' each from its own resource.
            capacitytest1Enabledtag = NorwegianStrings.capacityTest1EnabledTag ' capacity test1 Enabled display string.
            capacitytest2Enabledtag = NorwegianStrings.capacityTest2EnabledTag ' capacity test2 Enabled display string.
            capacitytest1Disabledtag = NorwegianStrings.capacityTest1DisabledTag ' capacity test1 Disabled display string.
            capacitytest2Disabledtag = NorwegianStrings.capacityTest2DisabledTag ' capacity test2 Disabled display string.
            nozoneenabled = NorwegianStrings.nozoneenabled '  message shown when no zones are enabled
            ' Only the label for the luminaire count is stored here. The number itself is not part
            ' of this string.
            lumtotals = NorwegianStrings.lumtotals ' display string for total number of Lums in list
            addrnotavailable = NorwegianStrings.addrnotavailable 'Message when all addresses are unavailable
            addrnotset = NorwegianStrings.addrnotset ' Message when address is not selected.
            zonenotset = NorwegianStrings.zonenotset 'message when zones are not selected.
            ' zonenotset2 and addrnotset2 are second versions of zonenotset and addrnotset. Each
            ' pair loads different resources, so changing one key does not change the other.
            zonenotset2 = NorwegianStrings.zonenotset2 '"Zone not selected"
            addrnotset2 = NorwegianStrings.addrnotset2 ' "Address not selected"
            ' yes takes the Yes resource, while the No resource goes into NoLabel rather than a
            ' variable called No.
            yes = NorwegianStrings.Yes ' "Yes"
            NoLabel = NorwegianStrings.No ' "No"
            ' Only the rejection message is stored here. Which characters count as disallowed is
            ' not decided in this code.
            msgcharsdisallowed = NorwegianStrings.msgcharsdisallowed ' Characters other than allowed
            msgwrongpassword = NorwegianStrings.msgwrongPassword ' error message string when the password is wrong. >> Wrong Password, please enter correct password!
            msgpasswordsuccessfullychanged = NorwegianStrings.msgpasswordSuccessfully ' Success passsword change message string >> Password has been succesfully changed!
            msgpasswordnotchanged = NorwegianStrings.msgpasswordnotchanged ' Error message displayed if the password is not changed.>> Could not change password. Please try again later.
            msgfilenotfound = NorwegianStrings.msgFileNotFound ' file not found message.
            ' The confirmation question asked before a firmware update. It sits with the other
            ' firmware texts, which cover success, failure, download complete and the admin
            ' requirement.
            msgUpdateFirmwareRUsure = NorwegianStrings.areyousureUpdateFirmware ' Are you sure you want to update the firmware?
            msgAdmin4FirmwareUpd = NorwegianStrings.msgAdmin4FirmwareUpd 'user must be admin in order to perform firmware update
            msgFirmwareUpdInfo = NorwegianStrings.msgFirmwareUpdInfo ' message displayed in the firmware update information section
            msgPortIsClosed = NorwegianStrings.msgPortIsClosed
            ' These gateway messages belong together: the gateway was not found, not set, does not
            ' exist, its address is already in use, or no model was chosen.
            msgParentGwayNotFound = NorwegianStrings.msgParentGwayNotFound 'Gateway not found.
            msgAddAddress = NorwegianStrings.msgAddAddress 'Adress Needed!
            msgGatewayNotSet = NorwegianStrings.msgGatewayNotSet
            msgSelectedGwayNotExists = NorwegianStrings.msgSelectedGwayNotExists
            msgAddressInUse = NorwegianStrings.msgAddressInUse
            msgSelectGatewayModel = NorwegianStrings.msgSelectGatewayModel 'Please select gateway model.
            ' Prompts that ask for an FTDI serial or an IP address. Which one is shown depends on
            ' the connection type chosen in the gateway form, and that choice is not made here.
            msgEnterFtdiSerial = NorwegianStrings.msgEnterFtdiSerial 'Please enter FTDI serial first.
            msgEnterIp = NorwegianStrings.msgEnterIp
            msgAreYouSureToExit = NorwegianStrings.msgAreYouSureToExit
            msgEnterFloorPlanName = NorwegianStrings.msgEnterFloorPlanName
            msgEventsSavedOk = NorwegianStrings.msgEventsSavedOk 'List succesfully saved!
            msgEventsSaveFaults = NorwegianStrings.msgEventsSaveFaults 'Could not save the file.
            msgFileNotExists = NorwegianStrings.msgFileNotExists 'File not found.
            ' The FTDI serial, gateway name and IP texts are duplicate checks. Each says the value
            ' is already used by another gateway.
            msgFtdiSerialInUse = NorwegianStrings.msgFtdiSerialInUse 'FTDI serial already used in another gateway, please select another one.
            msgGwayNameInUse = NorwegianStrings.msgGwayNameInUse 'Gateway name already assigned, please select another one.
            msgIpInUse = NorwegianStrings.msgIpInUse 'IP already used in another gateway, please select another one.
            msgIpNotValid = NorwegianStrings.msgIpNotValid ' is not a valid IP Address, please correct!
            msgNoUID = NorwegianStrings.msgNoUID 'Please scan the bar code before saving.
            msgNameError = NorwegianStrings.msgNameError ' Please insert a name before saving.
            msgLumModelNotFound = NorwegianStrings.msgLumModelNotFound
            msgLumZoneNotFound = NorwegianStrings.msgLumZoneNotFound
            msgRUsureDeleteFloorPlan = NorwegianStrings.msgRUsureDeleteFloorPlan 'Are you sure to delete this floor plan?
            msgRUsureDeleteLumin = NorwegianStrings.msgRUsureDeleteLumin 'Are you sure you want to delete this luminaire?
            ' The title texts for confirmation, error and info are kept apart from the message
            ' bodies, so a dialog can pair any body with any of the three titles.
            titleConfirmNeeded = NorwegianStrings.titleConfirmNeeded
            titleError = NorwegianStrings.titleError
            titleInfo = NorwegianStrings.titleInfo
            ' Two separate toasts, one for FTDI gateways and one for IP gateways. Their English
            ' meaning is the same, but each has its own resource key, so both must be translated.
            toastRXfromNotRegGwayFTDI = NorwegianStrings.toastRXfromNotRegGwayFTDI 'Message received from unregistered gateway! Double click to register.
            toastRXfromNotRegGwayIP = NorwegianStrings.toastRXfromNotRegGwayIP 'Message received from unregistered gateway! Double click to register. 
            msgDeletingGatewayWarning = NorwegianStrings.msgDeletingGatewayWarning '*WARNING* Deleting a gateway will also delete all registered luminaires related to this gateway and all the relevant data.
            ' The English text in the trailing comment has a {0} slot for the recipient. The
            ' Norwegian resource should keep that placeholder wherever the string is formatted.
            msgRUsureDeleteSenderEmail = NorwegianStrings.msgRUsureDeleteSenderEmail '"Are you sure that you want to delete the recipient {0}?"
            ' The admin-password texts cover three cases: a format rule of exactly four digits, a
            ' wrong current password, and new entries that do not match.
            msgAdminPassMustBe4numbers = NorwegianStrings.msgAdminPassMustBe4numbers 'New admin must be exactly 4 numbers
            msgWrongCurrentPass = NorwegianStrings.msgWrongCurrentPass 'Current password not valid
            msgNewPasswordsDontMatch = NorwegianStrings.msgNewPasswordsDontMatch  'New passwords don't match

            ' Three messages for checking a typed command text: it is empty, its length is odd, or
            ' it holds characters that are not hex.
            msgCommandTextIsEmpty = NorwegianStrings.msgCommandTextIsEmpty
            msgCommandTextLengthNotEven = NorwegianStrings.msgCommandTextLengthNotEven
            msgCommandTextIsNotHex = NorwegianStrings.msgCommandTextIsNotHex

            ' Messages for adding points: a point cannot be added without a gateway, a luminaire
            ' or extender could not be set, an extender or wireless IO must be chosen, or its
            ' model was not found.
            msgCannotAddPointWithoutGateway = NorwegianStrings.msgCannotAddPointWithoutGateway
            msgLuminaireNotSetFailure = NorwegianStrings.msgLuminaireNotSetFailure
            msgExtenderNotSetFailure = NorwegianStrings.msgExtenderNotSetFailure
            msgPleaseSelectAnExtender = NorwegianStrings.msgPleaseSelectAnExtender
            msgPleaseSelectAWirelessIO = NorwegianStrings.msgPleaseSelectAWirelessIO
            msgExtenderModelNotFound = NorwegianStrings.msgExtenderModelNotFound
            msgWirelessIOModelNotFound = NorwegianStrings.msgWirelessIOModelNotFound
            ' The message states that an FT serial must be eight characters long. Only the text is
            ' set here; the length check is done elsewhere.
            msgFtSerialMustBe8charsLong = NorwegianStrings.msgFtSerialMustBe8charsLong
            msgGatewayNotSetFailure = NorwegianStrings.msgGatewayNotSetFailure
            msgAreYouSureDiscardAndNewFile = NorwegianStrings.msgAreYouSureDiscardAndNewFile
            msgSelectedDeviceAlreadyRegistered = NorwegianStrings.msgSelectedDeviceAlreadyRegistered
            ' The auto-detection messages cover two cases: detection stopped because there is no
            ' gateway, and a warning that detection is still running.
            msgAutoDetectionAbortedNoGateway = NorwegianStrings.msgAutoDetectionAbortedNoGateway
            msgAutoDetectionRunningWarning = NorwegianStrings.msgAutoDetectionRunningWarning
            msgCouldNotFindEventInEventsList = NorwegianStrings.msgCouldNotFindEventInEventsList
            ' The e-mail texts cover the recipient limit being reached, no recipients for a test
            ' mail, a missing sender, an invalid address and an invalid SMTP port.
            msgMaxMailRecipientsReached = NorwegianStrings.msgMaxMailRecipientsReached
            msgAreYouSureExitAndDiscardChanges = NorwegianStrings.msgAreYouSureExitAndDiscardChanges
            msgNoRecipientsTestMailNotSent = NorwegianStrings.msgNoRecipientsTestMailNotSent
            msgMailNotSentAddSender = NorwegianStrings.msgMailNotSentAddSender
            ' The naming-file texts cover import cancelled because the luminaires do not match,
            ' import success, import failure with faults, and export success.
            msgLumsMismatchImportCancelled = NorwegianStrings.msgLumsMismatchImportCancelled
            msgNamingFileImportSuccess = NorwegianStrings.msgNamingFileImportSuccess
            msgNamingFileImportFailureWithFaults = NorwegianStrings.msgNamingFileImportFailureWithFaults
            msgNamingFileExportSuccess = NorwegianStrings.msgNamingFileExportSuccess
            msgAreYouSureToDeleteLumSign = NorwegianStrings.msgAreYouSureToDeleteLumSign
            ' These remove-confirmation texts end with a device name added by the caller, so the
            ' Norwegian wording should still make sense with a name placed after it.
            msgAreYouSureToRemoveExtenderWithName = NorwegianStrings.msgAreYouSureToRemoveExtenderWithName
            msgAreYouSureToRemoveWirelessIOWithName = NorwegianStrings.msgAreYouSureToRemoveWirelessIOWithName
            msgAdminPassChangedSuccess = NorwegianStrings.msgAdminPassChangedSuccess
            msgCurrentWorkingFilePath = NorwegianStrings.msgCurrentWorkingFilePath
            msgUnsavedManufMenuExit = NorwegianStrings.msgUnsavedManufMenuExit
            msgWrongPass = NorwegianStrings.msgWrongPass
            msgEmailNotValid = NorwegianStrings.msgEmailNotValid
            msgInvalidSMTPport = NorwegianStrings.msgInvalidSMTPport
            ' withName and line are small pieces of text that get joined into other messages, not
            ' complete messages.
            withName = NorwegianStrings.withName
            line = NorwegianStrings.line
            ' The variable names (ixneriaRunningOn...) differ from the resource keys
            ' (msgIxneriaIsOn...). Keep both names exactly as written when searching.
            ixneriaRunningOnEvralorTablet = NorwegianStrings.msgIxneriaIsOnEvralorTablet
            ixneriaRunningOnPC = NorwegianStrings.msgIxneriaIsOnPc

            ' The RF channel texts: the value must be an integer, and it must lie within bounds.
            msgRFChannelMustBeInt = NorwegianStrings.msgRFChannelMustBeInt
            msgRFChannelBounds = NorwegianStrings.msgRFChannelBounds

            ' The SID texts: the value must be an 8-digit hex number, and it must be greater than
            ' zero.
            msgSIDmustBe8digitHex = NorwegianStrings.msgSIDmustBe8digitHex
            msgSIDmustBeGreaterThanZero = NorwegianStrings.msgSIDmustBeGreaterThanZero

            msgCouldNotCommWithAllGatewaysContinuingIsUnsafe = NorwegianStrings.msgCouldNotCommWithAllGatewaysContinuingIsUnsafe

            ' These are warning messages about a running lamp test, battery test or forced
            ' emergency. The shorter status words for the system-test title are different
            ' variables, updated near the end.
            msgLampTestRunning = NorwegianStrings.msgLampTestRunning
            msgBatTestRunning = NorwegianStrings.msgBatTestRunning
            msgForcedEmergencyRunning = NorwegianStrings.msgForcedEmergencyRunning

            ' The "must be between" messages are joined with the limits using _and and, for the
            ' timeout counter, seconds. The leading underscore keeps the name apart from the And
            ' keyword.
            msgFaultDebounceMustBeBetween = NorwegianStrings.msgFaultDebounceMustBeBetween

            _and = NorwegianStrings.AndText
            msgTimeoutCounterLimitMustBeBetween = NorwegianStrings.msgTimeoutCounterLimitMustBeBetween
            seconds = NorwegianStrings.seconds

            msgRssiLevelLimitMustBeBetween = NorwegianStrings.msgRssiLevelLimitMustBeBetween

            ' The refusal texts for starting a lamp or battery test when there are no gateways to
            ' send it to.
            msgNoGwaysCantStartLampTest = NorwegianStrings.msgNoGwaysCantStartLampTest
            msgNoGwaysCantStartBatteryTest = NorwegianStrings.msgNoGwaysCantStartBatteryTest

            msgNoFloorPlansToPrint = NorwegianStrings.msgNoFloorPlansToPrint

            ' Each debounce setting (fault, emergency, test, battery cutoff) has its own range
            ' message. Note the trailing 1 in msgTestDebounceMustBeBetween1, which is part of the
            ' name.
            msgEmergencyDebounceMustBeBetween = NorwegianStrings.msgEmergencyDebounceMustBeBetween
            msgTestDebounceMustBeBetween1 = NorwegianStrings.msgTestDebounceMustBeBetween1
            msgBatteryCutoffDebounceMustBeBetween = NorwegianStrings.msgBatteryCutoffDebounceMustBeBetween

            msgLumSignsPositionLocked = NorwegianStrings.msgLumSignsPositionLocked
            ' These multifunction-device texts come as a pair: a new device was detected, shown
            ' with its serial, followed by directions to the view where its function is chosen.
            msgDetectedNewMultiFuncDeviceWithSerial = NorwegianStrings.msgDetectedNewMultiFuncDeviceWithSerial
            msgNavigateToMultiFuncDevicesToSelectFunc = NorwegianStrings.msgNavigateToMultiFuncDevicesToSelectFunc
            msgHowToStopIdentification = NorwegianStrings.msgHowToStopIdentification

            msgForgotPassConfirmationReq = NorwegianStrings.msgForgotPassConfirmationReq

            ' These buttons are set through FrmMain explicitly because the With FrmMain block has
            ' not started yet.
            FrmMain.btnSend.Text = NorwegianStrings.send
            FrmMain.btnReceive.Text = NorwegianStrings.receive

            'this is used to determinate the user log button language
            If FrmMain.ovlHomeSwitchUserLevel.ValueName = adminLogin Or adminLogin Is Nothing Then

                ' Runs when the button still shows the previous language's login text. It also
                ' runs on the first call, when adminLogin is still Nothing and the Is Nothing test
                ' is true. Because the condition uses Or rather than OrElse, both parts are always
                ' evaluated.
                FrmMain.ovlHomeSwitchUserLevel.ValueName = NorwegianStrings.adminLogin

            ElseIf FrmMain.ovlHomeSwitchUserLevel.ValueName = adminLogout Then

                ' Runs when the button shows the previous logout text, meaning an admin is logged
                ' in. If the text matches neither word, the button keeps its current text.
                FrmMain.ovlHomeSwitchUserLevel.ValueName = NorwegianStrings.adminLogout

            End If


            ' These variables are overwritten only after the checks above. Example: when switching
            ' from English, the button matched the English login word still held in adminLogin. If
            ' these lines ran first, the check would look for the Norwegian word and the button
            ' would stay in English.
            adminLogin = NorwegianStrings.adminLogin
            adminLogout = NorwegianStrings.adminLogout

            ' The caution-bubble texts that ask for a new address, name, IP and serial. The first
            ' one is stored in bubbleAddNewAddress, without the caution prefix the others have.
            bubbleAddNewAddress = NorwegianStrings.CautionBubbleAddNewAddress

            cautionBubbleAddNewName = NorwegianStrings.CautionBubbleAddNewName

            cautionBubbleAddNewIP = NorwegianStrings.CautionBubbleAddNewIP

            cautionBubbleAddNewSerial = NorwegianStrings.CautionBubbleAddNewSerial

            ' Default names for extender, wireless IO and tester entries. Only the variables
            ' change here, so names already given to devices are not renamed.
            defaultExtenderName = NorwegianStrings.defaultExtenderName 'Extender
            defaultWirelessIOName = NorwegianStrings.defaultWirelessIOName
            defaultTesterName = NorwegianStrings.defaultTesterName 'RSSI Tester

            ' The selection prompts for each point type, plus the point-type chooser title stored
            ' in selectPointType.
            selectLuminaire = NorwegianStrings.selectLuminaire 'Select Luminaire
            selectExtender = NorwegianStrings.selectExtender 'Select Extender
            selectTester = NorwegianStrings.selectTester
            selectWirelessIO = NorwegianStrings.selectWirelessIO

            selectPointType = NorwegianStrings.selectPointType

            ' The floor-plan title is kept both in this variable and, further down, on
            ' lblInsertFloorPlanTitle, using the same resource.
            lblInsertNewFloorPlanTitle = NorwegianStrings.insertNewFloorPlanTitle

            ' Both SID/RF setting aborts: the gateway status could not be read, or the new
            ' settings equal the old ones.
            msgCouldNotGetGatewayStatus_SetSIDAborted = NorwegianStrings.msgCouldNotGetGatewayStatus_SetSIDAborted
            msgNewSettingsSameAsOld_SetSIDAborted = NorwegianStrings.msgNewSettingsSameAsOld_SetSIDAborted


            With FrmMain

                'MAIN NAVIGATION BUTTONS
                .btnShowHomeView.Text = NorwegianStrings.home
                ' The main navigation buttons. The events resource is reused as the Events column
                ' header of the points grid.
                .btnShowLuminairesView.Text = NorwegianStrings.luminaires
                .btnShowGatewaysView.Text = NorwegianStrings.gateways
                .btnShowFloorPlansView.Text = NorwegianStrings.floorPlans
                .btnShowEvents.Text = NorwegianStrings.events
                .btnShowSettings.Text = NorwegianStrings.settings
                .btnShowOtherDevices.Text = NorwegianStrings.otherDevices

                'HOME VIEW OVERLAY BUTTONS
                '1st rows
                .ovlHomeLumsSum.ValueName = NorwegianStrings.lumsAll
                ' ValueName holds each overlay's caption. The resources for all luminaires,
                ' faults, emergency and test are shared with the luminaires list and system test
                ' overlays, so one key changes all three views.
                .ovlHomeLumsAllFault.ValueName = NorwegianStrings.lumsWithFaults
                .ovlHomeLumsInEmergency.ValueName = NorwegianStrings.lumsInEmergency
                .ovlHomeLumsOnTest.ValueName = NorwegianStrings.lumsInTest
                '2nd rows
                .ovlHomeGatewaysSum.ValueName = NorwegianStrings.gatewaysAll
                ' The second row holds the gateway and other-device totals and fault counts.
                .ovlHomeGatewaysAllFaults.ValueName = NorwegianStrings.gatewaysWithFaults
                .ovlHomeOtherDevicesSum.ValueName = NorwegianStrings.otherDevicesAll
                .ovlHomeOtherDevicesAllFaults.ValueName = NorwegianStrings.otherDevicesWithFaults

                '3rd rows
                .ovlHomeShowFileActionsTab.ValueName = NorwegianStrings.file
                ' The third row holds shortcuts to the file, other-options, broadcast, info,
                ' tablet-info and all-faults views.
                .ovlHomeOtherOptions.ValueName = NorwegianStrings.otherOptions
                .ovlHomeBroadcastCommands.ValueName = NorwegianStrings.broadcastCmd
                .ovlHomeInfo.ValueName = NorwegianStrings.information
                .ovlHomeTabletInfo.ValueName = NorwegianStrings.tabletInfo
                .ovlHomeAllFaults.ValueName = NorwegianStrings.allFaultsList

                'titles
                .lblHomeLuminaireStatusTitle.Text = NorwegianStrings.luminairesStatusTitle
                ' The home section titles are plain label texts with no state involved.
                .lblHomeFaultsTitle.Text = NorwegianStrings.faultsTitle
                .lblHomeGatewaysStatusTitle.Text = NorwegianStrings.gatewaysStatusTitle
                .lblHomeOtherDevicesStatusTitle.Text = NorwegianStrings.otherDevicesTitle
                .lblHomeCommonActionsTitle.Text = NorwegianStrings.commonActionsTitle

                'OTHER OPTIONS VIEW

                'buttons
                .btnOtherOptionsGoBack.Text = NorwegianStrings.back
                'title
                .lblOtherOptionsTitle.Text = NorwegianStrings.otherOptionsTitle

                ' overlay buttons
                .ovlOtherOptsAddPoint.ValueName = NorwegianStrings.addPoint
                ' The other-options overlays: each one gets a fixed caption with no conditions.
                .ovlOtherOptsResetEntitiesStatus.ValueName = NorwegianStrings.resetAllEntitiesStatus
                .ovlOtherOptsAutoDetection.ValueName = NorwegianStrings.autoDetection
                .ovlOtherOptsExportNamingFile.ValueName = NorwegianStrings.exportNamingFile
                .ovlOtherOptsImportNamingFile.ValueName = NorwegianStrings.importNamingFile
                .ovlOtherOptsPrintReport.ValueName = NorwegianStrings.printReport
                .ovlOtherOptsInstallWizard.ValueName = NorwegianStrings.netConfigWizard
                .ovlOtherOptsMultifuncDevices.ValueName = NorwegianStrings.multifunctionalDevices
                .ovlOtherOptsManualInstallTool.ValueName = NorwegianStrings.manualInstallationTool
                .ovlOtherOptsRssiTest.ValueName = NorwegianStrings.rssiTesterConfig
                .ovlOtherOptsSpectrumAnalysis.ValueName = NorwegianStrings.spectrumAnalysis

                ' These settings sub-page buttons are relabelled while the other-options section
                ' is being handled.
                .btnSettingsNetSettings.Text = NorwegianStrings.networkSettings
                .btnSettingsDateTimeSettings.Text = NorwegianStrings.dateTimeSettings
                .btnSettingsScreensaverSettings.Text = NorwegianStrings.screenSaverSettings

                ' The update check, log export and IP gateway configuration overlays.
                .ovlOtherOptsCheck4Update.ValueName = NorwegianStrings.checkForUpdate
                .ovlOtherOptsExportLogfilesToUSB.ValueName = NorwegianStrings.exportLogFilesUSB
                .ovlOtherOptsConfigureIpGateway.ValueName = NorwegianStrings.configureIpGateway

                'LUMINAIRES LIST VIEW

                'overlay buttons
                .ovlLuminairesLumsSum.ValueName = NorwegianStrings.lumsAll
                ' This offline overlay takes its caption from the gatewaysOffline resource, not a
                ' luminaire-specific key.
                .ovlLuminairesLumsOnline.ValueName = NorwegianStrings.lumsOnline
                .ovlLuminairesLumsOffline.ValueName = NorwegianStrings.gatewaysOffline
                .ovlLuminairesLumsAllFault.ValueName = NorwegianStrings.lumsWithFaults
                .ovlLuminairesLumsInEmergency.ValueName = NorwegianStrings.lumsInEmergency
                .ovlLuminairesLumsBatteryFault.ValueName = NorwegianStrings.lumsBatteryFault
                .ovlLuminairesLumsLampFault.ValueName = NorwegianStrings.lumsLampFault
                .ovlLuminairesLumsOnTest.ValueName = NorwegianStrings.lumsInTest

                'buttons & textboxes 
                .lblLuminairesSearch.Text = NorwegianStrings.lumsSearch
                ' The search label and its info text, plus the add-luminaire overlay.
                .lblLuminairesSearchInfo.Text = NorwegianStrings.lumsSearchInfo
                .ovlLuminairesAddNew.ValueName = NorwegianStrings.addLuminaire

                'title 
                .lblLumListTitle.Text = NorwegianStrings.luminairesList

                'DGV columns header + the transported data (data is shown according to the language)
                .DGVpoints.Columns(.Col_Zone.Index).HeaderText = NorwegianStrings.zone
                ' Each header is found by the Index of its own column field, which always points
                ' to that same column, wherever the column sits in the grid.
                .DGVpoints.Columns(.Col_Name.Index).HeaderText = NorwegianStrings.name

                .DGVpoints.Columns(.Col_Gateway.Index).HeaderText = NorwegianStrings.gateway
                .DGVpoints.Columns(.Col_Type.Index).HeaderText = NorwegianStrings.type

                ' The installed header uses the same resource as the installed checkbox and
                ' ChBoxPointInstalltag.
                .DGVpoints.Columns(.Col_Installed.Index).HeaderText = NorwegianStrings.installed


                .DGVpoints.Columns(.Col_Luminaire.Index).HeaderText = NorwegianStrings.luminaire
                .DGVpoints.Columns(.Col_Duration.Index).HeaderText = NorwegianStrings.duration
                .DGVpoints.Columns(.Col_Maintained.Index).HeaderText = NorwegianStrings.maintained

                .DGVpoints.Columns(.Col_Notes.Index).HeaderText = NorwegianStrings.notes

                ' The status-flag columns: fully charged, test states, and the five fault kinds
                ' (battery capacity, battery not connected, lamp, charger, mains).
                .DGVpoints.Columns(.Col_FullyCharged.Index).HeaderText = NorwegianStrings.fullyCharged
                .DGVpoints.Columns(.Col_BatteryTest.Index).HeaderText = NorwegianStrings.batteryTest
                .DGVpoints.Columns(.Col_LampTest.Index).HeaderText = NorwegianStrings.lampTest

                .DGVpoints.Columns(.Col_BatteryFault.Index).HeaderText = NorwegianStrings.batteryCapacityFault
                .DGVpoints.Columns(.Col_NotConnectedBattery.Index).HeaderText = NorwegianStrings.notConnectedBattery
                .DGVpoints.Columns(.Col_LampFault.Index).HeaderText = NorwegianStrings.lampFault
                .DGVpoints.Columns(.Col_ChargerFault.Index).HeaderText = NorwegianStrings.chargerFault
                .DGVpoints.Columns(.Col_MainsFault.Index).HeaderText = NorwegianStrings.mainsFault

                .DGVpoints.Columns(.Col_Hopcounter.Index).HeaderText = NorwegianStrings.hopCounter

                ' The events and statuses counter columns. The first reuses the events navigation
                ' text as its header.
                .DGVpoints.Columns(.Col_EventsCounter.Index).HeaderText = NorwegianStrings.events
                .DGVpoints.Columns(.Col_StatusCounter.Index).HeaderText = NorwegianStrings.statuses

                .DGVpoints.Columns(.Col_LumVersion.Index).HeaderText = NorwegianStrings.lumVersion
                .DGVpoints.Columns(.Col_ModVersion.Index).HeaderText = NorwegianStrings.moduleVersion
                ' The RC1181 version column header uses the rf_fw_version resource, which is also
                ' used for the gateway and other-devices grids.
                .DGVpoints.Columns(.Col_RC1181version.Index).HeaderText = NorwegianStrings.rf_fw_version

                .DGVpoints.Columns(.Col_DimmingLevel.Index).HeaderText = NorwegianStrings.dimmingLevel

                .DGVpoints.Columns(.Col_LastAutonomy.Index).HeaderText = NorwegianStrings.lastAutonomy

                'update enum labels
                For i = 0 To .DGVpoints.Rows.Count - 1
                    ' The Type cell keeps the language-neutral PointType in its Tag and shows text
                    ' in its Value. Only the Value is rewritten, so the Tag survives any number of
                    ' language switches. With no rows, 0 To -1 skips the loop.
                    Dim type As PointType
                    ' Tag is an Object that is converted to the enum. A Tag of Nothing becomes the
                    ' enum's zero value, and a Tag that cannot be converted throws, which ends the
                    ' whole method through the Catch.
                    type = .DGVpoints.Rows(i).Cells(.Col_Type.Index).Tag
                    ' Example: a row whose Tag holds a given PointType gets the Norwegian label
                    ' that GetPointTypeTextNorwegian returns for it. Other cells of the row are
                    ' left unchanged.
                    .DGVpoints.Rows(i).Cells(.Col_Type.Index).Value = GetPointTypeTextNorwegian(type)
                Next

                ' The luminaire detail view buttons for back, status request, more commands, edit
                ' and delete.
                .btnLumDetailsGoBack.Text = NorwegianStrings.back
                .btnLumDetailsRequestStatusCmd.Text = NorwegianStrings.requestStatus
                .btnLumDetailsMoreCommands.Text = NorwegianStrings.moreCommands


                .btnLumDetailsEdit.Text = NorwegianStrings.edit
                .btnLumDetailsDelete.Text = NorwegianStrings.delete

                ' These detail labels get fixed texts. Whether they are visible is decided
                ' elsewhere.
                .lblLumDetailsLiveStatusTitle.Text = NorwegianStrings.lastStatus
                .lblLumDetailsEmergencySign.Text = NorwegianStrings.inEmergency
                .lblLumDetailsFaultSign.Text = NorwegianStrings.fault

                'FILE VIEW
                .btnFileGoBack.Text = NorwegianStrings.back
                ' The file view title and its new, open, save and save-as overlays.
                .lblFileTitle.Text = NorwegianStrings.fileTitle
                .ovlFileNew.ValueName = NorwegianStrings.newFile
                .ovlFileOpen.ValueName = NorwegianStrings.openFile
                .ovlFileSaveFile.ValueName = NorwegianStrings.saveFile
                .ovlFileSaveFileAs.ValueName = NorwegianStrings.saveFileAs

                'lOW NIBBLE HEADER BUTTONS
                If FrmMain.lblLumDetailsOnlineSign.Text = online Then
                    ' Used when the detail sign shows the previous online word. Unlike the title
                    ' bar, there is no Is Nothing fallback here. On the first call, both words are
                    ' Nothing, which VB compares as an empty string, so a label with designer text
                    ' is left unchanged.
                    FrmMain.lblLumDetailsOnlineSign.Text = NorwegianStrings.online
                ElseIf FrmMain.lblLumDetailsOnlineSign.Text = offline Then
                    FrmMain.lblLumDetailsOnlineSign.Text = NorwegianStrings.offline
                End If


                'General status strings

                lastStatusTimestamp = NorwegianStrings.lastStatusTimestamp
                ' These status captions go into variables, not controls. Text already built from
                ' the old values keeps the previous language until it is rebuilt.
                rssiLevel = NorwegianStrings.rssiLevel
                networkLevel = NorwegianStrings.networkLevel
                hopCounter = NorwegianStrings.hopCounter

                batteryCharging = NorwegianStrings.batteryCharging
                fullyCharged = NorwegianStrings.fullyCharged
                batteryCapacityFault = NorwegianStrings.batteryCapacityFault
                lampFault = NorwegianStrings.lampFault
                chargeFault = NorwegianStrings.chargerFault
                mainsFault = NorwegianStrings.mainsFault
                notConnectedBattery = NorwegianStrings.notConnectedBattery
                ' battery cut off and SPI communication error come only from variables here. They
                ' have no matching grid column in this method.
                batteryCutOff = NorwegianStrings.batteryCutOff
                spiCommError = NorwegianStrings.spiCommError
                batteryVoltage = NorwegianStrings.batteryVoltage
                lampCurrent = NorwegianStrings.lampCurrent
                dimmingLevel = NorwegianStrings.dimmingLevel
                chargeCurrent = NorwegianStrings.chargeCurrent
                lastAutonomy = NorwegianStrings.lastAutonomy

                ' version is also used as the gateway grid's version column header.
                version = NorwegianStrings.version

                ' The variable and resource names differ: modelOfLuminaire takes luminaireModel,
                ' and rc1181version takes rf_fw_version.
                modelOfLuminaire = NorwegianStrings.luminaireModel

                moduleVersion = NorwegianStrings.moduleVersion
                rc1181version = NorwegianStrings.rf_fw_version
                moduleType = NorwegianStrings.moduleType

                ' The traffic and timing captions. timeToSend is used again as the title of the
                ' time-to-send form after the With block.
                messageCounter = NorwegianStrings.messageCounter
                latencyCounter = NorwegianStrings.latencyCounter
                eventsCounter = NorwegianStrings.eventsCounter
                statusCounter = NorwegianStrings.statusCounter
                timeToSend = NorwegianStrings.timeToSend
                lastPacketType = NorwegianStrings.lastPacketType

                'update enum labels
                For i = 0 To .DGVevents.Rows.Count - 1

                    ' Three enum-backed columns per event row are redrawn from their Tags. The
                    ' date and name cells hold no enum, so they are left alone.
                    Dim eventCategory As eventCategoryType
                    Dim eventSrc As eventSource
                    Dim eventDesc As eventDescription

                    ' Category, source and description each come from their own Tag. One Tag that
                    ' cannot be converted stops all later rows and sections.
                    eventCategory = .DGVevents.Rows(i).Cells(.Col_EventCategory.Index).Tag
                    .DGVevents.Rows(i).Cells(.Col_EventCategory.Index).Value = GetCategoryTextNorwegian(eventCategory)

                    ' The source and description functions are reused for the all-faults grid, so
                    ' both grids show the same Norwegian wording for an enum value.
                    eventSrc = .DGVevents.Rows(i).Cells(.Col_EventSource.Index).Tag
                    .DGVevents.Rows(i).Cells(.Col_EventSource.Index).Value = GetSourceTextNorwegian(eventSrc)

                    eventDesc = .DGVevents.Rows(i).Cells(.Col_EventDescription.Index).Tag
                    .DGVevents.Rows(i).Cells(.Col_EventDescription.Index).Value = GetEventDescriptionNorwegian(eventDesc)

                Next



                'INSERT POINT CONTROL view

                .btnInsertPointGoBack.Text = NorwegianStrings.back

                ' The insert-point form labels. The model, zone and address labels reuse the
                ' cboxselect resources stored in variables above.
                .lblInsertPointName.Text = NorwegianStrings.name
                .chkInsertPointInstalled.Text = NorwegianStrings.installed

                .lblInsertPointSelectModel.Text = NorwegianStrings.cboxselectlum
                .lblInsertPointSelectZone.Text = NorwegianStrings.cboxselectzone
                .lblInsertPointAddress.Text = NorwegianStrings.cboxselectadr
                ' cboxselectGateway is applied only to this label. No variable receives it.
                .lblInsertPointSelectGateway.Text = NorwegianStrings.cboxselectGateway

                .lblInsertPointNotes.Text = NorwegianStrings.notes

                ' The duration and maintained group boxes. The maintained resource is also the
                ' Maintained column header.
                .gboxInsertPointDuration.Text = NorwegianStrings.insertpointDuration
                .gboxInsertPointMaintained.Text = NorwegianStrings.maintained

                ' These buttons get their text directly here, and the same resources also go into
                ' btnInsertPointText and btnInsertPointEndText below.
                .btnInsertPointAddNext.Text = NorwegianStrings.btnaddnexttag
                .btnInsertPointAddFinish.Text = NorwegianStrings.btnaddclosetag
                .btnInsertPointCancel.Text = NorwegianStrings.btncanceltag

                ' These titles and button texts are only stored here. No control is touched, so
                ' they appear only where these variables are later read.
                lblInsertPointTitleText = NorwegianStrings.insertPoint
                lblInsertPointLuminaire_TitleText = NorwegianStrings.insertPointLuminaire

                lblInsertPointExtender_TitleText = NorwegianStrings.insertPointExtender
                lblInsertPointWirelessIO_TitleText = NorwegianStrings.InsertPointWirelessIO

                btnInsertPointText = NorwegianStrings.btnaddnexttag
                btnInsertPointEndText = NorwegianStrings.btnaddclosetag

                ' defaultLumName is filled from the defaultLuminName resource. The edit titles are
                ' stored per device kind.
                defaultLumName = NorwegianStrings.defaultLuminName
                editLuminaireX = NorwegianStrings.editLuminaireX
                editExtenderX = NorwegianStrings.editExtenderX
                editWirelessIOX = NorwegianStrings.editWirelessIOX

                'ADMIN LOGON VIEW

                .lblAdminLoginWrongPass.Text = NorwegianStrings.wrongPassword
                ' The admin login view labels: wrong password, administrator and password titles.
                .lblAdminLoginAdminTitle.Text = NorwegianStrings.administrator
                .lblAdminLoginPassTitle.Text = NorwegianStrings.password


                .btnAdminLoginGoBack.Text = NorwegianStrings.back

                ' The login and forgot-password texts. The forgot-password confirmation message is
                ' set among the messages above.
                .btnAdminLoginLogin.Text = NorwegianStrings.login

                .lblAdminForgotPass.Text = NorwegianStrings.forgotPass

                'SETTINGS VIEW

                .lblSettingsTabTitle.Text = NorwegianStrings.settings

                'General TAB
                .tabSettingsGeneral.Text = NorwegianStrings.general

                'timeout counter limit
                .lblSettingsTimeoutCounterLimit.Text = NorwegianStrings.timeoutCounterLimit

                ' This checkbox text relates to the RSSI limit, which has its own Set button.
                .chkSettingsLowRssiAsFault.Text = NorwegianStrings.reportRssiLowerThanThisValueAsFault

                'buttons
                .btnSetDebounceLimit.Text = NorwegianStrings.setTag
                ' The setTag resource is used by every Set button on the settings and info views,
                ' so one key relabels all of them.
                .btnSetTimeoutCounterLimit.Text = NorwegianStrings.setTag

                .btnSettingsLowRssiLimitSet.Text = NorwegianStrings.setTag
                ' The change-admin-password and manufacturer-menu buttons are in the general tab.
                .btnSettingsChangeAdminPass.Text = NorwegianStrings.changeAdminPass
                .btnSettingsManufacturerMenu.Text = NorwegianStrings.manufacturerMenu


                'TESTS TAB
                .tabSettingsTests.Text = NorwegianStrings.tests

                'Intervals
                .lblSettingsFunctionTestTitle.Text = NorwegianStrings.lampTest

                ' The function-test interval reads as run / every / at using the run and attag
                ' words. The lampTest resource supplies the section title.
                .lblFunctionTestIntervalRunEveryTitle.Text = NorwegianStrings.run
                .lblFunctionTestIntervalAtTitle.Text = NorwegianStrings.attag
                .btnSettingsFunctionTestSet.Text = NorwegianStrings.setTag

                ' The battery-test section title. The two capacity tests below share the enabled
                ' text and the setTag button text.
                .lblSettingsBatteryTestTitle.Text = NorwegianStrings.batteryTest

                'capacity tests enabled
                .chkSettingsCapacityTestEnabled1.Text = NorwegianStrings.enabled
                .chkSettingsCapacityTestEnabled2.Text = NorwegianStrings.enabled

                'buttons
                .btnSettingsCapacityTest1Set.Text = NorwegianStrings.setTag
                .btnSettingsCapacityTest2Set.Text = NorwegianStrings.setTag

                ' The fault notification debounce title. Its range message is
                ' msgFaultDebounceMustBeBetween above.
                .lblSettingsHowManyTimesFaultDebounce.Text = NorwegianStrings.faultNotificationDebounceTitle


                'NOTIFICATIONS tab
                .tabSettingsNotifications.Text = NorwegianStrings.tabSettingsNotificationsTitle

                .chkBuzzerBeep.Text = NorwegianStrings.buzzerBeep ' "Buzzer Beep"
                ' The buzzer test button sits next to the beep checkbox in the notifications tab.
                .btnBuzzerTest.Text = NorwegianStrings.buzzerTest

                .chkSettingsNotificationsNotifyFault.Text = NorwegianStrings.notifyFaultEvents ' "Notify fault events"
                ' The remaining notify options: normal, test and emergency events, each from its
                ' own resource.
                .chkSettingsNotificationsNotifyNormal.Text = NorwegianStrings.notifyNormalEvents
                .chkSettingsNotificationsNotifyTest.Text = NorwegianStrings.notifyTestEvents
                .chkSettingsNotificationsNotifyEmergency.Text = NorwegianStrings.notifyEmergencyEvents


                ' The scheduled-report and notification mail options. The interval Set button
                ' shares setTag.
                .chkSettingsEmailsSendScheduledReportMails.Text = NorwegianStrings.sendScheduledReportMails
                .btnSettingsEmailsSendScheduledReportMailsIntervalSet.Text = NorwegianStrings.setTag
                .chkSettingsEmailsSendNotificationMails.Text = NorwegianStrings.sendNotificationMails
                ' The e-mail info label and the how-to labels are long help texts set as plain
                ' label text.
                .lblSettingsEmailsInfo.Text = NorwegianStrings.emailNotificationsInfo

                'how to configure email info
                .lblHowToConfigureEmail.Text = NorwegianStrings.howToConfigEmail


                .lblHowToMailServerHostAndPort.Text = NorwegianStrings.howToMailServerHostAndPort

                'sender info
                .tabEmailSettingsSender.Text = NorwegianStrings.senderTabTitle 'SENDER
                .tabEmailSettingsRecipients.Text = NorwegianStrings.recipientsTabTitle 'RECIPIENTs
                ' notSet is stored as a variable alongside the sender settings. Only the variable
                ' changes here.
                .lblSettingEmailSenderTitle.Text = NorwegianStrings.senderEmail
                notSet = NorwegianStrings.notSet

                ' The send-test-mail button. The no-recipients and no-sender messages for this
                ' action are set above.
                .btnSettingsEmailsSendTestMail.Text = NorwegianStrings.sendTestEmail


                'GATEWAY LIST VIEW

                .lblGatewaysTitle.Text = NorwegianStrings.gateways


                ' The add, edit and delete gateway overlays.
                .ovlGatewaysAddNew.ValueName = NorwegianStrings.addGateway
                .ovlGatewaysEditSelected.ValueName = NorwegianStrings.editGateway
                .ovlGatewaysDeleteSelected.ValueName = NorwegianStrings.deleteGateway

                ' The gateway list title and its sum label.
                .lblGatewaysListTitle.Text = NorwegianStrings.gatewaysList
                .lblGatewaysListSumTitle.Text = NorwegianStrings.sum ' Make sure the dgv is updated accordingly with the overlay button

                'column headers are translated according to the language
                .DGVgateways.Columns(.Col_GatewayName.Index).HeaderText = NorwegianStrings.name
                ' The gateway grid headers are found by the index of each column field. The status
                ' column header uses the generic status resource.
                .DGVgateways.Columns(.Col_GatewayIPSerial.Index).HeaderText = NorwegianStrings.ipOrSerial
                .DGVgateways.Columns(.Col_GatewayConnStatus.Index).HeaderText = NorwegianStrings.status
                .DGVgateways.Columns(.Col_GatewayRFChannel.Index).HeaderText = NorwegianStrings.rfChannel
                .DGVgateways.Columns(.Col_GatewayVersion.Index).HeaderText = NorwegianStrings.version
                .DGVgateways.Columns(.Col_GatewayRCmodVersion.Index).HeaderText = NorwegianStrings.rf_fw_version
                .DGVgateways.Columns(.Col_GatewayLumsCount.Index).HeaderText = NorwegianStrings.luminaires
                .DGVgateways.Columns(.Col_GatewayExtendersCount.Index).HeaderText = NorwegianStrings.extenders
                .DGVgateways.Columns(.Col_GatewayWirelessIOCount.Index).HeaderText = NorwegianStrings.wirelessIO
                .DGVgateways.Columns(.Col_GatewayNotRegNodesCount.Index).HeaderText = NorwegianStrings.notRegisteredNodes
                .DGVgateways.Columns(.Col_GatewayModel.Index).HeaderText = NorwegianStrings.model


                'update enum labels
                For i = 0 To .DGVgateways.Rows.Count - 1
                    ' Only the connection status column is enum-backed. Its Tag holds a
                    ' GatewayStatus that is converted back into Norwegian text for each row.
                    Dim connectionStatus As GatewayStatus
                    connectionStatus = .DGVgateways.Rows(i).Cells(.Col_GatewayConnStatus.Index).Tag
                    ' The other gateway cells hold data such as names, versions and counts, which
                    ' are the same in every language and are not rewritten.
                    .DGVgateways.Rows(i).Cells(.Col_GatewayConnStatus.Index).Value = GetGatewayStatusTextNorwegian(connectionStatus)
                Next


                'INSERT GATEWAY view
                'titles
                .btnInsertGatewayGoBack.Text = NorwegianStrings.back
                ' The insert-gateway view title. The same insertGateway resource is also stored in
                ' lblInsertGatewayTitleText below.
                .lblInsertGatewayTitle.Text = NorwegianStrings.insertGateway
                'labels
                .lblInsertGatewaySelectGateway.Text = NorwegianStrings.selectGateway
                ' The name, system ID and FT serial labels.
                .lblInsertGatewayName.Text = NorwegianStrings.name
                .lblInsertGatewaySysID.Text = NorwegianStrings.systemID
                .lblInsertGatewayFTserial.Text = NorwegianStrings.ftSerialNumber
                'groupboxes
                .gboxInsertGatewayConnectionType.Text = NorwegianStrings.connectionType
                'buttons
                .btnInsertGatewayAddNext.Text = NorwegianStrings.btnaddnexttag
                ' The gateway add-next, add-and-close and cancel buttons reuse the insert-point
                ' resources.
                .btnInsertGatewayAddFinish.Text = NorwegianStrings.btnaddclosetag
                .btnInsertGatewayCancel.Text = NorwegianStrings.btncanceltag

                ' The edit and insert titles are kept apart, so the form can show either one
                ' depending on whether it is editing or adding.
                editGatewayTitleText = NorwegianStrings.editGatewayTitle
                lblInsertGatewayTitleText = NorwegianStrings.insertGateway
                btnInsertGatewayText = NorwegianStrings.btnaddnexttag
                btnInsertGatewayEndText = NorwegianStrings.btnaddclosetag

                ' save and setSidRfBtnTitle are only stored in variables.
                save = NorwegianStrings.save
                setSidRfBtnTitle = NorwegianStrings.setSidRfTitle

                'EVENT LIST VIEW
                .lblEventsListTitle.Text = NorwegianStrings.eventsList

                ' The export and clear buttons of the events list.
                .btnEventsListExport.Text = NorwegianStrings.eventsExport
                .btnEventsListClear.Text = NorwegianStrings.eventsClear


                .DGVevents.Columns(.Col_EventDateTime.Index).HeaderText = NorwegianStrings.datetag ' Header text must be same as global variable (if you need to search for a particular header)
                ' The event headers use shared resources (name, source, description) that also
                ' label the all-faults columns.
                .DGVevents.Columns(.Col_EventCategory.Index).HeaderText = NorwegianStrings.category
                .DGVevents.Columns(.Col_EventName.Index).HeaderText = NorwegianStrings.name
                .DGVevents.Columns(.Col_EventSource.Index).HeaderText = NorwegianStrings.source
                .DGVevents.Columns(.Col_EventDescription.Index).HeaderText = NorwegianStrings.description

                'TITLE BAR

                If .lblTitleBarOnlineSign.Text = online Then
                    ' Used when the title bar showed the previous online word. On the first call,
                    ' online is Nothing, which VB compares as an empty string, so an empty label
                    ' would also take this branch.
                    .lblTitleBarOnlineSign.Text = NorwegianStrings.online
                ElseIf .lblTitleBarOnlineSign.Text = offline Or offline Is Nothing Then
                    ' The Is Nothing test makes a first call with a non-empty label fall through
                    ' to offline. When offline is Nothing, this branch runs whatever the label
                    ' shows.
                    .lblTitleBarOnlineSign.Text = NorwegianStrings.offline
                End If


                ' The fault, in-test and emergency signs are set without a state check.
                .lblTitleBarFaultSign.Text = NorwegianStrings.fault
                .lblTitleBarInTestSign.Text = NorwegianStrings.inTest
                .lblTitleBarInEmergencySign.Text = NorwegianStrings.inEmergency


                .btnInfoGoBack.Text = NorwegianStrings.back

                'INFO view
                .lblTabInfoTitle.Text = NorwegianStrings.informationTitle
                ' The info view titles, with the tech info and tech phone Set buttons.
                .lblInfoSoftwareVersion.Text = NorwegianStrings.softwareVersion

                .lblInfoTechInfo.Text = NorwegianStrings.techInfo
                .btnInfoTechInfoSet.Text = NorwegianStrings.setTag

                .lblInfoTechTelephone.Text = NorwegianStrings.techPhone
                .btnInfoTechTelephoneSet.Text = NorwegianStrings.setTag

                .lblInfoNetworkIfsTitle.Text = NorwegianStrings.activeNetIfs

                ' The network interface grid headers for name, IP address and MAC address.
                .DGVnetworkInterfaces.Columns(.Col_ActiveNetIfsName.Index).HeaderText = NorwegianStrings.name
                .DGVnetworkInterfaces.Columns(.Col_ActiveNetIfsIP.Index).HeaderText = NorwegianStrings.ipAddress
                .DGVnetworkInterfaces.Columns(.Col_ActiveNetIfsMac.Index).HeaderText = NorwegianStrings.macAddress


                'SEND COMMANDS VIEW
                lblSelectBroadcastCmdText = NorwegianStrings.selectBroadcastCmd
                ' The broadcast and unicast prompt texts are kept in variables only.
                lblSelectUnicastCmdText = NorwegianStrings.selectUnicastCmd

                'buttons
                .btnAllCommandsGoBack.Text = NorwegianStrings.back

                ' The command overlays: status request, starting lamp or battery tests, stopping
                ' tests, and resets.
                .ovlAllCommandsRequestStatus.ValueName = NorwegianStrings.cmdRequestStatus

                .ovlAllCommandsStartLampTest.ValueName = NorwegianStrings.cmdStartLampTest
                .ovlAllCommandsStartBatTest.ValueName = NorwegianStrings.cmdStartBatteryTest
                .ovlAllCommandsStopTest.ValueName = NorwegianStrings.cmdStopTest

                .ovlAllCommandsResetFaults.ValueName = NorwegianStrings.cmdResetFaults
                .ovlAllCommandsResetSoftware.ValueName = NorwegianStrings.cmdResetSoftware

                ' Six fixed dimming steps, from 0 to 100 in steps of 20, each with its own
                ' resource.
                .ovlAllCommandsDimmingLevel0.ValueName = NorwegianStrings.cmdDimmingLevel0
                .ovlAllCommandsDimmingLevel20.ValueName = NorwegianStrings.cmdDimmingLevel20
                .ovlAllCommandsDimmingLevel40.ValueName = NorwegianStrings.cmdDimmingLevel40
                .ovlAllCommandsDimmingLevel60.ValueName = NorwegianStrings.cmdDimmingLevel60
                .ovlAllCommandsDimmingLevel80.ValueName = NorwegianStrings.cmdDimmingLevel80
                .ovlAllCommandsDimmingLevel100.ValueName = NorwegianStrings.cmdDimmingLevel100

                ' The luminaire identification overlay has the word Dali in its control name.
                .ovlAllCommandsDaliStartIdentification.ValueName = NorwegianStrings.cmdLuminaireIdentification

                'usermenu
                .ovlAllCommandsSetTimeToSend.ValueName = NorwegianStrings.cmdSetTimeToSend
                ' The user-menu commands: close lamp and inhibit luminaire. The inhibit control's
                ' name is spelled as it stands.
                .ovlAllCommandsCloseLamp.ValueName = NorwegianStrings.cmdCloseLamp
                .ovlAllCommandsInihibitLuminairy.ValueName = NorwegianStrings.cmdInhibitLuminaire


                ' Tested before user is overwritten after the With block. When user is Nothing on
                ' the first call, the label becomes the Norwegian user word whatever it showed.
                If .lblUserLevel.Text = user Or user Is Nothing Then
                    .lblUserLevel.Text = NorwegianStrings.user
                ' Runs only when the label held the previous administrator word. Any other text is
                ' left unchanged.
                ElseIf .lblUserLevel.Text = administrator Then
                    .lblUserLevel.Text = NorwegianStrings.administrator
                End If

                'LUMS??EVENTS DETAILS VIEW (ADMIN ONLY)
                .btnEventDetailsGoBack.Text = NorwegianStrings.back
                ' The event details title is set on the label. Its field captions are stored in
                ' variables.
                .lblEventDetailsTitle.Text = NorwegianStrings.eventDetails
                evtDetailsName = NorwegianStrings.name
                evtDetailsAddress = NorwegianStrings.address
                evtDetailsSource = NorwegianStrings.source
                evtDetailsGateway = NorwegianStrings.gateway
                evtDetailsZone = NorwegianStrings.zone

                ' SYSTEM TEST VIEW (ADMIN ONLY)


                'set the appropriate language to all the overlay buttons
                .ovlSystemTestAllPoints.ValueName = NorwegianStrings.lumsAll 'temporary workaround
                ' The system-test filter overlays reuse the luminaire list resources, including
                ' gatewaysOffline for the offline filter.
                .ovlSystemTestOnlinePoints.ValueName = NorwegianStrings.lumsOnline
                .ovlSystemTestOfflinePoints.ValueName = NorwegianStrings.gatewaysOffline
                .ovlSystemTestAnyFaultPoints.ValueName = NorwegianStrings.lumsWithFaults
                .ovlSystemTestInEmergencyPoints.ValueName = NorwegianStrings.lumsInEmergency
                .ovlSystemTestBatteryFaultPoints.ValueName = NorwegianStrings.lumsBatteryFault
                .ovlSystemTestLampFaultPoints.ValueName = NorwegianStrings.lumsLampFault
                .ovlSystemTestInTestPoints.ValueName = NorwegianStrings.lumsInTest
                .ovlSystemTestLampTestMadePoints.ValueName = NorwegianStrings.lumsLampTestMade
                .ovlSystemTestNotFullyChargedPoints.ValueName = NorwegianStrings.lumsNotFullyCharged
                .btnSystemTestGoBack.Text = NorwegianStrings.back

                ' The title shows which system test is running. It is matched against the previous
                ' words, which are replaced only after the With block. A title showing none of the
                ' three words is left unchanged.
                If .lblSystemTestTitle.Text = lampTestRunning Then

                    .lblSystemTestTitle.Text = NorwegianStrings.lampTestRunning

                ElseIf .lblSystemTestTitle.Text = batteryTestRunning Then

                    .lblSystemTestTitle.Text = NorwegianStrings.batteryTestRunning

                ElseIf .lblSystemTestTitle.Text = forcedEmergencyRunning Then

                    .lblSystemTestTitle.Text = NorwegianStrings.forcedEmergencyRunning

                End If

                ' The start counter label shows whether a lamp or battery start was sent, which is
                ' recognised the same way through the previous texts.
                If .lblSystemTestTxStartTestCounter.Text = lblSentStartLampSystemTestText Then

                    .lblSystemTestTxStartTestCounter.Text = NorwegianStrings.sentStartLampTest

                ElseIf .lblSystemTestTxStartTestCounter.Text = lblSentStartBatterySystemTestText Then

                    .lblSystemTestTxStartTestCounter.Text = NorwegianStrings.sentStartBatteryTest

                End If

                ' The stop counter has only one possible text, so it is set without a check.
                .lblSystemTestTxStopTestCounter.Text = NorwegianStrings.sentStopTest

                ' ALL FAULTS VIEW
                .btnAllFaultsGoBack.Text = NorwegianStrings.back
                ' The all-faults view title and its register buttons.
                .lblAllFaultsTitle.Text = NorwegianStrings.allFaultsListTitle
                .btnAllFaultsRegisterGateway.Text = NorwegianStrings.registerGateway
                .btnAllFaultsRegisterLuminaire.Text = NorwegianStrings.registerLuminaireOther
                ' The ParentGateway column field has no Col_ prefix, but it is found the same way
                ' as the other columns.
                .dgvAllFaults.Columns(.Col_FaultsAddress.Index).HeaderText = NorwegianStrings.address
                .dgvAllFaults.Columns(.Col_FaultsName.Index).HeaderText = NorwegianStrings.name
                .dgvAllFaults.Columns(.Col_FaultsSource.Index).HeaderText = NorwegianStrings.source
                .dgvAllFaults.Columns(.Col_FaultsDescription.Index).HeaderText = NorwegianStrings.description
                .dgvAllFaults.Columns(.ParentGateway.Index).HeaderText = NorwegianStrings.gateway

                'update enum labels
                For i = 0 To .dgvAllFaults.Rows.Count - 1

                    ' Only the source and description cells of a fault row are enum-backed.
                    ' Address, name and gateway keep their values.
                    Dim eventSrc As eventSource
                    Dim eventDesc As eventDescription

                    ' A row is converted the same way as an event row, using the shared source and
                    ' description functions.
                    eventSrc = .dgvAllFaults.Rows(i).Cells(.Col_FaultsSource.Index).Tag
                    .dgvAllFaults.Rows(i).Cells(.Col_FaultsSource.Index).Value = GetSourceTextNorwegian(eventSrc)

                    eventDesc = .dgvAllFaults.Rows(i).Cells(.Col_FaultsDescription.Index).Tag
                    .dgvAllFaults.Rows(i).Cells(.Col_FaultsDescription.Index).Value = GetEventDescriptionNorwegian(eventDesc)

                Next

                'SELECT POINT TYPES VIEW
                .btnPointTypesGoBack.Text = NorwegianStrings.back
                ' The point-type chooser title uses the same resource as the selectPointType
                ' variable.
                .lblPointTypesTitle.Text = NorwegianStrings.selectPointType
                .ovlPointTypeLuminaire.ValueName = NorwegianStrings.luminairePointType
                .ovlPointTypeExtender.ValueName = NorwegianStrings.extenderPointType
                .ovlPointTypeWirelessIO.ValueName = NorwegianStrings.wirelessIOPointType

                'REORDER FLOOR PLANS VIEW
                .dgvFloorPlansReorderList.Columns(.Col_FPlansReorderName.Index).HeaderText = NorwegianStrings.floorPlanName
                ' The floor-plan reorder buttons. The available-luminaires header is set while
                ' this section is being handled.
                .btnFloorPlansReorderMoveUp.Text = NorwegianStrings.moveUp
                .btnFloorPlansReorderMoveDown.Text = NorwegianStrings.moveDown
                .btnFloorPlansReorderApply.Text = NorwegianStrings.applyChanges
                .btnFloorPlansReorderCancel.Text = NorwegianStrings.cancel
                .DGVavailableLuminaires.Columns(.Col_AvailableLumsName.Index).HeaderText = NorwegianStrings.availableLuminaires
                ' The floor-plan overlays for reorder, add, edit and delete.
                .ovlFloorPlansReorderPlans.ValueName = NorwegianStrings.changePlansOrder
                .ovlFloorPlansAddNewFloor.ValueName = NorwegianStrings.addNewFloorPlan
                .ovlFloorPlansEditFloor.ValueName = NorwegianStrings.editFloorPlan
                .ovlFloorPlansDeleteFloor.ValueName = NorwegianStrings.deleteFloorPlan


                'FLOOR PLANS VIEW
                .lblFloorPlansTitle.Text = NorwegianStrings.floorPlanTitle
                ' The Is Nothing fallback makes a first call label the button fullscreen. Later
                ' calls match the previous fullscreen or restore word.
                If .btnFloorPlansFullScreen.Text = fullscreen Or fullscreen Is Nothing Then
                    .btnFloorPlansFullScreen.Text = NorwegianStrings.fullscreen
                ElseIf .btnFloorPlansFullScreen.Text = restore Then
                    .btnFloorPlansFullScreen.Text = NorwegianStrings.restore
                End If
                ' The alternate-screens checkbox in the floor plans view.
                .chkFloorPlansAlternateScreens.Text = NorwegianStrings.alternateScreens


                'ADD NEW FLOOR PLAN view
                .btnInsertFloorPlanGoBack.Text = NorwegianStrings.back
                ' The add-floor-plan form. The size options use custom, width and height; the
                ' background options use existing, none and set.
                .lblInsertFloorPlanTitle.Text = NorwegianStrings.insertNewFloorPlanTitle
                .lblInsertFloorPlanName.Text = NorwegianStrings.name
                .gboxInsertFloorPlanSize.Text = NorwegianStrings.screenSize
                .rbInsertFloorPlanCustomSize.Text = NorwegianStrings.custom
                .lblInsertFloorPlanWidth.Text = NorwegianStrings.width
                .lblInsertFloorPlanHeight.Text = NorwegianStrings.height
                .gboxInsertFloorPlanBackground.Text = NorwegianStrings.background
                .rbInsertFloorPlanBGexisting.Text = NorwegianStrings.existing
                .rbInsertFloorPlanBGnone.Text = NorwegianStrings.none
                .rbInsertFloorPlanBGset.Text = NorwegianStrings.setBackground
                ' The load-background, add and cancel buttons. cancel is also the reorder cancel
                ' text.
                .btnInsertFloorPlanLoadBackground.Text = NorwegianStrings.loadBackground
                .btnInsertFloorPlanAdd.Text = NorwegianStrings.add
                .btnInsertFloorPlanCancel.Text = NorwegianStrings.cancel

                'LANGUAGES VIEW
                .lblLanguagesTitle.Text = NorwegianStrings.languages

                'AUTO DETECTION VIEW
                .btnAutoDetectionGoBack.Text = NorwegianStrings.back

                ' The auto-detection titles and the total-found label.
                .lblAutoDetectionTitle.Text = NorwegianStrings.autoDetectionTitle
                .lblAutoDetectionListTitle.Text = NorwegianStrings.autoDetectionListTitle
                .lblAutoDetectionTotalFoundTitle.Text = NorwegianStrings.totalFound

                ' The auto-detection grid headers for name, type and model.
                .dgvAutoDetected.Columns(.Col_AutoDetectedName.Index).HeaderText = NorwegianStrings.name
                .dgvAutoDetected.Columns(.Col_AutoDetectedType.Index).HeaderText = NorwegianStrings.type
                .dgvAutoDetected.Columns(.Col_AutoDetectedModel.Index).HeaderText = NorwegianStrings.model

                ' OTHER DEVICES 
                .lblOtherDevicesTitle.Text = NorwegianStrings.otherDevicesTitle
                ' The other-devices titles and list label.
                .lblOtherDevicesListTitle.Text = NorwegianStrings.otherDevicesList

                ' The headers reuse the shared name, status, RF version, RF channel and counter
                ' resources.
                .dgvOtherDevices.Columns(.Col_OtherDevs_Name.Index).HeaderText = NorwegianStrings.name
                .dgvOtherDevices.Columns(.Col_OtherDevs_Status.Index).HeaderText = NorwegianStrings.status
                .dgvOtherDevices.Columns(.Col_OtherDevs_RC1181_version.Index).HeaderText = NorwegianStrings.rf_fw_version
                .dgvOtherDevices.Columns(.Col_OtherDevs_Channel.Index).HeaderText = NorwegianStrings.rfChannel
                .dgvOtherDevices.Columns(.Col_OtherDevs_EventsCounter.Index).HeaderText = NorwegianStrings.eventsCounter
                .dgvOtherDevices.Columns(.Col_OtherDevs_StatusCounter.Index).HeaderText = NorwegianStrings.statusCounter

                'Overlay buttons
                .ovlOtherDevsAddExtender.ValueName = NorwegianStrings.addDevice
                ' Despite the Extender in their names, these overlays get the general addDevice,
                ' editDevice and deleteDevice captions.
                .ovlOtherDevsEditExtender.ValueName = NorwegianStrings.editDevice
                .ovlOtherDevsDeleteExtender.ValueName = NorwegianStrings.deleteDevice

                'Devices count
                .lblOtherDevicesSumTitle.Text = NorwegianStrings.sum

                '////////////////////////////////////////////////////////// multifunctional devices //////////////////////////////////////////////////////////

                'titles
                .btnDevFuncSelectGoBack.Text = NorwegianStrings.back
                ' The multifunctional device selection view titles and the available label.
                .lblDevFuncSelectTitle.Text = NorwegianStrings.multifunctionalDevicesTitle 'multifunctional devices
                .lblDevFuncSelectAvailable.Text = NorwegianStrings.available
                'buttons
                .btnDevFuncSelectAddSelected.Text = NorwegianStrings.addSelected
                ' The add-selected and remove-selected buttons move devices between the available
                ' and assigned grids.
                .btnDevFuncSelectRemoveSelected.Text = NorwegianStrings.removeSelected
                'data grid view
                .dgvDevFunctSel_Available.Columns(.Col_DevFunctSel_ftdiserial.Index).HeaderText = NorwegianStrings.serial
                .lblDevFuncSelectAssigned.Text = NorwegianStrings.assigned
                .dgvDevFunctSel_Assigned.Columns(.Col_DevFunctSel_name2.Index).HeaderText = NorwegianStrings.name
                .dgvDevFunctSel_Assigned.Columns(.Col_DevFunctSel_ftdiserial2.Index).HeaderText = NorwegianStrings.serial
                ' The _function resource name uses a leading underscore to avoid the Function
                ' keyword.
                .dgvDevFunctSel_Assigned.Columns(.Col_DevFunctSel_function2.Index).HeaderText = NorwegianStrings._function

                '////////////////////////////////////////////////////////// manual net config updae //////////////////////////////////////////////////////////

                .btnManualNetConfigUpdateProcessGoBack.Text = NorwegianStrings.back
                ' The manual net config update view, with from and to labels. The to text comes
                ' from the ToText resource.
                .lblManualNetConfigUpdateProcessTitle.Text = NorwegianStrings.manualNetConfigUpdateTitle
                .lblManualNetConfigUpdateProcessFrom.Text = NorwegianStrings.from
                .lblManualNetConfigUpdateProcessTo.Text = NorwegianStrings.ToText
                ' The scan button text comes from the same resource as the scan variable set after
                ' the With block.
                .btnManualNetConfigUpdateProcessScan.Text = NorwegianStrings.scan
                .btnManualNetConfigUpdateProcessUpdateSelected.Text = NorwegianStrings.updateSelected
                ' Both node lists label their type column with the shared type resource.
                .dgvListManualNetConfigUpdate_from.Columns(.Col_ManualNetConfigFromNodeType.Index).HeaderText = NorwegianStrings.type
                .dgvListManualNetConfigUpdate_to.Columns(.Col_ManualNetConfigToNodeType.Index).HeaderText = NorwegianStrings.type
                '//////////////////////////////////////////////////////////////////////////////////////////////////////////////////////////////////


                '////////////////////////////////////////////////////////// rssi tester config //////////////////////////////////////////////////////////

                .lblRssiTesterConfigTitle.Text = NorwegianStrings.rssiTesterConfigTitle
                ' The RSSI tester configuration view buttons.
                .btnRssiTesterGoBack.Text = NorwegianStrings.back
                .btnRssiTesterConfigDefaultValues.Text = NorwegianStrings.defaultValues
                .btnRSSITesterConfigUpdate.Text = NorwegianStrings.updateConfiguration

                '//////////////////////////////////////////////////////////////////////////////////////////////////////////////////////////////////
            End With

            ' scan and scanning are stored for code that switches the scan button's text during a
            ' scan. scanning uses the scanningWithDots resource.
            scan = NorwegianStrings.scan
            scanning = NorwegianStrings.scanningWithDots
            ' The time-to-send form title and button text. The button text comes from
            ' SendSetTimeToSend.
            frmTimeToSendTitle = NorwegianStrings.timeToSend
            frmTimeToSendBtn = NorwegianStrings.SendSetTimeToSend
            ' The titles and captions of the recipient and sender e-mail forms.
            frmSetRecipientsEmailsTitle = NorwegianStrings.frmAddRecipientTitle
            recipientsEMail = NorwegianStrings.newRecipientEmail
            frmSetSenderEmailTitle = NorwegianStrings.frmSetSenderMailTitle
            senderMailTitle = NorwegianStrings.senderMail
            senderPassTitle = NorwegianStrings.senderPass

            'ADMIN LOGON RELATED
            user = NorwegianStrings.user
            ' user, administrator, online and offline are replaced here, after every check that
            ' compared control text with them. From now on, later language switches will recognise
            ' the Norwegian words.
            administrator = NorwegianStrings.administrator
            ' If these two were set before the online checks, the labels would be compared with
            ' Norwegian words while still showing the previous language.
            online = NorwegianStrings.online
            offline = NorwegianStrings.offline

            'STOP ALL TESTS SYSTEM
            lblSentStartBatterySystemTestText = NorwegianStrings.sentStartBatteryTest
            ' The start-counter texts and running-test words are also replaced only after the
            ' system-test checks.
            lblSentStartLampSystemTestText = NorwegianStrings.sentStartLampTest
            batteryTestRunning = NorwegianStrings.batteryTestRunning
            lampTestRunning = NorwegianStrings.lampTestRunning
            forcedEmergencyRunning = NorwegianStrings.forcedEmergencyRunning

            ' The fullscreen and restore words are replaced after the floor-plan button check. The
            ' button's state is known only from this text.
            fullscreen = NorwegianStrings.fullscreen
            restore = NorwegianStrings.restore

            ' The localized start images for gateway, luminaire, extender and tester selection are
            ' kept in variables. Controls showing these images are not updated here.
            selectGatewayImg = LocalizedImages.start_gateway_img_nor_big3
            selectLuminaireImg = LocalizedImages.start_lum_img_nor_big2
            selectExtenderImg = LocalizedImages.start_extender_img_nor_big2
            selectRssiTesterImg = LocalizedImages.start_tester_img_nor_big2

        Catch ex As Exception

            ' Shows the exception text to the user first. If ShowToast itself throws, the log line
            ' does not run and the exception leaves the method.
            FrmMain.ShowToast(ex.Message)
            ' The log entry holds the method name, taken by reflection, followed by the message
            ' and stack trace on a new line.
            LogWriter1.WriteToErrorsLog(System.Reflection.MethodInfo.GetCurrentMethod.Name, ex.Message & vbNewLine & ex.StackTrace)

        End Try

    End Sub

End Module
End Namespace
