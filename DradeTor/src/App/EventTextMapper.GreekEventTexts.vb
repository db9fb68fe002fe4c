' Translates an event-description code into the Greek text shown for it by looking the code up
' among the properties of GreekResources. The module holds no state here, and there is no required
' call order: one Select Case picks the entry for the code. A code with no Case of its own still
' produces text, its enum name or number. Some codes share one Greek entry, so the text cannot
' always be turned back into a unique code.
Imports NamedPipeWrapper
Imports System.Data.OleDb
Imports Microsoft.VisualBasic.FileIO
Imports FTD2XX_NET
Imports Newtonsoft.Json.Linq
Imports DradeTor


Namespace App
Partial Module EventTextMapper

    ''' <summary>
    ''' Returns the Greek display text for ev. Being Private, it can only be called from inside
    ''' EventTextMapper. ev is an enum, which is a value type, so it cannot be Nothing. Any integer
    ''' cast to the enum reaches this method, including one that matches no defined member, and that
    ''' case is handled by the final Case Else.
    ''' </summary>
    Private Function GetEventDescriptionGreek(ev As GenDef.eventDescription) As String


        ' Select Case compares the underlying enum values and runs the first Case that matches. If
        ' two member names shared a number, the Case listed earlier would decide the text for both
        ' of them.
        Select Case ev

            ' Faults come first in this list. The order matters only through the first-match rule,
            ' so a new Case can go anywhere as long as its value does not already appear above it.
            Case GenDef.eventDescription.NO_FAULT
                Return GreekResources.evNoFault
            Case GenDef.eventDescription.SHORT_CIRCUIT_FAULT
                Return GreekResources.evShortCircuit
            Case GenDef.eventDescription.OPEN_CIRCUIT_FAULT
                Return GreekResources.evOpenCircuit
            Case GenDef.eventDescription.OVERCHARGE_FAULT
                Return GreekResources.evOvercharge
            Case GenDef.eventDescription.UNDERCHARGE_FAULT
                Return GreekResources.evUndercharge
            ' Fault codes map one-to-one onto resource entries, and each resource entry is named
            ' after its code in a shortened form. To add a code, add both the resource entry and a
            ' Case here, or the raw enum name will show through Case Else.
            Case GenDef.eventDescription.DISCONNECTED_BATTERY_FAULT
                Return GreekResources.evDiscBattery
            Case GenDef.eventDescription.DISCONNECTED_SCI_FAULT
                Return GreekResources.evDiscSci
            Case GenDef.eventDescription.ILLEGAL_SCI_FAULT
                Return GreekResources.evIllegalSci
            Case GenDef.eventDescription.NO_AC_FAULT
                Return GreekResources.evNoAcFault
            Case GenDef.eventDescription.REMOVED_SENSOR_FAULT
                Return GreekResources.evRemovedSensor
            ' The code is EEPROM_FAULT, but its resource property is spelled evEpprom. Look for
            ' that exact spelling when changing the text.
            Case GenDef.eventDescription.EEPROM_FAULT
                Return GreekResources.evEpprom
            Case GenDef.eventDescription.VCC_FAULT
                Return GreekResources.evVcc
            Case GenDef.eventDescription.RAM_FAULT
                Return GreekResources.evRam
            Case GenDef.eventDescription.RESET_FAULT
                Return GreekResources.evResetFault
            Case GenDef.eventDescription.KEYBOARD_FAULT
                Return GreekResources.evKeyboard
            Case GenDef.eventDescription.LOOP_VCC_FAULT
                Return GreekResources.evLoopVcc
            Case GenDef.eventDescription.EARTH_FAULT
                Return GreekResources.evEarth
            Case GenDef.eventDescription.WRONG_DATA
                Return GreekResources.evWrongData
            ' NOT_CONNECTED_UNIT_FAULT reads the same entry as NOT_CONNECTED_FAULT further down.
            ' Both events therefore show identical Greek text, and editing evNotConnected changes
            ' both.
            Case GenDef.eventDescription.NOT_CONNECTED_UNIT_FAULT
                Return GreekResources.evNotConnected
            ' From here the list moves from faults to operational events such as start, reset and
            ' record deletion. Each still returns a single resource property.
            Case GenDef.eventDescription.START
                Return GreekResources.evStart
            Case GenDef.eventDescription.RESET
                Return GreekResources.evReset
            Case GenDef.eventDescription.DELETE_RECORD
                Return GreekResources.evDeleteRecord
            Case GenDef.eventDescription.BATTERY_BAT_RESISTANCE
                Return GreekResources.evBatteryBatResist
            Case GenDef.eventDescription.AUX_RELAY
                Return GreekResources.evAuxRelay
            Case GenDef.eventDescription.DISCONNECTED_FAULT
                Return GreekResources.evDisconnected
            Case GenDef.eventDescription.NOT_CONNECTED_FAULT
                Return GreekResources.evNotConnected
            ' NOT_REGISTERED_FAULT and the later NOT_REGISTERED both return evNotRegistered. A
            ' user cannot tell the two apart from the Greek text alone.
            Case GenDef.eventDescription.NOT_REGISTERED_FAULT
                Return GreekResources.evNotRegistered
            Case GenDef.eventDescription.CONFLICT_DATA_FAULT
                Return GreekResources.evConflictData
            Case GenDef.eventDescription.WRONG_POINT_TYPE_FAULT
                Return GreekResources.evWrongPointType
            Case GenDef.eventDescription.DO_NOT_RESPOND_FAULT
                Return GreekResources.evDoNotRespond
            Case GenDef.eventDescription.NO_CORESPONDING_ZONES_FAULT
                Return GreekResources.evNoCorrespZones
            Case GenDef.eventDescription.NO_COMMINICATION_WITH_MASTER
                Return GreekResources.evNoCommunWithMaster
            ' Fire-alarm and telephone-line events share the same lookup pattern as the faults.
            ' There is no severity handling here; this method only produces text.
            Case GenDef.eventDescription.FIRE_ALARM
                Return GreekResources.evFire
            Case GenDef.eventDescription.TELEPHONE_LINE
                Return GreekResources.evTelephoneLine
            Case GenDef.eventDescription.ACTIVE
                Return GreekResources.evActive
            Case GenDef.eventDescription.INACTIVE
                Return GreekResources.evInactive
            Case GenDef.eventDescription.RESET_CODES
                Return GreekResources.evResetCodes
            Case GenDef.eventDescription.TIME_DATE_WAS_NOT_SET
                Return GreekResources.evTimeDateNotSet
            Case GenDef.eventDescription.ANNUAL_SERVICE
                Return GreekResources.evAnnualService
            Case GenDef.eventDescription.SYSTEM_CUT_OFF
                Return GreekResources.evSystemCutOff
            Case GenDef.eventDescription.RAM_OK
                Return GreekResources.evRamOk
            Case GenDef.eventDescription.RTC_WAS_SET
                Return GreekResources.evRtcWasSet
            Case GenDef.eventDescription.ANNUAL_SERVICE_DONE
                Return GreekResources.evAnnualServDone
            Case GenDef.eventDescription.RESET_BY_USER
                Return GreekResources.evResetByUser
            ' LAMP_FAULT_ and BATTERY_CAPACITY_ are matched by their exact member names, trailing
            ' underscore included. Renaming either member means updating these Case lines.
            Case GenDef.eventDescription.LAMP_FAULT_
                Return GreekResources.evLampFault
            Case GenDef.eventDescription.BATTERY_CAPACITY_
                Return GreekResources.evBatCapacity
            Case GenDef.eventDescription.BATTERY
                Return GreekResources.evBattery
            Case GenDef.eventDescription.CHARGER
                Return GreekResources.evCharger
            Case GenDef.eventDescription.LUMINARY_COMMUNICATION_WITH_ADAPTOR
                Return GreekResources.evLuminComWithAdaptor
            Case GenDef.eventDescription.NO_CONNECTION_WITH_SCREEN
                Return GreekResources.evNoConnWithScreen
            Case GenDef.eventDescription.HI_LOOP_VOLTAGE
                Return GreekResources.evHighLoopVoltage
            Case GenDef.eventDescription.INHIBIT_MODE
                Return GreekResources.evInhibit
            Case GenDef.eventDescription.INHIBIT_MODE_DISABLE
                Return GreekResources.evInhibitModeDis
            Case GenDef.eventDescription.EMERGENCY
                Return GreekResources.evEmergency
            Case GenDef.eventDescription.CHARGING
                Return GreekResources.evCharging
            Case GenDef.eventDescription.OFF_COMMAND_ENABLE
                Return GreekResources.evOffCmdEnable
            Case GenDef.eventDescription.OFF_COMMAND_DISABLE
                Return GreekResources.evOffCmdDisable
            ' The test-mode events (function and capacity test) each have their own entry. Their
            ' results are reported through the separate RESULT_OK and RESULT_FAULT codes below.
            Case GenDef.eventDescription.FUNCTION_TEST
                Return GreekResources.evFunctionTest
            Case GenDef.eventDescription.CAPACITY_TEST
                Return GreekResources.evCapacityTest
            Case GenDef.eventDescription.DISABLE
                Return GreekResources.evDisabled
            Case GenDef.eventDescription.WRONG_LUMINARY
                Return GreekResources.evWrongLumin
            Case GenDef.eventDescription.CORRECT_LUMINARY
                Return GreekResources.evCorrectLumin
            Case GenDef.eventDescription.GOOD_DATA
                Return GreekResources.evGoodData
            Case GenDef.eventDescription.SYSTEM_STARTED
                Return GreekResources.evSystemStarted
            ' Administrative and housekeeping events follow. Each one maps to its own property,
            ' apart from the shared evNotRegistered noted earlier.
            Case GenDef.eventDescription.NOT_REGISTERED
                Return GreekResources.evNotRegistered
            Case GenDef.eventDescription.AT_LEAST_1_IN_EMERGENCY
                Return GreekResources.evAtLeastOneInEmergency
            Case GenDef.eventDescription.ADMIN_LOGGED_IN
                Return GreekResources.evAdminLoggedIn
            Case GenDef.eventDescription.ADMIN_LOGGED_OUT
                Return GreekResources.evAdminLoggedOut
            Case GenDef.eventDescription.EVENTS_CLEARED
                Return GreekResources.evEventsCleared
            Case GenDef.eventDescription.LUMINAIRES_STATUS_RESET
                Return GreekResources.evLumStatusReset
            ' NEW_FILE_STARTED reads a property named evNewFileCreated, so the member name and the
            ' resource name differ.
            Case GenDef.eventDescription.NEW_FILE_STARTED
                Return GreekResources.evNewFileCreated
            Case GenDef.eventDescription.BROADCASTED_CMD
                Return GreekResources.evBroadcastedCmd
            Case GenDef.eventDescription.LUMINAIRES_RESET
                Return GreekResources.evLumsReset
            Case GenDef.eventDescription.LOW_RSSI
                Return GreekResources.evLowRssi
            Case GenDef.eventDescription.HIGH_EVENTS_PERCENTAGE
                Return GreekResources.evHighEventsPercentage
            Case GenDef.eventDescription.COMMUNICATION_TIMEOUT
                Return GreekResources.evCommTimeout
            Case GenDef.eventDescription.LAMP_TEST_RESULT_OK
                Return GreekResources.evLampTestResOk
            Case GenDef.eventDescription.LAMP_TEST_RESULT_FAULT
                Return GreekResources.evLampTestResFault
            Case GenDef.eventDescription.STOP_TEST_RESULT_OK
                Return GreekResources.evStopTestResOk
            Case GenDef.eventDescription.STOP_TEST_RESULT_FAULT
                Return GreekResources.evStopTestResFault
            ' Every broadcast command has its own Case, so the log shows which command was
            ' broadcast rather than a generic label. The generic BROADCASTED_CMD above covers the
            ' remaining broadcast events.
            Case GenDef.eventDescription.BROADCASTED_CMD_REQUEST_STATUS
                Return GreekResources.evBroadcastedReqStatus
            Case GenDef.eventDescription.BROADCASTED_CMD_START_LAMP_TEST
                Return GreekResources.evBroadcastedStartLampTest
            Case GenDef.eventDescription.BROADCASTED_CMD_START_BATTERY_TEST
                Return GreekResources.evBroadcastedStartBatteryTest
            Case GenDef.eventDescription.BROADCASTED_CMD_STOP_TEST
                Return GreekResources.evBroadcastedStopTest
            Case GenDef.eventDescription.BROADCASTED_CMD_RESET_FAULTS
                Return GreekResources.evBroadcastedResetFaults
            Case GenDef.eventDescription.BROADCASTED_CMD_RESET_SOFTWARE
                Return GreekResources.evBroadcastedResetSoftware
            ' Dimming levels run from 0 to 100 in steps of 20, with one member and one resource
            ' entry per level. A new level, for example 50, would need both. Without them, an
            ' event with that code would show its enum name through Case Else.
            Case GenDef.eventDescription.BROADCASTED_CMD_DIMMING_LEVEL_0
                Return GreekResources.evBroadcastedDimmLevel0
            Case GenDef.eventDescription.BROADCASTED_CMD_DIMMING_LEVEL_20
                Return GreekResources.evBroadcastedDimmLevel20
            Case GenDef.eventDescription.BROADCASTED_CMD_DIMMING_LEVEL_40
                Return GreekResources.evBroadcastedDimmLevel40
            Case GenDef.eventDescription.BROADCASTED_CMD_DIMMING_LEVEL_60
                Return GreekResources.evBroadcastedDimmLevel60
            Case GenDef.eventDescription.BROADCASTED_CMD_DIMMING_LEVEL_80
                Return GreekResources.evBroadcastedDimmLevel80
            Case GenDef.eventDescription.BROADCASTED_CMD_DIMMING_LEVEL_100
                Return GreekResources.evBroadcastedDimmLevel100
            ' The resource property for this code has an extra word in its name compared with the
            ' enum member, so search for evBroadcastedDaliStartIdentification when changing its
            ' text.
            Case GenDef.eventDescription.BROADCASTED_CMD_START_IDENTIFICATION
                Return GreekResources.evBroadcastedDaliStartIdentification
            Case GenDef.eventDescription.BROADCASTED_CMD_CLOSE_LAMP
                Return GreekResources.evBroadcastedCloseLamp
            Case GenDef.eventDescription.BROADCASTED_CMD_INIHIBIT_LUMINARY
                Return GreekResources.evBroadcastedInhibitLuminaire
            ' batteryCutOff, lampTestRunning and batteryTestRunning are resource names without the
            ' ev prefix used by the other entries. A search for ev-prefixed names will not find
            ' them.
            Case GenDef.eventDescription.BATTERY_CUT_OFF
                Return GreekResources.batteryCutOff
            Case GenDef.eventDescription.BATTERY_TEST_RESULT_OK
                Return GreekResources.evBatteryTestResultOk
            Case GenDef.eventDescription.BATTERY_TEST_RESULT_FAULT
                Return GreekResources.evBatteryTestResultFault
            Case GenDef.eventDescription.LAMP_TEST_RUNNING
                Return GreekResources.lampTestRunning
            Case GenDef.eventDescription.BATTERY_TEST_RUNNING
                Return GreekResources.batteryTestRunning
            Case GenDef.eventDescription.AT_LEAST_1_IN_TEST
                Return GreekResources.evAtLeastOneInTest
            ' The SENT_ events (device reset, channel busy, acknowledgement) describe messages the
            ' system has sent. Each maps to its own entry.
            Case GenDef.eventDescription.SENT_DEVICE_RESET
                Return GreekResources.evSentDeviceReset
            Case GenDef.eventDescription.SENT_CHANNEL_IS_BUSY
                Return GreekResources.evSentChannelIsBusy
            Case GenDef.eventDescription.SENT_ACK
                Return GreekResources.evSentACK
            Case GenDef.eventDescription.SYSTEM_STOPPED
                Return GreekResources.evSystemStopped
            ' This code's resource entry uses a shorter name, evLampTestPostponed. The member name
            ' itself is matched exactly as declared.
            Case GenDef.eventDescription.LAMP_TEST_POSTPONED_DUE_TO_BATTERY_TEST_RUNNING
                Return GreekResources.evLampTestPostponed
            ' The forced-emergency result codes and the broadcast command that starts a forced
            ' emergency close the explicit list. The member names are used exactly as declared in
            ' the enum.
            Case GenDef.eventDescription.FORCED_EMERGENY_RESULT_OK
                Return GreekResources.evForcedEmergencyResOK
            Case GenDef.eventDescription.FORCED_EMERGENCY_RESULT_FAULT
                Return GreekResources.evForcedEmergencyResFault
            Case GenDef.eventDescription.BROADCASTED_CMD_FORCED_EMERGENCY
                Return GreekResources.evBroadcastedForcedEmergency
            ' Any code without a Case above comes back as Enum.ToString. For a defined member this
            ' is its identifier in English capitals, so an unlisted member named X gives "X". For
            ' a number that no member defines, for example 250 if 250 is unused, the result is
            ' "250". This path never throws, so the caller still receives readable text.
            Case Else
                Return ev.ToString
        End Select

    End Function


End Module
End Namespace
