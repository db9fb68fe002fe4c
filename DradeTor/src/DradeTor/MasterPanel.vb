' Keeps the panel's configuration (settings, admin password hash and salt, technician contact),
' its gateways with their luminaires, extenders and wireless IOs, and the USB (FTDI) devices it
' has seen. Read-only count properties walk the registered gateways and their registered devices
' to give the totals used by the text report, the JSON status snapshot and the fault display. A
' USB device with an unknown serial starts in Connected_MultiFunction_Devices. Assigning a
' function moves it into the installation tool, RSSI tester or spectrum analyser list, and
' removing the function moves it back. Connect and disconnect events only refresh the connection
' wrapper and port of a device that is already listed. Every method that touches these device
' lists holds the single semaphore while it reads or changes them.
Option Compare Text
Imports System.Text
Imports Newtonsoft.Json
Imports App

Namespace DradeTor
<Serializable()>
Public Class MasterPanel
    <JsonConfigAttrib()> Public Property Settings As New Settings()
    ''' <summary>
    ''' ResetToDefaults replaces this initial value with the hash of the default admin password
    ''' salted with AdminSalt. Equals compares it under Option Compare Text, so two hashes that
    ''' differ only in letter case count as equal.
    ''' </summary>
    <JsonConfigAttrib()> Public Property AdminPasswordHashed As String = CStr(1000)
    <JsonConfigAttrib()> Public Property TechInfo As String = _DefaultTechInfo
    <JsonConfigAttrib()> Public Property TechTelephone As String = _DefaultTechTelephone
    ''' <summary>
    ''' Stays empty until ResetToDefaults generates a salt. The salt has to be set before the hash
    ''' is computed, because the hash is built from it.
    ''' </summary>
    <JsonConfigAttrib()> Public Property AdminSalt As String = String.Empty
    ''' <summary>
    ''' This binary semaphore (initial count 1, maximum 1) works as a mutex over the device lists in
    ''' the FTDI methods below, and each of their return paths releases it. A Semaphore is not
    ''' reentrant, so a method that holds it must not call another method here that waits on it.
    ''' </summary>
    Private sem_Devices_Access As New Threading.Semaphore(1, 1)


    ''' <summary>
    ''' Holds USB devices that are plugged in but have no function yet. FTDI_Device_Connected adds
    ''' them. Assign_function_to_ftdi_device and FTDI_Device_Disconnected remove them, and
    ''' Remove_function_from_ftdi_device puts connected devices back.
    ''' </summary>
    Property Connected_MultiFunction_Devices As New List(Of MultiFunctionalDevice)

    <JsonPersistenceAttrib()>
    <JsonConfigAttrib()> Public Property Gateways As New List(Of Gateway)
    ''' <summary>
    ''' These typed lists keep their entries across unplugging. A disconnect only clears the
    ''' connection fields, so a device that is plugged in again gets its earlier function back.
    ''' </summary>
    <JsonConfigAttrib()> Public Property InstallationTool_Devices As New List(Of InstallationTool)
    <JsonConfigAttrib()> Public Property RssiTester_Devices As New List(Of RssiTester)
    <JsonConfigAttrib()> Public Property SpectrumAnalyser_Devices As New List(Of SpectrumAnalyser)

    Public CurrentInstallationTool As InstallationTool
    Public CurrentRSSItester As RssiTester
    Public CurrentSpectrumAnalyser As SpectrumAnalyser

    Public Enum UserLevels
        Admin
        SimpleUser
    End Enum
    ''' <summary>
    ''' A new panel starts at the non-admin level.
    ''' </summary>
    Public Property UserLevel As UserLevels = UserLevels.SimpleUser

    ''' <summary>
    ''' Returned by Assign_function_to_ftdi_device to carry the wrapper and port of the device that
    ''' was assigned. Both stay Nothing when no unassigned device has the requested serial.
    ''' </summary>
    Public Class usb_device_conn_info_compatibility
        Public Property FTDI_conn_wrapper_used As FTD2XX_NET.FTDI
        Public Property FTDI_port_used As String
    End Class

    ''' <summary>
    ''' GenerateStatusStringJSON serializes this snapshot. The fields are private, so each needs
    ''' JsonProperty for Json.NET to write it. curDate is taken when the object is built.
    ''' </summary>
    Public Class PanelInfo
        <JsonProperty()> Private curDate As Date = DateTime.Now
        <JsonProperty()> Private LumsAll As UInt32
        <JsonProperty()> Private LumsFault As UInt32
        <JsonProperty()> Private LumsInEmergency As UInt32
        <JsonProperty()> Private LumsInTest As UInt32
        ''' <summary>
        ''' Each count called here walks every gateway again. The Integer counts are never negative,
        ''' so storing them in UInt32 fields cannot overflow.
        ''' </summary>
        Public Sub New(p As MasterPanel)
            LumsAll = p.LuminairesCount
            LumsFault = p.AnyFaultLuminairesCount
            LumsInEmergency = p.InEmergencyLumsCount
            LumsInTest = p.OnTestLuminairesCount
        End Sub
    End Class

    ''' <summary>
    ''' Counts gateways that are registered and have timed out. For example, with one unregistered
    ''' gateway that timed out, one registered gateway that timed out and one registered gateway
    ''' online, the result is 1.
    ''' </summary>
    Public ReadOnly Property GatewaysOfflineCount As Integer
        Get
            Dim count As Integer = 0
            For Each gtw As Gateway In Gateways
                If gtw.Registered Then
                    If gtw.Communication_TimedOut Then count += 1
                End If
            Next
            Return count
        End Get
    End Property
    ''' <summary>
    ''' Returns at the first registered gateway that has not timed out. An empty gateway list gives
    ''' False.
    ''' </summary>
    Public ReadOnly Property AtLeastOneGatewayIsOnline As Boolean
        Get
            For Each gtw As Gateway In Gateways
                If gtw.Registered AndAlso gtw.Communication_TimedOut = False Then Return True
            Next
            Return False
        End Get
    End Property
    ''' <summary>
    ''' Counts only registered luminaires on registered gateways. For example, gateway A
    ''' (registered, 5 luminaires, 4 of them registered) plus gateway B (unregistered, 10
    ''' luminaires) gives 4.
    ''' </summary>
    Public ReadOnly Property LuminairesCount As Integer
        Get
            Dim count As Integer = 0
            For Each gtw As Gateway In Gateways
                If gtw.Registered Then
                    count += (gtw.WLessLuminairies.FindAll(Function(l As WLessLuminaire) l.Registered).Count)
                End If
            Next
            Return count
        End Get
    End Property
    ''' <summary>
    ''' Each counted luminaire is either timed out or not, so this count plus OfflineLuminairesCount
    ''' always equals LuminairesCount.
    ''' </summary>
    Public ReadOnly Property OnlineLuminairesCount As Integer
        Get
            Dim count As Integer = 0
            For Each gtw As Gateway In Gateways
                If gtw.Registered Then
                    count += (gtw.WLessLuminairies.FindAll(Function(l As WLessLuminaire) l.Registered And l.Communication_TimedOut = False).Count)
                End If
            Next
            Return count
        End Get
    End Property
    Public ReadOnly Property OfflineLuminairesCount As Integer
        Get
            Dim count As Integer = 0
            For Each gtw As Gateway In Gateways
                If gtw.Registered Then
                    count += (gtw.WLessLuminairies.FindAll(Function(l As WLessLuminaire) l.Registered And l.Communication_TimedOut).Count)
                End If
            Next
            Return count
        End Get
    End Property
    ''' <summary>
    ''' A luminaire that has timed out or has a high event percentage is counted right away. Its
    ''' status flags are checked only in the ElseIf branch, so each luminaire adds at most 1. An
    ''' online luminaire with no Status yet is not counted. With Or, HasHighEventsPercentageFault is
    ''' evaluated even when the luminaire has already timed out.
    ''' </summary>
    Public ReadOnly Property AnyFaultLuminairesCount As Integer 'Offline + ANY ERROR, INCLUDING SPI COMM ERROR AND WRONG LUMNAIRE TYPE
        Get
            Dim count As Integer = 0
            For Each gtw As Gateway In Gateways
                If gtw.Registered Then
                    For Each l As WLessLuminaire In gtw.WLessLuminairies
                        If l.Registered Then 'Modified v1.1.0.6
                            ' The three Settings values passed here decide whether a high event
                            ' percentage and a low RSSI count as faults, and what RSSI limit
                            ' applies.
                            If l.Communication_TimedOut Or l.HasHighEventsPercentageFault(Me.Settings.ReportHighEventsPercentAsFault) Then
                                count += 1
                            ElseIf l.Status IsNot Nothing Then
                                If l.Status.Lamp_Fault Or l.Status.Charger_Fault Or l.Status.Battery_Capacity_Fault Or l.Status.BATTERY_FAULT _
                                Or l.Status.SPI_Comm_Error Or l.Status.Has_Wrong_Luminaire_Type _
                                Or l.Status.IsRssiLevelLow(Me.Settings.ReportLowRssiAsFault, Me.Settings.LowRssiLimit) Then count += 1
                            End If
                        End If
                    Next
                End If
            Next
            Return count
        End Get
    End Property
    ''' <summary>
    ''' Either battery flag counts the luminaire once. An offline luminaire is still counted from
    ''' the last Status it reported.
    ''' </summary>
    Public ReadOnly Property BatteryFaultLuminairesCount As Integer
        Get
            Dim count As Integer = 0
            For Each gtw As Gateway In Gateways
                If gtw.Registered Then
                    For Each l As WLessLuminaire In gtw.WLessLuminairies
                        If l.Registered Then 'Modified v1.1.0.6
                            If l.Status IsNot Nothing Then
                                If l.Status.Battery_Capacity_Fault Or l.Status.BATTERY_FAULT Then count += 1
                            End If
                        End If
                    Next
                End If
            Next
            Return count
        End Get
    End Property
    Public ReadOnly Property LampFaultLuminairesCount As Integer
        Get
            Dim count As Integer = 0
            For Each gtw As Gateway In Gateways
                If gtw.Registered Then
                    For Each l As WLessLuminaire In gtw.WLessLuminairies
                        If l.Registered Then 'Modified v1.1.0.6
                            If l.Status IsNot Nothing Then
                                If l.Status.Lamp_Fault Then count += 1
                            End If
                        End If
                    Next
                End If
            Next
            Return count
        End Get
    End Property
    ''' <summary>
    ''' A luminaire running a battery test and a lamp test at the same time is counted once.
    ''' </summary>
    Public ReadOnly Property OnTestLuminairesCount As Integer
        Get
            Dim count As Integer = 0
            For Each gtw As Gateway In Gateways
                If gtw.Registered Then
                    For Each l As WLessLuminaire In gtw.WLessLuminairies
                        If l.Registered Then 'Modified v1.1.0.6
                            If l.Status IsNot Nothing Then
                                If l.Status.Battery_Test_Running Or l.Status.Lamp_Test_Running Then count += 1
                            End If
                        End If
                    Next
                End If
            Next
            Return count
        End Get
    End Property
    ''' <summary>
    ''' A mains fault is treated as "in emergency"; forced emergency is not included here (see
    ''' InForcedandEmergencyLumsCount).
    ''' </summary>
    Public ReadOnly Property InEmergencyLumsCount As Integer
        Get
            Dim count As Integer = 0
            For Each gtw As Gateway In Gateways
                If gtw.Registered Then
                    For Each l As WLessLuminaire In gtw.WLessLuminairies
                        If l.Registered Then 'Modified v1.1.0.6
                            If l.Status IsNot Nothing Then
                                If l.Status.Mains_Fault Then count += 1
                            End If
                        End If
                    Next
                End If
            Next
            Return count
        End Get
    End Property
    ''' <summary>
    ''' The ElseIf means a luminaire that is in mains fault and also in forced emergency adds only
    ''' 1.
    ''' </summary>
    Public ReadOnly Property InForcedandEmergencyLumsCount As Integer
        Get
            Dim count As Integer = 0
            For Each gtw As Gateway In Gateways
                If gtw.Registered Then
                    For Each l As WLessLuminaire In gtw.WLessLuminairies
                        If l.Registered Then 'Modified v1.1.0.6
                            If l.Status IsNot Nothing Then
                                If l.Status.Mains_Fault Then
                                    count += 1
                                ElseIf l.Status.In_Forced_Emergency Then
                                    count += 1
                                End If
                            End If
                        End If
                    Next
                End If
            Next
            Return count
        End Get
    End Property
    ''' <summary>
    ''' A luminaire with no Status counts as not in test. Since OnTestLuminairesCount skips such
    ''' luminaires, the two counts always add up to LuminairesCount.
    ''' </summary>
    Public ReadOnly Property NotInTestLuminairesCount As Integer
        Get
            Dim count As Integer = 0
            For Each gtw As Gateway In Gateways
                If gtw.Registered Then
                    For Each l As WLessLuminaire In gtw.WLessLuminairies
                        If l.Registered Then
                            If l.Status IsNot Nothing Then
                                If l.Status.Battery_Test_Running = False And l.Status.Lamp_Test_Running = False Then count += 1
                            Else
                                count += 1
                            End If
                        End If
                    Next
                End If
            Next
            Return count
        End Get
    End Property
    ''' <summary>
    ''' Counts luminaires that are charging and not running a battery test, plus those with no
    ''' Status. A luminaire that is charging during a battery test is not counted.
    ''' </summary>
    Public ReadOnly Property NotInFullyChargedLuminairesCount As Integer
        Get
            Dim count As Integer = 0
            For Each gtw As Gateway In Gateways
                If gtw.Registered Then
                    For Each l As WLessLuminaire In gtw.WLessLuminairies
                        If l.Registered Then
                            If l.Status IsNot Nothing Then
                                If l.Status.Battery_Test_Running = False And l.Status.Battery_Charging = True Then count += 1
                            Else
                                count += 1
                            End If
                        End If
                    Next
                End If
            Next
            Return count
        End Get
    End Property


    ''' <summary>
    ''' The comparison is strict, so exactly 2000 luminaires gives False and 2001 gives True. Each
    ''' read counts all luminaires again.
    ''' </summary>
    Public ReadOnly Property MaximumLuminairesReached As Boolean
        Get
            If LuminairesCount > 2000 Then Return True
            Return False
        End Get
    End Property
    ''' <summary>
    ''' Adds registered extenders and registered wireless IOs on registered gateways. Luminaires are
    ''' not included.
    ''' </summary>
    Public ReadOnly Property OtherDevicesCount As Integer
        Get
            Dim count As Integer = 0
            For Each gtw As Gateway In Gateways
                If gtw.Registered Then
                    count += (gtw.Extenders.FindAll(Function(e As Extender) e.Registered).Count)
                    count += (gtw.WirelessIOs.FindAll(Function(wio As WirelessIO) wio.Registered).Count)
                End If
            Next
            Return count
        End Get
    End Property
    ''' <summary>
    ''' Only wireless IOs are checked, and a detected input 1 counts as emergency. Extenders never
    ''' add to this count.
    ''' </summary>
    Public ReadOnly Property InEmergencyOtherDevicesCount As Integer
        Get
            Dim count As Integer = 0
            For Each gtw As Gateway In Gateways
                If gtw.Registered Then
                    For Each wio As WirelessIO In gtw.WirelessIOs
                        If wio.Registered Then 'Modified v1.1.0.6
                            If wio.Status IsNot Nothing Then
                                If wio.Status.Input_1_Detected Then count += 1
                            End If
                        End If
                    Next
                End If
            Next
            Return count
        End Get
    End Property
    ''' <summary>
    ''' Uses the same timeout or high-events check first for both device kinds, then kind-specific
    ''' flags: extenders add an SPI communication error, and wireless IOs add the VCC_NOK flag. Each
    ''' device adds at most 1.
    ''' </summary>
    Public ReadOnly Property OtherDevices_With_AnyFault_Count As Integer 'Offline + ANY ERROR, INCLUDING SPI COMM ERROR AND WRONG LUMNAIRE TYPE
        Get
            Dim count As Integer = 0
            For Each gtw As Gateway In Gateways
                If gtw.Registered Then
                    For Each device As Extender In gtw.Extenders
                        If device.Registered Then 'Modified v1.1.0.6
                            If device.Communication_TimedOut Or device.HasHighEventsPercentageFault(Me.Settings.ReportHighEventsPercentAsFault) Then
                                count += 1
                            ElseIf device.Status IsNot Nothing Then
                                If device.Status.SPI_Comm_Error Or device.Status.IsRssiLevelLow(Me.Settings.ReportLowRssiAsFault, Me.Settings.LowRssiLimit) Then count += 1
                            End If
                        End If
                    Next
                    For Each device As WirelessIO In gtw.WirelessIOs
                        If device.Registered Then 'Modified v1.1.0.6
                            If device.Communication_TimedOut Or device.HasHighEventsPercentageFault(Me.Settings.ReportHighEventsPercentAsFault) Then
                                count += 1
                            ElseIf device.Status IsNot Nothing Then
                                If device.Status.IsRssiLevelLow(Me.Settings.ReportLowRssiAsFault, Me.Settings.LowRssiLimit) Or device.Status.VCC_NOK Then count += 1
                            End If
                        End If
                    Next
                End If
            Next
            Return count
        End Get
    End Property


    ''' <summary>
    ''' Leaves every property at its initialiser value; ResetToDefaults is what puts a salt and a
    ''' matching hash in place.
    ''' </summary>
    Sub New()

    End Sub
    ''' <summary>
    ''' Gateways gets the same list instance as p, not a copy, so adding or removing gateways on
    ''' either panel affects both. Settings, the technician fields and the device lists keep their
    ''' defaults.
    ''' </summary>
    Sub New(p As MasterPanel)
        Me.Gateways = p.Gateways
        Me.AdminPasswordHashed = p.AdminPasswordHashed
        Me.AdminSalt = p.AdminSalt
    End Sub
    ''' <summary>
    ''' Copies the credentials and gateways into an existing panel through
    ''' EventTextMapper.CopyGateways, which receives p's own list, then assigns Settings. TechInfo,
    ''' TechTelephone and the USB device lists are not copied.
    ''' </summary>
    Public Sub DeepCopyTo(p As MasterPanel)
        p.AdminPasswordHashed = Me.AdminPasswordHashed
        p.AdminSalt = Me.AdminSalt
        EventTextMapper.CopyGateways(Me.Gateways, p.Gateways)
        p.Settings = Me.Settings
    End Sub
    ''' <summary>
    ''' Equality looks only at the password hash, the salt and the CommunicationLogging setting. Two
    ''' panels with different gateways compare equal if those three match. The string comparisons
    ''' follow Option Compare Text.
    ''' </summary>
    Public Overrides Function Equals(obj As Object) As Boolean
        'Check for null and compare run-time types.
        If (obj Is Nothing) OrElse (Not Me.GetType() Is obj.GetType()) Then
            Return False
        Else
            Dim p As MasterPanel = CType(obj, MasterPanel)
            Return (Me.AdminPasswordHashed = p.AdminPasswordHashed) And (Me.AdminSalt = p.AdminSalt) _
            And (Me.Settings.CommunicationLogging = p.Settings.CommunicationLogging)
        End If
    End Function

    ''' <summary>
    ''' Only registered extenders, luminaires and wireless IOs are searched, on every gateway
    ''' whether registered or not.
    ''' </summary>
    Public Function AddressIsInUse(address As UInt32) As Boolean
        For Each g As Gateway In Gateways
            ' The three searches are joined with Or, so all three lists of a gateway are searched.
            ' The first gateway with a match returns True.
            If g.Extenders.FindIndex(Function(e As Extender) e.Address = address And e.Registered) > -1 _
            Or g.WLessLuminairies.FindIndex(Function(l As WLessLuminaire) l.Address = address And l.Registered) > -1 _
            Or g.WirelessIOs.FindIndex(Function(w As WirelessIO) w.Address = address And w.Registered) > -1 Then Return True
        Next
        Return False
    End Function
    ''' <summary>
    ''' Stops each gateway's timeout timer before removing its luminaires, so no timeout fires
    ''' partway through. Extenders only have their timers stopped; they disappear with their gateway
    ''' when the list is cleared.
    ''' </summary>
    Public Sub ClearGateways()
        For Each gateway As Gateway In Gateways
            gateway.tmrIncrementTimeoutCounter.Stop()
            ' Counting down from the last index keeps every index valid if RemoveSelectedLuminaire
            ' takes the entry out of the list.
            For Ip As Integer = gateway.WLessLuminairies.Count - 1 To 0 Step -1
                ' Suspend and Release wrap each single removal, not the whole loop.
                EventTextMapper.PersistentStatusManager1.Suspend() 'Avoids triggering a double timeout when calculating if registered devices have status fault
                frmMain.RemoveSelectedLuminaire(gateway.WLessLuminairies(Ip))
                EventTextMapper.PersistentStatusManager1.Release()
            Next
            For Each ext As Extender In gateway.Extenders
                ext.tmrIncrementTimeoutCounter.Stop()
            Next
        Next
        ' Hands every FTDI gateway back to the unassigned USB list, if it is still connected. That
        ' call does not remove the gateway from Gateways, so the list is cleared right after.
        For ip As Integer = Gateways.Count - 1 To 0 Step -1
            If Gateways(ip).ConnType = GenDef.GatewayConnType.FTDI Then Remove_function_from_ftdi_device(Gateways(ip).FTDI_Serial)
        Next
        Gateways.Clear()
        ' Clears the gateway grid so it stops showing the gateways that were just removed.
        frmMain.DGVgateways.Rows.Clear()
    End Sub
    ''' <summary>
    ''' The salt is generated before the hash, because the hash is computed from the salt. The
    ''' gateways are cleared before the USB devices are reset and Settings is replaced.
    ''' </summary>
    Public Sub ResetToDefaults()
        AdminSalt = Encrypt.GenerateRandomString()
        AdminPasswordHashed = Encrypt.DoPasswordHashing(GenDef._DefaultAdminPassword, AdminSalt)
        TechInfo = _DefaultTechInfo
        TechTelephone = _DefaultTechTelephone
        ClearGateways()
        frmMain.Reset_USB_Devices()
        Me.Settings = New Settings()
    End Sub

    ''' <summary>
    ''' Looks the serial up in this order: installation tools, RSSI testers, spectrum analysers,
    ''' gateways, then unassigned devices. The first match is marked connected with the new wrapper
    ''' and port. The return value is that device's function, or the fixed _GATEWAY value for a
    ''' gateway. Serials are compared under Option Compare Text, so letter case is ignored.
    ''' </summary>
    Public Function FTDI_Device_Connected(ByVal Serialnum As String, ftdi_connection As FTD2XX_NET.FTDI, serial_port As String) As GenDef.MF_Device_Function
        sem_Devices_Access.WaitOne()
        Dim temp_dev As InstallationTool = InstallationTool_Devices.Find(Function(p As InstallationTool) p.FTDI_Serial = Serialnum)
        If temp_dev IsNot Nothing Then
            temp_dev.Connected = True
            temp_dev.FTDI_conn_wrapper_used = ftdi_connection
            temp_dev.FTDI_port_used = serial_port
            sem_Devices_Access.Release()
            Return temp_dev.Selected_Function
        End If
        Dim temp_rssi_dev As RssiTester = RssiTester_Devices.Find(Function(p As RssiTester) p.FTDI_Serial = Serialnum)
        If temp_rssi_dev IsNot Nothing Then
            temp_rssi_dev.Connected = True
            temp_rssi_dev.FTDI_conn_wrapper_used = ftdi_connection
            temp_rssi_dev.FTDI_port_used = serial_port
            sem_Devices_Access.Release()
            Return temp_rssi_dev.Selected_Function
        End If
        Dim temp_spec_dev As SpectrumAnalyser = SpectrumAnalyser_Devices.Find(Function(p As SpectrumAnalyser) p.FTDI_Serial = Serialnum)
        If temp_spec_dev IsNot Nothing Then
            temp_spec_dev.Connected = True
            temp_spec_dev.FTDI_conn_wrapper_used = ftdi_connection
            temp_spec_dev.FTDI_port_used = serial_port
            sem_Devices_Access.Release()
            Return temp_spec_dev.Selected_Function
        End If
        Dim temp_gtw As Gateway = Gateways.Find(Function(p As Gateway) p.FTDI_Serial = Serialnum)
        If temp_gtw IsNot Nothing Then
            temp_gtw.Connected = True
            temp_gtw.FTDI_conn_wrapper_used = ftdi_connection
            temp_gtw.FTDI_port_used = serial_port
            sem_Devices_Access.Release()
            Return GenDef.MF_Device_Function._GATEWAY
        Else
            ' A known unassigned device that is plugged in again only has its fields refreshed,
            ' with no toast. A new serial creates an FTDI-type entry, shows a toast and returns
            ' the default function of a new MultiFunctionalDevice.
            Dim temp_mult_dev As MultiFunctionalDevice = Connected_MultiFunction_Devices.Find(Function(p As MultiFunctionalDevice) p.FTDI_Serial = Serialnum)
            If temp_mult_dev IsNot Nothing Then
                temp_mult_dev.Connected = True
                temp_mult_dev.FTDI_conn_wrapper_used = ftdi_connection
                temp_mult_dev.FTDI_port_used = serial_port
            Else
                temp_mult_dev = New MultiFunctionalDevice
                temp_mult_dev.FTDI_Serial = Serialnum
                temp_mult_dev.ConnType = GenDef.GatewayConnType.FTDI
                temp_mult_dev.Connected = True
                temp_mult_dev.FTDI_conn_wrapper_used = ftdi_connection
                temp_mult_dev.FTDI_port_used = serial_port
                Connected_MultiFunction_Devices.Add(temp_mult_dev)
                frmMain.ShowToast(String.Format(Support.AppStrings.KF(), EventTextMapper.msgDetectedNewMultiFuncDeviceWithSerial, temp_mult_dev.FTDI_Serial, EventTextMapper.msgNavigateToMultiFuncDevicesToSelectFunc))
            End If
            sem_Devices_Access.Release()
            Return temp_mult_dev.Selected_Function
        End If
    End Function
    ''' <summary>
    ''' Devices are found by port, not by serial. Typed devices and gateways stay in their lists
    ''' with Connected set to False and their wrapper and port cleared. An unassigned device is
    ''' removed entirely. The old wrapper is returned; if nothing matches, Nothing is returned.
    ''' </summary>
    Public Function FTDI_Device_Disconnected(serial_port As String) As FTD2XX_NET.FTDI
        sem_Devices_Access.WaitOne()
        ' VB string equality treats Nothing as empty. A Nothing or empty port therefore matches
        ' the first device that is already disconnected, and the wrapper returned for it is
        ' Nothing.
        Dim temp_dev As InstallationTool = InstallationTool_Devices.Find(Function(p As InstallationTool) p.FTDI_port_used = serial_port)
        If temp_dev IsNot Nothing Then
            Dim temp_wrapper As FTD2XX_NET.FTDI = temp_dev.FTDI_conn_wrapper_used
            temp_dev.Connected = False
            temp_dev.FTDI_conn_wrapper_used = Nothing
            temp_dev.FTDI_port_used = Nothing

            sem_Devices_Access.Release()
            Return temp_wrapper
        End If

        Dim temp_rssi_dev As RssiTester = RssiTester_Devices.Find(Function(p As RssiTester) p.FTDI_port_used = serial_port)
        If temp_rssi_dev IsNot Nothing Then
            Dim temp_wrapper As FTD2XX_NET.FTDI = temp_rssi_dev.FTDI_conn_wrapper_used
            temp_rssi_dev.Connected = False
            temp_rssi_dev.FTDI_conn_wrapper_used = Nothing
            temp_rssi_dev.FTDI_port_used = Nothing

            sem_Devices_Access.Release()
            Return temp_wrapper
        End If

        Dim temp_speca_dev As SpectrumAnalyser = SpectrumAnalyser_Devices.Find(Function(p As SpectrumAnalyser) p.FTDI_port_used = serial_port)
        If temp_speca_dev IsNot Nothing Then
            Dim temp_wrapper As FTD2XX_NET.FTDI = temp_speca_dev.FTDI_conn_wrapper_used
            temp_speca_dev.Connected = False
            temp_speca_dev.FTDI_conn_wrapper_used = Nothing
            temp_speca_dev.FTDI_port_used = Nothing

            sem_Devices_Access.Release()
            Return temp_wrapper
        End If

        Dim temp_gtw As Gateway = Gateways.Find(Function(p As Gateway) p.FTDI_port_used = serial_port)
        If temp_gtw IsNot Nothing Then
            Dim temp_wrapper As FTD2XX_NET.FTDI = temp_gtw.FTDI_conn_wrapper_used
            temp_gtw.Connected = False
            temp_gtw.FTDI_conn_wrapper_used = Nothing
            temp_gtw.FTDI_port_used = Nothing

            sem_Devices_Access.Release()
            Return temp_wrapper
        End If

        ' Unassigned devices are not kept after unplugging. Plugging one in again goes through the
        ' new-device path in FTDI_Device_Connected and shows the toast again.
        Dim temp_mult_dev As MultiFunctionalDevice = Connected_MultiFunction_Devices.Find(Function(p As MultiFunctionalDevice) p.FTDI_port_used = serial_port)
        If temp_mult_dev IsNot Nothing Then
            Dim temp_wrapper As FTD2XX_NET.FTDI = temp_mult_dev.FTDI_conn_wrapper_used
            Connected_MultiFunction_Devices.Remove(temp_mult_dev)
            sem_Devices_Access.Release()
            Return temp_wrapper
        End If

        sem_Devices_Access.Release()
        Return Nothing
    End Function
    ''' <summary>
    ''' Builds copies while holding the semaphore, so the caller can walk the result without the
    ''' lock and without seeing later changes.
    ''' </summary>
    Public Function Get_Unassigned_Devices_info() As List(Of MultiFunctionalDevice.DeviceInfo)
        Dim result As New List(Of MultiFunctionalDevice.DeviceInfo)
        Dim temp_info As MultiFunctionalDevice.DeviceInfo
        sem_Devices_Access.WaitOne()
        For Each p In Connected_MultiFunction_Devices
            temp_info = New MultiFunctionalDevice.DeviceInfo
            temp_info.Name = p.Name
            temp_info.IP = p.IP
            temp_info.FTDI_Serial = p.FTDI_Serial
            temp_info.Assigned_Function_description = p.Get_Device_Function_Description
            result.Add(temp_info)
        Next
        sem_Devices_Access.Release()
        Return result
    End Function
    ''' <summary>
    ''' Lists installation tools, RSSI testers, spectrum analysers, then every gateway whose
    ''' connection type is not IP, whether it is registered or not.
    ''' </summary>
    Public Function Get_Assigned_Devices_info() As List(Of MultiFunctionalDevice.DeviceInfo)
        Dim result As New List(Of MultiFunctionalDevice.DeviceInfo)
        Dim temp_info As MultiFunctionalDevice.DeviceInfo
        sem_Devices_Access.WaitOne()
        For Each p In InstallationTool_Devices
            temp_info = New MultiFunctionalDevice.DeviceInfo
            temp_info.Name = p.Name
            temp_info.IP = p.IP
            temp_info.FTDI_Serial = p.FTDI_Serial
            temp_info.Assigned_Function_description = p.Get_Device_Function_Description
            result.Add(temp_info)
        Next
        For Each p In RssiTester_Devices
            temp_info = New MultiFunctionalDevice.DeviceInfo
            temp_info.Name = p.Name
            temp_info.IP = p.IP
            temp_info.FTDI_Serial = p.FTDI_Serial
            temp_info.Assigned_Function_description = p.Get_Device_Function_Description
            result.Add(temp_info)
        Next
        For Each p In SpectrumAnalyser_Devices
            temp_info = New MultiFunctionalDevice.DeviceInfo
            temp_info.Name = p.Name
            temp_info.IP = p.IP
            temp_info.FTDI_Serial = p.FTDI_Serial
            temp_info.Assigned_Function_description = p.Get_Device_Function_Description
            result.Add(temp_info)
        Next
        For Each p In Gateways
            If p.ConnType <> GenDef.GatewayConnType.IP Then
                temp_info = New MultiFunctionalDevice.DeviceInfo
                temp_info.Name = p.Name
                temp_info.IP = p.IP
                temp_info.FTDI_Serial = p.FTDI_Serial
                ' A throwaway device set to _GATEWAY gives the gateway rows the same description
                ' wording as the other devices.
                Dim dummy As New MultiFunctionalDevice
                dummy.Selected_Function = GenDef.MF_Device_Function._GATEWAY
                temp_info.Assigned_Function_description = dummy.Get_Device_Function_Description()
                result.Add(temp_info)
            End If
        Next
        sem_Devices_Access.Release()
        Return result
    End Function
    ''' <summary>
    ''' Takes the first unassigned device with this serial, creates a typed device carrying over its
    ''' identity and connection fields, and appends it to the matching list. The unassigned entry is
    ''' then removed and its port and wrapper are returned.
    ''' </summary>
    Public Function Assign_function_to_ftdi_device(device_ftdi_serial_num As String, function_to_assign As GenDef.MF_Device_Function) As usb_device_conn_info_compatibility
        Dim result As New usb_device_conn_info_compatibility
        sem_Devices_Access.WaitOne()
        For Each i As MultiFunctionalDevice In Connected_MultiFunction_Devices
            If i.FTDI_Serial = device_ftdi_serial_num Then
                Select Case function_to_assign
                    Case GenDef.MF_Device_Function._INSTALLATION_TOOL
                        Dim temp_installtool As New InstallationTool
                        temp_installtool.Name = i.Name
                        temp_installtool.IP = i.IP
                        temp_installtool.FTDI_Serial = i.FTDI_Serial
                        temp_installtool.ConnType = i.ConnType
                        temp_installtool.UID = i.UID
                        temp_installtool.Connected = i.Connected
                        temp_installtool.FTDI_conn_wrapper_used = i.FTDI_conn_wrapper_used
                        temp_installtool.FTDI_port_used = i.FTDI_port_used
                        InstallationTool_Devices.Add(temp_installtool)
                    Case GenDef.MF_Device_Function._RSSI_TESTER
                        Dim temp_rssi_dev As New RssiTester
                        temp_rssi_dev.Name = i.Name
                        temp_rssi_dev.IP = i.IP
                        temp_rssi_dev.FTDI_Serial = i.FTDI_Serial
                        temp_rssi_dev.ConnType = i.ConnType
                        temp_rssi_dev.UID = i.UID
                        temp_rssi_dev.Connected = i.Connected
                        temp_rssi_dev.FTDI_conn_wrapper_used = i.FTDI_conn_wrapper_used
                        temp_rssi_dev.FTDI_port_used = i.FTDI_port_used
                        RssiTester_Devices.Add(temp_rssi_dev)
                    Case GenDef.MF_Device_Function._SPECTRUM_ANALYSER
                        Dim temp_speca_dev As New SpectrumAnalyser
                        temp_speca_dev.Name = i.Name
                        temp_speca_dev.IP = i.IP
                        temp_speca_dev.FTDI_Serial = i.FTDI_Serial
                        temp_speca_dev.ConnType = i.ConnType
                        temp_speca_dev.UID = i.UID
                        temp_speca_dev.Connected = i.Connected
                        temp_speca_dev.FTDI_conn_wrapper_used = i.FTDI_conn_wrapper_used
                        temp_speca_dev.FTDI_port_used = i.FTDI_port_used
                        SpectrumAnalyser_Devices.Add(temp_speca_dev)
                    ' For _GATEWAY only the receive buffer is flushed; no Gateway entry is created
                    ' here. A function value that matches no Case still removes the device from
                    ' the unassigned list.
                    Case GenDef.MF_Device_Function._GATEWAY
                        i.Flush_RX_Communications()
                End Select
                result.FTDI_port_used = i.FTDI_port_used
                result.FTDI_conn_wrapper_used = i.FTDI_conn_wrapper_used
                Connected_MultiFunction_Devices.Remove(i)
                ' Leaving the loop straight after Remove is required, because a For Each over a
                ' List throws InvalidOperationException on the next step once the list has
                ' changed.
                Exit For
            End If
        Next
        sem_Devices_Access.Release()
        Return result
    End Function
    ''' <summary>
    ''' Reverses an assignment. The typed device with this serial is removed from its list and, only
    ''' if it is connected, re-added as an unassigned device. A disconnected one is dropped and
    ''' comes back as new on its next connect.
    ''' </summary>
    Public Function Remove_function_from_ftdi_device(device_ftdi_serial_num As String) As Gateway
        Dim temp_Dev As InstallationTool
        Dim temp_rssi_Dev As RssiTester
        Dim temp_spec_Dev As SpectrumAnalyser
        Dim temp_gtw As Gateway

        sem_Devices_Access.WaitOne()
        temp_Dev = InstallationTool_Devices.Find(Function(p As InstallationTool) p.FTDI_Serial = device_ftdi_serial_num)
        If temp_Dev IsNot Nothing Then
            If temp_Dev.Connected = True Then
                Dim temp_m As New MultiFunctionalDevice
                temp_m.Name = temp_Dev.Name
                temp_m.IP = temp_Dev.IP
                temp_m.FTDI_Serial = temp_Dev.FTDI_Serial
                temp_m.ConnType = temp_Dev.ConnType
                temp_m.UID = temp_Dev.UID
                temp_m.Connected = temp_Dev.Connected
                temp_m.FTDI_conn_wrapper_used = temp_Dev.FTDI_conn_wrapper_used
                temp_m.FTDI_port_used = temp_Dev.FTDI_port_used
                Connected_MultiFunction_Devices.Add(temp_m)
            End If
            InstallationTool_Devices.Remove(temp_Dev)
            sem_Devices_Access.Release()
            Return Nothing
        End If

        temp_rssi_Dev = RssiTester_Devices.Find(Function(p As RssiTester) p.FTDI_Serial = device_ftdi_serial_num)
        If temp_rssi_Dev IsNot Nothing Then
            If temp_rssi_Dev.Connected = True Then
                Dim temp_m As New MultiFunctionalDevice
                temp_m.Name = temp_rssi_Dev.Name
                temp_m.IP = temp_rssi_Dev.IP
                temp_m.FTDI_Serial = temp_rssi_Dev.FTDI_Serial
                temp_m.ConnType = temp_rssi_Dev.ConnType
                temp_m.UID = temp_rssi_Dev.UID
                temp_m.Connected = temp_rssi_Dev.Connected
                temp_m.FTDI_conn_wrapper_used = temp_rssi_Dev.FTDI_conn_wrapper_used
                temp_m.FTDI_port_used = temp_rssi_Dev.FTDI_port_used
                Connected_MultiFunction_Devices.Add(temp_m)
            End If
            RssiTester_Devices.Remove(temp_rssi_Dev)
            sem_Devices_Access.Release()
            Return Nothing
        End If

        temp_spec_Dev = SpectrumAnalyser_Devices.Find(Function(p As SpectrumAnalyser) p.FTDI_Serial = device_ftdi_serial_num)
        If temp_spec_Dev IsNot Nothing Then
            If temp_spec_Dev.Connected = True Then
                Dim temp_m As New MultiFunctionalDevice
                temp_m.Name = temp_spec_Dev.Name
                temp_m.IP = temp_spec_Dev.IP
                temp_m.FTDI_Serial = temp_spec_Dev.FTDI_Serial
                temp_m.ConnType = temp_spec_Dev.ConnType
                temp_m.UID = temp_spec_Dev.UID
                temp_m.Connected = temp_spec_Dev.Connected
                temp_m.FTDI_conn_wrapper_used = temp_spec_Dev.FTDI_conn_wrapper_used
                temp_m.FTDI_port_used = temp_spec_Dev.FTDI_port_used
                Connected_MultiFunction_Devices.Add(temp_m)
            End If
            SpectrumAnalyser_Devices.Remove(temp_spec_Dev)
            sem_Devices_Access.Release()
            Return Nothing
        End If

        ' A gateway is not removed from Gateways here; it is returned so the caller can deal with
        ' it, and ClearGateways clears the list itself. The other device kinds and a serial with
        ' no match all return Nothing.
        temp_gtw = Gateways.Find(Function(p As Gateway) p.FTDI_Serial = device_ftdi_serial_num)
        If temp_gtw IsNot Nothing Then
            If temp_gtw.Connected = True Then
                Dim temp_m As New MultiFunctionalDevice
                temp_m.Name = temp_gtw.Name
                temp_m.IP = temp_gtw.IP
                temp_m.FTDI_Serial = temp_gtw.FTDI_Serial
                temp_m.ConnType = temp_gtw.ConnType
                temp_m.UID = temp_gtw.Uid
                temp_m.Connected = temp_gtw.Connected
                temp_m.FTDI_conn_wrapper_used = temp_gtw.FTDI_conn_wrapper_used
                temp_m.FTDI_port_used = temp_gtw.FTDI_port_used
                Connected_MultiFunction_Devices.Add(temp_m)
            End If
            sem_Devices_Access.Release()
            Return temp_gtw
        End If
        sem_Devices_Access.Release()
        Return Nothing
    End Function

    ''' <summary>
    ''' Builds a plain-text report: title, current date and time, the registered and offline gateway
    ''' counts, six luminaire counts, then one line per fault from the main form's latest fault
    ''' list. Each count walks all gateways on its own.
    ''' </summary>
    Public Function Generate_General_Report_Content() As String
        Dim result_builder As New System.Text.StringBuilder
        result_builder.AppendLine()
        result_builder.AppendLine(msgGeneralReportTitle)
        result_builder.AppendLine()
        result_builder.AppendLine(msgDateHeader & DateTime.Now.ToLongDateString & msgTimeSeparator & DateTime.Now.ToLongTimeString)
        result_builder.AppendLine()
        result_builder.AppendLine(LocalizedStrings.information)
        ' Counts registered gateways directly, since no property here gives that total.
        result_builder.AppendLine(String.Format(msg1ParamNormal, LocalizedStrings.gatewaysAll, Gateways.FindAll(Function(g As Gateway) g.Registered).Count))
        result_builder.AppendLine(String.Format(msg1ParamNormal, LocalizedStrings.gatewaysOffline, GatewaysOfflineCount))
        result_builder.AppendLine()
        result_builder.AppendLine(LocalizedStrings.luminaires)
        result_builder.AppendLine(String.Format(msg1ParamNormal, LocalizedStrings.luminaires, LuminairesCount))
        result_builder.AppendLine(String.Format(msg1ParamNormal, LocalizedStrings.offline, OfflineLuminairesCount))
        result_builder.AppendLine(String.Format(msg1ParamNormal, LocalizedStrings.lumsInEmergency, InEmergencyLumsCount))
        result_builder.AppendLine(String.Format(msg1ParamNormal, LocalizedStrings.lumsLampFault, LampFaultLuminairesCount))
        result_builder.AppendLine(String.Format(msg1ParamNormal, LocalizedStrings.lumsBatteryFault, BatteryFaultLuminairesCount))
        result_builder.AppendLine(String.Format(msg1ParamNormal, LocalizedStrings.lumsInTest, OnTestLuminairesCount))
        result_builder.AppendLine()
        Dim fault_list As List(Of Fault) = frmMain.Get_Latest_AnyDeviceWithFault_List()
        result_builder.AppendLine(LocalizedStrings.faultsTitle)
        For Each FaultCode In fault_list
            result_builder.AppendLine(FaultCode.ToString)
        Next
        Return result_builder.ToString
    End Function

    Public ReadOnly Property LampTestMadeLuminairesCount As Integer
        Get
            Dim count As Integer = 0
            For Each gtw As Gateway In Gateways
                If gtw.Registered Then
                    For Each l As WLessLuminaire In gtw.WLessLuminairies
                        If l.Registered Then
                            If l.Status IsNot Nothing Then
                                If l.Status.LampTestMade Then count += 1
                            Else
                                count += 1
                            End If
                        End If
                    Next
                End If
            Next
            Return count
        End Get
    End Property
    Public ReadOnly Property ForcedEmergencyLuminairesCount As Integer
        Get
            Dim count As Integer = 0
            For Each gtw As Gateway In Gateways
                If gtw.Registered Then
                    For Each l As WLessLuminaire In gtw.WLessLuminairies
                        If l.Registered Then
                            If l.Status IsNot Nothing Then
                                If l.Status.In_Forced_Emergency Then count += 1
                            Else
                                count += 1
                            End If
                        End If
                    Next
                End If
            Next
            Return count
        End Get
    End Property
    Public ReadOnly Property BatteryTestRunningLuminairesCount As Integer
        Get
            Dim count As Integer = 0
            For Each gtw As Gateway In Gateways
                If gtw.Registered Then
                    For Each l As WLessLuminaire In gtw.WLessLuminairies
                        If l.Registered Then
                            If l.Status IsNot Nothing Then
                                If l.Status.Battery_Test_Running Then count += 1
                            End If
                        End If
                    Next
                End If
            Next
            Return count
        End Get
    End Property

    ''' <summary>
    ''' Returns a JSON object with the capture time and the totals of luminaires, faulty,
    ''' in-emergency and in-test luminaires.
    ''' </summary>
    Public Function GenerateStatusStringJSON() As String
        Dim pInfo As New PanelInfo(Me)
        Return JsonConvert.SerializeObject(pInfo)
    End Function

    ''' <summary>
    ''' Gives one row per gateway, registered or not. The columns get no ColumnName, so DataTable
    ''' names them Column1, Column2 and so on; only Caption holds the localized header.
    ''' </summary>
    Public ReadOnly Property Gateways_DataToPrint As DataTable
        Get
            Dim data_table As New DataTable

            Dim nameColumn As New DataColumn()
            nameColumn.Caption = LocalizedStrings.name
            nameColumn.DataType = Type.GetType("System.String")
            nameColumn.DefaultValue = msgNotAvailable
            data_table.Columns.Add(nameColumn)

            Dim Sid_Column As New DataColumn()
            Sid_Column.Caption = LocalizedStrings.systemID
            Sid_Column.DataType = Type.GetType("System.String")
            Sid_Column.DefaultValue = msgNotAvailable
            data_table.Columns.Add(Sid_Column)

            Dim Rf_Ch_Column As New DataColumn()
            Rf_Ch_Column.Caption = LocalizedStrings.rfChannel
            Rf_Ch_Column.DataType = Type.GetType("System.UInt32")
            Rf_Ch_Column.DefaultValue = 0
            data_table.Columns.Add(Rf_Ch_Column)

            Dim Luminaires_Count_Column As New DataColumn()
            Luminaires_Count_Column.Caption = LocalizedStrings.luminaires
            Luminaires_Count_Column.DataType = Type.GetType("System.UInt32")
            Luminaires_Count_Column.DefaultValue = 0
            data_table.Columns.Add(Luminaires_Count_Column)

            For i = 0 To Gateways.Count - 1
                Dim row As DataRow = data_table.NewRow()
                row.SetField(Of String)(nameColumn, Gateways(i).Name)
                ' The system ID is formatted with the hex format constant from GenDef.
                row.SetField(Of String)(Sid_Column, Gateways(i).Sid.ToString(GenDef.FORMAT_hex_no4bytes))
                row.SetField(Of UInt32)(Rf_Ch_Column, Gateways(i).RFChannel)
                ' This counts every luminaire of the gateway, including unregistered ones, so it
                ' can be higher than what LuminairesCount contributes for that gateway.
                row.SetField(Of UInt32)(Luminaires_Count_Column, Gateways(i).WLessLuminairies.Count)
                data_table.Rows.Add(row)
            Next
            Return data_table
        End Get
    End Property

    ''' <summary>
    ''' Gives one row per luminaire of every gateway, registered or not.
    ''' </summary>
    Public ReadOnly Property Luminaires_DataToPrint As DataTable
        Get
            Dim data_table As New DataTable

            Dim nameColumn As New DataColumn()
            nameColumn.Caption = LocalizedStrings.name
            nameColumn.DataType = Type.GetType("System.String")
            nameColumn.DefaultValue = msgNotAvailable
            data_table.Columns.Add(nameColumn)

            Dim AddressColumn As New DataColumn()
            AddressColumn.Caption = LocalizedStrings.address
            AddressColumn.DataType = Type.GetType("System.String")
            AddressColumn.DefaultValue = msgNotAvailable
            data_table.Columns.Add(AddressColumn)

            Dim IsMainFaultColumn As New DataColumn()
            IsMainFaultColumn.Caption = LocalizedStrings.mainsFault
            IsMainFaultColumn.DataType = Type.GetType("System.String")
            IsMainFaultColumn.DefaultValue = msgNotAvailable
            data_table.Columns.Add(IsMainFaultColumn)

            Dim IsInTestColumn As New DataColumn()
            IsInTestColumn.Caption = LocalizedStrings.inTest
            IsInTestColumn.DataType = Type.GetType("System.String")
            IsInTestColumn.DefaultValue = msgNotAvailable
            data_table.Columns.Add(IsInTestColumn)

            Dim IsBatteryFaultColumn As New DataColumn()
            IsBatteryFaultColumn.Caption = LocalizedStrings.batteryFault
            IsBatteryFaultColumn.DataType = Type.GetType("System.String")
            IsBatteryFaultColumn.DefaultValue = msgNotAvailable
            data_table.Columns.Add(IsBatteryFaultColumn)

            Dim IsLampFaultColumn As New DataColumn()
            IsLampFaultColumn.Caption = LocalizedStrings.lampFault
            IsLampFaultColumn.DataType = Type.GetType("System.String")
            IsLampFaultColumn.DefaultValue = msgNotAvailable
            data_table.Columns.Add(IsLampFaultColumn)


            For i = 0 To Gateways.Count - 1
                For j = 0 To Gateways(i).WLessLuminairies.Count - 1
                    Dim row As DataRow = data_table.NewRow()
                    row.SetField(Of String)(nameColumn, Gateways(i).WLessLuminairies(j).Name)
                    row.SetField(Of String)(AddressColumn, Gateways(i).WLessLuminairies(j).Address.ToString(GenDef.FORMAT_hex_no4bytes))
                    ' When Status is Nothing, the four status cells keep their msgNotAvailable
                    ' default instead of Yes or No.
                    If Gateways(i).WLessLuminairies(j).Status IsNot Nothing Then
                        row.SetField(Of String)(IsMainFaultColumn, EventTextMapper.BoolToYesNo(Gateways(i).WLessLuminairies(j).Status?.Mains_Fault))
                        ' Shows Yes when either test is running.
                        row.SetField(Of String)(IsInTestColumn, EventTextMapper.BoolToYesNo(Gateways(i).WLessLuminairies(j).Status?.Battery_Test_Running Or Gateways(i).WLessLuminairies(j).Status?.Lamp_Test_Running))
                        ' Only the capacity flag is shown here, whereas
                        ' BatteryFaultLuminairesCount also counts BATTERY_FAULT. A luminaire can
                        ' therefore be counted as a battery fault but show No in this column.
                        row.SetField(Of String)(IsBatteryFaultColumn, EventTextMapper.BoolToYesNo(Gateways(i).WLessLuminairies(j).Status?.Battery_Capacity_Fault))
                        row.SetField(Of String)(IsLampFaultColumn, EventTextMapper.BoolToYesNo(Gateways(i).WLessLuminairies(j).Status?.Lamp_Fault))
                    End If
                    data_table.Rows.Add(row)
                Next
            Next
            Return data_table
        End Get
    End Property
    ''' <summary>
    ''' For each gateway, adds its extender rows and then its wireless IO rows, registered or not.
    ''' </summary>
    Public ReadOnly Property OtherDevices_DataToPrint As DataTable
        Get
            Dim data_table As New DataTable

            Dim nameColumn As New DataColumn()
            nameColumn.Caption = LocalizedStrings.name
            nameColumn.DataType = Type.GetType("System.String")
            nameColumn.DefaultValue = msgNotAvailable
            data_table.Columns.Add(nameColumn)

            Dim AddressColumn As New DataColumn()
            AddressColumn.Caption = LocalizedStrings.address
            AddressColumn.DataType = Type.GetType("System.String")
            AddressColumn.DefaultValue = msgNotAvailable
            data_table.Columns.Add(AddressColumn)

            Dim IsInEmergencyFaultColumn As New DataColumn()
            IsInEmergencyFaultColumn.Caption = LocalizedStrings.inEmergency
            IsInEmergencyFaultColumn.DataType = Type.GetType("System.String")
            IsInEmergencyFaultColumn.DefaultValue = msgNotAvailable
            data_table.Columns.Add(IsInEmergencyFaultColumn)

            For i = 0 To Gateways.Count - 1
                For j = 0 To Gateways(i).Extenders.Count - 1
                    Dim row As DataRow = data_table.NewRow()
                    row.SetField(Of String)(nameColumn, Gateways(i).Extenders(j).Name)
                    row.SetField(Of String)(AddressColumn, Gateways(i).Extenders(j).Address.ToString(GenDef.FORMAT_hex_no4bytes))
                    ' The emergency cell holds a fixed header for each device kind, not a value
                    ' read from Status: extenders always get the not-available header and wireless
                    ' IOs always get EmergencyHeader.
                    row.SetField(Of String)(IsInEmergencyFaultColumn, EmergencyNotAvailableHeader)
                    data_table.Rows.Add(row)
                Next
                For j = 0 To Gateways(i).WirelessIOs.Count - 1
                    Dim row As DataRow = data_table.NewRow()
                    row.SetField(Of String)(nameColumn, Gateways(i).WirelessIOs(j).Name)
                    row.SetField(Of String)(AddressColumn, Gateways(i).WirelessIOs(j).Address.ToString(GenDef.FORMAT_hex_no4bytes))
                    row.SetField(Of String)(IsInEmergencyFaultColumn, EmergencyHeader)
                    data_table.Rows.Add(row)
                Next
            Next
            Return data_table
        End Get
    End Property
End Class
End Namespace
