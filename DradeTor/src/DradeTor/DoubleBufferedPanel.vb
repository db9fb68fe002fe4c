Namespace DradeTor
''' <summary>
''' Panel that paints through a back buffer, so it does not flicker while it or its children are
''' redrawn or moved.
''' </summary>
Public Class DoubleBufferedPanel
    Inherits Panel

    Public Sub New()
        Me.DoubleBuffered = True
        Me.SetStyle(ControlStyles.OptimizedDoubleBuffer Or ControlStyles.AllPaintingInWmPaint Or ControlStyles.UserPaint, True)
        Me.UpdateStyles()
    End Sub

End Class
End Namespace

Namespace DradeTor.UserInterface
''' <summary>
''' The same panel under the name some declarations use.
''' </summary>
Public Class DoubleBufferedPanel
    Inherits DradeTor.DoubleBufferedPanel
End Class
End Namespace
