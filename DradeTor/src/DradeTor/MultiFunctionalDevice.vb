' Drives a multi-functional device reached through an FTDI USB serial chip, using the FTD2XX_NET
' wrapper held in FTDI_conn_wrapper_used, which must be assigned before any I/O. Outgoing traffic
' is built as raw byte packets and written through that one wrapper: gateway commands, encrypted
' commands relayed to wireless nodes, or single ASCII characters for configuration, channel and
' RSSI exchanges. Incoming traffic is handled by a BackgroundWorker that polls the same wrapper
' one byte at a time, frames packets by their length byte and a protocol byte, and appends parsed
' LuminaireCommPack objects to RX_comms_parsedPackets. Mode changes set the chip's bit mode and
' then exchange single characters with the module. Option Compare Text makes the string
' comparisons in this file case-insensitive, including the Select Case on descriptions and the
' response-character checks.
Option Compare Text
Imports FTD2XX_NET
Imports System.Threading.Thread
Imports System.Runtime.InteropServices
Imports System.Text
Imports App
Namespace DradeTor
    ''' <summary>
    ''' The properties tagged JsonConfigAttrib below are the configuration values: name, IP, serial,
    ''' connection type, UID and selected function. Connected, the wrapper, the port and the receive
    ''' state carry no such tag.
    ''' </summary>
    <Serializable>
    Public Class MultiFunctionalDevice
        ''' <summary>
        ''' Plain holder of four strings with no validation or defaults. Its fields are separate
        ''' from the outer class's own _Name, _IP and _FTDI_Serial.
        ''' </summary>
        Class DeviceInfo
            Private _Name As String
            Private _IP As String
            Private _FTDI_Serial As String
            Private _Assigned_Function_description As String
            Public Property Name() As String
                Get
                    Return _Name
                End Get
                Set(ByVal value As String)
                    _Name = value
                End Set
            End Property
            Public Property IP() As String
                Get
                    Return _IP
                End Get
                Set(ByVal value As String)
                    _IP = value
                End Set
            End Property
            Public Property FTDI_Serial() As String
                Get
                    Return _FTDI_Serial
                End Get
                Set(ByVal value As String)
                    _FTDI_Serial = value
                End Set
            End Property
            Public Property Assigned_Function_description() As String
                Get
                    Return _Assigned_Function_description
                End Get
                Set(ByVal value As String)
                    _Assigned_Function_description = value
                End Set
            End Property
        End Class
        Private _Name As String
        Private _IP As String
        Private _FTDI_Serial As String
        Private _ConnType As GenDef.GatewayConnType
        Private _UID As UInteger

        Private _Selected_Function As GenDef.MF_Device_Function
        ''' <summary>
        ''' Only the constructor and the public setter change this flag. No method here sets it
        ''' after reading or writing, so it holds whatever the caller last assigned.
        ''' </summary>
        Private _Connected As Boolean
        ''' <summary>
        ''' One FTDI handle is shared by every purge, read, write and bit-mode call in the class,
        ''' including the receive worker. The constructor does not create it, so it must be assigned
        ''' before Flush_RX_Communications, the worker or any send.
        ''' </summary>
        Private _FTDI_conn_wrapper_used As FTDI
        ''' <summary>
        ''' Holds the status of the latest call that stores into it. It is overwritten each time and
        ''' checked only on the line right after.
        ''' </summary>
        Private FT_Status As FTDI.FT_STATUS
        Private _FTDI_port_used As String

        Private _RX_comms_Worker As System.ComponentModel.BackgroundWorker '_RX_comms_Worker = RX comms worker 
        ''' <summary>
        ''' Entries are added on the worker thread in RX_comms_Worker_DoWork and reach derived
        ''' classes through the protected property. Nothing in this class removes them.
        ''' </summary>
        Private _RX_comms_parsedPackets As List(Of LuminaireCommPack) 'a list of incoming data packets parsed from incoming buffer

        <JsonConfigAttrib()>
        Public Property Name() As String
            Get
                Return _Name
            End Get
            Set(ByVal value As String)
                _Name = value
            End Set
        End Property
        <JsonConfigAttrib()>
        Public Property IP() As String
            Get
                Return _IP
            End Get
            Set(ByVal value As String)
                _IP = value
            End Set
        End Property
        <JsonConfigAttrib()>
        Public Property FTDI_Serial() As String
            Get
                Return _FTDI_Serial
            End Get
            Set(ByVal value As String)
                _FTDI_Serial = value
            End Set
        End Property
        <JsonConfigAttrib()>
        Public Property ConnType() As GenDef.GatewayConnType
            Get
                Return _ConnType
            End Get
            Set(ByVal value As GenDef.GatewayConnType)
                _ConnType = value
            End Set
        End Property
        <JsonConfigAttrib()>
        Public Property UID() As UInteger
            Get
                Return _UID
            End Get
            Set(ByVal value As UInteger)
                _UID = value
            End Set
        End Property

        <JsonConfigAttrib()>
        Public Property Selected_Function As GenDef.MF_Device_Function
            Get
                Return _Selected_Function
            End Get
            Set(value As GenDef.MF_Device_Function)
                _Selected_Function = value
            End Set
        End Property

        Public Property Connected As Boolean
            Get
                Return _Connected
            End Get
            Set(value As Boolean)
                _Connected = value
            End Set
        End Property
        Public Property FTDI_conn_wrapper_used As FTDI
            Get
                Return _FTDI_conn_wrapper_used
            End Get
            Set(value As FTDI)
                _FTDI_conn_wrapper_used = value
            End Set
        End Property
        Public Property FTDI_port_used As String
            Get
                Return _FTDI_port_used
            End Get
            Set(value As String)
                _FTDI_port_used = value
            End Set
        End Property

        ''' <summary>
        ''' Replaced with a new worker on every call to Process_Incoming_Data_Start.
        ''' Process_Incoming_Data_Stop cancels whichever worker is stored here.
        ''' </summary>
        Private Property RX_comms_Worker() As System.ComponentModel.BackgroundWorker
            Get
                Return _RX_comms_Worker
            End Get
            Set(ByVal value As System.ComponentModel.BackgroundWorker)
                _RX_comms_Worker = value
            End Set
        End Property
        Protected Property RX_comms_parsedPackets As List(Of LuminaireCommPack)
            Get
                Return _RX_comms_parsedPackets
            End Get
            Set(value As List(Of LuminaireCommPack))
                _RX_comms_parsedPackets = value
            End Set
        End Property

        ''' <summary>
        ''' Each receive-loop iteration sleeps this long and then reads at most one byte. This delay
        ''' therefore also paces how fast buffered bytes are drained from the driver.
        ''' </summary>
        Const RX_data_polling_delay_ms As Integer = 1 'polling delay for incoming data 

        ''' <summary>
        ''' Sets the defaults: FTDI connection, unassigned function, not connected, and an empty
        ''' packet list. The FTDI wrapper is left unset and must be supplied by the caller.
        ''' </summary>
        Public Sub New()
            ConnType = GenDef.GatewayConnType.FTDI
            Selected_Function = GenDef.MF_Device_Function._UNASSIGNED
            Connected = False
            RX_comms_parsedPackets = New List(Of LuminaireCommPack)
        End Sub
        ''' <summary>
        ''' Uses the current Selected_Function, so the result changes whenever that property is
        ''' reassigned.
        ''' </summary>
        Public Function Get_Device_Function_Description() As String
            Return Get_Device_Function_Description_bytype(Selected_Function)
        End Function
        ''' <summary>
        ''' Maps each of the five known function values to its resource text. Any other enum value
        ''' gets DeviceUNKNOWN, which has no matching case in the reverse lookup below.
        ''' </summary>
        Public Function Get_Device_Function_Description_bytype(functiontype As GenDef.MF_Device_Function) As String
            Select Case functiontype
                Case GenDef.MF_Device_Function._UNASSIGNED
                    Return My.Resources.DeviceUNASSIGNED
                Case GenDef.MF_Device_Function._GATEWAY
                    Return My.Resources.DeviceGW
                Case GenDef.MF_Device_Function._INSTALLATION_TOOL
                    Return My.Resources.DeviceINSTALLTOOL
                Case GenDef.MF_Device_Function._RSSI_TESTER
                    Return My.Resources.DeviceRSSI
                Case GenDef.MF_Device_Function._SPECTRUM_ANALYSER
                    Return My.Resources.DeviceSA
                Case Else
                    Return My.Resources.DeviceUNKNOWN
            End Select
        End Function
        ''' <summary>
        ''' Reverse of the lookup above. Because of Option Compare Text, a description differing
        ''' only in letter case still matches. Unmatched text, including the DeviceUNKNOWN string,
        ''' yields _UNASSIGNED.
        ''' </summary>
        Public Function Get_Device_Function_Type_bydescription(functiondescription As String) As GenDef.MF_Device_Function
            Select Case functiondescription
                Case My.Resources.DeviceUNASSIGNED
                    Return GenDef.MF_Device_Function._UNASSIGNED
                Case My.Resources.DeviceGW
                    Return GenDef.MF_Device_Function._GATEWAY
                Case My.Resources.DeviceINSTALLTOOL
                    Return GenDef.MF_Device_Function._INSTALLATION_TOOL
                Case My.Resources.DeviceRSSI
                    Return GenDef.MF_Device_Function._RSSI_TESTER
                Case My.Resources.DeviceSA
                    Return GenDef.MF_Device_Function._SPECTRUM_ANALYSER
                Case Else
                    Return GenDef.MF_Device_Function._UNASSIGNED
            End Select
        End Function
        ''' <summary>
        ''' Returns a new list on each call, ordered gateway, installation tool, RSSI tester,
        ''' spectrum analyser. DeviceUNASSIGNED is deliberately left out, so the list offers only
        ''' assignable functions.
        ''' </summary>
        Public Function Get_Known_Device_Functions_Descriptions() As List(Of String)
            Dim knownfucs As List(Of String) = New List(Of String) From {My.Resources.DeviceGW, My.Resources.DeviceINSTALLTOOL, My.Resources.DeviceRSSI, My.Resources.DeviceSA}
            Return knownfucs
        End Function

        ''' <summary>
        ''' Discards whatever the driver has already received. Any exception, such as the one raised
        ''' when no wrapper is assigned, is swallowed, so callers get no signal of failure.
        ''' </summary>
        Public Sub Flush_RX_Communications()
            Try
                FTDI_conn_wrapper_used.Purge(FTDI.FT_PURGE.FT_PURGE_RX)
            Catch ex As Exception

            End Try
        End Sub

        ''' <summary>
        ''' Creates a fresh worker with cancellation and progress enabled, wires the three handlers
        ''' and starts the loop. The worker raises ProgressChanged and RunWorkerCompleted through
        ''' the synchronization context captured here, so starting from the UI thread lets the toast
        ''' handler touch the form.
        ''' </summary>
        Protected Sub Process_Incoming_Data_Start()
            RX_comms_Worker = New System.ComponentModel.BackgroundWorker
            RX_comms_Worker.WorkerSupportsCancellation = True
            RX_comms_Worker.WorkerReportsProgress = True
            AddHandler RX_comms_Worker.ProgressChanged, AddressOf RX_comms_Worker_ProgressChanged
            AddHandler RX_comms_Worker.DoWork, AddressOf RX_comms_Worker_DoWork
            AddHandler RX_comms_Worker.RunWorkerCompleted, AddressOf RX_comms_Worker_RunWorkerCompleted
            RX_comms_Worker.RunWorkerAsync()
        End Sub

        ''' <summary>
        ''' Only requests cancellation. The loop notices at the top of its next iteration, and the
        ''' worker then completes and disposes itself. Process_Incoming_Data_Start must have run
        ''' first, since the worker field is Nothing until then.
        ''' </summary>
        Protected Sub Process_Incoming_Data_Stop()
            RX_comms_Worker.CancelAsync()
        End Sub

        ''' <summary>
        ''' Receive loop: poll for available bytes, read one, append it to Data_Buffer, and either
        ''' keep collecting a packet whose length is known or test the buffer for a packet start. It
        ''' runs until cancellation is requested. Errors inside an iteration are reported and
        ''' logged, and the loop carries on.
        ''' </summary>
        Private Function RX_comms_Worker_DoWork(sender As Object, e As System.ComponentModel.DoWorkEventArgs)
            Dim UART As System.ComponentModel.BackgroundWorker = CType(sender, System.ComponentModel.BackgroundWorker)
            Dim RX_bytes_available As UInt32 = 0
            Dim Data_Buffer As New List(Of Byte)
            Dim This_Packet_Length As Byte
            Dim Packet_length_set As Boolean = False
            While Not UART.CancellationPending
                Try
                    ' The sleep comes before each poll, so even a continuous stream is read at one
                    ' byte per iteration.
                    Sleep(RX_data_polling_delay_ms)
                    If FTDI_conn_wrapper_used.GetRxBytesAvailable(RX_bytes_available) = FTDI.FT_STATUS.FT_OK Then
                        If RX_bytes_available > 0 Then
                            Dim RX_data(0) As Byte
                            Dim processed_byte_count As UInt32 = 0
                            ' Reads exactly one byte. A non-OK status skips this iteration and
                            ' leaves the buffer unchanged.
                            If FTDI_conn_wrapper_used.Read(RX_data, 1, processed_byte_count) = FTDI.FT_STATUS.FT_OK Then
                                Data_Buffer.Add(RX_data(0))
                                'Have we identified a packet length and are assembling the packet in the RX buffer
                                If Packet_length_set = True Then
                                    'Have we reached the end of data to be removed from the buffer an processed?
                                    If Data_Buffer.Count = This_Packet_Length Then
                                        ' The finished packet is turned into text:
                                        ' GenDef.Hex_String_Prefix followed by every buffered byte
                                        ' in GenDef.FORMAT_hex_value format. LuminaireCommPack
                                        ' parses that text.
                                        Dim cmdResponsePacket As String = GenDef.Hex_String_Prefix
                                        For Each b As Byte In Data_Buffer
                                            cmdResponsePacket += b.ToString(GenDef.FORMAT_hex_value)
                                        Next
                                        'Create the luminaire response packet and parse the data
                                        Dim LuminaireResponsePack As LuminaireCommPack = New LuminaireCommPack(cmdResponsePacket)
                                        'Add parsed packets to list of incoming parsed data
                                        RX_comms_parsedPackets.Add(LuminaireResponsePack)

                                        'Clear up the buffer memory
                                        Data_Buffer.Clear()
                                        ' TrimExcess releases the capacity grown by a long packet,
                                        ' so the buffer does not keep up to 138 bytes' worth
                                        ' between packets.
                                        Data_Buffer.TrimExcess()
                                        'Flag packet no longer being received
                                        Packet_length_set = False
                                    End If
                                Else
                                    'Valid packets are preceded by a byte in the region of 19-138 and contain protocol number 2 at byte 17. Until such a byte is received continually mix the bath of data
                                    'Valid packets are 19-138 bytes in length and also have protocol = 16 so both conditions are required to be set
                                    If Data_Buffer.Count >= 17 Then
                                        ' Sync test as a sliding window. Example: with 17 bytes
                                        ' buffered, index 16 equal to 2 and index 0 equal to 32
                                        ' (0x20), the length locks at 32, and the packet is
                                        ' complete once the buffer holds 32 bytes, counting the
                                        ' length byte itself. If index 0 were 144 or index 16 were
                                        ' 5, the oldest byte is dropped and the test reruns when
                                        ' the next byte brings the count back to 17. The minimum
                                        ' length of 19 exceeds 17, so the equality check above is
                                        ' always reachable.
                                        If (Data_Buffer.Item(16) = 16 Or Data_Buffer.Item(16) = 2) Then
                                            Dim packet_length As Byte = Data_Buffer.Item(0)
                                            'If packet header byte meets criteria then the buffer should be left intact until the rest of the packet is assembled
                                            If packet_length >= 19 And packet_length <= 138 Then
                                                This_Packet_Length = packet_length
                                                Packet_length_set = True
                                            Else
                                                'Remove the first byte in the buffer
                                                Data_Buffer.RemoveAt(0)
                                            End If
                                        Else
                                            'Remove the first byte in the buffer
                                            Data_Buffer.RemoveAt(0)
                                        End If
                                    End If
                                End If
                            End If
                        End If
                    End If
                Catch ex As Exception
                    ' The exception text goes to the UI as a toast through ProgressChanged and is
                    ' also written to the error log. The loop then resumes, so a persistent fault
                    ' repeats roughly every polling interval.
                    UART.ReportProgress(0, ex.Message)
                    LogWriter1.WriteToErrorsLog("process GW comms data - Union variant", ex.Message + vbCrLf + ex.StackTrace)
                End Try
            End While
            ' Marks the run as cancelled, which is what RunWorkerCompleted sees in e.Cancelled.
            e.Cancel = True
        End Function
        ''' <summary>
        ''' UserState carries the exception message passed to ReportProgress. The percentage is
        ''' always 0 and is ignored.
        ''' </summary>
        Private Sub RX_comms_Worker_ProgressChanged(sender As Object, e As System.ComponentModel.ProgressChangedEventArgs)
            My.Forms.FrmMain.ShowToast(CStr(e.UserState))
        End Sub
        ''' <summary>
        ''' The sender is the worker that finished. It is disposed here, although RX_comms_Worker
        ''' still refers to it until the next start.
        ''' </summary>
        Private Sub RX_comms_Worker_RunWorkerCompleted(sender As Object, e As System.ComponentModel.RunWorkerCompletedEventArgs)
            Dim vUARTWorker As System.ComponentModel.BackgroundWorker = CType(sender, System.ComponentModel.BackgroundWorker)
            vUARTWorker.Dispose()
        End Sub

        ''' <summary>
        ''' Send a command to the USB gateway module
        ''' </summary>
        Protected Sub SendCommand2USBGatewayModule(GW_CMD As GenDef.GatewayCommand, Optional TimeToSend As String = "3030", Optional USB_mode_ChangeModuleConfigLock As Boolean = False, Optional USB_mode_ModuleConfigLock As Boolean = True, Optional ModuleCMD As GenDef.ModuleCommand = GenDef.ModuleCommand._DO_NOTHING, Optional NetworkConfigUpdateTimeout_minutes As Byte = 0, Optional NewRFChannel As Byte = 0, Optional NewSID As UInteger = 0, Optional NewProtocolMode As Byte = 0, Optional NewDeviceType As Byte = 1)
            ' The array holds 257 zero-initialised bytes (indices 0 to 256). Only the first l
            ' bytes are sent: 10 in the short layout, 40 in the long one.
            Dim bSendPacket(256) As Byte
            'Initialize the array 
            bSendPacket(1) = 0 '### - label byte 1
            bSendPacket(2) = 0  '### - label byte 2
            bSendPacket(3) = 0  '### - label byte 3
            bSendPacket(4) = 0  '### - label byte 4
            bSendPacket(5) = 6 '### - protocol
            bSendPacket(6) = 3 '### - group
            Dim l As Integer
            ' Short layout is used when neither a config-lock change nor a module command is
            ' requested. Otherwise the 40-byte config layout is built.
            If Not USB_mode_ChangeModuleConfigLock AndAlso ModuleCMD = GenDef.ModuleCommand._DO_NOTHING Then
                ' Example: a software reset sends 10 bytes, namely length 10, four zero label
                ' bytes, protocol 6, group 3, command 0x15, then two zero bytes. Any other gateway
                ' command sends 0x13 in the command position.
                bSendPacket(0) = 10 '### - length (bytes to follow)
                Select Case GW_CMD
                    Case GenDef.GatewayCommand._RESET_SOFTWARE
                        bSendPacket(7) = &H15 '### - command no; Gateway reset software
                    Case Else
                        bSendPacket(7) = &H13 '### - command no; Gateway optimise radios command
                End Select

                bSendPacket(8) = &H0 '### - timeout
                bSendPacket(9) = &H0 '### - unused
                l = 10
            Else
                ' Both config variants share command 0x03 at index 7 and zero-fill up to index 39.
                bSendPacket(0) = 40 '### - length (bytes to follow)
                If USB_mode_ChangeModuleConfigLock Then
                    bSendPacket(7) = &H3 '### - command no; Gateway config command set.
                    bSendPacket(8) = &H6E '### - Gateway config; confirm request
                    ' Inverted mapping: locking sends 0 at index 9, unlocking sends 1.
                    If USB_mode_ModuleConfigLock Then
                        bSendPacket(9) = 0
                    Else
                        bSendPacket(9) = 1
                    End If
                    For x = 10 To 39
                        bSendPacket(x) = 0    '### - unused
                    Next
                Else
                    ' _CANCEL_UPDATE returns without writing anything to the device. A module
                    ' command not listed here leaves index 7 at zero but the packet is still sent.
                    Select Case ModuleCMD
                        Case GenDef.ModuleCommand._CANCEL_UPDATE
                            'nothing to do here
                            Exit Sub
                        Case GenDef.ModuleCommand._UPDATE_NOW
                            bSendPacket(7) = &H3 '### - command no; Gateway config command set.
                        Case GenDef.ModuleCommand._NEW_ID
                            bSendPacket(7) = &H3 '### - command no; Gateway config command set.
                        Case GenDef.ModuleCommand._RESET_DEFAULTS
                            bSendPacket(7) = &H3 '### - command no; Gateway config command set.
                            ' Reset-to-defaults ignores the caller's values and forces channel
                            ' 0x0D, SID 1, protocol mode 0 and device type 1 before the fields
                            ' below are filled.
                            NewRFChannel = &HD
                            NewSID = &H1
                            NewProtocolMode = &H0
                            NewDeviceType = &H1
                    End Select

                    bSendPacket(8) = &H0 '### - network config (no change)
                    bSendPacket(9) = NewRFChannel

                    bSendPacket(10) = &H3 'new protocol mode address
                    bSendPacket(11) = NewProtocolMode

                    bSendPacket(12) = &HE 'new device type address
                    bSendPacket(13) = NewDeviceType

                    ' The SID is split into four bytes, each preceded by a tag byte 0x31 to 0x34,
                    ' least significant byte first. Example, assuming the format yields eight hex
                    ' digits "12345678": index 15 gets 0x78, 17 gets 0x56, 19 gets 0x34 and 21
                    ' gets 0x12. For the reset default SID of 1, index 15 gets 0x01 and the rest
                    ' get 0.
                    Dim Hex_SID As String = NewSID.ToString(GenDef.FORMAT_hex_no4bytes)
                    bSendPacket(14) = &H31
                    bSendPacket(15) = Convert.ToByte(Mid(Hex_SID, 7, 2), 16)
                    bSendPacket(16) = &H32
                    bSendPacket(17) = Convert.ToByte(Mid(Hex_SID, 5, 2), 16)
                    bSendPacket(18) = &H33
                    bSendPacket(19) = Convert.ToByte(Mid(Hex_SID, 3, 2), 16)
                    bSendPacket(20) = &H34
                    bSendPacket(21) = Convert.ToByte(Mid(Hex_SID, 1, 2), 16)

                    For x = 22 To 39
                        bSendPacket(x) = 0   '### - unused
                    Next
                End If
                l = 40
            End If
            'Send the data
            SendBytesToUSBGateway(bSendPacket, l)
        End Sub

        ''' <summary>
        ''' Send a command to a sensor
        ''' </summary>
        Protected Sub SendCommand2WlessNodeFromUSBGatewayModule(CMD As GenDef.Command, Optional Address As String = "FFFFFFFF", Optional TimeToSend As String = "3030", Optional ModuleCMD As GenDef.ModuleCommand = GenDef.ModuleCommand._DO_NOTHING, Optional NetworkConfigUpdateTimeout_minutes As Byte = 0, Optional NewRFChannel As Byte = 0, Optional NewSID As UInteger = 0, Optional NewNID As UInteger = 0)
            ' Builds a packet addressed to a node. The header holds the address, protocol 6, group
            ' 0x11 and "GW:". It is followed by a length byte at index 10 and an encrypted body
            ' starting at index 11, which holds index/value pairs, a checksum and a random leading
            ' byte.
            Dim bSendPacket(256) As Byte
            ' The four address bytes are the hex pairs of ReverseCharPairs' result, taken in
            ' order. Address must therefore yield at least eight hex characters.
            Dim Rev_Address As String = ReverseCharPairs(Address)
            bSendPacket(1) = Convert.ToByte(Mid(Rev_Address, 1, 2), 16)  ' address1
            bSendPacket(2) = Convert.ToByte(Mid(Rev_Address, 3, 2), 16)  ' address1
            bSendPacket(3) = Convert.ToByte(Mid(Rev_Address, 5, 2), 16)  ' address1
            bSendPacket(4) = Convert.ToByte(Mid(Rev_Address, 7, 2), 16)  ' address1
            bSendPacket(5) = 6 'protocol
            bSendPacket(6) = &H11 '### - group
            ' The ASCII characters G, W and : fill indices 7 to 9.
            bSendPacket(7) = Convert.ToByte("G"c)
            bSendPacket(8) = Convert.ToByte("W"c)
            bSendPacket(9) = Convert.ToByte(":"c)
            Dim x As Integer
            'Message body starts with a byte in this packet different from the other (SID high order byte)
            x = 11
            Dim Hex_SID As String = NewSID.ToString(GenDef.FORMAT_hex_no4bytes)
            'Create command body section
            For i = 1 To 11
                Dim a_byte As Byte
                bSendPacket(x) = i
                Select Case i
                    Case 1 'command byte
                        ' The command enum value is stored as a single byte. Case 4 does the same
                        ' for the module command.
                        a_byte = CMD
                    Case 2 '
                        ' The all-F address is the broadcast case and gets 0xAA, while any
                        ' specific address gets 0. With Option Compare Text, "ffffffff" also
                        ' counts as broadcast.
                        If Address = "FFFFFFFF" Then
                            a_byte = &HAA
                        Else
                            a_byte = &H0
                        End If
                    Case 3
                        ' TimeToSend holds two hex pairs, each the code of a hex-digit character.
                        ' Each pair becomes a character, that character is read as one hex digit,
                        ' and the two digits form a byte. Example: "3135" gives 0x31 = '1' and
                        ' 0x35 = '5', so the byte is 1*16+5 = 0x15. The default "3030" gives 0.
                        a_byte = (Convert.ToByte(Convert.ToChar(Convert.ToByte(Mid(TimeToSend, 1, 2), 16)), 16) * 16) + (Convert.ToByte(Convert.ToChar(Convert.ToByte(Mid(TimeToSend, 3, 2), 16)), 16))
                    Case 4 'module command
                        a_byte = ModuleCMD
                    Case 5
                        ' Only the low four bits survive. Example: 20 minutes (0x14) is sent as 4.
                        a_byte = NetworkConfigUpdateTimeout_minutes And &HF
                    Case 6 'new RF channel
                        a_byte = NewRFChannel
                    Case 7 'session ID
                        ' Unlike the gateway command, the SID here goes out most significant byte
                        ' first. Example, assuming eight digits "12345678": fields 7 to 10 carry
                        ' 0x12, 0x34, 0x56 and 0x78.
                        a_byte = Convert.ToByte(Mid(Hex_SID, 1, 2), 16)
                    Case 8 'session ID
                        a_byte = Convert.ToByte(Mid(Hex_SID, 3, 2), 16)
                    Case 9 'session ID
                        a_byte = Convert.ToByte(Mid(Hex_SID, 5, 2), 16)
                    Case 10 'session ID
                        a_byte = Convert.ToByte(Mid(Hex_SID, 7, 2), 16)
                    Case 11 'new network timeout value
                        a_byte = 0
                End Select
                bSendPacket(x + 1) = a_byte
                x += 2
            Next

            'Create length byte section
            Dim lengthbyte As Integer = x
            ' Trace with x = 33 after the loop. lengthbyte is 33, and the checksum goes there.
            ' newX is 35, the number of bytes sent. length_bytes is 33-10+1 = 24, stored at index
            ' 10. ilen is 35, stored at index 0.
            Dim newX As Integer = x + 2
            Dim length_bytes As Integer = lengthbyte - 10 + 1
            bSendPacket(10) = length_bytes
            Dim ilen As Integer = lengthbyte + 1 + 1 'length byte plus the checksum byte
            bSendPacket(0) = ilen

            'Create the random number byte
            Dim i_rand As Byte = New Random().Next(0, 255)
            'Calculate the checksum
            Dim chkSum As Integer = 0
            ' The checksum is the sum of indices 10 to 32 (the length byte plus every pair),
            ' keeping only the low byte. Example: a sum of 0x2F3 stores 0xF3 at index 33.
            For x = 10 To lengthbyte - 1
                chkSum += bSendPacket(x)
            Next
            Dim CheckSum = Convert.ToByte(chkSum And &HFF)
            bSendPacket(lengthbyte) = CheckSum

            ' Buffer2Encrypt has 25 elements. Index 0 gets the random byte, which comes from a new
            ' Random in the range 0 to 254. Indices 1 to 24 get packet bytes 11 to 34, which are
            ' the pairs, the checksum and one trailing zero.
            Dim Buffer2Encrypt(length_bytes) As Byte
            Array.Copy(bSendPacket, 11, Buffer2Encrypt, 1, Buffer2Encrypt.Length - 1)
            Buffer2Encrypt(0) = i_rand
            ' The array sized here is replaced by whatever EncryptBuffer returns.
            Dim TI_buffer(Buffer2Encrypt.Length - 1) As Byte
            'Set the encoded data into the transmitted data 
            TI_buffer = CTU_Encrypt.EncryptBuffer(Buffer2Encrypt)
            ' The encrypted bytes overwrite the plaintext starting at index 11 for the returned
            ' length. The header and the length byte at index 10 stay unencrypted.
            Array.Copy(TI_buffer, 0, bSendPacket, 11, TI_buffer.Length)

            ' Sends indices 0 to 34 (newX = 35 bytes).
            SendBytesToUSBGateway(bSendPacket, newX)
        End Sub

        ''' <summary>
        ''' Writes the first NoBytes2Send bytes in one call. A status other than FT_OK, which is
        ''' zero in the wrapper's enum, is logged, and nothing is returned to the caller.
        ''' </summary>
        Private Sub SendBytesToUSBGateway(ByRef data2send() As Byte, NoBytes2Send As Integer)
            Dim Written As UInt32
            FT_Status = FTDI_conn_wrapper_used.Write(data2send, NoBytes2Send, Written)
            Dim cmdpacket As String = Date.Now + ": CMD: "
            For i = 0 To NoBytes2Send - 1
                cmdpacket += data2send(i).ToString(GenDef.FORMAT_hex_value)
            Next
            If FT_Status <> 0 Then
                LogWriter1.WriteToErrorsLog("Send command", "1 failed to write to device")
            End If
        End Sub


        ''' <summary>
        ''' Full switch to gateway mode. It purges stale input, sets the bit mode with mask 0xF4,
        ''' waits for a '&gt;' prompt, sends 'G', pauses, sets mask 0xFC and sends 'X'. Any failed
        ''' step logs and returns False, and True is returned only after all of them succeed.
        ''' </summary>
        Protected Function Set_MF_Device_to_TinyMesh_gateway_mode() As Boolean

            Try
                ' Purging first keeps bytes received earlier from being mistaken for the prompt
                ' checked below.
                FTDI_conn_wrapper_used.Purge(FTDI.FT_PURGE.FT_PURGE_RX)
            Catch ex As Exception

            End Try

            'Release the CTRL+O+P+N line and give programming module time to reboot
            If FTDI_conn_wrapper_used.SetBitMode(&HF4, &H20) <> FTDI.FT_STATUS.FT_OK Then
                LogWriter1.WriteToErrorsLog("Set_MF_Device_to_TinyMesh_gateway_mode", "failed to set reset on programming interface bit mode")
                Set_MF_Device_to_TinyMesh_gateway_mode = False
                Exit Function
            End If

            'Wait for response from module on serial port
            Dim bytes_to_read As UInt32 = 0
            Dim DeviceResponse As Boolean = False
            ' The prompt wait runs for about two seconds from here. A status error ends it at
            ' once, while a quiet line just times out to False.
            Dim RetryTime As DateTime = Now()
            Do Until (DateDiff(DateInterval.Second, RetryTime, Now) >= 2)
                Dim ftdi_stat As FTDI.FT_STATUS = FTDI_conn_wrapper_used.GetRxBytesAvailable(bytes_to_read)
                If ftdi_stat <> FTDI.FT_STATUS.FT_OK Then
                    LogWriter1.WriteToErrorsLog("Set_MF_Device_to_TinyMesh_gateway_mode", "failed to read incoming serial data")
                    Set_MF_Device_to_TinyMesh_gateway_mode = False
                    Exit Function
                End If
                If bytes_to_read > 0 Then
                    Dim returnBuffer(0) As Byte
                    Dim bytes_read As UInt32 = 0
                    ftdi_stat = FTDI_conn_wrapper_used.Read(returnBuffer, 1, bytes_read)
                    If ftdi_stat <> FTDI.FT_STATUS.FT_OK Then
                        LogWriter1.WriteToErrorsLog("Set_MF_Device_to_TinyMesh_gateway_mode", "failed to read line state")
                        Set_MF_Device_to_TinyMesh_gateway_mode = False
                        Exit Function
                    End If

                    ' Bytes other than '>' are read and discarded, so noise before the prompt is
                    ' tolerated.
                    If returnBuffer(0) = &H3E Then 'ascii >
                        DeviceResponse = True
                        Exit Do
                    End If
                End If
                Sleep(1)
            Loop

            If DeviceResponse = False Then
                Set_MF_Device_to_TinyMesh_gateway_mode = False
                Exit Function
            End If

            '//tell module to boot into bootloader mode
            Dim dwBytewritten As UInt32 = 0
            ' The array has two elements, but only index 0 is written to the device.
            Dim BytestoWrite(1) As Byte
            BytestoWrite(0) = &H47 'ascii G
            If FTDI_conn_wrapper_used.Write(BytestoWrite, 1, dwBytewritten) <> FTDI.FT_STATUS.FT_OK Then
                LogWriter1.WriteToErrorsLog("Set_MF_Device_to_TinyMesh_gateway_mode", "failed to send boot loader activation command")
                Set_MF_Device_to_TinyMesh_gateway_mode = False
                Exit Function
            End If

            ' The 100 ms pause separates the 'G' from the bit-mode change that follows.
            Sleep(100)
            'SET CTRL+O+P+N LOW SO TINYFI BOOTS INTO TINYFI 
            'D0 = TxD  	- no change; i.e. output        	    *
            'D1 = RxD   - no change; i.e. input                 *
            'D2 = CTS 	- no change; i.e. input            	    *
            ' D3 = RTS  	- no change; i.e. output       	    *
            ' D4 = O   -    output - bootload                   *
            'D5 = P   -    output - reset                      *
            ' D6 = N    	- no change; i.e. output         	*
            ' D7 = X    	- no change; i.e. output         	*
            'D4/D5 CHANGED FROM INPUT TO OUTPUT *
            If FTDI_conn_wrapper_used.SetBitMode(&HFC, &H20) <> FTDI.FT_STATUS.FT_OK Then
                LogWriter1.WriteToErrorsLog("Set_MF_Device_to_TinyMesh_gateway_mode", "failed to set reset bit mode")
                Set_MF_Device_to_TinyMesh_gateway_mode = False
                Exit Function
            End If

            ' These last two steps, mask 0xFC then 'X', are the same as LeaveConfigurationMode.
            BytestoWrite(0) = &H58 'ascii X
            If FTDI_conn_wrapper_used.Write(BytestoWrite, 1, dwBytewritten) <> FTDI.FT_STATUS.FT_OK Then
                LogWriter1.WriteToErrorsLog("Set_MF_Device_to_TinyMesh_gateway_mode", "failed to run user code.")
                Set_MF_Device_to_TinyMesh_gateway_mode = False
                Exit Function
            End If
            Set_MF_Device_to_TinyMesh_gateway_mode = True
        End Function

        ''' <summary>
        ''' Performs only the first bit-mode step of the gateway switch (mask 0xF4), with no purge
        ''' and no wait for a prompt. It returns True or False without a declared type.
        ''' </summary>
        Protected Function EnterConfigurationMode()

            'Release the CTRL+O+P+N line and give programming module time to reboot
            FT_Status = FTDI_conn_wrapper_used.SetBitMode(&HF4, &H20)
            If FT_Status <> FTDI.FT_STATUS.FT_OK Then
                LogWriter1.WriteToErrorsLog("Enter configuration mode", "failed to set reset on programming interface bit mode")
                Return False
            End If
            Return True
        End Function

        ''' <summary>
        ''' Sets mask 0xFC and then sends 'X', stopping at the first failure with False. The 'X'
        ''' write matches Send_Xcommand, but here the bit mode is changed first.
        ''' </summary>
        Protected Function LeaveConfigurationMode()
            'SET CTRL+O+P+N LOW SO TINYFI BOOTS INTO TINYFI 
            'D0 = TxD  	- no change; i.e. output        	    *
            'D1 = RxD   - no change; i.e. input                 *
            'D2 = CTS 	- no change; i.e. input            	    *
            ' D3 = RTS  	- no change; i.e. output       	    *
            ' D4 = O   -    output - bootload                   *
            'D5 = P   -    output - reset                      *
            ' D6 = N    	- no change; i.e. output         	*
            ' D7 = X    	- no change; i.e. output         	*
            'D4/D5 CHANGED FROM INPUT TO OUTPUT *
            FT_Status = FTDI_conn_wrapper_used.SetBitMode(&HFC, &H20)
            If FT_Status <> FTDI.FT_STATUS.FT_OK Then
                LogWriter1.WriteToErrorsLog("Leave configuration mode", "failed to set reset bit mode")
                Return False
            End If

            Dim BytestoWrite(0) As Byte
            BytestoWrite(0) = &H58 'ascii X
            Dim dwBytewritten As UInt32 = 0
            FT_Status = FTDI_conn_wrapper_used.Write(BytestoWrite, 1, dwBytewritten)
            If FT_Status <> FTDI.FT_STATUS.FT_OK Then
                LogWriter1.WriteToErrorsLog("Leave configuration mode", "failed to run user code.")
                Return False
            End If
            Return True
        End Function


        ''' <summary>
        ''' Two-step handshake: send 'C', wait for GenDef.Response_to_Channel_Command, send the
        ''' channel number as one byte, then wait for that same response again. True needs both
        ''' responses.
        ''' </summary>
        Protected Function ChangeRFChannel(newChannel As Integer) As Boolean
            ' Accepted range is 1 to 18. For example, 19 or 0 shows a message box and returns
            ' False without touching the device.
            If newChannel >= 19 Or newChannel <= 0 Then
                MsgBox("通道号必须在1-18之间!")
                Return False
            End If
            Dim deviceResponse As Boolean = False
            Dim successfulResponse As Boolean = False
            Dim RetryTime As DateTime = #1/1/2000#
            Dim Response_Buffer As New List(Of Byte)
            Dim BytesRead1 As Integer
            Dim BytesWrite1 As UInt32
            Dim TXData(0) As Byte
            TXData(0) = &H43 'Ascii C
            ' Flushing before 'C' keeps old bytes from being taken as the acknowledgement.
            Flush_RX_Communications()
            RetryTime = Now
            ' A failed write is only logged. The wait below still runs and will normally time out,
            ' returning False.
            FT_Status = FTDI_conn_wrapper_used.Write(TXData, TXData.Length, BytesWrite1)
            If FT_Status <> FTDI.FT_STATUS.FT_OK Then
                LogWriter1.WriteToErrorsLog("New channel", "1 Failed to write to device")
            End If
            ' Bytes other than the expected response are read and dropped. If the first wait ends
            ' without that response, the channel byte is never sent.
            While DateDiff(DateInterval.Second, RetryTime, Now) <= 3
                If FTDI_conn_wrapper_used.GetRxBytesAvailable(BytesRead1) = FTDI.FT_STATUS.FT_OK Then
                    If BytesRead1 > 0 Then
                        Dim readBuffer(0) As Byte
                        Dim bytes_read As UInt32
                        If FTDI_conn_wrapper_used.Read(readBuffer, 1, bytes_read) = FTDI.FT_STATUS.FT_OK Then
                            Dim responseString As String = Encoding.ASCII.GetString(readBuffer)
                            '37 is one of the possible responses to the C command
                            If responseString = GenDef.Response_to_Channel_Command Then
                                deviceResponse = True
                                Exit While
                            End If
                        End If
                    End If
                End If
            End While

            If deviceResponse = False Then
                Return False
            End If

            'send the new channel
            TXData(0) = CByte(newChannel)
            ' The channel goes out as its raw numeric value. For example, channel 13 is sent as
            ' 0x0D, not as the characters "13".
            FT_Status = FTDI_conn_wrapper_used.Write(TXData, TXData.Length, BytesWrite1)
            If FT_Status <> FTDI.FT_STATUS.FT_OK Then
                LogWriter1.WriteToErrorsLog("New channel", "2 Failed to write to device")
            End If

            ' This wait restarts its clock when the channel byte is sent. It runs only while fewer
            ' than about 2 seconds have passed since then.
            RetryTime = Now
            While DateDiff(DateInterval.Second, RetryTime, Now) <= 2
                If FTDI_conn_wrapper_used.GetRxBytesAvailable(BytesRead1) = FTDI.FT_STATUS.FT_OK Then
                    If BytesRead1 > 0 Then
                        Dim readBuffer(0) As Byte
                        Dim bytes_read As UInt32
                        If FTDI_conn_wrapper_used.Read(readBuffer, 1, bytes_read) = FTDI.FT_STATUS.FT_OK Then
                            Dim responseString As String = Encoding.ASCII.GetString(readBuffer)
                            If responseString = GenDef.Response_to_Channel_Command Then
                                'anything other than 37 is an unexpected response
                                successfulResponse = True
                                Exit While
                            End If
                        End If
                    End If
                End If
            End While
            ' deviceResponse is already True at this point, so the result depends on whether the
            ' second response arrived.
            If deviceResponse And successfulResponse = True Then
                Return True
            End If
            Return False
        End Function

        ''' <summary>
        ''' Sends 'S' and collects every byte that differs from GenDef.Response_to_Channel_Command.
        ''' Collection stops when that byte arrives or the wait times out. The result can be empty,
        ''' and on a timeout it holds whatever arrived.
        ''' </summary>
        Protected Function GetRSSI() As Byte()
            Dim RetryTime As DateTime = #1/1/2000#
            Dim Response_Buffer As New List(Of Byte)
            Dim BytesRead1 As Integer
            Dim BytesWrite1 As UInt32
            Dim TXData(0) As Byte
            TXData(0) = &H53 'Ascii S

            RetryTime = Now
            ' The timer starts before the flush, so the flush and the write count against the
            ' wait.
            Flush_RX_Communications()
            FT_Status = FTDI_conn_wrapper_used.Write(TXData, TXData.Length, BytesWrite1)
            If FT_Status <> FTDI.FT_STATUS.FT_OK Then
                LogWriter1.WriteToErrorsLog("Get RSSI", "1 Failed to write to device")
            End If
            While DateDiff(DateInterval.Second, RetryTime, Now) <= 2
                If FTDI_conn_wrapper_used.GetRxBytesAvailable(BytesRead1) = FTDI.FT_STATUS.FT_OK Then
                    If BytesRead1 > 0 Then
                        Dim readBuffer(0) As Byte
                        Dim bytes_read As UInt32
                        If FTDI_conn_wrapper_used.Read(readBuffer, 1, bytes_read) = FTDI.FT_STATUS.FT_OK Then
                            Dim responseString As String = Encoding.ASCII.GetString(readBuffer)
                            '37 is one of the possible responses to the S command
                            If responseString = GenDef.Response_to_Channel_Command Then
                                Exit While
                            Else
                                'the other character is the RSSI value
                                Response_Buffer.Add(readBuffer(0))
                            End If

                        End If
                    End If
                End If
            End While

            Return Response_Buffer.ToArray
        End Function

        ''' <summary>
        ''' Sends '0' and reads nothing back. Any reply stays in the driver's receive buffer for the
        ''' next reader or flush.
        ''' </summary>
        Public Sub ListConfigurationMemory()
            Dim BytesWrittenX As UInt32
            Dim dataOut(0) As Byte
            dataOut(0) = &H30 '0 for list config mem
            FT_Status = FTDI_conn_wrapper_used.Write(dataOut, dataOut.Length, BytesWrittenX)
            If FT_Status <> FTDI.FT_STATUS.FT_OK Then
                LogWriter1.WriteToErrorsLog("List config mem", " failed to write to device")
            End If
        End Sub

        ''' <summary>
        ''' Writes only the 'X' byte, without the bit-mode change that LeaveConfigurationMode
        ''' performs first. A failure is logged and not returned.
        ''' </summary>
        Public Sub Send_Xcommand()
            Dim BytesWrittenX As UInt32
            Dim dataOut(0) As Byte
            dataOut(0) = &H58 'X to exit config mode
            FT_Status = FTDI_conn_wrapper_used.Write(dataOut, dataOut.Length, BytesWrittenX)
            If FT_Status <> FTDI.FT_STATUS.FT_OK Then
                LogWriter1.WriteToErrorsLog("Send X command", " failed to write to device")
            End If
        End Sub


    End Class
End Namespace
