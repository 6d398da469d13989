' Runs a sequence of exercises about closed curves, their boundary and the interior and exterior
' regions they enclose, choosing the current one from shared module state. prep_int fills the
' per-exercise counts in eserc, sets ult_eserc to 6, resets esercx, ne, sotto_es and
' sotto_sotto_es to 1, and then calls prep_intervento. ritorno updates the remaining-exercise
' display and dispatches on esercx. Each exercise routine branches on ne and sotto_es: when
' sotto_es is 1 it builds the screen only if memorizza returns "inizio", and when sotto_es is
' above 1 it repeats only the answer call with the same arguments.
Namespace MathExercises
Module int29

    ''' <summary>
    ''' Handles three values of ne, each a multiple-choice colour question with the same three
    ''' choices (verde, rosso, giallo). Across the three, the question text, the last argument to
    ''' p_cons8 (3, then 5) and the first argument to att_risposta_c (1, 2, 3) change. The image is
    ''' placed only when ne is 1.
    ''' </summary>
    Private Sub esercizio01()
        Select Case ne
            Case 1
                Select Case sotto_es
                    Case 1
                        ' The screen is built only when memorizza returns "inizio". Any other
                        ' result skips both the layout and the answer call for this pass.
                        If memorizza(Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, True, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing) = "inizio" Then
                            Dim testo As Object = "La linea curva disegnata all'interno del rettangolo giallo, in geometria viene chiamata CONFINE perchè è una linea chiusa." & vbLf & "Di quale colore è il confine? Scegli la giusta risposta."
                            Dim tit As Object = ""
                            p_cons8(testo, 120, 16, 10, 9, True, tit, 3)
                            p_im2({2}, {520}, {161}, {1.06}, New Integer(0) {})
                            p_c_6({60}, {180}, calc_posx(5, 180, 1, 3), calc_posy(530, 60, 1, 3), 18, New String() {"verde", "rosso", "giallo"})
                            att_risposta_c(1, False)
                        End If
                    ' On later passes the layout is not rebuilt and only the answer call runs
                    ' again. Its arguments must stay identical to the ones in the Case 1 branch,
                    ' or the two passes would check different things.
                    Case > 1
                        att_risposta_c(1, False)
                End Select
            Case 2
                Select Case sotto_es
                    Case 1
                        If memorizza(Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, True, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing) = "inizio" Then
                            ' Sets visible to False on entries 1 through 80 of ct before the new
                            ' question is laid out. The ne = 1 branch has no such loop.
                            For a = 1 To 80
                                ct(a).visible = False
                            Next
                            Dim testo As Object = "La parte di spazio dentro il confine si chiama REGIONE INTERNA." & vbLf & "Di quale colore è la regione interna? Scegli la giusta risposta."
                            Dim tit As Object = ""
                            p_cons8(testo, 120, 16, 10, 9, True, tit, 5)
                            p_c_6({60}, {180}, calc_posx(5, 180, 1, 3), calc_posy(530, 60, 1, 3), 18, New String() {"verde", "rosso", "giallo"})
                            att_risposta_c(2, False)
                        End If
                    Case > 1
                        att_risposta_c(2, False)
                End Select
            Case 3
                Select Case sotto_es
                    Case 1
                        If memorizza(Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, True, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing) = "inizio" Then
                            For a = 1 To 80
                                ct(a).visible = False
                            Next
                            Dim testo As Object = "La parte di spazio all'esterno del confine si chiama REGIONE ESTERNA." & vbLf & "Di quale colore è la regione esterna? Scegli la giusta risposta."
                            Dim tit As Object = ""
                            p_cons8(testo, 120, 16, 10, 9, True, tit, 5)
                            p_c_6({60}, {180}, calc_posx(5, 180, 1, 3), calc_posy(530, 60, 1, 3), 18, New String() {"verde", "rosso", "giallo"})
                            att_risposta_c(3, False)
                        End If
                    Case > 1
                        att_risposta_c(3, False)
                End Select
        End Select
    End Sub

    ''' <summary>
    ''' Matching exercise with three yellow cards on the left (terms) and three magenta cards on the
    ''' right (definitions).
    ''' </summary>
    Private Sub esercizio02()
        Select Case ne
            Case 1
                Select Case sotto_es
                    Case 1
                        If memorizza(Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, True, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing) = "inizio" Then
                            ' scarica_es runs before any layout call, and only this exercise calls
                            ' it.
                            scarica_es()
                            Dim testo As Object = "Associa i cartellini di destra a quelli di sinistra in modo appropriato."
                            Dim tit As Object = spieg_ass_vert_l2_12
                            p_cons8(testo, 80, 18, 10, 1, True, tit, 3)
                            Dim x As Object = 10
                            Dim y As Object = 130
                            Dim larg1 As Object = 100
                            Dim larg2 As Object = 200
                            Dim alt As Object = 60
                            Dim dist_or As Object = 330
                            Dim dist_vert As Object = 150
                            Dim car As Object = 14
                            ' Only "Confine" and "Linea chiusa" start with vbLf, so those two
                            ' labels begin with a line break.
                            Dim testo_sx As Object = New String() {vbLf & "Confine", "Regione interna", "Regione esterna"}
                            Dim testo_dx As Object = New String() {"Spazio all'interno del confine", "Spazio al di fuori del confine", vbLf & "Linea chiusa"}
                            Dim col_sx As Object = New Drawing.Color() {Drawing.Color.Yellow}
                            Dim col_dx As Object = New Drawing.Color() {Drawing.Color.Magenta}
                            p_ass_vert_l2_12(x, y, larg1, larg2, alt, dist_or, dist_vert, car, testo_sx, testo_dx, col_sx, col_dx)
                            ' The list {2, 3, 1} lines up with reading each right-hand card
                            ' against the left ones. The first right card (space inside the
                            ' boundary) goes with the second left card (interior region), the
                            ' second (space outside) with the third (exterior region), and the
                            ' third (closed line) with the first (boundary).
                            att_ass_l2({2, 3, 1})
                        End If
                    Case > 1
                        att_ass_l2({2, 3, 1})
                End Select
        End Select
    End Sub

    ''' <summary>
    ''' Numeric-answer exercise on a self-crossing curve, with image 162 placed at 450 and scale
    ''' 1.06.
    ''' </summary>
    Private Sub esercizio03()
        Select Case ne
            Case 1
                Select Case sotto_es
                    Case 1
                        If memorizza(Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, True, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing) = "inizio" Then
                            Dim testo As Object = "Quando una linea curva si intreccia può formare più di una regione interna. Rispondi con un numero alle domande scritte in fondo."
                            Dim tit As Object = ""
                            p_cons8(testo, 80, 16, 10, 9, True, tit, 3)
                            p_im2({2}, {450}, {162}, {1.06}, New Integer(0) {})
                            p_t_7({30}, {400}, calc_posx(100, 68, 3, 1), calc_posy(460, 40, 3, 1), New String() {"Quante sono le regioni interne?   ", "Quante sono le regioni esterne?   ", "Quanti sono i confini?             "}, 14, New Drawing.Color() {Drawing.Color.Yellow})
                            ' The expected answers are strings, one per row listed in the second
                            ' array, in the same order as the questions given to p_t_7. That makes
                            ' 3 interior regions, 1 exterior region and 1 boundary.
                            att_scrivi_tab_t_3(New String() {"3", "1", "1"}, {1, 2, 3}, tt, True)
                        End If
                    Case > 1
                        att_scrivi_tab_t_3(New String() {"3", "1", "1"}, {1, 2, 3}, tt, True)
                End Select
        End Select
    End Sub

    ''' <summary>
    ''' Same question layout as esercizio03, but with image 163 placed at 350 and scale 0.75, and
    ''' with spieg_scrivi_tab_t_3 as the title argument.
    ''' </summary>
    Private Sub esercizio04()
        Select Case ne
            Case 1
                Select Case sotto_es
                    Case 1
                        If memorizza(Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, True, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing) = "inizio" Then
                            Dim testo As Object = "Rispondi alle domande scritte in fondo."
                            Dim tit As Object = spieg_scrivi_tab_t_3
                            p_cons8(testo, 80, 16, 10, 9, True, tit, 3)
                            p_im2({2}, {350}, {163}, {0.75}, New Integer(0) {})
                            p_t_7({30}, {400}, calc_posx(100, 68, 3, 1), calc_posy(460, 40, 3, 1), New String() {"Quante sono le regioni interne?   ", "Quante sono le regioni esterne?   ", "Quanti sono i confini?            "}, 14, New Drawing.Color() {Drawing.Color.Yellow})
                            ' Expected answers for the three rows in order: 8 interior regions, 1
                            ' exterior region, 5 boundaries.
                            att_scrivi_tab_t_3(New String() {"8", "1", "5"}, {1, 2, 3}, tt, True)
                        End If
                    Case > 1
                        att_scrivi_tab_t_3(New String() {"8", "1", "5"}, {1, 2, 3}, tt, True)
                End Select
        End Select
    End Sub

    ''' <summary>
    ''' Fill-in exercise in which each of four sentences about points A to D is completed with one
    ''' of the three terms listed in the prompt. It reuses the image and scale of esercizio04.
    ''' </summary>
    Private Sub esercizio05()
        Select Case ne
            Case 1
                Select Case sotto_es
                    Case 1
                        If memorizza(Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, True, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing) = "inizio" Then
                            Dim testo As Object = "Completa le frasi scritte in fondo scegliendo la parola giusta tra:  'confine',   'regione esterna',   'regione interna'."
                            Dim tit As Object = spieg_scrivi_tab_mezzo_t_6
                            p_cons8(testo, 80, 14, 10, 9, True, tit, 1)
                            p_im2({2}, {350}, {163}, {0.75}, New Integer(0) {})
                            p_t_7({30}, {420}, calc_posx(80, 68, 4, 1), calc_posy(420, 40, 4, 1), New String() {"Il punto A si trova nella ...", "Il punto B si trova nella ...", "Il punto C si trova sul ...", "Il punto D si trova nella ..."}, 14, New Drawing.Color() {Drawing.Color.Yellow})
                            ' The first array holds the expected word for rows 1 to 4 in order, so
                            ' point C is the only one on the boundary. The fourth array gives each
                            ' row a trailing "." with the value 2 paired to it.
                            att_scrivi_tab_mezzo_t_6(New String() {"regione esterna", "regione interna", "confine", "regione esterna"}, {1, 2, 3, 4}, tt, New String() {".", ".", ".", "."}, {2, 2, 2, 2}, True)
                        End If
                    Case > 1
                        att_scrivi_tab_mezzo_t_6(New String() {"regione esterna", "regione interna", "confine", "regione esterna"}, {1, 2, 3, 4}, tt, New String() {".", ".", ".", "."}, {2, 2, 2, 2}, True)
                End Select
        End Select
    End Sub

    ''' <summary>
    ''' Counting exercise on simple boundaries, defined in the prompt as a boundary holding a single
    ''' region. It uses the same picture as esercizio04 and esercizio05.
    ''' </summary>
    Private Sub esercizio06()
        Select Case ne
            Case 1
                Select Case sotto_es
                    Case 1
                        If memorizza(Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, True, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing) = "inizio" Then
                            Dim testo As Object = "Quando un confine contiene una sola regione è un confine SEMPLICE. Rispondi alle domande in fondo."
                            Dim tit As Object = spieg_scrivi_tab_t_3
                            p_cons8(testo, 80, 16, 10, 9, True, tit, 3)
                            p_im2({2}, {350}, {163}, {0.75}, New Integer(0) {})
                            p_t_7({30}, {420}, calc_posx(100, 68, 3, 1), calc_posy(460, 40, 3, 1), New String() {"Quanti sono i confini semplici?       ", "Quanti sono i confini non semplici?   ", "Quante linee non sono confini?        "}, 14, New Drawing.Color() {Drawing.Color.Yellow})
                            ' Expected counts in row order: 3 simple boundaries, 2 non-simple
                            ' boundaries, 1 line that is not a boundary.
                            att_scrivi_tab_t_3(New String() {"3", "2", "1"}, {1, 2, 3}, tt, True)
                        End If
                    Case > 1
                        att_scrivi_tab_t_3(New String() {"3", "2", "1"}, {1, 2, 3}, tt, True)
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

    ''' <summary>
    ''' Entry point that depends on whether f.rit is visible. If it is, n_intervento is reset to 0,
    ''' scarica_tutto runs and then ritorno re-dispatches the current esercx. Otherwise only
    ''' p_schermo is called.
    ''' </summary>
    Public Sub inizio()
        Dim a As Boolean = f.rit.Visible
        Select Case a
            Case True
                n_intervento = 0
                scarica_tutto()
                ritorno()
            Case Else
                p_schermo()
        End Select
    End Sub

    ''' <summary>
    ''' Sets up the shared state for this module. prep_intervento is called last, so it sees the
    ''' counts and the indices already set to their starting values.
    ''' </summary>
    Public Sub prep_int()
        ' eserc(1) is 3 because esercizio01 handles ne values 1 to 3. Exercises 2 to 6 each handle
        ' only ne = 1.
        eserc(1) = 3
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
        ' ult_eserc is the highest exercise number used for the counter in ritorno. With esercx
        ' starting at 1, the counter first shows 6 - 1 = 5.
        ult_eserc = 6
        esercx = 1
        ne = 1
        sotto_es = 1
        sotto_sotto_es = 1
        numi = 0
        prep_intervento()
    End Sub

    ''' <summary>
    ''' Public wrapper so code outside the module can reach the private ritorno.
    ''' </summary>
    Public Sub ritorno_int()
        ritorno()
    End Sub

    Private Sub ritorno()
        ' Shows how many exercises remain after the current one. For example, esercx = 4 gives 6 -
        ' 4 = 2, and the last exercise (6) shows 0. The numeric result is assigned to text through
        ' implicit conversion.
        f.conta_es.text = ult_eserc - esercx
        ' Any esercx outside 1 to 12 matches no case, so nothing is dispatched and only the
        ' counter changes.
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
