' Drives a wireless network SID and RF channel change for the installation wizard on a background
' worker thread. It blocks that thread with sleeps while it polls the gateway object
' NewConfigUpdateGW for node status. First it clears each registered node's status flags,
' broadcasts a NEW_ID command through the gateway, and waits for nodes to report they are
' scheduled, resending on each timeout. If cancellation is pending after that wait, it broadcasts
' CANCEL_UPDATE and waits for the nodes to clear; otherwise it stores the new SID and channel,
' sends UPDATE_NOW, and waits for the gateway to report them. Each phase is saved through
' NetConfigUpdate_state to the persistent status file before its commands go out, and the run ends
' by showing a result and returning the state to _NO_UPDATE.
Option Strict Off
Imports System.ComponentModel
Imports App

Namespace DradeTor
Partial Public Class frmInstallationWizard
    Inherits Form

#Region "Backgroundworkers"

    ''' <summary>
    ''' Backgoundworker1 implementaion, for updating net config triggered by Installation wizard
    ''' </summary>
    Private Function RunNetConfigUpdate(ByVal sender As System.Object, ByVal e As DoWorkEventArgs)

        ' Cast from sender below and used only to read CancellationPending; the method never
        ' reports progress through it, only through the wizard's own Update* calls.
        Dim worker As BackgroundWorker = Nothing
        ' Stopwatch deadline in milliseconds, not a duration: when ElapsedMilliseconds passes it,
        ' the current wait loop resends its command and pushes the deadline further out.
        Dim Maximum_allowed_time_NOWAIT As Long
        Dim Maximum_allowed_time_NOWAIT_Date As Date
        ' Milliseconds added to the resend deadline after each timeout in the NEW_ID wait loop and
        ' in the cancellation wait loop.
        Const Add_time_After_Each_Timeout As Integer = 70000
        Dim Last_timeout_timestamp_Date As Date
        ' Hard limit in stopwatch milliseconds after which a wait loop gives up even if nodes have
        ' not answered.
        Dim Cancel_Maximum_allowed_time As Long
        Dim sw_NetConfigUpdate As New Stopwatch()
        ' UIDs used as per-node destinations when commands are unicast instead of broadcast
        ' through the gateway.
        Dim List_of_Notcomunicating_Wless_node As List(Of UInt32)
        ' Node objects captured once after the NEW_ID wait; a non-empty list at the end selects
        ' the failed result page and is passed to it.
        Dim List_of_Notcomunicating_Wless_node_for_Reboot As List(Of WLessNode)
        Dim Retry_for_Wless_node_update_now As Integer
        ' Passed unchanged as the NEW_ID flag byte in every NEW_ID command, so each resend carries
        ' the same value as the first send.
        Dim NewID_Flag As Byte = 0


        ' Needed because the signature takes a plain Object; CancellationPending is checked once
        ' per second in the first wait loop and once more before choosing between cancellation and
        ' continuation.
        worker = CType(sender, BackgroundWorker)

        LogWriter1.NetConfigUpdate_Log("[CONFIG UPDATE]________________________NetConfigUpdate_Start___________________________")
        Maximum_allowed_time_NOWAIT_Date = New Date(2000, 1, 1, 0, 4, 0, 0)
        Last_timeout_timestamp_Date = New Date(2000, 1, 1, 0, 0, 0, 0)
        ' Only the minute field is used: the Date above has 4 minutes, so the limit is 4 × 1000 ×
        ' 60 = 240000 ms of stopwatch time.
        Cancel_Maximum_allowed_time = Maximum_allowed_time_NOWAIT_Date.Minute * 1000 * 60
        ' Started once and never reset, so every deadline below is measured from this point,
        ' including those set in the cancellation and continuation phases.
        sw_NetConfigUpdate.Start()

        ' Dumps address, SID, channel and last-status time of each registered luminaire and
        ' extender. The same dump is repeated at every stage and every timeout, so the log shows
        ' how node values change as the update proceeds.
        LogWriter1.NetConfigUpdate_Log("[CONFIG UPDATE] All Node_Luminaires that are not registered to NC are: ")

        For Each Wless_Luminaire In NewConfigUpdateGW.WLessLuminairies
            If Wless_Luminaire.Registered = True Then
                LogWriter1.NetConfigUpdate_Log("[CONFIG UPDATE]" & " Lum:" & Wless_Luminaire.Address.ToString("X8") &
                                           " SID" & " " & Wless_Luminaire.Status.SID_Indication.ToString("X8") &
                                           " Chn" & " " & Wless_Luminaire.Status.RF_Channel.ToString("X8") &
                                          " " & Wless_Luminaire.Status.Last_status_received_timestamp.ToString)
            End If
        Next

        For Each extender In NewConfigUpdateGW.Extenders
            If extender.Registered = True Then
                LogWriter1.NetConfigUpdate_Log("[CONFIG UPDATE]" & " Lum:" & extender.Address.ToString("X8") &
                                           " SID" & " " & extender.Status.SID_Indication.ToString("X8") &
                                           " Chn" & " " & extender.Status.RF_Channel.ToString("X8") &
                                          " " & extender.Status.Last_status_received_timestamp.ToString)
            End If
        Next

        '============================================================================
        LogWriter1.NetConfigUpdate_Log("[CONFIG UPDATE]________________________________________________________________")
        'INIT ALL Wless_Nodes_Radio_Silence_state var
        For Each Wless_Luminaire In NewConfigUpdateGW.WLessLuminairies
            ' Clears the per-node SID and channel flags on every registered luminaire, extender
            ' and wireless IO that has a Status, so values from an earlier run are not carried
            ' into this one.
            If Wless_Luminaire.Registered And Wless_Luminaire.Status IsNot Nothing Then
                Wless_Luminaire.Status.SID0_Hex = False
                Wless_Luminaire.Status.SID1_Hex = False
                Wless_Luminaire.Status.SID2_Hex = False
                Wless_Luminaire.Status.SID3_Hex = False
                Wless_Luminaire.Status.RFChannel_Hex = False
            End If
        Next

        ' Same flag reset as above, applied to extenders.
        For Each extender In NewConfigUpdateGW.Extenders
            If extender.Registered And extender.Status IsNot Nothing Then
                extender.Status.SID0_Hex = False
                extender.Status.SID1_Hex = False
                extender.Status.SID2_Hex = False
                extender.Status.SID3_Hex = False
                extender.Status.RFChannel_Hex = False
            End If
        Next

        ' Same flag reset, applied to wireless IO nodes; these are not included in the log dumps.
        For Each Wless_Io In NewConfigUpdateGW.WirelessIOs
            If Wless_Io.Registered And Wless_Io.Status IsNot Nothing Then
                Wless_Io.Status.SID0_Hex = False
                Wless_Io.Status.SID1_Hex = False
                Wless_Io.Status.SID2_Hex = False
                Wless_Io.Status.SID3_Hex = False
                Wless_Io.Status.RFChannel_Hex = False
            End If
        Next
        '============================================================================

        '============================================================================
        NewConfigUpdateGW.Reset_Wless_Nodes_NetConfigUpdate_schedule_status()
        '============================================================================

        LogWriter1.NetConfigUpdate_Log("[CONFIG UPDATE] All Node_Luminaires that are not registered to NC are: ")

        For Each Wless_Luminaire In NewConfigUpdateGW.WLessLuminairies
            If Wless_Luminaire.Registered = True Then
                LogWriter1.NetConfigUpdate_Log("[CONFIG UPDATE]" & " Lum:" & Wless_Luminaire.Address.ToString("X8") &
                                           " SID" & " " & Wless_Luminaire.Status.SID_Indication.ToString("X8") &
                                           " Chn" & " " & Wless_Luminaire.Status.RF_Channel.ToString("X8") &
                                          " " & Wless_Luminaire.Status.Last_status_received_timestamp.ToString)
            End If
        Next

        For Each extender In NewConfigUpdateGW.Extenders
            If extender.Registered = True Then
                LogWriter1.NetConfigUpdate_Log("[CONFIG UPDATE]" & " Lum:" & extender.Address.ToString("X8") &
                                           " SID" & " " & extender.Status.SID_Indication.ToString("X8") &
                                           " Chn" & " " & extender.Status.RF_Channel.ToString("X8") &
                                          " " & extender.Status.Last_status_received_timestamp.ToString)
            End If
        Next

        ' The state is saved to the persistent status file before the command is sent, so the
        ' stored phase is already set when the nodes start acting on it.
        NewConfigUpdateGW.NetConfigUpdate_state = GenDef.NetconfigUpdateState._WLESS_NODES_SCHEDULE_UPDATE
        PersistentStatusManager1.Update_Persistent_Status_File_IfNeeded()

        '1] Send command update to Gateway to trasnmit NetwConfiguUpdate command phase 1 to all Wless nodes
        My.Forms.FrmMain.SendCommand(Nothing, GenDef.Command._REQUEST_STATUS, Convert.ToInt64(GenDef.GatewayAddress).ToString("X8"),
                    Convert.ToInt64(GenDef.ModuleAddress).ToString("X8"), False,
                    GenDef.ModuleCommand._NEW_ID, NewID_Flag, CByte(NewConfigUpdateChannel), NewConfigUpdateSID, &H0UI, &H0UI, 0)
        ' The matching log lines also carry node values before and after the broadcast, so the log
        ' shows whether anything changed immediately.
        LogWriter1.NetConfigUpdate_Log("[CONFIG UPDATE]  Sendcommand() execeuted, gateway timeout")

        LogWriter1.NetConfigUpdate_Log("[CONFIG UPDATE] All Node_Luminaires that are not registered to NC are: ")

        For Each Wless_Luminaire In NewConfigUpdateGW.WLessLuminairies
            If Wless_Luminaire.Registered = True Then
                LogWriter1.NetConfigUpdate_Log("[CONFIG UPDATE]" & " Lum:" & Wless_Luminaire.Address.ToString("X8") &
                                               " SID" & " " & Wless_Luminaire.Status.SID_Indication.ToString("X8") &
                                               " Chn" & " " & Wless_Luminaire.Status.RF_Channel.ToString("X8") &
                                              " " & Wless_Luminaire.Status.Last_status_received_timestamp.ToString)
            End If
        Next

        For Each extender In NewConfigUpdateGW.Extenders
            If extender.Registered = True Then
                LogWriter1.NetConfigUpdate_Log("[CONFIG UPDATE]" & " Lum:" & extender.Address.ToString("X8") &
                                           " SID" & " " & extender.Status.SID_Indication.ToString("X8") &
                                           " Chn" & " " & extender.Status.RF_Channel.ToString("X8") &
                                          " " & extender.Status.Last_status_received_timestamp.ToString)
            End If
        Next

        LogWriter1.NetConfigUpdate_Log("[CONFIG UPDATE]________________________________________________________________")

        '2] Wait Phase 1 to be 80 % ready
        Maximum_allowed_time_NOWAIT = 90000


        ' Phase 1 wait, polled once per second. It leaves the loop on cancellation, when every
        ' node reports scheduled, or at the 240000 ms hard limit. Between those exits, each
        ' timeout of the resend deadline triggers another send.
        Do
            Threading.Thread.Sleep(1000)

            If worker.CancellationPending Then
                ' e.Cancel is set but the method does not return here; it falls through to the
                ' cancellation branch below, which sends CANCEL_UPDATE.
                e.Cancel = True
                Exit Do
            Else
                '----> Progress Report 
                UpdateProgressStatus(GenDef.ProgressStates._STEP_1_WLESS_NODES_UPDATE_SCHEDULE)
                UpdateProgressBar(GenDef.ProgressStates._STEP_1_WLESS_NODES_UPDATE_SCHEDULE)

                ' The first number counts nodes not yet scheduled for the new SID and channel. For
                ' example, 40 nodes with 30 scheduled shows "Wireless Nodes Init(10/40)".
                UpdateRemainingDevicesRatio(String.Format("Wireless Nodes Init({0}/{1})",
                                                   (NewConfigUpdateGW.WlessNodesCount - NewConfigUpdateGW.NetConfigUpdateScheduled_WlessNodesCount(NewConfigUpdateSID, NewConfigUpdateChannel)),
                                                    NewConfigUpdateGW.WlessNodesCount))


                ' ---> END Progress Report
                If NewConfigUpdateGW.Check_all_Wless_Nodes_for_NetConfigUpdate_schedule_status(NewConfigUpdateSID, NewConfigUpdateChannel) = True Then
                    ' Success exit: the gateway object reports every node scheduled for the new
                    ' SID and channel.
                    Exit Do
                ElseIf sw_NetConfigUpdate.ElapsedMilliseconds > Cancel_Maximum_allowed_time Then
                    ' Checked before the resend deadline, so at 240000 ms the loop ends without
                    ' another send.
                    Exit Do
                ElseIf sw_NetConfigUpdate.ElapsedMilliseconds > Maximum_allowed_time_NOWAIT Then
                    ' Chooses how to resend. If the scheduled fraction is below
                    ' NetConfigUpdate_MinPercentageForUnicast, NEW_ID is broadcast again through
                    ' the gateway; otherwise only lagging nodes are addressed. Example with a
                    ' threshold of 0.8: 85 of 100 scheduled gives 0.85, so the 15 remaining nodes
                    ' get unicasts.
                    If (NewConfigUpdateGW.NetConfigUpdateScheduled_WlessNodesCount(NewConfigUpdateSID, NewConfigUpdateChannel) / NewConfigUpdateGW.WlessNodesCount < EventTextMapper.NetConfigUpdate_MinPercentageForUnicast) Then
                        My.Forms.FrmMain.SendCommand(Nothing, GenDef.Command._REQUEST_STATUS, Convert.ToInt64(GenDef.GatewayAddress).ToString("X8"),
                                       Convert.ToInt64(GenDef.ModuleAddress).ToString("X8"), False, GenDef.ModuleCommand._NEW_ID, NewID_Flag, CByte(NewConfigUpdateChannel), NewConfigUpdateSID, &H0UI, &H0UI, 0)
                        LogWriter1.NetConfigUpdate_Log("[CONFIG UPDATE]  Sendcommand() execeuted, gateway timeout")
                    Else

                        ' Fetched fresh on each timeout, so nodes that answered since the last
                        ' pass are no longer addressed.
                        List_of_Notcomunicating_Wless_node = NewConfigUpdateGW.Get_Wless_node_uid_that_have_not_scheduled_net_config_update(NewConfigUpdateSID, NewConfigUpdateChannel)

                        For Each node_uid In List_of_Notcomunicating_Wless_node
                            ' Same NEW_ID payload as the broadcast, but sent to the node's UID as
                            ' an 8-digit hex address instead of the gateway address.
                            My.Forms.FrmMain.SendCommand(Nothing, GenDef.Command._REQUEST_STATUS, node_uid.ToString("X8"),
                                           Convert.ToInt64(GenDef.ModuleAddress).ToString("X8"), False, GenDef.ModuleCommand._NEW_ID, NewID_Flag, CByte(NewConfigUpdateChannel), NewConfigUpdateSID, &H0UI, &H0UI, 0)
                            LogWriter1.NetConfigUpdate_Log("[CONFIG UPDATE]  Sendcommand() execeuted, node timeout: " & node_uid.ToString("X8"))
                        Next

                    End If

                    ' Deadlines run 90000, 160000, then 230000 ms. The hard limit at 240000 ms
                    ' ends the loop first, so at most three timeout resends happen here.
                    Maximum_allowed_time_NOWAIT = Maximum_allowed_time_NOWAIT + Add_time_After_Each_Timeout

                    LogWriter1.NetConfigUpdate_Log("[CONFIG UPDATE] All Node_Luminaires that are not registered to NC are: ")

                    For Each Wless_Luminaire In NewConfigUpdateGW.WLessLuminairies
                        If Wless_Luminaire.Registered = True Then
                            LogWriter1.NetConfigUpdate_Log("[CONFIG UPDATE]" & " Lum:" & Wless_Luminaire.Address.ToString("X8") &
                                           " SID" & " " & Wless_Luminaire.Status.SID_Indication.ToString("X8") &
                                           " Chn" & " " & Wless_Luminaire.Status.RF_Channel.ToString("X8") &
                                          " " & Wless_Luminaire.Status.Last_status_received_timestamp.ToString)
                        End If
                    Next

                    For Each extender In NewConfigUpdateGW.Extenders
                        If extender.Registered = True Then
                            LogWriter1.NetConfigUpdate_Log("[CONFIG UPDATE]" & " Lum:" & extender.Address.ToString("X8") &
                                           " SID" & " " & extender.Status.SID_Indication.ToString("X8") &
                                           " Chn" & " " & extender.Status.RF_Channel.ToString("X8") &
                                          " " & extender.Status.Last_status_received_timestamp.ToString)
                        End If
                    Next

                    LogWriter1.NetConfigUpdate_Log("[CONFIG UPDATE]________________________________________________________________")
                End If
            End If
        Loop

        '3] Mark all wless_nodes that have not been scheduled for Netconfig update
        List_of_Notcomunicating_Wless_node = NewConfigUpdateGW.Get_Wless_node_uid_that_have_not_scheduled_net_config_update(NewConfigUpdateSID, NewConfigUpdateChannel)

        ' Captured once, right after phase 1, and never refreshed. The result page therefore
        ' reflects phase-1 scheduling, whether the run continues or is cancelled.
        List_of_Notcomunicating_Wless_node_for_Reboot = NewConfigUpdateGW.Get_Wless_nodes_that_have_not_scheduled_net_config_update(NewConfigUpdateSID, NewConfigUpdateChannel)

        '5] Wait for remaining  Wless_Nodes to be updated
        Maximum_allowed_time_NOWAIT = sw_NetConfigUpdate.ElapsedMilliseconds + 20000

        ' Sets the phase-2 deadline 20000 ms after the current elapsed time; the cancellation
        ' branch overwrites this value with 90000.
        LogWriter1.NetConfigUpdate_Log("[CONFIG UPDATE] All Node_Luminaires that are not registered to NC are: ")

        For Each Wless_Luminaire In NewConfigUpdateGW.WLessLuminairies
            If Wless_Luminaire.Registered = True Then
                LogWriter1.NetConfigUpdate_Log("[CONFIG UPDATE]" & " Lum:" & Wless_Luminaire.Address.ToString("X8") &
                                           " SID" & " " & Wless_Luminaire.Status.SID_Indication.ToString("X8") &
                                           " Chn" & " " & Wless_Luminaire.Status.RF_Channel.ToString("X8") &
                                          " " & Wless_Luminaire.Status.Last_status_received_timestamp.ToString)
            End If
        Next

        For Each extender In NewConfigUpdateGW.Extenders
            If extender.Registered = True Then
                LogWriter1.NetConfigUpdate_Log("[CONFIG UPDATE]" & " Lum:" & extender.Address.ToString("X8") &
                                           " SID" & " " & extender.Status.SID_Indication.ToString("X8") &
                                           " Chn" & " " & extender.Status.RF_Channel.ToString("X8") &
                                          " " & extender.Status.Last_status_received_timestamp.ToString)
            End If
        Next

        LogWriter1.NetConfigUpdate_Log("[CONFIG UPDATE]________________________________________________________________")

        ' Reached both after a cancel inside the loop and when the user cancels after the loop
        ' ended on success or on its time limit; either way this branch runs instead of
        ' UPDATE_NOW.
        If worker.CancellationPending Then
            e.Cancel = True

            ' Gives the cancellation wait its own hard limit of 240000 ms counted from now,
            ' instead of from the start of the run.
            Cancel_Maximum_allowed_time = sw_NetConfigUpdate.ElapsedMilliseconds + 240000
            Threading.Thread.Sleep(2000)

            ' The progress bar is not advanced in this branch; only the status text changes.
            UpdateProgressStatus(GenDef.ProgressStates._STEP_4_NETCONFIG_CANCELATION)

            'Code for cancelation
            'Cancel:  1]method
            NewConfigUpdateGW.NetConfigUpdate_state = GenDef.NetconfigUpdateState._NETCONFIG_CANCEL
            ' Saves _NETCONFIG_CANCEL before CANCEL_UPDATE is sent, following the same
            ' save-then-send order as the other phases.
            PersistentStatusManager1.Update_Persistent_Status_File_IfNeeded()

            ' Broadcast through the gateway with zero channel and SID, unlike the per-node
            ' cancellation further down, which sends the new channel and SID.
            My.Forms.FrmMain.SendCommand(Nothing, GenDef.Command._REQUEST_STATUS, Convert.ToInt64(GenDef.GatewayAddress).ToString("X8"),
                       Convert.ToInt64(GenDef.ModuleAddress).ToString("X8"), False,
                       GenDef.ModuleCommand._CANCEL_UPDATE, CByte(False), CByte(False), &H0UI, &H0UI, &H0UI, 0)
            LogWriter1.NetConfigUpdate_Log("[CONFIG UPDATE]  Sendcommand() executed, cancelation, phase1")

            LogWriter1.NetConfigUpdate_Log("[CONFIG UPDATE] All Node_Luminaires that are not registered to NC are: ")

            For Each Wless_Luminaire In NewConfigUpdateGW.WLessLuminairies
                If Wless_Luminaire.Registered = True Then
                    LogWriter1.NetConfigUpdate_Log("[CONFIG UPDATE]" & " Lum:" & Wless_Luminaire.Address.ToString("X8") &
                                                   " SID" & " " & Wless_Luminaire.Status.SID_Indication.ToString("X8") &
                                                   " Chn" & " " & Wless_Luminaire.Status.RF_Channel.ToString("X8") &
                                                  " " & Wless_Luminaire.Status.Last_status_received_timestamp.ToString)
                End If
            Next

            For Each extender In NewConfigUpdateGW.Extenders
                If extender.Registered = True Then
                    LogWriter1.NetConfigUpdate_Log("[CONFIG UPDATE]" & " Lum:" & extender.Address.ToString("X8") &
                                           " SID" & " " & extender.Status.SID_Indication.ToString("X8") &
                                           " Chn" & " " & extender.Status.RF_Channel.ToString("X8") &
                                          " " & extender.Status.Last_status_received_timestamp.ToString)
                End If
            Next

            LogWriter1.NetConfigUpdate_Log("[CONFIG UPDATE]________________________________________________________________")

            ' This is an absolute stopwatch value. If more than 90000 ms have already passed since
            ' the run started, the very first poll below resends right away.
            Maximum_allowed_time_NOWAIT = 90000
            '2] Waiting for all nodes in Clear-Net-Mode
            Do
                ' Polled once per second, without a cancellation check, since cancellation is
                ' already in progress.
                Threading.Thread.Sleep(1000)
                ' Exit once the scheduled count for SID 0 and channel 0 reaches zero.
                If NewConfigUpdateGW.NetConfigUpdateScheduled_WlessNodesCount(0UI, 0UI) = 0 Then
                    Exit Do
                ElseIf sw_NetConfigUpdate.ElapsedMilliseconds > Cancel_Maximum_allowed_time Then
                    Exit Do
                ElseIf sw_NetConfigUpdate.ElapsedMilliseconds > Maximum_allowed_time_NOWAIT Then
                    ' Inverts the fraction, so it measures nodes already cleared. Example: 100
                    ' nodes with 30 still counted gives 1.0 − 0.3 = 0.7. Below the threshold the
                    ' cancel is broadcast again; otherwise each node still counted gets a unicast.
                    If (1.0 - NewConfigUpdateGW.NetConfigUpdateScheduled_WlessNodesCount(0UI, 0UI) / NewConfigUpdateGW.WlessNodesCount) < EventTextMapper.NetConfigUpdate_MinPercentageForUnicast Then

                        My.Forms.FrmMain.SendCommand(Nothing, GenDef.Command._REQUEST_STATUS, Convert.ToInt64(GenDef.GatewayAddress).ToString("X8"),
                       Convert.ToInt64(GenDef.ModuleAddress).ToString("X8"), False, GenDef.ModuleCommand._CANCEL_UPDATE, CByte(False), CByte(False), &H0UI, &H0UI, &H0UI, 0)

                        LogWriter1.NetConfigUpdate_Log("[CONFIG UPDATE]  Sendcommand() executed, cancelation, phase1")
                    Else

                        ' Takes nodes that have scheduled, not those that have not, because here
                        ' the targets are the nodes still holding the update.
                        List_of_Notcomunicating_Wless_node = NewConfigUpdateGW.Get_Wless_node_uid_that_have_scheduled_net_config_update(0UI, 0UI)

                        For Each node_uid In List_of_Notcomunicating_Wless_node

                            My.Forms.FrmMain.SendCommand(Nothing, GenDef.Command._REQUEST_STATUS, node_uid.ToString("X8"),
                                           Convert.ToInt64(GenDef.ModuleAddress).ToString("X8"), False,
                                           GenDef.ModuleCommand._CANCEL_UPDATE, CByte(False), CByte(NewConfigUpdateChannel), NewConfigUpdateSID, &H0UI, &H0UI, 0)
                            LogWriter1.NetConfigUpdate_Log("[CONFIG UPDATE]  Sendcommand() execeuted, cancelation, node timeout: " & node_uid.ToString("X8"))
                        Next
                    End If

                    ' Same 70000 ms step as phase 1, counted from the 90000 ms base set above. The
                    ' new hard limit (start of cancel + 240000) decides how many resends fit.
                    Maximum_allowed_time_NOWAIT = Maximum_allowed_time_NOWAIT + Add_time_After_Each_Timeout

                    LogWriter1.NetConfigUpdate_Log("[CONFIG UPDATE] All Node_Luminaires that are not registered to NC are: ")

                    For Each Wless_Luminaire In NewConfigUpdateGW.WLessLuminairies
                        If Wless_Luminaire.Registered = True Then
                            LogWriter1.NetConfigUpdate_Log("[CONFIG UPDATE]" & " Lum:" & Wless_Luminaire.Address.ToString("X8") &
                                           " SID" & " " & Wless_Luminaire.Status.SID_Indication.ToString("X8") &
                                           " Chn" & " " & Wless_Luminaire.Status.RF_Channel.ToString("X8") &
                                          " " & Wless_Luminaire.Status.Last_status_received_timestamp.ToString)
                        End If
                    Next

                    For Each extender In NewConfigUpdateGW.Extenders
                        If extender.Registered = True Then
                            LogWriter1.NetConfigUpdate_Log("[CONFIG UPDATE]" & " Lum:" & extender.Address.ToString("X8") &
                                           " SID" & " " & extender.Status.SID_Indication.ToString("X8") &
                                           " Chn" & " " & extender.Status.RF_Channel.ToString("X8") &
                                          " " & extender.Status.Last_status_received_timestamp.ToString)
                        End If
                    Next

                    LogWriter1.NetConfigUpdate_Log("[CONFIG UPDATE]________________________________________________________________")

                End If
            Loop

        Else  'Manage continuation

            ' Continuation path: the cancellation check above found nothing pending, so the nodes
            ' are told to switch now.
            UpdateProgressStatus(GenDef.ProgressStates._STEP_2_WLESS_NODES_UPDATE_NOW)
            UpdateProgressBar(GenDef.ProgressStates._STEP_2_WLESS_NODES_UPDATE_NOW)

            '7] Tell GW to update all NCU Wless to new sid/chn
            NewConfigUpdateGW.Sid = NewConfigUpdateSID
            NewConfigUpdateGW.RFChannel = NewConfigUpdateChannel
            NewConfigUpdateGW.NetConfigUpdate_state = GenDef.NetconfigUpdateState._WLESS_NODES_UPDATE_NOW
            PersistentStatusManager1.Update_Persistent_Status_File_IfNeeded()

            ' Three retries, and this loop has no other exit. It sends UPDATE_NOW at the deadline
            ' plus 0, 30000 and 60000 ms, then leaves after the third send regardless of what
            ' nodes report.
            Retry_for_Wless_node_update_now = 3

            Do
                ' Polls every 500 ms, and only the deadline check does anything.
                Threading.Thread.Sleep(500)

                If sw_NetConfigUpdate.ElapsedMilliseconds > Maximum_allowed_time_NOWAIT Then

                    My.Forms.FrmMain.SendCommand(Nothing, GenDef.Command._REQUEST_STATUS, Convert.ToInt64(GenDef.GatewayAddress).ToString("X8"),
                                Convert.ToInt64(GenDef.ModuleAddress).ToString("X8"), False,
                        GenDef.ModuleCommand._UPDATE_NOW, CByte(False), CByte(NewConfigUpdateChannel), NewConfigUpdateSID, &H0UI, &H0UI, 0)

                    LogWriter1.NetConfigUpdate_Log("[CONFIG UPDATE]  Sendcommand() execeuted, gateway timeout")
                    Retry_for_Wless_node_update_now -= 1

                    If Retry_for_Wless_node_update_now = 0 Then
                        Exit Do
                    Else
                        ' Each retry moves the deadline 30000 ms later; 30000 ms is the spacing
                        ' between the three UPDATE_NOW broadcasts traced above.
                        Maximum_allowed_time_NOWAIT = Maximum_allowed_time_NOWAIT + 30000

                        LogWriter1.NetConfigUpdate_Log("[CONFIG UPDATE] All Node_Luminaires that are not registered to NC are: ")

                        For Each Wless_Luminaire In NewConfigUpdateGW.WLessLuminairies
                            If Wless_Luminaire.Registered = True Then
                                LogWriter1.NetConfigUpdate_Log("[CONFIG UPDATE]" & " Lum:" & Wless_Luminaire.Address.ToString("X8") &
                                           " SID" & " " & Wless_Luminaire.Status.SID_Indication.ToString("X8") &
                                           " Chn" & " " & Wless_Luminaire.Status.RF_Channel.ToString("X8") &
                                          " " & Wless_Luminaire.Status.Last_status_received_timestamp.ToString)
                            End If
                        Next

                        For Each extender In NewConfigUpdateGW.Extenders
                            If extender.Registered = True Then
                                LogWriter1.NetConfigUpdate_Log("[CONFIG UPDATE]" & " Lum:" & extender.Address.ToString("X8") &
                                           " SID" & " " & extender.Status.SID_Indication.ToString("X8") &
                                           " Chn" & " " & extender.Status.RF_Channel.ToString("X8") &
                                          " " & extender.Status.Last_status_received_timestamp.ToString)
                            End If
                        Next

                        LogWriter1.NetConfigUpdate_Log("[CONFIG UPDATE]________________________________________________________________")

                    End If
                End If
            Loop

            UpdateProgressStatus(GenDef.ProgressStates._STEP_3_GATEWAY_UPDATE)
            UpdateProgressBar(GenDef.ProgressStates._STEP_3_GATEWAY_UPDATE)

            'Code for progress continuation
            NewConfigUpdateGW.NetConfigUpdate_state = GenDef.NetconfigUpdateState._UPDATE_GATEWAY
            PersistentStatusManager1.Update_Persistent_Status_File_IfNeeded()

            ' For IP-connected gateways only, waits 20000 ms and then re-registers with a
            ' DO_NOTHING command before checking the gateway's SID and channel.
            If NewConfigUpdateGW.ConnType = GenDef.GatewayConnType.IP Then  'Network connection-> GW extra register
                Threading.Thread.Sleep(20000)
                My.Forms.FrmMain.SendCommand2Gateway(Nothing, GenDef.GatewayCommand._REQUEST_STATUS, NewConfigUpdateGW, CBool(False),
                                        , CBool(True), CBool(False),
                                       GenDef.ModuleCommand._DO_NOTHING, CByte(False), CByte(False), &H0UI, &H0UI)
                LogWriter1.NetConfigUpdate_Log("[CONFIG UPDATE]  Sendcommand2Gateway() execueted: register to GW, 2rd time")

            End If

            LogWriter1.NetConfigUpdate_Log("[CONFIG UPDATE] All Node_Luminaires that are not registered to NC are: ")

            For Each Wless_Luminaire In NewConfigUpdateGW.WLessLuminairies
                If Wless_Luminaire.Registered = True Then
                    LogWriter1.NetConfigUpdate_Log("[CONFIG UPDATE]" & " Lum:" & Wless_Luminaire.Address.ToString("X8") &
                                           " SID" & " " & Wless_Luminaire.Status.SID_Indication.ToString("X8") &
                                           " Chn" & " " & Wless_Luminaire.Status.RF_Channel.ToString("X8") &
                                          " " & Wless_Luminaire.Status.Last_status_received_timestamp.ToString)
                End If
            Next

            For Each extender In NewConfigUpdateGW.Extenders
                If extender.Registered = True Then
                    LogWriter1.NetConfigUpdate_Log("[CONFIG UPDATE]" & " Lum:" & extender.Address.ToString("X8") &
                                           " SID" & " " & extender.Status.SID_Indication.ToString("X8") &
                                           " Chn" & " " & extender.Status.RF_Channel.ToString("X8") &
                                          " " & extender.Status.Last_status_received_timestamp.ToString)
                End If
            Next

            LogWriter1.NetConfigUpdate_Log("[CONFIG UPDATE]________________________________________________________________")

            '8] Wait Gateway to change to new SID/CH
            Maximum_allowed_time_NOWAIT = sw_NetConfigUpdate.ElapsedMilliseconds + 20000
            ' Up to four retries; this loop can also end early when the gateway reports the new
            ' values.
            Retry_for_Wless_node_update_now = 4

            Do
                Threading.Thread.Sleep(500)
                ' Success exit: the real-time SID and channel read from the gateway match the
                ' values stored at the start of this branch.
                If NewConfigUpdateGW.Sid = NewConfigUpdateGW.Get_RT_status_Current_SID() AndAlso NewConfigUpdateGW.RFChannel = NewConfigUpdateGW.Get_RT_status_Current_RFChannel() Then
                    Exit Do
                ElseIf sw_NetConfigUpdate.ElapsedMilliseconds > Maximum_allowed_time_NOWAIT Then

                    My.Forms.FrmMain.SendCommand2Gateway(Nothing, GenDef.GatewayCommand._REQUEST_STATUS, NewConfigUpdateGW, CBool(False),
                                            , CBool(False), CBool(True),
                                           GenDef.ModuleCommand._UPDATE_NOW, CByte(False), CByte(NewConfigUpdateChannel), NewConfigUpdateSID, &H0UI)

                    LogWriter1.NetConfigUpdate_Log("[CONFIG UPDATE]  Sendcommand2Gateway() executed, Update AP not Gateway")

                    ' The 20000 ms sleep counts toward elapsed time. After the deadline grows by
                    ' 30000 ms, only about 10000 ms of polling remain before the next retry.
                    Threading.Thread.Sleep(20000)

                    ' Follows UPDATE_NOW with a DO_NOTHING request so the gateway status read by
                    ' the loop condition has a chance to refresh before the next check.
                    My.Forms.FrmMain.SendCommand2Gateway(Nothing, GenDef.GatewayCommand._REQUEST_STATUS, NewConfigUpdateGW, CBool(False),
                                            , CBool(False), CBool(True),
                                           GenDef.ModuleCommand._DO_NOTHING, CByte(False), CByte(False), &H0UI, &H0UI)
                    Retry_for_Wless_node_update_now -= 1
                    ' After the fourth timeout the loop ends even if the gateway never reported
                    ' the new values; the run still continues to the result page.
                    If Retry_for_Wless_node_update_now = 0 Then
                        Exit Do
                    Else
                        Maximum_allowed_time_NOWAIT = Maximum_allowed_time_NOWAIT + 30000

                        LogWriter1.NetConfigUpdate_Log("[CONFIG UPDATE] All Node_Luminaires that are not registered to NC are: ")

                        For Each Wless_Luminaire In NewConfigUpdateGW.WLessLuminairies
                            If Wless_Luminaire.Registered = True Then
                                LogWriter1.NetConfigUpdate_Log("[CONFIG UPDATE]" & " Lum:" & Wless_Luminaire.Address.ToString("X8") &
                                           " SID" & " " & Wless_Luminaire.Status.SID_Indication.ToString("X8") &
                                           " Chn" & " " & Wless_Luminaire.Status.RF_Channel.ToString("X8") &
                                          " " & Wless_Luminaire.Status.Last_status_received_timestamp.ToString)
                            End If
                        Next

                        For Each extender In NewConfigUpdateGW.Extenders
                            If extender.Registered = True Then
                                LogWriter1.NetConfigUpdate_Log("[CONFIG UPDATE]" & " Lum:" & extender.Address.ToString("X8") &
                                           " SID" & " " & extender.Status.SID_Indication.ToString("X8") &
                                           " Chn" & " " & extender.Status.RF_Channel.ToString("X8") &
                                          " " & extender.Status.Last_status_received_timestamp.ToString)
                            End If
                        Next

                        LogWriter1.NetConfigUpdate_Log("[CONFIG UPDATE]________________________________________________________________")

                    End If
                End If
            Loop

            ' Same IP-only re-registration as before, now with both trailing flags set, sent after
            ' the gateway has switched or its retries have run out.
            If NewConfigUpdateGW.ConnType = GenDef.GatewayConnType.IP Then  'Network connection-> GW extra register
                Threading.Thread.Sleep(20000)
                My.Forms.FrmMain.SendCommand2Gateway(Nothing, GenDef.GatewayCommand._REQUEST_STATUS, NewConfigUpdateGW, CBool(False),
                                        , CBool(True), CBool(True),
                                       GenDef.ModuleCommand._DO_NOTHING, CByte(False), CByte(False), &H0UI, &H0UI)
                LogWriter1.NetConfigUpdate_Log("[CONFIG UPDATE]  Sendcommand2Gateway() executed, register to GW, end of transfer")

            End If
        End If

        ' Any node that had not scheduled by the end of phase 1 makes the result a failure,
        ' listing those nodes. This holds for both the cancellation and continuation paths.
        If List_of_Notcomunicating_Wless_node_for_Reboot.Count > 0 Then
            ShowInstallResult(step6TitleFailed, List_of_Notcomunicating_Wless_node_for_Reboot)
        Else
            ShowInstallResult(step6TitleSuccess, Nothing)
        End If

        LogWriter1.NetConfigUpdate_Log("[CONFIG UPDATE] All Node_Luminaires that are not registered to NC are: ")

        For Each Wless_Luminaire In NewConfigUpdateGW.WLessLuminairies
            If Wless_Luminaire.Registered = True Then
                LogWriter1.NetConfigUpdate_Log("[CONFIG UPDATE]" & " Lum:" & Wless_Luminaire.Address.ToString("X8") &
          " SID" & " " & Wless_Luminaire.Status.SID_Indication.ToString("X8") &
          " Chn" & " " & Wless_Luminaire.Status.RF_Channel.ToString("X8") &
         " " & Wless_Luminaire.Status.Last_status_received_timestamp.ToString)
            End If
        Next

        For Each extender In NewConfigUpdateGW.Extenders
            If extender.Registered = True Then
                LogWriter1.NetConfigUpdate_Log("[CONFIG UPDATE]" & " Lum:" & extender.Address.ToString("X8") &
          " SID" & " " & extender.Status.SID_Indication.ToString("X8") &
          " Chn" & " " & extender.Status.RF_Channel.ToString("X8") &
         " " & extender.Status.Last_status_received_timestamp.ToString)
            End If
        Next

        LogWriter1.NetConfigUpdate_Log("[CONFIG UPDATE]________________________________________________________________")

        ' Resetting to _NO_UPDATE and saving it marks the run finished in the persistent status
        ' file, whatever path was taken.
        NewConfigUpdateGW.NetConfigUpdate_state = GenDef.NetconfigUpdateState._NO_UPDATE
        PersistentStatusManager1.Update_Persistent_Status_File_IfNeeded()
        ' The worker stays busy 20000 ms more after the result is shown, so the worker does not
        ' complete until this sleep ends.
        Threading.Thread.Sleep(20000)
        sw_NetConfigUpdate.Stop()

    End Function

#End Region

End Class
End Namespace
