' Runs seven two-stage addition exercises on the main form, chosen by esercx and stepped through
' the shared counters ne and sotto_es. prep_int fills eserc, resets the counters and calls
' prep_intervento. inizio either calls p_schermo or clears n_intervento and re-enters through
' ritorno, which dispatches on esercx to esercizio01–07. In each exercise, ne 1 lays out a prompt,
' images and answer labels and arms a check, and ne 2 reveals a label and accepts an addition
' written in either operand order. At sotto_es 1 the screen is built only when memorizza returns
' "inizio"; above 1 the same check is just armed again.
Namespace MathExercises
Module int11

    ''' <summary>
    ''' Exercise 1: ne 1 expects the total 13 in the GreenYellow label, and ne 2 expects 7+6=13 or
    ''' 6+7=13 in the white label. esercizio02–04 repeat this layout with other images and numbers.
    ''' </summary>
    Private Sub esercizio01()
        ' Values of ne other than 1 and 2 fall through with no action.
        Select Case ne
            Case 1

                ' sotto_es 1 builds the screen and 0 does nothing. Any value above 1 only re-arms
                ' the answer check on labels already on screen, so nothing is redrawn. Negative
                ' values match no case.
                Select Case sotto_es
                    Case 1
                        Dim sorgente, evento
                        ' The twelfth flag asks memorizza for a state string. sorgente is untyped, so the
                        ' comparison below is late bound, and a Nothing result compares as an
                        ' empty string and fails the test.
                        sorgente = memorizza(Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, True, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing)
                        evento = memorizza(Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, True, Nothing, Nothing, Nothing, Nothing, Nothing)

                        ' When the state is anything other than "inizio", step 1 changes neither
                        ' the screen nor the check.
                        If sorgente = "inizio" Then
                            Dim cons, spieg

                            '  Scrivi il testo più lungo
                            cons = "Quante foglie ci sono in tutto nell'insieme rettangolare? Scrivilo nel cartellino vuoto dove c'è il cursore."
                            spieg = "Dopo aver completato il cartellino, premere 'Invio'"
                            ' The numeric arguments are the same in the phase-1 prompts of 01, 02,
                            ' 04 and 05–07. esercizio03 passes 120 in place of 90.
                            p_cons8(cons, 90, 18, 12, 5, True, spieg, 3)


                            Dim bordo
                            ' New Integer(0) {} holds one element whose value is 0, because the
                            ' bound given is the upper index and not a length.
                            bordo = New Integer(0) {}
                            ' The single image goes at (50, 420). x2 and y2 are later rebound to
                            ' new arrays for the labels, so the arrays already passed to p_im2
                            ' keep these values.
                            Dim x2 As Integer() = {50}
                            Dim y2 As Integer() = {420}
                            ' coeff is an Integer array holding 1 here. In 05–07 it is a Double
                            ' array holding 0.5.
                            Dim coeff() As Integer = {1}
                            Dim imm
                            imm = New Integer() {131}

                            p_im2(x2, y2, imm, coeff, bordo)
                            Dim larg, alt, back_c
                            Dim dati, car
                            ' These arrays line up index by index, one entry per label. Entry 0 is
                            ' the GreenYellow label at (243, 393), 57 wide and 27 high. Entry 1 is
                            ' the white label at (200, 441), 150 wide and 45 high.
                            larg = New Integer() {57, 150}
                            alt = New Integer() {27, 45}
                            x2 = New Integer() {243, 200}
                            y2 = New Integer() {393, 441}
                            back_c = New Color() {Color.GreenYellow, Color.White}
                            ' Both labels start with empty text.
                            dati = New String() {"", ""}
                            car = New Integer() {14, 24}

                            ' p_t3_7 takes alt before larg, as in every call here. Label 1
                            ' (GreenYellow) holds the count. Label 2 (White) is the "etichetta
                            ' bianca" that the phase-2 text asks for.
                            p_t3_7(alt, larg, dati, x2, y2, back_c, car)

                            ' The white label stays hidden until ne 2 makes it visible. ne 2 does
                            ' not call p_t3_7, so it depends on the labels created here.
                            t3_t(2).Visible = False
                            ' Arms the ne 1 check with 13 as the only accepted value. The second
                            ' argument follows the label: 1 for this first label, and 2 in ne 2
                            ' for the white one, t3_t(2).
                            att_scrivi_etich_mult_t3_2(New Integer() {13}, 1)


                        End If

                    Case 0
                    Case Is > 1

                        ' The retry path passes the same data as the setup call. A change to the
                        ' expected answer must be made in both places.
                        att_scrivi_etich_mult_t3_2(New Integer() {13}, 1)

                End Select
            ' In ne 2 the labels from ne 1 are reused; only the prompt changes and the white label
            ' becomes visible.
            Case 2
                Select Case sotto_es
                    Case 1
                        Dim sorgente, evento
                        sorgente = memorizza(Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, True, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing)
                        evento = memorizza(Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, True, Nothing, Nothing, Nothing, Nothing, Nothing)
                        If sorgente = "inizio" Then

                            '  Scrivi il testo più lungo
                            Dim cons

                            ' The prompt quotes 13, so it must agree with the total accepted in ne
                            ' 1 and with the sums in the strings below.
                            cons = "Scrivi nell'etichetta bianca l'operazione che hai dovuto fare per trovare il risultato cioè il 13."
                            p_cons1(cons)
                            ' Reveals the white label that ne 1 hid.
                            t3_t(2).Visible = True

                            ' Both operand orders are accepted, 7 + 6 and 6 + 7, each equal to 13.
                            ' The strings are written without spaces.
                            att_scrivi_etich_mult_t3_2(New String() {"7+6=13", "6+7=13"}, 2)
                        End If


                    Case 0
                    Case Is > 1

                        ' Keep this list identical to the one in the setup call above.
                        att_scrivi_etich_mult_t3_2(New String() {"7+6=13", "6+7=13"}, 2)

                End Select

        End Select

    End Sub

    ''' <summary>
    ''' Same layout as esercizio01 with another image. The expected total is 15, and ne 2 accepts
    ''' 8+7=15 or 7+8=15.
    ''' </summary>
    Private Sub esercizio02()
        Select Case ne
            Case 1
                Select Case sotto_es
                    Case 1
                        Dim sorgente, evento
                        sorgente = memorizza(Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, True, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing)
                        evento = memorizza(Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, True, Nothing, Nothing, Nothing, Nothing, Nothing)
                        If sorgente = "inizio" Then
                            Dim cons, spieg

                            '  Scrivi il testo più lungo
                            cons = "Quanti fiori ci sono in tutto nell'insieme rettangolare? Scrivilo nel cartellino vuoto dove c'è il cursore."
                            spieg = "Dopo aver completato il cartellino, premere 'Invio'"
                            p_cons8(cons, 90, 18, 12, 5, True, spieg, 3)

                            Dim bordo
                            bordo = New Integer(0) {}
                            Dim x2 As Integer() = {50}
                            Dim y2 As Integer() = {420}
                            Dim coeff() As Integer = {1}
                            Dim imm
                            imm = New Integer() {132}

                            p_im2(x2, y2, imm, coeff, bordo)
                            Dim larg, alt, back_c
                            Dim dati, car
                            larg = New Integer() {57, 150}
                            alt = New Integer() {27, 45}
                            x2 = New Integer() {243, 200}
                            y2 = New Integer() {393, 441}
                            back_c = New Color() {Color.GreenYellow, Color.White}
                            dati = New String() {"", ""}
                            car = New Integer() {14, 24}

                            p_t3_7(alt, larg, dati, x2, y2, back_c, car)

                            t3_t(2).Visible = False
                            ' 15 is the sum 8 + 7 that ne 2 later asks for as an operation.
                            att_scrivi_etich_mult_t3_2(New Integer() {15}, 1)

                        End If

                    Case 0
                    Case Is > 1

                        ' Retry with the same value as the setup call; the two must match.
                        att_scrivi_etich_mult_t3_2(New Integer() {15}, 1)

                End Select
            Case 2
                Select Case sotto_es
                    Case 1
                        Dim sorgente, evento
                        sorgente = memorizza(Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, True, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing)
                        evento = memorizza(Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, True, Nothing, Nothing, Nothing, Nothing, Nothing)
                        If sorgente = "inizio" Then
                            Dim cons


                            '  Scrivi il testo più lungo
                            cons = "Scrivi nell'etichetta bianca l'operazione che hai dovuto fare per trovare il risultato cioè il 15."
                            ' p_cons1 takes only the prompt text, unlike p_cons8 in ne 1.
                            p_cons1(cons)
                            t3_t(2).Visible = True
                            ' 8 + 7 and 7 + 8 both give 15, the value accepted in ne 1.
                            att_scrivi_etich_mult_t3_2(New String() {"8+7=15", "7+8=15"}, 2)


                        End If

                    Case 0
                    Case Is > 1

                        ' Keep this list identical to the one in the setup call above.
                        att_scrivi_etich_mult_t3_2(New String() {"8+7=15", "7+8=15"}, 2)

                End Select

        End Select

    End Sub

    ''' <summary>
    ''' The prompt says the diagram shows a quantity label instead of drawn items. The expected
    ''' total is 80, and ne 2 accepts 50+30=80 or 30+50=80.
    ''' </summary>
    Private Sub esercizio03()
        Select Case ne
            Case 1
                Select Case sotto_es
                    Case 1
                        Dim sorgente, evento
                        sorgente = memorizza(Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, True, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing)
                        evento = memorizza(Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, True, Nothing, Nothing, Nothing, Nothing, Nothing)
                        If sorgente = "inizio" Then
                            Dim cons, spieg

                            '  Scrivi il testo più lungo
                            cons = "In questo diagramma non sono disegnati gli elementi ma c'è il cartellino che ne indica la quantità. Completa il cartellino vuoto e poi schiaccia 'Invio'."
                            spieg = "Dopo aver completato il cartellino, premere 'Invio'"
                            ' This prompt is longer than the others, and the second argument is
                            ' 120 instead of 90.
                            p_cons8(cons, 120, 18, 12, 5, True, spieg, 3)

                            Dim bordo
                            bordo = New Integer(0) {}
                            Dim x2 As Integer() = {50}
                            Dim y2 As Integer() = {420}
                            Dim coeff() As Integer = {1}
                            Dim imm
                            imm = New Integer() {133}

                            p_im2(x2, y2, imm, coeff, bordo)
                            Dim larg, alt, back_c
                            Dim dati, car
                            ' The white label is 200 wide here, against 150 in esercizio01 and 02.
                            ' The accepted operation strings here are longer.
                            larg = New Integer() {57, 200}
                            alt = New Integer() {27, 45}
                            x2 = New Integer() {243, 200}
                            y2 = New Integer() {393, 441}
                            back_c = New Color() {Color.GreenYellow, Color.White}
                            dati = New String() {"", ""}
                            car = New Integer() {14, 24}

                            p_t3_7(alt, larg, dati, x2, y2, back_c, car)

                            t3_t(2).Visible = False
                            ' 80 is 50 + 30, matching the operations accepted in ne 2.
                            att_scrivi_etich_mult_t3_2(New Integer() {80}, 1)

                        End If

                    Case 0
                    Case Is > 1

                        att_scrivi_etich_mult_t3_2(New Integer() {80}, 1)

                End Select


            Case 2
                Select Case sotto_es
                    Case 1
                        Dim sorgente, evento
                        sorgente = memorizza(Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, True, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing)
                        evento = memorizza(Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, True, Nothing, Nothing, Nothing, Nothing, Nothing)
                        If sorgente = "inizio" Then

                            '  Scrivi il testo più lungo
                            Dim cons

                            ' Unlike esercizio01 and 02, this prompt does not quote the result.
                            cons = "Scrivi nell'etichetta bianca l'operazione che hai dovuto fare per trovare il risultato."
                            p_cons1(cons)
                            t3_t(2).Visible = True
                            ' 50 + 30 and 30 + 50 both give 80, the value accepted in ne 1.
                            att_scrivi_etich_mult_t3_2(New String() {"50+30=80", "30+50=80"}, 2)

                        End If

                    Case 0
                    Case Is > 1

                        att_scrivi_etich_mult_t3_2(New String() {"50+30=80", "30+50=80"}, 2)

                End Select


        End Select

    End Sub

    ''' <summary>
    ''' Same as esercizio03 with another image. The total is 160, from 100 + 60, and the white label
    ''' is again 200 wide.
    ''' </summary>
    Private Sub esercizio04()
        Select Case ne
            Case 1
                Select Case sotto_es
                    Case 1
                        Dim sorgente, evento
                        sorgente = memorizza(Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, True, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing)
                        evento = memorizza(Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, True, Nothing, Nothing, Nothing, Nothing, Nothing)
                        If sorgente = "inizio" Then
                            Dim cons, spieg

                            '  Scrivi il testo più lungo
                            cons = "Completa il cartellino vuoto e poi schiaccia 'Invio'."
                            spieg = "Dopo aver completato il cartellino, premere 'Invio'"
                            p_cons8(cons, 90, 18, 12, 5, True, spieg, 3)

                            Dim bordo
                            bordo = New Integer(0) {}
                            Dim x2 As Integer() = {50}
                            Dim y2 As Integer() = {420}
                            Dim coeff() As Integer = {1}
                            Dim imm
                            imm = New Integer() {134}

                            p_im2(x2, y2, imm, coeff, bordo)
                            Dim larg, alt, back_c
                            Dim dati, car
                            larg = New Integer() {57, 200}
                            alt = New Integer() {27, 45}
                            x2 = New Integer() {243, 200}
                            y2 = New Integer() {393, 441}
                            back_c = New Color() {Color.GreenYellow, Color.White}
                            dati = New String() {"", ""}
                            car = New Integer() {14, 24}

                            p_t3_7(alt, larg, dati, x2, y2, back_c, car)

                            t3_t(2).Visible = False
                            ' 160 is 100 + 60, matching the operations accepted in ne 2.
                            att_scrivi_etich_mult_t3_2(New Integer() {160}, 1)

                        End If

                    Case 0
                    Case Is > 1

                        att_scrivi_etich_mult_t3_2(New Integer() {160}, 1)

                End Select


            Case 2
                Select Case sotto_es
                    Case 1
                        Dim sorgente, evento
                        sorgente = memorizza(Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, True, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing)
                        evento = memorizza(Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, True, Nothing, Nothing, Nothing, Nothing, Nothing)
                        If sorgente = "inizio" Then

                            '  Scrivi il testo più lungo
                            Dim cons

                            cons = "Scrivi nell'etichetta bianca l'operazione che hai dovuto fare per trovare il risultato."
                            p_cons1(cons)
                            t3_t(2).Visible = True
                            ' 100 + 60 and 60 + 100 both give 160.
                            att_scrivi_etich_mult_t3_2(New String() {"100+60=160", "60+100=160"}, 2)

                        End If

                    Case 0
                    Case Is > 1

                        ' Keep this list identical to the one in the setup call above.
                        att_scrivi_etich_mult_t3_2(New String() {"100+60=160", "60+100=160"}, 2)

                End Select


        End Select

    End Sub

    ''' <summary>
    ''' ne 1 shows a problem text and two diagrams side by side and arms a picture-choice check
    ''' through att_risposta_im. ne 2 asks for the operation 12+5=17 in the single white label.
    ''' </summary>
    Private Sub esercizio05()
        Select Case ne
            Case 1
                Select Case sotto_es
                    Case 1
                        Dim sorgente, evento
                        sorgente = memorizza(Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, True, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing)
                        evento = memorizza(Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, True, Nothing, Nothing, Nothing, Nothing, Nothing)
                        If sorgente = "inizio" Then
                            Dim cons, spieg

                            '  Scrivi il testo più lungo
                            cons = "Leggi il problema e poi scegli con un clic il diagramma che lo rappresenta esattamente."
                            spieg = "Fare clic sul giusto diagramma."
                            p_cons8(cons, 90, 18, 12, 5, True, spieg, 3)
                            ' p_rtb receives "probl_10" and "f.i.n.e.13". esercizio06 and 07 pass
                            ' the next names in both series, with the same position, size and
                            ' yellow background.
                            p_rtb(120, 560, 0, 80, Color.Yellow, "probl_10", "f.i.n.e.13")
                            Dim bordo
                            bordo = New Integer(0) {}
                            ' Two diagrams sit on the same row, y 420, at x 5 and x 300.
                            Dim x2 As Integer() = {5, 300}
                            Dim y2 As Integer() = {420, 420}
                            ' coeff is a Double here holding 0.5, where esercizio01–04 pass an
                            ' Integer 1.
                            Dim coeff() As Double = {0.5}
                            Dim imm
                            imm = New Integer() {135, 136}

                            p_im2(x2, y2, imm, coeff, bordo)
                            Dim larg, alt, back_c
                            Dim dati, car
                            ' Only one label is built here, the white one at (200, 441), 200 wide.
                            ' Because it is the only one, the code refers to it as t3_t(1).
                            larg = New Integer() {200}
                            alt = New Integer() {45}
                            x2 = New Integer() {200}
                            y2 = New Integer() {441}
                            back_c = New Color() {Color.White}
                            dati = New String() {""}
                            car = New Integer() {24}

                            p_t3_7(alt, larg, dati, x2, y2, back_c, car)

                            ' Hidden during the picture choice and shown again in ne 2.
                            t3_t(1).Visible = False


                            ' Arms the picture check with 1 as its first argument. The setup call
                            ' passes False and the retry below passes True as the second argument.
                            att_risposta_im(1, False)

                        End If

                    Case 0
                    Case Is > 1

                        ' Same first argument as the setup call. Change the two together.
                        att_risposta_im(1, True)

                End Select


            Case 2
                Select Case sotto_es
                    Case 1
                        Dim sorgente, evento
                        sorgente = memorizza(Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, True, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing)
                        evento = memorizza(Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, True, Nothing, Nothing, Nothing, Nothing, Nothing)
                        If sorgente = "inizio" Then

                            '  Scrivi il testo più lungo
                            Dim cons

                            cons = "Scrivi nell'etichetta bianca l'operazione che si deve fare per risolvere il problema."
                            p_cons1(cons)
                            ' Only esercizio05–07 clear t_spieg before the ne 2 prompt.
                            ' esercizio01–04 leave it as it is.
                            MainForm.t_spieg.Text = ""
                            t3_t(1).Visible = True
                            ' The label index is 1 because this exercise built a single label. 12
                            ' + 5 and 5 + 12 both give 17.
                            att_scrivi_etich_mult_t3_2(New String() {"12+5=17", "5+12=17"}, 1)
                        End If

                    Case 0
                    Case Is > 1


                        ' Keep this list identical to the one in the setup call above.
                        att_scrivi_etich_mult_t3_2(New String() {"12+5=17", "5+12=17"}, 1)

                End Select


        End Select

    End Sub

    ''' <summary>
    ''' Same as esercizio05 with "probl_11", "f.i.n.e.14" and images 137 and 138. ne 2 accepts
    ''' 15+6=21 or 6+15=21.
    ''' </summary>
    Private Sub esercizio06()
        Select Case ne
            Case 1
                Select Case sotto_es
                    Case 1
                        Dim sorgente, evento
                        sorgente = memorizza(Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, True, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing)
                        evento = memorizza(Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, True, Nothing, Nothing, Nothing, Nothing, Nothing)
                        If sorgente = "inizio" Then
                            Dim cons, spieg

                            '  Scrivi il testo più lungo
                            cons = "Leggi il problema e poi scegli con un clic il diagramma che lo rappresenta esattamente."
                            spieg = "Fare clic sul giusto diagramma."
                            p_cons8(cons, 90, 18, 12, 5, True, spieg, 3)
                            p_rtb(120, 560, 0, 80, Color.Yellow, "probl_11", "f.i.n.e.14")

                            Dim bordo
                            bordo = New Integer(0) {}
                            Dim x2 As Integer() = {5, 300}
                            Dim y2 As Integer() = {420, 420}
                            Dim coeff() As Double = {0.5}
                            Dim imm
                            imm = New Integer() {137, 138}

                            p_im2(x2, y2, imm, coeff, bordo)
                            Dim larg, alt, back_c
                            Dim dati, car
                            larg = New Integer() {200}
                            alt = New Integer() {45}
                            x2 = New Integer() {200}
                            y2 = New Integer() {441}
                            back_c = New Color() {Color.White}
                            dati = New String() {""}
                            car = New Integer() {24}

                            p_t3_7(alt, larg, dati, x2, y2, back_c, car)

                            t3_t(1).Visible = False
                            ' The first argument is 1, as in esercizio05.
                            att_risposta_im(1, False)

                        End If

                    Case 0
                    Case Is > 1

                        att_risposta_im(1, True)

                End Select
            Case 2
                Select Case sotto_es
                    Case 1
                        Dim sorgente, evento
                        sorgente = memorizza(Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, True, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing)
                        evento = memorizza(Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, True, Nothing, Nothing, Nothing, Nothing, Nothing)
                        If sorgente = "inizio" Then

                            '  Scrivi il testo più lungo
                            Dim cons

                            cons = "Scrivi nell'etichetta bianca l'operazione che si deve fare per risolvere il problema."
                            p_cons1(cons)
                            MainForm.t_spieg.Text = ""
                            t3_t(1).Visible = True
                            ' 15 + 6 and 6 + 15 both give 21. Label index 1, as there is a single
                            ' label.
                            att_scrivi_etich_mult_t3_2(New String() {"15+6=21", "6+15=21"}, 1)
                        End If

                    Case 0
                    Case Is > 1


                        att_scrivi_etich_mult_t3_2(New String() {"15+6=21", "6+15=21"}, 1)

                End Select


        End Select

    End Sub

    ''' <summary>
    ''' Same as esercizio05 and 06, but the picture check gets 2 as its first argument and the
    ''' images are listed as {140, 139}. ne 2 accepts 11+9=20 or 9+11=20.
    ''' </summary>
    Private Sub esercizio07()
        Select Case ne
            Case 1
                Select Case sotto_es
                    Case 1
                        Dim sorgente, evento
                        sorgente = memorizza(Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, True, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing)
                        evento = memorizza(Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, True, Nothing, Nothing, Nothing, Nothing, Nothing)
                        If sorgente = "inizio" Then
                            Dim cons, spieg

                            '  Scrivi il testo più lungo
                            cons = "Leggi il problema e poi scegli con un clic il diagramma che lo rappresenta esattamente."
                            spieg = "Fare clic sul giusto diagramma."
                            p_cons8(cons, 90, 18, 12, 5, True, spieg, 3)
                            p_rtb(120, 560, 0, 80, Color.Yellow, "probl_12", "f.i.n.e.15")

                            Dim bordo
                            bordo = New Integer(0) {}
                            Dim x2 As Integer() = {5, 300}
                            Dim y2 As Integer() = {420, 420}
                            Dim coeff() As Double = {0.5}
                            Dim imm
                            imm = New Integer() {140, 139}

                            p_im2(x2, y2, imm, coeff, bordo)
                            Dim larg, alt, back_c
                            Dim dati, car
                            larg = New Integer() {200}
                            alt = New Integer() {45}
                            x2 = New Integer() {200}
                            y2 = New Integer() {441}
                            back_c = New Color() {Color.White}
                            dati = New String() {""}
                            car = New Integer() {24}

                            p_t3_7(alt, larg, dati, x2, y2, back_c, car)

                            t3_t(1).Visible = False
                            ' The first argument is 2, where esercizio05 and 06 pass 1. Keep it in
                            ' step with the retry call below.
                            att_risposta_im(2, False)

                        End If

                    Case 0
                    Case Is > 1

                        ' Must match the first argument of the setup call above.
                        att_risposta_im(2, True)

                End Select
            Case 2
                Select Case sotto_es
                    Case 1
                        Dim sorgente, evento
                        sorgente = memorizza(Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, True, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing)
                        evento = memorizza(Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, True, Nothing, Nothing, Nothing, Nothing, Nothing)
                        If sorgente = "inizio" Then

                            '  Scrivi il testo più lungo
                            Dim cons

                            cons = "Scrivi nell'etichetta bianca l'operazione che si deve fare per risolvere il problema."
                            p_cons1(cons)
                            MainForm.t_spieg.Text = ""
                            t3_t(1).Visible = True
                            ' 11 + 9 and 9 + 11 both give 20.
                            att_scrivi_etich_mult_t3_2(New String() {"11+9=20", "9+11=20"}, 1)

                        End If

                    Case 0
                    Case Is > 1


                        att_scrivi_etich_mult_t3_2(New String() {"11+9=20", "9+11=20"}, 1)

                End Select


        End Select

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
    ''' Branches on MainForm.rit.Visible. When it is False, only p_schermo runs. When it is True,
    ''' n_intervento is set to 0 and scarica_tutto runs before ritorno re-enters the current
    ''' exercise with the counters unchanged.
    ''' </summary>
    Public Sub inizio()
        ' k is never changed after being set to True. So Case Not k matches Visible = False and
        ' Case k matches True, making this Select an If/Else.
        Dim k As Boolean = True
        Select Case MainForm.rit.Visible
            Case Not k
                p_schermo()
            Case k
                n_intervento = 0
                scarica_tutto()
                ritorno()
        End Select

    End Sub
    ''' <summary>
    ''' Sets every counter before calling prep_intervento last. With esercx, ne and sotto_es all at
    ''' 1, the first dispatch through ritorno lands in the step-1 setup of esercizio01.
    ''' </summary>
    Public Sub prep_int()

        ' eserc(1) to eserc(7) are 2, equal to the two ne stages that each of esercizio01–07
        ' handles.
        eserc(1) = 2
        eserc(2) = 2
        eserc(3) = 2
        eserc(4) = 2
        eserc(5) = 2
        eserc(6) = 2
        eserc(7) = 2
        eserc(8) = 0
        eserc(9) = 1
        eserc(10) = 1
        eserc(11) = 0
        eserc(12) = 0
        ' 7 is the last exercise that ritorno dispatches to a body with code.
        ult_eserc = 7
        esercx = 1
        ne = 1
        sotto_es = 1
        sotto_sotto_es = 1
        numi = 0
        prep_intervento()
    End Sub
    ''' <summary>
    ''' Public entry point to the private ritorno.
    ''' </summary>
    Public Sub ritorno_int()
        ritorno()
    End Sub
    Private Sub ritorno()
        ' With ult_eserc at 7, esercx 1 shows 6 and esercx 7 shows 0. The Integer result reaches
        ' Text through VB's implicit conversion to String.
        MainForm.conta_es.text = ult_eserc - esercx
        ' esercx 8 to 12 run nothing: 8 to 11 exit at once and 12 has no statements. Any value
        ' outside 1–12 matches no case.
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
