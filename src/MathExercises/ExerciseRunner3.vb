' Runs a lesson of four exercises on comparing lengths, capacities and weights. Each exercise is a
' Select over ne, the step, and then over sotto_es, the sub-step. prep_int fills eserc with the
' number of steps in each exercise, sets ult_eserc to 4, resets esercx, ne, sotto_es,
' sotto_sotto_es and numi, and then hands over to ScreenSetup.prep_intervento. ritorno calls the
' esercizioNN sub chosen by esercx. inizio either redraws the screen through ScreenSetup.p_schermo
' or clears everything and calls ritorno again. In every step, sub-step 1 calls
' GameEngine.memorizza and builds the screen only when the result is "inizio", while later
' sub-steps only register the expected answer again.
Namespace MathExercises
Module int09
    ''' <summary>
    ''' A single-step exercise, matching eserc(1) = 1: p_ass_vert_im_11 lays out five pencil images,
    ''' and the child places them in the grey slots.
    ''' </summary>
    Private Sub esercizio01()
        Select Case ne
            Case 1

                Select Case sotto_es
                    Case 1
                        'inizio
                        Dim stato As Object = GameEngine.memorizza(, , , , , , , , , , , True)
                        GameEngine.memorizza(, , , , , , , , , , , , , True)
                        ' stato is declared As Object, so this is a late-bound comparison with a
                        ' string. For any value other than "inizio", nothing is drawn and no
                        ' answer is registered on this pass.
                        If stato = "inizio" Then
                            'presentazione
                            p_cons8("Disponi queste matite in ordine di grandezza dalla più lunga alla più corta, negli appositi spazi grigi vicino ai numeri.", 95, 18, 12, 9, True, spieg_ass_im, 3)
                            'matite
                            p_ass_vert_im_11(10, 170, 35, 230, 40, 300, 70, 0.8, 18, {"1", "2", "3", "4", "5"}, {106, 103, 107, 105, 104}, New Drawing.Color() {Color.Yellow})
                            ' The expected order has five entries, one for each of the five image
                            ' ids passed just above (106, 103, 107, 105, 104). The Case > 1 branch
                            ' repeats the same array, so the two copies must stay identical.
                            att_ass_im({4, 1, 5, 3, 2}, True)

                        End If

                    ' Case > 1 matches every later sub-step. The screen is not rebuilt here; only
                    ' the same expected order is registered again.
                    Case > 1
                        att_ass_im({4, 1, 5, 3, 2}, True)
                End Select

        End Select
    End Sub

    ''' <summary>
    ''' Five steps, matching eserc(2) = 5, one for each sentence label. Step 1 draws the five
    ''' pencils and all five sentences, and step n checks the blank in tt(n).
    ''' </summary>
    Private Sub esercizio02()
        Select Case ne
            Case 1

                Select Case sotto_es
                    Case 1
                        'inizio
                        Dim stato As Object = GameEngine.memorizza(, , , , , , , , , , , True)
                        GameEngine.memorizza(, , , , , , , , , , , , , True)
                        If stato = "inizio" Then
                            'presentazione
                            p_cons8("Completa le frasi dei cartellini inserendo le parole 'corta' o 'lunga'", 95, 18, 12, 9, True, "Completare la risposta digitando i caratteri appropriati. Ogni errore di battitura viene registrato. Alla fine premere 'Invio' e poi il pusante 'Continua'.", 1)
                            'm
                            p_im2(GameEngine.calc_posx(110, 70, 5, 1), GameEngine.calc_posy(140, 30, 5, 1), New Integer() {103, 104, 105, 106, 107}, {1}, New Integer() {0})
                            'etich
                            p_t(New Integer() {35}, New Integer() {550}, {"la matita verde è più ....... di quella rossa.", "la matita rossa è più ....... di quella verde.", "la matita rossa è più ....... di quella blu.", "la matita blu è più ....... di quella arancione.", "la matita blu è più ....... di quella rossa."}, GameEngine.calc_posx(1, 68, 5, 1), GameEngine.calc_posy(300, 50, 5, 1), New Drawing.Color() {Color.Yellow}, New Drawing.Color() {Color.Black}, New Drawing.Font() {New Font("Arial", 18 * rsh, FontStyle.Bold)})
                            ' The third argument repeats the tail of sentence 1, " di quella
                            ' rossa.", and "lunga" is the word expected in its blank. The
                            ' arguments 7 and False are the same in every step of this exercise.
                            att_scrivi_etich_mezzo_t("lunga", tt(1), " di quella rossa.", 7, False)

                        End If
                    Case > 1
                        att_scrivi_etich_mezzo_t("lunga", tt(1), " di quella rossa.", 7, False)
                End Select
            ' Steps 2 to 5 draw nothing and do not call scarica_es, so they work on the labels p_t
            ' created in step 1. For example, step 2 expects "corta" in tt(2), whose sentence ends
            ' with " di quella verde.".
            Case 2

                Select Case sotto_es
                    Case 1
                        'inizio
                        Dim stato As Object = GameEngine.memorizza(, , , , , , , , , , , True)
                        GameEngine.memorizza(, , , , , , , , , , , , , True)
                        If stato = "inizio" Then
                            att_scrivi_etich_mezzo_t("corta", tt(2), " di quella verde.", 7, False)

                        End If
                    Case > 1
                        att_scrivi_etich_mezzo_t("corta", tt(2), " di quella verde.", 7, False)
                End Select
            Case 3

                Select Case sotto_es
                    Case 1
                        'inizio
                        Dim stato As Object = GameEngine.memorizza(, , , , , , , , , , , True)
                        GameEngine.memorizza(, , , , , , , , , , , , , True)
                        If stato = "inizio" Then
                            att_scrivi_etich_mezzo_t("lunga", tt(3), " di quella blu.", 7, False)

                        End If
                    Case > 1
                        att_scrivi_etich_mezzo_t("lunga", tt(3), " di quella blu.", 7, False)
                End Select
            Case 4

                Select Case sotto_es
                    Case 1
                        'inizio
                        Dim stato As Object = GameEngine.memorizza(, , , , , , , , , , , True)
                        GameEngine.memorizza(, , , , , , , , , , , , , True)
                        If stato = "inizio" Then
                            ' Sentence 4 compares the blue pencil with the orange one; the word
                            ' expected in tt(4) is "lunga".
                            att_scrivi_etich_mezzo_t("lunga", tt(4), " di quella arancione.", 7, False)

                        End If
                    Case > 1
                        att_scrivi_etich_mezzo_t("lunga", tt(4), " di quella arancione.", 7, False)
                End Select
            Case 5

                Select Case sotto_es
                    Case 1
                        'inizio
                        Dim stato As Object = GameEngine.memorizza(, , , , , , , , , , , True)
                        GameEngine.memorizza(, , , , , , , , , , , , , True)
                        If stato = "inizio" Then
                            att_scrivi_etich_mezzo_t("corta", tt(5), " di quella rossa.", 7, False)

                        End If
                    Case > 1
                        att_scrivi_etich_mezzo_t("corta", tt(5), " di quella rossa.", 7, False)
                End Select
        End Select
    End Sub
    ''' <summary>
    ''' A two-step capacity question with two answer buttons in each step. Step 1 compares 10 and 14
    ''' glasses of different sizes, and step 2 asks again after the glasses are made equal.
    ''' </summary>
    Private Sub esercizio03()
        Select Case ne
            Case 1

                Select Case sotto_es
                    Case 1
                        'inizio
                        Dim stato As Object = GameEngine.memorizza(, , , , , , , , , , , True)
                        GameEngine.memorizza(, , , , , , , , , , , , , True)
                        If stato = "inizio" Then
                            Dim a, b As String
                            a = "Luca e Fabio vogliono sapere quale delle loro due bottiglie può contenere più acqua. "
                            b = "Luca con il contenuto della sua bottiglia riempie 10 bicchieri e Fabio ne riempie 14."
                            ' vbCr separates the story (a & b) from the instruction. This exercise
                            ' passes an empty explanation and 1, while the placement exercises
                            ' pass spieg_ass_im and 3.
                            p_cons8(a & b & vbCr & "Leggi le affermazioni scritte nei pulsanti in fondo e indica quella esatta.", 120, 12, 12, 5, True, "", 1)
                            p_im2(New Integer() {10}, New Integer() {400}, New Integer() {108}, {0.85}, New Integer() {0})
                            p_risposta_c_6(5, 430, 550, 70, 12, {"Con la bottiglia di Fabio si sono riempiti 14 bicchieri e con quella di Luca solo 10 perciò quella di Fabio contiene più acqua.", "Non si può sapere con esattezza quale bottiglia contiene più acqua perchè non hanno usato bicchieri della stessa grandezza."})
                            ' The expected choice is 2, which points at the second statement: the
                            ' glasses differ in size, so the two bottles cannot be compared.
                            att_risposta_c(2, False)
                        End If
                    Case > 1

                        att_risposta_c(2, False)
                End Select
            Case 2

                Select Case sotto_es
                    Case 1
                        'inizio
                        Dim stato As Object = GameEngine.memorizza(, , , , , , , , , , , True)
                        GameEngine.memorizza(, , , , , , , , , , , , , True)
                        If stato = "inizio" Then
                            ' This step calls GameEngine.scarica_es before drawing anything, which
                            ' steps 2 to 5 of esercizio02 do not do. It then draws image 109 and a
                            ' new pair of choices.
                            GameEngine.scarica_es()
                            Dim a, b As String
                            a = "Ora Fabio e Luca hanno misurato il contenuto delle loro bottiglie (la capacità) usando bicchieri della stessa grandezza. "
                            b = "Quale delle due bottiglie ha maggior capacità?"
                            p_cons8(a & vbCr & b, 80, 12, 12, 5, True, "", 1)
                            p_im2(New Integer() {10}, New Integer() {400}, New Integer() {109}, {0.85}, New Integer() {0})
                            p_risposta_c_6(5, 430, 550, 70, 12, {"Quella di Luca.", "Quella di Fabio."})
                            att_risposta_c(1, False)
                        End If
                    Case > 1
                        att_risposta_c(1, False)
                End Select
        End Select
    End Sub

    ''' <summary>
    ''' Three weight steps: true or false statements about two scales, then a comparison by
    ''' counting, then ordering five objects by weight.
    ''' </summary>
    Private Sub esercizio04()
        Select Case ne
            Case 1

                Select Case sotto_es
                    Case 1
                        'inizio
                        Dim stato As Object = GameEngine.memorizza(, , , , , , , , , , , True)
                        GameEngine.memorizza(, , , , , , , , , , , , , True)
                        If stato = "inizio" Then
                            'presentazione
                            p_cons8("Osserva attentamente da quale parte pendono queste bilance ed indica quali affermazioni sono vere.", 80, 12, 12, 5, True, "", 1)
                            'm
                            p_im2(New Integer() {10, 280}, New Integer() {300, 300}, New Integer() {110, 111}, {0.85}, New Integer() {0})
                            'rísposte
                            p_risposta_c_6(5, 330, 550, 40, 12, {"La mela pesa più del libro.", "Il libro pesa più della mela.", "Il libro pesa più della banana.", "La mela pesa più della banana.", "La banana pesa meno del libro e meno della mela."})
                            ' att_risposte_c takes a set of choices, here statements 2 to 5 out of
                            ' five, while att_risposta_c in esercizio03 takes a single choice.
                            att_risposte_c({2, 3, 4, 5}, False)

                        End If
                    Case > 1

                        att_risposte_c({2, 3, 4, 5}, False)

                End Select
            Case 2

                Select Case sotto_es
                    Case 1
                        'inizio
                        Dim stato As Object = GameEngine.memorizza(, , , , , , , , , , , True)
                        GameEngine.memorizza(, , , , , , , , , , , , , True)
                        If stato = "inizio" Then
                            GameEngine.scarica_es()
                            Dim a, b As String
                            a = "Osserva queste due bilance: per equilibrare il peso del libro ci vogliono 5 cilindri di ferro mentre per equilibrare il pacco ce ne vogliono 3."
                            b = "Rispondi: pesa di più il libro o il pacco?"
                            'presentazione
                            p_cons8(a & vbCr & b, 100, 12, 12, 5, True, "", 1)
                            'm
                            p_im2(New Integer() {10, 280}, New Integer() {300, 300}, New Integer() {112, 113}, {0.85}, New Integer() {0})
                            ' Worked case: the book balances 5 iron cylinders and the parcel
                            ' balances 3. Since the cylinders are equal, 5 > 3 and the book is
                            ' heavier, so choice {1}, "Il libro.", is the one expected below.
                            p_risposta_c_6(200, 330, 200, 40, 12, {"Il libro.", "Il pacco."})
                            att_risposte_c({1}, False)

                        End If

                    Case > 1

                        att_risposte_c({1}, False)

                End Select
            Case 3

                Select Case sotto_es
                    Case 1
                        'inizio
                        Dim stato As Object = GameEngine.memorizza(, , , , , , , , , , , True)
                        GameEngine.memorizza(, , , , , , , , , , , , , True)
                        If stato = "inizio" Then
                            GameEngine.scarica_es()
                            p_cons8("Disponi questi oggetti in ordine di peso dal più pesante al più leggero, negli appositi spazi grigi vicino ai numeri.", 70, 12, 12, 8, True, spieg_ass_im, 3)
                            ' This is the same placement routine as in esercizio01, with a
                            ' different layout, scale 0.45 and image ids 117, 114, 116, 115, 118.
                            ' The order {4, 1, 3, 2, 5} below has one entry for each id and is
                            ' repeated in the Case > 1 branch.
                            p_ass_vert_im_11(100, 75, 50, 230, 99, 300, 100, 0.45, 60, {"1", "2", "3", "4", "5"}, {117, 114, 116, 115, 118}, New Drawing.Color() {Color.Yellow})
                            att_ass_im({4, 1, 3, 2, 5}, True)

                        End If

                    Case > 1
                        att_ass_im({4, 1, 3, 2, 5}, True)
                End Select
        End Select
    End Sub

    ''' <summary>
    ''' Entry point used to start again. If f.rit is hidden, it only calls ScreenSetup.p_schermo and
    ''' returns. Otherwise it clears everything with GameEngine.scarica_tutto and resumes the
    ''' exercise selected by esercx through ritorno.
    ''' </summary>
    Public Sub inizio()
        If f.rit.Visible = False Then ScreenSetup.p_schermo() : Exit Sub
        If f.rit.Visible = True Then
            n_intervento = 0 'nel caso si fosse in un intervento si abbandona l'intervento
            GameEngine.scarica_tutto()

            ritorno()
        End If

    End Sub
    Public Sub prep_int()
        ' Each eserc(i) equals the number of ne cases in the matching esercizioNN: 1, 5, 2 and 3.
        ' Slots 5 to 12 are zero, which matches the empty Case 5 to 12 branches in ritorno.
        eserc(1) = 1
        eserc(2) = 5
        eserc(3) = 2
        eserc(4) = 3
        eserc(5) = 0
        eserc(6) = 0
        eserc(7) = 0
        eserc(8) = 0
        eserc(9) = 0
        eserc(10) = 0
        eserc(11) = 0
        eserc(12) = 0

        ' ult_eserc is the number of the last exercise that has content; ritorno subtracts esercx
        ' from it to fill the counter.
        ult_eserc = 4

        esercx = 1
        ne = 1
        sotto_es = 1
        sotto_sotto_es = 1
        numi = 0
        ' All counters are set before ScreenSetup.prep_intervento runs, so it starts from exercise
        ' 1, step 1, sub-step 1.
        ScreenSetup.prep_intervento()

    End Sub
    ''' <summary>
    ''' A public entry that only forwards to the private ritorno, so callers outside the module can
    ''' resume the current exercise.
    ''' </summary>
    Public Sub ritorno_int()
        ritorno()
    End Sub
    Private Sub ritorno()

        ' Shows how many exercises come after the current one: esercx = 1 gives 4 − 1 = 3, and
        ' esercx = 4 gives 0. The Integer result is converted implicitly when assigned to text.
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

            ' Exercises 5 to 12 have no content. A value of esercx outside 1 to 12 matches no case
            ' either, so in both situations ritorno does nothing.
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
