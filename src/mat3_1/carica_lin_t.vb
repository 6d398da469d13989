Namespace mat3_1
Module carica_lin_t
    ''' <summary>
    ''' Fills slots 1 to 10 of lin_t with new PictureBox controls and leaves slot 0 untouched, so
    ''' lin_t must already hold at least eleven elements.
    ''' </summary>
    Public Sub carica_10lin()
        lin_t(1) = New PictureBox
        f.Controls.Add(lin_t(1))
        lin_t(2) = New PictureBox
        f.Controls.Add(lin_t(2))
        lin_t(3) = New PictureBox
        f.Controls.Add(lin_t(3))
        lin_t(4) = New PictureBox
        f.Controls.Add(lin_t(4))
        lin_t(5) = New PictureBox
        f.Controls.Add(lin_t(5))
        lin_t(6) = New PictureBox
        f.Controls.Add(lin_t(6))
        lin_t(7) = New PictureBox
        f.Controls.Add(lin_t(7))
        lin_t(8) = New PictureBox
        f.Controls.Add(lin_t(8))
        lin_t(9) = New PictureBox
        f.Controls.Add(lin_t(9))
        lin_t(10) = New PictureBox
        f.Controls.Add(lin_t(10))
        ' Hides all ten boxes only after every one has been added, so none shows until other code
        ' sets Visible again.
        For a = 1 To 10
            lin_t(a).visible = False
        Next
    End Sub
End Module
End Namespace
