' Runs the last stage of a wireless network reconfiguration on a background worker. It tells the
' wireless nodes behind NewConfigUpdateGW to schedule a move to NewConfigUpdateSID and
' NewConfigUpdateChannel and waits for them. It then either rolls the change back on cancel, or
' tells the nodes and then the gateway to apply it. Each phase is written to
' NewConfigUpdateGW.NetConfigUpdate_state and persisted, and progress is pushed to the form
' through UpdateProgressStatus, UpdateProgressBar and UpdateRemainingDevicesRatio. All timing runs
' off one Stopwatch, with deadlines kept as absolute elapsed-millisecond values that move forward
' as retries are sent, and LogNodeStatuses snapshots each registered node with a status between
' phases. The rescan button handler and three localization methods that fill the same wizard
' captions from different string resources sit alongside.
Imports System.Threading
Imports App
Imports Support

Namespace DradeTor
Partial Public Class frmInstallationWizard
    Inherits System.Windows.Forms.Form

#Region "Step6 - Responsibilities : 1. Config with custom parameters of Gateways(WirelessIOs, Repeaters, WirelessNodes)"

#Region "Step6 - Background Worker Thread - Changes SID and Network Configs of WlessNodes"
    'The task lunched by Step5 to change WlessNodes SIDs is handled in the following method running from a background thread
    Private Function RunNetConfigUpdate2(ByVal sender As Object, ByVal e As System.ComponentModel.DoWorkEventArgs) As Object
        ' The sender is the BackgroundWorker that raised DoWork; it is kept so CancellationPending
        ' can be polled between waits.
        Dim BwSender As System.ComponentModel.BackgroundWorker
        BwSender = CType(sender, System.ComponentModel.BackgroundWorker)

        ' Absolute deadline, in stopwatch milliseconds, for the next retry; each phase resets it
        ' or pushes it forward rather than counting it down.
        Dim TotalCount As Long

        Dim timeWlessNodesNewNCWillTakeToRegister As DateTime
        timeWlessNodesNewNCWillTakeToRegister = New DateTime(2000, 1, 1, 0, 4, 0)
        Dim currTimeAfter_2min30sec As DateTime = New DateTime(2000, 1, 1, 0, 0, 0)
        ' Only the Minute component, 4, is used, so the scheduling wait is capped at 4 * 1000 * 60
        ' = 240000 ms of stopwatch time; the cancel branch later moves this cap forward.
        Dim dtTimeout As Long = timeWlessNodesNewNCWillTakeToRegister.Minute * 1000 * 60
        Dim sw As Stopwatch = New Stopwatch()
        ' Reused for two lists: uids not yet scheduled in the main wait, and in the cancel branch
        ' the uids still returned as scheduled.
        Dim UnScheduledUidListWlessNodes As List(Of UInt32)
        Dim UnScheduledNodesWlessNodes As List(Of WLessNode)
        Dim repeat As Integer
        ' Module uid 0 is the target module in every SendCommand call here, including the per-node
        ' ones, where the node uid goes into the address string instead.
        Const broadCastModuleUid As UInt32 = 0
        Dim iCont As Byte

        'Log: Change wireless nodes SIDs and wait for each Wireless Node to change its network parameters
        EventTextMapper.LogWriter1.NetConfigUpdate_Log(AppStrings.NetConfigUpdate_ChangeWlessNodesNetParams)

        ' Started once; every deadline below, dtTimeout and TotalCount, is compared against
        ' ElapsedMilliseconds of this one stopwatch.
        sw.Start()

        ' Snapshot taken before the status fields are reset, so the log keeps the values the nodes
        ' last reported.
        LogNodeStatuses()

        Dim wLessLum As WLessLuminaire

        ' Registered nodes that have a status object get their SID and RF channel text overwritten
        ' with the not-received placeholder, so any value seen later cannot be a leftover from
        ' before this step; extenders and wireless I/Os get the same treatment below.
        For Each wLessLum In NewConfigUpdateGW.WLessLuminairies
            If wLessLum.Registered And wLessLum.Status IsNot Nothing Then
                wLessLum.Status.SID0_Hex = AppStrings.NetConfigUpdate_InitValueNotReceived
                wLessLum.Status.SID1_Hex = AppStrings.NetConfigUpdate_InitValueNotReceived
                wLessLum.Status.SID2_Hex = AppStrings.NetConfigUpdate_InitValueNotReceived
                wLessLum.Status.SID3_Hex = AppStrings.NetConfigUpdate_InitValueNotReceived
                wLessLum.Status.RFChannel_Hex = AppStrings.NetConfigUpdate_InitValueNotReceived

            End If
        Next

        Dim ext As Extender

        For Each ext In NewConfigUpdateGW.Extenders
            If ext.Registered And ext.Status IsNot Nothing Then
                ext.Status.SID0_Hex = AppStrings.NetConfigUpdate_InitValueNotReceived
                ext.Status.SID1_Hex = AppStrings.NetConfigUpdate_InitValueNotReceived
                ext.Status.SID2_Hex = AppStrings.NetConfigUpdate_InitValueNotReceived
                ext.Status.SID3_Hex = AppStrings.NetConfigUpdate_InitValueNotReceived
                ext.Status.RFChannel_Hex = AppStrings.NetConfigUpdate_InitValueNotReceived

            End If
        Next

        Dim ws As WirelessIO

        For Each ws In NewConfigUpdateGW.WirelessIOs
            If ws.Registered And ws.Status IsNot Nothing Then
                ws.Status.SID0_Hex = AppStrings.NetConfigUpdate_InitValueNotReceived
                ws.Status.SID1_Hex = AppStrings.NetConfigUpdate_InitValueNotReceived
                ws.Status.SID2_Hex = AppStrings.NetConfigUpdate_InitValueNotReceived
                ws.Status.SID3_Hex = AppStrings.NetConfigUpdate_InitValueNotReceived
                ws.Status.RFChannel_Hex = AppStrings.NetConfigUpdate_InitValueNotReceived

            End If
        Next

        ' Called before the broadcast so the schedule counts queried in the wait loop reflect this
        ' run.
        NewConfigUpdateGW.Reset_Wless_Nodes_NetConfigUpdate_schedule_status()

        LogNodeStatuses()

        ' The phase is recorded on the gateway and persisted before any command is sent; each
        ' later phase change repeats the same pair of calls.
        NewConfigUpdateGW.NetConfigUpdate_state = GenDef.NetconfigUpdateState._WLESS_NODES_SCHEDULE_UPDATE
        EventTextMapper.PersistentStatusManager1.Update_Persistent_Status_File_IfNeeded()

        'We have to wait for every Wireless Node to register with new configuration

        'Step 4: We now have to wait until all Wless Nodes get registered with new network parameters
        My.Forms.FrmMain.SendCommand(Nothing, GenDef.Command._REQUEST_STATUS, AppStrings.KR, AppStrings.Nothing_string, False, GenDef.ModuleCommand._NEW_ID, iCont, NewConfigUpdateChannel, NewConfigUpdateSID, NewConfigUpdateGW.Uid, broadCastModuleUid, 0)
        ' The broadcast just above carries _NEW_ID with the new channel and SID, addressed through
        ' AppStrings.KR to the broadcast module uid.
        EventTextMapper.LogWriter1.NetConfigUpdate_Log(AppStrings.NetConfigUpdate_RequestAllWlessNodesChangeNetParams)

        LogNodeStatuses()

        ' First retry deadline is 90000 ms of stopwatch time. After each retry it moves forward by
        ' 1000 ms per unicast request plus 70000 ms.
        TotalCount = 90000 ' 1 min & 30 sec

        ' Polls once a second. It exits when all nodes have scheduled the new SID and channel,
        ' when the 240000 ms cap passes, or on cancel. In between, it retries each time the
        ' TotalCount deadline passes.
        Do 'Wait until all WLESS_NODES have changed their SIDs
            Thread.Sleep(1000)

            If BwSender.CancellationPending Then

                ' Setting e.Cancel marks the worker result as cancelled. CancellationPending stays
                ' set, so the code after the loop takes the rollback branch.
                e.Cancel = True

                Exit Do

            End If

            ' UpdateProgressBar marshals itself onto the UI thread through Invoke, so it can be
            ' called from this worker thread.
            UpdateProgressStatus(GenDef.NetconfigUpdateState._WLESS_NODES_SCHEDULE_UPDATE)
            UpdateProgressBar(GenDef.NetconfigUpdateState._WLESS_NODES_SCHEDULE_UPDATE)
            ' Remaining count is WlessNodesCount minus the nodes already scheduled for the new SID
            ' and channel; for example, 10 nodes with 7 scheduled shows 3 remaining out of 10.
            UpdateRemainingDevicesRatio(String.Format(AppStrings.UpdateWirelessParams, NewConfigUpdateGW.WlessNodesCount - NewConfigUpdateGW.NetConfigUpdateScheduled_WlessNodesCount(NewConfigUpdateSID, NewConfigUpdateChannel), NewConfigUpdateGW.WlessNodesCount))

            ' The 240000 ms cap ends the wait even if some nodes never schedule; those nodes are
            ' collected after the loop for the final report.
            If NewConfigUpdateGW.Check_all_Wless_Nodes_for_NetConfigUpdate_schedule_status(NewConfigUpdateSID, NewConfigUpdateChannel) = True _
                    OrElse sw.ElapsedMilliseconds > dtTimeout Then
                Exit Do
            Else
                ' A retry happens only after the deadline passes, and then the code chooses
                ' between a broadcast and per-node requests.
                If sw.ElapsedMilliseconds > TotalCount Then

                    ' If the scheduled fraction is under NetConfigUpdate_MinPercentageForUnicast,
                    ' the broadcast is repeated; otherwise only the missing nodes are asked. With
                    ' a threshold of 0.5, 3 of 10 scheduled gives 0.3 and resends the broadcast,
                    ' while 8 of 10 gives 0.8 and sends unicasts to the 2 missing nodes.
                    If NewConfigUpdateGW.NetConfigUpdateScheduled_WlessNodesCount(NewConfigUpdateSID, NewConfigUpdateChannel) / NewConfigUpdateGW.WlessNodesCount < EventTextMapper.NetConfigUpdate_MinPercentageForUnicast Then

                        ' Same _NEW_ID broadcast as the one sent before the loop.
                        My.Forms.FrmMain.SendCommand(Nothing, GenDef.Command._REQUEST_STATUS, AppStrings.KR, AppStrings.Nothing_string, False, GenDef.ModuleCommand._NEW_ID, iCont, NewConfigUpdateChannel, NewConfigUpdateSID, NewConfigUpdateGW.Uid, broadCastModuleUid, 0)

                        EventTextMapper.LogWriter1.NetConfigUpdate_Log(AppStrings.NetConfigUpdate_RequestAllWlessNodesChangeNetParams)

                    Else

                        ' Uids of nodes that have not yet scheduled the new SID and channel; each
                        ' one gets its own _NEW_ID request.
                        UnScheduledUidListWlessNodes = NewConfigUpdateGW.Get_Wless_node_uid_that_have_not_scheduled_net_config_update(NewConfigUpdateSID, NewConfigUpdateChannel)

                        'send a specific Status report Request for all those that signed as
                        'NOT CONFIGURED of the configuratioN COMMAND!
                        For Each WlessNodeUid In UnScheduledUidListWlessNodes

                            ' Per-node request: the node uid, formatted with numFormat, takes the
                            ' place of AppStrings.KR as the address argument.
                            My.Forms.FrmMain.SendCommand(Nothing, GenDef.Command._REQUEST_STATUS, WlessNodeUid.ToString(AppStrings.numFormat), AppStrings.Nothing_string, False, GenDef.ModuleCommand._NEW_ID, iCont, NewConfigUpdateChannel, NewConfigUpdateSID, NewConfigUpdateGW.Uid, broadCastModuleUid, 0)

                            'I leave 1 second before firing another request to avoid radio stack queues flooding
                            'when one wireless node (typeRELAY) replies to the request of status report
                            'with multiple ext_Luminaire reports all at a time

                            Thread.Sleep(1000)

                            ' Each unicast costs one second of sleep, so the deadline moves by the
                            ' same amount and the gap before the next retry does not shrink as
                            ' more nodes are asked.
                            TotalCount += 1000

                            EventTextMapper.LogWriter1.NetConfigUpdate_Log(AppStrings.NetConfigUpdate_RequestWaitingWlessNodeChangeNetParams & WlessNodeUid.ToString(AppStrings.numFormat))

                        Next


                    End If


                    ' The next retry comes 70000 ms after the current deadline, plus unicast time.
                    ' Example: at 90000 with 3 unicasts, the deadline becomes 90000 + 3000 + 70000
                    ' = 163000, and a following broadcast retry would fall at 233000, just before
                    ' the 240000 ms cap.
                    TotalCount += 70000

                    LogNodeStatuses()

                End If

            End If

        Loop

        ' Both lists are captured right after the scheduling wait. The final report is built from
        ' this node list, not from a check made after the later phases.
        UnScheduledUidListWlessNodes = NewConfigUpdateGW.Get_Wless_node_uid_that_have_not_scheduled_net_config_update(NewConfigUpdateSID, NewConfigUpdateChannel)
        UnScheduledNodesWlessNodes = NewConfigUpdateGW.Get_Wless_nodes_that_have_not_scheduled_net_config_update(NewConfigUpdateSID, NewConfigUpdateChannel)

        ' Deadline for the first _UPDATE_NOW broadcast, 20000 ms after the scheduling wait ended;
        ' the cancel branch overwrites it.
        TotalCount = sw.ElapsedMilliseconds + 20000

        LogNodeStatuses()

        'Handle Cancel button pressed event
        If BwSender.CancellationPending Then

            e.Cancel = True

            ' The rollback gets its own cap of 4 * 60000 = 240000 ms counted from this moment,
            ' independent of how long the scheduling wait took.
            dtTimeout = sw.ElapsedMilliseconds + 4 * 60000

            Thread.Sleep(2000)

            UpdateProgressStatus(GenDef.NetconfigUpdateState._NETCONFIG_CANCEL)

            ' The cancel state is persisted before the _CANCEL_UPDATE broadcast, which is sent
            ' with zero channel and SID to the broadcast module uid.
            NewConfigUpdateGW.NetConfigUpdate_state = GenDef.NetconfigUpdateState._NETCONFIG_CANCEL
            EventTextMapper.PersistentStatusManager1.Update_Persistent_Status_File_IfNeeded()

            My.Forms.FrmMain.SendCommand(Nothing, GenDef.Command._REQUEST_STATUS, AppStrings.KR, AppStrings.Nothing_string, False, GenDef.ModuleCommand._CANCEL_UPDATE, 0, 0, 0, NewConfigUpdateGW.Uid, broadCastModuleUid, 0)
            EventTextMapper.LogWriter1.NetConfigUpdate_Log(AppStrings.NetConfigUpdate_CancelUpdateRequest)

            LogNodeStatuses()

            ' This retry deadline is absolute, not relative to now. If the scheduling wait already
            ' ran past 90 s, the first check in the loop below fires on its first pass; for
            ' example, a cancel at 120000 ms elapsed resends the cancel about one second later.
            TotalCount = 90000 ' 1 min & 30 sec

            ' Polls once a second until the count queried with zero SID and channel reaches zero
            ' or the rollback cap passes. There is no cancellation check inside, so this loop ends
            ' only through one of those two exits.
            Do 'Wait until all WLESS_NODES have reverted their SIDs
                Thread.Sleep(1000)

                If NewConfigUpdateGW.NetConfigUpdateScheduled_WlessNodesCount(0, 0) = 0 OrElse sw.ElapsedMilliseconds > dtTimeout Then
                    Exit Do
                Else

                    If sw.ElapsedMilliseconds > TotalCount Then

                        ' One minus the scheduled fraction is compared with the unicast threshold.
                        ' Below it, the cancel is broadcast again; otherwise each node still
                        ' counted is asked directly. Example: 10 nodes with 9 still counted gives
                        ' 1 - 0.9 = 0.1, which means a broadcast; with 2 still counted it gives
                        ' 0.8, which means two unicasts.
                        If (1 - (NewConfigUpdateGW.NetConfigUpdateScheduled_WlessNodesCount(0, 0) / NewConfigUpdateGW.WlessNodesCount)) < EventTextMapper.NetConfigUpdate_MinPercentageForUnicast Then

                            My.Forms.FrmMain.SendCommand(Nothing, GenDef.Command._REQUEST_STATUS, AppStrings.KR, AppStrings.Nothing_string, False, GenDef.ModuleCommand._CANCEL_UPDATE, 0, 0, 0, NewConfigUpdateGW.Uid, broadCastModuleUid, 0)
                            EventTextMapper.LogWriter1.NetConfigUpdate_Log(AppStrings.NetConfigUpdate_CancelUpdateRequest)

                        Else

                            ' The same variable now holds the uids that
                            ' Get_Wless_node_uid_that_have_scheduled_net_config_update returns for
                            ' zero SID and channel; each is sent its own _CANCEL_UPDATE.
                            UnScheduledUidListWlessNodes = NewConfigUpdateGW.Get_Wless_node_uid_that_have_scheduled_net_config_update(0, 0)

                            'send a specific Status report Request for all those that signed as
                            'NOT CONFIGURED of the configuratioN COMMAND!
                            For Each WlessNodeUid In UnScheduledUidListWlessNodes

                                My.Forms.FrmMain.SendCommand(Nothing, GenDef.Command._REQUEST_STATUS, WlessNodeUid.ToString(AppStrings.numFormat), AppStrings.Nothing_string, False, GenDef.ModuleCommand._CANCEL_UPDATE, 0, NewConfigUpdateChannel, NewConfigUpdateSID, NewConfigUpdateGW.Uid, broadCastModuleUid, 0)

                                'I leave 1 second before firing another request to avoid radio stack queues flooding
                                'when one wireless node (typeRELAY) replies to the request of status report
                                'with multiple ext_Luminaire reports all at a time

                                Thread.Sleep(1000)

                                TotalCount += 1000

                                EventTextMapper.LogWriter1.NetConfigUpdate_Log(AppStrings.NetConfigUpdate_CancelUpdateRequestToWlessNode & WlessNodeUid.ToString(AppStrings.numFormat))

                            Next

                        End If

                        ' Same deadline bookkeeping as the scheduling loop: one second per unicast
                        ' plus 70000 ms before the next retry.
                        TotalCount += 70000

                        LogNodeStatuses()
                    End If

                End If

            Loop

        Else
            'We are at the end of all wless node having reported that they have changed their SID
            UpdateProgressStatus(GenDef.NetconfigUpdateState._WLESS_NODES_UPDATE_NOW)
            UpdateProgressBar(GenDef.NetconfigUpdateState._WLESS_NODES_UPDATE_NOW)

            ' The gateway object takes the new SID and channel before the nodes are told to apply
            ' them. The gateway wait loop below compares these values with the gateway's reported
            ' runtime status.
            NewConfigUpdateGW.Sid = NewConfigUpdateSID
            NewConfigUpdateGW.RFChannel = NewConfigUpdateChannel
            NewConfigUpdateGW.NetConfigUpdate_state = GenDef.NetconfigUpdateState._WLESS_NODES_UPDATE_NOW
            EventTextMapper.PersistentStatusManager1.Update_Persistent_Status_File_IfNeeded()

            ' The _UPDATE_NOW broadcast is sent exactly three times and then the loop ends, with
            ' nothing checked in between. With TotalCount at T, sends happen once elapsed passes
            ' T, T + 30000 and T + 60000, roughly 20 s, 50 s and 80 s after the scheduling wait
            ' ended.
            repeat = 3

            Do
                Thread.Sleep(500)

                If sw.ElapsedMilliseconds > TotalCount Then

                    My.Forms.FrmMain.SendCommand(Nothing, GenDef.Command._REQUEST_STATUS, AppStrings.KR, AppStrings.Nothing_string, False, GenDef.ModuleCommand._UPDATE_NOW, 0, NewConfigUpdateChannel, NewConfigUpdateSID, NewConfigUpdateGW.Uid, broadCastModuleUid, 0)
                    EventTextMapper.LogWriter1.NetConfigUpdate_Log(AppStrings.NetConfigUpdate_Wait_WllessNode_Update_Now_Command)

                    repeat = repeat - 1
                    If repeat = 0 Then
                        'if failed after 3 repeats then exit
                        Exit Do
                    Else
                        'otherwise wait 30 more seconds and repeat
                        TotalCount = TotalCount + 30000

                        LogNodeStatuses()
                    End If

                End If

            Loop

            UpdateProgressStatus(GenDef.NetconfigUpdateState._UPDATE_GATEWAY)
            UpdateProgressBar(GenDef.NetconfigUpdateState._UPDATE_GATEWAY)

            ' The gateway phase is recorded and persisted before the gateway is addressed.
            NewConfigUpdateGW.NetConfigUpdate_state = GenDef.NetconfigUpdateState._UPDATE_GATEWAY
            EventTextMapper.PersistentStatusManager1.Update_Persistent_Status_File_IfNeeded()

            ' For an IP gateway, the worker blocks 25 s in total (20000 + 5000 ms) and then
            ' requests a gateway status report. Other connection types go straight to the wait
            ' loop.
            If NewConfigUpdateGW.ConnType = GenDef.GatewayConnType.IP Then

                'After the GW restarts itself, it will close the current TCP connection with GFX, and the LAN connection between GFX and GW
                'will be restarted...

                Thread.Sleep(20000) 'just for a moment, disable the current background worker thread

                'If no status report from the GW is received after 25 seconds, then ask for status report:
                Thread.Sleep(5000)

                My.Forms.FrmMain.SendCommand2Gateway(Nothing, GenDef.GatewayCommand._REQUEST_STATUS, NewConfigUpdateGW, False, AppStrings.ManuProdKey, True, False, GenDef.ModuleCommand._DO_NOTHING, 0, 0, 0, 0)
                EventTextMapper.LogWriter1.NetConfigUpdate_Log(AppStrings.NetConfigUpdate_GW_To_RestartWithNewIDRequest)

            End If

            LogNodeStatuses()

            'Failsafe mechanism in case gw doesn't reply
            TotalCount = sw.ElapsedMilliseconds + 20000
            ' Up to four rounds. Each round starts once elapsed passes TotalCount. It sends
            ' _UPDATE_NOW with the new channel and SID, sleeps 20000 ms, requests status, and
            ' pushes the deadline 30000 ms on, so the next round starts about 10 s after that
            ' status request.
            repeat = 4

            Do
                Thread.Sleep(500)

                ' Checked every 500 ms between rounds; a match on both SID and RF channel with the
                ' values set before the node update ends the wait early.
                If NewConfigUpdateGW.Sid = NewConfigUpdateGW.Get_RT_status_Current_SID AndAlso NewConfigUpdateGW.RFChannel = NewConfigUpdateGW.Get_RT_status_Current_RFChannel Then
                    Exit Do
                Else

                    'Ask GW for a status report
                    'and on every timeout check if gw has been updated by checking its RT_Status
                    If sw.ElapsedMilliseconds > TotalCount Then

                        My.Forms.FrmMain.SendCommand2Gateway(Nothing, GenDef.GatewayCommand._REQUEST_STATUS, NewConfigUpdateGW, False, AppStrings.ManuProdKey, False, True, GenDef.ModuleCommand._UPDATE_NOW, 0, NewConfigUpdateChannel, NewConfigUpdateSID, 0)

                        EventTextMapper.LogWriter1.NetConfigUpdate_Log(AppStrings.NetConfigUpdate_GW_WaitingToUpdateWithNewIDRequest)

                        Thread.Sleep(20000)

                        My.Forms.FrmMain.SendCommand2Gateway(Nothing, GenDef.GatewayCommand._REQUEST_STATUS, NewConfigUpdateGW, False, AppStrings.ManuProdKey, False, True, GenDef.ModuleCommand._DO_NOTHING, 0, 0, 0, 0)

                        repeat = repeat - 1
                        If repeat = 0 Then
                            Exit Do
                        Else
                            TotalCount = TotalCount + 30000

                            LogNodeStatuses()
                        End If

                    End If
                End If
            Loop


            ' IP gateways get one more 20000 ms pause and a status request after the wait loop,
            ' whether that loop ended by a match or by running out of rounds.
            If NewConfigUpdateGW.ConnType = GenDef.GatewayConnType.IP Then
                'Ask GW for a status report
                'While the GW reference in memory will remain the same, what will change is...
                ' the i/o Lan module ip, tcp_port, dns server ip, gateway ip...

                'After that GW will have updated successfully its network parameters, it will close the current TCP connection with GFX!!!!!

                Thread.Sleep(20000) 'just for a moment, disable the current background worker thread

                'If no status report from the GW is received after 20 seconds, then ask for status report:
                My.Forms.FrmMain.SendCommand2Gateway(Nothing, GenDef.GatewayCommand._REQUEST_STATUS, NewConfigUpdateGW, False, AppStrings.ManuProdKey, True, True, GenDef.ModuleCommand._DO_NOTHING, 0, 0, 0, 0)
                EventTextMapper.LogWriter1.NetConfigUpdate_Log(AppStrings.NetConfigUpdate_GW_UpdateWithNewID)

            End If

        End If

        'Update user gui window that shows the wizard "Steps" list 
        If UnScheduledNodesWlessNodes.Count > 0 Then
            ' On the cancel path this uses the same list, so a cancelled run reports the nodes
            ' that had not scheduled by the time the scheduling wait ended.
            ShowInstallResult(step6TitleFailed, UnScheduledNodesWlessNodes)
        Else
            ShowInstallResult(step6TitleSuccess, Nothing)
        End If

        LogNodeStatuses()

        ' The state returns to _NO_UPDATE and is persisted at the end of both the cancel and the
        ' update paths.
        NewConfigUpdateGW.NetConfigUpdate_state = GenDef.NetconfigUpdateState._NO_UPDATE
        EventTextMapper.PersistentStatusManager1.Update_Persistent_Status_File_IfNeeded()

        ' The worker blocks a further 20000 ms after the final state is saved, which delays its
        ' completion by that long.
        Thread.Sleep(20000)

        sw.Stop()

    End Function

    ''' <summary>
    ''' Maps each phase to a fixed bar value: 0 for scheduling, 33 for the node update and 66 for
    ''' the gateway update; any other state, cancel included, leaves the bar unchanged. A call from
    ''' a non-UI thread is re-invoked on the bar's thread with the state boxed in an object array.
    ''' </summary>
    Private Sub UpdateProgressBar(ByVal State As GenDef.NetconfigUpdateState)

        If pbarSIDChangeProgress.InvokeRequired Then

            pbarSIDChangeProgress.Invoke(New NetconfigUpdateHandler(AddressOf UpdateProgressBar), _
           New Object() {State})

        Else

            Select Case State
                Case GenDef.NetconfigUpdateState._WLESS_NODES_SCHEDULE_UPDATE
                    pbarSIDChangeProgress.Value = 0
                Case GenDef.NetconfigUpdateState._WLESS_NODES_UPDATE_NOW
                    pbarSIDChangeProgress.Value = 33
                Case GenDef.NetconfigUpdateState._UPDATE_GATEWAY
                    pbarSIDChangeProgress.Value = 66
            End Select

        End If

    End Sub

    ''' <summary>
    ''' Starts a new device scan countdown for the gateway stored in the step 3 tab's Tag. TryCast
    ''' yields Nothing when the Tag is empty or not a Gateway, and then only a message box is shown.
    ''' </summary>
    Private Sub OnDevicesReScanClick(sender As Object, e As EventArgs) Handles btnDevicesReScan.Click
        Dim gw As Gateway = TryCast(tabStep3.Tag, Gateway)

        If gw Is Nothing Then
            MessageBox.Show(EventTextMapper.msgGatewayNotSetFailure)
            Return
        End If

        StartDeviceScanCountdown(gw)
    End Sub

    'Logs the SID, RF channel and last status timestamp of every registered node
    Private Sub LogNodeStatuses()
        ' Walks the same three collections as the reset loops in RunNetConfigUpdate2, skipping
        ' unregistered nodes and those without a status object. Header and footer lines frame each
        ' snapshot so repeated calls can be told apart in the log.
        EventTextMapper.LogWriter1.NetConfigUpdate_Log(AppStrings.NetConfigUpdate_NodeStatusesHeader)

        Dim wLessLum As WLessLuminaire

        For Each wLessLum In NewConfigUpdateGW.WLessLuminairies
            If wLessLum.Registered AndAlso wLessLum.Status IsNot Nothing Then
                ' Address, SID indication and RF channel are formatted with AppStrings.numFormat;
                ' the timestamp uses its default string form.
                EventTextMapper.LogWriter1.NetConfigUpdate_Log(AppStrings.NodeStatus_Address & wLessLum.Address.ToString(AppStrings.numFormat) & _
                    AppStrings.NodeStatus_SID & wLessLum.Status.SID_Indication.ToString(AppStrings.numFormat) & _
                    AppStrings.NodeStatus_RFChannel & wLessLum.Status.RF_Channel.ToString(AppStrings.numFormat) & _
                    AppStrings.NodeStatus_LastStatusReceived & wLessLum.Status.Last_status_received_timestamp.ToString())
            End If
        Next

        Dim ext As Extender

        For Each ext In NewConfigUpdateGW.Extenders
            If ext.Registered AndAlso ext.Status IsNot Nothing Then
                EventTextMapper.LogWriter1.NetConfigUpdate_Log(AppStrings.NodeStatus_Address & ext.Address.ToString(AppStrings.numFormat) & _
                    AppStrings.NodeStatus_SID & ext.Status.SID_Indication.ToString(AppStrings.numFormat) & _
                    AppStrings.NodeStatus_RFChannel & ext.Status.RF_Channel.ToString(AppStrings.numFormat) & _
                    AppStrings.NodeStatus_LastStatusReceived & ext.Status.Last_status_received_timestamp.ToString())
            End If
        Next

        For Each ws As WirelessIO In NewConfigUpdateGW.WirelessIOs
            If ws.Registered AndAlso ws.Status IsNot Nothing Then
                EventTextMapper.LogWriter1.NetConfigUpdate_Log(AppStrings.NodeStatus_Address & ws.Address.ToString(AppStrings.numFormat) & _
                    AppStrings.NodeStatus_SID & ws.Status.SID_Indication.ToString(AppStrings.numFormat) & _
                    AppStrings.NodeStatus_RFChannel & ws.Status.RF_Channel.ToString(AppStrings.numFormat) & _
                    AppStrings.NodeStatus_LastStatusReceived & ws.Status.Last_status_received_timestamp.ToString())
            End If
        Next

        EventTextMapper.LogWriter1.NetConfigUpdate_Log(AppStrings.NetConfigUpdate_NodeStatusesFooter)
    End Sub

#End Region

#End Region

#Region "Localization"

    ''' <summary>
    ''' Fills wizard captions, grid column headers and step title fields from LocalizedStrings. The
    ''' Greek and Norwegian methods set the same members in the same order from their own resources,
    ''' so a caption added to one must be added to all three or it keeps the previous language's
    ''' text.
    ''' </summary>
    Public Sub instWizLocalizeEnglish()
        lblWirelessNetConfigWizardTitle.Text = LocalizedStrings.WirelessNetConfigWizardTitle
        btnAddNewNetwork.Text = LocalizedStrings.addNewNetwork
        btnModifyExistingNetwork.Text = LocalizedStrings.modifyExistingNetwork
        btnStep1Cancel.Text = LocalizedStrings.btnCancel
        ' step2TitleReg and step2TitleUnReg are plain fields, so setting them changes no visible
        ' text on its own.
        step2TitleReg = LocalizedStrings.lblInstWizGwaysListTitleReg
        step2TitleUnReg = LocalizedStrings.lblInstWizGwaysListTitleUnReg
        dgvInstallWizardGwaysList.Columns(Col_InstallWizardGwayName.Index).HeaderText = LocalizedStrings.name
        dgvInstallWizardGwaysList.Columns(Col_InstallWizardGwayConnType.Index).HeaderText = LocalizedStrings.connType
        dgvInstallWizardGwaysList.Columns(Col_InstallWizardGwayIPorSerial.Index).HeaderText = LocalizedStrings.ipOrSerial
        lblGwaysListWarning.Text = LocalizedStrings.lblInstWizGwaysListWarning
        btnStep2Continue.Text = LocalizedStrings.btncontinue
        btnStep2Cancel.Text = LocalizedStrings.btnCancel
        lblInstallWizardFoundDevicesTitle.Text = LocalizedStrings.devicesFound
        dgvInstallWizardFoundDevices.Columns(Col_InstallWizardUnregDeviceType.Index).HeaderText = LocalizedStrings.type
        dgvInstallWizardFoundDevices.Columns(Col_InstallWizardUnregDeviceRegistered.Index).HeaderText = LocalizedStrings.registered
        btnDevicesReScan.Text = LocalizedStrings.re_scan
        lblDevicesScanningCountdownTitle.Text = LocalizedStrings.scanningWithDots
        lblDevicesFoundTitle.Text = LocalizedStrings.totalFound
        btnStep3Cancel.Text = LocalizedStrings.btnCancel
        btnStep3Continue.Text = LocalizedStrings.btncontinue
        lblInstallWizardTargetGwayTitle.Text = LocalizedStrings.targetGateway
        dgvInstallWizardTargetGway.Columns(Col_TargetGwayName.Index).HeaderText = LocalizedStrings.name
        dgvInstallWizardTargetGway.Columns(Col_TargetGwayConnType.Index).HeaderText = LocalizedStrings.connType
        dgvInstallWizardTargetGway.Columns(Col_TargetGwayIPorSerial.Index).HeaderText = LocalizedStrings.ipOrSerial
        chkInstallWizardCustomSettings.Text = LocalizedStrings.customSettings
        btnStep4Cancel.Text = LocalizedStrings.btnCancel
        btnStep4Continue.Text = LocalizedStrings.btncontinue
        lblRunningTargetGwayTitle.Text = LocalizedStrings.targetGateway
        dgvInstallWizardRunningTargetGway.Columns(Col_RunningTargetGwayName.Index).HeaderText = LocalizedStrings.name
        dgvInstallWizardRunningTargetGway.Columns(Col_RunningTargetGwayConnType.Index).HeaderText = LocalizedStrings.connType
        dgvInstallWizardRunningTargetGway.Columns(Col_RunningTargetGwayIPorSerial.Index).HeaderText = LocalizedStrings.ipOrSerial
        lblRemainingDevicesTitle.Text = LocalizedStrings.remainingDevices
        ' step6TitleFailed and step6TitleSuccess are passed to ShowInstallResult when the worker
        ' finishes. The language must therefore be set before the update runs for the report title
        ' to match.
        step6TitleFailed = LocalizedStrings.InstWizardFinalReportFailed
        step6TitleSuccess = LocalizedStrings.InstWizardFinalReportSuccess
        step6FailedSumTitle = LocalizedStrings.failed
        dgvInstallWizardFailedDevices.Columns(Col_Failed_Devices_Name.Index).HeaderText = LocalizedStrings.name
        dgvInstallWizardFailedDevices.Columns(Col_Failed_Devices_Type.Index).HeaderText = LocalizedStrings.type
    End Sub

    ''' <summary>
    ''' Greek counterpart of instWizLocalizeEnglish, reading every value from GreekResources.
    ''' </summary>
    Public Sub instWizLocalizeGreek()
        lblWirelessNetConfigWizardTitle.Text = GreekResources.WirelessNetConfigWizardTitle
        btnAddNewNetwork.Text = GreekResources.addNewNetwork
        btnModifyExistingNetwork.Text = GreekResources.modifyExistingNetwork
        btnStep1Cancel.Text = GreekResources.btnCancel
        step2TitleReg = GreekResources.lblInstWizGwaysListTitleReg
        step2TitleUnReg = GreekResources.lblInstWizGwaysListTitleUnReg
        dgvInstallWizardGwaysList.Columns(Col_InstallWizardGwayName.Index).HeaderText = GreekResources.name
        dgvInstallWizardGwaysList.Columns(Col_InstallWizardGwayConnType.Index).HeaderText = GreekResources.connType
        dgvInstallWizardGwaysList.Columns(Col_InstallWizardGwayIPorSerial.Index).HeaderText = GreekResources.ipOrSerial
        lblGwaysListWarning.Text = GreekResources.lblInstWizGwaysListWarning
        btnStep2Continue.Text = GreekResources.btncontinue
        btnStep2Cancel.Text = GreekResources.btnCancel
        lblInstallWizardFoundDevicesTitle.Text = GreekResources.devicesFound
        dgvInstallWizardFoundDevices.Columns(Col_InstallWizardUnregDeviceType.Index).HeaderText = GreekResources.type
        dgvInstallWizardFoundDevices.Columns(Col_InstallWizardUnregDeviceRegistered.Index).HeaderText = GreekResources.registered
        btnDevicesReScan.Text = GreekResources.re_scan
        lblDevicesScanningCountdownTitle.Text = GreekResources.scanningWithDots
        lblDevicesFoundTitle.Text = GreekResources.totalFound
        btnStep3Cancel.Text = GreekResources.btnCancel
        btnStep3Continue.Text = GreekResources.btncontinue
        lblInstallWizardTargetGwayTitle.Text = GreekResources.targetGateway
        dgvInstallWizardTargetGway.Columns(Col_TargetGwayName.Index).HeaderText = GreekResources.name
        dgvInstallWizardTargetGway.Columns(Col_TargetGwayConnType.Index).HeaderText = GreekResources.connType
        dgvInstallWizardTargetGway.Columns(Col_TargetGwayIPorSerial.Index).HeaderText = GreekResources.ipOrSerial
        chkInstallWizardCustomSettings.Text = GreekResources.customSettings
        btnStep4Cancel.Text = GreekResources.btnCancel
        btnStep4Continue.Text = GreekResources.btncontinue
        lblRunningTargetGwayTitle.Text = GreekResources.targetGateway
        dgvInstallWizardRunningTargetGway.Columns(Col_RunningTargetGwayName.Index).HeaderText = GreekResources.name
        dgvInstallWizardRunningTargetGway.Columns(Col_RunningTargetGwayConnType.Index).HeaderText = GreekResources.connType
        dgvInstallWizardRunningTargetGway.Columns(Col_RunningTargetGwayIPorSerial.Index).HeaderText = GreekResources.ipOrSerial
        lblRemainingDevicesTitle.Text = GreekResources.remainingDevices
        step6TitleFailed = GreekResources.InstWizardFinalReportFailed
        step6TitleSuccess = GreekResources.InstWizardFinalReportSuccess
        step6FailedSumTitle = GreekResources.failed
        dgvInstallWizardFailedDevices.Columns(Col_Failed_Devices_Name.Index).HeaderText = GreekResources.name
        dgvInstallWizardFailedDevices.Columns(Col_Failed_Devices_Type.Index).HeaderText = GreekResources.type
    End Sub

    ''' <summary>
    ''' Norwegian counterpart of instWizLocalizeEnglish, reading every value from NorwegianStrings.
    ''' </summary>
    Public Sub instWizLocalizeNorwegian()
        lblWirelessNetConfigWizardTitle.Text = NorwegianStrings.WirelessNetConfigWizardTitle
        btnAddNewNetwork.Text = NorwegianStrings.addNewNetwork
        btnModifyExistingNetwork.Text = NorwegianStrings.modifyExistingNetwork
        btnStep1Cancel.Text = NorwegianStrings.btnCancel
        step2TitleReg = NorwegianStrings.lblInstWizGwaysListTitleReg
        step2TitleUnReg = NorwegianStrings.lblInstWizGwaysListTitleUnReg
        dgvInstallWizardGwaysList.Columns(Col_InstallWizardGwayName.Index).HeaderText = NorwegianStrings.name
        dgvInstallWizardGwaysList.Columns(Col_InstallWizardGwayConnType.Index).HeaderText = NorwegianStrings.connType
        dgvInstallWizardGwaysList.Columns(Col_InstallWizardGwayIPorSerial.Index).HeaderText = NorwegianStrings.ipOrSerial
        lblGwaysListWarning.Text = NorwegianStrings.lblInstWizGwaysListWarning
        btnStep2Continue.Text = NorwegianStrings.btncontinue
        btnStep2Cancel.Text = NorwegianStrings.btnCancel
        lblInstallWizardFoundDevicesTitle.Text = NorwegianStrings.devicesFound
        dgvInstallWizardFoundDevices.Columns(Col_InstallWizardUnregDeviceType.Index).HeaderText = NorwegianStrings.type
        dgvInstallWizardFoundDevices.Columns(Col_InstallWizardUnregDeviceRegistered.Index).HeaderText = NorwegianStrings.registered
        btnDevicesReScan.Text = NorwegianStrings.re_scan
        lblDevicesScanningCountdownTitle.Text = NorwegianStrings.scanningWithDots
        lblDevicesFoundTitle.Text = NorwegianStrings.totalFound
        btnStep3Cancel.Text = NorwegianStrings.btnCancel
        btnStep3Continue.Text = NorwegianStrings.btncontinue
        lblInstallWizardTargetGwayTitle.Text = NorwegianStrings.targetGateway
        dgvInstallWizardTargetGway.Columns(Col_TargetGwayName.Index).HeaderText = NorwegianStrings.name
        dgvInstallWizardTargetGway.Columns(Col_TargetGwayConnType.Index).HeaderText = NorwegianStrings.connType
        dgvInstallWizardTargetGway.Columns(Col_TargetGwayIPorSerial.Index).HeaderText = NorwegianStrings.ipOrSerial
        chkInstallWizardCustomSettings.Text = NorwegianStrings.customSettings
        btnStep4Cancel.Text = NorwegianStrings.btnCancel
        btnStep4Continue.Text = NorwegianStrings.btncontinue
        lblRunningTargetGwayTitle.Text = NorwegianStrings.targetGateway
        dgvInstallWizardRunningTargetGway.Columns(Col_RunningTargetGwayName.Index).HeaderText = NorwegianStrings.name
        dgvInstallWizardRunningTargetGway.Columns(Col_RunningTargetGwayConnType.Index).HeaderText = NorwegianStrings.connType
        dgvInstallWizardRunningTargetGway.Columns(Col_RunningTargetGwayIPorSerial.Index).HeaderText = NorwegianStrings.ipOrSerial
        lblRemainingDevicesTitle.Text = NorwegianStrings.remainingDevices
        step6TitleFailed = NorwegianStrings.InstWizardFinalReportFailed
        step6TitleSuccess = NorwegianStrings.InstWizardFinalReportSuccess
        step6FailedSumTitle = NorwegianStrings.failed
        dgvInstallWizardFailedDevices.Columns(Col_Failed_Devices_Name.Index).HeaderText = NorwegianStrings.name
        dgvInstallWizardFailedDevices.Columns(Col_Failed_Devices_Type.Index).HeaderText = NorwegianStrings.type
    End Sub

#End Region

End Class
End Namespace
