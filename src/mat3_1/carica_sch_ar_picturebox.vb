Namespace mat3_1
''' <summary>
''' The module holds one sub with no parameters and no return value. Its only effect is the writes
''' into sch_ar_picturebox, so code that indexes that array must run after the sub has been called;
''' before that, it reads whatever the slots held earlier, which is Nothing for an array never
''' written.
''' </summary>
Module carica_sch_ar_picturebox


    ''' <summary>
    ''' Builds one numbered lookup over two windows. Slots 1 to 70 map to sch_ar, and slots 101 to
    ''' 140 map to sch_ar2, so the array must allow index 140. No controls are created here. The
    ''' slots refer to the windows' own boxes, so changes made through an index appear on that
    ''' window.
    ''' </summary>
    Public Sub carica_sch_ar()

        ' For the first window the slot number equals the control's number. For example, slot 37
        ' is sch_ar.PictureBox37.
        sch_ar_picturebox(1) = sch_ar.PictureBox1
        ' Each assignment stores the reference that the name gives at the moment of the call. If
        ' sch_ar later resolves to a different window object, these slots keep pointing at the
        ' earlier boxes until this sub runs again.
        sch_ar_picturebox(2) = sch_ar.PictureBox2
        sch_ar_picturebox(3) = sch_ar.PictureBox3
        sch_ar_picturebox(4) = sch_ar.PictureBox4
        sch_ar_picturebox(5) = sch_ar.PictureBox5
        sch_ar_picturebox(6) = sch_ar.PictureBox6
        sch_ar_picturebox(7) = sch_ar.PictureBox7
        sch_ar_picturebox(8) = sch_ar.PictureBox8
        sch_ar_picturebox(9) = sch_ar.PictureBox9
        sch_ar_picturebox(10) = sch_ar.PictureBox10
        sch_ar_picturebox(11) = sch_ar.PictureBox11
        sch_ar_picturebox(12) = sch_ar.PictureBox12
        sch_ar_picturebox(13) = sch_ar.PictureBox13
        sch_ar_picturebox(14) = sch_ar.PictureBox14
        sch_ar_picturebox(15) = sch_ar.PictureBox15
        sch_ar_picturebox(16) = sch_ar.PictureBox16
        sch_ar_picturebox(17) = sch_ar.PictureBox17
        sch_ar_picturebox(18) = sch_ar.PictureBox18
        sch_ar_picturebox(19) = sch_ar.PictureBox19
        sch_ar_picturebox(20) = sch_ar.PictureBox20
        sch_ar_picturebox(21) = sch_ar.PictureBox21
        sch_ar_picturebox(22) = sch_ar.PictureBox22
        sch_ar_picturebox(23) = sch_ar.PictureBox23
        sch_ar_picturebox(24) = sch_ar.PictureBox24
        ' None of the assignments depends on another, so their order does not change the result.
        ' Running the sub twice in a row leaves the same references in the same slots.
        sch_ar_picturebox(25) = sch_ar.PictureBox25
        sch_ar_picturebox(26) = sch_ar.PictureBox26
        sch_ar_picturebox(27) = sch_ar.PictureBox27
        sch_ar_picturebox(28) = sch_ar.PictureBox28
        sch_ar_picturebox(29) = sch_ar.PictureBox29
        sch_ar_picturebox(30) = sch_ar.PictureBox30
        sch_ar_picturebox(31) = sch_ar.PictureBox31
        sch_ar_picturebox(32) = sch_ar.PictureBox32
        sch_ar_picturebox(33) = sch_ar.PictureBox33
        sch_ar_picturebox(34) = sch_ar.PictureBox34
        sch_ar_picturebox(35) = sch_ar.PictureBox35
        sch_ar_picturebox(36) = sch_ar.PictureBox36
        sch_ar_picturebox(37) = sch_ar.PictureBox37
        sch_ar_picturebox(38) = sch_ar.PictureBox38
        sch_ar_picturebox(39) = sch_ar.PictureBox39
        sch_ar_picturebox(40) = sch_ar.PictureBox40
        sch_ar_picturebox(41) = sch_ar.PictureBox41
        sch_ar_picturebox(42) = sch_ar.PictureBox42
        sch_ar_picturebox(43) = sch_ar.PictureBox43
        sch_ar_picturebox(44) = sch_ar.PictureBox44
        sch_ar_picturebox(45) = sch_ar.PictureBox45
        sch_ar_picturebox(46) = sch_ar.PictureBox46
        sch_ar_picturebox(47) = sch_ar.PictureBox47
        sch_ar_picturebox(48) = sch_ar.PictureBox48
        sch_ar_picturebox(49) = sch_ar.PictureBox49
        sch_ar_picturebox(50) = sch_ar.PictureBox50

        ' The blank lines only split the statements into groups. Slots 51 to 70 follow the same
        ' rule as 1 to 50, so slot 58 is sch_ar.PictureBox58.
        sch_ar_picturebox(51) = sch_ar.PictureBox51
        sch_ar_picturebox(52) = sch_ar.PictureBox52
        sch_ar_picturebox(53) = sch_ar.PictureBox53
        sch_ar_picturebox(54) = sch_ar.PictureBox54
        sch_ar_picturebox(55) = sch_ar.PictureBox55
        sch_ar_picturebox(56) = sch_ar.PictureBox56
        sch_ar_picturebox(57) = sch_ar.PictureBox57
        sch_ar_picturebox(58) = sch_ar.PictureBox58
        sch_ar_picturebox(59) = sch_ar.PictureBox59
        sch_ar_picturebox(60) = sch_ar.PictureBox60

        sch_ar_picturebox(61) = sch_ar.PictureBox61
        sch_ar_picturebox(62) = sch_ar.PictureBox62
        sch_ar_picturebox(63) = sch_ar.PictureBox63
        sch_ar_picturebox(64) = sch_ar.PictureBox64
        sch_ar_picturebox(65) = sch_ar.PictureBox65
        sch_ar_picturebox(66) = sch_ar.PictureBox66
        sch_ar_picturebox(67) = sch_ar.PictureBox67
        sch_ar_picturebox(68) = sch_ar.PictureBox68
        sch_ar_picturebox(69) = sch_ar.PictureBox69
        ' Slot 70 is the last slot for the first window. Code that works on that window alone can
        ' loop 1 To 70 and never meet one of the unset slots.
        sch_ar_picturebox(70) = sch_ar.PictureBox70



        ' This method leaves slots 0 and 71 to 100 unset, so a loop over 1 to 140 must skip that
        ' gap. The second window starts at 101, and slot minus 100 gives its control number: slot
        ' 105 is sch_ar2.PictureBox5, and slot 140 is PictureBox40.
        sch_ar_picturebox(101) = sch_ar2.PictureBox1
        ' If an exception is raised partway through, nothing is rolled back. Slots written before
        ' it keep their new references, and later slots keep their previous values. For example, a
        ' failure while reading sch_ar2 here leaves slots 1 to 70 and 101 freshly set, and slots
        ' 102 to 140 untouched.
        sch_ar_picturebox(102) = sch_ar2.PictureBox2
        sch_ar_picturebox(103) = sch_ar2.PictureBox3
        sch_ar_picturebox(104) = sch_ar2.PictureBox4
        sch_ar_picturebox(105) = sch_ar2.PictureBox5
        sch_ar_picturebox(106) = sch_ar2.PictureBox6
        sch_ar_picturebox(107) = sch_ar2.PictureBox7
        sch_ar_picturebox(108) = sch_ar2.PictureBox8
        sch_ar_picturebox(109) = sch_ar2.PictureBox9
        sch_ar_picturebox(110) = sch_ar2.PictureBox10
        sch_ar_picturebox(111) = sch_ar2.PictureBox11
        sch_ar_picturebox(112) = sch_ar2.PictureBox12
        sch_ar_picturebox(113) = sch_ar2.PictureBox13
        sch_ar_picturebox(114) = sch_ar2.PictureBox14
        sch_ar_picturebox(115) = sch_ar2.PictureBox15
        sch_ar_picturebox(116) = sch_ar2.PictureBox16
        sch_ar_picturebox(117) = sch_ar2.PictureBox17
        sch_ar_picturebox(118) = sch_ar2.PictureBox18
        sch_ar_picturebox(119) = sch_ar2.PictureBox19
        sch_ar_picturebox(120) = sch_ar2.PictureBox20
        sch_ar_picturebox(121) = sch_ar2.PictureBox21
        sch_ar_picturebox(122) = sch_ar2.PictureBox22
        sch_ar_picturebox(123) = sch_ar2.PictureBox23
        sch_ar_picturebox(124) = sch_ar2.PictureBox24
        sch_ar_picturebox(125) = sch_ar2.PictureBox25
        sch_ar_picturebox(126) = sch_ar2.PictureBox26
        ' A box that is Nothing when the call is made is stored as Nothing without any error. A
        ' slot inside the mapped ranges therefore does not by itself guarantee a usable control,
        ' so callers that may run before the windows are ready should test for Nothing.
        sch_ar_picturebox(127) = sch_ar2.PictureBox27
        sch_ar_picturebox(128) = sch_ar2.PictureBox28
        sch_ar_picturebox(129) = sch_ar2.PictureBox29
        sch_ar_picturebox(130) = sch_ar2.PictureBox30
        sch_ar_picturebox(131) = sch_ar2.PictureBox31
        sch_ar_picturebox(132) = sch_ar2.PictureBox32
        sch_ar_picturebox(133) = sch_ar2.PictureBox33
        sch_ar_picturebox(134) = sch_ar2.PictureBox34
        sch_ar_picturebox(135) = sch_ar2.PictureBox35
        sch_ar_picturebox(136) = sch_ar2.PictureBox36
        sch_ar_picturebox(137) = sch_ar2.PictureBox37
        sch_ar_picturebox(138) = sch_ar2.PictureBox38
        sch_ar_picturebox(139) = sch_ar2.PictureBox39
        ' This is the highest index the sub writes. If the array's upper bound were 139, this line
        ' would raise IndexOutOfRangeException after every other slot had already been set. A VB
        ' declaration with bound 140 gives indices 0 to 140, which covers it.
        sch_ar_picturebox(140) = sch_ar2.PictureBox40






    End Sub
End Module
End Namespace
