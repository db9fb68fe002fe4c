Namespace App

    '''<summary>
    '''  A strongly-typed resource class, for looking up localized strings, etc.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Resources.Tools.StronglyTypedResourceBuilder", "16.0.0.0"),  _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Friend Class NorwegianStrings

        Private Shared resourceMan As Global.System.Resources.ResourceManager

        Private Shared resourceCulture As Global.System.Globalization.CultureInfo

        <Global.System.Diagnostics.CodeAnalysis.SuppressMessageAttribute("Microsoft.Performance", "CA1811:AvoidUncalledPrivateCode")>  _
        Friend Sub New()
            MyBase.New
        End Sub

        '''<summary>
        '''  Returns the cached ResourceManager instance used by this class.
        '''</summary>
        <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Friend Shared ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If Object.ReferenceEquals(resourceMan, Nothing) Then
                    Dim temp As Global.System.Resources.ResourceManager = New Global.System.Resources.ResourceManager("DradeTor.Norwegian", GetType(NorwegianStrings).Assembly)
                    resourceMan = temp
                End If
                Return resourceMan
            End Get
        End Property

        '''<summary>
        '''  Overrides the current thread's CurrentUICulture property for all
        '''  resource lookups using this strongly typed resource class.
        '''</summary>
        <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Friend Shared Property Culture() As Global.System.Globalization.CultureInfo
            Get
                Return resourceCulture
            End Get
            Set
                resourceCulture = value
            End Set
        End Property

        Friend Shared ReadOnly Property AndText() As String
            Get
                Return ResourceManager.GetString(Support.AppStrings.AndKey(), resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property _function() As String
            Get
                Return ResourceManager.GetString(Support.AppStrings.FunctionKey(), resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property ToText() As String
            Get
                Return ResourceManager.GetString(Support.AppStrings.ToKey(), resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property accessPointsTitle() As String
            Get
                Return ResourceManager.GetString(Support.AppStrings.AccessPointsTitleKey(), resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property activeNetIfs() As String
            Get
                Return ResourceManager.GetString(Support.AppStrings.ActiveNetIfsKey(), resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property add() As String
            Get
                Return ResourceManager.GetString(Support.AppStrings.AddKey(), resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property addDevice() As String
            Get
                Return ResourceManager.GetString(Support.AppStrings.AddDeviceKey(), resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property addGateway() As String
            Get
                Return ResourceManager.GetString(Support.AppStrings.AddGatewayKey(), resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property addLuminaire() As String
            Get
                Return ResourceManager.GetString(Support.AppStrings.AddLuminaireKey(), resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property addNewFloorPlan() As String
            Get
                Return ResourceManager.GetString(Support.AppStrings.AddNewFloorPlanKey(), resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property addNewNetwork() As String
            Get
                Return ResourceManager.GetString(Support.AppStrings.AddNewNetworkKey(), resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property addPoint() As String
            Get
                Return ResourceManager.GetString(Support.AppStrings.AddPointKey(), resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property address() As String
            Get
                Return ResourceManager.GetString(Support.AppStrings.AddressKey(), resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property addrnotavailable() As String
            Get
                Return ResourceManager.GetString(Support.AppStrings.AddrnotavailableKey(), resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property addrnotset() As String
            Get
                Return ResourceManager.GetString(Support.AppStrings.AddrnotsetKey(), resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property addrnotset2() As String
            Get
                Return ResourceManager.GetString(Support.AppStrings.Addrnotset2Key(), resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property addSelected() As String
            Get
                Return ResourceManager.GetString(Support.AppStrings.AddSelectedKey(), resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property administrator() As String
            Get
                Return ResourceManager.GetString(Support.AppStrings.AdministratorKey(), resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property adminLogin() As String
            Get
                Return ResourceManager.GetString(Support.AppStrings.AdminLoginKey(), resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property adminLogout() As String
            Get
                Return ResourceManager.GetString(Support.AppStrings.AdminLogoutKey(), resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property allFaultsList() As String
            Get
                Return ResourceManager.GetString(Support.AppStrings.AllFaultsListKey(), resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property allFaultsListTitle() As String
            Get
                Return ResourceManager.GetString(Support.AppStrings.AllFaultsListTitleKey(), resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property alternateScreens() As String
            Get
                Return ResourceManager.GetString(Support.AppStrings.AlternateScreensKey(), resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property applyChanges() As String
            Get
                Return ResourceManager.GetString(Support.AppStrings.ApplyChangesKey(), resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property areyousureUpdateFirmware() As String
            Get
                Return ResourceManager.GetString(Support.AppStrings.AreyousureUpdateFirmwareKey(), resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property assigned() As String
            Get
                Return ResourceManager.GetString(Support.AppStrings.AssignedKey(), resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property attag() As String
            Get
                Return ResourceManager.GetString(Support.AppStrings.AttagKey(), resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property autoDetection() As String
            Get
                Return ResourceManager.GetString(Support.AppStrings.AutoDetectionKey(), resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property autoDetectionListTitle() As String
            Get
                Return ResourceManager.GetString(Support.AppStrings.AutoDetectionListTitleKey(), resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property autoDetectionTitle() As String
            Get
                Return ResourceManager.GetString(Support.AppStrings.AutoDetectionTitleKey(), resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property available() As String
            Get
                Return ResourceManager.GetString(Support.AppStrings.AvailableKey(), resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property availableLuminaires() As String
            Get
                Return ResourceManager.GetString(Support.AppStrings.AvailableLuminairesKey(), resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property availableSpace() As String
            Get
                Return ResourceManager.GetString(Support.AppStrings.AvailableSpaceKey(), resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property back() As String
            Get
                Return ResourceManager.GetString(Support.AppStrings.BackKey(), resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property background() As String
            Get
                Return ResourceManager.GetString(Support.AppStrings.BackgroundKey(), resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property batteryCapacityFault() As String
            Get
                Return ResourceManager.GetString(Support.AppStrings.BatteryCapacityFaultKey(), resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property batteryCharging() As String
            Get
                Return ResourceManager.GetString(Support.AppStrings.BatteryChargingKey(), resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property batteryCutOff() As String
            Get
                Return ResourceManager.GetString(Support.AppStrings.BatteryCutOffKey(), resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property batteryFault() As String
            Get
                Return ResourceManager.GetString(Support.AppStrings.BatteryFaultKey(), resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property batteryTest() As String
            Get
                Return ResourceManager.GetString(Support.AppStrings.BatteryTestKey(), resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property batteryTestRunning() As String
            Get
                Return ResourceManager.GetString(Support.AppStrings.BatteryTestRunningKey(), resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property batteryVoltage() As String
            Get
                Return ResourceManager.GetString(Support.AppStrings.BatteryVoltageKey(), resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property broadcastCmd() As String
            Get
                Return ResourceManager.GetString(Support.AppStrings.BroadcastCmdKey(), resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property btnaddclosetag() As String
            Get
                Return ResourceManager.GetString(Support.AppStrings.BtnaddclosetagKey(), resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property btnaddnexttag() As String
            Get
                Return ResourceManager.GetString(Support.AppStrings.BtnaddnexttagKey(), resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property btnCancel() As String
            Get
                Return ResourceManager.GetString(Support.AppStrings.BtnCancelKey(), resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property btncanceltag() As String
            Get
                Return ResourceManager.GetString(Support.AppStrings.BtncanceltagKey(), resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property btncontinue() As String
            Get
                Return ResourceManager.GetString(Support.AppStrings.BtncontinueKey(), resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property BtnResetDefaults() As String
            Get
                Return ResourceManager.GetString(Support.AppStrings.BtnResetDefaultsKey(), resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property btnset() As String
            Get
                Return ResourceManager.GetString(Support.AppStrings.BtnsetKey(), resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property buzzerBeep() As String
            Get
                Return ResourceManager.GetString(Support.AppStrings.BuzzerBeepKey(), resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property buzzerTest() As String
            Get
                Return ResourceManager.GetString(Support.AppStrings.BuzzerTestKey(), resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property cancel() As String
            Get
                Return ResourceManager.GetString(Support.AppStrings.CancelKey(), resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property capacityTest1DisabledTag() As String
            Get
                Return ResourceManager.GetString(Support.AppStrings.CapacityTest1DisabledTagKey(), resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property capacityTest1EnabledTag() As String
            Get
                Return ResourceManager.GetString(Support.AppStrings.CapacityTest1EnabledTagKey(), resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property capacityTest2DisabledTag() As String
            Get
                Return ResourceManager.GetString(Support.AppStrings.CapacityTest2DisabledTagKey(), resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property capacityTest2EnabledTag() As String
            Get
                Return ResourceManager.GetString(Support.AppStrings.CapacityTest2EnabledTagKey(), resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property catAlarm() As String
            Get
                Return ResourceManager.GetString(Support.AppStrings.CatAlarmKey(), resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property category() As String
            Get
                Return ResourceManager.GetString(Support.AppStrings.CategoryKey(), resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property catEmergency() As String
            Get
                Return ResourceManager.GetString(Support.AppStrings.CatEmergencyKey(), resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property catFault() As String
            Get
                Return ResourceManager.GetString(Support.AppStrings.CatFaultKey(), resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property catFire() As String
            Get
                Return ResourceManager.GetString(Support.AppStrings.CatFireKey(), resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property catGeneral() As String
            Get
                Return ResourceManager.GetString(Support.AppStrings.CatGeneralKey(), resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property catInfo() As String
            Get
                Return ResourceManager.GetString(Support.AppStrings.CatInfoKey(), resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property catNo() As String
            Get
                Return ResourceManager.GetString(Support.AppStrings.CatNoKey(), resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property catNormal() As String
            Get
                Return ResourceManager.GetString(Support.AppStrings.CatNormalKey(), resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property catTest() As String
            Get
                Return ResourceManager.GetString(Support.AppStrings.CatTestKey(), resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property catWarning() As String
            Get
                Return ResourceManager.GetString(Support.AppStrings.CatWarningKey(), resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property CautionBubbleAddNewAddress() As String
            Get
                Return ResourceManager.GetString(Support.AppStrings.CautionBubbleAddNewAddressKey(), resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property CautionBubbleAddNewIP() As String
            Get
                Return ResourceManager.GetString(Support.AppStrings.CautionBubbleAddNewIPKey(), resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property CautionBubbleAddNewName() As String
            Get
                Return ResourceManager.GetString(Support.AppStrings.CautionBubbleAddNewNameKey(), resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property CautionBubbleAddNewSerial() As String
            Get
                Return ResourceManager.GetString(Support.AppStrings.CautionBubbleAddNewSerialKey(), resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property cboxselectadr() As String
            Get
                Return ResourceManager.GetString(Support.AppStrings.CboxselectadrKey(), resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property cboxselectGateway() As String
            Get
                Return ResourceManager.GetString(Support.AppStrings.CboxselectGatewayKey(), resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property cboxselectlum() As String
            Get
                Return ResourceManager.GetString(Support.AppStrings.CboxselectlumKey(), resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property cboxselectzone() As String
            Get
                Return ResourceManager.GetString(Support.AppStrings.CboxselectzoneKey(), resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property changeAdminPass() As String
            Get
                Return ResourceManager.GetString(Support.AppStrings.ChangeAdminPassKey(), resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property changeAdminPassTitle() As String
            Get
                Return ResourceManager.GetString(Support.AppStrings.ChangeAdminPassTitleKey(), resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property changepass() As String
            Get
                Return ResourceManager.GetString(Support.AppStrings.ChangepassKey(), resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property changePlansOrder() As String
            Get
                Return ResourceManager.GetString(Support.AppStrings.ChangePlansOrderKey(), resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property chargeCurrent() As String
            Get
                Return ResourceManager.GetString(Support.AppStrings.ChargeCurrentKey(), resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property chargerFault() As String
            Get
                Return ResourceManager.GetString(Support.AppStrings.ChargerFaultKey(), resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property checkForUpdate() As String
            Get
                Return ResourceManager.GetString(Support.AppStrings.CheckForUpdateKey(), resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property cmdCloseLamp() As String
            Get
                Return ResourceManager.GetString(Support.AppStrings.CmdCloseLampKey(), resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property cmdDimmingLevel0() As String
            Get
                Return ResourceManager.GetString(Support.AppStrings.CmdDimmingLevel0Key(), resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property cmdDimmingLevel100() As String
            Get
                Return ResourceManager.GetString(Support.AppStrings.CmdDimmingLevel100Key(), resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property cmdDimmingLevel20() As String
            Get
                Return ResourceManager.GetString(Support.AppStrings.CmdDimmingLevel20Key(), resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property cmdDimmingLevel40() As String
            Get
                Return ResourceManager.GetString(Support.AppStrings.CmdDimmingLevel40Key(), resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property cmdDimmingLevel60() As String
            Get
                Return ResourceManager.GetString(Support.AppStrings.CmdDimmingLevel60Key(), resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property cmdDimmingLevel80() As String
            Get
                Return ResourceManager.GetString(Support.AppStrings.CmdDimmingLevel80Key(), resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property cmdInhibitLuminaire() As String
            Get
                Return ResourceManager.GetString(Support.AppStrings.CmdInhibitLuminaireKey(), resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property cmdLuminaireIdentification() As String
            Get
                Return ResourceManager.GetString(Support.AppStrings.CmdLuminaireIdentificationKey(), resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property cmdRequestStatus() As String
            Get
                Return ResourceManager.GetString(Support.AppStrings.CmdRequestStatusKey(), resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property cmdResetFaults() As String
            Get
                Return ResourceManager.GetString(Support.AppStrings.CmdResetFaultsKey(), resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property cmdResetSoftware() As String
            Get
                Return ResourceManager.GetString(Support.AppStrings.CmdResetSoftwareKey(), resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property cmdSetTimeToSend() As String
            Get
                Return ResourceManager.GetString(Support.AppStrings.CmdSetTimeToSendKey(), resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property cmdStartBatteryTest() As String
            Get
                Return ResourceManager.GetString(Support.AppStrings.CmdStartBatteryTestKey(), resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property cmdStartLampTest() As String
            Get
                Return ResourceManager.GetString(Support.AppStrings.CmdStartLampTestKey(), resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property cmdStopTest() As String
            Get
                Return ResourceManager.GetString(Support.AppStrings.CmdStopTestKey(), resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property commonActionsTitle() As String
            Get
                Return ResourceManager.GetString(Support.AppStrings.CommonActionsTitleKey(), resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property communicationsLogging() As String
            Get
                Return ResourceManager.GetString(Support.AppStrings.CommunicationsLoggingKey(), resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property ConfFilesToExportTitle() As String
            Get
                Return ResourceManager.GetString(Support.AppStrings.ConfFilesToExportTitleKey(), resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property configureIpGateway() As String
            Get
                Return ResourceManager.GetString(Support.AppStrings.ConfigureIpGatewayKey(), resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property connect() As String
            Get
                Return ResourceManager.GetString(Support.AppStrings.ConnectKey(), resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property connectionLost() As String
            Get
                Return ResourceManager.GetString(Support.AppStrings.ConnectionLostKey(), resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property connectionOk() As String
            Get
                Return ResourceManager.GetString(Support.AppStrings.ConnectionOkKey(), resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property connectionType() As String
            Get
                Return ResourceManager.GetString(Support.AppStrings.ConnectionTypeKey(), resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property connType() As String
            Get
                Return ResourceManager.GetString(Support.AppStrings.ConnTypeKey(), resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property currentPass() As String
            Get
                Return ResourceManager.GetString(Support.AppStrings.CurrentPassKey(), resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property currentRFchannel() As String
            Get
                Return ResourceManager.GetString(Support.AppStrings.CurrentRFchannelKey(), resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property currentSID() As String
            Get
                Return ResourceManager.GetString(Support.AppStrings.CurrentSIDKey(), resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property custom() As String
            Get
                Return ResourceManager.GetString(Support.AppStrings.CustomKey(), resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property customSettings() As String
            Get
                Return ResourceManager.GetString(Support.AppStrings.CustomSettingsKey(), resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property datetag() As String
            Get
                Return ResourceManager.GetString(Support.AppStrings.DatetagKey(), resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property dateTimeSettings() As String
            Get
                Return ResourceManager.GetString(Support.AppStrings.DateTimeSettingsKey(), resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property defaultExtenderName() As String
            Get
                Return ResourceManager.GetString(Support.AppStrings.DefaultExtenderNameKey(), resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property defaultLuminName() As String
            Get
                Return ResourceManager.GetString(Support.AppStrings.DefaultLuminNameKey(), resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property defaultTesterName() As String
            Get
                Return ResourceManager.GetString(Support.AppStrings.DefaultTesterNameKey(), resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property defaultValues() As String
            Get
                Return ResourceManager.GetString(Support.AppStrings.DefaultValuesKey(), resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property defaultWirelessIOName() As String
            Get
                Return ResourceManager.GetString(Support.AppStrings.DefaultWirelessIONameKey(), resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property delete() As String
            Get
                Return ResourceManager.GetString(Support.AppStrings.DeleteKey(), resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property deleteDevice() As String
            Get
                Return ResourceManager.GetString(Support.AppStrings.DeleteDeviceKey(), resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property deleteFloorPlan() As String
            Get
                Return ResourceManager.GetString(Support.AppStrings.DeleteFloorPlanKey(), resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property deleteGateway() As String
            Get
                Return ResourceManager.GetString(Support.AppStrings.DeleteGatewayKey(), resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property description() As String
            Get
                Return ResourceManager.GetString(Support.AppStrings.DescriptionKey(), resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property deviceID() As String
            Get
                Return ResourceManager.GetString(Support.AppStrings.DeviceIDKey(), resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property devicesFound() As String
            Get
                Return ResourceManager.GetString(Support.AppStrings.DevicesFoundKey(), resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property dimmingLevel() As String
            Get
                Return ResourceManager.GetString(Support.AppStrings.DimmingLevelKey(), resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property disabledtag() As String
            Get
                Return ResourceManager.GetString(Support.AppStrings.DisabledtagKey(), resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property disconnect() As String
            Get
                Return ResourceManager.GetString(Support.AppStrings.DisconnectKey(), resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property duration() As String
            Get
                Return ResourceManager.GetString(Support.AppStrings.DurationKey(), resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property edit() As String
            Get
                Return ResourceManager.GetString(Support.AppStrings.EditKey(), resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property editDevice() As String
            Get
                Return ResourceManager.GetString(Support.AppStrings.EditDeviceKey(), resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property editExtenderX() As String
            Get
                Return ResourceManager.GetString(Support.AppStrings.EditExtenderXKey(), resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property editFloorPlan() As String
            Get
                Return ResourceManager.GetString(Support.AppStrings.EditFloorPlanKey(), resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property editGateway() As String
            Get
                Return ResourceManager.GetString(Support.AppStrings.EditGatewayKey(), resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property editGatewayTitle() As String
            Get
                Return ResourceManager.GetString(Support.AppStrings.EditGatewayTitleKey(), resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property editLuminaireX() As String
            Get
                Return ResourceManager.GetString(Support.AppStrings.EditLuminaireXKey(), resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property editWirelessIOX() As String
            Get
                Return ResourceManager.GetString(Support.AppStrings.EditWirelessIOXKey(), resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property emailNotificationsInfo() As String
            Get
                Return ResourceManager.GetString(Support.AppStrings.EmailNotificationsInfoKey(), resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property enabled() As String
            Get
                Return ResourceManager.GetString(Support.AppStrings.EnabledKey(), resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property evActivated() As String
            Get
                Return ResourceManager.GetString(Support.AppStrings.EvActivatedKey(), resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property evActive() As String
            Get
                Return ResourceManager.GetString(Support.AppStrings.EvActiveKey(), resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property evAdminLoggedIn() As String
            Get
                Return ResourceManager.GetString(Support.AppStrings.EvAdminLoggedInKey(), resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property evAdminLoggedOut() As String
            Get
                Return ResourceManager.GetString(Support.AppStrings.EvAdminLoggedOutKey(), resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property evAnnualServDone() As String
            Get
                Return ResourceManager.GetString(Support.AppStrings.EvAnnualServDoneKey(), resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property evAnnualService() As String
            Get
                Return ResourceManager.GetString(Support.AppStrings.EvAnnualServiceKey(), resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property evAtLeastOneInEmergency() As String
            Get
                Return ResourceManager.GetString(Support.AppStrings.EvAtLeastOneInEmergencyKey(), resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property evAtLeastOneInTest() As String
            Get
                Return ResourceManager.GetString(Support.AppStrings.EvAtLeastOneInTestKey(), resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property evAuxRelay() As String
            Get
                Return ResourceManager.GetString(Support.AppStrings.EvAuxRelayKey(), resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property evBatCapacity() As String
            Get
                Return ResourceManager.GetString(Support.AppStrings.EvBatCapacityKey(), resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property evBattery() As String
            Get
                Return ResourceManager.GetString(Support.AppStrings.EvBatteryKey(), resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property evBatteryBatResist() As String
            Get
                Return ResourceManager.GetString(Support.AppStrings.EvBatteryBatResistKey(), resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property evBatteryCutOff() As String
            Get
                Return ResourceManager.GetString(Support.AppStrings.EvBatteryCutOffKey(), resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property evBatteryTestResultFault() As String
            Get
                Return ResourceManager.GetString(Support.AppStrings.EvBatteryTestResultFaultKey(), resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property evBatteryTestResultOk() As String
            Get
                Return ResourceManager.GetString(Support.AppStrings.EvBatteryTestResultOkKey(), resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property evBroadcastedCloseLamp() As String
            Get
                Return ResourceManager.GetString(Support.AppStrings.EvBroadcastedCloseLampKey(), resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property evBroadcastedCmd() As String
            Get
                Return ResourceManager.GetString(Support.AppStrings.EvBroadcastedCmdKey(), resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property evBroadcastedDaliStartIdentification() As String
            Get
                Return ResourceManager.GetString(Support.AppStrings.EvBroadcastedDaliStartIdentificationKey(), resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property evBroadcastedDimmLevel0() As String
            Get
                Return ResourceManager.GetString(Support.AppStrings.EvBroadcastedDimmLevel0Key(), resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property evBroadcastedDimmLevel100() As String
            Get
                Return ResourceManager.GetString(Support.AppStrings.EvBroadcastedDimmLevel100Key(), resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property evBroadcastedDimmLevel20() As String
            Get
                Return ResourceManager.GetString(Support.AppStrings.EvBroadcastedDimmLevel20Key(), resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property evBroadcastedDimmLevel40() As String
            Get
                Return ResourceManager.GetString(Support.AppStrings.EvBroadcastedDimmLevel40Key(), resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property evBroadcastedDimmLevel60() As String
            Get
                Return ResourceManager.GetString(Support.AppStrings.EvBroadcastedDimmLevel60Key(), resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property evBroadcastedDimmLevel80() As String
            Get
                Return ResourceManager.GetString(Support.AppStrings.EvBroadcastedDimmLevel80Key(), resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property evBroadcastedForcedEmergency() As String
            Get
                Return ResourceManager.GetString(Support.AppStrings.EvBroadcastedForcedEmergencyKey(), resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property evBroadcastedInhibitLuminaire() As String
            Get
                Return ResourceManager.GetString(Support.AppStrings.EvBroadcastedInhibitLuminaireKey(), resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property evBroadcastedReqStatus() As String
            Get
                Return ResourceManager.GetString(Support.AppStrings.EvBroadcastedReqStatusKey(), resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property evBroadcastedResetFaults() As String
            Get
                Return ResourceManager.GetString(Support.AppStrings.EvBroadcastedResetFaultsKey(), resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property evBroadcastedResetSoftware() As String
            Get
                Return ResourceManager.GetString(Support.AppStrings.EvBroadcastedResetSoftwareKey(), resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property evBroadcastedStartBatteryTest() As String
            Get
                Return ResourceManager.GetString(Support.AppStrings.EvBroadcastedStartBatteryTestKey(), resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property evBroadcastedStartLampTest() As String
            Get
                Return ResourceManager.GetString(Support.AppStrings.EvBroadcastedStartLampTestKey(), resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property evBroadcastedStopTest() As String
            Get
                Return ResourceManager.GetString(Support.AppStrings.EvBroadcastedStopTestKey(), resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property evCapacityTest() As String
            Get
                Return ResourceManager.GetString(Support.AppStrings.EvCapacityTestKey(), resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property evCharger() As String
            Get
                Return ResourceManager.GetString(Support.AppStrings.EvChargerKey(), resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property evCharging() As String
            Get
                Return ResourceManager.GetString(Support.AppStrings.EvChargingKey(), resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property evCommTimeout() As String
            Get
                Return ResourceManager.GetString(Support.AppStrings.EvCommTimeoutKey(), resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property evConflictData() As String
            Get
                Return ResourceManager.GetString(Support.AppStrings.EvConflictDataKey(), resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property evCorrectLumin() As String
            Get
                Return ResourceManager.GetString(Support.AppStrings.EvCorrectLuminKey(), resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property evDeactivated() As String
            Get
                Return ResourceManager.GetString(Support.AppStrings.EvDeactivatedKey(), resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property evDeleteRecord() As String
            Get
                Return ResourceManager.GetString(Support.AppStrings.EvDeleteRecordKey(), resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property evDisabled() As String
            Get
                Return ResourceManager.GetString(Support.AppStrings.EvDisabledKey(), resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property evDiscBattery() As String
            Get
                Return ResourceManager.GetString(Support.AppStrings.EvDiscBatteryKey(), resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property evDisconnected() As String
            Get
                Return ResourceManager.GetString(Support.AppStrings.EvDisconnectedKey(), resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property evDiscSci() As String
            Get
                Return ResourceManager.GetString(Support.AppStrings.EvDiscSciKey(), resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property evDoNotRespond() As String
            Get
                Return ResourceManager.GetString(Support.AppStrings.EvDoNotRespondKey(), resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property evEarth() As String
            Get
                Return ResourceManager.GetString(Support.AppStrings.EvEarthKey(), resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property evEmergency() As String
            Get
                Return ResourceManager.GetString(Support.AppStrings.EvEmergencyKey(), resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property eventDetails() As String
            Get
                Return ResourceManager.GetString(Support.AppStrings.EventDetailsKey(), resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property events() As String
            Get
                Return ResourceManager.GetString(Support.AppStrings.EventsKey(), resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property eventsClear() As String
            Get
                Return ResourceManager.GetString(Support.AppStrings.EventsClearKey(), resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property eventsCounter() As String
            Get
                Return ResourceManager.GetString(Support.AppStrings.EventsCounterKey(), resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property eventsExport() As String
            Get
                Return ResourceManager.GetString(Support.AppStrings.EventsExportKey(), resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property eventsList() As String
            Get
                Return ResourceManager.GetString(Support.AppStrings.EventsListKey(), resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property evEpprom() As String
            Get
                Return ResourceManager.GetString(Support.AppStrings.EvEppromKey(), resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property everyDay() As String
            Get
                Return ResourceManager.GetString(Support.AppStrings.EveryDayKey(), resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property everyFriday() As String
            Get
                Return ResourceManager.GetString(Support.AppStrings.EveryFridayKey(), resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property everyMonday() As String
            Get
                Return ResourceManager.GetString(Support.AppStrings.EveryMondayKey(), resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property everyOtherDay() As String
            Get
                Return ResourceManager.GetString(Support.AppStrings.EveryOtherDayKey(), resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property everySaturday() As String
            Get
                Return ResourceManager.GetString(Support.AppStrings.EverySaturdayKey(), resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property everySunday() As String
            Get
                Return ResourceManager.GetString(Support.AppStrings.EverySundayKey(), resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property everyThursday() As String
            Get
                Return ResourceManager.GetString(Support.AppStrings.EveryThursdayKey(), resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property everyTuesday() As String
            Get
                Return ResourceManager.GetString(Support.AppStrings.EveryTuesdayKey(), resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property everyWednesday() As String
            Get
                Return ResourceManager.GetString(Support.AppStrings.EveryWednesdayKey(), resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property evEventsCleared() As String
            Get
                Return ResourceManager.GetString(Support.AppStrings.EvEventsClearedKey(), resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property evFire() As String
            Get
                Return ResourceManager.GetString(Support.AppStrings.EvFireKey(), resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property evForcedEmergencyResFault() As String
            Get
                Return ResourceManager.GetString(Support.AppStrings.EvForcedEmergencyResFaultKey(), resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property evForcedEmergencyResOK() As String
            Get
                Return ResourceManager.GetString(Support.AppStrings.EvForcedEmergencyResOKKey(), resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property evFunctionTest() As String
            Get
                Return ResourceManager.GetString(Support.AppStrings.EvFunctionTestKey(), resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property evGoodData() As String
            Get
                Return ResourceManager.GetString(Support.AppStrings.EvGoodDataKey(), resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property evHighEventsPercentage() As String
            Get
                Return ResourceManager.GetString(Support.AppStrings.EvHighEventsPercentageKey(), resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property evHighLoopVoltage() As String
            Get
                Return ResourceManager.GetString(Support.AppStrings.EvHighLoopVoltageKey(), resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property evIllegalSci() As String
            Get
                Return ResourceManager.GetString(Support.AppStrings.EvIllegalSciKey(), resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property evInactive() As String
            Get
                Return ResourceManager.GetString(Support.AppStrings.EvInactiveKey(), resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property evInhibit() As String
            Get
                Return ResourceManager.GetString(Support.AppStrings.EvInhibitKey(), resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property evInhibitModeDis() As String
            Get
                Return ResourceManager.GetString(Support.AppStrings.EvInhibitModeDisKey(), resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property evKeyboard() As String
            Get
                Return ResourceManager.GetString(Support.AppStrings.EvKeyboardKey(), resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property evLampFault() As String
            Get
                Return ResourceManager.GetString(Support.AppStrings.EvLampFaultKey(), resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property evLampTestPostponed() As String
            Get
                Return ResourceManager.GetString(Support.AppStrings.EvLampTestPostponedKey(), resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property evLampTestResFault() As String
            Get
                Return ResourceManager.GetString(Support.AppStrings.EvLampTestResFaultKey(), resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property evLampTestResOk() As String
            Get
                Return ResourceManager.GetString(Support.AppStrings.EvLampTestResOkKey(), resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property evLoopVcc() As String
            Get
                Return ResourceManager.GetString(Support.AppStrings.EvLoopVccKey(), resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property evLowRssi() As String
            Get
                Return ResourceManager.GetString(Support.AppStrings.EvLowRssiKey(), resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property evLuminComWithAdaptor() As String
            Get
                Return ResourceManager.GetString(Support.AppStrings.EvLuminComWithAdaptorKey(), resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property evLumsReset() As String
            Get
                Return ResourceManager.GetString(Support.AppStrings.EvLumsResetKey(), resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property evLumStatusReset() As String
            Get
                Return ResourceManager.GetString(Support.AppStrings.EvLumStatusResetKey(), resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property evNewFileCreated() As String
            Get
                Return ResourceManager.GetString(Support.AppStrings.EvNewFileCreatedKey(), resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property evNoAcFault() As String
            Get
                Return ResourceManager.GetString(Support.AppStrings.EvNoAcFaultKey(), resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property evNoCommunWithMaster() As String
            Get
                Return ResourceManager.GetString(Support.AppStrings.EvNoCommunWithMasterKey(), resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property evNoConnWithScreen() As String
            Get
                Return ResourceManager.GetString(Support.AppStrings.EvNoConnWithScreenKey(), resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property evNoCorrespZones() As String
            Get
                Return ResourceManager.GetString(Support.AppStrings.EvNoCorrespZonesKey(), resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property evNoFault() As String
            Get
                Return ResourceManager.GetString(Support.AppStrings.EvNoFaultKey(), resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property evNotConnected() As String
            Get
                Return ResourceManager.GetString(Support.AppStrings.EvNotConnectedKey(), resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property evNotConnUnit() As String
            Get
                Return ResourceManager.GetString(Support.AppStrings.EvNotConnUnitKey(), resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property evNotRegistered() As String
            Get
                Return ResourceManager.GetString(Support.AppStrings.EvNotRegisteredKey(), resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property evOffCmdDisable() As String
            Get
                Return ResourceManager.GetString(Support.AppStrings.EvOffCmdDisableKey(), resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property evOffCmdEnable() As String
            Get
                Return ResourceManager.GetString(Support.AppStrings.EvOffCmdEnableKey(), resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property evOpenCircuit() As String
            Get
                Return ResourceManager.GetString(Support.AppStrings.EvOpenCircuitKey(), resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property evOvercharge() As String
            Get
                Return ResourceManager.GetString(Support.AppStrings.EvOverchargeKey(), resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property evRam() As String
            Get
                Return ResourceManager.GetString(Support.AppStrings.EvRamKey(), resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property evRamOk() As String
            Get
                Return ResourceManager.GetString(Support.AppStrings.EvRamOkKey(), resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property evRemovedSensor() As String
            Get
                Return ResourceManager.GetString(Support.AppStrings.EvRemovedSensorKey(), resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property evReset() As String
            Get
                Return ResourceManager.GetString(Support.AppStrings.EvResetKey(), resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property evResetByUser() As String
            Get
                Return ResourceManager.GetString(Support.AppStrings.EvResetByUserKey(), resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property evResetCodes() As String
            Get
                Return ResourceManager.GetString(Support.AppStrings.EvResetCodesKey(), resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property evResetFault() As String
            Get
                Return ResourceManager.GetString(Support.AppStrings.EvResetFaultKey(), resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property evRtcWasSet() As String
            Get
                Return ResourceManager.GetString(Support.AppStrings.EvRtcWasSetKey(), resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property evSentACK() As String
            Get
                Return ResourceManager.GetString(Support.AppStrings.EvSentACKKey(), resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property evSentChannelIsBusy() As String
            Get
                Return ResourceManager.GetString(Support.AppStrings.EvSentChannelIsBusyKey(), resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property evSentDeviceReset() As String
            Get
                Return ResourceManager.GetString(Support.AppStrings.EvSentDeviceResetKey(), resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property evShortCircuit() As String
            Get
                Return ResourceManager.GetString(Support.AppStrings.EvShortCircuitKey(), resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property evStart() As String
            Get
                Return ResourceManager.GetString(Support.AppStrings.EvStartKey(), resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property evStopTestResFault() As String
            Get
                Return ResourceManager.GetString(Support.AppStrings.EvStopTestResFaultKey(), resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property evStopTestResOk() As String
            Get
                Return ResourceManager.GetString(Support.AppStrings.EvStopTestResOkKey(), resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property evSystemCutOff() As String
            Get
                Return ResourceManager.GetString(Support.AppStrings.EvSystemCutOffKey(), resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property evSystemStarted() As String
            Get
                Return ResourceManager.GetString(Support.AppStrings.EvSystemStartedKey(), resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property evSystemStopped() As String
            Get
                Return ResourceManager.GetString(Support.AppStrings.EvSystemStoppedKey(), resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property evTelephoneLine() As String
            Get
                Return ResourceManager.GetString(Support.AppStrings.EvTelephoneLineKey(), resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property evTimeDateNotSet() As String
            Get
                Return ResourceManager.GetString(Support.AppStrings.EvTimeDateNotSetKey(), resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property evUndercharge() As String
            Get
                Return ResourceManager.GetString(Support.AppStrings.EvUnderchargeKey(), resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property evVcc() As String
            Get
                Return ResourceManager.GetString(Support.AppStrings.EvVccKey(), resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property evWrongData() As String
            Get
                Return ResourceManager.GetString(Support.AppStrings.EvWrongDataKey(), resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property evWrongLumin() As String
            Get
                Return ResourceManager.GetString(Support.AppStrings.EvWrongLuminKey(), resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property evWrongPointType() As String
            Get
                Return ResourceManager.GetString(Support.AppStrings.EvWrongPointTypeKey(), resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property existing() As String
            Get
                Return ResourceManager.GetString(Support.AppStrings.ExistingKey(), resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property exportLogFilesUSB() As String
            Get
                Return ResourceManager.GetString(Support.AppStrings.ExportLogFilesUSBKey(), resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property exportNamingFile() As String
            Get
                Return ResourceManager.GetString(Support.AppStrings.ExportNamingFileKey(), resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property exportToUSB() As String
            Get
                Return ResourceManager.GetString(Support.AppStrings.ExportToUSBKey(), resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property extenderPointType() As String
            Get
                Return ResourceManager.GetString(Support.AppStrings.ExtenderPointTypeKey(), resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property extenders() As String
            Get
                Return ResourceManager.GetString(Support.AppStrings.ExtendersKey(), resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property failed() As String
            Get
                Return ResourceManager.GetString(Support.AppStrings.FailedKey(), resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property failure() As String
            Get
                Return ResourceManager.GetString(Support.AppStrings.FailureKey(), resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property fault() As String
            Get
                Return ResourceManager.GetString(Support.AppStrings.FaultKey(), resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property faultNotificationDebounceTitle() As String
            Get
                Return ResourceManager.GetString(Support.AppStrings.FaultNotificationDebounceTitleKey(), resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property faultsTitle() As String
            Get
                Return ResourceManager.GetString(Support.AppStrings.FaultsTitleKey(), resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property file() As String
            Get
                Return ResourceManager.GetString(Support.AppStrings.FileKey(), resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property filenametag() As String
            Get
                Return ResourceManager.GetString(Support.AppStrings.FilenametagKey(), resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property fileTitle() As String
            Get
                Return ResourceManager.GetString(Support.AppStrings.FileTitleKey(), resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property finNetConfUpdateOfWlessDevices() As String
            Get
                Return ResourceManager.GetString(Support.AppStrings.FinNetConfUpdateOfWlessDevicesKey(), resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property firmwareDLcomplete() As String
            Get
                Return ResourceManager.GetString(Support.AppStrings.FirmwareDLcompleteKey(), resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property firmwareUpdFail() As String
            Get
                Return ResourceManager.GetString(Support.AppStrings.FirmwareUpdFailKey(), resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property firmwareUpdSuccess() As String
            Get
                Return ResourceManager.GetString(Support.AppStrings.FirmwareUpdSuccessKey(), resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property floorPlanName() As String
            Get
                Return ResourceManager.GetString(Support.AppStrings.FloorPlanNameKey(), resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property floorPlans() As String
            Get
                Return ResourceManager.GetString(Support.AppStrings.FloorPlansKey(), resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property floorPlanTitle() As String
            Get
                Return ResourceManager.GetString(Support.AppStrings.FloorPlanTitleKey(), resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property forcedEmergencyRunning() As String
            Get
                Return ResourceManager.GetString(Support.AppStrings.ForcedEmergencyRunningKey(), resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property forgotPass() As String
            Get
                Return ResourceManager.GetString(Support.AppStrings.ForgotPassKey(), resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property frmAddRecipientTitle() As String
            Get
                Return ResourceManager.GetString(Support.AppStrings.FrmAddRecipientTitleKey(), resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property frmSetIPTitle() As String
            Get
                Return ResourceManager.GetString(Support.AppStrings.FrmSetIPTitleKey(), resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property frmSetSenderMailTitle() As String
            Get
                Return ResourceManager.GetString(Support.AppStrings.FrmSetSenderMailTitleKey(), resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property from() As String
            Get
                Return ResourceManager.GetString(Support.AppStrings.FromKey(), resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property ftSerialNumber() As String
            Get
                Return ResourceManager.GetString(Support.AppStrings.FtSerialNumberKey(), resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property fullscreen() As String
            Get
                Return ResourceManager.GetString(Support.AppStrings.FullscreenKey(), resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property fullyCharged() As String
            Get
                Return ResourceManager.GetString(Support.AppStrings.FullyChargedKey(), resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property funcnotsettag() As String
            Get
                Return ResourceManager.GetString(Support.AppStrings.FuncnotsettagKey(), resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property functesttag() As String
            Get
                Return ResourceManager.GetString(Support.AppStrings.FunctesttagKey(), resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property gateway() As String
            Get
                Return ResourceManager.GetString(Support.AppStrings.GatewayKey(), resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property gateways() As String
            Get
                Return ResourceManager.GetString(Support.AppStrings.GatewaysKey(), resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property gatewaysAll() As String
            Get
                Return ResourceManager.GetString(Support.AppStrings.GatewaysAllKey(), resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property gatewaysList() As String
            Get
                Return ResourceManager.GetString(Support.AppStrings.GatewaysListKey(), resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property gatewaysOffline() As String
            Get
                Return ResourceManager.GetString(Support.AppStrings.GatewaysOfflineKey(), resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property gatewaysStatusTitle() As String
            Get
                Return ResourceManager.GetString(Support.AppStrings.GatewaysStatusTitleKey(), resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property gatewaysWithFaults() As String
            Get
                Return ResourceManager.GetString(Support.AppStrings.GatewaysWithFaultsKey(), resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property general() As String
            Get
                Return ResourceManager.GetString(Support.AppStrings.GeneralKey(), resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property height() As String
            Get
                Return ResourceManager.GetString(Support.AppStrings.HeightKey(), resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property home() As String
            Get
                Return ResourceManager.GetString(Support.AppStrings.HomeKey(), resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property hopCounter() As String
            Get
                Return ResourceManager.GetString(Support.AppStrings.HopCounterKey(), resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property howManyEmergencyDebounce() As String
            Get
                Return ResourceManager.GetString(Support.AppStrings.HowManyEmergencyDebounceKey(), resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property howManyTestDebounce() As String
            Get
                Return ResourceManager.GetString(Support.AppStrings.HowManyTestDebounceKey(), resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property howToConfigEmail() As String
            Get
                Return ResourceManager.GetString(Support.AppStrings.HowToConfigEmailKey(), resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property howToMailServerHostAndPort() As String
            Get
                Return ResourceManager.GetString(Support.AppStrings.HowToMailServerHostAndPortKey(), resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property importNamingFile() As String
            Get
                Return ResourceManager.GetString(Support.AppStrings.ImportNamingFileKey(), resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property inEmergency() As String
            Get
                Return ResourceManager.GetString(Support.AppStrings.InEmergencyKey(), resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property information() As String
            Get
                Return ResourceManager.GetString(Support.AppStrings.InformationKey(), resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property informationTitle() As String
            Get
                Return ResourceManager.GetString(Support.AppStrings.InformationTitleKey(), resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property inhibitcommandtag() As String
            Get
                Return ResourceManager.GetString(Support.AppStrings.InhibitcommandtagKey(), resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property insertGateway() As String
            Get
                Return ResourceManager.GetString(Support.AppStrings.InsertGatewayKey(), resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property insertNewFloorPlanTitle() As String
            Get
                Return ResourceManager.GetString(Support.AppStrings.InsertNewFloorPlanTitleKey(), resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property insertPoint() As String
            Get
                Return ResourceManager.GetString(Support.AppStrings.InsertPointKey(), resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property insertpointDuration() As String
            Get
                Return ResourceManager.GetString(Support.AppStrings.InsertpointDurationKey(), resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property insertPointExtender() As String
            Get
                Return ResourceManager.GetString(Support.AppStrings.InsertPointExtenderKey(), resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property insertPointLuminaire() As String
            Get
                Return ResourceManager.GetString(Support.AppStrings.InsertPointLuminaireKey(), resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property InsertPointWirelessIO() As String
            Get
                Return ResourceManager.GetString(Support.AppStrings.InsertPointWirelessIOKey(), resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property installed() As String
            Get
                Return ResourceManager.GetString(Support.AppStrings.InstalledKey(), resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property InstWizardFinalReportFailed() As String
            Get
                Return ResourceManager.GetString(Support.AppStrings.InstWizardFinalReportFailedKey(), resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property InstWizardFinalReportSuccess() As String
            Get
                Return ResourceManager.GetString(Support.AppStrings.InstWizardFinalReportSuccessKey(), resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property inTest() As String
            Get
                Return ResourceManager.GetString(Support.AppStrings.InTestKey(), resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property ipAddress() As String
            Get
                Return ResourceManager.GetString(Support.AppStrings.IpAddressKey(), resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property ipOrSerial() As String
            Get
                Return ResourceManager.GetString(Support.AppStrings.IpOrSerialKey(), resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property lampCurrent() As String
            Get
                Return ResourceManager.GetString(Support.AppStrings.LampCurrentKey(), resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property lampFault() As String
            Get
                Return ResourceManager.GetString(Support.AppStrings.LampFaultKey(), resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property lampTest() As String
            Get
                Return ResourceManager.GetString(Support.AppStrings.LampTestKey(), resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property lampTestRunning() As String
            Get
                Return ResourceManager.GetString(Support.AppStrings.LampTestRunningKey(), resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property languages() As String
            Get
                Return ResourceManager.GetString(Support.AppStrings.LanguagesKey(), resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property lastAutonomy() As String
            Get
                Return ResourceManager.GetString(Support.AppStrings.LastAutonomyKey(), resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property lastPacketType() As String
            Get
                Return ResourceManager.GetString(Support.AppStrings.LastPacketTypeKey(), resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property lastStatus() As String
            Get
                Return ResourceManager.GetString(Support.AppStrings.LastStatusKey(), resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property lastStatusTimestamp() As String
            Get
                Return ResourceManager.GetString(Support.AppStrings.LastStatusTimestampKey(), resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property latencyCounter() As String
            Get
                Return ResourceManager.GetString(Support.AppStrings.LatencyCounterKey(), resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property lblInstWizGwaysListTitleReg() As String
            Get
                Return ResourceManager.GetString(Support.AppStrings.LblInstWizGwaysListTitleRegKey(), resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property lblInstWizGwaysListTitleUnReg() As String
            Get
                Return ResourceManager.GetString(Support.AppStrings.LblInstWizGwaysListTitleUnRegKey(), resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property lblInstWizGwaysListWarning() As String
            Get
                Return ResourceManager.GetString(Support.AppStrings.LblInstWizGwaysListWarningKey(), resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property lblTechInfo() As String
            Get
                Return ResourceManager.GetString(Support.AppStrings.LblTechInfoKey(), resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property lblTechPhone() As String
            Get
                Return ResourceManager.GetString(Support.AppStrings.LblTechPhoneKey(), resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property line() As String
            Get
                Return ResourceManager.GetString(Support.AppStrings.LineKey(), resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property loadBackground() As String
            Get
                Return ResourceManager.GetString(Support.AppStrings.LoadBackgroundKey(), resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property login() As String
            Get
                Return ResourceManager.GetString(Support.AppStrings.LoginKey(), resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property logsSize() As String
            Get
                Return ResourceManager.GetString(Support.AppStrings.LogsSizeKey(), resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property luminaire() As String
            Get
                Return ResourceManager.GetString(Support.AppStrings.LuminaireKey(), resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property luminaireModel() As String
            Get
                Return ResourceManager.GetString(Support.AppStrings.LuminaireModelKey(), resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property luminairePointType() As String
            Get
                Return ResourceManager.GetString(Support.AppStrings.LuminairePointTypeKey(), resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property luminaires() As String
            Get
                Return ResourceManager.GetString(Support.AppStrings.LuminairesKey(), resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property luminairesList() As String
            Get
                Return ResourceManager.GetString(Support.AppStrings.LuminairesListKey(), resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property luminairesStatusTitle() As String
            Get
                Return ResourceManager.GetString(Support.AppStrings.LuminairesStatusTitleKey(), resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property lumsAll() As String
            Get
                Return ResourceManager.GetString(Support.AppStrings.LumsAllKey(), resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property lumsBatteryFault() As String
            Get
                Return ResourceManager.GetString(Support.AppStrings.LumsBatteryFaultKey(), resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property lumsInEmergency() As String
            Get
                Return ResourceManager.GetString(Support.AppStrings.LumsInEmergencyKey(), resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property lumsInTest() As String
            Get
                Return ResourceManager.GetString(Support.AppStrings.LumsInTestKey(), resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property lumsLampFault() As String
            Get
                Return ResourceManager.GetString(Support.AppStrings.LumsLampFaultKey(), resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property lumsLampTestMade() As String
            Get
                Return ResourceManager.GetString(Support.AppStrings.LumsLampTestMadeKey(), resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property lumsNotFullyCharged() As String
            Get
                Return ResourceManager.GetString(Support.AppStrings.LumsNotFullyChargedKey(), resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property lumsNotInTest() As String
            Get
                Return ResourceManager.GetString(Support.AppStrings.LumsNotInTestKey(), resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property lumsOnline() As String
            Get
                Return ResourceManager.GetString(Support.AppStrings.LumsOnlineKey(), resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property lumsSearch() As String
            Get
                Return ResourceManager.GetString(Support.AppStrings.LumsSearchKey(), resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property lumsSearchInfo() As String
            Get
                Return ResourceManager.GetString(Support.AppStrings.LumsSearchInfoKey(), resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property lumsWithFaults() As String
            Get
                Return ResourceManager.GetString(Support.AppStrings.LumsWithFaultsKey(), resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property lumtotals() As String
            Get
                Return ResourceManager.GetString(Support.AppStrings.LumtotalsKey(), resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property lumVersion() As String
            Get
                Return ResourceManager.GetString(Support.AppStrings.LumVersionKey(), resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property macAddress() As String
            Get
                Return ResourceManager.GetString(Support.AppStrings.MacAddressKey(), resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property mainsFault() As String
            Get
                Return ResourceManager.GetString(Support.AppStrings.MainsFaultKey(), resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property maintained() As String
            Get
                Return ResourceManager.GetString(Support.AppStrings.MaintainedKey(), resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property manualInstallationTool() As String
            Get
                Return ResourceManager.GetString(Support.AppStrings.ManualInstallationToolKey(), resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property manualNetConfigUpdateTitle() As String
            Get
                Return ResourceManager.GetString(Support.AppStrings.ManualNetConfigUpdateTitleKey(), resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property manufacturerMenu() As String
            Get
                Return ResourceManager.GetString(Support.AppStrings.ManufacturerMenuKey(), resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property manufMenuTitle() As String
            Get
                Return ResourceManager.GetString(Support.AppStrings.ManufMenuTitleKey(), resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property messageCounter() As String
            Get
                Return ResourceManager.GetString(Support.AppStrings.MessageCounterKey(), resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property minutes() As String
            Get
                Return ResourceManager.GetString(Support.AppStrings.MinutesKey(), resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property model() As String
            Get
                Return ResourceManager.GetString(Support.AppStrings.ModelKey(), resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property modifyExistingNetwork() As String
            Get
                Return ResourceManager.GetString(Support.AppStrings.ModifyExistingNetworkKey(), resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property moduleType() As String
            Get
                Return ResourceManager.GetString(Support.AppStrings.ModuleTypeKey(), resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property moduleVersion() As String
            Get
                Return ResourceManager.GetString(Support.AppStrings.ModuleVersionKey(), resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property monthly() As String
            Get
                Return ResourceManager.GetString(Support.AppStrings.MonthlyKey(), resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property moreCommands() As String
            Get
                Return ResourceManager.GetString(Support.AppStrings.MoreCommandsKey(), resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property moveDown() As String
            Get
                Return ResourceManager.GetString(Support.AppStrings.MoveDownKey(), resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property moveUp() As String
            Get
                Return ResourceManager.GetString(Support.AppStrings.MoveUpKey(), resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property msgAddAddress() As String
            Get
                Return ResourceManager.GetString(Support.AppStrings.MsgAddAddressKey(), resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property msgAddressInUse() As String
            Get
                Return ResourceManager.GetString(Support.AppStrings.MsgAddressInUseKey(), resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property msgAdmin4FirmwareUpd() As String
            Get
                Return ResourceManager.GetString(Support.AppStrings.MsgAdmin4FirmwareUpdKey(), resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property msgAdminPassChangedSuccess() As String
            Get
                Return ResourceManager.GetString(Support.AppStrings.MsgAdminPassChangedSuccessKey(), resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property msgAdminPassMustBe4numbers() As String
            Get
                Return ResourceManager.GetString(Support.AppStrings.MsgAdminPassMustBe4numbersKey(), resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property msgAreYouSureDiscardAndNewFile() As String
            Get
                Return ResourceManager.GetString(Support.AppStrings.MsgAreYouSureDiscardAndNewFileKey(), resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property msgAreYouSureExitAndDiscardChanges() As String
            Get
                Return ResourceManager.GetString(Support.AppStrings.MsgAreYouSureExitAndDiscardChangesKey(), resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property msgAreYouSureToDeleteLumSign() As String
            Get
                Return ResourceManager.GetString(Support.AppStrings.MsgAreYouSureToDeleteLumSignKey(), resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property msgAreYouSureToExit() As String
            Get
                Return ResourceManager.GetString(Support.AppStrings.MsgAreYouSureToExitKey(), resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property msgAreYouSureToRemoveExtenderWithName() As String
            Get
                Return ResourceManager.GetString(Support.AppStrings.MsgAreYouSureToRemoveExtenderWithNameKey(), resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property msgAreYouSureToRemoveWirelessIOWithName() As String
            Get
                Return ResourceManager.GetString(Support.AppStrings.MsgAreYouSureToRemoveWirelessIOWithNameKey(), resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property msgAutoDetectionAbortedNoGateway() As String
            Get
                Return ResourceManager.GetString(Support.AppStrings.MsgAutoDetectionAbortedNoGatewayKey(), resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property msgAutoDetectionRunningWarning() As String
            Get
                Return ResourceManager.GetString(Support.AppStrings.MsgAutoDetectionRunningWarningKey(), resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property msgAvailableSpaceNotEnoughExpAborted() As String
            Get
                Return ResourceManager.GetString(Support.AppStrings.MsgAvailableSpaceNotEnoughExpAbortedKey(), resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property msgBatteryCutoffDebounceMustBeBetween() As String
            Get
                Return ResourceManager.GetString(Support.AppStrings.MsgBatteryCutoffDebounceMustBeBetweenKey(), resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property msgBatTestRunning() As String
            Get
                Return ResourceManager.GetString(Support.AppStrings.MsgBatTestRunningKey(), resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property msgCannotAddPointWithoutGateway() As String
            Get
                Return ResourceManager.GetString(Support.AppStrings.MsgCannotAddPointWithoutGatewayKey(), resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property msgcharsdisallowed() As String
            Get
                Return ResourceManager.GetString(Support.AppStrings.MsgcharsdisallowedKey(), resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property msgCommandTextIsEmpty() As String
            Get
                Return ResourceManager.GetString(Support.AppStrings.MsgCommandTextIsEmptyKey(), resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property msgCommandTextIsNotHex() As String
            Get
                Return ResourceManager.GetString(Support.AppStrings.MsgCommandTextIsNotHexKey(), resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property msgCommandTextLengthNotEven() As String
            Get
                Return ResourceManager.GetString(Support.AppStrings.MsgCommandTextLengthNotEvenKey(), resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property msgCouldNotCommWithAllGatewaysContinuingIsUnsafe() As String
            Get
                Return ResourceManager.GetString(Support.AppStrings.MsgCouldNotCommWithAllGatewaysContinuingIsUnsafeKey(), resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property msgCouldNotFindEventInEventsList() As String
            Get
                Return ResourceManager.GetString(Support.AppStrings.MsgCouldNotFindEventInEventsListKey(), resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property msgCouldNotGetGatewayStatus_SetSIDAborted() As String
            Get
                Return ResourceManager.GetString(Support.AppStrings.MsgCouldNotGetGatewayStatusSetSIDAbortedKey(), resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property msgCurrentWorkingFilePath() As String
            Get
                Return ResourceManager.GetString(Support.AppStrings.MsgCurrentWorkingFilePathKey(), resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property msgDeleteLuminsAfterTargetedSIDRFchange() As String
            Get
                Return ResourceManager.GetString(Support.AppStrings.MsgDeleteLuminsAfterTargetedSIDRFchangeKey(), resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property msgDeletingGatewayWarning() As String
            Get
                Return ResourceManager.GetString(Support.AppStrings.MsgDeletingGatewayWarningKey(), resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property msgDetectedNewMultiFuncDeviceWithSerial() As String
            Get
                Return ResourceManager.GetString(Support.AppStrings.MsgDetectedNewMultiFuncDeviceWithSerialKey(), resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property msgEmailNotValid() As String
            Get
                Return ResourceManager.GetString(Support.AppStrings.MsgEmailNotValidKey(), resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property msgEmergencyDebounceMustBeBetween() As String
            Get
                Return ResourceManager.GetString(Support.AppStrings.MsgEmergencyDebounceMustBeBetweenKey(), resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property msgEnterFloorPlanName() As String
            Get
                Return ResourceManager.GetString(Support.AppStrings.MsgEnterFloorPlanNameKey(), resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property msgEnterFtdiSerial() As String
            Get
                Return ResourceManager.GetString(Support.AppStrings.MsgEnterFtdiSerialKey(), resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property msgEnterIp() As String
            Get
                Return ResourceManager.GetString(Support.AppStrings.MsgEnterIpKey(), resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property msgEventsSavedOk() As String
            Get
                Return ResourceManager.GetString(Support.AppStrings.MsgEventsSavedOkKey(), resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property msgEventsSaveFaults() As String
            Get
                Return ResourceManager.GetString(Support.AppStrings.MsgEventsSaveFaultsKey(), resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property msgExtenderModelNotFound() As String
            Get
                Return ResourceManager.GetString(Support.AppStrings.MsgExtenderModelNotFoundKey(), resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property msgExtenderNotSetFailure() As String
            Get
                Return ResourceManager.GetString(Support.AppStrings.MsgExtenderNotSetFailureKey(), resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property msgFaultDebounceMustBeBetween() As String
            Get
                Return ResourceManager.GetString(Support.AppStrings.MsgFaultDebounceMustBeBetweenKey(), resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property msgFileNotExists() As String
            Get
                Return ResourceManager.GetString(Support.AppStrings.MsgFileNotExistsKey(), resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property msgFileNotFound() As String
            Get
                Return ResourceManager.GetString(Support.AppStrings.MsgFileNotFoundKey(), resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property msgFirmwareUpdInfo() As String
            Get
                Return ResourceManager.GetString(Support.AppStrings.MsgFirmwareUpdInfoKey(), resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property msgForcedEmergencyRunning() As String
            Get
                Return ResourceManager.GetString(Support.AppStrings.MsgForcedEmergencyRunningKey(), resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property msgForgotPassConfirmationReq() As String
            Get
                Return ResourceManager.GetString(Support.AppStrings.MsgForgotPassConfirmationReqKey(), resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property msgFtdiSerialInUse() As String
            Get
                Return ResourceManager.GetString(Support.AppStrings.MsgFtdiSerialInUseKey(), resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property msgFtSerialMustBe8charsLong() As String
            Get
                Return ResourceManager.GetString(Support.AppStrings.MsgFtSerialMustBe8charsLongKey(), resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property msgGatewayNotSet() As String
            Get
                Return ResourceManager.GetString(Support.AppStrings.MsgGatewayNotSetKey(), resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property msgGatewayNotSetFailure() As String
            Get
                Return ResourceManager.GetString(Support.AppStrings.MsgGatewayNotSetFailureKey(), resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property msgGwayNameInUse() As String
            Get
                Return ResourceManager.GetString(Support.AppStrings.MsgGwayNameInUseKey(), resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property msgHowToStopIdentification() As String
            Get
                Return ResourceManager.GetString(Support.AppStrings.MsgHowToStopIdentificationKey(), resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property msgInvalidSMTPport() As String
            Get
                Return ResourceManager.GetString(Support.AppStrings.MsgInvalidSMTPportKey(), resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property msgIpInUse() As String
            Get
                Return ResourceManager.GetString(Support.AppStrings.MsgIpInUseKey(), resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property msgIpNotValid() As String
            Get
                Return ResourceManager.GetString(Support.AppStrings.MsgIpNotValidKey(), resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property msgLampTestRunning() As String
            Get
                Return ResourceManager.GetString(Support.AppStrings.MsgLampTestRunningKey(), resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property msglistfull() As String
            Get
                Return ResourceManager.GetString(Support.AppStrings.MsglistfullKey(), resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property msgLuminaireNotSetFailure() As String
            Get
                Return ResourceManager.GetString(Support.AppStrings.MsgLuminaireNotSetFailureKey(), resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property msgLumModelNotFound() As String
            Get
                Return ResourceManager.GetString(Support.AppStrings.MsgLumModelNotFoundKey(), resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property msgLumSignsPositionLocked() As String
            Get
                Return ResourceManager.GetString(Support.AppStrings.MsgLumSignsPositionLockedKey(), resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property msgLumsMismatchImportCancelled() As String
            Get
                Return ResourceManager.GetString(Support.AppStrings.MsgLumsMismatchImportCancelledKey(), resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property msgLumZoneNotFound() As String
            Get
                Return ResourceManager.GetString(Support.AppStrings.MsgLumZoneNotFoundKey(), resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property msgMailNotSentAddSender() As String
            Get
                Return ResourceManager.GetString(Support.AppStrings.MsgMailNotSentAddSenderKey(), resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property msgMaxMailRecipientsReached() As String
            Get
                Return ResourceManager.GetString(Support.AppStrings.MsgMaxMailRecipientsReachedKey(), resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property msgNameError() As String
            Get
                Return ResourceManager.GetString(Support.AppStrings.MsgNameErrorKey(), resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property msgNamingFileExportSuccess() As String
            Get
                Return ResourceManager.GetString(Support.AppStrings.MsgNamingFileExportSuccessKey(), resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property msgNamingFileImportFailureWithFaults() As String
            Get
                Return ResourceManager.GetString(Support.AppStrings.MsgNamingFileImportFailureWithFaultsKey(), resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property msgNamingFileImportSuccess() As String
            Get
                Return ResourceManager.GetString(Support.AppStrings.MsgNamingFileImportSuccessKey(), resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property msgNavigateToMultiFuncDevicesToSelectFunc() As String
            Get
                Return ResourceManager.GetString(Support.AppStrings.MsgNavigateToMultiFuncDevicesToSelectFuncKey(), resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property msgNetProfileExistsWant2UseIt() As String
            Get
                Return ResourceManager.GetString(Support.AppStrings.MsgNetProfileExistsWant2UseItKey(), resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property msgNewPasswordsDontMatch() As String
            Get
                Return ResourceManager.GetString(Support.AppStrings.MsgNewPasswordsDontMatchKey(), resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property msgNewSettingsSameAsOld_SetSIDAborted() As String
            Get
                Return ResourceManager.GetString(Support.AppStrings.MsgNewSettingsSameAsOldSetSIDAbortedKey(), resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property msgNoFloorPlansToPrint() As String
            Get
                Return ResourceManager.GetString(Support.AppStrings.MsgNoFloorPlansToPrintKey(), resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property msgNoGwaysCantStartBatteryTest() As String
            Get
                Return ResourceManager.GetString(Support.AppStrings.MsgNoGwaysCantStartBatteryTestKey(), resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property msgNoGwaysCantStartLampTest() As String
            Get
                Return ResourceManager.GetString(Support.AppStrings.MsgNoGwaysCantStartLampTestKey(), resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property msgNoRecipientsTestMailNotSent() As String
            Get
                Return ResourceManager.GetString(Support.AppStrings.MsgNoRecipientsTestMailNotSentKey(), resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property msgNoUID() As String
            Get
                Return ResourceManager.GetString(Support.AppStrings.MsgNoUIDKey(), resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property msgPanelConnectionError() As String
            Get
                Return ResourceManager.GetString(Support.AppStrings.MsgPanelConnectionErrorKey(), resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property msgParentGwayNotFound() As String
            Get
                Return ResourceManager.GetString(Support.AppStrings.MsgParentGwayNotFoundKey(), resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property msgpasswordnotchanged() As String
            Get
                Return ResourceManager.GetString(Support.AppStrings.MsgpasswordnotchangedKey(), resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property msgpasswordSuccessfully() As String
            Get
                Return ResourceManager.GetString(Support.AppStrings.MsgpasswordSuccessfullyKey(), resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property msgpasswordSuccessfullyChanged() As String
            Get
                Return ResourceManager.GetString(Support.AppStrings.MsgpasswordSuccessfullyChangedKey(), resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property msgPleaseSelectAnExtender() As String
            Get
                Return ResourceManager.GetString(Support.AppStrings.MsgPleaseSelectAnExtenderKey(), resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property msgPleaseSelectAWirelessIO() As String
            Get
                Return ResourceManager.GetString(Support.AppStrings.MsgPleaseSelectAWirelessIOKey(), resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property msgPortIsClosed() As String
            Get
                Return ResourceManager.GetString(Support.AppStrings.MsgPortIsClosedKey(), resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property msgRFChannelBounds() As String
            Get
                Return ResourceManager.GetString(Support.AppStrings.MsgRFChannelBoundsKey(), resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property msgRFChannelMustBeInt() As String
            Get
                Return ResourceManager.GetString(Support.AppStrings.MsgRFChannelMustBeIntKey(), resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property msgRssiLevelLimitMustBeBetween() As String
            Get
                Return ResourceManager.GetString(Support.AppStrings.MsgRssiLevelLimitMustBeBetweenKey(), resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property msgRUsureDeleteFloorPlan() As String
            Get
                Return ResourceManager.GetString(Support.AppStrings.MsgRUsureDeleteFloorPlanKey(), resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property msgRUsureDeleteLumin() As String
            Get
                Return ResourceManager.GetString(Support.AppStrings.MsgRUsureDeleteLuminKey(), resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property msgRUsureDeleteSenderEmail() As String
            Get
                Return ResourceManager.GetString(Support.AppStrings.MsgRUsureDeleteSenderEmailKey(), resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property msgsavebefore() As String
            Get
                Return ResourceManager.GetString(Support.AppStrings.MsgsavebeforeKey(), resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property msgseladr() As String
            Get
                Return ResourceManager.GetString(Support.AppStrings.MsgseladrKey(), resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property msgSelectedDeviceAlreadyRegistered() As String
            Get
                Return ResourceManager.GetString(Support.AppStrings.MsgSelectedDeviceAlreadyRegisteredKey(), resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property msgSelectedGwayNotExists() As String
            Get
                Return ResourceManager.GetString(Support.AppStrings.MsgSelectedGwayNotExistsKey(), resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property msgSelectGatewayModel() As String
            Get
                Return ResourceManager.GetString(Support.AppStrings.MsgSelectGatewayModelKey(), resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property msgsellum() As String
            Get
                Return ResourceManager.GetString(Support.AppStrings.MsgsellumKey(), resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property msgselzone() As String
            Get
                Return ResourceManager.GetString(Support.AppStrings.MsgselzoneKey(), resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property msgSIDmustBe8digitHex() As String
            Get
                Return ResourceManager.GetString(Support.AppStrings.MsgSIDmustBe8digitHexKey(), resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property msgSIDmustBeGreaterThanZero() As String
            Get
                Return ResourceManager.GetString(Support.AppStrings.MsgSIDmustBeGreaterThanZeroKey(), resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property msgIxneriaIsOnEvralorTablet() As String
            Get
                Return ResourceManager.GetString(Support.AppStrings.MsgIxneriaIsOnEvralorTabletKey(), resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property msgIxneriaIsOnPc() As String
            Get
                Return ResourceManager.GetString(Support.AppStrings.MsgIxneriaIsOnPcKey(), resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property msgTestDebounceMustBeBetween1() As String
            Get
                Return ResourceManager.GetString(Support.AppStrings.MsgTestDebounceMustBeBetween1Key(), resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property msgTimeoutCounterLimitMustBeBetween() As String
            Get
                Return ResourceManager.GetString(Support.AppStrings.MsgTimeoutCounterLimitMustBeBetweenKey(), resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property msgUnsavedManufMenuExit() As String
            Get
                Return ResourceManager.GetString(Support.AppStrings.MsgUnsavedManufMenuExitKey(), resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property msgWirelessIOModelNotFound() As String
            Get
                Return ResourceManager.GetString(Support.AppStrings.MsgWirelessIOModelNotFoundKey(), resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property msgWrongCurrentPass() As String
            Get
                Return ResourceManager.GetString(Support.AppStrings.MsgWrongCurrentPassKey(), resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property msgWrongPass() As String
            Get
                Return ResourceManager.GetString(Support.AppStrings.MsgWrongPassKey(), resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property msgwrongPassword() As String
            Get
                Return ResourceManager.GetString(Support.AppStrings.MsgwrongPasswordKey(), resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property msgwrongzonenumb() As String
            Get
                Return ResourceManager.GetString(Support.AppStrings.MsgwrongzonenumbKey(), resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property multifunctionalDevices() As String
            Get
                Return ResourceManager.GetString(Support.AppStrings.MultifunctionalDevicesKey(), resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property multifunctionalDevicesTitle() As String
            Get
                Return ResourceManager.GetString(Support.AppStrings.MultifunctionalDevicesTitleKey(), resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property name() As String
            Get
                Return ResourceManager.GetString(Support.AppStrings.NameKey(), resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property navigate() As String
            Get
                Return ResourceManager.GetString(Support.AppStrings.NavigateKey(), resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property netConfigWizard() As String
            Get
                Return ResourceManager.GetString(Support.AppStrings.NetConfigWizardKey(), resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property networkLevel() As String
            Get
                Return ResourceManager.GetString(Support.AppStrings.NetworkLevelKey(), resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property networkSettings() As String
            Get
                Return ResourceManager.GetString(Support.AppStrings.NetworkSettingsKey(), resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property new2Pass() As String
            Get
                Return ResourceManager.GetString(Support.AppStrings.New2PassKey(), resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property newFile() As String
            Get
                Return ResourceManager.GetString(Support.AppStrings.NewFileKey(), resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property newPass() As String
            Get
                Return ResourceManager.GetString(Support.AppStrings.NewPassKey(), resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property newpassfieldsmismatch() As String
            Get
                Return ResourceManager.GetString(Support.AppStrings.NewpassfieldsmismatchKey(), resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property newRecipientEmail() As String
            Get
                Return ResourceManager.GetString(Support.AppStrings.NewRecipientEmailKey(), resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property newRFchannel() As String
            Get
                Return ResourceManager.GetString(Support.AppStrings.NewRFchannelKey(), resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property newSID() As String
            Get
                Return ResourceManager.GetString(Support.AppStrings.NewSIDKey(), resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property No() As String
            Get
                Return ResourceManager.GetString(Support.AppStrings.NoKey(), resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property none() As String
            Get
                Return ResourceManager.GetString(Support.AppStrings.NoneKey(), resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property notconnected() As String
            Get
                Return ResourceManager.GetString(Support.AppStrings.NotconnectedKey(), resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property notConnectedBattery() As String
            Get
                Return ResourceManager.GetString(Support.AppStrings.NotConnectedBatteryKey(), resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property notes() As String
            Get
                Return ResourceManager.GetString(Support.AppStrings.NotesKey(), resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property notifyEmergencyEvents() As String
            Get
                Return ResourceManager.GetString(Support.AppStrings.NotifyEmergencyEventsKey(), resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property notifyFaultEvents() As String
            Get
                Return ResourceManager.GetString(Support.AppStrings.NotifyFaultEventsKey(), resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property notifyNormalEvents() As String
            Get
                Return ResourceManager.GetString(Support.AppStrings.NotifyNormalEventsKey(), resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property notifyTestEvents() As String
            Get
                Return ResourceManager.GetString(Support.AppStrings.NotifyTestEventsKey(), resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property notRegisteredNodes() As String
            Get
                Return ResourceManager.GetString(Support.AppStrings.NotRegisteredNodesKey(), resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property notSet() As String
            Get
                Return ResourceManager.GetString(Support.AppStrings.NotSetKey(), resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property nozoneenabled() As String
            Get
                Return ResourceManager.GetString(Support.AppStrings.NozoneenabledKey(), resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property numofpagestag() As String
            Get
                Return ResourceManager.GetString(Support.AppStrings.NumofpagestagKey(), resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property offcommandtag() As String
            Get
                Return ResourceManager.GetString(Support.AppStrings.OffcommandtagKey(), resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property offline() As String
            Get
                Return ResourceManager.GetString(Support.AppStrings.OfflineKey(), resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property oldPass() As String
            Get
                Return ResourceManager.GetString(Support.AppStrings.OldPassKey(), resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property online() As String
            Get
                Return ResourceManager.GetString(Support.AppStrings.OnlineKey(), resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property openFile() As String
            Get
                Return ResourceManager.GetString(Support.AppStrings.OpenFileKey(), resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property otherDevices() As String
            Get
                Return ResourceManager.GetString(Support.AppStrings.OtherDevicesKey(), resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property otherDevicesAll() As String
            Get
                Return ResourceManager.GetString(Support.AppStrings.OtherDevicesAllKey(), resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property otherDevicesList() As String
            Get
                Return ResourceManager.GetString(Support.AppStrings.OtherDevicesListKey(), resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property otherDevicesStatusTitle() As String
            Get
                Return ResourceManager.GetString(Support.AppStrings.OtherDevicesStatusTitleKey(), resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property otherDevicesTitle() As String
            Get
                Return ResourceManager.GetString(Support.AppStrings.OtherDevicesTitleKey(), resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property otherDevicesWithFaults() As String
            Get
                Return ResourceManager.GetString(Support.AppStrings.OtherDevicesWithFaultsKey(), resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property otherOptions() As String
            Get
                Return ResourceManager.GetString(Support.AppStrings.OtherOptionsKey(), resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property otherOptionsTitle() As String
            Get
                Return ResourceManager.GetString(Support.AppStrings.OtherOptionsTitleKey(), resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property password() As String
            Get
                Return ResourceManager.GetString(Support.AppStrings.PasswordKey(), resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property printReport() As String
            Get
                Return ResourceManager.GetString(Support.AppStrings.PrintReportKey(), resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property progbarpretextReceive() As String
            Get
                Return ResourceManager.GetString(Support.AppStrings.ProgbarpretextReceiveKey(), resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property progbarpretextSend() As String
            Get
                Return ResourceManager.GetString(Support.AppStrings.ProgbarpretextSendKey(), resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property re_scan() As String
            Get
                Return ResourceManager.GetString(Support.AppStrings.RescanKey(), resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property receive() As String
            Get
                Return ResourceManager.GetString(Support.AppStrings.ReceiveKey(), resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property recipientsTabTitle() As String
            Get
                Return ResourceManager.GetString(Support.AppStrings.RecipientsTabTitleKey(), resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property ReEnternewPass() As String
            Get
                Return ResourceManager.GetString(Support.AppStrings.ReEnternewPassKey(), resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property refresh() As String
            Get
                Return ResourceManager.GetString(Support.AppStrings.RefreshKey(), resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property registered() As String
            Get
                Return ResourceManager.GetString(Support.AppStrings.RegisteredKey(), resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property registerGateway() As String
            Get
                Return ResourceManager.GetString(Support.AppStrings.RegisterGatewayKey(), resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property registerLuminaireOther() As String
            Get
                Return ResourceManager.GetString(Support.AppStrings.RegisterLuminaireOtherKey(), resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property remainingDevices() As String
            Get
                Return ResourceManager.GetString(Support.AppStrings.RemainingDevicesKey(), resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property removeSelected() As String
            Get
                Return ResourceManager.GetString(Support.AppStrings.RemoveSelectedKey(), resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property reportHighEventsToStatusRatioAsFault() As String
            Get
                Return ResourceManager.GetString(Support.AppStrings.ReportHighEventsToStatusRatioAsFaultKey(), resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property reportRssiLowerThanThisValueAsFault() As String
            Get
                Return ResourceManager.GetString(Support.AppStrings.ReportRssiLowerThanThisValueAsFaultKey(), resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property reporttitle() As String
            Get
                Return ResourceManager.GetString(Support.AppStrings.ReporttitleKey(), resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property reqNetConfUpdateFromWlessDevices() As String
            Get
                Return ResourceManager.GetString(Support.AppStrings.ReqNetConfUpdateFromWlessDevicesKey(), resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property requestStatus() As String
            Get
                Return ResourceManager.GetString(Support.AppStrings.RequestStatusKey(), resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property resetAllEntitiesStatus() As String
            Get
                Return ResourceManager.GetString(Support.AppStrings.ResetAllEntitiesStatusKey(), resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property restore() As String
            Get
                Return ResourceManager.GetString(Support.AppStrings.RestoreKey(), resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property rf_fw_version() As String
            Get
                Return ResourceManager.GetString(Support.AppStrings.RfFwVersionKey(), resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property rfChannel() As String
            Get
                Return ResourceManager.GetString(Support.AppStrings.RfChannelKey(), resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property rssiLevel() As String
            Get
                Return ResourceManager.GetString(Support.AppStrings.RssiLevelKey(), resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property rssiTesterConfig() As String
            Get
                Return ResourceManager.GetString(Support.AppStrings.RssiTesterConfigKey(), resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property rssiTesterConfigTitle() As String
            Get
                Return ResourceManager.GetString(Support.AppStrings.RssiTesterConfigTitleKey(), resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property rssiTesterPointType() As String
            Get
                Return ResourceManager.GetString(Support.AppStrings.RssiTesterPointTypeKey(), resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property run() As String
            Get
                Return ResourceManager.GetString(Support.AppStrings.RunKey(), resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property save() As String
            Get
                Return ResourceManager.GetString(Support.AppStrings.SaveKey(), resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property saveFile() As String
            Get
                Return ResourceManager.GetString(Support.AppStrings.SaveFileKey(), resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property saveFileAs() As String
            Get
                Return ResourceManager.GetString(Support.AppStrings.SaveFileAsKey(), resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property scan() As String
            Get
                Return ResourceManager.GetString(Support.AppStrings.ScanKey(), resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property scanningWithDots() As String
            Get
                Return ResourceManager.GetString(Support.AppStrings.ScanningWithDotsKey(), resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property screenSaverSettings() As String
            Get
                Return ResourceManager.GetString(Support.AppStrings.ScreenSaverSettingsKey(), resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property screenSize() As String
            Get
                Return ResourceManager.GetString(Support.AppStrings.ScreenSizeKey(), resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property seconds() As String
            Get
                Return ResourceManager.GetString(Support.AppStrings.SecondsKey(), resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property selectBroadcastCmd() As String
            Get
                Return ResourceManager.GetString(Support.AppStrings.SelectBroadcastCmdKey(), resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property selectExtender() As String
            Get
                Return ResourceManager.GetString(Support.AppStrings.SelectExtenderKey(), resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property selectGateway() As String
            Get
                Return ResourceManager.GetString(Support.AppStrings.SelectGatewayKey(), resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property SelectLogfilesToExportTitle() As String
            Get
                Return ResourceManager.GetString(Support.AppStrings.SelectLogfilesToExportTitleKey(), resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property selectLuminaire() As String
            Get
                Return ResourceManager.GetString(Support.AppStrings.SelectLuminaireKey(), resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property selectPointType() As String
            Get
                Return ResourceManager.GetString(Support.AppStrings.SelectPointTypeKey(), resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property selectTester() As String
            Get
                Return ResourceManager.GetString(Support.AppStrings.SelectTesterKey(), resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property selectUnicastCmd() As String
            Get
                Return ResourceManager.GetString(Support.AppStrings.SelectUnicastCmdKey(), resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property selectWirelessIO() As String
            Get
                Return ResourceManager.GetString(Support.AppStrings.SelectWirelessIOKey(), resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property send() As String
            Get
                Return ResourceManager.GetString(Support.AppStrings.SendKey(), resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property senderEmail() As String
            Get
                Return ResourceManager.GetString(Support.AppStrings.SenderEmailKey(), resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property senderMail() As String
            Get
                Return ResourceManager.GetString(Support.AppStrings.SenderMailKey(), resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property senderPass() As String
            Get
                Return ResourceManager.GetString(Support.AppStrings.SenderPassKey(), resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property senderTabTitle() As String
            Get
                Return ResourceManager.GetString(Support.AppStrings.SenderTabTitleKey(), resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property sendNotificationMails() As String
            Get
                Return ResourceManager.GetString(Support.AppStrings.SendNotificationMailsKey(), resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property sendScheduledReportMails() As String
            Get
                Return ResourceManager.GetString(Support.AppStrings.SendScheduledReportMailsKey(), resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property SendSetTimeToSend() As String
            Get
                Return ResourceManager.GetString(Support.AppStrings.SendSetTimeToSendKey(), resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property sendTestEmail() As String
            Get
                Return ResourceManager.GetString(Support.AppStrings.SendTestEmailKey(), resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property sentForcedEmergencyTest() As String
            Get
                Return ResourceManager.GetString(Support.AppStrings.SentForcedEmergencyTestKey(), resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property sentStartBatteryTest() As String
            Get
                Return ResourceManager.GetString(Support.AppStrings.SentStartBatteryTestKey(), resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property sentStartLampTest() As String
            Get
                Return ResourceManager.GetString(Support.AppStrings.SentStartLampTestKey(), resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property sentStopTest() As String
            Get
                Return ResourceManager.GetString(Support.AppStrings.SentStopTestKey(), resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property serial() As String
            Get
                Return ResourceManager.GetString(Support.AppStrings.SerialKey(), resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property serialnumtag() As String
            Get
                Return ResourceManager.GetString(Support.AppStrings.SerialnumtagKey(), resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property setBackground() As String
            Get
                Return ResourceManager.GetString(Support.AppStrings.SetBackgroundKey(), resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property setSidRfTitle() As String
            Get
                Return ResourceManager.GetString(Support.AppStrings.SetSidRfTitleKey(), resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property setTag() As String
            Get
                Return ResourceManager.GetString(Support.AppStrings.SetTagKey(), resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property settings() As String
            Get
                Return ResourceManager.GetString(Support.AppStrings.SettingsKey(), resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property showExtraCommands() As String
            Get
                Return ResourceManager.GetString(Support.AppStrings.ShowExtraCommandsKey(), resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property showPass() As String
            Get
                Return ResourceManager.GetString(Support.AppStrings.ShowPassKey(), resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property showStatistics() As String
            Get
                Return ResourceManager.GetString(Support.AppStrings.ShowStatisticsKey(), resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property signal() As String
            Get
                Return ResourceManager.GetString(Support.AppStrings.SignalKey(), resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property softwareVersion() As String
            Get
                Return ResourceManager.GetString(Support.AppStrings.SoftwareVersionKey(), resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property source() As String
            Get
                Return ResourceManager.GetString(Support.AppStrings.SourceKey(), resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property spectrumAnalysis() As String
            Get
                Return ResourceManager.GetString(Support.AppStrings.SpectrumAnalysisKey(), resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property spiCommError() As String
            Get
                Return ResourceManager.GetString(Support.AppStrings.SpiCommErrorKey(), resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property srcBattery() As String
            Get
                Return ResourceManager.GetString(Support.AppStrings.SrcBatteryKey(), resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property srcCharger() As String
            Get
                Return ResourceManager.GetString(Support.AppStrings.SrcChargerKey(), resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property srcCode() As String
            Get
                Return ResourceManager.GetString(Support.AppStrings.SrcCodeKey(), resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property srcExtension() As String
            Get
                Return ResourceManager.GetString(Support.AppStrings.SrcExtensionKey(), resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property srcGateway() As String
            Get
                Return ResourceManager.GetString(Support.AppStrings.SrcGatewayKey(), resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property srcKeypads() As String
            Get
                Return ResourceManager.GetString(Support.AppStrings.SrcKeypadsKey(), resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property srcLoop() As String
            Get
                Return ResourceManager.GetString(Support.AppStrings.SrcLoopKey(), resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property srcLuminaire() As String
            Get
                Return ResourceManager.GetString(Support.AppStrings.SrcLuminaireKey(), resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property srcNo() As String
            Get
                Return ResourceManager.GetString(Support.AppStrings.SrcNoKey(), resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property srcOutputA() As String
            Get
                Return ResourceManager.GetString(Support.AppStrings.SrcOutputAKey(), resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property srcOutputB() As String
            Get
                Return ResourceManager.GetString(Support.AppStrings.SrcOutputBKey(), resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property srcOutputC() As String
            Get
                Return ResourceManager.GetString(Support.AppStrings.SrcOutputCKey(), resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property srcOutputD() As String
            Get
                Return ResourceManager.GetString(Support.AppStrings.SrcOutputDKey(), resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property srcOutputs() As String
            Get
                Return ResourceManager.GetString(Support.AppStrings.SrcOutputsKey(), resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property srcPanel() As String
            Get
                Return ResourceManager.GetString(Support.AppStrings.SrcPanelKey(), resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property srcPc() As String
            Get
                Return ResourceManager.GetString(Support.AppStrings.SrcPcKey(), resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property srcPoint() As String
            Get
                Return ResourceManager.GetString(Support.AppStrings.SrcPointKey(), resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property srcSystem() As String
            Get
                Return ResourceManager.GetString(Support.AppStrings.SrcSystemKey(), resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property srcTimers() As String
            Get
                Return ResourceManager.GetString(Support.AppStrings.SrcTimersKey(), resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property srcWirelessIO() As String
            Get
                Return ResourceManager.GetString(Support.AppStrings.SrcWirelessIOKey(), resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property srcZone() As String
            Get
                Return ResourceManager.GetString(Support.AppStrings.SrcZoneKey(), resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property start() As String
            Get
                Return ResourceManager.GetString(Support.AppStrings.StartKey(), resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property status() As String
            Get
                Return ResourceManager.GetString(Support.AppStrings.StatusKey(), resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property statusCounter() As String
            Get
                Return ResourceManager.GetString(Support.AppStrings.StatusCounterKey(), resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property statuses() As String
            Get
                Return ResourceManager.GetString(Support.AppStrings.StatusesKey(), resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property success() As String
            Get
                Return ResourceManager.GetString(Support.AppStrings.SuccessKey(), resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property sum() As String
            Get
                Return ResourceManager.GetString(Support.AppStrings.SumKey(), resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property switch() As String
            Get
                Return ResourceManager.GetString(Support.AppStrings.SwitchKey(), resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property systemID() As String
            Get
                Return ResourceManager.GetString(Support.AppStrings.SystemIDKey(), resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property TabInfo() As String
            Get
                Return ResourceManager.GetString(Support.AppStrings.TabInfoKey(), resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property tabletInfo() As String
            Get
                Return ResourceManager.GetString(Support.AppStrings.TabletInfoKey(), resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property TabPanel() As String
            Get
                Return ResourceManager.GetString(Support.AppStrings.TabPanelKey(), resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property TabPoints() As String
            Get
                Return ResourceManager.GetString(Support.AppStrings.TabPointsKey(), resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property tabSettingsNotificationsTitle() As String
            Get
                Return ResourceManager.GetString(Support.AppStrings.TabSettingsNotificationsTitleKey(), resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property targetGateway() As String
            Get
                Return ResourceManager.GetString(Support.AppStrings.TargetGatewayKey(), resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property TechCode() As String
            Get
                Return ResourceManager.GetString(Support.AppStrings.TechCodeKey(), resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property techInfo() As String
            Get
                Return ResourceManager.GetString(Support.AppStrings.TechInfoKey(), resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property technician() As String
            Get
                Return ResourceManager.GetString(Support.AppStrings.TechnicianKey(), resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property techPassword() As String
            Get
                Return ResourceManager.GetString(Support.AppStrings.TechPasswordKey(), resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property techPhone() As String
            Get
                Return ResourceManager.GetString(Support.AppStrings.TechPhoneKey(), resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property tests() As String
            Get
                Return ResourceManager.GetString(Support.AppStrings.TestsKey(), resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property timeoutCounterLimit() As String
            Get
                Return ResourceManager.GetString(Support.AppStrings.TimeoutCounterLimitKey(), resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property timetag() As String
            Get
                Return ResourceManager.GetString(Support.AppStrings.TimetagKey(), resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property timeToSend() As String
            Get
                Return ResourceManager.GetString(Support.AppStrings.TimeToSendKey(), resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property titleConfirmNeeded() As String
            Get
                Return ResourceManager.GetString(Support.AppStrings.TitleConfirmNeededKey(), resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property titleError() As String
            Get
                Return ResourceManager.GetString(Support.AppStrings.TitleErrorKey(), resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property titleInfo() As String
            Get
                Return ResourceManager.GetString(Support.AppStrings.TitleInfoKey(), resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property toastRXfromNotRegGwayFTDI() As String
            Get
                Return ResourceManager.GetString(Support.AppStrings.ToastRXfromNotRegGwayFTDIKey(), resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property toastRXfromNotRegGwayIP() As String
            Get
                Return ResourceManager.GetString(Support.AppStrings.ToastRXfromNotRegGwayIPKey(), resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property totalFound() As String
            Get
                Return ResourceManager.GetString(Support.AppStrings.TotalFoundKey(), resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property twiceAmonth() As String
            Get
                Return ResourceManager.GetString(Support.AppStrings.TwiceAmonthKey(), resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property type() As String
            Get
                Return ResourceManager.GetString(Support.AppStrings.TypeKey(), resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property updateConfiguration() As String
            Get
                Return ResourceManager.GetString(Support.AppStrings.UpdateConfigurationKey(), resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property updateNow() As String
            Get
                Return ResourceManager.GetString(Support.AppStrings.UpdateNowKey(), resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property updateSelected() As String
            Get
                Return ResourceManager.GetString(Support.AppStrings.UpdateSelectedKey(), resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property updGwayNetConf() As String
            Get
                Return ResourceManager.GetString(Support.AppStrings.UpdGwayNetConfKey(), resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property usbDrive() As String
            Get
                Return ResourceManager.GetString(Support.AppStrings.UsbDriveKey(), resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property user() As String
            Get
                Return ResourceManager.GetString(Support.AppStrings.UserKey(), resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property userLevel() As String
            Get
                Return ResourceManager.GetString(Support.AppStrings.UserLevelKey(), resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property version() As String
            Get
                Return ResourceManager.GetString(Support.AppStrings.VersionKey(), resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property weekdays() As String
            Get
                Return ResourceManager.GetString(Support.AppStrings.WeekdaysKey(), resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property weekends() As String
            Get
                Return ResourceManager.GetString(Support.AppStrings.WeekendsKey(), resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property weekly() As String
            Get
                Return ResourceManager.GetString(Support.AppStrings.WeeklyKey(), resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property width() As String
            Get
                Return ResourceManager.GetString(Support.AppStrings.WidthKey(), resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property wifiConnectedFail() As String
            Get
                Return ResourceManager.GetString(Support.AppStrings.WifiConnectedFailKey(), resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property wifiConnectedOk() As String
            Get
                Return ResourceManager.GetString(Support.AppStrings.WifiConnectedOkKey(), resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property wirelessIO() As String
            Get
                Return ResourceManager.GetString(Support.AppStrings.WirelessIOKey(), resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property wirelessIOPointType() As String
            Get
                Return ResourceManager.GetString(Support.AppStrings.WirelessIOPointTypeKey(), resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property WirelessNetConfigWizardTitle() As String
            Get
                Return ResourceManager.GetString(Support.AppStrings.WirelessNetConfigWizardTitleKey(), resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property withName() As String
            Get
                Return ResourceManager.GetString(Support.AppStrings.WithNameKey(), resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property wrongIPnum() As String
            Get
                Return ResourceManager.GetString(Support.AppStrings.WrongIPnumKey(), resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property wrongPassword() As String
            Get
                Return ResourceManager.GetString(Support.AppStrings.WrongPasswordKey(), resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Yes() As String
            Get
                Return ResourceManager.GetString(Support.AppStrings.YesKey(), resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property zone() As String
            Get
                Return ResourceManager.GetString(Support.AppStrings.ZoneKey(), resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property zonenotset() As String
            Get
                Return ResourceManager.GetString(Support.AppStrings.ZonenotsetKey(), resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property zonenotset2() As String
            Get
                Return ResourceManager.GetString(Support.AppStrings.Zonenotset2Key(), resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property ZSetEnabled() As String
            Get
                Return ResourceManager.GetString(Support.AppStrings.ZSetEnabledKey(), resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property ZSetName() As String
            Get
                Return ResourceManager.GetString(Support.AppStrings.ZSetNameKey(), resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property ZSetZone() As String
            Get
                Return ResourceManager.GetString(Support.AppStrings.ZSetZoneKey(), resourceCulture)
            End Get
        End Property
    End Class
End Namespace
