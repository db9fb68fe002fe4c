' Turns an event-description code into the Norwegian text shown for it. The single private
' function switches on the event-description enumeration and returns the matching member of
' NorwegianStrings. For any value the table does not list, it falls back to the enum's own text
' form. Each branch only reads a string member and stores it, so the function keeps no state,
' needs no call order and gives the same answer for the same input every time.
Namespace App
Partial Module EventTextMapper
    ''' <summary>
    ''' Looks up the Norwegian label for one event code by a direct Select Case table, with no
    ''' lookup collection, so adding an event means adding a Case here. Being Private, it is
    ''' reachable only from inside EventTextMapper. The caller gets whatever the chosen
    ''' NorwegianStrings member holds, unchanged.
    ''' </summary>
    Private Function GetEventDescriptionNorwegian(ByVal description As DradeTor.GenDef.eventDescription) As String
        ' Every branch of the Select below, Case Else included, assigns this variable, so it is
        ' always set before the single Return at the end.
        Dim result As String
        ' Select Case compares the enum by value and takes the first Case that matches. If two
        ' enumeration members ever shared one underlying number, only the earlier Case in this
        ' list would be reached.
        Select Case description
            ' Even the "no fault" state has its own label, so a healthy status is shown in
            ' Norwegian rather than falling through to the raw enum name.
            Case DradeTor.GenDef.eventDescription.NO_FAULT
                result = NorwegianStrings.evNoFault
            Case DradeTor.GenDef.eventDescription.SHORT_CIRCUIT_FAULT
                result = NorwegianStrings.evShortCircuit
            Case DradeTor.GenDef.eventDescription.OPEN_CIRCUIT_FAULT
                result = NorwegianStrings.evOpenCircuit
            Case DradeTor.GenDef.eventDescription.OVERCHARGE_FAULT
                result = NorwegianStrings.evOvercharge
            Case DradeTor.GenDef.eventDescription.UNDERCHARGE_FAULT
                result = NorwegianStrings.evUndercharge
            Case DradeTor.GenDef.eventDescription.DISCONNECTED_BATTERY_FAULT
                result = NorwegianStrings.evDiscBattery
            Case DradeTor.GenDef.eventDescription.DISCONNECTED_SCI_FAULT
                result = NorwegianStrings.evDiscSci
            Case DradeTor.GenDef.eventDescription.ILLEGAL_SCI_FAULT
                result = NorwegianStrings.evIllegalSci
            Case DradeTor.GenDef.eventDescription.NO_AC_FAULT
                result = NorwegianStrings.evNoAcFault
            Case DradeTor.GenDef.eventDescription.REMOVED_SENSOR_FAULT
                result = NorwegianStrings.evRemovedSensor
            Case DradeTor.GenDef.eventDescription.EEPROM_FAULT
                result = NorwegianStrings.evEpprom
            Case DradeTor.GenDef.eventDescription.VCC_FAULT
                result = NorwegianStrings.evVcc
            Case DradeTor.GenDef.eventDescription.RAM_FAULT
                result = NorwegianStrings.evRam
            Case DradeTor.GenDef.eventDescription.RESET_FAULT
                result = NorwegianStrings.evResetFault
            Case DradeTor.GenDef.eventDescription.KEYBOARD_FAULT
                result = NorwegianStrings.evKeyboard
            Case DradeTor.GenDef.eventDescription.LOOP_VCC_FAULT
                result = NorwegianStrings.evLoopVcc
            Case DradeTor.GenDef.eventDescription.EARTH_FAULT
                result = NorwegianStrings.evEarth
            Case DradeTor.GenDef.eventDescription.WRONG_DATA
                result = NorwegianStrings.evWrongData
            ' This code and NOT_CONNECTED_FAULT further down both map to evNotConnected, so the
            ' displayed text alone cannot tell the two apart. Anything that must separate them has
            ' to keep the enum value.
            Case DradeTor.GenDef.eventDescription.NOT_CONNECTED_UNIT_FAULT
                result = NorwegianStrings.evNotConnected
            Case DradeTor.GenDef.eventDescription.START
                result = NorwegianStrings.evStart
            Case DradeTor.GenDef.eventDescription.RESET
                result = NorwegianStrings.evReset
            Case DradeTor.GenDef.eventDescription.DELETE_RECORD
                result = NorwegianStrings.evDeleteRecord
            Case DradeTor.GenDef.eventDescription.BATTERY_BAT_RESISTANCE
                result = NorwegianStrings.evBatteryBatResist
            Case DradeTor.GenDef.eventDescription.AUX_RELAY
                result = NorwegianStrings.evAuxRelay
            Case DradeTor.GenDef.eventDescription.DISCONNECTED_FAULT
                result = NorwegianStrings.evDisconnected
            ' Shares evNotConnected with NOT_CONNECTED_UNIT_FAULT above. Changing that string
            ' changes the text for both events.
            Case DradeTor.GenDef.eventDescription.NOT_CONNECTED_FAULT
                result = NorwegianStrings.evNotConnected
            ' NOT_REGISTERED_FAULT here and NOT_REGISTERED later both return evNotRegistered, so a
            ' fault and a non-fault registration event read the same in Norwegian.
            Case DradeTor.GenDef.eventDescription.NOT_REGISTERED_FAULT
                result = NorwegianStrings.evNotRegistered
            Case DradeTor.GenDef.eventDescription.CONFLICT_DATA_FAULT
                result = NorwegianStrings.evConflictData
            Case DradeTor.GenDef.eventDescription.WRONG_POINT_TYPE_FAULT
                result = NorwegianStrings.evWrongPointType
            Case DradeTor.GenDef.eventDescription.DO_NOT_RESPOND_FAULT
                result = NorwegianStrings.evDoNotRespond
            Case DradeTor.GenDef.eventDescription.NO_CORESPONDING_ZONES_FAULT
                result = NorwegianStrings.evNoCorrespZones
            ' The enum member names in these Case lines must be spelled exactly as the enumeration
            ' declares them, for example NO_COMMINICATION_WITH_MASTER and
            ' NO_CORESPONDING_ZONES_FAULT. Renaming a member in the enumeration without changing
            ' it here stops the code from compiling.
            Case DradeTor.GenDef.eventDescription.NO_COMMINICATION_WITH_MASTER
                result = NorwegianStrings.evNoCommunWithMaster
            Case DradeTor.GenDef.eventDescription.FIRE_ALARM
                result = NorwegianStrings.evFire
            Case DradeTor.GenDef.eventDescription.TELEPHONE_LINE
                result = NorwegianStrings.evTelephoneLine
            Case DradeTor.GenDef.eventDescription.ACTIVE
                result = NorwegianStrings.evActive
            Case DradeTor.GenDef.eventDescription.INACTIVE
                result = NorwegianStrings.evInactive
            Case DradeTor.GenDef.eventDescription.RESET_CODES
                result = NorwegianStrings.evResetCodes
            Case DradeTor.GenDef.eventDescription.TIME_DATE_WAS_NOT_SET
                result = NorwegianStrings.evTimeDateNotSet
            Case DradeTor.GenDef.eventDescription.ANNUAL_SERVICE
                result = NorwegianStrings.evAnnualService
            Case DradeTor.GenDef.eventDescription.SYSTEM_CUT_OFF
                result = NorwegianStrings.evSystemCutOff
            Case DradeTor.GenDef.eventDescription.RAM_OK
                result = NorwegianStrings.evRamOk
            Case DradeTor.GenDef.eventDescription.RTC_WAS_SET
                result = NorwegianStrings.evRtcWasSet
            Case DradeTor.GenDef.eventDescription.ANNUAL_SERVICE_DONE
                result = NorwegianStrings.evAnnualServDone
            Case DradeTor.GenDef.eventDescription.RESET_BY_USER
                result = NorwegianStrings.evResetByUser
            ' LAMP_FAULT_ and BATTERY_CAPACITY_ carry a trailing underscore in the enumeration and
            ' are matched with it. The labels they map to, evLampFault and evBatCapacity, do not
            ' have one.
            Case DradeTor.GenDef.eventDescription.LAMP_FAULT_
                result = NorwegianStrings.evLampFault
            Case DradeTor.GenDef.eventDescription.BATTERY_CAPACITY_
                result = NorwegianStrings.evBatCapacity
            Case DradeTor.GenDef.eventDescription.BATTERY
                result = NorwegianStrings.evBattery
            Case DradeTor.GenDef.eventDescription.CHARGER
                result = NorwegianStrings.evCharger
            Case DradeTor.GenDef.eventDescription.LUMINARY_COMMUNICATION_WITH_ADAPTOR
                result = NorwegianStrings.evLuminComWithAdaptor
            Case DradeTor.GenDef.eventDescription.NO_CONNECTION_WITH_SCREEN
                result = NorwegianStrings.evNoConnWithScreen
            Case DradeTor.GenDef.eventDescription.HI_LOOP_VOLTAGE
                result = NorwegianStrings.evHighLoopVoltage
            Case DradeTor.GenDef.eventDescription.INHIBIT_MODE
                result = NorwegianStrings.evInhibit
            Case DradeTor.GenDef.eventDescription.INHIBIT_MODE_DISABLE
                result = NorwegianStrings.evInhibitModeDis
            Case DradeTor.GenDef.eventDescription.EMERGENCY
                result = NorwegianStrings.evEmergency
            Case DradeTor.GenDef.eventDescription.CHARGING
                result = NorwegianStrings.evCharging
            Case DradeTor.GenDef.eventDescription.OFF_COMMAND_ENABLE
                result = NorwegianStrings.evOffCmdEnable
            Case DradeTor.GenDef.eventDescription.OFF_COMMAND_DISABLE
                result = NorwegianStrings.evOffCmdDisable
            Case DradeTor.GenDef.eventDescription.FUNCTION_TEST
                result = NorwegianStrings.evFunctionTest
            Case DradeTor.GenDef.eventDescription.CAPACITY_TEST
                result = NorwegianStrings.evCapacityTest
            Case DradeTor.GenDef.eventDescription.DISABLE
                result = NorwegianStrings.evDisabled
            Case DradeTor.GenDef.eventDescription.WRONG_LUMINARY
                result = NorwegianStrings.evWrongLumin
            Case DradeTor.GenDef.eventDescription.CORRECT_LUMINARY
                result = NorwegianStrings.evCorrectLumin
            Case DradeTor.GenDef.eventDescription.GOOD_DATA
                result = NorwegianStrings.evGoodData
            Case DradeTor.GenDef.eventDescription.SYSTEM_STARTED
                result = NorwegianStrings.evSystemStarted
            ' A second code that resolves to evNotRegistered; see NOT_REGISTERED_FAULT above.
            Case DradeTor.GenDef.eventDescription.NOT_REGISTERED
                result = NorwegianStrings.evNotRegistered
            Case DradeTor.GenDef.eventDescription.AT_LEAST_1_IN_EMERGENCY
                result = NorwegianStrings.evAtLeastOneInEmergency
            Case DradeTor.GenDef.eventDescription.ADMIN_LOGGED_IN
                result = NorwegianStrings.evAdminLoggedIn
            Case DradeTor.GenDef.eventDescription.ADMIN_LOGGED_OUT
                result = NorwegianStrings.evAdminLoggedOut
            Case DradeTor.GenDef.eventDescription.EVENTS_CLEARED
                result = NorwegianStrings.evEventsCleared
            Case DradeTor.GenDef.eventDescription.LUMINAIRES_STATUS_RESET
                result = NorwegianStrings.evLumStatusReset
            ' The match here goes by this table, not by name. The event called NEW_FILE_STARTED
            ' deliberately returns the string member named evNewFileCreated.
            Case DradeTor.GenDef.eventDescription.NEW_FILE_STARTED
                result = NorwegianStrings.evNewFileCreated
            ' This generic broadcast-command event has one label of its own. The specific
            ' broadcast commands that follow each get a separate string, so the kind of command
            ' survives into the displayed text.
            Case DradeTor.GenDef.eventDescription.BROADCASTED_CMD
                result = NorwegianStrings.evBroadcastedCmd
            Case DradeTor.GenDef.eventDescription.LUMINAIRES_RESET
                result = NorwegianStrings.evLumsReset
            Case DradeTor.GenDef.eventDescription.LOW_RSSI
                result = NorwegianStrings.evLowRssi
            Case DradeTor.GenDef.eventDescription.HIGH_EVENTS_PERCENTAGE
                result = NorwegianStrings.evHighEventsPercentage
            Case DradeTor.GenDef.eventDescription.COMMUNICATION_TIMEOUT
                result = NorwegianStrings.evCommTimeout
            Case DradeTor.GenDef.eventDescription.LAMP_TEST_RESULT_OK
                result = NorwegianStrings.evLampTestResOk
            Case DradeTor.GenDef.eventDescription.LAMP_TEST_RESULT_FAULT
                result = NorwegianStrings.evLampTestResFault
            Case DradeTor.GenDef.eventDescription.STOP_TEST_RESULT_OK
                result = NorwegianStrings.evStopTestResOk
            Case DradeTor.GenDef.eventDescription.STOP_TEST_RESULT_FAULT
                result = NorwegianStrings.evStopTestResFault
            Case DradeTor.GenDef.eventDescription.BROADCASTED_CMD_REQUEST_STATUS
                result = NorwegianStrings.evBroadcastedReqStatus
            Case DradeTor.GenDef.eventDescription.BROADCASTED_CMD_START_LAMP_TEST
                result = NorwegianStrings.evBroadcastedStartLampTest
            Case DradeTor.GenDef.eventDescription.BROADCASTED_CMD_START_BATTERY_TEST
                result = NorwegianStrings.evBroadcastedStartBatteryTest
            Case DradeTor.GenDef.eventDescription.BROADCASTED_CMD_STOP_TEST
                result = NorwegianStrings.evBroadcastedStopTest
            Case DradeTor.GenDef.eventDescription.BROADCASTED_CMD_RESET_FAULTS
                result = NorwegianStrings.evBroadcastedResetFaults
            Case DradeTor.GenDef.eventDescription.BROADCASTED_CMD_RESET_SOFTWARE
                result = NorwegianStrings.evBroadcastedResetSoftware
            ' Each fixed dimming step (0, 20, 40, 60, 80 and 100) is its own enum member with its
            ' own label. A level between these steps has no member, so it cannot arrive here as a
            ' dimming event.
            Case DradeTor.GenDef.eventDescription.BROADCASTED_CMD_DIMMING_LEVEL_0
                result = NorwegianStrings.evBroadcastedDimmLevel0
            Case DradeTor.GenDef.eventDescription.BROADCASTED_CMD_DIMMING_LEVEL_20
                result = NorwegianStrings.evBroadcastedDimmLevel20
            Case DradeTor.GenDef.eventDescription.BROADCASTED_CMD_DIMMING_LEVEL_40
                result = NorwegianStrings.evBroadcastedDimmLevel40
            Case DradeTor.GenDef.eventDescription.BROADCASTED_CMD_DIMMING_LEVEL_60
                result = NorwegianStrings.evBroadcastedDimmLevel60
            Case DradeTor.GenDef.eventDescription.BROADCASTED_CMD_DIMMING_LEVEL_80
                result = NorwegianStrings.evBroadcastedDimmLevel80
            Case DradeTor.GenDef.eventDescription.BROADCASTED_CMD_DIMMING_LEVEL_100
                result = NorwegianStrings.evBroadcastedDimmLevel100
            Case DradeTor.GenDef.eventDescription.BROADCASTED_CMD_START_IDENTIFICATION
                result = NorwegianStrings.evBroadcastedDaliStartIdentification
            Case DradeTor.GenDef.eventDescription.BROADCASTED_CMD_CLOSE_LAMP
                result = NorwegianStrings.evBroadcastedCloseLamp
            Case DradeTor.GenDef.eventDescription.BROADCASTED_CMD_INIHIBIT_LUMINARY
                result = NorwegianStrings.evBroadcastedInhibitLuminaire
            ' Three of the labels used from here on, batteryCutOff, lampTestRunning and
            ' batteryTestRunning, lack the ev prefix the other NorwegianStrings members use. They
            ' are referenced exactly by those names.
            Case DradeTor.GenDef.eventDescription.BATTERY_CUT_OFF
                result = NorwegianStrings.batteryCutOff
            ' Test outcomes come as separate OK and fault codes, for battery, lamp, stop and
            ' forced-emergency tests. The label shows the result without the caller having to pair
            ' a test code with a status flag.
            Case DradeTor.GenDef.eventDescription.BATTERY_TEST_RESULT_OK
                result = NorwegianStrings.evBatteryTestResultOk
            Case DradeTor.GenDef.eventDescription.BATTERY_TEST_RESULT_FAULT
                result = NorwegianStrings.evBatteryTestResultFault
            Case DradeTor.GenDef.eventDescription.LAMP_TEST_RUNNING
                result = NorwegianStrings.lampTestRunning
            Case DradeTor.GenDef.eventDescription.BATTERY_TEST_RUNNING
                result = NorwegianStrings.batteryTestRunning
            Case DradeTor.GenDef.eventDescription.AT_LEAST_1_IN_TEST
                result = NorwegianStrings.evAtLeastOneInTest
            ' The SENT_ codes map device-reset, channel-busy and acknowledgement events to their
            ' own labels, just as the fault and test codes above do.
            Case DradeTor.GenDef.eventDescription.SENT_DEVICE_RESET
                result = NorwegianStrings.evSentDeviceReset
            Case DradeTor.GenDef.eventDescription.SENT_CHANNEL_IS_BUSY
                result = NorwegianStrings.evSentChannelIsBusy
            Case DradeTor.GenDef.eventDescription.SENT_ACK
                result = NorwegianStrings.evSentACK
            Case DradeTor.GenDef.eventDescription.SYSTEM_STOPPED
                result = NorwegianStrings.evSystemStopped
            ' Only this long enum member carries the postponement meaning. Its short label,
            ' evLampTestPostponed, is what the user sees.
            Case DradeTor.GenDef.eventDescription.LAMP_TEST_POSTPONED_DUE_TO_BATTERY_TEST_RUNNING
                result = NorwegianStrings.evLampTestPostponed
            ' The OK case is matched through the member spelled FORCED_EMERGENY_RESULT_OK, while
            ' its fault partner below uses FORCED_EMERGENCY. Each Case must keep the spelling its
            ' enumeration member has.
            Case DradeTor.GenDef.eventDescription.FORCED_EMERGENY_RESULT_OK
                result = NorwegianStrings.evForcedEmergencyResOK
            Case DradeTor.GenDef.eventDescription.FORCED_EMERGENCY_RESULT_FAULT
                result = NorwegianStrings.evForcedEmergencyResFault
            Case DradeTor.GenDef.eventDescription.BROADCASTED_CMD_FORCED_EMERGENCY
                result = NorwegianStrings.evBroadcastedForcedEmergency
            ' Any code without a Case above falls back to Enum.ToString. For a defined member that
            ' gives its identifier, so an event added to the enumeration but not to this table
            ' shows up as its English member name. For a number that matches no member, for
            ' example a value of 250 cast into the enum, it gives the digits "250".
            Case Else
                result = description.ToString()
        End Select
        ' Exactly one result leaves the function for each call, whether from a mapped label or
        ' from the ToString fallback above.
        Return result
    End Function

End Module
End Namespace
