Option Compare Text
Option Explicit On

Imports System.Net.WebRequestMethods
Imports System.IO.Ports
Imports System.Net.Sockets
Imports System.Xml.XPath
Imports System.ComponentModel.ByteConverter
Imports System.ComponentModel
Imports System.Text
Imports System.Reflection
Imports System.ComponentModel.TypeConverter
Imports System.Runtime.InteropServices
Imports FTD2XX_NET
Imports Newtonsoft.Json
Imports Newtonsoft.Json.Linq
Imports DGVPrinterHelper
Imports System.Management
Imports SimpleWifi.Win32.Interop
Imports SimpleWifi
Imports NamedPipeWrapper
Imports System.Diagnostics
Imports System.IO.IsolatedStorage
Imports DradeTor.FTDIdevices
Imports System.Threading
Imports App

Namespace DradeTor
Partial Public Class FrmMain
    Inherits Form

#Region "ClassVariables"


#Region "FTDI module"
#End Region

#End Region

#Region "Functions to read from UDP"
    Private Sub ReceiveCallback(ByVal ar As IAsyncResult)
        Dim sts As UdpState = TryCast(ar.AsyncState, UdpState)
        Try
            If sts IsNot Nothing Then
                Dim receiveBytes As [Byte]() = Me.udpClient.EndReceive(ar, sts.RemoteEndPoint)
                Dim lst1 = MasterPanel1.Gateways.FindIndex(Function(gw As Gateway)
                                                               Return gw.DeviceSerialNumber = sts.RemoteEndPoint.Address.ToString.PadLeft(15, " ")
                                                           End Function)
                Dim cadena1() As Char = decodeByteArray(receiveBytes)

                Dim cadena = New String(cadena1)
                Dim largo = cadena.Length
                Dim cadena_salvada As String = String.Empty
                cadena_salvada = Mid(cadena, 18)
                Dim Luminaire_list_size As Integer = 0
                Dim LuminaireCommPackList As List(Of LuminaireCommPack) = ParseAllPackets(cadena_salvada, Luminaire_list_size)

                If (lst1 > -1) Then
                    MasterPanel1.Gateways.Item(lst1).TimeoutCounter = 0
                    ProcessPackets(sts.RemoteEndPoint.Address.ToString.PadLeft(15, " "), GenDef.GatewayConnType.IP, Luminaire_list_size, LuminaireCommPackList, New String(cadena1))
                Else
                    'no tenemos registrado el gateway 
                    'lst1 es -1 si ningún gateway registrado tiene la IP del remitente.
                    ShowToast(toastRXfromNotRegGwayIP & vbNewLine & sts.RemoteEndPoint.Address.ToString)
                    ProcessPackets(sts.RemoteEndPoint.Address.ToString.PadLeft(15, " "), GenDef.GatewayConnType.IP, Luminaire_list_size, LuminaireCommPackList, New String(cadena1))

                End If
            End If

            Me.udpClient.BeginReceive(AddressOf ReceiveCallback, sts)
        Catch ex As Exception
            If Debug_Features_ON Then
                ShowToast(ex.Message)

            End If
            LogWriter1.WriteToErrorsLog(My.Resources.subError, ex.Message & vbNewLine & ex.StackTrace)
            Me.udpClient.BeginReceive(AddressOf ReceiveCallback, sts)
        End Try
    End Sub
#End Region

#Region "USB Specific routines"
    ''' <summary>
    ''' Windows Property for work with USB devices
    ''' </summary>
    ''' <param name="m"></param>
    ''' <remarks></remarks>
    Protected Overrides Sub WndProc(ByRef m As Message)

        MyBase.WndProc(m)

        Select Case m.Msg

            Case &H219     ' WM_DEVICECHANGE marker

                Select Case CInt(m.WParam)

                    Case &H8000

                        'If the change relates to a port being added
                        If Marshal.ReadInt32(m.LParam, 4) = 3 Then

                        End If

                    Case &H8004

                        'If the change relates to a port being removed
                        If Marshal.ReadInt32(m.LParam, 4) = 3 Then
                            Dim vol As DevBroadcast.DevBroadcastPort = Marshal.PtrToStructure(m.LParam, GetType(DevBroadcast.DevBroadcastPort))
                            Dim DeviceConlistMsg As String = RemoveFilteredChars(vol.name)
                            DisconnectPortDevice(DeviceConlistMsg)
                            If myDevPort1 = DeviceConlistMsg Then
                                CloseDevice(1, True, True)
                                myDevPort1 = String.Empty
                            Else
                                If myDevPort2 = DeviceConlistMsg Then
                                    CloseDevice(2, True, True)
                                    myDevPort2 = String.Empty
                                End If

                            End If

                        End If

                End Select

        End Select
    End Sub
    Private Sub DisconnectPortDevice(DeviceName As String)
        Dim auxFTDI_Device As FTDI = MasterPanel1.FTDI_Device_Disconnected(DeviceName)
        If auxFTDI_Device IsNot Nothing Then
            Try

                auxFTDI_Device.Close()

            Catch ex As Exception

            End Try

            Device_Communication_Controller.Remove_usb_connection(auxFTDI_Device)
        End If

    End Sub
    Private Function RemoveFilteredChars(charArray() As Char) As String
        Dim mylist As New List(Of Char)(charArray)
        mylist.RemoveAll(Function(x)
                             Return ((x = ChrW(3)) Or (x = ChrW(2)))
                         End Function)
        Dim mystring As New String(mylist.ToArray)


        Return mystring

    End Function
#End Region

#Region "USB gateway Callback functions. On new Hyperterminal configuration"
    ''' <summary>
    ''' Read the number of serial port devices. To do this, through .net, they must be of FTDI brand.
    ''' IF they are found, read the information associated with each device (serial number, comm port, descriptions)
    ''' and check if they correspond to a USB gateway or not. If they do, the radio module is configured
    ''' and a thread is launched to monitor the reception from the gateway.
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub ScanUsbDevices()
        Try
            Dim ftdiDeviceCount As UInt32 = 0
            ' Determine the number of FTDI devices connected to the machine
            FT_status = GeneralFTDI.GetNumberOfDevices(ftdiDeviceCount)
            ' Check status
            If (FT_status <> FTDI.FT_STATUS.FT_OK) Then 'FT_OK=0
                LogWriter1.WriteToErrorsLog(My.Resources.subDEVICE_Scanthrough, My.Resources.error32)
                Return
            End If
            'based on    "FT_DEVICE_INFO_NODE"  class from FTID2XX_NET
            Dim ftdiDeviceList(CType(ftdiDeviceCount - 1, Integer)) As FTDI.FT_DEVICE_INFO_NODE
            ' Populate our device list
            FT_status = GeneralFTDI.GetDeviceList(ftdiDeviceList)
            ' Check status
            If (FT_status <> FTDI.FT_STATUS.FT_OK) Then
                LogWriter1.WriteToErrorsLog(My.Resources.subDEVICE_Scanthrough, My.Resources.error35)
                Return
            End If
            For i As Integer = 0 To ftdiDeviceList.Length - 1
                If ftdiDeviceList(i).Description = My.Resources.USB_Gateway_Model_Name Or ftdiDeviceList(i).Description = GenDef.USB_Gateway_Model_Name Then
                    If ftdiDeviceList(i).Flags <> 1 Then

                        Dim FTDI_DEVICE_USB_GATEWAY As FTDI = Device_Communication_Controller.Add_new_usb_connection
                        ' Open the device by its list index
                        FT_status = FTDI_DEVICE_USB_GATEWAY.OpenByIndex(i)
                        ' Check status
                        If (FT_status <> FTDI.FT_STATUS.FT_OK) Then
                            LogWriter1.WriteToErrorsLog(My.Resources.subDEVICE_Scanthrough, My.Resources.error36)
                            Return
                        End If

                        'Obtain the comm port to which the FTDI is associated
                        Dim Comm_port_number = String.Empty
                        FT_status = FTDI_DEVICE_USB_GATEWAY.GetCOMPort(Comm_port_number)
                        ' Check status
                        If (FT_status <> FTDI.FT_STATUS.FT_OK) Then
                            LogWriter1.WriteToErrorsLog(My.Resources.subDEVICE_Scanthrough, My.Resources.error37)
                            Return
                        End If

                        'Obtain the SerialNumber
                        Dim Serial_Number = String.Empty
                        FT_status = FTDI_DEVICE_USB_GATEWAY.GetSerialNumber(Serial_Number)
                        ' Check status
                        If (FT_status <> FTDI.FT_STATUS.FT_OK) Then
                            LogWriter1.WriteToErrorsLog(My.Resources.subDEVICE_Scanthrough, My.Resources.error38)
                            Return
                        End If

                        'Reset to default values
                        FT_status = FTDI_DEVICE_USB_GATEWAY.ResetDevice
                        ' Check status
                        If (FT_status <> FTDI.FT_STATUS.FT_OK) Then
                            LogWriter1.WriteToErrorsLog(My.Resources.subDEVICE_Scanthrough, My.Resources.error31)
                            Return
                        End If

                        'Purge
                        FT_status = FTDI_DEVICE_USB_GATEWAY.Purge(&H1UI)
                        ' Check status
                        If (FT_status <> FTDI.FT_STATUS.FT_OK) Then
                            LogWriter1.WriteToErrorsLog(My.Resources.subDEVICE_Scanthrough, My.Resources.error39)
                            Return
                        End If
                        FT_status = FTDI_DEVICE_USB_GATEWAY.Purge(&H2UI)
                        ' Check status
                        If (FT_status <> FTDI.FT_STATUS.FT_OK) Then
                            LogWriter1.WriteToErrorsLog(My.Resources.subDEVICE_Scanthrough, My.Resources.error33)
                            Return
                        End If

                        'Set baud rate
                        FT_status = FTDI_DEVICE_USB_GATEWAY.SetBaudRate(19200)
                        ' Check status
                        If (FT_status <> FTDI.FT_STATUS.FT_OK) Then
                            LogWriter1.WriteToErrorsLog(My.Resources.subDEVICE_Scanthrough, My.Resources.error40)
                            Return
                        End If
                        'Set Data Characteristics
                        'SEtting word length = 8, stop bits=0, parity=0
                        FT_status = FTDI_DEVICE_USB_GATEWAY.SetDataCharacteristics(&H8, 0, 0)
                        ' Check status
                        If (FT_status <> FTDI.FT_STATUS.FT_OK) Then
                            LogWriter1.WriteToErrorsLog(My.Resources.subDEVICE_Scanthrough, My.Resources.error41)
                            Return
                        End If


                        rc1181ModuleConfigRunning = True
                        ProbeModule(FTDI_DEVICE_USB_GATEWAY)
                        ConfigureModule(FTDI_DEVICE_USB_GATEWAY)
                        rc1181ModuleConfigRunning = False

                        'CODIGO PARA AÑADIR TIEMPO.
                        'esto sirve porque si se ponen muchas configuraciones muy 
                        'rápido, el PLC no da por fiables las últimas modificaciones
                        Dim Start_time As Date = Now
                        Do
                            'do nothing
                        Loop While DateDiff(DateInterval.Second, Start_time, Now) < 2

                        Select Case MasterPanel1.FTDI_Device_Connected(Serial_Number, FTDI_DEVICE_USB_GATEWAY, Comm_port_number)

                            Case GenDef.MF_Device_Function._GATEWAY

                                For ix As Integer = 0 To (FTDIwrapper.Length - 1)
                                    If FTDIwrapper(ix) Is Nothing Then
                                        FTDIwrapper(ix) = FTDI_DEVICE_USB_GATEWAY
                                        'launch a thread to monitor the reception from the gateway    
                                        If ix = 0 Then
                                            Me.dataReceivedHandler1 = New System.ComponentModel.BackgroundWorker
                                            AddHandler dataReceivedHandler1.DoWork, AddressOf ReadFtdiPacketsByHeader
                                            If Not Me.dataReceivedHandler1.IsBusy Then
                                                Me.dataReceivedHandler1.RunWorkerAsync()
                                            End If
                                            myDevPort1 = Comm_port_number
                                            Exit For
                                        End If

                                        If ix = 1 Then
                                            Me.dataReceivedHandler2 = New System.ComponentModel.BackgroundWorker
                                            AddHandler dataReceivedHandler2.DoWork, AddressOf ReadFtdiPackets
                                            If Not Me.dataReceivedHandler2.IsBusy Then
                                                Me.dataReceivedHandler2.RunWorkerAsync()
                                            End If
                                            myDevPort2 = Comm_port_number
                                            Exit For
                                        End If

                                        Exit For
                                    End If
                                Next
                        End Select

                        USBgateway_scan_through_timer_flag = True
                    End If
                End If
            Next
        Catch ex As Exception
            ShowToast(ex.Message)
            LogWriter1.WriteToErrorsLog(My.Resources.subError, ex.Message & vbNewLine & ex.StackTrace)
        End Try
    End Sub

    Private Function ProbeModule(Gateway_FTDI As FTDI) As Boolean
        'Clean the BUFFER:
        Try
            Gateway_FTDI.Purge(&H1)
        Catch ex As Exception

        End Try

        If Gateway_FTDI.SetBitMode(&HF4, &H20) <> FTDI.FT_STATUS.FT_OK Then
            LogWriter1.WriteToErrorsLog(My.Resources.subDEVICE_Scanthrough, My.Resources.error24)
            Return False
        End If
        Thread.Sleep(500)

        If Gateway_FTDI.SetBitMode(&HFC, &H20) <> FTDI.FT_STATUS.FT_OK Then
            LogWriter1.WriteToErrorsLog(My.Resources.subDEVICE_Scanthrough, My.Resources.error24)
            Return False

        End If

        Dim returned_char As UInt32 = 0
        Dim return_chr_correct As Boolean = False
        Dim Tarea_Staus_1181 As FTDI.FT_STATUS
        Dim Start_time As Date = Now
        While DateDiff(DateInterval.Second, Start_time, Now) < 2
            Tarea_Staus_1181 = Gateway_FTDI.GetRxBytesAvailable(returned_char)
            If Tarea_Staus_1181 <> FTDI.FT_STATUS.FT_OK Then
                LogWriter1.WriteToErrorsLog(My.Resources.subDEVICE_Scanthrough, My.Resources.error4)
                ProbeModule = False
                Exit Function
            End If

            'Available characters on the Rx buffer
            If returned_char > 0 Then
                Dim dataBuffer As [Byte]() = New [Byte](0) {}
                Dim bytesWritten As UInt32 = 0
                Tarea_Staus_1181 = Gateway_FTDI.Read(dataBuffer, 1, bytesWritten)
                If Tarea_Staus_1181 <> FTDI.FT_STATUS.FT_OK Then
                    LogWriter1.WriteToErrorsLog(My.Resources.subDEVICE_Scanthrough, My.Resources.error4)
                    Return False
                End If

                If dataBuffer(0) = &H3E Then
                    return_chr_correct = True
                    Exit While
                End If
            End If

            Thread.Sleep(200)
        End While


        If return_chr_correct = False Then
            Dim inputBuffer(1) As Byte

            Dim bytesWritten As UInt32 = 0
            With Gateway_FTDI
                If .SetBitMode(&HFC, &H20) <> FTDI.FT_STATUS.FT_OK Then
                    LogWriter1.WriteToErrorsLog(My.Resources.subDEVICE_Scanthrough, My.Resources.error24)

                    Return False
                End If
                inputBuffer(0) = &H58
                ' Write the data to the FT232H (Write byte array, length of data)
                If .Write(inputBuffer, 1, bytesWritten) <> FTDI.FT_STATUS.FT_OK Then

                    LogWriter1.WriteToErrorsLog(My.Resources.subDEVICE_Scanthrough, My.Resources.error42)

                    Return False
                End If
                ProbeModule = False
                Exit Function
            End With
        End If

        Dim inputBuffer_2(1) As Byte
        inputBuffer_2(0) = &H47

        Dim bytesWritten_2 As UInt32 = 0
        ' Write the data to the FT232H (Write byte array, length of data)
        With Gateway_FTDI
            If .Write(inputBuffer_2, 1, bytesWritten_2) <> FTDI.FT_STATUS.FT_OK Then
                LogWriter1.WriteToErrorsLog(My.Resources.subDEVICE_Scanthrough, My.Resources.error42)

                Return False
            End If
            Thread.Sleep(100)

            If .SetBitMode(&HFC, &H20) <> FTDI.FT_STATUS.FT_OK Then
                LogWriter1.WriteToErrorsLog(My.Resources.subDEVICE_Scanthrough, My.Resources.error24)

                Return False
            End If

            inputBuffer_2(0) = &H58

            If .Write(inputBuffer_2, 1, bytesWritten_2) <> FTDI.FT_STATUS.FT_OK Then
                LogWriter1.WriteToErrorsLog(My.Resources.subDEVICE_Scanthrough, My.Resources.error42)

                Return False
            End If
            Thread.Sleep(1000)
            Return True

        End With

    End Function

    Private Function ConfigureModule(ByVal Gateway_FTDI As FTDI) As Boolean
        Dim bytesWritten As UInt32
        'Clean the BUFFER:
        Try
            Gateway_FTDI.Purge(&H1)
        Catch ex As Exception

        End Try

        If Gateway_FTDI.SetBitMode(&HF4, &H20) <> FTDI.FT_STATUS.FT_OK Then
            LogWriter1.WriteToErrorsLog(My.Resources.subDEVICE_Scanthrough, My.Resources.error24)
            Return False
        End If
        Thread.Sleep(500) '500ms wait as per p13 of USB_TTY1181_Cables.pdf
        If Gateway_FTDI.SetBitMode(&HFC, &H20) <> FTDI.FT_STATUS.FT_OK Then
            LogWriter1.WriteToErrorsLog(My.Resources.subDEVICE_Scanthrough, My.Resources.error24)
            Return False
        End If

        Dim returned_char As UInteger = 0

        Dim return_chr_correct As Boolean = False
        Dim Tarea_Staus_1181 As FTDI.FT_STATUS
        Dim Start_time As Date = Now
        While DateDiff(DateInterval.Second, Start_time, Now) < 2
            Tarea_Staus_1181 = Gateway_FTDI.GetRxBytesAvailable(returned_char)
            If Tarea_Staus_1181 <> FTDI.FT_STATUS.FT_OK Then
                LogWriter1.WriteToErrorsLog(My.Resources.subDEVICE_Scanthrough, My.Resources.error4)
                ConfigureModule = False
                Exit Function
            End If

            'Available characters on the Rx buffer
            If returned_char > 0 Then
                Dim dataBuffer As [Byte]() = New [Byte](0) {}
                bytesWritten = 0
                Tarea_Staus_1181 = Gateway_FTDI.Read(dataBuffer, 1, bytesWritten)
                If Tarea_Staus_1181 <> FTDI.FT_STATUS.FT_OK Then
                    LogWriter1.WriteToErrorsLog(My.Resources.subDEVICE_Scanthrough, My.Resources.error4)
                    Return False
                End If

                If dataBuffer(0) = &H3E Then
                    return_chr_correct = True
                    Exit While
                End If
            End If

            Thread.Sleep(200)
        End While


        If return_chr_correct = False Then
            Dim inputBuffer(1) As Byte

            bytesWritten = 0
            With Gateway_FTDI
                If .SetBitMode(&HFC, &H20) <> FTDI.FT_STATUS.FT_OK Then
                    LogWriter1.WriteToErrorsLog(My.Resources.subDEVICE_Scanthrough, My.Resources.error24)

                    Return False
                End If
                inputBuffer(0) = &H58
                ' Write the data to the FT232H (Write byte array, length of data)
                If .Write(inputBuffer, 1, bytesWritten) <> FTDI.FT_STATUS.FT_OK Then

                    LogWriter1.WriteToErrorsLog(My.Resources.subDEVICE_Scanthrough, My.Resources.error42)

                    Return False
                End If
                ConfigureModule = False
                Exit Function
            End With
        End If

        'Configuration command for the radio module
        Dim inputBuffer_2 As Byte() = New Byte() {&H4D, &H6E, &H1, &H51, &H0, &H5E, &H0, &H5B, &H0, &H4, &HB8, &H8, &H8, &H6, &H1, &HFF, &H0}

        With Gateway_FTDI
            If .Write(inputBuffer_2, 16, bytesWritten) <> FTDI.FT_STATUS.FT_OK Then
                LogWriter1.WriteToErrorsLog(My.Resources.subDEVICE_Scanthrough, My.Resources.error42)
                Return False
            End If
            Thread.Sleep(100)

            If .SetBitMode(&HFC, &H20) <> FTDI.FT_STATUS.FT_OK Then
                LogWriter1.WriteToErrorsLog(My.Resources.subDEVICE_Scanthrough, My.Resources.error24)
                Return False
            End If

            inputBuffer_2(0) = &H58
            If .Write(inputBuffer_2, 1, bytesWritten) <> FTDI.FT_STATUS.FT_OK Then
                LogWriter1.WriteToErrorsLog(My.Resources.subDEVICE_Scanthrough, My.Resources.error42)
                Return False
            End If
            Thread.Sleep(1000)
            Return True

        End With

    End Function


    ''' <summary>
    ''' Closes the FTDI device in the given communication slot and frees the slot
    ''' </summary>
    ''' <param name="iii"></param>
    ''' <param name="AutoReopenDevice"></param>
    ''' <remarks></remarks>
    Private Sub ForceCloseDevice(ByVal iii As Integer, Optional ByVal AutoReopenDevice As Boolean = True)
        Try
            FTDIwrapper(iii - 1).Close()

        Catch ex As Exception
            ShowToast(ex.Message)
            LogWriter1.WriteToErrorsLog(My.Resources.subError, ex.Message & vbNewLine & ex.StackTrace)
        End Try
        FTDIwrapper(iii - 1) = Nothing

    End Sub

    Private Sub CloseDevice(ByVal iii As Integer, Optional ByVal USBGWconnectionRecovery As Boolean = True, Optional ByVal AutoReopenDevice As Boolean = True)
        If FTDIwrapper(iii - 1) IsNot Nothing Then

            Try
                If AutoReopenDevice Then
                    FTDIwrapper(iii - 1).Close()

                End If
            Catch ex As Exception
                ShowToast(ex.Message)
                LogWriter1.WriteToErrorsLog(My.Resources.subError, ex.Message & vbNewLine & ex.StackTrace)
            End Try
            FTDIwrapper(iii - 1) = Nothing
        End If
    End Sub

    Private Function ReadFtdiPacketsByHeader(sender As Object, e As System.ComponentModel.DoWorkEventArgs) As Object
        Dim bytesAvailable As UInt32 = 0
        Dim USB_TTY_received_text As New List(Of Byte)
        Dim ftStatus As FTDI.FT_STATUS?
        Dim length_of_DC2600_packet_being_received As Byte
        Dim Packet_reception_in_progress_flag As Boolean

        'Keep running as long as the port is open
        Do While FTDIwrapper(0) IsNot Nothing
            Try

                If rc1181ModuleConfigRunning = False Then
                    ftStatus = If((FTDIwrapper(0) IsNot Nothing), FTDIwrapper(0)?.GetRxBytesAvailable(bytesAvailable), FTDI.FT_STATUS.FT_OTHER_ERROR)

                    If ftStatus.Value = FTDI.FT_STATUS.FT_OK Then
                        'Available characters on the Rx buffer
                        If bytesAvailable > 0 Then
                            Dim dataBuffer As [Byte]() = New [Byte](0) {}
                            Dim bytesWritten As UInt32 = 0
                            Dim Luminaire_list_size As Integer = 0
                            Dim LuminaireCommPackList As New List(Of LuminaireCommPack)

                            If FTDIwrapper(0).Read(dataBuffer, 1, bytesWritten) = FTDI.FT_STATUS.FT_OK Then
                                'Add to our current line Buffer
                                USB_TTY_received_text.Add(dataBuffer(0))

                                'Packet Completed?

                                If Packet_reception_in_progress_flag Then
                                    'We already know length. Do count
                                    If USB_TTY_received_text.Count = length_of_DC2600_packet_being_received Then
                                        'End of DC2600 packet detected.
                                        Dim process_rx_line = String.Empty
                                        For Each xxx As Byte In USB_TTY_received_text
                                            process_rx_line &= xxx.ToString(NamesAndValues.AsciiHex)
                                        Next

                                        Dim oneLuminaireCommPack As New LuminaireCommPack(process_rx_line)
                                        LuminaireCommPackList.Add(oneLuminaireCommPack)

                                        USB_TTY_received_text.Clear()
                                        USB_TTY_received_text.TrimExcess()
                                        'We have fully consumed a message. Zero the flag and parameters
                                        Packet_reception_in_progress_flag = False
                                    End If

                                Else
                                    'Do we have enough length to read the 18 certain bytes?
                                    If USB_TTY_received_text.Count >= 17 Then
                                        'Check whether the 17th byte is 0x10 for Gway or 0x02 for Lum

                                        If (USB_TTY_received_text(16) = &H10) Or (USB_TTY_received_text(16) = &H2) Then

                                            Dim Lines_Chars_In_Buffer As Byte = CByte(USB_TTY_received_text(0))
                                            'Now that we know it is an Start of DC2600packet, check size makes sense.
                                            Select Case Lines_Chars_In_Buffer
                                                Case 19 To 138
                                                    'According to the first byte, this is a DC2600 packet (amonst 19 and 138)
                                                    Packet_reception_in_progress_flag = True
                                                    length_of_DC2600_packet_being_received = Lines_Chars_In_Buffer
                                                Case Else
                                                    'No valid DC2600 size data found. Remove byte and keep going
                                                    USB_TTY_received_text.RemoveAt(0)
                                            End Select
                                        Else
                                            'No valid DC2600 size data found. Remove byte and keep going
                                            USB_TTY_received_text.RemoveAt(0)
                                        End If
                                    End If
                                End If

                                If LuminaireCommPackList.Count > 0 Then

                                    Dim dev_sn As String = String.Empty
                                    FT_status = FTDIwrapper(0).GetSerialNumber(dev_sn)
                                    If (FT_status <> FTDI.FT_STATUS.FT_OK) Then
                                        MessageBox.Show(My.Resources.error6)
                                    End If

                                    Dim received_message_string = String.Empty

                                    For Each objetos In LuminaireCommPackList
                                        received_message_string = received_message_string & objetos.OriginalMessage
                                    Next

                                    received_message_string = received_message_string.PadLeft(16 + received_message_string.Length, " ")

                                    Dim lst2 = MasterPanel1.Gateways.FindIndex(Function(gw As Gateway)
                                                                                   Return gw.DeviceSerialNumber = dev_sn.PadLeft(15, " ")
                                                                               End Function)
                                    If (lst2 > -1) Then
                                        MasterPanel1.Gateways.Item(lst2).TimeoutCounter = 0
                                        ProcessPackets(dev_sn, GenDef.GatewayConnType.FTDI, Luminaire_list_size, LuminaireCommPackList, received_message_string)
                                    Else
                                        'no tenemos registrado el gateway 
                                        ShowToast(toastRXfromNotRegGwayFTDI & vbNewLine & dev_sn)
                                        ProcessPackets(dev_sn, GenDef.GatewayConnType.FTDI, Luminaire_list_size, LuminaireCommPackList, received_message_string)
                                    End If

                                End If
                            End If
                        Else
                            Thread.Sleep(10)
                        End If
                    End If
                End If

            Catch ex As Exception
                MsgBox(ex.Message & vbNewLine & ex.StackTrace)
                ShowToast(ex.Message)
                LogWriter1.WriteToErrorsLog(My.Resources.subError, ex.Message & vbNewLine & ex.StackTrace)
            End Try
        Loop
        Return True
    End Function


    Private Function ReadFtdiPacketsByTerminator(sender As Object, e As System.ComponentModel.DoWorkEventArgs) As Object
        Dim bytesAvailable As UInt32 = 0
        Dim USB_TTY_received_text As New List(Of Byte)
        'Keep running as long as the port is open
        Do While FTDIwrapper(0) IsNot Nothing
            Try

                Dim ftStatus = FTDIwrapper(0).GetRxBytesAvailable(bytesAvailable)

                If (ftStatus <> FTDI.FT_STATUS.FT_OK) Then
                    Continue Do 'Avaliable bytes error
                End If

                'Available characters on the Rx buffer
                If bytesAvailable > 0 Then
                    Dim dataBuffer = New System.Byte(0) {}
                    Dim bytesWritten As UInt32 = 0

                    'Read one byte and see what happens
                    ftStatus = FTDIwrapper(0).Read(dataBuffer, 1, bytesWritten)
                    If (ftStatus <> FTDI.FT_STATUS.FT_OK) Then
                        Continue Do
                    End If

                    'Asign that character to the ascii representation
                    Dim xxx1 = System.Text.Encoding.ASCII.GetString(dataBuffer)

                    'Add to our current line Buffer
                    USB_TTY_received_text.Add(dataBuffer(0))

                    'Packet Completed?
                    Dim xxx As String = String.Empty
                    For Each xxx2 As Byte In USB_TTY_received_text
                        xxx &= xxx2.ToString(NamesAndValues.AsciiHex)
                    Next

                    Dim line_receive_count As Integer = 0
                    Dim LuminaireCommPackList As New List(Of LuminaireCommPack)

                    Dim incomplete_packets_count As Boolean = False
                    Dim received_message_string As String = String.Empty

                    If xxx.EndsWith(FOOTER_OF_CONFIGFROMGW_REPORT) Then

                        'End of Config response 16 lines packet detected.
                        received_message_string &= xxx
                        Dim oneLuminaireCommPack As New LuminaireCommPack(xxx)
                        LuminaireCommPackList.Add(oneLuminaireCommPack)

                        'Delete the processed data from the list
                        USB_TTY_received_text.RemoveRange(USB_TTY_received_text.Count - 57, 57)
                        USB_TTY_received_text.TrimExcess()

                        incomplete_packets_count = True

                        GoTo Not_enough_chars_yet
                    End If

                    If xxx.EndsWith(FOOTER_OF_DC2600_REPORT) Then
                        'End of DC2600 packet detected.
                        received_message_string &= xxx
                        Dim oneLuminaireCommPack As New LuminaireCommPack(xxx)
                        LuminaireCommPackList.Add(oneLuminaireCommPack)
                        'Delete the processed data from the list
                        USB_TTY_received_text.RemoveRange(USB_TTY_received_text.Count - 35, 35)
                        USB_TTY_received_text.TrimExcess()

                        incomplete_packets_count = True
                    End If
                    GoTo Not_enough_chars_yet

Write_line:
                    'Packet begin or error received

                    xxx = String.Empty
                    For Each xxx2 As Byte In USB_TTY_received_text
                        xxx &= xxx2.ToString(NamesAndValues.AsciiHex)
                    Next

                    If xxx.EndsWith(FOOTER_OF_CONFIGFROMGW_REPORT) Then

                        'End of Config response 16 lines packet detected.
                        received_message_string &= xxx
                        Dim oneLuminaireCommPack As New LuminaireCommPack(xxx)
                        LuminaireCommPackList.Add(oneLuminaireCommPack)

                        'Delete the processed data from the list
                        USB_TTY_received_text.RemoveRange(USB_TTY_received_text.Count - 57, 57)
                        USB_TTY_received_text.TrimExcess()

                        incomplete_packets_count = True

                    Else

                        If (xxx.EndsWith(FOOTER_OF_DC2600_REPORT)) Then

                            'End of DC2600 packet detected.
                            received_message_string &= xxx
                            Dim oneLuminaireCommPack As New LuminaireCommPack(xxx)
                            LuminaireCommPackList.Add(oneLuminaireCommPack)
                            'Delete the processed data from the list
                            USB_TTY_received_text.RemoveRange(USB_TTY_received_text.Count - 35, 35)
                            USB_TTY_received_text.TrimExcess()

                            incomplete_packets_count = True
                        Else
                            'not a complete line in the buffer.
                            received_message_string &= xxx 'This is part of the message. It will end with EOL chars
                            line_receive_count = line_receive_count + 1
                            USB_TTY_received_text.Clear()
                            USB_TTY_received_text.TrimExcess()

                        End If
                    End If
Not_enough_chars_yet:
                    If (USB_TTY_received_text.Count > 0) And (incomplete_packets_count = True) Then
                        GoTo Write_line
                    End If


                    If LuminaireCommPackList.Count > 0 Then

                        Dim dev_sn As String = String.Empty


                        FT_status = FTDIwrapper(0).GetSerialNumber(dev_sn)
                        If (FT_status <> FTDI.FT_STATUS.FT_OK) Then
                            MessageBox.Show(
        My.Resources.error6)

                        End If

                        Dim received_message_string_em2600 = My.Resources.subError & received_message_string
                        received_message_string_em2600 = received_message_string_em2600.PadLeft(16 + received_message_string_em2600.Length, " ")

                        Dim lst2 = MasterPanel1.Gateways.FindIndex(Function(gw As Gateway)
                                                                       Return gw.DeviceSerialNumber = "^q" & dev_sn
                                                                   End Function)
                        If (lst2 > -1) Then
                            MasterPanel1.Gateways.Item(lst2).TimeoutCounter = 0

                            ProcessPackets("^q" & dev_sn, GenDef.GatewayConnType.FTDI, line_receive_count, LuminaireCommPackList, received_message_string_em2600)
                        Else
                            'no tenemos registrado el gateway 
                            ShowToast(toastRXfromNotRegGwayFTDI & vbNewLine & dev_sn)

                        End If


                    End If

                End If

            Catch ex As Exception
                MsgBox(ex.Message & vbNewLine & ex.StackTrace)

            End Try

        Loop
        Return True
    End Function

#End Region

End Class
End Namespace
