Imports System.Threading
Imports App
Imports GenDef

Namespace DradeTor

    Partial Public Class FrmMain
        Inherits Form

        ''' <summary>
        ''' The forced-emergency system test on a thread-pool thread (StartForcedEmergencyTask).
        ''' While some registered luminaires are not yet in forced emergency, the forced-emergency
        ''' command is broadcast again every minute. The run ends when CancellationToken is
        ''' cancelled (Handle_Forced_Emergency does so, after sending Stop Test, once no other device
        ''' is in emergency).
        ''' </summary>
        Friend NotInheritable Class ForcedEmergencyTaskContext

            Public Owner As FrmMain

            Public CancellationToken As CancellationToken

            Friend Sub Run()

                Dim SendCounter As Integer = 0

                Dim NextSendMs As Long = 0

                Dim StartTime As New DateTime(2000, 1, 1, 0, 0, 0, 0)

                Dim ProcessStopwatch As New Stopwatch

                Try

                    Owner.SystemForcedEmergencyTaskRunning = True

                    CancellationToken.ThrowIfCancellationRequested()

                    EventTextMapper.LogWriter1.SystemTestProcessUpdate_Log("Forced emergency process started!")

                    ProcessStopwatch.Start()

                    Do

                        If CancellationToken.IsCancellationRequested Then Exit Do

                        If ProcessStopwatch.ElapsedMilliseconds >= NextSendMs Then

                            ' The first command goes out at once; later ones only reach
                            ' luminaires that have not yet reported the forced emergency.
                            If SendCounter = 0 OrElse EventTextMapper.MasterPanel1.LuminairesCount > EventTextMapper.MasterPanel1.ForcedEmergencyLuminairesCount Then

                                Owner.SendCommand(Nothing, Command._FORCED_EMERGENCY, Support.AppStrings.KR(), Support.AppStrings.Jq(), False, ModuleCommand._DO_NOTHING, 0, 0, 0UI, 0UI, 0UI, 0)

                                SendCounter = SendCounter + 1

                                Owner.StartStartPulseTimerSafe()

                                EventTextMapper.LogWriter1.SystemTestProcessUpdate_Log("Command FORCED EMERGENCY sent at = " + ProcessStopwatch.ElapsedMilliseconds.ToString)

                            End If

                            NextSendMs = NextSendMs + 60000

                        End If

                        ' The time shown is the time spent in forced emergency.
                        Owner.UpdateTestCounters2(SendCounter, 0, StartTime + ProcessStopwatch.Elapsed, False)

                        Thread.Sleep(500)

                    Loop

                    ProcessStopwatch.Stop()

                    EventTextMapper.LogWriter1.SystemTestProcessUpdate_Log("Forced emergency process finished here!")

                Catch ex As OperationCanceledException

                Catch ex As Exception

                    EventTextMapper.LogWriter1.WriteToErrorsLog("", ex.Message & vbNewLine & ex.StackTrace)

                Finally

                    Owner.SystemForcedEmergencyTaskRunning = False

                    Owner.FinishForcedEmergencyTest()

                End Try

            End Sub

        End Class

        ''' <summary>
        ''' Ticks on the UI thread while the forced-emergency task runs and shows its status packet
        ''' and UID counters; it stops itself once the task has ended.
        ''' </summary>
        Friend NotInheritable Class ForcedEmergencyTimerHandler

            Public TaskContext As ForcedEmergencyTaskContext

            Public ForcedEmergencyTimer As System.Windows.Forms.Timer

            Friend Sub OnTimerTick(sender As Object, e As EventArgs)

                Dim Owner As FrmMain = TaskContext.Owner

                If Owner.IsDisposed Then

                    ForcedEmergencyTimer.Stop()

                    ForcedEmergencyTimer.Dispose()

                    Return

                End If

                If Owner.SystemForcedEmergencyTask Is Nothing OrElse Owner.SystemForcedEmergencyTask.IsCompleted Then

                    ForcedEmergencyTimer.Stop()

                    ForcedEmergencyTimer.Dispose()

                    Owner.ovlSystemTestAllStatusRXcount.Value = "0"

                    Owner.ovlSystemTestUIDsSentStatusCount.Value = "0"

                    Return

                End If

                Owner.ovlSystemTestAllStatusRXcount.Value = CStr(EventTextMapper.Status_packets_received_on_systemForcedEmergency)

                Owner.ovlSystemTestUIDsSentStatusCount.Value = CStr(EventTextMapper.UIDs_that_sent_status_on_systemForcedEmergency.Count)

                For i As Integer = Owner.lbSystemTestUIDsSentStatus.Items.Count - 1 To 0 Step -1

                    If Not EventTextMapper.UIDs_that_sent_status_on_systemForcedEmergency.Contains(Convert.ToUInt32(CStr(Owner.lbSystemTestUIDsSentStatus.Items(i)), 16)) Then

                        Owner.lbSystemTestUIDsSentStatus.Items.RemoveAt(i)

                    End If

                Next

                For i As Integer = 0 To EventTextMapper.UIDs_that_sent_status_on_systemForcedEmergency.Count - 1

                    Dim uidText As String = EventTextMapper.UIDs_that_sent_status_on_systemForcedEmergency(i).ToString(Support.AppStrings.JP())

                    If Not Owner.lbSystemTestUIDsSentStatus.Items.Contains(uidText) Then

                        Owner.lbSystemTestUIDsSentStatus.Items.Add(uidText)

                    End If

                Next

            End Sub

        End Class

        ''' <summary>
        ''' Ticks on the UI thread while the luminaires list is shown: keeps the keyboard language
        ''' label and the filtered grid current. It stops itself when another tab is selected.
        ''' </summary>
        Friend NotInheritable Class SearchTimerState

            Public Owner As FrmMain

            Public SearchTimer As System.Windows.Forms.Timer

            Friend Sub OnSearchTimerTick(sender As Object, e As EventArgs)

                If Owner.IsDisposed OrElse Owner.tbcMainTabs.SelectedTab IsNot Owner.tabLuminairesList Then

                    SearchTimer.Stop()

                    SearchTimer.Dispose()

                    Return

                End If

                Owner.UpdateLanguageLabel()

                Owner.RefreshLuminairesGrid(Trim(Owner.txtoskLuminairesSearchbox.Text))

            End Sub

        End Class

    End Class

End Namespace
