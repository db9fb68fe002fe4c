' Collects a Wi-Fi password for the access point named in the constructor and exposes the outcome
' through public fields that the caller reads after the form closes. Connect stores the typed text
' and sets closedByConnect, while the close button sets closedByX. The Closing handler cancels any
' close unless one of those flags is set. Button texts are chosen by language on load.
Option Compare Text

Namespace DradeTor
Public Class frmWifiEnterPass
    ''' <summary>
    ''' Set only by Connect, so after a closedByX exit it keeps its earlier value.
    ''' </summary>
    Public enteredPass As String
    Public closedByX As Boolean
    Public closedByConnect As Boolean
    Sub New(ByVal _targetAPname As String)

        ' 設計工具需要此呼叫。
        InitializeComponent()

        ' 在 InitializeComponent() 呼叫之後加入 Setup 程式碼。
        lblWifiPassTargetApName.Text = _targetAPname
    End Sub
    Private Sub frmWifiEnterPass_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Enter Then
            ' Sends Enter through the Connect button so the same flag and close path runs.
            btnConnect.PerformClick()
        End If
    End Sub
    Private Sub btnConnect_Click(sender As Object, e As EventArgs) Handles btnConnect.Click
        enteredPass = txtoskWifiPassword.Text
        closedByConnect = True
        Me.Close()
    End Sub

    Private Sub chkRevealPass_CheckedChanged(sender As Object, e As EventArgs) Handles chkRevealPass.CheckedChanged
        If chkRevealPass.Checked Then
            ' A zero char turns masking off and shows the text.
            txtoskWifiPassword.PasswordChar = ChrW(0)
        Else
            txtoskWifiPassword.PasswordChar = "*"c
        End If
    End Sub

    Private Sub btnClose_Click(sender As Object, e As EventArgs) Handles btnClose.Click
        closedByX = True
        Me.Close()
    End Sub

    Private Sub frmWifiEnterPass_Closing(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles Me.Closing
        ' Other closes, such as the system close command, are cancelled.
        If Not (closedByX Or closedByConnect) Then
            e.Cancel = True
        End If
    End Sub

    Private Sub frmWifiEnterPass_Load(sender As Object, e As EventArgs) Handles Me.Load
        ' For any other language, the designer texts remain.
        Select Case Global.App.SettingsModule.Settings.Language
            Case ENGLISH
                Load_English()
            Case GREEK
                Load_Greek()
            Case NORWEGIAN
                Load_Norwegian()
        End Select
    End Sub

    Private Sub Load_English()
        lblWifiPassTitle.Text = Global.App.LocalizedStrings.password
        btnConnect.Text = Global.App.LocalizedStrings.connect
    End Sub

    Private Sub Load_Greek()
        lblWifiPassTitle.Text = Global.App.GreekResources.password
        btnConnect.Text = Global.App.GreekResources.connect
    End Sub

    Private Sub Load_Norwegian()
        lblWifiPassTitle.Text = Global.App.NorwegianStrings.password
        btnConnect.Text = Global.App.NorwegianStrings.connect
    End Sub
End Class
End Namespace
