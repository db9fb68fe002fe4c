' Two polling loops read the FTDI device held in FTDIwrapper(1) one byte at a time and group the
' bytes into LuminaireCommPack packets. They then reset the matching gateway's TimeoutCounter by
' FTDI serial and hand the packets to ProcessPackets, and each loop runs until FTDIwrapper(1)
' becomes Nothing. The fault view is filled from Get_Latest_AnyDeviceWithFault_List, which scans
' every gateway and its devices. RefreshFaultRows compares that list with the one kept in
' dgvAllFaults.Tag, so only changed rows are added or removed. A scheduler tick polls gateway
' status every two minutes and starts lamp or battery tests when the configured time arrives.
' Option Compare Text makes the = string comparisons here case-insensitive, including the FTDI
' serial lookup.
Option Compare Text

Imports System.ComponentModel
Imports System.Text
Imports System.Threading
Imports FTD2XX_NET
Imports System.Runtime.InteropServices
Imports App

Namespace DradeTor
Partial Public Class FrmMain
    Inherits Form


    ' Comments: For USB ports

    ' Comments: Background Job to Read Received Data from USB
    Private Function ReadFtdiPackets(ByVal sender As Object, ByVal e As System.ComponentModel.DoWorkEventArgs)

        ' iRXrxSize only decides whether to read at all; each pass reads a single byte no matter
        ' how many are waiting.
        Dim iRXrxSize As UInt32 = 0
        ' tempList is declared outside the Do loop, so it keeps its bytes across passes and a
        ' frame can be built over many one-byte reads.
        Dim tempList As New List(Of Byte)

        ' The loop ends only when FTDIwrapper(1) is set to Nothing; the function then returns
        ' True.
        Do While Not FTDIwrapper(1) Is Nothing

            Try

                ' While rc1181ModuleConfigRunning is set, this reader leaves the port alone;
                ' Continue Do goes straight back to the loop test, without sleeping, until the
                ' flag clears.
                If rc1181ModuleConfigRunning Then
                    Continue Do
                End If

                ' The null-conditional call yields Nothing if FTDIwrapper(1) was cleared after the
                ' loop test. That is treated like a failed status and sends control back to the
                ' loop test, which then exits.
                Dim ft_ret = FTDIwrapper(1)?.GetRxBytesAvailable(iRXrxSize)
                If ft_ret Is Nothing OrElse ft_ret <> FTDI.FT_STATUS.FT_OK Then
                    Continue Do
                End If

                If iRXrxSize > 0 Then
                    Dim RxBuffer(0) As Byte
                    Dim dwBytesRead As UInt32 = 0
                    Dim packlist As New List(Of LuminaireCommPack)
                    Dim bytereceived As Integer = 0

                    ' One byte is read per pass even when more are waiting, so the framing below
                    ' sees the stream byte by byte; the rest are picked up on later passes.
                    If FTDIwrapper(1).Read(RxBuffer, 1, dwBytesRead) <> FTDI.FT_STATUS.FT_OK Then
                        Continue Do
                    End If

                    tempList.Add(RxBuffer(0))

                    ' In VB a Dim without an initializer inside a loop is not reset on each pass.
                    ' dataSize and fragmentDetected keep their values from the previous byte, and
                    ' that is what lets a frame started on one pass finish on a later one.
                    Dim dataSize As Byte
                    Dim fragmentDetected As Boolean

                    ' Once a header has been accepted, bytes are only collected until the buffer
                    ' reaches dataSize, which counts the whole frame including the length byte.
                    ' Example: a first byte of 0x14 (20) with an accepted seventeenth byte
                    ' completes the frame three reads later, at 20 bytes.
                    If fragmentDetected Then

                        If tempList.Count = dataSize Then

                            ' The frame becomes an uppercase two-digit hex string, for example
                            ' bytes 0x14, 0x0A give "140A", and that string is what the
                            ' LuminaireCommPack is built from.
                            Dim msgStr = String.Empty
                            For Each item In tempList
                                msgStr &= item.ToString("X2")
                            Next

                            Dim oneRx As New LuminaireCommPack(msgStr)
                            packlist.Add(oneRx)

                            ' Clearing the buffer and dropping fragmentDetected return the reader
                            ' to header search for the next frame.
                            tempList.Clear()
                            tempList.TrimExcess()

                            fragmentDetected = False

                        End If

                    Else

                        ' Header search is a 17-byte sliding window. When the buffer holds 17
                        ' bytes, the seventeenth must be 0x10 or 0x02, and the first byte, read as
                        ' the total frame length, must lie in 19..138. On any failure only the
                        ' oldest byte is dropped, so the buffer falls back to 16 and the next read
                        ' re-tests the window shifted by one byte.
                        If tempList.Count >= 17 Then
                            ' Comments: A valid response usually has the last byte as 02
                            If tempList(16) = &H10 Or tempList(16) = &H2 Then

                                Dim dataLengthByte = tempList(0)

                                If dataLengthByte >= 19 And dataLengthByte <= 138 Then

                                    ' With the lower bound at 19, a frame always runs past the
                                    ' 17-byte header window, so the Count = dataSize check cannot
                                    ' already be met when the header is accepted.
                                    dataSize = dataLengthByte
                                    fragmentDetected = True

                                Else

                                    tempList.RemoveAt(0)

                                End If

                            Else

                                tempList.RemoveAt(0)

                            End If
                        End If
                    End If

                    ' packlist is recreated on every pass, so it holds at most the one frame
                    ' completed by this byte.
                    If packlist.Count > 0 Then

                        ' Comments: Get Serial Number
                        Dim strSerial = String.Empty
                        ' The gateway is identified by the USB adapter's serial. If reading it
                        ' fails, a modal message box blocks this reader until it is closed, and
                        ' processing then continues with strSerial as it stands.
                        FT_status = FTDIwrapper(1).GetSerialNumber(strSerial)
                        If FT_status <> FTDI.FT_STATUS.FT_OK Then MessageBox.Show(Messages.CommunicationErrorGetSerial)

                        Dim lightMsg = String.Empty
                        For Each rxPacket As LuminaireCommPack In packlist
                            lightMsg &= rxPacket.OriginalMessage
                        Next
                        ' PadLeft to 16 + Length always adds exactly 16 leading spaces, so "0A1B"
                        ' becomes 16 spaces followed by "0A1B".
                        Dim toastMsg = lightMsg.PadLeft(16 + lightMsg.Length, " ")

                        Dim index = EventTextMapper.MasterPanel1.Gateways.FindIndex(Function(c) c.FTDI_Serial = strSerial)

                        ' Packets from a serial not found in Gateways are still processed, only
                        ' with a toast first; a found gateway also has its TimeoutCounter reset to
                        ' 0.
                        If index > -1 Then
                            EventTextMapper.MasterPanel1.Gateways.Item(index).TimeoutCounter = 0
                            ' bytereceived is never changed from 0 in this method, so
                            ' ProcessPackets always receives 0 as the byte count here.
                            ProcessPackets(strSerial, GenDef.GatewayConnType.FTDI, bytereceived, packlist, toastMsg)

                        Else
                            ShowToast(EventTextMapper.toastRXfromNotRegGwayFTDI & vbNewLine & strSerial)
                            ' Comments: Let's show the message
                            ProcessPackets(strSerial, GenDef.GatewayConnType.FTDI, bytereceived, packlist, toastMsg)

                        End If

                    End If

                Else
                    ' The 10 ms sleep happens only when nothing is waiting, so an idle port does
                    ' not spin the loop and a busy one is still drained without delay.
                    Thread.Sleep(10)
                End If

            Catch ex As Exception

                ' Any exception is shown and logged and the loop carries on, so one bad frame does
                ' not end the reader; tempList keeps whatever it held.
                ShowToast(ex.Message)
                EventTextMapper.LogWriter1.WriteToErrorsLog(Messages.LOG_ERROR, ex.Message & vbNewLine & ex.StackTrace)

            End Try

        Loop

        Return True

    End Function

    ' Comments: Background Job to Read Received Data from USB
    Private Function ReadFtdiMessages(ByVal sender As Object, ByVal e As System.ComponentModel.DoWorkEventArgs)

        Dim iRXrxSize As UInt32 = 0
        ' tempList persists across passes. There is no length header here: frames are recognised
        ' by what the hex of the whole buffer ends with.
        Dim tempList As New List(Of Byte)

        Do While Not FTDIwrapper(1) Is Nothing

            Try

                ' Unlike ReadFtdiPackets, there is no config-running check here and no sleep when
                ' the port is idle; a non-OK status or zero bytes goes straight back to the loop
                ' test.
                If FTDIwrapper(1).GetRxBytesAvailable(iRXrxSize) <> FTDI.FT_STATUS.FT_OK Then
                    Continue Do
                End If

                If iRXrxSize > 0 Then
                    Dim RxBuffer(0) As Byte
                    Dim dwBytesRead As UInt32 = 0
                    If FTDIwrapper(1).Read(RxBuffer, 1, dwBytesRead) <> FTDI.FT_STATUS.FT_OK Then
                        Continue Do
                    End If

                    Dim receivedAscii = Encoding.ASCII.GetString(RxBuffer)
                    tempList.Add(RxBuffer(0))

                    ' The whole buffer is re-encoded as hex after every byte, so the end-marker
                    ' test below looks at the full accumulated stream, not just the new byte.
                    Dim singlebyte = String.Empty
                    For Each b In tempList
                        singlebyte &= b.ToString("X2")
                    Next

                    Dim bytereceived As Integer = 0
                    Dim bCntr As Integer = 0
                    Dim ACKdetected As Boolean = False
                    Dim packlist As New List(Of LuminaireCommPack)
                    Dim OriginalMessage As String = String.Empty

                    ' When the hex ends with IllusionPackLen_1Hex, the entire buffer goes into one
                    ' LuminaireCommPack, including any bytes in front of the frame, and then the
                    ' last 57 bytes are removed. The INTOUCHPackLen_1HEX branch does the same with
                    ' 35 bytes. Bytes left in front of the removed frame are handled by the While
                    ' loop.
                    If singlebyte.EndsWith(IllusionPackLen_1Hex) Then

                        OriginalMessage &= singlebyte
                        Dim onepack = New LuminaireCommPack(singlebyte)

                        packlist.Add(onepack)
                        tempList.RemoveRange(tempList.Count - 57, 57)
                        tempList.TrimExcess()
                        ACKdetected = True

                    ElseIf singlebyte.EndsWith(DradeTor.INTOUCHPackLen_1HEX) Then

                        OriginalMessage &= singlebyte
                        Dim onepack = New LuminaireCommPack(singlebyte)

                        packlist.Add(onepack)
                        tempList.RemoveRange(tempList.Count - 35, 35)
                        tempList.TrimExcess()
                        ACKdetected = True

                    End If

                    ' Leftover bytes are tested against the same two markers. If they end with
                    ' one, another pack is made; otherwise they are cleared and bCntr counts the
                    ' discard. Example: 60 bytes ending with the 57-byte marker give one pack and
                    ' 3 leftover bytes, which are cleared with bCntr = 1 unless their hex also
                    ' ends with a marker. The loop stops once the buffer is empty.
                    While tempList.Count > 0 And ACKdetected = True

                        singlebyte = String.Empty
                        For Each b In tempList
                            singlebyte &= b.ToString("X2")
                        Next

                        If singlebyte.EndsWith(IllusionPackLen_1Hex) Then

                            OriginalMessage &= singlebyte
                            Dim onepack = New LuminaireCommPack(singlebyte)

                            packlist.Add(onepack)
                            tempList.RemoveRange(tempList.Count - 57, 57)
                            tempList.TrimExcess()
                            ACKdetected = True

                        ElseIf singlebyte.EndsWith(DradeTor.INTOUCHPackLen_1HEX) Then

                            OriginalMessage &= singlebyte
                            Dim onepack = New LuminaireCommPack(singlebyte)

                            packlist.Add(onepack)

                            tempList.RemoveRange(tempList.Count - 35, 35)
                            tempList.TrimExcess()
                            ACKdetected = True

                        Else
                            bCntr += 1
                            tempList.Clear()
                            tempList.TrimExcess()
                        End If

                    End While

                    If packlist.Count > 0 Then


                        ' Comments: Get Serial Number
                        Dim strSerial = String.Empty
                        FT_status = FTDIwrapper(1).GetSerialNumber(strSerial)
                        If FT_status <> FTDI.FT_STATUS.FT_OK Then MessageBox.Show(Messages.CommunicationErrorGetSerial2)

                        ' LOG_RECEIVED is put in front, then 16 spaces are added before it, the
                        ' same padding as in ReadFtdiPackets.
                        Dim ToasterMessage = Messages.LOG_RECEIVED & OriginalMessage
                        ToasterMessage = ToasterMessage.PadLeft(16 + ToasterMessage.Length, " ")

                        Dim index = EventTextMapper.MasterPanel1.Gateways.FindIndex(Function(c) c.FTDI_Serial = strSerial)
                        ' Unlike ReadFtdiPackets, packets from a serial that is not in Gateways
                        ' are only announced in a toast and are not passed to ProcessPackets.
                        If index > -1 Then

                            EventTextMapper.MasterPanel1.Gateways.Item(index).TimeoutCounter = 0
                            ' The serial number is passed as it is (LOG_USB is empty), and bCntr, the
                            ' count of discarded remainders, is passed as the byte count.
                            ProcessPackets(Messages.LOG_USB & strSerial, GenDef.GatewayConnType.FTDI, bCntr, packlist, ToasterMessage)

                        Else
                            Me.ShowToast(EventTextMapper.toastRXfromNotRegGwayFTDI & Messages.Space_String_Same_As_GatewayMessage & strSerial)
                        End If

                    End If

                End If


            Catch ex As Exception

                ' Errors here raise a modal MsgBox that holds the reader until it is dismissed and
                ' are not written to the error log; the loop then continues.
                MsgBox(ex.Message & Messages.Space_String_Same_As_GatewayMessage & ex.StackTrace)

            End Try


        Loop

        Return True

    End Function


    Private Sub OnInputLanguageChanged(ByVal sender As Object, ByVal e As System.Windows.Forms.InputLanguageChangedEventArgs) Handles Me.InputLanguageChanged

        UpdateLanguageLabel()

    End Sub


    Private Sub OnHomeAllFaultsClick(sender As Object, e As System.EventArgs) Handles ovlHomeAllFaults.Click
        ShowAllFaultsTab()
    End Sub

    Sub InitializeFaultsView()

        ' Only Admin users see the two register buttons; every other level hides them, and their
        ' visibility is set again each time the view is initialised.
        If EventTextMapper.MasterPanel1.UserLevel = MasterPanel.UserLevels.Admin Then
            btnAllFaultsRegisterGateway.Visible = True
            btnAllFaultsRegisterLuminaire.Visible = True

        Else
            btnAllFaultsRegisterGateway.Visible = False
            btnAllFaultsRegisterLuminaire.Visible = False

        End If

        ' An immediate refresh fills the grid before the timer's first tick, 1.5 s later.
        RefreshFaultRows()

        ' Each call creates a new 1.5 s timer. The timer stops itself on the first tick when the
        ' selected tab is not tabAllFaults.
        Dim allFaultsTmr = New System.Windows.Forms.Timer With {.Interval = 1500}

        ' The lambda captures allFaultsTmr, so each timer can stop itself. Windows Forms timers
        ' tick on the UI thread, so the grid is touched here directly.
        AddHandler allFaultsTmr.Tick, Sub(sdr, ev)

                                          If tbcMainTabs.SelectedTab IsNot tabAllFaults Then
                                              allFaultsTmr.Stop()
                                              Return
                                          End If

                                          RefreshFaultRows()

                                      End Sub

        allFaultsTmr.Start()


    End Sub

    Private Sub RefreshFaultRows()

        ' dgvAllFaults.Tag holds the fault list from the previous refresh. On the first call it is
        ' not a List(Of Fault), so an empty list is used and every current fault counts as new.
        Dim shownFaults = TryCast(dgvAllFaults.Tag, List(Of Fault))
        If shownFaults Is Nothing Then
            shownFaults = New List(Of Fault)
        End If

        Dim latestFaults As List(Of Fault) = Get_Latest_AnyDeviceWithFault_List()

        ' Rows are walked from the end so RemoveAt does not shift rows still to be visited. A row
        ' is removed only if its Tag is a Fault missing from the new list, and membership uses
        ' List.Contains and so Fault's Equals. Rows whose Tag is not a Fault stay in place.
        For rowIndex As Integer = dgvAllFaults.Rows.Count - 1 To 0 Step -1
            Dim rowFault = TryCast(dgvAllFaults.Rows(rowIndex).Tag, Fault)
            If rowFault IsNot Nothing AndAlso Not latestFaults.Contains(rowFault) Then
                dgvAllFaults.Rows.RemoveAt(rowIndex)
            End If
        Next

        ' Faults not in the previous list are appended, while faults present in both keep their
        ' rows and positions. Example: previous [A, B] and latest [B, C] remove A's row, keep B's
        ' and add C's at the end.
        For Each currentFault As Fault In latestFaults
            If Not shownFaults.Contains(currentFault) Then
                Dim newRow As DataGridViewRow = currentFault.CreateDgvRow()
                newRow.Height = dgvAllFaults.RowTemplate.Height
                dgvAllFaults.Rows.Add(newRow)
            End If
        Next

        ' The next refresh compares against this stored list, so it must be set after both passes.
        dgvAllFaults.Tag = latestFaults

    End Sub

    ''' <summary>
    ''' Builds a fresh list on each call by walking every gateway, then its luminaires, extenders
    ''' and wireless IOs, and finally the tablet. A device adds one fault per failed check. Device
    ''' faults carry the gateway Uid, formatted with UID_HEX_FORMAT in upper case, as their last
    ''' argument; gateway and tablet faults carry LOG_SYSTEM there.
    ''' </summary>
    Public Function Get_Latest_AnyDeviceWithFault_List() As List(Of Fault)

        Dim faults As New List(Of Fault)

        For Each gw As Gateway In EventTextMapper.MasterPanel1.Gateways

            If Not gw.Registered Then
                Dim gatewayFault = New Fault(gw.Uid, gw.Name, GenDef.eventSource.SOURCE_GATEWAY, GenDef.eventDescription.NOT_REGISTERED, Messages.LOG_SYSTEM)
                faults.Add(gatewayFault)
            End If

            If gw.Communication_TimedOut Then
                ' The timeout fault passes 0 where the not-registered fault passes gw.Uid.
                Dim timeoutFault = New Fault(0, gw.Name, GenDef.eventSource.SOURCE_GATEWAY, GenDef.eventDescription.COMMUNICATION_TIMEOUT, Messages.LOG_SYSTEM)
                faults.Add(timeoutFault)
            End If

            For Each lum As WLessLuminaire In gw.WLessLuminairies

                If lum.Communication_TimedOut Then
                    faults.Add(New Fault(lum.Address, lum.Name, GenDef.eventSource.SOURCE_LUMINAIRE, GenDef.eventDescription.COMMUNICATION_TIMEOUT, gw.Uid.ToString(Messages.UID_HEX_FORMAT).ToUpper()))
                End If

                ' The settings flag goes into the device's own check, which decides whether a high
                ' events percentage counts as a fault.
                If lum.HasHighEventsPercentageFault(EventTextMapper.MasterPanel1.Settings.ReportHighEventsPercentAsFault) Then
                    faults.Add(New Fault(lum.Address, lum.Name, GenDef.eventSource.SOURCE_LUMINAIRE, GenDef.eventDescription.HIGH_EVENTS_PERCENTAGE, gw.Uid.ToString(Messages.UID_HEX_FORMAT).ToUpper()))
                End If

                If Not lum.Registered Then
                    faults.Add(New Fault(lum.Address, lum.Name, GenDef.eventSource.SOURCE_LUMINAIRE, GenDef.eventDescription.NOT_REGISTERED, gw.Uid.ToString(Messages.UID_HEX_FORMAT).ToUpper()))
                End If

                ' The status checks are skipped when a luminaire has no Status, so only timeout,
                ' events percentage and registration faults can appear for it then.
                If lum.Status IsNot Nothing Then

                    If lum.Status.Lamp_Fault Then
                        faults.Add(New Fault(lum.Address, lum.Name, GenDef.eventSource.SOURCE_LUMINAIRE, GenDef.eventDescription.LAMP_FAULT_, gw.Uid.ToString(Messages.UID_HEX_FORMAT).ToUpper()))
                    End If

                    If lum.Status.Charger_Fault Then
                        faults.Add(New Fault(lum.Address, lum.Name, GenDef.eventSource.SOURCE_LUMINAIRE, GenDef.eventDescription.CHARGER, gw.Uid.ToString(Messages.UID_HEX_FORMAT).ToUpper()))
                    End If

                    If lum.Status.Battery_Capacity_Fault Then
                        faults.Add(New Fault(lum.Address, lum.Name, GenDef.eventSource.SOURCE_LUMINAIRE, GenDef.eventDescription.BATTERY_CAPACITY_, gw.Uid.ToString(Messages.UID_HEX_FORMAT).ToUpper()))
                    End If

                    If lum.Status.BATTERY_FAULT Then
                        faults.Add(New Fault(lum.Address, lum.Name, GenDef.eventSource.SOURCE_LUMINAIRE, GenDef.eventDescription.BATTERY, gw.Uid.ToString(Messages.UID_HEX_FORMAT).ToUpper()))
                    End If

                    If lum.Status.SPI_Comm_Error Then
                        faults.Add(New Fault(lum.Address, lum.Name, GenDef.eventSource.SOURCE_LUMINAIRE, GenDef.eventDescription.LUMINARY_COMMUNICATION_WITH_ADAPTOR, gw.Uid.ToString(Messages.UID_HEX_FORMAT).ToUpper()))
                    End If

                    If lum.Status.Has_Wrong_Luminaire_Type Then
                        faults.Add(New Fault(lum.Address, lum.Name, GenDef.eventSource.SOURCE_LUMINAIRE, GenDef.eventDescription.WRONG_LUMINARY, gw.Uid.ToString(Messages.UID_HEX_FORMAT).ToUpper()))
                    End If

                    ' The status object judges low RSSI against the ReportLowRssiAsFault flag and
                    ' the LowRssiLimit setting.
                    If lum.Status.IsRssiLevelLow(EventTextMapper.MasterPanel1.Settings.ReportLowRssiAsFault, EventTextMapper.MasterPanel1.Settings.LowRssiLimit) Then
                        faults.Add(New Fault(lum.Address, lum.Name, GenDef.eventSource.SOURCE_LUMINAIRE, GenDef.eventDescription.LOW_RSSI, gw.Uid.ToString(Messages.UID_HEX_FORMAT).ToUpper()))
                    End If

                End If

            Next

            For Each ext As Extender In gw.Extenders

                If ext.Communication_TimedOut Then
                    faults.Add(New Fault(ext.Address, ext.Name, GenDef.eventSource.SOURCE_EXTENDER, GenDef.eventDescription.COMMUNICATION_TIMEOUT, gw.Uid.ToString(Messages.UID_HEX_FORMAT).ToUpper()))
                End If

                If ext.HasHighEventsPercentageFault(EventTextMapper.MasterPanel1.Settings.ReportHighEventsPercentAsFault) Then
                    faults.Add(New Fault(ext.Address, ext.Name, GenDef.eventSource.SOURCE_EXTENDER, GenDef.eventDescription.HIGH_EVENTS_PERCENTAGE, gw.Uid.ToString(Messages.UID_HEX_FORMAT).ToUpper()))
                End If

                If Not ext.Registered Then
                    faults.Add(New Fault(ext.Address, ext.Name, GenDef.eventSource.SOURCE_EXTENDER, GenDef.eventDescription.NOT_REGISTERED, gw.Uid.ToString(Messages.UID_HEX_FORMAT).ToUpper()))
                End If

                ' Extenders get only the SPI communication and RSSI status checks; wireless IOs
                ' below get only the RSSI one.
                If ext.Status IsNot Nothing Then

                    If ext.Status.SPI_Comm_Error Then
                        faults.Add(New Fault(ext.Address, ext.Name, GenDef.eventSource.SOURCE_EXTENDER, GenDef.eventDescription.LUMINARY_COMMUNICATION_WITH_ADAPTOR, gw.Uid.ToString(Messages.UID_HEX_FORMAT).ToUpper()))
                    End If

                    If ext.Status.IsRssiLevelLow(EventTextMapper.MasterPanel1.Settings.ReportLowRssiAsFault, EventTextMapper.MasterPanel1.Settings.LowRssiLimit) Then
                        faults.Add(New Fault(ext.Address, ext.Name, GenDef.eventSource.SOURCE_EXTENDER, GenDef.eventDescription.LOW_RSSI, gw.Uid.ToString(Messages.UID_HEX_FORMAT).ToUpper()))
                    End If

                End If

            Next

            For Each wio As WirelessIO In gw.WirelessIOs

                If wio.Communication_TimedOut Then
                    faults.Add(New Fault(wio.Address, wio.Name, GenDef.eventSource.SOURCE_WIRELESS_IO, GenDef.eventDescription.COMMUNICATION_TIMEOUT, gw.Uid.ToString(Messages.UID_HEX_FORMAT).ToUpper()))
                End If

                If wio.HasHighEventsPercentageFault(EventTextMapper.MasterPanel1.Settings.ReportHighEventsPercentAsFault) Then
                    faults.Add(New Fault(wio.Address, wio.Name, GenDef.eventSource.SOURCE_WIRELESS_IO, GenDef.eventDescription.HIGH_EVENTS_PERCENTAGE, gw.Uid.ToString(Messages.UID_HEX_FORMAT).ToUpper()))
                End If

                If Not wio.Registered Then
                    faults.Add(New Fault(wio.Address, wio.Name, GenDef.eventSource.SOURCE_WIRELESS_IO, GenDef.eventDescription.NOT_REGISTERED, gw.Uid.ToString(Messages.UID_HEX_FORMAT).ToUpper()))
                End If

                If wio.Status IsNot Nothing AndAlso wio.Status.IsRssiLevelLow(EventTextMapper.MasterPanel1.Settings.ReportLowRssiAsFault, EventTextMapper.MasterPanel1.Settings.LowRssiLimit) Then
                    faults.Add(New Fault(wio.Address, wio.Name, GenDef.eventSource.SOURCE_WIRELESS_IO, GenDef.eventDescription.LOW_RSSI, gw.Uid.ToString(Messages.UID_HEX_FORMAT).ToUpper()))
                End If

            Next

        Next

        ' The tablet fault needs the manager to be active and to have a Status, and only an
        ' explicit Battery_Connected of False adds it.
        If EventTextMapper.EvralorTabletManager1.IsActive AndAlso EventTextMapper.EvralorTabletManager1.Status IsNot Nothing Then
            If EventTextMapper.EvralorTabletManager1.Status?.Battery_Connected = False Then
                Dim tabletFault = New Fault(0, Messages.LOG_SYSTEM, GenDef.eventSource.SOURCE_TABLET, GenDef.eventDescription.DISCONNECTED_BATTERY_FAULT, Messages.LOG_SYSTEM)
                faults.Add(tabletFault)
            End If
        End If

        Return faults

    End Function

    Private Sub OnAllFaultsGoBackClick(sender As Object, e As EventArgs) Handles btnAllFaultsGoBack.Click
        ' Comments: Go Away
        ShowHomeTab()
    End Sub

    Private Sub OnRowPostPaint(sender As Object, e As DataGridViewRowPostPaintEventArgs) Handles dgvAllFaults.RowPostPaint
        Try
            ' A failure in the row-number painter is caught here, then shown and logged, instead
            ' of escaping the paint event.
            EventTextMapper.PaintRowHeaderNumber(dgvAllFaults, e)

        Catch ex As Exception
            ShowToast(ex.Message)
            EventTextMapper.LogWriter1.WriteToErrorsLog(Messages.LOG_ERROR, ex.Message & Messages.Space_String_Same_As_GatewayMessage & ex.StackTrace)
        End Try
    End Sub

    Private Sub OnSystemTestGoBackClick(sender As Object, e As EventArgs) Handles btnSystemTestGoBack.Click
        ShowAllCommandsTab(Nothing)
    End Sub

    Private Sub OnScheduleTimerTick(sender As Object, e As EventArgs) Handles tmrPerformScheduledTests.Tick

        ' Static keeps lastFunctTestTime between ticks. It starts at the time of the first tick,
        ' so the first timed status poll comes 120 s later unless the scan flag is set.
        Static lastFunctTestTime As Date = Now
        Dim FunctionTestTimerTicks As Boolean

        ' Comments: Just let's check the gateways every two minutes
        If DateDiff(DateInterval.Second, lastFunctTestTime, Now) >= 120 OrElse EventTextMapper.USBgateway_scan_through_timer_flag Then
            ' The flag is cleared and the clock reset together, so a flag-triggered poll also
            ' pushes the next timed poll 120 s further on.
            EventTextMapper.USBgateway_scan_through_timer_flag = False
            lastFunctTestTime = Now
            RequestStatusFromGateways(True)
        End If

        ' FunctionTest_Interval_Day codes are: 0 every day, 1 even days of the year, 9 Monday to
        ' Friday, 10 Saturday and Sunday, and any other value a single weekday. Each case needs
        ' the configured hour and minute, a second of 0 or 1 (a two-second window a tick must land
        ' in), and tabSystemTest.Tag being Nothing.
        If EventTextMapper.MasterPanel1.Settings.FunctionTest_Interval_Day = 0 Then ' Every Day
            If DateTime.Now.Hour = EventTextMapper.MasterPanel1.Settings.FunctionTest_Interval_Time.Hour Then
                If DateTime.Now.Minute = EventTextMapper.MasterPanel1.Settings.FunctionTest_Interval_Time.Minute Then
                    If DateTime.Now.Second = 0 Or DateTime.Now.Second = 1 Then
                        If tabSystemTest.Tag = Nothing Then
                            FunctionTestTimerTicks = True
                        End If
                    End If
                End If
            End If

        ElseIf EventTextMapper.MasterPanel1.Settings.FunctionTest_Interval_Day = 1 Then ' Every Other Day
            If DateTime.Now.Hour = EventTextMapper.MasterPanel1.Settings.FunctionTest_Interval_Time.Hour Then
                If DateTime.Now.Minute = EventTextMapper.MasterPanel1.Settings.FunctionTest_Interval_Time.Minute Then
                    If DateTime.Now.Second = 0 Or DateTime.Now.Second = 1 Then
                        ' Only an even DayOfYear qualifies: day 364 runs, day 365 and the next
                        ' year's day 1 do not, and day 2 runs.
                        If DateTime.Now.DayOfYear Mod 2 = 0 Then
                            If tabSystemTest.Tag = Nothing Then
                                FunctionTestTimerTicks = True
                            End If
                        End If
                    End If
                End If
            End If

        ElseIf EventTextMapper.MasterPanel1.Settings.FunctionTest_Interval_Day = 9 Then ' Every Week Day
            If DateTime.Now.Hour = EventTextMapper.MasterPanel1.Settings.FunctionTest_Interval_Time.Hour Then
                If DateTime.Now.Minute = EventTextMapper.MasterPanel1.Settings.FunctionTest_Interval_Time.Minute Then
                    If DateTime.Now.Second = 0 Or DateTime.Now.Second = 1 Then
                        If DateTime.Now.DayOfWeek = DayOfWeek.Monday Or DateTime.Now.DayOfWeek = DayOfWeek.Tuesday _
                                Or DateTime.Now.DayOfWeek = DayOfWeek.Wednesday Or DateTime.Now.DayOfWeek = DayOfWeek.Thursday _
                                Or DateTime.Now.DayOfWeek = DayOfWeek.Friday Then
                            If tabSystemTest.Tag = Nothing Then
                                FunctionTestTimerTicks = True
                            End If
                        End If
                    End If
                End If
            End If

        ElseIf EventTextMapper.MasterPanel1.Settings.FunctionTest_Interval_Day = 10 Then ' Every Weekend
            If DateTime.Now.Hour = EventTextMapper.MasterPanel1.Settings.FunctionTest_Interval_Time.Hour Then
                If DateTime.Now.Minute = EventTextMapper.MasterPanel1.Settings.FunctionTest_Interval_Time.Minute Then
                    If DateTime.Now.Second = 0 Or DateTime.Now.Second = 1 Then
                        If DateTime.Now.DayOfWeek = DayOfWeek.Saturday Or DateTime.Now.DayOfWeek = DayOfWeek.Sunday Then
                            If tabSystemTest.Tag = Nothing Then
                                FunctionTestTimerTicks = True
                            End If
                        End If
                    End If
                End If
            End If

        Else
            ' The value minus 2 is compared with DayOfWeek, where Sunday is 0, so 2 means Sunday,
            ' 3 Monday and so on up to 8 for Saturday.
            If DateTime.Now.DayOfWeek = EventTextMapper.MasterPanel1.Settings.FunctionTest_Interval_Day - 2 Then
                If DateTime.Now.Hour = EventTextMapper.MasterPanel1.Settings.FunctionTest_Interval_Time.Hour Then
                    If DateTime.Now.Minute = EventTextMapper.MasterPanel1.Settings.FunctionTest_Interval_Time.Minute Then
                        If DateTime.Now.Second = 0 Or DateTime.Now.Second = 1 Then
                            If tabSystemTest.Tag = Nothing Then
                                FunctionTestTimerTicks = True
                            End If
                        End If
                    End If
                End If
            End If
        End If

        If FunctionTestTimerTicks = True Then
            ' At least one registered gateway is needed; without one the test is not sent and an
            ' INFO event is logged instead.
            Dim registeredGateways = EventTextMapper.MasterPanel1.Gateways.Where(Function(c) c.Registered = True)

            If registeredGateways.Count > 0 Then

                ' The timer is stopped before the request, which keeps a second tick in the same
                ' two-second window from starting the test again; nothing in this method restarts
                ' it.
                tmrPerformScheduledTests.Stop()
                RequestSystemTest(GenDef.Command._START_LAMP_TEST)

            Else
                AddSourcedEvent(GenDef.eventCategoryType.INFO, Messages.LOG_SYSTEM, Messages.LOG_SYSTEM, GenDef.eventSource.SOURCE_SYSTEM, GenDef.eventDescription.LAMP_TEST_POSTPONED_DUE_TO_BATTERY_TEST_RUNNING)

            End If

        End If

        ' Capacity tests compare only month and day, not year, so each enabled date repeats every
        ' year, and a 29 February date matches only in leap years. They use the same two-second
        ' window and Tag check as the function test.
        If EventTextMapper.MasterPanel1.Settings.CapacityTest1_Enabled Then
            If DateTime.Now.Month = EventTextMapper.MasterPanel1.Settings.CapacityTest1_Day.Month Then
                If DateTime.Now.Day = EventTextMapper.MasterPanel1.Settings.CapacityTest1_Day.Day Then
                    If DateTime.Now.Hour = EventTextMapper.MasterPanel1.Settings.CapacityTest1_Time.Hour Then
                        If DateTime.Now.Minute = EventTextMapper.MasterPanel1.Settings.CapacityTest1_Time.Minute Then
                            If DateTime.Now.Second = 0 Or DateTime.Now.Second = 1 Then

                                If tabSystemTest.Tag = Nothing Then
                                    tmrPerformScheduledTests.Stop()
                                    RequestSystemTest(GenDef.Command._START_BATTERY_TEST)

                                End If
                            End If
                        End If
                    End If
                End If
            End If
        End If

        ' The second capacity slot is checked on its own in the same tick, right after the first.
        If EventTextMapper.MasterPanel1.Settings.CapacityTest2_Enabled Then
            If DateTime.Now.Month = EventTextMapper.MasterPanel1.Settings.CapacityTest2_Day.Month Then
                If DateTime.Now.Day = EventTextMapper.MasterPanel1.Settings.CapacityTest2_Day.Day Then
                    If DateTime.Now.Hour = EventTextMapper.MasterPanel1.Settings.CapacityTest2_Time.Hour Then
                        If DateTime.Now.Minute = EventTextMapper.MasterPanel1.Settings.CapacityTest2_Time.Minute Then
                            If DateTime.Now.Second = 0 Or DateTime.Now.Second = 1 Then

                                If tabSystemTest.Tag = Nothing Then
                                    tmrPerformScheduledTests.Stop()
                                    RequestSystemTest(GenDef.Command._START_BATTERY_TEST)

                                End If
                            End If
                        End If
                    End If
                End If
            End If
        End If

    End Sub


End Class
End Namespace
