' Turns one batch of decoded gateway packets into updates of the in-memory gateway and
' wireless-node model, the good/bad packet counters and their colors, and the communication logs.
' Before any pack is looked at, the bad-pack counter is raised once per unit of
' amountBytesReceived. The packs are then handled in list order: data packets carry node or
' gateway status, and config packets carry per-node radio metrics keyed by MessageDetail. A node
' is found by scanning the Extenders, WirelessIOs or WLessLuminairies list of every gateway for a
' matching Address, and only the first match is touched. Unknown gateways and nodes are reported
' through the NotRegisteredGatewayDetected and NotRegisteredLuminDetected events. Option Compare
' Text makes every String comparison with = in this file case-insensitive and text-based,
' including the packet-type and MessageDetail tests.
Option Compare Text

Imports App
Imports DradeTor.GenDef

Namespace DradeTor
Partial Public Class FrmMain
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Gets no return value; all results are side effects on MasterPanel1.Gateways, the counters,
    ''' the logs and raised events. comPortOrIP is matched against Gateway.FTDI_Serial when connType
    ''' is USB, and against Gateway.IP for any other connection type. The parameter is reassigned to
    ''' its trimmed form at the first good pack, so later packs in the same call use the trimmed
    ''' value, while bad packs logged before that point use it as passed. Nothing entries in
    ''' luminaireCommPacks are skipped without touching any counter.
    ''' </summary>
    Private Sub ProcessPackets(ByVal comPortOrIP As String, ByVal connType As GatewayConnType, ByVal amountBytesReceived As Integer, ByVal luminaireCommPacks As List(Of LuminaireCommPack), ByVal RawData As String)
        ' A single Try covers the whole batch. An exception from any pack, including one thrown by
        ' an event handler, stops processing of every pack after it in this call.
        Try
            ' The raw text is logged only when the CommunicationLogging setting is on.
            If MasterPanel1.Settings.CommunicationLogging Then LogWriter1.WriteToCommunicationsLog(comPortOrIP, New String(RawData))
            ' The line-feed separator is written whenever amountBytesReceived is positive, even
            ' when CommunicationLogging is off.
            If amountBytesReceived > 0 Then LogWriter1.WriteToCommunicationsLog(comPortOrIP, lf)
            ' Example: amountBytesReceived = 3 raises the bad-pack count by 3 and sets the colors
            ' three times, ending with OrangeRed for bad and White for good. With zero or a
            ' negative value the loop body never runs. Because this loop runs before the packs are
            ' handled, a good pack later in the batch switches the colors back to Lime for good
            ' and White for bad. After the call, the colors show the result of the last non-null
            ' pack.
            For i As Integer = 1 To amountBytesReceived
                IncrementBadPacksCount()
                SetBadPacksColor(Color.OrangeRed)
                SetGoodPacksColor(Color.White)
            Next
            ' Packs are handled strictly in list order. Each one can change shared state
            ' (counters, node fields, the trimmed comPortOrIP), so later packs see those changes.
            For Each ThisLumPack As LuminaireCommPack In luminaireCommPacks
                If ThisLumPack IsNot Nothing Then
                    ' Every non-null pack goes to the analytic log before its OK flag is checked,
                    ' so corrupt packs appear there as well.
                    LogWriter1.WriteToAnalyticCommunicationsLog(ThisLumPack)
                    ' A good pack is counted as good before its type is examined. This holds even
                    ' when it is later skipped by Continue For or matches no branch.
                    If ThisLumPack.PacketIsOk Then
                        IncrementGoodPacksCount()
                        SetGoodPacksColor(Color.Lime)
                        SetBadPacksColor(Color.White)
                        ' Trimming here lets the later FTDI_Serial and IP equality lookups match
                        ' regardless of padding around the source string.
                        comPortOrIP = comPortOrIP.Trim
                        ' Only data packets (node and gateway status payloads) and config packets
                        ' are handled. A good pack of any other type is counted and logged but
                        ' otherwise ignored.
                        If ThisLumPack.PacketType = Support.AppStrings.DataPacketType() Then
                            ' Runs for every data pack from the source, not just the first one.
                            ' When the gateway is already registered, the Select is bypassed and
                            ' the pack is processed normally.
                            If Not CheckGatewayRegistration(comPortOrIP, connType) Then
                                Select Case connType
                                    ' An unregistered USB gateway triggers no action here, and its
                                    ' data pack continues through the payload handling below.
                                    Case GatewayConnType.USB
                                    Case GatewayConnType.IP
                                        ' The temporary Gateway exists only to address the status
                                        ' request by IP. It is not added to MasterPanel1.Gateways
                                        ' here, so lookups by IP below still find no gateway for
                                        ' this source.
                                        Dim SearchingGW As New Gateway
                                        SearchingGW.ConnType = GatewayConnType.IP
                                        SearchingGW.IP = comPortOrIP
                                        ' After the status request is sent, control falls out of
                                        ' the Select and the current pack is still processed. The
                                        ' node and gateway lookups for this source then find
                                        ' nothing, so no node is updated through this gateway in
                                        ' this pass.
                                        SendCommand2Gateway(Nothing, GatewayCommand._REQUEST_STATUS, SearchingGW, False, , False, True, ModuleCommand._DO_NOTHING, 0, 0, 0UI, 0UI)
                                    Case Else
                                        ' Any connection type other than USB or IP from an
                                        ' unregistered gateway skips the rest of this pack, after
                                        ' it has already been counted as good.
                                        Continue For
                                End Select
                            End If

                            ' For node status payloads the unregistered-node check runs before the status
                            ' update below. A reported node that already sits in a gateway list is
                            ' therefore still updated in the same pass.
                            If ThisLumPack.PayloadMessageType = Support.AppStrings.NodeStatusMessageType() Then
                                ' The node is checked against the source gateway by UniqueID and
                                ' NodeType. The report below happens only when this check fails.
                                If Not CheckWirelessNodeRegistration(comPortOrIP, connType, ThisLumPack.UniqueID, ThisLumPack.NodeType) Then
                                    Dim TmpGw As Gateway
                                    If connType = GatewayConnType.USB Then
                                        ' USB sources are matched by FTDI serial; List.Find
                                        ' returns Nothing when no gateway matches.
                                        TmpGw = MasterPanel1.Gateways.Find(Function(p1) p1.FTDI_Serial = comPortOrIP)
                                    Else
                                        TmpGw = MasterPanel1.Gateways.Find(Function(p2) p2.IP = comPortOrIP)
                                    End If
                                    ' When the source gateway cannot be found, the unregistered
                                    ' node is not reported at all.
                                    If TmpGw IsNot Nothing Then
                                        ' Or and And do not short-circuit, so both
                                        ' Check_if_Wless_node_exists calls run every time. A
                                        ' report is raised when the first call returns False, or
                                        ' when the second returns True while autoDetectionRunning
                                        ' is set.
                                        If Not TmpGw.Check_if_Wless_node_exists(ThisLumPack.UniqueID, False, True) Or (TmpGw.Check_if_Wless_node_exists(ThisLumPack.UniqueID, True, False) And autoDetectionRunning = True) Then
                                            ' The status object passed with the event matches the
                                            ' node type. When that status is Nothing, no event is
                                            ' raised for this pack.
                                            If ThisLumPack.NodeType = PointType.Extender Then
                                                If ThisLumPack.ExtdStatus IsNot Nothing Then
                                                    ' RaiseEvent runs the handlers synchronously on this
                                                    ' thread. A handler that throws lands in the Catch
                                                    ' below and ends the batch.
                                                    RaiseEvent NotRegisteredLuminDetected(TmpGw, ThisLumPack.UniqueID, ThisLumPack.NodeType, ThisLumPack.ExtdStatus)
                                                End If
                                            ElseIf ThisLumPack.NodeType = PointType.WirelessIO Then
                                                If ThisLumPack.IOStatus IsNot Nothing Then
                                                    ' Same rule as for extenders: the wireless IO is
                                                    ' reported only with a non-null IOStatus.
                                                    RaiseEvent NotRegisteredLuminDetected(TmpGw, ThisLumPack.UniqueID, ThisLumPack.NodeType, ThisLumPack.IOStatus)
                                                End If
                                            Else
                                                If ThisLumPack.LumStatus IsNot Nothing Then
                                                    ' Any NodeType other than Extender or WirelessIO is
                                                    ' reported with the luminaire status object.
                                                    RaiseEvent NotRegisteredLuminDetected(TmpGw, ThisLumPack.UniqueID, ThisLumPack.NodeType, ThisLumPack.LumStatus)
                                                End If
                                            End If
                                        End If
                                    End If
                                End If
                            End If
                            'Micro Den				S00;..I;   0  079 020 136  79 W LZSONY ..
                            If ThisLumPack.PayloadMessageType = Support.AppStrings.NodeStatusMessageType() Then
                                ' NodeType decides which per-gateway list is searched; the
                                ' UniqueID is compared with each node's Address.
                                If ThisLumPack.NodeType = PointType.Extender Then
                                    Dim thisStatus As ExtenderStatus = ThisLumPack.ExtdStatus
                                    ' The status count is raised before the search, so a status
                                    ' from a node found in no gateway list is still counted.
                                    IncrementStatusCount()
                                    Dim foundIt As Boolean = False
                                    ' All gateways are searched, not only the one the packet came
                                    ' from. The first node with a matching Address wins, even if
                                    ' another gateway holds the same address.
                                    For Each Gw As Gateway In MasterPanel1.Gateways
                                        For Each Lum As Extender In Gw.Extenders
                                            If Lum.Address = ThisLumPack.UniqueID Then
                                                ' Only registered nodes get the status applied and a
                                                ' persistence check. Unregistered but listed nodes
                                                ' still have their packet type and timeout reset and
                                                ' their row refreshed below.
                                                If Lum.Registered = True Then
                                                    ApplyStatusUpdate(Lum, thisStatus, ThisLumPack.NodeType)
                                                    PersistentStatusManager1.Update_Persistent_Status_File_IfNeeded()
                                                    ' Saturating increment: at ULong.MaxValue the
                                                    ' counter stays put. Without this guard, += 1 would
                                                    ' raise an OverflowException under VB's default
                                                    ' integer checks and abort the batch.
                                                    If Not Lum.StatusCounter = ULong.MaxValue Then Lum.StatusCounter += 1
                                                End If
                                                ' Marks the node as last heard through a serial-data
                                                ' status packet, as opposed to the _Event marking
                                                ' used by config packets.
                                                Lum.LastPacketType = PacketType._SerialData
                                                ' Resetting TimeoutCounter marks the node as
                                                ' recently heard, whether or not it is registered.
                                                Lum.TimeoutCounter = 0
                                                UpdateExtenderRow(Lum)
                                                foundIt = True
                                                ' Exit For leaves only the inner node loop; foundIt
                                                ' then breaks the gateway loop, so at most one node
                                                ' is updated per pack.
                                                Exit For
                                            End If
                                        Next
                                        If foundIt Then Exit For
                                    Next
                                ElseIf ThisLumPack.NodeType = PointType.WirelessIO Then
                                    ' The same pattern as the extender branch, using the wireless
                                    ' IO list and the IOStatus part of the pack.
                                    Dim thisStatus As WirelessIOStatus = ThisLumPack.IOStatus
                                    IncrementStatusCount()
                                    Dim foundIt As Boolean = False
                                    For Each Gw As Gateway In MasterPanel1.Gateways
                                        For Each Lum As WirelessIO In Gw.WirelessIOs
                                            If Lum.Address = ThisLumPack.UniqueID Then
                                                If Lum.Registered = True Then
                                                    ' The status is applied only to registered wireless
                                                    ' IOs, with the same saturating StatusCounter rule.
                                                    ApplyStatusUpdate(Lum, thisStatus, ThisLumPack.NodeType)
                                                    PersistentStatusManager1.Update_Persistent_Status_File_IfNeeded()
                                                    If Not Lum.StatusCounter = ULong.MaxValue Then Lum.StatusCounter += 1
                                                End If
                                                Lum.LastPacketType = PacketType._SerialData
                                                Lum.TimeoutCounter = 0
                                                ' The row is refreshed for both registered and
                                                ' unregistered wireless IOs that are in a list.
                                                UpdateWirelessIORow(Lum)
                                                foundIt = True
                                                Exit For
                                            End If
                                        Next
                                        If foundIt Then Exit For
                                    Next
                                Else
                                    ' Every NodeType that is neither Extender nor WirelessIO lands
                                    ' here and is treated as a luminaire.
                                    Dim thisStatus As LuminaireStatus = ThisLumPack.LumStatus
                                    IncrementStatusCount()
                                    Dim foundIt As Boolean = False
                                    For Each Gw As Gateway In MasterPanel1.Gateways
                                        For Each Lum As WLessLuminaire In Gw.WLessLuminairies
                                            If Lum.Address = ThisLumPack.UniqueID Then
                                                If Lum.Registered = True Then
                                                    ApplyStatusUpdate(Lum, thisStatus, ThisLumPack.NodeType)
                                                    PersistentStatusManager1.Update_Persistent_Status_File_IfNeeded()
                                                    If Not Lum.StatusCounter = ULong.MaxValue Then Lum.StatusCounter += 1
                                                End If
                                                Lum.LastPacketType = PacketType._SerialData
                                                Lum.TimeoutCounter = 0
                                                UpdateLuminaireRowStatus(Lum)
                                                ' Besides the row, the luminaire's details view is
                                                ' refreshed so its open display reflects the new
                                                ' status.
                                                RefreshLuminaireDetailsIfShown(Lum)
                                                foundIt = True
                                                ' The test tallies are kept outside the Registered
                                                ' check, so listed but unregistered luminaires count
                                                ' too. Example: one luminaire sending three status
                                                ' packets during a lamp test adds 3 to the packet
                                                ' count but only one UID to the list.
                                                If SystemLampTestTaskRunning Then
                                                    Status_packets_received_on_systemLampTest += 1
                                                    ' The Contains check keeps each UID in the list
                                                    ' once; the list therefore counts distinct
                                                    ' responding luminaires.
                                                    If Not UIDs_that_sent_status_on_systemLampTest.Contains(ThisLumPack.UniqueID) Then
                                                        UIDs_that_sent_status_on_systemLampTest.Add(ThisLumPack.UniqueID)
                                                    End If
                                                End If
                                                ' The battery test keeps its own packet count and
                                                ' UID list, with the same counting rules as the lamp
                                                ' test.
                                                If SystemBatteryTestTaskRunning Then
                                                    Status_packets_received_on_systemBatteryTest += 1
                                                    If Not UIDs_that_sent_status_on_systemBatteryTest.Contains(ThisLumPack.UniqueID) Then
                                                        UIDs_that_sent_status_on_systemBatteryTest.Add(ThisLumPack.UniqueID)
                                                    End If
                                                End If
                                                ' The three test flags are checked independently. If
                                                ' more than one test is running, one packet updates
                                                ' every running test's tallies.
                                                If SystemForcedEmergencyTaskRunning Then
                                                    Status_packets_received_on_systemForcedEmergency += 1
                                                    If Not UIDs_that_sent_status_on_systemForcedEmergency.Contains(ThisLumPack.UniqueID) Then
                                                        UIDs_that_sent_status_on_systemForcedEmergency.Add(ThisLumPack.UniqueID)
                                                    End If
                                                End If

                                                ' Stops the luminaire search after the first match,
                                                ' just like the extender and wireless IO branches.
                                                Exit For
                                            End If
                                        Next
                                        If foundIt Then Exit For
                                    Next
                                End If
                                '			GW;04;;Date/Time:03/25/2010 05:38:15 -04:00, Ver 1.04, UID:01101, MS-TP Mode, MAC: 00-21-4D-00-00-8D, Eth IP-Cfg: Programmable
                                ' NUCURRENTEMPUTECA		GW;11;01100;D/T:03/16/2010 04:19:32 -04:00, V1.01(Se,MS-TP,MAC:00-21-4D-00-00-8B,Flash param: programmable
                            ElseIf ThisLumPack.PayloadMessageType = Support.AppStrings.GatewayStatusMessageType() Then
                                ' A gateway status payload updates the gateway that sent it,
                                ' looked up by the connection string rather than by the UID in the
                                ' pack.
                                Dim thisStatus As GatewayRTStatus = ThisLumPack.GWstatus
                                Dim TmpGw As Gateway
                                ' Counted before the lookup, so status from an unknown gateway
                                ' still raises the status count.
                                IncrementStatusCount()
                                If connType = GatewayConnType.USB Then
                                    TmpGw = MasterPanel1.Gateways.Find(Function(p) p.FTDI_Serial = comPortOrIP)
                                Else
                                    TmpGw = MasterPanel1.Gateways.Find(Function(p) p.IP = comPortOrIP)
                                End If
                                If TmpGw IsNot Nothing Then
                                    ' Status is copied first and persistence is checked next. Then
                                    ' TimeoutCounter is cleared, and the gateway's Uid is
                                    ' overwritten with the UniqueID from each status pack.
                                    CopyGatewayStatus(TmpGw, thisStatus)
                                    PersistentStatusManager1.Update_Persistent_Status_File_IfNeeded() '12/21/2022
                                    TmpGw.TimeoutCounter = 0
                                    TmpGw.Uid = ThisLumPack.UniqueID
                                Else
                                    'No need to add automatically by deault. Just show the notification and let the user decide. 
                                    If connType = GatewayConnType.IP Then
                                        ' Only unknown IP gateways whose Gateway_Type matches one
                                        ' of the two IP types are reported; unknown USB gateways
                                        ' and other types are ignored. GWstatus is dereferenced
                                        ' here, so a gateway status pack without it throws and the Catch
                                        ' drops the rest of the batch. The first argument is the
                                        ' current Unix time in milliseconds as a string.
                                        If ThisLumPack.GWstatus.Gateway_Type = Gateway_Type_IP Then
                                            ' Handlers run synchronously and receive the timestamp
                                            ' string, connection type, source address, model name
                                            ' and the pack's UniqueID.
                                            RaiseEvent NotRegisteredGatewayDetected(UnixTimeMilliseconds().ToString(), connType, comPortOrIP, IP_Eth_Gateway_Model_Name, ThisLumPack.UniqueID)
                                        ElseIf ThisLumPack.GWstatus.Gateway_Type = Gateway_Type_IP_Wifi Then
                                            RaiseEvent NotRegisteredGatewayDetected(UnixTimeMilliseconds().ToString(), connType, comPortOrIP, IP_Wlan_Gateway_Model_Name, ThisLumPack.UniqueID)
                                        End If
                                    End If
                                End If
                            End If
                            ' 01;E;;;  D/T:12:17.33, 00003, R,  7, 35,  4:52, 59, V4.0:Reset
                        ElseIf ThisLumPack.PacketType = Support.AppStrings.ConfigPacketType() Then
                            ' Under Option Compare Text this String test is case-insensitive. This
                            ' branch updates radio metrics but never records a sourced event.
                            If ThisLumPack.MessageDetail = CChar("n") Then
                                ' The events count rises before the search, so it also counts
                                ' packets from nodes found in no gateway list.
                                IncrementEventsCount()
                                If ThisLumPack.NodeType = PointType.Extender Then
                                    Dim foundIt As Boolean = False
                                    For Each Gw As Gateway In MasterPanel1.Gateways
                                        For Each Lum As Extender In Gw.Extenders
                                            If Lum.Address = ThisLumPack.UniqueID Then
                                                ' Config packets mark the node as last heard through
                                                ' an event rather than serial data. Its timeout is
                                                ' reset and EventsCounter saturates at
                                                ' ULong.MaxValue.
                                                Lum.LastPacketType = PacketType._Event
                                                Lum.TimeoutCounter = 0
                                                If Not Lum.EventsCounter = ULong.MaxValue Then Lum.EventsCounter += 1
                                                ' Status is created on demand so radio metrics can
                                                ' be stored for a node that has not yet delivered a
                                                ' full status.
                                                If Lum.Status Is Nothing Then Lum.Status = New ExtenderStatus
                                                Lum.Status.RSSI = ThisLumPack.RSSI
                                                Lum.Status.NetworkLevel = ThisLumPack.NetworkLevel
                                                Lum.Status.HopCounter = ThisLumPack.HopCounter
                                                Lum.Status.MessageCounter = ThisLumPack.MessageCounter
                                                Lum.Status.LatencyCounter = ThisLumPack.LatencyCounter
                                                Lum.Status.Last_status_received_timestamp = Date.Now
                                                ' RC1181_Version is copied for extenders and
                                                ' wireless IOs; the luminaire branches leave it
                                                ' unchanged.
                                                Lum.Status.RC1181_Version = ThisLumPack.RC1181_Version
                                                foundIt = True
                                                Exit For
                                            End If
                                        Next
                                        If foundIt Then Exit For
                                    Next
                                ElseIf ThisLumPack.NodeType = PointType.WirelessIO Then
                                    Dim foundIt As Boolean = False
                                    For Each Gw As Gateway In MasterPanel1.Gateways
                                        For Each Lum As WirelessIO In Gw.WirelessIOs
                                            If Lum.Address = ThisLumPack.UniqueID Then
                                                Lum.LastPacketType = PacketType._Event
                                                Lum.TimeoutCounter = 0
                                                If Not Lum.EventsCounter = ULong.MaxValue Then Lum.EventsCounter += 1
                                                ' Same lazy creation as for extenders, using
                                                ' WirelessIOStatus for this node type.
                                                If Lum.Status Is Nothing Then Lum.Status = New WirelessIOStatus
                                                Lum.Status.RSSI = ThisLumPack.RSSI
                                                Lum.Status.NetworkLevel = ThisLumPack.NetworkLevel
                                                Lum.Status.HopCounter = ThisLumPack.HopCounter
                                                Lum.Status.MessageCounter = ThisLumPack.MessageCounter
                                                Lum.Status.LatencyCounter = ThisLumPack.LatencyCounter
                                                Lum.Status.Last_status_received_timestamp = Date.Now
                                                Lum.Status.RC1181_Version = ThisLumPack.RC1181_Version
                                                foundIt = True
                                                Exit For
                                            End If
                                        Next
                                        If foundIt Then Exit For
                                    Next
                                Else
                                    Dim foundIt As Boolean = False
                                    For Each Gw As Gateway In MasterPanel1.Gateways
                                        For Each Lum As WLessLuminaire In Gw.WLessLuminairies
                                            If Lum.Address = ThisLumPack.UniqueID Then
                                                Lum.LastPacketType = PacketType._Event
                                                Lum.TimeoutCounter = 0
                                                If Not Lum.EventsCounter = ULong.MaxValue Then Lum.EventsCounter += 1
                                                ' A luminaire that has no status yet gets a fresh
                                                ' LuminaireStatus, which receives only the radio
                                                ' metrics and the timestamp.
                                                If Lum.Status Is Nothing Then Lum.Status = New LuminaireStatus
                                                Lum.Status.RSSI = ThisLumPack.RSSI
                                                Lum.Status.NetworkLevel = ThisLumPack.NetworkLevel
                                                Lum.Status.HopCounter = ThisLumPack.HopCounter
                                                Lum.Status.MessageCounter = ThisLumPack.MessageCounter
                                                Lum.Status.LatencyCounter = ThisLumPack.LatencyCounter
                                                ' The timestamp is local time from Date.Now, taken
                                                ' when the packet is processed rather than read from
                                                ' the packet.
                                                Lum.Status.Last_status_received_timestamp = Date.Now
                                                foundIt = True
                                                Exit For
                                            End If
                                        Next
                                        If foundIt Then Exit For
                                    Next
                                End If
                                ' The persistence check runs once per pack after the search, even
                                ' when no node matched; no row refresh happens on this path.
                                PersistentStatusManager1.Update_Persistent_Status_File_IfNeeded()
                            ElseIf ThisLumPack.MessageDetail = Support.AppStrings.GatewayStatusDetail() Then
                                ' Same gateway update as for the gateway status payload, but an unknown
                                ' gateway is not reported from this branch.
                                Dim thisStatus As GatewayRTStatus = ThisLumPack.GWstatus
                                Dim TmpGw As Gateway
                                ' Counted before the lookup; an unknown gateway is counted but
                                ' otherwise ignored.
                                IncrementStatusCount()
                                If connType = GatewayConnType.USB Then
                                    TmpGw = MasterPanel1.Gateways.Find(Function(p) p.FTDI_Serial = comPortOrIP)
                                Else
                                    TmpGw = MasterPanel1.Gateways.Find(Function(p) p.IP = comPortOrIP)
                                End If
                                If TmpGw IsNot Nothing Then
                                    CopyGatewayStatus(TmpGw, thisStatus)
                                    PersistentStatusManager1.Update_Persistent_Status_File_IfNeeded() '12/21/2022
                                    TmpGw.TimeoutCounter = 0
                                    ' As in the payload branch, the gateway's Uid is replaced by
                                    ' the pack's UniqueID on every such status.
                                    TmpGw.Uid = ThisLumPack.UniqueID
                                End If
                            ElseIf ThisLumPack.MessageDetail = CChar("Q") Then
                                ' The events count rises once per pack, whatever node type the
                                ' pack names.
                                IncrementEventsCount()
                                If ThisLumPack.NodeType = PointType.Extender Then
                                    Dim foundIt As Boolean = False
                                    For Each Gw As Gateway In MasterPanel1.Gateways
                                        For Each Lum As Extender In Gw.Extenders
                                            If Lum.Address = ThisLumPack.UniqueID Then
                                                Lum.LastPacketType = PacketType._Event
                                                Lum.TimeoutCounter = 0
                                                If Not Lum.EventsCounter = ULong.MaxValue Then Lum.EventsCounter += 1
                                                If Lum.Status Is Nothing Then Lum.Status = New ExtenderStatus
                                                Lum.Status.RSSI = ThisLumPack.RSSI
                                                Lum.Status.NetworkLevel = ThisLumPack.NetworkLevel
                                                Lum.Status.HopCounter = ThisLumPack.HopCounter
                                                Lum.Status.MessageCounter = ThisLumPack.MessageCounter
                                                Lum.Status.LatencyCounter = ThisLumPack.LatencyCounter
                                                Lum.Status.Last_status_received_timestamp = Date.Now
                                                Lum.Status.RC1181_Version = ThisLumPack.RC1181_Version
                                                ' The sourced event depends on the
                                                ' ReportTinyMeshEventsMsgDetail08or10 setting. The
                                                ' metrics and counters above are updated whether or
                                                ' not it is on.
                                                If MasterPanel1.Settings.ReportTinyMeshEventsMsgDetail08or10 Then
                                                    ' The event source matches the node list being
                                                    ' searched: extender here, wireless IO and luminaire
                                                    ' in the sibling branches.
                                                    AddSourcedEvent(eventCategoryType.GENERAL_EVENT, Lum.Address, Lum.Name, eventSource.SOURCE_EXTENDER, eventDescription.SENT_DEVICE_RESET)
                                                End If
                                                foundIt = True
                                                Exit For
                                            End If
                                        Next
                                        If foundIt Then Exit For
                                    Next
                                ElseIf ThisLumPack.NodeType = PointType.WirelessIO Then
                                    Dim foundIt As Boolean = False
                                    For Each Gw As Gateway In MasterPanel1.Gateways
                                        For Each Lum As WirelessIO In Gw.WirelessIOs
                                            If Lum.Address = ThisLumPack.UniqueID Then
                                                Lum.LastPacketType = PacketType._Event
                                                Lum.TimeoutCounter = 0
                                                If Not Lum.EventsCounter = ULong.MaxValue Then Lum.EventsCounter += 1
                                                If Lum.Status Is Nothing Then Lum.Status = New WirelessIOStatus
                                                Lum.Status.RSSI = ThisLumPack.RSSI
                                                Lum.Status.NetworkLevel = ThisLumPack.NetworkLevel
                                                Lum.Status.HopCounter = ThisLumPack.HopCounter
                                                Lum.Status.MessageCounter = ThisLumPack.MessageCounter
                                                Lum.Status.LatencyCounter = ThisLumPack.LatencyCounter
                                                Lum.Status.Last_status_received_timestamp = Date.Now
                                                Lum.Status.RC1181_Version = ThisLumPack.RC1181_Version
                                                If MasterPanel1.Settings.ReportTinyMeshEventsMsgDetail08or10 Then
                                                    ' Recorded only for the first wireless IO whose
                                                    ' Address matches, and only when the setting is on.
                                                    AddSourcedEvent(eventCategoryType.GENERAL_EVENT, Lum.Address, Lum.Name, eventSource.SOURCE_WIRELESS_IO, eventDescription.SENT_DEVICE_RESET)
                                                End If
                                                foundIt = True
                                                Exit For
                                            End If
                                        Next
                                        If foundIt Then Exit For
                                    Next
                                Else
                                    Dim foundIt As Boolean = False
                                    For Each Gw As Gateway In MasterPanel1.Gateways
                                        For Each Lum As WLessLuminaire In Gw.WLessLuminairies
                                            If Lum.Address = ThisLumPack.UniqueID Then
                                                Lum.LastPacketType = PacketType._Event
                                                Lum.TimeoutCounter = 0
                                                If Not Lum.EventsCounter = ULong.MaxValue Then Lum.EventsCounter += 1
                                                If Lum.Status Is Nothing Then Lum.Status = New LuminaireStatus
                                                Lum.Status.RSSI = ThisLumPack.RSSI
                                                Lum.Status.NetworkLevel = ThisLumPack.NetworkLevel
                                                Lum.Status.HopCounter = ThisLumPack.HopCounter
                                                Lum.Status.MessageCounter = ThisLumPack.MessageCounter
                                                Lum.Status.LatencyCounter = ThisLumPack.LatencyCounter
                                                Lum.Status.Last_status_received_timestamp = Date.Now
                                                If MasterPanel1.Settings.ReportTinyMeshEventsMsgDetail08or10 Then
                                                    ' Uses the luminaire's own Address and Name, so the
                                                    ' event names the matched node, not the gateway.
                                                    AddSourcedEvent(eventCategoryType.GENERAL_EVENT, Lum.Address, Lum.Name, eventSource.SOURCE_LUMINAIRE, eventDescription.SENT_DEVICE_RESET)
                                                End If
                                                foundIt = True
                                                Exit For
                                            End If
                                        Next
                                        If foundIt Then Exit For
                                    Next
                                End If
                                ' The persistence check is again once per pack, after the search,
                                ' regardless of whether a node matched.
                                PersistentStatusManager1.Update_Persistent_Status_File_IfNeeded()
                            ElseIf ThisLumPack.MessageDetail = CChar("i") Then
                                IncrementEventsCount()
                                If ThisLumPack.NodeType = PointType.Extender Then
                                    Dim foundIt As Boolean = False
                                    For Each Gw As Gateway In MasterPanel1.Gateways
                                        For Each Lum As Extender In Gw.Extenders
                                            If Lum.Address = ThisLumPack.UniqueID Then
                                                Lum.LastPacketType = PacketType._Event
                                                Lum.TimeoutCounter = 0
                                                If Not Lum.EventsCounter = ULong.MaxValue Then Lum.EventsCounter += 1
                                                If Lum.Status Is Nothing Then Lum.Status = New ExtenderStatus
                                                Lum.Status.RSSI = ThisLumPack.RSSI
                                                Lum.Status.NetworkLevel = ThisLumPack.NetworkLevel
                                                Lum.Status.HopCounter = ThisLumPack.HopCounter
                                                Lum.Status.MessageCounter = ThisLumPack.MessageCounter
                                                Lum.Status.LatencyCounter = ThisLumPack.LatencyCounter
                                                Lum.Status.Last_status_received_timestamp = Date.Now
                                                Lum.Status.RC1181_Version = ThisLumPack.RC1181_Version
                                                If MasterPanel1.Settings.ReportTinyMeshEventsMsgDetail08or10 Then
                                                    ' A channel-busy event from an extender, gated by
                                                    ' the same setting as the device-reset event.
                                                    AddSourcedEvent(eventCategoryType.GENERAL_EVENT, Lum.Address, Lum.Name, eventSource.SOURCE_EXTENDER, eventDescription.SENT_CHANNEL_IS_BUSY)
                                                End If
                                                foundIt = True
                                                Exit For
                                            End If
                                        Next
                                        If foundIt Then Exit For
                                    Next
                                ElseIf ThisLumPack.NodeType = PointType.WirelessIO Then
                                    Dim foundIt As Boolean = False
                                    For Each Gw As Gateway In MasterPanel1.Gateways
                                        For Each Lum As WirelessIO In Gw.WirelessIOs
                                            If Lum.Address = ThisLumPack.UniqueID Then
                                                Lum.LastPacketType = PacketType._Event
                                                Lum.TimeoutCounter = 0
                                                If Not Lum.EventsCounter = ULong.MaxValue Then Lum.EventsCounter += 1
                                                If Lum.Status Is Nothing Then Lum.Status = New WirelessIOStatus
                                                Lum.Status.RSSI = ThisLumPack.RSSI
                                                Lum.Status.NetworkLevel = ThisLumPack.NetworkLevel
                                                Lum.Status.HopCounter = ThisLumPack.HopCounter
                                                Lum.Status.MessageCounter = ThisLumPack.MessageCounter
                                                Lum.Status.LatencyCounter = ThisLumPack.LatencyCounter
                                                Lum.Status.Last_status_received_timestamp = Date.Now
                                                Lum.Status.RC1181_Version = ThisLumPack.RC1181_Version
                                                If MasterPanel1.Settings.ReportTinyMeshEventsMsgDetail08or10 Then
                                                    ' Same channel-busy event, sourced as a wireless IO.
                                                    AddSourcedEvent(eventCategoryType.GENERAL_EVENT, Lum.Address, Lum.Name, eventSource.SOURCE_WIRELESS_IO, eventDescription.SENT_CHANNEL_IS_BUSY)
                                                End If
                                                foundIt = True
                                                Exit For
                                            End If
                                        Next
                                        If foundIt Then Exit For
                                    Next
                                Else
                                    Dim foundIt As Boolean = False
                                    For Each Gw As Gateway In MasterPanel1.Gateways
                                        For Each Lum As WLessLuminaire In Gw.WLessLuminairies
                                            If Lum.Address = ThisLumPack.UniqueID Then
                                                Lum.LastPacketType = PacketType._Event
                                                Lum.TimeoutCounter = 0
                                                If Not Lum.EventsCounter = ULong.MaxValue Then Lum.EventsCounter += 1
                                                If Lum.Status Is Nothing Then Lum.Status = New LuminaireStatus
                                                Lum.Status.RSSI = ThisLumPack.RSSI
                                                Lum.Status.NetworkLevel = ThisLumPack.NetworkLevel
                                                Lum.Status.HopCounter = ThisLumPack.HopCounter
                                                Lum.Status.MessageCounter = ThisLumPack.MessageCounter
                                                Lum.Status.LatencyCounter = ThisLumPack.LatencyCounter
                                                Lum.Status.Last_status_received_timestamp = Date.Now
                                                If MasterPanel1.Settings.ReportTinyMeshEventsMsgDetail08or10 Then
                                                    ' Luminaires report channel-busy with the luminaire
                                                    ' source; as in every luminaire branch,
                                                    ' RC1181_Version is not copied.
                                                    AddSourcedEvent(eventCategoryType.GENERAL_EVENT, Lum.Address, Lum.Name, eventSource.SOURCE_LUMINAIRE, eventDescription.SENT_CHANNEL_IS_BUSY)
                                                End If
                                                foundIt = True
                                                Exit For
                                            End If
                                        Next
                                        If foundIt Then Exit For
                                    Next
                                End If
                                ' The persistence check is kept per pack even when the setting
                                ' turns off event reporting.
                                PersistentStatusManager1.Update_Persistent_Status_File_IfNeeded()
                            ElseIf ThisLumPack.MessageDetail = ChrW(2) & "R" Then
                                IncrementEventsCount()
                                If ThisLumPack.NodeType = PointType.Extender Then
                                    Dim foundIt As Boolean = False
                                    For Each Gw As Gateway In MasterPanel1.Gateways
                                        For Each Lum As Extender In Gw.Extenders
                                            If Lum.Address = ThisLumPack.UniqueID Then
                                                Lum.LastPacketType = PacketType._Event
                                                Lum.TimeoutCounter = 0
                                                If Not Lum.EventsCounter = ULong.MaxValue Then Lum.EventsCounter += 1
                                                If Lum.Status Is Nothing Then Lum.Status = New ExtenderStatus
                                                Lum.Status.RSSI = ThisLumPack.RSSI
                                                Lum.Status.NetworkLevel = ThisLumPack.NetworkLevel
                                                Lum.Status.HopCounter = ThisLumPack.HopCounter
                                                Lum.Status.MessageCounter = ThisLumPack.MessageCounter
                                                Lum.Status.LatencyCounter = ThisLumPack.LatencyCounter
                                                Lum.Status.Last_status_received_timestamp = Date.Now
                                                Lum.Status.RC1181_Version = ThisLumPack.RC1181_Version
                                                If MasterPanel1.Settings.ReportTinyMeshEventsMsgDetail08or10 Then
                                                    ' The acknowledgement event uses the extender source
                                                    ' and is gated by the same setting as the other
                                                    ' config events.
                                                    AddSourcedEvent(eventCategoryType.GENERAL_EVENT, Lum.Address, Lum.Name, eventSource.SOURCE_EXTENDER, eventDescription.SENT_ACK)
                                                End If
                                                foundIt = True
                                                Exit For
                                            End If
                                        Next
                                        If foundIt Then Exit For
                                    Next
                                ElseIf ThisLumPack.NodeType = PointType.WirelessIO Then
                                    Dim foundIt As Boolean = False
                                    For Each Gw As Gateway In MasterPanel1.Gateways
                                        For Each Lum As WirelessIO In Gw.WirelessIOs
                                            If Lum.Address = ThisLumPack.UniqueID Then
                                                Lum.LastPacketType = PacketType._Event
                                                Lum.TimeoutCounter = 0
                                                If Not Lum.EventsCounter = ULong.MaxValue Then Lum.EventsCounter += 1
                                                If Lum.Status Is Nothing Then Lum.Status = New WirelessIOStatus
                                                Lum.Status.RSSI = ThisLumPack.RSSI
                                                Lum.Status.NetworkLevel = ThisLumPack.NetworkLevel
                                                Lum.Status.HopCounter = ThisLumPack.HopCounter
                                                Lum.Status.MessageCounter = ThisLumPack.MessageCounter
                                                Lum.Status.LatencyCounter = ThisLumPack.LatencyCounter
                                                Lum.Status.Last_status_received_timestamp = Date.Now
                                                Lum.Status.RC1181_Version = ThisLumPack.RC1181_Version
                                                If MasterPanel1.Settings.ReportTinyMeshEventsMsgDetail08or10 Then
                                                    ' The acknowledgement event from a wireless IO,
                                                    ' recorded only for the first matching node.
                                                    AddSourcedEvent(eventCategoryType.GENERAL_EVENT, Lum.Address, Lum.Name, eventSource.SOURCE_WIRELESS_IO, eventDescription.SENT_ACK)
                                                End If
                                                foundIt = True
                                                Exit For
                                            End If
                                        Next
                                        If foundIt Then Exit For
                                    Next
                                Else
                                    Dim foundIt As Boolean = False
                                    For Each Gw As Gateway In MasterPanel1.Gateways
                                        For Each Lum As WLessLuminaire In Gw.WLessLuminairies
                                            If Lum.Address = ThisLumPack.UniqueID Then
                                                Lum.LastPacketType = PacketType._Event
                                                Lum.TimeoutCounter = 0
                                                If Not Lum.EventsCounter = ULong.MaxValue Then Lum.EventsCounter += 1
                                                If Lum.Status Is Nothing Then Lum.Status = New LuminaireStatus
                                                Lum.Status.RSSI = ThisLumPack.RSSI
                                                Lum.Status.NetworkLevel = ThisLumPack.NetworkLevel
                                                Lum.Status.HopCounter = ThisLumPack.HopCounter
                                                Lum.Status.MessageCounter = ThisLumPack.MessageCounter
                                                Lum.Status.LatencyCounter = ThisLumPack.LatencyCounter
                                                Lum.Status.Last_status_received_timestamp = Date.Now
                                                If MasterPanel1.Settings.ReportTinyMeshEventsMsgDetail08or10 Then
                                                    ' The acknowledgement event from a luminaire, after
                                                    ' its radio metrics and timestamp are stored.
                                                    AddSourcedEvent(eventCategoryType.GENERAL_EVENT, Lum.Address, Lum.Name, eventSource.SOURCE_LUMINAIRE, eventDescription.SENT_ACK)
                                                End If
                                                foundIt = True
                                                Exit For
                                            End If
                                        Next
                                        If foundIt Then Exit For
                                    Next
                                End If
                                ' The persistence check for the acknowledgement branch, run once
                                ' per pack after the node search.
                                PersistentStatusManager1.Update_Persistent_Status_File_IfNeeded()
                            End If
                        End If
                    Else
                        ' A pack that failed its OK check is counted as bad and switches the
                        ' colors to OrangeRed and White. It is otherwise left out of the model.
                        IncrementBadPacksCount()
                        SetBadPacksColor(Color.OrangeRed)
                        SetGoodPacksColor(Color.White)
                        ' Corrupt packs are written to the communications log with their original
                        ' text, even when CommunicationLogging is off.
                        LogWriter1.WriteToCommunicationsLog(comPortOrIP, "Corrupt RingBuffer: " & ThisLumPack.OriginalMessage)
                    End If
                End If
            Next
        Catch ex As Exception
            ' The toast appears only with debug features on, but the error log entry below is
            ' written every time.
            If Debug_Features_ON Then ShowToast(ex.Message)
            ' The message and the stack trace are joined by CS. Packs after the failing one in
            ' this batch are not processed.
            LogWriter1.WriteToErrorsLog("Processing Received Bytes", ex.Message & CS & ex.StackTrace)
        End Try
    End Sub

End Class
End Namespace
