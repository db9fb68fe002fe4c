' Turns numeric event-source and event-description codes into display text for a chosen language.
' GetSourceTextForCulture is the public entry point: it compares a language code against the four
' codes from Support.AppStrings and passes the source value to one of four parallel per-language
' tables. Each table is a Select Case over eventSource that reads a resource property.
' GetEventDescriptionEnglish is the matching table for event descriptions; it is English only and
' private to the module. Each table falls back to the enum's ToString for a value it does not
' list, and an unrecognised language code yields a formatted message instead of a source name.
' Option Compare Text is set here so the string Select Case in GetSourceTextForCulture matches
' language codes without regard to letter case.
Option Compare Text

Namespace App
Partial Module EventTextMapper
    ''' <summary>
    ''' Greek table, reached when the language code matches PrimaryLanguageCode, reading
    ''' GreekResources. The four source tables list the same eventSource members in the same order.
    ''' A member added to eventSource needs a Case in all four, or that language drops to Case Else
    ''' and shows the raw identifier.
    ''' </summary>
    Private Function GetSourceTextGreek(ByVal source As DradeTor.GenDef.eventSource) As String
        ' Select Case on an enum compares the underlying numeric values, so Option Compare Text
        ' has no effect here. The first Case whose value matches is the one returned.
        Select Case source
            ' SOURCE_NO has its own entry, so even the no-source value gets localized wording
            ' rather than its identifier.
            Case DradeTor.GenDef.eventSource.SOURCE_NO : Return GreekResources.srcNo
            Case DradeTor.GenDef.eventSource.SOURCE_BATTERY : Return GreekResources.srcBattery
            Case DradeTor.GenDef.eventSource.SOURCE_PANEL : Return GreekResources.srcPanel
            Case DradeTor.GenDef.eventSource.SOURCE_ZONE : Return GreekResources.srcZone
            Case DradeTor.GenDef.eventSource.SOURCE_CHARGER : Return GreekResources.srcCharger
            Case DradeTor.GenDef.eventSource.SOURCE_EXTENSION : Return GreekResources.srcExtension
            Case DradeTor.GenDef.eventSource.SOURCE_CODE : Return GreekResources.srcCode
            Case DradeTor.GenDef.eventSource.SOURCE_POINT : Return GreekResources.srcPoint
            Case DradeTor.GenDef.eventSource.SOURCE_LOOP : Return GreekResources.srcLoop
            Case DradeTor.GenDef.eventSource.SOURCE_OUTPUT_A : Return GreekResources.srcOutputA
            Case DradeTor.GenDef.eventSource.SOURCE_OUTPUT_B : Return GreekResources.srcOutputB
            Case DradeTor.GenDef.eventSource.SOURCE_OUTPUT_C : Return GreekResources.srcOutputC
            Case DradeTor.GenDef.eventSource.SOURCE_OUTPUT_D : Return GreekResources.srcOutputD
            Case DradeTor.GenDef.eventSource.SOURCE_TIMERS : Return GreekResources.srcTimers
            Case DradeTor.GenDef.eventSource.SOURCE_OUTPUTS : Return GreekResources.srcOutputs
            Case DradeTor.GenDef.eventSource.SOURCE_GATEWAY : Return GreekResources.srcGateway
            Case DradeTor.GenDef.eventSource.SOURCE_LUMINAIRE : Return GreekResources.srcLuminaire
            Case DradeTor.GenDef.eventSource.SOURCE_SYSTEM : Return GreekResources.srcSystem
            ' SOURCE_EXTENDER reads extenderPointType, a resource outside the src* set. A source
            ' of extender therefore shows the same wording as the extender point type, and editing
            ' that resource changes both places.
            Case DradeTor.GenDef.eventSource.SOURCE_EXTENDER : Return GreekResources.extenderPointType
            ' TabletSourceText() takes no language argument and is called identically in all four
            ' tables. The tablet source text therefore does not follow the language chosen in
            ' GetSourceTextForCulture.
            Case DradeTor.GenDef.eventSource.SOURCE_TABLET : Return Support.AppStrings.TabletSourceText()
            Case DradeTor.GenDef.eventSource.SOURCE_WIRELESS_IO : Return GreekResources.srcWirelessIO

            Case Else
                ' Enum.ToString returns the member's identifier, so a member missing from this
                ' table appears as its raw name, such as SOURCE_SOMETHING. A value with no named
                ' member comes back as its digits, for example "42". Either way the caller gets
                ' text rather than an exception.
                Return source.ToString
        End Select
    End Function
    ''' <summary>
    ''' Source names from LocalizedStrings, used for SecondaryLanguageCode (English).
    ''' </summary>
    Private Function GetSourceTextEnglish(ByVal source As DradeTor.GenDef.eventSource) As String
        ' Same members, order and fallback as the Greek table; only the resource class differs.
        ' LocalizedStrings is also the class GetEventDescriptionEnglish reads, so English source
        ' and description texts come from one resource set.
        Select Case source
            Case DradeTor.GenDef.eventSource.SOURCE_NO : Return LocalizedStrings.srcNo
            Case DradeTor.GenDef.eventSource.SOURCE_BATTERY : Return LocalizedStrings.srcBattery
            Case DradeTor.GenDef.eventSource.SOURCE_PANEL : Return LocalizedStrings.srcPanel
            Case DradeTor.GenDef.eventSource.SOURCE_ZONE : Return LocalizedStrings.srcZone
            Case DradeTor.GenDef.eventSource.SOURCE_CHARGER : Return LocalizedStrings.srcCharger
            Case DradeTor.GenDef.eventSource.SOURCE_EXTENSION : Return LocalizedStrings.srcExtension
            Case DradeTor.GenDef.eventSource.SOURCE_CODE : Return LocalizedStrings.srcCode
            Case DradeTor.GenDef.eventSource.SOURCE_POINT : Return LocalizedStrings.srcPoint
            Case DradeTor.GenDef.eventSource.SOURCE_LOOP : Return LocalizedStrings.srcLoop
            Case DradeTor.GenDef.eventSource.SOURCE_OUTPUT_A : Return LocalizedStrings.srcOutputA
            Case DradeTor.GenDef.eventSource.SOURCE_OUTPUT_B : Return LocalizedStrings.srcOutputB
            Case DradeTor.GenDef.eventSource.SOURCE_OUTPUT_C : Return LocalizedStrings.srcOutputC
            Case DradeTor.GenDef.eventSource.SOURCE_OUTPUT_D : Return LocalizedStrings.srcOutputD
            Case DradeTor.GenDef.eventSource.SOURCE_TIMERS : Return LocalizedStrings.srcTimers
            Case DradeTor.GenDef.eventSource.SOURCE_OUTPUTS : Return LocalizedStrings.srcOutputs
            Case DradeTor.GenDef.eventSource.SOURCE_GATEWAY : Return LocalizedStrings.srcGateway
            Case DradeTor.GenDef.eventSource.SOURCE_LUMINAIRE : Return LocalizedStrings.srcLuminaire
            Case DradeTor.GenDef.eventSource.SOURCE_SYSTEM : Return LocalizedStrings.srcSystem
            ' As in the Greek table, the extender source shares the extender point-type resource
            ' instead of a src* entry.
            Case DradeTor.GenDef.eventSource.SOURCE_EXTENDER : Return LocalizedStrings.extenderPointType
            ' Same language-independent tablet text as in every other source table.
            Case DradeTor.GenDef.eventSource.SOURCE_TABLET : Return Support.AppStrings.TabletSourceText()
            Case DradeTor.GenDef.eventSource.SOURCE_WIRELESS_IO : Return LocalizedStrings.srcWirelessIO

            Case Else
                ' Unlisted values show the enum identifier or digits, untranslated, exactly as in
                ' the other tables.
                Return source.ToString
        End Select
    End Function
    ''' <summary>
    ''' Norwegian table, reached through TertiaryLanguageCode, reading NorwegianStrings. Its Case
    ''' list must be kept in step with the other three tables.
    ''' </summary>
    Private Function GetSourceTextNorwegian(ByVal source As DradeTor.GenDef.eventSource) As String
        Select Case source
            Case DradeTor.GenDef.eventSource.SOURCE_NO : Return NorwegianStrings.srcNo
            Case DradeTor.GenDef.eventSource.SOURCE_BATTERY : Return NorwegianStrings.srcBattery
            Case DradeTor.GenDef.eventSource.SOURCE_PANEL : Return NorwegianStrings.srcPanel
            Case DradeTor.GenDef.eventSource.SOURCE_ZONE : Return NorwegianStrings.srcZone
            Case DradeTor.GenDef.eventSource.SOURCE_CHARGER : Return NorwegianStrings.srcCharger
            Case DradeTor.GenDef.eventSource.SOURCE_EXTENSION : Return NorwegianStrings.srcExtension
            Case DradeTor.GenDef.eventSource.SOURCE_CODE : Return NorwegianStrings.srcCode
            Case DradeTor.GenDef.eventSource.SOURCE_POINT : Return NorwegianStrings.srcPoint
            Case DradeTor.GenDef.eventSource.SOURCE_LOOP : Return NorwegianStrings.srcLoop
            Case DradeTor.GenDef.eventSource.SOURCE_OUTPUT_A : Return NorwegianStrings.srcOutputA
            Case DradeTor.GenDef.eventSource.SOURCE_OUTPUT_B : Return NorwegianStrings.srcOutputB
            Case DradeTor.GenDef.eventSource.SOURCE_OUTPUT_C : Return NorwegianStrings.srcOutputC
            Case DradeTor.GenDef.eventSource.SOURCE_OUTPUT_D : Return NorwegianStrings.srcOutputD
            Case DradeTor.GenDef.eventSource.SOURCE_TIMERS : Return NorwegianStrings.srcTimers
            Case DradeTor.GenDef.eventSource.SOURCE_OUTPUTS : Return NorwegianStrings.srcOutputs
            Case DradeTor.GenDef.eventSource.SOURCE_GATEWAY : Return NorwegianStrings.srcGateway
            Case DradeTor.GenDef.eventSource.SOURCE_LUMINAIRE : Return NorwegianStrings.srcLuminaire
            Case DradeTor.GenDef.eventSource.SOURCE_SYSTEM : Return NorwegianStrings.srcSystem
            ' Extender source again reads the point-type resource, here from NorwegianStrings.
            Case DradeTor.GenDef.eventSource.SOURCE_EXTENDER : Return NorwegianStrings.extenderPointType
            Case DradeTor.GenDef.eventSource.SOURCE_TABLET : Return Support.AppStrings.TabletSourceText()
            Case DradeTor.GenDef.eventSource.SOURCE_WIRELESS_IO : Return NorwegianStrings.srcWirelessIO
            Case Else
                ' Fallback to the untranslated enum text, as in the other tables.
                Return source.ToString
        End Select
    End Function
    ''' <summary>
    ''' Swedish table, reached through QuaternaryLanguageCode, reading SwedishStrings. It has the
    ''' same members and fallback as the other three.
    ''' </summary>
    Private Function GetSourceTextSwedish(ByVal source As DradeTor.GenDef.eventSource) As String
        Select Case source
            Case DradeTor.GenDef.eventSource.SOURCE_NO : Return SwedishStrings.srcNo
            Case DradeTor.GenDef.eventSource.SOURCE_BATTERY : Return SwedishStrings.srcBattery
            Case DradeTor.GenDef.eventSource.SOURCE_PANEL : Return SwedishStrings.srcPanel
            Case DradeTor.GenDef.eventSource.SOURCE_ZONE : Return SwedishStrings.srcZone
            Case DradeTor.GenDef.eventSource.SOURCE_CHARGER : Return SwedishStrings.srcCharger
            Case DradeTor.GenDef.eventSource.SOURCE_EXTENSION : Return SwedishStrings.srcExtension
            Case DradeTor.GenDef.eventSource.SOURCE_CODE : Return SwedishStrings.srcCode
            Case DradeTor.GenDef.eventSource.SOURCE_POINT : Return SwedishStrings.srcPoint
            Case DradeTor.GenDef.eventSource.SOURCE_LOOP : Return SwedishStrings.srcLoop
            Case DradeTor.GenDef.eventSource.SOURCE_OUTPUT_A : Return SwedishStrings.srcOutputA
            Case DradeTor.GenDef.eventSource.SOURCE_OUTPUT_B : Return SwedishStrings.srcOutputB
            Case DradeTor.GenDef.eventSource.SOURCE_OUTPUT_C : Return SwedishStrings.srcOutputC
            Case DradeTor.GenDef.eventSource.SOURCE_OUTPUT_D : Return SwedishStrings.srcOutputD
            Case DradeTor.GenDef.eventSource.SOURCE_TIMERS : Return SwedishStrings.srcTimers
            Case DradeTor.GenDef.eventSource.SOURCE_OUTPUTS : Return SwedishStrings.srcOutputs
            Case DradeTor.GenDef.eventSource.SOURCE_GATEWAY : Return SwedishStrings.srcGateway
            Case DradeTor.GenDef.eventSource.SOURCE_LUMINAIRE : Return SwedishStrings.srcLuminaire
            Case DradeTor.GenDef.eventSource.SOURCE_SYSTEM : Return SwedishStrings.srcSystem
            Case DradeTor.GenDef.eventSource.SOURCE_EXTENDER : Return SwedishStrings.extenderPointType
            Case DradeTor.GenDef.eventSource.SOURCE_TABLET : Return Support.AppStrings.TabletSourceText()
            Case DradeTor.GenDef.eventSource.SOURCE_WIRELESS_IO : Return SwedishStrings.srcWirelessIO
            Case Else
                ' An unlisted value shows the enum identifier or digits, with no Swedish wording.
                Return source.ToString
        End Select
    End Function
    ''' <summary>
    ''' The only public member in this file and the single way to get a source name in a chosen
    ''' language. It returns the per-language table's result, or, for an unrecognised code, a
    ''' message built from UnknownLanguageFormat. A caller that displays the result will show that
    ''' message where the source name would be, and will not get an error.
    ''' </summary>
    Public Function GetSourceTextForCulture(ByVal source As DradeTor.GenDef.eventSource, ByVal languageCode As String) As String
        ' Select Case on a String evaluates the Case expressions in order, calling each AppStrings
        ' function until one equals languageCode. Because of Option Compare Text, a code that
        ' differs from PrimaryLanguageCode() only in letter case still selects Greek. If two of
        ' the four codes were ever equal, the earlier Case would win, so English is tried before
        ' Greek.
        Select Case languageCode
            ' SecondaryLanguageCode is English and PrimaryLanguageCode is Greek.
            Case Support.AppStrings.SecondaryLanguageCode() : Return GetSourceTextEnglish(source)
            Case Support.AppStrings.PrimaryLanguageCode() : Return GetSourceTextGreek(source)
            ' The Tertiary code is paired with the Norwegian table and the Quaternary code with
            ' the Swedish table. These pairings exist only in this Select Case, so moving a
            ' language to another AppStrings slot means editing these lines too.
            Case Support.AppStrings.TertiaryLanguageCode() : Return GetSourceTextNorwegian(source)
            Case Support.AppStrings.QuaternaryLanguageCode() : Return GetSourceTextSwedish(source)
            Case Else
                ' languageCode is the only argument given to String.Format, so
                ' UnknownLanguageFormat may use only placeholder {0}. A higher index makes
                ' String.Format throw FormatException. The source value itself does not appear in
                ' this message.
                Return String.Format(Support.AppStrings.UnknownLanguageFormat(), languageCode)
        End Select
    End Function
    ''' <summary>
    ''' Maps an eventDescription to English text from LocalizedStrings. It takes no language
    ''' argument, so its result is English whatever language the source text was produced in. Being
    ''' Private, it can be called only from within the EventTextMapper module.
    ''' </summary>
    Private Function GetEventDescriptionEnglish(ByVal description As DradeTor.GenDef.eventDescription) As String
        ' The first Case whose value matches wins. If two eventDescription members ever shared a
        ' numeric value, only the text on the earlier line could be returned.
        Select Case description
            ' NO_FAULT has its own resource, so the no-fault value displays as wording rather than
            ' as the identifier.
            Case DradeTor.GenDef.eventDescription.NO_FAULT : Return LocalizedStrings.evNoFault
            Case DradeTor.GenDef.eventDescription.SHORT_CIRCUIT_FAULT : Return LocalizedStrings.evShortCircuit
            Case DradeTor.GenDef.eventDescription.OPEN_CIRCUIT_FAULT : Return LocalizedStrings.evOpenCircuit
            Case DradeTor.GenDef.eventDescription.OVERCHARGE_FAULT : Return LocalizedStrings.evOvercharge
            Case DradeTor.GenDef.eventDescription.UNDERCHARGE_FAULT : Return LocalizedStrings.evUndercharge
            Case DradeTor.GenDef.eventDescription.DISCONNECTED_BATTERY_FAULT : Return LocalizedStrings.evDiscBattery
            Case DradeTor.GenDef.eventDescription.DISCONNECTED_SCI_FAULT : Return LocalizedStrings.evDiscSci
            Case DradeTor.GenDef.eventDescription.ILLEGAL_SCI_FAULT : Return LocalizedStrings.evIllegalSci
            Case DradeTor.GenDef.eventDescription.NO_AC_FAULT : Return LocalizedStrings.evNoAcFault
            Case DradeTor.GenDef.eventDescription.REMOVED_SENSOR_FAULT : Return LocalizedStrings.evRemovedSensor
            Case DradeTor.GenDef.eventDescription.EEPROM_FAULT : Return LocalizedStrings.evEpprom
            Case DradeTor.GenDef.eventDescription.VCC_FAULT : Return LocalizedStrings.evVcc
            Case DradeTor.GenDef.eventDescription.RAM_FAULT : Return LocalizedStrings.evRam
            Case DradeTor.GenDef.eventDescription.RESET_FAULT : Return LocalizedStrings.evResetFault
            Case DradeTor.GenDef.eventDescription.KEYBOARD_FAULT : Return LocalizedStrings.evKeyboard
            Case DradeTor.GenDef.eventDescription.LOOP_VCC_FAULT : Return LocalizedStrings.evLoopVcc
            Case DradeTor.GenDef.eventDescription.EARTH_FAULT : Return LocalizedStrings.evEarth
            Case DradeTor.GenDef.eventDescription.WRONG_DATA : Return LocalizedStrings.evWrongData
            ' NOT_CONNECTED_UNIT_FAULT and NOT_CONNECTED_FAULT below both return evNotConnected,
            ' so the two descriptions render identically. Their text alone cannot tell them apart.
            Case DradeTor.GenDef.eventDescription.NOT_CONNECTED_UNIT_FAULT : Return LocalizedStrings.evNotConnected
            ' START and RESET each have a resource separate from RESET_FAULT, RESET_CODES and
            ' RESET_BY_USER, so these related events display differently.
            Case DradeTor.GenDef.eventDescription.START : Return LocalizedStrings.evStart
            Case DradeTor.GenDef.eventDescription.RESET : Return LocalizedStrings.evReset
            Case DradeTor.GenDef.eventDescription.DELETE_RECORD : Return LocalizedStrings.evDeleteRecord
            Case DradeTor.GenDef.eventDescription.BATTERY_BAT_RESISTANCE : Return LocalizedStrings.evBatteryBatResist
            Case DradeTor.GenDef.eventDescription.AUX_RELAY : Return LocalizedStrings.evAuxRelay
            Case DradeTor.GenDef.eventDescription.DISCONNECTED_FAULT : Return LocalizedStrings.evDisconnected
            ' Shares evNotConnected with NOT_CONNECTED_UNIT_FAULT; changing that resource changes
            ' both descriptions.
            Case DradeTor.GenDef.eventDescription.NOT_CONNECTED_FAULT : Return LocalizedStrings.evNotConnected
            ' NOT_REGISTERED_FAULT and NOT_REGISTERED further down both return evNotRegistered, so
            ' a fault and a plain not-registered event look the same in the text.
            Case DradeTor.GenDef.eventDescription.NOT_REGISTERED_FAULT : Return LocalizedStrings.evNotRegistered
            Case DradeTor.GenDef.eventDescription.CONFLICT_DATA_FAULT : Return LocalizedStrings.evConflictData
            Case DradeTor.GenDef.eventDescription.WRONG_POINT_TYPE_FAULT : Return LocalizedStrings.evWrongPointType
            Case DradeTor.GenDef.eventDescription.DO_NOT_RESPOND_FAULT : Return LocalizedStrings.evDoNotRespond
            Case DradeTor.GenDef.eventDescription.NO_CORESPONDING_ZONES_FAULT : Return LocalizedStrings.evNoCorrespZones
            Case DradeTor.GenDef.eventDescription.NO_COMMINICATION_WITH_MASTER : Return LocalizedStrings.evNoCommunWithMaster
            Case DradeTor.GenDef.eventDescription.FIRE_ALARM : Return LocalizedStrings.evFire
            Case DradeTor.GenDef.eventDescription.TELEPHONE_LINE : Return LocalizedStrings.evTelephoneLine
            Case DradeTor.GenDef.eventDescription.ACTIVE : Return LocalizedStrings.evActive
            Case DradeTor.GenDef.eventDescription.INACTIVE : Return LocalizedStrings.evInactive
            Case DradeTor.GenDef.eventDescription.RESET_CODES : Return LocalizedStrings.evResetCodes
            Case DradeTor.GenDef.eventDescription.TIME_DATE_WAS_NOT_SET : Return LocalizedStrings.evTimeDateNotSet
            Case DradeTor.GenDef.eventDescription.ANNUAL_SERVICE : Return LocalizedStrings.evAnnualService
            Case DradeTor.GenDef.eventDescription.SYSTEM_CUT_OFF : Return LocalizedStrings.evSystemCutOff
            Case DradeTor.GenDef.eventDescription.RAM_OK : Return LocalizedStrings.evRamOk
            Case DradeTor.GenDef.eventDescription.RTC_WAS_SET : Return LocalizedStrings.evRtcWasSet
            Case DradeTor.GenDef.eventDescription.ANNUAL_SERVICE_DONE : Return LocalizedStrings.evAnnualServDone
            Case DradeTor.GenDef.eventDescription.RESET_BY_USER : Return LocalizedStrings.evResetByUser
            Case DradeTor.GenDef.eventDescription.LAMP_FAULT_ : Return LocalizedStrings.evLampFault
            Case DradeTor.GenDef.eventDescription.BATTERY_CAPACITY_ : Return LocalizedStrings.evBatCapacity
            Case DradeTor.GenDef.eventDescription.BATTERY : Return LocalizedStrings.evBattery
            Case DradeTor.GenDef.eventDescription.CHARGER : Return LocalizedStrings.evCharger
            Case DradeTor.GenDef.eventDescription.LUMINARY_COMMUNICATION_WITH_ADAPTOR : Return LocalizedStrings.evLuminComWithAdaptor
            Case DradeTor.GenDef.eventDescription.NO_CONNECTION_WITH_SCREEN : Return LocalizedStrings.evNoConnWithScreen
            Case DradeTor.GenDef.eventDescription.HI_LOOP_VOLTAGE : Return LocalizedStrings.evHighLoopVoltage
            Case DradeTor.GenDef.eventDescription.INHIBIT_MODE : Return LocalizedStrings.evInhibit
            Case DradeTor.GenDef.eventDescription.INHIBIT_MODE_DISABLE : Return LocalizedStrings.evInhibitModeDis
            Case DradeTor.GenDef.eventDescription.EMERGENCY : Return LocalizedStrings.evEmergency
            Case DradeTor.GenDef.eventDescription.CHARGING : Return LocalizedStrings.evCharging
            Case DradeTor.GenDef.eventDescription.OFF_COMMAND_ENABLE : Return LocalizedStrings.evOffCmdEnable
            Case DradeTor.GenDef.eventDescription.OFF_COMMAND_DISABLE : Return LocalizedStrings.evOffCmdDisable
            Case DradeTor.GenDef.eventDescription.FUNCTION_TEST : Return LocalizedStrings.evFunctionTest
            Case DradeTor.GenDef.eventDescription.CAPACITY_TEST : Return LocalizedStrings.evCapacityTest
            Case DradeTor.GenDef.eventDescription.DISABLE : Return LocalizedStrings.evDisabled
            Case DradeTor.GenDef.eventDescription.WRONG_LUMINARY : Return LocalizedStrings.evWrongLumin
            Case DradeTor.GenDef.eventDescription.CORRECT_LUMINARY : Return LocalizedStrings.evCorrectLumin
            Case DradeTor.GenDef.eventDescription.GOOD_DATA : Return LocalizedStrings.evGoodData
            Case DradeTor.GenDef.eventDescription.SYSTEM_STARTED : Return LocalizedStrings.evSystemStarted
            ' Same resource as NOT_REGISTERED_FAULT, so the two members produce identical wording.
            Case DradeTor.GenDef.eventDescription.NOT_REGISTERED : Return LocalizedStrings.evNotRegistered
            Case DradeTor.GenDef.eventDescription.AT_LEAST_1_IN_EMERGENCY : Return LocalizedStrings.evAtLeastOneInEmergency
            Case DradeTor.GenDef.eventDescription.ADMIN_LOGGED_IN : Return LocalizedStrings.evAdminLoggedIn
            Case DradeTor.GenDef.eventDescription.ADMIN_LOGGED_OUT : Return LocalizedStrings.evAdminLoggedOut
            Case DradeTor.GenDef.eventDescription.EVENTS_CLEARED : Return LocalizedStrings.evEventsCleared
            Case DradeTor.GenDef.eventDescription.LUMINAIRES_STATUS_RESET : Return LocalizedStrings.evLumStatusReset
            Case DradeTor.GenDef.eventDescription.NEW_FILE_STARTED : Return LocalizedStrings.evNewFileCreated
            ' The generic BROADCASTED_CMD has its own text, separate from the specific
            ' BROADCASTED_CMD_* members below. An event carrying the generic value shows
            ' evBroadcastedCmd with no command name in it.
            Case DradeTor.GenDef.eventDescription.BROADCASTED_CMD : Return LocalizedStrings.evBroadcastedCmd
            Case DradeTor.GenDef.eventDescription.LUMINAIRES_RESET : Return LocalizedStrings.evLumsReset
            Case DradeTor.GenDef.eventDescription.LOW_RSSI : Return LocalizedStrings.evLowRssi
            Case DradeTor.GenDef.eventDescription.HIGH_EVENTS_PERCENTAGE : Return LocalizedStrings.evHighEventsPercentage
            Case DradeTor.GenDef.eventDescription.COMMUNICATION_TIMEOUT : Return LocalizedStrings.evCommTimeout
            Case DradeTor.GenDef.eventDescription.LAMP_TEST_RESULT_OK : Return LocalizedStrings.evLampTestResOk
            Case DradeTor.GenDef.eventDescription.LAMP_TEST_RESULT_FAULT : Return LocalizedStrings.evLampTestResFault
            Case DradeTor.GenDef.eventDescription.STOP_TEST_RESULT_OK : Return LocalizedStrings.evStopTestResOk
            Case DradeTor.GenDef.eventDescription.STOP_TEST_RESULT_FAULT : Return LocalizedStrings.evStopTestResFault
            ' Each specific broadcast command maps to its own evBroadcasted* resource, so the text
            ' names the command that was sent.
            Case DradeTor.GenDef.eventDescription.BROADCASTED_CMD_REQUEST_STATUS : Return LocalizedStrings.evBroadcastedReqStatus
            Case DradeTor.GenDef.eventDescription.BROADCASTED_CMD_START_LAMP_TEST : Return LocalizedStrings.evBroadcastedStartLampTest
            Case DradeTor.GenDef.eventDescription.BROADCASTED_CMD_START_BATTERY_TEST : Return LocalizedStrings.evBroadcastedStartBatteryTest
            Case DradeTor.GenDef.eventDescription.BROADCASTED_CMD_STOP_TEST : Return LocalizedStrings.evBroadcastedStopTest
            Case DradeTor.GenDef.eventDescription.BROADCASTED_CMD_RESET_FAULTS : Return LocalizedStrings.evBroadcastedResetFaults
            Case DradeTor.GenDef.eventDescription.BROADCASTED_CMD_RESET_SOFTWARE : Return LocalizedStrings.evBroadcastedResetSoftware
            ' Only the six dimming levels 0, 20, 40, 60, 80 and 100 have text here, each with its
            ' own resource. Any other eventDescription value goes to Case Else and shows its
            ' identifier.
            Case DradeTor.GenDef.eventDescription.BROADCASTED_CMD_DIMMING_LEVEL_0 : Return LocalizedStrings.evBroadcastedDimmLevel0
            Case DradeTor.GenDef.eventDescription.BROADCASTED_CMD_DIMMING_LEVEL_20 : Return LocalizedStrings.evBroadcastedDimmLevel20
            Case DradeTor.GenDef.eventDescription.BROADCASTED_CMD_DIMMING_LEVEL_40 : Return LocalizedStrings.evBroadcastedDimmLevel40
            Case DradeTor.GenDef.eventDescription.BROADCASTED_CMD_DIMMING_LEVEL_60 : Return LocalizedStrings.evBroadcastedDimmLevel60
            Case DradeTor.GenDef.eventDescription.BROADCASTED_CMD_DIMMING_LEVEL_80 : Return LocalizedStrings.evBroadcastedDimmLevel80
            Case DradeTor.GenDef.eventDescription.BROADCASTED_CMD_DIMMING_LEVEL_100 : Return LocalizedStrings.evBroadcastedDimmLevel100
            Case DradeTor.GenDef.eventDescription.BROADCASTED_CMD_START_IDENTIFICATION : Return LocalizedStrings.evBroadcastedDaliStartIdentification
            Case DradeTor.GenDef.eventDescription.BROADCASTED_CMD_CLOSE_LAMP : Return LocalizedStrings.evBroadcastedCloseLamp
            Case DradeTor.GenDef.eventDescription.BROADCASTED_CMD_INIHIBIT_LUMINARY : Return LocalizedStrings.evBroadcastedInhibitLuminaire
            ' BATTERY_CUT_OFF, LAMP_TEST_RUNNING and BATTERY_TEST_RUNNING read resources without
            ' the ev prefix. A search or rename over ev* resource names will not find these three.
            Case DradeTor.GenDef.eventDescription.BATTERY_CUT_OFF : Return LocalizedStrings.batteryCutOff
            Case DradeTor.GenDef.eventDescription.BATTERY_TEST_RESULT_OK : Return LocalizedStrings.evBatteryTestResultOk
            Case DradeTor.GenDef.eventDescription.BATTERY_TEST_RESULT_FAULT : Return LocalizedStrings.evBatteryTestResultFault
            Case DradeTor.GenDef.eventDescription.LAMP_TEST_RUNNING : Return LocalizedStrings.lampTestRunning
            Case DradeTor.GenDef.eventDescription.BATTERY_TEST_RUNNING : Return LocalizedStrings.batteryTestRunning
            Case DradeTor.GenDef.eventDescription.AT_LEAST_1_IN_TEST : Return LocalizedStrings.evAtLeastOneInTest
            Case DradeTor.GenDef.eventDescription.SENT_DEVICE_RESET : Return LocalizedStrings.evSentDeviceReset
            Case DradeTor.GenDef.eventDescription.SENT_CHANNEL_IS_BUSY : Return LocalizedStrings.evSentChannelIsBusy
            Case DradeTor.GenDef.eventDescription.SENT_ACK : Return LocalizedStrings.evSentACK
            Case DradeTor.GenDef.eventDescription.SYSTEM_STOPPED : Return LocalizedStrings.evSystemStopped
            ' The long member name maps to the short resource evLampTestPostponed, so the
            ' displayed text need not spell out the battery-test reason.
            Case DradeTor.GenDef.eventDescription.LAMP_TEST_POSTPONED_DUE_TO_BATTERY_TEST_RUNNING : Return LocalizedStrings.evLampTestPostponed
            Case DradeTor.GenDef.eventDescription.FORCED_EMERGENY_RESULT_OK : Return LocalizedStrings.evForcedEmergencyResOK
            Case DradeTor.GenDef.eventDescription.FORCED_EMERGENCY_RESULT_FAULT : Return LocalizedStrings.evForcedEmergencyResFault
            Case DradeTor.GenDef.eventDescription.BROADCASTED_CMD_FORCED_EMERGENCY : Return LocalizedStrings.evBroadcastedForcedEmergency
            Case Else
                ' Any eventDescription member not listed above, or a value with no named member,
                ' is shown as its enum identifier or digits, untranslated.
                Return description.ToString
        End Select
    End Function

End Module
End Namespace
