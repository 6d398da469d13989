' Runs a lesson of three yes/no exercises on how the words "e" and "o" change the meaning of a
' rule. prep_int enables the exercises and sets the counters, and ritorno then dispatches on
' esercx to one exercise routine. On its first sub-step that routine asks memorizza for state and,
' when the answer is "inizio", draws an instruction, two headed texts with questions and twelve
' Sì/No boxes, then registers the expected ticks with att_risposte_c. Later sub-steps only
' register the same answer key again. The routines read module-wide state (ne, sotto_es, esercx,
' ult_eserc), and prep_int is what gives that state its first values.
Namespace MathExercises
Module int55
    Private Sub esercizio01()
        If ne = 1 Then
            If sotto_es = 1 Then
                ' memorizza is called with only its last optional argument set. Only the result
                ' "inizio" leads to drawing; any other result leaves the page as it is and sets no
                ' answer key.
                Dim ris = memorizza(, , , , , , , , , , , True)
                If ris = "inizio" Then
                    Dim test$ = "I due testi scritti in giallo differiscono solo per una parolina; nel primo c'è una 'e' e nel secondo una 'o'." &
                        "Leggili attentamente  poi rispondi alle domande con sì/no."
                    Dim comando$ = ""
                    p_cons8(test, 80, 14, 12, 5, True, comando, 2)
                    ' Blue (c1) goes to the two headings and yellow (c2) to the two teacher's
                    ' rules, which matches the instruction that the two texts in yellow differ by
                    ' one word.
                    Dim c0 = Color.Black
                    Dim c1 = Color.Blue
                    Dim c2 = Color.Yellow
                    ' The heading starts with a line feed. The two headings are entries 0 and 5 of
                    ' dati.
                    Dim testo1 = vbLf & "TESTO N° 1"
                    Dim testo2 = "LA MAESTRA DICE: chi è andato a Roma E a Parigi alzi la mano."
                    Dim testo3 = "Luca è andato a Roma ma non a Parigi, dovrà alzare la mano?"
                    Dim testo4 = "Sara è andata a Parigi ma non a Roma, dovrà alzare la mano?"
                    Dim testo5 = "Paolo è andato a Roma  e anche a Parigi. Dovrà alzare la mano?"
                    Dim testo6 = vbLf & "TESTO N° 2"
                    Dim testo7 = "LA MAESTRA DICE: chi è andato  a Roma O a Parigi alzi la mano."
                    Dim testo8 = "Luca è andato a Roma  ma non a Parigi. Dovrà alzare la mano?"
                    Dim testo9 = "Sara è andata a Parigi  ma non a Roma. Dovrà alzare la mano?"
                    Dim testo10 = "Paolo è andato a Roma  e anche a Parigi. Dovrà alzare la mano?"
                    ' alt, font, bordo and back_color hold one element each, while larg, dati,
                    ' align and fore_c hold ten.
                    Dim alt As Object = New Integer() {45}
                    ' The widths follow dati: 450 for the headings (0 and 5), 550 for the
                    ' teacher's rules (1 and 6) and 500 for the six questions.
                    Dim larg() As Integer = {450, 550, 500, 500, 500, 450, 550, 500, 500, 500}
                    Dim dati As Object = New Object() {testo1, testo2, testo3, testo4, testo5, testo6, testo7, testo8, testo9, testo10}
                    Dim x, y As Object
                    x = calc_posx(5, 200, 10, 1)
                    y = calc_posy(80, 50, 10, 1)
                    Dim font As Object = New Font() {New Font("arial", 14 * rsh, FontStyle.Bold)}
                    ' align and fore_c follow the ten entries of dati one to one. The 2s fall on the
                    ' two headings, entries 0 and 5.
                    Dim align() As Integer = {2, 1, 1, 1, 1, 2, 1, 1, 1, 1}
                    Dim bordo() As Integer = New Integer(0) {}
                    Dim fore_c() As Object = {c1, c2, c0, c0, c0, c1, c2, c0, c0, c0}
                    Dim back_color() As Color = {Color.Transparent}
                    p_l1_11(alt, larg, dati, x, y, font, align, bordo, fore_c, back_color)
                    ' Both arrays are reused for the answer boxes, which get a width of 40 and a
                    ' height of 22.
                    larg = {40}
                    alt = {22}
                    ' x and y are recomputed for the twelve boxes, indexed 0 to 11 as the loop
                    ' below shows.
                    x = calc_posx(100, 40, 6, 2)
                    y = calc_posy(205, 50, 6, 2)
                    ' Moves the second group of six boxes, the ones answering TESTO N° 2, 100
                    ' lower than calc_posy placed them.
                    For a = 6 To 11
                        y(a) = y(a) + 100
                    Next
                    ' The boxes come in Sì/No pairs, one pair per question. Pairs 1 to 3 answer
                    ' Luca, Sara and Paolo under the first rule, and pairs 4 to 6 answer the same
                    ' three under the second rule.
                    dati = {"Sì", "No", "Sì", "No", "Sì", "No", "Sì", "No", "Sì", "No", "Sì", "No"}
                    ' car is 12, matching the twelve labels in dati.
                    Dim car = 12
                    p_c_6(alt, larg, x, y, car, dati)
                    ' The expected ticks, counting boxes from 1 along dati: 2 and 4 (No) for
                    ' Luca and Sara under "E", 5 (Sì) for Paolo, then 7, 9 and 11 (Sì) for all
                    ' three under "O".
                    att_risposte_c(New Integer() {2, 4, 5, 7, 9, 11}, True)
                End If
            ElseIf sotto_es > 1 Then
                ' Later sub-steps redraw nothing and only register the key again, so this array
                ' and the one above must stay identical whenever the answers change.
                att_risposte_c(New Integer() {2, 4, 5, 7, 9, 11}, True)
            End If
        End If
    End Sub
    Private Sub esercizio02()
        If ne = 1 Then
            If sotto_es = 1 Then
                Dim ris = memorizza(, , , , , , , , , , , True)
                If ris = "inizio" Then
                    Dim test$ = "I due testi scritti in giallo differiscono solo per una parolina; nel primo c'è una 'e' e nel secondo una 'o'." &
                        "Leggili attentamente  poi rispondi alle domande con sì/no."
                    Dim comando$ = ""
                    p_cons8(test, 80, 14, 12, 5, True, comando, 2)
                    Dim c0 = Color.Black
                    Dim c1 = Color.Blue
                    Dim c2 = Color.Yellow
                    Dim testo1 = vbLf & "TESTO N° 1"
                    ' This is the same layout as esercizio01 with a homework rule. Under "E" only
                    ' Paolo, who finished both exercises, answers Sì; under "O" all three do, so
                    ' the key stays 2, 4, 5, 7, 9, 11.
                    Dim testo2 = "LA MAESTRA DICE: chi ha finito il primo E il secondo esercizio può fare un disegno."
                    Dim testo3 = "Luca ha finito il primo esercizio. Può fare un disegno?"
                    Dim testo4 = "Sara ha finito il secondo esercizio. Può fare un disegno?"
                    Dim testo5 = "Paolo ha finito il primo e anche il secondo esercizio. Può fare un disegno?"
                    Dim testo6 = vbLf & "TESTO N° 2"
                    Dim testo7 = "LA MAESTRA DICE: chi ha finito il primo O il secondo esercizio può fare un disegno."
                    Dim alt As Object = New Integer() {45}
                    ' Paolo's longer question, entries 4 and 9, gets 550 instead of the 500 used
                    ' in esercizio01.
                    Dim larg() As Integer = {450, 550, 450, 450, 550, 450, 550, 450, 450, 550}
                    ' The second text reuses testo3 to testo5 because its three questions are word
                    ' for word those of the first text.
                    Dim dati As Object = New Object() {testo1, testo2, testo3, testo4, testo5, testo6, testo7, testo3, testo4, testo5}
                    Dim x, y As Object
                    x = calc_posx(5, 200, 10, 1)
                    y = calc_posy(80, 50, 10, 1)
                    Dim font As Object = New Font() {New Font("arial", 14 * rsh, FontStyle.Bold)}
                    Dim align() As Integer = {2, 1, 1, 1, 1, 2, 1, 1, 1, 1}
                    Dim bordo() As Integer = New Integer(0) {}
                    Dim fore_c() As Object = {c1, c2, c0, c0, c0, c1, c2, c0, c0, c0}
                    Dim back_color() As Color = {Color.Transparent}
                    p_l1_11(alt, larg, dati, x, y, font, align, bordo, fore_c, back_color)
                    larg = {40}
                    alt = {22}
                    ' The box column starts at x 180 here, against 100 in esercizio01.
                    x = calc_posx(180, 40, 6, 2)
                    y = calc_posy(205, 50, 6, 2)
                    For a = 6 To 11
                        y(a) = y(a) + 100
                    Next
                    dati = {"Sì", "No", "Sì", "No", "Sì", "No", "Sì", "No", "Sì", "No", "Sì", "No"}
                    Dim car = 12
                    p_c_6(alt, larg, x, y, car, dati)
                    att_risposte_c(New Integer() {2, 4, 5, 7, 9, 11}, True)
                End If
            ElseIf sotto_es > 1 Then
                att_risposte_c(New Integer() {2, 4, 5, 7, 9, 11}, True)
            End If
        End If
    End Sub
    Private Sub esercizio03()
        If ne = 1 Then
            If sotto_es = 1 Then
                Dim ris = memorizza(, , , , , , , , , , , True)
                If ris = "inizio" Then
                    Dim test$ = "I due testi scritti in giallo differiscono solo per una parolina; nel primo c'è una 'e' e nel secondo una 'o'." &
                        "Leggili attentamente  poi rispondi alle domande con sì/no."
                    Dim comando$ = ""
                    p_cons8(test, 80, 14, 12, 5, True, comando, 2)
                    Dim c0 = Color.Black
                    Dim c1 = Color.Blue
                    Dim c2 = Color.Yellow
                    Dim testo1 = vbLf & "TESTO N° 1"
                    ' Both rules come from Luca's mother. With only the mother's permission or
                    ' only the father's, Luca answers No under "E"; with both he answers Sì. Under
                    ' "O" all three cases are Sì, so the key matches the other exercises.
                    Dim testo2 = "La madre di Luca dice a suo figlio: per guardare la televisione dopo cena devi avere il permesso" _
                    & " mio E del papà."
                    Dim testo3 = "Luca ha avuto dalla mamma il permesso di guardare la TV e non ha chiesto al papà. Può guardare la televisione?"
                    Dim testo4 = "Luca ha avuto dal papà il permesso di guardare la TV e non ha chiesto alla mamma. Può guardare la televisione?"
                    Dim testo5 = "Luca ha avuto dalla mamma e dal papà il permesso di guardare la TV. Può guardare la televisione?"
                    Dim testo6 = vbLf & "TESTO N° 2"
                    Dim testo7 = "La madre di Luca dice a suo figlio: per guardare la televisione dopo cena devi avere il permesso" _
                    & " mio O del papà."
                    ' This exercise uses a height of 40, a single width of 550 and a 12-point
                    ' font, where the first two exercises use ten widths and 14-point text.
                    Dim alt As Object = New Integer() {40}
                    Dim larg() As Integer = {550}
                    ' The second text reuses testo3 to testo5 because Luca's three situations are
                    ' the same for both rules.
                    Dim dati As Object = New Object() {testo1, testo2, testo3, testo4, testo5, testo6, testo7, testo3, testo4, testo5}
                    Dim x, y As Object
                    x = calc_posx(5, 200, 10, 1)
                    y = calc_posy(80, 50, 10, 1)
                    Dim font As Object = New Font() {New Font("arial", 12 * rsh, FontStyle.Bold)}
                    Dim align() As Integer = {2, 1, 1, 1, 1, 2, 1, 1, 1, 1}
                    Dim bordo() As Integer = New Integer(0) {}
                    Dim fore_c() As Object = {c1, c2, c0, c0, c0, c1, c2, c0, c0, c0}
                    Dim back_color() As Color = {Color.Transparent}
                    p_l1_11(alt, larg, dati, x, y, font, align, bordo, fore_c, back_color)
                    larg = {40}
                    alt = {22}
                    ' The boxes start at x 400 and y 200 to clear the wider text column.
                    x = calc_posx(400, 40, 6, 2)
                    y = calc_posy(200, 50, 6, 2)
                    For a = 6 To 11
                        y(a) = y(a) + 100
                    Next
                    dati = {"Sì", "No", "Sì", "No", "Sì", "No", "Sì", "No", "Sì", "No", "Sì", "No"}
                    Dim car = 12
                    p_c_6(alt, larg, x, y, car, dati)
                    att_risposte_c(New Integer() {2, 4, 5, 7, 9, 11}, True)
                End If
            ElseIf sotto_es > 1 Then
                att_risposte_c(New Integer() {2, 4, 5, 7, 9, 11}, True)
            End If
        End If
    End Sub
    Private Sub esercizio10()
    End Sub
    Private Sub esercizio11()
    End Sub
    Private Sub esercizio12()
    End Sub
    Sub inizio()
        ' A hidden f.rit means the lesson is opening, so p_schermo shows the first page. A visible
        ' one means a return: n_intervento is zeroed, scarica_tutto runs and ritorno dispatches to
        ' the current exercise.
        Select Case f.rit.Visible
            Case False
                'aprendo la questione si apre la prima pagina dell' intervento o in caso di mancanza e di teoria si va a scrivere
                p_schermo()
            Case True
                n_intervento = 0
                scarica_tutto()
                ritorno()
        End Select
    End Sub
    Sub prep_int()
        ' Only exercises 1 to 3 are flagged 1 and ult_eserc is 3, matching the three routines that
        ' have content.
        eserc(1) = 1
        eserc(2) = 1
        eserc(3) = 1
        eserc(4) = 0
        eserc(5) = 0
        eserc(6) = 0
        eserc(7) = 0
        eserc(8) = 0
        eserc(9) = 0
        eserc(10) = 0
        eserc(11) = 0
        eserc(12) = 0
        ult_eserc = 3
        ' The counters start at the first exercise, first sub-step, before prep_intervento runs
        ' with them.
        esercx = 1
        ne = 1
        sotto_es = 1
        sotto_sotto_es = 1
        numi = 0
        prep_intervento()
    End Sub
    Sub ritorno_int()
        ritorno()
    End Sub
    Private Sub ritorno()
        ' Shows how many exercises remain after the current one. With ult_eserc 3 and esercx 1 it
        ' shows 2, and on exercise 3 it shows 0; the integer is converted to text on assignment.
        f.conta_es.text = ult_eserc - esercx
        Select Case esercx
            Case 1
                esercizio01()
            Case 2
                esercizio02()
            Case 3
                esercizio03()
            ' Values 4 to 12 select nothing, so only exercises 1 to 3, the ones flagged in
            ' prep_int, draw anything.
            Case 4
            Case 5
            Case 6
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
