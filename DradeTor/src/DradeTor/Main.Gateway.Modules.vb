' Tracks one wireless I/O module's configuration, persisted state and live status, and detects
' when communication with it is lost. CreateNewWirelessIO builds an instance and calls Initialize,
' which starts a one-second timer and assigns a new status object. On each tick, if the module is
' registered, the timeout counter goes up and is compared with the master panel's limit. Only when
' the timed-out flag changes does it log an event, refresh the main form and update the persistent
' status file. CreateDgvRow turns the same state into a grid row, reading Status through accessors
' that tolerate Nothing, and a second class describes a module model and supplies its image.
Option Compare Text

Imports System.ComponentModel
Imports App

Namespace DradeTor
<Serializable>
Public Class WirelessIO

    <JsonConfigAttrib>
    Public Property Address As UInt32

    <JsonConfigAttrib>
    Public Property Name As String

    <JsonConfigAttrib>
    Public Property Model As WirelessIOModel

    <JsonConfigAttrib>
    Public Property Registered As Boolean

    ''' <summary>
    ''' Counts timer ticks while registered, so at the 1000 ms interval it roughly measures seconds
    ''' without traffic; this class only increments it, so the recovery branch below is reached only
    ''' after it is set back at or below the limit.
    ''' </summary>
    <JsonPersistenceAttrib>
    Public Property TimeoutCounter As UInt64

    ''' <summary>
    ''' Latched flag that is set when the counter first exceeds the limit and cleared when it first
    ''' drops back, so each transition logs exactly one event.
    ''' </summary>
    <JsonPersistenceAttrib>
    Public Property Communication_TimedOut As Boolean

    Public Property StatusCounter As UInt64

    Public Property EventsCounter As UInt64


    Public Property LastPacketType As GenDef.PacketType

    ''' <summary>
    ''' Excluded from binary serialization; it starts only in Initialize, not in the constructor.
    ''' </summary>
    <NonSerialized()>
    Public tmrIncrementTimeoutCounter As New Timer

    Private _status As WirelessIOStatus

    <JsonPersistenceAttrib>
    Public Property Status As WirelessIOStatus
        Get
            Return _status
        End Get
        Set(value As WirelessIOStatus)
            _status = value
        End Set
    End Property

    Public Sub New(_gateway As Gateway)
    End Sub

    ''' <summary>
    ''' Use this factory rather than New alone, because the constructor sets nothing up, so without
    ''' Initialize the timer never runs and Status stays Nothing.
    ''' </summary>
    Public Shared Function CreateNewWirelessIO(_gateway As Gateway) As WirelessIO
        Dim zone As New WirelessIO(_gateway)
        zone.Initialize()
        Return zone
    End Function

    ''' <summary>
    ''' Predicate for List.RemoveAll/Find: True for a module with the same address.
    ''' </summary>
    Public Function SameAddress(other As WirelessIO) As Boolean
        Return other IsNot Nothing AndAlso other.Address = Address
    End Function

    Public Property High_Events_to_Status_Percentage_Debounce As Integer

    <JsonPersistenceAttrib>
    Public Property NetConfigUpdateScheduled As Boolean

    Private _hasHighEventsToStatusPercentage As Boolean

    Public Property HasHighEventsToStatusPercentage As Boolean
        Get
            Return _hasHighEventsToStatusPercentage
        End Get
        Set(value As Boolean)
            _hasHighEventsToStatusPercentage = value
        End Set
    End Property

    ''' <summary>
    ''' With the check disabled the result is False whatever the stored flag holds; otherwise the
    ''' flag is returned as is.
    ''' </summary>
    Public Function HasHighEventsPercentageFault(checkIsEnabled As Boolean) As Boolean
        If checkIsEnabled = False Then
            Return False
        Else
            Return HasHighEventsToStatusPercentage
        End If
    End Function

    Public Sub Initialize()

        ' The handler is added on every call, so calling Initialize twice would run the tick logic
        ' twice per second.
        AddHandler tmrIncrementTimeoutCounter.Tick, AddressOf tmrIncrementTimeoutCounter_Tick
        tmrIncrementTimeoutCounter.Interval = 1000
        tmrIncrementTimeoutCounter.Start()
        ' Replaces any status object held before.
        Status = New WirelessIOStatus()

    End Sub

    Private Sub tmrIncrementTimeoutCounter_Tick(sender As Object, e As EventArgs)

        Handle_CommunicationLost_Fault()

    End Sub

    Private Sub Handle_CommunicationLost_Fault()

        ' Unregistered modules are not timed, and their counter and flag stay as they are.
        If Registered = True Then

            Update_TimeoutCounter_And_Status()

        End If

    End Sub

    Private Sub Update_TimeoutCounter_And_Status()

        ' Saturates at UInt64.MaxValue instead of overflowing, since VB's default checked
        ' arithmetic would throw on the increment.
        If TimeoutCounter <> UInt64.MaxValue Then
            TimeoutCounter = TimeoutCounter + 1
        End If

        ' Strictly greater: with a limit of 5, counter 5 is still fine and counter 6 raises the
        ' fault.
        If TimeoutCounter > EventTextMapper.MasterPanel1.Settings.TIMEOUT_COUNTER_LIMIT Then

            If Communication_TimedOut = False Then

                Communication_TimedOut = True

                ' The fault event here and the normal event below share source, text and
                ' description and differ only in category, so a disconnection and its recovery
                ' appear as a pair.
                EventTextMapper.AddEventRow(GenDef.eventCategoryType.FAULT_EVENT, Address, Name, MovedToResString(117), GenDef.eventSource.SOURCE_WIRELESS_IO, GenDef.eventDescription.DISCONNECTED_FAULT)

                FrmMain.UpdateWirelessIO(Me)

                ' Runs only on a flag change, so steady ticks cause no status-file writes from
                ' here.
                EventTextMapper.PersistentStatusManager1.Update_Persistent_Status_File_IfNeeded()

            End If

        Else

            If Communication_TimedOut = True Then

                Communication_TimedOut = False

                EventTextMapper.AddEventRow(GenDef.eventCategoryType.NORMAL_EVENT, Address, Name, MovedToResString(117), GenDef.eventSource.SOURCE_WIRELESS_IO, GenDef.eventDescription.DISCONNECTED_FAULT)

                FrmMain.UpdateWirelessIO(Me)

                EventTextMapper.PersistentStatusManager1.Update_Persistent_Status_File_IfNeeded()

            End If

        End If

    End Sub

    Public Function CreateDgvRow() As DataGridViewRow

        Dim frm = FrmMain
        ' Searches every gateway for one whose module list holds this address; if none lists it,
        ' the row gets a localized fallback text instead of a gateway name.
        Dim myGateway = EventTextMapper.MasterPanel1.Gateways.Find(Function(predicate As Gateway) predicate.WirelessIOs.FindIndex(Function(predic As WirelessIO) predic.Address = Address) > -1)
        Dim newRow As New DataGridViewRow
        newRow.CreateCells(frm.dgvOtherDevices)

        newRow.Cells(frm.Col_OtherDevs_Name.Index).Value = Name
        ' Eight uppercase hex digits, so address 255 shows as 000000FF.
        newRow.Cells(frm.Col_OtherDevs_UID.Index).Value = Address.ToString("X8")
        newRow.Cells(frm.Col_OtherDevs_Type.Index).Value = "RC1181"
        If myGateway IsNot Nothing Then
            newRow.Cells(frm.Col_OtherDevs_Gateway.Index).Value = myGateway.Name
        Else
            newRow.Cells(frm.Col_OtherDevs_Gateway.Index).Value = Lecture(1105)
        End If

        If Me.Communication_TimedOut = True Then

            ' The cell Tag keeps the enum value next to the localized text, so the state can be
            ' tested without parsing language-dependent strings.
            newRow.Cells(frm.Col_OtherDevs_Status.Index).Value = EventTextMapper.GetGatewayStatusTextByLanguage(GenDef.GatewayStatus.Connection_Lost, SettingsModule.Settings.Language)
            newRow.Cells(frm.Col_OtherDevs_Status.Index).Tag = GenDef.GatewayStatus.Connection_Lost
        Else
            newRow.Cells(frm.Col_OtherDevs_Status.Index).Value = EventTextMapper.GetGatewayStatusTextByLanguage(GenDef.GatewayStatus.Connection_Ok, SettingsModule.Settings.Language)
            newRow.Cells(frm.Col_OtherDevs_Status.Index).Tag = GenDef.GatewayStatus.Connection_Ok
        End If

        ' The null-conditional reads leave these cells empty when Status is Nothing, while SID and
        ' channel go through helpers that give 0 instead.
        newRow.Cells(frm.Col_OtherDevs_HopCounter.Index).Value = Status?.HopCounter.ToString
        newRow.Cells(frm.Col_OtherDevs_RssiLevel.Index).Value = Status?.RSSI_with_Unit
        newRow.Cells(frm.Col_OtherDevs_RC1181_version.Index).Value = Status?.RC1181_FW_Version
        newRow.Cells(frm.Col_OtherDevs_Sid.Index).Value = Get_RT_status_Current_SID()
        newRow.Cells(frm.Col_OtherDevs_Channel.Index).Value = Get_RT_status_Current_RFChannel()
        newRow.Cells(frm.Col_OtherDevs_DeviceVersion.Index).Value = Status?.Module_Version

        newRow.Cells(frm.Col_OtherDevs_StatusCounter.Index).Value = StatusCounter
        newRow.Cells(frm.Col_OtherDevs_EventsCounter.Index).Value = EventsCounter

        ' Row Tag points back to this instance, linking the grid row to its module.
        newRow.Tag = Me

        newRow.Height = FrmMain.dgvOtherDevices.RowTemplate.Height

        Return newRow

    End Function

    Public Sub Update_NetConfigUpdateScheduled_status()

        If Status IsNot Nothing Then
            ' Both SID and RF channel must be positive to mark an update as scheduled; with Status
            ' Nothing the flag keeps its previous value.
            If Status.SID_Indication > 0 AndAlso Status.RF_Channel > 0 Then
                NetConfigUpdateScheduled = True
            Else
                NetConfigUpdateScheduled = False
            End If
        End If

    End Sub

    ''' <summary>
    ''' Returns 0 without a status object, which is the same value the scheduling check treats as
    ''' unset; the SID getter below follows the same rule.
    ''' </summary>
    Public Function Get_RT_status_Current_RFChannel() As UInt32

        If Status IsNot Nothing Then

            Return Status.RF_Channel

        End If

        Return 0

    End Function

    Public Function Get_RT_status_Current_SID() As UInt32

        If Status IsNot Nothing Then

            Return Status.SID_Indication

        End If

        Return 0

    End Function

End Class

<Serializable>
Public Class WirelessIOModel

    <JsonConfigAttrib>
    Public Property Code As String

    <JsonConfigAttrib>
    Public Property Description As String


    Public Function GetImage() As Image

        Dim img As Image = LocalizedImages.icon_no_image_small

        ' The selector is the literal 1, so the second branch always runs, and both helpers return
        ' the same placeholder icon.
        Select Case 1

            Case 0

                img = GetImage_GR7600()

            Case 1

                img = GetImage_Ixneria()

        End Select

        Return img

    End Function

    Public Function GetImage_GR7600() As Image

        Dim img As Image = LocalizedImages.icon_no_image_small

        Return img

    End Function

    Public Function GetImage_Ixneria() As Image

        Dim img As Image = LocalizedImages.icon_no_image_small

        Return img

    End Function

End Class

End Namespace
