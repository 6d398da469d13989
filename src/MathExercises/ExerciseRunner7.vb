' Runs a fixed series of seven Italian-language exercises on length units (metre, decimetre,
' centimetre). Each exercise draws its instructions, pictures and prompts, then passes the
' expected answers to an att_ routine. prep_int fills the per-exercise step counts in eserc,
' resets the position counters and hands over to prep_intervento. inizio and ritorno_int both end
' in ritorno, which writes the remaining-exercise count and dispatches on esercx. Inside each
' exercise the outer Select branches on ne and the inner one on sotto_es; because the answer data
' is written once per sotto_es branch, both copies must be edited together.
Imports System.Threading
Namespace MathExercises
Module int19
    ''' <summary>
    ''' Exercise 01 has a single ne step with three fill-in prompts, asking for the base unit of
    ''' length and the units ten and a hundred times smaller. The expected words are metro,
    ''' decimetro and centimetro, given in the same order as the prompts.
    ''' </summary>
    Private Sub esercizio01()
        Select Case ne
            Case 1
                Select Case sotto_es
                    Case 1
                        ' The two memorizza calls differ only in which optional argument is True,
                        ' the twelfth in the first call and the fourteenth in the second. Only the
                        ' first result, e1, steers the branch below; the same pair opens every
                        ' sotto_es 1 branch in this module.
                        Dim e1 = memorizza(, , , , , , , , , , , True)
                        Dim e2 = memorizza(, , , , , , , , , , , , , True)
                        ' The screen is built and the answers are registered only when e1 equals
                        ' "inizio". For any other result this sotto_es 1 branch does nothing at
                        ' all.
                        If e1 = "inizio" Then
                            Dim scr = "Leggi attentamente il testo, osserva il disegno e poi completa le frasi dei cartellini."
                            Dim t = spieg_scrivi_tab_mezzo_t_6
                            ' The final argument of p_cons8 varies between exercises: 3 here, 1 in
                            ' exercise 02 and 2 in exercise 03. The t argument comes from
                            ' spieg_scrivi_tab_mezzo_t_6 in exercises 01 and 02, is an empty
                            ' string in exercise 03, and is a fixed hint about pressing 'Invio'
                            ' from exercise 04 on.
                            p_cons8(scr, 80, 16, 12, 9, True, t, 3)

                            ' Among the seven exercises, only exercise 01 calls p_rtb. It passes
                            ' two string keys and a GreenYellow colour.
                            p_rtb(280, 560, 0, 80, Color.GreenYellow, "probl_22", "f.i.n.e.25")

                            ' p_im2 takes parallel arrays, so index i of x, y, imm and coeff all
                            ' describe the same picture. In every exercise these four arrays have
                            ' equal lengths, and bordo keeps a single entry left at its default of
                            ' zero.
                            Dim bordo(0) As Integer
                            Dim x(0) As Integer, y(0) As Integer
                            x(0) = 1
                            y(0) = 450
                            Dim coeff(0) As Double
                            coeff(0) = 0.8
                            Dim imm(0) As Integer
                            ' Picture 147 is also used by exercise 02, with the same x and scale
                            ' but a y of 200 instead of 450.
                            imm(0) = 147

                            p_im2(x, y, imm, coeff, bordo)

                            Dim a1 As String = "L'unità di misura fondamentale delle lunghezze è il ..."
                            Dim a2 As String = "L'unità di misura dieci volte più piccola del metro è il ..."
                            Dim a3 As String = "L'unità di misura cento volte più piccola del metro è il ..."

                            ' In this p_t call, alt, larg, back_c, fore_c and font hold one entry
                            ' each, while te, x and y hold one entry per prompt. Every p_t call in
                            ' the module builds its arrays this way.
                            Dim alt(0) As Integer
                            Dim larg(0) As Integer
                            Dim back_c(0) As Color
                            Dim font(0) As Object
                            Dim fore_c(0) As Color
                            fore_c(0) = Color.Black

                            ' The font size is 12 multiplied by rsh, so the rendered size changes
                            ' with whatever rsh holds at the time of the call.
                            font(0) = New Font("Arial", 12 * rsh, FontStyle.Bold)
                            larg(0) = 550
                            alt(0) = 25
                            ' x and y, which held the single picture position, are replaced here
                            ' by the arrays from calc_posx and calc_posy. The third argument, 3,
                            ' equals the number of prompts in te. The other exercises pass 7, 8,
                            ' 4, 4, 4 and 5, each in step with its own prompt count.
                            x = calc_posx(1, 68, 3, 1)
                            y = calc_posy(470, 30, 3, 1)
                            back_c(0) = Color.Yellow
                            ' te is typed Object() rather than String() so that the same variable
                            ' can later be pointed at the String() of answers.
                            Dim te(2) As Object
                            te(0) = a1
                            te(1) = a2
                            te(2) = a3

                            p_t(alt, larg, te, x, y, back_c, fore_c, font)

                            ' te is reused for the answers. A String() can be stored in the
                            ' Object() variable through array covariance. The order must follow
                            ' the prompts a1 to a3: metre, then decimetre, then centimetre.
                            te = New String() {"metro", "decimetro", "centimetro"}
                            ' nr, sep and nce each have three entries, one per answer, and must
                            ' keep the same length as te. Each prompt ends in three dots, while
                            ' nce holds 2 and sep holds "." for every entry.
                            Dim nr As Object = {1, 2, 3}
                            Dim sep As Object = {".", ".", "."}
                            Dim nce As Object = {2, 2, 2}
                            ' tt is passed through unchanged. The trailing flag is True in every
                            ' att_scrivi_tab_mezzo_t_6 call in this module.
                            att_scrivi_tab_mezzo_t_6(te, nr, tt, sep, nce, True)


                        End If

                    ' Any sotto_es above 1 skips all drawing and only rebuilds the same three
                    ' answers, numbers, separators and counts as the first pass. The two lists
                    ' must stay identical. Here te is declared As String directly, because no
                    ' prompt text is stored in it first.
                    Case Is > 1

                        Dim te(2) As String
                        te(0) = "metro"
                        te(1) = "decimetro"
                        te(2) = "centimetro"
                        Dim nr As Object = {1, 2, 3}
                        Dim sep As Object = {".", ".", "."}
                        Dim nce As Object = {2, 2, 2}
                        att_scrivi_tab_mezzo_t_6(te, nr, tt, sep, nce, True)


                End Select
        End Select
    End Sub
    ''' <summary>
    ''' Exercise 02 has one ne step with seven prompts. The first three ask how many smaller units
    ''' make a larger one, with the choice 10 or 100. The last four compare an object with a unit,
    ''' with the choice meno or più. Each answer must be one of the two words shown in brackets in
    ''' its own prompt.
    ''' </summary>
    Private Sub esercizio02()

        Select Case ne
            Case 1
                Select Case sotto_es
                    Case 1
                        Dim e1 = memorizza(, , , , , , , , , , , True)
                        Dim e2 = memorizza(, , , , , , , , , , , , , True)
                        If e1 = "inizio" Then
                            Dim scr = "Osserva il disegno e completa le frasi dei cartellini inserendo una delle due parole scritte a fianco di ogni frase."
                            Dim t = spieg_scrivi_tab_mezzo_t_6
                            ' Here p_cons8 gets 8 instead of 9 as its fourth argument and 1 as its
                            ' last, compared with exercise 01.
                            p_cons8(scr, 80, 16, 12, 8, True, t, 1)
                            Dim bordo(0) As Integer
                            Dim x(0) As Integer, y(0) As Integer
                            x(0) = 1
                            ' The same picture 147 sits higher here, at y 200, and the prompts
                            ' start at y 300.
                            y(0) = 200
                            Dim coeff(0) As Double
                            coeff(0) = 0.8
                            Dim imm(0) As Integer
                            imm(0) = 147

                            p_im2(x, y, imm, coeff, bordo)
                            ' Each prompt has a blank of seven dots, followed by the rest of the
                            ' sentence and the two allowed choices in brackets.
                            Dim a1 As String = "Per fare un metro ci vogliono ....... decimetri.(10 - 100)"
                            Dim a2 As String = "Per fare un decimetro ci vogliono ....... centimetri.(10 - 100)"
                            Dim a3 As String = "Per fare un metro ci vogliono ....... centimetri.(10 - 100)"

                            Dim a4 As String = "la matita misura ....... di un metro.(meno - più)"
                            Dim a5 As String = "la matita misura ....... di un decimetro.(meno - più)"
                            Dim a6 As String = "la gomma misura ....... di un decimetro.(meno - più)"
                            Dim a7 As String = "la gomma misura ....... di un centimetro.(meno - più)"
                            Dim fore_c(0) As Color
                            fore_c(0) = Color.Black
                            Dim font(0) As Object
                            font(0) = New Font("Arial", 14 * rsh, FontStyle.Bold)
                            Dim larg(0) As Integer
                            larg(0) = 550
                            Dim alt(0) As Integer
                            alt(0) = 30
                            x = calc_posx(1, 68, 7, 1)
                            ' The prompts start at 300 with a spacing argument of 40, while each
                            ' prompt is given a height of 30 through alt.
                            y = calc_posy(300, 40, 7, 1)
                            Dim back_c(0) As Color
                            back_c(0) = Color.Yellow
                            Dim te(6) As Object
                            te(0) = a1
                            te(1) = a2
                            te(2) = a3
                            te(3) = a4
                            te(4) = a5
                            te(5) = a6
                            te(6) = a7
                            p_t(alt, larg, te, x, y, back_c, fore_c, font)

                            ' The answers follow the prompts a1 to a7 in order. For example, a3
                            ' asks how many centimetres make a metre, so the third entry is "100".
                            ' a6 asks whether the eraser measures more or less than a decimetre,
                            ' and its entry is "meno".
                            te = New String() {"10", "10", "100", "meno", "più", "meno", "più"}

                            Dim nr As Object = {1, 2, 3, 4, 5, 6, 7}
                            ' t1 to t7 repeat, character for character, the text that follows the
                            ' dots in a1 to a7. For example, a1 ends with " decimetri.(10 - 100)",
                            ' which is t1. Changing a prompt means changing its tail here and in
                            ' the later-pass branch as well.
                            Dim t1 = " decimetri.(10 - 100)"
                            Dim t2 = " centimetri.(10 - 100)"
                            Dim t3 = " centimetri.(10 - 100)"
                            Dim t4 = " di un metro.(meno - più)"
                            Dim t5 = " di un decimetro.(meno - più)"
                            Dim t6 = " di un decimetro.(meno - più)"
                            Dim t7 = " di un centimetro.(meno - più)"
                            Dim sep As String() = {t1, t2, t3, t4, t5, t6, t7}
                            ' Every prompt holds exactly seven dots, and nce holds 7 for each of
                            ' the seven answers.
                            Dim nce As Object = {7, 7, 7, 7, 7, 7, 7}
                            att_scrivi_tab_mezzo_t_6(te, nr, tt, sep, nce, True)

                        End If

                    ' This is the later-pass copy of the exercise 02 answer data; keep it equal to
                    ' the lists built in the first-pass branch.
                    Case Is > 1
                        Dim t1 = " decimetri.(10 - 100)"
                        Dim t2 = " centimetri.(10 - 100)"
                        Dim t3 = " centimetri.(10 - 100)"
                        Dim t4 = " di un metro.(meno - più)"
                        Dim t5 = " di un decimetro.(meno - più)"
                        Dim t6 = " di un decimetro.(meno - più)"
                        Dim t7 = " di un centimetro.(meno - più)"
                        Dim te(6) As String
                        te(0) = "10"
                        te(1) = "10"
                        te(2) = "100"
                        te(3) = "meno"
                        te(4) = "più"
                        te(5) = "meno"
                        te(6) = "più"

                        Dim nr As Object = {1, 2, 3, 4, 5, 6, 7}
                        Dim sep As String() = {t1, t2, t3, t4, t5, t6, t7}
                        Dim nce As Object = {7, 7, 7, 7, 7, 7, 7}
                        att_scrivi_tab_mezzo_t_6(te, nr, tt, sep, nce, True)


                End Select
        End Select

    End Sub
    ''' <summary>
    ''' Exercise 03 has one ne step. It shows eight statements, each claiming that an object's
    ''' length or height exceeds one metre, over a picture of reference sticks. It then hands a
    ''' fixed set of three statement indices to att_risposte_c.
    ''' </summary>
    Private Sub esercizio03()
        Select Case ne
            Case 1
                Select Case sotto_es
                    Case 1
                        Dim e1 = memorizza(, , , , , , , , , , , True)
                        Dim e2 = memorizza(, , , , , , , , , , , , , True)
                        If e1 = "inizio" Then
                            Dim scr = "I 3 listelli graduati che vedi nell'immagine sono lunghi esattamente un metro e servono per aiutarti a confrontare le misure degli altri oggetti. Clicca solo i pulsanti che indicano il vero."
                            ' Unlike exercises 01 and 02, this exercise passes an empty string as
                            ' t to p_cons8.
                            Dim t = ""
                            p_cons8(scr, 110, 16, 12, 9, True, t, 2)
                            Dim bordo(0) As Integer
                            Dim x(0) As Integer, y(0) As Integer
                            x(0) = 1
                            y(0) = 340
                            Dim coeff(0) As Double
                            ' Picture 148 is drawn at scale 1.2, larger than the 0.8 used for
                            ' picture 147 in the first two exercises.
                            coeff(0) = 1.2
                            Dim imm(0) As Integer
                            imm(0) = 148

                            p_im2(x, y, imm, coeff, bordo)

                            ' p_c takes a single colorito entry and no separate fore-colour array,
                            ' unlike p_t. The statements are laid out with calc_posx(100, 280, 8,
                            ' 1), giving eight positions.
                            Dim colorito(0) As Color
                            colorito(0) = Color.DarkGray
                            Dim font(0) As Object
                            font(0) = New Font("arial", 12 * rsh, FontStyle.Bold)
                            Dim larg(0) As Integer
                            larg(0) = 350
                            Dim alt(0) As Integer
                            alt(0) = 30
                            ' The 8 passed here matches the eight statements te(0) to te(7).
                            x = calc_posx(100, 280, 8, 1)
                            y = calc_posy(350, 30, 8, 1)
                            Dim te(7) As String
                            te(0) = "Lunghezza della cattedra è maggiore di un metro"
                            te(1) = "Altezza della cattedra è maggiore di un metro"
                            te(2) = "Altezza del leggìo è maggiore di un metro"
                            te(3) = "Lunghezza del banco è maggiore di un metro"
                            te(4) = "Altezza del banco è maggiore di un metro"
                            te(5) = "Altezza dell'uomo è maggiore di un metro"
                            te(6) = "Altezza del sassofono è maggiore di un metro"
                            te(7) = "Altezza del computer è maggiore di un metro"

                            p_c(alt, larg, te, x, y, colorito, font)
                            ' ci holds 1, 3 and 6, three of the eight statements, and is passed
                            ' with False. The later-pass branch rebuilds exactly the same values,
                            ' so the two lists must be changed together.
                            Dim ci(2) As Integer
                            ci(0) = 1
                            ci(1) = 3
                            ci(2) = 6
                            att_risposte_c(ci, False)
                        End If

                    Case Is > 1
                        Dim ci(2) As Integer
                        ci(0) = 1
                        ci(1) = 3
                        ci(2) = 6
                        att_risposte_c(ci, False)

                End Select
        End Select
    End Sub
    ''' <summary>
    ''' Exercise 04 has four ne steps, one per prompt. Step k works on tt(k) with its own expected
    ''' number of decimetres: 5, 6, 3 and 2 for the trumpet, clarinet, flute and microphone. Only
    ''' step 1 draws the screen; steps 2 to 4 just show new instructions and move on to the next
    ''' entry of tt.
    ''' </summary>
    Private Sub esercizio04()
        Select Case ne
            Case 1
                Select Case sotto_es
                    Case 1
                        Dim e1 = memorizza(, , , , , , , , , , , True)
                        Dim e2 = memorizza(, , , , , , , , , , , , , True)
                        If e1 = "inizio" Then
                            ' vbCr is joined with + to put the second instruction on a new line.
                            ' Both operands are strings, so + concatenates them.
                            Dim scr = "Misura la lunghezza della tromba usando i due listelli da un decimetro. Basta allineare i due listelli uno dopo l'altro e continuare così fino ad arrivare alla fine dell'oggetto da misurare." + vbCr + "Poi completa la frase scritta nel primo cartellino inserendo il numero esatto e premi 'Invio'."
                            Dim t = "Dopo aver completato un cartellino, premere 'Invio'."
                            p_cons8(scr, 110, 12, 12, 9, True, t, 3)
                            Dim bordo(0) As Integer
                            ' There are three pictures. The first two are both picture 149, at the
                            ' same x and scale and at y 240 and 290. The third is picture 150, at
                            ' a larger scale of 1.45.
                            Dim x(2) As Integer, y(2) As Integer
                            x(0) = 10
                            x(1) = 10
                            x(2) = 10
                            y(0) = 240
                            y(1) = 290
                            y(2) = 370
                            Dim coeff(2) As Double
                            coeff(0) = 1.1
                            coeff(1) = 1.1
                            coeff(2) = 1.45
                            Dim imm(2) As Integer
                            imm(0) = 149
                            imm(1) = 149
                            imm(2) = 150
                            p_im2(x, y, imm, coeff, bordo)
                            ' This runs after p_im2 and calls BringToFront on entries 1 and 2 of
                            ' pt. Exercise 06, which also loads three pictures, does the same;
                            ' exercises 05 and 07 load two pictures and raise only entry 1.
                            pt(1).BringToFront()
                            pt(2).BringToFront()
                            Dim a1 As String = "La tromba è lunga .. decimetri."
                            Dim a2 As String = "Il clarinetto è lungo .. decimetri."
                            Dim a3 As String = "Il flauto è lungo .. decimetri."
                            Dim a4 As String = "Il microfono è lungo .. decimetri."
                            Dim fore_c(0) As Color
                            fore_c(0) = Color.Black
                            Dim font(0) As Object
                            font(0) = New Font("Arial", 14 * rsh, FontStyle.Bold)
                            Dim larg(0) As Integer
                            larg(0) = 550
                            Dim alt(0) As Integer
                            alt(0) = 30
                            x = calc_posx(1, 68, 4, 1)
                            y = calc_posy(400, 40, 4, 1)
                            Dim back_c(0) As Color
                            back_c(0) = Color.Yellow
                            Dim te(3) As Object
                            te(0) = a1
                            te(1) = a2
                            te(2) = a3
                            te(3) = a4
                            p_t(alt, larg, te, x, y, back_c, fore_c, font)

                            ' Enabled is set to False on entries 1 to 4 of tt, one for each
                            ' prompt. This happens before the att_ call below, which receives
                            ' tt(1).
                            For a = 1 To 4
                                tt(a).enabled = False
                            Next
                            ' The arguments are the expected answer "5", the entry tt(1) that
                            ' matches step 1, and the suffix " decimetri.", which equals the text
                            ' after ".." in every prompt of this exercise. These are followed by
                            ' 2, the list {1, 2} and True. Both exercise 04 and exercise 06 load
                            ' the same picture number twice in their first two slots and pass {1,
                            ' 2}; exercises 05 and 07 pass {1}.
                            att_scrivi_etich_mezzo_t_att_sposta_im("5", tt(1), " decimetri.", 2, {1, 2}, True)

                        End If
                    Case Is > 1
                        att_scrivi_etich_mezzo_t_att_sposta_im("5", tt(1), " decimetri.", 2, {1, 2}, True)

                End Select
            ' For step 2 the instructions go through p_cons3_2 with 90 and 18, instead of through
            ' p_cons8.
            Case 2
                Select Case sotto_es
                    Case 1
                        Dim e1 = memorizza(, , , , , , , , , , , True)
                        Dim e2 = memorizza(, , , , , , , , , , , , , True)
                        If e1 = "inizio" Then
                            Dim scr = "Misura la lunghezza del clarinetto e completa il secondo cartellino."
                            p_cons3_2(scr, 90, 18)
                            att_scrivi_etich_mezzo_t_att_sposta_im("6", tt(2), " decimetri.", 2, {1, 2}, True)
                        End If
                    Case Is > 1
                        att_scrivi_etich_mezzo_t_att_sposta_im("6", tt(2), " decimetri.", 2, {1, 2}, True)
                End Select
            ' Steps 3 and 4 use p_cons1 with only the instruction text.
            Case 3
                Select Case sotto_es
                    Case 1
                        Dim e1 = memorizza(, , , , , , , , , , , True)
                        Dim e2 = memorizza(, , , , , , , , , , , , , True)
                        If e1 = "inizio" Then
                            Dim scr = "Misura la lunghezza del flauto e completa il terzo cartellino."
                            p_cons1(scr)
                            att_scrivi_etich_mezzo_t_att_sposta_im("3", tt(3), " decimetri.", 2, {1, 2}, True)
                        End If
                    Case Is > 1
                        att_scrivi_etich_mezzo_t_att_sposta_im("3", tt(3), " decimetri.", 2, {1, 2}, True)
                End Select
            ' Step 4 moves on to tt(4) with an expected answer of "2". This is the last step,
            ' matching eserc(4) = 4.
            Case 4
                Select Case sotto_es
                    Case 1
                        Dim e1 = memorizza(, , , , , , , , , , , True)
                        Dim e2 = memorizza(, , , , , , , , , , , , , True)
                        If e1 = "inizio" Then
                            Dim scr = "Misura la lunghezza del microfono e completa il quarto cartellino."
                            p_cons1(scr)
                            att_scrivi_etich_mezzo_t_att_sposta_im("2", tt(4), " decimetri.", 2, {1, 2}, True)
                        End If
                    Case Is > 1
                        att_scrivi_etich_mezzo_t_att_sposta_im("2", tt(4), " decimetri.", 2, {1, 2}, True)
                End Select
        End Select
    End Sub
    ''' <summary>
    ''' Exercise 05 repeats the four-step pattern of exercise 04. It measures in decimetres against
    ''' two pictures (152, then 151) and passes {1} in place of {1, 2}. The expected answers are 7,
    ''' 5, 4 and 2.
    ''' </summary>
    Private Sub esercizio05()
        Select Case ne
            Case 1
                Select Case sotto_es
                    Case 1
                        Dim e1 = memorizza(, , , , , , , , , , , True)
                        Dim e2 = memorizza(, , , , , , , , , , , , , True)
                        If e1 = "inizio" Then
                            Dim scr = "Misura la lunghezza di questi oggetti usando il listello da un metro e poi competa le frasi. Se su di un listello da un metro vengono segnati anche i decimetri, si possono misurare oggetti più piccoli di un metro senza dover allineare tanti listelli da un decimetro."
                            Dim t = "Dopo aver completato un cartellino, premere 'Invio'."
                            p_cons8(scr, 110, 12, 12, 9, True, t, 3)
                            Dim bordo(0) As Integer
                            ' Two pictures are drawn at the same x and scale, at y 320 and 390.
                            Dim x(1) As Integer, y(1) As Integer
                            x(0) = 10
                            x(1) = 10
                            y(0) = 320
                            y(1) = 390
                            Dim coeff(1) As Double
                            coeff(0) = 1.2
                            coeff(1) = 1.2
                            Dim imm(1) As Integer
                            imm(0) = 152
                            imm(1) = 151
                            p_im2(x, y, imm, coeff, bordo)
                            ' Only entry 1 of pt is raised here, matching the two pictures loaded
                            ' above.
                            pt(1).BringToFront()
                            Dim a1 As String = "Il banco è lungo .. decimetri."
                            Dim a2 As String = "Il mandolino è lungo .. decimetri."
                            Dim a3 As String = "La tastiera del computer è lunga .. decimetri."
                            Dim a4 As String = "Il monitor del computer è lungo .. decimetri."
                            Dim fore_c(0) As Color
                            fore_c(0) = Color.Black
                            Dim font(0) As Object
                            font(0) = New Font("Arial", 14 * rsh, FontStyle.Bold)
                            Dim larg(0) As Integer
                            larg(0) = 550
                            Dim alt(0) As Integer
                            alt(0) = 30
                            x = calc_posx(1, 68, 4, 1)
                            y = calc_posy(400, 40, 4, 1)
                            Dim back_c(0) As Color
                            back_c(0) = Color.Yellow
                            Dim te(3) As Object
                            te(0) = a1
                            te(1) = a2
                            te(2) = a3
                            te(3) = a4
                            p_t(alt, larg, te, x, y, back_c, fore_c, font)

                            For a = 1 To 4
                                tt(a).enabled = False
                            Next
                            ' The later-pass branch repeats this call with identical arguments, so
                            ' changing the answer "7" means editing both lines.
                            att_scrivi_etich_mezzo_t_att_sposta_im("7", tt(1), " decimetri.", 2, {1}, True)

                        End If
                    Case Is > 1
                        att_scrivi_etich_mezzo_t_att_sposta_im("7", tt(1), " decimetri.", 2, {1}, True)

                End Select
            Case 2
                Select Case sotto_es
                    Case 1
                        Dim e1 = memorizza(, , , , , , , , , , , True)
                        Dim e2 = memorizza(, , , , , , , , , , , , , True)
                        If e1 = "inizio" Then
                            ' Step 2 uses p_cons3_2 with the same 90 and 18 as in exercise 04.
                            Dim scr = "Misura la lunghezza del mandolino che si trova sotto il tavolo e completa il secondo cartellino."
                            p_cons3_2(scr, 90, 18)
                            att_scrivi_etich_mezzo_t_att_sposta_im("5", tt(2), " decimetri.", 2, {1}, True)
                        End If
                    Case Is > 1
                        att_scrivi_etich_mezzo_t_att_sposta_im("5", tt(2), " decimetri.", 2, {1}, True)
                End Select
            Case 3
                Select Case sotto_es
                    Case 1
                        Dim e1 = memorizza(, , , , , , , , , , , True)
                        Dim e2 = memorizza(, , , , , , , , , , , , , True)
                        If e1 = "inizio" Then
                            ' Step 3 uses p_cons1 with only the text. The expected answer is "4"
                            ' on tt(3).
                            Dim scr = "Misura la lunghezza della tastiera del computer e completa il terzo cartellino."
                            p_cons1(scr)
                            att_scrivi_etich_mezzo_t_att_sposta_im("4", tt(3), " decimetri.", 2, {1}, True)
                        End If
                    Case Is > 1
                        att_scrivi_etich_mezzo_t_att_sposta_im("4", tt(3), " decimetri.", 2, {1}, True)
                End Select
            Case 4
                Select Case sotto_es
                    Case 1
                        Dim e1 = memorizza(, , , , , , , , , , , True)
                        Dim e2 = memorizza(, , , , , , , , , , , , , True)
                        If e1 = "inizio" Then
                            ' Step 4 is the last one, expecting "2" on tt(4).
                            Dim scr = "Misura la larghezza del monitor e completa il quarto cartellino."
                            p_cons1(scr)
                            att_scrivi_etich_mezzo_t_att_sposta_im("2", tt(4), " decimetri.", 2, {1}, True)
                        End If
                    Case Is > 1
                        att_scrivi_etich_mezzo_t_att_sposta_im("2", tt(4), " decimetri.", 2, {1}, True)
                End Select
        End Select
    End Sub
    ''' <summary>
    ''' Exercise 06 mirrors exercise 04 but works in centimetres. It uses two copies of picture 154
    ''' plus picture 153, and expects 8, 3, 5 and 6 for the card, sweet, eraser and plaster.
    ''' </summary>
    Private Sub esercizio06()
        Select Case ne
            Case 1
                Select Case sotto_es
                    Case 1
                        Dim e1 = memorizza(, , , , , , , , , , , True)
                        Dim e2 = memorizza(, , , , , , , , , , , , , True)
                        If e1 = "inizio" Then
                            Dim scr = "Misura la lunghezza della carta da gioco usando i due listelli da un centimetro. Poi completa la frase scritta nel primo cartellino inserendo il numero esatto e premi 'Invio'."
                            Dim t = "Dopo aver completato un cartellino, premere 'Invio'."
                            p_cons8(scr, 110, 12, 12, 9, True, t, 3)
                            Dim bordo(0) As Integer
                            Dim x(2) As Integer, y(2) As Integer
                            x(0) = 10
                            x(1) = 10
                            x(2) = 10
                            y(0) = 240
                            y(1) = 290
                            y(2) = 370
                            Dim coeff(2) As Double
                            ' Here the scales are 0.73, 0.73 and 0.7, much smaller than the 1.1
                            ' and 1.45 used in exercise 04.
                            coeff(0) = 0.73
                            coeff(1) = 0.73
                            coeff(2) = 0.7
                            Dim imm(2) As Integer
                            imm(0) = 154
                            imm(1) = 154
                            imm(2) = 153
                            p_im2(x, y, imm, coeff, bordo)
                            pt(1).BringToFront()
                            pt(2).BringToFront()
                            Dim a1 As String = "La carta da gioco è lunga .. centimetri."
                            Dim a2 As String = "La caramella è lunga .. centimetri."
                            Dim a3 As String = "La gomma è lunga .. centimetri."
                            Dim a4 As String = "Il cerotto è lungo .. centimetri."
                            Dim fore_c(0) As Color
                            fore_c(0) = Color.Black
                            Dim font(0) As Object
                            font(0) = New Font("Arial", 14 * rsh, FontStyle.Bold)
                            Dim larg(0) As Integer
                            larg(0) = 550
                            Dim alt(0) As Integer
                            alt(0) = 30
                            x = calc_posx(1, 68, 4, 1)
                            y = calc_posy(400, 40, 4, 1)
                            Dim back_c(0) As Color
                            back_c(0) = Color.Yellow
                            Dim te(3) As Object
                            te(0) = a1
                            te(1) = a2
                            te(2) = a3
                            te(3) = a4
                            p_t(alt, larg, te, x, y, back_c, fore_c, font)

                            For a = 1 To 4
                                tt(a).enabled = False
                            Next
                            ' The suffix " centimetri." equals the text after ".." in each of the
                            ' four centimetre prompts.
                            att_scrivi_etich_mezzo_t_att_sposta_im("8", tt(1), " centimetri.", 2, {1, 2}, True)

                        End If

                    Case Is > 1
                        att_scrivi_etich_mezzo_t_att_sposta_im("8", tt(1), " centimetri.", 2, {1, 2}, True)

                End Select
            Case 2
                Select Case sotto_es
                    Case 1
                        Dim e1 = memorizza(, , , , , , , , , , , True)
                        Dim e2 = memorizza(, , , , , , , , , , , , , True)
                        If e1 = "inizio" Then
                            ' Step 2 expects "3" on tt(2). The later-pass line repeats it.
                            Dim scr = "Misura la lunghezza della caramella e completa il secondo cartellino."
                            p_cons3_2(scr, 90, 18)
                            att_scrivi_etich_mezzo_t_att_sposta_im("3", tt(2), " centimetri.", 2, {1, 2}, True)
                        End If

                    Case Is > 1
                        att_scrivi_etich_mezzo_t_att_sposta_im("3", tt(2), " centimetri.", 2, {1, 2}, True)
                End Select
            Case 3
                Select Case sotto_es
                    Case 1
                        Dim e1 = memorizza(, , , , , , , , , , , True)
                        Dim e2 = memorizza(, , , , , , , , , , , , , True)
                        If e1 = "inizio" Then
                            ' Step 3 expects "5" on tt(3).
                            Dim scr = "Misura la lunghezza della gomma e completa il terzo cartellino."
                            p_cons1(scr)
                            att_scrivi_etich_mezzo_t_att_sposta_im("5", tt(3), " centimetri.", 2, {1, 2}, True)
                        End If

                    Case Is > 1
                        att_scrivi_etich_mezzo_t_att_sposta_im("5", tt(3), " centimetri.", 2, {1, 2}, True)
                End Select
            Case 4
                Select Case sotto_es
                    Case 1
                        Dim e1 = memorizza(, , , , , , , , , , , True)
                        Dim e2 = memorizza(, , , , , , , , , , , , , True)
                        If e1 = "inizio" Then
                            ' Step 4 expects "6" on tt(4) and is the last step, matching eserc(6)
                            ' = 4.
                            Dim scr = "Misura la lunghezza del cerotto e completa il quarto cartellino."
                            p_cons1(scr)
                            att_scrivi_etich_mezzo_t_att_sposta_im("6", tt(4), " centimetri.", 2, {1, 2}, True)
                        End If
                    Case Is > 1
                        att_scrivi_etich_mezzo_t_att_sposta_im("6", tt(4), " centimetri.", 2, {1, 2}, True)
                End Select
        End Select
    End Sub
    ''' <summary>
    ''' Exercise 07 has five ne steps, one for each of five liquid heights in centimetres, with
    ''' expected answers of 6, 8, 5, 7 and 4. It is the only exercise with a Case 5 branch.
    ''' </summary>
    Private Sub esercizio07()
        Select Case ne
            Case 1
                Select Case sotto_es
                    Case 1
                        Dim e1 = memorizza(, , , , , , , , , , , True)
                        Dim e2 = memorizza(, , , , , , , , , , , , , True)
                        If e1 = "inizio" Then
                            Dim scr = "Misura l'altezza del liquido giallo nella prima provetta usando il righello da un decimetro e poi completa le frasi. Su questo righello sono segnati i centimetri."
                            Dim t = "Dopo aver completato un cartellino, premere 'Invio'."
                            p_cons8(scr, 90, 12, 12, 9, True, t, 3)
                            Dim bordo(0) As Integer
                            Dim x(1) As Integer, y(1) As Integer
                            x(0) = 10
                            x(1) = 10
                            y(0) = 330
                            y(1) = 360
                            Dim coeff(1) As Double
                            ' The two pictures use different scales, 0.5 for picture 156 and 1 for
                            ' picture 155.
                            coeff(0) = 0.5
                            coeff(1) = 1
                            Dim imm(1) As Integer
                            imm(0) = 156
                            imm(1) = 155
                            p_im2(x, y, imm, coeff, bordo)
                            pt(1).BringToFront()
                            Dim a1 As String = "Il liquido giallo è alto .. centimetri."
                            Dim a2 As String = "Il liquido arancione è alto .. centimetri."
                            Dim a3 As String = "Il liquido blu è alto .. centimetri."
                            Dim a4 As String = "Il liquido rosso è alto .. centimetri."
                            Dim a5 As String = "Il liquido verde è alto .. centimetri."
                            Dim fore_c(0) As Color
                            fore_c(0) = Color.Black
                            Dim font(0) As Object
                            font(0) = New Font("Arial", 14 * rsh, FontStyle.Bold)
                            Dim larg(0) As Integer
                            larg(0) = 550
                            Dim alt(0) As Integer
                            alt(0) = 30
                            ' The 5 passed to calc_posx and calc_posy matches the five prompts a1
                            ' to a5.
                            x = calc_posx(1, 68, 5, 1)
                            y = calc_posy(400, 40, 5, 1)
                            Dim back_c(0) As Color
                            back_c(0) = Color.Yellow
                            Dim te(4) As Object
                            te(0) = a1
                            te(1) = a2
                            te(2) = a3
                            te(3) = a4
                            te(4) = a5
                            p_t(alt, larg, te, x, y, back_c, fore_c, font)
                            ' Unlike exercises 04 to 06, this loop starts at 2. Enabled is set to
                            ' False on entries 2 to 5 of tt, and entry 1 is left unchanged.
                            For a = 2 To 5
                                tt(a).enabled = False
                            Next
                            ' This call uses {1}, like exercise 05, with the centimetre suffix
                            ' that ends every prompt here.
                            att_scrivi_etich_mezzo_t_att_sposta_im("6", tt(1), " centimetri.", 2, {1}, True)

                        End If

                    Case Is > 1
                        att_scrivi_etich_mezzo_t_att_sposta_im("6", tt(1), " centimetri.", 2, {1}, True)
                End Select
            Case 2
                Select Case sotto_es
                    Case 1
                        Dim e1 = memorizza(, , , , , , , , , , , True)
                        Dim e2 = memorizza(, , , , , , , , , , , , , True)
                        If e1 = "inizio" Then
                            Dim scr = "Misura l'altezza del liquido arancio e completa il secondo cartellino."
                            ' Step 2 expects "8" on tt(2).
                            p_cons3_2(scr, 90, 18)
                            att_scrivi_etich_mezzo_t_att_sposta_im("8", tt(2), " centimetri.", 2, {1}, True)
                        End If

                    Case Is > 1
                        att_scrivi_etich_mezzo_t_att_sposta_im("8", tt(2), " centimetri.", 2, {1}, True)
                End Select
            Case 3
                Select Case sotto_es
                    Case 1
                        Dim e1 = memorizza(, , , , , , , , , , , True)
                        Dim e2 = memorizza(, , , , , , , , , , , , , True)
                        If e1 = "inizio" Then
                            Dim scr = "Misura l'altezza del liquido blu e completa il terzo cartellino."
                            ' Step 3 expects "5" on tt(3).
                            p_cons1(scr)
                            att_scrivi_etich_mezzo_t_att_sposta_im("5", tt(3), " centimetri.", 2, {1}, True)

                        End If

                    Case Is > 1
                        att_scrivi_etich_mezzo_t_att_sposta_im("5", tt(3), " centimetri.", 2, {1}, True)
                End Select
            Case 4
                Select Case sotto_es
                    Case 1
                        Dim e1 = memorizza(, , , , , , , , , , , True)
                        Dim e2 = memorizza(, , , , , , , , , , , , , True)
                        If e1 = "inizio" Then
                            Dim scr = "Misura l'altezza del liquido rosso e completa il quarto cartellino."
                            ' Step 4 expects "7" on tt(4).
                            p_cons1(scr)
                            att_scrivi_etich_mezzo_t_att_sposta_im("7", tt(4), " centimetri.", 2, {1}, True)

                        End If

                    Case Is > 1
                        att_scrivi_etich_mezzo_t_att_sposta_im("7", tt(4), " centimetri.", 2, {1}, True)
                End Select
            ' Step 5 exists only in this exercise. It expects "4" on tt(5), and eserc(7) = 5
            ' counts it.
            Case 5
                Select Case sotto_es
                    Case 1
                        Dim e1 = memorizza(, , , , , , , , , , , True)
                        Dim e2 = memorizza(, , , , , , , , , , , , , True)
                        If e1 = "inizio" Then
                            Dim scr = "Misura l'altezza del liquido verde e completa il quinto cartellino."
                            p_cons1(scr)
                            att_scrivi_etich_mezzo_t_att_sposta_im("4", tt(5), " centimetri.", 2, {1}, True)

                        End If

                    Case Is > 1
                        att_scrivi_etich_mezzo_t_att_sposta_im("4", tt(5), " centimetri.", 2, {1}, True)
                End Select
        End Select
    End Sub
    ''' <summary>
    ''' Exercises 08 to 12 have eserc entries of 0 in prep_int and lie beyond ult_eserc, which is 7.
    ''' </summary>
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
    ''' The branch depends on the Visible state of MainForm.rit. When it is False, only p_schermo
    ''' runs. When it is True, n_intervento is reset to zero, then scarica_tutto runs, and only then
    ''' does ritorno dispatch to the current exercise.
    ''' </summary>
    Public Sub inizio()
        Select Case MainForm.rit.Visible
            Case False
                p_schermo()
            Case True
                ' n_intervento is cleared first, so that scarica_tutto and the exercise reached
                ' through ritorno both run with it at zero.
                n_intervento = 0
                scarica_tutto()
                ritorno()
        End Select
    End Sub
    ''' <summary>
    ''' All the per-exercise counts and the starting position are set here before prep_intervento is
    ''' called. A new exercise must be added to eserc, to ult_eserc and to the dispatch in ritorno.
    ''' </summary>
    Public Sub prep_int()
        ' eserc(n) equals the number of ne Case branches in esercizio n: 1, 1 and 1 for exercises
        ' 01 to 03, 4, 4 and 4 for exercises 04 to 06, and 5 for exercise 07. Adding or removing a
        ' step means changing the matching entry.
        eserc(1) = 1
        eserc(2) = 1
        eserc(3) = 1
        eserc(4) = 4
        eserc(5) = 4
        eserc(6) = 4
        eserc(7) = 5
        eserc(8) = 0
        eserc(9) = 0
        eserc(10) = 0
        eserc(11) = 0
        eserc(12) = 0
        ' ult_eserc is 7, the last exercise whose eserc entry is non-zero.
        ult_eserc = 7

        ' esercx, ne, sotto_es and sotto_sotto_es all start at 1 and numi at 0. These values are
        ' in place before prep_intervento runs.
        esercx = 1
        ne = 1
        sotto_es = 1
        sotto_sotto_es = 1
        numi = 0
        prep_intervento()
    End Sub
    ''' <summary>
    ''' ritorno_int is a public entry point that only forwards to the private ritorno.
    ''' </summary>
    Public Sub ritorno_int()
        ritorno()
    End Sub
    Private Sub ritorno()
        ' The difference is written into the Text property through an implicit Integer-to-String
        ' conversion. For example, esercx 1 shows 6 and esercx 7 shows 0.
        MainForm.conta_es.text = ult_eserc - esercx
        ' The dispatch covers esercx 1 to 12. Any other value matches no Case, so nothing runs
        ' after the count is updated.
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
