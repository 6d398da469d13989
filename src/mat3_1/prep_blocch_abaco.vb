' Builds and drives two place-value displays on a form: an abacus with one rod per digit, and sets
' of base-ten blocks. p_abaco lays out labels, rods, ten bead images per rod, a base image and a
' value label, then shows the beads for num. abaco_rappr_num and abaco_calc_num later write and
' read a number through any indexable set of controls with the same layout, where bead a (1 to 10)
' of rod b sits at index a + b*10. The block routines place units, tens, hundreds and, in
' p_blocchi_mille_1, thousands pieces, hide them, then reveal as many of each group as the
' matching digit of num. Digits are held only as control visibility, and creation and placement
' are handed to gen, prep_imm and prep_la.
Namespace mat3_1
Module prep_blocch_abaco
    ''' <summary>
    ''' Contr must be indexable from 1 to (aste_int+aste_d)*10. The value is scaled by 100 so its
    ''' digits come out as whole numbers. Rod a takes weight 10^(aste_int+1-a), which puts units on
    ''' rod aste_int-1 and tenths and hundredths on the next two rods. Example with aste_int=3,
    ''' aste_d=2 and 123.45: 12345 gives digits 1,2,3,4,5.
    ''' </summary>
    Public Sub abaco_rappr_num(Contr, aste_int, aste_d, num_da_rappr)
        Dim controparte = Contr
        Dim parte_utile(aste_int + aste_d - 1)
        Dim num_da_prendere
        Dim num_da_prendere_conv As Integer
        num_da_prendere = num_da_rappr * 100
        For a = 0 To aste_int + aste_d - 1
            ' Int truncates, so the leading rod absorbs any part of the value too large for
            ' aste_int rods. For example, 1234.5 on three integer rods gives 12 there, and the
            ' bead loop below then shows all ten beads.
            parte_utile(a) = Int(num_da_prendere / 10 ^ (aste_int + 1 - a))
            num_da_prendere = num_da_prendere - parte_utile(a) * 10 ^ (aste_int + 1 - a)
            ' CLng rounds the remainder back to a whole number, which clears floating error from
            ' the power-of-ten subtraction before the next digit is taken.
            num_da_prendere = CLng(num_da_prendere)
        Next
        num_da_prendere_conv = 0
        For a = 0 To UBound(parte_utile)
            num_da_prendere_conv = num_da_prendere_conv & parte_utile(a)
        Next

        ' Each rod b owns ten controls, a + b*10 for a = 1 to 10. The first digit ones are made
        ' visible and the rest hidden, so a digit of 0 hides the whole rod and a digit of 4 shows
        ' beads 1 to 4.
        For b = 0 To aste_int + aste_d - 1
            For a = 1 To 10
                If a <= parte_utile(b) Then
                    controparte(a + b * 10).Visible = True
                End If
                If a > parte_utile(b) Then
                    controparte(a + b * 10).Visible = False
                End If
            Next
        Next
    End Sub
    ''' <summary>
    ''' Reverses abaco_rappr_num by counting the visible controls of each rod and weighting the
    ''' counts by rod position. It returns 0 when no bead is visible.
    ''' </summary>
    Public Function abaco_calc_num(Contr, aste_int, aste_d)
        Dim controparte = Contr
        Dim parte_utile(aste_int + aste_d - 1)
        Dim num_letto
        num_letto = 0
        ' Any visible control among a rod's ten counts, whatever its index, so the count equals
        ' the digit only when beads are shown from index 1 upward, as abaco_rappr_num does.
        For b = 0 To UBound(parte_utile)
            For a = 1 To 10
                If controparte(a + b * 10).Visible = True Then num_letto = num_letto + 1
            Next
            parte_utile(b) = num_letto
            ' The counter is reset for each rod so counts do not carry into the next rod.
            num_letto = 0
        Next
        Dim risultato As Decimal
        risultato = 0
        For a = 0 To UBound(parte_utile)
            ' Rod a has weight 10^(aste_int-1-a), so the last integer rod is units. With
            ' aste_int=3 and counts 1,2,3 the result is 123. The sum is stored in a Decimal.
            risultato = risultato + parte_utile(a) * 10 ^ (UBound(parte_utile) - aste_d - a)
        Next
        Return risultato
    End Function
    ''' <summary>
    ''' Lays out an abacus of aste_int integer and aste_d decimal rods across a larg-by-alt area
    ''' anchored at (x, y). It builds, in order, rod labels, rods, beads, a base image and a value
    ''' label, then shows num on the beads.
    ''' </summary>
    Public Sub p_abaco(larg, alt, x, y, aste_int, aste_d, num)
        Dim coeff_uni = 70
        Dim x_orig = x
        Dim y_orig = y
        Dim testi(aste_int + aste_d - 1)
        ' Place names run from largest to smallest. The u entry at index 9 marks units, with d and
        ' c after it.
        Dim testi_ele = {"G", "hM", "daM", "M", "hk", "dak", "k", "h", "da", "u", "d", "c"}
        ' The first label index is pr_ele + 1, which equals 10 - aste_int, so the last integer rod
        ' always lands on u. With aste_int=3 and aste_d=2 the labels are h, da, u, d, c. The
        ' indexes stay within the twelve names only for aste_int up to 10 and aste_d up to 2.
        Dim pr_ele = UBound(testi_ele) - (aste_int + 2)
        For a = 0 To UBound(testi)
            testi(a) = testi_ele(pr_ele + a + 1)
        Next
        Dim dist_campo = 40
        Dim alt_ventaglio = 30
        ' A margin of larg/30 is kept on both sides, and the rest is split into one column per
        ' rod. Adding dist_or/2 and subtracting half the item width centres each item in its
        ' column. With larg=600 and five rods, the margin is 20 and each column is 112 wide.
        Dim larg_campo = larg / 30
        Dim dist_or = (larg - 2 * larg_campo) / (UBound(testi) + 1)
        Dim x_zero_testi = x_orig + larg_campo + dist_or / 2 - dist_campo / 2
        Dim y_zero_testi = y_orig + 35
        Dim num_x = 1
        Dim num_y = UBound(testi) + 1
        Dim colo_n_test(aste_int + aste_d - 1)
        For a = 0 To UBound(colo_n_test)
            ' Integer-rod labels are white and decimal-rod labels dark cyan, so the split between
            ' whole and fractional places shows. The rods below use black and red the same way.
            If a < aste_int Then colo_n_test(a) = Color.White
            If a >= aste_int Then colo_n_test(a) = Color.DarkCyan
        Next
        Dim w_testo = {2}
        Dim w_line = {1}
        Dim c_testo = {Color.Black}
        Dim font_testo = {New Font("arial", 12 * rsh, FontStyle.Bold)}
        Dim largh = {dist_campo}
        Dim h = {alt_ventaglio}
        Dim calc_x = gen.calc_posx(x_zero_testi, dist_or, num_x, num_y)
        Dim calc_y = gen.calc_posy(y_zero_testi, dist_or, num_x, num_y)
        prep_la.p_l(h, largh, testi, calc_x, calc_y, colo_n_test, font_testo, w_testo, w_line, c_testo)

        For a = 1 To UBound(calc_x) + 1
            lt(a).BringToFront()
        Next
        Dim dist_vert = 4
        ' Rod height is alt rounded down to a multiple of ten, so ten beads of height Int(alt/10)
        ' fit it exactly. For example, alt=235 gives rods of 230 and beads of 23. The rods start
        ' at y+15 and extend upward by that height.
        Dim alt_aste = Int(alt / 10) * 10
        larg_campo = larg / 30
        dist_or = (larg - 2 * larg_campo) / (UBound(testi) + 1)


        x_zero_testi = x_orig + larg_campo + dist_or / 2 - dist_vert / 2
        y_zero_testi = y_orig + 15 - alt_aste
        num_x = 1
        num_y = UBound(testi) + 1
        Dim colo_p(aste_int + aste_d - 1)
        For a = 0 To UBound(colo_p)
            If a < aste_int Then colo_p(a) = Color.Black
            If a >= aste_int Then colo_p(a) = Color.Red
        Next
        w_line = {1}
        Dim w_back = {PictureBoxSizeMode.StretchImage}
        largh = {dist_vert}
        h = {alt_aste}
        calc_x = gen.calc_posx(x_zero_testi, dist_or, num_x, num_y)
        calc_y = gen.calc_posy(y_zero_testi, dist_or, num_x, num_y)
        prep_imm.p_p1_t(h, largh, calc_x, calc_y, w_back, w_line, colo_p)

        ' Beads are square, Int(alt/10) on each side. dist_aste equals the rod column width
        ' computed above, so each bead column is centred on its rod.
        Dim abaco_int = Int(alt / 10)
        Dim s_loss = Int(alt / 10)

        larg_campo = larg / 30
        Dim alt_tot = s_loss
        Dim dist_aste = (larg - 2 * larg_campo) / (aste_int + aste_d)
        x_zero_testi = x_orig + larg_campo + dist_aste / 2 - abaco_int / 2
        y_zero_testi = y_orig + 15 - s_loss
        ' Ten positions per rod are requested with a vertical step of alt_tot, the bead height, so
        ' the beads stack without gaps.
        num_x = 10
        num_y = UBound(testi) + 1
        Dim stamp_aste((aste_int + aste_d) * 10 - 1)
        Dim parte_utile(aste_int + aste_d - 1)
        Dim messa_a_fuoco
        Dim banda
        ' The bead image follows the place within each group of three. The u, k, M, G places share
        ' one image, the da places another and the h places a third, while the two decimal places
        ' share a fourth.
        For a = 0 To UBound(parte_utile)
            If testi(a) = "c" Or testi(a) = "d" Then
                parte_utile(a) = mag_imm.PictureBox29.Image
            End If
            If testi(a) = "u" Or testi(a) = "k" Or testi(a) = "M" Or testi(a) = "G" Then
                parte_utile(a) = mag_imm.PictureBox26.Image
            End If
            If testi(a) = "da" Or testi(a) = "dak" Or testi(a) = "daM" Then
                parte_utile(a) = mag_imm.PictureBox27.Image
            End If
            If testi(a) = "h" Or testi(a) = "hk" Or testi(a) = "hM" Then
                parte_utile(a) = mag_imm.PictureBox28.Image
            End If
        Next
        ' Each rod's image is copied into its ten slots at a + b*10 with a from 0, giving the same
        ' rod-major order the visibility loop below relies on.
        For b = 0 To UBound(parte_utile)
            For a = 0 To 9
                banda = a + b * 10
                stamp_aste(banda) = parte_utile(b)
            Next
        Next


        w_line = {0}
        w_back = {PictureBoxSizeMode.StretchImage}
        largh = {abaco_int}
        h = {s_loss}
        calc_x = gen.calc2_posx(x_zero_testi, dist_aste, num_x, num_y)
        calc_y = gen.calc2_posy(y_zero_testi, alt_tot, num_x, num_y)
        messa_a_fuoco = stamp_aste
        prep_imm.p_im(h, largh, calc_x, calc_y, messa_a_fuoco, w_back, w_line)
        For a = 1 To (aste_int + aste_d) * 10
            pt(a).BringToFront()
        Next
        w_line = {0}
        w_back = {PictureBoxSizeMode.StretchImage}
        ' The base image spans the full width larg at (x, y), with a fixed height of coeff_uni,
        ' 70.
        largh = {larg}
        h = {coeff_uni}
        calc_x = {x_orig}
        calc_y = {y_orig}
        messa_a_fuoco = {mag_imm.PictureBox25.Image}
        prep_imm.p_im(h, largh, calc_x, calc_y, messa_a_fuoco, w_back, w_line)
        Dim stamp_aste_lette(aste_int + aste_d - 1)

        ' This repeats the digit split of abaco_rappr_num on the beads just laid out, with the
        ' same weights and the same overflow onto the leading rod.
        Dim num_da_rappr = num * 100
        For a = 0 To aste_int + aste_d - 1
            stamp_aste_lette(a) = Int(num_da_rappr / 10 ^ (aste_int + 1 - a))
            num_da_rappr = num_da_rappr - stamp_aste_lette(a) * 10 ^ (aste_int + 1 - a)
            num_da_rappr = CLng(num_da_rappr)
        Next


        For b = 0 To aste_int + aste_d - 1
            For a = 1 To 10
                If a <= stamp_aste_lette(b) Then
                    pt(a + b * 10).Visible = True
                End If
                If a > stamp_aste_lette(b) Then
                    pt(a + b * 10).Visible = False
                End If
            Next
        Next

        w_testo = {2}
        w_line = {1}
        c_testo = {Color.Black}
        font_testo = {New Font("courier", 12 * rsh, FontStyle.Bold)}
        ' The value label is 22 wide per rod and sits at the rods' top edge, y+15-alt_aste. It
        ' shows num as given, not the digits the beads display.
        largh = {(aste_int + aste_d) * 22}
        h = {30}
        calc_x = {x_orig}
        calc_y = {y_orig + 15 - alt_aste}
        prep_la.p_l(h, largh, {num}, calc_x, calc_y, {Color.Yellow}, font_testo, w_testo, w_line, c_testo)
    End Sub
    ''' <summary>
    ''' Lays out an empty set of blocks: nine 30-pixel squares at y 500 (entries 1–9, violet), nine
    ''' 30 by 160 bars at y 290 (10–18, orange), and nine squares shrinking from 160 to 80 (19–27,
    ''' green-yellow). Three coloured bands go behind them, and all 27 pieces are then disabled.
    ''' </summary>
    Public Sub p_blocchi_0()
        Dim w_line = {0}
        Dim w_back = {PictureBoxSizeMode.StretchImage}
        Dim h = {30}
        Dim largh = {30}
        Dim calc_x As Object = gen.calc_posx(10, 60, 1, 9)
        Dim calc_y As Object = gen.calc_posy(500, 60, 1, 9)
        Dim imma = {mag_imm.PictureBox24.Image}
        prep_imm.p_im(h, largh, calc_x, calc_y, imma, w_back, w_line)
        For a = 1 To 9
            pt(a).backcolor = Color.Violet
        Next
        w_line = {0}
        w_back = {PictureBoxSizeMode.StretchImage}
        h = {160}
        largh = {30}
        calc_x = gen.calc_posx(10, 60, 1, 9)
        calc_y = gen.calc_posy(290, 60, 1, 9)
        imma = {mag_imm.PictureBox23.Image}
        prep_imm.p_im(h, largh, calc_x, calc_y, imma, w_back, w_line)
        For a = 10 To 18
            pt(a).backcolor = Color.Orange
        Next
        Dim zero = 100

        w_line = {0}
        w_back = {PictureBoxSizeMode.StretchImage}
        h = {160, 150, 140, 130, 120, 110, 100, 90, 80}
        largh = {160, 150, 140, 130, 120, 110, 100, 90, 80}
        calc_x = gen.calc_posx(10, 55, 1, 9)
        ' Each smaller square is placed 5 lower than the one before, so the shrinking squares step
        ' down as they step right.
        calc_y = {zero + 0, zero + 5, zero + 10, zero + 15, zero + 20, zero + 25, zero + 30, zero + 35, zero + 40}
        imma = {mag_imm.PictureBox22.Image}
        prep_imm.p_im(h, largh, calc_x, calc_y, imma, w_back, w_line)
        For a = 19 To 27
            pt(a).backcolor = Color.GreenYellow
        Next
        w_line = {1}
        w_back = {PictureBoxSizeMode.StretchImage}
        h = {200, 200, 200}
        largh = {576, 576, 576}
        calc_x = gen.calc_posx(2, 60, 3, 1)
        calc_y = gen.calc_posy(70, 204, 3, 1)
        Dim colo = {Color.GreenYellow, Color.Orange, Color.Violet}
        prep_imm.p_im_bis(h, largh, calc_x, calc_y, w_back, w_line, colo)
        For a = 1 To 27
            pt(a).Enabled = False
        Next

    End Sub
    ''' <summary>
    ''' Uses the same layout and digit display as p_blocchi_1, except pieces 1–27 keep their default
    ''' background colours.
    ''' </summary>
    Public Sub p_blocchi_1_vecchia(num)
        Dim w_line = {0}
        Dim w_back = {PictureBoxSizeMode.StretchImage}
        Dim h = {30}
        Dim largh = {30}
        Dim calc_x As Object = gen.calc_posx(10, 60, 1, 9)
        Dim calc_y As Object = gen.calc_posy(500, 60, 1, 9)
        Dim imma = {mag_imm.PictureBox24.Image}
        prep_imm.p_im(h, largh, calc_x, calc_y, imma, w_back, w_line)
        w_line = {0}
        w_back = {PictureBoxSizeMode.StretchImage}
        h = {160}
        largh = {30}
        calc_x = gen.calc_posx(10, 60, 1, 9)
        calc_y = gen.calc_posy(290, 60, 1, 9)
        imma = {mag_imm.PictureBox23.Image}
        prep_imm.p_im(h, largh, calc_x, calc_y, imma, w_back, w_line)
        Dim zero = 100

        w_line = {0}
        w_back = {PictureBoxSizeMode.StretchImage}
        h = {160, 150, 140, 130, 120, 110, 100, 90, 80}
        largh = {160, 150, 140, 130, 120, 110, 100, 90, 80}
        calc_x = gen.calc_posx(10, 60, 1, 9)
        calc_y = {zero + 0, zero + 5, zero + 10, zero + 15, zero + 20, zero + 25, zero + 30, zero + 35, zero + 40}
        imma = {mag_imm.PictureBox22.Image}
        prep_imm.p_im(h, largh, calc_x, calc_y, imma, w_back, w_line)
        w_line = {1}
        w_back = {PictureBoxSizeMode.StretchImage}
        h = {200, 200, 70}
        largh = {576, 576, 576}
        calc_x = gen.calc_posx(2, 60, 3, 1)
        calc_y = gen.calc_posy(70, 204, 3, 1)
        imma = {mag_imm.PictureBox4.Image, mag_imm.picturebox1.Image, mag_imm.PictureBox3.Image}
        prep_imm.p_im(h, largh, calc_x, calc_y, imma, w_back, w_line)
        For a = 28 To 30
            pt(a).image = Nothing
        Next
        pt(28).backcolor = Color.GreenYellow
        pt(29).backcolor = Color.Orange
        pt(30).backcolor = Color.Violet
        For a = 1 To 27
            pt(a).Enabled = False
        Next
        For a = 1 To 27
            pt(a).Visible = False
        Next
        For a = 1 To 3
            pt(27 + a).Enabled = False
        Next
        Dim blocchi_visti(2)
        Dim num_da_rappr = num
        For a = 0 To 2
            blocchi_visti(a) = Int(num_da_rappr / (10 ^ (2 - a)))

            num_da_rappr = num_da_rappr - blocchi_visti(a) * (10 ^ (2 - a))

        Next
        For a = 19 To 18 + blocchi_visti(0)
            pt(a).Visible = True
        Next
        For a = 10 To 9 + blocchi_visti(1)
            pt(a).Visible = True
        Next
        For a = 1 To 0 + blocchi_visti(2)
            pt(a).Visible = True
        Next
    End Sub
    ''' <summary>
    ''' Draws the blocks as p_blocchi_0 does, but the bands are images whose pictures are then
    ''' cleared to leave plain colours. All 27 pieces are hidden and disabled before num is shown.
    ''' </summary>
    Public Sub p_blocchi_1(num)
        Dim w_line = {0}
        Dim w_back = {PictureBoxSizeMode.StretchImage}
        Dim h = {30}
        Dim largh = {30}
        Dim calc_x As Object = gen.calc_posx(10, 60, 1, 9)
        Dim calc_y As Object = gen.calc_posy(500, 60, 1, 9)
        Dim imma = {mag_imm.PictureBox24.Image}
        prep_imm.p_im(h, largh, calc_x, calc_y, imma, w_back, w_line)
        For a = 1 To 9
            pt(a).backcolor = Color.Violet
        Next
        w_line = {0}
        w_back = {PictureBoxSizeMode.StretchImage}
        h = {160}
        largh = {30}
        calc_x = gen.calc_posx(10, 60, 1, 9)
        calc_y = gen.calc_posy(290, 60, 1, 9)
        imma = {mag_imm.PictureBox23.Image}
        prep_imm.p_im(h, largh, calc_x, calc_y, imma, w_back, w_line)
        For a = 10 To 18
            pt(a).backcolor = Color.Orange
        Next
        Dim zero = 100

        w_line = {0}
        w_back = {PictureBoxSizeMode.StretchImage}
        h = {160, 150, 140, 130, 120, 110, 100, 90, 80}
        largh = {160, 150, 140, 130, 120, 110, 100, 90, 80}
        calc_x = gen.calc_posx(10, 60, 1, 9)
        calc_y = {zero + 0, zero + 5, zero + 10, zero + 15, zero + 20, zero + 25, zero + 30, zero + 35, zero + 40}
        imma = {mag_imm.PictureBox22.Image}
        prep_imm.p_im(h, largh, calc_x, calc_y, imma, w_back, w_line)
        For a = 19 To 27
            pt(a).backcolor = Color.GreenYellow
        Next
        w_line = {1}
        w_back = {PictureBoxSizeMode.StretchImage}
        ' The third band is only 70 high, against 200 for the other two.
        h = {200, 200, 70}
        largh = {576, 576, 576}
        calc_x = gen.calc_posx(2, 60, 3, 1)
        calc_y = gen.calc_posy(70, 204, 3, 1)
        imma = {mag_imm.PictureBox4.Image, mag_imm.picturebox1.Image, mag_imm.PictureBox3.Image}
        prep_imm.p_im(h, largh, calc_x, calc_y, imma, w_back, w_line)
        For a = 28 To 30
            pt(a).image = Nothing
        Next
        pt(28).backcolor = Color.GreenYellow
        pt(29).backcolor = Color.Orange
        pt(30).backcolor = Color.Violet
        For a = 1 To 27
            pt(a).Enabled = False
        Next
        ' Hiding every piece first means a smaller num than on the previous call leaves no earlier
        ' pieces showing.
        For a = 1 To 27
            pt(a).Visible = False
        Next
        For a = 1 To 3
            pt(27 + a).Enabled = False
        Next
        Dim blocchi_visti(2)
        Dim num_da_rappr = num
        ' Splits num into hundreds, tens and units, so 347 gives 3, 4 and 7. Only 0 to 999 fits:
        ' from 1000 the hundreds count passes 9 and its loop reaches entry 28 and beyond, which
        ' are the bands. Int drops any fraction, so 12.7 shows 1 ten and 2 units.
        For a = 0 To 2
            blocchi_visti(a) = Int(num_da_rappr / (10 ^ (2 - a)))

            num_da_rappr = num_da_rappr - blocchi_visti(a) * (10 ^ (2 - a))

        Next
        ' A count of 0 puts the loop's end below its start, so no piece of that group is shown.
        For a = 19 To 18 + blocchi_visti(0)
            pt(a).Visible = True
        Next
        For a = 10 To 9 + blocchi_visti(1)
            pt(a).Visible = True
        Next
        For a = 1 To 0 + blocchi_visti(2)
            pt(a).Visible = True
        Next
    End Sub
    Public Sub p_blocchi_mille_1_nulla(num)
    End Sub
    ''' <summary>
    ''' A thousands version with smaller pieces: 25-pixel units at y 520 (1–9), 25 by 120 tens at y
    ''' 380 (10–18), hundreds shrinking from 120 to 80 from y 245 (19–27) and 130-pixel thousands at
    ''' y 98 (28–36). These sit over four coloured bands, and num is then shown with four digits.
    ''' </summary>
    Public Sub p_blocchi_mille_1(num)
        Dim w_line = {0}
        Dim w_back = {PictureBoxSizeMode.StretchImage}
        Dim h = {25}
        Dim largh = {25}
        Dim calc_x As Object = gen.calc_posx(10, 60, 1, 9)
        Dim calc_y As Object = gen.calc_posy(520, 60, 1, 9)
        Dim imma = {mag_imm.PictureBox24.Image}
        prep_imm.p_im(h, largh, calc_x, calc_y, imma, w_back, w_line)
        For a = 1 To 9
            pt(a).backcolor = Color.BlueViolet
        Next
        w_line = {0}
        w_back = {PictureBoxSizeMode.StretchImage}
        h = {120}
        largh = {25}
        calc_x = gen.calc_posx(10, 60, 1, 9)
        calc_y = gen.calc_posy(380, 60, 1, 9)
        imma = {mag_imm.PictureBox23.Image}
        prep_imm.p_im(h, largh, calc_x, calc_y, imma, w_back, w_line)
        For a = 10 To 18
            pt(a).backcolor = Color.Orange
        Next
        Dim zero = 245

        w_line = {0}
        w_back = {PictureBoxSizeMode.StretchImage}
        h = {120, 115, 110, 105, 100, 95, 90, 85, 80}
        largh = {120, 115, 110, 105, 100, 95, 90, 85, 80}
        calc_x = gen.calc_posx(10, 58, 1, 9)
        calc_y = {zero + 0, zero + 5, zero + 10, zero + 15, zero + 20, zero + 25, zero + 30, zero + 35, zero + 40}
        imma = {mag_imm.PictureBox22.Image}
        prep_imm.p_im(h, largh, calc_x, calc_y, imma, w_back, w_line)
        For a = 19 To 27
            pt(a).backcolor = Color.GreenYellow
        Next
        zero = 98
        Dim zero_2 = 100
        w_line = {0}
        w_back = {PictureBoxSizeMode.StretchImage}
        h = {130, 130, 130, 130, 130, 130, 130, 130, 130}
        largh = {130, 130, 130, 130, 130, 130, 130, 130, 130}
        ' Only the first five thousands positions differ. The sixth to ninth all sit at x 600 and
        ' overlap one another.
        calc_x = {10, 150, 290, 420, 550, 600, 600, 600, 600}
        calc_y = {98, 98, 98, 98, 98, 98, 98, 98, 98}
        imma = {mag_imm.PictureBox21.Image}
        prep_imm.p_im(h, largh, calc_x, calc_y, imma, w_back, w_line)
        ' Raises the nine thousands pieces above anything already placed.
        For a = 0 To 8
            pt(28 + a).BringToFront()
        Next
        For a = 28 To 36
            pt(a).backcolor = Color.Magenta
        Next
        w_line = {1}
        w_back = {PictureBoxSizeMode.StretchImage}
        h = {140, 130, 130, 40}
        largh = {576, 576, 576, 576}
        calc_x = {2, 2, 2, 2}
        calc_y = {96, 240, 375, 510}
        Dim colo = {Color.Magenta, Color.GreenYellow, Color.Orange, Color.BlueViolet}
        prep_imm.p_im_bis(h, largh, calc_x, calc_y, w_back, w_line, colo)
        For a = 1 To 36
            pt(a).Enabled = False
        Next
        For a = 1 To 36
            pt(a).Visible = False
        Next
        For a = 1 To 3
            pt(36 + a).Enabled = True
        Next
        Dim blocchi_visti(3)
        Dim num_da_rappr = num

        ' For example, 2345 gives 2, 3, 4, 5, shown as entries 28–29, 19–21, 10–13 and 1–5. From
        ' 10000 the thousands count passes the nine pieces available.
        For a = 0 To 3
            blocchi_visti(a) = Int(num_da_rappr / (10 ^ (3 - a)))

            num_da_rappr = num_da_rappr - blocchi_visti(a) * (10 ^ (3 - a))

        Next
        For a = 28 To 27 + blocchi_visti(0)
            pt(a).Visible = True
        Next
        For a = 19 To 18 + blocchi_visti(1)
            pt(a).Visible = True
        Next
        For a = 10 To 9 + blocchi_visti(2)
            pt(a).Visible = True
        Next
        For a = 1 To 0 + blocchi_visti(3)
            pt(a).Visible = True
        Next
    End Sub
    ''' <summary>
    ''' Places imm on a grid starting at (x, y), with spacings dist_or and dist_vert and scale
    ''' coeff. It then calls p_im2 again at the same positions, passing {81} where the images went,
    ''' and raises one entry per grid position from 1 upward. rig goes where p_abaco passes num_x,
    ''' and col where it passes num_y.
    ''' </summary>
    Public Sub p_carte(x, y, coeff, col, rig, dist_or, dist_vert, imm)
        Dim w_line = {0}
        Dim mett_a_fuoco() = {coeff}
        Dim calc_x = gen.calc_posx(x, dist_or, rig, col)
        Dim calc_y = gen.calc_posy(y, dist_vert, rig, col)
        prep_imm.p_im2(calc_x, calc_y, imm, mett_a_fuoco, w_line)
        mett_a_fuoco = {coeff}
        Dim colo = {81}

        calc_x = gen.calc_posx(x, dist_or, rig, col)
        calc_y = gen.calc_posy(y, dist_vert, rig, col)
        prep_imm.p_im2(calc_x, calc_y, colo, mett_a_fuoco, w_line)
        For a = 1 To UBound(calc_x) + 1
            pt(a).BringToFront()
        Next
    End Sub
End Module
End Namespace
