Imports App

Namespace DradeTor
Partial Public Class frmInstallationWizard
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Step 2 gateway scan (StartGatewayScan). Every poll lists the gateways of the panel whose
    ''' Registered flag equals _registeredFilter and that are not listed yet, each row tagged with
    ''' its Gateway. After _timeoutMs the polling stops, the loading picture goes and Continue is
    ''' enabled if a gateway was found, otherwise the warning shows.
    ''' </summary>
    Private NotInheritable Class GatewayLoadWaiter

        Public _owner As frmInstallationWizard

        Public _registeredFilter As Boolean

        Public _timeoutMs As UInteger

        Public _stopwatch As Stopwatch

        Public _pollTimer As Timer

        ''' <summary>
        ''' Copies the fields of other, if given.
        ''' </summary>
        Public Sub New(other As GatewayLoadWaiter)
            If other IsNot Nothing Then
                _owner = other._owner
                _registeredFilter = other._registeredFilter
                _timeoutMs = other._timeoutMs
                _stopwatch = other._stopwatch
                _pollTimer = other._pollTimer
            End If
        End Sub

        Friend Sub OnPollTick(sender As Object, e As EventArgs)

            ' The wizard may be closed while the scan runs (Add New closes it at once).
            If _owner.IsDisposed Then
                _pollTimer.Stop()
                _pollTimer.Dispose()
                Return
            End If

            Dim grid As DataGridView = _owner.dgvInstallWizardGwaysList

            For Each gw As Gateway In EventTextMapper.MasterPanel1.Gateways.ToList()

                If gw.Registered <> _registeredFilter Then Continue For

                Dim alreadyListed As Boolean = False
                For Each row As DataGridViewRow In grid.Rows
                    If row.Tag Is gw Then
                        alreadyListed = True
                        Exit For
                    End If
                Next
                If alreadyListed Then Continue For

                Dim gwRow As New DataGridViewRow
                gwRow.CreateCells(grid)
                gwRow.Height = grid.RowTemplate.Height
                gwRow.Cells(_owner.Col_InstallWizardGwayName.Index).Value = gw.Name
                gwRow.Cells(_owner.Col_InstallWizardGwayUID.Index).Value = gw.Uid.ToString(Support.AppStrings.JP())
                gwRow.Cells(_owner.Col_InstallWizardGwaySID.Index).Value = gw.Sid.ToString(Support.AppStrings.JP())
                gwRow.Cells(_owner.Col_InstallWizardGwayRFChannel.Index).Value = gw.RFChannel
                gwRow.Cells(_owner.Col_InstallWizardGwayConnType.Index).Value = gw.Model?.ConnectionType
                If gw.ConnType = GenDef.GatewayConnType.IP Then
                    gwRow.Cells(_owner.Col_InstallWizardGwayIPorSerial.Index).Value = gw.IP
                Else
                    gwRow.Cells(_owner.Col_InstallWizardGwayIPorSerial.Index).Value = gw.FTDI_Serial
                End If
                gwRow.Tag = gw
                grid.Rows.Add(gwRow)

            Next

            If _stopwatch.ElapsedMilliseconds >= _timeoutMs Then

                _pollTimer.Stop()
                _pollTimer.Dispose()
                _stopwatch.Stop()

                _owner.picboxGwaysListLoading.Visible = False
                _owner.btnStep2Continue.Enabled = grid.Rows.Count > 0
                _owner.lblGwaysListWarning.Visible = grid.Rows.Count = 0

            End If

        End Sub

    End Class

    ''' <summary>
    ''' Step 3 device scan countdown (StartDeviceScanCountdown): once a second the label counts
    ''' down and the nodes the gateway now holds are added to the found list. At 0 the timer stops,
    ''' the countdown labels hide and Rescan is enabled again.
    ''' </summary>
    Private NotInheritable Class DeviceCountdownState

        Public _owner As frmInstallationWizard

        Public _gateway As Gateway

        Public _countdown As Integer

        Public _scanTimer As Timer

        Friend Sub OnCountdownTick(sender As Object, e As EventArgs)

            If _owner.IsDisposed Then
                _scanTimer.Stop()
                _scanTimer.Dispose()
                Return
            End If

            If _countdown > 0 Then _countdown -= 1

            _owner.lblDevicesScanningCountdown.Text = CStr(_countdown)

            _owner.AddFoundNodes(_gateway.Get_All_Wless_nodes_info())

            If _countdown <= 0 Then

                _scanTimer.Stop()
                _scanTimer.Dispose()

                _owner.lblDevicesScanningCountdownTitle.Visible = False
                _owner.lblDevicesScanningCountdown.Visible = False
                _owner.btnDevicesReScan.Enabled = True

            End If

        End Sub

    End Class

End Class
End Namespace
