' Builds the instructions screen and routes the user out of it. prep_int sets the exercise table
' and counters, then prep_intervento copies the marked section of spieg.rtf into f.rtb and lays
' out the buttons. inizio and ritorno_int both lead to ritorno. ritorno shows ult_eserc minus
' esercx in f.conta_es and runs the exercise routine numbered esercx. Of those routines, only
' esercizio01 has code: it leaves the screen on a specific memorizza result.
Namespace mat3_1
Module int_istr
    'presentazione, schermo iniziale, inizio lavoro
    Public Sub inizio()
        'procedura che prepare lo schermo iniziale dell'esercizio

        Dim manda_mail As Boolean = True

        ' manda_mail is always True, so a hidden f.rit builds the screen, while a visible one
        ' clears n_intervento, calls scarica_tutto and passes control to ritorno.
        Select Case f.rit.Visible
            Case False
                p_schermo()
            Case manda_mail
                n_intervento = 0
                scarica_tutto()
                ritorno()
        End Select
    End Sub
    Private Sub esercizio01()
        Dim t1,
            n,
            ev As Object

        ' Each call sets True in a different argument position (twelfth, ninth, fourteenth). The
        ' results are then compared as a text code, a count and an event name.
        t1 = memorizza(, , , , , , , , , , , True)
        n = memorizza(, , , , , , , , True)
        ev = memorizza(, , , , , , , , , , , , , True)

        ' The screen is left only when all three match, with ev equal to "mouseup". n_intervento
        ' becomes -5 after scarica_tutto, so the value is already set when entrata.comincia runs.
        If t1 = "c" And n = 2 Then
            If ev = "mouseup" Then
                scarica_tutto()
                n_intervento = -5
                entrata.comincia()
            End If
        End If

        If t1 = "c" And n = 1 Then
        End If

    End Sub
    Private Sub esercizio02()
    End Sub
    Private Sub esercizio03()
    End Sub
    Private Sub esercizio04()
    End Sub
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
    Private Sub esercizio12()
    End Sub
    Public Sub prep_int()
        'procedura che prepare i dati generali dell'intervento

        'matrice che esplicita il numero di esercizi di ciascun intervento
        eserc(1) = 3
        eserc(2) = 1
        eserc(3) = 8
        eserc(4) = 8
        eserc(5) = 8
        eserc(6) = 1
        eserc(7) = 1
        eserc(8) = 0
        eserc(9) = 0
        eserc(10) = 4
        eserc(11) = 0
        eserc(12) = 0

        ' ult_eserc is 2 while esercx restarts at 1, so ritorno first writes 2 - 1 = 1 into
        ' f.conta_es.
        ult_eserc = 2

        'reinizializzazione variabili esercizio
        esercx = 1
        ne = 1
        sotto_es = 1
        sotto_sotto_es = 1
        numi = 0

        'rich. prep. intervento vero e proprio
        prep_intervento()

    End Sub
    Private Sub prep_intervento()
        'procedura che prepare l'intervento



        'riproporzionamento grafica
        f.rtb.Width = 700 * rs
        f.rtb.Height = 580 * rs
        f.rtb.Top = 10 * rs
        f.rtb.Left = 10 * rs
        f.rtb.BackColor = Color.White

        '=====================================================================
        '                   testo da visualizzare sullo schermo
        Dim pi, pf, ini, fini

        'inserimento testo
        f.rtbm.LoadFile("spieg.rtf")
        pi = ("s_istr")
        pf = ("f.i.n.e.3")
        ' The text starts right after the marker. If Find puts "s_istr" at 100, ini is 100 + 6 =
        ' 106, and with "f.i.n.e.3" at 500 the selection is 394 characters. Both markers must be
        ' present, with the end one after the start one.
        ini = f.rtbm.Find(pi) + Len(pi)
        fini = f.rtbm.Find(pf)
        f.rtbm.SelectionStart = ini
        f.rtbm.SelectionLength = fini - ini

        '=======================================================================
        f.rtb.Rtf = f.rtbm.SelectedRtf

        '        'copia testo da visualizzare in rtb
        f.rtb.SelectionLength = 0
        f.rtb.Visible = True
        f.rtb.Enabled = True

        '=====================================================================
        '        'definizione pulsanti

        Dim t, w, h, x, y, d, txt

        'definizione caratteri
        t = {New Font("arial", 12 * rsh, FontStyle.Bold), New Font("arial", 10 * rsh, FontStyle.Bold)}

        'definizione posizioni e dimensioni
        w = {80, 80}
        ' Every array except d lists the two buttons in the same order as txt, "stampa" then
        ' "Ritorno". d holds a single color.
        h = {50, 28}
        x = {720, 720}
        y = {300, 571}
        d = {Color.LightGray}
        txt = {"stampa", "Ritorno"}

        'impostazione caratteristiche dei pulsanti
        p_c(h, w, txt, x, y, d, t)

        'pulsante nascosto in questo intervento
        ct(1).visible = False


    End Sub
    Public Sub ritorno_int()
        ritorno()
    End Sub
    Private Sub ritorno()
        'procedura organizzativa dele variabili da trasmettere in ritorno

        f.conta_es.text = ult_eserc - esercx

        ' Only esercx values 1 to 12 reach a routine. Any other value only updates f.conta_es.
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
