''' <summary>
''' A label the user drags with the mouse inside its parent; its Location follows the pointer.
''' The layout windows read Location back to store each field's position.
''' </summary>
Public Class MyMoveabilityLabel
    Inherits System.Windows.Forms.Label
    Dim drag As Boolean
    Dim mousex As Integer
    Dim mousey As Integer

    Protected Overrides Sub OnMouseDown(ByVal e As System.Windows.Forms.MouseEventArgs)
        MyBase.OnMouseDown(e)
        If e.Button = MouseButtons.Left Then
            drag = True
            mousex = e.X
            mousey = e.Y
        End If
    End Sub

    Protected Overrides Sub OnMouseMove(ByVal e As System.Windows.Forms.MouseEventArgs)
        MyBase.OnMouseMove(e)
        If drag Then
            Me.Left = Me.Left + e.X - mousex
            Me.Top = Me.Top + e.Y - mousey
        End If
    End Sub

    Protected Overrides Sub OnMouseUp(ByVal e As System.Windows.Forms.MouseEventArgs)
        MyBase.OnMouseUp(e)
        drag = False
    End Sub
End Class
