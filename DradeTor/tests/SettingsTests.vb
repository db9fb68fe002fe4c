Imports System.Windows.Forms
Imports App
Imports DradeTor

Public Class SettingsTests

    ''' <summary>Runs the code on the settings tab with the admin logged in, then logs out back to the home tab.</summary>
    Friend Shared Sub OnSettingsTab(page As TabPage, code As Action)
        MainWindow.Run(Sub()
                           EventTextMapper.MasterPanel1.UserLevel = MasterPanel.UserLevels.Admin
                           MainWindow.Form.tbcMainTabs.SelectedTab = MainWindow.Form.tabSettings
                           MainWindow.Form.tbcSettings.SelectedTab = page
                       End Sub)
        Try
            code()
        Finally
            MainWindow.Run(Sub()
                               EventTextMapper.MasterPanel1.UserLevel = MasterPanel.UserLevels.SimpleUser
                               MainWindow.Form.tbcMainTabs.SelectedTab = MainWindow.Form.tabHome
                           End Sub)
        End Try
    End Sub

    <Fact>
    Public Sub Settings_LimitsScheduleAndNotificationChoicesSetOnTheTab_AreStored()
        Dim form = MainWindow.Form
        Dim s = MainWindow.Run(Function() EventTextMapper.MasterPanel1.Settings)
        Dim old = {s.HOW_MANY_TIMES_FAULT_DEBOUNCE, s.TIMEOUT_COUNTER_LIMIT, s.LowRssiLimit, s.FunctionTest_Interval_Day}
        Try
            OnSettingsTab(form.tabSettingsGeneral,
                Sub() MainWindow.Run(Sub()
                                         form.txtoskTimesFaultDebounceLimit.Text = If(old(0) = 5, "6", "5")
                                         form.btnSetDebounceLimit.PerformClick()
                                         form.txtoskTimeoutCounterLimit.Text = " 7200 "
                                         form.btnSetTimeoutCounterLimit.PerformClick()
                                         form.txtoskSettingsLowRssiLimit.Text = "-91"
                                         form.btnSettingsLowRssiLimitSet.PerformClick()
                                     End Sub))
            Assert.Equal(If(old(0) = 5, 6, 5), s.HOW_MANY_TIMES_FAULT_DEBOUNCE)
            Assert.Equal(7200, s.TIMEOUT_COUNTER_LIMIT)
            Assert.Equal(-91, s.LowRssiLimit)
            Assert.False(MainWindow.Run(Function() form.btnSetTimeoutCounterLimit.Enabled))

            OnSettingsTab(form.tabSettingsTests,
                Sub() MainWindow.Run(Sub()
                                         form.cboxSettingsFunctionTestDayInterval.SelectedIndex = If(old(3) = 2, 3, 2)
                                         form.btnSettingsFunctionTestSet.PerformClick()
                                         form.txtoskSettingsLampTestResendIntervalValue.Text = "45 s"
                                         form.btnSettingsLampTestResendIntervalSet.PerformClick()
                                     End Sub))
            Assert.Equal(If(old(3) = 2, 3, 2), s.FunctionTest_Interval_Day)
            Assert.Equal(45, CInt(s.AutoLampTest_CmdResendIntervalSeconds))

            Dim techInfo = MainWindow.Run(Function()
                                              form.tbcMainTabs.SelectedTab = form.tabInfo
                                              Assert.Equal("v" & GetType(FrmMain).Assembly.GetName().Version.ToString(), form.lblInfoSoftwareVersionValue.Text)
                                              form.txtoskInfoTechInfoValue.Text = " Service desk, floor 2 "
                                              form.btnInfoTechInfoSet.PerformClick()
                                              form.tbcMainTabs.SelectedTab = form.tabHome
                                              Return EventTextMapper.MasterPanel1.TechInfo
                                          End Function)
            Assert.Equal("Service desk, floor 2", techInfo)

            Dim notify = s.NotifySettings.Fault_notify
            OnSettingsTab(form.tabSettingsNotifications,
                Sub() MainWindow.Run(Sub() form.chkSettingsNotificationsNotifyFault.Checked = Not notify))
            Assert.Equal(Not notify, s.NotifySettings.Fault_notify)
            MainWindow.Run(Sub() form.chkSettingsNotificationsNotifyFault.Checked = notify)
        Finally
            s.HOW_MANY_TIMES_FAULT_DEBOUNCE = old(0) : s.TIMEOUT_COUNTER_LIMIT = old(1)
            s.LowRssiLimit = old(2) : s.FunctionTest_Interval_Day = old(3)
        End Try
    End Sub

    <Fact>
    Public Sub Settings_LimitOutOfRange_IsRefusedWithAMessageAndNotStored()
        Dim form = MainWindow.Form
        Dim s = MainWindow.Run(Function() EventTextMapper.MasterPanel1.Settings)
        Dim old = {s.HOW_MANY_TIMES_FAULT_DEBOUNCE, s.TIMEOUT_COUNTER_LIMIT, s.LowRssiLimit}
        Dim answered As New List(Of String)
        OnSettingsTab(form.tabSettingsGeneral,
            Sub()
                MainWindow.Run(Sub()
                                   form.txtoskTimesFaultDebounceLimit.Text = "11"
                                   form.txtoskTimeoutCounterLimit.Text = "619"
                                   form.txtoskSettingsLowRssiLimit.Text = "-95"
                               End Sub)
                answered.AddRange(MainWindow.RunAnswering(Sub() form.btnSetDebounceLimit.PerformClick()))
                answered.AddRange(MainWindow.RunAnswering(Sub() form.btnSetTimeoutCounterLimit.PerformClick()))
                answered.AddRange(MainWindow.RunAnswering(Sub() form.btnSettingsLowRssiLimitSet.PerformClick()))
                ' The Set button stays on for another try; an empty box turns it off.
                Assert.True(MainWindow.Run(Function() form.btnSetDebounceLimit.Enabled))
                MainWindow.Run(Sub() form.txtoskTimesFaultDebounceLimit.Text = "  ")
                Assert.False(MainWindow.Run(Function() form.btnSetDebounceLimit.Enabled))
            End Sub)
        Assert.Equal(3, answered.Count)
        Assert.Equal(old, {s.HOW_MANY_TIMES_FAULT_DEBOUNCE, s.TIMEOUT_COUNTER_LIMIT, s.LowRssiLimit})
    End Sub

    ''' <summary>
    ''' The user settings saved at exit and read again at the next start (Reload) hold the command
    ''' buttons' delay: a command's button turns off and comes back on after that delay.
    ''' </summary>
    <Fact>
    Public Sub UserSettings_SavedAndReadBack_KeepTheCommandButtonsDelay()
        Dim form = MainWindow.Form
        Dim settings = CType(GetType(FrmMain).Assembly.GetType("My.MySettings").GetProperty("Default").GetValue(Nothing), Configuration.ApplicationSettingsBase)
        Dim errorsLog = IO.Path.Combine(EventTextMapper.LogWriter1.AllLogsPath, "Errors_log.txt")
        Dim errorsBefore = If(IO.File.Exists(errorsLog), IO.File.ReadAllText(errorsLog).Length, 0)
        MainWindow.Run(Sub()
                           settings.Reload()
                           settings.Save()
                           settings.Reload()
                           form.tabAllCommands.Tag = Nothing
                           ClickOn(form.ovlAllCommandsRequestStatus)
                       End Sub)
        Dim sent = Date.Now
        Assert.False(MainWindow.Run(Function() form.ovlAllCommandsRequestStatus.Enabled))
        Dim delay = CInt(settings("delayBlockingButton"))
        Assert.False(settings.PropertyValues("delayBlockingButton").UsingDefaultValue)
        Do Until MainWindow.Run(Function() form.ovlAllCommandsRequestStatus.Enabled) OrElse Date.Now > sent.AddMilliseconds(delay + 3000)
            Threading.Thread.Sleep(50)
        Loop
        Assert.InRange((Date.Now - sent).TotalMilliseconds, delay - 100, delay + 3000)
        Assert.Equal(errorsBefore, If(IO.File.Exists(errorsLog), IO.File.ReadAllText(errorsLog).Length, 0))
    End Sub
End Class
