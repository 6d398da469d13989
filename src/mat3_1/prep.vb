' Sets up and drives an exercise screen. prep_intervento computes each exercise's range of
' positions, then calls p_schermo, which places and sizes the fixed controls on f. Horizontal
' sizes are multiplied by rs and vertical sizes by rsh. p_calc_vel and p_risposta_c_6 pack their
' values into arrays for the drawing helpers p_t, p_l2 and p_c. p_inizio relabels the start button
' after each step and, on the last exercise, saves the score to voti.txt.
Namespace mat3_1

Module prep

    ''' <summary>
    ''' Builds three groups in turn: a yellow header from the caller's dati and larg, three labels,
    ''' and a grid of the ten digit keys. larg and dati are untyped ByVal parameters, so reassigning
    ''' them after the first group does not change the caller's values.
    ''' </summary>
    Public Sub p_calc_vel(dati, larg)
        Dim g, x_p, y_p, alt, back_color, bordo, table, fore_c, align
        fore_c = {Color.Black}
        g = {New Font("Arial", 18 * rsh, FontStyle.Bold)}
        table = {larg}
        alt = {34}
        x_p = calc_posx(300, 68, 10, 1)
        y_p = calc_posy(100, 45, 10, 1)
        back_color = {Color.Yellow}
        p_t(alt, table, dati, x_p, y_p, back_color, fore_c, g)

        alt = {20, 20, 40}
        larg = {100, 100, 100}
        x_p = {180, 70, 70}
        y_p = {100, 150, 170}
        dati = {"Tatiera a video", "Cronometro", "0.0"}
        g = {New Font("arial", 8 * rsh, FontStyle.Bold), New Font("arial", 10 * rs, FontStyle.Bold), New Font("arial", 24 * rs, FontStyle.Bold)}
        align = {2}
        bordo = {1}
        back_color = {Color.DarkGray, Color.DarkGray, Color.White}
        fore_c = {Color.Black}
        p_l2(alt, larg, dati, x_p, y_p, g, align, bordo, back_color, fore_c)

        g = {New Font("arial", 18 * rsh, FontStyle.Bold)}
        larg = {100}
        alt = {42}
        x_p = calc_posx(180, 42, 10, 1)
        y_p = calc_posy(120, 42, 10, 1)
        back_color = {Color.DarkGray}
        dati = {"0", "1", "2", "3", "4", "5", "6", "7", "8", "9"}
        p_c(alt, larg, dati, x_p, y_p, back_color, g)

    End Sub


    ''' <summary>
    ''' Draws one key for each entry of dati. UBound(dati)+1 is the entry count, so four entries
    ''' give 4.
    ''' </summary>
    Public Sub p_risposta_c_6(x, y, larg, alt, car, dati)

        Dim table, x_p, y_p, car1

        Dim fo = {New Font("arial", car * rsh, FontStyle.Bold)}

        table = {larg}
        ' Wraps the scalar height in a one-element array, because p_c takes arrays; the next lines
        ' read it back as alt(0).
        alt = {alt}

        x_p = calc_posx(x, 0, UBound(dati) + 1, 1)
        y_p = calc_posy(y, alt(0), UBound(dati) + 1, 1)
        car1 = {Color.DarkGray}

        p_c(alt, table, dati, x_p, y_p, car1, fo)


    End Sub

    ''' <summary>
    ''' Only places and shows controls. The right-hand column starts at 560*rs and is 240*rs wide.
    ''' f.esatto gets no Text here; p_inizio sets it.
    ''' </summary>
    Public Sub p_schermo()
        ' il rapporto larghezza altezza deve essere approssimativamente di 1 a 0.8
        ' il rapporto altezza larghezza deve essere approssimativamente di 1 a 1.25

        With f.rit
            .Height = 30 * rsh
            .Width = 80 * rs
            .Left = 720 * rs
            .Top = 570 * rsh
            .Font = New Font("arial", 12 * rsh, FontStyle.Bold)
            .Text = "Ritorno"
            .Visible = True
            .Enabled = True
        End With

        With f.punti
            .Height = 30 * rsh
            .Width = 50 * rs
            .Left = 670 * rs
            .Top = 570 * rsh
            .Font = New Font("arial", 14 * rsh, FontStyle.Bold)
            ' The integer 100 is converted implicitly to the label's text; prep_intervento sets
            ' the same value again.
            .Text = 100
            .Visible = True
            .Enabled = True
        End With

        With f.inizio
            .Height = 30 * rsh
            .Width = 110 * rs
            .Left = 560 * rs
            .Top = 570 * rsh
            .Font = New Font("arial", 9 * rsh, FontStyle.Bold)
            .Text = "Inizio"
            .Visible = True
            .Enabled = True
        End With

        With f.esatto
            .Height = 30 * rsh
            .Width = 110 * rs
            .Left = 560 * rs
            .Top = 540 * rsh
            .Font = New Font("arial", 12 * rsh, FontStyle.Bold)
            .Visible = True
            .Enabled = True
        End With


        With f.val
            .Height = 30 * rsh
            .Width = 50 * rs
            .Left = 670 * rs
            .Top = 540 * rsh
            .Font = New Font("arial", 12 * rsh, FontStyle.Bold)
            .Text = ""
            .Visible = True
            .Enabled = True
        End With

        With f.esercit
            .Height = 30 * rsh
            .Width = 40 * rs
            .Left = 720 * rs
            .Top = 540 * rsh
            .Font = New Font("arial", 14 * rsh, FontStyle.Bold)
            .Text = n_intervento
            .Visible = True
            .Enabled = True
        End With

        With f.conta_es
            .Height = 30 * rsh
            .Width = 40 * rs
            .Left = 760 * rs
            .Top = 540 * rsh
            .Font = New Font("arial", 14 * rsh, FontStyle.Bold)
            .Text = ult_eserc
            .Visible = True
            .Enabled = True
        End With

        With f.spieg

            .Height = 30 * rsh
            .Width = 240 * rs
            .Left = 560 * rs
            .Top = 0 * rsh
            .Font = New Font("arial", 18 * rsh, FontStyle.Bold)
            .Text = "Spiegazioni"
            .Visible = True
            .Enabled = True
        End With

        With f.t_spieg
            .Height = 510 * rsh
            .Width = 240 * rs
            .Left = 560 * rs
            .Top = 30 * rsh
            .Font = New Font("arial", 8 * rsh, FontStyle.Bold)
            .Text = prep_testo.spieg_iniz
            .Visible = True
            .Enabled = True
        End With

        With f.porta_cons
            .Height = 50 * rsh
            .Width = 560 * rs
            .Left = 0 * rs
            .Top = 0 * rsh
            .Font = New Font("arial", 18 * rsh, FontStyle.Bold)
            .Text = "Premi il pulsante 'Inizio' per cominciare"
            .BackColor = Color.DarkGray
            .BorderStyle = BorderStyle.FixedSingle

            .Visible = True
            .Enabled = True
        End With

        With f.ok
            .Height = 40 * rsh
            .Width = 40 * rs
            .Left = 540 * rs
            .Top = 660 * rsh
            .Font = New Font("arial", 16 * rsh, FontStyle.Bold)
            .Text = "ok"
            .Enabled = True
            .Visible = True
        End With

    End Sub
    Public Sub p_inizio(es, scroll)
        Dim tes As String
        f.esatto.Text = "Esatto"
        f.esatto.Visible = True
        f.temporizz2.Enabled = True
        f.inizio.Enabled = True
        f.inizio.Text = "Continua"

        ' The label becomes "Procedi" when ne reaches eserc(esercx). It becomes "Fine", and the
        ' button is hidden, only if that exercise is also ult_eserc.
        If ne = eserc(esercx) Then
            f.inizio.Text = "Procedi"
            If esercx = ult_eserc Then
                f.inizio.Text = "Fine"
                f.inizio.Visible = False
            End If
        End If
        tes = ""
        If f.inizio.Text = "Continua" Then tes = vbLf & "       Premi il pulsante 'Continua'."
        If f.inizio.Text = "Procedi" Then tes = vbLf & "L'esercizio è finito, premi il pulsante 'Procedi'."
        If f.inizio.Text = "Fine" Then
            tes = "L'esercitazione è finita, premi il pulsante 'Ritorno'."
            modo_reg = False
            f.t_spieg.Text = ""

            ' A relative name, so the file is resolved against the process's current directory.
            Dim fileName = "voti.txt"

            'controlla se il file "voti.txt" esiste se esiste lo legge subito  nella 'pagella2()'
            If System.IO.File.Exists(fileName) Then
                ' Labels lt(1) to lt(60) mirror the stored grades, at most 60.
                Dim lines() As String = System.IO.File.ReadAllLines(fileName)
                ' Math.Min caps the copy at 60 lines. An empty file gives Math.Min(59, -1) = -1,
                ' so the loop does not run. Three lines fill indices 0 to 2.
                For a = 0 To Math.Min(59, lines.Length - 1)
                    pagella2(a) = lines(a)
                Next
                For a = 0 To Math.Min(59, lines.Length - 1)

                    lt(a + 1).text = lines(a)

                Next
            End If

            ' Runs after the load, so earlier grades read from the file are kept and only slot
            ' n_intervento-1 is overwritten. n_intervento must be at least 1.
            pagella2(n_intervento - 1) = f.punti.Text
            ' Writes every element of pagella2, including slots not filled from the file.
            System.IO.File.WriteAllLines(fileName, pagella2)

        End If
        If scroll = True Then p_cons2(tes, 2)
        ' The button is hidden when the text is "Fine", so focus is moved only in the other cases.
        If f.inizio.Text <> "Fine" Then f.inizio.Focus()
        If f.inizio.Text = "Fine" Then
            p_cons2(tes, 2)
            f.spieg.Text = ""
        End If
        ' Records es last, after the display has been updated.
        sotto_es = es

    End Sub

    ''' <summary>
    ''' Uses indices 1 to 12, so iniz, fin and eserc need an element at index 12.
    ''' </summary>
    Public Sub prep_intervento()
        numi = 0
        For b = 1 To 12

            ' Each start is 1 plus the counts of all later exercises, so exercise 12 comes first.
            iniz(b) = 1

            For a = b + 1 To 12
                iniz(b) = iniz(b) + eserc(a)
            Next
            ' Example: eserc(12)=2 and eserc(11)=3 give iniz(12)=1, fin(12)=2, iniz(11)=3 and
            ' fin(11)=5.
            fin(b) = iniz(b) + eserc(b) - 1
            numi = numi + eserc(b)
        Next
        num = numi
        ' The screen is laid out after num holds the total count.
        p_schermo()
        f.conta_es.Text = ult_eserc
        f.punti.Text = 100
        f.esercit.Text = n_intervento
    End Sub


End Module

End Namespace
