Option Compare Text

Imports System.ComponentModel
Imports App

Namespace DradeTor
''' <summary>
''' A wireless emergency luminaire. After Initialize, a one-second timer raises a lost-communication
''' fault once TimeoutCounter passes the configured limit. PropertyChanged tells the floor-plan
''' signs about "Status" (any change reported by the status object), "HighEvents" and "Name".
''' </summary>
<Serializable>
Public Class WLessLuminaire
    Implements INotifyPropertyChanged

    <NonSerialized>
    Private _propertyChanged As PropertyChangedEventHandler

    ''' <summary>
    ''' The handler list is not serialized, so a DeepClone does not drag the signs along.
    ''' </summary>
    Public Custom Event PropertyChanged As PropertyChangedEventHandler Implements INotifyPropertyChanged.PropertyChanged
        AddHandler(value As PropertyChangedEventHandler)
            _propertyChanged = CType([Delegate].Combine(_propertyChanged, value), PropertyChangedEventHandler)
        End AddHandler
        RemoveHandler(value As PropertyChangedEventHandler)
            _propertyChanged = CType([Delegate].Remove(_propertyChanged, value), PropertyChangedEventHandler)
        End RemoveHandler
        RaiseEvent(sender As Object, e As PropertyChangedEventArgs)
            If _propertyChanged IsNot Nothing Then _propertyChanged.Invoke(sender, e)
        End RaiseEvent
    End Event

    Private Sub NotifyPropertyChanged(ByVal info As String)
        RaiseEvent PropertyChanged(Me, New PropertyChangedEventArgs(info))
    End Sub

#Region "Properties"
    <JsonConfigAttrib>
    Public Property Address As UInteger

    Private _name As String

    <JsonConfigAttrib>
    Public Property Name As String
        Get
            Return _name
        End Get
        Set(value As String)
            _name = value
            NotifyPropertyChanged("Name")
        End Set
    End Property

    ''' <summary>
    ''' The zone number as text (the zone combo box items).
    ''' </summary>
    <JsonConfigAttrib>
    Public Property Zone As String

    <JsonConfigAttrib>
    Public Property Notes As String

    <JsonConfigAttrib>
    Public Property Model As LuminaireModel

    <JsonConfigAttrib>
    Public Property Registered As Boolean

    ''' <summary>
    ''' A luminaire marked deleted is dropped when the project file is loaded.
    ''' </summary>
    <JsonConfigAttrib>
    Public Property Deleted As Boolean

    <JsonPersistenceAttrib>
    Public Property TimeoutCounter As ULong

    <JsonPersistenceAttrib>
    Public Property Communication_TimedOut As Boolean

    Public Property StatusCounter As ULong

    Public Property EventsCounter As ULong

    Public Property LastPacketType As GenDef.PacketType

    ''' <summary>
    ''' Excluded from serialization. Initialize attaches the tick handler and starts the timer.
    ''' </summary>
    <NonSerialized>
    Public tmrIncrementTimeoutCounter As New Timer

    <JsonPersistenceAttrib>
    Public Property NetConfigUpdateScheduled As Boolean

    Private _status As LuminaireStatus

    ''' <summary>
    ''' Each change the status object reports is passed on as a "Status" change of the luminaire.
    ''' </summary>
    <JsonPersistenceAttrib>
    Public Property Status As LuminaireStatus
        Get
            Return _status
        End Get
        Set(value As LuminaireStatus)
            If _status IsNot Nothing Then RemoveHandler _status.PropertyChanged, AddressOf Status_PropertyChanged
            _status = value
            If _status IsNot Nothing Then AddHandler _status.PropertyChanged, AddressOf Status_PropertyChanged
            NotifyPropertyChanged("Status")
        End Set
    End Property

    Private Sub Status_PropertyChanged(sender As Object, e As PropertyChangedEventArgs)
        NotifyPropertyChanged("Status")
    End Sub

    Private _hasHighEventsToStatusPercentage As Boolean

    Public Property HasHighEventsToStatusPercentage As Boolean
        Get
            Return _hasHighEventsToStatusPercentage
        End Get
        Set(value As Boolean)
            _hasHighEventsToStatusPercentage = value
            NotifyPropertyChanged("HighEvents")
        End Set
    End Property

    ' Debounce counters: a flag in the status reports must repeat HOW_MANY_TIMES_FAULT_DEBOUNCE
    ' times before it is taken over (FrmMain.ApplyStatusUpdate).
    Public Property High_Events_to_Status_Percentage_Debounce As Integer
    Public Property SPI_Comm_Error_Debounce As Integer
    Public Property Lamp_Fault_Debounce As Integer
    Public Property Battery_Capacity_Fault_Debounce As Integer
    Public Property Battery_Fault_Debounce As Integer
    Public Property Charger_Fault_Debounce As Integer
    Public Property Wrong_Luminaire_Debounce As Integer
    Public Property Low_RSSI_Debounce As Integer
    Public Property InEmergency_Debounce As Integer
    Public Property CutOff_Debounce As Integer
    Public Property In_Lamp_Test_Debounce As Integer
    Public Property In_Battery_Test_Debounce As Integer
#End Region

#Region "Constructor"
    ''' <summary>
    ''' The gateway is not stored; the owning gateway is found by address instead.
    ''' </summary>
    Public Sub New(_gateway As Gateway)
    End Sub

    ''' <summary>
    ''' Use this rather than New alone, because only Initialize starts the timeout timer and creates
    ''' Status.
    ''' </summary>
    Public Shared Function CreateNewLuminaire(_gateway As Gateway) As WLessLuminaire
        Dim NewLuminaire As New WLessLuminaire(_gateway)
        NewLuminaire.Initialize()
        Return NewLuminaire
    End Function
#End Region

#Region "Standard methods"
    ''' <summary>
    ''' Call once per instance: each call adds another Tick handler.
    ''' </summary>
    Public Sub Initialize()

        AddHandler tmrIncrementTimeoutCounter.Tick, AddressOf tmrIncrementTimeoutCounter_Tick
        tmrIncrementTimeoutCounter.Interval = 1000
        tmrIncrementTimeoutCounter.Start()
        Status = New LuminaireStatus()

    End Sub

    ''' <summary>
    ''' Predicate for List.RemoveAll/Find: True for a luminaire with the same address.
    ''' </summary>
    Public Function SameAddress(other As WLessLuminaire) As Boolean
        Return other IsNot Nothing AndAlso other.Address = Address
    End Function

    ''' <summary>
    ''' The fault flag debounce counters start again from zero. High_Events_to_Status_Percentage_Debounce
    ''' keeps its value, as on the extender.
    ''' </summary>
    Public Sub ResetDebounceCounters()

        SPI_Comm_Error_Debounce = 0
        Lamp_Fault_Debounce = 0
        Battery_Capacity_Fault_Debounce = 0
        Battery_Fault_Debounce = 0
        Charger_Fault_Debounce = 0
        Wrong_Luminaire_Debounce = 0
        Low_RSSI_Debounce = 0
        InEmergency_Debounce = 0
        CutOff_Debounce = 0
        In_Lamp_Test_Debounce = 0
        In_Battery_Test_Debounce = 0

    End Sub

    ''' <summary>
    ''' With the check disabled no fault is reported, whatever the stored flag says.
    ''' </summary>
    Public Function HasHighEventsPercentageFault(checkIsEnabled As Boolean) As Boolean
        If Not checkIsEnabled Then
            Return False
        End If
        Return HasHighEventsToStatusPercentage
    End Function

    ''' <summary>
    ''' The name of the first gateway that lists a luminaire with this address, or NoStringValue.
    ''' </summary>
    Public Function ParentGatewayName() As String
        Dim ParentGateway As Gateway = EventTextMapper.MasterPanel1.Gateways.Find(Function(gw) gw.WLessLuminairies.FindIndex(Function(lm) lm.Address = Address) > -1)
        If ParentGateway IsNot Nothing Then
            Return ParentGateway.Name
        End If
        Return NoStringValue
    End Function

    Private Sub tmrIncrementTimeoutCounter_Tick(sender As Object, e As EventArgs)

        ' Unregistered luminaires never count toward a timeout.
        If Registered Then
            Update_TimeoutCounter_And_Status()
        End If

    End Sub

    Private Sub Update_TimeoutCounter_And_Status()

        ' Saturates at the maximum instead of overflowing.
        If TimeoutCounter <> ULong.MaxValue Then TimeoutCounter += 1

        ' Strictly greater: the counter is a count of seconds since the last status.
        If TimeoutCounter > EventTextMapper.MasterPanel1.Settings.TIMEOUT_COUNTER_LIMIT Then

            ' Logged once per outage, on the transition.
            If Not Communication_TimedOut Then

                Communication_TimedOut = True

                EventTextMapper.AddEventRow(GenDef.eventCategoryType.FAULT_EVENT, Address, Name, NoStringValue, GenDef.eventSource.SOURCE_LUMINAIRE, GenDef.eventDescription.DISCONNECTED_FAULT)
                FrmMain.UpdateLuminOnlineIfNeeded(Me)
                EventTextMapper.PersistentStatusManager1.Update_Persistent_Status_File_IfNeeded()

            End If

        Else

            If Communication_TimedOut Then

                Communication_TimedOut = False

                ' Same description as the fault; the normal category marks it as the restore.
                EventTextMapper.AddEventRow(GenDef.eventCategoryType.NORMAL_EVENT, Address, Name, NoStringValue, GenDef.eventSource.SOURCE_LUMINAIRE, GenDef.eventDescription.DISCONNECTED_FAULT)
                FrmMain.UpdateLuminOnlineIfNeeded(Me)
                EventTextMapper.PersistentStatusManager1.Update_Persistent_Status_File_IfNeeded()

            End If

        End If

    End Sub

    Public Sub Update_NetConfigUpdateScheduled_status()

        If Status Is Nothing Then Exit Sub

        ' Scheduled only when both SID and channel are nonzero. Without a Status the flag keeps
        ' its previous value.
        If Status.SID_Indication > 0 AndAlso Status.RF_Channel > 0 Then
            NetConfigUpdateScheduled = True
        Else
            NetConfigUpdateScheduled = False
        End If

    End Sub

    Public Function Get_RT_status_Current_RFChannel() As UInteger
        If Status Is Nothing Then
            Return 0
        End If
        Return Status.RF_Channel
    End Function

    Public Function Get_RT_status_Current_SID() As UInteger
        If Status Is Nothing Then
            Return 0
        End If
        Return Status.SID_Indication
    End Function
#End Region

End Class
End Namespace
