' Builds seven interactive exercises on metres, decimetres and centimetres and dispatches to the
' one selected by esercx. prep_int sets the shared state: the eserc table, the last exercise
' number, and exercise, step (ne) and sub-step (sotto_es) all at 1, then calls prep_intervento.
' ritorno picks the esercizioNN routine from esercx, and each routine branches on ne and then
' sotto_es. On sub-step 1 a routine calls memorizza twice and only builds the screen when the
' first result is "inizio". On later sub-steps it only repeats its closing att_ call against
' controls already built.
Namespace MathExercises
Module int20

    ''' <summary>
    ''' Exercise 1 has a single step (ne = 1): matching three unit names to their symbols.
    ''' </summary>
    Private Sub esercizio01()

        Select Case ne
            Case 1
                Select Case sotto_es
                    Case 1
                        ' The first call, with its twelfth argument set, gives the result that
                        ' decides whether setup runs. The second call, with its fourteenth
                        ' argument set, runs whatever that result was. The same pair opens
                        ' sub-step 1 in every routine below.
                        Dim esitoMemorizza As Object = memorizza(, , , , , , , , , , , True)
                        memorizza(, , , , , , , , , , , , , True)
                        ' Any result other than "inizio" skips the whole block, including the att_
                        ' call, so nothing new is drawn.
                        If esitoMemorizza = "inizio" Then


                            p_cons8("Per rappresentare le varie unità di misura si usano dei simboli che sono quelli che vedi nella colonna di destra. Prova ad individuarli e poi associa ad ogni unità di misura il corrispondente simbolo matematico", 100, 16, 12, 9, True, spieg_ass_vert_l2_12, 3)

                            ' The symbols are listed in a different order from the unit names, so
                            ' the match cannot be made by position alone.
                            p_ass_vert_l2_12(50, 230, 220, 90, 40, 330, 120, 24, {"metro =", "decimetro =", "centimetro ="}, {"dm", "cm", "m"}, {Color.Yellow}, {Color.Magenta})


                            ' For each symbol in order, this gives the position of its matching
                            ' name: "dm" → 2 ("decimetro ="), "cm" → 3 ("centimetro ="), "m" → 1
                            ' ("metro ="). Reordering either label array means rewriting this one
                            ' to match.
                            att_ass_l2({2, 3, 1})
                        End If
                    ' Later sub-steps skip memorizza and the setup and only repeat the att_ call
                    ' on the controls built when sotto_es was 1.
                    Case Is > 1

                        att_ass_l2({2, 3, 1})

                End Select

        End Select
    End Sub


    ''' <summary>
    ''' Exercise 2 runs eight steps on one screen. Step 1 builds the tree pictures and eight
    ''' question tags, and steps 2 to 8 each drive one more tag, which is why eserc(2) is 8.
    ''' </summary>
    Private Sub esercizio02()

        Select Case ne
            Case 1
                Select Case sotto_es
                    Case 1
                        Dim esitoMemorizza As Object = memorizza(, , , , , , , , , , , True)
                        memorizza(, , , , , , , , , , , , , True)
                        If esitoMemorizza = "inizio" Then


                            p_cons8("Misura con il metro l'altezza di questi alberi. Ricordando che un metro è uguale a 10 dm rispondi alle domande dei cartellini.", 60, 12, 12, 9, True, "Dopo aver completato un cartellino, premere 'Invio' per sapere se il dato immesso è giusto e poi di nuovo 'Invio' o il pulsante 'Continua' per passare al cartellino successivo.", 3)


                            ' numx is a one-element array handed to p_im2 with three-element
                            ' position, size and scale arrays.
                            Dim numx(0) As Integer
                            p_im2({10, 30, 10}, {320, 320, 350}, {158, 158, 157}, {0.6, 0.6, 0.7}, numx)

                            ' Moves pt(1) and pt(2) to the top of their container's z-order at
                            ' this point in the setup.
                            pt(1).BringToFront()
                            pt(2).BringToFront()


                            ' The eight questions alternate metres and decimetres for four trees:
                            ' odd rows ask the metre count, even rows the same height converted.
                            ' The font size is scaled by rsh.
                            p_t({30}, {550}, {"Quanti m è alto il primo albero?      ..", "Quanti dm è alto il primo albero?     ..", "Quanti m è alto il secondo albero?    ..", "Quanti dm è alto il secondo albero?   ..", "Quanti m è alto il terzo albero?      ..", "Quanti dm è alto il terzo albero?     ..", "Quanti m è alto il quarto albero?     ..", "Quanti dm è alto il quarto albero?    .."}, calc_posx(1, 68, 8, 1), calc_posy(350, 28, 8, 1), {Color.Yellow}, {Color.Black}, {New Font("Arial", 12 * rsh, FontStyle.Bold)})

                            ' Tags 2 to 8 start disabled, so only tt(1) is handled in step 1. Each
                            ' later step passes tt(ne) to the att_ call, one tag at a time.
                            For a = 2 To 8 Step 1
                                tt(a).enabled = False
                            Next


                            ' The expected answer for tt(1) is "1", the first tree's height in
                            ' metres.
                            att_scrivi_etich_mezzo_t_att_sposta_im("1", tt(1), "", 2, {1, 2}, True)


                        End If
                    Case Is > 1
                        att_scrivi_etich_mezzo_t_att_sposta_im("1", tt(1), "", 2, {1, 2}, True)

                End Select


            ' Steps 2 to 8 share one branch. Choose selects by ne, counting from 1, so ne = 2
            ' gives "10" with tt(2) and ne = 5 gives "3" with tt(5). Values follow n metres at odd
            ' ne and 10·n at even ne. The first entries of each list are only reached for ne = 1,
            ' which never enters this branch.
            Case 2, 3, 4, 5, 6, 7, 8
                Select Case sotto_es
                    Case 1

                        Dim esitoMemorizza As Object = memorizza(, , , , , , , , , , , True)
                        memorizza(, , , , , , , , , , , , , True)
                        If esitoMemorizza = "inizio" Then


                            p_cons3_2("Completa il cartellino successivo.", 50, 18)


                            att_scrivi_etich_mezzo_t_att_sposta_im(Choose(ne, "1", "10", "2", "20", "3", "30", "4", "40"), Choose(ne, tt(1), tt(2), tt(3), tt(4), tt(5), tt(6), tt(7), tt(8)), "", 2, {1}, True)


                        End If
                    ' Same call as above, repeated without rebuilding the prompt.
                    Case Is > 1

                        att_scrivi_etich_mezzo_t_att_sposta_im(Choose(ne, "1", "10", "2", "20", "3", "30", "4", "40"), Choose(ne, tt(1), tt(2), tt(3), tt(4), tt(5), tt(6), tt(7), tt(8)), "", 2, {1}, True)

                End Select
        End Select


    End Sub


    ''' <summary>
    ''' Exercise 3 has two steps: a table of metre-to-decimetre equivalences, then a two-choice
    ''' question on the rule used.
    ''' </summary>
    Private Sub esercizio03()

        Select Case ne
            Case 1
                Select Case sotto_es
                    Case 1
                        Dim esitoMemorizza As Object = memorizza(, , , , , , , , , , , True)
                        memorizza(, , , , , , , , , , , , , True)
                        If esitoMemorizza = "inizio" Then


                            p_cons8("Ricordando che un metro è uguale a 10 dm completa le seguenti equivalenze. (La prima è già risolta.)", 110, 16, 12, 9, True, "Ogni volta che si schiaccia un tasto sbagliato viene registrato un errore.", 1)

                            ' Row 1 is already solved ("1 m equivale a 10 dm"). Rows 2 to 8 show
                            ' ".." where the answer goes.
                            p_t_7({40}, {350}, calc_posx(100, 68, 8, 1), calc_posy(120, 45, 8, 1), {"1  m   equivale  a 10 dm", "3  m equivalgono a .. dm", "8  m equivalgono a .. dm", "10 m equivalgono a .. dm", "11 m equivalgono a .. dm", "12 m      =        .. dm", "17 m      =        .. dm", "25 m      =        .. dm"}, 18, {Color.Yellow})

                            ' These arrays line up by position with rows 2 to 8. "30" belongs to
                            ' tt(2) for 3 m and "250" to tt(8) for 25 m, each being the metre
                            ' count times 10. Changing a row's text means changing the same
                            ' position in every array here.
                            att_scrivi_tab_mezzo_t_6({"30", "80", "100", "110", "120", "170", "250"}, {2, 3, 4, 5, 6, 7, 8}, tt, {" dm", " dm", " dm", " dm", " dm", " dm", " dm"}, {2, 2, 2, 2, 2, 2, 2}, True)

                        End If
                    ' Later sub-steps repeat only the table call with identical data.
                    Case Is > 1
                        att_scrivi_tab_mezzo_t_6({"30", "80", "100", "110", "120", "170", "250"}, {2, 3, 4, 5, 6, 7, 8}, tt, {" dm", " dm", " dm", " dm", " dm", " dm", " dm"}, {2, 2, 2, 2, 2, 2, 2}, True)

                End Select

            Case 2
                Select Case sotto_es
                    Case 1
                        Dim esitoMemorizza As Object = memorizza(, , , , , , , , , , , True)
                        memorizza(, , , , , , , , , , , , , True)
                        If esitoMemorizza = "inizio" Then


                            p_cons8("RIFLETTO: quale operazione ho fatto per eseguire un'equivalenza tra metri e decimetri?  Scegli la giusta risposta.", 90, 16, 12, 9, True, "", 3)

                            ' Two options are shown. The first states the ×10 factor actually used
                            ' in step 1, and the second is a wrong factor.
                            p_c({30}, {350}, {"Ho moltliplicato sempre per 10.", "Ho moltliplicato sempre per 2."}, calc_posx(100, 200, 2, 1), calc_posy(500, 30, 2, 1), {Color.DarkGray}, {New Font("arial", 12 * rsh, FontStyle.Bold)})


                            att_risposta_c(1, False)

                        End If
                    ' Later sub-steps repeat only the answer check.
                    Case Is > 1
                        att_risposta_c(1, False)

                End Select
        End Select


    End Sub

    ''' <summary>
    ''' Exercise 4 repeats exercise 2's eight-step tree layout, but asks for centimetres, so even
    ''' steps expect 100·n instead of 10·n.
    ''' </summary>
    Private Sub esercizio04()

        Select Case ne
            Case 1
                Select Case sotto_es
                    Case 1
                        Dim esitoMemorizza As Object = memorizza(, , , , , , , , , , , True)
                        memorizza(, , , , , , , , , , , , , True)
                        If esitoMemorizza = "inizio" Then


                            p_cons8("Misura con il metro l'altezza di questi alberi. Ricordando che un metro è uguale a 10 dm rispondi alle domande dei cartellini.", 60, 12, 12, 9, True, "Dopo aver completato un cartellino, premere 'Invio' per sapere se il dato immesso è giusto e poi di nuovo 'Invio' o il pulsante 'Continua' per passare al cartellino successivo.", 3)


                            Dim numx(0) As Integer
                            p_im2({10, 30, 10}, {320, 320, 350}, {158, 158, 157}, {0.6, 0.6, 0.7}, numx)

                            pt(1).BringToFront()
                            pt(2).BringToFront()


                            p_t({30}, {550}, {"Quanti m è alto il primo albero?      ..", "Quanti cm è alto il primo albero?     ..", "Quanti m è alto il secondo albero?    ..", "Quanti cm è alto il secondo albero?   ..", "Quanti m è alto il terzo albero?      ..", "Quanti cm è alto il terzo albero?     ..", "Quanti m è alto il quarto albero?     ..", "Quanti cm è alto il quarto albero?    .."}, calc_posx(1, 68, 8, 1), calc_posy(350, 28, 8, 1), {Color.Yellow}, {Color.Black}, {New Font("Arial", 12 * rsh, FontStyle.Bold)})

                            For a = 2 To 8 Step 1
                                tt(a).enabled = False
                            Next


                            att_scrivi_etich_mezzo_t_att_sposta_im("1", tt(1), "", 2, {1, 2}, True)


                        End If
                    Case Is > 1
                        att_scrivi_etich_mezzo_t_att_sposta_im("1", tt(1), "", 2, {1, 2}, True)

                End Select


            Case 2, 3, 4, 5, 6, 7, 8
                Select Case sotto_es
                    Case 1

                        Dim esitoMemorizza As Object = memorizza(, , , , , , , , , , , True)
                        memorizza(, , , , , , , , , , , , , True)
                        If esitoMemorizza = "inizio" Then


                            p_cons3_2("Completa il cartellino successivo.", 50, 18)


                            ' For example, ne = 4 gives "200" with tt(4), the second tree in cm,
                            ' and ne = 7 gives "4" with tt(7).
                            att_scrivi_etich_mezzo_t_att_sposta_im(Choose(ne, "1", "100", "2", "200", "3", "300", "4", "400"), Choose(ne, tt(1), tt(2), tt(3), tt(4), tt(5), tt(6), tt(7), tt(8)), "", 2, {1}, True)


                        End If
                    Case Is > 1

                        att_scrivi_etich_mezzo_t_att_sposta_im(Choose(ne, "1", "100", "2", "200", "3", "300", "4", "400"), Choose(ne, tt(1), tt(2), tt(3), tt(4), tt(5), tt(6), tt(7), tt(8)), "", 2, {1}, True)

                End Select
        End Select


    End Sub

    ''' <summary>
    ''' Exercise 5 is exercise 3's two-step pattern for metres to centimetres.
    ''' </summary>
    Private Sub esercizio05()

        Select Case ne
            Case 1
                Select Case sotto_es
                    Case 1
                        Dim esitoMemorizza As Object = memorizza(, , , , , , , , , , , True)
                        memorizza(, , , , , , , , , , , , , True)
                        If esitoMemorizza = "inizio" Then


                            p_cons8("Ricordando che un metro è uguale a 100 cm completa le seguenti equivalenze. (La prima è già risolta.)", 110, 16, 12, 9, True, "Ogni volta che si schiaccia un tasto sbagliato viene registrato un errore.", 1)

                            p_t_7({40}, {350}, calc_posx(100, 68, 8, 1), calc_posy(120, 45, 8, 1), {"1  m   equivale  a 100 cm", "2  m equivalgono a .. cm", "3  m equivalgono a .. cm", "4 m equivalgono a .. cm", "5 m equivalgono a .. cm", "6 m      =        .. cm", "7 m      =        .. cm", "8 m      =        .. cm"}, 18, {Color.Yellow})

                            ' Each expected value is the row's metre count times 100: row 7 ("7
                            ' m") expects "700" in tt(7).
                            att_scrivi_tab_mezzo_t_6({"200", "300", "400", "500", "600", "700", "800"}, {2, 3, 4, 5, 6, 7, 8}, tt, {" cm", " cm", " cm", " cm", " cm", " cm", " cm"}, {2, 2, 2, 2, 2, 2, 2}, True)

                        End If
                    Case Is > 1
                        att_scrivi_tab_mezzo_t_6({"200", "300", "400", "500", "600", "700", "800"}, {2, 3, 4, 5, 6, 7, 8}, tt, {" cm", " cm", " cm", " cm", " cm", " cm", " cm"}, {2, 2, 2, 2, 2, 2, 2}, True)

                End Select

            Case 2
                Select Case sotto_es
                    Case 1
                        Dim esitoMemorizza As Object = memorizza(, , , , , , , , , , , True)
                        memorizza(, , , , , , , , , , , , , True)
                        If esitoMemorizza = "inizio" Then


                            p_cons8("RIFLETTO: quale operazione ho fatto per eseguire un'equivalenza tra metri e centimetri?  Scegli la giusta risposta.", 90, 16, 12, 9, True, "", 3)

                            ' The first option states the ×100 factor used in step 1.
                            p_c({30}, {350}, {"Ho moltliplicato sempre per 100.", "Ho moltliplicato sempre per 2."}, calc_posx(100, 200, 2, 1), calc_posy(500, 30, 2, 1), {Color.DarkGray}, {New Font("arial", 12 * rsh, FontStyle.Bold)})


                            att_risposta_c(1, False)

                        End If
                    Case Is > 1
                        att_risposta_c(1, False)

                End Select
        End Select


    End Sub

    ''' <summary>
    ''' Exercise 6 uses the same eight-step layout to measure objects in decimetres and centimetres.
    ''' Its expected values are the same as exercise 2's, because 1 dm = 10 cm mirrors 1 m = 10 dm.
    ''' </summary>
    Private Sub esercizio06()

        Select Case ne
            Case 1
                Select Case sotto_es
                    Case 1
                        Dim esitoMemorizza As Object = memorizza(, , , , , , , , , , , True)
                        memorizza(, , , , , , , , , , , , , True)
                        If esitoMemorizza = "inizio" Then


                            p_cons8("Misura con il decimetro l'altezza di questi oggetti. Ricordando che un dm è uguale a 10 cm rispondi alle domande dei cartellini.", 60, 12, 12, 9, True, "Dopo aver completato un cartellino, premere 'Invio' per sapere se il dato immesso è giusto e poi di nuovo 'Invio' o il pulsante 'Continua' per passare al cartellino successivo.", 3)


                            Dim numx(0) As Integer
                            p_im2({10, 30, 10}, {320, 320, 350}, {158, 158, 159}, {0.45, 0.45, 0.7}, numx)

                            pt(1).BringToFront()
                            pt(2).BringToFront()


                            p_t({24}, {550}, {"Quanti dm è alto il bicchiere?      ..", "Quanti cm è alto il bicchiere?      ..", "Quanti dm è lunga la matita?        ..", "Quanti cm è lunga la matita?        ..", "Quanti dm sono alti i libri?        ..", "Quanti cm sono alti i libri?        ..", "Quanti dm è alta la coppa?          ..", "Quanti cm è alta la coppa?          .."}, calc_posx(1, 68, 8, 1), calc_posy(350, 28, 8, 1), {Color.Yellow}, {Color.Black}, {New Font("Arial", 12 * rsh, FontStyle.Bold)})

                            For a = 2 To 8 Step 1
                                tt(a).enabled = False
                            Next


                            att_scrivi_etich_mezzo_t_att_sposta_im("1", tt(1), "", 2, {1, 2}, True)


                        End If
                    Case Is > 1
                        att_scrivi_etich_mezzo_t_att_sposta_im("1", tt(1), "", 2, {1, 2}, True)

                End Select


            Case 2, 3, 4, 5, 6, 7, 8
                Select Case sotto_es
                    Case 1

                        Dim esitoMemorizza As Object = memorizza(, , , , , , , , , , , True)
                        memorizza(, , , , , , , , , , , , , True)
                        If esitoMemorizza = "inizio" Then


                            p_cons3_2("Completa il cartellino successivo.", 60, 18)


                            ' ne = 3 gives "2" with tt(3), the pencil in dm, and ne = 4 gives "20"
                            ' with tt(4), the pencil in cm.
                            att_scrivi_etich_mezzo_t_att_sposta_im(Choose(ne, "1", "10", "2", "20", "3", "30", "4", "40"), Choose(ne, tt(1), tt(2), tt(3), tt(4), tt(5), tt(6), tt(7), tt(8)), "", 2, {1}, True)


                        End If
                    Case Is > 1

                        att_scrivi_etich_mezzo_t_att_sposta_im(Choose(ne, "1", "10", "2", "20", "3", "30", "4", "40"), Choose(ne, tt(1), tt(2), tt(3), tt(4), tt(5), tt(6), tt(7), tt(8)), "", 2, {1}, True)

                End Select
        End Select


    End Sub

    ''' <summary>
    ''' Exercise 7 is the two-step table pattern for decimetres to centimetres.
    ''' </summary>
    Private Sub esercizio07()

        Select Case ne
            Case 1
                Select Case sotto_es
                    Case 1
                        Dim esitoMemorizza As Object = memorizza(, , , , , , , , , , , True)
                        memorizza(, , , , , , , , , , , , , True)
                        If esitoMemorizza = "inizio" Then


                            p_cons8("Ricordando che un decimetro è uguale a 10 cm completa le seguenti equivalenze. (La prima è già risolta.)", 110, 16, 12, 9, True, "Ogni volta che si schiaccia un tasto sbagliato viene registrato un errore.", 1)

                            p_t_7({40}, {350}, calc_posx(100, 68, 8, 1), calc_posy(120, 45, 8, 1), {"1  dm  equivale   a 10  cm", "3  dm equivalgono a .. cm", "8  dm equivalgono a .. cm", "11 dm equivalgono a .. cm", "27 dm equivalgono a .. cm", "36 dm      =        .. cm", "40 dm      =        .. cm", "65 dm      =        .. cm"}, 18, {Color.Yellow})

                            ' Each value is the dm count times 10: row 5 ("27 dm") expects "270"
                            ' in tt(5), and row 8 ("65 dm") expects "650" in tt(8).
                            att_scrivi_tab_mezzo_t_6({"30", "80", "110", "270", "360", "400", "650"}, {2, 3, 4, 5, 6, 7, 8}, tt, {" cm", " cm", " cm", " cm", " cm", " cm", " cm"}, {2, 2, 2, 2, 2, 2, 2}, True)

                        End If
                    Case Is > 1
                        att_scrivi_tab_mezzo_t_6({"30", "80", "110", "270", "360", "400", "650"}, {2, 3, 4, 5, 6, 7, 8}, tt, {" cm", " cm", " cm", " cm", " cm", " cm", " cm"}, {2, 2, 2, 2, 2, 2, 2}, True)

                End Select

            Case 2
                Select Case sotto_es
                    Case 1
                        Dim esitoMemorizza As Object = memorizza(, , , , , , , , , , , True)
                        memorizza(, , , , , , , , , , , , , True)
                        If esitoMemorizza = "inizio" Then


                            p_cons8("RIFLETTO: quale operazione ho fatto per eseguire un'equivalenza tra decimetri e centimetri?  Scegli la giusta risposta.", 90, 16, 12, 9, True, "", 3)

                            ' Unlike exercises 3 and 5, both options here are multiplications, by
                            ' 10 and by 100, and the first matches the table's factor.
                            p_c({30}, {350}, {"Ho moltliplicato sempre per 10.", "Ho moltliplicato sempre per 100."}, calc_posx(100, 200, 2, 1), calc_posy(500, 30, 2, 1), {Color.DarkGray}, {New Font("arial", 12 * rsh, FontStyle.Bold)})


                            att_risposta_c(1, False)

                        End If
                    Case Is > 1
                        att_risposta_c(1, False)

                End Select
        End Select


    End Sub

    ''' <summary>
    ''' Entry point, branching on whether f.rit is visible. When it is hidden, only p_schermo runs.
    ''' When it is visible, n_intervento goes back to 0, scarica_tutto runs, and ritorno builds the
    ''' exercise that esercx currently selects.
    ''' </summary>
    Public Sub inizio()


        Select Case f.rit.Visible

            Case False

                p_schermo()


            Case True

                n_intervento = 0

                scarica_tutto()

                ritorno()


        End Select

    End Sub

    ''' <summary>
    ''' Each eserc entry equals the number of ne cases the matching routine handles. That is 1 for
    ''' exercise 1, 8 for the picture exercises 2, 4 and 6, and 2 for the table exercises 3, 5 and
    ''' 7.
    ''' </summary>
    Public Sub prep_int()

        eserc(1) = 1

        eserc(2) = 8
        eserc(3) = 2
        eserc(4) = 8
        eserc(5) = 2
        eserc(6) = 8
        eserc(7) = 2

        ' Entries 8 to 12 are 0, in line with ritorno, which does nothing for esercx 8 to 12.
        eserc(8) = 0
        eserc(9) = 0
        eserc(10) = 0
        eserc(11) = 0
        eserc(12) = 0

        ' 7 is the highest exercise that ritorno dispatches to a routine.
        ult_eserc = 7

        ' Exercise, step, sub-step and sub-sub-step all start at 1, and numi at 0, before
        ' prep_intervento is called.
        esercx = 1

        ne = 1

        sotto_es = 1

        sotto_sotto_es = 1

        numi = 0

        prep_intervento()

    End Sub

    ''' <summary>
    ''' Public entry to the private ritorno, so the current exercise can be redrawn from outside the
    ''' module.
    ''' </summary>
    Public Sub ritorno_int()

        ritorno()

    End Sub

    Private Sub ritorno()

        ' Shows how many exercises remain after the current one: esercx = 1 shows 6 and esercx = 7
        ' shows 0. The integer is converted implicitly to text.
        f.conta_es.text = ult_eserc - esercx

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
            ' For esercx 8 to 12 the routine returns without drawing anything. Any value outside 1
            ' to 12 matches no case and likewise does nothing.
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
