' Module int14 holds twelve addition exercises and runs whichever one esercx selects, reached
' through ritorno. prep_int sets every counter to 1 and the per-exercise values, and inizio and
' ritorno_int both lead back into ritorno. Exercises 1 to 6 show a start number as arithmetic
' blocks with a yellow label such as "39+23=" and pass the exact sum to att_blocc_mod_ok, then,
' when ne is 2, pass the same sum to att_scrivi_etich_t_3b. Exercises 7 to 12 lay out a column
' addition as parallel token and coordinate arrays for p_operaz, then give att_operaz the answer
' digits in the same layout. In every exercise the set-up runs only when the first
' GameEngine.memorizza call returns "inizio", and later values of sotto_es only repeat the checker
' call.
Imports MathExercises.variabili_public
Namespace MathExercises
Module int14
    ''' <summary>
    ''' Blocks exercise 39 + 23 = 62, where the units give 9 + 3 = 12, so ten units are exchanged
    ''' for a ten. Only ne values 1 and 2 and sotto_es values of 1 or more reach any code; other
    ''' values leave the method without effect.
    ''' </summary>
    Private Sub esercizio01()

        Select Case ne
            Case 1
                Select Case sotto_es

                    Case 1  'inizio

                        ' The result of this call, made with True as the twelfth argument, is what
                        ' decides whether the set-up below runs. It is read before the second
                        ' call, which passes True as the fourteenth argument instead.
                        Dim stato = GameEngine.memorizza(Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, True, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing)
                        ' This call runs on every first pass, whatever the first call returned,
                        ' and it runs before the comparison, so the two calls always happen
                        ' together and in this order.
                        GameEngine.memorizza(Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, True, Nothing, Nothing, Nothing, Nothing, Nothing)

                        ' Any value other than "inizio" skips the whole set-up, including the
                        ' checker call, so on those passes nothing is armed here.
                        If stato = "inizio" Then


                            p_cons8("Aggiungi 23 al numero rappresentato dai blocchi e poi premi 'Invio'. " &
                                   "Puoi aggiungere prima le unità e poi le decine o viceversa.",
                                   80, 14, 12, 0, True, spieg_blocc_mod_ok, 1)

                            ' The block display starts at 39, the first operand in the label drawn
                            ' just below, so the learner only has to add 23 to it.
                            p_blocchi_1(39)

                            p_t_7({45}, {200}, {10}, {550}, {"39+23="}, 24, {Color.Yellow})

                            tt(1).Enabled = False


                            ' The target 62 is 39 + 23. It must stay equal to the target in the
                            ' Case Is > 1 branch and in the ne = 2 branch, or the stages would
                            ' check different results.
                            att_blocc_mod_ok(62, False)

                        End If

                    ' On later sub-steps the screen already exists, so only the checker is armed
                    ' again, with the same target, and no memorizza call is made.
                    Case Is > 1

                        att_blocc_mod_ok(62, False)

                End Select


            ' The second part reuses the same sum: the learner writes 62 into the label, so the
            ' value given to att_scrivi_etich_t_3b must match the blocks target.
            Case 2
                Select Case sotto_es
                    Case 1

                        Dim stato = GameEngine.memorizza(Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, True, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing)
                        GameEngine.memorizza(Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, True, Nothing, Nothing, Nothing, Nothing, Nothing)

                        If stato = "inizio" Then

                            p_cons3("Completa il cartellino mettendo il risultato.", spieg_scrivi_etich_t_3b, 3)
                            att_scrivi_etich_t_3b(62, 1, False)

                        End If


                    Case Is > 1

                        ' This repeats the Case 1 call without the memorizza calls or the prompt.
                        ' Keep its 62 equal to the one above.
                        att_scrivi_etich_t_3b(62, 1, False)

                End Select
        End Select
    End Sub


    ''' <summary>
    ''' Blocks exercise 128 + 23 = 151: the units give 8 + 3 = 11, an exchange into the tens, and
    ''' the tens give 2 + 2 + 1 = 5. The prompt does not mention the exchange, although it happens.
    ''' </summary>
    Private Sub esercizio02()

        Select Case ne
            Case 1
                Select Case sotto_es

                    Case 1  'inizio

                        Dim stato = GameEngine.memorizza(Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, True, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing)
                        GameEngine.memorizza(Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, True, Nothing, Nothing, Nothing, Nothing, Nothing)

                        If stato = "inizio" Then


                            p_cons8("Esegui, con i blocchi aritmetici, l'addizione scritta " &
                        "nel cartellino.",
                                   80, 14, 12, 0, True, spieg_blocc_mod_ok, 1)

                            ' The start number 128 and the label "128+23=" must show the same
                            ' first operand so the blocks and the written sum agree.
                            p_blocchi_1(128)

                            p_t_7({45}, {200}, {10}, {550}, {"128+23="}, 24, {Color.Yellow})

                            tt(1).Enabled = False


                            ' 151 is 128 + 23. The Case Is > 1 call and both ne = 2 calls use the
                            ' same number.
                            att_blocc_mod_ok(151, False)

                        End If

                    Case Is > 1

                        att_blocc_mod_ok(151, False)

                End Select


            Case 2
                Select Case sotto_es
                    Case 1

                        Dim stato = GameEngine.memorizza(Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, True, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing)
                        GameEngine.memorizza(Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, True, Nothing, Nothing, Nothing, Nothing, Nothing)

                        If stato = "inizio" Then

                            p_cons3("Completa il cartellino mettendo il risultato.", spieg_scrivi_etich_t_3b, 3)
                            ' The label is checked against 151, the sum already built with the
                            ' blocks in the ne = 1 part.
                            att_scrivi_etich_t_3b(151, 1, False)

                        End If


                    Case Is > 1

                        att_scrivi_etich_t_3b(151, 1, False)

                End Select
        End Select

    End Sub

    ''' <summary>
    ''' Blocks exercise 182 + 43 = 225: the units give 2 + 3 = 5 with no exchange, the tens give 8 +
    ''' 4 = 12, which exchanges ten tens for a hundred, and the hundreds give 1 + 1 = 2, which
    ''' matches the prompt's single tens-to-hundreds exchange.
    ''' </summary>
    Private Sub esercizio03()

        Select Case ne
            Case 1
                Select Case sotto_es

                    Case 1  'inizio

                        Dim stato = GameEngine.memorizza(Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, True, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing)
                        GameEngine.memorizza(Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, True, Nothing, Nothing, Nothing, Nothing, Nothing)

                        If stato = "inizio" Then


                            p_cons8("Esegui, con i blocchi aritmetici, l'addizione scritta " &
                        "nel cartellino. In questa addizione avviene il cambio " &
                        "tra decine e centinaia.",
                                   80, 14, 12, 0, True, spieg_blocc_mod_ok, 1)

                            p_blocchi_1(182)

                            p_t_7({45}, {200}, {10}, {550}, {"182+43="}, 24, {Color.Yellow})

                            tt(1).Enabled = False


                            ' 225 is 182 + 43. It is repeated unchanged in the three other calls
                            ' of this method.
                            att_blocc_mod_ok(225, False)

                        End If

                    Case Is > 1

                        att_blocc_mod_ok(225, False)

                End Select


            Case 2
                Select Case sotto_es
                    Case 1

                        Dim stato = GameEngine.memorizza(Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, True, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing)
                        GameEngine.memorizza(Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, True, Nothing, Nothing, Nothing, Nothing, Nothing)

                        If stato = "inizio" Then

                            p_cons3("Completa il cartellino mettendo il risultato.", spieg_scrivi_etich_t_3b, 3)
                            att_scrivi_etich_t_3b(225, 1, False)

                        End If


                    Case Is > 1

                        att_scrivi_etich_t_3b(225, 1, False)

                End Select
        End Select

    End Sub

    ''' <summary>
    ''' Blocks exercise 188 + 45 = 233 with two exchanges: units 8 + 5 = 13 carry one ten, tens 8 +
    ''' 4 + 1 = 13 carry one hundred, and hundreds 1 + 1 = 2.
    ''' </summary>
    Private Sub esercizio04()

        Select Case ne
            Case 1
                Select Case sotto_es

                    Case 1  'inizio

                        Dim stato = GameEngine.memorizza(Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, True, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing)
                        GameEngine.memorizza(Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, True, Nothing, Nothing, Nothing, Nothing, Nothing)

                        If stato = "inizio" Then


                            p_cons8("Esegui, con i blocchi aritmetici, l'addizione scritta " &
                        "nel cartellino. In questa addizione avvengono due cambi: " &
                        "il cambio tra unità e decine e tra decine e centinaia.",
                                   80, 14, 12, 0, True, spieg_blocc_mod_ok, 1)

                            p_blocchi_1(188)

                            p_t_7({45}, {200}, {10}, {550}, {"188+45="}, 24, {Color.Yellow})

                            tt(1).Enabled = False


                            ' 233 is 188 + 45, the sum every checker call in this method compares
                            ' against.
                            att_blocc_mod_ok(233, False)

                        End If

                    Case Is > 1

                        att_blocc_mod_ok(233, False)

                End Select


            Case 2
                Select Case sotto_es
                    Case 1

                        Dim stato = GameEngine.memorizza(Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, True, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing)
                        GameEngine.memorizza(Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, True, Nothing, Nothing, Nothing, Nothing, Nothing)

                        If stato = "inizio" Then

                            p_cons3("Completa il cartellino mettendo il risultato.", spieg_scrivi_etich_t_3b, 3)
                            att_scrivi_etich_t_3b(233, 1, False)

                        End If


                    Case Is > 1

                        att_scrivi_etich_t_3b(233, 1, False)

                End Select
        End Select
    End Sub

    ''' <summary>
    ''' Blocks exercise 379 + 45 = 424: units 9 + 5 = 14, tens 7 + 4 + 1 = 12, hundreds 3 + 1 = 4,
    ''' so both exchanges happen. The fourth numeric argument of p_cons8 is 1 here, where exercises
    ''' 1 to 4 pass 0.
    ''' </summary>
    Private Sub esercizio05()

        Select Case ne
            Case 1
                Select Case sotto_es

                    Case 1  'inizio

                        Dim stato = GameEngine.memorizza(Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, True, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing)
                        GameEngine.memorizza(Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, True, Nothing, Nothing, Nothing, Nothing, Nothing)

                        If stato = "inizio" Then


                            p_cons8("Esegui, con i blocchi aritmetici, l'addizione scritta " &
                        "nel cartellino. In questa addizione avvengono due cambi: " &
                        "il cambio tra unità e decine e tra decine e centinaia.",
                                   80, 14, 12, 1, True, spieg_blocc_mod_ok, 1)

                            p_blocchi_1(379)

                            p_t_7({45}, {200}, {10}, {550}, {"379+45="}, 24, {Color.Yellow})

                            tt(1).Enabled = False


                            ' 424 is 379 + 45. The same value goes to att_scrivi_etich_t_3b in the
                            ' ne = 2 part.
                            att_blocc_mod_ok(424, False)

                        End If

                    Case Is > 1

                        att_blocc_mod_ok(424, False)

                End Select


            Case 2
                Select Case sotto_es
                    Case 1

                        Dim stato = GameEngine.memorizza(Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, True, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing)
                        GameEngine.memorizza(Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, True, Nothing, Nothing, Nothing, Nothing, Nothing)

                        If stato = "inizio" Then

                            p_cons3("Completa il cartellino mettendo il risultato.", spieg_scrivi_etich_t_3b, 3)
                            att_scrivi_etich_t_3b(424, 1, False)

                        End If


                    Case Is > 1

                        att_scrivi_etich_t_3b(424, 1, False)

                End Select
        End Select
    End Sub


    ''' <summary>
    ''' Blocks exercise 488 + 245 = 733, the only blocks exercise here whose second operand has
    ''' three digits: units 8 + 5 = 13, tens 8 + 4 + 1 = 13, hundreds 4 + 2 + 1 = 7.
    ''' </summary>
    Private Sub esercizio06()

        Select Case ne
            Case 1
                Select Case sotto_es

                    Case 1  'inizio

                        Dim stato = GameEngine.memorizza(Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, True, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing)
                        GameEngine.memorizza(Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, True, Nothing, Nothing, Nothing, Nothing, Nothing)

                        If stato = "inizio" Then


                            p_cons8("Esegui, con i blocchi aritmetici, l'addizione scritta " &
                        "nel cartellino. In questa addizione avvengono due cambi: " &
                        "il cambio tra unità e decine e tra decine e centinaia.",
                                   80, 14, 12, 1, True, spieg_blocc_mod_ok, 1)

                            p_blocchi_1(488)

                            p_t_7({45}, {200}, {10}, {550}, {"488+245="}, 24, {Color.Yellow})

                            tt(1).Enabled = False


                            ' 733 is 488 + 245. It is repeated in the Case Is > 1 call and in both
                            ' ne = 2 calls.
                            att_blocc_mod_ok(733, False)

                        End If

                    Case Is > 1

                        att_blocc_mod_ok(733, False)

                End Select


            Case 2
                Select Case sotto_es
                    Case 1

                        Dim stato = GameEngine.memorizza(Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, True, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing)
                        GameEngine.memorizza(Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, True, Nothing, Nothing, Nothing, Nothing, Nothing)

                        If stato = "inizio" Then

                            p_cons3("Completa il cartellino mettendo il risultato.", spieg_scrivi_etich_t_3b, 3)
                            att_scrivi_etich_t_3b(733, 1, False)

                        End If


                    Case Is > 1

                        att_scrivi_etich_t_3b(733, 1, False)

                End Select
        End Select
    End Sub

    ''' <summary>
    ''' Column addition 39 + 23 = 62 with one carry, the only column exercise with two-digit
    ''' operands. It has no ne = 2 part, which matches eserc(7) = 1 in prep_int.
    ''' </summary>
    Private Sub esercizio07()

        Select Case ne
            Case 1
                Select Case sotto_es


                    Case 1  'inizio
                        ' These are declared without types, so they are Object and take whatever
                        ' the array literals below give them.
                        Dim l_espr, f_espr, c_espr, a_espr, m_espr, f_espr_aiut, c_espr_aiut, x_operaz, x_o, y_o

                        Dim stato = GameEngine.memorizza(Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, True, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing)
                        GameEngine.memorizza(Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, True, Nothing, Nothing, Nothing, Nothing, Nothing)

                        If stato = "inizio" Then


                            p_cons8("Esegui questa addizione. Questa addizione ha il riporto " &
                        "di una decina cioè bisogna cambiare 10 unità in una decina, riportarla " &
                        "mentalmente nella colonna delle decine e sommarla alle altre decine.",
                                 120, 16, 12, 2, True, spieg_operaz, 1)

                            ' Tokens are paired with f_espr and c_espr by position, so all three
                            ' arrays must keep the same length and order. Here the digits 3 and 9
                            ' sit at f 2 and 3 with the plus sign at 4, all in c 2, and the 2, the
                            ' 3 and the equals sign of 23 take f 2, 3 and 4 in c 3.
                            l_espr = {"3", "9", "+", "2", "3", "="}
                            f_espr = {2, 3, 4, 2, 3, 4}
                            c_espr = {2, 2, 2, 3, 3, 3}

                            a_espr = {2}
                            m_espr = {4}
                            ' f_espr_aiut holds 3, the f value of the units digits in this layout;
                            ' in exercises 8 to 12 the units sit at f 4, and it is 4 there.
                            f_espr_aiut = {3}
                            c_espr_aiut = 1

                            x_operaz = 18
                            ' x_o is 5 in this two-digit exercise and 6 in the three-digit ones
                            ' that follow. The same x_o, y_o and c_espr_aiut go to both p_operaz
                            ' and att_operaz.
                            x_o = 5
                            y_o = 5

                            ' The layout arrays go to p_operaz first. Then new arrays are assigned
                            ' to the same variables below, which leaves the arrays already passed
                            ' unchanged.
                            p_operaz(300, 250, 30, 30, x_o, y_o,
                                    l_espr, f_espr, c_espr, a_espr, m_espr, f_espr_aiut, x_operaz, c_espr_aiut)


                            Dim f_risp, c_risp, risp, p_risp

                            p_risp = "Scrivi il risultato"

                            ' The answer digits of 62 are listed units first: "2" at f 3 under the
                            ' units column and "6" at f 2 under the tens, all in c 4, the row
                            ' after the operands and the equals sign.
                            l_espr = {"2", "6"}
                            f_espr = {3, 2}
                            c_espr = {4, 4}

                            f_risp = {0}
                            ' risp is a one-element Object array holding the prompt text, paired
                            ' by index with the single entries of f_risp and c_risp.
                            risp = New Object() {p_risp}
                            c_risp = {0}
                            att_operaz(l_espr, f_espr, c_espr, f_risp, risp, c_risp, x_o, y_o, c_espr_aiut)

                        End If


                    ' Later sub-steps rebuild only the answer arrays and call att_operaz. The
                    ' digits, coordinates, x_o, y_o and c_espr_aiut must match the Case 1 block
                    ' exactly, or the two passes would describe different answers.
                    Case Is > 1
                        Dim l_espr, f_espr, c_espr, f_risp, c_risp, risp, p_risp, c_espr_aiut, x_o, y_o

                        c_espr_aiut = 1
                        x_o = 5
                        y_o = 5

                        p_risp = "Scrivi il risultato"

                        l_espr = {"2", "6"}
                        f_espr = {3, 2}
                        c_espr = {4, 4}

                        f_risp = {0}
                        risp = New Object() {p_risp}
                        c_risp = {0}
                        att_operaz(l_espr, f_espr, c_espr, f_risp, risp, c_risp, x_o, y_o, c_espr_aiut)

                End Select

        End Select
    End Sub

    ''' <summary>
    ''' Column addition 128 + 23 = 151: units 8 + 3 = 11 carry one ten, tens 2 + 2 + 1 = 5, hundreds
    ''' 1.
    ''' </summary>
    Private Sub esercizio08()

        Select Case ne
            Case 1
                Select Case sotto_es


                    Case 1  'inizio
                        Dim l_espr, f_espr, c_espr, a_espr, m_espr, f_espr_aiut, c_espr_aiut, x_operaz, x_o, y_o

                        Dim stato = GameEngine.memorizza(Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, True, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing)
                        GameEngine.memorizza(Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, True, Nothing, Nothing, Nothing, Nothing, Nothing)

                        If stato = "inizio" Then


                            p_cons8("Esegui questa addizione. Anche in questa adizione c'è " &
                        "il riporto di una decina.",
                                 120, 16, 12, 2, True, spieg_operaz, 1)

                            l_espr = {"1", "2", "8", "+", "2", "3", "="}
                            ' The second operand is right-aligned: its "2" takes f 3 and its "3"
                            ' takes f 4, under the tens and units of 128 at f 3 and 4, while f 2
                            ' holds only the hundreds digit of the first operand.
                            f_espr = {2, 3, 4, 5, 3, 4, 5}
                            c_espr = {2, 2, 2, 2, 3, 3, 3}

                            a_espr = {2}
                            m_espr = {4}
                            f_espr_aiut = {4}
                            c_espr_aiut = 1

                            x_operaz = 18
                            x_o = 6
                            y_o = 5

                            p_operaz(300, 250, 30, 30, x_o, y_o,
                                    l_espr, f_espr, c_espr, a_espr, m_espr, f_espr_aiut, x_operaz, c_espr_aiut)


                            Dim f_risp, c_risp, risp, p_risp

                            p_risp = "Scrivi il risultato"

                            ' 151 written units first: "1" at f 4, "5" at f 3, "1" at f 2, all in
                            ' c 4.
                            l_espr = {"1", "5", "1"}
                            f_espr = {4, 3, 2}
                            c_espr = {4, 4, 4}

                            f_risp = {0}
                            risp = New Object() {p_risp}
                            c_risp = {0}
                            att_operaz(l_espr, f_espr, c_espr, f_risp, risp, c_risp, x_o, y_o, c_espr_aiut)

                        End If


                    ' This copy must match the Case 1 answer, with x_o 6 for the three-digit
                    ' layout.
                    Case Is > 1
                        Dim l_espr, f_espr, c_espr, f_risp, c_risp, risp, p_risp, c_espr_aiut, x_o, y_o

                        c_espr_aiut = 1
                        x_o = 6
                        y_o = 5

                        p_risp = "Scrivi il risultato"

                        l_espr = {"1", "5", "1"}
                        f_espr = {4, 3, 2}
                        c_espr = {4, 4, 4}

                        f_risp = {0}
                        risp = New Object() {p_risp}
                        c_risp = {0}
                        att_operaz(l_espr, f_espr, c_espr, f_risp, risp, c_risp, x_o, y_o, c_espr_aiut)

                End Select

        End Select
    End Sub

    ''' <summary>
    ''' Column addition 182 + 43 = 225, with its carry only into the hundreds: units 2 + 3 = 5, tens
    ''' 8 + 4 = 12, hundreds 1 + 1 = 2.
    ''' </summary>
    Private Sub esercizio09()

        Select Case ne
            Case 1
                Select Case sotto_es


                    Case 1  'inizio
                        Dim l_espr, f_espr, c_espr, a_espr, m_espr, f_espr_aiut, c_espr_aiut, x_operaz, x_o, y_o

                        Dim stato = GameEngine.memorizza(Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, True, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing)
                        GameEngine.memorizza(Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, True, Nothing, Nothing, Nothing, Nothing, Nothing)

                        If stato = "inizio" Then


                            p_cons8("Esegui questa addizione. In questa adizione c'è " &
                        "il riporto di un centinaio.",
                                 120, 16, 12, 2, True, spieg_operaz, 1)

                            l_espr = {"1", "8", "2", "+", "4", "3", "="}
                            f_espr = {2, 3, 4, 5, 3, 4, 5}
                            c_espr = {2, 2, 2, 2, 3, 3, 3}

                            a_espr = {2}
                            m_espr = {4}
                            f_espr_aiut = {4}
                            c_espr_aiut = 1

                            x_operaz = 18
                            x_o = 6
                            y_o = 5

                            p_operaz(300, 250, 30, 30, x_o, y_o,
                                    l_espr, f_espr, c_espr, a_espr, m_espr, f_espr_aiut, x_operaz, c_espr_aiut)


                            Dim f_risp, c_risp, risp, p_risp

                            p_risp = "Scrivi il risultato"

                            ' 225 written units first as 5, 2, 2, at f 4, 3 and 2.
                            l_espr = {"5", "2", "2"}
                            f_espr = {4, 3, 2}
                            c_espr = {4, 4, 4}

                            f_risp = {0}
                            risp = New Object() {p_risp}
                            c_risp = {0}
                            att_operaz(l_espr, f_espr, c_espr, f_risp, risp, c_risp, x_o, y_o, c_espr_aiut)

                        End If


                    Case Is > 1
                        Dim l_espr, f_espr, c_espr, f_risp, c_risp, risp, p_risp, c_espr_aiut, x_o, y_o

                        c_espr_aiut = 1
                        x_o = 6
                        y_o = 5

                        p_risp = "Scrivi il risultato"

                        l_espr = {"5", "2", "2"}
                        f_espr = {4, 3, 2}
                        c_espr = {4, 4, 4}

                        f_risp = {0}
                        risp = New Object() {p_risp}
                        c_risp = {0}
                        att_operaz(l_espr, f_espr, c_espr, f_risp, risp, c_risp, x_o, y_o, c_espr_aiut)

                End Select

        End Select
    End Sub
    ''' <summary>
    ''' Column addition 188 + 45 = 233 with two carries: units 8 + 5 = 13, tens 8 + 4 + 1 = 13,
    ''' hundreds 1 + 1 = 2.
    ''' </summary>
    Private Sub esercizio10()

        Select Case ne
            Case 1
                Select Case sotto_es


                    Case 1  'inizio
                        Dim l_espr, f_espr, c_espr, a_espr, m_espr, f_espr_aiut, c_espr_aiut, x_operaz, x_o, y_o

                        Dim stato = GameEngine.memorizza(Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, True, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing)
                        GameEngine.memorizza(Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, True, Nothing, Nothing, Nothing, Nothing, Nothing)

                        If stato = "inizio" Then


                            p_cons8("Esegui questa addizione. In questa adizione c'è " &
                        "il doppio riporto: prima di una decina e poi di un centinaio.",
                                 120, 16, 12, 2, True, spieg_operaz, 1)

                            l_espr = {"1", "8", "8", "+", "4", "5", "="}
                            f_espr = {2, 3, 4, 5, 3, 4, 5}
                            c_espr = {2, 2, 2, 2, 3, 3, 3}

                            a_espr = {2}
                            m_espr = {4}
                            f_espr_aiut = {4}
                            c_espr_aiut = 1

                            x_operaz = 18
                            x_o = 6
                            y_o = 5

                            p_operaz(300, 250, 30, 30, x_o, y_o,
                                    l_espr, f_espr, c_espr, a_espr, m_espr, f_espr_aiut, x_operaz, c_espr_aiut)


                            Dim f_risp, c_risp, risp, p_risp

                            p_risp = "Scrivi il risultato"

                            ' 233 written units first as 3, 3, 2. The same arrays are rebuilt in
                            ' the Case Is > 1 branch.
                            l_espr = {"3", "3", "2"}
                            f_espr = {4, 3, 2}
                            c_espr = {4, 4, 4}

                            f_risp = {0}
                            risp = New Object() {p_risp}
                            c_risp = {0}
                            att_operaz(l_espr, f_espr, c_espr, f_risp, risp, c_risp, x_o, y_o, c_espr_aiut)

                        End If


                    Case Is > 1
                        Dim l_espr, f_espr, c_espr, f_risp, c_risp, risp, p_risp, c_espr_aiut, x_o, y_o

                        c_espr_aiut = 1
                        x_o = 6
                        y_o = 5

                        p_risp = "Scrivi il risultato"

                        l_espr = {"3", "3", "2"}
                        f_espr = {4, 3, 2}
                        c_espr = {4, 4, 4}

                        f_risp = {0}
                        risp = New Object() {p_risp}
                        c_risp = {0}
                        att_operaz(l_espr, f_espr, c_espr, f_risp, risp, c_risp, x_o, y_o, c_espr_aiut)

                End Select

        End Select
    End Sub


    ''' <summary>
    ''' Column addition 379 + 45 = 424 with two carries: units 9 + 5 = 14, tens 7 + 4 + 1 = 12,
    ''' hundreds 3 + 1 = 4.
    ''' </summary>
    Private Sub esercizio11()

        Select Case ne
            Case 1
                Select Case sotto_es


                    Case 1  'inizio
                        Dim l_espr, f_espr, c_espr, a_espr, m_espr, f_espr_aiut, c_espr_aiut, x_operaz, x_o, y_o

                        Dim stato = GameEngine.memorizza(Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, True, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing)
                        GameEngine.memorizza(Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, True, Nothing, Nothing, Nothing, Nothing, Nothing)

                        If stato = "inizio" Then

                            p_cons8("Esegui questa addizione. Anche in questa addizione " &
                                    "c'è il doppio riporto: prima di una decina e poi " &
                                    "di un centinaio.",
                                 120, 16, 12, 2, True, spieg_operaz, 1)

                            l_espr = {"3", "7", "9", "+", "4", "5", "="}
                            f_espr = {2, 3, 4, 5, 3, 4, 5}
                            c_espr = {2, 2, 2, 2, 3, 3, 3}

                            a_espr = {2}
                            m_espr = {4}
                            f_espr_aiut = {4}
                            c_espr_aiut = 1

                            x_operaz = 18
                            x_o = 6
                            y_o = 5

                            p_operaz(300, 250, 30, 30, x_o, y_o,
                                    l_espr, f_espr, c_espr, a_espr, m_espr, f_espr_aiut, x_operaz, c_espr_aiut)


                            Dim f_risp, c_risp, risp, p_risp

                            p_risp = "Scrivi il risultato"

                            ' 424 written units first as 4, 2, 4, at f 4, 3 and 2.
                            l_espr = {"4", "2", "4"}
                            f_espr = {4, 3, 2}
                            c_espr = {4, 4, 4}

                            f_risp = {0}
                            risp = New Object() {p_risp}
                            c_risp = {0}
                            att_operaz(l_espr, f_espr, c_espr, f_risp, risp, c_risp, x_o, y_o, c_espr_aiut)

                        End If


                    Case Is > 1
                        Dim l_espr, f_espr, c_espr, f_risp, c_risp, risp, p_risp, c_espr_aiut, x_o, y_o

                        c_espr_aiut = 1
                        x_o = 6
                        y_o = 5

                        p_risp = "Scrivi il risultato"

                        l_espr = {"4", "2", "4"}
                        f_espr = {4, 3, 2}
                        c_espr = {4, 4, 4}

                        f_risp = {0}
                        risp = New Object() {p_risp}
                        c_risp = {0}
                        att_operaz(l_espr, f_espr, c_espr, f_risp, risp, c_risp, x_o, y_o, c_espr_aiut)

                End Select

        End Select
    End Sub

    ''' <summary>
    ''' Column addition 488 + 245 = 733. The second operand has three digits, so there are eight
    ''' tokens and it starts at f 2 like the first operand.
    ''' </summary>
    Private Sub esercizio12()

        Select Case ne
            Case 1
                Select Case sotto_es


                    Case 1  'inizio
                        Dim l_espr, f_espr, c_espr, a_espr, m_espr, f_espr_aiut, c_espr_aiut, x_operaz, x_o, y_o

                        Dim stato = GameEngine.memorizza(Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, True, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing)
                        GameEngine.memorizza(Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, True, Nothing, Nothing, Nothing, Nothing, Nothing)

                        If stato = "inizio" Then

                            p_cons8("Ancora un' addizione con il doppio riporto (o cambio)",
                                 120, 16, 12, 2, True, spieg_operaz, 1)

                            ' Eight tokens here, so f_espr and c_espr also need eight entries
                            ' each, in the same order.
                            l_espr = {"4", "8", "8", "+", "2", "4", "5", "="}
                            f_espr = {2, 3, 4, 5, 2, 3, 4, 5}
                            c_espr = {2, 2, 2, 2, 3, 3, 3, 3}

                            a_espr = {2}
                            m_espr = {4}
                            f_espr_aiut = {4}
                            c_espr_aiut = 1

                            x_operaz = 18
                            x_o = 6
                            y_o = 5

                            p_operaz(300, 250, 30, 30, x_o, y_o,
                                    l_espr, f_espr, c_espr, a_espr, m_espr, f_espr_aiut, x_operaz, c_espr_aiut)


                            Dim f_risp, c_risp, risp, p_risp

                            p_risp = "Scrivi il risultato"

                            ' 733 written units first: 8 + 5 = 13 gives 3, 8 + 4 + 1 = 13 gives 3,
                            ' and 4 + 2 + 1 = 7.
                            l_espr = {"3", "3", "7"}
                            f_espr = {4, 3, 2}
                            c_espr = {4, 4, 4}

                            f_risp = {0}
                            risp = New Object() {p_risp}
                            c_risp = {0}
                            att_operaz(l_espr, f_espr, c_espr, f_risp, risp, c_risp, x_o, y_o, c_espr_aiut)

                        End If


                    Case Is > 1
                        Dim l_espr, f_espr, c_espr, f_risp, c_risp, risp, p_risp, c_espr_aiut, x_o, y_o

                        c_espr_aiut = 1
                        x_o = 6
                        y_o = 5

                        p_risp = "Scrivi il risultato"

                        l_espr = {"3", "3", "7"}
                        f_espr = {4, 3, 2}
                        c_espr = {4, 4, 4}

                        f_risp = {0}
                        risp = New Object() {p_risp}
                        c_risp = {0}
                        att_operaz(l_espr, f_espr, c_espr, f_risp, risp, c_risp, x_o, y_o, c_espr_aiut)

                End Select

        End Select
    End Sub

    ''' <summary>
    ''' If f.rit is hidden, only ScreenSetup.p_schermo runs. If it is shown, the code clears
    ''' n_intervento, calls GameEngine.scarica_tutto, then enters the current exercise again through
    ''' ritorno.
    ''' </summary>
    Public Sub inizio()

        Dim indietro As Boolean = True

        If f.rit.Visible = False Then
            ScreenSetup.p_schermo()
        Else
            ' This test is reached only when Visible is True, and indietro is True, so the block
            ' below runs every time the Else branch is taken.
            If f.rit.Visible = indietro Then
                n_intervento = 0
                ' The engine call comes before ritorno, so the exercise that esercx selects is
                ' entered only after n_intervento is 0 and scarica_tutto has returned.
                GameEngine.scarica_tutto()
                ritorno()
            End If

        End If
    End Sub

    ''' <summary>
    ''' Sets the counters for this module and then hands over to ScreenSetup.prep_intervento.
    ''' </summary>
    Public Sub prep_int()

        ' Each eserc(k) equals the number of ne cases in esercizioK: exercises 1 to 6 have ne = 1
        ' and ne = 2, and exercises 7 to 12 have only ne = 1.
        eserc(1) = 2
        eserc(2) = 2
        eserc(3) = 2
        eserc(4) = 2
        eserc(5) = 2
        eserc(6) = 2
        eserc(7) = 1
        eserc(8) = 1
        eserc(9) = 1
        eserc(10) = 1
        eserc(11) = 1
        eserc(12) = 1


        ' 12 is the highest esercx that ritorno dispatches. ritorno also uses it to compute the
        ' remaining-exercise count.
        ult_eserc = 12

        ' All position counters start at 1, so the first dispatch runs esercizio01 with ne = 1 and
        ' sotto_es = 1, the branch that builds the screen.
        esercx = 1
        ne = 1
        sotto_es = 1
        sotto_sotto_es = 1

        numi = 0

        ' This call comes last, after every counter and eserc entry has been assigned.
        ScreenSetup.prep_intervento()


    End Sub
    ''' <summary>
    ''' A public entry point that calls the private ritorno, so other code can start the current
    ''' exercise again.
    ''' </summary>
    Public Sub ritorno_int()
        ritorno()
    End Sub

    ''' <summary>
    ''' Updates the remaining count and then calls the exercise method that esercx selects.
    ''' </summary>
    Private Sub ritorno()

        ' Gives ult_eserc minus esercx, for example 11 at exercise 1 and 0 at exercise 12. The
        ' Integer result is assigned to text through implicit conversion.
        f.conta_es.text = ult_eserc - esercx

        ' esercx values outside 1 to 12 match no case, so only the count above changes and no
        ' exercise runs.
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
