' Runs seven place-value exercises on a four-rod abacus. They cover tens, hundreds and thousands
' as groups of ten, placing a bead on a named rod, reading and building numbers on the abacus,
' choosing the spoken form, and converting between digits and Italian number words. prep_int
' records how many items each exercise has and resets the shared counters. inizio either prepares
' the screen or clears it and hands over to ritorno, which dispatches on esercx to the matching
' routine. Each routine branches on ne (item) and sotto_es (sub-step): the first sub-step builds
' the controls and arms the answer check, and later sub-steps only re-arm the same check, so every
' expected answer is written twice and both copies must stay in step.
Imports mat3_1.variabili_public
Namespace mat3_1
Module int44
    ''' <summary>
    ''' Asks what a ten, a hundred or a thousand is made of, with ne choosing the group and three
    ''' buttons offering the answers.
    ''' </summary>
    Private Sub esercizio01()
        Select Case ne
            Case 1, 2, 3
                Select Case sotto_es
                    Case 1
                        ' The screen is built only when the returned marker equals "inizio"; any
                        ' other value leaves this sub-step without controls and without an armed
                        ' check.
                        Dim _ok = gen.memorizza(key:=True)
                        ' Clearing after the read does not affect the test below, which uses the
                        ' copy already held in _ok.
                        gen.memorizza(azzera:=True)
                        If _ok = "inizio" Then
                            gen.scarica_es()

                            Dim sotto_tit
                            If ne = 1 Then sotto_tit = "Da che cosa è composta una decina?"
                            If ne = 2 Then sotto_tit = "Da che cosa è composto un centinaio?"
                            If ne = 3 Then sotto_tit = "Da che cosa è composto un migliaio?"

                            Dim _Righe As String = "Indica con un 'clic' la risposta esatta scritta nei pulsanti in fondo."
                            prep_cons.p_cons8(sotto_tit, 70, 18, 12, 1, True, _Righe, 3)

                            ' The abacus shows the group the question is about: ne = 2 gives 100,
                            ' the hundred the pupil is asked to decompose.
                            Dim modo = Choose(ne, 10, 100, 1000)
                            prep_blocch_abaco.p_abaco(500 + 40, 320 + 30, 10, 450, 4, 0, modo)

                            Dim f() As Font = {New Font("arial", 14 * rsh, FontStyle.Bold)}
                            Dim larg() As Integer = {180}
                            Dim alt() As Integer = {45}

                            Dim x1 As Object = gen.calc_posx(pos:=1, larg:=180, largi:=1, sp:=3)
                            Dim y1 = gen.calc_posy(598 - alt(0), 50, 1, 3)
                            Dim c() As Color = {Color.DarkGray}
                            ' Button order fixes the answer index: button 1 is ten units, button 2
                            ' ten tens, button 3 ten hundreds.
                            Dim tit() As String = {"Da dieci unità", "Da dieci decine", "Da dieci centinaia"}
                            prep_cb.p_c(alt, larg, tit, x1, y1, c, f)

                            ' The correct button equals the item number: ne = 3 (a thousand)
                            ' selects button 3, "Da dieci centinaia".
                            Dim nc = Choose(ne, 1, 2, 3)
                            att_risp.att_risposta_c(ok:=nc)
                        End If
                    ' Nothing is rebuilt here, so nc must stay equal to the value computed in the
                    ' set-up branch.
                    Case Is > 1
                        Dim nc = Choose(ne, 1, 2, 3)
                        att_risp.att_risposta_c(ok:=nc)
                End Select
        End Select
    End Sub
    ''' <summary>
    ''' Asks the pupil to put one bead on the units, tens, hundreds or thousands rod, with ne
    ''' choosing the rod.
    ''' </summary>
    Private Sub esercizio02()
        Select Case ne
            Case 1, 2, 3, 4
                Select Case sotto_es
                    Case 1
                        ' Read and cleared only in the first sub-step, as in exercise 1: the later
                        ' sub-steps read the pupil's input from the record.
                        Dim _ok = gen.memorizza(key:=True)
                        gen.memorizza(azzera:=True)
                        If _ok = "inizio" Then
                            gen.scarica_es()

                            Dim sotto_tit
                            If ne = 1 Then sotto_tit = "Metti una pallina sull'asta delle unità e poi premi il tasto 'Invio' (leggere le istruzioni a fianco)."
                            If ne = 2 Then sotto_tit = "Metti una pallina sull'asta delle decine."
                            If ne = 3 Then sotto_tit = "Metti una pallina sull'asta delle centinaia."
                            If ne = 4 Then sotto_tit = "Metti una pallina sull'asta delle migliaia."

                            Dim _Righe = prep_testo.spieg_abaco
                            prep_cons.p_cons8(sotto_tit, 90, 18, 12, 9, True, _Righe, 3)

                            ' Last argument 0 starts the abacus empty, whereas exercise 1 shows
                            ' the target group.
                            prep_blocch_abaco.p_abaco(500 + 40, 320 + 30, 10, 450, 4, 0, 0)


                            ' The expected abacus value is the place value of the named rod: ne =
                            ' 3 (hundreds) gives 100. x stays 0 only for ne outside 1 to 4, which
                            ' the Case excludes.
                            Dim x As Integer = 0
                            If ne = 1 Then x = 1
                            If ne = 2 Then x = 10
                            If ne = 3 Then x = 100
                            If ne = 4 Then x = 1000

                            attiva_blocch_abaco_carte.att_abaco_mod_ok(x, 4)
                        End If
                    Case Is > 1
                        ' Must repeat the mapping above exactly, because this branch re-arms the
                        ' check without running the set-up code.
                        Dim x As Integer = 0
                        If ne = 1 Then x = 1
                        If ne = 2 Then x = 10
                        If ne = 3 Then x = 100
                        If ne = 4 Then x = 1000
                        attiva_blocch_abaco_carte.att_abaco_mod_ok(x, 4)
                End Select
        End Select
    End Sub
    ''' <summary>
    ''' Shows eight numbers in turn on the abacus for the pupil to type in digits.
    ''' </summary>
    Private Sub esercizio03()
        Select Case ne
            Case 1, 2, 3, 4, 5, 6, 7, 8
                Select Case sotto_es
                    Case 1
                        Dim _ok = gen.memorizza(key:=True)
                        If _ok = "inizio" Then
                            Dim _righe As String = "Scrivi il numero rappresentato sull'abaco (8 volte) e poi premi 'Invio'."
                            Dim sot_t As String = ""
                            prep_cons.p_cons8(_righe, 70, 18, 12, 8, True, sot_t, 2)

                            ' Assigns the shared num rather than a local, so the later sub-step
                            ' branch checks against the number chosen here: ne = 4 puts 210 on the
                            ' abacus and expects 210.
                            num = Choose(ne, 27, 20, 200, 210, 2000, 2100, 2010, 2001)
                            ' Only the first item builds the abacus; items 2 to 8 redraw the
                            ' number on the existing one through pt.
                            If ne = 1 Then prep_blocch_abaco.p_abaco(500 + 40, 320 + 30, 10, 450, 4, 0, num)

                            If ne > 1 Then prep_blocch_abaco.abaco_rappr_num(pt, 4, 0, num)

                            lt(5).Visible = False

                            ' All ten t1_t boxes are hidden; only the single box created below is
                            ' used for the answer.
                            For a = 1 To 10
                                t1_t(a).visible = False
                            Next

                            Dim c() As Color = {Color.Black}
                            Dim f() As Font = {New Font("arial", 18 * rsh, FontStyle.Bold)}
                            Dim larg() As Integer = {80}
                            Dim alt() As Integer = {140}
                            Dim x() As Integer = {200}
                            Dim y() As Integer = {550}
                            Dim fo() As Color = {Color.White}
                            Dim txt() As String = {""}
                            prep_tx.p_t1_10(alt, larg, txt, x, y, fo, c, f)

                            ' num is passed as the expected value for the first text box, with the
                            ' same arguments as in the later sub-step branch.
                            att_scrivi_etich_t_3(num, False, t1_t(1))
                        End If
                    Case Is > 1
                        att_scrivi_etich_t_3(num, False, t1_t(1))
                End Select
        End Select
    End Sub
    ''' <summary>
    ''' Shows the same eight numbers as exercise 3 and asks which of three Italian readings is
    ''' correct.
    ''' </summary>
    Private Sub esercizio04()
        Select Case ne
            Case 1, 2, 3, 4, 5, 6, 7, 8
                Select Case sotto_es
                    Case 1
                        Dim _ok = gen.memorizza(key:=True)
                        If _ok = "inizio" Then
                            Dim _righe As String = "Come si legge il numero rappresentato sull'abaco? Scegli una delle 3 risposte scritte in fondo (per 8 volte)."
                            Dim sottot As String = ""
                            ' The instructions panel is built for the first item only.
                            If ne = 1 Then prep_cons.p_cons8(_righe, 80, 16, 12, 4, True, sottot, 2)

                            ' A local num, unlike exercise 3, so the later sub-step branch does
                            ' not see it and relies on scelta alone.
                            Dim num = Choose(ne, 27, 20, 200, 210, 2000, 2100, 2010, 2001)
                            If ne = 1 Then prep_blocch_abaco.p_abaco(500 + 40, 320 + 30, 10, 450, 4, 0, num)

                            If ne > 1 Then prep_blocch_abaco.abaco_rappr_num(pt, 4, 0, num)

                            lt(5).Visible = False

                            For a = 1 To 80
                                ct(a).visible = False
                            Next


                            ' t1 is the correct reading of num (27 reads "ventisette"); t2 and t3
                            ' are the wrong choices.
                            Dim t1 = Choose(ne, "ventisette", "venti", "duecento", "duecentodieci", "duemila", "duemilacento", "duemiladieci", "duemilauno")
                            Dim t2 = Choose(ne, "duecentosettanta", "due", "venti", "duecentouno", "duecento", "duemilauno", "duemilacento", "duemiladieci")
                            Dim t3 = Choose(ne, "settantadue", "duecento", "due", "duemiladieci", "venti", "duemiladieci", "duemilauno", "duemilacento")
                            Dim t4 As Object

                            ' Permutes the three readings per item so that the correct one moves
                            ' between buttons.
                            If ne = 1 Then t4 = {t1, t2, t3}
                            If ne = 2 Then t4 = {t2, t3, t1}
                            If ne = 3 Then t4 = {t2, t1, t3}
                            If ne = 4 Then t4 = {t2, t1, t3}
                            If ne = 5 Then t4 = {t1, t2, t3}
                            If ne = 6 Then t4 = {t2, t3, t1}
                            If ne = 7 Then t4 = {t2, t1, t3}
                            If ne = 8 Then t4 = {t1, t2, t3}

                            Dim f() As Font = {New Font("arial", 12 * rsh, FontStyle.Bold)}
                            Dim larg() As Integer = {185}
                            Dim alt() As Integer = {60}

                            Dim x1 As Object = gen.calc_posx(pos:=1, larg:=185, largi:=1, sp:=3)
                            Dim y1 = gen.calc_posy(535, 60, 1, 3)

                            Dim c() As Color = {Color.DarkGray}
                            prep_cb.p_c(alt, larg, t4, x1, y1, c, f)

                            ' Position of t1 in t4: ne = 2 orders {t2, t3, t1}, so the answer is
                            ' button 3. Any change to the orderings above must be mirrored here
                            ' and in the later sub-step branch.
                            Dim scelta = Choose(ne, 1, 3, 2, 2, 1, 3, 2, 1)
                            att_risp.att_risposta_c(scelta)
                        End If
                    Case Is > 1
                        Dim scelta = Choose(ne, 1, 3, 2, 2, 1, 3, 2, 1)
                        att_risp.att_risposta_c(scelta)
                End Select
        End Select
    End Sub
    ''' <summary>
    ''' The reverse of exercise 3: the number is shown in a white label and the pupil builds it on
    ''' the abacus.
    ''' </summary>
    Private Sub esercizio05()
        Select Case ne
            Case 1, 2, 3, 4, 5, 6, 7, 8
                Select Case sotto_es
                    Case 1
                        ' Read and cleared only in the first sub-step, as in exercise 1: the later
                        ' sub-steps read the pupil's input from the record.
                        Dim _ok = gen.memorizza(key:=True)
                        gen.memorizza(azzera:=True)
                        If _ok = "inizio" Then
                            Dim _righe As String = "Rappresenta sull'abaco il numero scritto nell'etichetta bianca e poi premi 'Invio'."
                            Dim _Righe2 = prep_testo.spieg_abaco
                            If ne = 1 Then prep_cons.p_cons8(_righe, 70, 18, 12, 5, True, _Righe2, 3)

                            If ne = 1 Then prep_blocch_abaco.p_abaco(500 + 40, 320 + 30, 10, 450, 4, 0, 0)

                            ' From item 2 onward the existing abacus is redrawn showing 0 instead
                            ' of being rebuilt.
                            If ne > 1 Then prep_blocch_abaco.abaco_rappr_num(pt, 4, 0, 0)

                            f.ok.Visible = True
                            ' Shared num again, so the later sub-step checks the abacus against
                            ' the same value: ne = 7 expects 3030.
                            num = Choose(ne, 46, 40, 400, 310, 3000, 1200, 3030, 3003)

                            ' Hides labels 6 to 70 but not lt(5), which is brought to the front
                            ' after the new label is placed.
                            For a = 6 To 70
                                lt(a).visible = False
                            Next

                            Dim align() As Integer = {2}
                            Dim bordo() As Integer = {1}
                            Dim c() As Color = {Color.Black}
                            Dim fnt() As Font = {New Font("arial", 18 * rsh, FontStyle.Bold)}
                            Dim larg() As Integer = {70}
                            Dim alt() As Integer = {40}
                            Dim x() As Integer = {200}
                            Dim y() As Integer = {530}
                            Dim back_color() As Color = {Color.White}
                            ' p_l receives the number itself as the label content, wrapped in a
                            ' one-element array like the other layout arrays.
                            Dim _num() As Integer = {num}
                            prep_la.p_l(alt, larg, _num, x, y, back_color, fnt, align, bordo, c)

                            lt(5).bringtofront()
                            ' The same check as exercise 2, but the target is the whole number
                            ' rather than a single place value.
                            attiva_blocch_abaco_carte.att_abaco_mod_ok(num, 4)
                        End If
                    Case Is > 1
                        attiva_blocch_abaco_carte.att_abaco_mod_ok(num, 4)
                End Select
        End Select
    End Sub
    ''' <summary>
    ''' A single item with ten yellow prompts: the first is a worked example, and the pupil writes
    ''' the Italian words for the other nine.
    ''' </summary>
    Private Sub esercizio06()
        Select Case ne
            Case 1
                Select Case sotto_es
                    Case 1
                        Dim _ok = gen.memorizza(key:=True)
                        If _ok = "inizio" Then
                            Dim _righe As String = "Scrivi il numero in lettere come nell'esempio. Premere 'Invio' per passare al cartellino successivo."
                            Dim sot_t As String = "Bisogna porre molta attenzione nello schiacciare le lettere giuste sulla tastiera perchè ogni errore di battitura viene registrato immediatamente e la scrittura non procede fino a quando non si schiaccia il carattere richiesto. Quando si è completato un cartellino bisogna premere 'Invio' per passare al successivo."
                            prep_cons.p_cons8(_righe, 90, 18, 12, 6, True, sot_t, 1)

                            Dim c() As Color = {Color.Black}
                            Dim f() As Font = {New Font("courier", 18 * rsh, FontStyle.Bold)}
                            Dim larg() As Integer = {430}
                            Dim alt() As Integer = {30}
                            Dim x1 As Object = gen.calc_posx(43, 68, 10, 1)
                            Dim y1 = gen.calc_posy(100, 50, 10, 1)
                            Dim fo() As Color = {Color.Yellow}
                            ' txt(0) is the example and has no entry in the answer lists below.
                            Dim txt() As String = {"4=quattro", "132=", "300=", "410=", "7000=", "1415=", "2200=", "6010=", "3007=", "6501="}
                            prep_tx.p_t(alt, larg, txt, x1, y1, fo, c, f)

                            ' nrc lists the boxes to fill, counted from 1, and ris is aligned with
                            ' it: nrc(0) = 2 is txt(1) "132=", answered by "centotrentadue". Both
                            ' arrays must keep the same length and order.
                            Dim nrc() As Integer = {2, 3, 4, 5, 6, 7, 8, 9, 10}
                            Dim ris() As String = {"centotrentadue", "trecento", "quattrocentodieci", "settemila", "millequattrocentoquindici", "duemiladuecento", "seimiladieci", "tremilasette", "seimilacinquecentouno"}
                            attiva_scrivi.att_scrivi_tab_t_3(ris, nrc, tt, True)
                        End If
                    Case Is > 1
                        ' A copy of the arrays above for the re-arm path; editing only one set
                        ' makes later sub-steps expect different answers.
                        Dim nrc() As Integer = {2, 3, 4, 5, 6, 7, 8, 9, 10}
                        Dim ris() As String = {"centotrentadue", "trecento", "quattrocentodieci", "settemila", "millequattrocentoquindici", "duemiladuecento", "seimiladieci", "tremilasette", "seimilacinquecentouno"}
                        attiva_scrivi.att_scrivi_tab_t_3(ris, nrc, tt, True)
                End Select
        End Select
    End Sub
    ''' <summary>
    ''' Mirror of exercise 6: the number words are given and the pupil writes the digits.
    ''' </summary>
    Private Sub esercizio07()
        Select Case ne
            Case 1
                Select Case sotto_es
                    Case 1
                        Dim _ok = gen.memorizza(key:=True)
                        If _ok = "inizio" Then
                            Dim _righe As String = "Scrivi il numero in cifre come nell'esempio."
                            Dim sot_t As String = ""
                            prep_cons.p_cons8(_righe, 90, 18, 12, 7, True, sot_t, 1)

                            Dim c() As Color = {Color.Black}
                            Dim f() As Font = {New Font("courier", 18 * rsh, FontStyle.Bold)}
                            Dim larg() As Integer = {430}
                            Dim alt() As Integer = {30}
                            Dim x1 As Object = gen.calc_posx(43, 68, 10, 1)
                            Dim y1 = gen.calc_posy(100, 50, 10, 1)
                            Dim fo() As Color = {Color.Yellow}
                            Dim txt() As String = {"due=2", "centoventitrè=", "cento=", "centodieci=",
                                                   "seimila=", "duemilatrecentodiciannove=", "tremilaquattrocento=", "quattromilaventi=",
                                                   "duemilasei=", "quattromilatrecentotrè="}
                            prep_tx.p_t(alt, larg, txt, x1, y1, fo, c, f)

                            Dim nrc() As Integer = {2, 3, 4, 5, 6, 7, 8, 9, 10}
                            ' Aligned with nrc as in exercise 6: nrc(4) = 6 is
                            ' "duemilatrecentodiciannove=", answered by "2319".
                            Dim ris() As String = {"123", "100", "110", "6000", "2319", "3400", "4020", "2006", "4303"}
                            attiva_scrivi.att_scrivi_tab_t_3(ris, nrc, tt, True)
                        End If
                    Case Is > 1
                        ' Must match the arrays in the set-up branch item for item.
                        Dim nrc() As Integer = {2, 3, 4, 5, 6, 7, 8, 9, 10}
                        Dim ris() As String = {"123", "100", "110", "6000", "2319", "3400", "4020", "2006", "4303"}
                        attiva_scrivi.att_scrivi_tab_t_3(ris, nrc, tt, True)
                End Select
        End Select
    End Sub
    Private Sub esercizio08()

    End Sub
    Private Sub esercizio09()

    End Sub
    Private Sub esercizio10()

    End Sub
    Private Sub esercizio11()

    End Sub
    Private Sub esercizio12()

    End Sub

    ''' <summary>
    ''' When f.rit is hidden, only the screen is prepared. When it is visible, n_intervento is
    ''' reset, everything loaded is removed, and the current exercise is re-entered through ritorno
    ''' with the existing ne and sotto_es.
    ''' </summary>
    Sub inizio()
        If f.rit.visible = False Then
            prep.p_schermo()
        ElseIf f.rit.visible = True Then

            n_intervento = 0
            gen.scarica_tutto()

            ritorno()
        End If
    End Sub
    Sub prep_int()
        ' Item counts per exercise, which must match each routine's Case list: exercise 2 accepts
        ' ne 1 to 4, so eserc(2) is 4.
        eserc(1) = 3
        eserc(2) = 4
        eserc(3) = 8
        eserc(4) = 8
        eserc(5) = 8
        eserc(6) = 1
        eserc(7) = 1
        eserc(8) = 0
        eserc(9) = 0
        eserc(10) = 0
        eserc(11) = 0
        eserc(12) = 0

        ' ult_eserc is read by ritorno to show how many exercises remain.
        ult_eserc = 7
        ' Starts at exercise 1, item 1, sub-step 1 before prep_intervento runs.
        esercx = 1
        ne = 1
        sotto_es = 1
        sotto_sotto_es = 1
        numi = 0

        prep.prep_intervento()

    End Sub
    ''' <summary>
    ''' Public entry that re-enters the current exercise without resetting any counter.
    ''' </summary>
    Sub ritorno_int()

        ritorno()

    End Sub
    Private Sub ritorno()

        ' Exercises left after the current one: at esercx = 1 the counter shows 7 - 1 = 6.
        f.conta_es.text = ult_eserc - esercx

        ' Dispatches to the routine for esercx, which then branches on ne and sotto_es.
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
                Exit Sub
            Case 9
                Exit Sub
            Case 10
                Exit Sub
            Case 11
                Exit Sub
            Case 12
                Exit Sub

        End Select

    End Sub

End Module
End Namespace
