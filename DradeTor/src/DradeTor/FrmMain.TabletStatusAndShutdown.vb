' Filters the registered luminaires for display, polls the tablet for status, turns tablet status
' changes into logged events, and runs a cancellable shutdown countdown when the tablet battery is
' cut off. TryToCommWithTablet wires UpdateTabletStatus to the tablet manager and polls it for a
' few seconds. Each status is marshalled onto the UI thread and compared with the stored
' EvralorTabletManager1.Status, so events fire only on transitions. StartShutdownOnCutOff,
' ShutdownWorkerDoWork and CancelShutdownOnCutOff share the worker field and the
' user_informed_about_cutoff_and_shutdown flag, which together allow at most one countdown at a
' time.
Imports System.ComponentModel
Imports System.Runtime.InteropServices
Imports NamedPipeWrapper
Imports SimpleWifi
Imports DradeTor.Enums
Imports App

Imports System.Drawing.Printing

Namespace DradeTor
Partial Public Class FrmMain
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Holds the countdown worker created by StartShutdownOnCutOff; its handlers are attached with
    ''' AddHandler rather than Handles clauses.
    ''' </summary>
    Private WithEvents SystemShutdownOnTabletCutOffWorker As BackgroundWorker

    ''' <summary>
    ''' Builds grid rows for luminaires that pass both the text filter and the status filter. The
    ''' selection logic matches FilteredLuminaires, but this Select has no NotLampTestMade case, so
    ''' that filter adds no rows here.
    ''' </summary>
    Private Function FilteredLuminaireRows(Statname As LuminaireFilter, Optional filter As String = "") As List(Of DataGridViewRow)
        Dim returnList As New List(Of DataGridViewRow)
        Dim returnListLums As New List(Of WLessLuminaire)
        ' Only registered luminaires on registered gateways are considered, in gateway order and
        ' then luminaire order.
        For Each GW As Gateway In MasterPanel1.Gateways
            If GW.Registered Then
                For Each lum As WLessLuminaire In GW.WLessLuminairies
                    If lum.Registered Then
                        ' A luminaire passes if either its name or its address text contains the
                        ' filter. Or evaluates both calls.
                        If ContainsIgnoreCase(lum.Name, filter) Or ContainsIgnoreCase(lum.Address.ToString(GenDef.globalCultureInfo), filter) Then
                            Select Case Statname
                                Case LuminaireFilter.None
                                    returnListLums.Add(lum)
                                Case LuminaireFilter.Online
                                    If Not lum.Communication_TimedOut Then returnListLums.Add(lum)
                                Case LuminaireFilter.Offline
                                    If lum.Communication_TimedOut Then returnListLums.Add(lum)
                                Case LuminaireFilter.WithAnyFault
                                    ' The communication-timeout and event-percentage checks need
                                    ' no Status, so a timed-out luminaire with Status Nothing is
                                    ' still listed. The fault flags in the ElseIf are read only
                                    ' when Status exists.
                                    If lum.Communication_TimedOut Or lum.HasHighEventsPercentageFault(MasterPanel1.Settings.ReportHighEventsPercentAsFault) Then
                                        returnListLums.Add(lum)
                                    ElseIf lum.Status IsNot Nothing AndAlso (lum.Status.Lamp_Fault Or lum.Status.Charger_Fault Or lum.Status.Battery_Capacity_Fault Or lum.Status.BATTERY_FAULT Or lum.Status.SPI_Comm_Error Or lum.Status.Has_Wrong_Luminaire_Type Or lum.Status.IsRssiLevelLow(MasterPanel1.Settings.ReportLowRssiAsFault, MasterPanel1.Settings.LowRssiLimit)) Then
                                        returnListLums.Add(lum)
                                    End If
                                Case LuminaireFilter.WithBatteryFault
                                    If lum.Status IsNot Nothing AndAlso (lum.Status.Battery_Capacity_Fault Or lum.Status.BATTERY_FAULT) Then returnListLums.Add(lum)
                                Case LuminaireFilter.WithLampFault
                                    If lum.Status IsNot Nothing AndAlso lum.Status.Lamp_Fault Then returnListLums.Add(lum)
                                Case LuminaireFilter.OnTest
                                    If lum.Status IsNot Nothing AndAlso (lum.Status.Battery_Test_Running Or lum.Status.Lamp_Test_Running) Then returnListLums.Add(lum)
                                Case LuminaireFilter.InEmergency
                                    ' Continue For skips to the next luminaire, so a luminaire
                                    ' with no status never counts as being in emergency.
                                    If lum.Status Is Nothing Then Continue For
                                    If lum.Status.Mains_Fault Then
                                        returnListLums.Add(lum)
                                    ElseIf lum.Status.ForcedEmergency Then
                                        returnListLums.Add(lum)
                                    End If
                                Case LuminaireFilter.NotInTest
                                    ' A luminaire with no status yet is treated as not being under
                                    ' test.
                                    If lum.Status IsNot Nothing Then
                                        If Not lum.Status.Battery_Test_Running And Not lum.Status.Lamp_Test_Running Then returnListLums.Add(lum)
                                    Else
                                        returnListLums.Add(lum)
                                    End If

                            End Select
                        End If
                    End If
                Next
            End If
        Next
        ' Rows are created only after the full scan, in the same order the luminaires were
        ' collected.
        For Each lum As WLessLuminaire In returnListLums
            returnList.Add(CreateLuminaireRow(lum))
        Next
        Return returnList
    End Function

    ''' <summary>
    ''' Returns the matching luminaires themselves and uses the same rules as FilteredLuminaireRows,
    ''' plus the NotLampTestMade case.
    ''' </summary>
    Private Function FilteredLuminaires(Statname As LuminaireFilter, Optional filter As String = "") As List(Of WLessLuminaire)
        Dim returnListLums As New List(Of WLessLuminaire)
        For Each GW As Gateway In MasterPanel1.Gateways
            If GW.Registered Then
                For Each lum As WLessLuminaire In GW.WLessLuminairies
                    If lum.Registered Then
                        If ContainsIgnoreCase(lum.Name, filter) Or ContainsIgnoreCase(lum.Address.ToString(GenDef.globalCultureInfo), filter) Then
                            Select Case Statname
                                Case LuminaireFilter.None
                                    returnListLums.Add(lum)
                                Case LuminaireFilter.Online
                                    If Not lum.Communication_TimedOut Then returnListLums.Add(lum)
                                Case LuminaireFilter.Offline
                                    If lum.Communication_TimedOut Then returnListLums.Add(lum)
                                Case LuminaireFilter.WithAnyFault
                                    If lum.Communication_TimedOut Or lum.HasHighEventsPercentageFault(MasterPanel1.Settings.ReportHighEventsPercentAsFault) Then
                                        returnListLums.Add(lum)
                                    ElseIf lum.Status IsNot Nothing AndAlso (lum.Status.Lamp_Fault Or lum.Status.Charger_Fault Or lum.Status.Battery_Capacity_Fault Or lum.Status.BATTERY_FAULT Or lum.Status.SPI_Comm_Error Or lum.Status.Has_Wrong_Luminaire_Type Or lum.Status.IsRssiLevelLow(MasterPanel1.Settings.ReportLowRssiAsFault, MasterPanel1.Settings.LowRssiLimit)) Then
                                        returnListLums.Add(lum)
                                    End If
                                Case LuminaireFilter.WithBatteryFault
                                    If lum.Status IsNot Nothing AndAlso (lum.Status.Battery_Capacity_Fault Or lum.Status.BATTERY_FAULT) Then returnListLums.Add(lum)
                                Case LuminaireFilter.WithLampFault
                                    If lum.Status IsNot Nothing AndAlso lum.Status.Lamp_Fault Then returnListLums.Add(lum)
                                Case LuminaireFilter.OnTest
                                    If lum.Status IsNot Nothing AndAlso (lum.Status.Battery_Test_Running Or lum.Status.Lamp_Test_Running) Then returnListLums.Add(lum)
                                Case LuminaireFilter.InEmergency
                                    If lum.Status Is Nothing Then Continue For
                                    If lum.Status.Mains_Fault Then
                                        returnListLums.Add(lum)
                                    ElseIf lum.Status.ForcedEmergency Then
                                        returnListLums.Add(lum)
                                    End If
                                Case LuminaireFilter.NotInTest
                                    If lum.Status IsNot Nothing Then
                                        If Not lum.Status.Battery_Test_Running And Not lum.Status.Lamp_Test_Running Then returnListLums.Add(lum)
                                    Else
                                        returnListLums.Add(lum)
                                    End If
                                ' As with NotInTest, a missing Status counts as no lamp test made,
                                ' so the luminaire is included.
                                Case LuminaireFilter.NotLampTestMade
                                    If lum.Status IsNot Nothing Then
                                        If Not lum.Status.LampTestMade Then returnListLums.Add(lum)
                                    Else
                                        returnListLums.Add(lum)
                                    End If
                            End Select
                        End If
                    End If
                Next
            End If
        Next
        Return returnListLums
    End Function

    Private Sub OnWifiStatusChanged(ByVal sender As Object, e As SimpleWifi.WifiStatusEventArgs)
    End Sub

    ''' <summary>
    ''' Logs UI-thread exceptions and clears talkToIxneriaLoader. The application keeps running
    ''' after this handler returns.
    ''' </summary>
    Private Sub OnThreadException(ByVal sender As Object, e As Threading.ThreadExceptionEventArgs)
        LogWriter1.WriteToErrorsLog(defErrOccurredInTheApp, e.Exception.Message & vbNewLine & e.Exception.StackTrace)
        My.Application.talkToIxneriaLoader = False
    End Sub
    Private Sub OnUnhandledException(ByVal sender As Object, e As UnhandledExceptionEventArgs)
        ' ExceptionObject may hold a non-Exception object. In that case nothing is logged, but the
        ' flag below is still cleared.
        Dim exp As Exception = TryCast(e.ExceptionObject, Exception)
        If exp IsNot Nothing Then
            LogWriter1.WriteToErrorsLog(defErrOccurredInTheApp, exp.Message & vbNewLine & exp.StackTrace)
        End If
        My.Application.talkToIxneriaLoader = False

    End Sub
    ''' <summary>
    ''' Subscribes to tablet status replies and polls the tablet. The immediate request plus one
    ''' request per tick on ticks two to five gives five requests in about five seconds.
    ''' </summary>
    Sub TryToCommWithTablet()
        Try
            ' The tick lambda captures this counter. Tick 1 (about 1 s) only increments it to 2.
            ' Ticks 2 to 5 request status, and tick 6 stops the timer.
            Dim itertime As Byte = 1
            Dim tmr As New Timer With {.Interval = 1000}
            AddHandler tmr.Tick,
                Sub()
                    If itertime >= 6 Then
                        tmr.Stop()
                        Exit Sub
                    ElseIf itertime >= 2 Then
                        EvralorTabletManager1.RequestStatus()
                    End If
                    itertime += 1
                End Sub
            ' The handler is attached before the first request so that the earliest reply reaches
            ' UpdateTabletStatus.
            AddHandler EvralorTabletManager1.New_Status_Received, AddressOf UpdateTabletStatus
            EvralorTabletManager1.RequestStatus()

            tmr.Start()
        Catch ex As Exception
            LogWriter1.WriteToErrorsLog(defErrOccurredInTheApp, ex.Message & vbNewLine & ex.StackTrace)
        End Try
    End Sub
    ''' <summary>
    ''' Replaces the exit picture box with a battery indicator at the same X position, shifted 5
    ''' pixels down.
    ''' </summary>
    Private Sub AddExitBatteryIndicator()
        picboxExit.Visible = False
        Dim BI As New BatteryIndicator
        BI.Name = "TabletConfig_BatteryIndicatorTabletInfo"
        BI.Size = New Size(47, 27)
        BI.Location = New Point(picboxExit.Location.X, picboxExit.Location.Y + 5)
        ' Status is Nothing until the first reply arrives; until then the indicator keeps its
        ' default level and charging state.
        If EvralorTabletManager1.Status IsNot Nothing Then
            BI.BatteryLevel = EvralorTabletManager1.Status.Battery_Level_Percentage
            BI.Charging = EvralorTabletManager1.Status.Battery_Charging
        End If

        Me.Controls.Add(BI)
        BI.BringToFront()

    End Sub
    ''' <summary>
    ''' Adds a panel to FlowLayoutPanel1 that copies ovlHomeTabletInfo's size, margin and colour,
    ''' with a battery indicator above a label showing the percentage.
    ''' </summary>
    Private Sub AddTabletBatteryPanel()
        Dim newpan As New Panel

        newpan.Name = "pannTabletParams"
        newpan.Size = ovlHomeTabletInfo.Size
        newpan.Margin = ovlHomeTabletInfo.Margin
        newpan.BackColor = ovlHomeTabletInfo.BackColor
        newpan.Visible = True

        Dim BI As New BatteryIndicator
        BI.Name = "TabletConfig_BatteryIndicatorTabletInfo"
        BI.Size = New Size(47, 27)
        ' Centres the indicator horizontally and ends it at the panel's vertical midpoint. For a
        ' 200 by 100 panel, Y is 50 - 27 = 23 and X is about 76, because the Double result is
        ' converted to Integer.
        BI.Location = New Point(newpan.Width / 2 - BI.Width / 2, newpan.Height / 2 - BI.Height)

        Dim ValueNameLbl As New Label
        ValueNameLbl.Name = "ValueNameLabel"
        ValueNameLbl.BackColor = Color.Transparent
        ValueNameLbl.ForeColor = ovlHomeTabletInfo.ValueNameForecolor
        ValueNameLbl.Font = ovlHomeTabletInfo.ValueNameFont
        ValueNameLbl.AutoSize = False
        ValueNameLbl.Size = BI.Size
        ValueNameLbl.TextAlign = ContentAlignment.BottomCenter
        ' Starts at the panel's vertical midpoint, directly under the indicator, with the same
        ' width so the bottom-centred text lines up with it.
        ValueNameLbl.Location = New Point(newpan.Width / 2 - ValueNameLbl.Width / 2, newpan.Height / 2)
        ValueNameLbl.Text = "Battery Level"
        If EvralorTabletManager1.Status IsNot Nothing Then
            BI.Charging = EvralorTabletManager1.Status.Battery_Charging
            BI.BatteryLevel = EvralorTabletManager1.Status.Battery_Level_Percentage
            ValueNameLbl.Text = EvralorTabletManager1.Status.Battery_Level_Percentage_WithChar
        End If
        newpan.Controls.Add(BI)
        newpan.Controls.Add(ValueNameLbl)
        FlowLayoutPanel1.Controls.Add(newpan)

    End Sub
    ''' <summary>
    ''' Handles each tablet status. It may be raised off the UI thread, so it re-invokes itself on
    ''' the form's thread before touching any controls.
    ''' </summary>
    Private Sub UpdateTabletStatus(ByVal sts As EvralorTabletManager.EvralorTabletStatus)
        If Me.InvokeRequired Then
            Me.Invoke(New TabletStatusDelegate(AddressOf UpdateTabletStatus), sts)
            Exit Sub
        End If
        ' The stored status is created on the first call, so every comparison below starts from
        ' its default values.
        If EvralorTabletManager1.Status Is Nothing Then EvralorTabletManager1.Status = New EvralorTabletManager.EvralorTabletStatus
        ' Each block compares the incoming value with the stored one and updates the stored flag
        ' itself. This makes an event fire once per transition, not on every poll.
        If sts.After_Debounce_CutOff Then
            If Not EvralorTabletManager1.Status.After_Debounce_CutOff Then
                EvralorTabletManager1.Status.After_Debounce_CutOff = True
                AddSystemEvent(GenDef.eventCategoryType.FAULT_EVENT, GenDef.defSystem, GenDef.eventSource.SOURCE_SYSTEM, GenDef.eventDescription.BATTERY_CUT_OFF)
                StartShutdownOnCutOff()
            End If
        Else
            If EvralorTabletManager1.Status.After_Debounce_CutOff Then
                EvralorTabletManager1.Status.After_Debounce_CutOff = False
                ' Recovery is logged and the countdown cancelled only if a countdown was started.
                ' Otherwise CancelShutdownOnCutOff would run with no worker created.
                If user_informed_about_cutoff_and_shutdown Then
                    AddSystemEvent(GenDef.eventCategoryType.NORMAL_EVENT, GenDef.defSystem, GenDef.eventSource.SOURCE_SYSTEM, GenDef.eventDescription.BATTERY_CUT_OFF)
                    CancelShutdownOnCutOff()
                End If
            End If
        End If
        ' Hardware button 1 exits directly when the current configuration matches the last saved
        ' one. Otherwise the user must answer Yes to discard changes. No and Cancel do nothing.
        If sts.Button1_Pressed Then
            If IsSameConfig(LastSaved_Config, Generate_Config_StringToSave()) Then
                ConfirmAndExit()
            ElseIf MessageBox.Show(msgAreYouSureExitAndDiscardChanges, titleConfirmNeeded, MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
                AddSystemEvent(GenDef.eventCategoryType.INFO, GenDef.defSystem, GenDef.eventSource.SOURCE_SYSTEM, GenDef.eventDescription.SYSTEM_STOPPED)
                ' Windows shutdown.exe with /r restarts the machine rather than powering it off.
                Process.Start("shutdown.exe", "/r")
            End If
        End If
        ' The Home battery panel is made with the tablet's first status, so it is there only with a tablet.
        If Not FlowLayoutPanel1.Controls.ContainsKey(GenDef._ControlName_MainForm_BatteryIndicatorsContainerFlowLayoutPanel) Then AddTabletBatteryPanel()
        ' The panels and text boxes below always show the new status, even when no transition
        ' occurred.
        UpdateTabletBatteryIndicator(sts)
        ' The flash acts as a heartbeat only while the tablet info tab is visible.
        If tbcMainTabs.SelectedTab Is tabEvralorTabletInfo Then
            FlashInternalCommIndicator()
        End If
        txtoskTabletInfoInEmergency.Text = BoolToYesNo(sts.InEmergency)
        txtoskTabletInfoBatteryCharging.Text = BoolToYesNo(sts.Battery_Charging)
        txtoskTabletInfoBatteryConnected.Text = BoolToYesNo(sts.Battery_Connected)
        txtoskTabletInfoBatteryCutoff.Text = BoolToYesNo(sts.Battery_Cutoff)
        txtoskTabletInfoBatteryLevel.Text = sts.Battery_Level_Percentage_WithChar
        txtoskTabletInfoBatVoltageDebug.Text = sts.Battery_Voltage
        txtoskTabletInfoBatLevelNoAvgDebug.Text = sts.Battery_Level_Percentage_WithChar

        BatteryIndicatorTabletInfo1.Charging = sts.Battery_Charging
        BatteryIndicatorTabletInfo1.BatteryLevel = sts.Battery_Level_Percentage

        txtoskTabletInfoFWversion.Text = sts.Firmware_Version

        ' Both transitions use the same description. The category tells them apart: NORMAL when
        ' the battery reconnects, FAULT when it is lost.
        If sts.Battery_Connected Then
            If Not EvralorTabletManager1.Status.Battery_Connected Then
                EvralorTabletManager1.Status.Battery_Connected = True
                AddEventRowText(GenDef.eventCategoryType.NORMAL_EVENT, GenDef.defSystem, GenDef.defSystem, GenDef.defSystem, GenDef.eventSource.SOURCE_TABLET, GenDef.eventDescription.DISCONNECTED_BATTERY_FAULT)
            End If
        Else
            If EvralorTabletManager1.Status.Battery_Connected Then
                EvralorTabletManager1.Status.Battery_Connected = False
                AddEventRowText(GenDef.eventCategoryType.FAULT_EVENT, GenDef.defSystem, GenDef.defSystem, GenDef.defSystem, GenDef.eventSource.SOURCE_TABLET, GenDef.eventDescription.DISCONNECTED_BATTERY_FAULT)
            End If
        End If

        If sts.InEmergency Then
            If Not EvralorTabletManager1.Status.InEmergency Then
                EvralorTabletManager1.Status.InEmergency = True
                ' Emergency applies the configured brightness, and leaving emergency restores it
                ' to 100.
                SetBrightnessViaWmi(MasterPanel1.Settings.TabletScreenBrightnessInEmergency)
                AddEventRowText(GenDef.eventCategoryType.FAULT_EVENT, GenDef.defSystem, GenDef.defSystem, GenDef.defSystem, GenDef.eventSource.SOURCE_TABLET, GenDef.eventDescription.EMERGENCY)
            End If
        Else
            If EvralorTabletManager1.Status.InEmergency Then
                EvralorTabletManager1.Status.InEmergency = False
                SetBrightnessViaWmi(Convert.ToByte(100))
                AddEventRowText(GenDef.eventCategoryType.NORMAL_EVENT, GenDef.defSystem, GenDef.defSystem, GenDef.defSystem, GenDef.eventSource.SOURCE_TABLET, GenDef.eventDescription.EMERGENCY)
            End If
        End If
        ' Copies the remaining fields only after the transition checks, because those checks need
        ' the previous values still stored.
        EvralorTabletManager1.Status.GetValuesFromOtherStatus(sts)
    End Sub
    ''' <summary>
    ''' The guard flag makes repeated cut-off transitions start only one worker. The flag is set
    ''' before the worker starts, so a second status arriving immediately is ignored.
    ''' </summary>
    Private Sub StartShutdownOnCutOff()
        If user_informed_about_cutoff_and_shutdown Then Exit Sub
        SystemShutdownOnTabletCutOffWorker = New BackgroundWorker
        SystemShutdownOnTabletCutOffWorker.WorkerSupportsCancellation = True
        AddHandler SystemShutdownOnTabletCutOffWorker.DoWork, AddressOf ShutdownWorkerDoWork
        AddHandler SystemShutdownOnTabletCutOffWorker.RunWorkerCompleted, AddressOf OnShutdownWorkerCompleted
        user_informed_about_cutoff_and_shutdown = True
        SystemShutdownOnTabletCutOffWorker.RunWorkerAsync()
        ShowToast(msgSystemWillShutdown)
    End Sub

    ''' <summary>
    ''' Disposes the worker once DoWork returns after cancellation.
    ''' </summary>
    Private Sub OnShutdownWorkerCompleted(ByVal sender As Object, ByVal e As RunWorkerCompletedEventArgs)
        CType(sender, BackgroundWorker).Dispose()
    End Sub

    ''' <summary>
    ''' Runs on a background thread. It starts a 60-second timer whose Elapsed handler is
    ''' ExecuteShutdown, then waits until cancellation is requested.
    ''' </summary>
    Private Sub ShutdownWorkerDoWork(ByVal sender As Object, e As DoWorkEventArgs)
        Dim worker As BackgroundWorker = sender
        Dim tmr As New Timers.Timer With {.Interval = 60000}
        tmrShutdownIxneria = tmr
        AddHandler tmr.Elapsed, AddressOf ExecuteShutdown
        ' The buzzer and LED are switched on only when buzzer notifications are enabled, but they
        ' are always reset to 0, 0 on cancellation.
        If MasterPanel1.Settings.NotifySettings.Buzzer_notify Then EvralorTabletManager1.Set_Buzzer_LED_Mode(32, 4)
        EvralorTabletManager1.RequestStatus()
        tmr.Start()
        ' Checks for cancellation every 500 ms, so CancelShutdownOnCutOff takes effect within
        ' about half a second.
        Do
            Threading.Thread.Sleep(500)
        Loop While Not worker.CancellationPending
        ' Stopping the timer before the 60 seconds elapse prevents ExecuteShutdown from running.
        tmr.Stop()
        EvralorTabletManager1.Set_Buzzer_LED_Mode(0, 0)
        EvralorTabletManager1.RequestStatus()
        ' Marks the run as cancelled, so RunWorkerCompleted receives Cancelled = True.
        e.Cancel = True
    End Sub

    ''' <summary>
    ''' Clears the guard flag first so that a later cut-off can start a fresh countdown. Then it
    ''' signals the running worker's loop to end.
    ''' </summary>
    Private Sub CancelShutdownOnCutOff()
        user_informed_about_cutoff_and_shutdown = False
        If SystemShutdownOnTabletCutOffWorker.WorkerSupportsCancellation Then
            SystemShutdownOnTabletCutOffWorker.CancelAsync()
        End If
        ShowToast(msgSystemWillNoLongerShutdown)
    End Sub

    ''' <summary>
    ''' Briefly turns the internal comm box lime green. A one-shot timer returns it to dark green
    ''' after 349 ms, and each call uses its own timer.
    ''' </summary>
    Private Sub FlashInternalCommIndicator()
        If Me.InvokeRequired Then
            Me.Invoke(New SimpleActionDelegate(AddressOf FlashInternalCommIndicator))
            Exit Sub
        End If
        txtoskTabletInfoInternalComm.BackColor = Color.LimeGreen
        Dim tmr As New Timer With {.Interval = 349}
        AddHandler tmr.Tick,
            Sub()
                tmr.Stop()
                txtoskTabletInfoInternalComm.BackColor = Color.DarkGreen
            End Sub
        tmr.Start()
    End Sub
    Private Sub DisableDisallowedSpectrumDisplays()
        ' Disables each spectrum display whose channel, taken from its control name, is not in the
        ' allowed list. Displays are never re-enabled here.
        For Each ssss As SpectrumVolumeDisplay In dbpSpecAnDisplaysContainer.Controls.OfType(Of SpectrumVolumeDisplay)
            ' Val reads the leading number from the name, so "12" gives 12. A name with no leading
            ' digits gives 0.
            Dim num As Integer = Val(ssss.Name)
            If Not GenDef.RfChannels_Allowed.Contains(num) Then
                ssss.Enabled = False
            End If
        Next
    End Sub
    ''' <summary>
    ''' Creates the detected gateway on the UI thread.
    ''' </summary>
    Private Sub OnNotRegisteredGatewayDetected(gw_SerialNumber As String, conn_Type As GenDef.GatewayConnType, gw_Alias As String, gw_ip_add As String, ver_number As String)
        Try
            If Me.InvokeRequired Then
                Me.Invoke(New NotRegisteredGatewayDetectedEventHandler(AddressOf OnNotRegisteredGatewayDetected), gw_SerialNumber, conn_Type, gw_Alias, gw_ip_add, ver_number)
            Else
                ' CUInt throws if ver_number is not numeric. The Catch below then shows the
                ' message and logs it, and no gateway is created.
                CreateGateway(gw_SerialNumber, conn_Type, gw_Alias, gw_ip_add, False, False, True, CUInt(ver_number))
            End If
        Catch ex As Exception
            ' Failures are reported to the user and also written to the error log with a stack
            ' trace.
            ShowToast(ex.Message)
            LogWriter1.WriteToErrorsLog(defErrOccurredInTheApp, ex.Message & vbCrLf & ex.StackTrace)
        End Try
    End Sub

End Class
End Namespace
