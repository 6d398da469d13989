Namespace mat3_1
Module carica_mag_imm_picturebox
    ''' <summary>
    ''' Fills slots 1 to 200 of mag_imm_picturebox with the picture boxes of mag_imm and mag_imm2,
    ''' so other code can reach a box by its slot number instead of by its control name. Slot 0 is
    ''' never set here, so loops over the slots should start at 1. The array's upper bound must be
    ''' at least 200, or the last assignment throws an IndexOutOfRangeException. Each call sets the
    ''' same 200 slots again, so calling it twice leaves the same mapping.
    ''' </summary>
    Sub carica_mag_imm()

        ' Slots 1 to 100 map straight onto mag_imm: slot n holds PictureBoxn, so slot 37 is
        ' PictureBox37. Adding, removing or renumbering a box on that form shifts which control a
        ' slot number reaches, and every caller that uses that number is affected.
        mag_imm_picturebox(1) = mag_imm.picturebox1
        ' Visual Basic identifiers ignore case, so the lowercase picturebox1 above binds to the
        ' same member that PictureBox1 would. The mixed casing has no effect on which control ends
        ' up in a slot.
        mag_imm_picturebox(2) = mag_imm.PictureBox2
        mag_imm_picturebox(3) = mag_imm.PictureBox3
        mag_imm_picturebox(4) = mag_imm.PictureBox4
        ' Each element receives a reference to the control itself, not a copy. Changing Image,
        ' Visible or Tag through mag_imm_picturebox(5) changes what PictureBox5 shows on mag_imm,
        ' and changes made directly on the box are seen through the slot.
        mag_imm_picturebox(5) = mag_imm.PictureBox5
        mag_imm_picturebox(6) = mag_imm.PictureBox6
        mag_imm_picturebox(7) = mag_imm.PictureBox7
        mag_imm_picturebox(8) = mag_imm.PictureBox8
        mag_imm_picturebox(9) = mag_imm.PictureBox9
        mag_imm_picturebox(10) = mag_imm.PictureBox10
        mag_imm_picturebox(11) = mag_imm.PictureBox11
        mag_imm_picturebox(12) = mag_imm.PictureBox12
        mag_imm_picturebox(13) = mag_imm.PictureBox13
        mag_imm_picturebox(14) = mag_imm.PictureBox14
        ' The assignments do not depend on one another, so their order does not affect the final
        ' mapping. A slot's value changes only when this sub runs again or when other code writes
        ' to the array directly.
        mag_imm_picturebox(15) = mag_imm.PictureBox15
        mag_imm_picturebox(16) = mag_imm.PictureBox16
        mag_imm_picturebox(17) = mag_imm.PictureBox17
        mag_imm_picturebox(18) = mag_imm.PictureBox18
        mag_imm_picturebox(19) = mag_imm.PictureBox19
        mag_imm_picturebox(20) = mag_imm.PictureBox20
        mag_imm_picturebox(21) = mag_imm.PictureBox21
        mag_imm_picturebox(22) = mag_imm.PictureBox22
        mag_imm_picturebox(23) = mag_imm.PictureBox23
        mag_imm_picturebox(24) = mag_imm.PictureBox24
        mag_imm_picturebox(25) = mag_imm.PictureBox25
        mag_imm_picturebox(26) = mag_imm.PictureBox26
        mag_imm_picturebox(27) = mag_imm.PictureBox27
        mag_imm_picturebox(28) = mag_imm.PictureBox28
        mag_imm_picturebox(29) = mag_imm.PictureBox29
        ' If the array's upper bound is below 200, the throw happens at the first slot past it.
        ' With an upper bound of 150, slots 1 to 150 are filled, slot 151 throws, and slots 151 to
        ' 200 keep whatever they held before the call.
        mag_imm_picturebox(30) = mag_imm.PictureBox30
        mag_imm_picturebox(31) = mag_imm.PictureBox31
        mag_imm_picturebox(32) = mag_imm.PictureBox32
        mag_imm_picturebox(33) = mag_imm.PictureBox33
        mag_imm_picturebox(34) = mag_imm.PictureBox34
        mag_imm_picturebox(35) = mag_imm.PictureBox35
        mag_imm_picturebox(36) = mag_imm.PictureBox36
        mag_imm_picturebox(37) = mag_imm.PictureBox37
        mag_imm_picturebox(38) = mag_imm.PictureBox38
        mag_imm_picturebox(39) = mag_imm.PictureBox39
        mag_imm_picturebox(40) = mag_imm.PictureBox40
        mag_imm_picturebox(41) = mag_imm.PictureBox41
        mag_imm_picturebox(42) = mag_imm.PictureBox42
        mag_imm_picturebox(43) = mag_imm.PictureBox43
        mag_imm_picturebox(44) = mag_imm.PictureBox44
        ' Each box is read through the name mag_imm at the moment of its assignment. If that name
        ' later refers to a new instance, these slots still hold the earlier boxes until this sub
        ' is called again.
        mag_imm_picturebox(45) = mag_imm.PictureBox45
        mag_imm_picturebox(46) = mag_imm.PictureBox46
        mag_imm_picturebox(47) = mag_imm.PictureBox47
        mag_imm_picturebox(48) = mag_imm.PictureBox48
        mag_imm_picturebox(49) = mag_imm.PictureBox49
        mag_imm_picturebox(50) = mag_imm.PictureBox50
        mag_imm_picturebox(51) = mag_imm.PictureBox51
        mag_imm_picturebox(52) = mag_imm.PictureBox52
        mag_imm_picturebox(53) = mag_imm.PictureBox53
        mag_imm_picturebox(54) = mag_imm.PictureBox54
        mag_imm_picturebox(55) = mag_imm.PictureBox55
        mag_imm_picturebox(56) = mag_imm.PictureBox56
        mag_imm_picturebox(57) = mag_imm.PictureBox57
        mag_imm_picturebox(58) = mag_imm.PictureBox58
        mag_imm_picturebox(59) = mag_imm.PictureBox59
        mag_imm_picturebox(60) = mag_imm.PictureBox60
        mag_imm_picturebox(61) = mag_imm.PictureBox61
        mag_imm_picturebox(62) = mag_imm.PictureBox62
        mag_imm_picturebox(63) = mag_imm.PictureBox63
        mag_imm_picturebox(64) = mag_imm.PictureBox64
        ' Every slot from 1 to 200 is assigned exactly once in this sub. No later line overwrites
        ' an earlier one, so the result does not depend on which form is read first.
        mag_imm_picturebox(65) = mag_imm.PictureBox65
        mag_imm_picturebox(66) = mag_imm.PictureBox66
        mag_imm_picturebox(67) = mag_imm.PictureBox67
        mag_imm_picturebox(68) = mag_imm.PictureBox68
        mag_imm_picturebox(69) = mag_imm.PictureBox69
        mag_imm_picturebox(70) = mag_imm.PictureBox70
        mag_imm_picturebox(71) = mag_imm.PictureBox71
        mag_imm_picturebox(72) = mag_imm.PictureBox72
        mag_imm_picturebox(73) = mag_imm.PictureBox73
        mag_imm_picturebox(74) = mag_imm.PictureBox74
        mag_imm_picturebox(75) = mag_imm.PictureBox75
        mag_imm_picturebox(76) = mag_imm.PictureBox76
        mag_imm_picturebox(77) = mag_imm.PictureBox77
        mag_imm_picturebox(78) = mag_imm.PictureBox78
        mag_imm_picturebox(79) = mag_imm.PictureBox79
        mag_imm_picturebox(80) = mag_imm.PictureBox80
        mag_imm_picturebox(81) = mag_imm.PictureBox81
        mag_imm_picturebox(82) = mag_imm.PictureBox82
        mag_imm_picturebox(83) = mag_imm.PictureBox83
        mag_imm_picturebox(84) = mag_imm.PictureBox84
        ' The same box number appears twice in the array, once for each form. PictureBox37 sits at
        ' slot 37 for mag_imm and at slot 137 for mag_imm2, so a box number alone does not
        ' identify a control unless the form is known.
        mag_imm_picturebox(85) = mag_imm.PictureBox85
        mag_imm_picturebox(86) = mag_imm.PictureBox86
        mag_imm_picturebox(87) = mag_imm.PictureBox87
        mag_imm_picturebox(88) = mag_imm.PictureBox88
        mag_imm_picturebox(89) = mag_imm.PictureBox89
        mag_imm_picturebox(90) = mag_imm.PictureBox90
        mag_imm_picturebox(91) = mag_imm.PictureBox91
        mag_imm_picturebox(92) = mag_imm.PictureBox92
        mag_imm_picturebox(93) = mag_imm.PictureBox93
        mag_imm_picturebox(94) = mag_imm.PictureBox94
        mag_imm_picturebox(95) = mag_imm.PictureBox95
        mag_imm_picturebox(96) = mag_imm.PictureBox96
        mag_imm_picturebox(97) = mag_imm.PictureBox97
        mag_imm_picturebox(98) = mag_imm.PictureBox98
        mag_imm_picturebox(99) = mag_imm.PictureBox99
        ' This fills the last slot of the first range. For any slot s from 1 to 100, the box is
        ' mag_imm.PictureBox(s), so s = 64 gives mag_imm.PictureBox64.
        mag_imm_picturebox(100) = mag_imm.PictureBox100

        ' Slots 101 to 200 come from mag_imm2, offset by 100: slot n holds PictureBox(n - 100), so
        ' slot 150 is PictureBox50 and slot 101 is picturebox1. Code that needs to know which form
        ' a slot belongs to can test whether the number is above 100. Any change to how many boxes
        ' mag_imm has moves this whole range.
        mag_imm_picturebox(101) = mag_imm2.picturebox1
        ' Going the other way, box k on mag_imm2 sits at slot k + 100. So mag_imm2.PictureBox2 is
        ' slot 102, and mag_imm2.PictureBox100 is slot 200.
        mag_imm_picturebox(102) = mag_imm2.PictureBox2
        mag_imm_picturebox(103) = mag_imm2.PictureBox3
        mag_imm_picturebox(104) = mag_imm2.PictureBox4
        mag_imm_picturebox(105) = mag_imm2.PictureBox5
        mag_imm_picturebox(106) = mag_imm2.PictureBox6
        mag_imm_picturebox(107) = mag_imm2.PictureBox7
        mag_imm_picturebox(108) = mag_imm2.PictureBox8
        mag_imm_picturebox(109) = mag_imm2.PictureBox9
        mag_imm_picturebox(110) = mag_imm2.PictureBox10
        mag_imm_picturebox(111) = mag_imm2.PictureBox11
        mag_imm_picturebox(112) = mag_imm2.PictureBox12
        mag_imm_picturebox(113) = mag_imm2.PictureBox13
        mag_imm_picturebox(114) = mag_imm2.PictureBox14
        mag_imm_picturebox(115) = mag_imm2.PictureBox15
        mag_imm_picturebox(116) = mag_imm2.PictureBox16
        ' A caller that iterates only 1 to 100 touches mag_imm alone. A caller that iterates 101
        ' to 200 touches mag_imm2 alone. Iterating 1 to 200 visits both forms in that order.
        mag_imm_picturebox(117) = mag_imm2.PictureBox17
        mag_imm_picturebox(118) = mag_imm2.PictureBox18
        mag_imm_picturebox(119) = mag_imm2.PictureBox19
        mag_imm_picturebox(120) = mag_imm2.PictureBox20
        mag_imm_picturebox(121) = mag_imm2.PictureBox21
        mag_imm_picturebox(122) = mag_imm2.PictureBox22
        mag_imm_picturebox(123) = mag_imm2.PictureBox23
        mag_imm_picturebox(124) = mag_imm2.PictureBox24
        mag_imm_picturebox(125) = mag_imm2.PictureBox25
        mag_imm_picturebox(126) = mag_imm2.PictureBox26
        mag_imm_picturebox(127) = mag_imm2.PictureBox27
        mag_imm_picturebox(128) = mag_imm2.PictureBox28
        mag_imm_picturebox(129) = mag_imm2.PictureBox29
        mag_imm_picturebox(130) = mag_imm2.PictureBox30
        mag_imm_picturebox(131) = mag_imm2.PictureBox31
        mag_imm_picturebox(132) = mag_imm2.PictureBox32
        mag_imm_picturebox(133) = mag_imm2.PictureBox33
        mag_imm_picturebox(134) = mag_imm2.PictureBox34
        mag_imm_picturebox(135) = mag_imm2.PictureBox35
        mag_imm_picturebox(136) = mag_imm2.PictureBox36
        mag_imm_picturebox(137) = mag_imm2.PictureBox37
        mag_imm_picturebox(138) = mag_imm2.PictureBox38
        mag_imm_picturebox(139) = mag_imm2.PictureBox39
        ' No line here checks whether a box exists or is Nothing. Each slot takes whatever the
        ' member holds at this moment, so a member that is Nothing at call time leaves Nothing in
        ' its slot.
        mag_imm_picturebox(140) = mag_imm2.PictureBox40
        mag_imm_picturebox(141) = mag_imm2.PictureBox41
        mag_imm_picturebox(142) = mag_imm2.PictureBox42
        mag_imm_picturebox(143) = mag_imm2.PictureBox43
        mag_imm_picturebox(144) = mag_imm2.PictureBox44
        mag_imm_picturebox(145) = mag_imm2.PictureBox45
        mag_imm_picturebox(146) = mag_imm2.PictureBox46
        mag_imm_picturebox(147) = mag_imm2.PictureBox47
        mag_imm_picturebox(148) = mag_imm2.PictureBox48
        mag_imm_picturebox(149) = mag_imm2.PictureBox49
        mag_imm_picturebox(150) = mag_imm2.PictureBox50
        mag_imm_picturebox(151) = mag_imm2.PictureBox51
        mag_imm_picturebox(152) = mag_imm2.PictureBox52
        mag_imm_picturebox(153) = mag_imm2.PictureBox53
        mag_imm_picturebox(154) = mag_imm2.PictureBox54
        mag_imm_picturebox(155) = mag_imm2.PictureBox55
        mag_imm_picturebox(156) = mag_imm2.PictureBox56
        mag_imm_picturebox(157) = mag_imm2.PictureBox57
        mag_imm_picturebox(158) = mag_imm2.PictureBox58
        mag_imm_picturebox(159) = mag_imm2.PictureBox59
        ' Worked case near the top of the range: slot 180 minus 100 gives 80, the number in
        ' mag_imm2.PictureBox80. The same subtraction recovers the box number for every slot from
        ' 101 to 200.
        mag_imm_picturebox(160) = mag_imm2.PictureBox60
        mag_imm_picturebox(161) = mag_imm2.PictureBox61
        mag_imm_picturebox(162) = mag_imm2.PictureBox62
        mag_imm_picturebox(163) = mag_imm2.PictureBox63
        mag_imm_picturebox(164) = mag_imm2.PictureBox64
        mag_imm_picturebox(165) = mag_imm2.PictureBox65
        mag_imm_picturebox(166) = mag_imm2.PictureBox66
        mag_imm_picturebox(167) = mag_imm2.PictureBox67
        mag_imm_picturebox(168) = mag_imm2.PictureBox68
        mag_imm_picturebox(169) = mag_imm2.PictureBox69
        mag_imm_picturebox(170) = mag_imm2.PictureBox70
        mag_imm_picturebox(171) = mag_imm2.PictureBox71
        mag_imm_picturebox(172) = mag_imm2.PictureBox72
        mag_imm_picturebox(173) = mag_imm2.PictureBox73
        mag_imm_picturebox(174) = mag_imm2.PictureBox74
        mag_imm_picturebox(175) = mag_imm2.PictureBox75
        mag_imm_picturebox(176) = mag_imm2.PictureBox76
        mag_imm_picturebox(177) = mag_imm2.PictureBox77
        mag_imm_picturebox(178) = mag_imm2.PictureBox78
        mag_imm_picturebox(179) = mag_imm2.PictureBox79
        ' Because every slot is reassigned on each call, running the sub after either form has
        ' been rebuilt updates all 200 slots in one pass. There is no separate entry point here
        ' that refreshes only one form's range.
        mag_imm_picturebox(180) = mag_imm2.PictureBox80
        mag_imm_picturebox(181) = mag_imm2.PictureBox81
        mag_imm_picturebox(182) = mag_imm2.PictureBox82
        mag_imm_picturebox(183) = mag_imm2.PictureBox83
        mag_imm_picturebox(184) = mag_imm2.PictureBox84
        mag_imm_picturebox(185) = mag_imm2.PictureBox85
        mag_imm_picturebox(186) = mag_imm2.PictureBox86
        mag_imm_picturebox(187) = mag_imm2.PictureBox87
        mag_imm_picturebox(188) = mag_imm2.PictureBox88
        mag_imm_picturebox(189) = mag_imm2.PictureBox89
        mag_imm_picturebox(190) = mag_imm2.PictureBox90
        mag_imm_picturebox(191) = mag_imm2.PictureBox91
        mag_imm_picturebox(192) = mag_imm2.PictureBox92
        mag_imm_picturebox(193) = mag_imm2.PictureBox93
        mag_imm_picturebox(194) = mag_imm2.PictureBox94
        mag_imm_picturebox(195) = mag_imm2.PictureBox95
        mag_imm_picturebox(196) = mag_imm2.PictureBox96
        mag_imm_picturebox(197) = mag_imm2.PictureBox97
        mag_imm_picturebox(198) = mag_imm2.PictureBox98
        ' PictureBox99 sits at slot 199, one before the end. Together with the final line below,
        ' the two ranges cover every slot from 1 to 200 with no gaps.
        mag_imm_picturebox(199) = mag_imm2.PictureBox99
        ' This is the highest slot filled. A third window, or more boxes on either form, means new
        ' slots beyond 200, and the array would have to grow to hold them.
        mag_imm_picturebox(200) = mag_imm2.PictureBox100


    End Sub

End Module
End Namespace
