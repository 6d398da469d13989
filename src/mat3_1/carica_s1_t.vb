' Creates twenty PictureBox controls in slots 1 through 20 of s1_t, adds each one to f, and then
' hides them all. Slot 0 is never used, so s1_t needs an upper bound of at least 20. The boxes sit
' on f, unseen, until other code makes them visible.
Namespace mat3_1
Module carica_s1_t


    Public Sub carica_20s1()

        ' Each box joins f.Controls as soon as it is made, so f holds it even while it is hidden.
        s1_t(1) = New PictureBox
        f.Controls.Add(s1_t(1))

        s1_t(2) = New PictureBox
        f.Controls.Add(s1_t(2))

        s1_t(3) = New PictureBox
        f.Controls.Add(s1_t(3))

        s1_t(4) = New PictureBox
        f.Controls.Add(s1_t(4))

        s1_t(5) = New PictureBox
        f.Controls.Add(s1_t(5))

        s1_t(6) = New PictureBox
        f.Controls.Add(s1_t(6))

        s1_t(7) = New PictureBox
        f.Controls.Add(s1_t(7))

        s1_t(8) = New PictureBox
        f.Controls.Add(s1_t(8))

        s1_t(9) = New PictureBox
        f.Controls.Add(s1_t(9))

        s1_t(10) = New PictureBox
        f.Controls.Add(s1_t(10))

        s1_t(11) = New PictureBox
        f.Controls.Add(s1_t(11))

        s1_t(12) = New PictureBox
        f.Controls.Add(s1_t(12))

        s1_t(13) = New PictureBox
        f.Controls.Add(s1_t(13))

        s1_t(14) = New PictureBox
        f.Controls.Add(s1_t(14))

        s1_t(15) = New PictureBox
        f.Controls.Add(s1_t(15))

        s1_t(16) = New PictureBox
        f.Controls.Add(s1_t(16))

        s1_t(17) = New PictureBox
        f.Controls.Add(s1_t(17))

        s1_t(18) = New PictureBox
        f.Controls.Add(s1_t(18))

        s1_t(19) = New PictureBox
        f.Controls.Add(s1_t(19))

        s1_t(20) = New PictureBox
        f.Controls.Add(s1_t(20))

        ' Calling this Sub again puts new boxes in the slots, while the earlier ones stay in
        ' f.Controls.
        For a = 1 To 20


            s1_t(a).visible = False

        Next


    End Sub
End Module
End Namespace
