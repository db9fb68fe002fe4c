Option Compare Text

Imports System.ComponentModel
Imports System.Runtime.CompilerServices
Imports System.Runtime.InteropServices
Imports System.Threading
Imports App
Imports FTD2XX_NET

Namespace DradeTor
Partial Public Class FrmMain
    Inherits System.Windows.Forms.Form

#Region " Auxillary function for Solving Cross-thread error of Winforms "

#Region " Inserting & Updating Luminaires, Extenders, & Gateways "

    Private Sub AddLuminaireToGateway(targetGateway As Gateway, wlessLumin As WLessLuminaire, withWizard As Boolean)
        ' Invoke runs this method again on the UI thread and blocks the calling thread until it
        ' finishes, so the device is in the gateway list before the notifying thread continues.
        If InvokeRequired Then
            'interlocking the thread that fired the notification into the "interlock state" at least until the current Gui thread can Invoke back with the result set...!
            Invoke(New AddLuminaireInvoker(AddressOf AddLuminaireToGateway), targetGateway, wlessLumin, withWizard)
            ' Without this Return the body would run a second time on the background thread and
            ' touch the controls there.
            Return
        End If

        Try
            Dim flagLuminAddedSuccessfully As Boolean = wlessLumin.Registered

            ' The gateway's luminaire list only changes between Suspend and Release of the
            ' persistent status manager.
            EventTextMapper.PersistentStatusManager1.Suspend()

            If wlessLumin.Registered Then RemoveUnregisteredCopies(wlessLumin.Address)
            If targetGateway IsNot Nothing Then
                targetGateway.WLessLuminairies.Add(wlessLumin)
            End If

            EventTextMapper.PersistentStatusManager1.Release()

            If withWizard = True Then

                'Start view-gif, success-pic etc...
                Dim flagLumAdded As Boolean = EventTextMapper.MasterPanel1.AddressIsInUse(wlessLumin.Address)

                If flagLumAdded Then

                    ' The address box goes back to its placeholder so the next device can be
                    ' entered straight away.
                    Me.txtoskInsertPointAddress.Text = NoAddressWasNotFound

                    ' The Tick handler stops the timer, so it ticks at most once, 1400 ms after
                    ' Start.
                    Dim countDown As New System.Windows.Forms.Timer With {.Interval = 1400}
                    AddHandler countDown.Tick, Sub()
                                                   'Reseting the counter...!
                                                   countDown.Stop()
                                               End Sub

                    'Display of Form's user-friendly-Label as quick information...!
                    Me.lblInsertPointBubbleAddNewAddress.Text = EventTextMapper.bubbleAddNewAddress
                    Me.lblInsertPointBubbleAddNewAddress.Visible = True
                    Me.picboxInsertPointLuminAddedOk.Visible = True

                    'Start timer to return back to prev view...!
                    countDown.Start()

                End If

            Else

                ' Tabs switch only for a registered luminaire while no auto detection is running,
                ' so a detection pass doesn't keep moving the view.
                If wlessLumin.Registered And Not autoDetectionRunning Then
                    ShowLuminairesListTab()
                End If

            End If

        Catch ex As Exception
            ' The exception stops here, so a background caller that came through Invoke never
            ' receives it. The user gets a toast and the log gets the stack trace.
            ShowToast(ex.Message)
            EventTextMapper.LogWriter1.WriteToErrorsLog(errCode_FAIL_ADD_WLESSLUM, ex.Message & vbTab & ex.StackTrace)
        End Try
    End Sub

    Private Sub AddExtenderToGateway(targetGateway As Gateway, wlessExtender As Extender, withWizard As Boolean)
        ' Same marshalling as for luminaires. Invoke blocks the caller until the UI thread has
        ' added the extender.
        If InvokeRequired Then
            'interlocking the thread that fired the notification into the "interlock state" at least until the current Gui thread can Invoke back with the result set...!
            Invoke(New AddExtenderInvoker(AddressOf AddExtenderToGateway), targetGateway, wlessExtender, withWizard)
            Return
        End If

        Try
            Dim flagExtAddedSuccessfully As Boolean = wlessExtender.Registered

            EventTextMapper.PersistentStatusManager1.Suspend()

            If wlessExtender.Registered Then RemoveUnregisteredCopies(wlessExtender.Address)
            If targetGateway IsNot Nothing Then
                targetGateway.Extenders.Add(wlessExtender)
            End If

            EventTextMapper.PersistentStatusManager1.Release()

            If withWizard Then

                'Start view-gif, success-pic etc...
                Dim flagLumAdded As Boolean = EventTextMapper.MasterPanel1.AddressIsInUse(wlessExtender.Address)

                If flagLumAdded Then

                    Me.txtoskInsertPointAddress.Text = NoAddressWasNotFound

                    Dim countDown As New System.Windows.Forms.Timer With {.Interval = 1400}
                    AddHandler countDown.Tick, Sub()
                                                   'Reseting the counter...!
                                                   countDown.Stop()
                                               End Sub

                    'Display of Form's user-friendly-Label as quick information...!
                    Me.lblInsertPointBubbleAddNewAddress.Text = EventTextMapper.bubbleAddNewAddress
                    Me.lblInsertPointBubbleAddNewAddress.Visible = True
                    Me.picboxInsertPointLuminAddedOk.Visible = True

                    'Start timer to return back to prev view...!
                    countDown.Start()

                End If

            Else

                If wlessExtender.Registered And Not autoDetectionRunning Then
                    ShowOtherDevicesTab()
                End If

            End If

        Catch ex As Exception
            ' The exception is not rethrown, so the thread that called Invoke carries on as if the
            ' add succeeded.
            ShowToast(ex.Message)
            EventTextMapper.LogWriter1.WriteToErrorsLog(errCode_FAIL_ADD_WLESSEXT, ex.Message & vbTab & ex.StackTrace)
        End Try
    End Sub

    Private Sub AddWirelessIOToGateway(targetGateway As Gateway, wlessIO As WirelessIO, withWizard As Boolean)
        ' Same marshalling as for luminaires. Invoke blocks the caller until the UI thread has
        ' added the I/O module.
        If InvokeRequired Then
            'interlocking the thread that fired the notification into the "interlock state" at least until the current Gui thread can Invoke back with the result set...!
            Invoke(New AddWirelessIOInvoker(AddressOf AddWirelessIOToGateway), targetGateway, wlessIO, withWizard)
            Return
        End If

        Try
            Dim flagWioAddedSuccessfully As Boolean = wlessIO.Registered

            EventTextMapper.PersistentStatusManager1.Suspend()

            If wlessIO.Registered Then RemoveUnregisteredCopies(wlessIO.Address)
            If targetGateway IsNot Nothing Then
                targetGateway.WirelessIOs.Add(wlessIO)
            End If

            EventTextMapper.PersistentStatusManager1.Release()

            If withWizard Then

                'Start view-gif, success-pic etc...
                Dim flagLumAdded As Boolean = EventTextMapper.MasterPanel1.AddressIsInUse(wlessIO.Address)

                If flagLumAdded Then

                    Me.txtoskInsertPointAddress.Text = NoAddressWasNotFound

                    Dim countDown As New System.Windows.Forms.Timer With {.Interval = 1400}
                    AddHandler countDown.Tick, Sub()
                                                   'Reseting the counter...!
                                                   countDown.Stop()
                                               End Sub

                    'Display of Form's user-friendly-Label as quick information...!
                    Me.lblInsertPointBubbleAddNewAddress.Text = EventTextMapper.bubbleAddNewAddress
                    Me.lblInsertPointBubbleAddNewAddress.Visible = True
                    Me.picboxInsertPointLuminAddedOk.Visible = True

                    'Start timer to return back to prev view...!
                    countDown.Start()

                End If

            Else

                If wlessIO.Registered And Not autoDetectionRunning Then
                    ShowOtherDevicesTab()
                End If

            End If

        Catch ex As Exception
            ' The exception is not rethrown, so the thread that called Invoke carries on as if the
            ' add succeeded.
            ShowToast(ex.Message)
            EventTextMapper.LogWriter1.WriteToErrorsLog(errCode_FAIL_ADD_WIO, ex.Message & vbTab & ex.StackTrace)
        End Try
    End Sub

#End Region

#End Region

#Region " Form's Events "

    'Prepares the Insert Gateway wizard for adding a new gateway...
    Private Sub ResetInsertGatewayForm()
        'Logic Flags
        Me.tabInsertGateway.Tag = Nothing  'The having "Nothing" means that user is intend to add a new gateway

        'Configuration dialogue initialization...
        Me.lblInsertGatewayTitle.Text = EventTextMapper.lblInsertGatewayTitleText

        ' The model list is rebuilt from GatewayModels on every reset, so it always matches the
        ' current models.
        Me.cboxInsertGatewaySelectGateway.Items.Clear()

        For Each currGatewayModel As GatewayModel In EventTextMapper.GatewayModels
            Me.cboxInsertGatewaySelectGateway.Items.Add(currGatewayModel.Code)
        Next

        Me.picboxInsertGateway.Image = EventTextMapper.selectGatewayImg
        Me.txtoskInsertGatewayName.Text = NoNameWasGiven
        Me.lblInsertGatewayModelDescription.Text = NoDescriptionWasGiven
        Me.btnInsertGatewayAddNext.Text = EventTextMapper.btnInsertGatewayText
        Me.btnInsertGatewayAddNext.Visible = True
        Me.btnInsertGatewayAddFinish.Text = EventTextMapper.btnInsertGatewayEndText
        Me.lblInsertGatewayConnectionType.Text = NoConnectionTypeWasGiven
        Me.txtoskInsertGatewayFTSerialNumber.Text = NoSerialNumberWasGiven
        Me.txtoskInsertGatewayIP.Text = NoIpWasGiven
        Me.lblInsertGatewayDevID.Visible = False
        Me.txtoskInsertGatewayDevID.Visible = False
        ' The device ID box stays hidden and disabled until an IP model is picked in
        ' OnGatewayModelChanged.
        Me.txtoskInsertGatewayDevID.Enabled = False

    End Sub

    'Go back to DataGrid View of Gateways...
    Private Sub OnInsertGatewayGoBackClick(sender As Object, e As EventArgs) Handles btnInsertGatewayGoBack.Click
        ' Go Back reuses the Cancel button's handler, so both leave the wizard the same way.
        Me.btnInsertGatewayCancel.PerformClick()
    End Sub

    Private Sub OnInsertGatewayNoOpClick(sender As Object, e As EventArgs) Handles txtoskInsertGatewayIP.TextChanged
    End Sub

    'Opens the SID & channel settings of the gateway being modified, or adds a new gateway...
    Private Sub OnSetGatewaySidClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnInsertGatewayAddNext.Click
        ' A Gateway in the tab Tag means edit mode. Nothing means add mode, as set by
        ' ResetInsertGatewayForm.
        Dim updatedGateway As Gateway = TryCast(Me.tabInsertGateway.Tag, Gateway)

        If updatedGateway IsNot Nothing Then

            Dim configForm As New frmSetGwaySIDandChannel(updatedGateway)

            ' The dialog is modal. The wizard is refreshed only when the SID and channel update
            ' reports success.
            configForm.ShowDialog()
            configForm.Dispose()

            If configForm.FinalUpdateSucceded = True Then
                'Reflect gateway changes in GUI
                ShowInsertGatewayTab(updatedGateway)
            End If
        Else
            'Case that NEW(not yet modified) gateway is going to be inserted
            AddNewGateway(True)
        End If

    End Sub

    'The User decided to make known Gateway to the core of the system ...
    Private Sub OnInsertGatewaySaveClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnInsertGatewayAddFinish.Click
        Dim modifiedGateway As Gateway = TryCast(Me.tabInsertGateway.Tag, Gateway)

        If modifiedGateway IsNot Nothing Then
            UpdateExistingGateway(modifiedGateway)
        Else
            'Case that NEW(not yet modified) gateway is going to inserted
            AddNewGateway(False)
        End If

    End Sub

    Private Sub AddNewGateway(byClickingArrowButton As Boolean)
        Dim gwayName As String = txtoskInsertGatewayName.Text.Trim
        Dim gwaySN As String
        Dim gwayConnType As GenDef.GatewayConnType
        Dim devIdUInt As UInteger

        ' With Option Compare Text this match ignores case. When no model is selected,
        ' SelectedItem is Nothing, this test is False and the IP branch runs. The check below then
        ' returns.
        If cboxInsertGatewaySelectGateway.SelectedItem = GenDef.USB_Gateway_Model_Name Then
            gwayConnType = GenDef.GatewayConnType.FTDI
            gwaySN = txtoskInsertGatewayFTSerialNumber.Text.Trim
        Else
            gwayConnType = GenDef.GatewayConnType.IP
            gwaySN = txtoskInsertGatewayIP.Text.Trim
            If String.IsNullOrWhiteSpace(txtoskInsertGatewayDevID.Text) Then
                ' An empty device ID becomes 0, which CreateGateway rejects for IP gateways.
                devIdUInt = 0
            Else
                ' The device ID is read as hexadecimal. For example "1A2B" gives 6699. An entry
                ' that is not hex, or has more than eight hex digits, gives 0 like an empty one.
                UInt32.TryParse(txtoskInsertGatewayDevID.Text, Globalization.NumberStyles.HexNumber, Nothing, devIdUInt)
            End If
        End If

        'First simple check if selected gateway model empty text ...
        If Me.cboxInsertGatewaySelectGateway.SelectedIndex <= -1 Then  'Indicates that that is the case

            'If selected Gateway name is empty then show to user the relevant error/message
            MessageBox.Show(EventTextMapper.msgSelectGatewayModel)
            Return
        End If

        If gwayConnType = GenDef.GatewayConnType.IP Then

            ' byClickingArrowButton becomes addToCfgFlag. True (Next) keeps the wizard open with
            ' the success bubbles. False (Finish) returns to the gateways tab.
            CreateGateway(gwayName:=gwayName, gwayConnType:=gwayConnType, gwaySN:=gwaySN, modelCode:=CStr(cboxInsertGatewaySelectGateway.SelectedItem), successCheckDuplicateAmongAll:=True, addToCfgFlag:=byClickingArrowButton, checkForDhcpState:=False, devID:=devIdUInt)

        Else

            Dim portFtdiGateway As MasterPanel.usb_device_conn_info_compatibility = Nothing
            Dim gw_inserted As Gateway = CreateGateway(gwayName:=gwayName, gwayConnType:=GenDef.GatewayConnType.FTDI, gwaySN:=gwaySN, modelCode:=GenDef.USB_Gateway_Model_Name, successCheckDuplicateAmongAll:=True, addToCfgFlag:=byClickingArrowButton, checkForDhcpState:=False, devID:=0)
            If gw_inserted IsNot Nothing Then
                ' The USB device with this serial gets the gateway function only once CreateGateway
                ' has succeeded, so a refused gateway leaves the device free. Its port details are
                ' copied onto the gateway.
                portFtdiGateway = EventTextMapper.MasterPanel1.Assign_function_to_ftdi_device(gwaySN, GenDef.MF_Device_Function._GATEWAY)
                ' A USB gateway is marked connected as soon as it is created, without waiting for
                ' any traffic.
                gw_inserted.Connected = True
                gw_inserted.FTDI_port_used = portFtdiGateway.FTDI_port_used
                gw_inserted.FTDI_conn_wrapper_used = portFtdiGateway.FTDI_conn_wrapper_used
            End If

            ' The wrapper goes into the first empty FTDIwrapper slot only. If no slot is empty it
            ' is not stored. A slot at index 2 or higher stores the wrapper but gets no event or
            ' reader worker.
            If gw_inserted IsNot Nothing AndAlso portFtdiGateway.FTDI_conn_wrapper_used IsNot Nothing Then
                For i As Integer = 0 To FTDIwrapper.Length - 1

                    If FTDIwrapper(i) Is Nothing Then
                        FTDIwrapper(i) = portFtdiGateway.FTDI_conn_wrapper_used
                        If i = 0 Then
                            receivedDataEvent1 = New AutoResetEvent(False)
                            ' The driver signals this AutoResetEvent whenever characters arrive on
                            ' the first port.
                            FTDIwrapper(i).SetEventNotification(FTDI.FT_EVENTS.FT_EVENT_RXCHAR, receivedDataEvent1)
                            dataReceivedHandler1 = New BackgroundWorker()
                            AddHandler dataReceivedHandler1.DoWork, Sub(sender, e)
                                                                        ' Slot 0 reads packets by header. Slot 1 uses
                                                                        ' ReadFtdiPackets instead, so the two ports are read
                                                                        ' differently.
                                                                        ReadFtdiPacketsByHeader(sender, e)
                                                                    End Sub
                            ' The worker was created just above, so it is never busy at this
                            ' point.
                            If Not dataReceivedHandler1.IsBusy Then
                                dataReceivedHandler1.RunWorkerAsync()
                            End If
                            myDevPort1 = portFtdiGateway.FTDI_port_used
                            Exit For

                        ElseIf i = 1 Then
                            receivedDataEvent2 = New AutoResetEvent(False)
                            ' The second port has its own AutoResetEvent and worker, so the two
                            ' readers don't wake each other.
                            FTDIwrapper(i).SetEventNotification(FTDI.FT_EVENTS.FT_EVENT_RXCHAR, receivedDataEvent2)
                            dataReceivedHandler2 = New BackgroundWorker()
                            AddHandler dataReceivedHandler2.DoWork, Sub(sender, e)
                                                                        ReadFtdiPackets(sender, e)
                                                                    End Sub
                            If Not dataReceivedHandler2.IsBusy Then
                                dataReceivedHandler2.RunWorkerAsync()
                            End If
                            myDevPort2 = portFtdiGateway.FTDI_port_used
                            Exit For

                        Else
                            Exit For
                        End If

                    End If

                Next
            End If

        End If

    End Sub

    ''' <summary>
    ''' The checks run in this order: model, name (only if changed), then serial or IP. The first
    ''' failure shows a message and leaves the gateway untouched.
    ''' </summary>
    Private Sub UpdateExistingGateway(modifiedGateway As Gateway)
        'If new gateway is not found in model list then show a relevant message on msgbox
        Dim modelGway As GatewayModel = Nothing
        Dim thisGwayIP As String = modifiedGateway.IP
        Dim thisFTDI_SN As String = modifiedGateway.FTDI_Serial
        Dim enteredValue, oldIpOf_modifiedGw As String
        Dim gwayConnType As GenDef.GatewayConnType

        'First simple check if selected gateway model empty text ...
        If Me.cboxInsertGatewaySelectGateway.SelectedIndex < 0 Then  'Indicates that that is the case

            'If selected Gateway name is empty then show to user the relevant error/message
            MessageBox.Show(EventTextMapper.msgSelectGatewayModel)
            Return
        End If

        'Second simple check if selected gateway model doesn't exist in the list of models...
        Dim searchedModel As GatewayModel = EventTextMapper.GatewayModels.Find(Function(de) de.Code = cboxInsertGatewaySelectGateway.SelectedItem)

        If searchedModel IsNot Nothing Then
            If modelGway Is Nothing Then
                modelGway = searchedModel
            Else
                If modelGway IsNot searchedModel Then
                    modelGway = searchedModel
                End If
            End If
        Else
            MessageBox.Show(EventTextMapper.msgSelectedGwayNotExists)
            Return
        End If

        '... Name - IP(SN)
        Dim GatewayUserFriendlySystemName As String = txtoskInsertGatewayName.Text.Trim
        ' An unchanged name skips both the uniqueness check and the 1 to 20 character rule.
        If modifiedGateway.Name <> GatewayUserFriendlySystemName Then
            For Each capturedGwayNme As Gateway In EventTextMapper.MasterPanel1.Gateways
                If capturedGwayNme.Name = GatewayUserFriendlySystemName Then
                    MessageBox.Show(EventTextMapper.msgGwayNameInUse, EventTextMapper.titleError, MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Return
                End If
            Next

            'Rule for name check...
            Const MAX_CHAR_LIMIT_OF_GATEWAY_NAME As Integer = 21 'names of up to 20 symbols
            ' Valid lengths are 1 to 20 characters. A 21-character name is rejected.
            If Not (GatewayUserFriendlySystemName.Length > 0 And GatewayUserFriendlySystemName.Length < MAX_CHAR_LIMIT_OF_GATEWAY_NAME) Then

                'If new user friendly name not comply with even the most basic rule then don't make update in data grid view of gateways
                MessageBox.Show(EventTextMapper.msgNameError, EventTextMapper.titleError, MessageBoxButtons.OK, MessageBoxIcon.Error)
                Return
            End If
        End If

        ' The branch follows the newly selected model, not the gateway's current ConnType.
        If modelGway.ConnectionType = UsbConnectionTypeText Then
            enteredValue = txtoskInsertGatewayFTSerialNumber.Text.Trim
            If enteredValue Is Nothing Or enteredValue = NoSerialNumberWasGiven Then
                MessageBox.Show(EventTextMapper.msgEnterFtdiSerial)
                Return
            Else
                gwayConnType = GenDef.GatewayConnType.FTDI
                ' An unchanged serial skips validation and keeps the gateway's existing IP and
                ' serial.
                If Not modifiedGateway.FTDI_Serial = enteredValue Then
                    ' An FTDI serial must be exactly 8 characters.
                    If Not enteredValue.Length = 8 Then
                        MessageBox.Show(EventTextMapper.msgFtSerialMustBe8charsLong, EventTextMapper.titleError, MessageBoxButtons.OK, MessageBoxIcon.Error)
                        Return
                    Else
                        For Each gway As Gateway In EventTextMapper.MasterPanel1.Gateways
                            ' Any FTDI gateway, registered or not, blocks a duplicate serial here.
                            ' CreateGateway only counts registered ones.
                            If gway.ConnType = GenDef.GatewayConnType.FTDI And gway.FTDI_Serial = enteredValue Then
                                MessageBox.Show(EventTextMapper.msgFtdiSerialInUse, EventTextMapper.titleError, MessageBoxButtons.OK, MessageBoxIcon.Error)
                                Return
                            End If
                        Next

                        thisFTDI_SN = enteredValue
                        thisGwayIP = Nothing
                    End If
                End If

            End If
        Else
            enteredValue = txtoskInsertGatewayIP.Text.Trim
            If (enteredValue Is Nothing) Or (enteredValue = NoIpWasGiven) Then
                MessageBox.Show(EventTextMapper.msgEnterIp)
                Return
            Else

                gwayConnType = GenDef.GatewayConnType.IP
                Dim tmp_IP_filtered = txtoskInsertGatewayIP.Text.Trim
                oldIpOf_modifiedGw = NoIpWasGiven  'initialize filtered string
                If Not modifiedGateway.IP = tmp_IP_filtered Then
                    ' The duplicate check below compares against the value left in
                    ' oldIpOf_modifiedGw after parsing, not the raw text.
                    If Not EventTextMapper.TryParseIPv4(tmp_IP_filtered, oldIpOf_modifiedGw) Then
                        MessageBox.Show(EventTextMapper.msgIpNotValid, EventTextMapper.titleError, MessageBoxButtons.OK, MessageBoxIcon.Error)
                        Return
                    End If

                    ' Only a registered IP gateway blocks the address. An unregistered one keeps
                    ' it and has its fault-listed devices removed from the available devices.
                    For i As Integer = EventTextMapper.MasterPanel1.Gateways.Count - 1 To 0 Step -1
                        If EventTextMapper.MasterPanel1.Gateways(i).ConnType = GenDef.GatewayConnType.IP And EventTextMapper.MasterPanel1.Gateways(i).IP = oldIpOf_modifiedGw Then
                            If EventTextMapper.MasterPanel1.Gateways(i).Registered Then
                                MessageBox.Show(EventTextMapper.msgIpInUse, EventTextMapper.titleError, MessageBoxButtons.OK, MessageBoxIcon.Error)
                                Return
                            Else
                                'Remove the related available devices from the list of available devices
                                RemoveDeviceFromAvailableDevices(EventTextMapper.MasterPanel1.Gateways(i), True)
                            End If
                        End If
                    Next

                End If

                ' The USB port is freed only once the IP has passed its checks, so a refused edit
                ' leaves the gateway on its port.
                If modifiedGateway.ConnType = GenDef.GatewayConnType.FTDI Then
                    'Free USB port used if the just changed gateway connection medium from FTDI to IP
                    Me.DisconnectPortDevice(modifiedGateway.FTDI_port_used)
                End If
                ' The trimmed entry is stored, not the parsed form that the duplicate check used.
                thisGwayIP = tmp_IP_filtered
                thisFTDI_SN = Nothing
            End If

        End If

        'Hereby Is the common way of processing gateway modification...
        Dim tmp_Name = GatewayUserFriendlySystemName
        Dim tempModifiedGateway As Gateway = Nothing
        ' The gateway is matched by DevGuid, so the instance in MasterPanel1 is the one changed
        ' even if modifiedGateway is a different object. If none matches, tempModifiedGateway
        ' stays Nothing.
        For i As Integer = 0 To EventTextMapper.MasterPanel1.Gateways.Count - 1 Step 1
            If EventTextMapper.MasterPanel1.Gateways(i).DevGuid = modifiedGateway.DevGuid Then
                EventTextMapper.MasterPanel1.Gateways(i).Name = tmp_Name
                EventTextMapper.MasterPanel1.Gateways(i).IP = thisGwayIP
                EventTextMapper.MasterPanel1.Gateways(i).FTDI_Serial = thisFTDI_SN
                EventTextMapper.MasterPanel1.Gateways(i).ConnType = gwayConnType
                EventTextMapper.MasterPanel1.Gateways(i).Model = modelGway
                ' Clearing the timeout state lets the edited gateway start out as reachable.
                EventTextMapper.MasterPanel1.Gateways(i).Communication_TimedOut = False
                EventTextMapper.MasterPanel1.Gateways(i).TimeoutCounter = 0

                tempModifiedGateway = EventTextMapper.MasterPanel1.Gateways(i)
                Exit For
            End If
        Next

        Dim foundGwayInList As Boolean = False
        For i As Integer = 0 To Me.DGVgateways.Rows.Count - 1
            Dim modGway As Gateway = TryCast(Me.DGVgateways.Rows(i).Tag, Gateway)
            If (modGway IsNot Nothing) AndAlso (modGway.DevGuid = modifiedGateway.DevGuid) Then
                foundGwayInList = True
            End If

            ' Exit For below means only the first row whose Tag has this DevGuid is updated.
            If foundGwayInList Then
                ' The row now points at the list instance, so later DevGuid lookups and status
                ' updates find it.
                Me.DGVgateways.Rows(i).Tag = tempModifiedGateway

                'Load relevant data to the available gateways list...
                Me.DGVgateways.Rows(i).Cells(Col_GatewayName.Index).Value = tmp_Name
                If gwayConnType = GenDef.GatewayConnType.FTDI Then
                    Me.DGVgateways.Rows(i).Cells(Col_GatewayIPSerial.Index).Value = thisFTDI_SN
                Else
                    Me.DGVgateways.Rows(i).Cells(Col_GatewayIPSerial.Index).Value = thisGwayIP
                End If
                ' The status shows Connection_Ok straight after the edit.
                ' UpdateGatewayConnectionStatus changes it once Communication_TimedOut is set.
                Me.DGVgateways.Rows(i).Cells(Col_GatewayConnStatus.Index).Value = EventTextMapper.GetGatewayStatusTextByLanguage(GenDef.GatewayStatus.Connection_Ok, SettingsModule.Settings.Language)
                Me.DGVgateways.Rows(i).Cells(Col_GatewayConnStatus.Index).Tag = GenDef.GatewayStatus.Connection_Ok

                Exit For
            End If
        Next

        'Thus, .Tag is nothing when leaving the wizard....
        Me.tabInsertGateway.Tag = Nothing

        'Show DGV of gateways...
        ShowGatewaysTab()

    End Sub

    'Returns user back to DataGrid View of Gateways...[Gateways Tab]
    Private Sub OnInsertGatewayCancelClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnInsertGatewayCancel.Click

        'Empty row Tag so...
        Me.DGVgateways.Tag = Nothing

        'Show DGV of gateways...
        ShowGatewaysTab()
    End Sub

    ''' <summary>
    ''' Adding New Gateway to user friendly system, consists of 3 basic steps.
    ''' (1) Filtering data and check their validity
    '''     [length of gateway Name, valid IP Address which is not already in use and a device ID for an IP gateway,
    '''     8 characters long and unique FT serial for an USB gateway]
    ''' (2) Creating new gateway object based on data filtered and given by the user.
    ''' (3) Adding and updating available configuration...
    ''' </summary>
    ''' <returns>The new gateway, or Nothing if a check failed and relevant message(s) were shown on screen...!</returns>
    Private Function CreateGateway(gwayName As String, gwayConnType As GenDef.GatewayConnType, gwaySN As String, modelCode As String, successCheckDuplicateAmongAll As Boolean, addToCfgFlag As Boolean, Optional checkForDhcpState As Boolean = False, Optional devID As UInteger = 0) As Gateway
        'Name - IP(SN) configuration (Test not nessecary)
        Dim GatewayUserFriendlySystemName As String = gwayName

        ' Any existing gateway, registered or not, makes the name unavailable. This runs before
        ' the length rule.
        For Each capturedGwayNme As Gateway In EventTextMapper.MasterPanel1.Gateways
            If capturedGwayNme.Name = GatewayUserFriendlySystemName Then

                MessageBox.Show(EventTextMapper.msgGwayNameInUse, EventTextMapper.titleError, MessageBoxButtons.OK, MessageBoxIcon.Error)
                Return Nothing
            End If
        Next

        'If new user friendly name not comply with even the most basic rule then don't add the new gateway instance
        Const MAX_CHAR_LIMIT_OF_GATEWAY_NAME As Integer = 21 'names of up to 20 symbols
        ' Valid lengths are 1 to 20 characters. For example, 21 characters or an empty name show
        ' msgNameError.
        If Not (GatewayUserFriendlySystemName.Length > 0 And GatewayUserFriendlySystemName.Length < MAX_CHAR_LIMIT_OF_GATEWAY_NAME) Then

            'If new user friendly name not comply with even the most basic rule then don't make update in data grid view of gateways
            MessageBox.Show(EventTextMapper.msgNameError, EventTextMapper.titleError, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return Nothing
        End If

        'check if given IP is not in use by another gateway previously registered
        Dim gwayIP As String = Gateway.Not_Needed
        If gwayConnType = GenDef.GatewayConnType.IP Then

            If Not EventTextMapper.TryParseIPv4(gwaySN, gwayIP) Then
                MessageBox.Show(EventTextMapper.msgIpNotValid, EventTextMapper.titleError, MessageBoxButtons.OK, MessageBoxIcon.Error)
                Return Nothing
            End If

            ' devID is unsigned, so this rejects only 0, the value an empty device ID box
            ' produces.
            If devID <= 0 Then
                MessageBox.Show(EventTextMapper.msgNoUID, EventTextMapper.titleError, MessageBoxButtons.OK, MessageBoxIcon.Error)
                Return Nothing
            End If

            For i As Integer = EventTextMapper.MasterPanel1.Gateways.Count - 1 To 0 Step -1
                ' This compares IP only, not ConnType. A USB gateway whose IP field holds the same
                ' text also matches.
                If EventTextMapper.MasterPanel1.Gateways(i).IP = gwayIP Then
                    ' A registered holder of the address blocks creation. An unregistered one is
                    ' kept, but its fault-listed devices are removed from the available devices.
                    If EventTextMapper.MasterPanel1.Gateways(i).Registered Then
                        MessageBox.Show(EventTextMapper.msgIpInUse, EventTextMapper.titleError, MessageBoxButtons.OK, MessageBoxIcon.Error)
                        Return Nothing
                    Else
                        'Remove the related available devices from the list of available devices
                        RemoveDeviceFromAvailableDevices(EventTextMapper.MasterPanel1.Gateways(i), True)
                    End If
                End If
            Next

        Else

            If Not gwaySN.Length = 8 Then
                MessageBox.Show(EventTextMapper.msgFtSerialMustBe8charsLong, EventTextMapper.titleError, MessageBoxButtons.OK, MessageBoxIcon.Error)
                Return Nothing
            Else
                'For USB Gateway
                gwayIP = gwaySN
                For Each gw1 As Gateway In EventTextMapper.MasterPanel1.Gateways
                    ' Only registered gateways block a USB serial, so an unregistered gateway with
                    ' the same serial does not stop creation.
                    If gw1.Registered Then
                        If gw1.FTDI_Serial = gwaySN Then
                            MessageBox.Show(EventTextMapper.msgFtdiSerialInUse, EventTextMapper.titleError, MessageBoxButtons.OK, MessageBoxIcon.Error)
                            Return Nothing
                        End If
                    End If
                Next
            End If

        End If

        Dim gwayModel As GatewayModel = EventTextMapper.GatewayModels.Find(Function(de) de.Code = modelCode)
        If gwayModel Is Nothing Then
            MessageBox.Show(EventTextMapper.msgSelectedGwayNotExists, EventTextMapper.titleError, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return Nothing
        End If

        Dim newGateway As Gateway = Gateway.CreateNewGateway(gwayName, gwayIP, gwayConnType, gwayModel, successCheckDuplicateAmongAll)

        ' The USB path passes 0, so its Uid stays as CreateNewGateway set it.
        If devID <> 0 Then
            newGateway.Uid = devID
        End If

        'Lets now add given gateway to available configuration of gateways
        EventTextMapper.PersistentStatusManager1.Suspend()

        EventTextMapper.MasterPanel1.Gateways.Add(newGateway)

        EventTextMapper.PersistentStatusManager1.Release()

        ' Only registered gateways get a row in the gateways grid.
        If newGateway.Registered Then
            AddGatewayRowToDgvGateways(newGateway.CreateDgvRow)
        End If

        ' If checkForDhcpState is True neither branch runs and the view does not change. Both
        ' callers here pass False.
        If addToCfgFlag = False And checkForDhcpState = False Then
            ShowGatewaysTab()
        ElseIf (addToCfgFlag = True And checkForDhcpState = False) Then
            If EventTextMapper.MasterPanel1.Gateways.FindIndex(Function(de) de Is newGateway) > -1 Then
                'Start view-gif, success-pic etc...

                'Clear TextBox Name
                Me.txtoskInsertGatewayName.Text = NoNameWasGiven

                Dim countDown As New System.Windows.Forms.Timer With {.Interval = 1400}
                AddHandler countDown.Tick, Sub()
                                               'Reseting the counter...!
                                               countDown.Stop()
                                           End Sub

                Me.lblInsertGatewayBubbleAddNewName.Text = cautionBubbleAddNewName
                Me.lblInsertGatewayBubbleAddNewName.Visible = True

                If newGateway.ConnType = GenDef.GatewayConnType.FTDI Then
                    Me.lblInsertGatewayBubbleAddNewSerial.Text = cautionBubbleAddNewSerial
                    Me.lblInsertGatewayBubbleAddNewSerial.Visible = True

                ElseIf newGateway.ConnType = GenDef.GatewayConnType.IP Then
                    Me.lblInsertGatewayBubbleAddNewIP.Text = cautionBubbleAddNewIP
                    Me.lblInsertGatewayBubbleAddNewIP.Visible = True
                End If
                Me.picboxInsertGatewayAddedOk.Visible = True

                'Start timer to return back to prev view...!
                countDown.Start()

            End If
        End If

        'Start auto detection
        EventTextMapper.USBgateway_scan_through_timer_flag = True

        'Wrap up...!
        Return newGateway

    End Function

    Public Sub AddGatewayRowToDgvGateways(newGatewayRow As DataGridViewRow)
        ' Rows may be added from a background thread. Invoke moves the call onto the grid's UI
        ' thread and blocks until the row is added.
        If DGVgateways.InvokeRequired Then
            DGVgateways.Invoke(New AddGatewayRowInvoker(AddressOf AddGatewayRowToDgvGateways), newGatewayRow)
            Return
        Else
            DGVgateways.Rows.Add(newGatewayRow)
        End If
    End Sub


    ''' <summary>
    ''' This has no InvokeRequired check, so it must be called on the UI thread. Every row whose Tag
    ''' has the gateway's DevGuid is updated.
    ''' </summary>
    Public Sub UpdateGatewayConnectionStatus(gway As Gateway)
        For currRowId As Integer = 0 To DGVgateways.Rows.Count - 1

            Dim currGateway As Gateway = TryCast(DGVgateways.Rows(currRowId).Tag, Gateway)
            If currGateway IsNot Nothing AndAlso currGateway.DevGuid = gway.DevGuid Then

                'Update status of gateways...
                If gway.Communication_TimedOut Then
                    DGVgateways.Rows(currRowId).Cells(Col_GatewayConnStatus.Index).Value = EventTextMapper.GetGatewayStatusTextByLanguage(GenDef.GatewayStatus.Connection_Lost, SettingsModule.Settings.Language)
                    ' The cell Tag keeps the enum next to the localized text, so the status can be
                    ' read without parsing the text.
                    DGVgateways.Rows(currRowId).Cells(Col_GatewayConnStatus.Index).Tag = GenDef.GatewayStatus.Connection_Lost
                Else
                    DGVgateways.Rows(currRowId).Cells(Col_GatewayConnStatus.Index).Value = EventTextMapper.GetGatewayStatusTextByLanguage(GenDef.GatewayStatus.Connection_Ok, SettingsModule.Settings.Language)
                    DGVgateways.Rows(currRowId).Cells(Col_GatewayConnStatus.Index).Tag = GenDef.GatewayStatus.Connection_Ok
                End If

            End If
        Next
    End Sub

    Private Sub OnGatewayModelChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboxInsertGatewaySelectGateway.SelectedIndexChanged

        ' Under Option Compare Text this model name match ignores case. Switching models resets
        ' the other field to its placeholder.
        If CType(sender, Windows.Forms.ComboBox).SelectedItem = GenDef.USB_Gateway_Model_Name Then  'USB Gateway
            'DeActivating
            Me.lblInsertGatewayIP.Enabled = False
            Me.txtoskInsertGatewayIP.Enabled = False
            Me.txtoskInsertGatewayIP.Text = NoIpWasGiven

            'Activating
            Me.lblInsertGatewayFTserial.Enabled = True
            Me.txtoskInsertGatewayFTSerialNumber.Enabled = True

            'Hide DevID controls
            Me.lblInsertGatewayDevID.Visible = False
            Me.txtoskInsertGatewayDevID.Visible = False

        Else 'IP Gateway
            'DeActivating
            Me.lblInsertGatewayFTserial.Enabled = False
            Me.txtoskInsertGatewayFTSerialNumber.Enabled = False
            Me.txtoskInsertGatewayFTSerialNumber.Text = NoSerialNumberWasGiven

            'Activating
            Me.lblInsertGatewayIP.Enabled = True
            Me.txtoskInsertGatewayIP.Enabled = True

            'Show DevID controls
            Me.lblInsertGatewayDevID.Visible = True
            Me.txtoskInsertGatewayDevID.Visible = True
            ' The device ID can be typed only while adding a gateway. When editing, Tag holds the
            ' gateway and the box stays read-only. UpdateExistingGateway never reads it.
            If TypeOf tabInsertGateway.Tag Is Gateway Then
                txtoskInsertGatewayDevID.Enabled = False
            Else
                txtoskInsertGatewayDevID.Enabled = True
            End If

        End If

        Try
            Dim selectedGateway As GatewayModel = EventTextMapper.GatewayModels.Find(Function(de As GatewayModel) de.Code = cboxInsertGatewaySelectGateway.SelectedItem)

            'Sign it with proper image of proper selected image ...
            If selectedGateway IsNot Nothing Then
                ' If no model has this code, the image and texts keep their previous values.
                Me.picboxInsertGateway.Image = selectedGateway.GetImage
                Me.lblInsertGatewayConnectionType.Text = selectedGateway.ConnectionType
                Me.lblInsertGatewayModelDescription.Text = selectedGateway.Description
            End If

        Catch ex As Exception
            ShowToast(ex.Message)
            EventTextMapper.LogWriter1.WriteToErrorsLog(errCode_RESTORE_IMG_INFO_INSERTWIZARD, ex.Message & vbTab & ex.StackTrace)
        End Try

    End Sub

    Private Sub ConfigureGatewayListView()
        If EventTextMapper.MasterPanel1.UserLevel = MasterPanel.UserLevels.Admin Then
            Me.dbpGatewaysAdminTools.Visible = True
            ' Admin tools take the top of the tab. The list starts at y 138 and ends at 493,
            ' compared with 11 and 483 without them.
            Me.dbpGatewaysList.Location = New Point(15, 138)
            Me.dbpGatewaysList.Size = New Size(830, 355)
        Else
            Me.dbpGatewaysAdminTools.Visible = False
            Me.dbpGatewaysList.Location = New Point(15, 11)
            Me.dbpGatewaysList.Size = New Size(830, 472)
        End If

        'Start counter for the dgv list to reload some needy info.
        Dim delayTimeInterval As New System.Windows.Forms.Timer With {.Interval = 500}
        AddHandler delayTimeInterval.Tick, Sub()
                                               'Reseting the counter...!
                                               delayTimeInterval.Stop()
                                               ' The list is reloaded only while it is shown.
                                               If tbcMainTabs.SelectedTab IsNot tabGateways Then delayTimeInterval.Dispose() : Return
                                               For Each gwRow As DataGridViewRow In DGVgateways.Rows
                                                   Dim gw As Gateway = TryCast(gwRow.Tag, Gateway)
                                                   If gw Is Nothing Then Continue For
                                                   Dim freshRow As DataGridViewRow = gw.CreateDgvRow()
                                                   For Each col As DataGridViewColumn In {Col_GatewayUid, Col_GatewaySID, Col_GatewayRFChannel, Col_GatewayVersion, Col_GatewayRCmodVersion, Col_GatewayLumsCount, Col_GatewayExtendersCount, Col_GatewayWirelessIOCount}
                                                       gwRow.Cells(col.Index).Value = freshRow.Cells(col.Index).Value
                                                   Next
                                                   UpdateGatewayConnectionStatus(gw)
                                               Next
                                               delayTimeInterval.Start()

                                           End Sub
        'Start counting...
        delayTimeInterval.Start()
    End Sub


#End Region

End Class
End Namespace
