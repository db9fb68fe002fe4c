Option Compare Text

Imports System.ComponentModel
Imports System.Threading

Namespace DradeTor
''' <summary>
''' A class used for manual wireless lighting network configuration.
''' </summary>
''' <remarks>
''' The implementation of this class is based on the following.
''' Ð Identifies existing nodes in the given channel/sid network
''' Ð Optionally changes the SID of specific node present in existing network
''' Ð Optionally updates specific node’s SID & CH in the new network setting
''' Ð Optionally set the NID of APSmart11S module only
''' </remarks>
<Serializable()> Public Class InstallationTool
    Inherits MultiFunctionalDevice

    ''' <summary>
    ''' Node entry with the channel and SID last reported by its own status packet. Both stay 0
    ''' until a status part is received.
    ''' </summary>
    Private Class TrackedWirelessNode
        Inherits WLessNode
        Public Property Current_SID As UInteger = 0
        Public Property Current_CH As UInteger = 0
    End Class

    ''' <summary>
    ''' One pending reconfiguration per node UID, created only when both target channel and target
    ''' SID are nonzero.
    ''' </summary>
    Private Class NodeUpdateRequest
        Public Property node_uid As UInteger
        ''' <summary>
        ''' If this is zero, the node stays in its current channel.
        ''' </summary>
        ''' <returns></returns>
        Public Property target_channel As UInteger
        ''' <summary>
        ''' If this is zero, the node keeps its current SID
        ''' </summary>
        ''' <returns></returns>
        Public Property target_sid As UInteger
        ''' <summary>
        ''' Representing the count of USB the 'Update Now' commands sent to this item of the node configuration. There are 
        ''' sent 2 USB commands per node.
        ''' </summary>
        ''' <returns></returns>
        Public Property update_now_requests_sent_counter As Integer = 0
        ''' <summary>
        ''' Indicates whether the node was subjected to a wireless network update
        ''' </summary>
        ''' <returns></returns>
        Public Property update_scheduled As Boolean = False
        ''' <summary>
        ''' updates set to TRUE as soon as  given node is given final update_now USB command
        ''' </summary>
        ''' <returns></returns>
        Public Property update_finished As Boolean = False
        ''' <summary>
        ''' Timestamp of the last time the update command has been sent to a given node.
        ''' </summary>
        ''' <returns></returns>
        Public Property last_command_datetime As DateTime = New DateTime(2000, 1, 1)
    End Class

    ''' <summary>
    ''' Counts UPDATE_NOW sends only. NEW_ID sends are not counted.
    ''' </summary>
    Private Const NumberOfUpdateRequests As Integer = 2
    ''' <summary>
    ''' Defaults only. Start overwrites both before the worker uses them.
    ''' </summary>
    Private Property working_Channel As UInteger = 13
    Private Property working_SID As UInteger = 1
    Private Property process_working_status As Boolean = False
    Private Property wireless_nodes As New List(Of TrackedWirelessNode)
    Private Property node_network_update_requests As New List(Of NodeUpdateRequest)
    Private Property InstallationToolWorker As BackgroundWorker  ' used to provide multi-threading functionality
    ''' <summary>
    ''' Delay (non-blocking) in seconds that must be imposed between consecutive use of network 'status request' broadcast command to the given channel/net to which all wireless nodes present listen to.
    ''' </summary>
    Private Const Delay_Between_Status_Req_broadcasts_sec As Integer = 20
    ''' <summary>
    ''' Delay (non-blocking) in seconds that must be imposed between individual network configuration commands (update or SID change).
    ''' This delay again is imposed to prevent collision on the RF. Experiment a bit to set it to an optimal value - you can try as
    ''' low as 3 secs.
    ''' </summary>
    Private Const Delay_Between_Command_Req_unicast_to_node_sec As Integer = 4

    Public Sub New()
        MyBase.New()
        Selected_Function = GenDef.MF_Device_Function._INSTALLATION_TOOL
    End Sub

    Public Function Set_Node_Network_Configuration(node_uid As UInteger, target_channel As UInteger, target_sid As UInteger, Optional target_nid As UInteger = 0) As Boolean
        ' Return Nothing in a Boolean function yields False, so calls made before Start or after
        ' the worker finished report False.
        If Not process_working_status Then Return Nothing

        For Each item In node_network_update_requests
            ' Only the first request per UID is kept. A later call for the same UID changes
            ' nothing and still returns True.
            If item.node_uid = node_uid Then
                ' 20200506 -- this if statement is because I do not want to multiply requests for the same node update for different settings. The last
                '             loaded request will be ignored by this function, as there is no update-buffer setting that can be overwritten
                '             without fear.
                ' -- to update network config of the given node, first Set_Node_Network_Configuration needs to be called to set the required settings for
                '    the given node in the form of the command buffer.
                Return True
            End If
        Next
        ' A request with zero channel or zero SID is not queued, yet True is still returned, so
        ' the caller cannot tell it was dropped.
        If target_channel > 0 AndAlso target_sid > 0 Then
            Dim bufer As New NodeUpdateRequest()
            bufer.node_uid = node_uid
            bufer.target_channel = target_channel
            bufer.target_sid = target_sid
            node_network_update_requests.Add(bufer)
        End If

        Return True
    End Function

    ''' <summary>
    ''' Returns copies holding UID, NodeType, Registered and Name. The reported channel and SID are
    ''' not exposed.
    ''' </summary>
    Public Function Get_known_wireless_nodes() As List(Of WLessNode)
        Get_known_wireless_nodes = New List(Of WLessNode)
        SyncLock wireless_nodes
            For Each item In wireless_nodes
                Dim bu As New WLessNode()
                bu.UID = item.UID
                bu.NodeType = item.NodeType
                bu.Registered = item.Registered
                bu.Name = item.Name
                Get_known_wireless_nodes.Add(bu)
            Next
        End SyncLock
    End Function
    ''' <summary>
    ''' Returns a list of wireless nodes (UID only) who have been successfully reconfigured into a new channel/net/sid.
    ''' </summary>
    ''' <returns></returns>
    Public Function Get_successfully_configured_wireless_nodes() As List(Of WLessNode)
        ' Lists UIDs only, taken from the request list, not from the known nodes.
        Get_successfully_configured_wireless_nodes = New List(Of WLessNode)
        For Each node In node_network_update_requests
            ' update_scheduled is set on the first UPDATE_NOW send, so a node is listed here after
            ' one of its two sends, before update_finished is True.
            If node.update_scheduled Then
                Dim n As New WLessNode()
                n.UID = node.node_uid
                Get_successfully_configured_wireless_nodes.Add(n)
            End If
        Next
        Return Get_successfully_configured_wireless_nodes
    End Function

    ''' <summary>
    ''' Starts a separate thread that when running repeatedly issues a 'broadcast status request' to the ingress channel/sid,  
    ''' process status response packet in out-pointed fashion do find out if specific Wireless nodes are present in the network, when they appear 
    ''' polls their status and issues 'update commands' to the nodes who's data present various updates.
    ''' </summary>
    ''' <param name="channel"></param>
    ''' <param name="sid"></param>
    ''' <param name="nid"></param>
    ''' <returns></returns>
    Public Function Installation_Tool_Node_NetConfigUpdate_Process_Start(ByVal channel As UInteger, ByVal sid As UInteger, Optional ByVal nid As UInteger = 0) As Boolean
        ' Returns False (Nothing as Boolean) while a run is active, so only one worker exists at a
        ' time.
        If process_working_status Then Return Nothing
        process_working_status = True
        working_Channel = channel
        working_SID = sid
        ' Nodes and requests from an earlier run are dropped, and Set_Node_Network_Configuration
        ' refuses calls until this flag is set, so requests must be entered after Start.
        wireless_nodes.Clear()
        node_network_update_requests.Clear()

        ' Flushed before processing starts so packets received before this run do not populate the
        ' node list.
        Flush_RX_Communications()
        Process_Incoming_Data_Start()
        ' now worker thread that will continuously perform status request broadcasts to adquire data about individual wireless nodes registered 
        ' in the ingress channel/network
        InstallationToolWorker = New System.ComponentModel.BackgroundWorker()
        InstallationToolWorker.WorkerSupportsCancellation = True    ' set this because we will cancel this thread when requested
        AddHandler InstallationToolWorker.DoWork, AddressOf Installation_Tool_Node_NetConfigUpdate_Thread_Fn_CallBack
        AddHandler InstallationToolWorker.RunWorkerCompleted, AddressOf InstallationToolNetconfigUpdate_complete_CallBack
        InstallationToolWorker.RunWorkerAsync()

        Return True
    End Function

    Public Function Installation_Tool_Node_NetConfigUpdate_Process_End() As Boolean
        If Not process_working_status Then Return Nothing
        ' This only requests cancellation. The loop sees it at the next While check, and
        ' process_working_status stays True until the completion callback runs, so a Start in
        ' between returns False.
        InstallationToolWorker.CancelAsync()

        Return True
    End Function

    ''' <summary>
    ''' To be run as frequently as possible (inside a thread) for each incoming parsed packet does the following
    ''' -- removes unhealthy packets -- those having the PacketIsOK flag set to false
    ''' -- considers all incoming status packets and out-pointes them -- if a given node is not still in the list, it found it, if it is not there already, it is newly found, and thus added to the list
    ''' -- if a given node was already found, it looks up its new status presented by the received packet and updates its current settings in the list in which.
    '''    its presence was established by sending the 'status request' broadcast command that allowed us to find all nodes that are now in the known network.
    ''' </summary>
    Private Sub InstallationTool_response_packet_processing()

        ' Walks backwards because items are removed by position as it goes. With Option Compare
        ' Text the packet and message type tests are case-insensitive.
        For i = RX_comms_parsedPackets.Count - 1 To 0 Step -1
            If RX_comms_parsedPackets.Item(i).PacketIsOk = False Then                   ' for Installation_Tool functionality, we only should process packets that are OK as directed by comm line processing fn
                RX_comms_parsedPackets.Remove(RX_comms_parsedPackets.Item(i))
            Else
                ' 'e'-> Node Status', invented 200319 -- to ease installation tool functionality implementation, introduced new 6th packet type
                If RX_comms_parsedPackets.Item(i).PacketType = Support.AppStrings.DataPacketType() AndAlso RX_comms_parsedPackets.Item(i).PayloadMessageType = Support.AppStrings.NodeStatusMessageType() Then
                    ' -- this reads as follows:  "regularly the application sends out unicast-status request to a given node, such node either replies with 
                    ' 'e'-> Node Status' or device is to be rebooted to retrieve eventual Node Configuration information ('e'-> Node Configuration Status').
                    ' For now in installation tool only exchange of mere Node Status ('m'-> Node Status') can yield a new event that could possibly be processed inshallah.
                    Dim einstance_was_found As Boolean = False ' will serve as an internal indicator the given node was already present in the list.
                    For Each item In wireless_nodes  ' if was not found in current list led by status request runs after preset timeout
                        ' Nodes are keyed by UID. A repeated status packet refreshes the existing
                        ' entry instead of adding a second one.
                        If item.UID = RX_comms_parsedPackets.Item(i).UniqueID Then
                            einstance_was_found = True
                            Select Case RX_comms_parsedPackets.Item(i).NodeType
                                Case GenDef.PointType.Extender
                                    ' If the packet lacks the status part for its node type, the
                                    ' previous channel and SID are kept.
                                    If RX_comms_parsedPackets.Item(i).ExtdStatus IsNot Nothing Then
                                        item.Current_SID = RX_comms_parsedPackets.Item(i).ExtdStatus.SID_Indication
                                        item.Current_CH = RX_comms_parsedPackets.Item(i).ExtdStatus.RF_Channel
                                    End If
                                Case GenDef.PointType.WirelessIO
                                    If RX_comms_parsedPackets.Item(i).IOStatus IsNot Nothing Then
                                        item.Current_SID = RX_comms_parsedPackets.Item(i).IOStatus.SID_Indication
                                        item.Current_CH = RX_comms_parsedPackets.Item(i).IOStatus.RF_Channel
                                    End If
                                Case Else
                                    If RX_comms_parsedPackets.Item(i).LumStatus IsNot Nothing Then
                                        item.Current_SID = RX_comms_parsedPackets.Item(i).LumStatus.SID_Indication
                                        item.Current_CH = RX_comms_parsedPackets.Item(i).LumStatus.RF_Channel
                                    End If
                            End Select
                            LogWriter1.ManualNetConfigUpdate_Log("New Known Network Node " & item.UID.ToString(FrmtProv) & " located on channel: " & item.Current_CH.ToString & _
                                                                 " and sid: " & item.Current_SID.ToString(FrmtProv))
                            Exit For
                        End If
                    Next
                    ' A new node whose packet lacks the status part is added with channel 0 and
                    ' SID 0.
                    If Not einstance_was_found Then
                        Dim newitem As New TrackedWirelessNode
                        newitem.NodeType = RX_comms_parsedPackets.Item(i).NodeType
                        newitem.UID = RX_comms_parsedPackets.Item(i).UniqueID
                        Select Case RX_comms_parsedPackets.Item(i).NodeType
                            Case GenDef.PointType.Extender
                                If RX_comms_parsedPackets.Item(i).ExtdStatus IsNot Nothing Then
                                    newitem.Current_SID = RX_comms_parsedPackets.Item(i).ExtdStatus.SID_Indication
                                    newitem.Current_CH = RX_comms_parsedPackets.Item(i).ExtdStatus.RF_Channel
                                End If
                            Case GenDef.PointType.WirelessIO
                                If RX_comms_parsedPackets.Item(i).IOStatus IsNot Nothing Then
                                    newitem.Current_SID = RX_comms_parsedPackets.Item(i).IOStatus.SID_Indication
                                    newitem.Current_CH = RX_comms_parsedPackets.Item(i).IOStatus.RF_Channel
                                End If
                            Case Else
                                If RX_comms_parsedPackets.Item(i).LumStatus IsNot Nothing Then
                                    newitem.Current_SID = RX_comms_parsedPackets.Item(i).LumStatus.SID_Indication
                                    newitem.Current_CH = RX_comms_parsedPackets.Item(i).LumStatus.RF_Channel
                                End If
                        End Select
                        LogWriter1.ManualNetConfigUpdate_Log("New Wireless Node Found " & newitem.UID.ToString(FrmtProv) & " located on channel: " & newitem.Current_CH.ToString & _
                                                                 " and sid: " & newitem.Current_SID.ToString(FrmtProv))
                        SyncLock wireless_nodes
                            wireless_nodes.Add(newitem)
                        End SyncLock
                    End If
                End If
                ' Every OK packet is removed whether it was a node status or not, so each pass
                ' starts with only packets that arrived since.
                RX_comms_parsedPackets.Remove(RX_comms_parsedPackets.Item(i))
            End If
        Next
    End Sub

    ''' <summary>
    ''' Thread function for BackgroundWorker
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    Private Function Installation_Tool_Node_NetConfigUpdate_Thread_Fn_CallBack(sender As Object, e As System.ComponentModel.DoWorkEventArgs)
        Dim ibackgroundworker As BackgroundWorker = DirectCast(sender, BackgroundWorker)
        ' The year-2000 start makes the first DateDiff very large, so the first pass of the loop
        ' broadcasts at once.
        Dim last_broadcast_datetime As New DateTime(2000, 1, 1)   ' initialize counter for last broadcast issued

        ' The first 4 broadcasts are always the only ones that are issued over the existing network that serves for contacting wireless nodes. 
        ' They produce  the network status request command that is designed to find whether there are any wireless nodes present that are in 
        ' the installation tool's ingress network (given by channel and network id) to which this request is issued.
        LogWriter1.ManualNetConfigUpdate_Log("Â*************************************************** ")
        LogWriter1.ManualNetConfigUpdate_Log("This log provides data related to process of intallation tool manual network(s) configuration(s) update(s)")
        '--------------------------------------------------------------------------------------------------------------------------------------------------------
        ' 1. connect to gateway module (to channel 0, network 0 with any sid), ask for gateway's status
        ' 2. connect to gateway module using working_channel and working_sid, ask for gateway's status
        ' bradcast search multiple times until 
        ' 3. set gateway to channel 0  network 0 sid 0 (this neutralizes the gateway presence in the comm network)
        ' 4. issue status request broadcast on working_channel / working_network / any_sid

        ' 1. connect to gateway module (to channel 0, network 0 with any sid), ask for gateway's status
        '    Note: do not perform <Flush_RX_Communications> as the full gateway module status can only be adquired after such status reply packet (in addition to status request command receipt ingnition status blue flash)
        SendCommand2USBGatewayModule(GenDef.GatewayCommand._REQUEST_STATUS, FrmtProv, True, False, GenDef.ModuleCommand._DO_NOTHING, 0, 0, 0, 0, 1)
        ' CancellationPending is not checked during these three gateway steps, so at least 6 s of
        ' sleeps pass before the loop can react to a cancel.
        System.Threading.Thread.Sleep(2000)    ' we wait 2 seconds

        ' 2. connect to gateway module using working_channel and working_sid, ask for gateway's status
        LogWriter1.ManualNetConfigUpdate_Log("Â -- binding installation tool to gateway module with working channel/net and any sid, issue gateway's status request")
        ' CByte(working_Channel) runs on the worker thread. A channel above 255 raises
        ' OverflowException before any broadcast, and the worker ends through the completion
        ' callback.
        SendCommand2USBGatewayModule(GenDef.GatewayCommand._REQUEST_STATUS, FrmtProv, False, True, GenDef.ModuleCommand._UPDATE_NOW, 0, CByte(working_Channel), working_SID, 0, 1)
        System.Threading.Thread.Sleep(2000)    ' we wait 2 seconds

        ' 3. set gateway to channel 0  network 0 sid 0 (this neutralizes the gateway presence in the comm network)
        ' 11072020 -- it appeared that after the full update of both the RF device and USB gateway, it is no longer
        ' necessary to reset the gateway to zero channel / network. Instead of this, the presence of the gateway that
        ' responds to the broadcast itself by the response signal packet needs to be processed in code in such a way that
        ' the gateway presence does not appear in the lsit of known wireless nodes once it responds to the status rwquest packet
        ' it that is got bound to the broadcast.

        ' 4. issue status request broadcast on working_channel / working_network / any_sid
        LogWriter1.ManualNetConfigUpdate_Log("Â Installation tool issues network's status request broadcast command on working_channel / working_network / any_sid")
        ' The below status request command should be issued to the gateway module sid. the gateway module should iactually
        ' work with FrmtProv correctly provided the gateway sid is different 
        SendCommand2USBGatewayModule(GenDef.GatewayCommand._REQUEST_STATUS, FrmtProv, True, True, GenDef.ModuleCommand._DO_NOTHING, 0, 0, 0, 0, 1)
        System.Threading.Thread.Sleep(2000)    ' we wait 2 seconds

        '--------------------------------------------------------------------------------------------------------------------------------------------------------
        While Not ibackgroundworker.CancellationPending             ' this is all what goes in now consequently and is repeeated till end of thread life
            ' DateDiff counts whole seconds: a broadcast at 10:00:00 is repeated at 10:00:20 or
            ' later.
            If DateDiff(DateInterval.Second, last_broadcast_datetime, Now) >= Delay_Between_Status_Req_broadcasts_sec Then
                SendCommand2WlessNodeFromUSBGatewayModule(GenDef.Command._REQUEST_STATUS, , , GenDef.ModuleCommand._DO_NOTHING, 0, 0, 0, 0)
                last_broadcast_datetime = Now
                LogWriter1.ManualNetConfigUpdate_Log("Â Network-node status request broadcast periodically issuing (first 4 already spent)")
            End If

            ' installation tool timing is always realized this way, can be completely asynchronous as the incoming comm-line is to be 
            ' prodessed in an asynchronous way anyway
            InstallationTool_response_packet_processing()

            '' now process all node configuration update requests entered by installation tool.
            '' What we are going to do is rather simple. We will give everybody the update_now command as soon as we catch its status in
            '' network - if the node is in its current channel / sid, we just apply the update_now command.
            '' Second: we update its SID for sure by the <NewID> start with SID = new SID, and by the time the node is already in right SID
            '' we immediately pass the <UpdateNow> command.
            '' we run command pass loop
            For i = node_network_update_requests.Count - 1 To 0 Step -1  ' we do not want to remove from list, once removed ready collection gets bugged
                ' Finished requests are kept, not removed, so ZeroManualNodeUpdatesArePending and
                ' Get_successfully_configured_wireless_nodes can still see them.
                If Not node_network_update_requests.Item(i).update_finished Then
                    'check if node reported the local_status request - if not continue
                    For Each node In wireless_nodes
                        ' Only nodes that have answered a status broadcast receive commands. A
                        ' queued UID never seen is skipped each pass.
                        If node.UID = node_network_update_requests.Item(i).node_uid Then   ' seek update request for node
                            ' A per-request throttle, counted from the last command to this node
                            ' only. Exit For leaves the node search, and the outer loop moves to
                            ' the next request.
                            If DateDiff(DateInterval.Second, node_network_update_requests.Item(i).last_command_datetime, Now) < Delay_Between_Command_Req_unicast_to_node_sec Then Exit For
                            ' The timestamp is set before either branch, so NEW_ID and UPDATE_NOW
                            ' sends to the same request share the 4 s spacing.
                            node_network_update_requests.Item(i).last_command_datetime = Now
                            ' Current_SID and Current_CH are 0 until a status part arrives, and
                            ' queued targets are never 0, so an unreported node never matches and
                            ' gets NEW_ID instead.
                            If node.Current_SID = node_network_update_requests.Item(i).target_sid AndAlso node.Current_CH = node_network_update_requests.Item(i).target_channel Then
                                ' immediately give node the update_now command
                                node_network_update_requests.Item(i).update_scheduled = True
                                ' CByte throws OverflowException for a target channel above 255.
                                ' BackgroundWorker catches it in e.Error and the completion
                                ' callback still runs, so the whole process ends, not just this
                                ' node.
                                SendCommand2WlessNodeFromUSBGatewayModule(GenDef.Command._UPDATE_NOW, node.UID.ToString(FrmtProv), , GenDef.ModuleCommand._UPDATE_NOW, 0, CByte(node_network_update_requests.Item(i).target_channel), node_network_update_requests.Item(i).target_sid, 0)
                                node_network_update_requests.Item(i).update_now_requests_sent_counter += 1
                                LogWriter1.ManualNetConfigUpdate_Log("Update_Now command was sent to node: " & node_network_update_requests.Item(i).update_now_requests_sent_counter.ToString & " time(s) out of twice (i.e. once, twice) to wireless node: " & node.UID.ToString(FrmtProv))
                                ' With NumberOfUpdateRequests = 2 and the 4 s spacing, a node sent
                                ' UPDATE_NOW at t = 0 s is finished no earlier than t = 4 s, after
                                ' its second send.
                                If node_network_update_requests.Item(i).update_now_requests_sent_counter >= NumberOfUpdateRequests Then
                                    node_network_update_requests.Item(i).update_finished = True
                                    LogWriter1.ManualNetConfigUpdate_Log("Update_Now command was sent to Wireless node to minimum required number of times (2): " & node.UID.ToString(FrmtProv))
                                End If
                            Else
                                ' give node the node ID command with new SID (counter incrementation is not necessary here as the new id is completed in a single message exchange)
                                ' this is important to recognize - once we give id the node, the values are applied right ahead, thus, possibly we will that give the 
                                ' node the update_now command this swawp every loop, but eventually all and unique nodes will get correctly configured; unless another individual node 
                                ' acts in the network, e.g. an extender star triad is present in the network; then those won't probably get configured well (assuming they still have got identical uids)
                                SendCommand2WlessNodeFromUSBGatewayModule(GenDef.Command._UPDATE_NOW, node.UID.ToString(FrmtProv), , GenDef.ModuleCommand._NEW_ID, 0, CByte(node_network_update_requests.Item(i).target_channel), node_network_update_requests.Item(i).target_sid, 0)
                                LogWriter1.ManualNetConfigUpdate_Log("New_ID command was sent to Wireless node to complete the network update requested: " & node.UID.ToString(FrmtProv))
                            End If
                            ' Spaces consecutive unicasts to different nodes within one pass.
                            System.Threading.Thread.Sleep(100)
                            Exit For
                        End If
                    Next
                End If
            Next
            ' Keeps the loop from spinning between packet checks and sends.
            System.Threading.Thread.Sleep(100)
        End While

        ' Marks the run as cancelled, so RunWorkerCompleted sees e.Cancelled as True.
        e.Cancel = True
    End Function

    ''' <summary>
    ''' callBack after Thread function exit for BackgroundWorker
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    Private Sub InstallationToolNetconfigUpdate_complete_CallBack(sender As Object, e As System.ComponentModel.RunWorkerCompletedEventArgs)
        Dim ibackgroundworker As BackgroundWorker = DirectCast(sender, BackgroundWorker)

        ' Stops incoming data processing on completion, whether the worker ended by cancel or by
        ' exception.
        Process_Incoming_Data_Stop()

        ibackgroundworker.Dispose()
        ' Cleared last, after incoming processing is stopped and the worker disposed, so a new
        ' Start cannot overlap the teardown.
        process_working_status = False
    End Sub

    ''' <summary>
    ''' Checks the state of update request buffer. Returns true when there are no manual network updates pending, returns false otherwise.
    ''' The usage of this function is to check whether is the right time to terminate installation tool manual network configuration update process.
    ''' </summary>
    ''' <returns></returns>
    Public Function ZeroManualNodeUpdatesArePending() As Boolean
        ' An empty list gives True. A request whose node never answers a status broadcast stays
        ' unfinished, so this returns False until the next Start clears the list.
        ZeroManualNodeUpdatesArePending = (node_network_update_requests.Count = 0) Or (node_network_update_requests.FindAll(Function(y) y.update_finished = True).Count = node_network_update_requests.Count)
    End Function

End Class
End Namespace
