Imports System.IO
Imports System.Net.Sockets
Imports System.Text
Imports System.Threading.Tasks
Imports System.Windows.Forms
Imports DradeTor

''' <summary>Job 29: the manufacturer menu stays behind the maker's password.</summary>
Public Class ManufacturerMenuTests

    <Fact>
    Public Sub Login_WrongPassword_IsRefusedAndTheSettingsStayClosed()
        Dim menu As frmManufacturerMenu = Nothing
        MainWindow.Run(Sub()
                           menu = New frmManufacturerMenu(MainWindow.Form)
                           menu.Show()
                           menu.txtoskManufacturerLoginPassword.Text = "not the key"
                       End Sub)
        Try
            Dim answered = MainWindow.RunAnswering(Sub() menu.btnManufLogin.PerformClick())
            Assert.Equal(1, answered.Count)
            Assert.Same(menu.tabLogin, MainWindow.Run(Function() menu.tbcManufMenu.SelectedTab))
        Finally
            MainWindow.Run(Sub() menu.Dispose())
        End Try
    End Sub
End Class

''' <summary>Job 34: the status web server that starts with the window, on port 8080.</summary>
Public Class WebServerTests

    ''' <summary>A raw HTTP GET on localhost (WebClient hangs under the test runner); the whole answer.</summary>
    Private Shared Function HttpGet(path As String) As String
        Dim request = Task.Run(Function()
                                   Using client As New TcpClient("127.0.0.1", 8080)
                                       Dim stream = client.GetStream()
                                       Dim ask = Encoding.ASCII.GetBytes("GET /" & path & " HTTP/1.1" & vbCrLf & "Host: localhost:8080" & vbCrLf & "Connection: close" & vbCrLf & vbCrLf)
                                       stream.Write(ask, 0, ask.Length)
                                       Using reader As New StreamReader(stream, Encoding.UTF8)
                                           Return reader.ReadToEnd()
                                       End Using
                                   End Using
                               End Function)
        Assert.True(request.Wait(5000), "no answer on port 8080")
        Return request.Result
    End Function

    <Fact>
    Public Sub Server_AnswersOnLocalhost_TheIndexItsDataAndScript()
        Dim form = MainWindow.Form
        Dim index As String = Nothing
        For attempt = 1 To 20
            Try
                index = HttpGet("index")
                Exit For
            Catch ex As AggregateException When TypeOf ex.InnerException Is SocketException
                Threading.Thread.Sleep(250)
            End Try
        Next
        Assert.StartsWith("HTTP/1.1 200", index)
        Assert.EndsWith(App.LocalizedImages.index, index)

        ' The data comes back indented, the script as it is stored.
        Dim data = HttpGet("http_root_data/")
        Assert.EndsWith(Newtonsoft.Json.Linq.JObject.Parse(App.LocalizedImages.http_root_data).ToString(), data)
        Assert.EndsWith(App.LocalizedImages.knockout_3_4_2, HttpGet("knockout-3.4.2"))

        ' Only the last segment counts, in any case; anything else gets the fixed page.
        Assert.EndsWith(App.LocalizedImages.index, HttpGet("some/where/INDEX"))
        Assert.EndsWith("<HTML><BODY>Hello, you wrong!</BODY></HTML>", HttpGet("status"))
    End Sub
End Class
