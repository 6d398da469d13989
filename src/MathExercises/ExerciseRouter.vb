' Runs a fixed sequence of six one-operation word problems, each a sub whose body is chosen first
' by ne and then by sotto_es. prep_int fills the per-exercise table eserc, sets the last exercise
' number and resets the position counters. ritorno then updates the remaining-exercises counter
' and dispatches to the sub selected by esercx. Inside each exercise, a step's setup calls run
' only when memorizza returns "inizio"; when sotto_es is above 1, only the step's att_ call is
' repeated, without setup. inizio chooses between calling p_schermo and resuming through ritorno,
' depending on whether MainForm.rit is visible.
Namespace MathExercises
''' <summary>
''' Only inizio, prep_int and ritorno_int are Public; every esercizio sub is Private and, in this
''' module, is called only from ritorno.
''' </summary>
Module int36


    ''' <summary>
    ''' Word problem whose subtraction gives 5. Step 1 builds the screen, step 2 takes the written
    ''' operation, step 3 takes the completed answer, and step 4 closes. Its four ne cases match
    ''' eserc(1) = 4 set in prep_int.
    ''' </summary>
    Private Sub esercizio01()
        ' Each Case value of ne is one step; a value outside 1 to 4 matches no case, so the call
        ' does nothing.
        Select Case ne
            Case 1
                ' Within a step, sotto_es 1 runs the setup. Any larger value repeats only the att_
                ' call, so the setup is not redone. Zero or negative values match no case.
                Select Case sotto_es
                    Case 1
                        ' memorizza is called with only its twelfth argument set, to True. Setup
                        ' runs only when the result is "inizio"; any other string skips the whole
                        ' block, including the att_ call.
                        Select Case memorizza(, , , , , , , , , , , True)
                            Case "inizio"

                                ' Setup order for step 1 is: the instruction text, the problem
                                ' text box with its two string identifiers, an empty white label,
                                ' the yellow sentence with a dotted gap, and then the two cyan
                                ' captions.
                                p_cons8("Risolvi questo problema scrivendo l'operazione e completando la risposta. Per cominciare premi il pusante 'Continua' o il tasto 'Invio'.", 80, 14, 12, 1, True, "", 3)
                                p_rtb(120, 560, 0, 80, Color.Yellow, "probl_37", "f.i.n.e.39")
                                p_t2_7({200}, {40}, {1}, {450}, {Color.White}, {""}, 18)
                                ' The text after the dotted gap, " automobiline.", is the same
                                ' suffix passed in step 3, and "5" there is the result of step 2's
                                ' operation.
                                p_t_7({30}, {558}, {1}, {560}, {" Per averne tante come Luca, Paolo deve procurarsi ....... automobiline."}, 10, {Color.Yellow})
                                p_l2_7({20}, {100}, {1, 1}, {430, 540}, {"Operazione", "Risposta"}, 10, {Color.LightCyan})
                                ' Step 1 passes no expected text and ends with att_niente, unlike
                                ' steps 2 and 3.
                                att_niente()
                        End Select
                    Case Is > 1
                        att_niente()
                End Select
            Case 2
                Select Case sotto_es
                    Case 1
                        Select Case memorizza(, , , , , , , , , , , True)
                            Case "inizio"
                                p_cons1("Scrivi nel cartellino l'operazione e poi premi 'Invio'.")
                                ' Both expected strings are the same for this subtraction, whereas
                                ' esercizio02 lists both operand orders of its addition. The
                                ' second argument is 1 in every exercise.
                                att_scrivi_etich_mult_t2_2({"15-10=5", "15-10=5"}, 1)
                        End Select
                    Case Is > 1
                        att_scrivi_etich_mult_t2_2({"15-10=5", "15-10=5"}, 1)
                End Select
            Case 3
                Select Case sotto_es
                    Case 1
                        Select Case memorizza(, , , , , , , , , , , True)
                            Case "inizio"
                                p_cons3("Completa il cartellino con la risposta.", "Completare la risposta digitando i caratteri appropriati. Ogni errore di battitura viene registrato. Alla fine premere 'Invio'.", 1)
                                ' The expected "5" equals the result of 15-10 from step 2. Keep
                                ' it, the step-2 strings and the step-1 sentence consistent when
                                ' editing the problem.
                                att_scrivi_etich_mezzo_t("5", tt(1), " automobiline.", 7, False)
                        End Select
                    Case Is > 1
                        att_scrivi_etich_mezzo_t("5", tt(1), " automobiline.", 7, False)
                End Select
            Case 4
                Select Case sotto_es
                    Case 1
                        Select Case memorizza(, , , , , , , , , , , True)
                            Case "inizio"
                                ' The last step shows a closing message; ne has no case 5 here, in
                                ' line with eserc(1) = 4.
                                p_cons1("Il problema  è finito, puoi procedere.")
                                att_niente()
                        End Select
                    Case Is > 1
                        att_niente()
                End Select
        End Select

    End Sub

    ''' <summary>
    ''' Same four-step layout as esercizio01, here with an addition whose result is 20. Only the
    ''' problem identifiers, the sentence, its numeric argument 13 and the expected strings differ.
    ''' </summary>
    Private Sub esercizio02()
        Select Case ne
            Case 1
                Select Case sotto_es
                    Case 1
                        Select Case memorizza(, , , , , , , , , , , True)
                            Case "inizio"
                                p_cons8("Risolvi questo problema scrivendo l'operazione e completando la risposta. Per cominciare premi il pusante 'Continua' o il tasto 'Invio'.", 80, 14, 12, 1, True, "", 3)
                                p_rtb(120, 560, 0, 80, Color.Yellow, "probl_38", "f.i.n.e.40")
                                p_t2_7({200}, {40}, {1}, {450}, {Color.White}, {""}, 18)
                                p_t_7({30}, {558}, {1}, {560}, {" In tutto, Giovanni ha ....... figurine."}, 13, {Color.Yellow})
                                p_l2_7({20}, {100}, {1, 1}, {430, 540}, {"Operazione", "Risposta"}, 10, {Color.LightCyan})
                                att_niente()
                        End Select
                    Case Is > 1
                        att_niente()
                End Select
            Case 2
                Select Case sotto_es
                    Case 1
                        Select Case memorizza(, , , , , , , , , , , True)
                            Case "inizio"
                                p_cons1("Scrivi nel cartellino l'operazione e poi premi 'Invio'.")
                                ' Both operand orders, 12+8 and 8+12, are listed, each with the
                                ' result 20.
                                att_scrivi_etich_mult_t2_2({"12+8=20", "8+12=20"}, 1)
                        End Select
                    Case Is > 1
                        att_scrivi_etich_mult_t2_2({"12+8=20", "8+12=20"}, 1)
                End Select
            Case 3
                Select Case sotto_es
                    Case 1
                        Select Case memorizza(, , , , , , , , , , , True)
                            Case "inizio"
                                p_cons3("Completa il cartellino con la risposta.", "Completare la risposta digitando i caratteri appropriati. Ogni errore di battitura viene registrato. Alla fine premere 'Invio'.", 1)
                                ' "20" matches the result in both step-2 strings, and " figurine."
                                ' matches the end of the step-1 sentence.
                                att_scrivi_etich_mezzo_t("20", tt(1), " figurine.", 7, False)
                        End Select
                    Case Is > 1
                        att_scrivi_etich_mezzo_t("20", tt(1), " figurine.", 7, False)
                End Select
            Case 4
                Select Case sotto_es
                    Case 1
                        Select Case memorizza(, , , , , , , , , , , True)
                            Case "inizio"
                                p_cons1("Il problema  è finito, puoi procedere.")
                                att_niente()
                        End Select
                    Case Is > 1
                        att_niente()

                End Select
        End Select

    End Sub

    ''' <summary>
    ''' Four-step problem with the subtraction 16-12=4. The step-3 suffix is only a full stop
    ''' because the sentence ends right after its dotted gap.
    ''' </summary>
    Private Sub esercizio03()
        Select Case ne
            Case 1
                Select Case sotto_es
                    Case 1
                        Select Case memorizza(, , , , , , , , , , , True)
                            Case "inizio"
                                p_cons8("Risolvi questo problema scrivendo l'operazione e completando la risposta. Per cominciare premi il pusante 'Continua' o il tasto 'Invio'.", 80, 14, 12, 1, True, "", 3)
                                p_rtb(120, 560, 0, 80, Color.Yellow, "probl_39", "f.i.n.e.41")
                                p_t2_7({200}, {40}, {1}, {450}, {Color.White}, {""}, 18)
                                p_t_7({30}, {558}, {1}, {560}, {" I posti che rimangono liberi sono ........"}, 13, {Color.Yellow})
                                p_l2_7({20}, {100}, {1, 1}, {430, 540}, {"Operazione", "Risposta"}, 10, {Color.LightCyan})
                                att_niente()
                        End Select
                    Case Is > 1
                        att_niente()
                End Select
            Case 2
                Select Case sotto_es
                    Case 1
                        Select Case memorizza(, , , , , , , , , , , True)
                            Case "inizio"
                                p_cons1("Scrivi nel cartellino l'operazione e poi premi 'Invio'.")
                                ' Both entries are "16-12=4", the same pattern as esercizio01.
                                att_scrivi_etich_mult_t2_2({"16-12=4", "16-12=4"}, 1)
                        End Select
                    Case Is > 1
                        att_scrivi_etich_mult_t2_2({"16-12=4", "16-12=4"}, 1)
                End Select
            Case 3
                Select Case sotto_es
                    Case 1
                        Select Case memorizza(, , , , , , , , , , , True)
                            Case "inizio"
                                p_cons3("Completa il cartellino con la risposta.", "Completare la risposta digitando i caratteri appropriati. Ogni errore di battitura viene registrato. Alla fine premere 'Invio'.", 1)
                                att_scrivi_etich_mezzo_t("4", tt(1), ".", 7, False)
                        End Select
                    Case Is > 1
                        att_scrivi_etich_mezzo_t("4", tt(1), ".", 7, False)
                End Select
            Case 4
                Select Case sotto_es
                    Case 1
                        Select Case memorizza(, , , , , , , , , , , True)
                            Case "inizio"
                                p_cons1("Il problema  è finito, puoi procedere.")
                                att_niente()
                        End Select
                    Case Is > 1
                        att_niente()

                End Select
        End Select

    End Sub
    ''' <summary>
    ''' Four-step problem with the subtraction 15-9=6. The text box identifier "f.i.n.e.41bis" is
    ''' distinct from esercizio03's "f.i.n.e.41".
    ''' </summary>
    Private Sub esercizio04()
        Select Case ne
            Case 1
                Select Case sotto_es
                    Case 1
                        Select Case memorizza(, , , , , , , , , , , True)
                            Case "inizio"
                                p_cons8("Risolvi questo problema scrivendo l'operazione e completando la risposta. Per cominciare premi il pusante 'Continua' o il tasto 'Invio'.", 80, 14, 12, 1, True, "", 3)
                                p_rtb(120, 560, 0, 80, Color.Yellow, "probl_40", "f.i.n.e.41bis")
                                p_t2_7({200}, {40}, {1}, {450}, {Color.White}, {""}, 18)
                                ' The part after the gap, " anni più vecchio di Sara.", is
                                ' repeated verbatim as the suffix in step 3.
                                p_t_7({30}, {558}, {1}, {560}, {" Mauro è ....... anni più vecchio di Sara."}, 13, {Color.Yellow})
                                p_l2_7({20}, {100}, {1, 1}, {430, 540}, {"Operazione", "Risposta"}, 10, {Color.LightCyan})
                                att_niente()
                        End Select
                    Case Is > 1
                        att_niente()
                End Select
            Case 2
                Select Case sotto_es
                    Case 1
                        Select Case memorizza(, , , , , , , , , , , True)
                            Case "inizio"
                                p_cons1("Scrivi nel cartellino l'operazione e poi premi 'Invio'.")
                                ' Same string twice, as with the other subtractions.
                                att_scrivi_etich_mult_t2_2({"15-9=6", "15-9=6"}, 1)
                        End Select
                    Case Is > 1
                        att_scrivi_etich_mult_t2_2({"15-9=6", "15-9=6"}, 1)
                End Select
            Case 3
                Select Case sotto_es
                    Case 1
                        Select Case memorizza(, , , , , , , , , , , True)
                            Case "inizio"
                                p_cons3("Completa il cartellino con la risposta.", "Completare la risposta digitando i caratteri appropriati. Ogni errore di battitura viene registrato. Alla fine premere 'Invio'.", 1)
                                att_scrivi_etich_mezzo_t("6", tt(1), " anni più vecchio di Sara.", 7, False)
                        End Select
                    Case Is > 1
                        att_scrivi_etich_mezzo_t("6", tt(1), " anni più vecchio di Sara.", 7, False)
                End Select
            Case 4
                Select Case sotto_es
                    Case 1
                        Select Case memorizza(, , , , , , , , , , , True)
                            Case "inizio"
                                p_cons1("Il problema  è finito, puoi procedere.")
                                att_niente()
                        End Select
                    Case Is > 1
                        att_niente()

                End Select
        End Select

    End Sub
    ''' <summary>
    ''' Five-step problem: the operation is written without its result, then worked on the grid,
    ''' then the answer is completed. The five ne cases match eserc(5) = 5.
    ''' </summary>
    Private Sub esercizio05()
        Select Case ne
            Case 1
                Select Case sotto_es
                    Case 1
                        Select Case memorizza(, , , , , , , , , , , True)
                            Case "inizio"
                                ' Shorter instruction than in exercises 1 to 4, with a second
                                ' numeric argument of 18 instead of 14.
                                p_cons8("Risolvi questo problema ad un'operazione. Premi 'Continua' per incominciare.", 80, 18, 12, 1, True, "", 3)
                                p_rtb(120, 560, 0, 80, Color.Yellow, "probl_41", "f.i.n.e.42")
                                p_t2_7({200}, {40}, {1}, {450}, {Color.White}, {""}, 18)
                                p_t_7({30}, {558}, {1}, {560}, {" In tutto ci sono ........"}, 18, {Color.Yellow})
                                p_l2_7({20}, {100}, {1, 1}, {430, 540}, {"Operazione", "Risposta"}, 10, {Color.LightCyan})
                                att_niente()
                        End Select
                    Case Is > 1
                        att_niente()
                End Select
            Case 2
                Select Case sotto_es
                    Case 1
                        Select Case memorizza(, , , , , , , , , , , True)
                            Case "inizio"
                                p_cons1("Scrivi nel cartellino bianco l'operazione senza risultato e poi premi 'Invio'.")
                                ' The expected strings are the operation without its result, once
                                ' bare and once with a trailing equals sign.
                                att_scrivi_etich_mult_t2_2({"58+34", "58+34="}, 1)
                        End Select
                    Case Is > 1
                        att_scrivi_etich_mult_t2_2({"58+34", "58+34="}, 1)
                End Select
            Case 3
                Select Case sotto_es
                    Case 1
                        Select Case memorizza(, , , , , , , , , , , True)
                            Case "inizio"
                                ' The second text passed is spieg_operaz rather than a literal, as
                                ' it is in the other steps.
                                p_cons3("Esegui l'operazione sul quadrettato (leggi le spiegazioni a fianco).", spieg_operaz, 1)
                                ' Six empty cells are prepared. Their column list {2,3,4,2,3,4}
                                ' and row list {2,2,2,3,3,3} are the same as the first six
                                ' positions passed to att_operaz_2 below.
                                p_operaz(400, 400, 30, 30, 5, 5, {"", "", "", "", "", ""}, {2, 3, 4, 2, 3, 4}, {2, 2, 2, 3, 3, 3}, {2}, {4}, {3}, 18, 0)
                                ' Layout for 58+34: row 2 holds 5, 8, + in columns 2 to 4, and row
                                ' 3 holds 3, 4, =. Row 4 gets "2" at column 3 listed before "9" at
                                ' column 2, so the units digit comes first in the arrays and the
                                ' row reads 92 from left to right.
                                att_operaz_2({"5", "8", "+", "3", "4", "=", "2", "9"}, {2, 3, 4, 2, 3, 4, 3, 2}, {2, 2, 2, 3, 3, 3, 4, 4}, {6}, New Object() {"Scrivi il risultato"}, {0}, 5, 5, 0)

                        End Select
                    ' Later sub-steps repeat att_operaz_2 with exactly the same arrays, so any
                    ' change to the layout in the setup call must be copied here.
                    Case Is > 1
                        att_operaz_2({"5", "8", "+", "3", "4", "=", "2", "9"}, {2, 3, 4, 2, 3, 4, 3, 2}, {2, 2, 2, 3, 3, 3, 4, 4}, {6}, New Object() {"Scrivi il risultato"}, {0}, 5, 5, 0)

                End Select
            Case 4
                Select Case sotto_es
                    Case 1
                        Select Case memorizza(, , , , , , , , , , , True)
                            Case "inizio"
                                ' Hides the grid items before the answer step: op_t 1 to 30 and
                                ' lin_t 1 to 10 are accessed by index, so those arrays need at
                                ' least those entries.
                                For a = 1 To 30
                                    op_t(a).visible = False
                                Next a
                                For a = 1 To 10
                                    lin_t(a).visible = False
                                Next a
                                ' The curs control on MainForm is hidden as well, and the first
                                ' t2_t label gets the full operation with its result, spaced out.
                                MainForm.curs.Visible = False
                                t2_t(1).Text = "58 + 34 = 92"
                                p_cons3("Completa il cartellino con la risposta.", "Completare la risposta digitando i caratteri appropriati. Ogni errore di battitura viene registrato. Alla fine premere 'Invio'.", 1)
                                ' Uses the _5 variant with index 1 instead of tt(1), and True as
                                ' the last argument. The expected "92 fiori" carries the unit
                                ' word, with only "." after it.
                                att_scrivi_etich_mezzo_t_5("92 fiori", 1, ".", 7, True)
                        End Select
                    ' On repeat, no hiding and no label update happen; the changes made at
                    ' sotto_es 1 stay as they are.
                    Case Is > 1
                        att_scrivi_etich_mezzo_t_5("92 fiori", 1, ".", 7, True)
                End Select
            Case 5
                Select Case sotto_es
                    Case 1
                        Select Case memorizza(, , , , , , , , , , , True)
                            Case "inizio"
                                p_cons1("Il problema  è finito, puoi procedere.")
                                att_niente()
                        End Select
                    Case Is > 1
                        att_niente()

                End Select
        End Select

    End Sub
    ''' <summary>
    ''' Same five-step layout as esercizio05, here for the subtraction 76-43=33.
    ''' </summary>
    Private Sub esercizio06()
        Select Case ne
            Case 1
                Select Case sotto_es
                    Case 1
                        Select Case memorizza(, , , , , , , , , , , True)
                            Case "inizio"
                                p_cons8("Risolvi questo problema ad un'operazione. Premi 'Continua' per incominciare.", 80, 18, 12, 1, True, "", 3)
                                p_rtb(120, 560, 0, 80, Color.Yellow, "probl_42", "f.i.n.e.43")
                                p_t2_7({200}, {40}, {1}, {450}, {Color.White}, {""}, 18)
                                p_t_7({30}, {558}, {1}, {560}, {" Se ne vuole avere tante come Luca, Mario deve procurarsi ancora ........"}, 10, {Color.Yellow})
                                p_l2_7({20}, {100}, {1, 1}, {430, 540}, {"Operazione", "Risposta"}, 10, {Color.LightCyan})
                                att_niente()
                        End Select
                    Case Is > 1
                        att_niente()
                End Select
            Case 2
                Select Case sotto_es
                    Case 1
                        Select Case memorizza(, , , , , , , , , , , True)
                            Case "inizio"
                                p_cons1("Scrivi nel cartellino bianco l'operazione senza risultato e poi premi 'Invio'.")
                                ' The operation without its result, bare and with a trailing
                                ' equals sign, as in esercizio05.
                                att_scrivi_etich_mult_t2_2({"76-43", "76-43="}, 1)
                        End Select
                    Case Is > 1
                        att_scrivi_etich_mult_t2_2({"76-43", "76-43="}, 1)
                End Select
            Case 3
                Select Case sotto_es
                    Case 1
                        Select Case memorizza(, , , , , , , , , , , True)
                            Case "inizio"
                                p_cons3("Esegui l'operazione sul quadrettato (leggi le spiegazioni a fianco).", spieg_operaz, 1)
                                p_operaz(400, 400, 30, 30, 5, 5, {"", "", "", "", "", ""}, {2, 3, 4, 2, 3, 4}, {2, 2, 2, 3, 3, 3}, {2}, {4}, {3}, 18, 0)
                                ' Same positions as esercizio05. The result digits "3" and "3" go
                                ' to columns 3 then 2 of row 4, reading 33.
                                att_operaz_2({"7", "6", "-", "4", "3", "=", "3", "3"}, {2, 3, 4, 2, 3, 4, 3, 2}, {2, 2, 2, 3, 3, 3, 4, 4}, {6}, New Object() {"Scrivi il risultato"}, {0}, 5, 5, 0)

                        End Select
                    Case Is > 1
                        att_operaz_2({"7", "6", "-", "4", "3", "=", "3", "3"}, {2, 3, 4, 2, 3, 4, 3, 2}, {2, 2, 2, 3, 3, 3, 4, 4}, {6}, New Object() {"Scrivi il risultato"}, {0}, 5, 5, 0)

                End Select
            Case 4
                Select Case sotto_es
                    Case 1
                        Select Case memorizza(, , , , , , , , , , , True)
                            Case "inizio"
                                For a = 1 To 30
                                    op_t(a).visible = False
                                Next a
                                For a = 1 To 10
                                    lin_t(a).visible = False
                                Next a
                                MainForm.curs.Visible = False
                                ' The label now shows the finished subtraction, 76 - 43 = 33, in
                                ' spaced form.
                                t2_t(1).Text = "76 - 43 = 33"
                                p_cons3("Completa il cartellino con la risposta.", "Completare la risposta digitando i caratteri appropriati. Ogni errore di battitura viene registrato. Alla fine premere 'Invio'.", 1)
                                ' The expected "33 figurine" includes the unit word, and "." is
                                ' the only suffix.
                                att_scrivi_etich_mezzo_t_5("33 figurine", 1, ".", 7, True)
                        End Select
                    Case Is > 1
                        att_scrivi_etich_mezzo_t_5("33 figurine", 1, ".", 7, True)
                End Select
            Case 5
                Select Case sotto_es
                    Case 1
                        Select Case memorizza(, , , , , , , , , , , True)
                            Case "inizio"
                                p_cons1("Il problema  è finito, puoi procedere.")
                                att_niente()
                        End Select
                    Case Is > 1
                        att_niente()
                End Select
        End Select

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


    ''' <summary>
    ''' Entry point: the visibility of MainForm.rit decides which branch runs.
    ''' </summary>
    Public Sub inizio()
        With MainForm.rit
            ' When rit is hidden, only p_schermo runs; no counter is reset and no exercise sub is
            ' called from this branch.
            If .Visible = False Then  'il programma viene inizializzato
                p_schermo()
            Else
                ' When rit is visible, n_intervento is reset to 0 and scarica_tutto runs before
                ' ritorno, so the current exercise sub is called only after both.
                If .Visible = True Then 'dopo l'inizializzazione viene dato il contnuo ad esercizio con un nuovo intervento
                    n_intervento = 0
                    scarica_tutto()
                    ritorno()
                End If
            End If
        End With

    End Sub
    ''' <summary>
    ''' Must run before ritorno, since it sets the table, the last exercise number and the starting
    ''' position that the dispatcher and the exercise subs read.
    ''' </summary>
    Public Sub prep_int()
        ' Each value equals the number of ne cases in the matching sub: four for esercizio01 to 04
        ' and five for 05 and 06. Entries 7 to 12 are zero.
        eserc(1) = 4 : eserc(2) = 4 : eserc(3) = 4 : eserc(4) = 4 : eserc(5) = 5
        eserc(6) = 5 : eserc(7) = 0 : eserc(8) = 0 : eserc(9) = 0 : eserc(10) = 0
        eserc(11) = 0 : eserc(12) = 0
        ' With ult_eserc = 6 and esercx = 1, ritorno first shows 6 - 1 = 5.
        ult_eserc = 6
        esercx = 1
        ' The position starts at step 1, sub-step 1; sotto_sotto_es is also set to 1 and numi to
        ' 0.
        ne = 1 : sotto_es = 1 : sotto_sotto_es = 1 : numi = 0
        ' ScreenSetup.prep_intervento is called last, after every counter above has its starting
        ' value.
        ScreenSetup.prep_intervento()
    End Sub
    ''' <summary>
    ''' Public wrapper that lets callers outside the module reach the private dispatcher.
    ''' </summary>
    Public Sub ritorno_int()
        ritorno()
    End Sub
    ''' <summary>
    ''' Routes the current state to one exercise sub, which then picks its step from ne and
    ''' sotto_es.
    ''' </summary>
    Private Sub ritorno()
        ' Shows how many exercises follow the current one: with ult_eserc 6, esercx 1 gives 5 and
        ' esercx 6 gives 0. The integer result is assigned to the text.
        MainForm.conta_es.text = ult_eserc - esercx

        ' esercx values 1 to 12 each map to the sub with that number. Any other value calls
        ' nothing, though the counter above is still updated.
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
