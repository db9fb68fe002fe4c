Namespace DradeTor
''' <summary>
''' Formats, placeholders, log-source names and texts that the forms and the model classes use
''' by their bare names. User texts here have no resource entry.
''' </summary>
Public Module FormTexts

    ' ---- hex formats (addresses and SIDs are 8 hex digits, bytes 2) ----
    Public Const Address_format As String = "X8"
    Public Const JustValuesAddressFormat As String = "X8"
    Public Const GatewayAddressHexStringFormat As String = "X8"
    Public Const HexadecimalStringFormat As String = "X8"
    Public Const scrEmptyString As String = ""

    ' ---- SendCommand arguments: the broadcast address and the time-to-send ----
    Public ReadOnly AllGatewaysModule As String = Support.AppStrings.KR()
    Public ReadOnly strAllDevices As String = AllGatewaysModule
    Public ReadOnly DefaultTimeToSend As String = Support.AppStrings.Jq()
    ' SendCommand2Gateway's default time-to-send; the RSSI tester sends with it too.
    Public Const DefaultGatewayTimeToSend As String = "3030"

    ' ---- language codes of Settings.Language ----
    Public ReadOnly ENGLISH As String = Support.AppStrings.LanguageOption1()
    Public ReadOnly GREEK As String = Support.AppStrings.LanguageOption2()
    Public ReadOnly NORWEGIAN As String = Support.AppStrings.LanguageOption3()
    Public ReadOnly SWEDISH As String = Support.AppStrings.LanguageOption4()

    ' ---- placeholders and name prefixes of the insert forms ----
    Public Const defaultUnregDevName As String = ""
    Public Const frmMain_scancommaddress As String = defaultUnregDevName
    Public Const frmMain_scanlum As String = "Luminaire "
    Public Const frmMain_scanwlum As String = "Extender "
    Public Const frmMain_scanwrlio As String = "Wireless IO "
    Public Const frmMain_scanwio As String = "Wireless IO "
    Public Const NoNameWasGiven As String = ""
    Public Const NoIpWasGiven As String = ""
    Public Const NoSerialNumberWasGiven As String = ""
    Public Const NoDescriptionWasGiven As String = ""
    Public Const NoConnectionTypeWasGiven As String = ""
    Public Const NoAddressWasNotFound As String = ""
    Public Const EMPTY_STRING As String = ""
    Public Const decPoint As Char = "."c
    Public Const plusSign As Char = "+"c
    Public Const QuestionMark As String = "?"
    Public Const strfrmtmsgbox As String = "{0} {1} ({2})?"
    Public Const strOk As String = "OkPicBox"
    Public Const toskInstallationToolScanStarted As String = "ScanStarted"
    Public Const PROCENTUL As String = "%"
    Public Const NA As String = "N/A"
    Public Const InsertFloorPlanTitleFMT As String = "{0}: {1}"

    ' ---- the models a detected device gets (the codes the same statements use) ----
    Public ReadOnly c_DEFAULT_NEW_LUM As String = Support.AppStrings.ModelCode1()
    Public Const c_DEFAULT_NEW_EXTENDER As String = "M41RF22A"
    Public Const c_DEFAULT_NEW_WIRELESSIO As String = "1PNL"
    ' The ConnectionType of the USB line of the gateway catalogue.
    Public Const UsbConnectionTypeText As String = "USB"

    ' ---- installation wizard rows ----
    Public Const unregGwayName As String = "Not registered gateway"
    Public Const unregGwayUidSid As String = "N/A"
    Public Const CLS_VIA_USB As String = "USB"
    Public Const NonOnboardRouterGatewayDesc As String = "Gateway behind a Wi-Fi router"
    Public Const NonOnboardRouter2GatewayDesc As String = "Gateway behind a mobile router"
    Public Const NonOnboardWiFiGatePseudoSerialNumber As String = "N/A"
    Public Const NonOnboardGPRSGatePseudoSerialNumber As String = "N/A"
    Public Const NONOBGWAY_IP_PSEUDONUM As String = "N/A"

    ' ---- e-mail help pages (OpenInBrowser's address; the title shows heading: link text) ----
    Public Const strConfigureGmail As String = "https://support.google.com/mail/answer/7126229"
    Public Const strConfigureYahoo As String = "https://help.yahoo.com/kb/SLN4075.html"
    ' A search for the SMTP host and port of the provider named after it.
    Public Const strHostPortConfig As String = "https://duckduckgo.com/?q=smtp+server+host+port+"
    Public Const strGmail As String = "gmail"
    Public Const strYahoo As String = "yahoo"
    Public Const strArticle1Part1 As String = "{0}: {1}"
    ' The naming-file export dialog.
    Public Const strExportNameFileSuffix As String = "txt"
    Public Const strExportNameFileDefaultName As String = "Text files (*.txt)|*.txt"
    Public Const msgBackgroundImageFilter As String = "Image files|*.bmp;*.jpg;*.jpeg;*.png;*.gif"

    ' ---- sources of the errors log ----
    Public Const App_Executable_Path As String = "Installation wizard"
    Public Const ApplicationErrors As String = "Application"
    Public Const StackTraceBlockSeparator As String = vbCrLf
    Public Const CLASS_NAME As String = "Wi-Fi"
    Public Const _ModuleCodeGateway As String = "Gateway"
    Public Const errCode_FAIL_ADD_WLESSLUM As String = "Add luminaire"
    Public Const errCode_FAIL_ADD_WLESSEXT As String = "Add extender"
    Public Const errCode_FAIL_ADD_WIO As String = "Add wireless IO"
    Public Const errCode_RESTORE_IMG_INFO_INSERTWIZARD As String = "Insert point images"
    Public Const strLogErrorGuiCrash As String = "User interface"
    Public Const CS As String = vbCrLf
    Public Const lf As String = vbCrLf

    ' ---- the general report and the print tables of MasterPanel ----
    Public Const msgGeneralReportTitle As String = "General report"
    Public Const msgDateHeader As String = "Date: "
    Public Const msgTimeSeparator As String = ", time: "
    Public Const msg1ParamNormal As String = "{0}: {1}"
    Public Const msgNotAvailable As String = NA
    Public Const EmergencyHeader As String = "Emergency input"
    Public Const EmergencyNotAvailableHeader As String = NA
    Public Const _DefaultTechInfo As String = ""
    Public Const _DefaultTechTelephone As String = ""

    ''' <summary>
    ''' Message texts looked up by key; an unknown key gives the key itself.
    ''' </summary>
    Public Function GetKey(key As String) As String
        Select Case key
            Case "Gateway_ReachMaxDevices" : Return "The gateway "
            Case "Gateway_ReachMaxDevices2" : Return " already holds the most devices allowed: "
            Case "Message_Wrong_model_id_detected" : Return "The luminaire {0} reports the unknown model {1}."
            Case "New_Luminaires_wrong_model" : Return "A new luminaire reports an unknown model."
            Case Else : Return key
        End Select
    End Function

    ''' <summary>
    ''' Texts numbered in the older code: 117, the value of a wireless IO's timeout event, and
    ''' 1105, the gateway of a device no gateway lists. Both are the placeholder the extender
    ''' code writes in the same places.
    ''' </summary>
    Public Function MovedToResString(id As Integer) As String
        Return NoStringValue
    End Function

    Public Function Lecture(id As Integer) As String
        Return MovedToResString(id)
    End Function

End Module

''' <summary>The keys of the IP settings form: each is the language whose texts its branch loads.</summary>
Public NotInheritable Class Language
    Public Shared ReadOnly English As String = Support.AppStrings.LanguageOption1()
    Public Shared ReadOnly Greek As String = Support.AppStrings.LanguageOption2()
    Public Shared ReadOnly Norwegian As String = Support.AppStrings.LanguageOption3()
End Class

Public NotInheritable Class msg
    Public Const MSG1193 As String = "The wireless networks could not be read."
End Class

End Namespace
