Imports System.IO
Imports System.Net
Imports System.Net.Sockets
Imports System.Reflection
Imports System.Text
Imports System.Threading
Imports System.Windows.Forms
Imports App
Imports DradeTor

''' <summary>
''' Jobs 10 and 11: gateways added, edited and deleted through the gateways tabs, and the status
''' datagrams of an IP gateway (made by the gateway stand-in's answering code) received on the
''' program's UDP port 1200 from the gateway's address 127.0.0.2.
''' </summary>
Public Class GatewaysTests
    Private Const GatewayIp As String = "127.0.0.2"

    Private Shared Sub Click(control As Control)
        control.GetType().GetMethod("OnClick", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(control, {EventArgs.Empty})
    End Sub

    ''' <summary>Fills the insert-gateway tab (opened by Add gateway) and clicks Add and close; returns the captions of the messages shown.</summary>
    Private Shared Function AddGateway(model As String, name As String, ipOrSerial As String, deviceId As String) As List(Of String)
        Dim form = MainWindow.Form
        Return MainWindow.RunAnswering(
            Sub()
                ' The gateway tabs are the administrator's (a simple user is kept out of them).
                EventTextMapper.MasterPanel1.UserLevel = MasterPanel.UserLevels.Admin
                Click(form.ovlGatewaysAddNew)
                If model IsNot Nothing Then form.cboxInsertGatewaySelectGateway.SelectedItem = model
                form.txtoskInsertGatewayName.Text = name
                If model = "USBF" Then form.txtoskInsertGatewayFTSerialNumber.Text = ipOrSerial Else form.txtoskInsertGatewayIP.Text = ipOrSerial
                form.txtoskInsertGatewayDevID.Text = deviceId
                form.btnInsertGatewayAddFinish.PerformClick()
            End Sub)
    End Function

    Private Shared Sub GoHome()
        MainWindow.Run(Sub()
                           MainWindow.Form.tbcMainTabs.SelectedTab = MainWindow.Form.tabHome
                           EventTextMapper.MasterPanel1.UserLevel = MasterPanel.UserLevels.SimpleUser
                       End Sub)
    End Sub

    Private Shared Function FindGateway(name As String) As Gateway
        Return MainWindow.Run(Function() EventTextMapper.MasterPanel1.Gateways.Find(Function(g) g.Name = name))
    End Function

    Private Shared Function RowOf(gw As Gateway) As DataGridViewRow
        Return MainWindow.Run(Function() MainWindow.Form.DGVgateways.Rows.Cast(Of DataGridViewRow)().FirstOrDefault(Function(r) r.Tag Is gw))
    End Function

    Private Shared Sub DeleteGateway(gw As Gateway, answer As DialogResult)
        Dim form = MainWindow.Form
        MainWindow.RunAnswering(
            Sub()
                form.DGVgateways.ClearSelection()
                For Each row As DataGridViewRow In form.DGVgateways.Rows
                    If row.Tag Is gw Then row.Selected = True
                Next
                Click(form.ovlGatewaysDeleteSelected)
            End Sub, answer)
    End Sub

    ''' <summary>Sends the gateway's status and its nodes' statuses as one datagram from 127.0.0.2 to the program's port 1200.</summary>
    Friend Shared Sub SendStatusFromGateway(sim As GatewaySim.Gateway)
        Dim text As New StringBuilder(GatewayIp.PadLeft(17))
        For Each packet In sim.AllStatus()
            For Each b In packet
                text.Append(b.ToString("X2"))
            Next
        Next
        Dim datagram = Encoding.ASCII.GetBytes(text.ToString())
        Using sender As New UdpClient(New IPEndPoint(IPAddress.Parse(GatewayIp), 0))
            sender.Send(datagram, datagram.Length, "127.0.0.1", 1200)
        End Using
    End Sub

    Friend Shared Function WaitFor(condition As Func(Of Boolean), Optional seconds As Integer = 5) As Boolean
        Dim deadline = Date.Now.AddSeconds(seconds)
        Do
            If MainWindow.Run(condition) Then Return True
            Thread.Sleep(100)
        Loop While Date.Now < deadline
        Return False
    End Function

    Friend Shared Function NodesFile(ParamArray lines As String()) As String
        Dim path = IO.Path.GetTempFileName()
        File.WriteAllLines(path, lines)
        Return path
    End Function

    <Fact>
    Public Sub IpGateway_AddedReportsItsStatusAndItsNodesFaults_ThenIsDeleted()
        Assert.Empty(AddGateway("IPGW", "GwJob10", GatewayIp, "7F000002"))
        Dim gw = FindGateway("GwJob10")
        Assert.NotNull(gw)
        Assert.Equal("tabGateways", MainWindow.Run(Function() MainWindow.Form.tbcMainTabs.SelectedTab.Name))
        Dim lum As WLessLuminaire = MainWindow.Run(
            Function()
                Dim l = WLessLuminaire.CreateNewLuminaire(gw)
                l.Address = &H1002UI
                l.Model = EventTextMapper.LumModels(0)
                l.Registered = True
                gw.WLessLuminairies.Add(l)
                Return l
            End Function)
        Try
            Dim sim As New GatewaySim.Gateway(NodesFile("00001002 luminaire lamp-fault", "00001003 luminaire")) With {.Sid = &HA1UI, .RfChannel = 15, .Uid = &H7F000002UI}
            SendStatusFromGateway(sim)
            Assert.True(WaitFor(Function() gw.Get_RT_status_Current_SID() = &HA1UI AndAlso lum.StatusCounter = 1UL))
            ' A fault counts once it is reported HOW_MANY_TIMES_FAULT_DEBOUNCE (3) times in a row.
            Assert.False(MainWindow.Run(Function() lum.Status.Lamp_Fault))
            SendStatusFromGateway(sim)
            Assert.True(WaitFor(Function() lum.StatusCounter = 2UL))
            SendStatusFromGateway(sim)
            Assert.True(WaitFor(Function() lum.Status.Lamp_Fault))
            Assert.Equal(15UI, MainWindow.Run(Function() gw.Get_RT_status_Current_RFChannel()))
            ' The unregistered node of the same gateway is reported as a not-registered fault.
            Assert.True(MainWindow.Run(Function() gw.Check_if_Wless_node_exists(&H1003UI)))
            ' The list shows what the gateway reported once it reloads (every 500 ms while shown).
            Dim row = RowOf(gw)
            Assert.True(WaitFor(Function() CStr(row.Cells(MainWindow.Form.Col_GatewaySID.Index).Value) = &HA1UI.ToString("X8")))
        Finally
            DeleteGateway(gw, DialogResult.Yes)
            GoHome()
        End Try
        Assert.Null(FindGateway("GwJob10"))
        Assert.Null(RowOf(gw))
    End Sub

    <Fact>
    Public Sub IpGateway_HeardBeforeItIsAdded_TheAddedOneTakesOverItsStatusAndNodes()
        Dim atAddress = Function() EventTextMapper.MasterPanel1.Gateways.Where(Function(g) g.IP = GatewayIp).ToList()
        Assert.Empty(MainWindow.Run(atAddress))
        Dim sim As New GatewaySim.Gateway(NodesFile("00001004 luminaire")) With {.Sid = &HC3UI, .RfChannel = 14, .Uid = &H7F000002UI}
        SendStatusFromGateway(sim)
        Assert.True(WaitFor(Function() atAddress().Any(Function(g) Not g.Registered AndAlso g.Check_if_Wless_node_exists(&H1004UI))))
        Assert.Empty(AddGateway("IPGW", "GwHeard", GatewayIp, "7F000002"))
        Dim gw = FindGateway("GwHeard")
        Try
            Assert.Equal({gw}, MainWindow.Run(atAddress))
            Dim lum As WLessLuminaire = MainWindow.Run(
                Function()
                    Dim l = WLessLuminaire.CreateNewLuminaire(gw)
                    l.Address = &H1004UI
                    l.Model = EventTextMapper.LumModels(0)
                    l.Registered = True
                    gw.WLessLuminairies.Add(l)
                    Return l
                End Function)
            SendStatusFromGateway(sim)
            Assert.True(WaitFor(Function() gw.Get_RT_status_Current_SID() = &HC3UI AndAlso gw.Get_RT_status_Current_RFChannel() = 14UI AndAlso lum.StatusCounter = 1UL))
        Finally
            DeleteGateway(gw, DialogResult.Yes)
            GoHome()
        End Try
    End Sub

    <Fact>
    Public Sub AddGateway_RefusesNoModelBadIpNoDeviceIdShortSerialAndUsedName()
        Dim before = MainWindow.Run(Function() EventTextMapper.MasterPanel1.Gateways.Count)
        Assert.Single(AddGateway(Nothing, "GwBad", GatewayIp, "1"))
        Assert.Single(AddGateway("IPGW", "GwBad", "127.0.0", "1"))
        Assert.Single(AddGateway("IPGW", "GwBad", GatewayIp, ""))
        Assert.Single(AddGateway("IPGW", "GwBad", GatewayIp, "123456789"))
        Assert.Single(AddGateway("USBF", "GwBad", "GW1", ""))
        Assert.Single(AddGateway("IPGW", "", GatewayIp, "1"))
        Assert.Equal(before, MainWindow.Run(Function() EventTextMapper.MasterPanel1.Gateways.Count))
        Assert.Empty(AddGateway("IPGW", "GwFirst", "127.0.0.3", "3"))
        Dim first = FindGateway("GwFirst")
        Try
            Assert.Single(AddGateway("IPGW", "GwFirst", "127.0.0.4", "4"))
            Assert.Single(AddGateway("IPGW", "GwSecond", "127.0.0.3", "4"))
            Assert.Equal(before + 1, MainWindow.Run(Function() EventTextMapper.MasterPanel1.Gateways.Count))
        Finally
            DeleteGateway(first, DialogResult.Yes)
            GoHome()
        End Try
    End Sub

    <Fact>
    Public Sub EditGateway_RenamesAndMovesIt_DeleteAnsweredNoKeepsIt()
        Assert.Empty(AddGateway("IPGW", "GwEdit", "127.0.0.5", "5"))
        Dim gw = FindGateway("GwEdit")
        Dim form = MainWindow.Form
        Try
            MainWindow.RunAnswering(
                Sub()
                    form.DGVgateways.ClearSelection()
                    For Each row As DataGridViewRow In form.DGVgateways.Rows
                        If row.Tag Is gw Then row.Selected = True
                    Next
                    Click(form.ovlGatewaysEditSelected)
                    form.txtoskInsertGatewayName.Text = "GwEdited"
                    form.txtoskInsertGatewayIP.Text = "127.0.0.6"
                    form.btnInsertGatewayAddFinish.PerformClick()
                End Sub)
            Assert.Equal("GwEdited", MainWindow.Run(Function() gw.Name))
            Assert.Equal("127.0.0.6", MainWindow.Run(Function() gw.IP))
            Assert.Equal("127.0.0.6", MainWindow.Run(Function() CStr(RowOf(gw).Cells(form.Col_GatewayIPSerial.Index).Value)))
            DeleteGateway(gw, DialogResult.No)
            Assert.NotNull(FindGateway("GwEdited"))
            ' Edit and delete with no row selected only say so.
            Assert.Single(MainWindow.RunAnswering(Sub()
                                                      form.DGVgateways.ClearSelection()
                                                      Click(form.ovlGatewaysDeleteSelected)
                                                  End Sub))
        Finally
            DeleteGateway(gw, DialogResult.Yes)
            GoHome()
        End Try
        Assert.Null(FindGateway("GwEdited"))
    End Sub

    <Fact>
    Public Sub Supervision_StatusRequestGoesToIpGateways_SilenceTimesOut_StatusBringsItBack()
        Dim gw As Gateway
        ' The poll of the schedule timer (every 2 minutes, and at once after a gateway is added):
        ' a "CP:" status request reaches the gateway's address.
        Using listener As New UdpClient()
            listener.Client.SetSocketOption(SocketOptionLevel.Socket, SocketOptionName.ReuseAddress, True)
            listener.Client.Bind(New IPEndPoint(IPAddress.Parse(GatewayIp), 1200))
            listener.Client.ReceiveTimeout = 3000
            Assert.Empty(AddGateway("IPGW", "GwWatch", GatewayIp, "7F000002"))
            gw = FindGateway("GwWatch")
            Dim from As New IPEndPoint(IPAddress.Any, 0)
            Dim frame = listener.Receive(from)
            Assert.Equal("CP:", Encoding.ASCII.GetString(frame, 7, 3))
        End Using
        Dim limit = MainWindow.Run(Function() EventTextMapper.MasterPanel1.Settings.TIMEOUT_COUNTER_LIMIT)
        Try
            ' No status for longer than the limit: offline; a status: online again.
            MainWindow.Run(Sub() EventTextMapper.MasterPanel1.Settings.TIMEOUT_COUNTER_LIMIT = 1)
            Assert.True(WaitFor(Function() gw.Communication_TimedOut, 4))
            Assert.Equal(GenDef.GatewayStatus.Connection_Lost, MainWindow.Run(Function() RowOf(gw).Cells(MainWindow.Form.Col_GatewayConnStatus.Index).Tag))
            MainWindow.Run(Sub() EventTextMapper.MasterPanel1.Settings.TIMEOUT_COUNTER_LIMIT = 5)
            SendStatusFromGateway(New GatewaySim.Gateway(NodesFile()) With {.Uid = &H7F000002UI})
            Assert.True(WaitFor(Function() Not gw.Communication_TimedOut, 4))
        Finally
            MainWindow.Run(Sub() EventTextMapper.MasterPanel1.Settings.TIMEOUT_COUNTER_LIMIT = limit)
            DeleteGateway(gw, DialogResult.Yes)
            GoHome()
        End Try
    End Sub

    <Fact>
    Public Sub ReceivedPackets_DecodeAsTheGatewayEncodes_CorruptionAndZeroSizeAreRefused()
        Dim sim As New GatewaySim.Gateway(NodesFile("00001002 luminaire lamp-fault", "00002001 extender", "00003001 io input1"))
        Dim hex = String.Concat(sim.AllStatus().Select(Function(p) String.Concat(p.Select(Function(b) b.ToString("X2")))))
        Dim incomplete As Integer
        Dim packs = MainWindow.Run(Function() FrmMain.ParseAllPackets(hex, incomplete))
        Assert.Equal(4, packs.Count)
        Assert.All(packs, Sub(p) Assert.True(p.PacketIsOk))
        Assert.True(packs(1).LumStatus.Lamp_Fault)
        Assert.Equal(PointType.Extender, packs(2).NodeType)
        Assert.Equal(PointType.WirelessIO, packs(3).NodeType)
        ' The node status checksum is the last encrypted byte: a changed byte is refused.
        Dim nodeHex = String.Concat(sim.AllStatus()(1).Select(Function(b) b.ToString("X2")))
        Dim lastByte = Convert.ToByte(nodeHex.Substring(nodeHex.Length - 2), 16) Xor &H1
        Dim corrupted = nodeHex.Substring(0, nodeHex.Length - 2) & lastByte.ToString("X2")
        Assert.False(MainWindow.Run(Function() New LuminaireCommPack(corrupted).PacketIsOk))
        ' A size field of 00 ends the parse (the tail is counted as incomplete).
        Dim zero = MainWindow.Run(Function() FrmMain.ParseAllPackets("00" & hex, incomplete))
        Assert.Empty(zero)
    End Sub

    <Fact>
    Public Sub SidAndChannelChange_RefusesBadOrUnchangedValues_SucceedsWhenTheGatewayReportsTheNewOnes()
        Using standIn As New NetworkGatewayStandIn(NodesFile(), "--sid", "A1", "--channel", "15", "--uid", "7F000002")
            Assert.Empty(AddGateway("IPGW", "GwSid", GatewayIp, "7F000002"))
            Dim gw = FindGateway("GwSid")
            Dim dialog As frmSetGwaySIDandChannel = Nothing
            Try
                ' A gateway just added is asked for its status at once.
                Assert.True(WaitFor(Function() gw.Get_RT_status_Current_SID() = &HA1UI))
                dialog = MainWindow.Run(Function()
                                            Dim d As New frmSetGwaySIDandChannel(gw)
                                            d.Show()
                                            Return d
                                        End Function)
                Dim tryValues = Function(sid As String, channel As String) MainWindow.RunAnswering(
                    Sub()
                        dialog.txtoskNewSID.Text = sid
                        dialog.cboxNewRfChannel.SelectedItem = dialog.cboxNewRfChannel.Items.Cast(Of Object)().First(Function(i) i.ToString() = channel)
                        dialog.btnUpdateNow.PerformClick()
                    End Sub)
                Assert.Single(tryValues("B2", "17"))
                Assert.Single(tryValues("00000000", "17"))
                Assert.Single(tryValues("000000A1", "15"))
                Assert.Empty(tryValues("000000B2", "17"))
                ' The gateway goes to the new network and reports it; the dialog waits for that (35 s at most).
                Assert.True(WaitFor(Function() dialog.FinalUpdateSucceded, 40))
                Assert.Equal({&HB2UI, 17UI}, MainWindow.Run(Function() {gw.Get_RT_status_Current_SID(), gw.Get_RT_status_Current_RFChannel()}))
            Finally
                If dialog IsNot Nothing Then MainWindow.Run(Sub() dialog.Dispose())
                DeleteGateway(gw, DialogResult.Yes)
                GoHome()
            End Try
        End Using
    End Sub
End Class

''' <summary>
''' The network gateway stand-in of the README (stubs/GatewayStandIn), started as its users start it,
''' at 127.0.0.2 with the given data file and options; it answers the program over UDP. Its lines are
''' kept in Output.
''' </summary>
Friend NotInheritable Class NetworkGatewayStandIn
    Implements IDisposable

    Private ReadOnly standIn As Process
    Public ReadOnly Output As New Concurrent.ConcurrentQueue(Of String)

    Public Sub New(nodesFile As String, ParamArray options As String())
        Dim exe = IO.Path.GetFullPath(IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "../../../../../stubs/GatewayStandIn/bin/Debug/net48/GatewayStandIn.exe"))
        Dim arguments = String.Join(" ", {exe, nodesFile, "--ip", "127.0.0.2"}.Concat(options))
        standIn = Process.Start(New ProcessStartInfo("mono", arguments) With {.UseShellExecute = False, .RedirectStandardOutput = True})
        AddHandler standIn.OutputDataReceived, Sub(sender, e) If e.Data IsNot Nothing Then Output.Enqueue(e.Data)
        standIn.BeginOutputReadLine()
        Dim deadline = Date.Now.AddSeconds(15)
        Do Until Output.Any(Function(line) line.Contains("enter 127.0.0.2")) OrElse Date.Now > deadline
            Thread.Sleep(100)
        Loop
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        If Not standIn.HasExited Then standIn.Kill()
        standIn.WaitForExit()
        standIn.Dispose()
    End Sub
End Class
