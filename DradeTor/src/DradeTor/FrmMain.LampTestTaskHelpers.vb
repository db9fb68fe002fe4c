' Runs a system-wide lamp test on a worker thread and mirrors its progress on the main form.
' LampTestTask.RunSystemLampTest goes through four phases. It first broadcasts START_LAMP_TEST up
' to three times. It then sends per-luminaire sweeps that alternate status requests and start
' commands, then reports faults, and finally broadcasts STOP_TEST twice, about 30 s and 60 s
' apart. It shares state with the form through Owner.SystemLampTestTaskRunning and the luminaire
' data in EventTextMapper.MasterPanel1, and every exit clears that flag and calls
' ResetLampTestState. LampTestTimerHolder.UpdateSystemTestStatus copies EventTextMapper's status
' tallies into form controls and stops StatusPollTimer once the flag drops, while
' LampTestTimerContext groups timing state for a timer-driven test whose tick calls RunTestStep.
Imports System.Threading
Imports App
Imports GenDef

Namespace DradeTor

    Partial Public Class FrmMain
        Inherits Form

        Partial Friend NotInheritable Class LampTestTimerHolder

            ''' <summary>
            ''' Timer that UpdateSystemTestStatus stops once the test is no longer running.
            ''' </summary>
            Public StatusPollTimer As System.Windows.Forms.Timer
            ''' <summary>
            ''' Task whose Owner form supplies both the running flag and the controls updated here.
            ''' </summary>
            Public State As LampTestTask

            ''' <summary>
            ''' Syncs the two overlay counters and the UID list box with EventTextMapper's lamp-test
            ''' tallies; it touches WinForms controls directly, so it has to run on the UI thread.
            ''' </summary>
            Friend Sub UpdateSystemTestStatus()

                ' Every exit of RunSystemLampTest clears this flag, so polling ends and both
                ' counters read "0"; the list box keeps its last contents.
                If Not State.Owner.SystemLampTestTaskRunning Then

                    StatusPollTimer.Stop()

                    State.Owner.ovlSystemTestAllStatusRXcount.Value = "0"

                    State.Owner.ovlSystemTestUIDsSentStatusCount.Value = "0"

                    Return

                End If

                State.Owner.ovlSystemTestAllStatusRXcount.Value = CStr(EventTextMapper.Status_packets_received_on_systemLampTest)

                State.Owner.ovlSystemTestUIDsSentStatusCount.Value = CStr(EventTextMapper.UIDs_that_sent_status_on_systemLampTest.Count)

                ' Walks backwards so RemoveAt does not shift indices still to be visited: with
                ' items A, B, C and B removed at index 1, index 0 is unaffected. Items are parsed
                ' as hexadecimal UInt32, so an entry that is not valid hex throws here.
                For i As Integer = State.Owner.lbSystemTestUIDsSentStatus.Items.Count - 1 To 0 Step -1

                    If Not EventTextMapper.UIDs_that_sent_status_on_systemLampTest.Contains(Convert.ToUInt32(CStr(State.Owner.lbSystemTestUIDsSentStatus.Items(i)), 16)) Then

                        State.Owner.lbSystemTestUIDsSentStatus.Items.RemoveAt(i)

                    End If

                Next

                ' Adds each reported UID not already shown, formatted with JP(); existing entries
                ' are matched by exact text, not by value.
                For i As Integer = 0 To EventTextMapper.UIDs_that_sent_status_on_systemLampTest.Count - 1

                    If Not State.Owner.lbSystemTestUIDsSentStatus.Items.Contains(EventTextMapper.UIDs_that_sent_status_on_systemLampTest(i).ToString(Support.AppStrings.JP())) Then

                        State.Owner.lbSystemTestUIDsSentStatus.Items.Add(EventTextMapper.UIDs_that_sent_status_on_systemLampTest(i).ToString(Support.AppStrings.JP()))

                    End If

                Next

            End Sub

        End Class

        ''' <summary>
        ''' Holds the cancellation token and owning form for RunSystemLampTest, which blocks for
        ''' minutes with Thread.Sleep and busy loops, so running it on the UI thread would freeze
        ''' the form.
        ''' </summary>
        Friend NotInheritable Class LampTestTask

            ''' <summary>
            ''' Polled on each loop pass of RunSystemLampTest; cancelling it ends the run through
            ''' ResetLampTestState without logging a result event.
            ''' </summary>
            Public StopToken As CancellationToken

            Public Owner As FrmMain

            ''' <summary>
            ''' Only StopToken is copied from other; Owner stays Nothing and must be set before
            ''' RunSystemLampTest, which dereferences it at once.
            ''' </summary>
            Public Sub New(other As LampTestTask)

                If other IsNot Nothing Then

                    StopToken = other.StopToken

                End If

            End Sub

            Friend Sub RunSystemLampTest()

                ' Count of broadcast and sweep rounds, reported only through UpdateTestCounters.
                Dim PingsCounter As Integer

                ' STOP_TEST broadcasts sent; the stop phase loop ends once this reaches 1 and the
                ' final stop raises it to 2.
                Dim StopCounter As Integer

                Try

                    Owner.SystemLampTestTaskRunning = True

                    ' This entry check uses the form's cancellation source, while the loops below
                    ' poll the StopToken field; an already-cancelled source throws here and the
                    ' catch logs it without a fault event.
                    Dim LampTestCTSToken As CancellationToken = Owner.SystemLampTestTaskCancellationToken.Token

                    If LampTestCTSToken.IsCancellationRequested Then

                        Throw New OperationCanceledException(LampTestCTSToken)

                    End If

                    ' Only the time part is used: subtracting elapsed time yields the countdown
                    ' shown on the form, e.g. 5 min 30 s elapsed leaves 00:11:30.
                    Dim ProcessDeadLine As New DateTime(2000, 1, 1, 0, 17, 0, 0) 'Limite di 17 minuti

                    Dim ProcessSpentTime As New DateTime(2000, 1, 1, 0, 0, 0, 0)

                    Dim ProcessStopwatch As New Stopwatch

                    Dim Start3MinutesTime As New DateTime(2000, 1, 1, 0, 15, 0, 0)

                    ' Minute of the 00:15 value gives 15 * 1000 * 60 = 900000 ms, the cut-off for
                    ' the targeted phase.
                    Dim Start3MinutesTimeMilliseconds As Long = Start3MinutesTime.Minute * 1000 * 60

                    ' The first targeted sweep asks for status; each completed sweep switches
                    ' between status request and start command.
                    Dim TestCommand As Command = Command._REQUEST_STATUS

                    Dim TestCMDsCounter As Integer = 0

                    Dim StartRoundsCounter As Integer = 0

                    ' Passed to UpdateTestCounters on every refresh and cleared only when the
                    ' fault report is issued.
                    Dim RaisedWarning As Boolean = True

                    ' True makes the targeted phase be skipped; it is set when the broadcast phase
                    ' already ended with an OK or fault result.
                    Dim NoControlGear As Boolean = False

                    EventTextMapper.LogWriter1.SystemTestProcessUpdate_Log("Lamp test process started!")

                    ProcessStopwatch.Start()

                    ' For each registered luminaire already marked LampTestMade, clears the 64 bit
                    ' (mask 191) of the module flags byte and rewrites the stored hex text with
                    ' the Js() format; luminaires with no Status are left untouched.
                    For Each GW As Gateway In EventTextMapper.MasterPanel1.Gateways

                        If GW.Registered Then

                            For Each WLL As WLessLuminaire In GW.WLessLuminairies

                                If WLL.Registered Then

                                    If WLL.Status IsNot Nothing Then

                                        If WLL.Status.LampTestMade Then

                                            Dim Module_Type_And_Flags_Byte As Byte = Convert.ToByte(WLL.Status.Module_Type_And_Flags_Hex, 16)

                                            WLL.Status.Module_Type_And_Flags_Hex = (Module_Type_And_Flags_Byte And 191).ToString(Support.AppStrings.Js())

                                        End If

                                    End If

                                End If

                            Next

                        End If

                    Next

                    ' Stopwatch time in ms when the next command round is due; starting at 0 makes
                    ' the first broadcast go out on the first pass.
                    Dim NextPingTries As Long = 0

                    ' Broadcast phase: every 500 ms checks cancellation, refreshes the countdown
                    ' and exits on full completion; when a round is due it either hands over,
                    ' gives up, or re-broadcasts START_LAMP_TEST.
                    Do

                        Thread.Sleep(500)

                        If StopToken.IsCancellationRequested Then

                            Owner.ResetLampTestState()

                            Owner.SystemLampTestTaskRunning = False

                            Exit Sub

                        End If

                        Dim SpentTime As TimeSpan = ProcessStopwatch.Elapsed

                        Dim RemainingTime As DateTime = ProcessDeadLine - SpentTime

                        Owner.UpdateTestCounters(PingsCounter, StopCounter, RemainingTime, RaisedWarning)

                        If EventTextMapper.MasterPanel1.LuminairesCount = EventTextMapper.MasterPanel1.LampTestMadeLuminairesCount Then

                            Owner.AddSystemEvent(eventCategoryType.GENERAL_EVENT, Support.AppStrings.JN(), eventSource.SOURCE_SYSTEM, eventDescription.LAMP_TEST_RESULT_OK)

                            EventTextMapper.LogWriter1.SystemTestProcessUpdate_Log("Lamp tests made equal than all luminaires in system")

                            NoControlGear = True

                            Exit Do

                        End If

                        If ProcessStopwatch.ElapsedMilliseconds > NextPingTries Then

                            ' VB's / on integers gives a Double, so this is a real ratio. Example:
                            ' 100 luminaires with 60 done gives 0.6 > 0.3 and 40 < 45, so the
                            ' per-luminaire phase takes over; with 40 done the ratio passes but 60
                            ' remaining fails. And does not short-circuit, so both sides are
                            ' evaluated.
                            If (EventTextMapper.MasterPanel1.LampTestMadeLuminairesCount / EventTextMapper.MasterPanel1.LuminairesCount) > 0.3 And EventTextMapper.MasterPanel1.LuminairesCount - EventTextMapper.MasterPanel1.LampTestMadeLuminairesCount < 45 Then

                                NoControlGear = False

                                Exit Do

                            End If

                            ' Checked before sending, so broadcasts go out at about 0.5 s, 120 s
                            ' and 240 s, and the fault is declared at the fourth due time, about
                            ' 360 s.
                            If TestCMDsCounter = 3 Then

                                Owner.AddSystemEvent(eventCategoryType.GENERAL_EVENT, Support.AppStrings.JN(), eventSource.SOURCE_SYSTEM, eventDescription.LAMP_TEST_RESULT_FAULT)

                                EventTextMapper.LogWriter1.SystemTestProcessUpdate_Log("Timers not expired on all luminaires of the system")

                                NoControlGear = True

                                Exit Do

                            End If

                            Owner.SendCommand(Nothing, Command._START_LAMP_TEST, Support.AppStrings.KR(), Support.AppStrings.Jq(), False, ModuleCommand._DO_NOTHING, 0, 0, 0UI, 0UI, 0UI, 0)

                            TestCMDsCounter = TestCMDsCounter + 1

                            PingsCounter = PingsCounter + 1

                            Owner.UpdateTestCounters(PingsCounter, StopCounter, ProcessDeadLine - ProcessStopwatch.Elapsed, RaisedWarning)

                            Owner.StartStartPulseTimerSafe()

                            EventTextMapper.LogWriter1.SystemTestProcessUpdate_Log("Command START LAMP response with timers found at = " + ProcessStopwatch.ElapsedMilliseconds.ToString)

                            ' Scheduled from the previous due time rather than from now, so rounds
                            ' keep a fixed 120 s spacing.
                            NextPingTries = NextPingTries + 120000

                        End If

                    Loop

                    ' The threshold exit above happens only when a round is already due, so the
                    ' first targeted sweep here starts on the first 500 ms pass.
                    Do While Not NoControlGear

                        Thread.Sleep(500)

                        If StopToken.IsCancellationRequested Then

                            Owner.ResetLampTestState()

                            Owner.SystemLampTestTaskRunning = False

                            Exit Sub

                        End If

                        Dim SpentTime As TimeSpan = ProcessStopwatch.Elapsed

                        Dim RemainingTime As DateTime = ProcessDeadLine - SpentTime

                        Owner.UpdateTestCounters(PingsCounter, StopCounter, RemainingTime, RaisedWarning)

                        ' Ends with OK when every luminaire is done, otherwise with a fault once
                        ' 15 minutes have passed or six start sweeps have been made.
                        If EventTextMapper.MasterPanel1.LuminairesCount = EventTextMapper.MasterPanel1.LampTestMadeLuminairesCount OrElse ProcessStopwatch.ElapsedMilliseconds > Start3MinutesTimeMilliseconds OrElse StartRoundsCounter = 6 Then

                            If EventTextMapper.MasterPanel1.LuminairesCount = EventTextMapper.MasterPanel1.LampTestMadeLuminairesCount Then

                                Owner.AddSystemEvent(eventCategoryType.GENERAL_EVENT, Support.AppStrings.JN(), eventSource.SOURCE_SYSTEM, eventDescription.LAMP_TEST_RESULT_OK)

                                EventTextMapper.LogWriter1.SystemTestProcessUpdate_Log("Lamp tests made equal than all luminaires in system")

                                Exit Do

                            End If

                            Owner.AddSystemEvent(eventCategoryType.GENERAL_EVENT, Support.AppStrings.JN(), eventSource.SOURCE_SYSTEM, eventDescription.LAMP_TEST_RESULT_FAULT)

                            EventTextMapper.LogWriter1.SystemTestProcessUpdate_Log("Timers not expired on all luminaires of the system")

                            Exit Do

                        End If

                        ' A sweep addresses each registered luminaire still lacking LampTestMade,
                        ' one every 2 s.
                        If ProcessStopwatch.ElapsedMilliseconds > NextPingTries Then

                            'Puntiamo gli apparecchi che non hanno ancora lo stato di lamp test

                            For Each GW As Gateway In EventTextMapper.MasterPanel1.Gateways

                                If GW.Registered Then

                                    For Each WLL As WLessLuminaire In GW.WLessLuminairies

                                        If WLL.Registered Then

                                            ' Status?.LampTestMade is Nothing when Status is
                                            ' Nothing, and If treats Nothing as false, so
                                            ' luminaires without a status are never addressed here
                                            ' or reported as faults later.
                                            If Not WLL.Status?.LampTestMade Then

                                                If StopToken.IsCancellationRequested Then

                                                    Owner.ResetLampTestState()

                                                    Owner.SystemLampTestTaskRunning = False

                                                    Exit Sub

                                                End If

                                                ' Exit For leaves only the current gateway's
                                                ' luminaire loop; each remaining gateway hits this
                                                ' check on its first pending luminaire and is
                                                ' skipped too.
                                                If ProcessStopwatch.ElapsedMilliseconds > Start3MinutesTimeMilliseconds Then

                                                    Exit For

                                                End If

                                                Thread.Sleep(2000)

                                                ' Moves the due time forward by the 2 s spent
                                                ' sleeping so the pause after the sweep is not used
                                                ' up by the sweep itself.
                                                NextPingTries = NextPingTries + 2000

                                                Owner.SendCommand(Nothing, TestCommand, WLL.Address.ToString(Support.AppStrings.JP()), Support.AppStrings.Jq(), False, ModuleCommand._DO_NOTHING, 0, 0, 0UI, 0UI, 0UI, 0)

                                                Owner.UpdateTestCounters(PingsCounter, StopCounter, ProcessDeadLine - ProcessStopwatch.Elapsed, RaisedWarning)

                                                Owner.StartStartPulseTimerSafe()

                                                EventTextMapper.LogWriter1.SystemTestProcessUpdate_Log("Command sent at = " + ProcessStopwatch.ElapsedMilliseconds.ToString)

                                            End If

                                        End If

                                    Next

                                End If

                            Next

                            PingsCounter = PingsCounter + 1

                            ' After a status sweep the next sweep is a start sweep 60 s later;
                            ' after a start sweep the next is a status sweep 30 s later, and the
                            ' start sweep counts toward the limit of 6.
                            If TestCommand = Command._START_LAMP_TEST Then

                                StartRoundsCounter = StartRoundsCounter + 1

                                TestCommand = Command._REQUEST_STATUS

                                NextPingTries = NextPingTries + 30000

                            ElseIf TestCommand = Command._REQUEST_STATUS Then

                                TestCommand = Command._START_LAMP_TEST

                                NextPingTries = NextPingTries + 60000

                            End If

                        End If

                    Loop

                    ' Stop phase: the first STOP_TEST goes out about 30 s after the targeted phase
                    ' ends, the 1 s sleep below included.
                    NextPingTries = ProcessStopwatch.ElapsedMilliseconds + 30000

                    Start3MinutesTimeMilliseconds = ProcessStopwatch.ElapsedMilliseconds + 180000

                    RaisedWarning = False

                    ' Logs a per-luminaire fault event for each registered luminaire still not
                    ' marked done; on the OK path no luminaire qualifies.
                    For Each GW As Gateway In EventTextMapper.MasterPanel1.Gateways

                        If GW.Registered Then

                            For Each WLL As WLessLuminaire In GW.WLessLuminairies

                                If WLL.Registered Then

                                    If Not WLL.Status?.LampTestMade Then

                                        Owner.AddSystemEvent(eventCategoryType.GENERAL_EVENT, WLL.Name, eventSource.SOURCE_LUMINAIRE, eventDescription.LAMP_TEST_RESULT_FAULT)

                                    End If

                                End If

                            Next

                        End If

                    Next

                    Thread.Sleep(1000)

                    ' Loops without sleeping, refreshing counters until the due time, then
                    ' broadcasts STOP_TEST once and leaves with StopCounter at 1.
                    Do

                        If StopToken.IsCancellationRequested Then

                            Owner.ResetLampTestState()

                            Owner.SystemLampTestTaskRunning = False

                            Exit Sub

                        End If

                        If ProcessStopwatch.ElapsedMilliseconds > NextPingTries Then

                            Owner.SendCommand(Nothing, Command._STOP_TEST, Support.AppStrings.KR(), Support.AppStrings.Jq(), False, ModuleCommand._DO_NOTHING, 0, 0, 0UI, 0UI, 0UI, 0)

                            Owner.StartStopPulseTimerSafe()

                            StopCounter = StopCounter + 1

                            NextPingTries = NextPingTries + 1000

                            EventTextMapper.LogWriter1.SystemTestProcessUpdate_Log("Command STOP LAMP TEST sent at = " + ProcessStopwatch.ElapsedMilliseconds.ToString)

                        End If

                        Owner.UpdateTestCounters(PingsCounter, StopCounter, ProcessDeadLine - ProcessStopwatch.Elapsed, RaisedWarning)

                    Loop While StopCounter < 1

                    ' The second stop is due 60 s after the first; this wait also loops without
                    ' sleeping while still honouring cancellation.
                    Dim NextStopTest As Long = ProcessStopwatch.ElapsedMilliseconds + 60000

                    EventTextMapper.LogWriter1.SystemTestProcessUpdate_Log("Wait for the end of System Lamp Test")

                    Do

                        If StopToken.IsCancellationRequested Then

                            Owner.ResetLampTestState()

                            Owner.SystemLampTestTaskRunning = False

                            Exit Sub

                        End If

                        Owner.UpdateTestCounters(PingsCounter, StopCounter, ProcessDeadLine - ProcessStopwatch.Elapsed, RaisedWarning)

                    Loop While ProcessStopwatch.ElapsedMilliseconds <= NextStopTest

                    ' The final stop brings StopCounter to 2 before the run logs itself finished.
                    EventTextMapper.LogWriter1.SystemTestProcessUpdate_Log("Command final STOP LAMP TEST sent at = ")

                    Owner.SendCommand(Nothing, Command._STOP_TEST, Support.AppStrings.KR(), Support.AppStrings.Jq(), False, ModuleCommand._DO_NOTHING, 0, 0, 0UI, 0UI, 0UI, 0)

                    Owner.StartStopPulseTimerSafe()

                    StopCounter = StopCounter + 1

                    EventTextMapper.LogWriter1.SystemTestProcessUpdate_Log("Command STOP LAMP TEST sent at = " + ProcessStopwatch.ElapsedMilliseconds.ToString)

                    Owner.UpdateTestCounters(PingsCounter, StopCounter, ProcessDeadLine - ProcessStopwatch.Elapsed, RaisedWarning)

                    ProcessStopwatch.Stop()

                    EventTextMapper.LogWriter1.SystemTestProcessUpdate_Log("Lamp test process finished here!!!!!!")

                    ' Same cleanup as the cancel and catch paths, so the form's running flag is
                    ' cleared on every exit.
                    Owner.ResetLampTestState()

                    Owner.SystemLampTestTaskRunning = False

                Catch ex As Exception

                    EventTextMapper.LogWriter1.SystemTestProcessUpdate_Log("Lamp test process aborted: " + ex.Message)

                    ' A cancellation thrown at entry produces no fault event; any other exception
                    ' reports a system-wide fault.
                    If Not TypeOf ex Is OperationCanceledException Then

                        Owner.AddSystemEvent(eventCategoryType.GENERAL_EVENT, Support.AppStrings.JN(), eventSource.SOURCE_SYSTEM, eventDescription.LAMP_TEST_RESULT_FAULT)

                    End If

                    Owner.ResetLampTestState()

                    Owner.SystemLampTestTaskRunning = False

                End Try

            End Sub

        End Class

        Partial Friend NotInheritable Class LampTestTimerContext

            ''' <summary>
            ''' Timing and scheduling state grouped for a timer-driven lamp test.
            ''' </summary>
            Public ElapsedTimer As Stopwatch

            Public TestDurationMs As Long

            Public StartTime As DateTime

            Public PollTimer As System.Windows.Forms.Timer

            Public CountdownStart As DateTime

            Public Result As Boolean

            Public NextCheckMs As Long

            Public NextRequestMs As Long

            Public FaultDeadlineMs As Long

            Public LampTestStartCount As Integer

            Public LampTestStopCount As Integer

            Public State As ScheduledTestState

            ''' <summary>
            ''' Copies every field except State, which stays Nothing. Stopwatch and Timer are
            ''' reference types, so the copy shares the same ElapsedTimer and PollTimer objects with
            ''' other.
            ''' </summary>
            Public Sub New(other As LampTestTimerContext)

                If other IsNot Nothing Then

                    ElapsedTimer = other.ElapsedTimer

                    TestDurationMs = other.TestDurationMs

                    StartTime = other.StartTime

                    PollTimer = other.PollTimer

                    CountdownStart = other.CountdownStart

                    Result = other.Result

                    NextCheckMs = other.NextCheckMs

                    NextRequestMs = other.NextRequestMs

                    FaultDeadlineMs = other.FaultDeadlineMs

                    LampTestStartCount = other.LampTestStartCount

                    LampTestStopCount = other.LampTestStopCount

                End If

            End Sub

            ''' <summary>
            ''' Has the EventHandler signature, so it can be attached to a timer's Tick; sender and
            ''' e are ignored and each call runs RunTestStep once.
            ''' </summary>
            Friend Sub HandleTick(sender As Object, e As EventArgs)

                RunTestStep()

            End Sub

        End Class

    End Class

End Namespace
