' Draws a battery gauge as a colored Panel over the picture box picboxBatterySchem, sized by fixed
' ratios of that box and shortened from the left to match BatteryLevel. Load and the picture box's
' SizeChanged handler rebuild the panel, record its full position and width in offset and
' initialSize, then reassign the stored level so the setter redraws it. Charging narrows the
' picture box to make room for a lightning image on its right, or removes the image and re-docks
' the box.
Option Compare Text

Namespace DradeTor
Public Class BatteryIndicator

    ''' <summary>
    ''' With a 120 x 55 picture box these divisors give a panel at (16, 6) measuring 100 x 44.
    ''' </summary>
    Private Const LeftOffsetRatio As Double = 7.5
    Private Const TopOffsetRatio As Double = 9.166
    Private Const WidthRatio As Double = 1.2
    Private Const HeightRatio As Double = 1.25


    Public Property BatteryLevel_OK_Color As Color = Color.LimeGreen
    Public Property BatteryLevel_Low_Color As Color = Color.Red
    Public Property BatteryLevel_Very_Low_Color As Color = Color.Red

    Private _batteryLevel As UInteger
    Public Property BatteryLevel As UInteger
        Get
            Return _batteryLevel
        End Get
        Set(batLevelValue As UInteger)
            If batLevelValue > 100 Then
                batLevelValue = 100
            ElseIf batLevelValue < 0 Then
                batLevelValue = 0
            End If
            _batteryLevel = batLevelValue
            Dim newColor As Color
            ' Below 20 takes the very-low color, 20 to 39 the low color, and 40 and up the OK
            ' color.
            If _batteryLevel < 20 Then
                newColor = BatteryLevel_Very_Low_Color
            ElseIf _batteryLevel < 40 Then
                newColor = BatteryLevel_Low_Color
            Else
                newColor = BatteryLevel_OK_Color
            End If
            ' The target span reduces to initialSize.Width, so the bar is that percentage of the
            ' full panel: a level of 50 with a full width of 100 gives 50 pixels.
            Dim newWidth As Integer = ConvertRange(0, 100, 0, _
                        picboxBatterySchem.Width - offset.X - (picboxBatterySchem.Width - initialSize.Width - offset.X), _
                        _batteryLevel)
            ' Before Load adds the panel, only _batteryLevel is kept; Load reassigns it later so
            ' it gets drawn.
            If Me.Controls.OfType(Of Panel).Count > 0 Then

                Me.Controls.OfType(Of Panel).First.Width = newWidth
                ' X reduces to offset.X + initialSize.Width - newWidth, which keeps the right edge
                ' fixed: with offset.X 16, a full width of 100 and a 50-pixel bar, X is 66.
                Me.Controls.OfType(Of Panel).First.Location = New Point( _
                                                                picboxBatterySchem.Width - _
                                                                Me.Controls.OfType(Of Panel).First.Width - _
                                                                (picboxBatterySchem.Width - initialSize.Width - offset.X), offset.Y)
                Me.Controls.OfType(Of Panel).First.BackColor = newColor
            End If
        End Set
    End Property

    Private _charging As Boolean
    Public Property Charging As Boolean
        Get
            Return _charging
        End Get
        Set(value As Boolean)
            ' Only an actual change acts, so setting the same value twice adds no second lightning
            ' image.
            If _charging <> value Then
                _charging = value
                If _charging Then
                    Dim oldSize As Size = picboxBatterySchem.Size
                    picboxBatterySchem.Dock = DockStyle.None
                    ' Undocking lets the explicit size hold; dividing by 1.3 turns a width of 130
                    ' into 100. The resize raises the picture box's SizeChanged, which refits the
                    ' panel before AddThunder reads the new width.
                    picboxBatterySchem.Size = New Size(CInt(oldSize.Width / 1.3), oldSize.Height)
                    AddThunder()
                Else
                    RemoveThunder()
                    ' Re-docking resizes the picture box, and its SizeChanged handler rebuilds the
                    ' panel for the new size at the current level.
                    picboxBatterySchem.Dock = DockStyle.Fill
                End If
            End If
        End Set
    End Property

    Private Sub AddThunder()
        Dim thunder As New PictureBox
        thunder.Image = Global.App.LocalizedImages.charging_thunder_vertical
        thunder.SizeMode = PictureBoxSizeMode.StretchImage
        thunder.Size = New Size((Me.Width - picboxBatterySchem.Width), Me.Height)
        thunder.Location = New Point(picboxBatterySchem.Width, 0)
        thunder.Name = "thunder"
        Me.Controls.Add(thunder)
        thunder.BringToFront()
    End Sub

    Private Sub RemoveThunder()
        If Me.Controls.OfType(Of PictureBox).Count > 0 Then
            ' Walks backward because each removal shortens the sequence that OfType re-enumerates,
            ' which would shift later indexes.
            For i As Integer = Me.Controls.OfType(Of PictureBox).Count - 1 To 0 Step -1
                If Me.Controls.OfType(Of PictureBox).ElementAt(i).Name = "thunder" Then
                    Dim thunder As PictureBox = Me.Controls.OfType(Of PictureBox).ElementAt(i)
                    Me.Controls.Remove(thunder)
                    If thunder.Image IsNot Nothing Then thunder.Image.Dispose()
                    thunder.Dispose()
                End If
            Next

        End If
    End Sub


    Public Sub New()
        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.

    End Sub
    ''' <summary>
    ''' Maps the value linearly from one range to the other; CInt rounds halves to even, so 2.5
    ''' becomes 2 and 3.5 becomes 4.
    ''' </summary>
    Public Shared Function ConvertRange(originalStart As Double, originalEnd As Double, _
                                 newStart As Double, newEnd As Double, value As Double) As Integer

        Dim scale As Double = (newEnd - newStart) / (originalEnd - originalStart)
        Return CInt((newStart + ((value - originalStart) * scale)))
    End Function

    Dim offset As System.Drawing.Point
    Dim initialSize As System.Drawing.Size
    ''' <summary>
    ''' Runs once; the final reassignment draws any level that was set before the panel existed.
    ''' </summary>
    Private Sub BatteryIndicator_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim pnl = New Panel
        pnl.Size = New Size(CInt(picboxBatterySchem.Size.Width / WidthRatio), _
                            CInt(picboxBatterySchem.Size.Height / HeightRatio))
        pnl.Location = New Point(CInt(picboxBatterySchem.Size.Width / LeftOffsetRatio), _
                                 CInt(picboxBatterySchem.Size.Height / TopOffsetRatio))
        pnl.BackColor = Color.LimeGreen
        Controls.Add(pnl)
        pnl.BringToFront()
        offset = pnl.Location
        initialSize = pnl.Size
        BatteryLevel = _batteryLevel

    End Sub
    Private Sub BatteryIndicator_SizeChanged(sender As Object, e As EventArgs) Handles Me.SizeChanged

    End Sub

    Dim sizeFactor As System.Drawing.Size
    Dim locFactor As System.Drawing.Point
    ''' <summary>
    ''' Repeats the Load layout for the new size and then reapplies the level, which replaces the
    ''' LimeGreen set here with the color for that level.
    ''' </summary>
    Private Sub picboxBatterySchem_SizeChanged(sender As System.Object, e As System.EventArgs) Handles picboxBatterySchem.SizeChanged
        If Me.Controls.OfType(Of Panel).Count > 0 Then
            Dim pnl = Me.Controls.OfType(Of Panel).First

            If Not pnl Is Nothing Then
                pnl.Size = New Size(CInt(picboxBatterySchem.Size.Width / WidthRatio), _
                                    CInt(picboxBatterySchem.Size.Height / HeightRatio))
                pnl.Location = New Point(CInt(picboxBatterySchem.Size.Width / LeftOffsetRatio), _
                                         CInt(picboxBatterySchem.Size.Height / TopOffsetRatio))
                pnl.BackColor = Color.LimeGreen
                offset = pnl.Location
                initialSize = pnl.Size
                BatteryLevel = _batteryLevel
            End If
        End If

    End Sub
End Class
End Namespace
