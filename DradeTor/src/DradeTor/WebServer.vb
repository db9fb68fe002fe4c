' Serves a few embedded resources over HTTP on port 8080 from a BackgroundWorker, and prepares
' Windows to allow it. Creating an instance wires DoWork and RunWorkerCompleted and starts the
' worker. The worker's loop blocks on GetContext, maps the last URL segment to a resource string
' and writes it back as UTF-8. Server_Status_Changed reports True once the listener starts and
' False when the loop ends. PrepareWebServer is a separate shared step: it launches netsh elevated
' to reserve the URL for the current user, then adds an inbound TCP firewall rule only if the
' process already runs as administrator.
Option Compare Text

Imports System.ComponentModel
Imports System.Net
Imports System.Text
Imports System.Windows.Forms.ListView
Imports System.Xml
Imports NetFwTypeLib 'namespace for setting windows firewall rules
Imports App

Namespace DradeTor
Public Class WebServer

    ''' <summary>
    ''' The True and the loop-end False are raised on the worker thread, so handlers that touch
    ''' controls must marshal to the UI thread.
    ''' </summary>
    Public Shared Event Server_Status_Changed(serverRunning As Boolean)
    Private ServerIsListening As Boolean
    ''' <summary>
    ''' Shared across instances: each constructor replaces the worker object, and each
    ''' StartListening replaces the listener.
    ''' </summary>
    Private Shared httpListenWorker As New BackgroundWorker
    Private Shared listener As HttpListener

    Public Sub New()

        httpListenWorker = New BackgroundWorker
        httpListenWorker.WorkerSupportsCancellation = True
        AddHandler httpListenWorker.DoWork, AddressOf DoWork
        AddHandler httpListenWorker.RunWorkerCompleted, AddressOf RunWorkerCompleted
        Start_httpListen_Thread()

    End Sub

    Private Shared Sub Start_httpListen_Thread()

        Try
            'start run worker 
            If Not httpListenWorker.IsBusy Then httpListenWorker.RunWorkerAsync()

        Catch ex As Exception

        End Try

    End Sub

    Private Sub Cancel_httpListen_Thread()

        Try
            If httpListenWorker.IsBusy Then
                httpListenWorker.CancelAsync()

                ' CancelAsync only sets CancellationPending, which the loop reads between
                ' requests; clearing this flag and closing the listener make a blocked GetContext
                ' fail so the loop can end.
                ServerIsListening = False

                'if server is listening stop it.
                If listener IsNot Nothing Then listener.Close()

            End If
        Catch ex As Exception

        End Try

    End Sub

    Private Sub DoWork(sender As Object, e As DoWorkEventArgs)

        ' The wildcard prefix needs a URL reservation for this user or administrator rights,
        ' otherwise Start fails. It answers localhost too; a second localhost prefix on the same
        ' port makes Start fail under Mono (the address is already bound).
        Dim prefixes(0) As String
        ' Must match the netsh URL reservation made in request_Windows_Admin_Elevation.
        prefixes(0) = "http://*:8080/"
        StartListening(prefixes, sender)

    End Sub

    Private Sub RunWorkerCompleted(sender As Object, e As RunWorkerCompletedEventArgs)

        ' Runs whenever DoWork returns or throws, so False is reported even when the listener
        ' never started.
        RaiseEvent Server_Status_Changed(False)

    End Sub

    'should be run by asynchronous thread
    Private Sub StartListening(prefixes() As String, webServerThread As Object)

        ' The DoWork sender is the BackgroundWorker, and the cast lets the loop poll
        ' CancellationPending.
        Dim BW As BackgroundWorker = webServerThread

        If Not HttpListener.IsSupported Then
            Console.WriteLine("Windows XP SP2 or Server 2003 is required to use the HttpListener class.")
            Return
        End If

        ' URI prefixes are required,
        If prefixes Is Nothing OrElse prefixes.Length = 0 Then Throw New ArgumentException("prefixes")

        ' Create a listener.
        listener = New HttpListener()

        ' Add the prefixes.
        For Each s As String In prefixes
            listener.Prefixes.Add(s)
        Next

        Try
            listener.Start()
            ServerIsListening = True
            Console.WriteLine("Server is listening...")
            RaiseEvent Server_Status_Changed(True)
            ' Both conditions are tested only between requests, because GetContext blocks until a
            ' request arrives or the listener is closed.
            While BW.CancellationPending = False AndAlso ServerIsListening

                Dim response As HttpListenerResponse = Nothing

                Try

                    Dim context As HttpListenerContext = listener.GetContext()

                    Dim requestStr As String = context.Request.Url.ToString()

                    ' Trims one trailing slash, so a path ending in /index/ yields index as its
                    ' last segment.
                    If requestStr.EndsWith("/") Then
                        requestStr = requestStr.Substring(0, requestStr.Length - 1)
                    End If

                    ' The query string stays attached to the last segment, so index followed by
                    ' ?lang=en falls to the fallback page; with Option Compare Text, INDEX still
                    ' matches index.
                    Dim requestFile As String = requestStr.Split("/").Last

                    response = context.Response

                    Dim responseString As String = ""

                    Select Case requestFile
                        Case "index"
                            responseString = LocalizedImages.index

                        Case "http_root_data"
                            ' Parsed and re-serialized with Newtonsoft, which returns indented
                            ' JSON; invalid JSON throws an exception that is not an
                            ' HttpListenerException, so it ends the loop through the outer
                            ' Finally.
                            responseString = Newtonsoft.Json.Linq.JObject.Parse(LocalizedImages.http_root_data).ToString

                        Case "knockout-3.4.2"
                            responseString = LocalizedImages.knockout_3_4_2

                        Case Else
                            responseString = "<HTML><BODY>Hello, you wrong!</BODY></HTML>"

                    End Select


                    Dim buffer As Byte() = System.Text.Encoding.UTF8.GetBytes(responseString)


                    ' The length is the UTF-8 byte count, not the character count, so non-ASCII
                    ' text is sized correctly.
                    response.ContentLength64 = buffer.Length
                    Dim output As System.IO.Stream = response.OutputStream
                    output.Write(buffer, 0, buffer.Length)
                Catch ex As HttpListenerException
                    Console.WriteLine(ex.Message)
                Finally

                    ' Closing the response in Finally sends it and frees the connection even when
                    ' writing failed.
                    If response IsNot Nothing Then
                        response.Close()
                    End If

                End Try

            End While

        Catch ex As HttpListenerException

            ' A failing Start, such as one without the URL reservation, lands here, and the
            ' Finally still closes the listener and reports False.
            Console.WriteLine(ex.Message)
            Return

        Finally

            listener.Close()
            Console.WriteLine(Environment.NewLine & "Exiting webserver...")
            RaiseEvent Server_Status_Changed(False)

        End Try

    End Sub

    Public Shared Function PrepareWebServer() As Boolean

        Try
            ' The firewall rule is attempted only if both netsh launches started; its own result
            ' is ignored, so True means only that nothing threw.
            If request_Windows_Admin_Elevation() Then AddFirewallRule()

            Return True
        Catch ex As Exception
            Return False
        End Try

    End Function

    Private Shared Function request_Windows_Admin_Elevation() As Boolean

        Try

            Dim domain As String = Environment.UserDomainName
            Dim username As String = Environment.UserName
            Dim domain_username As String = String.Format("{0}\{1}", domain, username)

            Dim netsh_arguments1 As String = "http add urlacl url=http://*:8080/ user=""" + domain_username + """"
            Dim netsh_arguments2 As String = "http add urlacl url=http://+:8080/ user=""" + domain_username + """"

            Dim User_Admin_Elevation_Permission As Process
            Dim PsI_User_Admin_Elevation_Permission = New ProcessStartInfo
            PsI_User_Admin_Elevation_Permission.FileName = My.Computer.FileSystem.SpecialDirectories.Desktop + "UAPE.vbp"
            PsI_User_Admin_Elevation_Permission.FileName = IO.Path.Combine(Environment.SystemDirectory, "netsh.exe")
            ' The runas verb with UseShellExecute asks Windows for elevation; if the user declines
            ' the prompt, Process.Start throws and this returns False.
            PsI_User_Admin_Elevation_Permission.Verb = "runas"
            PsI_User_Admin_Elevation_Permission.Arguments = netsh_arguments1
            PsI_User_Admin_Elevation_Permission.WindowStyle = ProcessWindowStyle.Normal
            PsI_User_Admin_Elevation_Permission.UseShellExecute = True

            User_Admin_Elevation_Permission = Process.Start(PsI_User_Admin_Elevation_Permission)
            ' The netsh processes are not waited for, and Dispose only releases the handle, so the
            ' reservations may still be pending when this returns.
            If User_Admin_Elevation_Permission IsNot Nothing Then User_Admin_Elevation_Permission.Dispose()

            PsI_User_Admin_Elevation_Permission.Arguments = netsh_arguments2
            User_Admin_Elevation_Permission = Process.Start(PsI_User_Admin_Elevation_Permission)
            If User_Admin_Elevation_Permission IsNot Nothing Then User_Admin_Elevation_Permission.Dispose()

            Return True

        Catch ex As Exception

            Return False

        End Try

    End Function

    Public Shared Function AddFirewallRule() As Boolean

        Try

            ' Checks the role of the current process; without administrator rights no rule is
            ' added and False is returned.
            If My.User.IsInRole(ApplicationServices.BuiltInRole.Administrator) Then

                ' Adds a firewall rule to open ports on front end computers.
                Dim fwRule As INetFwRule = CType(Activator.CreateInstance(Type.GetTypeFromProgID("HNetCfg.FWRule")), INetFwRule)
                fwRule.Action = NET_FW_ACTION_.NET_FW_ACTION_ALLOW
                fwRule.Protocol = 6 '6=tcp
                fwRule.LocalPorts = "8080"
                fwRule.Description = "See webadmin@example.com for more details"
                fwRule.Direction = NET_FW_RULE_DIRECTION_.NET_FW_RULE_DIR_IN
                fwRule.Enabled = True
                fwRule.InterfaceTypes = "All"
                fwRule.Name = "Ixneria http server"

                Dim firewallPolicy As INetFwPolicy2 = CType(Activator.CreateInstance(Type.GetTypeFromProgID("HNetCfg.FWPolicy2")), INetFwPolicy2)
                firewallPolicy.Rules.Add(fwRule)

                Return True

            Else

                Return False

            End If

        Catch ex As Exception

            Return False

        End Try

    End Function

End Class
End Namespace
