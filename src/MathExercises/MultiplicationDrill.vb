' Runs a timed drill of the nine times table in six rounds, each showing ten products in a
' shuffled order, with a time limit that drops by five seconds per round, from 75 down to 50.
' prep_int sets up rounds 1 to 6, resets the shared counters and calls prep_intervento. inizio and
' ritorno_int then go through ritorno, which uses esercx to call the matching esercizioNN routine.
' A round builds its screen only when ne and sotto_es are both 1 and memorizza returns "inizio".
' On later sub-steps it only sets up the timed check again with the same answers.
Namespace MathExercises
Module int58


    Private Sub esercizio01()
        Select Case ne
            Case 1
                Select Case sotto_es
                    Case 1
                        ' Setup runs only when memorizza, called with True as its twelfth
                        ' argument, returns "inizio". Any other result leaves this first sub-step
                        ' without building the round.
                        If memorizza(Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, True, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing) = "inizio" Then
                            scarica_es()
                            p_cons8("Esegui la tabellina del 9 (saltata) entro 75 secondi (leggi le spiegazioni a fianco).", 80, 18, 10, 1, True, spieg_cal_vel, 5)
                            ' Prompts appear in a fixed shuffled order, not 9x1 to 9x10. The
                            ' answer array passed to att_calc_vel must list the products in the
                            ' same positions: for example, position 1 "9x4=" pairs with "36".
                            p_calc_vel({"9x4=", "9x2=", "9x5=", "9x9=", "9x8=", "9x6=", "9x7=", "9x3=", "9x1=", "9x10="}, 110)
                            ' 75 is the round's limit in seconds and must agree with the 75 stated
                            ' in the instruction text above.
                            att_calc_vel(75, {"36", "18", "45", "81", "72", "54", "63", "27", "9", "90"})
                        End If
                    ' For sotto_es above 1 the prompts are not rebuilt, and only the check is set
                    ' up again. This limit and answer array must be kept identical to the copy
                    ' above whenever either is edited.
                    Case Is > 1
                        att_calc_vel(75, {"36", "18", "45", "81", "72", "54", "63", "27", "9", "90"})
                End Select
        End Select
    End Sub
    Private Sub esercizio02()
        Select Case ne
            Case 1
                Select Case sotto_es
                    Case 1
                        If memorizza(Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, True, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing) = "inizio" Then
                            scarica_es()
                            ' Same pattern as round one with a 70-second limit and its own prompt
                            ' order. The text, the limit and both answer arrays must change
                            ' together.
                            p_cons8("Ora prova in 70 secondi.", 80, 18, 10, 1, True, spieg_cal_vel, 5)
                            p_calc_vel({"9x8=", "9x4=", "9x5=", "9x1=", "9x3=", "9x6=", "9x2=", "9x10=", "9x7=", "9x9="}, 110)
                            att_calc_vel(70, {"72", "36", "45", "9", "27", "54", "18", "90", "63", "81"})
                        End If
                    Case Is > 1
                        att_calc_vel(70, {"72", "36", "45", "9", "27", "54", "18", "90", "63", "81"})
                End Select
        End Select
    End Sub
    Private Sub esercizio03()
        Select Case ne
            Case 1
                Select Case sotto_es
                    Case 1
                        If memorizza(Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, True, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing) = "inizio" Then
                            scarica_es()
                            p_cons8("ora prova in 65 secondi.", 80, 18, 10, 1, True, spieg_cal_vel, 5)
                            p_calc_vel({"9x7=", "9x2=", "9x9=", "9x6=", "9x4=", "9x5=", "9x10=", "9x8=", "9x1=", "9x3="}, 110)
                            att_calc_vel(65, {"63", "18", "81", "54", "36", "45", "90", "72", "9", "27"})
                        End If
                    Case Is > 1
                        att_calc_vel(65, {"63", "18", "81", "54", "36", "45", "90", "72", "9", "27"})
                End Select
        End Select
    End Sub
    Private Sub esercizio04()
        Select Case ne
            Case 1
                Select Case sotto_es
                    Case 1
                        If memorizza(Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, True, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing) = "inizio" Then
                            scarica_es()
                            p_cons8("Ora prova in 60 secondi.", 80, 18, 10, 1, True, spieg_cal_vel, 5)
                            ' Round four reuses round one's prompt order and answers with a
                            ' 60-second limit. Rounds five and six likewise reuse the orders of
                            ' rounds two and three.
                            p_calc_vel({"9x4=", "9x2=", "9x5=", "9x9=", "9x8=", "9x6=", "9x7=", "9x3=", "9x1=", "9x10="}, 110)
                            att_calc_vel(60, {"36", "18", "45", "81", "72", "54", "63", "27", "9", "90"})
                        End If
                    Case Is > 1
                        att_calc_vel(60, {"36", "18", "45", "81", "72", "54", "63", "27", "9", "90"})
                End Select
        End Select
    End Sub
    Private Sub esercizio05()
        Select Case ne
            Case 1
                Select Case sotto_es
                    Case 1
                        If memorizza(Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, True, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing) = "inizio" Then
                            scarica_es()
                            p_cons8("Ora prova in 55 secondi.", 80, 18, 10, 1, True, spieg_cal_vel, 5)
                            p_calc_vel({"9x8=", "9x4=", "9x5=", "9x1=", "9x3=", "9x6=", "9x2=", "9x10=", "9x7=", "9x9="}, 110)
                            att_calc_vel(55, {"72", "36", "45", "9", "27", "54", "18", "90", "63", "81"})
                        End If
                    Case Is > 1
                        att_calc_vel(55, {"72", "36", "45", "9", "27", "54", "18", "90", "63", "81"})
                End Select
        End Select
    End Sub
    Private Sub esercizio06()
        Select Case ne
            Case 1
                Select Case sotto_es
                    Case 1
                        If memorizza(Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, True, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing) = "inizio" Then
                            scarica_es()
                            p_cons8("Ora prova in 50 secondi.", 80, 18, 10, 1, True, spieg_cal_vel, 5)
                            p_calc_vel({"9x7=", "9x2=", "9x9=", "9x6=", "9x4=", "9x5=", "9x10=", "9x8=", "9x1=", "9x3="}, 110)
                            ' Round six, at 50 seconds, is the last round counted by ult_eserc = 6
                            ' in prep_int.
                            att_calc_vel(50, {"63", "18", "81", "54", "36", "45", "90", "72", "9", "27"})
                        End If
                    Case Is > 1
                        att_calc_vel(50, {"63", "18", "81", "54", "36", "45", "90", "72", "9", "27"})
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


    Public Sub inizio()

        ' When f.rit is hidden, only p_schermo runs. Otherwise n_intervento is zeroed and
        ' scarica_tutto runs before ritorno restarts the round held in esercx.
        If f.rit.Visible = False Then 'prima pressione.
            p_schermo()
        ElseIf f.rit.Visible = True Then 'da mettere per i vari int.
            n_intervento = 0
            scarica_tutto()
            ritorno()
        End If

    End Sub
    Public Sub prep_int()
        ' Entries 1 to 6 are set to 1 and entries 7 to 12 to 0, matching the six rounds that
        ' ritorno dispatches.
        eserc(1) = 1
        eserc(2) = 1
        eserc(3) = 1
        eserc(4) = 1
        eserc(5) = 1
        eserc(6) = 1
        eserc(7) = 0
        eserc(8) = 0
        eserc(9) = 0
        eserc(10) = 0
        eserc(11) = 0
        eserc(12) = 0
        ult_eserc = 6 'serve per dir quanti esercizi ci saranno.
        esercx = 1 'serve per incrementare gli esercizi.
        ' ne and sotto_es start at 1 so that the first call of round one passes both checks and
        ' builds its screen.
        ne = 1
        sotto_es = 1
        sotto_sotto_es = 1
        numi = 0
        ' prep_intervento is called only after every counter above has been set.
        prep_intervento()
    End Sub
    Public Sub ritorno_int()
        ' Public entry point to the private ritorno, so other modules can resume the current
        ' round.
        ritorno()
    End Sub
    Private Sub ritorno()
        ' Shows how many rounds remain after the current one: with ult_eserc = 6 and esercx = 1
        ' the text is 5, and on round six it is 0.
        f.conta_es.text = ult_eserc - esercx
        ' esercx selects the round: values 1 to 6 call esercizio01 to esercizio06.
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

            Case 8

            Case 9

            Case 10

            Case 11

            Case 12


        End Select
    End Sub

End Module
End Namespace
