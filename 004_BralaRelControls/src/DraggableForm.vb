''' <summary>
''' Base of the borderless windows: pressing the left button on the form's own surface and moving
''' the mouse moves the window with it.
''' </summary>
Public Class DraggableForm
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Where the button went down, in client coordinates. The window keeps this point under the
    ''' pointer while dragging.
    ''' </summary>
    Private _DragStart As Point
    Private _Dragging As Boolean

    Protected Overrides Sub OnMouseDown(ByVal e As System.Windows.Forms.MouseEventArgs)
        MyBase.OnMouseDown(e)
        If e.Button = MouseButtons.Left Then
            _Dragging = True
            _DragStart = e.Location
        End If
    End Sub

    Protected Overrides Sub OnMouseMove(ByVal e As System.Windows.Forms.MouseEventArgs)
        MyBase.OnMouseMove(e)
        If _Dragging Then
            Me.Location = New Point(Me.Left + e.X - _DragStart.X, Me.Top + e.Y - _DragStart.Y)
        End If
    End Sub

    Protected Overrides Sub OnMouseUp(ByVal e As System.Windows.Forms.MouseEventArgs)
        MyBase.OnMouseUp(e)
        _Dragging = False
    End Sub

End Class
