' Runs five place-value exercises on units, tens and hundreds: matching labels, ordering unit
' symbols, and writing numbers in digits or in words. prep_int sets the eserc values and
' ult_eserc, resets esercx, ne and sotto_es to 1, then calls ScreenSetup.prep_intervento. Both
' inizio and ritorno_int can reach ritorno, which updates the countdown on f.conta_es and
' dispatches on esercx. Each exercise then branches on ne and sotto_es, reading the shared
' module-level state rather than taking parameters.
Namespace MathExercises
Module int22

    ''' <summary>
    ''' Has three steps selected by ne, which matches eserc(1) = 3 in prep_int. Steps 2 and 3 call
    ''' scarica_es before building their widgets; step 1 does not.
    ''' </summary>
    Private Sub esercizio01()
        Select Case ne
            Case 1
                Select Case sotto_es
                    Case 1
                        Dim a As String, p As String
                        a = memorizza(, , , , , , , , , , , True) : p = memorizza(, , , , , , , , , , , , , True)
                        ' The prompt and widgets are built only when memorizza returns "inizio".
                        ' Otherwise the sub-step does nothing.
                        If a = "inizio" Then
                            p_cons8("Metti i cartellini viola vicino ai corrispondenti cartellini gialli che indicano lo stesso valore (vedi spiegazioni a lato)." _
                                    , 95, 16, 12, 1, True, spieg_ass, 3)

                            p_ass_vert_l2_12(100, 200, 180, 100, 40, 300, 100, 24, {"unità =", "decine =", "centinaia ="}, {"da", "u", "h"}, {Color.Yellow}, {Color.Red})
                            ' The att_ass_l2 arguments give, for each right-hand label in order,
                            ' the 1-based position of its matching left label. Here "da" matches
                            ' "decine =" (2), "u" matches "unità =" (1) and "h" matches "centinaia
                            ' =" (3), which gives 2, 1, 3.
                            att_ass_l2(2, 1, 3)
                        End If
                    ' Later sub-steps re-arm only the answer check, without redrawing. The
                    ' argument list must stay identical to the one in the sotto_es = 1 branch.
                    Case Is > 1
                        att_ass_l2(2, 1, 3)
                End Select
            Case 2
                Select Case sotto_es
                    Case 1
                        scarica_es()
                        Dim a As String, p As String
                        a = memorizza(, , , , , , , , , , , True) : p = memorizza(, , , , , , , , , , , , , True)
                        If a = "inizio" Then
                            p_cons8("Associa ad ogni cartellino giallo il corrispondente cartellino viola." _
                                    , 95, 18, 12, 2, True, "", 3)

                            p_ass_vert_l2_12(100, 200, 100, 100, 40, 300, 100, 24, {"da=", "u=", "h="}, {"1", "100", "10"}, {Color.Yellow}, {Color.Magenta})
                            ' "1" matches "u=" (2), "100" matches "h=" (3) and "10" matches "da="
                            ' (1).
                            att_ass_l2(2, 3, 1)
                        End If
                    Case Is > 1
                        att_ass_l2(2, 3, 1)
                End Select
            Case 3
                Select Case sotto_es
                    Case 1
                        scarica_es()
                        Dim a As String, p As String
                        a = memorizza(, , , , , , , , , , , True) : p = memorizza(, , , , , , , , , , , , , True)
                        If a = "inizio" Then
                            p_cons8("Metti in ordine di grandezza questi simboli partendo dal più piccolo." _
                                    , 95, 18, 12, 3, True, "", 3)

                            p_ass_vert_l2_12(100, 200, 50, 100, 40, 300, 100, 24, {"1", "2", "3"}, {"h", "u", "da"}, {Color.Yellow}, {Color.Magenta})
                            ' The left labels are the ranks 1 to 3. Ordering the right labels from
                            ' smallest to largest puts "u" first, "da" second and "h" third, so h,
                            ' u, da map to 3, 1, 2.
                            att_ass_l2(3, 1, 2)
                        End If
                    Case Is > 1
                        att_ass_l2(3, 1, 2)
                End Select
        End Select
    End Sub

    Private Sub esercizio02()
        Select Case ne
            Case 1
                Select Case sotto_es
                    Case 1

                        Dim a As String, p As String
                        a = memorizza(, , , , , , , , , , , True) : p = memorizza(, , , , , , , , , , , , , True)
                        If a = "inizio" Then
                            p_cons8("Associa ad ogni numero la relativa scomposizione." _
                                    , 95, 18, 12, 4, True, "", 3)

                            p_ass_vert_l2_12(50, 130, 90, 150, 40, 300, 70, 24, {"2=", "20=", "200=", "350=", "305=", "530="}, {"5h+3da", "2h", "3h+5u", "2u", "2da", "3h+5da"}, {Color.Yellow}, {Color.Magenta})
                            ' "5h+3da" is 530, the sixth left label, and "2h" is 200, the third.
                            ' Continuing through the right labels gives 6, 3, 5, 1, 2, 4. If a
                            ' label is changed, its entry in both att_ass_l2 calls must change
                            ' with it.
                            att_ass_l2(6, 3, 5, 1, 2, 4)
                        End If
                    Case Is > 1
                        att_ass_l2(6, 3, 5, 1, 2, 4)
                End Select
        End Select
    End Sub

    Private Sub esercizio03()
        Select Case ne
            Case 1
                Select Case sotto_es
                    Case 1

                        Dim a As String, p As String
                        a = memorizza(, , , , , , , , , , , True) : p = memorizza(, , , , , , , , , , , , , True)
                        If a = "inizio" Then
                            p_cons8("Associa ad ogni scomposizione il relativo numero." _
                                    , 95, 18, 12, 6, True, "", 3)

                            p_ass_vert_l2_12(50, 130, 150, 90, 40, 300, 70, 24, {"3h+5da=", "3da+5u=", "3h+5u=", "6da+4u=", "6h+4u=", "6h+4da="}, {"35", "604", "305", "64", "640", "350"}, {Color.Yellow}, {Color.Magenta})
                            ' The left decompositions evaluate to 350, 35, 305, 64, 604 and 640.
                            ' The right labels 35, 604, 305, 64, 640 and 350 therefore sit at left
                            ' positions 2, 5, 3, 4, 6 and 1.
                            att_ass_l2(2, 5, 3, 4, 6, 1)
                        End If
                    Case Is > 1
                        att_ass_l2(2, 5, 3, 4, 6, 1)
                End Select
        End Select
    End Sub

    Private Sub esercizio04()
        Select Case ne
            Case 1
                Select Case sotto_es
                    Case 1

                        Dim a As String, p As String
                        a = memorizza(, , , , , , , , , , , True) : p = memorizza(, , , , , , , , , , , , , True)
                        If a = "inizio" Then
                            p_cons8("Scrivi il numero in cifre come nell'esempio." _
                                    , 90, 18, 12, 6, True, spieg_scrivi, 3)

                            ' Eight rows are drawn, and the first row is a solved example. Font
                            ' size is scaled by rsh.
                            p_t({35}, {400}, {"quindici=15", "centocinquanta=", "centocinque=", "trentasei=", "trecentosessanta=", "trecentosei=", "quattrocentoventi=", "quattrocentodue="}, calc_posx(60, 105, 8, 1), calc_posy(150, 50, 8, 1), {Color.Yellow}, {Color.Black}, {New Font("courier", 18 * rsh, FontStyle.Bold)})
                            ' Only rows 2 to 8 are checked, and each expected answer lines up by
                            ' position with the row index beside it. For example, "150" goes with
                            ' row 2, "centocinquanta=".
                            att_scrivi_tab_t_3({"150", "105", "36", "360", "306", "420", "402"}, {2, 3, 4, 5, 6, 7, 8}, tt, True)
                        End If
                    Case Is > 1
                        att_scrivi_tab_t_3({"150", "105", "36", "360", "306", "420", "402"}, {2, 3, 4, 5, 6, 7, 8}, tt, True)
                End Select
        End Select
    End Sub

    Private Sub esercizio05()
        Select Case ne
            Case 1
                Select Case sotto_es
                    Case 1

                        Dim a As String, p As String
                        a = memorizza(, , , , , , , , , , , True) : p = memorizza(, , , , , , , , , , , , , True)
                        If a = "inizio" Then
                            p_cons8("Scrivi il numero in lettere come nell'esempio." _
                                    , 90, 18, 12, 9, True, spieg_scrivi, 1)

                            ' Same layout as esercizio04, but the text runs the other way: the
                            ' first row, 24 = ventiquattro, is the example, and each remaining row
                            ' asks for a number in words.
                            p_t({35}, {400}, {"24=ventiquattro", "122=", "238=", "230=", "207=", "460=", "406=", "270="}, calc_posx(60, 105, 8, 1), calc_posy(150, 50, 8, 1), {Color.Yellow}, {Color.Black}, {New Font("Arial", 18 * rsh, FontStyle.Bold)})
                            ' The expected strings are whole Italian number words with no spaces.
                            ' For example, row 3, "238=", expects "duecentotrentotto".
                            att_scrivi_tab_t_3({"centoventidue", "duecentotrentotto", "duecentotrenta", "duecentosette", "quattrocentosessanta", "quattrocentosei", "duecentosettanta"}, {2, 3, 4, 5, 6, 7, 8}, tt, True)
                        End If
                    Case Is > 1
                        att_scrivi_tab_t_3({"centoventidue", "duecentotrentotto", "duecentotrenta", "duecentosette", "quattrocentosessanta", "quattrocentosei", "duecentosettanta"}, {2, 3, 4, 5, 6, 7, 8}, tt, True)
                End Select
        End Select
    End Sub

    Sub inizio()
        ' Decides by whether the f.rit control is visible. When it is hidden, the screen is set
        ' up. When it is shown, n_intervento is cleared and scarica_tutto runs before the current
        ' exercise is re-entered through ritorno.
        Select Case f.rit.Visible
            Case False
                ScreenSetup.p_schermo()
            Case True
                n_intervento = 0
                scarica_tutto()
                ritorno()
        End Select

    End Sub
    Sub prep_int()

        ' eserc(n) holds 3 for the first exercise, 1 for the next four and 0 for slots 6 to 12.
        ' These values line up with the number of ne cases each esercizio has.
        eserc(1) = 3
        eserc(2) = 1
        eserc(3) = 1
        eserc(4) = 1
        eserc(5) = 1
        eserc(6) = 0
        eserc(7) = 0
        eserc(8) = 0
        eserc(9) = 0
        eserc(10) = 0
        eserc(11) = 0
        eserc(12) = 0

        ' ult_eserc is set to 5, matching the last esercx case that has code in ritorno.
        ult_eserc = 5

        esercx = 1
        ne = 1
        sotto_es = 1
        sotto_sotto_es = 1
        numi = 0
        ScreenSetup.prep_intervento()
    End Sub

    Sub ritorno_int()
        ritorno()
    End Sub
    Private Sub ritorno()
        ' Shows how many exercises follow the current one. With ult_eserc = 5 and esercx = 1 the
        ' display reads 4, and on the last exercise it reads 0.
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
            Case 5
                esercizio05()
            ' Cases 6 to 12 have empty bodies, so these esercx values leave the screen unchanged
            ' apart from the counter.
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
