' Runs a timed lamp or battery system test as a series of steps, each call working out from one
' stopwatch what to send to the luminaires and what result to record. During the start phase,
' start commands are resent on 30 s fault deadlines and status is requested halfway between
' deadlines. During the stop phase, which is reached only in a lamp test, stop commands are sent
' on their own check schedule. Broadcast is chosen over per-luminaire messages from the ratio of
' answering luminaires to the total. Smaller classes here hold copied state, reset the start and
' stop pulse images when their timers fire, and keep the battery-test counters and UID list box in
' line with the figures collected by App.EventTextMapper.
Option Explicit On
Imports System.Threading

Namespace DradeTor
Partial Public Class FrmMain
    Inherits Form

    Partial Friend NotInheritable Class LampTestTimerContext

        ''' <summary>
        ''' Advances the test by one step from the elapsed time. The end-of-run check comes first,
        ''' and the countdown is updated on every call that gets past it. Result then picks the
        ''' phase: False means start commands are still being pushed out, and True means the lamp
        ''' test result is in and the luminaires are being stopped. Fields such as FaultDeadlineMs,
        ''' NextRequestMs and NextCheckMs carry the schedule from one call to the next, so each call
        ''' only acts on deadlines that have passed.
        ''' </summary>
        Friend Sub RunTestStep()
            ' Both values come from the same stopwatch. The TimeSpan drives the countdown display
            ' and the milliseconds drive every scheduling comparison.
            Dim elapsed As TimeSpan = ElapsedTimer.Elapsed
            Dim elapsedMs As Long = ElapsedTimer.ElapsedMilliseconds

            ' The run has reached its full length, so everything shuts down whatever phase it is
            ' in.
            If elapsedMs >= TestDurationMs Then
                'STOP TEST
                State.Owner.lblSystemTestCountdown.Text = StartTime.ToString(Support.AppStrings.Qg)
                ' Stopping the stopwatch and disabling the poll timer together make sure no
                ' further step runs after the final one.
                ElapsedTimer.Stop()
                PollTimer.Enabled = False

                ' Only the lamp test raises a stop result here. A made count equal to the
                ' luminaire count gives a normal OK event, and any shortfall gives a fault event.
                If State.ActiveCommand = GenDef.Command._START_LAMP_TEST Then
                    If App.EventTextMapper.MasterPanel1.LuminairesCount = App.EventTextMapper.MasterPanel1.LampTestMadeLuminairesCount Then
                        State.Owner.AddSystemEvent(GenDef.eventCategoryType.NORMAL_EVENT, Support.AppStrings.JN, GenDef.eventSource.SOURCE_SYSTEM, GenDef.eventDescription.STOP_TEST_RESULT_OK)
                        App.EventTextMapper.LogWriter1.SystemTestProcessUpdate_Log(Support.AppStrings.aCb)
                    Else
                        State.Owner.AddSystemEvent(GenDef.eventCategoryType.FAULT_EVENT, Support.AppStrings.JN, GenDef.eventSource.SOURCE_SYSTEM, GenDef.eventDescription.STOP_TEST_RESULT_FAULT)
                        App.EventTextMapper.LogWriter1.SystemTestProcessUpdate_Log(Support.AppStrings.aCC)
                    End If
                End If

                ' Clearing the tab Tag and re-enabling the start control and the scheduled-test
                ' timer puts the form back where a new test can begin.
                State.Owner.tabSystemTest.Tag = Nothing
                If State.ActiveCommand = GenDef.Command._START_LAMP_TEST Then
                    State.Owner.ovlAllCommandsStartLampTest.Enabled = True
                    State.Owner.ovlAllCommandsStartLampTest.Controls.RemoveByKey(Support.AppStrings.pY)
                    State.Owner.tmrPerformScheduledTests.Enabled = True 'This is to ensure the scheduled tests to occur again
                    State.Owner.ShowHomeTab()
                    Return

                ElseIf State.ActiveCommand = GenDef.Command._START_BATTERY_TEST Then
                    State.Owner.ovlAllCommandsStartBatTest.Enabled = True
                    State.Owner.ovlAllCommandsStartBatTest.Controls.RemoveByKey(Support.AppStrings.pY)
                    State.Owner.tmrPerformScheduledTests.Enabled = True 'This is to ensure the scheduled tests to occur again
                    State.Owner.ShowHomeTab()
                    Return
                End If
            End If

            ' The countdown is CountdownStart minus the elapsed time. For example, with
            ' CountdownStart holding 00:07:00 and 90 s elapsed, remaining holds 00:05:30.
            Dim remaining As DateTime = CountdownStart.Subtract(elapsed)
            State.Owner.lblSystemTestCountdown.Text = remaining.ToString(Support.AppStrings.Qg)

            ' Start phase. Result stays False until a lamp test is fully covered or a result has
            ' been recorded at a deadline.
            If Result = False Then
                If State.ActiveCommand = GenDef.Command._START_LAMP_TEST Then
                    ' Early success: once every luminaire has made the lamp test, the OK result is
                    ' logged and the stop phase begins. With elapsedMs at 60000, the first stop
                    ' check is set for 65000 and the first status request for 80000.
                    If App.EventTextMapper.MasterPanel1.LuminairesCount = App.EventTextMapper.MasterPanel1.LampTestMadeLuminairesCount Then
                        State.Owner.AddSystemEvent(GenDef.eventCategoryType.GENERAL_EVENT, Support.AppStrings.JN, GenDef.eventSource.SOURCE_SYSTEM, GenDef.eventDescription.LAMP_TEST_RESULT_OK)
                        App.EventTextMapper.LogWriter1.SystemTestProcessUpdate_Log(Support.AppStrings.aCb)
                        Result = True
                        NextCheckMs = elapsedMs + 5000
                        NextRequestMs = NextCheckMs + 15000
                        Return
                    End If
                End If

                ' Fault deadlines come every 30 s. Each one resends the start command to
                ' luminaires that have not taken it up.
                If elapsedMs >= FaultDeadlineMs Then
                    ' The next status request is set halfway to the following deadline. A deadline
                    ' at 30000 puts the request at 45000, with the next deadline at 60000.
                    NextRequestMs = FaultDeadlineMs + 15000
                    ' In VB, And binds tighter than Or, so this reads (battery test and under 80%
                    ' on test) or (lamp test and made ratio under
                    ' LampTestMinPercentageForUnicast). When true, a single broadcast resends the
                    ' start. Otherwise each idle luminaire gets its own message.
                    If State.ActiveCommand = GenDef.Command._START_BATTERY_TEST And App.EventTextMapper.MasterPanel1.OnTestLuminairesCount / App.EventTextMapper.MasterPanel1.LuminairesCount < 0.8 Or State.ActiveCommand = GenDef.Command._START_LAMP_TEST And App.EventTextMapper.MasterPanel1.LampTestMadeLuminairesCount / App.EventTextMapper.MasterPanel1.LuminairesCount < App.EventTextMapper.LampTestMinPercentageForUnicast Then
                        If State.ActiveCommand = GenDef.Command._START_LAMP_TEST Then
                            State.Owner.SendCommand(State.Owner.ovlAllCommandsStartLampTest, GenDef.Command._START_LAMP_TEST, Support.AppStrings.KR, Support.AppStrings.Jq, False, GenDef.ModuleCommand._DO_NOTHING, 0, 0, 0, 0, 0, 0)

                            App.EventTextMapper.LogWriter1.SystemTestProcessUpdate_Log(Support.AppStrings.LampTestBroadcastSentLog & elapsedMs.ToString)

                        ElseIf State.ActiveCommand = GenDef.Command._START_BATTERY_TEST Then
                            State.Owner.SendCommand(State.Owner.ovlAllCommandsStartBatTest, GenDef.Command._START_BATTERY_TEST, Support.AppStrings.KR, Support.AppStrings.Jq, False, GenDef.ModuleCommand._DO_NOTHING, 0, 0, 0, 0, 0, 0)

                            App.EventTextMapper.LogWriter1.SystemTestProcessUpdate_Log(Support.AppStrings.aCD & elapsedMs.ToString)
                        End If

                        ' The start counter rises by one for a broadcast but by one per luminaire
                        ' on the unicast path below.
                        LampTestStartCount += 1
                        State.Owner.lblLampTestTxStartLampTestCounterValue.Text = LampTestStartCount
                        ' Starts the start-command pulse timer. StartPulseAnimator later resets
                        ' that image.
                        State.Owner.StartStartPulseTimer()
                    Else
                        ' Unicast path: only registered luminaires on registered gateways are
                        ' addressed, and only those whose last status shows neither test running.
                        For Each gateway As Gateway In App.EventTextMapper.MasterPanel1.Gateways
                            If gateway.Registered Then
                                For Each luminaire As WLessLuminaire In gateway.WLessLuminairies


                                    ' Luminaires with no status yet are skipped, because their
                                    ' running flags cannot be read.
                                    If luminaire.Registered AndAlso luminaire.Status IsNot Nothing AndAlso (Not luminaire.Status.Battery_Test_Running And Not luminaire.Status.Lamp_Test_Running) Then
                                        If State.ActiveCommand = GenDef.Command._START_LAMP_TEST Then
                                            State.Owner.SendCommand(State.Owner.ovlAllCommandsStartLampTest, GenDef.Command._START_LAMP_TEST, luminaire.Address.ToString(Support.AppStrings.JP), Support.AppStrings.Jq, False, GenDef.ModuleCommand._DO_NOTHING, 0, 0, 0, 0, 0, 0)

                                            App.EventTextMapper.LogWriter1.SystemTestProcessUpdate_Log(Support.AppStrings.LampTestSentToLuminaireLog & luminaire.Address.ToString(Support.AppStrings.JP) & Support.AppStrings.aCE & elapsedMs.ToString)

                                        ElseIf State.ActiveCommand = GenDef.Command._START_BATTERY_TEST Then
                                            State.Owner.SendCommand(State.Owner.ovlAllCommandsStartBatTest, GenDef.Command._START_BATTERY_TEST, luminaire.Address.ToString(Support.AppStrings.JP), Support.AppStrings.Jq, False, GenDef.ModuleCommand._DO_NOTHING, 0, 0, 0, 0, 0, 0)

                                            App.EventTextMapper.LogWriter1.SystemTestProcessUpdate_Log(Support.AppStrings.BatteryTestSentToLuminaireLog & luminaire.Address.ToString(Support.AppStrings.JP) & Support.AppStrings.aCE & elapsedMs.ToString)
                                        End If

                                        LampTestStartCount += 1
                                        State.Owner.lblLampTestTxStartLampTestCounterValue.Text = LampTestStartCount
                                    End If
                                Next
                            End If
                        Next
                    End If

                    ' The deadline moves forward only after a resend, so deadlines stay 30 s apart
                    ' no matter how late the tick that handled them arrived.
                    FaultDeadlineMs = FaultDeadlineMs + 30000
                    If State.ActiveCommand = GenDef.Command._START_LAMP_TEST Then
                        ' Lamp test time cap: at the first deadline at or after 240000 ms, the
                        ' result is recorded as OK or fault from the made count. Result then
                        ' becomes True, so later calls take the stop branch.
                        If elapsedMs >= 240000 Then
                            If App.EventTextMapper.MasterPanel1.LuminairesCount = App.EventTextMapper.MasterPanel1.LampTestMadeLuminairesCount Then
                                State.Owner.AddSystemEvent(GenDef.eventCategoryType.GENERAL_EVENT, Support.AppStrings.JN, GenDef.eventSource.SOURCE_SYSTEM, GenDef.eventDescription.LAMP_TEST_RESULT_OK)
                                App.EventTextMapper.LogWriter1.SystemTestProcessUpdate_Log(Support.AppStrings.aCb)
                            Else
                                State.Owner.AddSystemEvent(GenDef.eventCategoryType.GENERAL_EVENT, Support.AppStrings.JN, GenDef.eventSource.SOURCE_SYSTEM, GenDef.eventDescription.LAMP_TEST_RESULT_FAULT)
                                App.EventTextMapper.LogWriter1.SystemTestProcessUpdate_Log(Support.AppStrings.aCC)
                            End If

                            Result = True
                            Return
                        End If

                    ElseIf State.ActiveCommand = GenDef.Command._START_BATTERY_TEST Then
                        ' The battery result is recorded on the deadline 30 s before the run ends
                        ' (deadlines come every 30 s, and the run ends on one), which is why the
                        ' final stop at the top of this method raises no battery event. With a
                        ' duration of 420000 the result is taken at 390000.
                        If elapsedMs >= TestDurationMs - 30000 Then

                            ' The battery result compares the on-test count, not the made count,
                            ' with the luminaire count.
                            If App.EventTextMapper.MasterPanel1.LuminairesCount = App.EventTextMapper.MasterPanel1.OnTestLuminairesCount Then
                                State.Owner.AddSystemEvent(GenDef.eventCategoryType.GENERAL_EVENT, Support.AppStrings.JN, GenDef.eventSource.SOURCE_SYSTEM, GenDef.eventDescription.BATTERY_TEST_RESULT_OK)
                                App.EventTextMapper.LogWriter1.SystemTestProcessUpdate_Log(Support.AppStrings.aCb)
                            Else
                                State.Owner.AddSystemEvent(GenDef.eventCategoryType.GENERAL_EVENT, Support.AppStrings.JN, GenDef.eventSource.SOURCE_SYSTEM, GenDef.eventDescription.BATTERY_TEST_RESULT_FAULT)
                                App.EventTextMapper.LogWriter1.SystemTestProcessUpdate_Log(Support.AppStrings.aCC)
                            End If

                            Result = True
                            Return
                        End If
                    End If

                ElseIf elapsedMs >= NextRequestMs Then
                    'REQUEST STATUS 
                    If App.EventTextMapper.MasterPanel1.OnTestLuminairesCount / App.EventTextMapper.MasterPanel1.LuminairesCount < 0.8 Then
                        ' When fewer than 80% of luminaires are on test, one broadcast status
                        ' request is sent. Otherwise only the idle luminaires are polled one by
                        ' one.
                        State.Owner.SendCommand(Nothing, GenDef.Command._REQUEST_STATUS, Support.AppStrings.KR, Support.AppStrings.Jq, False, GenDef.ModuleCommand._DO_NOTHING, 0, 0, 0, 0, 0, 0)

                        App.EventTextMapper.LogWriter1.SystemTestProcessUpdate_Log(Support.AppStrings.aCF & elapsedMs.ToString)

                    Else
                        For Each gateway As Gateway In App.EventTextMapper.MasterPanel1.Gateways
                            If gateway.Registered Then
                                For Each luminaire As WLessLuminaire In gateway.WLessLuminairies
                                    If luminaire.Registered AndAlso luminaire.Status IsNot Nothing AndAlso (Not luminaire.Status.Battery_Test_Running And Not luminaire.Status.Lamp_Test_Running) Then
                                        State.Owner.SendCommand(Nothing, GenDef.Command._REQUEST_STATUS, luminaire.Address.ToString(Support.AppStrings.JP), Support.AppStrings.Jq, False, GenDef.ModuleCommand._DO_NOTHING, 0, 0, 0, 0, 0, 0)

                                        App.EventTextMapper.LogWriter1.SystemTestProcessUpdate_Log(Support.AppStrings.StatusRequestSentToLuminaireLog & luminaire.Address.ToString(Support.AppStrings.JP) & Support.AppStrings.aCE & elapsedMs.ToString)
                                    End If
                                Next
                            End If
                        Next
                    End If

                    ' FaultDeadlineMs may already have been advanced by an earlier deadline, so at
                    ' most one request fires per window. A request handled at 45000 with the
                    ' deadline at 60000 sets the next request to 75000.
                    NextRequestMs = FaultDeadlineMs + 15000
                End If

            ElseIf State.ActiveCommand = GenDef.Command._START_LAMP_TEST Then
                ' Stop phase, which only a lamp test reaches. Once the made count equals the
                ' luminaire count, a broadcast stop is sent and the run ends before its full
                ' duration, with the same cleanup as the end-of-run branch.
                If App.EventTextMapper.MasterPanel1.LuminairesCount = App.EventTextMapper.MasterPanel1.LampTestMadeLuminairesCount Then
                    State.Owner.lblSystemTestCountdown.Text = StartTime.ToString(Support.AppStrings.Qg)

                    State.Owner.AddSystemEvent(GenDef.eventCategoryType.NORMAL_EVENT, Support.AppStrings.JN, GenDef.eventSource.SOURCE_SYSTEM, GenDef.eventDescription.STOP_TEST_RESULT_OK)
                    App.EventTextMapper.LogWriter1.SystemTestProcessUpdate_Log(Support.AppStrings.aCb)

                    State.Owner.SendCommand(State.Owner.ovlAllCommandsStopTest, GenDef.Command._STOP_TEST, Support.AppStrings.KR, Support.AppStrings.Jq, True, GenDef.ModuleCommand._DO_NOTHING, 0, 0, 0, 0, 0, 0)

                    ElapsedTimer.Stop()
                    PollTimer.Enabled = False
                    State.Owner.tabSystemTest.Tag = Nothing
                    State.Owner.ovlAllCommandsStartLampTest.Enabled = True
                    State.Owner.ovlAllCommandsStartLampTest.Controls.RemoveByKey(Support.AppStrings.pY)
                    State.Owner.tmrPerformScheduledTests.Enabled = True 'This is to ensure the scheduled tests to occur again
                    State.Owner.ShowHomeTab()

                    Return
                End If

                ' Stop checks run on NextCheckMs. The status request that follows is set 15 s
                ' after each check.
                If elapsedMs >= NextCheckMs Then

                    NextRequestMs = NextCheckMs + 15000

                    ' Coverage is still under the unicast threshold, so a broadcast stop is sent.
                    If App.EventTextMapper.MasterPanel1.LampTestMadeLuminairesCount / App.EventTextMapper.MasterPanel1.LuminairesCount < App.EventTextMapper.LampTestMinPercentageForUnicast Then
                        State.Owner.SendCommand(State.Owner.ovlAllCommandsStopTest, GenDef.Command._STOP_TEST, Support.AppStrings.KR, Support.AppStrings.Jq, True, GenDef.ModuleCommand._DO_NOTHING, 0, 0, 0, 0, 0, 0)

                        App.EventTextMapper.LogWriter1.SystemTestProcessUpdate_Log(Support.AppStrings.aCG & elapsedMs.ToString)


                        State.Owner.StartStopPulseTimer()

                        ' The first broadcast stop waits 60 s before the next check and later ones
                        ' wait 30 s. From a check at 65000, the next checks fall at 125000 and
                        ' then 155000.
                        If LampTestStopCount = 0 Then
                            NextCheckMs = NextCheckMs + 60000
                        Else
                            NextCheckMs = NextCheckMs + 30000
                        End If

                        LampTestStopCount += 1
                        State.Owner.lblLampTestTxStopTestCounterValue.Text = LampTestStopCount

                        Return
                    Else

                        ' The inverse of the start phase: here only luminaires whose status still
                        ' shows a test running are sent a per-luminaire stop.
                        For Each gateway As Gateway In App.EventTextMapper.MasterPanel1.Gateways
                            If gateway.Registered Then
                                For Each luminaire As WLessLuminaire In gateway.WLessLuminairies

                                    If luminaire.Registered AndAlso luminaire.Status IsNot Nothing AndAlso (luminaire.Status.Battery_Test_Running Or luminaire.Status.Lamp_Test_Running) Then
                                        State.Owner.SendCommand(State.Owner.ovlAllCommandsStopTest, GenDef.Command._STOP_TEST, luminaire.Address.ToString(Support.AppStrings.JP), Support.AppStrings.Jq, True, GenDef.ModuleCommand._DO_NOTHING, 0, 0, 0, 0, 0, 0)

                                        App.EventTextMapper.LogWriter1.SystemTestProcessUpdate_Log(Support.AppStrings.StopTestSentToLuminaireLog & luminaire.Address.ToString(Support.AppStrings.JP) & Support.AppStrings.aCE & elapsedMs.ToString)

                                        LampTestStopCount += 1
                                        State.Owner.lblLampTestTxStopTestCounterValue.Text = LampTestStopCount
                                    End If
                                Next
                            End If
                        Next

                        ' Unicast stops always recheck after 30 s, each luminaire sent a stop
                        ' adding one to the stop counter.
                        NextCheckMs = NextCheckMs + 30000

                        Return

                    End If

                ElseIf elapsedMs >= NextRequestMs Then


                    ' The status request between stop checks uses the same threshold to choose
                    ' between broadcast and per-luminaire polling of luminaires still testing.
                    If App.EventTextMapper.MasterPanel1.LampTestMadeLuminairesCount / App.EventTextMapper.MasterPanel1.LuminairesCount < App.EventTextMapper.LampTestMinPercentageForUnicast Then
                        State.Owner.SendCommand(Nothing, GenDef.Command._REQUEST_STATUS, Support.AppStrings.KR, Support.AppStrings.Jq, False, GenDef.ModuleCommand._DO_NOTHING, 0, 0, 0, 0, 0, 0)

                        App.EventTextMapper.LogWriter1.SystemTestProcessUpdate_Log(Support.AppStrings.aCF & elapsedMs.ToString)
                    Else

                        For Each gateway As Gateway In App.EventTextMapper.MasterPanel1.Gateways
                            If gateway.Registered Then
                                For Each luminaire As WLessLuminaire In gateway.WLessLuminairies
                                    If luminaire.Registered AndAlso luminaire.Status IsNot Nothing AndAlso (luminaire.Status.Battery_Test_Running Or luminaire.Status.Lamp_Test_Running) Then
                                        State.Owner.SendCommand(Nothing, GenDef.Command._REQUEST_STATUS, luminaire.Address.ToString(Support.AppStrings.JP), Support.AppStrings.Jq, False, GenDef.ModuleCommand._DO_NOTHING, 0, 0, 0, 0, 0, 0)

                                        App.EventTextMapper.LogWriter1.SystemTestProcessUpdate_Log(Support.AppStrings.StatusRequestSentToLuminaireLog & luminaire.Address.ToString(Support.AppStrings.JP) & Support.AppStrings.aCE & elapsedMs.ToString)
                                    End If
                                Next
                            End If
                        Next
                    End If

                    ' This request comes before the pending check, so the next request lands 15 s
                    ' after that check. With the check at 125000, a request at 80000 moves the
                    ' next request to 140000.
                    NextRequestMs = NextCheckMs + 15000
                End If
            End If

        End Sub
    End Class

    ''' <summary>
    ''' Holds the command being tested and the form the test step acts on.
    ''' </summary>
    Friend NotInheritable Class ScheduledTestState
        Public ActiveCommand As GenDef.Command
        Public Owner As FrmMain
        ''' <summary>
        ''' Copy constructor: only ActiveCommand is copied, so Owner stays unset on the new
        ''' instance. Passing Nothing leaves every field at its default value.
        ''' </summary>
        Public Sub New(ByVal other As ScheduledTestState)
            If other IsNot Nothing Then
                ActiveCommand = other.ActiveCommand
            End If
        End Sub


    End Class

    ''' <summary>
    ''' Turns the start-command pulse image back to the locked-off picture when its timer fires.
    ''' </summary>
    Friend NotInheritable Class StartPulseAnimator
        Public PulseTimer As System.Timers.Timer
        Public Owner As FrmMain
        Public Sub New()
        End Sub

        ''' <summary>
        ''' System.Timers.Timer raises Elapsed on a thread-pool thread unless a synchronizing object
        ''' is set, and this handler only forwards to the reset.
        ''' </summary>
        Friend Sub OnPulseElapsed(ByVal sender As Object, ByVal e As System.Timers.ElapsedEventArgs)
            ResetPulseImage()
        End Sub
        Friend Sub ResetPulseImage()
            ' Stopping first makes the pulse a single shot. Without it the timer would fire again
            ' at every interval.
            PulseTimer.Stop()

            ' The shared sem_pulse_image_draw handle is held only while the image is swapped, so
            ' it cannot interleave with other code using the same handle.
            Me.Owner.sem_pulse_image_draw.WaitOne()

            Me.Owner.picboxSystemTestTxStartTestCmd.Image = Me.Owner.RX_pulse_Locked_Off

            Me.Owner.sem_pulse_image_draw.Release()

        End Sub

    End Class

    ''' <summary>
    ''' Same as StartPulseAnimator, but for the stop-command picture box.
    ''' </summary>
    Friend NotInheritable Class StopPulseAnimator
        Public PulseTimer As System.Timers.Timer
        Public Owner As FrmMain
        Public Sub New()
        End Sub

        Friend Sub OnPulseElapsed(ByVal sender As Object, ByVal e As System.Timers.ElapsedEventArgs)
            ResetPulseImage()
        End Sub
        ''' <summary>
        ''' Stops the timer, then swaps the image under the shared handle, in the same order as the
        ''' start animator.
        ''' </summary>
        Friend Sub ResetPulseImage()
            PulseTimer.Stop()

            Me.Owner.sem_pulse_image_draw.WaitOne()

            Me.Owner.picboxSystemTestTxStopTestCmd.Image = Me.Owner.RX_pulse_Locked_Off

            Me.Owner.sem_pulse_image_draw.Release()

        End Sub

    End Class


    ''' <summary>
    ''' Owns the Windows Forms refresh timer that mirrors battery-test progress onto the form while
    ''' the battery test task runs.
    ''' </summary>
    Friend NotInheritable Class BatteryTestTimerHolder
        Public RefreshTimer As System.Windows.Forms.Timer
        Public State As BatteryTestTaskState
        ''' <summary>
        ''' Copy constructor: only RefreshTimer is copied, so State must be assigned before the
        ''' first tick.
        ''' </summary>
        Public Sub New(ByVal other As BatteryTestTimerHolder)
            If other IsNot Nothing Then
                RefreshTimer = other.RefreshTimer
            End If
        End Sub
        ''' <summary>
        ''' A Windows Forms timer raises Tick on the UI thread, so the refresh may touch the form's
        ''' controls directly.
        ''' </summary>
        Friend Sub OnRefreshTick(ByVal sender As Object, ByVal e As EventArgs)
            RefreshCounts()
        End Sub
        Friend Sub RefreshCounts()
            ' Once the task has finished, the timer stops itself and both counters are set back to
            ' zero.
            If State.Owner.SystemBatteryTestTaskRunning = False Then
                RefreshTimer.Stop()
                State.Owner.ovlSystemTestAllStatusRXcount.Value = 0
                State.Owner.ovlSystemTestUIDsSentStatusCount.Value = 0
            Else
                ' The counters read straight from the totals gathered in App.EventTextMapper.
                State.Owner.ovlSystemTestAllStatusRXcount.Value = App.EventTextMapper.Status_packets_received_on_systemBatteryTest
                State.Owner.ovlSystemTestUIDsSentStatusCount.Value = App.EventTextMapper.UIDs_that_sent_status_on_systemBatteryTest.Count


                ' Stale entries are removed first, looping backwards so that RemoveAt does not
                ' shift items not yet visited. Each item is parsed as a base-16 UInt32, so an item
                ' that is not hex text throws a FormatException.
                For i As Integer = State.Owner.lbSystemTestUIDsSentStatus.Items.Count - 1 To 0 Step -1
                    If App.EventTextMapper.UIDs_that_sent_status_on_systemBatteryTest.Contains(Convert.ToUInt32(CStr(State.Owner.lbSystemTestUIDsSentStatus.Items(i)), 16)) = False Then
                        State.Owner.lbSystemTestUIDsSentStatus.Items.RemoveAt(i)
                    End If
                Next
                ' Then any UID not yet shown is added, formatted with JP, so the list box ends up
                ' holding the same set of UIDs as the collected list.
                For i As Integer = 0 To App.EventTextMapper.UIDs_that_sent_status_on_systemBatteryTest.Count - 1
                    If State.Owner.lbSystemTestUIDsSentStatus.Items.Contains(App.EventTextMapper.UIDs_that_sent_status_on_systemBatteryTest.Item(i).ToString(Support.AppStrings.JP)) = False Then
                        State.Owner.lbSystemTestUIDsSentStatus.Items.Add(App.EventTextMapper.UIDs_that_sent_status_on_systemBatteryTest.Item(i).ToString(Support.AppStrings.JP))
                    End If
                Next


            End If

        End Sub

    End Class



    Partial Friend NotInheritable Class BatteryTestTaskState
        ''' <summary>
        ''' The token is copied from another state by the copy constructor. Owner is not copied, so
        ''' it is left unset on a copy.
        ''' </summary>
        Public CancelToken As CancellationToken
        Public Owner As FrmMain
        Public Sub New(ByVal other As BatteryTestTaskState)
            If other IsNot Nothing Then
                CancelToken = other.CancelToken
            End If
        End Sub

    End Class

End Class
End Namespace
