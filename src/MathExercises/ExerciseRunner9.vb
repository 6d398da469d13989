' Sets up and checks the first three subtraction exercises of a sequence; the slots for exercises
' 4 to 12 are empty. prep_int resets the shared counters (esercx, ne, sotto_es) to the first
' exercise, and ritorno uses esercx to pick which esercizioNN runs. Inside each exercise, ne
' selects the variant and sotto_es the sub-step. When sotto_es is 1 and memorizza returns
' "inizio", the full scene is built and the expected answer is registered. When sotto_es is above
' 1, only the answer registration is repeated, with the same arrays, so those copies must be kept
' in step.
Namespace MathExercises
Module int33
    Private Sub esercizio01()
        Dim i
        ' ne is read once into i for the variant test, but later steps re-read ne directly. Any ne
        ' other than 1 or 2 makes the whole exercise do nothing.
        i = ne
        If i = 1 OrElse i = 2 Then
            Dim k
            k = sotto_es
            If k = 1 Then
                Dim ris_gen_a As Object, ris_gen_b As Object
                ' The Dim without As leaves these as Object, so the comparison with "inizio" below
                ' is late-bound. Only ris_gen_a gates the setup; ris_gen_b is fetched but never
                ' tested.
                ris_gen_a = memorizza(, , , , , , , , , , , True)
                ris_gen_b = memorizza(, , , , , , , , , , , , , True)
                If ris_gen_a = "inizio" Then
                    scarica_es()


                    Dim testo, op2_sotto, op2_sopra
                    ' The two If blocks are separate rather than ElseIf, so for any other ne the
                    ' text stays Nothing. The outer check on i keeps that case from ever reaching
                    ' here.
                    If ne = 1 Then
                        testo = "Nell'insieme di sinistra ci sono 5 palloni e in quello di destra 8 bambini. Calcola la differenza numerica tra i due insiemi scrivendo l'operazione adatta e completando la risposta (per semplicità, negli insiemi è stato disegnato un solo elemento ma il cartellino ne indica il numero reale)."
                    End If
                    If ne = 2 Then
                        testo = "Calcola la differenza numerica tra i due insiemi scrivendo l'operazione adatta e completando la risposta."
                    End If
                    Dim op7
                    op7 = spieg_scrivi_tab_mezzo_t_6
                    If ne = 1 Then
                        op2_sotto = 12
                    End If
                    If ne = 2 Then
                        op2_sotto = 20
                    End If
                    ' Each variant sets op2_sotto to its own value before this call: 12 when ne =
                    ' 1 and 20 when ne = 2.
                    p_cons8(testo, 110, op2_sotto, 12, 8, True, op7, 1)
                    'disegna gli insiemi
                    Dim op1, op2, op3, op4, op5, op6, op7b, op8, op9, op10, spess_linea, col_linea, col1, col2
                    op1 = 10
                    op2 = 270
                    op3 = 130
                    op4 = 130
                    op5 = 250
                    op6 = 250
                    op7b = 250
                    op8 = 250
                    col1 = Color.Red
                    col2 = Color.Black
                    spess_linea = 4
                    p_2elliss(op1, op2, op3, op4, op5, op6, op7b, op8, col1, col2, spess_linea)

                    ' aggiungi i 5 palloni e gli 8 bambini
                    Dim op11, ris_im, im1, im2, scale, op12, op13
                    ' New Integer(0) {} creates a one-element array, because the bound given is
                    ' the upper index, not the length.
                    ris_im = New Integer(0) {}
                    im1 = {110, 360}
                    im2 = {300, 370}
                    If ne = 1 Then
                        ' There is one scale entry per image, in the same order as im1/im2/op12.
                        ' With ne = 1 the left image is drawn at 0.8 and the right one at 0.5.
                        scale = {0.8, 0.5}
                    End If
                    If ne = 2 Then
                        scale = {0.8, 0.8}
                    End If
                    If ne = 1 Then
                        op12 = {169, 168}
                    End If
                    If ne = 2 Then
                        op12 = {171, 170}
                    End If
                    p_im2(im1, im2, op12, scale, ris_im)

                    'crea gli elementi testuali (note, operazione, risposta) e un trattino orizzontale
                    Dim font_nota, font_trattino, font_dati, font_operaz, font_risp_nota, font_risp
                    Dim col_oper, col_ris, col_testo, rett_col_bk, risult
                    ' Every font size is multiplied by rsh, so all text scales together. If rsh
                    ' were 1, the sizes would be 24, 10 and 16 points.
                    font_nota = New Font("arial", 24 * rsh, FontStyle.Bold)
                    font_trattino = New Font("arial", 24 * rsh, FontStyle.Bold)
                    font_dati = New Font("arial", 10 * rsh, FontStyle.Bold)
                    font_operaz = New Font("arial", 24 * rsh, FontStyle.Bold)
                    font_risp_nota = New Font("arial", 10 * rsh, FontStyle.Bold)
                    font_risp = New Font("arial", 16 * rsh, FontStyle.Bold)
                    col_oper = Color.Magenta
                    col_ris = Color.Yellow
                    col_testo = Color.LightCyan
                    rett_col_bk = {Color.Black}
                    risult = {font_nota, font_trattino, font_dati, font_operaz, font_risp_nota, font_risp}
                    Dim dime_x, dime_y, punto_x, punto_y, col_testo2, fies
                    ' dime_x, dime_y, punto_x, punto_y, col_testo2 and fies are parallel six-entry
                    ' arrays, where index n describes one text element. Index 3 holds a single
                    ' space, the empty slot for the operation. Adding or removing an element means
                    ' editing all six arrays together.
                    dime_x = {45, 45, 100, 150, 100, 550}
                    dime_y = {45, 45, 20, 40, 20, 30}
                    punto_x = {15, 280, 20, 20, 5, 5}
                    punto_y = {150, 150, 400, 420, 500, 520}
                    col_testo2 = {col_oper, col_oper, col_testo, col_ris, col_testo, col_ris}
                    If ne = 1 Then
                        ' The first two strings are the quantities shown for the two sets. The
                        ' space before 5 and 8 keeps single digits the same width as the two-digit
                        ' values of variant 2.
                        fies = {" 5", " 8", "Operazione", " ", "Risposta", "In confronto ai bambini, i palloni sono .. in meno."}
                    End If
                    If ne = 2 Then
                        fies = {"10", "15", "Operazione", " ", "Risposta", "In confronto ai soldatini, i cappelli sono .. in meno."}
                    End If
                    p_t(dime_y, dime_x, fies, punto_x, punto_y, col_testo2, rett_col_bk, risult)

                    'portali in primo piano
                    tt(1).BringToFront()
                    tt(2).BringToFront()


                    'memorizza la risposta
                    Dim oper_ris, col_tratt, col_fig_tratt, col_fig_oper
                    If ne = 1 Then
                        ' The answer matches the counts shown above: 8 - 5 = 3, and for ne = 2, 15
                        ' - 10 = 5. If the fies numbers change, these strings must change too.
                        oper_ris = {"8-5=3", "3"}
                    End If
                    If ne = 2 Then
                        oper_ris = {"15-10=5", "5"}
                    End If
                    col_tratt = {4, 6}
                    ' The two entries of oper_ris, col_tratt, col_fig_tratt and col_fig_oper form
                    ' positional pairs. The first pairs the full operation with an empty suffix.
                    ' The second pairs the bare result with " in meno.", which is how the answer
                    ' sentence in fies ends.
                    col_fig_tratt = {"", " in meno."}
                    col_fig_oper = {0, 2}
                    att_scrivi_tab_mezzo_t_6(oper_ris, col_tratt, tt, col_fig_tratt, col_fig_oper, True)


                End If


            ElseIf k > 1 Then


                'memorizza la risposta
                Dim oper_ris, col_tratt, col_fig_tratt, col_fig_oper
                ' This is a copy of the registration in the sotto_es = 1 path, without any
                ' drawing. Both copies must hold identical answers.
                If ne = 1 Then
                    oper_ris = {"8-5=3", "3"}
                End If
                If ne = 2 Then
                    oper_ris = {"15-10=5", "5"}
                End If
                col_tratt = {4, 6}
                col_fig_tratt = {"", " in meno."}
                col_fig_oper = {0, 2}
                att_scrivi_tab_mezzo_t_6(oper_ris, col_tratt, tt, col_fig_tratt, col_fig_oper, True)

            End If
        End If
    End Sub
    Private Sub esercizio02()
        Dim i
        i = ne
        If i = 1 Then
            Dim k
            k = sotto_es
            If k = 1 Then
                Dim ris_gen_b As Object
                ris_gen_b = memorizza(, , , , , , , , , , , True)
                If ris_gen_b = "inizio" Then
                    scarica_es()


                    Dim op1, op2, op3, op4, op5, op6, op7, op8, op9, op10, spess_linea, col_linea, col1, col2
                    Dim op11, op12, op13, op14, op15
                    Dim tratt_messi, tratt, noti
                    Dim orig_x, orig_y, col_att_line, h
                    Dim col_oper, col_ris, col_testo, dime_x, dime_y, punto_x, punto_y, col_testo2, fies

                    Dim testo, op2_sotto, op2_sopra
                    testo = "Calcola la differenza numerica tra i due insiemi eseguendo il calcolo sul quadrettato. Leggi le spiegazioni a fianco."
                    Dim op7b
                    ' op7b first carries spieg_operaz into p_cons8. It is then reused as a
                    ' geometry value (250), so p_cons8 must run before that reassignment.
                    op7b = spieg_operaz

                    op2_sotto = 18

                    p_cons8(testo, 110, op2_sotto, 12, 1, True, op7b, 1)


                    'disegna gli insiemi

                    op1 = 10
                    op2 = 270
                    op3 = 130
                    op4 = 130
                    op5 = 220
                    op6 = 220
                    op7b = 250
                    op8 = 250
                    col1 = Color.Red
                    col2 = Color.Black
                    spess_linea = 4
                    ' This is the same geometry as esercizio01, except op5/op6 are 220 instead of
                    ' 250 and the _bis variant is called.
                    p_2elliss_bis(op1, op2, op3, op4, op5, op6, op7b, op8, col1, col2, spess_linea)

                    ' aggiungi le immagini dei due insiemi
                    Dim op11b, ris_im, im1, im2, scale, op12b, op13b
                    ris_im = New Integer(0) {}
                    im1 = {110, 360}
                    im2 = {300, 330}

                    scale = {0.6, 0.4}

                    op12b = {173, 172}

                    p_im2(im1, im2, op12b, scale, ris_im)

                    tratt_messi = {"", "", "", "", "", ""}
                    ' These are the column (op11) and row (op12) positions of the six operand
                    ' cells. They equal the first six entries of punto_x/punto_y in the answer
                    ' below: row 2 holds 4, 6, - and row 3 holds 4, 2, =.
                    op11 = {2, 3, 4, 2, 3, 4}
                    op12 = {2, 2, 2, 3, 3, 3}
                    op13 = {2}
                    op14 = {4}
                    op15 = {3}
                    op7 = 0
                    h = 18
                    ' tratt and noti must match the values set in the sotto_es > 1 branch, since
                    ' both paths pass them to att_operaz_2.
                    tratt = 5
                    noti = 5


                    p_operaz(200, 370, 30, 30, tratt, noti, tratt_messi, op11, op12, op13, op14, op15, h, op7)

                    col_oper = Color.Magenta
                    col_ris = Color.Yellow
                    col_testo = Color.LightCyan


                    dime_x = {45, 45, 100, 550}
                    dime_y = {45, 45, 20, 30}
                    punto_x = {15, 280, 5, 5}
                    punto_y = {150, 150, 500, 520}
                    col_testo2 = {col_oper, col_oper, col_testo, col_ris}
                    fies = {"42", "46", "Risposta", "In confronto alle bambine, gli orsachiotti sono .. in meno."}
                    ' h is reused. It is the scalar 18 for p_operaz above and a per-element size
                    ' array here, so the order of these two calls matters.
                    h = {24, 24, 10, 12}
                    p_t_7_bis(dime_y, dime_x, punto_x, punto_y, fies, h, col_testo2)


                    'memorizza la risposta
                    Dim oper_ris, num_table, mess_fin, messaggi, messaggio
                    messaggio = "Metti un trattino '-' come risultato."
                    ' Here the column subtraction 46 - 42 is laid out cell by cell. The result row
                    ' (y = 4) holds 4 in the units column (x = 3) and "-" in the tens column (x =
                    ' 2), because the tens digit of 46 - 42 is zero.
                    oper_ris = {"4", "6", "-", "4", "2", "=", "4", "-"}
                    punto_x = {2, 3, 4, 2, 3, 4, 3, 2}
                    punto_y = {2, 2, 2, 3, 3, 3, 4, 4}
                    ' num_table = 6 equals the number of operand cells (indices 0 to 5), so index
                    ' 6 is the first result cell. mess_fin = 7 is the index of the final "-", the
                    ' cell the dash message belongs to.
                    num_table = {6}
                    messaggi = {messaggio}
                    mess_fin = {7}
                    att_operaz_2(oper_ris, punto_x, punto_y, num_table, messaggi, mess_fin, tratt, noti, op7)


                End If


            ElseIf k > 1 Then
                Dim tratt, noti, op7
                op7 = 0
                tratt = 5
                noti = 5
                'memorizza la risposta
                Dim oper_ris, num_table, mess_fin, messaggi, messaggio, punto_x, punto_y
                messaggio = "Metti un trattino '-' come risultato."
                oper_ris = {"4", "6", "-", "4", "2", "=", "4", "-"}
                punto_x = {2, 3, 4, 2, 3, 4, 3, 2}
                punto_y = {2, 2, 2, 3, 3, 3, 4, 4}
                num_table = {6}
                messaggi = {messaggio}
                mess_fin = {7}
                att_operaz_2(oper_ris, punto_x, punto_y, num_table, messaggi, mess_fin, tratt, noti, op7)

            End If
        ElseIf i = 2 Then
            ' Variant 2 of this exercise draws nothing new and has no scarica_es call. It only
            ' asks for the answer sentence, using the result 4 from the 46 - 42 operation of
            ' variant 1.
            Dim k
            k = sotto_es
            If k = 1 Then
                Dim ris_gen_a As Object, ris_gen_b As Object
                ris_gen_a = memorizza(, , , , , , , , , , , True)
                If ris_gen_a = "inizio" Then
                    Dim testo, op2_sotto, op2_sopra, com
                    testo = "Completa la risposta."
                    com = ""
                    op2_sotto = 18

                    p_cons8(testo, 110, op2_sotto, 12, 1, True, com, 3)

                    Dim op3, op4, op5, op6
                    op3 = {"4"}
                    op4 = {4}
                    op5 = {" in meno."}
                    op6 = {2}
                    ' tt is passed without being rebuilt here, so it must still hold the elements
                    ' created in an earlier step.
                    att_scrivi_tab_mezzo_t_6(op3, op4, tt, op5, op6, True)

                End If
            ElseIf k > 1 Then
                Dim op3, op4, op5, op6
                op3 = {"4"}
                op4 = {4}
                op5 = {" in meno."}
                op6 = {2}
                att_scrivi_tab_mezzo_t_6(op3, op4, tt, op5, op6, True)

            End If
        End If
    End Sub
    Private Sub esercizio03()

        Dim i
        i = ne
        If i = 1 Then
            Dim k
            k = sotto_es
            If k = 1 Then
                Dim ris_gen_b As Object
                ris_gen_b = memorizza(, , , , , , , , , , , True)
                If ris_gen_b = "inizio" Then
                    scarica_es()


                    Dim op1, op2, op3, op4, op5, op6, op7, op8, op9, op10, spess_linea, col_linea, col1, col2
                    Dim op11, op12, op13, op14, op15
                    Dim tratt_messi, tratt, noti
                    Dim orig_x, orig_y, col_att_line, h
                    Dim col_oper, col_ris, col_testo, dime_x, dime_y, punto_x, punto_y, col_testo2, fies

                    Dim testo, op2_sotto, op2_sopra
                    testo = "Calcola la differenza numerica tra i due insiemi eseguendo il calcolo sul quadrettato. Leggi le spiegazioni a fianco."
                    Dim op7b
                    op7b = spieg_operaz

                    op2_sotto = 18

                    p_cons8(testo, 110, op2_sotto, 12, 1, True, op7b, 1)

                    'disegna gli insiemi

                    op1 = 10
                    op2 = 270
                    op3 = 130
                    op4 = 130
                    op5 = 220
                    op6 = 220
                    op7b = 250
                    op8 = 250
                    col1 = Color.Red
                    col2 = Color.Black
                    spess_linea = 4
                    p_2elliss_bis(op1, op2, op3, op4, op5, op6, op7b, op8, col1, col2, spess_linea)

                    ' aggiungi le immagini dei due insiemi
                    Dim op11b, ris_im, im1, im2, scale, op12b, op13b
                    ris_im = New Integer(0) {}
                    im1 = {110, 360}
                    ' Unlike esercizio02, both images here use the same vertical position and a
                    ' scale of 0.4.
                    im2 = {330, 330}

                    scale = {0.4, 0.4}

                    op12b = {168, 172}

                    p_im2(im1, im2, op12b, scale, ris_im)

                    tratt_messi = {"", "", "", "", "", ""}
                    ' The operand positions are the same six cells as in esercizio02, although
                    ' this operation uses four columns (x = 2 to 5). tratt is 6 here rather than
                    ' 5.
                    op11 = {2, 3, 4, 2, 3, 4}
                    op12 = {2, 2, 2, 3, 3, 3}
                    op13 = {2}
                    op14 = {4}
                    op15 = {3}
                    op7 = 0
                    h = 18
                    tratt = 6
                    noti = 5


                    p_operaz(200, 370, 30, 30, tratt, noti, tratt_messi, op11, op12, op13, op14, op15, h, op7)

                    col_oper = Color.Magenta
                    col_ris = Color.Yellow
                    col_testo = Color.LightCyan


                    dime_x = {55, 55, 100, 550}
                    dime_y = {45, 45, 20, 30}
                    punto_x = {15, 280, 5, 5}
                    punto_y = {150, 150, 500, 520}
                    col_testo2 = {col_oper, col_oper, col_testo, col_ris}
                    fies = {"136", "113", "Risposta", "In confronto ai bambini, le bambine sono .. in meno."}
                    h = {20, 20, 10, 12}
                    p_t_7_bis(dime_y, dime_x, punto_x, punto_y, fies, h, col_testo2)


                    'memorizza la risposta
                    Dim oper_ris, num_table, mess_fin, messaggi, messaggio
                    messaggio = "Metti un trattino '-' come risultato."
                    ' This lays out 136 - 113 = 23. Row 2 holds 1, 3, 6, - and row 3 holds 1, 1,
                    ' 3, =. Row 4 holds 3 at x = 4, 2 at x = 3 and "-" at x = 2 for the empty
                    ' hundreds digit.
                    oper_ris = {"1", "3", "6", "-", "1", "1", "3", "=", "3", "2", "-"}
                    punto_x = {2, 3, 4, 5, 2, 3, 4, 5, 4, 3, 2}
                    punto_y = {2, 2, 2, 2, 3, 3, 3, 3, 4, 4, 4}
                    ' There are eight operand cells (indices 0 to 7), so the result starts at
                    ' index 8. Index 10 is the final "-", which carries the dash message.
                    num_table = {8}
                    messaggi = {messaggio}
                    mess_fin = {10}
                    att_operaz_2(oper_ris, punto_x, punto_y, num_table, messaggi, mess_fin, tratt, noti, op7)

                End If


            ElseIf k > 1 Then

                Dim tratt, noti, op7
                op7 = 0
                ' tratt is 6 here, matching the sotto_es = 1 path of this exercise rather than
                ' esercizio02.
                tratt = 6
                noti = 5
                'memorizza la risposta
                Dim oper_ris, num_table, mess_fin, messaggi, messaggio, punto_x, punto_y
                messaggio = "Metti un trattino '-' come risultato."
                oper_ris = {"1", "3", "6", "-", "1", "1", "3", "=", "3", "2", "-"}
                punto_x = {2, 3, 4, 5, 2, 3, 4, 5, 4, 3, 2}
                punto_y = {2, 2, 2, 2, 3, 3, 3, 3, 4, 4, 4}
                num_table = {8}
                messaggi = {messaggio}
                mess_fin = {10}
                att_operaz_2(oper_ris, punto_x, punto_y, num_table, messaggi, mess_fin, tratt, noti, op7)

            End If
        ElseIf i = 2 Then
            Dim k
            k = sotto_es
            If k = 1 Then
                Dim ris_gen_a As Object, ris_gen_b As Object
                ris_gen_a = memorizza(, , , , , , , , , , , True)
                If ris_gen_a = "inizio" Then
                    Dim testo, op2_sotto, op2_sopra, com
                    testo = "Completa la risposta."
                    com = ""
                    op2_sotto = 18

                    p_cons8(testo, 110, op2_sotto, 12, 1, True, com, 3)

                    Dim op3, op4, op5, op6
                    ' "23" is the result of 136 - 113 from variant 1.
                    op3 = {"23"}
                    op4 = {4}
                    op5 = {" in meno."}
                    op6 = {2}
                    att_scrivi_tab_mezzo_t_6(op3, op4, tt, op5, op6, True)

                End If
            ElseIf k > 1 Then
                Dim op3, op4, op5, op6
                op3 = {"23"}
                op4 = {4}
                op5 = {" in meno."}
                op6 = {2}
                att_scrivi_tab_mezzo_t_6(op3, op4, tt, op5, op6, True)

            End If
        End If


    End Sub
    Private Sub esercizio04()

    End Sub
    Private Sub esercizio05()

    End Sub
    Private Sub esercizio06()

    End Sub
    Private Sub esercizio07()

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
    Public Sub inizio()
        ' Visible is Boolean, so exactly one branch runs. A hidden f.rit leads to p_schermo. A
        ' visible one resets n_intervento to 0, clears everything and re-enters the current
        ' exercise through ritorno.
        With f.rit
            If .Visible = False Then
                p_schermo()
            ElseIf .Visible = True Then
                n_intervento = 0
                scarica_tutto()
                ritorno()
            End If
        End With
    End Sub
    Public Sub prep_int()
        ' Only exercises 1 to 3 get 2; each of them branches on ne = 1 and ne = 2. The remaining
        ' slots are 0, and their bodies and Case arms are empty.
        eserc(1) = 2
        eserc(2) = 2
        eserc(3) = 2
        eserc(4) = 0
        eserc(5) = 0
        eserc(6) = 0
        eserc(7) = 0
        eserc(8) = 0
        eserc(9) = 0
        eserc(10) = 0
        eserc(11) = 0
        eserc(12) = 0
        ' ult_eserc = 3 is the last exercise with code, and ritorno subtracts the current index
        ' from it for the counter.
        ult_eserc = 3
        esercx = 1
        ne = 1
        sotto_es = 1
        sotto_sotto_es = 1
        numi = 0
        ' All the indices are reset before prep_intervento, so it runs with exercise 1, variant 1,
        ' sub-step 1 already in place.
        prep_intervento()
    End Sub
    Public Sub ritorno_int()
        ritorno()
    End Sub
    Private Sub ritorno()


        With f.conta_es
            ' This shows how many exercises remain after the current one. With ult_eserc = 3 and
            ' esercx = 1 it displays 2, and at esercx = 3 it displays 0.
            .text = ult_eserc - esercx
        End With
        Select Case esercx
            Case 1
                esercizio01()
            Case 2
                esercizio02()
            Case 3
                esercizio03()
            ' Cases 4 to 12 match but do nothing, so setting esercx to any of them leaves the
            ' screen unchanged apart from the counter.
            Case 4
            Case 5
            Case 6
            Case 7
            Case 8
            Case 9
            Case 10
            Case 11
            Case 12
        End Select
    End Sub

End Module
End Namespace
