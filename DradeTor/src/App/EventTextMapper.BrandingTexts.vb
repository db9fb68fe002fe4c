Imports DradeTor

Namespace App
Partial Module EventTextMapper

    ' The linear map of BatteryIndicator.ConvertRange under the names other callers use.
    Public ReadOnly MapRange As Func(Of Double, Double, Double, Double, Double, Integer) = AddressOf BatteryIndicator.ConvertRange
    Public ReadOnly mapValue As Func(Of Double, Double, Double, Double, Double, Integer) = MapRange
    Public ReadOnly MapSmallRangeToBig As Func(Of Double, Double, Double, Double, Double, Integer) = MapRange

    ' The main and the backup extension of a configuration file (FileActions).
    Public ReadOnly appConfigFileExt As Func(Of String, String) = AddressOf FORMAT_EXT
    Public ReadOnly appCfgFileExtAsSeen As Func(Of String, String) = AddressOf FORMAT_BACKUP_EXT

    ' Texts that no language resource holds.
    Public msgSystemWillShutdown As String = "The tablet battery is cut off: the system will shut down."
    Public msgSystemWillNoLongerShutdown As String = "The tablet power is back: the system will no longer shut down."
    Public msgIxneriaUpdatePerform As String = "A newer version was found on the USB drive. Update now?"
    Public msgIxneriaUpdaterNotFound As String = "The update program was not found: "
    Public msgIxneriaUpdateFileVersionNotNewer As String = "The version on the USB drive is not newer than the one installed."
    Public msgIxneriaNotFoundOnUSBNoDrives As String = "No USB drive was found."
    Public msgIxneriaNotFoundOnUSB As String = "No update was found on the USB drives ("
    Public msgIxneriaNotFoundOnUSB_p2 As String = " files searched)."
    Public msgModifyFloorPlanNameError As String = "The floor plan could not be found."
    Public msgLampTestSpecialWarning As String = "A lamp test switches every luminaire to its battery for a while. Start it?"
    Public msgGatewayNotRegistered As String = "The gateway of this device is not registered."
    Public defErrOccurredInTheApp As String = "Unhandled error"

    ''' <summary>
    ''' Copies the branding texts of the resource class into the GenDef fields.
    ''' </summary>
    Private Sub ApplyBrandingTexts(appCompany As String, appConfigFileExt As String, appConfigFilesFilter As String,
                                   appEventsFileExt As String, appEventsFilesFilter As String, appFilesDir As String,
                                   appLogFilesPathLastDir As String, appName As String, appPersistentStatusFileExt As String,
                                   appPersistentStatusFilesFilter As String, appSetupNameBeginning As String,
                                   defaultAdminPassword As String, emailNotificationSubject As String,
                                   extenderModelName As String, ipEthGatewayModelName As String,
                                   ipWlanGatewayModelName As String, updaterAppName As String, usbGatewayModelName As String)
        GenDef._AppCompany = appCompany
        GenDef._AppConfigFileExt = appConfigFileExt
        GenDef._AppConfigFilesFilter = appConfigFilesFilter
        GenDef._AppEventsFileExt = appEventsFileExt
        GenDef._AppEventsFilesFilter = appEventsFilesFilter
        GenDef._AppFilesDir = appFilesDir
        GenDef._AppLogFilesDir = appFilesDir & appLogFilesPathLastDir
        GenDef._AppName = appName
        GenDef._AppPersistentStatusFileExt = appPersistentStatusFileExt
        GenDef._AppPersistentStatusFilesFilter = appPersistentStatusFilesFilter
        GenDef._AppSetupNameBeginning = appSetupNameBeginning
        GenDef._DefaultAdminPassword = defaultAdminPassword
        GenDef._EmailNotificationSubject = emailNotificationSubject
        GenDef._Extender_Model_Name = extenderModelName
        GenDef.IP_Eth_Gateway_Model_Name = ipEthGatewayModelName
        GenDef.IP_Wlan_Gateway_Model_Name = ipWlanGatewayModelName
        GenDef._UpdaterAppName = updaterAppName
        GenDef.USB_Gateway_Model_Name = usbGatewayModelName
    End Sub

    Public Sub ApplyIxneriaTexts()
        ApplyBrandingTexts(IxneriaResources.AppCompany, IxneriaResources.AppConfigFileExt, IxneriaResources.AppConfigFilesFilter,
                           IxneriaResources.AppEventsFileExt, IxneriaResources.AppEventsFilesFilter, IxneriaResources.AppFilesDir,
                           IxneriaResources.AppLogFilesPathLastDir, IxneriaResources.AppName, IxneriaResources.AppPersistentStatusFileExt,
                           IxneriaResources.AppPersistentStatusFilesFilter, IxneriaResources.AppSetupNameBeginning,
                           IxneriaResources.DefaultAdminPassword, IxneriaResources.EmailNotificationSubject,
                           IxneriaResources.Extender_Model_Name, IxneriaResources.IP_Eth_Gateway_Model_Name,
                           IxneriaResources.IP_Wlan_Gateway_Model_Name, IxneriaResources.UpdaterAppName, IxneriaResources.USB_Gateway_Model_Name)
    End Sub

    Public Sub ApplyGR7600Texts()
        ApplyBrandingTexts(GR7600Resources.AppCompany, GR7600Resources.AppConfigFileExt, GR7600Resources.AppConfigFilesFilter,
                           GR7600Resources.AppEventsFileExt, GR7600Resources.AppEventsFilesFilter, GR7600Resources.AppFilesDir,
                           GR7600Resources.AppLogFilesPathLastDir, GR7600Resources.AppName, GR7600Resources.AppPersistentStatusFileExt,
                           GR7600Resources.AppPersistentStatusFilesFilter, GR7600Resources.AppSetupNameBeginning,
                           GR7600Resources.DefaultAdminPassword, GR7600Resources.EmailNotificationSubject,
                           GR7600Resources.Extender_Model_Name, GR7600Resources.IP_Eth_Gateway_Model_Name,
                           GR7600Resources.IP_Wlan_Gateway_Model_Name, GR7600Resources.UpdaterAppName, GR7600Resources.USB_Gateway_Model_Name)
    End Sub

End Module
End Namespace
