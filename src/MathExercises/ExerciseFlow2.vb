' Runs a sequence of six timed drills on the 8 times table, each showing ten shuffled products
' that must be answered before a limit that drops by five seconds per drill, from 75 down to 50.
' prep_int sets the eserc flags, sets ult_eserc to 6 and resets the position counters, then hands
' over to ScreenSetup.prep_intervento. inizio either redraws the screen or, when f.rit is visible,
' clears state and calls ritorno. ritorno updates the remaining-count display and dispatches on
' esercx to the matching drill. Each drill does its full setup only on the first sub-step; later
' sub-steps only rearm the timer with the same answers.
Namespace MathExercises
Module int48
    ''' <summary>
    ''' Prompts and answers are paired by index, so the k-th answer must equal the k-th product:
    ''' here 8x4= at index 0 pairs with 32, and 8x10= at index 9 pairs with 80.
    ''' </summary>
    Private Sub esercizio01()
        If ne = 1 Then
            Select Case sotto_es
                Case 1
                    ' Full setup runs only when memorizza, called with only its twelfth argument
                    ' set to True, returns "inizio"; any other result leaves this sub-step doing
                    ' nothing.
                    If GameEngine.memorizza(, , , , , , , , , , , True) = "inizio" Then
                        GameEngine.scarica_es()
                        ' The message states the same limit in seconds that att_calc_vel receives
                        ' two lines below, so changing one means changing the other.
                        prep_cons.p_cons8("Esegui la tabellina del 8 (saltata) entro 75 secondi (leggi le spiegazioni a fianco).", 80, 18, 10, 1, True, spieg_cal_vel, 5)
                        ScreenSetup.p_calc_vel({"8x4=", "8x2=", "8x5=", "8x9=", "8x8=", "8x6=", "8x7=", "8x3=", "8x1=", "8x10="}, 110)
                        attiva.att_calc_vel(75, {"32", "16", "40", "72", "64", "48", "56", "24", "8", "80"})
                    End If
                ' From the second sub-step on, the screen is not rebuilt; only the timer and the
                ' expected answers are set again, and they must match the list used in Case 1.
                Case Is > 1
                    attiva.att_calc_vel(75, {"32", "16", "40", "72", "64", "48", "56", "24", "8", "80"})
            End Select
        End If
    End Sub
    ''' <summary>
    ''' Same flow as esercizio01, with a 70-second limit and a different ordering of the ten
    ''' products.
    ''' </summary>
    Private Sub esercizio02()
        If ne = 1 Then
            Select Case sotto_es
                Case 1
                    If GameEngine.memorizza(, , , , , , , , , , , True) = "inizio" Then
                        GameEngine.scarica_es()
                        prep_cons.p_cons8("Ora prova in 70 secondi.", 80, 18, 10, 1, True, spieg_cal_vel, 5)
                        ScreenSetup.p_calc_vel({"8x8=", "8x4=", "8x5=", "8x1=", "8x3=", "8x6=", "8x2=", "8x10=", "8x7=", "8x9="}, 110)
                        attiva.att_calc_vel(70, {"64", "32", "40", "8", "24", "48", "16", "80", "56", "72"})
                    End If
                Case Is > 1
                    attiva.att_calc_vel(70, {"64", "32", "40", "8", "24", "48", "16", "80", "56", "72"})
            End Select
        End If
    End Sub
    Private Sub esercizio03()
        If ne = 1 Then
            Select Case sotto_es
                Case 1
                    If GameEngine.memorizza(, , , , , , , , , , , True) = "inizio" Then
                        GameEngine.scarica_es()
                        prep_cons.p_cons8("ora prova in 65 secondi.", 80, 18, 10, 1, True, spieg_cal_vel, 5)
                        ScreenSetup.p_calc_vel({"8x7=", "8x2=", "8x9=", "8x6=", "8x4=", "8x5=", "8x10=", "8x8=", "8x1=", "8x3="}, 110)
                        attiva.att_calc_vel(65, {"56", "16", "72", "48", "32", "40", "80", "64", "8", "24"})
                    End If
                Case Is > 1
                    attiva.att_calc_vel(65, {"56", "16", "72", "48", "32", "40", "80", "64", "8", "24"})
            End Select
        End If
    End Sub
    ''' <summary>
    ''' Reuses the question order of esercizio01 with 60 seconds; esercizio05 and esercizio06
    ''' likewise repeat the orders of esercizio02 and esercizio03 with 55 and 50 seconds.
    ''' </summary>
    Private Sub esercizio04()
        If ne = 1 Then
            Select Case sotto_es
                Case 1
                    If GameEngine.memorizza(, , , , , , , , , , , True) = "inizio" Then
                        GameEngine.scarica_es()
                        prep_cons.p_cons8("Ora prova in 60 secondi.", 80, 18, 10, 1, True, spieg_cal_vel, 5)
                        ScreenSetup.p_calc_vel({"8x4=", "8x2=", "8x5=", "8x9=", "8x8=", "8x6=", "8x7=", "8x3=", "8x1=", "8x10="}, 110)
                        attiva.att_calc_vel(60, {"32", "16", "40", "72", "64", "48", "56", "24", "8", "80"})
                    End If
                Case Is > 1
                    attiva.att_calc_vel(60, {"32", "16", "40", "72", "64", "48", "56", "24", "8", "80"})
            End Select
        End If
    End Sub
    Private Sub esercizio05()
        If ne = 1 Then
            Select Case sotto_es
                Case 1
                    If GameEngine.memorizza(, , , , , , , , , , , True) = "inizio" Then
                        GameEngine.scarica_es()
                        prep_cons.p_cons8("Ora prova in 55 secondi.", 80, 18, 10, 1, True, spieg_cal_vel, 5)
                        ScreenSetup.p_calc_vel({"8x8=", "8x4=", "8x5=", "8x1=", "8x3=", "8x6=", "8x2=", "8x10=", "8x7=", "8x9="}, 110)
                        attiva.att_calc_vel(55, {"64", "32", "40", "8", "24", "48", "16", "80", "56", "72"})
                    End If
                Case Is > 1
                    attiva.att_calc_vel(55, {"64", "32", "40", "8", "24", "48", "16", "80", "56", "72"})
            End Select
        End If
    End Sub
    Private Sub esercizio06()
        If ne = 1 Then
            Select Case sotto_es
                Case 1
                    If GameEngine.memorizza(, , , , , , , , , , , True) = "inizio" Then
                        GameEngine.scarica_es()
                        prep_cons.p_cons8("Ora prova in 50 secondi.", 80, 18, 10, 1, True, spieg_cal_vel, 5)
                        ScreenSetup.p_calc_vel({"8x7=", "8x2=", "8x9=", "8x6=", "8x4=", "8x5=", "8x10=", "8x8=", "8x1=", "8x3="}, 110)
                        attiva.att_calc_vel(50, {"56", "16", "72", "48", "32", "40", "80", "64", "8", "24"})
                    End If
                Case Is > 1
                    attiva.att_calc_vel(50, {"56", "16", "72", "48", "32", "40", "80", "64", "8", "24"})
            End Select
        End If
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
        Dim a As Boolean = True
        ' Visibility is read once, and both branches below test this snapshot.
        Dim b = f.rit.Visible
Evento:
        ' When f.rit is hidden, only the screen is prepared and no state is reset.
        If b = False Then
PrepInterv:
            ScreenSetup.p_schermo()
Fine:
            Exit Sub
        End If
        If b = a Then
            ' n_intervento is zeroed and GameEngine.scarica_tutto is called before ritorno, so the
            ' drill selected by esercx starts from that cleared state.
            n_intervento = 0
            GameEngine.scarica_tutto()

Riepilogo:
            ritorno()
Fine2:
            Exit Sub
        End If
    End Sub
    Public Sub prep_int()

Eserc:
        ' Flags 1 to 6 are set to 1 and flags 7 to 12 to 0, matching the six drills that ritorno
        ' dispatches; ult_eserc holds the number of the last one.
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
        ult_eserc = 6

pVar:
        ' esercx, ne and sotto_es all start at 1, which is the only combination under which
        ' esercizio01 performs its full setup.
        esercx = 1
        ne = 1
        sotto_es = 1
        sotto_sotto_es = 1
        numi = 0

        ScreenSetup.prep_intervento()
Fine:
        Exit Sub
    End Sub
    Public Sub ritorno_int()
        ' Runs the same dispatch as the visible branch of inizio, but without resetting
        ' n_intervento or calling scarica_tutto.
        ritorno()
    End Sub
    Private Sub ritorno()
        ' Shows how many drills remain after the current one: with ult_eserc 6 and esercx 1 it
        ' shows 5, and at esercx 6 it shows 0.
        f.conta_es.text = ult_eserc - esercx
        Select Case esercx
            Case 1

                esercizio01()
Esercizio:
            Case 2

                esercizio02()
Esercizio2:
            Case 3

                esercizio03()
Esercizio3:
            Case 4

                esercizio04()
Esercizio4:
            Case 5

                esercizio05()
Esercizio5:
            Case 6

                esercizio06()
Esercizio6:
            ' Values 7 to 12 leave the sub at once, and any value outside 1 to 12 matches no case,
            ' so nothing runs.
            Case 7

                Exit Sub
Esercizio7:
            Case 8

                Exit Sub
Esercizio8:
            Case 9

                Exit Sub
Esercizio9:
            Case 10

                Exit Sub
Esercizio10:
            Case 11

                Exit Sub
Esercizio11:
            Case 12

                Exit Sub
Esercizio12:
        End Select
Fine:
    End Sub
End Module
End Namespace
