' Models the events log, extender devices and faults of a monitoring front end, and builds the
' grid rows that show them. EventsManager keeps a delimited events file next to the current
' working file: it creates the file with a header when missing, or otherwise parses it into
' ReceivedEvent objects and fills the events grid. An ExtenderStatus is decoded from a byte
' message of identifier/value pairs into hex strings, and its read-only properties turn those
' strings into numbers and version text. An Extender holds one ExtenderStatus, and a one-second
' timer that Initialize must start drives its disconnection tracking. Option Compare Text makes
' every String "=" here case-insensitive, including the name checks in Fault.Equals.
Option Compare Text

Imports NamedPipeWrapper
Imports App

Namespace DradeTor


Public Class EventsManager
    ''' <summary>
    ''' Try_ToLoadEventsFile replaces this list with a new one rather than changing it in place, so
    ''' any reference taken earlier keeps pointing at the old contents.
    ''' </summary>
    Public Events As List(Of ReceivedEvent) = New List(Of ReceivedEvent)

    ''' <summary>
    ''' Appends one event to the events file built from CurrentWorkingFilePath. Neither the Events
    ''' list nor the grid gets the new event; they only change on the next load.
    ''' </summary>
    Public Sub StoreNewEvent(eventObj As ReceivedEvent)
        LogWriter1.WriteToEventsLog_Single(BuildBackupFilePath(CurrentWorkingFilePath, GetFileExtension(_AppEventsFileExt)), eventObj)
    End Sub

    ''' <summary>
    ''' Parses each delimited line into a ReceivedEvent. If a row fails, the error is shown and
    ''' logged, and the rows parsed before it still become the new Events list.
    ''' </summary>
    Private Sub Try_ToLoadEventsFile(evFileFullPath As String)
        Dim Tmp_Events As List(Of ReceivedEvent) = New List(Of ReceivedEvent)
        Try
            Using parser As Microsoft.VisualBasic.FileIO.TextFieldParser = New Microsoft.VisualBasic.FileIO.TextFieldParser(evFileFullPath)
                parser.SetDelimiters(Strings.LogEventFileSplitChar)
                ' Quote characters are read as ordinary text, so any delimiter inside a field
                ' splits it.
                parser.HasFieldsEnclosedInQuotes = False

                While Not parser.EndOfData
                    Dim currentRow As String() = parser.ReadFields

                    Dim ev As ReceivedEvent = New ReceivedEvent(currentRow)

                    Tmp_Events.Add(ev)

                End While
            End Using

        Catch ex As Exception
            FrmMain.ShowToast(ex.Message)
            LogWriter1.WriteToErrorsLog(NoStringValue, ex.Message & vbLf & ex.StackTrace)
        End Try
        ' Placed after the Try block so that a failed read still replaces Events, with the rows
        ' read before the failure or an empty list.
        Events = Tmp_Events
    End Sub

    Public Sub TryToLoadEventsIxneria3File(ConfigFile_Path As String)
        Dim JustFileName As String = System.IO.Path.GetFileNameWithoutExtension(ConfigFile_Path)
        Dim JustPath As String = System.IO.Path.GetDirectoryName(ConfigFile_Path)
        ' The events file path comes from the config path and the events extension, so each config
        ' file has its own events file.
        Dim EventsFileFullPath As String = BuildBackupFilePath(ConfigFile_Path, GetFileExtension(_AppEventsFileExt))
        If IO.File.Exists(EventsFileFullPath) Then
            ' read and load events file
            Load_Events_andDisplayOnDGV(EventsFileFullPath)
        Else
            ' Create events file
            CreateNewEvents_File(EventsFileFullPath)
        End If

    End Sub

    ''' <summary>
    ''' Loads into the EventsManager1 instance and displays that instance's list, whichever instance
    ''' this is called on. The grid is cleared first so a reload does not duplicate rows.
    ''' </summary>
    Private Sub Load_Events_andDisplayOnDGV(evFileFullPath As String)

        EventsManager1.Try_ToLoadEventsFile(evFileFullPath)

        'Display events
        FrmMain.DGVevents.Rows.Clear()
        For Each evItem As ReceivedEvent In EventsManager1.Events
            Dim NewRow As DataGridViewRow = evItem.CreateDgvRow()
            FrmMain.DGVevents.Rows.Add(NewRow)
        Next
    End Sub

    ''' <summary>
    ''' Creates the parent folder if it is missing, then writes only the header, so the file exists
    ''' for later appends.
    ''' </summary>
    Private Sub CreateNewEvents_File(TargetPath As String)
        If Not IO.Directory.Exists(IO.Path.GetDirectoryName(TargetPath)) Then
            IO.Directory.CreateDirectory(IO.Path.GetDirectoryName(TargetPath))
        End If

        Dim fs As New IO.FileStream(TargetPath, IO.FileMode.OpenOrCreate, IO.FileAccess.ReadWrite)
        Dim sw As New IO.StreamWriter(fs)

        sw.Write(Strings.LogEventFileHeader)
        ' Closing the writer first flushes the header into the stream before the stream itself is
        ' closed.
        sw.Close()
        fs.Close()
    End Sub

    ''' <summary>
    ''' Only the events file is cleared. The in-memory Events list and the grid keep their rows
    ''' until the next load.
    ''' </summary>
    Public Sub ClearAllEvents()
        LogWriter1.ClearEventsFile(BuildBackupFilePath(CurrentWorkingFilePath, GetFileExtension(_AppEventsFileExt)))
    End Sub

End Class


<Serializable>
Public Class Extender

#Region "Properties"
    <JsonConfigAttrib> Public Property Address As UInteger
    <JsonConfigAttrib> Public Property Name As String
    <JsonConfigAttrib> Public Property Model As ExtenderModel
    <JsonConfigAttrib> Public Property Registered As Boolean

    <JsonPersistenceAttrib>
    Public Property TimeoutCounter As ULong
    <JsonPersistenceAttrib>
    Public Property Communication_TimedOut As Boolean
    Public Property StatusCounter As ULong
    Public Property EventsCounter As ULong
    Public Property LastPacketType As PacketType
    ''' <summary>
    ''' Excluded from serialization. It only raises Tick into IncrementTimeoutCounter after
    ''' Initialize wires and starts it.
    ''' </summary>
    <NonSerialized> Public tmrIncrementTimeoutCounter As Timer = New Timer()

    <JsonPersistenceAttrib> Public Property NetConfigUpdateScheduled As Boolean

    <JsonPersistenceAttrib>
    Public Property Status As ExtenderStatus

    ''' <summary>
    ''' 1. Uscita Scollegamento extender
    ''' </summary>
    Public Property SPI_Comm_Error_Debounce As Int32

    Public Property High_Events_to_Status_Percentage_Debounce As Int32

#End Region

#Region "Constructor"
    ''' <summary>
    ''' The gateway argument is not stored. A plain New leaves Status as Nothing and the timer
    ''' stopped, so use CreateNewExtender when a running instance is needed.
    ''' </summary>
    Public Sub New(_gateway As Gateway)

    End Sub
#End Region

#Region "Standard methods"
    ''' <summary>
    ''' Runs Initialize exactly once. Each Initialize call adds another Tick handler, so a second
    ''' call would advance the timeout counter twice per second.
    ''' </summary>
    Public Shared Function CreateNewExtender(_gateway As Gateway) As Extender
        Dim NewExtender As Extender = New Extender(_gateway)
        NewExtender.Initialize()
        Return NewExtender
    End Function
    ''' <summary>
    ''' Predicate for List.RemoveAll/Find: True for an extender with the same address.
    ''' </summary>
    Public Function SameAddress(other As Extender) As Boolean
        ' Matches on Address only, so a renamed or re-modelled device with the same address still
        ' counts as the same extender.
        Return other IsNot Nothing AndAlso other.Address = Address
    End Function
    Public Sub ResetDebounceCounters()

        ' Only the SPI debounce counter is reset; High_Events_to_Status_Percentage_Debounce keeps
        ' its value.
        SPI_Comm_Error_Debounce = 0


    End Sub
    ''' <summary>
    ''' Gets if RT status HighEventsToStatusPercentage
    ''' </summary>
    Public Property HasHighEventsToStatusPercentage As Boolean
    ''' <summary>
    ''' Gets if RT status HighEventsToStatusPercentage
    ''' </summary>
    Public Function HasHighEventsPercentageFault(checkIsEnabled As Boolean) As Boolean
        ' With the check disabled the stored flag is ignored and no fault is reported.
        If Not checkIsEnabled Then
            Return False

        End If
        Return HasHighEventsToStatusPercentage
    End Function
    Public Sub Initialize()

        AddHandler tmrIncrementTimeoutCounter.Tick, AddressOf IncrementTimeoutCounter
        tmrIncrementTimeoutCounter.Interval = 1000
        tmrIncrementTimeoutCounter.Start()

        ' Starts with an empty status, so the derived properties read missing bytes as Nothing
        ' until a real status message replaces it.
        Status = New ExtenderStatus

    End Sub

    ''' <summary>
    ''' Updates the extender's variables and checks if there is a timeout.
    ''' </summary>
    Private Sub IncrementTimeoutCounter(sender As Object, e As EventArgs)

        CheckTimeout()

    End Sub

    Private Sub CheckTimeout()

        ' Unregistered extenders never count toward a timeout, so they cannot raise a
        ' disconnection fault.
        If Registered Then

            TimeoutCounterEvaluation()

        End If

    End Sub

    ''' <summary>
    ''' Raises the disconnection fault or its recovery only when the state flips, so each change
    ''' logs one event, refreshes the UI once and updates the persistent status once. For example,
    ''' with a limit of 30 and a counter starting at 0, the 31st tick sets the fault. This method
    ''' only ever raises the counter, so recovery needs TimeoutCounter brought back to the limit or
    ''' below from outside.
    ''' </summary>
    Private Sub TimeoutCounterEvaluation()

        ' Saturates at the maximum instead of overflowing, because adding past ULong.MaxValue
        ' would throw.
        If TimeoutCounter <> ULong.MaxValue Then TimeoutCounter += 1

        If TimeoutCounter > MasterPanel1.Settings.TIMEOUT_COUNTER_LIMIT Then

            If Not Me.Communication_TimedOut Then

                Me.Communication_TimedOut = True

                AddEventRow(eventCategoryType.FAULT_EVENT, Address, Name, NoStringValue, eventSource.SOURCE_EXTENDER, eventDescription.DISCONNECTED_FAULT)
                FrmMain.UpdateExtender(Me)
                PersistentStatusManager1.Update_Persistent_Status_File_IfNeeded()

            End If

        Else

            If Me.Communication_TimedOut Then

                Me.Communication_TimedOut = False

                ' The recovery reuses the DISCONNECTED_FAULT description but with the NORMAL
                ' category, which marks that fault as cleared.
                AddEventRow(eventCategoryType.NORMAL_EVENT, Address, Name, NoStringValue, eventSource.SOURCE_EXTENDER, eventDescription.DISCONNECTED_FAULT) 'open
                FrmMain.UpdateExtender(Me)
                PersistentStatusManager1.Update_Persistent_Status_File_IfNeeded()

            End If

        End If

    End Sub


    ''' <summary>
    ''' Creates a DataGridViewRow with the extender's current status.
    ''' </summary>
    Public Function CreateDgvRow() As DataGridViewRow

        With FrmMain

            ' The parent is the first gateway whose extender list contains this address. If no
            ' gateway lists it, the placeholder text is shown instead.
            Dim ParentGateway As Gateway = MasterPanel1.Gateways.Find(Function(gw)
                                                                          Return gw.Extenders.FindIndex(Function(ex) ex.Address = Address) > -1
                                                                      End Function)

            Dim ParentGateway_Name As String
            If ParentGateway IsNot Nothing Then
                ParentGateway_Name = ParentGateway.Name
            Else
                ParentGateway_Name = NoStringValue
            End If

            Dim dgvr As New DataGridViewRow
            dgvr.CreateCells(FrmMain.dgvOtherDevices)
            dgvr.Cells(.Col_OtherDevs_Name.Index).Value = Name
            dgvr.Cells(.Col_OtherDevs_UID.Index).Value = Address.ToString(GenDef.FORMAT_hex_no4bytes)
            dgvr.Cells(.Col_OtherDevs_Type.Index).Value = stPid_ExtenderDevType
            dgvr.Cells(.Col_OtherDevs_Gateway.Index).Value = ParentGateway_Name

            If Communication_TimedOut Then
                ' The status cell shows localized text, and its Tag keeps the enum value so the
                ' cell can be read independently of the language.
                dgvr.Cells(.Col_OtherDevs_Status.Index).Value = GetGatewayStatusTextByLanguage(GatewayStatus.Connection_Lost, SettingsModule.Settings.Language)
                dgvr.Cells(.Col_OtherDevs_Status.Index).Tag = GatewayStatus.Connection_Lost
            Else
                dgvr.Cells(.Col_OtherDevs_Status.Index).Value = GetGatewayStatusTextByLanguage(GatewayStatus.Connection_Ok, SettingsModule.Settings.Language)
                dgvr.Cells(.Col_OtherDevs_Status.Index).Tag = GatewayStatus.Connection_Ok
            End If
            ' When Status is Nothing the null-conditional gives Nothing, so these cells stay empty
            ' instead of throwing.
            dgvr.Cells(.Col_OtherDevs_HopCounter.Index).Value = Status?.HopCounter.ToString
            dgvr.Cells(.Col_OtherDevs_RssiLevel.Index).Value = Status?.RSSI_with_Unit

            dgvr.Cells(.Col_OtherDevs_RC1181_version.Index).Value = Status?.RC1181_FW_Version

            ' SID and channel show 0 when no status has been received yet.
            dgvr.Cells(.Col_OtherDevs_Sid.Index).Value = Get_RT_status_Current_SID()
            dgvr.Cells(.Col_OtherDevs_Channel.Index).Value = Get_RT_status_Current_RFChannel()

            dgvr.Cells(.Col_OtherDevs_DeviceVersion.Index).Value = Status?.Module_Version

            dgvr.Cells(.Col_OtherDevs_StatusCounter.Index).Value = StatusCounter
            dgvr.Cells(.Col_OtherDevs_EventsCounter.Index).Value = EventsCounter

            ' The row carries the extender itself, so handlers on the grid can get back to the
            ' object.
            dgvr.Tag = Me
            dgvr.Height = FrmMain.dgvOtherDevices.RowTemplate.Height
            Return dgvr

        End With

    End Function

    Public Sub Update_NetConfigUpdateScheduled_status()

        ' With no status the flag keeps its previous value.
        If Status Is Nothing Then Exit Sub

        ' An update is flagged only when both the SID and the channel are nonzero.
        If Status.SID_Indication > 0 AndAlso Status.RF_Channel > 0 Then
            NetConfigUpdateScheduled = True
        Else
            NetConfigUpdateScheduled = False
        End If

    End Sub

    ''' <summary>
    ''' A result of 0 means either that no status exists or that channel 0 was reported.
    ''' </summary>
    Public Function Get_RT_status_Current_RFChannel() As UInteger

        If Status Is Nothing Then
            Return 0
        Else
            Return Status.RF_Channel
        End If
    End Function
    Public Function Get_RT_status_Current_SID() As UInteger
        If Status Is Nothing Then
            Return 0
        Else
            Return Status.SID_Indication
        End If
    End Function
#End Region


End Class


''' <summary>
''' Holds one status report as two-digit uppercase hex strings per byte. The read-only properties
''' parse those strings into numbers and display text on every read.
''' </summary>
<Serializable>
Public Class ExtenderStatus

    Private _has_wrong_luminaire_type As Boolean

    ''' <summary>
    ''' Gets or sets the Extender RSSI level.
    ''' </summary>
    Public Property RSSI As Integer
    ''' <summary>
    ''' Gets or sets the Extender Network level.
    ''' </summary>
    Public Property NetworkLevel As UInteger
    ''' <summary>
    ''' Gets or sets the Extender Hops counter.
    ''' </summary>
    Public Property HopCounter As UInteger
    ''' <summary>
    ''' Gets or sets the Extender Message counter.
    ''' </summary>
    Public Property MessageCounter As UInteger
    ''' <summary>
    ''' Gets or sets the Extender Latency counter.
    ''' </summary>
    Public Property LatencyCounter As UInteger

    <JsonPersistenceAttrib>
    Public Property Last_status_received_timestamp As DateTime
    <JsonPersistenceAttrib>
    Public Property RC1181_Version As String
    Public Property Version_High_Hex As String
    Public Property Version_Low_Hex As String
    Public Property Module_Version_Hex As String
    Public Property Module_Type_And_Flags_Hex As String
    Public Property TimeToSend_Hex As String
    Public Property SendCounter_Hex As String
    Public Property SID3_Hex As String
    Public Property SID2_Hex As String
    Public Property SID1_Hex As String
    Public Property SID0_Hex As String
    Public Property RFChannel_Hex As String
    Public Property RC1181_FW_Version_high_Hex As String
    Public Property RC1181_FW_Version_low_Hex As String

    <JsonPersistenceAttrib>
    Public ReadOnly Property Version As String
        Get
            If Version_High_Hex Is Nothing OrElse Version_Low_Hex Is Nothing Then Return NoStringValue

            ' Joins the high and low bytes into a 16-bit number, pads it to five digits and splits
            ' it 1-2-2. For example, "01" and "2C" give 300, then "00300", then "0.03.00".
            Dim major As Integer = Convert.ToInt32(Version_High_Hex, 16) << 8 Or Convert.ToInt32(Version_Low_Hex, 16)
            Dim temp As String = major.ToString.PadLeft(5, "0"c)
            Dim s As String = String.Format("{0}.{1}.{2}", temp(0), temp(1) & temp(2), temp(3) & temp(4))
            Return s
        End Get
    End Property

    <JsonPersistenceAttrib>
    Public Property SPI_Comm_Error As Boolean
    Public ReadOnly Property Resolved_SPI_Comm_Error As Boolean
        Get
            ' Tests bit 7 of the flags byte. For example, "A0" (160) gives True and "7F" gives
            ' False.
            If (Convert.ToByte(Module_Type_And_Flags_Hex, 16) And 128) Then
                Return True
            Else
                Return False
            End If
        End Get
    End Property
    <JsonPersistenceAttrib>
    Public ReadOnly Property Module_Version As String
        Get
            ' Takes the decimal digits of the byte: the last two digits form the port part and any
            ' digits before them form the type. For example, "7B" (123) gives "E1v23" and "2A"
            ' (42) gives "E0v42".
            Dim major As Integer = Convert.ToInt32(Module_Version_Hex, 16)
            Dim temp As String = major.ToString
            Dim major_type As String
            Dim major_port As String
            If temp.Length > 2 Then
                major_port = temp.Substring(temp.Length - 2)
                temp = temp.Remove(temp.Length - 2)
                major_type = temp
            Else
                major_type = "0"
                major_port = temp
            End If
            Dim s As String = String.Format("E{0}v{1}", major_type, major_port)
            Return s
        End Get
    End Property

    <JsonPersistenceAttrib>
    Public ReadOnly Property Module_Type As Integer
        Get
            Return 1
        End Get
    End Property

    Public ReadOnly Property RSSI_with_Unit As String
        Get
            ' For example, an RSSI of -87 gives "-87 dBm".
            Return String.Format("{0} dBm", RSSI)
        End Get
    End Property

    <JsonPersistenceAttrib>
    Public ReadOnly Property TimeToSend As String
        Get
            ' Shows the decimal value followed by a unit label. For example, "0A" gives "10
            ' Rt100ms".
            Return Convert.ToInt32(TimeToSend_Hex, 16) & " Rt100ms"
        End Get
    End Property

    ''' <summary>
    ''' Strictly below the limit counts as low. With a limit of -90, an RSSI of -95 is low and -90
    ''' is not.
    ''' </summary>
    Public Function IsRssiLevelLow(checkEnabled As Boolean, lowLimit As Integer) As Boolean
        If Not checkEnabled Then Return False
        If RSSI < lowLimit Then
            Return True
        Else
            Return False
        End If

    End Function
    Public Property HasLowRSSI As Boolean


    Public ReadOnly Property SID_Indication As UInteger
        Get
            If SID0_Hex Is Nothing OrElse SID1_Hex Is Nothing OrElse SID2_Hex Is Nothing OrElse SID3_Hex Is Nothing Then Return 0
            ' Treats the four bytes as a little-endian number with SID0 least significant. For
            ' example, SID3..SID0 = 00 01 02 03 gives 66051. Any missing byte makes the result 0.
            Return Convert.ToUInt32(SID0_Hex, 16) + Convert.ToUInt32(SID1_Hex, 16) * 256 + Convert.ToUInt32(SID2_Hex, 16) * 65536 + Convert.ToUInt32(SID3_Hex, 16) * 16777216
        End Get
    End Property
    <JsonPersistenceAttrib>
    Public ReadOnly Property RF_Channel As UInteger
        Get
            If RFChannel_Hex Is Nothing Then Return 0
            Return Convert.ToUInt32(RFChannel_Hex, 16)
        End Get
    End Property

    <JsonPersistenceAttrib>
    Public ReadOnly Property RC1181_FW_Version As String
        Get
            If RC1181_FW_Version_high_Hex Is Nothing OrElse RC1181_FW_Version_low_Hex Is Nothing Then Return NoStringValue

            Dim major_Version As Byte = Convert.ToByte(RC1181_FW_Version_high_Hex, 16)
            Dim minor_version As Byte = Convert.ToByte(RC1181_FW_Version_low_Hex, 16)
            ' The minor part is padded to two digits. For example, "02" and "05" give "E2v05".
            Dim s As String = String.Format("E{0}v{1}", major_Version.ToString, minor_version.ToString.PadLeft(2, "0"c))

            Return s
        End Get
    End Property

#Region "Constructor"
    ''' <summary>
    ''' Empty constructor.
    ''' </summary>
    Public Sub New()

    End Sub
    ''' <summary>
    ''' Reads lumMessage as (PID, value) pairs, so it needs an even length; with an odd length the
    ''' read of i + 1 runs past the end and throws. Unknown PIDs are skipped, and if a PID repeats,
    ''' the later value wins. The timestamp is set only after the whole message has been parsed.
    ''' </summary>
    Public Sub New(lumMessage As Byte(), _rssi As Integer, _networkLevel As UInteger, _hopCounter As UInteger, _messageCounter As UInteger, _latencyCounter As UInteger)
        RSSI = _rssi
        NetworkLevel = _networkLevel
        HopCounter = _hopCounter
        MessageCounter = _messageCounter
        LatencyCounter = _latencyCounter

        For i As Integer = 0 To lumMessage.Length - 1 Step 2
            Dim lumPropertyValue As String = lumMessage(i + 1).ToString("X2")

            Select Case lumMessage(i)

                Case PID.Extender_RC1181_FW_Version_high
                    RC1181_FW_Version_high_Hex = lumPropertyValue
                Case PID.Extender_RC1181_FW_Version_low
                    RC1181_FW_Version_low_Hex = lumPropertyValue

                Case PID.Extender_SID3
                    SID3_Hex = lumPropertyValue
                Case PID.Extender_SID2
                    SID2_Hex = lumPropertyValue
                Case PID.Extender_SID1
                    SID1_Hex = lumPropertyValue
                Case PID.Extender_SID0
                    SID0_Hex = lumPropertyValue
                Case PID.Extender_RFChannel
                    RFChannel_Hex = lumPropertyValue

                Case PID.Extender_Version_high
                    Version_High_Hex = lumPropertyValue

                Case PID.Extender_Version_low
                    Version_Low_Hex = lumPropertyValue

                Case PID.Extender_Module_Version
                    Module_Version_Hex = lumPropertyValue

                Case PID.Extender_Module_Type_And_Flags
                    Module_Type_And_Flags_Hex = lumPropertyValue
                Case PID.Extender_TimeToSend
                    TimeToSend_Hex = lumPropertyValue
                Case PID.Extender_SendCounter
                    SendCounter_Hex = lumPropertyValue

            End Select

        Next

        Last_status_received_timestamp = DateTime.Now

    End Sub

#End Region


End Class

''' <summary>
''' An immutable fault record used for the faults grid and for comparing faults.
''' </summary>
Public Class Fault

#Region "Properties"
    ReadOnly Property Uid As UInteger
    ReadOnly Property Name As String
    ReadOnly Property Source As eventSource
    ReadOnly Property Description As eventDescription
    ReadOnly Property ParentGateway As String
#End Region

    Public Sub New(_uid As UInteger, _name As String, _source As eventSource, _description As eventDescription, _parentGatewayName As String)

        Uid = _uid
        Name = _name
        Source = _source
        Description = _description
        ParentGateway = _parentGatewayName

    End Sub


#Region "Standard methods"

    Public Function CreateDgvRow() As DataGridViewRow

        Dim dgvr As New DataGridViewRow
        dgvr.CreateCells(FrmMain.dgvAllFaults)

        ' A Uid of 0 is shown as the placeholder text instead of as hex zeros.
        dgvr.Cells(0).Value = If(Uid > 0, Uid.ToString(GenDef.FORMAT_hex_no4bytes), NoStringValue)
        dgvr.Cells(1).Value = Name

        ' The cells show localized text, and their Tags keep the enum values so the grid can be
        ' read in any language.
        dgvr.Cells(2).Value = GetSourceTextForCulture(Source, SettingsModule.Settings.Language)
        dgvr.Cells(2).Tag = Source
        dgvr.Cells(3).Value = GetEventDescriptionByLanguage(Description, SettingsModule.Settings.Language)
        dgvr.Cells(3).Tag = Description

        dgvr.Cells(4).Value = ParentGateway
        dgvr.Cells(4).Tag = ParentGateway

        dgvr.Tag = Me
        Return dgvr

    End Function
    Public Overrides Function Equals(obj As Object) As Boolean

        ' Requires the exact same runtime type, so an instance of a derived type never equals a
        ' Fault.
        If obj Is Nothing OrElse Me.GetType IsNot obj.GetType Then Return False

        Dim FaultToCheck As Fault = obj

        ' All five fields must match. Under Option Compare Text, Name and ParentGateway match
        ' regardless of letter case.
        If Uid = FaultToCheck.Uid AndAlso
                Name = FaultToCheck.Name AndAlso
                Source = FaultToCheck.Source AndAlso
                Description = FaultToCheck.Description AndAlso
                ParentGateway = FaultToCheck.ParentGateway Then
            Return True
        Else
            Return False
        End If

    End Function
    Public Overrides Function ToString() As String

        ' The source and description are localized with the current language setting, so the same
        ' fault gives different text after the language changes.
        Return String.Format("UID:{0}, Name:{1}, Source:{2}, Desc:{3}, Parent:{4}",
                             Uid.ToString(GenDef.FORMAT_hex_no4bytes), Name, GetSourceTextForCulture(Source, SettingsModule.Settings.Language), GetEventDescriptionByLanguage(Description, SettingsModule.Settings.Language), ParentGateway)

    End Function

#End Region

End Class

End Namespace
