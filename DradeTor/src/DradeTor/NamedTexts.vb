Namespace DradeTor
' Groups of formats and texts the code reaches through a group name (Messages.X, rs.X, ...).

Public NotInheritable Class Messages
    Public Const UID_HEX_FORMAT As String = "X8"
    Public Const CommunicationErrorGetSerial As String = "The serial number of the USB gateway could not be read."
    Public Const CommunicationErrorGetSerial2 As String = "The serial number of the second USB gateway could not be read."
    Public Const LOG_ERROR As String = "USB gateway"
    Public Const LOG_RECEIVED As String = "Received: "
    Public ReadOnly Shared LOG_SYSTEM As String = Support.AppStrings.SystemSourceName()
    ' Nothing goes before the serial: ProcessPackets matches it with the gateway's FTDI_Serial.
    Public Const LOG_USB As String = ""
    Public Const Space_String_Same_As_GatewayMessage As String = " "
End Class

Public NotInheritable Class MessageStrings
    Public Const titleGateways As String = "Gateways"
    ' Column names of DGVgateways used as the printer's width keys.
    Public Const colhdrDgvGatewaysDeviceID As String = "Col_GatewayDeviceID"
    Public Const colhdrDgvGatewaysCurrentGatewayPairability As String = "Col_GatewayPairability"
End Class

Public NotInheritable Class RC_GenTexts
    ' Empty: the filters search with it and the forms are cleared to it.
    Public Const text_NotAvailable As String = ""
    Public Const text_Extender_en As String = "Extender"
    ' The type text Main.Gateway.Modules writes in the same column.
    Public Const text_WirelessIO As String = "RC1181"
    ' What the unsaved-changes exit tells the loader before it starts the task manager.
    Public Shared ReadOnly __cancel As String = Support.AppStrings.ExitMessage()
End Class

Public NotInheritable Class Utils
    Public Shared ReadOnly testOverlayName As String = Support.AppStrings.pY()
    Public Shared ReadOnly ShortHour As String = Support.AppStrings.Qg()
    Public Const HexadecimalStringFormat As String = "X2"
End Class

Public NotInheritable Class MultiLanguage
    Public NotInheritable Class InterfaceText
        Public Shared ReadOnly SysTestPicBoxName As String = Utils.testOverlayName
        Public Shared ReadOnly SysTestCountDownFormat As String = Utils.ShortHour
        Public Shared ReadOnly CommTypeMulticast As String = FormTexts.AllGatewaysModule
        Public Shared ReadOnly CommDestNonAddressed As String = FormTexts.DefaultTimeToSend
        Public Const IntegerNumberFormat As String = "X8"
        Public Const GenericEmptyString As String = ""
        Public Const FormTextGatewayIPConnected As String = "{0} {1} - IP {2} - SID {3} - channel {4}"
        Public Const FormTextGatewayFTConnected As String = "{0} {1} - USB {2} - SID {3} - channel {4}"
        Public Const FormTextLuminaire As String = "{0} {1} ({2})"
        Public Const LogSysTestStartsString As String = "System test started"
        Public Const LogSysTestStartCmdRequeueTry As String = "Start command sent again at ms: "
        Public Const LogSysTestStartIdvCmdSentForTest As String = "Start command sent to single luminaires at ms: "
        Public Const LogSysTestGlobalReqStatusSent As String = "Status request broadcast at ms: "
        Public Const LogSysTestOKEnding As String = "System test ended without faults"
        Public Const LogSysTestNOKEnding As String = "System test ended with faults"
        Public Const LogSysTestCompleted As String = "System test completed"
    End Class
End Class

Public NotInheritable Class rs
    Public Const NoText As String = ""
    Public Const MacAddressSeparator As String = ":"
    Public Const NoFileName As String = ""
    Public Const FileNotLoadedMessage As String = "The selected file could not be loaded."
    ' Interfaces of this type and addresses with this first octet (link-local) are not listed.
    Public Const LoopbackInterfaceType As String = "Loopback"
    Public Const LinkLocalFirstOctet As String = "169"
    Public Const TextFileExtension As String = "txt"
    Public Const TextFileFilter As String = "Text files (*.txt)|*.txt"
End Class

Public NotInheritable Class Config
    Public Const ErrorsLogPath As String = "Controls"
    Public Const NewLine As String = vbCrLf
End Class

Public NotInheritable Class Common_Constants
    ' The tablet's serial port: DRADETOR_TABLET_PORT where set (off Windows), else COM3.
    Public Shared ReadOnly evralorComPort As String = If(Environment.GetEnvironmentVariable("DRADETOR_TABLET_PORT"), "COM3")
    Public Const errorToastTitle As String = "Tablet"
End Class

Public NotInheritable Class Constants
    Public Const HEX_FORMAT As String = "X2"
End Class

Public NotInheritable Class I18n
    Public Const DISPLAY_ADDRESSES_FORMAT As String = "X8"
End Class

Public NotInheritable Class Formats
    Public Shared ReadOnly InvariantCulture As IFormatProvider = Globalization.CultureInfo.InvariantCulture
End Class

Public NotInheritable Class NamesAndValues
    Public Const AsciiHex As String = "X2"
End Class

Public NotInheritable Class Language_NewRelease
    Public Const msgSelectDevice As String = "Select a device."
End Class

Public NotInheritable Class MsgPipeSrvEvralor
    ''' <summary>The tablet LED mode (high nibble) that signals an alarm.</summary>
    Public Enum YesNo_Alarm As Byte
        None = GenDef.TabletLedMode.LedOff
        Buzzer = GenDef.TabletLedMode.LedBlinkSlow
    End Enum
End Class

''' <summary>The events file: one ';'-separated line per event (ReceivedEvent.ToString_CSV).</summary>
Public NotInheritable Class Strings
    Public Const LogEventFileSplitChar As String = ";"
    ' A new file holds no header line, so every line the loader reads is an event.
    Public Const LogEventFileHeader As String = ""
End Class

End Namespace
