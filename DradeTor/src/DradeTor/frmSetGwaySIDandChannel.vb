' Windows Forms dialog that changes the network SID and RF channel of one gateway. On load it
' shows the gateway in a one-row grid, then fills the channel list and applies the chosen language
' strings. If the gateway's current SID or channel reads zero, it first requests a fresh status
' and waits for it. Pressing update checks that the SID is 8 hex digits, then starts a background
' task. That task sends the update command through FrmMain.SendCommand2Gateway and polls status
' until the gateway reports the new values or a time budget runs out. A UI timer drives the
' progress bar from a shared stopwatch, and the task hands the outcome back to the UI thread,
' which stores it in FinalUpdateSucceded.
Option Compare Text

Imports System.Drawing
Imports System.Threading
Imports System.Windows.Forms
Imports App


Namespace DradeTor
Public Class frmSetGwaySIDandChannel
    ''' <summary>
    ''' Set by btnUpdateNow_Click after checking; the background task sends them and compares the
    ''' gateway's reported status against them to decide success.
    ''' </summary>
    Private newSID As UInt32
    Private newRFchannel As UInt32

    ''' <summary>
    ''' Gateway passed to the constructor; every command, status read and grid cell in this form
    ''' refers to it.
    ''' </summary>
    Private targetGateway As Gateway

    '======== ASYNCHRONOUS UPDATE TASK ==================================
    Private Property UpdateProcessTask As Task
    Private Property UpdateProcessTaskRunning As Boolean
    Private Property UpdateProcessTaskCancellationToken As CancellationTokenSource

    '======== RUNTIME RESULTS ===========================================================
    Public Property FinalUpdateSucceded As Boolean
    ''' <summary>
    ''' Started when the update task is queued and reset when it finishes; the progress timer reads
    ''' its elapsed seconds.
    ''' </summary>
    Private swWholeProcess As New Stopwatch
    Private tmrUpdateProcessBar As New System.Windows.Forms.Timer
    ''' <summary>
    ''' Kept so the previous Tick lambda can be removed before a new one is attached; otherwise a
    ''' second update run would stack handlers, each holding its own timeout.
    ''' </summary>
    Private tmrUpdateProcessBarTick As EventHandler
    ''' <summary>
    ''' Set only by btnClose_Click; the Closing handler cancels any close while this is False.
    ''' </summary>
    Private closedByX As Boolean

    '======== VARS to HOLD MULTILANGUAGE STRINGS ==================================
    Dim success As String
    ''' <summary>
    ''' Filled by the applyLanguage routines and shown in lblUpdateResult when an update ends.
    ''' </summary>
    Dim failure As String

    Dim msg_uWantToClearThisGatewaysDevices As String
    '-------------------------------------

    Sub New(_targetGway As Gateway)

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        targetGateway = _targetGway
        TableLayoutPanel3.Visible = False
        dgvTargetGway.Columns(Col_TargetGwayNID.Index).Visible = False
    End Sub

    ''' <summary>
    ''' Runs initForm before the form is first shown, so the grid and combo box are filled by then.
    ''' </summary>
    Private Sub frmSetNewSIDandChannel_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        initForm()
    End Sub

    Private Sub initForm()

        ' Grid fill comes first; it may start a status request whose polling timer finishes after
        ' initForm has returned.
        fillTargetGway()
        updateCBox_RFchanels()

        'dealing with local languages
        Select Case SettingsModule.Settings.Language
            Case ENGLISH
                applyLanguage_English()

            Case GREEK
                applyLanguage_Greek()

            Case NORWEGIAN
                applyLanguage_Norwegian()

            Case SWEDISH
                applyLanguage_Swedish()
        End Select

    End Sub

    Private Sub fillTargetGway()
        Dim newRow As New DataGridViewRow
        With newRow
            .CreateCells(dgvTargetGway)
            .Height = dgvTargetGway.RowTemplate.Height
            .Cells(Col_TargetGwayName.Index).Value = targetGateway.Name
            ' UID is shown in the same hex format as the SIDs.
            .Cells(Col_TargetGwayUID.Index).Value = targetGateway.UID.ToString(GenDef.FORMAT_hex_no4bytes)
            .Cells(Col_TargetGwayConnType.Index).Value = targetGateway.Model.ConnectionType

            ' Only USB and IP gateways fill this cell; any other connection type leaves it empty.
            If targetGateway.ConnType = GenDef.GatewayConnType.USB Then
                .Cells(Col_TargetGwayIPorSerial.Index).Value = targetGateway.FTDI_Serial
            ElseIf targetGateway.ConnType = GenDef.GatewayConnType.IP Then
                .Cells(Col_TargetGwayIPorSerial.Index).Value = targetGateway.IP
            End If

            ' Zero in either the current SID or the channel means no usable status yet. With both
            ' non-zero, the row is shown at once and editing is enabled with the current SID
            ' prefilled.
            If (targetGateway.Get_RT_status_Current_SID <> 0) And (targetGateway.Get_RT_status_Current_RFChannel <> 0) Then
                .Cells(Col_TargetGwayCurrSID.Index).Value = targetGateway.Get_RT_status_Current_SID.ToString(GenDef.FORMAT_hex_no4bytes)
                .Cells(Col_TargetGwayCurrRFChannel.Index).Value = targetGateway.Get_RT_status_Current_RFChannel
                dgvTargetGway.Rows.Add(newRow)

                txtoskNewSID.Text = targetGateway.Get_RT_status_Current_SID.ToString(GenDef.FORMAT_hex_no4bytes)
                txtoskNewSID.Enabled = True
                cboxNewRfChannel.Enabled = True
                btnUpdateNow.Enabled = True
            Else 'Null SID or RFchannel, so needs to request the BX status and wait

                '00X. Populates dgv
                '01X. Waiting for success or timeout...
                '02X. Pushes RF channel value into the cbox
                '03X. Enables GUI objects to set the new SID and channel
                picboxGatewayLoading.Visible = True
                ' Asks the gateway for its status; the timer below watches
                ' Get_RT_status_Current_SID and the channel until that reply is reflected.
                FrmMain.SendCommand2Gateway(Nothing, GenDef.GatewayCommand._REQUEST_STATUS, targetGateway, False, DefaultGatewayTimeToSend, False, True, GenDef.ModuleCommand._DO_NOTHING, 0, 0, 0, 0)

                Dim swTimeout As New Stopwatch
                ' UI-thread timer ticking twice a second; with the 5000 ms stopwatch limit that
                ' gives about ten checks before giving up.
                Dim tmr1 = New System.Windows.Forms.Timer
                tmr1.Interval = 500
                ' Stops polling if the form closes first, so the tick lambda no longer runs
                ' against a closed form.
                AddHandler Me.FormClosed, Sub(s, ev) tmr1.Stop()
                AddHandler tmr1.Tick, Sub(s, ev)
                                          If swTimeout.ElapsedMilliseconds >= 5000 Then ' in miliseconds
                                              tmr1.Stop()
                                              swTimeout.Stop()
                                              MessageBox.Show(msgCouldNotGetGatewayStatus_SetSIDAborted, titleError, MessageBoxButtons.OK, MessageBoxIcon.Error)
                                              ' PerformClick goes through btnClose_Click, so
                                              ' closedByX is set and the Closing handler lets the
                                              ' form close.
                                              btnClose.PerformClick() 'to close the form
                                          Else
                                              If (targetGateway.Get_RT_status_Current_SID <> 0) And (targetGateway.Get_RT_status_Current_RFChannel <> 0) Then
                                                  tmr1.Stop()
                                                  swTimeout.Stop()
                                                  picboxGatewayLoading.Visible = False

                                                  txtoskNewSID.Text = targetGateway.Get_RT_status_Current_SID.ToString(GenDef.FORMAT_hex_no4bytes)
                                                  txtoskNewSID.Enabled = True
                                                  cboxNewRfChannel.Enabled = True
                                                  btnUpdateNow.Enabled = True

                                                  ' newRow is captured by the lambda and added only
                                                  ' here, after status arrived; until then the grid
                                                  ' stays empty and this method has not enabled
                                                  ' btnUpdateNow.
                                                  .Cells(Col_TargetGwayCurrSID.Index).Value = targetGateway.Get_RT_status_Current_SID.ToString(GenDef.FORMAT_hex_no4bytes)
                                                  .Cells(Col_TargetGwayCurrRFChannel.Index).Value = targetGateway.Get_RT_status_Current_RFChannel
                                                  dgvTargetGway.Rows.Add(newRow)

                                              End If
                                          End If
                                      End Sub

                ' Started only after the Tick handler is attached, so the first tick already has
                ' its check in place.
                swTimeout.Start()
                tmr1.Start()

            End If
        End With
    End Sub

    ''' <summary>
    ''' Rebuilds the channel list from GenDef.RfChannels_Allowed, preselecting 13 when it is allowed
    ''' and otherwise the first entry; an empty list leaves nothing selected.
    ''' </summary>
    Private Sub updateCBox_RFchanels()
        cboxNewRfChannel.Items.Clear()
        For Each rf As Integer In GenDef.RfChannels_Allowed.ToList
            cboxNewRfChannel.Items.Add(rf)
        Next

        If Me.cboxNewRfChannel.Items.Contains(13) Then
            Me.cboxNewRfChannel.SelectedItem = 13
        Else
            If cboxNewRfChannel.Items.Count > 0 Then cboxNewRfChannel.SelectedIndex = 0
        End If

    End Sub

    Private Sub btnUpdateNow_Click(sender As Object, e As EventArgs) Handles btnUpdateNow.Click
        ' Trimmed so surrounding spaces do not break the length check.
        Dim sb As String = txtoskNewSID.Text.Trim

        ' Requires exactly eight hex digits: "0000001A" passes, "1A" fails on length. CType turns
        ' the string into its character array for IsAllHexDigits.
        If Not EventTextMapper.IsAllHexDigits(CType(sb, Char())) Or Not (sb.Length = 8) Then
            MessageBox.Show(EventTextMapper.msgSIDmustBe8digitHex)
            Exit Sub
        End If

        ' Eight hex digits can still be "00000000", which parses to 0. Rejecting it here means a
        ' SID of zero, which fillTargetGway treats as missing status, is never requested.
        If Convert.ToUInt32(sb, 16) <= 0 Then
            MessageBox.Show(EventTextMapper.msgSIDmustBeGreaterThanZero)
            Exit Sub
        End If

        ' For example, "0000001A" gives 26.
        Dim tempSID = Convert.ToUInt32(sb, 16)
        Dim tmpRF As UInt32
        ' The selected item is one of the Integers added by updateCBox_RFchanels, turned into text
        ' and parsed back; with no selection the parse fails and the channel stays 0.
        Dim tmpS As String = cboxNewRfChannel.SelectedItem
        Int32.TryParse(tmpS, tmpRF)

        newSID = tempSID
        newRFchannel = tmpRF

        '01. check if new values equate to current values; if so, igs.
        If (newSID = targetGateway.Get_RT_status_Current_SID) And
            (newRFchannel = targetGateway.Get_RT_status_Current_RFChannel) Then


            ' If both values match the current status, the polling loop would end at once without
            ' showing any change, so the request is refused here.
            MessageBox.Show(msgNewSettingsSameAsOld_SetSIDAborted,
                    EventTextMapper.titleError,
                    MessageBoxButtons.OK,
                    MessageBoxIcon.Error)
            Exit Sub
        End If

        '==================================================================
        '
        '   02. otherwise goes on
        '
        '===================================================================


        setNewChannel_And_SID()

    End Sub

    ''' <summary>
    ''' Starts the update in the background and sets up the progress display; control returns to the
    ''' UI as soon as the task is queued, and setNewChannel_And_SID_finishedSuccess reports the
    ''' outcome.
    ''' </summary>
    Private Sub setNewChannel_And_SID()

        '_______________ CREATES NEW ASYNCHRONOUS TASK THAT PERFORMS THE SID/RF CHANNEL UPDATE __________________________
        UpdateProcessTaskCancellationToken = New CancellationTokenSource
        ' Token captured by the task lambda; the polling loop checks it on every pass.
        Dim cancelToken = UpdateProcessTaskCancellationToken.Token
        '===========================================================================

        Dim tf0 As Integer = 0 'approx time factor needed to send status requeset through gateway
        'in USB (offline conn) to reset gateway variables device_SID and device_RFchannel
        Dim tf1 As Integer = 5 'approx time factor required to send gateway whose SID or RFchannel
        'must be updated the command to the target whereas whose SID or RFchannel will be overwriten
        Dim tf2 As Integer = 30 'approx time factor that the application's gateway constant "gateway_Status"
        'exists that the target gateway must wait to receive the status request (senseModuleStatus).
        Dim timeout As Integer

        ' Progress bar refreshes every 300 ms while the update runs.
        tmrUpdateProcessBar.Interval = 300
        If tmrUpdateProcessBarTick IsNot Nothing Then RemoveHandler tmrUpdateProcessBar.Tick, tmrUpdateProcessBarTick
        ' The lambda captures timeout itself, so it reads the value assigned below even though it
        ' is created first.
        tmrUpdateProcessBarTick = Sub(s, ev)
                                                 ' The bar stops moving once elapsed time passes the
                                                 ' budget. With timeout 35, after 17.6 s it passes 17
                                                 ' to MapRange along with the 0..35 and 0..100
                                                 ' ranges.
                                                 If swWholeProcess.Elapsed.TotalSeconds <= timeout Then
                                                     pbarProcessProgress.Value = EventTextMapper.MapRange(0, timeout, 0, 100, Math.Floor(swWholeProcess.Elapsed.TotalSeconds))
                                                 End If
                                             End Sub
        AddHandler tmrUpdateProcessBar.Tick, tmrUpdateProcessBarTick

        ' we increment the approximated connection factor and calculate the total timeout.
        If targetGateway.ConnType = GenDef.GatewayConnType.USB Then tf0 = 25 'during offline mode tf0 must be added
        ' timeout, computed just after, is in seconds: USB gives 25 + 5 + 30 = 60, IP gives 0 + 5
        ' + 30 = 35.
        targetGateway.Status = New GatewayRTStatus 'clear status of target gateway to properly test timeout
        ' where gateway contantly sends an status request command but a server connot receive due to a timeout.
        timeout = tf0 + tf1 + tf2

        ' Inputs and close are disabled for the run so a second update cannot start and the form
        ' cannot close mid-run; finishedSuccess re-enables them.
        btnClose.Enabled = False
        txtoskNewSID.Enabled = False
        cboxNewRfChannel.Enabled = False
        btnUpdateNow.Enabled = False

        lblUpdateResult.Visible = False

        picboxUpdateResult.Image = LocalizedImages.loading_green
        picboxUpdateResult.Visible = True

        pbarProcessProgress.Value = 0
        pbarProcessProgress.Visible = True

        '_____________ CREATES ASYNC TASK THAT REPORTS FAILURE OR SUCCESS WHEN IT ENDS ____________________
        Try
            ' StartNew runs the lambda on a thread-pool thread, so the sleeps below block only
            ' that thread; any exception inside is reported as failure.
            UpdateProcessTask = Task.Factory.StartNew(Sub()
                                                          Try
                                                              Me.UpdateProcessTaskRunning = True

                                                              '_____CHECKS CANCELLATION TOKEN AND STOPS IF IT IS HONERED ______
                                                              cancelToken.ThrowIfCancellationRequested()

                                                              '-----------------------------------------------------------------
                                                              'CALL TO CANCELLATION CONTOLLED FUNCTION ...
                                                              If targetGateway.ConnType = GenDef.GatewayConnType.USB Then
                                                                  ' USB only: a first status request, then a tf0 (25
                                                                  ' s) wait before the update command.
                                                                  FrmMain.SendCommand2Gateway(Nothing, GenDef.GatewayCommand._REQUEST_STATUS, targetGateway, False, DefaultGatewayTimeToSend, True, False, GenDef.ModuleCommand._DO_NOTHING, 0, 0, 0, 0)
                                                                  System.Threading.Thread.Sleep(tf0 * 1000) 'ms
                                                              End If

                                                              ' gateway sends new sid/rfchannel command to target to be updated.
                                                              FrmMain.SendCommand2Gateway(Nothing, GenDef.GatewayCommand._REQUEST_STATUS, targetGateway, False, DefaultGatewayTimeToSend, False, True, GenDef.ModuleCommand._UPDATE_NOW, 0, newRFchannel, newSID, 0)

                                                              ' Waits tf1 (5 s) after the update command that
                                                              ' carries newRFchannel and newSID.
                                                              System.Threading.Thread.Sleep(tf1 * 1000)
                                                              ' the target Gway is tell to re-send status fearing that the command might have already
                                                              ' bee sent and so target changed its own settings to the new ones. Otherwise, gway will be 
                                                              ' stuck waiting for status command (sensemoduleStatus) from target.
                                                              If targetGateway.ConnType = GenDef.GatewayConnType.USB Then
                                                                  FrmMain.SendCommand2Gateway(Nothing, GenDef.GatewayCommand._REQUEST_STATUS, targetGateway, False, DefaultGatewayTimeToSend,
                                                                          True, True, GenDef.ModuleCommand._DO_NOTHING, 0, 0, 0, 0)
                                                              End If

                                                              ' Status request sent for both connection types
                                                              ' before polling starts.
                                                              FrmMain.SendCommand2Gateway(Nothing, GenDef.GatewayCommand._REQUEST_STATUS, targetGateway, False, DefaultGatewayTimeToSend,
                                                                          False, True, GenDef.ModuleCommand._DO_NOTHING, 0, 0, 0, 0)


                                                              ' The poll budget counts from here, after the
                                                              ' sleeps, so a USB run can last about 25 + 5 + 60
                                                              ' seconds before failing, beyond the progress bar's
                                                              ' 60 s range.
                                                              Dim EnteredTime As Date = Date.Now

                                                              'cleans gateway status THEN wait for new status showing new targeket sid/channel
                                                              Do
                                                                  ' Each pass waits 800 ms, so a 35 s budget allows
                                                                  ' roughly 44 status requests.
                                                                  Thread.Sleep(800)

                                                                  '_____CHECKS CANCELLATION TOKEN AND STOPS IF IT IS HONERED FROM OUTSIDE ______
                                                                  If cancelToken.IsCancellationRequested Then
                                                                      setNewChannel_And_SID_finishedSuccess(False)
                                                                      Exit Sub
                                                                  End If
                                                                  '------------------------------------------------------------------------------------

                                                                  FrmMain.SendCommand2Gateway(Nothing, GenDef.GatewayCommand._REQUEST_STATUS, targetGateway, False, DefaultGatewayTimeToSend,
                                                                              False, True, GenDef.ModuleCommand._DO_NOTHING, 0, 0, 0, 0)

                                                                  '_____CHECKS CANCELLATION OF TIMEOUTS ______
                                                                  Dim durationTimeout = DateDiff(DateInterval.Second, EnteredTime, Date.Now)
                                                                  ' DateDiff with DateInterval.Second counts whole
                                                                  ' seconds, so the loop fails on the first pass at or
                                                                  ' beyond timeout seconds.
                                                                  If durationTimeout >= timeout Then
                                                                      setNewChannel_And_SID_finishedSuccess(False)
                                                                      Exit Sub
                                                                  End If

                                                              Loop Until (targetGateway.Get_RT_status_Current_SID = newSID) And
                                                                  (targetGateway.Get_RT_status_Current_RFChannel = newRFchannel)

                                                              ' Reached only when the reported SID and channel
                                                              ' both equal the requested ones.
                                                              setNewChannel_And_SID_finishedSuccess(True)

                                                          Catch ex As Exception
                                                              ' Covers the OperationCanceledException from
                                                              ' ThrowIfCancellationRequested as well as failures
                                                              ' in the sends.
                                                              setNewChannel_And_SID_finishedSuccess(False)
                                                              Exit Sub
                                                          End Try
                                                      End Sub)

            'RUNS EVERY STOPWATCH OBJS WHEN MAIN TASKS STARTS
            swWholeProcess.Start()
            ' Started after the task is queued; finishedSuccess stops the timer and resets the
            ' stopwatch.
            tmrUpdateProcessBar.Start()
        Catch ex As Exception
        End Try

    End Sub

    ''' <summary>
    ''' Delegate used to re-enter the result handler on the UI thread.
    ''' </summary>
    Private Delegate Sub UpdateFinishedHandler(ByVal _success As Boolean)
    Private Sub setNewChannel_And_SID_finishedSuccess(ByVal _success As Boolean)

        ' Called from the worker task, so it re-enters itself on the UI thread through Invoke;
        ' Invoke blocks the worker until the UI update is done.
        If Me.InvokeRequired Then
            Dim d As New UpdateFinishedHandler(AddressOf setNewChannel_And_SID_finishedSuccess)
            Me.Invoke(d, New Object() {_success})
        Else
            btnClose.Enabled = True
            btnUpdateNow.Enabled = True

            txtoskNewSID.Enabled = True
            cboxNewRfChannel.Enabled = True

            pbarProcessProgress.Value = 0
            pbarProcessProgress.Visible = False
            tmrUpdateProcessBar.Stop()
            ' Reset, not just stopped, so the next run's progress starts from zero.
            swWholeProcess.Reset()

            lblUpdateResult.Visible = True
            picboxUpdateResult.Visible = True

            If _success Then
                '-----CHANGES GRID VIEW -------------------------
                dgvTargetGway.Rows(0).Cells(Col_TargetGwayCurrSID.Index).Value = targetGateway.Get_RT_status_Current_SID.ToString(GenDef.FORMAT_hex_no4bytes)
                ' Row 0 is the single row that fillTargetGway adds in the same step that enables
                ' btnUpdateNow, so it exists whenever an update can run.
                dgvTargetGway.Rows(0).Cells(Col_TargetGwayCurrRFChannel.Index).Value = targetGateway.Get_RT_status_Current_RFChannel
                '------------------------------------------------

                lblUpdateResult.ForeColor = Color.LimeGreen
                lblUpdateResult.Text = success
                picboxUpdateResult.Image = LocalizedImages.Ok_48
                ' Public result flag; a later failed run sets it back to False.
                FinalUpdateSucceded = True

                Dim wLessLuminsNotEmpty As Boolean = (Not (targetGateway.WLessLuminairies.Count <= 0))
                Dim extendersNotEmpty As Boolean = (Not (targetGateway.Extenders.Count <= 0))

                Dim targetGwayMeteredSuccesfullly As Boolean = wLessLuminsNotEmpty Or extendersNotEmpty

            Else
                lblUpdateResult.ForeColor = Color.Red
                lblUpdateResult.Text = failure
                picboxUpdateResult.Image = LocalizedImages.Cancel_48
                FinalUpdateSucceded = False
            End If
        End If

    End Sub

    Private Sub clearTargetGway()
        Dim msg As String = msg_uWantToClearThisGatewaysDevices
        If MessageBox.Show(msg,
                    EventTextMapper.titleConfirmNeeded,
                    MessageBoxButtons.YesNoCancel,
                    MessageBoxIcon.Question) = DialogResult.Yes Then

            For iL As Integer = targetGateway.WLessLuminairies.Count - 1 To 0 Step -1
                EventTextMapper.PersistentStatusManager1.Suspend()
                FrmMain.RemoveSelectedLuminaire(targetGateway.WLessLuminairies(iL))
                EventTextMapper.PersistentStatusManager1.Release()
            Next

            For iExt As Integer = targetGateway.Extenders.Count - 1 To 0 Step -1
                targetGateway.Extenders(iExt).tmrIncrementTimeoutCounter.Enabled = False
                targetGateway.Extenders.RemoveAt(iExt)
            Next

        End If
    End Sub

    Private Sub btnClose_Click(sender As Object, e As EventArgs) Handles btnClose.Click
        closedByX = True
        Me.Close()
    End Sub
    ''' <summary>
    ''' Cancels every close request, including the title-bar close box, unless btnClose_Click set
    ''' closedByX first.
    ''' </summary>
    Private Sub frmSetNewSIDandChannel_Closing(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
        If Not closedByX Then e.Cancel = True
    End Sub




    ''' <summary>
    ''' Applies the LocalizedStrings set; the other three applyLanguage routines set the same
    ''' controls and message fields from their own resource class.
    ''' </summary>
    Private Sub applyLanguage_English()

        lblSetSidRFTitle.Text = LocalizedStrings.setSidRfTitle

        lblTargetGwayTitle.Text = LocalizedStrings.targetGateway

        dgvTargetGway.Columns(Col_TargetGwayName.Index).HeaderText = LocalizedStrings.name
        dgvTargetGway.Columns(Col_TargetGwayConnType.Index).HeaderText = LocalizedStrings.connType
        dgvTargetGway.Columns(Col_TargetGwayIPorSerial.Index).HeaderText = LocalizedStrings.ipOrSerial
        dgvTargetGway.Columns(Col_TargetGwayCurrSID.Index).HeaderText = LocalizedStrings.currentSID
        dgvTargetGway.Columns(Col_TargetGwayCurrRFChannel.Index).HeaderText = LocalizedStrings.currentRFchannel

        lblNewSID.Text = LocalizedStrings.newSID
        lblNewRFchannel.Text = LocalizedStrings.newRFchannel
        btnUpdateNow.Text = LocalizedStrings.updateNow

        ' Stored, not shown yet; finishedSuccess writes one of them into lblUpdateResult.
        success = LocalizedStrings.success
        failure = LocalizedStrings.failure

        msg_uWantToClearThisGatewaysDevices = LocalizedStrings.msgDeleteLuminsAfterTargetedSIDRFchange

    End Sub

    ''' <summary>
    ''' Same assignments as applyLanguage_English, taken from GreekResources.
    ''' </summary>
    Private Sub applyLanguage_Greek()

        lblSetSidRFTitle.Text = GreekResources.setSidRfTitle

        lblTargetGwayTitle.Text = GreekResources.targetGateway

        dgvTargetGway.Columns(Col_TargetGwayName.Index).HeaderText = GreekResources.name
        dgvTargetGway.Columns(Col_TargetGwayConnType.Index).HeaderText = GreekResources.connType
        dgvTargetGway.Columns(Col_TargetGwayIPorSerial.Index).HeaderText = GreekResources.ipOrSerial
        dgvTargetGway.Columns(Col_TargetGwayCurrSID.Index).HeaderText = GreekResources.currentSID
        dgvTargetGway.Columns(Col_TargetGwayCurrRFChannel.Index).HeaderText = GreekResources.currentRFchannel

        lblNewSID.Text = GreekResources.newSID
        lblNewRFchannel.Text = GreekResources.newRFchannel
        btnUpdateNow.Text = GreekResources.updateNow

        success = GreekResources.success
        failure = GreekResources.failure

        msg_uWantToClearThisGatewaysDevices = GreekResources.msgDeleteLuminsAfterTargetedSIDRFchange


    End Sub

    ''' <summary>
    ''' Same assignments as applyLanguage_English, taken from NorwegianStrings.
    ''' </summary>
    Private Sub applyLanguage_Norwegian()

        lblSetSidRFTitle.Text = NorwegianStrings.setSidRfTitle

        lblTargetGwayTitle.Text = NorwegianStrings.targetGateway

        dgvTargetGway.Columns(Col_TargetGwayName.Index).HeaderText = NorwegianStrings.name
        dgvTargetGway.Columns(Col_TargetGwayConnType.Index).HeaderText = NorwegianStrings.connType
        dgvTargetGway.Columns(Col_TargetGwayIPorSerial.Index).HeaderText = NorwegianStrings.ipOrSerial
        dgvTargetGway.Columns(Col_TargetGwayCurrSID.Index).HeaderText = NorwegianStrings.currentSID
        dgvTargetGway.Columns(Col_TargetGwayCurrRFChannel.Index).HeaderText = NorwegianStrings.currentRFchannel

        lblNewSID.Text = NorwegianStrings.newSID
        lblNewRFchannel.Text = NorwegianStrings.newRFchannel
        btnUpdateNow.Text = NorwegianStrings.updateNow

        success = NorwegianStrings.success
        failure = NorwegianStrings.failure

        msg_uWantToClearThisGatewaysDevices = NorwegianStrings.msgDeleteLuminsAfterTargetedSIDRFchange



    End Sub

    ''' <summary>
    ''' Same assignments as applyLanguage_English, taken from SwedishStrings.
    ''' </summary>
    Private Sub applyLanguage_Swedish()

        lblSetSidRFTitle.Text = SwedishStrings.setSidRfTitle

        lblTargetGwayTitle.Text = SwedishStrings.targetGateway

        dgvTargetGway.Columns(Col_TargetGwayName.Index).HeaderText = SwedishStrings.name
        dgvTargetGway.Columns(Col_TargetGwayConnType.Index).HeaderText = SwedishStrings.connType
        dgvTargetGway.Columns(Col_TargetGwayIPorSerial.Index).HeaderText = SwedishStrings.ipOrSerial
        dgvTargetGway.Columns(Col_TargetGwayCurrSID.Index).HeaderText = SwedishStrings.currentSID
        dgvTargetGway.Columns(Col_TargetGwayCurrRFChannel.Index).HeaderText = SwedishStrings.currentRFchannel

        lblNewSID.Text = SwedishStrings.newSID
        lblNewRFchannel.Text = SwedishStrings.newRFchannel
        btnUpdateNow.Text = SwedishStrings.updateNow

        success = SwedishStrings.success
        failure = SwedishStrings.failure

        msg_uWantToClearThisGatewaysDevices = SwedishStrings.msgDeleteLuminsAfterTargetedSIDRFchange


    End Sub

    Private Sub txtoskNewSID_TextChanged(sender As Object, e As EventArgs) Handles txtoskNewSID.TextChanged
    End Sub

    Private Sub cboxNewRfChannel_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboxNewRfChannel.SelectedIndexChanged
    End Sub


End Class


End Namespace
