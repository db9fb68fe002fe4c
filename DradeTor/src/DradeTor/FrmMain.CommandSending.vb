' Builds command frames for luminaires and gateways, sends them, and handles the All Commands tab
' buttons that trigger them. SendCommand and SendCommand2Gateway fill a 257-byte buffer with a
' header, tagged (parameter number, value) pairs and an additive checksum, while SendCustomCommand
' forwards bytes the caller has already built. IP gateways receive datagrams on UDP port 1200
' through the shared udpClientToSend, and USB gateways receive them through the FTDI device whose
' serial number matches the gateway. After a send, ShowBusyOverlay disables the pressed control
' until a configured delay has passed, unless an early return skips it. Under Option Compare Text,
' string equality tests here ignore case, including the broadcast-address and serial-number
' checks.
Option Compare Text

Imports System.Net
Imports System.Net.Sockets
Imports System.Security.Cryptography
Imports System.Text
Imports FTD2XX_NET
Imports App
Imports DradeTor.GenDef


Namespace DradeTor
Partial Public Class FrmMain
    Inherits Form

#Region "P/INVOKE"



#End Region
#Region "TAB ALL COMMANDS"



    ''' <summary>
    ''' Frame layout: byte 0 counts the bytes to send, bytes 1-4 hold the target address, bytes 5
    ''' and 6 are 6 and 17, bytes 7-9 hold the ASCII text GW:, and byte 10 is a length field. From
    ''' index 11 come parameter pairs and then a checksum. Everything from index 11 onward is
    ''' encrypted before the frame goes to the gateways chosen by targetGwayUID.
    ''' </summary>
    Public Sub SendCommand(ByRef cmdButton As Control, CMD As Command, Optional Address As String = "FFFFFFFF", Optional TimeToSend As String = "0", Optional auto_note_denote_button As Boolean = True, Optional ModuleCMD As ModuleCommand = ModuleCommand._DO_NOTHING, Optional NetworkConfigUpdateTimeout_minutes As Byte = 0, Optional NewRFChannel As Byte = 0, Optional NewSID As UInt32 = 0, Optional targetGwayUID As UInt32 = 0, Optional NewNID As UInt32 = 0, Optional IOCommand As Byte = 0)
        Dim CommandString(256) As Byte
        ' The address text passes through ReverseCharPairs, and the four two-character hex slices
        ' of the result become bytes 1-4. If the text is shorter than eight characters, a slice is
        ' empty and Convert.ToByte throws before anything is sent.
        Dim arr_address As String = EventTextMapper.ReverseCharPairs(Address)

        CommandString(1) = Convert.ToByte(Mid(arr_address, 1, 2), 16)
        CommandString(2) = Convert.ToByte(Mid(arr_address, 3, 2), 16)
        CommandString(3) = Convert.ToByte(Mid(arr_address, 5, 2), 16)
        CommandString(4) = Convert.ToByte(Mid(arr_address, 7, 2), 16)

        ' Only broadcasts to the ALL address record a system INFO event, and they do so before
        ' transmission.
        If Address = My.Resources.ValueSystem_Resource_ALL Then AddSystemEvent(eventCategoryType.INFO, My.Resources.Info_Resource_GeneralInfoCat, eventSource.SOURCE_SYSTEM, MapToEventDescription(CMD))
        CommandString(5) = 6
        CommandString(6) = 17
        CommandString(7) = Convert.ToByte("G"c)
        CommandString(8) = Convert.ToByte("W"c)
        CommandString(9) = Convert.ToByte(":"c)
        Dim NewSID_str As String = NewSID.ToString(My.Resources.Numbers_Resource_Hex8FormatInvariant)

        'Acceptor
        Dim NextCMDByte_idx As Integer = 11
        ' Each parameter takes two bytes: its number at NextCMDByte_idx and its value right after.
        ' When NewSID is 0, the loop variable jumps to 11. Parameters 6-10 (RF channel and the
        ' four SID bytes) are then skipped, which gives 6 pairs ending before index 23 instead of
        ' 11 pairs ending before index 33.
        For cmdPar = 1 To 11 Step 1
            If NewSID = 0 AndAlso cmdPar = 6 Then cmdPar = 11
            Dim CMDByte As Byte
            CommandString(NextCMDByte_idx) = CByte(cmdPar)
            Select Case cmdPar
                Case 1
                    CMDByte = CMD
                Case 2
                    If Address = My.Resources.ValueSystem_Resource_ALL Then
                        ' A value of 170 in parameter 2 marks the command as a broadcast, and 0
                        ' marks it as addressed.
                        CMDByte = 170
                    Else
                        CMDByte = 0
                    End If
                Case 3
                    ' TimeToSend is read as decimal text. A non-numeric value, or one above 255,
                    ' throws here.
                    CMDByte = Convert.ToByte(Convert.ToInt32(TimeToSend))
                Case 4
                    'Command parameter for I-Module
                    CMDByte = CByte(ModuleCMD)
                Case 5
                    'Command parameter duration for I-Module 
                    CMDByte = CByte(NetworkConfigUpdateTimeout_minutes And &HF)
                Case 6
                    CMDByte = NewRFChannel
                Case 7
                    ' The SID bytes come from two-character slices 1-2, 3-4, 5-6 and 7-8 of the
                    ' formatted hex text, in that order.
                    CMDByte = Convert.ToByte(Mid(NewSID_str, 1, 2), 16)
                Case 8
                    CMDByte = Convert.ToByte(Mid(NewSID_str, 3, 2), 16)
                Case 9
                    CMDByte = Convert.ToByte(Mid(NewSID_str, 5, 2), 16)
                Case 10
                    CMDByte = Convert.ToByte(Mid(NewSID_str, 7, 2), 16)
                Case 11
                    CMDByte = IOCommand
            End Select
            CommandString(NextCMDByte_idx + 1) = CMDByte
            NextCMDByte_idx += 2
        Next

        ' Worked example with NewSID = 0: the loop ends at 23. The checksum goes to index 23, byte
        ' 10 = 23 - 10 + 1 = 14, and byte 0 = 25, so indices 0-24 are sent. The loop never writes
        ' index 24, so it stays zero.
        Dim lengthindex As Integer = NextCMDByte_idx
        Dim lencheckindex As Integer = NextCMDByte_idx
        Dim TXlengthindex As Integer = lencheckindex + 2
        Dim len_set As Integer = lencheckindex - 10 + 1
        CommandString(10) = CByte(len_set)
        Dim CommandString_length As Integer = lencheckindex + 1 + 1
        CommandString(0) = CByte(CommandString_length)

        Dim checksum_As_Byte As Byte
        ' This random byte lies in 0-254, because Mod 255 folds 255 to 0. It becomes the first
        ' plaintext byte given to the encryptor and is not derived from the frame.
        Dim randomByte(0) As Byte
        Using rng As RandomNumberGenerator = RandomNumberGenerator.Create()
            rng.GetBytes(randomByte)
        End Using
        checksum_As_Byte = CByte(randomByte(0) Mod 255)

        Dim checksumindex As Integer = lengthindex
        Dim checksum_AsInteger As Integer = 0
        ' The checksum is the low eight bits of the sum of every byte from the length field at
        ' index 10 up to the last parameter value.
        For i As Integer = 10 To checksumindex - 1 Step 1
            checksum_AsInteger += CommandString(i)
        Next
        Dim checksum As Byte = Convert.ToByte(checksum_AsInteger And 255)

        CommandString(checksumindex) = checksum
        Dim HEX_TX_string As String = My.Resources.ValueSystem_Resource_OneEmptyString
        Dim sbf As New StringBuilder
        ' This hex text is captured before encryption, so the TX log shows the plaintext frame. It
        ' covers the same byte count that is sent.
        For byteNr = 0 To TXlengthindex - 1 Step 1
            sbf.Append(CommandString(byteNr).ToString(My.Resources.Numbers_Resource_Hex2Format))
        Next
        HEX_TX_string = sbf.ToString
        sbf.Clear()

        'CHECKSUM_UID_not_encrypted
        '********************************************************************************************************
        Dim UplinkMessageArr_not_encrypted(len_set) As Byte
        ' The plaintext is len_set + 1 bytes long: the random byte followed by len_set bytes from
        ' index 11, namely the pairs, the checksum and the trailing byte. With NewSID = 0 this is
        ' 1 + 14 = 15 bytes.
        Array.Copy(CommandString, 11, UplinkMessageArr_not_encrypted, 1, UplinkMessageArr_not_encrypted.Length - 1)
        UplinkMessageArr_not_encrypted(0) = checksum_As_Byte
        '********************************************************************************************************
        'ENCRYPTED_PAYLOAD
        '********************************************************************************************************
        Dim UplinkMessageArr(UplinkMessageArr_not_encrypted.Length - 1) As Byte
        Console.WriteLine()
        ' The encrypted result overwrites the buffer from index 11, while bytes 0-10 stay in
        ' clear. The send length is still CommandString_length, which was computed before
        ' encryption.
        UplinkMessageArr = CTU_Encrypt.EncryptBuffer(UplinkMessageArr_not_encrypted)
        '********************************************************************************************************
        Array.Copy(UplinkMessageArr, 0, CommandString, 11, UplinkMessageArr.Length)

        ' A targetGwayUID of 0 selects every gateway. Any other value selects only gateways whose
        ' Uid equals it.
        For gatewayIndex = 0 To MasterPanel1.Gateways.Count - 1 Step 1
            Dim trgtFound As Boolean = False
            If targetGwayUID = 0 Then
                trgtFound = True
            ElseIf MasterPanel1.Gateways(gatewayIndex).Uid = targetGwayUID Then
                trgtFound = True
            End If
            If trgtFound Then
                If MasterPanel1.Gateways(gatewayIndex).ConnType = GatewayConnType.IP Then
                    Dim destIP As String = MasterPanel1.Gateways(gatewayIndex).IP
                    Dim mcastip = New IPAddress(EventTextMapper.ParseIPv4Bytes(MasterPanel1.Gateways(gatewayIndex).IP))
                    Dim mcastEndPoint = New IPEndPoint(mcastip, 1200)
                    Try
                        ' The send is asynchronous. Exceptions are swallowed both when starting it
                        ' and in the completion callback, so a failed send is silent and still
                        ' gets its log line below.
                        udpClientToSend.BeginSend(CommandString, CommandString_length, mcastEndPoint,
                                                  Sub(ar As IAsyncResult)
                                                      Try
                                                          DirectCast(ar.AsyncState, UdpClient).EndSend(ar)
                                                      Catch
                                                      End Try
                                                  End Sub, udpClientToSend)
                    Catch
                    End Try
                    LogWriter1.WriteTo_TX_CommLog(destIP, HEX_TX_string)
                Else
                    ' Every open FTDI device is asked for its serial number. If that read fails,
                    ' newSerial keeps its initial value, and the write happens only on a device
                    ' whose serial equals the gateway's FTDI_Serial.
                    For usbPortIndex = 0 To FTDIwrapper.Length - 1
                        If Not FTDIwrapper(usbPortIndex) Is Nothing AndAlso FTDIwrapper(usbPortIndex).IsOpen Then
                            Dim newSerial As String = My.Resources.ValueSystem_Resource_OneEmptyString
                            Try
                                FTDIwrapper(usbPortIndex).GetSerialNumber(newSerial)
                            Catch ex As Exception
                            End Try
                            If MasterPanel1.Gateways(gatewayIndex)?.FTDI_Serial = newSerial Then
                                Dim numBytesWritten As UInt32
                                FT_status = FTDIwrapper(usbPortIndex).Write(CommandString, CommandString_length, numBytesWritten)
                                If Not FT_status = FTDI.FT_STATUS.FT_OK Then
                                    LogWriter1.WriteToErrorsLog(My.Resources.Info_Resource_FtdiError, My.Resources.Info_Resource_GuiInfoCat)
                                    ' This Return leaves the whole method, so later gateways get
                                    ' nothing and the busy overlay is not shown.
                                    Return
                                End If
                                LogWriter1.WriteTo_TX_CommLog(newSerial, HEX_TX_string)
                            End If
                        End If
                    Next
                End If
            End If
        Next

        ' The overlay appears only after every selected gateway has been handled.
        If auto_note_denote_button = True Then ShowBusyOverlay(cmdButton)


        For byteNr = 0 To CommandString_length - 1 Step 1
            sbf.Append(CommandString(byteNr).ToString(My.Resources.Numbers_Resource_Hex2Format))
        Next
        sbf.Clear()
    End Sub

    ''' <summary>
    ''' Sends caller-built bytes to every gateway without adding a header or checksum. IP gateways
    ''' get a freshly encrypted datagram, and USB gateways get tempCommand unchanged. In both cases
    ''' the TX log records the plaintext hex built here.
    ''' </summary>
    Public Sub SendCustomCommand(tempCommand() As Byte)
        Dim HEX_STRING As String

        Dim sbf As New StringBuilder
        For Each bt1 As Byte In tempCommand
            sbf.Append(bt1.ToString(My.Resources.Numbers_Resource_Hex2Format))
        Next
        HEX_STRING = sbf.ToString
        sbf.Clear()

        For gatewayIndex = 0 To MasterPanel1.Gateways.Count - 1 Step 1
            If MasterPanel1.Gateways(gatewayIndex).ConnType = GatewayConnType.IP Then
                Dim destIP As String = MasterPanel1.Gateways(gatewayIndex).IP
                Dim mcastip = New IPAddress(EventTextMapper.ParseIPv4Bytes(MasterPanel1.Gateways(gatewayIndex).IP))
                Dim mcastEndPoint = New IPEndPoint(mcastip, 1200)

                Dim gwayuid = MasterPanel1.Gateways(gatewayIndex).Uid
                Dim gwayuid_b(3) As Byte
                ' The gateway UID is split low byte first. For example, &H11223344 gives 44 33 22
                ' 11, and this feeds the first key derivation.
                gwayuid_b(0) = Convert.ToByte(gwayuid And &HFF)
                gwayuid_b(1) = Convert.ToByte((gwayuid >> 8) And &HFF)
                gwayuid_b(2) = Convert.ToByte((gwayuid >> 16) And &HFF)
                gwayuid_b(3) = Convert.ToByte((gwayuid >> 24) And &HFF)
                Dim NetRef As Byte() = New Byte(3) {}
                ' Four new random bytes are drawn for each gateway. They feed the second key
                ' argument and also open the datagram in clear, so the receiver gets them with the
                ' payload.
                Dim randomF As Byte() = New Byte(3) {}
                Using rng As RandomNumberGenerator = RandomNumberGenerator.Create()
                    rng.GetBytes(randomF)
                End Using
                Dim encryptionKey As Byte() = Encrypt.Hash(gwayuid_b, NetRef)
                Dim decryptionKey As Byte() = Encrypt.Hash(randomF, NetRef)

                Dim PayloadArr_not_encrypted(tempCommand.Length - 1) As Byte
                Array.Copy(tempCommand, 0, PayloadArr_not_encrypted, 0, tempCommand.Length)
                Dim encrypted_payload As Byte() = Encrypt.EncryptAes(PayloadArr_not_encrypted, encryptionKey, decryptionKey)
                ' The datagram is the four random bytes followed by the encrypted payload, so it
                ' is four bytes longer than the ciphertext.
                Dim CommandStringArr(encrypted_payload.Length + 4 - 1) As Byte
                randomF.CopyTo(CommandStringArr, 0)
                encrypted_payload.CopyTo(CommandStringArr, 4)

                Try
                    udpClientToSend.BeginSend(CommandStringArr, CommandStringArr.Length, mcastEndPoint,
                                              Sub(ar As IAsyncResult)
                                                  Try
                                                      DirectCast(ar.AsyncState, UdpClient).EndSend(ar)
                                                  Catch
                                                  End Try
                                              End Sub, udpClientToSend)
                    ' The log call sits inside the Try after BeginSend. If BeginSend throws
                    ' synchronously, no log line is written, unlike in SendCommand.
                    LogWriter1.WriteTo_TX_CommLog(destIP, HEX_STRING)
                Catch
                End Try
            Else
                For usbPortIndex = 0 To FTDIwrapper.Length - 1
                    If Not FTDIwrapper(usbPortIndex) Is Nothing AndAlso FTDIwrapper(usbPortIndex).IsOpen Then
                        Dim newSerial As String = My.Resources.ValueSystem_Resource_OneEmptyString
                        Try
                            FTDIwrapper(usbPortIndex).GetSerialNumber(newSerial)
                        Catch ex As Exception
                        End Try
                        If MasterPanel1.Gateways(gatewayIndex)?.FTDI_Serial = newSerial Then
                            Dim numBytesWritten As UInt32
                            FT_status = FTDIwrapper(usbPortIndex).Write(tempCommand, tempCommand.Length, numBytesWritten)
                            Dim HEX_STRING_withTime As String = CStr(DateTime.Now) & My.Resources.Info_Resource_CommunicationCommandsLogSeparator
                            For byteIdx = 0 To tempCommand.Length - 1
                                HEX_STRING_withTime &= tempCommand(byteIdx).ToString(My.Resources.Numbers_Resource_Hex2Format)
                            Next
                            If Not FT_status = FTDI.FT_STATUS.FT_OK Then
                                LogWriter1.WriteToErrorsLog(My.Resources.Info_Resource_FtdiError, My.Resources.Info_Resource_GuiInfoCat)
                                ' Returning here skips the remaining gateways and the overlay on
                                ' the custom-command button.
                                Return
                            End If
                            LogWriter1.WriteTo_TX_CommLog(newSerial, HEX_STRING)
                        End If
                    End If
                Next
            End If
        Next

        ' The custom-command button is always the one marked busy, whichever control started the
        ' send.
        ShowBusyOverlay(ovlAllCommandsCustom)
    End Sub

    ''' <summary>
    ''' Sends one gateway-level command to GW only, with bytes 1-4 zero and byte 5 set to 6. A USB
    ''' gateway gets a fixed 10- or 40-byte frame with no checksum, written through
    ''' WriteToFtdiBySerial. An IP gateway gets a CP: frame of nine tagged parameters plus a
    ''' checksum, sent by UDP without encryption.
    ''' </summary>
    Public Sub SendCommand2Gateway(ByRef cmdButton As Control, GW_CMD As GatewayCommand, ByRef GW As Gateway, Optional auto_note_denote_button As Boolean = True, Optional TimeToSend As String = "3030", Optional USB_mode_ChangeModuleConfigLock As Boolean = False, Optional USB_mode_ModuleConfigLock As Boolean = True,
                               Optional ModuleCMD As ModuleCommand = ModuleCommand._DO_NOTHING, Optional NetworkConfigUpdateTimeout_minutes As Byte = 0, Optional NewRFChannel As Byte = 0, Optional NewSID As UInt32 = 0, Optional NewNID As UInt32 = 0)

        Dim CommandString(256) As Byte
        CommandString(1) = 0
        CommandString(2) = 0
        CommandString(3) = 0
        CommandString(4) = 0
        CommandString(5) = 6

        Dim len As Integer
        Dim lencheck As Integer
        Dim checksum As Byte
        If GW.ConnType = GatewayConnType.USB Then
            CommandString(6) = 3

            ' The short 10-byte frame is used when neither a lock change nor a module command is
            ' requested. Byte 7 is &H15 for a software reset and &H13 for any other gateway
            ' command.
            If (Not USB_mode_ChangeModuleConfigLock) AndAlso (ModuleCMD = ModuleCommand._DO_NOTHING) Then
                CommandString(0) = &HA
                Select Case GW_CMD
                    Case GatewayCommand._RESET_SOFTWARE
                        CommandString(7) = &H15
                    Case Else
                        CommandString(7) = &H13
                End Select
                CommandString(8) = 0
                CommandString(9) = 0
                len = &HA
            Else
                CommandString(0) = &H28

                If USB_mode_ChangeModuleConfigLock Then
                    CommandString(7) = &H3
                    CommandString(8) = &H6E
                    ' Requesting the lock writes 0, and releasing it writes 1. Bytes 10-39 are
                    ' then zeroed so the fixed 40-byte frame has no stale data.
                    If USB_mode_ModuleConfigLock Then
                        CommandString(9) = 0
                    Else
                        CommandString(9) = 1
                    End If
                    For i = 10 To 39 Step 1
                        CommandString(i) = 0
                    Next
                Else
                    ' A ModuleCMD value not listed here leaves byte 7 at its initial 0, but the
                    ' 40-byte frame is still sent.
                    Select Case ModuleCMD
                        Case ModuleCommand._CANCEL_UPDATE
                            ' Cancel-update returns at once, so nothing is sent and no overlay is
                            ' shown.
                            Return
                        Case ModuleCommand._UPDATE_NOW, ModuleCommand._NEW_ID
                            CommandString(7) = &H3
                        Case ModuleCommand._RESET_DEFAULTS
                            CommandString(7) = &H3
                            ' Reset-defaults replaces the caller's channel and SID with the
                            ' defaults before they are written.
                            NewRFChannel = EventTextMapper.DefaultRFChannel
                            NewSID = EventTextMapper.DefaultSID
                    End Select
                    CommandString(8) = 0
                    CommandString(9) = NewRFChannel
                    Dim NewSID_str As String = NewSID.ToString(My.Resources.Numbers_Resource_Hex8FormatInvariant)
                    ' Tags &H31-&H34 each precede one SID slice, taken last slice first. For SID
                    ' text 12AB34CD the bytes are 31 CD 32 34 33 AB 34 12, the reverse of the
                    ' slice order in the IP frame.
                    CommandString(10) = &H31
                    CommandString(11) = Convert.ToByte(Mid(NewSID_str, 7, 2), 16)
                    CommandString(12) = &H32
                    CommandString(13) = Convert.ToByte(Mid(NewSID_str, 5, 2), 16)
                    CommandString(14) = &H33
                    CommandString(15) = Convert.ToByte(Mid(NewSID_str, 3, 2), 16)
                    CommandString(16) = &H34
                    CommandString(17) = Convert.ToByte(Mid(NewSID_str, 1, 2), 16)
                    For i = 18 To 39 Step 1
                        CommandString(i) = 0
                    Next
                End If
                len = &H28
            End If
            WriteToFtdiBySerial(GW.FTDI_Serial, CommandString, len)

        Else
            CommandString(6) = 17
            CommandString(7) = Convert.ToByte("C"c)
            CommandString(8) = Convert.ToByte("P"c)
            CommandString(9) = Convert.ToByte(":"c)

            Dim NextCMDByte_idx As Integer = 11
            Dim NewSID_str As String = NewSID.ToString(My.Resources.Numbers_Resource_Hex8FormatInvariant)
            'Acceptor
            For cmdPar = 1 To 9 Step 1
                Dim CMDByte As Byte
                CommandString(NextCMDByte_idx) = CByte(cmdPar)
                Select Case cmdPar
                    Case 1
                        CMDByte = CByte(GW_CMD)
                    Case 2
                        ' Each two-digit hex pair of TimeToSend is the character code of one hex
                        ' digit, and the two digits become the high and low nibble. For example,
                        ' "3135" gives the digits 1 and 5, so the value is &H15 = 21. The default
                        ' "3030" gives 0.
                        CMDByte = CByte(Convert.ToByte(Convert.ToChar(Convert.ToByte(Mid(TimeToSend, 1, 2), 16)), 16) * 16 + Convert.ToByte(Convert.ToChar(Convert.ToByte(Mid(TimeToSend, 3, 2), 16)), 16))
                    Case 3
                        CMDByte = CByte(NewRFChannel)
                    Case 4
                        CMDByte = Convert.ToByte(Mid(NewSID_str, 1, 2), 16)
                    Case 5
                        CMDByte = Convert.ToByte(Mid(NewSID_str, 3, 2), 16)
                    Case 6
                        CMDByte = Convert.ToByte(Mid(NewSID_str, 5, 2), 16)
                    Case 7
                        CMDByte = Convert.ToByte(Mid(NewSID_str, 7, 2), 16)
                    Case 8
                        CMDByte = CByte(ModuleCMD)
                    Case 9
                        CMDByte = CByte(NetworkConfigUpdateTimeout_minutes And &HF)
                End Select
                CommandString(NextCMDByte_idx + 1) = CMDByte
                NextCMDByte_idx += 2
            Next

            ' The loop ends at index 29. Byte 10 = 29 - 10 = 19, byte 0 = 30, and the checksum
            ' over indices 10-28 is stored at 29.
            CommandString(10) = CByte(NextCMDByte_idx - 10)
            CommandString(0) = CByte(NextCMDByte_idx + 1)
            len = NextCMDByte_idx
            lencheck = NextCMDByte_idx

            Dim cks As Integer = 0
            Dim checksumindex As Integer = NextCMDByte_idx - 1
            For i = 10 To checksumindex
                cks += CommandString(i)
            Next
            checksum = Convert.ToByte(cks And 255)

            CommandString(len) = checksum

            Dim HEX_STRING As String = My.Resources.ValueSystem_Resource_OneEmptyString
            Dim sbfc As New StringBuilder
            For bi As Integer = 0 To lencheck + 1 - 1
                sbfc.Append(CommandString(bi).ToString(My.Resources.Numbers_Resource_Hex2Format))
            Next
            HEX_STRING = sbfc.ToString
            sbfc.Clear()

            Dim destIP As String = GW.IP
            Dim mcastip = New IPAddress(EventTextMapper.ParseIPv4Bytes(GW.IP))
            Dim mcastEndPoint = New IPEndPoint(mcastip, 1200)
            ' The copy holds len + 1 = 30 bytes, which is exactly indices 0-29 including the
            ' checksum.
            Dim CommandStringArr(len) As Byte
            Array.Copy(CommandString, 0, CommandStringArr, 0, len + 1)
            Try
                udpClientToSend.BeginSend(CommandStringArr, CommandStringArr.Length, mcastEndPoint,
                                          Sub(ar As IAsyncResult)
                                              Try
                                                  DirectCast(ar.AsyncState, UdpClient).EndSend(ar)
                                              Catch
                                              End Try
                                          End Sub, udpClientToSend)
                LogWriter1.WriteTo_TX_CommLog(destIP, HEX_STRING)
            Catch
            End Try
        End If
        ' The overlay is shown after both the USB and the IP path, but not after the early
        ' cancel-update return.
        If auto_note_denote_button Then ShowBusyOverlay(cmdButton)

        Dim HEX_STRING_2 As New StringBuilder
        For Each CStrByte In CommandString
            HEX_STRING_2.Append(CStrByte.ToString(My.Resources.Numbers_Resource_Hex2Format))
        Next
        HEX_STRING_2.Clear()

    End Sub
    ''' <summary>
    ''' Turns a broadcast command into the event description used for the system event log. A
    ''' command not listed reaches End Function and returns the enum's default zero value.
    ''' </summary>
    Private Function MapToEventDescription(cmd As Command) As eventDescription
        Select Case cmd
            Case Command._REQUEST_STATUS
                Return eventDescription.BROADCASTED_CMD_REQUEST_STATUS
            Case Command._START_LAMP_TEST
                Return eventDescription.BROADCASTED_CMD_START_LAMP_TEST
            Case Command._START_BATTERY_TEST
                Return eventDescription.BROADCASTED_CMD_START_BATTERY_TEST
            Case Command._STOP_TEST
                Return eventDescription.BROADCASTED_CMD_STOP_TEST
            Case Command._RESET_FAULTS
                Return eventDescription.BROADCASTED_CMD_RESET_FAULTS
            Case Command._RESET_SOFTWARE
                Return eventDescription.BROADCASTED_CMD_RESET_SOFTWARE
            Case Command._DIMMING_LEVEL_0
                Return eventDescription.BROADCASTED_CMD_DIMMING_LEVEL_0
            Case Command._DIMMING_LEVEL_20
                Return eventDescription.BROADCASTED_CMD_DIMMING_LEVEL_20
            Case Command._DIMMING_LEVEL_40
                Return eventDescription.BROADCASTED_CMD_DIMMING_LEVEL_40
            Case Command._DIMMING_LEVEL_60
                Return eventDescription.BROADCASTED_CMD_DIMMING_LEVEL_60
            Case Command._DIMMING_LEVEL_80
                Return eventDescription.BROADCASTED_CMD_DIMMING_LEVEL_80
            Case Command._DIMMING_LEVEL_100
                Return eventDescription.BROADCASTED_CMD_DIMMING_LEVEL_100
            Case Command._DALI_START_IDENTIFICATION
                Return eventDescription.BROADCASTED_CMD_START_IDENTIFICATION
            Case Command._CLOSE_LAMP
                Return eventDescription.BROADCASTED_CMD_CLOSE_LAMP
            Case Command._INIHIBIT_LUMINARY
                Return eventDescription.BROADCASTED_CMD_INIHIBIT_LUMINARY
            Case Command._FORCED_EMERGENCY
                Return eventDescription.BROADCASTED_CMD_FORCED_EMERGENCY
        End Select
    End Function
    ''' <summary>
    ''' Marks a command control as busy by overlaying a 33x33 OK image and disabling the control.
    ''' With AutoRelease, a timer later re-enables the control and removes the image by its resource
    ''' name.
    ''' </summary>
    Private Sub ShowBusyOverlay(cmdButton As Control, Optional AutoRelease As Boolean = True)
        Dim newInner As PictureBox = New PictureBox
        newInner.Image = LocalizedImages.Ok_48
        newInner.SizeMode = PictureBoxSizeMode.Zoom
        newInner.Size = New Size(33, 33)
        newInner.Name = My.Resources.ValueName_Resource_CmdOkPictureNameName
        cmdButton.Controls.Add(newInner)
        cmdButton.Controls(My.Resources.ValueName_Resource_CmdOkPictureNameName).BringToFront()
        cmdButton.Enabled = False
        If AutoRelease Then
            Dim sw As New Stopwatch
            sw.Start()
            Dim releaseTimer As New Timer
            releaseTimer.Interval = 1
            ' The tick compares the stopwatch with delayBlockingButton milliseconds. Release
            ' therefore happens at the first tick after that delay, and Interval only sets how
            ' often the check runs.
            AddHandler releaseTimer.Tick, Sub(sender, e)
                                              If sw.ElapsedMilliseconds >= My.Settings.delayBlockingButton Then
                                                  releaseTimer.Stop()
                                                  cmdButton.Enabled = True
                                                  cmdButton.Controls.RemoveByKey(My.Resources.ValueName_Resource_CmdOkPictureNameName)
                                              End If
                                          End Sub
            releaseTimer.Start()
        End If
    End Sub
    Private Sub OnRequestStatusClick(sender As Object, e As EventArgs) Handles ovlAllCommandsRequestStatus.Click
        ' If the tab's Tag holds a WLessLuminaire, the command is addressed to that luminaire's
        ' eight-digit hex address. Otherwise it is broadcast.
        Dim wl = TryCast(tabAllCommands.Tag, WLessLuminaire)
        If Not wl Is Nothing Then
            SendCommand(ovlAllCommandsRequestStatus, CType(1, Command), wl.Address.ToString(My.Resources.Numbers_Resource_Hex8FormatInvariant))
        Else
            SendCommand(ovlAllCommandsRequestStatus, Command._REQUEST_STATUS, My.Resources.ValueSystem_Resource_ALL)
        End If
    End Sub
    Private Sub OnStartLampTestClick(sender As Object, e As EventArgs) Handles ovlAllCommandsStartLampTest.Click
        Dim wl = TryCast(tabAllCommands.Tag, WLessLuminaire)
        If Not wl Is Nothing Then
            SendCommand(ovlAllCommandsStartLampTest, CType(16, Command), wl.Address.ToString(My.Resources.Numbers_Resource_Hex8FormatInvariant))
        Else
            If MasterPanel1.Gateways.Count > 0 Then
                ' Confirmation is asked only when at least one gateway is not marked Deleted.
                ' Answering No cancels the test.
                If MasterPanel1.Gateways.Where(Function(gw As Gateway)
                                                   Return Not gw.Deleted
                                               End Function).Count > 0 Then
                    If MessageBox.Show(msgLampTestSpecialWarning, titleConfirmNeeded, MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.No Then Return
                End If
                RequestSystemTest(CType(16, Command))
            Else
                MessageBox.Show(msgNoGwaysCantStartLampTest)
            End If
        End If
    End Sub
    Private Sub OnStartBatteryTestClick(sender As Object, e As EventArgs) Handles ovlAllCommandsStartBatTest.Click
        Dim wl = TryCast(tabAllCommands.Tag, WLessLuminaire)
        If Not wl Is Nothing Then
            SendCommand(ovlAllCommandsStartBatTest, CType(17, Command), wl.Address.ToString(My.Resources.Numbers_Resource_Hex8FormatInvariant))
        Else
            ' Unlike the lamp test, the battery test asks for no confirmation. It shows a message
            ' only when no gateways exist.
            If MasterPanel1.Gateways.Count > 0 Then RequestSystemTest(CType(17, Command)) Else MessageBox.Show(msgNoGwaysCantStartBatteryTest)
        End If
    End Sub
    Private Sub OnForcedEmergencyClick(sender As Object, e As EventArgs) Handles ovlAllCommandsForcedEmergency.Click
        Dim wl = TryCast(tabAllCommands.Tag, WLessLuminaire)
        If Not wl Is Nothing Then
            SendCommand(ovlAllCommandsForcedEmergency, CType(49, Command), wl.Address.ToString(My.Resources.Numbers_Resource_Hex8FormatInvariant))
        Else
            ' With no gateways, the forced-emergency request is dropped without any message.
            If MasterPanel1.Gateways.Count > 0 Then RequestSystemTest(CType(49, Command))
        End If
    End Sub
    Private Sub OnStopTestClick(sender As Object, e As EventArgs) Handles ovlAllCommandsStopTest.Click
        Dim wl = TryCast(tabAllCommands.Tag, WLessLuminaire)
        If Not wl Is Nothing Then
            SendCommand(ovlAllCommandsStopTest, CType(18, Command), wl.Address.ToString(My.Resources.Numbers_Resource_Hex8FormatInvariant))
        Else
            ' The stop-test broadcast goes straight through SendCommand to the ALL address, not
            ' through RequestSystemTest.
            SendCommand(ovlAllCommandsStopTest, Command._STOP_TEST, My.Resources.ValueSystem_Resource_ALL)
        End If
    End Sub
    Private Sub OnResetFaultsClick(sender As Object, e As EventArgs) Handles ovlAllCommandsResetFaults.Click
        Dim wl = TryCast(tabAllCommands.Tag, WLessLuminaire)
        If Not wl Is Nothing Then
            SendCommand(ovlAllCommandsResetFaults, CType(19, Command), wl.Address.ToString(My.Resources.Numbers_Resource_Hex8FormatInvariant))
        Else
            SendCommand(ovlAllCommandsResetFaults, Command._RESET_FAULTS, My.Resources.ValueSystem_Resource_ALL)
        End If
    End Sub

#End Region

End Class
End Namespace
