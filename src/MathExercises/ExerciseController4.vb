' Runs a fixed series of 14 subtraction exercises that use an on-screen abacus, multiple-choice
' questions, answer boxes and a written column-subtraction grid. prep_int fills the eserc table,
' resets the shared cursors esercx, ne, sotto_es, sotto_sotto_es and numi, and then calls
' prep_intervento. The menu entry points inizio and ritorno_int both end in ritorno, which writes
' ult_eserc - esercx into conta_es and calls the esercizio routine numbered by esercx. Each
' esercizio routine branches on ne and then on sotto_es. At sotto_es 1, when memorizza returns
' "inizio", the branch draws its step and arms an answer check; at any sotto_es above 1 it arms
' the same check again with the same data. The shared num carries an abacus target from a step's
' first call to its later calls.
Imports System.Windows.Forms.VisualStyles.VisualStyleElement

Namespace MathExercises
Module int53

#Region "preparazione"
    ''' <summary>
    ''' Sets the table and the cursors before prep_intervento runs, and the order matters:
    ''' prep_intervento must see esercx = 1, ne = 1, sotto_es = 1, sotto_sotto_es = 1 and numi = 0.
    ''' Calling prep_int again sets esercx back to 1, so through ritorno the next dispatch reaches
    ''' esercizio01 and nothing left over from a previous run is used.
    ''' </summary>
    Sub prep_int()
        'esserec prepara 5 canali (righe) per ogni esercizio: istruzioni, tipo_es, n_es, n_sotto_es, quanti file
        'nel canale 5 c'e' il n di file che riguarda l'intervento
        'esercx = riferimento ad un sottoinsieme del canale (ne)
        'ne = n del file es
        'numi = quanti file usare
        'sotto_es = n di file all'interno dell'es
        'collegament e so_punti_posizioni caricate in "prep_intervento" riguardano singoli file . ES singolo
        eserc(1) = 2 : eserc(2) = 2 : eserc(3) = 1 : eserc(4) = 1 : eserc(5) = 2
        ' Each eserc(i) equals the number of ne branches in the esercizio routine with the same
        ' number. eserc(7) = 10 matches the Case 1 to 10 of esercizio07, eserc(8) = 9, eserc(9) =
        ' 11 and eserc(10) = 12 match esercizio08 to 10, and the exercises with two steps have 2.
        ' Adding or removing a step in a routine means changing its entry here so the two stay
        ' matched.
        eserc(6) = 2 : eserc(7) = 10 : eserc(8) = 9 : eserc(9) = 11 : eserc(10) = 12
        ' ult_eserc = 14 equals the highest eserc index set here and the number of Case arms in
        ' ritorno. A fifteenth exercise needs a new eserc entry, a new Case in ritorno, a new
        ' esercizio routine and a raised ult_eserc, or conta_es will show a wrong count.
        eserc(11) = 2 : eserc(12) = 2 : eserc(13) = 2 : eserc(14) = 2 : ult_eserc = 14 'costanti
        ' These start values select, through ritorno, the ne 1 branch with sotto_es 1 of
        ' esercizio01, which is the only place that draws the abacus for that exercise. Starting
        ' at another ne would skip the drawing and leave later steps without the abacus they build
        ' on.
        esercx = 1 : ne = 1 : sotto_es = 1 : sotto_sotto_es = 1 : numi = 0 'variabili
        ' prep_intervento is called last, after every constant and cursor on the lines above is
        ' set, so it reads the fresh values and none from an earlier run.
        prep_intervento()

    End Sub
#End Region

    ''' <summary>
    ''' Public wrapper that lets the menu reach the private ritorno. Unlike inizio, it does not
    ''' reset n_intervento or call scarica_tutto first. It dispatches the current esercx exactly as
    ''' it stands.
    ''' </summary>
    Public Sub ritorno_int() 'richiamato da menu
        ritorno()
    End Sub


#Region "ritorno"

    ''' <summary>
    ''' Dispatches on esercx. An esercx outside 1 to 14 matches no Case, so no exercise routine
    ''' runs, but conta_es has already been written by then.
    ''' </summary>
    Private Sub ritorno()
        'gestisce il ritorno dagli schemi
        'contemporaneamente viene avviato il prossimo intervento vedi anche INIZIO
        f.conta_es.text = ult_eserc - esercx
        ' Each Case value calls the routine with the same number, and that routine then reads ne
        ' and sotto_es by itself. The Case list, ult_eserc and the eserc table must cover the same
        ' range 1 to 14.
        Select Case esercx
            Case 1 'DOPPIO CAMBIO IN ABACO: 400-1
                esercizio01()
            Case 2  'cambio di 5 unita da 302
                esercizio02()
            Case 3
                esercizio03()
            Case 4
                esercizio04()
            Case 5  '203-45 con tasti
                esercizio05()
            Case 6
                esercizio06()
            ' Cases 7 to 10 run guided sequences of nine to twelve steps that mix abacus moves and
            ' written digits. Every other case has one or two steps, as the eserc table records.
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
                esercizio13()
            Case 14
                esercizio14()
        End Select
    End Sub
    ''' <summary>
    ''' Menu entry point. The Visible value of rit decides whether the screen is set up through
    ''' ScreenSetup.p_schermo or the current exercise is restarted. The value is read once into
    ''' attivo at entry, so a change in visibility made by the calls below does not switch branches
    ''' partway through.
    ''' </summary>
    Public Sub inizio() 'chiamato da menu
        Dim attivo As Boolean = f.rit.Visible
        If attivo = False Then
            ScreenSetup.p_schermo()
        ElseIf attivo = True Then
            ' n_intervento is reset before scarica_tutto and before ritorno, so both of those
            ' calls and the exercise routine that ritorno reaches see it as 0.
            n_intervento = 0
            scarica_tutto()
            ritorno()
        End If
    End Sub

#End Region

#Region "esercizio"
    ''' <summary>
    ''' Two steps. At ne 1, 400 is drawn with p_abaco and att_abaco_mod_ok2 is armed with 399, so
    ''' the user must remove one unit and watch the exchange cross two zero places. At ne 2, four
    ''' questions about that change are shown beside the abacus and att_risposte_c is armed with the
    ''' correct choices.
    ''' </summary>
    Private Sub esercizio01()
        Dim arg01 'argomento principale esercizio
        Dim arg02 'tipo linep
        ' arg01 comes from memorizza with its twelfth argument set to True, and it is compared
        ' with "inizio" only inside the sotto_es 1 branches. arg02 is read with the fourteenth
        ' argument set to True. In exercises 1 to 6 both calls run on every entry, before any
        ' branch is chosen.
        arg01 = memorizza(, , , , , , , , , , , True)
        arg02 = memorizza(, , , , , , , , , , , , , True)
        ' Nested selection. When sotto_es is 1 and arg01 is "inizio", the branch draws the step
        ' and arms its check. When sotto_es is above 1, the branch only arms the check again. When
        ' sotto_es is 1 with any other arg01, or is 0 or below, the routine does nothing, and an
        ' ne without a Case does nothing too.
        Select Case ne
            Case 1  'DOPPIO CAMBIO IN ABACO: 400-1
                Select Case sotto_es
                    Case 1
                        If arg01 = "inizio" Then
                            ' scarica_es is called only in the ne 1 branch. The ne 2 branch adds
                            ' its questions without calling it and without calling p_abaco, so the
                            ' questions are placed beside the abacus drawn here.
                            scarica_es()
                            Dim t1 = "IL DOPPIO CAMBIO: dal numero 400 rappresentato con l'abaco togli 1 unità facendo clic," &
                    " con il pulsante destro, sul cartellino bianco delle unità; osserva quello che succede e premi 'Invio'."
                            Dim fo1 = spieg_abaco_mod_ok2
                            ' Exercises 1, 2, 5 and 6 pass spieg_abaco_mod_ok2 as the seventh
                            ' argument of p_cons8 on their abacus steps. The abacus steps of
                            ' exercises 7 to 10 pass spieg_abaco instead, with the same
                            ' att_abaco_mod_ok2 check.
                            p_cons8(t1, 90, 12, 12, 9, True, fo1, 1)
                            ' The 3 passed here and the 3 passed to att_abaco_mod_ok2 go together.
                            ' The three-digit exercises pass 3 to both calls, while exercises 6, 9
                            ' and 10, which work on four-digit numbers, pass 4 to both.
                            p_abaco(250, 350, 1, 440, 3, 0, 400)
                            ' 399 = 400 - 1 is the value the abacus must show when the user
                            ' confirms. The units and the tens both go from 0 to 9, and the
                            ' hundreds go from 4 to 3, which is the double exchange that the panel
                            ' text names.
                            att_abaco_mod_ok2(399, 3, 0, True) 'controlla errore e chiede conferma al click del mouse
                        End If
                    Case Is > 1
                        att_abaco_mod_ok2(num, 3, 0, True) 'controlla errore e chiede conferma al click del mouse
                End Select
            ' The questions refer to the change just made at ne 1: units 0 to 9, tens 0 to 9 and
            ' hundreds 4 to 3.
            Case 2
                Select Case sotto_es
                    Case 1
                        If arg01 = "inizio" Then
                            Dim t1 = "Rispondi alle domande scritte a fianco dell'abaco scegliendo la giusta risposta."
                            Dim fo1 = ""
                            p_cons8(t1, 80, 16, 12, 9, True, fo1, 1)
                            Dim d1 = "Prima di togliere un'unità sull'asta delle UNITA' c'erano zero palline blu. Adesso quante ce ne sono?"
                            Dim d2 = "Prima di togliere un'unità, sull'asta delle DECINE c'erano zero palline rosse. Adesso quante ce ne sono?"
                            Dim d3 = "Prima di togliere un'unità, sull'asta delle CENTINAIA c'erano 4 palline verdi. Adesso quante ce ne sono?"
                            Dim d4 = "Togliendo un'unità è cambiato il numero delle DECINE e anche quello delle CENTINAIA, cioè che cosa è avvenuto?"
                            ' tip, tav, fon, bet, bef, col1 and col2 are one-element arrays, while
                            ' don holds four questions. calc_posx and calc_posy get 4 and 1 as
                            ' their last two arguments, and 4 × 1 = 4 matches the four entries of
                            ' don.
                            Dim tip = {85} 'tipo di spazio
                            Dim tav = {300} 'alt_tav della domanda
                            Dim don = {d1, d2, d3, d4} 'testo delle domande
                            Dim pos2 = calc_posx(255, 200, 4, 1) 'calcola posizione assex postit
                            Dim pos34 = calc_posy(100, 120, 4, 1) 'calcola posizione assey postit
                            Dim fon = {New Font("arial", 12 * rsh, FontStyle.Bold)} 'font e fine
                            Dim bet = {1}
                            Dim bef = {1}
                            Dim col1 = {Color.GreenYellow}
                            Dim col2 = {Color.Transparent}
                            p_l1_11(tip, tav, don, pos2, pos34, fon, bet, bef, col1, col2)

                            'che fare dopo
                            Dim risp1 = "0"
                            Dim risp2 = "9"
                            Dim risp3 = "0"
                            Dim risp4 = "9"
                            Dim risp5 = "3"
                            Dim risp6 = "4"
                            Dim risp7 = "Il cambio"
                            Dim risp8 = "Il doppio cambio"
                            ' tav and tip are reused for the answer choices. Their new values, 150
                            ' and 30, replace 300 and 85 before p_c_6 reads them, and p_l1_11 has
                            ' already run with the old values.
                            tav = {150} 'alt_tav della domanda
                            tip = {30}
                            ' With 4 and 2 as the last two arguments, 4 × 2 = 8 matches the eight
                            ' answers in don below. The x start stays at 255 as for the questions,
                            ' while the second argument becomes 150 and the y start moves from 100
                            ' to 180.
                            pos2 = calc_posx(255, 150, 4, 2) 'calcola posizione assex postit
                            pos34 = calc_posy(180, 120, 4, 2) 'calcola posizione assey postit
                            ' Read as consecutive pairs, the answers give two choices for each
                            ' question in question order: 0 or 9 units, 0 or 9 tens, 3 or 4
                            ' hundreds, and Il cambio or Il doppio cambio.
                            don = {risp1, risp2, risp3, risp4, risp5, risp6, risp7, risp8}
                            Dim al1 = 12
                            p_c_6(tip, tav, pos2, pos34, al1, don)
                            ' Counting from 1 in don, choices 2, 4, 5 and 8 are 9, 9, 3 and Il
                            ' doppio cambio, which match 400 - 1 = 399. The Case Is > 1 branch
                            ' passes the same list, so changing an answer means changing both
                            ' lists.
                            att_risposte_c({2, 4, 5, 8}, True)
                        End If
                    Case Is > 1
                        att_risposte_c({2, 4, 5, 8}, True)
                End Select
        End Select
    End Sub

    ''' <summary>
    ''' Same two-step layout as esercizio01, starting from 302 instead of 400. Removing 5 units from
    ''' 2 units needs the exchange, and because the tens are 0 the exchange goes through the
    ''' hundreds, giving 297.
    ''' </summary>
    Private Sub esercizio02()
        Dim arg01 'argomento principale esercizio
        Dim arg02 'tipo linep
        arg01 = memorizza(, , , , , , , , , , , True)
        arg02 = memorizza(, , , , , , , , , , , , , True)
        Select Case ne
            Case 1  'DOPPIO CAMBIO IN ABACO: 302 cambia 5 unita 
                Select Case sotto_es
                    Case 1
                        If arg01 = "inizio" Then
                            scarica_es()
                            Dim t1 = "IL DOPPIO CAMBIO: dal numero 302 rappresentato con l'abaco togli 5 unità facendo clic 5 volte," &
                    " con il pulsante destro, sul cartellino bianco delle unità; osserva quello che succede e premi 'Invio'."
                            Dim fo1 = spieg_abaco_mod_ok2
                            p_cons8(t1, 90, 12, 12, 9, True, fo1, 1)
                            p_abaco(250, 350, 1, 440, 3, 0, 302)
                            ' 297 = 302 - 5: the units go from 2 to 7, the tens from 0 to 9 and
                            ' the hundreds from 3 to 2. The Case Is > 1 branch passes the same
                            ' 297.
                            att_abaco_mod_ok2(297, 3, 0, True) 'controlla errore e chiede conferma al click del mouse
                        End If
                    Case Is > 1
                        att_abaco_mod_ok2(297, 3, 0, True) 'controlla errore e chiede conferma al click del mouse
                End Select
            Case 2
                Select Case sotto_es
                    Case 1
                        If arg01 = "inizio" Then
                            Dim t1 = "Rispondi alle domande scritte a fianco dell'abaco scegliendo la giusta risposta."
                            Dim fo1 = ""
                            p_cons8(t1, 80, 16, 12, 9, True, fo1, 1)
                            Dim d1 = "Prima di togliere le 5 unità sull'asta delle UNITA' c'erano 2 palline blu. Adesso quante ce ne sono?"
                            Dim d2 = "Prima di togliere le 5 unità, sull'asta delle DECINE c'erano zero palline rosse. Adesso quante ce ne sono?"
                            Dim d3 = "Prima di togliere un'unità, sull'asta delle CENTINAIA c'erano 3 palline verdi. Adesso quante ce ne sono?"
                            Dim d4 = "Togliendo 5 unità è cambiato il numero delle DECINE e anche quello delle CENTINAIA, cioè che cosa è avvenuto?"
                            Dim tip = {85} 'tipo di spazio
                            Dim tav = {300} 'alt_tav della domanda
                            Dim don = {d1, d2, d3, d4} 'testo delle domande
                            Dim pos2 = calc_posx(255, 200, 4, 1) 'calcola posizione assex postit
                            Dim pos34 = calc_posy(100, 120, 4, 1) 'calcola posizione assey postit
                            Dim fon = {New Font("arial", 12 * rsh, FontStyle.Bold)} 'font e fine
                            Dim bet = {1}
                            Dim bef = {1}
                            Dim col1 = {Color.GreenYellow}
                            Dim col2 = {Color.Transparent}
                            p_l1_11(tip, tav, don, pos2, pos34, fon, bet, bef, col1, col2)

                            'che fare dopo
                            Dim risp1 = "9"
                            Dim risp2 = "7"
                            Dim risp3 = "9"
                            Dim risp4 = "7"
                            Dim risp5 = "3"
                            Dim risp6 = "2"
                            Dim risp7 = "Il cambio"
                            Dim risp8 = "Il doppio cambio"
                            tav = {150} 'alt_tav della domanda
                            tip = {30}
                            pos2 = calc_posx(255, 150, 4, 2) 'calcola posizione assex postit
                            pos34 = calc_posy(180, 120, 4, 2) 'calcola posizione assey postit
                            don = {risp1, risp2, risp3, risp4, risp5, risp6, risp7, risp8}
                            Dim al1 = 12
                            p_c_6(tip, tav, pos2, pos34, al1, don)
                            ' Counting from 1 in don, choices 2, 3, 6 and 8 are 7, 9, 2 and Il
                            ' doppio cambio, which are the units, tens and hundreds of 297
                            ' followed by the name of the step. The re-arm branch below repeats
                            ' this list.
                            att_risposte_c({2, 3, 6, 8}, True)
                        End If
                    Case Is > 1
                        att_risposte_c({2, 3, 6, 8}, True)
                End Select
        End Select
    End Sub

    ''' <summary>
    ''' One step. 304 is drawn on the abacus but the user does not change it. Three answer boxes ask
    ''' for the digits of 304 - 7 = 297, worked out mentally. p_t5_10 draws the boxes, and
    ''' att_scrivi_tab_t5_3 checks them against the dati array built below.
    ''' </summary>
    Private Sub esercizio03()
        Dim arg01 'argomento principale esercizio
        Dim arg02 'tipo linep
        arg01 = memorizza(, , , , , , , , , , , True)
        arg02 = memorizza(, , , , , , , , , , , , , True)
        Select Case ne 'viene inserito il tipo di file all'interno del singolo es
            Case 1
                Select Case sotto_es
                    Case 1
                        If arg01 = "inizio" Then
                            scarica_es()
                            Dim t1 = "Rispondi alle domande senza modificare le palline dell'abaco ma operando mentalmente."
                            Dim fo1
                            ' spieg_scrivi_tab_t5_3 goes together with the att_scrivi_tab_t5_3
                            ' check armed below. Exercises 3 and 4 are the only routines in this
                            ' module that use this pair.
                            fo1 = spieg_scrivi_tab_t5_3
                            p_cons8(t1, 90, 16, 12, 9, True, fo1, 1)
                            p_abaco(250, 350, 1, 440, 3, 0, 304)
                            Dim d1 = "Se dall'abaco tolgo 7 unità quante UNITA' restano?   "
                            Dim d2 = "Quante DECINE restano?    "
                            Dim d3 = "Quante CENTINAIA restano?    "
                            Dim tav = {250}
                            ' wid has one width per question: 100 for the longer first question
                            ' and 70 for each of the two short ones. tav, fon, col1 and col2 are
                            ' one-element arrays. calc_posx and calc_posy get 3 and 1, and 3 × 1 =
                            ' 3 matches the three entries of don.
                            Dim wid = {100, 70, 70}
                            Dim pos2 = calc_posx(280, 200, 3, 1) 'calcola posizione assex postit
                            Dim pos34 = calc_posy(120, 150, 3, 1) 'calcola posizione assey postit
                            Dim don = {d1, d2, d3}
                            Dim fon = {New Font("arial", 18 * rsh, FontStyle.Bold)} 'font e fine
                            Dim col1 = {Color.Yellow}
                            Dim col2 = {Color.Black}
                            p_t5_10(wid, tav, don, pos2, pos34, col1, col2, fon)

                            'che fare dopo
                            Dim dati() = {"7", "9", "2"}
                            ' 304 - 7 = 297. The units 4 cannot lose 7, so the exchange gives 14 -
                            ' 7 = 7. The zero tens become 9 and the 3 hundreds become 2, which
                            ' gives 7, 9, 2 in question order.
                            Dim indici = {1, 2, 3}
                            ' dati holds the expected text for each box in question order, and
                            ' indici the matching box numbers. There is one entry per question d1 to d3.
                            att_scrivi_tab_t5_3(dati, indici, True)
                        End If
                    Case Is > 1
                        ' The re-arm branch builds the same dati and indici again. Both copies
                        ' must change together, or a repeated answer would be checked against
                        ' different values.
                        Dim dati() = {"7", "9", "2"}
                        Dim indici = {1, 2, 3}
                        att_scrivi_tab_t5_3(dati, indici, True)
                End Select
        End Select
    End Sub

    ''' <summary>
    ''' Same layout as esercizio03, with 502 on the abacus. Since 502 - 7 = 495, the boxes expect
    ''' units 5, tens 9 and hundreds 4.
    ''' </summary>
    Private Sub esercizio04()
        Dim arg01 'argomento principale esercizio
        Dim arg02 'tipo linep
        arg01 = memorizza(, , , , , , , , , , , True)
        arg02 = memorizza(, , , , , , , , , , , , , True)
        Select Case ne 'viene inserito il tipo di file all'interno del singolo es
            Case 1
                Select Case sotto_es
                    Case 1
                        If arg01 = "inizio" Then
                            scarica_es()
                            Dim t1 = "Rispondi alle domande senza modificare l'abaco ma operando mentalmente."
                            Dim fo1
                            fo1 = spieg_scrivi_tab_t5_3
                            p_cons8(t1, 90, 16, 12, 9, True, fo1, 1)
                            ' Apart from the value drawn here and the expected digits, the
                            ' positions, widths, fonts and colours are the same as in esercizio03.
                            p_abaco(250, 350, 1, 440, 3, 0, 502)
                            Dim d1 = "Se dall'abaco tolgo 7 unità quante UNITA' restano?   "
                            Dim d2 = "Quante DECINE restano?    "
                            Dim d3 = "Quante CENTINAIA restano?    "
                            Dim tav = {250}
                            Dim wid = {100, 70, 70}
                            Dim pos2 = calc_posx(280, 200, 3, 1) 'calcola posizione assex postit
                            Dim pos34 = calc_posy(120, 150, 3, 1) 'calcola posizione assey postit
                            Dim don = {d1, d2, d3}
                            Dim fon = {New Font("arial", 18 * rsh, FontStyle.Bold)} 'font e fine
                            Dim col1 = {Color.Yellow}
                            Dim col2 = {Color.Black}
                            p_t5_10(wid, tav, don, pos2, pos34, col1, col2, fon)

                            'che fare dopo
                            Dim dati() = {"5", "9", "4"}
                            ' The units give 12 - 7 = 5 after the exchange, the zero tens become 9
                            ' and the 5 hundreds become 4. The entries keep the units, tens,
                            ' hundreds order of d1 to d3.
                            Dim indici = {1, 2, 3}
                            att_scrivi_tab_t5_3(dati, indici, True)
                        End If
                    Case Is > 1
                        Dim dati() = {"5", "9", "4"}
                        Dim indici = {1, 2, 3}
                        att_scrivi_tab_t5_3(dati, indici, True)
                End Select
        End Select
    End Sub

    ''' <summary>
    ''' Two separate abacus subtractions, chosen by ne: 203 - 45 = 158 and 405 - 137 = 268. Both
    ''' values of ne share one branch through Case 1, 2, and Choose picks the numbers for the
    ''' current ne.
    ''' </summary>
    Private Sub esercizio05()
        Dim arg01 'argomento principale esercizio
        Dim arg02 'tipo linep
        ' t1 is declared outside the branch and set only by the If that matches ne. Because Case
        ' 1, 2 limits ne to 1 or 2, exactly one of the two assignments runs before p_cons8 reads
        ' t1.
        Dim t1
        arg01 = memorizza(, , , , , , , , , , , True)
        arg02 = memorizza(, , , , , , , , , , , , , True)
        Select Case ne 'viene inserito il tipo di file all'interno del singolo es
            Case 1, 2  ' "203-45" e 405-137
                Select Case sotto_es
                    Case 1
                        If arg01 = "inizio" Then
                            scarica_es()
                            If ne = 1 Then
                                t1 = "Esegui con l'abaco questa sottrazione 203-45. Devi togliere prima le 5 unità, poi le 4 decine. Quando hai finito premi 'Invio'."
                            End If
                            If ne = 2 Then
                                t1 = "Esegui con l'abaco questa sottrazione 405-137. Devi togliere prima le 7 unità, poi le 3 decine e infine 1 centinaio. Quando hai finito premi 'Invio'."
                            End If
                            Dim fo1 = spieg_abaco_mod_ok2
                            p_cons8(t1, 90, 16, 12, 9, True, fo1, 1)
                            ' Choose(ne, 203, 405) returns the argument at position ne: ne 1 gives
                            ' 203 and ne 2 gives 405. A third subtraction would need a third
                            ' argument here and in the Choose below, a third text and a change to
                            ' Case 1, 2.
                            Dim ab1 = Choose(ne, 203, 405)
                            ' scarica_es runs in this shared branch for both values of ne, so ne 2
                            ' starts on a fresh abacus, unlike ne 2 of exercises 1 and 2. The
                            ' abacus is placed at 350 instead of the 250 used in exercises 1 to 4.
                            p_abaco(350, 350, 1, 440, 3, 0, ab1)
                            ' 158 = 203 - 45 and 268 = 405 - 137. They are listed in the same
                            ' order as the starting values above, so the two Choose calls must
                            ' keep their values in matching order.
                            Dim qu1 = Choose(ne, 158, 268)

                            att_abaco_mod_ok2(qu1, 3, 0, True) 'controlla errore e chiede conferma al click del mouse
                        End If
                    Case Is > 1
                        att_abaco_mod_ok2(num, 3, 0, True) 'controlla errore e chiede conferma al click del mouse
                End Select
        End Select
    End Sub

    ''' <summary>
    ''' Four-digit version of esercizio05 with 2035 - 352 = 1683 and 4047 - 1353 = 2694. It passes 4
    ''' to both p_abaco and att_abaco_mod_ok2.
    ''' </summary>
    Private Sub esercizio06()
        Dim arg01 'argomento principale esercizio
        Dim arg02 'tipo linep
        Dim t1
        arg01 = memorizza(, , , , , , , , , , , True)
        arg02 = memorizza(, , , , , , , , , , , , , True)
        Select Case ne 'viene inserito il tipo di file all'interno del singolo es
            Case 1, 2
                Select Case sotto_es
                    Case 1
                        If arg01 = "inizio" Then
                            scarica_es()
                            If ne = 1 Then
                                t1 = "Esegui con l'abaco questa sottrazione 2035-352."
                            End If
                            If ne = 2 Then
                                t1 = "Esegui con l'abaco questa sottrazione 4047-1353."
                            End If
                            Dim fo1 = spieg_abaco_mod_ok2
                            p_cons8(t1, 90, 16, 12, 9, True, fo1, 1)
                            Dim ab1 = Choose(ne, 2035, 4047)
                            p_abaco(350, 350, 1, 440, 4, 0, ab1)
                            ' In both subtractions the units need no exchange (5 - 2 and 7 - 3).
                            ' The tens 3 - 5 and 4 - 5 must borrow through the zero hundreds from
                            ' the thousands, which gives the expected 1683 and 2694.
                            Dim qu1 = Choose(ne, 1683, 2694)
                            att_abaco_mod_ok2(qu1, 4, 0, True) 'controlla errore e chiede conferma al click del mouse
                        End If
                    Case Is > 1
                        att_abaco_mod_ok2(num, 4, 0, True) 'controlla errore e chiede conferma al click del mouse
                End Select
        End Select
    End Sub

    ''' <summary>
    ''' Guided 402 - 134 = 268, done on the abacus and on a written grid together, with one action
    ''' for each value of ne. The abacus steps set the targets 398, 368 and 268. The grid steps ask
    ''' for one digit each, in this order: units result, exchanged tens, exchanged hundreds, tens
    ''' result and hundreds result. ne 10 ends the sequence.
    ''' </summary>
    Private Sub esercizio07()
        Dim arg01 'argomento principale esercizio
        ' From this routine onward, only arg01 is read. Exercises 7 to 14 do not call memorizza
        ' with the fourteenth argument.
        arg01 = memorizza(, , , , , , , , , , , True)
        Select Case ne 'viene inserito il tipo di file all'interno del singolo es
            Case 1
                Select Case sotto_es
                    Case 1
                        If arg01 = "inizio" Then
                            scarica_es()
                            Dim t1 = "Esegui questa sottrazione 402 - 134  con l'abaco e con " &
                             "i numeri seguendo passo a passo le istruzioni che leggerai su questo pannello. " &
                             "Premi 'Invio' per cominciare."
                            Dim fo1 = ""
                            p_cons8(t1, 100, 16, 12, 9, True, fo1, 1)
                            ' The abacus starts at 402, the minuend, with 10 and 450 as its third
                            ' and fourth arguments instead of the 1 and 440 used in exercises 1 to
                            ' 6.
                            p_abaco(340, 350, 10, 450, 3, 0, 402)
                            ' BringToFront is the standard Windows Forms call that moves lt(1) to
                            ' the top of its container's z-order. It runs right after p_abaco and
                            ' before p_operaz.
                            lt(1).BringToFront()
                            ' t2, p2 and t3 hold one entry per glyph, 8 each here, and entries at
                            ' the same index go together. 4, 0 and 2 go to columns 2 to 4 of row
                            ' 2, the minus to column 5 of row 2, 1, 3 and 4 to columns 2 to 4 of
                            ' row 3, and = to column 5 of row 3.
                            Dim t2 = {"4", "0", "2", "-", "1", "3", "4", "="}
                            Dim p2 = {2, 3, 4, 5, 2, 3, 4, 5}
                            Dim t3 = {2, 2, 2, 2, 3, 3, 3, 3}
                            Dim t4 = {2, 2, 2}
                            Dim w4 = {4, 2, 2}
                            ' The first value of h4 is 4.0 with col 6 here and in exercises 8 and
                            ' 11. It is 5.0 with col 7 in exercises 9, 10, 12, 13 and 14.
                            Dim h4 = {4.0, 0.7, 0.7}
                            Dim fl = 1
                            Dim col As Integer, rig As Integer
                            Dim ndc = 20
                            ' 6 columns by 5 rows. Every att_operaz_2 call of this exercise passes
                            ' the same col and rig.
                            col = 6 : rig = 5
                            p_operaz(350, 200, 30, 30, col, rig, t2, p2, t3, t4, w4, h4, ndc, fl)

                            ' lin_t(2) and lin_t(3) are placed after p_operaz has run. Top values
                            ' are multiplied by rsh and Left values by rs. In this routine
                            ' lin_t(2) is made visible only later, at ne 9.
                            lin_t(2).Top = 245 * rsh
                            lin_t(2).Left = 413 * rs
                            lin_t(3).Top = 245 * rsh
                            lin_t(3).Left = 383 * rs
                            ' The opening step calls attiva.att_niente instead of a checking call
                            ' such as att_abaco_mod_ok2 or att_operaz_2. The panel text only asks
                            ' the user to press Invio to begin.
                            attiva.att_niente()
                        End If
                    Case Is > 1
                        attiva.att_niente()
                End Select
            ' From this branch on there is no scarica_es, p_abaco or p_operaz call. Each step adds
            ' panel text and a check on top of the abacus and grid drawn at ne 1.
            Case 2
                'codice meno perchè non vede benissimo
                Select Case sotto_es
                    Case 1
                        If arg01 = "inizio" Then
                            Dim t1 = "1. Togli 4 unità dall'abaco usando i pulsanti del mouse e premi 'Invio'."
                            Dim fo1 = spieg_abaco
                            p_cons8(t1, 100, 18, 12, 9, True, fo1, 1)
                            ' 398 = 402 - 4. The units 2 cannot lose 4 and the tens are 0, so the
                            ' abacus must pass through the double exchange to 3 hundreds, 9 tens
                            ' and 8 units.
                            Dim ab1 = 398
                            att_abaco_mod_ok2(ab1, 3, 0, True) 'controlla errore e chiede conferma al click del mouse
                        End If
                    Case Is > 1
                        att_abaco_mod_ok2(num, 3, 0, True) 'controlla errore e chiede conferma al click del mouse
                End Select

            Case 3
                Select Case sotto_es
                    Case 1
                        If arg01 = "inizio" Then
                            Dim t1 = "2. Ora esegui con i numeri: 2 meno 4 lo puoi fare se fai il doppio cambio;" &
                            " praticamente calcoli 12 meno 4 e poi scrivi il risultato che è 8."
                            Dim fo1 = ""
                            p_cons8(t1, 100, 14, 12, 9, True, fo1, 1)

                            'che fare dopo
                            Dim testo = "Scrivi il risultato"
                            ' Units: 12 - 4 = 8. On the grid drawn at ne 1, column 4 holds the units
                            ' and row 4 is the result line under the subtrahend.
                            Dim cifre = {"8"}
                            Dim colonne = {4}
                            Dim righe = {4}
                            ' cambi is {1, 0} on the step that subtracts with the exchange, {1} on
                            ' the step that writes the exchanged tens, and a single 0 elsewhere.
                            Dim cambi = {1, 0}
                            ' In the steps that ask for a single digit, testi always holds the one
                            ' prompt Scrivi il risultato, and quando is declared as quando(0).
                            Dim testi = {testo}
                            Dim quando(0) As Integer
                            ' aiuto is passed as 1, as in the one-call exercises.
                            Dim aiuto As Integer

                            Dim col As Integer, rig As Integer
                            aiuto = 1 : col = 6 : rig = 5
                            att_operaz_2(cifre, colonne, righe, cambi, testi, quando, col, rig, aiuto)

                        End If
                    Case Is > 1
                        ' The re-arm branch rebuilds the same cifre, colonne, righe, cambi, testi
                        ' and quando as the first call. A correction to this step must go into
                        ' both copies.
                        Dim testo = "Scrivi il risultato"
                        Dim cifre = {"8"}
                        Dim colonne = {4}
                        Dim righe = {4}
                        Dim cambi = {1, 0}
                        Dim testi = {testo}
                        Dim quando(0) As Integer
                        Dim aiuto As Integer
                        Dim col As Integer, rig As Integer
                        aiuto = 1 : col = 6 : rig = 5
                        att_operaz_2(cifre, colonne, righe, cambi, testi, quando, col, rig, aiuto)
                End Select

            Case 4
                Select Case sotto_es
                    Case 1
                        If arg01 = "inizio" Then
                            Dim t1 = "3. Ora indica quante decine sono rimaste dopo il doppio cambio e scrivi questo dato dove vedi il cursore."
                            Dim fo1 = ""
                            p_cons8(t1, 100, 16, 12, 9, True, fo1, 1)
                            Dim testo = "Scrivi il risultato"
                            ' After the exchange, the zero tens of 402 show as 9. That 9 is
                            ' written on row 1 above column 3, the tens column of this grid.
                            Dim cifre = {"9"}
                            Dim colonne = {3}
                            Dim righe = {1}
                            Dim cambi = {1}
                            Dim testi = {testo}

                            Dim quando(0) As Integer
                            Dim aiuto As Integer

                            Dim col As Integer, rig As Integer
                            aiuto = 1 : col = 6 : rig = 5
                            att_operaz_2(cifre, colonne, righe, cambi, testi, quando, col, rig, aiuto)
                        End If
                    Case Is > 1
                        Dim testo = "Scrivi il risultato"
                        Dim cifre = {"9"}
                        Dim colonne = {3}
                        Dim righe = {1}
                        Dim cambi = {1}
                        Dim testi = {testo}
                        Dim quando(0) As Integer
                        Dim aiuto As Integer
                        Dim col As Integer, rig As Integer
                        aiuto = 1 : col = 6 : rig = 5
                        att_operaz_2(cifre, colonne, righe, cambi, testi, quando, col, rig, aiuto)
                End Select

            Case 5
                Select Case sotto_es
                    Case 1
                        If arg01 = "inizio" Then
                            Dim t1 = "4. Ora indica quante centinaia sono rimaste dopo il doppio cambio e scrivi questo dato dove vedi il cursore."
                            Dim fo1 = ""
                            p_cons8(t1, 100, 16, 12, 9, True, fo1, 1)
                            Dim testo = "Scrivi il risultato"
                            ' The 4 hundreds of 402 drop to 3 after lending one to the tens. The 3
                            ' goes on row 1 above column 2, the hundreds column, and no exchange
                            ' is flagged here.
                            Dim cifre = {"3"}
                            Dim colonne = {2}
                            Dim righe = {1}
                            ' Dim cambi(0) As Integer makes a one-element array holding 0, not an
                            ' empty array. The same holds for every quando(0) in this module.
                            Dim cambi(0) As Integer
                            Dim testi = {testo}
                            Dim quando(0) As Integer
                            Dim aiuto As Integer

                            Dim col As Integer, rig As Integer
                            aiuto = 1 : col = 6 : rig = 5
                            att_operaz_2(cifre, colonne, righe, cambi, testi, quando, col, rig, aiuto)
                        End If
                    Case Is > 1
                        Dim testo = "Scrivi il risultato"
                        Dim cifre = {"3"}
                        Dim colonne = {2}
                        Dim righe = {1}
                        Dim cambi(0) As Integer
                        Dim testi = {testo}
                        Dim quando(0) As Integer
                        Dim aiuto As Integer
                        Dim col As Integer, rig As Integer
                        aiuto = 1 : col = 6 : rig = 5
                        att_operaz_2(cifre, colonne, righe, cambi, testi, quando, col, rig, aiuto)
                End Select

            Case 6
                Select Case sotto_es
                    Case 1
                        If arg01 = "inizio" Then
                            Dim t1 = "5. Togli le 3 decine dall'abaco usando i pulsanti del mouse e premi 'Invio'."
                            Dim fo1 = spieg_abaco
                            p_cons8(t1, 100, 18, 12, 9, True, fo1, 1)


                            ' 368 = 398 - 30. num is set here so that the Case Is > 1 branch,
                            ' which passes num, checks against the same 368.
                            num = 368
                            att_abaco_mod_ok2(num, 3, 0, True) 'controlla errore e chiede conferma al click del mouse
                        End If
                    Case Is > 1
                        att_abaco_mod_ok2(num, 3, 0, True) 'controlla errore e chiede conferma al click del mouse
                End Select

            Case 7
                Select Case sotto_es
                    Case 1
                        If arg01 = "inizio" Then
                            Dim t1 = "6. Ora esegui con i numeri 9 meno 3 e scrivi il risultato nella casella dove vedi il cursore."
                            Dim fo1 = ""
                            p_cons8(t1, 100, 16, 12, 9, True, fo1, 1)
                            Dim testo = "Scrivi il risultato"
                            ' 9 - 3 = 6: the exchanged 9 tens minus the 3 tens of 134, written on
                            ' row 4 under column 3.
                            Dim cifre = {"6"}
                            Dim colonne = {3}
                            Dim righe = {4}
                            Dim cambi(0) As Integer
                            Dim testi = {testo}
                            Dim quando(0) As Integer
                            Dim aiuto As Integer

                            Dim col As Integer, rig As Integer
                            aiuto = 1 : col = 6 : rig = 5
                            att_operaz_2(cifre, colonne, righe, cambi, testi, quando, col, rig, aiuto)
                        End If
                    Case Is > 1
                        Dim testo = "Scrivi il risultato"
                        Dim cifre = {"6"}
                        Dim colonne = {3}
                        Dim righe = {4}
                        Dim cambi(0) As Integer
                        Dim testi = {testo}
                        Dim quando(0) As Integer
                        Dim aiuto As Integer
                        Dim col As Integer, rig As Integer
                        aiuto = 1 : col = 6 : rig = 5
                        att_operaz_2(cifre, colonne, righe, cambi, testi, quando, col, rig, aiuto)
                End Select

            Case 8
                Select Case sotto_es
                    Case 1
                        If arg01 = "inizio" Then
                            Dim t1 = "7. Togli 1 centinaio dall'abaco usando i pulsanti del mouse e premi 'Invio'."
                            Dim fo1 = spieg_abaco
                            p_cons8(t1, 100, 18, 12, 9, True, fo1, 1)


                            ' 268 = 368 - 100, the final result of 402 - 134. As at ne 6, setting
                            ' num keeps the re-arm branch on the same target.
                            num = 268
                            att_abaco_mod_ok2(num, 3, 0, True) 'controlla errore e chiede conferma al click del mouse
                        End If
                    Case Is > 1
                        att_abaco_mod_ok2(num, 3, 0, True) 'controlla errore e chiede conferma al click del mouse
                End Select

            Case 9
                Select Case sotto_es
                    Case 1
                        If arg01 = "inizio" Then
                            Dim t1 = "8. Ora esegui con i numeri 3 meno 1 e scrivi il risultato nella casella dove vedi il cursore."
                            Dim fo1 = ""
                            p_cons8(t1, 100, 16, 12, 9, True, fo1, 1)
                            ' lin_t(2), placed at ne 1, is made visible just before the last digit
                            ' of the result is asked for.
                            lin_t(2).Visible = True
                            Dim testo = "Scrivi il risultato"
                            ' 3 - 1 = 2: the hundreds left after the exchange minus the 1 hundred
                            ' of 134, written at column 2, row 4. The result row then reads 2 6 8.
                            Dim cifre = {"2"}
                            Dim colonne = {2}
                            Dim righe = {4}
                            Dim cambi(0) As Integer
                            Dim testi = {testo}
                            Dim quando(0) As Integer
                            Dim aiuto As Integer

                            Dim col As Integer, rig As Integer
                            aiuto = 1 : col = 6 : rig = 5
                            att_operaz_2(cifre, colonne, righe, cambi, testi, quando, col, rig, aiuto)
                        End If
                    Case Is > 1
                        Dim testo = "Scrivi il risultato"
                        Dim cifre = {"2"}
                        Dim colonne = {2}
                        Dim righe = {4}
                        Dim cambi(0) As Integer
                        Dim testi = {testo}
                        Dim quando(0) As Integer
                        Dim aiuto As Integer
                        Dim col As Integer, rig As Integer
                        aiuto = 1 : col = 6 : rig = 5
                        att_operaz_2(cifre, colonne, righe, cambi, testi, quando, col, rig, aiuto)
                End Select

            Case 10
                Select Case sotto_es
                    Case 1
                        ' The memorizza call from the top of the routine is made again before the
                        ' test. This last step uses p_cons1, which takes only the text, instead of
                        ' p_cons8.
                        arg01 = memorizza(, , , , , , , , , , , True) 'prendi_memoria
                        If arg01 = "inizio" Then
                            Dim t1 = "L'operazione  è finita, puoi procedere."
                            p_cons1(t1)
                            ' ne 10 is the last branch of this routine, matching eserc(7) = 10. No
                            ' digit or abacus value is checked at this step.
                            attiva.att_niente()
                        End If
                    Case Is > 1
                        attiva.att_niente()
                End Select
        End Select
    End Sub

    ''' <summary>
    ''' Guided 504 - 46 = 458 in the same form as esercizio07. Because 46 has no hundreds, there is
    ''' no abacus step for the hundreds: after 9 - 4 at ne 7, ne 8 asks for 4 - 0 = 4 and ne 9 ends.
    ''' That makes nine branches, matching eserc(8) = 9.
    ''' </summary>
    Private Sub esercizio08()
        Dim arg01 'argomento principale esercizio
        arg01 = memorizza(, , , , , , , , , , , True)
        Select Case ne 'viene inserito il tipo di file all'interno del singolo es
            Case 1
                Select Case sotto_es
                    Case 1
                        If arg01 = "inizio" Then
                            scarica_es()
                            Dim t1 = "Esegui questa sottrazione 504 - 46  con l'abaco e con " &
                             "i numeri seguendo passo a passo le istruzioni che leggerai su questo pannello. " &
                             "Premi 'Invio' per cominciare."
                            Dim fo1 = ""
                            p_cons8(t1, 100, 16, 12, 9, True, fo1, 1)
                            p_abaco(340, 350, 10, 450, 3, 0, 504)

                            lt(1).BringToFront()
                            ' t2 has 7 glyphs because the subtrahend has two digits. The 4 and the
                            ' 6 sit at columns 3 and 4 of row 3, under the tens and units of 504,
                            ' and = is at column 5.
                            Dim t2 = {"5", "0", "4", "-", "4", "6", "="}
                            Dim p2 = {2, 3, 4, 5, 3, 4, 5}
                            Dim t3 = {2, 2, 2, 2, 3, 3, 3}
                            Dim t4 = {2, 2, 2}
                            Dim w4 = {4, 2, 2}
                            Dim h4 = {4.0, 0.7, 0.7}
                            Dim fl = 1
                            Dim col As Integer, rig As Integer
                            Dim ndc = 20
                            col = 6 : rig = 5
                            p_operaz(350, 200, 30, 30, col, rig, t2, p2, t3, t4, w4, h4, ndc, fl)

                            lin_t(2).Top = 245 * rsh
                            ' The placement is the same as in esercizio07, since both grids use
                            ' col 6 and the same origin, 350 and 200.
                            lin_t(2).Left = 413 * rs
                            lin_t(3).Top = 245 * rsh
                            lin_t(3).Left = 383 * rs
                            attiva.att_niente()
                        End If
                    Case Is > 1
                        attiva.att_niente()
                End Select
            Case 2
                'codice meno perchè non vede benissimo
                Select Case sotto_es
                    Case 1
                        If arg01 = "inizio" Then
                            Dim t1 = "1. Togli 6 unità dall'abaco usando i pulsanti del mouse e premi 'Invio'."
                            Dim fo1 = spieg_abaco
                            p_cons8(t1, 100, 18, 12, 9, True, fo1, 1)
                            ' 498 = 504 - 6. The 4 units cannot lose 6, and the zero tens pass the
                            ' exchange on from the hundreds, which leaves 4 hundreds, 9 tens and 8
                            ' units.
                            Dim ab1 = 498
                            att_abaco_mod_ok2(ab1, 3, 0, True) 'controlla errore e chiede conferma al click del mouse
                        End If
                    Case Is > 1
                        att_abaco_mod_ok2(num, 3, 0, True) 'controlla errore e chiede conferma al click del mouse
                End Select

            Case 3
                Select Case sotto_es
                    Case 1
                        If arg01 = "inizio" Then
                            Dim t1 = "2. Ora esegui con i numeri: 4 meno 6 lo puoi fare se fai il doppio cambio;" &
                            " praticamente calcoli 14 meno 6 e poi scrivi il risultato che è 8."
                            Dim fo1 = ""
                            p_cons8(t1, 100, 14, 12, 9, True, fo1, 1)

                            'che fare dopo
                            Dim testo = "Scrivi il risultato"
                            ' 14 - 6 = 8 goes at column 4, row 4. cambi is {1, 0}, as on the
                            ' matching step of esercizio07.
                            Dim cifre = {"8"}
                            Dim colonne = {4}
                            Dim righe = {4}
                            Dim cambi = {1, 0}
                            Dim testi = {testo}
                            Dim quando(0) As Integer
                            Dim aiuto As Integer

                            Dim col As Integer, rig As Integer
                            aiuto = 1 : col = 6 : rig = 5
                            att_operaz_2(cifre, colonne, righe, cambi, testi, quando, col, rig, aiuto)

                        End If
                    Case Is > 1
                        Dim testo = "Scrivi il risultato"
                        Dim cifre = {"8"}
                        Dim colonne = {4}
                        Dim righe = {4}
                        Dim cambi = {1, 0}
                        Dim testi = {testo}
                        Dim quando(0) As Integer
                        Dim aiuto As Integer
                        Dim col As Integer, rig As Integer
                        aiuto = 1 : col = 6 : rig = 5
                        att_operaz_2(cifre, colonne, righe, cambi, testi, quando, col, rig, aiuto)
                End Select

            Case 4
                Select Case sotto_es
                    Case 1
                        If arg01 = "inizio" Then
                            Dim t1 = "3. Ora indica quante decine sono rimaste dopo il doppio cambio e scrivi questo dato dove vedi il cursore."
                            Dim fo1 = ""
                            p_cons8(t1, 100, 16, 12, 9, True, fo1, 1)
                            Dim testo = "Scrivi il risultato"
                            ' The zero tens of 504 become 9 after the exchange and are written
                            ' above column 3.
                            Dim cifre = {"9"}
                            Dim colonne = {3}
                            Dim righe = {1}
                            Dim cambi = {1}
                            Dim testi = {testo}

                            Dim quando(0) As Integer
                            Dim aiuto As Integer

                            Dim col As Integer, rig As Integer
                            aiuto = 1 : col = 6 : rig = 5
                            att_operaz_2(cifre, colonne, righe, cambi, testi, quando, col, rig, aiuto)
                        End If
                    Case Is > 1
                        Dim testo = "Scrivi il risultato"
                        Dim cifre = {"9"}
                        Dim colonne = {3}
                        Dim righe = {1}
                        Dim cambi = {1}
                        Dim testi = {testo}
                        Dim quando(0) As Integer
                        Dim aiuto As Integer
                        Dim col As Integer, rig As Integer
                        aiuto = 1 : col = 6 : rig = 5
                        att_operaz_2(cifre, colonne, righe, cambi, testi, quando, col, rig, aiuto)
                End Select

            Case 5
                Select Case sotto_es
                    Case 1
                        If arg01 = "inizio" Then
                            Dim t1 = "4. Ora indica quante centinaia sono rimaste dopo il doppio cambio e scrivi questo dato dove vedi il cursore."
                            Dim fo1 = ""
                            p_cons8(t1, 100, 16, 12, 9, True, fo1, 1)
                            Dim testo = "Scrivi il risultato"
                            ' The 5 hundreds of 504 become 4 after lending to the tens, and the 4
                            ' is written above column 2.
                            Dim cifre = {"4"}
                            Dim colonne = {2}
                            Dim righe = {1}
                            Dim cambi(0) As Integer
                            Dim testi = {testo}
                            Dim quando(0) As Integer
                            Dim aiuto As Integer

                            Dim col As Integer, rig As Integer
                            aiuto = 1 : col = 6 : rig = 5
                            att_operaz_2(cifre, colonne, righe, cambi, testi, quando, col, rig, aiuto)
                        End If
                    Case Is > 1
                        Dim testo = "Scrivi il risultato"
                        Dim cifre = {"4"}
                        Dim colonne = {2}
                        Dim righe = {1}
                        Dim cambi(0) As Integer
                        Dim testi = {testo}
                        Dim quando(0) As Integer
                        Dim aiuto As Integer
                        Dim col As Integer, rig As Integer
                        aiuto = 1 : col = 6 : rig = 5
                        att_operaz_2(cifre, colonne, righe, cambi, testi, quando, col, rig, aiuto)
                End Select

            Case 6
                Select Case sotto_es
                    Case 1
                        If arg01 = "inizio" Then
                            Dim t1 = "5. Togli le 4 decine dall'abaco usando i pulsanti del mouse e premi 'Invio'."
                            Dim fo1 = spieg_abaco
                            p_cons8(t1, 100, 18, 12, 9, True, fo1, 1)


                            ' 458 = 498 - 40, which is already the full result. The re-arm branch
                            ' passes num, so the value set here applies there as well.
                            num = 458
                            att_abaco_mod_ok2(num, 3, 0, True) 'controlla errore e chiede conferma al click del mouse
                        End If
                    Case Is > 1
                        att_abaco_mod_ok2(num, 3, 0, True) 'controlla errore e chiede conferma al click del mouse
                End Select

            Case 7
                Select Case sotto_es
                    Case 1
                        If arg01 = "inizio" Then
                            Dim t1 = "6. Ora esegui con i numeri 9 meno 4 e scrivi il risultato nella casella dove vedi il cursore."
                            Dim fo1 = ""
                            p_cons8(t1, 100, 16, 12, 9, True, fo1, 1)
                            Dim testo = "Scrivi il risultato"
                            ' 9 - 4 = 5 goes on row 4 under column 3.
                            Dim cifre = {"5"}
                            Dim colonne = {3}
                            Dim righe = {4}
                            Dim cambi(0) As Integer
                            Dim testi = {testo}
                            Dim quando(0) As Integer
                            Dim aiuto As Integer

                            Dim col As Integer, rig As Integer
                            aiuto = 1 : col = 6 : rig = 5
                            att_operaz_2(cifre, colonne, righe, cambi, testi, quando, col, rig, aiuto)
                        End If
                    Case Is > 1
                        Dim testo = "Scrivi il risultato"
                        Dim cifre = {"5"}
                        Dim colonne = {3}
                        Dim righe = {4}
                        Dim cambi(0) As Integer
                        Dim testi = {testo}
                        Dim quando(0) As Integer
                        Dim aiuto As Integer
                        Dim col As Integer, rig As Integer
                        aiuto = 1 : col = 6 : rig = 5
                        att_operaz_2(cifre, colonne, righe, cambi, testi, quando, col, rig, aiuto)
                End Select

            Case 8
                Select Case sotto_es
                    Case 1
                        If arg01 = "inizio" Then
                            Dim t1 = "7. Ora esegui con i numeri 4 meno 0 e scrivi il risultato nella casella dove vedi il cursore."
                            Dim fo1 = ""
                            p_cons8(t1, 100, 16, 12, 9, True, fo1, 1)
                            ' No abacus step comes before this one, because the hundreds subtract
                            ' 0. lin_t(2) is shown here, as on the last digit step of esercizio07.
                            lin_t(2).Visible = True
                            Dim testo = "Scrivi il risultato"
                            ' 4 - 0 = 4 at column 2 completes the result row as 4 5 8.
                            Dim cifre = {"4"}
                            Dim colonne = {2}
                            Dim righe = {4}
                            Dim cambi(0) As Integer
                            Dim testi = {testo}
                            Dim quando(0) As Integer
                            Dim aiuto As Integer

                            Dim col As Integer, rig As Integer
                            aiuto = 1 : col = 6 : rig = 5
                            att_operaz_2(cifre, colonne, righe, cambi, testi, quando, col, rig, aiuto)
                        End If
                    Case Is > 1
                        Dim testo = "Scrivi il risultato"
                        Dim cifre = {"4"}
                        Dim colonne = {2}
                        Dim righe = {4}
                        Dim cambi(0) As Integer
                        Dim testi = {testo}
                        Dim quando(0) As Integer
                        Dim aiuto As Integer
                        Dim col As Integer, rig As Integer
                        aiuto = 1 : col = 6 : rig = 5
                        att_operaz_2(cifre, colonne, righe, cambi, testi, quando, col, rig, aiuto)
                End Select

            Case 9
                Select Case sotto_es
                    Case 1
                        ' ne 9 is the last branch of this routine, matching eserc(8) = 9.
                        arg01 = memorizza(, , , , , , , , , , , True) 'prendi_memoria
                        If arg01 = "inizio" Then
                            Dim t1 = "L'operazione  è finita, puoi procedere."
                            p_cons1(t1)
                            attiva.att_niente()
                        End If
                    Case Is > 1
                        attiva.att_niente()
                End Select
        End Select
    End Sub

    ''' <summary>
    ''' Guided 3046 - 462 = 2584 with a four-digit abacus and a grid of col 7. The units need no
    ''' exchange (6 - 2). The tens 4 - 6 borrow through the zero hundreds, and the thousands drop
    ''' from 3 to 2. The abacus targets run 3044, 2984 and 2584.
    ''' </summary>
    Private Sub esercizio09()
        Dim arg01 'argomento principale esercizio
        arg01 = memorizza(, , , , , , , , , , , True)
        Select Case ne 'viene inserito il tipo di file all'interno del singolo es
            Case 1
                Select Case sotto_es
                    Case 1
                        If arg01 = "inizio" Then
                            scarica_es()
                            Dim t1 = "Esegui questa sottrazione 3046 - 462  con l'abaco e con " &
                             "i numeri seguendo passo a passo le istruzioni che leggerai su questo pannello. " &
                             "Premi 'Invio' per cominciare."
                            Dim fo1 = ""
                            p_cons8(t1, 100, 16, 12, 9, True, fo1, 1)
                            ' The abacus sits at 380 instead of the 340 used in the three-digit
                            ' guided exercises, and 4 is passed as in esercizio06.
                            p_abaco(380, 350, 10, 450, 4, 0, 3046)

                            lt(1).BringToFront()
                            ' Nine glyphs. On row 2, 3, 0, 4, 6 and the minus go to columns 2 to
                            ' 6. On row 3, 4, 6, 2 and = go to columns 3 to 6, so the hundreds of
                            ' both numbers line up at column 3 and the units at column 5.
                            Dim t2 = {"3", "0", "4", "6", "-", "4", "6", "2", "="}
                            Dim p2 = {2, 3, 4, 5, 6, 3, 4, 5, 6}
                            Dim t3 = {2, 2, 2, 2, 2, 3, 3, 3, 3}
                            Dim t4 = {2, 2, 2}
                            Dim w4 = {4, 2, 2}
                            Dim h4 = {5.0, 0.7, 0.7}
                            Dim fl = 1
                            Dim col As Integer, rig As Integer
                            Dim ndc = 20
                            ' col is 7 to make room for the extra digit. Every att_operaz_2 call
                            ' in this routine also passes 7.
                            col = 7 : rig = 5
                            p_operaz(350, 200, 30, 30, col, rig, t2, p2, t3, t4, w4, h4, ndc, fl)

                            ' lin_t(2) and lin_t(3) get the same Top and Left values as in the
                            ' three-digit guided exercises, even though this grid has one more
                            ' column.
                            lin_t(2).Top = 245 * rsh
                            lin_t(2).Left = 413 * rs
                            lin_t(3).Top = 245 * rsh
                            lin_t(3).Left = 383 * rs
                            attiva.att_niente()
                        End If
                    Case Is > 1
                        attiva.att_niente()
                End Select
            Case 2
                'codice meno perchè non vede benissimo
                Select Case sotto_es
                    Case 1
                        If arg01 = "inizio" Then
                            Dim t1 = "1. Togli 2 unità dall'abaco usando i pulsanti del mouse e premi 'Invio'."
                            Dim fo1 = spieg_abaco
                            p_cons8(t1, 100, 18, 12, 9, True, fo1, 1)
                            ' 3044 = 3046 - 2. The units need no exchange, so only the units
                            ' change on the abacus.
                            Dim ab1 = 3044
                            att_abaco_mod_ok2(ab1, 4, 0, True) 'controlla errore e chiede conferma al click del mouse
                        End If
                    Case Is > 1
                        att_abaco_mod_ok2(num, 4, 0, True) 'controlla errore e chiede conferma al click del mouse
                End Select

            Case 3
                Select Case sotto_es
                    Case 1
                        If arg01 = "inizio" Then
                            Dim t1 = "2. Ora esegui con i numeri 6 meno 2 e scrivi il risultato nella casella dove vedi il cursore."
                            Dim fo1 = ""
                            p_cons8(t1, 100, 14, 12, 9, True, fo1, 1)

                            'che fare dopo
                            Dim testo = "Scrivi il risultato"
                            ' 6 - 2 = 4 goes to column 5, the units column of this wider grid.
                            ' cambi is a single 0 because no exchange is needed.
                            Dim cifre = {"4"}
                            Dim colonne = {5}
                            Dim righe = {4}
                            Dim cambi(0) As Integer
                            Dim testi = {testo}
                            Dim quando(0) As Integer
                            Dim aiuto As Integer

                            Dim col As Integer, rig As Integer
                            aiuto = 1 : col = 7 : rig = 5
                            att_operaz_2(cifre, colonne, righe, cambi, testi, quando, col, rig, aiuto)

                        End If
                    Case Is > 1
                        Dim testo = "Scrivi il risultato"
                        Dim cifre = {"4"}
                        Dim colonne = {5}
                        Dim righe = {4}
                        Dim cambi(0) As Integer
                        Dim testi = {testo}
                        Dim quando(0) As Integer
                        Dim aiuto As Integer
                        Dim col As Integer, rig As Integer
                        aiuto = 1 : col = 7 : rig = 5
                        att_operaz_2(cifre, colonne, righe, cambi, testi, quando, col, rig, aiuto)
                End Select

            Case 4
                Select Case sotto_es
                    Case 1
                        If arg01 = "inizio" Then
                            Dim t1 = "3. Togli 6 decine dall'abaco usando i pulsanti del mouse e premi 'Invio'."
                            Dim fo1 = spieg_abaco
                            p_cons8(t1, 100, 18, 12, 9, True, fo1, 1)
                            ' 2984 = 3044 - 60. The 4 tens cannot lose 6 and there are 0 hundreds,
                            ' so the thousands drop from 3 to 2 and the hundreds show 9. num is
                            ' set so that the re-arm branch uses the same value.
                            num = 2984
                            att_abaco_mod_ok2(num, 4, 0, True) 'controlla errore e chiede conferma al click del mouse
                        End If
                    Case Is > 1
                        att_abaco_mod_ok2(num, 4, 0, True) 'controlla errore e chiede conferma al click del mouse
                End Select

            Case 5
                Select Case sotto_es

                    Case 1
                        If arg01 = "inizio" Then
                            Dim t1 = "4. Ora esegui con i numeri: 4 meno 6 lo puoi fare se fai il doppio cambio;" &
                            " praticamente calcoli 14 meno 6 e poi scrivi il risultato che è 8."
                            Dim fo1 = ""
                            p_cons8(t1, 100, 16, 12, 9, True, fo1, 1)

                            'che fare dopo
                            Dim testo = "Scrivi il risultato"
                            ' 14 - 6 = 8 goes at column 4, which is the tens column in this grid.
                            ' cambi is {1, 0}, as on the other exchange steps.
                            Dim cifre = {"8"}
                            Dim colonne = {4}
                            Dim righe = {4}
                            Dim cambi = {1, 0}
                            Dim testi = {testo}
                            Dim quando(0) As Integer
                            Dim aiuto As Integer

                            Dim col As Integer, rig As Integer
                            aiuto = 1 : col = 7 : rig = 5
                            att_operaz_2(cifre, colonne, righe, cambi, testi, quando, col, rig, aiuto)

                        End If
                    Case Is > 1
                        Dim testo = "Scrivi il risultato"
                        Dim cifre = {"8"}
                        Dim colonne = {4}
                        Dim righe = {4}
                        Dim cambi = {1, 0}
                        Dim testi = {testo}
                        Dim quando(0) As Integer
                        Dim aiuto As Integer
                        Dim col As Integer, rig As Integer
                        aiuto = 1 : col = 7 : rig = 5
                        att_operaz_2(cifre, colonne, righe, cambi, testi, quando, col, rig, aiuto)
                End Select

            Case 6
                Select Case sotto_es

                    Case 1
                        If arg01 = "inizio" Then
                            Dim t1 = "5. Ora indica quante centinaia sono rimaste dopo il doppio cambio e scrivi questo dato dove vedi il cursore."
                            Dim fo1 = ""
                            p_cons8(t1, 100, 16, 12, 9, True, fo1, 1)
                            Dim testo = "Scrivi il risultato"
                            ' The zero hundreds of 3046 become 9 after the double exchange. The 9
                            ' is written on row 1 above column 3, the hundreds column of this
                            ' grid.
                            Dim cifre = {"9"}
                            Dim colonne = {3}
                            Dim righe = {1}
                            Dim cambi = {1}
                            Dim testi = {testo}

                            Dim quando(0) As Integer
                            Dim aiuto As Integer

                            Dim col As Integer, rig As Integer
                            aiuto = 1 : col = 7 : rig = 5
                            att_operaz_2(cifre, colonne, righe, cambi, testi, quando, col, rig, aiuto)
                        End If
                    Case Is > 1
                        Dim testo = "Scrivi il risultato"
                        Dim cifre = {"9"}
                        Dim colonne = {3}
                        Dim righe = {1}
                        Dim cambi = {1}
                        Dim testi = {testo}
                        Dim quando(0) As Integer
                        Dim aiuto As Integer
                        Dim col As Integer, rig As Integer
                        aiuto = 1 : col = 7 : rig = 5
                        att_operaz_2(cifre, colonne, righe, cambi, testi, quando, col, rig, aiuto)
                End Select

            Case 7
                Select Case sotto_es
                    Case 1
                        If arg01 = "inizio" Then
                            Dim t1 = "6. Ora indica quante migliaia sono rimaste dopo il doppio cambio e scrivi questo dato dove vedi il cursore."
                            Dim fo1 = ""
                            p_cons8(t1, 100, 16, 12, 9, True, fo1, 1)
                            Dim testo = "Scrivi il risultato"
                            ' The 3 thousands of 3046 become 2 and are written on row 1 above
                            ' column 2.
                            Dim cifre = {"2"}
                            Dim colonne = {2}
                            Dim righe = {1}
                            Dim cambi(0) As Integer
                            Dim testi = {testo}
                            Dim quando(0) As Integer
                            Dim aiuto As Integer

                            Dim col As Integer, rig As Integer
                            aiuto = 1 : col = 7 : rig = 5
                            att_operaz_2(cifre, colonne, righe, cambi, testi, quando, col, rig, aiuto)
                        End If
                    Case Is > 1
                        Dim testo = "Scrivi il risultato"
                        Dim cifre = {"2"}
                        Dim colonne = {2}
                        Dim righe = {1}
                        Dim cambi(0) As Integer
                        Dim testi = {testo}
                        Dim quando(0) As Integer
                        Dim aiuto As Integer
                        Dim col As Integer, rig As Integer
                        aiuto = 1 : col = 7 : rig = 5
                        att_operaz_2(cifre, colonne, righe, cambi, testi, quando, col, rig, aiuto)
                End Select

            Case 8
                Select Case sotto_es
                    Case 1
                        If arg01 = "inizio" Then
                            Dim t1 = "7. Togli le 4 centinaia dall'abaco usando i pulsanti del mouse e premi 'Invio'."
                            Dim fo1 = spieg_abaco
                            p_cons8(t1, 100, 18, 12, 9, True, fo1, 1)
                            ' 2584 = 2984 - 400, the full result of 3046 - 462.
                            num = 2584
                            att_abaco_mod_ok2(num, 4, 0, True) 'controlla errore e chiede conferma al click del mouse
                        End If
                    Case Is > 1
                        att_abaco_mod_ok2(num, 4, 0, True) 'controlla errore e chiede conferma al click del mouse
                End Select

            Case 9
                Select Case sotto_es
                    Case 1
                        If arg01 = "inizio" Then
                            Dim t1 = "8. Ora esegui con i numeri 9 meno 4 e scrivi il risultato nella casella dove vedi il cursore."
                            Dim fo1 = ""
                            p_cons8(t1, 100, 16, 12, 9, True, fo1, 1)
                            lin_t(2).Visible = True
                            Dim testo = "Scrivi il risultato"
                            ' 9 - 4 = 5 in the hundreds, column 3, row 4. This routine shows
                            ' lin_t(2) here and again at ne 10.
                            Dim cifre = {"5"}
                            Dim colonne = {3}
                            Dim righe = {4}
                            Dim cambi(0) As Integer
                            Dim testi = {testo}
                            Dim quando(0) As Integer
                            Dim aiuto As Integer

                            Dim col As Integer, rig As Integer
                            aiuto = 1 : col = 7 : rig = 5
                            att_operaz_2(cifre, colonne, righe, cambi, testi, quando, col, rig, aiuto)
                        End If
                    Case Is > 1
                        Dim testo = "Scrivi il risultato"
                        Dim cifre = {"5"}
                        Dim colonne = {3}
                        Dim righe = {4}
                        Dim cambi(0) As Integer
                        Dim testi = {testo}
                        Dim quando(0) As Integer
                        Dim aiuto As Integer
                        Dim col As Integer, rig As Integer
                        aiuto = 1 : col = 7 : rig = 5
                        att_operaz_2(cifre, colonne, righe, cambi, testi, quando, col, rig, aiuto)
                End Select

            Case 10
                Select Case sotto_es
                    Case 1
                        If arg01 = "inizio" Then
                            Dim t1 = "9. Ora esegui con i numeri 2 meno 0 e scrivi il risultato nella casella dove vedi il cursore."
                            Dim fo1 = ""
                            p_cons8(t1, 100, 16, 12, 9, True, fo1, 1)
                            lin_t(2).Visible = True
                            Dim testo = "Scrivi il risultato"
                            ' 2 - 0 = 2 in the thousands, column 2, so the result row reads 2 5 8
                            ' 4. No abacus step comes before this one because 462 has no
                            ' thousands.
                            Dim cifre = {"2"}
                            Dim colonne = {2}
                            Dim righe = {4}
                            Dim cambi(0) As Integer
                            Dim testi = {testo}
                            Dim quando(0) As Integer
                            Dim aiuto As Integer

                            Dim col As Integer, rig As Integer
                            aiuto = 1 : col = 7 : rig = 5
                            att_operaz_2(cifre, colonne, righe, cambi, testi, quando, col, rig, aiuto)
                        End If
                    Case Is > 1
                        Dim testo = "Scrivi il risultato"
                        Dim cifre = {"2"}
                        Dim colonne = {2}
                        Dim righe = {4}
                        Dim cambi(0) As Integer
                        Dim testi = {testo}
                        Dim quando(0) As Integer
                        Dim aiuto As Integer
                        Dim col As Integer, rig As Integer
                        aiuto = 1 : col = 7 : rig = 5
                        att_operaz_2(cifre, colonne, righe, cambi, testi, quando, col, rig, aiuto)
                End Select

            Case 11
                Select Case sotto_es
                    Case 1
                        ' ne 11 is the last branch of this routine, matching eserc(9) = 11.
                        arg01 = memorizza(, , , , , , , , , , , True) 'prendi_memoria
                        If arg01 = "inizio" Then
                            Dim t1 = "L'operazione  è finita, puoi procedere."
                            p_cons1(t1)
                            attiva.att_niente()
                        End If
                    Case Is > 1
                        attiva.att_niente()
                End Select
        End Select
    End Sub

    ''' <summary>
    ''' Guided 5037 - 2543 = 2494, the longest sequence. The units 7 - 3 need no exchange. The tens
    ''' 3 - 4 borrow through the zero hundreds. The hundreds 9 - 5 and the thousands 4 - 2 each get
    ''' their own abacus step. The abacus targets run 5034, 4994, 4494 and 2494, and ne 12 ends,
    ''' matching eserc(10) = 12.
    ''' </summary>
    Private Sub esercizio10()
        Dim arg01 'argomento principale esercizio
        arg01 = memorizza(, , , , , , , , , , , True)
        Select Case ne 'viene inserito il tipo di file all'interno del singolo es
            Case 1
                Select Case sotto_es
                    Case 1
                        If arg01 = "inizio" Then
                            scarica_es()
                            Dim t1 = "Esegui questa sottrazione 5037 - 2543  con l'abaco e con " &
                             "i numeri seguendo passo a passo le istruzioni che leggerai su questo pannello. " &
                             "Premi 'Invio' per cominciare."
                            Dim fo1 = ""
                            p_cons8(t1, 100, 16, 12, 9, True, fo1, 1)
                            p_abaco(380, 350, 10, 450, 4, 0, 5037)

                            lt(1).BringToFront()
                            ' Both numbers have four digits, so both rows start at column 2: 5, 0,
                            ' 3, 7 above 2, 5, 4, 3. The minus and the = share column 6.
                            Dim t2 = {"5", "0", "3", "7", "-", "2", "5", "4", "3", "="}
                            Dim p2 = {2, 3, 4, 5, 6, 2, 3, 4, 5, 6}
                            Dim t3 = {2, 2, 2, 2, 2, 3, 3, 3, 3, 3}
                            Dim t4 = {2, 2, 2}
                            Dim w4 = {4, 2, 2}
                            Dim h4 = {5.0, 0.7, 0.7}
                            Dim fl = 1
                            Dim col As Integer, rig As Integer
                            Dim ndc = 20
                            col = 7 : rig = 5
                            p_operaz(350, 200, 30, 30, col, rig, t2, p2, t3, t4, w4, h4, ndc, fl)

                            lin_t(2).Top = 245 * rsh
                            lin_t(2).Left = 413 * rs
                            lin_t(3).Top = 245 * rsh
                            lin_t(3).Left = 383 * rs
                            attiva.att_niente()
                        End If
                    Case Is > 1
                        attiva.att_niente()
                End Select
            Case 2
                'codice meno perchè non vede benissimo
                Select Case sotto_es
                    Case 1
                        If arg01 = "inizio" Then
                            Dim t1 = "1. Togli 3 unità dall'abaco usando i pulsanti del mouse e premi 'Invio'."
                            Dim fo1 = spieg_abaco
                            p_cons8(t1, 100, 18, 12, 9, True, fo1, 1)
                            ' 5034 = 5037 - 3, with no exchange needed.
                            Dim ab1 = 5034
                            att_abaco_mod_ok2(ab1, 4, 0, True) 'controlla errore e chiede conferma al click del mouse
                        End If
                    Case Is > 1
                        att_abaco_mod_ok2(num, 4, 0, True) 'controlla errore e chiede conferma al click del mouse
                End Select

            Case 3
                Select Case sotto_es
                    Case 1
                        If arg01 = "inizio" Then
                            Dim t1 = "2. Ora esegui con i numeri 7 meno 3 e scrivi il risultato nella casella dove vedi il cursore."
                            Dim fo1 = ""
                            p_cons8(t1, 100, 14, 12, 9, True, fo1, 1)

                            'che fare dopo
                            Dim testo = "Scrivi il risultato"
                            ' 7 - 3 = 4 goes in column 5, the units column.
                            Dim cifre = {"4"}
                            Dim colonne = {5}
                            Dim righe = {4}
                            Dim cambi(0) As Integer
                            Dim testi = {testo}
                            Dim quando(0) As Integer
                            Dim aiuto As Integer

                            Dim col As Integer, rig As Integer
                            aiuto = 1 : col = 7 : rig = 5
                            att_operaz_2(cifre, colonne, righe, cambi, testi, quando, col, rig, aiuto)

                        End If
                    Case Is > 1
                        Dim testo = "Scrivi il risultato"
                        Dim cifre = {"4"}
                        Dim colonne = {5}
                        Dim righe = {4}
                        Dim cambi(0) As Integer
                        Dim testi = {testo}
                        Dim quando(0) As Integer
                        Dim aiuto As Integer
                        Dim col As Integer, rig As Integer
                        aiuto = 1 : col = 7 : rig = 5
                        att_operaz_2(cifre, colonne, righe, cambi, testi, quando, col, rig, aiuto)
                End Select

            Case 4
                Select Case sotto_es
                    Case 1
                        If arg01 = "inizio" Then
                            Dim t1 = "3. Togli 4 decine dall'abaco usando i pulsanti del mouse e premi 'Invio'."
                            Dim fo1 = spieg_abaco
                            p_cons8(t1, 100, 18, 12, 9, True, fo1, 1)
                            ' 4994 = 5034 - 40. The 3 tens cannot lose 4, so they borrow through
                            ' the zero hundreds: the thousands go from 5 to 4 and the hundreds
                            ' show 9.
                            num = 4994
                            att_abaco_mod_ok2(num, 4, 0, True) 'controlla errore e chiede conferma al click del mouse
                        End If
                    Case Is > 1
                        att_abaco_mod_ok2(num, 4, 0, True) 'controlla errore e chiede conferma al click del mouse
                End Select

            Case 5
                Select Case sotto_es

                    Case 1
                        If arg01 = "inizio" Then
                            Dim t1 = "4. Ora esegui con i numeri: 3 meno 4 lo puoi fare se fai il doppio cambio;" &
                            " praticamente calcoli 13 meno 4 e poi scrivi il risultato che è 9."
                            Dim fo1 = ""
                            p_cons8(t1, 100, 14, 12, 9, True, fo1, 1)

                            'che fare dopo
                            Dim testo = "Scrivi il risultato"
                            ' 13 - 4 = 9 goes in the tens column 4, and this step is flagged {1,
                            ' 0} in cambi.
                            Dim cifre = {"9"}
                            Dim colonne = {4}
                            Dim righe = {4}
                            Dim cambi = {1, 0}
                            Dim testi = {testo}
                            Dim quando(0) As Integer
                            Dim aiuto As Integer

                            Dim col As Integer, rig As Integer
                            aiuto = 1 : col = 7 : rig = 5
                            att_operaz_2(cifre, colonne, righe, cambi, testi, quando, col, rig, aiuto)

                        End If
                    Case Is > 1
                        Dim testo = "Scrivi il risultato"
                        Dim cifre = {"9"}
                        Dim colonne = {4}
                        Dim righe = {4}
                        Dim cambi = {1, 0}
                        Dim testi = {testo}
                        Dim quando(0) As Integer
                        Dim aiuto As Integer
                        Dim col As Integer, rig As Integer
                        aiuto = 1 : col = 7 : rig = 5
                        att_operaz_2(cifre, colonne, righe, cambi, testi, quando, col, rig, aiuto)
                End Select

            Case 6
                Select Case sotto_es

                    Case 1
                        If arg01 = "inizio" Then
                            Dim t1 = "5. Ora indica quante centinaia sono rimaste dopo il doppio cambio e scrivi questo dato dove vedi il cursore."
                            Dim fo1 = ""
                            p_cons8(t1, 100, 16, 12, 9, True, fo1, 1)
                            Dim testo = "Scrivi il risultato"
                            ' After the exchange the zero hundreds become 9, which is written
                            ' above column 3.
                            Dim cifre = {"9"}
                            Dim colonne = {3}
                            Dim righe = {1}
                            Dim cambi = {1}
                            Dim testi = {testo}

                            Dim quando(0) As Integer
                            Dim aiuto As Integer

                            Dim col As Integer, rig As Integer
                            aiuto = 1 : col = 7 : rig = 5
                            att_operaz_2(cifre, colonne, righe, cambi, testi, quando, col, rig, aiuto)
                        End If
                    Case Is > 1
                        Dim testo = "Scrivi il risultato"
                        Dim cifre = {"9"}
                        Dim colonne = {3}
                        Dim righe = {1}
                        Dim cambi = {1}
                        Dim testi = {testo}
                        Dim quando(0) As Integer
                        Dim aiuto As Integer
                        Dim col As Integer, rig As Integer
                        aiuto = 1 : col = 7 : rig = 5
                        att_operaz_2(cifre, colonne, righe, cambi, testi, quando, col, rig, aiuto)
                End Select

            Case 7
                Select Case sotto_es
                    Case 1
                        If arg01 = "inizio" Then
                            Dim t1 = "6. Ora indica quante migliaia sono rimaste dopo il doppio cambio e scrivi questo dato dove vedi il cursore."
                            Dim fo1 = ""
                            p_cons8(t1, 100, 16, 12, 9, True, fo1, 1)
                            Dim testo = "Scrivi il risultato"
                            ' After the exchange the 5 thousands become 4, which is written above
                            ' column 2.
                            Dim cifre = {"4"}
                            Dim colonne = {2}
                            Dim righe = {1}
                            Dim cambi(0) As Integer
                            Dim testi = {testo}
                            Dim quando(0) As Integer
                            Dim aiuto As Integer

                            Dim col As Integer, rig As Integer
                            aiuto = 1 : col = 7 : rig = 5
                            att_operaz_2(cifre, colonne, righe, cambi, testi, quando, col, rig, aiuto)
                        End If
                    Case Is > 1
                        Dim testo = "Scrivi il risultato"
                        Dim cifre = {"4"}
                        Dim colonne = {2}
                        Dim righe = {1}
                        Dim cambi(0) As Integer
                        Dim testi = {testo}
                        Dim quando(0) As Integer
                        Dim aiuto As Integer
                        Dim col As Integer, rig As Integer
                        aiuto = 1 : col = 7 : rig = 5
                        att_operaz_2(cifre, colonne, righe, cambi, testi, quando, col, rig, aiuto)
                End Select


            Case 8
                Select Case sotto_es
                    Case 1
                        If arg01 = "inizio" Then
                            Dim t1 = "7. Togli le 5 centinaia dall'abaco usando i pulsanti del mouse e premi 'Invio'."
                            Dim fo1 = spieg_abaco
                            p_cons8(t1, 100, 18, 12, 9, True, fo1, 1)
                            ' 4494 = 4994 - 500, after removing the 5 hundreds of 2543.
                            num = 4494
                            att_abaco_mod_ok2(num, 4, 0, True) 'controlla errore e chiede conferma al click del mouse
                        End If
                    Case Is > 1
                        att_abaco_mod_ok2(num, 4, 0, True) 'controlla errore e chiede conferma al click del mouse
                End Select

            Case 9
                Select Case sotto_es
                    Case 1
                        If arg01 = "inizio" Then
                            Dim t1 = "8. Ora esegui con i numeri 9 meno 5 e scrivi il risultato nella casella dove vedi il cursore."
                            Dim fo1 = ""
                            p_cons8(t1, 100, 16, 12, 9, True, fo1, 1)
                            lin_t(2).Visible = True
                            Dim testo = "Scrivi il risultato"
                            ' 9 - 5 = 4 in the hundreds, column 3, row 4.
                            Dim cifre = {"4"}
                            Dim colonne = {3}
                            Dim righe = {4}
                            Dim cambi(0) As Integer
                            Dim testi = {testo}
                            Dim quando(0) As Integer
                            Dim aiuto As Integer

                            Dim col As Integer, rig As Integer
                            aiuto = 1 : col = 7 : rig = 5
                            att_operaz_2(cifre, colonne, righe, cambi, testi, quando, col, rig, aiuto)
                        End If
                    Case Is > 1
                        Dim testo = "Scrivi il risultato"
                        Dim cifre = {"4"}
                        Dim colonne = {3}
                        Dim righe = {4}
                        Dim cambi(0) As Integer
                        Dim testi = {testo}
                        Dim quando(0) As Integer
                        Dim aiuto As Integer
                        Dim col As Integer, rig As Integer
                        aiuto = 1 : col = 7 : rig = 5
                        att_operaz_2(cifre, colonne, righe, cambi, testi, quando, col, rig, aiuto)
                End Select

            Case 10
                Select Case sotto_es
                    Case 1
                        If arg01 = "inizio" Then
                            Dim t1 = "9. Togli le 2 migliaia dall'abaco usando i pulsanti del mouse e premi 'Invio'."
                            Dim fo1 = spieg_abaco
                            p_cons8(t1, 100, 18, 12, 9, True, fo1, 1)
                            ' 2494 = 4494 - 2000, the full result. Unlike esercizio09, this
                            ' routine has an abacus step for the thousands because 2543 has 2
                            ' thousands.
                            num = 2494
                            att_abaco_mod_ok2(num, 4, 0, True) 'controlla errore e chiede conferma al click del mouse
                        End If
                    Case Is > 1
                        att_abaco_mod_ok2(num, 4, 0, True) 'controlla errore e chiede conferma al click del mouse
                End Select

            Case 11
                Select Case sotto_es
                    Case 1
                        If arg01 = "inizio" Then
                            Dim t1 = "10. Ora esegui con i numeri 4 meno 2 e scrivi il risultato nella casella dove vedi il cursore."
                            Dim fo1 = ""
                            p_cons8(t1, 100, 16, 12, 9, True, fo1, 1)
                            lin_t(2).Visible = True
                            Dim testo = "Scrivi il risultato"
                            ' 4 - 2 = 2 in column 2 completes 2 4 9 4 on the result row.
                            Dim cifre = {"2"}
                            Dim colonne = {2}
                            Dim righe = {4}
                            Dim cambi(0) As Integer
                            Dim testi = {testo}
                            Dim quando(0) As Integer
                            Dim aiuto As Integer

                            Dim col As Integer, rig As Integer
                            aiuto = 1 : col = 7 : rig = 5
                            att_operaz_2(cifre, colonne, righe, cambi, testi, quando, col, rig, aiuto)
                        End If
                    Case Is > 1
                        Dim testo = "Scrivi il risultato"
                        Dim cifre = {"2"}
                        Dim colonne = {2}
                        Dim righe = {4}
                        Dim cambi(0) As Integer
                        Dim testi = {testo}
                        Dim quando(0) As Integer
                        Dim aiuto As Integer
                        Dim col As Integer, rig As Integer
                        aiuto = 1 : col = 7 : rig = 5
                        att_operaz_2(cifre, colonne, righe, cambi, testi, quando, col, rig, aiuto)
                End Select

            Case 12
                Select Case sotto_es
                    Case 1
                        ' ne 12 is the last branch of this routine.
                        arg01 = memorizza(, , , , , , , , , , , True) 'prendi_memoria
                        If arg01 = "inizio" Then
                            Dim t1 = "L'operazione  è finita, puoi procedere."
                            p_cons1(t1)
                            attiva.att_niente()
                        End If
                    Case Is > 1
                        attiva.att_niente()
                End Select
        End Select
    End Sub

    ''' <summary>
    ''' 403 - 25 = 378 done on the grid without an abacus. ne 1 draws only the grid. ne 2 asks for
    ''' all five digits through a single att_operaz_2 call, which prompts each digit after the first
    ''' with a text from testi.
    ''' </summary>
    Private Sub esercizio11()
        Dim arg01 'argomento principale esercizio
        arg01 = memorizza(, , , , , , , , , , , True)
        Select Case ne 'viene inserito il tipo di file all'interno del singolo es
            Case 1
                Select Case sotto_es
                    Case 1
                        If arg01 = "inizio" Then
                            scarica_es()
                            Dim t1 = "Esegui questa sottrazione senza l'aiuto dell'abaco seguendo passo a passo le istruzioni" &
                             " che leggerai su questo pannello. Premi 'Invio' per cominciare."
                            Dim fo1 = ""
                            p_cons8(t1, 100, 16, 12, 9, True, fo1, 1)

                            ' There is no p_abaco call, so the grid is placed further left, at 150
                            ' and 200, with 40 and 40 in place of the 30 and 30 used beside the
                            ' abacus.
                            Dim t2 = {"4", "0", "3", "-", "2", "5", "="}
                            Dim p2 = {2, 3, 4, 5, 3, 4, 5}
                            Dim t3 = {2, 2, 2, 2, 3, 3, 3}
                            Dim t4 = {2, 2, 2}
                            Dim w4 = {4, 2, 2}
                            Dim h4 = {4.0, 0.7, 0.7}
                            Dim fl = 1
                            Dim col As Integer, rig As Integer
                            Dim ndc = 20
                            col = 6 : rig = 5
                            p_operaz(150, 200, 40, 40, col, rig, t2, p2, t3, t4, w4, h4, ndc, fl)

                            ' With the grid at 150, lin_t(2) and lin_t(3) move to 258 times rsh
                            ' and to 233 and 193 times rs, instead of the 245, 413 and 383 used
                            ' with the grid at 350.
                            lin_t(2).Top = 258 * rsh
                            lin_t(2).Left = 233 * rs
                            lin_t(3).Top = 258 * rsh
                            lin_t(3).Left = 193 * rs
                            attiva.att_niente()
                        End If
                    Case Is > 1
                        attiva.att_niente()
                End Select
            Case 2
                'codice meno perchè non vede benissimo
                Select Case sotto_es
                    Case 1
                        If arg01 = "inizio" Then
                            ' The panel text asks for the first answer, 8. The later answers are
                            ' prompted by testi.
                            Dim t1 = "Esegui 3 meno 5 facendo il doppio cambio; praticamente calcoli 13 meno 5 e poi scrivi il risultato che è 8."
                            Dim fo1 = ""
                            p_cons8(t1, 100, 16, 12, 9, True, fo1, 1)

                            'che fare dopo
                            Dim cifre = {"8", "9", "3", "7", "3"}
                            ' Answers in order: units 13 - 5 = 8, then tens 9 and hundreds 3 after
                            ' the exchange, then tens 9 - 2 = 7 and hundreds 3 - 0 = 3, giving
                            ' 378. colonne is each answer's column, and righe its row: 1 for
                            ' exchanged digits, 4 for the result.
                            Dim colonne = {4, 3, 2, 3, 2}
                            Dim righe = {4, 1, 1, 4, 4}
                            ' cambi lists, counting from 0, the positions in cifre of the answers
                            ' that righe puts on row 1. Here those are entries 1 and 2, the exchanged 9
                            ' and 3. Keep cambi in step with righe whenever answers are added or
                            ' reordered.
                            Dim cambi = {1, 2}
                            ' There is one prompt for every answer after the first, because the
                            ' first is asked by t1 on the panel: 4 prompts for 5 answers. quando
                            ' numbers the prompts and has the same length as testi.
                            Dim testi = {"Scrivi quante sono diventate le decine dopo il doppio cambio.", "Scrivi quante sono diventate le centinaia dopo il doppio cambio.", "Esegui 9 meno 2.", "Esegui 3 meno 0."}
                            Dim quando = {1, 2, 3, 4}
                            ' aiuto is set to 1 in its declaration here, while exercises 7 to 10
                            ' set it on the col and rig line. The value passed is 1 in both forms.
                            Dim aiuto As Integer = 1
                            Dim col As Integer, rig As Integer
                            col = 6 : rig = 5  '1=tot 2=uni 3=dec 4=cen
                            att_operaz_2(cifre, colonne, righe, cambi, testi, quando, col, rig, aiuto)
                        End If
                    Case Is > 1
                        ' The re-arm branch repeats all five arrays, and testi and quando must
                        ' keep the same length in both copies.
                        Dim cifre = {"8", "9", "3", "7", "3"}
                        Dim colonne = {4, 3, 2, 3, 2}
                        Dim righe = {4, 1, 1, 4, 4}
                        Dim cambi = {1, 2}
                        Dim testi = {"Scrivi quante sono diventate le decine dopo il doppio cambio.", "Scrivi quante sono diventate le centinaia dopo il doppio cambio.", "Esegui 9 meno 2.", "Esegui 3 meno 0."}
                        Dim quando = {1, 2, 3, 4}
                        Dim aiuto As Integer = 1
                        Dim col As Integer, rig As Integer
                        col = 6 : rig = 5  '1=tot 2=uni 3=dec 4=cen
                        att_operaz_2(cifre, colonne, righe, cambi, testi, quando, col, rig, aiuto)
                End Select
        End Select
    End Sub

    ''' <summary>
    ''' 3403 - 225 = 3178 on the grid only, in the same two-step form as esercizio11, with col 7 for
    ''' four digits. The six answers are: units 13 - 5 = 8, exchanged tens 9, exchanged hundreds 3,
    ''' then 9 - 2 = 7, 3 - 2 = 1 and 3 - 0 = 3.
    ''' </summary>
    Private Sub esercizio12()
        Dim arg01 'argomento principale esercizio
        arg01 = memorizza(, , , , , , , , , , , True)
        Select Case ne 'viene inserito il tipo di file all'interno del singolo es
            Case 1
                Select Case sotto_es
                    Case 1
                        If arg01 = "inizio" Then
                            scarica_es()
                            Dim t1 = "Esegui questa sottrazione senza l'aiuto dell'abaco seguendo passo a passo le istruzioni" &
                             " che leggerai su questo pannello. Premi 'Invio' per cominciare."
                            Dim fo1 = ""
                            p_cons8(t1, 100, 16, 12, 9, True, fo1, 1)

                            ' Row 2 holds 3, 4, 0, 3 at columns 2 to 5 and the minus at column 6.
                            ' Row 3 holds 2, 2, 5 at columns 3 to 5, under the hundreds, tens and
                            ' units, and = at column 6.
                            Dim t2 = {"3", "4", "0", "3", "-", "2", "2", "5", "="}
                            Dim p2 = {2, 3, 4, 5, 6, 3, 4, 5, 6}
                            Dim t3 = {2, 2, 2, 2, 2, 3, 3, 3, 3}
                            Dim t4 = {2, 2, 2}
                            Dim w4 = {4, 2, 2}
                            Dim h4 = {5.0, 0.7, 0.7}
                            Dim fl = 1
                            Dim col As Integer, rig As Integer
                            Dim ndc = 22
                            col = 7 : rig = 5
                            p_operaz(150, 200, 40, 40, col, rig, t2, p2, t3, t4, w4, h4, ndc, fl)

                            ' lin_t(2) and lin_t(3) sit 40 further right than in esercizio11, at
                            ' 273 and 233 instead of 233 and 193. That shift equals the 40 passed
                            ' to p_operaz and matches the one extra column.
                            lin_t(2).Top = 258 * rsh
                            lin_t(2).Left = 273 * rs
                            lin_t(3).Top = 258 * rsh
                            lin_t(3).Left = 233 * rs
                            attiva.att_niente()
                        End If
                    Case Is > 1
                        attiva.att_niente()
                End Select
            Case 2
                'codice meno perchè non vede benissimo
                Select Case sotto_es
                    Case 1
                        If arg01 = "inizio" Then
                            Dim t1 = "Esegui 3 meno 5 facendo il doppio cambio; praticamente calcoli 13 meno 5 e poi scrivi il risultato che è 8."
                            Dim fo1 = ""
                            p_cons8(t1, 100, 16, 12, 9, True, fo1, 1)

                            'che fare dopo
                            Dim cifre = {"8", "9", "3", "7", "1", "3"}
                            ' In this grid the units are column 5, the tens 4, the hundreds 3 and
                            ' the thousands 2. The four answers on row 4 build the result row 3 1
                            ' 7 8 from column 2 to column 5.
                            Dim colonne = {5, 4, 3, 4, 3, 2}
                            Dim righe = {4, 1, 1, 4, 4, 4}
                            ' Entries 1 and 2 from 0, the exchanged 9 and 3, are the row-1
                            ' answers, as in righe.
                            Dim cambi = {1, 2}
                            ' There are five prompts for six answers, and quando numbers them 1 to
                            ' 5. The first answer, 8, is asked for by t1 on the panel.
                            Dim testi = {"Scrivi quante sono diventate le decine dopo il doppio cambio.", "Scrivi quante sono diventate le centinaia dopo il doppio cambio.", "Esegui 9 meno 2.", "Esegui 3 meno 2.", "Esegui 3 meno 0."}
                            Dim quando = {1, 2, 3, 4, 5}
                            Dim aiuto As Integer = 1
                            Dim col As Integer, rig As Integer
                            col = 7 : rig = 5  '1=tot 2=uni 3=dec 4=cen
                            att_operaz_2(cifre, colonne, righe, cambi, testi, quando, col, rig, aiuto)
                        End If
                    Case Is > 1
                        Dim cifre = {"8", "9", "3", "7", "1", "3"}
                        Dim colonne = {5, 4, 3, 4, 3, 2}
                        Dim righe = {4, 1, 1, 4, 4, 4}
                        Dim cambi = {1, 2}
                        Dim testi = {"Scrivi quante sono diventate le decine dopo il doppio cambio.", "Scrivi quante sono diventate le centinaia dopo il doppio cambio.", "Esegui 9 meno 2.", "Esegui 3 meno 2.", "Esegui 3 meno 0."}
                        Dim quando = {1, 2, 3, 4, 5}
                        Dim aiuto As Integer = 1
                        Dim col As Integer, rig As Integer
                        col = 7 : rig = 5  '1=tot 2=uni 3=dec 4=cen
                        att_operaz_2(cifre, colonne, righe, cambi, testi, quando, col, rig, aiuto)
                End Select
        End Select
    End Sub

    ''' <summary>
    ''' 4006 - 1224 = 2782 on the grid only. The units need no exchange, so the panel first asks for
    ''' 6 - 4. The exchange then happens in the tens and passes through the zero hundreds to the
    ''' thousands.
    ''' </summary>
    Private Sub esercizio13()
        Dim arg01 'argomento principale esercizio
        arg01 = memorizza(, , , , , , , , , , , True)
        Select Case ne 'viene inserito il tipo di file all'interno del singolo es
            Case 1
                Select Case sotto_es
                    Case 1
                        If arg01 = "inizio" Then
                            scarica_es()
                            Dim t1 = "Esegui questa sottrazione senza l'aiuto dell'abaco seguendo passo a passo le istruzioni" &
                             " che leggerai su questo pannello. Premi 'Invio' per cominciare."
                            Dim fo1 = ""
                            p_cons8(t1, 100, 16, 12, 9, True, fo1, 1)

                            ' Both numbers have four digits, so both rows start at column 2, with
                            ' the minus and the = at column 6.
                            Dim t2 = {"4", "0", "0", "6", "-", "1", "2", "2", "4", "="}
                            Dim p2 = {2, 3, 4, 5, 6, 2, 3, 4, 5, 6}
                            Dim t3 = {2, 2, 2, 2, 2, 3, 3, 3, 3, 3}
                            Dim t4 = {2, 2, 2}
                            Dim w4 = {4, 2, 2}
                            Dim h4 = {5.0, 0.7, 0.7}
                            Dim fl = 1
                            Dim col As Integer, rig As Integer
                            Dim ndc = 24
                            col = 7 : rig = 5
                            p_operaz(150, 200, 40, 40, col, rig, t2, p2, t3, t4, w4, h4, ndc, fl)
                            ' Unlike esercizio11 and esercizio12, this routine brings lin_t(1) to
                            ' the front after p_operaz has run.
                            lin_t(1).BringToFront()

                            lin_t(2).Top = 258 * rsh
                            lin_t(2).Left = 233 * rs
                            lin_t(3).Top = 258 * rsh
                            lin_t(3).Left = 193 * rs
                            attiva.att_niente()
                        End If
                    Case Is > 1
                        attiva.att_niente()
                End Select
            Case 2
                'codice meno perchè non vede benissimo
                Select Case sotto_es
                    Case 1
                        If arg01 = "inizio" Then
                            Dim t1 = "Esegui 6 meno 4."
                            Dim fo1 = ""
                            p_cons8(t1, 100, 16, 12, 9, True, fo1, 1)
                            Dim t2 = "Esegui 0 meno 2 facendo il doppio cambio; praticamente calcoli 10 meno 2 e poi scrivi" &
                                " il risultato che è 8."
                            Dim t3 = "Scrivi quante sono diventate le centinaia dopo il doppio cambio."
                            Dim t4 = "Scrivi quante sono diventate le migliaia dopo il doppio cambio."
                            Dim t5 = "Esegui 9 meno 2."
                            Dim t6 = "Esegui 3 meno 1."
                            'che fare dopo
                            Dim cifre = {"2", "8", "9", "3", "7", "2"}
                            ' The answer order is: units 6 - 4 = 2, tens 10 - 2 = 8, then hundreds
                            ' 9 and thousands 3 after the exchange on row 1, then 9 - 2 = 7 and 3
                            ' - 1 = 2. The result row reads 2 7 8 2.
                            Dim colonne = {5, 4, 3, 2, 3, 2}
                            Dim righe = {4, 4, 1, 1, 4, 4}
                            ' The row-1 answers are now entries 2 and 3 counting from 0, the 9 and
                            ' the 3, because an extra units answer comes first. That is why cambi
                            ' moves from {1, 2} in exercises 11 and 12 to {2, 3} here.
                            Dim cambi = {2, 3}
                            ' testi is built from the locals t2 to t6, so their order sets the
                            ' order of the prompts. quando numbers the same five prompts.
                            Dim testi = {t2, t3, t4, t5, t6}
                            Dim quando = {1, 2, 3, 4, 5}
                            Dim aiuto As Integer = 1
                            Dim col As Integer, rig As Integer
                            col = 7 : rig = 5  '1=tot 2=uni 3=dec 4=cen
                            att_operaz_2(cifre, colonne, righe, cambi, testi, quando, col, rig, aiuto)
                        End If
                    Case Is > 1
                        ' The re-arm branch declares t2 to t6 again with the same texts, since its
                        ' testi is built from them. A wording change must be made in both places.
                        Dim t2 = "Esegui 0 meno 2 facendo il doppio cambio; praticamente calcoli 10 meno 2 e poi scrivi" &
                            " il risultato che è 8."
                        Dim t3 = "Scrivi quante sono diventate le centinaia dopo il doppio cambio."
                        Dim t4 = "Scrivi quante sono diventate le migliaia dopo il doppio cambio."
                        Dim t5 = "Esegui 9 meno 2."
                        Dim t6 = "Esegui 3 meno 1."
                        Dim cifre = {"2", "8", "9", "3", "7", "2"}
                        Dim colonne = {5, 4, 3, 2, 3, 2}
                        Dim righe = {4, 4, 1, 1, 4, 4}
                        Dim cambi = {2, 3}
                        Dim testi = {t2, t3, t4, t5, t6}
                        Dim quando = {1, 2, 3, 4, 5}
                        Dim aiuto As Integer = 1
                        Dim col As Integer, rig As Integer
                        col = 7 : rig = 5  '1=tot 2=uni 3=dec 4=cen
                        att_operaz_2(cifre, colonne, righe, cambi, testi, quando, col, rig, aiuto)
                End Select
        End Select
    End Sub

    ''' <summary>
    ''' 5037 - 2364 = 2673, laid out and checked like esercizio13. The units give 7 - 4 = 3. The
    ''' tens give 13 - 6 = 7 with the double exchange. The hundreds 9 and the thousands 4 go on row
    ''' 1, followed by 9 - 3 = 6 and 4 - 2 = 2.
    ''' </summary>
    Private Sub esercizio14()
        Dim arg01 'argomento principale esercizio
        arg01 = memorizza(, , , , , , , , , , , True)
        Select Case ne 'viene inserito il tipo di file all'interno del singolo es
            Case 1
                Select Case sotto_es
                    Case 1
                        If arg01 = "inizio" Then
                            scarica_es()
                            Dim t1 = "Esegui questa sottrazione senza l'aiuto dell'abaco seguendo passo a passo le istruzioni" &
                             " che leggerai su questo pannello. Premi 'Invio' per cominciare."
                            Dim fo1 = ""
                            p_cons8(t1, 100, 16, 12, 9, True, fo1, 1)

                            ' 5, 0, 3, 7 go above 2, 3, 6, 4, with both rows starting at column 2
                            ' and the minus and the = at column 6.
                            Dim t2 = {"5", "0", "3", "7", "-", "2", "3", "6", "4", "="}
                            Dim p2 = {2, 3, 4, 5, 6, 2, 3, 4, 5, 6}
                            Dim t3 = {2, 2, 2, 2, 2, 3, 3, 3, 3, 3}
                            Dim t4 = {2, 2, 2}
                            Dim w4 = {4, 2, 2}
                            Dim h4 = {5.0, 0.7, 0.7}
                            Dim fl = 1
                            Dim col As Integer, rig As Integer
                            Dim ndc = 24
                            col = 7 : rig = 5
                            p_operaz(150, 200, 40, 40, col, rig, t2, p2, t3, t4, w4, h4, ndc, fl)
                            lin_t(1).BringToFront()


                            lin_t(2).Top = 258 * rsh
                            lin_t(2).Left = 233 * rs
                            lin_t(3).Top = 258 * rsh
                            lin_t(3).Left = 193 * rs
                            attiva.att_niente()
                        End If
                    Case Is > 1
                        attiva.att_niente()
                End Select
            Case 2
                'codice meno perchè non vede benissimo
                Select Case sotto_es
                    Case 1
                        If arg01 = "inizio" Then
                            Dim t1 = "Esegui 7 meno 4."
                            Dim fo1 = ""
                            p_cons8(t1, 100, 16, 12, 9, True, fo1, 1)
                            Dim t2 = "Esegui 3 meno 6 facendo il doppio cambio; praticamente calcoli 13 meno 6 e poi scrivi" &
                                " il risultato che è 7."
                            Dim t3 = "Scrivi quante sono diventate le centinaia dopo il doppio cambio."
                            Dim t4 = "Scrivi quante sono diventate le migliaia dopo il doppio cambio."
                            Dim t5 = "Esegui 9 meno 3."
                            Dim t6 = "Esegui 4 meno 2."
                            'che fare dopo
                            Dim cifre = {"3", "7", "9", "4", "6", "2"}
                            Dim colonne = {5, 4, 3, 2, 3, 2}
                            Dim righe = {4, 4, 1, 1, 4, 4}
                            ' cambi = {2, 3} picks the 9 and the 4, which are the row-1 answers,
                            ' as in esercizio13.
                            Dim cambi = {2, 3}
                            Dim testi = {t2, t3, t4, t5, t6}
                            Dim quando = {1, 2, 3, 4, 5}
                            Dim aiuto As Integer = 1
                            Dim col As Integer, rig As Integer
                            col = 7 : rig = 5  '1=tot 2=uni 3=dec 4=cen
                            att_operaz_2(cifre, colonne, righe, cambi, testi, quando, col, rig, aiuto)
                        End If
                    Case Is > 1
                        ' The re-arm branch repeats every prompt and array. The 7 named at the end
                        ' of the t2 text must match cifre(1) in both copies.
                        Dim t2 = "Esegui 3 meno 6 facendo il doppio cambio; praticamente calcoli 13 meno 6 e poi scrivi" &
                                " il risultato che è 7."
                        Dim t3 = "Scrivi quante sono diventate le centinaia dopo il doppio cambio."
                        Dim t4 = "Scrivi quante sono diventate le migliaia dopo il doppio cambio."
                        Dim t5 = "Esegui 9 meno 3."
                        Dim t6 = "Esegui 4 meno 2."
                        Dim cifre = {"3", "7", "9", "4", "6", "2"}
                        Dim colonne = {5, 4, 3, 2, 3, 2}
                        Dim righe = {4, 4, 1, 1, 4, 4}
                        Dim cambi = {2, 3}
                        Dim testi = {t2, t3, t4, t5, t6}
                        Dim quando = {1, 2, 3, 4, 5}
                        Dim aiuto As Integer = 1
                        Dim col As Integer, rig As Integer
                        col = 7 : rig = 5  '1=tot 2=uni 3=dec 4=cen
                        att_operaz_2(cifre, colonne, righe, cambi, testi, quando, col, rig, aiuto)
                End Select
        End Select
    End Sub

#End Region
End Module
End Namespace
