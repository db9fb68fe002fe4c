Option Strict On
Option Explicit On


Namespace My
Partial Friend Class MyApplication
    Inherits Microsoft.VisualBasic.ApplicationServices.WindowsFormsApplicationBase

#Region "Utilities"

    Protected Overrides Sub OnCreateMainForm()
        Me.MainForm = Global.DradeTor.FrmMain
    End Sub

    Public ReadOnly _server As New NamedPipeWrapper4.NamedPipeServer(Of String)(Support.AppStrings.NamedPipeName())
    Public _messageFromServer As String = String.Empty
    Public tmr_NamedPipeCommunication As New System.Timers.Timer()
    Public talkToIxneriaLoader As Boolean = True

    Private Sub MyApplication_Startup(ByVal sender As Object, ByVal e As Microsoft.VisualBasic.ApplicationServices.StartupEventArgs) Handles Me.Startup
        AddHandler _server.ClientMessage, AddressOf NamedPipe_ClientMessage
        _server.Start()
        tmr_NamedPipeCommunication.Interval = 3000 ' in miliseconds
        ' Elapsed runs on a thread-pool thread, not the UI thread, so the tick must not touch
        ' forms directly.
        AddHandler tmr_NamedPipeCommunication.Elapsed, AddressOf tmr_NamedPipeCommunication_Tick
        tmr_NamedPipeCommunication.Start()

        ' Pushed once right away because the timer's first Elapsed only fires after a full
        ' 3-second interval.
        _server.PushMessage(Support.AppStrings.A())
    End Sub
    Private Sub NamedPipe_ClientMessage(ByVal connection As NamedPipeWrapper4.NamedPipeConnection(Of String, String), ByVal message As String)
        ' Only the latest message is kept; each new one overwrites the last.
        _messageFromServer = message
    End Sub

    Private Sub tmr_NamedPipeCommunication_Tick(ByVal sender As Object, ByVal e As System.Timers.ElapsedEventArgs)
        tmr_NamedPipeCommunication_Tick()
    End Sub
    Private Sub tmr_NamedPipeCommunication_Tick()
        ' Clearing talkToIxneriaLoader stops the pushes while the timer keeps running.
        If talkToIxneriaLoader = True Then _server.PushMessage(Support.AppStrings.A())
    End Sub
#End Region


End Class
End Namespace
