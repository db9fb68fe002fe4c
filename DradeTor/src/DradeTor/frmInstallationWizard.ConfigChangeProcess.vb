' Runs steps 3 to 6 of the installation wizard that moves a gateway and its wireless devices to a
' new network configuration. Step 3 collects the chosen device UIDs into Devices_Uid and passes
' the gateway to step 4 through tabStep4.Tag. Step 4 validates the SID and marks the gateway and
' matching devices as registered. It then shows step 5 and starts a BackgroundWorker whose
' completion handler moves the wizard to step 6. Worker-side progress, ratio and result updates
' reach the labels and grids through Invoke-based helpers that re-enter themselves on the UI
' thread.
Imports System.ComponentModel
Imports DradeTor.GenDef
Imports App
Imports App.EventTextMapper
Imports Support

Namespace DradeTor
Partial Public Class frmInstallationWizard
    Inherits System.Windows.Forms.Form

    Private Sub OnStep3NextClick(sender As Object, e As EventArgs) Handles btnStep3Continue.Click
        ' The gateway travels between wizard steps in each tab's Tag; without it nothing below can
        ' run, so the handler stops after the message.
        Dim tagGateway As Gateway = TryCast(tabStep3.Tag, Gateway)
        If tagGateway Is Nothing Then
            MessageBox.Show(msgGatewayNotSetFailure)
            Exit Sub
        End If
        ' Cleared first so that going back to step 3 and continuing again does not add UIDs twice.
        ' The first cell of each row must be hex text, for example "1A2B" becomes 6699; non-hex
        ' text makes Convert throw.
        Devices_Uid.Clear()
        For Each r As DataGridViewRow In dgvInstallWizardFoundDevices.Rows
            Dim new_uid As UInt32 = Convert.ToUInt32(CStr(r.Cells(0).Value), 16)
            Devices_Uid.Add(new_uid)
        Next
        tbcInstallWizard.SelectedTab = tabStep4
        ' OnStep4NextClick reads the gateway back from this Tag.
        tabStep4.Tag = tagGateway
        Dim gwRow As New DataGridViewRow
        gwRow.CreateCells(dgvInstallWizardTargetGway)
        gwRow.Height = dgvInstallWizardTargetGway.RowTemplate.Height
        gwRow.Tag = tagGateway
        gwRow.Cells(Col_TargetGwayConnType.Index).Value = tagGateway.Model.ConnectionType
        gwRow.Cells(Col_TargetGwayUID.Index).Value = tagGateway.Uid.ToString(AppStrings.JP())
        ' Only SERIAL_FTD2XX and IP fill the address column; any other connection type leaves that
        ' cell empty.
        If tagGateway.ConnType = GatewayConnType.SERIAL_FTD2XX Then
            gwRow.Cells(Col_TargetGwayIPorSerial.Index).Value = tagGateway.FTDI_Serial
        ElseIf tagGateway.ConnType = GatewayConnType.IP Then
            gwRow.Cells(Col_TargetGwayIPorSerial.Index).Value = tagGateway.IP
        End If
        gwRow.Cells(Col_TargetGwayName.Index).Value = tagGateway.Name

        dgvInstallWizardTargetGway.Rows.Add(gwRow)

        txtoskInstallWizardSID.Text = tagGateway.Uid.ToString(AppStrings.JP())
        ' The combo items are compared as Integer, hence the CInt. A channel not in the list falls
        ' back to the first item, so the combo needs at least one item.
        If cboxInstallWizardRfChannel.Items.Contains(CInt(tagGateway.RFChannel)) Then
            cboxInstallWizardRfChannel.SelectedItem = CInt(tagGateway.RFChannel)
        Else
            cboxInstallWizardRfChannel.SelectedIndex = 0
        End If

    End Sub
    Private Sub OnStep4NextClick(sender As Object, e As EventArgs) Handles btnStep4Continue.Click
        Dim tagGateway As Gateway = TryCast(tabStep4.Tag, Gateway)
        If tagGateway Is Nothing Then
            MessageBox.Show(msgGatewayNotSetFailure)
            Exit Sub
        End If
        Dim new_sid_hex As String = txtoskInstallWizardSID.Text.Trim
        ' The SID must be exactly 8 hex digits, for example "0000001F"; Or evaluates both checks.
        If Not IsAllHexDigits(CType(new_sid_hex, Char())) Or Not (new_sid_hex.Length = 8) Then
            MessageBox.Show(msgSIDmustBe8digitHex)
            Exit Sub
        End If
        ' The value is unsigned, so this only rejects "00000000".
        If Convert.ToUInt32(new_sid_hex, 16) <= 0 Then
            MessageBox.Show(msgSIDmustBeGreaterThanZero)
            Exit Sub
        End If

        Dim new_channel_str As String = cboxInstallWizardRfChannel.SelectedItem
        Dim new_channel As UInt32
        Integer.TryParse(new_channel_str, new_channel)
        Dim new_nid_hex As String
        ' The gateway row is added to the main form only on first registration, so repeated runs
        ' do not duplicate it there.
        If Not tagGateway.Registered Then
            tagGateway.Registered = True
            FrmMain.AddGatewayRowToDgvGateways(tagGateway.CreateDgvRow)
        End If
        ' Each UID is matched against luminaires first, then extenders, then wireless IOs. Only
        ' the first match is marked registered, and a UID matching none is skipped.
        For Each d_uid As UInt32 In Devices_Uid 'register devices
            Dim wless_nodes = tagGateway.WLessLuminairies.Find(Function(p) p.Address = d_uid)
            If wless_nodes IsNot Nothing Then
                wless_nodes.Registered = True
            Else
                Dim ext As Extender = tagGateway.Extenders.Find(Function(p) p.Address = d_uid)
                If ext IsNot Nothing Then
                    ext.Registered = True
                Else
                    Dim io As WirelessIO = tagGateway.WirelessIOs.Find(Function(p) p.Address = d_uid)
                    If io IsNot Nothing Then
                        io.Registered = True
                    End If
                End If
            End If
        Next
        Dim netmaster_sid As UInt32 = Convert.ToUInt32(new_sid_hex, 16)
        Dim netmaster_nid As UInt32 = Convert.ToUInt32(new_nid_hex, 16)

        tbcInstallWizard.SelectedTab = tabStep5
        txtInstallWizardSIDDisplay.Text = netmaster_sid.ToString(AppStrings.JP())
        txtInstallWizardRFChannelDisplay.Text = new_channel

        Dim gwRow As New DataGridViewRow
        gwRow.CreateCells(dgvInstallWizardRunningTargetGway)
        gwRow.Height = dgvInstallWizardRunningTargetGway.RowTemplate.Height
        gwRow.Tag = tagGateway
        gwRow.Cells(Col_RunningTargetGwayConnType.Index).Value = tagGateway.Model.ConnectionType
        gwRow.Cells(Col_RunningTargetGwayUID.Index).Value = tagGateway.Uid.ToString(AppStrings.JP())
        If tagGateway.ConnType = GatewayConnType.SERIAL_FTD2XX Then
            gwRow.Cells(Col_RunningTargetGwayIPorSerial.Index).Value = tagGateway.FTDI_Serial
        ElseIf tagGateway.ConnType = GatewayConnType.IP Then
            gwRow.Cells(Col_RunningTargetGwayIPorSerial.Index).Value = tagGateway.IP
        End If
        gwRow.Cells(Col_RunningTargetGwayName.Index).Value = tagGateway.Name
        dgvInstallWizardRunningTargetGway.Rows.Add(gwRow)
        ' The same count is used on both sides, so 12 nodes shows "12", separator, "12" until the
        ' worker reports new text through UpdateRemainingDevicesRatio.
        Dim remaining_devices_num As Integer = tagGateway.Get_Wless_nodes_info(True).Count
        lblRemainingDevicesRatio.Text = remaining_devices_num & AppStrings.RatioSeparator() & remaining_devices_num
        ' Started only after step 5 and its grid are filled, so progress updates land on a visible
        ' page.
        StartWlessNetworkConfigChangeProcess_NEW(tagGateway, new_channel, netmaster_sid, netmaster_nid)

    End Sub
    Private Sub OnFinishClick(sender As Object, e As EventArgs) Handles btnFinishInstallWizard.Click
        ' Set before Close so the flag is already true while the closing events run.
        closedNormally = True
        Me.Close()
    End Sub

    ''' <summary>
    ''' Stores the gateway, channel and SID in form fields for the worker's DoWork code, then
    ''' creates a new cancellable worker for each call.
    ''' </summary>
    Public Sub StartWlessNetworkConfigChangeProcess_NEW(ByRef netmaster_gw As Gateway, new_channel As UInt32, new_sid As UInt32, new_nid As UInt32)

        NewConfigUpdateGW = netmaster_gw
        NewConfigUpdateChannel = new_channel
        NewConfigUpdateSID = new_sid

        NetConfigUpdateWorker = New BackgroundWorker
        NetConfigUpdateWorker.WorkerSupportsCancellation = True
        ' DoWork runs on a thread-pool thread. RunWorkerCompleted is raised on the UI thread when
        ' the worker is started from it.
        AddHandler NetConfigUpdateWorker.DoWork, Sub(sender, e) RunNetConfigUpdate2(sender, e)
        AddHandler NetConfigUpdateWorker.RunWorkerCompleted, AddressOf OnConfigUpdateCompleted
        NetConfigUpdateWorker.RunWorkerAsync()

    End Sub
    ''' <summary>
    ''' Only the error path shows a result here; cancel and success just log. In every case the
    ''' worker is disposed, the status label is reset and step 6 is shown.
    ''' </summary>
    Private Sub OnConfigUpdateCompleted(ByVal sender As Object, ByVal e As RunWorkerCompletedEventArgs)
        Dim w = CType(sender, BackgroundWorker)

        If e.Cancelled Then
            LogWriter1.NetConfigUpdate_Log(AppStrings.MX())
        ElseIf e.Error IsNot Nothing Then
            LogWriter1.NetConfigUpdate_Log(e.Error.Message)
            ShowInstallResult(step6TitleFailed)
        Else
            LogWriter1.NetConfigUpdate_Log(AppStrings.ConfigUpdateCompletedLog())

        End If
        w.Dispose()
        lblConfigChangeProgressStatus.Text = AppStrings.MY()
        tbcInstallWizard.SelectedTab = tabStep6

    End Sub
    Private Sub UpdateProgressStatus(state As NetconfigUpdateState)

        ' Called from the worker thread, it re-invokes itself on the UI thread. Invoke blocks the
        ' worker until the label is set.
        If lblConfigChangeProgressStatus.InvokeRequired Then
            lblConfigChangeProgressStatus.Invoke(New NetconfigStateHandler(AddressOf UpdateProgressStatus), New Object() {state})
        Else
            ' The state is turned into text for the current language setting.
            lblConfigChangeProgressStatus.Text = GetNetconfigUpdateName(state, SettingsModule.Settings.Language)

        End If

    End Sub
    Private Sub UpdateRemainingDevicesRatio(nodes_info As String)

        ' Same marshalling pattern as UpdateProgressStatus, for the ratio label.
        If lblRemainingDevicesRatio.InvokeRequired Then
            lblRemainingDevicesRatio.Invoke(New RatioTextUpdater(AddressOf UpdateRemainingDevicesRatio), New Object() {nodes_info})
        Else
            lblRemainingDevicesRatio.Text = nodes_info

        End If

    End Sub
    ''' <summary>
    ''' A failedList shows the failed-devices grid with one row per node plus a count label. Nothing
    ''' hides both and resets the label text. Existing grid rows are not cleared here.
    ''' </summary>
    Private Sub ShowInstallResult(resStr As String, Optional failedList As List(Of WLessNode) = Nothing)

        If tabStep6.InvokeRequired Then
            ' The array gives both arguments in parameter order, so the optional list survives the
            ' cross-thread call.
            tabStep6.Invoke(New InstallResultUpdater(AddressOf ShowInstallResult), New Object() {resStr, failedList})
        Else
            lblInstallWizardResult.Text = resStr
            If failedList IsNot Nothing Then
                dgvInstallWizardFailedDevices.Visible = True
                lblFailedDevicesSum.Text = step6FailedSumTitle & failedList.Count
                lblFailedDevicesSum.Visible = True
                For Each wless_node In failedList
                    Dim newDgvRow As New DataGridViewRow
                    newDgvRow.CreateCells(dgvInstallWizardFailedDevices)
                    newDgvRow.Height = dgvInstallWizardFailedDevices.RowTemplate.Height

                    ' Each UID is shown in the same format used for the gateway UID elsewhere in
                    ' the wizard.
                    newDgvRow.Cells(Col_Failed_Devices_UID.Index).Value = wless_node.UID.ToString(AppStrings.JP())
                    newDgvRow.Cells(Col_Failed_Devices_Name.Index).Value = wless_node.Name
                    newDgvRow.Cells(Col_Failed_Devices_Type.Index).Value = GetPointTypeTextByLanguage(wless_node.NodeType, SettingsModule.Settings.Language)
                    dgvInstallWizardFailedDevices.Rows.Add(newDgvRow)

                Next
            Else
                dgvInstallWizardFailedDevices.Visible = False
                lblFailedDevicesSum.Visible = False
                lblFailedDevicesSum.Text = AppStrings.JO()
            End If


        End If


    End Sub
End Class
End Namespace
