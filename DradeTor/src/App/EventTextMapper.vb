' Holds the application's shared global state in one module: many text fields for messages, labels
' and status captions, timing and limit constants, default images, the current and last-saved
' panel objects, the model lists and the manager objects that other code reaches without
' qualification. Option Compare Text makes every "=" string comparison in this file ignore case,
' and GetRecentFileIndex relies on that. Fields with initializers are set once, on the module's
' first use. GetFormScreenPosition classifies how a form sits across the monitors.
' GetRecentFileIndex maps a path to its slot in the recent-files settings.
Option Compare Text

Imports DradeTor

Namespace App
Partial Module EventTextMapper

    Public selectLuminaireImg As Image
    Public selectExtenderImg As Image
    Public selectRssiTesterImg As Image
    Public selectGatewayImg As Image
    Public filepath As String

    Public luminairesList() As String
    Public lumsDurationList() As String
    Public lumsMaintainedList() As String
    Public settingsZones() As ZoneSetting

    ''' <summary>
    ''' Each old-value slot below holds one value per type, so two edits of the same type that
    ''' overlap would overwrite each other's saved value.
    ''' </summary>
    Public FileIsSaved As Boolean
    Public anycelloldValue As String
    Public anytextboxoldValue As String
    Public anyintegeroldValue As Integer
    Public anyboololdValue As Boolean

    Public panelset As PanelSettings
    ''' <summary>
    ''' Const values are compiled into every place that reads them, so code built against this
    ''' module picks up a changed limit only after it is rebuilt.
    ''' </summary>
    Public Const MaxNumberOfLuminaires As Integer = 100
    Public Const MaxNumberOfGateways As Integer = 5
    ''' <summary>
    ''' These three strings are built once, when the module is first used, so a later change to
    ''' GenDef._AppName or to the returned texts is not reflected in them.
    ''' </summary>
    Public testMailBody As String = Support.AppStrings.oG() & GenDef._AppName & Support.AppStrings.TestMailBodySuffix()
    Public testMailSubject As String = GenDef._AppName & Support.AppStrings.oH()
    Public testMailSent As String = Support.AppStrings.TestMailSentMessage()

    Public msgcharsdisallowed As String
    Public msgsavebefore As String
    Public yes As String
    Public NoLabel As String

    Public reporttitle As String
    Public filenametag As String
    Public datetag As String
    Public numofpagestag As String
    Public wrongIPnum As String
    Public functesttag As String
    Public funcnotsettag As String
    Public annualchkwarntag As String

    Public capacitytest1Enabledtag As String
    Public capacitytest2Enabledtag As String
    Public capacitytest1Disabledtag As String
    Public capacitytest2Disabledtag As String
    Public disabledtag As String
    Public nozoneenabled As String
    Public customtime As String

    Public send As String
    Public receive As String
    Public user As String
    Public administrator As String

    Public statusIP As String
    Public statusSerial As String
    Public statusTotalPoints As String
    Public statusFaults As String
    Public statusInEmergency As String
    Public statusInTest As String
    Public statusDisabled As String
    Public statusOffCommand As String
    Public statusInhibitCommand As String
    Public statusVersion As String
    Public statusVersionLoop As String
    Public statusDate As String
    Public statusTime As String
    Public statusDayOfWeek As String
    Public statusEventsSum As String

    Public lumtotals As String

    Public cboxselectlum As String
    Public cboxselectzone As String
    Public cboxselectadr As String

    Public btnaddnexttag As String
    Public btnaddclosetag As String
    Public btncanceltag As String
    Public ChBoxPointInstalltag As String
    Public lblNametag As String
    Public GBPointNotestag As String
    Public GBDurationtag As String
    Public aboutBoxTag As String

    Public attag As String

    ''' <summary>
    ''' The default radio channel is kept as a plain integer, and nothing here checks it against a
    ''' valid channel range.
    ''' </summary>
    Public Const DefaultRFChannel As Integer = 13

    'Default SID values
    Public Const DefaultSID As UInteger = 1

    'NetConfigUpdate class
    Public Const NetConfigUpdate_update_schedule_phase_minutes As Integer = 4
    Public Const NetConfigUpdate_InitialDelayAfterBroadcast_seconds As Integer = 90
    Public Const NetConfigUpdate_DelayAfterLastCommunication_seconds As Integer = 70
    ''' <summary>
    ''' The threshold is a fraction from 0 to 1, not a percent, so 0.8 means 80 percent; for
    ''' example, 10 expected devices times 0.8 gives 8.
    ''' </summary>
    Public Const NetConfigUpdate_MinPercentageForUnicast As Double = 0.8
    Public Const NetConfigUpdate_After_stage_1_delay_seconds As Integer = 20
    Public Const NetConfigUpdate_instant_update_phase_broadcast_count As Integer = 3
    Public Const NetConfigUpdate_instant_update_phase_broadcast_delay_seconds As Integer = 30
    Public Const NetConfigUpdate_After_stage_2_delay_seconds As Integer = 20
    Public Const NetConfigUpdate_gateway_update_phase_max_count As Integer = 4
    Public Const NetConfigUpdate_gateway_update_phase_delay_seconds As Integer = 30
    Public Const NetConfigUpdate_gateway_update_phase_status_request_delay_seconds As Integer = 20
    Public Const NetConfigUpdate_usbgateway_lock_change_delay_seconds As Integer = 20
    Public Const NetConfigUpdate_cancel_update_phase_minutes As Integer = 4
    ''' <summary>
    ''' The scan period is in seconds, so a System.Timers.Timer interval built from it needs 120 *
    ''' 1000 = 120000 milliseconds.
    ''' </summary>
    Public Const USBgateway_scan_period_sec As Integer = 120
    ''' <summary>
    ''' Lamp-test timings follow the same convention as the NetConfigUpdate ones, with the unit in
    ''' each name and the unicast threshold stored as a fraction.
    ''' </summary>
    Public Const LampTestOnPhaseDuration_minutes As Integer = 4
    Public Const LampTestOffPhaseDuration_minutes As Integer = 3
    Public Const LampTestInitialDelayAfterBroadcast_seconds As Integer = 60
    Public Const LampTestDelayAfterLastCommunication_seconds As Integer = 30
    Public Const LampTestOffDelayAfterTestOn_seconds As Integer = 5
    Public Const LampTestMinPercentageForUnicast As Double = 0.8

    Public msgwrongzonenumb As String
    Public msglistfull As String
    Public msgsellum As String
    Public msgselzone As String
    Public msgseladr As String
    Public msgwrongpassword As String
    Public msgpasswordsuccessfullychanged As String
    Public msgpasswordnotchanged As String
    Public msgpanelconnectionerror As String
    Public msgfirmwareUpdSuccess As String
    Public msgfirmwareUpdFail As String
    Public msgfilenotfound As String
    Public msgnotconnected As String
    Public msgUpdateFirmwareRUsure As String
    Public msgSendAllWarning As String
    Public msgAdmin4FirmwareUpd As String
    Public msgFirmwareUpdInfo As String
    Public msgPortIsClosed As String
    Public msgAddAddress As String
    Public msgParentGwayNotFound As String
    Public msgGatewayNotSet As String
    Public msgSelectedGwayNotExists As String
    Public msgAddressInUse As String
    Public msgSelectGatewayModel As String
    Public msgEnterFtdiSerial As String
    Public msgEnterIp As String
    Public msgAreYouSureToExit As String
    Public msgEnterFloorPlanName As String
    Public msgEventsSavedOk As String
    Public msgEventsSaveFaults As String
    Public msgFileNotExists As String
    Public msgFtdiSerialInUse As String
    Public msgGwayNameInUse As String
    Public msgIpInUse As String
    Public msgIpNotValid As String
    Public msgNoUID As String
    Public msgNameError As String
    Public msgLumModelNotFound As String
    Public msgLumZoneNotFound As String
    Public msgRUsureDeleteFloorPlan As String
    Public msgRUsureDeleteLumin As String
    Public titleConfirmNeeded As String
    Public titleError As String
    Public titleInfo As String
    Public toastRXfromNotRegGwayFTDI As String
    Public toastRXfromNotRegGwayIP As String
    Public msgDeletingGatewayWarning As String
    Public msgRUsureDeleteSenderEmail As String
    Public msgAdminPassMustBe4numbers As String
    Public msgWrongCurrentPass As String
    Public msgNewPasswordsDontMatch As String
    Public msgCommandTextIsEmpty As String
    Public msgCommandTextLengthNotEven As String
    Public msgCommandTextIsNotHex As String
    Public msgCannotAddPointWithoutGateway As String
    Public msgLuminaireNotSetFailure As String
    Public msgExtenderNotSetFailure As String
    Public msgPleaseSelectAnExtender As String
    Public msgPleaseSelectAWirelessIO As String
    Public msgWirelessIOModelNotFound As String
    Public msgExtenderModelNotFound As String
    Public msgFtSerialMustBe8charsLong As String
    Public msgGatewayNotSetFailure As String
    Public msgAreYouSureDiscardAndNewFile As String
    Public msgSelectedDeviceAlreadyRegistered As String
    Public msgAutoDetectionAbortedNoGateway As String
    Public msgAutoDetectionRunningWarning As String
    Public msgCouldNotFindEventInEventsList As String
    Public msgMaxMailRecipientsReached As String
    Public msgAreYouSureExitAndDiscardChanges As String
    Public msgNoRecipientsTestMailNotSent As String
    Public msgMailNotSentAddSender As String
    Public msgLumsMismatchImportCancelled As String
    Public msgNamingFileImportSuccess As String
    Public msgNamingFileImportFailureWithFaults As String
    Public msgNamingFileExportSuccess As String
    Public msgAreYouSureToDeleteLumSign As String
    Public msgAreYouSureToRemoveExtenderWithName As String
    Public msgAreYouSureToRemoveWirelessIOWithName As String
    Public msgAdminPassChangedSuccess As String
    Public msgCurrentWorkingFilePath As String
    Public msgUnsavedManufMenuExit As String
    Public msgWrongPass As String
    Public msgEmailNotValid As String
    Public msgInvalidSMTPport As String
    Public withName As String
    Public line As String
    Public ixneriaRunningOnEvralorTablet As String
    Public ixneriaRunningOnPC As String
    Public msgRFChannelMustBeInt As String
    Public msgRFChannelBounds As String
    Public msgSIDmustBe8digitHex As String
    Public msgSIDmustBeGreaterThanZero As String
    Public msgCouldNotCommWithAllGatewaysContinuingIsUnsafe As String
    Public msgLampTestRunning As String
    Public msgBatTestRunning As String
    Public msgForcedEmergencyRunning As String
    Public msgFaultDebounceMustBeBetween As String
    Public _and As String
    Public msgTimeoutCounterLimitMustBeBetween As String
    Public seconds As String
    Public msgRssiLevelLimitMustBeBetween As String
    Public msgNoGwaysCantStartLampTest As String
    Public msgNoGwaysCantStartBatteryTest As String
    Public msgNoFloorPlansToPrint As String
    Public msgEmergencyDebounceMustBeBetween As String
    Public msgTestDebounceMustBeBetween1 As String
    Public msgBatteryCutoffDebounceMustBeBetween As String
    Public msgLumSignsPositionLocked As String
    Public msgDetectedNewMultiFuncDeviceWithSerial As String
    Public msgNavigateToMultiFuncDevicesToSelectFunc As String
    Public msgHowToStopIdentification As String
    Public msgForgotPassConfirmationReq As String

    Public firmwareDLComplete As String
    Public addrnotset As String
    Public addrnotset2 As String
    Public zonenotset As String
    Public zonenotset2 As String
    Public addrnotavailable As String
    Public newpassfieldsmismatch As String

    Public DeviceCount As Integer
    Public existing_password As String
    Public new_password As String

    'Texts for folder Panels
    Public progbarPreText As String
    Public adminLogin As String
    Public adminLogout As String
    Public online As String
    Public offline As String
    Public lastStatusTimestamp As String
    Public rssiLevel As String
    Public networkLevel As String
    Public hopCounter As String
    Public batteryCharging As String
    Public fullyCharged As String
    Public batteryTestRunning As String
    Public forcedEmergencyRunning As String
    Public lampTestRunning As String
    Public batteryCapacityFault As String
    Public lampFault As String
    Public chargeFault As String
    Public mainsFault As String
    Public notConnectedBattery As String
    Public batteryCutOff As String
    Public spiCommError As String
    Public batteryVoltage As String
    Public lampCurrent As String
    Public dimmingLevel As String
    Public chargeCurrent As String
    Public lastAutonomy As String
    Public version As String 'gia to manifold
    Public modelOfLuminaire As String 'gia manifold kai rc1181
    Public moduleVersion As String 'gia datecode kai serial tou  radio module
    Public rc1181version As String  'gia version to ripple
    'Texts for newly inserted Panels elements
    Public moduleType As String
    Public messageCounter As String
    Public latencyCounter As String
    Public eventsCounter As String
    Public statusCounter As String
    Public timeToSend As String
    Public lastPacketType As String

    'Texts for frmInsertNewPoint
    Public lblInsertPointTitleText As String
    Public lblInsertPointLuminaire_TitleText As String
    Public lblInsertPointExtender_TitleText As String
    Public lblInsertPointWirelessIO_TitleText As String
    Public btnInsertPointText As String
    Public btnInsertPointEndText As String
    Public defaultLumName As String
    Public defaultExtenderName As String
    Public defaultWirelessIOName As String
    Public defaultTesterName As String
    Public editLuminaireX As String
    Public editExtenderX As String
    Public editWirelessIOX As String

    'Texts for frmInsertNewFloorPlan
    Public lblInsertNewFloorPlanTitle As String
    'Texts for frmInsertNewGateway
    Public lblInsertGatewayTitleText As String
    Public editGatewayTitleText As String
    Public btnInsertGatewayText As String
    Public btnInsertGatewayEndText As String
    Public lblSelectBroadcastCmdText As String
    Public lblSelectUnicastCmdText As String
    'Texts for frmEventDetails
    Public evtDetailsName As String
    Public evtDetailsAddress As String
    Public evtDetailsSource As String
    Public evtDetailsGateway As String
    Public evtDetailsZone As String
    'Texts for frmPanels
    Public lblSentStartBatterySystemTestText As String
    Public lblSentStartLampSystemTestText As String
    Public lblSentForcedEmergencyTestText As String
    'Texts for frmLogin
    Public fullscreen As String
    Public restore As String
    Public save As String
    'Texts for frmNetworkConfig
    Public minutes As String
    'Texts for frmTimeDateSet
    Public frmTimeToSendTitle As String
    Public frmTimeToSendBtn As String
    Public frmSetRecipientsEmailsTitle As String
    Public recipientsEMail As String
    Public frmSetSenderEmailTitle As String
    Public senderMailTitle As String
    Public senderPassTitle As String

    'Texts for contextmenu
    Public notSet As String
    Public bubbleAddNewAddress As String
    Public selectLuminaire As String
    Public selectExtender As String
    Public selectTester As String
    Public selectWirelessIO As String
    Public selectPointType As String
    Public setSidRfBtnTitle As String
    Public cautionBubbleAddNewName As String
    Public cautionBubbleAddNewIP As String
    Public cautionBubbleAddNewSerial As String
    Public msgCouldNotGetGatewayStatus_SetSIDAborted As String
    Public msgNewSettingsSameAsOld_SetSIDAborted As String
    Public scan As String
    Public scanning As String

    ''' <summary>
    ''' Starts as True, so timer-driven USB gateway scanning is on until other code clears this
    ''' flag.
    ''' </summary>
    Public USBgateway_scan_through_timer_flag As Boolean = True

    ''' <summary>
    ''' Two separate MasterPanel instances are created, so the working panel and the last-saved one
    ''' start out independent. Assigning one to the other would make them the same object, and later
    ''' edits would then show in both.
    ''' </summary>
    Public MasterPanel1 As New MasterPanel
    Public LastSavedMasterPanel As New MasterPanel

    Public LastSaved_Status As String
    Public CurrentWorkingFilePath As String
    Public LastSaved_Config As String
    Public ManufMenu_allows_extra_commands_for_broadcast As Boolean
    Public user_informed_about_cutoff_and_shutdown As Boolean

    ''' <summary>
    ''' The packet counters and the UID lists below are separate, and a List(Of UInteger) accepts
    ''' duplicates, so a count can exceed the number of distinct UIDs unless callers check Contains
    ''' before they add.
    ''' </summary>
    Public Status_packets_received_on_systemLampTest As Integer
    Public Status_packets_received_on_systemBatteryTest As Integer
    Public Status_packets_received_on_systemForcedEmergency As Integer

    ''' <summary>
    ''' The timer is only declared, so it stays Nothing until it is assigned. A System.Timers.Timer
    ''' raises Elapsed on a thread-pool thread, so a handler that touches forms must marshal back to
    ''' the UI thread.
    ''' </summary>
    Public tmrShutdownIxneria As Timers.Timer
    Public wifi As New SimpleWifi.Wifi

    ''' <summary>
    ''' Each manager below is created once, when the module is first used, and is shared by every
    ''' caller; there is no second instance to fall back to.
    ''' </summary>
    Public Device_Communication_Controller As New DeviceComms
    Public LogWriter1 As New LogWriter
    Public EventsManager1 As New EventsManager
    Public PersistentStatusManager1 As New PersistentStatusManager
    Public EvralorTabletManager1 As New EvralorTabletManager
    Public EmailSender1 As New EmailSender

    Public UIDs_that_sent_status_on_systemLampTest As New List(Of UInteger)
    Public UIDs_that_sent_status_on_systemBatteryTest As New List(Of UInteger)
    Public UIDs_that_sent_status_on_systemForcedEmergency As New List(Of UInteger)

    Public isDataOriginal As Boolean = False
    ''' <summary>
    ''' An SmtpClient made with the parameterless constructor takes host and port from the
    ''' application's mail settings, if any, so they must be set before a send.
    ''' </summary>
    Public Smtp_Server As New System.Net.Mail.SmtpClient

    Public Debug_Features_ON As Boolean

    ''' <summary>
    ''' Each image is read from the resources once and the same object is shared everywhere, so
    ''' disposing it through one reference breaks every other user of it.
    ''' </summary>
    Public luminSign_Green As Image = LocalizedImages.exit_sign_circle_45
    Public luminSign_Green_NM As Image = LocalizedImages.exit_sign_circle_45_NM
    Public luminSign_Red As Image = LocalizedImages.exit_sign_circle_45_red
    Public luminSign_Yellow As Image = LocalizedImages.exit_sign_circle_45_yellow
    Public luminSign_Blue As Image = LocalizedImages.exit_sign_circle_45_blue '----> The exit sign blue is not necessary
    Public luminSign_BlackWhite As Image = LocalizedImages.exit_sign_circle_45_blackWhite_cleaned '----> The exit sign black-white is not necessary

    Public imgGatewayEthernet As Image = LocalizedImages.Gateway_Ethernet_small
    Public imgRssiTester As Image = LocalizedImages.RSSI_Tester_small

    ''' <summary>
    ''' The flags below start False and are plain shared Booleans, so whichever code sets one must
    ''' also reset it, or the state carries over to the next action.
    ''' </summary>
    Public techPermissionsOn As Boolean = False 'for manufacturing menu
    Public changetechPassword As Boolean = False 'for manufacturing menu
    Public panelcode_is_same As Boolean = False
    Public pass_requested_cause_simple_send_clicked As Boolean = False
    Public pass_requested_cause_massive_send_clicked As Boolean = False
    Public pass_requested_cause_firmware_update_clicked As Boolean = False

    ''' <summary>
    ''' The byte array is a shared, mutable field. Code that writes into it changes the template for
    ''' every later caller, so a caller that fills in fields should work on a copy, for example one
    ''' made with Clone.
    ''' </summary>
    Public SendCommandTemplate() As Byte = {18, 255, 255, 255, 255, 6, 17, 71, 87, 58, 48, 49, 65, 65, 48, 48, 48, 48}

    ''' <summary>
    ''' Starts at 0 until other code assigns a port number.
    ''' </summary>
    Public portnum As Integer = 0

    ''' <summary>
    ''' The model lists start empty. Code that looks up a model must handle the case where nothing
    ''' has been added yet.
    ''' </summary>
    Public LumModels As New List(Of LuminaireModel)
    Public ExtenderModels As New List(Of ExtenderModel)
    Public WirelessIOModels As New List(Of WirelessIOModel)
    Public RssiTesterModels As New List(Of RssiTesterModel)
    Public GatewayModels As New List(Of GatewayModel)
    Public LastSavedScreens As New List(Of SchemeScreen)

    ''' <summary>
    ''' Returns a code for the first screen, in Screen.AllScreens order, whose working area holds at
    ''' least one of the form's top-right and bottom-left corners. It returns 1 when that screen
    ''' holds both corners, 2 when it holds only the top-right one and 3 when it holds only the
    ''' bottom-left one. A screen that holds neither corner sets 0 and the loop moves on, so a form
    ''' outside every working area yields 0. Form.Right and Form.Bottom are one pixel past the form,
    ''' and Rectangle.Contains excludes the right and bottom edges. A form at Left 0 with Width 1920
    ''' on a working area 1920 wide therefore has Right 1920, which is outside, and that screen
    ''' yields 3, not 1.
    ''' </summary>
    Public Function GetFormScreenPosition(ByVal theForm As Form) As Byte
        Dim allScreens() As Screen
        allScreens = Screen.AllScreens
        Dim WorkingScreen As Byte
        Try
            For Each tmp As Screen In allScreens
                ' The corner points do not depend on the screen being tested, so they have the
                ' same values on every pass through the loop.
                Dim formTopRightCorner As New Point(theForm.Right, theForm.Top)
                Dim formBottomLeftCorner As New Point(theForm.Left, theForm.Bottom)
                If tmp.WorkingArea.Contains(formTopRightCorner) = False And tmp.WorkingArea.Contains(formBottomLeftCorner) = True Then 'we know it's on this monitor
                    WorkingScreen = 3
                    Exit For
                ElseIf tmp.WorkingArea.Contains(formBottomLeftCorner) = False And tmp.WorkingArea.Contains(formTopRightCorner) = True Then
                    WorkingScreen = 2
                    Exit For
                ElseIf tmp.WorkingArea.Contains(formTopRightCorner) = False And tmp.WorkingArea.Contains(formBottomLeftCorner) = False Then
                    WorkingScreen = 0
                    Continue For
                ElseIf tmp.WorkingArea.Contains(formTopRightCorner) = True And tmp.WorkingArea.Contains(formBottomLeftCorner) = True Then
                    WorkingScreen = 1
                    Exit For
                End If
            Next
        Catch ex As Exception
            ' On an exception the user sees a critical message box, and the function still returns
            ' whatever code was set before the failure, which is 0 if no screen had been
            ' classified yet.
            MsgBox(ex.Message & Support.AppStrings.oI() & ex.StackTrace, MsgBoxStyle.Critical)
        End Try
        Return WorkingScreen
    End Function

    ''' <summary>
    ''' Checks the five recent-file settings in order and returns the first slot, 1 to 5, whose
    ''' stored path equals fileName. If it finds no match it returns 0. Because of Option Compare
    ''' Text the match ignores case, so "C:\Plans\A.xml" finds "c:\plans\a.XML" in RecentFile3 and
    ''' returns 3. If the same path sits in two slots, the lower slot number wins.
    ''' </summary>
    Public Function GetRecentFileIndex(ByVal fileName As String) As Short
        Try
            If SettingsModule.Settings.RecentFile1 = fileName Then Return 1
            If SettingsModule.Settings.RecentFile2 = fileName Then Return 2
            If SettingsModule.Settings.RecentFile3 = fileName Then Return 3
            If SettingsModule.Settings.RecentFile4 = fileName Then Return 4
            If SettingsModule.Settings.RecentFile5 = fileName Then Return 5
            Return 0
        Catch ex As Exception
            ' After the toast and the error-log entry, control reaches End Function without a
            ' Return, so the caller receives the default Short value 0, the same as for no match.
            FrmMain.ShowToast(ex.Message)
            LogWriter1.WriteToErrorsLog(Support.AppStrings.JN(), ex.Message & Support.AppStrings.ErrorLogSeparator() & ex.StackTrace)
        End Try
    End Function

    Public Function CreateDefaultObject() As Object
    End Function

End Module
End Namespace
