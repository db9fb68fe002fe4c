Imports System.Net
Imports System.Net.Sockets
Imports System.Reflection
Imports System.Security.Cryptography
Imports System.Windows.Forms
Imports App
Imports DradeTor

''' <summary>
''' Jobs 12-14: devices, the luminaires list and details, the commands. An IP gateway at 127.0.0.2
''' is added through the insert-gateway tab; what the program sends to it is caught by a socket
''' bound to 127.0.0.2:1200 beside the program's own 0.0.0.0:1200.
''' </summary>
Public Class DevicesTests

    Private Shared ReadOnly Property F As FrmMain
        Get
            Return MainWindow.Form
        End Get
    End Property

    ''' <summary>Raises a control's Click (or another protected On... event) as a user would.</summary>
    Private Shared Sub Raise(target As Object, Optional method As String = "OnClick", Optional args As EventArgs = Nothing)
        target.GetType().GetMethod(method, BindingFlags.NonPublic Or BindingFlags.Instance, Nothing, {If(args, EventArgs.Empty).GetType()}, Nothing) _
            .Invoke(target, {If(args, EventArgs.Empty)})
    End Sub

    ''' <summary>
    ''' Runs the body with an admin session, an IP gateway "Lobby" at 127.0.0.2 (UID 7F000002)
    ''' and a socket in the gateway's place; removes the gateway afterwards.
    ''' </summary>
    Private Shared Sub WithGateway(body As Action(Of Gateway, UdpClient))
        MainWindow.Run(Sub() EventTextMapper.MasterPanel1.UserLevel = MasterPanel.UserLevels.Admin)
        MainWindow.RunAnswering(Sub()
                                    Raise(F.ovlGatewaysAddNew)
                                    F.cboxInsertGatewaySelectGateway.SelectedIndex = F.cboxInsertGatewaySelectGateway.Items.IndexOf("IPGW")
                                    F.txtoskInsertGatewayName.Text = "Lobby"
                                    F.txtoskInsertGatewayIP.Text = "127.0.0.2"
                                    F.txtoskInsertGatewayDevID.Text = "7F000002"
                                    Raise(F.btnInsertGatewayAddFinish)
                                End Sub)
        Dim gw = MainWindow.Run(Function() EventTextMapper.MasterPanel1.Gateways.Find(Function(g) g.Name = "Lobby"))
        Using gateway As New UdpClient()
            gateway.Client.SetSocketOption(SocketOptionLevel.Socket, SocketOptionName.ReuseAddress, True)
            gateway.Client.Bind(New IPEndPoint(IPAddress.Parse("127.0.0.2"), 1200))
            gateway.Client.ReceiveTimeout = 3000
            Try
                Assert.NotNull(gw)
                body(gw, gateway)
            Finally
                MainWindow.RunAnswering(Sub()
                                            Raise(F.btnShowGatewaysView)
                                            For Each row As DataGridViewRow In F.DGVgateways.Rows
                                                row.Selected = row.Tag Is gw
                                            Next
                                            Raise(F.ovlGatewaysDeleteSelected)
                                        End Sub, DialogResult.Yes)
                MainWindow.Run(Sub()
                                   EventTextMapper.MasterPanel1.UserLevel = MasterPanel.UserLevels.SimpleUser
                                   Raise(F.btnShowHomeView)
                               End Sub)
            End Try
        End Using
    End Sub

    ''' <summary>Fills the insert-point tab opened by the tile and saves it; returns the captions of the boxes shown.</summary>
    Private Shared Function InsertPoint(tile As Control, model As String, address As String, name As String) As List(Of String)
        Return MainWindow.RunAnswering(Sub()
                                           Raise(tile)
                                           F.cboxInsertPointSelectModel.SelectedIndex = F.cboxInsertPointSelectModel.Items.IndexOf(model)
                                           F.txtoskInsertPointAddress.Text = address
                                           F.txtoskInsertPointName.Text = name
                                           If F.cboxInsertPointSelectZone.Items.Count > 0 Then F.cboxInsertPointSelectZone.SelectedIndex = 1
                                           F.cboxInsertPointSelectGateway.SelectedIndex = F.cboxInsertPointSelectGateway.Items.IndexOf("Lobby")
                                           Raise(F.btnInsertPointAddFinish)
                                       End Sub)
    End Function

    ''' <summary>Opens the details tab of a luminaire as a click on its row does.</summary>
    Private Shared Sub OpenDetails(address As UInteger)
        MainWindow.Run(Sub()
                           Dim row = F.DGVpoints.Rows.Cast(Of DataGridViewRow)().First(Function(r) DirectCast(r.Tag, WLessLuminaire).Address = address)
                           Raise(F.DGVpoints, "OnCellClick", New DataGridViewCellEventArgs(0, row.Index))
                       End Sub)
    End Sub

    ''' <summary>The next "GW:" frame the gateway gets: its address and its decrypted (index, value) pairs.</summary>
    Private Shared Function NextNodeCommand(gateway As UdpClient) As (Address As UInteger, Pairs As Dictionary(Of Integer, Integer))
        Dim from As New IPEndPoint(IPAddress.Any, 0)
        Do
            Dim frame = gateway.Receive(from)
            If Text.Encoding.ASCII.GetString(frame, 7, 3) <> "GW:" Then Continue Do
            Dim plain = CTU_Encrypt.CTU_Decrypt(frame.Skip(11).Take(frame(0) - 11).ToArray())
            Dim pairs As New Dictionary(Of Integer, Integer)
            For i = 1 To plain.Length - 2 Step 2
                pairs(plain(i)) = plain(i + 1)
            Next
            Return (BitConverter.ToUInt32(frame, 1), pairs)
        Loop
    End Function

    <Fact>
    Public Sub Devices_InsertEditAndDeleteALuminaireAnExtenderAndAWirelessIO()
        WithGateway(
            Sub(gw, gateway)
                ' A seven-digit address is refused with a box and adds nothing.
                Assert.Single(InsertPoint(F.ovlLuminairesAddNew, "LUM01", "0000100", "Stair A"))
                Assert.Empty(InsertPoint(F.ovlLuminairesAddNew, "LUM01", "00001001", "Stair A"))
                Assert.Empty(InsertPoint(F.ovlOtherDevsAddExtender, "EXT02", "00002001", ""))
                Assert.Empty(InsertPoint(F.ovlOtherDevsAddExtender, "4IO", "00003001", ""))
                ' A pasted address and gateway IDs lose every character that is not hex, however many.
                MainWindow.Run(Sub()
                                   F.txtoskInsertPointAddress.Text = "0000 1001 "
                                   F.txtoskInsertGatewaySysID.Text = "000000 C3 "
                                   Assert.Equal({"00001001", "000000C3"}, {F.txtoskInsertPointAddress.Text, F.txtoskInsertGatewaySysID.Text})
                               End Sub)
                ' Each address is refused once in use: a luminaire's, an extender's and a wireless IO's.
                For Each taken In {"00001001", "00002001", "00003001"}
                    Assert.Single(InsertPoint(F.ovlOtherDevsAddExtender, "4IO", taken, ""))
                Next
                MainWindow.Run(Sub()
                                   Assert.Equal({&H1001UI}, gw.WLessLuminairies.Select(Function(l) l.Address))
                                   Assert.Equal({&H2001UI}, gw.Extenders.Select(Function(x) x.Address))
                                   Assert.Equal({&H3001UI}, gw.WirelessIOs.Select(Function(x) x.Address))
                                   Assert.Equal(2, F.dgvOtherDevices.Rows.Count)
                               End Sub)

                ' Edit from the details view, then delete.
                OpenDetails(&H1001UI)
                MainWindow.RunAnswering(Sub()
                                            Raise(F.btnLumDetailsEdit)
                                            F.txtoskInsertPointName.Text = "Stair A1"
                                            Raise(F.btnInsertPointAddFinish)
                                        End Sub)
                MainWindow.Run(Sub()
                                   Assert.Equal("Stair A1", gw.WLessLuminairies.Single().Name)
                                   ' The list shows the new name at the next tick of its refresh timer.
                                   Raise(F.tmrAutoRefreshLuminairesStatus, "OnTick")
                                   Assert.Equal("Stair A1", F.DGVpoints.Rows(0).Cells(F.Col_Name.Index).Value)
                                   Assert.Equal("Lobby", F.DGVpoints.Rows(0).Cells(F.Col_Gateway.Index).Value)
                               End Sub)
                OpenDetails(&H1001UI)
                MainWindow.RunAnswering(Sub() Raise(F.btnLumDetailsDelete), DialogResult.Yes)
                MainWindow.Run(Sub()
                                   Assert.Empty(gw.WLessLuminairies)
                                   Assert.Equal(0, F.DGVpoints.Rows.Count)
                               End Sub)
            End Sub)
    End Sub

    <Fact>
    Public Sub LuminairesList_SearchesFiltersAndTheDetailsAskTheLuminaireForItsStatus()
        WithGateway(
            Sub(gw, gateway)
                InsertPoint(F.ovlLuminairesAddNew, "LUM01", "00001001", "Stair A")
                InsertPoint(F.ovlLuminairesAddNew, "LUM01", "00001002", "Stair B")
                Dim visible = Function() F.DGVpoints.Rows.Cast(Of DataGridViewRow)().Where(Function(r) r.Visible).Select(Function(r) CStr(r.Cells(0).Value)).ToArray()
                MainWindow.Run(Sub()
                                   Raise(F.ovlLuminairesLumsSum)
                                   Assert.Equal({"00001001", "00001002"}, visible())
                                   F.txtoskLuminairesSearchbox.Text = "stair b"
                                   Assert.Equal({"00001002"}, visible())
                                   F.txtoskLuminairesSearchbox.Text = ""
                                   ' Neither has sent a status with a fault.
                                   Raise(F.ovlLuminairesLumsAllFault)
                                   Assert.Empty(visible())
                                   Raise(F.ovlLuminairesLumsSum)
                                   ' A click on a status column's header sorts by its icons: faults first.
                                   For Each l In gw.WLessLuminairies
                                       l.Status = New LuminaireStatus With {.Lamp_Fault = (l.Address = &H1002UI)}
                                   Next
                                   Raise(F.tmrAutoRefreshLuminairesStatus, "OnTick")
                                   Raise(F.DGVpoints, "OnColumnHeaderMouseClick", New DataGridViewCellMouseEventArgs(F.Col_LampFault.Index, -1, 0, 0, New MouseEventArgs(MouseButtons.Left, 1, 0, 0, 0)))
                                   Assert.Equal({"00001002", "00001001"}, visible())
                               End Sub)

                OpenDetails(&H1002UI)
                MainWindow.Run(Sub()
                                   Assert.Same(F.tabLumDetails, F.tbcMainTabs.SelectedTab)
                                   Raise(F.btnLumDetailsRequestStatusCmd)
                               End Sub)
                Dim sent = NextNodeCommand(gateway)
                Assert.Equal(&H1002UI, sent.Address)
                Assert.Equal(CInt(GenDef.Command._REQUEST_STATUS), sent.Pairs(1))
                Assert.Equal(0, sent.Pairs(2))
                MainWindow.Run(Sub() gw.WLessLuminairies.ToList().ForEach(Sub(l) F.RemoveSelectedLuminaire(l)))
            End Sub)
    End Sub

    <Fact>
    Public Sub LuminaireStatus_LampCurrentAndModelReadTheirFlagByte()
        MainWindow.Run(Sub()
                           Dim status As New LuminaireStatus With {.Lamp_Current_Hex = "05", .Luminary_Model_Low_Hex = "02"}
                           ' BIT4 of the model's high byte marks the high-current range (steps of 100, else 10);
                           ' its two low bits are the model's high byte.
                           status.Luminary_Model_High_And_Flags_Hex = "11"
                           Assert.StartsWith("500", status.Lamp_Current)
                           Assert.Equal("258", status.Luminary_Model)
                           status.Luminary_Model_High_And_Flags_Hex = "01"
                           Assert.StartsWith("50", status.Lamp_Current)
                           Assert.False(status.Lamp_Current.StartsWith("500"))
                       End Sub)
    End Sub

    <Fact>
    Public Sub Commands_GoToTheLuminaireOrToAllWithTheBroadcastFlag()
        WithGateway(
            Sub(gw, gateway)
                InsertPoint(F.ovlLuminairesAddNew, "LUM01", "00001002", "Stair B")
                OpenDetails(&H1002UI)
                MainWindow.Run(Sub()
                                   Raise(F.btnLumDetailsMoreCommands)
                                   Raise(F.ovlAllCommandsStartLampTest)
                               End Sub)
                Dim one = NextNodeCommand(gateway)
                Assert.Equal(&H1002UI, one.Address)
                Assert.Equal(CInt(GenDef.Command._START_LAMP_TEST), one.Pairs(1))
                Assert.Equal(0, one.Pairs(2))
                Assert.Equal(0, one.Pairs(3))

                MainWindow.Run(Sub()
                                   Raise(F.ovlHomeBroadcastCommands)
                                   Raise(F.ovlAllCommandsRequestStatus)
                               End Sub)
                Dim all = NextNodeCommand(gateway)
                Assert.Equal(&HFFFFFFFFUI, all.Address)
                Assert.Equal(CInt(GenDef.Command._REQUEST_STATUS), all.Pairs(1))
                Assert.Equal(170, all.Pairs(2))
                MainWindow.Run(Sub() F.RemoveSelectedLuminaire(gw.WLessLuminairies.Single()))
            End Sub)
    End Sub

    <Fact>
    Public Sub CustomCommand_IsCheckedThenSentUnderTheGatewaysUidKey()
        ' The dialog refuses an odd number of hex digits and turns pairs into bytes.
        Dim dialog As frmCustomCmd = Nothing
        Dim boxes = MainWindow.RunAnswering(Sub()
                                                dialog = New frmCustomCmd()
                                                dialog.txtoskCustomCmdBytes.Text = "0A1"
                                                Raise(dialog.btnCustomCmdSend)
                                            End Sub)
        Assert.Single(boxes)
        Assert.False(dialog.PressedSendAndCmdIsOK)
        MainWindow.Run(Sub()
                           dialog.txtoskCustomCmdBytes.Text = "0A1F"
                           Raise(dialog.btnCustomCmdSend)
                       End Sub)
        Assert.Equal(New Byte() {&HA, &H1F}, dialog.CommandBytes)

        WithGateway(
            Sub(gw, gateway)
                MainWindow.Run(Sub() F.SendCustomCommand(dialog.CommandBytes))
                Dim datagram = gateway.Receive(New IPEndPoint(IPAddress.Any, 0))
                ' Four random bytes in clear, then AES under keys hashed from the UID's bytes (low
                ' byte first) and from the random bytes.
                Dim netRef(3) As Byte
                Using aes = System.Security.Cryptography.Aes.Create()
                    aes.Key = Encrypt.Hash({&H2, &H0, &H0, &H7F}, netRef)
                    aes.IV = Encrypt.Hash(datagram.Take(4).ToArray(), netRef)
                    Dim cipher = datagram.Skip(4).ToArray()
                    Assert.Equal(dialog.CommandBytes, aes.CreateDecryptor().TransformFinalBlock(cipher, 0, cipher.Length))
                End Using
            End Sub)
    End Sub

    <Fact>
    Public Sub Devices_HeardBeforeTheyAreAdded_TheAddedOnesTakeThePlaceOfTheirCopies()
        WithGateway(
            Sub(gw, gateway)
                Dim sim As New GatewaySim.Gateway(GatewaysTests.NodesFile("00001005 luminaire lamp-fault", "00003005 io")) With {.Uid = &H7F000002UI}
                Dim atAddress = Function() gw.WLessLuminairies.Where(Function(l) l.Address = &H1005UI).Cast(Of Object)().Concat(gw.WirelessIOs.Where(Function(w) w.Address = &H3005UI)).ToList()
                GatewaysTests.SendStatusFromGateway(sim)
                Assert.True(GatewaysTests.WaitFor(Function() atAddress().Count = 2))
                Assert.Empty(InsertPoint(F.ovlLuminairesAddNew, "LUM01", "00001005", "Stair E"))
                Assert.Empty(InsertPoint(F.ovlOtherDevsAddExtender, "4IO", "00003005", "Door E"))
                Dim added = MainWindow.Run(atAddress)
                Assert.Equal({"Stair E", "Door E"}, added.Select(Function(d) CStr(d.Name)))
                ' A lamp fault counts once it is reported three times in a row.
                For i = 1UL To 3UL
                    GatewaysTests.SendStatusFromGateway(sim)
                    Assert.True(GatewaysTests.WaitFor(Function() added(0).StatusCounter = i AndAlso added(1).StatusCounter = i))
                Next
                Assert.True(MainWindow.Run(Function() added(0).Status.Lamp_Fault))
                MainWindow.Run(Sub() F.RemoveSelectedLuminaire(added(0)))
            End Sub)
    End Sub

    <Fact>
    Public Sub ReceivedStatus_IsCountedOnTheUiThread_OnATabNotShownYet()
        Dim uiThread = MainWindow.Run(Function() Threading.Thread.CurrentThread)
        Dim writers As New Concurrent.ConcurrentQueue(Of Threading.Thread)
        Dim note As EventHandler = Sub(sender, e) writers.Enqueue(Threading.Thread.CurrentThread)
        AddHandler F.txtGoodPacks.TextChanged, note
        Try
            WithGateway(
                Sub(gw, gateway)
                    GatewaysTests.SendStatusFromGateway(New GatewaySim.Gateway(GatewaysTests.NodesFile()) With {.Uid = &H7F000002UI})
                    Assert.True(GatewaysTests.WaitFor(Function() writers.Any()))
                End Sub)
        Finally
            RemoveHandler F.txtGoodPacks.TextChanged, note
        End Try
        Assert.Equal({uiThread}, writers.Distinct())
    End Sub
End Class
