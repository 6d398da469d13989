Namespace MathExercises
Module int18
    ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
    '
    ' intervento per studenti con deficit di attenzione
    '
    Private Sub esercizio01()
        Select Case ne
        Case 1,2,3,4,5,6
        Case Else
            Exit Sub
        End Select
        Select Case sotto_es

        Case 1 ' prima parte
            ' The board is cleared and the prompts drawn only when memorizza returns "inizio". Any
            ' other result leaves the screen as it is.
            If memorizza(, , , , , , , , , , , True) = "inizio" Then
                scarica_es() ' cancella la lavagna degli esercizi 
                ' Limits drop by 5 seconds a round: 75, 70, 65, 60, 55, 50. The seconds in the
                ' message must equal the first argument of att_calc_vel.
                p_cons8("Esegui la tabellina del 6 (saltata) entro 75 secondi (leggi le spiegazioni a fianco).", 80, 18, 10, 1, True, spieg_cal_vel, 5)
                p_calc_vel(New String() {"6x4=", "6x2=", "6x5=", "6x9=", "6x8=", "6x6=", "6x7=", "6x3=", "6x1=", "6x10="}, 110)
                ' The answers follow the prompts item by item, so 6x4= pairs with 24 and 6x2= with
                ' 12. Keep both lists in the same order when editing.
                att_calc_vel(75, New String() {"24", "12", "30", "54", "48", "36", "42", "18", "6", "60"})
            End If
        ' Later passes only restart the 75-second timer with the same answers, without clearing or
        ' redrawing, so this list must stay identical to the one in the first part.
        Case Is > 1 ' seconda parte, se i conti tornano
            att_calc_vel(75, New String() {"24", "12", "30", "54", "48", "36", "42", "18", "6", "60"}) ' fa gli esercizi del 6 saltato

        End Select
    End Sub


    Private Sub esercizio02()
        Select Case ne
        ' Only ne = 1 goes on here, while round 1 accepts 1 to 6. Any other value returns with
        ' nothing shown.
        Case 1
        Case Else
            Exit Sub
        End Select
        Select Case sotto_es

        Case 1 ' prima parte
            If memorizza(, , , , , , , , , , , True) = "inizio" Then
                scarica_es() ' cancella la lavagna degli esercizi 
                p_cons8("Ora prova in 70 secondi.", 80, 18, 10, 1, True, spieg_cal_vel, 5)
                p_calc_vel(New String() {"6x8=", "6x4=", "6x5=", "6x1=", "6x3=", "6x6=", "6x2=", "6x10=", "6x7=", "6x9="}, 110)
                att_calc_vel(70, New String() {"48", "24", "30", "6", "18", "36", "12", "60", "42", "54"})
            End If
        Case Is > 1 ' seconda parte, se i conti tornano
            att_calc_vel(70, New String() {"48", "24", "30", "6", "18", "36", "12", "60", "42", "54"}) ' fa gli esercizi del 6 saltato

        End Select
    End Sub

    Private Sub esercizio03()
        Select Case ne
        Case 1
        Case Else
            Exit Sub
        End Select
        Select Case sotto_es

        Case 1 ' prima parte
            If memorizza(, , , , , , , , , , , True) = "inizio" Then
                scarica_es() ' cancella la lavagna degli esercizi 
                p_cons8("Ora prova in 65 secondi.", 80, 18, 10, 1, True, spieg_cal_vel, 5)
                p_calc_vel(New String() {"6x7=", "6x2=", "6x9=", "6x6=", "6x4=", "6x5=", "6x10=", "6x8=", "6x1=", "6x3="}, 110)
                att_calc_vel(65, New String() {"42", "12", "54", "36", "24", "30", "60", "48", "6", "18"})
            End If
        Case Is > 1 ' seconda parte, se i conti tornano
            att_calc_vel(65, New String() {"42", "12", "54", "36", "24", "30", "60", "48", "6", "18"}) ' fa gli esercizi del 6 saltato

        End Select
    End Sub
    Private Sub esercizio04()
        Select Case ne
        Case 1
        Case Else
            Exit Sub
        End Select
        Select Case sotto_es

        Case 1 ' prima parte
            If memorizza(, , , , , , , , , , , True) = "inizio" Then
                scarica_es() ' cancella la lavagna degli esercizi 
                p_cons8("Ora prova in 60 secondi.", 80, 18, 10, 1, True, spieg_cal_vel, 5)
                ' This order repeats round 1, as rounds 5 and 6 repeat rounds 2 and 3.
                p_calc_vel(New String() {"6x4=", "6x2=", "6x5=", "6x9=", "6x8=", "6x6=", "6x7=", "6x3=", "6x1=", "6x10="}, 110)
                att_calc_vel(60, New String() {"24", "12", "30", "54", "48", "36", "42", "18", "6", "60"})
            End If
        Case Is > 1 ' seconda parte, se i conti tornano
            att_calc_vel(60, New String() {"24", "12", "30", "54", "48", "36", "42", "18", "6", "60"}) ' fa gli esercizi del 6 saltato

        End Select
    End Sub


    Private Sub esercizio05()
        Select Case ne
        Case 1
        Case Else
            Exit Sub
        End Select
        Select Case sotto_es

        Case 1 ' prima parte
            If memorizza(, , , , , , , , , , , True) = "inizio" Then
                scarica_es() ' cancella la lavagna degli esercizi 
                p_cons8("Ora prova in 55 secondi.", 80, 18, 10, 1, True, spieg_cal_vel, 5)
                p_calc_vel(New String() {"6x8=", "6x4=", "6x5=", "6x1=", "6x3=", "6x6=", "6x2=", "6x10=", "6x7=", "6x9="}, 110)
                att_calc_vel(55, New String() {"48", "24", "30", "6", "18", "36", "12", "60", "42", "54"})
            End If
        Case Is > 1 ' seconda parte, se i conti tornano
            att_calc_vel(55, New String() {"48", "24", "30", "6", "18", "36", "12", "60", "42", "54"}) ' fa gli esercizi del 6 saltato

        End Select
    End Sub

    Private Sub esercizio06()
        Select Case ne
        Case 1
        Case Else
            Exit Sub
        End Select
        Select Case sotto_es

        Case 1 ' prima parte
            If memorizza(, , , , , , , , , , , True) = "inizio" Then
                scarica_es() ' cancella la lavagna degli esercizi 
                p_cons8("Ora prova in 50 secondi.", 80, 18, 10, 1, True, spieg_cal_vel, 5)
                p_calc_vel(New String() {"6x7=", "6x2=", "6x9=", "6x6=", "6x4=", "6x5=", "6x10=", "6x8=", "6x1=", "6x3="}, 110)
                att_calc_vel(50, New String() {"42", "12", "54", "36", "24", "30", "60", "48", "6", "18"})
            End If
        Case Is > 1 ' seconda parte, se i conti tornano
            att_calc_vel(50, New String() {"42", "12", "54", "36", "24", "30", "60", "48", "6", "18"}) ' fa gli esercizi del 6 saltato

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
    ''''''''''''''''''''''''''''''''''''''''''
    ' dal programma principale al programma di intervento
    '
    Sub inizio()
        ' When f.rit is visible, the counter is reset and everything is cleared before ritorno
        ' starts the current round. Otherwise only the screen is built.
        Select Case f.rit.Visible
        Case False
            p_schermo()
        Case True
            n_intervento = 0
            scarica_tutto()
            ritorno()
        End Select
    End Sub
    ' conseguenze sulle variabili pubbliche necessarie per l'intervento
    Sub prep_int()

        ' Flags 1 to 6 must agree with ult_eserc and with the cases in ritorno that call a round
        ' body.
        eserc(1) = 1 ' 0 non viene fatto, 1 va verifiicato 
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

        ' Raising this without filling esercizio07 onward adds rounds that show nothing.
        ult_eserc = 6 ' indica l'ultimo esercizio utile qui

        esercx = 1 ' primo esercizio da fare
        ' ne and the sub-exercise counters are set before prep_intervento, so it starts at the
        ' first part of round 1.
        ne = 1 ' essendo gia' entrato almeno una volta, ne e' l'esercizio in fase di movimento
        sotto_es = 1
        sotto_sotto_es = 1
        numi = 0 ' e' una variabile che serve ad altro ma la metto a 0 per non darle un valore inatteso
        prep_intervento() 'prepara l'esercizio
    End Sub
    '
    ' richiede il ritorno al programma principale dopo una risposta giusta o un time out
    Sub ritorno_int()
        ritorno()
    End Sub


    ''''''''''''''''''''''''''''''''''''''''
    ' torna al programma principale 
    '
    Private Sub ritorno()
        ' Shows the rounds left after the current one. With ult_eserc 6 and esercx 1 the counter
        ' shows 5, and on the sixth round it shows 0.
        f.conta_es.text = ult_eserc - esercx

        ' Questa 'select' e i seguenti vengono eseguiti quando passi un esercizio corretto o sbagliato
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
        ' Values from 7 to 12 run no round body, which matches eserc(7) to eserc(12) being 0.
        Case 7
            Exit Sub

        Case 8
            Exit Sub

        Case 9
            Exit Sub

        Case 10
            Exit Sub

        Case 11
            Exit Sub

        Case 12

        End Select
    End Sub

End Module
End Namespace
