' Builds fixed pools of hidden controls on f. Each of the four modules creates a batch of new
' controls, adds each one to f.Controls, stores it in a shared 1-based array, then loops to hide
' the whole batch. op_t gets 40 labels, p1_t and p2_t ten picture boxes each, and pat ten panels.
' The arrays and the counter a are shared, and each routine leaves a at one past its last index.
' Slot 0 of every array is never filled here, so each array needs at least 41 or 11 elements or
' the assignments throw.
Namespace mat3_1
Module carica_op_t
    ''' <summary>
    ''' Every label gets the default size and position, so until other code moves them they all sit
    ''' stacked at the form's origin. Calling this routine again creates forty new labels and
    ''' overwrites the slots, while the earlier labels stay hidden inside f.Controls.
    ''' </summary>
    Sub carica_40_label_op()
        op_t(1) = New Label

        f.Controls.Add(op_t(1))

        op_t(2) = New Label

        f.Controls.Add(op_t(2))
        op_t(3) = New Label

        f.Controls.Add(op_t(3))
        op_t(4) = New Label

        f.Controls.Add(op_t(4))
        op_t(5) = New Label

        f.Controls.Add(op_t(5))
        op_t(6) = New Label

        f.Controls.Add(op_t(6))
        op_t(7) = New Label

        f.Controls.Add(op_t(7))
        op_t(8) = New Label

        f.Controls.Add(op_t(8))
        op_t(9) = New Label

        f.Controls.Add(op_t(9))
        op_t(10) = New Label

        f.Controls.Add(op_t(10))
        op_t(11) = New Label

        f.Controls.Add(op_t(11))
        op_t(12) = New Label

        f.Controls.Add(op_t(12))
        op_t(13) = New Label

        f.Controls.Add(op_t(13))
        op_t(14) = New Label

        f.Controls.Add(op_t(14))
        op_t(15) = New Label

        f.Controls.Add(op_t(15))
        op_t(16) = New Label

        f.Controls.Add(op_t(16))
        op_t(17) = New Label

        f.Controls.Add(op_t(17))
        op_t(18) = New Label

        f.Controls.Add(op_t(18))
        op_t(19) = New Label

        f.Controls.Add(op_t(19))
        op_t(20) = New Label

        f.Controls.Add(op_t(20))
        op_t(21) = New Label

        f.Controls.Add(op_t(21))
        op_t(22) = New Label

        f.Controls.Add(op_t(22))
        op_t(23) = New Label

        f.Controls.Add(op_t(23))
        op_t(24) = New Label

        f.Controls.Add(op_t(24))
        op_t(25) = New Label

        f.Controls.Add(op_t(25))
        op_t(26) = New Label

        f.Controls.Add(op_t(26))
        op_t(27) = New Label

        f.Controls.Add(op_t(27))
        op_t(28) = New Label

        f.Controls.Add(op_t(28))
        op_t(29) = New Label

        f.Controls.Add(op_t(29))
        op_t(30) = New Label

        f.Controls.Add(op_t(30))
        op_t(31) = New Label

        f.Controls.Add(op_t(31))
        op_t(32) = New Label

        f.Controls.Add(op_t(32))
        op_t(33) = New Label

        f.Controls.Add(op_t(33))
        op_t(34) = New Label

        f.Controls.Add(op_t(34))
        op_t(35) = New Label

        f.Controls.Add(op_t(35))
        op_t(36) = New Label

        f.Controls.Add(op_t(36))
        op_t(37) = New Label

        f.Controls.Add(op_t(37))
        op_t(38) = New Label

        f.Controls.Add(op_t(38))
        op_t(39) = New Label

        f.Controls.Add(op_t(39))
        op_t(40) = New Label

        f.Controls.Add(op_t(40))
        ' New controls are visible by default, so this pass hides all forty. Do...Loop While tests
        ' after the body, so with a starting at 1 the body runs for 1 through 40 and the loop
        ' exits with a equal to 41.
        a = 1

        Do
            op_t(a).visible = False

            a = a + 1

        Loop While a <= 40
    End Sub
End Module
Module carica_p1_t
    Sub carica_10picturebox1()
        ' Each box is added to f.Controls before it is stored, so the array slot and the form's
        ' collection refer to the same instance.
        Dim pc As New PictureBox

        f.Controls.Add(pc)
        p1_t(1) = pc

        Dim pc2 As New PictureBox

        f.Controls.Add(pc2)
        p1_t(2) = pc2

        Dim pc3 As New PictureBox

        f.Controls.Add(pc3)
        p1_t(3) = pc3

        Dim pc4 As New PictureBox

        f.Controls.Add(pc4)
        p1_t(4) = pc4

        Dim pc5 As New PictureBox

        f.Controls.Add(pc5)
        p1_t(5) = pc5

        Dim pc6 As New PictureBox

        f.Controls.Add(pc6)
        p1_t(6) = pc6

        Dim pc7 As New PictureBox

        f.Controls.Add(pc7)
        p1_t(7) = pc7

        Dim pc8 As New PictureBox

        f.Controls.Add(pc8)
        p1_t(8) = pc8

        Dim pc9 As New PictureBox

        f.Controls.Add(pc9)
        p1_t(9) = pc9

        Dim pc10 As New PictureBox

        f.Controls.Add(pc10)
        p1_t(10) = pc10

        ' This is the same hiding pass as for the labels, over indexes 1 to 10. The shared a is
        ' overwritten and ends at 11.
        a = 1

        Do
            p1_t(a).visible = False

            a = a + 1

        Loop While a <= 10
    End Sub
End Module
Module carica_p2_t
    Sub carica_10picturebox2()
        Dim pc As New PictureBox

        f.Controls.Add(pc)
        p2_t(1) = pc

        Dim pc2 As New PictureBox

        f.Controls.Add(pc2)
        p2_t(2) = pc2

        Dim pc3 As New PictureBox

        f.Controls.Add(pc3)
        p2_t(3) = pc3

        Dim pc4 As New PictureBox

        f.Controls.Add(pc4)
        p2_t(4) = pc4

        Dim pc5 As New PictureBox

        f.Controls.Add(pc5)
        p2_t(5) = pc5

        Dim pc6 As New PictureBox

        f.Controls.Add(pc6)
        p2_t(6) = pc6

        Dim pc7 As New PictureBox

        f.Controls.Add(pc7)
        p2_t(7) = pc7

        Dim pc8 As New PictureBox

        f.Controls.Add(pc8)
        p2_t(8) = pc8

        Dim pc9 As New PictureBox

        f.Controls.Add(pc9)
        p2_t(9) = pc9

        Dim pc10 As New PictureBox

        f.Controls.Add(pc10)
        p2_t(10) = pc10

        ' Hides p2_t(1) to p2_t(10). Whatever value a held before is lost, and it ends at 11.
        a = 1

        Do
            p2_t(a).visible = False

            a = a + 1

        Loop While a <= 10
    End Sub
End Module
Module carica_pat
    Sub carica_10panel()
        ' Panels follow the same create, add and store order as the picture boxes. For k from 1 to
        ' 10, pat(k) ends up as the k-th panel this routine adds to f.Controls.
        Dim pc As New Panel

        f.Controls.Add(pc)
        pat(1) = pc

        Dim pc2 As New Panel

        f.Controls.Add(pc2)
        pat(2) = pc2

        Dim pc3 As New Panel

        f.Controls.Add(pc3)
        pat(3) = pc3

        Dim pc4 As New Panel

        f.Controls.Add(pc4)
        pat(4) = pc4

        Dim pc5 As New Panel

        f.Controls.Add(pc5)
        pat(5) = pc5

        Dim pc6 As New Panel

        f.Controls.Add(pc6)
        pat(6) = pc6

        Dim pc7 As New Panel

        f.Controls.Add(pc7)
        pat(7) = pc7

        Dim pc8 As New Panel

        f.Controls.Add(pc8)
        pat(8) = pc8

        Dim pc9 As New Panel

        f.Controls.Add(pc9)
        pat(9) = pc9

        Dim pc10 As New Panel

        f.Controls.Add(pc10)
        pat(10) = pc10

        ' Hides the ten panels. The loop leaves a at 11, as the other ten-control routines do.
        a = 1

        Do
            pat(a).visible = False

            a = a + 1

        Loop While a <= 10
    End Sub
End Module
End Namespace
