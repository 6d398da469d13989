' Fills st(1) through st(20) with new PictureBox controls, puts each one on f, and then sets all
' twenty invisible. This matches the routine for s1_t but works on the st array, whose upper bound
' must be at least 20. Index 0 is left untouched.
Namespace mat3_1
Module carica_st


    Public Sub carica_20s()

        ' Each box is created, then added to f before the next one, so f's control order follows
        ' the index order 1 to 20.
        st(1) = New PictureBox
        f.Controls.Add(st(1))

        st(2) = New PictureBox
        f.Controls.Add(st(2))

        st(3) = New PictureBox
        f.Controls.Add(st(3))

        st(4) = New PictureBox
        f.Controls.Add(st(4))

        st(5) = New PictureBox
        f.Controls.Add(st(5))

        st(6) = New PictureBox
        f.Controls.Add(st(6))

        st(7) = New PictureBox
        f.Controls.Add(st(7))

        st(8) = New PictureBox
        f.Controls.Add(st(8))

        st(9) = New PictureBox
        f.Controls.Add(st(9))

        st(10) = New PictureBox
        f.Controls.Add(st(10))

        st(11) = New PictureBox
        f.Controls.Add(st(11))

        st(12) = New PictureBox
        f.Controls.Add(st(12))

        st(13) = New PictureBox
        f.Controls.Add(st(13))

        st(14) = New PictureBox
        f.Controls.Add(st(14))

        st(15) = New PictureBox
        f.Controls.Add(st(15))

        st(16) = New PictureBox
        f.Controls.Add(st(16))

        st(17) = New PictureBox
        f.Controls.Add(st(17))

        st(18) = New PictureBox
        f.Controls.Add(st(18))

        st(19) = New PictureBox
        f.Controls.Add(st(19))

        st(20) = New PictureBox
        f.Controls.Add(st(20))

        ' Boxes are hidden only after all of them have been added, so they exist on f but are not
        ' shown.
        For a = 1 To 20


            st(a).visible = False

        Next

    End Sub
End Module
End Namespace
