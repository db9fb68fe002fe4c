' Switches the running interface to English. It records the language in Settings, then replaces
' the shared message and caption variables and the visible text of FrmMain's controls with entries
' from LocalizedStrings and LocalizedImages. Grid cells that show enum-based text keep the
' underlying code in their Tag, so each grid is walked and its displayed Value is rebuilt from
' that Tag through the GetXxxEnglish helpers. Labels whose wording reflects a state (online, user
' level, running test, full screen) are compared with shared variables that still hold the
' previous language's wording, so those variables are replaced only after the comparisons. Option
' Compare Text makes every such comparison case-insensitive.
Option Compare Text

Imports DradeTor
Imports DradeTor.GenDef

Namespace App
Partial Module EventTextMapper

    ''' <summary>
    ''' The whole switch runs inside one Try block, so the steps take effect strictly in source
    ''' order. If a step fails part way, everything before it is already English, everything after
    ''' it keeps the previous language, and nothing is rolled back. The method can also run again
    ''' over an interface that is already English: each state check then compares English text with
    ''' English text, takes the same branch, and writes the same English value back.
    ''' </summary>
    Public Sub ApplyEnglishTexts()
        Try
            ' Settings.Language is assigned first, from whatever Support.AppStrings.LD() returns,
            ' before any text changes. The stored setting therefore already names the new language
            ' even when a later step throws and the visible text is only partly switched.
            Settings.Language = Support.AppStrings.LD()

            ' Only BackgroundImage is replaced, with the British flag resource. Any other image
            ' property of the picture box is left as it was.
            FrmMain.picboxLanguageSettingFlag.BackgroundImage = LocalizedImages.Great_Britain_38

            ' From here on, shared string variables rather than locals receive the English
            ' resource texts. Code that reads them afterwards gets English wording. Text that was
            ' already copied from them into controls, captions or open windows keeps the old
            ' wording, because only the variable is rebound and existing strings are not changed.
            cboxselectlum               = LocalizedStrings.cboxselectlum
            cboxselectzone              = LocalizedStrings.cboxselectzone
            cboxselectadr               = LocalizedStrings.cboxselectadr
            btnaddnexttag               = LocalizedStrings.btnaddnexttag
            btnaddclosetag              = LocalizedStrings.btnaddclosetag
            btncanceltag                = LocalizedStrings.btncanceltag
            ' ChBoxPointInstalltag reuses the installed resource. The same text is later given to
            ' the Installed column header of the points grid and to the insert-point checkbox, so
            ' all three read alike.
            ChBoxPointInstalltag        = LocalizedStrings.installed
            msgwrongzonenumb            = LocalizedStrings.msgwrongzonenumb
            msglistfull                 = LocalizedStrings.msglistfull
            msgsellum                   = LocalizedStrings.msgsellum
            msgselzone                  = LocalizedStrings.msgselzone
            msgseladr                   = LocalizedStrings.msgseladr
            msgsavebefore               = LocalizedStrings.msgsavebefore
            msgpanelconnectionerror     = LocalizedStrings.msgPanelConnectionError
            msgfirmwareUpdSuccess       = LocalizedStrings.firmwareUpdSuccess
            msgfirmwareUpdFail          = LocalizedStrings.firmwareUpdFail
            firmwareDLComplete          = LocalizedStrings.firmwareDLcomplete
            newpassfieldsmismatch       = LocalizedStrings.newpassfieldsmismatch
            ' msgnotconnected is filled from the notconnected resource. Variable names here do not
            ' always mirror resource names, so follow the right-hand name when editing.
            msgnotconnected             = LocalizedStrings.notconnected
            reporttitle                 = LocalizedStrings.reporttitle
            filenametag                 = LocalizedStrings.filenametag
            datetag                     = LocalizedStrings.datetag
            numofpagestag               = LocalizedStrings.numofpagestag
            disabledtag                 = LocalizedStrings.disabledtag
            wrongIPnum                  = LocalizedStrings.wrongIPnum
            funcnotsettag               = LocalizedStrings.funcnotsettag
            functesttag                 = LocalizedStrings.functesttag
            attag                       = LocalizedStrings.attag
            capacitytest1Enabledtag     = LocalizedStrings.capacityTest1EnabledTag
            capacitytest2Enabledtag     = LocalizedStrings.capacityTest2EnabledTag
            capacitytest1Disabledtag    = LocalizedStrings.capacityTest1DisabledTag
            capacitytest2Disabledtag    = LocalizedStrings.capacityTest2DisabledTag
            nozoneenabled               = LocalizedStrings.nozoneenabled
            lumtotals                   = LocalizedStrings.lumtotals
            addrnotavailable            = LocalizedStrings.addrnotavailable
            addrnotset                  = LocalizedStrings.addrnotset
            zonenotset                  = LocalizedStrings.zonenotset
            addrnotset2                 = LocalizedStrings.addrnotset2
            zonenotset2                 = LocalizedStrings.zonenotset2
            ' yes and NoLabel take the Yes and No resources. Like msgnotconnected above and the
            ' ixneria variables further down, the left and right names differ, so look up each
            ' right-hand name instead of inferring it from the left.
            yes                         = LocalizedStrings.Yes
            NoLabel                     = LocalizedStrings.No
            msgcharsdisallowed          = LocalizedStrings.msgcharsdisallowed
            msgwrongpassword            = LocalizedStrings.msgwrongPassword
            msgpasswordsuccessfullychanged = LocalizedStrings.msgpasswordSuccessfullyChanged
            msgpasswordnotchanged       = LocalizedStrings.msgpasswordnotchanged
            msgfilenotfound             = LocalizedStrings.msgFileNotFound
            ' msgUpdateFirmwareRUsure is filled from areyousureUpdateFirmware. This is another
            ' pair whose names do not line up.
            msgUpdateFirmwareRUsure     = LocalizedStrings.areyousureUpdateFirmware
            msgAdmin4FirmwareUpd        = LocalizedStrings.msgAdmin4FirmwareUpd
            msgFirmwareUpdInfo          = LocalizedStrings.msgFirmwareUpdInfo
            msgPortIsClosed             = LocalizedStrings.msgPortIsClosed
            msgParentGwayNotFound       = LocalizedStrings.msgParentGwayNotFound
            msgAddAddress               = LocalizedStrings.msgAddAddress
            msgGatewayNotSet            = LocalizedStrings.msgGatewayNotSet
            msgSelectedGwayNotExists    = LocalizedStrings.msgSelectedGwayNotExists
            msgAddressInUse             = LocalizedStrings.msgAddressInUse
            msgSelectGatewayModel       = LocalizedStrings.msgSelectGatewayModel
            msgEnterFtdiSerial          = LocalizedStrings.msgEnterFtdiSerial
            msgEnterIp                  = LocalizedStrings.msgEnterIp
            msgAreYouSureToExit         = LocalizedStrings.msgAreYouSureToExit
            msgEnterFloorPlanName       = LocalizedStrings.msgEnterFloorPlanName
            msgEventsSavedOk            = LocalizedStrings.msgEventsSavedOk
            msgEventsSaveFaults         = LocalizedStrings.msgEventsSaveFaults
            msgFileNotExists            = LocalizedStrings.msgFileNotExists
            msgFtdiSerialInUse          = LocalizedStrings.msgFtdiSerialInUse
            msgGwayNameInUse            = LocalizedStrings.msgGwayNameInUse
            msgIpInUse                  = LocalizedStrings.msgIpInUse
            msgIpNotValid               = LocalizedStrings.msgIpNotValid
            msgNoUID                    = LocalizedStrings.msgNoUID
            msgNameError                = LocalizedStrings.msgNameError
            msgLumModelNotFound         = LocalizedStrings.msgLumModelNotFound
            msgLumZoneNotFound          = LocalizedStrings.msgLumZoneNotFound
            msgRUsureDeleteFloorPlan    = LocalizedStrings.msgRUsureDeleteFloorPlan
            msgRUsureDeleteLumin        = LocalizedStrings.msgRUsureDeleteLumin
            titleConfirmNeeded          = LocalizedStrings.titleConfirmNeeded
            titleError                  = LocalizedStrings.titleError
            titleInfo                   = LocalizedStrings.titleInfo
            toastRXfromNotRegGwayFTDI   = LocalizedStrings.toastRXfromNotRegGwayFTDI
            toastRXfromNotRegGwayIP     = LocalizedStrings.toastRXfromNotRegGwayIP
            msgDeletingGatewayWarning   = LocalizedStrings.msgDeletingGatewayWarning
            msgRUsureDeleteSenderEmail  = LocalizedStrings.msgRUsureDeleteSenderEmail
            msgAdminPassMustBe4numbers  = LocalizedStrings.msgAdminPassMustBe4numbers
            msgWrongCurrentPass         = LocalizedStrings.msgWrongCurrentPass
            msgNewPasswordsDontMatch    = LocalizedStrings.msgNewPasswordsDontMatch
            msgCommandTextIsEmpty       = LocalizedStrings.msgCommandTextIsEmpty
            msgCommandTextLengthNotEven = LocalizedStrings.msgCommandTextLengthNotEven
            msgCommandTextIsNotHex      = LocalizedStrings.msgCommandTextIsNotHex
            msgCannotAddPointWithoutGateway = LocalizedStrings.msgCannotAddPointWithoutGateway
            msgLuminaireNotSetFailure = LocalizedStrings.msgLuminaireNotSetFailure
            msgExtenderNotSetFailure    = LocalizedStrings.msgExtenderNotSetFailure
            msgPleaseSelectAnExtender   = LocalizedStrings.msgPleaseSelectAnExtender
            msgPleaseSelectAWirelessIO  = LocalizedStrings.msgPleaseSelectAWirelessIO
            msgWirelessIOModelNotFound  = LocalizedStrings.msgWirelessIOModelNotFound
            msgExtenderModelNotFound    = LocalizedStrings.msgExtenderModelNotFound
            msgFtSerialMustBe8charsLong = LocalizedStrings.msgFtSerialMustBe8charsLong
            msgGatewayNotSetFailure     = LocalizedStrings.msgGatewayNotSetFailure
            msgAreYouSureDiscardAndNewFile = LocalizedStrings.msgAreYouSureDiscardAndNewFile
            msgSelectedDeviceAlreadyRegistered = LocalizedStrings.msgSelectedDeviceAlreadyRegistered
            msgAutoDetectionAbortedNoGateway = LocalizedStrings.msgAutoDetectionAbortedNoGateway
            msgAutoDetectionRunningWarning  = LocalizedStrings.msgAutoDetectionRunningWarning
            msgCouldNotFindEventInEventsList = LocalizedStrings.msgCouldNotFindEventInEventsList
            msgMaxMailRecipientsReached = LocalizedStrings.msgMaxMailRecipientsReached
            msgAreYouSureExitAndDiscardChanges = LocalizedStrings.msgAreYouSureExitAndDiscardChanges
            msgNoRecipientsTestMailNotSent = LocalizedStrings.msgNoRecipientsTestMailNotSent
            msgMailNotSentAddSender     = LocalizedStrings.msgMailNotSentAddSender
            msgLumsMismatchImportCancelled = LocalizedStrings.msgLumsMismatchImportCancelled
            msgNamingFileImportSuccess  = LocalizedStrings.msgNamingFileImportSuccess
            msgNamingFileImportFailureWithFaults = LocalizedStrings.msgNamingFileImportFailureWithFaults
            msgNamingFileExportSuccess  = LocalizedStrings.msgNamingFileExportSuccess
            msgAreYouSureToDeleteLumSign = LocalizedStrings.msgAreYouSureToDeleteLumSign
            msgAreYouSureToRemoveExtenderWithName = LocalizedStrings.msgAreYouSureToRemoveExtenderWithName
            msgAreYouSureToRemoveWirelessIOWithName = LocalizedStrings.msgAreYouSureToRemoveWirelessIOWithName
            msgAdminPassChangedSuccess  = LocalizedStrings.msgAdminPassChangedSuccess
            msgCurrentWorkingFilePath   = LocalizedStrings.msgCurrentWorkingFilePath
            msgUnsavedManufMenuExit     = LocalizedStrings.msgUnsavedManufMenuExit
            msgWrongPass                = LocalizedStrings.msgWrongPass
            msgEmailNotValid            = LocalizedStrings.msgEmailNotValid
            msgInvalidSMTPport          = LocalizedStrings.msgInvalidSMTPport
            withName                    = LocalizedStrings.withName
            line                        = LocalizedStrings.line
            ' ixneriaRunningOnEvralorTablet and ixneriaRunningOnPC take resources whose names
            ' start with msg. The names on the two sides differ here as well.
            ixneriaRunningOnEvralorTablet  = LocalizedStrings.msgIxneriaIsOnEvralorTablet
            ixneriaRunningOnPC             = LocalizedStrings.msgIxneriaIsOnPc
            msgRFChannelMustBeInt       = LocalizedStrings.msgRFChannelMustBeInt
            msgRFChannelBounds          = LocalizedStrings.msgRFChannelBounds
            msgSIDmustBe8digitHex       = LocalizedStrings.msgSIDmustBe8digitHex
            msgSIDmustBeGreaterThanZero = LocalizedStrings.msgSIDmustBeGreaterThanZero
            msgCouldNotCommWithAllGatewaysContinuingIsUnsafe = LocalizedStrings.msgCouldNotCommWithAllGatewaysContinuingIsUnsafe
            msgLampTestRunning          = LocalizedStrings.msgLampTestRunning
            msgBatTestRunning           = LocalizedStrings.msgBatTestRunning
            msgForcedEmergencyRunning   = LocalizedStrings.msgForcedEmergencyRunning
            msgFaultDebounceMustBeBetween = LocalizedStrings.msgFaultDebounceMustBeBetween
            ' The variable is spelled _and because And is a reserved word in VB. It receives the
            ' AndText resource.
            _and                        = LocalizedStrings.AndText
            msgTimeoutCounterLimitMustBeBetween = LocalizedStrings.msgTimeoutCounterLimitMustBeBetween
            ' seconds, like _and and line, is a short fragment rather than a full message. It is
            ' stored the same way as the whole messages around it.
            seconds                     = LocalizedStrings.seconds
            msgRssiLevelLimitMustBeBetween = LocalizedStrings.msgRssiLevelLimitMustBeBetween
            msgNoGwaysCantStartLampTest = LocalizedStrings.msgNoGwaysCantStartLampTest
            msgNoGwaysCantStartBatteryTest = LocalizedStrings.msgNoGwaysCantStartBatteryTest
            msgNoFloorPlansToPrint      = LocalizedStrings.msgNoFloorPlansToPrint
            msgEmergencyDebounceMustBeBetween = LocalizedStrings.msgEmergencyDebounceMustBeBetween
            msgTestDebounceMustBeBetween1 = LocalizedStrings.msgTestDebounceMustBeBetween1
            msgBatteryCutoffDebounceMustBeBetween = LocalizedStrings.msgBatteryCutoffDebounceMustBeBetween
            msgLumSignsPositionLocked   = LocalizedStrings.msgLumSignsPositionLocked
            msgDetectedNewMultiFuncDeviceWithSerial = LocalizedStrings.msgDetectedNewMultiFuncDeviceWithSerial
            msgNavigateToMultiFuncDevicesToSelectFunc = LocalizedStrings.msgNavigateToMultiFuncDevicesToSelectFunc
            msgHowToStopIdentification  = LocalizedStrings.msgHowToStopIdentification
            msgForgotPassConfirmationReq = LocalizedStrings.msgForgotPassConfirmationReq

            ' btnSend and btnReceive are set on FrmMain directly, outside any With block. The
            ' effect is the same as setting them inside one.
            FrmMain.btnSend.Text            = LocalizedStrings.send
            FrmMain.btnReceive.Text         = LocalizedStrings.receive

            ' Handles the user-level tile on the home view. Its ValueName is compared with
            ' adminLogin and adminLogout, which still hold the previous language, and is replaced
            ' with the English counterpart. This check must stay ahead of the two reassignments
            ' just below: after them both variables are English, and a tile still in the old
            ' language would match neither case. When no case matches, ValueName is left
            ' unchanged.
            Select Case FrmMain.ovlHomeSwitchUserLevel.ValueName
                Case adminLogin  : FrmMain.ovlHomeSwitchUserLevel.ValueName = LocalizedStrings.adminLogin
                Case adminLogout : FrmMain.ovlHomeSwitchUserLevel.ValueName = LocalizedStrings.adminLogout
            End Select

            ' These are updated only now, right after the tile was matched against their old
            ' values. From here on they hold the English wording that the next language switch
            ' will compare against.
            adminLogin              = LocalizedStrings.adminLogin
            adminLogout             = LocalizedStrings.adminLogout
            ' The default names for extenders, wireless IO units and testers only affect names
            ' handed out after this point. Names already assigned from the old values are not
            ' renamed here.
            defaultExtenderName     = LocalizedStrings.defaultExtenderName
            defaultWirelessIOName   = LocalizedStrings.defaultWirelessIOName
            defaultTesterName       = LocalizedStrings.defaultTesterName
            ' The caution bubble texts, bubbleAddNewAddress among them, are only stored here. No
            ' control receives them in this method.
            bubbleAddNewAddress     = LocalizedStrings.CautionBubbleAddNewAddress
            cautionBubbleAddNewName = LocalizedStrings.CautionBubbleAddNewName
            cautionBubbleAddNewIP   = LocalizedStrings.CautionBubbleAddNewIP
            cautionBubbleAddNewSerial = LocalizedStrings.CautionBubbleAddNewSerial
            selectLuminaire         = LocalizedStrings.selectLuminaire
            selectExtender          = LocalizedStrings.selectExtender
            selectTester            = LocalizedStrings.selectTester
            selectWirelessIO        = LocalizedStrings.selectWirelessIO
            selectPointType         = LocalizedStrings.selectPointType
            ' lblInsertNewFloorPlanTitle is a variable, separate from the lblInsertFloorPlanTitle
            ' label. The insert floor plan section below sets that label directly from the same
            ' insertNewFloorPlanTitle resource.
            lblInsertNewFloorPlanTitle = LocalizedStrings.insertNewFloorPlanTitle
            msgCouldNotGetGatewayStatus_SetSIDAborted = LocalizedStrings.msgCouldNotGetGatewayStatus_SetSIDAborted
            msgNewSettingsSameAsOld_SetSIDAborted = LocalizedStrings.msgNewSettingsSameAsOld_SetSIDAborted

            ' Inside this block each leading dot refers to a FrmMain member. It covers the
            ' navigation buttons and the home, other options, luminaires, luminaire details and
            ' file views.
            With FrmMain

                .btnShowHomeView.Text   = LocalizedStrings.home
                .btnShowLuminairesView.Text = LocalizedStrings.luminaires
                .btnShowGatewaysView.Text = LocalizedStrings.gateways
                .btnShowFloorPlansView.Text = LocalizedStrings.floorPlans
                .btnShowEvents.Text     = LocalizedStrings.events
                .btnShowSettings.Text   = LocalizedStrings.settings
                .btnShowOtherDevices.Text   = LocalizedStrings.otherDevices

                'HOME
                .ovlHomeLumsSum.ValueName = LocalizedStrings.lumsAll
                ' Only ValueName is changed on these tiles. No other property of them is touched
                ' here.
                .ovlHomeLumsAllFault.ValueName = LocalizedStrings.lumsWithFaults
                .ovlHomeLumsInEmergency.ValueName = LocalizedStrings.lumsInEmergency
                .ovlHomeLumsOnTest.ValueName = LocalizedStrings.lumsInTest
                .ovlHomeGatewaysSum.ValueName = LocalizedStrings.gatewaysAll
                .ovlHomeGatewaysAllFaults.ValueName = LocalizedStrings.gatewaysWithFaults
                .ovlHomeOtherDevicesSum.ValueName = LocalizedStrings.otherDevicesAll
                .ovlHomeOtherDevicesAllFaults.ValueName = LocalizedStrings.otherDevicesWithFaults
                .ovlHomeShowFileActionsTab.ValueName = LocalizedStrings.file
                .ovlHomeOtherOptions.ValueName = LocalizedStrings.otherOptions
                .ovlHomeBroadcastCommands.ValueName = LocalizedStrings.broadcastCmd
                .ovlHomeInfo.ValueName = LocalizedStrings.information
                .ovlHomeTabletInfo.ValueName = LocalizedStrings.tabletInfo
                .ovlHomeAllFaults.ValueName = LocalizedStrings.allFaultsList

                ' The home view's section titles are plain labels, so their Text property is set
                ' directly.
                .lblHomeLuminaireStatusTitle.Text = LocalizedStrings.luminairesStatusTitle
                .lblHomeFaultsTitle.Text = LocalizedStrings.faultsTitle
                .lblHomeGatewaysStatusTitle.Text = LocalizedStrings.gatewaysStatusTitle
                .lblHomeOtherDevicesStatusTitle.Text = LocalizedStrings.otherDevicesStatusTitle
                .lblHomeCommonActionsTitle.Text = LocalizedStrings.commonActionsTitle

                'OTHER OPTIONS
                .btnOtherOptionsGoBack.Text = LocalizedStrings.back
                ' The other-options view also sets the three btnSettings buttons for network,
                ' date-time and screensaver further down, even though their names point to
                ' settings.
                .lblOtherOptionsTitle.Text = LocalizedStrings.otherOptionsTitle
                .ovlOtherOptsAddPoint.ValueName = LocalizedStrings.addPoint
                .ovlOtherOptsResetEntitiesStatus.ValueName = LocalizedStrings.resetAllEntitiesStatus
                .ovlOtherOptsAutoDetection.ValueName = LocalizedStrings.autoDetection
                .ovlOtherOptsExportNamingFile.ValueName = LocalizedStrings.exportNamingFile
                .ovlOtherOptsImportNamingFile.ValueName = LocalizedStrings.importNamingFile
                .ovlOtherOptsPrintReport.ValueName = LocalizedStrings.printReport
                .ovlOtherOptsInstallWizard.ValueName = LocalizedStrings.netConfigWizard
                .ovlOtherOptsMultifuncDevices.ValueName = LocalizedStrings.multifunctionalDevices
                .ovlOtherOptsManualInstallTool.ValueName = LocalizedStrings.manualInstallationTool
                .ovlOtherOptsRssiTest.ValueName = LocalizedStrings.rssiTesterConfig
                .ovlOtherOptsSpectrumAnalysis.ValueName = LocalizedStrings.spectrumAnalysis
                .btnSettingsNetSettings.Text = LocalizedStrings.networkSettings
                .btnSettingsDateTimeSettings.Text = LocalizedStrings.dateTimeSettings
                .btnSettingsScreensaverSettings.Text = LocalizedStrings.screenSaverSettings
                .ovlOtherOptsCheck4Update.ValueName = LocalizedStrings.checkForUpdate
                .ovlOtherOptsExportLogfilesToUSB.ValueName = LocalizedStrings.exportLogFilesUSB
                .ovlOtherOptsConfigureIpGateway.ValueName = LocalizedStrings.configureIpGateway

                'LUMINAIRES
                .ovlLuminairesLumsSum.ValueName = LocalizedStrings.lumsAll
                .ovlLuminairesLumsOnline.ValueName = LocalizedStrings.lumsOnline
                .ovlLuminairesLumsOffline.ValueName = LocalizedStrings.gatewaysOffline
                .ovlLuminairesLumsAllFault.ValueName = LocalizedStrings.lumsWithFaults
                .ovlLuminairesLumsInEmergency.ValueName = LocalizedStrings.lumsInEmergency
                .ovlLuminairesLumsBatteryFault.ValueName = LocalizedStrings.lumsBatteryFault
                .ovlLuminairesLumsLampFault.ValueName = LocalizedStrings.lumsLampFault
                .ovlLuminairesLumsOnTest.ValueName = LocalizedStrings.lumsInTest
                .lblLuminairesSearch.Text = LocalizedStrings.lumsSearch
                .lblLuminairesSearchInfo.Text = LocalizedStrings.lumsSearchInfo

                .ovlLuminairesAddNew.ValueName = LocalizedStrings.addLuminaire
                .lblLumListTitle.Text = LocalizedStrings.luminairesList
                ' Each header is addressed through its column object's Index rather than a fixed
                ' number. Reordering or inserting columns in the grid therefore cannot put a
                ' header on the wrong column.
                .DGVpoints.Columns(.Col_Zone.Index).HeaderText = LocalizedStrings.zone
                .DGVpoints.Columns(.Col_Name.Index).HeaderText = LocalizedStrings.name
                .DGVpoints.Columns(.Col_Gateway.Index).HeaderText = LocalizedStrings.gateway
                .DGVpoints.Columns(.Col_Type.Index).HeaderText = LocalizedStrings.type
                .DGVpoints.Columns(.Col_Installed.Index).HeaderText = LocalizedStrings.installed
                .DGVpoints.Columns(.Col_Luminaire.Index).HeaderText = LocalizedStrings.luminaire
                .DGVpoints.Columns(.Col_Duration.Index).HeaderText = LocalizedStrings.duration
                .DGVpoints.Columns(.Col_Maintained.Index).HeaderText = LocalizedStrings.maintained
                .DGVpoints.Columns(.Col_Notes.Index).HeaderText = LocalizedStrings.notes
                .DGVpoints.Columns(.Col_FullyCharged.Index).HeaderText = LocalizedStrings.fullyCharged
                .DGVpoints.Columns(.Col_BatteryTest.Index).HeaderText = LocalizedStrings.batteryTest
                .DGVpoints.Columns(.Col_LampTest.Index).HeaderText = LocalizedStrings.lampTest
                .DGVpoints.Columns(.Col_BatteryFault.Index).HeaderText = LocalizedStrings.batteryCapacityFault
                .DGVpoints.Columns(.Col_NotConnectedBattery.Index).HeaderText = LocalizedStrings.notConnectedBattery
                .DGVpoints.Columns(.Col_LampFault.Index).HeaderText = LocalizedStrings.lampFault
                .DGVpoints.Columns(.Col_ChargerFault.Index).HeaderText = LocalizedStrings.chargerFault
                .DGVpoints.Columns(.Col_MainsFault.Index).HeaderText = LocalizedStrings.mainsFault
                .DGVpoints.Columns(.Col_Hopcounter.Index).HeaderText = LocalizedStrings.hopCounter
                ' The events-counter column reuses the plain events resource, the same text as the
                ' events navigation button. The other-devices grid uses eventsCounter for its
                ' equivalent column instead.
                .DGVpoints.Columns(.Col_EventsCounter.Index).HeaderText = LocalizedStrings.events
                .DGVpoints.Columns(.Col_StatusCounter.Index).HeaderText = LocalizedStrings.statuses
                .DGVpoints.Columns(.Col_LumVersion.Index).HeaderText = LocalizedStrings.lumVersion
                .DGVpoints.Columns(.Col_ModVersion.Index).HeaderText = LocalizedStrings.moduleVersion
                ' The RC1181 version column takes rf_fw_version. The gateways grid's RC module
                ' column and the other-devices grid use the same resource, so all three headers
                ' match.
                .DGVpoints.Columns(.Col_RC1181version.Index).HeaderText = LocalizedStrings.rf_fw_version
                .DGVpoints.Columns(.Col_DimmingLevel.Index).HeaderText = LocalizedStrings.dimmingLevel
                .DGVpoints.Columns(.Col_LastAutonomy.Index).HeaderText = LocalizedStrings.lastAutonomy

                'rename tag type from dgv points
                Dim row As Integer

                ' Rebuilds the point type column. Each Type cell keeps its PointType code in Tag
                ' as an Integer and shows text in Value, so changing language means recomputing
                ' Value from Tag. For example, a Tag of 1 becomes CType(1, PointType), and
                ' GetPointTypeTextEnglish of that value becomes the cell text. An empty grid runs
                ' no iterations.
                For row = 0 To .DGVpoints.Rows.Count - 1
                    Dim founded As Integer
                    Dim pointTypeEnumValue As PointType
                    ' DirectCast to Integer needs the Tag to hold a boxed Integer. Any other boxed
                    ' type, a Long or a String for instance, throws InvalidCastException, which
                    ' jumps to the Catch and skips every later section. Code that fills these
                    ' cells must store the code as an Integer.
                    founded = DirectCast(.DGVpoints.Rows(row).Cells(.Col_Type.Index).Tag, Integer)
                    pointTypeEnumValue = CType(founded, PointType)
                    ' Only Value is overwritten. Tag keeps the language-independent code, so a
                    ' later switch to any language can read it again.
                    .DGVpoints.Rows(row).Cells(.Col_Type.Index).Value = GetPointTypeTextEnglish(pointTypeEnumValue)
                Next

                ' The luminaire details view's buttons are set unconditionally. Their captions do
                ' not depend on state.
                .btnLumDetailsGoBack.Text = LocalizedStrings.back
                .btnLumDetailsRequestStatusCmd.Text = LocalizedStrings.requestStatus
                .btnLumDetailsMoreCommands.Text = LocalizedStrings.moreCommands
                .btnLumDetailsEdit.Text = LocalizedStrings.edit
                .btnLumDetailsDelete.Text = LocalizedStrings.delete
                ' The live-status title takes lastStatus, which is different from the
                ' lastStatusTimestamp caption stored further down.
                .lblLumDetailsLiveStatusTitle.Text = LocalizedStrings.lastStatus
                .lblLumDetailsEmergencySign.Text = LocalizedStrings.inEmergency
                .lblLumDetailsFaultSign.Text = LocalizedStrings.fault

                ' The file view's back button and four file action tiles are handled in the same
                ' With block.
                .btnFileGoBack.Text = LocalizedStrings.back
                .lblFileTitle.Text = LocalizedStrings.fileTitle
                .ovlFileNew.ValueName = LocalizedStrings.newFile
                .ovlFileOpen.ValueName = LocalizedStrings.openFile
                .ovlFileSaveFile.ValueName = LocalizedStrings.saveFile
                .ovlFileSaveFileAs.ValueName = LocalizedStrings.saveFileAs
            End With

            ' Handles the online/offline badge on the luminaire details view. Its text is compared
            ' with online and offline, which still hold the previous language's words because they
            ' are reassigned only near the end. When neither matches, the badge keeps its text.
            ' Moving that later reassignment above this check would stop the badge from switching.
            Select Case FrmMain.lblLumDetailsOnlineSign.Text
                Case online     : FrmMain.lblLumDetailsOnlineSign.Text = LocalizedStrings.online
                Case offline    : FrmMain.lblLumDetailsOnlineSign.Text = LocalizedStrings.offline
            End Select

            ' The luminaire detail captions from here down are only stored in variables. Nothing
            ' on screen is rewritten from them in this method.
            lastStatusTimestamp         = LocalizedStrings.lastStatusTimestamp
            rssiLevel                   = LocalizedStrings.rssiLevel
            networkLevel                = LocalizedStrings.networkLevel
            hopCounter                  = LocalizedStrings.hopCounter
            batteryCharging             = LocalizedStrings.batteryCharging
            fullyCharged                = LocalizedStrings.fullyCharged
            batteryCapacityFault        = LocalizedStrings.batteryCapacityFault
            lampFault                   = LocalizedStrings.lampFault
            ' The variable is named chargeFault but reads the chargerFault resource. The points
            ' grid's charger column header uses the same resource.
            chargeFault                 = LocalizedStrings.chargerFault
            mainsFault                  = LocalizedStrings.mainsFault
            notConnectedBattery         = LocalizedStrings.notConnectedBattery
            batteryCutOff               = LocalizedStrings.batteryCutOff
            spiCommError                = LocalizedStrings.spiCommError
            batteryVoltage              = LocalizedStrings.batteryVoltage
            lampCurrent                 = LocalizedStrings.lampCurrent
            dimmingLevel                = LocalizedStrings.dimmingLevel
            chargeCurrent               = LocalizedStrings.chargeCurrent
            lastAutonomy                = LocalizedStrings.lastAutonomy
            version                     = LocalizedStrings.version
            ' modelOfLuminaire is filled from luminaireModel, and rc1181version two lines below
            ' from rf_fw_version.
            modelOfLuminaire            = LocalizedStrings.luminaireModel
            moduleVersion               = LocalizedStrings.moduleVersion
            rc1181version               = LocalizedStrings.rf_fw_version
            moduleType                  = LocalizedStrings.moduleType
            messageCounter              = LocalizedStrings.messageCounter
            latencyCounter              = LocalizedStrings.latencyCounter
            eventsCounter               = LocalizedStrings.eventsCounter
            statusCounter               = LocalizedStrings.statusCounter
            timeToSend                  = LocalizedStrings.timeToSend
            lastPacketType              = LocalizedStrings.lastPacketType

            'EVENTS
            For row As Integer = 0 To FrmMain.DGVevents.Rows.Count - 1
                ' Applies the same Tag-to-text technique to the events grid, on three columns per
                ' row. Category, source and description each keep an Integer code in Tag, which is
                ' converted with CType to eventCategoryType, eventSource or eventDescription, and
                ' the matching English text becomes the Value. Date and name cells are not
                ' touched, so they keep whatever was written when the row was added.
                Dim pointCategoryValue As Integer
                Dim pointCategoryEnumValue As eventCategoryType
                ' If this Tag is not a boxed Integer, DirectCast throws. The remaining rows and
                ' every later section are then skipped through the Catch.
                pointCategoryValue = DirectCast(FrmMain.DGVevents.Rows(row).Cells(FrmMain.Col_EventCategory.Index).Tag, Integer)
                pointCategoryEnumValue = CType(pointCategoryValue, eventCategoryType)
                FrmMain.DGVevents.Rows(row).Cells(FrmMain.Col_EventCategory.Index).Value = GetCategoryTextEnglish(pointCategoryEnumValue)

                Dim pointSourceValue As Integer
                Dim pointSourceEnumValue As eventSource
                pointSourceValue = DirectCast(FrmMain.DGVevents.Rows(row).Cells(FrmMain.Col_EventSource.Index).Tag, Integer)
                pointSourceEnumValue = CType(pointSourceValue, eventSource)
                FrmMain.DGVevents.Rows(row).Cells(FrmMain.Col_EventSource.Index).Value = GetSourceTextEnglish(pointSourceEnumValue)

                Dim pointDescriptionValue As Integer
                Dim pointDescriptionEnumValue As eventDescription
                pointDescriptionValue = DirectCast(FrmMain.DGVevents.Rows(row).Cells(FrmMain.Col_EventDescription.Index).Tag, Integer)
                pointDescriptionEnumValue = CType(pointDescriptionValue, eventDescription)
                ' After this assignment the row shows English in all three coded columns, while
                ' their Tags still hold the codes for the next switch.
                FrmMain.DGVevents.Rows(row).Cells(FrmMain.Col_EventDescription.Index).Value = GetEventDescriptionEnglish(pointDescriptionEnumValue)
            Next

            ' A second With FrmMain block starts here. The events loop just above sits between the
            ' two blocks and names FrmMain explicitly.
            With FrmMain
                'INSERT POINT
                .btnInsertPointGoBack.Text = LocalizedStrings.back
                .lblInsertPointName.Text = LocalizedStrings.name
                .chkInsertPointInstalled.Text = LocalizedStrings.installed
                ' These labels reuse the cbox prompt resources that also filled cboxselectlum,
                ' cboxselectzone and cboxselectadr at the top, so the labels and any prompt built
                ' from those variables read alike.
                .lblInsertPointSelectModel.Text = LocalizedStrings.cboxselectlum
                .lblInsertPointSelectZone.Text = LocalizedStrings.cboxselectzone
                .lblInsertPointAddress.Text = LocalizedStrings.cboxselectadr
                .lblInsertPointSelectGateway.Text = LocalizedStrings.cboxselectGateway
                .lblInsertPointNotes.Text = LocalizedStrings.notes
                .gboxInsertPointDuration.Text = LocalizedStrings.insertpointDuration
                .gboxInsertPointMaintained.Text = LocalizedStrings.maintained
                ' The add-next, add-close and cancel buttons take the same resources as the
                ' btnaddnexttag, btnaddclosetag and btncanceltag variables set at the start.
                .btnInsertPointAddNext.Text = LocalizedStrings.btnaddnexttag
                .btnInsertPointAddFinish.Text = LocalizedStrings.btnaddclosetag
                .btnInsertPointCancel.Text = LocalizedStrings.btncanceltag
                ' These insert-point titles are stored, not applied. No label receives them here,
                ' so they take effect only where other code copies them onto the view.
                ' btnInsertPointText and btnInsertPointEndText carry the same resources as the
                ' add-next and add-close buttons set just above.
                lblInsertPointTitleText                 = LocalizedStrings.insertPoint
                lblInsertPointLuminaire_TitleText       = LocalizedStrings.insertPointLuminaire
                lblInsertPointExtender_TitleText        = LocalizedStrings.insertPointExtender
                lblInsertPointWirelessIO_TitleText      = LocalizedStrings.InsertPointWirelessIO
                btnInsertPointText                      = LocalizedStrings.btnaddnexttag
                btnInsertPointEndText                   = LocalizedStrings.btnaddclosetag
                ' defaultLumName is filled from defaultLuminName. The three edit titles are also
                ' only stored here.
                defaultLumName                          = LocalizedStrings.defaultLuminName
                editLuminaireX                          = LocalizedStrings.editLuminaireX
                editExtenderX                           = LocalizedStrings.editExtenderX
                editWirelessIOX                         = LocalizedStrings.editWirelessIOX

                'ADMIN LOGIN
                .lblAdminLoginWrongPass.Text = LocalizedStrings.wrongPassword
                ' The admin login view's captions are all set unconditionally. The wrong-password
                ' label gets its text even while it is hidden.
                .lblAdminLoginAdminTitle.Text = LocalizedStrings.administrator
                .lblAdminLoginPassTitle.Text = LocalizedStrings.password
                .btnAdminLoginGoBack.Text = LocalizedStrings.back
                .btnAdminLoginLogin.Text = LocalizedStrings.login
                .lblAdminForgotPass.Text = LocalizedStrings.forgotPass

                'SETTINGS
                .lblSettingsTabTitle.Text = LocalizedStrings.settings

                'Settings General
                .tabSettingsGeneral.Text = LocalizedStrings.general
                ' The general settings tab's labels and buttons are set directly. Several Set
                ' buttons share the setTag resource.
                .lblSettingsTimeoutCounterLimit.Text = LocalizedStrings.timeoutCounterLimit
                .chkSettingsLowRssiAsFault.Text = LocalizedStrings.reportRssiLowerThanThisValueAsFault
                .btnSettingsLowRssiLimitSet.Text = LocalizedStrings.setTag
                .btnSetDebounceLimit.Text = LocalizedStrings.setTag
                .btnSetTimeoutCounterLimit.Text = LocalizedStrings.setTag
                .btnSettingsLowRssiLimitSet.Text = LocalizedStrings.setTag
                .btnSettingsChangeAdminPass.Text = LocalizedStrings.changeAdminPass
                .btnSettingsManufacturerMenu.Text = LocalizedStrings.manufacturerMenu

                'Settings tests
                .tabSettingsTests.Text = LocalizedStrings.tests
                ' The function test title uses the lampTest resource, so this settings tab and the
                ' luminaires grid's lamp test column read the same.
                .lblSettingsFunctionTestTitle.Text = LocalizedStrings.lampTest
                .lblFunctionTestIntervalRunEveryTitle.Text = LocalizedStrings.run
                ' lblFunctionTestIntervalAtTitle takes attag, the same resource already stored in
                ' the attag variable.
                .lblFunctionTestIntervalAtTitle.Text = LocalizedStrings.attag
                .btnSettingsFunctionTestSet.Text = LocalizedStrings.setTag
                .lblSettingsBatteryTestTitle.Text = LocalizedStrings.batteryTest
                ' Both capacity test checkboxes get the same enabled text. The four capacitytest
                ' Enabled and Disabled variables set at the top are stored only and are not
                ' applied to these checkboxes.
                .chkSettingsCapacityTestEnabled1.Text = LocalizedStrings.enabled
                .chkSettingsCapacityTestEnabled2.Text = LocalizedStrings.enabled
                .btnSettingsCapacityTest1Set.Text = LocalizedStrings.setTag
                .btnSettingsCapacityTest2Set.Text = LocalizedStrings.setTag

                'Settings Notifications
                .tabSettingsNotifications.Text = LocalizedStrings.tabSettingsNotificationsTitle
                ' The notification settings captions are set unconditionally, with no state check.
                .chkBuzzerBeep.Text = LocalizedStrings.buzzerBeep
                .btnBuzzerTest.Text = LocalizedStrings.buzzerTest
                .chkSettingsNotificationsNotifyFault.Text = LocalizedStrings.notifyFaultEvents
                .chkSettingsNotificationsNotifyNormal.Text = LocalizedStrings.notifyNormalEvents
                .chkSettingsNotificationsNotifyTest.Text = LocalizedStrings.notifyTestEvents
                .chkSettingsNotificationsNotifyEmergency.Text = LocalizedStrings.notifyEmergencyEvents
                .lblSettingsHowManyTimesFaultDebounce.Text = LocalizedStrings.faultNotificationDebounceTitle

                'Settings Emails
                .chkSettingsEmailsSendScheduledReportMails.Text = LocalizedStrings.sendScheduledReportMails
                ' The email settings section covers the sender and recipients tabs, the info and
                ' how-to labels, and the test mail button.
                .btnSettingsEmailsSendScheduledReportMailsIntervalSet.Text = LocalizedStrings.setTag
                .chkSettingsEmailsSendNotificationMails.Text = LocalizedStrings.sendNotificationMails
                .lblSettingsEmailsInfo.Text = LocalizedStrings.emailNotificationsInfo
                .lblHowToConfigureEmail.Text = LocalizedStrings.howToConfigEmail
                .lblHowToMailServerHostAndPort.Text = LocalizedStrings.howToMailServerHostAndPort
                .tabEmailSettingsSender.Text = LocalizedStrings.senderTabTitle
                .tabEmailSettingsRecipients.Text = LocalizedStrings.recipientsTabTitle
                .lblSettingEmailSenderTitle.Text = LocalizedStrings.senderEmail
                ' notSet has no leading dot, so it is a shared variable, not a FrmMain member,
                ' even though it sits inside the With block.
                notSet = LocalizedStrings.notSet
                .btnSettingsEmailsSendTestMail.Text = LocalizedStrings.sendTestEmail

                'GATEWAYS
                .lblGatewaysTitle.Text = LocalizedStrings.gateways
                ' The gateways view's tiles and titles follow. lblGatewaysListSumTitle reuses the
                ' sum resource that the other devices view also uses.
                .ovlGatewaysAddNew.ValueName = LocalizedStrings.addGateway
                .ovlGatewaysEditSelected.ValueName = LocalizedStrings.editGateway
                .ovlGatewaysDeleteSelected.ValueName = LocalizedStrings.deleteGateway
                .lblGatewaysListTitle.Text = LocalizedStrings.gatewaysList
                .lblGatewaysListSumTitle.Text = LocalizedStrings.sum

                ' The gateway grid's headers are addressed through each column's Index, as in the
                ' points grid.
                .DGVgateways.Columns(.Col_GatewayName.Index).HeaderText = LocalizedStrings.name
                .DGVgateways.Columns(.Col_GatewayIPSerial.Index).HeaderText = LocalizedStrings.ipOrSerial
                .DGVgateways.Columns(.Col_GatewayConnStatus.Index).HeaderText = LocalizedStrings.status
                .DGVgateways.Columns(.Col_GatewayRFChannel.Index).HeaderText = LocalizedStrings.rfChannel
                .DGVgateways.Columns(.Col_GatewayVersion.Index).HeaderText = LocalizedStrings.version
                .DGVgateways.Columns(.Col_GatewayRCmodVersion.Index).HeaderText = LocalizedStrings.rf_fw_version
                .DGVgateways.Columns(.Col_GatewayLumsCount.Index).HeaderText = LocalizedStrings.luminaires
                .DGVgateways.Columns(.Col_GatewayExtendersCount.Index).HeaderText = LocalizedStrings.extenders
                .DGVgateways.Columns(.Col_GatewayWirelessIOCount.Index).HeaderText = LocalizedStrings.wirelessIO
                .DGVgateways.Columns(.Col_GatewayNotRegNodesCount.Index).HeaderText = LocalizedStrings.notRegisteredNodes
                .DGVgateways.Columns(.Col_GatewayModel.Index).HeaderText = LocalizedStrings.model

                'rename gw connstat col
                Dim rx As Integer

                ' The gateway status column differs from the other grids. Its Tag is DirectCast
                ' straight to GatewayStatus instead of going through an Integer and CType. A Tag
                ' of an incompatible type, such as a String, throws and ends the method through
                ' the Catch.
                For rx = 0 To .DGVgateways.Rows.Count - 1
                    Dim founded As GatewayStatus
                    Dim cellValue As GatewayStatus
                    founded = DirectCast(.DGVgateways.Rows(rx).Cells(.Col_GatewayConnStatus.Index).Tag, GatewayStatus)
                    cellValue = DirectCast(founded, GatewayStatus)
                    ' GetGatewayStatusTextEnglish supplies the displayed status text. The Tag
                    ' keeps the enum value for later switches.
                    .DGVgateways.Rows(rx).Cells(.Col_GatewayConnStatus.Index).Value = GetGatewayStatusTextEnglish(cellValue)
                Next rx


                ' The insert gateway view's visible captions are set here. The title and button
                ' texts used when the view is opened in add or edit mode are stored in variables a
                ' few lines below.
                .btnInsertGatewayGoBack.Text = LocalizedStrings.back
                .lblInsertGatewayTitle.Text = LocalizedStrings.addGateway
                .lblInsertGatewaySelectGateway.Text = LocalizedStrings.selectGateway
                .lblInsertGatewayName.Text = LocalizedStrings.name
                .lblInsertGatewaySysID.Text = LocalizedStrings.systemID
                .lblInsertGatewayFTserial.Text = LocalizedStrings.ftSerialNumber
                .gboxInsertGatewayConnectionType.Text = LocalizedStrings.connectionType
                .btnInsertGatewayAddNext.Text = LocalizedStrings.btnaddnexttag
                .btnInsertGatewayAddFinish.Text = LocalizedStrings.btnaddclosetag
                .btnInsertGatewayCancel.Text = LocalizedStrings.btncanceltag
                ' lblInsertGatewayTitleText, editGatewayTitleText and the two button texts are
                ' stored only. They take effect where other code assigns them to the insert
                ' gateway view.
                lblInsertGatewayTitleText   = LocalizedStrings.insertGateway
                editGatewayTitleText        = LocalizedStrings.editGatewayTitle
                btnInsertGatewayText        = LocalizedStrings.btnaddnexttag
                btnInsertGatewayEndText     = LocalizedStrings.btnaddclosetag
                ' save and setSidRfBtnTitle are also stored only. No control is set from them in
                ' this method.
                save                        = LocalizedStrings.save
                setSidRfBtnTitle            = LocalizedStrings.setSidRfTitle

                'EVENTS VIEW
                .lblEventsListTitle.Text = LocalizedStrings.eventsList
                .btnEventsListExport.Text = LocalizedStrings.eventsExport
                .btnEventsListClear.Text = LocalizedStrings.eventsClear

                ' FrmMain.Col_ is written out in full here even though it is inside the With
                ' block. It resolves to the same column objects as the shorter .Col_ form.
                .DGVevents.Columns(FrmMain.Col_EventDateTime.Index).HeaderText = LocalizedStrings.datetag
                .DGVevents.Columns(FrmMain.Col_EventCategory.Index).HeaderText = LocalizedStrings.category
                .DGVevents.Columns(FrmMain.Col_EventName.Index).HeaderText = LocalizedStrings.name
                .DGVevents.Columns(FrmMain.Col_EventSource.Index).HeaderText = LocalizedStrings.source
                .DGVevents.Columns(FrmMain.Col_EventDescription.Index).HeaderText = LocalizedStrings.description

                'TITLE BAR
                If .lblTitleBarOnlineSign.Text = online Then
                    .lblTitleBarOnlineSign.Text = LocalizedStrings.online
                ElseIf .lblTitleBarOnlineSign.Text = offline Or offline Is Nothing Then
                    .lblTitleBarOnlineSign.Text = LocalizedStrings.offline
                End If

                ' The fault, in-test and in-emergency signs carry fixed wording, so they are set
                ' without any check.
                .lblTitleBarFaultSign.Text = LocalizedStrings.fault
                .lblTitleBarInTestSign.Text = LocalizedStrings.inTest
                .lblTitleBarInEmergencySign.Text = LocalizedStrings.inEmergency

                'INFO
                .btnInfoGoBack.Text = LocalizedStrings.back
                ' The info view's captions and the network interface grid's headers are set
                ' directly.
                .lblTabInfoTitle.Text = LocalizedStrings.informationTitle
                .lblInfoSoftwareVersion.Text = LocalizedStrings.softwareVersion
                .lblInfoTechInfo.Text = LocalizedStrings.techInfo
                .btnInfoTechInfoSet.Text = LocalizedStrings.setTag
                .lblInfoTechTelephone.Text = LocalizedStrings.techPhone
                .btnInfoTechTelephoneSet.Text = LocalizedStrings.setTag
                .lblInfoNetworkIfsTitle.Text = LocalizedStrings.activeNetIfs
                .DGVnetworkInterfaces.Columns(.Col_ActiveNetIfsName.Index).HeaderText = LocalizedStrings.name
                .DGVnetworkInterfaces.Columns(.Col_ActiveNetIfsIP.Index).HeaderText = LocalizedStrings.ipAddress
                .DGVnetworkInterfaces.Columns(.Col_ActiveNetIfsMac.Index).HeaderText = LocalizedStrings.macAddress

                'ALL COMMANDS
                lblSelectBroadcastCmdText                   = LocalizedStrings.selectBroadcastCmd
                lblSelectUnicastCmdText                     = LocalizedStrings.selectUnicastCmd
                .btnAllCommandsGoBack.Text                  = LocalizedStrings.back
                .ovlAllCommandsRequestStatus.ValueName      = LocalizedStrings.cmdRequestStatus
                .ovlAllCommandsStartLampTest.ValueName      = LocalizedStrings.cmdStartLampTest
                .ovlAllCommandsStartBatTest.ValueName       = LocalizedStrings.cmdStartBatteryTest
                .ovlAllCommandsStopTest.ValueName           = LocalizedStrings.cmdStopTest
                .ovlAllCommandsResetFaults.ValueName        = LocalizedStrings.cmdResetFaults
                .ovlAllCommandsResetSoftware.ValueName      = LocalizedStrings.cmdResetSoftware
                ' Each of the six dimming tiles, from 0 to 100 in steps of 20, has its own
                ' resource. None of these captions is built from a number.
                .ovlAllCommandsDimmingLevel0.ValueName      = LocalizedStrings.cmdDimmingLevel0
                .ovlAllCommandsDimmingLevel20.ValueName     = LocalizedStrings.cmdDimmingLevel20
                .ovlAllCommandsDimmingLevel40.ValueName     = LocalizedStrings.cmdDimmingLevel40
                .ovlAllCommandsDimmingLevel60.ValueName     = LocalizedStrings.cmdDimmingLevel60
                .ovlAllCommandsDimmingLevel80.ValueName     = LocalizedStrings.cmdDimmingLevel80
                .ovlAllCommandsDimmingLevel100.ValueName    = LocalizedStrings.cmdDimmingLevel100
                .ovlAllCommandsDaliStartIdentification.ValueName = LocalizedStrings.cmdLuminaireIdentification
                .ovlAllCommandsSetTimeToSend.ValueName = LocalizedStrings.cmdSetTimeToSend
                .ovlAllCommandsCloseLamp.ValueName = LocalizedStrings.cmdCloseLamp
                .ovlAllCommandsInihibitLuminairy.ValueName = LocalizedStrings.cmdInhibitLuminaire

                'TOOLBAR
                If .lblUserLevel.Text = user Or user Is Nothing Then
                    .lblUserLevel.Text = LocalizedStrings.user
                ElseIf .lblUserLevel.Text = administrator Then
                    .lblUserLevel.Text = LocalizedStrings.administrator
                End If

                'EVENT DETAILS
                .btnEventDetailsGoBack.Text = LocalizedStrings.back
                ' The event details title is set directly. The five field captions after it are
                ' only stored in evtDetails variables.
                .lblEventDetailsTitle.Text = LocalizedStrings.eventDetails
                evtDetailsName = LocalizedStrings.name
                evtDetailsAddress = LocalizedStrings.address
                evtDetailsSource = LocalizedStrings.source
                evtDetailsGateway = LocalizedStrings.gateway
                evtDetailsZone = LocalizedStrings.zone

                'SYSTEM TEST
                .ovlSystemTestAllPoints.ValueName = LocalizedStrings.lumsAll
                .ovlSystemTestOnlinePoints.ValueName = LocalizedStrings.lumsOnline
                .ovlSystemTestOfflinePoints.ValueName = LocalizedStrings.gatewaysOffline
                .ovlSystemTestAnyFaultPoints.ValueName = LocalizedStrings.lumsWithFaults
                .ovlSystemTestInEmergencyPoints.ValueName = LocalizedStrings.lumsInEmergency
                .ovlSystemTestBatteryFaultPoints.ValueName = LocalizedStrings.lumsBatteryFault
                .ovlSystemTestLampFaultPoints.ValueName = LocalizedStrings.lumsLampFault
                .ovlSystemTestInTestPoints.ValueName = LocalizedStrings.lumsInTest
                .ovlSystemTestLampTestMadePoints.ValueName = LocalizedStrings.lumsLampTestMade
                .ovlSystemTestNotFullyChargedPoints.ValueName = LocalizedStrings.lumsNotFullyCharged

                .btnSystemTestGoBack.Text = LocalizedStrings.back

                ' The system test title is switched only if it currently equals one of the three
                ' running-test texts in the previous language. Any other title is left as it is.
                ' Those three variables are reassigned only after the With block.
                Select Case .lblSystemTestTitle.Text
                    Case lampTestRunning        : .lblSystemTestTitle.Text = LocalizedStrings.lampTestRunning
                    Case batteryTestRunning     : .lblSystemTestTitle.Text = LocalizedStrings.batteryTestRunning
                    Case forcedEmergencyRunning : .lblSystemTestTitle.Text = LocalizedStrings.forcedEmergencyRunning
                End Select

                ' The start-counter label is handled the same way: its whole text is matched
                ' against the previous sent-start texts. If it differs from all three, for example
                ' because it holds extra text, it keeps its old wording.
                Select Case .lblSystemTestTxStartTestCounter.Text
                    Case lblSentStartLampSystemTestText : .lblSystemTestTxStartTestCounter.Text = LocalizedStrings.sentStartLampTest
                    Case lblSentStartBatterySystemTestText : .lblSystemTestTxStartTestCounter.Text = LocalizedStrings.sentStartBatteryTest
                    Case lblSentForcedEmergencyTestText : .lblSystemTestTxStartTestCounter.Text = LocalizedStrings.sentForcedEmergencyTest
                End Select

                ' Unlike the start counter, the stop-counter label is overwritten unconditionally.
                ' Whatever text it held is replaced.
                .lblSystemTestTxStopTestCounter.Text = LocalizedStrings.sentStopTest

                'ALL FAULTS
                .btnAllFaultsGoBack.Text = LocalizedStrings.back
                .lblAllFaultsTitle.Text = LocalizedStrings.allFaultsListTitle
                .btnAllFaultsRegisterGateway.Text = LocalizedStrings.registerGateway
                .btnAllFaultsRegisterLuminaire.Text = LocalizedStrings.registerLuminaireOther

                ' The gateway column is reached through ParentGateway rather than a Col_ member,
                ' but uses the same Index lookup as the other headers.
                .dgvAllFaults.Columns(.Col_FaultsAddress.Index).HeaderText = LocalizedStrings.address
                .dgvAllFaults.Columns(.Col_FaultsName.Index).HeaderText = LocalizedStrings.name
                .dgvAllFaults.Columns(.Col_FaultsSource.Index).HeaderText = LocalizedStrings.source
                .dgvAllFaults.Columns(.Col_FaultsDescription.Index).HeaderText = LocalizedStrings.description
                .dgvAllFaults.Columns(.ParentGateway.Index).HeaderText = LocalizedStrings.gateway

                Dim z As Integer

                ' Rebuilds the faults grid's source and description cells from their Integer Tags,
                ' the same way as the events grid but without a category column. For example, a
                ' source Tag of 3 is cast with CType to eventSource, and GetSourceTextEnglish of
                ' that value becomes the cell's Value. The Tag stays for the next switch.
                For z = 0 To .dgvAllFaults.Rows.Count - 1
                    Dim founded2 As Integer
                    Dim founded3 As Integer
                    Dim cellValue2 As eventSource
                    Dim cellValue3 As eventDescription

                    ' Both Tags in this row must be boxed Integers. Otherwise InvalidCastException
                    ' ends the method through the Catch, and the sections below stay untranslated.
                    founded2 = DirectCast(.dgvAllFaults.Rows(z).Cells(.Col_FaultsSource.Index).Tag, Integer)
                    ' Neither CType to an enum here checks that the code is defined. Unknown codes
                    ' reach GetSourceTextEnglish and GetEventDescriptionEnglish as they stand.
                    cellValue2 = CType(founded2, eventSource)
                    .dgvAllFaults.Rows(z).Cells(.Col_FaultsSource.Index).Value = GetSourceTextEnglish(cellValue2)

                    founded3 = DirectCast(.dgvAllFaults.Rows(z).Cells(.Col_FaultsDescription.Index).Tag, Integer)
                    cellValue3 = CType(founded3, eventDescription)
                    .dgvAllFaults.Rows(z).Cells(.Col_FaultsDescription.Index).Value = GetEventDescriptionEnglish(cellValue3)

                Next z

                'SELECT POINT TYPE
                .btnPointTypesGoBack.Text = LocalizedStrings.back
                ' The point type selection view's title uses the same selectPointType resource
                ' that the selectPointType variable received earlier.
                .lblPointTypesTitle.Text = LocalizedStrings.selectPointType
                .ovlPointTypeLuminaire.ValueName = LocalizedStrings.luminairePointType
                .ovlPointTypeExtender.ValueName = LocalizedStrings.extenderPointType
                .ovlPointTypeWirelessIO.ValueName = LocalizedStrings.wirelessIOPointType

                'FLOOR PLANS
                .dgvFloorPlansReorderList.Columns(.Col_FPlansReorderName.Index).HeaderText = LocalizedStrings.floorPlanName
                ' The reorder controls for floor plans are captioned unconditionally.
                .btnFloorPlansReorderMoveUp.Text = LocalizedStrings.moveUp
                .btnFloorPlansReorderMoveDown.Text = LocalizedStrings.moveDown
                .btnFloorPlansReorderApply.Text = LocalizedStrings.applyChanges
                .btnFloorPlansReorderCancel.Text = LocalizedStrings.cancel
                .DGVavailableLuminaires.Columns(.Col_AvailableLumsName.Index).HeaderText = LocalizedStrings.availableLuminaires

                .ovlFloorPlansReorderPlans.ValueName = LocalizedStrings.changePlansOrder
                .ovlFloorPlansAddNewFloor.ValueName = LocalizedStrings.addNewFloorPlan
                .ovlFloorPlansEditFloor.ValueName = LocalizedStrings.editFloorPlan
                .ovlFloorPlansDeleteFloor.ValueName = LocalizedStrings.deleteFloorPlan
                .lblFloorPlansTitle.Text = LocalizedStrings.floorPlanTitle
                ' The full-screen button's caption shows which of its two states it offers, so it
                ' is mapped from the previous fullscreen or restore text to the English one. While
                ' fullscreen is still Nothing, the first branch always wins and sets the
                ' fullscreen caption. Both variables are reassigned only at the end of the method.
                If .btnFloorPlansFullScreen.Text = fullscreen Or fullscreen Is Nothing Then
                    .btnFloorPlansFullScreen.Text = LocalizedStrings.fullscreen
                ElseIf .btnFloorPlansFullScreen.Text = restore Then
                    .btnFloorPlansFullScreen.Text = LocalizedStrings.restore
                End If
                .chkFloorPlansAlternateScreens.Text = LocalizedStrings.alternateScreens

                'INSERT FLOOR PLAN
                .btnInsertFloorPlanGoBack.Text = LocalizedStrings.back
                ' The label is set directly here, from the same resource that the
                ' lblInsertNewFloorPlanTitle variable received near the top.
                .lblInsertFloorPlanTitle.Text = LocalizedStrings.insertNewFloorPlanTitle
                .lblInsertFloorPlanName.Text = LocalizedStrings.name
                .gboxInsertFloorPlanSize.Text = LocalizedStrings.screenSize
                .rbInsertFloorPlanCustomSize.Text = LocalizedStrings.custom
                .lblInsertFloorPlanWidth.Text = LocalizedStrings.width
                .lblInsertFloorPlanHeight.Text = LocalizedStrings.height
                .gboxInsertFloorPlanBackground.Text = LocalizedStrings.background
                .rbInsertFloorPlanBGexisting.Text = LocalizedStrings.existing
                .rbInsertFloorPlanBGnone.Text = LocalizedStrings.none
                .rbInsertFloorPlanBGset.Text = LocalizedStrings.setBackground
                .btnInsertFloorPlanLoadBackground.Text = LocalizedStrings.loadBackground
                .btnInsertFloorPlanAdd.Text = LocalizedStrings.add
                .btnInsertFloorPlanCancel.Text = LocalizedStrings.cancel

                'LANGUAGES
                .lblLanguagesTitle.Text = LocalizedStrings.languages

                'AUTO DETECTION
                .btnAutoDetectionGoBack.Text = LocalizedStrings.back
                ' The auto detection view's titles and its three grid headers are set
                ' unconditionally.
                .lblAutoDetectionTitle.Text = LocalizedStrings.autoDetectionTitle
                .lblAutoDetectionListTitle.Text = LocalizedStrings.autoDetectionListTitle
                .lblAutoDetectionTotalFoundTitle.Text = LocalizedStrings.totalFound
                .dgvAutoDetected.Columns(.Col_AutoDetectedName.Index).HeaderText = LocalizedStrings.name
                .dgvAutoDetected.Columns(.Col_AutoDetectedType.Index).HeaderText = LocalizedStrings.type
                .dgvAutoDetected.Columns(.Col_AutoDetectedModel.Index).HeaderText = LocalizedStrings.model

                'OTHER DEVICES
                .lblOtherDevicesTitle.Text = LocalizedStrings.otherDevicesTitle
                ' The other devices view sets its list title here. Its grid headers use the same
                ' Index lookup as the other grids.
                .lblOtherDevicesListTitle.Text = LocalizedStrings.otherDevicesList

                .dgvOtherDevices.Columns(.Col_OtherDevs_Name.Index).HeaderText = LocalizedStrings.name
                .dgvOtherDevices.Columns(.Col_OtherDevs_Status.Index).HeaderText = LocalizedStrings.status
                .dgvOtherDevices.Columns(.Col_OtherDevs_RC1181_version.Index).HeaderText = LocalizedStrings.rf_fw_version
                .dgvOtherDevices.Columns(.Col_OtherDevs_Channel.Index).HeaderText = LocalizedStrings.rfChannel
                .dgvOtherDevices.Columns(.Col_OtherDevs_EventsCounter.Index).HeaderText = LocalizedStrings.eventsCounter
                .dgvOtherDevices.Columns(.Col_OtherDevs_StatusCounter.Index).HeaderText = LocalizedStrings.statusCounter

                ' The add, edit and delete tiles whose names mention extenders get the generic
                ' device texts.
                .ovlOtherDevsAddExtender.ValueName = LocalizedStrings.addDevice
                .ovlOtherDevsEditExtender.ValueName = LocalizedStrings.editDevice
                .ovlOtherDevsDeleteExtender.ValueName = LocalizedStrings.deleteDevice
                .lblOtherDevicesSumTitle.Text = LocalizedStrings.sum

                'DEVICES FUNCTIONS SELECTION
                .btnDevFuncSelectGoBack.Text = LocalizedStrings.back
                ' The multifunctional device selection view gets captions for both the available
                ' and assigned lists. Only the serial header is set on the available grid.
                .lblDevFuncSelectTitle.Text = LocalizedStrings.multifunctionalDevicesTitle
                .lblDevFuncSelectAvailable.Text = LocalizedStrings.available
                .btnDevFuncSelectAddSelected.Text = LocalizedStrings.addSelected
                .btnDevFuncSelectRemoveSelected.Text = LocalizedStrings.removeSelected
                .dgvDevFunctSel_Available.Columns(.Col_DevFunctSel_ftdiserial.Index).HeaderText = LocalizedStrings.serial
                .lblDevFuncSelectAssigned.Text = LocalizedStrings.assigned
                .dgvDevFunctSel_Assigned.Columns(.Col_DevFunctSel_name2.Index).HeaderText = LocalizedStrings.name
                .dgvDevFunctSel_Assigned.Columns(.Col_DevFunctSel_ftdiserial2.Index).HeaderText = LocalizedStrings.serial
                .dgvDevFunctSel_Assigned.Columns(.Col_DevFunctSel_function2.Index).HeaderText = LocalizedStrings._function

                'MANUAL INSTALLATION TOOL
                .btnManualNetConfigUpdateProcessGoBack.Text = LocalizedStrings.back
                ' The manual installation tool's From and To labels take the from and ToText
                ' resources. Both node-type grids share the type header.
                .lblManualNetConfigUpdateProcessTitle.Text = LocalizedStrings.manualNetConfigUpdateTitle
                .lblManualNetConfigUpdateProcessFrom.Text = LocalizedStrings.from
                .lblManualNetConfigUpdateProcessTo.Text = LocalizedStrings.ToText
                .btnManualNetConfigUpdateProcessScan.Text = LocalizedStrings.scan
                .btnManualNetConfigUpdateProcessUpdateSelected.Text = LocalizedStrings.updateSelected
                .dgvListManualNetConfigUpdate_from.Columns(.Col_ManualNetConfigFromNodeType.Index).HeaderText = LocalizedStrings.type
                .dgvListManualNetConfigUpdate_to.Columns(.Col_ManualNetConfigToNodeType.Index).HeaderText = LocalizedStrings.type

                'RSSI TESTER CONFIG
                .lblRssiTesterConfigTitle.Text = LocalizedStrings.rssiTesterConfigTitle
                ' The RSSI tester configuration buttons are the last controls updated inside the
                ' With block.
                .btnRssiTesterGoBack.Text = LocalizedStrings.back
                .btnRssiTesterConfigDefaultValues.Text = LocalizedStrings.defaultValues
                .btnRSSITesterConfigUpdate.Text = LocalizedStrings.updateConfiguration
            End With

            ' Now that every control is updated, the shared variables that the state checks above
            ' compared against are finally replaced: user, administrator, online and offline here,
            ' and the test-running, sent-start, fullscreen and restore texts below. They must come
            ' after every comparison that uses them. If they were moved earlier, each check would
            ' compare a label still in the old language with English text and leave the label
            ' unchanged.
            scan                        = LocalizedStrings.scan
            scanning                    = LocalizedStrings.scanningWithDots
            frmTimeToSendTitle          = LocalizedStrings.timeToSend
            frmTimeToSendBtn            = LocalizedStrings.SendSetTimeToSend
            frmSetRecipientsEmailsTitle = LocalizedStrings.frmAddRecipientTitle
            recipientsEMail             = LocalizedStrings.newRecipientEmail
            frmSetSenderEmailTitle      = LocalizedStrings.frmSetSenderMailTitle
            senderMailTitle             = LocalizedStrings.senderMail
            senderPassTitle             = LocalizedStrings.senderPass
            ' From here on user and administrator hold English. A later switch will match the
            ' toolbar label against these values.
            user                        = LocalizedStrings.user
            administrator               = LocalizedStrings.administrator
            online                      = LocalizedStrings.online
            offline                     = LocalizedStrings.offline

            ' The sent-start texts are set here, after the start-counter label was matched against
            ' their previous values.
            lblSentStartBatterySystemTestText = LocalizedStrings.sentStartBatteryTest
            lblSentStartLampSystemTestText = LocalizedStrings.sentStartLampTest
            lblSentForcedEmergencyTestText = LocalizedStrings.sentForcedEmergencyTest
            batteryTestRunning = LocalizedStrings.batteryTestRunning
            lampTestRunning = LocalizedStrings.lampTestRunning
            forcedEmergencyRunning = LocalizedStrings.forcedEmergencyRunning
            ' fullscreen and restore are replaced last among the captions, after the full-screen
            ' button was matched against their previous values.
            fullscreen = LocalizedStrings.fullscreen
            restore = LocalizedStrings.restore

            ' The picture resources for the gateway, luminaire, extender and tester selection
            ' screens are English versions. Only the variables change, so an image already on
            ' screen keeps its previous version until other code reassigns it.
            selectGatewayImg            = LocalizedImages.start_gateway_img_en_big3
            selectLuminaireImg          = LocalizedImages.start_lum_img_en_big2
            selectExtenderImg           = LocalizedImages.start_extender_img_en_big2
            selectRssiTesterImg         = LocalizedImages.start_tester_img_en_big2

        Catch ex As Exception
            ' Any exception from the steps above, such as an InvalidCastException from a grid Tag,
            ' is shown as a toast with its message. Nothing is rethrown, so the caller cannot tell
            ' that the switch was incomplete, and the interface may be a mix of English and the
            ' previous language.
            FrmMain.ShowToast(ex.Message)
            ' Support.AppStrings.JN() supplies the first argument to the error log call. The
            ' second argument joins the exception message and stack trace with vbCrLf.
            LogWriter1.WriteToErrorsLog(Support.AppStrings.JN(), ex.Message & vbCrLf & ex.StackTrace)
        End Try
    End Sub

End Module
End Namespace
