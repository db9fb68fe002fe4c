' Runs the form's system battery test and forced-emergency test, and loads objects into its edit,
' floor-plan and luminaire listing tabs. RunBatteryTestLoop runs on a BackgroundWorker. It sends
' start and status commands on a back-off until every luminaire reports a running test or ten
' minutes pass, and OnBatteryTestCompleted restores the tab afterwards. StartForcedEmergencyTask
' runs a context object on a task beside a 300 ms timer, and FinishForcedEmergencyTest or
' OnForcedEmergencyCompleted reset the state it sets. Helpers that may run off the UI thread
' marshal through Invoke before touching controls. Option Compare Text makes the command-name
' string tests below case-insensitive.
Option Compare Text

Imports System.Threading
Imports App

Namespace DradeTor
Partial Public Class FrmMain
    Inherits System.Windows.Forms.Form

#Region "SYSTEM TEST"

    ''' <summary>
    ''' Start System test
    ''' </summary>
    Private Function RunBatteryTestLoop(ByVal sender As Object, ByVal e As System.ComponentModel.DoWorkEventArgs) As Object

        ' Worker body of the system battery test. Phase one polls every 500 ms for up to nine
        ' minutes and sends commands on a schedule. Phase two only waits out the tenth minute. It
        ' returns False with e.Cancel set when cancelled during phase one, and True after an OK or
        ' fault event has been recorded.
        Dim worker As System.ComponentModel.BackgroundWorker = CType(sender, System.ComponentModel.BackgroundWorker)

        Dim SystemTestStartMillis As Long
        Dim SystemTestEndsDateTime As DateTime
        Dim SystemTestStartDateTime As DateTime
        Dim SystemTestStartStopWatch As Stopwatch = New Stopwatch()
        Dim nbrOfTries As Integer

        ' Only the time of day matters on these dates: 00:10:00 minus the elapsed stopwatch time
        ' gives the remaining time shown in the countdown label.
        SystemTestEndsDateTime = New DateTime(2000, 1, 1, 0, 10, 0, 0)
        SystemTestStartDateTime = New DateTime(2000, 1, 1, 0, 0, 0, 0)

        Dim SystemTestEndsInterval As DateTime = New DateTime(2000, 1, 1, 0, 10, 0, 0)
        ' The Minute of the 00:10 interval is 10, so the test ends at 10 * 60000 = 600000 ms.
        ' Commands stop one minute earlier, at 9 * 60000 = 540000 ms.
        Dim SystemTestEndsMillis As Long = SystemTestEndsInterval.Minute * 1000 * 60
        Dim SystemTestEndsCounterMillis As Long = (SystemTestEndsInterval.Minute - 1) * 1000 * 60

        ' Acts as a two-state switch between sending start-battery-test commands and global status
        ' requests. It is compared by name, case-insensitively.
        Dim TestCurrentCommand = GenDef.Command._START_BATTERY_TEST.ToString

        LogWriter1.SystemTestProcessUpdate_Log(MultiLanguage.InterfaceText.LogSysTestStartsString)
        SystemTestStartStopWatch.Start()

        ' This holds the elapsed time in milliseconds at which the next command may be sent. Zero
        ' makes the first poll, at about 500 ms, send immediately.
        SystemTestStartMillis = 0
        Do
            Thread.Sleep(500)

            ' Cancellation is only polled in this first phase. The waiting phase below runs to its
            ' end once reached.
            If worker.CancellationPending Then
                e.Cancel = True
                Return False
            Else

                ' For example, 3 min 20 s elapsed gives 00:10:00 - 00:03:20 = 00:06:40 remaining.
                Dim stopwatchInterval = SystemTestStartStopWatch.Elapsed
                Dim SystemTestTimeElapsed = SystemTestEndsDateTime - stopwatchInterval
                UpdateSystemTestCountdown(nbrOfTries, SystemTestTimeElapsed)

                ' Phase one ends when nine minutes have elapsed or when the running-test count
                ' matches the luminaire count. With zero luminaires both counts are 0, so the loop
                ' leaves on the first poll and the result is recorded as OK.
                If SystemTestStartStopWatch.ElapsedMilliseconds >= SystemTestEndsCounterMillis Or (MasterPanel1.LuminairesCount = MasterPanel1.BatteryTestRunningLuminairesCount) Then

                    Exit Do

                Else

                    ' Commands go out only once the scheduled time has passed. Between sends, the
                    ' loop just refreshes the countdown.
                    If SystemTestStartStopWatch.ElapsedMilliseconds > SystemTestStartMillis Then
                        If TestCurrentCommand = GenDef.Command._START_BATTERY_TEST.ToString Then

                            ' The first three start commands go to all luminaires by multicast.
                            If nbrOfTries < 3 Then
                                Dim canc As Control = Nothing
                                SendCommand(canc, GenDef.Command._START_BATTERY_TEST, MultiLanguage.InterfaceText.CommTypeMulticast, MultiLanguage.InterfaceText.CommDestNonAddressed, False, GenDef.ModuleCommand._DO_NOTHING, 0, 0, 0, 0, 0, 0)
                                nbrOfTries += 1
                                StartStartPulseTimerSafe()

                                LogWriter1.SystemTestProcessUpdate_Log(MultiLanguage.InterfaceText.LogSysTestStartCmdRequeueTry & SystemTestStartStopWatch.ElapsedMilliseconds.ToString)
                            Else
                                ' Integer division here yields a Double, e.g. 7 running of 10
                                ' gives 0.7. Below 0.8 another multicast is sent. At 0.8 or above,
                                ' only the luminaires still missing are addressed one by one.
                                If MasterPanel1.BatteryTestRunningLuminairesCount / MasterPanel1.LuminairesCount < 0.8 Then
                                    Dim canc As Control = Nothing
                                    SendCommand(canc, GenDef.Command._START_BATTERY_TEST, MultiLanguage.InterfaceText.CommTypeMulticast, MultiLanguage.InterfaceText.CommDestNonAddressed, False, GenDef.ModuleCommand._DO_NOTHING, 0, 0, 0, 0, 0, 0)
                                    nbrOfTries += 1
                                    UpdateSystemTestCountdown(nbrOfTries, SystemTestEndsDateTime - SystemTestStartStopWatch.Elapsed)
                                    StartStartPulseTimerSafe()

                                    LogWriter1.SystemTestProcessUpdate_Log(MultiLanguage.InterfaceText.LogSysTestStartCmdRequeueTry & SystemTestStartStopWatch.ElapsedMilliseconds.ToString)
                                Else

                                    For Each gway In MasterPanel1.Gateways
                                        If gway.Registered Then
                                            For Each lum In gway.WLessLuminairies
                                                If lum.Registered Then

                                                    ' With the null-conditional operator, a luminaire
                                                    ' with no Status gives Nothing for both tests.
                                                    ' Nothing is not True, so such a luminaire is
                                                    ' skipped.
                                                    Dim ControlTest1 As Boolean? = lum.Status?.FullyCharged
                                                    Dim ControlTest2 As Boolean? = lum.Status?.Battery_Test_Running = False
                                                    ControlTest2 = ControlTest1 AndAlso ControlTest2

                                                    If ControlTest2 Then
                                                        ' A one-second pause separates each individual start
                                                        ' command. It also counts as a try, so nbrOfTries
                                                        ' can grow by several in one pass.
                                                        Threading.Thread.Sleep(1000)
                                                        Dim canc As Control = Nothing
                                                        SendCommand(canc, GenDef.Command._START_BATTERY_TEST, lum.Address.ToString(MultiLanguage.InterfaceText.IntegerNumberFormat), MultiLanguage.InterfaceText.CommDestNonAddressed, False, GenDef.ModuleCommand._DO_NOTHING, 0, 0, 0, 0, 0, 0)
                                                        nbrOfTries += 1
                                                        UpdateSystemTestCountdown(nbrOfTries, SystemTestEndsDateTime - SystemTestStartStopWatch.Elapsed)
                                                        StartStartPulseTimerSafe()

                                                        LogWriter1.SystemTestProcessUpdate_Log(MultiLanguage.InterfaceText.LogSysTestStartIdvCmdSentForTest & SystemTestStartStopWatch.ElapsedMilliseconds.ToString)
                                                    End If
                                                End If
                                            Next
                                        End If
                                    Next
                                End If
                            End If
                        ElseIf TestCurrentCommand = GenDef.Command._REQUEST_STATUS.ToString Then
                            ' Status requests update the running counts that the exit test above
                            ' compares. They do not add to nbrOfTries.
                            Dim canc As Control = Nothing
                            SendCommand(canc, GenDef.Command._REQUEST_STATUS, MultiLanguage.InterfaceText.CommTypeMulticast, MultiLanguage.InterfaceText.CommDestNonAddressed, False, GenDef.ModuleCommand._DO_NOTHING, 0, 0, 0, 0, 0, 0)
                            UpdateSystemTestCountdown(nbrOfTries, SystemTestEndsDateTime - SystemTestStartStopWatch.Elapsed)
                            StartStartPulseTimerSafe()

                            LogWriter1.SystemTestProcessUpdate_Log(MultiLanguage.InterfaceText.LogSysTestGlobalReqStatusSent & SystemTestStartStopWatch.ElapsedMilliseconds.ToString)
                        End If

                        ' The back-off is 80 s after the first try and 60 s afterwards. Traced
                        ' with no luminaires answering: start at about 0.5 s (tries 1), start at
                        ' about 80.5 s (tries 2), status at about 140.5 s, start at about 200.5 s
                        ' (tries 3), status at about 260.5 s, then the 80% check from about 320.5
                        ' s. Times drift slightly by the time each send takes.
                        If nbrOfTries <= 1 Then
                            SystemTestStartMillis = 80000 + SystemTestStartStopWatch.ElapsedMilliseconds
                        Else
                            SystemTestStartMillis = 60000 + SystemTestStartStopWatch.ElapsedMilliseconds
                        End If

                        ' After the second try, the switch alternates every send: a start command
                        ' is followed by a status request, and the status request by a start
                        ' command.
                        If TestCurrentCommand = GenDef.Command._START_BATTERY_TEST.ToString And nbrOfTries >= 2 Then
                            TestCurrentCommand = GenDef.Command._REQUEST_STATUS.ToString
                        ElseIf TestCurrentCommand = GenDef.Command._REQUEST_STATUS.ToString Then
                            TestCurrentCommand = GenDef.Command._START_BATTERY_TEST.ToString
                        End If
                    End If
                End If
            End If
        Loop

        Dim counterOK As Boolean
        ' Phase two sends nothing and only waits for the full ten minutes or for every luminaire
        ' to report a running test.
        Do
            Thread.Sleep(500)
            ' Reaching 600000 ms with the counts still unequal records a fault. Equal counts at
            ' any moment end the test as OK.
            If SystemTestStartStopWatch.ElapsedMilliseconds >= SystemTestEndsMillis Or (MasterPanel1.LuminairesCount = MasterPanel1.BatteryTestRunningLuminairesCount) Then
                If MasterPanel1.LuminairesCount = MasterPanel1.BatteryTestRunningLuminairesCount Then
                    counterOK = True
                Else
                    counterOK = False
                End If
                Exit Do
            Else
                UpdateSystemTestCountdown(nbrOfTries, SystemTestEndsDateTime - SystemTestStartStopWatch.Elapsed)
            End If
        Loop

        If counterOK Then
            AddSystemEvent(GenDef.eventCategoryType.GENERAL_EVENT, MultiLanguage.InterfaceText.GenericEmptyString, GenDef.eventSource.SOURCE_SYSTEM, GenDef.eventDescription.BATTERY_TEST_RESULT_OK)
            LogWriter1.SystemTestProcessUpdate_Log(MultiLanguage.InterfaceText.LogSysTestOKEnding)
        Else
            AddSystemEvent(GenDef.eventCategoryType.GENERAL_EVENT, MultiLanguage.InterfaceText.GenericEmptyString, GenDef.eventSource.SOURCE_SYSTEM, GenDef.eventDescription.BATTERY_TEST_RESULT_FAULT)
            LogWriter1.SystemTestProcessUpdate_Log(MultiLanguage.InterfaceText.LogSysTestNOKEnding)
        End If

        ' Log completion is written for both outcomes, after the OK or fault event.
        SystemTestStartStopWatch.Stop()
        LogWriter1.SystemTestProcessUpdate_Log(MultiLanguage.InterfaceText.LogSysTestCompleted)
        Return True
    End Function

    ''' <summary>
    ''' Runs when the battery-test worker finishes, cancelled or not. It touches controls directly,
    ''' so it relies on being called on the UI thread.
    ''' </summary>
    Private Sub OnBatteryTestCompleted(ByVal sender As Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs)

        Dim worker As System.ComponentModel.BackgroundWorker = CType(sender, System.ComponentModel.BackgroundWorker)
        ' The worker is disposed here, so a new test needs a new BackgroundWorker.
        worker.Dispose()

        ' Clearing the Tag marks the system test tab as no longer occupied by a running test.
        tabSystemTest.Tag = Nothing
        Status_packets_received_on_systemBatteryTest = 0
        UIDs_that_sent_status_on_systemBatteryTest.Clear()
        UIDs_that_sent_status_on_systemBatteryTest.TrimExcess()
        ' The start button gets back its normal state, and the progress picture added under the
        ' shared key is removed by name.
        ovlAllCommandsStartBatTest.Enabled = True
        ovlAllCommandsStartBatTest.Controls.RemoveByKey(MultiLanguage.InterfaceText.SysTestPicBoxName)
        ' Scheduled tests are resumed only after the test has ended, so they cannot overlap with
        ' it.
        tmrPerformScheduledTests.Enabled = True
        ShowHomeTab()
    End Sub

    ''' <summary>
    ''' Called from the worker thread. Invoke is synchronous, so the worker waits until the labels
    ''' have been updated.
    ''' </summary>
    Private Sub UpdateSystemTestCountdown(nbrOfTries As Integer, countdown As DateTime)
        If Me.InvokeRequired Then
            Dim d As New CountdownUpdater(AddressOf UpdateSystemTestCountdown)
            Me.Invoke(d, New Object() {nbrOfTries, countdown})
        Else
            lblLampTestTxStartLampTestCounterValue.Text = nbrOfTries.ToString
            ' The stop counter is always shown as 0 during the battery test, because this test
            ' sends no stop commands.
            lblLampTestTxStopTestCounterValue.Text = 0
            lblSystemTestCountdown.Text = countdown.ToString(MultiLanguage.InterfaceText.SysTestCountDownFormat)
        End If
    End Sub

    ''' <summary>
    ''' Start System test
    ''' </summary>
    Private Sub PrepareForcedEmergencyView()
        '---------------------------------------------------------
        Dim picbox As New PictureBox
        picbox.Image = LocalizedImages.loading_green
        picbox.SizeMode = PictureBoxSizeMode.Zoom
        picbox.Size = New Size(33, 33)
        picbox.Name = MultiLanguage.InterfaceText.SysTestPicBoxName
        ' Reuses the system test tab for the forced emergency test, relabelling the start counter
        ' and showing its own progress overlay.
        lblSystemTestTitle.Text = forcedEmergencyRunning

        lblSystemTestTxStartTestCounter.Text = lblSentForcedEmergencyTestText

        ' Each pulse image is set while holding sem_pulse_image_draw, with WaitOne paired to
        ' Release. This serializes the write with any other holder of that semaphore.
        sem_pulse_image_draw.WaitOne()
        picboxSystemTestTxStartTestCmd.Image = RX_pulse_Locked_Off
        sem_pulse_image_draw.Release()

        sem_pulse_image_draw.WaitOne()
        picboxSystemTestTxStopTestCmd.Image = RX_pulse_Locked_Off
        sem_pulse_image_draw.Release()

        lblLampTestTxStartLampTestCounterValue.Text = 0
        lblLampTestTxStopTestCounterValue.Text = 0

        ' The task is started before the overlays are reset, so its first timer tick may already
        ' be queued. The tick itself only runs once this method returns to the message loop.
        StartForcedEmergencyTask()

        ' Only the forced-emergency progress overlay is shown; the battery-test and lamp-test
        ' overlays are hidden.
        ovlSystemTestInForcedEmergencyPoints.Visible = True
        ovlSystemTestInForcedEmergencyPoints.Value = 0

        ovlSystemTestNotFullyChargedPoints.Visible = False

        ovlSystemTestLampTestMadePoints.Visible = False
        ovlSystemTestLampTestMadePoints.Value = 0

        ovlSystemTestInTestPoints.Visible = False

        ' Debug mode also shows the raw status-packet and reporting-UID counters. The cancel
        ' button is hidden in both modes.
        If Debug_Features_ON Then

            btnSystemTestLampTestCancel.Visible = False

            ovlSystemTestAllStatusRXcount.Visible = True
            ovlSystemTestUIDsSentStatusCount.Visible = True
            lbSystemTestUIDsSentStatus.Visible = True
            lblSystemTestUIDsSentStatus.Visible = True
        Else
            btnSystemTestLampTestCancel.Visible = False

            ovlSystemTestAllStatusRXcount.Visible = False
            ovlSystemTestUIDsSentStatusCount.Visible = False
            lbSystemTestUIDsSentStatus.Visible = False
            lblSystemTestUIDsSentStatus.Visible = False
        End If

    End Sub

    ''' <summary>
    ''' Builds the context that the task runs and the handler that the timer drives, both sharing
    ''' one cancellation token. That token's source is kept on the form so other code can cancel the
    ''' task.
    ''' </summary>
    Private Sub StartForcedEmergencyTask()

        Dim tempObject As New ForcedEmergencyTaskContext
        tempObject.Owner = Me
        SystemForcedEmergencyTaskCancellationToken = New Threading.CancellationTokenSource
        tempObject.CancellationToken = SystemForcedEmergencyTaskCancellationToken.Token

        Try
            Dim tempObject2 As New ForcedEmergencyTimerHandler
            tempObject2.TaskContext = tempObject

            ' Tab state and the reporting-UID list are reset before the task starts, so Run and
            ' the first tick see a clean state.
            tabSystemTest.Tag = GenDef.Command._FORCED_EMERGENCY.ToString
            Status_packets_received_on_systemLampTest = 0
            UIDs_that_sent_status_on_systemForcedEmergency.Clear()
            UIDs_that_sent_status_on_systemForcedEmergency.TrimExcess()

            ' A WinForms timer raises Tick on the UI thread, so OnTimerTick can update controls
            ' while Run works on a pool thread.
            tempObject2.ForcedEmergencyTimer = New Windows.Forms.Timer()
            tempObject2.ForcedEmergencyTimer.Interval = 300

            AddHandler tempObject2.ForcedEmergencyTimer.Tick, New EventHandler(AddressOf tempObject2.OnTimerTick)
            ' Task.Factory.StartNew returns at once. A cancellation raised later inside Run
            ' surfaces on the task, not in this Try.
            SystemForcedEmergencyTask = Task.Factory.StartNew(New Action(AddressOf tempObject2.TaskContext.Run))
            tempObject2.ForcedEmergencyTimer.Start()
        Catch ex As OperationCanceledException
            FinishForcedEmergencyTest()
            SystemForcedEmergencyTaskRunning = False
        End Try

    End Sub

    ''' <summary>
    ''' Undoes what StartForcedEmergencyTask set up. It marshals itself to the UI thread first, so
    ''' it may be called from the task.
    ''' </summary>
    Private Sub FinishForcedEmergencyTest()
        If Me.InvokeRequired Then
            Dim d As New SimpleActionDelegate(AddressOf FinishForcedEmergencyTest)
            Me.Invoke(d, New Object() {})
        Else
            tabSystemTest.Tag = Nothing
            Status_packets_received_on_systemForcedEmergency = 0
            UIDs_that_sent_status_on_systemForcedEmergency.Clear()
            UIDs_that_sent_status_on_systemForcedEmergency.TrimExcess()

            ovlSystemTestInForcedEmergencyPoints.Visible = False
            tmrPerformScheduledTests.Enabled = True
            ShowHomeTab()
        End If
    End Sub

    ''' <summary>
    ''' Cleanup used when the forced emergency test runs on a BackgroundWorker. It resets the same
    ''' state as FinishForcedEmergencyTest but also disposes the worker.
    ''' </summary>
    Private Sub OnForcedEmergencyCompleted(ByVal sender As Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs)

        Dim worker As System.ComponentModel.BackgroundWorker = CType(sender, System.ComponentModel.BackgroundWorker)
        worker.Dispose()

        tabSystemTest.Tag = Nothing
        Status_packets_received_on_systemForcedEmergency = 0
        UIDs_that_sent_status_on_systemForcedEmergency.Clear()
        UIDs_that_sent_status_on_systemForcedEmergency.TrimExcess()
        tmrPerformScheduledTests.Enabled = True
        ShowHomeTab()
    End Sub

    ''' <summary>
    ''' Same marshalling as UpdateSystemTestCountdown, but shows separate start and stop try counts.
    ''' The CounterUpdater delegate must match these four parameters.
    ''' </summary>
    Private Sub UpdateTestCounters2(nbrOfTriesStart As Integer, nbrOfTriesStop As Integer, countdown As DateTime, INLampTest As Boolean)
        If Me.InvokeRequired Then
            Dim d As New CounterUpdater(AddressOf UpdateTestCounters2)
            Me.Invoke(d, New Object() {nbrOfTriesStart, nbrOfTriesStop, countdown, INLampTest})
        Else
            lblLampTestTxStartLampTestCounterValue.Text = nbrOfTriesStart.ToString
            lblLampTestTxStopTestCounterValue.Text = nbrOfTriesStop.ToString
            lblSystemTestCountdown.Text = countdown.ToString(MultiLanguage.InterfaceText.SysTestCountDownFormat)
        End If
    End Sub

    ''' <summary>
    ''' Lets non-UI threads start the pulse timer, since the timer must be started on the UI thread.
    ''' </summary>
    Private Sub RefreshOnUiThread()
        If Me.InvokeRequired Then
            Dim d As New SimpleActionDelegate(AddressOf RefreshOnUiThread)
            Me.Invoke(d, New Object() {})
        Else
            StartStartPulseTimer()
        End If
    End Sub

#End Region

#Region "EDIT NETWORK - GATEWAY & LUMINAIRE & MODULE & WirelessIOnt"

    ''' <summary>
    ''' Routine which loads the Gateway into the controls of the Insert Gateway Tab
    ''' </summary>
    ''' <param name="parentGway">the Gateway to set up</param>
    ''' <Baseline>29 Aug. 2016</Baseline>
    Private Sub LoadGatewayIntoForm(parentGway As Gateway)

        Try

            Dim actionText = MultiLanguage.InterfaceText.GenericEmptyString


            ' The Tag holds the gateway so the save step can find which object is being edited.
            tabInsertGateway.Tag = parentGway

            ' The gateway's model code must already be in the combo. Otherwise an error is shown
            ' and the method exits, leaving the Tag set and the other fields unchanged.
            Dim cboxindex = cboxInsertGatewaySelectGateway.Items.IndexOf(parentGway.Model.Code)

            If cboxindex < 0 Then

                MessageBox.Show(EventTextMapper.msgParentGwayNotFound, EventTextMapper.titleError, MessageBoxButtons.OK, MessageBoxIcon.Error)

                Exit Sub
            Else
                cboxInsertGatewaySelectGateway.SelectedIndex = cboxindex
            End If

            ' The title and the connection field depend on the connection type. Any other type
            ' leaves the title empty.
            If parentGway.ConnType = GenDef.GatewayConnType.IP Then
                actionText = String.Format(MultiLanguage.InterfaceText.FormTextGatewayIPConnected, EventTextMapper.editGatewayTitleText, parentGway.Name, parentGway.IP, parentGway.Get_RT_status_Current_SID.ToString(MultiLanguage.InterfaceText.IntegerNumberFormat), parentGway.Get_RT_status_Current_RFChannel)
                txtoskInsertGatewayIP.Text = parentGway.IP
            ElseIf parentGway.ConnType = GenDef.GatewayConnType.FTDI Then
                actionText = String.Format(MultiLanguage.InterfaceText.FormTextGatewayFTConnected, EventTextMapper.editGatewayTitleText, parentGway.Name, parentGway.FTDI_Serial, parentGway.Get_RT_status_Current_SID.ToString(MultiLanguage.InterfaceText.IntegerNumberFormat), parentGway.Get_RT_status_Current_RFChannel)
                txtoskInsertGatewayFTSerialNumber.Text = parentGway.FTDI_Serial
            End If

            txtoskInsertGatewayName.Text = parentGway.Name

            lblInsertGatewayDevID.Visible = True
            txtoskInsertGatewayDevID.Visible = True
            txtoskInsertGatewayDevID.Enabled = False

            ' A Uid of 0 or less shows an empty, read-only device ID box.
            If parentGway.Uid > 0 Then
                txtoskInsertGatewayDevID.Text = parentGway.Uid.ToString(MultiLanguage.InterfaceText.IntegerNumberFormat)
            Else
                txtoskInsertGatewayDevID.Text = MultiLanguage.InterfaceText.GenericEmptyString
            End If
            lblInsertGatewayTitle.Text = actionText

            ' In edit mode, the Next button is relabelled for setting SID and RF channel, and
            ' Finish becomes save.
            btnInsertGatewayAddNext.Text = EventTextMapper.setSidRfBtnTitle
            btnInsertGatewayAddNext.Visible = True
            btnInsertGatewayAddFinish.Text = EventTextMapper.save

        Catch ex As Exception
            ShowToast(ex.Message)
            LogWriter1.WriteToErrorsLog(MultiLanguage.InterfaceText.GenericEmptyString, ex.Message & Environment.NewLine & ex.StackTrace)
        End Try

    End Sub


    ''' <summary>
    ''' Setup Insert New Point Tab with new luminaire parameters
    ''' </summary>
    ''' <param name="newLum">luminaire to associate</param>
    Private Sub LoadLuminaireIntoInsertPoint(newLum As WLessLuminaire)

        Try
            Dim actionText = MultiLanguage.InterfaceText.GenericEmptyString
            ' The luminaire is kept in the tab's Tag for the save step.
            tabInsertPoint.Tag = newLum

            Dim cboxindex As Integer

            ' A missing model leaves the combo with no selection (-1). A missing zone falls back
            ' to the first zone (index 0).
            cboxindex = cboxInsertPointSelectModel.Items.IndexOf(newLum.Model.Code)
            If cboxindex < 0 Then
                MessageBox.Show(EventTextMapper.msgLumModelNotFound, EventTextMapper.titleError, MessageBoxButtons.OK, MessageBoxIcon.Error)

                cboxindex = -1
            End If
            cboxInsertPointSelectModel.SelectedIndex = cboxindex

            cboxindex = cboxInsertPointSelectZone.Items.IndexOf(newLum.Zone.ToString)
            If cboxindex < 0 Then
                MessageBox.Show(EventTextMapper.msgLumZoneNotFound, EventTextMapper.titleError, MessageBoxButtons.OK, MessageBoxIcon.Error)

                cboxindex = 0
            End If

            cboxInsertPointSelectZone.SelectedIndex = cboxindex

            ' The parent gateway is the first gateway whose luminaire list holds this address.
            ' Addresses are the only key used.
            Dim parentGway As Gateway = Nothing
            For Each gway In MasterPanel1.Gateways
                If gway.WLessLuminairies.Find(Function(possibleLum) possibleLum.Address = newLum.Address) IsNot Nothing Then
                    parentGway = gway
                    Exit For
                End If
            Next
            If parentGway Is Nothing Then
                MsgBox(EventTextMapper.msgParentGwayNotFound)
            End If

            ' Without a parent gateway, the gateway combo is cleared to -1 rather than left on a
            ' previous selection.
            cboxindex = If(parentGway Is Nothing, -1, cboxInsertPointSelectGateway.Items.IndexOf(parentGway.Name))

            If cboxindex < 0 Then

                MessageBox.Show(EventTextMapper.msgParentGwayNotFound, EventTextMapper.titleError, MessageBoxButtons.OK, MessageBoxIcon.Error)

            End If
            cboxInsertPointSelectGateway.SelectedIndex = cboxindex


            actionText = String.Format(MultiLanguage.InterfaceText.FormTextLuminaire, EventTextMapper.editLuminaireX, newLum.Name, newLum.Address.ToString(MultiLanguage.InterfaceText.IntegerNumberFormat))

            txtoskInsertPointName.Text = newLum.Name
            chkInsertPointInstalled.Checked = newLum.Registered
            lblInsertPointTitle.Text = actionText
            txtoskInsertPointAddress.Text = newLum.Address.ToString(MultiLanguage.InterfaceText.IntegerNumberFormat)
            ' The address box is disabled and Next is hidden, so editing ends with a single save
            ' and keeps the address.
            txtoskInsertPointAddress.Enabled = False
            txtoskInsertPointNotes.Text = newLum.Notes
            btnInsertPointAddNext.Visible = False
            btnInsertPointAddFinish.Text = EventTextMapper.save

        Catch ex As Exception
            ShowToast(ex.Message)
            LogWriter1.WriteToErrorsLog(MultiLanguage.InterfaceText.GenericEmptyString, ex.Message & Environment.NewLine & ex.StackTrace)
        End Try

    End Sub

    ''' <summary>
    ''' Routine which associates the Extender to the controls in the Insert New Point  Tab
    ''' </summary>
    ''' <param name="newXtend">the new Extender to associate</param>
    ''' <remarks>
    ''' <Baseline>7 Sept. 2016</Baseline>
    ''' </remarks>
    Private Sub LoadExtenderIntoInsertPoint(newXtend As Extender)

        Try
            Dim actionText = MultiLanguage.InterfaceText.GenericEmptyString
            ' The extender goes into the same Tag and controls as a luminaire; no zone is set and
            ' the notes box is left as it was.
            tabInsertPoint.Tag = newXtend

            Dim cboxindex As Integer

            cboxindex = cboxInsertPointSelectModel.Items.IndexOf(newXtend.Model.Code)
            If cboxindex < 0 Then
                MessageBox.Show(EventTextMapper.msgLumModelNotFound, EventTextMapper.titleError, MessageBoxButtons.OK, MessageBoxIcon.Error)
                cboxindex = -1
            End If
            cboxInsertPointSelectModel.SelectedIndex = cboxindex

            ' The parent gateway is found by matching the address in each gateway's Extenders
            ' list, taking the first match.
            Dim parentGway As Gateway = Nothing
            For Each gway In MasterPanel1.Gateways
                If gway.Extenders.Find(Function(possibleExtender) possibleExtender.Address = newXtend.Address) IsNot Nothing Then
                    parentGway = gway
                    Exit For
                End If
            Next
            If parentGway Is Nothing Then
                MsgBox(EventTextMapper.msgParentGwayNotFound)
            End If

            cboxindex = If(parentGway Is Nothing, -1, cboxInsertPointSelectGateway.Items.IndexOf(parentGway.Name))

            If cboxindex < 0 Then
                MessageBox.Show(EventTextMapper.msgParentGwayNotFound, EventTextMapper.titleError, MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
            cboxInsertPointSelectGateway.SelectedIndex = cboxindex


            ' The luminaire title format is reused with the extender caption.
            actionText = String.Format(MultiLanguage.InterfaceText.FormTextLuminaire, EventTextMapper.editExtenderX, newXtend.Name, newXtend.Address.ToString(MultiLanguage.InterfaceText.IntegerNumberFormat))

            txtoskInsertPointName.Text = newXtend.Name
            chkInsertPointInstalled.Checked = newXtend.Registered
            lblInsertPointTitle.Text = actionText
            txtoskInsertPointAddress.Text = newXtend.Address.ToString(MultiLanguage.InterfaceText.IntegerNumberFormat)
            txtoskInsertPointAddress.Enabled = False
            btnInsertPointAddNext.Visible = False
            btnInsertPointAddFinish.Text = EventTextMapper.save

        Catch ex As Exception
            ShowToast(ex.Message)
            LogWriter1.WriteToErrorsLog(MultiLanguage.InterfaceText.GenericEmptyString, ex.Message & Environment.NewLine & ex.StackTrace)
        End Try

    End Sub

    ''' <summary>
    ''' Routine which associates the WirelessIO to the controls in the Insert New Point Tab
    ''' </summary>
    ''' <param name="newWirelessIO">the new WirelessIO to associate</param>
    Private Sub LoadWirelessIOIntoInsertPoint(newWirelessIO As WirelessIO)

        Try
            Dim actionText = MultiLanguage.InterfaceText.GenericEmptyString
            ' Same flow as the extender loader, searching each gateway's WirelessIOs list for the
            ' address.
            tabInsertPoint.Tag = newWirelessIO

            Dim cboxindex As Integer

            cboxindex = cboxInsertPointSelectModel.Items.IndexOf(newWirelessIO.Model.Code)
            If cboxindex < 0 Then
                MessageBox.Show(EventTextMapper.msgLumModelNotFound, EventTextMapper.titleError, MessageBoxButtons.OK, MessageBoxIcon.Error)
                cboxindex = -1
            End If
            cboxInsertPointSelectModel.SelectedIndex = cboxindex


            Dim parentGway As Gateway = Nothing
            For Each gway In MasterPanel1.Gateways
                If gway.WirelessIOs.Find(Function(possibleExtender) possibleExtender.Address = newWirelessIO.Address) IsNot Nothing Then
                    parentGway = gway
                    Exit For
                End If
            Next
            If parentGway Is Nothing Then
                MsgBox(EventTextMapper.msgParentGwayNotFound)
            End If

            cboxindex = If(parentGway Is Nothing, -1, cboxInsertPointSelectGateway.Items.IndexOf(parentGway.Name))

            If cboxindex < 0 Then
                MessageBox.Show(EventTextMapper.msgParentGwayNotFound, EventTextMapper.titleError, MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
            cboxInsertPointSelectGateway.SelectedIndex = cboxindex


            actionText = String.Format(MultiLanguage.InterfaceText.FormTextLuminaire, EventTextMapper.editWirelessIOX, newWirelessIO.Name, newWirelessIO.Address.ToString(MultiLanguage.InterfaceText.IntegerNumberFormat))

            txtoskInsertPointName.Text = newWirelessIO.Name
            chkInsertPointInstalled.Checked = newWirelessIO.Registered
            lblInsertPointTitle.Text = actionText
            txtoskInsertPointAddress.Text = newWirelessIO.Address.ToString(MultiLanguage.InterfaceText.IntegerNumberFormat)
            txtoskInsertPointAddress.Enabled = False
            btnInsertPointAddNext.Visible = False
            btnInsertPointAddFinish.Text = EventTextMapper.save

        Catch ex As Exception
            ShowToast(ex.Message)
            LogWriter1.WriteToErrorsLog(MultiLanguage.InterfaceText.GenericEmptyString, ex.Message & Environment.NewLine & ex.StackTrace)
        End Try

    End Sub

#End Region

#Region "FLOOR PLANS"

    ''' <summary>
    ''' Switches to the reorder tab; the grid is expected to be filled already.
    ''' </summary>
    Private Sub ShowFloorPlansReorderTab() Handles ovlFloorPlansReorderPlans.Click
        tbcMainTabs.SelectedTab = tabFloorPlansReorder
    End Sub

    Private Sub OnFloorPlansReorderMoveUpClick(sender As Object, e As EventArgs) Handles btnFloorPlansReorderMoveUp.Click
        MoveFloorPlansReorderRow(-1)
    End Sub

    Private Sub OnFloorPlansReorderMoveDownClick(sender As Object, e As EventArgs) Handles btnFloorPlansReorderMoveDown.Click
        MoveFloorPlansReorderRow(1)
    End Sub

    ''' <summary>
    ''' Swaps the selected row with its neighbour above (-1) or below (+1) and keeps it selected.
    ''' </summary>
    Private Sub MoveFloorPlansReorderRow(offset As Integer)
        ' Nothing happens with no selection. Only the first selected row moves.
        If dgvFloorPlansReorderList.SelectedRows.Count < 1 Then Exit Sub
        Dim row As DataGridViewRow = dgvFloorPlansReorderList.SelectedRows(0)
        Dim newIndex As Integer = row.Index + offset
        ' The move is refused past either end and onto the grid's new-row placeholder.
        If newIndex < 0 OrElse newIndex >= dgvFloorPlansReorderList.Rows.Count OrElse dgvFloorPlansReorderList.Rows(newIndex).IsNewRow Then Exit Sub
        ' After Remove, the rows below shift up one, so inserting at the old index plus offset
        ' swaps with the neighbour. For example, moving row 2 down removes it, the old row 3
        ' becomes 2, and the insert at 3 places it after that row.
        dgvFloorPlansReorderList.Rows.Remove(row)
        dgvFloorPlansReorderList.Rows.Insert(newIndex, row)
        ' Removing the row drops its selection, so it is selected again for repeated clicks.
        dgvFloorPlansReorderList.ClearSelection()
        row.Selected = True
    End Sub

    Private Sub OnFloorPlansReorderApplyClick(sender As Object, e As EventArgs) Handles btnFloorPlansReorderApply.Click
        ' Each row keeps its floor-plan TabPage in Tag; the pages are put back in row order.
        Dim orderedPages As New List(Of TabPage)
        ' This list runs parallel to orderedPages so each page gets its own Tag back by index.
        Dim savedTags As New List(Of Object)
        For Each row As DataGridViewRow In dgvFloorPlansReorderList.Rows
            Dim page As TabPage = TryCast(row.Tag, TabPage)
            If page IsNot Nothing Then
                orderedPages.Add(page)
                savedTags.Add(page.Tag)
                ' A tagged page keeps its signs while it is off the tab control
                ' (OnFloorPlanTabControlRemoved); the tags are put back afterwards.
                page.Tag = GenDef.g_sKey_SORTING_TAB_TAG
            End If
        Next
        ' The tab control is rebuilt only when every page has a row. Otherwise the order is left
        ' unchanged, but the tags are still restored.
        If orderedPages.Count = tbcFloorPlans.TabPages.Count Then
            tbcFloorPlans.TabPages.Clear()
            tbcFloorPlans.TabPages.AddRange(orderedPages.ToArray())
        End If
        For i As Integer = 0 To orderedPages.Count - 1
            orderedPages(i).Tag = savedTags(i)
        Next
        ShowFloorPlansTab()
    End Sub

    Private Sub OnFloorPlansReorderCancelClick(sender As Object, e As EventArgs) Handles btnFloorPlansReorderCancel.Click
        ShowFloorPlansTab()
    End Sub

    ''' <summary>
    ''' Paints each row's number in its header. Errors during painting are shown and logged, not
    ''' raised from the paint event.
    ''' </summary>
    Private Sub OnFloorPlansReorderRowPostPaint(sender As Object, e As DataGridViewRowPostPaintEventArgs) Handles dgvFloorPlansReorderList.RowPostPaint
        Try
            PaintRowHeaderNumber(dgvFloorPlansReorderList, e)
        Catch ex As Exception
            ShowToast(ex.Message)
            LogWriter1.WriteToErrorsLog(MultiLanguage.InterfaceText.GenericEmptyString, ex.Message & Environment.NewLine & ex.StackTrace)
        End Try
    End Sub

#End Region

#Region "EVENT DETAILS TAB"

    ''' <summary>
    ''' Goto Event Details and show the given ReceivedEvent
    ''' </summary>
    ''' <param name="id">the event to be displayed</param>
    Private Sub ShowEventDetails(id As ReceivedEvent)

        ' The tab is selected before the details are filled in.
        tbcMainTabs.SelectedTab = tabEventDetails
        ShowEventDetails2(id)

    End Sub

#End Region

#Region "INFO"

    Private Sub ShowInfoTab()
        tbcMainTabs.SelectedTab = tabInfo
    End Sub
#End Region

#Region "EVRALOR TABLET"


    Private Sub ShowEvralorTabletInfoTab()
        tbcMainTabs.SelectedTab = tabEvralorTabletInfo
    End Sub

#End Region

#Region "LUMINAIRES LISTING"

    ''' <summary>
    ''' Insert luminaires from MasterPanel
    ''' </summary>
    ''' <param name="ds">one filter to apply</param>
    Private Sub PopulateLuminairesGrid(ds As LuminaireFilter, Optional searchstr As String = "")

        Try

            ' The filter is kept in the panel's Tag so later refreshes reuse it.
            dbpLuminairesFilters.Tag = ds

            ' The grid is cleared first, so the filtered rows replace rather than append to the
            ' previous list.
            DGVpoints.Rows.Clear()

            Dim visiblerows As List(Of DataGridViewRow) = FilteredLuminaireRows(ds, searchstr)
            ' we now have a collection of rows to show in Luminaires tab for this filter

            For Each r In visiblerows
                DGVpoints.Rows.Add(r)
            Next

        Catch ex As Exception
            ShowToast(ex.Message)
            LogWriter1.WriteToErrorsLog(MultiLanguage.InterfaceText.GenericEmptyString, ex.Message & Environment.NewLine & ex.StackTrace)
        End Try

    End Sub

    ''' <summary>
    ''' Stores the filter, then refreshes with the trimmed text of the search box.
    ''' </summary>
    Private Sub FilterLuminairesBySearch(ds As LuminaireFilter, Optional searchstr As String = "")

        Try

            dbpLuminairesFilters.Tag = ds

            RefreshLuminairesGrid(Trim(txtoskLuminairesSearchbox.Text))

        Catch ex As Exception
            ShowToast(ex.Message)
            LogWriter1.WriteToErrorsLog(MultiLanguage.InterfaceText.GenericEmptyString, ex.Message & Environment.NewLine & ex.StackTrace)
        End Try

    End Sub


#End Region

End Class
End Namespace
