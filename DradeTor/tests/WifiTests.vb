Imports System.Threading
Imports System.Windows.Forms
Imports App
Imports DradeTor

Public Class WifiTests
    Private Const Networks As String = "Office:80:secret;Guest:45:;Lab:60:lab123"

    ''' <summary>
    ''' Runs the code on the UI thread with the Wi-Fi networks given; types the password into each
    ''' password dialog and answers each message box; returns the message box captions.
    ''' </summary>
    Private Shared Function RunWithNetworks(networks As String, password As String, code As Action) As List(Of String)
        Dim old = Environment.GetEnvironmentVariable(SimpleWifi.Wifi.AccessPointsVariable)
        Environment.SetEnvironmentVariable(SimpleWifi.Wifi.AccessPointsVariable, networks)
        Dim answered As New List(Of String)
        Try
            Dim pending = MainWindow.Form.BeginInvoke(code)
            Do Until pending.IsCompleted
                Thread.Sleep(100)
                For Each dialog In MainWindow.OpenForms()
                    Dim d = dialog
                    Try
                        If TypeOf d Is frmWifiEnterPass Then
                            Dim p = DirectCast(d, frmWifiEnterPass)
                            p.Invoke(Sub()
                                         p.txtoskWifiPassword.Text = password
                                         p.btnConnect.PerformClick()
                                     End Sub)
                        ElseIf TypeOf d Is frmWifi OrElse d Is MainWindow.Form Then
                        ElseIf CBool(d.Invoke(Function() d.Visible AndAlso d.Modal)) Then
                            answered.Add(CStr(d.Invoke(Function() d.Text)))
                            d.Invoke(Sub() d.DialogResult = DialogResult.OK)
                        End If
                    Catch ex As ObjectDisposedException
                    End Try
                Next
            Loop
            MainWindow.Form.EndInvoke(pending)
        Finally
            Environment.SetEnvironmentVariable(SimpleWifi.Wifi.AccessPointsVariable, old)
        End Try
        Return answered
    End Function

    Private Shared Sub SelectAndPress(f As frmWifi, network As String)
        Dim row = f.dgvAvailableWifiNetworks.Rows.Cast(Of DataGridViewRow)().First(Function(r) CStr(r.Cells(f.Col_ApName.Index).Value) = network)
        row.Selected = True
        f.btnConnDisconn.PerformClick()
    End Sub

    Private Shared Function ConnectedNetwork() As String
        Return EventTextMapper.wifi.GetAccessPoints().Where(Function(ap) ap.IsConnected).Select(Function(ap) ap.Name).FirstOrDefault()
    End Function

    <Fact>
    Public Sub Wifi_ConnectWithPasswordThenDisconnect()
        Dim f As frmWifi = Nothing
        Dim state As New List(Of String)
        Dim captions = RunWithNetworks(Networks, "secret",
            Sub()
                f = New frmWifi()
                f.Show()
                state.Add(String.Join(",", f.dgvAvailableWifiNetworks.Rows.Cast(Of DataGridViewRow)().Select(Function(r) CStr(r.Cells(f.Col_ApName.Index).Value))))
                SelectAndPress(f, "Office")
                state.Add(ConnectedNetwork() & "|" & f.btnConnDisconn.Text)
                SelectAndPress(f, "Office")
                state.Add(ConnectedNetwork() & "|" & f.btnConnDisconn.Text)
                f.btnClose.PerformClick()
            End Sub)
        Assert.Equal({"Office,Lab,Guest", "Office|" & f.disconnect, "|" & f.connect}, state)
        Assert.Equal({EventTextMapper.titleInfo}, captions)
    End Sub

    <Fact>
    Public Sub Wifi_WrongPasswordFails_OpenNetworkNeedsNone_NoAdapterIsReported()
        Dim f As frmWifi = Nothing
        Dim state As New List(Of String)
        Dim captions = RunWithNetworks(Networks, "nope",
            Sub()
                f = New frmWifi()
                f.Show()
                SelectAndPress(f, "Lab")
                state.Add(ConnectedNetwork())
                SelectAndPress(f, "Guest")
                state.Add(ConnectedNetwork())
                EventTextMapper.wifi.Disconnect()
                f.btnClose.PerformClick()
            End Sub)
        Assert.Equal({Nothing, "Guest"}, state)
        Assert.Equal({EventTextMapper.titleError, EventTextMapper.titleInfo}, captions)

        ' Without an adapter the settings button says so and opens no list.
        SettingsTests.OnSettingsTab(MainWindow.Form.tabSettingsGeneral,
            Sub() captions = RunWithNetworks(Nothing, "", Sub() MainWindow.Form.btnSettingsWiFi.PerformClick()))
        Assert.Equal({EventTextMapper.titleError}, captions)
    End Sub
End Class
