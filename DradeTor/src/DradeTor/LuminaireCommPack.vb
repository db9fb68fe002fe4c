' Parses one hex-text radio packet into typed header fields and, for data and configuration
' packets, into a luminaire, extender, wireless I/O or gateway status object. The constructor does
' all the work in a fixed order: header fields by character position, then packet type and detail,
' then for payload packets the hex-to-byte conversion, the framing, length and checksum checks of
' the CheckAndStripMessage function (with decryption for node status), and finally the
' CheckAndStripMessage overload that builds the status object. Any failed check or exception
' clears PacketIsOk, which callers must test before trusting the other properties. Option Compare
' Text makes the = string tests here case-insensitive, so type codes match in either letter case.
Option Compare Text

Namespace DradeTor
Public Class LuminaireCommPack
    ''' <summary>
    ''' CheckAndStripMessage tests these prefixes in this order and stops at the first one the
    ''' payload text starts with, so the node status type is tried before the gateway type.
    ''' </summary>
    Private _ValidMessageTypes As String() = {Support.AppStrings.NodeStatusMessageType(), Support.AppStrings.GatewayStatusMessageType()}
    Private _OriginalMessage As String
    ''' <summary>
    ''' First byte of the packet; twice its value is the expected message length in hex characters.
    ''' </summary>
    Private _StartCharacter As Byte
    Private _SystemID As UInteger
    Private _UniqueID As UInteger
    ''' <summary>
    ''' Half the raw byte, negated; see the constructor for the rounding.
    ''' </summary>
    Private _RSSI As Integer
    Private _NetworkLevel As UInteger
    Private _HopCounter As UInteger
    Private _MessageCounter As UInteger
    Private _LatencyCounter As UInteger
    Private _PacketType As String
    Private _MessageDetail As String
    ''' <summary>
    ''' Keeps the default text until a configuration version packet sets it.
    ''' </summary>
    Private _RC1181_Version As String = Support.AppStrings.DefaultText()
    Private _PayloadMessageType As String
    ''' <summary>
    ''' At most one of these four is set per packet, chosen by the module type in a node status
    ''' payload or by a gateway message or detail; the others stay Nothing.
    ''' </summary>
    Private _LumStatus As LuminaireStatus
    Private _GWstatus As GatewayRTStatus
    Private _ExtdStatus As ExtenderStatus
    Private _IOStatus As WirelessIOStatus
    ''' <summary>
    ''' Copied from the built status object's Module_Type, not from the raw nibble.
    ''' </summary>
    Private _NodeType As GenDef.PointType
    ''' <summary>
    ''' Starts True; each rejecting path sets it False.
    ''' </summary>
    Private _PacketIsOk As Boolean = True
    Public ReadOnly Property ValidMessageTypes() As String()
        Get
            Return _ValidMessageTypes
        End Get
    End Property
    Public Property OriginalMessage As String
        Get
            Return _OriginalMessage
        End Get
        Set(value As String)
            _OriginalMessage = value
        End Set
    End Property
    Public Property StartCharacter As Byte
        Get
            Return _StartCharacter
        End Get
        Set(value As Byte)
            _StartCharacter = value
        End Set
    End Property
    Public Property SystemID As UInteger
        Get
            Return _SystemID
        End Get
        Set(value As UInteger)
            _SystemID = value
        End Set
    End Property
    Public Property UniqueID As UInteger
        Get
            Return _UniqueID
        End Get
        Set(value As UInteger)
            _UniqueID = value
        End Set
    End Property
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
    Public Property PacketType As String
        Get
            Return _PacketType
        End Get
        Set(value As String)
            _PacketType = value
        End Set
    End Property
    Public Property MessageDetail As String
        Get
            Return _MessageDetail
        End Get
        Set(value As String)
            _MessageDetail = value
        End Set
    End Property
    Public Property RC1181_Version As String
        Get
            Return _RC1181_Version
        End Get
        Set(value As String)
            _RC1181_Version = value
        End Set
    End Property
    Public Property PayloadMessageType As String
        Get
            Return _PayloadMessageType
        End Get
        Set(value As String)
            _PayloadMessageType = value
        End Set
    End Property
    Public Property LumStatus As LuminaireStatus
        Get
            Return _LumStatus
        End Get
        Set(value As LuminaireStatus)
            _LumStatus = value
        End Set
    End Property
    Public Property GWstatus As GatewayRTStatus
        Get
            Return _GWstatus
        End Get
        Set(value As GatewayRTStatus)
            _GWstatus = value
        End Set
    End Property
    Public Property ExtdStatus As ExtenderStatus
        Get
            Return _ExtdStatus
        End Get
        Set(value As ExtenderStatus)
            _ExtdStatus = value
        End Set
    End Property
    Public Property IOStatus As WirelessIOStatus
        Get
            Return _IOStatus
        End Get
        Set(value As WirelessIOStatus)
            _IOStatus = value
        End Set
    End Property
    Public Property NodeType As GenDef.PointType
        Get
            Return _NodeType
        End Get
        Set(value As GenDef.PointType)
            _NodeType = value
        End Set
    End Property
    Public Property PacketIsOk As Boolean
        Get
            Return _PacketIsOk
        End Get
        Set(value As Boolean)
            _PacketIsOk = value
        End Set
    End Property
    ''' <summary>
    ''' Reads the parsed UniqueID, so it formats zero for packets rejected before that field was
    ''' read.
    ''' </summary>
    Public ReadOnly Property HEXuniqueID As String
        Get
            Return UniqueID.ToString(Support.AppStrings.HexIdFormat())
        End Get
    End Property
    ''' <summary>
    ''' Layout by 1-based character position: 1–2 length byte, 3–10 system ID, 11–18 unique ID,
    ''' 19–20 RSSI, 21–22 network level, 23–24 hop counter, 25–28 message counter, 29–32 latency
    ''' counter, 33–34 packet type, 35–36 detail, payload from 37. Fields are read in that order and
    ''' the first blank one stops parsing, leaving the later properties at their defaults.
    ''' </summary>
    Public Sub New(ByVal message As String)
        Try
            ' Stored before any check so the raw text is kept even for rejected packets.
            OriginalMessage = message
            If message.Length < 2 Then
                _PacketIsOk = False
                Exit Sub
            End If
            ' Example: a message beginning "14" gives StartCharacter 20, so 40 hex characters are
            ' expected.
            StartCharacter = Convert.ToByte(Convert.ToInt32((Mid(message, 1, 2)), 16))
            ' The length rule applies only to messages of 36 characters or more, the size of the
            ' full header; shorter ones go on to field parsing. Both operands of And are
            ' evaluated.
            If message.Length <> StartCharacter * 2 And message.Length >= 36 Then
                _PacketIsOk = False
                Exit Sub
            End If
            ' strTmp is reused later as the network ID text for gateway status packets.
            Dim strTmp As String = App.EventTextMapper.ReverseCharPairs(Mid(message, 3, 8))
            If App.EventTextMapper.IsBlank(strTmp) Then
                _PacketIsOk = False
                Exit Sub
            Else
                SystemID = Convert.ToUInt32(strTmp, 16)
            End If
            ' Same treatment for the unique ID at characters 11–18.
            Dim strUid As String = App.EventTextMapper.ReverseCharPairs(Mid(message, 11, 8))
            If App.EventTextMapper.IsBlank(strUid) Then
                _PacketIsOk = False
                Exit Sub
            Else
                UniqueID = Convert.ToUInt32(strUid, 16)
            End If
            If App.EventTextMapper.IsBlank(Mid(message, 19, 2)) Then
                _PacketIsOk = False
                Exit Sub
            Else
                ' / yields a Double and Convert.ToInt32 rounds halves to even: "A0" (160) gives
                ' -80, "A1" (161) gives 80.5, which rounds to 80 and so gives -80, and "A3" (163)
                ' gives 81.5, which rounds to 82 and so gives -82.
                _RSSI = -Convert.ToInt32((Convert.ToInt32(Mid(message, 19, 2), 16) / 2))
            End If
            If App.EventTextMapper.IsBlank(Mid(message, 21, 2)) Then
                _PacketIsOk = False
                Exit Sub
            Else
                NetworkLevel = Convert.ToUInt32(Mid(message, 21, 2), 16)
            End If
            If App.EventTextMapper.IsBlank(Mid(message, 23, 2)) Then
                _PacketIsOk = False
                Exit Sub
            Else
                HopCounter = Convert.ToUInt32(Mid(message, 23, 2), 16)
            End If
            If App.EventTextMapper.IsBlank(Mid(message, 25, 4)) Then
                _PacketIsOk = False
                Exit Sub
            Else
                ' Four hex characters, so the counter ranges 0–65535.
                MessageCounter = Convert.ToUInt32(Mid(message, 25, 4), 16)
            End If
            If App.EventTextMapper.IsBlank(Mid(message, 29, 4)) Then
                _PacketIsOk = False
                Exit Sub
            Else
                LatencyCounter = Convert.ToUInt32(Mid(message, 29, 4), 16)
            End If
            ' Compared below with =, which Option Compare Text makes case-insensitive.
            PacketType = Mid(message, 33, 2)
            MessageDetail = Mid(message, 35, 2)
            If PacketType = Support.AppStrings.DataPacketType() Then
                If MessageDetail = Support.AppStrings.PayloadDetail() Then
                    ' Payload from character 37 to the end goes through the shared String
                    ' overload; an odd character count or a non-hex pair throws into the Catch
                    ' below.
                    Dim _temp = StringToByteArray(Mid(OriginalMessage, 37))
                    ' Returns the matched message-type prefix, or Nothing when framing, length or
                    ' checksum fails; it may also replace _temp with a decrypted array one byte
                    ' shorter.
                    PayloadMessageType = CheckAndStripMessage(_temp)
                    If PayloadMessageType Is Nothing Then
                        _PacketIsOk = False
                    Else
                        Dim _tempStr2Strp As String = PayloadMessageType
                        ' Second pass builds the status object from the checked bytes and can
                        ' itself clear PacketIsOk.
                        Me.CheckAndStripMessage(_temp, _tempStr2Strp)
                        PayloadMessageType = _tempStr2Strp
                    End If
                Else
                    _PacketIsOk = False
                End If
            ElseIf PacketType = Support.AppStrings.ConfigPacketType() Then
                ' Only the version and gateway status details are handled; any other configuration
                ' detail sets nothing more and leaves PacketIsOk True.
                If MessageDetail = Support.AppStrings.VersionDetail() Then
                    ' Version digits sit at characters 67–70, so at least 70 characters are
                    ' required.
                    If message.Length >= 70 Then
                        ' Val reads the pair as decimal digits and stops at the first non-digit;
                        ' e.g. "03" and "05" give 3 and 5, formatted with the second part padded
                        ' back to "05".
                        Dim tmp1 As Integer = Val(Mid(message, 67, 2))
                        Dim tmp2 As Integer = Val(Mid(message, 69, 2))
                        RC1181_Version = String.Format(Support.AppStrings.VersionFormat(), tmp1.ToString, tmp2.ToString.PadLeft((2), "0"))
                    Else
                        _PacketIsOk = False
                    End If
                ElseIf MessageDetail = Support.AppStrings.GatewayStatusDetail() Then
                    Dim strStatus As String = Mid(message, 37, 2)
                    If App.EventTextMapper.IsBlank(strStatus) Then
                        _PacketIsOk = False
                        Exit Sub
                    End If
                    ' Reuses the system ID text after ReverseCharPairs as the network ID.
                    Dim _NID As String = strTmp
                    If App.EventTextMapper.IsBlank(_NID) Then
                        _PacketIsOk = False
                        Exit Sub
                    End If
                    ' Read from characters 257–258; for a shorter message Mid returns an empty
                    ' string here.
                    Dim _ts As String = Mid(message, 257, 2)
                    If App.EventTextMapper.IsBlank(_ts) Then
                        _PacketIsOk = False
                        Exit Sub
                    End If
                    GWstatus = New GatewayRTStatus(_NID, strStatus, _ts)
                End If
            Else
                ' Packet types other than data and configuration are rejected.
                _PacketIsOk = False
            End If
        Catch ex As Exception
            ' Parse failures from this constructor and from helpers that throw land here: the
            ' packet is marked bad, a toast is shown on the main form, and the message and stack
            ' trace are logged.
            _PacketIsOk = False
            My.Forms.FrmMain.ShowToast(ex.Message)
            App.EventTextMapper.LogWriter1.WriteToErrorsLog(Support.AppStrings.DefaultText(), ex.Message & Support.AppStrings.LogSeparator() & ex.StackTrace)
        End Try
    End Sub
    ''' <summary>
    ''' Validates the framing of a payload byte array and returns the matching entry of
    ''' ValidMessageTypes, or Nothing. The loop exits on the first matching prefix whether or not
    ''' its checks pass, so later prefixes are not tried. The byte right after the prefix must equal
    ''' the number of bytes after it, checksum included. Any exception, such as an index past a
    ''' short array, returns Nothing.
    ''' </summary>
    Private Function CheckAndStripMessage(ByRef _dataRaw As Byte()) As String
        Try
            Dim retObj As String = Nothing
            Dim _temp As String = System.Text.Encoding.ASCII.GetString(_dataRaw)
            Dim count As Integer
            For Each str1 As String In ValidMessageTypes
                If _temp.StartsWith(str1) Then
                    If _temp.StartsWith(Support.AppStrings.NodeStatusMessageType()) Then
                        ' Bytes after the length byte; node status requires an even count. E.g.
                        ' with a 3-character prefix and 12 bytes in all, count is 8 and byte 3
                        ' must be 8.
                        count = _dataRaw.Count - str1.Length - 1
                        'step 1 odd # of characters?
                        If count Mod 2 <> 0 Then
                            Exit For
                        End If
                        'step 2 does second byte = the length (incl checksum)
                        If _dataRaw(str1.Length) <> count Then
                            Exit For
                        End If
                        'step 3 does the last byte = the checksum
                        Dim _temp2 = _dataRaw(4)

                        ' Bytes from index 4 onward are copied into a buffer one element longer
                        ' than the count copied and passed to CTU_Encrypt.CTU_Decrypt; all but the
                        ' last byte of the result are written back over the raw array from index
                        ' 4, so the checksum test below runs on decrypted bytes.
                        Dim _tempArr As Byte() = New Byte((_dataRaw.Length - 1) - str1.Length) {}
                        Array.Copy(_dataRaw, 4, _tempArr, 0, _tempArr.Length - 1)

                        Dim _temp4 = New Byte(_tempArr.Length - 1) {}
                        _temp4 = CTU_Encrypt.CTU_Decrypt(_tempArr)
                        Array.Copy(_temp4, 0, _dataRaw, 4, _temp4.Length - 1)

                        ' Sums the length byte through the second-to-last byte.
                        If Not CheckSum(_dataRaw, str1.Length) Then
                            Exit For
                        End If
                        ' Drops the first byte and replaces the caller's array through ByRef, so
                        ' StripFromRaw later removes one more leading byte from node status
                        ' payloads than from gateway ones.
                        _dataRaw = _dataRaw.ToList.Skip(1).ToArray
                        retObj = str1
                        Exit For
                    Else
                        ' Here count includes the length byte, so the next test compares against
                        ' count - 1, the same bytes-after-length number as above; for this type
                        ' that number must be odd.
                        count = _dataRaw.Count - str1.Length
                        'step 1 odd # of characters?
                        If count Mod 2 <> 0 Then
                            Exit For
                        End If
                        'step 2 does second byte = the length (incl checksum)
                        If _dataRaw(str1.Length) <> count - 1 Then
                            Exit For
                        End If
                        'step 3 does the last byte = the checksum
                        If Not CheckSum(_dataRaw, str1.Length) Then
                            Exit For
                        End If
                        retObj = str1
                        Exit For
                    End If
                End If
            Next
            Return retObj
        Catch
            Return Nothing
        End Try
    End Function
    ''' <summary>
    ''' Builds the status object from a payload the function overload accepted. Node status bytes
    ''' are read as id/value pairs at even offsets; id 11 carries the module type in the low nibble
    ''' of its value, which selects luminaire (4), extender (5) or wireless I/O (7). Exceptions are
    ''' not caught here and reach the constructor's Catch.
    ''' </summary>
    Private Sub CheckAndStripMessage(ByRef _dataRaw As Byte(), ByRef msgType As String)
        Dim _tmpArr As Byte() = StripFromRaw(_dataRaw, msgType.Length)
        Dim _type As Integer
        If msgType = Support.AppStrings.NodeStatusMessageType() Then
            Dim flg_moduletype_present As Boolean = False
            ' An id 11 in the last slot of an odd-length array reads past the end and throws.
            For _indx = 0 To _tmpArr.Length - 1 Step 2
                If _tmpArr(_indx) = 11 Then
                    ' Example: value 0x34 And 15 gives 4, a luminaire; the high nibble is ignored.
                    _type = _tmpArr(_indx + 1) And 15
                    flg_moduletype_present = True
                    Exit For
                End If
            Next
            If Not flg_moduletype_present Then
                _PacketIsOk = False
                Exit Sub
            End If
            If _type = 4 Then
                Dim foundUniq As Boolean = False
                Dim foundAdrs As Boolean = False
                ' Every pair is scanned; id 6 or id 7 with value 0 or 255 sets foundUniq or
                ' foundAdrs, and the packet is dropped only when both are found.
                For _indx = 0 To _tmpArr.Length - 1 Step 2
                    If _tmpArr(_indx) = 6 AndAlso (_tmpArr(_indx + 1) = 0 Or _tmpArr(_indx + 1) = 255) Then
                        foundUniq = True
                    ElseIf _tmpArr(_indx) = 7 AndAlso (_tmpArr(_indx + 1) = 0 Or _tmpArr(_indx + 1) = 255) Then
                        foundAdrs = True
                    End If
                Next
                If foundAdrs Then
                    If foundUniq Then
                        'Delete message for unaddressed luminaires that don't have a uniq ID address
                        _PacketIsOk = False
                        Exit Sub
                    End If
                End If
                ' The status object receives the header values parsed by the constructor, so the
                ' header must be read before this runs.
                LumStatus = New LuminaireStatus(_tmpArr, RSSI, NetworkLevel, HopCounter, MessageCounter, LatencyCounter)
                NodeType = LumStatus.Module_Type
            ElseIf _type = 5 Then
                ExtdStatus = New ExtenderStatus(_tmpArr, RSSI, NetworkLevel, HopCounter, MessageCounter, LatencyCounter)
                NodeType = ExtdStatus.Module_Type
            ElseIf _type = 7 Then
                IOStatus = New WirelessIOStatus(_tmpArr, RSSI, NetworkLevel, HopCounter, MessageCounter, LatencyCounter)
                NodeType = IOStatus.Module_Type
            Else
                ' Any other module type rejects the packet.
                _PacketIsOk = False
            End If
        ElseIf msgType = Support.AppStrings.GatewayStatusMessageType() Then
            ' Gateway payloads take the stripped bytes directly, then the header system ID
            ' formatted with SidFormat.
            GWstatus = New GatewayRTStatus(_tmpArr)
            GWstatus.Set_Current_SID(SystemID.ToString(Support.AppStrings.SidFormat()))
        End If
    End Sub
    ''' <summary>
    ''' Returns a copy without the first _len + 1 bytes and the final checksum byte; e.g. 10 bytes
    ''' with _len 3 give the 5 bytes at indexes 4–8. An array shorter than _len + 2 gives a negative
    ''' size and throws.
    ''' </summary>
    Private Function StripFromRaw(ByRef _dataRaw As Byte(), ByVal _len As Integer) As Byte()
        Dim _arr As Byte() = New Byte(_dataRaw.Length - _len - 2 - 1) {}
        Buffer.BlockCopy(_dataRaw, _len + 1, _arr, 0, _dataRaw.Length - _len - 2)
        Return _arr
    End Function

    Public Function DecodeDataFromLuminaire_Event()

    End Function
    ''' <summary>
    ''' True only when val equals twice StartCharacter, e.g. 40 for a start byte of 20.
    ''' </summary>
    Private Function CheckStringLength(ByVal val As Integer) As Boolean
        If StartCharacter * 2 = val Then
            Return True
        End If
        Return False
    End Function
    ''' <summary>
    ''' Turns ASCII hex digits held as bytes into values, two digits at a time. Each digit is first
    ''' checked with TryParse, so a non-hex character returns Nothing without throwing; an odd
    ''' length reads past the end and also returns Nothing, after the error is shown and logged.
    ''' </summary>
    Private Function StringToByteArray(ByVal hex As Byte()) As Byte()
        Try
            Dim _tempArr As New List(Of Byte)
            For i As Integer = 0 To hex.Length() - 1 Step 2
                Dim byteVal As Long
                Dim highDigit As String = Convert.ToChar(hex(i))
                Dim lowDigit As String = Convert.ToChar(hex(i + 1))
                If Not Long.TryParse(highDigit, Globalization.NumberStyles.HexNumber, Nothing, byteVal) Then
                    Return Nothing
                End If
                If Not Long.TryParse(lowDigit, Globalization.NumberStyles.HexNumber, Nothing, byteVal) Then
                    Return Nothing
                End If

                ' Example: the bytes for "3" and "F" join to "3F", giving 63.
                Dim byteValfnl As Byte = CType(Convert.ToInt32(highDigit + lowDigit, 16), Byte)

                _tempArr.Add(byteValfnl)
            Next
            Return _tempArr.ToArray
        Catch ex As Exception
            My.Forms.FrmMain.ShowToast(ex.Message)
            App.EventTextMapper.LogWriter1.WriteToErrorsLog(Support.AppStrings.DefaultText(), ex.Message & Support.AppStrings.LogSeparator() & ex.StackTrace)
            Return Nothing
        End Try
    End Function
    ''' <summary>
    ''' Sums from index _st to the second-to-last byte and keeps the low 8 bits, which must equal
    ''' the last byte; e.g. 0xFF + 0x02 = 0x101 keeps 0x01.
    ''' </summary>
    Private Function CheckSum(ByRef _dataRaw As Byte(), ByVal _st As Integer) As Boolean
        Dim sumcheck As Integer = 0
        For i As Integer = _st To _dataRaw.Length - 2
            sumcheck += _dataRaw(i)
        Next
        Dim _chk As Byte = Convert.ToByte(sumcheck And &HFF)
        If _dataRaw.Last = _chk Then
            Return True
        End If
        Return False
    End Function
    ''' <summary>
    ''' Writes the public readable properties, nested status objects included, as indented JSON;
    ''' ReferenceLoopHandling.Serialize turns off Newtonsoft's self-reference loop error.
    ''' </summary>
    Public Overrides Function ToString() As String
        Dim settings As New Newtonsoft.Json.JsonSerializerSettings()
        settings.ReferenceLoopHandling = Newtonsoft.Json.ReferenceLoopHandling.Serialize
        Return Newtonsoft.Json.JsonConvert.SerializeObject(Me, Newtonsoft.Json.Formatting.Indented, settings)
    End Function
    ''' <summary>
    ''' Parses each pair of characters at even offsets as a hex byte, e.g. "0AFF" gives {10, 255};
    ''' an odd length makes the last Substring throw, and a non-hex pair throws a FormatException.
    ''' </summary>
    Public Shared Function StringToByteArray(ByVal hex As String) As Byte()
        Return Enumerable.Range(0, hex.Length).Where(Function(x) x Mod 2 = 0).Select(Function(x) Convert.ToByte(hex.Substring(x, 2), 16)).ToArray()
    End Function
End Class
End Namespace
