' A Windows Forms dialog that lists nearby Wi-Fi access points from the shared
' EventTextMapper.wifi object, strongest signal first, and lets the user connect to or disconnect
' from the selected one. On load it sets captions and message strings for one of three languages
' and then fills the grid. Each row keeps its AccessPoint in Tag, and the connect handler, the
' bold-styling routine and the button-caption routine all read it back from there. After a connect
' or disconnect, the grid is restyled so the connected network shows bold, and that restyling also
' resets the button caption.
Option Compare Text
Option Explicit On

Imports SimpleWifi
Imports App
Namespace DradeTor
Public Class frmWifi
    ''' <summary>
    ''' Only the close button sets this. frmWifi_Closing cancels any close while it is False, so the
    ''' title-bar X and every other route to closing are refused.
    ''' </summary>
    Private closedByX As Boolean
    ''' <summary>
    ''' These are the captions formatButtons switches the button between. They stay Nothing when the
    ''' language matches none of the cases in frmWifi_Load.
    ''' </summary>
    Public connect As String
    Public disconnect As String

    ''' <summary>
    ''' The success and failure texts get the access point name appended directly, with no separator
    ''' added here.
    ''' </summary>
    Public msgNetProfileExistsWant2UseIt As String
    Public wifiConnectedOk As String
    Public wifiConnectedFail As String

    Private Sub frmWifi_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        ' For a language outside these three cases, no captions or message strings are set, but
        ' the grid is still filled.
        Select Case SettingsModule.Settings.Language
            Case ENGLISH
                EngFrmWifi()
                Exit Select
            Case GREEK
                GreekFrmWifi()
                Exit Select
            Case NORWEGIAN
                NorwegianFrmWifi()
                Exit Select
        End Select
        Call fillDataGridViewWithAvailableWifiNetworks()
    End Sub
    Private Sub EngFrmWifi()
        lblAccessPointsTitle.Text = LocalizedStrings.accessPointsTitle
        btnRefreshWifiNetworks.Text = LocalizedStrings.refresh
        btnConnDisconn.Text = LocalizedStrings.connect
        ' Headers are addressed through the designer columns' Index, the same indexes used when
        ' cells are written while filling the grid.
        dgvAvailableWifiNetworks.Columns(Col_ApName.Index).HeaderText = LocalizedStrings.name
        dgvAvailableWifiNetworks.Columns(Col_ApSignal.Index).HeaderText = LocalizedStrings.signal

        connect = LocalizedStrings.connect
        disconnect = LocalizedStrings.disconnect

        msgNetProfileExistsWant2UseIt = LocalizedStrings.msgNetProfileExistsWant2UseIt
        wifiConnectedOk = LocalizedStrings.wifiConnectedOk
        wifiConnectedFail = LocalizedStrings.wifiConnectedFail

    End Sub
    Private Sub GreekFrmWifi()
        lblAccessPointsTitle.Text = GreekResources.accessPointsTitle
        btnRefreshWifiNetworks.Text = GreekResources.refresh
        btnConnDisconn.Text = GreekResources.connect
        dgvAvailableWifiNetworks.Columns(Col_ApName.Index).HeaderText = GreekResources.name
        dgvAvailableWifiNetworks.Columns(Col_ApSignal.Index).HeaderText = GreekResources.signal

        connect = GreekResources.connect
        disconnect = GreekResources.disconnect

        msgNetProfileExistsWant2UseIt = GreekResources.msgNetProfileExistsWant2UseIt
        wifiConnectedOk = GreekResources.wifiConnectedOk
        wifiConnectedFail = GreekResources.wifiConnectedFail
    End Sub
    Private Sub NorwegianFrmWifi()
        lblAccessPointsTitle.Text = NorwegianStrings.accessPointsTitle
        btnRefreshWifiNetworks.Text = NorwegianStrings.refresh
        btnConnDisconn.Text = NorwegianStrings.connect
        dgvAvailableWifiNetworks.Columns(Col_ApName.Index).HeaderText = NorwegianStrings.name
        dgvAvailableWifiNetworks.Columns(Col_ApSignal.Index).HeaderText = NorwegianStrings.signal

        connect = NorwegianStrings.connect
        disconnect = NorwegianStrings.disconnect

        msgNetProfileExistsWant2UseIt = NorwegianStrings.msgNetProfileExistsWant2UseIt
        wifiConnectedOk = NorwegianStrings.wifiConnectedOk
        wifiConnectedFail = NorwegianStrings.wifiConnectedFail
    End Sub

    Private Sub fillDataGridViewWithAvailableWifiNetworks()
        ' Rows are cleared before the Try. If listing fails partway, only the rows added before
        ' the exception remain, and a message box is shown.
        dgvAvailableWifiNetworks.Rows.Clear()
        Try
            ' Sorting is descending, so signals 80, 45 and 90 are listed as 90, 80, 45.
            For Each AP As AccessPoint In EventTextMapper.wifi.GetAccessPoints().OrderByDescending(Function(p) p.SignalStrength)
                Dim row As DataGridViewRow = New DataGridViewRow()
                row.CreateCells(dgvAvailableWifiNetworks)
                row.Height = dgvAvailableWifiNetworks.RowTemplate.Height
                row.Cells(Col_ApName.Index).Value = AP.Name
                ' A SignalStrength of 72 is shown as "72" followed by PROCENTUL.
                row.Cells(Col_ApSignal.Index).Value = CStr(AP.SignalStrength) & PROCENTUL
                ' The AccessPoint kept here is what the connect handler and the styling routines
                ' later read their state from.
                row.Tag = AP
                dgvAvailableWifiNetworks.Rows.Add(row)
            Next
        Catch ex As Exception
            LogWriter1.WriteToErrorsLog(CLASS_NAME, ex.Message & vbNewLine & ex.StackTrace)
            MsgBox(msg.MSG1193)
        End Try

        ' This runs even after a failure, so styling and the button caption match whatever rows
        ' exist.
        formatDGVApTextBold()

    End Sub
    Private Sub Close_btn_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnClose.Click
        closedByX = True
        Me.Close()
    End Sub

    Private Sub Refresh_btn_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnRefreshWifiNetworks.Click
        fillDataGridViewWithAvailableWifiNetworks()
    End Sub
    Private Sub Connect_btn_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnConnDisconn.Click
        Try
            If (dgvAvailableWifiNetworks.SelectedRows.Count > 0) Then
                ' TryCast yields Nothing for a row whose Tag is not an AccessPoint, and then
                ' nothing happens.
                Dim Ap = TryCast(dgvAvailableWifiNetworks.SelectedRows(0).Tag, AccessPoint)
                If (Ap IsNot Nothing) Then
                    'Esti CONECTAT si vrei sa DEconectezi
                    If (Ap.IsConnected) Then
                        EventTextMapper.wifi.Disconnect()
                        formatDGVApTextBold()
                    Else
                        Dim request As AuthRequest = New AuthRequest(Ap)
                        ' firstTime stays True for networks needing no password. It becomes False
                        ' only when the user agrees to reuse a saved profile, and it is passed to
                        ' Connect.
                        Dim firstTime As Boolean = True
                        If (request.IsPasswordRequired) Then
                            If (Ap.HasProfile) Then
                                If (MessageBox.Show(msgNetProfileExistsWant2UseIt, titleConfirmNeeded, MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes) Then
                                    firstTime = False
                                Else
                                    firstTime = True
                                End If
                            End If

                            If (firstTime) Then
                                ' The dialog's closedByConnect and enteredPass are read after
                                ' Dispose. If the dialog was not closed through its connect
                                ' action, the attempt is dropped with no connection and no
                                ' message.
                                Dim frm As New frmWifiEnterPass(Ap.Name)
                                frm.ShowDialog()
                                frm.Dispose()
                                If (frm.closedByConnect = True) Then
                                    request.Password = frm.enteredPass
                                Else
                                    Exit Sub
                                End If
                            End If

                        End If

                        ' When a saved profile is reused, no password is put on the request; the
                        ' existing profile is relied on through firstTime being False.
                        If (Ap.Connect(request, firstTime)) Then
                            MessageBox.Show(wifiConnectedOk & Ap.Name, titleInfo, MessageBoxButtons.OK, MessageBoxIcon.Information)
                            formatDGVApTextBold()
                        Else
                            MessageBox.Show(wifiConnectedFail & Ap.Name, titleError, MessageBoxButtons.OK, MessageBoxIcon.Error)
                        End If
                    End If
                    ' This runs after both the disconnect and the connect branches, so after a
                    ' successful connect the restyling happens twice.
                    formatDGVApTextBold()
                End If
            End If
        Catch ex As Exception
            ' Failures here are only logged; the user sees no message.
            LogWriter1.WriteToErrorsLog(CLASS_NAME, ex.Message & vbNewLine & ex.StackTrace)
        End Try
    End Sub

    Private Sub formatDGVApTextBold()
        Try
            For Each row As DataGridViewRow In dgvAvailableWifiNetworks.Rows
                Dim ap = TryCast(row.Tag, AccessPoint)

                If (ap IsNot Nothing) Then
                    ' Each row gets a new Font built from the grid's default cell font, bold only
                    ' for the connected access point.
                    Dim currentFont As Font = dgvAvailableWifiNetworks.DefaultCellStyle.Font

                    If (ap.IsConnected) Then
                        row.DefaultCellStyle.Font = New Font(currentFont, FontStyle.Bold)
                    Else
                        row.DefaultCellStyle.Font = New Font(currentFont, FontStyle.Regular)

                    End If
                End If
            Next
            ' The caption is refreshed here so it follows the new connection state of the selected
            ' row.
            formatButtons()
        Catch ex As Exception
            LogWriter1.WriteToErrorsLog(CLASS_NAME, ex.Message & vbNewLine & ex.StackTrace)
        End Try
    End Sub

    Private Sub dgvAvailableWifiNetworks_SelectionChanged(ByVal sender As Object, ByVal e As EventArgs) Handles dgvAvailableWifiNetworks.SelectionChanged
        formatButtons()
    End Sub

    Private Sub formatButtons()
        Try
        If (dgvAvailableWifiNetworks.SelectedRows.Count > 0) Then
            Dim Ap = TryCast(dgvAvailableWifiNetworks.SelectedRows(0).Tag, AccessPoint)
            ' If the selected row has no AccessPoint tag, Ap is Nothing. The resulting exception
            ' is caught and logged, and the caption keeps its previous text.
            If (Ap.IsConnected) Then
                btnConnDisconn.Text = disconnect
            Else
                btnConnDisconn.Text = connect
            End If
        Else
            btnConnDisconn.Text = connect
        End If
        Catch ex As Exception
            LogWriter1.WriteToErrorsLog(CLASS_NAME, ex.Message & vbNewLine & ex.StackTrace)
        End Try

    End Sub

    Private Sub frmWifi_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.Closing
        If Not closedByX Then
            ' Any close not started by the close button is cancelled, so the dialog stays open.
            e.Cancel = True
        End If

    End Sub

End Class
End Namespace
