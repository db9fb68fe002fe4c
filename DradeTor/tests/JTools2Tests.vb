Imports System.IO
Imports System.Net.Sockets
Imports System.Reflection
Imports System.Text
Imports System.Threading.Tasks
Imports System.Windows.Forms
Imports DradeTor

''' <summary>Job 29: the manufacturer menu stays behind the maker's password.</summary>
Public Class ManufacturerMenuTests

    <Fact>
    Public Sub Login_WrongPassword_IsRefusedAndTheSettingsStayClosed()
        Dim menu As frmManufacturerMenu = Nothing
        MainWindow.Run(Sub()
                           menu = New frmManufacturerMenu(MainWindow.Form)
                           menu.Show()
                           menu.txtoskManufacturerLoginPassword.Text = "not the key"
                       End Sub)
        Try
            Dim answered = MainWindow.RunAnswering(Sub() menu.btnManufLogin.PerformClick())
            Assert.Equal(1, answered.Count)
            Assert.Same(menu.tabLogin, MainWindow.Run(Function() menu.tbcManufMenu.SelectedTab))
        Finally
            MainWindow.Run(Sub() menu.Dispose())
        End Try
    End Sub
End Class

''' <summary>Job 34: the status web server that starts with the window, on port 8080.</summary>
Public Class WebServerTests

    ''' <summary>A raw HTTP GET on localhost (WebClient hangs under the test runner); the whole answer.</summary>
    Private Shared Function HttpGet(path As String) As String
        Dim request = Task.Run(Function()
                                   Using client As New TcpClient("127.0.0.1", 8080)
                                       Dim stream = client.GetStream()
                                       Dim ask = Encoding.ASCII.GetBytes("GET /" & path & " HTTP/1.1" & vbCrLf & "Host: localhost:8080" & vbCrLf & "Connection: close" & vbCrLf & vbCrLf)
                                       stream.Write(ask, 0, ask.Length)
                                       Using reader As New StreamReader(stream, Encoding.UTF8)
                                           Return reader.ReadToEnd()
                                       End Using
                                   End Using
                               End Function)
        Assert.True(request.Wait(5000), "no answer on port 8080")
        Return request.Result
    End Function

    <Fact>
    Public Sub Server_AnswersOnLocalhost_TheIndexItsDataAndScript()
        Dim form = MainWindow.Form
        Dim index As String = Nothing
        For attempt = 1 To 20
            Try
                index = HttpGet("index")
                Exit For
            Catch ex As AggregateException When TypeOf ex.InnerException Is SocketException
                Threading.Thread.Sleep(250)
            End Try
        Next
        Assert.StartsWith("HTTP/1.1 200", index)
        Assert.EndsWith(App.LocalizedImages.index, index)

        ' The data comes back indented, the script as it is stored.
        Dim data = HttpGet("http_root_data/")
        Assert.EndsWith(Newtonsoft.Json.Linq.JObject.Parse(App.LocalizedImages.http_root_data).ToString(), data)
        Assert.EndsWith(App.LocalizedImages.knockout_3_4_2, HttpGet("knockout-3.4.2"))

        ' Only the last segment counts, in any case; anything else gets the fixed page.
        Assert.EndsWith(App.LocalizedImages.index, HttpGet("some/where/INDEX"))
        Assert.EndsWith("<HTML><BODY>Hello, you wrong!</BODY></HTML>", HttpGet("status"))
    End Sub
End Class

''' <summary>Job 30: the naming file, exported and imported through FrmMain's own routines.</summary>
Public Class NamingFileTests

    Private Shared Sub CallFrmMain(name As String, ParamArray args As Object())
        GetType(FrmMain).GetMethod(name, BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(MainWindow.Form, args)
    End Sub

    <Fact>
    Public Sub ExportThenImport_RenamesTheLuminaires_AndAFaultyOrForeignFileChangesNothing()
        Dim folder = Path.Combine(Path.GetTempPath(), "naming-" & Guid.NewGuid().ToString("N"))
        Dim exported = Path.Combine(folder, "names.txt")
        Dim gw As Gateway = Nothing
        Dim lums As WLessLuminaire() = Nothing
        MainWindow.Run(Sub()
                           gw = Gateway.CreateNewGateway("NamingGw", "127.0.0.9", GenDef.GatewayConnType.IP, Nothing, True)
                           lums = {WLessLuminaire.CreateNewLuminaire(gw), WLessLuminaire.CreateNewLuminaire(gw)}
                           For i = 0 To 1
                               lums(i).Address = CUInt(&HABC00001L + i)
                               lums(i).Name = "Old " & i
                               lums(i).Registered = True
                               gw.WLessLuminairies.Add(lums(i))
                           Next
                           App.EventTextMapper.MasterPanel1.Gateways.Add(gw)
                       End Sub)
        Try
            Dim info = MainWindow.Run(Function() App.EventTextMapper.titleInfo)
            Dim errorTitle = MainWindow.Run(Function() App.EventTextMapper.titleError)
            ' The export writes the folder too, one "address;name" line a registered luminaire.
            Assert.Equal({info}, MainWindow.RunAnswering(Sub() CallFrmMain("ExportNamingFile", exported)))
            Dim lines = File.ReadAllLines(exported)
            Assert.Contains("ABC00001;Old 0", lines)
            Assert.Contains("ABC00002;Old 1", lines)

            ' Renamed in the file: imported, names cut to 20 characters and trimmed.
            Dim renamed = lines.Select(Function(l) l.Replace("ABC00001;Old 0", "ABC00001; Lobby ").Replace("ABC00002;Old 1", "ABC00002;A name far longer than twenty")).ToArray()
            Dim good = Path.Combine(folder, "good.txt")
            File.WriteAllLines(good, renamed)
            Assert.Equal({info}, MainWindow.RunAnswering(Sub() CallFrmMain("ImportNamingFile", good)))
            Assert.Equal({"Lobby", "A name far longer th"}, lums.Select(Function(l) l.Name).ToArray())

            ' A line without the separator at index 8 rejects the whole file.
            Dim faulty = Path.Combine(folder, "faulty.txt")
            File.WriteAllLines(faulty, renamed.Select(Function(l) l.Replace("ABC00001;", "ABC00001 ").Replace("ABC00002; A", "ABC00002;New")))
            Assert.Single(MainWindow.RunAnswering(Sub() CallFrmMain("ImportNamingFile", faulty)))
            ' So does an address that no registered luminaire has, or a luminaire left out.
            Dim foreign = Path.Combine(folder, "foreign.txt")
            File.WriteAllLines(foreign, renamed.Concat({"0BAD0001;Nobody"}))
            Assert.Equal({errorTitle}, MainWindow.RunAnswering(Sub() CallFrmMain("ImportNamingFile", foreign)))
            Dim leftOut = Path.Combine(folder, "partial.txt")
            File.WriteAllLines(leftOut, renamed.Where(Function(l) Not l.StartsWith("ABC00002")).Select(Function(l) l.Replace("Lobby", "Hall")))
            Assert.Equal({errorTitle}, MainWindow.RunAnswering(Sub() CallFrmMain("ImportNamingFile", leftOut)))
            Assert.Equal({"Lobby", "A name far longer th"}, lums.Select(Function(l) l.Name).ToArray())
        Finally
            MainWindow.Run(Sub()
                               App.EventTextMapper.MasterPanel1.Gateways.Remove(gw)
                               gw.tmrIncrementTimeoutCounter.Stop()
                               For Each l In lums
                                   l.tmrIncrementTimeoutCounter.Stop()
                               Next
                           End Sub)
            Directory.Delete(folder, True)
        End Try
    End Sub
End Class

''' <summary>
''' Job 32: export to a USB stick. Mono on Linux reports no drive as removable, so the form lists the
''' files and finds no stick; the export then copies nothing.
''' </summary>
Public Class ExportToUsbTests

    <Fact>
    Public Sub ForgotPassword_ListsTheProjectFileAndItsBackupTicked_AndFindsNoStick()
        Dim project = MainWindow.Run(Function() App.EventTextMapper.CurrentWorkingFilePath)
        Dim form As frmSelectLogfilesToExport = Nothing
        MainWindow.Run(Sub()
                           form = New frmSelectLogfilesToExport(frmSelectLogfilesToExport.ExportMode.CurrentConfigFile, project)
                           form.Show()
                       End Sub)
        Try
            Dim listed = MainWindow.Run(Function() form.chklbLogfiles.Items.Cast(Of Object)().Select(Function(i) i.ToString()).ToList())
            Assert.Contains(Path.GetFileName(project), listed)
            Assert.All(listed, Sub(name) Assert.StartsWith(Path.GetFileNameWithoutExtension(project) & ".", name))
            Assert.Equal(listed.Count, MainWindow.Run(Function() form.chklbLogfiles.CheckedItems.Count))
            ' The sizes are summed once the ticks are in.
            Dim size = MainWindow.Run(Function() form.lblLogsSize.Text)
            Assert.EndsWith(Support.AppStrings.MegabyteUnit(), size)

            Threading.Thread.Sleep(1200)
            Assert.Equal(0, MainWindow.Run(Function() form.cboxUSBdrives.Items.Count))
            Assert.Empty(MainWindow.RunAnswering(Sub() form.btnExportFilesToUSB.PerformClick()))
            Assert.True(MainWindow.Run(Function() form.btnExportFilesToUSB.Enabled))
        Finally
            MainWindow.Run(Sub() form.Close())
        End Try
    End Sub

    <Fact>
    Public Sub LogFiles_ListsTheTextLogsOfTheLogFolderOnly()
        Dim logs = MainWindow.Run(Function() App.EventTextMapper.LogWriter1.AllLogsPath)
        Directory.CreateDirectory(logs)
        Dim mine = Path.Combine(logs, "ExportTest_log.txt")
        Dim other = Path.Combine(logs, "ExportTest_log.bin")
        File.WriteAllText(mine, "one")
        File.WriteAllText(other, "two")
        Dim form As frmSelectLogfilesToExport = Nothing
        Try
            MainWindow.Run(Sub()
                               form = New frmSelectLogfilesToExport(frmSelectLogfilesToExport.ExportMode.LogFiles, Nothing)
                               form.Show()
                           End Sub)
            Dim listed = MainWindow.Run(Function() form.chklbLogfiles.Items.Cast(Of Object)().Select(Function(i) i.ToString()).ToList())
            Assert.Contains("ExportTest_log.txt", listed)
            Assert.DoesNotContain("ExportTest_log.bin", listed)
            ' Nothing is ticked until the user ticks it.
            Assert.Equal(0, MainWindow.Run(Function() form.chklbLogfiles.CheckedItems.Count))
        Finally
            If form IsNot Nothing Then MainWindow.Run(Sub() form.Close())
            File.Delete(mine)
            File.Delete(other)
        End Try
    End Sub
End Class

''' <summary>
''' Job 33: update from a USB stick. With no removable drive it stops at its message; the updater is
''' found beside the program and a setup file counts only when its version is newer.
''' </summary>
Public Class UpdateFromUsbTests

    <Fact>
    Public Sub CheckForUpdate_WithoutAStick_SaysNoDriveWasFound()
        Dim form = MainWindow.Form
        Dim errorTitle = MainWindow.Run(Function() App.EventTextMapper.titleError)
        Assert.Equal({errorTitle}, MainWindow.RunAnswering(Sub() form.CheckForUpdate()))
    End Sub

    <Fact>
    Public Sub Updater_IsFoundBesideTheProgram_AndASetupFileMustBeNewer()
        Dim form = MainWindow.Form
        Dim updaterName = MainWindow.Run(Function() GenDef._UpdaterAppName)
        Dim found As String = Nothing
        Assert.False(MainWindow.Run(Function() form.GetUpdateManagerAppPathFromIxneriaRoot(found)))
        Dim updater = Path.Combine(Path.GetDirectoryName(GetType(FrmMain).Assembly.Location), updaterName & ".exe")
        File.WriteAllText(updater, "")
        Try
            Assert.True(MainWindow.Run(Function() form.GetUpdateManagerAppPathFromIxneriaRoot(found)))
            Assert.Equal(updater, found)
        Finally
            File.Delete(updater)
        End Try

        ' The program is 1.0.0.0; a file of product version 2.0.0.0 is newer.
        Assert.True(MainWindow.Run(Function() form.CurrentIxneriaIsOlderVersion(GetType(Xunit.Abstractions.ITest).Assembly.Location)))
    End Sub
End Class

''' <summary>
''' Job 31: printing. With no printer here the grids' pages are shown in the printer library's
''' preview window; the settings report is drawn by PrintDocument1's own PrintPage handler.
''' </summary>
Public Class PrintingTests

    ''' <summary>Clicks, waits for the preview window of that title, and returns its page count.</summary>
    Private Shared Function PreviewPages(show As Action, title As String) As Integer
        Dim pending = MainWindow.Form.BeginInvoke(show)
        Dim preview As Form = Nothing
        For attempt = 1 To 50
            Threading.Thread.Sleep(100)
            preview = MainWindow.OpenForms().FirstOrDefault(Function(f) f IsNot MainWindow.Form AndAlso CStr(f.Invoke(Function() f.Text)) = title)
            If preview IsNot Nothing Then Exit For
        Next
        Assert.NotNull(preview)
        Dim pages = CInt(preview.Invoke(Function() preview.Controls(0).Controls.OfType(Of PictureBox)().Count()))
        preview.Invoke(Sub() preview.Close())
        MainWindow.Form.EndInvoke(pending)
        Return pages
    End Function

    Private Shared Sub ClickOnTab(showTab As Button, button As Button)
        showTab.PerformClick()
        button.PerformClick()
    End Sub

    <Fact>
    Public Sub Grids_AreLaidOutOnPagesUnderTheirTitles()
        Dim form = MainWindow.Form
        ' A button clicks only while its tab is shown.
        Assert.True(PreviewPages(Sub() ClickOnTab(form.btnShowLuminairesView, form.btnLuminairesListPrint), Support.AppStrings.PointsReportTitle()) >= 1)
        Assert.True(PreviewPages(Sub() ClickOnTab(form.btnShowEvents, form.btnEventsListPrint), Support.AppStrings.EventsReportTitle()) >= 1)
        Assert.True(PreviewPages(Sub() ClickOnTab(form.btnShowGatewaysView, form.btnGateWayListPrint), Support.AppStrings.GatewaysReportTitle()) >= 1)
        MainWindow.Run(Sub() form.btnShowHomeView.PerformClick())
    End Sub

    <Fact>
    Public Sub SettingsReport_IsDrawnOnOnePage()
        Dim form = MainWindow.Form
        Using page As New Drawing.Bitmap(827, 1169)
            Using g = Drawing.Graphics.FromImage(page)
                g.Clear(Drawing.Color.White)
                Dim area As New Drawing.Rectangle(0, 0, 827, 1169)
                Dim args As New Drawing.Printing.PrintPageEventArgs(g, area, area, form.PrintDocument1.DefaultPageSettings)
                args.HasMorePages = True
                MainWindow.Run(Sub() GetType(Drawing.Printing.PrintDocument).GetMethod("OnPrintPage", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(form.PrintDocument1, {args}))
                Assert.False(args.HasMorePages)
            End Using
            ' The title near the top (centred on the printable width, which is 0 without a printer),
            ' the settings list on the left below it, nothing further down.
            Dim inked = Function(x0 As Integer, y0 As Integer, x1 As Integer, y1 As Integer) Enumerable.Range(x0, x1 - x0).Any(Function(x) Enumerable.Range(y0, y1 - y0).Any(Function(y) page.GetPixel(x, y).R < 128))
            Assert.True(inked(0, 45, 827, 70))
            Assert.True(inked(15, 180, 300, 400))
            Assert.False(inked(15, 1000, 800, 1160))
        End Using
    End Sub

    <Fact>
    Public Sub FloorPlans_WithoutPlans_SaysThereIsNothingToPrint()
        Dim form = MainWindow.Form
        If MainWindow.Run(Function() form.tbcFloorPlans.TabPages.Count) > 0 Then Return
        Assert.Single(MainWindow.RunAnswering(Sub() ClickOnTab(form.btnShowFloorPlansView, form.btnFloorPlansPrint)))
        MainWindow.Run(Sub() form.btnShowHomeView.PerformClick())
    End Sub
End Class
