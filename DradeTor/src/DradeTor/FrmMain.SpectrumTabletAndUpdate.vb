Option Compare Text

Imports System.Net.NetworkInformation
Imports App
Imports DGVPrinterHelper
Imports DradeTor.OnScreenKeyboard.TextBoxEx
Imports Newtonsoft.Json

Namespace DradeTor
Partial Public Class FrmMain
    Inherits Form

    Private Sub CheckScheduledMailReports(sender As Object, e As EventArgs) Handles tmrSendScheduledGeneralReport.Tick
        If MasterPanel1.Settings.Scheduled_Mail_General_Reports_On Then
            Select Case MasterPanel1.Settings.Scheduled_Mail_General_Reports_Interval_Choice
                Case 0
                    If Date.Now.DayOfWeek = DayOfWeek.Monday Then
                        If MasterPanel1.Settings.Scheduled_Mail_General_Reports_Was_Sent = False Then
                            MasterPanel1.Settings.Scheduled_Mail_General_Reports_Was_Sent = True
                            SendGeneralReport()
                        End If
                    Else
                        MasterPanel1.Settings.Scheduled_Mail_General_Reports_Was_Sent = False
                    End If

                Case 1
                    If Date.Now.Day = 1 Or Date.Now.Day = 15 Then
                        If MasterPanel1.Settings.Scheduled_Mail_General_Reports_Was_Sent = False Then
                            MasterPanel1.Settings.Scheduled_Mail_General_Reports_Was_Sent = True
                            SendGeneralReport()
                        End If
                    Else
                        MasterPanel1.Settings.Scheduled_Mail_General_Reports_Was_Sent = False
                    End If

                Case 2
                    If Date.Now.Day = 1 Then
                        If MasterPanel1.Settings.Scheduled_Mail_General_Reports_Was_Sent = False Then
                            MasterPanel1.Settings.Scheduled_Mail_General_Reports_Was_Sent = True
                            SendGeneralReport()
                        End If
                    Else
                        MasterPanel1.Settings.Scheduled_Mail_General_Reports_Was_Sent = False
                    End If

            End Select
        End If
    End Sub

    Private Sub SendGeneralReport()
        EmailSender1.AddMailToBuffer(MasterPanel1.Generate_General_Report_Content())
    End Sub

    Private Sub OnManualNetConfigGoBackClick(sender As Object, e As EventArgs) Handles btnManualNetConfigUpdateProcessGoBack.Click
        ShowOtherOptionsTab()
    End Sub

    Private Sub OnDevFuncSelectGoBackClick(sender As Object, e As EventArgs) Handles btnDevFuncSelectGoBack.Click
        ShowOtherOptionsTab()
    End Sub

    Private Sub OnRssiTesterGoBackClick(sender As Object, e As EventArgs) Handles btnRssiTesterGoBack.Click
        ShowOtherOptionsTab()
    End Sub

    Private Sub ResetRssiTesterDefaults(sender As Object, e As EventArgs) Handles btnRssiTesterConfigDefaultValues.Click
        If cboxRssiTesterConfigRFChannel.Items.Contains(13) Then
            cboxRssiTesterConfigRFChannel.SelectedItem = 13
        Else
            cboxRssiTesterConfigRFChannel.SelectedIndex = 0
        End If
        txtoskRssiTesterConfigSID.Text = 1UI.ToString(GenDef.SystemCultureInfo)
    End Sub

    ''' <summary>
    ''' Resets all application's devices to starting state on app's file manager open.
    ''' </summary>
    Public Sub Reset_USB_Devices()
        MasterPanel1.Connected_MultiFunction_Devices.Clear()

        CloseDevice(1, True, True)
        myDevPort1 = GenDef.String_Empty

        CloseDevice(2, True, True)
        myDevPort2 = GenDef.String_Empty

        Device_Communication_Controller.Remove_all_usb_connections()

    End Sub

    Private Sub ShowCurrentWorkingFile(sender As Object, e As EventArgs) Handles lblCurrentWorkingFileName.Click
        Call MessageBox.Show(msgCurrentWorkingFilePath & CurrentWorkingFilePath, titleInfo, MessageBoxButtons.OK,
                             MessageBoxIcon.Information)
    End Sub

    Private Sub OnCheckSavedTick(sender As Object, e As EventArgs) Handles tmrCheckSaved.Tick
        CheckIfFileIsSaved()
    End Sub


    Public Sub CheckIfFileIsSaved()
        If LastSaved_Config IsNot Nothing Then
            Dim LastGenerated_Config As String = Generate_Config_StringToSave()

            Dim savedFileName = IO.Path.GetFileName(CurrentWorkingFilePath)

            If IsSameConfig(LastSaved_Config, LastGenerated_Config) Then
                lblCurrentWorkingFileName.Text =
                    savedFileName
            Else
                lblCurrentWorkingFileName.Text =
                    GenDef.UnicodeChars.BulletChar +
                    savedFileName
            End If
        End If
    End Sub


    Public Function Generate_Config_StringToSave() As String
        Dim settings As New JsonSerializerSettings With
            {
                .ReferenceLoopHandling = ReferenceLoopHandling.Serialize,
                 .ContractResolver =
                    New HoneySerializationContractResolver(Of JsonConfigAttrib)
            }

        Dim saveTemplate_Object As New FileSaveTemplate
        saveTemplate_Object.Master = MasterPanel1
        saveTemplate_Object.Screens.Clear()
        For Each floorplan_tpage As TabPage In tbcFloorPlans.TabPages
            Dim scheme_screen As SchemeScreen = floorplan_tpage.Controls.OfType(Of SchemeScreen).First
            If scheme_screen IsNot Nothing Then
                Dim ss As New SimplifiedScreen(scheme_screen)
                saveTemplate_Object.Screens.Add(ss)
            End If
        Next
        Dim Generated_Config As String = JsonConvert.SerializeObject(saveTemplate_Object, Formatting.Indented,
                                                                     settings)
        Call PruneJsonDocument(Generated_Config)

        Return Generated_Config
    End Function


    Public Sub UpdateOtherDevicesSum()
        Dim otd_sum As Integer = MasterPanel1.OtherDevicesCount

        ovlHomeOtherDevicesSum.Value = CStr(otd_sum)
        lblOtherDevicesSumValue.Text = CStr(otd_sum)
    End Sub

    Public Sub UpdateOtherDevices_With_Fault_Sum()
        Dim count As Integer = MasterPanel1.OtherDevices_With_AnyFault_Count
        ovlHomeOtherDevicesAllFaults.Value = CStr(count)
    End Sub


    Private Sub OnLumsInEmergencyClick(sender As Object, e As EventArgs) Handles ovlHomeLumsInEmergency.Click
        ShowLuminairesListTab()
        ResetFilterLabelColors(ovlLuminairesLumsInEmergency)
        FilterLuminairesBySearch(LuminaireFilter.InEmergency, GenDef.String_Empty)
    End Sub


    Private Sub OnHomeOtherDevicesSumClick(sender As Object, e As EventArgs) Handles ovlHomeOtherDevicesSum.Click
        ShowOtherDevicesTab()
    End Sub

    Private Sub OnHomeOtherDevicesAllFaultsClick(sender As Object, e As EventArgs) Handles ovlHomeOtherDevicesAllFaults.Click
        ShowOtherDevicesTab()
    End Sub

    Private Sub RefreshSpecAnDeviceList()
        PopulateSpecAnDevices()
    End Sub

    Private Sub PopulateSpecAnDevices()
        cboxSpecAnSelectDevice.Items.Clear()
        For Each analyser As SpectrumAnalyser In MasterPanel1.SpectrumAnalyser_Devices
            If analyser.Connected Then
                cboxSpecAnSelectDevice.Items.Add(analyser.FTDI_Serial)
            End If
        Next
        If cboxSpecAnSelectDevice.Items.Count > 0 Then
            cboxSpecAnSelectDevice.SelectedIndex = 0
        End If
    End Sub

    Private Sub OnSpecAnTabLoaded(sender As Object, e As EventArgs) _
        Handles ovlOtherOptsSpectrumAnalysis.Click
        ShowSpectrumAnalysisTab()
        RefreshSpecAnDeviceList()
    End Sub

    Private Sub OnStartSpecAnClick(sender As Object, e As EventArgs) Handles btnSpecAnalysisStart.Click
        StartSpectrumAnalysis()
    End Sub

    Private Sub OnStopSpecAnClick(sender As Object, e As EventArgs) Handles btnSpecAnalysisStop.Click
        StopSpectrumAnalysis()
    End Sub

    Private Sub StartSpectrumAnalysis()
        If cboxSpecAnSelectDevice.SelectedIndex < 0 Then
            MsgBox("")
            Return
        End If
        MasterPanel1.CurrentSpectrumAnalyser = Nothing
        MasterPanel1.CurrentSpectrumAnalyser = MasterPanel1.SpectrumAnalyser_Devices.Find(
            Function(analyser As SpectrumAnalyser) analyser.FTDI_Serial = cboxSpecAnSelectDevice.SelectedItem And analyser.Connected)
        If MasterPanel1.CurrentSpectrumAnalyser Is Nothing Then
            MsgBox("")
            PopulateSpecAnDevices()
            Return
        End If
        btnSpecAnalysisStart.Enabled = False
        btnSpecAnalysisStop.Enabled = True
        btnSpecAnPositionNext.Enabled = True
        picboxSpecAnShortDurationWarning.Visible = False
        lblSpecAnShortDurationWarning.Visible = False
        ResetSpecAnDisplays()
        MasterPanel1.CurrentSpectrumAnalyser.StartAnalysis()
        tmrSpecAnalyserManager.Interval = 20
        tmrSpecAnalyserManager.Start()
        MasterPanel1.CurrentSpectrumAnalyser.swPosition_Time.Reset()
        MasterPanel1.CurrentSpectrumAnalyser.swPosition_Time.Start()
    End Sub

    Private Sub StopSpectrumAnalysis()
        MasterPanel1.CurrentSpectrumAnalyser.StopAnalysis()
        Dim lastRunDuration As TimeSpan = MasterPanel1.CurrentSpectrumAnalyser.LastRun_Duration
        Dim averageMeasurements As Integer = CInt(MasterPanel1.CurrentSpectrumAnalyser.Get_average_measurements_count_of_all_channels())
        MasterPanel1.CurrentSpectrumAnalyser.Clear_Measurements()
        MasterPanel1.CurrentSpectrumAnalyser.swPosition_Time.Reset()
        MasterPanel1.CurrentSpectrumAnalyser.swPosition_Time.Start()
        tmrSpecAnalyserManager.Stop()
        lblSpecAnLastRunDuration.Text = String.Format("", "", lastRunDuration.Hours, lastRunDuration.Minutes, lastRunDuration.Seconds)
        lblSpecAnLastRunMeasurements.Text = String.Format("", averageMeasurements)
        If lastRunDuration.TotalSeconds < 30 Then
            picboxSpecAnShortDurationWarning.Visible = True
            lblSpecAnShortDurationWarning.Visible = True
        End If
        btnSpecAnalysisStop.Enabled = False
        btnSpecAnPositionNext.Enabled = False
        lblSpecAnPositionTimeDisplay.Text = ""
        btnSpecAnalysisStart.Enabled = True
    End Sub

    Private Sub ShowLowestAverageChannel()
        Dim lowestAverage As Integer = Integer.MaxValue
        Dim lowestChannel As Integer
        For Each channelMeasurement As SpectrumAnalyser.ChannelWithMeasurement In MasterPanel1.CurrentSpectrumAnalyser.Channels_With_Measurements
            If channelMeasurement.dbm_measurements.Count > 0 AndAlso CInt(channelMeasurement.dbm_measurements.Average()) < lowestAverage Then
                lowestAverage = CInt(channelMeasurement.dbm_measurements.Average())
                lowestChannel = channelMeasurement.channel
            End If
        Next
        MsgBox("" & CStr(lowestChannel) & "" & CStr(lowestAverage) & "")
    End Sub

    Private Sub ResetSpecAnDisplays()
        For Each display As SpectrumVolumeDisplay In dbpSpecAnDisplaysContainer.Controls.OfType(Of SpectrumVolumeDisplay)()
            display.ResetDisplayToDefault()
        Next
    End Sub

    Private Sub OnNoOpSpecAnClick(sender As Object, e As EventArgs)
    End Sub

    Private Sub OnSpecAnTimerTick(sender As Object, e As EventArgs)
        If tbcMainTabs.SelectedTab IsNot tabSpectrumAnalysis Then
            StopSpectrumAnalysis()
            Return
        End If
        Dim runTime As TimeSpan
        Dim averageMeasurements As Integer
        For Each channelMeasurement As SpectrumAnalyser.ChannelWithMeasurement In MasterPanel1.CurrentSpectrumAnalyser.Channels_With_Measurements
            For Each display As SpectrumVolumeDisplay In dbpSpecAnDisplaysContainer.Controls.OfType(Of SpectrumVolumeDisplay)()
                If display.Name = "SpectrumChannel" & CStr(channelMeasurement.channel) & "Display" AndAlso channelMeasurement.dbm_measurements.Count > 0 Then
                    Dim customAverage As Integer = channelMeasurement.GetCustomAverageDbm()
                    display.Volume = channelMeasurement.dbm_measurements.Last()
                    If customAverage <> 0 Then
                        display.AverageVolume = customAverage
                    End If
                End If
            Next
        Next
        runTime = MasterPanel1.CurrentSpectrumAnalyser.swRun_Time.Elapsed.Duration()
        lblSpecAnLastRunDuration.Text = String.Format("", "", runTime.Hours, runTime.Minutes, runTime.Seconds)
        averageMeasurements = CInt(MasterPanel1.CurrentSpectrumAnalyser.Get_average_measurements_count_of_all_channels())
        lblSpecAnLastRunMeasurements.Text = String.Format("", averageMeasurements)
        lblSpecAnPositionTimeDisplay.Text = String.Format("",
            MasterPanel1.CurrentSpectrumAnalyser.swPosition_Time.Elapsed.Minutes.ToString(""),
            MasterPanel1.CurrentSpectrumAnalyser.swPosition_Time.Elapsed.Seconds.ToString(""))
    End Sub

    Private Sub OnPositionTimerReset(sender As Object, e As EventArgs) Handles btnSpecAnPositionNext.Click
        MasterPanel1.CurrentSpectrumAnalyser.swPosition_Time.Reset()
        MasterPanel1.CurrentSpectrumAnalyser.swPosition_Time.Start()
    End Sub

    Private Sub PrintSpecAnPage(sender As Object, e As Printing.PrintPageEventArgs)
        Dim displaysBitmap As New Bitmap(dbpSpecAnDisplaysContainer.Width, dbpSpecAnDisplaysContainer.Height)
        ReverseDockedControlOrder(dbpSpecAnDisplaysContainer.Controls)
        dbpSpecAnDisplaysContainer.DrawToBitmap(displaysBitmap, dbpSpecAnDisplaysContainer.ClientRectangle)
        ReverseDockedControlOrder(dbpSpecAnDisplaysContainer.Controls)
        displaysBitmap.SetResolution(400.0F, 400.0F)
        Dim previewBox As New PictureBox
        previewBox.SizeMode = PictureBoxSizeMode.Zoom
        previewBox.Size = New Size(e.PageBounds.Size.Width - 90, e.PageBounds.Size.Height - 100)
        previewBox.BackColor = Color.LightGray
        previewBox.BorderStyle = BorderStyle.FixedSingle
        previewBox.Image = displaysBitmap
        Dim pageBitmap As New Bitmap(previewBox.Width, previewBox.Height)
        previewBox.DrawToBitmap(pageBitmap, New Rectangle(previewBox.Location, previewBox.Size))
        e.Graphics.SmoothingMode = System.Drawing.Drawing2D.SmoothingMode.HighQuality
        e.Graphics.TextRenderingHint = System.Drawing.Text.TextRenderingHint.ClearTypeGridFit
        e.Graphics.CompositingQuality = System.Drawing.Drawing2D.CompositingQuality.HighQuality
        e.Graphics.DrawImage(pageBitmap, New Point(30, 30))
        e.HasMorePages = False
    End Sub

    Private Sub OnSpectrumAnalyzerGoBackClick(sender As Object, e As EventArgs) Handles btnSpectrumAnalyzerGoBack.Click
        ShowOtherOptionsTab()
    End Sub

    Private Sub OnPrintPreviewClick(sender As Object, e As EventArgs) Handles btnSpecAnPrint.Click
        Dim pd As New Printing.PrintDocument
        AddHandler pd.PrintPage, AddressOf PrintSpecAnPage
        Dim pp As New PrintPreviewDialog
        pp.Document = pd
        Dim printPreview As DialogResult = pp.ShowDialog()
        pp.Dispose()
        If printPreview = Windows.Forms.DialogResult.OK Then
            pd.Print()
        End If
    End Sub

    Private Sub ApplyTabletBuzzerLedMode(sender As Object, e As EventArgs) Handles btnTestCommTablet.Click
        If EvralorTabletManager1.IsActive Then
            Dim buz As Byte
            Dim lux As Byte

            Select Case cboxOlyTabletBuzzerMode.SelectedIndex
                Case 0
                    buz = EvralorTabletManager.OlyTabletBuzzerMode2.OFF
                Case 1
                    buz = EvralorTabletManager.OlyTabletBuzzerMode2.BEEP
                Case 2
                    buz = EvralorTabletManager.OlyTabletBuzzerMode2.BEEP_R
                Case 3
                    buz = EvralorTabletManager.OlyTabletBuzzerMode2.BEEP_F
                Case 4
                    buz = EvralorTabletManager.OlyTabletBuzzerMode2.BUZZ
            End Select

            Select Case cboxOlyTabletLedMode.SelectedIndex
                Case 0
                    lux = EvralorTabletManager.OlyTabletLedMode2.OFF
                Case 1
                    lux = EvralorTabletManager.OlyTabletLedMode2.GRN
                Case 2
                    lux = EvralorTabletManager.OlyTabletLedMode2.ORG
                Case 3
                    lux = EvralorTabletManager.OlyTabletLedMode2.R
            End Select

            EvralorTabletManager1.Set_Buzzer_LED_Mode(lux, buz)
            EvralorTabletManager1.RequestStatus()
        End If
    End Sub


    Private Sub SortGridByHeaderClick(sender As Object, e As DataGridViewCellMouseEventArgs) _
        Handles DGVpoints.ColumnHeaderMouseClick
        Dim showSort As Boolean = False
        Dim TargetColumnIndex As Integer = e.ColumnIndex
        Select Case TargetColumnIndex
            Case Col_FullyCharged.Index, Col_BatteryTest.Index, Col_LampTest.Index,
                 Col_BatteryFault.Index, Col_NotConnectedBattery.Index, Col_LampFault.Index, Col_ChargerFault.Index,
                 Col_MainsFault.Index
                showSort = True
        End Select

        If showSort Then
            Dim newSortDirection As SortOrder = DGVpoints.Columns(e.ColumnIndex).HeaderCell.SortGlyphDirection
            If newSortDirection = SortOrder.None OrElse newSortDirection = SortOrder.Descending Then
                newSortDirection =
                    SortOrder.Ascending
            Else
                newSortDirection = SortOrder.Descending
            End If

            DGVpoints.Columns(e.ColumnIndex).HeaderCell.SortGlyphDirection = newSortDirection
            DGVpoints.Sort(New LumsListImagesComparer(newSortDirection, e.ColumnIndex))
        End If
    End Sub

    Private Sub OnCancelLampTestClick(sender As Object, e As EventArgs) _
            Handles btnSystemTestLampTestCancel.Click
        SystemLampTestTaskCancellationToken.Cancel()
    End Sub

    Private Sub PrintGatewayGrid(g As Graphics, area As Rectangle)
        Dim DGVPrinter As New DGVPrinter ' Create an instance.
        DGVPrinter.Title = MessageStrings.titleGateways
        DGVPrinter.SubTitle = GenDef._AppName
        DGVPrinter.SubTitleFormatFlags = StringFormatFlags.LineLimit Or StringFormatFlags.NoClip
        DGVPrinter.PageNumbers = True
        DGVPrinter.PageNumberInHeader = False
        DGVPrinter.ColumnWidth = DGVPrinterHelper.DGVPrinter.ColumnWidthSetting.DataWidth
        DGVPrinter.HeaderCellAlignment = StringAlignment.Near
        DGVPrinter.Footer = GenDef._AppCompany
        DGVPrinter.FooterSpacing = 15

        Dim tresult As DialogResult = DGVPrinter.DisplayPrintDialog()
        If tresult = Windows.Forms.DialogResult.OK Then
            If DGVPrinter.PageSettings.Landscape Then
                DGVPrinter.ColumnWidths.Add("Installation Details",
                                            250.0F)
                DGVPrinter.ColumnWidths.Add(MessageStrings.colhdrDgvGatewaysDeviceID, 167.0F)
                DGVPrinter.ColumnWidths.Add(
                    MessageStrings.colhdrDgvGatewaysCurrentGatewayPairability, 167.0F)
            Else
                DGVPrinter.ColumnWidths.Add("Installation Details",
                                            150.0F)
                DGVPrinter.ColumnWidths.Add(MessageStrings.colhdrDgvGatewaysDeviceID, 100.0F)
                DGVPrinter.ColumnWidths.Add(
                    MessageStrings.colhdrDgvGatewaysCurrentGatewayPairability, 100.0F)
            End If

            DGVPrinter.PrintNoDisplay(DGVgateways)
        End If
    End Sub

    Private Sub OnDateTimeSettingsClick(sender As Object, e As EventArgs) Handles btnSettingsDateTimeSettings.Click
        Try
            Dim myprocess As New Process With
                {.StartInfo = New ProcessStartInfo With {.FileName = GenDef._WindowsDateTimePanel}}
            myprocess.Start()
            myprocess.WaitForExit()
        Catch ex As Exception

        End Try
    End Sub

    Private Sub OnNetSettingsClick(sender As Object, e As EventArgs) Handles btnSettingsNetSettings.Click
        Try
            Dim myprocess As New Process With
                {.StartInfo = New ProcessStartInfo With {.FileName = GenDef._WindowsNetworkConnectionsPanel}}
            myprocess.Start()
            myprocess.WaitForExit()
        Catch ex As Exception

        End Try
    End Sub

    Private Sub OnScreensaverSettingsClick(sender As Object, e As EventArgs) Handles btnSettingsScreensaverSettings.Click
        Try
            Dim myprocess As New Process With {.StartInfo = New ProcessStartInfo With {.FileName =
                                                                GenDef._WindowsRunDll32, .Arguments =
                                                                GenDef._WindowsLibraryRunDLL_Arguments}}
            myprocess.Start()
            myprocess.WaitForExit()
        Catch ex As Exception

        End Try
    End Sub

    Private Sub ConfirmAndExit()
        Dim tresult As DialogResult = MessageBox.Show(
            msgAreYouSureToExit,
            titleConfirmNeeded,
            MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question)

        If tresult = Windows.Forms.DialogResult.Yes Then
            AddSystemEvent(GenDef.eventCategoryType.INFO, GenDef.defSystem,
                     GenDef.eventSource.SOURCE_SYSTEM, GenDef.eventDescription.SYSTEM_STOPPED)
            My.Application._server.PushMessage(GenDef.eventDescription.SYSTEM_STOPPED)
            System.Diagnostics.Process.Start(GenDef._TaskManFileName, GenDef._TaskManArguments)
        End If
    End Sub

    Private Sub UpdateTabletBatteryIndicator(ByVal tstatus As EvralorTabletManager.EvralorTabletStatus)
        Dim i = FlowLayoutPanel1.Controls.IndexOfKey(GenDef._ControlName_MainForm_BatteryIndicatorsContainerFlowLayoutPanel)
        If i > -1 Then
            Dim fflp = TryCast(FlowLayoutPanel1.Controls(i), Panel)
            If fflp IsNot Nothing Then
                Dim k = fflp.Controls.IndexOfKey(GenDef._ControlName_MainForm_BatteryIndicatorInstance)
                If k > -1 Then
                    Dim bic = TryCast(fflp.Controls(k), BatteryIndicator)
                    If bic IsNot Nothing Then
                        bic.Charging = tstatus.Battery_Charging
                        bic.BatteryLevel = tstatus.Battery_Level_Percentage
                    End If
                End If
                Dim l = fflp.Controls.IndexOfKey(GenDef._ControlName_MainForm_BatteryIndicatorInstance_PercentageLabel)
                If l > -1 Then
                    Dim blbl = TryCast(fflp.Controls(l), Label)
                    If blbl IsNot Nothing Then
                        blbl.Text = tstatus.Battery_Level_Percentage_WithChar
                    End If
                End If
            End If
        End If
    End Sub

#Region "TAB TABLET INFO"

    Private Sub RefreshTabletInfoDisplay()
        txtoskTabletInfoInEmergency.Text = BoolToYesNo(EvralorTabletManager1.Status?.InEmergency)
        txtoskTabletInfoBatteryCharging.Text = BoolToYesNo(EvralorTabletManager1.Status?.Battery_Charging)

        txtoskTabletInfoBatteryConnected.Text = BoolToYesNo(EvralorTabletManager1.Status?.Battery_Connected)
        txtoskTabletInfoBatteryCutoff.Text = BoolToYesNo(EvralorTabletManager1.Status?.Battery_Cutoff)
        txtoskTabletInfoBatteryLevel.Text = EvralorTabletManager1.Status?.Battery_Level_Percentage_WithChar
        txtoskTabletInfoBatVoltageDebug.Text = EvralorTabletManager1.Status?.Battery_Voltage.ToString()
        txtoskTabletInfoBatLevelNoAvgDebug.Text = EvralorTabletManager1.Status?.Battery_Level_Percentage_WithChar

        txtoskTabletInfoFWversion.Text = EvralorTabletManager1.Status?.Firmware_Version
        BatteryIndicatorTabletInfo1.Charging = If(EvralorTabletManager1.Status?.Battery_Charging, False)
        BatteryIndicatorTabletInfo1.BatteryLevel = If(EvralorTabletManager1.Status?.Battery_Level_Percentage, 0)

        If EvralorTabletManager1.IsActive Then EvralorTabletManager1.RequestStatus()

        cboxOlyTabletBuzzerMode.SelectedIndex = 0
        cboxOlyTabletLedMode.SelectedIndex = 0
    End Sub

    Private Sub OnHomeTabletInfoClick(sender As Object, e As EventArgs) Handles ovlHomeTabletInfo.Click
        ShowEvralorTabletInfoTab()
    End Sub

    Private Sub OnTabletInfoGoBackClick(sender As Object, e As EventArgs) Handles btnTabletInfoGoBack.Click
        ShowHomeTab()
    End Sub


#End Region

    Private Sub OnEmptyEventHandler(sender As Object, e As EventArgs) Handles lblSystemDateTime.Click

    End Sub

    Private Sub NoOpForIndex(ByVal Slot_index As Integer)
    End Sub

    Private Sub OnCheckUpdateClick(sender As Object, e As EventArgs) Handles ovlOtherOptsCheck4Update.Click
        CheckForUpdate()
    End Sub

    '''<summary>
    ''' Checks if a updated version of Ixneria is available on a removable device and automatically decides whether it needs to be updated or not, within some user interactions.
    '''</summary>
    Public Sub CheckForUpdate()
        Dim TempIxneriaPath As String = GenDef.String_Empty
        Dim TemptIxneriaUpdaterPath As String = GenDef.String_Empty
        Dim AllFilesSearched As UInteger = 0
        Dim Ixneria_Was_Found As Boolean = GetNewIxneriaPathFromUSB(TempIxneriaPath, AllFilesSearched)
        If Ixneria_Was_Found Then
            Dim OldIxneriaIsUpdatable As Boolean = CurrentIxneriaIsOlderVersion(TempIxneriaPath)
            If OldIxneriaIsUpdatable Then
                Dim TelUpdIsPresent As Boolean = GetUpdateManagerAppPathFromIxneriaRoot(TemptIxneriaUpdaterPath)
                If TelUpdIsPresent Then
                    Dim Update_Ixneria As DialogResult =
                            MessageBox.Show(msgIxneriaUpdatePerform, titleConfirmNeeded, MessageBoxButtons.YesNoCancel,
                                            MessageBoxIcon.Question)
                    If Update_Ixneria = Windows.Forms.DialogResult.Yes Then
                        StartIxneriaUpdate(TemptIxneriaUpdaterPath, TempIxneriaPath)
                    End If
                Else
                    Call MessageBox.Show(
                        msgIxneriaUpdaterNotFound & GenDef._UpdaterAppName & "", titleError,
                        MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                End If
            Else
                Call MessageBox.Show(msgIxneriaUpdateFileVersionNotNewer, titleError, MessageBoxButtons.OK,
                                     MessageBoxIcon.Exclamation)
            End If
        Else
            If AllFilesSearched = 0 Then
                Call MessageBox.Show(msgIxneriaNotFoundOnUSBNoDrives, titleError, MessageBoxButtons.OK,
                                     MessageBoxIcon.Exclamation)
            Else
                Call MessageBox.Show(msgIxneriaNotFoundOnUSB & CStr(AllFilesSearched) & msgIxneriaNotFoundOnUSB_p2, titleError, MessageBoxButtons.OK,
                                     MessageBoxIcon.Exclamation)
            End If
        End If
    End Sub

    Public Function GetNewIxneriaPathFromUSB(ByRef ixneriaSetupFilePath As String, ByRef removableDrivesSearched As UInteger) As Boolean
        Cursor = Cursors.WaitCursor
        For Each Drive As IO.DriveInfo In My.Computer.FileSystem.Drives
            If Drive.DriveType = IO.DriveType.Removable AndAlso Drive.IsReady Then
                Dim files = Drive.RootDirectory.GetFiles()
                For Each file As IO.FileInfo In files
                    If IO.Path.GetFileName(file.Name).StartsWith(GenDef._AppSetupNameBeginning) Then
                        ixneriaSetupFilePath = file.FullName
                        Cursor = Cursors.Default
                        Return True
                    End If
                Next
                removableDrivesSearched += 1
            End If
        Next
        Cursor = Cursors.Default
        Return False
    End Function


End Class
End Namespace
