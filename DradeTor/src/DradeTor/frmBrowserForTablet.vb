' Form that shows a web page in an embedded WebBrowser. It navigates to the URL on construction
' and can replace the title label text. A navigation error is shown as a toast and written to the
' error log instead of being thrown.
Imports App

Namespace DradeTor
Public Class frmBrowserForTablet

    Public Sub New(ByVal urlToOpen As String, Optional formTitle As String = Nothing)
        InitializeComponent()
        ' Must follow InitializeComponent, which creates WebBrowser1 and the title label.
        Navigate(urlToOpen)
        If formTitle IsNot Nothing Then
            lblTabletBrowserTitle.Text = formTitle
        End If
    End Sub

    Private Sub Navigate(ByVal url As String)
        Try
            WebBrowser1.Navigate(url)
        Catch ex As Exception
            FrmMain.ShowToast(ex.Message)
            EventTextMapper.LogWriter1.WriteToErrorsLog(My.Strings.UnknownType_Str, ex.Message + vbCrLf + ex.StackTrace)
        End Try
    End Sub

    Private Sub btnClose_Click(sender As Object, e As EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub
End Class
End Namespace
