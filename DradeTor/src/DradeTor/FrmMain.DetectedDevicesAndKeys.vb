' Processes devices reported by gateways and applies a few main-form UI rules.
' HandleDetectedDevice is the entry point for a detection event. It moves to the UI thread and
' rejects a full gateway. If auto detection is running, it re-homes the device on the reporting
' gateway as registered and lists it in the auto detection grid; otherwise it adds the device as
' unregistered, but only when no gateway knows its address yet. Extenders, wireless IOs and
' luminaires follow the same pattern, and luminaires also need a known model code from their
' status object. HandleMainKeyDown turns Enter and Escape into button clicks with help from
' GetFocusableControls, and BlockRestrictedTabs cancels tab changes for simple users.
Imports System.Runtime.InteropServices.Marshal
Imports NamedPipeWrapper
Imports System.Security.Permissions
Imports DGVPrinterHelper
Imports System.Drawing.Printing
Imports App

Namespace DradeTor
Partial Public Class FrmMain
    Inherits System.Windows.Forms.Form

#Region "Class Variables"

#End Region

#Region "Form Variables"

    'Auto Detection Tab

#End Region

#Region "Form Controls"

#End Region

#Region "Auxiliary Form Procedures"

    'To Optimize Memory Usage, Set Working Size to minimum

#End Region

#Region "Form Main Procedures"

    ''' <summary>
    ''' ch is the device address, ci its point type and cj its status object; only the luminaire
    ''' branches read cj. New device objects are always created for cg, and each AddXToGateway call
    ''' passes False as its third argument. Any exception is shown as a toast and logged instead of
    ''' reaching the caller.
    ''' </summary>
    Private Sub HandleDetectedDevice(cg As Gateway, ch As UInt32, ci As GenDef.PointType, cj As Object)
        Try
            ' Detection events can arrive off the UI thread. Invoke runs this method again on the
            ' form's thread with the same four arguments and blocks the caller until it returns,
            ' so the grid, the label and the device lists are only changed on the UI thread.
            If Me.InvokeRequired Then
                Me.Invoke(New NotRegisteredLuminDetectedEventHandler(AddressOf HandleDetectedDevice), cg, ch, ci, cj)
            Else

                ' This check runs first, so a full gateway rejects the report in both modes, even
                ' for an address it already holds. The toast puts the gateway name between two
                ' localized fragments and ends with the MaxDevicesPerGateway setting.
                If cg.GatewayReachedMaximumDevices Then
                    ShowToast(GetKey("Gateway_ReachMaxDevices") & cg.Name & GetKey("Gateway_ReachMaxDevices2") & EventTextMapper.MasterPanel1.Settings.MaxDevicesPerGateway)
                    Return
                End If

                'Checks if detected point is already added to the auto detection list, if not add it to the list
                If autoDetectionRunning Then

                    'See if it is already on the list
                    If autoDetectionDevicesList.FindIndex(Function(ds) As Boolean
                                                              ' Two entries are the same device when their
                                                              ' addresses match. The same test is used for every
                                                              ' lookup below.
                                                              Return ds.Address = ch
                                                          End Function) < 0 Then

                        'Not found on the list, so add it

                        If ci = GenDef.PointType.Extender Then

                            'Check if device exists, if yes , remove it so it can be added to the correct gateway again
                            For Each cl In EventTextMapper.MasterPanel1.Gateways
                                Dim cm As Extender = cl.Extenders.Find(Function(ct) As Boolean
                                                                           Return ct.Address = ch
                                                                       End Function)
                                ' Every gateway is searched, not only cg, so an extender that now
                                ' reports through another gateway is taken off its old one before
                                ' a new object is built for cg. Its timeout timer is stopped
                                ' before the object leaves the list.
                                If cm IsNot Nothing Then
                                    cm.tmrIncrementTimeoutCounter.Stop()
                                    EventTextMapper.PersistentStatusManager1.Suspend()
                                    cl.Extenders.Remove(cm)
                                    EventTextMapper.PersistentStatusManager1.Release()
                                End If
                            Next

                            ' In this mode the device is added as registered, unlike the branch
                            ' used when auto detection is off. The model is the one with code
                            ' c_DEFAULT_NEW_EXTENDER, or Nothing if no such model exists.
                            Dim tmpExtender As Extender = Extender.CreateNewExtender(cg)
                            tmpExtender.Address = ch
                            tmpExtender.Name = ch.ToString(JustValuesAddressFormat)
                            tmpExtender.Registered = True
                            tmpExtender.Model = EventTextMapper.ExtenderModels.Find(Function(gt) gt.Code = c_DEFAULT_NEW_EXTENDER)
                            AddExtenderToGateway(cg, tmpExtender, False)

                            ' The grid row mirrors the new device, and Tag holds the device object
                            ' itself to tie the row to it. The ?. operators pass Nothing for the
                            ' type and model text when Status or Model is not set.
                            Dim newRow As New DataGridViewRow()
                            newRow.CreateCells(Me.dgvAutoDetected)
                            newRow.Cells(Col_AutoDetectedName.Index).Value = tmpExtender.Name
                            newRow.Cells(Col_AutoDetectedType.Index).Value = EventTextMapper.GetPointTypeTextByLanguage(tmpExtender.Status?.Module_Type, SettingsModule.Settings.Language)
                            newRow.Cells(Col_AutoDetectedModel.Index).Value = tmpExtender.Model?.Code
                            newRow.Height = dgvAutoDetected.RowTemplate.Height
                            newRow.Tag = tmpExtender

                            Dim intFirstDisplayedRowIndex As Integer
                            Dim intNDisplayedRows As Integer
                            'Find out, if we have to scroll to latest row, if we are already scrolled to down
                            intFirstDisplayedRowIndex = dgvAutoDetected.FirstDisplayedScrollingRowIndex
                            intNDisplayedRows = dgvAutoDetected.DisplayedRowCount(True)
                            ' Both indexes are read before the row is added. For example, with
                            ' rows 10 to 14 shown and 15 rows in total, the last visible index is
                            ' 10 + 5 - 1 = 14 and the last row index is also 14, so the view is at
                            ' the bottom.
                            Dim intLastVisibleRowIndex As Integer = intFirstDisplayedRowIndex + intNDisplayedRows - 1
                            Dim intLastRowIndex As Integer = dgvAutoDetected.RowCount - 1

                            'Add row
                            dgvAutoDetected.Rows.Add(newRow)


                            ' The view moves down only when it was at the bottom. In the example,
                            ' the first row goes from 10 to 11, so rows 11 to 15 show and the new
                            ' row 15 is in view. A user who has scrolled up keeps their position.
                            If intLastVisibleRowIndex = intLastRowIndex Then
                                'Scroll to last row
                                dgvAutoDetected.FirstDisplayedScrollingRowIndex = intFirstDisplayedRowIndex + 1
                            End If

                            ' The integer count is converted to text implicitly. It counts every
                            ' grid row, including rows added by earlier detections.
                            lblAutoDetectionTotalFoundValue.Text = dgvAutoDetected.Rows.Count

                        ElseIf ci = GenDef.PointType.WirelessIO Then


                            'Check if device exists, if yes , remove it so it can be added to the correct gateway again
                            For Each cl In EventTextMapper.MasterPanel1.Gateways
                                Dim cm As WirelessIO = cl.WirelessIOs.Find(Function(ct) As Boolean
                                                                               Return ct.Address = ch
                                                                           End Function)
                                If cm IsNot Nothing Then
                                    cm.tmrIncrementTimeoutCounter.Stop()


                                    EventTextMapper.PersistentStatusManager1.Suspend()
                                    cl.WirelessIOs.Remove(cm)
                                    EventTextMapper.PersistentStatusManager1.Release()
                                End If
                            Next

                            ' Same steps as the extender branch, using the wireless IO lists and
                            ' factory and the default model code c_DEFAULT_NEW_WIRELESSIO.
                            Dim tmpWirelessIO As WirelessIO = WirelessIO.CreateNewWirelessIO(cg)
                            tmpWirelessIO.Address = ch
                            tmpWirelessIO.Name = ch.ToString(JustValuesAddressFormat)
                            tmpWirelessIO.Registered = True
                            tmpWirelessIO.Model = EventTextMapper.WirelessIOModels.Find(Function(wl) wl.Code = c_DEFAULT_NEW_WIRELESSIO)
                            AddWirelessIOToGateway(cg, tmpWirelessIO, False)

                            Dim newRow As New DataGridViewRow()
                            newRow.CreateCells(Me.dgvAutoDetected)
                            newRow.Cells(Col_AutoDetectedName.Index).Value = tmpWirelessIO.Name
                            newRow.Cells(Col_AutoDetectedType.Index).Value = EventTextMapper.GetPointTypeTextByLanguage(tmpWirelessIO.Status?.Module_Type, SettingsModule.Settings.Language)
                            newRow.Cells(Col_AutoDetectedModel.Index).Value = tmpWirelessIO.Model?.Code
                            newRow.Height = dgvAutoDetected.RowTemplate.Height
                            newRow.Tag = tmpWirelessIO

                            Dim intFirstDisplayedRowIndex As Integer
                            Dim intNDisplayedRows As Integer
                            'Find out, if we have to scroll to latest row, if we are already scrolled to down
                            intFirstDisplayedRowIndex = dgvAutoDetected.FirstDisplayedScrollingRowIndex
                            intNDisplayedRows = dgvAutoDetected.DisplayedRowCount(True)
                            Dim intLastVisibleRowIndex As Integer = intFirstDisplayedRowIndex + intNDisplayedRows - 1
                            Dim intLastRowIndex As Integer = dgvAutoDetected.RowCount - 1

                            'Add row
                            dgvAutoDetected.Rows.Add(newRow)


                            If intLastVisibleRowIndex = intLastRowIndex Then
                                'Scroll to last row
                                dgvAutoDetected.FirstDisplayedScrollingRowIndex = intFirstDisplayedRowIndex + 1
                            End If

                            lblAutoDetectionTotalFoundValue.Text = dgvAutoDetected.Rows.Count

                        Else

                            ' The luminaire branch is the only one that reads cj. The model code
                            ' in the status decides whether the device is accepted and which model
                            ' it gets.
                            Dim actualLumStatus As LuminaireStatus = TryCast(cj, LuminaireStatus)

                            'Check if the detected Luminaire has a model correctly identified, if not dont show it
                            If EventTextMapper.LumModels.Find(Function(lm) lm.Code = actualLumStatus.Luminary_Model) Is Nothing Then
                                ' The rejection here is a modal MessageBox. It holds this handler,
                                ' and so the Invoke caller, until it is closed. The non-running
                                ' branch reports the same case with a toast instead.
                                MessageBox.Show(String.Format(GetKey("Message_Wrong_model_id_detected"), ch.ToString(JustValuesAddressFormat), actualLumStatus.Luminary_Model))
                                Return
                            End If

                            'Check if device exists, if yes , remove it so it can be added to the correct gateway again
                            For Each cl In EventTextMapper.MasterPanel1.Gateways
                                Dim cm As WLessLuminaire = cl.WLessLuminairies.Find(Function(ct) As Boolean
                                                                                        Return ct.Address = ch
                                                                                    End Function)
                                If cm IsNot Nothing Then
                                    cm.tmrIncrementTimeoutCounter.Stop()
                                    EventTextMapper.PersistentStatusManager1.Suspend()
                                    cl.WLessLuminairies.Remove(cm)
                                    EventTextMapper.PersistentStatusManager1.Release()
                                End If
                            Next

                            'Luminaire is not on the list, so add it
                            Dim tmpWLessLuminaire As WLessLuminaire = WLessLuminaire.CreateNewLuminaire(cg)
                            tmpWLessLuminaire.Address = ch
                            ' Zone is set to 1 for every new luminaire, in both modes.
                            tmpWLessLuminaire.Zone = 1
                            tmpWLessLuminaire.Name = ch.ToString(JustValuesAddressFormat)
                            tmpWLessLuminaire.Registered = True

                            ' The reported model is looked up again and kept. It cannot be Nothing
                            ' here, because the check above returns early for unknown codes.
                            tmpWLessLuminaire.Model = EventTextMapper.LumModels.Find(Function(lm) lm.Code = actualLumStatus.Luminary_Model)
                            AddLuminaireToGateway(cg, tmpWLessLuminaire, False)

                            Dim newRow As New DataGridViewRow()
                            newRow.CreateCells(Me.dgvAutoDetected)
                            newRow.Cells(Col_AutoDetectedName.Index).Value = tmpWLessLuminaire.Name
                            newRow.Cells(Col_AutoDetectedType.Index).Value = EventTextMapper.GetPointTypeTextByLanguage(tmpWLessLuminaire.Status?.Module_Type, SettingsModule.Settings.Language)
                            ' The model code passes through ToStandardLabel and then
                            ' ToLocalizedLabel before display, whereas extender and wireless IO
                            ' rows show the raw code.
                            newRow.Cells(Col_AutoDetectedModel.Index).Value = EventTextMapper.ToLocalizedLabel(EventTextMapper.ToStandardLabel(tmpWLessLuminaire.Model?.Code))
                            newRow.Height = dgvAutoDetected.RowTemplate.Height
                            newRow.Tag = tmpWLessLuminaire

                            Dim intFirstDisplayedRowIndex As Integer
                            Dim intNDisplayedRows As Integer
                            'Find out, if we have to scroll to latest row, if we are already scrolled to down
                            intFirstDisplayedRowIndex = dgvAutoDetected.FirstDisplayedScrollingRowIndex
                            intNDisplayedRows = dgvAutoDetected.DisplayedRowCount(True)
                            Dim intLastVisibleRowIndex As Integer = intFirstDisplayedRowIndex + intNDisplayedRows - 1
                            Dim intLastRowIndex As Integer = dgvAutoDetected.RowCount - 1

                            'Add row
                            dgvAutoDetected.Rows.Add(newRow)

                            If intLastVisibleRowIndex = intLastRowIndex Then
                                'Scroll to last row
                                dgvAutoDetected.FirstDisplayedScrollingRowIndex = intFirstDisplayedRowIndex + 1
                            End If

                            lblAutoDetectionTotalFoundValue.Text = dgvAutoDetected.Rows.Count

                        End If

                    End If


                Else

                    'Autodetection is not running

                    'Check If device already exists on panel
                    If ci = GenDef.PointType.Extender Then
                        'Check if device exists
                        Dim blnExists As Boolean = False
                        ' With auto detection off, a device already present on any gateway stays
                        ' where it is and nothing is shown. Only unknown addresses are added to
                        ' cg, and no grid row is created for them. The first gateway holding the
                        ' address sets blnExists, and Exit For ends the scan there.
                        For Each cl In EventTextMapper.MasterPanel1.Gateways
                            Dim cm As Integer = cl.Extenders.FindIndex(Function(ct) As Boolean
                                                                           Return ct.Address = ch
                                                                       End Function)
                            If cm > -1 Then
                                blnExists = True
                                Exit For
                            End If
                        Next

                        If blnExists = False Then
                            'New Device
                            Dim tmpExtender As Extender = Extender.CreateNewExtender(cg)
                            tmpExtender.Address = ch
                            tmpExtender.Name = ch.ToString(JustValuesAddressFormat)
                            ' Unlike the auto detection branch, the device is added as
                            ' unregistered, and the auto detection grid and count label are left
                            ' untouched.
                            tmpExtender.Registered = False
                            tmpExtender.Model = EventTextMapper.ExtenderModels.Find(Function(gt) gt.Code = c_DEFAULT_NEW_EXTENDER)

                            Dim newDev_ext_model As New ExtenderModel
                            newDev_ext_model = EventTextMapper.ExtenderModels.Find(Function(ex) ex.Code = c_DEFAULT_NEW_EXTENDER)
                            If newDev_ext_model IsNot Nothing Then
                                tmpExtender.Model = newDev_ext_model
                            End If

                            AddExtenderToGateway(cg, tmpExtender, False)
                        End If
                    ElseIf ci = GenDef.PointType.WirelessIO Then
                        'Check if device exists
                        Dim blnExists As Boolean = False
                        For Each cl In EventTextMapper.MasterPanel1.Gateways
                            Dim cm As Integer = cl.WirelessIOs.FindIndex(Function(ct) As Boolean
                                                                             Return ct.Address = ch
                                                                         End Function)
                            If cm > -1 Then
                                blnExists = True
                                Exit For
                            End If
                        Next

                        If blnExists = False Then
                            'New Device
                            Dim tmpWirelessIO As WirelessIO = WirelessIO.CreateNewWirelessIO(cg)
                            tmpWirelessIO.Address = ch
                            tmpWirelessIO.Name = ch.ToString(JustValuesAddressFormat)
                            tmpWirelessIO.Registered = False
                            tmpWirelessIO.Model = EventTextMapper.WirelessIOModels.Find(Function(wl) wl.Code = c_DEFAULT_NEW_WIRELESSIO)

                            Dim newDev_ext_model As New WirelessIOModel
                            newDev_ext_model = EventTextMapper.WirelessIOModels.Find(Function(wl) wl.Code = c_DEFAULT_NEW_WIRELESSIO)
                            If newDev_ext_model IsNot Nothing Then
                                tmpWirelessIO.Model = newDev_ext_model
                            End If

                            AddWirelessIOToGateway(cg, tmpWirelessIO, False)
                        End If

                    Else
                        'Luminaire
                        Dim actualLumStatus As LuminaireStatus = TryCast(cj, LuminaireStatus)
                        'Check if device exists
                        Dim blnExists As Boolean = False
                        For Each cl In EventTextMapper.MasterPanel1.Gateways
                            Dim cm As Integer = cl.WLessLuminairies.FindIndex(Function(ct) As Boolean
                                                                                  Return ct.Address = ch
                                                                              End Function)
                            If cm > -1 Then
                                blnExists = True
                                Exit For
                            End If
                        Next

                        ' Unknown model codes are rejected with a toast before any object is
                        ' created, so cg never receives a luminaire whose reported model is
                        ' unrecognised.
                        If blnExists = False Then
                            'New Device
                            If EventTextMapper.LumModels.Find(Function(lm) lm.Code = actualLumStatus.Luminary_Model) Is Nothing Then
                                ShowToast(GetKey("New_Luminaires_wrong_model"))
                                Return
                            End If
                            Dim tmpWLessLuminaire As WLessLuminaire = WLessLuminaire.CreateNewLuminaire(cg)
                            tmpWLessLuminaire.Address = ch
                            tmpWLessLuminaire.Zone = 1
                            tmpWLessLuminaire.Name = ch.ToString(JustValuesAddressFormat)
                            tmpWLessLuminaire.Registered = False
                            tmpWLessLuminaire.Model = EventTextMapper.LumModels.Find(Function(ls) ls.Code = actualLumStatus.Luminary_Model)
                            ' The check above passed, so this condition is true. The reported
                            ' model is then replaced by the model with code c_DEFAULT_NEW_LUM when
                            ' one exists. An unregistered luminaire therefore carries the default
                            ' model and keeps the reported one only if no default is defined,
                            ' whereas the auto detection branch keeps the reported model.
                            If tmpWLessLuminaire.Model IsNot Nothing Then
                                Dim newDev_lum_model As New LuminaireModel
                                newDev_lum_model = EventTextMapper.LumModels.Find(Function(lm) lm.Code = c_DEFAULT_NEW_LUM)
                                If newDev_lum_model IsNot Nothing Then
                                    tmpWLessLuminaire.Model = newDev_lum_model
                                End If
                            End If
                            AddLuminaireToGateway(cg, tmpWLessLuminaire, False)
                        End If
                    End If

                End If

            End If
        Catch ex As Exception
            ' The toast shows only the message. The log entry in ApplicationErrors adds the stack
            ' trace after StackTraceBlockSeparator.
            ShowToast(ex.Message)
            EventTextMapper.LogWriter1.WriteToErrorsLog(ApplicationErrors, ex.Message & StackTraceBlockSeparator & ex.StackTrace)
        End Try
    End Sub

    ''' <summary>
    ''' Only Enter and Escape are acted on; other keys do nothing. Any exception is swallowed, so a
    ''' key press never shows an error.
    ''' </summary>
    Private Sub HandleMainKeyDown(cg As Object, ch As KeyEventArgs) Handles Me.KeyDown
        Try
            If ch.KeyCode = Keys.Enter Then
                ' Select Case True runs the first Case whose expression is True. Only the admin
                ' login tab has an Enter action.
                Select Case True
                    Case tbcMainTabs.SelectedTab Is tabAdminLogin
                        btnAdminLoginLogin.PerformClick()
                End Select
            ElseIf ch.KeyCode = Keys.Escape Then
                'HardCoded to close opened forms
                Dim tmpListOfCurrentForms As List(Of Control)
                ' Escape clicks the first Button in the list collected from the selected tab,
                ' whatever that button does. If the list holds no Button, nothing happens.
                tmpListOfCurrentForms = GetFocusableControls(Me.tbcMainTabs.SelectedTab)
                Dim formExists As Control = tmpListOfCurrentForms.Find(Function(ac) TypeOf ac Is Button)
                If formExists IsNot Nothing Then
                    Dim formCloseButton As Button = TryCast(formExists, Button)
                    If formCloseButton IsNot Nothing Then
                        formCloseButton.PerformClick()
                    End If
                End If
            End If

        Catch ex As Exception
            'Do nothing
        End Try
    End Sub

    ''' <summary>
    ''' Walks cg's controls in tab order and returns the children of each visited control, not the
    ''' visited controls themselves, so a control with no children adds nothing. The list follows
    ''' the tab order of those parents, and it is empty when nothing is visited.
    ''' </summary>
    Private Function GetFocusableControls(cg As Control) As List(Of Control)
        ' Passing cg itself as the start control yields its first control in tab order.
        Dim nextControl As Control = cg.GetNextControl(cg, True)
        Dim allControlsList As New List(Of Control)
        Do Until nextControl Is Nothing
            ' Only direct children are added. Deeper levels appear only if the tab-order walk
            ' visits their parents.
            For Each tC As Control In nextControl.Controls
                allControlsList.Add(tC)
            Next
            ' The GetNextControl of cg is used here, so the walk stays within cg's tab order. It
            ' ends when no further control exists.
            nextControl = cg.GetNextControl(nextControl, True)
        Loop

        ' The caller searches this list for its first Button, so the order of entries decides
        ' which button Escape clicks.
        Return allControlsList
    End Function

    'Evaluate which tabs can be seen and which not 
    Private Sub BlockRestrictedTabs(cg As Object, ch As TabControlCancelEventArgs) Handles tbcMainTabs.Selecting

        ' Only SimpleUser is restricted; other user levels can select every tab.
        If EventTextMapper.MasterPanel1.UserLevel = MasterPanel.UserLevels.SimpleUser Then
            Select Case True
                ' A Case with several comma-separated expressions matches when any one of them is
                ' True, so selecting any listed tab is blocked.
                Case ch.TabPage Is tabInsertGateway,
                        ch.TabPage Is tabInsertPoint,
                        ch.TabPage Is tabInsertFloorPlan,
                        ch.TabPage Is tabSettings,
                        ch.TabPage Is tabFloorPlansReorder,
                        ch.TabPage Is tabFile,
                        ch.TabPage Is tabAllCommands,
                        ch.TabPage Is tabOtherOptions,
                        ch.TabPage Is tabAutoDetection,
                        ch.TabPage Is tabInsertPointSelectType,
                        ch.TabPage Is tabDeviceFunctionSelect,
                        ch.TabPage Is tabWlessNetConfig,
                        ch.TabPage Is tabRSSITester

                    ' Cancelling the Selecting event keeps the current tab selected, so a simple
                    ' user stays on the tab they were already viewing.
                    ch.Cancel = True
            End Select
        End If

    End Sub

#End Region

End Class
End Namespace
