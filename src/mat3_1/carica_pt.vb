Namespace mat3_1
Module carica_pt
    ''' <summary>
    ''' Builds the fifty pictures pt(1) to pt(50), added to f and hidden. A press, a move or a
    ''' release on pt(N) records source "im", slot N and the picture's Left and Top, then calls
    ''' ritorno, as the ct and lt handlers do.
    ''' </summary>
    Public Sub carica_50picturebox()
        For a = 1 To 50
            Dim pc As New PictureBox With {.Visible = False}
            f.Controls.Add(pc)
            pt(a) = pc
            AddHandler pc.MouseDown, AddressOf im_mousedown
            AddHandler pc.MouseMove, AddressOf im_mousemove
            AddHandler pc.MouseUp, AddressOf im_mouseup
        Next
    End Sub
    Private Sub im_mousedown(sender As Object, e As MouseEventArgs)
        im_evento(sender, e, "mousedown")
    End Sub
    Private Sub im_mousemove(sender As Object, e As MouseEventArgs)
        im_evento(sender, e, "mousemove")
    End Sub
    Private Sub im_mouseup(sender As Object, e As MouseEventArgs)
        im_evento(sender, e, "mouseup")
    End Sub
    Private Sub im_evento(sender As Object, e As MouseEventArgs, evento As String)
        Dim buto As Integer
        If e.Button = MouseButtons.Left Then buto = 1
        If e.Button = MouseButtons.Right Then buto = 2
        memorizza(True, buto, "im", Array.IndexOf(pt, sender), sender.left, sender.top, , , , , , , evento)
        ritorno()
    End Sub
End Module
End Namespace
