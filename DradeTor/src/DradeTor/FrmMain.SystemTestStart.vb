' Drives the form's system tests (lamp test, battery test, forced emergency) and keeps one test at
' a time by storing the running command's name in tabSystemTest.Tag. RequestSystemTest builds the
' lamp or battery test UI, whose task starter sets the Tag, launches a background task and starts
' a 300 ms Windows Forms poll timer. RunScheduledSystemTest sends the start command itself and
' hands its timing values to a 500 ms poll timer through scheduledTestContext. The lamp-test
' worker function sends start commands, falls back to status requests and then sends stop
' commands; UpdateTestCounters and the pulse-timer Safe methods marshal its updates onto the UI
' thread. The reset and completion methods clear the Tag, empty the shared status counters, remove
' the spinner and re-enable tmrPerformScheduledTests, and Option Compare Text makes the = string
' comparisons on the Tag case-insensitive.
Option Compare Text

#Region " Imports "
Imports App
#End Region

Namespace DradeTor
Partial Public Class FrmMain
    Inherits System.Windows.Forms.Form


#Region " Configuration Forced Emergency"
    ''' <summary>
    ''' Decides from tabSystemTest.Tag whether the requested test may start. A Nothing Tag means
    ''' idle, so the system-test tab is shown and the matching set-up runs; a Tag equal to the
    ''' requested command's name only brings the tab forward again; any other Tag means a different
    ''' test is running, and a message names it.
    ''' </summary>
    Private Sub RequestSystemTest(ByVal current_command As GenDef.Command)

        If Me.tabSystemTest.Tag = Nothing Then
            Me.tbcMainTabs.SelectedTab = Me.tabSystemTest

            ' Only these three commands start anything; any other command with an idle Tag just
            ' switches to the tab.
            If current_command = GenDef.Command._START_LAMP_TEST Then
                Me.BeginLampTestUi()
            ElseIf current_command = GenDef.Command._START_BATTERY_TEST Then
                Me.BeginBatteryTestUi()
            ElseIf current_command = GenDef.Command._FORCED_EMERGENCY Then
                Me.PrepareForcedEmergencyView()
            End If
        ElseIf Me.tabSystemTest.Tag = current_command.ToString Then
            Me.tbcMainTabs.SelectedTab = Me.tabSystemTest
        ElseIf Me.tabSystemTest.Tag.ToString.Contains(GenDef.Command._START_LAMP_TEST.ToString) Then
            MessageBox.Show(EventTextMapper.msgLampTestRunning)
        ElseIf Me.tabSystemTest.Tag.ToString.Contains(GenDef.Command._START_BATTERY_TEST.ToString) Then
            MessageBox.Show(EventTextMapper.msgBatTestRunning)
        ElseIf Me.tabSystemTest.Tag.ToString.Contains(GenDef.Command._FORCED_EMERGENCY.ToString) Then
            MessageBox.Show(EventTextMapper.msgForcedEmergencyRunning)
        Else
            ' Reached when the Tag holds text naming none of the three test commands.
            MessageBox.Show(Global.My.Resources.sysTestNotRunning)
        End If
    End Sub
#End Region

    Private Sub ShowOtherOptionsTab()
        Me.tbcMainTabs.SelectedTab = Me.tabOtherOptions
    End Sub
    Private Sub ShowOtherDevicesTab()
        Me.tbcMainTabs.SelectedTab = Me.tabOtherDevices

    End Sub

#Region " System Test "

    ''' <summary>
    ''' Sets up the lamp-test view and starts the test task. The spinner is named
    ''' Utils.testOverlayName so ResetLampTestState and LampTestWorkerCompleted can later remove it
    ''' by that key, and it is looked up by the same name to bring it above the overlay's other
    ''' controls.
    ''' </summary>
    Private Sub BeginLampTestUi()

        Dim system_lamp_test_ongoing As New PictureBox
        system_lamp_test_ongoing.Image = LocalizedImages.loading_green
        system_lamp_test_ongoing.SizeMode = PictureBoxSizeMode.Zoom
        system_lamp_test_ongoing.Size = New Size(33, 33)
        system_lamp_test_ongoing.Name = Utils.testOverlayName
        Me.ovlAllCommandsStartLampTest.Controls.Add(system_lamp_test_ongoing)
        Me.ovlAllCommandsStartLampTest.Controls(Utils.testOverlayName).BringToFront()

        Me.lblSystemTestTitle.Text = EventTextMapper.lampTestRunning
        Me.lblSystemTestTxStartTestCounter.Text = EventTextMapper.lblSentStartLampSystemTestText

        ' The pulse timers also reset these images, so every write to the two
        ' pulse images goes through this semaphore.
        Me.sem_pulse_image_draw.WaitOne()
        Me.picboxSystemTestTxStartTestCmd.Image = RX_pulse_Locked_Off
        Me.sem_pulse_image_draw.Release()

        Me.sem_pulse_image_draw.WaitOne()
        Me.picboxSystemTestTxStopTestCmd.Image = RX_pulse_Locked_Off
        Me.sem_pulse_image_draw.Release()

        ' The Integer 0 is converted to the text "0"; both counters restart for each manual lamp
        ' test.
        Me.lblLampTestTxStartLampTestCounterValue.Text = 0
        Me.lblLampTestTxStopTestCounterValue.Text = 0

        ' StartLampTestTask sets the Tag, so the test already counts as running before the points
        ' overlays are switched below.
        Me.StartLampTestTask()

        ' A lamp test shows only the lamp-test-made points and resets them to 0;
        ' BeginBatteryTestUi shows the other two overlays instead.
        Me.ovlSystemTestNotFullyChargedPoints.Visible = False
        Me.ovlSystemTestLampTestMadePoints.Visible = True
        Me.ovlSystemTestLampTestMadePoints.Value = 0
        Me.ovlSystemTestInTestPoints.Visible = False

        ' The cancel button and the status-count diagnostics are shown only with debug features
        ' on; the Else branch hides them explicitly so an earlier visible state does not carry
        ' over.
        If EventTextMapper.Debug_Features_ON = True Then

            Me.btnSystemTestLampTestCancel.Visible = True

            Me.ovlSystemTestAllStatusRXcount.Visible = True
            Me.ovlSystemTestUIDsSentStatusCount.Visible = True
            Me.lbSystemTestUIDsSentStatus.Visible = True
            Me.lblSystemTestUIDsSentStatus.Visible = True
        Else

            Me.btnSystemTestLampTestCancel.Visible = False

            Me.ovlSystemTestAllStatusRXcount.Visible = False
            Me.ovlSystemTestUIDsSentStatusCount.Visible = False
            Me.lbSystemTestUIDsSentStatus.Visible = False
            Me.lblSystemTestUIDsSentStatus.Visible = False
        End If

    End Sub
    ''' <summary>
    ''' Creates a fresh CancellationTokenSource for each run, replacing the previous one, and passes
    ''' its token into RunSystemLampTest on a thread-pool task.
    ''' </summary>
    Private Sub StartLampTestTask()

        Dim token As System.Threading.CancellationToken

        Me.SystemLampTestTaskCancellationToken = New System.Threading.CancellationTokenSource()
        token = Me.SystemLampTestTaskCancellationToken.Token

        Try

            Dim trigger_calling_start_timer As System.Windows.Forms.Timer


            ' The Tag is set before the task starts so any RequestSystemTest or
            ' RunScheduledSystemTest call during the run sees a test in progress. The shared
            ' status counter and UID list are emptied so counts from an earlier lamp test are not
            ' carried over.
            Me.tabSystemTest.Tag = GenDef.Command._START_LAMP_TEST.ToString
            EventTextMapper.Status_packets_received_on_systemLampTest = 0
            EventTextMapper.UIDs_that_sent_status_on_systemLampTest.Clear()
            EventTextMapper.UIDs_that_sent_status_on_systemLampTest.TrimExcess()
            ' While the task runs, each tick of this 300 ms timer shows its status counters; the
            ' poll stops itself when the task ends (as the forced-emergency timer does).
            trigger_calling_start_timer = New System.Windows.Forms.Timer
            trigger_calling_start_timer.Interval = 300
            ' The holder keeps the poll timer together with a LampTestTask state that points back
            ' at this form; the Tick handler is bound to that holder instance.
            Dim statusPoll As New LampTestTimerHolder With {.StatusPollTimer = trigger_calling_start_timer, .State = New LampTestTask(Nothing) With {.Owner = Me}}
            AddHandler trigger_calling_start_timer.Tick, AddressOf statusPoll.UpdateSystemTestStatus


            Me.SystemLampTestTask = System.Threading.Tasks.Task.Factory.StartNew(Sub() Me.RunSystemLampTest(token))
            ' The timer starts only after the task has been created, so the first tick comes at
            ' least 300 ms after the task began.
            trigger_calling_start_timer.Start()
        Catch ex As OperationCanceledException

            ' If cancellation surfaces while starting, the state is rolled back so the Tag no
            ' longer blocks new tests.
            Me.ResetLampTestState()
            SystemLampTestTaskRunning = False
        End Try
    End Sub
    ''' <summary>
    ''' Returns the form to idle after a lamp test, re-calling itself through Invoke when reached
    ''' from another thread because it changes controls. It clears the Tag that blocks new tests,
    ''' empties the shared status counters, re-enables the start-lamp-test overlay, removes the
    ''' spinner added by BeginLampTestUi and turns the scheduled-test timer back on.
    ''' </summary>
    Private Sub ResetLampTestState()
        If Me.InvokeRequired Then
            Me.Invoke(New SimpleActionDelegate(AddressOf ResetLampTestState))
            Return
        End If

        Me.tabSystemTest.Tag = Nothing
        EventTextMapper.Status_packets_received_on_systemLampTest = 0
        EventTextMapper.UIDs_that_sent_status_on_systemLampTest.Clear()
        EventTextMapper.UIDs_that_sent_status_on_systemLampTest.TrimExcess()
        Me.ovlAllCommandsStartLampTest.Enabled = True
        ' RemoveByKey does nothing when no control has that name, so a second reset leaves the
        ' overlay unchanged.
        Me.ovlAllCommandsStartLampTest.Controls.RemoveByKey(Utils.testOverlayName)
        Me.tmrPerformScheduledTests.Enabled = True
        Me.ShowHomeTab()
    End Sub
    ''' <summary>
    ''' Starts a scheduled lamp or battery test without its own worker: it builds the UI, sends the
    ''' start command once to all gateways, then stores timing values in scheduledTestContext for
    ''' the 500 ms HandleTick timer. Nothing happens while a test is running, because the Tag is
    ''' then not Nothing.
    ''' </summary>
    Private Sub RunScheduledSystemTest(ByVal current_command As GenDef.Command)
        ' Start a new system test only when no system test is running

        If Me.tabSystemTest.Tag Is Nothing Then

            ' Only the minute fields of these dates are used: a minute of 7 gives
            ' saved_current_time = 7 * 1000 * 60 = 420000 ms, and empty_date (minute 0) is passed
            ' on as the context's StartTime.
            Dim saved_current_date As Date = New Date(2000, 1, 1, 0, 7, 0)
            Dim empty_date As Date = New Date(2000, 1, 1, 0, 0, 0)
            Dim saved_current_time As Integer = saved_current_date.Minute * 1000 * 60
            Dim wk_sw As New Stopwatch
            Dim test_timeout As Long = 60000
            ' With minute 7 this is (7 - 4) * 60000 + 30000 = 210000 ms, and next_command_after
            ' below is 60000 + 15000 = 75000 ms.
            Dim timeout_check_after As Integer = (saved_current_date.Minute - 4) * 1000 * 60 + 30000
            Dim next_command_after As Long = test_timeout + 15000
            Dim trigger_calling_start_timer As System.Windows.Forms.Timer


            Dim number_of_calls_to_start_command As Integer = 0
            Dim number_of_calls_to_stop_command As Integer = 0



            Dim step_name As String
            ' Any command other than the lamp test logs the battery-test step name.
            If current_command = GenDef.Command._START_LAMP_TEST Then
                step_name = My.Resources.Msg_SystemTest_StartLamptest
            Else
                step_name = My.Resources.Msg_SystemTest_StartBatTest
            End If

            EventTextMapper.LogWriter1.SystemTestProcessUpdate_Log(My.Resources.Msg_SystemTest_Start & step_name & My.Resources.Msg_SystemTest_in_progress)

            trigger_calling_start_timer = New System.Windows.Forms.Timer
            trigger_calling_start_timer.Interval = 500
            AddHandler trigger_calling_start_timer.Tick, AddressOf HandleTick

            Dim system_lamp_test_ongoing As New PictureBox
            system_lamp_test_ongoing.Image = LocalizedImages.loading_green
            system_lamp_test_ongoing.SizeMode = PictureBoxSizeMode.Zoom
            system_lamp_test_ongoing.Size = New Size(33, 33)
            system_lamp_test_ongoing.Name = Utils.testOverlayName
            ' For a command that is neither lamp nor battery test, no spinner is added and no
            ' command is sent below, but the Tag is still set and the poll timer still started.
            If current_command = GenDef.Command._START_LAMP_TEST Then


                Me.ovlAllCommandsStartLampTest.Controls.Add(system_lamp_test_ongoing)
                Me.ovlAllCommandsStartLampTest.Controls(Utils.testOverlayName).BringToFront()

                Me.lblSystemTestTitle.Text = EventTextMapper.lampTestRunning
                Me.lblSystemTestTxStartTestCounter.Text = EventTextMapper.lblSentStartLampSystemTestText
            ElseIf current_command = GenDef.Command._START_BATTERY_TEST Then

                Me.ovlAllCommandsStartBatTest.Controls.Add(system_lamp_test_ongoing)
                Me.ovlAllCommandsStartBatTest.Controls(Utils.testOverlayName).BringToFront()

                Me.lblSystemTestTitle.Text = EventTextMapper.batteryTestRunning
                Me.lblSystemTestTxStartTestCounter.Text = EventTextMapper.lblSentStartBatterySystemTestText
            End If

            ' Both pulse images are set to their off state under the semaphore shared with the
            ' pulse timers' Elapsed handlers.
            Me.sem_pulse_image_draw.WaitOne()
            Me.picboxSystemTestTxStartTestCmd.Image = RX_pulse_Locked_Off
            Me.sem_pulse_image_draw.Release()

            Me.sem_pulse_image_draw.WaitOne()
            Me.picboxSystemTestTxStopTestCmd.Image = RX_pulse_Locked_Off
            Me.sem_pulse_image_draw.Release()


            Me.lblLampTestTxStartLampTestCounterValue.Text = number_of_calls_to_start_command
            Me.lblLampTestTxStopTestCounterValue.Text = number_of_calls_to_stop_command


            ' The Tag is set before SendCommand, so the test counts as running from here on.
            Me.tabSystemTest.Tag = current_command.ToString

            If current_command = GenDef.Command._START_LAMP_TEST Then

                SendCommand(Me.ovlAllCommandsStartLampTest, GenDef.Command._START_LAMP_TEST, AllGatewaysModule, DefaultTimeToSend, False, GenDef.ModuleCommand._DO_NOTHING, 0, 0, 0UI, 0UI, 0UI, 0)
                EventTextMapper.LogWriter1.SystemTestProcessUpdate_Log(My.Resources.Msg_SystemTest_StartLamptest_Sent)
            ElseIf current_command = GenDef.Command._START_BATTERY_TEST Then

                SendCommand(Me.ovlAllCommandsStartBatTest, GenDef.Command._START_BATTERY_TEST, AllGatewaysModule, DefaultTimeToSend, False, GenDef.ModuleCommand._DO_NOTHING, 0, 0, 0UI, 0UI, 0UI, 0)
                EventTextMapper.LogWriter1.SystemTestProcessUpdate_Log(My.Resources.Msg_SystemTest_StartBatTest_Sent)
            End If

            ' The counter becomes 1 after this single send and is copied into the context below as
            ' LampTestStartCount.
            number_of_calls_to_start_command += 1

            Me.lblLampTestTxStartLampTestCounterValue.Text = number_of_calls_to_start_command

            ' The start pulse is lit directly, without the InvokeRequired check that
            ' StartStartPulseTimerSafe adds.
            StartStartPulseTimer()

            wk_sw.Start()

            ' The stopwatch, the poll timer and the timing values (420000, 210000, 75000 and 60000
            ' ms) go into the scheduledTestContext field with a state recording the active command
            ' and this form. The stopwatch was started just before, so its elapsed time begins at
            ' the send.
            scheduledTestContext = New LampTestTimerContext(Nothing) With {.ElapsedTimer = wk_sw, .TestDurationMs = saved_current_time, .StartTime = empty_date, .PollTimer = trigger_calling_start_timer, .CountdownStart = saved_current_date, .NextCheckMs = timeout_check_after, .NextRequestMs = next_command_after, .FaultDeadlineMs = test_timeout, .LampTestStartCount = number_of_calls_to_start_command, .LampTestStopCount = number_of_calls_to_stop_command, .State = New ScheduledTestState(Nothing) With {.ActiveCommand = current_command, .Owner = Me}}
            trigger_calling_start_timer.Start()
        End If
    End Sub


    ''' <summary>
    ''' Runs the lamp test in three phases. First it polls every 500 ms, repeating start commands
    ''' until every luminaire reports its lamp test made, 540000 ms pass or nine broadcast or status
    ''' rounds were sent. Then it sends one stop command, waits 60 s and sends a final stop. It
    ''' returns False with e.Cancel set as soon as the worker reports CancellationPending, and True
    ''' after the final stop.
    ''' </summary>
    Private Function LampTestWorkerDoWork(ByVal sender As Object, ByVal e As System.ComponentModel.DoWorkEventArgs) As Object
        Dim bck_wrk_task_system_test As System.ComponentModel.BackgroundWorker = CType(sender, System.ComponentModel.BackgroundWorker)

        Dim testCurrentDuration As New Stopwatch

        ' The countdown shown is test_duration minus elapsed time, so it starts at 10:30 and falls
        ' as the stopwatch runs; testTimeout's minute 9 gives testTimeoutMilis = 9 * 60000 =
        ' 540000 ms.
        Dim test_duration As New Date(2000, 1, 1, 0, 10, 30)
        Dim empty_date As New Date(2000, 1, 1, 0, 0, 0)

        Dim testTimeout As New Date(2000, 1, 1, 0, 9, 0)
        Dim testTimeoutMilis As Long = testTimeout.Minute * 1000 * 60
        Dim current_command_retrans_number As String
        Dim number_of_calls_to_start As Integer = 0
        Dim number_of_calls_to_stop As Integer = 0
        Dim flag_observed_after_statClear_start_commands As Boolean

        ' The retransmit state is held as a command name string and switches between the
        ' start-lamp-test and request-status names.
        Dim current_command_resending As GenDef.Command = GenDef.Command._START_LAMP_TEST

        current_command_retrans_number = current_command_resending.ToString
        Dim give_up_all_devices_faulty_test As Integer = 0
        ' give_up_all_devices_faulty_test counts broadcasts and status requests only, not unicast
        ' sends, and ends the first phase at 9.
        flag_observed_after_statClear_start_commands = True

        EventTextMapper.LogWriter1.SystemTestProcessUpdate_Log(My.Resources.Msg_Task_system_lamp_test_starts)
        testCurrentDuration.Start()

        For Each gw_iterate As Gateway In EventTextMapper.MasterPanel1.Gateways
            If gw_iterate.Registered = True Then

                ' Luminaires already marked lamp-test-made get bit &H40 of their module flags
                ' cleared before the test, e.g. "C5" parses to &HC5, and And &HBF leaves &H85,
                ' written back with the hex format.
                For Each lum_iterate As WLessLuminaire In gw_iterate.WLessLuminairies
                    If lum_iterate.Registered = True AndAlso lum_iterate.Status IsNot Nothing AndAlso lum_iterate.Status.LampTestMade = True Then

                        Dim _curr_mod_flag As Byte
                        _curr_mod_flag = Convert.ToByte(lum_iterate.Status.Module_Type_And_Flags_Hex, 16)
                        lum_iterate.Status.Module_Type_And_Flags_Hex = (_curr_mod_flag And &HBF).ToString(Utils.HexadecimalStringFormat)

                    End If
                Next
            End If


        Next


        ' Starts at 0, so the first pass after the initial 500 ms sleep already sends a command.
        Dim stat_cleared_for_tstart_retrans_next_action_time As Long = 0

        While True

            ' Each cycle sleeps 500 ms, checks for cancellation, then refreshes the counters and
            ' countdown on the UI thread.
            Threading.Thread.Sleep(500)

            If bck_wrk_task_system_test.CancellationPending = True Then

                e.Cancel = True
                Return False
            End If


            Dim test_time_remaining As Date = test_duration - testCurrentDuration.Elapsed
            UpdateTestCounters(number_of_calls_to_start, number_of_calls_to_stop, test_time_remaining, flag_observed_after_statClear_start_commands)

            ' The first phase ends when every luminaire counts as lamp-test-made, more than 540000
            ' ms have elapsed, or nine counted rounds were sent. Only the all-made case logs the
            ' no-fault result; a timeout or the round limit logs a fault result.
            If EventTextMapper.MasterPanel1.LuminairesCount = EventTextMapper.MasterPanel1.LampTestMadeLuminairesCount OrElse
        testCurrentDuration.ElapsedMilliseconds > testTimeoutMilis OrElse give_up_all_devices_faulty_test = 9 Then

                If EventTextMapper.MasterPanel1.LuminairesCount = EventTextMapper.MasterPanel1.LampTestMadeLuminairesCount Then
                    AddSystemEvent(GenDef.eventCategoryType.GENERAL_EVENT, My.Resources.SysTestStarted, GenDef.eventSource.SOURCE_SYSTEM, GenDef.eventDescription.LAMP_TEST_RESULT_OK)
                    EventTextMapper.LogWriter1.SystemTestProcessUpdate_Log(My.Resources.Msg_SystemTest_StartLamptest_ENDED_NO_FAULT)
                    Exit While
                Else
                    AddSystemEvent(GenDef.eventCategoryType.GENERAL_EVENT, My.Resources.SysTestStarted, GenDef.eventSource.SOURCE_SYSTEM, GenDef.eventDescription.LAMP_TEST_RESULT_FAULT)
                    EventTextMapper.LogWriter1.SystemTestProcessUpdate_Log(My.Resources.Msg_SystemTest_StartLamptest_ENDED_WITH_FAULT)
                    Exit While
                End If

            End If

            ' Acts only once elapsed time passes the next scheduled action time, which the step
            ' below moves forward after each action.
            If testCurrentDuration.ElapsedMilliseconds > stat_cleared_for_tstart_retrans_next_action_time Then

                Select Case current_command_retrans_number
                    Case GenDef.Command._START_LAMP_TEST.ToString

                        ' Ratio of made luminaires, e.g. 30 of 120 gives 0.25. If both counts were
                        ' zero the exit check above would already have ended the loop, so this
                        ' division is not reached with 0 / 0.
                        Dim _test_status_percentage As Double = EventTextMapper.MasterPanel1.LampTestMadeLuminairesCount / EventTextMapper.MasterPanel1.LuminairesCount
                        ' Below the configured minimum the start command is broadcast to all
                        ' gateways; otherwise it goes only to luminaires still lacking a made lamp
                        ' test.
                        If _test_status_percentage < EventTextMapper.LampTestMinPercentageForUnicast Then

                            SendCommand(Nothing, GenDef.Command._START_LAMP_TEST, AllGatewaysModule, DefaultTimeToSend, False, GenDef.ModuleCommand._DO_NOTHING, 0, 0, 0UI, 0UI, 0UI, 0)

                            number_of_calls_to_start += 1
                            give_up_all_devices_faulty_test += 1

                            Me.UpdateTestCounters(number_of_calls_to_start, number_of_calls_to_stop, test_duration - testCurrentDuration.Elapsed, flag_observed_after_statClear_start_commands)

                            StartStartPulseTimerSafe()

                            EventTextMapper.LogWriter1.SystemTestProcessUpdate_Log(My.Resources.Msg_Task_system_lamp_test_send_start_all_gw_not_down80 & testCurrentDuration.ElapsedMilliseconds.ToString)


                        Else
                            For Each gw_iterate As Gateway In EventTextMapper.MasterPanel1.Gateways
                                If gw_iterate.Registered = True Then
                                    For Each lum_iterate As WLessLuminaire In gw_iterate.WLessLuminairies
                                        ' Status?.LampTestMade yields Nothing when Status is
                                        ' Nothing, which If treats as False, so luminaires without
                                        ' a status are skipped. Each unicast waits 1 s first, and
                                        ' each send adds to the start counter but not to the round
                                        ' counter.
                                        If lum_iterate.Registered = True AndAlso lum_iterate.Status?.LampTestMade = False Then


                                            Threading.Thread.Sleep(1000)
                                            SendCommand(Nothing, GenDef.Command._START_LAMP_TEST, lum_iterate.Address.ToString(HexadecimalStringFormat), DefaultTimeToSend, False, GenDef.ModuleCommand._DO_NOTHING, 0, 0, 0UI, 0UI, 0UI, 0)

                                            number_of_calls_to_start += 1

                                            Me.UpdateTestCounters(number_of_calls_to_start, number_of_calls_to_stop, test_duration - testCurrentDuration.Elapsed, flag_observed_after_statClear_start_commands)

                                            StartStartPulseTimerSafe()

                                            EventTextMapper.LogWriter1.SystemTestProcessUpdate_Log(My.Resources.Msg_Task_system_lamp_test_send_start_gw_down80 & testCurrentDuration.ElapsedMilliseconds.ToString)

                                        End If
                                    Next
                                End If
                            Next
                        End If

                    ' A status request also raises number_of_calls_to_start, so the start counter
                    ' shown includes these requests, and it counts as a round toward the limit of
                    ' 9.
                    Case GenDef.Command._REQUEST_STATUS.ToString
                        SendCommand(Nothing, GenDef.Command._REQUEST_STATUS, AllGatewaysModule, DefaultTimeToSend, False, GenDef.ModuleCommand._DO_NOTHING, 0, 0, 0UI, 0UI, 0UI, 0)


                        number_of_calls_to_start += 1
                        give_up_all_devices_faulty_test += 1

                        Me.UpdateTestCounters(number_of_calls_to_start, number_of_calls_to_stop, test_duration - testCurrentDuration.Elapsed, flag_observed_after_statClear_start_commands)

                        StartStartPulseTimerSafe()

                        EventTextMapper.LogWriter1.SystemTestProcessUpdate_Log(My.Resources.Msg_Task_system_lamp_test_request_status & testCurrentDuration.ElapsedMilliseconds.ToString)

                End Select

                ' Traced with broadcasts from 0: sends near 0, 80000 and 160000 ms bring the count
                ' to 3, each adding 80000; every later action adds 60000, e.g. 240000 then 300000.
                If number_of_calls_to_start <= 3 Then
                    stat_cleared_for_tstart_retrans_next_action_time += 80000
                Else
                    stat_cleared_for_tstart_retrans_next_action_time += 60000
                End If

                ' After the third start the state moves to a status request, and a status request
                ' always switches back to start, so from then on starts and status requests
                ' alternate.
                If current_command_retrans_number = GenDef.Command._START_LAMP_TEST.ToString And number_of_calls_to_start >= 3 Then
                    current_command_retrans_number = GenDef.Command._REQUEST_STATUS.ToString
                ElseIf current_command_retrans_number = GenDef.Command._REQUEST_STATUS.ToString Then
                    current_command_retrans_number = GenDef.Command._START_LAMP_TEST.ToString
                End If


            End If

        End While

        ' The first stop command is scheduled 30 s after the first phase ends, and the flag passed
        ' to UpdateTestCounters becomes False for the stop phases.
        stat_cleared_for_tstart_retrans_next_action_time = testCurrentDuration.ElapsedMilliseconds + 30000
        testTimeoutMilis = testCurrentDuration.ElapsedMilliseconds + 180000
        flag_observed_after_statClear_start_commands = False

        Threading.Thread.Sleep(1000)

        ' This loop has no sleep; it spins, checking cancellation and refreshing the counters,
        ' until the 30 s mark, then sends one stop command and exits because the stop count has
        ' reached 1.
        While True
            If bck_wrk_task_system_test.CancellationPending = True Then

                e.Cancel = True
                Return False
            End If

            If testCurrentDuration.ElapsedMilliseconds > stat_cleared_for_tstart_retrans_next_action_time Then
                SendCommand(Nothing, GenDef.Command._STOP_TEST, AllGatewaysModule, DefaultTimeToSend, False, GenDef.ModuleCommand._DO_NOTHING, 0, 0, 0UI, 0UI, 0UI, 0)

                StartStopPulseTimerSafe()

                number_of_calls_to_stop += 1
                stat_cleared_for_tstart_retrans_next_action_time += 1000

                EventTextMapper.LogWriter1.SystemTestProcessUpdate_Log(My.Resources.Msg_Task_system_lamp_test_stops_send_first + testCurrentDuration.ElapsedMilliseconds.ToString)
            End If

            UpdateTestCounters(number_of_calls_to_start, number_of_calls_to_stop, test_duration - testCurrentDuration.Elapsed, flag_observed_after_statClear_start_commands)


            If number_of_calls_to_stop >= 1 Then
                Exit While
            End If
        End While
        ' wait for 1 minute for any unstopped test to respond to stop.

        Dim statds_clear_timeout As Long = testCurrentDuration.ElapsedMilliseconds + 60000
        EventTextMapper.LogWriter1.SystemTestProcessUpdate_Log(My.Resources.Msg_Task_system_lamp_test_final_stop_wait)
        ' Each pass honours cancellation and refreshes the counters; the loop ends once elapsed
        ' time passes statds_clear_timeout.
        While True
            If bck_wrk_task_system_test.CancellationPending = True Then

                e.Cancel = True
                Return False
            End If

            UpdateTestCounters(number_of_calls_to_start, number_of_calls_to_stop, test_duration - testCurrentDuration.Elapsed, flag_observed_after_statClear_start_commands)

            If testCurrentDuration.ElapsedMilliseconds > statds_clear_timeout Then
                Exit While
            End If
        End While
        EventTextMapper.LogWriter1.SystemTestProcessUpdate_Log(My.Resources.Msg_Task_system_lamp_test_final_stop_done)


        'Flash last test downlink
        SendCommand(Nothing, GenDef.Command._STOP_TEST, AllGatewaysModule, DefaultTimeToSend, False, GenDef.ModuleCommand._DO_NOTHING, 0, 0, 0UI, 0UI, 0UI, 0)

        ' The final stop raises the stop counter to 2, shown by one last counter update before the
        ' stopwatch stops.
        StartStopPulseTimerSafe()

        number_of_calls_to_stop += 1
        EventTextMapper.LogWriter1.SystemTestProcessUpdate_Log(My.Resources.Msg_Task_system_lamp_test_stops_send_first + testCurrentDuration.ElapsedMilliseconds.ToString)


        Me.UpdateTestCounters(number_of_calls_to_start, number_of_calls_to_stop, test_duration - testCurrentDuration.Elapsed, flag_observed_after_statClear_start_commands)

        testCurrentDuration.Stop()
        EventTextMapper.LogWriter1.SystemTestProcessUpdate_Log(My.Resources.Msg_Task_system_lamp_test_ENDS)

        ' True marks a run that was not cancelled; it is returned whatever the fault result was.
        Return True


    End Function
    ''' <summary>
    ''' Disposes the worker and performs the same reset as ResetLampTestState, but directly, without
    ''' the InvokeRequired check.
    ''' </summary>
    Private Sub LampTestWorkerCompleted(ByVal sender As Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs)
        ' The lamp test worker has finished - the system test is no longer running
        Dim bck_wrk_task As System.ComponentModel.BackgroundWorker = CType(sender, System.ComponentModel.BackgroundWorker)

        bck_wrk_task.Dispose()

        Me.tabSystemTest.Tag = Nothing
        EventTextMapper.Status_packets_received_on_systemLampTest = 0
        EventTextMapper.UIDs_that_sent_status_on_systemLampTest.Clear()
        EventTextMapper.UIDs_that_sent_status_on_systemLampTest.TrimExcess()
        Me.ovlAllCommandsStartLampTest.Enabled = True
        ' remove the loading image from the top of the cmd overlay

        Me.ovlAllCommandsStartLampTest.Controls.RemoveByKey(Utils.testOverlayName)
        Me.tmrPerformScheduledTests.Enabled = True
        Me.ShowHomeTab()
    End Sub

    ''' <summary>
    ''' Shows the start and stop counts and the remaining time; when called from another thread it
    ''' re-invokes itself on the UI thread with the same four arguments through
    ''' CounterUpdateDelegate.
    ''' </summary>
    Private Sub UpdateTestCounters(ByVal numberOfCallsToStartCommand As Integer, ByVal numberOfCallsToStopCommand As Integer, ByVal timeToCompleteCurrentTest As DateTime, ByVal status_clearedLockTest As Boolean)
        If Me.InvokeRequired Then
            Me.Invoke(New CounterUpdateDelegate(AddressOf UpdateTestCounters), numberOfCallsToStartCommand, numberOfCallsToStopCommand, timeToCompleteCurrentTest, status_clearedLockTest)
            Return
        End If

        Me.lblLampTestTxStartLampTestCounterValue.Text = numberOfCallsToStartCommand.ToString
        Me.lblLampTestTxStopTestCounterValue.Text = numberOfCallsToStopCommand.ToString


        ' The remaining time is a DateTime formatted with Utils.ShortHour; in LampTestWorkerDoWork
        ' it is test_duration minus elapsed, e.g. 90 s in gives 10:30 - 1:30 = 9:00.
        Me.lblSystemTestCountdown.Text = timeToCompleteCurrentTest.ToString(Utils.ShortHour)

    End Sub


#Region "Little Pulse SYSTEM TEST"

#Region "Top Pulse - System test Start command"
    ''' <summary>
    ''' Worker-thread entry point for the start pulse: it marshals onto the UI thread with Invoke,
    ''' since the pulse changes a PictureBox.
    ''' </summary>
    Private Sub StartStartPulseTimerSafe()
        If Me.InvokeRequired Then
            Me.Invoke(New SimpleActionDelegate(AddressOf StartStartPulseTimerSafe))
            Return
        End If

        StartStartPulseTimer()

    End Sub
    ''' <summary>
    ''' Lights the start-command pulse image and starts a one-shot 349 ms System.Timers.Timer that
    ''' turns it off again. Each call creates its own timer, so overlapping calls each switch the
    ''' image off 349 ms after their own start.
    ''' </summary>
    Private Sub StartStartPulseTimer()
        Dim flashImageTimerFaults As System.Timers.Timer

        sem_pulse_image_draw.WaitOne()
        picboxSystemTestTxStartTestCmd.Image = RX_pulse_Locked
        sem_pulse_image_draw.Release()

        flashImageTimerFaults = New System.Timers.Timer
        flashImageTimerFaults.Interval = 349
        flashImageTimerFaults.SynchronizingObject = Me

        ' Elapsed is raised on the UI thread through the form.
        AddHandler flashImageTimerFaults.Elapsed, Sub(obj As Object, e As EventArgs)

                                                      ' Stopping inside the handler makes the timer fire
                                                      ' once; without it the image would be reset every
                                                      ' 349 ms.
                                                      flashImageTimerFaults.Stop()
                                                      sem_pulse_image_draw.WaitOne()
                                                      picboxSystemTestTxStartTestCmd.Image = RX_pulse_Locked_Off
                                                      sem_pulse_image_draw.Release()

                                                  End Sub

        flashImageTimerFaults.Start()

    End Sub
#End Region


#Region "Bottom Pulse - System test Stop command"
    ''' <summary>
    ''' Worker-thread entry point for the stop pulse, marshalled onto the UI thread like
    ''' StartStartPulseTimerSafe.
    ''' </summary>
    Private Sub StartStopPulseTimerSafe()
        If Me.InvokeRequired Then
            Me.Invoke(New SimpleActionDelegate(AddressOf StartStopPulseTimerSafe))
            Return
        End If

        StartStopPulseTimer()

    End Sub
    ''' <summary>
    ''' Same one-shot pattern as StartStartPulseTimer, applied to the stop-command pulse image.
    ''' </summary>
    Private Sub StartStopPulseTimer()
        Dim flashImageTimerFaults As System.Timers.Timer

        sem_pulse_image_draw.WaitOne()
        picboxSystemTestTxStopTestCmd.Image = RX_pulse_Locked
        sem_pulse_image_draw.Release()

        flashImageTimerFaults = New System.Timers.Timer
        flashImageTimerFaults.Interval = 349
        ' Raising Elapsed through the form keeps the image change on the UI thread.
        flashImageTimerFaults.SynchronizingObject = Me

        AddHandler flashImageTimerFaults.Elapsed, Sub(obj As Object, e As EventArgs)

                                                      ' Stopping first makes this a single flash.
                                                      flashImageTimerFaults.Stop()
                                                      sem_pulse_image_draw.WaitOne()
                                                      picboxSystemTestTxStopTestCmd.Image = RX_pulse_Locked_Off
                                                      sem_pulse_image_draw.Release()

                                                  End Sub

        flashImageTimerFaults.Start()

    End Sub
#End Region


#End Region

    ''' <summary>
    ''' True when every luminaire counts as on test; with no luminaires and zero on test it also
    ''' returns True.
    ''' </summary>
    Private Function AllLuminairesOnTest() As Boolean
        Return EventTextMapper.MasterPanel1.LuminairesCount = EventTextMapper.MasterPanel1.OnTestLuminairesCount
    End Function
    ''' <summary>
    ''' True when every luminaire counts as not in test; with no luminaires and zero not in test it
    ''' also returns True.
    ''' </summary>
    Private Function AllLuminairesNotInTest() As Boolean
        Return EventTextMapper.MasterPanel1.LuminairesCount = EventTextMapper.MasterPanel1.NotInTestLuminairesCount
    End Function

#End Region

#Region " Battery Test "
    ''' <summary>
    ''' Battery counterpart of BeginLampTestUi: it adds the spinner under Utils.testOverlayName to
    ''' the battery overlay, sets the battery titles and starts the battery task.
    ''' </summary>
    Private Sub BeginBatteryTestUi()
        Dim bat_test_ongoing As New PictureBox
        bat_test_ongoing.Image = LocalizedImages.loading_green
        bat_test_ongoing.SizeMode = PictureBoxSizeMode.Zoom
        bat_test_ongoing.Size = New Size(33, 33)
        bat_test_ongoing.Name = Utils.testOverlayName
        Me.ovlAllCommandsStartBatTest.Controls.Add(bat_test_ongoing)
        Me.ovlAllCommandsStartBatTest.Controls(Utils.testOverlayName).BringToFront()


        Me.lblSystemTestTitle.Text = EventTextMapper.batteryTestRunning
        Me.lblSystemTestTxStartTestCounter.Text = EventTextMapper.lblSentStartBatterySystemTestText

        Me.StartBatteryTestTask()

        ' A battery test shows the not-fully-charged and in-test points and hides the
        ' lamp-test-made points.
        Me.ovlSystemTestNotFullyChargedPoints.Visible = True
        Me.ovlSystemTestLampTestMadePoints.Visible = False
        Me.ovlSystemTestInTestPoints.Visible = True

        ' The cancel button stays hidden for battery tests whatever the debug setting.
        Me.btnSystemTestLampTestCancel.Visible = False

        If EventTextMapper.Debug_Features_ON = True Then


            Me.ovlSystemTestAllStatusRXcount.Visible = True
            Me.ovlSystemTestUIDsSentStatusCount.Visible = True
            Me.lbSystemTestUIDsSentStatus.Visible = True
            Me.lblSystemTestUIDsSentStatus.Visible = True
        Else
            Me.ovlSystemTestAllStatusRXcount.Visible = False
            Me.ovlSystemTestUIDsSentStatusCount.Visible = False
            Me.lbSystemTestUIDsSentStatus.Visible = False
            Me.lblSystemTestUIDsSentStatus.Visible = False
        End If

        Me.btnSystemTestLampTestCancel.Visible = False

    End Sub

    ''' <summary>
    ''' Mirrors StartLampTestTask with the battery token source, counters and Tag: the Tag is set
    ''' first, then the task starts, and the 300 ms refresh timer after it.
    ''' </summary>
    Private Sub StartBatteryTestTask()

        Dim token As System.Threading.CancellationToken

        Me.SystemBatteryTestTaskCancellationToken = New System.Threading.CancellationTokenSource()
        token = Me.SystemBatteryTestTaskCancellationToken.Token

        Try

            Dim trigger_calling_start_timer As System.Windows.Forms.Timer


            Me.tabSystemTest.Tag = GenDef.Command._START_BATTERY_TEST.ToString
            EventTextMapper.Status_packets_received_on_systemBatteryTest = 0
            EventTextMapper.UIDs_that_sent_status_on_systemBatteryTest.Clear()
            EventTextMapper.UIDs_that_sent_status_on_systemBatteryTest.TrimExcess()
            trigger_calling_start_timer = New System.Windows.Forms.Timer
            trigger_calling_start_timer.Interval = 300
            ' The refresh Tick is bound to this holder, which keeps the timer and a state pointing
            ' back at this form.
            Dim statusPoll As New BatteryTestTimerHolder(Nothing) With {.RefreshTimer = trigger_calling_start_timer, .State = New BatteryTestTaskState(Nothing) With {.Owner = Me}}
            AddHandler trigger_calling_start_timer.Tick, AddressOf statusPoll.OnRefreshTick


            Me.SystemBatteryTestTask = System.Threading.Tasks.Task.Factory.StartNew(Sub() Me.RunSystemBatteryTest(token))
            trigger_calling_start_timer.Start()
        Catch ex As OperationCanceledException

            ' Rolls back if cancellation surfaces while starting, so the Tag no longer blocks new
            ' tests.
            Me.ResetBatteryTestState()
            SystemBatteryTestTaskRunning = False
        End Try
    End Sub

    ''' <summary>
    ''' Battery counterpart of ResetLampTestState: it runs on the UI thread, clears the Tag and
    ''' battery status counters, re-enables the battery overlay, removes its spinner and re-enables
    ''' scheduled tests.
    ''' </summary>
    Private Sub ResetBatteryTestState()
        If Me.InvokeRequired Then
            Me.Invoke(New SimpleActionDelegate(AddressOf ResetBatteryTestState))
            Return
        End If

        Me.tabSystemTest.Tag = Nothing
        EventTextMapper.Status_packets_received_on_systemBatteryTest = 0
        EventTextMapper.UIDs_that_sent_status_on_systemBatteryTest.Clear()
        EventTextMapper.UIDs_that_sent_status_on_systemBatteryTest.TrimExcess()
        Me.ovlAllCommandsStartBatTest.Enabled = True
        Me.ovlAllCommandsStartBatTest.Controls.RemoveByKey(Utils.testOverlayName)
        Me.tmrPerformScheduledTests.Enabled = True
        Me.ShowHomeTab()

    End Sub
#End Region

End Class
End Namespace
