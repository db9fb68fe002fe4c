' Turns the insert-point tab's inputs into a device record attached to a gateway, either by
' editing an existing device or by building a new one. ApplyInsertPoint decides which: if
' tabInsertPoint.Tag holds a luminaire, extender or wireless IO object, it is edited in place by
' AddLuminaire, AddExtender or AddWirelessIO. Otherwise the Tag is read as a DeviceKind number and
' a new object is created and handed to the matching AddxxxToGateway method. Each edit routine
' validates the form, removes every entry sharing the object's old address from all gateways,
' rewrites the object, adds it to the selected gateway and clears the Tag. Option Compare Text
' makes every = string comparison here case-insensitive, including gateway-name and model-code
' lookups.
Option Compare Text

Imports App

Namespace DradeTor
Partial Public Class FrmMain
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Any validation failure shows a message and returns with nothing changed. showFeedback
    ''' reaches only the AddxxxToGateway calls for new devices; the edit paths do not use it. The
    ''' Tag is tested in a fixed order: luminaire, extender, wireless IO, then a numeric kind.
    ''' </summary>
    Private Sub ApplyInsertPoint(showFeedback As Boolean)
        ' TryCast yields Nothing when the Tag holds another type or is empty, so the next branch
        ' is tried.
        Dim existingLum As WLessLuminaire = TryCast(tabInsertPoint.Tag, WLessLuminaire)
        If existingLum IsNot Nothing Then
            ' The edit runs between Suspend and Release of PersistentStatusManager1. AddLuminaire
            ' brackets its own removal step with the same pair, so for luminaires the calls nest.
            EventTextMapper.PersistentStatusManager1.Suspend()
            AddLuminaire(existingLum)
            EventTextMapper.PersistentStatusManager1.Release()
            ' Returning here keeps an object Tag from reaching the CInt conversion in the Select
            ' Case below.
            Exit Sub
        End If

        Dim existingExtender As Extender = TryCast(tabInsertPoint.Tag, Extender)
        If existingExtender IsNot Nothing Then
            EventTextMapper.PersistentStatusManager1.Suspend()
            AddExtender(existingExtender)
            EventTextMapper.PersistentStatusManager1.Release()
            Exit Sub
        End If

        Dim existingWio As WirelessIO = TryCast(tabInsertPoint.Tag, WirelessIO)
        If existingWio IsNot Nothing Then
            EventTextMapper.PersistentStatusManager1.Suspend()
            AddWirelessIO(existingWio)
            EventTextMapper.PersistentStatusManager1.Release()
            Exit Sub
        End If

        'Read Values from the contents of the InsertPoint tab

        Select Case CType(CInt(tabInsertPoint.Tag), DeviceKind)


            ' This point is reached only when the Tag is not one of the three device objects. CInt
            ' turns it into a DeviceKind, and a value that matches no Case falls through with
            ' nothing added.
            Case DeviceKind.Luminaire

                ' The panel-wide MaximumLuminairesReached flag gates this branch. Only this branch
                ' has an Else, so only here does a full list produce the msglistfull error box.
                If Not EventTextMapper.MasterPanel1.MaximumLuminairesReached Then
                    If cboxInsertPointSelectModel.SelectedIndex = -1 Then
                        MsgBox(EventTextMapper.msgsellum)
                        Exit Sub
                    End If

                    ' The address is read as hex by Convert.ToUInt32(…, 16), so eight hex digits
                    ' span the whole UInt32 range. For example, "0000ABCD" gives 43981.
                    If txtoskInsertPointAddress.Text.Trim.Length <> 8 Then
                        MsgBox(EventTextMapper.msgAddAddress)
                        Exit Sub
                    End If

                    If cboxInsertPointSelectGateway.SelectedIndex = -1 Then 'Gateway Not Set
                        MsgBox(EventTextMapper.msgGatewayNotSet)
                        Exit Sub
                    End If

                    ' List.Find returns the first gateway whose Name matches the selected combo
                    ' text, compared case-insensitively. It returns Nothing when the list has no
                    ' such name.
                    Dim ParentGw As Gateway = EventTextMapper.MasterPanel1.Gateways.Find(Function(t) t.Name = cboxInsertPointSelectGateway.SelectedItem)


                    If ParentGw Is Nothing Then 'selected Gateway doesn't exists
                        MsgBox(EventTextMapper.msgSelectedGwayNotExists)
                        Exit Sub
                    End If

                    ' The capacity check is per gateway. The toast text includes the panel's
                    ' configured MaxDevicesPerGateway so the user sees the limit.
                    If ParentGw.GatewayReachedMaximumDevices Then
                        ShowToast("Gateway: " & ParentGw.Name & " has a maximum of " & CStr(EventTextMapper.MasterPanel1.Settings.MaxDevicesPerGateway))
                        Exit Sub
                    End If

                    Dim bAddressIsUsed As Boolean

                    ' The check runs against every address the panel knows. On a clash the field
                    ' is turned orange, focused and fully selected so the user can retype it
                    ' straight away.
                    If EventTextMapper.MasterPanel1.AddressIsInUse(Convert.ToUInt32(txtoskInsertPointAddress.Text, 16)) Then
                        MessageBox.Show(EventTextMapper.msgAddressInUse)
                        txtoskInsertPointAddress.BackColor = Color.Orange
                        txtoskInsertPointAddress.Focus()
                        txtoskInsertPointAddress.SelectAll()
                        bAddressIsUsed = True
                        Exit Sub
                    End If

                    ' For a new luminaire, this is the only place a zone selection is required. If
                    ' no zone is chosen, the method ends here without adding anything and without
                    ' a message.
                    If cboxInsertPointSelectModel.SelectedIndex > -1 And cboxInsertPointSelectZone.SelectedIndex > -1 And cboxInsertPointSelectGateway.SelectedIndex > -1 And Not bAddressIsUsed Then

                        Dim name As String
                        ' The name box holding frmMain_scancommaddress counts as "no name", the
                        ' same as a blank box. Either way the name becomes frmMain_scanlum
                        ' followed by the address text, e.g. that prefix followed by "0000ABCD".
                        If txtoskInsertPointName.Text = frmMain_scancommaddress Or EventTextMapper.IsBlank(txtoskInsertPointName.Text) Then
                            name = frmMain_scanlum & txtoskInsertPointAddress.Text
                        Else
                            name = Trim(txtoskInsertPointName.Text)
                        End If

                        Dim Notes As String = txtoskInsertPointNotes.Text.Trim()

                        Dim lum As WLessLuminaire = WLessLuminaire.CreateNewLuminaire(ParentGw)

                        lum.Address = Convert.ToUInt32(txtoskInsertPointAddress.Text, 16)
                        ' The zone text goes through CInt and back to a string, which normalises
                        ' it. For example, "07" becomes 7 and then "7".
                        lum.Zone = CInt(cboxInsertPointSelectZone.SelectedItem.ToString()).ToString()
                        lum.Name = name
                        lum.Registered = chkInsertPointInstalled.Checked

                        lum.Model = New LuminaireModel
                        lum.Model.Code = cboxInsertPointSelectModel.SelectedItem.ToString()

                        lum.Notes = Notes

                        Dim Lumfound As LuminaireModel = New LuminaireModel
                        Lumfound = EventTextMapper.LumModels.Find(Function(s) s.Code = cboxInsertPointSelectModel.SelectedItem.ToString())

                        If Lumfound IsNot Nothing Then
                            lum.Model = Lumfound
                        End If

                        AddLuminaireToGateway(ParentGw, lum, showFeedback)

                    End If


                Else
                    MessageBox.Show(EventTextMapper.msglistfull, EventTextMapper.titleError, MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Exit Sub
                End If

            ' For this kind, the model combo may hold wireless IO or extender codes. The device
            ' type is decided by looking the code up in WirelessIOModels.
            Case DeviceKind.OtherDevice

                If Not EventTextMapper.MasterPanel1.MaximumLuminairesReached Then

                    If cboxInsertPointSelectModel.SelectedIndex = -1 Then
                        MessageBox.Show(Language_NewRelease.msgSelectDevice)
                        Exit Sub
                    End If

                    If txtoskInsertPointAddress.Text.Trim.Length <> 8 Then
                        MessageBox.Show(EventTextMapper.msgAddAddress)
                        Exit Sub
                    End If

                    If cboxInsertPointSelectGateway.SelectedIndex = -1 Then 'Gateway Not Set
                        MessageBox.Show(EventTextMapper.msgGatewayNotSet)
                        Exit Sub
                    End If

                    Dim ParentGw As Gateway = EventTextMapper.MasterPanel1.Gateways.Find(Function(t) t.Name = cboxInsertPointSelectGateway.SelectedItem)

                    If ParentGw Is Nothing Then
                        MessageBox.Show(EventTextMapper.msgSelectedGwayNotExists)
                        Exit Sub
                    End If


                    If ParentGw.GatewayReachedMaximumDevices Then
                        ShowToast("Gateway: " & ParentGw.Name & " has a maximum of " & CStr(EventTextMapper.MasterPanel1.Settings.MaxDevicesPerGateway))
                        Exit Sub
                    End If


                    Dim bAddressIsUsed As Boolean

                    If EventTextMapper.MasterPanel1.AddressIsInUse(Convert.ToUInt32(txtoskInsertPointAddress.Text, 16)) Then
                        MessageBox.Show(EventTextMapper.msgAddressInUse)
                        txtoskInsertPointAddress.BackColor = Color.Orange
                        txtoskInsertPointAddress.Focus()
                        txtoskInsertPointAddress.SelectAll()
                        bAddressIsUsed = True
                        Exit Sub
                    End If

                    If cboxInsertPointSelectModel.SelectedIndex > -1 And cboxInsertPointSelectGateway.SelectedIndex > -1 And Not bAddressIsUsed Then

                        Dim name As String
                        If txtoskInsertPointName.Text = frmMain_scancommaddress Or EventTextMapper.IsBlank(txtoskInsertPointName.Text) Then
                            ' The default name uses the frmMain_scanwrlio prefix whichever of the
                            ' two device types is finally created.
                            name = frmMain_scanwrlio & txtoskInsertPointAddress.Text
                        Else
                            name = Trim(txtoskInsertPointName.Text)
                        End If


                        Dim TypeIsWirelessIO As Boolean = False

                        ' The loop does not stop at the first hit, but any matching code sets the
                        ' flag. A code absent from WirelessIOModels is treated as an extender even
                        ' if ExtenderModels lacks it too; the extender then keeps a placeholder
                        ' model holding that code.
                        For Each wlio In EventTextMapper.WirelessIOModels
                            If wlio.Code = cboxInsertPointSelectModel.SelectedItem.ToString() Then
                                TypeIsWirelessIO = True
                            End If
                        Next

                        If TypeIsWirelessIO Then

                            Dim wio As WirelessIO = WirelessIO.CreateNewWirelessIO(ParentGw)
                            wio.Address = Convert.ToUInt32(txtoskInsertPointAddress.Text, 16)
                            wio.Name = name
                            wio.Registered = chkInsertPointInstalled.Checked

                            wio.Model = New WirelessIOModel
                            wio.Model.Code = cboxInsertPointSelectModel.SelectedItem.ToString()

                            Dim wiofound As WirelessIOModel = New WirelessIOModel
                            wiofound = EventTextMapper.WirelessIOModels.Find(Function(s) s.Code = cboxInsertPointSelectModel.SelectedItem.ToString())

                            If wiofound IsNot Nothing Then
                                wio.Model = wiofound
                            End If


                            AddWirelessIOToGateway(ParentGw, wio, showFeedback)

                        Else

                            ' This is the extender branch: it takes the same steps as the wireless
                            ' IO branch above, but uses ExtenderModels and AddExtenderToGateway.
                            Dim wlio As Extender = Extender.CreateNewExtender(ParentGw)
                            wlio.Address = Convert.ToUInt32(txtoskInsertPointAddress.Text, 16)
                            wlio.Name = name
                            wlio.Registered = chkInsertPointInstalled.Checked

                            wlio.Model = New ExtenderModel
                            wlio.Model.Code = cboxInsertPointSelectModel.SelectedItem.ToString()

                            Dim wliofound As ExtenderModel = New ExtenderModel
                            wliofound = EventTextMapper.ExtenderModels.Find(Function(s) s.Code = cboxInsertPointSelectModel.SelectedItem.ToString())

                            If wliofound IsNot Nothing Then
                                wlio.Model = wliofound
                            End If

                            AddExtenderToGateway(ParentGw, wlio, showFeedback)

                        End If

                    End If
                End If

            ' This branch mirrors the Luminaire case without a zone. It uses the frmMain_scanwlum
            ' prefix for default names and always creates an Extender.
            Case DeviceKind.Extender

                If Not EventTextMapper.MasterPanel1.MaximumLuminairesReached Then

                    If cboxInsertPointSelectModel.SelectedIndex = -1 Then
                        MessageBox.Show(EventTextMapper.msgPleaseSelectAnExtender)
                        Exit Sub
                    End If

                    If txtoskInsertPointAddress.Text.Trim.Length <> 8 Then
                        MessageBox.Show(EventTextMapper.msgAddAddress)
                        Exit Sub
                    End If

                    If cboxInsertPointSelectGateway.SelectedIndex = -1 Then

                        MessageBox.Show(EventTextMapper.msgGatewayNotSet)
                        Exit Sub
                    End If

                    Dim ParentGw As Gateway = EventTextMapper.MasterPanel1.Gateways.Find(Function(t) t.Name = cboxInsertPointSelectGateway.SelectedItem)

                    If ParentGw Is Nothing Then 'selected Gateway doesn't exists
                        MessageBox.Show(EventTextMapper.msgSelectedGwayNotExists)
                        Exit Sub
                    End If


                    If ParentGw.GatewayReachedMaximumDevices Then
                        ShowToast("Gateway: " & ParentGw.Name & " has a maximum of " & CStr(EventTextMapper.MasterPanel1.Settings.MaxDevicesPerGateway))
                        Exit Sub
                    End If

                    Dim bAddressIsUsed As Boolean

                    If EventTextMapper.MasterPanel1.AddressIsInUse(Convert.ToUInt32(txtoskInsertPointAddress.Text, 16)) Then
                        MessageBox.Show(EventTextMapper.msgAddressInUse)
                        txtoskInsertPointAddress.BackColor = Color.Orange
                        txtoskInsertPointAddress.Focus()
                        txtoskInsertPointAddress.SelectAll()
                        bAddressIsUsed = True
                        Exit Sub
                    End If

                    If cboxInsertPointSelectModel.SelectedIndex > -1 And cboxInsertPointSelectGateway.SelectedIndex > -1 And Not bAddressIsUsed Then

                        Dim name As String
                        If txtoskInsertPointName.Text = frmMain_scancommaddress Or EventTextMapper.IsBlank(txtoskInsertPointName.Text) Then
                            name = frmMain_scanwlum & txtoskInsertPointAddress.Text
                        Else
                            name = Trim(txtoskInsertPointName.Text)
                        End If


                        Dim wlio As Extender = Extender.CreateNewExtender(ParentGw)
                        wlio.Address = Convert.ToUInt32(txtoskInsertPointAddress.Text, 16)
                        wlio.Name = name
                        wlio.Registered = chkInsertPointInstalled.Checked

                        wlio.Model = New ExtenderModel
                        wlio.Model.Code = cboxInsertPointSelectModel.SelectedItem.ToString()

                        Dim wliofound As ExtenderModel = New ExtenderModel
                        wliofound = EventTextMapper.ExtenderModels.Find(Function(s) s.Code = cboxInsertPointSelectModel.SelectedItem.ToString())

                        If wliofound IsNot Nothing Then
                            wlio.Model = wliofound
                        End If

                        AddExtenderToGateway(ParentGw, wlio, showFeedback)

                    End If
                End If

            ' This branch mirrors the Extender case for wireless IO units. It uses the
            ' frmMain_scanwio prefix and the WirelessIOModels catalogue.
            Case DeviceKind.WirelessIO
                If Not EventTextMapper.MasterPanel1.MaximumLuminairesReached Then


                    If cboxInsertPointSelectModel.SelectedIndex = -1 Then
                        MessageBox.Show(EventTextMapper.msgPleaseSelectAWirelessIO)
                        Exit Sub
                    End If

                    If txtoskInsertPointAddress.Text.Trim.Length <> 8 Then
                        MessageBox.Show(EventTextMapper.msgAddAddress)
                        Exit Sub
                    End If

                    If cboxInsertPointSelectGateway.SelectedIndex = -1 Then
                        MessageBox.Show(EventTextMapper.msgGatewayNotSet)
                        Exit Sub
                    End If

                    Dim ParentGw As Gateway = EventTextMapper.MasterPanel1.Gateways.Find(Function(t) t.Name = cboxInsertPointSelectGateway.SelectedItem)

                    If ParentGw Is Nothing Then 'selected Gateway doesn't exists
                        MessageBox.Show(EventTextMapper.msgSelectedGwayNotExists)
                        Exit Sub
                    End If

                    If ParentGw.GatewayReachedMaximumDevices Then
                        ShowToast("Gateway: " & ParentGw.Name & " has a maximum of " & CStr(EventTextMapper.MasterPanel1.Settings.MaxDevicesPerGateway))
                        Exit Sub
                    End If



                    Dim bAddressIsUsed As Boolean

                    If EventTextMapper.MasterPanel1.AddressIsInUse(Convert.ToUInt32(txtoskInsertPointAddress.Text, 16)) Then
                        MessageBox.Show(EventTextMapper.msgAddressInUse)
                        txtoskInsertPointAddress.BackColor = Color.Orange
                        txtoskInsertPointAddress.Focus()
                        txtoskInsertPointAddress.SelectAll()
                        bAddressIsUsed = True
                        Exit Sub
                    End If

                    If cboxInsertPointSelectModel.SelectedIndex > -1 And cboxInsertPointSelectGateway.SelectedIndex > -1 And Not bAddressIsUsed Then

                        Dim name As String
                        If txtoskInsertPointName.Text = frmMain_scancommaddress Or EventTextMapper.IsBlank(txtoskInsertPointName.Text) Then
                            name = frmMain_scanwio & txtoskInsertPointAddress.Text
                        Else
                            name = Trim(txtoskInsertPointName.Text)
                        End If


                        Dim wio As WirelessIO = WirelessIO.CreateNewWirelessIO(ParentGw)
                        wio.Address = Convert.ToUInt32(txtoskInsertPointAddress.Text, 16)
                        wio.Name = name
                        wio.Registered = chkInsertPointInstalled.Checked

                        wio.Model = New WirelessIOModel
                        wio.Model.Code = cboxInsertPointSelectModel.SelectedItem.ToString()

                        Dim wiofound As WirelessIOModel = New WirelessIOModel
                        wiofound = EventTextMapper.WirelessIOModels.Find(Function(s) s.Code = cboxInsertPointSelectModel.SelectedItem.ToString())

                        If wiofound IsNot Nothing Then
                            wio.Model = wiofound
                        End If

                        AddWirelessIOToGateway(ParentGw, wio, showFeedback)


                    End If
                End If
        End Select

    End Sub

    ''' <summary>
    ''' Val reads only a leading number, so an empty box, "abc" and "0" all yield 0 and are reset to
    ''' 400, while "12px" yields 12 and stays. The integer 400 is implicitly converted to the text
    ''' "400".
    ''' </summary>
    Private Sub OnCustomWidthLeave(sender As Object, e As EventArgs) Handles txtoskInsertFloorPlanCustomWidth.Leave

        If Val(txtoskInsertFloorPlanCustomWidth.Text) = 0 Then
            txtoskInsertFloorPlanCustomWidth.Text = 400
        End If

    End Sub

    ''' <summary>
    ''' Edits an existing luminaire in place. Model, zone, name, address and gateway are all checked
    ''' before anything is touched, so a rejected edit leaves both the object and the gateway lists
    ''' unchanged.
    ''' </summary>
    Private Sub AddLuminaire(lum As WLessLuminaire)
        Dim lumSource As WLessLuminaire
        lumSource = lum

        If cboxInsertPointSelectModel.SelectedIndex < 0 Then
            MessageBox.Show(EventTextMapper.msgsellum, EventTextMapper.titleError, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If

        Dim name As String

        Dim LumModel As LuminaireModel
        ' Here a model code missing from LumModels is an error. The new-luminaire path above
        ' instead keeps a placeholder model holding that code.
        Dim LumModelFound As LuminaireModel = EventTextMapper.LumModels.Find(Function(q) q.Code = cboxInsertPointSelectModel.SelectedItem)
        If LumModelFound IsNot Nothing Then
            If LumModel Is Nothing Then
                LumModel = LumModelFound
            ElseIf LumModel IsNot LumModelFound Then
                LumModel = LumModelFound
            End If
        Else
            MessageBox.Show(EventTextMapper.msgLumModelNotFound, EventTextMapper.titleError, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If

        If cboxInsertPointSelectZone.SelectedIndex < 0 Then
            MessageBox.Show(EventTextMapper.msgselzone, EventTextMapper.titleError, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If
        ' CInt parses the zone item, and the result is stored as UInteger. A negative zone value
        ' would throw when converted.
        Dim zone As UInteger = CInt(cboxInsertPointSelectZone.SelectedItem)

#Region "Name Validation"
        Dim nametxt As String = txtoskInsertPointName.Text.Trim

        ' The 1–20 character rule applies only when the name was changed. An unchanged name is
        ' accepted as it is; for example, a 25-character name already on the device passes, but
        ' typing a new 21-character one is rejected.
        If Not lumSource.Name = nametxt Then
            If Not (nametxt.Length > 0 And nametxt.Length < 21) Then
                MessageBox.Show(EventTextMapper.msgNameError, EventTextMapper.titleError, MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            End If
        End If
        name = nametxt

#End Region

        Dim installed As Boolean = chkInsertPointInstalled.Checked

#Region "Address Validation"
        Dim addresstxt As String = txtoskInsertPointAddress.Text.Trim

        If addresstxt.Length <> 8 Then
            MessageBox.Show(EventTextMapper.msgAddAddress, EventTextMapper.titleError, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If

        ' The in-use check is skipped when the address is unchanged. Otherwise the device's own
        ' entry would make its current address count as taken.
        If Not lumSource.Address = Convert.ToUInt32(addresstxt, 16) Then
            If EventTextMapper.MasterPanel1.AddressIsInUse(Convert.ToUInt32(addresstxt, 16)) Then
                MessageBox.Show(EventTextMapper.msgAddressInUse)

                Me.txtoskInsertPointAddress.BackColor = Color.Orange
                Me.txtoskInsertPointAddress.Focus()
                Me.txtoskInsertPointAddress.SelectAll()
                Exit Sub
            End If
        End If

        Dim addres As UInteger = Convert.ToUInt32(addresstxt, 16)

#End Region

#Region "Gateway Validation"
        If cboxInsertPointSelectGateway.SelectedIndex < 0 Then
            MessageBox.Show(EventTextMapper.msgGatewayNotSet, EventTextMapper.titleError, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If

        Dim gw As Gateway = EventTextMapper.MasterPanel1.Gateways.Find(Function(q) q.Name = cboxInsertPointSelectGateway.SelectedItem)
        If gw Is Nothing Then
            MessageBox.Show(EventTextMapper.msgSelectedGwayNotExists, EventTextMapper.titleError, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If

#End Region

        EventTextMapper.PersistentStatusManager1.Suspend()

        For Each g In EventTextMapper.MasterPanel1.Gateways
            g.WLessLuminairies.RemoveAll(AddressOf lum.SameAddress)
        Next

        EventTextMapper.PersistentStatusManager1.Release()


        Dim notes As String = txtoskInsertPointNotes.Text.Trim

#Region " set param equal to local machine copy of lum "

        lumSource.Address = addres
        lumSource.Name = name
        lumSource.Zone = zone
        lumSource.Model = LumModel
        lumSource.Registered = installed
        ' Only the luminaire edit path resets debounce counters; the wireless IO and extender
        ' paths do not.
        lumSource.ResetDebounceCounters()
        lumSource.Notes = notes
#End Region

        gw.WLessLuminairies.Add(lumSource)

        ' Clearing the Tag means the next apply is treated as a new-device insert, not another
        ' edit of this object.
        tabInsertPoint.Tag = Nothing
        ShowLuminairesListTab()
        ResetFilterLabelColors(ovlLuminairesLumsSum)
        ' Redraws the luminaire list with no filter, passing frmMain_scancommaddress as the search
        ' text.
        FilterLuminairesBySearch(LuminaireFilter.None, frmMain_scancommaddress)
    End Sub

    ''' <summary>
    ''' Follows AddLuminaire's steps for a wireless IO unit, with no zone, notes or debounce reset.
    ''' Its removal loop has no Suspend/Release of its own; the call from ApplyInsertPoint supplies
    ''' that bracket.
    ''' </summary>
    Private Sub AddWirelessIO(wio As WirelessIO)
        Dim wioSource As WirelessIO
        wioSource = wio

        If cboxInsertPointSelectModel.SelectedIndex < 0 Then
            MessageBox.Show(EventTextMapper.msgPleaseSelectAnExtender, EventTextMapper.titleError, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If

        Dim name As String

        Dim WiofoundModel As WirelessIOModel
        ' The selected code must exist in WirelessIOModels; otherwise msgWirelessIOModelNotFound
        ' is shown and nothing changes.
        Dim WiofoundModelFound As WirelessIOModel = EventTextMapper.WirelessIOModels.Find(Function(q) q.Code = cboxInsertPointSelectModel.SelectedItem)
        If WiofoundModelFound IsNot Nothing Then
            If WiofoundModel Is Nothing Then
                WiofoundModel = WiofoundModelFound
            ElseIf WiofoundModel IsNot WiofoundModelFound Then
                WiofoundModel = WiofoundModelFound
            End If
        Else
            MessageBox.Show(EventTextMapper.msgWirelessIOModelNotFound, EventTextMapper.titleError, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If

#Region "Name Validation"
        Dim nametxt As String = txtoskInsertPointName.Text.Trim

        ' As for luminaires, the 1–20 character limit is enforced only when the name differs from
        ' the current one.
        If wioSource.Name <> nametxt Then
            If Not (nametxt.Length > 0 And nametxt.Length < 21) Then
                MessageBox.Show(EventTextMapper.msgNameError, EventTextMapper.titleError, MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            End If
        End If
        name = nametxt

#End Region

        Dim installed As Boolean = chkInsertPointInstalled.Checked

#Region "Address Validation"
        Dim addresstxt As String = txtoskInsertPointAddress.Text.Trim

        If addresstxt.Length <> 8 Then
            MessageBox.Show(EventTextMapper.msgAddAddress, EventTextMapper.titleError, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If

        ' The in-use check is skipped for an unchanged address, so the unit's own address is not
        ' reported as taken.
        If wioSource.Address <> Convert.ToUInt32(addresstxt, 16) Then
            If EventTextMapper.MasterPanel1.AddressIsInUse(Convert.ToUInt32(addresstxt, 16)) Then
                MessageBox.Show(EventTextMapper.msgAddressInUse)

                Me.txtoskInsertPointAddress.BackColor = Color.Orange
                Me.txtoskInsertPointAddress.Focus()
                Me.txtoskInsertPointAddress.SelectAll()
                Exit Sub
            End If
        End If

        Dim addres As UInteger = Convert.ToUInt32(addresstxt, 16)

#End Region

#Region "Gateway Validation"
        If cboxInsertPointSelectGateway.SelectedIndex < 0 Then
            MessageBox.Show(EventTextMapper.msgGatewayNotSet, EventTextMapper.titleError, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If

        Dim gw As Gateway = EventTextMapper.MasterPanel1.Gateways.Find(Function(q) q.Name = cboxInsertPointSelectGateway.SelectedItem)
        If gw Is Nothing Then
            MessageBox.Show(EventTextMapper.msgSelectedGwayNotExists, EventTextMapper.titleError, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If

#End Region

        ' Runs before the address is rewritten, so every wireless IO carrying the old address is
        ' dropped from all gateways, this one included. It is then re-added to the selected
        ' gateway.
        For Each g In EventTextMapper.MasterPanel1.Gateways
            g.WirelessIOs.RemoveAll(AddressOf wio.SameAddress)
        Next

#Region " set param equal to local machine copy of lum "

        wioSource.Address = addres
        wioSource.Name = name
        wioSource.Model = WiofoundModel
        wioSource.Registered = installed
#End Region

        ' The unit is appended to the end of the chosen gateway's WirelessIOs list.
        gw.WirelessIOs.Add(wioSource)
        tabInsertPoint.Tag = Nothing
        ShowOtherDevicesTab()
    End Sub

    ''' <summary>
    ''' Follows AddWirelessIO step for step, but works on the Extenders lists and the ExtenderModels
    ''' catalogue.
    ''' </summary>
    Private Sub AddExtender(wlio As Extender)
        Dim wlioSource As Extender
        wlioSource = wlio

        If cboxInsertPointSelectModel.SelectedIndex < 0 Then
            MessageBox.Show(EventTextMapper.msgPleaseSelectAnExtender, EventTextMapper.titleError, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If

        Dim name As String

        Dim WlioFoundModel As ExtenderModel
        ' The selected code must exist in ExtenderModels; otherwise msgExtenderModelNotFound is
        ' shown and the edit stops.
        Dim WlioFoundModelFound As ExtenderModel = EventTextMapper.ExtenderModels.Find(Function(q) q.Code = cboxInsertPointSelectModel.SelectedItem)
        If WlioFoundModelFound IsNot Nothing Then
            If WlioFoundModel Is Nothing Then
                WlioFoundModel = WlioFoundModelFound
            ElseIf WlioFoundModel IsNot WlioFoundModelFound Then
                WlioFoundModel = WlioFoundModelFound
            End If
        Else
            MessageBox.Show(EventTextMapper.msgExtenderModelNotFound, EventTextMapper.titleError, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If

#Region "Name Validation"
        Dim nametxt As String = txtoskInsertPointName.Text.Trim

        If wlioSource.Name <> nametxt Then
            If Not (nametxt.Length > 0 And nametxt.Length < 21) Then
                MessageBox.Show(EventTextMapper.msgNameError, EventTextMapper.titleError, MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            End If
        End If
        name = nametxt

#End Region

        Dim installed As Boolean = chkInsertPointInstalled.Checked

#Region "Address Validation"
        Dim addresstxt As String = txtoskInsertPointAddress.Text.Trim

        If addresstxt.Length <> 8 Then
            MessageBox.Show(EventTextMapper.msgAddAddress, EventTextMapper.titleError, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If

        ' The in-use check is skipped for an unchanged address, since the extender's own entry
        ' would otherwise block it.
        If wlioSource.Address <> Convert.ToUInt32(addresstxt, 16) Then
            If EventTextMapper.MasterPanel1.AddressIsInUse(Convert.ToUInt32(addresstxt, 16)) Then
                MessageBox.Show(EventTextMapper.msgAddressInUse)

                Me.txtoskInsertPointAddress.BackColor = Color.Orange
                Me.txtoskInsertPointAddress.Focus()
                Me.txtoskInsertPointAddress.SelectAll()
                Exit Sub
            End If
        End If

        Dim addres As UInteger = Convert.ToUInt32(addresstxt, 16)

#End Region

#Region "Gateway Validation"
        If cboxInsertPointSelectGateway.SelectedIndex < 0 Then
            MessageBox.Show(EventTextMapper.msgGatewayNotSet, EventTextMapper.titleError, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If

        Dim gw As Gateway = EventTextMapper.MasterPanel1.Gateways.Find(Function(q) q.Name = cboxInsertPointSelectGateway.SelectedItem)
        If gw Is Nothing Then
            MessageBox.Show(EventTextMapper.msgSelectedGwayNotExists, EventTextMapper.titleError, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If

#End Region


        For Each g In EventTextMapper.MasterPanel1.Gateways
            g.Extenders.RemoveAll(AddressOf wlio.SameAddress)
        Next

#Region " set param equal to local machine copy of lum "

        wlioSource.Address = addres
        wlioSource.Name = name
        wlioSource.Model = WlioFoundModel
        wlioSource.Registered = installed
#End Region

        gw.Extenders.Add(wlioSource)
        ' Clearing the Tag means the next apply inserts a new device, not another edit of this
        ' extender.
        tabInsertPoint.Tag = Nothing
        ShowOtherDevicesTab()
    End Sub

    ''' <summary>
    ''' Like the width handler: an empty, zero or non-numeric height is replaced with 400 when the
    ''' box loses focus.
    ''' </summary>
    Private Sub OnCustomHeightLeave(sender As Object, e As EventArgs) Handles txtoskInsertFloorPlanCustomHeight.Leave

        If Val(txtoskInsertFloorPlanCustomHeight.Text) = 0 Then
            txtoskInsertFloorPlanCustomHeight.Text = 400
        End If

    End Sub

End Class
End Namespace
