Imports System.Threading
Imports App

Namespace DradeTor
Partial Public Class FrmMain

    ''' <summary>
    ''' Setup of the admin login tab: an empty password box with the focus, no error shown.
    ''' </summary>
    Private Sub ShowTab_AdminLogin()
        txtoskAdminLoginPassword.Text = String.Empty
        lblAdminLoginWrongPass.Visible = False
        txtoskAdminLoginPassword.Focus()
    End Sub

    ''' <summary>
    ''' Back to the simple user: the admin-only tiles are hidden, the switch offers the login
    ''' again and the logout is logged.
    ''' </summary>
    Private Sub LogoutAdmin()
        MasterPanel1.UserLevel = MasterPanel.UserLevels.SimpleUser
        ovlHomeSwitchUserLevel.ValueName = adminLogin
        lblUserLevel.Text = user
        UpdateHomeOverviewVisibility()
        AddSystemEvent(GenDef.eventCategoryType.INFO, GenDef.defSystem, GenDef.eventSource.SOURCE_SYSTEM, GenDef.eventDescription.ADMIN_LOGGED_OUT)
        ShowHomeTab()
    End Sub

    ''' <summary>
    ''' Fills the reorder list with the floor plans in their present order; each row keeps its
    ''' TabPage in the Tag.
    ''' </summary>
    Private Sub ShowTab_ReorderFloorPlans()
        dgvFloorPlansReorderList.Rows.Clear()
        For Each page As TabPage In tbcFloorPlans.TabPages
            Dim row As New DataGridViewRow
            row.CreateCells(dgvFloorPlansReorderList)
            row.Cells(Col_FPlansReorderName.Index).Value = page.Text
            row.Tag = page
            dgvFloorPlansReorderList.Rows.Add(row)
        Next
    End Sub

    ''' <summary>
    ''' The settings report of PrintDocument1 as an HTML page for the print preview.
    ''' </summary>
    Private Function GenDocumentImproved() As String
        Dim enc As Func(Of String, String) = Function(s) Net.WebUtility.HtmlEncode(If(s, String.Empty))
        Dim html As New Text.StringBuilder
        html.AppendLine("<html><head><meta charset=""utf-8""></head><body style=""font-family:sans-serif"">")
        html.AppendLine("<h2 style=""text-align:center;text-decoration:underline"">" & enc(reporttitle) & "</h2>")
        html.AppendLine("<p>" & enc(filenametag & Support.AppStrings.LabelValueSeparator & IO.Path.GetFileName(CurrentWorkingFilePath)) & "<br>")
        html.AppendLine(enc(datetag & Support.AppStrings.LabelValueSeparator & Date.Today.ToShortDateString) & "</p>")
        html.AppendLine("<ul>")
        If MasterPanel1.Settings.Scheduled_Mail_General_Reports_On Then
            html.AppendLine("<li>" & enc(chkSettingsEmailsSendScheduledReportMails.Text & Support.AppStrings.LabelValueSeparator & yes & Support.AppStrings.ItemSeparator &
                            LocalizedReportInterval(MasterPanel1.Settings.Scheduled_Mail_General_Reports_Interval_Choice, SettingsModule.Settings.Language)) & "</li>")
        Else
            html.AppendLine("<li>" & enc(chkSettingsEmailsSendScheduledReportMails.Text & Support.AppStrings.LabelValueSeparator & NoLabel) & "</li>")
        End If
        html.AppendLine("<li>" & enc(chkSettingsEmailsSendNotificationMails.Text & Support.AppStrings.LabelValueSeparator & BoolToYesNo(MasterPanel1.Settings.NotifySettings.Mail_Notifications_On)) & "</li>")
        If MasterPanel1.Settings.NotifySettings.Mail_Notifications_On Then
            html.AppendLine("<li>" & enc(Support.AppStrings.SenderMailLabel & MasterPanel1.Settings.NotifySettings.SenderMail) & "</li>")
            For i As Integer = 0 To MasterPanel1.Settings.NotifySettings.RecipientEmails.Count - 1
                html.AppendLine("<li>" & enc(Support.AppStrings.RecipientLabel & i + 1 & Support.AppStrings.LabelValueSeparator & MasterPanel1.Settings.NotifySettings.RecipientEmails(i)) & "</li>")
            Next
        End If
        html.AppendLine("</ul>")
        html.AppendLine("<table border=""1"" cellspacing=""0"" cellpadding=""3"">")
        For Each gw As Gateway In MasterPanel1.Gateways
            If gw.Registered Then
                html.AppendLine("<tr><td>" & enc(gw.Name) & "</td><td>" & enc(If(gw.ConnType = GenDef.GatewayConnType.IP, gw.IP, gw.FTDI_Serial)) &
                                "</td><td>" & gw.WLessLuminairies.Count & "</td></tr>")
            End If
        Next
        html.AppendLine("</table></body></html>")
        Return html.ToString
    End Function

    ''' <summary>
    ''' The unregistered gateway is no longer an available device: it leaves the gateways (with the
    ''' devices under it) and the faults view drops the rows named after it and, with withChildren,
    ''' the rows of the devices under it.
    ''' </summary>
    Private Sub RemoveDeviceFromAvailableDevices(gw As Gateway, withChildren As Boolean)
        PersistentStatusManager1.Suspend()
        MasterPanel1.Gateways.Remove(gw)
        PersistentStatusManager1.Release()
        For j As Integer = dgvAllFaults.Rows.Count - 1 To 0 Step -1
            Dim fault As Fault = TryCast(dgvAllFaults.Rows(j).Tag, Fault)
            If fault IsNot Nothing AndAlso (fault.Name = gw.Name OrElse (withChildren AndAlso fault.ParentGateway = gw.Name)) Then
                dgvAllFaults.Rows.RemoveAt(j)
            End If
        Next
    End Sub

    ''' <summary>
    ''' A registered device added by hand takes the place of the unregistered copies the program
    ''' made when it heard that address (HandleDetectedDevice): they leave every gateway, their
    ''' timeout timers stopped. The caller suspends the status manager; the faults view drops
    ''' their rows on its next refresh.
    ''' </summary>
    Private Sub RemoveUnregisteredCopies(address As UInteger)
        For Each gw As Gateway In MasterPanel1.Gateways
            For Each nodes As Collections.IList In {gw.WLessLuminairies, gw.Extenders, gw.WirelessIOs}
                For i As Integer = nodes.Count - 1 To 0 Step -1
                    If nodes(i).Address = address AndAlso Not nodes(i).Registered Then
                        nodes(i).tmrIncrementTimeoutCounter.Stop()
                        nodes.RemoveAt(i)
                    End If
                Next
            Next
        Next
    End Sub

    ''' <summary>
    ''' After a file is opened: the summaries, the luminaires grid and the faults view.
    ''' </summary>
    Private Sub RefreshMainView()
        UpdateAllSummaries(Me, EventArgs.Empty)
        RefreshPointsGrid()
        RefreshFaultRows()
    End Sub

    ''' <summary>
    ''' Removes a gateway with its devices from the panel (as MasterPanel.ClearGateways does for
    ''' all of them), its row from DGVgateways and its fault rows. The caller suspends the status
    ''' manager around it.
    ''' </summary>
    Private Sub Perform_remove_gateway(gw As Gateway)
        If gw Is Nothing Then Return
        gw.tmrIncrementTimeoutCounter.Stop()
        For i As Integer = gw.WLessLuminairies.Count - 1 To 0 Step -1
            RemoveSelectedLuminaire(gw.WLessLuminairies(i))
        Next
        For Each ext As Extender In gw.Extenders
            ext.tmrIncrementTimeoutCounter.Stop()
        Next
        For Each wio As WirelessIO In gw.WirelessIOs
            wio.tmrIncrementTimeoutCounter.Stop()
        Next
        MasterPanel1.Gateways.Remove(gw)
        For j As Integer = DGVgateways.Rows.Count - 1 To 0 Step -1
            If DGVgateways.Rows(j).Tag Is gw Then DGVgateways.Rows.RemoveAt(j)
        Next
        RemoveDeviceFromAvailableDevices(gw, True)
        UpdateGatewaysSum()
        UpdateOfflineGatewaysSum()
    End Sub

    ''' <summary>
    ''' Ends the manual network-configuration process (on a worker): waits up to a minute for the
    ''' pending node updates, stops the tool's process, then resets the scan controls.
    ''' </summary>
    Private Sub PERFORM_NETWORK_CONFIGURATION_UPDATE_PROCESS()
        Dim tool = MasterPanel1.CurrentInstallationTool
        If tool IsNot Nothing Then
            Dim waited As New Stopwatch
            waited.Start()
            While Not tool.ZeroManualNodeUpdatesArePending() AndAlso waited.ElapsedMilliseconds < 60000
                Thread.Sleep(500)
            End While
            tool.Installation_Tool_Node_NetConfigUpdate_Process_End()
        End If
        Me.Invoke(New SimpleActionDelegate(AddressOf ResetManualNetConfigScan))
    End Sub

    Private Sub ResetManualNetConfigScan()
        tmr_Insttool_UpdateAvailable.Stop()
        btnManualNetConfigUpdateProcessScan.Tag = Nothing
        btnManualNetConfigUpdateProcessScan.Text = scan
        btnManualNetConfigUpdateProcessScan.Enabled = True
        btnManualNetConfigUpdateProcessUpdateSelected.Enabled = False
        cboxManualNetConfigUpdateCH_from.Enabled = True
        txtoskManualNetConfigUpdateSID_from.Enabled = True
        cboxManualNetConfigUpdateCH_to.Enabled = True
        txtoskManualNetConfigUpdateSID_to.Enabled = True
        manualInstallationIsStopping = False
    End Sub

    ''' <summary>
    ''' The task body of StartLampTestTask: LampTestTask's loop with this form as its owner.
    ''' </summary>
    Private Sub RunSystemLampTest(token As CancellationToken)
        Dim lampTest As New LampTestTask(Nothing) With {.StopToken = token, .Owner = Me}
        lampTest.RunSystemLampTest()
    End Sub

    ''' <summary>
    ''' The task body of StartBatteryTestTask: the battery loop of RunBatteryTestLoop, cancelled
    ''' through the token, then the idle state restored.
    ''' </summary>
    Private Sub RunSystemBatteryTest(token As CancellationToken)
        SystemBatteryTestTaskRunning = True
        Dim worker As New ComponentModel.BackgroundWorker With {.WorkerSupportsCancellation = True}
        Try
            Using token.Register(Sub() worker.CancelAsync())
                RunBatteryTestLoop(worker, New ComponentModel.DoWorkEventArgs(Nothing))
            End Using
        Catch ex As Exception
            LogWriter1.WriteToErrorsLog(ApplicationErrors, ex.Message & StackTraceBlockSeparator & ex.StackTrace)
        Finally
            worker.Dispose()
            SystemBatteryTestTaskRunning = False
            ResetBatteryTestState()
        End Try
    End Sub

    ' The state RunScheduledSystemTest hands to its 500 ms timer.
    Private scheduledTestContext As LampTestTimerContext

    Private Sub HandleTick(sender As Object, e As EventArgs)
        If scheduledTestContext IsNot Nothing Then scheduledTestContext.HandleTick(sender, e)
    End Sub

    ''' <summary>
    ''' Beep and blink for a shown notification (ShowLastNotification has started both; each
    ''' call only changes a state that differs).
    ''' </summary>
    Private Sub callBeepAndBlink(newEvent As ReceivedEvent)
        SetBeepState(True, newEvent)
        SetBlinking(True)
    End Sub

End Class
End Namespace
