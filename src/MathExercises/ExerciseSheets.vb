' Builds a sheet of four exercises about units of length, each made of fill-in sentences. prep_int
' fills the eserc table and resets esercx, ne, sotto_es, sotto_sotto_es and numi, then calls
' prep_intervento. inizio or ritorno_int later reach ritorno, which runs the routine that matches
' esercx. Each exercise routine acts only when ne is 1. On sub-step 1, when memorizza returns
' "inizio", it calls scarica_es, places the instruction, pictures and sentences, then passes
' parallel value arrays to att_scrivi_tab_mezzo_t_6. On later sub-steps it passes the same arrays
' again without redrawing anything.
Namespace MathExercises
Module int50
    ''' <summary>
    ''' Exercise with three sentences asking how many hectometres, decametres and metres make a
    ''' kilometre. The sentence text comes from p_rtb plus three images.
    ''' </summary>
    Private Sub esercizio01()
        Select Case ne
            Case 1
                Select Case sotto_es
                    Case 1
                        ' memorizza is called with only its last optional argument set to True.
                        ' Only the result "inizio" builds the screen. Any other result leaves this
                        ' sub-step doing nothing.
                        Select Case memorizza(, , , , , , , , , , , True)
                            Case "inizio"
                                scarica_es()
                                p_cons8("Leggi il seguente testo e completa le frasi dei cartellini.", 70, 18, 10, 1, True, spieg_scrivi_tab_mezzo_t_6, 1)
                                p_rtb(170, 560, 0, 70, Color.Yellow, "probl_55", "f.i.n.e.55")

                                ' The three arrays of length 3 line up by position with the three
                                ' images, so each image takes the first value of every array at
                                ' its own index.
                                p_im(New Integer(2) {200, 400, 65}, New Integer(2) {550, 560, 560}, New Integer(2) {1, 1, 1}, New Integer(2) {250, 285, 230}, New Image() {mag_imm2.PictureBox95.Image, mag_imm.PictureBox4.Image, mag_imm.PictureBox3.Image}, New Integer(0) {1}, New Integer(0) {0})
                                ' The third argument of calc_posx and calc_posy is 3, the same as
                                ' the number of sentences. Keep it in step if sentences are added
                                ' or removed.
                                p_t_7(New Integer(0) {30}, New Integer(0) {550}, calc_posx(10, 50, 3, 1), calc_posy(470, 38, 3, 1), New Object(2) {"Per fare un chilometro ci vogliono .. ettometri.", "Per fare un chilometro ci vogliono .. decametri.", "Per fare un chilometro ci vogliono .. metri."}, 12, New Color(0) {Color.Yellow})

                                ' testo, segni, unita and caratteri are parallel to the sentence
                                ' array by position. For example, position 1 pairs "...un
                                ' chilometro ci vogliono .. ettometri." with "10", segni 1 and "
                                ' ettometri.", so each unita entry repeats the word that ends its
                                ' sentence.
                                Dim testo() As String = {"10", "100", "1000"}
                                Dim segni() As Integer = {1, 2, 3}
                                Dim unita() As String = {" ettometri.", " decametri.", " metri."}
                                Dim caratteri() As Integer = New Integer(2) {2, 2, 2}
                                att_scrivi_tab_mezzo_t_6(testo, segni, tt, unita, caratteri, True)
                        End Select
                    ' Later sub-steps rebuild the same four arrays without calling scarica_es or
                    ' redrawing. Both copies must stay identical. A sotto_es below 1 matches
                    ' neither case.
                    Case Is > 1
                        Dim testo() As String = {"10", "100", "1000"}
                        Dim segni() As Integer = {1, 2, 3}
                        Dim unita() As String = {" ettometri.", " decametri.", " metri."}
                        Dim caratteri() As Integer = New Integer(2) {2, 2, 2}
                        att_scrivi_tab_mezzo_t_6(testo, segni, tt, unita, caratteri, True)
                End Select
        End Select

    End Sub
    ''' <summary>
    ''' Picture-based version with eight sentences about distances between trees, drawn against
    ''' three images. Unlike esercizio01, it makes no p_rtb call.
    ''' </summary>
    Private Sub esercizio02()
        Select Case ne
            Case 1
                Select Case sotto_es
                    Case 1
                        Select Case memorizza(, , , , , , , , , , , True)
                            Case "inizio"
                                scarica_es()
                                p_cons8("Osserva l'immagine e completa le frasi dei cartellini.", 80, 18, 10, 1, True, spieg_scrivi_tab_mezzo_t_6, 1)

                                p_im(New Integer(2) {200, 520, 65}, New Integer(2) {550, 560, 560}, New Integer(2) {1, 1, 1}, New Integer(2) {100, 135, 80}, New Image() {mag_imm2.PictureBox95.Image, mag_imm.PictureBox4.Image, mag_imm.PictureBox3.Image}, New Integer(0) {1}, New Integer(0) {0})
                                ' Eight sentences, so the count argument to calc_posx and
                                ' calc_posy is 8. The vertical step is 36, against 38 in
                                ' esercizio01.
                                p_t_7(New Integer(0) {30}, New Integer(0) {550}, calc_posx(10, 50, 8, 1), calc_posy(300, 36, 8, 1), New Object(7) {"La distanza tra il primo e il terzo albero è di .. ettometri.", "La distanza tra il primo e l'ultimo albero è di .. ettometri.", "La distanza tra il primo e l'ultimo albero è di .. chilometro.", "La distanza tra il primo e l'ultimo albero è di .. decametri.", "La distanza tra il primo e l'ultimo albero è di .. metri.", "La distanza tra il primo e il secondo albero è di .. ettometro.", "La distanza tra il primo e il secondo albero è di .. decametri.", "La distanza tra il primo e secondo albero è di .. metri."}, 12, New Color(0) {Color.Yellow})

                                ' By position, sentence 3 ("...di .. chilometro.") pairs with "1"
                                ' and " chilometro.", and sentence 5 ("...di .. metri.") pairs
                                ' with "1000" and " metri.". Any reordering must move all four
                                ' arrays together.
                                Dim testo() As String = {"2", "10", "1", "100", "1000", "1", "10", "100"}
                                Dim segni() As Integer = {1, 2, 3, 4, 5, 6, 7, 8}
                                Dim unita() As String = {" ettometri.", " ettometri.", " chilometro.", " decametri.", " metri.", " ettometro.", " decametri.", " metri."}
                                Dim caratteri() As Integer = New Integer(7) {2, 2, 2, 2, 2, 2, 2, 2}
                                att_scrivi_tab_mezzo_t_6(testo, segni, tt, unita, caratteri, True)
                        End Select
                    ' Must mirror the arrays in the "inizio" branch above, element for element.
                    Case Is > 1
                        Dim testo() As String = {"2", "10", "1", "100", "1000", "1", "10", "100"}
                        Dim segni() As Integer = {1, 2, 3, 4, 5, 6, 7, 8}
                        Dim unita() As String = {" ettometri.", " ettometri.", " chilometro.", " decametri.", " metri.", " ettometro.", " decametri.", " metri."}
                        Dim caratteri() As Integer = New Integer(7) {2, 2, 2, 2, 2, 2, 2, 2}
                        att_scrivi_tab_mezzo_t_6(testo, segni, tt, unita, caratteri, True)
                End Select
        End Select
    End Sub
    ''' <summary>
    ''' Same shape as esercizio01, but about millimetres, with a single image. The fifth argument of
    ''' p_cons8 here is 9, where the first two exercises pass 1.
    ''' </summary>
    Private Sub esercizio03()
        Select Case ne
            Case 1
                Select Case sotto_es
                    Case 1
                        Select Case memorizza(, , , , , , , , , , , True)
                            Case "inizio"
                                scarica_es()
                                p_cons8("Leggi il seguente testo e completa le frasi dei cartellini.", 70, 18, 10, 9, True, spieg_scrivi_tab_mezzo_t_6, 1)
                                p_rtb(170, 560, 0, 70, Color.Yellow, "probl_56", "f.i.n.e.56")
                                p_im(New Integer(0) {360}, New Integer(0) {360}, New Integer(0) {1}, New Integer(0) {230}, New Image() {mag_imm2.PictureBox96.Image}, New Integer(0) {1}, New Integer(0) {0})
                                p_t_7(New Integer(0) {30}, New Integer(0) {420}, calc_posx(120, 50, 3, 1), calc_posy(300, 70, 3, 1), New Object(2) {"Per fare un centimetro ci vogliono .. millimetri.", "Per fare un decimetro ci vogliono .. millimetri.", "Per fare un metro ci vogliono .. millimetri."}, 12, New Color(0) {Color.Yellow})

                                ' All three unita entries are " millimetri.", matching the three
                                ' sentences. testo runs "10", "100", "1000" for centimetre,
                                ' decimetre and metre.
                                Dim testo() As String = {"10", "100", "1000"}
                                Dim segni() As Integer = {1, 2, 3}
                                Dim unita() As String = {" millimetri.", " millimetri.", " millimetri."}
                                Dim caratteri() As Integer = New Integer(2) {2, 2, 2}
                                att_scrivi_tab_mezzo_t_6(testo, segni, tt, unita, caratteri, True)
                        End Select
                    ' Duplicate of the arrays above. Both places must change together.
                    Case Is > 1
                        Dim testo() As String = {"10", "100", "1000"}
                        Dim segni() As Integer = {1, 2, 3}
                        Dim unita() As String = {" millimetri.", " millimetri.", " millimetri."}
                        Dim caratteri() As Integer = New Integer(2) {2, 2, 2}
                        att_scrivi_tab_mezzo_t_6(testo, segni, tt, unita, caratteri, True)
                End Select
        End Select
    End Sub
    ''' <summary>
    ''' Picture-based exercise with eight sentences about heights, drawn against one image. Like
    ''' esercizio02, it makes no p_rtb call.
    ''' </summary>
    Private Sub esercizio04()
        Select Case ne
            Case 1
                Select Case sotto_es
                    Case 1
                        Select Case memorizza(, , , , , , , , , , , True)
                            Case "inizio"
                                scarica_es()

                                p_cons8("Osserva l'immagine e completa le frasi dei cartellini.", 80, 18, 10, 9, True, spieg_scrivi_tab_mezzo_t_6, 1)
                                p_im(New Integer(0) {300}, New Integer(0) {300}, New Integer(0) {1}, New Integer(0) {230}, New Image() {mag_imm2.PictureBox96.Image}, New Integer(0) {1}, New Integer(0) {0})

                                p_t_7(New Integer(0) {30}, New Integer(0) {420}, calc_posx(100, 50, 8, 1), calc_posy(120, 40, 8, 1), New Object(7) {"L'altezza di 2 tondini grossi è di .. centimetri.", "L'altezza della colla è di .. centimetri.", "L'altezza della colla è di .. decimetro.", "L'altezza della colla è di .. millimetri.", "Per fare un metro ci vogliono .. centimetri.", "L'altezza del tondino grosso è di .. centimetro.", "L'altezza del tondino grosso è di .. millimetri.", "L'altezza di due tondini grossi è di .. millimetri."}, 12, New Color(0) {Color.Yellow})

                                ' Position 8 ("L'altezza di due tondini grossi è di ..
                                ' millimetri.") pairs with "20" and " millimetri.". Position 4
                                ' pairs "100" with " millimetri." for the glue's height.
                                Dim testo() As String = {"2", "10", "1", "100", "100", "1", "10", "20"}
                                Dim segni() As Integer = {1, 2, 3, 4, 5, 6, 7, 8}
                                Dim unita() As String = {" centimetri.", " centimetri.", " decimetro.", " millimetri.", " centimetri.", " centimetro.", " millimetri.", " millimetri."}
                                Dim caratteri() As Integer = New Integer(7) {2, 2, 2, 2, 2, 2, 2, 2}
                                att_scrivi_tab_mezzo_t_6(testo, segni, tt, unita, caratteri, True)
                        End Select
                    ' Same arrays as the "inizio" branch. Keep the two copies identical.
                    Case Is > 1
                        Dim testo() As String = {"2", "10", "1", "100", "100", "1", "10", "20"}
                        Dim segni() As Integer = {1, 2, 3, 4, 5, 6, 7, 8}
                        Dim unita() As String = {" centimetri.", " centimetri.", " decimetro.", " millimetri.", " centimetri.", " centimetro.", " millimetri.", " millimetri."}
                        Dim caratteri() As Integer = New Integer(7) {2, 2, 2, 2, 2, 2, 2, 2}
                        att_scrivi_tab_mezzo_t_6(testo, segni, tt, unita, caratteri, True)
                End Select
        End Select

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

#Region "Inizio ExerciseSheets"
    ''' <summary>
    ''' Chooses between a fresh start and resuming, based on whether MainForm.rit is visible. When
    ''' it is visible, n_intervento is zeroed and scarica_tutto runs before ritorno, so the current
    ''' exercise is redrawn after that call.
    ''' </summary>
    Sub inizio()
        Select Case MainForm.rit.Visible
            Case False
                p_schermo()

            Case True
                n_intervento = 0
                scarica_tutto()
                ritorno()
        End Select
    End Sub
    ''' <summary>
    ''' Sets eserc(1) to eserc(4) to 1 and eserc(5) to eserc(12) to 0. The number of 1 entries
    ''' matches ult_eserc = 4.
    ''' </summary>
    Sub prep_int()
        eserc(1) = 1
        eserc(2) = 1
        eserc(3) = 1
        eserc(4) = 1
        eserc(5) = 0
        eserc(6) = 0
        eserc(7) = 0
        eserc(8) = 0
        eserc(9) = 0
        eserc(10) = 0
        eserc(11) = 0
        eserc(12) = 0
        ' With esercx set to 1 below, ritorno shows 4 minus 1 = 3 in MainForm.conta_es.
        ult_eserc = 4

        esercx = 1
        ne = 1
        sotto_es = 1
        sotto_sotto_es = 1
        numi = 0
        ' All counters are set before prep_intervento is called.
        prep_intervento()
    End Sub

    Sub ritorno_int()
        ritorno()
    End Sub

    ''' <summary>
    ''' Writes ult_eserc minus esercx to conta_es, then runs the exercise routine for esercx. Only
    ''' values 1 to 4 call a routine, in line with ult_eserc = 4. Any other esercx only updates
    ''' conta_es.
    ''' </summary>
    Private Sub ritorno()

        ' The Integer difference is assigned straight to the text property. For example, with
        ' esercx = 4 and ult_eserc = 4, it shows 0.
        MainForm.conta_es.text = ult_eserc - esercx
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

            Case 6

            Case 7

            Case 8

            Case 9

            Case 10

            Case 11

            Case 12

        End Select

    End Sub
#End Region

End Module
End Namespace
