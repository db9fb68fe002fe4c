Imports System.Reflection
Imports System.Threading
Imports App
Imports DradeTor
Imports Status = DradeTor.EvralorTabletManager.EvralorTabletStatus

''' <summary>
''' Mono never raises SerialPort.DataReceived, so the tablet's frames are decoded here with the
''' program's own status class and handed to the handlers of New_Status_Received, as the reader does.
''' </summary>
Public Class TabletTests
    ''' <summary>A frame as the tablet sends it: AA 55, flags, volts, hundredths, firmware, 0, sum.</summary>
    Private Shared Function Frame(flags As Byte, volts As Double) As Byte()
        Dim f As Byte() = {&HAA, &H55, flags, CByte(Math.Floor(volts)), CByte(Math.Round((volts - Math.Floor(volts)) * 100)), 3, 0, 0}
        f(7) = CByte(f.Take(7).Sum(Function(b) CInt(b)) And &HFF)
        Return f
    End Function

    Private Const Standby As Byte = &H1, BatteryIn As Byte = &H2, Charging As Byte = &H4, CutOff As Byte = &H8

    Private Shared Sub Deliver(s As Status)
        Dim handlers = CType(GetType(EvralorTabletManager).GetField("New_Status_ReceivedEvent", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(EventTextMapper.EvralorTabletManager1), [Delegate])
        MainWindow.Run(Sub() handlers.DynamicInvoke(s))
    End Sub

    <Fact>
    Public Sub Tablet_StatusFrame_ShowsTheBatteryOnTheTabletTabAndHome()
        Dim form = MainWindow.Form
        Try
            ' Before any status (a PC without the tablet) the tab opens and reads No.
            Dim before = MainWindow.Run(Function()
                                            EventTextMapper.EvralorTabletManager1.Status = Nothing
                                            form.tbcMainTabs.SelectedTab = form.tabEvralorTabletInfo
                                            Dim r = form.txtoskTabletInfoBatteryCharging.Text
                                            form.tbcMainTabs.SelectedTab = form.tabHome
                                            Return r
                                        End Function)
            Assert.Equal(EventTextMapper.NoLabel, before)
            Deliver(New Status(Frame(Standby Or BatteryIn Or Charging, 5.8)))
            Dim shown = MainWindow.Run(Function() {form.txtoskTabletInfoBatteryLevel.Text, form.txtoskTabletInfoBatteryCharging.Text,
                                                   form.txtoskTabletInfoInEmergency.Text, form.BatteryIndicatorTabletInfo1.BatteryLevel.ToString(),
                                                   form.BatteryIndicatorTabletInfo1.Charging.ToString(), form.txtoskTabletInfoFWversion.Text})
            Assert.Equal({"40%", EventTextMapper.yes, EventTextMapper.NoLabel, "40", "True"}, shown.Take(5))
            Assert.Contains("3", shown(5))
            ' The first status also puts the tablet's battery panel among the Home tiles.
            Dim home = MainWindow.Run(Function()
                                          Dim panel = form.FlowLayoutPanel1.Controls(GenDef._ControlName_MainForm_BatteryIndicatorsContainerFlowLayoutPanel)
                                          Return {panel.Controls(GenDef._ControlName_MainForm_BatteryIndicatorInstance_PercentageLabel).Text,
                                                  DirectCast(panel.Controls(GenDef._ControlName_MainForm_BatteryIndicatorInstance), BatteryIndicator).BatteryLevel.ToString()}
                                      End Function)
            Assert.Equal({"40%", "40"}, home)
            ' Opening the tablet tab shows the level kept from the last status.
            Dim level = MainWindow.Run(Function()
                                           form.tbcMainTabs.SelectedTab = form.tabEvralorTabletInfo
                                           Dim r = form.txtoskTabletInfoBatteryLevel.Text
                                           form.tbcMainTabs.SelectedTab = form.tabHome
                                           Return r
                                       End Function)
            Assert.Equal("40%", level)
        Finally
            EventTextMapper.EvralorTabletManager1.Status = Nothing
        End Try
    End Sub

    <Fact>
    Public Sub Tablet_FrameDecoding_VoltageToPercentClampedAndFlagBits()
        Dim percents = {5.4, 5.5, 5.95, 6.25, 6.9}.Select(Function(v) New Status(Frame(Standby Or BatteryIn, v)).Battery_Level_Percentage)
        Assert.Equal({0, 0, 60, 100, 100}, percents)
        Dim bare = New Status(Frame(0, 5.9))
        Assert.True(bare.InEmergency)
        Assert.False(bare.Battery_Connected Or bare.Battery_Charging Or bare.Battery_Cutoff)
        Dim cut = New Status(Frame(Standby Or BatteryIn Or CutOff Or &H30, 5.5))
        Assert.True(cut.Battery_Cutoff And cut.Button1_Pressed And cut.Button2_Pressed And Not cut.InEmergency)
    End Sub

    <Fact>
    Public Sub Tablet_CutOffStartsTheShutdownCountdown_ANormalStatusCancelsIt()
        Dim cut = New Status(Frame(Standby Or BatteryIn Or CutOff, 5.5)) With {.After_Debounce_CutOff = True}
        Try
            Deliver(cut)
            Assert.True(EventTextMapper.user_informed_about_cutoff_and_shutdown)
            Assert.True(WaitUntil(Function() EventTextMapper.tmrShutdownIxneria IsNot Nothing AndAlso EventTextMapper.tmrShutdownIxneria.Enabled))
            Assert.Equal(60000.0, EventTextMapper.tmrShutdownIxneria.Interval)
        Finally
            Deliver(New Status(Frame(Standby Or BatteryIn, 5.9)))
        End Try
        Assert.False(EventTextMapper.user_informed_about_cutoff_and_shutdown)
        Assert.True(WaitUntil(Function() Not EventTextMapper.tmrShutdownIxneria.Enabled))
        EventTextMapper.EvralorTabletManager1.Status = Nothing
    End Sub

    Private Shared Function WaitUntil(condition As Func(Of Boolean)) As Boolean
        Dim deadline = Date.Now.AddSeconds(3)
        Do Until condition()
            If Date.Now > deadline Then Return False
            Thread.Sleep(50)
        Loop
        Return True
    End Function
End Class
