Option Explicit On
Imports MathExercises.variabili_public

Namespace MathExercises
''' <summary>
''' ritorno picks esercizioNN by esercx, and each esercizioNN switches on ne (the step) and
''' sotto_es. A step's screen is built only when sotto_es is 1 and memorizza reports "inizio". When
''' sotto_es &gt; 1, only the expected answer is rebuilt, so both branches of a step must list the
''' same values.
''' </summary>
Module int41
    ''' <summary>
    ''' Twelve alternating steps. An odd ne has the pupil take a number down on the abacus. An even
    ''' ne asks two multiple-choice questions about the regrouping just done, on the screen the odd
    ''' step left behind.
    ''' </summary>
    Private Sub esercizio01()
        ' Inside this procedure the local ritorno hides the module's Sub ritorno, so a call to
        ' ritorno() written here would not reach the dispatcher.
        Dim stato_es As Object, ricord As Object, ritorno As Object
        ' These are Object-typed so one variable can hold text, a number or an array at different
        ' points. The even-step branch relies on this when it turns the question texts into
        ' one-element arrays for p_l1_11.
        Dim n As Object, n1 As Object, n2 As Object, n3 As Object, n4 As Object, n5 As Object, n6 As Object, n7 As Object
        ' Only d_t, grand_t, d_l and a_c are filled below. Each is a one-element array, so the
        ' label call gets one value per setting.
        Dim d_t As Object, d_b As Object, d_l As Object, grand_t As Object, a_c As Object

        ' stato_es gates the build: a step's screen is drawn only while it reads "inizio" on
        ' sotto_es 1. Later entries only re-arm the check.
        stato_es = memorizza(,,,,,,,,,,, True)
        ' The two memorizza calls differ only in which optional position receives True: the
        ' twelfth for stato_es and the fourteenth for ricord.
        ricord = memorizza(,,,,,,,,,,,,, True)

        ' Odd and even ne pair up: each odd step's subtraction is followed by questions on that
        ' same subtraction.
        Select Case ne
            ' Each odd ne chooses its instruction text, start value and target value from ne
            ' independently. All three must describe the same subtraction for every odd step.
            Case 1, 3, 5, 7, 9, 11
                ' sotto_es 1 is the first entry into a step. Any higher value is a later attempt
                ' at the same step and goes to the Case Is > 1 branch, which draws nothing.
                Select Case sotto_es
                    Case 1
                        Select Case stato_es
                            Case "inizio"
                                ' scarica_es runs on odd steps only. The even steps keep this
                                ' abacus because their questions refer to it.
                                Call scarica_es()
                                ' The six If blocks are separate, not ElseIf. ne holds one odd
                                ' value here, so exactly one of them assigns n, and n keeps that
                                ' text when passed to p_cons8.
                                If ne = 1 Then
                                    n = "Dal numero 45 rappresentato con l'abaco togli 7 unità. Attenzione! Per togliere 7 unità devi fare clic, con il pulsante destro, per 7 volte sul cartellino bianco delle unità (6 consegne)."
                                End If
                                If ne = 3 Then
                                    n = "Dal 45 togli 27. Attenzione! Prima devi togliere 7 unità e poi togliere 2 decine."
                                End If

                                If ne = 5 Then
                                    n = "Dal 73 togli 36."
                                End If

                                If ne = 7 Then
                                    n = "Dal 136 togli 54."
                                End If

                                If ne = 9 Then
                                    n = "Esegui questa sottrazione con l'abaco 236-44."
                                End If
                                If ne = 11 Then
                                    n = "Esegui questa sottrazione  576-248."
                                End If

                                ' n1 becomes the abacus help text and is passed as the secondary
                                ' message of p_cons8. The even steps pass their own n1 in the same
                                ' position.
                                n1 = spieg_abaco_mod_ok2

                                ' The final argument is 1 here, while the even steps pass 3 to the
                                ' same routine. Every other layout number matches except the 12
                                ' versus 16 in the second slot.
                                Call p_cons8(n, 80, 12, 12, 9, True, n1, 1)

                                ' Choose picks by ne, so only the odd slots are read here; for
                                ' example, ne 5 gives 73. The zeros fill the even positions and
                                ' are never used in this branch.
                                n5 = Choose(ne, 45, 0, 45, 0, 73, 0, 136, 0, 236, 0, 576, 0)
                                ' n5 is the value the abacus starts from. All other p_abaco
                                ' arguments are the same for the six odd steps, so only the number
                                ' shown changes between them.
                                Call p_abaco(300, 350, 30, 420, 3, 0, n5)

                                ' Expected abacus value after the removal, each being the start
                                ' value minus the subtrahend in the instruction: 45-7=38,
                                ' 45-27=18, 73-36=37, 136-54=82, 236-44=192, 576-248=328. Changing
                                ' an instruction text means changing this list and the start
                                ' values above together.
                                n5 = Choose(ne, 38, 0, 18, 0, 37, 0, 82, 0, 192, 0, 328, 0)
                                ' The target is armed as soon as the abacus is drawn, so this
                                ' first entry already waits for the pupil's clicks. Nothing else
                                ' is drawn until the step changes.
                                Call att_abaco_mod_ok2(n5, 3, 0, True)
                        End Select

                    Case Is > 1
                        ' On a retry the expected abacus value comes from the module-level num
                        ' rather than from a Choose on ne. Whatever num holds at that moment is
                        ' what the abacus is compared against.
                        Call att_abaco_mod_ok2(num, 3, 0, True)
                End Select
            ' Even steps neither call scarica_es nor call p_abaco. They expect the abacus left by
            ' the preceding odd step to still be on screen when their questions are drawn.
            Case 2, 4, 6, 8, 10, 12
                Select Case sotto_es
                    Case 1
                        Select Case stato_es
                            Case "inizio"

                                ' The instruction is the same for all six even steps. Only the two
                                ' questions chosen below vary with ne.
                                ritorno = "Rispondi alle domande scritte a fianco dell'abaco scegliendo la giusta risposta."

                                ' n1 is set only for ne 2. On the other even steps it is still
                                ' Nothing when passed to p_cons8.
                                If ne = 2 Then
                                    ' ne 2 is the first question step. The note that the
                                    ' instruction repeats is attached only there.
                                    n1 = "La medesima consegna si ripeterà per 6 volte"
                                End If

                                Call p_cons8(ritorno, 80, 16, 12, 9, True, n1, 3)

                                ' n and n1 form the units pair: what happened when the units ran
                                ' out, and how many tens remain. n2 and n3 form the same pair one
                                ' place higher, for tens and hundreds.
                                n = "Che cosa è avvenuto quando sull'asta delle unità non c'erano più palline da togliere?"
                                n1 = "Dopo il CAMBIO quante decine sono rimaste?"

                                n2 = "Che cosa è avvenuto quando sull'asta delle decine non c'erano più palline da togliere?"
                                n3 = "Dopo il CAMBIO quante centinaia sono rimaste?"
                                ' n4 is still Nothing here, so the odd slots hold Nothing; only
                                ' even ne reach this line. ne 2, 4, 6 and 12 ask about units,
                                ' because 45-7, 45-27, 73-36 and 576-248 regroup from the units.
                                ' ne 8 and 10 ask about tens, because 136-54 and 236-44 regroup
                                ' only from the tens.
                                n = Choose(ne, n4, n, n4, n, n4, n, n4, n2, n4, n2, n4, n, n4)
                                ' n1 follows exactly the same slot pattern as the line above, so
                                ' the second question always belongs to the same pair as the
                                ' first. The thirteenth argument is never picked, because ne here
                                ' is at most 12.
                                n1 = Choose(ne, n4, n1, n4, n1, n4, n1, n4, n3, n4, n3, n4, n1, n4)


                                ' From here n4, n5, n6, n7, n2 and n3 are reused as arrays; their
                                ' earlier text values are no longer needed.
                                n6 = {70}
                                ' n6, n4, n3, d_t, grand_t, d_l and a_c each hold one element,
                                ' while n5 holds both questions. The whole set goes to p_l1_11 in
                                ' a single call.
                                n4 = {250}
                                n5 = {n, n1}
                                ' calc_posx and calc_posy are both given a count of 2, one
                                ' position per question in n5. A third question would need a
                                ' larger count here.
                                n7 = calc_posx(310, 200, 2, 1)
                                n2 = calc_posy(150, 150, 2, 1)
                                ' 12 * rsh: with rsh at 1.5 the questions use an 18-point bold
                                ' font.
                                n3 = {New Font("arial", 12 * rsh, FontStyle.Bold)}
                                ' d_t and grand_t are both one-element arrays holding 1, passed in
                                ' the seventh and eighth slots of p_l1_11.
                                d_t = {1}
                                grand_t = {1}
                                ' The labels get a GreenYellow colour in d_l and a Transparent
                                ' colour in a_c. These sit in the last two slots of p_l1_11.
                                d_l = {Color.GreenYellow}
                                a_c = {Color.Transparent}

                                ' The question labels are drawn before the answer options. n4, n6,
                                ' n7 and n2 are then reassigned for p_c_6, so this call must come
                                ' first.
                                Call p_l1_11(n6, n4, n5, n7, n2, n3, d_t, grand_t, d_l, a_c)

                                ' For the options, n4 goes from 250 to 116 and n6 from 70 to 30.
                                ' calc_posx and calc_posy now get a last argument of 2 instead of
                                ' 1, with new base values 320 and 215.
                                n4 = {116}
                                n6 = {30}
                                n7 = calc_posx(320, 116, 2, 2)
                                n2 = calc_posy(215, 130, 2, 2)
                                ' Option order matters. att_risposte_c below uses {1, 3}, which in
                                ' this list are "Il cambio" and "Una in meno", the replies to the
                                ' first and second question.
                                n5 = {"Il cambio", "Niente", "Una in meno", "Una in più"}
                                ' n is reused again, now as the number 12 for p_c_6. The question
                                ' text it held has already been handed to p_l1_11.
                                n = 12
                                Call p_c_6(n6, n4, n7, n2, n, n5)
                                ' These arguments must stay equal to the ones in the sotto_es > 1
                                ' branch.
                                Call att_risposte_c({1, 3}, True)
                        End Select
                    Case Is > 1
                        ' The retry re-arms the same {1, 3} without redrawing the options. The
                        ' check therefore relies on the option list built on the first entry still
                        ' being on screen.
                        Call att_risposte_c({1, 3}, True)
                End Select
        End Select
    End Sub

    ''' <summary>
    ''' Two steps answered mentally on an abacus the pupil must not touch: 45 for ne 1 and 232 for
    ''' ne 2, with four typed answers each.
    ''' </summary>
    Private Sub esercizio02()
        ' These are the same Object scratch variables as esercizio01. This procedure adds four
        ' String variables for the typed-answer questions.
        Dim stato_es As Object, ricord As Object, ritorno As Object
        Dim n As Object, n1 As Object, n2 As Object, n3 As Object, n4 As Object, n5 As Object, n6 As Object, n7 As Object
        Dim d_t As Object, d_b As Object, d_l As Object, grand_t As Object, a_c As Object
        Dim spieg As String, spieg1 As String, spieg2 As String, spieg3 As String

        stato_es = memorizza(,,,,,,,,,,, True)
        ' ricord is read as in esercizio01, with True in the fourteenth position.
        ricord = memorizza(,,,,,,,,,,,, , True)

        ' Both steps share one code path. Separate If blocks on ne pick the instruction, the four
        ' questions and the four expected answers.
        Select Case ne
            Case 1, 2
                Select Case sotto_es
                    Case 1
                        Select Case stato_es
                            Case "inizio"
                                ' scarica_es runs on both steps because each one builds its own
                                ' abacus, unlike the even steps of esercizio01.
                                Call scarica_es()
                                If ne = 1 Then
                                    n = "Rispondi alle domande osservando l'abaco ma senza modificarlo, cioè operando mentalmente."
                                End If

                                If ne = 2 Then
                                    n = "Osserva l'abaco e rispondi alle domande."
                                End If

                                ' This help text is for typed answers in a table, in place of the
                                ' abacus help used in esercizio01, because nothing is clicked on
                                ' the abacus here.
                                n1 = spieg_scrivi_tab_t4_3
                                Call p_cons8(n, 80, 16, 12, 9, True, n1, 1)

                                ' Choose(ne, 45, 232) covers exactly ne 1 and 2, the two cases of
                                ' this exercise.
                                n5 = Choose(ne, 45, 232)
                                ' The third argument is 2 here, where esercizio01 passes 30 and
                                ' the guided exercises pass 10. The start value n5 is the only
                                ' argument chosen by ne.
                                Call p_abaco(300, 350, 2, 420, 3, 0, n5)

                                ' All four strings are reset to empty first. The two If blocks
                                ' below then overwrite all four for ne 1 or ne 2.
                                spieg = ""
                                spieg1 = ""
                                spieg2 = ""
                                spieg3 = ""

                                If ne = 1 Then

                                    ' Each pair asks about one removal twice: once for the column
                                    ' being reduced and once for the next column up. The trailing
                                    ' spaces belong to the displayed text.
                                    spieg = "Se tolgo 5 unità  quante unità restano sull'asta?  "
                                    spieg1 = "Se tolgo 5 unità  quante decine restano sull'asta?  "
                                    spieg2 = "Se tolgo 6 unità  quante unità restano sull'asta (dopo il cambio)?  "
                                    spieg3 = "Se tolgo 6 unità  quante decine restano sull'asta (dopo il cambio)?  "
                                End If

                                If ne = 2 Then

                                    ' This is the same pattern one place higher: tens and hundreds
                                    ' of 232, with one removal that needs no regroup and one that
                                    ' does.
                                    spieg = "Se tolgo 2 decine  quante decine restano sull'asta?  "
                                    spieg1 = "Se tolgo 2 decine  quante CENTINAIA restano sull'asta?  "
                                    spieg2 = "Se tolgo 6 decine  quante decine restano sull'asta ?  "
                                    spieg3 = "Se tolgo 6 decine  quante CENTINAIA restano sull'asta ?  "
                                End If
                                ' n4 and n6 are one-element arrays with 250 and 70, the same pair
                                ' of numbers esercizio01 uses for its labels.
                                n4 = {250}
                                n6 = {70}
                                ' calc_posx and calc_posy are given a count of 4, one position per
                                ' question in n5.
                                n7 = calc_posx(305, 68, 4, 1)
                                n2 = calc_posy(120, 90, 4, 1)
                                ' The order of n5 fixes the row order of the table. Answer i in n6
                                ' below is checked against question i.
                                n5 = {spieg, spieg1, spieg2, spieg3}
                                n3 = {New Font("arial", 12 * rsh, FontStyle.Bold)}
                                d_l = {Color.Yellow}
                                a_c = {Color.Black}

                                ' p_t5_10 takes sizes, texts and positions first, then colours,
                                ' then the font. This differs from the argument order of p_l1_11
                                ' in esercizio01.
                                Call p_t5_10(n6, n4, n5, n7, n2, d_l, a_c, n3)

                                ' The answers in n6 follow the question order of spieg to spieg3.
                                ' For 45: removing 5 units gives 40, so 0 units and 4 tens.
                                ' Removing 6 units needs a regroup and gives 39, so 9 units and 3
                                ' tens.
                                n4 = {1, 2, 3, 4}
                                If ne = 1 Then
                                    ' For 45 the answers are "0", "4", "9" and "3", matching spieg
                                    ' to spieg3 in order.
                                    n6 = {"0", "4", "9", "3"}
                                End If

                                ' For 232: removing 2 tens gives 212, so 1 ten and 2 hundreds.
                                ' Removing 6 tens needs a regroup from the hundreds and gives 172,
                                ' so 7 tens and 1 hundred.
                                If ne = 2 Then
                                    ' The last entry is "1" because 232 - 60 leaves a single
                                    ' hundred after the regroup.
                                    n6 = {"1", "2", "7", "1"}
                                End If

                                ' The expected answers are strings, and n4 pairs each one with its
                                ' row number 1 to 4.
                                Call att_scrivi_tab_t5_3(n6, n4, True)

                        End Select


                    Case Is > 1
                        ' Locals do not survive between calls, so the retry branch rebuilds the
                        ' answer list. It must match the list above.
                        n4 = {1, 2, 3, 4}
                        If ne = 1 Then
                            n6 = {"0", "4", "9", "3"}
                        End If

                        If ne = 2 Then
                            n6 = {"1", "2", "7", "1"}
                        End If

                        ' The retry only calls the checker again with the rebuilt lists. It draws
                        ' nothing and does not call scarica_es.
                        Call att_scrivi_tab_t5_3(n6, n4, True)
                End Select
        End Select
    End Sub

    ''' <summary>
    ''' Guided 53 - 25. ne 1 draws the abacus and the column, then steps alternate abacus removals
    ''' with typed digits, and ne 7 closes. The abacus goes 53 → 48 → 28, and the column result is
    ''' 28.
    ''' </summary>
    Private Sub esercizio03()
        ' a, b and c carry the expected entry, column and row for att_operaz, and d carries the
        ' prompt shown with it. x_cart, y_cart and s_u fill the next three slots.
        Dim stato_es As Object, ricord As Object, num_f As Object, sopra As Object, s_u As Object, s_d As Object, un As Object
        Dim a As Object, b As Object, c As Object, d As Object, e As Object, f As Object
        Dim x_cart As Object, y_cart As Object, spes_cart As Object, mod_cart As Object, visibile As Object, num_cart As Object
        Dim stato As Object, occh As Object, x_occh As Object, y_occh = Nothing, diametr As Object
        Dim n As Object, n1 As Object, n2 As Object, n3 As Object, n4 As Object

        ' Only stato_es is read here. This procedure has no ricord call.
        stato_es = memorizza(,,,,,,,,,,, True)

        ' ne 1 sets up the screen and ne 7 closes. ne 2 to 6 each arm one answer in this order:
        ' abacus units, units digit, tens left, abacus tens, tens digit.
        Select Case ne
            Case 1
                Select Case sotto_es
                    Case 1
                        Select Case stato_es
                            Case "inizio"
                                Call scarica_es()
                                ' The 53 in this text, the literal passed to p_abaco and the
                                ' digits "5" and "3" in the column must all agree.
                                n = "Esegui questa sottrazione 53 - 25  con l'abaco e con i numeri seguendo passo a passo le istruzioni che leggerai su questo pannello. Premi 'Invio' per cominciare."
                                n1 = ""
                                Call p_cons8(n, 100, 16, 12, 9, True, n1, 3)
                                ' 53 is passed as a literal because this exercise has only one
                                ' subtraction, unlike esercizio01, which picks the start value
                                ' with Choose.
                                Call p_abaco(340, 350, 10, 450, 3, 0, 53)
                                ' Column layout: n1 gives the column and n2 the row of each cell.
                                ' Column 3 holds units and column 2 tens. Row 2 holds 53 and row 3
                                ' holds 25, with "-" and "=" in column 4.
                                n = {"5", "3", "-", "2", "5", "="}
                                ' n1 and n2 are parallel to n, so entry i of n goes in column
                                ' n1(i), row n2(i). All three arrays must keep the same length.
                                n1 = {2, 3, 4, 2, 3, 4}
                                n2 = {2, 2, 2, 3, 3, 3}
                                ' n3 {2, 2.9} and n4 {4, 1} are reused unchanged in esercizio04
                                ' and esercizio07. The three-digit layouts pass {2, 2} for n3.
                                n3 = {2, 2.9}
                                n4 = {4, 1}

                                ' x_cart is {3, 0.65} for this two-digit grid. The three-digit
                                ' layouts raise the first element to 4 and keep 0.65.
                                x_cart = {3, 0.65}
                                diametr = 1
                                ' A 22-point digit is taller than the 30-pixel cell, and Mono then draws none.
                                visibile = 20
                                x_occh = 5
                                y_occh = 5
                                ' The grid is drawn at 350, 200 with 30 by 30 cells. x_occh 5 and
                                ' y_occh 5 equal the n and n1 later passed to att_operaz in every
                                ' typed step of this exercise.
                                Call p_operaz(350, 200, 30, 30, x_occh, y_occh, n, n1, n2, n3, n4, x_cart, visibile, diametr)

                                ' The opening text only asks for 'Invio', so no answer is armed.
                                Call att_niente()
                        End Select

                    Case Is > 1
                        ' Later entries also arm nothing, so the opening step never holds a check.
                        Call att_niente()
                End Select

            ' ne 2 does not call scarica_es. The abacus and column drawn at ne 1 stay on screen
            ' for every later step of this exercise.
            Case 2
                Select Case sotto_es
                    Case 1
                        Select Case stato_es
                            Case "inizio"

                                ' The step numbers inside the instruction texts run from 1 to 5
                                ' across ne 2 to ne 6 and are typed by hand, so inserting a step
                                ' means renumbering the later texts.
                                n = "1. Togli 5 unità dall'abaco usando i pulsanti del mouse e premi 'Invio'."
                                n1 = spieg_abaco
                                Call p_cons8(n, 100, 18, 12, 9, True, n1, 3)
                                ' 53 - 5 = 48, the value the abacus must show.
                                n = 48
                                ' The target 48 is passed through the local n. The shared num is
                                ' not set here, while ne 5 does set it.
                                Call att_abaco_mod_ok2(n, 3, 0, True)

                        End Select
                    Case Is > 1
                        Call att_abaco_mod_ok2(num, 3, 0, True)
                End Select


            Case 3

                Select Case sotto_es
                    Case 1
                        Select Case stato_es
                            Case "inizio"
                                ' The text already gives the regrouped form, 13 minus 5, so the
                                ' pupil only has to type the final digit.
                                n = "2. Ora esegui con i numeri: 3 meno 5 lo puoi fare se fai il cambio di una decina; praticamente calcoli 13 meno 5 e poi scrivi il risultato che è 8."
                                n1 = ""
                                Call p_cons8(n, 100, 14, 12, 9, True, n1, 3)
                                d = "Scrivi il risultato"
                                ' b and c use the same column/row grid as n1/n2 in step 1. "8"
                                ' goes in column 3 (units), row 4, below the subtrahend: 13 - 5 =
                                ' 8 after regrouping one ten.
                                a = {"8"}
                                b = {3}
                                c = {4}

                                ' x_cart and s_u are one-element Integer arrays and y_cart holds
                                ' the prompt. They fill the fourth to sixth slots of att_operaz,
                                ' with the prompt in the fifth.
                                x_cart = New Integer(0) {}
                                y_cart = {d}
                                s_u = New Integer(0) {}
                                diametr = 1
                                ' n and n1 fill the seventh and eighth slots. Both are 5 here, the
                                ' same values p_operaz received as x_occh and y_occh when the grid
                                ' was drawn.
                                n = 5
                                n1 = 5
                                ' Only one entry is armed per step, so the pupil fills the column
                                ' one cell at a time in the order of ne.
                                Call att_operaz(a, b, c, x_cart, y_cart, s_u, n, n1, diametr)

                        End Select
                    Case Is > 1
                        ' The retry rebuilds the same expected digit and cell, so keep it equal to
                        ' the first-entry block.
                        d = "Scrivi il risultato"
                        a = {"8"}
                        b = {3}
                        c = {4}

                        x_cart = New Integer(0) {}
                        y_cart = {d}
                        s_u = New Integer(0) {}
                        diametr = 1
                        n = 5
                        n1 = 5
                        Call att_operaz(a, b, c, x_cart, y_cart, s_u, n, n1, diametr)

                End Select

            Case 4
                Select Case sotto_es
                    Case 1
                        Select Case stato_es
                            Case "inizio"
                                ' This step writes above the minuend, the first use of row 1. It
                                ' is also the first step that sets lin_t(2).Visible.
                                n = "3. Ora indica quante decine sono rimaste dopo il cambio e scrivi questo dato dove vedi il cursore."
                                n1 = ""
                                Call p_cons8(n, 100, 16, 12, 9, True, n1, 3)
                                ' lin_t(2) is shown from this step on. ne 6 sets it again, which
                                ' changes nothing if it is still visible.
                                lin_t(2).Visible = True
                                d = "Scrivi il risultato"
                                ' The regrouped tens count goes above the minuend, in column 2,
                                ' row 1: 5 tens less the one regrouped leaves 4.
                                a = {"4"}
                                b = {2}
                                c = {1}

                                x_cart = New Integer(0) {}
                                y_cart = {d}
                                s_u = New Integer(0) {}
                                diametr = 1
                                n = 5
                                n1 = 5
                                ' The column and row come from b and c, so the same att_operaz
                                ' call shape serves every single-digit step and only a, b and c
                                ' change.
                                Call att_operaz(a, b, c, x_cart, y_cart, s_u, n, n1, diametr)

                        End Select
                    Case Is > 1
                        d = "Scrivi il risultato"
                        a = {"4"}
                        b = {2}
                        c = {1}

                        x_cart = New Integer(0) {}
                        y_cart = {d}
                        s_u = New Integer(0) {}
                        diametr = 1
                        n = 5
                        n1 = 5
                        Call att_operaz(a, b, c, x_cart, y_cart, s_u, n, n1, diametr)

                End Select

            Case 5
                Select Case sotto_es
                    Case 1
                        Select Case stato_es
                            Case "inizio"

                                ' The abacus removal of tens comes after the written regroup, so
                                ' the two representations stay in step: the abacus shows 28 before
                                ' the tens digit is typed.
                                n = "4. Togli le 2 decine dall'abaco usando i pulsanti del mouse e premi 'Invio'."
                                n1 = spieg_abaco
                                Call p_cons8(n, 100, 18, 12, 9, True, n1, 3)
                                ' Stored in the shared num because the sotto_es > 1 branch
                                ' re-checks against num: 48 - 20 = 28.
                                num = 28
                                Call att_abaco_mod_ok2(num, 3, 0, True)

                        End Select
                    Case Is > 1
                        Call att_abaco_mod_ok2(num, 3, 0, True)
                End Select

            Case 6
                Select Case sotto_es
                    Case 1
                        Select Case stato_es
                            Case "inizio"
                                ' The tens digit uses the 4 written above the minuend at ne 4, not
                                ' the original 5.
                                n = "5. Ora esegui con i numeri 4 meno 2 e scrivi il risultato nella casella dove vedi il cursore."
                                n1 = ""
                                Call p_cons8(n, 100, 16, 12, 9, True, n1, 3)
                                lin_t(2).Visible = True
                                d = "Scrivi il risultato"
                                ' 4 - 2 = 2 in column 2, row 4, completing 28.
                                a = {"2"}
                                b = {2}
                                c = {4}

                                x_cart = New Integer(0) {}
                                y_cart = {d}
                                s_u = New Integer(0) {}
                                diametr = 1
                                n = 5
                                n1 = 5
                                ' This is the last armed entry. After it the column reads 28,
                                ' matching the abacus.
                                Call att_operaz(a, b, c, x_cart, y_cart, s_u, n, n1, diametr)

                        End Select
                    Case Is > 1
                        d = "Scrivi il risultato"
                        a = {"2"}
                        b = {2}
                        c = {4}

                        x_cart = New Integer(0) {}
                        y_cart = {d}
                        s_u = New Integer(0) {}
                        diametr = 1
                        n = 5
                        n1 = 5
                        Call att_operaz(a, b, c, x_cart, y_cart, s_u, n, n1, diametr)

                End Select


            Case 7
                Select Case sotto_es
                    Case 1
                        ' This step reads memorizza again instead of using the stato_es read at
                        ' the top. An If replaces the Select Case used elsewhere, with the same
                        ' effect.
                        stato_es = memorizza(,,,,,,,,,,, True)
                        If stato_es = "inizio" Then
                            n = "L'operazione  è finita, puoi procedere."
                            ' p_cons1 takes only the closing message, with no layout numbers or
                            ' help text.
                            Call p_cons1(n)

                            ' Nothing is armed, so this step only ends the exercise. On retries
                            ' the Case Is > 1 branch keeps it that way.
                            Call att_niente()
                        End If

                    Case Is > 1
                        Call att_niente()
                End Select
        End Select
    End Sub

    ''' <summary>
    ''' Same sequence as esercizio03, for 72 - 34. The abacus goes 72 → 68 → 38. The column gets 8,
    ''' then 6 above the tens, then 3, for a result of 38.
    ''' </summary>
    Private Sub esercizio04()

        ' The declarations and layout match esercizio03. Only the numbers 72 and 34 and the
        ' expected digits differ.
        Dim stato_es As Object, ricord As Object, num_f As Object, sopra As Object, s_u As Object, s_d As Object, un As Object
        Dim a As Object, b As Object, c As Object, d As Object, e As Object, f As Object
        Dim x_cart As Object, y_cart As Object, spes_cart As Object, mod_cart As Object, visibile As Object, num_cart As Object
        Dim stato As Object, occh As Object, x_occh As Object, y_occh = Nothing, diametr As Object
        Dim n As Object, n1 As Object, n2 As Object, n3 As Object, n4 As Object

        stato_es = memorizza(,,,,,,,,,,, True)

        Select Case ne
            Case 1
                Select Case sotto_es
                    Case 1
                        Select Case stato_es
                            Case "inizio"
                                Call scarica_es()
                                ' The 72 in this text, the p_abaco value and the digits "7" and
                                ' "2" in n must agree.
                                n = "Esegui questa sottrazione 72 - 34  con l'abaco e con i numeri seguendo passo a passo le istruzioni che leggerai su questo pannello. Premi 'Invio' per cominciare."
                                n1 = ""
                                Call p_cons8(n, 100, 16, 12, 9, True, n1, 3)
                                Call p_abaco(340, 350, 10, 450, 3, 0, 72)
                                ' Minuend digits take columns 2 and 3 of row 2 and the subtrahend
                                ' the same columns of row 3, as in esercizio03.
                                n = {"7", "2", "-", "3", "4", "="}
                                n1 = {2, 3, 4, 2, 3, 4}
                                n2 = {2, 2, 2, 3, 3, 3}
                                n3 = {2, 2.9}
                                n4 = {4, 1}

                                x_cart = {3, 0.65}
                                diametr = 1
                                visibile = 20
                                x_occh = 5
                                y_occh = 5
                                Call p_operaz(350, 200, 30, 30, x_occh, y_occh, n, n1, n2, n3, n4, x_cart, visibile, diametr)

                                Call att_niente()
                        End Select

                    Case Is > 1
                        Call att_niente()
                End Select

            ' ne 2 keeps the ne 1 screen, as in esercizio03. The abacus value checked next is 72
            ' minus the 4 units.
            Case 2
                Select Case sotto_es
                    Case 1
                        Select Case stato_es
                            Case "inizio"

                                n = "1. Togli 4 unità dall'abaco usando i pulsanti del mouse e premi 'Invio'."
                                n1 = spieg_abaco
                                Call p_cons8(n, 100, 18, 12, 9, True, n1, 3)
                                ' 72 - 4 = 68.
                                n = 68
                                ' The target 68 is passed through the local n, and num is not set
                                ' here.
                                Call att_abaco_mod_ok2(n, 3, 0, True)

                        End Select
                    Case Is > 1
                        Call att_abaco_mod_ok2(num, 3, 0, True)
                End Select


            Case 3

                Select Case sotto_es
                    Case 1
                        Select Case stato_es
                            Case "inizio"
                                ' The regrouped form 12-4 is spelled out in the text, so the pupil
                                ' types only the resulting digit.
                                n = "2. Ora esegui con i numeri 2 meno 4 (con il cambio è come fare 12-4)e scrivi il risultato."
                                n1 = ""
                                Call p_cons8(n, 100, 14, 12, 9, True, n1, 3)
                                d = "Scrivi il risultato"
                                ' 12 - 4 = 8, in units column 3, result row 4.
                                a = {"8"}
                                b = {3}
                                c = {4}

                                x_cart = New Integer(0) {}
                                y_cart = {d}
                                s_u = New Integer(0) {}
                                diametr = 1
                                n = 5
                                n1 = 5
                                ' n and n1 are both 5, matching x_occh and y_occh of the two-digit
                                ' grid drawn at ne 1.
                                Call att_operaz(a, b, c, x_cart, y_cart, s_u, n, n1, diametr)

                        End Select
                    Case Is > 1
                        d = "Scrivi il risultato"
                        a = {"8"}
                        b = {3}
                        c = {4}

                        x_cart = New Integer(0) {}
                        y_cart = {d}
                        s_u = New Integer(0) {}
                        diametr = 1
                        n = 5
                        n1 = 5
                        Call att_operaz(a, b, c, x_cart, y_cart, s_u, n, n1, diametr)

                End Select

            Case 4
                Select Case sotto_es
                    Case 1
                        Select Case stato_es
                            Case "inizio"
                                ' The regrouped tens count goes in row 1, above the 7 it replaces.
                                n = "3. Ora indica quante decine sono rimaste dopo il cambio e scrivi questo dato dove vedi il cursore."
                                n1 = ""
                                Call p_cons8(n, 100, 16, 12, 9, True, n1, 3)
                                ' lin_t(2) is made visible at this step, as in the matching step
                                ' of esercizio03.
                                lin_t(2).Visible = True
                                d = "Scrivi il risultato"
                                ' 7 tens less the regrouped one leaves 6, written above the tens
                                ' in row 1.
                                a = {"6"}
                                b = {2}
                                c = {1}

                                x_cart = New Integer(0) {}
                                y_cart = {d}
                                s_u = New Integer(0) {}
                                diametr = 1
                                n = 5
                                n1 = 5
                                Call att_operaz(a, b, c, x_cart, y_cart, s_u, n, n1, diametr)

                        End Select
                    Case Is > 1
                        d = "Scrivi il risultato"
                        a = {"6"}
                        b = {2}
                        c = {1}

                        x_cart = New Integer(0) {}
                        y_cart = {d}
                        s_u = New Integer(0) {}
                        diametr = 1
                        n = 5
                        n1 = 5
                        Call att_operaz(a, b, c, x_cart, y_cart, s_u, n, n1, diametr)

                End Select

            Case 5
                Select Case sotto_es
                    Case 1
                        Select Case stato_es
                            Case "inizio"

                                ' The tens are taken from the abacus after the written regroup, so
                                ' the abacus shows 38 before the final digit is typed.
                                n = "4. Togli le 3 decine dall'abaco usando i pulsanti del mouse e premi 'Invio'."
                                n1 = spieg_abaco
                                Call p_cons8(n, 100, 18, 12, 9, True, n1, 3)
                                ' 68 - 30 = 38. It is kept in num for the retry branch.
                                num = 38
                                Call att_abaco_mod_ok2(num, 3, 0, True)

                        End Select
                    Case Is > 1
                        Call att_abaco_mod_ok2(num, 3, 0, True)
                End Select

            Case 6
                Select Case sotto_es
                    Case 1
                        Select Case stato_es
                            Case "inizio"
                                ' The text names 6 meno 3, using the regrouped tens written at ne
                                ' 4, not the original 7.
                                n = "5. Ora esegui con i numeri 6 meno 3 e scrivi il risultato nella casella dove vedi il cursore."
                                n1 = ""
                                Call p_cons8(n, 100, 16, 12, 9, True, n1, 3)
                                lin_t(2).Visible = True
                                d = "Scrivi il risultato"
                                ' 6 - 3 = 3, in tens column 2, row 4.
                                a = {"3"}
                                b = {2}
                                c = {4}

                                x_cart = New Integer(0) {}
                                y_cart = {d}
                                s_u = New Integer(0) {}
                                diametr = 1
                                n = 5
                                n1 = 5
                                Call att_operaz(a, b, c, x_cart, y_cart, s_u, n, n1, diametr)

                        End Select
                    Case Is > 1
                        d = "Scrivi il risultato"
                        a = {"3"}
                        b = {2}
                        c = {4}

                        x_cart = New Integer(0) {}
                        y_cart = {d}
                        s_u = New Integer(0) {}
                        diametr = 1
                        n = 5
                        n1 = 5
                        Call att_operaz(a, b, c, x_cart, y_cart, s_u, n, n1, diametr)

                End Select


            Case 7
                Select Case sotto_es
                    Case 1
                        ' The closing step reads memorizza again and uses an If in place of the
                        ' Select Case, as in esercizio03.
                        stato_es = memorizza(,,,,,,,,,,, True)
                        If stato_es = "inizio" Then
                            n = "L'operazione  è finita, puoi procedere."
                            Call p_cons1(n)

                            Call att_niente()
                        End If

                    Case Is > 1
                        Call att_niente()
                End Select
        End Select
    End Sub

    ''' <summary>
    ''' 315 - 134 on a three-digit layout. The units need no regroup; the tens regroup from the
    ''' hundreds. The abacus goes 315 → 311 → 281 → 181, and the column result is 181.
    ''' </summary>
    Private Sub esercizio05()
        ' The same scratch variables are used as in the two-digit exercises. The grid gains one
        ' column for the hundreds.
        Dim stato_es As Object, ricord As Object, num_f As Object, sopra As Object, s_u As Object, s_d As Object, un As Object
        Dim a As Object, b As Object, c As Object, d As Object, e As Object, f As Object
        Dim x_cart As Object, y_cart As Object, spes_cart As Object, mod_cart As Object, visibile As Object, num_cart As Object
        Dim stato As Object, occh As Object, x_occh As Object, y_occh = Nothing, diametr As Object
        Dim n As Object, n1 As Object, n2 As Object, n3 As Object, n4 As Object

        stato_es = memorizza(,,,,,,,,,,, True)

        Select Case ne
            Case 1
                Select Case sotto_es
                    Case 1
                        Select Case stato_es
                            Case "inizio"
                                Call scarica_es()
                                ' The 315 in this text, the p_abaco value and the digits "3", "1"
                                ' and "5" in n must agree.
                                n = "Esegui questa sottrazione 315 - 134  con l'abaco e con i numeri seguendo passo a passo le istruzioni che leggerai su questo pannello. Premi 'Invio' per cominciare."
                                n1 = ""
                                Call p_cons8(n, 100, 16, 12, 9, True, n1, 3)
                                Call p_abaco(340, 350, 10, 450, 3, 0, 315)
                                ' Three-digit layout: column 2 holds hundreds, 3 tens and 4 units,
                                ' with the sign and "=" in column 5.
                                n = {"3", "1", "5", "-", "1", "3", "4", "="}
                                ' The subtrahend uses the same columns 2 to 4 as the minuend,
                                ' because both numbers have three digits.
                                n1 = {2, 3, 4, 5, 2, 3, 4, 5}
                                n2 = {2, 2, 2, 2, 3, 3, 3, 3}
                                ' n3 is {2, 2} here rather than the {2, 2.9} of the two-digit
                                ' layouts. n4 stays {4, 1}.
                                n3 = {2, 2}
                                n4 = {4, 1}

                                ' x_cart starts with 4 and x_occh is 6, one more than the
                                ' two-digit values 3 and 5, matching the added column.
                                x_cart = {4, 0.65}
                                diametr = 1
                                visibile = 20
                                x_occh = 6
                                y_occh = 5
                                Call p_operaz(350, 200, 30, 30, x_occh, y_occh, n, n1, n2, n3, n4, x_cart, visibile, diametr)

                                Call att_niente()
                        End Select

                    Case Is > 1
                        Call att_niente()
                End Select

            ' There are nine steps in all: setup, abacus units, units digit, abacus tens, tens
            ' digit, hundreds left, abacus hundred, hundreds digit, then the close at ne 9.
            Case 2
                Select Case sotto_es
                    Case 1
                        Select Case stato_es
                            Case "inizio"

                                n = "1. Togli 4 unità dall'abaco usando i pulsanti del mouse e premi 'Invio'."
                                n1 = spieg_abaco
                                Call p_cons8(n, 100, 18, 12, 9, True, n1, 3)
                                ' 315 - 4 = 311.
                                n = 311
                                ' The target 311 is passed through the local n. The units step
                                ' needs no regroup, since 5 is at least 4.
                                Call att_abaco_mod_ok2(n, 3, 0, True)

                        End Select
                    Case Is > 1
                        Call att_abaco_mod_ok2(num, 3, 0, True)
                End Select


            Case 3

                Select Case sotto_es
                    Case 1
                        Select Case stato_es
                            Case "inizio"
                                n = "2. Ora esegui con i numeri 5 meno 4 e scrivi il risultato dove c'è il cursore."
                                n1 = ""
                                Call p_cons8(n, 100, 14, 12, 9, True, n1, 3)
                                d = "Scrivi il risultato"
                                ' 5 - 4 = 1. In this layout the units are column 4.
                                a = {"1"}
                                b = {4}
                                c = {4}

                                x_cart = New Integer(0) {}
                                y_cart = {d}
                                s_u = New Integer(0) {}
                                diametr = 1
                                ' n is 6 here, matching the x_occh of the three-digit grid. n1
                                ' stays 5, like y_occh.
                                n = 6
                                n1 = 5
                                Call att_operaz(a, b, c, x_cart, y_cart, s_u, n, n1, diametr)

                        End Select
                    Case Is > 1
                        d = "Scrivi il risultato"
                        a = {"1"}
                        b = {4}
                        c = {4}

                        x_cart = New Integer(0) {}
                        y_cart = {d}
                        s_u = New Integer(0) {}
                        diametr = 1
                        n = 6
                        n1 = 5
                        Call att_operaz(a, b, c, x_cart, y_cart, s_u, n, n1, diametr)

                End Select

            Case 4
                Select Case sotto_es
                    Case 1
                        Select Case stato_es
                            Case "inizio"
                                n = "3. Togli 3 decine dall'abaco usando i pulsanti del mouse e premi 'Invio'."
                                n1 = spieg_abaco
                                Call p_cons8(n, 100, 18, 12, 9, True, n1, 3)
                                ' 311 - 30 = 281. The shared num lets the retry branch re-check
                                ' it.
                                num = 281
                                Call att_abaco_mod_ok2(num, 3, 0, True)

                        End Select
                    Case Is > 1
                        Call att_abaco_mod_ok2(num, 3, 0, True)
                End Select

            Case 5
                Select Case sotto_es
                    Case 1
                        Select Case stato_es
                            Case "inizio"
                                ' The units needed no regroup, so the first regroup of this
                                ' exercise happens at the tens.
                                n = "4. Ora esegui con i numeri 1 meno 3 (con il cambio è come fare 11-3)e scrivi il risultato."
                                n1 = ""
                                Call p_cons8(n, 100, 14, 12, 9, True, n1, 3)

                                d = "Scrivi il risultato"
                                ' 11 - 3 = 8, in tens column 3.
                                a = {"8"}
                                b = {3}
                                c = {4}

                                x_cart = New Integer(0) {}
                                y_cart = {d}
                                s_u = New Integer(0) {}
                                diametr = 1
                                n = 6
                                n1 = 5
                                Call att_operaz(a, b, c, x_cart, y_cart, s_u, n, n1, diametr)

                        End Select
                    Case Is > 1
                        d = "Scrivi il risultato"
                        a = {"8"}
                        b = {3}
                        c = {4}

                        x_cart = New Integer(0) {}
                        y_cart = {d}
                        s_u = New Integer(0) {}
                        diametr = 1
                        n = 6
                        n1 = 5
                        Call att_operaz(a, b, c, x_cart, y_cart, s_u, n, n1, diametr)

                End Select

            Case 6
                Select Case sotto_es
                    Case 1
                        Select Case stato_es
                            Case "inizio"
                                n = "5. Ora indica quante centinaia sono rimaste dopo il cambio e scrivi questo dato dove vedi il cursore."
                                n1 = ""
                                Call p_cons8(n, 100, 16, 12, 9, True, n1, 3)
                                ' lin_t(2) is first made visible at the step that writes above the
                                ' minuend.
                                lin_t(2).Visible = True
                                d = "Scrivi il risultato"
                                ' 3 hundreds less the regrouped one leaves 2, written above the
                                ' hundreds in column 2, row 1.
                                a = {"2"}
                                b = {2}
                                c = {1}

                                x_cart = New Integer(0) {}
                                y_cart = {d}
                                s_u = New Integer(0) {}
                                diametr = 1
                                n = 6
                                n1 = 5
                                Call att_operaz(a, b, c, x_cart, y_cart, s_u, n, n1, diametr)

                        End Select
                    Case Is > 1
                        d = "Scrivi il risultato"
                        a = {"2"}
                        b = {2}
                        c = {1}

                        x_cart = New Integer(0) {}
                        y_cart = {d}
                        s_u = New Integer(0) {}
                        diametr = 1
                        n = 6
                        n1 = 5
                        Call att_operaz(a, b, c, x_cart, y_cart, s_u, n, n1, diametr)

                End Select

            Case 7
                Select Case sotto_es
                    Case 1
                        Select Case stato_es
                            Case "inizio"
                                ' The hundred is taken from the abacus after the hundreds left are
                                ' written, so the abacus shows 181 before the last digit is typed.
                                n = "6. Togli il centinaio dall'abaco usando i pulsanti del mouse e premi 'Invio'."
                                n1 = spieg_abaco
                                Call p_cons8(n, 100, 18, 12, 9, True, n1, 3)
                                ' 281 - 100 = 181.
                                num = 181
                                Call att_abaco_mod_ok2(num, 3, 0, True)

                        End Select
                    Case Is > 1
                        Call att_abaco_mod_ok2(num, 3, 0, True)
                End Select
            Case 8
                Select Case sotto_es
                    Case 1
                        Select Case stato_es
                            Case "inizio"
                                ' The text names 2 meno 1, using the 2 written above the hundreds
                                ' at ne 6.
                                n = "7. Ora esegui con i numeri 2 meno 1 e scrivi il risultato nella casella dove vedi il cursore."
                                n1 = ""
                                Call p_cons8(n, 100, 16, 12, 9, True, n1, 3)
                                lin_t(2).Visible = True
                                d = "Scrivi il risultato"
                                ' 2 - 1 = 1 in the hundreds column, completing 181.
                                a = {"1"}
                                b = {2}
                                c = {4}

                                x_cart = New Integer(0) {}
                                y_cart = {d}
                                s_u = New Integer(0) {}
                                diametr = 1
                                n = 6
                                n1 = 5
                                Call att_operaz(a, b, c, x_cart, y_cart, s_u, n, n1, diametr)

                        End Select
                    Case Is > 1
                        d = "Scrivi il risultato"
                        a = {"1"}
                        b = {2}
                        c = {4}

                        x_cart = New Integer(0) {}
                        y_cart = {d}
                        s_u = New Integer(0) {}
                        diametr = 1
                        n = 6
                        n1 = 5
                        Call att_operaz(a, b, c, x_cart, y_cart, s_u, n, n1, diametr)

                End Select

            Case 9
                Select Case sotto_es
                    Case 1
                        ' The closing step reads memorizza again and uses an If, like the other
                        ' closing steps.
                        stato_es = memorizza(,,,,,,,,,,, True)
                        If stato_es = "inizio" Then
                            n = "L'operazione  è finita, puoi procedere."
                            Call p_cons1(n)

                            Call att_niente()
                        End If

                    Case Is > 1
                        Call att_niente()
                End Select
        End Select
    End Sub

    ''' <summary>
    ''' 136 - 54. The units 6 - 4 need no regroup. The tens regroup from the only hundred, which
    ''' leaves 0 hundreds, and that empty hundreds result is written as "-". The abacus goes 136 →
    ''' 132 → 82.
    ''' </summary>
    Private Sub esercizio06()
        ' The scratch variables are the same as in esercizio05. Only the numbers and the column
        ' positions of the subtrahend differ.
        Dim stato_es As Object, ricord As Object, num_f As Object, sopra As Object, s_u As Object, s_d As Object, un As Object
        Dim a As Object, b As Object, c As Object, d As Object, e As Object, f As Object
        Dim x_cart As Object, y_cart As Object, spes_cart As Object, mod_cart As Object, visibile As Object, num_cart As Object
        Dim stato As Object, occh As Object, x_occh As Object, y_occh = Nothing, diametr As Object
        Dim n As Object, n1 As Object, n2 As Object, n3 As Object, n4 As Object

        stato_es = memorizza(,,,,,,,,,,, True)

        Select Case ne
            Case 1
                Select Case sotto_es
                    Case 1
                        Select Case stato_es
                            Case "inizio"
                                Call scarica_es()
                                ' The 136 in this text, the p_abaco value and the digits in n must
                                ' agree.
                                n = "Esegui questa sottrazione 136 - 54  con l'abaco e con i numeri seguendo passo a passo le istruzioni che leggerai su questo pannello. Premi 'Invio' per cominciare."
                                n1 = ""
                                Call p_cons8(n, 100, 16, 12, 9, True, n1, 3)
                                Call p_abaco(340, 350, 10, 450, 3, 0, 136)
                                ' The two-digit subtrahend starts at column 3, so its units line
                                ' up under the 6.
                                n = {"1", "3", "6", "-", "5", "4", "="}
                                ' The minuend takes columns 2 to 4 with "-" in column 5. The
                                ' subtrahend takes columns 3 and 4 with "=" in column 5.
                                n1 = {2, 3, 4, 5, 3, 4, 5}
                                n2 = {2, 2, 2, 2, 3, 3, 3}
                                ' The layout values n3, n4, x_cart, x_occh and y_occh are those of
                                ' esercizio05, because the grid is the same width.
                                n3 = {2, 2}
                                n4 = {4, 1}

                                x_cart = {4, 0.65}
                                diametr = 1
                                visibile = 20
                                x_occh = 6
                                y_occh = 5
                                Call p_operaz(350, 200, 30, 30, x_occh, y_occh, n, n1, n2, n3, n4, x_cart, visibile, diametr)

                                Call att_niente()
                        End Select

                    Case Is > 1
                        Call att_niente()
                End Select

            Case 2
                Select Case sotto_es
                    Case 1
                        Select Case stato_es
                            Case "inizio"

                                n = "1. Togli 4 unità dall'abaco usando i pulsanti del mouse e premi 'Invio'."
                                n1 = spieg_abaco
                                Call p_cons8(n, 100, 18, 12, 9, True, n1, 3)
                                ' 136 - 4 = 132.
                                n = 132
                                ' The target 132 is passed through the local n. The units need no
                                ' regroup, since 6 is at least 4.
                                Call att_abaco_mod_ok2(n, 3, 0, True)

                        End Select
                    Case Is > 1
                        Call att_abaco_mod_ok2(num, 3, 0, True)
                End Select


            Case 3

                Select Case sotto_es
                    Case 1
                        Select Case stato_es
                            Case "inizio"
                                n = "2. Ora esegui con i numeri 6 meno 4 e scrivi il risultato dove c'è il cursore."
                                n1 = ""
                                Call p_cons8(n, 100, 14, 12, 9, True, n1, 3)
                                d = "Scrivi il risultato"
                                ' 6 - 4 = 2, in units column 4.
                                a = {"2"}
                                b = {4}
                                c = {4}

                                x_cart = New Integer(0) {}
                                y_cart = {d}
                                s_u = New Integer(0) {}
                                diametr = 1
                                ' n 6 and n1 5 match x_occh and y_occh of this grid.
                                n = 6
                                n1 = 5
                                Call att_operaz(a, b, c, x_cart, y_cart, s_u, n, n1, diametr)

                        End Select
                    Case Is > 1
                        d = "Scrivi il risultato"
                        a = {"2"}
                        b = {4}
                        c = {4}

                        x_cart = New Integer(0) {}
                        y_cart = {d}
                        s_u = New Integer(0) {}
                        diametr = 1
                        n = 6
                        n1 = 5
                        Call att_operaz(a, b, c, x_cart, y_cart, s_u, n, n1, diametr)

                End Select


            Case 4
                Select Case sotto_es
                    Case 1
                        Select Case stato_es
                            Case "inizio"
                                ' The abacus removal of 5 tens comes before the written regroup at
                                ' ne 5, so the pupil regroups on the abacus first and then writes
                                ' it.
                                n = "3. Togli 5 decine dall'abaco usando i pulsanti del mouse e premi 'Invio'."
                                n1 = spieg_abaco
                                Call p_cons8(n, 100, 18, 12, 9, True, n1, 3)
                                ' 132 - 50 = 82. It is stored in num for the retry branch.
                                num = 82
                                Call att_abaco_mod_ok2(num, 3, 0, True)

                        End Select
                    Case Is > 1
                        Call att_abaco_mod_ok2(num, 3, 0, True)
                End Select

            Case 5
                Select Case sotto_es
                    Case 1
                        Select Case stato_es
                            Case "inizio"
                                ' The regrouped form 13-5 is given in the text, and the answer 8
                                ' goes in the tens column.
                                n = "4. Ora esegui con i numeri 3 meno 5 (con il cambio è come fare 13-5)e scrivi il risultato."
                                n1 = ""
                                Call p_cons8(n, 100, 14, 12, 9, True, n1, 3)

                                d = "Scrivi il risultato"
                                ' 13 - 5 = 8, in tens column 3.
                                a = {"8"}
                                b = {3}
                                c = {4}

                                x_cart = New Integer(0) {}
                                y_cart = {d}
                                s_u = New Integer(0) {}
                                diametr = 1
                                n = 6
                                n1 = 5
                                Call att_operaz(a, b, c, x_cart, y_cart, s_u, n, n1, diametr)

                        End Select
                    Case Is > 1
                        d = "Scrivi il risultato"
                        a = {"8"}
                        b = {3}
                        c = {4}

                        x_cart = New Integer(0) {}
                        y_cart = {d}
                        s_u = New Integer(0) {}
                        diametr = 1
                        n = 6
                        n1 = 5
                        Call att_operaz(a, b, c, x_cart, y_cart, s_u, n, n1, diametr)

                End Select

            Case 6
                Select Case sotto_es
                    Case 1
                        Select Case stato_es
                            Case "inizio"
                                n = "5. Ora indica quante centinaia sono rimaste dopo il cambio e scrivi questo dato dove vedi il cursore."
                                n1 = ""
                                Call p_cons8(n, 100, 16, 12, 9, True, n1, 3)
                                ' lin_t(2) is made visible at the step that writes above the
                                ' minuend.
                                lin_t(2).Visible = True
                                d = "Scrivi il risultato"
                                ' 1 hundred less the regrouped one leaves 0, written above column
                                ' 2.
                                a = {"0"}
                                b = {2}
                                c = {1}

                                x_cart = New Integer(0) {}
                                y_cart = {d}
                                s_u = New Integer(0) {}
                                diametr = 1
                                n = 6
                                n1 = 5
                                Call att_operaz(a, b, c, x_cart, y_cart, s_u, n, n1, diametr)

                        End Select
                    Case Is > 1
                        d = "Scrivi il risultato"
                        a = {"0"}
                        b = {2}
                        c = {1}

                        x_cart = New Integer(0) {}
                        y_cart = {d}
                        s_u = New Integer(0) {}
                        diametr = 1
                        n = 6
                        n1 = 5
                        Call att_operaz(a, b, c, x_cart, y_cart, s_u, n, n1, diametr)

                End Select

            Case 7
                Select Case sotto_es
                    Case 1
                        Select Case stato_es
                            Case "inizio"
                                ' This step needs a dash, not a digit. The prompt text says so,
                                ' because the expected entry is compared as the string "-".
                                n = "6. Ora esegui con i numeri 0 meno 0 e metti un trattino'-' al posto di zero nella casella dove vedi il cursore."
                                n1 = ""
                                Call p_cons8(n, 100, 16, 12, 9, True, n1, 3)
                                lin_t(2).Visible = True

                                d = "Scrivi il risultato"
                                ' The expected entry is "-", not "0": 0 - 0 in the hundreds is
                                ' shown as a dash, as the instruction text says.
                                a = {"-"}
                                b = {2}
                                c = {4}

                                x_cart = New Integer(0) {}
                                y_cart = {d}
                                s_u = New Integer(0) {}
                                diametr = 1
                                n = 6
                                n1 = 5
                                Call att_operaz(a, b, c, x_cart, y_cart, s_u, n, n1, diametr)

                        End Select
                    Case Is > 1
                        d = "Scrivi il risultato"
                        a = {"-"}
                        b = {2}
                        c = {4}

                        x_cart = New Integer(0) {}
                        y_cart = {d}
                        s_u = New Integer(0) {}
                        diametr = 1
                        n = 6
                        n1 = 5
                        Call att_operaz(a, b, c, x_cart, y_cart, s_u, n, n1, diametr)

                End Select


            ' The close comes at ne 8, one step earlier than esercizio05, because there is no
            ' hundreds abacus step.
            Case 8
                Select Case sotto_es
                    Case 1
                        stato_es = memorizza(,,,,,,,,,,, True)
                        If stato_es = "inizio" Then
                            n = "L'operazione  è finita, puoi procedere."
                            Call p_cons1(n)

                            Call att_niente()
                        End If

                    Case Is > 1
                        Call att_niente()
                End Select
        End Select
    End Sub

    ''' <summary>
    ''' 62 - 34 with the column only. p_abaco is not called, so there is no abacus step. 12 - 4 = 8,
    ''' 5 tens are left, and 5 - 3 = 2, for a result of 28.
    ''' </summary>
    Private Sub esercizio07()
        ' The same scratch variables are declared as in the abacus exercises, although no abacus
        ' is drawn here.
        Dim stato_es As Object, ricord As Object, num_f As Object, sopra As Object, s_u As Object, s_d As Object, un As Object
        Dim a As Object, b As Object, c As Object, d As Object, e As Object, f As Object
        Dim x_cart As Object, y_cart As Object, spes_cart As Object, mod_cart As Object, visibile As Object, num_cart As Object
        Dim stato As Object, occh As Object, x_occh As Object, y_occh = Nothing, diametr As Object
        Dim n As Object, n1 As Object, n2 As Object, n3 As Object, n4 As Object

        stato_es = memorizza(,,,,,,,,,,, True)

        Select Case ne
            Case 1
                Select Case sotto_es
                    Case 1
                        Select Case stato_es
                            Case "inizio"
                                Call scarica_es()
                                ' No p_abaco call follows, so the screen holds only the
                                ' instruction and the column.
                                n = "Esegui questa sottrazione 62 - 34 senza l'aiuto dell'abaco seguendo passo a passo le istruzioni che leggerai su questo pannello. Premi 'Invio' per cominciare."
                                n1 = ""
                                Call p_cons8(n, 100, 16, 12, 9, True, n1, 3)
                                n = {"6", "2", "-", "3", "4", "="}
                                n1 = {2, 3, 4, 2, 3, 4}
                                n2 = {2, 2, 2, 3, 3, 3}
                                ' n3, n4, x_cart, x_occh and y_occh are the two-digit values also
                                ' used by esercizio03 and esercizio04.
                                n3 = {2, 2.9}
                                n4 = {4, 1}

                                x_cart = {3, 0.65}
                                diametr = 1
                                visibile = 20
                                x_occh = 5
                                y_occh = 5
                                Call p_operaz(350, 200, 30, 30, x_occh, y_occh, n, n1, n2, n3, n4, x_cart, visibile, diametr)

                                Call att_niente()
                        End Select

                    Case Is > 1
                        Call att_niente()
                End Select

            ' The first typed step goes straight to the regrouped units, because there is no
            ' abacus removal before it.
            Case 2
                Select Case sotto_es
                    Case 1
                        Select Case stato_es
                            Case "inizio"

                                n = "1.  2 meno 4 lo puoi fare se fai il cambio di una decina; praticamente calcoli 12 meno 4 e poi scrivi il risultato."
                                n1 = ""
                                Call p_cons8(n, 100, 14, 12, 9, True, n1, 3)
                                d = "Scrivi il risultato"
                                ' 12 - 4 = 8, in units column 3.
                                a = {"8"}
                                b = {3}
                                c = {4}

                                x_cart = New Integer(0) {}
                                y_cart = {d}
                                s_u = New Integer(0) {}
                                diametr = 1
                                ' n and n1 are 5, matching x_occh and y_occh of the two-digit grid
                                ' drawn at ne 1.
                                n = 5
                                n1 = 5
                                Call att_operaz(a, b, c, x_cart, y_cart, s_u, n, n1, diametr)
                        End Select
                    Case Is > 1
                        d = "Scrivi il risultato"
                        a = {"8"}
                        b = {3}
                        c = {4}
                        x_cart = New Integer(0) {}
                        y_cart = {d}
                        s_u = New Integer(0) {}
                        diametr = 1
                        n = 5
                        n1 = 5
                        Call att_operaz(a, b, c, x_cart, y_cart, s_u, n, n1, diametr)


                End Select

            Case 3
                Select Case sotto_es
                    Case 1
                        Select Case stato_es
                            Case "inizio"
                                n = "2. Ora indica quante decine sono rimaste dopo il cambio e scrivi questo dato dove vedi il cursore."
                                n1 = ""
                                Call p_cons8(n, 100, 16, 12, 9, True, n1, 3)
                                ' lin_t(2) is made visible here, before the tens left are written
                                ' in row 1.
                                lin_t(2).Visible = True
                                d = "Scrivi il risultato"
                                ' 6 tens less the regrouped one leaves 5, written above the tens
                                ' in row 1.
                                a = {"5"}
                                b = {2}
                                c = {1}

                                x_cart = New Integer(0) {}
                                y_cart = {d}
                                s_u = New Integer(0) {}
                                diametr = 1
                                n = 5
                                n1 = 5
                                Call att_operaz(a, b, c, x_cart, y_cart, s_u, n, n1, diametr)

                        End Select
                    Case Is > 1
                        d = "Scrivi il risultato"
                        a = {"5"}
                        b = {2}
                        c = {1}

                        x_cart = New Integer(0) {}
                        y_cart = {d}
                        s_u = New Integer(0) {}
                        diametr = 1
                        n = 5
                        n1 = 5
                        Call att_operaz(a, b, c, x_cart, y_cart, s_u, n, n1, diametr)

                End Select

            ' This step does not set lin_t(2).Visible itself. The setting made at ne 3 carries
            ' over.
            Case 4
                Select Case sotto_es
                    Case 1
                        Select Case stato_es
                            Case "inizio"
                                n = "3. Ora esegui con i numeri 5 meno 3 e scrivi il risultato nella casella dove vedi il cursore."
                                n1 = ""
                                Call p_cons8(n, 100, 16, 12, 9, True, n1, 3)
                                d = "Scrivi il risultato"
                                ' 5 - 3 = 2, in tens column 2 and row 4, which completes 28.
                                a = {"2"}
                                b = {2}
                                c = {4}

                                x_cart = New Integer(0) {}
                                y_cart = {d}
                                s_u = New Integer(0) {}
                                diametr = 1
                                n = 5
                                n1 = 5
                                Call att_operaz(a, b, c, x_cart, y_cart, s_u, n, n1, diametr)

                        End Select
                    Case Is > 1
                        d = "Scrivi il risultato"
                        a = {"2"}
                        b = {2}
                        c = {4}

                        x_cart = New Integer(0) {}
                        y_cart = {d}
                        s_u = New Integer(0) {}
                        diametr = 1
                        n = 5
                        n1 = 5
                        Call att_operaz(a, b, c, x_cart, y_cart, s_u, n, n1, diametr)

                End Select

            ' The close comes at ne 5, the number of steps set for this exercise.
            Case 5
                Select Case sotto_es
                    Case 1
                        stato_es = memorizza(,,,,,,,,,,, True)
                        If stato_es = "inizio" Then
                            n = "L'operazione  è finita, puoi procedere."
                            Call p_cons1(n)

                            Call att_niente()
                        End If

                    Case Is > 1
                        Call att_niente()
                End Select
        End Select
    End Sub

    ''' <summary>
    ''' 124 - 62 with the column only. 4 - 2 = 2, then 12 - 6 = 6 by regrouping the single hundred.
    ''' That leaves 0 hundreds and a "-" in the hundreds result, for a result of 62.
    ''' </summary>
    Private Sub esercizio08()
        ' The declarations are the same as in the other column exercises.
        Dim stato_es As Object, ricord As Object, num_f As Object, sopra As Object, s_u As Object, s_d As Object, un As Object
        Dim a As Object, b As Object, c As Object, d As Object, e As Object, f As Object
        Dim x_cart As Object, y_cart As Object, spes_cart As Object, mod_cart As Object, visibile As Object, num_cart As Object
        Dim stato As Object, occh As Object, x_occh As Object, y_occh = Nothing, diametr As Object
        Dim n As Object, n1 As Object, n2 As Object, n3 As Object, n4 As Object

        stato_es = memorizza(,,,,,,,,,,, True)

        Select Case ne
            Case 1
                Select Case sotto_es
                    Case 1
                        Select Case stato_es
                            Case "inizio"
                                Call scarica_es()
                                ' The 124 in this text and the digits "1", "2" and "4" in n must
                                ' agree.
                                n = "Esegui questa sottrazione 124 - 62  senza l'abaco e con i numeri seguendo passo a passo le istruzioni che leggerai su questo pannello. Premi 'Invio' per cominciare."
                                n1 = ""
                                Call p_cons8(n, 100, 16, 12, 9, True, n1, 3)
                                ' Same right-aligned layout as esercizio06: the subtrahend starts
                                ' at column 3.
                                n = {"1", "2", "4", "-", "6", "2", "="}
                                ' The columns follow esercizio06: minuend in 2 to 4, subtrahend in
                                ' 3 and 4, "-" and "=" in column 5.
                                n1 = {2, 3, 4, 5, 3, 4, 5}
                                n2 = {2, 2, 2, 2, 3, 3, 3}
                                n3 = {2, 2}
                                n4 = {4, 1}

                                x_cart = {4, 0.65}
                                diametr = 1
                                visibile = 20
                                x_occh = 6
                                y_occh = 5
                                Call p_operaz(350, 200, 30, 30, x_occh, y_occh, n, n1, n2, n3, n4, x_cart, visibile, diametr)

                                Call att_niente()
                        End Select

                    Case Is > 1
                        Call att_niente()
                End Select

            ' With no abacus, the first typed step handles the units directly. 4 is at least 2, so
            ' there is no regroup.
            Case 2
                Select Case sotto_es
                    Case 1
                        Select Case stato_es
                            Case "inizio"

                                n = "2.Esegui con i numeri 4 meno 2 e scrivi il risultato dove c'è il cursore."
                                n1 = ""
                                Call p_cons8(n, 100, 14, 12, 9, True, n1, 3)
                                d = "Scrivi il risultato"
                                ' 4 - 2 = 2, in units column 4.
                                a = {"2"}
                                b = {4}
                                c = {4}

                                x_cart = New Integer(0) {}
                                y_cart = {d}
                                s_u = New Integer(0) {}
                                diametr = 1
                                ' n 6 and n1 5 match x_occh and y_occh of the three-digit grid.
                                n = 6
                                n1 = 5
                                Call att_operaz(a, b, c, x_cart, y_cart, s_u, n, n1, diametr)
                        End Select
                    Case Is > 1
                        d = "Scrivi il risultato"
                        a = {"2"}
                        b = {4}
                        c = {4}
                        x_cart = New Integer(0) {}
                        y_cart = {d}
                        s_u = New Integer(0) {}
                        diametr = 1
                        n = 6
                        n1 = 5
                        Call att_operaz(a, b, c, x_cart, y_cart, s_u, n, n1, diametr)


                End Select

            ' The tens regroup from the single hundred: 2 is less than 6, so the tens digit is
            ' computed as 12 - 6.
            Case 3
                Select Case sotto_es
                    Case 1
                        Select Case stato_es
                            Case "inizio"
                                n = "4. Ora esegui con i numeri 2 meno 6 (con il cambio è come fare 12-6)e scrivi il risultato."
                                n1 = ""
                                Call p_cons8(n, 100, 16, 12, 9, True, n1, 3)
                                ' lin_t(2) is made visible at this step, one step before the
                                ' hundreds left are written in row 1.
                                lin_t(2).Visible = True
                                d = "Scrivi il risultato"
                                ' 12 - 6 = 6, in tens column 3.
                                a = {"6"}
                                b = {3}
                                c = {4}

                                x_cart = New Integer(0) {}
                                y_cart = {d}
                                s_u = New Integer(0) {}
                                diametr = 1
                                n = 6
                                n1 = 5
                                Call att_operaz(a, b, c, x_cart, y_cart, s_u, n, n1, diametr)

                        End Select
                    Case Is > 1
                        d = "Scrivi il risultato"
                        a = {"6"}
                        b = {3}
                        c = {4}

                        x_cart = New Integer(0) {}
                        y_cart = {d}
                        s_u = New Integer(0) {}
                        diametr = 1
                        n = 6
                        n1 = 5
                        Call att_operaz(a, b, c, x_cart, y_cart, s_u, n, n1, diametr)

                End Select

            Case 4
                Select Case sotto_es
                    Case 1
                        Select Case stato_es
                            Case "inizio"
                                n = "5. Ora indica quante centinaia sono rimaste dopo il cambio e scrivi questo dato dove vedi il cursore."
                                n1 = ""
                                Call p_cons8(n, 100, 16, 12, 9, True, n1, 3)
                                ' Writing 0 above the hundreds records that the only hundred went
                                ' to the tens.
                                d = "Scrivi il risultato"
                                ' 1 hundred less the regrouped one leaves 0, in row 1 above the
                                ' hundreds.
                                a = {"0"}
                                b = {2}
                                c = {1}

                                x_cart = New Integer(0) {}
                                y_cart = {d}
                                s_u = New Integer(0) {}
                                diametr = 1
                                n = 6
                                n1 = 5
                                Call att_operaz(a, b, c, x_cart, y_cart, s_u, n, n1, diametr)

                        End Select
                    Case Is > 1
                        d = "Scrivi il risultato"
                        a = {"0"}
                        b = {2}
                        c = {1}

                        x_cart = New Integer(0) {}
                        y_cart = {d}
                        s_u = New Integer(0) {}
                        diametr = 1
                        n = 6
                        n1 = 5
                        Call att_operaz(a, b, c, x_cart, y_cart, s_u, n, n1, diametr)

                End Select

            Case 5
                Select Case sotto_es
                    Case 1
                        Select Case stato_es
                            Case "inizio"
                                ' 0 - 0 leaves nothing in the hundreds, and the expected entry is
                                ' the string "-".
                                n = "6. Ora esegui con i numeri 0 meno 0 e metti un trattino'-' al posto di zero nella casella dove vedi il cursore."
                                n1 = ""
                                Call p_cons8(n, 100, 16, 12, 9, True, n1, 3)
                                d = "Scrivi il risultato"
                                ' 0 - 0 in the hundreds is entered as "-".
                                a = {"-"}
                                b = {2}
                                c = {4}

                                x_cart = New Integer(0) {}
                                y_cart = {d}
                                s_u = New Integer(0) {}
                                diametr = 1
                                n = 6
                                n1 = 5
                                Call att_operaz(a, b, c, x_cart, y_cart, s_u, n, n1, diametr)

                        End Select
                    Case Is > 1
                        d = "Scrivi il risultato"
                        a = {"-"}
                        b = {2}
                        c = {4}

                        x_cart = New Integer(0) {}
                        y_cart = {d}
                        s_u = New Integer(0) {}
                        diametr = 1
                        n = 6
                        n1 = 5
                        Call att_operaz(a, b, c, x_cart, y_cart, s_u, n, n1, diametr)

                End Select

            ' The close comes at ne 6, the number of steps set for this exercise.
            Case 6
                Select Case sotto_es
                    Case 1
                        stato_es = memorizza(,,,,,,,,,,, True)
                        If stato_es = "inizio" Then
                            n = "L'operazione  è finita, puoi procedere."
                            Call p_cons1(n)

                            Call att_niente()
                        End If

                    Case Is > 1
                        Call att_niente()
                End Select
        End Select
    End Sub

    ''' <summary>
    ''' 536 - 242 done alone in a single step: all four entries are armed at once instead of one per
    ''' step. The result is 294.
    ''' </summary>
    Private Sub esercizio09()
        ' The declarations are the same as in the guided exercises. Here the whole subtraction is
        ' armed in one step.
        Dim stato_es As Object, ricord As Object, num_f As Object, sopra As Object, s_u As Object, s_d As Object, un As Object
        Dim a As Object, b As Object, c As Object, d As Object, e As Object, f As Object
        Dim x_cart As Object, y_cart As Object, spes_cart As Object, mod_cart As Object, visibile As Object, num_cart As Object
        Dim stato As Object, occh As Object, x_occh As Object, y_occh = Nothing, diametr As Object
        Dim n As Object, n1 As Object, n2 As Object, n3 As Object, n4 As Object

        stato_es = memorizza(,,,,,,,,,,, True)

        Select Case ne
            Case 1
                Select Case sotto_es
                    Case 1
                        Select Case stato_es
                            Case "inizio"
                                ' scarica_es runs because this exercise draws a new grid. Nothing
                                ' carries over from the previous exercise.
                                Call scarica_es()
                                n = "Esegui questa sottrazione da solo, scrivendo nei quadretti dove c'è il cursore e ricordandoti di fare il cambio dove è necessario."
                                n1 = ""
                                ' The last argument of p_cons8 is 1 here, as in esercizio01's odd
                                ' steps and esercizio02, where the guided steps pass 3.
                                Call p_cons8(n, 100, 16, 12, 9, True, n1, 1)
                                n = {"5", "3", "6", "-", "2", "4", "2", "="}
                                ' Both numbers have three digits, so minuend and subtrahend use
                                ' the same columns 2 to 4, with the signs in column 5.
                                n1 = {2, 3, 4, 5, 2, 3, 4, 5}
                                n2 = {2, 2, 2, 2, 3, 3, 3, 3}
                                n3 = {2, 2}
                                n4 = {4, 1}

                                x_cart = {4, 0.65}
                                diametr = 1
                                ' visibile is 22 with 40-pixel cells, where the guided exercises
                                ' use 20 with 30-pixel cells.
                                visibile = 22
                                x_occh = 6
                                y_occh = 5
                                ' The grid is drawn at 220, 200 with 40 by 40 cells, larger than
                                ' the 30 by 30 cells at 350 in the guided exercises.
                                Call p_operaz(220, 200, 40, 40, x_occh, y_occh, n, n1, n2, n3, n4, x_cart, visibile, diametr)

                                d = "Scrivi il risultato"
                                ' Entries n, columns n1 and rows n2 are listed in the order the
                                ' column method produces them. 6 - 2 = 4 (units, row 4). 13 - 4 =
                                ' 9 (tens, row 4). 5 - 1 = 4 (hundreds left, row 1). 4 - 2 = 2
                                ' (hundreds, row 4).
                                n = {"4", "9", "4", "2"}
                                n1 = {4, 3, 2, 2}
                                n2 = {4, 4, 1, 4}
                                ' a and c are empty one-element Integer arrays in the fourth and
                                ' sixth slots. esercizio10 puts {1} and {3} in those same slots.
                                a = New Integer(0) {}
                                b = {d}
                                c = New Integer(0) {}
                                diametr = 1
                                ' x_occh and y_occh are set again to 6 and 5, the values they
                                ' already hold from the p_operaz call. They go in the seventh and
                                ' eighth slots.
                                x_occh = 6
                                y_occh = 5
                                ' Same argument order as in the guided steps: entries, then
                                ' columns, then rows, with the prompt d in the fifth slot. Here it
                                ' carries four entries.
                                Call att_operaz(n, n1, n2, a, b, c, x_occh, y_occh, diametr)

                        End Select
                    Case Is > 1
                        d = "Scrivi il risultato"
                        ' The retry must list the same entries and cells as the first entry.
                        n = {"4", "9", "4", "2"}
                        n1 = {4, 3, 2, 2}
                        n2 = {4, 4, 1, 4}
                        a = New Integer(0) {}
                        b = {d}
                        c = New Integer(0) {}
                        ' n4 takes the last argument on the retry, with the same value 1 that
                        ' diametr carries on the first entry.
                        n4 = 1
                        x_occh = 6
                        y_occh = 5
                        ' The retry redraws nothing and rebuilds all four entries, so any change
                        ' to the answers must be made in both branches.
                        Call att_operaz(n, n1, n2, a, b, c, x_occh, y_occh, n4)


                End Select
        End Select
    End Sub

    ''' <summary>
    ''' 454 - 416 done alone. 14 - 6 = 8, 5 tens less the regrouped one leaves 4, and 4 - 1 = 3. The
    ''' hundreds give 4 - 4 = 0, shown as "-". The result is 38.
    ''' </summary>
    Private Sub esercizio10()
        Dim stato_es As Object, ricord As Object, num_f As Object, sopra As Object, s_u As Object, s_d As Object, un As Object
        Dim a As Object, b As Object, c As Object, d As Object, e As Object, f As Object
        Dim x_cart As Object, y_cart As Object, spes_cart As Object, mod_cart As Object, visibile As Object, num_cart As Object
        Dim stato As Object, occh As Object, x_occh As Object, y_occh = Nothing, diametr As Object
        Dim n As Object, n1 As Object, n2 As Object, n3 As Object, n4 As Object

        stato_es = memorizza(,,,,,,,,,,, True)

        Select Case ne
            Case 1
                Select Case sotto_es
                    Case 1
                        Select Case stato_es
                            Case "inizio"
                                Call scarica_es()
                                n = "Esegui questa sottrazione da solo, scrivendo nei quadretti dove c'è il cursore e ricordandoti di fare il cambio dove è necessario."
                                n1 = ""
                                Call p_cons8(n, 100, 16, 12, 9, True, n1, 1)
                                ' In 454 - 416 the units regroup (4 is less than 6), while the
                                ' tens and hundreds do not.
                                n = {"4", "5", "4", "-", "4", "1", "6", "="}
                                n1 = {2, 3, 4, 5, 2, 3, 4, 5}
                                n2 = {2, 2, 2, 2, 3, 3, 3, 3}
                                n3 = {2, 2}
                                n4 = {4, 1}

                                x_cart = {4, 0.65}
                                diametr = 1
                                visibile = 22
                                x_occh = 6
                                y_occh = 5
                                Call p_operaz(220, 200, 40, 40, x_occh, y_occh, n, n1, n2, n3, n4, x_cart, visibile, diametr)

                                ' The prompt differs from esercizio09 because one of the four
                                ' entries is a dash standing for zero.
                                d = "Metti un trattino al posto dello zero."
                                ' Order: 8 (units, row 4), 4 (tens left, column 3, row 1), 3
                                ' (tens, row 4), "-" (hundreds, column 2, row 4). The prompt d
                                ' tells the pupil that the dash replaces the zero.
                                n = {"8", "4", "3", "-"}
                                n1 = {4, 3, 3, 2}
                                n2 = {4, 1, 4, 4}
                                ' a {1} and c {3} fill the fourth and sixth slots, where
                                ' esercizio09 passes empty Integer arrays. The retry branch passes
                                ' the same pair.
                                a = {1}
                                b = {d}
                                c = {3}
                                diametr = 1
                                x_occh = 6
                                y_occh = 5
                                ' All four entries are armed together, with the same argument
                                ' order as esercizio09.
                                Call att_operaz(n, n1, n2, a, b, c, x_occh, y_occh, diametr)
                        End Select
                    Case Is > 1
                        d = "Metti un trattino al posto dello zero."
                        n = {"8", "4", "3", "-"}
                        n1 = {4, 3, 3, 2}
                        n2 = {4, 1, 4, 4}
                        a = {1}
                        b = {d}
                        c = {3}
                        ' n4 carries the value 1 in the last slot, the same value diametr has on
                        ' the first entry.
                        n4 = 1
                        x_occh = 6
                        y_occh = 5
                        Call att_operaz(n, n1, n2, a, b, c, x_occh, y_occh, n4)

                End Select
        End Select
    End Sub

    ''' <summary>
    ''' This procedure has no body, and ritorno does not call it: esercx 11 exits before any
    ''' exercise.
    ''' </summary>
    Private Sub esercizio11()

    End Sub

    ''' <summary>
    ''' This procedure has no body, and ritorno's Case 12 is empty, so it is not called either.
    ''' </summary>
    Private Sub esercizio12()

    End Sub
    ''' <summary>
    ''' If f.rit is hidden, the first screen is drawn. Once f.rit is visible, the same call zeroes
    ''' n_intervento, unloads everything and re-enters the current exercise through ritorno.
    ''' </summary>
    Public Sub inizio()
        ' The visibility of f.rit is the only state read. It decides between drawing the first
        ' screen and restarting the current exercise.
        If f.rit.Visible = False Then
            ' On the first call only the screen is drawn, and no exercise is dispatched.
            Call p_schermo()
        ElseIf f.rit.Visible = True Then
            ' n_intervento is zeroed before anything is unloaded.
            n_intervento = 0
            ' scarica_tutto runs before ritorno, so the exercise is redrawn after everything on
            ' screen has been unloaded.
            Call scarica_tutto()
            ' esercx, ne and sotto_es are not reset here, so ritorno re-enters the same exercise
            ' at the step where the pupil was.
            Call ritorno()
        End If
    End Sub

    ''' <summary>
    ''' Sets the step count of each exercise and starts the lesson from its beginning.
    ''' </summary>
    Public Sub prep_int()
        ' Each eserc(k) equals the last ne case handled in esercizioK: 12 for esercizio01 (ne 1 to
        ' 12), 2 for esercizio02, 7 for esercizio03 and esercizio04, 9 for esercizio05, 8 for
        ' esercizio06, 5 for esercizio07, 6 for esercizio08, and 1 for esercizio09 and
        ' esercizio10. Adding or dropping a step means changing the matching entry here too.
        eserc(1) = 12
        ' esercizio02 handles only ne 1 and 2, so its count is 2.
        eserc(2) = 2
        eserc(3) = 7
        eserc(4) = 7
        ' esercizio05 closes at ne 9, one step more than esercizio06, because it has an extra
        ' abacus step for the hundreds.
        eserc(5) = 9
        eserc(6) = 8

        eserc(7) = 5
        eserc(8) = 6

        ' esercizio09 and esercizio10 arm every entry in a single step, so each has a count of 1.
        eserc(9) = 1
        eserc(10) = 1
        eserc(11) = 0
        eserc(12) = 2

        ' With ult_eserc at 10, f.conta_es in ritorno counts down from 9 at esercx 1 to 0 at
        ' esercx 10.
        ult_eserc = 10
        ' The position counters are reset before prep_intervento runs, so the session opens on
        ' exercise 1, step 1.
        esercx = 1
        ne = 1
        sotto_es = 1
        sotto_sotto_es = 1
        ' numi is zeroed together with the position counters before prep_intervento runs.
        numi = 0
        ' prep_intervento is called last, after eserc, ult_eserc and the counters are all set.
        Call prep_intervento()
    End Sub

    ''' <summary>
    ''' Public entry to the private dispatcher ritorno, for callers outside this module.
    ''' </summary>
    Public Sub ritorno_int()
        Call ritorno()
    End Sub

    ''' <summary>
    ''' This private dispatcher is reached through inizio and ritorno_int. It updates the
    ''' remaining-count display and then runs the exercise chosen by esercx.
    ''' </summary>
    Private Sub ritorno()
        ' Shows the exercises still to come. For example, ult_eserc 10 minus esercx 3 displays 7.
        f.conta_es.text = ult_eserc - esercx
        ' Dispatches on esercx alone. Each esercizioNN then switches on ne and sotto_es itself.
        ' esercx 11 and 12 run nothing.
        Select Case esercx
            Case 1
                ' esercizio01 is the only exercise with multiple-choice questions. Its even steps
                ' use the abacus left by its odd steps.
                Call esercizio01()

            Case 2
                Call esercizio02()

            Case 3
                Call esercizio03()

            Case 4
                Call esercizio04()

            Case 5
                Call esercizio05()
            Case 6
                Call esercizio06()
            Case 7
                Call esercizio07()

            Case 8
                Call esercizio08()

            Case 9
                ' esercizio09 and esercizio10 each have a single step that arms every entry of the
                ' column at once.
                Call esercizio09()

            Case 10
                Call esercizio10()

            Case 11
                ' Exit Sub at 11 leaves ritorno right away. This has the same effect as Case 12,
                ' whose body is empty.
                Exit Sub
            Case 12
        End Select

    End Sub

End Module
End Namespace
