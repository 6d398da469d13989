' Sets up and replays twelve exercises on metres, decimetres and centimetres. prep_int fills the
' per-exercise counts, moves the position to exercise 1 (esercx = 1, ne = 1, sotto_es = 1,
' sotto_sotto_es = 1) and then calls prep_intervento. ritorno and inizio route through a Select on
' esercx to the matching esercizioNN routine. Each routine branches on ne and then on sotto_es: on
' the first pass it draws the prompt and the pieces, and on later passes it only re-arms the same
' answer key. That key therefore appears twice in each routine, and both copies must be edited
' together.
Namespace MathExercises
Module int30
    ''' <summary>
    ''' Answer arrays for att_ass_l2 follow one rule in every exercise here: for each violet card in
    ''' order, they give the position of its yellow card. Here "100 volte più piccolo" is violet 1
    ''' and pairs with yellow 2, centimetre; "10 volte" is violet 2 and pairs with yellow 1,
    ''' decimetre; so the key is {2, 1}.
    ''' </summary>
    Private Sub esercizio01()
        If ne = 1 Then
            If sotto_es = 1 Then
                ' The setup steps run only when memorizza returns "inizio". With any other result
                ' on sotto_es = 1, nothing is drawn or armed.
                If memorizza(, , , , , , , , , , , True) = "inizio" Then
                    scarica_es()

                    p_cons8("Indica il valore delle parole scritte nei cartellini gialli mettendo vicino ad esse il cartellino viola corrispondente.", 100, 18, 10, 1, True, spieg_ass_vert_l2_12, 3)

                    p_ass_vert_l2_12(10, 200, 100, 200, 60, 330, 150, 18, {"deci- metro =", "centi- metro ="}, {"100 volte più piccolo del m", "10 volte più piccolo del m"}, {Color.Yellow}, {Color.Magenta})
                    att_ass_l2({2, 1})
                End If
            Else
                ' Later passes redraw nothing and only re-arm the key, which must stay identical
                ' to the one at setup.
                If sotto_es > 1 Then
                    att_ass_l2({2, 1})
                End If
            End If
        End If
    End Sub
    Private Sub esercizio02()
        If ne = 1 Then
            If sotto_es = 1 Then
                If memorizza(, , , , , , , , , , , True) = "inizio" Then
                    p_cons8("Rispondi alle domande scegliendo tra le risposte messe a fianco di ognuna.", 100, 18, 10, 1, True, "", 3)

                    ' The six choices are read in pairs beside the three questions. Question 1
                    ' takes choice 1 (10 dm per m), question 2 takes choice 4 (100 cm per m) and
                    ' question 3 takes choice 5 (10 cm per dm), which gives {1, 4, 5}.
                    p_l1_11({100}, {250}, {"Quanti decimetri ci vogliono per fare un metro?", "Quanti centimetri ci vogliono per fare un metro?", "Quanti centimetri ci vogliono per fare un decimetro?"}, calc_posx(80, 200, 3, 1), calc_posy(120, 150, 3, 1), {New Font("arial", 16 * rsh, FontStyle.Bold)}, {1}, New Integer(0) {}, {Color.Black}, {Color.Transparent})
                    p_c_6({60}, {100}, calc_posx(300, 100, 3, 2), calc_posy(130, 150, 3, 2), 18, {"10", "100", "10", "100", "10", "100"})
                    att_risposte_c({1, 4, 5}, True)
                End If
            Else
                If sotto_es > 1 Then
                    ' Same answers as the setup step, as indexes into the six choices.
                    att_risposte_c({1, 4, 5}, True)
                End If
            End If
        End If
    End Sub
    Private Sub esercizio03()
        If ne = 1 Then
            If sotto_es = 1 Then
                If memorizza(, , , , , , , , , , , True) = "inizio" Then
                    scarica_es()
                    p_cons8("Associa ad od ogni parola scritta nei cartellini gialli il suo simbolo matematico.", 100, 18, 10, 1, True, spieg_ass_vert_l2_12, 3)

                    ' Violet "dm" pairs with yellow 2 "decimetro", "cm" with yellow 3 and "m" with
                    ' yellow 1, giving {2, 3, 1}.
                    p_ass_vert_l2_12(10, 200, 220, 100, 50, 330, 150, 24, {"metro =", "decimetro =", "centimetro ="}, {"dm", "cm", "m"}, {Color.Yellow}, {Color.Magenta})
                    att_ass_l2({2, 3, 1})
                End If
            Else
                If sotto_es > 1 Then
                    att_ass_l2({2, 3, 1})
                End If
            End If
        End If
    End Sub
    Private Sub esercizio04()
        If ne = 1 Then
            If sotto_es = 1 Then
                If memorizza(, , , , , , , , , , , True) = "inizio" Then
                    scarica_es()
                    p_cons8("Associa ad od ogni simbolo il suo valore.", 100, 18, 10, 1, True, spieg_ass_vert_l2_12, 3)

                    ' The leading vbLf puts each symbol on its own line inside the yellow card.
                    ' The key matches exercise 1: "100 volte" goes to yellow 2 "cm=", "10 volte"
                    ' to yellow 1 "dm=".
                    p_ass_vert_l2_12(10, 200, 100, 200, 80, 330, 150, 20, {vbLf & "dm=", vbLf & "cm="}, {"100 volte più piccolo del m", "10 volte più piccolo del m"}, {Color.Yellow}, {Color.Magenta})
                    att_ass_l2({2, 1})
                End If
            Else
                If sotto_es > 1 Then
                    att_ass_l2({2, 1})
                End If
            End If
        End If
    End Sub
    Private Sub esercizio05()
        If ne = 1 Then
            If sotto_es = 1 Then
                If memorizza(, , , , , , , , , , , True) = "inizio" Then
                    scarica_es()
                    p_cons8("Quanto misurano di lunghezza le cose che sono scritte nei cartellini gialli? Associa ad ognuna di esse il cartellino viola che più si adatta.", 100, 18, 10, 1, True, spieg_ass_vert_l2_12, 3)

                    ' Violet "1 m" pairs with the table (1), "1 cm" with the nail (2) and "1 dm"
                    ' with the chalk (3), so the key is {1, 2, 3}.
                    p_ass_vert_l2_12(10, 200, 200, 100, 40, 330, 150, 20, {"tavolo=", "unghia=", "gessetto="}, {"1 m", "1 cm", "1 dm"}, {Color.Yellow}, {Color.Magenta})
                    att_ass_l2({1, 2, 3})
                End If
            Else
                If sotto_es > 1 Then
                    att_ass_l2({1, 2, 3})
                End If
            End If
        End If
    End Sub
    Private Sub esercizio06()
        If ne = 1 Then
            If sotto_es = 1 Then
                If memorizza(, , , , , , , , , , , True) = "inizio" Then
                    scarica_es()
                    p_cons8("Metti in ordine di grandezza queste misure, partendo dalla più piccola.", 100, 18, 10, 1, True, spieg_ass_vert_l2_12, 3)

                    ' The yellow cards "1", "2" and "3" are rank positions, smallest first. 2 dm
                    ' ranks 1, 1 m = 10 dm ranks 3 and 3 dm ranks 2, giving {1, 3, 2}.
                    p_ass_vert_l2_12(100, 200, 100, 100, 40, 230, 150, 20, {"1", "2", "3"}, {"2 dm", "1 m", "3 dm"}, {Color.Yellow}, {Color.Magenta})
                    att_ass_l2({1, 3, 2})
                End If
            Else
                If sotto_es > 1 Then
                    att_ass_l2({1, 3, 2})
                End If
            End If
        End If
    End Sub
    Private Sub esercizio07()
        If ne = 1 Then
            If sotto_es = 1 Then
                If memorizza(, , , , , , , , , , , True) = "inizio" Then
                    scarica_es()
                    p_cons8("Metti in ordine crescente queste misure.", 100, 18, 10, 1, True, spieg_ass_vert_l2_12, 3)

                    ' In rank order, 3 cm < 6 cm < 1 dm = 10 cm, so the violet cards 6 cm, 3 cm
                    ' and 1 dm get ranks {2, 1, 3}.
                    p_ass_vert_l2_12(100, 200, 100, 100, 40, 230, 150, 20, {"1", "2", "3"}, {"6 cm", "3 cm", "1 dm"}, {Color.Yellow}, {Color.Magenta})
                    att_ass_l2({2, 1, 3})
                End If
            Else
                If sotto_es > 1 Then
                    att_ass_l2({2, 1, 3})
                End If
            End If
        End If
    End Sub
    Private Sub esercizio08()
        If ne = 1 Then
            If sotto_es = 1 Then
                If memorizza(, , , , , , , , , , , True) = "inizio" Then
                    scarica_es()
                    p_cons8("Metti in ordine crescente queste misure.", 100, 18, 10, 1, True, spieg_ass_vert_l2_12, 3)

                    ' Converting to decimetres gives 13 dm, 5 dm and 1 m = 10 dm, so their ranks
                    ' are 3, 1 and 2.
                    p_ass_vert_l2_12(100, 200, 100, 100, 40, 230, 150, 20, {"1", "2", "3"}, {"13 dm", "5 dm", "1 m"}, {Color.Yellow}, {Color.Magenta})
                    att_ass_l2({3, 1, 2})
                End If
            Else
                If sotto_es > 1 Then
                    att_ass_l2({3, 1, 2})
                End If
            End If
        End If
    End Sub
    Private Sub esercizio09()
        If ne = 1 Then
            If sotto_es = 1 Then
                If memorizza(, , , , , , , , , , , True) = "inizio" Then
                    scarica_es()
                    p_cons8("Metti in ordine crescente queste misure.", 100, 18, 10, 1, True, spieg_ass_vert_l2_12, 3)

                    ' The three cards are 1 dm = 10 cm, 1 m = 100 cm and 1 cm, which rank 2, 3 and
                    ' 1.
                    p_ass_vert_l2_12(100, 200, 100, 100, 40, 230, 150, 20, {"1", "2", "3"}, {"1 dm", "1 m", "1 cm"}, {Color.Yellow}, {Color.Magenta})
                    att_ass_l2({2, 3, 1})
                End If
            Else
                If sotto_es > 1 Then
                    att_ass_l2({2, 3, 1})
                End If
            End If
        End If
    End Sub
    Private Sub esercizio10()
        If ne = 1 Then
            If sotto_es = 1 Then
                If memorizza(, , , , , , , , , , , True) = "inizio" Then
                    p_cons8("quali di queste equivalenze sono vere? indicale con un clic.", 100, 18, 10, 1, True, "", 3)

                    ' Only the true equivalences count: choice 2 (6 m = 600 cm), choice 5 (5 m =
                    ' 50 dm) and choice 6 (8 m = 800 cm). The key lists them as {5, 2, 6}, not in
                    ' display order. Choices 1, 3 and 4 use the wrong factor.
                    p_c_6({60}, {180}, calc_posx(150, 180, 6, 1), calc_posy(130, 60, 6, 1), 18, {"9 m = 900 dm", "6 m = 600 cm", "7 m = 70 cm", "1 m = 100 dm", "5 m = 50 dm", "8 m = 800 cm"})
                    att_risposte_c({5, 2, 6}, False)
                End If
            Else
                If sotto_es > 1 Then
                    att_risposte_c({5, 2, 6}, False)
                End If
            End If
        End If
    End Sub
    Private Sub esercizio11()
        ' This exercise has three ne branches, which matches eserc(11) = 3 in prep_int.
        If ne = 1 Then
            If sotto_es = 1 Then
                If memorizza(, , , , , , , , , , , True) = "inizio" Then
                    p_cons8("Completa queste equivalenze.", 90, 18, 10, 1, True, spieg_scrivi_tab_mezzo_t_6, 3)

                    ' The eight prompts are laid out by calc_posx and calc_posy with a count of 8.
                    ' Their order must match the answer, index and unit arrays in the next call
                    ' item by item.
                    p_t_7({35}, {200}, calc_posx(150, 68, 8, 1), calc_posy(100, 42, 8, 1), {"3 m = .. dm", "6 m = .. dm", "12 m = .. dm", "18 m = .. dm", "1 m = .. cm", "3 m = .. cm", "7 m = .. cm", "8 m = .. cm"}, 18, {Color.Yellow})
                    ' Each answer applies the factor to its prompt: metres to decimetres
                    ' multiplies by 10 (3 m → "30", 18 m → "180"), and metres to centimetres by
                    ' 100 (7 m → "700"). The unit array gives the matching " dm" or " cm" for each
                    ' item.
                    attiva_scrivi.att_scrivi_tab_mezzo_t_6({"30", "60", "120", "180", "100", "300", "700", "800"}, {1, 2, 3, 4, 5, 6, 7, 8}, tt, {" dm", " dm", " dm", " dm", " cm", " cm", " cm", " cm"}, {2, 2, 2, 2, 2, 2, 2, 2}, True)
                End If
            Else
                If sotto_es > 1 Then
                    attiva_scrivi.att_scrivi_tab_mezzo_t_6({"30", "60", "120", "180", "100", "300", "700", "800"}, {1, 2, 3, 4, 5, 6, 7, 8}, tt, {" dm", " dm", " dm", " dm", " cm", " cm", " cm", " cm"}, {2, 2, 2, 2, 2, 2, 2, 2}, True)
                End If
            End If
        ElseIf ne = 2 Then
            If sotto_es = 1 Then
                If memorizza(, , , , , , , , , , , True) = "inizio" Then
                    p_cons8("RIFLETTO: quale operazione si fa per eseguire un'equivalenza tra METRI e DECIMETRI?", 90, 18, 10, 1, True, "", 3)

                    ' Only four labels are passed, for four choices. The ne = 2 key is choice 1
                    ' ("per 10").
                    p_c_6({60}, {250}, calc_posx(20, 250, 2, 2), calc_posy(450, 60, 2, 2), 12, {"Si moltlipica per 10", "Si moltlipica per 100", "Si moltlipica per 1000", "Si moltlipica per 2"})
                    att_risposte_c({1}, False)
                End If
            Else
                If sotto_es > 1 Then
                    att_risposte_c({1}, False)
                End If
            End If
        ElseIf ne = 3 Then
            If sotto_es = 1 Then
                If memorizza(, , , , , , , , , , , True) = "inizio" Then
                    ' Before this step is drawn, entries 1 to 80 of ct have visible set to False.
                    ' The ne = 2 branch does not do this.
                    For a = 1 To 80
                        ct(a).visible = False
                    Next
                    p_cons8("RIFLETTO: quale operazione si fa per eseguire un'equivalenza tra METRI e CENTIMETRI?", 90, 18, 10, 1, True, "", 3)

                    ' Same four choices as the ne = 2 step, but metres to centimetres is choice 2
                    ' ("per 100"), so the key is {2}.
                    p_c_6({60}, {250}, calc_posx(20, 250, 2, 2), calc_posy(450, 60, 2, 2), 12, {"Si moltlipica per 10", "Si moltlipica per 100", "Si moltlipica per 1000", "Si moltlipica per 2"})
                    att_risposte_c({2}, False)
                End If
            Else
                If sotto_es > 1 Then
                    att_risposte_c({2}, False)
                End If
            End If
        End If
    End Sub
    Private Sub esercizio12()
        ' This exercise has two ne branches, which matches eserc(12) = 2.
        If ne = 1 Then
            If sotto_es = 1 Then
                If memorizza(, , , , , , , , , , , True) = "inizio" Then
                    p_cons8("Completa queste equivalenze.", 90, 18, 10, 1, True, spieg_scrivi_tab_mezzo_t_6, 3)

                    p_t_7({35}, {200}, calc_posx(150, 68, 8, 1), calc_posy(100, 42, 8, 1), {"3 dm = .. cm", "6 dm = .. cm", "12 dm = .. cm", "18 dm = .. cm", "25 dm = .. cm", "36 dm = .. cm", "40 dm = .. cm", "65 dm = .. cm"}, 18, {Color.Yellow})
                    ' Decimetres to centimetres multiplies by 10: 25 dm → "250" and 65 dm → "650".
                    ' Every unit suffix is therefore " cm".
                    attiva_scrivi.att_scrivi_tab_mezzo_t_6({"30", "60", "120", "180", "250", "360", "400", "650"}, {1, 2, 3, 4, 5, 6, 7, 8}, tt, {" cm", " cm", " cm", " cm", " cm", " cm", " cm", " cm"}, {2, 2, 2, 2, 2, 2, 2, 2}, True)
                End If
            Else
                If sotto_es > 1 Then
                    attiva_scrivi.att_scrivi_tab_mezzo_t_6({"30", "60", "120", "180", "250", "360", "400", "650"}, {1, 2, 3, 4, 5, 6, 7, 8}, tt, {" cm", " cm", " cm", " cm", " cm", " cm", " cm", " cm"}, {2, 2, 2, 2, 2, 2, 2, 2}, True)
                End If
            End If
        ElseIf ne = 2 Then
            If sotto_es = 1 Then
                If memorizza(, , , , , , , , , , , True) = "inizio" Then
                    ' The prompt text, choices and key {1} are identical to the ne = 2 step of
                    ' esercizio11.
                    p_cons8("RIFLETTO: quale operazione si fa per eseguire un'equivalenza tra METRI e DECIMETRI?", 90, 18, 10, 1, True, "", 3)

                    p_c_6({60}, {250}, calc_posx(20, 250, 2, 2), calc_posy(450, 60, 2, 2), 12, {"Si moltlipica per 10", "Si moltlipica per 100", "Si moltlipica per 1000", "Si moltlipica per 2"})
                    att_risposte_c({1}, False)
                End If
            Else
                If sotto_es > 1 Then
                    att_risposte_c({1}, False)
                End If
            End If
        End If
    End Sub
    ''' <summary>
    ''' When f.rit is visible, n_intervento goes back to 0 and scarica_tutto runs before ritorno
    ''' dispatches to the current exercise. Otherwise only p_schermo is called.
    ''' </summary>
    Sub inizio()
        If f.rit.Visible = True Then
            n_intervento = 0

            scarica_tutto()
            ritorno()
        Else
            p_schermo()
        End If
    End Sub
    ''' <summary>
    ''' Entries 1 to 12 of eserc match the twelve exercises, and each value equals the number of ne
    ''' branches that exercise handles. All are 1 except 11 and 12.
    ''' </summary>
    Sub prep_int()
        eserc(1) = 1
        eserc(2) = 1
        eserc(3) = 1
        eserc(4) = 1
        eserc(5) = 1
        eserc(6) = 1
        eserc(7) = 1
        eserc(8) = 1
        eserc(9) = 1
        eserc(10) = 1
        eserc(11) = 3
        eserc(12) = 2

        ' This must equal the highest Case in ritorno; it also sets the countdown shown there.
        ult_eserc = 12

        esercx = 1
        ne = 1
        sotto_es = 1
        sotto_sotto_es = 1
        numi = 0

        ' prep_intervento is called only after every position and count field above is set.
        prep_intervento()
    End Sub
    ''' <summary>
    ''' Public entry point that forwards to the private ritorno.
    ''' </summary>
    Sub ritorno_int()
        ritorno()
    End Sub
    Private Sub ritorno()
        ' The counter shows how many exercises remain after the current one. With esercx = 1 it
        ' shows 11, and with esercx = 12 it shows 0. The integer result is converted implicitly to
        ' text.
        f.conta_es.text = ult_eserc - esercx
        ' An esercx outside 1 to 12 matches no Case, so the counter is updated but no exercise
        ' routine is called.
        Select Case esercx
            Case 1
                esercizio01()
            Case 2
                esercizio02()
            Case 3
                esercizio03()
            Case 4
                esercizio04()
            Case 5
                esercizio05()
            Case 6
                esercizio06()
            Case 7
                esercizio07()
            Case 8
                esercizio08()
            Case 9
                esercizio09()
            Case 10
                esercizio10()
            Case 11
                esercizio11()
            Case 12
                esercizio12()
        End Select
    End Sub
End Module
End Namespace
