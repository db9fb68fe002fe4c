' Decodes a luminaire status message into readable values. The message arrives as a byte array of
' identifier/value pairs. The constructor stores each value as a two-digit hex string under its
' identifier, then unpacks the status byte into boolean flags. The display properties parse those
' hex strings again on every read, so a field missing from the message reads as zero or as
' Not_Available, depending on the getter. Stored flag properties raise PropertyChanged for bound
' views, while Resolved_* properties recompute matching flags straight from the flag bytes. Option
' Compare Text makes string equality here case-insensitive, and LumsListImagesComparer sorts grid
' rows by the status icon a column shows.
Option Compare Text

Imports System.ComponentModel
Imports App

Namespace DradeTor
<Serializable>
Public Class LuminaireStatus
    Implements INotifyPropertyChanged
    Public Event PropertyChanged As PropertyChangedEventHandler Implements INotifyPropertyChanged.PropertyChanged
    ''' <summary>
    ''' Each setter below calls this on every assignment, even when the value is unchanged, and
    ''' passes a IxneriaStatusString constant as the property name rather than the property's own name,
    ''' so listeners must match on those strings. Setters run from the constructor raise with no
    ''' subscribers yet, which does nothing.
    ''' </summary>
    Private Sub NotifyPropertyChanged(ByVal info As String)
        ' Raise the PropertyChanged event, passing the name of the property whose value has changed.
        RaiseEvent PropertyChanged(Me, New PropertyChangedEventArgs(info))

    End Sub

    'proprietes : objet contenant tous les messages
    Public Property RSSI As Integer

    Public Property NetworkLevel As UInteger

    Public Property HopCounter As UInteger

    Public Property MessageCounter As UInteger

    Public Property LatencyCounter As UInteger


    <JsonPersistenceAttrib>
    Public Property Last_status_received_timestamp As Date

    ''' <summary>
    ''' Raw status byte as hex; the constructor splits it into the eight flags Maintained through
    ''' Mains_Fault.
    ''' </summary>
    Public Property StatusHex As String 'status de la ixneria


    <JsonPersistenceAttrib>
    Public Property Maintained As Boolean

    <JsonPersistenceAttrib>
    Public Property Battery_Charging As Boolean

    <JsonPersistenceAttrib>
    Public Property Battery_Test_Running As Boolean
        Set(ByVal value As Boolean)
            _battery_test_running = value
            NotifyPropertyChanged(IxneriaStatusString.Battery_Test_Running)
        End Set
        Get
            Return _battery_test_running
        End Get
    End Property
    Private _battery_test_running As Boolean

    <JsonPersistenceAttrib>
    Public Property Lamp_Test_Running As Boolean
        Set(ByVal value As Boolean)
            _lamp_test_running = value
            NotifyPropertyChanged(IxneriaStatusString.Lamp_Test_Running)
        End Set
        Get
            Return _lamp_test_running
        End Get
    End Property
    Private _lamp_test_running As Boolean

    <JsonPersistenceAttrib>
    Public Property Battery_Capacity_Fault As Boolean
        Set(ByVal value As Boolean)
            _battery_capacity_fault = value
            NotifyPropertyChanged(IxneriaStatusString.Battery_Capacity_Fault)
        End Set
        Get
            Return _battery_capacity_fault
        End Get
    End Property
    Private _battery_capacity_fault As Boolean

    <JsonPersistenceAttrib>
    Public Property Lamp_Fault As Boolean
        Set(ByVal value As Boolean)
            _lamp_fault = value
            NotifyPropertyChanged(IxneriaStatusString.Lamp_Fault)
        End Set
        Get
            Return _lamp_fault
        End Get
    End Property
    Private _lamp_fault As Boolean

    <JsonPersistenceAttrib>
    Public Property Charger_Fault As Boolean
        Set(ByVal value As Boolean)
            _charger_fault = value
            NotifyPropertyChanged(IxneriaStatusString.Charger_Fault)
        End Set
        Get
            Return _charger_fault
        End Get
    End Property
    Private _charger_fault As Boolean

    <JsonPersistenceAttrib>
    Public Property Mains_Fault As Boolean
        Set(ByVal value As Boolean)
            _mainsFault = value
            NotifyPropertyChanged(IxneriaStatusString.Mains_Fault)
        End Set
        Get
            Return _mainsFault
        End Get
    End Property
    Private _mainsFault As Boolean

    ''' <summary>
    ''' Stored value that the constructor never sets, unlike ForcedEmergency below, which is
    ''' recomputed from Module_Type_And_Flags_Hex on each read.
    ''' </summary>
    Public Property In_Forced_Emergency As Boolean 'forcedEmergency
        Set(ByVal value As Boolean)
            _inForcedEmergency = value
            NotifyPropertyChanged(IxneriaStatusString.In_Forced_Emergency)
        End Set
        Get
            Return _inForcedEmergency
        End Get
    End Property
    Private _inForcedEmergency As Boolean

    Public ReadOnly Property ForcedEmergency As Boolean
        Get 'Version inversée par rapport à Ph
            ' Under Option Strict Off the masked byte counts as True when nonzero; a missing
            ' Module_Type_And_Flags_Hex converts to 0 and so reads False.
            If Convert.ToByte(Module_Type_And_Flags_Hex, 16) And BIT5 Then
                Return True
            Else
                Return False
            End If
        End Get
    End Property

    ''' <summary>
    ''' Each *_Hex property holds one pair's value byte as two lowercase hex digits, as written by
    ''' the constructor, or Nothing when the message lacked that identifier.
    ''' </summary>
    Public Property Battery_Voltage_Hex As String
    Public Property Charge_Current_Hex As String
    Public Property Lamp_Current_Hex As String
    Public Property Autonomy_Hex As String
    Public Property Version_High_Hex As String
    Public Property Version_Low_Hex As String
    Public Property Luminary_Model_High_And_Flags_Hex As String
    Public Property Luminary_Model_Low_Hex As String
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
    Public Property Dimming_Level_Hex As String


    <JsonPersistenceAttrib>
    Public ReadOnly Property Battery_Voltage As String
        Get
            ' "7b" parses to 123 and divides to the Double 12.3, so the decimal separator follows
            ' the current culture before the unit text is appended.
            Return (Convert.ToInt32(Battery_Voltage_Hex, 16) / 10) & IxneriaStatusString.Battery_Voltage_unit
        End Get
    End Property
    <JsonPersistenceAttrib>
    Public ReadOnly Property Charge_Current As String
        Get
            ' "0c" parses to 12 and scales to "120" plus the unit; with no null check, a missing
            ' byte gives 0.
            Return (Convert.ToInt32(Charge_Current_Hex, 16) * 10) & IxneriaStatusString.Charge_Current_unit
        End Get
    End Property
    <JsonPersistenceAttrib>
    Public ReadOnly Property Lamp_Current As String
        Get
            Dim highCurrent As Boolean = False
            ' The flag comes from BIT4 of the model/flags byte and picks the scale: "0c" gives
            ' 1200 with the flag set and 120 without it. The charge-current unit text is reused
            ' for both.
            If Resolved_FLAG_HIGH_CURRENT_FLAG Then
                highCurrent = True
            End If
            If highCurrent Then
                Return (Convert.ToInt32(Lamp_Current_Hex, 16) * 100) & IxneriaStatusString.Charge_Current_unit
            Else
                Return (Convert.ToInt32(Lamp_Current_Hex, 16) * 10) & IxneriaStatusString.Charge_Current_unit
            End If
        End Get
    End Property

    <JsonPersistenceAttrib>
    Public ReadOnly Property Autonomy As String
        Get
            ' Option Compare Text makes this comparison case-insensitive. Otherwise "18" parses to
            ' 24 and becomes 120 followed by the minutes text.
            If Autonomy_Hex = IxneriaStatusString.Undefined Then
                Return IxneriaStatusString.Not_Available
            Else
                Return (Convert.ToInt32(Autonomy_Hex, 16) * 5) & EventTextMapper.minutes
            End If
        End Get
    End Property


    <JsonPersistenceAttrib>
    Public ReadOnly Property Version As String
        Get
            ' Both version bytes are needed; if either one is missing, the combined number cannot
            ' be built.
            If Version_High_Hex Is Nothing OrElse Version_Low_Hex Is Nothing Then
                Return IxneriaStatusString.Not_Available
            Else
                Dim intval As Int32
                ' << binds tighter than Or, so the high byte is shifted first: high "30" and low
                ' "39" give 0x3039 = 12345.
                intval = Convert.ToInt32(Version_High_Hex, 16) << 8 Or Convert.ToInt32(Version_Low_Hex, 16)
                ' The largest possible value is 65535, so the padded text always has exactly five
                ' digits. These are split 1/2/2; 12345 becomes "1", "23", "45".
                Dim formattedString As String = intval.ToString().PadLeft(5, "0")
                Return String.Format(IxneriaStatusString.MajorMinorRevision, formattedString(0), formattedString(1) & formattedString(2), formattedString(3) & formattedString(4))
            End If
        End Get
    End Property

    <JsonPersistenceAttrib>
    Public ReadOnly Property Luminary_Model As String
        Get
            If Luminary_Model_High_And_Flags_Hex Is Nothing OrElse Luminary_Model_Low_Hex Is Nothing Then
                Return IxneriaStatusString.Not_Available
            Else
                Dim lowModel As Byte
                Dim highModel As Byte
                lowModel = Convert.ToByte(Luminary_Model_Low_Hex, 16)
                ' Only part of this byte belongs to the model number; the same byte also carries
                ' the BIT4 to BIT7 flags read by the Resolved_* properties.
                highModel = ExtractLowBits(Convert.ToByte(Luminary_Model_High_And_Flags_Hex, 16), 2)
                ' highModel * 256 is computed as Integer, so it cannot overflow a Byte. A low byte
                ' "2a" (42) with a high part of 1 yields "298".
                Return CStr(lowModel + highModel * 256)
            End If
        End Get
    End Property


    ''' <summary>
    ''' There is no null check; a missing model/flags byte converts to 0 and reads False, which
    ''' selects the low-current scale in Lamp_Current.
    ''' </summary>
    Public ReadOnly Property Resolved_FLAG_HIGH_CURRENT_FLAG As Boolean
        Get
            If Convert.ToByte(Luminary_Model_High_And_Flags_Hex, 16) And BIT4 Then
                Return True
            Else
                Return False
            End If
        End Get
    End Property

    ''' <summary>
    ''' Stored flag that the constructor never sets; Resolved_BATTERY_FAULT_FLAG below derives its
    ''' value from BIT5 of the model/flags byte.
    ''' </summary>
    <JsonPersistenceAttrib>
    Public Property BATTERY_FAULT As Boolean
        Set(ByVal value As Boolean)
            _battery_fault = value
            NotifyPropertyChanged(IxneriaStatusString.BATTERY_FAULT)
        End Set
        Get
            Return _battery_fault
        End Get
    End Property
    Private _battery_fault As Boolean

    Public ReadOnly Property Resolved_BATTERY_FAULT_FLAG As Boolean
        Get
            If Convert.ToByte(Luminary_Model_High_And_Flags_Hex, 16) And BIT5 Then
                Return True
            Else
                Return False
            End If
        End Get
    End Property

    <JsonPersistenceAttrib>
    Public Property BATTERY_CUT_OFF_STATUS As Boolean
        Set(ByVal value As Boolean)
            _battery_cut_off_status = value
            NotifyPropertyChanged(IxneriaStatusString.BATTERY_CUT_OFF_STATUS)
        End Set
        Get
            Return _battery_cut_off_status
        End Get
    End Property
    Private _battery_cut_off_status As Boolean

    ''' <summary>
    ''' Reads BIT6 of the same model/flags byte that BATTERY_CUT_OFF_STATUS is stored beside; the
    ''' two are not linked automatically.
    ''' </summary>
    Public ReadOnly Property Resolved_BATTERY_CUT_OFF_STATUS As Boolean
        Get
            If Convert.ToByte(Luminary_Model_High_And_Flags_Hex, 16) And BIT6 Then
                Return True
            Else
                Return False
            End If
        End Get
    End Property

    ''' <summary>
    ''' Plain auto-property with no change notification, unlike its siblings;
    ''' Resolved_INHIBIT_ENABLE reads BIT7 of the model/flags byte separately.
    ''' </summary>
    Public Property _INHIBIT_ENABLE As Boolean
    Public ReadOnly Property Resolved_INHIBIT_ENABLE As Boolean
        Get
            If Convert.ToByte(Luminary_Model_High_And_Flags_Hex, 16) And BIT7 Then
                Return True
            Else
                Return False
            End If
        End Get
    End Property


    ''' <summary>
    ''' Stored and notified; Resolved_SPI_Comm_Error recomputes it from BIT7 of the module
    ''' type/flags byte.
    ''' </summary>
    <JsonPersistenceAttrib>
    Public Property SPI_Comm_Error As Boolean
        Set(ByVal value As Boolean)
            _spi_comm_error = value
            NotifyPropertyChanged(IxneriaStatusString.SPI_Comm_Error)
        End Set
        Get
            Return _spi_comm_error
        End Get
    End Property
    Private _spi_comm_error As Boolean


    <JsonPersistenceAttrib>
    Public ReadOnly Property Resolved_SPI_Comm_Error As Boolean
        Get
            If Convert.ToByte(Module_Type_And_Flags_Hex, 16) And BIT7 Then
                Return True
            Else
                Return False
            End If
        End Get
    End Property


    <JsonPersistenceAttrib>
    Public ReadOnly Property Module_Version As String
        Get
            If Module_Version_Hex Is Nothing Then
                Return IxneriaStatusString.Not_Available
            Else
                Dim intval As Int32
                intval = Convert.ToInt32(Module_Version_Hex, 16)
                Dim str As String
                str = intval.ToString()

                ' A byte is at most 255, so the decimal text has at most three digits. "7b" (123)
                ' splits into major "1" and minor "23".
                If str.Length > 2 Then

                    Dim lessSignificantDigits As String
                    lessSignificantDigits = str.Substring(str.Length - 2)

                    str = str.Remove(str.Length - 2)

                    Dim mostSignificantDigits As String
                    mostSignificantDigits = str

                    Return String.Format(IxneriaStatusString.MajorMinor, mostSignificantDigits, lessSignificantDigits)
                Else
                    ' One- or two-digit values such as "09" (9) get More_Zeros_In_String as the
                    ' major part, with the digits as the minor part.
                    Return String.Format(IxneriaStatusString.MajorMinor, IxneriaStatusString.More_Zeros_In_String, str)
                End If
            End If
        End Get
    End Property


    <JsonPersistenceAttrib>
    Public ReadOnly Property Module_Type As Integer
        Get
            ' Always 0 whatever the message contained.
            Return 0
        End Get
    End Property


    Public ReadOnly Property RSSI_with_Unit As String
        Get
            Return String.Format(IxneriaStatusString.Rssi_with_its_unit, RSSI)
        End Get
    End Property

    <JsonPersistenceAttrib>
    Public ReadOnly Property TimeToSend As String
        Get
            ' There is no null check, so a missing byte gives 0. "3c" yields 60 followed by the
            ' unit text.
            Return (Convert.ToInt32(TimeToSend_Hex, 16)) & IxneriaStatusString.time_to_send_with_unit
        End Get
    End Property


    <JsonPersistenceAttrib>
    Public Property Has_Wrong_Luminaire_Type As Boolean
        Set(ByVal value As Boolean)
            _has_wrong_luminaire_type = value
            ' Notifies under the Wrong_Luminaire_Type key, which differs from the property name.
            NotifyPropertyChanged(IxneriaStatusString.Wrong_Luminaire_Type)
        End Set
        Get
            Return _has_wrong_luminaire_type
        End Get
    End Property
    Private _has_wrong_luminaire_type As Boolean


    ''' <summary>
    ''' Returns False whenever the check is disabled. Otherwise the test is strictly less-than: RSSI
    ''' -95 with limit -90 gives True, and RSSI -90 gives False.
    ''' </summary>
    Public Function IsRssiLevelLow(checkEnabled As Boolean, lowLimit As Integer) As Boolean
        If checkEnabled = False Then
            Return False
        End If
        If RSSI < lowLimit Then 'RSSI is always negative, also for 'Lower' levels
            Return True
        Else
            Return False
        End If
    End Function

    ''' <summary>
    ''' Holds a result set from outside; IsRssiLevelLow computes the condition but never assigns
    ''' this property. Notification uses the RSSI_LEVEL key.
    ''' </summary>
    Public Property HasLowRSSI As Boolean
        Set(ByVal value As Boolean)
            _hasLowRssi = value
            NotifyPropertyChanged(IxneriaStatusString.RSSI_LEVEL)
        End Set
        Get
            Return _hasLowRssi
        End Get
    End Property
    Private _hasLowRssi As Boolean


    <JsonPersistenceAttrib>
    Public ReadOnly Property FullyCharged As Boolean
        Get
            ' Derived only from three stored status flags; neither battery voltage nor Mains_Fault
            ' takes part.
            If Battery_Charging = False AndAlso
                Battery_Capacity_Fault = False AndAlso
                Charger_Fault = False Then

                Return True
            Else
                Return False
            End If
        End Get
    End Property


    Public ReadOnly Property SID_Indication As UInt32
        Get
            ' If any of the four bytes is missing, the result is 0 rather than a partial value.
            If SID0_Hex Is Nothing OrElse
               SID1_Hex Is Nothing OrElse
               SID2_Hex Is Nothing OrElse
               SID3_Hex Is Nothing Then

                Return 0
            Else
                ' SID0 is the least significant byte. The Double literals make the arithmetic
                ' floating-point and CUInt brings it back, and four bytes always fit UInt32.
                ' SID3..SID0 = "01","02","03","04" gives 16909060.
                Return CUInt(CUInt(CUInt(Convert.ToUInt32(SID0_Hex, 16) +
                       Convert.ToUInt32(SID1_Hex, 16) * 256.0) +
                       Convert.ToUInt32(SID2_Hex, 16) * 65536.0) +
                       Convert.ToUInt32(SID3_Hex, 16) * 16777216.0)
            End If
        End Get
    End Property


    <JsonPersistenceAttrib>
    Public ReadOnly Property RF_Channel As UInt32
        Get
            ' A missing channel byte reads as 0.
            If RFChannel_Hex Is Nothing Then
                Return 0
            Else
                Return Convert.ToUInt32(RFChannel_Hex, 16)
            End If
        End Get
    End Property


    <JsonPersistenceAttrib>
    Public ReadOnly Property RC1181_FW_Version As String
        Get
            Try 'Version en 2 octets pour le protocole Telensa mais seulement 1 pour le Adeunis
                ' Any parse failure below lands in the Catch and also yields Not_Available.
                If (RC1181_FW_Version_high_Hex Is Nothing) OrElse (RC1181_FW_Version_low_Hex Is Nothing) Then
                    Return IxneriaStatusString.Not_Available
                Else
                    Dim high As Int32
                    Dim low As Int32
                    high = Convert.ToInt32(RC1181_FW_Version_high_Hex, 16)
                    low = Convert.ToInt32(RC1181_FW_Version_low_Hex, 16)

                    ' Values up to 7 print as plain major/minor with the low byte padded: high 3
                    ' and low 5 give "3" and "05".
                    If high <= 7 Then
                        Return String.Format(IxneriaStatusString.MajorMinor, high.ToString(), low.ToString().PadLeft(2, "0"))
                    Else
                        Dim byteMinor As Byte
                        Dim letter As Byte
                        ' Above 7, the low three bits are the minor digit and the upper five bits,
                        ' shifted down, offset from ASCII &H61. High 0x09 gives minor 1 and letter
                        ' 'b', so with low 5 the result is "1", "b", "05".
                        byteMinor = high And &H7
                        letter = high And &HF8
                        letter = letter >> 3
                        letter = letter + &H61
                        Dim lettre As String
                        Dim convData(0) As Byte
                        convData(0) = letter
                        lettre = System.Text.Encoding.ASCII.GetChars(convData)
                        Return String.Format(IxneriaStatusString.MajorMinorCarac, byteMinor.ToString(), lettre, low.ToString().PadLeft(2, "0"))
                    End If

                End If
            Catch ex As Exception
                Return IxneriaStatusString.Not_Available
            End Try

        End Get
    End Property


    Public ReadOnly Property LampTestMade As Boolean
        Get 'Version inversée par rapport à Ph
            ' Reads BIT6 of the module type/flags byte; a missing byte converts to 0 and gives
            ' False.
            If Convert.ToByte(Module_Type_And_Flags_Hex, 16) And BIT6 Then
                Return True
            Else
                Return False
            End If
        End Get
    End Property


    Public Sub New()
        'for serialization

    End Sub

    ''' <summary>
    ''' lumMessage must hold identifier/value byte pairs, so an odd length makes the read at i + 1
    ''' throw IndexOutOfRangeException. Unknown identifiers are skipped, and a repeated identifier
    ''' keeps its last value.
    ''' </summary>
    Public Sub New(ByVal lumMessage() As Byte, ByVal _rssi As Integer, ByVal _networkLevel As UInteger, ByVal _hopCounter As UInteger, ByVal _messageCounter As UInteger, ByVal _latencyCounter As UInteger)

        RSSI = _rssi
        NetworkLevel = _networkLevel
        HopCounter = _hopCounter
        MessageCounter = _messageCounter
        LatencyCounter = _latencyCounter

        For i As Integer = 0 To lumMessage.Length - 1 Step 2
            Dim param As String
            ' "x2" gives two lowercase hex digits, so 10 becomes "0a"; the getters parse this back
            ' with base 16.
            param = lumMessage(i + 1).ToString("x2")


            Select Case lumMessage(i)

                Case Ixneria_Status_Fields_Identifiers.STATUS
                    StatusHex = param

                Case Ixneria_Status_Fields_Identifiers.BATTERY_VOLTAGE
                    Battery_Voltage_Hex = param

                Case Ixneria_Status_Fields_Identifiers.CHARGE_CURRENT
                    Charge_Current_Hex = param


                Case Ixneria_Status_Fields_Identifiers.LAMP_CURRENT
                    Lamp_Current_Hex = param


                Case Ixneria_Status_Fields_Identifiers.AUTONOMY
                    Autonomy_Hex = param

                Case Ixneria_Status_Fields_Identifiers.VERSION_HIGH_DIGITS
                    Version_High_Hex = param

                Case Ixneria_Status_Fields_Identifiers.VERSION_LOW_DIGITS
                    Version_Low_Hex = param

                Case Ixneria_Status_Fields_Identifiers.LUMINAIRE_MODEL_HIGH_AND_FLAGS
                    Luminary_Model_High_And_Flags_Hex = param

                Case Ixneria_Status_Fields_Identifiers.LUMINAIRE_MODEL_LOW_DIGITS
                    Luminary_Model_Low_Hex = param

                Case Ixneria_Status_Fields_Identifiers.MODULE_VERSION
                    Module_Version_Hex = param

                Case Ixneria_Status_Fields_Identifiers.MODULE_TYPE_AND_FLAGS
                    Module_Type_And_Flags_Hex = param

                Case Ixneria_Status_Fields_Identifiers.TIME_TO_SEND
                    TimeToSend_Hex = param

                Case Ixneria_Status_Fields_Identifiers.SEND_COUNTER
                    SendCounter_Hex = param

                Case Ixneria_Status_Fields_Identifiers.SID_3
                    SID3_Hex = param

                Case Ixneria_Status_Fields_Identifiers.SID_2
                    SID2_Hex = param

                Case Ixneria_Status_Fields_Identifiers.SID_1
                    SID1_Hex = param

                Case Ixneria_Status_Fields_Identifiers.SID_0
                    SID0_Hex = param

                Case Ixneria_Status_Fields_Identifiers.RF_CHANNEL
                    RFChannel_Hex = param

                Case Ixneria_Status_Fields_Identifiers.RC1181_FW_Version_HIGH_DIGITS
                    RC1181_FW_Version_high_Hex = param

                Case Ixneria_Status_Fields_Identifiers.RC1181_FW_Version_LOW_DIGITS
                    RC1181_FW_Version_low_Hex = param

                Case Ixneria_Status_Fields_Identifiers.DIMMING_LEVEL
                    Dimming_Level_Hex = param

            End Select

        Next


        'Update digital input flags
        Dim conved As UInt32
        ' Without a STATUS pair, StatusHex stays Nothing, converts to 0, and no flag below is set.
        conved = Convert.ToUInt32(StatusHex, 16)

        ' Flags are only ever set to True here; a new object's False defaults remain for clear
        ' bits.
        If (conved And BIT7) Then Maintained = True
        If (conved And BIT6) Then Battery_Charging = True
        If (conved And BIT5) Then Battery_Test_Running = True
        If (conved And BIT4) Then Lamp_Test_Running = True
        If (conved And BIT3) Then Battery_Capacity_Fault = True
        If (conved And BIT2) Then Lamp_Fault = True
        If (conved And BIT1) Then Charger_Fault = True
        If (conved And BIT0) Then Mains_Fault = True


        ' Local time from DateTime.Now, taken after decoding finishes.
        Last_status_received_timestamp = DateTime.Now

    End Sub


    <JsonPersistenceAttrib>
    Public ReadOnly Property Dimming_Level As String
        Get
            If Dimming_Level_Hex Is Nothing Then
                Return IxneriaStatusString.Not_Available
            Else
                ' "32" parses to 50, followed by the dimming unit text.
                Return Convert.ToInt32(Dimming_Level_Hex, 16) & IxneriaStatusString.Dimming_Level_unit
            End If
        End Get
    End Property


End Class

''' <summary>
''' Orders DataGridView rows by which status icon a column holds, comparing image references with
''' the instances FrmMain exposes.
''' </summary>
Public Class LumsListImagesComparer
    Implements IComparer
    ''' <summary>
    ''' 1 sorts ascending and -1 descending; SortOrder.None leaves the default of 1.
    ''' </summary>
    Private sortOrderModifier As Integer = 1
    Private columnIndex As Integer

    Public Sub New(sortOrder As SortOrder, ByVal _columnIndex As Integer)
        If sortOrder = SortOrder.Descending Then
            sortOrderModifier = -1
        ElseIf sortOrder = SortOrder.Ascending Then
            sortOrderModifier = 1
        End If

        columnIndex = _columnIndex
    End Sub

    Public Function Compare(ByVal x As Object, ByVal y As Object) As Integer Implements IComparer.Compare
        Dim DataGridView_Row1 As DataGridViewRow = CType(x, System.Windows.Forms.DataGridViewRow)
        Dim DataGridView_Row2 As DataGridViewRow = CType(y, System.Windows.Forms.DataGridViewRow)
        ' DirectCast throws if a cell holds a non-Image value; Nothing passes and matches no icon,
        ' which gives 0.
        Dim img1 As Image = DirectCast(DataGridView_Row1.Cells(columnIndex).Value, Image)
        Dim img2 As Image = DirectCast(DataGridView_Row2.Cells(columnIndex).Value, Image)

        Dim returnVal As Integer

        ' Uses FrmMain's default instance; columns not listed in either Case compare every pair as
        ' equal.
        With FrmMain
            Select Case (columnIndex)
                Case .Col_FullyCharged.Index, .Col_BatteryTest.Index, .Col_LampTest.Index 'Check/Off or Off/Check

                    ' Identity test with Is: the checked icon sorts before the dash icon when
                    ' ascending. Equal icons or any other images give 0.
                    If img1 Is .checkedCheckbox_48 And img2 Is .subtract_26_in48pxCanvas Then
                        returnVal = -1

                    ElseIf (img1 Is .subtract_26_in48pxCanvas And img2 Is .checkedCheckbox_48) Then
                        returnVal = 1
                    Else
                        returnVal = 0

                    End If


                Case .Col_BatteryFault.Index, .Col_NotConnectedBattery.Index, .Col_LampFault.Index, .Col_ChargerFault.Index, .Col_MainsFault.Index 'Off/red flash or red flash/Off
                    ' The error icon sorts before the dash icon when ascending; any other pairing
                    ' counts as equal.
                    If (img1 Is .error_48 And img2 Is .subtract_26_in48pxCanvas) Then
                        returnVal = -1

                    ElseIf (img1 Is FrmMain.subtract_26_in48pxCanvas And img2 Is FrmMain.error_48) Then
                        returnVal = 1
                    Else
                        returnVal = 0

                    End If
            End Select
        End With
        ' Multiplying by -1 reverses every non-zero result for a descending sort.
        Return (returnVal * sortOrderModifier)
    End Function

End Class
End Namespace
