' Models one radio gateway reached over the network or over USB, together with the wireless
' luminaires, extenders and I/O modules stored under it, and is saved to JSON through the
' attributed properties. CreateNewGateway fills in a new object and calls Initialize. Initialize
' starts a one-second timer whose tick counts seconds without communication while the gateway is
' registered. When that count passes the configured limit, the gateway raises a disconnect event,
' refreshes the main form and the persistent status file. It clears the flag and does the same
' again once the count is back at or under the limit. The remaining members scan the three node
' lists to answer questions about registration, node types and scheduled network configuration
' updates, and build the gateway's grid row. Option Compare Text makes every = between strings
' here, including those in Equals, ignore letter case.
Option Compare Text
Imports FTD2XX_NET
Imports App
Imports Support

Namespace DradeTor
'<--- Main class that represent a Gateway, it encapsulates the Nodes.
' Here we define properties and Json serialization settings for a Gateway.
<Serializable()> Public Class Gateway
    <JsonConfigAttrib()> Public Property Name() As String
    <JsonConfigAttrib()> Public Property IP() As String
    <JsonConfigAttrib()> Public Property FTDI_Serial() As String

    ''' <summary>
    ''' Chooses whether IP or FTDI_Serial identifies the gateway, both in CreateNewGateway and in
    ''' DeviceSerialNumber.
    ''' </summary>
    <JsonConfigAttrib()> Public Property ConnType() As GenDef.GatewayConnType


    ''' <summary>
    ''' The initializer applies to every object the constructor builds, so a new gateway starts at
    ''' 1; a value present in the JSON replaces it on load.
    ''' </summary>
    <JsonConfigAttrib(), JsonPersistenceAttrib()> Public Property Sid() As UInteger = 1
    <JsonConfigAttrib()> Public Property Uid() As UInteger
    <JsonConfigAttrib()> Public Property Registered() As Boolean
    ''' <summary>
    ''' A gateway marked deleted is dropped when the project file is loaded.
    ''' </summary>
    <JsonConfigAttrib()> Public Property Deleted() As Boolean
    ''' <summary>
    ''' The IP of a gateway that needs none (USB).
    ''' </summary>
    Public Const Not_Needed As String = ""
    ''' <summary>
    ''' The identity the receive paths look a gateway up by: the IP for a network gateway, the
    ''' FTDI serial number otherwise, right-aligned in 15 characters.
    ''' </summary>
    Public ReadOnly Property DeviceSerialNumber() As String
        Get
            If ConnType = GenDef.GatewayConnType.IP Then Return If(IP, "").PadLeft(15, " "c)
            Return If(FTDI_Serial, "").PadLeft(15, " "c)
        End Get
    End Property

    ''' <summary>
    ''' Starts at 13 for a new object, unless the loaded JSON holds another value.
    ''' </summary>
    <JsonConfigAttrib(), JsonPersistenceAttrib()> Public Property RFChannel() As UInteger = 13
    <JsonConfigAttrib()> Public Property Model() As GatewayModel


    ''' <summary>
    ''' The three node lists are created empty so the loops below can run on a fresh gateway without
    ''' null checks; every scan goes through them in this order: luminaires, extenders, then I/O
    ''' modules.
    ''' </summary>
    <JsonPersistenceAttrib(), JsonConfigAttrib()> Public Property WLessLuminairies() As List(Of WLessLuminaire) = New List(Of WLessLuminaire)
    <JsonConfigAttrib(), JsonPersistenceAttrib()> Public Property Extenders() As List(Of Extender) = New List(Of Extender)
    <JsonConfigAttrib(), JsonPersistenceAttrib()> Public Property WirelessIOs() As List(Of WirelessIO) = New List(Of WirelessIO)
    ''' <summary>
    ''' Set only in the constructor, so it is unique to each object even when two gateways hold
    ''' identical settings; Equals does not look at it.
    ''' </summary>
    Public ReadOnly Property DevGuid() As Guid
    ''' <summary>
    ''' Advanced once per timer tick by Check_and_handle_Wless_Timeout; nothing in this class sets
    ''' it back to zero.
    ''' </summary>
    <JsonPersistenceAttrib()> Public Property TimeoutCounter() As ULong 'This field will keep track of any seconds that the Gateway has lost communication.
    <JsonPersistenceAttrib()> Public Property Communication_TimedOut() As Boolean
    <JsonPersistenceAttrib()> Public Property NetConfigUpdate_state As GenDef.NetconfigUpdateState
    Public Property Connected() As Boolean = False
    Public Property FTDI_conn_wrapper_used() As FTDI
    Public Property FTDI_port_used() As String

    ''' <summary>
    ''' Needs Initialize before it ticks; a gateway read back from JSON has the timer object but no
    ''' handler and is not started.
    ''' </summary>
    <NonSerialized()> Public tmrIncrementTimeoutCounter As New Timer 'We won't save this to the Gateway_config file.

#Region "Gateway.RealTimeProperties"
    Private _status As GatewayRTStatus ' We won't save this to the Gateway_config file.

    ''' <summary>
    ''' Plain wrapper over _status; the Get_RT_status_* functions read the field directly and fall
    ''' back to 0 or NotApplicable when it is Nothing.
    ''' </summary>
    <JsonPersistenceAttrib()> Public Property Status As GatewayRTStatus
        Get
            Return _status
        End Get
        Set(ByVal value As GatewayRTStatus)
            _status = value
        End Set
    End Property

    Public ReadOnly Property GatewayReachedMaximumDevices As Boolean
        Get
            ' Counts every node in the three lists, registered or not, unlike WlessNodesCount. For
            ' example, 10 luminaires, 3 extenders and 2 I/O modules against a maximum of 15
            ' returns True.
            If (WLessLuminairies.Count + Extenders.Count + WirelessIOs.Count >= EventTextMapper.MasterPanel1.Settings.MaxDevicesPerGateway) Then
                Return True
            End If
            Return False
        End Get
    End Property

#End Region

#Region "Gateway.Constructors"
    ''' <summary>
    ''' Builds a ready-to-use gateway: the one identifier string goes to FTDI_Serial for Usb and to
    ''' IP for every other connection type, and Initialize is called so the timeout timer is already
    ''' running.
    ''' </summary>
    Public Shared Function CreateNewGateway(ByVal _name As String, ByVal _IP_or_FtdiSerial As String, ByVal _connType As GenDef.GatewayConnType, ByVal _model As GatewayModel, ByVal isRegistered As Boolean) As Gateway
        Dim gw As New Gateway()
        gw.Name = _name
        gw.ConnType = _connType
        gw.Model = _model
        If _connType = GenDef.GatewayConnType.Usb Then
            gw.FTDI_Serial = _IP_or_FtdiSerial
        Else
            gw.IP = _IP_or_FtdiSerial
        End If
        gw.Registered = isRegistered
        gw.Initialize()
        Return gw
    End Function
    ''' <summary>
    ''' Each call adds another Tick handler, so it should run once per object; a second call would
    ''' advance TimeoutCounter twice a second.
    ''' </summary>
    Public Sub Initialize() 'We should call this ourselves, because this is not called when de-serializing gateway objects using Newtonsoft
        AddHandler tmrIncrementTimeoutCounter.Tick, AddressOf Gateway_tmrUpdateTimeoutCounter_Tick
        ' The interval is one second, so TimeoutCounter is a count of seconds.
        tmrIncrementTimeoutCounter.Interval = 1000
        tmrIncrementTimeoutCounter.Start()
    End Sub


    Private Sub Gateway_tmrUpdateTimeoutCounter_Tick(ByVal sender As Object, ByVal e As EventArgs)
        Handle_Wless_Nodes_Timeout_and_Record_Uptime_events()
    End Sub

    Public Sub New()
        _DevGuid = Guid.NewGuid() 'This will remain constant for a gateway object (probably for its lifetime).
    End Sub
#End Region

#Region "Gateway.HelperWlessFunctions"
    ''' <summary>
    ''' An unregistered gateway never advances TimeoutCounter and never raises or clears the
    ''' disconnect fault.
    ''' </summary>
    Private Sub Handle_Wless_Nodes_Timeout_and_Record_Uptime_events()
        If (Registered) Then
            Check_and_handle_Wless_Timeout()
        End If
    End Sub

    Private Sub Check_and_handle_Wless_Timeout()
        ' Saturates at the largest ULong instead of overflowing, since Visual Basic would throw on
        ' the addition.
        If (TimeoutCounter <> UInt64.MaxValue) Then
            TimeoutCounter += 1 'We won't increment infinitely!
        End If
        ' Strictly greater: with a limit of 30 and no reset, the 31st tick marks the timeout. The
        ' Communication_TimedOut flag makes the event, form update and status-file write happen
        ' once per transition instead of every second.
        If (TimeoutCounter > EventTextMapper.MasterPanel1.Settings.TIMEOUT_COUNTER_LIMIT) Then
            If (Not Communication_TimedOut) Then 'It was not marked yet.
                Communication_TimedOut = True
                ' Logged as a fault event from the gateway source; the node column gets
                ' NotApplicable because no single node is involved.
                EventTextMapper.AddEventRow(GenDef.eventCategoryType.FAULT_EVENT, Uid, Name, AppStrings.NotApplicable(),
                                            GenDef.eventSource.SOURCE_GATEWAY,
                                            GenDef.eventDescription.DISCONNECTED_FAULT)
                My.Forms.FrmMain.UpdateGatewayConnectionStatus(Me)
                EventTextMapper.PersistentStatusManager1.Update_Persistent_Status_File_IfNeeded()
            End If
        Else
            ' Reached only when the counter is back at or below the limit while the flag is still
            ' set. The clearing event uses NORMAL_EVENT with the same description, so the log
            ' shows the fault ending.
            If (Communication_TimedOut) Then
                Communication_TimedOut = False
                EventTextMapper.AddEventRow(GenDef.eventCategoryType.NORMAL_EVENT, Uid, Name, AppStrings.NotApplicable(),
                                            GenDef.eventSource.SOURCE_GATEWAY,
                                            GenDef.eventDescription.DISCONNECTED_FAULT)
                My.Forms.FrmMain.UpdateGatewayConnectionStatus(Me)
                EventTextMapper.PersistentStatusManager1.Update_Persistent_Status_File_IfNeeded()
            End If
        End If
    End Sub

    Public Overrides Function Equals(ByVal obj As Object) As Boolean
        ' Comparing runtime types means an object of a derived type never equals a plain Gateway.
        If obj Is Nothing OrElse Not Me.GetType() Is obj.GetType() Then
            Return False
        End If

        Dim g As Gateway = DirectCast(obj, Gateway)
        ' Identity is Name, IP, FTDI_Serial, Sid and Uid; the string parts compare without regard
        ' to case under Option Compare Text. The non-short-circuit And evaluates all five
        ' comparisons.
        Return Name = g.Name And IP = g.IP And FTDI_Serial = g.FTDI_Serial And Sid = g.Sid And Uid = g.Uid
    End Function

    ''' <summary>
    ''' Clears the scheduled flag only on registered nodes; unregistered nodes keep whatever value
    ''' they had.
    ''' </summary>
    Public Sub Reset_Wless_Nodes_NetConfigUpdate_schedule_status()
        For Each wless As WLessLuminaire In WLessLuminairies
            If (wless.Registered) Then
                wless.NetConfigUpdateScheduled = False

            End If
        Next

        For Each wless As Extender In Extenders
            If (wless.Registered) Then
                wless.NetConfigUpdateScheduled = False

            End If
        Next

        For Each wless As WirelessIO In WirelessIOs
            If (wless.Registered) Then
                wless.NetConfigUpdateScheduled = False

            End If
        Next
    End Sub

    ''' <summary>
    ''' Returns True only when every registered node has an update scheduled. The target filter
    ''' applies only when both Target_SID and Target_CH are nonzero. In that case a scheduled node
    ''' whose current SID or RF channel differs from the target also yields False. With no
    ''' registered nodes it returns True.
    ''' Get_Wless_node_uid_that_have_not_scheduled_net_config_update lists exactly the nodes that
    ''' make this False.
    ''' </summary>
    Public Function Check_all_Wless_Nodes_for_NetConfigUpdate_schedule_status(Optional ByVal Target_SID As UInteger = 0,
                                                                              Optional ByVal Target_CH As UInteger = 0) As Boolean
        For Each wless As WLessLuminaire In WLessLuminairies
            If (wless.Registered) Then
                ' Get_RT_status_Current_SID and Get_RT_status_Current_RFChannel here are the
                ' node's own readings, not the gateway's.
                If (Not wless.NetConfigUpdateScheduled) OrElse (CBool(Target_SID <> 0) AndAlso CBool(Target_CH <> 0) _
                        AndAlso (Target_SID <> wless.Get_RT_status_Current_SID OrElse Target_CH <> wless.Get_RT_status_Current_RFChannel)) Then
                    Return False

                End If
            End If
        Next

        For Each wless As Extender In Extenders
            If (wless.Registered) Then
                If (Not wless.NetConfigUpdateScheduled) OrElse (CBool(Target_SID <> 0) AndAlso CBool(Target_CH <> 0) _
                        AndAlso (Target_SID <> wless.Get_RT_status_Current_SID OrElse Target_CH <> wless.Get_RT_status_Current_RFChannel)) Then
                    Return False

                End If
            End If
        Next

        For Each wless As WirelessIO In WirelessIOs
            If (wless.Registered) Then
                If (Not wless.NetConfigUpdateScheduled) OrElse (CBool(Target_SID <> 0) AndAlso CBool(Target_CH <> 0) _
                        AndAlso (Target_SID <> wless.Get_RT_status_Current_SID OrElse Target_CH <> wless.Get_RT_status_Current_RFChannel)) Then
                    Return False

                End If
            End If
        Next

        Return True
    End Function

    ''' <summary>
    ''' Counts registered, scheduled nodes. With both targets 0, every such node counts. Otherwise
    ''' the node's current SID must equal Target_SID and its channel must equal Target_CH. So a call
    ''' with only one target set still compares the other against 0.
    ''' </summary>
    Public ReadOnly Property NetConfigUpdateScheduled_WlessNodesCount(Optional ByVal Target_SID As UInteger = 0,
                                                                              Optional ByVal Target_CH As UInteger = 0) As Integer
        Get
            Dim wless_count_schedule_config_update As Integer = 0

            For Each wless As WLessLuminaire In WLessLuminairies
                If (wless.Registered) Then
                    If (wless.NetConfigUpdateScheduled) Then
                        ' For example, with Target_SID 5 and Target_CH 13, a scheduled node
                        ' reporting SID 5 on channel 11 is not counted.
                        If (Target_SID = 0 AndAlso Target_CH = 0) OrElse (Target_SID = wless.Get_RT_status_Current_SID AndAlso Target_CH = wless.Get_RT_status_Current_RFChannel) Then
                            wless_count_schedule_config_update = wless_count_schedule_config_update + 1
                        End If
                    End If

                End If

            Next

            For Each wless As Extender In Extenders
                If (wless.Registered) Then
                    If (wless.NetConfigUpdateScheduled) Then
                        If (Target_SID = 0 AndAlso Target_CH = 0) OrElse (Target_SID = wless.Get_RT_status_Current_SID AndAlso Target_CH = wless.Get_RT_status_Current_RFChannel) Then
                            wless_count_schedule_config_update = wless_count_schedule_config_update + 1
                        End If
                    End If

                End If

            Next

            For Each wless As WirelessIO In WirelessIOs
                If (wless.Registered) Then
                    If (wless.NetConfigUpdateScheduled) Then
                        If (Target_SID = 0 AndAlso Target_CH = 0) OrElse (Target_SID = wless.Get_RT_status_Current_SID AndAlso Target_CH = wless.Get_RT_status_Current_RFChannel) Then
                            wless_count_schedule_config_update = wless_count_schedule_config_update + 1
                        End If
                    End If

                End If

            Next

            Return wless_count_schedule_config_update

        End Get

    End Property

    ''' <summary>
    ''' Counts only registered nodes across the three lists, so it can be lower than the list sizes
    ''' shown in the grid row.
    ''' </summary>
    Public ReadOnly Property WlessNodesCount() As Integer
        Get
            Dim wless_count As Integer = 0

            For Each wless As WLessLuminaire In WLessLuminairies
                If (wless.Registered) Then
                    wless_count = wless_count + 1
                End If
            Next

            For Each wless As Extender In Extenders
                If (wless.Registered) Then
                    wless_count = wless_count + 1
                End If
            Next

            For Each wless As WirelessIO In WirelessIOs
                If (wless.Registered) Then
                    wless_count = wless_count + 1
                End If
            Next


            Return wless_count

        End Get
    End Property

    ''' <summary>
    ''' Returns the addresses of the registered nodes that fail the test in
    ''' Check_all_Wless_Nodes_for_NetConfigUpdate_schedule_status, in list order. An empty list
    ''' means that check would return True for the same targets.
    ''' </summary>
    Public Function Get_Wless_node_uid_that_have_not_scheduled_net_config_update(Optional ByVal Target_SID As UInteger = 0,
                                                                               Optional ByVal Target_CH As UInteger = 0) As List(Of UInteger)
        Dim wless_uid_not_scheduled_configupdate As New List(Of UInteger)

        For Each wless As WLessLuminaire In WLessLuminairies
            If (wless.Registered) Then
                If (Not wless.NetConfigUpdateScheduled) OrElse (CBool(Target_SID <> 0) AndAlso CBool(Target_CH <> 0) _
                        AndAlso (Target_SID <> wless.Get_RT_status_Current_SID OrElse Target_CH <> wless.Get_RT_status_Current_RFChannel)) Then
                    wless_uid_not_scheduled_configupdate.Add(wless.Address)
                End If

            End If
        Next

        For Each wless As Extender In Extenders
            If (wless.Registered) Then
                If (Not wless.NetConfigUpdateScheduled) OrElse (CBool(Target_SID <> 0) AndAlso CBool(Target_CH <> 0) _
                       AndAlso (Target_SID <> wless.Get_RT_status_Current_SID OrElse Target_CH <> wless.Get_RT_status_Current_RFChannel)) Then
                    wless_uid_not_scheduled_configupdate.Add(wless.Address)
                End If

            End If
        Next

        For Each wless As WirelessIO In WirelessIOs
            If (wless.Registered) Then
                If (Not wless.NetConfigUpdateScheduled) OrElse (CBool(Target_SID <> 0) AndAlso CBool(Target_CH <> 0) _
                       AndAlso (Target_SID <> wless.Get_RT_status_Current_SID OrElse Target_CH <> wless.Get_RT_status_Current_RFChannel)) Then
                    wless_uid_not_scheduled_configupdate.Add(wless.Address)
                End If

            End If
        Next


        Return wless_uid_not_scheduled_configupdate
    End Function

    ''' <summary>
    ''' Same selection as the address version, but each hit becomes a new WLessNode carrying type,
    ''' registration, address and name. NodeType is Nothing when the node has no status yet, because
    ''' of the ?. operator.
    ''' </summary>
    Public Function Get_Wless_nodes_that_have_not_scheduled_net_config_update(Optional ByVal Target_SID As UInteger = 0,
                                                                              Optional ByVal Target_CH As UInteger = 0) As List(Of WLessNode)
        Dim wless_not_scheduled_configupdate As New List(Of WLessNode)

        For Each wless As WLessLuminaire In WLessLuminairies
            If (wless.Registered) Then
                If (Not wless.NetConfigUpdateScheduled) OrElse (CBool(Target_SID <> 0) AndAlso CBool(Target_CH <> 0) _
                        AndAlso (Target_SID <> wless.Get_RT_status_Current_SID OrElse Target_CH <> wless.Get_RT_status_Current_RFChannel)) Then
                    Dim wlessnode As New WLessNode With {
                        .NodeType = wless.Status?.Module_Type,
                        .Registered = wless.Registered,
                        .UID = wless.Address,
                        .Name = wless.Name
                    }
                    wless_not_scheduled_configupdate.Add(wlessnode)
                End If
            End If
        Next

        For Each wless As Extender In Extenders
            If (wless.Registered) Then
                If (Not wless.NetConfigUpdateScheduled) OrElse (CBool(Target_SID <> 0) AndAlso CBool(Target_CH <> 0) _
                       AndAlso (Target_SID <> wless.Get_RT_status_Current_SID OrElse Target_CH <> wless.Get_RT_status_Current_RFChannel)) Then
                    Dim wlessnode As New WLessNode With {
                     .NodeType = wless.Status?.Module_Type,
                     .Registered = wless.Registered,
                     .UID = wless.Address,
                     .Name = wless.Name
                 }
                    wless_not_scheduled_configupdate.Add(wlessnode)
                End If
            End If
        Next

        For Each wless As WirelessIO In WirelessIOs
            If (wless.Registered) Then
                If (Not wless.NetConfigUpdateScheduled) OrElse (CBool(Target_SID <> 0) AndAlso CBool(Target_CH <> 0) _
                       AndAlso (Target_SID <> wless.Get_RT_status_Current_SID OrElse Target_CH <> wless.Get_RT_status_Current_RFChannel)) Then
                    Dim wlessnode As New WLessNode With {
                    .NodeType = wless.Status?.Module_Type,
                    .Registered = wless.Registered,
                    .UID = wless.Address,
                    .Name = wless.Name
                }
                    wless_not_scheduled_configupdate.Add(wlessnode)
                End If
            End If
        Next


        Return wless_not_scheduled_configupdate
    End Function

    ''' <summary>
    ''' Returns registered nodes by default or unregistered ones when returnRegistered is False.
    ''' Name is not filled in here, unlike Get_All_Wless_nodes_info.
    ''' </summary>
    Public Function Get_Wless_nodes_info(Optional ByVal returnRegistered As Boolean = True) As List(Of WLessNode)
        Dim wlessNodes As New List(Of WLessNode)
        For Each wless As WLessLuminaire In WLessLuminairies
            If wless.Registered = returnRegistered Then
                Dim wn As New WLessNode With {
                    .NodeType = wless.Status?.Module_Type,
                    .UID = wless.Address,
                    .Registered = wless.Registered
                }
                wlessNodes.Add(wn)
            End If
        Next
        For Each wless As Extender In Extenders
            If wless.Registered = returnRegistered Then
                Dim wn As New WLessNode With {
                    .NodeType = wless.Status?.Module_Type,
                    .UID = wless.Address,
                    .Registered = wless.Registered
                }
                wlessNodes.Add(wn)
            End If
        Next
        For Each wless As WirelessIO In WirelessIOs
            If wless.Registered = returnRegistered Then
                Dim wn As New WLessNode With {
                    .NodeType = wless.Status?.Module_Type,
                    .UID = wless.Address,
                    .Registered = wless.Registered
                }
                wlessNodes.Add(wn)
            End If
        Next

        Return wlessNodes
    End Function

    ''' <summary>
    ''' Includes every node regardless of registration, in list order, with names filled in.
    ''' </summary>
    Public Function Get_All_Wless_nodes_info() As List(Of WLessNode)
        Dim wlessNodes As New List(Of WLessNode)
        For Each wless As WLessLuminaire In WLessLuminairies
            Dim wn As New WLessNode With {
                .NodeType = wless.Status?.Module_Type,
                .UID = wless.Address,
                .Registered = wless.Registered,
                .Name = wless.Name
            }
            wlessNodes.Add(wn)
        Next
        For Each wless As Extender In Extenders
            Dim wn As New WLessNode With {
                .NodeType = wless.Status?.Module_Type,
                .UID = wless.Address,
                .Registered = wless.Registered,
                .Name = wless.Name
            }
            wlessNodes.Add(wn)
        Next
        For Each wless As WirelessIO In WirelessIOs
            Dim wn As New WLessNode With {
                        .NodeType = wless.Status?.Module_Type,
                        .UID = wless.Address,
                        .Registered = wless.Registered,
                        .Name = wless.Name
                    }
            wlessNodes.Add(wn)
        Next

        Return wlessNodes
    End Function

    ''' <summary>
    ''' Only registered nodes are searched, and the first address match wins in list order. The
    ''' node's Status is read without a Nothing check. When no registered node has the address, the
    ''' NodeTypeNotFound text is returned instead of Nothing.
    ''' </summary>
    Public Function Get_Wless_node_type(ByVal UID As UInteger) As String
        For Each wless As WLessLuminaire In WLessLuminairies
            If wless.Registered Then
                If UID = wless.Address Then
                    Return wless.Status.Module_Type
                End If
            End If
        Next

        For Each wless As Extender In Extenders
            If wless.Registered Then
                If UID = wless.Address Then
                    Return wless.Status.Module_Type
                End If
            End If
        Next

        For Each wless As WirelessIO In WirelessIOs
            If wless.Registered Then
                If UID = wless.Address Then
                    Return wless.Status.Module_Type
                End If
            End If
        Next

        Return AppStrings.NodeTypeNotFound()
    End Function
    ''' <summary>
    ''' Returns 0 until a real-time status has been received; callers that compare against targets
    ''' treat 0 as no value.
    ''' </summary>
    Public Function Get_RT_status_Current_RFChannel() As UInteger
        If _status IsNot Nothing Then
            Return _status.RF_Channel
        End If
        Return 0
    End Function
    Public Function Get_RT_status_Current_SID() As UInteger
        If _status IsNot Nothing Then
            Return _status.SID_Indication
        End If
        Return 0
    End Function

    ''' <summary>
    ''' Returns the NotApplicable text instead of Nothing when no status is known, so grid cells
    ''' always get a string.
    ''' </summary>
    Public Function Get_RT_status_Current_Version() As String
        If _status IsNot Nothing Then
            Return _status.Gateway_Version
        End If
        Return AppStrings.NotApplicable()
    End Function
    Public Function Get_RT_status_Current_ModuleVersion() As String
        If _status IsNot Nothing Then
            Return _status.Module_Version
        End If
        Return AppStrings.NotApplicable()
    End Function
    ''' <summary>
    ''' The first node whose address matches decides the answer; later lists are not searched after
    ''' a match. Without check_registered_status any match returns True. With it, the result is
    ''' whether that node's Registered equals of_registered_status. For example, an unregistered
    ''' luminaire with address 7 makes a check for registered 7 return False even if an extender
    ''' also has address 7.
    ''' </summary>
    Public Function Check_if_Wless_node_exists(ByVal UID As UInteger,
    Optional ByVal check_registered_status As Boolean = False,
    Optional ByVal of_registered_status As Boolean = True) As Boolean

        For Each wless As WLessLuminaire In WLessLuminairies
            If UID = wless.Address Then
                If Not check_registered_status Then
                    Return True

                ElseIf wless.Registered = of_registered_status Then
                    Return True
                Else
                    Return False
                End If
            End If
        Next

        For Each wless As Extender In Extenders
            If UID = wless.Address Then
                If Not check_registered_status Then
                    Return True
                ElseIf wless.Registered = of_registered_status Then
                    Return True
                Else
                    Return False
                End If
            End If
        Next

        For Each wless As WirelessIO In WirelessIOs
            If UID = wless.Address Then
                If Not check_registered_status Then
                    Return True
                ElseIf wless.Registered = of_registered_status Then
                    Return True
                Else
                    Return False
                End If
            End If
        Next

        Return False
    End Function
    ''' <summary>
    ''' Builds one row for the main form's gateway grid, laid out by that grid's columns. The row's
    ''' Tag holds this gateway so the row can be mapped back to it.
    ''' </summary>
    Public Function CreateDgvRow() As DataGridViewRow
        Dim controlL As FrmMain = My.Forms.FrmMain
        Dim dgvRow As New DataGridViewRow
        dgvRow.CreateCells(controlL.DGVgateways)
        dgvRow.Cells(controlL.Col_GatewayName.Index).Value = Name
        If ConnType = GenDef.GatewayConnType.Usb Then
            dgvRow.Cells(controlL.Col_GatewayIPSerial.Index).Value = FTDI_Serial
        Else
            dgvRow.Cells(controlL.Col_GatewayIPSerial.Index).Value = IP
        End If
        ' A Uid of 0 is shown as NotApplicable instead of a hex zero.
        If Uid > 0 Then
            dgvRow.Cells(controlL.Col_GatewayUid.Index).Value = Uid.ToString(AppStrings.NumberFormatHex())
        Else
            dgvRow.Cells(controlL.Col_GatewayUid.Index).Value = AppStrings.NotApplicable()
        End If
        If Model IsNot Nothing Then
            dgvRow.Cells(controlL.Col_GatewayModel.Index).Value = Model.Code
        End If
        ' Every new row starts as Connection_Ok; the cell Tag keeps the enum value alongside the
        ' language-specific text.
        dgvRow.Cells(controlL.Col_GatewayConnStatus.Index).Value = EventTextMapper.GetGatewayStatusTextByLanguage(GenDef.GatewayStatus.Connection_Ok,
                                                                           SettingsModule.Settings.Language)
        dgvRow.Cells(controlL.Col_GatewayConnStatus.Index).Tag = GenDef.GatewayStatus.Connection_Ok

        ' Shows the gateway's own SID in hex and its RF channel, which read 0 until a status
        ' arrives.
        dgvRow.Cells(controlL.Col_GatewaySID.Index).Value = Get_RT_status_Current_SID().ToString(AppStrings.NumberFormatHex())
        dgvRow.Cells(controlL.Col_GatewayRFChannel.Index).Value = Get_RT_status_Current_RFChannel()
        dgvRow.Cells(controlL.Col_GatewayVersion.Index).Value = Get_RT_status_Current_Version()
        dgvRow.Cells(controlL.Col_GatewayRCmodVersion.Index).Value = Get_RT_status_Current_ModuleVersion()
        ' These counts are the raw list sizes, so unregistered nodes are included.
        dgvRow.Cells(controlL.Col_GatewayLumsCount.Index).Value = WLessLuminairies.Count
        dgvRow.Cells(controlL.Col_GatewayExtendersCount.Index).Value = Extenders.Count
        dgvRow.Cells(controlL.Col_GatewayWirelessIOCount.Index).Value = WirelessIOs.Count

        dgvRow.Tag = Me
        dgvRow.Height = controlL.DGVgateways.RowTemplate.Height
        Return dgvRow
    End Function

    ''' <summary>
    ''' Address counterpart of NetConfigUpdateScheduled_WlessNodesCount with the same target rule,
    ''' so its Count always equals that property for the same arguments.
    ''' </summary>
    Public Function Get_Wless_node_uid_that_have_scheduled_net_config_update(Optional ByVal Target_SID As UInteger = 0,
                                                                             Optional ByVal Target_CH As UInteger = 0) As List(Of UInteger)
        Dim wless_uid_scheduled_configupdate As New List(Of UInteger)

        For Each wless As WLessLuminaire In WLessLuminairies
            If (wless.Registered) Then
                If (wless.NetConfigUpdateScheduled) Then
                    If (Target_SID = 0 AndAlso Target_CH = 0) OrElse (Target_SID = wless.Get_RT_status_Current_SID AndAlso Target_CH = wless.Get_RT_status_Current_RFChannel) Then
                        wless_uid_scheduled_configupdate.Add(wless.Address)
                    End If
                End If

            End If
        Next

        For Each wless As Extender In Extenders
            If (wless.Registered) Then
                If (wless.NetConfigUpdateScheduled) Then
                    If (Target_SID = 0 AndAlso Target_CH = 0) OrElse (Target_SID = wless.Get_RT_status_Current_SID AndAlso Target_CH = wless.Get_RT_status_Current_RFChannel) Then
                        wless_uid_scheduled_configupdate.Add(wless.Address)
                    End If
                End If

            End If
        Next

        For Each wless As WirelessIO In WirelessIOs
            If (wless.Registered) Then
                If (wless.NetConfigUpdateScheduled) Then
                    If (Target_SID = 0 AndAlso Target_CH = 0) OrElse (Target_SID = wless.Get_RT_status_Current_SID AndAlso Target_CH = wless.Get_RT_status_Current_RFChannel) Then
                        wless_uid_scheduled_configupdate.Add(wless.Address)
                    End If
                End If

            End If
        Next

        Return wless_uid_scheduled_configupdate
    End Function
    ''' <summary>
    ''' Newtonsoft calls a ShouldSerialize method named after a property to decide whether to write
    ''' it; returning True means the luminaire list is always written, even when empty.
    ''' </summary>
    Public Function ShouldSerializeWLessLuminairies() As Boolean
        Return True
    End Function
#End Region
End Class
End Namespace
