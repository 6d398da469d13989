' Builds the goals screen and routes the user out of it. prep_int sets the exercise table and
' counters, then prep_intervento copies the marked goals section of spieg.rtf into f.rtb and
' places the Ritorno, stampa and anteprima buttons directly on f. inizio and ritorno_int both
' reach ritorno, which updates f.conta_es and runs the routine numbered esercx. Of those routines,
' only esercizio01 has code.
Namespace mat3_1
Module int_ob
    'presentazione, schermo iniziale, inizio lavoro
    Public Sub inizio()
        'procedura che prepare lo schermo iniziale dell'esercizio

        Dim manda_mail As Boolean = True

        ' manda_mail is always True, so a hidden f.rit builds the screen, while a visible one
        ' resets n_intervento, calls scarica_tutto and passes control to ritorno.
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
            n As Object

        ' Only two memorizza results are read here, with no event check.
        t1 = memorizza(, , , , , , , , , , , True)
        n = memorizza(, , , , , , , , True)

        ' When the code is "c" and the count is 2, the screen is cleared first. n_intervento is
        ' then set to -1 before entrata.comincia starts over.
        If t1 = "c" And n = 2 Then
            scarica_tutto()
            n_intervento = -1
            entrata.comincia()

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

        ' ult_eserc is 2 and esercx restarts at 1, so the first ritorno shows 1 in f.conta_es.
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
        ' Vertical size and position scale by rsh, while horizontal ones scale by rs.
        f.rtb.Height = 580 * rsh
        f.rtb.Top = 10 * rsh
        f.rtb.Left = 10 * rs
        f.rtb.BackColor = Color.White

        '=====================================================================
        '                   testo da visualizzare sullo schermo
        Dim pi, pf, ini, fini

        'inserimento testo
        pi = ("s_obiettivi")
        pf = ("f.i.n.e.1")
        ' The file must be loaded into f.rtbm before Find searches it for the markers.
        f.rtbm.LoadFile("spieg.rtf")
        ' pi holds a String in an Object variable, so Length is resolved at run time. If
        ' "s_obiettivi" (11 characters) is found at 100, ini is 111, and the selection runs up to
        ' where "f.i.n.e.1" starts.
        ini = f.rtbm.Find(pi) + pi.length
        fini = f.rtbm.Find(pf)
        f.rtbm.SelectionStart = ini
        f.rtbm.SelectionLength = fini - ini

        '=======================================================================
        f.rtb.Rtf = f.rtbm.SelectedRtf

        'copia testo da visualizzare in rtb
        f.rtb.Visible = True
        f.rtb.Enabled = True

        '=====================================================================


        'definizione pulsante ritorno
        f.rit.Font = New Font("arial", 12 * rsh, FontStyle.Bold)
        ' All four bounds are fixed numbers scaled by rs across and rsh down, so the button keeps
        ' its spot at any scale.
        f.rit.Width = 80 * rs
        f.rit.Height = 28 * rsh
        f.rit.Left = 720 * rs
        f.rit.Top = 571 * rsh
        f.rit.BackColor = Color.LightGray
        f.rit.ForeColor = Color.Black
        f.rit.Text = "Ritorno"
        f.rit.Visible = True
        f.rit.Enabled = True

        ' The goals can be printed, or seen first as they will print.
        f.stampa.Bounds = New Rectangle(720 * rs, 501 * rsh, 80 * rs, 28 * rsh)
        f.anteprima.Bounds = New Rectangle(720 * rs, 536 * rsh, 80 * rs, 28 * rsh)
        f.stampa.Font = New Font("arial", 9 * rsh, FontStyle.Bold)
        ' Both print buttons share one Font object instead of creating a second one.
        f.anteprima.Font = f.stampa.Font
        f.stampa.Visible = True
        f.anteprima.Visible = True

    End Sub
    Public Sub ritorno_int()
        ritorno()
    End Sub
    Private Sub ritorno()
        'procedura organizzativa dele variabili da trasmettere in ritorno

        f.conta_es.text = ult_eserc - esercx

        ' esercx values outside 1 to 12 match no case, so only f.conta_es changes.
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
