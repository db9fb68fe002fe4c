' Defines two small holders for the main form: one pairs a UDP client with a remote endpoint, and
' one pairs a control size with a location. It also holds the routine that powers the machine off.
Imports System.Net
Imports System.Net.Sockets
Imports App

Namespace DradeTor
Partial Public Class FrmMain
    Inherits System.Windows.Forms.Form

    Public Class UdpState
        Public RemoteEndPoint As IPEndPoint
        Public Client As UdpClient
    End Class

    Private Class ControlLayout
        Private _size As System.Drawing.Size
        Public Property Size() As System.Drawing.Size
            Set(ByVal value As System.Drawing.Size)
                _size = value
            End Set
            Get
                Return _size
            End Get
        End Property

        Private _location As System.Drawing.Point
        Public Property location() As System.Drawing.Point
            Set(ByVal value As System.Drawing.Point)
                _location = value
            End Set
            Get
                Return _location
            End Get
        End Property

        Public Sub New(ByVal _size As System.Drawing.Size, ByVal _location As System.Drawing.Point)
            Me.Size = _size
            Me.location = _location
        End Sub
    End Class

#Region "Start Shutting Down Program"

    Private Sub ExecuteShutdown()

        ' Stops the timer first so it raises no further ticks while shutdown runs.
        EventTextMapper.tmrShutdownIxneria.Stop()

        EventTextMapper.EvralorTabletManager1.Set_Buzzer_LED_Mode(0, 0)
        EventTextMapper.EvralorTabletManager1.RequestStatus()

        ' Logs the event before powering off, because nothing after the shutdown call can be
        ' relied on to run.
        AddSystemEvent(eventCategoryType.INFO, "SHUTDOWN_BY_PB", eventSource.SOURCE_SYSTEM, eventDescription.SYSTEM_STOPPED)

        ' The -s switch powers off and -t 0 removes the delay.
        Process.Start("Shutdown", "-s -t 0")

    End Sub

#End Region

End Class
End Namespace
