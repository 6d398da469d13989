' Runs one activity of four length-unit exercises, chosen by the shared index esercx. prep_int
' fills the eserc flags, sets the counters to their starting values and hands over to
' prep_intervento. ritorno is the dispatcher: it shows how many exercises remain and calls the
' exercise numbered esercx. Each exercise draws its screen and registers its expected answers only
' when ne and sotto_es are 1 and memorizza returns "inizio". On later passes with sotto_es above 1
' it only registers the answers again, so both places must keep the same answer array.
Namespace mat3_1
Module int60
    ''' <summary>
    ''' Each entry of the answer array gives, for one right-column word, the left-column number it
    ''' pairs with. For example "metro" pairs with 4, because mm, cm and dm come before it. The
    ''' colours group metro alone, mm, cm and dm together, and dam, hm and km together.
    ''' </summary>
    Private Sub esercizio01() ' Ordina unità misure decimali da piccola a grande
        Select Case ne
            Case 1
                Select Case sotto_es
                    Case 1
                        Select Case memorizza(ware:=True)
                            Case "inizio"
                                scarica_es()
                                Dim scrivi = "Metti in ordine queste unità di misura dalla più piccola alla più grande."
                                Dim spieg As Object = spieg_ass_vert_l2_12
                                Call p_cons8(scrivi, 90, 18, 10, 1, True, spieg, 2)
                                Dim Clin = Color.Magenta
                                Dim Cgen = Color.GreenYellow
                                Dim Ccub = Color.Green
                                Call p_ass_vert_l2_12(10, 120, 50, 200, 35, 300, 60, 20, {"1", "2", "3", "4", "5", "6", "7"}, {"metro", "millimetro", "centimetro", "chilometro", "decimetro", "decametro", "ettometro"}, {Color.Yellow}, {Clin, Cgen, Cgen, Ccub, Cgen, Ccub, Ccub})
                                Call att_ass_l2({4, 1, 2, 7, 3, 5, 6})
                                Exit Sub
                        End Select
                    ' Later sub-steps skip drawing and only re-register the key, which must match
                    ' the one above.
                    Case Is > 1
                        Call att_ass_l2({4, 1, 2, 7, 3, 5, 6})
                        Exit Sub
                End Select
        End Select
    End Sub
    ''' <summary>
    ''' The key holds the size rank of each symbol as listed. For example "hm" is 6th and "cm" is
    ''' 2nd in the order mm, cm, dm, m, dam, hm, km.
    ''' </summary>
    Private Sub esercizio02() ' Ordina simboli unità misure decimali da piccolo a grande
        Select Case ne
            Case 1
                Select Case sotto_es
                    Case 1
                        Select Case memorizza(ware:=True)
                            Case "inizio"
                                scarica_es()
                                Dim scrivi = "Metti in ordine questi simboli delle unità di misura dal più piccolo al più grande."
                                Dim spieg As Object = spieg_ass_vert_l2_12
                                Call p_cons8(scrivi, 90, 18, 10, 1, True, spieg, 2)
                                Dim Clin = Color.Magenta
                                Dim Cgen = Color.GreenYellow
                                Dim Ccub = Color.Green
                                Call p_ass_vert_l2_12(10, 120, 50, 100, 35, 200, 60, 20, {"1", "2", "3", "4", "5", "6", "7"}, {"hm", "mm", "dm", "m", "dam", "cm", "km"}, {Color.Yellow}, {Ccub, Cgen, Cgen, Clin, Ccub, Cgen, Ccub})
                                Call att_ass_l2({6, 1, 3, 4, 5, 2, 7})
                                Exit Sub
                        End Select
                    Case Is > 1
                        Call att_ass_l2({6, 1, 3, 4, 5, 2, 7})
                        Exit Sub
                End Select
        End Select
    End Sub
    ''' <summary>
    ''' The key is read per measure. "1 dm" (1st) pairs with item 3, the chalk, and "1 mm" (5th)
    ''' pairs with item 4, the gnat.
    ''' </summary>
    Private Sub esercizio03() ' Ordina unità misure decimali di lunghezza cose
        Select Case ne
            Case 1
                Select Case sotto_es
                    Case 1
                        Select Case memorizza(ware:=True)
                            Case "inizio"
                                scarica_es()
                                Dim scrivi = "Qual è la lunghezza di queste cose? Associa ad ognuna di esse la misura che più si adatta."
                                Dim spieg As Object = spieg_ass_vert_l2_12
                                Call p_cons8(scrivi, 90, 18, 10, 1, True, spieg, 2)
                                Dim Clin = Color.Magenta
                                Dim Cgen = Color.GreenYellow
                                Dim Ccub = Color.Green
                                Call p_ass_vert_l2_12(10, 120, 270, 100, 30, 430, 60, 16, {"lungo viale di una città", "unghia", "gessetto per lavagna", "moscerino", "tavolo", "aula scolastica", "campo sportivo"}, {"1 dm", "1 cm", "1 km", "1 dam", "1 mm", "1 m", "1 hm"}, {Color.Yellow}, {Cgen, Cgen, Ccub, Ccub, Cgen, Clin, Ccub})
                                Call att_ass_l2({3, 2, 1, 6, 4, 5, 7})
                                Exit Sub
                        End Select
                    Case Is > 1
                        Call att_ass_l2({3, 2, 1, 6, 4, 5, 7})
                        Exit Sub
                End Select
        End Select
    End Sub
    ''' <summary>
    ''' Builds 18 labels laid out as 6 rows of 3, using the shared size and position arrays. Answers
    ''' are 1-based indexes into scritte. Row 2 is 8 mm, 12 mm and 1 cm, so the answer is 5 (12 mm).
    ''' Row 6 is 1 km, 2000 m and 8000 m, so the answer is 18.
    ''' </summary>
    Private Sub esercizio04() ' Indica la misura maggiore in questa riga di misure con correzione automatica
        Select Case ne
            Case 1
                Select Case sotto_es
                    Case 1
                        Select Case memorizza(ware:=True)
                            Case "inizio"
                                Dim scrivi = "Su ognuna di queste righe ci sono 3 misure di lunghezza. Indica per ogni riga la maggiore delle 3 misure."
                                Call p_cons8(scrivi, 110, 18, 10, 7, True, "", 2)
                                Dim larg = {100}
                                Dim alt = {40}
                                Dim posx = calc_posx(70, 120, 6, 3)
                                Dim posy = calc_posy(150, 70, 6, 3)
                                Dim scritte = {"9 mm", "5 mm", "1 cm", "8 mm", "12 mm", "1 cm", "2 cm", "8 mm", "17 mm", "7 hm", "8 hm", "1 km", "9 hm", "12 hm", "1 km", "1 km", "2000 m", "8000 m"}
                                ' The count 18 must equal the length of scritte and the 6×3 grid
                                ' used by calc_posx and calc_posy.
                                Call p_c_6(alt, larg, posx, posy, 18, scritte)
                                Call att_risposte_c({3, 5, 7, 12, 14, 18}, True)
                                Exit Sub
                        End Select
                    Case Is > 1
                        Call att_risposte_c({3, 5, 7, 12, 14, 18}, True)
                        Exit Sub
                End Select
        End Select
    End Sub
    ''' <summary>
    ''' Slots five to twelve have empty bodies, and prep_int sets eserc to 0 for each of them.
    ''' </summary>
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
    ''' <summary>
    ''' The visibility of f.rit picks the path. If it is hidden, p_schermo runs. If it is shown,
    ''' n_intervento is cleared and scarica_tutto runs before ritorno re-enters the current
    ''' exercise.
    ''' </summary>
    Public Sub inizio() ' Inizio del programma e richiamo programma principale
        If f.rit.Visible = False Then
            Call p_schermo()
        ElseIf f.rit.Visible = True Then
            n_intervento = 0
            Call scarica_tutto()
            ritorno()
        End If
    End Sub
    Public Sub prep_int() ' Dati per il pc e preparazione programma principale prima dell'inizio
        ' Only slots 1 to 4 are enabled, which matches ult_eserc = 4 below.
        eserc(1) = 1 ' 1 = sì     0 = no     Stato attività programma: zero = bloccato; uno = da fare; due = fatto;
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
        ' ult_eserc must equal the highest enabled exercise, because ritorno uses it to show how
        ' many remain.
        ult_eserc = 4
        esercx = 1
        ' ne, sotto_es and sotto_sotto_es start at 1, so the first call to an exercise takes its
        ' drawing branch.
        ne = 1
        sotto_es = 1
        sotto_sotto_es = 1
        numi = 0
        Call prep_intervento() ' Passaggio al programma principale prima dell'inizio
    End Sub
    Public Sub ritorno_int() ' Si capita qui al ritorno dal programma principale
        Call ritorno()
    End Sub
    Private Sub ritorno() ' Si capita qui per andare al programma principale
        ' Shows the remaining count. For example, at esercx = 1 it shows 4 − 1 = 3, and at the
        ' last exercise it shows 0.
        f.conta_es.text = ult_eserc - esercx
        ' An esercx outside 1 to 12 matches no case, so nothing is called.
        Select Case esercx ' Selezione attività / esercizio
            Case 1 : Call esercizio01() ' Ordina unità misure decimali da piccola a grande
            Case 2 : Call esercizio02() ' Ordina simboli delle unità di misura dalla più piccola alla più grande
            Case 3 : Call esercizio03() ' Qual è la lunghezza di queste cose? Associa la misura che più si adatta
            Case 4 : Call esercizio04() ' Indica la misura maggiore in questa riga di misure con correzione automatica
            Case 5 : Call esercizio05()
            Case 6 : Call esercizio06()
            Case 7 : Call esercizio07()
            Case 8 : Call esercizio08()
            Case 9 : Call esercizio09()
            Case 10 : Call esercizio10()
            Case 11 : Call esercizio11()
            Case 12 : Call esercizio12()
        End Select
    End Sub

End Module
End Namespace
