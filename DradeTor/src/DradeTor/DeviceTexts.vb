Imports System.Runtime.InteropServices

Namespace DradeTor
''' <summary>
''' Bit masks, device codes, version formats and units of the device status classes.
''' </summary>
Public Module DeviceTexts

    Public Const BIT0 As Byte = 1 << 0
    Public Const BIT1 As Byte = 1 << 1
    Public Const BIT2 As Byte = 1 << 2
    Public Const BIT3 As Byte = 1 << 3
    Public Const BIT4 As Byte = 1 << 4
    Public Const BIT5 As Byte = 1 << 5
    Public Const BIT6 As Byte = 1 << 6
    Public Const BIT7 As Byte = 1 << 7

    ' GatewayRTStatus texts.
    Public Const sDEVICE_VERSION_UNKNOWN As String = "N/A"
    Public Const sDEVICE_VERSION_FORMAT As String = "{0}.{1}"
    Public Const sDEVICE_VERSION_FORMAT_1 As String = "{0}{1}.{2}"
    Public Const sDEVICE_TYPE_SLAVE_RPM As String = "RPM"
    Public Const sDEVICE_TYPE_SLAVE_ADDRESSABLE As String = "Addressable"
    Public Const sDEVICE_TYPE_GATEWAY_IXNERIA As String = "Gateway"
    Public Const sDEVICE_TYPE_SNIFFER As String = "Sniffer"
    Public Const sGATEWAY_TIME_TO_SEND_SUFIX As String = " s"
    ' The two Gateway_Type texts an unknown IP gateway may report.
    Public Const Gateway_Type_IP As String = sDEVICE_TYPE_GATEWAY_IXNERIA
    Public Const Gateway_Type_IP_Wifi As String = sDEVICE_TYPE_SNIFFER

    ' Model codes of the gateway and RSSI tester catalogues (the branding texts may change the
    ' gateway ones at start).
    Public ReadOnly Property sMODEL_CODE_GATEWAY_NFC As String
        Get
            Return IP_Eth_Gateway_Model_Name
        End Get
    End Property
    Public ReadOnly Property sMODEL_CODE_GATEWAY_NFCX As String
        Get
            Return IP_Wlan_Gateway_Model_Name
        End Get
    End Property
    Public ReadOnly Property sMODEL_CODE_GATEWAY_NFC_1 As String
        Get
            Return IP_Eth_Gateway_Model_Name
        End Get
    End Property
    Public ReadOnly Property sMODEL_CODE_GATEWAY_NFCX_1 As String
        Get
            Return IP_Wlan_Gateway_Model_Name
        End Get
    End Property
    Public ReadOnly Property CODE_GATEWAY_ETHERNET As String
        Get
            Return IP_Eth_Gateway_Model_Name
        End Get
    End Property
    Public ReadOnly Property CODE_GATEWAY_ETHERNET_IXNERIA As String
        Get
            Return IP_Eth_Gateway_Model_Name
        End Get
    End Property
    Public Const CODE_RSSI_TESTER As String = "RSSI"
    Public Const sMODEL_CODE_RSSI_TESTER As String = CODE_RSSI_TESTER
    Public Const sMODEL_CODE_RSSI_TESTER_1 As String = CODE_RSSI_TESTER
    ' The hex format of node UIDs and SIDs in the installation tool.
    Public Const FrmtProv As String = "X8"

    ' The hex text of a received USB buffer ends with the packet's own length byte: 57 (0x39)
    ' for a configuration report, 35 (0x23) for a status packet.
    Public Const FOOTER_OF_CONFIGFROMGW_REPORT As String = "39"
    Public Const FOOTER_OF_DC2600_REPORT As String = "23"
    Public Const IllusionPackLen_1Hex As String = FOOTER_OF_CONFIGFROMGW_REPORT
    Public Const INTOUCHPackLen_1HEX As String = FOOTER_OF_DC2600_REPORT

    Public Const stPid_ExtenderDevType As String = "Extender"
    Public Const NoStringValue As String = "-"
    Public Const VOLT_CHAR As String = " V"
    Public Const VERSION_V As String = "V{0}"

End Module

''' <summary>Tags of the luminaire status pairs (LuminaireStatus).</summary>
Public Enum Ixneria_Status_Fields_Identifiers As Byte
    STATUS = 1
    BATTERY_VOLTAGE = 2
    CHARGE_CURRENT = 3
    LAMP_CURRENT = 4
    AUTONOMY = 5
    VERSION_HIGH_DIGITS = 6
    VERSION_LOW_DIGITS = 7
    LUMINAIRE_MODEL_HIGH_AND_FLAGS = 8
    LUMINAIRE_MODEL_LOW_DIGITS = 9
    MODULE_VERSION = 10
    MODULE_TYPE_AND_FLAGS = 11
    TIME_TO_SEND = 12
    SEND_COUNTER = 13
    SID_3 = 14
    SID_2 = 15
    SID_1 = 16
    SID_0 = 17
    RF_CHANNEL = 18
    RC1181_FW_Version_HIGH_DIGITS = 19
    RC1181_FW_Version_LOW_DIGITS = 20
    DIMMING_LEVEL = 21
End Enum

''' <summary>Tags of the extender status pairs: the same numbers as the luminaire ones.</summary>
Public Enum PID As Byte
    Extender_Version_high = Ixneria_Status_Fields_Identifiers.VERSION_HIGH_DIGITS
    Extender_Version_low = Ixneria_Status_Fields_Identifiers.VERSION_LOW_DIGITS
    Extender_Module_Version = Ixneria_Status_Fields_Identifiers.MODULE_VERSION
    Extender_Module_Type_And_Flags = Ixneria_Status_Fields_Identifiers.MODULE_TYPE_AND_FLAGS
    Extender_TimeToSend = Ixneria_Status_Fields_Identifiers.TIME_TO_SEND
    Extender_SendCounter = Ixneria_Status_Fields_Identifiers.SEND_COUNTER
    Extender_SID3 = Ixneria_Status_Fields_Identifiers.SID_3
    Extender_SID2 = Ixneria_Status_Fields_Identifiers.SID_2
    Extender_SID1 = Ixneria_Status_Fields_Identifiers.SID_1
    Extender_SID0 = Ixneria_Status_Fields_Identifiers.SID_0
    Extender_RFChannel = Ixneria_Status_Fields_Identifiers.RF_CHANNEL
    Extender_RC1181_FW_Version_high = Ixneria_Status_Fields_Identifiers.RC1181_FW_Version_HIGH_DIGITS
    Extender_RC1181_FW_Version_low = Ixneria_Status_Fields_Identifiers.RC1181_FW_Version_LOW_DIGITS
End Enum

''' <summary>
''' Property names LuminaireStatus raises, the texts of its getters and their units.
''' </summary>
Public NotInheritable Class IxneriaStatusString
    Public Const Battery_Test_Running As String = "Battery_Test_Running"
    Public Const Lamp_Test_Running As String = "Lamp_Test_Running"
    Public Const Battery_Capacity_Fault As String = "Battery_Capacity_Fault"
    Public Const Lamp_Fault As String = "Lamp_Fault"
    Public Const Charger_Fault As String = "Charger_Fault"
    Public Const Mains_Fault As String = "Mains_Fault"
    Public Const In_Forced_Emergency As String = "In_Forced_Emergency"
    Public Const BATTERY_FAULT As String = "BATTERY_FAULT"
    Public Const BATTERY_CUT_OFF_STATUS As String = "BATTERY_CUT_OFF_STATUS"
    Public Const SPI_Comm_Error As String = "SPI_Comm_Error"
    Public Const Wrong_Luminaire_Type As String = "Has_Wrong_Luminaire_Type"
    Public Const RSSI_LEVEL As String = "HasLowRSSI"
    Public Const Not_Available As String = "N/A"
    ' The autonomy byte of a luminaire that has not measured it.
    Public Const Undefined As String = "FF"
    Public Const MajorMinor As String = "{0}.{1}"
    Public Const MajorMinorCarac As String = "{0}{1}.{2}"
    Public Const MajorMinorRevision As String = "{0}.{1}.{2}"
    Public Const More_Zeros_In_String As String = "0"
    Public Const Battery_Voltage_unit As String = " V"
    Public Const Charge_Current_unit As String = " mA"
    Public Const Dimming_Level_unit As String = " %"
    Public Const Rssi_with_its_unit As String = "{0} dBm"
    Public Const time_to_send_with_unit As String = " s"
End Class

''' <summary>Windows DEV_BROADCAST_PORT, read from a WM_DEVICECHANGE message.</summary>
Public NotInheritable Class DevBroadcast
    <StructLayout(LayoutKind.Sequential, CharSet:=CharSet.Unicode)>
    Public Structure DevBroadcastPort
        Public size As Integer
        Public deviceType As Integer
        Public reserved As Integer
        <MarshalAs(UnmanagedType.ByValArray, SizeConst:=64)>
        Public name As Char()
    End Structure
End Class

End Namespace
