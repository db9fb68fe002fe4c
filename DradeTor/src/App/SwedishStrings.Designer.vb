Option Strict On
Option Explicit On


Namespace App

<Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Resources.Tools.StronglyTypedResourceBuilder", "16.0.0.0"),  _
 Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
Friend Class SwedishStrings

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
                Dim temp As Global.System.Resources.ResourceManager = New Global.System.Resources.ResourceManager("DradeTor.Swedish", GetType(SwedishStrings).Assembly)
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

    Friend Shared ReadOnly Property [And]() As String
        Get
            Return ResourceManager.GetString(Support.AppStrings.KeyAnd(), resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property _function() As String
        Get
            Return ResourceManager.GetString(Support.AppStrings.KeyFunction(), resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property [To]() As String
        Get
            Return ResourceManager.GetString(Support.AppStrings.KeyTo(), resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property accessPointsTitle() As String
        Get
            Return ResourceManager.GetString(Support.AppStrings.KeyAccessPointsTitle(), resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property activeNetIfs() As String
        Get
            Return ResourceManager.GetString(Support.AppStrings.KeyActiveNetIfs(), resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property add() As String
        Get
            Return ResourceManager.GetString(Support.AppStrings.KeyAdd(), resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property addDevice() As String
        Get
            Return ResourceManager.GetString(Support.AppStrings.KeyAddDevice(), resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property addGateway() As String
        Get
            Return ResourceManager.GetString(Support.AppStrings.KeyAddGateway(), resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property addLuminaire() As String
        Get
            Return ResourceManager.GetString(Support.AppStrings.KeyAddLuminaire(), resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property addNewFloorPlan() As String
        Get
            Return ResourceManager.GetString(Support.AppStrings.KeyAddNewFloorPlan(), resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property addNewNetwork() As String
        Get
            Return ResourceManager.GetString(Support.AppStrings.KeyAddNewNetwork(), resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property addPoint() As String
        Get
            Return ResourceManager.GetString(Support.AppStrings.KeyAddPoint(), resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property address() As String
        Get
            Return ResourceManager.GetString(Support.AppStrings.KeyAddress(), resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property addrnotavailable() As String
        Get
            Return ResourceManager.GetString(Support.AppStrings.KeyAddrnotavailable(), resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property addrnotset() As String
        Get
            Return ResourceManager.GetString(Support.AppStrings.KeyAddrnotset(), resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property addrnotset2() As String
        Get
            Return ResourceManager.GetString(Support.AppStrings.KeyAddrnotset2(), resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property addSelected() As String
        Get
            Return ResourceManager.GetString(Support.AppStrings.KeyAddSelected(), resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property administrator() As String
        Get
            Return ResourceManager.GetString(Support.AppStrings.KeyAdministrator(), resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property adminLogin() As String
        Get
            Return ResourceManager.GetString(Support.AppStrings.KeyAdminLogin(), resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property adminLogout() As String
        Get
            Return ResourceManager.GetString(Support.AppStrings.KeyAdminLogout(), resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property allFaultsList() As String
        Get
            Return ResourceManager.GetString(Support.AppStrings.KeyAllFaultsList(), resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property allFaultsListTitle() As String
        Get
            Return ResourceManager.GetString(Support.AppStrings.KeyAllFaultsListTitle(), resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property alternateScreens() As String
        Get
            Return ResourceManager.GetString(Support.AppStrings.KeyAlternateScreens(), resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property applyChanges() As String
        Get
            Return ResourceManager.GetString(Support.AppStrings.KeyApplyChanges(), resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property areyousureUpdateFirmware() As String
        Get
            Return ResourceManager.GetString(Support.AppStrings.KeyAreyousureUpdateFirmware(), resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property assigned() As String
        Get
            Return ResourceManager.GetString(Support.AppStrings.KeyAssigned(), resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property attag() As String
        Get
            Return ResourceManager.GetString(Support.AppStrings.KeyAttag(), resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property autoDetection() As String
        Get
            Return ResourceManager.GetString(Support.AppStrings.KeyAutoDetection(), resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property autoDetectionListTitle() As String
        Get
            Return ResourceManager.GetString(Support.AppStrings.KeyAutoDetectionListTitle(), resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property autoDetectionTitle() As String
        Get
            Return ResourceManager.GetString(Support.AppStrings.KeyAutoDetectionTitle(), resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property available() As String
        Get
            Return ResourceManager.GetString(Support.AppStrings.KeyAvailable(), resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property availableLuminaires() As String
        Get
            Return ResourceManager.GetString(Support.AppStrings.KeyAvailableLuminaires(), resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property availableSpace() As String
        Get
            Return ResourceManager.GetString(Support.AppStrings.KeyAvailableSpace(), resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property back() As String
        Get
            Return ResourceManager.GetString(Support.AppStrings.KeyBack(), resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property background() As String
        Get
            Return ResourceManager.GetString(Support.AppStrings.KeyBackground(), resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property batteryCapacityFault() As String
        Get
            Return ResourceManager.GetString(Support.AppStrings.KeyBatteryCapacityFault(), resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property batteryCharging() As String
        Get
            Return ResourceManager.GetString(Support.AppStrings.KeyBatteryCharging(), resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property batteryCutOff() As String
        Get
            Return ResourceManager.GetString(Support.AppStrings.KeyBatteryCutOff(), resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property batteryFault() As String
        Get
            Return ResourceManager.GetString(Support.AppStrings.KeyBatteryFault(), resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property batteryTest() As String
        Get
            Return ResourceManager.GetString(Support.AppStrings.KeyBatteryTest(), resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property batteryTestRunning() As String
        Get
            Return ResourceManager.GetString(Support.AppStrings.KeyBatteryTestRunning(), resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property batteryVoltage() As String
        Get
            Return ResourceManager.GetString(Support.AppStrings.KeyBatteryVoltage(), resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property broadcastCmd() As String
        Get
            Return ResourceManager.GetString(Support.AppStrings.KeyBroadcastCmd(), resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property btnaddclosetag() As String
        Get
            Return ResourceManager.GetString(Support.AppStrings.KeyBtnaddclosetag(), resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property btnaddnexttag() As String
        Get
            Return ResourceManager.GetString(Support.AppStrings.KeyBtnaddnexttag(), resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property btnCancel() As String
        Get
            Return ResourceManager.GetString(Support.AppStrings.KeyBtnCancel(), resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property btncanceltag() As String
        Get
            Return ResourceManager.GetString(Support.AppStrings.KeyBtncanceltag(), resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property btncontinue() As String
        Get
            Return ResourceManager.GetString(Support.AppStrings.KeyBtncontinue(), resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property BtnResetDefaults() As String
        Get
            Return ResourceManager.GetString(Support.AppStrings.KeyBtnResetDefaults(), resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property btnset() As String
        Get
            Return ResourceManager.GetString(Support.AppStrings.KeyBtnset(), resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property buzzerBeep() As String
        Get
            Return ResourceManager.GetString(Support.AppStrings.KeyBuzzerBeep(), resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property buzzerTest() As String
        Get
            Return ResourceManager.GetString(Support.AppStrings.KeyBuzzerTest(), resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property cancel() As String
        Get
            Return ResourceManager.GetString(Support.AppStrings.KeyCancel(), resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property capacityTest1DisabledTag() As String
        Get
            Return ResourceManager.GetString(Support.AppStrings.KeyCapacityTest1DisabledTag(), resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property capacityTest1EnabledTag() As String
        Get
            Return ResourceManager.GetString(Support.AppStrings.KeyCapacityTest1EnabledTag(), resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property capacityTest2DisabledTag() As String
        Get
            Return ResourceManager.GetString(Support.AppStrings.KeyCapacityTest2DisabledTag(), resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property capacityTest2EnabledTag() As String
        Get
            Return ResourceManager.GetString(Support.AppStrings.KeyCapacityTest2EnabledTag(), resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property catAlarm() As String
        Get
            Return ResourceManager.GetString(Support.AppStrings.KeyCatAlarm(), resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property category() As String
        Get
            Return ResourceManager.GetString(Support.AppStrings.KeyCategory(), resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property catEmergency() As String
        Get
            Return ResourceManager.GetString(Support.AppStrings.KeyCatEmergency(), resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property catFault() As String
        Get
            Return ResourceManager.GetString(Support.AppStrings.KeyCatFault(), resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property catFire() As String
        Get
            Return ResourceManager.GetString(Support.AppStrings.KeyCatFire(), resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property catGeneral() As String
        Get
            Return ResourceManager.GetString(Support.AppStrings.KeyCatGeneral(), resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property catInfo() As String
        Get
            Return ResourceManager.GetString(Support.AppStrings.KeyCatInfo(), resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property catNo() As String
        Get
            Return ResourceManager.GetString(Support.AppStrings.KeyCatNo(), resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property catNormal() As String
        Get
            Return ResourceManager.GetString(Support.AppStrings.KeyCatNormal(), resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property catTest() As String
        Get
            Return ResourceManager.GetString(Support.AppStrings.KeyCatTest(), resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property catWarning() As String
        Get
            Return ResourceManager.GetString(Support.AppStrings.KeyCatWarning(), resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property CautionBubbleAddNewAddress() As String
        Get
            Return ResourceManager.GetString(Support.AppStrings.KeyCautionBubbleAddNewAddress(), resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property CautionBubbleAddNewIP() As String
        Get
            Return ResourceManager.GetString(Support.AppStrings.KeyCautionBubbleAddNewIP(), resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property CautionBubbleAddNewName() As String
        Get
            Return ResourceManager.GetString(Support.AppStrings.KeyCautionBubbleAddNewName(), resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property CautionBubbleAddNewSerial() As String
        Get
            Return ResourceManager.GetString(Support.AppStrings.KeyCautionBubbleAddNewSerial(), resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property cboxselectadr() As String
        Get
            Return ResourceManager.GetString(Support.AppStrings.KeyCboxselectadr(), resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property cboxselectGateway() As String
        Get
            Return ResourceManager.GetString(Support.AppStrings.KeyCboxselectGateway(), resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property cboxselectlum() As String
        Get
            Return ResourceManager.GetString(Support.AppStrings.KeyCboxselectlum(), resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property cboxselectzone() As String
        Get
            Return ResourceManager.GetString(Support.AppStrings.KeyCboxselectzone(), resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property changeAdminPass() As String
        Get
            Return ResourceManager.GetString(Support.AppStrings.KeyChangeAdminPass(), resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property changeAdminPassTitle() As String
        Get
            Return ResourceManager.GetString(Support.AppStrings.KeyChangeAdminPassTitle(), resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property changepass() As String
        Get
            Return ResourceManager.GetString(Support.AppStrings.KeyChangepass(), resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property changePlansOrder() As String
        Get
            Return ResourceManager.GetString(Support.AppStrings.KeyChangePlansOrder(), resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property chargeCurrent() As String
        Get
            Return ResourceManager.GetString(Support.AppStrings.KeyChargeCurrent(), resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property chargerFault() As String
        Get
            Return ResourceManager.GetString(Support.AppStrings.KeyChargerFault(), resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property checkForUpdate() As String
        Get
            Return ResourceManager.GetString(Support.AppStrings.KeyCheckForUpdate(), resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property cmdCloseLamp() As String
        Get
            Return ResourceManager.GetString(Support.AppStrings.KeyCmdCloseLamp(), resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property cmdDimmingLevel0() As String
        Get
            Return ResourceManager.GetString(Support.AppStrings.KeyCmdDimmingLevel0(), resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property cmdDimmingLevel100() As String
        Get
            Return ResourceManager.GetString(Support.AppStrings.KeyCmdDimmingLevel100(), resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property cmdDimmingLevel20() As String
        Get
            Return ResourceManager.GetString(Support.AppStrings.KeyCmdDimmingLevel20(), resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property cmdDimmingLevel40() As String
        Get
            Return ResourceManager.GetString(Support.AppStrings.KeyCmdDimmingLevel40(), resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property cmdDimmingLevel60() As String
        Get
            Return ResourceManager.GetString(Support.AppStrings.KeyCmdDimmingLevel60(), resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property cmdDimmingLevel80() As String
        Get
            Return ResourceManager.GetString(Support.AppStrings.KeyCmdDimmingLevel80(), resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property cmdInhibitLuminaire() As String
        Get
            Return ResourceManager.GetString(Support.AppStrings.KeyCmdInhibitLuminaire(), resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property cmdLuminaireIdentification() As String
        Get
            Return ResourceManager.GetString(Support.AppStrings.KeyCmdLuminaireIdentification(), resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property cmdRequestStatus() As String
        Get
            Return ResourceManager.GetString(Support.AppStrings.KeyCmdRequestStatus(), resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property cmdResetFaults() As String
        Get
            Return ResourceManager.GetString(Support.AppStrings.KeyCmdResetFaults(), resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property cmdResetSoftware() As String
        Get
            Return ResourceManager.GetString(Support.AppStrings.KeyCmdResetSoftware(), resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property cmdSetTimeToSend() As String
        Get
            Return ResourceManager.GetString(Support.AppStrings.KeyCmdSetTimeToSend(), resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property cmdStartBatteryTest() As String
        Get
            Return ResourceManager.GetString(Support.AppStrings.KeyCmdStartBatteryTest(), resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property cmdStartLampTest() As String
        Get
            Return ResourceManager.GetString(Support.AppStrings.KeyCmdStartLampTest(), resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property cmdStopTest() As String
        Get
            Return ResourceManager.GetString(Support.AppStrings.KeyCmdStopTest(), resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property commonActionsTitle() As String
        Get
            Return ResourceManager.GetString(Support.AppStrings.KeyCommonActionsTitle(), resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property communicationsLogging() As String
        Get
            Return ResourceManager.GetString(Support.AppStrings.KeyCommunicationsLogging(), resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property ConfFilesToExportTitle() As String
        Get
            Return ResourceManager.GetString(Support.AppStrings.KeyConfFilesToExportTitle(), resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property configureIpGateway() As String
        Get
            Return ResourceManager.GetString(Support.AppStrings.KeyConfigureIpGateway(), resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property connect() As String
        Get
            Return ResourceManager.GetString(Support.AppStrings.KeyConnect(), resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property connectionLost() As String
        Get
            Return ResourceManager.GetString(Support.AppStrings.KeyConnectionLost(), resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property connectionOk() As String
        Get
            Return ResourceManager.GetString(Support.AppStrings.KeyConnectionOk(), resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property connectionType() As String
        Get
            Return ResourceManager.GetString(Support.AppStrings.KeyConnectionType(), resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property connType() As String
        Get
            Return ResourceManager.GetString(Support.AppStrings.KeyConnType(), resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property currentPass() As String
        Get
            Return ResourceManager.GetString(Support.AppStrings.KeyCurrentPass(), resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property currentRFchannel() As String
        Get
            Return ResourceManager.GetString(Support.AppStrings.KeyCurrentRFchannel(), resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property currentSID() As String
        Get
            Return ResourceManager.GetString(Support.AppStrings.KeyCurrentSID(), resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property custom() As String
        Get
            Return ResourceManager.GetString(Support.AppStrings.KeyCustom(), resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property customSettings() As String
        Get
            Return ResourceManager.GetString(Support.AppStrings.KeyCustomSettings(), resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property datetag() As String
        Get
            Return ResourceManager.GetString(Support.AppStrings.KeyDatetag(), resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property dateTimeSettings() As String
        Get
            Return ResourceManager.GetString(Support.AppStrings.KeyDateTimeSettings(), resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property defaultExtenderName() As String
        Get
            Return ResourceManager.GetString(Support.AppStrings.KeyDefaultExtenderName(), resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property defaultLuminName() As String
        Get
            Return ResourceManager.GetString(Support.AppStrings.KeyDefaultLuminName(), resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property defaultTesterName() As String
        Get
            Return ResourceManager.GetString(Support.AppStrings.KeyDefaultTesterName(), resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property defaultValues() As String
        Get
            Return ResourceManager.GetString(Support.AppStrings.KeyDefaultValues(), resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property defaultWirelessIOName() As String
        Get
            Return ResourceManager.GetString(Support.AppStrings.KeyDefaultWirelessIOName(), resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property delete() As String
        Get
            Return ResourceManager.GetString(Support.AppStrings.KeyDelete(), resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property deleteDevice() As String
        Get
            Return ResourceManager.GetString(Support.AppStrings.KeyDeleteDevice(), resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property deleteFloorPlan() As String
        Get
            Return ResourceManager.GetString(Support.AppStrings.KeyDeleteFloorPlan(), resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property deleteGateway() As String
        Get
            Return ResourceManager.GetString(Support.AppStrings.KeyDeleteGateway(), resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property description() As String
        Get
            Return ResourceManager.GetString(Support.AppStrings.KeyDescription(), resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property deviceID() As String
        Get
            Return ResourceManager.GetString(Support.AppStrings.KeyDeviceID(), resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property devicesFound() As String
        Get
            Return ResourceManager.GetString(Support.AppStrings.KeyDevicesFound(), resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property dimmingLevel() As String
        Get
            Return ResourceManager.GetString(Support.AppStrings.KeyDimmingLevel(), resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property disabledtag() As String
        Get
            Return ResourceManager.GetString(Support.AppStrings.KeyDisabledtag(), resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property disconnect() As String
        Get
            Return ResourceManager.GetString(Support.AppStrings.KeyDisconnect(), resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property duration() As String
        Get
            Return ResourceManager.GetString(Support.AppStrings.KeyDuration(), resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property edit() As String
        Get
            Return ResourceManager.GetString(Support.AppStrings.KeyEdit(), resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property editDevice() As String
        Get
            Return ResourceManager.GetString(Support.AppStrings.KeyEditDevice(), resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property editExtenderX() As String
        Get
            Return ResourceManager.GetString(Support.AppStrings.KeyEditExtenderX(), resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property editFloorPlan() As String
        Get
            Return ResourceManager.GetString(Support.AppStrings.KeyEditFloorPlan(), resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property editGateway() As String
        Get
            Return ResourceManager.GetString(Support.AppStrings.KeyEditGateway(), resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property editGatewayTitle() As String
        Get
            Return ResourceManager.GetString(Support.AppStrings.KeyEditGatewayTitle(), resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property editLuminaireX() As String
        Get
            Return ResourceManager.GetString(Support.AppStrings.KeyEditLuminaireX(), resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property editWirelessIOX() As String
        Get
            Return ResourceManager.GetString(Support.AppStrings.KeyEditWirelessIOX(), resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property emailNotificationsInfo() As String
        Get
            Return ResourceManager.GetString(Support.AppStrings.KeyEmailNotificationsInfo(), resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property enabled() As String
        Get
            Return ResourceManager.GetString(Support.AppStrings.KeyEnabled(), resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property evActivated() As String
        Get
            Return ResourceManager.GetString(Support.AppStrings.KeyEvActivated(), resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property evActive() As String
        Get
            Return ResourceManager.GetString(Support.AppStrings.KeyEvActive(), resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property evAdminLoggedIn() As String
        Get
            Return ResourceManager.GetString(Support.AppStrings.KeyEvAdminLoggedIn(), resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property evAdminLoggedOut() As String
        Get
            Return ResourceManager.GetString(Support.AppStrings.KeyEvAdminLoggedOut(), resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property evAnnualServDone() As String
        Get
            Return ResourceManager.GetString(Support.AppStrings.KeyEvAnnualServDone(), resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property evAnnualService() As String
        Get
            Return ResourceManager.GetString(Support.AppStrings.KeyEvAnnualService(), resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property evAtLeastOneInEmergency() As String
        Get
            Return ResourceManager.GetString(Support.AppStrings.KeyEvAtLeastOneInEmergency(), resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property evAtLeastOneInTest() As String
        Get
            Return ResourceManager.GetString(Support.AppStrings.KeyEvAtLeastOneInTest(), resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property evAuxRelay() As String
        Get
            Return ResourceManager.GetString(Support.AppStrings.KeyEvAuxRelay(), resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property evBatCapacity() As String
        Get
            Return ResourceManager.GetString(Support.AppStrings.KeyEvBatCapacity(), resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property evBattery() As String
        Get
            Return ResourceManager.GetString(Support.AppStrings.KeyEvBattery(), resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property evBatteryBatResist() As String
        Get
            Return ResourceManager.GetString(Support.AppStrings.KeyEvBatteryBatResist(), resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property evBatteryCutOff() As String
        Get
            Return ResourceManager.GetString(Support.AppStrings.KeyEvBatteryCutOff(), resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property evBatteryTestResultFault() As String
        Get
            Return ResourceManager.GetString(Support.AppStrings.KeyEvBatteryTestResultFault(), resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property evBatteryTestResultOk() As String
        Get
            Return ResourceManager.GetString(Support.AppStrings.KeyEvBatteryTestResultOk(), resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property evBroadcastedCloseLamp() As String
        Get
            Return ResourceManager.GetString(Support.AppStrings.KeyEvBroadcastedCloseLamp(), resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property evBroadcastedCmd() As String
        Get
            Return ResourceManager.GetString(Support.AppStrings.KeyEvBroadcastedCmd(), resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property evBroadcastedDaliStartIdentification() As String
        Get
            Return ResourceManager.GetString(Support.AppStrings.KeyEvBroadcastedDaliStartIdentification(), resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property evBroadcastedDimmLevel0() As String
        Get
            Return ResourceManager.GetString(Support.AppStrings.KeyEvBroadcastedDimmLevel0(), resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property evBroadcastedDimmLevel100() As String
        Get
            Return ResourceManager.GetString(Support.AppStrings.KeyEvBroadcastedDimmLevel100(), resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property evBroadcastedDimmLevel20() As String
        Get
            Return ResourceManager.GetString(Support.AppStrings.KeyEvBroadcastedDimmLevel20(), resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property evBroadcastedDimmLevel40() As String
        Get
            Return ResourceManager.GetString(Support.AppStrings.KeyEvBroadcastedDimmLevel40(), resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property evBroadcastedDimmLevel60() As String
        Get
            Return ResourceManager.GetString(Support.AppStrings.KeyEvBroadcastedDimmLevel60(), resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property evBroadcastedDimmLevel80() As String
        Get
            Return ResourceManager.GetString(Support.AppStrings.KeyEvBroadcastedDimmLevel80(), resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property evBroadcastedForcedEmergency() As String
        Get
            Return ResourceManager.GetString(Support.AppStrings.KeyEvBroadcastedForcedEmergency(), resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property evBroadcastedInhibitLuminaire() As String
        Get
            Return ResourceManager.GetString(Support.AppStrings.KeyEvBroadcastedInhibitLuminaire(), resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property evBroadcastedReqStatus() As String
        Get
            Return ResourceManager.GetString(Support.AppStrings.KeyEvBroadcastedReqStatus(), resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property evBroadcastedResetFaults() As String
        Get
            Return ResourceManager.GetString(Support.AppStrings.KeyEvBroadcastedResetFaults(), resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property evBroadcastedResetSoftware() As String
        Get
            Return ResourceManager.GetString(Support.AppStrings.KeyEvBroadcastedResetSoftware(), resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property evBroadcastedStartBatteryTest() As String
        Get
            Return ResourceManager.GetString(Support.AppStrings.KeyEvBroadcastedStartBatteryTest(), resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property evBroadcastedStartLampTest() As String
        Get
            Return ResourceManager.GetString(Support.AppStrings.KeyEvBroadcastedStartLampTest(), resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property evBroadcastedStopTest() As String
        Get
            Return ResourceManager.GetString(Support.AppStrings.KeyEvBroadcastedStopTest(), resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property evCapacityTest() As String
        Get
            Return ResourceManager.GetString(Support.AppStrings.KeyEvCapacityTest(), resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property evCharger() As String
        Get
            Return ResourceManager.GetString(Support.AppStrings.KeyEvCharger(), resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property evCharging() As String
        Get
            Return ResourceManager.GetString(Support.AppStrings.KeyEvCharging(), resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property evCommTimeout() As String
        Get
            Return ResourceManager.GetString(Support.AppStrings.KeyEvCommTimeout(), resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property evConflictData() As String
        Get
            Return ResourceManager.GetString(Support.AppStrings.KeyEvConflictData(), resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property evCorrectLumin() As String
        Get
            Return ResourceManager.GetString(Support.AppStrings.KeyEvCorrectLumin(), resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property evDeactivated() As String
        Get
            Return ResourceManager.GetString(Support.AppStrings.KeyEvDeactivated(), resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property evDeleteRecord() As String
        Get
            Return ResourceManager.GetString(Support.AppStrings.KeyEvDeleteRecord(), resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property evDisabled() As String
        Get
            Return ResourceManager.GetString(Support.AppStrings.KeyEvDisabled(), resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property evDiscBattery() As String
        Get
            Return ResourceManager.GetString(Support.AppStrings.KeyEvDiscBattery(), resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property evDisconnected() As String
        Get
            Return ResourceManager.GetString(Support.AppStrings.KeyEvDisconnected(), resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property evDiscSci() As String
        Get
            Return ResourceManager.GetString(Support.AppStrings.KeyEvDiscSci(), resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property evDoNotRespond() As String
        Get
            Return ResourceManager.GetString(Support.AppStrings.KeyEvDoNotRespond(), resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property evEarth() As String
        Get
            Return ResourceManager.GetString(Support.AppStrings.KeyEvEarth(), resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property evEmergency() As String
        Get
            Return ResourceManager.GetString(Support.AppStrings.KeyEvEmergency(), resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property eventDetails() As String
        Get
            Return ResourceManager.GetString(Support.AppStrings.KeyEventDetails(), resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property events() As String
        Get
            Return ResourceManager.GetString(Support.AppStrings.KeyEvents(), resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property eventsClear() As String
        Get
            Return ResourceManager.GetString(Support.AppStrings.KeyEventsClear(), resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property eventsCounter() As String
        Get
            Return ResourceManager.GetString(Support.AppStrings.KeyEventsCounter(), resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property eventsExport() As String
        Get
            Return ResourceManager.GetString(Support.AppStrings.KeyEventsExport(), resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property eventsList() As String
        Get
            Return ResourceManager.GetString(Support.AppStrings.KeyEventsList(), resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property evEpprom() As String
        Get
            Return ResourceManager.GetString(Support.AppStrings.KeyEvEpprom(), resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property everyDay() As String
        Get
            Return ResourceManager.GetString(Support.AppStrings.KeyEveryDay(), resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property everyFriday() As String
        Get
            Return ResourceManager.GetString(Support.AppStrings.KeyEveryFriday(), resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property everyMonday() As String
        Get
            Return ResourceManager.GetString(Support.AppStrings.KeyEveryMonday(), resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property everyOtherDay() As String
        Get
            Return ResourceManager.GetString(Support.AppStrings.KeyEveryOtherDay(), resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property everySaturday() As String
        Get
            Return ResourceManager.GetString(Support.AppStrings.KeyEverySaturday(), resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property everySunday() As String
        Get
            Return ResourceManager.GetString(Support.AppStrings.KeyEverySunday(), resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property everyThursday() As String
        Get
            Return ResourceManager.GetString(Support.AppStrings.KeyEveryThursday(), resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property everyTuesday() As String
        Get
            Return ResourceManager.GetString(Support.AppStrings.KeyEveryTuesday(), resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property everyWednesday() As String
        Get
            Return ResourceManager.GetString(Support.AppStrings.KeyEveryWednesday(), resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property evEventsCleared() As String
        Get
            Return ResourceManager.GetString(Support.AppStrings.KeyEvEventsCleared(), resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property evFire() As String
        Get
            Return ResourceManager.GetString(Support.AppStrings.KeyEvFire(), resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property evForcedEmergencyResFault() As String
        Get
            Return ResourceManager.GetString(Support.AppStrings.KeyEvForcedEmergencyResFault(), resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property evForcedEmergencyResOK() As String
        Get
            Return ResourceManager.GetString(Support.AppStrings.KeyEvForcedEmergencyResOK(), resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property evFunctionTest() As String
        Get
            Return ResourceManager.GetString(Support.AppStrings.KeyEvFunctionTest(), resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property evGoodData() As String
        Get
            Return ResourceManager.GetString(Support.AppStrings.KeyEvGoodData(), resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property evHighEventsPercentage() As String
        Get
            Return ResourceManager.GetString(Support.AppStrings.KeyEvHighEventsPercentage(), resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property evHighLoopVoltage() As String
        Get
            Return ResourceManager.GetString(Support.AppStrings.KeyEvHighLoopVoltage(), resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property evIllegalSci() As String
        Get
            Return ResourceManager.GetString(Support.AppStrings.KeyEvIllegalSci(), resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property evInactive() As String
        Get
            Return ResourceManager.GetString(Support.AppStrings.KeyEvInactive(), resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property evInhibit() As String
        Get
            Return ResourceManager.GetString(Support.AppStrings.KeyEvInhibit(), resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property evInhibitModeDis() As String
        Get
            Return ResourceManager.GetString(Support.AppStrings.KeyEvInhibitModeDis(), resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property evKeyboard() As String
        Get
            Return ResourceManager.GetString(Support.AppStrings.KeyEvKeyboard(), resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property evLampFault() As String
        Get
            Return ResourceManager.GetString(Support.AppStrings.KeyEvLampFault(), resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property evLampTestPostponed() As String
        Get
            Return ResourceManager.GetString(Support.AppStrings.KeyEvLampTestPostponed(), resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property evLampTestResFault() As String
        Get
            Return ResourceManager.GetString(Support.AppStrings.KeyEvLampTestResFault(), resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property evLampTestResOk() As String
        Get
            Return ResourceManager.GetString(Support.AppStrings.KeyEvLampTestResOk(), resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property evLoopVcc() As String
        Get
            Return ResourceManager.GetString(Support.AppStrings.KeyEvLoopVcc(), resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property evLowRssi() As String
        Get
            Return ResourceManager.GetString(Support.AppStrings.KeyEvLowRssi(), resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property evLuminComWithAdaptor() As String
        Get
            Return ResourceManager.GetString(Support.AppStrings.KeyEvLuminComWithAdaptor(), resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property evLumsReset() As String
        Get
            Return ResourceManager.GetString(Support.AppStrings.EvLumsResetKey(), resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property evLumStatusReset() As String
        Get
            Return ResourceManager.GetString(Support.AppStrings.KeyEvLumStatusReset(), resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property evNewFileCreated() As String
        Get
            Return ResourceManager.GetString(Support.AppStrings.KeyEvNewFileCreated(), resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property evNoAcFault() As String
        Get
            Return ResourceManager.GetString(Support.AppStrings.KeyEvNoAcFault(), resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property evNoCommunWithMaster() As String
        Get
            Return ResourceManager.GetString(Support.AppStrings.KeyEvNoCommunWithMaster(), resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property evNoConnWithScreen() As String
        Get
            Return ResourceManager.GetString(Support.AppStrings.KeyEvNoConnWithScreen(), resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property evNoCorrespZones() As String
        Get
            Return ResourceManager.GetString(Support.AppStrings.KeyEvNoCorrespZones(), resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property evNoFault() As String
        Get
            Return ResourceManager.GetString(Support.AppStrings.KeyEvNoFault(), resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property evNotConnected() As String
        Get
            Return ResourceManager.GetString(Support.AppStrings.KeyEvNotConnected(), resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property evNotConnUnit() As String
        Get
            Return ResourceManager.GetString(Support.AppStrings.KeyEvNotConnUnit(), resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property evNotRegistered() As String
        Get
            Return ResourceManager.GetString(Support.AppStrings.KeyEvNotRegistered(), resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property evOffCmdDisable() As String
        Get
            Return ResourceManager.GetString(Support.AppStrings.KeyEvOffCmdDisable(), resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property evOffCmdEnable() As String
        Get
            Return ResourceManager.GetString(Support.AppStrings.KeyEvOffCmdEnable(), resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property evOpenCircuit() As String
        Get
            Return ResourceManager.GetString(Support.AppStrings.KeyEvOpenCircuit(), resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property evOvercharge() As String
        Get
            Return ResourceManager.GetString(Support.AppStrings.KeyEvOvercharge(), resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property evRam() As String
        Get
            Return ResourceManager.GetString(Support.AppStrings.KeyEvRam(), resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property evRamOk() As String
        Get
            Return ResourceManager.GetString(Support.AppStrings.KeyEvRamOk(), resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property evRemovedSensor() As String
        Get
            Return ResourceManager.GetString(Support.AppStrings.KeyEvRemovedSensor(), resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property evReset() As String
        Get
            Return ResourceManager.GetString(Support.AppStrings.KeyEvReset(), resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property evResetByUser() As String
        Get
            Return ResourceManager.GetString(Support.AppStrings.KeyEvResetByUser(), resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property evResetCodes() As String
        Get
            Return ResourceManager.GetString(Support.AppStrings.KeyEvResetCodes(), resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property evResetFault() As String
        Get
            Return ResourceManager.GetString(Support.AppStrings.KeyEvResetFault(), resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property evRtcWasSet() As String
        Get
            Return ResourceManager.GetString(Support.AppStrings.KeyEvRtcWasSet(), resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property evSentACK() As String
        Get
            Return ResourceManager.GetString(Support.AppStrings.KeyEvSentACK(), resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property evSentChannelIsBusy() As String
        Get
            Return ResourceManager.GetString(Support.AppStrings.KeyEvSentChannelIsBusy(), resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property evSentDeviceReset() As String
        Get
            Return ResourceManager.GetString(Support.AppStrings.KeyEvSentDeviceReset(), resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property evShortCircuit() As String
        Get
            Return ResourceManager.GetString(Support.AppStrings.KeyEvShortCircuit(), resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property evStart() As String
        Get
            Return ResourceManager.GetString(Support.AppStrings.KeyEvStart(), resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property evStopTestResFault() As String
        Get
            Return ResourceManager.GetString(Support.AppStrings.KeyEvStopTestResFault(), resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property evStopTestResOk() As String
        Get
            Return ResourceManager.GetString(Support.AppStrings.KeyEvStopTestResOk(), resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property evSystemCutOff() As String
        Get
            Return ResourceManager.GetString(Support.AppStrings.KeyEvSystemCutOff(), resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property evSystemStarted() As String
        Get
            Return ResourceManager.GetString(Support.AppStrings.KeyEvSystemStarted(), resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property evSystemStopped() As String
        Get
            Return ResourceManager.GetString(Support.AppStrings.KeyEvSystemStopped(), resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property evTelephoneLine() As String
        Get
            Return ResourceManager.GetString(Support.AppStrings.KeyEvTelephoneLine(), resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property evTimeDateNotSet() As String
        Get
            Return ResourceManager.GetString(Support.AppStrings.KeyEvTimeDateNotSet(), resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property evUndercharge() As String
        Get
            Return ResourceManager.GetString(Support.AppStrings.KeyEvUndercharge(), resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property evVcc() As String
        Get
            Return ResourceManager.GetString(Support.AppStrings.KeyEvVcc(), resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property evWrongData() As String
        Get
            Return ResourceManager.GetString(Support.AppStrings.KeyEvWrongData(), resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property evWrongLumin() As String
        Get
            Return ResourceManager.GetString(Support.AppStrings.KeyEvWrongLumin(), resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property evWrongPointType() As String
        Get
            Return ResourceManager.GetString(Support.AppStrings.KeyEvWrongPointType(), resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property existing() As String
        Get
            Return ResourceManager.GetString(Support.AppStrings.KeyExisting(), resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property exportLogFilesUSB() As String
        Get
            Return ResourceManager.GetString(Support.AppStrings.KeyExportLogFilesUSB(), resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property exportNamingFile() As String
        Get
            Return ResourceManager.GetString(Support.AppStrings.KeyExportNamingFile(), resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property exportToUSB() As String
        Get
            Return ResourceManager.GetString(Support.AppStrings.KeyExportToUSB(), resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property extenderPointType() As String
        Get
            Return ResourceManager.GetString(Support.AppStrings.KeyExtenderPointType(), resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property extenders() As String
        Get
            Return ResourceManager.GetString(Support.AppStrings.KeyExtenders(), resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property failed() As String
        Get
            Return ResourceManager.GetString(Support.AppStrings.KeyFailed(), resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property failure() As String
        Get
            Return ResourceManager.GetString(Support.AppStrings.KeyFailure(), resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property fault() As String
        Get
            Return ResourceManager.GetString(Support.AppStrings.KeyFault(), resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property faultNotificationDebounceTitle() As String
        Get
            Return ResourceManager.GetString(Support.AppStrings.KeyFaultNotificationDebounceTitle(), resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property faultsTitle() As String
        Get
            Return ResourceManager.GetString(Support.AppStrings.KeyFaultsTitle(), resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property file() As String
        Get
            Return ResourceManager.GetString(Support.AppStrings.KeyFile(), resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property filenametag() As String
        Get
            Return ResourceManager.GetString(Support.AppStrings.KeyFilenametag(), resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property fileTitle() As String
        Get
            Return ResourceManager.GetString(Support.AppStrings.KeyFileTitle(), resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property finNetConfUpdateOfWlessDevices() As String
        Get
            Return ResourceManager.GetString(Support.AppStrings.KeyFinNetConfUpdateOfWlessDevices(), resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property firmwareDLcomplete() As String
        Get
            Return ResourceManager.GetString(Support.AppStrings.KeyFirmwareDLcomplete(), resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property firmwareUpdFail() As String
        Get
            Return ResourceManager.GetString(Support.AppStrings.KeyFirmwareUpdFail(), resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property firmwareUpdSuccess() As String
        Get
            Return ResourceManager.GetString(Support.AppStrings.KeyFirmwareUpdSuccess(), resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property floorPlanName() As String
        Get
            Return ResourceManager.GetString(Support.AppStrings.KeyFloorPlanName(), resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property floorPlans() As String
        Get
            Return ResourceManager.GetString(Support.AppStrings.KeyFloorPlans(), resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property floorPlanTitle() As String
        Get
            Return ResourceManager.GetString(Support.AppStrings.KeyFloorPlanTitle(), resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property forcedEmergencyRunning() As String
        Get
            Return ResourceManager.GetString(Support.AppStrings.KeyForcedEmergencyRunning(), resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property forgotPass() As String
        Get
            Return ResourceManager.GetString(Support.AppStrings.KeyForgotPass(), resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property frmAddRecipientTitle() As String
        Get
            Return ResourceManager.GetString(Support.AppStrings.KeyFrmAddRecipientTitle(), resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property frmSetIPTitle() As String
        Get
            Return ResourceManager.GetString(Support.AppStrings.KeyFrmSetIPTitle(), resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property frmSetSenderMailTitle() As String
        Get
            Return ResourceManager.GetString(Support.AppStrings.KeyFrmSetSenderMailTitle(), resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property from() As String
        Get
            Return ResourceManager.GetString(Support.AppStrings.KeyFrom(), resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property ftSerialNumber() As String
        Get
            Return ResourceManager.GetString(Support.AppStrings.KeyFtSerialNumber(), resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property fullscreen() As String
        Get
            Return ResourceManager.GetString(Support.AppStrings.KeyFullscreen(), resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property fullyCharged() As String
        Get
            Return ResourceManager.GetString(Support.AppStrings.KeyFullyCharged(), resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property funcnotsettag() As String
        Get
            Return ResourceManager.GetString(Support.AppStrings.KeyFuncnotsettag(), resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property functesttag() As String
        Get
            Return ResourceManager.GetString(Support.AppStrings.KeyFunctesttag(), resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property gateway() As String
        Get
            Return ResourceManager.GetString(Support.AppStrings.KeyGateway(), resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property gateways() As String
        Get
            Return ResourceManager.GetString(Support.AppStrings.KeyGateways(), resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property gatewaysAll() As String
        Get
            Return ResourceManager.GetString(Support.AppStrings.KeyGatewaysAll(), resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property gatewaysList() As String
        Get
            Return ResourceManager.GetString(Support.AppStrings.KeyGatewaysList(), resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property gatewaysOffline() As String
        Get
            Return ResourceManager.GetString(Support.AppStrings.KeyGatewaysOffline(), resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property gatewaysStatusTitle() As String
        Get
            Return ResourceManager.GetString(Support.AppStrings.KeyGatewaysStatusTitle(), resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property gatewaysWithFaults() As String
        Get
            Return ResourceManager.GetString(Support.AppStrings.KeyGatewaysWithFaults(), resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property general() As String
        Get
            Return ResourceManager.GetString(Support.AppStrings.KeyGeneral(), resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property height() As String
        Get
            Return ResourceManager.GetString(Support.AppStrings.KeyHeight(), resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property home() As String
        Get
            Return ResourceManager.GetString(Support.AppStrings.KeyHome(), resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property hopCounter() As String
        Get
            Return ResourceManager.GetString(Support.AppStrings.KeyHopCounter(), resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property howManyEmergencyDebounce() As String
        Get
            Return ResourceManager.GetString(Support.AppStrings.KeyHowManyEmergencyDebounce(), resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property howManyTestDebounce() As String
        Get
            Return ResourceManager.GetString(Support.AppStrings.KeyHowManyTestDebounce(), resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property howToConfigEmail() As String
        Get
            Return ResourceManager.GetString(Support.AppStrings.KeyHowToConfigEmail(), resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property howToMailServerHostAndPort() As String
        Get
            Return ResourceManager.GetString(Support.AppStrings.KeyHowToMailServerHostAndPort(), resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property importNamingFile() As String
        Get
            Return ResourceManager.GetString(Support.AppStrings.KeyImportNamingFile(), resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property inEmergency() As String
        Get
            Return ResourceManager.GetString(Support.AppStrings.KeyInEmergency(), resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property information() As String
        Get
            Return ResourceManager.GetString(Support.AppStrings.KeyInformation(), resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property informationTitle() As String
        Get
            Return ResourceManager.GetString(Support.AppStrings.KeyInformationTitle(), resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property inhibitcommandtag() As String
        Get
            Return ResourceManager.GetString(Support.AppStrings.KeyInhibitcommandtag(), resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property insertGateway() As String
        Get
            Return ResourceManager.GetString(Support.AppStrings.KeyInsertGateway(), resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property insertNewFloorPlanTitle() As String
        Get
            Return ResourceManager.GetString(Support.AppStrings.KeyInsertNewFloorPlanTitle(), resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property insertPoint() As String
        Get
            Return ResourceManager.GetString(Support.AppStrings.KeyInsertPoint(), resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property insertpointDuration() As String
        Get
            Return ResourceManager.GetString(Support.AppStrings.KeyInsertpointDuration(), resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property insertPointExtender() As String
        Get
            Return ResourceManager.GetString(Support.AppStrings.KeyInsertPointExtender(), resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property insertPointLuminaire() As String
        Get
            Return ResourceManager.GetString(Support.AppStrings.KeyInsertPointLuminaire(), resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property InsertPointWirelessIO() As String
        Get
            Return ResourceManager.GetString(Support.AppStrings.KeyInsertPointWirelessIO(), resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property installed() As String
        Get
            Return ResourceManager.GetString(Support.AppStrings.KeyInstalled(), resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property InstWizardFinalReportFailed() As String
        Get
            Return ResourceManager.GetString(Support.AppStrings.KeyInstWizardFinalReportFailed(), resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property InstWizardFinalReportSuccess() As String
        Get
            Return ResourceManager.GetString(Support.AppStrings.KeyInstWizardFinalReportSuccess(), resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property inTest() As String
        Get
            Return ResourceManager.GetString(Support.AppStrings.KeyInTest(), resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property ipAddress() As String
        Get
            Return ResourceManager.GetString(Support.AppStrings.KeyIpAddress(), resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property ipOrSerial() As String
        Get
            Return ResourceManager.GetString(Support.AppStrings.KeyIpOrSerial(), resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property lampCurrent() As String
        Get
            Return ResourceManager.GetString(Support.AppStrings.KeyLampCurrent(), resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property lampFault() As String
        Get
            Return ResourceManager.GetString(Support.AppStrings.KeyLampFault(), resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property lampTest() As String
        Get
            Return ResourceManager.GetString(Support.AppStrings.KeyLampTest(), resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property lampTestRunning() As String
        Get
            Return ResourceManager.GetString(Support.AppStrings.KeyLampTestRunning(), resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property languages() As String
        Get
            Return ResourceManager.GetString(Support.AppStrings.KeyLanguages(), resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property lastAutonomy() As String
        Get
            Return ResourceManager.GetString(Support.AppStrings.KeyLastAutonomy(), resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property lastPacketType() As String
        Get
            Return ResourceManager.GetString(Support.AppStrings.KeyLastPacketType(), resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property lastStatus() As String
        Get
            Return ResourceManager.GetString(Support.AppStrings.KeyLastStatus(), resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property lastStatusTimestamp() As String
        Get
            Return ResourceManager.GetString(Support.AppStrings.KeyLastStatusTimestamp(), resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property latencyCounter() As String
        Get
            Return ResourceManager.GetString(Support.AppStrings.KeyLatencyCounter(), resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property lblInstWizGwaysListTitleReg() As String
        Get
            Return ResourceManager.GetString(Support.AppStrings.KeyLblInstWizGwaysListTitleReg(), resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property lblInstWizGwaysListTitleUnReg() As String
        Get
            Return ResourceManager.GetString(Support.AppStrings.KeyLblInstWizGwaysListTitleUnReg(), resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property lblInstWizGwaysListWarning() As String
        Get
            Return ResourceManager.GetString(Support.AppStrings.KeyLblInstWizGwaysListWarning(), resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property lblTechInfo() As String
        Get
            Return ResourceManager.GetString(Support.AppStrings.KeyLblTechInfo(), resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property lblTechPhone() As String
        Get
            Return ResourceManager.GetString(Support.AppStrings.KeyLblTechPhone(), resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property line() As String
        Get
            Return ResourceManager.GetString(Support.AppStrings.KeyLine(), resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property loadBackground() As String
        Get
            Return ResourceManager.GetString(Support.AppStrings.KeyLoadBackground(), resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property login() As String
        Get
            Return ResourceManager.GetString(Support.AppStrings.KeyLogin(), resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property logsSize() As String
        Get
            Return ResourceManager.GetString(Support.AppStrings.KeyLogsSize(), resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property luminaire() As String
        Get
            Return ResourceManager.GetString(Support.AppStrings.KeyLuminaire(), resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property luminaireModel() As String
        Get
            Return ResourceManager.GetString(Support.AppStrings.KeyLuminaireModel(), resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property luminairePointType() As String
        Get
            Return ResourceManager.GetString(Support.AppStrings.KeyLuminairePointType(), resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property luminaires() As String
        Get
            Return ResourceManager.GetString(Support.AppStrings.KeyLuminaires(), resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property luminairesList() As String
        Get
            Return ResourceManager.GetString(Support.AppStrings.KeyLuminairesList(), resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property luminairesStatusTitle() As String
        Get
            Return ResourceManager.GetString(Support.AppStrings.KeyLuminairesStatusTitle(), resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property lumsAll() As String
        Get
            Return ResourceManager.GetString(Support.AppStrings.KeyLumsAll(), resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property lumsBatteryFault() As String
        Get
            Return ResourceManager.GetString(Support.AppStrings.KeyLumsBatteryFault(), resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property lumsInEmergency() As String
        Get
            Return ResourceManager.GetString(Support.AppStrings.KeyLumsInEmergency(), resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property lumsInTest() As String
        Get
            Return ResourceManager.GetString(Support.AppStrings.KeyLumsInTest(), resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property lumsLampFault() As String
        Get
            Return ResourceManager.GetString(Support.AppStrings.KeyLumsLampFault(), resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property lumsLampTestMade() As String
        Get
            Return ResourceManager.GetString(Support.AppStrings.KeyLumsLampTestMade(), resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property lumsNotFullyCharged() As String
        Get
            Return ResourceManager.GetString(Support.AppStrings.KeyLumsNotFullyCharged(), resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property lumsNotInTest() As String
        Get
            Return ResourceManager.GetString(Support.AppStrings.KeyLumsNotInTest(), resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property lumsOnline() As String
        Get
            Return ResourceManager.GetString(Support.AppStrings.KeyLumsOnline(), resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property lumsSearch() As String
        Get
            Return ResourceManager.GetString(Support.AppStrings.KeyLumsSearch(), resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property lumsSearchInfo() As String
        Get
            Return ResourceManager.GetString(Support.AppStrings.KeyLumsSearchInfo(), resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property lumsWithFaults() As String
        Get
            Return ResourceManager.GetString(Support.AppStrings.KeyLumsWithFaults(), resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property lumtotals() As String
        Get
            Return ResourceManager.GetString(Support.AppStrings.KeyLumtotals(), resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property lumVersion() As String
        Get
            Return ResourceManager.GetString(Support.AppStrings.KeyLumVersion(), resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property macAddress() As String
        Get
            Return ResourceManager.GetString(Support.AppStrings.KeyMacAddress(), resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property mainsFault() As String
        Get
            Return ResourceManager.GetString(Support.AppStrings.KeyMainsFault(), resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property maintained() As String
        Get
            Return ResourceManager.GetString(Support.AppStrings.KeyMaintained(), resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property manualInstallationTool() As String
        Get
            Return ResourceManager.GetString(Support.AppStrings.KeyManualInstallationTool(), resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property manualNetConfigUpdateTitle() As String
        Get
            Return ResourceManager.GetString(Support.AppStrings.KeyManualNetConfigUpdateTitle(), resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property manufacturerMenu() As String
        Get
            Return ResourceManager.GetString(Support.AppStrings.KeyManufacturerMenu(), resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property manufMenuTitle() As String
        Get
            Return ResourceManager.GetString(Support.AppStrings.KeyManufMenuTitle(), resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property messageCounter() As String
        Get
            Return ResourceManager.GetString(Support.AppStrings.KeyMessageCounter(), resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property minutes() As String
        Get
            Return ResourceManager.GetString(Support.AppStrings.KeyMinutes(), resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property model() As String
        Get
            Return ResourceManager.GetString(Support.AppStrings.KeyModel(), resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property modifyExistingNetwork() As String
        Get
            Return ResourceManager.GetString(Support.AppStrings.KeyModifyExistingNetwork(), resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property moduleType() As String
        Get
            Return ResourceManager.GetString(Support.AppStrings.KeyModuleType(), resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property moduleVersion() As String
        Get
            Return ResourceManager.GetString(Support.AppStrings.KeyModuleVersion(), resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property monthly() As String
        Get
            Return ResourceManager.GetString(Support.AppStrings.KeyMonthly(), resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property moreCommands() As String
        Get
            Return ResourceManager.GetString(Support.AppStrings.KeyMoreCommands(), resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property moveDown() As String
        Get
            Return ResourceManager.GetString(Support.AppStrings.KeyMoveDown(), resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property moveUp() As String
        Get
            Return ResourceManager.GetString(Support.AppStrings.KeyMoveUp(), resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property msgAddAddress() As String
        Get
            Return ResourceManager.GetString(Support.AppStrings.KeyMsgAddAddress(), resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property msgAddressInUse() As String
        Get
            Return ResourceManager.GetString(Support.AppStrings.KeyMsgAddressInUse(), resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property msgAdmin4FirmwareUpd() As String
        Get
            Return ResourceManager.GetString(Support.AppStrings.KeyMsgAdmin4FirmwareUpd(), resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property msgAdminPassChangedSuccess() As String
        Get
            Return ResourceManager.GetString(Support.AppStrings.KeyMsgAdminPassChangedSuccess(), resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property msgAdminPassMustBe4numbers() As String
        Get
            Return ResourceManager.GetString(Support.AppStrings.KeyMsgAdminPassMustBe4numbers(), resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property msgAreYouSureDiscardAndNewFile() As String
        Get
            Return ResourceManager.GetString(Support.AppStrings.KeyMsgAreYouSureDiscardAndNewFile(), resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property msgAreYouSureExitAndDiscardChanges() As String
        Get
            Return ResourceManager.GetString(Support.AppStrings.KeyMsgAreYouSureExitAndDiscardChanges(), resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property msgAreYouSureToDeleteLumSign() As String
        Get
            Return ResourceManager.GetString(Support.AppStrings.KeyMsgAreYouSureToDeleteLumSign(), resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property msgAreYouSureToExit() As String
        Get
            Return ResourceManager.GetString(Support.AppStrings.KeyMsgAreYouSureToExit(), resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property msgAreYouSureToRemoveExtenderWithName() As String
        Get
            Return ResourceManager.GetString(Support.AppStrings.KeyMsgAreYouSureToRemoveExtenderWithName(), resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property msgAreYouSureToRemoveWirelessIOWithName() As String
        Get
            Return ResourceManager.GetString(Support.AppStrings.KeyMsgAreYouSureToRemoveWirelessIOWithName(), resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property msgAutoDetectionAbortedNoGateway() As String
        Get
            Return ResourceManager.GetString(Support.AppStrings.KeyMsgAutoDetectionAbortedNoGateway(), resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property msgAutoDetectionRunningWarning() As String
        Get
            Return ResourceManager.GetString(Support.AppStrings.KeyMsgAutoDetectionRunningWarning(), resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property msgAvailableSpaceNotEnoughExpAborted() As String
        Get
            Return ResourceManager.GetString(Support.AppStrings.KeyMsgAvailableSpaceNotEnoughExpAborted(), resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property msgBatteryCutoffDebounceMustBeBetween() As String
        Get
            Return ResourceManager.GetString(Support.AppStrings.KeyMsgBatteryCutoffDebounceMustBeBetween(), resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property msgBatTestRunning() As String
        Get
            Return ResourceManager.GetString(Support.AppStrings.KeyMsgBatTestRunning(), resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property msgCannotAddPointWithoutGateway() As String
        Get
            Return ResourceManager.GetString(Support.AppStrings.KeyMsgCannotAddPointWithoutGateway(), resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property msgcharsdisallowed() As String
        Get
            Return ResourceManager.GetString(Support.AppStrings.KeyMsgcharsdisallowed(), resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property msgCommandTextIsEmpty() As String
        Get
            Return ResourceManager.GetString(Support.AppStrings.KeyMsgCommandTextIsEmpty(), resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property msgCommandTextIsNotHex() As String
        Get
            Return ResourceManager.GetString(Support.AppStrings.KeyMsgCommandTextIsNotHex(), resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property msgCommandTextLengthNotEven() As String
        Get
            Return ResourceManager.GetString(Support.AppStrings.KeyMsgCommandTextLengthNotEven(), resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property msgCouldNotCommWithAllGatewaysContinuingIsUnsafe() As String
        Get
            Return ResourceManager.GetString(Support.AppStrings.KeyMsgCouldNotCommWithAllGatewaysContinuingIsUnsafe(), resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property msgCouldNotFindEventInEventsList() As String
        Get
            Return ResourceManager.GetString(Support.AppStrings.KeyMsgCouldNotFindEventInEventsList(), resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property msgCouldNotGetGatewayStatus_SetSIDAborted() As String
        Get
            Return ResourceManager.GetString(Support.AppStrings.KeyMsgCouldNotGetGatewayStatusSetSIDAborted(), resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property msgCurrentWorkingFilePath() As String
        Get
            Return ResourceManager.GetString(Support.AppStrings.KeyMsgCurrentWorkingFilePath(), resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property msgDeleteLuminsAfterTargetedSIDRFchange() As String
        Get
            Return ResourceManager.GetString(Support.AppStrings.KeyMsgDeleteLuminsAfterTargetedSIDRFchange(), resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property msgDeletingGatewayWarning() As String
        Get
            Return ResourceManager.GetString(Support.AppStrings.KeyMsgDeletingGatewayWarning(), resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property msgDetectedNewMultiFuncDeviceWithSerial() As String
        Get
            Return ResourceManager.GetString(Support.AppStrings.KeyMsgDetectedNewMultiFuncDeviceWithSerial(), resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property msgEmailNotValid() As String
        Get
            Return ResourceManager.GetString(Support.AppStrings.KeyMsgEmailNotValid(), resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property msgEmergencyDebounceMustBeBetween() As String
        Get
            Return ResourceManager.GetString(Support.AppStrings.KeyMsgEmergencyDebounceMustBeBetween(), resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property msgEnterFloorPlanName() As String
        Get
            Return ResourceManager.GetString(Support.AppStrings.KeyMsgEnterFloorPlanName(), resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property msgEnterFtdiSerial() As String
        Get
            Return ResourceManager.GetString(Support.AppStrings.KeyMsgEnterFtdiSerial(), resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property msgEnterIp() As String
        Get
            Return ResourceManager.GetString(Support.AppStrings.KeyMsgEnterIp(), resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property msgEventsSavedOk() As String
        Get
            Return ResourceManager.GetString(Support.AppStrings.KeyMsgEventsSavedOk(), resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property msgEventsSaveFaults() As String
        Get
            Return ResourceManager.GetString(Support.AppStrings.KeyMsgEventsSaveFaults(), resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property msgExtenderModelNotFound() As String
        Get
            Return ResourceManager.GetString(Support.AppStrings.KeyMsgExtenderModelNotFound(), resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property msgExtenderNotSetFailure() As String
        Get
            Return ResourceManager.GetString(Support.AppStrings.KeyMsgExtenderNotSetFailure(), resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property msgFaultDebounceMustBeBetween() As String
        Get
            Return ResourceManager.GetString(Support.AppStrings.KeyMsgFaultDebounceMustBeBetween(), resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property msgFileNotExists() As String
        Get
            Return ResourceManager.GetString(Support.AppStrings.KeyMsgFileNotExists(), resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property msgFileNotFound() As String
        Get
            Return ResourceManager.GetString(Support.AppStrings.KeyMsgFileNotFound(), resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property msgFirmwareUpdInfo() As String
        Get
            Return ResourceManager.GetString(Support.AppStrings.KeyMsgFirmwareUpdInfo(), resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property msgForcedEmergencyRunning() As String
        Get
            Return ResourceManager.GetString(Support.AppStrings.KeyMsgForcedEmergencyRunning(), resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property msgForgotPassConfirmationReq() As String
        Get
            Return ResourceManager.GetString(Support.AppStrings.KeyMsgForgotPassConfirmationReq(), resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property msgFtdiSerialInUse() As String
        Get
            Return ResourceManager.GetString(Support.AppStrings.KeyMsgFtdiSerialInUse(), resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property msgFtSerialMustBe8charsLong() As String
        Get
            Return ResourceManager.GetString(Support.AppStrings.KeyMsgFtSerialMustBe8charsLong(), resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property msgGatewayNotSet() As String
        Get
            Return ResourceManager.GetString(Support.AppStrings.KeyMsgGatewayNotSet(), resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property msgGatewayNotSetFailure() As String
        Get
            Return ResourceManager.GetString(Support.AppStrings.KeyMsgGatewayNotSetFailure(), resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property msgGwayNameInUse() As String
        Get
            Return ResourceManager.GetString(Support.AppStrings.KeyMsgGwayNameInUse(), resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property msgHowToStopIdentification() As String
        Get
            Return ResourceManager.GetString(Support.AppStrings.KeyMsgHowToStopIdentification(), resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property msgInvalidSMTPport() As String
        Get
            Return ResourceManager.GetString(Support.AppStrings.KeyMsgInvalidSMTPport(), resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property msgIpInUse() As String
        Get
            Return ResourceManager.GetString(Support.AppStrings.KeyMsgIpInUse(), resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property msgIpNotValid() As String
        Get
            Return ResourceManager.GetString(Support.AppStrings.KeyMsgIpNotValid(), resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property msgLampTestRunning() As String
        Get
            Return ResourceManager.GetString(Support.AppStrings.KeyMsgLampTestRunning(), resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property msglistfull() As String
        Get
            Return ResourceManager.GetString(Support.AppStrings.KeyMsglistfull(), resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property msgLuminaireNotSetFailure() As String
        Get
            Return ResourceManager.GetString(Support.AppStrings.KeyMsgLuminaireNotSetFailure(), resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property msgLumModelNotFound() As String
        Get
            Return ResourceManager.GetString(Support.AppStrings.KeyMsgLumModelNotFound(), resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property msgLumSignsPositionLocked() As String
        Get
            Return ResourceManager.GetString(Support.AppStrings.KeyMsgLumSignsPositionLocked(), resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property msgLumsMismatchImportCancelled() As String
        Get
            Return ResourceManager.GetString(Support.AppStrings.KeyMsgLumsMismatchImportCancelled(), resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property msgLumZoneNotFound() As String
        Get
            Return ResourceManager.GetString(Support.AppStrings.KeyMsgLumZoneNotFound(), resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property msgMailNotSentAddSender() As String
        Get
            Return ResourceManager.GetString(Support.AppStrings.KeyMsgMailNotSentAddSender(), resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property msgMaxMailRecipientsReached() As String
        Get
            Return ResourceManager.GetString(Support.AppStrings.KeyMsgMaxMailRecipientsReached(), resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property msgNameError() As String
        Get
            Return ResourceManager.GetString(Support.AppStrings.KeyMsgNameError(), resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property msgNamingFileExportSuccess() As String
        Get
            Return ResourceManager.GetString(Support.AppStrings.KeyMsgNamingFileExportSuccess(), resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property msgNamingFileImportFailureWithFaults() As String
        Get
            Return ResourceManager.GetString(Support.AppStrings.KeyMsgNamingFileImportFailureWithFaults(), resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property msgNamingFileImportSuccess() As String
        Get
            Return ResourceManager.GetString(Support.AppStrings.KeyMsgNamingFileImportSuccess(), resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property msgNavigateToMultiFuncDevicesToSelectFunc() As String
        Get
            Return ResourceManager.GetString(Support.AppStrings.KeyMsgNavigateToMultiFuncDevicesToSelectFunc(), resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property msgNetProfileExistsWant2UseIt() As String
        Get
            Return ResourceManager.GetString(Support.AppStrings.KeyMsgNetProfileExistsWant2UseIt(), resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property msgNewPasswordsDontMatch() As String
        Get
            Return ResourceManager.GetString(Support.AppStrings.KeyMsgNewPasswordsDontMatch(), resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property msgNewSettingsSameAsOld_SetSIDAborted() As String
        Get
            Return ResourceManager.GetString(Support.AppStrings.KeyMsgNewSettingsSameAsOldSetSIDAborted(), resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property msgNoFloorPlansToPrint() As String
        Get
            Return ResourceManager.GetString(Support.AppStrings.KeyMsgNoFloorPlansToPrint(), resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property msgNoGwaysCantStartBatteryTest() As String
        Get
            Return ResourceManager.GetString(Support.AppStrings.KeyMsgNoGwaysCantStartBatteryTest(), resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property msgNoGwaysCantStartLampTest() As String
        Get
            Return ResourceManager.GetString(Support.AppStrings.KeyMsgNoGwaysCantStartLampTest(), resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property msgNoRecipientsTestMailNotSent() As String
        Get
            Return ResourceManager.GetString(Support.AppStrings.KeyMsgNoRecipientsTestMailNotSent(), resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property msgNoUID() As String
        Get
            Return ResourceManager.GetString(Support.AppStrings.KeyMsgNoUID(), resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property msgPanelConnectionError() As String
        Get
            Return ResourceManager.GetString(Support.AppStrings.KeyMsgPanelConnectionError(), resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property msgParentGwayNotFound() As String
        Get
            Return ResourceManager.GetString(Support.AppStrings.KeyMsgParentGwayNotFound(), resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property msgpasswordnotchanged() As String
        Get
            Return ResourceManager.GetString(Support.AppStrings.KeyMsgpasswordnotchanged(), resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property msgpasswordSuccessfully() As String
        Get
            Return ResourceManager.GetString(Support.AppStrings.KeyMsgpasswordSuccessfully(), resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property msgpasswordSuccessfullyChanged() As String
        Get
            Return ResourceManager.GetString(Support.AppStrings.KeyMsgpasswordSuccessfullyChanged(), resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property msgPleaseSelectAnExtender() As String
        Get
            Return ResourceManager.GetString(Support.AppStrings.KeyMsgPleaseSelectAnExtender(), resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property msgPleaseSelectAWirelessIO() As String
        Get
            Return ResourceManager.GetString(Support.AppStrings.KeyMsgPleaseSelectAWirelessIO(), resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property msgPortIsClosed() As String
        Get
            Return ResourceManager.GetString(Support.AppStrings.KeyMsgPortIsClosed(), resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property msgRFChannelBounds() As String
        Get
            Return ResourceManager.GetString(Support.AppStrings.KeyMsgRFChannelBounds(), resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property msgRFChannelMustBeInt() As String
        Get
            Return ResourceManager.GetString(Support.AppStrings.KeyMsgRFChannelMustBeInt(), resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property msgRssiLevelLimitMustBeBetween() As String
        Get
            Return ResourceManager.GetString(Support.AppStrings.KeyMsgRssiLevelLimitMustBeBetween(), resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property msgRUsureDeleteFloorPlan() As String
        Get
            Return ResourceManager.GetString(Support.AppStrings.KeyMsgRUsureDeleteFloorPlan(), resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property msgRUsureDeleteLumin() As String
        Get
            Return ResourceManager.GetString(Support.AppStrings.KeyMsgRUsureDeleteLumin(), resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property msgRUsureDeleteSenderEmail() As String
        Get
            Return ResourceManager.GetString(Support.AppStrings.KeyMsgRUsureDeleteSenderEmail(), resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property msgsavebefore() As String
        Get
            Return ResourceManager.GetString(Support.AppStrings.KeyMsgsavebefore(), resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property msgseladr() As String
        Get
            Return ResourceManager.GetString(Support.AppStrings.KeyMsgseladr(), resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property msgSelectedDeviceAlreadyRegistered() As String
        Get
            Return ResourceManager.GetString(Support.AppStrings.KeyMsgSelectedDeviceAlreadyRegistered(), resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property msgSelectedGwayNotExists() As String
        Get
            Return ResourceManager.GetString(Support.AppStrings.KeyMsgSelectedGwayNotExists(), resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property msgSelectGatewayModel() As String
        Get
            Return ResourceManager.GetString(Support.AppStrings.KeyMsgSelectGatewayModel(), resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property msgsellum() As String
        Get
            Return ResourceManager.GetString(Support.AppStrings.KeyMsgsellum(), resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property msgselzone() As String
        Get
            Return ResourceManager.GetString(Support.AppStrings.KeyMsgselzone(), resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property msgSIDmustBe8digitHex() As String
        Get
            Return ResourceManager.GetString(Support.AppStrings.KeyMsgSIDmustBe8digitHex(), resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property msgSIDmustBeGreaterThanZero() As String
        Get
            Return ResourceManager.GetString(Support.AppStrings.KeyMsgSIDmustBeGreaterThanZero(), resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property msgIxneriaIsOnEvralorTablet() As String
        Get
            Return ResourceManager.GetString(Support.AppStrings.KeyMsgIxneriaIsOnEvralorTablet(), resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property msgIxneriaIsOnPc() As String
        Get
            Return ResourceManager.GetString(Support.AppStrings.KeyMsgIxneriaIsOnPc(), resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property msgTestDebounceMustBeBetween1() As String
        Get
            Return ResourceManager.GetString(Support.AppStrings.KeyMsgTestDebounceMustBeBetween1(), resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property msgTimeoutCounterLimitMustBeBetween() As String
        Get
            Return ResourceManager.GetString(Support.AppStrings.KeyMsgTimeoutCounterLimitMustBeBetween(), resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property msgUnsavedManufMenuExit() As String
        Get
            Return ResourceManager.GetString(Support.AppStrings.KeyMsgUnsavedManufMenuExit(), resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property msgWirelessIOModelNotFound() As String
        Get
            Return ResourceManager.GetString(Support.AppStrings.KeyMsgWirelessIOModelNotFound(), resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property msgWrongCurrentPass() As String
        Get
            Return ResourceManager.GetString(Support.AppStrings.KeyMsgWrongCurrentPass(), resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property msgWrongPass() As String
        Get
            Return ResourceManager.GetString(Support.AppStrings.KeyMsgWrongPass(), resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property msgwrongPassword() As String
        Get
            Return ResourceManager.GetString(Support.AppStrings.KeyMsgwrongPassword(), resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property msgwrongzonenumb() As String
        Get
            Return ResourceManager.GetString(Support.AppStrings.KeyMsgwrongzonenumb(), resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property multifunctionalDevices() As String
        Get
            Return ResourceManager.GetString(Support.AppStrings.KeyMultifunctionalDevices(), resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property multifunctionalDevicesTitle() As String
        Get
            Return ResourceManager.GetString(Support.AppStrings.KeyMultifunctionalDevicesTitle(), resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property name() As String
        Get
            Return ResourceManager.GetString(Support.AppStrings.KeyName(), resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property navigate() As String
        Get
            Return ResourceManager.GetString(Support.AppStrings.KeyNavigate(), resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property netConfigWizard() As String
        Get
            Return ResourceManager.GetString(Support.AppStrings.KeyNetConfigWizard(), resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property networkLevel() As String
        Get
            Return ResourceManager.GetString(Support.AppStrings.KeyNetworkLevel(), resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property networkSettings() As String
        Get
            Return ResourceManager.GetString(Support.AppStrings.KeyNetworkSettings(), resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property new2Pass() As String
        Get
            Return ResourceManager.GetString(Support.AppStrings.KeyNew2Pass(), resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property newFile() As String
        Get
            Return ResourceManager.GetString(Support.AppStrings.KeyNewFile(), resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property newPass() As String
        Get
            Return ResourceManager.GetString(Support.AppStrings.KeyNewPass(), resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property newpassfieldsmismatch() As String
        Get
            Return ResourceManager.GetString(Support.AppStrings.KeyNewpassfieldsmismatch(), resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property newRecipientEmail() As String
        Get
            Return ResourceManager.GetString(Support.AppStrings.KeyNewRecipientEmail(), resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property newRFchannel() As String
        Get
            Return ResourceManager.GetString(Support.AppStrings.KeyNewRFchannel(), resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property newSID() As String
        Get
            Return ResourceManager.GetString(Support.AppStrings.KeyNewSID(), resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property No() As String
        Get
            Return ResourceManager.GetString(Support.AppStrings.KeyNo(), resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property none() As String
        Get
            Return ResourceManager.GetString(Support.AppStrings.KeyNone(), resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property notconnected() As String
        Get
            Return ResourceManager.GetString(Support.AppStrings.KeyNotconnected(), resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property notConnectedBattery() As String
        Get
            Return ResourceManager.GetString(Support.AppStrings.KeyNotConnectedBattery(), resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property notes() As String
        Get
            Return ResourceManager.GetString(Support.AppStrings.KeyNotes(), resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property notifyEmergencyEvents() As String
        Get
            Return ResourceManager.GetString(Support.AppStrings.KeyNotifyEmergencyEvents(), resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property notifyFaultEvents() As String
        Get
            Return ResourceManager.GetString(Support.AppStrings.KeyNotifyFaultEvents(), resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property notifyNormalEvents() As String
        Get
            Return ResourceManager.GetString(Support.AppStrings.KeyNotifyNormalEvents(), resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property notifyTestEvents() As String
        Get
            Return ResourceManager.GetString(Support.AppStrings.KeyNotifyTestEvents(), resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property notRegisteredNodes() As String
        Get
            Return ResourceManager.GetString(Support.AppStrings.KeyNotRegisteredNodes(), resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property notSet() As String
        Get
            Return ResourceManager.GetString(Support.AppStrings.KeyNotSet(), resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property nozoneenabled() As String
        Get
            Return ResourceManager.GetString(Support.AppStrings.KeyNozoneenabled(), resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property numofpagestag() As String
        Get
            Return ResourceManager.GetString(Support.AppStrings.KeyNumofpagestag(), resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property offcommandtag() As String
        Get
            Return ResourceManager.GetString(Support.AppStrings.KeyOffcommandtag(), resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property offline() As String
        Get
            Return ResourceManager.GetString(Support.AppStrings.KeyOffline(), resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property oldPass() As String
        Get
            Return ResourceManager.GetString(Support.AppStrings.KeyOldPass(), resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property online() As String
        Get
            Return ResourceManager.GetString(Support.AppStrings.KeyOnline(), resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property openFile() As String
        Get
            Return ResourceManager.GetString(Support.AppStrings.KeyOpenFile(), resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property otherDevices() As String
        Get
            Return ResourceManager.GetString(Support.AppStrings.KeyOtherDevices(), resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property otherDevicesAll() As String
        Get
            Return ResourceManager.GetString(Support.AppStrings.KeyOtherDevicesAll(), resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property otherDevicesList() As String
        Get
            Return ResourceManager.GetString(Support.AppStrings.KeyOtherDevicesList(), resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property otherDevicesStatusTitle() As String
        Get
            Return ResourceManager.GetString(Support.AppStrings.KeyOtherDevicesStatusTitle(), resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property otherDevicesTitle() As String
        Get
            Return ResourceManager.GetString(Support.AppStrings.KeyOtherDevicesTitle(), resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property otherDevicesWithFaults() As String
        Get
            Return ResourceManager.GetString(Support.AppStrings.KeyOtherDevicesWithFaults(), resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property otherOptions() As String
        Get
            Return ResourceManager.GetString(Support.AppStrings.KeyOtherOptions(), resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property otherOptionsTitle() As String
        Get
            Return ResourceManager.GetString(Support.AppStrings.KeyOtherOptionsTitle(), resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property password() As String
        Get
            Return ResourceManager.GetString(Support.AppStrings.KeyPassword(), resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property printReport() As String
        Get
            Return ResourceManager.GetString(Support.AppStrings.KeyPrintReport(), resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property progbarpretextReceive() As String
        Get
            Return ResourceManager.GetString(Support.AppStrings.KeyProgbarpretextReceive(), resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property progbarpretextSend() As String
        Get
            Return ResourceManager.GetString(Support.AppStrings.KeyProgbarpretextSend(), resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property re_scan() As String
        Get
            Return ResourceManager.GetString(Support.AppStrings.KeyReScan(), resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property receive() As String
        Get
            Return ResourceManager.GetString(Support.AppStrings.KeyReceive(), resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property recipientsTabTitle() As String
        Get
            Return ResourceManager.GetString(Support.AppStrings.KeyRecipientsTabTitle(), resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property ReEnternewPass() As String
        Get
            Return ResourceManager.GetString(Support.AppStrings.KeyReEnternewPass(), resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property refresh() As String
        Get
            Return ResourceManager.GetString(Support.AppStrings.KeyRefresh(), resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property registered() As String
        Get
            Return ResourceManager.GetString(Support.AppStrings.KeyRegistered(), resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property registerGateway() As String
        Get
            Return ResourceManager.GetString(Support.AppStrings.KeyRegisterGateway(), resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property registerLuminaireOther() As String
        Get
            Return ResourceManager.GetString(Support.AppStrings.KeyRegisterLuminaireOther(), resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property remainingDevices() As String
        Get
            Return ResourceManager.GetString(Support.AppStrings.KeyRemainingDevices(), resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property removeSelected() As String
        Get
            Return ResourceManager.GetString(Support.AppStrings.KeyRemoveSelected(), resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property reportHighEventsToStatusRatioAsFault() As String
        Get
            Return ResourceManager.GetString(Support.AppStrings.KeyReportHighEventsToStatusRatioAsFault(), resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property reportRssiLowerThanThisValueAsFault() As String
        Get
            Return ResourceManager.GetString(Support.AppStrings.KeyReportRssiLowerThanThisValueAsFault(), resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property reporttitle() As String
        Get
            Return ResourceManager.GetString(Support.AppStrings.KeyReporttitle(), resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property reqNetConfUpdateFromWlessDevices() As String
        Get
            Return ResourceManager.GetString(Support.AppStrings.KeyReqNetConfUpdateFromWlessDevices(), resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property requestStatus() As String
        Get
            Return ResourceManager.GetString(Support.AppStrings.KeyRequestStatus(), resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property resetAllEntitiesStatus() As String
        Get
            Return ResourceManager.GetString(Support.AppStrings.KeyResetAllEntitiesStatus(), resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property restore() As String
        Get
            Return ResourceManager.GetString(Support.AppStrings.KeyRestore(), resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property rf_fw_version() As String
        Get
            Return ResourceManager.GetString(Support.AppStrings.KeyRfFwVersion(), resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property rfChannel() As String
        Get
            Return ResourceManager.GetString(Support.AppStrings.KeyRfChannel(), resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property rssiLevel() As String
        Get
            Return ResourceManager.GetString(Support.AppStrings.KeyRssiLevel(), resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property rssiTesterConfig() As String
        Get
            Return ResourceManager.GetString(Support.AppStrings.KeyRssiTesterConfig(), resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property rssiTesterConfigTitle() As String
        Get
            Return ResourceManager.GetString(Support.AppStrings.KeyRssiTesterConfigTitle(), resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property rssiTesterPointType() As String
        Get
            Return ResourceManager.GetString(Support.AppStrings.KeyRssiTesterPointType(), resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property run() As String
        Get
            Return ResourceManager.GetString(Support.AppStrings.KeyRun(), resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property save() As String
        Get
            Return ResourceManager.GetString(Support.AppStrings.KeySave(), resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property saveFile() As String
        Get
            Return ResourceManager.GetString(Support.AppStrings.KeySaveFile(), resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property saveFileAs() As String
        Get
            Return ResourceManager.GetString(Support.AppStrings.KeySaveFileAs(), resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property scan() As String
        Get
            Return ResourceManager.GetString(Support.AppStrings.KeyScan(), resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property scanningWithDots() As String
        Get
            Return ResourceManager.GetString(Support.AppStrings.KeyScanningWithDots(), resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property screenSaverSettings() As String
        Get
            Return ResourceManager.GetString(Support.AppStrings.KeyScreenSaverSettings(), resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property screenSize() As String
        Get
            Return ResourceManager.GetString(Support.AppStrings.KeyScreenSize(), resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property seconds() As String
        Get
            Return ResourceManager.GetString(Support.AppStrings.KeySeconds(), resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property selectBroadcastCmd() As String
        Get
            Return ResourceManager.GetString(Support.AppStrings.KeySelectBroadcastCmd(), resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property selectExtender() As String
        Get
            Return ResourceManager.GetString(Support.AppStrings.KeySelectExtender(), resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property selectGateway() As String
        Get
            Return ResourceManager.GetString(Support.AppStrings.KeySelectGateway(), resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property SelectLogfilesToExportTitle() As String
        Get
            Return ResourceManager.GetString(Support.AppStrings.KeySelectLogfilesToExportTitle(), resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property selectLuminaire() As String
        Get
            Return ResourceManager.GetString(Support.AppStrings.KeySelectLuminaire(), resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property selectPointType() As String
        Get
            Return ResourceManager.GetString(Support.AppStrings.KeySelectPointType(), resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property selectTester() As String
        Get
            Return ResourceManager.GetString(Support.AppStrings.KeySelectTester(), resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property selectUnicastCmd() As String
        Get
            Return ResourceManager.GetString(Support.AppStrings.KeySelectUnicastCmd(), resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property selectWirelessIO() As String
        Get
            Return ResourceManager.GetString(Support.AppStrings.KeySelectWirelessIO(), resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property send() As String
        Get
            Return ResourceManager.GetString(Support.AppStrings.KeySend(), resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property senderEmail() As String
        Get
            Return ResourceManager.GetString(Support.AppStrings.KeySenderEmail(), resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property senderMail() As String
        Get
            Return ResourceManager.GetString(Support.AppStrings.KeySenderMail(), resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property senderPass() As String
        Get
            Return ResourceManager.GetString(Support.AppStrings.KeySenderPass(), resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property senderTabTitle() As String
        Get
            Return ResourceManager.GetString(Support.AppStrings.KeySenderTabTitle(), resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property sendNotificationMails() As String
        Get
            Return ResourceManager.GetString(Support.AppStrings.KeySendNotificationMails(), resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property sendScheduledReportMails() As String
        Get
            Return ResourceManager.GetString(Support.AppStrings.KeySendScheduledReportMails(), resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property SendSetTimeToSend() As String
        Get
            Return ResourceManager.GetString(Support.AppStrings.KeySendSetTimeToSend(), resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property sendTestEmail() As String
        Get
            Return ResourceManager.GetString(Support.AppStrings.KeySendTestEmail(), resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property sentForcedEmergencyTest() As String
        Get
            Return ResourceManager.GetString(Support.AppStrings.KeySentForcedEmergencyTest(), resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property sentStartBatteryTest() As String
        Get
            Return ResourceManager.GetString(Support.AppStrings.KeySentStartBatteryTest(), resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property sentStartLampTest() As String
        Get
            Return ResourceManager.GetString(Support.AppStrings.KeySentStartLampTest(), resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property sentStopTest() As String
        Get
            Return ResourceManager.GetString(Support.AppStrings.KeySentStopTest(), resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property serial() As String
        Get
            Return ResourceManager.GetString(Support.AppStrings.KeySerial(), resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property serialnumtag() As String
        Get
            Return ResourceManager.GetString(Support.AppStrings.KeySerialnumtag(), resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property setBackground() As String
        Get
            Return ResourceManager.GetString(Support.AppStrings.KeySetBackground(), resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property setSidRfTitle() As String
        Get
            Return ResourceManager.GetString(Support.AppStrings.KeySetSidRfTitle(), resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property setTag() As String
        Get
            Return ResourceManager.GetString(Support.AppStrings.KeySetTag(), resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property settings() As String
        Get
            Return ResourceManager.GetString(Support.AppStrings.KeySettings(), resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property showExtraCommands() As String
        Get
            Return ResourceManager.GetString(Support.AppStrings.KeyShowExtraCommands(), resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property showPass() As String
        Get
            Return ResourceManager.GetString(Support.AppStrings.KeyShowPass(), resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property showStatistics() As String
        Get
            Return ResourceManager.GetString(Support.AppStrings.KeyShowStatistics(), resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property signal() As String
        Get
            Return ResourceManager.GetString(Support.AppStrings.KeySignal(), resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property softwareVersion() As String
        Get
            Return ResourceManager.GetString(Support.AppStrings.KeySoftwareVersion(), resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property source() As String
        Get
            Return ResourceManager.GetString(Support.AppStrings.KeySource(), resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property spectrumAnalysis() As String
        Get
            Return ResourceManager.GetString(Support.AppStrings.KeySpectrumAnalysis(), resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property spiCommError() As String
        Get
            Return ResourceManager.GetString(Support.AppStrings.KeySpiCommError(), resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property srcBattery() As String
        Get
            Return ResourceManager.GetString(Support.AppStrings.KeySrcBattery(), resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property srcCharger() As String
        Get
            Return ResourceManager.GetString(Support.AppStrings.KeySrcCharger(), resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property srcCode() As String
        Get
            Return ResourceManager.GetString(Support.AppStrings.KeySrcCode(), resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property srcExtension() As String
        Get
            Return ResourceManager.GetString(Support.AppStrings.KeySrcExtension(), resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property srcGateway() As String
        Get
            Return ResourceManager.GetString(Support.AppStrings.KeySrcGateway(), resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property srcKeypads() As String
        Get
            Return ResourceManager.GetString(Support.AppStrings.KeySrcKeypads(), resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property srcLoop() As String
        Get
            Return ResourceManager.GetString(Support.AppStrings.KeySrcLoop(), resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property srcLuminaire() As String
        Get
            Return ResourceManager.GetString(Support.AppStrings.KeySrcLuminaire(), resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property srcNo() As String
        Get
            Return ResourceManager.GetString(Support.AppStrings.KeySrcNo(), resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property srcOutputA() As String
        Get
            Return ResourceManager.GetString(Support.AppStrings.KeySrcOutputA(), resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property srcOutputB() As String
        Get
            Return ResourceManager.GetString(Support.AppStrings.KeySrcOutputB(), resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property srcOutputC() As String
        Get
            Return ResourceManager.GetString(Support.AppStrings.KeySrcOutputC(), resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property srcOutputD() As String
        Get
            Return ResourceManager.GetString(Support.AppStrings.KeySrcOutputD(), resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property srcOutputs() As String
        Get
            Return ResourceManager.GetString(Support.AppStrings.KeySrcOutputs(), resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property srcPanel() As String
        Get
            Return ResourceManager.GetString(Support.AppStrings.KeySrcPanel(), resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property srcPc() As String
        Get
            Return ResourceManager.GetString(Support.AppStrings.KeySrcPc(), resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property srcPoint() As String
        Get
            Return ResourceManager.GetString(Support.AppStrings.KeySrcPoint(), resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property srcSystem() As String
        Get
            Return ResourceManager.GetString(Support.AppStrings.KeySrcSystem(), resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property srcTimers() As String
        Get
            Return ResourceManager.GetString(Support.AppStrings.KeySrcTimers(), resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property srcWirelessIO() As String
        Get
            Return ResourceManager.GetString(Support.AppStrings.KeySrcWirelessIO(), resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property srcZone() As String
        Get
            Return ResourceManager.GetString(Support.AppStrings.KeySrcZone(), resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property start() As String
        Get
            Return ResourceManager.GetString(Support.AppStrings.KeyStart(), resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property status() As String
        Get
            Return ResourceManager.GetString(Support.AppStrings.KeyStatus(), resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property statusCounter() As String
        Get
            Return ResourceManager.GetString(Support.AppStrings.KeyStatusCounter(), resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property statuses() As String
        Get
            Return ResourceManager.GetString(Support.AppStrings.KeyStatuses(), resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property success() As String
        Get
            Return ResourceManager.GetString(Support.AppStrings.KeySuccess(), resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property sum() As String
        Get
            Return ResourceManager.GetString(Support.AppStrings.KeySum(), resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property switch() As String
        Get
            Return ResourceManager.GetString(Support.AppStrings.KeySwitch(), resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property systemID() As String
        Get
            Return ResourceManager.GetString(Support.AppStrings.KeySystemID(), resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property TabInfo() As String
        Get
            Return ResourceManager.GetString(Support.AppStrings.KeyTabInfo(), resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property tabletInfo() As String
        Get
            Return ResourceManager.GetString(Support.AppStrings.KeyTabletInfo(), resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property TabPanel() As String
        Get
            Return ResourceManager.GetString(Support.AppStrings.KeyTabPanel(), resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property TabPoints() As String
        Get
            Return ResourceManager.GetString(Support.AppStrings.KeyTabPoints(), resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property tabSettingsNotificationsTitle() As String
        Get
            Return ResourceManager.GetString(Support.AppStrings.KeyTabSettingsNotificationsTitle(), resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property targetGateway() As String
        Get
            Return ResourceManager.GetString(Support.AppStrings.KeyTargetGateway(), resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property TechCode() As String
        Get
            Return ResourceManager.GetString(Support.AppStrings.KeyTechCode(), resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property techInfo() As String
        Get
            Return ResourceManager.GetString(Support.AppStrings.KeyTechInfo(), resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property technician() As String
        Get
            Return ResourceManager.GetString(Support.AppStrings.KeyTechnician(), resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property techPassword() As String
        Get
            Return ResourceManager.GetString(Support.AppStrings.KeyTechPassword(), resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property techPhone() As String
        Get
            Return ResourceManager.GetString(Support.AppStrings.KeyTechPhone(), resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property tests() As String
        Get
            Return ResourceManager.GetString(Support.AppStrings.KeyTests(), resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property timeoutCounterLimit() As String
        Get
            Return ResourceManager.GetString(Support.AppStrings.KeyTimeoutCounterLimit(), resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property timetag() As String
        Get
            Return ResourceManager.GetString(Support.AppStrings.KeyTimetag(), resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property timeToSend() As String
        Get
            Return ResourceManager.GetString(Support.AppStrings.KeyTimeToSend(), resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property titleConfirmNeeded() As String
        Get
            Return ResourceManager.GetString(Support.AppStrings.KeyTitleConfirmNeeded(), resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property titleError() As String
        Get
            Return ResourceManager.GetString(Support.AppStrings.KeyTitleError(), resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property titleInfo() As String
        Get
            Return ResourceManager.GetString(Support.AppStrings.KeyTitleInfo(), resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property toastRXfromNotRegGwayFTDI() As String
        Get
            Return ResourceManager.GetString(Support.AppStrings.KeyToastRXfromNotRegGwayFTDI(), resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property toastRXfromNotRegGwayIP() As String
        Get
            Return ResourceManager.GetString(Support.AppStrings.KeyToastRXfromNotRegGwayIP(), resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property totalFound() As String
        Get
            Return ResourceManager.GetString(Support.AppStrings.KeyTotalFound(), resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property twiceAmonth() As String
        Get
            Return ResourceManager.GetString(Support.AppStrings.KeyTwiceAmonth(), resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property type() As String
        Get
            Return ResourceManager.GetString(Support.AppStrings.KeyType(), resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property updateConfiguration() As String
        Get
            Return ResourceManager.GetString(Support.AppStrings.KeyUpdateConfiguration(), resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property updateNow() As String
        Get
            Return ResourceManager.GetString(Support.AppStrings.KeyUpdateNow(), resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property updateSelected() As String
        Get
            Return ResourceManager.GetString(Support.AppStrings.KeyUpdateSelected(), resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property updGwayNetConf() As String
        Get
            Return ResourceManager.GetString(Support.AppStrings.KeyUpdGwayNetConf(), resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property usbDrive() As String
        Get
            Return ResourceManager.GetString(Support.AppStrings.KeyUsbDrive(), resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property user() As String
        Get
            Return ResourceManager.GetString(Support.AppStrings.KeyUser(), resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property userLevel() As String
        Get
            Return ResourceManager.GetString(Support.AppStrings.KeyUserLevel(), resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property version() As String
        Get
            Return ResourceManager.GetString(Support.AppStrings.KeyVersion(), resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property weekdays() As String
        Get
            Return ResourceManager.GetString(Support.AppStrings.KeyWeekdays(), resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property weekends() As String
        Get
            Return ResourceManager.GetString(Support.AppStrings.KeyWeekends(), resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property weekly() As String
        Get
            Return ResourceManager.GetString(Support.AppStrings.KeyWeekly(), resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property width() As String
        Get
            Return ResourceManager.GetString(Support.AppStrings.KeyWidth(), resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property wifiConnectedFail() As String
        Get
            Return ResourceManager.GetString(Support.AppStrings.KeyWifiConnectedFail(), resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property wifiConnectedOk() As String
        Get
            Return ResourceManager.GetString(Support.AppStrings.KeyWifiConnectedOk(), resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property wirelessIO() As String
        Get
            Return ResourceManager.GetString(Support.AppStrings.KeyWirelessIO(), resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property wirelessIOPointType() As String
        Get
            Return ResourceManager.GetString(Support.AppStrings.KeyWirelessIOPointType(), resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property WirelessNetConfigWizardTitle() As String
        Get
            Return ResourceManager.GetString(Support.AppStrings.KeyWirelessNetConfigWizardTitle(), resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property withName() As String
        Get
            Return ResourceManager.GetString(Support.AppStrings.KeyWithName(), resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property wrongIPnum() As String
        Get
            Return ResourceManager.GetString(Support.AppStrings.KeyWrongIPnum(), resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property wrongPassword() As String
        Get
            Return ResourceManager.GetString(Support.AppStrings.KeyWrongPassword(), resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property Yes() As String
        Get
            Return ResourceManager.GetString(Support.AppStrings.KeyYes(), resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property zone() As String
        Get
            Return ResourceManager.GetString(Support.AppStrings.KeyZone(), resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property zonenotset() As String
        Get
            Return ResourceManager.GetString(Support.AppStrings.KeyZonenotset(), resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property zonenotset2() As String
        Get
            Return ResourceManager.GetString(Support.AppStrings.KeyZonenotset2(), resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property ZSetEnabled() As String
        Get
            Return ResourceManager.GetString(Support.AppStrings.KeyZSetEnabled(), resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property ZSetName() As String
        Get
            Return ResourceManager.GetString(Support.AppStrings.KeyZSetName(), resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property ZSetZone() As String
        Get
            Return ResourceManager.GetString(Support.AppStrings.KeyZSetZone(), resourceCulture)
        End Get
    End Property
End Class
End Namespace
