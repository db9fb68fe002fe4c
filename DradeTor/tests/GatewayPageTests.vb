Imports System.Reflection
Imports System.Threading
Imports System.Windows.Forms
Imports App
Imports DradeTor

Public Class GatewayPageTests

    ''' <summary>
    ''' Runs the code on the UI thread; each dialog it opens goes to fill (on the UI thread), which
    ''' closes it or returns False for a message box, answered with OK. Returns the message box captions.
    ''' </summary>
    Friend Shared Function RunFilling(code As Action, fill As Func(Of Form, Boolean)) As List(Of String)
        Dim answered As New List(Of String)
        Dim pending = MainWindow.Form.BeginInvoke(code)
        Do Until pending.IsCompleted
            Thread.Sleep(100)
            For Each dialog In MainWindow.OpenForms()
                Dim d = dialog
                If d Is MainWindow.Form Then Continue For
                Try
                    If Not CBool(d.Invoke(Function() d.Visible AndAlso d.Modal)) Then Continue For
                    If Not CBool(d.Invoke(Function() fill(d))) Then
                        answered.Add(CStr(d.Invoke(Function() d.Text)))
                        d.Invoke(Sub() d.DialogResult = DialogResult.OK)
                    End If
                Catch ex As ObjectDisposedException
                End Try
            Next
        Loop
        MainWindow.Form.EndInvoke(pending)
        Return answered
    End Function

    <Fact>
    Public Sub GatewayPage_IpEnteredOnTheOtherOptionsTile_OpensThePageOfThatGateway()
        Dim title As String = Nothing
        Dim captions = RunFilling(
            Sub() GetType(Control).GetMethod("OnClick", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(MainWindow.Form.ovlOtherOptsConfigureIpGateway, {EventArgs.Empty}),
            Function(d)
                If TypeOf d Is frmSetIP Then
                    Dim f = DirectCast(d, frmSetIP)
                    f.cboxPresetIP1.SelectedItem = "10"
                    f.txtoskIP2.Text = "1" : f.txtoskIP3.Text = "2" : f.txtoskIP4.Text = " 3"
                    f.btnGo.PerformClick()
                    Return True
                ElseIf TypeOf d Is frmBrowserForTablet Then
                    Dim b = DirectCast(d, frmBrowserForTablet)
                    title = b.lblTabletBrowserTitle.Text
                    b.btnClose.PerformClick()
                    Return True
                End If
                Return False
            End Function)
        Assert.Empty(captions)
        Assert.EndsWith("IP=10.1.2.3", title)
    End Sub

    <Fact>
    Public Sub GatewayPage_SetIpForm_RefusesAnOctetOutOfRangeOrEmpty_DropsLeadingZeros_InTheProgramsLanguage()
        Dim results As New List(Of String)
        For Each octets In {({"1", "2", "999"}), ({"1", "", "3"}), ({"01", "0", "007"})}
            Dim f As frmSetIP = Nothing
            Dim captions = RunFilling(
                Sub()
                    f = New frmSetIP()
                    f.Show()
                    f.cboxPresetIP1.SelectedItem = "169"
                    f.txtoskIP2.Text = octets(0) : f.txtoskIP3.Text = octets(1) : f.txtoskIP4.Text = octets(2)
                    f.btnGo.PerformClick()
                End Sub, Function(d) False)
            results.Add(captions.Count & ":" & f.ClosedSuccessfully & ":" & f.GivenIP & ":" & f.btnGo.Text)
            MainWindow.Run(Sub() If Not f.IsDisposed Then f.btnClose.PerformClick())
        Next
        ' The form speaks the program's language (English here).
        Dim go = LocalizedStrings.navigate
        Assert.Equal({"1:False::" & go, "1:False::" & go, "0:True:169.1.0.7:" & go}, results)
    End Sub

    <Fact>
    Public Sub EmailHelpLink_OnTheTablet_OpensTheBrowserFormWithItsArticle()
        Dim form = MainWindow.Form
        Dim title As String = Nothing
        EventTextMapper.EvralorTabletManager1.IsActive = True
        Try
            Dim captions = RunFilling(
                Sub() form.lblConfigureGmail.GetType().GetMethod("OnLinkClicked", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(form.lblConfigureGmail, {New LinkLabelLinkClickedEventArgs(form.lblConfigureGmail.Links(0))}),
                Function(d)
                    If TypeOf d IsNot frmBrowserForTablet Then Return False
                    title = DirectCast(d, frmBrowserForTablet).lblTabletBrowserTitle.Text
                    DirectCast(d, frmBrowserForTablet).btnClose.PerformClick()
                    Return True
                End Function)
            Assert.Empty(captions)
        Finally
            EventTextMapper.EvralorTabletManager1.IsActive = False
        End Try
        Assert.Equal(LocalizedStrings.howToConfigEmail & ": Gmail", title)
    End Sub
End Class
