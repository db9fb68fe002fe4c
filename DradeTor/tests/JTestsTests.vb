Imports System.Drawing
Imports System.IO
Imports System.Reflection
Imports System.Threading
Imports System.Windows.Forms
Imports App
Imports DradeTor

''' <summary>
''' Small helpers of the system-test, faults, home and floor-plan tests. Everything here runs on
''' the program's UI thread (inside MainWindow.Run).
''' </summary>
Friend Module JTestsHelp
    ''' <summary>Raises the control's Click as a user's click does (tiles, hidden buttons).</summary>
    Sub ClickOn(c As Control)
        GetType(Control).GetMethod("OnClick", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(c, {EventArgs.Empty})
    End Sub

    ''' <summary>Calls a private member of the main window.</summary>
    Function CallForm(name As String, ParamArray args As Object()) As Object
        Return GetType(FrmMain).GetMethod(name, BindingFlags.Instance Or BindingFlags.NonPublic Or BindingFlags.Public).Invoke(MainWindow.Form, args)
    End Function

    Function AddGateway(name As String, registered As Boolean) As Gateway
        Dim gw = Gateway.CreateNewGateway(name, "127.0.0.2", GenDef.GatewayConnType.IP, Nothing, registered)
        EventTextMapper.MasterPanel1.Gateways.Add(gw)
        Return gw
    End Function

    Function AddLuminaire(gw As Gateway, address As UInteger, registered As Boolean) As WLessLuminaire
        Dim lum = WLessLuminaire.CreateNewLuminaire(gw)
        lum.Address = address
        lum.Name = "Lum" & address.ToString("X")
        lum.Registered = registered
        gw.WLessLuminairies.Add(lum)
        Return lum
    End Function

    Function AddWirelessIO(gw As Gateway, address As UInteger) As WirelessIO
        Dim io = WirelessIO.CreateNewWirelessIO(gw)
        io.Address = address
        io.Name = "IO" & address.ToString("X")
        io.Registered = True
        gw.WirelessIOs.Add(io)
        Return io
    End Function

    ''' <summary>The admin level, which the insert, reorder and auto-detection tabs need; False goes back to the simple user.</summary>
    Sub SetAdmin(admin As Boolean)
        EventTextMapper.MasterPanel1.UserLevel = If(admin, MasterPanel.UserLevels.Admin, MasterPanel.UserLevels.SimpleUser)
    End Sub

    ''' <summary>Removes every gateway (with its devices) as the gateway delete does.</summary>
    Sub RemoveAllGateways()
        For Each gw In EventTextMapper.MasterPanel1.Gateways.ToList()
            CallForm("Perform_remove_gateway", gw)
        Next
    End Sub

    ''' <summary>The text of the transmit logs (the frames as sent, before encryption).</summary>
    Function TxLog() As String
        Dim dir = EventTextMapper.LogWriter1.AllLogsPath
        If Not Directory.Exists(dir) Then Return String.Empty
        Dim text As New System.Text.StringBuilder
        For Each f In Directory.GetFiles(dir).Where(Function(n) Path.GetFileName(n).Contains("TX")).OrderBy(Function(n) n)
            Using r As New StreamReader(New FileStream(f, FileMode.Open, FileAccess.Read, FileShare.ReadWrite))
                text.Append(r.ReadToEnd())
            End Using
        Next
        Return text.ToString()
    End Function

    ''' <summary>The start of a node frame as the TX log shows it: the address, then "GW:".</summary>
    Function FrameTo(address As String, cmd As GenDef.Command) As String
        Return EventTextMapper.ReverseCharPairs(address) & "061147573A0E01" & CInt(cmd).ToString("X2")
    End Function

    ''' <summary>Lets the UI thread run its timers until the condition holds (or the time is up).</summary>
    Function WaitFor(condition As Func(Of Boolean), Optional seconds As Double = 4) As Boolean
        Dim deadline = Date.Now.AddSeconds(seconds)
        Do
            If MainWindow.Run(condition) Then Return True
            Thread.Sleep(100)
        Loop While Date.Now < deadline
        Return False
    End Function
End Module

Public Class SystemTestsTests
    <Fact>
    Public Sub LampTestByHand_RunsItsCountdown_RefusesABatteryTestMeanwhile_AndCancelEndsIt()
        Dim form = MainWindow.Form
        MainWindow.Run(Sub()
                           Dim gw = AddGateway("SysTestGw", True)
                           AddLuminaire(gw, &H1001UI, True)
                           form.tabAllCommands.Tag = Nothing
                       End Sub)
        Try
            Dim asked = MainWindow.RunAnswering(Sub() ClickOn(form.ovlAllCommandsStartLampTest), DialogResult.Yes)
            Assert.Equal({EventTextMapper.titleConfirmNeeded}, asked)
            Assert.True(MainWindow.Run(Function() form.tbcMainTabs.SelectedTab Is form.tabSystemTest))
            Assert.Equal(GenDef.Command._START_LAMP_TEST.ToString, MainWindow.Run(Function() CStr(form.tabSystemTest.Tag)))
            ' The task counts the time down on the tab (17 minutes at most).
            Dim first = MainWindow.Run(Function() form.lblSystemTestCountdown.Text)
            Assert.True(WaitFor(Function() form.lblSystemTestCountdown.Text <> first AndAlso form.lblSystemTestCountdown.Text <> String.Empty))

            ' A battery test cannot start while the lamp test runs: the user is told.
            Assert.Single(MainWindow.RunAnswering(Sub() ClickOn(form.ovlAllCommandsStartBatTest)))
            Assert.Equal(GenDef.Command._START_LAMP_TEST.ToString, MainWindow.Run(Function() CStr(form.tabSystemTest.Tag)))

            MainWindow.Run(Sub() ClickOn(form.btnSystemTestLampTestCancel))
            Assert.True(WaitFor(Function() form.tabSystemTest.Tag Is Nothing AndAlso form.tbcMainTabs.SelectedTab Is form.tabHome))
            Assert.True(MainWindow.Run(Function() form.tmrPerformScheduledTests.Enabled))
        Finally
            MainWindow.Run(Sub() RemoveAllGateways())
        End Try
    End Sub

    <Fact>
    Public Sub SystemTests_WithoutGateways_AreRefusedWithAMessage()
        Dim form = MainWindow.Form
        MainWindow.Run(Sub()
                           RemoveAllGateways()
                           form.tabAllCommands.Tag = Nothing
                           CallForm("ShowHomeTab")
                       End Sub)
        Assert.Single(MainWindow.RunAnswering(Sub() ClickOn(form.ovlAllCommandsStartLampTest)))
        Assert.Single(MainWindow.RunAnswering(Sub() ClickOn(form.ovlAllCommandsStartBatTest)))
        Assert.Null(MainWindow.Run(Function() form.tabSystemTest.Tag))
        Assert.True(MainWindow.Run(Function() form.tbcMainTabs.SelectedTab Is form.tabHome))
    End Sub

    ''' <summary>
    ''' The program's schedule timer starts a test only in seconds 0 and 1 of the set minute, so each
    ''' half waits for the next minute to begin (up to a minute each).
    ''' </summary>
    <Fact>
    Public Sub ScheduledLampTest_IsPostponedWithoutARegisteredGateway_AndRunsWithOne()
        Dim form = MainWindow.Form
        Dim settings = MainWindow.Run(Function() EventTextMapper.MasterPanel1.Settings)
        Dim savedDay = settings.FunctionTest_Interval_Day, savedTime = settings.FunctionTest_Interval_Time
        Dim gw = MainWindow.Run(Function() AddGateway("ScheduleGw", False))
        Dim scheduleNextMinute = Sub()
                                     Dim minute = Date.Now.AddMinutes(1)
                                     MainWindow.Run(Sub()
                                                        settings.FunctionTest_Interval_Day = 0
                                                        settings.FunctionTest_Interval_Time = New Date(2000, 1, 1, minute.Hour, minute.Minute, 0)
                                                    End Sub)
                                 End Sub
        Try
            Dim events = MainWindow.Run(Function() form.DGVevents.Rows.Count)
            scheduleNextMinute()
            Assert.True(WaitFor(Function() form.DGVevents.Rows.Count > events AndAlso
                                    CType(form.DGVevents.Rows(form.DGVevents.Rows.Count - 1).Tag, ReceivedEvent).Description = GenDef.eventDescription.LAMP_TEST_POSTPONED_DUE_TO_BATTERY_TEST_RUNNING, 65))
            Assert.Null(MainWindow.Run(Function() form.tabSystemTest.Tag))

            MainWindow.Run(Sub()
                               gw.Registered = True
                               AddLuminaire(gw, &H1101UI, True)
                           End Sub)
            scheduleNextMinute()
            Assert.True(WaitFor(Function() CStr(form.tabSystemTest.Tag) = GenDef.Command._START_LAMP_TEST.ToString, 65))
            Assert.False(MainWindow.Run(Function() form.tmrPerformScheduledTests.Enabled))
            MainWindow.Run(Sub() ClickOn(form.btnSystemTestLampTestCancel))
            Assert.True(WaitFor(Function() form.tabSystemTest.Tag Is Nothing))
        Finally
            MainWindow.Run(Sub()
                               settings.FunctionTest_Interval_Day = savedDay
                               settings.FunctionTest_Interval_Time = savedTime
                               RemoveAllGateways()
                           End Sub)
        End Try
    End Sub

    ''' <summary>
    ''' A battery test started by hand lists each luminaire whose status arrives while it runs,
    ''' addresses with the top bit set (80001001) as well.
    ''' </summary>
    <Fact>
    Public Sub BatteryTestByHand_ListsEachLuminaireThatSendsItsStatus()
        Dim form = MainWindow.Form
        Dim listed = Function() form.lbSystemTestUIDsSentStatus.Items.Cast(Of String)().ToArray()
        Dim sendStatus = Sub(node As String) GatewaysTests.SendStatusFromGateway(New GatewaySim.Gateway(GatewaysTests.NodesFile(node & " luminaire")) With {.Uid = &H7F000002UI})
        MainWindow.Run(Sub()
                           Dim gw = AddGateway("BatteryGw", True)
                           AddLuminaire(gw, &H80001001UI, True).Model = EventTextMapper.LumModels(0)
                           AddLuminaire(gw, &H1002UI, True).Model = EventTextMapper.LumModels(0)
                           form.tabAllCommands.Tag = Nothing
                       End Sub)
        Try
            Assert.Empty(MainWindow.RunAnswering(Sub() ClickOn(form.ovlAllCommandsStartBatTest)))
            ' Statuses count from the moment the test's task runs.
            Assert.True(WaitFor(Function() CBool(CallForm("get_SystemBatteryTestTaskRunning"))))
            sendStatus("80001001")
            Assert.True(WaitFor(Function() listed().SequenceEqual({"80001001"})))
            sendStatus("00001002")
            Assert.True(WaitFor(Function() listed().SequenceEqual({"80001001", "00001002"})))
        Finally
            MainWindow.Run(Sub()
                               CType(GetType(FrmMain).GetProperty("SystemBatteryTestTaskCancellationToken", BindingFlags.Instance Or BindingFlags.NonPublic).GetValue(form), CancellationTokenSource).Cancel()
                               RemoveAllGateways()
                           End Sub)
            Assert.True(WaitFor(Function() form.tabSystemTest.Tag Is Nothing))
        End Try
    End Sub

    ''' <summary>
    ''' A scheduled battery test records its result on the last retry deadline before its end: the
    ''' deadlines fall every 30 s from the first, and the run ends on one of them (the schedule's
    ''' first deadline is at 60 s and its end at 420 s; here 0.5 s and 30.5 s).
    ''' </summary>
    <Fact>
    Public Sub ScheduledBatteryTest_RecordsItsResultBeforeItsEnd()
        Dim form = MainWindow.Form
        Dim poll As New System.Windows.Forms.Timer With {.Interval = 100}
        Dim lastEvent = Function() CType(form.DGVevents.Rows(form.DGVevents.Rows.Count - 1).Tag, ReceivedEvent).Description
        MainWindow.Run(Sub()
                           AddLuminaire(AddGateway("ScheduleBatGw", True), &H1301UI, True)
                           Dim ctx As New FrmMain.LampTestTimerContext(Nothing) With {
                               .ElapsedTimer = Stopwatch.StartNew(), .TestDurationMs = 30500, .CountdownStart = New Date(2000, 1, 1, 0, 7, 0), .FaultDeadlineMs = 500, .NextRequestMs = 15500,
                               .PollTimer = poll, .State = New FrmMain.ScheduledTestState(Nothing) With {.ActiveCommand = GenDef.Command._START_BATTERY_TEST, .Owner = form}}
                           AddHandler poll.Tick, AddressOf ctx.HandleTick
                           poll.Start()
                       End Sub)
        Try
            Assert.True(WaitFor(Function() lastEvent() = GenDef.eventDescription.BATTERY_TEST_RESULT_FAULT, 3))
        Finally
            MainWindow.Run(Sub()
                               poll.Stop()
                               RemoveAllGateways()
                           End Sub)
        End Try
    End Sub

    ''' <summary>
    ''' At a retry deadline of a battery test the start goes again: broadcast while fewer than 80 %
    ''' of the luminaires are in test, else to each luminaire not yet in test, at its own address.
    ''' </summary>
    <Fact>
    Public Sub BatteryTestRetry_IsBroadcastBelow80Percent_ElseSentToEachLuminaireNotInTest()
        Dim form = MainWindow.Form
        Dim settings = MainWindow.Run(Function() EventTextMapper.MasterPanel1.Settings)
        Dim savedLogging = settings.CommunicationLogging
        Dim lums As New List(Of WLessLuminaire)
        MainWindow.Run(Sub()
                           settings.CommunicationLogging = True
                           Dim gw = AddGateway("RetryGw", True)
                           For i As UInteger = 1 To 5
                               lums.Add(AddLuminaire(gw, &H1200UI + i, True))
                           Next
                       End Sub)
        Try
            Dim retry = Function()
                            Dim before = TxLog().Length
                            MainWindow.Run(Sub()
                                               Dim watch = Stopwatch.StartNew()
                                               Dim ctx As New FrmMain.LampTestTimerContext(Nothing) With {
                                                   .ElapsedTimer = watch, .TestDurationMs = 3600000, .CountdownStart = New Date(2000, 1, 1, 0, 7, 0), .FaultDeadlineMs = 0, .NextRequestMs = 3600000,
                                                   .PollTimer = New System.Windows.Forms.Timer(), .State = New FrmMain.ScheduledTestState(Nothing) With {
                                                       .ActiveCommand = GenDef.Command._START_BATTERY_TEST, .Owner = form}}
                                               ctx.RunTestStep()
                                           End Sub)
                            Return TxLog().Substring(before)
                        End Function

            ' 3 of 5 in test (60 %): one broadcast.
            MainWindow.Run(Sub()
                               For i = 0 To 2
                                   lums(i).Status.Battery_Test_Running = True
                               Next
                           End Sub)
            Dim sent = retry()
            Assert.Contains(FrameTo("FFFFFFFF", GenDef.Command._START_BATTERY_TEST), sent)
            Assert.DoesNotContain(FrameTo("00001205", GenDef.Command._START_BATTERY_TEST), sent)

            ' 4 of 5 in test (80 %): only the fifth luminaire, at its address.
            MainWindow.Run(Sub() lums(3).Status.Battery_Test_Running = True)
            sent = retry()
            Assert.Contains(FrameTo("00001205", GenDef.Command._START_BATTERY_TEST), sent)
            Assert.DoesNotContain(FrameTo("00001201", GenDef.Command._START_BATTERY_TEST), sent)
            Assert.DoesNotContain(FrameTo("FFFFFFFF", GenDef.Command._START_BATTERY_TEST), sent)
        Finally
            MainWindow.Run(Sub()
                               settings.CommunicationLogging = savedLogging
                               RemoveAllGateways()
                           End Sub)
        End Try
    End Sub

    ''' <summary>
    ''' A Wireless IO input forces the luminaires into emergency: the sign shows and the stop-test
    ''' broadcast goes out without leaving the shown tab; once the input clears the sign goes.
    ''' </summary>
    <Fact>
    Public Sub WirelessIOInEmergency_ShowsTheForcedEmergencySignAndStopsTests_UntilItClears()
        Dim form = MainWindow.Form
        Dim settings = MainWindow.Run(Function() EventTextMapper.MasterPanel1.Settings)
        Dim savedLogging = settings.CommunicationLogging
        Dim io As WirelessIO = Nothing
        MainWindow.Run(Sub()
                           settings.CommunicationLogging = True
                           Dim gw = AddGateway("ForcedGw", True)
                           AddLuminaire(gw, &H1301UI, True)
                           io = AddWirelessIO(gw, &H3301UI)
                           CallForm("ShowHomeTab")
                       End Sub)
        Try
            Dim before = TxLog().Length
            MainWindow.Run(Sub() io.Status.Input_1_Detected = True)
            Assert.True(WaitFor(Function() form.lblTitleBarInForcedEmergencySign.Visible))
            Assert.Contains(FrameTo("00000000", GenDef.Command._STOP_TEST), TxLog().Substring(before))
            Assert.True(MainWindow.Run(Function() form.tbcMainTabs.SelectedTab Is form.tabHome))

            MainWindow.Run(Sub() io.Status.Input_1_Detected = False)
            Assert.True(WaitFor(Function() Not form.lblTitleBarInForcedEmergencySign.Visible))
        Finally
            MainWindow.Run(Sub()
                               settings.CommunicationLogging = savedLogging
                               RemoveAllGateways()
                           End Sub)
        End Try
    End Sub
End Class

Public Class FaultsTests
    Private Shared Function FaultRow(form As FrmMain, name As String) As DataGridViewRow
        Return form.dgvAllFaults.Rows.Cast(Of DataGridViewRow)().FirstOrDefault(Function(r) TryCast(r.Tag, Fault)?.Name = name)
    End Function

    ''' <summary>
    ''' The faults view keeps refreshing while it is shown: a gateway heard but not registered
    ''' shows up there and is registered from it (with its luminaire). Once the view is left, it
    ''' stops refreshing.
    ''' </summary>
    <Fact>
    Public Sub FaultsView_ListsANewUnregisteredGateway_RegistersItAndItsLuminaire()
        Dim form = MainWindow.Form
        Dim gw As Gateway = Nothing, lum As WLessLuminaire = Nothing
        MainWindow.Run(Sub() ClickOn(form.ovlHomeAllFaults))
        Try
            Assert.True(MainWindow.Run(Function() form.tbcMainTabs.SelectedTab Is form.tabAllFaults))
            MainWindow.Run(Sub()
                               gw = AddGateway("HeardGw", False)
                               lum = AddLuminaire(gw, &H2101UI, False)
                           End Sub)
            Assert.True(WaitFor(Function() FaultRow(form, "HeardGw") IsNot Nothing AndAlso FaultRow(form, lum.Name) IsNot Nothing))

            ' A luminaire can't be registered before its gateway.
            MainWindow.Run(Sub() FaultRow(form, lum.Name).Selected = True)
            Assert.Equal({EventTextMapper.titleError}, MainWindow.RunAnswering(Sub() ClickOn(form.btnAllFaultsRegisterLuminaire)))
            Assert.False(lum.Registered)

            MainWindow.Run(Sub()
                               form.dgvAllFaults.ClearSelection()
                               FaultRow(form, "HeardGw").Selected = True
                               ClickOn(form.btnAllFaultsRegisterGateway)
                           End Sub)
            Assert.True(gw.Registered)
            Assert.True(MainWindow.Run(Function() form.DGVgateways.Rows.Cast(Of DataGridViewRow)().Any(Function(r) r.Tag Is gw)))
            MainWindow.Run(Sub()
                               form.dgvAllFaults.ClearSelection()
                               FaultRow(form, lum.Name).Selected = True
                               ClickOn(form.btnAllFaultsRegisterLuminaire)
                           End Sub)
            Assert.True(lum.Registered)
            Assert.True(WaitFor(Function() FaultRow(form, "HeardGw") Is Nothing AndAlso FaultRow(form, lum.Name) Is Nothing))
            ' Registering it again is refused.
            Assert.Single(MainWindow.RunAnswering(Sub()
                                                      lum.Registered = False
                                                      form.dgvAllFaults.Tag = Nothing
                                                      CallForm("RefreshFaultRows")
                                                      lum.Registered = True
                                                      FaultRow(form, lum.Name).Selected = True
                                                      ClickOn(form.btnAllFaultsRegisterLuminaire)
                                                  End Sub))

            ' Left: no more refreshes.
            MainWindow.Run(Sub() CallForm("ShowHomeTab"))
            Thread.Sleep(200)
            MainWindow.Run(Sub() AddGateway("LaterGw", False))
            Thread.Sleep(2000)
            Assert.Null(MainWindow.Run(Function() FaultRow(form, "LaterGw")))
        Finally
            MainWindow.Run(Sub()
                               RemoveAllGateways()
                               CallForm("ShowHomeTab")
                           End Sub)
        End Try
    End Sub

    <Fact>
    Public Sub AutoDetection_RegistersAndListsTheDevicesHeard_ButNeedsARegisteredGateway()
        Dim form = MainWindow.Form
        MainWindow.Run(Sub() SetAdmin(True))
        Try
            MainWindow.Run(Sub()
                               RemoveAllGateways()
                               AddGateway("NotYetGw", False)
                           End Sub)
            Assert.Equal({EventTextMapper.titleError}, MainWindow.RunAnswering(Sub() ClickOn(form.ovlOtherOptsAutoDetection)))
            Assert.True(MainWindow.Run(Function() form.tbcMainTabs.SelectedTab Is form.tabHome))

            Dim heard As New List(Of Object)
            MainWindow.Run(Sub()
                               Dim gw = AddGateway("DetectGw", True)
                               AddLuminaire(gw, &H2201UI, True)
                               heard.Add(AddLuminaire(gw, &H2202UI, False))
                               Dim io = AddWirelessIO(gw, &H3201UI)
                               io.Registered = False
                               heard.Add(io)
                               ClickOn(form.ovlOtherOptsAutoDetection)
                           End Sub)
            Assert.True(MainWindow.Run(Function() form.tbcMainTabs.SelectedTab Is form.tabAutoDetection))
            Assert.Equal(heard, MainWindow.Run(Function() form.dgvAutoDetected.Rows.Cast(Of DataGridViewRow)().Select(Function(r) r.Tag).ToList()))
            Assert.True(heard.All(Function(d) CBool(CallByName(d, "Registered", CallType.Get))))
            Assert.Equal("2", MainWindow.Run(Function() form.lblAutoDetectionTotalFoundValue.Text))
        Finally
            MainWindow.Run(Sub()
                               ' The detection window (3 minutes) would change how later inserts behave.
                               GetType(FrmMain).GetField("autoDetectionRunning", BindingFlags.Instance Or BindingFlags.NonPublic).SetValue(form, False)
                               SetAdmin(False)
                               RemoveAllGateways()
                               CallForm("ShowHomeTab")
                           End Sub)
        End Try
    End Sub
End Class

Public Class HomeTests
    <Fact>
    Public Sub HomeActionTiles_ShowTheirNamesAndNoValue()
        Dim form = MainWindow.Form
        Dim tiles = MainWindow.Run(Function() New OverallValueLabel() {form.ovlHomeSwitchUserLevel, form.ovlHomeShowFileActionsTab, form.ovlHomeBroadcastCommands,
                                                                      form.ovlHomeInfo, form.ovlHomeOtherOptions, form.ovlHomeTabletInfo})
        Assert.All(tiles, Sub(t) Assert.Equal(String.Empty, MainWindow.Run(Function() t.Value)))
        Assert.Equal(EventTextMapper.adminLogin, MainWindow.Run(Function() form.ovlHomeSwitchUserLevel.ValueName))
    End Sub

    ''' <summary>
    ''' A luminaire in emergency: the tile counts it, the title sign shows, the notification
    ''' (bell, acknowledge) comes up and every Wireless IO gets the emergency blink; back to
    ''' normal the sign goes, the normal event is notified and the IOs get the normal blink.
    ''' </summary>
    <Fact>
    Public Sub LuminaireInEmergency_IsCountedSignedNotifiedAndBlinkedOnTheWirelessIOs()
        Dim form = MainWindow.Form
        Dim settings = MainWindow.Run(Function() EventTextMapper.MasterPanel1.Settings)
        Dim savedLogging = settings.CommunicationLogging
        Dim savedNotify = {settings.NotifySettings.Emergency_notify, settings.NotifySettings.Normal_notify}
        Dim lum As WLessLuminaire = Nothing
        MainWindow.Run(Sub()
                           settings.CommunicationLogging = True
                           settings.NotifySettings.Emergency_notify = True
                           settings.NotifySettings.Normal_notify = True
                           Dim gw = AddGateway("HomeGw", True)
                           lum = AddLuminaire(gw, &H2301UI, True)
                           AddWirelessIO(gw, &H3401UI)
                           ClickOn(form.btnAckn)
                       End Sub)
        Try
            Dim before = TxLog().Length
            MainWindow.Run(Sub() lum.Status.Mains_Fault = True)
            Assert.True(WaitFor(Function() form.lblTitleBarInEmergencySign.Visible))
            Assert.Equal("1", MainWindow.Run(Function() form.ovlHomeLumsInEmergency.Value))
            Assert.Equal(GenDef.eventCategoryType.EMERGENCY_EVENT, MainWindow.Run(Function() CType(form.txtLastNotification.Tag, ReceivedEvent).Category))
            Assert.True(MainWindow.Run(Function() form.btnAckn.Enabled))
            Dim sent = TxLog().Substring(before)
            Assert.Contains(FrameTo("00003401", GenDef.Command._SET_BLINK_MODE), sent)
            Assert.Contains("0B" & 132.ToString("X2"), sent)

            MainWindow.Run(Sub() ClickOn(form.btnAckn))
            Assert.False(MainWindow.Run(Function() form.btnAckn.Enabled))

            before = TxLog().Length
            MainWindow.Run(Sub() lum.Status.Mains_Fault = False)
            Assert.True(WaitFor(Function() Not form.lblTitleBarInEmergencySign.Visible))
            Assert.Equal(GenDef.eventCategoryType.NORMAL_EVENT, MainWindow.Run(Function() CType(form.txtLastNotification.Tag, ReceivedEvent).Category))
            Assert.Contains("0B" & 134.ToString("X2"), TxLog().Substring(before))
        Finally
            MainWindow.Run(Sub()
                               settings.CommunicationLogging = savedLogging
                               settings.NotifySettings.Emergency_notify = savedNotify(0)
                               settings.NotifySettings.Normal_notify = savedNotify(1)
                               RemoveAllGateways()
                               ClickOn(form.btnAckn)
                           End Sub)
        End Try
    End Sub

    <Fact>
    Public Sub Notifications_ComeOnlyForTheChosenCategories()
        Dim form = MainWindow.Form
        Dim notify = MainWindow.Run(Function() EventTextMapper.MasterPanel1.Settings.NotifySettings)
        Dim saved = notify.Fault_notify
        Try
            MainWindow.Run(Sub()
                               ClickOn(form.btnAckn)
                               notify.Fault_notify = False
                               CallForm("AddSystemEvent", GenDef.eventCategoryType.FAULT_EVENT, "Test", GenDef.eventSource.SOURCE_SYSTEM, GenDef.eventDescription.LAMP_FAULT_)
                           End Sub)
            Assert.False(MainWindow.Run(Function() form.btnAckn.Enabled))
            MainWindow.Run(Sub()
                               notify.Fault_notify = True
                               CallForm("AddSystemEvent", GenDef.eventCategoryType.FAULT_EVENT, "Test", GenDef.eventSource.SOURCE_SYSTEM, GenDef.eventDescription.LAMP_FAULT_)
                           End Sub)
            Assert.True(MainWindow.Run(Function() form.btnAckn.Enabled))
            Assert.Equal(GenDef.eventDescription.LAMP_FAULT_, MainWindow.Run(Function() CType(form.txtLastNotification.Tag, ReceivedEvent).Description))
        Finally
            MainWindow.Run(Sub()
                               notify.Fault_notify = saved
                               ClickOn(form.btnAckn)
                           End Sub)
        End Try
    End Sub
End Class

Public Class FloorPlansTests
    Private Shared Function PlanNames(form As FrmMain) As String()
        Return form.tbcFloorPlans.TabPages.Cast(Of TabPage)().Select(Function(p) p.Text).ToArray()
    End Function

    Private Shared Function Scheme(page As TabPage) As SchemeScreen
        Return page.Controls.OfType(Of SchemeScreen)().First()
    End Function

    Private Shared Sub AddPlan(form As FrmMain, name As String, Optional size As RadioButton = Nothing)
        ClickOn(form.ovlFloorPlansAddNewFloor)
        form.txtoskInsertFloorPlanName.Text = name
        If size IsNot Nothing Then size.Checked = True
        ClickOn(form.btnInsertFloorPlanAdd)
    End Sub

    <Fact>
    Public Sub FloorPlans_AreAddedWithTheirSize_NeedAName_AndAreRenamed()
        Dim form = MainWindow.Form
        MainWindow.Run(Sub() SetAdmin(True))
        Try
            MainWindow.Run(Sub() EventTextMapper.RemoveAllFloorPlanTabs())
            ' No name: refused with an error, the form stays.
            Assert.Equal({EventTextMapper.titleError}, MainWindow.RunAnswering(Sub() AddPlan(form, "  ")))
            Assert.True(MainWindow.Run(Function() form.tbcMainTabs.SelectedTab Is form.tabInsertFloorPlan))

            MainWindow.Run(Sub()
                               AddPlan(form, "Ground", form.rbInsertFloorPlanPresetSize2)
                               ClickOn(form.ovlFloorPlansAddNewFloor)
                               form.txtoskInsertFloorPlanName.Text = "Roof"
                               form.rbInsertFloorPlanCustomSize.Checked = True
                               form.txtoskInsertFloorPlanCustomWidth.Text = "50 0x" ' pasted: only the digits stay
                               form.txtoskInsertFloorPlanCustomHeight.Text = "300"
                               ClickOn(form.btnInsertFloorPlanAdd)
                           End Sub)
            Assert.True(MainWindow.Run(Function() form.tbcMainTabs.SelectedTab Is form.tabFloorPlans))
            Assert.Equal({"Ground", "Roof"}, MainWindow.Run(Function() PlanNames(form)))
            Assert.Equal(New Size(1024, 768), MainWindow.Run(Function() Scheme(form.tbcFloorPlans.TabPages(0)).Size))
            Assert.Equal(New Size(500, 300), MainWindow.Run(Function() Scheme(form.tbcFloorPlans.TabPages(1)).Size))

            ' Edit: the form comes filled; a new name renames the tab and the plan.
            MainWindow.Run(Sub()
                               form.tbcFloorPlans.SelectedIndex = 0
                               ClickOn(form.ovlFloorPlansEditFloor)
                           End Sub)
            Assert.Equal("Ground", MainWindow.Run(Function() form.txtoskInsertFloorPlanName.Text))
            MainWindow.Run(Sub()
                               form.txtoskInsertFloorPlanName.Text = " Basement "
                               ClickOn(form.btnInsertFloorPlanAdd)
                           End Sub)
            Assert.Equal({"Basement", "Roof"}, MainWindow.Run(Function() PlanNames(form)))
            Assert.Equal("Basement", MainWindow.Run(Function() Scheme(form.tbcFloorPlans.TabPages(0)).Name))
        Finally
            MainWindow.Run(Sub()
                               SetAdmin(False)
                               EventTextMapper.RemoveAllFloorPlanTabs()
                               CallForm("ShowHomeTab")
                           End Sub)
        End Try
    End Sub

    <Fact>
    Public Sub FloorPlans_AreReorderedOnApplyOnly_AndDeletedOnYes()
        Dim form = MainWindow.Form
        MainWindow.Run(Sub() SetAdmin(True))
        Try
            MainWindow.Run(Sub()
                               EventTextMapper.RemoveAllFloorPlanTabs()
                               For Each name In {"A", "B", "C"}
                                   EventTextMapper.AddSchemeScreenTab(New SchemeScreen(name, Nothing, 400, 300))
                               Next
                               ClickOn(form.ovlFloorPlansReorderPlans)
                           End Sub)
            Assert.True(MainWindow.Run(Function() form.tbcMainTabs.SelectedTab Is form.tabFloorPlansReorder))
            Dim rows = Function() form.dgvFloorPlansReorderList.Rows.Cast(Of DataGridViewRow)().Select(Function(r) CStr(r.Cells(0).Value)).ToArray()
            Assert.Equal({"A", "B", "C"}, MainWindow.Run(rows))

            ' Moves in the list change nothing until Apply; Cancel drops them.
            MainWindow.Run(Sub()
                               form.dgvFloorPlansReorderList.Rows(2).Selected = True
                               ClickOn(form.btnFloorPlansReorderMoveUp)
                               ClickOn(form.btnFloorPlansReorderMoveUp)
                               ClickOn(form.btnFloorPlansReorderMoveUp)
                           End Sub)
            Assert.Equal({"C", "A", "B"}, MainWindow.Run(rows))
            Assert.Equal({"A", "B", "C"}, MainWindow.Run(Function() PlanNames(form)))
            MainWindow.Run(Sub() ClickOn(form.btnFloorPlansReorderCancel))
            Assert.True(MainWindow.Run(Function() form.tbcMainTabs.SelectedTab Is form.tabFloorPlans))
            Assert.Equal({"A", "B", "C"}, MainWindow.Run(Function() PlanNames(form)))

            Dim ids = MainWindow.Run(Function() form.tbcFloorPlans.TabPages.Cast(Of TabPage)().ToDictionary(Function(p) p.Text, Function(p) p.Tag))
            MainWindow.Run(Sub()
                               ClickOn(form.ovlFloorPlansReorderPlans)
                               form.dgvFloorPlansReorderList.ClearSelection()
                               form.dgvFloorPlansReorderList.Rows(0).Selected = True
                               ClickOn(form.btnFloorPlansReorderMoveDown)
                               ClickOn(form.btnFloorPlansReorderApply)
                           End Sub)
            Assert.Equal({"B", "A", "C"}, MainWindow.Run(Function() PlanNames(form)))
            Assert.True(MainWindow.Run(Function() form.tbcFloorPlans.TabPages.Cast(Of TabPage)().All(Function(p) Equals(p.Tag, ids(p.Text)) AndAlso Scheme(p) IsNot Nothing)))

            ' Delete asks first: No keeps the plan, Yes removes it.
            MainWindow.Run(Sub() form.tbcFloorPlans.SelectedIndex = 1)
            MainWindow.RunAnswering(Sub() ClickOn(form.ovlFloorPlansDeleteFloor), DialogResult.No)
            Assert.Equal(3, MainWindow.Run(Function() form.tbcFloorPlans.TabCount))
            Assert.Single(MainWindow.RunAnswering(Sub() ClickOn(form.ovlFloorPlansDeleteFloor), DialogResult.Yes))
            Assert.Equal({"B", "C"}, MainWindow.Run(Function() PlanNames(form)))
        Finally
            MainWindow.Run(Sub()
                               SetAdmin(False)
                               EventTextMapper.RemoveAllFloorPlanTabs()
                               CallForm("ShowHomeTab")
                           End Sub)
        End Try
    End Sub

    ''' <summary>
    ''' An admin places a luminaire's sign by clicking the plan in draw mode, zooms, finds the
    ''' luminaire from its details, and deletes the sign from its own menu (the luminaire goes back
    ''' to the available list).
    ''' </summary>
    <Fact>
    Public Sub LuminaireSigns_ArePlacedZoomedFoundAndDeletedFromTheirMenu()
        Dim form = MainWindow.Form
        Dim panel = MainWindow.Run(Function() EventTextMapper.MasterPanel1)
        Dim savedLevel = panel.UserLevel
        Dim lums As New List(Of WLessLuminaire)
        Dim available = Function() form.DGVavailableLuminaires.Rows.Cast(Of DataGridViewRow)().Select(Function(r) r.Tag).ToList()
        Try
            MainWindow.Run(Sub()
                               EventTextMapper.RemoveAllFloorPlanTabs()
                               panel.UserLevel = MasterPanel.UserLevels.Admin
                               Dim gw = AddGateway("PlanGw", True)
                               lums.Add(AddLuminaire(gw, &H2401UI, True))
                               lums.Add(AddLuminaire(gw, &H2402UI, True))
                               EventTextMapper.AddSchemeScreenTab(New SchemeScreen("Hall", Nothing, 600, 400))
                               CallForm("ShowHomeTab")
                               CallForm("ShowFloorPlansTab")
                           End Sub)
            Assert.Equal(lums.Cast(Of Object), MainWindow.Run(available))

            Dim place = Sub(lum As WLessLuminaire, x As Integer, y As Integer)
                            Dim row = form.DGVavailableLuminaires.Rows.Cast(Of DataGridViewRow)().First(Function(r) r.Tag Is lum)
                            form.DGVavailableLuminaires.ClearSelection()
                            row.Selected = True
                            ClickOn(form.chkDrawLuminSign)
                            Dim plan = Scheme(form.tbcFloorPlans.TabPages(0))
                            GetType(Control).GetMethod("OnMouseClick", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(plan, {New MouseEventArgs(MouseButtons.Left, 1, x, y, 0)})
                        End Sub
            MainWindow.Run(Sub()
                               place(lums(0), 100, 120)
                               place(lums(1), 300, 200)
                           End Sub)
            Dim signs = MainWindow.Run(Function() Scheme(form.tbcFloorPlans.TabPages(0)).Controls.OfType(Of LuminaireSign)().ToList())
            Assert.Equal(lums, signs.Select(Function(s) s.Luminaire))
            Assert.Equal(New Point(100, 120), MainWindow.Run(Function() signs(0).Location))
            Assert.Empty(MainWindow.Run(available))
            Assert.False(MainWindow.Run(Function() form.chkDrawLuminSign.Checked))

            ' A sign in emergency stays so while its luminaire's high-events flag comes and goes.
            Dim during = MainWindow.Run(Function()
                                            lums(0).Status.Mains_Fault = True
                                            lums(0).HasHighEventsToStatusPercentage = True
                                            lums(0).HasHighEventsToStatusPercentage = False
                                            Dim state = signs(0).State
                                            lums(0).Status.Mains_Fault = False
                                            Return state
                                        End Function)
            Assert.Equal(GenDef.LuminaireSignState.Emergency, during)

            ' With high events reported as a fault, a status with no flag set leaves the sign in fault.
            Dim afterStatus = MainWindow.Run(Function()
                                                 Dim saved = panel.Settings.ReportHighEventsPercentAsFault
                                                 panel.Settings.ReportHighEventsPercentAsFault = True
                                                 lums(0).HasHighEventsToStatusPercentage = True
                                                 lums(0).Status.Lamp_Fault = False
                                                 Dim state = signs(0).State
                                                 lums(0).HasHighEventsToStatusPercentage = False
                                                 panel.Settings.ReportHighEventsPercentAsFault = saved
                                                 Return state
                                             End Function)
            Assert.Equal(GenDef.LuminaireSignState.Fault, afterStatus)

            ' Zoom +10 % from the plan's own size.
            MainWindow.Run(Sub() ClickOn(form.btnFloorPlansSizePlus10))
            Assert.Equal(New Size(660, 440), MainWindow.Run(Function() Scheme(form.tbcFloorPlans.TabPages(0)).Size))

            ' From the luminaire's details to its sign on the plan.
            MainWindow.Run(Sub()
                               CallForm("ShowHomeTab")
                               form.DGVLumDetails.Tag = lums(1)
                               ClickOn(form.btnLumDetailsShowInFloorPlan)
                           End Sub)
            Assert.True(MainWindow.Run(Function() form.tbcMainTabs.SelectedTab Is form.tabFloorPlans AndAlso signs(1).IsSelected))

            ' The second sign's own Delete removes that sign even while the first is selected.
            MainWindow.Run(Sub() Scheme(form.tbcFloorPlans.TabPages(0)).SelectedLuminaireSign = signs(0))
            Assert.Single(MainWindow.RunAnswering(Sub() signs(1).DeleteToolStripMenuItem.PerformClick(), DialogResult.Yes))
            Assert.Equal({signs(0)}, MainWindow.Run(Function() Scheme(form.tbcFloorPlans.TabPages(0)).Controls.OfType(Of LuminaireSign)().ToArray()))
            Assert.Equal({CObj(lums(1))}, MainWindow.Run(available))
        Finally
            MainWindow.Run(Sub()
                               EventTextMapper.RemoveAllFloorPlanTabs()
                               RemoveAllGateways()
                               panel.UserLevel = savedLevel
                               CallForm("ShowHomeTab")
                           End Sub)
        End Try
    End Sub

    <Fact>
    Public Sub ASavedAndReloadedPlan_KeepsOneSignPerLuminaire()
        Dim form = MainWindow.Form
        Dim project = MainWindow.Run(Function() EventTextMapper.CurrentWorkingFilePath)
        Dim lastSaved = MainWindow.Run(Function() EventTextMapper.LastSaved_Config)
        Dim copy = Path.Combine(Path.GetTempPath(), "jtests-plan" & GenDef._AppConfigFileExt)
        Dim before = Path.Combine(Path.GetTempPath(), "jtests-before" & GenDef._AppConfigFileExt)
        ' The program's state as the other tests left it, to be put back afterwards.
        MainWindow.Run(Sub() EventTextMapper.SaveProjectFile(before))
        Try
            MainWindow.Run(Sub()
                               EventTextMapper.RemoveAllFloorPlanTabs()
                               Dim gw = AddGateway("SaveGw", True)
                               Dim plan As New SchemeScreen("Stairs", Nothing, 600, 400)
                               plan.Controls.Add(New LuminaireSign(AddLuminaire(gw, &H2501UI, True)) With {.Location = New Point(10, 20)})
                               plan.Controls.Add(New LuminaireSign(AddLuminaire(gw, &H2502UI, True)) With {.Location = New Point(50, 60)})
                               EventTextMapper.AddSchemeScreenTab(plan)
                               EventTextMapper.SaveProjectFile(copy)
                               EventTextMapper.RemoveAllFloorPlanTabs()
                               RemoveAllGateways()
                               Assert.True(EventTextMapper.TryLoadConfigFile(copy))
                           End Sub)
            Dim addresses = MainWindow.Run(Function() Scheme(form.tbcFloorPlans.TabPages(0)).Controls.OfType(Of LuminaireSign)().Select(Function(s) s.Luminaire.Address).ToArray())
            Assert.Equal({&H2501UI, &H2502UI}, addresses)
        Finally
            MainWindow.Run(Sub()
                               EventTextMapper.RemoveAllFloorPlanTabs()
                               RemoveAllGateways()
                               EventTextMapper.TryLoadConfigFile(before)
                               EventTextMapper.CurrentWorkingFilePath = project
                               App.SettingsModule.Settings.RecentFile1 = project
                               App.SettingsModule.Settings.Save()
                               EventTextMapper.LastSaved_Config = lastSaved
                               form.lblCurrentWorkingFileName.Text = Path.GetFileName(project)
                           End Sub)
            For Each f In Directory.GetFiles(Path.GetTempPath(), "jtests-*")
                File.Delete(f)
            Next
        End Try
    End Sub
End Class
