' Runs a series of short arithmetic and unit-conversion word problems on a shared form, with one
' Sub per problem. prep_int fills eserc with how many ne cases each problem Sub handles, resets
' the counters to the first problem and sub-step, and hands over to prep_intervento. inizio and
' ritorno_int both reach ritorno, which refreshes the conta_es counter and dispatches on esercx.
' Inside a problem, nested Selects on ne and sotto_es pick a stage, and a memorizza check gates a
' one-time setup before the stage's att_ call. Stages share module-level state: pt(1) is shifted
' left in stage 3 and shifted back in stage 4, so stages must run in order.
Namespace MathExercises
''' <summary>
''' Every problem Sub is Private, so the public entry points are inizio, prep_int and ritorno_int;
''' the rest is reached only through ritorno's dispatch on esercx.
''' </summary>
Module int26


    ''' <summary>
    ''' First single-operation problem, 24 + 18, in four stages on ne: present the text, type the
    ''' operation, carry it out on the grid, then show the finished line. The stage count of 4
    ''' matches eserc(1) in prep_int.
    ''' </summary>
    Private Sub esercizio01()
        ' Only the values 1 to 4 have a branch; any other value of ne leaves the Sub without
        ' drawing or waiting for anything.
        Select Case ne
            Case Is = 1
                ' Sub-step 1 is the first entry into a stage and runs the setup; any sotto_es
                ' above 1 re-enters the stage and only repeats the wait. A sotto_es of 0 or below
                ' matches neither branch and does nothing.
                Select Case sotto_es
                    Case Is = 1
                        ' The setup below runs only when memorizza returns "inizio". Any other
                        ' return value skips both the drawing and the att_ call, so on that pass
                        ' the stage neither redraws nor waits.
                        Select Case memorizza(Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, True, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing)
                            Case Is = "inizio"
                                p_cons8("Risolvi questo problema ad un'operazione. Premi 'Continua' per incominciare.", 80, 18, 12, 3, True, "", 3)
                                ' Loads the problem text selected by the "probl_23" and
                                ' "f.i.n.e.26" strings into a yellow box. The sibling problems
                                ' pass the same geometry and change only these two strings.
                                p_rtb(120, 560, 0, 80, Color.Yellow, "probl_23", "f.i.n.e.26")
                                ' Each argument is a one-element array, so a single item is
                                ' placed. The same shape is used for every p_ call here, which
                                ' lets one call create several items when the arrays are longer.
                                p_im2({40}, {540}, {160}, {0.8}, {0})
                                ' The white field created here is t2_t(1): stage 2 checks what is
                                ' typed into it, and stage 4 overwrites its text with the finished
                                ' sum.
                                p_t2_7({200}, {40}, {1}, {560}, {Color.White}, {""}, 18)
                                p_l2_7({20}, {100}, {1, 1}, {540}, {"Operazione"}, 10, {Color.LightCyan})
                                ' Stage 1 only presents the problem, so it waits with att_niente
                                ' instead of checking any input.
                                att_niente()
                        End Select
                    ' On re-entry, the setup is not repeated and only the wait is re-armed.
                    Case Is > 1
                        att_niente()
                End Select
            Case Is = 2
                Select Case sotto_es
                    Case Is = 1
                        Select Case memorizza(Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, True, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing)
                            Case Is = "inizio"
                                p_cons1("Scrivi nel cartellino bianco l'operazione senza risultato e poi premi 'Invio'.")
                                ' The accepted strings cover both orders of the addends, each with
                                ' and without a trailing "=", and contain no spaces. An answer
                                ' such as "24 + 18" does not match any of them.
                                att_scrivi_etich_mult_t2_2({"24+18", "24+18=", "18+24", "18+24="}, 1)
                        End Select
                    Case Is > 1
                        ' This is the same list as in the setup branch. Both copies must be
                        ' changed together, or re-entry would accept different answers from the
                        ' first entry.
                        att_scrivi_etich_mult_t2_2({"24+18", "24+18=", "18+24", "18+24="}, 1)
                End Select
            Case Is = 3
                Select Case sotto_es
                    Case Is = 1
                        Select Case memorizza(Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, True, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing)
                            Case Is = "inizio"
                                p_cons3("Esegui l'operazione sul quadrettato (leggi le spiegazioni a fianco).", spieg_operaz, 1)
                                ' Lays out 24 + 18 = on the grid. The six symbols are placed at
                                ' the matching x/y pairs: 2 and 4 at columns 2 and 3 of row 2, the
                                ' plus sign at column 4, and 1 and 8 with the equals sign on row
                                ' 3.
                                p_operaz(400, 400, 30, 30, 5, 5, {"2", "4", "+", "1", "8", "="}, {2, 3, 4, 2, 3, 4}, {2, 2, 2, 3, 3, 3}, {2}, {4}, {3}, 18, 1)
                                ' Moves pt(1) left by 150 scaled by rs to make room beside the
                                ' grid. Stage 4 adds the same amount back, so skipping either
                                ' stage leaves pt(1) out of place.
                                pt(1).left = pt(1).left - (150 * rs)
                                ' The expected result 42 is listed units digit first: "2" at
                                ' column 3 and "4" at column 2, both on row 4, which is just below
                                ' the addends. The last two size values, 5 and 5, match those
                                ' passed to p_operaz.
                                att_operaz({"2", "4"}, {3, 2}, {4, 4}, {0}, New Object() {"Scrivi il risultato"}, {0}, 5, 5, 1)
                        End Select
                    Case Is > 1
                        ' Re-entry repeats the same check with the same expected digits and cells.
                        att_operaz({"2", "4"}, {3, 2}, {4, 4}, {0}, New Object() {"Scrivi il risultato"}, {0}, 5, 5, 1)
                End Select
            ' The closing stage clears the grid and shows the whole solved operation as text.
            Case Is = 4
                Select Case sotto_es
                    Case Is = 1
                        Select Case memorizza(Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, True, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing)
                            Case Is = "inizio"
                                p_cons1("Il problema  è finito, puoi procedere.")
                                ' The loop bounds fix the counts at 30 op_t items and 10 lin_t
                                ' items; each one is hidden whether or not this problem used it.
                                For a = 1 To 30 : op_t(a).visible = False : Next
                                For a = 1 To 10 : lin_t(a).visible = False : Next
                                ' Hides the curs control on form f, which stage 3 may have left
                                ' visible.
                                My.Forms.f.curs.Visible = False
                                ' Replaces the typed operation in t2_t(1) with the full, spaced
                                ' line including the result.
                                t2_t(1).text = "24 + 18 = 42"
                                ' Undoes the 150 * rs left shift made in stage 3, so pt(1) returns
                                ' to where stage 1 left it.
                                pt(1).left = pt(1).left + (150 * rs)
                                att_niente()
                        End Select
                    Case Is > 1
                        att_niente()
                End Select
        End Select
    End Sub

    ''' <summary>
    ''' Same four-stage flow as esercizio01, for 12 + 18 = 30 with problem strings "probl_24" and
    ''' "f.i.n.e.27"; only the numbers and accepted strings change.
    ''' </summary>
    Private Sub esercizio02()
        Select Case ne
            Case Is = 1
                Select Case sotto_es
                    Case Is = 1
                        Select Case memorizza(Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, True, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing)
                            Case Is = "inizio"
                                p_cons8("Risolvi questo problema ad un'operazione. Premi 'Continua' per incominciare.", 80, 18, 12, 3, True, "", 3)
                                p_rtb(120, 560, 0, 80, Color.Yellow, "probl_24", "f.i.n.e.27")
                                p_im2({40}, {540}, {160}, {0.8}, {0})
                                p_t2_7({200}, {40}, {1}, {560}, {Color.White}, {""}, 18)
                                p_l2_7({20}, {100}, {1, 1}, {540}, {"Operazione"}, 10, {Color.LightCyan})
                                att_niente()
                        End Select
                    Case Is > 1
                        att_niente()
                End Select
            Case Is = 2
                Select Case sotto_es
                    Case Is = 1
                        Select Case memorizza(Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, True, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing)
                            Case Is = "inizio"
                                p_cons1("Scrivi nel cartellino bianco l'operazione senza risultato e poi premi 'Invio'.")
                                ' Accepts 12+18 or 18+12, each with or without a trailing "=".
                                att_scrivi_etich_mult_t2_2({"12+18", "12+18=", "18+12", "18+12="}, 1)
                        End Select
                    Case Is > 1
                        att_scrivi_etich_mult_t2_2({"12+18", "12+18=", "18+12", "18+12="}, 1)
                End Select
            Case Is = 3
                Select Case sotto_es
                    Case Is = 1
                        Select Case memorizza(Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, True, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing)
                            Case Is = "inizio"
                                p_cons3("Esegui l'operazione sul quadrettato (leggi le spiegazioni a fianco).", spieg_operaz, 1)
                                ' The grid holds 1 and 2 on row 2 and 1 and 8 on row 3, in the
                                ' same cells as esercizio01.
                                p_operaz(400, 400, 30, 30, 5, 5, {"1", "2", "+", "1", "8", "="}, {2, 3, 4, 2, 3, 4}, {2, 2, 2, 3, 3, 3}, {2}, {4}, {3}, 18, 1)
                                pt(1).left = pt(1).left - (150 * rs)
                                ' The result 30 is again listed units first: "0" goes to column 3
                                ' and "3" to column 2, both on row 4.
                                att_operaz({"0", "3"}, {3, 2}, {4, 4}, {0}, New Object() {"Scrivi il risultato"}, {0}, 5, 5, 1)
                        End Select
                    Case Is > 1
                        att_operaz({"0", "3"}, {3, 2}, {4, 4}, {0}, New Object() {"Scrivi il risultato"}, {0}, 5, 5, 1)
                End Select
            Case Is = 4
                Select Case sotto_es
                    Case Is = 1
                        Select Case memorizza(Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, True, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing)
                            Case Is = "inizio"
                                p_cons1("Il problema  è finito, puoi procedere.")
                                For a = 1 To 30 : op_t(a).visible = False : Next
                                For a = 1 To 10 : lin_t(a).visible = False : Next
                                My.Forms.f.curs.Visible = False
                                ' The final text must agree with the digits checked in stage 3: 12
                                ' + 18 = 30.
                                t2_t(1).text = "12 + 18 = 30"
                                pt(1).left = pt(1).left + (150 * rs)
                                att_niente()
                        End Select
                    Case Is > 1
                        att_niente()
                End Select
        End Select
    End Sub

    ''' <summary>
    ''' Three-addend version of the same flow, for 24 + 18 + 12 = 54, using the problem strings
    ''' "probl_25" and "f.i.n.e.28".
    ''' </summary>
    Private Sub esercizio03()
        Select Case ne
            Case Is = 1
                Select Case sotto_es
                    Case Is = 1
                        Select Case memorizza(Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, True, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing)
                            Case Is = "inizio"
                                p_cons8("Risolvi questo problema ad un'operazione. Premi 'Continua' per incominciare.", 80, 18, 12, 3, True, "", 3)
                                p_rtb(120, 560, 0, 80, Color.Yellow, "probl_25", "f.i.n.e.28")
                                p_im2({40}, {540}, {160}, {0.8}, {0})
                                p_t2_7({200}, {40}, {1}, {560}, {Color.White}, {""}, 18)
                                p_l2_7({20}, {100}, {1, 1}, {540}, {"Operazione"}, 10, {Color.LightCyan})
                                att_niente()
                        End Select
                    Case Is > 1
                        att_niente()
                End Select
            Case Is = 2
                Select Case sotto_es
                    Case Is = 1
                        Select Case memorizza(Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, True, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing)
                            Case Is = "inizio"
                                p_cons1("Scrivi nel cartellino bianco l'operazione senza risultato e poi premi 'Invio'.")
                                ' Lists all six orderings of the three addends, each with and
                                ' without "=", which gives twelve accepted strings. The same list
                                ' appears again in the re-entry branch below.
                                att_scrivi_etich_mult_t2_2({"24+18+12", "24+18+12=", "24+12+18", "24+12+18=",
                                "18+24+12", "18+24+12=", "18+12+24", "18+12+24=", "12+24+18", "12+24+18=", "12+18+24", "12+18+24="}, 1)
                        End Select
                    Case Is > 1
                        att_scrivi_etich_mult_t2_2({"24+18+12", "24+18+12=", "24+12+18", "24+12+18=",
                                                    "18+24+12", "18+24+12=", "18+12+24", "18+12+24=", "12+24+18", "12+24+18=", "12+18+24", "12+18+24="}, 1)
                End Select
            Case Is = 3
                Select Case sotto_es
                    Case Is = 1
                        Select Case memorizza(Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, True, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing)
                            Case Is = "inizio"
                                p_cons3("Esegui l'operazione sul quadrettato (leggi le spiegazioni a fianco).", spieg_operaz, 1)
                                ' The third addend sits on row 4, so the equals sign and the
                                ' result move down one row. The last size value rises from 5 to 6,
                                ' and the 5 in the second-to-last array is the row the result now
                                ' takes.
                                p_operaz(400, 400, 30, 30, 5, 6, {"2", "4", "+", "1", "8", "+", "1", "2", "="}, {2, 3, 4, 2, 3, 4, 2, 3, 4}, {2, 2, 2, 3, 3, 3, 4, 4, 4}, {2}, {5}, {3}, 18, 1)
                                pt(1).left = pt(1).left - (150 * rs)
                                ' Expects 54 units first on row 5: "4" at column 3 and "5" at
                                ' column 2. The 5 and 6 passed here match the sizes given to
                                ' p_operaz above.
                                att_operaz({"4", "5"}, {3, 2}, {5, 5}, {0}, New Object() {"Scrivi il risultato"}, {0}, 5, 6, 1)
                        End Select
                    Case Is > 1
                        att_operaz({"4", "5"}, {3, 2}, {5, 5}, {0}, New Object() {"Scrivi il risultato"}, {0}, 5, 6, 1)
                End Select
            Case Is = 4
                Select Case sotto_es
                    Case Is = 1
                        Select Case memorizza(Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, True, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing)
                            Case Is = "inizio"
                                p_cons1("Il problema  è finito, puoi procedere.")
                                For a = 1 To 30 : op_t(a).visible = False : Next
                                For a = 1 To 10 : lin_t(a).visible = False : Next
                                My.Forms.f.curs.Visible = False
                                ' The displayed line lists the addends in a different order from
                                ' the grid. The sum is 54 either way.
                                t2_t(1).text = "24 + 12 + 18 = 54"
                                pt(1).left = pt(1).left + (150 * rs)
                                att_niente()
                        End Select
                    Case Is > 1
                        att_niente()
                End Select
        End Select
    End Sub

    ''' <summary>
    ''' Same three-addend flow as esercizio03 with the grid order 12, 18, 24, using problem strings
    ''' "probl_26" and "f.i.n.e.28.b". The accepted operation strings are identical to
    ''' esercizio03's.
    ''' </summary>
    Private Sub esercizio04()
        Select Case ne
            Case Is = 1
                Select Case sotto_es
                    Case Is = 1
                        Select Case memorizza(Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, True, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing)
                            Case Is = "inizio"
                                p_cons8("Risolvi questo problema ad un'operazione. Premi 'Continua' per incominciare.", 80, 18, 12, 3, True, "", 3)
                                p_rtb(120, 560, 0, 80, Color.Yellow, "probl_26", "f.i.n.e.28.b")
                                p_im2({40}, {540}, {160}, {0.8}, {0})
                                p_t2_7({200}, {40}, {1}, {560}, {Color.White}, {""}, 18)
                                p_l2_7({20}, {100}, {1, 1}, {540}, {"Operazione"}, 10, {Color.LightCyan})
                                att_niente()
                        End Select
                    Case Is > 1
                        att_niente()
                End Select
            Case Is = 2
                Select Case sotto_es
                    Case Is = 1
                        Select Case memorizza(Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, True, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing)
                            Case Is = "inizio"
                                p_cons1("Scrivi nel cartellino bianco l'operazione senza risultato e poi premi 'Invio'.")
                                att_scrivi_etich_mult_t2_2({"24+18+12", "24+18+12=", "24+12+18", "24+12+18=",
                                                        "18+24+12", "18+24+12=", "18+12+24", "18+12+24=", "12+24+18", "12+24+18=", "12+18+24", "12+18+24="}, 1)
                        End Select
                    Case Is > 1
                        att_scrivi_etich_mult_t2_2({"24+18+12", "24+18+12=", "24+12+18", "24+12+18=",
                                                    "18+24+12", "18+24+12=", "18+12+24", "18+12+24=", "12+24+18", "12+24+18=", "12+18+24", "12+18+24="}, 1)
                End Select
            Case Is = 3
                Select Case sotto_es
                    Case Is = 1
                        Select Case memorizza(Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, True, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing)
                            Case Is = "inizio"
                                p_cons3("Esegui l'operazione sul quadrettato (leggi le spiegazioni a fianco).", spieg_operaz, 1)
                                ' Only the order of the digit pairs changes from esercizio03; the
                                ' cells and the expected 54 are the same.
                                p_operaz(400, 400, 30, 30, 5, 6, {"1", "2", "+", "1", "8", "+", "2", "4", "="}, {2, 3, 4, 2, 3, 4, 2, 3, 4}, {2, 2, 2, 3, 3, 3, 4, 4, 4}, {2}, {5}, {3}, 18, 1)
                                pt(1).left = pt(1).left - (150 * rs)
                                att_operaz({"4", "5"}, {3, 2}, {5, 5}, {0}, New Object() {"Scrivi il risultato"}, {0}, 5, 6, 1)
                        End Select
                    Case Is > 1
                        att_operaz({"4", "5"}, {3, 2}, {5, 5}, {0}, New Object() {"Scrivi il risultato"}, {0}, 5, 6, 1)
                End Select
            Case Is = 4
                Select Case sotto_es
                    Case Is = 1
                        Select Case memorizza(Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, True, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing)
                            Case Is = "inizio"
                                p_cons1("Il problema  è finito, puoi procedere.")
                                For a = 1 To 30 : op_t(a).visible = False : Next
                                For a = 1 To 10 : lin_t(a).visible = False : Next
                                My.Forms.f.curs.Visible = False
                                ' Shows the sum in the same order as the grid: 12 + 18 + 24 = 54.
                                t2_t(1).text = "12 + 18 + 24 = 54"
                                pt(1).left = pt(1).left + (150 * rs)
                                att_niente()
                        End Select
                    Case Is > 1
                        att_niente()
                End Select
        End Select
    End Sub

    ''' <summary>
    ''' Single-stage multiple-choice problem, so eserc(5) is 1 and ne has only case 1. The learner
    ''' picks both the true equivalence and the true answer from four options.
    ''' </summary>
    Private Sub esercizio05()
        Select Case ne
            Case Is = 1
                Select Case sotto_es
                    Case Is = 1
                        Select Case memorizza(Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, True, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing)
                            Case Is = "inizio"
                                ' Unlike the operation problems, there is no text field here; the
                                ' answer is given only by choosing among the options drawn below.
                                p_cons8("Scegli l'equivalenza che risolve questo problema e poi scegli anche la giusta risposta al problema. ", 80, 16, 12, 3, True, "", 3)
                                p_rtb(120, 560, 0, 80, Color.Yellow, "probl_28", "f.i.n.e.30")

                                ' The font size is 18 scaled by rsh, and the one font in the array
                                ' is shared by all four options.
                                Dim f1() As Font = {New Font("arial", CSng(18 * rsh), FontStyle.Bold)}
                                ' The 4 passed to both calc_ calls matches the four option strings
                                ' given to p_c. Adding or removing an option means changing these
                                ' counts too.
                                Dim posx = calc_posx(50, 70, 4, 1) : Dim posy = calc_posy(300, 60, 4, 1)
                                ' Option order matters, because the check below refers to options
                                ' by position: "2dm=20cm" is first and "l'astuccio è lungo 20 cm"
                                ' is fourth.
                                p_c({60}, {400}, {"2dm=20cm", "2dm=200cm", "L'astuccio è lungo 200 cm", "l'astuccio è lungo 20 cm"}, posx, posy, {Color.DarkGray}, f1)

                                ' Positions 1 and 4 are the true pair: 2 dm = 20 cm, so the pencil
                                ' case is 20 cm long. Reordering the strings in p_c requires
                                ' updating these indices.
                                att_risposte_c({1, 4}, False)
                        End Select
                    Case Is > 1
                        att_risposte_c({1, 4}, False)
                End Select
        End Select
    End Sub

    ''' <summary>
    ''' Multiple-choice problem of the same shape as esercizio05, about 2 m, using the problem
    ''' strings "probl_29" and "f.i.n.e.31".
    ''' </summary>
    Private Sub esercizio06()
        Select Case ne
            Case Is = 1
                Select Case sotto_es
                    Case Is = 1
                        Select Case memorizza(Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, True, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing)
                            Case Is = "inizio"
                                p_cons8("Scegli l'equivalenza che risolve questo problema e poi scegli anche la giusta risposta al problema. ", 80, 16, 12, 3, True, "", 3)
                                p_rtb(120, 560, 0, 80, Color.Yellow, "probl_29", "f.i.n.e.31")

                                Dim f1() As Font = {New Font("arial", CSng(18 * rsh), FontStyle.Bold)}
                                Dim posx = calc_posx(50, 70, 4, 1) : Dim posy = calc_posy(300, 60, 4, 1)
                                p_c({60}, {400}, {"2m=20cm", "2m=200cm", "La cattedra è lunga 200 cm", "La cattedra è lunga 20 cm"}, posx, posy, {Color.DarkGray}, f1)

                                ' Positions 2 and 3 are the true pair here: 2 m = 200 cm, so the
                                ' desk is 200 cm long.
                                att_risposte_c({2, 3}, False)
                        End Select
                    Case Is > 1
                        att_risposte_c({2, 3}, False)
                End Select
        End Select
    End Sub

    ''' <summary>
    ''' Four-stage conversion problem: present it, type the equivalence, fill the number into a
    ''' sentence, then finish. There is no grid stage, so nothing is moved or hidden at the end.
    ''' </summary>
    Private Sub esercizio07()
        Select Case ne
            Case Is = 1
                Select Case sotto_es
                    Case Is = 1
                        Select Case memorizza(Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, True, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing)
                            Case Is = "inizio"
                                p_cons8("Risolvi questo problema scrivendo l'operazione (equivalenza) e completando la risposta. Per cominciare premi il pusante 'Continua' o il tasto 'Invio'.", 80, 14, 12, 1, True, "", 3)
                                p_rtb(120, 560, 0, 80, Color.Yellow, "probl_30", "f.i.n.e.32")
                                ' The field is 450 wide here instead of 560, which leaves room for
                                ' the answer sentence placed below it.
                                p_t2_7({200}, {40}, {1}, {450}, {Color.White}, {""}, 18)
                                ' Creates tt(1) holding the answer sentence. Its placeholder of
                                ' seven dots matches the 7 passed in stage 3.
                                p_t_7({30}, {558}, {1}, {560}, {" La stanza di Luca è lunga ....... dm."}, 18, {Color.Yellow})
                                ' Two header labels are created this time, one per text, with one
                                ' x value each: 430 and 540.
                                p_l2_7({20}, {100}, {1, 1}, {430, 540}, {"Operazione", "Risposta"}, 10, {Color.LightCyan})
                                att_niente()
                        End Select
                    Case Is > 1
                        att_niente()
                End Select
            Case Is = 2
                Select Case sotto_es
                    Case Is = 1
                        Select Case memorizza(Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, True, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing)
                            Case Is = "inizio"
                                p_cons1("Scrivi nel cartellino l'equivalenza e poi premi 'Invio'.")
                                ' Accepts the equivalence either compact or with single spaces
                                ' around the units and the "=". Any other spacing matches neither
                                ' string.
                                att_scrivi_etich_mult_t2_2({"4m=40dm", "4 m = 40 dm"}, 1)
                        End Select
                    Case Is > 1
                        att_scrivi_etich_mult_t2_2({"4m=40dm", "4 m = 40 dm"}, 1)
                End Select
            Case Is = 3
                Select Case sotto_es
                    Case Is = 1
                        Select Case memorizza(Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, True, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing)
                            Case Is = "inizio"
                                p_cons3("Completa il cartellino con la risposta.", "Completare la risposta digitando i caratteri appropriati. Ogni errore di battitura viene registrato. Alla fine premere 'Invio'.", 1)
                                ' Expects "40" to be typed into tt(1) with " dm." as the fixed
                                ' ending. These match the sentence and the 4 m = 40 dm conversion
                                ' from stage 2.
                                att_scrivi_etich_mezzo_t("40", tt(1), " dm.", 7, False)
                        End Select
                    Case Is > 1
                        att_scrivi_etich_mezzo_t("40", tt(1), " dm.", 7, False)
                End Select
            Case Is = 4
                Select Case sotto_es
                    Case Is = 1
                        Select Case memorizza(Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, True, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing)
                            Case Is = "inizio"
                                p_cons1("Il problema  è finito, puoi procedere.")
                                ' Nothing was shifted or drawn on a grid in this problem, so the
                                ' closing stage only shows the message and waits.
                                att_niente()
                        End Select
                    Case Is > 1
                        att_niente()
                End Select
        End Select
    End Sub

    ''' <summary>
    ''' Same conversion flow as esercizio07, for the door height of 2 m = 200 cm, using problem
    ''' strings "probl_31" and "f.i.n.e.33".
    ''' </summary>
    Private Sub esercizio08()
        Select Case ne
            Case Is = 1
                Select Case sotto_es
                    Case Is = 1
                        Select Case memorizza(Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, True, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing)
                            Case Is = "inizio"
                                p_cons8("Risolvi questo problema scrivendo l'operazione (equivalenza) e completando la risposta. Per cominciare premi il pusante 'Continua' o il tasto 'Invio'.", 80, 14, 12, 1, True, "", 3)
                                p_rtb(120, 560, 0, 80, Color.Yellow, "probl_31", "f.i.n.e.33")
                                p_t2_7({200}, {40}, {1}, {450}, {Color.White}, {""}, 18)
                                p_t_7({30}, {558}, {1}, {560}, {" La porta è alta ....... cm."}, 18, {Color.Yellow})
                                p_l2_7({20}, {100}, {1, 1}, {430, 540}, {"Operazione", "Risposta"}, 10, {Color.LightCyan})
                                att_niente()
                        End Select
                    Case Is > 1
                        att_niente()
                End Select
            Case Is = 2
                Select Case sotto_es
                    Case Is = 1
                        Select Case memorizza(Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, True, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing)
                            Case Is = "inizio"
                                p_cons1("Scrivi nel cartellino l'equivalenza e poi premi 'Invio'.")
                                ' Accepts the compact form and the form with single spaces.
                                att_scrivi_etich_mult_t2_2({"2m=200cm", "2 m = 200 cm"}, 1)
                        End Select
                    Case Is > 1
                        att_scrivi_etich_mult_t2_2({"2m=200cm", "2 m = 200 cm"}, 1)
                End Select
            Case Is = 3
                Select Case sotto_es
                    Case Is = 1
                        Select Case memorizza(Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, True, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing)
                            Case Is = "inizio"
                                p_cons3("Completa il cartellino con la risposta.", "Completare la risposta digitando i caratteri appropriati. Ogni errore di battitura viene registrato. Alla fine premere 'Invio'.", 1)
                                ' Expects "200" to be typed into tt(1) before the " cm." ending.
                                att_scrivi_etich_mezzo_t("200", tt(1), " cm.", 7, False)
                        End Select
                    Case Is > 1
                        att_scrivi_etich_mezzo_t("200", tt(1), " cm.", 7, False)
                End Select
            Case Is = 4
                Select Case sotto_es
                    Case Is = 1
                        Select Case memorizza(Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, True, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing)
                            Case Is = "inizio"
                                p_cons1("Il problema  è finito, puoi procedere.")
                                att_niente()
                        End Select
                    Case Is > 1
                        att_niente()
                End Select
        End Select
    End Sub

    ''' <summary>
    ''' Same conversion flow as esercizio07, for the desk length of 8 dm = 80 cm.
    ''' </summary>
    Private Sub esercizio09()
        Select Case ne
            Case Is = 1
                Select Case sotto_es
                    Case Is = 1
                        Select Case memorizza(Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, True, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing)
                            Case Is = "inizio"
                                p_cons8("Risolvi questo problema scrivendo l'operazione (equivalenza) e completando la risposta. Per cominciare premi il pusante 'Continua' o il tasto 'Invio'.", 80, 14, 12, 1, True, "", 3)
                                p_rtb(120, 560, 0, 80, Color.Yellow, "probl_32", "f.i.n.e.34")
                                p_t2_7({200}, {40}, {1}, {450}, {Color.White}, {""}, 18)
                                p_t_7({30}, {558}, {1}, {560}, {" La scrivania di Mara è lunga ....... cm."}, 18, {Color.Yellow})
                                p_l2_7({20}, {100}, {1, 1}, {430, 540}, {"Operazione", "Risposta"}, 10, {Color.LightCyan})
                                att_niente()
                        End Select
                    Case Is > 1
                        att_niente()
                End Select
            Case Is = 2
                Select Case sotto_es
                    Case Is = 1
                        Select Case memorizza(Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, True, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing)
                            Case Is = "inizio"
                                p_cons1("Scrivi nel cartellino l'equivalenza e poi premi 'Invio'.")
                                ' Accepts the compact form and the form with single spaces.
                                att_scrivi_etich_mult_t2_2({"8dm=80cm", "8 dm = 80 cm"}, 1)
                        End Select
                    Case Is > 1
                        att_scrivi_etich_mult_t2_2({"8dm=80cm", "8 dm = 80 cm"}, 1)
                End Select
            Case Is = 3
                Select Case sotto_es
                    Case Is = 1
                        Select Case memorizza(Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, True, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing)
                            Case Is = "inizio"
                                p_cons3("Completa il cartellino con la risposta.", "Completare la risposta digitando i caratteri appropriati. Ogni errore di battitura viene registrato. Alla fine premere 'Invio'.", 1)
                                ' Expects "80" to be typed into tt(1) before the " cm." ending.
                                att_scrivi_etich_mezzo_t("80", tt(1), " cm.", 7, False)
                        End Select
                    Case Is > 1
                        att_scrivi_etich_mezzo_t("80", tt(1), " cm.", 7, False)
                End Select
            Case Is = 4
                Select Case sotto_es
                    Case Is = 1
                        Select Case memorizza(Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, True, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing)
                            Case Is = "inizio"
                                p_cons1("Il problema  è finito, puoi procedere.")
                                att_niente()
                        End Select
                    Case Is > 1
                        att_niente()
                End Select
        End Select
    End Sub

    ''' <summary>
    ''' Empty bodies for slots 10 to 12. prep_int gives them 0 stages and sets ult_eserc to 9, and
    ''' ritorno still routes esercx 10 to 12 here, where nothing happens.
    ''' </summary>
    Private Sub esercizio10()

    End Sub
    Private Sub esercizio11()

    End Sub
    Private Sub esercizio12()

    End Sub

    ''' <summary>
    ''' Entry point that branches on whether the rit control on form f is visible.
    ''' </summary>
    Public Sub inizio()
        ' When rit is hidden, only p_schermo runs. When it is visible, the current problem is
        ' restarted through ritorno.
        Select Case My.Forms.f.rit.Visible
            Case Is = False : p_schermo()
            Case Is = True
                ' n_intervento is cleared before scarica_tutto and the dispatch, so the re-run
                ' starts from a reset value.
                n_intervento = 0
                scarica_tutto()
                ritorno()
        End Select
    End Sub

    ''' <summary>
    ''' Sets up the problem sequence and the counters, then passes control to prep_intervento.
    ''' </summary>
    Public Sub prep_int()
        ' Each value is the number of ne cases the matching esercizio Sub handles: 4 for the
        ' operation and conversion problems, 1 for the two multiple-choice ones and 0 for the
        ' empty slots. Adding a stage to a Sub means changing its value here too.
        eserc(1) = 4 : eserc(2) = 4 : eserc(3) = 4 : eserc(4) = 4
        eserc(5) = 1 : eserc(6) = 1 : eserc(7) = 4 : eserc(8) = 4
        eserc(9) = 4 : eserc(10) = 0 : eserc(11) = 0 : eserc(12) = 0
        ' 9 is the last slot with a body, and ritorno's counter is computed from it.
        ult_eserc = 9
        ' Starts at the first problem; ritorno dispatches on this value.
        esercx = 1

        ' ne, sotto_es and sotto_sotto_es all start at 1, which selects stage 1 and its setup
        ' branch in the first problem.
        ne = 1
        sotto_es = 1 : sotto_sotto_es = 1
        numi = 0
        ' Called last, after the table and counters above are filled.
        prep_intervento()
    End Sub

    ''' <summary>
    ''' Public wrapper so code outside the module can reach the Private dispatcher.
    ''' </summary>
    Public Sub ritorno_int()
        ritorno()
    End Sub

    ''' <summary>
    ''' Refreshes the counter on the form, then runs the problem selected by esercx. That problem
    ''' reads ne and sotto_es to pick its stage.
    ''' </summary>
    Private Sub ritorno()
        ' Shows how many problems follow the current one: with ult_eserc 9 and esercx 1 it shows
        ' 8, and on the last problem it shows 0. The integer is implicitly converted to text.
        My.Forms.f.conta_es.text = ult_eserc - esercx
        ' Only values 1 to 12 are routed. Any other esercx updates the counter but runs no
        ' problem.
        Select Case esercx
            Case Is = 1 : esercizio01()
            Case Is = 2 : esercizio02()
            Case Is = 3 : esercizio03()
            Case Is = 4 : esercizio04()
            Case Is = 5 : esercizio05()
            Case Is = 6 : esercizio06()
            Case Is = 7 : esercizio07()
            Case Is = 8 : esercizio08()
            Case Is = 9 : esercizio09()
            Case Is = 10 : esercizio10()
            Case Is = 11 : esercizio11()
            Case Is = 12 : esercizio12()
        End Select

    End Sub
End Module
End Namespace
