' Runs a short series of exercises on reading a survey of which car brands pupils' fathers own.
' prep_int sets the shared counters and flags. inizio or ritorno_int then reach ritorno, which
' picks the exercise routine from esercx. Each exercise routine acts only when ne = 1. With
' sotto_es = 1 it queries memorizza and, if that returns "inizio", writes the instructions, draws
' fixed tables with per-cell fonts and colours, and passes the expected answers with their cell
' numbers to an answer-table routine; with sotto_es above 1 it skips the drawing and passes the
' same answers again, so both copies must match.
Namespace MathExercises
Module int15
    ''' <summary>
    ''' Shows the III A table and four questions whose answers come from it: Fiat has 8, Peugeot 5,
    ''' the largest count is Fiat's 8 and the smallest is Alfa Romeo's 1.
    ''' </summary>
    Private Sub esercizio01()
        If ne = 1 Then                'Riporta i dati nella prima tabella
            If sotto_es = 1 Then
                ' The two memorizza calls set only the twelfth and the fourteenth optional
                ' argument respectively; only the first result is tested to decide whether the
                ' screen is built.
                Dim prec = memorizza(, , , , , , , , , , , True)
                Dim v = memorizza(, , , , , , , , , , , , , True)
                If prec = "inizio" Then
                    Dim testo = "La maestra di  III A ha chiesto ai suoi alunni quale marca di automobile possedessero i loro papà" &
                                " ed ha raccolto i dati in una tabella. " &
                                "Osservala bene e rispondi alle domande."
                    Dim co = spieg_scrivi
                    p_cons8(testo, 80, 14, 12, 1, True, co, 1)
                    ' In the colour arrays below, the first gives the two headers and the brand
                    ' cells c1 and the count cells c2, and the second gives the two headers c3 and
                    ' every other cell c4.
                    Dim c1 = Color.LightCyan, c2 = Color.Yellow, c3 = Color.DarkRed, c4 = Color.Black
                    ' One font per table cell, in cell order: 12 for the two headers, 16 for brand
                    ' cells and 20 for count cells, each scaled by rsh.
                    Dim tx1 = New Font("arial", 12 * rsh, FontStyle.Bold)
                    Dim tx2 = New Font("arial", 12 * rsh, FontStyle.Bold)
                    Dim tx3 = New Font("arial", 16 * rsh, FontStyle.Bold)
                    Dim tx4 = New Font("arial", 20 * rsh, FontStyle.Bold)
                    Dim tx5 = New Font("arial", 16 * rsh, FontStyle.Bold)
                    Dim tx6 = New Font("arial", 20 * rsh, FontStyle.Bold)
                    Dim tx7 = New Font("arial", 16 * rsh, FontStyle.Bold)
                    Dim tx8 = New Font("arial", 20 * rsh, FontStyle.Bold)
                    Dim tx9 = New Font("arial", 16 * rsh, FontStyle.Bold)
                    Dim tx10 = New Font("arial", 20 * rsh, FontStyle.Bold)
                    Dim tx11 = New Font("arial", 16 * rsh, FontStyle.Bold)
                    Dim tx12 = New Font("arial", 20 * rsh, FontStyle.Bold)
                    Dim l1 = {40}, l2 = {161}
                    ' The 6 and 2 match t1, which lists 6 rows of 2 cells row by row: the header
                    ' pair first, then each brand followed by its count.
                    Dim p1 = calc_posx(90, 160, 6, 2), p2 = calc_posy(100, 39, 6, 2)
                    Dim t1 = {"Marca      delle automobili", "Papà     che     la possiedono",
                              "Ford", "2", "Peugeot", "5", "Fiat", "8", "Renault", "3", "Alfa Romeo", "1"}
                    Dim tf1 = {tx1, tx2, tx3, tx4, tx5, tx6, tx7, tx8, tx9, tx10, tx11, tx12}
                    p_l2(l1, l2, t1, p1, p2, tf1, {2}, {1}, {c1, c1, c1, c2, c1, c2, c1, c2, c1, c2, c1, c2}, {c3, c3, c4, c4, c4, c4, c4, c4, c4, c4, c4, c4})
                    ' The order t11 to t44 fixes answer slots 1 to 4 in the answer call below.
                    Dim t11 = "Quanti papà possiedono una Fiat?                ", t22 = "Quanti papà possiedono una Peugeot?             ",
                        t33 = "Qual è la marca più diffusa in questa classe?   ", t44 = "Qual è la marca meno diffusa in questa classe?  "
                    ' l1, l2, p1 and p2 are reused with new values for the layout of the four
                    ' question rows.
                    l2 = {550} : l1 = {30} : p1 = calc_posx(1, 160, 4, 1) : p2 = calc_posy(400, 50, 4, 1)

                    p_t_7(l1, l2, p1, p2, {t11, t22, t33, t44}, 12, {Color.Yellow})
                    ' Slot n holds the answer to question n; for example slot 4 expects "Alfa
                    ' Romeo", the brand with the lowest count, 1.
                    att_scrivi_tab_t_3({"8", "5", "Fiat", "Alfa Romeo"}, {1, 2, 3, 4}, tt, True) '5 tabella di scrittura 
                End If
            ElseIf sotto_es > 1 Then
                ' On later sub-steps nothing is redrawn and only the answer list is passed again,
                ' so it must stay identical to the one above.
                att_scrivi_tab_t_3({"8", "5", "Fiat", "Alfa Romeo"}, {1, 2, 3, 4}, tt, True) '5 tabella di scrittura 
            End If
        End If
    End Sub
    ''' <summary>
    ''' Draws a III B table with blanks that the pupil fills from the figures given in the
    ''' instruction text.
    ''' </summary>
    Private Sub esercizio02()
        If ne = 1 Then
            If sotto_es = 1 Then
                Dim prec = memorizza(, , , , , , , , , , , True)
                Dim v = memorizza(, , , , , , , , , , , , , True)
                If prec = "inizio" Then
                    Dim testo = "Anche in III B hanno fatto la stessa indagine sulle automobili con questi risultati: " &
                            "Fiat=7,  Peugeot=4,  Alfa Romeo=3, Ford=5,  Renault=2 . " &
                            "Completa tu la tabella inserendo i dati che mancano. Scrivi nella cella dove vedi il cursore."
                    Dim co = spieg_scrivi : p_cons8(testo, 110, 14, 12, 1, True, co, 1)
                    Dim tx1 = New Font("arial", 12 * rsh, FontStyle.Bold)
                    Dim tx2 = New Font("arial", 12 * rsh, FontStyle.Bold)
                    Dim tx3 = New Font("arial", 16 * rsh, FontStyle.Bold)
                    Dim tx4 = New Font("arial", 20 * rsh, FontStyle.Bold)
                    Dim tx5 = New Font("arial", 16 * rsh, FontStyle.Bold)
                    Dim tx6 = New Font("arial", 20 * rsh, FontStyle.Bold)
                    Dim tx7 = New Font("arial", 16 * rsh, FontStyle.Bold)
                    Dim tx8 = New Font("arial", 20 * rsh, FontStyle.Bold)
                    Dim tx9 = New Font("arial", 16 * rsh, FontStyle.Bold)
                    Dim tx10 = New Font("arial", 20 * rsh, FontStyle.Bold)
                    Dim tx11 = New Font("arial", 16 * rsh, FontStyle.Bold)
                    Dim tx12 = New Font("arial", 20 * rsh, FontStyle.Bold)
                    Dim c1 = Color.LightCyan, c2 = Color.Yellow, c3 = Color.DarkRed, c4 = Color.Black
                    Dim l1 = {161}, l2 = {45}
                    Dim p1 = calc_posx(90, 160, 6, 2), p2 = calc_posy(180, 44, 6, 2)
                    ' Cells are numbered from 1 row by row: Fiat is 3-4, Peugeot 5-6, Alfa Romeo
                    ' 7-8, Ford 9-10, and the last row 11-12 is fully blank, so the pupil must
                    ' also type the brand.
                    Dim t1 = {"Marca delle automobili", "Papà che la possiedono", "Fiat", "", "Peugeot", "", "Alfa Romeo", "",
                                "Ford", "", "", ""}
                    p_t4(l2, l1, t1, p1, p2, {c1, c1, c1, c2, c1, c2, c1, c2, c1, c2, c1, c2}, {c3, c3, c4, c4, c4, c4, c4, c4, c4, c4, c4, c4},
                     {tx1, tx2, tx3, tx4, tx5, tx6, tx7, tx8, tx9, tx10, tx11, tx12})
                    ' Both loops run from 1 to UBound(p1) + 1, one pass per position in a
                    ' zero-based p1, so t4_t is expected to hold one control per cell starting at
                    ' index 1.
                    For a = 1 To UBound(p1) + 1
                        t4_t(a).autosize = False
                    Next
                    For a = 1 To UBound(p1) + 1
                        t4_t(a).multiline = True
                    Next
                    ' Traced against the text: cell 4 gets Fiat=7, cell 6 Peugeot=4, cell 8 Alfa
                    ' Romeo=3, cell 10 Ford=5, and cells 11 and 12 get Renault and 2.
                    att_scrivi_tab_t4_3({"7", "4", "3", "5", "Renault", "2"}, {4, 6, 8, 10, 11, 12}, True) '5 tabella di scrittura 
                End If
            ElseIf sotto_es > 1 Then
                att_scrivi_tab_t4_3({"7", "4", "3", "5", "Renault", "2"}, {4, 6, 8, 10, 11, 12}, True)
            End If
        End If
    End Sub
    ''' <summary>
    ''' The pupil reads a text placed by p_rtb and copies class names and pupil counts into a table
    ''' of 11 rows by 2 cells.
    ''' </summary>
    Private Sub esercizio03()
        If ne = 1 Then                'Riporta i dati nella prima tabella
            If sotto_es = 1 Then
                Dim prec = memorizza(, , , , , , , , , , , True)
                Dim v = memorizza(, , , , , , , , , , , , , True)
                If prec = "inizio" Then
                    Dim testo = "Leggi questo testo e poi riporta i dati in tabella scrivendo nelle caselle in cui appare il cursore."
                    Dim co = spieg_scrivi
                    p_cons8(testo, 80, 14, 12, 3, True, co, 1)
                    p_rtb(350, 260, 0, 120, Color.Yellow, "probl_13", "f.i.n.e.16")
                    Dim c1 = Color.LightCyan, c2 = Color.Yellow, c3 = Color.DarkRed, c4 = Color.Black
                    ' 22 fonts, one per cell: 14 for the two headers and 20 for the other cells.
                    Dim tx1 = New Font("arial", 14 * rsh, FontStyle.Bold)
                    Dim tx2 = New Font("arial", 14 * rsh, FontStyle.Bold)
                    Dim tx3 = New Font("arial", 20 * rsh, FontStyle.Bold)
                    Dim tx4 = New Font("arial", 20 * rsh, FontStyle.Bold)
                    Dim tx5 = New Font("arial", 20 * rsh, FontStyle.Bold)
                    Dim tx6 = New Font("arial", 20 * rsh, FontStyle.Bold)
                    Dim tx7 = New Font("arial", 20 * rsh, FontStyle.Bold)
                    Dim tx8 = New Font("arial", 20 * rsh, FontStyle.Bold)
                    Dim tx9 = New Font("arial", 20 * rsh, FontStyle.Bold)
                    Dim tx10 = New Font("arial", 20 * rsh, FontStyle.Bold)
                    Dim tx11 = New Font("arial", 20 * rsh, FontStyle.Bold)
                    Dim tx12 = New Font("arial", 20 * rsh, FontStyle.Bold)
                    Dim tx13 = New Font("arial", 20 * rsh, FontStyle.Bold)
                    Dim tx14 = New Font("arial", 20 * rsh, FontStyle.Bold)
                    Dim tx15 = New Font("arial", 20 * rsh, FontStyle.Bold)
                    Dim tx16 = New Font("arial", 20 * rsh, FontStyle.Bold)
                    Dim tx17 = New Font("arial", 20 * rsh, FontStyle.Bold)
                    Dim tx18 = New Font("arial", 20 * rsh, FontStyle.Bold)
                    Dim tx19 = New Font("arial", 20 * rsh, FontStyle.Bold)
                    Dim tx20 = New Font("arial", 20 * rsh, FontStyle.Bold)
                    Dim tx21 = New Font("arial", 20 * rsh, FontStyle.Bold)
                    Dim tx22 = New Font("arial", 20 * rsh, FontStyle.Bold)

                    Dim tf1 = {tx1, tx2, tx3, tx4, tx5, tx6, tx7, tx8, tx9, tx10, tx11, tx12, tx13, tx14, tx15, tx16, tx17, tx18, tx19, tx20, tx21, tx22}
                    ' Odd cells hold class names and even cells hold counts; only the labels in
                    ' cells 3, 5 and 7 are prefilled, and every count cell starts blank.
                    p_t4({40}, {145}, {"Classi", "N° di alunni", "1^A", "", "1^B", "", "2^A", "", "", "", "", "", "", "", "", "", "", "", "", "", "", ""},
                         calc_posx(260, 144, 11, 2), calc_posy(120, 39, 11, 2), {c1, c1, c2, c2, c2, c2, c2, c2, c2, c2, c2, c2, c2, c2, c2, c2, c2, c2, c2, c2, c2, c2}, {c3, c3, c4, c4, c4, c4, c4, c4, c4, c4, c4, c4, c4, c4, c4, c4, c4, c4, c4, c4, c4, c4}, tf1)
                    ' The first seven answers go to the odd cells 9-21 (class names 2^B to 5^B)
                    ' and the next ten to the even cells 4-22 (counts, from 17 for 1^A to 18 for
                    ' 5^B); both arrays have 17 entries and must stay paired.
                    att_scrivi_tab_t4_3({"2^B", "3^A", "3^B", "4^A", "4^B", "5^A", "5^B", "17", "19", "25", "24", "15", "16", "22", "21", "18", "18"}, {9, 11, 13, 15, 17, 19, 21, 4, 6, 8, 10, 12, 14, 16, 18, 20, 22}, True) '5 tabella di scrittura 
                End If
            ElseIf sotto_es > 1 Then
                ' Same 17 answer and cell pairs as in the first branch.
                att_scrivi_tab_t4_3({"2^B", "3^A", "3^B", "4^A", "4^B", "5^A", "5^B", "17", "19", "25", "24", "15", "16", "22", "21", "18", "18"}, {9, 11, 13, 15, 17, 19, 21, 4, 6, 8, 10,
                                    12, 14, 16, 18, 20, 22}, True) '5 tabella di scrittura 
            End If
        End If
    End Sub
    ''' <summary>
    ''' Shows the III A and III B tables side by side and asks for a merged table with one row per
    ''' brand and one count column per class.
    ''' </summary>
    Private Sub esercizio04()
        If ne = 1 Then
            If sotto_es = 1 Then
                Dim prec = memorizza(, , , , , , , , , , , True)
                Dim v = memorizza(, , , , , , , , , , , , , True)
                If prec = "inizio" Then
                    Dim testo = "La tabella in alto a sinistra riguarda l'indagine sulle automobili effettuata in  3^ A, mentre quella a destra riguarda l'indagine fatta in 3^ B. " &
                            "I risultati di queste due tabelle possono essere messi in una sola tabella in modo da poter essere più facilmente confrontati. " &
                            "Completa tu la tabella sottostante con i dati delle altre due tabelle. "
                    Dim co = spieg_scrivi : p_cons8(testo, 110, 12, 12, 1, True, co, 1)
                    Dim c1 = Color.LightCyan, c2 = Color.Yellow, c3 = Color.DarkRed, c4 = Color.Black
                    Dim tx1 = New Font("arial", 10 * rsh, FontStyle.Bold)
                    Dim tx2 = New Font("arial", 10 * rsh, FontStyle.Bold)
                    Dim tx3 = New Font("arial", 14 * rsh, FontStyle.Bold)
                    Dim tx4 = New Font("arial", 14 * rsh, FontStyle.Bold)
                    Dim tx5 = New Font("arial", 14 * rsh, FontStyle.Bold)
                    Dim tx6 = New Font("arial", 14 * rsh, FontStyle.Bold)
                    Dim tx7 = New Font("arial", 14 * rsh, FontStyle.Bold)
                    Dim tx8 = New Font("arial", 14 * rsh, FontStyle.Bold)
                    Dim tx9 = New Font("arial", 14 * rsh, FontStyle.Bold)
                    Dim tx10 = New Font("arial", 14 * rsh, FontStyle.Bold)
                    Dim tx11 = New Font("arial", 14 * rsh, FontStyle.Bold)
                    Dim tx12 = New Font("arial", 14 * rsh, FontStyle.Bold)
                    Dim l1 = {40}, l2 = {121}
                    ' The left table starts at x 5; the right one below starts at x 305 with the
                    ' same step, the same 6 by 2 shape and the same y values.
                    Dim p1 = calc_posx(5, 120, 6, 2), p2 = calc_posy(120, 39, 6, 2)
                    Dim t1 = {"Marca      delle automobili", "Papà     che     la possiedono",
                              "Ford", "2", "Peugeot", "5", "Fiat", "8", "Renault", "3", "Alfa Romeo", "1"}

                    p_l2(l1, l2, t1, p1, p2, {tx1, tx2, tx3, tx4, tx5, tx6, tx7, tx8, tx9, tx10, tx11, tx12}, {2}, {1}, {c1, c1, c1, c2, c1, c2, c1, c2, c1, c2, c1, c2}, {c3, c3, c4, c4, c4, c4, c4, c4, c4, c4, c4, c4})
                    tx1 = New Font("arial", 10 * rsh, FontStyle.Bold)
                    tx2 = New Font("arial", 10 * rsh, FontStyle.Bold)
                    tx3 = New Font("arial", 14 * rsh, FontStyle.Bold)
                    tx4 = New Font("arial", 14 * rsh, FontStyle.Bold)
                    tx5 = New Font("arial", 14 * rsh, FontStyle.Bold)
                    tx6 = New Font("arial", 14 * rsh, FontStyle.Bold)
                    tx7 = New Font("arial", 14 * rsh, FontStyle.Bold)
                    tx8 = New Font("arial", 14 * rsh, FontStyle.Bold)
                    tx9 = New Font("arial", 14 * rsh, FontStyle.Bold)
                    tx10 = New Font("arial", 14 * rsh, FontStyle.Bold)
                    tx11 = New Font("arial", 14 * rsh, FontStyle.Bold)
                    tx12 = New Font("arial", 14 * rsh, FontStyle.Bold)
                    l1 = {40}
                    l2 = {121}
                    p1 = calc_posx(305, 120, 6, 2)
                    p2 = calc_posy(120, 39, 6, 2)
                    t1 = {"Marca      delle automobili", "Papà     che     la possiedono",
                            "Ford", "5", "Peugeot", "4", "Fiat", "7", "Renault", "2", "Alfa Romeo", "3"}

                    p_l2(l1, l2, t1, p1, p2, {tx1, tx2, tx3, tx4, tx5, tx6, tx7, tx8, tx9, tx10, tx11, tx12}, {2}, {1}, {c1, c1, c1, c2, c1, c2, c1, c2, c1, c2, c1, c2}, {c3, c3, c4, c4, c4, c4, c4, c4, c4, c4, c4, c4})

                    tx1 = New Font("arial", 10 * rsh, FontStyle.Bold)
                    tx2 = New Font("arial", 10 * rsh, FontStyle.Bold)
                    ' In the merged table all three header cells use size 10 and the rest use 14,
                    ' so tx3 becomes 10 here, unlike in the two tables above.
                    tx3 = New Font("arial", 10 * rsh, FontStyle.Bold)
                    tx4 = New Font("arial", 14 * rsh, FontStyle.Bold)
                    tx5 = New Font("arial", 14 * rsh, FontStyle.Bold)
                    tx6 = New Font("arial", 14 * rsh, FontStyle.Bold)
                    tx7 = New Font("arial", 14 * rsh, FontStyle.Bold)
                    tx8 = New Font("arial", 14 * rsh, FontStyle.Bold)
                    tx9 = New Font("arial", 14 * rsh, FontStyle.Bold)
                    tx10 = New Font("arial", 14 * rsh, FontStyle.Bold)
                    tx11 = New Font("arial", 14 * rsh, FontStyle.Bold)
                    tx12 = New Font("arial", 14 * rsh, FontStyle.Bold)
                    Dim tx13 = New Font("arial", 14 * rsh, FontStyle.Bold)
                    Dim tx14 = New Font("arial", 14 * rsh, FontStyle.Bold)
                    Dim tx15 = New Font("arial", 14 * rsh, FontStyle.Bold)
                    Dim tx16 = New Font("arial", 14 * rsh, FontStyle.Bold)
                    Dim tx17 = New Font("arial", 14 * rsh, FontStyle.Bold)
                    Dim tx18 = New Font("arial", 14 * rsh, FontStyle.Bold)
                    Dim tf1 = {tx1, tx2, tx3, tx4, tx5, tx6, tx7, tx8, tx9, tx10, tx11, tx12, tx13, tx14, tx15, tx16, tx17, tx18}
                    ' c01 gives the header row and the brand column c1 and the count cells c2; c02
                    ' gives only the three header cells c3.
                    Dim c01 = {c1, c1, c1, c1, c2, c2, c1, c2, c2, c1, c2, c2, c1, c2, c2, c1, c2, c2}
                    Dim c02 = {c3, c3, c3, c4, c4, c4, c4, c4, c4, c4, c4, c4, c4, c4, c4, c4, c4, c4}
                    ' The merged grid is 6 rows of 3 cells (brand, III A count, III B count)
                    ' numbered 1-18: the Ford row, cells 4-6, is filled in as a model and the
                    ' Peugeot row has only its brand.
                    p_t4({31}, {121}, {"Marca", "N°  di  autom 3°A", "N° di autom. 3°B", "Ford", "2", "5", "Peugeot", "", "", "", "", "", "", "", "", "", "", ""},
                         calc_posx(90, 120, 6, 3), calc_posy(390, 30, 6, 3), c01, c02, tf1)
                    ' Brands go to cells 10, 13 and 16; III A counts go to 8, 11, 14 and 17
                    ' (Peugeot 5, Fiat 8, Renault 3, Alfa Romeo 1, from the left table); III B
                    ' counts go to 9, 12, 15 and 18 (4, 7, 2, 3, from the right table).
                    att_scrivi_tab_t4_3({"Fiat", "Renault", "Alfa Romeo", "5", "8", "3", "1", "4", "7", "2", "3"}, {10, 13, 16, 8, 11, 14, 17, 9, 12, 15, 18}, True) '5 tabella di scrittura 
                End If
            ElseIf sotto_es > 1 Then
                ' Same eleven answer and cell pairs as in the first branch.
                att_scrivi_tab_t4_3({"Fiat", "Renault", "Alfa Romeo", "5", "8", "3", "1", "4", "7", "2", "3"}, {10, 13, 16, 8, 11, 14, 17, 9, 12, 15, 18}, True) '5 tabella di scrittura 
            End If
        End If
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
    ''' <summary>
    ''' When MainForm.rit is hidden, only p_schermo runs. When it is visible, n_intervento is reset
    ''' to 0 before scarica_tutto, and ritorno then reruns the exercise for the current esercx. The
    ''' two conditions exclude each other, so exactly one branch runs.
    ''' </summary>
    Public Sub inizio()
        If MainForm.rit.Visible = False Then p_schermo() : Exit Sub
        If MainForm.rit.Visible = True Then
            n_intervento = 0
            scarica_tutto()
            ritorno()
            Exit Sub
        End If
    End Sub
    ''' <summary>
    ''' Enables exercises 1-4 in eserc and sets ult_eserc to 4. It puts esercx, ne, sotto_es and
    ''' sotto_sotto_es at 1 and numi at 0, so a later ritorno enters the sotto_es = 1 branch of
    ''' esercizio01. Only then does it call prep_intervento.
    ''' </summary>
    Public Sub prep_int()
        eserc(1) = 1 : eserc(2) = 1 : eserc(3) = 1 : eserc(4) = 1
        eserc(5) = 0 : eserc(6) = 0 : eserc(7) = 0 : eserc(8) = 0
        eserc(9) = 0 : eserc(10) = 0 : eserc(11) = 0 : eserc(12) = 0
        ult_eserc = 4 : esercx = 1 : ne = 1 : sotto_es = 1 : sotto_sotto_es = 1 : numi = 0
        prep_intervento()
    End Sub
    ''' <summary>
    ''' Public entry point that forwards to the private ritorno.
    ''' </summary>
    Public Sub ritorno_int()
        ritorno()
    End Sub
    Private Sub ritorno()
        ' Shows how many exercises remain after the current one: with ult_eserc 4 and esercx 1 it
        ' shows 3, and at esercx 4 it shows 0.
        MainForm.conta_es.text = ult_eserc - esercx
        ' Only values 1 to 4 call an exercise routine, matching the eserc flags set in prep_int;
        ' any other esercx changes nothing but the counter above.
        Select Case esercx
            Case = 1
                esercizio01()
            Case = 2
                esercizio02()
            Case = 3
                esercizio03()
            Case = 4
                esercizio04()
            Case = 5
                Exit Select
            Case = 6
                Exit Select
            Case = 7
                Exit Select
            Case = 8
                Exit Select
            Case = 9
                Exit Select
            Case = 10
                Exit Select
            Case = 11
                Exit Select
            Case = 12
        End Select
    End Sub
End Module
End Namespace
