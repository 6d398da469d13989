' Runs a set of card and statement exercises about certain, possible and impossible events. Each
' exercise is a private routine that branches first on ne and then on sotto_es. prep_int fills the
' per-exercise step counts and resets those counters plus esercx before handing off to
' prep_intervento. ritorno then dispatches to the routine chosen by esercx, and inizio and
' ritorno_int are the public ways back into it. Within a step, sub-step 1 builds the screen only
' when memorizza returns "inizio", while later sub-steps just repeat the call that waits for the
' user.
Namespace MathExercises
Module int45
    ''' <summary>
    ''' Three steps on ne, matching eserc(1) = 3 in prep_int. Step 1 deals four cards and waits for
    ''' the shuffle. Step 2 asks a three-choice question. Step 3 waits for every card to be turned.
    ''' </summary>
    Private Sub esercizio01()

        Select Case (ne)
            Case 1
                Select Case (sotto_es)
                    Case 1

                        ' Setup runs only when memorizza returns "inizio"; any other return value
                        ' leaves this sub-step without drawing anything.
                        Select Case memorizza(, , , , , , , , , , , True)
                            Case "inizio"
                                p_cons8("Osserva quanti sono gli assi di picche e gli assi di cuori, poi mescola e distribuisci le carte coperte premendo il tasto 'Invio'.", 90, 14, 12, 6, True, "", 0)
                                p_carte(20, 300, 1.2, 4, 1, 120, 400, {82, 83, 84, 85})
                                ' The second array is a fixed reordering of positions 1 to 4 (here
                                ' simply reversed), written out in the code rather than produced
                                ' at run time.
                                att_mesc_carte({1, 2, 3, 4}, {4, 3, 2, 1}, True)
                        End Select
                    ' For sotto_es above 1 the drawing is skipped and only the waiting call is
                    ' repeated, with the same arguments as in sub-step 1, so both copies must be
                    ' edited together.
                    Case Is > 1
                        att_mesc_carte({1, 2, 3, 4}, {4, 3, 2, 1}, True)
                End Select
            Case 2
                Select Case (sotto_es)
                    Case 1

                        Select Case memorizza(, , , , , , , , , , , True)
                            Case "inizio"
                                p_cons8("Queste sono le stesse carte di prima, rimescolate e coperte. Girando una sola carta si troverà l'asso di cuori? Scegli la giusta risposta.", 90, 14, 12, 6, True, "", 3)
                                ' The trailing 1, 3 given to both position helpers matches the
                                ' three labels. The same label list is reused on the question step
                                ' of exercises 2 to 4.
                                p_c_6({60}, {180}, calc_posx(5, 180, 1, 3), calc_posy(530, 60, 1, 3), 18, {"E' possibile", "E' impossibile", "E' certo"})
                                ' Read against the label list above, 1 is the first entry, "E'
                                ' possibile". Exercise 3 passes 3 ("E' certo") and exercise 4
                                ' passes 2 ("E' impossibile") with the same list, so reordering
                                ' the labels would shift these numbers.
                                att_risposta_c(1, True)
                        End Select
                    Case Is > 1
                        att_risposta_c(1, True)
                End Select
            Case 3
                Select Case (sotto_es)
                    Case 1

                        Select Case memorizza(, , , , , , , , , , , True)
                            Case "inizio"
                                p_cons8("Ora gira tutte le carte facendo clic su ognuna di esse.", 90, 14, 12, 6, True, "", 0)
                                att_gira_carte({1, 2, 3, 4}, True)
                        End Select
                    Case Is > 1
                        att_gira_carte({1, 2, 3, 4}, True)
                End Select
        End Select

    End Sub

    ''' <summary>
    ''' Same three-step flow and step count as exercise 1, using the same four card codes. Only the
    ''' fixed shuffle order and the question text differ.
    ''' </summary>
    Private Sub esercizio02()
        Select Case (ne)
            Case 1
                Select Case (sotto_es)
                    Case 1

                        Select Case memorizza(, , , , , , , , , , , True)
                            Case "inizio"
                                p_cons8("Osserva le stesse carte di prima e poi mescolale con il tasto 'Invio'.", 90, 14, 12, 6, True, "", 0)
                                p_carte(20, 300, 1.2, 4, 1, 120, 400, {82, 83, 84, 85})
                                ' {2, 4, 3, 1} uses each position from 1 to 4 exactly once, as
                                ' every order passed here does.
                                att_mesc_carte({1, 2, 3, 4}, {2, 4, 3, 1}, True)
                        End Select
                    Case Is > 1
                        att_mesc_carte({1, 2, 3, 4}, {2, 4, 3, 1}, True)
                End Select
            Case 2
                Select Case (sotto_es)
                    Case 1

                        Select Case memorizza(, , , , , , , , , , , True)
                            Case "inizio"
                                p_cons8("Girando una sola carta si troverà l'asso di piccche? Scegli la giusta risposta.", 90, 14, 12, 6, True, "", 3)
                                p_c_6({60}, {180}, calc_posx(5, 180, 1, 3), calc_posy(530, 60, 1, 3), 18, {"E' possibile", "E' impossibile", "E' certo"})
                                att_risposta_c(1, True)
                        End Select
                    Case Is > 1
                        ' Repeats the expected answer 1 from the setup branch; the two values have
                        ' to stay equal.
                        att_risposta_c(1, True)
                End Select
            Case 3
                Select Case (sotto_es)
                    Case 1

                        Select Case memorizza(, , , , , , , , , , , True)
                            Case "inizio"
                                p_cons8("Ora gira tutte le carte facendo clic su ognuna di esse.", 90, 14, 12, 6, True, "", 0)
                                att_gira_carte({1, 2, 3, 4}, True)
                        End Select
                    Case Is > 1
                        att_gira_carte({1, 2, 3, 4}, True)
                End Select
        End Select

    End Sub

    ''' <summary>
    ''' Same three-step flow as exercise 1, with the shuffle order {3, 2, 1, 4} and a question whose
    ''' expected choice is the third label.
    ''' </summary>
    Private Sub esercizio03()
        Select Case (ne)
            Case 1
                Select Case (sotto_es)
                    Case 1

                        Select Case memorizza(, , , , , , , , , , , True)
                            Case "inizio"
                                p_cons8("Mescola con il tasto 'Invio'.", 90, 14, 12, 6, True, "", 0)
                                p_carte(20, 300, 1.2, 4, 1, 120, 400, {82, 83, 84, 85})
                                att_mesc_carte({1, 2, 3, 4}, {3, 2, 1, 4}, True)
                        End Select
                    Case Is > 1
                        att_mesc_carte({1, 2, 3, 4}, {3, 2, 1, 4}, True)
                End Select
            Case 2
                Select Case (sotto_es)
                    Case 1

                        Select Case memorizza(, , , , , , , , , , , True)
                            Case "inizio"
                                p_cons8("Girando una sola carta si troverà un asso qualsiasi? Scegli la giusta risposta.", 90, 14, 12, 6, True, "", 3)
                                p_c_6({60}, {180}, calc_posx(5, 180, 1, 3), calc_posy(530, 60, 1, 3), 18, {"E' possibile", "E' impossibile", "E' certo"})
                                ' 3 counts to the third label, "E' certo", in the list passed just
                                ' above.
                                att_risposta_c(3, True)
                        End Select
                    Case Is > 1
                        att_risposta_c(3, True)
                End Select
            Case 3
                Select Case (sotto_es)
                    Case 1

                        Select Case memorizza(, , , , , , , , , , , True)
                            Case "inizio"
                                p_cons8("Ora gira tutte le carte facendo clic su ognuna di esse.", 90, 14, 12, 6, True, "", 0)
                                att_gira_carte({1, 2, 3, 4}, True)
                        End Select
                    Case Is > 1
                        att_gira_carte({1, 2, 3, 4}, True)
                End Select
        End Select

    End Sub

    ''' <summary>
    ''' Repeats exercise 3 card for card, including the order {3, 2, 1, 4}; only the question and
    ''' the expected choice change.
    ''' </summary>
    Private Sub esercizio04()
        Select Case (ne)
            Case 1
                Select Case (sotto_es)
                    Case 1

                        Select Case memorizza(, , , , , , , , , , , True)
                            Case "inizio"
                                p_cons8("Mescola con il tasto 'Invio'.", 90, 14, 12, 6, True, "", 0)
                                p_carte(20, 300, 1.2, 4, 1, 120, 400, {82, 83, 84, 85})
                                att_mesc_carte({1, 2, 3, 4}, {3, 2, 1, 4}, True)
                        End Select
                    Case Is > 1
                        att_mesc_carte({1, 2, 3, 4}, {3, 2, 1, 4}, True)
                End Select
            Case 2
                Select Case (sotto_es)
                    Case 1

                        Select Case memorizza(, , , , , , , , , , , True)
                            Case "inizio"
                                p_cons8("Girando una sola carta si troverà il due di cuori? Scegli la giusta risposta.", 90, 14, 12, 6, True, "", 3)
                                p_c_6({60}, {180}, calc_posx(5, 180, 1, 3), calc_posy(530, 60, 1, 3), 18, {"E' possibile", "E' impossibile", "E' certo"})
                                ' 2 counts to the second label, "E' impossibile".
                                att_risposta_c(2, True)
                        End Select
                    Case Is > 1
                        att_risposta_c(2, True)
                End Select
            Case 3
                Select Case (sotto_es)
                    Case 1

                        Select Case memorizza(, , , , , , , , , , , True)
                            Case "inizio"
                                p_cons8("Ora gira tutte le carte facendo clic su ognuna di esse.", 90, 14, 12, 6, True, "", 0)
                                att_gira_carte({1, 2, 3, 4}, True)
                        End Select
                    Case Is > 1
                        att_gira_carte({1, 2, 3, 4}, True)
                End Select
        End Select

    End Sub

    ''' <summary>
    ''' Four steps, matching eserc(5) = 4. An extra question step sits between the comparison
    ''' question and the turning of the cards.
    ''' </summary>
    Private Sub esercizio05()
        Select Case (ne)
            Case 1
                Select Case (sotto_es)
                    Case 1

                        Select Case memorizza(, , , , , , , , , , , True)
                            Case "inizio"
                                p_cons8("Osserva quanti sono gli assi di cuori e gli assi di picche, poi mescola e distribuisci le carte coperte premendo il tasto 'Invio'.", 90, 14, 12, 6, True, "", 0)
                                ' The list holds eight codes: five copies of 82 and three of 85,
                                ' so one kind outnumbers the other 5 to 3. The step 2 and step 3
                                ' questions rely on that imbalance. Compared with the four-card
                                ' calls, the fifth argument rises from 1 to 2 and the seventh
                                ' falls from 400 to 180.
                                p_carte(20, 250, 1.2, 4, 2, 120, 180, {82, 82, 82, 82, 82, 85, 85, 85})
                                ' Fixed order covering positions 1 to 8, each once. The sub-step 2
                                ' call below repeats it exactly.
                                att_mesc_carte({1, 2, 3, 4, 5, 6, 7, 8}, {5, 3, 1, 6, 7, 2, 4, 8}, True)
                        End Select
                    Case Is > 1
                        att_mesc_carte({1, 2, 3, 4, 5, 6, 7, 8}, {5, 3, 1, 6, 7, 2, 4, 8}, True)
                End Select
            Case 2
                Select Case (sotto_es)
                    Case 1

                        Select Case memorizza(, , , , , , , , , , , True)
                            Case "inizio"
                                p_cons8("Queste sono le stesse carte di prima, rimescolate e coperte. Girando una sola carta è più probabile trovare l'asso di cuori o l'asso di picche? Scegli la risposta esatta.", 90, 14, 12, 6, True, "", 3)
                                ' Two labels here, so the helpers end in 1, 2 and the x start
                                ' moves from 5 to 95.
                                p_c_6({60}, {180}, calc_posx(95, 180, 1, 2), calc_posy(530, 60, 1, 2), 16, {"L'asso di cuori", "L'asso di picche"})
                                att_risposta_c(1, True)
                        End Select
                    Case Is > 1
                        att_risposta_c(1, True)
                End Select
            Case 3
                Select Case (sotto_es)
                    Case 1

                        Select Case memorizza(, , , , , , , , , , , True)
                            Case "inizio"


                                ' Hides entries 1 through 80 of ct before the follow-up question
                                ' is drawn. The bound 80 is fixed and does not depend on the eight
                                ' cards dealt here.
                                For a = 1 To 80
                                    ct(a).visible = False
                                Next
                                p_cons8("Perchè è più probabile trovare l'asso di cuori? Scegli la giusta risposta.", 90, 14, 12, 6, True, "", 0)
                                ' The expected choice is 1, the first of the two labels, matching
                                ' the 5-to-3 split of the dealt list.
                                p_c_6({60}, {180}, calc_posx(95, 180, 1, 2), calc_posy(530, 60, 1, 2), 12, {"Perchè le carte di cuori sono di più.", "Perchè le carte di cuori sono di meno."})
                                att_risposta_c(1, True)
                        End Select
                    Case Is > 1
                        att_risposta_c(1, True)

                End Select
            Case 4
                Select Case (sotto_es)
                    Case 1

                        Select Case memorizza(, , , , , , , , , , , True)
                            Case "inizio"
                                p_cons8("Ora gira tutte le carte facendo clic su ognuna di esse.", 90, 14, 12, 6, True, "", 0)
                                ' All eight positions are passed, so this step covers every card
                                ' dealt in step 1.
                                att_gira_carte({1, 2, 3, 4, 5, 6, 7, 8}, True)
                        End Select
                    Case Is > 1
                        att_gira_carte({1, 2, 3, 4, 5, 6, 7, 8}, True)
                End Select
        End Select

    End Sub

    ''' <summary>
    ''' A single step, matching eserc(6) = 1. Six statements are shown, each followed by a row of
    ''' three answer buttons.
    ''' </summary>
    Private Sub esercizio06()
        Select Case (ne)
            Case 1
                Select Case (sotto_es)
                    Case 1

                        Select Case memorizza(, , , , , , , , , , , True)
                            Case "inizio"
                                p_cons8("Per ognuna di queste affermazioni indica se sono certe, possibili o impossibili.", 90, 18, 12, 2, True, "", 2)
                                ' The six statements go to one column (6, 1 in both helpers)
                                ' spaced 80 apart. The answer buttons below use the same 80
                                ' spacing, starting 25 lower.
                                p_l1_11({30}, {552}, {"Se oggi è lunedì domani è martedì.", "Il doppio di 3 è 7.", "Se lancio un dado viene il numero 5.", "Fra 10 giorni pioverà.", "Dopo il giorno viene la notte.", "Se lancio una moneta 3 volte di seguito viene 3 volte testa."}, calc_posx(4, 200, 6, 1), calc_posy(110, 80, 6, 1), {New Font("arial", 14 * rsh, FontStyle.Bold)}, {1}, {1}, {Color.Black}, {Color.Transparent})
                                ' Eighteen labels, repeating Certo, Possibile, Impossibile six
                                ' times. The helpers' 6, 3 lay them out as one row of three per
                                ' statement.
                                p_c_6({25}, {130}, calc_posx(15, 130, 6, 3), calc_posy(135, 80, 6, 3), 12, {"Certo", "Possibile", "Impossibile", "Certo", "Possibile", "Impossibile", "Certo", "Possibile", "Impossibile", "Certo", "Possibile", "Impossibile", "Certo", "Possibile", "Impossibile", "Certo", "Possibile", "Impossibile"})
                                ' Counting the labels from 1, each number falls in a different
                                ' group of three. 1 is Certo in row 1; 6 = 3+3 is Impossibile in
                                ' row 2; 8 = 6+2 is Possibile in row 3; 11 = 9+2 is Possibile in
                                ' row 4; 13 = 12+1 is Certo in row 5; 17 = 15+2 is Possibile in
                                ' row 6.
                                att_risposte_c({1, 6, 8, 11, 13, 17}, True)
                        End Select
                    Case Is > 1
                        att_risposte_c({1, 6, 8, 11, 13, 17}, True)
                End Select
        End Select
    End Sub

    ''' <summary>
    ''' Same layout as exercise 6, with six different statements and their own list of expected
    ''' picks.
    ''' </summary>
    Private Sub esercizio07()
        Select Case (ne)
            Case 1
                Select Case (sotto_es)
                    Case 1

                        Select Case memorizza(, , , , , , , , , , , True)
                            Case "inizio"
                                p_cons8("Per ognuna di queste affermazioni indica se sono certe, possibili o impossibili.", 90, 18, 12, 2, True, "", 2)
                                p_l1_11({30}, {552}, {"Se da un mazzo di carte ne estraggo una è il 3 di cuori.", "Se lancio un dado viene un numero maggiore di zero.", "Se lancio un dado viene un numero minore di 7.", "Se lancio un dado viene un numero maggiore di 5.", "Se oggi siamo in gennaio lo saremo anche domani.", "Se lancio una moneta non viene nè testa nè croce."}, calc_posx(4, 200, 6, 1), calc_posy(110, 80, 6, 1), {New Font("arial", 14 * rsh, FontStyle.Bold)}, {1}, {1}, {Color.Black}, {Color.Transparent})
                                p_c_6({25}, {130}, calc_posx(15, 130, 6, 3), calc_posy(135, 80, 6, 3), 12, {"Certo", "Possibile", "Impossibile", "Certo", "Possibile", "Impossibile", "Certo", "Possibile", "Impossibile", "Certo", "Possibile", "Impossibile", "Certo", "Possibile", "Impossibile", "Certo", "Possibile", "Impossibile"})
                                ' By the same counting: 2 is Possibile, 4 = 3+1 is Certo, 7 = 6+1
                                ' is Certo, 11 = 9+2 is Possibile, 14 = 12+2 is Possibile, 18 =
                                ' 15+3 is Impossibile.
                                att_risposte_c({2, 4, 7, 11, 14, 18}, True)
                        End Select
                    Case Is > 1
                        att_risposte_c({2, 4, 7, 11, 14, 18}, True)
                End Select
        End Select
    End Sub

    ''' <summary>
    ''' Exercises 8 to 12 have empty bodies. ritorno returns for those values before reaching them,
    ''' and prep_int gives them 0 steps with ult_eserc set to 7.
    ''' </summary>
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
    ''' When f.rit.Visible is False, only p_schermo runs. When it is True, n_intervento is zeroed
    ''' and scarica_tutto is called before ritorno re-enters the exercise chosen by esercx, so the
    ''' reset happens before any exercise code runs.
    ''' </summary>
    Public Sub inizio()

        Select Case (f.rit.Visible)
            Case False
                p_schermo()
            Case True
                n_intervento = 0
                scarica_tutto()
                ritorno()
        End Select

    End Sub

    ''' <summary>
    ''' Each eserc value equals the number of Case branches on ne in the matching routine: 3, 3, 3,
    ''' 3, 4, 1, 1, then 0 for the empty ones. Adding or removing a step in a routine means changing
    ''' its count here.
    ''' </summary>
    Public Sub prep_int()

        eserc(1) = 3 'ognuno di questi valori corrisponde al numero di interventi dell'esercizio
        eserc(2) = 3
        eserc(3) = 3
        eserc(4) = 3
        eserc(5) = 4
        eserc(6) = 1
        eserc(7) = 1
        eserc(8) = 0
        eserc(9) = 0
        eserc(10) = 0
        eserc(11) = 0
        eserc(12) = 0
        ult_eserc = 7 'ultimo esercizio trattabile
        ' The counters are all set before prep_intervento is called, so it starts from exercise 1,
        ' step 1, sub-step 1.
        esercx = 1
        ne = 1 'inizializza sempre su 1 il numero intervento
        sotto_es = 1
        sotto_sotto_es = 1
        numi = 0

        prep_intervento()
    End Sub

    ''' <summary>
    ''' Public wrapper that lets code outside the module reach the private ritorno.
    ''' </summary>
    Public Sub ritorno_int()
        ritorno()
    End Sub

    Private Sub ritorno()

        ' Shows how many exercises remain after the current one: with ult_eserc = 7, esercx = 1
        ' gives 6 and esercx = 7 gives 0. The integer result is assigned to text through implicit
        ' conversion.
        f.conta_es.text = ult_eserc - esercx

        ' Only the current step of the chosen routine runs, because each routine branches on the
        ' present values of ne and sotto_es.
        Select Case (esercx)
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
            ' Values 8 to 12 return at once. Any esercx outside 1 to 12 matches no Case and also
            ' leaves the sub without running an exercise.
            Case 8
                Return
            Case 9
                Return
            Case 10
                Return
            Case 11
                Return
            Case 12
                Return
        End Select

    End Sub

End Module
End Namespace
