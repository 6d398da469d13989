Namespace MathExercises
''' <summary>
''' Drives twelve column-subtraction exercises, numbered 1 to 12, each built by its own esercizio
''' routine that is re-entered once per step rather than looping. prep_int loads the shared counters
''' eserc, ult_eserc, esercx, ne, sotto_es, sotto_sotto_es and numi, then calls prep_intervento.
''' ritorno_int, and inizio when f.rit is visible, both reach ritorno, which writes how many
''' exercises remain into f.conta_es and dispatches on esercx. Inside an exercise, ne selects a
''' shown grid (phase 1) or the pupil's entry of the answer (phase 2). sotto_es separates the first
''' step, which prints and draws when memorizza returns "inizio", from later steps that repeat only
''' the final call. Because every routine reads this module-level state, esercx, ne and sotto_es
''' must be set before ritorno is called.
''' </summary>
Module int54
    ''' <summary>
    ''' Exercise 1: a guided 1304 - 126, then the pupil's own column subtraction. Each call handles
    ''' one step, chosen by ne and sotto_es.
    ''' </summary>
    Private Sub esercizio01()
        ' Declared Object, so the comparison of c with "inizio" below is resolved at run time by
        ' Visual Basic's late-bound comparison rather than checked when compiled.
        Dim c As Object
        ' Only the twelfth of memorizza's parameters is supplied, as True. The call comes before
        ' ne is examined, so it runs on every step of both phases, even though its result is read
        ' only in the two step-1 branches.
        c = memorizza(, , , , , , , , , , , True, , , , , , , )
        ' ne picks the phase: 1 is the guided subtraction, 2 the pupil's attempt. sotto_es counts
        ' the steps within the phase.
        Select Case ne
            ' ne values other than 1 and 2 match no case, so for them the routine ends after the
            ' memorizza call without drawing anything.
            Case 1
                ' sotto_es values below 1 match neither Case 1 nor Case > 1, so nothing happens
                ' for them in this phase.
                Select Case sotto_es
                    Case 1
                        ' Step 1 draws only when memorizza returns "inizio"; any other value
                        ' leaves this step doing nothing.
                        If c = "inizio" Then
                            ' scarica_es runs only at the start of the guided phase, before
                            ' anything is drawn; phase 2 draws over what phase 1 left.
                            scarica_es()
                            ' The phase-1 instruction is sent with 80, 16 where the phase-2 one
                            ' uses 100, 20. The trailing arguments 12, 1, True, spieg_operaz, 1
                            ' are the same in every p_cons8 call of the module.
                            p_cons8("Esegui questa sottrazione scrivendo nei quadretti dove c'è il cursore e ricordandoti di fare il cambio o il doppio cambio dove è necessario. Premi 'Invio' per iniziare.", 80, 16, 12, 1, True, spieg_operaz, 1)
                            ' Row 2 holds the minuend in columns 2 to 5 with "-" in column 6. The
                            ' three-digit subtrahend starts at column 3 so its units share column
                            ' 5 with the minuend's units, and "=" takes column 6.
                            p_operaz(150, 200, 40, 40, 7, 5, New String() {"1", "3", "0", "4", "-", "1", "2", "6", "="}, New Integer() {2, 3, 4, 5, 6, 3, 4, 5, 6}, New Integer() {2, 2, 2, 2, 2, 3, 3, 3, 3}, New Integer() {2, 2, 2}, New Integer() {4, 2, 2}, New Double() {5, 0.7, 0.7}, 22, 1)
                            ' These assignments run after p_operaz, so any position that call
                            ' gives lin_t(2) and lin_t(3) is replaced here. Left values scale by
                            ' rs and Top values by rsh.
                            lin_t(2).Top = 258 * rsh
                            lin_t(2).Left = 273 * rs
                            ' Both lin_t entries get the same Top, 258 * rsh, so they lie on one
                            ' row and differ only in Left.
                            lin_t(3).Top = 258 * rsh
                            ' lin_t(3) sits 40 to the left of lin_t(2): 273 - 40 = 233.
                            lin_t(3).Left = (273 - 40) * rs
                            ' Step 1 ends with the same att_niente call that later steps make on
                            ' their own, so every step of phase 1 that does anything finishes with
                            ' att_niente.
                            att_niente()
                        End If
                    ' Past the first step the guided phase only calls att_niente.
                    Case > 1
                        att_niente()
                End Select
            ' This phase calls no p_operaz. Its att_operaz_2 calls pass the same 7, 5 pair that
            ' p_operaz received in phase 1, and they address cells by the same kind of column and
            ' row numbers.
            Case 2
                Select Case sotto_es
                    Case 1
                        ' Unlike phase 1, a step-1 result other than "inizio" skips att_operaz_2
                        ' as well. The answer cells are therefore set up only on a step 1 whose
                        ' memorizza result is "inizio", or on any later step.
                        If c = "inizio" Then
                            p_cons8("Esegui l'operazione.", 100, 20, 12, 1, True, spieg_operaz, 1)
                            ' The six answer entries follow the pupil's order for 1304 - 126 =
                            ' 1178. First comes the units 8 in row 4, column 5. Next come the
                            ' borrowed digits in row 1: the zero tens rewritten as 9 in column 4,
                            ' and the hundreds 3 as 2 in column 3. Last come 7, 1, 1 in row 4,
                            ' columns 4 down to 2. {1, 2} are the zero-based indexes of the two
                            ' row-1 entries.
                            att_operaz_2(New String() {"8", "9", "2", "7", "1", "1"}, New Integer() {5, 4, 3, 4, 3, 2}, New Integer() {4, 1, 1, 4, 4, 4}, New Integer() {1, 2}, New Object() {""}, New Integer() {0}, 7, 5, 1)
                        End If
                    Case > 1
                        ' Later steps re-enter here with the same answer data, without printing
                        ' the instruction again.
                        att_operaz_2(New String() {"8", "9", "2", "7", "1", "1"}, New Integer() {5, 4, 3, 4, 3, 2}, New Integer() {4, 1, 1, 4, 4, 4}, New Integer() {1, 2}, New Object() {""}, New Integer() {0}, 7, 5, 1)
                End Select
        End Select
    End Sub
    ''' <summary>
    ''' Repeats esercizio01 step for step with 3600 - 253. It keeps the same grid positions, the
    ''' same lin_t offsets at 273 and 233, and the same six-entry answer layout; only the digits and
    ''' the shorter instruction change.
    ''' </summary>
    Private Sub esercizio02()
        Dim c As Object
        c = memorizza(, , , , , , , , , , , True, , , , , , , )
        Select Case ne
            Case 1
                Select Case sotto_es
                    Case 1
                        If c = "inizio" Then
                            scarica_es()
                            p_cons8("Esegui questa sottrazione. Premi 'Invio' per iniziare.", 80, 16, 12, 1, True, spieg_operaz, 1)
                            ' 3600 has zeros in both the tens and the units. The units 0 - 3 must
                            ' borrow through the zero tens, which becomes 9, from the 6, which
                            ' becomes 5, giving 10 - 3 = 7.
                            p_operaz(150, 200, 40, 40, 7, 5, New String() {"3", "6", "0", "0", "-", "2", "5", "3", "="}, New Integer() {2, 3, 4, 5, 6, 3, 4, 5, 6}, New Integer() {2, 2, 2, 2, 2, 3, 3, 3, 3}, New Integer() {2, 2, 2}, New Integer() {4, 2, 2}, New Double() {5, 0.7, 0.7}, 22, 1)
                            lin_t(2).Top = 258 * rsh
                            lin_t(2).Left = 273 * rs
                            lin_t(3).Top = 258 * rsh
                            lin_t(3).Left = (273 - 40) * rs
                            att_niente()
                        End If
                    Case > 1
                        att_niente()
                End Select
            Case 2
                Select Case sotto_es
                    Case 1
                        If c = "inizio" Then
                            p_cons8("Esegui l'operazione.", 100, 20, 12, 1, True, spieg_operaz, 1)
                            ' 3600 - 253 = 3347. The entries are units 7, then the zero tens as 9
                            ' and the hundreds 6 as 5, then 4, 3, 3.
                            att_operaz_2(New String() {"7", "9", "5", "4", "3", "3"}, New Integer() {5, 4, 3, 4, 3, 2}, New Integer() {4, 1, 1, 4, 4, 4}, New Integer() {1, 2}, New Object() {""}, New Integer() {0}, 7, 5, 1)
                        End If
                    Case > 1
                        ' These arrays repeat the step-1 call exactly, so any change to the answer
                        ' digits, columns or rows has to be made in both calls.
                        att_operaz_2(New String() {"7", "9", "5", "4", "3", "3"}, New Integer() {5, 4, 3, 4, 3, 2}, New Integer() {4, 1, 1, 4, 4, 4}, New Integer() {1, 2}, New Object() {""}, New Integer() {0}, 7, 5, 1)
                End Select
        End Select
    End Sub
    ''' <summary>
    ''' Same two phases as esercizio01, for 5706 - 2458. The four-digit subtrahend is the only
    ''' change to the grid layout.
    ''' </summary>
    Private Sub esercizio03()
        Dim c As Object
        c = memorizza(, , , , , , , , , , , True, , , , , , , )
        Select Case ne
            Case 1
                Select Case sotto_es
                    Case 1
                        If c = "inizio" Then
                            scarica_es()
                            p_cons8("Esegui questa sottrazione. Premi 'Invio' per iniziare.", 80, 16, 12, 1, True, spieg_operaz, 1)
                            ' A four-digit subtrahend fills columns 2 to 5 of row 3, so both
                            ' position arrays grow to ten entries.
                            p_operaz(150, 200, 40, 40, 7, 5, New String() {"5", "7", "0", "6", "-", "2", "4", "5", "8", "="}, New Integer() {2, 3, 4, 5, 6, 2, 3, 4, 5, 6}, New Integer() {2, 2, 2, 2, 2, 3, 3, 3, 3, 3}, New Integer() {2, 2, 2}, New Integer() {4, 2, 2}, New Double() {5, 0.7, 0.7}, 22, 1)
                            ' The lin_t pair stays at 273 and 233 as in exercises 1 and 2,
                            ' although the subtrahend now starts in column 2.
                            lin_t(2).Top = 258 * rsh
                            lin_t(2).Left = 273 * rs
                            lin_t(3).Top = 258 * rsh
                            lin_t(3).Left = (273 - 40) * rs
                            att_niente()
                        End If
                    Case > 1
                        att_niente()
                End Select
            Case 2
                Select Case sotto_es
                    Case 1
                        If c = "inizio" Then
                            p_cons8("Esegui l'operazione.", 100, 20, 12, 1, True, spieg_operaz, 1)
                            ' 5706 - 2458 = 3248. The entries are units 8, then the zero tens as 9
                            ' and the hundreds 7 as 6, then 4, 2, 3.
                            att_operaz_2(New String() {"8", "9", "6", "4", "2", "3"}, New Integer() {5, 4, 3, 4, 3, 2}, New Integer() {4, 1, 1, 4, 4, 4}, New Integer() {1, 2}, New Object() {""}, New Integer() {0}, 7, 5, 1)
                        End If
                    Case > 1
                        att_operaz_2(New String() {"8", "9", "6", "4", "2", "3"}, New Integer() {5, 4, 3, 4, 3, 2}, New Integer() {4, 1, 1, 4, 4, 4}, New Integer() {1, 2}, New Object() {""}, New Integer() {0}, 7, 5, 1)
                End Select
        End Select
    End Sub
    ''' <summary>
    ''' Two-phase exercise for 4037 - 1353. Its answer order puts two result digits before the
    ''' rewritten borrowed digits, unlike exercises 1 to 3.
    ''' </summary>
    Private Sub esercizio04()
        Dim c As Object
        c = memorizza(, , , , , , , , , , , True, , , , , , , )
        Select Case ne
            Case 1
                Select Case sotto_es
                    Case 1
                        If c = "inizio" Then
                            scarica_es()
                            p_cons8("Esegui questa sottrazione. Premi 'Invio' per iniziare.", 80, 16, 12, 1, True, spieg_operaz, 1)
                            ' 4037 sits over 1353 in columns 2 to 5. Units 7 - 3 = 4 needs no
                            ' borrow. Tens 3 - 5 borrows through the zero hundreds (now 9) from
                            ' the 4 (now 3), giving 13 - 5 = 8, then 9 - 3 = 6 and 3 - 1 = 2.
                            p_operaz(150, 200, 40, 40, 7, 5, New String() {"4", "0", "3", "7", "-", "1", "3", "5", "3", "="}, New Integer() {2, 3, 4, 5, 6, 2, 3, 4, 5, 6}, New Integer() {2, 2, 2, 2, 2, 3, 3, 3, 3, 3}, New Integer() {2, 2, 2}, New Integer() {4, 2, 2}, New Double() {5, 0.7, 0.7}, 22, 1)
                            lin_t(2).Top = 258 * rsh
                            ' lin_t(2) moves to 233 here, 40 left of exercises 1 to 3. lin_t(3)
                            ' follows at 233 - 40 = 193.
                            lin_t(2).Left = 233 * rs
                            lin_t(3).Top = 258 * rsh
                            lin_t(3).Left = (233 - 40) * rs
                            att_niente()
                        End If
                    Case > 1
                        att_niente()
                End Select
            Case 2
                Select Case sotto_es
                    Case 1
                        If c = "inizio" Then
                            p_cons8("Esegui l'operazione.", 100, 20, 12, 1, True, spieg_operaz, 1)
                            ' For 4037 - 1353 = 2684 the borrow starts at the hundreds, after two
                            ' columns. Units 4 and tens 8 go in row 4. Then the zero hundreds is
                            ' rewritten as 9 (row 1, column 3) and the thousands 4 as 3 (row 1,
                            ' column 2), followed by 6 and 2. The borrowed entries sit at indexes
                            ' 2 and 3, hence {2, 3}.
                            att_operaz_2(New String() {"4", "8", "9", "3", "6", "2"}, New Integer() {5, 4, 3, 2, 3, 2}, New Integer() {4, 4, 1, 1, 4, 4}, New Integer() {2, 3}, New Object() {""}, New Integer() {0}, 7, 5, 1)
                        End If
                    ' Identical to the step-1 call, including the {2, 3} list of indexes for the
                    ' two row-1 entries.
                    Case > 1
                        att_operaz_2(New String() {"4", "8", "9", "3", "6", "2"}, New Integer() {5, 4, 3, 2, 3, 2}, New Integer() {4, 4, 1, 1, 4, 4}, New Integer() {2, 3}, New Object() {""}, New Integer() {0}, 7, 5, 1)
                End Select
        End Select
    End Sub
    ''' <summary>
    ''' Same layout as esercizio04, for 5009 - 2326. The lin_t pair is again at 233 and 193, and the
    ''' borrowed entries are again at indexes 2 and 3.
    ''' </summary>
    Private Sub esercizio05()
        Dim c As Object
        c = memorizza(, , , , , , , , , , , True, , , , , , , )
        Select Case ne
            Case 1
                Select Case sotto_es
                    Case 1
                        If c = "inizio" Then
                            scarica_es()
                            p_cons8("Esegui questa sottrazione. Premi 'Invio' per iniziare.", 80, 16, 12, 1, True, spieg_operaz, 1)
                            ' Units 9 - 6 = 3. Tens 0 - 2 borrows across the zero hundreds from
                            ' the 5, giving 10 - 2 = 8, then 9 - 3 = 6 and 4 - 2 = 2.
                            p_operaz(150, 200, 40, 40, 7, 5, New String() {"5", "0", "0", "9", "-", "2", "3", "2", "6", "="}, New Integer() {2, 3, 4, 5, 6, 2, 3, 4, 5, 6}, New Integer() {2, 2, 2, 2, 2, 3, 3, 3, 3, 3}, New Integer() {2, 2, 2}, New Integer() {4, 2, 2}, New Double() {5, 0.7, 0.7}, 22, 1)
                            lin_t(2).Top = 258 * rsh
                            lin_t(2).Left = 233 * rs
                            lin_t(3).Top = 258 * rsh
                            lin_t(3).Left = (233 - 40) * rs
                            att_niente()
                        End If
                    Case > 1
                        att_niente()
                End Select
            Case 2
                Select Case sotto_es
                    Case 1
                        If c = "inizio" Then
                            p_cons8("Esegui l'operazione.", 100, 20, 12, 1, True, spieg_operaz, 1)
                            ' 5009 - 2326 = 2683. The tens borrow crosses the zero hundreds, which
                            ' becomes 9, and the thousands 5 becomes 4.
                            att_operaz_2(New String() {"3", "8", "9", "4", "6", "2"}, New Integer() {5, 4, 3, 2, 3, 2}, New Integer() {4, 4, 1, 1, 4, 4}, New Integer() {2, 3}, New Object() {""}, New Integer() {0}, 7, 5, 1)
                        End If
                    ' Same entries as step 1: 3 and 8 in row 4, then 9 and 4 in row 1, then 6 and
                    ' 2 in row 4.
                    Case > 1
                        att_operaz_2(New String() {"3", "8", "9", "4", "6", "2"}, New Integer() {5, 4, 3, 2, 3, 2}, New Integer() {4, 4, 1, 1, 4, 4}, New Integer() {2, 3}, New Object() {""}, New Integer() {0}, 7, 5, 1)
                End Select
        End Select
    End Sub
    ''' <summary>
    ''' Same layout as esercizio04 and esercizio05, for 3026 - 2442. Its answer has only three
    ''' significant digits.
    ''' </summary>
    Private Sub esercizio06()
        Dim c As Object
        c = memorizza(, , , , , , , , , , , True, , , , , , , )
        Select Case ne
            Case 1
                Select Case sotto_es
                    Case 1
                        If c = "inizio" Then
                            scarica_es()
                            p_cons8("Esegui questa sottrazione. Premi 'Invio' per iniziare.", 80, 16, 12, 1, True, spieg_operaz, 1)
                            ' The borrow for tens 2 - 4 turns the zero hundreds into 9 and the
                            ' thousands 3 into 2. 12 - 4 = 8 and 9 - 4 = 5, and the thousands 2 -
                            ' 2 = 0 is the place phase 2 fills with "-".
                            p_operaz(150, 200, 40, 40, 7, 5, New String() {"3", "0", "2", "6", "-", "2", "4", "4", "2", "="}, New Integer() {2, 3, 4, 5, 6, 2, 3, 4, 5, 6}, New Integer() {2, 2, 2, 2, 2, 3, 3, 3, 3, 3}, New Integer() {2, 2, 2}, New Integer() {4, 2, 2}, New Double() {5, 0.7, 0.7}, 22, 1)
                            lin_t(2).Top = 258 * rsh
                            lin_t(2).Left = 233 * rs
                            lin_t(3).Top = 258 * rsh
                            lin_t(3).Left = (233 - 40) * rs
                            att_niente()
                        End If
                    Case > 1
                        att_niente()
                End Select
            Case 2
                Select Case sotto_es
                    Case 1
                        If c = "inizio" Then
                            p_cons8("Esegui l'operazione.", 100, 20, 12, 1, True, spieg_operaz, 1)
                            ' 3026 - 2442 = 584 has no thousands digit, so index 5 holds "-" in
                            ' column 2.
                            att_operaz_2(New String() {"4", "8", "9", "2", "5", "-"}, New Integer() {5, 4, 3, 2, 3, 2}, New Integer() {4, 4, 1, 1, 4, 4}, New Integer() {2, 3}, New Object() {""}, New Integer() {0}, 7, 5, 1)
                        End If
                    Case > 1
                        ' The "-" at index 5 is repeated here, so both calls work with the same
                        ' six entries.
                        att_operaz_2(New String() {"4", "8", "9", "2", "5", "-"}, New Integer() {5, 4, 3, 2, 3, 2}, New Integer() {4, 4, 1, 1, 4, 4}, New Integer() {2, 3}, New Object() {""}, New Integer() {0}, 7, 5, 1)
                End Select
        End Select
    End Sub
    ''' <summary>
    ''' First exercise using the fast method, 2602 - 334. Phase 1 uses the three-digit subtrahend
    ''' grid of esercizio01, and phase 2 asks only for result digits.
    ''' </summary>
    Private Sub esercizio07()
        Dim c As Object
        c = memorizza(, , , , , , , , , , , True, , , , , , , )
        Select Case ne
            Case 1
                Select Case sotto_es
                    Case 1
                        If c = "inizio" Then
                            scarica_es()
                            p_cons8("Esegui questa sottrazione con il metodo veloce cioè eseguendo il cambio mentalmente. Premi 'Invio' per incominciare.", 80, 16, 12, 1, True, spieg_operaz, 1)
                            ' Units 2 - 4 borrows through the zero tens, which becomes 9, from the
                            ' 6, which becomes 5. That gives 12 - 4 = 8, 9 - 3 = 6, 5 - 3 = 2 and
                            ' a thousands 2 with nothing beneath it.
                            p_operaz(150, 200, 40, 40, 7, 5, New String() {"2", "6", "0", "2", "-", "3", "3", "4", "="}, New Integer() {2, 3, 4, 5, 6, 3, 4, 5, 6}, New Integer() {2, 2, 2, 2, 2, 3, 3, 3, 3}, New Integer() {2, 2, 2}, New Integer() {4, 2, 2}, New Double() {5, 0.7, 0.7}, 22, 1)
                            lin_t(2).Top = 258 * rsh
                            lin_t(2).Left = 233 * rs
                            lin_t(3).Top = 258 * rsh
                            lin_t(3).Left = (233 - 40) * rs
                            att_niente()
                        End If
                    Case > 1
                        att_niente()
                End Select
            Case 2
                Select Case sotto_es
                    Case 1
                        If c = "inizio" Then
                            p_cons8("Esegui l'operazione.", 100, 20, 12, 1, True, spieg_operaz, 1)
                            ' The fast method writes no borrowed digits, so all four entries are
                            ' result digits in row 4, units first: 2602 - 334 = 2268. Hint indexes
                            ' {1, 2} point at the tens 6, worked from the zero turned into 9, and
                            ' at the hundreds 2, worked from the 6 turned into 5. They are in the
                            ' same order as the hint texts.
                            att_operaz_2(New String() {"8", "6", "2", "2"}, New Integer() {5, 4, 3, 2}, New Integer() {4, 4, 4, 4}, New Integer() {0}, New Object() {"Ricorda che lo zero è diventato 9 dopo il cambio", "Ricorda che il 6 è diventato 5 dopo il cambio."}, New Integer() {1, 2}, 7, 5, 1)
                        End If
                    Case > 1
                        ' Repeats step 1's arguments, hint texts and hint indexes included, so an
                        ' edit to either call needs the matching edit in the other.
                        att_operaz_2(New String() {"8", "6", "2", "2"}, New Integer() {5, 4, 3, 2}, New Integer() {4, 4, 4, 4}, New Integer() {0}, New Object() {"Ricorda che lo zero è diventato 9 dopo il cambio", "Ricorda che il 6 è diventato 5 dopo il cambio."}, New Integer() {1, 2}, 7, 5, 1)
                End Select
        End Select
    End Sub
    ''' <summary>
    ''' Fast-method exercise for 4500 - 343. Phase 2 has the same layout as esercizio07: four
    ''' entries in row 4, columns 5 down to 2.
    ''' </summary>
    Private Sub esercizio08()
        Dim c As Object
        c = memorizza(, , , , , , , , , , , True, , , , , , , )
        Select Case ne
            Case 1
                Select Case sotto_es
                    Case 1
                        If c = "inizio" Then
                            scarica_es()
                            p_cons8("Esegui questa sottrazione con il metodo veloce.", 80, 16, 12, 1, True, spieg_operaz, 1)
                            ' Units 0 - 3 borrows through the zero tens, which becomes 9, from the
                            ' 5, which becomes 4. That gives 10 - 3 = 7, 9 - 4 = 5, 4 - 3 = 1 and
                            ' a thousands 4.
                            p_operaz(150, 200, 40, 40, 7, 5, New String() {"4", "5", "0", "0", "-", "3", "4", "3", "="}, New Integer() {2, 3, 4, 5, 6, 3, 4, 5, 6}, New Integer() {2, 2, 2, 2, 2, 3, 3, 3, 3}, New Integer() {2, 2, 2}, New Integer() {4, 2, 2}, New Double() {5, 0.7, 0.7}, 22, 1)
                            lin_t(2).Top = 258 * rsh
                            lin_t(2).Left = 273 * rs
                            lin_t(3).Top = 258 * rsh
                            lin_t(3).Left = (273 - 40) * rs
                            att_niente()
                        End If
                    Case > 1
                        att_niente()
                End Select
            Case 2
                Select Case sotto_es
                    Case 1
                        If c = "inizio" Then
                            p_cons8("Esegui l'operazione.", 100, 20, 12, 1, True, spieg_operaz, 1)
                            ' 4500 - 343 = 4157, entered units first as 7, 5, 1, 4.
                            att_operaz_2(New String() {"7", "5", "1", "4"}, New Integer() {5, 4, 3, 2}, New Integer() {4, 4, 4, 4}, New Integer() {0}, New Object() {"Ricorda che lo zero è diventato 9 dopo il cambio", "Ricorda che il 6 è diventato 5 dopo il cambio."}, New Object() {}, 7, 5, 1)
                        End If
                    Case > 1
                        att_operaz_2(New String() {"7", "5", "1", "4"}, New Integer() {5, 4, 3, 2}, New Integer() {4, 4, 4, 4}, New Integer() {0}, New Object() {"Ricorda che lo zero è diventato 9 dopo il cambio", "Ricorda che il 6 è diventato 5 dopo il cambio."}, New Object() {}, 7, 5, 1)
                End Select
        End Select
    End Sub
    ''' <summary>
    ''' Fast-method exercise for 3601 - 1426, with a four-digit subtrahend in columns 2 to 5.
    ''' </summary>
    Private Sub esercizio09()
        Dim c As Object
        c = memorizza(, , , , , , , , , , , True, , , , , , , )
        Select Case ne
            Case 1
                Select Case sotto_es
                    Case 1
                        If c = "inizio" Then
                            scarica_es()
                            p_cons8("Esegui questa sottrazione con il metodo veloce.", 80, 16, 12, 1, True, spieg_operaz, 1)
                            ' Units 1 - 6 borrows through the zero tens from the 6, giving 11 - 6
                            ' = 5, 9 - 2 = 7, 5 - 4 = 1 and 3 - 1 = 2.
                            p_operaz(150, 200, 40, 40, 7, 5, New String() {"3", "6", "0", "1", "-", "1", "4", "2", "6", "="}, New Integer() {2, 3, 4, 5, 6, 2, 3, 4, 5, 6}, New Integer() {2, 2, 2, 2, 2, 3, 3, 3, 3, 3}, New Integer() {2, 2, 2}, New Integer() {4, 2, 2}, New Double() {5, 0.7, 0.7}, 22, 1)
                            lin_t(2).Top = 258 * rsh
                            lin_t(2).Left = 273 * rs
                            lin_t(3).Top = 258 * rsh
                            lin_t(3).Left = (273 - 40) * rs
                            att_niente()
                        End If
                    Case > 1
                        att_niente()
                End Select
            Case 2
                Select Case sotto_es
                    Case 1
                        If c = "inizio" Then
                            p_cons8("Esegui l'operazione.", 100, 20, 12, 1, True, spieg_operaz, 1)
                            ' 3601 - 1426 = 2175, entered units first as 5, 7, 1, 2.
                            att_operaz_2(New String() {"5", "7", "1", "2"}, New Integer() {5, 4, 3, 2}, New Integer() {4, 4, 4, 4}, New Integer() {0}, New Object() {"Ricorda che lo zero è diventato 9 dopo il cambio", "Ricorda che il 6 è diventato 5 dopo il cambio."}, New Object() {}, 7, 5, 1)
                        End If
                    Case > 1
                        att_operaz_2(New String() {"5", "7", "1", "2"}, New Integer() {5, 4, 3, 2}, New Integer() {4, 4, 4, 4}, New Integer() {0}, New Object() {"Ricorda che lo zero è diventato 9 dopo il cambio", "Ricorda che il 6 è diventato 5 dopo il cambio."}, New Object() {}, 7, 5, 1)
                End Select
        End Select
    End Sub
    ''' <summary>
    ''' Fast-method exercise for 6026 - 2340. Here the units need no borrow.
    ''' </summary>
    Private Sub esercizio10()
        Dim c As Object
        c = memorizza(, , , , , , , , , , , True, , , , , , , )
        Select Case ne
            Case 1
                Select Case sotto_es
                    Case 1
                        If c = "inizio" Then
                            scarica_es()
                            p_cons8("Esegui questa sottrazione con il metodo veloce.", 80, 16, 12, 1, True, spieg_operaz, 1)
                            ' Units 6 - 0 = 6. Tens 2 - 4 borrows through the zero hundreds from
                            ' the 6, giving 12 - 4 = 8, 9 - 3 = 6 and 5 - 2 = 3.
                            p_operaz(150, 200, 40, 40, 7, 5, New String() {"6", "0", "2", "6", "-", "2", "3", "4", "0", "="}, New Integer() {2, 3, 4, 5, 6, 2, 3, 4, 5, 6}, New Integer() {2, 2, 2, 2, 2, 3, 3, 3, 3, 3}, New Integer() {2, 2, 2}, New Integer() {4, 2, 2}, New Double() {5, 0.7, 0.7}, 22, 1)
                            lin_t(2).Top = 258 * rsh
                            lin_t(2).Left = 273 * rs
                            lin_t(3).Top = 258 * rsh
                            lin_t(3).Left = (273 - 40) * rs
                            att_niente()
                        End If
                    Case > 1
                        att_niente()
                End Select
            Case 2
                Select Case sotto_es
                    Case 1
                        If c = "inizio" Then
                            p_cons8("Esegui l'operazione.", 100, 20, 12, 1, True, spieg_operaz, 1)
                            ' 6026 - 2340 = 3686, entered units first as 6, 8, 6, 3.
                            att_operaz_2(New String() {"6", "8", "6", "3"}, New Integer() {5, 4, 3, 2}, New Integer() {4, 4, 4, 4}, New Integer() {0}, New Object() {"Ricorda che lo zero è diventato 9 dopo il cambio", "Ricorda che il 6 è diventato 5 dopo il cambio."}, New Object() {}, 7, 5, 1)
                        End If
                    Case > 1
                        att_operaz_2(New String() {"6", "8", "6", "3"}, New Integer() {5, 4, 3, 2}, New Integer() {4, 4, 4, 4}, New Integer() {0}, New Object() {"Ricorda che lo zero è diventato 9 dopo il cambio", "Ricorda che il 6 è diventato 5 dopo il cambio."}, New Object() {}, 7, 5, 1)
                End Select
        End Select
    End Sub
    ''' <summary>
    ''' Fast-method exercise for 3004 - 1372, whose minuend has zeros in both the tens and the
    ''' hundreds.
    ''' </summary>
    Private Sub esercizio11()
        Dim c As Object
        c = memorizza(, , , , , , , , , , , True, , , , , , , )
        Select Case ne
            Case 1
                Select Case sotto_es
                    Case 1
                        If c = "inizio" Then
                            scarica_es()
                            p_cons8("Esegui questa sottrazione con il metodo veloce.", 80, 16, 12, 1, True, spieg_operaz, 1)
                            ' Units 4 - 2 = 2. Tens 0 - 7 borrows across the zero hundreds from
                            ' the 3, giving 10 - 7 = 3, 9 - 3 = 6 and 2 - 1 = 1.
                            p_operaz(150, 200, 40, 40, 7, 5, New String() {"3", "0", "0", "4", "-", "1", "3", "7", "2", "="}, New Integer() {2, 3, 4, 5, 6, 2, 3, 4, 5, 6}, New Integer() {2, 2, 2, 2, 2, 3, 3, 3, 3, 3}, New Integer() {2, 2, 2}, New Integer() {4, 2, 2}, New Double() {5, 0.7, 0.7}, 22, 1)
                            lin_t(2).Top = 258 * rsh
                            lin_t(2).Left = 273 * rs
                            lin_t(3).Top = 258 * rsh
                            lin_t(3).Left = (273 - 40) * rs
                            att_niente()
                        End If
                    Case > 1
                        att_niente()
                End Select
            Case 2
                Select Case sotto_es
                    Case 1
                        If c = "inizio" Then
                            p_cons8("Esegui l'operazione.", 100, 20, 12, 1, True, spieg_operaz, 1)
                            ' 3004 - 1372 = 1632, entered units first as 2, 3, 6, 1.
                            att_operaz_2(New String() {"2", "3", "6", "1"}, New Integer() {5, 4, 3, 2}, New Integer() {4, 4, 4, 4}, New Integer() {0}, New Object() {"Ricorda che lo zero è diventato 9 dopo il cambio", "Ricorda che il 6 è diventato 5 dopo il cambio."}, New Object() {}, 7, 5, 1)
                        End If
                    Case > 1
                        att_operaz_2(New String() {"2", "3", "6", "1"}, New Integer() {5, 4, 3, 2}, New Integer() {4, 4, 4, 4}, New Integer() {0}, New Object() {"Ricorda che lo zero è diventato 9 dopo il cambio", "Ricorda che il 6 è diventato 5 dopo il cambio."}, New Object() {}, 7, 5, 1)
                End Select
        End Select
    End Sub
    ''' <summary>
    ''' Fast-method exercise for 5058 - 4472, the second exercise after esercizio06 whose answer has
    ''' no thousands digit.
    ''' </summary>
    Private Sub esercizio12()
        Dim c As Object
        c = memorizza(, , , , , , , , , , , True, , , , , , , )
        Select Case ne
            Case 1
                Select Case sotto_es
                    Case 1
                        If c = "inizio" Then
                            scarica_es()
                            p_cons8("Esegui questa sottrazione con il metodo veloce.", 80, 16, 12, 1, True, spieg_operaz, 1)
                            ' Units 8 - 2 = 6. Tens 5 - 7 borrows across the zero hundreds from
                            ' the 5, giving 15 - 7 = 8, 9 - 4 = 5 and 4 - 4 = 0.
                            p_operaz(150, 200, 40, 40, 7, 5, New String() {"5", "0", "5", "8", "-", "4", "4", "7", "2", "="}, New Integer() {2, 3, 4, 5, 6, 2, 3, 4, 5, 6}, New Integer() {2, 2, 2, 2, 2, 3, 3, 3, 3, 3}, New Integer() {2, 2, 2}, New Integer() {4, 2, 2}, New Double() {5, 0.7, 0.7}, 22, 1)
                            lin_t(2).Top = 258 * rsh
                            lin_t(2).Left = 273 * rs
                            lin_t(3).Top = 258 * rsh
                            lin_t(3).Left = (273 - 40) * rs
                            att_niente()
                        End If
                    Case > 1
                        att_niente()
                End Select
            Case 2
                Select Case sotto_es
                    Case 1
                        If c = "inizio" Then
                            p_cons8("Esegui l'operazione.", 100, 20, 12, 1, True, spieg_operaz, 1)
                            ' 5058 - 4472 = 586. The empty thousands place is entered as "-", and
                            ' hint index 3 points at that entry.
                            att_operaz_2(New String() {"6", "8", "5", "-"}, New Integer() {5, 4, 3, 2}, New Integer() {4, 4, 4, 4}, New Integer() {0}, New Object() {"Metti un trattino '-' al posto dello zero"}, New Integer() {3}, 7, 5, 1)
                        End If
                    Case > 1
                        ' Same four entries and the single "-" hint at index 3 as the step-1 call.
                        att_operaz_2(New String() {"6", "8", "5", "-"}, New Integer() {5, 4, 3, 2}, New Integer() {4, 4, 4, 4}, New Integer() {0}, New Object() {"Metti un trattino '-' al posto dello zero"}, New Integer() {3}, 7, 5, 1)
                End Select
        End Select
    End Sub
    ''' <summary>
    ''' Has no statements. ritorno's Case 13 exits without calling it, and prep_int gives eserc(13)
    ''' the value 0.
    ''' </summary>
    Private Sub esercizio13()

    End Sub
    ''' <summary>
    ''' Also has no statements. ritorno's Case 14 has no body either, and prep_int gives eserc(14)
    ''' the value 0.
    ''' </summary>
    Private Sub esercizio14()

    End Sub
    Public Sub inizio()
        ' The two branches cover both values of f.rit.Visible. Hidden leads to p_schermo; visible
        ' restarts the current exercise.
        If f.rit.Visible = False Then
            ' With rit hidden, only p_schermo runs here. n_intervento is not reset and ritorno is
            ' not called on this path.
            p_schermo()
        ElseIf f.rit.Visible = True Then
            ' n_intervento is reset and scarica_tutto clears the screen before ritorno redraws the
            ' current exercise.
            n_intervento = 0
            scarica_tutto()
            ritorno()
        End If
    End Sub
    ''' <summary>
    ''' Sets every counter to the first step of exercise 1 before prep_intervento runs.
    ''' </summary>
    Public Sub prep_int()
        ' eserc(1) to eserc(12) get 2, which equals the number of ne cases each of esercizio01 to
        ' esercizio12 handles.
        eserc(1) = 2
        eserc(2) = 2
        eserc(3) = 2
        eserc(4) = 2
        eserc(5) = 2
        eserc(6) = 2
        eserc(7) = 2
        eserc(8) = 2
        eserc(9) = 2
        eserc(10) = 2
        eserc(11) = 2
        eserc(12) = 2
        ' eserc(13) and eserc(14) get 0, and ritorno draws nothing for esercx 13 or 14.
        eserc(13) = 0
        eserc(14) = 0
        ' With ult_eserc = 12 and esercx = 1, the counter written by ritorno starts at 11.
        ult_eserc = 12
        esercx = 1
        ' Phase 1, step 1 is the state in which each of esercizio01 to esercizio12 prints its
        ' instruction and draws its grid, provided memorizza returns "inizio". sotto_sotto_es is
        ' set to 1 and numi to 0 alongside it.
        ne = 1
        sotto_es = 1
        sotto_sotto_es = 1
        numi = 0
        ' Called last, so it runs with exercise 1, phase 1 and step 1 already set.
        prep_intervento()
    End Sub
    ''' <summary>
    ''' Public route to the Private ritorno with nothing added. Callers outside the module reach the
    ''' same dispatch that inizio uses.
    ''' </summary>
    Public Sub ritorno_int()
        ritorno()
    End Sub
    ''' <summary>
    ''' Dispatches on esercx alone; ne and sotto_es are read inside each esercizio.
    ''' </summary>
    Private Sub ritorno()
        ' Shows how many exercises remain after the current one: 12 - 1 = 11 at the first, 0 at
        ' the twelfth. The Integer result goes into Text through Visual Basic's implicit
        ' conversion.
        f.conta_es.Text = ult_eserc - esercx
        ' esercx values with no matching Case, below 1 or above 14, fall through, so the call only
        ' refreshes f.conta_es.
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
            Case 13
                ' esercx 13 leaves without drawing anything.
                Exit Sub
            ' Case 14 has no statements, so esercx 14 ends like 13: f.conta_es has already been
            ' updated and nothing is drawn.
            Case 14

        End Select
    End Sub

End Module
End Namespace
