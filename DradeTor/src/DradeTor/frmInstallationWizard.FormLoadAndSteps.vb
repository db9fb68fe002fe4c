' Drives a multi-step installation wizard whose steps are tab pages chosen in code by setting
' SelectedTab. On load, and from the two step-1 buttons, curWizardMode is set and a gateway scan
' starts; that scan is polled through a GatewayLoadWaiter ticking every 100 ms against an 8000 ms
' limit. Step 2's Continue reads the Gateway stored in the selected row's Tag and hands it to
' ShowGatewayStep, which keeps it in tabStep3.Tag. Depending on curWizardMode, ShowGatewayStep may
' first list the gateway's known nodes, then starts an 80-second device countdown run by
' DeviceCountdownState. curWizardMode must be set before ShowGatewayStep runs, because that method
' branches on it.
Option Compare Text

Imports App

Namespace DradeTor
Partial Public Class frmInstallationWizard
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Written by OnFormLoad, OnAddNewNetworkClick and OnModifyExistingNetworkClick, and read by
    ''' ShowGatewayStep. If it holds neither AddingNew nor ModifyingExisting, ShowGatewayStep only
    ''' switches tab and stores the gateway.
    ''' </summary>
    Private Property curWizardMode As WizardMode

#Region "Sub-Routines - Functions prepare the form with data or titles"

    ''' <summary>
    ''' Fills the gateway grid with one row of fixed values, hides the name column, then jumps to
    ''' step 2. The row gets no Tag, so selecting it and pressing Continue ends in
    ''' msgGatewayNotSetFailure instead of step 3.
    ''' </summary>
    Private Sub ShowUnregisteredGateways()
        ' Clearing first keeps repeated calls from stacking rows.
        dgvInstallWizardGwaysList.Rows.Clear()
        Col_InstallWizardGwayName.Visible = False
        Col_InstallWizardGwayConnType.Visible = True
        Col_InstallWizardGwayIPorSerial.Visible = True
        lblGwaysListWarning.Visible = False

        Dim alrow2Add As New DataGridViewRow
        ' CreateCells builds one cell per grid column, so Cells(column.Index) below addresses the
        ' right column; without it the row has no cells and the indexing throws.
        alrow2Add.CreateCells(dgvInstallWizardGwaysList)
        alrow2Add.Height = dgvInstallWizardGwaysList.RowTemplate.Height
        alrow2Add.Cells(Col_InstallWizardGwayName.Index).Value = unregGwayName
        alrow2Add.Cells(Col_InstallWizardGwayUID.Index).Value = unregGwayUidSid
        alrow2Add.Cells(Col_InstallWizardGwaySID.Index).Value = unregGwayUidSid
        alrow2Add.Cells(Col_InstallWizardGwayRFChannel.Index).Value = defaultRFchannel
        alrow2Add.Cells(Col_InstallWizardGwayConnType.Index).Value = CLS_VIA_USB
        alrow2Add.Cells(Col_InstallWizardGwayIPorSerial.Index).Value = EMPTY_STRING
        dgvInstallWizardGwaysList.Rows.Add(alrow2Add)
        lblGwaysListTitle.Text = step2TitleUnReg
        tbcInstallWizard.SelectedTab = tabStep2
    End Sub

    ''' <summary>
    ''' Builds three fixed rows: the same placeholder as the unregistered list, then two rows keyed
    ''' by pseudo serial numbers. The third row differs in its IP/serial cell, which holds
    ''' NONOBGWAY_IP_PSEUDONUM. None of the rows carries a Gateway Tag.
    ''' </summary>
    Private Sub ShowRegisteredGateways()
        dgvInstallWizardGwaysList.Rows.Clear()
        Col_InstallWizardGwayName.Visible = True
        Col_InstallWizardGwayConnType.Visible = True
        Col_InstallWizardGwayIPorSerial.Visible = True

        Dim filledRow As New DataGridViewRow
        filledRow.CreateCells(dgvInstallWizardGwaysList)
        filledRow.Height = dgvInstallWizardGwaysList.RowTemplate.Height
        filledRow.Cells(Col_InstallWizardGwayName.Index).Value = unregGwayName
        filledRow.Cells(Col_InstallWizardGwayUID.Index).Value = unregGwayUidSid
        filledRow.Cells(Col_InstallWizardGwaySID.Index).Value = unregGwayUidSid
        filledRow.Cells(Col_InstallWizardGwayRFChannel.Index).Value = defaultRFchannel
        filledRow.Cells(Col_InstallWizardGwayConnType.Index).Value = CLS_VIA_USB
        filledRow.Cells(Col_InstallWizardGwayIPorSerial.Index).Value = EMPTY_STRING
        dgvInstallWizardGwaysList.Rows.Add(filledRow)

        Dim filledRow2 As New DataGridViewRow
        filledRow2.CreateCells(dgvInstallWizardGwaysList)
        filledRow2.Height = dgvInstallWizardGwaysList.RowTemplate.Height
        filledRow2.Cells(Col_InstallWizardGwayName.Index).Value = NonOnboardRouterGatewayDesc
        filledRow2.Cells(Col_InstallWizardGwayUID.Index).Value = NonOnboardWiFiGatePseudoSerialNumber
        filledRow2.Cells(Col_InstallWizardGwaySID.Index).Value = NonOnboardWiFiGatePseudoSerialNumber
        filledRow2.Cells(Col_InstallWizardGwayRFChannel.Index).Value = defaultRFchannel
        filledRow2.Cells(Col_InstallWizardGwayConnType.Index).Value = CLS_VIA_USB
        filledRow2.Cells(Col_InstallWizardGwayIPorSerial.Index).Value = EMPTY_STRING
        dgvInstallWizardGwaysList.Rows.Add(filledRow2)

        Dim filledRow3 As New DataGridViewRow
        filledRow3.CreateCells(dgvInstallWizardGwaysList)
        filledRow3.Height = dgvInstallWizardGwaysList.RowTemplate.Height
        filledRow3.Cells(Col_InstallWizardGwayName.Index).Value = NonOnboardRouter2GatewayDesc
        filledRow3.Cells(Col_InstallWizardGwayUID.Index).Value = NonOnboardGPRSGatePseudoSerialNumber
        filledRow3.Cells(Col_InstallWizardGwaySID.Index).Value = NonOnboardGPRSGatePseudoSerialNumber
        filledRow3.Cells(Col_InstallWizardGwayRFChannel.Index).Value = defaultRFchannel
        filledRow3.Cells(Col_InstallWizardGwayConnType.Index).Value = CLS_VIA_USB
        filledRow3.Cells(Col_InstallWizardGwayIPorSerial.Index).Value = NONOBGWAY_IP_PSEUDONUM
        dgvInstallWizardGwaysList.Rows.Add(filledRow3)

        lblGwaysListTitle.Text = step2TitleReg


        Col_InstallWizardGwayName.Visible = True
        Col_InstallWizardGwayConnType.Visible = True
        Col_InstallWizardGwayIPorSerial.Visible = True
        lblGwaysListWarning.Visible = False

        tbcInstallWizard.SelectedTab = tabStep2
    End Sub

    Private Sub ReservedKeyHandler(ByVal e As KeyEventArgs)
    End Sub

    ''' <summary>
    ''' Appends rows without clearing any grid. It adds 60 found-device rows with UIDs 50181 through
    ''' 50240, each marked NoLabel, and one row each to the target and running-target grids. It then
    ''' adds 15 failed rows, UIDs 50200 through 50214, which fall inside the found range. The two
    ''' count labels are blanked, not filled.
    ''' </summary>
    Private Sub FillTestDeviceRows()
        Dim targetRow, runningRow As DataGridViewRow
        Dim deviceRow As DataGridViewRow
        For uid As Integer = 50181 To 50240
            deviceRow = New DataGridViewRow
            deviceRow.CreateCells(dgvInstallWizardFoundDevices)
            deviceRow.Height = dgvInstallWizardFoundDevices.RowTemplate.Height
            deviceRow.Cells(Col_InstallWizardUnregDeviceUID.Index).Value = uid.ToString("")
            deviceRow.Cells(Col_InstallWizardUnregDeviceRegistered.Index).Value = NoLabel
            dgvInstallWizardFoundDevices.Rows.Add(deviceRow)
        Next
        lblDevicesFoundValue.Text = ""
        lblRemainingDevicesRatio.Text = ""

        targetRow = New DataGridViewRow
        targetRow.CreateCells(dgvInstallWizardTargetGway)
        targetRow.Height = dgvInstallWizardTargetGway.RowTemplate.Height
        targetRow.Cells(Col_TargetGwayUID.Index).Value = unregGwayUidSid
        targetRow.Cells(Col_TargetGwayConnType.Index).Value = CLS_VIA_USB
        targetRow.Cells(Col_TargetGwayIPorSerial.Index).Value = EMPTY_STRING
        dgvInstallWizardTargetGway.Rows.Add(targetRow)

        runningRow = New DataGridViewRow
        runningRow.CreateCells(dgvInstallWizardRunningTargetGway)
        runningRow.Height = dgvInstallWizardRunningTargetGway.RowTemplate.Height
        runningRow.Cells(Col_RunningTargetGwayUID.Index).Value = unregGwayUidSid
        runningRow.Cells(Col_RunningTargetGwayConnType.Index).Value = CLS_VIA_USB
        runningRow.Cells(Col_RunningTargetGwayIPorSerial.Index).Value = EMPTY_STRING
        dgvInstallWizardRunningTargetGway.Rows.Add(runningRow)

        For failedUid As Integer = 50200 To 50214
            Dim failedRow As New DataGridViewRow
            failedRow.CreateCells(dgvInstallWizardFailedDevices)
            failedRow.Height = dgvInstallWizardFailedDevices.RowTemplate.Height
            failedRow.Cells(Col_Failed_Devices_UID.Index).Value = failedUid.ToString("")
            dgvInstallWizardFailedDevices.Rows.Add(failedRow)
        Next
    End Sub

#End Region


#Region "Events for Form_Load, button click & key press"

    Private Sub OnWizardKeyDownIgnored(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
    End Sub

    Private Sub OnFormLoad(sender As Object, e As EventArgs) Handles MyBase.Load
        '---hide elements

        tbcInstallWizard.ShowTabs = False
        ' Step 1 is selected here, but this handler ends by selecting step 2 and starting a scan.
        tbcInstallWizard.SelectedTab = tabStep1

        ' Filled before localization and the scan, so the channel combo is ready whatever path
        ' follows.
        LoadRfChannels()

        ' The NID columns stay in both grids but are hidden, together with the NID text box and
        ' its label below.
        dgvInstallWizardGwaysList.Columns(Col_InstallWizardGwayNID.Index).Visible = False
        dgvInstallWizardTargetGway.Columns(Col_TargetGwayNID.Index).Visible = False

        TableLayoutPanel3.Visible = False
        txtInstallWizardΝIDDisplay.Visible = False
        Label2.Visible = False

        ' If the setting matches none of the four cases, no localize routine runs and the controls
        ' keep their designer text.
        Select Case SettingsModule.Settings.Language
            Case ENGLISH
                instWizLocalizeEnglish()
            Case GREEK
                instWizLocalizeGreek()
            Case NORWEGIAN
                instWizLocalizeNorwegian()
            Case SWEDISH
                instWizLocalizeSwedish()
        End Select

        ' Mirrors OnModifyExistingNetworkClick, so the form opens already scanning for registered
        ' gateways.
        curWizardMode = WizardMode.ModifyingExisting
        tbcInstallWizard.SelectedTab = tabStep2
        lblGwaysListTitle.Text = step2TitleReg
        StartGatewayScan(True)
    End Sub

    ''' <summary>
    ''' Clears before adding, so calling this again does not duplicate channels; items are added as
    ''' Integer in the order RfChannels_Allowed yields them.
    ''' </summary>
    Private Sub LoadRfChannels()
        cboxInstallWizardRfChannel.Items.Clear()
        For Each rfChannel As Integer In GenDef.RfChannels_Allowed.ToList()
            cboxInstallWizardRfChannel.Items.Add(rfChannel)
        Next
    End Sub

    ''' <summary>
    ''' Numbers the row header after each row paints. An exception here is shown as a toast and
    ''' written to the errors log with its stack trace instead of escaping the paint event.
    ''' </summary>
    Private Sub OnGwaysListRowPostPaint(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewRowPostPaintEventArgs) Handles dgvInstallWizardGwaysList.RowPostPaint
        Try
            PaintRowHeaderNumber(dgvInstallWizardGwaysList, e)
        Catch ex As Exception
            FrmMain.ShowToast(ex.Message)
            LogWriter1.WriteToErrorsLog(App_Executable_Path, ex.Message & vbNewLine & ex.StackTrace)
        End Try
    End Sub

    ''' <summary>
    ''' Same numbering and error handling as the gateway grid, for the found-devices grid.
    ''' </summary>
    Private Sub OnFoundDevicesRowPostPaint(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewRowPostPaintEventArgs) Handles dgvInstallWizardFoundDevices.RowPostPaint
        Try
            PaintRowHeaderNumber(dgvInstallWizardFoundDevices, e)
        Catch ex As Exception
            FrmMain.ShowToast(ex.Message)
            LogWriter1.WriteToErrorsLog(App_Executable_Path, ex.Message & vbNewLine & ex.StackTrace)
        End Try
    End Sub

    ''' <summary>
    ''' Same numbering and error handling, for the failed-devices grid.
    ''' </summary>
    Private Sub OnFailedDevicesRowPostPaint(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewRowPostPaintEventArgs) Handles dgvInstallWizardFailedDevices.RowPostPaint
        Try
            PaintRowHeaderNumber(dgvInstallWizardFailedDevices, e)
        Catch ex As Exception
            FrmMain.ShowToast(ex.Message)
            LogWriter1.WriteToErrorsLog(App_Executable_Path, ex.Message & vbNewLine & ex.StackTrace)
        End Try
    End Sub

    ''' <summary>
    ''' The RF channel and SID inputs follow the checkbox: checked enables both, unchecked disables
    ''' both.
    ''' </summary>
    Private Sub OnCustomSettingsChanged(sender As Object, e As EventArgs) Handles chkInstallWizardCustomSettings.CheckedChanged
        cboxInstallWizardRfChannel.Enabled = chkInstallWizardCustomSettings.Checked
        txtoskInstallWizardSID.Enabled = chkInstallWizardCustomSettings.Checked
    End Sub

    ''' <summary>
    ''' Swallows Home, End and the arrow keys only while the tab control itself has focus, so the
    ''' keyboard cannot move between steps. Keys typed into child controls are not affected.
    ''' </summary>
    Private Sub OnWizardTabKeyDown(sender As Object, e As KeyEventArgs) Handles tbcInstallWizard.KeyDown
        If ((e.KeyCode = Keys.Home) Or
            (e.KeyCode = Keys.End) Or
            (e.KeyCode = Keys.Left) Or
            (e.KeyCode = Keys.Up) Or
            (e.KeyCode = Keys.Right) Or
            (e.KeyCode = Keys.Down)) AndAlso (ActiveControl Is tbcInstallWizard) Then
            e.Handled = True
        End If

    End Sub

    ''' <summary>
    ''' Adding a new network scans with the registered filter off.
    ''' </summary>
    Private Sub OnAddNewNetworkClick(sender As Object, e As EventArgs) Handles btnAddNewNetwork.Click
        curWizardMode = WizardMode.AddingNew
        tbcInstallWizard.SelectedTab = tabStep2
        lblGwaysListTitle.Text = step2TitleUnReg
        StartGatewayScan(False)
    End Sub

    ''' <summary>
    ''' Modifying scans with the registered filter on, matching the form-load path.
    ''' </summary>
    Private Sub OnModifyExistingNetworkClick(sender As Object, e As EventArgs) Handles btnModifyExistingNetwork.Click
        curWizardMode = WizardMode.ModifyingExisting
        tbcInstallWizard.SelectedTab = tabStep2
        lblGwaysListTitle.Text = step2TitleReg
        StartGatewayScan(True)
    End Sub

    ''' <summary>
    ''' Clears the grid, shows the loading picture and disables Continue before any tick can fire.
    ''' All per-scan state sits on the new waiter, whose OnPollTick handler receives the timer
    ''' ticks.
    ''' </summary>
    Private Sub StartGatewayScan(ByVal registeredFilter As Boolean)
        Dim waiter As GatewayLoadWaiter = Nothing
        waiter = New GatewayLoadWaiter(waiter)
        waiter._owner = Me
        waiter._registeredFilter = registeredFilter
        dgvInstallWizardGwaysList.Rows.Clear()
        picboxGwaysListLoading.Visible = True
        btnStep2Continue.Enabled = False
        ' 8000 ms against a 100 ms interval allows about 80 ticks before the limit is reached.
        waiter._timeoutMs = 8000UI
        waiter._stopwatch = New Stopwatch()
        waiter._pollTimer = New Timer()
        waiter._pollTimer.Interval = 100
        AddHandler waiter._pollTimer.Tick, AddressOf waiter.OnPollTick
        ' The flag is raised before the stopwatch and timer start, so it is already set on the
        ' first tick.
        USBgateway_scan_through_timer_flag = True
        waiter._stopwatch.Start()
        waiter._pollTimer.Start()
    End Sub

    ''' <summary>
    ''' Every cancel or close button sets closedNormally to True before Close, so the flag is
    ''' already set when the form's closing events run.
    ''' </summary>
    Private Sub OnStep1CancelClick(sender As Object, e As EventArgs) Handles btnStep1Cancel.Click
        closedNormally = True
        Me.Close()
    End Sub

    Private Sub OnStep2CancelClick(sender As Object, e As EventArgs) Handles btnStep2Cancel.Click
        closedNormally = True
        Me.Close()
    End Sub

    Private Sub OnStep3CancelClick(sender As Object, e As EventArgs) Handles btnStep3Cancel.Click
        closedNormally = True
        Me.Close()
    End Sub

    Private Sub OnCloseClick(sender As Object, e As EventArgs) Handles btnStep4Cancel.Click
        closedNormally = True
        Me.Close()
    End Sub

    ''' <summary>
    ''' Only the first selected row is used. With no selection nothing happens. If the row's Tag is
    ''' not a Gateway, the failure message is shown and the wizard stays on step 2.
    ''' </summary>
    Private Sub OnStep2ContinueClick(sender As Object, e As EventArgs) Handles btnStep2Continue.Click

        If dgvInstallWizardGwaysList.SelectedRows.Count >= 1 Then
            Dim TargetGateway_to_proceed As Gateway = TryCast(dgvInstallWizardGwaysList.SelectedRows(0).Tag, Gateway)
            If TargetGateway_to_proceed IsNot Nothing Then
                ShowGatewayStep(TargetGateway_to_proceed)
            Else
                MessageBox.Show(msgGatewayNotSetFailure)
            End If
        End If
    End Sub

    ''' <summary>
    ''' The gateway is kept in tabStep3.Tag for later steps. AddingNew goes straight to the
    ''' countdown. ModifyingExisting first lists the gateway's known nodes, then starts the same
    ''' countdown, which makes the countdown labels visible again.
    ''' </summary>
    Private Sub ShowGatewayStep(ByVal targetGateway As Gateway)
        tbcInstallWizard.SelectedTab = tabStep3
        tabStep3.Tag = targetGateway
        If curWizardMode = WizardMode.AddingNew Then
            StartDeviceScanCountdown(targetGateway)
        ElseIf curWizardMode = WizardMode.ModifyingExisting Then
            ' Cleared first because AddFoundNodes only checks for duplicates against rows already
            ' in the grid.
            dgvInstallWizardFoundDevices.Rows.Clear()
            Dim nodes As List(Of WLessNode) = targetGateway.Get_All_Wless_nodes_info()
            AddFoundNodes(nodes)
            lblDevicesScanningCountdownTitle.Visible = False
            lblDevicesScanningCountdown.Visible = False
            StartDeviceScanCountdown(targetGateway)
        End If
    End Sub

    ''' <summary>
    ''' Sets an 80-second countdown with a 1000 ms interval, so about 80 ticks run on the
    ''' countdownState instance. Rescan is disabled and step-3 Continue is enabled for the whole
    ''' countdown.
    ''' </summary>
    Private Sub StartDeviceScanCountdown(ByVal targetGateway As Gateway)
        Dim countdownState As New DeviceCountdownState()
        countdownState._owner = Me
        countdownState._gateway = targetGateway
        Dim countdown As Integer = 80
        countdownState._countdown = countdown
        countdownState._scanTimer = New Timer()
        btnDevicesReScan.Enabled = False
        btnStep3Continue.Enabled = True
        lblDevicesScanningCountdownTitle.Visible = True
        lblDevicesScanningCountdown.Text = CStr(countdown) & ""
        lblDevicesScanningCountdown.Visible = True
        countdownState._scanTimer.Interval = 1000
        AddHandler countdownState._scanTimer.Tick, AddressOf countdownState.OnCountdownTick
        ' The status request goes out before the timer starts, so the first tick comes about one
        ' second after it.
        FrmMain.SendCommand(FrmMain.ovlAllCommandsRequestStatus, GenDef.Command._REQUEST_STATUS, Support.AppStrings.KR, Support.AppStrings.Nothing_string, True, GenDef.ModuleCommand._DO_NOTHING, 0, 0, 0, 0, 0, 0)
        countdownState._scanTimer.Start()
    End Sub

    ''' <summary>
    ''' Adds each node whose UID is not already on a row tagged with a WLessNode. Rows without such
    ''' a Tag never count as matches. For example, with tagged rows UID 5 and 7 and nodes 7 and 9,
    ''' only 9 is added. A UID repeated within nodes is added once, because the first copy is
    ''' already in the grid when the second is checked.
    ''' </summary>
    Private Sub AddFoundNodes(ByVal nodes As List(Of WLessNode))
        For Each node As WLessNode In nodes
            Dim alreadyListed As Boolean = False
            For Each row As DataGridViewRow In dgvInstallWizardFoundDevices.Rows
                Dim listedNode As WLessNode = TryCast(row.Tag, WLessNode)
                If listedNode IsNot Nothing AndAlso listedNode.UID = node.UID Then
                    alreadyListed = True
                    Exit For
                End If
            Next
            If Not alreadyListed Then
                Dim nodeRow As New DataGridViewRow
                nodeRow.CreateCells(dgvInstallWizardFoundDevices)
                nodeRow.Height = dgvInstallWizardFoundDevices.RowTemplate.Height
                nodeRow.Cells(Col_InstallWizardUnregDeviceUID.Index).Value = node.UID.ToString(Support.AppStrings.JP())
                nodeRow.Cells(Col_InstallWizardUnregDeviceType.Index).Value = GetPointTypeTextByLanguage(node.NodeType, SettingsModule.Settings.Language)
                nodeRow.Cells(Col_InstallWizardUnregDeviceRegistered.Index).Value = BoolToYesNo(node.Registered)
                nodeRow.Tag = node
                dgvInstallWizardFoundDevices.Rows.Add(nodeRow)
            End If
        Next
        ' Counts every row in the grid, tagged or not, not just the rows added by this call.
        lblDevicesFoundValue.Text = CStr(dgvInstallWizardFoundDevices.Rows.Count)
    End Sub

#End Region

End Class
End Namespace
