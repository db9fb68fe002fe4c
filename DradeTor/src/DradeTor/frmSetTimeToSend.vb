' Lets the user pick a whole-second delay between 1 and 240, starting at 5, shown on a label such
' as "5S". The caller reads PressedSend after the form closes to see whether Send or Close was
' pressed, and reads TTS_Converted for the chosen value.
Namespace DradeTor
Public Class frmSetTimeToSend

    Private _TTS As Integer = 5
    Private _PressedSend As Boolean
    ''' <summary>
    ''' The / operator yields a Double, so a value of 5 comes back as the text "5".
    ''' </summary>
    Public ReadOnly Property TTS_Converted() As String
        Get
            Return (_TTS / 1).ToString()
        End Get

    End Property

    Public Property PressedSend() As Boolean
        Get
            Return _PressedSend
        End Get
        Set(ByVal value As Boolean)
            _PressedSend = value
        End Set
    End Property

    Private Sub frm_Load(sender As Object, e As EventArgs) Handles Me.Load
        lblSetTimeToSendTitle.Text = Global.App.EventTextMapper.frmTimeToSendTitle
        btnSetTimeToSend_Send.Text = Global.App.EventTextMapper.frmTimeToSendBtn
        lblSetTimeToSendValue.Text = _TTS & "S"

    End Sub
    Private Sub btnSetTimeToSendIncrease_Click(sender As Object, e As EventArgs) Handles btnSetTimeToSendIncrease.Click
        ' Caps the value at 240: from 239 one press gives 240, after which this check fails.
        If _TTS <= 239 Then
            TTS(_TTS + 1)
        End If

    End Sub
    Private Sub btnSetTimeToSendDecrease_Click(sender As Object, e As EventArgs) Handles btnSetTimeToSendDecrease.Click
        ' Keeps the value at 1 or more.
        If _TTS >= 2 Then
            TTS(_TTS - 1)
        End If

    End Sub
    ''' <summary>
    ''' Every change goes through here so the label always matches _TTS.
    ''' </summary>
    Private Sub TTS(ByVal T As Integer)
        _TTS = T
        lblSetTimeToSendValue.Text = _TTS & "S"

    End Sub
    Private Sub btnSetTimeToSendClose_Click(sender As Object, e As EventArgs) Handles btnSetTimeToSendClose.Click
        ' Closing this way leaves PressedSend False, the same as its default.
        PressedSend = False
        Me.Close()
    End Sub

    Private Sub btnSetTimeToSend_Send_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnSetTimeToSend_Send.Click
        PressedSend = True
        Me.Close()
    End Sub

End Class
End Namespace
