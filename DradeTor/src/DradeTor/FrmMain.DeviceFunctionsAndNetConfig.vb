' Form event handlers for several parts of the main window. They assign functions to USB FTDI
' devices, show gateway, extender and wireless I/O connection status, move wireless nodes between
' networks with an installation tool, configure an RSSI tester, and handle floor-plan and
' scheduled-mail settings. The device-function grids share the semaphore sem_DevFunctSel_refresh,
' and the network-configuration grids share sem_InstallationTool_refresh, so timer ticks and
' button clicks never rebuild the same grid at once. A non-null button Tag marks a scan or
' configuration as running, and timers poll for progress until it ends. Option Compare Text makes
' every = between strings here case-insensitive, including the FTDI serial and hex UID matches.
Option Compare Text

Imports System.Data.OleDb
Imports System.ComponentModel
Imports System.Threading

Imports System.Drawing.Drawing2D
Imports DradeTor.GenDef
Imports System.IO.Ports
Imports System.Net.Mail
Imports DGVPrinterHelper

Imports NamedPipeWrapper
Imports DradeTor.MasterPanel
Imports DradeTor.GenericDevice.PropertiesContainer.SilabsReset_command
Imports DradeTor.GenericDevice.PropertiesContainer.TLBeb_command
Imports DradeTor.GenericDevice.PropertiesContainer.TLBeb_response
Imports DradeTor.GenericDevice.PropertiesContainer.UI_DO_Configuration_command
Imports DradeTor.GenericDevice.PropertiesContainer.UI_DO_Configuration_response
Imports FTD2XX_NET
Imports System.Data.SqlClient
Imports DradeTor.GenericDevice.PropertiesContainer.LedLanternConfig_Command
Imports DradeTor.GenericDevice.PropertiesContainer.LedLanternConfig_Response
Imports DradeTor.GenericDevice.PropertiesContainer
Imports Newtonsoft.Json
Imports DradeTor.GenericDevice.PropertiesContainer.TelegesisCommand
Imports System.Runtime.InteropServices
Imports DradeTor.Manufacturer_Interface_Models
Imports App

Namespace DradeTor
Partial Public Class FrmMain
    Inherits Form

#Region "luminaires"
    Private Sub ClearLuminaireClick(sender As Object, e As EventArgs)
        ' Passes Nothing, so the command tab is shown with no luminaire chosen.
        ShowAllCommandsTab(Nothing)
    End Sub

    Private Sub ShowMessageClick(sender As Object, e As EventArgs)
        MessageBox.Show("")
    End Sub

    Private Sub HandleEmptyEvent(sender As Object, e As EventArgs)
    End Sub
#End Region

#Region "tab mf device"
    ''' <summary>
    ''' Can be called from any thread. Off the UI thread it marshals itself through Invoke and
    ''' re-enters on the UI thread, where InvokeRequired is false and the text is set.
    ''' </summary>
    Private Sub SetButtonText(cleartext As String)
        If btnDevFuncSelectAddSelected.InvokeRequired() Then
            btnDevFuncSelectAddSelected.Invoke(New MessageDelegate(AddressOf SetButtonText), New Object() {cleartext})
            Exit Sub
        End If
        btnDevFuncSelectAddSelected.Text = cleartext
        Exit Sub
    End Sub
    ''' <summary>
    ''' Same Invoke pattern as SetButtonText, carrying a Boolean through BooleanFlagDelegate.
    ''' </summary>
    Private Sub SetButtonEnabled(cleartext As Boolean)
        If btnDevFuncSelectAddSelected.InvokeRequired() Then
            btnDevFuncSelectAddSelected.Invoke(New BooleanFlagDelegate(AddressOf SetButtonEnabled), New Object() {cleartext})
            Exit Sub
        End If
        btnDevFuncSelectAddSelected.Enabled = cleartext
        Exit Sub
    End Sub
#End Region

#Region "otherDevices"
    ''' <summary>
    ''' With the default True every gateway gets a status request; with False only those whose
    ''' Registered flag is set.
    ''' </summary>
    Private Sub RequestStatusFromGateways(Optional all_gateways As Boolean = True)
        For Each _gw As Gateway In EventTextMapper.MasterPanel1.Gateways
            If all_gateways OrElse _gw.Registered Then
                SendCommand2Gateway(Nothing, GatewayCommand._REQUEST_STATUS, _gw, False, , False, True, ModuleCommand._DO_NOTHING, 0, 0, 0, 0)
            End If
        Next
    End Sub

    ''' <summary>
    ''' Matches rows by Address among those whose Tag is an Extender. The loop does not stop at the
    ''' first match, so every matching row is updated. The status cell holds the localized text in
    ''' Value and the GatewayStatus enum in Tag, so code reading the Tag need not parse text.
    ''' </summary>
    Public Sub UpdateExtender(ext As Extender)
        For i = 0 To dgvOtherDevices.Rows.Count - 1
            Dim _ext As Extender = TryCast(dgvOtherDevices.Rows(i).Tag, Extender)
            If _ext IsNot Nothing AndAlso _ext.Address = ext.Address Then
                If ext.Communication_TimedOut Then
                    dgvOtherDevices.Rows(i).Cells(Col_OtherDevs_Status.Index).Value = EventTextMapper.GetGatewayStatusTextByLanguage(GatewayStatus.Connection_Lost, SettingsModule.Settings.Language)
                    dgvOtherDevices.Rows(i).Cells(Col_OtherDevs_Status.Index).Tag = GatewayStatus.Connection_Lost
                Else
                    dgvOtherDevices.Rows(i).Cells(Col_OtherDevs_Status.Index).Value = EventTextMapper.GetGatewayStatusTextByLanguage(GatewayStatus.Connection_Ok, SettingsModule.Settings.Language)
                    dgvOtherDevices.Rows(i).Cells(Col_OtherDevs_Status.Index).Tag = GatewayStatus.Connection_Ok
                End If
            End If
        Next
    End Sub

    ''' <summary>
    ''' Same row matching and status marking as UpdateExtender, applied to rows tagged with a
    ''' WirelessIO.
    ''' </summary>
    Public Sub UpdateWirelessIO(wIO As WirelessIO)
        For i = 0 To dgvOtherDevices.Rows.Count - 1
            Dim _wio As WirelessIO = TryCast(dgvOtherDevices.Rows(i).Tag, WirelessIO)
            If _wio IsNot Nothing AndAlso _wio.Address = wIO.Address Then
                If wIO.Communication_TimedOut Then
                    dgvOtherDevices.Rows(i).Cells(Col_OtherDevs_Status.Index).Value = EventTextMapper.GetGatewayStatusTextByLanguage(GatewayStatus.Connection_Lost, SettingsModule.Settings.Language)
                    dgvOtherDevices.Rows(i).Cells(Col_OtherDevs_Status.Index).Tag = GatewayStatus.Connection_Lost
                Else
                    dgvOtherDevices.Rows(i).Cells(Col_OtherDevs_Status.Index).Value = EventTextMapper.GetGatewayStatusTextByLanguage(GatewayStatus.Connection_Ok, SettingsModule.Settings.Language)
                    dgvOtherDevices.Rows(i).Cells(Col_OtherDevs_Status.Index).Tag = GatewayStatus.Connection_Ok
                End If
            End If
        Next
    End Sub
#End Region

#Region "Main Menu"
    Private Sub OnLoadDeviceFunctions(sender As Object, e As EventArgs) Handles ovlOtherOptsMultifuncDevices.Click
        LoadDeviceFunctionLists()
    End Sub

    Private Sub OpenManufacturerMenu(sender As Object, e As EventArgs) Handles btnSettingsManufacturerMenu.Click
        ' The menu gets this form as its owner and is shown modally. It is disposed once
        ' ShowDialog returns, because a form shown with ShowDialog is not disposed on close.
        Dim _menu As New frmManufacturerMenu(Me)
        _menu.ShowDialog()
        _menu.Dispose()
    End Sub
#End Region

#Region "floor_plans"
    Private Sub ExistingBackgroundChecked(sender As Object, e As EventArgs) Handles rbInsertFloorPlanBGexisting.CheckedChanged
        If rbInsertFloorPlanBGexisting.Checked = True Then
            ' Choosing the existing background drops any new background image picked earlier.
            newFloorPlanBackground = Nothing

        End If
    End Sub
    Private Sub FloorPlanTabChanged(sender As Object, e As EventArgs)
        ' The count check keeps SelectedTab from being Nothing when no floor plan exists.
        If tbcFloorPlans.TabPages.Count > 0 Then
            ShowInsertFloorPlanTab(tbcFloorPlans.SelectedTab)
        End If
    End Sub

    Private Sub ToggleLuminaireSignsLock(sender As Object, e As EventArgs) Handles btnFloorPlansLockSignsPosition.Click
        ' Flips the lock setting first and then sets the button image from the new value, so the
        ' icon always shows the state now in effect.
        EventTextMapper.MasterPanel1.Settings.Locked_LuminaireSigns = Not EventTextMapper.MasterPanel1.Settings.Locked_LuminaireSigns
        If EventTextMapper.MasterPanel1.Settings.Locked_LuminaireSigns = True Then
            btnFloorPlansLockSignsPosition.BackgroundImage = lums_position_locked
        Else
            btnFloorPlansLockSignsPosition.BackgroundImage = lums_position_unlocked
        End If
    End Sub

    Private Sub OnEditFloorPlanClick(sender As Object, e As EventArgs) Handles ovlFloorPlansEditFloor.Click
        If tbcFloorPlans.TabPages.Count > 0 Then
            ShowInsertFloorPlanTab(tbcFloorPlans.SelectedTab)
        End If
    End Sub

#End Region

#Region "tab mf device"
    ''' <summary>
    ''' Opens the device-function tab. Both grids and the function combo are rebuilt, and the
    ''' periodic refresh is started.
    ''' </summary>
    Private Sub LoadDeviceFunctionLists()
        Dim device_funct_names As List(Of String)
        Dim temp_dev As MultiFunctionalDevice

        dgvDevFunctSel_Available.Rows.Clear()
        dgvDevFunctSel_Assigned.Rows.Clear()

        'initialize available droppable device functions for the device function assignment page
        cboxDevFuncSelectFunctions.Items.Clear()

        RefreshAvailableDevices()
        RefreshAssignedDevices()

        ' A throwaway device instance used only to read the list of known function descriptions.
        temp_dev = New MultiFunctionalDevice

        device_funct_names = temp_dev.Get_Known_Device_Functions_Descriptions

        For Each _description In device_funct_names

            cboxDevFuncSelectFunctions.Items.Add(_description)

        Next
        ' Selecting index 0 requires at least one known description; an empty list makes this line
        ' throw.
        cboxDevFuncSelectFunctions.SelectedIndex = 0

        tbcMainTabs.SelectedTab = tabDeviceFunctionSelect

        ' From here on each tick of this timer runs RefreshAvailableClick, which keeps the
        ' available grid in step with the connected devices.
        tmr_DevFunctSel_UpdateAvailable.Start()
    End Sub

    ''' <summary>
    ''' Syncs the available grid with the unassigned devices in two passes keyed on FTDI serial.
    ''' First it removes rows whose serial is no longer listed, walking backward so RemoveAt does
    ''' not shift rows still to be checked. Then it adds a row for each listed serial not already
    ''' shown. Example: grid rows A and B with list B and C removes A and adds C, leaving B and C.
    ''' Only the serial column is filled. The semaphore keeps the timer and button handlers from
    ''' editing the grid together.
    ''' </summary>
    Private Sub RefreshAvailableDevices()
        Dim _list_of_avail_devs_to_select As List(Of MultiFunctionalDevice.DeviceInfo)
        Dim _serial As String
        Dim _found As Boolean

        sem_DevFunctSel_refresh.WaitOne()

        _list_of_avail_devs_to_select = EventTextMapper.MasterPanel1.Get_Unassigned_Devices_info

        For i = dgvDevFunctSel_Available.Rows.Count - 1 To 0 Step -1
            _serial = dgvDevFunctSel_Available.Rows.Item(i).Cells(Col_DevFunctSel_ftdiserial.Index()).Value.ToString()
            _found = False
            For Each _info In _list_of_avail_devs_to_select
                If _info.FTDI_Serial = _serial Then
                    _found = True
                    Exit For
                End If
            Next
            If _found = False Then
                'must be removed
                dgvDevFunctSel_Available.Rows.RemoveAt(i)
            End If
        Next
        For Each _info In _list_of_avail_devs_to_select
            _found = False
            For i = dgvDevFunctSel_Available.Rows.Count - 1 To 0 Step -1
                If dgvDevFunctSel_Available.Rows.Item(i).Cells(Col_DevFunctSel_ftdiserial.Index()).Value.ToString() = _info.FTDI_Serial Then
                    _found = True
                    Exit For
                End If
            Next
            If _found = False Then
                ' must be added
                Dim _row As New DataGridViewRow
                _row.CreateCells(dgvDevFunctSel_Available)
                _row.Height = dgvDevFunctSel_Available.RowTemplate.Height
                _row.Cells(Col_DevFunctSel_ftdiserial.Index()).Value = _info.FTDI_Serial
                dgvDevFunctSel_Available.Rows.Add(_row)
            End If
        Next

        sem_DevFunctSel_refresh.Release()

    End Sub
    ''' <summary>
    ''' Same two-pass sync as RefreshAvailableDevices for the assigned grid. Rows are matched on
    ''' serial only, so an existing row keeps the name and function text it was added with. The
    ''' null-conditional ?. turns an empty serial cell into Nothing, which VB string comparison
    ''' treats as an empty string, instead of throwing.
    ''' </summary>
    Private Sub RefreshAssignedDevices()
        Dim _list_of_ass_devs_to_select As List(Of MultiFunctionalDevice.DeviceInfo)
        Dim _serial As String
        Dim _found As Boolean

        sem_DevFunctSel_refresh.WaitOne()

        _list_of_ass_devs_to_select = EventTextMapper.MasterPanel1.Get_Assigned_Devices_info

        For i = dgvDevFunctSel_Assigned.Rows.Count - 1 To 0 Step -1
            _serial = dgvDevFunctSel_Assigned.Rows.Item(i).Cells(Col_DevFunctSel_ftdiserial2.Index()).Value?.ToString()
            _found = False
            For Each _info In _list_of_ass_devs_to_select
                If _info.FTDI_Serial = _serial Then
                    _found = True
                    Exit For
                End If
            Next
            If _found = False Then
                'must be removed
                dgvDevFunctSel_Assigned.Rows.RemoveAt(i)
            End If
        Next
        For Each _info In _list_of_ass_devs_to_select
            _found = False
            For i = dgvDevFunctSel_Assigned.Rows.Count - 1 To 0 Step -1
                If dgvDevFunctSel_Assigned.Rows.Item(i).Cells(Col_DevFunctSel_ftdiserial2.Index()).Value?.ToString() = _info.FTDI_Serial Then
                    _found = True
                    Exit For
                End If
            Next
            If _found = False Then
                ' must be added
                Dim _row As New DataGridViewRow
                _row.CreateCells(dgvDevFunctSel_Assigned)
                _row.Height = dgvDevFunctSel_Assigned.RowTemplate.Height
                _row.Cells(Col_DevFunctSel_name2.Index()).Value = _info.Name
                _row.Cells(Col_DevFunctSel_ftdiserial2.Index()).Value = _info.FTDI_Serial
                _row.Cells(Col_DevFunctSel_function2.Index()).Value = _info.Assigned_Function_description
                dgvDevFunctSel_Assigned.Rows.Add(_row)
            End If
        Next

        sem_DevFunctSel_refresh.Release()

    End Sub
    Private Sub RefreshAvailableClick(sender As Object, e As EventArgs) Handles tmr_DevFunctSel_UpdateAvailable.Tick
        ' A tick while an assignment holds the semaphore (its message box open) skips this refresh.
        If Not sem_DevFunctSel_refresh.WaitOne(0) Then Exit Sub
        ' The probe only checks that no assignment holds the semaphore. It is released at once
        ' because RefreshAvailableDevices takes it again itself.
        sem_DevFunctSel_refresh.Release()
        RefreshAvailableDevices()
    End Sub

    ''' <summary>
    ''' Assigns the chosen combo function to the first selected available device. For a gateway it
    ''' also creates the Gateway object, binds the FTDI connection to a reader slot, and probes and
    ''' configures the radio module, all on the UI thread while the semaphore is held.
    ''' </summary>
    Private Sub AssignFunctionClick(sender As Object, e As EventArgs) Handles btnDevFuncSelectAddSelected.Click
        Dim _temp_dev As MultiFunctionalDevice
        Dim _selected_function As MF_Device_Function
        Dim _device_assig_info As MasterPanel.usb_device_conn_info_compatibility


        If dgvDevFunctSel_Available.SelectedRows.Count < 1 Then
            'nothing selected to add
            Exit Sub
        End If

        sem_DevFunctSel_refresh.WaitOne()

        _temp_dev = New MultiFunctionalDevice

        ' The function is looked up from the combo's description text, so the combo items must
        ' come from Get_Known_Device_Functions_Descriptions, as LoadDeviceFunctionLists fills
        ' them.
        _selected_function = _temp_dev.Get_Device_Function_Type_bydescription(cboxDevFuncSelectFunctions.SelectedItem.ToString())

        _device_assig_info = EventTextMapper.MasterPanel1.Assign_function_to_ftdi_device(dgvDevFunctSel_Available.SelectedRows(0).Cells(Col_DevFunctSel_ftdiserial.Index()).Value.ToString, _selected_function)

        If _selected_function = MF_Device_Function._GATEWAY Then

            ' The current Unix time in milliseconds, as a string, is passed as the first argument.
            ' The FTDI serial of the selected row is passed as the connection argument.
            Dim NewGateway As Gateway = CreateGateway(EventTextMapper.UnixTimeMilliseconds().ToString, GatewayConnType.FTDI, dgvDevFunctSel_Available.SelectedRows(0).Cells(Col_DevFunctSel_ftdiserial.Index()).Value.ToString, USB_Gateway_Model_Name, True, False, True, 0)
            If NewGateway IsNot Nothing Then

                NewGateway.Connected = True
                'set gw communication fields
                NewGateway.FTDI_port_used = _device_assig_info.FTDI_port_used
                NewGateway.FTDI_conn_wrapper_used = _device_assig_info.FTDI_conn_wrapper_used
            End If

            ' Takes the first empty FTDIwrapper slot. Only slots 0 and 1 get a receive event, a
            ' reader worker and a recorded port. Slot 0 reads with ReadFtdiPacketsByHeader and
            ' slot 1 with ReadFtdiPackets. A wrapper in any higher slot is stored without a
            ' reader. When every slot is full, nothing is stored.
            For i = 0 To FTDIwrapper.Length - 1
                If FTDIwrapper(i) Is Nothing Then
                    FTDIwrapper(i) = _device_assig_info.FTDI_conn_wrapper_used

                    If i = 0 Then
                        receivedDataEvent1 = New AutoResetEvent(False)
                        ' With FT_EVENT_RXCHAR the FTDI driver signals this AutoResetEvent
                        ' whenever received characters arrive, which lets the worker wait on the
                        ' event instead of polling.
                        FTDIwrapper(i).SetEventNotification(FTDI.FT_EVENTS.FT_EVENT_RXCHAR, receivedDataEvent1)

                        dataReceivedHandler1 = New BackgroundWorker
                        AddHandler dataReceivedHandler1.DoWork, AddressOf ReadFtdiPacketsByHeader

                        If Not dataReceivedHandler1.IsBusy Then
                            dataReceivedHandler1.RunWorkerAsync() ' Call the main Work
                        End If
                        ' RemoveFunctionFromDevice compares against this port to know which device
                        ' slot to close.
                        myDevPort1 = _device_assig_info.FTDI_port_used
                    ElseIf (i = 1) Then
                        receivedDataEvent2 = New AutoResetEvent(False)
                        FTDIwrapper(i).SetEventNotification(FTDI.FT_EVENTS.FT_EVENT_RXCHAR, receivedDataEvent2)

                        dataReceivedHandler2 = New BackgroundWorker
                        AddHandler dataReceivedHandler2.DoWork, AddressOf ReadFtdiPackets

                        If Not dataReceivedHandler2.IsBusy Then
                            dataReceivedHandler2.RunWorkerAsync() ' Call the main Work
                        End If
                        myDevPort2 = _device_assig_info.FTDI_port_used
                    End If

                    Exit For
                End If
            Next
            ' The flag is True only while ProbeModule and ConfigureModule run on the new gateway's
            ' connection, and both calls finish before it is cleared.
            rc1181ModuleConfigRunning = True
            If NewGateway IsNot Nothing Then ProbeModule(NewGateway.FTDI_conn_wrapper_used)

            If NewGateway IsNot Nothing Then ConfigureModule(NewGateway.FTDI_conn_wrapper_used)
            rc1181ModuleConfigRunning = False
        End If

        ' The release must come before the two refresh calls, because both wait on this same
        ' semaphore.
        sem_DevFunctSel_refresh.Release()

        RefreshAvailableDevices()
        RefreshAssignedDevices()
    End Sub
    Private Sub RemoveFunctionClick(sender As Object, e As EventArgs) Handles btnDevFuncSelectRemoveSelected.Click

        If dgvDevFunctSel_Assigned.SelectedRows.Count < 1 Then
            'nothing selected to remove
            Exit Sub
        End If

        ' Passes the serial and the function text of the first selected assigned row. The function
        ' text is turned back into a function type by its description.
        RemoveFunctionFromDevice(dgvDevFunctSel_Assigned.SelectedRows(0).Cells(Col_DevFunctSel_ftdiserial2.Index()).Value.ToString, dgvDevFunctSel_Assigned.SelectedRows(0).Cells(Col_DevFunctSel_function2.Index()).Value.ToString)

    End Sub
    ''' <summary>
    ''' Unassigns the function from the device with this serial. If it was a gateway, the gateway is
    ''' also removed, and the FTDI reader slot whose recorded port matches is closed.
    ''' </summary>
    Private Sub RemoveFunctionFromDevice(ftdi_serial_of_device As String, device_function_description As String)
        Dim _temp_dev As MultiFunctionalDevice
        Dim _selected_function As MF_Device_Function
        Dim __gw_unassigned_function As Gateway
        Dim _port_to_reset As String

        sem_DevFunctSel_refresh.WaitOne()

        ' The returned Gateway is the one bound to this serial. It is only used when the function
        ' being removed is a gateway.
        __gw_unassigned_function = EventTextMapper.MasterPanel1.Remove_function_from_ftdi_device(ftdi_serial_of_device)

        _temp_dev = New MultiFunctionalDevice

        _selected_function = _temp_dev.Get_Device_Function_Type_bydescription(device_function_description)
        If _selected_function = MF_Device_Function._GATEWAY Then

            If __gw_unassigned_function IsNot Nothing Then
                ' The port is read before the gateway is removed, so the matching device slot can
                ' still be found afterward.
                _port_to_reset = __gw_unassigned_function.FTDI_port_used

                ' Persistent status handling is suspended only for the length of the gateway
                ' removal and resumed right after it.
                EventTextMapper.PersistentStatusManager1.Suspend()
                Perform_remove_gateway(__gw_unassigned_function)
                EventTextMapper.PersistentStatusManager1.Release()

                If _port_to_reset IsNot Nothing Then
                    ' Slot 1 is checked first, then slot 2. Only the first match is closed, and
                    ' its recorded port is cleared so the slot no longer matches.
                    If myDevPort1 = _port_to_reset Then

                        Me.CloseDevice(1, True, False)

                        myDevPort1 = vbNullString
                    ElseIf myDevPort2 = _port_to_reset Then

                        Me.CloseDevice(2, True, False)

                        myDevPort2 = vbNullString
                    End If
                End If

            End If
        End If

        sem_DevFunctSel_refresh.Release()

        RefreshAvailableDevices()
        RefreshAssignedDevices()

    End Sub

#End Region

#Region "tab wlessnetconfig"
    ''' <summary>
    ''' Clears both node grids and shows the wireless network configuration tab.
    ''' </summary>
    Private Sub ResetManualNetConfigLists()

        dgvListManualNetConfigUpdate_from.Rows.Clear()
        dgvListManualNetConfigUpdate_to.Rows.Clear()


        tbcMainTabs.SelectedTab = tabWlessNetConfig
    End Sub

    ''' <summary>
    ''' Adds each node known to the current installation tool that is in neither the source nor the
    ''' target grid. UIDs are compared as hex text in the GenDef.FORMAT_hex_no4bytes form. Rows are
    ''' never removed here, so a node moved to the target grid is not added back to the source grid.
    ''' </summary>
    Private Sub RefreshKnownWirelessNodes()
        Dim _list_nodes As List(Of WLessNode)
        Dim _uid As String
        Dim _found As Boolean

        ' The move handler clears the tool when it was unplugged during a scan; the scan then
        ' lists no more nodes, and leaving the tab ends it.
        If EventTextMapper.MasterPanel1.CurrentInstallationTool Is Nothing Then Exit Sub
        sem_InstallationTool_refresh.WaitOne()

        _list_nodes = EventTextMapper.MasterPanel1.CurrentInstallationTool.Get_known_wireless_nodes
        For Each _wless As WLessNode In _list_nodes
            _found = False
            For i = dgvListManualNetConfigUpdate_from.Rows.Count - 1 To 0 Step -1
                _uid = dgvListManualNetConfigUpdate_from.Rows.Item(i).Cells(Col_ManualNetConfigFromUid.Index()).Value.ToString()
                If _uid = _wless.UID.ToString(GenDef.FORMAT_hex_no4bytes) Then
                    _found = True
                    Exit For
                End If
            Next
            If _found = False Then
                For i = dgvListManualNetConfigUpdate_to.Rows.Count - 1 To 0 Step -1
                    _uid = dgvListManualNetConfigUpdate_to.Rows.Item(i).Cells(Col_ManualNetConfigToUid.Index()).Value.ToString()
                    If _uid = _wless.UID.ToString(GenDef.FORMAT_hex_no4bytes) Then
                        _found = True
                        Exit For
                    End If
                Next
            End If
            If _found = False Then
                Dim _row As New DataGridViewRow
                _row.CreateCells(dgvListManualNetConfigUpdate_from)
                _row.Height = dgvListManualNetConfigUpdate_from.RowTemplate.Height
                _row.Cells(Col_ManualNetConfigFromUid.Index()).Value = _wless.UID.ToString(GenDef.FORMAT_hex_no4bytes)
                _row.Cells(Col_ManualNetConfigFromNodeType.Index()).Value = EventTextMapper.GetPointTypeTextByLanguage(_wless.NodeType, SettingsModule.Settings.Language)
                dgvListManualNetConfigUpdate_from.Rows.Add(_row)
            End If
        Next

        sem_InstallationTool_refresh.Release()

    End Sub
    Private Sub OnInsttoolUpdateAvailableTick(sender As Object, e As EventArgs) Handles tmr_Insttool_UpdateAvailable.Tick
        ' Leaving the tab while a scan is marked as running (Tag set) and not yet stopping calls
        ' StartManualInstallationScan. The refresh below still runs on every tick.
        If tbcMainTabs.SelectedTab IsNot tabWlessNetConfig Then
            If btnManualNetConfigUpdateProcessScan.Tag IsNot Nothing Then
                If Not manualInstallationIsStopping Then
                    StartManualInstallationScan()
                End If
            End If
        End If
        RefreshKnownWirelessNodes()
    End Sub

    ''' <summary>
    ''' Sets the stopping flag and locks the buttons first, so later timer ticks and clicks see the
    ''' flag and do not start a second worker. PERFORM_NETWORK_CONFIGURATION_UPDATE_PROCESS then
    ''' runs on a background thread, leaving the UI responsive while it runs.
    ''' </summary>
    Private Sub StartManualInstallationScan()
        ' stop manual net configuration update
        manualInstallationIsStopping = True
        btnManualNetConfigUpdateProcessScan.Text = "[STOPPING]"
        btnManualNetConfigUpdateProcessScan.Enabled = False
        btnManualNetConfigUpdateProcessUpdateSelected.Enabled = False
        ShowToast("Stopping network configuration update process")

        Dim __scanning_task As New BackgroundWorker

        AddHandler __scanning_task.DoWork,
                                  Sub(sender1, e1)
                                      PERFORM_NETWORK_CONFIGURATION_UPDATE_PROCESS()
                                  End Sub

        AddHandler __scanning_task.RunWorkerCompleted,
              Sub(sender2, e2)
                  ' finished
              End Sub
        __scanning_task.RunWorkerAsync() ' Call the main Work
    End Sub

    Private Sub RestartManualScanClick(sender As Object, e As EventArgs)
        ' Same guard as the timer tick: a scan must be marked as running and not already stopping.
        If btnManualNetConfigUpdateProcessScan.Tag IsNot Nothing AndAlso Not manualInstallationIsStopping Then
            StartManualInstallationScan()
        End If
    End Sub

    ''' <summary>
    ''' Checks every input before changing any state. It finds a connected installation tool
    ''' matching the chosen serial and validates the source and target channel and SID. It then
    ''' locks the inputs, clears both grids, starts the update process on the source network and
    ''' starts polling. Any failed check exits with no change.
    ''' </summary>
    Private Sub BeginNetConfigUpdate(sender As Object, e As EventArgs) Handles btnManualNetConfigUpdateProcessScan.Click
        ' start scan for those uids to find the list of nodes available for networking configuration
        Dim _from_channel, _from_SID As UInt32
        Dim _from_channel_string, _from_SID_string, _to_channel_string, _to_SID_string As String

        If cboxManualNetConfigUpdateSelectDevice.SelectedIndex < 0 Then
            MsgBox("No device chosen from list!")
            Exit Sub
        End If
        EventTextMapper.MasterPanel1.CurrentInstallationTool = Nothing
        ' The tool is cleared first, so a failed lookup leaves it as Nothing and not as a tool
        ' from an earlier selection. A tool must match the combo serial and also be Connected.
        EventTextMapper.MasterPanel1.CurrentInstallationTool = EventTextMapper.MasterPanel1.InstallationTool_Devices.Find(Function(ct) (ct.FTDI_Serial = cboxManualNetConfigUpdateSelectDevice.SelectedItem) And (ct.Connected))
        If EventTextMapper.MasterPanel1.CurrentInstallationTool Is Nothing Then
            MsgBox("Requested device is no longer connected to this computer")
            PopulateManualNetConfigDevices()
            Exit Sub
        End If

        If cboxManualNetConfigUpdateCH_from.SelectedIndex <= -1 OrElse txtoskManualNetConfigUpdateSID_from.Text = vbNullString Then
            Exit Sub
        End If
        If cboxManualNetConfigUpdateCH_to.SelectedIndex <= -1 OrElse txtoskManualNetConfigUpdateSID_to.Text = vbNullString Then
            Exit Sub
        End If

        If EventTextMapper.MasterPanel1.InstallationTool_Devices.Count = 0 Then
            Exit Sub
        End If

        _from_channel_string = cboxManualNetConfigUpdateCH_from.SelectedItem
        _from_SID_string = txtoskManualNetConfigUpdateSID_from.Text

        ' getting net info from the strings chosen by the user for both the from and to networks:
        If Not EventTextMapper.TryParseRfChannelAndSidWithLabel(_from_channel_string, _from_SID_string, "", _from_channel, _from_SID, 0) Then
            Exit Sub
        End If

        _to_channel_string = cboxManualNetConfigUpdateCH_to.SelectedItem
        _to_SID_string = txtoskManualNetConfigUpdateSID_to.Text

        ' The target pair is only checked for validity here; its parsed values are not kept.
        ' MoveSelectedNodeToTarget parses them again for each node.
        If Not EventTextMapper.TryParseRfChannelAndSidWithLabel(_to_channel_string, _to_SID_string, "", 0, 0, 0) Then
            Exit Sub
        End If

        ' A non-null Tag is the marker the timer tick, the restart handler and the move handler
        ' check for a running scan.
        btnManualNetConfigUpdateProcessScan.Tag = toskInstallationToolScanStarted
        btnManualNetConfigUpdateProcessScan.Text = EventTextMapper.scanning
        btnManualNetConfigUpdateProcessScan.Enabled = False
        cboxManualNetConfigUpdateCH_from.Enabled = False
        txtoskManualNetConfigUpdateSID_from.Enabled = False
        cboxManualNetConfigUpdateCH_to.Enabled = False
        txtoskManualNetConfigUpdateSID_to.Enabled = False
        btnManualNetConfigUpdateProcessUpdateSelected.Enabled = True
        dgvListManualNetConfigUpdate_from.Rows.Clear()
        dgvListManualNetConfigUpdate_to.Rows.Clear()

        EventTextMapper.MasterPanel1.CurrentInstallationTool.Installation_Tool_Node_NetConfigUpdate_Process_Start(_from_channel, _from_SID, 0)

        tmr_Insttool_UpdateAvailable.Start()

    End Sub

    ''' <summary>
    ''' Sends the new network settings to the first selected source node and moves its row to the
    ''' target grid. This needs a running scan and a still-connected installation tool.
    ''' </summary>
    Private Sub MoveSelectedNodeToTarget(sender As Object, e As EventArgs) Handles btnManualNetConfigUpdateProcessUpdateSelected.Click
        Dim _row1 As DataGridViewRow

        If btnManualNetConfigUpdateProcessScan.Tag Is Nothing Then
            Exit Sub
        End If
        If dgvListManualNetConfigUpdate_from.SelectedRows.Count >= 1 Then
            'deploy net update only for the selected node
            If cboxManualNetConfigUpdateSelectDevice.SelectedIndex < 0 Then
                MsgBox("No device chosen from list!")
                Exit Sub
            End If
            EventTextMapper.MasterPanel1.CurrentInstallationTool = Nothing
            EventTextMapper.MasterPanel1.CurrentInstallationTool = EventTextMapper.MasterPanel1.InstallationTool_Devices.Find(Function(ct) (ct.FTDI_Serial = cboxManualNetConfigUpdateSelectDevice.SelectedItem) And (ct.Connected))
            If EventTextMapper.MasterPanel1.CurrentInstallationTool Is Nothing Then
                MsgBox("Requested device is no longer connected to this computer")
                PopulateManualNetConfigDevices()
                Exit Sub
            End If

            ' Holding the semaphore keeps RefreshKnownWirelessNodes out of both grids while the
            ' row moves, so the node is never briefly in neither grid and added again.
            sem_InstallationTool_refresh.WaitOne()
            'send command to node
            EventTextMapper.MasterPanel1.CurrentInstallationTool.Set_Node_Network_Configuration(Convert.ToUInt32(dgvListManualNetConfigUpdate_from.SelectedRows(0).Cells(Col_ManualNetConfigFromUid.Index()).Value.ToString(), 16), Convert.ToUInt32(CStr(cboxManualNetConfigUpdateCH_to.SelectedItem), 10), Convert.ToUInt32(txtoskManualNetConfigUpdateSID_to.Text, 16), 0)

            'update dgvlist
            _row1 = New DataGridViewRow
            _row1.CreateCells(dgvListManualNetConfigUpdate_to)
            _row1.Height = dgvListManualNetConfigUpdate_to.RowTemplate.Height
            ' The target row copies the cell values from the source row, so its UID text stays in
            ' the same hex format that RefreshKnownWirelessNodes compares against.
            _row1.Cells(Col_ManualNetConfigToUid.Index()).Value = dgvListManualNetConfigUpdate_from.SelectedRows(0).Cells(Col_ManualNetConfigFromUid.Index()).Value
            _row1.Cells(Col_ManualNetConfigToNodeType.Index()).Value = dgvListManualNetConfigUpdate_from.SelectedRows(0).Cells(Col_ManualNetConfigFromNodeType.Index()).Value
            dgvListManualNetConfigUpdate_to.Rows.Add(_row1)
            dgvListManualNetConfigUpdate_from.Rows.Remove(dgvListManualNetConfigUpdate_from.SelectedRows(0))
            sem_InstallationTool_refresh.Release()
            Exit Sub
        End If
    End Sub
#End Region

#Region "RSSItester"
    Private Sub ApplyRssiTesterConfig(sender As Object, e As EventArgs) Handles btnRSSITesterConfigUpdate.Click
        Dim _channel, _SID As UInt32

        ' A non-null Tag means a configuration is still running, so repeat clicks are ignored
        ' until CheckRssiConfigComplete clears it.
        If btnRSSITesterConfigUpdate.Tag IsNot Nothing Then
            Exit Sub
        End If
        If cboxRssiTesterSelectDevice.SelectedIndex < 0 Then
            MsgBox("")
            Exit Sub
        End If
        EventTextMapper.MasterPanel1.CurrentRSSItester = Nothing
        ' The tester is cleared first and then looked up by the chosen serial, among connected
        ' testers only.
        EventTextMapper.MasterPanel1.CurrentRSSItester = EventTextMapper.MasterPanel1.RssiTester_Devices.Find(Function(ct) (ct.FTDI_Serial = cboxRssiTesterSelectDevice.SelectedItem) And (ct.Connected))
        If EventTextMapper.MasterPanel1.CurrentRSSItester Is Nothing Then
            MsgBox("")
            PopulateRssiTesterDevices()
            Exit Sub
        End If

        ' The configuration is sent only when both the channel and the SID parse. On failure the
        ' button keeps its state and nothing is sent.
        If EventTextMapper.TryParseRfChannelAndSid(CStr(cboxRssiTesterConfigRFChannel.SelectedItem), txtoskRssiTesterConfigSID.Text, _channel, _SID) Then
            btnRSSITesterConfigUpdate.Tag = toskInstallationToolScanStarted
            btnRSSITesterConfigUpdate.Text = ""
            btnRSSITesterConfigUpdate.Enabled = False
            EventTextMapper.MasterPanel1.CurrentRSSItester.RSSI_Tester_Update_Configuration(_channel, _SID)
            tmr_RSSITester_Update.Start()
        End If
    End Sub

    ''' <summary>
    ''' Polls the tester on each tick. Once it reports its configuration complete, the button is
    ''' unlocked and polling stops.
    ''' </summary>
    Private Sub CheckRssiConfigComplete(sender As Object, e As EventArgs) Handles tmr_RSSITester_Update.Tick
        If EventTextMapper.MasterPanel1.CurrentRSSItester.RSSI_Tester_Configuration_complete_status Then
            btnRSSITesterConfigUpdate.Tag = Nothing
            btnRSSITesterConfigUpdate.Text = ""
            btnRSSITesterConfigUpdate.Enabled = True
            tmr_RSSITester_Update.Stop()
        End If
    End Sub

    Private Sub ShowRssiTesterTab()
        tbcMainTabs.SelectedTab = tabRSSITester
    End Sub

    Private Sub ShowSpectrumAnalysisTab()
        tbcMainTabs.SelectedTab = tabSpectrumAnalysis
    End Sub
#End Region

#Region "Main Options"
    Private Sub ShowManualNetConfigTab(sender As Object, e As EventArgs) Handles ovlOtherOptsManualInstallTool.Click
        ResetManualNetConfigLists()
    End Sub
    Private Sub ShowRssiTesterTabClick(sender As Object, e As EventArgs) Handles ovlOtherOptsRssiTest.Click
        ShowRssiTesterTab()
    End Sub
#End Region

#Region "Email_settings"
    Private Sub ScheduledReportMailsChanged(sender As Object, e As EventArgs) Handles chkSettingsEmailsSendScheduledReportMails.CheckedChanged
        ' Clearing the sent flag lets the next schedule check send a report, even if one was
        ' already sent in the current period.
        EventTextMapper.MasterPanel1.Settings.Scheduled_Mail_General_Reports_On = chkSettingsEmailsSendScheduledReportMails.Checked
        ' The mail settings tabs stay usable while either kind of mail is turned on.
        tbcEmailSettings.Enabled = chkSettingsEmailsSendNotificationMails.Checked Or chkSettingsEmailsSendScheduledReportMails.Checked
        EventTextMapper.MasterPanel1.Settings.Scheduled_Mail_General_Reports_Was_Sent = False
    End Sub
    Private Sub ScheduleIntervalChanged(sender As Object, e As EventArgs) Handles cboxSettingsEmailsSendScheduledReportMailsInterval.SelectedIndexChanged
        ' The Set button is enabled only when the chosen interval differs from the stored one.
        If cboxSettingsEmailsSendScheduledReportMailsInterval.SelectedIndex = EventTextMapper.MasterPanel1.Settings.Scheduled_Mail_General_Reports_Interval_Choice Then
            btnSettingsEmailsSendScheduledReportMailsIntervalSet.Enabled = False
        Else
            btnSettingsEmailsSendScheduledReportMailsIntervalSet.Enabled = True
        End If
    End Sub
    Private Sub ApplyScheduleInterval(sender As Object, e As EventArgs) Handles btnSettingsEmailsSendScheduledReportMailsIntervalSet.Click
        ' Stores the combo index as the interval choice and resets the sent flag, so the new
        ' interval takes effect from the next check.
        EventTextMapper.MasterPanel1.Settings.Scheduled_Mail_General_Reports_Interval_Choice = cboxSettingsEmailsSendScheduledReportMailsInterval.SelectedIndex
        btnSettingsEmailsSendScheduledReportMailsIntervalSet.Enabled = False
        EventTextMapper.MasterPanel1.Settings.Scheduled_Mail_General_Reports_Was_Sent = False
    End Sub

#End Region

End Class
End Namespace
