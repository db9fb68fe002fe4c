Imports System.Drawing

Namespace DradeTor
Public Module GenDef

    Public Enum SWFlavors
        GR7600 = 0
        Ixneria
    End Enum
    Public Const SoftwareFlavor As Short = 1

    Public Enum Command As Byte
        _REQUEST_STATUS = 1
        _START_LAMP_TEST = 16
        _START_BATTERY_TEST = 17
        _STOP_TEST = 18
        _RESET_FAULTS = 19
        _RESET_SOFTWARE = 20
        _DIMMING_LEVEL_0 = 32
        _DIMMING_LEVEL_20 = 33
        _DIMMING_LEVEL_40 = 34
        _DIMMING_LEVEL_60 = 35
        _DIMMING_LEVEL_80 = 36
        _DIMMING_LEVEL_100 = 37
        _DALI_START_IDENTIFICATION = 48
        _FORCED_EMERGENCY = &H31
        _CLOSE_LAMP = &H40
        _INIHIBIT_LUMINARY = &H81
        ' Node commands of the program's own numbering: update the network settings now (with a
        ' ModuleCommand), and set the blink mode of a Wireless IO (the IOCommand argument).
        _UPDATE_NOW = &H41
        _SET_BLINK_MODE = &H42
    End Enum

    ' Light state
    Public Enum LuminaireSignState
        [OK] = 0
        Fault
        Emergency
        [Test]
    End Enum

    Public Enum WlessNodeType
        _LUMINAIRE = 4
        _EXTENDER = 5
        _WIRELESSIO = 7
    End Enum

    Public Enum ScheduledReportInterval
        Weekly
        TwiceAmonth
        Monthly
    End Enum

    ' Gr7600 and Extender -> GUI
    Public Enum eventDescription
        'Normal events
        NO_FAULT = 0

        'New ones for R1.6
        SHORT_CIRCUIT_FAULT = 1
        OPEN_CIRCUIT_FAULT = 2
        OVERCHARGE_FAULT = 3
        UNDERCHARGE_FAULT = 4
        DISCONNECTED_BATTERY_FAULT = 5
        DISCONNECTED_SCI_FAULT = 6
        ILLEGAL_SCI_FAULT = 7
        NO_AC_FAULT = 8
        REMOVED_SENSOR_FAULT = 9

        ' for R1.6 events
        EEPROM_FAULT = 10
        VCC_FAULT = 11
        RAM_FAULT = 12
        RESET_FAULT = 13
        KEYBOARD_FAULT = 14
        ' for R1.6 Loop
        LOOP_VCC_FAULT = 17
        EARTH_FAULT = 18

        ' Gas
        WRONG_DATA = 19
        NOT_CONNECTED_UNIT_FAULT = 20
        START = 21
        RESET = 22
        DELETE_RECORD = 23
        BATTERY_BAT_RESISTANCE = 24
        AUX_RELAY = 27

        '  Loop Status Description values
        DISCONNECTED_FAULT = 30
        NOT_CONNECTED_FAULT = 31
        NOT_REGISTERED_FAULT = 32
        CONFLICT_DATA_FAULT = 33
        WRONG_POINT_TYPE_FAULT = 34
        DO_NOT_RESPOND_FAULT = 35
        NO_CORESPONDING_ZONES_FAULT = 36
        NO_COMMINICATION_WITH_MASTER = 37

        ' The warnings numeric identificators are confusing across distinct project components:
        ' GUI <--> Gateway <-IR-> Luminaire <--> Extender <--> Tablet <--> Wireless_IO
        FIRE_ALARM = 51
        EXIT_TECH_MENU = 53
        ENTER_TECH_MENU = 55
        TELEPHONE_LINE = 57
        ACTIVE = 58
        ACTIVATED = ACTIVE
        INACTIVE = 59
        DEACTIVATED = INACTIVE
        RESET_CODES = 60
        TIME_DATE_WAS_NOT_SET = 61
        ANNUAL_SERVICE = 66
        SYSTEM_CUT_OFF = 73
        RAM_OK = 74
        RTC_WAS_SET = 75
        ANNUAL_SERVICE_DONE = 76
        RESET_BY_USER = 84
        LAMP_FAULT_ = 85
        BATTERY_CAPACITY_ = 86
        BATTERY = 87
        CHARGER = 88
        ' -------------- Hockeystick Luminaire to support new events in R1.7  ----------------------------------------
        LUMINARY_COMMUNICATION_WITH_ADAPTOR = 89
        NO_CONNECTION_WITH_SCREEN = 90
        HI_LOOP_VOLTAGE = 91
        INHIBIT_MODE = 92
        INHIBIT_MODE_DISABLE = 93
        EMERGENCY = 94
        CHARGING = 95
        OFF_COMMAND_ENABLE = 96
        OFF_COMMAND_DISABLE = 97
        ' -------------- Hockeystick Luminaire to support new events in R1.7  ----------------------------------------

        FUNCTION_TEST = 98

        CAPACITY_TEST = 99
        DISABLE = 100
        WRONG_LUMINARY = 101
        CORRECT_LUMINARY = 102
        GOOD_DATA = 103
        SYSTEM_STARTED = 104
        NOT_REGISTERED = 105
        AT_LEAST_1_IN_EMERGENCY = 106
        ADMIN_LOGGED_IN = 107
        ADMIN_LOGGED_OUT = 108
        EVENTS_CLEARED = 109
        LUMINAIRES_STATUS_RESET = 110
        NEW_FILE_STARTED = 111

        BROADCASTED_CMD = 112
        LUMINAIRES_RESET = 113

        LOW_RSSI = 114
        HIGH_EVENTS_PERCENTAGE = 115
        COMMUNICATION_TIMEOUT = 116

        LAMP_TEST_RESULT_OK = 117
        LAMP_TEST_RESULT_FAULT = 118
        STOP_TEST_RESULT_OK = 119
        STOP_TEST_RESULT_FAULT = 120
        BROADCASTED_CMD_REQUEST_STATUS = 121
        BROADCASTED_CMD_START_LAMP_TEST = 122
        BROADCASTED_CMD_START_BATTERY_TEST = 123
        BROADCASTED_CMD_STOP_TEST = 124
        BROADCASTED_CMD_RESET_FAULTS = 125
        BROADCASTED_CMD_RESET_SOFTWARE = 126
        BROADCASTED_CMD_DIMMING_LEVEL_0 = 127
        BROADCASTED_CMD_DIMMING_LEVEL_20 = 128
        BROADCASTED_CMD_DIMMING_LEVEL_40 = 129
        BROADCASTED_CMD_DIMMING_LEVEL_60 = 130
        BROADCASTED_CMD_DIMMING_LEVEL_80 = 131
        BROADCASTED_CMD_DIMMING_LEVEL_100 = 132
        BROADCASTED_CMD_START_IDENTIFICATION = 133
        BROADCASTED_CMD_CLOSE_LAMP = 134
        BROADCASTED_CMD_INIHIBIT_LUMINARY = 135
        BATTERY_CUT_OFF = 136
        BATTERY_TEST_RESULT_OK = 137
        BATTERY_TEST_RESULT_FAULT = 138
        LAMP_TEST_RUNNING = 139
        BATTERY_TEST_RUNNING = 140

        AT_LEAST_1_IN_TEST = 141

        'special events for the tablet installation tool
        SENT_DEVICE_RESET = 142
        SENT_CHANNEL_IS_BUSY = 143
        SENT_ACK = 144

        SYSTEM_STOPPED = 145
        LAMP_TEST_POSTPONED_DUE_TO_BATTERY_TEST_RUNNING = 146

        FORCED_EMERGENY_RESULT_OK = 147
        FORCED_EMERGENCY_RESULT_FAULT = 148

        BROADCASTED_CMD_FORCED_EMERGENCY = 149
    End Enum

    Public Const _DEFAULT_BATTERY_CUTOFF_DEBOUNCE As Integer = 0

    Public Const _DEFAULT_EMERGENCY_DEBOUNCE As Integer = 0
    Public Const _DEFAULT_TEST_DEBOUNCE As Integer = 0
    Public Const _DEFAULT_FAULT_DEBOUNCE As Integer = 3
    Public Const _MIN_FAULT_DEBOUNCE As Integer = 0
    Public Const _MAX_FAULT_DEBOUNCE As Integer = 10

    Public Const _DEFAULT_TIMEOUT_COUNTER_LIMIT As Integer = 10800
    Public Const _MIN_TIMEOUT_COUNTER_LIMIT As Integer = 620
    Public Const _MAX_TIMEOUT_COUNTER_LIMIT As Integer = 20000

    Public Const _DEFAULT_RSSI_LEVEL_LIMIT_TO_REPORT As Integer = -92
    Public Const _MIN_RSSI_LEVEL_LIMIT_TO_REPORT As Integer = -94
    Public Const _MAX_RSSI_LEVEL_LIMIT_TO_REPORT As Integer = -90

    Public Enum GatewayConnType
        FTDI
        IP
        ' Other names of the FTDI (USB) connection.
        USB = FTDI
        SERIAL_FTD2XX = FTDI
    End Enum

    Public Enum GatewayStatus
        Connection_Ok
        Connection_Lost
    End Enum

    Public Enum MF_Device_Function
        _UNASSIGNED
        _GATEWAY
        _INSTALLATION_TOOL
        _RSSI_TESTER
        _SPECTRUM_ANALYSER
    End Enum

    Public Enum NetconfigUpdateState As Byte
        _NO_UPDATE = 0
        _WLESS_NODES_SCHEDULE_UPDATE = 1
        _WLESS_NODES_UPDATE_NOW = 2
        _UPDATE_GATEWAY = 3
        _NETCONFIG_CANCEL = 4
    End Enum

    Public Enum ModuleCommand As Byte
        _DO_NOTHING = 0
        _UPDATE_NOW = 1
        _CANCEL_UPDATE = 2
        _NEW_ID = 3
        _RESET_DEFAULTS = 4
    End Enum

    ' used only to send commands in a broadcast way to the whole network devices
    Public Enum GatewayCommand As Byte
        _REQUEST_STATUS = 1
        _RESET_SOFTWARE = 2
    End Enum

    Public Enum IOCommand As Byte
        _DO_NOTHING = 0
        _1ON_2ON = 134
        _1ON_2OFF = 130
        _1OFF_2ON = 132
        _1OFF_2OFF = 128
    End Enum

    ' values able to be defined in App.Config
    Public Const _MIN_DEVICES_PER_GATEWAY_MAX_LIMIT As Integer = 0
    Public Const _MAX_DEVICES_PER_GATEWAY_MAX_LIMIT As Integer = 1000

    Public Const _MANUFACTURER_PASS As String = "MANUFACTURER_PASSWORD_HASH_PLACEHOLDER"

    Public dbpFloorPlansContainer_User_Location As Point = New Point(15, 11)
    Public dbpFloorPlansContainer_User_Size As Size = New Size(830, 472)
    Public dbpFloorPlansContainer_Admin_Location As Point = New Point(15, 138)
    Public dbpFloorPlansContainer_Admin_Size As Size = New Size(830, 365)

    Public _DefaultAdminPassword As String = "496A9BEE221E95E285865162B5"

    Public IP_Eth_Gateway_Model_Name As String = "IPGW"
    Public IP_Wlan_Gateway_Model_Name As String = "IPWF"
    Public USB_Gateway_Model_Name As String = "USBF"
    Public _Extender_Model_Name As String = "N309"

    Public _WirelessIO_Model_Name As String = "DTB-4.3"
    Public _AppConfigFileExt As String = ".ecf"
    Public _AppPersistentStatusFileExt As String = ".pst"
    Public _AppEventsFileExt As String = ".evt"
    Public _AppConfigFilesFilter As String = "eCentre Files"
    Public _AppPersistentStatusFilesFilter As String = "*.*"
    Public _AppEventsFilesFilter As String = "*.*"
    Public _EmailNotificationSubject As String = "Automatic Notification from GR7600 - Ixneria"
    'Array containing the different percentages in which the EM dimming level can be set based on the TM scale from 0 to 4
    Public EmergencyBrightnessLevels As Byte() = {10, 20, 30, 40, 50, 60, 70, 80, 90, 100}
    Public _AppFilesDir As String = "/DradeTor/"
    Public _AppLogFilesDir As String = _AppFilesDir & "Events/"
    Public _AppName As String = "Honeywell eCentre"
    Public _AppCompany As String = "HONEYWELL"
    Public _UpdaterAppName As String = "eCentre Updater"
    Public _AppSetupNameBeginning As String = "eCentre_"
    Public RfChannels_Allowed As Integer() = {2, 3, 4, 5, 8, 9, 10, 11, 13, 15, 17, 18}

    ' ---- Names the callers use: keys, formats, addresses and program names ----
    Public Const String_Empty As String = ""
    Public Const Hex_String_Prefix As String = ""
    Public Const FORMAT_hex_value As String = "X2"
    Public Const FORMAT_hex_no4bytes As String = "X8"
    ' The radio module answers a channel command with this one character.
    Public Const Response_to_Channel_Command As String = ">"
    ' The broadcast address every gateway forwards, and the module address (time-to-send 0).
    Public Const GatewayAddress As UInteger = &HFFFFFFFFUI
    Public Const ModuleAddress As UInteger = 0UI
    Public ReadOnly globalCultureInfo As Globalization.CultureInfo = Globalization.CultureInfo.InvariantCulture
    Public ReadOnly SystemCultureInfo As Globalization.CultureInfo = globalCultureInfo
    Public ReadOnly defSystem As String = Support.AppStrings.SystemSourceName()

    ' The language codes kept in Settings.Language.
    Public Class UiLang
        Public Class UiLang
            Public Shared ReadOnly TelmerioLang As String = Support.AppStrings.LanguageOption1()
            Public Shared ReadOnly TelmerioGreek As String = Support.AppStrings.LanguageOption2()
            Public Shared ReadOnly Norwegian As String = Support.AppStrings.LanguageOption3()
            Public Shared ReadOnly Swedish As String = Support.AppStrings.LanguageOption4()
        End Class
    End Class
    Public ReadOnly g_sKey_ENGLISH As String = UiLang.UiLang.TelmerioLang
    Public ReadOnly g_sKey_GREEK As String = UiLang.UiLang.TelmerioGreek

    Public Const g_sKey_ERROR As String = "Error"
    Public Const g_sKey_vbcrlf As String = vbCrLf
    Public ReadOnly g_sKey_BACKSLASH As String = IO.Path.DirectorySeparatorChar
    Public Const g_sKey_SORTING_TAB_TAG As String = "Sorting"
    Public Const g_sKey_WRONGFILE_EXTENSION1 As String = "The file with the extension "
    Public Const g_sKey_WRONGFILE_EXTENSION2 As String = " could not be read: it is damaged or is not a configuration file."
    Public Const g_sKey_WRONGFILE_EXTENSION2_OLD As String = " could not be read: it is damaged or is not a backup configuration file."
    Public Const g_sKey_FILE_EXTENSION1 As String = "The imported file with the extension "
    Public Const g_sKey_FILE_EXTENSION2 As String = " is damaged."
    Public Const g_sKey_IMPORT_FILE_EXTENSION2 As String = " could not be imported."
    Public Const g_sKey_IMPORT_FROM_SAVEFILEVER1 As String = "SaveFileVer1"
    Public Const g_sKey_IMPORT_FROM_CENTRALIZED_WORKING_FILE As String = "CentralizedWorkingFile"
    Public Const g_sKey_IMPORTING_VERSION_DIFFER_FROM_APP_VERSION1 As String = "This file was saved by another version of "
    Public Const g_sKey_IMPORTING_VERSION_DIFFER_FROM_APP_VERSION2 As String = ". File version: "
    ' Both import structures are configuration files.
    Public ReadOnly Property sEncr_JSON_SaveFilever1 As String
        Get
            Return _AppConfigFileExt
        End Get
    End Property
    Public ReadOnly Property sEncr_JSON_Centralized_working_file As String
        Get
            Return _AppConfigFileExt
        End Get
    End Property

    ' The serialized property names of FileSaveTemplate.Master, MasterPanel and Gateway.
    Public Const JSON_ROOT_MASTER As String = "Master"
    Public Const JSON_GATEWAY_LIST As String = "Gateways"
    Public Const JSON_LUMINAIRES_LIST As String = "WLessLuminairies"
    Public Const JSON_EXTENDER_LIST As String = "Extenders"
    Public Const JSON_WLESSIO_LIST As String = "WirelessIOs"

    Public Class UnicodeChars
        Public Const BulletChar As Char = ChrW(&H2022)
    End Class

    ' The wizard's steps are the network-configuration states.
    Public Enum ProgressStates As Byte
        _STEP_1_WLESS_NODES_UPDATE_SCHEDULE = NetconfigUpdateState._WLESS_NODES_SCHEDULE_UPDATE
        _STEP_2_WLESS_NODES_UPDATE_NOW = NetconfigUpdateState._WLESS_NODES_UPDATE_NOW
        _STEP_3_GATEWAY_UPDATE = NetconfigUpdateState._UPDATE_GATEWAY
        _STEP_4_NETCONFIG_CANCELATION = NetconfigUpdateState._NETCONFIG_CANCEL
    End Enum

    ' Windows tools started from the settings tab, and the task manager left to the user when
    ' the program stops on the tablet.
    Public Const _WindowsDateTimePanel As String = "timedate.cpl"
    Public Const _WindowsNetworkConnectionsPanel As String = "ncpa.cpl"
    Public Const _WindowsRunDll32 As String = "rundll32.exe"
    Public Const _WindowsLibraryRunDLL_Arguments As String = "shell32.dll,Control_RunDLL desk.cpl,,1"
    Public Const _TaskManFileName As String = "taskmgr.exe"
    Public Const _TaskManArguments As String = ""

    ' Names FrmMain.TabletStatusAndShutdown gives the tablet battery controls.
    Public Const _ControlName_MainForm_BatteryIndicatorsContainerFlowLayoutPanel As String = "pannTabletParams"
    Public Const _ControlName_MainForm_BatteryIndicatorInstance As String = "TabletConfig_BatteryIndicatorTabletInfo"
    Public Const _ControlName_MainForm_BatteryIndicatorInstance_PercentageLabel As String = "ValueNameLabel"
    ' ---- end of those names ----

    Public Enum enCel
        Address = 0
        Zone
        Name
        Type
        Installed
        Luminaire
        Duration
        Maintained
        Notes
        IDkey
    End Enum

    Public Enum eventSource As Integer
        SOURCE_NO = 0
        SOURCE_BATTERY
        SOURCE_PANEL
        SOURCE_ZONE
        SOURCE_CHARGER
        SOURCE_EXTENSION
        SOURCE_CODE
        SOURCE_POINT
        SOURCE_LOOP
        SOURCE_OUTPUT_A
        SOURCE_OUTPUT_B
        SOURCE_OUTPUT_C
        SOURCE_OUTPUT_D
        SOURCE_TIMERS
        SOURCE_OUTPUTS
        SOURCE_GATEWAY
        SOURCE_LUMINAIRE
        SOURCE_SYSTEM
        SOURCE_EXTENDER
        SOURCE_TABLET
        SOURCE_WIRELESS_IO
    End Enum

    Public Enum eventCategoryType As Integer
        NO_EVENT = 0
        FAULT_EVENT
        GENERAL_EVENT
        NORMAL_EVENT
        ALARM_EVENT
        _FIRE_EVENT
        PANIC_EVENT = 7
        WARNING_EVENT
        BYPASS_EVENT
        SILENT_ALARM_EVENT
        INFO
        EMERGENCY_EVENT
        TEST_EVENT
    End Enum

    Public Enum PacketType As Integer
        _SerialData
        _Event
    End Enum

    Public Enum PointType As Integer
        Luminaire
        Extender
        WirelessIO
    End Enum

    Public Enum FunctionTestDayInterval As Integer
        EveryDay
        EveryOtherDay
        EverySunday
        EveryMonday
        EveryTuesday
        EveryWednesday
        EveryThursday
        EveryFriday
        EverySaturday
        Weekdays
        Weekends
    End Enum

    Public Enum TabletBuzzerMode
        BuzzerOff = 0
        Beep1PerSec = 1
        Beep3PerSec = 2
        Beep5PerSec = 4
        BeepContinuous = 8
    End Enum

    Public Enum TabletLedMode
        LedOff = 0
        LedOn = 16
        LedBlinkFast = 32
        LedBlinkSlow = 64
    End Enum

End Module
End Namespace
