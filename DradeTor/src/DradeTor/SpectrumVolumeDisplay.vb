' Shows a signal level in dBm on the progress bar pBar, mapping -100 to -20 dBm onto 0 to 100.
' Each Volume assignment records the raw value and moves the bar. When the value beats the highest
' so far, held in maxVolume, it also moves lblTopLine to that height. AverageVolume moves the
' tlpAvg label group the same way, and ResetDisplayToDefault returns the markers to the bottom and
' hides them.
Imports System.Windows

Namespace DradeTor
Public Class SpectrumVolumeDisplay

    Dim maxVolume As Integer
    Private _realDbm As Integer
    Public ReadOnly Property realDbm As Integer
        Get
            Return _realDbm
        End Get
    End Property


#Region "RESET DISPLAY"

    Sub New()
        InitializeComponent()
    End Sub

    Private Sub SpectrumVolumeDisplay_Load(sender As Object, e As EventArgs) Handles Me.Load
        maxVolume = -10000
    End Sub

#End Region


#Region "VALUES RECEIVED"
    Public Property Volume As Integer
        Get
            Return pBar.Value
        End Get
        Set(value As Integer)
            ' Zero or positive readings are replaced by -10000, which maps below the range and
            ' shows as an empty bar.
            If value >= 0 Then value = -10000
            _realDbm = value
            pBar.Value = ValueIn_0_100_Range(value)
            If Not tlpAvg.Visible Then
                tlpAvg.Visible = True
            End If
            If value > maxVolume Then
                maxVolume = value
                PositionLineOnMaxValue()
            End If
        End Set
    End Property

    Private _averageVolume As Integer
    Public Property AverageVolume As Integer
        Get
            Return _averageVolume
        End Get
        Set(value As Integer)
            _averageVolume = value
            PositionAverage()
        End Set
    End Property

#End Region

#Region "MOVE AVERAGE LABEL AND LINE IN POSITION"

    Private Sub PositionAverage()
        Dim newYPos As Integer
        Dim newTlpLocation As New System.Drawing.Point
        Dim oldTlpLocation As New System.Drawing.Point
        oldTlpLocation = tlpAvg.Location
        lblAvg.Text = CStr(_averageVolume)
        newYPos = pBarValue_To_TlpMaxLocationY(ValueIn_0_100_Range(_averageVolume))
        newTlpLocation = New Point(oldTlpLocation.X, newYPos)
        tlpAvg.Location = newTlpLocation
    End Sub

    Private Sub PositionLineOnMaxValue()
        Dim newYPos As Integer
        Dim newlblTopLineLocation As New System.Drawing.Point
        Dim oldlblTopLineLocation As New System.Drawing.Point
        oldlblTopLineLocation = lblTopLine.Location
        newYPos = pBarValue_To_lblTopLineLocationY(ValueIn_0_100_Range(maxVolume))
        newlblTopLineLocation = New Point(oldlblTopLineLocation.X, newYPos)
        lblTopLine.Location = newlblTopLineLocation
        If Not lblTopLine.Visible Then
            lblTopLine.Visible = True
        End If
    End Sub


    ''' <summary>
    ''' The scale is 100 / 80 = 1.25. For example, -60 dBm gives 50; -110 gives -12.5, which rounds
    ''' to -12 and is clamped to 0; and -10 gives 112.5, which rounds to 112 and is clamped to 100.
    ''' </summary>
    Public Function ValueIn_0_100_Range(x As Integer) As Integer
        Dim retInt As Integer
        Dim auxInt As Integer
        Dim originalStart As Integer = -100
        Dim originalEnd As Integer = -20
        Dim newStart As Integer = 0
        Dim newEnd As Integer = 100
        auxInt = ConvertRange(originalStart, originalEnd, newStart, newEnd, x)
        If auxInt > 100 Then
            retInt = 100
        ElseIf auxInt < 0 Then
            retInt = 0
        Else
            retInt = auxInt
        End If
        Return retInt
    End Function
    ''' <summary>
    ''' Turns a 0 to 100 value into a Y position that puts the marker's bottom at that height above
    ''' the control's bottom. With pBar.Height 200, a control height of 220 and tlpAvg height 20, a
    ''' value of 50 gives |100 - 220| - 20 = 100.
    ''' </summary>
    Public Function pBarValue_To_TlpMaxLocationY(x As Integer) As Integer
        Dim originalStart As Integer = 0
        Dim originalEnd As Integer = 100
        Dim newStart As Integer = 0
        Dim newEnd As Integer = pBar.Height
        Return Math.Abs(ConvertRange(originalStart, originalEnd, newStart, newEnd, x) - Me.Height) - tlpAvg.Height
    End Function
    Public Function pBarValue_To_lblTopLineLocationY(x As Integer) As Integer
        Dim originalStart As Integer = 0
        Dim originalEnd As Integer = 100
        Dim newStart As Integer = 0
        Dim newEnd As Integer = pBar.Height
        Return Math.Abs(ConvertRange(originalStart, originalEnd, newStart, newEnd, x) - Me.Height) - lblTopLine.Height
    End Function
    Public Function ConvertRange(originalStart As Integer, originalEnd As Integer, _
                      newStart As Integer, newEnd As Integer, value As Integer) _
                       As Integer
        Dim scale As Double = CType((newEnd - newStart), Double) / _
                              (originalEnd - originalStart)
        Return CInt((newStart + ((value - originalStart) * scale)))
    End Function
#End Region


    Public Sub ResetDisplayToDefault()
        maxVolume = -10000
        AverageVolume = -10000
        ' This value exceeds maxVolume, so the setter moves the top line and makes both markers
        ' visible; the two hides must therefore come after it.
        Volume = -9999
        tlpAvg.Visible = False
        lblTopLine.Visible = False
    End Sub



End Class

Public Class VerticalProgressBar
    Inherits ProgressBar
    ''' <summary>
    ''' Adds style bit &amp;H4 to the window style that the native control is created with, so the
    ''' bit takes effect at creation.
    ''' </summary>
    Protected Overrides ReadOnly Property CreateParams() As CreateParams
        Get
            Dim cp As CreateParams = MyBase.CreateParams
            cp.Style = cp.Style Or &H4
            Return cp
        End Get
    End Property
End Class
End Namespace
