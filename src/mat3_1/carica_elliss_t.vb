' Creates ten PictureBox controls, stores them in slots 1 to 10 of elliss_t and adds each to the
' Controls collection of f, then hides all ten so none is shown when added.
Namespace mat3_1
Module carica_elliss_t
    Sub carica_10elliss()
        elliss_t(1) = New PictureBox
        f.Controls.Add(elliss_t(1))
        elliss_t(2) = New PictureBox
        f.Controls.Add(elliss_t(2))
        elliss_t(3) = New PictureBox
        f.Controls.Add(elliss_t(3))
        elliss_t(4) = New PictureBox
        f.Controls.Add(elliss_t(4))
        elliss_t(5) = New PictureBox
        f.Controls.Add(elliss_t(5))
        elliss_t(6) = New PictureBox
        f.Controls.Add(elliss_t(6))
        elliss_t(7) = New PictureBox
        f.Controls.Add(elliss_t(7))
        elliss_t(8) = New PictureBox
        f.Controls.Add(elliss_t(8))
        elliss_t(9) = New PictureBox
        f.Controls.Add(elliss_t(9))
        elliss_t(10) = New PictureBox
        f.Controls.Add(elliss_t(10))
        ' Only indices 1 to 10 are used, so elliss_t needs an upper bound of at least 10.
        For a = 1 To 10
            elliss_t(a).visible = False
        Next
    End Sub

End Module
End Namespace
