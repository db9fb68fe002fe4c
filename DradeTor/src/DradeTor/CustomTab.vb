' Extends Button with a Checked flag. Setting the flag raises CheckedChangedEvent and then draws
' or erases a small red-outlined triangle near the right edge through CreateGraphics. Such direct
' drawing is lost on repaint, so the Paint handler draws the marker again from the stored flag.
Namespace DradeTor
Public Class CustomTab
    Inherits Button

    Public Overrides Property BackColor As Color
        Get
            Return MyBase.BackColor
        End Get
        Set(ByVal value As Color)
            MyBase.BackColor = value
        End Set
    End Property

    Private _checked As Boolean
    Public Property [Checked] As Boolean
        Get
            Return _checked
        End Get
        Set(ByVal value As Boolean)
            ' The event fires on every assignment, including one that leaves the value unchanged.
            _checked = value
            OnCheckedChangedEvent(EventArgs.Empty)
            paintFlagStuff(_checked)
        End Set
    End Property


    Private Const EVENT_CHECKEDCHANGED As String = "CheckedChangedEvent"
    ''' <summary>
    ''' Indicates that the "Checked" property has been changed.
    ''' </summary>
    ''' <remarks></remarks>
    Public Custom Event CheckedChangedEvent As EventHandler
        AddHandler(ByVal value As EventHandler)
            ' Handlers are stored in the component's Events list under the string key, so every
            ' delegate added is combined under that single entry.
            Me.Events.AddHandler(EVENT_CHECKEDCHANGED, value)
        End AddHandler

        RemoveHandler(ByVal value As EventHandler)
            Me.Events.RemoveHandler(EVENT_CHECKEDCHANGED, value)
        End RemoveHandler

        RaiseEvent(ByVal sender As Object, ByVal e As EventArgs)
            CType(Me.Events(EVENT_CHECKEDCHANGED), EventHandler).Invoke(sender, e)
        End RaiseEvent
    End Event

    ''' <summary>
    ''' Indicates that the "Checked" property has been changed.
    ''' </summary>
    ''' <param name="e">The EventArgs to raise the event with. See System.EventArgs for more information.</param>
    ''' <remarks></remarks>
    Protected Overridable Sub OnCheckedChangedEvent(ByVal e As EventArgs)
        ' TryCast yields Nothing when no handler has been added, so raising the event with no
        ' subscribers does nothing.
        Dim handler As EventHandler = TryCast(Me.Events(EVENT_CHECKEDCHANGED), EventHandler)
        If handler IsNot Nothing Then
            handler.Invoke(Me, e)
        End If
    End Sub

    Public Sub New()
        BackColor = Color.Gainsboro
    End Sub


    ''' <summary>
    ''' With Width 80 and Height 24, the triangle's tip is at (70, 11) and its base runs from (76,
    ''' 7) to (76, 15). The erase branch clears the 8 x 10 rectangle at (70, 7) that covers it,
    ''' using BackColor.
    ''' </summary>
    Private Sub paintFlagStuff(cond As Boolean)
        Dim dist As Integer = 6
        If cond Then
            Using graphic = Me.CreateGraphics
                Dim pt1 As New Point(Width - 4 - dist, CInt(Height / 2 - 1))
                Dim pt2 As New Point(Width - 4, CInt(Height / 2 - 1 - 4))
                Dim pt3 As New Point(Width - 4, CInt(Height / 2 - 1 + 4))
                Dim APoint As Point() = {pt1, pt2, pt3}
                graphic.FillPolygon(SystemBrushes.Window, APoint)
                Using redPen As New Pen(Color.Red, 1)
                    graphic.DrawPolygon(redPen, APoint)
                End Using
            End Using
        Else
            Using g As Graphics = Me.CreateGraphics(), clipRegion As New Region(New Rectangle( _
                  New Point(Me.Width - 4 - dist, CInt(Height / 2 - 1 - 4)), New Size(8, 10)))
                g.Clip = clipRegion
                g.Clear(BackColor)
            End Using
        End If
    End Sub


    Private Sub CustomTab_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Me.Paint
        paintFlagStuff(_checked)
    End Sub
End Class
End Namespace
