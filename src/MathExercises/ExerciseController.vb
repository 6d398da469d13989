' Runs a sequence of eight measuring exercises about a desk, a door and a car. ritorno picks a
' routine by esercx, and each routine, on its first sub-step (sotto_es = 1), reads two values from
' memorizza, draws instructions, pictures and answer widgets only when the first value is
' "inizio", and then arms an answer check. On later sub-steps each routine only re-arms the same
' check with the same expected answer, leaving the screen as it is. prep_int seeds the shared
' counters and hands off to prep_intervento; inizio either calls p_schermo or clears everything
' and re-enters ritorno. Exercises 7 and 8 also branch on ne from 1 to 3, giving three questions
' each, which matches the 3 stored for them in eserc.
Namespace MathExercises
Module int10
    ''' <summary>
    ''' Two-option choice between 7 and 6 pencils; the expected value 1 given to att_risposta_c
    ''' lines up with the first entry of risp, the seven-pencil answer.
    ''' </summary>
    Private Sub esercizio01()
        ' Only question ne = 1 exists here; any other ne makes the routine do nothing at all.
        If ne = 1 Then
            If sotto_es = 1 Then
                Dim sorgente As Object
                ' Both reads happen on every first-step pass before sorgente is tested, so they
                ' run even when nothing ends up drawn.
                sorgente = memorizza(, , , , , , , , , , , True)
                Dim evento As Object
                evento = memorizza(, , , , , , , , , , , , , True)
                ' The screen is built only when sorgente is "inizio"; any other value
                ' leaves this pass drawing nothing.
                If sorgente = "inizio" Then
                    Dim cons As Object
                    cons = "Questa è la scrivania di Luca; per misurare la sua lunghezza ha usato delle matite colorate tutte della stessa lunghezza. " & vbCr & "Quanto è lunga la scrivania di Luca? Clicca sulla risposta giusta."
                    p_cons8(cons, 90, 12, 12, 5, True, "", 2)
                    Dim progr_im(0) As Integer
                    ' One picture, one entry in each of the four parallel arrays; every call to
                    ' p_im2 in this module keeps those arrays the same length.
                    p_im2(New Integer() {1}, New Integer() {420}, New Integer() {119}, New Double() {0.9}, progr_im)
                    Dim risp As Object
                    risp = {"La scrivania è lunga come 7 matite.", "La scrivania è lunga come 6 matite."}
                    p_risposta_c_6(50, 430, 350, 70, 12, risp)
                    ' The ElseIf branch below repeats this call with the same value, so a change
                    ' to the expected answer must be made in both places.
                    att_risposta_c(1, False)
                End If
            ElseIf sotto_es > 1 Then
                ' Later sub-steps draw nothing and only re-arm the check, leaving whatever the
                ' first pass built in place.
                att_risposta_c(1, False)
            End If
        End If
    End Sub
    Private Sub esercizio02()
        If ne = 1 Then
            If sotto_es = 1 Then
                Dim sorgente As Object
                sorgente = memorizza(, , , , , , , , , , , True)
                Dim evento As Object
                evento = memorizza(, , , , , , , , , , , , , True)
                If sorgente = "inizio" Then
                    Dim cons As Object, cons2 As Object
                    cons = "Misura la larghezza della scrivania di Luca usando due sole matite colorate. Basta spostare la matita rossa dopo quella blu e continuare così fino ad arrivare alla fine del bordo."
                    cons2 = vbCr & "Infine completa la frase scritta nel cartellino inserendo il numero esatto e premi 'Invio'"

                    ' The seventh argument carries a hint about dragging the pencils and counting
                    ' the moves; exercise 1 passes an empty string there.
                    p_cons8(cons & cons2, 110, 12, 12, 9, True, "trascinare le matite con il mouse contando il numero degli spostamenti", 2)
                    Dim progr_im(0) As Integer
                    ' Three pictures from parallel arrays; going by esercizio08, where this call
                    ' takes arrays named x and y followed by a picture number, the first sits at
                    ' 1,450 scaled 0.9 and the other two at 4 and 110 on y 245, scaled 1.2.
                    p_im2(New Integer() {1, 4, 110}, New Integer() {450, 245, 245}, New Integer() {125, 123, 124}, New Double() {0.9, 1.2, 1.2}, progr_im)
                    ' Runs after p_im2 has created the items; raising 2 and then 3 leaves 3 on
                    ' top, and the same indices reappear as {2, 3} in the check call below.
                    pt(2).BringToFront() : pt(3).BringToFront()
                    ' The sentence holds ".." where the learner's number goes; the check call is
                    ' given the expected "5" plus the tail " matite." that follows it in the
                    ' sentence.
                    p_t({35}, {550}, {"La scrivania è larga .. matite."}, {1}, {500}, {Color.Yellow}, {Color.Black}, {New Font("Arial", 18 * rsh, FontStyle.Bold)})
                    ' Expected answer "5"; the ElseIf branch repeats these exact arguments, so
                    ' both must change together.
                    att_scrivi_etich_mezzo_t_att_sposta_im("5", tt(1), " matite.", 2, {2, 3}, False)
                End If
            ElseIf sotto_es > 1 Then
                att_scrivi_etich_mezzo_t_att_sposta_im("5", tt(1), " matite.", 2, {2, 3}, False)
            End If
        End If
    End Sub
    Private Sub esercizio03()
        If ne = 1 Then
            If sotto_es = 1 Then
                Dim sorgente As Object
                sorgente = memorizza(, , , , , , , , , , , True)
                Dim evento As Object
                evento = memorizza(, , , , , , , , , , , , , True)
                If sorgente = "inizio" Then
                    Dim cons As Object, cons2 As Object
                    cons = "Misura la larghezza della scrivania di Luca e poi completa la frase scritta nel cartellino inserendo il numero esatto e poi premi 'Invio'."
                    cons2 = "trascinare le matite con il mouse contando il numero degli spostamenti"
                    ' Unlike esercizio02 the hint sits in cons2, the instruction is a single
                    ' string, and the last argument is 1 instead of 2.
                    p_cons8(cons, 80, 12, 12, 9, True, cons2, 1)

                    Dim progr_im(0) As Integer
                    ' Same three-picture layout as esercizio02 but placed at x 50, 52 and 156 with
                    ' y 520 and 295; the expected count becomes "4".
                    p_im2(New Integer() {50, 52, 156}, New Integer() {520, 295, 295}, New Integer() {120, 123, 124}, New Double() {0.9, 1.2, 1.2}, progr_im)
                    pt(2).BringToFront() : pt(3).BringToFront()
                    p_t({35}, {550}, {"La scrivania è larga .. matite."}, {1}, {530}, {Color.Yellow}, {Color.Black}, {New Font("Arial", 18 * rsh, FontStyle.Bold)})
                    att_scrivi_etich_mezzo_t_att_sposta_im("4", tt(1), " matite.", 2, {2, 3}, False)
                End If
            ElseIf sotto_es > 1 Then
                att_scrivi_etich_mezzo_t_att_sposta_im("4", tt(1), " matite.", 2, {2, 3}, False)
            End If
        End If
    End Sub
    Private Sub esercizio04()
        If ne = 1 Then
            If sotto_es = 1 Then
                Dim sorgente As Object
                sorgente = memorizza(, , , , , , , , , , , True)
                Dim evento As Object
                evento = memorizza(, , , , , , , , , , , , , True)
                If sorgente = "inizio" Then
                    Dim cons As Object, cons2 As Object
                    cons = "Misura la lunghezza della scrivania di Luca con il regolo arancione poi completa la frase scritta nel cartellino."
                    cons2 = "trascinare i regoli con il mouse contando il numero degli spostamenti"
                    p_cons8(cons, 80, 12, 12, 9, True, cons2, 1)

                    Dim progr_im(0) As Integer
                    ' Both movable items use picture 127 at scale 0.92, and the sentence and
                    ' expected answer switch to orange rods, "12".
                    p_im2(New Integer() {10, 12, 57}, New Integer() {450, 244, 244}, New Integer() {125, 127, 127}, New Double() {0.9, 0.92, 0.92}, progr_im)
                    pt(2).BringToFront() : pt(3).BringToFront()
                    p_t({35}, {550}, {"La scrivania è lunga .. regoli arancioni."}, {1}, {530}, {Color.Yellow}, {Color.Black}, {New Font("Arial", 18 * rsh, FontStyle.Bold)})
                    att_scrivi_etich_mezzo_t_att_sposta_im("12", tt(1), " regoli arancioni.", 2, {2, 3}, False)
                End If
            ElseIf sotto_es > 1 Then
                att_scrivi_etich_mezzo_t_att_sposta_im("12", tt(1), " regoli arancioni.", 2, {2, 3}, False)
            End If
        End If
    End Sub
    Private Sub esercizio05()
        If ne = 1 Then
            If sotto_es = 1 Then
                Dim sorgente As Object
                sorgente = memorizza(, , , , , , , , , , , True)
                Dim evento As Object
                evento = memorizza(, , , , , , , , , , , , , True)
                If sorgente = "inizio" Then
                    Dim cons As Object, cons2 As Object
                    cons = "Misura la larghezza della scrivania di Luca con il regolo arancione,poi completa la frase scritta nel cartellino e premi 'Invio'."
                    cons2 = "trascinare i regoli con il mouse contando il numero degli spostamenti"
                    p_cons8(cons, 80, 12, 12, 9, True, cons2, 1)

                    Dim progr_im(0) As Integer
                    ' Width measured with rods: pictures 127 at scale 1.22, expected answer "7",
                    ' repeated unchanged in the ElseIf branch.
                    p_im2(New Integer() {50, 50, 110}, New Integer() {520, 295, 295}, New Integer() {120, 127, 127}, New Double() {0.9, 1.22, 1.22}, progr_im)
                    pt(2).BringToFront() : pt(3).BringToFront()
                    p_t({35}, {550}, {"La scrivania è larga .. regoli arancioni."}, {1}, {530}, {Color.Yellow}, {Color.Black}, {New Font("Arial", 18 * rsh, FontStyle.Bold)})
                    att_scrivi_etich_mezzo_t_att_sposta_im("7", tt(1), " regoli arancioni.", 2, {2, 3}, False)
                End If
            ElseIf sotto_es > 1 Then
                att_scrivi_etich_mezzo_t_att_sposta_im("7", tt(1), " regoli arancioni.", 2, {2, 3}, False)
            End If
        End If
    End Sub
    Private Sub esercizio06()
        If ne = 1 Then
            If sotto_es = 1 Then
                Dim sorgente As Object
                sorgente = memorizza(, , , , , , , , , , , True)
                Dim evento As Object
                evento = memorizza(, , , , , , , , , , , , , True)
                If sorgente = "inizio" Then
                    Dim cons As Object, cons2 As Object
                    cons = "Misura l'altezza della scrivania di Luca e poi completa la frase scritta nel cartellino."
                    cons2 = "trascinare i regoli con il mouse contando il numero degli spostamenti"
                    p_cons8(cons, 80, 12, 12, 9, True, cons2, 1)

                    Dim progr_im(0) As Integer
                    ' Both movable items share x 290 and sit at y 444 and 412, one above the
                    ' other, for a height measurement whose expected answer is "6".
                    p_im2(New Integer() {10, 290, 290}, New Integer() {450, 444, 412}, New Integer() {125, 126, 126}, New Double() {0.9, 0.92, 0.92}, progr_im)
                    pt(2).BringToFront() : pt(3).BringToFront()
                    p_t({35}, {550}, {"La scrivania è alta .. regoli arancioni."}, {1}, {530}, {Color.Yellow}, {Color.Black}, {New Font("Arial", 18 * rsh, FontStyle.Bold)})
                    att_scrivi_etich_mezzo_t_att_sposta_im("6", tt(1), " regoli arancioni.", 2, {2, 3}, False)
                End If
            ElseIf sotto_es > 1 Then
                att_scrivi_etich_mezzo_t_att_sposta_im("6", tt(1), " regoli arancioni.", 2, {2, 3}, False)
            End If
        End If
    End Sub
    Private Sub esercizio07()
        ' Three questions share one screen layout; ne selects the instruction text, the answer
        ' options and the expected choice.
        If ne = 1 OrElse ne = 2 OrElse ne = 3 Then
            If sotto_es = 1 Then
                Dim sorgente As Object
                sorgente = memorizza(, , , , , , , , , , , True)
                Dim evento As Object
                evento = memorizza(, , , , , , , , , , , , , True)
                If sorgente = "inizio" Then
                    ' Runs before any drawing, so its effect comes before the new screen;
                    ' exercises 1 to 6 do not call it.
                    scarica_es()
                    Dim cons As Object, dim_font_cons As Object
                    If ne = 1 Then cons = "In questa tabella sono riportate le misure della scrivania di Luca, eseguite negli esercizi precedenti. " & vbCr & "Rispondi: l'oggetto misurato con i colori è lo stesso di quello misurato con i regoli?"
                    If ne = 2 Then cons = "I risultati scritti nella colonna delle matite sono uguali a quelli scritti nella colonna dei regoli?"
                    If ne = 3 Then cons = "Perchè i risultati delle due colonne sono diversi?"
                    ' Font size 12 for the two-sentence first instruction, 18 for the single
                    ' questions of ne 2 and 3.
                    If ne = 1 Then dim_font_cons = 12
                    If ne > 1 Then dim_font_cons = 18
                    p_cons8(cons, 90, dim_font_cons, 12, 9, True, "", 2)
                    ' Twelve strings in groups of three form the table: a blank corner, two column
                    ' headings, then each row label with its pencil and rod counts (length 7 and
                    ' 12, width 5 and 7, height 4 and 6); count cells get 24-point fonts on
                    ' yellow, the rest 12-point on light cyan. The figures are fixed text, not
                    ' read back from earlier answers.
                    p_l2({40}, {150}, {"", "Misura fatta con un colore", "Misura fatta con il regolo arancione", "Lunghezza della scrivania", "7", "12",
                            "Larghezza della scrivania", "5", "7", "Altezza della scrivania",
                            "4", "6"}, calc_posx(43, 149, 4, 3), calc_posy(130, 39, 4, 3), {New Font("arial", 12 * rsh, FontStyle.Bold), New Font("arial", 12 * rsh, FontStyle.Bold), New Font("arial", 12 * rsh, FontStyle.Bold),
                             New Font("arial", 12 * rsh, FontStyle.Bold), New Font("arial", 24 * rsh, FontStyle.Bold), New Font("arial", 24 * rsh, FontStyle.Bold),
                             New Font("arial", 12 * rsh, FontStyle.Bold), New Font("arial", 24 * rsh, FontStyle.Bold), New Font("arial", 24 * rsh, FontStyle.Bold),
                             New Font("arial", 12 * rsh, FontStyle.Bold), New Font("arial", 24 * rsh, FontStyle.Bold), New Font("arial", 24 * rsh, FontStyle.Bold)}, {2}, {1}, {Color.LightCyan, Color.LightCyan, Color.LightCyan, Color.LightCyan,
                            Color.Yellow, Color.Yellow, Color.LightCyan, Color.Yellow,
                            Color.Yellow, Color.LightCyan, Color.Yellow, Color.Yellow}, {Color.Black})
                    Dim dimfon
                    ' Choose picks by ne: 24 points for the short Sì/No options of questions 1 and
                    ' 2, 12 for the two sentences of question 3; the guard above keeps ne within 1
                    ' to 3.
                    dimfon = Choose(ne, 24, 24, 12)
                    Dim risposte As Object
                    If ne = 1 Then risposte = {"Sì", "No"}
                    If ne = 2 Then risposte = {"Sì", "No"}
                    If ne = 3 Then risposte = {"Perchè la lunghezza delle matite è diversa da quella dei regoli arancioni.", "Perchè la scrivania è diventata più grande"}
                    p_c({70}, {300}, risposte, calc_posx(100, 200, 2, 1), calc_posy(300, 70, 2, 1), {Color.DarkGray}, {New Font("arial", dimfon * rsh, FontStyle.Bold)})
                    Dim risp As Integer
                    ' Expected choice by ne: 1 gives option 1 "Sì", 2 gives option 2 "No", 3 gives
                    ' option 1, the sentence about the different lengths.
                    If ne = 1 Then
                        risp = 1
                    End If
                    If ne = 2 Then
                        risp = 2
                    End If
                    If ne = 3 Then
                        risp = 1
                    End If
                    att_risposta_c(risp, False)

                End If
            ElseIf sotto_es > 1 Then
                ' Same mapping as on the first pass, kept in a second copy; both must stay in
                ' step.
                Dim risp As Integer
                If ne = 1 Then
                    risp = 1
                End If
                If ne = 2 Then
                    risp = 2
                End If
                If ne = 3 Then
                    risp = 1
                End If
                att_risposta_c(risp, False)
            End If

        End If
    End Sub
    Private Sub esercizio08()
        If ne = 1 OrElse ne = 2 OrElse ne = 3 Then
            If sotto_es = 1 Then
                Dim sorgente As Object
                sorgente = memorizza(, , , , , , , , , , , True)
                Dim evento As Object
                evento = memorizza(, , , , , , , , , , , , , True)
                If sorgente = "inizio" Then
                    scarica_es()
                    Dim cons As Object, tp_cons1 As String, tp_cons2, tp_cons3 As String, dimfon As Object
                    tp_cons1 = "Luca si è costruito un listello lungo come un suo passo per misurare gli oggetti." & vbCr & "Valuta ad occhio quanti listelli è lunga l'automobile che vedi e scegli la giusta risposta."
                    tp_cons2 = "Valuta ad occhio quanti listelli è alta la porta."
                    tp_cons3 = "Valuta ad occhio quanti listelli è lunga questa automobile."
                    ' Choose picks the instruction by ne; the first one is longer and gets font
                    ' 12, the others 18.
                    cons = Choose(ne, tp_cons1, tp_cons2, tp_cons3)
                    If ne = 1 Then dimfon = 12
                    If ne > 1 Then dimfon = 18
                    p_cons8(cons, 90, dimfon, 12, 9, True, "", 1)
                    Dim prog_im, x, y, imm, coeff
                    ' ne 1, 2, 3 gives prog_im 28, 29, 30, so imm becomes 128, 129 or 130, one
                    ' picture per question, at x 10 for the first and 100 for the others, y 450,
                    ' scale 0.8.
                    prog_im = Choose(ne, 28, 29, 30)
                    x = Choose(ne, {10}, {100}, {100})
                    y = Choose(ne, {450}, {450}, {450})
                    coeff = {0.8}
                    imm = {100 + prog_im}
                    p_im2(x, y, imm, coeff, {0})
                    ' Starts as a one-element array and is replaced for every ne the guard admits,
                    ' so three options are always shown.
                    Dim resp() As String = {""}
                    If ne = 1 Then resp = {"10 passi", "15 passi", "20 passi"}
                    If ne = 2 Then resp = {"2 listelli", "4 listelli", "6 listelli"}
                    If ne = 3 Then resp = {"4 listelli", "7 listelli", "10 listelli"}
                    p_c({30}, {120}, resp, calc_posx(80, 120, 1, 3), calc_posy(550, 50, 1, 3), {Color.DarkGray}, {New Font("arial", 12 * rsh, FontStyle.Bold)})
                    ' ok starts at 0 and is set for each admitted ne: 1 picks "10 passi", 2 picks
                    ' "4 listelli", 3 picks "7 listelli".
                    Dim ok As Integer = 0
                    If ne = 1 Then
                        ok = 1
                    End If
                    If ne = 2 Then
                        ok = 2
                    End If
                    If ne = 3 Then
                        ok = 2
                    End If
                    att_risposta_c(ok, False)
                End If
            ElseIf sotto_es > 1 Then
                ' Second copy of the expected-answer mapping for later sub-steps; it must match
                ' the one above.
                Dim ok As Integer = 0
                If ne = 1 Then
                    ok = 1
                End If
                If ne = 2 Then
                    ok = 2
                End If
                If ne = 3 Then
                    ok = 2
                End If

                att_risposta_c(ok, False)
            End If
        End If
    End Sub
    ''' <summary>
    ''' When f.rit is hidden only p_schermo runs; when it is visible, n_intervento is reset to 0 and
    ''' scarica_tutto runs before ritorno re-enters the current exercise.
    ''' </summary>
    Public Sub inizio()
        If f.rit.Visible = False Then : p_schermo()
        ElseIf f.rit.Visible = True Then : n_intervento = 0 : scarica_tutto() : Call ritorno() : End If
    End Sub
    Public Sub prep_int()
        ' eserc gets 1 for exercises 1 to 6, 9 and 10, 3 for exercises 7 and 8 (their three ne
        ' questions) and 0 for 11 and 12.
        eserc(1) = 1 : eserc(2) = 1 : eserc(3) = 1 : eserc(4) = 1 : eserc(5) = 1 : eserc(6) = 1 : eserc(7) = 3 : eserc(8) = 3 : eserc(9) = 1 : eserc(10) = 1 : eserc(11) = 0 : eserc(12) = 0
        ' ult_eserc = 8 matches the last routine ritorno dispatches, and every counter starts at
        ' the first exercise, question and step before prep_intervento runs.
        ult_eserc = 8 : esercx = 1 : ne = 1 : sotto_es = 1 : sotto_sotto_es = 1 : numi = 0
        prep_intervento()
    End Sub
    ''' <summary>
    ''' Public entry so callers outside the module can reach the private ritorno.
    ''' </summary>
    Public Sub ritorno_int()
        Call ritorno()
    End Sub
    Private Sub ritorno()
        ' Shows how many exercises remain after the current one: with ult_eserc 8 and esercx 3 the
        ' text becomes 5, and on exercise 8 it becomes 0.
        f.conta_es.text = ult_eserc - esercx
        Select Case esercx
            Case 1 : Call esercizio01()
            Case 2 : Call esercizio02()
            Case 3 : Call esercizio03()
            Case 4 : Call esercizio04()
            Case 5 : Call esercizio05()
            Case 6 : Call esercizio06()
            Case 7 : Call esercizio07()
            Case 8 : Call esercizio08()
            ' Cases 9 to 12 are empty, and values outside 1 to 12 match no case, so for them
            ' ritorno only updates the counter.
            Case 9 :
            Case 10 :
            Case 11 :
            Case 12 :

        End Select
    End Sub
End Module
End Namespace
