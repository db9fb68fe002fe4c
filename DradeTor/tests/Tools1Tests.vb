Imports System.Drawing
Imports System.Drawing.Printing
Imports System.IO
Imports System.Reflection
Imports System.Threading
Imports System.Windows.Forms
Imports App
Imports DradeTor
Imports FTD2XX_NET

''' <summary>
''' The USB tools: multi-function devices, the manual network configuration with the installation
''' tool, the RSSI tester and the spectrum analyser, over the FTD2XX_NET stand-in devices.
''' </summary>
Public Class Tools1Tests
    Private Shared ReadOnly Property Main As FrmMain
        Get
            Return MainWindow.Form
        End Get
    End Property

    Private Shared Function CallPrivate(name As String, ParamArray args As Object()) As Object
        Return GetType(FrmMain).GetMethod(name, BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(Main, args)
    End Function

    ''' <summary>
    ''' Plugs stand-in USB devices in (each answers as a gateway with a luminaire 0000A001 and an
    ''' extender 0000A002) and hands each to the program's device registry as its USB scan does.
    ''' </summary>
    Private Shared Sub Plug(ParamArray serials As String())
        Dim nodes = Path.Combine(Path.GetTempPath(), "tools1-nodes.txt")
        File.WriteAllText(nodes, "0000A001 luminaire" & vbLf & "0000A002 extender" & vbLf)
        Environment.SetEnvironmentVariable("DRADETOR_GATEWAY_NODES", nodes)
        Environment.SetEnvironmentVariable("DRADETOR_FTDI_DEVICES", String.Join(",", serials))
        For Each serial In serials
            Dim ftdi As New FTDI()
            ftdi.OpenByIndex(CUInt(StandInDevice.All.IndexOf(StandInDevice.Find(serial))))
            Dim port As String = Nothing
            ftdi.GetCOMPort(port)
            MainWindow.Run(Sub() MasterPanel1.FTDI_Device_Connected(serial, ftdi, port))
        Next
    End Sub

    ''' <summary>Takes the function off each device and unplugs it; back to the home tab as a simple user.</summary>
    Private Shared Sub Unplug(ParamArray serials As String())
        MainWindow.Run(Sub()
                           For Each serial In serials
                               Dim description = Main.dgvDevFunctSel_Assigned.Rows.Cast(Of DataGridViewRow)().
                                   Where(Function(r) CStr(r.Cells(Main.Col_DevFunctSel_ftdiserial2.Index).Value) = serial).
                                   Select(Function(r) CStr(r.Cells(Main.Col_DevFunctSel_function2.Index).Value)).FirstOrDefault()
                               If description IsNot Nothing Then
                                   CallPrivate("RemoveFunctionFromDevice", serial, description)
                               Else
                                   MasterPanel1.Remove_function_from_ftdi_device(serial)
                               End If
                               Dim device = MasterPanel1.Connected_MultiFunction_Devices.Find(Function(d) d.FTDI_Serial = serial)
                               If device IsNot Nothing Then MasterPanel1.FTDI_Device_Disconnected(device.FTDI_port_used)?.Close()
                           Next
                           Main.tbcMainTabs.SelectedTab = Main.tabHome
                           MasterPanel1.UserLevel = MasterPanel.UserLevels.SimpleUser
                       End Sub)
        Environment.SetEnvironmentVariable("DRADETOR_FTDI_DEVICES", Nothing)
    End Sub

    Private Shared Sub ShowToolTab(tab As Func(Of TabPage))
        MainWindow.Run(Sub()
                           MasterPanel1.UserLevel = MasterPanel.UserLevels.Admin
                           Main.tbcMainTabs.SelectedTab = tab()
                       End Sub)
    End Sub

    Private Shared Function WaitFor(condition As Func(Of Boolean), seconds As Double) As Boolean
        Dim deadline = Date.Now.AddSeconds(seconds)
        Do Until MainWindow.Run(condition)
            If Date.Now > deadline Then Return False
            Thread.Sleep(100)
        Loop
        Return True
    End Function

    ''' <summary>True when the bytes written to the device hold this run of bytes.</summary>
    Private Shared Function WroteBytes(serial As String, ParamArray run As Byte()) As Boolean
        Dim written = StandInDevice.Find(serial).Written
        For i = 0 To written.Length - run.Length
            If Enumerable.Range(0, run.Length).All(Function(k) written(i + k) = run(k)) Then Return True
        Next
        Return False
    End Function

    Private Shared Function GridTexts(grid As DataGridView, column As Integer) As String()
        Return grid.Rows.Cast(Of DataGridViewRow)().Select(Function(r) CStr(r.Cells(column).Value)).ToArray()
    End Function

    Private Shared Sub SelectRow(grid As DataGridView, column As Integer, text As String)
        grid.ClearSelection()
        grid.Rows.Cast(Of DataGridViewRow)().First(Function(r) CStr(r.Cells(column).Value) = text).Selected = True
    End Sub

    Private Shared Function Describe(f As GenDef.MF_Device_Function) As String
        Return New MultiFunctionalDevice().Get_Device_Function_Description_bytype(f)
    End Function

    <Fact>
    Public Sub MultiFunctionDevices_AssignAnInstallationToolAndAGateway_ThenRemoveBoth()
        Plug("TM000001", "TM000002")
        Try
            MainWindow.Run(Sub()
                               CallPrivate("LoadDeviceFunctionLists")
                               Dim available = GridTexts(Main.dgvDevFunctSel_Available, Main.Col_DevFunctSel_ftdiserial.Index)
                               Assert.Contains("TM000001", available)
                               Assert.Contains("TM000002", available)

                               SelectRow(Main.dgvDevFunctSel_Available, Main.Col_DevFunctSel_ftdiserial.Index, "TM000001")
                               Main.cboxDevFuncSelectFunctions.SelectedItem = Describe(GenDef.MF_Device_Function._INSTALLATION_TOOL)
                               CallPrivate("AssignFunctionClick", Nothing, EventArgs.Empty)
                               SelectRow(Main.dgvDevFunctSel_Available, Main.Col_DevFunctSel_ftdiserial.Index, "TM000002")
                               Main.cboxDevFuncSelectFunctions.SelectedItem = Describe(GenDef.MF_Device_Function._GATEWAY)
                               CallPrivate("AssignFunctionClick", Nothing, EventArgs.Empty)

                               Assert.DoesNotContain("TM000001", GridTexts(Main.dgvDevFunctSel_Available, Main.Col_DevFunctSel_ftdiserial.Index))
                               Dim assigned = Main.dgvDevFunctSel_Assigned.Rows.Cast(Of DataGridViewRow)().ToDictionary(
                                   Function(r) CStr(r.Cells(Main.Col_DevFunctSel_ftdiserial2.Index).Value), Function(r) CStr(r.Cells(Main.Col_DevFunctSel_function2.Index).Value))
                               Assert.Equal(Describe(GenDef.MF_Device_Function._INSTALLATION_TOOL), assigned("TM000001"))
                               Assert.Equal(Describe(GenDef.MF_Device_Function._GATEWAY), assigned("TM000002"))
                               Assert.True(MasterPanel1.InstallationTool_Devices.Exists(Function(t) t.FTDI_Serial = "TM000001" AndAlso t.Connected))
                               Dim gw = MasterPanel1.Gateways.Find(Function(g) g.FTDI_Serial = "TM000002")
                               Assert.NotNull(gw)
                               Assert.Equal(GenDef.GatewayConnType.FTDI, gw.ConnType)
                               Assert.NotNull(gw.FTDI_conn_wrapper_used)
                           End Sub)
            Unplug("TM000001", "TM000002")
            MainWindow.Run(Sub()
                               Assert.False(MasterPanel1.InstallationTool_Devices.Exists(Function(t) t.FTDI_Serial = "TM000001"))
                               Assert.False(MasterPanel1.Gateways.Exists(Function(g) g.FTDI_Serial = "TM000002"))
                           End Sub)
        Finally
            Unplug("TM000001", "TM000002")
        End Try
    End Sub

    ''' <summary>
    ''' A USB gateway refused for its name (already used) leaves its device free, so the add under
    ''' another name takes the device and its port; an edit to an IP model refused for its IP leaves
    ''' the gateway on its port.
    ''' </summary>
    <Fact>
    Public Sub UsbGateway_RefusedAddOrEdit_LeavesItsDeviceAndPort()
        Plug("TM000003")
        Dim addUsbGateway = Function(name As String) MainWindow.RunAnswering(
            Sub()
                MasterPanel1.UserLevel = MasterPanel.UserLevels.Admin
                ClickOn(Main.ovlGatewaysAddNew)
                Main.cboxInsertGatewaySelectGateway.SelectedItem = GenDef.USB_Gateway_Model_Name
                Main.txtoskInsertGatewayName.Text = name
                Main.txtoskInsertGatewayFTSerialNumber.Text = "TM000003"
                Main.btnInsertGatewayAddFinish.PerformClick()
            End Sub)
        Try
            MainWindow.Run(Sub() AddGateway("Taken", True))
            Assert.Equal({EventTextMapper.titleError}, addUsbGateway("Taken"))
            Assert.True(MainWindow.Run(Function() MasterPanel1.Connected_MultiFunction_Devices.Exists(Function(d) d.FTDI_Serial = "TM000003")))
            Assert.Empty(addUsbGateway("Cellar"))
            Dim gw = MainWindow.Run(Function() MasterPanel1.Gateways.Find(Function(g) g.FTDI_Serial = "TM000003"))
            Assert.Equal("Cellar", gw.Name)
            Assert.NotNull(gw.FTDI_conn_wrapper_used)
            Assert.Single(MainWindow.RunAnswering(Sub()
                                                      Main.DGVgateways.ClearSelection()
                                                      Main.DGVgateways.Rows.Cast(Of DataGridViewRow)().First(Function(r) r.Tag Is gw).Selected = True
                                                      ClickOn(Main.ovlGatewaysEditSelected)
                                                      Main.cboxInsertGatewaySelectGateway.SelectedItem = "IPGW"
                                                      Main.txtoskInsertGatewayIP.Text = ""
                                                      Main.btnInsertGatewayAddFinish.PerformClick()
                                                  End Sub))
            Assert.True(MainWindow.Run(Function() gw.Connected AndAlso gw.FTDI_conn_wrapper_used IsNot Nothing))
        Finally
            Unplug("TM000003")
            MainWindow.Run(Sub() RemoveAllGateways())
        End Try
    End Sub

    <Fact>
    Public Sub MultiFunctionDevices_FunctionDescriptions_ReadBackAndAnUnknownOneIsUnassigned()
        Dim device As New MultiFunctionalDevice()
        For Each f In {GenDef.MF_Device_Function._GATEWAY, GenDef.MF_Device_Function._INSTALLATION_TOOL,
                       GenDef.MF_Device_Function._RSSI_TESTER, GenDef.MF_Device_Function._SPECTRUM_ANALYSER}
            Assert.Equal(f, device.Get_Device_Function_Type_bydescription(device.Get_Device_Function_Description_bytype(f).ToUpperInvariant()))
        Next
        Assert.Equal(GenDef.MF_Device_Function._UNASSIGNED, device.Get_Device_Function_Type_bydescription("no such function"))
        Assert.Equal(4, device.Get_Known_Device_Functions_Descriptions().Count)
    End Sub

    <Fact>
    Public Sub MultiFunctionDevices_AGatewaySerialOfWrongLength_IsRefusedWhileTheListKeepsRefreshing()
        Plug("TM03")
        Try
            Dim captions As New List(Of String)
            MainWindow.Run(Sub()
                               CallPrivate("LoadDeviceFunctionLists")
                               SelectRow(Main.dgvDevFunctSel_Available, Main.Col_DevFunctSel_ftdiserial.Index, "TM03")
                               Main.cboxDevFuncSelectFunctions.SelectedItem = Describe(GenDef.MF_Device_Function._GATEWAY)
                           End Sub)
            Dim pending = Main.BeginInvoke(New Action(Sub() CallPrivate("AssignFunctionClick", Nothing, EventArgs.Empty)))
            ' The message box stays open over a tick of the available-devices refresh.
            Dim box As Form = Nothing
            Dim deadline = Date.Now.AddSeconds(5)
            Do While box Is Nothing AndAlso Date.Now < deadline
                Thread.Sleep(100)
                box = MainWindow.OpenForms().FirstOrDefault(Function(f) f IsNot Main AndAlso CBool(f.Invoke(Function() f.Visible AndAlso f.Modal)))
            Loop
            Assert.NotNull(box)
            Thread.Sleep(1500)
            Dim answer = box.BeginInvoke(New Action(Sub() box.DialogResult = DialogResult.OK))
            Assert.True(answer.AsyncWaitHandle.WaitOne(5000), "the window stopped answering")
            Assert.True(pending.AsyncWaitHandle.WaitOne(5000))
            MainWindow.Run(Sub() Assert.False(MasterPanel1.Gateways.Exists(Function(g) g.FTDI_Serial = "TM03")))
        Finally
            Unplug("TM03")
        End Try
    End Sub

    <Fact>
    Public Sub ManualNetworkConfiguration_ListsTheNodesAndMovesTheChosenNodeToItsNewNetwork()
        Plug("TI000001")
        Try
            MainWindow.Run(Sub() MasterPanel1.Assign_function_to_ftdi_device("TI000001", GenDef.MF_Device_Function._INSTALLATION_TOOL))
            ShowToolTab(Function() Main.tabWlessNetConfig)
            Dim shown = MainWindow.RunAnswering(Sub()
                               Main.cboxManualNetConfigUpdateSelectDevice.SelectedItem = "TI000001"
                               Main.txtoskManualNetConfigUpdateSID_from.Text = "00000001"
                               ' No target SID: the scan does not start.
                               Main.txtoskManualNetConfigUpdateSID_to.Text = ""
                               Main.btnManualNetConfigUpdateProcessScan.PerformClick()
                               Assert.Null(Main.btnManualNetConfigUpdateProcessScan.Tag)
                               Main.txtoskManualNetConfigUpdateSID_to.Text = "000000AB"
                               Main.btnManualNetConfigUpdateProcessScan.PerformClick()
                               Assert.NotNull(Main.btnManualNetConfigUpdateProcessScan.Tag)
                           End Sub)
            Assert.Empty(shown)
            ' The tool asks the network for status after its three gateway-module steps (6 s).
            Assert.True(WaitFor(Function() Main.dgvListManualNetConfigUpdate_from.Rows.Count = 2, 15))
            Dim tool = MainWindow.Run(Function() MasterPanel1.CurrentInstallationTool)
            shown = MainWindow.RunAnswering(Sub()
                               Assert.Equal({"0000A001", "0000A002"}, GridTexts(Main.dgvListManualNetConfigUpdate_from, Main.Col_ManualNetConfigFromUid.Index).OrderBy(Function(s) s).ToArray())
                               ' A request without a channel and SID is not queued.
                               tool.Set_Node_Network_Configuration(&HA002UI, 0, 0)
                               Assert.True(tool.ZeroManualNodeUpdatesArePending())
                               SelectRow(Main.dgvListManualNetConfigUpdate_from, Main.Col_ManualNetConfigFromUid.Index, "0000A001")
                               Main.btnManualNetConfigUpdateProcessUpdateSelected.PerformClick()
                               Assert.Equal({"0000A001"}, GridTexts(Main.dgvListManualNetConfigUpdate_to, Main.Col_ManualNetConfigToUid.Index))
                               Assert.Equal({"0000A002"}, GridTexts(Main.dgvListManualNetConfigUpdate_from, Main.Col_ManualNetConfigFromUid.Index))
                               Assert.False(tool.ZeroManualNodeUpdatesArePending())
                           End Sub)
            Assert.Empty(shown)
            ' The node takes the new network (NEW_ID), reports it, and is told to move there twice (UPDATE_NOW, 4 s apart).
            Assert.True(WaitFor(Function() tool.ZeroManualNodeUpdatesArePending(), 20))
            Assert.Equal({&HA001UI}, MainWindow.Run(Function() tool.Get_successfully_configured_wireless_nodes().Select(Function(n) n.UID).ToArray()))
            ' The tool is unplugged during the scan: the next move is refused, the scan's refresh goes
            ' on without the tool, and leaving the tab ends the scan.
            MainWindow.Run(Sub() MasterPanel1.FTDI_Device_Disconnected(tool.FTDI_port_used)?.Close())
            Environment.SetEnvironmentVariable("DRADETOR_FTDI_DEVICES", Nothing)
            Assert.Single(MainWindow.RunAnswering(Sub()
                                                      SelectRow(Main.dgvListManualNetConfigUpdate_from, Main.Col_ManualNetConfigFromUid.Index, "0000A002")
                                                      Main.btnManualNetConfigUpdateProcessUpdateSelected.PerformClick()
                                                  End Sub))
            Thread.Sleep(2500)
            Dim leave = Main.BeginInvoke(New Action(Sub() Main.tbcMainTabs.SelectedTab = Main.tabHome))
            Assert.True(leave.AsyncWaitHandle.WaitOne(5000), "the window stopped answering")
            Assert.True(WaitFor(Function() Main.btnManualNetConfigUpdateProcessScan.Tag Is Nothing, 10))
        Finally
            MainWindow.Run(Sub()
                               MasterPanel1.CurrentInstallationTool?.Installation_Tool_Node_NetConfigUpdate_Process_End()
                               CallPrivate("ResetManualNetConfigScan")
                           End Sub)
            Unplug("TI000001")
        End Try
    End Sub

    <Fact>
    Public Sub RssiTester_TakesTheChosenChannelAndSid_AndRefusesAShortSid()
        Plug("TR000001")
        Try
            MainWindow.Run(Sub() MasterPanel1.Assign_function_to_ftdi_device("TR000001", GenDef.MF_Device_Function._RSSI_TESTER))
            ShowToolTab(Function() Main.tabRSSITester)
            Dim shown = MainWindow.RunAnswering(Sub()
                                                    Main.cboxRssiTesterSelectDevice.SelectedItem = "TR000001"
                                                    Main.cboxRssiTesterConfigRFChannel.SelectedItem = 8
                                                    Main.txtoskRssiTesterConfigSID.Text = "ABCD"
                                                    CallPrivate("ApplyRssiTesterConfig", Nothing, EventArgs.Empty)
                                                End Sub)
            Assert.Single(shown)
            MainWindow.Run(Sub()
                               Assert.Null(Main.btnRSSITesterConfigUpdate.Tag)
                               Main.txtoskRssiTesterConfigSID.Text = "0000ABCD"
                               CallPrivate("ApplyRssiTesterConfig", Nothing, EventArgs.Empty)
                               Assert.False(Main.btnRSSITesterConfigUpdate.Enabled)
                           End Sub)
            ' The module command: channel 8, device type 2, SID low byte first.
            Assert.True(WaitFor(Function() WroteBytes("TR000001", 40, 0, 0, 0, 0, 6, 3, 3, 0, 8, 3, 0, &HE, 2, &H31, &HCD, &H32, &HAB, &H33, 0, &H34, 0), 4), "module command")
            Assert.True(WaitFor(Function() Main.btnRSSITesterConfigUpdate.Enabled AndAlso Main.btnRSSITesterConfigUpdate.Tag Is Nothing, 12), "update end")
        Finally
            Unplug("TR000001")
        End Try
    End Sub

    <Fact>
    Public Sub SpectrumAnalysis_StartsOnTheDevice_ShowsEachChannelsLevelOnItsMeter_AndPrints()
        Environment.SetEnvironmentVariable(StandInDevice.LevelsVariable, "8:-85,13:-70")
        Plug("TS000001")
        Try
            MainWindow.Run(Sub()
                               MasterPanel1.Assign_function_to_ftdi_device("TS000001", GenDef.MF_Device_Function._SPECTRUM_ANALYSER)
                               MasterPanel1.UserLevel = MasterPanel.UserLevels.Admin
                               ClickOn(Main.ovlOtherOptsSpectrumAnalysis)
                               Assert.Equal("TS000001", CStr(Main.cboxSpecAnSelectDevice.SelectedItem))
                               Main.btnSpecAnalysisStart.PerformClick()
                               Assert.False(Main.btnSpecAnalysisStart.Enabled)
                               Assert.True(Main.btnSpecAnalysisStop.Enabled)
                           End Sub)
            ' The device measures channel after channel; each meter shows its channel's level.
            Assert.True(WaitFor(Function() Main.SpectrumChannel13Display.AverageVolume = -70 AndAlso Main.SpectrumChannel8Display.AverageVolume = -85, 20))
            MainWindow.Run(Sub()
                               Main.btnSpecAnalysisStop.PerformClick()
                               Assert.True(Main.btnSpecAnalysisStart.Enabled)
                               Assert.False(Main.btnSpecAnalysisStop.Enabled)
                               Using page As New Bitmap(850, 1100), g = Graphics.FromImage(page)
                                   Dim e As New PrintPageEventArgs(g, New Rectangle(50, 50, 750, 1000), New Rectangle(0, 0, 850, 1100), New PageSettings())
                                   e.HasMorePages = True
                                   CallPrivate("PrintSpecAnPage", Nothing, e)
                                   Assert.False(e.HasMorePages)
                               End Using
                           End Sub)
        Finally
            Environment.SetEnvironmentVariable(StandInDevice.LevelsVariable, Nothing)
            Unplug("TS000001")
        End Try
    End Sub

    Private Shared Function CallWizard(wizard As frmInstallationWizard, name As String, ParamArray args As Object()) As Object
        Return GetType(frmInstallationWizard).GetMethod(name, BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(wizard, args)
    End Function

    <Fact>
    Public Sub InstallationWizard_ListsTheGatewaysNodesInHex_AndStep4TakesThemBackWithAValidSid()
        Dim gw = MainWindow.Run(Function() Gateway.CreateNewGateway("Wizard test", "TW000001", GenDef.GatewayConnType.FTDI, GatewayModels(0), True))
        MainWindow.Run(Sub()
                           For Each address In {&H1AUI, &HA001UI}
                               Dim lum = WLessLuminaire.CreateNewLuminaire(gw)
                               lum.Address = address
                               gw.WLessLuminairies.Add(lum)
                           Next
                       End Sub)
        Dim wizard = MainWindow.Run(Function() New frmInstallationWizard())
        Try
            MainWindow.Run(Sub()
                               Dim mode = GetType(frmInstallationWizard).GetProperty("curWizardMode", BindingFlags.NonPublic Or BindingFlags.Instance)
                               mode.SetValue(wizard, [Enum].Parse(mode.PropertyType, "ModifyingExisting"))
                               CallWizard(wizard, "LoadRfChannels")
                               CallWizard(wizard, "ShowGatewayStep", gw)
                               Assert.Equal({"0000001A", "0000A001"}, GridTexts(wizard.dgvInstallWizardFoundDevices, 0))
                               ' The status request went out and the countdown runs.
                               Assert.Equal("80", wizard.lblDevicesScanningCountdown.Text)
                               Assert.False(wizard.btnDevicesReScan.Enabled)
                               CallWizard(wizard, "OnStep3NextClick", Nothing, EventArgs.Empty)
                               Assert.Same(wizard.tabStep4, wizard.tbcInstallWizard.SelectedTab)
                           End Sub)
            For Each sid In {"00000000", "ABC"}
                Dim shown = MainWindow.RunAnswering(Sub()
                                                        wizard.txtoskInstallWizardSID.Text = sid
                                                        CallWizard(wizard, "OnStep4NextClick", Nothing, EventArgs.Empty)
                                                    End Sub)
                Assert.Single(shown)
                MainWindow.Run(Sub()
                                   Assert.Same(wizard.tabStep4, wizard.tbcInstallWizard.SelectedTab)
                                   Assert.False(gw.WLessLuminairies(0).Registered)
                               End Sub)
            Next
            ' Step 3 read the UIDs back as hex: the nodes to register are the gateway's own.
            Dim uids = CType(GetType(frmInstallationWizard).GetField("Devices_Uid", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(wizard), List(Of UInteger))
            Assert.Equal({&H1AUI, &HA001UI}, uids.ToArray())
        Finally
            MainWindow.Run(Sub() wizard.Dispose())
        End Try
    End Sub

    <Fact>
    Public Sub InstallationWizard_GatewaysGridPaintsItsOwnRowNumbers()
        Dim wizard = MainWindow.Run(Function() New frmInstallationWizard())
        Try
            MainWindow.Run(Sub()
                               Dim gateways = wizard.dgvInstallWizardGwaysList
                               gateways.RowHeadersWidth = 4
                               wizard.dgvInstallWizardFailedDevices.RowHeadersWidth = 4
                               gateways.Rows.Add()
                               Using page As New Bitmap(400, 100), g = Graphics.FromImage(page)
                                   Dim e As New DataGridViewRowPostPaintEventArgs(gateways, g, New Rectangle(0, 0, 400, 100), New Rectangle(0, 0, 400, 22), 0,
                                                                                  DataGridViewElementStates.Visible, "", gateways.DefaultCellStyle, True, True)
                                   CallWizard(wizard, "OnGwaysListRowPostPaint", gateways, e)
                               End Using
                               Assert.True(gateways.RowHeadersWidth >= 25)
                               Assert.Equal(4, wizard.dgvInstallWizardFailedDevices.RowHeadersWidth)
                           End Sub)
        Finally
            MainWindow.Run(Sub() wizard.Dispose())
        End Try
    End Sub
End Class
