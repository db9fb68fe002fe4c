' Handlers for one part of the main form. They cover starting a lamp test, saving test schedules,
' registering devices listed in the faults grid, running auto-detection, acknowledging and finding
' the last notification, managing mail settings, testing the buzzer and exporting the naming file.
' Most handlers write straight into MasterPanel1.Settings or change Registered flags on devices
' found through MasterPanel1.Gateways, then update the matching grid or label. DoAutoDetection
' sets the shared autoDetectionRunning flag, and its timeout timer clears it;
' OnAutoDetectionGoBackClick reads it. Option Compare Text makes every String comparison done with
' = or <> here case-insensitive, including the gateway-name match and the empty-sender checks.
Option Compare Text

Imports DradeTor.GenDef
Imports App

Namespace DradeTor
Partial Public Class FrmMain
    Inherits Form

    ''' <summary>
    ''' Συντονίζει όλες τις ενέργειες που πρέπει να γίνουν από άποψη GUI για να εκτελεστεί η λειτουργία του τεστ λυχνιών
    ''' </summary>
    Private Sub StartLampTest()
        ShowAllCommandsTab(Nothing)
        ' TryCast returns Nothing when the tab's Tag is empty or holds anything other than a
        ' WLessLuminaire, so the else branch, a system-wide test, is taken in both cases.
        Dim SelectedLum As WLessLuminaire = TryCast(tabAllCommands.Tag, WLessLuminaire)
        If SelectedLum IsNot Nothing Then
            ' Sends the start command to the single chosen luminaire, addressed by its Address,
            ' with the module command set to do nothing and all six trailing arguments zero.
            SendCommand(ovlAllCommandsStartLampTest, Command._START_LAMP_TEST, SelectedLum.Address.ToString(Support.AppStrings.JP()), Support.AppStrings.Jq(), True, ModuleCommand._DO_NOTHING, 0, 0, 0, 0, 0, 0)
        Else
            ' With no luminaire attached to the tab, the lamp test is requested for the whole
            ' system instead of one device.
            RequestSystemTest(Command._START_LAMP_TEST)
        End If

        ' Both branches end on the home tab, so the all-commands tab is only shown briefly while
        ' the command is issued.
        ShowHomeTab()
    End Sub

    Private Sub SetLampTestResendInterval(sender As Object, e As EventArgs) Handles btnSettingsLampTestResendIntervalSet.Click
        Try
            ' The trimmed text is written back, so the box shows exactly the value that is parsed
            ' next.
            txtoskSettingsLampTestResendIntervalValue.Text = Trim(txtoskSettingsLampTestResendIntervalValue.Text)
            ' An empty box stores the value 30. For example, "  " trims to "" and gives 30.
            If txtoskSettingsLampTestResendIntervalValue.Text.Length < 1 Then
                MasterPanel1.Settings.AutoLampTest_CmdResendIntervalSeconds = 30
            Else
                ' Val reads the leading number and ignores the rest without throwing. "45" gives
                ' 45 and "45s" also gives 45, while "abc" gives 0, so 0 is stored in that case
                ' rather than 30.
                MasterPanel1.Settings.AutoLampTest_CmdResendIntervalSeconds = Val(txtoskSettingsLampTestResendIntervalValue.Text)
            End If
        Catch ex As Exception
            ' Any exception raised while parsing or assigning also falls back to 30.
            MasterPanel1.Settings.AutoLampTest_CmdResendIntervalSeconds = 30
        End Try
    End Sub

    Private Sub btnSettingsFunctionTestSet_Click(sender As Object, e As EventArgs) Handles btnSettingsFunctionTestSet.Click
        ' The combo's SelectedIndex, not its text, is stored as the day interval, so it is -1 when
        ' no item is selected.
        Dim IntervalDay As Integer = cboxSettingsFunctionTestDayInterval.SelectedIndex
        Dim IntervalMinutes As Date = dtSettingsFunctionTestTimeInterval.Value
        MasterPanel1.Settings.FunctionTest_Interval_Day = IntervalDay
        MasterPanel1.Settings.FunctionTest_Interval_Time = IntervalMinutes
        ' The Set button is disabled once the values are stored, which marks that the settings now
        ' match the controls.
        btnSettingsFunctionTestSet.Enabled = False
    End Sub

    Private Sub btnSettingsCapacityTest1Set_Click(sender As Object, e As EventArgs) Handles btnSettingsCapacityTest1Set.Click
        ' When the box is unchecked, only the Enabled flag is cleared; the day and time stored
        ' earlier stay in the settings unchanged.
        If chkSettingsCapacityTestEnabled1.Checked Then
            MasterPanel1.Settings.CapacityTest1_Enabled = True
            MasterPanel1.Settings.CapacityTest1_Day = dtSettingsCapacityTestDate1.Value
            MasterPanel1.Settings.CapacityTest1_Time = dtSettingsCapacityTestTime1.Value
        Else
            MasterPanel1.Settings.CapacityTest1_Enabled = False
        End If
        btnSettingsCapacityTest1Set.Enabled = False
    End Sub

    Private Sub btnSettingsCapacityTest2Set_Click(sender As Object, e As EventArgs) Handles btnSettingsCapacityTest2Set.Click
        ' This is the same rule as for the first capacity test: the date and time are saved only
        ' while the test is enabled.
        If chkSettingsCapacityTestEnabled2.Checked Then
            MasterPanel1.Settings.CapacityTest2_Enabled = True
            MasterPanel1.Settings.CapacityTest2_Day = dtSettingsCapacityTestDate2.Value
            MasterPanel1.Settings.CapacityTest2_Time = dtSettingsCapacityTestTime2.Value
        Else
            MasterPanel1.Settings.CapacityTest2_Enabled = False
        End If
        btnSettingsCapacityTest2Set.Enabled = False
    End Sub

    Private Sub btnAllFaultsRegisterLuminaire_Click(sender As Object, e As EventArgs) Handles btnAllFaultsRegisterLuminaire.Click
        ' Only the first selected row counts, and its Tag is expected to hold the Fault whose Uid
        ' identifies the device.
        If dgvAllFaults.SelectedRows.Count >= 1 Then
            Dim FFault As Fault = TryCast(dgvAllFaults.SelectedRows(0).Tag, Fault)

            ' Gateways are searched in order, and within each gateway luminaires come first, then
            ' extenders, then wireless IOs. The first device whose Address equals the fault's Uid
            ' decides the outcome, and every path that finds one returns at once.
            For Each Gtway As Gateway In MasterPanel1.Gateways
                For Each Lum As WLessLuminaire In Gtway.WLessLuminairies
                    If Lum.Address = FFault.Uid Then
                        ' A match that is already registered only shows an error, and nothing
                        ' changes.
                        If Lum.Registered Then
                            MessageBox.Show(msgSelectedDeviceAlreadyRegistered, titleError, MessageBoxButtons.OK, MessageBoxIcon.Error)
                            Return
                        Else
                            Dim RegisterTimer As Timer = Nothing
                            Dim tmrStopWatch As Stopwatch = Nothing

                            ' Only the luminaire path needs its own gateway to be registered
                            ' first. If it is not, the luminaire stays unregistered and the search
                            ' stops.
                            If Not Gtway.Registered Then
                                MessageBox.Show(msgGatewayNotRegistered, titleError, MessageBoxButtons.OK, MessageBoxIcon.Error)
                                Return
                            Else
                                Lum.Registered = True
                            End If
                            ' A 33x33 OK icon is placed 1 pixel to the right of the register
                            ' button, at the same height, as visual confirmation.
                            Dim OkPicBox As New PictureBox
                            OkPicBox.Image = LocalizedImages.Ok_48
                            OkPicBox.SizeMode = PictureBoxSizeMode.Zoom
                            OkPicBox.Size = New Drawing.Size(33, 33)
                            OkPicBox.Name = strOk
                            OkPicBox.Location = New Drawing.Point(btnAllFaultsRegisterLuminaire.Location.X + btnAllFaultsRegisterLuminaire.Width + 1, btnAllFaultsRegisterLuminaire.Location.Y)
                            dbpAllFaultsContainer.Controls.Add(OkPicBox)

                            ' The stopwatch measures the 3000 ms display time, and a 10 ms timer
                            ' polls it. On the first tick at or after 3 s, the timer stops and
                            ' disposes itself, and disposing the picture box also takes it out of
                            ' the container's controls.
                            tmrStopWatch = New Stopwatch
                            tmrStopWatch.Start()
                            RegisterTimer = New Timer
                            RegisterTimer.Interval = 10
                            ' The lambda captures this click's own RegisterTimer, stopwatch and
                            ' picture box, so icons from several clicks expire independently.
                            AddHandler RegisterTimer.Tick, Sub(sndr As Object, evnts As EventArgs)
                                                               If tmrStopWatch.Elapsed.TotalMilliseconds >= 3000 Then
                                                                   RegisterTimer.Stop()
                                                                   RegisterTimer.Dispose()
                                                                   RegisterTimer = Nothing
                                                                   tmrStopWatch.Stop()
                                                                   OkPicBox.Dispose()
                                                               End If
                                                           End Sub
                            RegisterTimer.Start()
                            ' Returning here ends the search. A Uid that matches no device in any
                            ' gateway falls through all loops and leaves everything unchanged,
                            ' with no message.
                            Return
                        End If
                    End If
                Next

                For Each Ext As Extender In Gtway.Extenders
                    If Ext.Address = FFault.Uid Then
                        ' Extenders follow the same rules as luminaires, except that the parent
                        ' gateway's Registered flag is not checked.
                        If Ext.Registered Then
                            MessageBox.Show(msgSelectedDeviceAlreadyRegistered, titleError, MessageBoxButtons.OK, MessageBoxIcon.Error)
                            Return
                        Else
                            Dim RegisterTimer As Timer = Nothing
                            Dim tmrStopWatch As Stopwatch = Nothing

                            Ext.Registered = True
                            Dim OkPicBox As New PictureBox

                            OkPicBox.Image = LocalizedImages.Ok_48
                            OkPicBox.SizeMode = PictureBoxSizeMode.Zoom
                            OkPicBox.Size = New Drawing.Size(33, 33)
                            OkPicBox.Name = strOk
                            OkPicBox.Location = New Drawing.Point(btnAllFaultsRegisterLuminaire.Location.X + btnAllFaultsRegisterLuminaire.Width + 1, btnAllFaultsRegisterLuminaire.Location.Y)
                            dbpAllFaultsContainer.Controls.Add(OkPicBox)

                            tmrStopWatch = New Stopwatch
                            tmrStopWatch.Start()
                            RegisterTimer = New Timer
                            RegisterTimer.Interval = 10
                            AddHandler RegisterTimer.Tick, Sub(sndr As Object, evnts As EventArgs)
                                                               If tmrStopWatch.Elapsed.TotalMilliseconds >= 3000 Then
                                                                   RegisterTimer.Stop()
                                                                   RegisterTimer.Dispose()
                                                                   RegisterTimer = Nothing
                                                                   tmrStopWatch.Stop()
                                                                   OkPicBox.Dispose()
                                                               End If
                                                           End Sub
                            RegisterTimer.Start()
                            Return
                        End If
                    End If
                Next
                For Each Inout As WirelessIO In Gtway.WirelessIOs
                    If Inout.Address = FFault.Uid Then
                        ' Wireless IOs are handled like extenders: a matching Address is
                        ' registered without looking at the gateway, and the same 3 s OK icon
                        ' appears.
                        If Inout.Registered Then
                            MessageBox.Show(msgSelectedDeviceAlreadyRegistered, titleError, MessageBoxButtons.OK, MessageBoxIcon.Error)
                            Return
                        Else
                            Dim RegisterTimer As Timer = Nothing
                            Dim tmrStopWatch As Stopwatch = Nothing

                            Inout.Registered = True
                            Dim OkPicBox As New PictureBox

                            OkPicBox.Image = LocalizedImages.Ok_48
                            OkPicBox.SizeMode = PictureBoxSizeMode.Zoom
                            OkPicBox.Size = New Drawing.Size(33, 33)
                            OkPicBox.Name = strOk
                            OkPicBox.Location = New Drawing.Point(btnAllFaultsRegisterLuminaire.Location.X + btnAllFaultsRegisterLuminaire.Width + 1, btnAllFaultsRegisterLuminaire.Location.Y)
                            dbpAllFaultsContainer.Controls.Add(OkPicBox)

                            tmrStopWatch = New Stopwatch
                            tmrStopWatch.Start()
                            RegisterTimer = New Timer
                            RegisterTimer.Interval = 10
                            AddHandler RegisterTimer.Tick, Sub(sndr As Object, evnts As EventArgs)
                                                               If tmrStopWatch.Elapsed.TotalMilliseconds >= 3000 Then
                                                                   RegisterTimer.Stop()
                                                                   RegisterTimer.Dispose()
                                                                   RegisterTimer = Nothing
                                                                   tmrStopWatch.Stop()
                                                                   OkPicBox.Dispose()
                                                               End If
                                                           End Sub
                            RegisterTimer.Start()
                            Return
                        End If
                    End If
                Next
            Next
        End If
    End Sub

    Private Sub OnAllCommandsCustomClick(sender As Object, e As EventArgs) Handles ovlAllCommandsCustom.Click
        Dim frmCustom As New frmCustomCmd
        frmCustom.ShowDialog()
        frmCustom.Dispose()
        ' Nothing is sent unless the dialog reports both that Send was pressed and that the
        ' command is valid.
        If frmCustom.PressedSendAndCmdIsOK Then
            ' A zero-length byte array is refused with a message instead of being sent.
            If frmCustom.CommandBytes.Length < 1 Then
                MessageBox.Show(msgCommandTextIsEmpty)
                Return
            Else
                SendCustomCommand(frmCustom.CommandBytes)
            End If
        End If
    End Sub

    Private Sub ovlOtherOptsAutoDetection_Click(sender As Object, e As EventArgs) Handles ovlOtherOptsAutoDetection.Click
        ' The tab is shown before detection starts, because DoAutoDetection may switch straight
        ' back to the home tab when no gateway is registered.
        ShowAutoDetectionTab()
        DoAutoDetection()
    End Sub

    Private Sub DoAutoDetection()

        ' Previous results are cleared first, so the grid only lists devices found by this run.
        dgvAutoDetected.Rows.Clear()

        ' Detection needs at least one registered gateway. Otherwise it shows an error, returns
        ' home and starts no timers.
        If MasterPanel1.Gateways.FindAll(Function(gw As Gateway) gw.Registered).Count < 1 Then
            MessageBox.Show(msgAutoDetectionAbortedNoGateway, titleError, MessageBoxButtons.OK, MessageBoxIcon.Error)
            ShowHomeTab()

        Else
            Dim tmrStopWatch As Stopwatch
            Dim tmrAutoDetectionTimeout As Timer
            Dim tmrTimeOutCounter As Integer
            Dim tmrAutoDetectionTotalTimeout As Timer
            Dim tmrAutoDetectionTotalTimeoutCounter As Integer
            Dim TotalTimeoutMinutes As Date
            Dim ResendFrequencySeconds As Date

            ' Every gateway is scanned here, registered or not. Each unregistered luminaire,
            ' extender and wireless IO is marked registered and listed, so running detection again
            ' lists only devices that appeared since.
            For Each Gtway As Gateway In MasterPanel1.Gateways
                For Each Lum As WLessLuminaire In Gtway.WLessLuminairies
                    If Lum.Registered = False Then
                        Lum.Registered = True
                        Dim row As DataGridViewRow = New DataGridViewRow
                        row.CreateCells(dgvAutoDetected)

                        row.Cells(Col_AutoDetectedName.Index).Value = Lum.Name
                        ' The ?. operator passes Nothing to the type lookup when a device has no
                        ' Status yet, instead of throwing.
                        row.Cells(Col_AutoDetectedType.Index).Value = GetPointTypeTextByLanguage(Lum.Status?.Module_Type, SettingsModule.Settings.Language)
                        ' Only luminaire models are converted through the standard and localized
                        ' labels. Extenders and wireless IOs show the raw model code.
                        row.Cells(Col_AutoDetectedModel.Index).Value = ToLocalizedLabel(ToStandardLabel(Lum.Model?.Code))
                        row.Height = dgvAutoDetected.RowTemplate.Height
                        row.Tag = Lum

                        dgvAutoDetected.Rows.Add(row)
                    End If
                Next
                For Each Ext As Extender In Gtway.Extenders
                    If Ext.Registered = False Then
                        Ext.Registered = True
                        Dim row As DataGridViewRow = New DataGridViewRow
                        row.CreateCells(dgvAutoDetected)

                        row.Cells(Col_AutoDetectedName.Index).Value = Ext.Name
                        row.Cells(Col_AutoDetectedType.Index).Value = GetPointTypeTextByLanguage(Ext.Status?.Module_Type, SettingsModule.Settings.Language)
                        row.Cells(Col_AutoDetectedModel.Index).Value = Ext.Model?.Code
                        row.Height = dgvAutoDetected.RowTemplate.Height
                        row.Tag = Ext

                        dgvAutoDetected.Rows.Add(row)
                    End If
                Next
                For Each Inout As WirelessIO In Gtway.WirelessIOs
                    If Inout.Registered = False Then
                        Inout.Registered = True
                        Dim row As DataGridViewRow = New DataGridViewRow
                        row.CreateCells(dgvAutoDetected)

                        row.Cells(Col_AutoDetectedName.Index).Value = Inout.Name
                        row.Cells(Col_AutoDetectedType.Index).Value = GetPointTypeTextByLanguage(Inout.Status?.Module_Type, SettingsModule.Settings.Language)
                        row.Cells(Col_AutoDetectedModel.Index).Value = Inout.Model?.Code
                        row.Height = dgvAutoDetected.RowTemplate.Height
                        row.Tag = Inout

                        dgvAutoDetected.Rows.Add(row)

                    End If
                Next

                ' This is updated after each gateway and relies on implicit conversion of the
                ' count to text; after the last gateway it holds the total number of rows.
                lblAutoDetectionTotalFoundValue.Text = dgvAutoDetected.Rows.Count

            Next

            ' This flag makes the go-back button ask for confirmation until the timeout timer
            ' clears it.
            autoDetectionRunning = True
            autoDetectionDevicesList.Clear()

            ' Only the Minute part of this Date is used as the detection length.
            TotalTimeoutMinutes = New Date(2000, 1, 1, 0, 3, 0, 0)

            ResendFrequencySeconds = New Date(2000, 1, 1, 0, 0, 0, 0)

            tmrStopWatch = New Stopwatch
            tmrAutoDetectionTimeout = New Timer
            With tmrAutoDetectionTimeout
                ' Minute 3 gives 3 × 1000 × 60 = 180000 ms, compared against the stopwatch.
                tmrTimeOutCounter = CInt(TotalTimeoutMinutes.Minute * 1000 * 60)  '1000 msecs -- 60 secs
                ' Polling every 100 ms means the timeout is noticed at most about 100 ms after
                ' 180000 ms have elapsed.
                .Interval = 100
                AddHandler tmrAutoDetectionTimeout.Tick, Sub(s As Object, events As EventArgs)
                                                             ' When the window ends, this stops its own timer,
                                                             ' clears the running flag, returns to the home tab,
                                                             ' and stops the stopwatch and the resend timer, so
                                                             ' no more status requests go out.
                                                             If tmrStopWatch.Elapsed.TotalMilliseconds >= tmrTimeOutCounter Then
                                                                 'Stop timer and reset the IsRunning Flag
                                                                 tmrAutoDetectionTimeout.Stop()
                                                                 autoDetectionRunning = False
                                                                 ShowHomeTab()

                                                                 tmrStopWatch.Stop()

                                                                 tmrAutoDetectionTotalTimeout.Stop()

                                                             End If
                                                         End Sub
            End With

            tmrAutoDetectionTotalTimeout = New Timer
            With tmrAutoDetectionTotalTimeout
                tmrAutoDetectionTotalTimeoutCounter = 0
                ' A status request for all devices is sent once per minute. Within the
                ' three-minute window this adds requests at about 60 s and 120 s to the one sent
                ' immediately below.
                .Interval = 60000
                AddHandler tmrAutoDetectionTotalTimeout.Tick, Sub(s As Object, events As EventArgs)
                                                                  SendCommand(ovlOtherOptsAutoDetection, Command._REQUEST_STATUS, strAllDevices, DefaultTimeToSend, False, ModuleCommand._DO_NOTHING, 0, 0, 0, 0, 0, 0)

                                                                  ' The counter goes up for every request, including
                                                                  ' the first one sent directly after the timers
                                                                  ' start.
                                                                  tmrAutoDetectionTotalTimeoutCounter += 1
                                                                  tmrAutoDetectionTotalTimeout.Start()
                                                              End Sub
            End With

            ' The stopwatch and timeout timer start before the first request, so the three-minute
            ' window covers it. The resend timer starts last, so its first tick comes a full
            ' minute after that request.
            tmrStopWatch.Start()
            tmrAutoDetectionTimeout.Start()

            SendCommand(ovlOtherOptsAutoDetection, Command._REQUEST_STATUS, strAllDevices, DefaultTimeToSend, False, ModuleCommand._DO_NOTHING, 0, 0, 0, 0, 0, 0)
            tmrAutoDetectionTotalTimeoutCounter += 1

            tmrAutoDetectionTotalTimeout.Start()
        End If
    End Sub

    Private Sub OnAutoDetectedRowPostPaint(sender As Object, e As DataGridViewRowPostPaintEventArgs) Handles dgvAutoDetected.RowPostPaint
        Try
            ' A failure while painting header numbers is shown as a toast and logged with its
            ' stack trace, instead of escaping from the paint event.
            PaintRowHeaderNumber(dgvAutoDetected, e)
        Catch ex As Exception
            ShowToast(ex.Message)
            LogWriter1.WriteToErrorsLog(strLogErrorGuiCrash, ex.Message & vbNewLine & ex.StackTrace)
        End Try
    End Sub

    Private Sub OnAutoDetectionGoBackClick(sender As Object, e As EventArgs) Handles btnAutoDetectionGoBack.Click
        ' While detection is running, only Yes leaves the tab; No and Cancel keep the user there.
        ' Leaving does not stop the timers, so the timeout still switches to the home tab when the
        ' three minutes end.
        If autoDetectionRunning Then
            If MessageBox.Show(msgAutoDetectionRunningWarning, titleConfirmNeeded, MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
                ShowOtherOptionsTab()
            End If
        Else
            ShowOtherOptionsTab()
        End If
    End Sub

    Private Sub OnAllFaultsRegisterGatewayClick(sender As Object, e As EventArgs) Handles btnAllFaultsRegisterGateway.Click
        If dgvAllFaults.SelectedRows.Count >= 1 Then
            Dim FFault As Fault = TryCast(dgvAllFaults.SelectedRows(0).Tag, Fault)

            For Each Gtway As Gateway In MasterPanel1.Gateways
                ' Gateways are matched by Name, not by address, and the match is case-insensitive
                ' under Option Compare Text. The first match decides, and the handler returns.
                If Gtway.Name = FFault.Name Then
                    If Gtway.Registered Then
                        MessageBox.Show(msgSelectedDeviceAlreadyRegistered, titleError, MessageBoxButtons.OK, MessageBoxIcon.Error)
                        Return
                    Else
                        Dim RegisterTimer As Timer = Nothing
                        Dim tmrStopWatch As Stopwatch = Nothing

                        Gtway.Registered = True
                        ' Once the flag reads back True, the gateway's own row is added to the
                        ' gateways grid.
                        If Gtway.Registered Then AddGatewayRowToDgvGateways(Gtway.CreateDgvRow)

                        ' This shows the same 3 s OK icon as device registration, placed to the
                        ' right of the gateway button and cleaned up by its own 10 ms timer.
                        Dim OkPicBox As New PictureBox
                        OkPicBox.Image = LocalizedImages.Ok_48
                        OkPicBox.SizeMode = PictureBoxSizeMode.Zoom
                        OkPicBox.Size = New Drawing.Size(33, 33)
                        OkPicBox.Name = strOk
                        OkPicBox.Location = New Drawing.Point(btnAllFaultsRegisterGateway.Location.X + btnAllFaultsRegisterGateway.Width + 1, btnAllFaultsRegisterLuminaire.Location.Y)
                        dbpAllFaultsContainer.Controls.Add(OkPicBox)

                        tmrStopWatch = New Stopwatch
                        tmrStopWatch.Start()
                        RegisterTimer = New Timer
                        RegisterTimer.Interval = 10
                        AddHandler RegisterTimer.Tick, Sub(sndr As Object, evnts As EventArgs)
                                                           If tmrStopWatch.Elapsed.TotalMilliseconds >= 3000 Then
                                                               RegisterTimer.Stop()
                                                               RegisterTimer.Dispose()
                                                               RegisterTimer = Nothing
                                                               tmrStopWatch.Stop()
                                                               OkPicBox.Dispose()
                                                           End If
                                                       End Sub
                        RegisterTimer.Start()
                        Return
                    End If
                End If
            Next
        End If
    End Sub

    Private Sub OnAcknowledgeClick(sender As Object, e As EventArgs) Handles btnAckn.Click
        ' Acknowledging silences and freezes the alert: the bell turns to the not-ringing image,
        ' beeping and blinking stop, and the button is disabled. The notification text stays, with
        ' reset colours.
        picboxLastNotification.Image = LocalizedImages.not_ringing_bell_bw
        btnAckn.Enabled = False
        SetBeepState(False, Nothing)
        SetBlinking(False)
        txtLastNotification.BackColor = Color.WhiteSmoke
        txtLastNotification.ForeColor = Color.Red
    End Sub

    Private Sub OnLastNotificationTextClick(sender As Object, e As EventArgs) Handles txtLastNotification.Click
        BringLastNotificationToView()
    End Sub

    Private Sub OnLastNotificationPictureClick(sender As Object, e As EventArgs) Handles picboxLastNotification.Click
        BringLastNotificationToView()
    End Sub

    Private Sub BringLastNotificationToView()
        ' The text box's Tag holds the event behind the last notification. When it holds none,
        ' nothing happens and no message is shown.
        Dim RelatedEvent As ReceivedEvent = TryCast(txtLastNotification.Tag, ReceivedEvent)
        Dim DidFindevent As Boolean
        'Scroll dgvevents to the notification event and select the events row
        If RelatedEvent IsNot Nothing Then
            For Each row As DataGridViewRow In DGVevents.Rows
                Dim graphicRevent As ReceivedEvent = TryCast(row.Tag, ReceivedEvent)
                If graphicRevent IsNot Nothing Then
                    With graphicRevent
                        ' A row counts as the same event only when timestamp, UID, source and
                        ' description all match, and the first such row wins.
                        If .Timestamp = RelatedEvent.Timestamp AndAlso .UID = RelatedEvent.UID AndAlso _
                            .Source = RelatedEvent.Source AndAlso .Description = RelatedEvent.Description Then
                            'Bring events tab to view
                            ShowEventsTab()
                            'Select row and make it visible
                            row.Selected = True
                            ' Setting the first displayed row scrolls the grid so the selected row
                            ' is at the top of the view.
                            DGVevents.FirstDisplayedScrollingRowIndex = row.Index
                            'Break out from loop
                            DidFindevent = True
                            Exit For
                        End If
                    End With
                End If
            Next

            'In case event has not been found in dgvevents...
            If Not DidFindevent Then _
                MessageBox.Show(msgCouldNotFindEventInEventsList, titleInfo, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End If
    End Sub

    Private Sub OnSetSenderMailClick(sender As Object, e As EventArgs) Handles btnSettingsSetSenderMail.Click
        Dim frm As New frmSetSenderEmail
        frm.ShowDialog()
        frm.Dispose()
        ' Only the label is updated here, and only when the dialog reports success; a cancelled
        ' dialog leaves the display unchanged.
        If frm.ClosedSuccessfully Then _
            lblSettingsEmailSenderMailDisplay.Text = frm.SenderMail

    End Sub

    Private Sub OnConfigureGmailLinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles lblConfigureGmail.LinkClicked
        Dim Title As String = strConfigureGmail
        ' The article text fills strArticle1Part1 with the section heading label and the clicked
        ' link's own text.
        Dim Article As String = String.Format(strArticle1Part1, lblHowToConfigureEmail.Text, lblConfigureGmail.Text)
        OpenInBrowser(Title, Article)
    End Sub

    Private Sub OnConfigureYahooLinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles lblConfigureYahoo.LinkClicked
        Dim Title As String = strConfigureYahoo
        Dim Article As String = String.Format(strArticle1Part1, lblHowToConfigureEmail.Text, lblConfigureYahoo.Text)
        OpenInBrowser(Title, Article)
    End Sub

    Private Sub OnGmailHostPortLinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles lblGmailHostPort.LinkClicked
        ' The title is the host/port heading joined directly with the provider string; the Yahoo
        ' handler below builds its title the same way.
        Dim Title As String = strHostPortConfig & strGmail
        Dim Article As String = String.Format(strArticle1Part1, lblHowToMailServerHostAndPort.Text, lblGmailHostPort.Text)
        OpenInBrowser(Title, Article)
    End Sub

    Private Sub OnYahooHostPortLinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles lblYahooHostPort.LinkClicked
        Dim Title As String = strHostPortConfig & strYahoo
        Dim Article As String = String.Format(strArticle1Part1, lblHowToMailServerHostAndPort.Text, lblYahooHostPort.Text)
        OpenInBrowser(Title, Article)
    End Sub

    Private Sub OnEmailRecipientsAddClick(sender As Object, e As EventArgs) Handles btnSettingsEmailsRecipientsAdd.Click
        ' The limit is checked before the dialog opens, so the list never grows past five entries
        ' through this handler. Duplicate addresses are not checked.
        If MasterPanel1.Settings.NotifySettings.RecipientEmails.Count >= 5 Then
            MessageBox.Show(msgMaxMailRecipientsReached, titleError, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return
        End If

        Dim frm As New frmSetRecipientsEmails
        frm.ShowDialog()
        frm.Dispose()
        If frm.ClosedSuccessfully Then
            ' The settings list and the grid get the same address together, keeping them matched,
            ' which the delete handler relies on.
            MasterPanel1.Settings.NotifySettings.RecipientEmails.Add(frm.NewRecipientMail)

            Dim row As DataGridViewRow = New DataGridViewRow
            row.CreateCells(dgvSettingsEmailRecipients)
            row.Cells(0).Value = frm.NewRecipientMail
            row.Height = dgvSettingsEmailRecipients.RowTemplate.Height
            dgvSettingsEmailRecipients.Rows.Add(row)
        End If
    End Sub

    Private Sub OnEmailRecipientsDeleteClick(sender As Object, e As EventArgs) Handles btnSettingsEmailsRecipientsDelete.Click
        If dgvSettingsEmailRecipients.SelectedRows.Count > 0 Then
            ' Deletion uses the address text in the selected row, so the settings entry is removed
            ' by value, not by position.
            Dim EmailToDelete As String = CStr(dgvSettingsEmailRecipients.SelectedRows(0).Cells(0).Value)
            MasterPanel1.Settings.NotifySettings.RecipientEmails.Remove(EmailToDelete)
            dgvSettingsEmailRecipients.Rows.Remove(dgvSettingsEmailRecipients.SelectedRows(0))
        End If

    End Sub

    Private Sub OnBuzzerTestClick(sender As Object, e As EventArgs) Handles btnBuzzerTest.Click
        ' The beep runs on its own thread, so the UI thread is not blocked while it sounds.
        Dim BuzzThread As Threading.Thread = New Threading.Thread(AddressOf BeepOnce)
        BuzzThread.Start()

        If EvralorTabletManager1.IsActive Then

            Dim prevBuzzLEDmode As Byte
            Dim prevBuzzRingType As Byte
            Dim prevBuzzCommand As Byte

            btnBuzzerTest.Enabled = False
            prevBuzzLEDmode = EvralorTabletManager1.Get_Buzzer_LED_Mode
            ' The mode byte is split into nibbles: for example 0x5A gives a ring type of 0x0A (low
            ' nibble) and a command of 0x50 (high nibble).
            prevBuzzRingType = CByte(prevBuzzLEDmode And &HF)
            prevBuzzCommand = CByte(prevBuzzLEDmode And &HF0)
            Dim newCmd As Byte = &H8
            ' The high nibble is kept and only the low nibble is replaced with 8 for the test,
            ' after which status is requested.
            EvralorTabletManager1.Set_Buzzer_LED_Mode(prevBuzzCommand, newCmd)
            EvralorTabletManager1.RequestStatus()
            'Wait after buzzing and set old state
            Dim BuzzTimer As New Timer
            With BuzzTimer
                .Interval = 1200
                AddHandler BuzzTimer.Tick, Sub(a As Object, b As EventArgs)
                                               EvralorTabletManager1.Set_Buzzer_LED_Mode(prevBuzzCommand, prevBuzzRingType)
                                               EvralorTabletManager1.RequestStatus()
                                               BuzzTimer.Stop()
                                               BuzzTimer.Dispose()
                                               btnBuzzerTest.Enabled = True
                                           End Sub
                .Start()
            End With
        End If


    End Sub

    Private Sub OnSendNotificationMailsCheckedChanged(sender As Object, e As EventArgs) Handles chkSettingsEmailsSendNotificationMails.CheckedChanged
        MasterPanel1.Settings.NotifySettings.Mail_Notifications_On = chkSettingsEmailsSendNotificationMails.Checked
        ' The mail settings tab is enabled while either mail option is checked, for example when
        ' notifications are off but scheduled reports are on.
        tbcEmailSettings.Enabled = chkSettingsEmailsSendNotificationMails.Checked Or chkSettingsEmailsSendScheduledReportMails.Checked
    End Sub

    Private Sub btnSettingsEmailsDeleteSenderMail_Click(sender As Object, e As EventArgs) Handles btnSettingsEmailsDeleteSenderMail.Click
        ' Nothing is asked or cleared when no sender is set.
        If MasterPanel1.Settings.NotifySettings.SenderMail <> String.Empty Then
            If MessageBox.Show(msgRUsureDeleteSenderEmail, titleConfirmNeeded, MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
                MasterPanel1.Settings.NotifySettings.SenderMail = String.Empty
                MasterPanel1.Settings.NotifySettings.SenderPass = String.Empty
                MasterPanel1.Settings.NotifySettings.MailServer_Host = String.Empty
                ' Confirming with Yes clears the sender, password and host, sets the port to 0,
                ' and the label shows the not-set text.
                MasterPanel1.Settings.NotifySettings.Mailserver_Port = 0
                lblSettingsEmailSenderMailDisplay.Text = notSet
            End If
        End If
    End Sub

    Private Sub OnSendTestMailClick(sender As Object, e As EventArgs) Handles btnSettingsEmailsSendTestMail.Click
        ' A test mail needs both a sender and at least one recipient, and each missing part gets
        ' its own error.
        If MasterPanel1.Settings.NotifySettings.SenderMail <> String.Empty Then
            If MasterPanel1.Settings.NotifySettings.RecipientEmails.Count > 0 Then
                ' The mail is only added to the sender's buffer, so the confirmation is shown
                ' before it has actually been delivered.
                EmailSender1.AddMailToBuffer(testMailBody)
                MessageBox.Show(testMailSent, titleInfo, MessageBoxButtons.OK, MessageBoxIcon.Information)
            Else
                MessageBox.Show(msgNoRecipientsTestMailNotSent, titleError, MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
        Else
            MessageBox.Show(msgMailNotSentAddSender, titleError, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End If

    End Sub

    Private Sub MasterPanel1_SendNotificationMail(RelatedEvent As ReceivedEvent)
        ' Only the global mail switch is checked here. The per-type notify flags set by the
        ' checkboxes below are not consulted in this method.
        If MasterPanel1.Settings.NotifySettings.Mail_Notifications_On Then _
            EmailSender1.AddMailToBuffer(RelatedEvent.ToLastNotificationString)
    End Sub

    Private Sub EmailSender1_SendCompleted(sender As Object, e As System.ComponentModel.AsyncCompletedEventArgs)
        If e.Cancelled OrElse e.Error IsNot Nothing Then
            ' A mail that was not sent is shown and logged; the sender goes on with the next one.
            Dim reason As String = If(e.Error IsNot Nothing, e.Error.Message, titleError)
            ShowToast(reason)
            LogWriter1.WriteToErrorsLog(Support.AppStrings.SystemSourceName, reason)
        End If
    End Sub


    Private Sub OnNotifyFaultCheckedChanged(sender As Object, e As EventArgs) Handles chkSettingsNotificationsNotifyFault.CheckedChanged
        ' Each notification checkbox writes to the settings as soon as it changes, with no Set
        ' button, unlike the test schedules above.
        MasterPanel1.Settings.NotifySettings.Fault_notify = chkSettingsNotificationsNotifyFault.Checked
    End Sub

    Private Sub OnNotifyNormalCheckedChanged(sender As Object, e As EventArgs) Handles chkSettingsNotificationsNotifyNormal.CheckedChanged
        MasterPanel1.Settings.NotifySettings.Normal_notify = chkSettingsNotificationsNotifyNormal.Checked
    End Sub

    Private Sub OnNotifyTestCheckedChanged(sender As Object, e As EventArgs) Handles chkSettingsNotificationsNotifyTest.CheckedChanged
        MasterPanel1.Settings.NotifySettings.Test_notify = chkSettingsNotificationsNotifyTest.Checked
    End Sub

    Private Sub OnNotifyEmergencyCheckedChanged(sender As Object, e As EventArgs) Handles chkSettingsNotificationsNotifyEmergency.CheckedChanged
        MasterPanel1.Settings.NotifySettings.Emergency_notify = chkSettingsNotificationsNotifyEmergency.Checked
    End Sub

    Private Sub OnBuzzerBeepCheckedChanged(sender As Object, e As EventArgs) Handles chkBuzzerBeep.CheckedChanged
        ' The buzzer option is stored with the other notification flags, in the same immediate
        ' way.
        MasterPanel1.Settings.NotifySettings.Buzzer_notify = chkBuzzerBeep.Checked
    End Sub

    Private Sub ovlOtherOptsExportNamingFile_Click(sender As Object, e As EventArgs) Handles ovlOtherOptsExportNamingFile.Click

        'Export saveFileDialog
        Dim dlg As SaveFileDialog = New SaveFileDialog
        ' The dialog's default extension and filter both come from string resources.
        dlg.DefaultExt = strExportNameFileSuffix
        dlg.Filter = strExportNameFileDefaultName
        If dlg.ShowDialog() = DialogResult.OK Then
            ' The export runs only on OK; cancelling the dialog does nothing.
            ExportNamingFile(dlg.FileName)
        End If
    End Sub
End Class
End Namespace
