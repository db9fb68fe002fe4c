' Turns the radio device into a spectrum analyser that sweeps the allowed RF channels and records
' a signal-strength reading for each. StartAnalysis launches a BackgroundWorker whose DoWork
' enters configuration mode, then repeatedly switches to each channel in
' GenDef.RfChannels_Allowed, reads RSSI and appends the converted dBm value to that channel's
' ChannelWithMeasurement. The sweep runs until StopAnalysis clears scanning_on, a flag shared
' between the caller's thread and the worker and checked after each radio call; configuration mode
' is then left in a Finally block. Callers read results through Channels_With_Measurements and the
' averaging methods, and reset them with Clear_Measurements.
Imports System.ComponentModel
Imports System.Threading

Namespace DradeTor
Public Class SpectrumAnalyser
    Inherits MultiFunctionalDevice

    Private Const NumberOfUpdateRequests = 2
    Const Delay_Between_Status_Req_broadcasts_sec As Integer = 20
    Const Delay_Between_Command_Req_unicast_to_node_sec As Integer = 4


    Private Property working_Channel As UInt32 = 13
    Private Property working_SID As UInt32 = 1
    Private Property process_working_status As Boolean = False
    Private Property SpectrumAnalyzerWorker As BackgroundWorker
    ''' <summary>
    ''' Filled once in the constructor with one entry per allowed channel. The worker only appends
    ''' readings to existing entries.
    ''' </summary>
    Private _channels_with_Measurements As New List(Of ChannelWithMeasurement)
    Public ReadOnly Property Channels_With_Measurements As List(Of ChannelWithMeasurement)
        Get
            Return _channels_with_Measurements
        End Get
    End Property

    Private scanning_on As Boolean

    ''' <summary>
    ''' Per-channel history of dBm readings. It grows with every sweep until Clear_Measurements
    ''' empties it.
    ''' </summary>
    Public Class ChannelWithMeasurement
        Property channel As Integer
        Property dbm_measurements As New List(Of Integer)

        Private Const lowerBoundToGetIntoAverage As Integer = -111
        Private Const higherBoundToGetIntoAverage As Integer = -19

        Public Sub New(ByVal _channelNum As Integer)
            channel = _channelNum
        End Sub

        ''' <summary>
        ''' Averages only readings strictly between -111 and -19 dBm. For [-120, -90, -80, -10],
        ''' only -90 and -80 count, giving -85, and the Double average is rounded on return. With no
        ''' reading in range it returns Nothing, which for an Integer is 0.
        ''' </summary>
        Public Function GetCustomAverageDbm() As Integer
            Dim ListOfEntriesInAllowedRange As New List(Of Integer)

            For i As Integer = dbm_measurements.Count - 1 To 0 Step -1
                If (dbm_measurements(i) > lowerBoundToGetIntoAverage And dbm_measurements(i) < higherBoundToGetIntoAverage) Then
                    ListOfEntriesInAllowedRange.Add((dbm_measurements(i)))
                End If
            Next

            If ListOfEntriesInAllowedRange.Count > 0 Then
                Return ListOfEntriesInAllowedRange.Average()
            Else
                Return Nothing
            End If
        End Function

    End Class

    Public Sub New()
        MyBase.New()

        Me.Selected_Function = GenDef.MF_Device_Function._SPECTRUM_ANALYSER

        For Channel As Integer = 0 To GenDef.RfChannels_Allowed.Length - 1
            _channels_with_Measurements.Add(New ChannelWithMeasurement(GenDef.RfChannels_Allowed(Channel)))
        Next
    End Sub

    ''' <summary>
    ''' Flushing pending RX data first keeps old replies out of the first readings. A new worker is
    ''' built on each call, and the method returns True without waiting for the sweep to begin.
    ''' </summary>
    Public Function StartAnalysis() As Boolean
        Flush_RX_Communications()

        SpectrumAnalyzerWorker = New BackgroundWorker()
        SpectrumAnalyzerWorker.WorkerSupportsCancellation = True
        AddHandler SpectrumAnalyzerWorker.DoWork, AddressOf SpectrumAnalyzerWorker_DoWork
        AddHandler SpectrumAnalyzerWorker.RunWorkerCompleted, AddressOf SpectrumAnalyzerWorker_RunWorkerCompleted


        scanning_on = True

        swRun_Time.Reset()
        swRun_Time.Start()

        SpectrumAnalyzerWorker.RunWorkerAsync()


        Return True

    End Function

    ''' <summary>
    ''' DoWork checks scanning_on rather than CancellationPending, so the sweep ends after the radio
    ''' call in progress returns. LastRun_Duration is the stopwatch time measured since
    ''' StartAnalysis.
    ''' </summary>
    Public Sub StopAnalysis()
        scanning_on = False
        swRun_Time.Stop()
        LastRun_Duration = swRun_Time.Elapsed.Duration
        SpectrumAnalyzerWorker.CancelAsync()
    End Sub

    Private Function SpectrumAnalyzerWorker_DoWork(sender As Object, e As DoWorkEventArgs)
        Dim worker As BackgroundWorker = DirectCast(sender, BackgroundWorker)
        Dim timeNow As DateTime = New DateTime(2000, 1, 1)

        ' If StopAnalysis ran before the worker started, it exits before entering configuration
        ' mode, so there is nothing to leave.
        If scanning_on = False Then Exit Function

        Try
            EnterConfigurationMode()

            ' The pauses give the device time to act on each command before the next one is sent.
            Thread.Sleep(200)

            Send_Xcommand()

            Thread.Sleep(200)

            ListConfigurationMemory()

            Thread.Sleep(200)

            While scanning_on 'cancel pending().. //exit loop on cancel. 
                For Each chan In GenDef.RfChannels_Allowed

                    If scanning_on = False Then Exit Function

                    Dim channelChanged As Boolean = ChangeRFChannel(chan)

                    If scanning_on = False Then Exit Function

                    ' A reading is taken only when the channel switch succeeded, so a failed
                    ' switch adds nothing for that channel in this sweep.
                    If channelChanged = True Then

                        Add_Measuream_To_Channel(GetRSSI(), chan)

                        If scanning_on = False Then Exit Function

                    End If

                Next chan

            End While
        Finally
            ' Configuration mode is left here, on the worker thread, once no radio call is in progress.
            LeaveConfigurationMode()
        End Try

    End Function

    ''' <summary>
    ''' Runs after DoWork returns, including after an early exit, and disposes the worker that
    ''' StartAnalysis created.
    ''' </summary>
    Private Sub SpectrumAnalyzerWorker_RunWorkerCompleted(sender As Object, e As RunWorkerCompletedEventArgs)
        Dim worker As BackgroundWorker = DirectCast(sender, BackgroundWorker)
        worker.Dispose()

        process_working_status = False

    End Sub

    Private Sub Add_Measuream_To_Channel(ByVal DATA As Byte(), ByVal q_rf_sid As Integer)
        Try

            ' Only single-byte replies are used, and the byte is read as the RSSI magnitude in
            ' half-dBm steps. For example, 180 becomes -180 / 2 = -90 dBm, and odd values round to
            ' the even integer, so 181 also gives -90. Any exception is caught and the reading is
            ' dropped.
            If DATA.Length = 1 Then
                Dim dbm As Integer = (CShort(-DATA(0)) / 2)

                Add_Measuream_To_Channel(dbm, q_rf_sid)
            End If

        Catch ex As Exception

        End Try
    End Sub


    Private Sub Add_Measuream_To_Channel(ByVal dbm As Integer, ByVal q_rf_sid As Integer)
        ' Readings for a channel that is not in the list are ignored.
        Dim chn As ChannelWithMeasurement = _channels_with_Measurements.Find(Function(c) c.channel = q_rf_sid)
        If chn IsNot Nothing Then
            chn.dbm_measurements.Add(dbm)
        End If

    End Sub

    Public Sub Clear_Measurements()
        For Each ch In _channels_with_Measurements
            ch.dbm_measurements.Clear()
        Next

    End Sub

    ''' <summary>
    ''' Averages how many readings each channel holds, so counts of 3, 4 and 5 give 4.0. An empty
    ''' channel list makes Average throw.
    ''' </summary>
    Public Function Get_average_measurements_count_of_all_channels() As Double
        Dim ListOfMeasurementsCount As New List(Of Integer)
        For Each ch In _channels_with_Measurements
            ListOfMeasurementsCount.Add(ch.dbm_measurements.Count)
        Next

        Return ListOfMeasurementsCount.Average()
    End Function

    ''' <summary>
    ''' Restarted by StartAnalysis and stopped by StopAnalysis.
    ''' </summary>
    Public swRun_Time As New Stopwatch
    Public LastRun_Duration As New TimeSpan

    Public swPosition_Time As New Stopwatch


End Class
End Namespace
