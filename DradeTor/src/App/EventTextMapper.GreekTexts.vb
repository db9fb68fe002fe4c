' Switches the running user interface to Greek in one pass. It first records the language choice
' in SettingsModule.Settings, then copies strings from GreekResources into two kinds of target:
' text fields of this partial module, and the Text, ValueName or HeaderText of controls on the
' main form. Grid rows are retranslated from the enum value kept in each cell's Tag, through the
' Get...Greek helpers, and not from their visible text. Labels whose wording depends on state are
' matched against fields still holding the previous language's text, so those checks must stay
' ahead of the block near the end that overwrites those fields.
Option Compare Text

Imports DradeTor

Namespace App
Partial Module EventTextMapper
    ''' <summary>
    ''' Takes no arguments and returns nothing. Every effect lands on SettingsModule.Settings, on
    ''' fields of this module, or on controls of My.Forms.FrmMain. That is the form's default
    ''' instance, so the changes reach the window the user sees. A second call repeats the plain
    ''' assignments unchanged. The state-dependent labels then find Greek text in the fields and map
    ''' Greek to Greek.
    ''' </summary>
    Public Sub ApplyGreekTexts()
        ' All assignments sit in one Try. A failure at any of them leaves the earlier ones applied
        ' and skips the rest, so the window can show a mix of languages until a later call
        ' completes.
        Try
            Dim previousLanguage = SettingsModule.Settings.Language
            ' The setting is written before any text changes. If a later step throws, the setting
            ' already names the Greek option while some controls still show the old language.
            SettingsModule.Settings.Language = Support.AppStrings.LanguageOption2()
            ' Only the flag picture box's background image is replaced; its size and layout are
            ' left as they were.
            My.Forms.FrmMain.picboxLanguageSettingFlag.BackgroundImage = LocalizedImages.Greece_38
            ' These prompt and button texts go into fields, not controls. The insert-point labels
            ' and buttons further down read the same resources directly, so both routes give
            ' identical wording.
            cboxselectlum = GreekResources.cboxselectlum
            cboxselectzone = GreekResources.cboxselectzone
            cboxselectadr = GreekResources.cboxselectadr
            btnaddnexttag = GreekResources.btnaddnexttag
            btnaddclosetag = GreekResources.btnaddclosetag
            btncanceltag = GreekResources.btncanceltag
            ChBoxPointInstalltag = GreekResources.installed

            ' Message texts for validation, connection, password and firmware dialogs. Each
            ' assignment stores the string the resource property returns at this moment, so the
            ' lookup happens here and not when a message is later shown.
            msgwrongzonenumb = GreekResources.msgwrongzonenumb
            msglistfull = GreekResources.msglistfull
            msgsellum = GreekResources.msgsellum
            msgselzone = GreekResources.msgselzone
            msgseladr = GreekResources.msgseladr
            msgsavebefore = GreekResources.msgsavebefore
            msgpanelconnectionerror = GreekResources.msgPanelConnectionError
            msgfirmwareUpdSuccess = GreekResources.firmwareUpdSuccess
            msgfirmwareUpdFail = GreekResources.firmwareUpdFail
            firmwareDLComplete = GreekResources.firmwareDLcomplete
            newpassfieldsmismatch = GreekResources.newpassfieldsmismatch
            msgnotconnected = GreekResources.notconnected

            ' Report headings, generic words such as yes and no, and the enabled/disabled wording
            ' of the two capacity tests. The pairing of field and resource is by assignment only,
            ' so a renamed resource has to be changed here as well.
            reporttitle = GreekResources.reporttitle
            filenametag = GreekResources.filenametag
            datetag = GreekResources.datetag
            numofpagestag = GreekResources.numofpagestag
            disabledtag = GreekResources.disabledtag
            wrongIPnum = GreekResources.wrongIPnum
            funcnotsettag = GreekResources.funcnotsettag
            functesttag = GreekResources.functesttag
            attag = GreekResources.attag
            capacitytest1Enabledtag = GreekResources.capacityTest1EnabledTag
            capacitytest2Enabledtag = GreekResources.capacityTest2EnabledTag
            capacitytest1Disabledtag = GreekResources.capacityTest1DisabledTag
            capacitytest2Disabledtag = GreekResources.capacityTest2DisabledTag
            nozoneenabled = GreekResources.nozoneenabled
            lumtotals = GreekResources.lumtotals
            addrnotavailable = GreekResources.addrnotavailable
            addrnotset = GreekResources.addrnotset
            zonenotset = GreekResources.zonenotset
            zonenotset2 = GreekResources.zonenotset2
            addrnotset2 = GreekResources.addrnotset2
            yes = GreekResources.Yes
            ' The field is NoLabel while the resource is No. A search by field name will not find
            ' the resource, so the pairing has to be read from this line.
            NoLabel = GreekResources.No
            msgcharsdisallowed = GreekResources.msgcharsdisallowed
            msgwrongpassword = GreekResources.msgwrongpassword
            ' Another place where field and resource names differ. The same holds for the firmware
            ' confirmation, the two "running on" texts and several status labels below.
            msgpasswordsuccessfullychanged = GreekResources.msgpasswordSuccessfully
            msgpasswordnotchanged = GreekResources.msgpasswordnotchanged
            msgfilenotfound = GreekResources.msgFileNotFound
            msgUpdateFirmwareRUsure = GreekResources.areyousureUpdateFirmware
            msgAdmin4FirmwareUpd = GreekResources.msgAdmin4FirmwareUpd
            msgFirmwareUpdInfo = GreekResources.msgFirmwareUpdInfo
            msgPortIsClosed = GreekResources.msgPortIsClosed
            msgParentGwayNotFound = GreekResources.msgParentGwayNotFound
            msgAddAddress = GreekResources.msgAddAddress
            msgGatewayNotSet = GreekResources.msgGatewayNotSet
            msgSelectedGwayNotExists = GreekResources.msgSelectedGwayNotExists
            msgAddressInUse = GreekResources.msgAddressInUse
            msgSelectGatewayModel = GreekResources.msgSelectGatewayModel
            msgEnterFtdiSerial = GreekResources.msgEnterFtdiSerial
            msgEnterIp = GreekResources.msgEnterIp
            msgAreYouSureToExit = GreekResources.msgAreYouSureToExit
            msgEnterFloorPlanName = GreekResources.msgEnterFloorPlanName
            msgEventsSavedOk = GreekResources.msgEventsSavedOk
            msgEventsSaveFaults = GreekResources.msgEventsSaveFaults
            msgFileNotExists = GreekResources.msgFileNotExists
            msgFtdiSerialInUse = GreekResources.msgFtdiSerialInUse
            msgGwayNameInUse = GreekResources.msgGwayNameInUse
            msgIpInUse = GreekResources.msgIpInUse
            msgIpNotValid = GreekResources.msgIpNotValid
            msgNoUID = GreekResources.msgNoUID
            msgNameError = GreekResources.msgNameError
            msgLumModelNotFound = GreekResources.msgLumModelNotFound
            msgLumZoneNotFound = GreekResources.msgLumZoneNotFound
            msgRUsureDeleteFloorPlan = GreekResources.msgRUsureDeleteFloorPlan
            msgRUsureDeleteLumin = GreekResources.msgRUsureDeleteLumin
            titleConfirmNeeded = GreekResources.titleConfirmNeeded
            titleError = GreekResources.titleError
            titleInfo = GreekResources.titleInfo
            toastRXfromNotRegGwayFTDI = GreekResources.toastRXfromNotRegGwayFTDI
            toastRXfromNotRegGwayIP = GreekResources.toastRXfromNotRegGwayIP
            msgDeletingGatewayWarning = GreekResources.msgDeletingGatewayWarning
            msgRUsureDeleteSenderEmail = GreekResources.msgRUsureDeleteSenderEmail
            msgAdminPassMustBe4numbers = GreekResources.msgAdminPassMustBe4numbers
            msgWrongCurrentPass = GreekResources.msgWrongCurrentPass
            msgNewPasswordsDontMatch = GreekResources.msgNewPasswordsDontMatch
            ' Three separate texts cover the empty, odd-length and non-hexadecimal cases of a
            ' command text. Each is copied on its own so each failure can show its own wording.
            msgCommandTextIsEmpty = GreekResources.msgCommandTextIsEmpty
            msgCommandTextLengthNotEven = GreekResources.msgCommandTextLengthNotEven
            msgCommandTextIsNotHex = GreekResources.msgCommandTextIsNotHex
            msgCannotAddPointWithoutGateway = GreekResources.msgCannotAddPointWithoutGateway
            msgLuminaireNotSetFailure = GreekResources.msgLuminaireNotSetFailure
            msgExtenderNotSetFailure = GreekResources.msgExtenderNotSetFailure
            msgPleaseSelectAnExtender = GreekResources.msgPleaseSelectAnExtender
            msgPleaseSelectAWirelessIO = GreekResources.msgPleaseSelectAWirelessIO
            msgExtenderModelNotFound = GreekResources.msgExtenderModelNotFound
            msgWirelessIOModelNotFound = GreekResources.msgWirelessIOModelNotFound
            msgFtSerialMustBe8charsLong = GreekResources.msgFtSerialMustBe8charsLong
            msgGatewayNotSetFailure = GreekResources.msgGatewayNotSetFailure
            msgAreYouSureDiscardAndNewFile = GreekResources.msgAreYouSureDiscardAndNewFile
            msgSelectedDeviceAlreadyRegistered = GreekResources.msgSelectedDeviceAlreadyRegistered
            msgAutoDetectionAbortedNoGateway = GreekResources.msgAutoDetectionAbortedNoGateway
            msgAutoDetectionRunningWarning = GreekResources.msgAutoDetectionRunningWarning
            msgCouldNotFindEventInEventsList = GreekResources.msgCouldNotFindEventInEventsList
            msgMaxMailRecipientsReached = GreekResources.msgMaxMailRecipientsReached
            msgAreYouSureExitAndDiscardChanges = GreekResources.msgAreYouSureExitAndDiscardChanges
            msgNoRecipientsTestMailNotSent = GreekResources.msgNoRecipientsTestMailNotSent
            msgMailNotSentAddSender = GreekResources.msgMailNotSentAddSender
            msgLumsMismatchImportCancelled = GreekResources.msgLumsMismatchImportCancelled
            msgNamingFileImportSuccess = GreekResources.msgNamingFileImportSuccess
            msgNamingFileImportFailureWithFaults = GreekResources.msgNamingFileImportFailureWithFaults
            msgNamingFileExportSuccess = GreekResources.msgNamingFileExportSuccess
            msgAreYouSureToDeleteLumSign = GreekResources.msgAreYouSureToDeleteLumSign
            msgAreYouSureToRemoveExtenderWithName = GreekResources.msgAreYouSureToRemoveExtenderWithName
            msgAreYouSureToRemoveWirelessIOWithName = GreekResources.msgAreYouSureToRemoveWirelessIOWithName
            msgAdminPassChangedSuccess = GreekResources.msgAdminPassChangedSuccess
            msgCurrentWorkingFilePath = GreekResources.msgCurrentWorkingFilePath
            msgUnsavedManufMenuExit = GreekResources.msgUnsavedManufMenuExit
            msgWrongPass = GreekResources.msgWrongPass
            msgEmailNotValid = GreekResources.msgEmailNotValid
            msgInvalidSMTPport = GreekResources.msgInvalidSMTPport
            withName = GreekResources.withName
            line = GreekResources.line
            ' The two "running on" fields are filled from resources with different names; the
            ' pairing holds only through these two lines.
            ixneriaRunningOnEvralorTablet = GreekResources.ixneriaIsOnEvralorTablet
            ixneriaRunningOnPC = GreekResources.ixneriaIsOnPc
            msgRFChannelMustBeInt = GreekResources.msgRFChannelMustBeInt
            msgRFChannelBounds = GreekResources.msgRFChannelBounds
            msgSIDmustBe8digitHex = GreekResources.msgSIDmustBe8digitHex
            msgSIDmustBeGreaterThanZero = GreekResources.msgSIDmustBeGreaterThanZero
            msgCouldNotCommWithAllGatewaysContinuingIsUnsafe = GreekResources.msgCouldNotCommWithAllGatewaysContinuingIsUnsafe
            msgLampTestRunning = GreekResources.msgLampTestRunning
            msgBatTestRunning = GreekResources.msgBatTestRunning
            msgForcedEmergencyRunning = GreekResources.msgForcedEmergencyRunning
            msgFaultDebounceMustBeBetween = GreekResources.msgFaultDebounceMustBeBetween
            ' And is a reserved word in Visual Basic. The resource property is therefore reached
            ' as the bracketed [And], and the field carries a leading underscore; the bracketed
            ' [To] further down works the same way.
            _and = GreekResources.[And]
            msgTimeoutCounterLimitMustBeBetween = GreekResources.msgTimeoutCounterLimitMustBeBetween
            ' seconds and _and are single words stored next to the range messages around them.
            ' Unlike those messages, they are not complete sentences on their own.
            seconds = GreekResources.seconds
            msgRssiLevelLimitMustBeBetween = GreekResources.msgRssiLevelLimitMustBeBetween
            msgNoGwaysCantStartLampTest = GreekResources.msgNoGwaysCantStartLampTest
            msgNoGwaysCantStartBatteryTest = GreekResources.msgNoGwaysCantStartBatteryTest
            msgNoFloorPlansToPrint = GreekResources.msgNoFloorPlansToPrint
            msgEmergencyDebounceMustBeBetween = GreekResources.msgEmergencyDebounceMustBeBetween
            msgTestDebounceMustBeBetween1 = GreekResources.msgTestDebounceMustBeBetween1
            msgBatteryCutoffDebounceMustBeBetween = GreekResources.msgBatteryCutoffDebounceMustBeBetween
            msgLumSignsPositionLocked = GreekResources.msgLumSignsPositionLocked
            msgDetectedNewMultiFuncDeviceWithSerial = GreekResources.msgDetectedNewMultiFuncDeviceWithSerial
            msgNavigateToMultiFuncDevicesToSelectFunc = GreekResources.msgNavigateToMultiFuncDevicesToSelectFunc
            msgHowToStopIdentification = GreekResources.msgHowToStopIdentification
            msgForgotPassConfirmationReq = GreekResources.msgForgotPassConfirmationReq

            '*********************************************
            My.Forms.FrmMain.btnSend.Text = GreekResources.send
            My.Forms.FrmMain.btnReceive.Text = GreekResources.receive
            ' Home Tab
            If My.Forms.FrmMain.ovlHomeSwitchUserLevel.ValueName = adminLogin Or adminLogin Is Nothing Then
                ' Reached when the label showed the login wording or no language had been applied
                ' yet.
                My.Forms.FrmMain.ovlHomeSwitchUserLevel.ValueName = GreekResources.adminLogin
            ElseIf My.Forms.FrmMain.ovlHomeSwitchUserLevel.ValueName = adminLogout Then
                My.Forms.FrmMain.ovlHomeSwitchUserLevel.ValueName = GreekResources.adminLogout
            End If
            ' The two fields are overwritten only after the If above. If they were set first, an
            ' English label would be compared against Greek text, match neither branch, and stay
            ' untranslated.
            adminLogin = GreekResources.adminLogin
            adminLogout = GreekResources.adminLogout

            ' Caution bubble texts for new address, name, IP and serial inputs. The default names
            ' below are given to new extenders, wireless IO devices and testers.
            bubbleAddNewAddress = GreekResources.CautionBubbleAddNewAddress
            cautionBubbleAddNewName = GreekResources.CautionBubbleAddNewName
            cautionBubbleAddNewIP = GreekResources.CautionBubbleAddNewIP
            cautionBubbleAddNewSerial = GreekResources.CautionBubbleAddNewSerial
            defaultExtenderName = GreekResources.defaultExtenderName
            defaultWirelessIOName = GreekResources.defaultWirelessIOName
            defaultTesterName = GreekResources.defaultTesterName

            ' Titles for the point-type selection steps. lblInsertNewFloorPlanTitle here is a
            ' field; the visible floor plan title label is set later from the same resource.
            selectLuminaire = GreekResources.selectLuminaire
            selectExtender = GreekResources.selectExtender
            selectTester = GreekResources.selectTester
            selectWirelessIO = GreekResources.selectWirelessIO
            selectPointType = GreekResources.selectPointType
            lblInsertNewFloorPlanTitle = GreekResources.insertNewFloorPlanTitle

            ' Abort messages for setting SID and RF values: one for a gateway whose status could
            ' not be read, one for new settings equal to the old ones.
            msgCouldNotGetGatewayStatus_SetSIDAborted = GreekResources.msgCouldNotGetGatewayStatus_SetSIDAborted
            msgNewSettingsSameAsOld_SetSIDAborted = GreekResources.msgNewSettingsSameAsOld_SetSIDAborted

            ' Inside this With block a leading dot names a member of FrmMain, including the column
            ' objects such as Col_Zone used below as indexes.
            With My.Forms.FrmMain
                '*********************************************
                ' Home Tab
                .btnShowHomeView.Text = GreekResources.home
                .btnShowLuminairesView.Text = GreekResources.luminaires
                .btnShowGatewaysView.Text = GreekResources.gateways
                .btnShowFloorPlansView.Text = GreekResources.floorPlans
                .btnShowEvents.Text = GreekResources.events
                .btnShowSettings.Text = GreekResources.settings
                .btnShowOtherDevices.Text = GreekResources.otherDevices

                ' Home view tiles are captioned through ValueName rather than Text, as every ovl
                ' control in this method is. Their counts are not touched.
                .ovlHomeLumsSum.ValueName = GreekResources.lumsAll
                .ovlHomeLumsAllFault.ValueName = GreekResources.lumsWithFaults
                .ovlHomeLumsInEmergency.ValueName = GreekResources.lumsInEmergency
                .ovlHomeLumsOnTest.ValueName = GreekResources.lumsInTest

                .ovlHomeGatewaysSum.ValueName = GreekResources.gatewaysAll
                .ovlHomeGatewaysAllFaults.ValueName = GreekResources.gatewaysWithFaults
                .ovlHomeOtherDevicesSum.ValueName = GreekResources.otherDevicesAll
                .ovlHomeOtherDevicesAllFaults.ValueName = GreekResources.otherDevicesWithFaults
                ' Tiles that open the file, options, broadcast commands, information and faults
                ' screens get only their captions.
                .ovlHomeShowFileActionsTab.ValueName = GreekResources.file
                .ovlHomeOtherOptions.ValueName = GreekResources.otherOptions
                .ovlHomeBroadcastCommands.ValueName = GreekResources.broadcastCmd
                .ovlHomeInfo.ValueName = GreekResources.information
                .ovlHomeTabletInfo.ValueName = GreekResources.tabletInfo
                .ovlHomeAllFaults.ValueName = GreekResources.allFaultsList
                ' Section titles of the home view; the two blank lines mark no skipped control.
                .lblHomeLuminaireStatusTitle.Text = GreekResources.luminairesStatusTitle
                .lblHomeFaultsTitle.Text = GreekResources.faultsTitle

                .lblHomeGatewaysStatusTitle.Text = GreekResources.gatewaysStatusTitle


                .lblHomeOtherDevicesStatusTitle.Text = GreekResources.otherDevicesTitle
                .lblHomeCommonActionsTitle.Text = GreekResources.commonActionsTitle
                ' Other Options Tab
                .btnOtherOptionsGoBack.Text = GreekResources.back
                .lblOtherOptionsTitle.Text = GreekResources.otherOptionsTitle

                .ovlOtherOptsAddPoint.ValueName = GreekResources.addPoint
                .ovlOtherOptsResetEntitiesStatus.ValueName = GreekResources.resetAllEntitiesStatus
                .ovlOtherOptsAutoDetection.ValueName = GreekResources.autoDetection
                .ovlOtherOptsExportNamingFile.ValueName = GreekResources.exportNamingFile
                .ovlOtherOptsImportNamingFile.ValueName = GreekResources.importNamingFile
                .ovlOtherOptsPrintReport.ValueName = GreekResources.printReport
                .ovlOtherOptsInstallWizard.ValueName = GreekResources.netConfigWizard
                .ovlOtherOptsMultifuncDevices.ValueName = GreekResources.multifunctionalDevices
                .ovlOtherOptsManualInstallTool.ValueName = GreekResources.manualInstallationTool
                .ovlOtherOptsRssiTest.ValueName = GreekResources.rssiTesterConfig
                .ovlOtherOptsSpectrumAnalysis.ValueName = GreekResources.spectrumAnalysis

                ' Network, date/time and screensaver settings buttons get their Text. The three
                ' tiles after them get a ValueName.
                .btnSettingsNetSettings.Text = GreekResources.networkSettings
                .btnSettingsDateTimeSettings.Text = GreekResources.dateTimeSettings
                .btnSettingsScreensaverSettings.Text = GreekResources.screenSaverSettings
                .ovlOtherOptsCheck4Update.ValueName = GreekResources.checkForUpdate
                .ovlOtherOptsExportLogfilesToUSB.ValueName = GreekResources.exportLogFilesUSB
                .ovlOtherOptsConfigureIpGateway.ValueName = GreekResources.configureIpGateway
                '#################################################################################
                'luminaires tab
                .ovlLuminairesLumsSum.ValueName = GreekResources.lumsAll
                .ovlLuminairesLumsOnline.ValueName = GreekResources.lumsOnline
                .ovlLuminairesLumsOffline.ValueName = GreekResources.gatewaysOffline
                .ovlLuminairesLumsAllFault.ValueName = GreekResources.lumsWithFaults
                .ovlLuminairesLumsInEmergency.ValueName = GreekResources.lumsInEmergency
                .ovlLuminairesLumsBatteryFault.ValueName = GreekResources.lumsBatteryFault
                .ovlLuminairesLumsLampFault.ValueName = GreekResources.lumsLampFault
                .ovlLuminairesLumsOnTest.ValueName = GreekResources.lumsInTest

                ' Search label, search hint and the add-luminaire tile of the luminaires view.
                .lblLuminairesSearch.Text = GreekResources.lumsSearch
                .lblLuminairesSearchInfo.Text = GreekResources.lumsSearchInfo
                .ovlLuminairesAddNew.ValueName = GreekResources.addLuminaire

                .lblLumListTitle.Text = GreekResources.luminairesList
                ' Each header is reached through DGVpoints.Columns using the column object's own
                ' Index. Index is the column's place in the collection, not its DisplayIndex, so
                ' the header follows the column even after the user drags it elsewhere.
                .DGVpoints.Columns(.Col_Zone.Index).HeaderText = GreekResources.zone
                .DGVpoints.Columns(.Col_Name.Index).HeaderText = GreekResources.name
                .DGVpoints.Columns(.Col_Gateway.Index).HeaderText = GreekResources.gateway
                .DGVpoints.Columns(.Col_Type.Index).HeaderText = GreekResources.type
                .DGVpoints.Columns(.Col_Installed.Index).HeaderText = GreekResources.installed
                .DGVpoints.Columns(.Col_Luminaire.Index).HeaderText = GreekResources.luminaire
                .DGVpoints.Columns(.Col_Duration.Index).HeaderText = GreekResources.duration
                .DGVpoints.Columns(.Col_Maintained.Index).HeaderText = GreekResources.maintained
                .DGVpoints.Columns(.Col_Notes.Index).HeaderText = GreekResources.notes

                ' Headers for the fault, test and counter columns of the points grid. The version
                ' columns take the same resources as the version labels kept in fields below.
                .DGVpoints.Columns(.Col_FullyCharged.Index).HeaderText = GreekResources.fullyCharged
                .DGVpoints.Columns(.Col_BatteryTest.Index).HeaderText = GreekResources.batteryTest
                .DGVpoints.Columns(.Col_LampTest.Index).HeaderText = GreekResources.lampTest
                .DGVpoints.Columns(.Col_BatteryFault.Index).HeaderText = GreekResources.batteryCapacityFault
                .DGVpoints.Columns(.Col_NotConnectedBattery.Index).HeaderText = GreekResources.notConnectedBattery
                .DGVpoints.Columns(.Col_LampFault.Index).HeaderText = GreekResources.lampFault
                .DGVpoints.Columns(.Col_ChargerFault.Index).HeaderText = GreekResources.chargerFault
                .DGVpoints.Columns(.Col_MainsFault.Index).HeaderText = GreekResources.mainsFault
                .DGVpoints.Columns(.Col_Hopcounter.Index).HeaderText = GreekResources.hopCounter
                .DGVpoints.Columns(.Col_EventsCounter.Index).HeaderText = GreekResources.events
                .DGVpoints.Columns(.Col_StatusCounter.Index).HeaderText = GreekResources.statuses
                .DGVpoints.Columns(.Col_LumVersion.Index).HeaderText = GreekResources.lumVersion
                .DGVpoints.Columns(.Col_ModVersion.Index).HeaderText = GreekResources.moduleVersion
                .DGVpoints.Columns(.Col_RC1181version.Index).HeaderText = GreekResources.rf_fw_version
                .DGVpoints.Columns(.Col_DimmingLevel.Index).HeaderText = GreekResources.dimmingLevel
                .DGVpoints.Columns(.Col_LastAutonomy.Index).HeaderText = GreekResources.lastAutonomy

                ' Declared inside this With block, so the later loops, which declare their own
                ' rowIndex inside other With blocks, do not clash with it.
                Dim rowIndex As Integer
                ' With zero rows the range 0 To -1 runs no iterations; with three rows the indexes
                ' are 0, 1 and 2. Rows are neither added, removed nor reordered.
                For rowIndex = 0 To .DGVpoints.Rows.Count - 1
                    ' The Type cell keeps the point type in its Tag and the displayed wording in
                    ' its Value. Rebuilding Value from the Tag gives the right Greek text
                    ' whichever language the cell showed before. The Tag is converted implicitly
                    ' to GenDef.PointType.
                    Dim pointtype As GenDef.PointType = .DGVpoints.Rows(rowIndex).Cells(.Col_Type.Index).Tag
                    .DGVpoints.Rows(rowIndex).Cells(.Col_Type.Index).Value = GetPointTypeTextGreek(pointtype)
                Next

                ' Luminaire Details Tab
                .btnLumDetailsGoBack.Text = GreekResources.back
                .btnLumDetailsRequestStatusCmd.Text = GreekResources.requestStatus
                .btnLumDetailsMoreCommands.Text = GreekResources.moreCommands
                .btnLumDetailsEdit.Text = GreekResources.edit
                .btnLumDetailsDelete.Text = GreekResources.delete
                .lblLumDetailsLiveStatusTitle.Text = GreekResources.lastStatus
                .lblLumDetailsEmergencySign.Text = GreekResources.inEmergency
                .lblLumDetailsFaultSign.Text = GreekResources.fault

                'File Tab
                .btnFileGoBack.Text = GreekResources.back
                .lblFileTitle.Text = GreekResources.fileTitle
                .ovlFileNew.ValueName = GreekResources.newFile
                .ovlFileOpen.ValueName = GreekResources.openFile
                .ovlFileSaveFile.ValueName = GreekResources.saveFile
                .ovlFileSaveFileAs.ValueName = GreekResources.saveFileAs
            End With

            ' Same scheme as the login label, but with no Nothing fallback. While online is still
            ' Nothing it compares as an empty string, so only an empty label matches. A label
            ' matching neither text keeps it. online and offline are overwritten only near the end
            ' of the Try, after the title bar makes the same check.
            If My.Forms.FrmMain.lblLumDetailsOnlineSign.Text = online Then
                My.Forms.FrmMain.lblLumDetailsOnlineSign.Text = GreekResources.online
            ElseIf My.Forms.FrmMain.lblLumDetailsOnlineSign.Text = offline Then
                My.Forms.FrmMain.lblLumDetailsOnlineSign.Text = GreekResources.offline
            End If
            ' Captions for the individual values on the luminaire status display, kept in fields
            ' rather than written to controls here.
            lastStatusTimestamp = GreekResources.lastStatusTimestamp
            rssiLevel = GreekResources.rssiLevel
            networkLevel = GreekResources.networkLevel
            hopCounter = GreekResources.hopCounter
            batteryCharging = GreekResources.batteryCharging
            fullyCharged = GreekResources.fullyCharged
            batteryCapacityFault = GreekResources.batteryCapacityFault
            lampFault = GreekResources.lampFault
            ' The field chargeFault takes the chargerFault resource; the points grid header uses
            ' the same resource.
            chargeFault = GreekResources.chargerFault
            mainsFault = GreekResources.mainsFault
            notConnectedBattery = GreekResources.notConnectedBattery
            batteryCutOff = GreekResources.batteryCutOff
            spiCommError = GreekResources.spiCommError
            batteryVoltage = GreekResources.batteryVoltage
            lampCurrent = GreekResources.lampCurrent
            dimmingLevel = GreekResources.dimmingLevel
            chargeCurrent = GreekResources.chargeCurrent
            lastAutonomy = GreekResources.lastAutonomy
            version = GreekResources.version
            ' The luminaire model and RF firmware labels come from resources with different names.
            ' The RF firmware resource is also the header of the version columns in the points,
            ' gateways and other devices grids.
            modelOfLuminaire = GreekResources.luminaireModel
            moduleVersion = GreekResources.moduleVersion
            rc1181version = GreekResources.rf_fw_version
            moduleType = GreekResources.moduleType
            messageCounter = GreekResources.messageCounter
            latencyCounter = GreekResources.latencyCounter
            eventsCounter = GreekResources.eventsCounter
            statusCounter = GreekResources.statusCounter
            timeToSend = GreekResources.timeToSend
            lastPacketType = GreekResources.lastPacketType

            ' This loop sits outside any With block, so each access spells out My.Forms.FrmMain
            ' and uses its own counter variable.
            Dim rowIndexx As Integer
            For rowIndexx = 0 To My.Forms.FrmMain.DGVevents.Rows.Count - 1
                ' Three cells of each event row are rebuilt from their Tags: category, source and
                ' description, each through its own Greek helper. Date and name cells keep their
                ' values, and row order is unchanged.
                Dim CategoryCode As GenDef.eventCategoryType = My.Forms.FrmMain.DGVevents.Rows(rowIndexx).Cells(My.Forms.FrmMain.Col_EventCategory.Index).Tag
                My.Forms.FrmMain.DGVevents.Rows(rowIndexx).Cells(My.Forms.FrmMain.Col_EventCategory.Index).Value = GetCategoryTextGreek(CategoryCode)
                Dim eventSource As GenDef.eventSource = My.Forms.FrmMain.DGVevents.Rows(rowIndexx).Cells(My.Forms.FrmMain.Col_EventSource.Index).Tag
                My.Forms.FrmMain.DGVevents.Rows(rowIndexx).Cells(My.Forms.FrmMain.Col_EventSource.Index).Value = GetSourceTextGreek(eventSource)
                Dim eventType As GenDef.eventDescription = My.Forms.FrmMain.DGVevents.Rows(rowIndexx).Cells(My.Forms.FrmMain.Col_EventDescription.Index).Tag
                My.Forms.FrmMain.DGVevents.Rows(rowIndexx).Cells(My.Forms.FrmMain.Col_EventDescription.Index).Value = GetEventDescriptionGreek(eventType)
            Next rowIndexx

            'Insert Point Tab
            With My.Forms.FrmMain
                ' Insert point screen. The select labels read GreekResources directly instead of
                ' the fields filled at the start, which hold the same strings.
                .btnInsertPointGoBack.Text = GreekResources.back
                .lblInsertPointName.Text = GreekResources.name
                .chkInsertPointInstalled.Text = GreekResources.installed

                .lblInsertPointSelectModel.Text = GreekResources.cboxselectlum
                .lblInsertPointSelectZone.Text = GreekResources.cboxselectzone
                .lblInsertPointAddress.Text = GreekResources.cboxselectadr
                .lblInsertPointSelectGateway.Text = GreekResources.cboxselectGateway
                .lblInsertPointNotes.Text = GreekResources.notes

                ' Group box captions for the duration and maintained options. The check box above
                ' reuses the installed resource, which also heads the points grid column.
                .gboxInsertPointDuration.Text = GreekResources.insertpointDuration
                .gboxInsertPointMaintained.Text = GreekResources.maintained

                .btnInsertPointAddNext.Text = GreekResources.btnaddnexttag
                .btnInsertPointAddFinish.Text = GreekResources.btnaddclosetag
                .btnInsertPointCancel.Text = GreekResources.btncanceltag
            End With


            ' Insert-point titles per point type, plus field copies of the two add button texts;
            ' the button controls were set from the same resources just above.
            lblInsertPointTitleText = GreekResources.insertPoint
            lblInsertPointLuminaire_TitleText = GreekResources.insertPointLuminaire
            lblInsertPointExtender_TitleText = GreekResources.insertPointExtender
            lblInsertPointWirelessIO_TitleText = GreekResources.InsertPointWirelessIO
            btnInsertPointText = GreekResources.btnaddnexttag
            btnInsertPointEndText = GreekResources.btnaddclosetag
            ' The default luminaire name comes from a resource spelled differently from the field.
            defaultLumName = GreekResources.defaultLuminName

            ' Edit titles for luminaires, extenders and wireless IO devices, stored in fields.
            editLuminaireX = GreekResources.editLuminaireX
            editExtenderX = GreekResources.editExtenderX
            editWirelessIOX = GreekResources.editWirelessIOX
            '#####################################################################################################
            'Admin login Panel
            With My.Forms.FrmMain
                ' Admin login panel: wrong password notice, titles, back and login buttons, and
                ' the forgotten password link.
                .lblAdminLoginWrongPass.Text = GreekResources.wrongPassword
                .lblAdminLoginAdminTitle.Text = GreekResources.administrator
                .lblAdminLoginPassTitle.Text = GreekResources.password
                .btnAdminLoginGoBack.Text = GreekResources.back
                .btnAdminLoginLogin.Text = GreekResources.login
                .lblAdminForgotPass.Text = GreekResources.forgotPass

                '''' Settings
                .lblSettingsTabTitle.Text = GreekResources.settings
                '''' Subtab GENERAL
                .tabSettingsGeneral.Text = GreekResources.general
                .lblSettingsTimeoutCounterLimit.Text = GreekResources.timeoutCounterLimit
                .chkSettingsLowRssiAsFault.Text = GreekResources.reportRssiLowerThanThisValueAsFault
                .btnSetDebounceLimit.Text = GreekResources.setTag
                .btnSetTimeoutCounterLimit.Text = GreekResources.setTag
                .btnSettingsLowRssiLimitSet.Text = GreekResources.setTag

                .btnSettingsChangeAdminPass.Text = GreekResources.changeAdminPass
                .btnSettingsManufacturerMenu.Text = GreekResources.manufacturerMenu
                '''' Subtab TESTS
                .tabSettingsTests.Text = GreekResources.tests
                .lblSettingsFunctionTestTitle.Text = GreekResources.lampTest
                .lblFunctionTestIntervalRunEveryTitle.Text = GreekResources.run
                .lblFunctionTestIntervalAtTitle.Text = GreekResources.attag
                .btnSettingsFunctionTestSet.Text = GreekResources.setTag

                .lblSettingsBatteryTestTitle.Text = GreekResources.batteryTest
                .chkSettingsCapacityTestEnabled1.Text = GreekResources.enabled
                .chkSettingsCapacityTestEnabled2.Text = GreekResources.enabled
                .btnSettingsCapacityTest1Set.Text = GreekResources.setTag
                .btnSettingsCapacityTest2Set.Text = GreekResources.setTag

                ' Fault debounce caption and the notifications subtab with its buzzer and
                ' event-type check boxes.
                .lblSettingsHowManyTimesFaultDebounce.Text = GreekResources.faultNotificationDebounceTitle
                .tabSettingsNotifications.Text = GreekResources.tabSettingsNotificationsTitle

                .chkBuzzerBeep.Text = GreekResources.buzzerBeep
                .btnBuzzerTest.Text = GreekResources.buzzerTest

                .chkSettingsNotificationsNotifyFault.Text = GreekResources.notifyFaultEvents
                .chkSettingsNotificationsNotifyNormal.Text = GreekResources.notifyNormalEvents
                .chkSettingsNotificationsNotifyTest.Text = GreekResources.notifyTestEvents
                .chkSettingsNotificationsNotifyEmergency.Text = GreekResources.notifyEmergencyEvents

                ' E-mail settings: scheduled reports, notification mails, and the sender and
                ' recipients subtabs.
                .chkSettingsEmailsSendScheduledReportMails.Text = GreekResources.sendScheduledReportMails
                .btnSettingsEmailsSendScheduledReportMailsIntervalSet.Text = GreekResources.setTag
                .chkSettingsEmailsSendNotificationMails.Text = GreekResources.sendNotificationMails
                .lblSettingsEmailsInfo.Text = GreekResources.emailNotificationsInfo
                .lblHowToConfigureEmail.Text = GreekResources.howToConfigEmail
                .lblHowToMailServerHostAndPort.Text = GreekResources.howToMailServerHostAndPort

                .tabEmailSettingsSender.Text = GreekResources.senderTabTitle
                .tabEmailSettingsRecipients.Text = GreekResources.recipientsTabTitle

                .lblSettingEmailSenderTitle.Text = GreekResources.senderEmail
                ' Without a leading dot, notSet names a module field even inside the With block,
                ' so this line does not touch the form.
                notSet = GreekResources.notSet
                .btnSettingsEmailsSendTestMail.Text = GreekResources.sendTestEmail

                '''' Subtab Add-remove gateway
                .lblGatewaysTitle.Text = GreekResources.gateways
                .ovlGatewaysAddNew.ValueName = GreekResources.addGateway
                .ovlGatewaysEditSelected.ValueName = GreekResources.editGateway
                .ovlGatewaysDeleteSelected.ValueName = GreekResources.deleteGateway

                .lblGatewaysListTitle.Text = GreekResources.gatewaysList
                .lblGatewaysListSumTitle.Text = GreekResources.sum
                .DGVgateways.Columns(.Col_GatewayName.Index).HeaderText = GreekResources.name
                .DGVgateways.Columns(.Col_GatewayIPSerial.Index).HeaderText = GreekResources.ipOrSerial
                .DGVgateways.Columns(.Col_GatewayConnStatus.Index).HeaderText = GreekResources.status
                .DGVgateways.Columns(.Col_GatewayRFChannel.Index).HeaderText = GreekResources.rfChannel
                .DGVgateways.Columns(.Col_GatewayVersion.Index).HeaderText = GreekResources.version
                .DGVgateways.Columns(.Col_GatewayRCmodVersion.Index).HeaderText = GreekResources.rf_fw_version
                .DGVgateways.Columns(.Col_GatewayLumsCount.Index).HeaderText = GreekResources.luminaires
                .DGVgateways.Columns(.Col_GatewayExtendersCount.Index).HeaderText = GreekResources.extenders
                .DGVgateways.Columns(.Col_GatewayWirelessIOCount.Index).HeaderText = GreekResources.wirelessIO
                .DGVgateways.Columns(.Col_GatewayNotRegNodesCount.Index).HeaderText = GreekResources.notRegisteredNodes
                .DGVgateways.Columns(.Col_GatewayModel.Index).HeaderText = GreekResources.model

                'Translate all the rows
                For rowIndex As Integer = 0 To .DGVgateways.Rows.Count - 1
                    ' DirectCast needs the Tag to hold a boxed GenDef.GatewayStatus of exactly
                    ' that type. A boxed value of another type raises InvalidCastException, which
                    ' ends the whole method through the Catch below.
                    Dim gway As GenDef.GatewayStatus = DirectCast(.DGVgateways.Rows(rowIndex).Cells(.Col_GatewayConnStatus.Index).Tag, GenDef.GatewayStatus)
                    .DGVgateways.Rows(rowIndex).Cells(.Col_GatewayConnStatus.Index).Value = GetGatewayStatusTextGreek(gway)
                Next

                'Insert Gateway Tab
                .btnInsertGatewayGoBack.Text = GreekResources.back
                .lblInsertGatewayTitle.Text = GreekResources.insertGateway
                .lblInsertGatewaySelectGateway.Text = GreekResources.selectGateway
                .lblInsertGatewayName.Text = GreekResources.name
                .lblInsertGatewaySysID.Text = GreekResources.systemID
                .lblInsertGatewayFTserial.Text = GreekResources.ftSerialNumber
                .gboxInsertGatewayConnectionType.Text = GreekResources.connectionType
                .btnInsertGatewayAddNext.Text = GreekResources.btnaddnexttag
                .btnInsertGatewayAddFinish.Text = GreekResources.btnaddclosetag
                .btnInsertGatewayCancel.Text = GreekResources.btncanceltag
            End With
            ' Field copies of the gateway edit and insert titles and of the add button texts, set
            ' after the With block ends.
            editGatewayTitleText = GreekResources.editGatewayTitle
            lblInsertGatewayTitleText = GreekResources.insertGateway
            btnInsertGatewayText = GreekResources.btnaddnexttag
            btnInsertGatewayEndText = GreekResources.btnaddclosetag

            ' Texts for the save action and for the button that sets SID and RF values.
            save = GreekResources.save
            setSidRfBtnTitle = GreekResources.setSidRfTitle

            ' Events Tab
            With My.Forms.FrmMain
                ' Events tab. The column indexes are spelled out through My.Forms.FrmMain, which
                ' names the same form as the With target.
                .lblEventsListTitle.Text = GreekResources.eventsList
                .btnEventsListExport.Text = GreekResources.eventsExport
                .btnEventsListClear.Text = GreekResources.eventsClear
                .DGVevents.Columns(My.Forms.FrmMain.Col_EventDateTime.Index).HeaderText = GreekResources.datetag
                .DGVevents.Columns(My.Forms.FrmMain.Col_EventCategory.Index).HeaderText = GreekResources.category
                .DGVevents.Columns(My.Forms.FrmMain.Col_EventName.Index).HeaderText = GreekResources.name
                .DGVevents.Columns(My.Forms.FrmMain.Col_EventSource.Index).HeaderText = GreekResources.source
                .DGVevents.Columns(My.Forms.FrmMain.Col_EventDescription.Index).HeaderText = GreekResources.description
            End With

            ' Title Bar
            With My.Forms.FrmMain
                ' Title bar online sign. When both online and offline are still Nothing, an empty
                ' label passes the first test, because a Nothing string equals an empty one, and
                ' gets the online text. Any other label then takes the Is Nothing side and gets
                ' the offline text.
                If .lblTitleBarOnlineSign.Text = online Then
                    .lblTitleBarOnlineSign.Text = GreekResources.online
                ElseIf .lblTitleBarOnlineSign.Text = offline Or offline Is Nothing Then
                    .lblTitleBarOnlineSign.Text = GreekResources.offline
                End If
                ' These three signs always show the same wording, so they are set without checking
                ' their current text.
                .lblTitleBarFaultSign.Text = GreekResources.fault
                .lblTitleBarInTestSign.Text = GreekResources.inTest
                .lblTitleBarInEmergencySign.Text = GreekResources.inEmergency
            End With

            ' Info TAB
            With My.Forms.FrmMain
                ' Information screen: version, technical info and telephone labels, each with its
                ' Set button, plus the network interfaces grid headers.
                .btnInfoGoBack.Text = GreekResources.back
                .lblTabInfoTitle.Text = GreekResources.informationTitle
                .lblInfoSoftwareVersion.Text = GreekResources.softwareVersion
                .lblInfoTechInfo.Text = GreekResources.techInfo
                .btnInfoTechInfoSet.Text = GreekResources.setTag
                .lblInfoTechTelephone.Text = GreekResources.techPhone
                .btnInfoTechTelephoneSet.Text = GreekResources.setTag

                .lblInfoNetworkIfsTitle.Text = GreekResources.activeNetIfs
                .DGVnetworkInterfaces.Columns(.Col_ActiveNetIfsName.Index).HeaderText = GreekResources.name
                .DGVnetworkInterfaces.Columns(.Col_ActiveNetIfsIP.Index).HeaderText = GreekResources.ipAddress
                .DGVnetworkInterfaces.Columns(.Col_ActiveNetIfsMac.Index).HeaderText = GreekResources.macAddress
            End With

            '#######################################################################################
            'All Gateways/ Lum commands tab
            lblSelectBroadcastCmdText = GreekResources.selectBroadcastCmd
            lblSelectUnicastCmdText = GreekResources.selectUnicastCmd

            With My.Forms.FrmMain
                .btnAllCommandsGoBack.Text = GreekResources.back
                ' Broadcast command tiles. The six dimming levels each have their own resource, so
                ' each caption carries its own wording.
                .ovlAllCommandsRequestStatus.ValueName = GreekResources.cmdRequestStatus
                .ovlAllCommandsStartLampTest.ValueName = GreekResources.cmdStartLampTest
                .ovlAllCommandsStartBatTest.ValueName = GreekResources.cmdStartBatteryTest
                .ovlAllCommandsStopTest.ValueName = GreekResources.cmdStopTest
                .ovlAllCommandsResetFaults.ValueName = GreekResources.cmdResetFaults
                .ovlAllCommandsResetSoftware.ValueName = GreekResources.cmdResetSoftware
                .ovlAllCommandsDimmingLevel0.ValueName = GreekResources.cmdDimmingLevel0
                .ovlAllCommandsDimmingLevel20.ValueName = GreekResources.cmdDimmingLevel20
                .ovlAllCommandsDimmingLevel40.ValueName = GreekResources.cmdDimmingLevel40
                .ovlAllCommandsDimmingLevel60.ValueName = GreekResources.cmdDimmingLevel60
                .ovlAllCommandsDimmingLevel80.ValueName = GreekResources.cmdDimmingLevel80
                .ovlAllCommandsDimmingLevel100.ValueName = GreekResources.cmdDimmingLevel100
                .ovlAllCommandsDaliStartIdentification.ValueName = GreekResources.cmdLuminaireIdentification
                .ovlAllCommandsSetTimeToSend.ValueName = GreekResources.cmdSetTimeToSend

                .ovlAllCommandsCloseLamp.ValueName = GreekResources.cmdCloseLamp
                .ovlAllCommandsInihibitLuminairy.ValueName = GreekResources.cmdInhibitLuminaire

                ' User level label, same scheme. user and administrator are compared here while
                ' they still hold the previous language, and are overwritten near the end of the
                ' Try. A Nothing user forces the Greek user text.
                If .lblUserLevel.Text = user Or user Is Nothing Then
                    .lblUserLevel.Text = GreekResources.user
                ElseIf .lblUserLevel.Text = administrator Then
                    .lblUserLevel.Text = GreekResources.administrator
                End If
            End With

            '#######################################################################################
            'Event Details Tab
            With My.Forms.FrmMain
                ' Event details screen, then field captions for an event's name, address, source,
                ' gateway and zone.
                .btnEventDetailsGoBack.Text = GreekResources.back
                .lblEventDetailsTitle.Text = GreekResources.eventDetails
            End With
            evtDetailsName = GreekResources.name
            evtDetailsAddress = GreekResources.address
            evtDetailsSource = GreekResources.source
            evtDetailsGateway = GreekResources.gateway
            evtDetailsZone = GreekResources.zone

            '#######################################################################################
            'System Test Tab
            With My.Forms.FrmMain
                ' System Test counter tiles reuse the luminaire counter resources and add two of
                ' their own.
                .ovlSystemTestAllPoints.ValueName = GreekResources.lumsAll
                .ovlSystemTestOnlinePoints.ValueName = GreekResources.lumsOnline
                .ovlSystemTestOfflinePoints.ValueName = GreekResources.gatewaysOffline
                .ovlSystemTestAnyFaultPoints.ValueName = GreekResources.lumsWithFaults
                .ovlSystemTestInEmergencyPoints.ValueName = GreekResources.lumsInEmergency
                .ovlSystemTestBatteryFaultPoints.ValueName = GreekResources.lumsBatteryFault
                .ovlSystemTestLampFaultPoints.ValueName = GreekResources.lumsLampFault
                .ovlSystemTestInTestPoints.ValueName = GreekResources.lumsInTest
                .ovlSystemTestLampTestMadePoints.ValueName = GreekResources.lumsLampTestMade
                .ovlSystemTestNotFullyChargedPoints.ValueName = GreekResources.lumsNotFullyCharged

                .btnSystemTestGoBack.Text = GreekResources.back
                ' The title shows one of three running-test texts. It is compared against the
                ' fields holding the previous language's versions. A title matching none of them
                ' keeps its text.
                If .lblSystemTestTitle.Text = lampTestRunning Then
                    .lblSystemTestTitle.Text = GreekResources.lampTestRunning
                ElseIf .lblSystemTestTitle.Text = batteryTestRunning Then
                    .lblSystemTestTitle.Text = GreekResources.batteryTestRunning
                ElseIf .lblSystemTestTitle.Text = forcedEmergencyRunning Then
                    .lblSystemTestTitle.Text = GreekResources.forcedEmergencyRunning
                End If

                ' The start counter label is translated only when its whole text equals one of the
                ' two stored start texts, compared without regard to case.
                If .lblSystemTestTxStartTestCounter.Text = lblSentStartLampSystemTestText Then
                    .lblSystemTestTxStartTestCounter.Text = GreekResources.sentStartLampTest
                ElseIf .lblSystemTestTxStartTestCounter.Text = lblSentStartBatterySystemTestText Then
                    .lblSystemTestTxStartTestCounter.Text = GreekResources.sentStartBatteryTest
                End If

                ' The stop counter label has one wording only, so it is set without a check.
                .lblSystemTestTxStopTestCounter.Text = GreekResources.sentStopTest
            End With

            '#######################################################################################
            'All Faults tab
            With My.Forms.FrmMain
                ' All faults screen: titles, register buttons and column headers.
                .btnAllFaultsGoBack.Text = GreekResources.back
                .lblAllFaultsTitle.Text = GreekResources.allFaultsListTitle
                .btnAllFaultsRegisterGateway.Text = GreekResources.registerGateway
                .btnAllFaultsRegisterLuminaire.Text = GreekResources.registerLuminaireOther
                .dgvAllFaults.Columns(.Col_FaultsAddress.Index).HeaderText = GreekResources.address
                .dgvAllFaults.Columns(.Col_FaultsName.Index).HeaderText = GreekResources.name
                .dgvAllFaults.Columns(.Col_FaultsSource.Index).HeaderText = GreekResources.source
                .dgvAllFaults.Columns(.Col_FaultsDescription.Index).HeaderText = GreekResources.description
                .dgvAllFaults.Columns(.ParentGateway.Index).HeaderText = GreekResources.gateway

                'Translate all the rows
                For rowIndex As Integer = 0 To .dgvAllFaults.Rows.Count - 1
                    Dim fault As GenDef.eventSource = .dgvAllFaults.Rows(rowIndex).Cells(.Col_FaultsSource.Index).Tag
                    .dgvAllFaults.Rows(rowIndex).Cells(.Col_FaultsSource.Index).Value = GetSourceTextGreek(fault)
                    Dim faultDesc As GenDef.eventDescription = .dgvAllFaults.Rows(rowIndex).Cells(.Col_FaultsDescription.Index).Tag
                    .dgvAllFaults.Rows(rowIndex).Cells(.Col_FaultsDescription.Index).Value = GetEventDescriptionGreek(faultDesc)
                Next rowIndex
            End With

            '#######################################################################################
            'Point Types tab
            With My.Forms.FrmMain
                ' Point type selection screen. The title reuses the selectPointType resource also
                ' stored in a field above.
                .btnPointTypesGoBack.Text = GreekResources.back
                .lblPointTypesTitle.Text = GreekResources.selectPointType
                .ovlPointTypeLuminaire.ValueName = GreekResources.luminairePointType
                .ovlPointTypeExtender.ValueName = GreekResources.extenderPointType
                .ovlPointTypeWirelessIO.ValueName = GreekResources.wirelessIOPointType
            End With

            '#######################################################################################
            'Floor Plans tab
            With My.Forms.FrmMain
                ' Floor plan reorder controls and the floor plan tiles.
                .dgvFloorPlansReorderList.Columns(.Col_FPlansReorderName.Index).HeaderText = GreekResources.floorPlanName
                .btnFloorPlansReorderMoveUp.Text = GreekResources.moveUp
                .btnFloorPlansReorderMoveDown.Text = GreekResources.moveDown
                .btnFloorPlansReorderApply.Text = GreekResources.applyChanges
                .btnFloorPlansReorderCancel.Text = GreekResources.cancel


                .DGVavailableLuminaires.Columns(.Col_AvailableLumsName.Index).HeaderText = GreekResources.availableLuminaires
                .ovlFloorPlansReorderPlans.ValueName = GreekResources.changePlansOrder
                .ovlFloorPlansAddNewFloor.ValueName = GreekResources.addNewFloorPlan
                .ovlFloorPlansEditFloor.ValueName = GreekResources.editFloorPlan
                .ovlFloorPlansDeleteFloor.ValueName = GreekResources.deleteFloorPlan
                .lblFloorPlansTitle.Text = GreekResources.floorPlanTitle
                ' The full screen button toggles between two texts and follows the login label
                ' scheme. A Nothing fullscreen field forces the Greek full screen text.
                If .btnFloorPlansFullScreen.Text = fullscreen Or fullscreen Is Nothing Then
                    .btnFloorPlansFullScreen.Text = GreekResources.fullscreen
                ElseIf .btnFloorPlansFullScreen.Text = restore Then
                    .btnFloorPlansFullScreen.Text = GreekResources.restore
                End If

                .chkFloorPlansAlternateScreens.Text = GreekResources.alternateScreens

            End With
            'Insert new floor tab
            With My.Forms.FrmMain
                ' Insert floor plan screen: size and background groups, their radio buttons, and
                ' the add and cancel buttons.
                .btnInsertFloorPlanGoBack.Text = GreekResources.back
                .lblInsertFloorPlanTitle.Text = GreekResources.insertNewFloorPlanTitle
                .lblInsertFloorPlanName.Text = GreekResources.name
                .gboxInsertFloorPlanSize.Text = GreekResources.screenSize
                .rbInsertFloorPlanCustomSize.Text = GreekResources.custom
                .lblInsertFloorPlanWidth.Text = GreekResources.width
                .lblInsertFloorPlanHeight.Text = GreekResources.height
                .gboxInsertFloorPlanBackground.Text = GreekResources.background
                .rbInsertFloorPlanBGexisting.Text = GreekResources.existing
                .rbInsertFloorPlanBGnone.Text = GreekResources.none
                .rbInsertFloorPlanBGset.Text = GreekResources.setBackground
                .btnInsertFloorPlanLoadBackground.Text = GreekResources.loadBackground
                .btnInsertFloorPlanAdd.Text = GreekResources.add
                .btnInsertFloorPlanCancel.Text = GreekResources.cancel
            End With

            '#######################################################################################
            'Language Tab
            With My.Forms.FrmMain
                ' Only the title of the language screen is set here.
                .lblLanguagesTitle.Text = GreekResources.languages
            End With

            '#######################################################################################
            'Auto detection Tab
            With My.Forms.FrmMain
                ' Auto detection screen: titles, found-count caption and grid headers.
                .btnAutoDetectionGoBack.Text = GreekResources.back
                .lblAutoDetectionTitle.Text = GreekResources.autoDetectionTitle
                .lblAutoDetectionListTitle.Text = GreekResources.autoDetectionListTitle
                .lblAutoDetectionTotalFoundTitle.Text = GreekResources.totalFound

                .dgvAutoDetected.Columns(.Col_AutoDetectedName.Index).HeaderText = GreekResources.name
                .dgvAutoDetected.Columns(.Col_AutoDetectedType.Index).HeaderText = GreekResources.type
                .dgvAutoDetected.Columns(.Col_AutoDetectedModel.Index).HeaderText = GreekResources.model
            End With

            '#######################################################################################
            'Other Devices Tab
            With My.Forms.FrmMain
                ' Other devices screen. Its tiles are captioned with the generic device resources.
                .lblOtherDevicesTitle.Text = GreekResources.otherDevicesTitle
                .lblOtherDevicesListTitle.Text = GreekResources.otherDevicesList
                .dgvOtherDevices.Columns(.Col_OtherDevs_Name.Index).HeaderText = GreekResources.name
                .dgvOtherDevices.Columns(.Col_OtherDevs_Status.Index).HeaderText = GreekResources.status
                .dgvOtherDevices.Columns(.Col_OtherDevs_RC1181_version.Index).HeaderText = GreekResources.rf_fw_version
                .dgvOtherDevices.Columns(.Col_OtherDevs_Channel.Index).HeaderText = GreekResources.rfChannel
                .dgvOtherDevices.Columns(.Col_OtherDevs_EventsCounter.Index).HeaderText = GreekResources.eventsCounter
                .dgvOtherDevices.Columns(.Col_OtherDevs_StatusCounter.Index).HeaderText = GreekResources.statusCounter

                .ovlOtherDevsAddExtender.ValueName = GreekResources.addDevice
                .ovlOtherDevsEditExtender.ValueName = GreekResources.editDevice
                .ovlOtherDevsDeleteExtender.ValueName = GreekResources.deleteDevice
                .lblOtherDevicesSumTitle.Text = GreekResources.sum
            End With
            '#######################################################################################
            'Device Function Select Tab
            With My.Forms.FrmMain
                ' Device function selection: the available and assigned grids share the serial
                ' resource for their serial column headers.
                .btnDevFuncSelectGoBack.Text = GreekResources.back
                .lblDevFuncSelectTitle.Text = GreekResources.multifunctionalDevicesTitle
                .lblDevFuncSelectAvailable.Text = GreekResources.available
                .btnDevFuncSelectAddSelected.Text = GreekResources.addSelected
                .btnDevFuncSelectRemoveSelected.Text = GreekResources.removeSelected
                .dgvDevFunctSel_Available.Columns(.Col_DevFunctSel_ftdiserial.Index).HeaderText = GreekResources.serial
                .lblDevFuncSelectAssigned.Text = GreekResources.assigned
                .dgvDevFunctSel_Assigned.Columns(.Col_DevFunctSel_name2.Index).HeaderText = GreekResources.name
                .dgvDevFunctSel_Assigned.Columns(.Col_DevFunctSel_ftdiserial2.Index).HeaderText = GreekResources.serial
                .dgvDevFunctSel_Assigned.Columns(.Col_DevFunctSel_function2.Index).HeaderText = GreekResources._function

            End With
            '#######################################################################################
            'Manual Net Config Update  Tab
            With My.Forms.FrmMain
                ' Manual network configuration update: the from and to grids share the type
                ' resource for their type column headers.
                .btnManualNetConfigUpdateProcessGoBack.Text = GreekResources.back
                .lblManualNetConfigUpdateProcessTitle.Text = GreekResources.manualNetConfigUpdateTitle
                .lblManualNetConfigUpdateProcessFrom.Text = GreekResources.from
                .lblManualNetConfigUpdateProcessTo.Text = GreekResources.[To]
                .btnManualNetConfigUpdateProcessScan.Text = GreekResources.scan
                .btnManualNetConfigUpdateProcessUpdateSelected.Text = GreekResources.updateSelected
                .dgvListManualNetConfigUpdate_from.Columns(.Col_ManualNetConfigFromNodeType.Index).HeaderText = GreekResources.type
                .dgvListManualNetConfigUpdate_to.Columns(.Col_ManualNetConfigToNodeType.Index).HeaderText = GreekResources.type

            End With
            '#######################################################################################
            'Rssi Tester Tab
            With My.Forms.FrmMain
                ' RSSI tester configuration screen: title, back button, default values and update
                ' buttons.
                .lblRssiTesterConfigTitle.Text = GreekResources.rssiTesterConfigTitle
                .btnRssiTesterGoBack.Text = GreekResources.back
                .btnRssiTesterConfigDefaultValues.Text = GreekResources.defaultValues
                .btnRSSITesterConfigUpdate.Text = GreekResources.updateConfiguration
            End With

            ' Scan texts for the idle and busy states, stored in fields.
            scan = GreekResources.scan
            scanning = GreekResources.scanningWithDots
            frmTimeToSendTitle = GreekResources.timeToSend
            frmTimeToSendBtn = GreekResources.SendSetTimeToSend

            ' Window titles and field captions of the recipient and sender e-mail forms.
            frmSetRecipientsEmailsTitle = GreekResources.frmAddRecipientTitle
            recipientsEMail = GreekResources.newRecipientEmail
            frmSetSenderEmailTitle = GreekResources.frmSetSenderMailTitle
            senderMailTitle = GreekResources.senderMail
            senderPassTitle = GreekResources.senderPass

            ' These state texts are reassigned last. Every comparison above that uses user,
            ' administrator, online, offline, the two start texts or the three running texts has
            ' already run against the previous language. Moving any of these lines higher would
            ' make that comparison fail for a label still showing the old language.
            user = GreekResources.user
            administrator = GreekResources.administrator
            online = GreekResources.online
            offline = GreekResources.offline
            lblSentStartBatterySystemTestText = GreekResources.sentStartBatteryTest
            lblSentStartLampSystemTestText = GreekResources.sentStartLampTest

            batteryTestRunning = GreekResources.batteryTestRunning
            lampTestRunning = GreekResources.lampTestRunning
            forcedEmergencyRunning = GreekResources.forcedEmergencyRunning

            ' The full screen and restore texts are updated only after the floor plan button check
            ' above has used the old ones.
            fullscreen = GreekResources.fullscreen
            restore = GreekResources.restore

            ' The start screen pictures are switched to their Greek variants, kept in fields like
            ' the texts.
            selectGatewayImg = LocalizedImages.start_gateway_img_gr_big3
            selectLuminaireImg = LocalizedImages.start_lum_img_gr_big2
            selectExtenderImg = LocalizedImages.start_extender_img_gr_big2
            selectRssiTesterImg = LocalizedImages.start_tester_img_gr_big2

        Catch ex As Exception
            ' Only the exception message is shown to the user. The log entry also gets the stack
            ' trace, separated by the text from Support.AppStrings.ErrorLogSeparator.
            My.Forms.FrmMain.ShowToast(ex.Message)
            ' Nothing is rethrown, so the caller gets no signal that the switch stopped partway;
            ' the only traces are the toast and the error log entry.
            LogWriter1.WriteToErrorsLog(Support.AppStrings.JN(), ex.Message & Support.AppStrings.ErrorLogSeparator() & ex.StackTrace)
        End Try
    End Sub

End Module
End Namespace
