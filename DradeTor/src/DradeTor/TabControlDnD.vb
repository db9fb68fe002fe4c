' Turns a TabControl into one where the user can reorder tabs by dragging them with the left mouse
' button. Mouse-down records the selected tab as the drag source. Mouse-move shows a pan cursor
' pointing toward the tab under the pointer. Mouse-up moves the source page next to that tab. The
' three handlers share _SourceTabPage, which mouse-up clears on every release.
Namespace DradeTor
Public Class TabControlDnD
    Inherits TabControl

    ''' <summary>
    ''' Holds the tab being dragged, from left mouse-down until mouse-up; Nothing means no drag is
    ''' in progress.
    ''' </summary>
    Private _SourceTabPage As TabPage = Nothing

    Protected Overrides Sub OnMouseDown(ByVal e As MouseEventArgs)

        If (e.Button = Windows.Forms.MouseButtons.Left) Then

            If (MyBase.SelectedTab Is Nothing = False) Then

                Dim itemRect As Rectangle = MyBase.GetTabRect(MyBase.SelectedIndex)

                ' A source is recorded only when the selected tab has a non-empty header
                ' rectangle, so a hidden or unlaid-out header starts no drag.
                If (itemRect.IsEmpty = False) Then

                    _SourceTabPage = MyBase.SelectedTab

                End If

            End If

        End If

        MyBase.OnMouseDown(e)

    End Sub

    Protected Overrides Sub OnMouseMove(ByVal e As MouseEventArgs)

        ' Feedback is shown only while the left button is held and a drag source exists; otherwise
        ' the cursor is reset to the default.
        If ((e.Button = Windows.Forms.MouseButtons.Left) AndAlso (_SourceTabPage Is Nothing) = False) Then

            Dim destinationTabPage As TabPage = GetTabPage(e.X, e.Y)

            If (destinationTabPage Is Nothing = False) Then

                MyBase.GetTabRect(Me.TabPages.IndexOf(destinationTabPage))

                ' Indices are compared: a target to the left gives PanWest, a target to the right
                ' gives PanEast, and the source's own header gives the default cursor.
                If (Me.TabPages.IndexOf(destinationTabPage) < Me.TabPages.IndexOf(_SourceTabPage)) Then

                    MyBase.Cursor = Windows.Forms.Cursors.PanWest

                ElseIf (Me.TabPages.IndexOf(destinationTabPage) > Me.TabPages.IndexOf(_SourceTabPage)) Then

                    MyBase.Cursor = Windows.Forms.Cursors.PanEast

                Else

                    MyBase.Cursor = Windows.Forms.Cursors.Default

                End If

            Else

                ' The pointer is outside every tab header, so a drop here will do nothing.
                Me.Cursor = Cursors.No

            End If

        Else

            Me.Cursor = Cursors.Default

        End If

        MyBase.OnMouseMove(e)

    End Sub

    Protected Overrides Sub OnMouseUp(ByVal e As MouseEventArgs)

        If ((e.Button = Windows.Forms.MouseButtons.Left) AndAlso (_SourceTabPage Is Nothing) = False) Then

            Dim DestinationTabPage As TabPage = GetTabPage(e.X, e.Y)

            If (DestinationTabPage Is Nothing = False) Then

                If (DestinationTabPage.Equals(_SourceTabPage) = False) Then

                    MyBase.GetTabRect(MyBase.TabPages.IndexOf(DestinationTabPage))

                    ' For a move to the left, removing the source, which lies after the target,
                    ' leaves the target's index unchanged. Example with tabs A B C D, dragging D
                    ' onto B: removing D gives A B C, B is at 1, and inserting at 1 gives A D B C.
                    If (MyBase.TabPages.IndexOf(DestinationTabPage) < MyBase.TabPages.IndexOf(_SourceTabPage)) Then

                        MyBase.TabPages.Remove(_SourceTabPage)

                        MyBase.TabPages.Insert(MyBase.TabPages.IndexOf(DestinationTabPage), _SourceTabPage)

                        MyBase.SelectedTab = _SourceTabPage

                    ElseIf (MyBase.TabPages.IndexOf(DestinationTabPage) > MyBase.TabPages.IndexOf(_SourceTabPage)) Then

                        ' For a move to the right, removing the source shifts the target down by
                        ' one, so the source is inserted after the target's new index. Example
                        ' with A B C D, dragging A onto C: removing A gives B C D, C is at 1, and
                        ' inserting at 2 gives B C A D.
                        MyBase.TabPages.Remove(_SourceTabPage)

                        MyBase.TabPages.Insert((MyBase.TabPages.IndexOf(DestinationTabPage) + 1), _SourceTabPage)

                        MyBase.SelectedTab = _SourceTabPage

                    End If

                End If

            End If

        End If

        ' The drag state is cleared on every mouse-up, whatever the button or drop point, so a
        ' stale source never carries into the next click.
        _SourceTabPage = Nothing

        MyBase.Cursor = Cursors.Default

        MyBase.OnMouseUp(e)

    End Sub

    ''' <summary>
    ''' Checks the header rectangles in tab order and returns the first one that contains the point,
    ''' or Nothing when the point lies on no header.
    ''' </summary>
    Private Function GetTabPage(ByVal x As Integer, ByVal y As Integer) As TabPage

        For i As Integer = 0 To MyBase.TabPages.Count - 1

            If (MyBase.GetTabRect(i).Contains(x, y) = True) Then Return MyBase.TabPages(i)

        Next

        Return Nothing

    End Function

End Class
End Namespace
