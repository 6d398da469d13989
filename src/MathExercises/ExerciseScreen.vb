' Runs a set of two-operation word problems one screen step at a time. prep_int resets the shared
' counters and stores how many steps each problem has. inizio then either builds the base screen
' or clears it and calls ritorno, which picks the problem routine from esercx. Each problem
' routine branches on the step number ne and then on the sub-step sotto_es. In every step, the
' first sub-step draws the instruction and arms an input check, and any later sub-step arms the
' same check again without redrawing.
Namespace MathExercises
Module int27

    ''' <summary>
    ''' Luca's sweets problem, 12+7=19 then 19-5=14, in six steps: an intro screen, one step to
    ''' write each operation, one step to fill each answer sentence, and a closing message. The six
    ''' steps match eserc(1)=6 in prep_int, so adding or removing a step here means changing that
    ''' count too.
    ''' </summary>
    Private Sub esercizio01()

        ' Only ne values from 1 to 6 match a case here; any other value draws nothing and arms no
        ' input.
        Select Case ne
            Case 1
                Select Case sotto_es
                    Case 1
                        ' memorizza is called with flag_inizio set to True, and the screen is
                        ' built only when it returns "inizio"; any other returned string leaves
                        ' this sub-step with nothing drawn and nothing armed.
                        Select Case GameEngine.memorizza(flag_inizio:=True)
                            Case "inizio"
                                'Consegna
                                Dim t As String
                                Dim des As String
                                t = "Risolvi questo problema a due operazioni. Premi 'Continua' per cominciare."
                                des = ""
                                ' The intro instruction gets an empty description, unlike the
                                ' answer steps, which pass typing rules through p_cons3.
                                prep_cons.p_cons8(t, 80, 14, 12, 1, True, des, 3)

                                'RICHIEDI UNA CASELLA DI TESTO
                                prep_rtbox.p_rtb(120, 560, 0, 80, Color.Yellow, "probl_33", "f.i.n.e.35")

                                'RICHEDI LE ETICHETTE
                                prep_tx.p_t2_7({200}, {40}, {1, 1}, {350, 400}, {Color.White}, {""}, 18)
                                ' The two yellow sentences have dotted gaps that steps 4 and 5
                                ' fill through tt(1) and tt(2), so their order must follow the
                                ' order of the answers.
                                prep_tx.p_t_7({34}, {558}, {1, 1}, {520, 560}, {" Luca ha comperato in tutto ........",
                                                               " A Luca restano ........"}, 14, {Color.Yellow})

                                ' The cyan headers sit above the white operation labels and the
                                ' yellow answer sentences; no input is checked against them.
                                prep_la.p_l2_7({20}, {100}, {1, 1}, {330, 500}, {"Operazione", "Risposta"}, 10, {Color.LightCyan})

                                'Fine dell'esercizio
                                attiva.att_niente()

                        End Select
                    ' The intro step has no input to check, so later sub-steps only call
                    ' att_niente again and draw nothing new.
                    Case Is > 1
                        'Durante l'esercizio
                        attiva.att_niente()

                End Select
            Case 2
                Select Case sotto_es
                    Case 1
                        Select Case GameEngine.memorizza(flag_inizio:=True)
                            Case "inizio"
                                'Consegna
                                Dim t As String
                                t = "Scrivi nel primo cartellino bianco la prima operazione con il risultato e poi premi 'Invio'."
                                prep_cons.p_cons1(t)
                                ' Both addend orders are accepted because each gives 19; the
                                ' student must include the result, because the instruction asks
                                ' for it.
                                attiva_scrivi.att_scrivi_etich_mult_t2_3({"12+7=19", "7+12=19"}, 1, True)
                        End Select
                    Case Is > 1
                        ' A repeated sub-step re-arms the same expected strings, so a failed
                        ' attempt can be retried without the instruction being redrawn.
                        attiva_scrivi.att_scrivi_etich_mult_t2_3({"12+7=19", "7+12=19"}, 1, True)
                End Select
            Case 3
                Select Case sotto_es
                    Case 1
                        Select Case GameEngine.memorizza(flag_inizio:=True)
                            Case "inizio"
                                'Consegna
                                Dim t As String
                                t = "Scrivi nel secondo cartellino bianco la seconda operazione con il risultato e poi premi 'Invio'."
                                prep_cons.p_cons1(t)
                                ' Only one form is listed, because subtraction cannot be
                                ' reordered; the 19 is the result of the first operation.
                                attiva_scrivi.att_scrivi_etich_mult_t2_3({"19-5=14"}, 2, True)
                        End Select
                    Case Is > 1
                        attiva_scrivi.att_scrivi_etich_mult_t2_3({"19-5=14"}, 1, True)
                End Select
            Case 4
                Select Case sotto_es
                    Case 1
                        Select Case GameEngine.memorizza(flag_inizio:=True)
                            Case "inizio"
                                'Consegna
                                Dim t As String
                                Dim des As String
                                t = "Completa il cartellino con la prima risposta."
                                des = "Completare la risposta digitando i caratteri appropriati. " &
                                       "Ogni errore di battitura viene registrato. Alla fine premere 'Invio'."
                                ' After the typing rules are shown, the call below expects "19
                                ' caramelle", the result of 12+7, inside tt(1), the first yellow
                                ' sentence, with "." as the third argument.
                                prep_cons.p_cons3(t, des, 1)
                                'consegna in scatola
                                vecchie.att_scrivi_etich_mezzo_t("19 caramelle", tt(1), ".", 7, True)

                        End Select
                    Case Is > 1
                        ' Later sub-steps re-arm the same expected text and target label, so a
                        ' retry checks against the same answer.
                        vecchie.att_scrivi_etich_mezzo_t("19 caramelle", tt(1), ".", 7, True)

                End Select
            Case 5
                Select Case sotto_es
                    Case 1
                        Select Case GameEngine.memorizza(flag_inizio:=True)
                            Case "inizio"
                                'Consegna
                                Dim t As String
                                Dim des As String
                                t = "Completa il cartellino con la seconda risposta."
                                des = "Completare la risposta digitando i caratteri appropriati. " &
                                       "Ogni errore di battitura viene registrato. Alla fine premere 'Invio'."
                                ' The expected second answer is "14 caramelle", which is 19-5, and
                                ' it goes into tt(2), the second yellow sentence.
                                prep_cons.p_cons3(t, des, 1)
                                'consegna in scatola
                                vecchie.att_scrivi_etich_mezzo_t("14 caramelle", tt(2), ".", 7, True)
                        End Select
                    Case Is > 1
                        vecchie.att_scrivi_etich_mezzo_t("14 caramelle", tt(2), ".", 7, True)

                End Select

            Case 6
                Select Case sotto_es
                    Case 1
                        Select Case GameEngine.memorizza(flag_inizio:=True)
                            Case "inizio"
                                'Consegna
                                Dim t As String
                                ' The closing step only shows the message and arms nothing,
                                ' because att_niente is called in both sub-step branches.
                                t = "Il problema  è finito, puoi procedere."
                                prep_cons.p_cons1(t)
                                attiva.att_niente()
                        End Select
                    Case Is > 1
                        attiva.att_niente()

                End Select
        End Select
    End Sub
    ''' <summary>
    ''' Luca's stickers problem, 27-7=20 then 20+10=30, using the same six-step layout as
    ''' esercizio01, which matches eserc(2)=6. The subtraction comes first here and the addition
    ''' second.
    ''' </summary>
    Private Sub esercizio02()

        Select Case ne
            Case 1
                Select Case sotto_es
                    Case 1
                        Select Case GameEngine.memorizza(flag_inizio:=True)
                            Case "inizio"
                                'Consegna
                                Dim t As String
                                Dim des As String
                                t = "Risolvi questo problema a due operazioni. Premi 'Continua' per cominciare."
                                des = ""
                                prep_cons.p_cons8(t, 80, 14, 12, 1, True, des, 3)

                                'RICHIEDI UNA CASELLA DI TESTO
                                prep_rtbox.p_rtb(120, 560, 0, 80, Color.Yellow, "probl_34", "f.i.n.e.36")

                                'RICHEDI LE ETICHETTE
                                prep_tx.p_t2_7({200}, {40}, {1, 1}, {350, 400}, {Color.White}, {"", ""}, 18)
                                ' The first sentence is for the result of the subtraction and the
                                ' second for the final total, matching the answers placed into
                                ' tt(1) and tt(2) at steps 4 and 5.
                                prep_tx.p_t_7({34}, {558}, {1, 1}, {520, 560}, {" A Luca restano ........",
                                                               " Alla fine, Luca avrà in tutto ........"}, 14, {Color.Yellow})

                                prep_la.p_l2_7({20}, {100}, {1, 1}, {330, 500}, {"Operazione", "Risposta"}, 10, {Color.LightCyan})

                                'Fine dell'esercizio
                                attiva.att_niente()

                        End Select
                    Case Is > 1
                        'Durante l'esercizio
                        attiva.att_niente()

                End Select

            Case 2
                Select Case sotto_es
                    Case 1
                        Select Case GameEngine.memorizza(flag_inizio:=True)
                            Case "inizio"
                                'Consegna
                                Dim t As String
                                t = "Scrivi nel primo cartellino bianco la prima operazione con il risultato e poi premi 'Invio'."
                                prep_cons.p_cons1(t)
                                ' Only "27-7=20" is accepted, because the order of a subtraction
                                ' is fixed.
                                attiva_scrivi.att_scrivi_etich_mult_t2_3({"27-7=20"}, 1, True)
                        End Select
                    Case Is > 1
                        attiva_scrivi.att_scrivi_etich_mult_t2_3({"27-7=20"}, 1, True)
                End Select
            Case 3
                Select Case sotto_es
                    Case 1
                        Select Case GameEngine.memorizza(flag_inizio:=True)
                            Case "inizio"
                                'Consegna
                                Dim t As String
                                t = "Scrivi nel secondo cartellino bianco la seconda operazione con il risultato e poi premi 'Invio'."
                                prep_cons.p_cons1(t)
                                ' Both orders of the addition are listed, and each gives 30, which
                                ' is the earlier 20 plus 10.
                                attiva_scrivi.att_scrivi_etich_mult_t2_3({"20+10=30", "10+20=30"}, 2, True)
                        End Select
                    Case Is > 1
                        attiva_scrivi.att_scrivi_etich_mult_t2_3({"20+10=30", "10+20=30"}, 1, True)
                End Select
            Case 4
                Select Case sotto_es
                    Case 1
                        Select Case GameEngine.memorizza(flag_inizio:=True)
                            Case "inizio"
                                'Consegna
                                Dim t As String
                                Dim des As String
                                t = "Completa il cartellino con la prima risposta."
                                des = "Completare la risposta digitando i caratteri appropriati. " &
                                       "Ogni errore di battitura viene registrato. Alla fine premere 'Invio'."
                                ' The call below expects "20 figurine", the result of 27-7, inside
                                ' tt(1), with "." after it.
                                prep_cons.p_cons3(t, des, 1)
                                'consegna in scatola
                                vecchie.att_scrivi_etich_mezzo_t("20 figurine", tt(1), ".", 7, True)

                        End Select
                    Case Is > 1
                        vecchie.att_scrivi_etich_mezzo_t("20 figurine", tt(1), ".", 7, True)

                End Select
            Case 5
                Select Case sotto_es
                    Case 1
                        Select Case GameEngine.memorizza(flag_inizio:=True)
                            Case "inizio"
                                'Consegna
                                Dim t As String
                                Dim des As String
                                t = "Completa il cartellino con la seconda risposta."
                                des = "Completare la risposta digitando i caratteri appropriati. " &
                                       "Ogni errore di battitura viene registrato. Alla fine premere 'Invio'."
                                ' The expected second answer is "30 figurine", which is 20+10,
                                ' inside tt(2).
                                prep_cons.p_cons3(t, des, 1)
                                'consegna in scatola
                                vecchie.att_scrivi_etich_mezzo_t("30 figurine", tt(2), ".", 7, True)
                        End Select
                    Case Is > 1
                        vecchie.att_scrivi_etich_mezzo_t("30 figurine", tt(2), ".", 7, True)

                End Select

            Case 6
                Select Case sotto_es
                    Case 1
                        Select Case GameEngine.memorizza(flag_inizio:=True)
                            Case "inizio"
                                'Consegna
                                Dim t As String

                                ' This is the last step of the problem, matching eserc(2)=6; it
                                ' only shows the closing message.
                                t = "Il problema  è finito, puoi procedere."
                                prep_cons.p_cons1(t)
                                attiva.att_niente()

                        End Select
                    Case Is > 1
                        attiva.att_niente()

                End Select

        End Select
    End Sub
    ''' <summary>
    ''' Train passengers problem, 352+227 then 579-165, in eight steps, which matches eserc(3)=8.
    ''' Each operation is first typed without its result, then worked on a digit grid. The next step
    ''' then hides the grid and writes the full operation into its white label.
    ''' </summary>
    Private Sub esercizio03()

        Select Case ne
            Case 1
                Select Case sotto_es
                    Case 1
                        Select Case GameEngine.memorizza(flag_inizio:=True)
                            Case "inizio"
                                'Consegna
                                Dim t As String
                                Dim des As String
                                t = "Risolvi questo problema a due operazioni. Premi 'Continua' per cominciare."
                                des = ""
                                prep_cons.p_cons8(t, 80, 14, 12, 1, True, des, 3)

                                'RICHIEDI UNA CASELLA DI TESTO
                                prep_rtbox.p_rtb(120, 560, 0, 80, Color.Yellow, "probl_35", "f.i.n.e.37")

                                'RICHEDI LE ETICHETTE
                                prep_tx.p_t2_7({200}, {40}, {1, 1}, {350, 400}, {Color.White}, {"", ""}, 18)
                                prep_tx.p_t_7({34}, {558}, {1, 1}, {520, 560}, {" In tutto su quel treno ci sono ........",
                                                               " Alla fine, sul treno restano ........"}, 14, {Color.Yellow})

                                ' The headers are plural here ("Operazioni", "Risposte"), while
                                ' esercizio01 and esercizio02 use singular ones; this changes only
                                ' the labels.
                                prep_la.p_l2_7({20}, {100}, {1, 1}, {330, 500}, {"Operazioni", "Risposte"}, 10, {Color.LightCyan})

                                'Fine dell'esercizio
                                attiva.att_niente()

                        End Select
                    Case Is > 1
                        'Durante l'esercizio
                        attiva.att_niente()

                End Select

            Case 2
                Select Case sotto_es
                    Case 1
                        Select Case GameEngine.memorizza(flag_inizio:=True)
                            Case "inizio"
                                'Consegna
                                Dim t As String
                                ' This time the instruction asks for the operation without its
                                ' result, because the result is worked out on the grid at step 3.
                                t = "Scrivi nel primo cartellino bianco la prima operazione senza il risultato e poi premi 'Invio'."
                                prep_cons.p_cons1(t)
                                ' Four strings are accepted: either addend order, each with or
                                ' without a trailing "=".
                                attiva_scrivi.att_scrivi_etich_mult_t2_3({"352+227", "352+227=", "227+352", "227+352="}, 1, True)
                        End Select
                    Case Is > 1
                        attiva_scrivi.att_scrivi_etich_mult_t2_3({"352+227", "352+227=", "227+352", "227+352="}, 1, True)
                End Select

            Case 3
                Select Case sotto_es
                    Case 1
                        Select Case GameEngine.memorizza(flag_inizio:=True)
                            Case "inizio"
                                'Consegna
                                Dim t As String
                                Dim des As String
                                t = "Esegui l'operazione sul quadrettato (leggi le spiegazioni a fianco)."
                                des = spieg_operaz
                                ' p_operaz places 3,5,2,+ in columns 2 to 5 of row 2 and 2,2,7,=
                                ' in the same columns of row 3. att_operaz then expects the result
                                ' in row 4, units first: 9 in column 4 (2+7), 7 in column 3 (5+2)
                                ' and 5 in column 2 (3+2), giving 579 with no carries.
                                prep_cons.p_cons3(t, des, 1)

                                'ricerca le caselle operazione vuote senza righe
                                prep_operaz.p_operaz(300, 300, 30, 30, 5, 5, {"3", "5", "2", "+", "2", "2", "7", "="},
                                                        {2, 3, 4, 5, 2, 3, 4, 5},
                                                        {2, 2, 2, 2, 3, 3, 3, 3},
                                                        {2}, {4}, {4}, 18, 1)
                                'inserisci le cifre nella griglia
                                attiva.att_operaz({"9", "7", "5"}, {4, 3, 2}, {4, 4, 4},
                                                    {0}, {"Scrivi il risultato"}, {0}, 5, 5, 1)
                        End Select
                    Case Is > 1
                        ' The re-armed grid check repeats the same digits and positions, and its
                        ' size arguments 5 and 5 match those given to p_operaz.
                        attiva.att_operaz({"9", "7", "5"}, {4, 3, 2}, {4, 4, 4},
                                        {0}, {"Scrivi il risultato"}, {0}, 5, 5, 1)
                End Select

            Case 4
                Select Case sotto_es
                    Case 1
                        Select Case GameEngine.memorizza(flag_inizio:=True)
                            ' Before the next label step, both loops hide op_t 1 to 30 and lin_t 1
                            ' to 10, and the cursor is hidden too. These controls are not rebuilt
                            ' until p_operaz runs again at step 5.
                            Case "inizio"

                                'elimina tutte le caselle e lo spuntino
                                For a = 1 To 30
                                    op_t(a).visible = False
                                Next
                                For a = 1 To 10
                                    lin_t(a).visible = False
                                Next
                                MainForm.curs.Visible = False

                                ' The student typed the first operation without a result, so the
                                ' code writes the complete line into the first white label, with
                                ' the 579 found on the grid.
                                t2_t(1).Text = "352 + 227 = 579"

                                'Consegna
                                Dim t As String
                                t = "Scrivi nel secondo cartellino bianco la seconda operazione senza il risultato e poi premi 'Invio'."
                                prep_cons.p_cons1(t)
                                ' Only the minuend-first forms are accepted, with or without "=",
                                ' and the result is left out again.
                                attiva_scrivi.att_scrivi_etich_mult_t2_3({"579-165", "579-165="}, 2, True)
                        End Select
                    Case Is > 1
                        attiva_scrivi.att_scrivi_etich_mult_t2_3({"579-165", "579-165="}, 1, True)
                End Select
            Case 5
                Select Case sotto_es
                    Case 1


                        Select Case GameEngine.memorizza(flag_inizio:=True)
                            Case "inizio"
                                'Consegna
                                Dim t As String
                                Dim des As String
                                t = "Esegui l'operazione sul quadrettato (leggi le spiegazioni a fianco)."
                                'spiegazioni di come si utilizza lo schede
                                des = spieg_operaz
                                ' The grid holds 5,7,9,- over 1,6,5,=, and the expected row-4
                                ' digits are 4 in column 4 (9-5), 1 in column 3 (7-6) and 4 in
                                ' column 2 (5-1), giving 414 with no borrowing. The size arguments
                                ' are 6 and 5 here, against 5 and 5 for the addition.
                                prep_cons.p_cons3(t, des, 1)

                                'ricerca le caselle operazione vuote senza righe
                                prep_operaz.p_operaz(300, 300, 30, 30, 6, 5, {"5", "7", "9", "-", "1", "6", "5", "="},
                                                        {2, 3, 4, 5, 2, 3, 4, 5},
                                                        {2, 2, 2, 2, 3, 3, 3, 3},
                                                        {2}, {4}, {4}, 18, 1)
                                'inserisci le cifre nella griglia
                                attiva.att_operaz({"4", "1", "4"}, {4, 3, 2},
                                                   {4, 4, 4},
                                                    {0}, {"Scrivi il risultato"}, {0}, 6, 5, 1)

                        End Select
                    Case Is > 1

                        ' The re-armed check keeps the same digits and the same size arguments, 6
                        ' and 5, as the p_operaz call at this step's start.
                        attiva.att_operaz({"4", "1", "4"}, {4, 3, 2}, {4, 4, 4},
                                        {0}, {"Scrivi il risultato"}, {0}, 6, 5, 1)
                End Select

            Case 6
                Select Case sotto_es
                    Case 1
                        Select Case GameEngine.memorizza(flag_inizio:=True)
                            ' The same hiding loops clear the subtraction grid and the cursor,
                            ' because the remaining steps only use labels.
                            Case "inizio"

                                For a = 1 To 30
                                    op_t(a).visible = False
                                Next
                                For a = 1 To 10
                                    lin_t(a).visible = False
                                Next
                                MainForm.curs.Visible = False

                                ' The second white label gets the full subtraction, with the 414
                                ' found on the grid at step 5.
                                t2_t(2).Text = "579 - 165 = 414"

                                Dim t As String
                                Dim des As String
                                t = "Completa il cartellino con la prima risposta."
                                des = "Completare la risposta digitando i caratteri appropriati. " &
                                       "Ogni errore di battitura viene registrato. Alla fine premere 'Invio'."
                                ' The first answer expected below is "579 persone", the total
                                ' after the addition, inside tt(1).
                                prep_cons.p_cons3(t, des, 1)
                                'consegna in scatola
                                vecchie.att_scrivi_etich_mezzo_t("579 persone", tt(1), ".", 7, True)

                        End Select
                    Case Is > 1
                        'consegna in scatola
                        vecchie.att_scrivi_etich_mezzo_t("579 persone", tt(1), ".", 7, True)

                End Select
            Case 7
                Select Case sotto_es
                    Case 1
                        Select Case GameEngine.memorizza(flag_inizio:=True)
                            Case "inizio"
                                'Consegna
                                Dim t As String
                                Dim des As String
                                t = "Completa il cartellino con la seconda risposta."
                                des = "Completare la risposta digitando i caratteri appropriati. " &
                                       "Ogni errore di battitura viene registrato. Alla fine premere 'Invio'."
                                ' The second answer is "414 persone", the result of 579-165,
                                ' inside tt(2).
                                prep_cons.p_cons3(t, des, 1)
                                'consegna in scatola
                                vecchie.att_scrivi_etich_mezzo_t("414 persone", tt(2), ".", 7, True)

                        End Select
                    Case Is > 1
                        'consegna in scatola
                        vecchie.att_scrivi_etich_mezzo_t("414 persone", tt(2), ".", 7, True)

                End Select

            Case 8
                Select Case sotto_es
                    Case 1
                        Select Case GameEngine.memorizza(flag_inizio:=True)
                            Case "inizio"
                                'Consegna
                                Dim t As String
                                ' The closing message comes at step 8, matching eserc(3)=8.
                                t = "Il problema  è finito, puoi procedere."
                                prep_cons.p_cons1(t)
                                attiva.att_niente()

                        End Select
                    Case Is > 1
                        attiva.att_niente()
                End Select
        End Select

    End Sub
    ''' <summary>
    ''' Euros problem, 98-32=66 then 66-23=43, using the same eight-step layout as esercizio03,
    ''' which matches eserc(4)=8. Both operations are two-digit subtractions, so each grid row uses
    ''' three columns instead of four.
    ''' </summary>
    Private Sub esercizio04()

        Select Case ne
            Case 1
                Select Case sotto_es
                    Case 1
                        Select Case GameEngine.memorizza(flag_inizio:=True)
                            Case "inizio"
                                'Consegna
                                Dim t As String
                                Dim des As String
                                t = "Risolvi questo problema a due operazioni. Premi 'Continua' per cominciare."
                                des = ""
                                prep_cons.p_cons8(t, 80, 14, 12, 1, True, des, 3)

                                'RICHIEDI UNA CASELLA DI TESTO
                                prep_rtbox.p_rtb(120, 560, 0, 80, Color.Yellow, "probl_36", "f.i.n.e.38")

                                'RICHEDI LE ETICHETTE
                                prep_tx.p_t2_7({200}, {40}, {1, 1}, {350, 400}, {Color.White}, {"", ""}, 18)
                                ' Both yellow sentences already end in "Euro.", and the answers
                                ' for steps 6 and 7 are checked inside tt(1) and tt(2).
                                prep_tx.p_t_7({34}, {558}, {1, 1}, {520, 560}, {" Dopo aver comperato lo zainetto gli rimangono ....... Euro.",
                                                               " Alla fine gli rimangono ....... Euro."}, 14, {Color.Yellow})

                                prep_la.p_l2_7({20}, {100}, {1, 1}, {330, 500}, {"Operazioni", "Risposte"}, 10, {Color.LightCyan})

                                'Fine dell'esercizio
                                attiva.att_niente()

                        End Select
                    Case Is > 1
                        'Durante l'esercizio
                        attiva.att_niente()

                End Select
            Case 2
                Select Case sotto_es
                    Case 1

                        Select Case GameEngine.memorizza(flag_inizio:=True)
                            Case "inizio"
                                'Consegna
                                Dim t As String
                                t = "Scrivi nel primo cartellino bianco la prima operazione senza il risultato e poi premi 'Invio'."
                                prep_cons.p_cons1(t)
                                ' Only the order 98-32 is accepted, with or without "=", and no
                                ' result.
                                attiva_scrivi.att_scrivi_etich_mult_t2_3({"98-32", "98-32="}, 1, True)

                        End Select
                    Case Is > 1
                        'Durante l'esercizio
                        attiva_scrivi.att_scrivi_etich_mult_t2_3({"98-32", "98-32="}, 1, True)
                End Select

            Case 3
                Select Case sotto_es
                    Case 1
                        Select Case GameEngine.memorizza(flag_inizio:=True)
                            Case "inizio"
                                'Consegna
                                Dim t As String
                                Dim des As String
                                t = "Esegui l'operazione sul quadrettato (leggi le spiegazioni a fianco)."
                                'spiegazioni di come si utilizza lo schede
                                des = spieg_operaz
                                ' The grid holds 9,8,- over 3,2,= in columns 2 to 4, and the
                                ' expected row-4 digits are 6 in column 3 (8-2) and 6 in column 2
                                ' (9-3), giving 66.
                                prep_cons.p_cons3(t, des, 1)

                                'ricerca le caselle operazione vuote senza righe
                                prep_operaz.p_operaz(300, 300, 30, 30, 6, 5, {"9", "8", "-", "3", "2", "="},
                                                        {2, 3, 4, 2, 3, 4},
                                                        {2, 2, 2, 3, 3, 3},
                                                        {2}, {4}, {3}, 18, 1)
                                'inserisci le cifre nella griglia
                                attiva.att_operaz({"6", "6"}, {3, 2},
                                                  {4, 4}, {0}, {"Scrivi il risultato"}, {0}, 6, 5, 1)

                        End Select
                    ' The re-armed check repeats the two expected digits and their column and row
                    ' positions unchanged.
                    Case Is > 1
                        'Durante l'esercizio

                        'inserisci le cifre nella griglia
                        attiva.att_operaz({"6", "6"}, {3, 2},
                                          {4, 4}, {0}, {"Scrivi il risultato"}, {0}, 6, 5, 1)

                End Select

            Case 4
                Select Case sotto_es
                    Case 1
                        Select Case GameEngine.memorizza(flag_inizio:=True)
                            ' The loops hide the grid controls and the cursor from step 3 before
                            ' the second operation is asked for.
                            Case "inizio"

                                'elimina tutte le caselle e lo spuntino
                                For a = 1 To 30
                                    op_t(a).visible = False
                                Next
                                For a = 1 To 10
                                    lin_t(a).visible = False
                                Next
                                MainForm.curs.Visible = False

                                ' The first white label gets the full subtraction, with the result
                                ' from the grid.
                                t2_t(1).Text = "98 - 32 = 66"

                                'Consegna
                                Dim t As String
                                t = "Scrivi nel secondo cartellino bianco la seconda operazione senza il risultato e poi premi 'Invio'."
                                prep_cons.p_cons1(t)
                                ' The second operation starts from the 66 just found, and again
                                ' only minuend-first forms are accepted.
                                attiva_scrivi.att_scrivi_etich_mult_t2_3({"66-23", "66-23="}, 2, True)

                        End Select
                    Case Is > 1
                        attiva_scrivi.att_scrivi_etich_mult_t2_3({"66-23", "66-23="}, 1, True)
                End Select
            Case 5
                Select Case sotto_es
                    Case 1
                        Select Case GameEngine.memorizza(flag_inizio:=True)
                            Case "inizio"
                                'Consegna
                                Dim t As String
                                Dim des As String
                                t = "Esegui l'operazione sul quadrettato (leggi le spiegazioni a fianco)."
                                'spiegazioni di come si utilizza lo schede
                                des = spieg_operaz
                                ' The grid holds 6,6,- over 2,3,=, and the expected digits are 3
                                ' in column 3 (6-3) and 4 in column 2 (6-2), giving 43.
                                prep_cons.p_cons3(t, des, 1)

                                'ricerca le caselle operazione vuote senza righe
                                prep_operaz.p_operaz(300, 300, 30, 30, 6, 5, {"6", "6", "-", "2", "3", "="},
                                                        {2, 3, 4, 2, 3, 4},
                                                        {2, 2, 2, 3, 3, 3},
                                                        {2}, {4}, {3}, 18, 1)
                                'inserisci le cifre nella griglia
                                attiva.att_operaz({"3", "4"}, {3, 2},
                                                  {4, 4}, {0}, {"Scrivi il risultato"}, {0}, 6, 5, 1)

                        End Select
                    Case Is > 1
                        'Durante l'esercizio

                        'inserisci le cifre nella griglia
                        attiva.att_operaz({"3", "4"}, {3, 2},
                                          {4, 4}, {0}, {"Scrivi il risultato"}, {0}, 6, 5, 1)

                End Select
            ' This step hides the second grid and writes the finished subtraction, then asks for
            ' the first answer sentence.
            Case 6
                Select Case sotto_es
                    Case 1
                        Select Case GameEngine.memorizza(flag_inizio:=True)
                            Case "inizio"

                                For a = 1 To 30
                                    op_t(a).visible = False
                                Next
                                For a = 1 To 10
                                    lin_t(a).visible = False
                                Next
                                MainForm.curs.Visible = False

                                t2_t(2).Text = "66 - 23 = 43"

                                'Consegna
                                Dim t As String
                                Dim des As String
                                t = "Completa il cartellino con la prima risposta."
                                des = "Completare la risposta digitando i caratteri appropriati. " &
                                       "Ogni errore di battitura viene registrato. Alla fine premere 'Invio'."
                                ' Here the answer text is only the number "66", and " Euro." is
                                ' passed as the third argument. The earlier problems instead put
                                ' the noun in the answer and pass ".".
                                prep_cons.p_cons3(t, des, 1)
                                'consegna in scatola
                                vecchie.att_scrivi_etich_mezzo_t("66", tt(1), " Euro.", 7, True)

                        End Select
                    Case Is > 1
                        'consegna in scatola
                        vecchie.att_scrivi_etich_mezzo_t("66", tt(1), " Euro.", 7, True)

                End Select
            Case 7
                Select Case sotto_es
                    Case 1
                        Select Case GameEngine.memorizza(flag_inizio:=True)
                            Case "inizio"
                                'Consegna
                                Dim t As String
                                Dim des As String
                                t = "Completa il cartellino con la seconda risposta."
                                des = "Completare la risposta digitando i caratteri appropriati. " &
                                       "Ogni errore di battitura viene registrato. Alla fine premere 'Invio'."
                                ' The second answer is "43", which is 66-23, inside tt(2), with
                                ' the same " Euro." third argument.
                                prep_cons.p_cons3(t, des, 1)
                                'consegna in scatola
                                vecchie.att_scrivi_etich_mezzo_t("43", tt(2), " Euro.", 7, True)

                        End Select
                    Case Is > 1
                        'consegna in scatola
                        vecchie.att_scrivi_etich_mezzo_t("43", tt(2), " Euro.", 7, True)
                End Select
            Case 8
                Select Case sotto_es
                    Case 1
                        Select Case GameEngine.memorizza(flag_inizio:=True)
                            Case "inizio"
                                'Consegna
                                Dim t As String
                                ' The closing step comes at step 8, matching eserc(4)=8.
                                t = "Il problema  è finito, puoi procedere."
                                prep_cons.p_cons1(t)
                                attiva.att_niente()

                        End Select
                    Case Is > 1
                        attiva.att_niente()

                End Select

        End Select

    End Sub
    ''' <summary>
    ''' The routines from here to esercizio12 have empty bodies, and prep_int gives each of
    ''' exercises 5 to 12 a step count of 0.
    ''' </summary>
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
    ''' <summary>
    ''' ritorno dispatches to this routine when esercx is 12, but the call draws nothing because the
    ''' body is empty.
    ''' </summary>
    Private Sub esercizio12()
    End Sub
    ''' <summary>
    ''' The two branches cover both values of MainForm.rit.Visible. When it is hidden, only the base
    ''' screen is built. When it is shown, n_intervento is reset and scarica_tutto runs before
    ''' ritorno, so it always acts before the current step is drawn again.
    ''' </summary>
    Public Sub inizio()

        If MainForm.rit.Visible = False Then
            ScreenSetup.p_schermo()
        ElseIf MainForm.rit.Visible = True Then
            n_intervento = 0
            GameEngine.scarica_tutto()
            ritorno()
        End If

    End Sub
    ''' <summary>
    ''' This routine sets the starting state that ritorno and the problem routines read. It runs
    ''' before the first step is shown and ends by calling ScreenSetup.prep_intervento.
    ''' </summary>
    Public Sub prep_int()

        'inizializza i problemi eseguiti
        eserc(1) = 6 : eserc(2) = 6
        eserc(3) = 8 : eserc(4) = 8
        eserc(5) = 0 : eserc(6) = 0
        eserc(7) = 0 : eserc(8) = 0
        eserc(9) = 0 : eserc(10) = 0
        eserc(11) = 0 : eserc(12) = 0

        ' The run starts at problem 1, step 1, sub-step 1. ult_eserc=4 is the last problem that
        ' has steps, and it feeds the counter in ritorno.
        ult_eserc = 4 : esercx = 1 : ne = 1 : sotto_es = 1
        sotto_sotto_es = 1
        ' numi is reset to 0 together with the step counters.
        numi = 0
        ScreenSetup.prep_intervento()

    End Sub

    ''' <summary>
    ''' This public wrapper lets code outside the module reach the private ritorno.
    ''' </summary>
    Public Sub ritorno_int()
        ritorno()
    End Sub
    Private Sub ritorno()

        ' The counter shows how many problems come after the current one, for example 4-1=3 on
        ' problem 1 and 0 on problem 4.
        MainForm.conta_es.text = ult_eserc - esercx

        ' Only esercx values from 1 to 4 draw a step. Values 5 to 11 match empty cases, 12 calls
        ' an empty routine, and any other value matches nothing.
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

            Case 6

            Case 7

            Case 8

            Case 9

            Case 10

            Case 11

            Case 12
                esercizio12()

        End Select

    End Sub
End Module
End Namespace
