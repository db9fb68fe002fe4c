' Holds one status report from a wireless I/O module. The second constructor reads a byte message
' of tag and value pairs, stores each known tag's value as hex text, and turns the status byte
' into six boolean flags. It also records the radio metrics it is passed and stamps the time of
' construction. Read-only properties parse the hex strings back into numbers or display text; the
' ones marked JsonPersistenceAttrib are candidates for persistence. IsRssiLevelLow only computes
' its answer, while HasLowRSSI is a separate stored value that the caller must set.
Namespace DradeTor
<Serializable()> Public Class WirelessIOStatus
    Private _RSSI As Integer
    Private _NetworkLevel As UInteger
    Private _HopCounter As UInteger
    Private _MessageCounter As UInteger
    Private _LatencyCounter As UInteger
    Private _Last_status_received_timestamp As Date
    Private _RC1181_Version As String
    ''' <summary>
    ''' Each hex field holds one byte written with ToString("X"): uppercase with no leading zero, so
    ''' 10 becomes "A" and 0 becomes "0". It stays Nothing when its tag was not in the message.
    ''' </summary>
    Private _StatusHex As String
    Private _Module_Version_Hex As String
    Private _Module_Type_And_Flags_Hex As String
    Private _TimeToSend_Hex As String
    Private _SendCounter_Hex As String
    Private _SID3_Hex As String
    Private _SID2_Hex As String
    Private _SID1_Hex As String
    Private _SID0_Hex As String
    Private _RFChannel_Hex As String
    Private _RC1181_FW_Version_high_Hex As String
    Private _RC1181_FW_Version_low_Hex As String
    Private _Supply_From_DC As Boolean
    Private _VCC_NOK As Boolean
    Private _Input_2_Detected As Boolean
    Private _Input_1_Detected As Boolean
    Private _Relay_2_Armed As Boolean
    Private _Relay_1_Armed As Boolean
    Private _has_wrong_luminaire_type As Boolean
    ''' <summary>
    ''' Backing field for HasLowRSSI; nothing in this class writes it except the property setter.
    ''' </summary>
    Private _hasLowRssi As Boolean

    Public Property RSSI As Integer
        Get
            Return _RSSI
        End Get
        Set(value As Integer)
            _RSSI = value
        End Set
    End Property

    Public Property NetworkLevel As UInteger
        Get
            Return _NetworkLevel
        End Get
        Set(value As UInteger)
            _NetworkLevel = value
        End Set
    End Property

    Public Property HopCounter As UInteger
        Get
            Return _HopCounter
        End Get
        Set(value As UInteger)
            _HopCounter = value
        End Set
    End Property

    Public Property MessageCounter As UInteger
        Get
            Return _MessageCounter
        End Get
        Set(value As UInteger)
            _MessageCounter = value
        End Set
    End Property

    Public Property LatencyCounter As UInteger
        Get
            Return _LatencyCounter
        End Get
        Set(value As UInteger)
            _LatencyCounter = value
        End Set
    End Property

    <JsonPersistenceAttrib()> Public Property Last_status_received_timestamp As Date
        Get
            Return _Last_status_received_timestamp
        End Get
        Set(value As Date)
            _Last_status_received_timestamp = value
        End Set
    End Property

    <JsonPersistenceAttrib()> Public Property RC1181_Version() As String
        Get
            Return _RC1181_Version
        End Get
        Set(ByVal Value As String)
            _RC1181_Version = Value
        End Set
    End Property

    Public Property StatusHex As String
        Get
            Return _StatusHex
        End Get
        Set(value As String)
            _StatusHex = value
        End Set
    End Property

    Public Property Module_Version_Hex As String
        Get
            Return _Module_Version_Hex
        End Get
        Set(value As String)
            _Module_Version_Hex = value
        End Set
    End Property

    Public Property Module_Type_And_Flags_Hex As String
        Get
            Return _Module_Type_And_Flags_Hex
        End Get
        Set(value As String)
            _Module_Type_And_Flags_Hex = value
        End Set
    End Property

    Public Property TimeToSend_Hex As String
        Get
            Return _TimeToSend_Hex
        End Get
        Set(value As String)
            _TimeToSend_Hex = value
        End Set
    End Property

    Public Property SendCounter_Hex As String
        Get
            Return _SendCounter_Hex
        End Get
        Set(value As String)
            _SendCounter_Hex = value
        End Set
    End Property

    Public Property SID3_Hex As String
        Get
            Return _SID3_Hex
        End Get
        Set(value As String)
            _SID3_Hex = value
        End Set
    End Property

    Public Property SID2_Hex As String
        Get
            Return _SID2_Hex
        End Get
        Set(value As String)
            _SID2_Hex = value
        End Set
    End Property

    Public Property SID1_Hex As String
        Get
            Return _SID1_Hex
        End Get
        Set(value As String)
            _SID1_Hex = value
        End Set
    End Property

    Public Property SID0_Hex As String
        Get
            Return _SID0_Hex
        End Get
        Set(value As String)
            _SID0_Hex = value
        End Set
    End Property

    Public Property RFChannel_Hex As String
        Get
            Return _RFChannel_Hex
        End Get
        Set(value As String)
            _RFChannel_Hex = value
        End Set
    End Property

    Public Property RC1181_FW_Version_high_Hex As String
        Get
            Return _RC1181_FW_Version_high_Hex
        End Get
        Set(value As String)
            _RC1181_FW_Version_high_Hex = value
        End Set
    End Property

    Public Property RC1181_FW_Version_low_Hex As String
        Get
            Return _RC1181_FW_Version_low_Hex
        End Get
        Set(value As String)
            _RC1181_FW_Version_low_Hex = value
        End Set
    End Property

    Public Property Supply_From_DC As Boolean
        Get
            Return _Supply_From_DC
        End Get
        Set(value As Boolean)
            _Supply_From_DC = value
        End Set
    End Property

    Public Property VCC_NOK As Boolean
        Get
            Return _VCC_NOK
        End Get
        Set(value As Boolean)
            _VCC_NOK = value
        End Set
    End Property

    Public Property Input_2_Detected As Boolean
        Get
            Return _Input_2_Detected
        End Get
        Set(value As Boolean)
            _Input_2_Detected = value
        End Set
    End Property

    Public Property Input_1_Detected As Boolean
        Get
            Return _Input_1_Detected
        End Get
        Set(value As Boolean)
            _Input_1_Detected = value
        End Set
    End Property

    Public Property Relay_2_Armed As Boolean
        Get
            Return _Relay_2_Armed
        End Get
        Set(value As Boolean)
            _Relay_2_Armed = value
        End Set
    End Property

    Public Property Relay_1_Armed As Boolean
        Get
            Return _Relay_1_Armed
        End Get
        Set(value As Boolean)
            _Relay_1_Armed = value
        End Set
    End Property

    <JsonPersistenceAttrib()> Public ReadOnly Property Module_Version As String
        Get
            ' The hex byte is turned into decimal text, and the last two digits become the minor
            ' part. Hex "7B" is 123, which gives "1" and "23"; hex "9" is 9, which has two digits
            ' or fewer and so gives "0" and "9". Convert.ToInt32 returns 0 for Nothing, so a
            ' missing tag gives "0" and "0".
            Dim intValue As Integer
            intValue = Convert.ToInt32(Module_Version_Hex, 16)
            Dim tmpStr As String
            tmpStr = intValue.ToString()
            Dim stringToReturn As String
            Dim stringSecond As String
            If tmpStr.Length > 2 Then
                stringSecond = tmpStr.Substring(tmpStr.Length - 2)  'get last 2 characters
                tmpStr = tmpStr.Remove(tmpStr.Length - 2)  'remove last 2 characters
                stringToReturn = tmpStr
            Else
                stringToReturn = "0"
                stringSecond = tmpStr
            End If
            Dim retString As String = String.Format(My.Resources.AppResources.FilePatternFormatString, stringToReturn, stringSecond)
            Return retString
        End Get
    End Property

    <JsonPersistenceAttrib()> Public ReadOnly Property Module_Type As Integer
        Get
            ' Returns the constant 2 whatever module type byte was received.
            Return 2
        End Get
    End Property

    Public ReadOnly Property RSSI_with_Unit As String
        Get
            Return String.Format(My.Strings.Wireless_RSSI_Value_With_Unit_Formatting_Str, RSSI)
        End Get
    End Property

    <JsonPersistenceAttrib()> Public ReadOnly Property TimeToSend() As String
        Get
            ' Converts the hex byte to decimal and appends the unit text from resources; for
            ' example "1E" gives 30 followed by the unit.
            Return CStr(Convert.ToInt32(TimeToSend_Hex, 16)) + My.Strings.Wireless_TimeToSend_Measured_in_msecs
        End Get
    End Property

    ''' <summary>
    ''' Returns False whenever checking is disabled. Otherwise the test is strictly below the limit:
    ''' with a limit of -85, an RSSI of -90 is low but -85 is not.
    ''' </summary>
    Public Function IsRssiLevelLow(ByVal checkEnabled As Boolean, ByVal lowLimit As Integer) As Boolean
        If Not checkEnabled Then
            Return False
        Else
            If RSSI < lowLimit Then
                Return True
            Else
                Return False
            End If
        End If
    End Function

    Public Property HasLowRSSI As Boolean
        Get
            Return _hasLowRssi
        End Get
        Set(value As Boolean)
            _hasLowRssi = value
        End Set
    End Property

    Public ReadOnly Property SID_Indication As UInteger
        Get
            ' If any of the four bytes is missing, the result is 0 rather than a partly built
            ' value.
            If SID0_Hex Is Nothing OrElse SID1_Hex Is Nothing OrElse SID2_Hex Is Nothing OrElse SID3_Hex Is Nothing Then
                Return 0
            End If

            Dim SID0 As UInteger = Convert.ToUInt32(SID0_Hex, 16)
            Dim SID1 As UInteger = Convert.ToUInt32(SID1_Hex, 16)
            Dim SID2 As UInteger = Convert.ToUInt32(SID2_Hex, 16)
            Dim SID3 As UInteger = Convert.ToUInt32(SID3_Hex, 16)

            ' The four bytes are combined little-endian, with SID0 as the lowest byte. For example
            ' SID3=1, SID2=0, SID1=2 and SID0=3 give 3 + 512 + 0 + 16777216 = 16777731. The ^
            ' operator works in Double, which holds every 32-bit result exactly, and the result is
            ' then converted back to UInteger.
            Dim retValue As UInteger = SID0 + SID1 * 256 + SID2 * 256 ^ 2 + SID3 * 256 ^ 3
            Return retValue
        End Get
    End Property

    <JsonPersistenceAttrib()> Public ReadOnly Property RF_Channel As UInteger
        Get
            ' Returns 0 when no RF channel tag was received.
            If RFChannel_Hex Is Nothing Then
                Return 0
            End If
            Return Convert.ToUInt32(RFChannel_Hex, 16)
        End Get
    End Property

    <JsonPersistenceAttrib()> Public ReadOnly Property RC1181_FW_Version As String
        Get
            Try
                If RC1181_FW_Version_high_Hex Is Nothing OrElse RC1181_FW_Version_low_Hex Is Nothing Then
                    Return My.Strings.UnknownType_Str
                End If

                Dim tmp_high As Integer = Convert.ToInt32(RC1181_FW_Version_high_Hex, 16)
                Dim tmp_low As Integer = Convert.ToInt32(RC1181_FW_Version_low_Hex, 16)
                ' Values up to 7 are shown as a plain major version with the low byte padded to
                ' two digits, so high 3 and low 5 give "3" and "05".
                If tmp_high <= 7 Then
                    Return String.Format(My.Resources.AppResources.FilePatternFormatString, tmp_high.ToString, tmp_low.ToString.PadLeft(2, "0"c))
                Else
                    ' The bottom three bits give the change index and the top five bits give a
                    ' letter offset from ASCII 97. For example, high 0x0A (10) gives change index
                    ' 2 and offset 1, which is the letter "b".
                    Dim change_index As Byte = CByte(tmp_high And 7)
                    Dim first_letter As Byte = CByte(tmp_high And 248)
                    first_letter = first_letter >> 3
                    first_letter += 97
                    Dim hex_arr As Byte() = {first_letter}
                    Dim first_letterStr As String = System.Text.Encoding.ASCII.GetChars(hex_arr)
                    Return String.Format(My.Resources.AppResources.FilePatternWLessRC1181ChangeIndexFormatString, change_index.ToString, first_letterStr, tmp_low.ToString.PadLeft(2, "0"c))
                End If
            Catch ex As Exception
                ' Any parsing or conversion error gives the unknown-type text instead of throwing
                ' to the caller.
                Return My.Strings.UnknownType_Str
            End Try
        End Get
    End Property

    ''' <summary>
    ''' Every field keeps its default value: the derived properties then see Nothing hex strings, so
    ''' the SID and channel read 0 and the firmware version reads as unknown.
    ''' </summary>
    Sub New()

    End Sub

    Public Sub New(ByVal lumMessage As Byte(), ByVal _rssi As Integer, ByVal _networkLevel As UInteger, ByVal _hopCounter As UInteger, ByVal _messageCounter As UInteger, ByVal _latencyCounter As UInteger)

        RSSI = _rssi
        NetworkLevel = _networkLevel
        HopCounter = _hopCounter
        MessageCounter = _messageCounter
        LatencyCounter = _latencyCounter

        Dim i As Integer
        Dim tmpHexValue As String
        ' The message is read as pairs: an even byte is the tag and the next byte is its value.
        ' With an odd byte count, the last tag's value index lies past the end of the array and
        ' IndexOutOfRangeException is raised. Unknown tags are ignored, and a repeated tag
        ' overwrites the earlier value.
        For i = 0 To lumMessage.Length - 1 Step 2
            tmpHexValue = lumMessage(i + 1).ToString("X")
            Select Case lumMessage(i)
                Case 1
                    StatusHex = tmpHexValue
                Case 10
                    Module_Version_Hex = tmpHexValue
                Case 11
                    Module_Type_And_Flags_Hex = tmpHexValue
                Case 12
                    TimeToSend_Hex = tmpHexValue
                Case 13
                    SendCounter_Hex = tmpHexValue
                Case 14
                    SID3_Hex = tmpHexValue
                Case 15
                    SID2_Hex = tmpHexValue
                Case 16
                    SID1_Hex = tmpHexValue
                Case 17
                    SID0_Hex = tmpHexValue
                Case 18
                    RFChannel_Hex = tmpHexValue
                Case 19
                    RC1181_FW_Version_high_Hex = tmpHexValue
                Case 20
                    RC1181_FW_Version_low_Hex = tmpHexValue
            End Select
        Next

        ' A missing status tag leaves StatusHex as Nothing, which converts to 0 and leaves all six
        ' flags False. Flags are only ever set to True, never reset. For example, status 0x25 sets
        ' bits 5, 2 and 0, which gives Supply_From_DC, Input_1_Detected and Relay_1_Armed.
        Dim status_value As UInteger = Convert.ToUInt32(StatusHex, 16)
        If (status_value And &H20) <> 0 Then
            Supply_From_DC = True
        End If
        If (status_value And &H10) <> 0 Then
            VCC_NOK = True
        End If
        If (status_value And &H8) <> 0 Then
            Input_2_Detected = True
        End If
        If (status_value And &H4) <> 0 Then
            Input_1_Detected = True
        End If
        If (status_value And &H2) <> 0 Then
            Relay_2_Armed = True
        End If
        If (status_value And &H1) <> 0 Then
            Relay_1_Armed = True
        End If

        ' Local clock time when this object is built, not a time carried in the message.
        Last_status_received_timestamp = Date.Now

    End Sub

End Class
End Namespace
