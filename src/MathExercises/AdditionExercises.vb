' Runs addition exercises on the associative property, each split into steps selected by the
' shared values esercx, ne and sotto_es. prep_int sets the step count for each exercise and the
' starting position, then hands off to ScreenSetup.prep_intervento. ritorno dispatches on esercx
' to the matching esercizio routine, which then branches on ne and sotto_es. On the first pass of
' a step (sotto_es = 1, with memorizza returning "inizio") a routine writes the instruction,
' builds text cells, labels or buttons, and registers the expected answers; later passes only
' register the answers again. inizio either sets up the screen or resets n_intervento, unloads
' everything and re-enters ritorno.
Namespace MathExercises
Module int13
    ''' <summary>
    ''' Step 1 has the pupil total three-addend sums and rewrite each one with its first two addends
    ''' replaced by their total; step 2 asks whether the two columns give different results.
    ''' </summary>
    Private Sub esercizio01()
        If ne = 1 Then
            If sotto_es = 1 Then
                ' Both memorizza calls pass nineteen positional arguments with a single one set to
                ' True: the 12th here and the 14th in the next call. Only this first result
                ' controls the setup below.
                Dim sorgente = memorizza(Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, True,
                    Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing)
                Dim evento = memorizza(Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing,
                    Nothing, True, Nothing, Nothing, Nothing, Nothing, Nothing)
                ' Only the value "inizio" builds the screen. Any other value skips the whole
                ' block, including answer registration, on this pass.
                If sorgente = "inizio" Then
                    Dim cons As String = "Metti il risultato alle operazioni della colonna di sinistra e poi riscrivi l'operazione nella colonna di destra" &
            " sostituendo ai primi due addendi il loro risultato, come nell'esempio."
                    Dim cons_agg As String = "Ogni volta che si digita un carattere sbagliato viene registrato un errore. Questo tipo di controllo" &
            " immediato dell'errore vale ogni volta che si deve completare un cartellino di colore giallo."
                    ' Throughout the module the last argument of p_cons8 is 1 in fill-in steps and
                    ' 3 in button steps, so it follows the kind of step.
                    prep_cons.p_cons8(cons, 120, 18, 12, 1, True, cons_agg, 1)
                    Dim b_al, b_l, ascisse, ordinate, testi, a_testi, colore, colore_sfondo, c_tab_t As Object
                    colore = Color.LightCyan
                    colore_sfondo = Color.Yellow
                    b_l = {200}
                    b_al = {40}
                    ' In every layout call in this module, the product of the last two arguments
                    ' of calc_posx and calc_posy equals the number of texts placed; here 5 by 2
                    ' covers the ten entries of testi.
                    ascisse = calc_posx(60, 250, 5, 2)
                    ordinate = calc_posy(150, 60, 5, 2)
                    ' The two LightCyan entries colour the worked example pair. The eight Yellow
                    ' ones colour the cells the pupil completes, which the extra instruction ties
                    ' to immediate error checking.
                    c_tab_t = {colore, colore, colore_sfondo, colore_sfondo, colore_sfondo, colore_sfondo, colore_sfondo, colore_sfondo, colore_sfondo, colore_sfondo}
                    ' Odd positions hold left-column sums and even positions hold their
                    ' right-column rewrites. "11+3=" only needs its total, while each empty string
                    ' needs the whole rewrite.
                    testi = {"5+4+3=12", "9+3=12", "7+4+3=", "11+3=", "8+2+3=", "", "12+3+4=", "", "12+5+3=", ""}
                    a_testi = 24
                    prep_tx.p_t_7(b_al, b_l, ascisse, ordinate, testi, a_testi, c_tab_t)
                    Dim text As Object
                    ' Each entry of x pairs with the entry of text at the same index. Counted from
                    ' 1, x points into testi: position 3 is "7+4+3=" and expects "14", position 4
                    ' is "11+3=" and also expects "14", and position 6 is the blank after "8+2+3="
                    ' and expects "10+3=13".
                    Dim x = {3, 4, 5, 6, 7, 8, 9, 10}
                    text = {"14", "14", "13",
                        "10+3=13", "19", "15+4=19", "20", "17+3=20"}
                    ' text and x have the same length, eight entries each; tt and True are passed
                    ' through unchanged.
                    att_scrivi_tab_t_3(text, x, tt, True)
                End If
            ElseIf sotto_es > 1 Then
                ' Later passes skip the layout and only register the expected answers. This list
                ' duplicates the one in the setup branch, so a change to one needs the same change
                ' in the other, or the expected answers would depend on the pass.
                Dim x = {3, 4, 5, 6, 7, 8, 9, 10}
                Dim text = {"14", "14", "13",
                        "10+3=13", "19", "15+4=19", "20", "17+3=20"}
                att_scrivi_tab_t_3(text, x, tt, True)
            End If
        ElseIf ne = 2 Then
            If sotto_es = 1 Then
                Dim sorgente = memorizza(Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, True,
                    Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing)
                Dim evento = memorizza(Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing,
                    Nothing, True, Nothing, Nothing, Nothing, Nothing, Nothing)
                If sorgente = "inizio" Then
                    Dim cons As String = "I risultati della colonna di sinistra sono diversi da quelli della colonna di destra?"
                    Dim cons_agg As String = ""
                    prep_cons.p_cons8(cons, 120, 18, 12, 1, True, cons_agg, 3)
                    Dim b_l, b_al, ascisse, ordinate, testi, a_testi As Object
                    b_l = {70}
                    b_al = {40}
                    ' 1 by 2 positions the Sì/No pair of buttons.
                    ascisse = calc_posx(200, 70, 1, 2)
                    ordinate = calc_posy(450, 60, 1, 2)
                    testi = {"Sì", "No"}
                    a_testi = 18
                    prep_cb.p_c_6(b_al, b_l, ascisse, ordinate, a_testi, testi)
                    ' Button 2, "No", is the accepted answer, because regrouping leaves each sum
                    ' unchanged: 7+4+3 and 11+3 both give 14.
                    att_risposta_c(2, False)
                End If
            ElseIf sotto_es > 1 Then
                ' Re-registers the same accepted button without rebuilding the buttons.
                att_risposta_c(2, False)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Same pattern as esercizio01, except that the rewrite replaces the second and third addends
    ''' with their sum; a third step then asks which statement describes the associative property.
    ''' </summary>
    Private Sub esercizio02()
        If ne = 1 Then
            If sotto_es = 1 Then
                Dim sorgente = memorizza(Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, True,
                    Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing)
                Dim evento = memorizza(Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing,
                    Nothing, True, Nothing, Nothing, Nothing, Nothing, Nothing)
                If sorgente = "inizio" Then
                    Dim cons As String = "Metti il risultato alle operazioni della colonna di sinistra" &
                        " e poi riscrivi l'operazione nella colonna di destra" &
                        " sostituendo al secondo e al terzo addendo il loro risultato, come nell'esempio."
                    Dim cons_agg As String = "Ogni volta che si digita un carattere sbagliato viene registrato un errore."
                    prep_cons.p_cons8(cons, 120, 18, 12, 1, True, cons_agg, 1)
                    Dim b_l, b_al, ascisse, ordinate, testi, a_testi, colore, colore_sfondo, c_tab_t As Object
                    colore = Color.LightCyan
                    colore_sfondo = Color.Yellow
                    b_l = {200}
                    b_al = {40}
                    ascisse = calc_posx(60, 250, 5, 2)
                    ordinate = calc_posy(150, 60, 5, 2)
                    c_tab_t = {colore, colore, colore_sfondo, colore_sfondo, colore_sfondo, colore_sfondo, colore_sfondo, colore_sfondo, colore_sfondo, colore_sfondo}
                    ' The example "5+4+3=12" becomes "5+7=12" by adding 4 and 3. In the same way
                    ' "7+4+3=" becomes "7+7=", which expects 14.
                    testi = {"5+4+3=12", "5+7=12", "7+4+3=", "7+7=", "8+2+3=", "", "12+3+4=", "", "12+5+3=", ""}
                    a_testi = 24
                    prep_tx.p_t_7(b_al, b_l, ascisse, ordinate, testi, a_testi, c_tab_t)

                    Dim text As Object
                    Dim x = {3, 4, 5, 6, 7, 8, 9, 10}
                    ' Position 6 follows "8+2+3=" and expects "8+5=13"; position 8 follows
                    ' "12+3+4=" and expects "12+7=19".
                    text = {"14", "14", "13",
                        "8+5=13", "19", "12+7=19", "20", "12+8=20"}
                    att_scrivi_tab_t_3(text, x, tt, True)
                End If
            ElseIf sotto_es > 1 Then
                ' Must stay identical to the setup list above, since only this copy is registered
                ' on later passes.
                Dim x = {3, 4, 5, 6, 7, 8, 9, 10}
                Dim text = {"14", "14", "13",
                        "8+5=13", "19", "12+7=19", "20", "12+8=20"}
                att_scrivi_tab_t_3(text, x, tt, True)
            End If
        ElseIf ne = 2 Then
            If sotto_es = 1 Then
                Dim sorgente = memorizza(Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, True,
                    Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing)
                Dim evento = memorizza(Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing,
                    Nothing, True, Nothing, Nothing, Nothing, Nothing, Nothing)
                If sorgente = "inizio" Then
                    Dim cons As String = "I risultati della colonna di sinistra sono diversi da quelli della colonna di destra?"
                    Dim cons_agg As String = ""
                    prep_cons.p_cons8(cons, 120, 18, 12, 1, True, cons_agg, 3)
                    Dim b_l, b_al, ascisse, ordinate, testi, a_testi As Object
                    b_l = {70}
                    b_al = {40}
                    ascisse = calc_posx(200, 70, 1, 2)
                    ordinate = calc_posy(450, 60, 1, 2)
                    testi = {"Sì", "No"}
                    a_testi = 18
                    prep_cb.p_c_6(b_al, b_l, ascisse, ordinate, a_testi, testi)
                    ' "No" is accepted again, as the regrouped sums match their originals.
                    att_risposta_c(2, False)
                End If
            ElseIf sotto_es > 1 Then
                att_risposta_c(2, False)
            End If
        ElseIf ne = 3 Then
            If sotto_es = 1 Then
                Dim sorgente = memorizza(Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, True,
                    Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing)
                Dim evento = memorizza(Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing,
                    Nothing, True, Nothing, Nothing, Nothing, Nothing, Nothing)
                If sorgente = "inizio" Then
                    ' Sets Visible to False on ct items 1 to 80 before the statement buttons are
                    ' built. The bound is fixed and does not depend on how many items earlier
                    ' steps created.
                    For a = 1 To 80
                        ct(a).visible = False
                    Next
                    Dim cons As String = "Ciò che abbiamo constatato, osservando i risultati delle due colonne è la PROPRIETA' ASSOCIATIVA dell'addizione" &
                        ". Che cosa ci dice questa proprietà? Scegli la giusta risposta."
                    Dim cons_agg As String = ""
                    prep_cons.p_cons8(cons, 120, 18, 12, 1, True, cons_agg, 3)
                    Dim b_l, b_al, ascisse, ordinate, testi, a_testi As Object
                    Dim testo1 As Object = "Al posto di due addendi posso scrivere la loro somma perché il risultato non cambia."
                    Dim testo2 As Object = "Al posto di due addendi non posso scrivere la loro somma perchè il risultato dell'addizione cambia."
                    b_l = {400}
                    b_al = {60}
                    ' The grid arguments flip to 2 by 1 for the two long statements, which get
                    ' wider buttons than the Sì/No pair.
                    ascisse = calc_posx(100, 200, 2, 1)
                    ordinate = calc_posy(450, 60, 2, 1)
                    testi = {testo1, testo2}
                    a_testi = 12
                    prep_cb.p_c_6(b_al, b_l, ascisse, ordinate, a_testi, testi)
                    ' Statement 1 is accepted: two addends may be replaced by their sum without
                    ' changing the result.
                    att_risposta_c(1, False)
                End If
            ElseIf sotto_es > 1 Then
                ' Only the accepted answer is registered again; the statement buttons are not
                ' rebuilt.
                att_risposta_c(1, False)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Works with parenthesised addends. Step 1 has the pupil rewrite each sum with the bracketed
    ''' pair replaced by its total; step 2 asks which statements about the bracketed pairs are true.
    ''' </summary>
    Private Sub esercizio03()
        If ne = 1 Then
            If sotto_es = 1 Then
                Dim sorgente = memorizza(Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, True,
                    Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing)
                Dim evento = memorizza(Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing,
                    Nothing, True, Nothing, Nothing, Nothing, Nothing, Nothing)
                If sorgente = "inizio" Then
                    Dim cons As String = "Riscrivi l'operazione nella colonna di destra" &
            " sostituendo agli addendi dentro le parentesi il loro risultato, come nell'esempio."
                    Dim cons_agg As String = "Controllo immediato dell'errore."
                    prep_cons.p_cons8(cons, 100, 18, 12, 1, True, cons_agg, 1)
                    Dim b_l, b_al, ascisse, ordinate, testi, a_testi As Object
                    Dim colore As Object = Color.LightCyan
                    Dim sfondo As Object = Color.Yellow
                    b_l = {200}
                    b_al = {40}
                    ascisse = calc_posx(60, 250, 5, 2)
                    ordinate = calc_posy(110, 55, 5, 2)
                    Dim colori_tab = {colore, colore, sfondo, sfondo, sfondo, sfondo, sfondo, sfondo, sfondo, sfondo}
                    ' Some right-column cells come prefilled: "20+7=" only needs its total, while
                    ' the blanks after "(18+2)+3=", "18+(4+6)=" and "32+(19+1)=" need the whole
                    ' rewrite.
                    testi = {"14+(8+2)=", "14+10=24", "(15+5)+7=", "20+7=", "(18+2)+3=", "", "18+(4+6)=", "", "32+(19+1)=", ""}
                    a_testi = 24
                    prep_tx.p_t_7(b_al, b_l, ascisse, ordinate, testi, a_testi, colori_tab)
                    Dim text As Object
                    ' Only even positions are checked. Position 4 expects "27" after the prefilled
                    ' "20+7=", 6 expects "20+3=23", 8 expects "18+10=28" and 10 expects
                    ' "32+20=52".
                    Dim x = {4, 6, 8, 10}
                    text = {"27", "20+3=23", "18+10=28", "32+20=52"}
                    att_scrivi_tab_t_3(text, x, tt, True)
                End If
            ElseIf sotto_es > 1 Then
                Dim x = {4, 6, 8, 10}
                Dim text = {"27", "20+3=23", "18+10=28", "32+20=52"}
                att_scrivi_tab_t_3(text, x, tt, True)
            End If
        ElseIf ne = 2 Then
            If sotto_es = 1 Then
                Dim sorgente = memorizza(Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, True,
                    Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing)
                Dim evento = memorizza(Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing,
                    Nothing, True, Nothing, Nothing, Nothing, Nothing, Nothing)
                If sorgente = "inizio" Then
                    Dim cons As String = "Le parentesi indicano quali addendi sono stati ASSOCIATI cioè quali numeri devono essere sommati per primi." &
            " Tra le affermazioni scritte nei vari pulsanti quali sono quelle giuste?"
                    Dim cons_agg As String = ""
                    prep_cons.p_cons8(cons, 90, 12, 12, 1, True, cons_agg, 3)
                    Dim b_l, b_al, ascisse, ordinate, testi, a_testi As Object
                    Dim testo1 As Object = "Nella prima operazione sono stati associati il primo e il secondo addendo."
                    Dim testo2 As Object = "Nella seconda operazione sono stati associati il secondo e il terzo addendo."
                    Dim testo3 As Object = "Nella terza operazione sono stati associati il primo e il secondo addendo."
                    Dim testo4 As Object = "Nella quarta operazione sono stati associati il secondo e il terzo addendo."
                    Dim testo5 As Object = "Nella quinta operazione sono stati associati il secondo e il terzo addendo."
                    b_l = {350}
                    b_al = {40}
                    ascisse = calc_posx(120, 70, 5, 1)
                    ordinate = calc_posy(390, 40, 5, 1)
                    testi = {testo1, testo2, testo3, testo4, testo5}
                    a_testi = 10
                    prep_cb.p_c_6(b_al, b_l, ascisse, ordinate, a_testi, testi)
                    ' Statements 3, 4 and 5 are accepted. The five sums are 14+(8+2), (15+5)+7,
                    ' (18+2)+3, 18+(4+6) and 32+(19+1). The first groups the second and third
                    ' addends and the second groups the first and second, so statements 1 and 2
                    ' are false.
                    att_risposte_c({3, 4, 5}, False)
                End If
            ElseIf sotto_es > 1 Then
                ' Re-registers the same three accepted buttons on later passes.
                att_risposte_c({3, 4, 5}, False)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Shows the same sum grouped two ways as yellow labels and asks, through two buttons, which
    ''' grouping is easier.
    ''' </summary>
    Private Sub esercizio04()
        If ne = 1 Then
            If sotto_es = 1 Then
                Dim sorgente = memorizza(Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, True,
                    Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing)
                Dim evento = memorizza(Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing,
                    Nothing, True, Nothing, Nothing, Nothing, Nothing, Nothing)
                If sorgente = "inizio" Then
                    Dim cons As String = "Queste due operazioni hanno gli stessi addendi ma sono stati associati in modo diverso." &
                    " Calcola mentalmente il risultato ed indica quale delle due associazioni è la più facile da risolvere."
                    Dim cons_agg As String = "Schiacciare il giusto pulsante."
                    prep_cons.p_cons8(cons, 150, 18, 12, 1, True, cons_agg, 3)
                    Dim b_l, b_al, ascisse, ordinate, testi, a_testi, colore, c_tab_l, colore_sfondo As Object
                    colore = Color.LightCyan
                    colore_sfondo = Color.Yellow
                    b_l = {250}
                    b_al = {70}
                    ascisse = calc_posx(5, 280, 1, 2)
                    ordinate = calc_posy(210, 55, 1, 2)
                    c_tab_l = {colore_sfondo, colore_sfondo}
                    testi = {"(26+7)+3=", "26+(7+3)="}
                    a_testi = 32
                    ' The expressions go to p_l2_7 as labels. The answer buttons that follow use
                    ' their own separate set of variables ending in 2.
                    prep_la.p_l2_7(b_al, b_l, ascisse, ordinate, testi, a_testi, c_tab_l)
                    Dim b_l2, b_al2, ascisse2, ordinate2, testi2, a_testi2 As Object
                    b_l2 = {350}
                    b_al2 = {40}
                    ascisse2 = calc_posx(120, 70, 2, 1)
                    ordinate2 = calc_posy(390, 40, 2, 1)
                    testi2 = {"La prima associazione", "La seconda associazione"}
                    a_testi2 = 12
                    prep_cb.p_c_6(b_al2, b_l2, ascisse2, ordinate2, a_testi2, testi2)
                    ' Button 2 is accepted: 26+(7+3) makes 10 first and reaches 36 directly, while
                    ' (26+7)+3 passes through 33. att_risposte_c receives an array here even
                    ' though it holds a single button number.
                    att_risposte_c({2}, False)
                End If
            ElseIf sotto_es > 1 Then
                att_risposte_c({2}, False)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Same layout as esercizio04 with a different pair of expressions, where the easier grouping
    ''' is now the first.
    ''' </summary>
    Private Sub esercizio05()
        If ne = 1 Then
            If sotto_es = 1 Then
                Dim sorgente = memorizza(Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, True,
                    Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing)
                Dim evento = memorizza(Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing,
                    Nothing, True, Nothing, Nothing, Nothing, Nothing, Nothing)
                If sorgente = "inizio" Then
                    Dim cons As String = "anche in queste due operazioni gli addendi sono associati in modo diverso." &
                    " qual è la più facile da risolvere."
                    Dim cons_agg As String = "schiacciare il giusto pulsante."
                    prep_cons.p_cons8(cons, 100, 18, 12, 1, True, cons_agg, 3)
                    Dim b_l, b_al, ascisse, ordinate, testi, a_testi, colore, c_tab_l, colore_sfondo As Object
                    colore = Color.LightCyan
                    colore_sfondo = Color.Yellow

                    b_l = {250}
                    b_al = {70}
                    ascisse = calc_posx(5, 280, 1, 2)
                    ordinate = calc_posy(210, 55, 1, 2)
                    c_tab_l = {colore_sfondo, colore_sfondo}
                    testi = {"(26+4)+7=", "26+(4+7)="}
                    a_testi = 32
                    prep_la.p_l2_7(b_al, b_l, ascisse, ordinate, testi, a_testi, c_tab_l)
                    Dim b_l2, b_al2, ascisse2, ordinate2, testi2, a_testi2 As Object
                    b_l2 = {350}
                    b_al2 = {40}
                    ascisse2 = calc_posx(120, 70, 2, 1)
                    ordinate2 = calc_posy(390, 40, 2, 1)
                    testi2 = {"La prima associazione", "La seconda associazione"}
                    a_testi2 = 12
                    prep_cb.p_c_6(b_al2, b_l2, ascisse2, ordinate2, a_testi2, testi2)
                    ' Button 1 is accepted: (26+4)+7 makes 30 first and then 37, whereas 26+(4+7)
                    ' needs 26+11.
                    att_risposte_c({1}, False)
                End If
            ElseIf sotto_es > 1 Then
                ' Must match the accepted button registered in the setup branch.
                att_risposte_c({1}, False)
            End If
        End If
    End Sub

    ''' <summary>
    ''' The pupil rewrites each sum with parentheses around the pair that is easiest to add, and
    ''' each answer cell expects the whole expression with its total.
    ''' </summary>
    Private Sub esercizio06()
        If ne = 1 Then
            If sotto_es = 1 Then
                Dim sorgente = memorizza(Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, True,
                    Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing)
                Dim evento = memorizza(Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing,
                    Nothing, True, Nothing, Nothing, Nothing, Nothing, Nothing)
                If sorgente = "inizio" Then
                    Dim cons As String = "Riscrivi nella colonna di destra le operazioni della colonna di sinistra" &
                    " associando (con una parentesi) gli addendi nel modo più conveniente, cioè più facile da risolvere (osserva l'esempio)."
                    Dim cons_agg As String = "Controllo immediato dell'errore."
                    prep_cons.p_cons8(cons, 100, 12, 12, 1, True, cons_agg, 1)
                    Dim b_l, b_al, ascisse, ordinate, testi, a_testi As Object
                    Dim colore As Object = Color.LightCyan
                    Dim sfondo As Object = Color.Yellow
                    b_l = {230}
                    b_al = {40}
                    ascisse = calc_posx(40, 250, 8, 2)
                    ordinate = calc_posy(110, 55, 8, 2)
                    Dim colori_tab = {colore, colore, sfondo, sfondo, sfondo, sfondo, sfondo, sfondo, sfondo, sfondo, sfondo, sfondo, sfondo, sfondo, sfondo, sfondo}
                    ' Sixteen texts fill 8 by 2 positions. The example pairs "8+4+6=" with
                    ' "8+(4+6)=18", and the other seven right-column cells start empty.
                    testi = {"8+4+6=", "8+(4+6)=18", "18+2+7=", "", "34+18+2=", "", "24+6+12=", "", "18+5+5=", "", "23+12+8=", "", "145+96+4=", "", "195+5+58=", ""}
                    a_testi = 20
                    prep_tx.p_t_7(b_al, b_l, ascisse, ordinate, testi, a_testi, colori_tab)
                    Dim text As Object
                    Dim x = {4, 6, 8, 10, 12, 14, 16}
                    ' Each answer groups the pair that reaches a round number; for example
                    ' 145+(96+4)=245, because 96+4 is 100. The strings contain no spaces and place
                    ' the parentheses exactly around that pair.
                    text = {"(18+2)+7=27", "34+(18+2)=54", "(24+6)+12=42", "18+(5+5)=28", "23+(12+8)=43", "145+(96+4)=245", "(195+5)+58=258"}
                    att_scrivi_tab_t_3(text, x, tt, True)
                End If
            ElseIf sotto_es > 1 Then
                ' Duplicate of the answer list above, registered alone on passes after the first.
                Dim x = {4, 6, 8, 10, 12, 14, 16}
                Dim text = {"(18+2)+7=27", "34+(18+2)=54", "(24+6)+12=42", "18+(5+5)=28", "23+(12+8)=43", "145+(96+4)=245", "(195+5)+58=258"}
                att_scrivi_tab_t_3(text, x, tt, True)
            End If
        End If
    End Sub


    Private Sub esercizio11()

    End Sub

    Private Sub esercizio12()

    End Sub

    ''' <summary>
    ''' When f.rit is hidden, this delegates to ScreenSetup.p_schermo. When it is shown, it sets
    ''' n_intervento to 0, calls scarica_tutto and then ritorno, so the routine for the current
    ''' esercx runs again.
    ''' </summary>
    Public Sub inizio()
        If f.rit.Visible = False Then
            ScreenSetup.p_schermo()
        ElseIf f.rit.Visible = True Then
            n_intervento = 0
            scarica_tutto()
            ritorno()
        End If
    End Sub

    ''' <summary>
    ''' Sets the shared state that ScreenSetup.prep_intervento and ritorno rely on. The nonzero
    ''' eserc values match the ne branches each routine handles: 2 for esercizio01, 3 for
    ''' esercizio02, 2 for esercizio03, and 1 each for esercizio04 to esercizio06. Entries 7 to 12
    ''' are 0.
    ''' </summary>
    Public Sub prep_int()
        eserc(1) = 2
        eserc(2) = 3
        eserc(3) = 2
        eserc(4) = 1
        eserc(5) = 1
        eserc(6) = 1
        eserc(7) = 0
        eserc(8) = 0
        eserc(9) = 0
        eserc(10) = 0
        eserc(11) = 0
        eserc(12) = 0
        ' 6 is the highest esercx for which ritorno has a non-empty case.
        ult_eserc = 6
        ' Starts at the first exercise, step and sub-step, with numi at 0.
        esercx = 1
        ne = 1
        sotto_es = 1
        sotto_sotto_es = 1
        numi = 0
        ' Called last so that it runs after all the values above have been set.
        ScreenSetup.prep_intervento()
    End Sub

    ''' <summary>
    ''' Public wrapper that lets other modules reach the private ritorno.
    ''' </summary>
    Public Sub ritorno_int()
        ritorno()
    End Sub

    Private Sub ritorno()
        ' Shows how many exercises remain after the current one: with ult_eserc at 6, esercx 1
        ' shows 5 and esercx 6 shows 0.
        f.conta_es.text = ult_eserc - esercx
        Select Case (esercx)
            Case Is = 1
                esercizio01()
            Case Is = 2
                esercizio02()
            Case Is = 3
                esercizio03()
            Case Is = 4
                esercizio04()
            Case Is = 5
                esercizio05()
            Case Is = 6
                esercizio06()
            ' Cases 7 to 12 contain nothing. An esercx in that range only updates the counter, and
            ' a value outside 1 to 12 matches no case with the same result.
            Case Is = 7

            Case Is = 8

            Case Is = 9

            Case Is = 10

            Case Is = 11
            Case Is = 12

        End Select
    End Sub


End Module
End Namespace
