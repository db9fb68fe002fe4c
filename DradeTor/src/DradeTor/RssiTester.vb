' Drives a multifunction device set to the RSSI tester function, configuring its channel and SID.
' RSSI_Tester_Update_Configuration stores the values and starts a BackgroundWorker. The worker's
' DoWorking sends three gateway commands two seconds apart, and the completion handler disposes
' the worker and flips the working and complete flags. Callers start a run and then poll
' RSSI_Tester_Configuration_complete_status; a second start is refused while a run is in progress.
Imports System.ComponentModel

Imports App
Imports DradeTor.GenDef

Namespace DradeTor
<Serializable()>
Public Class RssiTester
    Inherits MultiFunctionalDevice

#Region "Members"

    ''' <summary>
    ''' Used until the first RSSI_Tester_Update_Configuration call overwrites it.
    ''' </summary>
    Private _Selected_Channel As UInteger = 13
    ''' <summary>
    ''' Selected channel for CBT
    ''' </summary>
    Public Property Selected_Channel As UInteger
        Set(ByVal Value As UInteger)
            _Selected_Channel = Value
        End Set
        Get
            Selected_Channel = _Selected_Channel
        End Get
    End Property

    Private _Selected_SID As UInteger = 1
    Public Property Selected_SID As UInteger
        Set(ByVal Value As UInteger)
            _Selected_SID = Value
        End Set
        Get
            Selected_SID = _Selected_SID
        End Get
    End Property

    ''' <summary>
    ''' True from the start of a run until its completion handler; it is what refuses overlapping
    ''' runs.
    ''' </summary>
    Dim __process_working_status As Boolean = False
    Private Property _process_working_status() As Boolean
        Set(ByVal Value As Boolean)
            __process_working_status = Value
        End Set
        Get
            _process_working_status = __process_working_status
        End Get
    End Property

    ''' <summary>
    ''' False while a run is pending and True after its completion handler has run; exposed
    ''' read-only below.
    ''' </summary>
    Dim __process_complete_status As Boolean = False
    Private Property _process_complete_status() As Boolean
        Set(ByVal Value As Boolean)
            __process_complete_status = Value
        End Set
        Get
            _process_complete_status = __process_complete_status
        End Get
    End Property

    Private _RSSITesterWorker As BackgroundWorker

    Private Property RSSITesterWorker() As BackgroundWorker
        Set(ByVal Value As BackgroundWorker)
            _RSSITesterWorker = Value
        End Set
        Get
            RSSITesterWorker = _RSSITesterWorker
        End Get
    End Property

    Public ReadOnly Property RSSI_Tester_Configuration_complete_status As Boolean
        Get
            RSSI_Tester_Configuration_complete_status = _process_complete_status
        End Get
    End Property

#End Region

#Region "Constructors"

    Public Sub New()
        Selected_Function = MF_Device_Function._RSSI_TESTER
    End Sub

#End Region

#Region "Physical data access functions"
    ''' <summary>
    ''' Returns False and changes nothing if a run is in progress. Otherwise it returns True at
    ''' once, before any command is sent.
    ''' </summary>
    Public Function RSSI_Tester_Update_Configuration(ByVal channel As UInteger, ByVal sid As UInteger) As Boolean

        If _process_working_status = True Then
            Return False
        End If
        _process_working_status = True
        ' Cleared so a poller cannot read the previous run's True before this run finishes.
        _process_complete_status = False

        Me.Selected_Channel = channel
        Me.Selected_SID = sid

        Me.Flush_RX_Communications()

        RSSITesterWorker = New BackgroundWorker
        ' Without cancellation support, CancelAsync would throw, so a started run continues until
        ' the sequence ends or throws.
        RSSITesterWorker.WorkerSupportsCancellation = False

        AddHandler RSSITesterWorker.DoWork,
            Sub(backgroundWorker, e)
                DoWorking(backgroundWorker, e)
            End Sub

        AddHandler RSSITesterWorker.RunWorkerCompleted, AddressOf BackgroundWorker_WorkCompleted

        RSSITesterWorker.RunWorkerAsync()

        Return True

    End Function

    ''' <summary>
    ''' Runs on the worker thread: a status request, then _UPDATE_NOW carrying the channel and SID,
    ''' then another status request, each followed by a 2-second sleep, so a run takes at least 6
    ''' seconds. CByte throws OverflowException for a channel above 255, which ends the work and
    ''' arrives in e.Error.
    ''' </summary>
    Private Function DoWorking(ByVal backgroundWorker As Object, ByVal e As DoWorkEventArgs)

        Dim worker As BackgroundWorker = DirectCast(backgroundWorker, BackgroundWorker)

        Me.SendCommand2USBGatewayModule(GatewayCommand._REQUEST_STATUS, DefaultGatewayTimeToSend, True,
                                            False,
                                            ModuleCommand._DO_NOTHING, 0, 0, 0, 0, 1)
        Threading.Thread.Sleep(2000)

        Me.SendCommand2USBGatewayModule(GatewayCommand._REQUEST_STATUS, DefaultGatewayTimeToSend, False,
                                        True,
                                        ModuleCommand._UPDATE_NOW, 0, CByte(Me.Selected_Channel), Me.Selected_SID, 0, 2)
        Threading.Thread.Sleep(2000)

        Me.SendCommand2USBGatewayModule(GatewayCommand._REQUEST_STATUS, DefaultGatewayTimeToSend, True,
                                            True,
                                            ModuleCommand._DO_NOTHING, 0, 0, 0, 0, 1)


        Threading.Thread.Sleep(2000)

        Return Nothing

    End Function

    ''' <summary>
    ''' The flags are set whatever e.Error holds, so a complete status means the run ended, not that
    ''' every command succeeded.
    ''' </summary>
    Private Sub BackgroundWorker_WorkCompleted(ByVal backgroundWorker As Object, ByVal e As RunWorkerCompletedEventArgs)

        Dim worker As BackgroundWorker = DirectCast(backgroundWorker, BackgroundWorker)
        worker.Dispose()

        _process_working_status = False
        _process_complete_status = True

    End Sub
#End Region

End Class
End Namespace
