' Builds a sequence of Italian length-unit exercises on metre, decametre and hectometre, and
' dispatches to one of them through shared module-level state. prep_int fills the eserc table,
' sets ult_eserc and resets esercx, ne, sotto_es, sotto_sotto_es and numi before calling
' ScreenSetup.prep_intervento. inizio and ritorno_int both lead to ritorno, which updates the
' remaining-exercise label and picks an esercizio routine from esercx. Each routine branches on ne
' and then sotto_es. When sotto_es is 1, it lays out the screen only if GameEngine.memorizza
' returns "inizio", and then registers the correct answers. When sotto_es is above 1, it
' re-registers the same answers without rebuilding anything.
Namespace MathExercises
Module int40

    ''' <summary>
    ''' Teaches the three names metre, decametre and hectometre through fill-in sentences. Only ne 1
    ''' is handled. Any other ne, or a sotto_es below 1, does nothing.
    ''' </summary>
    Private Sub esercizio01()
        Select Case ne
            Case 1 'scelta 
                Select Case sotto_es
                    Case 1  '<<<<<<<<<<<<<<<<<<<<<<<<<<  1 domanda
                        ' The screen is built only when memorizza, called with just its twelfth
                        ' argument set to True, returns "inizio". Any other return value reaches
                        ' the empty Case Else and leaves the screen as it is.
                        Select Case GameEngine.memorizza(, , , , , , , , , , , True)
                            Case "inizio"
                                ' This runs before any prep_ call on this path, so every later
                                ' control in this branch is created after it.
                                GameEngine.scarica_es()

                                Dim testo0 As Object = "Leggi il seguente testo e completa le frasi dei cartellini."
                                Dim cod0 As Object = prep_testo.spieg_scrivi_tab_mezzo_t_6
                                ' Passes the instruction text and the explanation code from
                                ' prep_testo to p_cons8. The final argument is 1 here, while
                                ' esercizio02 and the reflection steps pass 3.
                                prep_cons.p_cons8(testo0, 70, 18, 10, 1, True, cod0, 1)


                                prep_rtbox.p_rtb(120, 560, 0, 80, Color.Yellow, "probl_47", "f.i.n.e.47")

                                'idss, psms, xss, yss, tipos, immags, dims
                                Dim immags As Object = {mag_imm2.PictureBox77.Image, mag_imm.PictureBox4.Image, mag_imm.PictureBox3.Image}
                                Dim xss As Object = {250, 350, 230}
                                Dim yss As Object = {200, 100, 130}
                                Dim tipos As Object = {1, 1, 1}
                                Dim psms As Object = {PictureBoxSizeMode.StretchImage}
                                Dim dims As Object = {550, 560, 560}
                                Dim idss As Object = {0}
                                ' immags, xss, yss, tipos and dims each have three entries, one
                                ' per image. psms and idss have a single entry.
                                prep_imm.p_im(yss, dims, tipos, xss, immags, psms, idss)


                                ' Three prompt sentences, each ending in "..." where the pupil
                                ' writes the unit name. They are placed by p_t_7 using positions
                                ' from calc_posx and calc_posy for a count of 3.
                                Dim ts() As Object = {"L'unità di misura fondamentale delle lunghezze è il ...", "L'unità di misura dieci volte più grande del metro è il ...", "L'unità di misura cento volte più grande del metro è l'..."}
                                dims = {550}
                                yss = {30}
                                xss = GameEngine.calc_posx(10, 50, 3, 1)
                                Dim ys As Object = GameEngine.calc_posy(470, 38, 3, 1)
                                Dim col As Object = {Color.Yellow}
                                prep_tx.p_t_7(yss, dims, xss, ys, ts, 12, col)


                                '' eserciziario 
                                Dim o As Object = {"metro", "decametro", "ettometro"}
                                Dim r As Object = {1, 2, 3}
                                Dim pointss As Object = {".", ".", "."}
                                Dim numrig As Object = {2, 2, 2}
                                ' o gives the expected words in the same order as the ts
                                ' sentences: metro for the first, decametro for the second,
                                ' ettometro for the third. r numbers those sentences 1 to 3.
                                attiva_scrivi.att_scrivi_tab_mezzo_t_6(o, r, tt, pointss, numrig, True)

                            Case Else
                        End Select

                    ' Later sub-steps skip the layout and only repeat the answer registration. The
                    ' arrays here must stay identical to the ones in the "inizio" branch, or the
                    ' two paths would check different answers.
                    Case > 1

                        'qui le risposte correte 

                        'qui le risposte X metterle verde 
                        Dim o As Object = {"metro", "decametro", "ettometro"}
                        Dim r As Object = {1, 2, 3}
                        Dim pointss As Object = {".", ".", "."}
                        Dim numrig As Object = {2, 2, 2}
                        attiva_scrivi.att_scrivi_tab_mezzo_t_6(o, r, tt, pointss, numrig, True)

                    Case Else
                End Select
            Case Else
        End Select
    End Sub

    ''' <summary>
    ''' Poses seven questions, each with two clickable choices. It handles ne 1 only.
    ''' </summary>
    Private Sub esercizio02()
        Select Case ne
            Case 1

                '<<<<<<<<<<<<<<<<<<<<<<<<<<  1 domanda
                Select Case sotto_es ' contiene la sotto_esercizio

                    Case 1
                        Select Case GameEngine.memorizza(, , , , , , , , , , , True)
                            Case "inizio"

                                Dim testo0 As Object = "Rispondi alle domande scegliendo tra le due risposte messe a fianco ciascuna di esse."
                                Dim cod0 As Object = ""
                                prep_cons.p_cons8(testo0, 80, 18, 10, 1, True, cod0, 3)

                                'idss, psms, xss, yss, tipos, immags, dims
                                Dim immags As Object = {mag_imm2.PictureBox77.Image, mag_imm2.PictureBox78.Image, mag_imm.PictureBox4.Image, mag_imm.PictureBox3.Image}
                                Dim xss As Object = {90, 125, 190, 80}
                                Dim yss As Object = {200, 70, 100, 130}
                                Dim tipos As Object = {1, 330, 1, 1}
                                Dim psms As Object = {PictureBoxSizeMode.StretchImage}
                                Dim dims As Object = {550, 150, 560, 560}
                                Dim idss As Object = {0}
                                prep_imm.p_im(yss, dims, tipos, xss, immags, psms, idss)


                                ' Runs after p_im, so the z-order change applies to the pt entry
                                ' at index 2 once the images are laid out.
                                pt(2).BringToFront()


                                ' Seven questions: three on how many smaller units make a larger
                                ' one, then four comparing lengths. They are positioned by
                                ' calc_posx and calc_posy with a count of 7.
                                Dim ts() As Object = {"Per fare un decametro quanti metri ci vogliono?", "Per fare un ettometro quanti metri ci vogliono?", "Per fare un ettometro quanti decametri ci vogliono?", "La casa è più o meno lunga di un decametro?", "La casa è più o meno lunga di un ettometro?", "La scritta sul treno è più o meno lunga di un metro?", "La scritta sul treno è più o meno lunga di un decametro?"}
                                yss = {39}
                                dims = {300}

                                'll, tts, xss, yss, qts(), qt, rbs()
                                xss = GameEngine.calc_posx(10, 200, 7, 1)
                                Dim ys As Object = GameEngine.calc_posy(290, 44, 7, 1)
                                Dim ftss As Object = {New Font("arial", 12 * rsh, FontStyle.Bold)}
                                Dim ll As Object = {1}
                                Dim tts As Object = {1}
                                Dim cols As Object = {Color.GreenYellow}
                                Dim cols2 As Object = {Color.Transparent}

                                prep_la.p_l1_11(yss, dims, ts, xss, ys, ftss, ll, tts, cols, cols2)


                                dims = {116}
                                yss = {30}
                                xss = GameEngine.calc_posx(320, 116, 7, 2)
                                ys = GameEngine.calc_posy(295, 44, 7, 2)
                                ' qr holds two choices per question, in question order: items 1-2
                                ' for question 1, 3-4 for question 2, and so on. The list {1, 4,
                                ' 5, 8, 9, 12, 13} takes exactly one item from each pair. As
                                ' 1-based positions these are the correct ones: 1 is "10" (10 m in
                                ' a dam), 4 is "100" (100 m in a hm), 5 is "10" (10 dam in a hm),
                                ' 8 is "più lunga", 9 is "meno lunga", 12 is "più lunga" and 13 is
                                ' "meno lunga".
                                Dim qr As Object = {"10", "100", "10", "100", "10", "100", "meno lunga", "più lunga", "meno lunga", "più lunga", "meno lunga", "più lunga", "meno lunga", "più lunga"}
                                prep_cb.p_c_6(yss, dims, xss, ys, 12, qr)


                                '' eserciziario

                                '***********   A T T I V A   L E !!! **************
                                att_risp.att_risposte_c({1, 4, 5, 8, 9, 12, 13}, True)
                            ' Any memorizza result other than "inizio" leaves this sub-step
                            ' untouched.
                            Case Else
                        End Select
                    ' Repeats the same answer index list as the "inizio" branch. Both lists must
                    ' change together if qr is reordered.
                    Case > 1

                        'qui le risposte correte 

                        'qui le risposte X metterle verde 
                        att_risp.att_risposte_c({1, 4, 5, 8, 9, 12, 13}, True)
                    Case Else
                End Select
            Case Else
        End Select

    End Sub
    ''' <summary>
    ''' A matching exercise that pairs five unit names with their symbols. It handles ne 1 only.
    ''' </summary>
    Private Sub esercizio03()
        Select Case ne
            Case 1

                '<<<<<<<<<<<<<<<<<<<<<<<<<<  1 domanda
                Select Case sotto_es 'contiene la sotto_esercizio

                    Case 1
                        Select Case GameEngine.memorizza(, , , , , , , , , , , True)
                            Case "inizio"

                                GameEngine.scarica_es()

                                'cons, labels, imms, cod/ cons, labels, ids, cod
                                Dim testo0 As Object = "Per rappresentare le varie unità di misura si usano dei simboli che sono quelli che vedi nella colonna di destra. Prova ad individuarli e poi associa ad ogni unità di misura il corrispondente simbolo matematico."
                                Dim cod0 As Object = prep_testo.spieg_ass_vert_l2_12
                                prep_cons.p_cons8(testo0, 110, 16, 10, 1, True, cod0, 3)

                                ' Layout values for p_ass_vert_l2_12: the start point, the widths
                                ' of the two columns, the row height, the horizontal and vertical
                                ' spacing, and the font size.
                                Dim x As Object = 10, y As Object = 200, larg1 As Object = 220, larg2 As Object = 100, alt As Object = 45, dist_or As Object = 350, dist_vert As Object = 70, car As Object = 24
                                Dim ss As Object = {"ettometro =", "decametro =", "metro =", "decimetro =", "centimetro ="}
                                ' The symbols are deliberately out of order compared with ss, so
                                ' the pupil must find each match.
                                Dim vs As Object = {"dm", "hm", "m", "cm", "dam"}
                                Dim co1 As Object = {Color.Yellow}
                                Dim co2 As Object = {Color.Magenta}

                                prep_ass.p_ass_vert_l2_12(x, y, larg1, larg2, alt, dist_or, dist_vert, car, ss, vs, co1, co2)

                                ' For each symbol in vs order, this gives the 1-based position of
                                ' its unit in ss. dm is decimetro (4), hm is ettometro (1), m is
                                ' metro (3), cm is centimetro (5), dam is decametro (2).
                                ' Reordering either ss or vs means recomputing this list.
                                attiva.att_ass_l2({4, 1, 3, 5, 2})


                            Case Else
                        End Select

                    ' Case Is > 1 behaves the same as the Case > 1 form used in the other
                    ' routines.
                    Case Is > 1

                        'qui le risposte correte 

                        'qui le risposte X metterle verde 
                        attiva.att_ass_l2({4, 1, 3, 5, 2})
                    Case Else
                End Select
            Case Else
        End Select
    End Sub

    ''' <summary>
    ''' Decametre-to-metre conversions. ne 1 is the conversion table and ne 2 is a reflection
    ''' question about the operation used.
    ''' </summary>
    Private Sub esercizio04()
        Select Case ne

            Case 1

                '<<<<<<<<<<<<<<<<<<<<<<<<<<  1 domanda

                'qui la domanda che poi diventa add
                Select Case sotto_es ' contiene la sotto_esercizio dell'esercizio
                    Case 1
                        '<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<< QUI TESTO 0
                        Select Case GameEngine.memorizza(, , , , , , , , , , , True)
                            Case "inizio"

                                '[[[[[[[[[[[[[[[[[[[[[[[[[[[[[[[[[[[[[[[[[[[[[[[[[[[[[[[[[ SPIEGAZIONE

                                '-------------------------------------------------scrittura -----------

                                Dim testo0 As Object = "Ricordando che un decametro è uguale a 10 m completa le seguenti equivalenze. (La prima è già risolta.)"
                                Dim cod0 As Object = prep_testo.spieg_scrivi_tab_mezzo_t_6
                                prep_cons.p_cons8(testo0, 110, 18, 10, 1, True, cod0, 1)


                                'tss, yss, xss, yss, co1()
                                Dim tss() As Object = {"1  dam   equivale  a 10 m", "3  dam equivalgono a .. m", "8  dam equivalgono a .. m", "10 dam equivalgono a .. m", "11 dam equivalgono a .. m", "12 dam      =        .. m", "17 dam      =        .. m", "25 dam      =        .. m"}
                                Dim dims As Object = {350}
                                Dim yy1 As Object = {35}
                                Dim xs As Object = GameEngine.calc_posx(100, 50, 8, 1)
                                Dim ys As Object = GameEngine.calc_posy(120, 45, 8, 1)
                                Dim cols As Object = {Color.Yellow}
                                Dim fw As Object = 16
                                prep_tx.p_t_7(yy1, dims, xs, ys, tss, fw, cols)

                                '-------------------------------------- prepara la tabella 
                                Dim s As Object = {"30", "80", "100", "110", "120", "170", "250"}
                                ' t lists rows 2 through 8, the rows that still need an answer,
                                ' and lines up one-to-one with s.
                                Dim t As Object = {2, 3, 4, 5, 6, 7, 8}
                                Dim p As Object = {" m", " m", " m", " m", " m", " m", " m", " m"}
                                Dim n As Object = {2, 2, 2, 2, 2, 2, 2, 2}
                                attiva_scrivi.att_scrivi_tab_mezzo_t_6(s, t, tt, p, n, True)

                            Case Else
                        End Select
                    Case Is > 1

                        'qui le risposte correte 
                        Dim s As Object = {"30", "80", "100", "110", "120", "170", "250"}
                        Dim t As Object = {2, 3, 4, 5, 6, 7, 8}
                        Dim p As Object = {" m", " m", " m", " m", " m", " m", " m", " m"}
                        Dim n As Object = {2, 2, 2, 2, 2, 2, 2, 2}
                        attiva_scrivi.att_scrivi_tab_mezzo_t_6(s, t, tt, p, n, True)
                    Case Else
                End Select

            ' Second step: a single question with two choices asking which multiplication the
            ' conversions used.
            Case 2
                Select Case sotto_es ' contiene la sotto_esercizio dell'esercizio
                    Case 1

                        'qui la domanda che poi diventa add
                        '<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<< QUI TESTO 0
                        Select Case GameEngine.memorizza(, , , , , , , , , , , True)
                            Case "inizio"

                                Dim testo As Object = "RIFLETTO: quale operazione ho fatto per eseguire un'equivalenza tra decametri e metri?"
                                Dim cod As Object = ""
                                prep_cons.p_cons8(testo, 110, 18, 10, 1, True, cod, 3)


                                '<<<<<<<<<<<<<<<<<<<<<<<<<<  1 domanda
                                Dim dims As Object = {350}, pas As Object = {40}, xss As Object = GameEngine.calc_posx(100, 116, 2, 1), yss As Object = GameEngine.calc_posy(500, 40, 2, 1), qts As Object = {"Ho moltliplicato sempre per 10.", "Ho moltliplicato sempre per 100."}
                                ' qts offers "times 10" and "times 100". The {1} that follows
                                ' marks the first choice as correct, because a decametre is 10
                                ' metres.
                                prep_cb.p_c_6(pas, dims, xss, yss, 12, qts)

                                '***********   A T T I V A   L E !!! **************
                                att_risp.att_risposte_c({1}, True)

                            Case Else
                        End Select

                    ' Re-registers {1} as the correct choice on later sub-steps.
                    Case > 1
                        'qui le risposte correte 

                        'qui le risposte X metterle verde 
                        att_risp.att_risposte_c({1}, True)
                    Case Else
                End Select
            Case Else
        End Select

    End Sub

    ''' <summary>
    ''' The same two-step structure as esercizio04, but for hectometres to metres.
    ''' </summary>
    Private Sub esercizio05()
        Select Case ne
            Case 1
                Select Case sotto_es
                    Case 1

                        Select Case GameEngine.memorizza(, , , , , , , , , , , True)
                            Case "inizio"


                                '[[[[[[[[[[[[[[[[[[[[[[[[[[[[[[[[[[[[[[[[[[[[[[[[[[[[[[[[[ SPIEGAZIONE

                                '-------------------------------------------------scrittura -----------

                                Dim testo0 As Object = "Ricordando che un ettometro è uguale a 100 m completa le seguenti equivalenze. (La prima è già risolta.)"
                                Dim cod0 As Object = prep_testo.spieg_scrivi_tab_mezzo_t_6
                                prep_cons.p_cons8(testo0, 110, 18, 10, 1, True, cod0, 1)


                                'tss, yss, xss, yss, co1()
                                Dim tss() As Object = {"1 hm   equivale  a 100 m", "2 hm equivalgono a .. m", "3 hm equivalgono a .. m", "4 hm equivalgono a .. m", "5 hm equivalgono a .. m", "6 hm      =        .. m", "7 hm      =        .. m", "8 hm      =        .. m"}
                                Dim dims As Object = {350}
                                Dim yy1 As Object = {35}
                                Dim xs As Object = GameEngine.calc_posx(100, 50, 8, 1)
                                Dim ys As Object = GameEngine.calc_posy(120, 45, 8, 1)
                                Dim cols As Object = {Color.Yellow}
                                Dim fw As Object = 16
                                prep_tx.p_t_7(yy1, dims, xs, ys, tss, fw, cols)

                                '-------------------------------------- prepara la tabella 
                                Dim s As Object = {"200", "300", "400", "500", "600", "700", "800"}
                                Dim t As Object = {2, 3, 4, 5, 6, 7, 8}
                                Dim p As Object = {" m", " m", " m", " m", " m", " m", " m", " m"}
                                Dim n As Object = {2, 2, 2, 2, 2, 2, 2, 2}
                                attiva_scrivi.att_scrivi_tab_mezzo_t_6(s, t, tt, p, n, True)


                            Case Else
                        End Select
                    Case > 1

                        'qui le risposte correte 
                        Dim s As Object = {"200", "300", "400", "500", "600", "700", "800"}
                        Dim t As Object = {2, 3, 4, 5, 6, 7, 8}
                        Dim p As Object = {" m", " m", " m", " m", " m", " m", " m", " m"}
                        Dim n As Object = {2, 2, 2, 2, 2, 2, 2, 2}
                        attiva_scrivi.att_scrivi_tab_mezzo_t_6(s, t, tt, p, n, True)

                    Case Else
                End Select
            ' Reflection step. The correct choice is the second one, "times 100", so the index is
            ' {2}.
            Case 2
                Select Case sotto_es ' contiene la sotto_esercizio dell'esercizio
                    Case 1

                        'qui la domanda che poi diventa add
                        '<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<< QUI TESTO 0
                        Select Case GameEngine.memorizza(, , , , , , , , , , , True)
                            Case "inizio"

                                Dim testo As Object = "RIFLETTO: quale operazione ho fatto per eseguire un'equivalenza tra ettometri e metri?"
                                Dim cod As Object = ""
                                prep_cons.p_cons8(testo, 110, 18, 10, 1, True, cod, 3)


                                '<<<<<<<<<<<<<<<<<<<<<<<<<<  1 domanda
                                Dim dims As Object = {350}, pas As Object = {40}, xss As Object = GameEngine.calc_posx(100, 116, 2, 1), yss As Object = GameEngine.calc_posy(500, 40, 2, 1), qts As Object = {"Ho moltliplicato sempre per 10.", "Ho moltliplicato sempre per 100."}
                                prep_cb.p_c_6(pas, dims, xss, yss, 12, qts)

                                '***********   A T T I V A   L E !!! **************
                                att_risp.att_risposte_c({2}, True)

                            Case Else
                        End Select

                    ' Keeps {2} so that later sub-steps mark the same choice as correct.
                    Case > 1


                        'qui le risposte correte 

                        'qui le risposte X metterle verde 

                        att_risp.att_risposte_c({2}, True)
                    Case Else
                End Select
            Case Else
        End Select

    End Sub

    ''' <summary>
    ''' The same two-step structure, converting hectometres to decametres.
    ''' </summary>
    Private Sub esercizio06()
        Select Case ne
            Case 1
                Select Case sotto_es
                    Case 1

                        Select Case GameEngine.memorizza(, , , , , , , , , , , True)
                            Case "inizio"


                                '[[[[[[[[[[[[[[[[[[[[[[[[[[[[[[[[[[[[[[[[[[[[[[[[[[[[[[[[[ SPIEGAZIONE

                                '-------------------------------------------------scrittura -----------

                                Dim testo0 As Object = "Ricordando che un hm è uguale a 10 dam completa le seguenti equivalenze. (La prima è già risolta.)"
                                Dim cod0 As Object = prep_testo.spieg_scrivi_tab_mezzo_t_6
                                prep_cons.p_cons8(testo0, 110, 18, 10, 1, True, cod0, 1)


                                'tss, yss, xss, yss, co1()
                                Dim tss() As Object = {"1  hm  equivale   a 10 dam", "3  hm equivalgono a .. dam", "8  hm equivalgono a .. dam", "11 hm equivalgono a .. dam", "27 hm equivalgono a .. dam", "36 hm      =        .. dam", "40 hm      =        .. dam", "65 hm      =        .. dam"}
                                Dim dims As Object = {350}
                                Dim yy1 As Object = {35}
                                Dim xs As Object = GameEngine.calc_posx(100, 50, 8, 1)
                                Dim ys As Object = GameEngine.calc_posy(120, 45, 8, 1)
                                Dim cols As Object = {Color.Yellow}
                                Dim fw As Object = 16
                                prep_tx.p_t_7(yy1, dims, xs, ys, tss, fw, cols)

                                '-------------------------------------- prepara la tabella 
                                Dim s As Object = {"30", "80", "110", "270", "360", "400", "650"}
                                Dim t As Object = {2, 3, 4, 5, 6, 7, 8}
                                Dim p As Object = {" dam", " dam", " dam", " dam", " dam", " dam", " dam", " dam"}
                                Dim n As Object = {2, 2, 2, 2, 2, 2, 2, 2}
                                attiva_scrivi.att_scrivi_tab_mezzo_t_6(s, t, tt, p, n, True)


                            Case Else
                        End Select
                    Case > 1

                        'qui le risposte correte 
                        Dim s As Object = {"30", "80", "110", "270", "360", "400", "650"}
                        Dim t As Object = {2, 3, 4, 5, 6, 7, 8}
                        Dim p As Object = {" dam", " dam", " dam", " dam", " dam", " dam", " dam", " dam"}
                        Dim n As Object = {2, 2, 2, 2, 2, 2, 2, 2}
                        attiva_scrivi.att_scrivi_tab_mezzo_t_6(s, t, tt, p, n, True)

                    Case Else
                End Select

            ' Reflection step. Since 1 hm is 10 dam, the first choice, "times 10", is marked
            ' correct with {1}.
            Case 2
                Select Case sotto_es ' contiene la sotto_esercizio dell'esercizio
                    Case 1

                        'qui la domanda che poi diventa add
                        '<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<< QUI TESTO 0
                        Select Case GameEngine.memorizza(, , , , , , , , , , , True)
                            Case "inizio"

                                Dim testo As Object = "RIFLETTO: quale operazione ho fatto per eseguire un'equivalenza tra ettometri e decametri?"
                                Dim cod As Object = ""
                                prep_cons.p_cons8(testo, 110, 18, 10, 1, True, cod, 3)


                                '<<<<<<<<<<<<<<<<<<<<<<<<<<  1 domanda
                                Dim dims As Object = {350}, pas As Object = {40}, xss As Object = GameEngine.calc_posx(100, 116, 2, 1), yss As Object = GameEngine.calc_posy(500, 40, 2, 1), qts As Object = {"Ho moltliplicato sempre per 10.", "Ho moltliplicato sempre per 100."}
                                prep_cb.p_c_6(pas, dims, xss, yss, 12, qts)

                                '***********   A T T I V A   L E !!! **************
                                att_risp.att_risposte_c({1}, True)

                            Case Else
                        End Select

                    Case > 1


                        'qui le risposte correte 

                        'qui le risposte X metterle verde 

                        att_risp.att_risposte_c({1}, True)
                    Case Else
                End Select
            Case Else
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
    ''' Entry point for this module. When MainForm.rit is hidden, only the screen setup runs. When
    ''' it is visible, the exercise state is reset and the current exercise is rebuilt.
    ''' </summary>
    Public Sub inizio() '--------------------------------------------------------inizio
        If MainForm.rit.Visible = False Then
            ScreenSetup.p_schermo()
        ElseIf MainForm.rit.Visible = True Then
            ' n_intervento is zeroed and everything is cleared before ritorno dispatches again.
            n_intervento = 0
            GameEngine.scarica_tutto()
            ritorno()
        End If
    End Sub

    ''' <summary>
    ''' Initialises module state and must run before ritorno, which relies on esercx and ult_eserc.
    ''' </summary>
    Public Sub prep_int()
        ' Each eserc entry equals the number of ne steps its routine handles. Exercises 1-3 handle
        ' only ne 1, exercises 4-6 handle ne 1 and 2, and 7-12 have no body.
        eserc(1) = 1
        eserc(2) = 1
        eserc(3) = 1

        eserc(4) = 2
        eserc(5) = 2
        eserc(6) = 2

        eserc(7) = 0
        eserc(8) = 0
        eserc(9) = 0
        eserc(10) = 0
        eserc(11) = 0
        eserc(12) = 0

        ' 6 is the highest esercx that reaches a routine with content in ritorno.
        ult_eserc = 6


        '---------------------------------QUI--------------------
        esercx = 1

        ' Every exercise starts at ne 1 and sotto_es 1, which sends each routine into its
        ' memorizza "inizio" branch on the first pass.
        ne = 1
        sotto_es = 1
        sotto_sotto_es = 1


        'FINO QUA I TRE PARAMETRI UGUALI PER TUTTE LE SCHEDE 
        numi = 0

        ' Called last so that prep_intervento sees the values set above.
        ScreenSetup.prep_intervento()
    End Sub
    ''' <summary>
    ''' Public route into the private ritorno.
    ''' </summary>
    Public Sub ritorno_int()

        ritorno()

    End Sub
    ''' <summary>
    ''' Dispatches on esercx. Any esercx from 1 to 6 runs the matching routine.
    ''' </summary>
    Private Sub ritorno()
        ' Shows how many exercises remain after the current one. With ult_eserc 6 and esercx 1 it
        ' shows 5. At esercx 6 it shows 0.
        MainForm.conta_es.text = ult_eserc - esercx
        Select Case esercx '------------------------------------------ Il Cuore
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
            ' Indexes 7 through 12 run no exercise. A value outside 1 to 12 matches no case and
            ' also does nothing beyond the label update.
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
