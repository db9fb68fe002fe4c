' Builds and runs the main window: it prints a one-page settings report, shows an HTML print
' preview, encrypts or decrypts files with AES keys taken from a SHA-512 hash, and runs start-up
' and shutdown. On load it wires handlers, loads devices and texts, and reopens the last
' configuration or saves a default one. It then makes every control handle and starts a UDP
' listener on port 1200. On close it compares the current configuration with the last saved one
' before pushing the exit message. The tests and the forced emergency each keep a task, a running
' flag and a cancellation source in matching properties. With Option Compare Text, string
' comparisons such as the language Select Case ignore case.
Option Compare Text

Imports System.ComponentModel
Imports System.IO
Imports System.Net
Imports System.Text
Imports System.Threading
Imports NamedPipeWrapper4
Imports App
Imports Support

Namespace DradeTor

Partial Public Class FrmMain
    Inherits System.Windows.Forms.Form

#Disable Warning IDE1006 ' Stili Assegnazione
#Enable Warning IDE1006 ' Stili Assegnazione

#Disable Warning IDE1006 ' Stili Assegnazione
#Enable Warning IDE1006 ' Stili Assegnazione

#Disable Warning IDE1006 ' Stili Assegnazione
#Enable Warning IDE1006 ' Stili Assegnazione

    ''' <summary>
    ''' Two FTDI wrappers, at indexes 0 and 1, shared by every instance of the form.
    ''' </summary>
    Private Shared FTDIwrapper(1) As FTD2XX_NET.FTDI

#Disable Warning IDE1006 ' Stili Assegnazione
    ''' <summary>
    ''' The pieces are joined by plain concatenation, so GenDef._AppFilesDir must supply any path
    ''' separators between the Documents folder and the file name.
    ''' </summary>
    Private ReadOnly Property default_Config_File_Path As String
#Enable Warning IDE1006 ' Stili Assegnazione
        Get
            Return My.Computer.FileSystem.SpecialDirectories.MyDocuments &
                        GenDef._AppFilesDir &
                        AppStrings.DefaultConfigFileName &
                      FormatFileExtension(GenDef._AppConfigFileExt)
        End Get
    End Property

    ''' <summary>
    ''' The lamp-test task is kept with its running flag and cancellation source, so it can be
    ''' checked and cancelled from elsewhere in the form.
    ''' </summary>
    Private Property SystemLampTestTask As Task
    Private Property SystemLampTestTaskRunning As Boolean
    Private Property SystemLampTestTaskCancellationToken As CancellationTokenSource

    Private Property SystemBatteryTestTask As Task
    Private Property SystemBatteryTestTaskRunning As Boolean
    Private Property SystemBatteryTestTaskCancellationToken As CancellationTokenSource

    Private Property SystemForcedEmergencyTask As Task
    Private Property SystemForcedEmergencyTaskRunning As Boolean
    ''' <summary>
    ''' Counts seconds as UInt16, so it holds 0 to 65535.
    ''' </summary>
    Private Property SecondsLampStillInForcedEmergency As UInt16
    Private Property SystemForcedEmergencyTaskCancellationToken As CancellationTokenSource

    ''' <summary>
    ''' Reads the localized image again on every get; nothing is cached here.
    ''' </summary>
    Private ReadOnly Property RX_pulse_Locked As Image
        Get
            Return LocalizedImages.hotspot_pulseNew
        End Get

    End Property

    Private ReadOnly Property RX_pulse_Locked_Off As Image
        Get
            Return LocalizedImages.hotspot_pulseNew_down_opacity25
        End Get

    End Property

    ''' <summary>
    ''' Draws the whole report on one page in four blocks. The title is centred on half the
    ''' printable width at y 45, the file name and date at (15,100), the section title at (15,160)
    ''' and the settings body at (15,180). For a printable width of 827 the title is centred at x
    ''' 413.5, which the Point conversion rounds to 414.
    ''' </summary>
    Private Sub PrintReportPage(ByVal sender As System.Object,
                                ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles PrintDocument1.PrintPage
        Dim STR As New StringBuilder

        Dim fontLines As New Font(AppStrings.ReportFontName, 9)
        Dim fontHeader As New Font(AppStrings.ReportFontName, 9, FontStyle.Bold)
        Dim fontUnderline As New Font(AppStrings.ReportFontName, 10, FontStyle.Underline Or FontStyle.Bold)
        Dim fontTitle As New Font(AppStrings.ReportFontName, 13, FontStyle.Underline Or FontStyle.Bold)
        Dim sf As New StringFormat With {.Alignment = StringAlignment.Center}

        ' The header line below takes its name from CurrentWorkingFilePath, not from this value.
        Dim filename As String =
            System.IO.Path.GetFileNameWithoutExtension(filepath)
        Dim currentDate As Date = Date.Today
        Dim tx As Single

        tx = PrintDocument1.DefaultPageSettings.PrintableArea.Size.Width / 2
        STR.AppendLine(reporttitle)
        Dim D4 As String = STR.ToString
        e.Graphics.DrawString(D4, fontTitle, Brushes.Black, New Point(tx, 45), sf)
        ' Setting Length to 0 empties the builder, so each DrawString call gets only its own block
        ' of text.
        STR.Length = 0

        STR.AppendLine(filenametag & AppStrings.LabelValueSeparator & System.IO.Path.GetFileName(CurrentWorkingFilePath))
        STR.AppendLine(datetag & AppStrings.LabelValueSeparator & currentDate.ToShortDateString)
        STR.AppendLine()

        Dim D5 As String = STR.ToString
        e.Graphics.DrawString(D5, fontLines, Brushes.Black, New Point(15, 100))
        STR.Length = 0

        STR.AppendLine()
        STR.AppendLine(AppStrings.SettingsSectionTitle)
        Dim D As String = STR.ToString
        e.Graphics.DrawString(D, fontUnderline, Brushes.Black, New Point(15, 160))

        STR.Length = 0
        STR.AppendLine()
        STR.AppendLine()
        STR.AppendLine(AppStrings.TechInfoLabel & MasterPanel1.TechInfo)
        STR.AppendLine(AppStrings.TechTelephoneLabel & MasterPanel1.TechTelephone)
        STR.AppendLine(AppStrings.GatewaysCountLabel & MasterPanel1.Gateways.Count)
        STR.AppendLine(AppStrings.LuminairesCountLabel & MasterPanel1.LuminairesCount)
        STR.AppendLine(AppStrings.FaultLuminairesCountLabel & MasterPanel1.AnyFaultLuminairesCount)
        STR.AppendLine(AppStrings.OtherDevicesCountLabel & MasterPanel1.OtherDevicesCount)
        STR.AppendLine(AppStrings.ReportLinePrefix & lblSettingsHowManyTimesFaultDebounce.Text & AppStrings.LabelValueSeparator & MasterPanel1.Settings.HOW_MANY_TIMES_FAULT_DEBOUNCE)
        STR.AppendLine(AppStrings.ReportLinePrefix & lblSettingsTimeoutCounterLimit.Text & AppStrings.LabelValueSeparator & MasterPanel1.Settings.TIMEOUT_COUNTER_LIMIT)
        ' The RSSI limit is printed only when low RSSI counts as a fault; otherwise the line ends
        ' with the "no" label.
        If MasterPanel1.Settings.ReportLowRssiAsFault Then
            STR.AppendLine(AppStrings.ReportLinePrefix & chkSettingsLowRssiAsFault.Text & AppStrings.LabelValueSeparator & yes & AppStrings.RssiLimitPrefix & MasterPanel1.Settings.LowRssiLimit & AppStrings.RssiLimitSuffix)
        Else
            STR.AppendLine(AppStrings.ReportLinePrefix & chkSettingsLowRssiAsFault.Text & AppStrings.LabelValueSeparator & NoLabel)
        End If

        ' The function test line joins the localized day interval and the short time, for example
        ' the day text, the separator, then 08:00.
        STR.AppendLine(AppStrings.ReportLinePrefix & lblSettingsFunctionTestTitle.Text & AppStrings.LabelValueSeparator & LocalizedDayInterval(MasterPanel1.Settings.FunctionTest_Interval_Day, SettingsModule.Settings.Language) & AppStrings.ItemSeparator & MasterPanel1.Settings.FunctionTest_Interval_Time.ToShortTimeString)
        'capacity 1
        If MasterPanel1.Settings.CapacityTest1_Enabled Then
            STR.AppendLine(AppStrings.ReportLinePrefix & lblSettingsBatteryTestTitle.Text & AppStrings.CapacityTest1Label & MasterPanel1.Settings.CapacityTest1_Day.ToShortDateString & AppStrings.ItemSeparator & MasterPanel1.Settings.CapacityTest1_Time.ToShortTimeString)
        Else
            STR.AppendLine(AppStrings.ReportLinePrefix & lblSettingsBatteryTestTitle.Text & AppStrings.CapacityTest1Label & NoLabel)
        End If
        'capacity2
        If MasterPanel1.Settings.CapacityTest2_Enabled Then
            STR.AppendLine(AppStrings.ReportLinePrefix & lblSettingsBatteryTestTitle.Text & AppStrings.CapacityTest2Label & MasterPanel1.Settings.CapacityTest2_Day.ToShortDateString & AppStrings.ItemSeparator & MasterPanel1.Settings.CapacityTest2_Time.ToShortTimeString)
        Else
            STR.AppendLine(AppStrings.ReportLinePrefix & lblSettingsBatteryTestTitle.Text & AppStrings.CapacityTest2Label & NoLabel)
        End If

        STR.AppendLine(AppStrings.ReportLinePrefix & chkBuzzerBeep.Text & AppStrings.LabelValueSeparator & BoolToYesNo(MasterPanel1.Settings.NotifySettings.Buzzer_notify))
        STR.AppendLine(AppStrings.ReportLinePrefix & chkSettingsNotificationsNotifyFault.Text & AppStrings.LabelValueSeparator & BoolToYesNo(MasterPanel1.Settings.NotifySettings.Fault_notify))
        STR.AppendLine(AppStrings.ReportLinePrefix & chkSettingsNotificationsNotifyNormal.Text & AppStrings.LabelValueSeparator & BoolToYesNo(MasterPanel1.Settings.NotifySettings.Normal_notify))
        STR.AppendLine(AppStrings.ReportLinePrefix & chkSettingsNotificationsNotifyTest.Text & AppStrings.LabelValueSeparator & BoolToYesNo(MasterPanel1.Settings.NotifySettings.Test_notify))
        STR.AppendLine(AppStrings.ReportLinePrefix & chkSettingsNotificationsNotifyEmergency.Text & AppStrings.LabelValueSeparator & BoolToYesNo(MasterPanel1.Settings.NotifySettings.Emergency_notify))

        'reports
        If MasterPanel1.Settings.Scheduled_Mail_General_Reports_On Then
            STR.AppendLine(AppStrings.ReportLinePrefix & chkSettingsEmailsSendScheduledReportMails.Text & AppStrings.LabelValueSeparator & yes & AppStrings.ItemSeparator &
                               LocalizedReportInterval(MasterPanel1.Settings.Scheduled_Mail_General_Reports_Interval_Choice, SettingsModule.Settings.Language))
        Else
            STR.AppendLine(AppStrings.ReportLinePrefix & chkSettingsEmailsSendScheduledReportMails.Text & AppStrings.LabelValueSeparator & NoLabel)
        End If
        ''mails
        STR.AppendLine(AppStrings.ReportLinePrefix & chkSettingsEmailsSendNotificationMails.Text & AppStrings.LabelValueSeparator & BoolToYesNo(MasterPanel1.Settings.NotifySettings.Mail_Notifications_On))
        ' Sender and recipient lines appear only when mail notifications are on. Recipients are
        ' numbered from 1, so index 0 prints as recipient 1.
        If MasterPanel1.Settings.NotifySettings.Mail_Notifications_On Then
            STR.AppendLine(AppStrings.SenderMailLabel & MasterPanel1.Settings.NotifySettings.SenderMail)
            If MasterPanel1.Settings.NotifySettings.RecipientEmails.Count > 0 Then
                For i As Integer = 0 To MasterPanel1.Settings.NotifySettings.RecipientEmails.Count - 1
                    STR.AppendLine(AppStrings.RecipientLabel & i + 1 & AppStrings.LabelValueSeparator & MasterPanel1.Settings.NotifySettings.RecipientEmails(i))
                Next
            Else
                STR.AppendLine(AppStrings.NoRecipientsText)
            End If
        End If

        Dim D3 As String = STR.ToString
        e.Graphics.DrawString(D3, fontHeader, Brushes.Black, New Point(15, 180))
        ' Setting HasMorePages to False ends printing after this page, however much text the body
        ' holds.
        e.HasMorePages = False ' This only prints one page
    End Sub

    Private Sub ShowHtmlPrintPreview()

        ' Off Windows the WebBrowser has no engine behind it and Document stays Nothing.
        Try
            Dim wb As New WebBrowser
            ' Navigating to the blank page gives the browser a Document to write into; the empty
            ' Write starts the document before the report HTML is added.
            wb.Navigate(AppStrings.BlankPageAddress)
            wb.Document.Write(String.Empty)
            Dim doc As String
            doc = GenDocumentImproved()
            wb.Document.Write(doc)
            wb.Location = New Point(0, 0)
            wb.Dock = DockStyle.Fill
            wb.Visible = False
            ' The hidden browser is added to the form only while the modal preview is open and is
            ' removed once the dialog returns.
            Me.Controls.Add(wb)
            wb.ShowPrintPreviewDialog()
            Me.Controls.Remove(wb)
        Catch ex As Exception
            ' Any failure, including a missing Document, is shown as a toast and written with its
            ' stack trace to the errors log.
            ShowToast(ex.Message)

            LogWriter1.WriteToErrorsLog(AppStrings.SystemSourceName, ex.Message & AppStrings.ItemSeparator & ex.StackTrace)
        End Try
    End Sub

    Private Sub ShowPrintDialog()

        Try
            Dim dialog As New PrintDialog With {
                .AllowCurrentPage = False,
                .AllowPrintToFile = False,
                .AllowSelection = False,
                .AllowSomePages = False,
                .PrintToFile = False,
                .ShowHelp = False,
                .ShowNetwork = False
            }

            ' eventspage is set back to 1 each time, before the preview starts rendering pages.
            eventspage = 1

            dialog.Document = PrintDocument1

            Dim preview As New PrintPreviewDialog With {
                .Document = PrintDocument1
            }
            ' ShowDialog blocks until the user closes the preview, and only then is the preview
            ' disposed.
            preview.ShowDialog()
            preview.Dispose()


        Catch ex As Exception
            ShowToast(ex.Message)

            LogWriter1.WriteToErrorsLog(AppStrings.SystemSourceName, ex.Message & AppStrings.ItemSeparator & ex.StackTrace)
        End Try

    End Sub

    ''' <summary>
    ''' Turns each character into a byte with Asc, hashes the bytes with SHA-512 and keeps the first
    ''' 32 of the 64 digest bytes, the length of an AES-256 key.
    ''' </summary>
    Private Function DeriveKey32(ByVal InputKey As String) As Byte()
        Dim cArr As Char() = InputKey.ToCharArray
        Dim bArr1(cArr.GetUpperBound(0)) As Byte
        For i As Integer = 0 To cArr.GetUpperBound(0)
            bArr1(i) = CByte(Asc(cArr(i)))
        Next
        Dim HashedSha512Key As Byte()
        Dim hasher1 As New System.Security.Cryptography.SHA512Managed
        HashedSha512Key = hasher1.ComputeHash(bArr1)
        Dim CleansedAes256Key(31) As Byte
        For i As Integer = 0 To (256 \ 8) - 1
            CleansedAes256Key(i) = HashedSha512Key(i)
        Next
        Return CleansedAes256Key
    End Function

    ''' <summary>
    ''' Hashes the input the same way as DeriveKey32 but keeps digest bytes 32 to 47, because (256 \
    ''' 8) + 15 = 47. The 16-byte result therefore never overlaps the key taken from bytes 0 to 31.
    ''' </summary>
    Private Function DeriveIv16(ByVal InputKey As String) As Byte()
        Dim cArr As Char() = InputKey.ToCharArray
        Dim bArr1(cArr.GetUpperBound(0)) As Byte
        For i As Integer = 0 To cArr.GetUpperBound(0)
            bArr1(i) = CByte(Asc(cArr(i)))
        Next
        Dim HashedSha512Key As Byte()
        Dim hasher1 As New System.Security.Cryptography.SHA512Managed
        HashedSha512Key = hasher1.ComputeHash(bArr1)
        Dim CleansedAes256Key(15) As Byte
        For i As Integer = 32 To (256 \ 8) + 15
            CleansedAes256Key(i - 32) = HashedSha512Key(i)
        Next
        Return CleansedAes256Key
    End Function

    ''' <summary>
    ''' Streams sourcePath through an AES encryptor or decryptor into destinationPath and returns
    ''' True on success. Any caught failure shows a message box, closes whichever file streams were
    ''' opened and returns False.
    ''' </summary>
    Private Function CryptFile(ByVal sourcePath As String, ByVal destinationPath As String, ByVal aes256key As Byte(), ByVal aes128key() As Byte, ByVal action As CryptoAction) As Boolean

        Dim fsCrypt As System.Security.Cryptography.CryptoStream
        Try
            ' fsInput and fsOutput are not declared here, so the catch blocks below can close them
            ' even when the failure comes before the loop.
            fsInput = New System.IO.FileStream(sourcePath, System.IO.FileMode.Open, System.IO.FileAccess.Read)
            fsOutput = New System.IO.FileStream(destinationPath, System.IO.FileMode.OpenOrCreate, System.IO.FileAccess.Write)
            ' OpenOrCreate keeps an existing file's old bytes, so the length is cut to 0 to stop
            ' leftover data from trailing the new output.
            fsOutput.SetLength(0)

            Dim blocBuf = 4096
            Dim bin(0 To blocBuf) As Byte
            Dim rdlen As Long = 0
            Dim totlen As Long = fsInput.Length
            Dim len As Integer
            ' RijndaelManaged has a 128-bit block, so the 16-byte second key serves as the IV and
            ' the 32-byte first key gives AES-256.
            Dim aes256 As New System.Security.Cryptography.RijndaelManaged

            Select Case action
                Case CryptoAction.ActionEncrypt
                    fsCrypt = New System.Security.Cryptography.CryptoStream(fsOutput, aes256.CreateEncryptor(aes256key, aes128key), System.Security.Cryptography.CryptoStreamMode.Write)
                Case CryptoAction.ActionDecrypt
                    fsCrypt = New System.Security.Cryptography.CryptoStream(fsOutput, aes256.CreateDecryptor(aes256key, aes128key), System.Security.Cryptography.CryptoStreamMode.Write)
            End Select
            ' Reads at most 4096 bytes per pass until the bytes read reach the input length. A
            ' 10000-byte file takes reads of 4096, 4096 and 1808.
            Do While rdlen < totlen
                len = fsInput.Read(bin, 0, blocBuf)
                fsCrypt.Write(bin, 0, len)
                rdlen = rdlen + len
            Loop
            ' Closing the CryptoStream flushes the final padded block and closes fsOutput, so the
            ' crypto stream must be closed before the raw streams.
            fsCrypt.Close()
            fsInput.Close()
            fsOutput.Close()
            Return True
        Catch exMissingFile As Exception When Err.Number = 53
            MsgBox(AppStrings.FileNotFoundMessage, MsgBoxStyle.Exclamation, AppStrings.FileNotFoundTitle)
            If fsInput IsNot Nothing Then fsInput.Close()
            If fsOutput IsNot Nothing Then fsOutput.Close()
            Return False
        Catch exPermissionDenied As Exception When Err.Number = 5
            MsgBox(msgAdmin4FirmwareUpd, MsgBoxStyle.Exclamation, AppStrings.PermissionDeniedTitle)
            If fsInput IsNot Nothing Then fsInput.Close()
            If fsOutput IsNot Nothing Then fsOutput.Close()
            Return False
        Catch ex As Exception
            MsgBox(AppStrings.CryptErrorMessagePrefix & ex.Message, MsgBoxStyle.Exclamation, AppStrings.CryptErrorTitle)
            If fsInput IsNot Nothing Then fsInput.Close()
            If fsOutput IsNot Nothing Then fsOutput.Close()
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Runs on every activation and, through OnSaveMemoryRequested, on every deactivation, so the
    ''' working set is trimmed whenever focus changes.
    ''' </summary>
    Private Sub OnSaveMemoryTimer(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Activated
        SaveMemory()
    End Sub

    Private Sub OnFormLoad(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        MakeSoftwareFlavorChanges()
        Try

            ' Handlers are attached before any device or file is loaded, so events raised during
            ' load reach this form.
            AddHandler EventTextMapper.wifi.ConnectionStatusChanged, AddressOf OnWifiStatusChanged

            AddHandler Application.ThreadException, AddressOf OnThreadException

            AddHandler AppDomain.CurrentDomain.UnhandledException, AddressOf OnUnhandledException

            AddHandler NotRegisteredGatewayDetected, AddressOf OnNotRegisteredGatewayDetected

            AddHandler NotRegisteredLuminDetected, AddressOf HandleDetectedDevice

            AddHandler EmailSender1.SendCompleted, AddressOf EmailSender1_SendCompleted

            ' The tab headers are hidden, so pages change only when code sets SelectedIndex.
            tbcMainTabs.ShowTabs = False

            tbcMainTabs.Visible = True

            filepath = AppStrings.DefaultFilePath

            ' Devices, timers and the web server are set up before the texts are applied and
            ' before MasterPanel1 is reset to defaults.
            InitializeRuntimeServices()

            ' Any language value not matched here, including Nothing, falls through to the English
            ' texts.
            Select Case SettingsModule.Settings.Language

                Case AppStrings.LanguageOption1
                    ApplyEnglishTexts()

                Case AppStrings.LanguageOption2
                    ApplyGreekTexts()

                Case AppStrings.LanguageOption3
                    ApplyNorwegianTexts()

                Case AppStrings.LanguageOption4
                    ApplySwedishTexts()
                Case Else
                    ApplyEnglishTexts()

            End Select

            MasterPanel1.ResetToDefaults()

            ''last configuration check
            ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
            If SettingsModule.Settings.RecentFile1 IsNot Nothing _
                AndAlso SettingsModule.Settings.RecentFile1.Contains(FormatFileExtension(GenDef._AppConfigFileExt)) Then

                ' Status and events are loaded only from a recent file that passes validation. If
                ' it does not, the user is told and a default configuration is saved in its place.
                If ValidateConfigFile(SettingsModule.Settings.RecentFile1) Then

                    PersistentStatusManager1.TryToLoadStatusIxneria2File(SettingsModule.Settings.RecentFile1)

                    'events
                    EventsManager1.TryToLoadEventsIxneria3File(SettingsModule.Settings.RecentFile1)

                    ' Unless notFullScreen is set, the form is maximised without a border; the
                    ' windowed branch gives it a fixed 3D border.
                    If Not MasterPanel1.Settings.notFullScreen Then

                        'full screen
                        Me.WindowState = FormWindowState.Maximized
                        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None

                    Else

                        'windowed
                        Me.WindowState = FormWindowState.Normal
                        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
                        MasterPanel1.Settings.notFullScreen = True

                    End If

                Else

                    MsgBox(AppStrings.RecentFileMissingPrefix & IO.Path.GetFileName(SettingsModule.Settings.RecentFile1) & AppStrings.RecentFileMissingSuffix)

                    SaveProjectFile(default_Config_File_Path)

                End If

            Else

                SaveProjectFile(default_Config_File_Path)

            End If
            '''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''

            FileIsSaved = True
            ' Setting TopMost on and then off again brings the window to the front once without
            ' keeping it above other windows.
            TopMost = True
            TopMost = False

            '-------------------Open main window at startup
            tbcMainTabs.SelectedIndex = 0

            UpdateHomeOverviewVisibility()

            AddSystemEvent(GenDef.eventCategoryType.INFO, AppStrings.SystemSourceName, GenDef.eventSource.SOURCE_SYSTEM,
                       GenDef.eventDescription.SYSTEM_STARTED)

            ' Mono answers InvokeRequired = False on another thread for a control whose own handle
            ' is not made yet (Windows asks its parent), so the network and USB threads below would
            ' write to the controls of tabs not yet shown themselves. Their handles are made here,
            ' on the UI thread, so each If InvokeRequired Then Invoke marshals as it does on Windows.
            CreateHandles(Me)

            ' USB scanning and the network threads below start only after every handle exists, as
            ' the comment above requires.
            ScanUsbDevices()

            '---------------------------------------Connection frame
            tmrConnDelay.Enabled = True
            '=================================================================================

            'new arch for comm
            Dim e1 = New Net.IPEndPoint(Net.IPAddress.Any, 1200)
            ' The state object carries the bound endpoint and the client into ReceiveCallback for
            ' each asynchronous receive.
            Dim state = New UdpState()
            state.RemoteEndPoint = e1
            state.Client = udpClient
            ' ExclusiveAddressUse can only change before Bind, so it is cleared first to let the
            ' port 1200 socket share its address.
            If udpClient.ExclusiveAddressUse Then
                udpClient.ExclusiveAddressUse = False
            End If
            udpClient.Client.Bind(e1)
            udpClient.BeginReceive(AddressOf ReceiveCallback, state)

            TryToCommWithTablet()

            WireNetworkAvailability()


        Catch ex As Exception
            ' An exception at any step skips every later start-up step, including the UDP listener
            ' and the tablet connection, and is only shown as a toast and logged.
            ShowToast(ex.Message)

            LogWriter1.WriteToErrorsLog(AppStrings.SystemSourceName, ex.Message & AppStrings.ItemSeparator & ex.StackTrace)

        End Try
    End Sub

    ''' <summary>
    ''' Reading Handle forces each control's window to be created. The recursion goes depth-first,
    ''' so nested controls on tab pages never shown get handles too.
    ''' </summary>
    Private Shared Sub CreateHandles(parent As Control)
        For Each child As Control In parent.Controls
            Dim handle = child.Handle
            CreateHandles(child)
        Next
    End Sub

    Private Sub OnFormClosing(ByVal sender As Object, ByVal e As CancelEventArgs) Handles Me.Closing
        ' The user settings (the language chosen with the flags) are kept for the next start.
        SettingsModule.Settings.Save()

        ' Closing goes ahead without a prompt only when the freshly generated configuration
        ' matches the last saved one.
        If IsSameConfig(LastSaved_Config, Generate_Config_StringToSave()) Then

            AddSystemEvent(GenDef.eventCategoryType.INFO, AppStrings.SystemSourceName, GenDef.eventSource.SOURCE_SYSTEM,
                       GenDef.eventDescription.SYSTEM_STOPPED)

            My.Application._server.PushMessage(AppStrings.ExitMessage)

        Else

            ' Only Yes closes; both No and Cancel set e.Cancel and keep the window open.
            If MessageBox.Show(msgAreYouSureExitAndDiscardChanges,
                                titleConfirmNeeded, MessageBoxButtons.YesNoCancel,
                                MessageBoxIcon.Question) = _
                                Windows.Forms.DialogResult.Yes Then

                AddSystemEvent(GenDef.eventCategoryType.INFO, AppStrings.SystemSourceName, GenDef.eventSource.SOURCE_SYSTEM,
                           GenDef.eventDescription.SYSTEM_STOPPED)

                My.Application._server.PushMessage(AppStrings.ExitMessage)

            Else

                e.Cancel = True

            End If

        End If

    End Sub

    Private Sub OnSaveMemoryRequested(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Deactivate
        SaveMemory()
    End Sub


    Public Function SaveMemory() As Integer
        ' Passing -1 for both sizes asks Windows to trim as many pages as it can from this
        ' process's working set; the API's nonzero or zero result is returned as is.
        Return SetProcessWorkingSetSize(Process.GetCurrentProcess.Handle, CInt(-1), CInt(-1))
    End Function

    Private Sub InitializeRuntimeServices()
        Try

            LoadLuminaires()

            LoadGateways()

            LoadExtenders()

            LoadWirelessIOs()

            ' Sign clicks are registered after the luminaires are loaded, so they apply to the
            ' loaded set.
            RegisterLuminaireSignClicks()

            ' Each timer gets its interval before its tick handler is attached.
            blinkTimer.Interval = blinkTimerInterval
            AddHandler blinkTimer.Tick, AddressOf OnBlinkTick

            beepTimer.Interval = beepTimerInterval
            AddHandler beepTimer.Elapsed, AddressOf OnBeepTimerElapsed

            AddHandler tmrSpecAnalyserManager.Tick, AddressOf OnSpecAnTimerTick

            AddHandler WebServer.Server_Status_Changed, AddressOf OnFlagChanged

            ' The status web server (port 8080) starts with the window.
            Dim statusWebServer As New WebServer()


        Catch ex As Exception

            ShowToast(ex.Message)

            LogWriter1.WriteToErrorsLog(AppStrings.SystemSourceName, ex.Message & AppStrings.ItemSeparator & ex.StackTrace)

        End Try
    End Sub

    Private Sub OnFlagChanged(ChangeConfirmed As Boolean)
    End Sub

#Disable Warning IDE1006 ' Stili Assegnazione
    ''' <summary>
    ''' Walks the tree depth-first and adds each control for which filter returns something other
    ''' than Nothing, a parent before its children. Children are searched even when their parent is
    ''' filtered out, and AllControls must already exist because it is only appended to.
    ''' </summary>
    Public Sub GetControlsCollection(root As Control, ByRef AllControls As List(Of Control), filter As Func(Of Control, Control))
#Enable Warning IDE1006 ' Stili Assegnazione

        For Each ctrl As Control In root.Controls

            If filter.Invoke(ctrl) IsNot Nothing Then
                AllControls.Add(ctrl)
            End If

            If ctrl.Controls.Count > 0 Then GetControlsCollection(ctrl, AllControls, filter)

        Next

    End Sub

End Class
End Namespace
