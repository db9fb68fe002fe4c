Imports System.IO
Imports System.Reflection
Imports System.Windows.Forms
Imports App
Imports DradeTor

''' <summary>
''' Project files (save, open, backup copy, unsaved mark), the persistent status file, the events
''' list and its file, and the log files.
''' </summary>
Public Class FilesTests
    Private Shared ReadOnly Folder As String = Path.Combine(Path.GetTempPath(), "files-tests")

    Private Shared ReadOnly Property Main As FrmMain
        Get
            Return MainWindow.Form
        End Get
    End Property

    Private Shared Function ProjectPath(name As String) As String
        Directory.CreateDirectory(Folder)
        Return Path.Combine(Folder, name & MainWindow.Run(Function() GenDef._AppConfigFileExt))
    End Function

    ''' <summary>A new project in memory: an IP gateway with two luminaires and a USB gateway with one.</summary>
    Private Shared Sub MakeProject()
        MasterPanel1.ResetToDefaults()
        Main.tbcFloorPlans.TabPages.Clear()
        Dim ipGw = Gateway.CreateNewGateway("Hall", "127.0.0.2", GenDef.GatewayConnType.IP, GatewayModels(0), True)
        Dim usbGw = Gateway.CreateNewGateway("Stairs", "GW000001", GenDef.GatewayConnType.Usb, GatewayModels(0), True)
        AddLuminaire(ipGw, &H1001UI, "Exit A")
        AddLuminaire(ipGw, &H1002UI, "Exit B")
        AddLuminaire(usbGw, &H2001UI, "Stairs 1")
        MasterPanel1.Gateways.Add(ipGw)
        MasterPanel1.Gateways.Add(usbGw)
    End Sub

    Private Shared Sub AddLuminaire(gw As Gateway, address As UInteger, name As String)
        Dim lum = WLessLuminaire.CreateNewLuminaire(gw)
        lum.Address = address
        lum.Name = name
        lum.Model = LumModels(0)
        lum.Registered = True
        gw.WLessLuminairies.Add(lum)
    End Sub

    Private Shared Function Contents() As String()
        Return MasterPanel1.Gateways.Select(Function(g) g.Name & ":" & String.Join(",", g.WLessLuminairies.Select(Function(l) l.Address.ToString("X") & "=" & l.Name))).ToArray()
    End Function

    ''' <summary>The file's text with the checksum at its end changed, encrypted again.</summary>
    Private Shared Sub BreakChecksum(source As String, target As String)
        Dim plain = Encrypt.DecryptString(File.ReadAllText(source, Text.Encoding.Default))
        File.WriteAllText(target, Encrypt.EncryptString(plain.Substring(0, plain.Length - 8) & "00000000"), Text.Encoding.Default)
    End Sub

    ''' <summary>Runs the test on the UI thread, then opens the program's own project again.</summary>
    Private Shared Sub WithProject(test As Action)
        Dim original = MainWindow.Run(Function() CurrentWorkingFilePath)
        Try
            test()
        Finally
            MainWindow.RunAnswering(Sub()
                                        ValidateConfigFile(original)
                                        EventsManager1.TryToLoadEventsIxneria3File(original)
                                    End Sub)
        End Try
    End Sub

    Private Shared Sub CallPrivate(name As String, ParamArray args As Object())
        GetType(FrmMain).GetMethod(name, BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(Main, args)
    End Sub

    <Fact>
    Public Sub SavedProject_OpensAgainWithItsGatewaysAndLuminaires()
        Dim file = ProjectPath("site-a")
        WithProject(
            Sub()
                Dim saved As String() = Nothing
                Dim shown = MainWindow.RunAnswering(
                    Sub()
                        MakeProject()
                        saved = Contents()
                        SaveProjectFile(file)
                        MasterPanel1.ResetToDefaults()
                        Assert.True(ValidateConfigFile(file))
                    End Sub)
                Assert.Empty(shown)
                Assert.Equal(New String() {"Hall:1001=Exit A,1002=Exit B", "Stairs:2001=Stairs 1"}, MainWindow.Run(Function() Contents()))
                Assert.Equal(2, MainWindow.Run(Function() Main.DGVgateways.Rows.Count))
                Assert.Equal(file, MainWindow.Run(Function() SettingsModule.Settings.RecentFile1))
                Assert.Equal("site-a" & GenDef._AppConfigFileExt, MainWindow.Run(Function() Main.lblCurrentWorkingFileName.Text))
                ' The backup copy is written beside the project.
                Assert.True(IO.File.Exists(Path.ChangeExtension(file, FORMAT_BACKUP_EXT(GenDef._AppConfigFileExt))))
            End Sub)
    End Sub

    <Fact>
    Public Sub BrokenProjectFile_IsRefused_AndTheBackupCopyTakesItsPlace()
        Dim good = ProjectPath("site-b")
        Dim broken = ProjectPath("broken")
        Dim garbage = ProjectPath("garbage")
        WithProject(
            Sub()
                MainWindow.Run(Sub()
                                   MakeProject()
                                   SaveProjectFile(good)
                               End Sub)
                BreakChecksum(good, broken)
                File.WriteAllText(garbage, "not a project")

                ' A wrong checksum and a file that does not decrypt are both refused with a
                ' message; the open project stays as it was.
                For Each refused In {broken, garbage}
                    Dim result As Boolean = True
                    Dim shown = MainWindow.RunAnswering(Sub() result = ValidateConfigFile(refused))
                    Assert.False(result, refused)
                    Assert.Single(shown)
                    Assert.Equal(good, MainWindow.Run(Function() CurrentWorkingFilePath))
                    Assert.Equal(2, MainWindow.Run(Function() MasterPanel1.Gateways.Count))
                Next

                ' A broken main file: the backup loads and writes the main file again.
                BreakChecksum(good, good)
                Dim loaded As Boolean
                Dim messages = MainWindow.RunAnswering(Sub()
                                                           MasterPanel1.ResetToDefaults()
                                                           loaded = ValidateConfigFile(good)
                                                       End Sub)
                Assert.True(loaded)
                Assert.Single(messages)
                Assert.Equal(2, MainWindow.Run(Function() MasterPanel1.Gateways.Count))
                Assert.Equal(good, MainWindow.Run(Function() CurrentWorkingFilePath))
                Assert.Empty(MainWindow.RunAnswering(Sub() Assert.True(TryLoadConfigFile(good))))
            End Sub)
    End Sub

    <Fact>
    Public Sub UnsavedChanges_MarkTheFileNameUntilSaved()
        Dim file = ProjectPath("site-c")
        WithProject(
            Sub()
                MainWindow.Run(
                    Sub()
                        MakeProject()
                        SaveProjectFile(file)
                        Main.CheckIfFileIsSaved()
                        Assert.Equal("site-c" & GenDef._AppConfigFileExt, Main.lblCurrentWorkingFileName.Text)

                        MasterPanel1.Gateways(0).Name = "Lobby"
                        Main.CheckIfFileIsSaved()
                        Assert.Equal(GenDef.UnicodeChars.BulletChar & "site-c" & GenDef._AppConfigFileExt, Main.lblCurrentWorkingFileName.Text)

                        SaveProjectFile(file)
                        Main.CheckIfFileIsSaved()
                        Assert.Equal("site-c" & GenDef._AppConfigFileExt, Main.lblCurrentWorkingFileName.Text)
                    End Sub)
            End Sub)
    End Sub

    <Fact>
    Public Sub Statuses_AreSavedWhenChanged_AndRestoredWithTheProject()
        Dim file = ProjectPath("site-d")
        Dim statusFile = Path.ChangeExtension(file, GenDef._AppPersistentStatusFileExt)
        WithProject(
            Sub()
                Dim shown = MainWindow.RunAnswering(
                    Sub()
                        MakeProject()
                        SaveProjectFile(file)
                        Dim lum = MasterPanel1.Gateways(0).WLessLuminairies(1)
                        lum.Status.Maintained = True
                        ' What the one-minute timer does: the changed status goes to the file.
                        PersistentStatusManager1.Update_Persistent_Status_File_IfNeeded()
                        lum.Status.Maintained = False
                        PersistentStatusManager1.TryToLoadStatusIxneria2File(file)
                        Assert.True(lum.Status.Maintained)

                        ' A broken status file: its backup copy restores the status.
                        BreakChecksum(statusFile, statusFile)
                        lum.Status.Maintained = False
                        PersistentStatusManager1.TryToLoadStatusIxneria2File(file)
                        Assert.True(lum.Status.Maintained)

                        ' A status file of another set of gateways restores nothing.
                        MasterPanel1.Gateways.RemoveAt(1)
                        lum.Status.Maintained = False
                        Assert.True(PersistentStatusManager1.PersistentStatusLoad(Path.ChangeExtension(file, FORMAT_BACKUP_EXT(GenDef._AppPersistentStatusFileExt))))
                        Assert.False(lum.Status.Maintained)
                    End Sub)
                Assert.Single(shown)
            End Sub)
    End Sub

    <Fact>
    Public Sub Events_AreListedKeptInTheirFileShownClearedAndExported()
        Dim file = ProjectPath("site-e")
        Dim exported = Path.Combine(Folder, "events.txt")
        Dim eventsFile = Path.ChangeExtension(file, GetFileExtension(GenDef._AppEventsFileExt))
        WithProject(
            Sub()
                MainWindow.Run(
                    Sub()
                        MakeProject()
                        SaveProjectFile(file)
                        Main.DGVevents.Rows.Clear()
                        EventsManager1.ClearAllEvents()
                        AddEventRow(GenDef.eventCategoryType.FAULT_EVENT, &H1001UI, "Exit A", "", GenDef.eventSource.SOURCE_LUMINAIRE, GenDef.eventDescription.OPEN_CIRCUIT_FAULT)
                        AddEventRowText(GenDef.eventCategoryType.INFO, "1002", "Exit;B", "", GenDef.eventSource.SOURCE_LUMINAIRE, GenDef.eventDescription.DISCONNECTED_BATTERY_FAULT)
                        Assert.Equal(2, Main.DGVevents.Rows.Count)

                        ' The events file beside the project brings the list back, a name's ";" kept as ",".
                        Main.DGVevents.Rows.Clear()
                        EventsManager1.TryToLoadEventsIxneria3File(file)
                        Assert.Equal(2, Main.DGVevents.Rows.Count)
                        Assert.Equal("Exit,B", DirectCast(Main.DGVevents.Rows(1).Tag, ReceivedEvent).Name)

                        ' A click on a row shows its details.
                        CallPrivate("OnEventCellClick", Main.DGVevents, New DataGridViewCellEventArgs(0, 0))
                        Assert.Same(Main.tabEventDetails, Main.tbcMainTabs.SelectedTab)
                        Assert.Equal("Exit A", Main.DGVeventDetails.Rows(1).Cells(1).Value)
                        Main.tbcMainTabs.SelectedTab = Main.tabHome

                        Main.btnAckn.Enabled = True
                        Main.btnAckn.PerformClick()
                        Assert.False(Main.btnAckn.Enabled)
                    End Sub)

                Dim shown = MainWindow.RunAnswering(Sub() CallPrivate("SaveEventsToFile", exported))
                Assert.Single(shown)
                Dim lines = IO.File.ReadAllLines(exported)
                Assert.Equal(2, lines.Length)
                Assert.Contains("UID-MAC: 00001001", lines(0))

                ' Clear leaves only the "events cleared" event, in the list and in the file.
                MainWindow.Run(Sub() CallPrivate("OnClearEventsClick", Main.btnEventsListClear, EventArgs.Empty))
                Assert.Equal(1, MainWindow.Run(Function() Main.DGVevents.Rows.Count))
                Assert.Single(IO.File.ReadAllLines(eventsFile))
            End Sub)
    End Sub

    <Fact>
    Public Sub Logs_AreWrittenUnderTheProgramFolder_CommunicationOnlyWhenTurnedOn()
        Dim folder = MainWindow.Run(Function() LogWriter1.AllLogsPath)
        Dim today = Date.Now.ToString("yyyy_MM_dd")
        Dim commLog = folder & "RF_Luminaire_Comm_" & today & "_log.txt"
        Dim txLog = folder & "TX_Traffic_" & today & "_log.txt"
        Dim marker = Guid.NewGuid().ToString("N")
        Dim logging = MainWindow.Run(Function() MasterPanel1.Settings.CommunicationLogging)
        Try
            MainWindow.Run(
                Sub()
                    LogWriter1.WriteToErrorsLog("Test", "error " & marker)
                    LogWriter1.NetConfigUpdate_Log("netconfig " & marker)
                    MasterPanel1.Settings.CommunicationLogging = False
                    LogWriter1.WriteToCommunicationsLog("127.0.0.2", "off " & marker)
                    LogWriter1.WriteTo_TX_CommLog("127.0.0.2", "off " & marker)
                    MasterPanel1.Settings.CommunicationLogging = True
                    LogWriter1.WriteToCommunicationsLog("127.0.0.2", "on " & marker)
                    LogWriter1.WriteTo_TX_CommLog("GW000001", "on " & marker)
                    LogWriter1.WriteToAnalyticCommunicationsLog(New LuminaireCommPack(marker))
                End Sub)
        Finally
            MainWindow.Run(Sub() MasterPanel1.Settings.CommunicationLogging = logging)
        End Try
        Assert.StartsWith(Environment.GetFolderPath(Environment.SpecialFolder.MyDocuments), folder)
        Dim errors = File.ReadAllLines(folder & "Errors_log.txt").Where(Function(l) l.Contains(marker)).ToList()
        Assert.Single(errors)
        Assert.Contains("Test", errors(0))
        Assert.Single(Directory.GetFiles(folder).Where(Function(f) File.ReadAllText(f).Contains("netconfig " & marker)))
        For Each log In {commLog, txLog}
            Dim text = File.ReadAllText(log)
            Assert.Contains("on " & marker, text)
            Assert.DoesNotContain("off " & marker, text)
        Next
        Assert.Contains(marker, File.ReadAllText(folder & "RF_Luminaire_Comm_log_for_Analytics_team_" & today & "_log.txt"))
    End Sub
End Class
