' Turns event-related enum values (event descriptions, event categories, gateway connection states
' and point types) into display text in one of four languages. Each of the four public ByLanguage
' functions compares the language string with four option strings from AppStrings and passes the
' value to a private mapper for that language. That mapper returns the matching member of the
' language's string resource class. Each mapper falls back to the enum's own ToString text when it
' has no case, so a missing translation shows the raw identifier instead of throwing. Adding a
' language or an enum member means editing every parallel mapper and dispatcher together, because
' nothing here checks that they stay in step.
Option Compare Text

Imports DradeTor.GenDef
Imports Support

Namespace App
Partial Module EventTextMapper
#Region "Eng to Other Lang"

#Region "Get Translated Event Strings"
    ''' <summary>
    ''' Maps each eventDescription member to its text in SwedishStrings. The Greek, Norwegian and
    ''' English counterparts are reached through the same dispatcher, so a member added to the enum
    ''' needs a case in each of them, or it shows untranslated in that language only.
    ''' </summary>
    Private Function GetEventDescriptionSwedish(ByVal evType As eventDescription) As String

        ' Select Case tests the cases from the top and runs only the first one that matches. If
        ' two enum members ever share one underlying value, only the earlier case's text is
        ' returned for both.
        Select Case evType
            Case eventDescription.NO_FAULT
                Return SwedishStrings.evNoFault
            Case eventDescription.SHORT_CIRCUIT_FAULT
                Return SwedishStrings.evShortCircuit
            Case eventDescription.OPEN_CIRCUIT_FAULT
                Return SwedishStrings.evOpenCircuit
            Case eventDescription.OVERCHARGE_FAULT
                Return SwedishStrings.evOvercharge
            Case eventDescription.UNDERCHARGE_FAULT
                Return SwedishStrings.evUndercharge
            Case eventDescription.DISCONNECTED_BATTERY_FAULT
                Return SwedishStrings.evDiscBattery
            Case eventDescription.DISCONNECTED_SCI_FAULT
                Return SwedishStrings.evDiscSci
            Case eventDescription.ILLEGAL_SCI_FAULT
                Return SwedishStrings.evIllegalSci
            Case eventDescription.NO_AC_FAULT
                Return SwedishStrings.evNoAcFault
            Case eventDescription.REMOVED_SENSOR_FAULT
                Return SwedishStrings.evRemovedSensor
            Case eventDescription.EEPROM_FAULT
                Return SwedishStrings.evEpprom
            Case eventDescription.VCC_FAULT
                Return SwedishStrings.evVcc
            Case eventDescription.RAM_FAULT
                Return SwedishStrings.evRam
            Case eventDescription.RESET_FAULT
                Return SwedishStrings.evResetFault
            Case eventDescription.KEYBOARD_FAULT
                Return SwedishStrings.evKeyboard
            Case eventDescription.LOOP_VCC_FAULT
                Return SwedishStrings.evLoopVcc
            Case eventDescription.EARTH_FAULT
                Return SwedishStrings.evEarth

            ' WRONG_DATA pairs with GOOD_DATA further down. Each has its own resource entry, so
            ' changing one text does not change the other.
            Case eventDescription.WRONG_DATA
                Return SwedishStrings.evWrongData

            ' NOT_CONNECTED_UNIT_FAULT and NOT_CONNECTED_FAULT below both return evNotConnected,
            ' so in Swedish the two events read identically. Editing that one resource entry
            ' changes both.
            Case eventDescription.NOT_CONNECTED_UNIT_FAULT
                Return SwedishStrings.evNotConnected

            Case eventDescription.START
                Return SwedishStrings.evStart
            Case eventDescription.RESET
                Return SwedishStrings.evReset
            Case eventDescription.DELETE_RECORD
                Return SwedishStrings.evDeleteRecord
            Case eventDescription.BATTERY_BAT_RESISTANCE
                Return SwedishStrings.evBatteryBatResist
            Case eventDescription.AUX_RELAY
                Return SwedishStrings.evAuxRelay
            ' DISCONNECTED_FAULT uses evDisconnected, which is a different entry from the
            ' evDiscBattery and evDiscSci used for the battery and SCI disconnection faults above.
            Case eventDescription.DISCONNECTED_FAULT
                Return SwedishStrings.evDisconnected
            Case eventDescription.NOT_CONNECTED_FAULT
                Return SwedishStrings.evNotConnected


            ' NOT_REGISTERED_FAULT shares evNotRegistered with the NOT_REGISTERED case further
            ' down, so both events read identically in Swedish.
            Case eventDescription.NOT_REGISTERED_FAULT
                Return SwedishStrings.evNotRegistered

            Case eventDescription.CONFLICT_DATA_FAULT
                Return SwedishStrings.evConflictData

            Case eventDescription.WRONG_POINT_TYPE_FAULT
                Return SwedishStrings.evWrongPointType

            Case eventDescription.DO_NOT_RESPOND_FAULT
                Return SwedishStrings.evDoNotRespond

            Case eventDescription.NO_CORESPONDING_ZONES_FAULT
                Return SwedishStrings.evNoCorrespZones

            Case eventDescription.NO_COMMINICATION_WITH_MASTER
                Return SwedishStrings.evNoCommunWithMaster

            Case eventDescription.FIRE_ALARM
                Return SwedishStrings.evFire

            Case eventDescription.TELEPHONE_LINE
                Return SwedishStrings.evTelephoneLine

            Case eventDescription.ACTIVE
                Return SwedishStrings.evActive

            Case eventDescription.INACTIVE
                Return SwedishStrings.evInactive

            Case eventDescription.RESET_CODES
                Return SwedishStrings.evResetCodes

            Case eventDescription.TIME_DATE_WAS_NOT_SET
                Return SwedishStrings.evTimeDateNotSet

            Case eventDescription.ANNUAL_SERVICE
                Return SwedishStrings.evAnnualService

            Case eventDescription.SYSTEM_CUT_OFF
                Return SwedishStrings.evSystemCutOff

            Case eventDescription.RAM_OK
                Return SwedishStrings.evRamOk

            Case eventDescription.RTC_WAS_SET
                Return SwedishStrings.evRtcWasSet

            Case eventDescription.ANNUAL_SERVICE_DONE
                Return SwedishStrings.evAnnualServDone

            Case eventDescription.RESET_BY_USER
                Return SwedishStrings.evResetByUser

            Case eventDescription.LAMP_FAULT_
                Return SwedishStrings.evLampFault

            ' Enum members with a trailing underscore, such as LAMP_FAULT_ and BATTERY_CAPACITY_,
            ' must be written exactly as declared in eventDescription, or the case will not
            ' compile.
            Case eventDescription.BATTERY_CAPACITY_
                Return SwedishStrings.evBatCapacity

            Case eventDescription.BATTERY
                Return SwedishStrings.evBattery

            Case eventDescription.CHARGER
                Return SwedishStrings.evCharger

            Case eventDescription.LUMINARY_COMMUNICATION_WITH_ADAPTOR
                Return SwedishStrings.evLuminComWithAdaptor

            Case eventDescription.NO_CONNECTION_WITH_SCREEN
                Return SwedishStrings.evNoConnWithScreen

            Case eventDescription.HI_LOOP_VOLTAGE
                Return SwedishStrings.evHighLoopVoltage

            Case eventDescription.INHIBIT_MODE
                Return SwedishStrings.evInhibit

            Case eventDescription.INHIBIT_MODE_DISABLE
                Return SwedishStrings.evInhibitModeDis

            Case eventDescription.EMERGENCY
                Return SwedishStrings.evEmergency

            Case eventDescription.CHARGING
                Return SwedishStrings.evCharging

            Case eventDescription.OFF_COMMAND_ENABLE
                Return SwedishStrings.evOffCmdEnable

            Case eventDescription.OFF_COMMAND_DISABLE
                Return SwedishStrings.evOffCmdDisable

            Case eventDescription.FUNCTION_TEST
                Return SwedishStrings.evFunctionTest

            Case eventDescription.CAPACITY_TEST
                Return SwedishStrings.evCapacityTest

            Case eventDescription.DISABLE
                Return SwedishStrings.evDisabled

            Case eventDescription.WRONG_LUMINARY
                Return SwedishStrings.evWrongLumin

            Case eventDescription.CORRECT_LUMINARY
                Return SwedishStrings.evCorrectLumin

            Case eventDescription.GOOD_DATA
                Return SwedishStrings.evGoodData

            Case eventDescription.SYSTEM_STARTED
                Return SwedishStrings.evSystemStarted

            Case eventDescription.NOT_REGISTERED
                Return SwedishStrings.evNotRegistered

            Case eventDescription.AT_LEAST_1_IN_EMERGENCY
                Return SwedishStrings.evAtLeastOneInEmergency

            Case eventDescription.ADMIN_LOGGED_IN
                Return SwedishStrings.evAdminLoggedIn

            Case eventDescription.ADMIN_LOGGED_OUT
                Return SwedishStrings.evAdminLoggedOut

            Case eventDescription.EVENTS_CLEARED
                Return SwedishStrings.evEventsCleared

            Case eventDescription.LUMINAIRES_STATUS_RESET
                Return SwedishStrings.evLumStatusReset

            ' NEW_FILE_STARTED returns the resource named evNewFileCreated. Resource names and
            ' enum names do not always line up word for word, so check the resource member name in
            ' SwedishStrings itself when editing.
            Case eventDescription.NEW_FILE_STARTED
                Return SwedishStrings.evNewFileCreated

            Case eventDescription.BROADCASTED_CMD
                Return SwedishStrings.evBroadcastedCmd

            Case eventDescription.LUMINAIRES_RESET
                Return SwedishStrings.evLumsReset

            Case eventDescription.LOW_RSSI
                Return SwedishStrings.evLowRssi

            Case eventDescription.HIGH_EVENTS_PERCENTAGE
                Return SwedishStrings.evHighEventsPercentage

            Case eventDescription.COMMUNICATION_TIMEOUT
                Return SwedishStrings.evCommTimeout

            Case eventDescription.LAMP_TEST_RESULT_OK
                Return SwedishStrings.evLampTestResOk

            Case eventDescription.LAMP_TEST_RESULT_FAULT
                Return SwedishStrings.evLampTestResFault

            Case eventDescription.STOP_TEST_RESULT_OK
                Return SwedishStrings.evStopTestResOk

            Case eventDescription.STOP_TEST_RESULT_FAULT
                Return SwedishStrings.evStopTestResFault

            Case eventDescription.BROADCASTED_CMD_REQUEST_STATUS
                Return SwedishStrings.evBroadcastedReqStatus

            Case eventDescription.BROADCASTED_CMD_START_LAMP_TEST
                Return SwedishStrings.evBroadcastedStartLampTest

            Case eventDescription.BROADCASTED_CMD_START_BATTERY_TEST
                Return SwedishStrings.evBroadcastedStartBatteryTest

            Case eventDescription.BROADCASTED_CMD_STOP_TEST
                Return SwedishStrings.evBroadcastedStopTest

            Case eventDescription.BROADCASTED_CMD_RESET_FAULTS
                Return SwedishStrings.evBroadcastedResetFaults

            Case eventDescription.BROADCASTED_CMD_RESET_SOFTWARE
                Return SwedishStrings.evBroadcastedResetSoftware

            ' The six dimming-level commands each have their own enum member and resource entry.
            ' There is no computed mapping from the level number, so adding a new level needs both
            ' a new enum member and a new case.
            Case eventDescription.BROADCASTED_CMD_DIMMING_LEVEL_0
                Return SwedishStrings.evBroadcastedDimmLevel0

            Case eventDescription.BROADCASTED_CMD_DIMMING_LEVEL_20
                Return SwedishStrings.evBroadcastedDimmLevel20

            Case eventDescription.BROADCASTED_CMD_DIMMING_LEVEL_40
                Return SwedishStrings.evBroadcastedDimmLevel40

            Case eventDescription.BROADCASTED_CMD_DIMMING_LEVEL_60
                Return SwedishStrings.evBroadcastedDimmLevel60

            Case eventDescription.BROADCASTED_CMD_DIMMING_LEVEL_80
                Return SwedishStrings.evBroadcastedDimmLevel80

            Case eventDescription.BROADCASTED_CMD_DIMMING_LEVEL_100
                Return SwedishStrings.evBroadcastedDimmLevel100

            Case eventDescription.BROADCASTED_CMD_START_IDENTIFICATION
                Return SwedishStrings.evBroadcastedDaliStartIdentification

            Case eventDescription.BROADCASTED_CMD_CLOSE_LAMP
                Return SwedishStrings.evBroadcastedCloseLamp

            Case eventDescription.BROADCASTED_CMD_INIHIBIT_LUMINARY
                Return SwedishStrings.evBroadcastedInhibitLuminaire

            ' The resource members used here and in the running-test cases below have no ev
            ' prefix. They still come from SwedishStrings like every other case, so copy the exact
            ' name from that class when adding or renaming.
            Case eventDescription.BATTERY_CUT_OFF
                Return SwedishStrings.batteryCutOff

            Case eventDescription.BATTERY_TEST_RESULT_OK
                Return SwedishStrings.evBatteryTestResultOk

            Case eventDescription.BATTERY_TEST_RESULT_FAULT
                Return SwedishStrings.evBatteryTestResultFault

            Case eventDescription.LAMP_TEST_RUNNING
                Return SwedishStrings.lampTestRunning

            Case eventDescription.BATTERY_TEST_RUNNING
                Return SwedishStrings.batteryTestRunning

            Case eventDescription.AT_LEAST_1_IN_TEST
                Return SwedishStrings.evAtLeastOneInTest

            Case eventDescription.SENT_DEVICE_RESET
                Return SwedishStrings.evSentDeviceReset

            Case eventDescription.SENT_CHANNEL_IS_BUSY
                Return SwedishStrings.evSentChannelIsBusy

            Case eventDescription.SENT_ACK
                Return SwedishStrings.evSentACK

            Case eventDescription.SYSTEM_STOPPED
                Return SwedishStrings.evSystemStopped

            Case eventDescription.LAMP_TEST_POSTPONED_DUE_TO_BATTERY_TEST_RUNNING
                Return SwedishStrings.evLampTestPostponed

            ' The enum member name is used as it is declared in eventDescription, and the case
            ' must match it exactly to compile.
            Case eventDescription.FORCED_EMERGENY_RESULT_OK
                Return SwedishStrings.evForcedEmergencyResOK

            Case eventDescription.FORCED_EMERGENCY_RESULT_FAULT
                Return SwedishStrings.evForcedEmergencyResFault

            Case eventDescription.BROADCASTED_CMD_FORCED_EMERGENCY
                Return SwedishStrings.evBroadcastedForcedEmergency

            ' Fallback for any member not listed above. Enum ToString gives the member's declared
            ' name, for example "SENT_ACK" if that case were removed. For a numeric value that
            ' matches no declared member, it gives the number itself as digits, for example "250".
            ' Either way the caller receives non-empty text rather than an exception.
            Case Else
                Return evType.ToString


        End Select
    End Function

    ''' <summary>
    ''' Public entry point for event description text. The caller passes the enum value and a
    ''' language string, and the result is always a String. Because of Option Compare Text, the lang
    ''' comparison ignores letter case, so a value differing from an option string only in case
    ''' still selects that language.
    ''' </summary>
    Public Function GetEventDescriptionByLanguage(ByVal evType As eventDescription, ByVal lang As String) As String
        Select Case lang
            ' The four cases are tested in order. The language options returned by AppStrings must
            ' be distinct, because if two were equal, the second language's mapper could never be
            ' reached.
            Case AppStrings.LD()
                Return GetEventDescriptionEnglish(evType)
            Case AppStrings.LanguageOption2()
                ' The second and fourth language options are routed to the Greek and Swedish
                ' mappers. Keep the same option-to-mapper pairing in all four ByLanguage functions
                ' so that one language setting produces consistent text across descriptions,
                ' categories, gateway status and point types.
                Return GetEventDescriptionGreek(evType)
            Case AppStrings.LE()
                Return GetEventDescriptionNorwegian(evType)
            Case AppStrings.LanguageOption4()
                Return GetEventDescriptionSwedish(evType)
            ' An unrecognised language does not fall back to English. Instead, the lang value is
            ' inserted as the only argument into a format string from AppStrings.oj, and that
            ' formatted string is returned as the description.
            Case Else
                Return String.Format(AppStrings.oj(), lang)
        End Select
    End Function

#End Region

#Region "Get Translated Category Strings"
    ''' <summary>
    ''' Returns Object because the function has no As clause. GetCategoryTextByLanguage converts the
    ''' result to String when it returns it. English text comes from LocalizedStrings, while the
    ''' other three languages use their own resource classes.
    ''' </summary>
    Private Function GetCategoryTextEnglish(ByVal evType As eventCategoryType)
        Select Case evType
            Case eventCategoryType.NO_EVENT
                Return LocalizedStrings.catNo
            Case eventCategoryType.FAULT_EVENT
                Return LocalizedStrings.catFault
            Case eventCategoryType.GENERAL_EVENT
                Return LocalizedStrings.catGeneral
            Case eventCategoryType.NORMAL_EVENT
                Return LocalizedStrings.catNormal
            Case eventCategoryType.ALARM_EVENT
                Return LocalizedStrings.catAlarm
            ' The category member is declared with a leading underscore as _FIRE_EVENT, and every
            ' category mapper must use that exact name.
            Case eventCategoryType._FIRE_EVENT
                Return LocalizedStrings.catFire
            Case eventCategoryType.WARNING_EVENT
                Return LocalizedStrings.catWarning
            Case eventCategoryType.INFO
                Return LocalizedStrings.catInfo
            Case eventCategoryType.EMERGENCY_EVENT
                Return LocalizedStrings.catEmergency
            Case eventCategoryType.TEST_EVENT
                Return LocalizedStrings.catTest
            ' Same fallback as in the event mapper: the member's declared name, or the number as
            ' digits for a value with no declared member. This keeps untranslated categories
            ' visible instead of blank.
            Case Else
                Return evType.ToString
        End Select
    End Function
    ''' <summary>
    ''' Same Object return and the same category list as GetCategoryTextEnglish. Any category added
    ''' there must also be added here.
    ''' </summary>
    Private Function GetCategoryTextGreek(ByVal evType As eventCategoryType)
        ' Mirrors the English mapper case for case, with each entry taken from GreekResources.
        Select Case evType
            Case eventCategoryType.NO_EVENT
                Return GreekResources.catNo
            Case eventCategoryType.FAULT_EVENT
                Return GreekResources.catFault
            Case eventCategoryType.GENERAL_EVENT
                Return GreekResources.catGeneral
            Case eventCategoryType.NORMAL_EVENT
                Return GreekResources.catNormal
            Case eventCategoryType.ALARM_EVENT
                Return GreekResources.catAlarm
            Case eventCategoryType._FIRE_EVENT
                Return GreekResources.catFire
            Case eventCategoryType.WARNING_EVENT
                Return GreekResources.catWarning
            Case eventCategoryType.INFO
                Return GreekResources.catInfo
            Case eventCategoryType.EMERGENCY_EVENT
                Return GreekResources.catEmergency
            Case eventCategoryType.TEST_EVENT
                Return GreekResources.catTest
            Case Else
                Return evType.ToString
        End Select
    End Function
    ''' <summary>
    ''' Same Object return and the same category list as GetCategoryTextEnglish. Any category added
    ''' there must also be added here.
    ''' </summary>
    Private Function GetCategoryTextNorwegian(ByVal evType As eventCategoryType)
        ' Mirrors the English mapper case for case, with each entry taken from NorwegianStrings.
        Select Case evType
            Case eventCategoryType.NO_EVENT
                Return NorwegianStrings.catNo
            Case eventCategoryType.FAULT_EVENT
                Return NorwegianStrings.catFault
            Case eventCategoryType.GENERAL_EVENT
                Return NorwegianStrings.catGeneral
            Case eventCategoryType.NORMAL_EVENT
                Return NorwegianStrings.catNormal
            Case eventCategoryType.ALARM_EVENT
                Return NorwegianStrings.catAlarm
            Case eventCategoryType._FIRE_EVENT
                Return NorwegianStrings.catFire
            Case eventCategoryType.WARNING_EVENT
                Return NorwegianStrings.catWarning
            Case eventCategoryType.INFO
                Return NorwegianStrings.catInfo
            Case eventCategoryType.EMERGENCY_EVENT
                Return NorwegianStrings.catEmergency
            Case eventCategoryType.TEST_EVENT
                Return NorwegianStrings.catTest
            Case Else
                Return evType.ToString
        End Select
    End Function
    ''' <summary>
    ''' Same Object return and the same category list as GetCategoryTextEnglish. Any category added
    ''' there must also be added here.
    ''' </summary>
    Private Function GetCategoryTextSwedish(ByVal evType As eventCategoryType)
        ' Mirrors the English mapper case for case, with each entry taken from SwedishStrings.
        ' SwedishStrings also supplies the event and gateway texts, so one resource class holds
        ' all Swedish display text used in this module.
        Select Case evType
            Case eventCategoryType.NO_EVENT
                Return SwedishStrings.catNo
            Case eventCategoryType.FAULT_EVENT
                Return SwedishStrings.catFault
            Case eventCategoryType.GENERAL_EVENT
                Return SwedishStrings.catGeneral
            Case eventCategoryType.NORMAL_EVENT
                Return SwedishStrings.catNormal
            Case eventCategoryType.ALARM_EVENT
                Return SwedishStrings.catAlarm
            Case eventCategoryType._FIRE_EVENT
                Return SwedishStrings.catFire
            Case eventCategoryType.WARNING_EVENT
                Return SwedishStrings.catWarning
            Case eventCategoryType.INFO
                Return SwedishStrings.catInfo
            Case eventCategoryType.EMERGENCY_EVENT
                Return SwedishStrings.catEmergency
            Case eventCategoryType.TEST_EVENT
                Return SwedishStrings.catTest
            Case Else
                Return evType.ToString
        End Select
    End Function

    ''' <summary>
    ''' Dispatches category text in the same way GetEventDescriptionByLanguage dispatches event
    ''' text. Because this function is declared As String, the Object returned by each private
    ''' mapper is converted to String on return.
    ''' </summary>
    Public Function GetCategoryTextByLanguage(ByVal evType As eventCategoryType, ByVal lang As String) As String
        Select Case lang
            Case AppStrings.LD()
                Return GetCategoryTextEnglish(evType)
            Case AppStrings.LanguageOption2()
                Return GetCategoryTextGreek(evType)
            Case AppStrings.LE()
                Return GetCategoryTextNorwegian(evType)
            Case AppStrings.LanguageOption4()
                Return GetCategoryTextSwedish(evType)
            Case Else
                ' Each dispatcher takes its format string from its own AppStrings getter (oK here,
                ' oj for events), so the message for an unknown language can differ per kind of
                ' text. Keep the getter matched to its dispatcher when copying this pattern.
                Return String.Format(AppStrings.oK(), lang)
        End Select
    End Function
#End Region

#Region "Get Translated Gateway Status Strings"
    ''' <summary>
    ''' Only two gateway states have translations. Any other GatewayStatus value falls through to
    ''' the enum's own name, in every language.
    ''' </summary>
    Private Function GetGatewayStatusTextEnglish(ByVal evType As GatewayStatus)
        Select Case evType
            Case GatewayStatus.Connection_Ok
                Return LocalizedStrings.connectionOk
            Case GatewayStatus.Connection_Lost
                Return LocalizedStrings.connectionLost
            ' An unlisted GatewayStatus value is returned as its ToString text. Like the other
            ' mappers, this function returns Object, and the caller converts the result to String.
            Case Else
                Return evType.ToString
        End Select
    End Function
    ''' <summary>
    ''' Greek counterpart of the gateway status mapper, with the same two cases and the same
    ''' fallback.
    ''' </summary>
    Private Function GetGatewayStatusTextGreek(ByVal evType As GatewayStatus)
        Select Case evType
            Case GatewayStatus.Connection_Ok
                Return GreekResources.connectionOk
            Case GatewayStatus.Connection_Lost
                Return GreekResources.connectionLost
            Case Else
                Return evType.ToString
        End Select
    End Function
    ''' <summary>
    ''' Norwegian counterpart of the gateway status mapper, with the same two cases and the same
    ''' fallback.
    ''' </summary>
    Private Function GetGatewayStatusTextNorwegian(ByVal evType As GatewayStatus)
        Select Case evType
            Case GatewayStatus.Connection_Ok
                Return NorwegianStrings.connectionOk
            Case GatewayStatus.Connection_Lost
                Return NorwegianStrings.connectionLost
            Case Else
                Return evType.ToString
        End Select
    End Function
    ''' <summary>
    ''' Swedish counterpart of the gateway status mapper, with the same two cases and the same
    ''' fallback.
    ''' </summary>
    Private Function GetGatewayStatusTextSwedish(ByVal evType As GatewayStatus)
        Select Case evType
            Case GatewayStatus.Connection_Ok
                Return SwedishStrings.connectionOk
            Case GatewayStatus.Connection_Lost
                Return SwedishStrings.connectionLost
            Case Else
                Return evType.ToString
        End Select
    End Function

    ''' <summary>
    ''' Dispatches gateway status text using the same four language options, in the same order, as
    ''' the other dispatchers. Since the Select uses text comparison, letter case in lang does not
    ''' matter.
    ''' </summary>
    Public Function GetGatewayStatusTextByLanguage(ByVal evType As GatewayStatus, ByVal lang As String) As String
        Select Case lang
            Case AppStrings.LD()
                Return GetGatewayStatusTextEnglish(evType)
            Case AppStrings.LanguageOption2()
                Return GetGatewayStatusTextGreek(evType)
            Case AppStrings.LE()
                Return GetGatewayStatusTextNorwegian(evType)
            Case AppStrings.LanguageOption4()
                Return GetGatewayStatusTextSwedish(evType)
            Case Else
                ' An unknown language here uses the format string from AppStrings.ok, which is a
                ' different getter from the oK used by the category dispatcher. Because Visual
                ' Basic identifiers ignore case, calling these two getters depends on how they are
                ' declared in AppStrings.
                Return String.Format(AppStrings.ok(), lang)
        End Select
    End Function
#End Region

#Region "Get Translated PointType Strings"
    ''' <summary>
    ''' Three PointType members are translated. A new point type added to the enum shows its
    ''' declared name until a case is added to each of the four point-type mappers.
    ''' </summary>
    Private Function GetPointTypeTextEnglish(ByVal evType As PointType)
        Select Case evType
            Case PointType.Luminaire
                Return LocalizedStrings.luminairePointType
            Case PointType.Extender
                Return LocalizedStrings.extenderPointType
            Case PointType.WirelessIO
                Return LocalizedStrings.wirelessIOPointType
            Case Else
                ' Fallback gives the enum ToString text. For a defined member this is its
                ' identifier, for example "Extender" if its case were removed.
                Return evType.ToString
        End Select
    End Function
    ''' <summary>
    ''' Greek point-type mapper, matching the English one case for case and taking its entries from
    ''' GreekResources.
    ''' </summary>
    Private Function GetPointTypeTextGreek(ByVal evType As PointType)
        Select Case evType
            Case PointType.Luminaire
                Return GreekResources.luminairePointType
            Case PointType.Extender
                Return GreekResources.extenderPointType
            Case PointType.WirelessIO
                Return GreekResources.wirelessIOPointType
            Case Else
                Return evType.ToString
        End Select
    End Function
    ''' <summary>
    ''' Norwegian point-type mapper, matching the English one case for case and taking its entries
    ''' from NorwegianStrings.
    ''' </summary>
    Private Function GetPointTypeTextNorwegian(ByVal evType As PointType)
        Select Case evType
            Case PointType.Luminaire
                Return NorwegianStrings.luminairePointType
            Case PointType.Extender
                Return NorwegianStrings.extenderPointType
            Case PointType.WirelessIO
                Return NorwegianStrings.wirelessIOPointType
            Case Else
                Return evType.ToString
        End Select
    End Function
    ''' <summary>
    ''' Swedish point-type mapper, matching the English one case for case and taking its entries
    ''' from SwedishStrings.
    ''' </summary>
    Private Function GetPointTypeTextSwedish(ByVal evType As PointType)
        Select Case evType
            Case PointType.Luminaire
                Return SwedishStrings.luminairePointType
            Case PointType.Extender
                Return SwedishStrings.extenderPointType
            Case PointType.WirelessIO
                Return SwedishStrings.wirelessIOPointType
            Case Else
                Return evType.ToString
        End Select
    End Function

    ''' <summary>
    ''' Last of the four dispatchers, with the same order of language tests. Adding a fifth language
    ''' means adding a Case here and in the other three dispatchers, plus four new private mappers.
    ''' </summary>
    Public Function GetPointTypeTextByLanguage(ByVal evType As PointType, ByVal lang As String) As String
        Select Case lang
            Case AppStrings.LD()
                Return GetPointTypeTextEnglish(evType)
            Case AppStrings.LanguageOption2()
                Return GetPointTypeTextGreek(evType)
            Case AppStrings.LE()
                Return GetPointTypeTextNorwegian(evType)
            Case AppStrings.LanguageOption4()
                Return GetPointTypeTextSwedish(evType)
            Case Else
                ' An unknown language uses the format string from AppStrings.oL, with lang as its
                ' single argument. A lang that is empty or Nothing also reaches this branch,
                ' unless one of the four language options matches it under text comparison.
                Return String.Format(AppStrings.oL(), lang)
        End Select
    End Function
#End Region

#End Region
End Module

End Namespace
