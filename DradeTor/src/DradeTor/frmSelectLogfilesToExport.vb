' Lets the user pick either the log files or the files belonging to the current config and copy
' them to a removable drive. The constructor stores the mode and optional config path. Load sets
' the localized texts, starts a drive scan on a new thread, and fills the checked list. Each timer
' tick repeats the scan and syncs the combo box from the shared usbDrives list, which is locked
' against the scanning thread. Checking items recomputes the selected size. The export button
' checks free space, fills filesToCopy, and starts a BackgroundWorker that copies the files,
' reports progress, and finally closes the form.
Option Compare Text

Imports System.ComponentModel
Imports System.IO
Imports System.Threading

Namespace DradeTor
Public Class frmSelectLogfilesToExport
    Private usbDrives As New List(Of DriveInfo)
    ''' <summary>
    ''' Total bytes of the checked items, recomputed by updateLogFileSize and compared with the
    ''' drive's free space before export.
    ''' </summary>
    Private selectedFilesSizeSum As Long
    ''' <summary>
    ''' Filled on the UI thread before the worker starts and only read by backgWorker_DoWork, so the
    ''' two never touch it at the same time.
    ''' </summary>
    Private filesToCopy As New List(Of String)
    ''' <summary>
    ''' Set only by cboxUSBdrives_SelectedIndexChanged; the worker uses it to choose the target
    ''' drive.
    ''' </summary>
    Private selectedUSBdrive As DriveInfo
    Private workMode As ExportMode
    Private currWorkPath As String
    Private formLogFilesExportTitle As String
    Private formConfigFilesExportTitle As String
    Private msgAvailableSpaceNotEnough As String

    ''' <summary>
    ''' List entry whose ToString gives the file name shown in the checked list, while filepath
    ''' keeps the full path used for sizing and copying.
    ''' </summary>
    Private Class LogFileItem
        Public filename As String
        Public filepath As String
        Public Overrides Function ToString() As String
            Return filename.ToString
        End Function
    End Class
    
    Public Enum ExportMode
        LogFiles
        CurrentConfigFile
    End Enum

    ''' <summary>
    ''' Matches updateLogFileSize so the ItemCheck handler can queue it through BeginInvoke.
    ''' </summary>
    Public Delegate Sub ProcessLogFileItemCheck(ByRef ListBoxObject As Windows.Forms.CheckedListBox)

    ''' <summary>
    ''' _currWorkPath is read only in CurrentConfigFile mode, as the path of the config whose
    ''' sibling files are offered.
    ''' </summary>
    Public Sub New(ByVal _workMode As ExportMode, Optional _currWorkPath As String = Nothing)
        InitializeComponent()

        workMode = _workMode
        currWorkPath = _currWorkPath
    End Sub

    Private Sub Me_Load(sender As Object, e As EventArgs) Handles Me.Load
        ' If the language matches none of the three names, the titles and the space message stay
        ' Nothing and the labels keep their designer text.
        Select Case App.SettingsModule.Settings.Language
            Case Support.AppStrings.EnglishLanguageName()
                setTextFieldContentEnglish()
            Case Support.AppStrings.GreekLanguageName()
                setTextFieldContentGreek()
            Case Support.AppStrings.NorwegianLanguageName()
                setTextFieldContentNorwegian()
        End Select

        Dim updateUSBdrivesThread As New Thread(AddressOf readUSBdrives)
        updateUSBdrivesThread.Start()
        ' The scan thread may still be running, so the combo box can reflect the previous state of
        ' usbDrives and a new drive shows up on a later tick.
        updateCboxUSBDrives()

        Select Case workMode
            Case ExportMode.LogFiles
                lblSelectLogFilesTitle.Text = formLogFilesExportTitle
                readLogFiles()
            Case ExportMode.CurrentConfigFile
                lblSelectLogFilesTitle.Text = formConfigFilesExportTitle
                If currWorkPath IsNot Nothing Then
                    readSelectedConfigFiles(currWorkPath)
                End If
                ' Each SetItemChecked raises ItemCheck, so the size label is filled even though
                ' the user has checked nothing.
                selectAll()
        End Select
    End Sub

    Private Sub setTextFieldContentEnglish()
        formLogFilesExportTitle = App.LocalizedStrings.SelectLogfilesToExportTitle
        formConfigFilesExportTitle = App.LocalizedStrings.ConfFilesToExportTitle
        lblUSBdriveTitle.Text = App.LocalizedStrings.usbDrive
        lblDriveAvailableSpaceTitle.Text = App.LocalizedStrings.availableSpace
        lblLogsSizeTitle.Text = App.LocalizedStrings.logsSize
        btnExportFilesToUSB.Text = App.LocalizedStrings.exportToUSB
        msgAvailableSpaceNotEnough = App.LocalizedStrings.msgAvailableSpaceNotEnoughExpAborted
    End Sub

    Private Sub setTextFieldContentGreek()
        formLogFilesExportTitle = App.GreekResources.SelectLogfilesToExportTitle
        formConfigFilesExportTitle = App.GreekResources.ConfFilesToExportTitle
        lblUSBdriveTitle.Text = App.GreekResources.usbDrive
        lblDriveAvailableSpaceTitle.Text = App.GreekResources.availableSpace
        lblLogsSizeTitle.Text = App.GreekResources.logsSize
        btnExportFilesToUSB.Text = App.GreekResources.exportToUSB
        msgAvailableSpaceNotEnough = App.GreekResources.msgAvailableSpaceNotEnoughExpAborted
    End Sub

    Private Sub setTextFieldContentNorwegian()
        formLogFilesExportTitle = App.NorwegianStrings.SelectLogfilesToExportTitle
        formConfigFilesExportTitle = App.NorwegianStrings.ConfFilesToExportTitle
        lblUSBdriveTitle.Text = App.NorwegianStrings.usbDrive
        lblDriveAvailableSpaceTitle.Text = App.NorwegianStrings.availableSpace
        lblLogsSizeTitle.Text = App.NorwegianStrings.logsSize
        btnExportFilesToUSB.Text = App.NorwegianStrings.exportToUSB
        msgAvailableSpaceNotEnough = App.NorwegianStrings.msgAvailableSpaceNotEnoughExpAborted
    End Sub



    ''' <summary>
    ''' Selects all items from the checklistbox
    ''' </summary>

    Private Sub selectAll()
        If chklbLogfiles.Items.Count > 0 Then
            For i As Integer = 0 To chklbLogfiles.Items.Count - 1
                chklbLogfiles.SetItemChecked(i, True)
            Next
        End If
    End Sub

    Private Sub tmrUpdateUSB_andCapacity_Tick(sender As Object, e As EventArgs) Handles tmrUpdateUSB_andCapacity.Tick
        Dim updateUSBdrivesThread As New Thread(AddressOf readUSBdrives)
        updateUSBdrivesThread.Start()
        updateCboxUSBDrives()
    End Sub

    Private Sub updateCboxUSBDrives()
        ' Holding the lock makes a concurrent readUSBdrives return at once through its TryEnter
        ' instead of changing the list mid-sync.
        SyncLock usbDrives
            For i As Integer = 0 To usbDrives.Count - 1
                ' Contains compares DriveInfo instances by reference; this works because
                ' readUSBdrives keeps the existing instance of a drive and only adds new ones.
                Dim drvInList As Boolean = cboxUSBdrives.Items.Contains(usbDrives(i))
                If drvInList = False Then
                    cboxUSBdrives.Items.Add(usbDrives(i))
                    ' Selecting the first added item raises SelectedIndexChanged, which sets
                    ' selectedUSBdrive.
                    If cboxUSBdrives.Items.Count = 1 Then
                        cboxUSBdrives.SelectedIndex = 0
                    End If
                End If
            Next

            ' Walks backwards so RemoveAt does not shift items that have not been checked yet.
            For i As Integer = cboxUSBdrives.Items.Count - 1 To 0 Step -1
                Dim inspectedDriveInfo As DriveInfo = TryCast(cboxUSBdrives.Items(i), DriveInfo)
                If usbDrives.Contains(inspectedDriveInfo) = False Then
                    cboxUSBdrives.Items.RemoveAt(i)
                End If
            Next
        End SyncLock

        If cboxUSBdrives.SelectedIndex > -1 Then
            Dim selectedDriveInfo As DriveInfo = TryCast(cboxUSBdrives.SelectedItem, DriveInfo)
            If selectedDriveInfo IsNot Nothing Then
                If selectedDriveInfo.IsReady Then
                    ' 1048576 bytes per megabyte with two decimals, e.g. 5,242,880 free bytes
                    ' shows as 5 plus the unit; if the drive is not ready the label keeps its
                    ' previous text.
                    lblDriveAvailableSpace.Text = (Math.Round(selectedDriveInfo.AvailableFreeSpace / 1048576, 2).ToString + Support.AppStrings.MegabyteUnit())
                End If
            Else
                lblDriveAvailableSpace.Text = Support.AppStrings.NoValueText()
            End If
        Else
            lblDriveAvailableSpace.Text = Support.AppStrings.NoValueText()
        End If
    End Sub

    Private Sub readUSBdrives()
        ' The timer starts a new thread every second; a call returns at once while an earlier read,
        ' or the combo box update, holds the list.
        If Not Monitor.TryEnter(usbDrives) Then Return
        Try
            Dim updatedDrivesList As New List(Of DriveInfo)
            For Each drive In My.Computer.FileSystem.Drives
                ' Only removable drives are offered; fixed and network drives never reach the
                ' list.
                If drive.DriveType = DriveType.Removable Then
                    updatedDrivesList.Add(drive)
                End If
            Next
            For Each _drvInfo In updatedDrivesList
                ' Matched by Name rather than by instance so a drive already known keeps its
                ' original DriveInfo, which the combo box compares by reference.
                Dim foundOnIndex As Integer = usbDrives.FindIndex(Function(x) x.Name = _drvInfo.Name)
                If foundOnIndex = -1 Then
                    usbDrives.Add(_drvInfo)
                End If
            Next

            ' Removes drives no longer present, iterating backwards so RemoveAt keeps the
            ' remaining indices valid.
            For i As Integer = usbDrives.Count - 1 To 0 Step -1
                Dim foundOnIndex As Integer = updatedDrivesList.FindIndex(Function(x) x.Name = usbDrives(i).Name)
                If foundOnIndex = -1 Then
                    usbDrives.RemoveAt(i)
                End If
            Next
        Finally
            Monitor.Exit(usbDrives)
        End Try
    End Sub

    Private Sub cboxUSBdrives_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboxUSBdrives.SelectedIndexChanged
        Dim selectedDriveInfo As DriveInfo = TryCast(cboxUSBdrives.SelectedItem, DriveInfo)
        If selectedDriveInfo IsNot Nothing Then
            If selectedDriveInfo.IsReady Then
                lblDriveAvailableSpace.Text = (Math.Round(selectedDriveInfo.AvailableFreeSpace / 1048576, 2).ToString + Support.AppStrings.MegabyteUnit())
            End If
            ' selectedUSBdrive is only replaced when a drive is selected; clearing the selection
            ' leaves the previous drive in place.
            selectedUSBdrive = selectedDriveInfo
        Else
            lblDriveAvailableSpace.Text = Support.AppStrings.NoValueText()
        End If
    End Sub

    ''' <summary>
    ''' Lists only files directly inside the log folder with the log extension. Any exception is
    ''' swallowed, leaving whatever items were already added.
    ''' </summary>
    Private Sub readLogFiles()

        Try
            If Directory.Exists(App.EventTextMapper.LogWriter1.AllLogsPath) Then

                Dim filePaths As String() = Directory.GetFiles(App.EventTextMapper.LogWriter1.AllLogsPath)
                For Each inspectedEntry As String In filePaths
                    Dim fileExt As String = Path.GetExtension(inspectedEntry)
                    ' Option Compare Text makes this extension match case-insensitive, so upper-
                    ' and lower-case extensions both pass.
                    If fileExt = Support.AppStrings.LogFileExtension() Then
                        Dim fileListboxItem As New LogFileItem
                        fileListboxItem.filename = Path.GetFileName(inspectedEntry)
                        fileListboxItem.filepath = inspectedEntry
                        chklbLogfiles.Items.Add(fileListboxItem)
                    End If

                Next

            End If

        Catch ex As Exception
        End Try
    End Sub


    ''' <summary>
    ''' Adds to the file list the latest config and the lastest conf as completed
    ''' </summary>
    ''' <param name="latestConfig">Path to the latest config file (the one currently being edited/configured)</param>
    ''' <remarks></remarks>
    Private Sub readSelectedConfigFiles(ByVal latestConfig As String)
        Try
            Dim currReportedConfigPath As String = Path.GetDirectoryName(latestConfig)
            If Directory.Exists(currReportedConfigPath) Then
                ' Files are matched on the base name, e.g. for a config path ending in Job1 plus
                ' an extension, Job1 with either accepted extension is listed and Job2 is not.
                Dim latestConfigFileName As String = Path.GetFileNameWithoutExtension(latestConfig)
                Dim defaultCfgExt As String = App.EventTextMapper.appConfigFileExt(GenDef._AppConfigFileExt)
                Dim certifiedCfgExt As String = App.EventTextMapper.appCfgFileExtAsSeen(GenDef._AppConfigFileExt)
                Dim filePaths As String() = Directory.GetFiles(currReportedConfigPath)
                For Each inspectedEntry As String In filePaths
                    Dim fileExt As String = Path.GetExtension(inspectedEntry)
                    ' Or evaluates both sides; the two extensions come from the same setting, one
                    ' plain and one as seen for a completed config.
                    If fileExt = defaultCfgExt Or fileExt = certifiedCfgExt Then
                        If Path.GetFileNameWithoutExtension(inspectedEntry) = latestConfigFileName Then
                            Dim fileListboxItem As New LogFileItem
                            fileListboxItem.filename = Path.GetFileName(inspectedEntry)
                            fileListboxItem.filepath = inspectedEntry
                            chklbLogfiles.Items.Add(fileListboxItem)
                        End If
                    End If
                Next
            End If
        Catch ex As Exception
        End Try
    End Sub

    Private Sub btnClose_Click(sender As Object, e As EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub

    Private Sub lbLogfiles_ItemCheck(ByVal sender As Object, ByVal e As ItemCheckEventArgs) Handles chklbLogfiles.ItemCheck
        ' ItemCheck fires before the new check state is applied, so CheckedItems still shows the
        ' old state; BeginInvoke runs the recount after the change has taken effect.
        Me.BeginInvoke(New ProcessLogFileItemCheck(AddressOf updateLogFileSize), New Object() {chklbLogfiles})
    End Sub

    Private Sub updateLogFileSize(ByRef ListBoxObject As CheckedListBox)
        Dim selfInfoSizeSum As Long = 0
        ' Reads each checked file's length from disk at this moment, so the sum follows any change
        ' in file size since the list was built.
        For Each checkedItem As Object In chklbLogfiles.CheckedItems
            Dim selectedItem As LogFileItem = TryCast(checkedItem, LogFileItem)
            If selectedItem IsNot Nothing Then
                Dim selfInfo As New FileInfo(selectedItem.filepath)
                selfInfoSizeSum += selfInfo.Length
            End If
        Next
        selectedFilesSizeSum = selfInfoSizeSum
        ' The sum is converted to text and back to a number for the division; three decimals, e.g.
        ' 1,572,864 bytes shows as 1.5 plus the unit.
        lblLogsSize.Text = (Math.Round(selfInfoSizeSum.ToString / 1048576, 3).ToString + Support.AppStrings.MegabyteUnit())
    End Sub

    Private Sub btnExportFilesToUSB_Click(sender As Object, e As EventArgs) Handles btnExportFilesToUSB.Click
        Try
            ' Disabled so a second click cannot start another worker while this one runs; every
            ' early exit re-enables it.
            btnExportFilesToUSB.Enabled = False
            Dim selectedDriveInfo As DriveInfo = TryCast(cboxUSBdrives.SelectedItem, DriveInfo)
            If selectedDriveInfo IsNot Nothing Then
                If selectedDriveInfo.IsReady Then
                    ' The space check runs only when the drive is ready; otherwise it is skipped
                    ' and the IsReady test before starting the worker decides.
                    If selectedDriveInfo.AvailableFreeSpace < selectedFilesSizeSum Then
                        MessageBox.Show(msgAvailableSpaceNotEnough, App.EventTextMapper.titleError, MessageBoxButtons.OK, MessageBoxIcon.Error)
                        btnExportFilesToUSB.Enabled = True
                        Exit Sub
                    End If
                End If
            Else
                ' With nothing selected, execution still goes on and uses selectedUSBdrive, the
                ' last drive chosen, for the copy.
                lblDriveAvailableSpace.Text = Support.AppStrings.NoValueText()
            End If

            filesToCopy.Clear()
            For Each selectedItem As Object In chklbLogfiles.CheckedItems
                Dim selectedLogfileItem As LogFileItem = TryCast(selectedItem, LogFileItem)
                If selectedLogfileItem IsNot Nothing Then
                    filesToCopy.Add(selectedLogfileItem.filepath)
                End If
            Next

            Dim backgWorker As New System.ComponentModel.BackgroundWorker()
            backgWorker.WorkerReportsProgress = True
            AddHandler backgWorker.DoWork, AddressOf backgWorker_DoWork
            AddHandler backgWorker.ProgressChanged, AddressOf backgWorker_ProgressChanged
            AddHandler backgWorker.RunWorkerCompleted, AddressOf backgWorker_RunWorkerCompleted
            ' On success the button stays disabled, because the completion handler closes the
            ' form.
            If selectedUSBdrive.IsReady Then
                backgWorker.RunWorkerAsync()
            Else
                btnExportFilesToUSB.Enabled = True
            End If

        Catch ex As Exception
            btnExportFilesToUSB.Enabled = True
        End Try


    End Sub

    Private Sub backgWorker_DoWork(sender As Object, e As System.ComponentModel.DoWorkEventArgs)
        Dim backgWork As BackgroundWorker = CType(sender, BackgroundWorker)

        Try
            Dim rootDonorDir As String
            Select Case workMode
                Case ExportMode.LogFiles
                    rootDonorDir = Path.GetDirectoryName(App.EventTextMapper.LogWriter1.AllLogsPath)
                Case ExportMode.CurrentConfigFile
                    ' The config source folder is built from the application files folder plus a
                    ' fixed suffix, not from the config path given to the constructor.
                    rootDonorDir = Path.GetDirectoryName(GenDef._AppFilesDir) + Support.AppStrings.ConfigFolderSuffix()
                Case Else
                    rootDonorDir = Support.AppStrings.UnknownSourceFolder()
            End Select
            ' The target folder takes the last part of the source folder, e.g. source D:\App\Logs
            ' on drive E:\ gives E:\Logs.
            Dim rootTargdir As String = Path.Combine(selectedUSBdrive.RootDirectory.ToString, Path.GetFileName(rootDonorDir))

            If Directory.Exists(rootTargdir) = False Then
                Directory.CreateDirectory(rootTargdir)
            End If

            Dim onePercBlock As Integer = App.EventTextMapper.mapValue(0, filesToCopy.Count, 0, 100, 1)
            Dim reportedPercentage As Integer = 0

            For Each sourceFilePath As String In filesToCopy

                Using SourceStream As New FileStream(sourceFilePath, FileMode.Open, FileAccess.Read)
                    ' FileMode.Create overwrites a file of the same name already in the target
                    ' folder; all files go flat into that one folder.
                    Using DestinationStream As New FileStream(Path.Combine(rootTargdir, Path.GetFileName(sourceFilePath)), FileMode.Create)
                        SourceStream.CopyTo(DestinationStream)
                    End Using
                End Using
                ' Progress grows by a fixed step per file taken from mapValue, and is not computed
                ' from bytes copied.
                reportedPercentage += onePercBlock
                backgWork.ReportProgress(reportedPercentage)
            Next
            e.Result = Support.AppStrings.ExportCompletedResult()
        Catch ex As Exception
            ' Any exception stops the loop; files copied before it stay on the drive and only the
            ' result string marks the failure.
            e.Result = Support.AppStrings.ExportFailedResult()
        End Try
    End Sub

    Private Sub backgWorker_ProgressChanged(sender As Object, e As System.ComponentModel.ProgressChangedEventArgs)
        pbarFileCopying.Value = e.ProgressPercentage
    End Sub

    Private Sub backgWorker_RunWorkerCompleted(sender As Object, e As System.ComponentModel.RunWorkerCompletedEventArgs)
        ' Cancelled stays False here because the worker is never asked to cancel.
        If e.Cancelled = False Then
            ' e.Result is an Object compared late-bound against the same string DoWork stored on
            ' success.
            If e.Result = Support.AppStrings.ExportCompletedResult() Then
                MessageBox.Show(Support.AppStrings.ExportCompletedMessage(), App.EventTextMapper.titleInfo, MessageBoxButtons.OK, MessageBoxIcon.Information)
            Else
                ' On failure the error title is used as both the message text and the caption.
                MessageBox.Show(App.EventTextMapper.titleError, App.EventTextMapper.titleError, MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
        End If
        ' The form closes after either outcome, so each export needs the dialog to be opened
        ' again.
        Me.Close()
    End Sub

    Private Sub Me_Closed(sender As Object, e As EventArgs) Handles Me.Closed
        ' Detaches the tick handler so a tick arriving after closing no longer starts a scan or
        ' touches the disposed combo box.
        RemoveHandler tmrUpdateUSB_andCapacity.Tick, AddressOf tmrUpdateUSB_andCapacity_Tick
    End Sub
End Class
End Namespace
