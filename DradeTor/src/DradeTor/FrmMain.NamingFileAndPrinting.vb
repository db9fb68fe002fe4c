' Part of the main form that exports and imports a luminaire naming file, prints the event, point,
' gateway and other-device grids, manages luminaire signs on floor-plan tabs and edits a few
' monitoring limits. Naming and sign code both walk the gateways and luminaires held by
' EventTextMapper.MasterPanel1 and only act on registered ones. A row of DGVavailableLuminaires
' carries its WLessLuminaire in Tag: placing a sign removes the row, and deleting the sign adds an
' equivalent row back. Every grid report starts from the layout built by NewGridPrinter, and
' column widths are added only after the print dialog has set the orientation.
Imports System.Data.OleDb
Imports Newtonsoft.Json
Imports System.Timers
Imports System.IO
Imports System.Threading
Imports System.Net.Sockets
Imports System.Drawing.Printing
Imports FTD2XX_NET
Imports System.Text
Imports DGVPrinterHelper
Imports NamedPipeWrapper
Imports System.Management
Imports App
Imports Support

Namespace DradeTor
Partial Public Class FrmMain
    Inherits System.Windows.Forms.Form

#Region "Properties"
    ''' <summary>
    ''' Two separate UDP clients, one of them named for sending, both created along with the form.
    ''' </summary>
    Public udpClient As New UdpClient()
    Public udpClientToSend As New UdpClient()
#End Region

    ''' <summary>
    ''' Int16 page counter that starts at one.
    ''' </summary>
    Private currentpage As Int16 = 1

#Region "Private - Variables"
    ''' <summary>
    ''' One FTDI device object for the form's general use.
    ''' </summary>
    Private GeneralFTDI As New FTDI
    Private myDevPort1 As String = AppStrings.DevicePortName()
    Private myDevPort2 As String = AppStrings.DevicePortName()
    Private autoDetectionDevicesList As New List(Of WLessLuminaire)
    ''' <summary>
    ''' Blink settings: a WinForms timer that ticks every 1000 ms, with an 800 ms duration inside
    ''' each interval.
    ''' </summary>
    Private blinkTimer As New System.Windows.Forms.Timer
    Private blinkTimerInterval As Integer = 1000
    Private blinkDurationMs As Integer = 800
    ''' <summary>
    ''' Beep settings mirror the blink ones but use a System.Timers timer, whose Elapsed event does
    ''' not run on the UI thread.
    ''' </summary>
    Private beepTimer As New System.Timers.Timer
    Private beepTimerInterval As Integer = 1000
    Private beepDurationMs As Integer = 800
    Public error_48 As Image = LocalizedImages.Error_48
    Public checkedCheckbox_48 As Image = LocalizedImages.CheckedCheckbox_48
    Public subtract_26_in48pxCanvas As Image = LocalizedImages.Subtract_26_in_48pxCanvas
    Private lums_position_locked As Image = LocalizedImages.lock2_locked32_orangeclip
    Private lums_position_unlocked As Image = LocalizedImages.lock2_unlocked32px_orangeclip2
    ''' <summary>
    ''' Each semaphore starts with one free slot and allows at most one, so it admits a single
    ''' holder at a time.
    ''' </summary>
    Private sem_DevFunctSel_refresh As New Semaphore(1, 1)
    Private sem_InstallationTool_refresh As New Semaphore(1, 1)
    Private waitSinceLastAttempt As UInt32 = 300 'in millisec
    Private _unlockClickCount As Integer = 0
    Private tmrSpecAnalyserManager As New System.Windows.Forms.Timer
    Private sem_pulse_image_draw As New Semaphore(1, 1)
    Private manualInstallationIsStopping As Boolean = False
    Private IndexFloorPlanToPrint As Integer = 0
#End Region

    Public Sub New()
        InitializeComponent()
        ' The network-ID from/to boxes and their two labels start hidden.
        txtoskManualNetConfigUpdateNID_to.Visible = False
        txtoskManualNetConfigUpdateNID_from.Visible = False
        Label14.Visible = False
        Label15.Visible = False
    End Sub

    Private Sub ExportNamingFile(ByVal fileName As String)
        Try
            Dim content As New StringBuilder()
            ' Only luminaires that are registered and sit under a registered gateway are written,
            ' one line each with the hex address and the name.
            For Each gw As Gateway In EventTextMapper.MasterPanel1.Gateways
                If gw.Registered Then
                    For Each lum As WLessLuminaire In gw.WLessLuminairies
                        If lum.Registered Then
                            content.AppendLine(String.Format(AppStrings.NamingFileLineFormat(), lum.Address.ToString(AppStrings.AddressHexFormat()), lum.Name))
                        End If
                    Next
                End If
            Next
            ' The target folder is created first so that opening the stream below doesn't fail on
            ' a missing directory.
            If Not Directory.Exists(Path.GetDirectoryName(fileName)) Then
                Directory.CreateDirectory(Path.GetDirectoryName(fileName))
            End If
            Dim createStream As New FileStream(fileName, FileMode.OpenOrCreate, FileAccess.ReadWrite)
            Dim createWriter As New StreamWriter(createStream, Encoding.Default)
            createWriter.Close()
            createStream.Close()
            ' FileMode.Create truncates an existing file, so a longer earlier export leaves no
            ' trailing lines behind; the text uses Encoding.Default, the same encoding
            ' ImportNamingFile reads with.
            Dim writeStream As New FileStream(fileName, FileMode.Create, FileAccess.Write)
            Dim writer As New StreamWriter(writeStream, Encoding.Default)
            writer.Write(content.ToString())
            writer.Close()
            writeStream.Close()
            MessageBox.Show(String.Format(AppStrings.ExportSuccessMessageFormat(), EventTextMapper.msgNamingFileExportSuccess, fileName), EventTextMapper.titleInfo, MessageBoxButtons.OK, MessageBoxIcon.Information)
        Catch ex As Exception
            ' Any I/O or format error ends the export with a toast and an entry in the errors log,
            ' and the success box is not shown.
            ShowToast(ex.Message)
            EventTextMapper.LogWriter1.WriteToErrorsLog(AppStrings.ErrorLogSource(), ex.Message + AppStrings.ErrorLogSeparator() + ex.StackTrace)
        End Try
    End Sub

    Private Sub OpenImportDialog(ByVal sender As Object, ByVal e As EventArgs) Handles ovlOtherOptsImportNamingFile.Click
        Dim dialog As New OpenFileDialog()
        dialog.CheckFileExists = True
        dialog.Filter = AppStrings.NamingFileFilter()
        ' A cancelled dialog imports nothing.
        If dialog.ShowDialog() = DialogResult.OK Then
            ImportNamingFile(dialog.FileName)
        End If
    End Sub

    Private Sub ImportNamingFile(ByVal fileName As String)
        Try
            ' Opening and closing the file once first makes a missing or locked file fail into the
            ' Catch before parsing begins.
            Dim checkStream As New FileStream(fileName, FileMode.Open, FileAccess.Read)
            Dim checkReader As New StreamReader(checkStream, Encoding.Default)
            checkReader.Close()
            checkStream.Close()
            Dim readStream As New FileStream(fileName, FileMode.Open, FileAccess.Read)
            Dim reader As New StreamReader(readStream, Encoding.Default)
            Dim names As New Dictionary(Of String, String)
            Dim faultyLines As New Dictionary(Of String, Integer)
            Dim lineNumber As Integer = 0
            Dim found As Boolean
            ' Peek returns -1 at end of stream, so the loop reads every line, blank ones included.
            While reader.Peek() >= 0
                lineNumber += 1
                Dim currentLine As String = reader.ReadLine()
                Dim separatorIndex As Integer = 8
                ' A line is only parsed when the first separator sits at index 8, that is, after
                ' exactly eight characters of address; a blank line or one with the separator
                ' elsewhere is recorded as faulty.
                If separatorIndex = currentLine.IndexOf(AppStrings.NamingFileSeparator()) Then
                    Dim addressText As String = currentLine.Substring(0, separatorIndex)
                    ' The name is everything after the separator, trimmed, then cut to its first
                    ' 20 characters.
                    Dim nameText As String = Trim(currentLine.Substring(separatorIndex + 1))
                    If nameText.Length > 20 Then
                        nameText = nameText.Substring(0, 20)
                    End If
                    ' The address must be eight hex digits; otherwise the line is faulty and
                    ' parsing moves to the next line without adding a name.
                    If EventTextMapper.IsAllHexDigits(CType(addressText, Char())) And addressText.Length = 8 Then
                        Dim address As UInteger = Convert.ToUInt32(addressText, 16)
                        For Each gw As Gateway In EventTextMapper.MasterPanel1.Gateways
                            If gw.Registered Then
                                ' Find searches every luminaire of a registered gateway,
                                ' registered or not, and the first gateway that holds the address
                                ' ends the search.
                                If gw.WLessLuminairies.Find(Function(candidate) candidate.Address = address) Is Nothing Then
                                    found = False
                                Else
                                    found = True
                                    Exit For
                                End If
                            End If
                        Next
                        ' An address that no registered gateway knows cancels the whole import at
                        ' once, before any name has been changed.
                        If Not found Then
                            MessageBox.Show(EventTextMapper.msgLumsMismatchImportCancelled, EventTextMapper.titleError, MessageBoxButtons.OK, MessageBoxIcon.Error)
                            reader.Close()
                            readStream.Close()
                            Return
                        End If
                    Else
                        ' Faulty lines are keyed by their text, so two identical faulty lines make
                        ' Add throw and the Catch ends the import with a toast.
                        faultyLines.Add(currentLine, lineNumber)
                        Continue While
                    End If
                    ' A repeated address makes Add throw, which also ends the import through the
                    ' Catch with no names applied.
                    names.Add(addressText, nameText)
                Else
                    faultyLines.Add(currentLine, lineNumber)
                End If
            End While
            reader.Close()
            readStream.Close()
            ' One or more faulty lines stop the import after listing each with its line number;
            ' nothing is renamed.
            If faultyLines.Count > 0 Then
                Dim report As New StringBuilder()
                For Each key As String In faultyLines.Keys
                    report.AppendLine(String.Format(AppStrings.FaultyLineFormat(), EventTextMapper.line, faultyLines(key), key))
                Next
                MessageBox.Show(String.Format(EventTextMapper.msgNamingFileImportFailureWithFaults, report.ToString()))
                Return
            End If
            ' Every registered luminaire under a registered gateway must have its address in the
            ' file; one missing entry cancels the import, still before any renaming.
            For Each key As String In names.Keys
                Convert.ToUInt32(key, 16)
                For Each gw As Gateway In EventTextMapper.MasterPanel1.Gateways
                    If gw.Registered Then
                        For Each lum As WLessLuminaire In gw.WLessLuminairies
                            If lum.Registered Then
                                If Not names.ContainsKey(lum.Address.ToString(AppStrings.AddressHexFormat())) Then
                                    MessageBox.Show(EventTextMapper.msgLumsMismatchImportCancelled, EventTextMapper.titleError, MessageBoxButtons.OK, MessageBoxIcon.Error)
                                    Return
                                End If
                            End If
                        Next
                    End If
                Next
            Next
            ' Names are applied only after all checks above have passed, so the import changes
            ' either every listed luminaire or none.
            For Each key As String In names.Keys
                Dim address As UInteger = Convert.ToUInt32(key, 16)
                For Each gw As Gateway In EventTextMapper.MasterPanel1.Gateways
                    If gw.Registered Then
                        For Each lum As WLessLuminaire In gw.WLessLuminairies
                            ' A luminaire is renamed only when registered, under a registered
                            ' gateway, and its address equals the parsed key.
                            If lum.Registered And lum.Address = address Then
                                lum.Name = names(key)
                            End If
                        Next
                    End If
                Next
            Next
            MessageBox.Show(EventTextMapper.msgNamingFileImportSuccess, EventTextMapper.titleInfo, MessageBoxButtons.OK, MessageBoxIcon.Information)
        Catch ex As Exception
            ShowToast(ex.Message)
            EventTextMapper.LogWriter1.WriteToErrorsLog(AppStrings.ErrorLogSource(), ex.Message + AppStrings.ErrorLogSeparator() + ex.StackTrace)
        End Try
    End Sub

    Public Shared Function GetEncoding(ByVal filename As String) As Encoding
        ' The four-byte buffer starts zeroed, so a file shorter than four bytes keeps zeros in the
        ' bytes it couldn't fill.
        Dim bom As Byte() = New Byte(3) {}
        Using file As New FileStream(filename, FileMode.Open, FileAccess.Read)
            file.Read(bom, 0, 4)
        End Using
        ' The leading bytes are compared against fixed patterns in this order and the first match
        ' decides the encoding.
        If bom(0) = 43 AndAlso bom(1) = 47 AndAlso bom(2) = 118 Then
            Return Encoding.UTF7
        ElseIf bom(0) = 239 AndAlso bom(1) = 187 AndAlso bom(2) = 191 Then
            Return Encoding.UTF8
        ElseIf bom(0) = 255 AndAlso bom(1) = 254 Then
            Return Encoding.Unicode
        ElseIf bom(0) = 254 AndAlso bom(1) = 255 Then
            Return Encoding.BigEndianUnicode
        ElseIf bom(0) = 0 AndAlso bom(1) = 0 AndAlso bom(2) = 254 AndAlso bom(3) = 255 Then
            Return Encoding.UTF32
        Else
            ' With no matching pattern the file is treated as ASCII.
            Return Encoding.ASCII
        End If
    End Function

    ' The page layout every grid report shares: the program's name under the title, numbered
    ' pages and the company in the footer.
    Private Function NewGridPrinter(title As String) As DGVPrinter
        Dim printer As New DGVPrinter()
        printer.Title = title
        printer.SubTitle = GenDef._AppName
        ' The subtitle may wrap over whole lines but is not clipped.
        printer.SubTitleFormatFlags = StringFormatFlags.LineLimit Or StringFormatFlags.NoClip
        printer.PageNumbers = True
        printer.PageNumberInHeader = False
        ' Column widths follow the data, except for the columns that each print method sets
        ' explicitly after the dialog.
        printer.ColumnWidth = DGVPrinter.ColumnWidthSetting.DataWidth
        printer.HeaderCellAlignment = StringAlignment.Near
        printer.Footer = GenDef._AppCompany
        printer.FooterSpacing = 15
        Return printer
    End Function

    Private Sub PrintEventsGrid(ByVal sender As Object, ByVal e As EventArgs) Handles btnEventsListPrint.Click
        Dim printer As DGVPrinter = NewGridPrinter(AppStrings.EventsReportTitle())
        ' Printing only happens when the user confirms the dialog, and the dialog is what sets the
        ' page orientation read next.
        If printer.DisplayPrintDialog() = DialogResult.OK Then
            ' Landscape pages get a wider events column: 350 against 210 in portrait.
            If printer.PageSettings.Landscape Then
                printer.ColumnWidths.Add(AppStrings.EventsWidthColumn(), 350)
            Else
                printer.ColumnWidths.Add(AppStrings.EventsWidthColumn(), 210)
            End If
            printer.PrintNoDisplay(DGVevents)
        End If
    End Sub

    Private Sub OnPrintPointsClick(ByVal sender As Object, ByVal e As EventArgs) Handles btnLuminairesListPrint.Click
        PrintPointsGrid()
    End Sub

    Private Sub PrintPointsGrid()
        Dim printer As DGVPrinter = NewGridPrinter(AppStrings.PointsReportTitle())
        ' Twenty-one columns of the points grid are left out of the printout, leaving the sized
        ' columns below to share the page.
        printer.HideColumns.Add(AppStrings.PointsHiddenColumn01())
        printer.HideColumns.Add(AppStrings.PointsHiddenColumn02())
        printer.HideColumns.Add(AppStrings.PointsHiddenColumn03())
        printer.HideColumns.Add(AppStrings.PointsHiddenColumn04())
        printer.HideColumns.Add(AppStrings.PointsHiddenColumn05())
        printer.HideColumns.Add(AppStrings.PointsHiddenColumn06())
        printer.HideColumns.Add(AppStrings.PointsHiddenColumn07())
        printer.HideColumns.Add(AppStrings.PointsHiddenColumn08())
        printer.HideColumns.Add(AppStrings.PointsHiddenColumn09())
        printer.HideColumns.Add(AppStrings.PointsHiddenColumn10())
        printer.HideColumns.Add(AppStrings.PointsHiddenColumn11())
        printer.HideColumns.Add(AppStrings.PointsHiddenColumn12())
        printer.HideColumns.Add(AppStrings.PointsHiddenColumn13())
        printer.HideColumns.Add(AppStrings.PointsHiddenColumn14())
        printer.HideColumns.Add(AppStrings.PointsHiddenColumn15())
        printer.HideColumns.Add(AppStrings.PointsHiddenColumn16())
        printer.HideColumns.Add(AppStrings.PointsHiddenColumn17())
        printer.HideColumns.Add(AppStrings.PointsHiddenColumn18())
        printer.HideColumns.Add(AppStrings.PointsHiddenColumn19())
        printer.HideColumns.Add(AppStrings.PointsHiddenColumn20())
        printer.HideColumns.Add(AppStrings.PointsHiddenColumn21())
        ' Landscape widths are 166, 166 and 200; portrait ones shrink to 100, 100 and 120.
        If printer.DisplayPrintDialog() = DialogResult.OK Then
            If printer.PageSettings.Landscape Then
                printer.ColumnWidths.Add(AppStrings.PointsWidthColumn1(), 166)
                printer.ColumnWidths.Add(AppStrings.PointsWidthColumn2(), 166)
                printer.ColumnWidths.Add(AppStrings.PointsWidthColumn3(), 200)
            Else
                printer.ColumnWidths.Add(AppStrings.PointsWidthColumn1(), 100)
                printer.ColumnWidths.Add(AppStrings.PointsWidthColumn2(), 100)
                printer.ColumnWidths.Add(AppStrings.PointsWidthColumn3(), 120)
            End If
            printer.PrintNoDisplay(DGVpoints)
        End If
    End Sub

    Friend Sub DeleteSelectedLuminaireSign(ByVal sender As Object, ByVal e As EventArgs) Handles btnFloorPlansRemoveLuminaireSign.Click
        ' Only the first plan page with a selected sign is handled; the loop exits after it
        ' whatever the answer.
        For Each page As TabPage In tbcFloorPlans.TabPages
            Dim scheme As SchemeScreen = page.Controls.OfType(Of SchemeScreen)().First()
            If scheme IsNot Nothing AndAlso scheme.SelectedLuminaireSign IsNot Nothing Then
                ' Any answer other than Yes, Cancel included, leaves the sign in place.
                If MessageBox.Show(String.Format(AppStrings.DeleteSignConfirmFormat(), EventTextMapper.msgAreYouSureToDeleteLumSign, scheme.SelectedLuminaireSign.Luminaire.Address.ToString(AppStrings.AddressHexFormat()), EventTextMapper.withName, scheme.SelectedLuminaireSign.Luminaire.Name), EventTextMapper.titleConfirmNeeded, MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question) <> DialogResult.Yes Then
                    Exit For
                End If
                ' The sign to remove is looked up among the plan's own controls by the luminaire
                ' address of the selected sign.
                Dim sign As LuminaireSign = scheme.Controls.OfType(Of LuminaireSign)().First(Function(candidate) candidate.Luminaire.Address = scheme.SelectedLuminaireSign.Luminaire.Address)
                If sign Is Nothing Then
                    MessageBox.Show(AppStrings.SignNotFoundMessage())
                    Exit For
                End If
                ' The blink timer is stopped and both event handlers are detached so that the
                ' removed sign is no longer reached through its parent's resize or its luminaire's
                ' property changes.
                sign.tmrBlinkIcon.Stop()
                RemoveHandler sign.Parent.SizeChanged, AddressOf sign.Parent_SizeChanged
                RemoveHandler sign.Luminaire.PropertyChanged, AddressOf sign.thepropChanged
                ' The luminaire goes back into the available list, cell text built from address
                ' and name and Tag set to the luminaire, matching what PlaceLuminaireSign reads
                ' from a row.
                Dim row As New DataGridViewRow()
                row.CreateCells(DGVavailableLuminaires)
                row.Cells(0).Value = String.Format(AppStrings.LuminaireRowFormat(), sign.Luminaire.Address.ToString(AppStrings.AddressHexFormat()), sign.Luminaire.Name)
                row.Tag = sign.Luminaire
                row.Height = DGVavailableLuminaires.RowTemplate.Height
                DGVavailableLuminaires.Rows.Add(row)
                ' Selection is cleared before the control is removed, so the plan keeps no
                ' reference to a sign that has left it.
                scheme.SelectedLuminaireSign = Nothing
                scheme.Controls.Remove(sign)
                Exit For
            End If
        Next
    End Sub

    Private Sub RemoveLuminaireSign(ByVal sign As LuminaireSign)
        ' Signs whose parent isn't a SchemeScreen are left alone.
        Dim scheme As SchemeScreen = TryCast(sign.Parent, SchemeScreen)
        If scheme IsNot Nothing Then
            scheme.Controls.Remove(sign)
            ' With no selected sign the null-propagating comparison yields Nothing, which If
            ' treats as False, so the selection only clears when it holds the same luminaire
            ' address.
            If scheme.SelectedLuminaireSign?.Luminaire.Address = sign.Luminaire.Address Then
                scheme.SelectedLuminaireSign = Nothing
            End If
        End If
    End Sub

    Private Sub OnHomeGatewaysSumClick(ByVal sender As Object, ByVal e As EventArgs) Handles ovlHomeGatewaysSum.Click
        ShowGatewaysTab()
    End Sub

    Private Sub OnHomeGatewaysAllFaultsClick(ByVal sender As Object, ByVal e As EventArgs) Handles ovlHomeGatewaysAllFaults.Click
        ShowGatewaysTab()
    End Sub

    Private Sub OnPrintGatewaysClick(ByVal sender As Object, ByVal e As EventArgs) Handles btnGateWayListPrint.Click
        PrintGatewaysGrid()
    End Sub

    Private Sub PrintGatewaysGrid()
        Dim printer As DGVPrinter = NewGridPrinter(AppStrings.GatewaysReportTitle())
        ' Gateway columns get 250, 167 and 167 in landscape, and 150, 100 and 100 in portrait.
        If printer.DisplayPrintDialog() = DialogResult.OK Then
            If printer.PageSettings.Landscape Then
                printer.ColumnWidths.Add(AppStrings.GatewaysWidthColumn1(), 250)
                printer.ColumnWidths.Add(AppStrings.GatewaysWidthColumn2(), 167)
                printer.ColumnWidths.Add(AppStrings.GatewaysWidthColumn3(), 167)
            Else
                printer.ColumnWidths.Add(AppStrings.GatewaysWidthColumn1(), 150)
                printer.ColumnWidths.Add(AppStrings.GatewaysWidthColumn2(), 100)
                printer.ColumnWidths.Add(AppStrings.GatewaysWidthColumn3(), 100)
            End If
            printer.PrintNoDisplay(DGVgateways)
        End If
    End Sub

    Private Sub PrintOtherDevicesGrid(ByVal sender As Object, ByVal e As EventArgs) Handles btnOtherDevsPrint.Click
        ' The report title is whatever the other-devices list label shows, and no column widths
        ' are set.
        Dim printer As DGVPrinter = NewGridPrinter(lblOtherDevicesListTitle.Text)
        If printer.DisplayPrintDialog() = DialogResult.OK Then
            printer.PrintNoDisplay(dgvOtherDevices)
        End If
    End Sub

    Private Sub OnLanguageSettingFlagClick(ByVal sender As Object, ByVal e As EventArgs) Handles picboxLanguageSettingFlag.Click
        ShowLanguagesTab()
    End Sub

    Private Sub OnOtherOptionsGoBackClick(ByVal sender As Object, ByVal e As EventArgs) Handles btnOtherOptionsGoBack.Click
        ShowHomeTab()
    End Sub

    Private Sub OnPrintReportClick(ByVal sender As Object, ByVal e As EventArgs) Handles ovlOtherOptsPrintReport.Click
        ShowHtmlPrintPreview()
    End Sub

    Private Sub OnShowOtherDevicesClick(ByVal sender As Object, ByVal e As EventArgs) Handles btnShowOtherDevices.Click
        ShowOtherDevicesTab()
    End Sub

    Private Sub OnDebounceLimitTextChanged(ByVal sender As Object, ByVal e As EventArgs) Handles txtoskTimesFaultDebounceLimit.TextChanged
        ' Trimming happens on every edit, so leading or trailing spaces never reach the comparison
        ' below.
        txtoskTimesFaultDebounceLimit.Text = Trim(txtoskTimesFaultDebounceLimit.Text)
        If txtoskTimesFaultDebounceLimit.Text.Length > 0 Then
            ' Val reads the leading number, so "12abc" counts as 12; the Set button is enabled
            ' only when that number differs from the stored limit.
            If EventTextMapper.MasterPanel1.Settings.HOW_MANY_TIMES_FAULT_DEBOUNCE = Val(txtoskTimesFaultDebounceLimit.Text) Then
                btnSetDebounceLimit.Enabled = False
            Else
                btnSetDebounceLimit.Enabled = True
            End If
        Else
            btnSetDebounceLimit.Enabled = False
        End If
    End Sub

    Private Sub OnTimeoutLimitTextChanged(ByVal sender As Object, ByVal e As EventArgs) Handles txtoskTimeoutCounterLimit.TextChanged
        txtoskTimeoutCounterLimit.Text = Trim(txtoskTimeoutCounterLimit.Text)
        If txtoskTimeoutCounterLimit.Text.Length > 0 Then
            If EventTextMapper.MasterPanel1.Settings.TIMEOUT_COUNTER_LIMIT = Val(txtoskTimeoutCounterLimit.Text) Then
                btnSetTimeoutCounterLimit.Enabled = False
            Else
                btnSetTimeoutCounterLimit.Enabled = True
            End If
        Else
            btnSetTimeoutCounterLimit.Enabled = False
        End If
    End Sub

    Private Sub OnLowRssiLimitTextChanged(ByVal sender As Object, ByVal e As EventArgs) Handles txtoskSettingsLowRssiLimit.TextChanged
        ' This box is not trimmed, and Val turns an empty box into 0, which is then compared with
        ' the stored RSSI limit.
        If Convert.ToInt32(Val(txtoskSettingsLowRssiLimit.Text)) = EventTextMapper.MasterPanel1.Settings.LowRssiLimit Then
            btnSettingsLowRssiLimitSet.Enabled = False
        Else
            btnSettingsLowRssiLimitSet.Enabled = True
        End If
    End Sub

    ' The box's number, rounded, when it lies within the bounds; else the range message shows and Nothing returns.
    Private Function LimitInRange(box As Control, low As Integer, high As Integer, rangeMessage As String) As Integer?
        ' Val reads the leading number and Convert.ToInt32 rounds to the nearest even integer at
        ' halves, so "2.5" gives 2 and "3.5" gives 4.
        Dim value As Integer = Convert.ToInt32(Val(box.Text))
        ' Both bounds are inclusive: with bounds 1 and 10, 1 and 10 pass and 0 or 11 fails.
        If value < low Or value > high Then
            MessageBox.Show(String.Format(AppStrings.RangeErrorFormat(), rangeMessage, low, EventTextMapper._and, high))
            ' Nothing tells the callers that the value was rejected and the message box has
            ' already been shown.
            Return Nothing
        End If
        Return value
    End Function

    Private Sub OnSetDebounceLimitClick(ByVal sender As Object, ByVal e As EventArgs) Handles btnSetDebounceLimit.Click
        ' Same bounds as the other fault debounce limits of the manufacturer menu.
        Dim value = LimitInRange(txtoskTimesFaultDebounceLimit, GenDef._MIN_FAULT_DEBOUNCE, GenDef._MAX_FAULT_DEBOUNCE, EventTextMapper.msgFaultDebounceMustBeBetween)
        If value Is Nothing Then Exit Sub
        ' The limit is stored and the button is greyed out until the box differs from it again.
        EventTextMapper.MasterPanel1.Settings.HOW_MANY_TIMES_FAULT_DEBOUNCE = value.Value
        btnSetDebounceLimit.Enabled = False
    End Sub

    Private Sub OnSetTimeoutCounterLimitClick(ByVal sender As Object, ByVal e As EventArgs) Handles btnSetTimeoutCounterLimit.Click
        Dim value = LimitInRange(txtoskTimeoutCounterLimit, GenDef._MIN_TIMEOUT_COUNTER_LIMIT, GenDef._MAX_TIMEOUT_COUNTER_LIMIT, EventTextMapper.msgTimeoutCounterLimitMustBeBetween)
        If value Is Nothing Then Exit Sub
        EventTextMapper.MasterPanel1.Settings.TIMEOUT_COUNTER_LIMIT = value.Value
        btnSetTimeoutCounterLimit.Enabled = False
    End Sub

    Private Sub OnSetLowRssiLimitClick(ByVal sender As Object, ByVal e As EventArgs) Handles btnSettingsLowRssiLimitSet.Click
        Dim value = LimitInRange(txtoskSettingsLowRssiLimit, GenDef._MIN_RSSI_LEVEL_LIMIT_TO_REPORT, GenDef._MAX_RSSI_LEVEL_LIMIT_TO_REPORT, EventTextMapper.msgRssiLevelLimitMustBeBetween)
        If value Is Nothing Then Exit Sub
        EventTextMapper.MasterPanel1.Settings.LowRssiLimit = value.Value
        btnSettingsLowRssiLimitSet.Enabled = False
    End Sub

    Private Sub OnLowRssiAsFaultCheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles chkSettingsLowRssiAsFault.CheckedChanged
        ' The checkbox writes straight into the settings on every change, with no separate Set
        ' button.
        EventTextMapper.MasterPanel1.Settings.ReportLowRssiAsFault = chkSettingsLowRssiAsFault.Checked
    End Sub

    Private Sub OnHomeOtherOptionsClick(ByVal sender As Object, ByVal e As EventArgs) Handles ovlHomeOtherOptions.Click
        ShowOtherOptionsTab()
    End Sub

    Private Sub OnFloorPlanTabAdded(ByVal sender As Object, ByVal e As ControlEventArgs) Handles tbcFloorPlans.ControlAdded
        ' Only controls added as TabPage objects get the plan wiring below.
        Dim page As TabPage = TryCast(e.Control, TabPage)
        If page IsNot Nothing Then
            Dim scheme As SchemeScreen = page.Controls.OfType(Of SchemeScreen)().First()
            If scheme IsNot Nothing Then
                SetZoomControlsEnabled(True)
                ' A new plan enables the zoom controls and shows its current size as a percentage.
                lblFloorPlansCurrentPlanZoomLevel.Text = GetCurrentFloorPlanSizePercent(scheme) & AppStrings.PercentSuffix()
                ' Clicking the plan itself, outside any sign, clears the selection.
                AddHandler scheme.Click, Sub(clickSender, clickArgs) scheme.SelectedLuminaireSign = Nothing
                AddHandler scheme.MouseClick, AddressOf PlaceLuminaireSign
                For Each sign As LuminaireSign In scheme.Controls.OfType(Of LuminaireSign)()
                    ' Signs already on the plan select themselves through their parent plan; the
                    ' double-click lambda keeps its own loop variable, so each opens its own
                    ' luminaire's details.
                    AddHandler sign.Click, Sub(clickSender, clickArgs) DirectCast(DirectCast(clickSender, LuminaireSign).Parent, SchemeScreen).SelectedLuminaireSign = DirectCast(clickSender, LuminaireSign)
                    AddHandler sign.DoubleClick, Sub(clickSender, clickArgs) ShowLumDetailsTab(sign.Luminaire)
                Next
            End If
        End If
    End Sub

    ''' <summary>
    ''' In draw mode a click on a plan places the sign of the luminaire row carried in the
    ''' cursor's Tag (OnDrawLuminSignCheckedChanged) at the clicked point; the row leaves the
    ''' available list and draw mode ends.
    ''' </summary>
    Private Sub PlaceLuminaireSign(ByVal sender As Object, ByVal e As MouseEventArgs)
        ' The luminaire row to place travels in the cursor's Tag; without one, or with draw mode
        ' off, the click does nothing.
        Dim row As DataGridViewRow = TryCast(Cursor.Tag, DataGridViewRow)
        If Not chkDrawLuminSign.Checked OrElse row Is Nothing Then Exit Sub
        Dim lum As WLessLuminaire = TryCast(row.Tag, WLessLuminaire)
        Dim scheme As SchemeScreen = DirectCast(sender, SchemeScreen)
        ' A luminaire that already has a sign anywhere, as HasLuminaireSign reports, is not placed
        ' twice.
        If lum IsNot Nothing AndAlso Not HasLuminaireSign(lum.Address) Then
            ' The sign's top-left corner goes at the clicked point, and its control name is the
            ' luminaire's hex address.
            Dim sign As New LuminaireSign(lum) With {.Location = e.Location, .Name = lum.Address.ToString(AppStrings.AddressHexFormat())}
            scheme.Controls.Add(sign)
            AddHandler sign.Click, Sub(clickSender, clickArgs) scheme.SelectedLuminaireSign = sign
            AddHandler sign.DoubleClick, Sub(clickSender, clickArgs) ShowLumDetailsTab(sign.Luminaire)
            ' The row is removed only while it still belongs to the available grid.
            If row.DataGridView Is DGVavailableLuminaires Then DGVavailableLuminaires.Rows.Remove(row)
        End If
        ' Draw mode ends after any placement attempt, including one refused because the sign
        ' already exists.
        chkDrawLuminSign.Checked = False
    End Sub

    Private Sub PrintFloorPlan(ByVal sender As Object, ByVal e As EventArgs) Handles btnFloorPlansPrint.Click
        If tbcFloorPlans.TabPages.Count > 0 Then
            ' The page index is reset before every print run, so a previous run's value is not
            ' carried into this one.
            IndexFloorPlanToPrint = 0
            Dim document As New PrintDocument()
            AddHandler document.PrintPage, AddressOf PrintFloorPlanPage
            Dim preview As New PrintPreviewDialog() With {.Document = document}
            ' Printing is only started when the preview dialog returns OK.
            If preview.ShowDialog() = DialogResult.OK Then
                document.Print()
            End If
            ' The preview dialog is disposed after every use, printed or not.
            preview.Dispose()
        Else
            MessageBox.Show(EventTextMapper.msgNoFloorPlansToPrint)
        End If
    End Sub
End Class
End Namespace
