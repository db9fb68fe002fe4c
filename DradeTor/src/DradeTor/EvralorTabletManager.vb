' Talks to the tablet's controller over a 9600-baud serial port. Every 5 s a timer sends an 8-byte
' request frame carrying the buzzer/LED byte and a one-shot command byte. The 8-byte reply is
' reassembled from the port, checked against its checksum and parsed into an EvralorTabletStatus.
' Battery cutoff reports are debounced across replies before New_Status_Received is raised, and
' while the debounce count is climbing or falling the manager sends extra requests at once instead
' of waiting for the timer. The setters only store the mode and command fields that the next
' RequestStatus puts on the wire.
Imports System.IO.Ports
Imports App
Namespace DradeTor
Public Class EvralorTabletManager

    Private com1 As New SerialPort
    ''' <summary>
    ''' Combined LED/buzzer byte sent as byte 2 of every request; unlike _next_command it stays in
    ''' place across requests until it is set again.
    ''' </summary>
    Private _buzzerLedMode As Byte
    ''' <summary>
    ''' Command byte for the next request only: Set_Fan_Mode puts 11 or 12 here and RequestStatus
    ''' returns it to 10 after writing, so a second Set_Fan_Mode call before the next send replaces
    ''' the first.
    ''' </summary>
    Private _next_command As Byte = 10
    Private ReadOnly _commandLock As New Object
    ''' <summary>
    ''' Bytes of the frame being assembled; kept across DataReceived calls so a frame split over two
    ''' reads still completes.
    ''' </summary>
    Private ReadOnly rxData As New List(Of Byte)
    Public Status As EvralorTabletStatus
    Public Event New_Status_Received(_status As EvralorTabletStatus)

    ''' <summary>
    ''' Counts cutoff reports: up by one per cutoff frame, down by one per other frame, never below
    ''' 0, and pinned at _CUTOFF_DEBOUNCE_LIMIT + 1 once the limit is reached.
    ''' </summary>
    Private Battery_CutOff_Debounce As Integer
    Private Const _CUTOFF_DEBOUNCE_LIMIT As Integer = 4


    Private Shared last_bat_voltage As Double
    Private Shared dateFromLastVoltageUpdate As DateTime = New DateTime(2000, 1, 1, 1, 1, 1)

    Private tmrRequestStatus As New Timer
    Private _isActive As Boolean
    Public Property IsActive As Boolean
        Get
            Return _isActive
        End Get
        Set(value As Boolean)
            ' Starting or stopping the timer is the only effect; if the port was not found in New,
            ' no Tick handler was attached, so a running timer sends nothing.
            _isActive = value
            If _isActive Then
                tmrRequestStatus.Start()
            Else
                tmrRequestStatus.Stop()
            End If
        End Set
    End Property

    ''' <summary>
    ''' Buzzer modes of the maintenance tab, in the low nibble (GenDef.TabletBuzzerMode).
    ''' </summary>
    Public Enum OlyTabletBuzzerMode2 As Byte
        OFF = GenDef.TabletBuzzerMode.BuzzerOff
        BEEP = GenDef.TabletBuzzerMode.Beep1PerSec
        BEEP_R = GenDef.TabletBuzzerMode.Beep3PerSec
        BEEP_F = GenDef.TabletBuzzerMode.Beep5PerSec
        BUZZ = GenDef.TabletBuzzerMode.BeepContinuous
    End Enum

    ''' <summary>
    ''' LED modes of the maintenance tab, in the high nibble (GenDef.TabletLedMode).
    ''' </summary>
    Public Enum OlyTabletLedMode2 As Byte
        OFF = GenDef.TabletLedMode.LedOff
        GRN = GenDef.TabletLedMode.LedOn
        ORG = GenDef.TabletLedMode.LedBlinkFast
        R = GenDef.TabletLedMode.LedBlinkSlow
    End Enum

    Private Const _BAT_VOLTAGE_UBOUND As Double = 6.25
    Private Const _BAT_VOLTAGE_LBOUND As Double = 5.5


    ''' <summary>
    ''' The two arguments are ORed without shifting or masking, so the caller must pass the LED
    ''' value already in the high nibble; e.g. &amp;H20 Or &amp;H03 gives &amp;H23. The value goes
    ''' out with the next request.
    ''' </summary>
    Public Sub Set_Buzzer_LED_Mode(Led_HighNibble As Byte, Buzzer_LowNibble As Byte)
        _buzzerLedMode = Led_HighNibble Or Buzzer_LowNibble
    End Sub


    ''' <summary>
    ''' Queues a one-shot fan command for the next RequestStatus; this is the same lock
    ''' RequestStatus holds while it writes the frame and resets the command.
    ''' </summary>
    Public Sub Set_Fan_Mode(fan_enabled As Boolean)

        SyncLock _commandLock
            If fan_enabled Then
                _next_command = 11
            Else
                _next_command = 12
            End If
        End SyncLock


    End Sub
    Public Function Get_Buzzer_LED_Mode() As Byte
        Return _buzzerLedMode
    End Function


    ''' <summary>
    ''' Nothing is opened unless the configured port name is listed on this machine; otherwise no
    ''' Tick handler is attached and no requests are ever sent.
    ''' </summary>
    Public Sub New()
        If My.Computer.Ports.SerialPortNames.Contains(Common_Constants.evralorComPort) Then
            com1.PortName = Common_Constants.evralorComPort
            com1.BaudRate = 9600
            AddHandler com1.DataReceived, AddressOf com1_DataReceived

            Try
                com1.Open()

                tmrRequestStatus.Interval = 5000

                AddHandler tmrRequestStatus.Tick,
                    Sub()
                        ' Mono never raises DataReceived: a reply still waiting is read before the next request.
                        If com1.BytesToRead > 0 Then com1_DataReceived(com1, Nothing)
                        RequestStatus()
                    End Sub
                ' The port is open: the program runs on the tablet, so its status is asked for
                ' every 5 s.
                IsActive = True

            Catch ex As Exception
                ' An Open failure is shown as a toast and logged; the timer is then never started,
                ' because IsActive = True comes after Open inside the Try.
                My.Forms.FrmMain.ShowToast(ex.Message)
                EventTextMapper.LogWriter1.WriteToErrorsLog(Common_Constants.errorToastTitle, ex.Message & vbCrLf & ex.StackTrace)
            End Try
        End If


    End Sub


    ''' <summary>
    ''' Reads all pending bytes into rxData. When a full frame is left at the end of the read, it
    ''' checks and parses that frame, updates the cutoff debounce and raises New_Status_Received.
    ''' </summary>
    Private Sub com1_DataReceived(sender As Object, e As SerialDataReceivedEventArgs)

        Dim data As New List(Of Byte)

        ' The status timer also calls this on the UI thread, so the bytes are gathered under a lock,
        ' let go before the status is raised: its handler Invokes onto the UI thread.
        SyncLock rxData
            While com1.BytesToRead > 0
                Dim currByte As Byte = CByte(com1.ReadByte)

                If rxData.Count = 8 Then
                    rxData.Clear()
                End If

                ' An &HAA byte starts a new frame only outside a frame. A header whose second byte is
                ' not &H55 is discarded.
                If rxData.Count = 1 AndAlso currByte <> &H55 Then
                    ' E.g. for the bytes AA AA 55, the second AA clears the list and, as the count
                    ' is then 0, starts a new frame, so the stream resyncs on the real header.
                    rxData.Clear()
                End If

                If rxData.Count = 0 Then
                    If currByte = &HAA Then
                        rxData.Add(currByte)
                    End If
                Else
                    rxData.Add(currByte)
                End If

            End While

            ' rxData is kept between events and only what is left after the loop is checked. Earlier
            ' frames in the same read are dropped.
            If rxData.Count = 8 Then
                data.AddRange(rxData)
                rxData.Clear()
            End If
        End SyncLock

        If data.Count = 8 Then
            If data(0) = &HAA And data(1) = &H55 Then
                Dim new_status As EvralorTabletStatus = GetValidStatusIfExists(data.ToArray)

                ' A checksum mismatch yields Nothing, so the frame is dropped without touching the
                ' debounce count or raising the event.
                If new_status IsNot Nothing Then
                    If new_status.Battery_Cutoff = True Then
                        Battery_CutOff_Debounce += 1
                        ' Worked: four cutoff frames in a row take the count 1, 2, 3, 4; on the
                        ' fourth it is pinned at 5 and After_Debounce_CutOff is set, and each
                        ' later cutoff frame keeps it at 5.
                        If Battery_CutOff_Debounce >= _CUTOFF_DEBOUNCE_LIMIT Then
                            Battery_CutOff_Debounce = _CUTOFF_DEBOUNCE_LIMIT + 1
                            If new_status.After_Debounce_CutOff = False Then
                                new_status.After_Debounce_CutOff = True
                            End If
                        End If

                    Else
                        ' Each non-cutoff frame takes the count one step back, never below 0; from
                        ' the pinned 5 it takes five such frames to reach 0.
                        If Battery_CutOff_Debounce <> 0 Then
                            Battery_CutOff_Debounce -= 1
                        End If

                        If (Not Battery_CutOff_Debounce) <> 0 AndAlso new_status.After_Debounce_CutOff = True Then
                            new_status.After_Debounce_CutOff = False
                        End If
                    End If


                    RaiseEvent New_Status_Received(new_status)

                    'Extra protection : If CutOff debouncer not set to value over _CUTOFF_DEBOUNCE_LIMIT, 
                    'keep sending status requests until it is, in order to ensure that the widget goes to cutoff mode

                    If Battery_CutOff_Debounce > 0 And Battery_CutOff_Debounce < _CUTOFF_DEBOUNCE_LIMIT + 1 Then
                        RequestStatus()
                    End If

                End If
            End If
        End If

    End Sub

    ''' <summary>
    ''' Builds the request AA 55, mode byte, command byte, three zero bytes, checksum. Worked: with
    ''' mode 0 and command 10, the sum is 170 + 85 + 10 = 265, and 265 And &amp;HFF gives &amp;H09.
    ''' If the port is closed nothing is sent and any queued command stays in place.
    ''' </summary>
    Public Sub RequestStatus()
        SyncLock _commandLock
            If com1.IsOpen Then
                Dim send_buffer(7) As Byte

                send_buffer(0) = &HAA
                send_buffer(1) = &H55
                send_buffer(2) = Me._buzzerLedMode
                send_buffer(3) = Me._next_command
                send_buffer(4) = 0
                send_buffer(5) = 0
                send_buffer(6) = 0
                send_buffer(7) = CalculateCrc(send_buffer)

                com1.Write(send_buffer, 0, send_buffer.Length)

                ' Resetting after the write sends a fan command once; doing it inside the lock
                ' stops a Set_Fan_Mode call from landing between the write and the reset and being
                ' lost.
                Me._next_command = 10
            End If
        End SyncLock

    End Sub


    Public Sub SetBuzzerMode()


    End Sub
    Public Sub SetFaultLedMode()


    End Sub
    ''' <summary>
    ''' Reports a tablet when an object is held in the Status field, and a PC when it is Nothing.
    ''' </summary>
    Public Sub CheckIfAppOnTabletAndSetGUI()

        If Me.Status IsNot Nothing Then
            MessageBox.Show(EventTextMapper.ixneriaRunningOnEvralorTablet)
        Else
            MessageBox.Show(EventTextMapper.ixneriaRunningOnPC)

        End If

    End Sub

    ''' <summary>
    ''' Sum of every byte except the last, kept to its low 8 bits; the last byte is the checksum
    ''' slot, both when sending and when checking.
    ''' </summary>
    Private Function CalculateCrc(byteList() As Byte) As Byte
        Dim crc As Integer = 0
        For i As Integer = 0 To byteList.Length - 2
            crc += byteList(i)
        Next
        Return Convert.ToByte(crc And &HFF)
    End Function


    ''' <summary>
    ''' Compares the computed sum with byte 7; only a match yields a parsed status, otherwise
    ''' Nothing.
    ''' </summary>
    Private Function GetValidStatusIfExists(byteList() As Byte) As EvralorTabletStatus

        If CalculateCrc(byteList) = byteList(7) Then
            Return (New EvralorTabletStatus(byteList))
        Else
            Return Nothing
        End If
    End Function

    ''' <summary>
    ''' One parsed reply: byte 2 holds flag bits, bytes 3 and 4 the voltage's whole and hundredths
    ''' parts, and byte 5 the firmware number.
    ''' </summary>
    Public Class EvralorTabletStatus

        Public ReadOnly Property Last_status_received_timestamp
        Public Property InEmergency As Boolean

        Public Property Battery_Connected As Boolean = True
        Public Property Battery_Charging As Boolean
        Public Property Battery_Cutoff As Boolean

        Public Property Button2_Pressed As Boolean
        Public Property Button1_Pressed As Boolean

        Private Const lowPassFilterFactor As Double = 0.92004444529747086751
        Private bat_voltage As Double
        Private ADC_Avg As Integer
        Public ReadOnly Property Battery_Voltage As Double
            Get
                Return bat_voltage
            End Get
        End Property
        Public ReadOnly Property Battery_Voltage_With_Char As String
            Get
                Return Battery_Voltage.ToString() + VOLT_CHAR
            End Get
        End Property

        ''' <summary>
        ''' At or above 6.25 V gives 100 and at or below 5.5 V gives 0; between them
        ''' EventTextMapper.MapSmallRangeToBig maps the range 5.5–6.25 onto 0–100.
        ''' </summary>
        Public ReadOnly Property Battery_Level_Percentage As Integer
            Get
                Dim percentage As Integer = 0
                If Battery_Voltage >= _BAT_VOLTAGE_UBOUND Then
                    percentage = 100
                ElseIf Battery_Voltage <= _BAT_VOLTAGE_LBOUND Then
                    percentage = 0
                Else
                    percentage = EventTextMapper.MapSmallRangeToBig(_BAT_VOLTAGE_LBOUND, _BAT_VOLTAGE_UBOUND, 0, 100, Battery_Voltage)
                End If

                Return percentage
            End Get
        End Property
        Public ReadOnly Property Battery_Level_Percentage_WithChar As String
            Get
                Return Battery_Level_Percentage & "%"
            End Get
        End Property

        Public ReadOnly Property Firmware_Version As String
        ''' <summary>
        ''' Set by the manager, not by the constructor; the manager sets it True once the cutoff
        ''' count reaches its limit.
        ''' </summary>
        Public Property After_Debounce_CutOff As Boolean = False
        ''' <summary>
        ''' The parameterless form keeps the defaults: Battery_Connected True and every other flag
        ''' False.
        ''' </summary>
        Public Sub New()

        End Sub

        ''' <summary>
        ''' Reads bytes 2 to 5 of the frame; the manager passes only 8-byte frames whose checksum
        ''' matched.
        ''' </summary>
        Public Sub New(status_bytes() As Byte)
            Dim data0 As Byte = CByte(status_bytes(2))
            Dim Vhigh As UInt32 = status_bytes(3)
            Dim Vlow As UInt32 = status_bytes(4)
            Dim firmware_byte As Byte = CByte(status_bytes(5))

            If (data0 And &H1) Then 'Tablet is in standby mode when bit 0 is set
                Me.InEmergency = False
            Else    'Tablet is in Emergency mode when bit 0 is reset
                Me.InEmergency = True
            End If

            If (data0 And &H2) Then ' Battery is connected when bit 1 is set
                Me.Battery_Connected = True
            Else ' Battery is not connected when bit 1 is reset
                Me.Battery_Connected = False
            End If


            ' Battery status
            ' Battery is charging when bit 2 is set
            ' Battery is not charging when bit 2 is reset
            If (data0 And &H4) Then
                Me.Battery_Charging = True

            End If


            ' Bit 3 marks a cutoff report, which the manager debounces before acting on it. Like
            ' the bits after it, it is only ever set to True here and relies on the False default
            ' otherwise.
            If (data0 And &H8) Then
                Me.Battery_Cutoff = True
            End If

            If (data0 And &H10) Then 'Button 2 is pressed down
                Me.Button2_Pressed = True
            End If

            If (data0 And &H20) Then 'Button 1 is pressed down
                Me.Button1_Pressed = True
            End If


            Me._Last_status_received_timestamp = DateTime.Now

            ' Worked: Vhigh 6 and Vlow 12 give 6 + 0.12 = 6.12 V, which Battery_Level_Percentage
            ' places between its two bounds.
            bat_voltage = (Vhigh + (Vlow * 0.01))

            Me._Firmware_Version = String.Format(VERSION_V, firmware_byte.ToString())
        End Sub

        Public Overrides Function ToString() As String
            Return String.Format("Last_status_received: {0}, InEmergency: {1}, Battery_Connected: {2}, Battery_Charging: {3}, Battery_Cutoff: {4}, Button_pressed: {5}, Bat_voltage: {6}, Bat_level_percent: {7}",
                                 Last_status_received_timestamp, InEmergency, Battery_Connected, Battery_Charging, Battery_Cutoff, Button2_Pressed, Battery_Voltage, Battery_Level_Percentage)
        End Function

        ''' <summary>
        ''' Copies only the voltage and charging state; the flags, buttons, timestamp and firmware
        ''' of this instance stay as they were.
        ''' </summary>
        Public Sub GetValuesFromOtherStatus(otherStatus As EvralorTabletStatus)
            Me.bat_voltage = otherStatus.Battery_Voltage
            Me.Battery_Charging = otherStatus.Battery_Charging
        End Sub

    End Class
End Class
End Namespace
