' Runs timed drills on the 7 times table: each of six exercises shows ten products to answer, and
' the time limit drops from 75 seconds to 50 in steps of 5. prep_int resets the shared counters
' (esercx, ne, sotto_es and others), and ritorno reads esercx to pick the exercise routine. On its
' first sub-step an exercise calls GameEngine.memorizza, builds the prompt and question layout,
' and activates the drill with its time limit and answer list. Later sub-steps only activate the
' drill again. Slots 7 to 12 have no content.
Namespace MathExercises
Module int28


#Region "DEFINIZIONE ESERCIZI"
    ''' <summary>
    ''' Only ne = 1 is handled, so any other ne leaves this drill doing nothing. Exercises 02 to 06
    ''' have the same shape and differ only in time limit, prompt text and question order.
    ''' </summary>
    Private Sub esercizio01()
        'menù lancio esercizio e memorizza stili
        Select Case ne
            Case 1
                Select Case sotto_es
                    Case 1
                        ' Setup runs only when memorizza returns "inizio". Any other result means
                        ' nothing is shown or activated for this sub-step.
                        If GameEngine.memorizza(Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, True, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing) = "inizio" Then
                            GameEngine.scarica_es()
                            prep_cons.p_cons8("Esegui la tabellina del 7 (saltata) entro 75 secondi (leggi le spiegazioni a fianco).", 80, 18, 10, 1, True, prep_testo.spieg_cal_vel, 5)
                            ' The questions are out of multiplier order, so the table is not
                            ' recited in sequence.
                            ScreenSetup.p_calc_vel({"7x4=", "7x2=", "7x5=", "7x9=", "7x8=", "7x6=", "7x7=", "7x3=", "7x1=", "7x10="}, 110)
                            ' The answer array matches the question array above by index: "7x4="
                            ' at index 0 pairs with "28", and "7x2=" pairs with "14". Reordering
                            ' one array requires reordering the other the same way.
                            attiva.att_calc_vel(75, {"28", "14", "35", "63", "56", "42", "49", "21", "7", "70"})
                        End If
                    ' The screen already exists for later sub-steps, so only att_calc_vel runs
                    ' again, with the same limit and answers as the first sub-step.
                    Case > 1
                        attiva.att_calc_vel(75, {"28", "14", "35", "63", "56", "42", "49", "21", "7", "70"})
                End Select
        End Select
    End Sub
    Private Sub esercizio02()
        'menù lancio esercizio e memorizza stili
        Select Case ne
            Case 1
                Select Case sotto_es
                    Case 1
                        If GameEngine.memorizza(Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, True, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing) = "inizio" Then
                            GameEngine.scarica_es()
                            prep_cons.p_cons8("Ora prova in 70 secondi.", 80, 18, 10, 1, True, prep_testo.spieg_cal_vel, 5)
                            ScreenSetup.p_calc_vel({"7x8=", "7x4=", "7x5=", "7x1=", "7x3=", "7x6=", "7x2=", "7x10=", "7x7=", "7x9="}, 110)
                            attiva.att_calc_vel(70, {"56", "28", "35", "7", "21", "42", "14", "70", "49", "63"})
                        End If
                    Case > 1
                        attiva.att_calc_vel(70, {"56", "28", "35", "7", "21", "42", "14", "70", "49", "63"})
                End Select
        End Select
    End Sub

    Private Sub esercizio03()
        'menù lancio esercizio e memorizza stili
        Select Case ne
            Case 1
                Select Case sotto_es
                    Case 1
                        If GameEngine.memorizza(Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, True, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing) = "inizio" Then
                            GameEngine.scarica_es()
                            prep_cons.p_cons8("Ora prova in 65 secondi.", 80, 18, 10, 1, True, prep_testo.spieg_cal_vel, 5)
                            ScreenSetup.p_calc_vel({"7x7=", "7x2=", "7x9=", "7x6=", "7x4=", "7x5=", "7x10=", "7x8=", "7x1=", "7x3="}, 110)
                            attiva.att_calc_vel(65, {"49", "14", "63", "42", "28", "35", "70", "56", "7", "21"})
                        End If
                    Case > 1
                        attiva.att_calc_vel(65, {"49", "14", "63", "42", "28", "35", "70", "56", "7", "21"})
                End Select
        End Select
    End Sub

    ''' <summary>
    ''' Uses the question order of esercizio01 with a 60-second limit. esercizio05 and esercizio06
    ''' likewise reuse the orders of esercizio02 and esercizio03.
    ''' </summary>
    Private Sub esercizio04()
        'menù lancio esercizio e memorizza stili
        Select Case ne
            Case 1
                Select Case sotto_es
                    Case 1
                        If GameEngine.memorizza(Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, True, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing) = "inizio" Then
                            GameEngine.scarica_es()
                            prep_cons.p_cons8("Ora prova in 60 secondi.", 80, 18, 10, 1, True, prep_testo.spieg_cal_vel, 5)
                            ScreenSetup.p_calc_vel({"7x4=", "7x2=", "7x5=", "7x9=", "7x8=", "7x6=", "7x7=", "7x3=", "7x1=", "7x10="}, 110)
                            attiva.att_calc_vel(60, {"28", "14", "35", "63", "56", "42", "49", "21", "7", "70"})
                        End If
                    Case > 1
                        attiva.att_calc_vel(60, {"28", "14", "35", "63", "56", "42", "49", "21", "7", "70"})
                End Select
        End Select
    End Sub

    Private Sub esercizio05()
        'menù lancio esercizio e memorizza stili
        Select Case ne
            Case 1
                Select Case sotto_es
                    Case 1
                        If GameEngine.memorizza(Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, True, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing) = "inizio" Then
                            GameEngine.scarica_es()
                            prep_cons.p_cons8("Ora prova in 55 secondi.", 80, 18, 10, 1, True, prep_testo.spieg_cal_vel, 5)
                            ScreenSetup.p_calc_vel({"7x8=", "7x4=", "7x5=", "7x1=", "7x3=", "7x6=", "7x2=", "7x10=", "7x7=", "7x9="}, 110)
                            attiva.att_calc_vel(55, {"56", "28", "35", "7", "21", "42", "14", "70", "49", "63"})
                        End If
                    Case > 1
                        attiva.att_calc_vel(55, {"56", "28", "35", "7", "21", "42", "14", "70", "49", "63"})
                End Select
        End Select
    End Sub

    Private Sub esercizio06()
        'menù lancio esercizio e memorizza stili
        Select Case ne
            Case 1
                Select Case sotto_es
                    Case 1
                        If GameEngine.memorizza(Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, True, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing) = "inizio" Then
                            GameEngine.scarica_es()
                            prep_cons.p_cons8("Ora prova in 50 secondi.", 80, 18, 10, 1, True, prep_testo.spieg_cal_vel, 5)
                            ScreenSetup.p_calc_vel({"7x7=", "7x2=", "7x9=", "7x6=", "7x4=", "7x5=", "7x10=", "7x8=", "7x1=", "7x3="}, 110)
                            attiva.att_calc_vel(50, {"49", "14", "63", "42", "28", "35", "70", "56", "7", "21"})
                        End If
                    Case > 1
                        attiva.att_calc_vel(50, {"49", "14", "63", "42", "28", "35", "70", "56", "7", "21"})
                End Select
        End Select
    End Sub

    ''' <summary>
    ''' Slots 7 through 12 have empty bodies, and prep_int sets them to 0 in eserc. If ritorno
    ''' selects one of them, nothing happens.
    ''' </summary>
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


#End Region

#Region "GENERALE"
    ''' <summary>
    ''' When f.rit.Visible is False, the starting screen is prepared through ScreenSetup.p_schermo.
    ''' When it is True, n_intervento is reset, GameEngine.scarica_tutto is called, and ritorno
    ''' resumes the exercise held in esercx.
    ''' </summary>
    Public Sub inizio()
        Select Case f.rit.Visible
            Case False
                ScreenSetup.p_schermo()
            Case True
                n_intervento = 0
                GameEngine.scarica_tutto()
                ritorno()
        End Select
    End Sub

    Public Sub prep_int()
        ' Slots 1 to 6 are set to 1 and slots 7 to 12 to 0, which matches the six exercises that
        ' have content.
        eserc(1) = 1 : eserc(2) = 1 : eserc(3) = 1 : eserc(4) = 1 : eserc(5) = 1 : eserc(6) = 1 : eserc(7) = 0 : eserc(8) = 0 : eserc(9) = 0 : eserc(10) = 0 : eserc(11) = 0 : eserc(12) = 0
        ult_eserc = 6
        ' Resetting to exercise 1, ne 1 and sub-step 1 means the next ritorno call runs
        ' esercizio01 through its full setup branch.
        esercx = 1 : ne = 1 : sotto_es = 1 : sotto_sotto_es = 1 : numi = 0
        ScreenSetup.prep_intervento()
    End Sub

    Public Sub ritorno_int()
        ritorno()
    End Sub

    Private Sub ritorno()
        ' Shows how many exercises remain after the current one. With ult_eserc = 6 and esercx = 1
        ' the field reads 5; on exercise 6 it reads 0. The Integer result becomes text through
        ' VB's implicit conversion.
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
            ' Values 7 to 12 match cases that run no exercise, so the call ends without effect. An
            ' esercx outside 1 to 12 matches no case at all and also does nothing.
            Case 7
            Case 8
                Return
            Case 9
            Case 10
            Case 11
            Case 12
        End Select
    End Sub
#End Region

End Module
End Namespace
