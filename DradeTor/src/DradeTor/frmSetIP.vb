' Shows a dialog that builds an IPv4 address from a preset first part in a combo box and three
' typed parts, then checks it with EventTextMapper.TryParseIPv4. On success it stores the result
' in GivenIP, sets ClosedSuccessfully and closes. The Closing handler cancels every close unless
' btnClose or a successful Go has set its flag first. The caller reads GivenIP only when
' ClosedSuccessfully is True.
Option Compare Text
Imports System.ComponentModel
Imports App
Namespace DradeTor
Public Class frmSetIP


    ''' <summary>
    ''' A given title is overwritten in Load when the language is English, Greek or Norwegian.
    ''' </summary>
    Sub New(Optional formTitle As String = Nothing)

        InitializeComponent()

        ' The title is applied after InitializeComponent so that it replaces the designer text.
        If formTitle IsNot Nothing Then
            lblFormTitle.Text = formTitle
        End If

    End Sub



    ''' <summary>
    ''' Set only when validation succeeds, so it stays Nothing after a cancelled dialog.
    ''' </summary>
    Public GivenIP As String
    Dim closedByX As Boolean
    Public ClosedSuccessfully As Boolean
    Private Sub btnGo_Click(sender As Object, e As EventArgs) Handles btnGo.Click
        Dim validIP As String = "0.0.0.0"
        Dim assembledIP = assembleIP()


        'check for a valid ip-adress
        Dim isValid = EventTextMapper.TryParseIPv4(assembledIP, validIP)
        ' GivenIP takes validIP, not the raw assembled text, and only on success.
        If isValid Then
            GivenIP = validIP
            ClosedSuccessfully = True
            Me.Close()
        Else
            MessageBox.Show(EventTextMapper.msgIpNotValid, EventTextMapper.titleError, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End If
    End Sub

    Private Function assembleIP() As String
        ' If nothing is selected in the combo box, SelectedItem.ToString throws; the catch then
        ' leaves this fallback as the result.
        Dim Result As String = ("0.0.0.0")
        Try
            Result = String.Format("{0}.{1}.{2}.{3}", cboxPresetIP1.SelectedItem.ToString, txtoskIP2.Text.Trim, txtoskIP3.Text.Trim, txtoskIP4.Text.Trim)
        Catch ex As Exception
        End Try

        Return Result
    End Function

    Private Sub btnClose_Click(sender As Object, e As EventArgs) Handles btnClose.Click
        closedByX = True   'dinge, die durch klicken 'x' passieren
        Me.Close()
    End Sub


    Private Sub frmSetIP_Closing(sender As Object, e As CancelEventArgs) Handles Me.Closing
        ' Alt+F4 or a Me.Close call without either flag set is cancelled here.
        If (closedByX = True) Or (ClosedSuccessfully = True) Then
            'let it close
        Else
            e.Cancel = True
        End If
    End Sub

    Private Sub frmSetIP_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Select Case SettingsModule.Settings.Language
            Case Language.English
                Load_English()
            Case Language.Greek
                Load_Greek()
            Case Language.Norwegian
                Load_Norwegian()
        End Select


        ' Selecting the first preset lets assembleIP build an address without hitting the
        ' fallback.
        If cboxPresetIP1.Items.Count > 0 Then cboxPresetIP1.SelectedIndex = 0


    End Sub

    Private Sub Load_English()
        Me.lblFormTitle.Text = LocalizedStrings.frmSetIPTitle
        Me.btnGo.Text = LocalizedStrings.navigate
    End Sub
    Private Sub Load_Greek()
        Me.lblFormTitle.Text = GreekResources.frmSetIPTitle
        Me.btnGo.Text = GreekResources.navigate
    End Sub
    Private Sub Load_Norwegian()
        Me.lblFormTitle.Text = NorwegianStrings.frmSetIPTitle
        Me.btnGo.Text = NorwegianStrings.navigate
    End Sub

    Private Sub frmSetIP_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Enter Then
            ' btnGo_Click does not read sender or e, so passing Nothing is harmless.
            btnGo_Click(Nothing, Nothing)
        End If
    End Sub

    Private Sub txtoskIP2_KeyDown(sender As Object, e As KeyEventArgs) Handles txtoskIP2.KeyDown, txtoskIP3.KeyDown
    End Sub

    Private Sub txtoskIP3_KeyDown(sender As Object, e As KeyEventArgs) Handles txtoskIP3.KeyDown
    End Sub


End Class
End Namespace
