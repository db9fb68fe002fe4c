Imports System.Collections.Concurrent
Imports System.ComponentModel
Imports System.IO
Imports System.IO.Pipes
Imports System.Reflection
Imports System.Threading
Imports System.Windows.Forms
Imports App
Imports DradeTor

''' <summary>
''' The program's own jobs: exit, the loader link, the language tiles and the user levels
''' (jobs 2-5; the start has its own test in StartTests).
''' </summary>
Public Class ProgramTests

#Region "Helpers"

    ''' <summary>The loader's end of the program's named pipe: the lines the program sends.</summary>
    Private NotInheritable Class LoaderClient
        Implements IDisposable
        Private ReadOnly pipe As New NamedPipeClientStream(".", Support.AppStrings.NamedPipeName(), PipeDirection.InOut)
        Private ReadOnly received As New BlockingCollection(Of String)

        Public Sub New()
            Dim started = MainWindow.Form ' the program serves the pipe once started
            pipe.Connect(5000)
            Dim reader As New Thread(
                Sub()
                    Try
                        Dim lines As New StreamReader(pipe)
                        Dim line = lines.ReadLine()
                        Do While line IsNot Nothing
                            received.Add(line)
                            line = lines.ReadLine()
                        Loop
                    Catch ex As Exception
                    End Try
                End Sub)
            reader.IsBackground = True
            reader.Start()
            Thread.Sleep(300) ' the server registers the connection
        End Sub

        ''' <summary>True once the program sends the text within the time; other lines are skipped.</summary>
        Public Function WaitFor(text As String, ms As Integer) As Boolean
            Dim deadline = Date.Now.AddMilliseconds(ms)
            Dim line As String = Nothing
            Do While received.TryTake(line, CInt(Math.Max(0, (deadline - Date.Now).TotalMilliseconds)))
                If line = text Then Return True
            Loop
            Return False
        End Function

        Public Sub Send(text As String)
            Dim bytes = System.Text.Encoding.UTF8.GetBytes(text & vbLf)
            pipe.Write(bytes, 0, bytes.Length)
            pipe.Flush()
        End Sub

        Public Sub Dispose() Implements IDisposable.Dispose
            pipe.Dispose()
        End Sub
    End Class

    ''' <summary>A click on a control as the user makes it (also for controls on a hidden tab).</summary>
    Private Shared Sub Click(c As Control)
        GetType(Control).GetMethod("OnClick", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(c, {EventArgs.Empty})
    End Sub

    ''' <summary>
    ''' Closes the main window answering its question; a Closing handler added after the program's
    ''' own keeps the window open for the other tests. Returns whether the program itself
    ''' cancelled and the questions asked.
    ''' </summary>
    Private Shared Function CloseKeptOpen(answer As DialogResult, ByRef asked As Integer) As Boolean
        Dim form = MainWindow.Form
        Dim programCancelled As Boolean
        Dim guard As CancelEventHandler = Sub(s, e)
                                              programCancelled = e.Cancel
                                              e.Cancel = True
                                          End Sub
        MainWindow.Run(Sub() AddHandler form.Closing, guard)
        Try
            asked = MainWindow.RunAnswering(Sub() form.Close(), answer).Count
        Finally
            MainWindow.Run(Sub() RemoveHandler form.Closing, guard)
        End Try
        Return programCancelled
    End Function

    ''' <summary>How many rows of the event list tell of this event (the list may be sorted).</summary>
    Private Shared Function Logged(description As GenDef.eventDescription) As Integer
        Dim form = MainWindow.Form
        Return MainWindow.Run(Function() form.DGVevents.Rows.Cast(Of DataGridViewRow)().Count(
            Function(r) Equals(r.Cells(form.Col_EventDescription.Index).Tag, description)))
    End Function

    ''' <summary>The program's My.Application (per thread: read on the UI thread).</summary>
    Private Shared Function AppField(name As String) As FieldInfo
        Return GetType(FrmMain).Assembly.GetType("My.MyApplication").GetField(name)
    End Function

    Private Shared Function TheApplication() As Object
        Return MainWindow.Run(Function() GetType(FrmMain).Assembly.GetType("My.MyProject") _
            .GetProperty("Application", BindingFlags.Static Or BindingFlags.NonPublic Or BindingFlags.Public).GetValue(Nothing))
    End Function

#End Region

#Region "2 Exit"

    <Fact>
    Public Sub Exit_AsksOnlyForUnsavedChanges_LogsTheStopAndTellsTheLoader()
        Dim asked As Integer
        Using loader As New LoaderClient()
            Dim savedMark = MainWindow.Run(Function() EventTextMapper.LastSaved_Config)
            Dim techInfo = MainWindow.Run(Function() EventTextMapper.MasterPanel1.TechInfo)
            Dim stops = Logged(GenDef.eventDescription.SYSTEM_STOPPED)
            Try
                ' Saved project: no question, the stop is logged and the loader told.
                MainWindow.Run(Sub() EventTextMapper.LastSaved_Config = MainWindow.Form.Generate_Config_StringToSave())
                Assert.False(CloseKeptOpen(DialogResult.Cancel, asked))
                Assert.Equal(0, asked)
                Assert.Equal(stops + 1, Logged(GenDef.eventDescription.SYSTEM_STOPPED))
                Assert.True(loader.WaitFor(Support.AppStrings.ExitMessage(), 2000))

                ' Unsaved changes: No keeps the window, logs and sends nothing.
                MainWindow.Run(Sub() EventTextMapper.MasterPanel1.TechInfo = techInfo & "x")
                Assert.True(CloseKeptOpen(DialogResult.No, asked))
                Assert.Equal(1, asked)
                Assert.Equal(stops + 1, Logged(GenDef.eventDescription.SYSTEM_STOPPED))
                Assert.False(loader.WaitFor(Support.AppStrings.ExitMessage(), 500))

                ' Yes discards them and exits.
                Assert.False(CloseKeptOpen(DialogResult.Yes, asked))
                Assert.Equal(1, asked)
                Assert.Equal(stops + 2, Logged(GenDef.eventDescription.SYSTEM_STOPPED))
                Assert.True(loader.WaitFor(Support.AppStrings.ExitMessage(), 2000))
            Finally
                MainWindow.Run(Sub()
                                   EventTextMapper.MasterPanel1.TechInfo = techInfo
                                   EventTextMapper.LastSaved_Config = savedMark
                               End Sub)
            End Try
        End Using
    End Sub

    <Fact>
    Public Sub Exit_WithTheTablet_ConfirmAndExitActsOnlyOnYes()
        ' The exit of the tablet (picboxExit with its manager active): Yes logs the stop and sends
        ' its code, then hands over to the Windows task manager (its stand-in in stubs/wintools).
        Dim form = MainWindow.Form
        Dim confirm = GetType(FrmMain).GetMethod("ConfirmAndExit", BindingFlags.NonPublic Or BindingFlags.Instance)
        Dim stopped = CStr(CInt(GenDef.eventDescription.SYSTEM_STOPPED))
        Using loader As New LoaderClient()
            Dim stops = Logged(GenDef.eventDescription.SYSTEM_STOPPED)
            Assert.Single(MainWindow.RunAnswering(Sub() confirm.Invoke(form, Nothing), DialogResult.No))
            Assert.Equal(stops, Logged(GenDef.eventDescription.SYSTEM_STOPPED))
            Assert.False(loader.WaitFor(stopped, 500))

            Try
                MainWindow.RunAnswering(Sub() confirm.Invoke(form, Nothing), DialogResult.Yes)
            Catch ex As Exception ' the task manager is not found without stubs/wintools on PATH
            End Try
            Assert.Equal(stops + 1, Logged(GenDef.eventDescription.SYSTEM_STOPPED))
            Assert.True(loader.WaitFor(stopped, 2000))
        End Using
    End Sub

#End Region

#Region "3 Loader link"

    <Fact>
    Public Sub LoaderLink_HeartbeatEvery3Seconds_StopsWhenCleared_KeepsWhatTheLoaderSends()
        Dim app = TheApplication()
        Dim talk = AppField("talkToIxneriaLoader")
        Using loader As New LoaderClient()
            Assert.True(loader.WaitFor(Support.AppStrings.A(), 3500))

            loader.Send("from the loader")
            Thread.Sleep(300)
            Assert.Equal("from the loader", CStr(AppField("_messageFromServer").GetValue(app)))

            ' A tick of the 3 s timer sends nothing while the flag is cleared.
            Dim tick = app.GetType().GetMethod("tmr_NamedPipeCommunication_Tick", BindingFlags.NonPublic Or BindingFlags.Instance, Nothing, Type.EmptyTypes, Nothing)
            talk.SetValue(app, False)
            Try
                tick.Invoke(app, Nothing)
                Assert.False(loader.WaitFor(Support.AppStrings.A(), 400))
            Finally
                talk.SetValue(app, True)
            End Try
            tick.Invoke(app, Nothing)
            Assert.True(loader.WaitFor(Support.AppStrings.A(), 400))
        End Using
    End Sub

#End Region

#Region "4 Language"

    <Theory>
    <InlineData(1)>
    <InlineData(2)>
    <InlineData(3)>
    <InlineData(4)>
    Public Sub Language_FlagTileSwitchesWindowGridsAndCachedTexts(language As Integer)
        Dim form = MainWindow.Form
        Dim tiles = {form.ovlEnglishLang, form.ovlGreekLang, form.ovlNorwegianLang, form.ovlSwedishLang}
        Dim code = {Support.AppStrings.LanguageOption1(), Support.AppStrings.LanguageOption2(),
                    Support.AppStrings.LanguageOption3(), Support.AppStrings.LanguageOption4()}(language - 1)
        Dim expected = MainWindow.Run(Function() New String()() {
            New String() {LocalizedStrings.home, LocalizedStrings.selectPointType, LocalizedStrings.evSystemStopped, LocalizedStrings.connectionLost, LocalizedStrings.evStopTestResFault, LocalizedStrings.setSidRfTitle, LocalizedStrings.evLumsReset},
            New String() {GreekResources.home, GreekResources.selectPointType, GreekResources.evSystemStopped, GreekResources.connectionLost, GreekResources.evStopTestResFault, GreekResources.setSidRfTitle, GreekResources.evLumsReset},
            New String() {NorwegianStrings.home, NorwegianStrings.selectPointType, NorwegianStrings.evSystemStopped, NorwegianStrings.connectionLost, NorwegianStrings.evStopTestResFault, NorwegianStrings.setSidRfTitle, NorwegianStrings.evLumsReset},
            New String() {SwedishStrings.home, SwedishStrings.selectPointType, SwedishStrings.evSystemStopped, SwedishStrings.connectionLost, SwedishStrings.evStopTestResFault, SwedishStrings.setSidRfTitle, SwedishStrings.evLumsReset}}(language - 1))
        Try
            MainWindow.Run(Sub() Click(tiles(language - 1)))
            MainWindow.Run(
                Sub()
                    Assert.Equal(code, SettingsModule.Settings.Language)
                    Assert.Equal(expected(0), form.btnShowHomeView.Text)
                    Assert.Equal(expected(1), EventTextMapper.selectPointType)
                    Assert.Equal(expected(2), EventTextMapper.GetEventDescriptionByLanguage(GenDef.eventDescription.SYSTEM_STOPPED, code))
                    Assert.Equal(expected(3), EventTextMapper.GetGatewayStatusTextByLanguage(GenDef.GatewayStatus.Connection_Lost, code))
                    Assert.Equal(expected(4), EventTextMapper.GetEventDescriptionByLanguage(GenDef.eventDescription.STOP_TEST_RESULT_FAULT, code))
                    Assert.Equal(expected(6), EventTextMapper.GetEventDescriptionByLanguage(GenDef.eventDescription.LUMINAIRES_RESET, code))
                    ' The SID and channel form opens in the language too (the gateway's status known, so none is asked).
                    Dim sidForm As New frmSetGwaySIDandChannel(New Gateway() With {.Model = EventTextMapper.GatewayModels(0), .Status = New GatewayRTStatus("000000C3", "0E", "00")})
                    sidForm.Show()
                    Assert.Equal(expected(5), sidForm.lblSetSidRFTitle.Text)
                    sidForm.Close()
                    Assert.NotEqual(0, form.DGVevents.Rows.Count)
                    For Each row As DataGridViewRow In form.DGVevents.Rows
                        Dim cell = row.Cells(form.Col_EventDescription.Index)
                        If cell.Tag Is Nothing Then Continue For
                        Assert.Equal(EventTextMapper.GetEventDescriptionByLanguage(CType(cell.Tag, GenDef.eventDescription), code), CStr(cell.Value))
                    Next
                End Sub)
        Finally
            MainWindow.Run(Sub() Click(form.ovlEnglishLang))
        End Try
    End Sub

    <Fact>
    Public Sub Language_ChoiceIsKeptForTheNextStart()
        Dim form = MainWindow.Form
        Dim asked As Integer
        Try
            MainWindow.Run(Sub() Click(form.ovlSwedishLang))
            CloseKeptOpen(DialogResult.No, asked)
            MainWindow.Run(Sub() SettingsModule.Settings.Reload())
            Assert.Equal(Support.AppStrings.LanguageOption4(), MainWindow.Run(Function() SettingsModule.Settings.Language))
        Finally
            MainWindow.Run(Sub() Click(form.ovlEnglishLang))
            CloseKeptOpen(DialogResult.No, asked)
        End Try
    End Sub

#End Region

#Region "5 User level"

    Private Shared Function TryLogin(password As String) As Boolean
        Dim form = MainWindow.Form
        Return MainWindow.Run(
            Function()
                form.txtoskAdminLoginPassword.Text = password
                Click(form.btnAdminLoginLogin)
                Return EventTextMapper.MasterPanel1.UserLevel = MasterPanel.UserLevels.Admin
            End Function)
    End Function

    <Fact>
    Public Sub UserLevel_AdminLoginWithLockOut_Logout_SimpleUserTabsBlocked()
        Dim form = MainWindow.Form
        Dim tabName = Function() MainWindow.Run(Function() form.tbcMainTabs.SelectedTab.Name)
        Thread.Sleep(1000) ' a lock-out left by an earlier test runs out
        Try
            ' A simple user: the settings stay closed, the login opens.
            MainWindow.Run(Sub() form.tbcMainTabs.SelectedTab = form.tabSettings)
            Assert.Equal("tabHome", tabName())
            MainWindow.Run(Sub() Click(form.ovlHomeSwitchUserLevel))
            Assert.Equal("tabAdminLogin", tabName())

            ' A wrong password is refused and locks the login for a moment, even for the right one.
            Assert.False(TryLogin("wrong1234"))
            Assert.True(MainWindow.Run(Function() form.lblAdminLoginWrongPass.Visible))
            Assert.False(TryLogin(GenDef._DefaultAdminPassword))
            Thread.Sleep(400)
            Dim logins = Logged(GenDef.eventDescription.ADMIN_LOGGED_IN)
            Assert.True(TryLogin(GenDef._DefaultAdminPassword))
            Assert.Equal(logins + 1, Logged(GenDef.eventDescription.ADMIN_LOGGED_IN))
            Assert.Equal("tabHome", tabName())
            Assert.Equal(MainWindow.Run(Function() EventTextMapper.adminLogout), MainWindow.Run(Function() form.ovlHomeSwitchUserLevel.ValueName))
            MainWindow.Run(Sub() form.tbcMainTabs.SelectedTab = form.tabSettings)
            Assert.Equal("tabSettings", tabName())

            ' The same tile logs out.
            Dim logouts = Logged(GenDef.eventDescription.ADMIN_LOGGED_OUT)
            MainWindow.Run(Sub() Click(form.ovlHomeSwitchUserLevel))
            Assert.Equal(MasterPanel.UserLevels.SimpleUser, MainWindow.Run(Function() EventTextMapper.MasterPanel1.UserLevel))
            Assert.Equal(logouts + 1, Logged(GenDef.eventDescription.ADMIN_LOGGED_OUT))
            Assert.Equal("tabHome", tabName())
        Finally
            MainWindow.Run(Sub()
                               If EventTextMapper.MasterPanel1.UserLevel <> MasterPanel.UserLevels.SimpleUser Then Click(form.ovlHomeSwitchUserLevel)
                               form.tbcMainTabs.SelectedTab = form.tabHome
                           End Sub)
        End Try
    End Sub

    <Fact>
    Public Sub UserLevel_ChangeAdminPassword_NeedsTheCurrentOne()
        Dim form = MainWindow.Form
        Dim master = MainWindow.Run(Function() EventTextMapper.MasterPanel1)
        Dim oldSalt = MainWindow.Run(Function() master.AdminSalt)
        Dim oldHash = MainWindow.Run(Function() master.AdminPasswordHashed)
        Dim pending = form.BeginInvoke(Sub() Click(form.btnSettingsChangeAdminPass))
        Try
            Dim dialog = WaitForOpen(Of frmChangeAdminPass)()
            Dim fill = Sub(current As String)
                           dialog.BeginInvoke(Sub()
                                                  dialog.txtoskCurrentPass.Text = current
                                                  dialog.txtoskNewPass.Text = "abcd 1234-" ' pasted: the space and "-" are dropped
                                                  dialog.txtoskNewPass2.Text = "abcd1234"
                                                  dialog.btnChangeAdminPassSave.PerformClick()
                                              End Sub)
                       End Sub
            ' The current-password box takes the default password whole.
            Assert.True(CInt(dialog.Invoke(Function() dialog.txtoskCurrentPass.MaxLength)) >= GenDef._DefaultAdminPassword.Length)
            ' A wrong current password: a message, the password stays.
            fill("wrong1234")
            AnswerMessage(dialog)
            Assert.Equal(oldHash, MainWindow.Run(Function() master.AdminPasswordHashed))

            ' The current one: a new salt and the new password's hash, and a message.
            fill(GenDef._DefaultAdminPassword)
            AnswerMessage(dialog)
            Assert.True(pending.AsyncWaitHandle.WaitOne(5000))
            ' Disposed once done (Mono's finalizer of an undisposed dialog ends the program).
            Assert.True(dialog.IsDisposed)
            MainWindow.Run(
                Sub()
                    Assert.NotEqual(oldSalt, master.AdminSalt)
                    Assert.Equal(Encrypt.DoPasswordHashing("abcd1234", master.AdminSalt), master.AdminPasswordHashed)
                    Assert.NotEqual(Encrypt.DoPasswordHashing(GenDef._DefaultAdminPassword, master.AdminSalt), master.AdminPasswordHashed)
                End Sub)
        Finally
            pending.AsyncWaitHandle.WaitOne(5000)
            MainWindow.Run(Sub()
                               master.AdminSalt = oldSalt
                               master.AdminPasswordHashed = oldHash
                           End Sub)
        End Try
    End Sub

    Private Shared Function WaitForOpen(Of T As Form)() As T
        Dim deadline = Date.Now.AddSeconds(5)
        Do While Date.Now < deadline
            Dim found = MainWindow.OpenForms().OfType(Of T)().FirstOrDefault()
            If found IsNot Nothing AndAlso CBool(found.Invoke(Function() found.Visible)) Then Return found
            Thread.Sleep(100)
        Loop
        Throw New TimeoutException(GetType(T).Name)
    End Function

    ''' <summary>Answers OK to the next message box (a modal form other than the main window and the dialog).</summary>
    Private Shared Sub AnswerMessage(dialog As Form)
        Dim deadline = Date.Now.AddSeconds(5)
        Do While Date.Now < deadline
            Thread.Sleep(100)
            For Each box In MainWindow.OpenForms()
                If box Is MainWindow.Form OrElse box Is dialog Then Continue For
                Dim b = box
                If CBool(b.Invoke(Function() b.Visible AndAlso b.Modal)) Then
                    b.Invoke(Sub() b.DialogResult = DialogResult.OK)
                    Return
                End If
            Next
        Loop
        Throw New TimeoutException("no message")
    End Sub

#End Region

End Class
